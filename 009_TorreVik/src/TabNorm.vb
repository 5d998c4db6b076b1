''' <summary>
''' Categorie di sottosuolo e topografiche (NTC 2018, Tab. 3.2.II e 3.2.III), a consultazione.
''' </summary>
Public Class TabNorm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The parameterless form passes the subsoil and topographic table to the protected
    ''' constructor, with column widths 70 + 620 = 690 inside the list width 720 - 16 = 704.
    ''' </summary>
    Public Sub New()
        Me.New(lin_txt_("Categorie di sottosuolo e topografiche", "Subsoil and topographic categories", "Catégories de sous-sol et topographiques", g_dp.CodiceLingua),
               720, 360,
               {lin_txt_("Categoria", "Category", "Catégorie", g_dp.CodiceLingua), lin_txt_("Caratteristiche", "Description", "Description", g_dp.CodiceLingua)}, {70, 620},
               {
                New String() {"A", "Ammassi rocciosi affioranti o terreni molto rigidi, Vs > 800 m/s, eventuale strato superficiale alterato di spessore massimo 3 m."},
                New String() {"B", "Rocce tenere e depositi di terreni a grana grossa molto addensati o a grana fina molto consistenti, Vs,eq fra 360 e 800 m/s."},
                New String() {"C", "Depositi di terreni a grana grossa mediamente addensati o a grana fina mediamente consistenti (profondita' del substrato > 30 m), Vs,eq fra 180 e 360 m/s."},
                New String() {"D", "Depositi di terreni a grana grossa scarsamente addensati o a grana fina scarsamente consistenti (profondita' del substrato > 30 m), Vs,eq fra 100 e 180 m/s."},
                New String() {"E", "Terreni con caratteristiche e valori di velocita' equivalente riconducibili a C o D, con profondita' del substrato non superiore a 30 m."},
                New String() {"T1", "Superficie pianeggiante, pendii e rilievi isolati con inclinazione media i <= 15 gradi."},
                New String() {"T2", "Pendii con inclinazione media i > 15 gradi."},
                New String() {"T3", "Rilievi con larghezza in cresta molto minore che alla base e inclinazione media 15 <= i <= 30 gradi."},
                New String() {"T4", "Rilievi con larghezza in cresta molto minore che alla base e inclinazione media i > 30 gradi."}})
    End Sub

    ''' <summary>
    ''' Una tabella a consultazione di una norma: la lista con le colonne (nomi e larghezze) e le righe
    ''' date, e il pulsante OK sotto.
    ''' </summary>
    Protected Sub New(ByVal titolo As String, ByVal larghezza As Integer, ByVal altezza As Integer,
                      ByVal colonne As String(), ByVal larghezze As Integer(), ByVal righe As String()())
        Dim lst As New ListView
        Dim ok As New Button
        Me.Text = titolo
        Me.ClientSize = New Size(larghezza, altezza)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        lst.View = View.Details
        lst.FullRowSelect = True
        lst.GridLines = True
        ' The list keeps an 8 px margin on the left, right and top and leaves 42 px below it; at
        ' height 360 it ends at 318, and the button sits from 326 to 352.
        lst.SetBounds(8, 8, larghezza - 16, altezza - 50)
        ' Each column pairs colonne(i) with larghezze(i), so larghezze needs at least as many
        ' entries as colonne.
        For i As Integer = 0 To colonne.Length - 1
            lst.Columns.Add(colonne(i), larghezze(i))
        Next
        For Each r As String() In righe
            ' Each row array becomes one item: its first string is the item text, and the rest
            ' fill the following columns in order.
            lst.Items.Add(New ListViewItem(r))
        Next
        ok.Text = "OK"
        ' DialogResult OK closes a modal form without a click handler, and AcceptButton does the
        ' same when Enter is pressed.
        ok.DialogResult = DialogResult.OK
        ' The button is placed against the bottom-right corner: its right edge is at larghezza - 8
        ' and its bottom at altezza - 8.
        ok.SetBounds(larghezza - 88, altezza - 34, 80, 26)
        Me.AcceptButton = ok
        Me.Controls.Add(lst)
        Me.Controls.Add(ok)
    End Sub
End Class
