' Defines the dimension style, a CadStile subclass that holds the drawing settings for a
' dimension: the dimension line, the extension lines, the text with its optional fill, background
' and border, the arrowhead, and a few numeric measures. Stroke, fill and glyph settings live in
' sub-objects (CadDatiTratto, CadDatiTinta, CadDatiGlifo) that carry a Stile back-reference to
' their owner. The constructor, Clone and every object-valued setter point that reference at this
' instance. Setters call SegnalaStileCambiato only after storing the new value. The
' deserialization constructor and AddObjectData read and write the same named entries, so the two
' lists must be changed together.
Imports System.Runtime.Serialization

<Serializable()> _
Public NotInheritable Class CadStileQuota
    Inherits CadStile

    #Region "PRIVATE"

    ' Linea
    Private m_litr As CadDatiTratto ' Stile tratto per la linea.
    ''' <summary>
    ''' Toggle paired with m_lida; both are stored and serialized independently, so turning the flag
    ''' off keeps the fill settings for later reuse.
    ''' </summary>
    Private m_liua As Boolean ' Flag assegna l'utilizzo del riempimento area alla linea.
    Private m_lida As CadDatiTinta ' Stile del riempimento area per la linea.

    ' Testo
    Private m_tedt As CadDatiGlifo                              ' Stile testo.
    ''' <summary>
    ''' Same pairing as the line: m_teur selects whether m_tert is used, and m_tert is always
    ''' allocated whatever the flag says.
    ''' </summary>
    Private m_teur As Boolean                                   ' Flag asegna l'utilizzo del riempimento area al testo.
    Private m_tert As CadDatiTinta                              ' Stile del riempimento area per il testo.

    ' Sfondo Testo
    Private m_teus As Boolean                                   ' Flag per l'utilizzo del colore dello sfondo quota.
    ''' <summary>
    ''' Background fill for the text, used together with m_teus; allocated even while the flag is
    ''' False.
    ''' </summary>
    Private m_teds As CadDatiTinta                              ' Stile del riempimento dello sfondo.

    ' Bordo Testo
    Private m_teub As Boolean                                   ' Flag per l'utilizzo dello stile del bordo del testo.
    ''' <summary>
    ''' Border flag for the text; the border has both a stroke (m_tedbt) and a fill (m_tedbs), each
    ''' allocated and serialized regardless of this flag.
    ''' </summary>
    Private m_tedbt As CadDatiTratto                            ' Stile tratto per il bordo del testo.
    Private m_tedbs As CadDatiTinta                             ' Stile riempimento per il bordo del testo.

    ' Estensione
    Private m_estr As CadDatiTratto                             ' Stile tratto per le linee di estensione della quota.
    ''' <summary>
    ''' Extension-line fill toggle, paired with m_esda the same way m_liua pairs with m_lida.
    ''' </summary>
    Private m_esua As Boolean                                   ' Flag assegna l'utilizzo del riempimento area alle linee di estensione.
    Private m_esda As CadDatiTinta                              ' Stile del riempimento area per le linee di estensione della quota.

    ' Testo
    Private m_dtl As Single                                     ' Distanza del testo dalla linea.
    Private m_atd As Boolean                                    ' Adatta il testo alle dimensioni della quota.
    Private m_dst As Boolean                                    ' Disegna solo testo.
    ''' <summary>
    ''' Byte, so the decimal count can only be 0 to 255; the default is 2.
    ''' </summary>
    Private m_tand As Byte                                      ' Numero di decimali del testo.

    ''' <summary>
    ''' Together with m_lme these are measured in style units, per the property descriptions;
    ''' defaults are 2 and 40.
    ''' </summary>
    Private m_dpe As Single                                     ' Distanza dal punto quotato per le linee di estensione.
    Private m_lme As Single                                     ' Lunghezza massima delle linee di estensione.

    ' Freccia
    Private m_dpf As Single                                     ' Dimensione della punta della freccia.
    ''' <summary>
    ''' Defaults to PallinoVuoto. ResetStilePuntaFreccia and ShouldSerializeStilePuntaFreccia repeat
    ''' that value, so all three must agree.
    ''' </summary>
    Private m_tpf As Cad.TipoPuntaFreccia                       ' Punta della freccia.

    #End Region

    #Region "ISTANZA"

    ''' <summary>
    ''' Costruttore senza parametri per la classe proxy della gestione seriale.
    ''' </summary>
    Public Sub New()
        ' Passes an empty name and index -1 to the main constructor, with True for both vis and
        ' pro.
        Me.New(String.Empty, -1, True, True)
    End Sub

    ''' <summary>
    ''' Costruttori.
    ''' </summary>
    Friend Sub New(ByVal nome As String, ByVal ind As Integer, _
        ByVal vis As Boolean, ByVal pro As Boolean)

        ' Base state is built first, so that Me is a complete base object when it is handed to
        ' each sub-style below.
        MyBase.New(nome, ind, vis, pro)

        m_litr = New CadDatiTratto(Me, 0.2)
        m_liua = False
        m_lida = New CadDatiTinta(Me)
        ' The glyph style starts with font name "Arial" and 4 as its second argument.
        m_tedt = New CadDatiGlifo(Me, "Arial", 4)
        m_teur = False
        m_tert = New CadDatiTinta(Me)
        m_teus = False
        m_teds = New CadDatiTinta(Me)
        m_teub = False
        m_tedbt = New CadDatiTratto(Me, 0.2)
        m_tedbs = New CadDatiTinta(Me)
        m_estr = New CadDatiTratto(Me, 0.1)
        m_esua = False
        m_esda = New CadDatiTinta(Me)
        ' These scalar defaults (0, True, False, 2, 2, 2, 40) match the DefaultValue attributes on
        ' the matching properties. If one changes here, change the attribute too, or the property
        ' grid will show the new default as a modified value.
        m_dtl = 0
        m_atd = True
        m_dst = False
        m_dpf = 2
        ' The enum default has no DefaultValue attribute; the Reset/ShouldSerialize pair in the
        ' arrowhead region carries it instead.
        m_tpf = Cad.TipoPuntaFreccia.PallinoVuoto
        m_tand = 2
        m_dpe = 2
        m_lme = 40

    End Sub

    #End Region

    #Region "SERIALIZZAZIONE"

    ''' <summary>
    ''' Costruttore per la deserializzazione.
    ''' </summary>
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        ' The base class restores its own entries first; this class then reads only the keys it
        ' wrote in AddObjectData.
        MyBase.New(info, context)

        ' Every key here must exist in the stream. SerializationInfo throws SerializationException
        ' for a missing name, so a stream written without one of these entries cannot be loaded.
        m_litr = DirectCast(info.GetValue("LinDatiStileLinea", GetType(CadDatiTratto)), CadDatiTratto)
        m_liua = info.GetBoolean("LinUsaDatiArea")
        m_lida = DirectCast(info.GetValue("LinDatiStileArea", GetType(CadDatiTinta)), CadDatiTinta)

        m_tedt = DirectCast(info.GetValue("TesDatiStileTesto", GetType(CadDatiGlifo)), CadDatiGlifo)
        m_teur = info.GetBoolean("TesUsaDatiAreaTesto")
        m_tert = DirectCast(info.GetValue("TesDatiAreaTesto", GetType(CadDatiTinta)), CadDatiTinta)

        m_teus = info.GetBoolean("TesUsaSfondo")
        m_teds = DirectCast(info.GetValue("TesDatiSfondo", GetType(CadDatiTinta)), CadDatiTinta)

        m_teub = info.GetBoolean("TesUsaBordo")
        m_tedbt = DirectCast(info.GetValue("TesDatiBordoLinea", GetType(CadDatiTratto)), CadDatiTratto)
        m_tedbs = DirectCast(info.GetValue("TesDatiBordoArea", GetType(CadDatiTinta)), CadDatiTinta)

        m_estr = DirectCast(info.GetValue("EstDatiStileLinea", GetType(CadDatiTratto)), CadDatiTratto)
        m_esua = info.GetBoolean("EstUsaDatiArea")
        m_esda = DirectCast(info.GetValue("EstDatiStileArea", GetType(CadDatiTinta)), CadDatiTinta)

        m_dtl = info.GetSingle("DistanzaTestoLinea")
        m_atd = info.GetBoolean("AdattaTesto")
        m_dst = info.GetBoolean("DisegnaSoloTesto")
        m_dpf = info.GetSingle("DimensioniPuntaFreccia")
        ' Enum entries are read with GetValue plus the enum type and then cast, matching the typed
        ' AddValue used when writing.
        m_tpf = DirectCast(info.GetValue("StilePuntaFreccia", GetType(Cad.TipoPuntaFreccia)), Cad.TipoPuntaFreccia)
        ' Read with GetByte because the field was written as a Byte; a mismatched getter would
        ' need a conversion that may fail.
        m_tand = info.GetByte("NumeroDecimali")
        m_dpe = info.GetSingle("DistanzaEstensione")
        m_lme = info.GetSingle("LunghezzaMaxEstensione")

    End Sub

    ''' <summary>
    ''' Serializzazione.
    ''' </summary>
    Protected Overrides Sub AddObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)

        ' Writes this class's entries. Each key and its type must match the deserialization
        ' constructor one for one, and the order of the groups mirrors it to ease checking.
        info.AddValue("LinDatiStileLinea", m_litr, GetType(CadDatiTratto))
        info.AddValue("LinUsaDatiArea", m_liua)
        info.AddValue("LinDatiStileArea", m_lida, GetType(CadDatiTinta))

        info.AddValue("TesDatiStileTesto", m_tedt, GetType(CadDatiGlifo))
        info.AddValue("TesUsaDatiAreaTesto", m_teur)
        info.AddValue("TesDatiAreaTesto", m_tert, GetType(CadDatiTinta))

        info.AddValue("TesUsaSfondo", m_teus)
        info.AddValue("TesDatiSfondo", m_teds, GetType(CadDatiTinta))

        info.AddValue("TesUsaBordo", m_teub)
        info.AddValue("TesDatiBordoLinea", m_tedbt, GetType(CadDatiTratto))
        info.AddValue("TesDatiBordoArea", m_tedbs, GetType(CadDatiTinta))

        info.AddValue("EstDatiStileLinea", m_estr, GetType(CadDatiTratto))
        info.AddValue("EstUsaDatiArea", m_esua)
        info.AddValue("EstDatiStileArea", m_esda, GetType(CadDatiTinta))

        ' Single, Boolean and Byte fields use the untyped AddValue overloads; their matching
        ' GetSingle, GetBoolean and GetByte calls read them back.
        info.AddValue("DistanzaTestoLinea", m_dtl)
        info.AddValue("AdattaTesto", m_atd)
        info.AddValue("DisegnaSoloTesto", m_dst)
        info.AddValue("DimensioniPuntaFreccia", m_dpf)
        ' The enum is written with its declared type so the GetValue call in the deserialization
        ' constructor gets the same type back.
        info.AddValue("StilePuntaFreccia", m_tpf, GetType(Cad.TipoPuntaFreccia))
        info.AddValue("NumeroDecimali", m_tand)
        info.AddValue("DistanzaEstensione", m_dpe)
        info.AddValue("LunghezzaMaxEstensione", m_lme)

    End Sub

    #End Region

    #Region "GENERALE"

    ''' <summary>
    ''' Identifica la tipologia dello stile.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), _
    System.ComponentModel.Browsable(False)> _
    Friend Overrides ReadOnly Property StileTipo() As TipologiaStile
        Get
            ' Always Quota for this class, whatever its contents.
            Return TipologiaStile.Quota
        End Get
    End Property

    ''' <summary>
    ''' Crea il clone dello stile.
    ''' </summary>
    Friend Overrides Function Clone() As CadStile
        ' MemberwiseClone copies every field. The scalar settings are independent right away, but
        ' the sub-style references would be shared with the original.
        Dim x As CadStileQuota = MyClass.MemberwiseClone()

        ' Each sub-style is cloned and its Stile repointed at the copy, so edits made through the
        ' clone's sub-styles neither reach the original nor report the original as owner.
        x.m_litr = m_litr.Clone
        x.m_litr.Stile = x

        x.m_lida = m_lida.Clone
        x.m_lida.Stile = x

        x.m_tedt = m_tedt.Clone
        x.m_tedt.Stile = x

        x.m_tert = m_tert.Clone
        x.m_tert.Stile = x

        x.m_teds = m_teds.Clone
        x.m_teds.Stile = x

        x.m_tedbt = m_tedbt.Clone
        x.m_tedbt.Stile = x

        x.m_tedbs = m_tedbs.Clone
        x.m_tedbs.Stile = x

        x.m_estr = m_estr.Clone
        x.m_estr.Stile = x

        x.m_esda = m_esda.Clone
        x.m_esda.Stile = x

        ' The nine sub-styles above are every reference-type field this class declares, so the
        ' returned copy shares none of them with the source.
        Return x
    End Function

    ''' <summary>
    ''' Confronta l'oggetto.
    ''' </summary>
    Public Overrides Function Equals(ByVal obj As Object) As Boolean

        ' Verifica uguaglianza proprietà ereditate.
        If Not MyBase.Equals(obj) Then
            ' Base state is compared first, and a mismatch there ends the check before any field
            ' of this class is read.
            Return False
        End If

        ' Altri controlli.
        If obj Is Nothing Then Return False
        ' These guards run after the base comparison and protect the cast below. Nothing or any
        ' other type yields False.
        If Not TypeOf obj Is CadStileQuota Then Return False

        ' Eseguo il controllo specifico della classe.
        Dim o As CadStileQuota = obj

        ' Shared Object.Equals treats two Nothing values as equal and returns False when only one
        ' side is Nothing. Otherwise it defers to the sub-object's own Equals, so distinct but
        ' equivalent sub-styles compare equal.
        If Not Object.Equals(m_litr, o.m_litr) Then Return False
        If m_liua <> o.m_liua Then Return False
        If Not Object.Equals(m_lida, o.m_lida) Then Return False

        If Not Object.Equals(m_tedt, o.m_tedt) Then Return False
        If m_teur <> o.m_teur Then Return False
        If Not Object.Equals(m_tert, o.m_tert) Then Return False

        If m_teus <> o.m_teus Then Return False
        If Not Object.Equals(m_teds, o.m_teds) Then Return False

        If m_teub <> o.m_teub Then Return False
        If Not Object.Equals(m_tedbt, o.m_tedbt) Then Return False
        If Not Object.Equals(m_tedbs, o.m_tedbs) Then Return False

        If Not Object.Equals(m_estr, o.m_estr) Then Return False
        If m_esua <> o.m_esua Then Return False
        If Not Object.Equals(m_esda, o.m_esda) Then Return False

        ' Singles are compared exactly, so for example 2.0 and 2.0000001 count as different
        ' styles.
        If m_dtl <> o.m_dtl Then Return False
        If m_atd <> o.m_atd Then Return False
        If m_dst <> o.m_dst Then Return False

        If m_dpf <> o.m_dpf Then Return False
        If m_tpf <> o.m_tpf Then Return False

        If m_tand <> o.m_tand Then Return False

        If m_dpe <> o.m_dpe Then Return False

        If m_lme <> o.m_lme Then Return False

        ' Reached only when the base state and every field of this class match.
        Return True
    End Function

    #End Region

    #Region "LINEA"

    ''' <summary>
    ''' Stile tratto per la linea della quota.
    ''' </summary>
    <System.ComponentModel.Description("Stile tratto per la linea della quota."), _
        System.ComponentModel.Category("MideVan - Linea")> _
    Public Property Linea() As CadDatiTratto
        Get
            Return m_litr
        End Get
        Set(ByVal value As CadDatiTratto)
            ' The guard skips only when value is the very same instance. A distinct but equal
            ' object still passes because the first test is True, so it is stored and a change is
            ' signalled. value must not be Nothing, since it is dereferenced two lines below.
            If Not (m_litr Is value) OrElse Not Object.Equals(m_litr, value) Then
                m_litr = value
                ' The incoming object is bound to this style. The object it replaces is left
                ' untouched and still refers to this style.
                m_litr.Stile = Me
                ' The notification comes after both the field and the back-reference are updated,
                ' so any handler sees the new state.
                Me.SegnalaStileCambiato()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stile riempimento per la linea della quota.
    ''' </summary>
    <System.ComponentModel.Description("Stile riempimento per la linea della quota."), _
        System.ComponentModel.Category("MideVan - Linea")> _
    Public Property RiempimentoLinea() As CadDatiTinta
        Get
            Return m_lida
        End Get
        Set(ByVal value As CadDatiTinta)
            ' Same rules as Linea: Nothing is not accepted, and a new but equal instance still
            ' replaces the old one and signals a change.
            If Not (m_lida Is value) OrElse Not Object.Equals(m_lida, value) Then
                m_lida = value
                m_lida.Stile = Me
                Me.SegnalaStileCambiato()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stabilisce se utilizzare lo stile riempimento per la linea della quota.
    ''' </summary>
    <System.ComponentModel.Description("Stabilisce se utilizzare lo stile riempimento per la linea della quota."), _
        System.ComponentModel.Category("MideVan - Linea"), System.ComponentModel.DefaultValue(False)> _
    Public Property UsaRiempimentoLinea() As Boolean
        Get
            Return m_liua
        End Get
        Set(ByVal value As Boolean)
            ' Scalar setters signal only when the value really changes; assigning the current
            ' value is a no-op.
            If m_liua <> value Then
                m_liua = value
                Me.SegnalaStileCambiato()
            End If
        End Set
    End Property

    #End Region

    #Region "ESTREMO"

    ''' <summary>
    ''' Stile tratto per le linee di estensione della quota.
    ''' </summary>
    <System.ComponentModel.Description("Stile tratto per le linee di estensione della quota."), _
        System.ComponentModel.Category("MideVan - Estensione")> _
    Public Property Estensione() As CadDatiTratto
        Get
            Return m_estr
        End Get
        Set(ByVal value As CadDatiTratto)
            ' Extension-line stroke, replaced under the same instance-based guard and rebound to
            ' this style.
            If Not (m_estr Is value) OrElse Not Object.Equals(m_estr, value) Then
                m_estr = value
                m_estr.Stile = Me
                Me.SegnalaStileCambiato()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stile riempimento per le linee di estensione della quota.
    ''' </summary>
    <System.ComponentModel.Description("Stile riempimento per le linee di estensione della quota."), _
        System.ComponentModel.Category("MideVan - Estensione")> _
    Public Property RiempimentoEstensione() As CadDatiTinta
        Get
            Return m_esda
        End Get
        Set(ByVal value As CadDatiTinta)
            ' Extension-line fill. The m_esua flag is not touched, so assigning a fill does not by
            ' itself enable it.
            If Not (m_esda Is value) OrElse Not Object.Equals(m_esda, value) Then
                m_esda = value
                m_esda.Stile = Me
                Me.SegnalaStileCambiato()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stabilisce se utilizzare lo stile riempimento per le linee di estensione della quota.
    ''' </summary>
    <System.ComponentModel.Description("Stabilisce se utilizzare lo stile riempimento per le linee di estensione della quota."), _
        System.ComponentModel.Category("MideVan - Estensione"), System.ComponentModel.DefaultValue(False)> _
    Public Property UsaRiempimentoEstensione() As Boolean
        Get
            Return m_esua
        End Get
        Set(ByVal value As Boolean)
            If m_esua <> value Then
                m_esua = value
                Me.SegnalaStileCambiato()
            End If
        End Set
    End Property

    #End Region

    #Region "TESTO"

    ''' <summary>
    ''' Stile testo.
    ''' </summary>
    <System.ComponentModel.Description("Stile testo."), _
        System.ComponentModel.Category("MideVan - Testo")> _
    Public Property Testo() As CadDatiGlifo
        Get
            Return m_tedt
        End Get
        Set(ByVal value As CadDatiGlifo)
            ' Text glyph style. It is rebound to this style before the notification, like the
            ' other sub-styles.
            If Not (m_tedt Is value) OrElse Not Object.Equals(m_tedt, value) Then
                m_tedt = value
                m_tedt.Stile = Me
                Me.SegnalaStileCambiato()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stile riempimento testo.
    ''' </summary>
    <System.ComponentModel.Description("Stile riempimento testo."), _
        System.ComponentModel.Category("MideVan - Testo")> _
    Public Property RiempimentoTesto() As CadDatiTinta
        Get
            Return m_tert
        End Get
        Set(ByVal value As CadDatiTinta)
            ' Text fill. Assigning it leaves UsaRiempimentoTesto unchanged.
            If Not (m_tert Is value) OrElse Not Object.Equals(m_tert, value) Then
                m_tert = value
                m_tert.Stile = Me
                Me.SegnalaStileCambiato()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stabilisce se utilizzare lo stile riempimento per il testo.
    ''' </summary>
    <System.ComponentModel.Description("Stabilisce se utilizzare lo stile riempimento per il testo."), _
        System.ComponentModel.Category("MideVan - Testo"), System.ComponentModel.DefaultValue(False)> _
    Public Property UsaRiempimentoTesto() As Boolean
        Get
            Return m_teur
        End Get
        Set(ByVal value As Boolean)
            If m_teur <> value Then
                m_teur = value
                Me.SegnalaStileCambiato()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Distanza del testo dalla linea di quota [mm].
    ''' </summary>
    <System.ComponentModel.Description("Distanza del testo dalla linea di quota in dimensioni stile [mm, di solito]."), _
        System.ComponentModel.Category("MideVan - Testo"), System.ComponentModel.DefaultValue(0.0F)> _
    Public Property DistanzaTestoLinea() As Single
        Get
            Return m_dtl
        End Get
        Set(ByVal value As Single)
            ' No range check, so negative distances are stored as given.
            If m_dtl <> value Then
                m_dtl = value
                Me.SegnalaStileCambiato()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Adatta il testo alle dimensioni della quota.
    ''' </summary>
    <System.ComponentModel.Description("Adatta il testo alle dimensioni della quota."), _
        System.ComponentModel.Category("MideVan - Testo"), System.ComponentModel.DefaultValue(True)> _
    Public Property AdattaTesto() As Boolean
        Get
            Return m_atd
        End Get
        Set(ByVal value As Boolean)
            ' Only the flag is stored here; the text itself is not resized until something reads
            ' this setting.
            If m_atd <> value Then
                m_atd = value
                Me.SegnalaStileCambiato()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Disegna solo il testo della quota.
    ''' </summary>
    <System.ComponentModel.Description("Stabilisce se deve essere disegnato solo il testo della quota."), _
        System.ComponentModel.Category("MideVan - Testo"), System.ComponentModel.DefaultValue(False)> _
    Public Property DisegnaSoloTesto() As Boolean
        Get
            Return m_dst
        End Get
        Set(ByVal value As Boolean)
            ' Stored independently of every other flag; none of them is changed here.
            If m_dst <> value Then
                m_dst = value
                Me.SegnalaStileCambiato()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Numero di cifre decimali del testo.
    ''' </summary>
    <System.ComponentModel.Description("Numero di cifre decimali per il testo."), _
        System.ComponentModel.Category("MideVan - Testo"), System.ComponentModel.DefaultValue(CByte(2))> _
    Public Property NumeroDecimali() As Byte
        Get
            Return m_tand
        End Get
        Set(ByVal value As Byte)
            ' Any value from 0 to 255 is accepted; there is no upper limit beyond the Byte range.
            If m_tand <> value Then
                m_tand = value
                Me.SegnalaStileCambiato()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stabilisce se attivare il bordo del testo.
    ''' </summary>
    <System.ComponentModel.Description("Stabilisce se attivare il bordo colorato per il testo."), _
        System.ComponentModel.Category("MideVan - Bordo Testo"), System.ComponentModel.DefaultValue(False)> _
    Public Property UsaBordoTesto() As Boolean
        Get
            Return m_teub
        End Get
        Set(ByVal value As Boolean)
            ' Enables the border only; TrattoBordoTesto and RiempimentoBordoTesto keep their own
            ' values either way.
            If m_teub <> value Then
                m_teub = value
                Me.SegnalaStileCambiato()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stile tratto per il bordo del testo.
    ''' </summary>
    <System.ComponentModel.Description("Stile tratto bordo per il testo."), _
        System.ComponentModel.Category("MideVan - Bordo Testo")> _
    Public Property TrattoBordoTesto() As CadDatiTratto
        Get
            Return m_tedbt
        End Get
        Set(ByVal value As CadDatiTratto)
            ' Border stroke for the text, under the same instance-based replacement rule as the
            ' other sub-styles.
            If Not (m_tedbt Is value) OrElse Not Object.Equals(m_tedbt, value) Then
                m_tedbt = value
                m_tedbt.Stile = Me
                Me.SegnalaStileCambiato()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stile riempimento per il bordo del testo.
    ''' </summary>
    <System.ComponentModel.Description("Stile riempimento bordo per il testo."), _
        System.ComponentModel.Category("MideVan - Bordo Testo")> _
    Public Property RiempimentoBordoTesto() As CadDatiTinta
        Get
            Return m_tedbs
        End Get
        Set(ByVal value As CadDatiTinta)
            ' Border fill; it has its own object, separate from the text fill in m_tert.
            If Not (m_tedbs Is value) OrElse Not Object.Equals(m_tedbs, value) Then
                m_tedbs = value
                m_tedbs.Stile = Me
                Me.SegnalaStileCambiato()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stabilisce se attivare lo sfondo del testo.
    ''' </summary>
    <System.ComponentModel.Description("Stabilisce se attivare lo sfondo colorato per il testo."), _
        System.ComponentModel.Category("MideVan - Sfondo Testo"), System.ComponentModel.DefaultValue(False)> _
    Public Property UsaSfondoTesto() As Boolean
        Get
            Return m_teus
        End Get
        Set(ByVal value As Boolean)
            ' Background toggle, paired with RiempimentoSfondoTesto below.
            If m_teus <> value Then
                m_teus = value
                Me.SegnalaStileCambiato()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stile riempimento per lo sfondo del testo.
    ''' </summary>
    <System.ComponentModel.Description("Stile riempimento sfondo per il testo."), _
        System.ComponentModel.Category("MideVan - Sfondo Testo")> _
    Public Property RiempimentoSfondoTesto() As CadDatiTinta
        Get
            Return m_teds
        End Get
        Set(ByVal value As CadDatiTinta)
            ' Background fill; value must be non-Nothing, as with every object-valued setter here.
            If Not (m_teds Is value) OrElse Not Object.Equals(m_teds, value) Then
                m_teds = value
                m_teds.Stile = Me
                Me.SegnalaStileCambiato()
            End If
        End Set
    End Property

    #End Region

    #Region "FRECCIA"

    ''' <summary>
    ''' Dimensioni della punta della freccia [mm].
    ''' </summary>
    <System.ComponentModel.Description("Dimensioni della punta della freccia in dimensioni stile [mm, di solito]."), _
        System.ComponentModel.Category("MideVan - Freccia"), System.ComponentModel.DefaultValue(CSng(2))> _
    Public Property DimensioniPuntaFreccia() As Single
        Get
            Return m_dpf
        End Get
        Set(ByVal value As Single)
            ' No validation, so zero or negative arrow sizes are stored as given.
            If m_dpf <> value Then
                m_dpf = value
                Me.SegnalaStileCambiato()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stile della punta della freccia.
    ''' </summary>
    <System.ComponentModel.Description("Stile della punta della freccia."), _
        System.ComponentModel.Category("MideVan - Freccia")> _
    Public Property StilePuntaFreccia() As Cad.TipoPuntaFreccia
        Get
            Return m_tpf
        End Get
        Set(ByVal value As Cad.TipoPuntaFreccia)
            ' Any value of the enum type is accepted, including a number cast to it that matches
            ' no named member.
            If m_tpf <> value Then
                m_tpf = value
                Me.SegnalaStileCambiato()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Follows the Reset&lt;Property&gt;/ShouldSerialize&lt;Property&gt; naming that
    ''' component-model property descriptors look up, used here in place of a DefaultValue attribute
    ''' for the enum. It goes through the setter, so a change is signalled only if the current value
    ''' differs.
    ''' </summary>
    Friend Sub ResetStilePuntaFreccia()
        StilePuntaFreccia = Cad.TipoPuntaFreccia.PallinoVuoto
    End Sub
    ''' <summary>
    ''' True only when the arrowhead differs from PallinoVuoto, the constructor default, so that
    ''' value is not written out by designer serialization.
    ''' </summary>
    Friend Function ShouldSerializeStilePuntaFreccia() As Boolean
        Return (m_tpf <> Cad.TipoPuntaFreccia.PallinoVuoto)
    End Function

    #End Region

    #Region "ESTREMO"

    ''' <summary>
    ''' Distanza dal punto quotato per linee di estensione [mm].
    ''' </summary>
    <System.ComponentModel.Description("Distanza dal punto quotato per le linee di estensione in dimensioni stile [mm, di solito]."), _
        System.ComponentModel.Category("MideVan - Estensione"), System.ComponentModel.DefaultValue(CSng(2))> _
    Public Property DistanzaEstensione() As Single
        Get
            Return m_dpe
        End Get
        Set(ByVal value As Single)
            ' Distance from the dimensioned point, in style units. It is not checked against
            ' LunghezzaMaxEstensione or against sign.
            If m_dpe <> value Then
                m_dpe = value
                Me.SegnalaStileCambiato()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Lunghezza massima delle linee di estensione [mm].
    ''' </summary>
    <System.ComponentModel.Description("Lunghezza massima delle linee di estensione in dimensioni stile [mm, di solito]."), _
        System.ComponentModel.Category("MideVan - Estensione"), System.ComponentModel.DefaultValue(CSng(40))> _
    Public Property LunghezzaMaxEstensione() As Single
        Get
            Return m_lme
        End Get
        Set(ByVal value As Single)
            ' Upper length for extension lines. Nothing here keeps it larger than
            ' DistanzaEstensione; both are stored as given.
            If m_lme <> value Then
                m_lme = value
                Me.SegnalaStileCambiato()
            End If
        End Set
    End Property

    #End Region

End Class
