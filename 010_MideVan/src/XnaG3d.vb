Imports System.Drawing
Imports Microsoft.Xna.Framework.Graphics
Imports Vector3 = Microsoft.Xna.Framework.Vector3
Imports XColor = Microsoft.Xna.Framework.Color

' Membri della vista 3D che ricevono o rendono punti e vettori G3d.

Friend Module XnaG3d

    Friend Function V3(ByVal p As G3dPunto) As Vector3
        Return New Vector3(CSng(p.x), CSng(p.y), CSng(p.z))
    End Function

    Friend Function V3(ByVal v As G3dVettore) As Vector3
        Return New Vector3(CSng(v.u), CSng(v.v), CSng(v.w))
    End Function

    Friend Function Punti(ByVal pl As G3dPolilinea) As List(Of Vector3)
        Dim l As New List(Of Vector3)
        For i As Integer = 0 To pl.NumVertici - 1
            l.Add(V3(pl.Vertice(i)))
        Next
        Return l
    End Function

End Module

Partial Public Class CtrMiniXna

    Private m_animazione As Func(Of Double, Double, G3dPunto)
    Private m_tAnim As Double

    ''' <summary>Inquadra tutta la scena guardando lungo dir, con alto su.</summary>
    Public Sub XnaVistaOttimizza(ByVal dir As G3dVettore, ByVal su As G3dVettore)
        Ottimizza(V3(dir), V3(su))
    End Sub

    ''' <summary>Posizione, direzione di vista e alto della camera.</summary>
    Public Sub XnaVistaLeggi(ByRef pos As G3dPunto, ByRef dir As G3dVettore, ByRef su As G3dVettore)
        pos = New G3dPunto(m_pos.X, m_pos.Y, m_pos.Z)
        dir = New G3dVettore(m_dir.X, m_dir.Y, m_dir.Z)
        su = New G3dVettore(m_su.X, m_su.Y, m_su.Z)
    End Sub

    Public Sub XnaVistaImposta(ByVal pos As G3dPunto, ByVal dir As G3dVettore, ByVal su As G3dVettore)
        Dim d As Vector3 = V3(dir)
        If (d.LengthSquared() = 0.0F) Then Return
        d.Normalize()
        m_pos = V3(pos)
        m_dir = d
        m_su = Ortogonale(V3(su), d)
        CameraCambiata()
    End Sub

    ''' <summary>
    ''' Punto della scena e IdRif dell'elemento sotto il pixel (ex, ey) (vedi Ricerca); i due flag
    ''' non cambiano la ricerca nella vista GDI+.
    ''' </summary>
    Public Function XnaRicercaInfo(ByVal ex As Integer, ByVal ey As Integer, ByVal flag1 As Boolean, ByVal flag2 As Boolean, ByVal toll As Single, ByVal filtro As Predicate(Of XnaElemento), ByRef p As G3dPunto, ByRef info As String) As Boolean
        Dim q As Vector3
        If (Not Ricerca(ex, ey, toll, filtro, q, info)) Then Return False
        p = New G3dPunto(q.X, q.Y, q.Z)
        Return True
    End Function

    ''' <summary>Origine e versore del raggio di vista per il pixel (ex, ey).</summary>
    Public Sub XnaRicercaInfo(ByVal ex As Integer, ByVal ey As Integer, ByRef pvis As G3dPunto, ByRef vvis As G3dVettore)
        Dim o, d As Vector3
        Raggio(ex, ey, o, d)
        pvis = New G3dPunto(o.X, o.Y, o.Z)
        vvis = New G3dVettore(d.X, d.Y, d.Z)
    End Sub

    ''' <summary>
    ''' A ogni fotogramma la camera guarda il punto f(t, tPrecedente), mantenendo la distanza e la
    ''' direzione di vista; Nothing ferma l'animazione.
    ''' </summary>
    Public Sub XnaVistaAnimazione(ByVal f As Func(Of Double, Double, G3dPunto))
        m_animazione = f
        m_tAnim = Tempo()
        m_timer.Enabled = (f IsNot Nothing) OrElse m_scena.Exists(Function(e) e.Animato)
    End Sub

    Private Sub FotogrammaCamera()
        If (m_animazione Is Nothing) Then Return
        Dim t As Double = Tempo()
        Dim p As Vector3 = V3(m_animazione.Invoke(t, m_tAnim))
        m_tAnim = t
        m_pos = p + (m_pos - m_perno)
        m_perno = p
        RaiseEvent XnaCameraChanged(Me, EventArgs.Empty)
    End Sub

End Class

''' <summary>Posizione di un elemento della scena, fissa o animata.</summary>
Public MustInherit Class XnaPosizione

    Friend MustOverride Function Valore(ByVal t As Double, ByVal dt As Double) As G3dPunto

    Friend Overridable ReadOnly Property Animata As Boolean
        Get
            Return False
        End Get
    End Property

