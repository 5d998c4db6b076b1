''' <summary>
''' Coefficienti di combinazione psi delle azioni variabili (NTC 2018, Tab. 2.5.I), a consultazione.
''' </summary>
Public Class TabNor_psi
    Inherits System.Windows.Forms.Form

    Private ReadOnly m_lst As New ListView
    Private ReadOnly m_ok As New Button

    Public Sub New()
        Dim lc As String = g_dp.CodiceLingua
        Me.Text = lin_txt_("Coefficienti di combinazione (NTC 2018, Tab. 2.5.I)", "Combination factors (NTC 2018, Tab. 2.5.I)", "Coefficients de combinaison (NTC 2018, Tab. 2.5.I)", lc)
        Me.ClientSize = New Size(640, 330)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        m_lst.View = View.Details
        m_lst.FullRowSelect = True
        m_lst.GridLines = True
        m_lst.SetBounds(8, 8, 624, 280)
        m_lst.Columns.Add(lin_txt_("Categoria/Azione variabile", "Category/Variable action", "Catégorie/Action variable", lc), 440)
        m_lst.Columns.Add("psi0", 60)
        m_lst.Columns.Add("psi1", 60)
        m_lst.Columns.Add("psi2", 60)
        Dim righe As String()() = {
            New String() {"A - Ambienti ad uso residenziale", "0.7", "0.5", "0.3"},
            New String() {"B - Uffici", "0.7", "0.5", "0.3"},
            New String() {"C - Ambienti suscettibili di affollamento", "0.7", "0.7", "0.6"},
            New String() {"D - Ambienti ad uso commerciale", "0.7", "0.7", "0.6"},
            New String() {"E - Aree per immagazzinamento, uso commerciale e industriale", "1.0", "0.9", "0.8"},
            New String() {"F - Rimesse, parcheggi (veicoli <= 30 kN)", "0.7", "0.7", "0.6"},
            New String() {"G - Aree per traffico (30 kN < veicoli <= 160 kN)", "0.7", "0.5", "0.3"},
            New String() {"H - Coperture", "0.0", "0.0", "0.0"},
            New String() {"Vento", "0.6", "0.2", "0.0"},
            New String() {"Neve (quota <= 1000 m s.l.m.)", "0.5", "0.2", "0.0"},
            New String() {"Neve (quota > 1000 m s.l.m.)", "0.7", "0.5", "0.2"},
            New String() {"Variazioni termiche", "0.6", "0.5", "0.0"}}
        For Each r As String() In righe
            m_lst.Items.Add(New ListViewItem(r))
        Next
        m_ok.Text = "OK"
        m_ok.DialogResult = DialogResult.OK
        m_ok.SetBounds(552, 296, 80, 26)
        Me.AcceptButton = m_ok
        Me.Controls.Add(m_lst)
        Me.Controls.Add(m_ok)
    End Sub
End Class
