''' <summary>
''' Caduta massi su versante tridimensionale triangolato: modello a massa concentrata.
''' Il masso vola (moto parabolico), urta i triangoli del versante (coefficienti di restituzione
''' normale Rn e tangenziale Rt), rotola o scivola con attrito, attraversa foreste, barriere e
''' sezioni di controllo e si arresta. Le unità sono quelle dei dati (la gravità è in OpzioniCalcolo),
''' le energie in J (OpzioniCalcolo.UnitaLunghezza).
''' </summary>
Partial Public Class GeoCadutaMassi3D

#Region "Tipi"

    Public Enum DatiMoto
        Nessuno = 0
        Assente = 0
        Energia = 1
        Ecin = 1
        Velocita = 2
        Vtr = 2
        Altezza = 3
        Hrb = 3
        Both = 4
        Cinematismo = 5
        Raggio = 6
        Volo = 7
        Rotoscivolamento = 8
        Arrivo = 9
    End Enum

    Public Enum TipoOrigine
        Puntuale = 0
        Punto = 0
        Lineare = 1
        Area = 1
        Vertice = 2
        Sezione = 3
    End Enum

    Public Enum TipoMoto
        Nessuno = 0
        Volo = 1
        VoloPuro = 1
        Caduta = 1
        CadutaLibera = 1
        Rotolamento = 2
        Rotoscivolamento = 2
        Attritivo = 3
        Attrito = 3
        VoloAttrito = 4
    End Enum

    Public Enum TipoEvento
        Inizio = 0
        Triangolo = 1
        Terreno = 1
        Barriera = 2
        Sezione = 3
        Spigolo = 4
        Arresto = 5
    End Enum

    Public Enum TipoArresto
        NoArresto = 0
        VelocitaNulla = 1
        Barriera = 2
        FuoriVersante = 3
        TempoMassimo = 4
        EventiMassimi = 5
    End Enum

    Public Enum ZonaBarriera
        Unica = 0
        Superiore = 1
        Superioreinferiore = 2
        Lateralesuperiore = 3
        Lateraleinferiore = 4
    End Enum

    Public Class DatiTerreno
        Public Nome As String = String.Empty
        Public Colore As Integer
        Public Rn As Double
        Public DevRn As Double
        Public Rt As Double
        Public DevRt As Double
        ''' <summary>Angolo (gradi) della resistenza al rotolamento: coefficiente tan(Delta); DevDelta è la sua deviazione standard (gradi).</summary>
        Public Delta As Double
        Public DevDelta As Double
        ''' <summary>Coefficiente d'attrito radente.</summary>
        Public Mu As Double
        Public DevMu As Double
        ''' <summary>Scabrezza: deviazione standard (gradi) dell'inclinazione della normale all'urto.</summary>
        Public Sr As Double
    End Class

    Public Class DatiForesta
        Public Nome As String = String.Empty
        Public Colore As Integer
        ''' <summary>Altezza della foresta sopra il terreno.</summary>
        Public Hz As Double
        Public DevHz As Double
        ''' <summary>Coefficienti di smorzamento (1/unità di tempo) delle componenti x, y, z della velocità.</summary>
        Public Mux As Double
        Public DevMux As Double
        Public Muy As Double
        Public DevMuy As Double
        Public Muz As Double
        Public DevMuz As Double
    End Class

    <Serializable()> Public Class DatiMasso
        Public Diametro As Double
        Public DevDiametro As Double
        Public Densita As Double
        Public Velocita As MideVan.G3dVettore
        Public DevVelocita As MideVan.G3dVettore
        Public Origine As TipoOrigine
        Public IndiceOrigine As Integer

        ''' <summary>Volume della sfera di diametro Diametro.</summary>
        Public ReadOnly Property Volume As Double
            Get
                Return Math.PI * Diametro * Diametro * Diametro / 6.0
            End Get
        End Property

        Public ReadOnly Property Massa As Double
            Get
                Return Densita * Volume
            End Get
        End Property

        Public Function Clone() As DatiMasso
            Return DirectCast(MemberwiseClone(), DatiMasso)
        End Function
    End Class

    Public Class DatiPuntoDisgaggio
        Public Nome As String = String.Empty
        Public Tipo As TipoOrigine
        Public Punto0 As MideVan.G3dPunto
        Public Punto1 As MideVan.G3dPunto
        Public Raggio As Double
        Public Angolo As Double
        Public Masso As New DatiMasso
        Public NumeroMassi As Integer
    End Class

    <Serializable()> Public Class DatiIsolinea
        Public Livello As Double
        Friend Linee As New List(Of MideVan.G3dPolilinea)
        Public ReadOnly Property NumeroLinee As Integer
            Get
                Return Linee.Count
            End Get
        End Property
        Public ReadOnly Property Linea(ByVal i As Integer) As MideVan.G3dPolilinea
            Get
                Return Linee(i)
            End Get
        End Property
    End Class

    ''' <summary>Versante triangolato: vertici, tre indici per triangolo, terreno e foresta di ogni triangolo.</summary>
    Public Class DatiProfilo
        Friend Vertici As New List(Of MideVan.G3dPunto)
        Friend Indici As New List(Of Integer)
        Friend Terreni As New List(Of Integer)
        Friend Foreste As New List(Of Integer)
        Friend Adiacenze As New List(Of Integer())
        Friend IsoIpse As New List(Of DatiIsolinea)

        Public Sub Svuota()
            Vertici.Clear() : Indici.Clear() : Terreni.Clear() : Foreste.Clear()
            Adiacenze.Clear() : IsoIpse.Clear()
        End Sub
        Public Sub AggiungiVertice(ByVal p As MideVan.G3dPunto)
            Vertici.Add(p)
        End Sub
        Public Sub AggiungiIndice(ByVal i As Integer)
            Indici.Add(i)
        End Sub
        Public Sub AggiungiTerreno(ByVal i As Integer)
            Terreni.Add(i)
        End Sub
        Public Sub AggiungiForesta(ByVal i As Integer)
            Foreste.Add(i)
        End Sub
        ''' <summary>Per ogni lato del triangolo: triangolo adiacente e suo lato (-1 se nessuno).</summary>
        Public Sub AggiungiAdiacenza(ByVal t0 As Integer, ByVal l0 As Integer, ByVal t1 As Integer, ByVal l1 As Integer, ByVal t2 As Integer, ByVal l2 As Integer)
            Adiacenze.Add(New Integer() {t0, l0, t1, l1, t2, l2})
        End Sub
        Public Sub AggiungiIsoIpse(ByVal quota As Double, ByVal linee() As MideVan.G3dPolilinea)
            Dim di As New DatiIsolinea With {.Livello = quota}
            If linee IsNot Nothing Then di.Linee.AddRange(linee)
            IsoIpse.Add(di)
        End Sub

        Public ReadOnly Property NumeroVertici As Integer
            Get
                Return Vertici.Count
            End Get
        End Property
        Public ReadOnly Property Vertice(ByVal i As Integer) As MideVan.G3dPunto
            Get
                Return Vertici(i)
            End Get
        End Property
        Public ReadOnly Property NumeroTriangoli As Integer
            Get
                Return Indici.Count \ 3
            End Get
        End Property
        Public ReadOnly Property Indice(ByVal i As Integer) As Integer
            Get
                Return Indici(i)
            End Get
        End Property
        ''' <summary>Terreno del triangolo (0 se non dato).</summary>
        Public ReadOnly Property Terreno(ByVal it As Integer) As Integer
            Get
                If it < Terreni.Count Then Return Terreni(it)
                Return 0
            End Get
        End Property
        ''' <summary>Foresta del triangolo: 0 nessuna, k la foresta k-1.</summary>
        Public ReadOnly Property Foresta(ByVal it As Integer) As Integer
            Get
                If it < Foreste.Count Then Return Foreste(it)
                Return 0
            End Get
        End Property
        Public ReadOnly Property NumeroIsoIpse As Integer
            Get
                Return IsoIpse.Count
            End Get
        End Property
        Public ReadOnly Property IsoIpsa(ByVal i As Integer) As DatiIsolinea
            Get
                Return IsoIpse(i)
            End Get
        End Property
    End Class

    ''' <summary>Barriera: superficie triangolata (in genere verticale) che intercetta i massi.</summary>
    Public Class DatiBarriera
        Public Nome As String = String.Empty
        Friend Vertici As New List(Of MideVan.G3dPunto)
        Friend Indici As New List(Of Integer)
        Friend Zone As New List(Of ZonaBarriera)
    End Class

    ''' <summary>Sezione di controllo: piano verticale per i due punti (in pianta), attraversato senza effetti.</summary>
    Public Class DatiSezione
        Public Nome As String = String.Empty
        Public Punto0 As MideVan.G3dPunto
        Public Punto1 As MideVan.G3dPunto
    End Class

    ''' <summary>Coefficienti parziali per la verifica dei rilevati paramassi.</summary>
    Public Class FsImpatti
        Public GammaRt As Double = 1.0
        Public GammaDb As Double = 1.0
        Public GammaVb As Double = 1.0
        Public GammaPb As Double = 1.0
        Public GammaMo As Double = 1.0
        Public GammaVi As Double = 1.0
        Public GammaDp As Double = 1.0
        Public GammaRb As Double = 1.0
        Public GammaVol As Double = 1.0
        Public GammaGamma As Double = 1.0
        Public GammaTr As Double = 1.0
        Public GammaR As Double = 1.0
    End Class

    ''' <summary>Coefficienti parziali per la verifica delle barriere paramassi.</summary>
    Public Class FsBarriere
        Public GammaRt As Double = 1.0
        Public GammaDb As Double = 1.0
        Public GammaVb As Double = 1.0
        Public GammaPb As Double = 1.0
        Public GammaMo As Double = 1.0
        Public GammaEi As Double = 1.0
        Public GammaBa As Double = 1.0
        Public GammaBr As Double = 1.0
        Public GammaDp As Double = 1.0
        Public GammaRb As Double = 1.0
        Public GammaVol As Double = 1.0
        Public GammaGamma As Double = 1.0
        Public GammaTr As Double = 1.0
        Public GammaR As Double = 1.0
        Public GammaH As Double = 1.0
        Public GammaE As Double = 1.0
    End Class

    Public Class OpzioniCalcolo
        ''' <summary>Percentuali dei massi arrestati che delimitano le zone d'arresto.</summary>
        Public ZoneArrestoPercentuale As Double() = {50.0, 90.0, 95.0, 99.0, 100.0}
        Public Gravita As Double = 9.81
        ''' <summary>Metri per unità di lunghezza dei dati (0.01 se in cm): le energie cinetiche sono in J.</summary>
        Public UnitaLunghezza As Double = 1.0
        ''' <summary>Passo di integrazione del moto a contatto e della ricerca dell'urto in volo.</summary>
        Public PassoTempo As Double = 0.01
        Public TempoMassimo As Double = 600.0
        ''' <summary>Numero massimo di eventi registrati per una traiettoria.</summary>
        Public EventiMassimi As Integer = 2000
        ''' <summary>Buca: gli ultimi EventiBuca eventi (0 nessun controllo), ciascuno entro TempoBuca dal precedente, distano in pianta al più DistanzaBuca.</summary>
        Public EventiBuca As Integer = 0
        Public DistanzaBuca As Double
        Public TempoBuca As Double
        ''' <summary>Le traiettorie uscite dal versante sono disattivate e non entrano in alcuna statistica.</summary>
        Public DisattivaFuoriVersante As Boolean
        ''' <summary>Velocità sotto la quale il masso a contatto si considera fermo.</summary>
        Public VelocitaArresto As Double = 0.01
        ''' <summary>Seme dei numeri casuali (stessi dati e seme, stessi risultati).</summary>
        Public Seme As Integer = 1
        ''' <summary>Numero di livelli delle isolinee dei risultati.</summary>
        Public NumeroLivelli As Integer = 10
    End Class

