' Holds a stroke style with an optional fill: the stroke data, a Boolean fill switch and the fill
' tint. The three fields go together through the full constructor, the deserializing constructor,
' AddObjectData, Clone and Equals. Setters point a new data object's owner back here before
' calling SegnalaStileCambiato.
Imports System.Runtime.Serialization

<Serializable()> Public NotInheritable Class CadStileTratto : Inherits CadStile
  Private m_dtr As CadDatiTratto
  Private m_uda As Boolean
  Private m_dar As CadDatiTinta
  Public Sub New()
    Me.New(String.Empty, -1, True, True)
  End Sub
  ''' <summary>
  ''' Defaults are a 0.2 stroke and the fill switched off, with both data objects owned by Me; the
  ''' tint exists even while the switch is False.
  ''' </summary>
  Friend Sub New(ByVal nome As String, ByVal ind As Integer, ByVal vis As Boolean, ByVal pro As Boolean)
    MyBase.New(nome, ind, vis, pro)
    m_dtr = New CadDatiTratto(Me, 0.2)
    m_uda = False
    m_dar = New CadDatiTinta(Me)
  End Sub
  ''' <summary>
  ''' Key names must match those in AddObjectData; they are the same keys CadStileScalaGraduata uses
  ''' for its line stroke and fill.
  ''' </summary>
  Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
    MyBase.New(info, context)
    m_dtr = CType(info.GetValue("DatiStileLinea", GetType(CadDatiTratto)), CadDatiTratto)
    m_uda = info.GetBoolean("UsaDatiStileArea")
    m_dar = CType(info.GetValue("DatiStileArea", GetType(CadDatiTinta)), CadDatiTinta)
  End Sub
  Protected Overrides Sub AddObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
    info.AddValue("DatiStileLinea", m_dtr, GetType(CadDatiTratto))
    info.AddValue("UsaDatiStileArea", m_uda)
    info.AddValue("DatiStileArea", m_dar, GetType(CadDatiTinta))
  End Sub
  <ComponentModel.Browsable(False), ComponentModel.DesignerSerializationVisibilityAttribute(ComponentModel.DesignerSerializationVisibility.Hidden)> Friend Overrides ReadOnly Property StileTipo() As TipologiaStile
    Get
      Return TipologiaStile.Tratteggio
    End Get
  End Property
  ''' <summary>
  ''' Clones both data objects and hands them to the copy, since MemberwiseClone alone would leave
  ''' them shared with the original.
  ''' </summary>
  Friend Overrides Function Clone() As CadStile
    Dim c As CadStileTratto = MyBase.MemberwiseClone
    c.m_dtr = m_dtr.Clone
    c.m_dtr.Stile = c
    c.m_dar = m_dar.Clone
    c.m_dar.Stile = c
    Return c
  End Function
  ''' <summary>
  ''' Fails at the first differing field after the base and type checks; a different style kind with
  ''' the same stroke never compares equal.
  ''' </summary>
  Public Overrides Overloads Function Equals(ByVal obj As Object) As Boolean
    If Not MyBase.Equals(obj) Then Return False
    If obj Is Nothing Then Return False
    If Not TypeOf obj Is CadStileTratto Then Return False
    Dim O As CadStileTratto = CType(obj, CadStileTratto)
    If Object.Equals(m_dtr, O.m_dtr) = False Then Return False
    If m_uda <> O.m_uda Then Return False
    If Object.Equals(m_dar, O.m_dar) = False Then Return False
    Return True
  End Function

  <ComponentModel.Category("MideVan - Tratto"), ComponentModel.Description("Stile tratto.")> Public Property Tratto() As CadDatiTratto
    Get
      Return m_dtr
    End Get
    Set(ByVal value As CadDatiTratto)
      ' Exits only for the very same instance; any other object, equal or not, is stored, owned by
      ' this style and announced. value must not be Nothing.
      If m_dtr Is value AndAlso Object.Equals(m_dtr, value) Then Exit Property
      m_dtr = value
      m_dtr.Stile = Me
      SegnalaStileCambiato()
    End Set
  End Property
  <ComponentModel.Category("MideVan - Tratto"), ComponentModel.Description("Stabilisce se utilizzare lo stile riempimento."), ComponentModel.DefaultValue(False)> Public Property UsaRiempimento() As Boolean
    Get
      Return m_uda
    End Get
    Set(ByVal value As Boolean)
      If m_uda = value Then Exit Property
      m_uda = value
      SegnalaStileCambiato()
    End Set
  End Property
  <ComponentModel.Category("MideVan - Tratto"), ComponentModel.Description("Stile riempimento.")> Public Property Riempimento() As CadDatiTinta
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
End Class
