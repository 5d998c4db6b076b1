' Holds the drawing style for a connected dimension. It groups the stroke, fill and on/off flags
' for the dimension line, the text, the text background, the text border and the extension lines,
' plus the text distance, the decimal count, the tick size and shape, and the extension offset and
' maximum length. The constructors either set defaults or read every field back from serialized
' data, under the same keys AddObjectData writes, so both lists must stay in step. Each sub-object
' is pointed at this style through its Stile property whenever a setter or Clone replaces it.
' Every setter calls SegnalaStileCambiato only when the stored value changes.
Option Explicit On
Option Strict On
Imports System.ComponentModel

<Serializable()> _
Public NotInheritable Class CadStileQuotaConnessa
    Inherits CadStile

#Region "Membri"

    ''' <summary>
    ''' Dimension-line group, exposed as Linea, UsaRiempimentoLinea and RiempimentoLinea: m_liua
    ''' decides whether the tint in m_lida is used alongside the stroke in m_litr.
    ''' </summary>
    Private m_litr As CadDatiTratto
    Private m_liua As Boolean
    Private m_lida As CadDatiTinta

    ''' <summary>
    ''' Text group: glyph data, then three flag-and-data pairs for text fill, background and border;
    ''' m_teub governs both border objects, the stroke m_tedbt and the tint m_tedbs.
    ''' </summary>
    Private m_tedt As CadDatiGlifo
    Private m_teur As Boolean
    Private m_tert As CadDatiTinta
    Private m_teus As Boolean
    Private m_teds As CadDatiTinta
    Private m_teub As Boolean
    Private m_tedbt As CadDatiTratto
    Private m_tedbs As CadDatiTinta

    ''' <summary>
    ''' Extension-line group: stroke, the flag choosing whether the tint is used, and the tint
    ''' itself.
    ''' </summary>
    Private m_estr As CadDatiTratto
    Private m_esua As Boolean
    Private m_esda As CadDatiTinta

    ''' <summary>
    ''' Distance of the text from the dimension line, in style units, and the flag for drawing only
    ''' the text.
    ''' </summary>
    Private m_dtl As Single
    Private m_dst As Boolean

    ''' <summary>
    ''' Decimal digit count; as a Byte it is limited to 0 to 255 with no further check.
    ''' </summary>
    Private m_tand As Byte

    ''' <summary>
    ''' Offset of the extension lines from the measured point and their maximum length, in style
    ''' units.
    ''' </summary>
    Private m_dpe As Single
    Private m_lme As Single

    ''' <summary>
    ''' Tick tip size in style units and tick shape.
    ''' </summary>
    Private m_dta As Single
    Private m_tta As Cad.TipoTacca

#End Region