End Class

Public Class XnaPosFissa
    Inherits XnaPosizione

    Private ReadOnly m_p As G3dPunto

    Public Sub New(ByVal p As G3dPunto)
        m_p = p
    End Sub

    Friend Overrides Function Valore(ByVal t As Double, ByVal dt As Double) As G3dPunto
        Return m_p
    End Function

End Class

''' <summary>Posizione animata: a ogni fotogramma vale Animazione(t, dt).</summary>
Public Class XnaPosAnimata
    Inherits XnaPosizione

    Public Property Animazione As Func(Of Double, Double, G3dPunto)

    Friend Overrides Function Valore(ByVal t As Double, ByVal dt As Double) As G3dPunto
        If (Animazione Is Nothing) Then Return G3dPunto.Zero
        Return Animazione.Invoke(t, dt)
    End Function

    Friend Overrides ReadOnly Property Animata As Boolean
        Get
            Return True
        End Get
    End Property

End Class

''' <summary>
''' Testo nella scena: scritto sullo schermo sopra il punto Punto, con una linea di richiamo fino
''' a Vertice.
''' </summary>
Public Class XnaEleTesto2D
    Inherits XnaElemento

    Public Property Punto As XnaPosizione
    Public Property Vertice As XnaPosizione
    Public Property Testo As XnaStringa
    Public Property ColoreTesto As XColor = XColor.Black
    Public Property ColoreSfondoTesto As XColor = XColor.Transparent
    ''' <summary>Punto del riquadro del testo che sta sul punto (predefinito: centro in basso).</summary>
    Public Property Allineamento As New G2d.Allineamento(G2d.AllinOriz.Centro, G2d.AllinVert.Sotto)
    Private ReadOnly m_scala As Single

    Public Sub New(ByVal p As G3dPunto, ByVal testo As String, ByVal scala As Single, Optional ByVal idRif As String = "")
        MyBase.New(idRif)
        Punto = New XnaPosFissa(p)
        Vertice = Punto
        Me.Testo = New XnaStrFissa(testo)
        m_scala = scala
    End Sub

    Public Sub New(ByVal p As G3dPunto, ByVal testo As String, ByVal all As G2d.Allineamento, ByVal scala As Single, ByVal colore As XColor, ByVal coloreSfondo As XColor, Optional ByVal idRif As String = "")
        Me.New(p, testo, scala, idRif)
        Allineamento = all
        ColoreTesto = colore
        ColoreSfondoTesto = coloreSfondo
    End Sub

    Protected Overridable Function Colore(ByVal t As Double) As XColor
        Return ColoreTesto
    End Function

    Friend Overrides Sub Primitive(ByVal ctr As CtrMiniXna, ByVal t As Double, ByVal dt As Double, ByVal lista As XnaPrimitive)
        Dim p As G3dPunto = Punto.Valore(t, dt)
        Dim v As G3dPunto = If(Vertice Is Nothing, p, Vertice.Valore(t, dt))
        lista.AggiungiTesto(V3(p), V3(v), Testo.Valore(t, dt), Colore(t), ColoreSfondoTesto, m_scala, Allineamento)
    End Sub

    Friend Overrides ReadOnly Property Animato As Boolean
        Get
            Return Punto.Animata OrElse (Vertice IsNot Nothing AndAlso Vertice.Animata) OrElse Testo.Animata
        End Get
    End Property

End Class

