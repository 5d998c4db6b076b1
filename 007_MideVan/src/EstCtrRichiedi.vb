''' <summary>
''' Richiesta al produttore di un codice di attivazione (EstCtrRichiediCod) o di una password
''' (EstCtrRichiediPwd): chi usa il programma scrive i suoi dati, e "Invia" prepara un messaggio di
''' posta con essi nel programma di posta del sistema; poi segnala ISMailSend.
''' </summary>
Public MustInherit Class EstCtrRichiesta
  Inherits UserControl

  ''' <summary>
  ''' Segnala che il messaggio di richiesta e' stato preparato.
  ''' </summary>
  Public Event ISMailSend As EventHandler

  Private m_titolo As String
  Private ReadOnly m_lbl As New Label
  Private ReadOnly m_nome As New TextBox
  Private ReadOnly m_mail As New TextBox
  Private ReadOnly m_note As New TextBox
  Private WithEvents m_invia As New Button

  Protected Sub New(ByVal testo As String)
    Dim tab As New TableLayoutPanel
    tab.Dock = DockStyle.Fill
    tab.ColumnCount = 2
    tab.ColumnStyles.Add(New ColumnStyle(SizeType.AutoSize))
    tab.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
    m_lbl.Text = testo
    m_lbl.AutoSize = True
    m_lbl.Dock = DockStyle.Fill
    tab.Controls.Add(m_lbl, 0, 0)
    tab.SetColumnSpan(m_lbl, 2)
    AggiungiRiga(tab, "Nome e societa'", m_nome, 1)
    AggiungiRiga(tab, "E-mail", m_mail, 2)
    m_note.Multiline = True
    m_note.Height = 60
    AggiungiRiga(tab, "Note", m_note, 3)
    m_invia.Text = "Invia"
    m_invia.AutoSize = True
    tab.Controls.Add(m_invia, 1, 4)
    Controls.Add(tab)
  End Sub

  Private Shared Sub AggiungiRiga(ByVal tab As TableLayoutPanel, ByVal nome As String, ByVal ctl As Control, ByVal riga As Integer)
    Dim l As New Label
    l.Text = nome
    l.AutoSize = True
    ctl.Dock = DockStyle.Fill
    tab.Controls.Add(l, 0, riga)
    tab.Controls.Add(ctl, 1, riga)
  End Sub

  ''' <summary>
  ''' Titolo del programma.
  ''' </summary>
  Public Property InfoTitolo() As String
    Get
      Return m_titolo
    End Get
    Set(ByVal value As String)
      m_titolo = value
    End Set
  End Property

  ''' <summary>
  ''' Oggetto del messaggio di richiesta.
  ''' </summary>
  Protected MustOverride ReadOnly Property Oggetto() As String

  Private Sub m_invia_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_invia.Click
    Dim corpo As String = String.Format("Programma: {0}{1}Nome: {2}{1}E-mail: {3}{1}{4}", m_titolo, vbCrLf, m_nome.Text, m_mail.Text, m_note.Text)
    Try
      System.Diagnostics.Process.Start("mailto:?subject=" & Uri.EscapeDataString(Oggetto & " - " & m_titolo) &
                                       "&body=" & Uri.EscapeDataString(corpo))
    Catch ex As Exception
      MessageBox.Show(ex.Message, m_titolo, MessageBoxButtons.OK, MessageBoxIcon.Error)
      Exit Sub
    End Try
    RaiseEvent ISMailSend(Me, EventArgs.Empty)
  End Sub

End Class

''' <summary>
''' Richiesta del codice di attivazione.
''' </summary>
Public Class EstCtrRichiediCod
  Inherits EstCtrRichiesta

  Public Sub New()
    MyBase.New("Il programma non e' attivato. Per richiedere il codice di attivazione scrivere i propri dati e premere ""Invia"".")
  End Sub

  Protected Overrides ReadOnly Property Oggetto() As String
    Get
      Return "Richiesta codice di attivazione"
    End Get
  End Property
End Class

''' <summary>
''' Richiesta della password.
''' </summary>
Public Class EstCtrRichiediPwd
  Inherits EstCtrRichiesta

  Public Sub New()
    MyBase.New("Per richiedere la password scrivere i propri dati e premere ""Invia"".")
  End Sub

  Protected Overrides ReadOnly Property Oggetto() As String
    Get
      Return "Richiesta password"
    End Get
  End Property
End Class
