' Keeps five groups of form controls in step with five checkboxes: each cb_N enables or disables
' its dati_N and tb_N and recolours the first two tab pages of tb_N. Every checkbox change reruns
' one shared routine that recomputes all five groups from the current check states, so the order
' of clicks does not matter. The constructor builds the designer controls and then passes the form
' to a font-scaling helper.
Imports MideVan.UMis

Public Class MacroFer

    Private Sub AggiornaCheck()

        ' Light grey (240,240,240), fully opaque, painted on tab pages of a disabled group so they
        ' look inactive; enabled groups get plain white.
        Dim coltabdisab As Color = Color.FromArgb(255, 240, 240, 240)

        ' The same pattern repeats for groups 1 to 5; each reads only its own checkbox, so one
        ' group's state never affects another.
        If cb_1.Checked Then
            dati_1.Enabled = True
            tb_1.Enabled = True
            ' Only pages 0 and 1 are recoloured, so tb_1 must hold at least two tab pages or this
            ' line throws.
            tb_1.TabPages.Item(0).BackColor = Color.White
            tb_1.TabPages.Item(1).BackColor = Color.White
        Else
            dati_1.Enabled = False
            tb_1.Enabled = False
            tb_1.TabPages.Item(0).BackColor = coltabdisab
            tb_1.TabPages.Item(1).BackColor = coltabdisab
        End If

        If cb_2.Checked Then
            dati_2.Enabled = True
            tb_2.Enabled = True
            tb_2.TabPages.Item(0).BackColor = Color.White
            tb_2.TabPages.Item(1).BackColor = Color.White
        Else
            dati_2.Enabled = False
            tb_2.Enabled = False
            tb_2.TabPages.Item(0).BackColor = coltabdisab
            tb_2.TabPages.Item(1).BackColor = coltabdisab
        End If

        If cb_3.Checked Then
            dati_3.Enabled = True
            tb_3.Enabled = True
            tb_3.TabPages.Item(0).BackColor = Color.White
            tb_3.TabPages.Item(1).BackColor = Color.White
        Else
            dati_3.Enabled = False
            tb_3.Enabled = False
            tb_3.TabPages.Item(0).BackColor = coltabdisab
            tb_3.TabPages.Item(1).BackColor = coltabdisab
        End If

        If cb_4.Checked Then
            dati_4.Enabled = True
            tb_4.Enabled = True
            tb_4.TabPages.Item(0).BackColor = Color.White
            tb_4.TabPages.Item(1).BackColor = Color.White
        Else
            dati_4.Enabled = False
            tb_4.Enabled = False
            tb_4.TabPages.Item(0).BackColor = coltabdisab
            tb_4.TabPages.Item(1).BackColor = coltabdisab
        End If

        If cb_5.Checked Then
            dati_5.Enabled = True
            tb_5.Enabled = True
            tb_5.TabPages.Item(0).BackColor = Color.White
            tb_5.TabPages.Item(1).BackColor = Color.White
        Else
            dati_5.Enabled = False
            tb_5.Enabled = False
            tb_5.TabPages.Item(0).BackColor = coltabdisab
            tb_5.TabPages.Item(1).BackColor = coltabdisab
        End If

    End Sub

    ''' <summary>
    ''' All five handlers do the same full refresh rather than updating one group.
    ''' </summary>
    Private Sub cb_1_CheckedChanged(sender As Object, e As EventArgs) Handles cb_1.CheckedChanged
        AggiornaCheck()
    End Sub


    Private Sub cb_2_CheckedChanged(sender As Object, e As EventArgs) Handles cb_2.CheckedChanged
        AggiornaCheck()
    End Sub

    Private Sub cb_3_CheckedChanged(sender As Object, e As EventArgs) Handles cb_3.CheckedChanged
        AggiornaCheck()
    End Sub

    Private Sub cb_4_CheckedChanged(sender As Object, e As EventArgs) Handles cb_4.CheckedChanged
        AggiornaCheck()
    End Sub

    Private Sub cb_5_CheckedChanged(sender As Object, e As EventArgs) Handles cb_5.CheckedChanged
        AggiornaCheck()
    End Sub

    Public Sub New()


        InitializeComponent()
        ' Runs after InitializeComponent so that the controls handed over with Me already exist.
        MideVan.WGui.ScalaFontDpi(Me, 96)

    End Sub


End Class