''' <summary>
''' Immagine (p.es. una legenda) fissa sullo schermo: il suo angolo opposto ad AllImmagine sta
''' all'angolo AllSchermo della vista, spostato di dx, dy pixel; l'immagine si estende dalla
''' parte di AllImmagine. Senza larghezza e altezza conserva la sua dimensione.
''' </summary>
Public Class XnaEleTexture2D
    Inherits XnaElemento

    Private ReadOnly m_ima As XnaPrimitive.Immagine2D

    Public Sub New(ByVal allSchermo As G2d.Allineamento, ByVal allImmagine As G2d.Allineamento, ByVal dx As Integer, ByVal dy As Integer,
                   ByVal larghezza As Integer?, ByVal altezza As Integer?, ByVal nomeFile As String, Optional ByVal idRif As String = "")
        MyBase.New(idRif)
        m_ima = New XnaPrimitive.Immagine2D With {.NomeFile = nomeFile, .AllSchermo = allSchermo, .AllImmagine = allImmagine, .Dx = dx, .Dy = dy,
                                                 .Larghezza = If(larghezza, 0), .Altezza = If(altezza, 0)}
    End Sub

    Friend Overrides Sub Primitive(ByVal ctr As CtrMiniXna, ByVal t As Double, ByVal dt As Double, ByVal lista As XnaPrimitive)
        ' il nome e' quello di una texture del controllo (XnaTexture2dAggiungi) o il file stesso
        Dim ima As XnaPrimitive.Immagine2D = m_ima
        ima.NomeFile = ctr.XnaTexture2dFile(m_ima.NomeFile)
        lista.Immagini.Add(ima)
    End Sub

End Class

''' <summary>Testo il cui colore passa da ColoreTesto0 a ColoreTesto1 e ritorno in Periodo secondi.</summary>
Public Class XnaEleTesto2DCangiante
    Inherits XnaEleTesto2D

    Public Property ColoreTesto0 As XColor = XColor.Black
    Public Property ColoreTesto1 As XColor = XColor.Black
    Public Property Periodo As Double

    Public Sub New(ByVal p As G3dPunto, ByVal testo As String, ByVal scala As Single, Optional ByVal idRif As String = "")
        MyBase.New(p, testo, scala, idRif)
    End Sub

    Protected Overrides Function Colore(ByVal t As Double) As XColor
        Return New XnaBase.ColoreCangiante(ColoreTesto0, ColoreTesto1, Periodo).Valore(t)
    End Function

    Friend Overrides ReadOnly Property Animato As Boolean
        Get
            Return Periodo > 0.0R OrElse MyBase.Animato
        End Get
    End Property

End Class