#Region "Costruttori"

    Public Sub New()
        ' Passes an empty name, -1 and two True flags to the base constructor, so a parameterless
        ' instance gets the same field defaults as the Friend constructor.
        Me.New(String.Empty, -1, True, True)
    End Sub

    Friend Sub New(ByVal nome As String, ByVal ind As Integer, ByVal vis As Boolean, ByVal pro As Boolean)
        MyBase.New(nome, ind, vis, pro)
        ' Each sub-object receives this style on creation; the dimension-line and text-border
        ' strokes start from 0.2F, the extension stroke from 0.1F, and the text from "Arial" with
        ' 4.
        m_litr = New CadDatiTratto(Me, 0.2F)
        m_liua = False
        m_lida = New CadDatiTinta(Me)
        m_tedt = New CadDatiGlifo(Me, "Arial", 4)
        m_teur = False
        m_tert = New CadDatiTinta(Me)
        m_teus = False
        m_teds = New CadDatiTinta(Me)
        m_teub = False
        m_tedbt = New CadDatiTratto(Me, 0.2F)
        m_tedbs = New CadDatiTinta(Me)
        m_estr = New CadDatiTratto(Me, 0.1F)
        m_esua = False
        m_esda = New CadDatiTinta(Me)

        ' These starting values must match the DefaultValue attributes on the properties (0, 2, 2,
        ' 2 and 40), and Verticale must match ShouldSerializeStileTacche. Otherwise the designer
        ' treats a value as changed even though the constructor set it.
        m_dtl = 0
        m_dst = False

        m_dta = 2
        m_tta = Cad.TipoTacca.Verticale

        m_tand = 2
        m_dpe = 2
        m_lme = 40
    End Sub

    ''' <summary>
    ''' Reads every field back under the exact key AddObjectData used. A renamed or missing key
    ''' makes SerializationInfo throw, so older saved data stops loading.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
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
        m_dst = info.GetBoolean("DisegnaSoloTesto")

        m_dta = info.GetSingle("DimensioniTacca")
        ' Enums have no typed getter on SerializationInfo, so the value is read as an object with
        ' its type and then cast.
        m_tta = DirectCast(info.GetValue("StileTacca", GetType(Cad.TipoTacca)), Cad.TipoTacca)

        ' Read with GetByte because AddObjectData stores the Byte field; the Single fields
        ' likewise come back through GetSingle.
        m_tand = info.GetByte("NumeroDecimali")
        m_dpe = info.GetSingle("DistanzaEstensione")
        m_lme = info.GetSingle("LunghezzaMaxEstensione")

    End Sub

    ''' <summary>
    ''' Writes each field under a fixed key. Any field added to the class must also be written here,
    ''' read in the serialization constructor, compared in Equals and, if it is a sub-object,
    ''' re-cloned in Clone.
    ''' </summary>
    Protected Overrides Sub AddObjectData(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        ' ordine in ordine di definizione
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

        info.AddValue("DistanzaTestoLinea", m_dtl)
        info.AddValue("DisegnaSoloTesto", m_dst)

        info.AddValue("DimensioniTacca", m_dta)
        info.AddValue("StileTacca", m_tta, GetType(Cad.TipoTacca))

        info.AddValue("NumeroDecimali", m_tand)
        info.AddValue("DistanzaEstensione", m_dpe)
        info.AddValue("LunghezzaMaxEstensione", m_lme)
    End Sub

#End Region

#Region "Proprietà"

    ''' <summary>
    ''' Fixed type tag for this style class; it is hidden from the property grid and from designer
    ''' serialization because it never changes.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Friend Overrides ReadOnly Property StileTipo() As CadStile.TipologiaStile
        Get
            Return CadStile.TipologiaStile.QuotaConnessa
        End Get
    End Property

#End Region

#Region "Funzioni"

    Friend Overrides Function Clone() As MideVan.CadStile
        ' MemberwiseClone copies the Boolean, Single, Byte and enum fields by value, but leaves
        ' all nine sub-object fields pointing at this style's instances. Each is therefore
        ' replaced with its own Clone and its Stile re-pointed to the copy, so editing the copy's
        ' line, text or extension data does not touch this style.
        Dim nuovo As CadStileQuotaConnessa = DirectCast(Me.MemberwiseClone(), CadStileQuotaConnessa)
        ''aggiorniamo i riferimenti "stili", visto che sono oggetti da clonare a loro volta
        nuovo.m_litr = m_litr.Clone() : nuovo.m_litr.Stile = nuovo
        nuovo.m_lida = m_lida.Clone() : nuovo.m_lida.Stile = nuovo

        nuovo.m_tedt = m_tedt.Clone() : nuovo.m_tedt.Stile = nuovo
        nuovo.m_tert = m_tert.Clone() : nuovo.m_tert.Stile = nuovo
        nuovo.m_teds = m_teds.Clone() : nuovo.m_teds.Stile = nuovo
        nuovo.m_tedbt = m_tedbt.Clone() : nuovo.m_tedbt.Stile = nuovo
        nuovo.m_tedbs = m_tedbs.Clone() : nuovo.m_tedbs.Stile = nuovo

        nuovo.m_estr = m_estr.Clone() : nuovo.m_estr.Stile = nuovo
        nuovo.m_esda = m_esda.Clone() : nuovo.m_esda.Stile = nuovo
        Return nuovo
    End Function

    ''' <summary>
    ''' The base comparison runs first, then the type test, then every field in declaration order,
    ''' returning False at the first difference. Sub-objects go through Object.Equals, which treats
    ''' two Nothing values as equal and otherwise defers to their own Equals.
    ''' </summary>
    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        'richiamo dell'equals della classe base nella gerarchia
        If Not MyBase.Equals(obj) Then Return False
        ' These guards keep the DirectCast below from failing when the base accepted an object
        ' that is not a CadStileQuotaConnessa.
        If obj Is Nothing Then Return False
        If Not (TypeOf (obj) Is CadStileQuotaConnessa) Then Return False

        Dim det As CadStileQuotaConnessa = DirectCast(obj, CadStileQuotaConnessa)
        If Not Object.Equals(m_litr, det.m_litr) Then Return False
        If m_liua <> det.m_liua Then Return False
        If Not Object.Equals(m_lida, det.m_lida) Then Return False

        If Not Object.Equals(m_tedt, det.m_tedt) Then Return False
        If m_teur <> det.m_teur Then Return False
        If Not Object.Equals(m_tert, det.m_tert) Then Return False
        If m_teus <> det.m_teus Then Return False
        If Not Object.Equals(m_teds, det.m_teds) Then Return False
        If m_teub <> det.m_teub Then Return False
        If Not Object.Equals(m_tedbt, det.m_tedbt) Then Return False
        If Not Object.Equals(m_tedbs, det.m_tedbs) Then Return False

        If Not Object.Equals(m_estr, det.m_estr) Then Return False
        If m_esua <> det.m_esua Then Return False
        If Not Object.Equals(m_esda, det.m_esda) Then Return False

        ' Single fields are compared exactly, so two values that differ only by rounding in an
        ' earlier calculation make the styles unequal.
        If m_dtl <> det.m_dtl Then Return False
        If m_dst <> det.m_dst Then Return False

        If m_dta <> det.m_dta Then Return False
        If m_tta <> det.m_tta Then Return False

        If m_tand <> det.m_tand Then Return False
        If m_dpe <> det.m_dpe Then Return False
        If m_lme <> det.m_lme Then Return False

        Return True
    End Function
#End Region

#Region "Proprietà"
    <System.ComponentModel.Category("MideVan - Linea")> _
    <Description("Stile tratto per la linea della quota.")> _
    Public Property Linea() As CadDatiTratto
        Get
            Return m_litr
        End Get
        Set(ByVal value As CadDatiTratto)
            ' Assigning the same instance does nothing, because ReferenceEquals is True and
            ' Object.Equals of an object with itself is True. Any other instance passes the first
            ' test, so the change is signalled even when its data equals the old data. The value
            ' must not be Nothing because its Stile is set right away to bind it to this style.
            If Not System.Object.ReferenceEquals(m_litr, value) OrElse Not Object.Equals(m_litr, value) Then
                m_litr = value : m_litr.Stile = Me
                SegnalaStileCambiato()
            End If
        End Set
    End Property

    <Description("Stabilisce se utilizzare lo stile riempimento per la linea della quota.")> _
    <DefaultValue(False)> _
    <System.ComponentModel.Category("MideVan - Linea")> _
    Public Property UsaRiempimentoLinea() As Boolean
        Get
            Return m_liua
        End Get
        Set(ByVal value As Boolean)
            ' The change is signalled only on a real flip, so assigning the current value again
            ' raises nothing.
            If m_liua <> value Then
                m_liua = value
                SegnalaStileCambiato()
            End If
        End Set
    End Property

    <Description("Stile riempimento per la linea della quota.")> _
    <System.ComponentModel.Category("MideVan - Linea")> _
    Public Property RiempimentoLinea() As CadDatiTinta
        Get
            Return m_lida
        End Get
        Set(ByVal value As CadDatiTinta)
            ' Same instance test as Linea; the new tint is bound to this style before the change
            ' is signalled.
            If Not System.Object.ReferenceEquals(m_lida, value) OrElse Not Object.Equals(m_lida, value) Then
                m_lida = value : m_lida.Stile = Me
                SegnalaStileCambiato()
            End If
        End Set
    End Property

    <System.ComponentModel.Category("MideVan - Testo")> _
    <Description("Stile testo.")> _
    Public Property Testo() As CadDatiGlifo
        Get
            Return m_tedt
        End Get
        Set(ByVal value As CadDatiGlifo)
            ' Same rule for the glyph data: a different instance always replaces the old one and
            ' takes this style as its Stile.
            If Not System.Object.ReferenceEquals(m_tedt, value) OrElse Not Object.Equals(m_tedt, value) Then
                m_tedt = value : m_tedt.Stile = Me
                SegnalaStileCambiato()
            End If
        End Set
    End Property

    <System.ComponentModel.Category("MideVan - Testo")> _
    <DefaultValue(False)> _
    <Description("Stabilisce se utilizzare lo stile riempimento per il testo.")> _
    Public Property UsaRiempimentoTesto() As Boolean
        Get
            Return m_teur
        End Get
        Set(ByVal value As Boolean)
            If m_teur <> value Then
                m_teur = value
                SegnalaStileCambiato()
            End If
        End Set
    End Property
    <Description("Stile riempimento testo.")> _
    <System.ComponentModel.Category("MideVan - Testo")> _
    Public Property RiempimentoTesto() As CadDatiTinta
        Get
            Return m_tert
        End Get
        Set(ByVal value As CadDatiTinta)
            ' Same replace-and-bind rule as the other sub-object setters.
            If Not System.Object.ReferenceEquals(m_tert, value) OrElse Not Object.Equals(m_tert, value) Then
                m_tert = value : m_tert.Stile = Me
                SegnalaStileCambiato()
            End If
        End Set
    End Property

    <DefaultValue(False)> _
    <Description("Stabilisce se attivare lo sfondo colorato per il testo.")> _
    <System.ComponentModel.Category("MideVan - Sfondo Testo")> _
    Public Property UsaSfondoTesto() As Boolean
        Get
            Return m_teus
        End Get
        Set(ByVal value As Boolean)
            If m_teus <> value Then
                m_teus = value
                SegnalaStileCambiato()
            End If
        End Set
    End Property
    <System.ComponentModel.Category("MideVan - Sfondo Testo")> _
    <Description("Stile riempimento sfondo per il testo.")> _
    Public Property RiempimentoSfondoTesto() As CadDatiTinta
        Get
            Return m_teds
        End Get
        Set(ByVal value As CadDatiTinta)
            ' Same replace-and-bind rule; the background tint takes effect together with
            ' UsaSfondoTesto.
            If Not System.Object.ReferenceEquals(m_teds, value) OrElse Not Object.Equals(m_teds, value) Then
                m_teds = value : m_teds.Stile = Me
                SegnalaStileCambiato()
            End If
        End Set
    End Property

    <System.ComponentModel.Category("MideVan - Bordo Testo")> _
    <DefaultValue(False)> _
    <Description("Stabilisce se attivare il bordo colorato per il testo.")> _
    Public Property UsaBordoTesto() As Boolean
        Get
            Return m_teub
        End Get
        Set(ByVal value As Boolean)
            If m_teub <> value Then
                m_teub = value
                SegnalaStileCambiato()
            End If
        End Set
    End Property
    <Description("Stile tratto bordo per il testo.")> _
    <System.ComponentModel.Category("MideVan - Bordo Testo")> _
    Public Property TrattoBordoTesto() As CadDatiTratto
        Get
            Return m_tedbt
        End Get
        Set(ByVal value As CadDatiTratto)
            ' Same replace-and-bind rule for the border stroke.
            If Not System.Object.ReferenceEquals(m_tedbt, value) OrElse Not Object.Equals(m_tedbt, value) Then
                m_tedbt = value : m_tedbt.Stile = Me
                SegnalaStileCambiato()
            End If
        End Set
    End Property
    <System.ComponentModel.Category("MideVan - Bordo Testo")> _
    <Description("Stile riempimento bordo per il testo.")> _
    Public Property RiempimentoBordoTesto() As CadDatiTinta
        Get
            Return m_tedbs
        End Get
        Set(ByVal value As CadDatiTinta)
            ' Same replace-and-bind rule for the border tint.
            If Not System.Object.ReferenceEquals(m_tedbs, value) OrElse Not Object.Equals(m_tedbs, value) Then
                m_tedbs = value : m_tedbs.Stile = Me
                SegnalaStileCambiato()
            End If
        End Set
    End Property

    <Description("Stile tratto per le linee di estensione della quota.")> _
    <System.ComponentModel.Category("MideVan - Estensione")> _
    Public Property Estensione() As CadDatiTratto
        Get
            Return m_estr
        End Get
        Set(ByVal value As CadDatiTratto)
            ' Same replace-and-bind rule for the extension-line stroke.
            If Not System.Object.ReferenceEquals(m_estr, value) OrElse Not Object.Equals(m_estr, value) Then
                m_estr = value : m_estr.Stile = Me
                SegnalaStileCambiato()
            End If
        End Set
    End Property

    <Description("Stabilisce se utilizzare lo stile riempimento per le linee di estensione della quota.")> _
    <DefaultValue(False)> _
    <System.ComponentModel.Category("MideVan - Estensione")> _
    Public Property UsaRiempimentoEstensione() As Boolean
        Get
            Return m_esua
        End Get
        Set(ByVal value As Boolean)
            If m_esua <> value Then
                m_esua = value
                SegnalaStileCambiato()
            End If
        End Set
    End Property

    <System.ComponentModel.Category("MideVan - Estensione")> _
    <Description("Stile riempimento per le linee di estensione della quota.")> _
    Public Property RiempimentoEstensione() As CadDatiTinta
        Get
            Return m_esda
        End Get
        Set(ByVal value As CadDatiTinta)
            ' Same replace-and-bind rule for the extension-line tint.
            If Not System.Object.ReferenceEquals(m_esda, value) OrElse Not Object.Equals(m_esda, value) Then
                m_esda = value : m_esda.Stile = Me
                SegnalaStileCambiato()
            End If
        End Set
    End Property

    <System.ComponentModel.Category("MideVan - Testo")> _
    <DefaultValue(0.0F)> _
    <Description("Distanza del testo dalla linea di quota in dimensioni stile [mm, di solito].")> _
    Public Property DistanzaTestoLinea() As Single
        Get
            Return m_dtl
        End Get
        Set(ByVal value As Single)
            ' The Single is compared exactly; storing an identical value raises no change.
            If m_dtl <> value Then
                m_dtl = value
                SegnalaStileCambiato()
            End If
        End Set
    End Property

    <System.ComponentModel.Category("MideVan - Testo")> _
    <Description("Stabilisce se deve essere disegnato solo il testo della quota.")> _
    <DefaultValue(False)> _
    Public Property DisegnaSoloTesto() As Boolean
        Get
            Return m_dst
        End Get
        Set(ByVal value As Boolean)
            If m_dst <> value Then
                m_dst = value
                SegnalaStileCambiato()
            End If
        End Set
    End Property

    <System.ComponentModel.Category("MideVan - Testo")> _
    <DefaultValue(CByte(2))> _
    <Description("Numero di cifre decimali per il testo.")> _
    Public Property NumeroDecimali() As Byte
        Get
            Return m_tand
        End Get
        Set(ByVal value As Byte)
            ' Any Byte is accepted as it stands; for example, 0 is stored just like 2.
            If m_tand <> value Then
                m_tand = value
                SegnalaStileCambiato()
            End If
        End Set
    End Property

    <System.ComponentModel.Category("MideVan - Tacche")> _
    <Description("Dimensioni della punta delle tacche in dimensioni stile [mm, di solito].")> _
    <DefaultValue(2.0F)> _
    Public Property DimensioniTacche() As Single
        Get
            Return m_dta
        End Get
        Set(ByVal value As Single)
            If m_dta <> value Then
                m_dta = value
                SegnalaStileCambiato()
            End If
        End Set
    End Property

    <System.ComponentModel.Category("MideVan - Tacche")> _
    <Description("Stile della punta della tacca.")> _
    Public Property StileTacche() As Cad.TipoTacca
        Get
            Return m_tta
        End Get
        Set(ByVal value As Cad.TipoTacca)
            If m_tta <> value Then
                m_tta = value
                SegnalaStileCambiato()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Metodo utilizzato in fase di deserializzazione del designer.
    ''' </summary>
    Friend Sub ResetStileTacche()
        ' Goes through the property rather than the field, so SegnalaStileCambiato fires only if
        ' the shape was not already Verticale.
        StileTacche = Cad.TipoTacca.Verticale
    End Sub
    ''' <summary>
    ''' Metodo utilizzato in fase di serializzazione del designer, che serve ad indicare se è
    ''' necessario serializzare o meno la proprietà che viene resa visibile sullo schermo.
    ''' Questo metodo lavora a coppia con il reset.
    ''' Questo metodo non deve essere utilizzato a codice, ma è ad uso esclusivo del designer.
    ''' </summary>
    Friend Function ShouldSerializeStileTacche() As Boolean
        ' Returns True only when the shape differs from Verticale, the value the constructor sets.
        ' It takes the place of a DefaultValue attribute for this enum property.
        Return (m_tta <> Cad.TipoTacca.Verticale)
    End Function

    <Description("Distanza dal punto quotato per le linee di estensione in dimensioni stile [mm, di solito].")> _
    <System.ComponentModel.Category("MideVan - Estensione")> _
    <DefaultValue(2.0F)> _
    Public Property DistanzaEstensione() As Single
        Get
            Return m_dpe
        End Get
        Set(ByVal value As Single)
            ' No range check is made; any Single, including a negative one, is stored and
            ' signalled.
            If m_dpe <> value Then
                m_dpe = value
                SegnalaStileCambiato()
            End If
        End Set
    End Property

    <Description("Lunghezza massima delle linee di estensione in dimensioni stile [mm, di solito].")> _
    <DefaultValue(40.0F)> _
    <System.ComponentModel.Category("MideVan - Estensione")> _
    Public Property LunghezzaMaxEstensione() As Single
        Get
            Return m_lme
        End Get
        Set(ByVal value As Single)
            ' Like DistanzaEstensione, the value is stored without bounds, and the change is
            ' signalled only when it differs from the current one.
            If m_lme <> value Then
                m_lme = value
                SegnalaStileCambiato()
            End If
        End Set
    End Property

#End Region

End Class
