' Holds the on/off state of each snap kind, the grid origin and steps, the activation distances
' and a key point for the CAD snapping options. TipoAttivo and AttivaTipo map each CadTipoTrappola
' value to its own Boolean field through matching Select Case blocks, and AttivaTutti sets all of
' those flags at once. Clone makes a shallow copy with MemberwiseClone, so callers can change a
' copy without touching the Boolean and Double fields of the original.
Imports System

''' <summary>
''' Serializable makes every private field part of the serialized state, so renaming or removing a
''' field changes what stored instances contain.
''' </summary>
<System.Serializable()> Public NotInheritable Class CadOpzTrappola
    Implements ICloneable

    'STATO DI ATTIVAZIONE SINGOLE TRAPPOLE
    Private m_att As Boolean ' ATTIVO SI/NO
    ''' <summary>
    ''' Each of these eighteen flags is reached by exactly one CadTipoTrappola value in TipoAttivo
    ''' and in AttivaTipo, and is set by AttivaTutti; a new flag needs a case in both Select blocks
    ''' and a line in AttivaTutti to stay consistent.
    ''' </summary>
    Private m_pn_nodi As Boolean '  ELEMENTI - punto nodo
    Private m_pn_pmed As Boolean '  ELEMENTI - punto medio
    Private m_pn_vici As Boolean '  ELEMENTI - punto vicino
    Private m_pn_inte As Boolean '  ELEMENTI - punto intersezione
    Private m_pn_perp As Boolean '  ELEMENTI - punto perpendicolare
    Private m_gr_att As Boolean '  GRIGLIA
    ''' <summary>
    ''' The grid origin and the X and Y steps are stored exactly as given; no property here checks
    ''' for a zero or negative step.
    ''' </summary>
    Private m_gr_p0 As G2dPunto
    Private m_gr_dx As Double
    Private m_gr_dy As Double
    Private m_gr_iel As Boolean '  GRIGLIA - intersezione con elementi
    Private m_gr_ico As Boolean '  GRIGLIA - intersezione con costruzione
    Private m_gr_ipr As Boolean '  GRIGLIA - intersezione con proiezione
    Private m_or_att As Boolean '  ORTOGONALE 
    Private m_or_iel As Boolean '  ORTOGONALE - intersezione con elemeti
    Private m_or_igr As Boolean '  ORTOGONALE - intersezione con griglia
    Private m_co_nod As Boolean '  COSTRUZIONE - nodi
    Private m_co_pro As Boolean '  COSTRUZIONE - vicino
    Private m_co_int As Boolean '  COSTRUZIONE - intersezione
    Private m_co_per As Boolean '  COSTRUZIONE - perpendicolare
    Private m_pr_int As Boolean '  PROIEZIONE - intersezione
    Private m_pr_per As Boolean '  PROIEZIONE - perpendicolare

    'DISTANZA DI ATTIVAZIONE / DIMENSIONI GLI INDICATORI TRAPPOLA
    Private m_dele As Double
    ''' <summary>
    ''' The four distances are stored as given with no range check, so a caller can set any Double
    ''' value, including negative or zero.
    ''' </summary>
    Private m_dcos As Double
    Private m_dpro As Double
    Private m_dpnt As Double

    'PUNTO CHIAVE
    Private m_pch As G2dPunto

    ''' <summary>
    ''' This is a separate master switch from the per-type flags: AttivaTutti and AttivaTipo never
    ''' change m_att, so a kind can be enabled while Attiva is False.
    ''' </summary>
    Public Property Attiva() As Boolean
        Get
            Return Me.m_att
        End Get
        Set(ByVal value As Boolean)
            Me.m_att = value
        End Set
    End Property
    Public Property GriOrigine() As G2dPunto
        Get
            Return Me.m_gr_p0
        End Get
        Set(ByVal value As G2dPunto)
            Me.m_gr_p0 = value
        End Set
    End Property
    Public Property GriPassoX() As Double
        Get
            Return Me.m_gr_dx
        End Get
        Set(ByVal value As Double)
            Me.m_gr_dx = value
        End Set
    End Property
    Public Property GriPassoY() As Double
        Get
            Return Me.m_gr_dy
        End Get
        Set(ByVal value As Double)
            Me.m_gr_dy = value
        End Set
    End Property
    Public Property DistanzaElemento() As Double
        Get
            Return Me.m_dele
        End Get
        Set(ByVal value As Double)
            Me.m_dele = value
        End Set
    End Property
    Public Property DistanzaCostruzione() As Double
        Get
            Return Me.m_dcos
        End Get
        Set(ByVal value As Double)
            Me.m_dcos = value
        End Set
    End Property
    Public Property DistanzaProiezione() As Double
        Get
            Return Me.m_dpro
        End Get
        Set(ByVal value As Double)
            Me.m_dpro = value
        End Set
    End Property
    Public Property DistanzaPunto() As Double
        Get
            Return Me.m_dpnt
        End Get
        Set(ByVal value As Double)
            Me.m_dpnt = value
        End Set
    End Property
    Public Property PuntoChiave() As G2dPunto
        Get
            Return Me.m_pch
        End Get
        Set(ByVal value As G2dPunto)
            Me.m_pch = value
        End Set
    End Property
    ''' <summary>
    ''' Looks up the flag for one snap kind. For example, CadTipoTrappola.GrigliaIntCos returns
    ''' m_gr_ico.
    ''' </summary>
    Public Function TipoAttivo(ByVal tipo As CadTipoTrappola) As Boolean
        Select Case tipo
            Case CadTipoTrappola.EleNodi
                Return Me.m_pn_nodi
            Case CadTipoTrappola.ElePuntiMedi
                Return Me.m_pn_pmed
            Case CadTipoTrappola.EleVicino
                Return Me.m_pn_vici
            Case CadTipoTrappola.EleIntersezione
                Return Me.m_pn_inte
            Case CadTipoTrappola.ElePerpendicolare
                Return Me.m_pn_perp
            Case CadTipoTrappola.Griglia
                Return Me.m_gr_att
            Case CadTipoTrappola.GrigliaIntEle
                Return Me.m_gr_iel
            Case CadTipoTrappola.GrigliaIntCos
                Return Me.m_gr_ico
            Case CadTipoTrappola.GrigliaIntPro
                Return Me.m_gr_ipr
            Case CadTipoTrappola.Ortogonale
                Return Me.m_or_att
            Case CadTipoTrappola.OrtogonaleIntEle
                Return Me.m_or_iel
            Case CadTipoTrappola.OrtogonaleIntGri
                Return Me.m_or_igr
            Case CadTipoTrappola.CosNodi
                Return Me.m_co_nod
            Case CadTipoTrappola.CosVicino
                ' CosVicino is backed by m_co_pro, not by a field named after it, so a change here
                ' must also be made in the matching AttivaTipo case.
                Return Me.m_co_pro
            Case CadTipoTrappola.CosIntersezione
                Return Me.m_co_int
            Case CadTipoTrappola.CosPerpendicolare
                Return Me.m_co_per
            Case CadTipoTrappola.ProIntersezione
                Return Me.m_pr_int
            Case CadTipoTrappola.ProPerpendicolare
                Return Me.m_pr_per
            ' Any value not listed above, including an undefined enum value, reads as inactive
            ' instead of raising an error.
            Case Else
                Return False
        End Select
    End Function
    ''' <summary>
    ''' Writes one snap kind's flag. A value with no matching case falls through the Select without
    ''' an Else, so the call changes nothing and raises no error.
    ''' </summary>
    Public Sub AttivaTipo(ByVal tipo As CadTipoTrappola, ByVal att As Boolean)
        Select Case tipo
            Case CadTipoTrappola.EleNodi
                Me.m_pn_nodi = att
            Case CadTipoTrappola.ElePuntiMedi
                Me.m_pn_pmed = att
            Case CadTipoTrappola.EleVicino
                Me.m_pn_vici = att
            Case CadTipoTrappola.EleIntersezione
                Me.m_pn_inte = att
            Case CadTipoTrappola.ElePerpendicolare
                Me.m_pn_perp = att
            Case CadTipoTrappola.Griglia
                Me.m_gr_att = att
            Case CadTipoTrappola.GrigliaIntEle
                Me.m_gr_iel = att
            Case CadTipoTrappola.GrigliaIntCos
                Me.m_gr_ico = att
            Case CadTipoTrappola.GrigliaIntPro
                Me.m_gr_ipr = att
            Case CadTipoTrappola.Ortogonale
                Me.m_or_att = att
            Case CadTipoTrappola.OrtogonaleIntEle
                Me.m_or_iel = att
            Case CadTipoTrappola.OrtogonaleIntGri
                Me.m_or_igr = att
            Case CadTipoTrappola.CosNodi
                Me.m_co_nod = att
            Case CadTipoTrappola.CosVicino
                Me.m_co_pro = att
            Case CadTipoTrappola.CosIntersezione
                Me.m_co_int = att
            Case CadTipoTrappola.CosPerpendicolare
                Me.m_co_per = att
            Case CadTipoTrappola.ProIntersezione
                Me.m_pr_int = att
            Case CadTipoTrappola.ProPerpendicolare
                Me.m_pr_per = att
        End Select
    End Sub
    ''' <summary>
    ''' Sets all eighteen per-type flags to att, but leaves Attiva, the grid origin and steps, the
    ''' distances and the key point as they were.
    ''' </summary>
    Public Sub AttivaTutti(ByVal att As Boolean)
        Me.m_pn_nodi = att
        Me.m_pn_pmed = att
        Me.m_pn_vici = att
        Me.m_pn_inte = att
        Me.m_pn_perp = att
        Me.m_gr_att = att
        Me.m_gr_iel = att
        Me.m_gr_ico = att
        Me.m_gr_ipr = att
        Me.m_or_att = att
        Me.m_or_iel = att
        Me.m_or_igr = att
        Me.m_co_nod = att
        Me.m_co_pro = att
        Me.m_co_int = att
        Me.m_co_per = att
        Me.m_pr_int = att
        Me.m_pr_per = att
    End Sub

    ''' <summary>
    ''' The private explicit implementation lets ICloneable.Clone return Object while the public
    ''' Clone below returns the typed CadOpzTrappola. Both produce the same copy.
    ''' </summary>
    Private Function ICloneable_Clone() As Object Implements System.ICloneable.Clone
        Return Me.Clone()
    End Function
    Public Function Clone() As CadOpzTrappola
        ' MemberwiseClone copies each field as it stands, so the Boolean and Double values become
        ' independent. Toggling a flag on the clone leaves the original unchanged.
        Return DirectCast(Me.MemberwiseClone, CadOpzTrappola)
    End Function

End Class