''' <summary>
''' Elemento fatto di triangoli e segmenti fissi, calcolati alla costruzione.
''' </summary>
Public MustInherit Class XnaEleMaglia
    Inherits XnaElemento

    Friend ReadOnly Maglia As New XnaPrimitive
    Private ReadOnly m_trasp As Boolean

    Protected Sub New(ByVal trasparente As Boolean, ByVal idRif As String)
        MyBase.New(idRif)
        m_trasp = trasparente
    End Sub

    Friend Overrides Sub Primitive(ByVal ctr As CtrMiniXna, ByVal t As Double, ByVal dt As Double, ByVal lista As XnaPrimitive)
        lista.Triangoli.AddRange(Maglia.Triangoli)
        lista.Segmenti.AddRange(Maglia.Segmenti)
        lista.Testi.AddRange(Maglia.Testi)
    End Sub

    Friend Overrides ReadOnly Property Trasparente As Boolean
        Get
            Return m_trasp
        End Get
    End Property

    ''' <summary>Il colore scurito per i bordi.</summary>
    Friend Shared Function Bordo(ByVal c As XColor) As XColor
        Return New XColor(c.R * 6 \ 10, c.G * 6 \ 10, c.B * 6 \ 10, CInt(c.A))
    End Function

    ''' <summary>
    ''' Quadrilateri tra le polilinee a e b (stesso numero di vertici), divisi in n strisce, col
    ''' colore da ca (lato a) a cb (lato b); con bordi, le linee delle due polilinee e dei lati.
    ''' </summary>
    Friend Sub Collega(ByVal a As List(Of Vector3), ByVal b As List(Of Vector3), ByVal ca As XColor, ByVal cb As XColor, ByVal n As Integer, ByVal bordi As Boolean)
        n = Math.Max(1, n)
        Dim nv As Integer = Math.Min(a.Count, b.Count)
        For k As Integer = 0 To n - 1
            Dim f0 As Single = CSng(k / n), f1 As Single = CSng((k + 1) / n)
            Dim col As XColor = XColor.Lerp(ca, cb, CSng((k + 0.5) / n))
            For i As Integer = 0 To nv - 2
                Dim p00 As Vector3 = Vector3.Lerp(a(i), b(i), f0), p01 As Vector3 = Vector3.Lerp(a(i + 1), b(i + 1), f0)
                Dim p10 As Vector3 = Vector3.Lerp(a(i), b(i), f1), p11 As Vector3 = Vector3.Lerp(a(i + 1), b(i + 1), f1)
                Maglia.AggiungiTriangolo(p00, p01, p11, col)
                Maglia.AggiungiTriangolo(p00, p11, p10, col)
            Next
        Next
        If (bordi) Then
            For i As Integer = 0 To nv - 2
                Maglia.AggiungiSegmento(a(i), a(i + 1), Bordo(ca))
                Maglia.AggiungiSegmento(b(i), b(i + 1), Bordo(cb))
            Next
            For i As Integer = 0 To nv - 1
                Maglia.AggiungiSegmento(a(i), b(i), Bordo(ca))
            Next
        End If
    End Sub

    ''' <summary>Triangoli del poligono piano (anche concavo) di vertici p, per taglio delle orecchie.</summary>
    Friend Sub Poligono(ByVal p As List(Of Vector3), ByVal col As XColor)
        Dim l As New List(Of Vector3)(p)
        If (l.Count > 1 AndAlso l(0) = l(l.Count - 1)) Then l.RemoveAt(l.Count - 1)
        If (l.Count < 3) Then Return
        ' normale di Newell: si proietta sul piano coordinato più esteso
        Dim nw As Vector3 = Vector3.Zero
        For i As Integer = 0 To l.Count - 1
            Dim c As Vector3 = l(i), d As Vector3 = l((i + 1) Mod l.Count)
            nw = nw + New Vector3((c.Y - d.Y) * (c.Z + d.Z), (c.Z - d.Z) * (c.X + d.X), (c.X - d.X) * (c.Y + d.Y))
        Next
        Dim ax As Integer = If(Math.Abs(nw.X) >= Math.Abs(nw.Y) AndAlso Math.Abs(nw.X) >= Math.Abs(nw.Z), 0, If(Math.Abs(nw.Y) >= Math.Abs(nw.Z), 1, 2))
        Dim q As New List(Of PointF)
        For Each v As Vector3 In l
            q.Add(If(ax = 0, New PointF(v.Y, v.Z), If(ax = 1, New PointF(v.Z, v.X), New PointF(v.X, v.Y))))
        Next
        Dim area As Double = 0.0
        For i As Integer = 0 To q.Count - 1
            Dim j As Integer = (i + 1) Mod q.Count
            area += q(i).X * q(j).Y - q(j).X * q(i).Y
        Next
        Dim sgn As Double = Math.Sign(area)
        Dim idx As New List(Of Integer)(Enumerable.Range(0, l.Count))
        Dim giri As Integer = 0
        While idx.Count > 3 AndAlso giri < idx.Count
            Dim tagliato As Boolean = False
            For k As Integer = 0 To idx.Count - 1
                Dim i0 As Integer = idx((k + idx.Count - 1) Mod idx.Count), i1 As Integer = idx(k), i2 As Integer = idx((k + 1) Mod idx.Count)
                If (Croce(q(i0), q(i1), q(i2)) * sgn <= 0.0) Then Continue For
                Dim dentro As Boolean = False
                For Each j As Integer In idx
                    If (j = i0 OrElse j = i1 OrElse j = i2) Then Continue For
                    If (Croce(q(i0), q(i1), q(j)) * sgn >= 0.0 AndAlso Croce(q(i1), q(i2), q(j)) * sgn >= 0.0 AndAlso Croce(q(i2), q(i0), q(j)) * sgn >= 0.0) Then
                        dentro = True
                        Exit For
                    End If
                Next
                If (dentro) Then Continue For
                Maglia.AggiungiTriangolo(l(i0), l(i1), l(i2), col)
                idx.RemoveAt(k)
                tagliato = True
                Exit For
            Next
            giri = If(tagliato, 0, giri + 1)
            If (Not tagliato) Then Exit While
        End While
        ' resto (o poligono degenere): a ventaglio
        For k As Integer = 1 To idx.Count - 2
            Maglia.AggiungiTriangolo(l(idx(0)), l(idx(k)), l(idx(k + 1)), col)
        Next
    End Sub

    Private Shared Function Croce(ByVal a As PointF, ByVal b As PointF, ByVal c As PointF) As Double
        Return CDbl(b.X - a.X) * (c.Y - a.Y) - CDbl(b.Y - a.Y) * (c.X - a.X)
    End Function

    ''' <summary>Anello di n punti di raggio r attorno all'asse per c di versore ax.</summary>
    Friend Shared Function Anello(ByVal c As Vector3, ByVal ax As Vector3, ByVal r As Single, ByVal n As Integer) As List(Of Vector3)
        Dim e1 As Vector3 = Vector3.Cross(ax, If(Math.Abs(ax.Z) < 0.9F, Vector3.UnitZ, Vector3.UnitX))
        e1.Normalize()
        Dim e2 As Vector3 = Vector3.Cross(ax, e1)
        Dim l As New List(Of Vector3)
        For i As Integer = 0 To n
            Dim a As Double = 2.0 * Math.PI * (i Mod n) / n
            l.Add(c + e1 * CSng(r * Math.Cos(a)) + e2 * CSng(r * Math.Sin(a)))
        Next
        Return l
    End Function

