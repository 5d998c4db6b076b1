''' <summary>
''' Impostazioni rapide di vincoli e calcolo (macro): ogni casella scelta viene applicata dal
''' chiamante quando il dialogo si chiude con OK.
''' </summary>
Public Class MacroImp
    Inherits System.Windows.Forms.Form

    Private ReadOnly m_cb1 As New CheckBox
    Private ReadOnly m_cb2 As New CheckBox
    Private ReadOnly m_cb3 As New CheckBox
    Private ReadOnly m_ok As New Button
    Private ReadOnly m_ann As New Button

    ''' <summary>Un solo vincolo, attivo, a quota 0.</summary>
    Public ReadOnly Property cb1 As Boolean
        Get
            Return m_cb1.Checked
        End Get
    End Property
    ''' <summary>Spinta a riposo (K0).</summary>
    Public ReadOnly Property cb2 As Boolean
        Get
            Return m_cb2.Checked
        End Get
    End Property
    ''' <summary>Fondazione bloccata: niente scorrimento ne' rotazione del vincolo.</summary>
    Public ReadOnly Property cb3 As Boolean
        Get
            Return m_cb3.Checked
        End Get
    End Property

    Public Sub New()
        Dim lc As String = g_dp.CodiceLingua
        Me.Text = lin_txt_("Impostazioni rapide", "Quick settings", "Réglages rapides", lc)
        Me.ClientSize = New Size(380, 150)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        m_cb1.Text = lin_txt_("Un vincolo a quota 0", "One constraint at level 0", "Un appui au niveau 0", lc)
        m_cb2.Text = lin_txt_("Spinta a riposo (K0)", "At-rest earth pressure (K0)", "Poussée au repos (K0)", lc)
        m_cb3.Text = lin_txt_("Fondazione bloccata", "Fixed foundation", "Fondation bloquée", lc)
        m_cb1.SetBounds(12, 12, 356, 22)
        m_cb2.SetBounds(12, 40, 356, 22)
        m_cb3.SetBounds(12, 68, 356, 22)
        m_ok.Text = "OK"
        m_ok.DialogResult = DialogResult.OK
        m_ok.SetBounds(196, 112, 80, 26)
        m_ann.Text = lin_txt_("Annulla", "Cancel", "Annuler", lc)
        m_ann.DialogResult = DialogResult.Cancel
        m_ann.SetBounds(288, 112, 80, 26)
        Me.AcceptButton = m_ok
        Me.CancelButton = m_ann
        Me.Controls.AddRange(New Control() {m_cb1, m_cb2, m_cb3, m_ok, m_ann})
    End Sub
End Class
