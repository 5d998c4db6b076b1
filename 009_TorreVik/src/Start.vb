''' <summary>
''' Finestra di benvenuto mostrata all'avvio finche' nella cartella custom manca st_MC.txt;
''' con "Non mostrare piu'" il file viene creato e la finestra non compare piu'.
''' </summary>
Public Class Start
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The label and the check box are created with the form and only configured in the
    ''' constructor; the text wraps inside the fixed bounds set below.
    ''' </summary>
    Private ReadOnly m_txt As New Label
    Private ReadOnly m_non As New CheckBox
    ''' <summary>
    ''' WithEvents lets the Handles clause below attach m_ok_Click, and the button's DialogResult
    ''' closes the dialog after that handler runs.
    ''' </summary>
    Private WithEvents m_ok As New Button

    Public Sub New()
        ' Read once so every lin_txt_ call gets the same language code, passed after the Italian,
        ' English and French variants.
        Dim lc As String = g_dp.CodiceLingua
        Me.Text = g_dp.TitoloProg
        Me.ClientSize = New Size(420, 170)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        m_txt.Text = lin_txt_("Benvenuto in " & g_dp.TitoloProg & "." & vbCrLf & vbCrLf &
                              "Per iniziare: File > Nuovo, poi Macro > Creazione automatica tipo muro e terreno; " &
                              "Calcolo > Avvio analisi esegue le verifiche.",
                              "Welcome to " & g_dp.TitoloProg & "." & vbCrLf & vbCrLf &
                              "To begin: File > New, then Macro > automatic wall type and ground; " &
                              "Calculation > Start analysis runs the checks.",
                              "Bienvenue dans " & g_dp.TitoloProg & "." & vbCrLf & vbCrLf &
                              "Pour commencer : Fichier > Nouveau, puis Macro > type de mur et terrain automatiques ; " &
                              "Calcul > Lancer l'analyse effectue les vérifications.", lc)
        m_txt.SetBounds(12, 12, 396, 100)
        m_non.Text = lin_txt_("Non mostrare piu'", "Do not show again", "Ne plus afficher", lc)
        m_non.SetBounds(12, 132, 250, 22)
        m_ok.Text = "OK"
        m_ok.DialogResult = DialogResult.OK
        m_ok.SetBounds(328, 130, 80, 26)
        Me.AcceptButton = m_ok
        Me.Controls.AddRange(New Control() {m_txt, m_non, m_ok})
    End Sub

    Private Sub m_ok_Click(sender As Object, e As EventArgs) Handles m_ok.Click
        ' With the box unchecked nothing is written, so the window is shown again at the next
        ' start.
        If Not m_non.Checked Then Exit Sub
        Try
            ' The file's content is the program title; WriteAllText replaces any existing file,
            ' and any failure is swallowed by the empty Catch.
            System.IO.File.WriteAllText(System.IO.Path.Combine(g_dp.DirCustom(), "st_MC.txt"), g_dp.TitoloProg)
        Catch ex As Exception
            ' cartella custom non scrivibile: la finestra ricompare al prossimo avvio
        End Try
    End Sub
End Class