End Class

''' <summary>Poligono piano pieno.</summary>
Public Class XnaEleIVBPoligono3dColori
    Inherits XnaEleMaglia

    Public Sub New(ByVal pl As G3dPolilinea, ByVal col As XColor, ByVal bordi As Boolean, ByVal trasparente As Boolean, Optional ByVal idRif As String = "")
        MyBase.New(trasparente, idRif)
        Dim p As List(Of Vector3) = Punti(pl)
        Poligono(p, col)
        If (bordi) Then
            For i As Integer = 0 To p.Count - 1
                Maglia.AggiungiSegmento(p(i), p((i + 1) Mod p.Count), Bordo(col))
            Next
        End If
    End Sub

End Class

''' <summary>Superficie tra due polilinee con lo stesso numero di vertici.</summary>
Public Class XnaEleIVBPoli3dCollegateColori
    Inherits XnaEleMaglia

    ''' <param name="n">Strisce tra le due polilinee.</param>
    ''' <param name="illuminato">Non usato dalla vista GDI+.</param>
    Public Sub New(ByVal pl0 As G3dPolilinea, ByVal pl1 As G3dPolilinea, ByVal c0 As XColor, ByVal c1 As XColor, ByVal n As Integer, ByVal bordi As Boolean, ByVal trasparente As Boolean, Optional ByVal illuminato As Boolean = False, Optional ByVal idRif As String = "")
        MyBase.New(trasparente, idRif)
        Collega(Punti(pl0), Punti(pl1), c0, c1, n, bordi)
    End Sub

End Class

''' <summary>Sfera di n1 meridiani e n2 paralleli, col colore da c0 (sopra) a c1 (sotto).</summary>
Public Class XnaEleIVBSferaColori
    Inherits XnaEleMaglia

    Public Sub New(ByVal c As G3dPunto, ByVal r As Double, ByVal c0 As XColor, ByVal c1 As XColor, ByVal n1 As Integer, ByVal n2 As Integer, ByVal bordi As Boolean, ByVal trasparente As Boolean, Optional ByVal idRif As String = "")
        MyBase.New(trasparente, idRif)
        n1 = Math.Max(3, n1) : n2 = Math.Max(2, n2)
        Dim pc As Vector3 = V3(c)
        Dim anelli As New List(Of List(Of Vector3))
        For j As Integer = 0 To n2
            Dim fi As Double = Math.PI * j / n2
            anelli.Add(Anello(pc + Vector3.UnitZ * CSng(r * Math.Cos(fi)), Vector3.UnitZ, CSng(r * Math.Sin(fi)), n1))
        Next
        For j As Integer = 0 To n2 - 1
            Dim col As XColor = XColor.Lerp(c0, c1, CSng((j + 0.5) / n2))
            Collega(anelli(j), anelli(j + 1), col, col, 1, bordi)
        Next
    End Sub

End Class

''' <summary>Tronco di cono da p0 (raggio r0) a p1 (raggio r1), n1 lati e n2 tratti, col colore da c0 a c1.</summary>
Public Class XnaEleIVBCilindroColori
    Inherits XnaEleMaglia

    Public Sub New(ByVal p0 As G3dPunto, ByVal p1 As G3dPunto, ByVal r0 As Double, ByVal r1 As Double, ByVal c0 As XColor, ByVal c1 As XColor, ByVal n1 As Integer, ByVal n2 As Integer, ByVal bordi As Boolean, ByVal trasparente As Boolean, Optional ByVal illuminato As Boolean = False, Optional ByVal idRif As String = "")
        MyBase.New(trasparente, idRif)
        Dim a As Vector3 = V3(p0), b As Vector3 = V3(p1)
        Dim ax As Vector3 = b - a
        If (ax.LengthSquared() = 0.0F) Then Return
        ax.Normalize()
        n1 = Math.Max(3, n1)
        Collega(Anello(a, ax, CSng(r0), n1), Anello(b, ax, CSng(r1), n1), c0, c1, Math.Max(1, n2), bordi)
    End Sub

