''' <summary>
''' A run of report text with its own optional style.
''' </summary>
Public Class RelTesto
  Private m_tes As String
  Private m_sti As RelStileTes
  Public Sub New()
    Me.New(String.Empty)
  End Sub
  Public Sub New(ByVal testo As String)
    m_tes = testo
  End Sub
  Public Sub New(ByVal testo As String, ByVal stile As RelStileTes)
    m_tes = testo
    m_sti = stile
  End Sub
  Public Property Testo() As String
    Get
      Return m_tes
    End Get
    Set(ByVal value As String)
      m_tes = value
    End Set
  End Property
  ''' <summary>
  ''' Nothing until StileCrea: the text then follows the standard style.
  ''' </summary>
  Public Property Stile() As RelStileTes
    Get
      Return m_sti
    End Get
    Set(ByVal value As RelStileTes)
      m_sti = value
    End Set
  End Property
  ''' <summary>
  ''' Gives the text a style of its own to set; an existing one is kept.
  ''' </summary>
  Public Sub StileCrea()
    If m_sti Is Nothing Then m_sti = New RelStileTes
  End Sub
End Class
