Imports p_calsez.pfd_classePrincipale
Imports p_calsez.materialiCA08_funzioniedati

''' <summary>
''' Verifiche e disegni delle sezioni in cemento armato calcolate con p_calsez (PfdEc2).
''' </summary>
Public NotInheritable Class EstPCalSez

  Private Sub New()
  End Sub

  Private Const NULLO As Double = 0.000000001

  ''' <summary>
  ''' Apertura delle fessure (NTC08 C4.1.2.2.4.6, EC2 7.3.4) della sezione pfd, gia' risolta con le
  ''' azioni di esercizio, di materiali pmat: wd = sr,max (esm - ecm).
  ''' </summary>
  ''' <param name="kt">0,6 per carichi di breve durata, 0,4 di lunga durata.</param>
  ''' <param name="k1">0,8 barre ad aderenza migliorata, 1,6 lisce.</param>
  ''' <param name="k2">0,5 flessione, 1,0 trazione pura.</param>
  ''' <param name="k3">di norma 3,4.</param>
  ''' <param name="k4">di norma 0,425.</param>
  ''' <param name="wk">apertura con la distanza fra le fessure che la norma sceglie: sr1 se le barre
  ''' tese distano al massimo 5 (c + fi/2), altrimenti sr2.</param>
  ''' <param name="epsm">esm - ecm = [ss - kt fct,eff / rho (1 + alfae rho)] / Es, almeno 0,6 ss / Es.</param>
  ''' <param name="sr1">distanza massima fra le fessure per barre vicine: k3 c + k1 k2 k4 fi / rho.</param>
  ''' <param name="sr2">distanza massima fra le fessure per barre lontane: 1,3 (h - x).</param>
  ''' <returns>Falso se la sezione non e' risolta o non ha barre tese: nessuna fessura.</returns>
  Public Shared Function NTC08Fessurazione(ByVal pfd As PfdEc2, ByVal pmat As materiali08_dati,
                                           ByVal kt As Double, ByVal k1 As Double, ByVal k2 As Double, ByVal k3 As Double, ByVal k4 As Double,
                                           ByRef wk As Double, ByRef epsm As Double, ByRef sr1 As Double, ByRef sr2 As Double) As Boolean
    wk = 0 : epsm = 0 : sr1 = 0 : sr2 = 0
    If pfd.errore_ec2 <> 0 OrElse pfd.nrofer_ec2 <= 0 OrElse pfd.nrocon_ec2 <= 0 Then Return False

    ' barra piu' tesa
    Dim fmax As Integer = 0
    Dim ss As Double = pfd.utl_sigmaMaxFerro_(fmax)
    If ss <= 0 Then Return False

    ' direzione in cui la deformazione cresce (verso le fibre tese): s(z, y) = z uz + y uy
    Dim gz As Double = pfd.defoeq_ec2(2)
    Dim gy As Double = pfd.defoeq_ec2(1)
    Dim g As Double = Math.Sqrt(gz * gz + gy * gy)
    Dim uz, uy As Double
    If g > NULLO Then
      uz = gz / g : uy = gy / g
    Else
      uz = 0 : uy = 1
    End If

    ' altezza h della sezione lungo u, asse neutro x dalla fibra piu' compressa
    Dim smin As Double = Double.MaxValue, smax As Double = Double.MinValue
    For c As Integer = 0 To pfd.nrocon_ec2 - 1
      For v As Integer = 0 To pfd.nrover_ec2(c) - 1
        Dim s As Double = pfd.zsez_ec2(c, v) * uz + pfd.ysez_ec2(c, v) * uy
        smin = Math.Min(smin, s) : smax = Math.Max(smax, s)
      Next
    Next
    Dim h As Double = smax - smin
    If h <= NULLO Then Return False
    Dim x As Double = 0
    If g > NULLO Then x = Math.Max(0, Math.Min(h, -pfd.defoeq_ec2(3) / g - smin))

    Dim sf As Double = pfd.zfer_ec2(fmax) * uz + pfd.yfer_ec2(fmax) * uy
    Dim d As Double = sf - smin
    Dim fif As Double = Math.Sqrt(4 * pfd.afer_ec2(fmax) / Math.PI)

    ' area efficace tesa attorno alle barre (EC2 7.3.2)
    Dim hcef As Double = Math.Min(2.5 * (h - d), Math.Min((h - x) / 3, h / 2))
    Dim slim As Double = smax - hcef
    Dim acef As Double = 0
    For c As Integer = 0 To pfd.nrocon_ec2 - 1
      acef += AreaOltre(pfd, c, uz, uy, slim)
    Next
    If acef <= NULLO Then Return False

    ' barre tese nell'area efficace: area, diametro equivalente, interasse massimo lungo la faccia
    Dim as1 As Double = 0, sfi2 As Double = 0, sfi As Double = 0
    Dim t As New List(Of Double)
    For i As Integer = 0 To pfd.nrofer_ec2 - 1
      Dim si As Double = pfd.zfer_ec2(i) * uz + pfd.yfer_ec2(i) * uy
      If si < slim OrElse pfd.utl_sigmaFerro_(i) <= 0 Then Continue For
      Dim fi As Double = Math.Sqrt(4 * pfd.afer_ec2(i) / Math.PI)
      as1 += pfd.afer_ec2(i)
      sfi2 += fi * fi : sfi += fi
      t.Add(-pfd.zfer_ec2(i) * uy + pfd.yfer_ec2(i) * uz)
    Next
    If as1 <= NULLO Then
      as1 = pfd.afer_ec2(fmax) : sfi2 = fif * fif : sfi = fif
    End If
    Dim fieq As Double = sfi2 / sfi
    Dim rho As Double = as1 / acef

    Dim es As Double = pmat.m82_esacc_()
    Dim alfae As Double = es / pmat.m82_ecm_()
    Dim fct As Double = pmat.m82_fctm_()
    epsm = Math.Max((ss - kt * fct / rho * (1 + alfae * rho)) / es, 0.6 * ss / es)

    Dim cop As Double = Math.Max(0, smax - sf - fif / 2)
    sr1 = k3 * cop + k1 * k2 * k4 * fieq / rho
    sr2 = 1.3 * (h - x)

    t.Sort()
    Dim imax As Double = 0
    For i As Integer = 1 To t.Count - 1
      imax = Math.Max(imax, t(i) - t(i - 1))
    Next
    wk = epsm * If(imax <= 5 * (cop + fieq / 2), sr1, sr2)
    Return True
  End Function

  ''' <summary>Area della parte del contorno c con z uz + y uy >= slim.</summary>
  Private Shared Function AreaOltre(ByVal pfd As PfdEc2, ByVal c As Integer, ByVal uz As Double, ByVal uy As Double, ByVal slim As Double) As Double
    Dim pz As New List(Of Double), py As New List(Of Double)
    Dim n As Integer = pfd.nrover_ec2(c)
    For v As Integer = 0 To n - 1
      Dim z0 As Double = pfd.zsez_ec2(c, v), y0 As Double = pfd.ysez_ec2(c, v)
      Dim z1 As Double = pfd.zsez_ec2(c, (v + 1) Mod n), y1 As Double = pfd.ysez_ec2(c, (v + 1) Mod n)
      Dim s0 As Double = z0 * uz + y0 * uy - slim
      Dim s1 As Double = z1 * uz + y1 * uy - slim
      If s0 >= 0 Then pz.Add(z0) : py.Add(y0)
      If (s0 >= 0) <> (s1 >= 0) Then
        Dim r As Double = s0 / (s0 - s1)
        pz.Add(z0 + r * (z1 - z0)) : py.Add(y0 + r * (y1 - y0))
      End If
    Next
    Dim a As Double = 0
    For i As Integer = 0 To pz.Count - 1
      Dim j As Integer = (i + 1) Mod pz.Count
      a += pz(i) * py(j) - pz(j) * py(i)
    Next
    Return Math.Abs(a) / 2
  End Function

  ''' <summary>
  ''' Disegno di una sezione PfdEc2 risolta: contorni campiti, barre (rosse se tese, blu se
  ''' compresse) con la loro tensione, asse neutro tratteggiato, tensione minima del calcestruzzo.
  ''' z della sezione e' l'ascissa del disegno, y l'ordinata, a partire dall'origine data.
  ''' </summary>
  Public Class DatiDisegnoPfdEC2

    Private m_ori As G2dPunto = G2dPunto.Zero
    Private m_retCls As Integer = -1
    Private m_traAsse As Integer = -1
    Private m_retFer As Integer = -1
    Private m_tes As Integer = -1

    Public Property ColoreContorno As Color = Color.Black
    Public Property ColoreCls As Color = Color.LightGray
    Public Property ColoreTeso As Color = Color.Red
    Public Property ColoreCompresso As Color = Color.Blue
    Public Property Decimali As Integer = 1

    ''' <summary>Svuota il disegno, vi crea gli stili della sezione e fissa l'origine.</summary>
    Public Sub PreparaPfdEC2(ByVal pfd As PfdEc2, ByVal dis As ICadDisegno, ByVal origine As G2dPunto)
      dis.SvuotaTutto()
      m_ori = origine
      Dim ret As CadStileRetino = dis.Stili.AggiungiStileRetino()
      ret.UsaRiempimento = True
      ret.Riempimento.Tipo = CadDatiTinta.TipoRetino.Solido
      ret.Riempimento.Colore = ColoreCls
      m_retCls = ret.Indice
      Dim ref As CadStileRetino = dis.Stili.AggiungiStileRetino()
      ref.UsaRiempimento = True
      ref.Riempimento.Tipo = CadDatiTinta.TipoRetino.Solido
      ref.Riempimento.Colore = Color.DimGray
      m_retFer = ref.Indice
      Dim tra As CadStileTratto = dis.Stili.AggiungiStileTratto(0.0)
      tra.Tratto.Tratteggio = New Single() {4, 2}
      m_traAsse = tra.Indice
      ' testi alti 1/30 della dimensione maggiore della sezione
      Dim dim1 As Double = 0
      If pfd.nrocon_ec2 > 0 Then dim1 = Math.Max(pfd.utl_altezzaSezione_(), pfd.utl_larghezzaSezione_())
      Dim tes As CadStileTesto = dis.Stili.AggiungiStileTesto(If(dim1 > 0, dim1 / 30, 1), "Arial")
      tes.DimensioniStile = Cad.DimensioniStile.Assolute
      m_tes = tes.Indice
      ' gli stili predefiniti restano quelli attivi
      dis.Stili.Attiva(CadStile.TipologiaStile.Retino, 0)
      dis.Stili.Attiva(CadStile.TipologiaStile.Tratteggio, 0)
      dis.Stili.Attiva(CadStile.TipologiaStile.Testo, 0)
    End Sub

    Public Sub PreparaPfdEC2(ByVal pfd As PfdEc2, ByVal cad As CtrMiniCad, ByVal origine As G2dPunto)
      PreparaPfdEC2(pfd, cad.CadDisegno, origine)
    End Sub

    ''' <summary>Disegna la sezione pfd in dis (dopo PreparaPfdEC2).</summary>
    Public Sub DisegnaPfdEC2(ByVal pfd As PfdEc2, ByVal dis As ICadDisegno)
      Dim zmin As Double = Double.MaxValue, zmax As Double = Double.MinValue
      Dim ymin As Double = Double.MaxValue, ymax As Double = Double.MinValue
      For c As Integer = 0 To pfd.nrocon_ec2 - 1
        Dim pg As New G2dPoligono
        For v As Integer = 0 To pfd.nrover_ec2(c) - 1
          pg.Aggiungi(Punto(pfd.zsez_ec2(c, v), pfd.ysez_ec2(c, v)))
          zmin = Math.Min(zmin, pfd.zsez_ec2(c, v)) : zmax = Math.Max(zmax, pfd.zsez_ec2(c, v))
          ymin = Math.Min(ymin, pfd.ysez_ec2(c, v)) : ymax = Math.Max(ymax, pfd.ysez_ec2(c, v))
        Next
        dis.AggiungiPoligono(pg, "contorno", ColoreContorno, -1, m_retCls)
      Next
      If pfd.nrocon_ec2 <= 0 Then Exit Sub
      Dim risolta As Boolean = pfd.errore_ec2 = 0
      Dim alt As Double = Math.Max(zmax - zmin, ymax - ymin) / 40
      For i As Integer = 0 To pfd.nrofer_ec2 - 1
        Dim sig As Double = If(risolta, pfd.utl_sigmaFerro_(i), 0)
        Dim col As Color = If(sig > 0, ColoreTeso, If(sig < 0, ColoreCompresso, ColoreContorno))
        Dim p As G2dPunto = Punto(pfd.zfer_ec2(i), pfd.yfer_ec2(i))
        dis.AggiungiCerchio(p, Math.Sqrt(pfd.afer_ec2(i) / Math.PI), "ferro", col, -1, m_retFer)
        ' la tensione dal lato del centro della sezione
        If risolta Then
          If pfd.yfer_ec2(i) > (ymin + ymax) / 2 Then
            dis.AggiungiTesto(p.Traslato(0, -alt), Math.Round(sig, Decimali).ToString(), 0, G2d.Allineamento.SopraCentro, "tensione", col, m_tes)
          Else
            dis.AggiungiTesto(p.Traslato(0, alt), Math.Round(sig, Decimali).ToString(), 0, G2d.Allineamento.SottoCentro, "tensione", col, m_tes)
          End If
        End If
      Next
      If Not risolta Then Exit Sub
      ' asse neutro: defoeq(1) y + defoeq(2) z + defoeq(3) = 0
      Dim gy As Double = pfd.defoeq_ec2(1), gz As Double = pfd.defoeq_ec2(2)
      Dim g2 As Double = gy * gy + gz * gz
      If g2 > NULLO * NULLO Then
        Dim k As Double = -pfd.defoeq_ec2(3) / g2
        dis.AggiungiRetta(Punto(k * gz, k * gy), New G2dVettore(-gy, gz), "asse neutro", ColoreContorno, m_traAsse)
      End If
      Dim vmin As Integer = 0
      Dim smin As Double = pfd.Utl_SigmaMinContorno_(0, vmin)
      ' scritta appena dentro la sezione, dal vertice piu' compresso verso il centro
      Dim zv As Double = pfd.zsez_ec2(0, vmin), yv As Double = pfd.ysez_ec2(0, vmin)
      dis.AggiungiTesto(Punto(zv + 0.5 * ((zmin + zmax) / 2 - zv), yv + 0.1 * ((ymin + ymax) / 2 - yv)), Math.Round(smin, Decimali).ToString(),
                        0, G2d.Allineamento.Centrato, "tensione", ColoreCompresso, m_tes)
    End Sub

    Public Sub DisegnaPfdEC2(ByVal pfd As PfdEc2, ByVal cad As CtrMiniCad)
      DisegnaPfdEC2(pfd, cad.CadDisegno)
    End Sub

    Private Function Punto(ByVal z As Double, ByVal y As Double) As G2dPunto
      Return New G2dPunto(m_ori.x + z, m_ori.y + y)
    End Function

  End Class

End Class
