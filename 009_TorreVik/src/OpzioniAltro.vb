''' <summary>
''' Altre opzioni del disegno: assi, diagrammi sfumati, larghezza e distanza dei grafici delle
''' sollecitazioni. I valori passano alle variabili globali con OK.
''' </summary>
Public Class OpzioniAltro
    Inherits System.Windows.Forms.Form

    Private ReadOnly m_assi As New CheckBox
    Private ReadOnly m_grad As New CheckBox
    Private ReadOnly m_larg As New NumericUpDown
    Private ReadOnly m_dist As New NumericUpDown
    ''' <summary>
    ''' Only m_ok is WithEvents, because m_ok_Click is wired to it through Handles.
    ''' </summary>
    Private WithEvents m_ok As New Button
    Private ReadOnly m_ann As New Button

    Public Sub New()
        Dim lc As String = g_dp.CodiceLingua
        Me.Text = lin_txt_("Altre opzioni", "Other options", "Autres options", lc)
        Me.ClientSize = New Size(380, 170)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        m_assi.Text = lin_txt_("Disegna gli assi", "Draw the axes", "Dessiner les axes", lc)
        m_assi.Checked = tmp_dis_assi
        m_assi.SetBounds(12, 12, 356, 22)
        m_grad.Text = lin_txt_("Diagrammi con riempimento sfumato", "Diagrams with gradient fill", "Diagrammes avec remplissage dégradé", lc)
        m_grad.Checked = tmp_dis_grad
        m_grad.SetBounds(12, 38, 356, 22)
        Dim l1 As New Label With {.Text = lin_txt_("Larghezza grafici", "Chart width", "Largeur des graphiques", lc)}
        l1.SetBounds(12, 70, 200, 20)
        m_larg.SetBounds(260, 68, 108, 20)
        m_larg.Maximum = 10000 : m_larg.Minimum = 1 : m_larg.DecimalPlaces = 1
        ' The stored value is clamped to 1..10000 before it is assigned, because NumericUpDown
        ' throws when Value falls outside Minimum..Maximum. For example, a stored width of 0 shows
        ' as 1.
        m_larg.Value = CDec(Math.Min(Math.Max(opz_larg_grafici, 1), 10000))
        Dim l2 As New Label With {.Text = lin_txt_("Distanza grafici", "Chart spacing", "Distance des graphiques", lc)}
        l2.SetBounds(12, 98, 200, 20)
        m_dist.SetBounds(260, 96, 108, 20)
        m_dist.Maximum = 10000 : m_dist.Minimum = 0 : m_dist.DecimalPlaces = 1
        ' The same clamp applies here, with 0 allowed. A negative stored spacing shows as 0.
        m_dist.Value = CDec(Math.Min(Math.Max(opz_dist_grafici, 0), 10000))
        m_ok.Text = "OK"
        ' The OK button's DialogResult closes the form after its Click handler runs. The globals
        ' are written only in m_ok_Click, so Cancel or Escape leaves them unchanged.
        m_ok.DialogResult = DialogResult.OK
        m_ok.SetBounds(196, 134, 80, 26)
        m_ann.Text = lin_txt_("Annulla", "Cancel", "Annuler", lc)
        m_ann.DialogResult = DialogResult.Cancel
        m_ann.SetBounds(288, 134, 80, 26)
        Me.AcceptButton = m_ok
        Me.CancelButton = m_ann
        Me.Controls.AddRange(New Control() {m_assi, m_grad, l1, m_larg, l2, m_dist, m_ok, m_ann})
    End Sub

    Private Sub m_ok_Click(sender As Object, e As EventArgs) Handles m_ok.Click
        tmp_dis_assi = m_assi.Checked
        tmp_dis_grad = m_grad.Checked
        ' The Decimal values from the controls are converted back to Double. A clamped value is
        ' stored in its clamped form.
        opz_larg_grafici = CDbl(m_larg.Value)
        opz_dist_grafici = CDbl(m_dist.Value)
    End Sub
End Class
