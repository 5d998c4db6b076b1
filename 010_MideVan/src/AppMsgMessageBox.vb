Imports System.ComponentModel
Imports System.Windows.Forms

''' <summary>
''' Shows errors and messages in a message box. A form holds it as a component.
''' </summary>
Public Class AppMsgMessageBox
  Inherits Component
  Implements IErrAscoltatore, IMsgAscoltatore

  Private m_tit As String = String.Empty

  Public Sub New()
  End Sub

  ''' <summary>
  ''' When a container is given, the component is added to it, so the form disposes it together with
  ''' its other components.
  ''' </summary>
  Public Sub New(ByVal container As IContainer)
    Me.New()
    If container IsNot Nothing Then container.Add(Me)
  End Sub

  ''' <summary>Caption of the message boxes; empty takes the program's title.</summary>
  Public Property Titolo() As String
    Get
      Return m_tit
    End Get
    Set(ByVal value As String)
      m_tit = value
    End Set
  End Property

  ''' <summary>
  ''' Both message methods use this caption. It falls back to Application.ProductName whenever
  ''' Titolo is null or empty.
  ''' </summary>
  Private ReadOnly Property TitoloBox() As String
    Get
      If String.IsNullOrEmpty(m_tit) Then Return Application.ProductName
      Return m_tit
    End Get
  End Property

  ''' <summary>
  ''' Only the Bloccante level gets the error icon; every other level is shown with the warning
  ''' icon.
  ''' </summary>
  Public Sub Errore(ByVal testo As String, ByVal livello As Err.LivelloErrore) Implements IErrAscoltatore.Errore
    Dim ico As MessageBoxIcon = If(livello = Err.LivelloErrore.Bloccante, MessageBoxIcon.Error, MessageBoxIcon.Warning)
    MessageBox.Show(testo, TitoloBox, MessageBoxButtons.OK, ico)
  End Sub

  ''' <summary>
  ''' Errore maps to the error icon and Attenzione to the warning icon; any other value, named or
  ''' not, shows the information icon.
  ''' </summary>
  Public Sub Messaggio(ByVal testo As String, ByVal tipo As Msg.TipoMessaggio) Implements IMsgAscoltatore.Messaggio
    Dim ico As MessageBoxIcon
    Select Case tipo
      Case Msg.TipoMessaggio.Errore
        ico = MessageBoxIcon.Error
      Case Msg.TipoMessaggio.Attenzione
        ico = MessageBoxIcon.Warning
      Case Else
        ico = MessageBoxIcon.Information
    End Select
    MessageBox.Show(testo, TitoloBox, MessageBoxButtons.OK, ico)
  End Sub
End Class
