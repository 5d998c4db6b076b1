Imports System.ComponentModel
Imports System.Windows.Forms

''' <summary>
''' Progress window: runs a task on a background worker as soon as it is shown, lists the
''' messages the task sends and writes them to a log file if one is given.
''' </summary>
Public Class FrmMsgEsecuzioneBgt
  Implements IMsgEsecuzione

  ''' <summary>The task: it sends its messages and errors through ies.</summary>
  Public Delegate Sub FunzioneAvvio(ByVal ies As IMsgEsecuzione)

  ''' <summary>When the window may be closed.</summary>
  Public Enum OpzioniChiusura
    ''' <summary>At any time, also while the task runs.</summary>
    SemprePossibile = 0
    ''' <summary>Only once the task has ended; its end is written as a last message.</summary>
    NonChiudibileConMsgFinale = 1
    ''' <summary>No close command: the window closes by itself when the task ends.</summary>
    NessunComando = 2
  End Enum

  ''' <summary>Message text and kind, handed from the worker to the window.</summary>
  Private Class InfoMessaggio
    Public ReadOnly Testo As String
    Public ReadOnly Tipo As Msg.TipoMessaggio
    Public Sub New(ByVal testo As String, ByVal tipo As Msg.TipoMessaggio)
      Me.Testo = testo
      Me.Tipo = tipo
    End Sub
  End Class

  ''' <summary>Listener handed to the task: passes messages and errors to the window's thread.</summary>
  Private Class Ascoltatore
    Implements IMsgAscoltatore, IErrAscoltatore
    Private ReadOnly m_bgw As BackgroundWorker
    Public Sub New(ByVal bgw As BackgroundWorker)
      m_bgw = bgw
    End Sub
    Public Sub Messaggio(ByVal testo As String, ByVal tipo As Msg.TipoMessaggio) Implements IMsgAscoltatore.Messaggio
      m_bgw.ReportProgress(0, New InfoMessaggio(testo, tipo))
    End Sub
    Public Sub Errore(ByVal testo As String, ByVal livello As Err.LivelloErrore) Implements IErrAscoltatore.Errore
      m_bgw.ReportProgress(0, New InfoMessaggio(testo, Msg.TipoMessaggio.Errore))
    End Sub
  End Class

  Private m_fun As FunzioneAvvio
  Private m_opc As OpzioniChiusura = OpzioniChiusura.SemprePossibile
  Private m_mos As Boolean = True
  Private m_log As String = String.Empty
  Private m_asc As Ascoltatore
  Private m_ese As Boolean

  Public Sub New()
    InitializeComponent()
    m_asc = New Ascoltatore(c_bgw)
  End Sub

  Public Property MsgFunzioneAvvio() As FunzioneAvvio
    Get
      Return m_fun
    End Get
    Set(ByVal value As FunzioneAvvio)
      m_fun = value
    End Set
  End Property

  Public Property MsgOpzioniChiusura() As OpzioniChiusura
    Get
      Return m_opc
    End Get
    Set(ByVal value As OpzioniChiusura)
      m_opc = value
    End Set
  End Property

  ''' <summary>Whether the messages are listed in the window.</summary>
  Public Property MsgMostraMessaggi() As Boolean
    Get
      Return m_mos
    End Get
    Set(ByVal value As Boolean)
      m_mos = value
    End Set
  End Property

  ''' <summary>Text file the messages are added to, one a line; empty for none.</summary>
  Public Property MsgFileLogTxt() As String
    Get
      Return m_log
    End Get
    Set(ByVal value As String)
      m_log = value
    End Set
  End Property

  Public ReadOnly Property MsgAscoltatore() As IMsgAscoltatore Implements IMsgEsecuzione.MsgAscoltatore
    Get
      Return m_asc
    End Get
  End Property

  Public ReadOnly Property ErrAscoltatore() As IErrAscoltatore Implements IMsgEsecuzione.ErrAscoltatore
    Get
      Return m_asc
    End Get
  End Property

  Protected Overrides Sub OnShown(ByVal e As EventArgs)
    MyBase.OnShown(e)
    c_lst.Visible = m_mos
    c_chi.Visible = m_opc <> OpzioniChiusura.NessunComando
    c_chi.Enabled = m_opc = OpzioniChiusura.SemprePossibile
    If m_fun Is Nothing Then
      Fine()
      Return
    End If
    m_ese = True
    c_bgw.RunWorkerAsync()
  End Sub

  Private Sub c_bgw_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles c_bgw.DoWork
    m_fun(Me)
  End Sub

  Private Sub c_bgw_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs) Handles c_bgw.ProgressChanged
    Dim im As InfoMessaggio = TryCast(e.UserState, InfoMessaggio)
    If im IsNot Nothing Then Scrivi(im.Testo, im.Tipo)
  End Sub

  Private Sub c_bgw_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles c_bgw.RunWorkerCompleted
    m_ese = False
    If e.Error IsNot Nothing Then Scrivi(e.Error.Message, Msg.TipoMessaggio.Errore)
    Fine()
  End Sub

  Private Sub Fine()
    If IsDisposed Then Return
    c_prg.Style = ProgressBarStyle.Continuous
    c_prg.Value = c_prg.Maximum
    Select Case m_opc
      Case OpzioniChiusura.NessunComando
        Close()
      Case OpzioniChiusura.NonChiudibileConMsgFinale
        Scrivi("Esecuzione terminata.", Msg.TipoMessaggio.Fine)
        c_chi.Enabled = True
      Case Else
        c_chi.Enabled = True
    End Select
  End Sub

  ''' <summary>Lists a message and adds it to the log file.</summary>
  Private Sub Scrivi(ByVal testo As String, ByVal tipo As Msg.TipoMessaggio)
    If IsDisposed Then Return
    If tipo = Msg.TipoMessaggio.Errore Then testo = "ERRORE: " & testo
    c_lst.Items.Add(testo)
    ' no scrolling while the job runs: under Mono a job's DoEvents takes the events the scroll waits for
    If Not m_ese Then c_lst.TopIndex = c_lst.Items.Count - 1
    If Not String.IsNullOrEmpty(m_log) Then
      Try
        IO.File.AppendAllText(m_log, testo & Environment.NewLine)
      Catch ex As IO.IOException
      Catch ex As UnauthorizedAccessException
      End Try
    End If
  End Sub

  Private Sub c_chi_Click(ByVal sender As Object, ByVal e As EventArgs) Handles c_chi.Click
    Close()
  End Sub

  Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
    If m_ese AndAlso m_opc <> OpzioniChiusura.SemprePossibile Then e.Cancel = True
    MyBase.OnFormClosing(e)
  End Sub
End Class