End Class

''' <summary>Polilinea di un colore.</summary>
Public Class XnaElePolilineaColore
    Inherits XnaEleMaglia

    Public Sub New(ByVal pl As G3dPolilinea, ByVal col As XColor, Optional ByVal idRif As String = "")
        MyBase.New(col.A < 255, idRif)
        Dim p As List(Of Vector3) = Punti(pl)
        For i As Integer = 0 To p.Count - 2
            Maglia.AggiungiSegmento(p(i), p(i + 1), col)
        Next
    End Sub

End Class

''' <summary>Segmento col colore da c0 (in p0) a c1 (in p1).</summary>
Public Class XnaEleSegmentoColori
    Inherits XnaEleMaglia

    Public Sub New(ByVal p0 As G3dPunto, ByVal c0 As XColor, ByVal p1 As G3dPunto, ByVal c1 As XColor, Optional ByVal idRif As String = "")
        MyBase.New(c0.A < 255 OrElse c1.A < 255, idRif)
        Dim a As Vector3 = V3(p0), b As Vector3 = V3(p1), m As Vector3 = 0.5F * (a + b)
        Maglia.AggiungiSegmento(a, m, c0)
        Maglia.AggiungiSegmento(m, b, c1)
    End Sub

End Class

''' <summary>
''' Freccia da coda a punta: asta col colore cAsta, punta conica lunga lPunta col colore cPunta,
''' testo nel punto coda + (punta - coda) * posTesto.
''' </summary>
Public Class XnaEleFrecciaColori
    Inherits XnaEleMaglia

    Public Sub New(ByVal punta As G3dPunto, ByVal coda As G3dPunto, ByVal lPunta As Double, ByVal cPunta As XColor, ByVal cAsta As XColor, ByVal testo As String, ByVal posTesto As Double, ByVal bordi As Boolean, ByVal trasparente As Boolean, Optional ByVal idRif As String = "")
        MyBase.New(trasparente, idRif)
        Dim a As Vector3 = V3(coda), b As Vector3 = V3(punta)
        Dim ax As Vector3 = b - a
        If (ax.LengthSquared() = 0.0F) Then Return
        Dim l As Single = ax.Length()
        ax.Normalize()
        Dim lp As Single = Math.Min(CSng(lPunta), l)
        Dim bp As Vector3 = b - ax * lp
        Maglia.AggiungiSegmento(a, bp, cAsta)
        Dim base As List(Of Vector3) = Anello(bp, ax, 0.3F * lp, 8)
        For i As Integer = 0 To 7
            Maglia.AggiungiTriangolo(base(i), base(i + 1), b, cPunta)
        Next
        Poligono(base, cPunta)
        If (Not String.IsNullOrEmpty(testo)) Then
            Dim pt As Vector3 = a + (b - a) * CSng(posTesto)
            Maglia.AggiungiTesto(pt, pt, testo, cPunta, XColor.Transparent, 1.0F)
        End If
    End Sub

End Class

