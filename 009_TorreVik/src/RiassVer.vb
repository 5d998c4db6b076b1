''' <summary>
''' Shows a summary of checks in this window's own web browser, copies that page to the clipboard,
''' and can flash the matching table on the main form. The main form comes in through FormPrincipale
''' and only the highlight button uses it, so it must be set before that button is clicked. Texts
''' follow g_dp.CodiceLingua at construction and on each later AggiornaLingua call.
''' </summary>
Public Class RiassVer
    Private m_eventoff As Boolean = True
    Private m_prc As Principale

    Public Property FormPrincipale() As Principale
        Get
            Return m_prc
        End Get
        Set(ByVal Value As Principale)
            m_prc = Value
        End Set
    End Property

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        ' Hiding instead of closing keeps the instance and its contents so it can be shown again.
        Me.Visible = False
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        m_prc.TabControl1.SelectedTab = m_prc.TabPage10

        m_prc.TabPage10.ScrollControlIntoView(m_prc.WebBrowser1)
        m_prc.WebBrowser1.Focus()

        ' Each colour change is followed by DoEvents so the page repaints before the 300 ms sleep
        ' blocks the UI thread; the blink lasts about 0.9 s and ends on white.
        m_prc.WebBrowser1.Document.BackColor = Color.LightGreen
        System.Windows.Forms.Application.DoEvents()
        System.Threading.Thread.Sleep(300)
        m_prc.WebBrowser1.Document.BackColor = Color.LightYellow
        System.Windows.Forms.Application.DoEvents()
        System.Threading.Thread.Sleep(300)
        m_prc.WebBrowser1.Document.BackColor = Color.LightGreen
        System.Windows.Forms.Application.DoEvents()
        System.Threading.Thread.Sleep(300)
        m_prc.WebBrowser1.Document.BackColor = Color.White
    End Sub

    Public Sub New()
        InitializeComponent()
        MideVan.WGui.ScalaFontDpi(Me, 96)
        ' Passing False keeps the designer texts unless the language is English or French.
        AggiornaLingua(False)
    End Sub

    Public Sub AggiornaLingua(ByVal forza As Boolean)

        ' The comparison ignores case, so "EN" or "Fr" also match; any other code switches to
        ' Italian only when forza is True.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            AggiornaLinguaEn()
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            AggiornaLinguaFr()
        ElseIf forza Then
            AggiornaLinguaIt()
        End If

    End Sub

    Private Sub AggiornaLinguaIt()
        lb_riassver.Text = "Riassunto verifiche" & vbNewLine & "...eseguire l'analisi..."

        ToolStripButton3.ToolTipText = "chiudi"
        ToolStripButton1.ToolTipText = "evidenzia tabella su Principale"
        ToolStripButton2.ToolTipText = "copia in memoria..."

        Me.Text = "Tabella Riassunto Verifiche"
    End Sub

    Private Sub AggiornaLinguaEn()
        lb_riassver.Text = "Summary of checks" & vbNewLine & "...run the analysis..."

        ToolStripButton3.ToolTipText = "close"
        ToolStripButton1.ToolTipText = "highlight the table on Main Window"
        ToolStripButton2.ToolTipText = "copy in memory..."

        Me.Text = "Summary of checks "
    End Sub

    Private Sub AggiornaLinguaFr()

        lb_riassver.Text = "Résumé des vérifications" & vbNewLine & "...lancer le calcul..."

        ToolStripButton3.ToolTipText = "fermer"
        ToolStripButton1.ToolTipText = "mettre en évidence le tableau dans la Fenêtre Principale"
        ToolStripButton2.ToolTipText = "copie en mémoire..."

        Me.Text = "Résumé des vérifications "

    End Sub


    Private Sub TrackBar1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar1.ValueChanged
        ' The division yields a Double, so a value of 75 gives opacity 0.75.
        Me.Opacity = TrackBar1.Value / 100
    End Sub

    Private Sub ControllaVerifiche()

    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Dim parametro_nothing As Object = ""

        ' Nothing can be copied until the browser holds a document.
        If WebBrowser1.Document Is Nothing Then Return

        ' Copy acts on the current selection, so selecting everything first makes it take the
        ' whole page.
        WebBrowser1.Document.ExecCommand("SelectAll", False, parametro_nothing)

        'copy selection to clipboard
        WebBrowser1.Document.ExecCommand("Copy", False, parametro_nothing)
        WebBrowser1.Document.ExecCommand("Refresh", False, parametro_nothing)
    End Sub
End Class
