' Holds the settings for plain text: the glyph data plus three optional decorations, each a
' Boolean switch with its data, for text fill, background, and border stroke and fill. Stroke,
' tint and glyph objects are created with this style as owner, and every setter points a new
' object's owner back here before calling SegnalaStileCambiato. The eight fields pass through the
' full constructor, the deserializing constructor, AddObjectData, Clone and Equals, which must be
' changed together. The serialization keys match the text keys of CadStileScalaGraduata.
Imports System.Runtime.Serialization

<Serializable()> Public NotInheritable Class CadStileTesto : Inherits CadStile
  Private m_dte As CadDatiGlifo
  Private m_urt As Boolean
  Private m_drt As CadDatiTinta
  Private m_urs As Boolean
  Private m_drs As CadDatiTinta
  Private m_ubc As Boolean
  Private m_dtb As CadDatiTratto
  Private m_drb As CadDatiTinta
  ''' <summary>
  ''' Delegates with an empty name, index -1 and True for both flags.
  ''' </summary>
  Public Sub New()
    Me.New(String.Empty, -1, True, True)
  End Sub
  ''' <summary>
  ''' Defaults are an Arial 8 glyph, a 0.2 border stroke and all switches False, matching the
  ''' properties' DefaultValue attributes; each data object is given Me as owner.
  ''' </summary>
  Friend Sub New(ByVal nome As String, ByVal ind As Integer, ByVal vis As Boolean, ByVal pro As Boolean)
    MyBase.New(nome, ind, vis, pro)
    m_dte = New CadDatiGlifo(Me, "Arial", 8)
    m_urt = False
    m_drt = New CadDatiTinta(Me)
    m_urs = False
    m_drs = New CadDatiTinta(Me)
    m_ubc = False
    m_dtb = New CadDatiTratto(Me, 0.2)
    m_drb = New CadDatiTinta(Me)
  End Sub
  ''' <summary>
  ''' Reads back each key written by AddObjectData; a missing key makes SerializationInfo throw, so
  ''' both methods must use the same names.
  ''' </summary>
  Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
    MyBase.New(info, context)
    m_dte = CType(info.GetValue("DatiStileTesto", GetType(CadDatiGlifo)), CadDatiGlifo)
    m_urt = info.GetBoolean("UsaDatiAreaTesto")
    m_drt = CType(info.GetValue("DatiAreaTesto", GetType(CadDatiTinta)), CadDatiTinta)
    m_urs = info.GetBoolean("UsaSfondo")
    m_drs = CType(info.GetValue("DatiSfondo", GetType(CadDatiTinta)), CadDatiTinta)
    m_ubc = info.GetBoolean("UsaBordo")
    m_dtb = CType(info.GetValue("DatiBordoLinea", GetType(CadDatiTratto)), CadDatiTratto)
    m_drb = CType(info.GetValue("DatiBordoArea", GetType(CadDatiTinta)), CadDatiTinta)
  End Sub
  Protected Overrides Sub AddObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
    info.AddValue("DatiStileTesto", m_dte, GetType(CadDatiGlifo))
    info.AddValue("UsaDatiAreaTesto", m_urt)
    info.AddValue("DatiAreaTesto", m_drt, GetType(CadDatiTinta))
    info.AddValue("UsaSfondo", m_urs)
    info.AddValue("DatiSfondo", m_drs, GetType(CadDatiTinta))
    info.AddValue("UsaBordo", m_ubc)
    info.AddValue("DatiBordoLinea", m_dtb, GetType(CadDatiTratto))
    info.AddValue("DatiBordoArea", m_drb, GetType(CadDatiTinta))
  End Sub
  ''' <summary>
  ''' Fixed tag for this style kind, hidden from the property grid and from designer code.
  ''' </summary>
  <ComponentModel.Browsable(False), ComponentModel.DesignerSerializationVisibilityAttribute(ComponentModel.DesignerSerializationVisibility.Hidden)> Friend Overrides ReadOnly Property StileTipo() As TipologiaStile
    Get
      Return TipologiaStile.Testo
    End Get
  End Property
  ''' <summary>
  ''' The shallow copy shares the five data objects, so each is cloned and re-owned by the copy;
  ''' without this, editing the copy's glyph or border would alter the original.
  ''' </summary>
  Friend Overrides Function Clone() As CadStile
    Dim c As CadStileTesto = MyBase.MemberwiseClone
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
  ''' Runs the base comparison, then the type test, then each field, returning False at the first
  ''' difference; data objects use Object.Equals, so two Nothing values match. A
  ''' CadStileScalaGraduata with identical text settings fails the type test and is never equal to
  ''' this.
  ''' </summary>
  Public Overrides Overloads Function Equals(ByVal obj As Object) As Boolean
    If Not MyBase.Equals(obj) Then Return False
    If obj Is Nothing Then Return False
    If Not TypeOf obj Is CadStileTesto Then Return False
    Dim O As CadStileTesto = CType(obj, CadStileTesto)
    If Object.Equals(m_dte, O.m_dte) = False Then Return False
    If m_urt <> O.m_urt Then Return False
    If Object.Equals(m_drt, O.m_drt) = False Then Return False
    If m_urs <> O.m_urs Then Return False
    If Object.Equals(m_drs, O.m_drs) = False Then Return False
    If m_ubc <> O.m_ubc Then Return False
    If Object.Equals(m_dtb, O.m_dtb) = False Then Return False
    If Object.Equals(m_drb, O.m_drb) = False Then Return False
    Return True
  End Function

  <ComponentModel.Category("MideVan - Testo"), ComponentModel.Description("Stile testo.")> Public Property Testo() As CadDatiGlifo
    Get
      Return m_dte
    End Get
    Set(ByVal value As CadDatiGlifo)
      ' Returns early only when value is the same instance; an equal but separate object still
      ' replaces the field and triggers the notice. value must not be Nothing, as its Stile is set
      ' immediately.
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
      ' The early return keeps the change notice from firing when the switch already holds value.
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
  <ComponentModel.Description("Stabilisce se attivare lo sfondo colorato del testo."), ComponentModel.Category("MideVan - Sfondo"), ComponentModel.DefaultValue(False)> Public Property UsaSfondo() As Boolean
    Get
      Return m_urs
    End Get
    Set(ByVal value As Boolean)
      If m_urs = value Then Exit Property
      m_urs = value
      SegnalaStileCambiato()
    End Set
  End Property
  <ComponentModel.Description("Stile riempimento sfondo."), ComponentModel.Category("MideVan - Sfondo")> Public Property RiempimentoSfondo() As CadDatiTinta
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
  <ComponentModel.Description("Stabilisce se attivare il bordo colorato."), ComponentModel.Category("MideVan - Bordo"), ComponentModel.DefaultValue(False)> Public Property UsaBordo() As Boolean
    Get
      Return m_ubc
    End Get
    Set(ByVal value As Boolean)
      If m_ubc = value Then Exit Property
      m_ubc = value
      SegnalaStileCambiato()
    End Set
  End Property
  <ComponentModel.Description("Stile tratto bordo."), ComponentModel.Category("MideVan - Bordo")> Public Property TrattoBordo() As CadDatiTratto
    Get
      Return m_dtb
    End Get
    Set(ByVal value As CadDatiTratto)
      ' Storing an object taken from another style shares it between both, with its Stile now
      ' pointing here.
      If m_dtb Is value AndAlso Object.Equals(m_dtb, value) Then Exit Property
      m_dtb = value
      m_dtb.Stile = Me
      SegnalaStileCambiato()
    End Set
  End Property
  <ComponentModel.Description("Stile riempimento bordo."), ComponentModel.Category("MideVan - Bordo")> Public Property RiempimentoBordo() As CadDatiTinta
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
End Class
