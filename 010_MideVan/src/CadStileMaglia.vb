' Holds the drawing settings for a mesh-type style: four draw flags and three groups (border,
' contour, fill), each with a line and/or area object plus a flag choosing between them. Every
' sub-object keeps a Stile back-reference to the owning style, which is set in the constructor, in
' Clone and in each object-property setter. Each property setter stores its value and calls
' SegnalaStileCambiato, so listeners hear about every change made through the public surface.
' Serialization writes every field under a fixed key in AddObjectData and reads the same keys back
' in the protected constructor. Equals compares the base data first and then every field in the
' same order as serialization.
Imports System.ComponentModel
''' <summary>
''' Rappresenta lo stile di risguardatura
''' </summary>
<Serializable()> _
Public Class CadStileMaglia
    Inherits CadStile

#Region " Membri "

    ''' <summary>
    ''' The four flags, in order, back DisegnaBordo, DisegnaSfondo, DisegnaContorno and
    ''' DisegnaRiempimento; each defaults to True.
    ''' </summary>
    Private m_db As Boolean
    Private m_ds As Boolean
    Private m_dc As Boolean
    Private m_dr As Boolean
    ''' <summary>
    ''' Border group: its line data, a flag to use the area data instead, and that area data; the
    ''' keys match those used by CadStileImmagine for its border.
    ''' </summary>
    Private m_bdtr As CadDatiTratto
    Private m_buda As Boolean
    Private m_bdar As CadDatiTinta
    ''' <summary>
    ''' Contour group, laid out like the border group but serialized under the "Con" keys.
    ''' </summary>
    Private m_cdtr As CadDatiTratto
    Private m_cuda As Boolean
    Private m_cdar As CadDatiTinta
    ''' <summary>
    ''' Fill group has only area data, of type CadDatiScala rather than CadDatiTinta, plus its use
    ''' flag.
    ''' </summary>
    Private m_ruda As Boolean
    Private m_rdar As CadDatiScala

#End Region

