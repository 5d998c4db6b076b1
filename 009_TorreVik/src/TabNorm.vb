''' <summary>
''' Categorie di sottosuolo e topografiche (NTC 2018, Tab. 3.2.II e 3.2.III), a consultazione.
''' </summary>
Public Class TabNorm
    Inherits System.Windows.Forms.Form

    Private ReadOnly m_lst As New ListView
    Private ReadOnly m_ok As New Button

    Public Sub New()
        Dim lc As String = g_dp.CodiceLingua
        Me.Text = lin_txt_("Categorie di sottosuolo e topografiche", "Subsoil and topographic categories", "Catégories de sous-sol et topographiques", lc)
        Me.ClientSize = New Size(720, 360)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        m_lst.View = View.Details
        m_lst.FullRowSelect = True
        m_lst.GridLines = True
        m_lst.SetBounds(8, 8, 704, 310)
        m_lst.Columns.Add(lin_txt_("Categoria", "Category", "Catégorie", lc), 70)
        m_lst.Columns.Add(lin_txt_("Caratteristiche", "Description", "Description", lc), 620)
        Dim righe As String()() = {
            New String() {"A", "Ammassi rocciosi affioranti o terreni molto rigidi, Vs > 800 m/s, eventuale strato superficiale alterato di spessore massimo 3 m."},
            New String() {"B", "Rocce tenere e depositi di terreni a grana grossa molto addensati o a grana fina molto consistenti, Vs,eq fra 360 e 800 m/s."},
            New String() {"C", "Depositi di terreni a grana grossa mediamente addensati o a grana fina mediamente consistenti (profondita' del substrato > 30 m), Vs,eq fra 180 e 360 m/s."},
            New String() {"D", "Depositi di terreni a grana grossa scarsamente addensati o a grana fina scarsamente consistenti (profondita' del substrato > 30 m), Vs,eq fra 100 e 180 m/s."},
            New String() {"E", "Terreni con caratteristiche e valori di velocita' equivalente riconducibili a C o D, con profondita' del substrato non superiore a 30 m."},
            New String() {"T1", "Superficie pianeggiante, pendii e rilievi isolati con inclinazione media i <= 15 gradi."},
            New String() {"T2", "Pendii con inclinazione media i > 15 gradi."},
            New String() {"T3", "Rilievi con larghezza in cresta molto minore che alla base e inclinazione media 15 <= i <= 30 gradi."},
            New String() {"T4", "Rilievi con larghezza in cresta molto minore che alla base e inclinazione media i > 30 gradi."}}
        For Each r As String() In righe
            m_lst.Items.Add(New ListViewItem(r))
        Next
        m_ok.Text = "OK"
        m_ok.DialogResult = DialogResult.OK
        m_ok.SetBounds(632, 326, 80, 26)
        Me.AcceptButton = m_ok
        Me.Controls.Add(m_lst)
        Me.Controls.Add(m_ok)
    End Sub
End Class