''' <summary>
''' Lista di triangoli colorati con una texture (registrata nella vista col nome dato; la vista
''' GDI+ disegna le facce col colore).
''' </summary>
Public Class XnaEleIVBListaTriIndColoriTexture
    Inherits XnaEleMaglia

    Private ReadOnly m_nomeTexture As String

    Private Sub New(ByVal nomeTexture As String, ByVal trasparente As Boolean, ByVal idRif As String)
        MyBase.New(trasparente, idRif)
        m_nomeTexture = nomeTexture
    End Sub

    ''' <summary>Quadrilatero p0 p1 p2 p3 diviso in nx per ny riquadri (nx lungo p0-p1).</summary>
    Public Shared Function CreaDaQuadrilatero(ByVal p0 As G3dPunto, ByVal p1 As G3dPunto, ByVal p2 As G3dPunto, ByVal p3 As G3dPunto, ByVal nx As Integer, ByVal ny As Integer, ByVal bordi As Boolean, ByVal col As XColor, ByVal nomeTexture As String, ByVal cull As CullMode, ByVal indirizzo As TextureAddressMode?, ByVal trasparente As Boolean, ByVal illuminato As Boolean, ByVal idRif As String) As XnaEleIVBListaTriIndColoriTexture
        Dim e As New XnaEleIVBListaTriIndColoriTexture(nomeTexture, trasparente, idRif)
        Dim a As Vector3 = V3(p0), b As Vector3 = V3(p1), c As Vector3 = V3(p2), d As Vector3 = V3(p3)
        nx = Math.Max(1, nx) : ny = Math.Max(1, ny)
        ' righe da p0-p1 a p3-p2
        Dim r0 As New List(Of Vector3), r1 As New List(Of Vector3)
        For i As Integer = 0 To nx
            r0.Add(Vector3.Lerp(a, b, CSng(i / nx)))
            r1.Add(Vector3.Lerp(d, c, CSng(i / nx)))
        Next
        e.Collega(r0, r1, col, col, ny, bordi)
        Return e
    End Function

    Public Shared Function CreaDaQuadrilatero(ByVal p0 As G3dPunto, ByVal p1 As G3dPunto, ByVal p2 As G3dPunto, ByVal p3 As G3dPunto, ByVal col As XColor, ByVal nomeTexture As String, ByVal cull As CullMode, ByVal indirizzo As TextureAddressMode?, ByVal trasparente As Boolean, ByVal illuminato As Boolean, ByVal idRif As String) As XnaEleIVBListaTriIndColoriTexture
        Return CreaDaQuadrilatero(p0, p1, p2, p3, 1, 1, False, col, nomeTexture, cull, indirizzo, trasparente, illuminato, idRif)
    End Function

    ''' <summary>Superficie tra due polilinee, in n strisce, col colore da c0 a c1.</summary>
    Public Shared Function CreaDaPoli3dCollegate(ByVal pl0 As G3dPolilinea, ByVal pl1 As G3dPolilinea, ByVal c0 As XColor, ByVal c1 As XColor, ByVal n As Integer, ByVal nomeTexture As String, ByVal cull As CullMode, ByVal indirizzo As TextureAddressMode?, ByVal trasparente As Boolean, ByVal illuminato As Boolean, ByVal idRif As String) As XnaEleIVBListaTriIndColoriTexture
        Dim e As New XnaEleIVBListaTriIndColoriTexture(nomeTexture, trasparente, idRif)
        e.Collega(Punti(pl0), Punti(pl1), c0, c1, n, False)
        Return e
    End Function

    ''' <summary>Parallelepipedo di basi s0 (colore c0) e s1 (colore c1), quattro vertici ciascuna.</summary>
    Public Shared Function CreaDaSupParallelepipedo(ByVal s0 As G3dPolilinea, ByVal s1 As G3dPolilinea, ByVal c0 As XColor, ByVal c1 As XColor, ByVal nomeTexture As String, ByVal cull As CullMode, ByVal indirizzo As TextureAddressMode?, ByVal trasparente As Boolean, ByVal illuminato As Boolean, ByVal idRif As String) As XnaEleIVBListaTriIndColoriTexture
        Dim e As New XnaEleIVBListaTriIndColoriTexture(nomeTexture, trasparente, idRif)
        Dim a As List(Of Vector3) = Punti(s0), b As List(Of Vector3) = Punti(s1)
        e.Poligono(a, c0)
        e.Poligono(b, c1)
        a.Add(a(0)) : b.Add(b(0))
        e.Collega(a, b, c0, c1, 1, False)
        Return e
    End Function

End Class