#End Region

    ''' <summary>Descrizione del modo d'arresto nella lingua lc ("en" inglese, altrimenti italiano).</summary>
    Public Shared Function TestoArresto(ByVal ta As TipoArresto, Optional ByVal lc As String = "it") As String
        Dim en As Boolean = String.Compare(lc, "en", True) = 0
        Select Case ta
            Case TipoArresto.VelocitaNulla : Return If(en, "stopped on the slope", "fermo sul versante")
            Case TipoArresto.Barriera : Return If(en, "stopped by a barrier", "fermato da una barriera")
            Case TipoArresto.FuoriVersante : Return If(en, "left the slope", "uscito dal versante")
            Case TipoArresto.TempoMassimo : Return If(en, "maximum time reached", "tempo massimo raggiunto")
            Case TipoArresto.EventiMassimi : Return If(en, "maximum number of events reached", "numero massimo di eventi raggiunto")
            Case Else : Return If(en, "not stopped", "non arrestato")
        End Select
    End Function

#Region "Dati"

    Private m_ter As New List(Of DatiTerreno)
    Private m_for As New List(Of DatiForesta)
    Private m_pdi As New List(Of DatiPuntoDisgaggio)
    Private m_bar As New List(Of DatiBarriera)
    Private m_sez As New List(Of DatiSezione)
    Public Profilo As New DatiProfilo
    Public Opzioni As New OpzioniCalcolo

    Public Sub SvuotaTerreni()
        m_ter.Clear()
    End Sub
    Public Sub AggiungiTerreno()
        m_ter.Add(New DatiTerreno)
    End Sub
    Public ReadOnly Property NumeroTerreni As Integer
        Get
            Return m_ter.Count
        End Get
    End Property
    Public ReadOnly Property Terreno(ByVal i As Integer) As DatiTerreno
        Get
            Return m_ter(i)
        End Get
    End Property
    Public ReadOnly Property TipoTerreno(ByVal i As Integer) As DatiTerreno
        Get
            Return m_ter(i)
        End Get
    End Property

    Public Sub SvuotaForeste()
        m_for.Clear()
    End Sub
    Public Sub AggiungiForesta()
        m_for.Add(New DatiForesta)
    End Sub
    Public ReadOnly Property NumeroForeste As Integer
        Get
            Return m_for.Count
        End Get
    End Property
    Public ReadOnly Property TipoForesta(ByVal i As Integer) As DatiForesta
        Get
            Return m_for(i)
        End Get
    End Property

    Public Sub SvuotaPuntiDisgaggio()
        m_pdi.Clear()
    End Sub
    Public Sub AggiungiPuntoDisgaggio()
        m_pdi.Add(New DatiPuntoDisgaggio)
    End Sub
    Public ReadOnly Property NumeroPuntiDisgaggio As Integer
        Get
            Return m_pdi.Count
        End Get
    End Property
    Public ReadOnly Property PuntoDisgaggio(ByVal i As Integer) As DatiPuntoDisgaggio
        Get
            Return m_pdi(i)
        End Get
    End Property

    Public Sub SvuotaBarriere()
        m_bar.Clear()
    End Sub
    ''' <summary>Aggiunge una barriera come triangoli (vertici e tre indici per triangolo, una zona per triangolo).</summary>
    Public Sub AggiungiBarriera(ByVal nome As String, ByVal vx() As Double, ByVal vy() As Double, ByVal vz() As Double, ByVal ind() As Integer, ByVal zon() As ZonaBarriera)
        Dim b As New DatiBarriera With {.Nome = nome}
        For i As Integer = 0 To vx.Length - 1
            b.Vertici.Add(New MideVan.G3dPunto(vx(i), vy(i), vz(i)))
        Next
        b.Indici.AddRange(ind)
        If zon IsNot Nothing Then b.Zone.AddRange(zon)
        m_bar.Add(b)
    End Sub
    Public ReadOnly Property NumeroBarriere As Integer
        Get
            Return m_bar.Count
        End Get
    End Property
    Public ReadOnly Property Barriera(ByVal i As Integer) As DatiBarriera
        Get
            Return m_bar(i)
        End Get
    End Property

    Public Sub SvuotaSezioni()
        m_sez.Clear()
    End Sub
    Public Sub AggiungiSezione(ByVal nome As String, ByVal p0 As MideVan.G3dPunto, ByVal p1 As MideVan.G3dPunto)
        m_sez.Add(New DatiSezione With {.Nome = nome, .Punto0 = p0, .Punto1 = p1})
    End Sub
    Public ReadOnly Property NumeroSezioni As Integer
        Get
            Return m_sez.Count
        End Get
    End Property

#End Region

End Class