#Region " Costruttore "

    ''' <summary>
    ''' Costruttore per esternare l'oggetto
    ''' </summary>
    Public Sub New()
        ' Delegates with an empty name, index -1, and visible and pro flags both True, so both
        ' constructors end with the same defaults.
        Me.New(String.Empty, -1, True, True)
    End Sub

    ''' <summary>
    ''' Costruttore con indice e visibile
    ''' </summary>
    Friend Sub New(ByVal nome As String, ByVal ind As Integer, ByVal vis As Boolean, ByVal pro As Boolean)
        MyBase.New(nome, ind, vis, pro)
        ' These defaults must stay in step with the DefaultValue attributes on the properties, or
        ' the property grid will show unchanged values as modified.
        Me.m_db = True
        Me.m_ds = True
        Me.m_dc = True
        Me.m_dr = True
        ' Each sub-object receives Me so its Stile points at this style from the start; both line
        ' objects are built with the same 0.2 argument.
        Me.m_bdtr = New CadDatiTratto(Me, 0.2)
        Me.m_buda = False
        Me.m_bdar = New CadDatiTinta(Me)
        Me.m_cdtr = New CadDatiTratto(Me, 0.2)
        Me.m_cuda = False
        Me.m_cdar = New CadDatiTinta(Me)
        Me.m_ruda = False
        Me.m_rdar = New CadDatiScala(Me)
    End Sub

    ''' <summary>
    ''' Costruttore per le interfacce di serializzazione
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        ' Every key read here must be written by AddObjectData with the same name and type,
        ' otherwise GetBoolean or GetValue fails when the stream is read back.
        MyBase.New(info, context)
        Me.m_db = info.GetBoolean("DisegnaBordo")
        Me.m_ds = info.GetBoolean("DisegnaSfondo")
        Me.m_dc = info.GetBoolean("DisegnaContorno")
        Me.m_dr = info.GetBoolean("DisegnaRiempimento")
        Me.m_bdtr = DirectCast(info.GetValue("BorDatiStileLinea", GetType(CadDatiTratto)), CadDatiTratto)
        Me.m_buda = info.GetBoolean("BorUsaDatiStileArea")
        Me.m_bdar = DirectCast(info.GetValue("BorDatiStileArea", GetType(CadDatiTinta)), CadDatiTinta)
        Me.m_cdtr = DirectCast(info.GetValue("ConDatiStileLinea", GetType(CadDatiTratto)), CadDatiTratto)
        Me.m_cuda = info.GetBoolean("ConUsaDatiStileArea")
        Me.m_cdar = DirectCast(info.GetValue("ConDatiStileArea", GetType(CadDatiTinta)), CadDatiTinta)
        ' The fill group uses the unprefixed keys "UsaDatiStileArea" and "DatiStileArea", unlike
        ' the "Bor" and "Con" groups.
        Me.m_ruda = info.GetBoolean("UsaDatiStileArea")
        Me.m_rdar = DirectCast(info.GetValue("DatiStileArea", GetType(CadDatiScala)), CadDatiScala)
    End Sub

    ''' <summary>
    ''' Funzione di serializzazione
    ''' </summary>
    Protected Overloads Overrides Sub AddObjectData(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        ' Writes the twelve fields in the same order as the deserialization constructor reads
        ' them; the object values are written with their declared type, which is the type GetValue
        ' asks for.
        info.AddValue("DisegnaBordo", Me.m_db)
        info.AddValue("DisegnaSfondo", Me.m_ds)
        info.AddValue("DisegnaContorno", Me.m_dc)
        info.AddValue("DisegnaRiempimento", Me.m_dr)
        info.AddValue("BorDatiStileLinea", Me.m_bdtr, GetType(CadDatiTratto))
        info.AddValue("BorUsaDatiStileArea", Me.m_buda)
        info.AddValue("BorDatiStileArea", Me.m_bdar, GetType(CadDatiTinta))
        info.AddValue("ConDatiStileLinea", Me.m_cdtr, GetType(CadDatiTratto))
        info.AddValue("ConUsaDatiStileArea", Me.m_cuda)
        info.AddValue("ConDatiStileArea", Me.m_cdar, GetType(CadDatiTinta))
        info.AddValue("UsaDatiStileArea", Me.m_ruda)
        info.AddValue("DatiStileArea", Me.m_rdar, GetType(CadDatiScala))
    End Sub

#End Region

#Region " Metodi Public "

    ''' <summary>
    ''' Tipo di stile
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Friend Overrides ReadOnly Property StileTipo As CadStile.TipologiaStile
        Get
            ' Returns Immagine, the same value CadStileImmagine returns, so StileTipo alone does
            ' not tell the two styles apart.
            Return TipologiaStile.Immagine
        End Get
    End Property

    ''' <summary>
    ''' Clono l'oggetto
    ''' </summary>
    Friend Overrides Function Clone() As CadStile
        ' MemberwiseClone copies the booleans and copies the object fields as references, so
        ' without the steps below the clone would share its line and area objects with this style.
        Dim s_clone As CadStileMaglia = MyBase.MemberwiseClone

        'chiamo il clone degli oggetti interni
        s_clone.m_bdtr = Me.m_bdtr.Clone
        ' Each copied sub-object is repointed to the clone; left alone, its Stile would still name
        ' the original, so changes to the clone's sub-objects would be attributed to the original
        ' style.
        s_clone.m_bdtr.Stile = s_clone
        s_clone.m_bdar = Me.m_bdar.Clone
        s_clone.m_bdar.Stile = s_clone
        s_clone.m_cdtr = Me.m_cdtr.Clone
        s_clone.m_cdtr.Stile = s_clone
        s_clone.m_cdar = Me.m_cdar.Clone
        s_clone.m_cdar.Stile = s_clone
        ' Any new reference-type field added to this class needs its own Clone and Stile pair here
        ' as well.
        s_clone.m_rdar = Me.m_rdar.Clone
        s_clone.m_rdar.Stile = s_clone

        Return s_clone
    End Function

    ''' <summary>
    ''' Esegue la comparazione tra due stili
    ''' </summary>
    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        ' controllo se i dati base sono uguali
        If MyBase.Equals(obj) = False Then Return False

        ' obj non può essere nothing
        If obj Is Nothing Then Return False

        ' esegue il confronto solo se i due oggetti sono dello stesso tipo
        If TypeOf obj Is CadStileMaglia = False Then Return False

        ' converte al giusto tipo
        Dim s As CadStileMaglia = CType(obj, CadStileMaglia)

        ' verifica i dati specifici di questo oggetto 
        If Me.m_db <> s.m_db Then Return False
        ' Boolean fields are compared by value; any single difference ends the check early with
        ' False.
        If Me.m_ds <> s.m_ds Then Return False
        If Me.m_dc <> s.m_dc Then Return False
        If Me.m_dr <> s.m_dr Then Return False
        ' Object.Equals returns True when both are Nothing, False when only one is, and otherwise
        ' defers to the sub-object's own Equals, so two distinct instances with equal data count
        ' as equal.
        If Object.Equals(Me.m_bdtr, s.m_bdtr) = False Then Return False
        If Me.m_buda <> s.m_buda Then Return False
        If Object.Equals(Me.m_bdar, s.m_bdar) = False Then Return False
        If Object.Equals(Me.m_cdtr, s.m_cdtr) = False Then Return False
        If Me.m_cuda <> s.m_cuda Then Return False
        If Object.Equals(Me.m_cdar, s.m_cdar) = False Then Return False
        If Me.m_ruda <> s.m_ruda Then Return False
        If Object.Equals(Me.m_rdar, s.m_rdar) = False Then Return False

        ' Reaching here means the base data and all twelve fields matched.
        Return True
    End Function

#End Region

#Region " Proprieta' "

    ''' <summary>
    ''' Stabilisce se disegnare il bordo.
    ''' </summary>
    <Category("MideVan - Sfondo")> _
    <Description("Stabilisce se disegnare il bordo.")> _
    <DefaultValue(True)> _
    Public Property DisegnaBordo As Boolean
        Get
            Return Me.m_db
        End Get
        Set(ByVal value As Boolean)
            ' Assigning the current value returns early, so SegnalaStileCambiato fires only on a
            ' real change; for example, setting True when the flag is already True raises nothing.
            If Me.m_db = value Then Exit Property
            Me.m_db = value
            Me.SegnalaStileCambiato()
        End Set
    End Property

    ''' <summary>
    ''' Stabilisce se disegnare lo sfondo.
    ''' </summary>
    <Category("MideVan - Sfondo")> _
    <Description("Stabilisce se disegnare lo sfondo.")> _
    <DefaultValue(True)> _
    Public Property DisegnaSfondo As Boolean
        Get
            ' The remaining boolean properties follow the same pattern: read the field, and in the
            ' setter skip unchanged values before notifying.
            Return Me.m_ds
        End Get
        Set(ByVal value As Boolean)
            If Me.m_ds = value Then Exit Property
            Me.m_ds = value
            Me.SegnalaStileCambiato()
        End Set
    End Property

    ''' <summary>
    ''' Stabilisce se disegnare il contorno
    ''' </summary>
    <Category("MideVan - Riempimento")> _
    <Description("Stabilisce se disegnare il contorno.")> _
    <DefaultValue(True)> _
    Public Property DisegnaContorno As Boolean
        Get
            Return Me.m_dc
        End Get
        Set(ByVal value As Boolean)
            If Me.m_dc = value Then Exit Property
            Me.m_dc = value
            Me.SegnalaStileCambiato()
        End Set
    End Property

    ''' <summary>
    ''' Stabilisce se disegnare il riempimento.
    ''' </summary>
    <Category("MideVan - Riempimento")> _
    <Description("Stabilisce se disegnare il riempimento.")> _
    <DefaultValue(True)> _
    Public Property DisegnaRiempimento As Boolean
        Get
            Return Me.m_dr
        End Get
        Set(ByVal value As Boolean)
            If Me.m_dr = value Then Exit Property
            Me.m_dr = value
            Me.SegnalaStileCambiato()
        End Set
    End Property

    ''' <summary>
    ''' Stile tratto per il bordo
    ''' </summary>
    <Category("MideVan - Sfondo")> _
    <Description("Stile tratto per il bordo.")> _
    Public Property Bordo As CadDatiTratto
        Get
            Return Me.m_bdtr
        End Get
        Set(ByVal value As CadDatiTratto)
            ' Exits only when value is the very same instance, since Object.Equals on one
            ' reference is always True; an equal but distinct instance is still stored and
            ' notified.
            If (Me.m_bdtr Is value AndAlso Object.Equals(Me.m_bdtr, value)) Then Exit Property
            Me.m_bdtr = value
            ' The value must not be Nothing, because its Stile is set right after it is stored; a
            ' line object taken from another style is repointed to this one.
            Me.m_bdtr.Stile = Me
            Me.SegnalaStileCambiato()
        End Set
    End Property

    ''' <summary>
    ''' Stabilisce se utilizzare lo stile di riempimento per il bordo
    ''' </summary>
    <Category("MideVan - Sfondo")> _
    <Description("Stabilisce se utilizzare lo stile riempimento per il bordo.")> _
    <DefaultValue(False)> _
    Public Property UsaRiempimentoBordo As Boolean
        Get
            Return Me.m_buda
        End Get
        Set(ByVal value As Boolean)
            If Me.m_buda = value Then Exit Property
            Me.m_buda = value
            Me.SegnalaStileCambiato()
        End Set
    End Property

    ''' <summary>
    ''' Stile di riempimento per il bordo
    ''' </summary>
    <Category("MideVan - Sfondo")> _
    <Description("Stile riempimento per il bordo.")> _
    Public Property RiempimentoBordo As CadDatiTinta
        Get
            Return Me.m_bdar
        End Get
        Set(ByVal value As CadDatiTinta)
            ' Same rules as Bordo: the setter skips only the identical instance, then claims the
            ' new object and notifies.
            If (Me.m_bdar Is value AndAlso Object.Equals(Me.m_bdar, value)) Then Exit Property
            Me.m_bdar = value
            Me.m_bdar.Stile = Me
            Me.SegnalaStileCambiato()
        End Set
    End Property

    ''' <summary>
    ''' Stile del tratto per il contorno.
    ''' </summary>
    <Category("MideVan - Riempimento")> _
    <Description("Stile tratto per il contorno.")> _
    Public Property Contorno As CadDatiTratto
        Get
            Return Me.m_cdtr
        End Get
        Set(ByVal value As CadDatiTratto)
            ' Contour line setter follows the Bordo pattern; the stored object becomes owned by
            ' this style through Stile.
            If (Me.m_cdtr Is value AndAlso Object.Equals(Me.m_cdtr, value)) Then Exit Property
            Me.m_cdtr = value
            Me.m_cdtr.Stile = Me
            Me.SegnalaStileCambiato()
        End Set
    End Property

    ''' <summary>
    ''' Stabilisce se utilizzare lo stile riempimento per il contorno.
    ''' </summary>
    <Category("MideVan - Riempimento")> _
    <Description("Stabilisce se utilizzare lo stile riempimento per il contorno.")> _
    <DefaultValue(False)> _
    Public Property UsaRiempimentoContorno As Boolean
        Get
            Return Me.m_cuda
        End Get
        Set(ByVal value As Boolean)
            If Me.m_cuda = value Then Exit Property
            Me.m_cuda = value
            Me.SegnalaStileCambiato()
        End Set
    End Property

    ''' <summary>
    ''' Stile del riempimento per il contorno.
    ''' </summary>
    <Category("MideVan - Riempimento")> _
    <Description("Stile riempimento per il contorno.")> _
    Public Property RiempimentoContorno As CadDatiTinta
        Get
            Return Me.m_cdar
        End Get
        Set(ByVal value As CadDatiTinta)
            ' Area data for the contour is only used for drawing when UsaRiempimentoContorno is
            ' set, but the object is stored and compared regardless of that flag.
            If (Me.m_cdar Is value AndAlso Object.Equals(Me.m_cdar, value)) Then Exit Property
            Me.m_cdar = value
            Me.m_cdar.Stile = Me
            Me.SegnalaStileCambiato()
        End Set
    End Property

    ''' <summary>
    ''' Stabilisce se utilizzare lo stile riempimento
    ''' </summary>
    <Category("MideVan - Riempimento")> _
    <Description("Stabilisce se utilizzare lo stile riempimento.")> _
    <DefaultValue(False)> _
    Public Property UsaRiempimento As Boolean
        Get
            Return Me.m_ruda
        End Get
        Set(ByVal value As Boolean)
            ' Switching this flag changes which fill data applies without touching Riempimento
            ' itself, so both values survive the switch and are serialized together.
            If Me.m_ruda = value Then Exit Property
            Me.m_ruda = value
            Me.SegnalaStileCambiato()
        End Set
    End Property

    ''' <summary>
    ''' Stile di riempimento
    ''' </summary>
    <Category("MideVan - Riempimento")> _
    <Description("Stile riempimento.")> _
    Public Property Riempimento As CadDatiScala
        Get
            Return Me.m_rdar
        End Get
        Set(ByVal value As CadDatiScala)
            ' The fill object is a CadDatiScala, but the same-instance test, back-reference and
            ' notification steps match those of the other object setters.
            If (Me.m_rdar Is value AndAlso Object.Equals(Me.m_rdar, value)) Then Exit Property
            Me.m_rdar = value
            ' Setting Stile before SegnalaStileCambiato means the new fill object already points
            ' at this style when the change is reported.
            Me.m_rdar.Stile = Me
            Me.SegnalaStileCambiato()
        End Set
    End Property


#End Region


End Class
