Imports System.Drawing
Imports System.Globalization
Imports System.Windows.Forms

''' <summary>
''' The parameter editor placed on a program's parameter window: the menus and submenus of
''' gp2_dt on the left, the parameters of the chosen submenu on the right. Each change is checked
''' against the parameter's limits and written into gp2_dt; a parameter is enabled only while the
''' yes/no parameter it depends on is on. The window accepts with gp2_accettato = 1.
''' </summary>
Public Class FinPar
    Inherits UserControl

    ''' <summary>
    ''' Only submenu nodes get a Tag (their gp1_menu), and that Tag is how albero_AfterSelect tells
    ''' them apart from menu nodes. HideSelection False keeps the chosen submenu highlighted while
    ''' focus is in an editor.
    ''' </summary>
    Private ReadOnly albero As New TreeView With {.Dock = DockStyle.Left, .Width = 200, .HideSelection = False}
    Private ReadOnly griglia As New TableLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True, .ColumnCount = 2}
    Private ReadOnly nota As New Label With {.Dock = DockStyle.Bottom, .AutoSize = False, .Height = 40}
    ' editor of each parameter shown, by "I12" / "D3"
    Private ReadOnly editori As New Dictionary(Of String, Control)

    ''' <summary>
    ''' The grid is added before the note and the tree, so it is docked last and fills only the
    ''' space the left tree and the bottom note leave. The 70/30 columns split descriptions from
    ''' editors.
    ''' </summary>
    Public Sub New()
        griglia.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 70))
        griglia.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 30))
        Controls.Add(griglia)
        Controls.Add(nota)
        Controls.Add(albero)
        AddHandler albero.AfterSelect, AddressOf albero_AfterSelect
    End Sub

    ''' <summary>
    ''' Builds the tree of gp2_dt and shows submenu men1 of menu men0. ritorno is 0 when that
    ''' submenu does not exist. A new editing session starts: gp2_accettato goes back to 0.
    ''' </summary>
    Public Sub costruisciTutto(ByVal men0 As Integer, ByVal men1 As Integer, ByRef ritorno As Integer)
        Dim nodo0 As TreeNode
        Dim scelto As TreeNode = Nothing

        ' Both outputs are reset before anything else, so a call that finds no submenu still
        ' returns 0 and still starts a new session with gp2_accettato at 0.
        ritorno = 0
        gp2_accettato = 0
        ' The tree is rebuilt from scratch on each call, so it always reflects the current gp2_dt.
        albero.Nodes.Clear()
        For Each m0 As gp1_menu In gp2_dt.menu0
            nodo0 = albero.Nodes.Add(m0.nome)
            ' Submenus are matched to menus by men0, so a submenu whose menu is not in menu0 never
            ' appears.
            For Each m1 As gp1_menu In gp2_dt.menu1.FindAll(Function(m) m.men0 = m0.men0)
                Dim nodo1 As TreeNode = nodo0.Nodes.Add(m1.nome)
                nodo1.Tag = m1
                nodo1.ToolTipText = m1.descrizione
                If m1.men0 = men0 AndAlso m1.men1 = men1 Then scelto = nodo1
            Next
        Next
        ' When no submenu matches, the tree stays built but the grid keeps whatever it showed
        ' before.
        If scelto Is Nothing Then Exit Sub
        albero.ExpandAll()
        albero.SelectedNode = scelto
        mostraSottomenu(scelto.Tag)
        ritorno = 1
    End Sub

    Private Sub albero_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs)
        ' Menu nodes have no Tag, so selecting one leaves the grid as it is.
        If e.Node.Tag IsNot Nothing Then mostraSottomenu(e.Node.Tag)
    End Sub

    Private Sub mostraSottomenu(ByVal m1 As gp1_menu)
        Dim editore As Control

        ' Layout is suspended while rows are added, then resumed once at the end.
        griglia.SuspendLayout()
        griglia.Controls.Clear()
        griglia.RowStyles.Clear()
        ' Clearing the map limits aggiornaDipendenze to the editors of the submenu now shown.
        editori.Clear()
        griglia.RowCount = 0
        For Each voce As gp1_voce In gp2_dt.voci.FindAll(Function(v) v.men0 = m1.men0 AndAlso v.men1 = m1.men1)
            editore = creaEditore(voce)
            ' The key joins type and index because integers and doubles use separate index ranges:
            ' integer 12 and double 12 become "I12" and "D12".
            editori(voce.tipoDato & voce.indice) = editore
            griglia.RowCount += 1
            ' Width is capped at 400 and height 0 leaves it unlimited, so long descriptions wrap
            ' instead of widening the column.
            griglia.Controls.Add(New Label With {.Text = voce.descrizione, .AutoSize = True, .MaximumSize = New Size(400, 0)}, 0, griglia.RowCount - 1)
            griglia.Controls.Add(editore, 1, griglia.RowCount - 1)
        Next
        nota.Text = m1.nota
        griglia.ResumeLayout()
        ' This runs once every editor exists, so each dependent editor starts with the right
        ' Enabled state.
        aggiornaDipendenze()
    End Sub

    Private Function creaEditore(ByVal voce As gp1_voce) As Control
        Dim editore As Control

        ' A yes/no value is stored as 1 or 0 as soon as the box changes. Dependencies are
        ' refreshed at once, so dependent editors switch immediately.
        If voce.tipoDato = "I" AndAlso voce.tipo = 3 Then
            Dim casella As New CheckBox With {.Checked = gp2_dt.VuteI(voce.indice) <> 0}
            AddHandler casella.CheckedChanged, Sub()
                                                    gp2_dt.VuteI(voce.indice) = If(casella.Checked, 1, 0)
                                                    aggiornaDipendenze()
                                                End Sub
            editore = casella
        ElseIf voce.tipoDato = "I" AndAlso voce.tipo = 1 Then
            ' The colour is stored in Win32 form, read and written through ColorTranslator.
            Dim colore As New Button With {.BackColor = ColorTranslator.FromWin32(gp2_dt.VuteI(voce.indice)), .FlatStyle = FlatStyle.Flat}
            AddHandler colore.Click, Sub()
                                         ' The dialog opens on the current colour. Only OK writes
                                         ' to gp2_dt; Cancel changes nothing.
                                         Using dlg As New ColorDialog With {.Color = colore.BackColor, .FullOpen = True}
                                             If dlg.ShowDialog(Me) = DialogResult.OK Then
                                                 colore.BackColor = dlg.Color
                                                 gp2_dt.VuteI(voce.indice) = ColorTranslator.ToWin32(dlg.Color)
                                             End If
                                         End Using
                                     End Sub
            editore = colore
        Else
            ' Every other kind of value, including doubles, is edited as text.
            Dim testo As New TextBox With {.Text = valoreTesto(voce)}
            ' The check runs when focus leaves the box. A refused value shows the limits and puts
            ' the stored value back, so gp2_dt never takes it.
            AddHandler testo.Validating, Sub(s, e)
                                             If Not assegnaValore(voce, testo.Text) Then
                                                 MsgBox(limitiTesto(voce), MsgBoxStyle.Exclamation, voce.descrizione)
                                                 testo.Text = valoreTesto(voce)
                                             End If
                                         End Sub
            editore = testo
        End If
        ' The Tag links the editor back to its parameter; aggiornaDipendenze relies on it.
        editore.Tag = voce
        Return editore
    End Function

    Private Function valoreTesto(ByVal voce As gp1_voce) As String
        ' Invariant culture always shows a '.' decimal point, which assegnaValore parses back.
        If voce.tipoDato = "I" Then Return gp2_dt.VuteI(voce.indice).ToString(CultureInfo.InvariantCulture)
        Return gp2_dt.VuteD(voce.indice).ToString(CultureInfo.InvariantCulture)
    End Function

    Private Function limitiTesto(ByVal voce As gp1_voce) As String
        ' Only the limits that are checked are listed. With min 1 and max 20 the text is "Valore
        ' non ammesso. Minimo: 1. Massimo: 20."
        Dim testo As String = "Valore non ammesso."
        If voce.controlloMin = 1 Then testo &= " Minimo: " & voce.valoreMin & "."
        If voce.controlloMax = 1 Then testo &= " Massimo: " & voce.valoreMax & "."
        Return testo
    End Function

    ''' <summary>Writes testo into gp2_dt when it is a number within the parameter's limits.</summary>
    Private Function assegnaValore(ByVal voce As gp1_voce, ByVal testo As String) As Boolean
        Dim valore As Double

        ' A comma is taken as the decimal point, so "0,35" becomes 0.35. Empty or non-numeric text
        ' fails here.
        If Not Double.TryParse(Trim(testo).Replace(","c, "."c), NumberStyles.Float, CultureInfo.InvariantCulture, valore) Then Return False
        ' An integer must be whole: "8.0" passes as 8, "8.5" is refused.
        If voce.tipoDato = "I" AndAlso valore <> Math.Truncate(valore) Then Return False
        ' The limits are inclusive: with min 1 and max 20, 1 and 20 pass, while 0 and 21 are
        ' refused.
        If voce.controlloMin = 1 AndAlso valore < voce.valoreMin Then Return False
        If voce.controlloMax = 1 AndAlso valore > voce.valoreMax Then Return False
        If voce.tipoDato = "I" Then
            gp2_dt.VuteI(voce.indice) = CInt(valore)
        Else
            gp2_dt.VuteD(voce.indice) = valore
        End If
        Return True
    End Function

    Private Sub aggiornaDipendenze()
        For Each editore As Control In editori.Values
            Dim voce As gp1_voce = editore.Tag
            ' dipendeDa always names an integer value. Because the test reads gp2_dt and not an
            ' editor, the controlling yes/no can sit in another submenu. Editors with -1 are never
            ' touched.
            If voce.dipendeDa >= 0 Then editore.Enabled = gp2_dt.VuteI(voce.dipendeDa) <> 0
        Next
    End Sub

End Class
