' Holds the Retino style: one flag and one tint whose Stile points back at this style. The
' constructors either start with the flag off and a fresh tint, or read both back under the keys
' AddObjectData writes. Clone, Equals and the two setters keep the tint owned by this style and
' signal SegnalaStileCambiato only on change.
Option Explicit On
Option Strict On
Imports System.ComponentModel

<Serializable()> _
Public NotInheritable Class CadStileRetino
    Inherits CadStile

#Region "Membri"
    ''' <summary>
    ''' m_uda decides whether the tint in m_dar is used.
    ''' </summary>
    Private m_uda As Boolean
    Private m_dar As CadDatiTinta
#End Region

#Region "Costruttori"

    Public Sub New()
        Me.New(String.Empty, -1, True, True)
    End Sub

    Friend Sub New(ByVal nome As String, ByVal ind As Integer, ByVal vis As Boolean, ByVal pro As Boolean)
        MyBase.New(nome, ind, vis, pro)
        m_uda = False
        m_dar = New CadDatiTinta(Me)
    End Sub

    ''' <summary>
    ''' The key names must match those in AddObjectData exactly, or reading saved data fails.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
        m_uda = info.GetBoolean("UsaDatiStileArea")
        m_dar = DirectCast(info.GetValue("DatiStileArea", GetType(CadDatiTinta)), CadDatiTinta)
    End Sub

    Protected Overrides Sub AddObjectData(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        ' ordine in ordine di definizione
        info.AddValue("UsaDatiStileArea", m_uda)
        info.AddValue("DatiStileArea", m_dar, GetType(CadDatiTinta))
    End Sub

#End Region

#Region "Proprietà"
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Friend Overrides ReadOnly Property StileTipo() As CadStile.TipologiaStile
        Get
            Return CadStile.TipologiaStile.Retino
        End Get
    End Property

#End Region

#Region "Funzioni"

    Friend Overrides Function Clone() As MideVan.CadStile
        ' MemberwiseClone copies the flag, but the tint would be shared with this style, so it is
        ' replaced with its own Clone and pointed at the copy.
        Dim nuovo As CadStileRetino = DirectCast(Me.MemberwiseClone(), CadStileRetino)
        ''aggiorniamo i riferimenti "stili", visto che sono oggetti da clonare a loro volta
        nuovo.m_dar = m_dar.Clone() : nuovo.m_dar.Stile = nuovo
        Return nuovo
    End Function

    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        'richiamo dell'equals della classe base nella gerarchia
        If Not MyBase.Equals(obj) Then Return False
        ' Reached only after the base comparison accepts obj; the guards keep the DirectCast from
        ' failing.
        If obj Is Nothing Then Return False
        If Not (TypeOf (obj) Is CadStileRetino) Then Return False

        Dim det As CadStileRetino = DirectCast(obj, CadStileRetino)
        If m_uda <> det.m_uda Then Return False
        If Not Object.Equals(m_dar, det.m_dar) Then Return False

        Return True
    End Function
#End Region

#Region "Proprietà"

    <Category("MideVan - Retino")> _
    <Description("Stabilisce se utilizzare lo stile riempimento.")> _
    <DefaultValue(False)> _
    Public Property UsaRiempimento() As Boolean
        Get
            Return m_uda
        End Get
        Set(ByVal value As Boolean)
            If m_uda <> value Then
                m_uda = value
                SegnalaStileCambiato()
            End If
        End Set
    End Property

    <Description("Stile riempimento.")> _
    <Category("MideVan - Retino")> _
    Public Property Riempimento() As CadDatiTinta
        Get
            Return m_dar
        End Get
        Set(ByVal value As CadDatiTinta)
            ' Assigning the same instance does nothing, and any other instance replaces the tint
            ' even when its data is equal. The value must not be Nothing because its Stile is set
            ' immediately.
            If Not System.Object.ReferenceEquals(m_dar, value) OrElse Not Object.Equals(m_dar, value) Then
                m_dar = value : m_dar.Stile = Me
                SegnalaStileCambiato()
            End If
        End Set
    End Property

#End Region

End Class
