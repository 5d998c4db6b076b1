' Holds the settings for drawing a graduated scale. These cover the stroke and optional fill of
' the scale line, and the label glyph with optional fill, background and border. They also cover
' the label-to-line distance, a text-only switch, tick size and shape, and the decimal count for
' labels. Each stroke, tint and glyph object is created with this style as its owner, and each
' property setter points a new object's owner back to this style before calling
' SegnalaStileCambiato. The sixteen fields must be kept in step across the full constructor, the
' deserializing constructor, AddObjectData and Equals, and Clone deep-copies the seven reference
' fields.
Imports System.Runtime.Serialization

<Serializable()> Public NotInheritable Class CadStileScalaGraduata : Inherits CadStile
  ''' <summary>
  ''' Stroke of the scale line; m_uda and m_dar below are the fill switch and tint exposed as
  ''' UsaRiempimentoLinea and RiempimentoLinea, and the tint is stored and serialized whatever the
  ''' switch holds.
  ''' </summary>
  Private m_dtr As CadDatiTratto
  Private m_uda As Boolean
  Private m_dar As CadDatiTinta
  ''' <summary>
  ''' Label glyph followed by three optional decorations, each a Boolean switch with its data: text
  ''' fill (m_urt, m_drt), background (m_urs, m_drs) and border stroke plus fill (m_ubc, m_dtb,
  ''' m_drb).
  ''' </summary>
  Private m_dte As CadDatiGlifo
  Private m_urt As Boolean
  Private m_drt As CadDatiTinta
  Private m_urs As Boolean
  Private m_drs As CadDatiTinta
  Private m_ubc As Boolean
  Private m_dtb As CadDatiTratto
  Private m_drb As CadDatiTinta
  Private m_dtl As Single 'distanza tra testo e asta
  Private m_dst As Boolean
  ''' <summary>
  ''' Tick size in style units, tick shape and the number of decimals written in labels; the Byte
  ''' type limits the count to 0 through 255.
  ''' </summary>
  Private m_dpf As Single
  Private m_tpf As Cad.TipoTacca
  Private m_tand As Byte
  ''' <summary>
  ''' Passes an empty name, index -1 and True for both flags, so every default lives in the full
  ''' constructor below.
  ''' </summary>
  Public Sub New()
    Me.New(String.Empty, -1, True, True)
  End Sub
  ''' <summary>
  ''' Sets the defaults that the DefaultValue attributes on the properties repeat: False switches,
  ''' distance 0, tick size 1 and two decimals. If one changes here, its attribute must change too,
  ''' or the property grid and designer serialization will treat the new default as a changed value.
  ''' Every sub-object receives Me as its owner.
  ''' </summary>
  Friend Sub New(ByVal nome As String, ByVal ind As Integer, ByVal vis As Boolean, ByVal pro As Boolean)
    MyBase.New(nome, ind, vis, pro)
    m_dtr = New CadDatiTratto(Me, 0.2)
    m_uda = False
    m_dar = New CadDatiTinta(Me)
    m_dte = New CadDatiGlifo(Me, "Arial", 8)
    m_urt = False
    m_drt = New CadDatiTinta(Me)
    m_urs = False
    m_drs = New CadDatiTinta(Me)
    m_ubc = False
    m_dtb = New CadDatiTratto(Me, 0.2)
    m_drb = New CadDatiTinta(Me)
    m_dtl = 0
    m_dst = False
    m_dpf = 1
    m_tpf = Cad.TipoTacca.Verticale
    m_tand = 2
  End Sub
  ''' <summary>
  ''' Rebuilds the style from the keys written by AddObjectData, using the getter that matches each
  ''' field type (GetSingle for the two Single fields, GetByte for the decimals). An absent key
  ''' makes SerializationInfo throw, so renaming a key on one side leaves previously saved data
  ''' unreadable.
  ''' </summary>
  Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
    MyBase.New(info, context)
    m_dtr = CType(info.GetValue("DatiStileLinea", GetType(CadDatiTratto)), CadDatiTratto)
    m_uda = info.GetBoolean("UsaDatiStileArea")
    m_dar = CType(info.GetValue("DatiStileArea", GetType(CadDatiTinta)), CadDatiTinta)
    m_dte = CType(info.GetValue("DatiStileTesto", GetType(CadDatiGlifo)), CadDatiGlifo)
    m_urt = info.GetBoolean("UsaDatiAreaTesto")
    m_drt = CType(info.GetValue("DatiAreaTesto", GetType(CadDatiTinta)), CadDatiTinta)
    m_urs = info.GetBoolean("UsaSfondo")
    m_drs = CType(info.GetValue("DatiSfondo", GetType(CadDatiTinta)), CadDatiTinta)
    m_ubc = info.GetBoolean("UsaBordo")
    m_dtb = CType(info.GetValue("DatiBordoLinea", GetType(CadDatiTratto)), CadDatiTratto)
    m_drb = CType(info.GetValue("DatiBordoArea", GetType(CadDatiTinta)), CadDatiTinta)
    m_dtl = info.GetSingle("DistanzaTestoAsta")
    m_dst = info.GetBoolean("DisegnaSoloTesto")
    m_dpf = info.GetSingle("DimensioniTacche")
    m_tpf = CType(info.GetValue("StileTacche", GetType(Cad.TipoTacca)), Cad.TipoTacca)
    m_tand = info.GetByte("NumeroDecimali")
  End Sub
  ''' <summary>
  ''' Writes the sixteen fields under the names the deserializing constructor reads; each name here
  ''' must match one read there.
  ''' </summary>
  Protected Overrides Sub AddObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
    info.AddValue("DatiStileLinea", m_dtr, GetType(CadDatiTratto))
    info.AddValue("UsaDatiStileArea", m_uda)
    info.AddValue("DatiStileArea", m_dar, GetType(CadDatiTinta))
    info.AddValue("DatiStileTesto", m_dte, GetType(CadDatiGlifo))
    info.AddValue("UsaDatiAreaTesto", m_urt)
    info.AddValue("DatiAreaTesto", m_drt, GetType(CadDatiTinta))
    info.AddValue("UsaSfondo", m_urs)
    info.AddValue("DatiSfondo", m_drs, GetType(CadDatiTinta))
    info.AddValue("UsaBordo", m_ubc)
    info.AddValue("DatiBordoLinea", m_dtb, GetType(CadDatiTratto))
    info.AddValue("DatiBordoArea", m_drb, GetType(CadDatiTinta))
    info.AddValue("DistanzaTestoAsta", m_dtl)
    info.AddValue("DisegnaSoloTesto", m_dst)
    info.AddValue("DimensioniTacche", m_dpf)
    info.AddValue("StileTacche", m_tpf, GetType(Cad.TipoTacca))
    info.AddValue("NumeroDecimali", m_tand)
  End Sub
  ''' <summary>
  ''' Fixed tag identifying this kind of style; the attributes keep it out of the property grid and
  ''' out of designer-generated code.
  ''' </summary>
  <ComponentModel.Browsable(False), ComponentModel.DesignerSerializationVisibilityAttribute(ComponentModel.DesignerSerializationVisibility.Hidden)> Friend Overrides ReadOnly Property StileTipo() As TipologiaStile
    Get
      Return TipologiaStile.ScalaGraduata
    End Get
  End Property
  ''' <summary>
  ''' MemberwiseClone copies the Boolean, Single, enum and Byte fields directly but leaves the seven
  ''' data objects shared. Each one is therefore cloned and its Stile pointed at the copy; otherwise
  ''' editing the copy's line or text data would edit the original's too.
  ''' </summary>
  Friend Overrides Function Clone() As CadStile
    Dim c As CadStileScalaGraduata = MyBase.MemberwiseClone
    c.m_dtr = m_dtr.Clone
    c.m_dtr.Stile = c
    c.m_dar = m_dar.Clone
    c.m_dar.Stile = c
    c.m_dte = m_dte.Clone
    c.m_dte.Stile = c
    c.m_drt = m_drt.Clone
    c.m_drt.Stile = c
    c.m_drs = m_drs.Clone
    c.m_drs.Stile = c
    c.m_dtb = m_dtb.Clone
    c.m_dtb.Stile = c
    c.m_drb = m_drb.Clone
    c.m_drb.Stile = c
    Return c
  End Function
  ''' <summary>
  ''' Runs the base comparison first, then the type test, then each field in declaration order,
  ''' stopping at the first difference. Data objects go through Object.Equals, which treats two
  ''' Nothing fields as equal and otherwise uses their own Equals. Example: two styles alike except
  ''' for NumeroDecimali 2 and 3 pass every check up to the last and return False.
  ''' </summary>
  Public Overrides Overloads Function Equals(ByVal obj As Object) As Boolean
    If Not MyBase.Equals(obj) Then Return False
    If obj Is Nothing Then Return False
    If Not TypeOf obj Is CadStileScalaGraduata Then Return False
    Dim O As CadStileScalaGraduata = CType(obj, CadStileScalaGraduata)
    If Object.Equals(m_dtr, O.m_dtr) = False Then Return False
    If m_uda <> O.m_uda Then Return False
    If Object.Equals(m_dar, O.m_dar) = False Then Return False
    If Object.Equals(m_dte, O.m_dte) = False Then Return False
    If m_urt <> O.m_urt Then Return False
    If Object.Equals(m_drt, O.m_drt) = False Then Return False
    If m_urs <> O.m_urs Then Return False
    If Object.Equals(m_drs, O.m_drs) = False Then Return False
    If m_ubc <> O.m_ubc Then Return False
    If Object.Equals(m_dtb, O.m_dtb) = False Then Return False
    If Object.Equals(m_drb, O.m_drb) = False Then Return False
    If m_dtl <> O.m_dtl Then Return False
    If m_dst <> O.m_dst Then Return False
    If m_dpf <> O.m_dpf Then Return False
    If m_tpf <> O.m_tpf Then Return False
    If m_tand <> O.m_tand Then Return False
    Return True
  End Function

  <ComponentModel.Description("Stile tratto."), ComponentModel.Category("MideVan - Linea")> Public Property Linea() As CadDatiTratto
    Get
      Return m_dtr
    End Get
    Set(ByVal value As CadDatiTratto)
      ' Exits only when value is the very instance already held; an equal but distinct object
      ' still replaces the field and raises the change notice. value must not be Nothing, since
      ' its Stile is set at once, and an object taken from another style ends up shared by both,
      ' with its Stile pointing here. The same pattern guards every data-object setter below.
      If m_dtr Is value AndAlso Object.Equals(m_dtr, value) Then Exit Property
      m_dtr = value
      m_dtr.Stile = Me
      SegnalaStileCambiato()
    End Set
  End Property
  <ComponentModel.DefaultValue(False), ComponentModel.Description("Stabilisce se utilizzare lo stile riempimento."), ComponentModel.Category("MideVan - Linea")> Public Property UsaRiempimentoLinea() As Boolean
    Get
      Return m_uda
    End Get
    Set(ByVal value As Boolean)
      ' Boolean and numeric setters return early when unchanged, so SegnalaStileCambiato fires
      ' only on a real change; Single fields compare exactly, so 1 and 1.0001 count as different.
      If m_uda = value Then Exit Property
      m_uda = value
      SegnalaStileCambiato()
    End Set
  End Property
  <ComponentModel.Description("Stile riempimento."), ComponentModel.Category("MideVan - Linea")> Public Property RiempimentoLinea() As CadDatiTinta
    Get
      Return m_dar
    End Get
    Set(ByVal value As CadDatiTinta)
      If m_dar Is value AndAlso Object.Equals(m_dar, value) Then Exit Property
      m_dar = value
      m_dar.Stile = Me
      SegnalaStileCambiato()
    End Set
  End Property
  <ComponentModel.Description("Stile testo."), ComponentModel.Category("MideVan - Testo")> Public Property Testo() As CadDatiGlifo
    Get
      Return m_dte
    End Get
    Set(ByVal value As CadDatiGlifo)
      If m_dte Is value AndAlso Object.Equals(m_dte, value) Then Exit Property
      m_dte = value
      m_dte.Stile = Me
      SegnalaStileCambiato()
    End Set
  End Property
  <ComponentModel.Description("Stabilisce se utilizzare lo stile riempimento per il testo."), ComponentModel.Category("MideVan - Testo"), ComponentModel.DefaultValue(False)> Public Property UsaRiempimentoTesto() As Boolean
    Get
      Return m_urt
    End Get
    Set(ByVal value As Boolean)
      If m_urt = value Then Exit Property
      m_urt = value
      SegnalaStileCambiato()
    End Set
  End Property
  <ComponentModel.Description("Stile riempimento testo."), ComponentModel.Category("MideVan - Testo")> Public Property RiempimentoTesto() As CadDatiTinta
    Get
      Return m_drt
    End Get
    Set(ByVal value As CadDatiTinta)
      If m_drt Is value AndAlso Object.Equals(m_drt, value) Then Exit Property
      m_drt = value
      m_drt.Stile = Me
      SegnalaStileCambiato()
    End Set
  End Property
  <ComponentModel.Description("Stabilisce se attivare lo sfondo colorato."), ComponentModel.Category("MideVan - Sfondo Testo"), ComponentModel.DefaultValue(False)> Public Property UsaSfondoTesto() As Boolean
    Get
      Return m_urs
    End Get
    Set(ByVal value As Boolean)
      If m_urs = value Then Exit Property
      m_urs = value
      SegnalaStileCambiato()
    End Set
  End Property
  <ComponentModel.Description("Stile riempimento sfondo."), ComponentModel.Category("MideVan - Sfondo Testo")> Public Property RiempimentoSfondoTesto() As CadDatiTinta
    Get
      Return m_drs
    End Get
    Set(ByVal value As CadDatiTinta)
      If m_drs Is value AndAlso Object.Equals(m_drs, value) Then Exit Property
      m_drs = value
      m_drs.Stile = Me
      SegnalaStileCambiato()
    End Set
  End Property
  <ComponentModel.DefaultValue(False), ComponentModel.Description("Stabilisce se attivare il bordo colorato."), ComponentModel.Category("MideVan - Bordo Testo")> Public Property UsaBordoTesto() As Boolean
    Get
      Return m_ubc
    End Get
    Set(ByVal value As Boolean)
      If m_ubc = value Then Exit Property
      m_ubc = value
      SegnalaStileCambiato()
    End Set
  End Property
  <ComponentModel.Description("Stile tratto bordo."), ComponentModel.Category("MideVan - Bordo Testo")> Public Property TrattoBordoTesto() As CadDatiTratto
    Get
      Return m_dtb
    End Get
    Set(ByVal value As CadDatiTratto)
      If m_dtb Is value AndAlso Object.Equals(m_dtb, value) Then Exit Property
      m_dtb = value
      m_dtb.Stile = Me
      SegnalaStileCambiato()
    End Set
  End Property
  <ComponentModel.Description("Stile riempimento bordo."), ComponentModel.Category("MideVan - Bordo Testo")> Public Property RiempimentoBordoTesto() As CadDatiTinta
    Get
      Return m_drb
    End Get
    Set(ByVal value As CadDatiTinta)
      If m_drb Is value AndAlso Object.Equals(m_drb, value) Then Exit Property
      m_drb = value
      m_drb.Stile = Me
      SegnalaStileCambiato()
    End Set
  End Property
  <ComponentModel.DefaultValue(CSng(0)), ComponentModel.Description("Distanza del testo dall'asta in dimensioni stile [mm, di solito]."), ComponentModel.Category("MideVan - Testo")> Public Property DistanzaTestoLinea() As Single
    Get
      Return m_dtl
    End Get
    Set(ByVal value As Single)
      If m_dtl = value Then Exit Property
      m_dtl = value
      SegnalaStileCambiato()
    End Set
  End Property
  <ComponentModel.DefaultValue(False), ComponentModel.Description("Stabilisce se devono essere disegnati solo i testi della scala."), ComponentModel.Category("MideVan")> Public Property DisegnaSoloTesto() As Boolean
    Get
      Return m_dst
    End Get
    Set(ByVal value As Boolean)
      If m_dst = value Then Exit Property
      m_dst = value
      SegnalaStileCambiato()
    End Set
  End Property
  <ComponentModel.Description("Numero di cifre decimali per il testo."), ComponentModel.DefaultValue(CByte(2)), ComponentModel.Category("MideVan - Testo")> Public Property NumeroDecimali() As Byte
    Get
      Return m_tand
    End Get
    Set(ByVal value As Byte)
      If m_tand = value Then Exit Property
      m_tand = value
      SegnalaStileCambiato()
    End Set
  End Property
  <ComponentModel.Description("Dimensioni delle tacche in dimensioni stile [mm, di solito]."), ComponentModel.DefaultValue(CSng(1)), ComponentModel.Category("MideVan - Tacche")> Public Property DimensioniTacche() As Single
    Get
      Return m_dpf
    End Get
    Set(ByVal value As Single)
      If m_dpf = value Then Exit Property
      m_dpf = value
      SegnalaStileCambiato()
    End Set
  End Property
  <ComponentModel.Description("Stile delle tacche."), ComponentModel.Category("MideVan - Tacche")> Public Property StileTacche() As Cad.TipoTacca
    Get
      Return m_tpf
    End Get
    Set(ByVal value As Cad.TipoTacca)
      If m_tpf = value Then Exit Property
      m_tpf = value
      SegnalaStileCambiato()
    End Set
  End Property
  ''' <summary>
  ''' Together with ShouldSerializeStileTacche, this follows the ComponentModel
  ''' Reset/ShouldSerialize naming pattern that the property grid and designer look up by name, in
  ''' place of a DefaultValue attribute. It goes through the setter, so the change notice fires only
  ''' if the shape was not already Verticale.
  ''' </summary>
  Friend Sub ResetStileTacche()
    StileTacche = Cad.TipoTacca.Verticale
  End Sub
  ''' <summary>
  ''' Reports a non-default tick shape; Verticale here must stay equal to the constructor's default.
  ''' </summary>
  Friend Function ShouldSerializeStileTacche() As Boolean
    Return m_tpf <> Cad.TipoTacca.Verticale
  End Function

End Class
