Imports System
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Runtime.CompilerServices
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports MideVan.WinApi
Imports System.Runtime.Serialization
Imports Microsoft.VisualBasic.CompilerServices

''' <summary>
''' L'istanza di questa classe rappresenta uno stile che distingue gli 
''' oggetti di tipo CadVettore.
''' </summary>
<System.Serializable()> Public NotInheritable Class CadStileVettore
    Inherits CadStile

    ''' <summary>Dati del tratto della linea del vettore.</summary>
    Private m_litr As CadDatiTratto
    ''' <summary>Usa dati area colore riempimento per il tratto della linea del vettore.</summary>
    Private m_liua As Boolean
    ''' <summary>Dati di riempimento area.</summary>
    Private m_lida As CadDatiTinta

    ''' <summary>Dati testo.</summary>
    Private m_tedt As CadDatiGlifo
    ''' <summary>Utilizza riempimento.</summary>
    Private m_teur As Boolean
    ''' <summary>Dati riempimento e bordo del testo.</summary>
    Private m_tert As CadDatiTinta

    ''' <summary>Utilizza sfondo rettangolare.</summary>
    Private m_teus As Boolean
    ''' <summary>Dati riempimento dello sfondo.</summary>
    Private m_teds As CadDatiTinta

    ''' <summary>Utilizza bordo rettangolare.</summary>
    Private m_teub As Boolean
    ''' <summary>Dati linea del bordo rettangolare.</summary>
    Private m_tedbt As CadDatiTratto
    ''' <summary>Dati riempimento del bordo.</summary>
    Private m_tedbs As CadDatiTinta

    ''' <summary>Distanza del testo dall'asta in dimensioni stile [mm, di solito].</summary>
    Private m_dtl As Single
    ''' <summary>Adatta il testo alle dimensioni del vettore.</summary>
    Private m_atd As Boolean
    ''' <summary>Stile di disposizione del testo.</summary>
    Private m_tdt As Cad.TipoDisposizioneTesto

    ''' <summary>Dimensione della punta della freccia in dimensioni stile [mm, di solito].</summary>
    Private m_dpf As Single
    ''' <summary>Stile della punta della freccia.</summary>
    Private m_tpf As Cad.TipoPuntaFreccia

    ''' <summary>Numero di cifre decimali che mostra il testo generato automaticamente.</summary>
    Private m_tand As Byte
    ''' <summary>Scala che moltiplica il modulo del vettore, in dimensioni reali, per ottenere la lunghezza dell'asta, in dimensioni stile [mm, di solito].</summary>
    Private m_lsca As Double

    ''' <summary>Lunghezza minima dell'asta in dimensioni stile [mm, di solito].</summary>
    Private m_llmin As Single
    ''' <summary>Usa la lunghezza minima dell'asta.</summary>
    Private m_ullmin As Boolean

    ''' <summary>Lunghezza massima dell'asta in dimensioni stile [mm, di solito].</summary>
    Private m_llmax As Single
    ''' <summary>Usa la lunghezza massima dell'asta.</summary>
    Private m_ullmax As Boolean

    ''' <summary>Crea un nuovo stile senza nome.</summary>
    Public Sub New()
        ' Delegates to the full constructor with an empty name, index -1, visibility on
        ' and protection on, so both constructors share the field defaults set below.
        Me.New(String.Empty, -1, True, True)
    End Sub

    ''' <summary>Crea un nuovo stile del tipo specificato.</summary>
    ''' <param name="nome">Nome dello stile.</param>
    ''' <param name="ind">Indice dello stile.</param>
    ''' <param name="vis">Attiva la visibilità dello stile.</param>
    ''' <param name="pro">Protegge lo stile dalla modifica.</param>
    Friend Sub New(ByVal nome As String, ByVal ind As Integer, ByVal vis As Boolean, ByVal pro As Boolean)
        ' The base class takes name, index, visibility and protection; everything after
        ' this sets only the vector style's own fields. Each default here must agree with
        ' its property's DefaultValue attribute or ShouldSerialize/Reset pair, because the
        ' property grid and designer use those to decide whether a value differs from its
        ' default.
        MyBase.New(nome, ind, vis, pro)

        ' Every data object is created with this style as its owner; the property setters
        ' and Clone keep that link pointing at the style that actually holds the object.
        m_litr = New CadDatiTratto(Me, 0.2!)
        m_liua = False
        m_lida = New CadDatiTinta(Me)

        m_tedt = New CadDatiGlifo(Me, "Arial", 4)
        m_teur = False
        m_tert = New CadDatiTinta(Me)
        m_teus = False
        m_teds = New CadDatiTinta(Me)
        m_teub = False
        m_tedbt = New CadDatiTratto(Me, 0.2!)
        m_tedbs = New CadDatiTinta(Me)

        m_dtl = 0.0
        m_atd = True
        m_tdt = Cad.TipoDisposizioneTesto.Lettura

        m_dpf = 2
        m_tpf = Cad.TipoPuntaFreccia.FrecciaPiena

        m_tand = 2
        m_lsca = 0.1

        ' Minimum and maximum shaft lengths each have their own on/off flag, and both
        ' flags start off, so the 2 and 40 limits are stored but not switched on.
        m_llmin = 2
        m_ullmin = False

        m_llmax = 40
        m_ullmax = False
    End Sub

    ''' <summary>Deserializza l'oggetto.</summary>
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        ' Every key read here must be written with the same name and type in
        ' AddObjectData. SerializationInfo throws SerializationException for a missing
        ' key, so a new field has to be added on both sides, and a stream written without
        ' that key will then fail to load here.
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
        m_dtl = info.GetSingle("DistanzaTestoAsta")
        m_atd = info.GetBoolean("AdattaTesto")
        m_tdt = DirectCast(info.GetValue("StileDisposizioneTesto", GetType(Cad.TipoDisposizioneTesto)), Cad.TipoDisposizioneTesto)

        m_dpf = info.GetSingle("DimensioniPuntaFreccia")
        m_tpf = DirectCast(info.GetValue("StilePuntaFreccia", GetType(Cad.TipoPuntaFreccia)), Cad.TipoPuntaFreccia)

        ' Read with GetByte to match the Byte that AddObjectData writes for
        ' NumeroDecimali.
        m_tand = info.GetByte("NumeroDecimali")
        m_lsca = info.GetDouble("ScalaAstaDaModulo")

        m_llmin = info.GetSingle("LunghezzaMinAsta")
        m_ullmin = info.GetBoolean("UsaLunghezzaMinAsta")
        m_llmax = info.GetSingle("LunghezzaMaxAsta")
        m_ullmax = info.GetBoolean("UsaLunghezzaMaxAsta")
    End Sub

    ''' <summary>Serializza l'oggetto.</summary>
    Protected Overrides Sub AddObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        ' The key strings are the saved format and are independent of the property names;
        ' renaming a property must leave these keys, and the matching reads in the
        ' deserialization constructor, unchanged.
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
        info.AddValue("DistanzaTestoAsta", m_dtl)
        info.AddValue("AdattaTesto", m_atd)
        info.AddValue("StileDisposizioneTesto", m_tdt, GetType(Cad.TipoDisposizioneTesto))

        info.AddValue("DimensioniPuntaFreccia", m_dpf)
        info.AddValue("StilePuntaFreccia", m_tpf, GetType(Cad.TipoPuntaFreccia))

        info.AddValue("NumeroDecimali", m_tand)
        info.AddValue("ScalaAstaDaModulo", m_lsca)

        info.AddValue("LunghezzaMinAsta", m_llmin)
        info.AddValue("UsaLunghezzaMinAsta", m_ullmin)
        info.AddValue("LunghezzaMaxAsta", m_llmax)
        info.AddValue("UsaLunghezzaMaxAsta", m_ullmax)
    End Sub

    ''' <summary>Ritorna la tipologia specifica dello stile.</summary>
    <Browsable(False)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Friend Overrides ReadOnly Property StileTipo() As CadStile.TipologiaStile
        Get
            Return CadStile.TipologiaStile.Vettore
        End Get
    End Property

    ''' <summary>Ritorna una copia di questo stile.</summary>
    Friend Overrides Function Clone() As CadStile
        ' MemberwiseClone copies the Boolean, numeric and enum fields but leaves the seven
        ' data objects shared with this style. Each one is cloned and its Stile set to the
        ' copy, so the copy holds its own data objects and each of them points back at the
        ' copy.
        Dim t As CadStileVettore = MyClass.MemberwiseClone()

        t.m_litr = m_litr.Clone()
        t.m_litr.Stile = t
        t.m_lida = m_lida.Clone()
        t.m_lida.Stile = t

        t.m_tedt = m_tedt.Clone()
        t.m_tedt.Stile = t
        t.m_tert = m_tert.Clone()
        t.m_tert.Stile = t
        t.m_teds = m_teds.Clone()
        t.m_teds.Stile = t
        t.m_tedbt = m_tedbt.Clone()
        t.m_tedbt.Stile = t
        t.m_tedbs = m_tedbs.Clone()
        t.m_tedbs.Stile = t

        Return t
    End Function

    ''' <summary>Ritorna True se lo stile in argomento ha valore identico.</summary>
    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        ' Base fields are compared first; after that obj must be a CadStileVettore with
        ' every field equal. Data objects are compared through their own Equals, and
        ' Single and Double values are compared exactly, with no tolerance.
        If Not MyBase.Equals(obj) Then Return False

        If obj Is Nothing Then Return False

        If Not TypeOf obj Is CadStileVettore Then Return False
        Dim t As CadStileVettore = DirectCast(obj, CadStileVettore)

        If Not Object.Equals(m_litr, t.m_litr) Then Return False
        If m_liua <> t.m_liua Then Return False
        If Not Object.Equals(m_lida, t.m_lida) Then Return False

        If Not Object.Equals(m_tedt, t.m_tedt) Then Return False
        If m_teur <> t.m_teur Then Return False
        If Not Object.Equals(m_tert, t.m_tert) Then Return False
        If m_teus <> t.m_teus Then Return False
        If Not Object.Equals(m_teds, t.m_teds) Then Return False
        If m_teub <> t.m_teub Then Return False
        If Not Object.Equals(m_tedbt, t.m_tedbt) Then Return False
        If Not Object.Equals(m_tedbs, t.m_tedbs) Then Return False

        If m_dtl <> t.m_dtl Then Return False
        If m_atd <> t.m_atd Then Return False
        If m_tdt <> t.m_tdt Then Return False

        If m_dpf <> t.m_dpf Then Return False
        If m_tpf <> t.m_tpf Then Return False

        If m_tand <> t.m_tand Then Return False
        If m_lsca <> t.m_lsca Then Return False

        If m_llmin <> t.m_llmin Then Return False
        If m_ullmin <> t.m_ullmin Then Return False
        If m_llmax <> t.m_llmax Then Return False
        If m_ullmax <> t.m_ullmax Then Return False

        Return True
    End Function

    ''' <summary>Stile tratto per la linea del vettore.</summary>
    <Category("MideVan - Asta")> _
    <Description("Stile tratto per la linea del vettore.")> _
    Public Property Asta() As CadDatiTratto
        Get
            Return m_litr
        End Get
        Set(ByVal value As CadDatiTratto)
            ' The same instance fails both tests and nothing happens. A different instance
            ' passes the first test even when it equals the current one in value, so it is
            ' adopted and a change is signalled anyway. Passing Nothing stores it and then
            ' throws NullReferenceException on the owner assignment.
            If Not ReferenceEquals(m_litr, value) OrElse Not Object.Equals(m_litr, value) Then
                m_litr = value
                ' The new data object is re-owned by this style; if it came from another
                ' style, its link now points here instead.
                m_litr.Stile = Me
                SegnalaStileCambiato()
            End If
        End Set
    End Property

    ''' <summary>Stabilisce se utilizzare lo stile riempimento per la linea del vettore.</summary>
    <Category("MideVan - Asta")> _
    <Description("Stabilisce se utilizzare lo stile riempimento per la linea del vettore.")> _
    <DefaultValue(False)> _
    Public Property UsaRiempimentoAsta() As Boolean
        Get
            Return m_liua
        End Get
        Set(ByVal Value As Boolean)
            ' Value setters signal only on an actual change, so assigning the current
            ' value raises no SegnalaStileCambiato.
            If m_liua <> Value Then
                m_liua = Value
                SegnalaStileCambiato()
            End If
        End Set
    End Property

    ''' <summary>Stile riempimento per la linea del vettore.</summary>
    <Category("MideVan - Asta")> _
    <Description("Stile riempimento per la linea del vettore.")> _
    Public Property RiempimentoAsta() As CadDatiTinta
        Get
            Return m_lida
        End Get
        Set(ByVal Value As CadDatiTinta)
            ' Same adoption rule as Asta: any other instance is taken, re-owned and
            ' signalled.
            If Not ReferenceEquals(m_lida, value) OrElse Not Object.Equals(m_lida, value) Then
                m_lida = Value
                m_lida.Stile = Me
                SegnalaStileCambiato()
            End If
        End Set
    End Property

    ''' <summary>Stile testo.</summary>
    <Category("MideVan - Testo")> _
    <Description("Stile testo.")> _
    Public Property Testo() As CadDatiGlifo
        Get
            Return m_tedt
        End Get
        Set(ByVal Value As CadDatiGlifo)
            If Not ReferenceEquals(m_tedt, value) OrElse Not Object.Equals(m_tedt, value) Then
                m_tedt = Value
                m_tedt.Stile = Me
                SegnalaStileCambiato()
            End If
        End Set
    End Property
    ''' <summary>Stabilisce se utilizzare lo stile riempimento per il testo.</summary>
    <Category("MideVan - Testo")> _
    <Description("Stabilisce se utilizzare lo stile riempimento per il testo.")> _
    <DefaultValue(False)> _
    Public Property UsaRiempimentoTesto() As Boolean
        Get
            Return m_teur
        End Get
        Set(ByVal Value As Boolean)
            If m_teur <> Value Then
                m_teur = Value
                SegnalaStileCambiato()
            End If
        End Set
    End Property
    ''' <summary>Stile riempimento testo.</summary>
    <Category("MideVan - Testo")> _
    <Description("Stile riempimento testo.")> _
    Public Property RiempimentoTesto() As CadDatiTinta
        Get
            Return m_tert
        End Get
        Set(ByVal Value As CadDatiTinta)
            If Not ReferenceEquals(m_tert, value) OrElse Not Object.Equals(m_tert, value) Then
                m_tert = Value
                m_tert.Stile = Me
                SegnalaStileCambiato()
            End If
        End Set
    End Property

    ''' <summary>Stabilisce se attivare lo sfondo colorato per il testo.</summary>
    <Category("MideVan - Sfondo Testo")> _
    <Description("Stabilisce se attivare lo sfondo colorato per il testo.")> _
    <DefaultValue(False)> _
    Public Property UsaSfondoTesto() As Boolean
        Get
            Return m_teus
        End Get
        Set(ByVal Value As Boolean)
            If m_teus <> Value Then
                m_teus = Value
                SegnalaStileCambiato()
            End If
        End Set
    End Property
    ''' <summary>Stile riempimento sfondo per il testo.</summary>
    <Category("MideVan - Sfondo Testo")> _
    <Description("Stile riempimento sfondo per il testo.")> _
    Public Property RiempimentoSfondoTesto() As CadDatiTinta
        Get
            Return m_teds
        End Get
        Set(ByVal Value As CadDatiTinta)
            If Not ReferenceEquals(m_teds, value) OrElse Not Object.Equals(m_teds, value) Then
                m_teds = Value
                m_teds.Stile = Me
                SegnalaStileCambiato()
            End If
        End Set
    End Property
    ''' <summary>Stabilisce se attivare il bordo colorato per il testo.</summary>
    <Category("MideVan - Bordo Testo")> _
    <Description("Stabilisce se attivare il bordo colorato per il testo.")> _
    <DefaultValue(False)> _
    Public Property UsaBordoTesto() As Boolean
        Get
            Return m_teub
        End Get
        Set(ByVal Value As Boolean)
            If m_teub <> Value Then
                m_teub = Value
                SegnalaStileCambiato()
            End If
        End Set
    End Property
    ''' <summary>Stile tratto bordo per il testo.</summary>
    <Category("MideVan - Bordo Testo")> _
    <Description("Stile tratto bordo per il testo.")> _
    Public Property TrattoBordoTesto() As CadDatiTratto
        Get
            Return m_tedbt
        End Get
        Set(ByVal Value As CadDatiTratto)
            If Not ReferenceEquals(m_tedbt, value) OrElse Not Object.Equals(m_tedbt, value) Then
                m_tedbt = Value
                m_tedbt.Stile = Me
                SegnalaStileCambiato()
            End If
        End Set
    End Property
    ''' <summary>Stile riempimento bordo per il testo.</summary>
    <Category("MideVan - Bordo Testo")> _
    <Description("Stile riempimento bordo per il testo.")> _
    Public Property RiempimentoBordoTesto() As CadDatiTinta
        Get
            Return m_tedbs
        End Get
        Set(ByVal Value As CadDatiTinta)
            If Not ReferenceEquals(m_tedbs, value) OrElse Not Object.Equals(m_tedbs, value) Then
                m_tedbs = Value
                m_tedbs.Stile = Me
                SegnalaStileCambiato()
            End If
        End Set
    End Property

    ''' <summary>Distanza del testo dall'asta in dimensioni stile [mm, di solito].</summary>
    <Category("MideVan - Testo")> _
    <Description("Distanza del testo dall'asta in dimensioni stile [mm, di solito].")> _
    <DefaultValue(0.0!)> _
    Public Property DistanzaTestoLinea() As Single
        Get
            Return m_dtl
        End Get
        Set(ByVal Value As Single)
            If m_dtl <> Value Then
                m_dtl = Value
                SegnalaStileCambiato()
            End If
        End Set
    End Property

    ''' <summary>Adatta il testo alle dimensioni del vettore.</summary>
    <Category("MideVan - Testo")> _
    <Description("Adatta il testo alle dimensioni del vettore.")> _
    <DefaultValue(True)> _
    Public Property AdattaTesto() As Boolean
        Get
            Return m_atd
        End Get
        Set(ByVal Value As Boolean)
            If m_atd <> Value Then
                m_atd = Value
                SegnalaStileCambiato()
            End If
        End Set
    End Property

    ''' <summary>Stile di disposizione del testo.</summary>
    <Category("MideVan - Testo")> _
    <Description("Stile di disposizione del testo.")> _
    Public Property StileDisposizioneTesto() As Cad.TipoDisposizioneTesto
        Get
            Return m_tdt
        End Get
        Set(ByVal value As Cad.TipoDisposizioneTesto)
            If m_tdt <> value Then
                m_tdt = value
                SegnalaStileCambiato()
            End If
        End Set
    End Property
    ''' <summary>
    ''' The property grid and the designer serializer find Reset and ShouldSerialize methods
    ''' by name and use them in place of a DefaultValue attribute. Reset goes through the
    ''' setter, so it calls SegnalaStileCambiato when the value changes.
    ''' </summary>
    Friend Sub ResetStileDisposizioneTesto()
        StileDisposizioneTesto = Cad.TipoDisposizioneTesto.Lettura
    End Sub
    Friend Function ShouldSerializeStileDisposizioneTesto() As Boolean
        ' Must compare against Lettura, the value the constructor assigns; otherwise a new
        ' style would show this property as changed.
        Return m_tdt <> Cad.TipoDisposizioneTesto.Lettura
    End Function

    ''' <summary>Numero di cifre decimali per il testo (nel caso di testo automatico).</summary>
    <Category("MideVan - Testo")> _
    <Description("Numero di cifre decimali per il testo (nel caso di testo automatico).")> _
    <DefaultValue(CByte(2))> _
    Public Property NumeroDecimali() As Byte
        Get
            Return m_tand
        End Get
        Set(ByVal Value As Byte)
            ' Byte limits the count to 0..255; 2 is the default in both the constructor
            ' and DefaultValue.
            If m_tand <> Value Then
                m_tand = Value
                SegnalaStileCambiato()
            End If
        End Set
    End Property

    ''' <summary>Scala che moltiplica il modulo del vettore, in dimensioni reali, per ottenere la lunghezza dell'asta, in dimensioni stile [mm, di solito].</summary>
    <Category("MideVan - Asta")> _
    <Description("Scala che moltiplica il modulo del vettore, in dimensioni reali, per ottenere la lunghezza dell'asta, in dimensioni stile [mm, di solito].")> _
    <DefaultValue(0.1)> _
    Public Property ScalaAstaDaModulo() As Double
        Get
            ' Shaft length is modulus times scale. With the default 0.1, a modulus of 50
            ' in real dimensions gives a shaft of 5 style units (5 mm, usually), and a
            ' modulus of 20 gives 2, equal to the default minimum length.
            Return m_lsca
        End Get
        Set(ByVal Value As Double)
            If m_lsca <> Value Then
                m_lsca = Value
                SegnalaStileCambiato()
            End If
        End Set
    End Property

    ''' <summary>Lunghezza minima dell'asta in dimensioni stile [mm, di solito].</summary>
    <Category("MideVan - Asta")> _
    <Description("Lunghezza minima dell'asta in dimensioni stile [mm, di solito].")> _
    <DefaultValue(2.0!)> _
    Public Property LunghezzaMinAsta() As Single
        Get
            Return m_llmin
        End Get
        Set(ByVal Value As Single)
            ' Each limit is stored independently of the other and of its Usa flag; this
            ' setter does not compare LunghezzaMinAsta with LunghezzaMaxAsta.
            If m_llmin <> Value Then
                m_llmin = Value
                SegnalaStileCambiato()
            End If
        End Set
    End Property
    ''' <summary>Stabilisce se utilizzare la lunghezza minima dell'asta.</summary>
    <Category("MideVan - Asta")> _
    <Description("Stabilisce se utilizzare la lunghezza minima dell'asta.")> _
    <DefaultValue(False)> _
    Public Property UsaLunghezzaMinAsta() As Boolean
        Get
            Return m_ullmin
        End Get
        Set(ByVal Value As Boolean)
            If m_ullmin <> Value Then
                m_ullmin = Value
                SegnalaStileCambiato()
            End If
        End Set
    End Property
    ''' <summary>Lunghezza massima dell'asta in dimensioni stile [mm, di solito].</summary>
    <Category("MideVan - Asta")> _
    <Description("Lunghezza massima dell'asta in dimensioni stile [mm, di solito].")> _
    <DefaultValue(40.0!)> _
    Public Property LunghezzaMaxAsta() As Single
        Get
            Return m_llmax
        End Get
        Set(ByVal Value As Single)
            If m_llmax <> Value Then
                m_llmax = Value
                SegnalaStileCambiato()
            End If
        End Set
    End Property
    ''' <summary>Stabilisce se utilizzare la lunghezza massima dell'asta.</summary>
    <Category("MideVan - Asta")> _
    <Description("Stabilisce se utilizzare la lunghezza massima dell'asta.")> _
    <DefaultValue(False)> _
    Public Property UsaLunghezzaMaxAsta() As Boolean
        Get
            Return m_ullmax
        End Get
        Set(ByVal Value As Boolean)
            If m_ullmax <> Value Then
                m_ullmax = Value
                SegnalaStileCambiato()
            End If
        End Set
    End Property

    ''' <summary>Dimensioni della punta della freccia in dimensioni stile [mm, di solito].</summary>
    <Category("MideVan - Freccia")> _
    <Description("Dimensioni della punta della freccia in dimensioni stile [mm, di solito].")> _
    <DefaultValue(2.0!)> _
    Public Property DimensioniPuntaFreccia() As Single
        Get
            Return m_dpf
        End Get
        Set(ByVal Value As Single)
            If m_dpf <> Value Then
                m_dpf = Value
                SegnalaStileCambiato()
            End If
        End Set
    End Property

    ''' <summary>Stile della punta della freccia.</summary>
    <Category("MideVan - Freccia")> _
    <Description("Stile della punta della freccia.")> _
    Public Property StilePuntaFreccia() As Cad.TipoPuntaFreccia
        Get
            Return m_tpf
        End Get
        Set(ByVal Value As Cad.TipoPuntaFreccia)
            If m_tpf <> Value Then
                m_tpf = Value
                SegnalaStileCambiato()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Like ResetStileDisposizioneTesto, this goes through the setter.
    ''' </summary>
    Friend Sub ResetStilePuntaFreccia()
        StilePuntaFreccia = Cad.TipoPuntaFreccia.FrecciaPiena
    End Sub
    ''' <summary>
    ''' Must compare against FrecciaPiena, the value the constructor and
    ''' ResetStilePuntaFreccia assign.
    ''' </summary>
    Friend Function ShouldSerializeStilePuntaFreccia() As Boolean
        Return m_tpf <> Cad.TipoPuntaFreccia.FrecciaPiena
    End Function

End Class
