''' <summary>
''' Modal dialog for editing a job's parameters, choosing whether to also save them to the "Custom"
''' folder, and resetting them to defaults. The parameters live in the embedded c_par control and
''' the checkbox in c_salcus, so the properties just pass values through to those controls. The
''' language code m_cl and the title m_titprg together decide the caption and labels. Set
''' CodiceLingua before InfoTitolo, because changing the language rewrites the caption without the
''' title.
''' </summary>
Public Class EstFrmParametri

  '''<summary>
  '''Titolo programma
  '''</summary>
  Private m_titprg As String

  '''<summary>
  '''Codice lingua
  '''</summary>
  Private m_cl As String

  '''<summary>
  '''Costruttore DEFAULT per la classe
  '''</summary>
  Public Sub New()
    MyBase.New()

    ' Chiamata richiesta da Progettazione Windows Form.
    InitializeComponent()

    m_titprg = "mideVan"
    ' m_cl is still Nothing here, so the comparison with "en" fails and, with forza False, the
    ' Italian texts set by the designer are left as they are.
    AggiornaLingua(False)
  End Sub

  '''<summary>
  '''Titolo del programma.
  '''</summary>
  <System.ComponentModel.Category("MideVan"), _
  System.ComponentModel.Description("Titolo del programma."), _
  System.ComponentModel.DefaultValue("mideVan")> _
  Public Property InfoTitolo() As String
    Get
      Return m_titprg
    End Get
    Set(ByVal value As String)
      m_titprg = value
      ' The comparison ignores case, so "EN" also gives English; any other code, including
      ' Nothing, gives the Italian caption.
      If String.Compare(m_cl, "en", True) = 0 Then
        Me.Text = "Parameters for " & m_titprg
      Else
        Me.Text = "Parametri per " & m_titprg
      End If
    End Set
  End Property

  '''<summary>
  '''Stabilisce se i parametri vanno salvati come predefiniti per i nuovi lavori nella cartella "Custom".
  '''</summary>
  <System.ComponentModel.Category("MideVan"), _
  System.ComponentModel.DefaultValue("mideVan"), _
  System.ComponentModel.Description("Stabilisce se i parametri vanno salvati come predefiniti per i nuovi lavori nella cartella ""Custom"".")> _
  Public Property InfoSalvaInCustom() As Boolean
    Get
      Return c_salcus.Checked
    End Get
    Set(ByVal value As Boolean)
      c_salcus.Checked = value
    End Set
  End Property

  ''' <summary>
  ''' Parametri del lavoro.
  ''' </summary>
  <System.ComponentModel.Browsable(False), _
  System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
  Public Property InfoParametri() As PrmParametri
    Get
      Return c_par.Parametri
    End Get
    Set(ByVal value As PrmParametri)
      c_par.Parametri = value
    End Set
  End Property

  '''<summary>
  '''Codice della lingua
  '''</summary>
  <System.ComponentModel.Browsable(False), _
  System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
  Public Property CodiceLingua() As String
    Get
      Return m_cl
    End Get
    Set(ByVal value As String)
      m_cl = value
      ' Forcing means that switching back from "en" to any other code restores the Italian texts,
      ' and both branches replace the caption built by InfoTitolo.
      AggiornaLingua(True)
    End Set
  End Property

  ''' <summary>
  ''' Without forza, only English is applied, because the Italian texts are already the designer's
  ''' defaults.
  ''' </summary>
  Friend Sub AggiornaLingua(ByVal forza As Boolean)
    If String.Compare(m_cl, "en", True) = 0 Then
      AggiornaLinguaEn()
    ElseIf forza Then
      AggiornaLinguaIt()
    End If
  End Sub

  Private Sub AggiornaLinguaIt()
    c_btnOK.Text = "    Accetta ed Esci"
    c_btnCancel.Text = "Annulla"
    c_reset.Text = "Reimposta"
    c_salcus.Text = "Salva nella cartella ""Custom"" per i nuovi lavori ed i nuovi elementi di questo lavoro premendo ""Accetta ed Esci"""

    Me.Text = "Parametri"
  End Sub

  Private Sub AggiornaLinguaEn()
    c_btnOK.Text = "    Apply and Close"
    c_btnCancel.Text = "Cancel"
    c_reset.Text = "Reset"
    c_salcus.Text = "Save in the ""Custom"" folder for new projects and for new elements of this project pressing ""Apply and Close"""

    Me.Text = "Parameters"
  End Sub

  Private Sub c_reset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_reset.Click
    ' The confirmation text is Italian whatever m_cl holds.
    Dim ris As DialogResult = MessageBox.Show("Tutti i parametri verranno impostati al loro valore di default." & Environment.NewLine & _
                                              "Si desidera procedere?", "Attenzione!", _
                                              MessageBoxButtons.OKCancel, MessageBoxIcon.Information)

    ' On Cancel, the parameters in c_par stay unchanged.
    If ris = DialogResult.OK Then c_par.Reimposta()
  End Sub

  Private Sub c_btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_btnOK.Click
    ' Setting DialogResult before closing makes ShowDialog return OK to the caller.
    Me.DialogResult = DialogResult.OK
    Me.Close()
  End Sub

  Private Sub c_btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_btnCancel.Click
    Me.DialogResult = DialogResult.Cancel
    Me.Close()
  End Sub
End Class
