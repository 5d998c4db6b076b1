' Routes the edits, double-clicks and checkbox changes from the form's node-table and load-case
' rows into the shared NA1_32_sol(1) data. Each text box's KeyDown and LostFocus handlers pass the
' box to TbKeyDown or TbValuta. Enter commits through TbValuta, Escape reverts through
' TbRipristina, and leaving the box also commits. TbValuta and TbRipristina find the box by
' identity in the per-row control arrays. They then use that row's index label, whose text is a
' 1-based number, to address element number-minus-one of the solution arrays. Double-clicking an
' index label adds or removes a node and then redraws, and a checkbox change sets the active flag
' of the matching case, while NA1_34_disattivaclick = 1 makes all of these routines return without
' acting.
Imports System.Math
Imports System
Imports p_genPar.Costanti_EC3
Imports na101.VarBan.VarieBanali
Partial Public Class NA1_00_sollecitazioni
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each text box handler only casts the sender and forwards it, so all commit logic lives in
    ''' TbValuta and all key handling in TbKeyDown. The cast assumes the handled control is a
    ''' TextBox.
    ''' </summary>
    Private Sub c_nomesbalzo02_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_nomesbalzo02.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    ''' <summary>
    ''' KeyDown goes to TbKeyDown, which reacts only to Enter and Escape. Other keys reach the box
    ''' as usual because e.Handled is never set.
    ''' </summary>
    Private Sub c_nomesbalzo03_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_nomesbalzo03.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_nomesbalzo03_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_nomesbalzo03.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    Private Sub c_nomesbalzo04_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_nomesbalzo04.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_nomesbalzo04_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_nomesbalzo04.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    Private Sub c_nomesbalzo05_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_nomesbalzo05.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_nomesbalzo05_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_nomesbalzo05.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    Private Sub c_nomesbalzo06_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_nomesbalzo06.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_nomesbalzo06_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_nomesbalzo06.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    Private Sub c_nomesbalzo07_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_nomesbalzo07.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_nomesbalzo07_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_nomesbalzo07.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    ''' <summary>
    ''' The same KeyDown/LostFocus pair is repeated for every row of this column and for the two
    ''' beam columns below. Only the control named in Handles differs.
    ''' </summary>
    Private Sub c_nomeraccordo00_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_nomeraccordo00.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_nomeraccordo00_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_nomeraccordo00.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    Private Sub c_nomeraccordo01_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_nomeraccordo01.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_nomeraccordo01_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_nomeraccordo01.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    Private Sub c_nomeraccordo02_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_nomeraccordo02.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_nomeraccordo02_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_nomeraccordo02.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    Private Sub c_nomeraccordo03_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_nomeraccordo03.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_nomeraccordo03_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_nomeraccordo03.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    Private Sub c_nomeraccordo04_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_nomeraccordo04.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_nomeraccordo04_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_nomeraccordo04.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    Private Sub c_nomeraccordo05_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_nomeraccordo05.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_nomeraccordo05_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_nomeraccordo05.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    Private Sub c_nomeraccordo06_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_nomeraccordo06.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_nomeraccordo06_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_nomeraccordo06.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    Private Sub c_nomeraccordo07_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_nomeraccordo07.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_nomeraccordo07_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_nomeraccordo07.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    ''' <summary>
    ''' These boxes are matched in TbValuta against cnometraveSx_. The stored value they edit is
    ''' nomtrvSX_3d.
    ''' </summary>
    Private Sub c_nometraveSX_00_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_nometraveSX_00.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_nometraveSX_00_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_nometraveSX_00.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    Private Sub c_nometraveSX_01_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_nometraveSX_01.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_nometraveSX_01_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_nometraveSX_01.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    Private Sub c_nometraveSX_02_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_nometraveSX_02.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_nometraveSX_02_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_nometraveSX_02.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    Private Sub c_nometraveSX_03_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_nometraveSX_03.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_nometraveSX_03_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_nometraveSX_03.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    Private Sub c_nometraveSX_04_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_nometraveSX_04.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_nometraveSX_04_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_nometraveSX_04.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    Private Sub c_nometraveSX_05_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_nometraveSX_05.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_nometraveSX_05_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_nometraveSX_05.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    Private Sub c_nometraveSX_06_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_nometraveSX_06.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_nometraveSX_06_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_nometraveSX_06.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    Private Sub c_nometraveSX_07_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_nometraveSX_07.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_nometraveSX_07_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_nometraveSX_07.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    ''' <summary>
    ''' These boxes are matched in TbValuta against cnometraveDx_. The stored value they edit is
    ''' nomtrvDX_3d.
    ''' </summary>
    Private Sub c_nometraveDX_00_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_nometraveDX_00.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_nometraveDX_00_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_nometraveDX_00.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    Private Sub c_nometraveDX_01_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_nometraveDX_01.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_nometraveDX_01_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_nometraveDX_01.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    Private Sub c_nometraveDX_02_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_nometraveDX_02.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_nometraveDX_02_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_nometraveDX_02.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    Private Sub c_nometraveDX_03_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_nometraveDX_03.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_nometraveDX_03_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_nometraveDX_03.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    Private Sub c_nometraveDX_04_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_nometraveDX_04.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_nometraveDX_04_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_nometraveDX_04.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    Private Sub c_nometraveDX_05_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_nometraveDX_05.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_nometraveDX_05_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_nometraveDX_05.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    Private Sub c_nometraveDX_06_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_nometraveDX_06.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_nometraveDX_06_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_nometraveDX_06.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    Private Sub c_nometraveDX_07_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_nometraveDX_07.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_nometraveDX_07_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_nometraveDX_07.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub

    ''' <summary>
    ''' Double-clicking a row's index label adds or removes a node at that row. LBdoubleClick
    ''' chooses which one from the text of bt_agg_elim_c.
    ''' </summary>
    Private Sub c_indicenodo00_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_indicenodo00.DoubleClick
        Dim lb As Label = sender
        LBdoubleClick(lb)
    End Sub
    Private Sub c_indicenodo01_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_indicenodo01.DoubleClick
        Dim lb As Label = sender
        LBdoubleClick(lb)
    End Sub
    Private Sub c_indicenodo02_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_indicenodo02.DoubleClick
        Dim lb As Label = sender
        LBdoubleClick(lb)
    End Sub
    Private Sub c_indicenodo03_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_indicenodo03.DoubleClick
        Dim lb As Label = sender
        LBdoubleClick(lb)
    End Sub
    Private Sub c_indicenodo04_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_indicenodo04.DoubleClick
        Dim lb As Label = sender
        LBdoubleClick(lb)
    End Sub
    Private Sub c_indicenodo05_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_indicenodo05.DoubleClick
        Dim lb As Label = sender
        LBdoubleClick(lb)
    End Sub
    Private Sub c_indicenodo06_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_indicenodo06.DoubleClick
        Dim lb As Label = sender
        LBdoubleClick(lb)
    End Sub
    Private Sub c_indicenodo07_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_indicenodo07.DoubleClick
        Dim lb As Label = sender
        LBdoubleClick(lb)
    End Sub

    ''' <summary>
    ''' CheckedChanged also fires when code sets Checked. CKChanged filters those calls out through
    ''' NA1_34_disattivaclick and CanSelect.
    ''' </summary>
    Private Sub c_casiSel00_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_casisel00.CheckedChanged
        Dim ck As CheckBox = sender
        CKChanged(ck)
    End Sub
    Private Sub c_casisel01_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_casisel01.CheckedChanged
        Dim ck As CheckBox = sender
        CKChanged(ck)
    End Sub
    Private Sub c_casisel02_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_casisel02.CheckedChanged
        Dim ck As CheckBox = sender
        CKChanged(ck)
    End Sub
    Private Sub c_casisel03_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_casisel03.CheckedChanged
        Dim ck As CheckBox = sender
        CKChanged(ck)
    End Sub
    Private Sub c_casisel04_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_casisel04.CheckedChanged
        Dim ck As CheckBox = sender
        CKChanged(ck)
    End Sub
    Private Sub c_casisel05_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_casisel05.CheckedChanged
        Dim ck As CheckBox = sender
        CKChanged(ck)
    End Sub
    Private Sub c_casisel06_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_casisel06.CheckedChanged
        Dim ck As CheckBox = sender
        CKChanged(ck)
    End Sub
    Private Sub c_casisel07_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_casisel07.CheckedChanged
        Dim ck As CheckBox = sender
        CKChanged(ck)
    End Sub

    ''' <summary>
    ''' Since leaving the box also calls TbValuta, pressing Enter and then moving focus evaluates
    ''' the same text twice.
    ''' </summary>
    Sub TbKeyDown(ByVal Tb As TextBox, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            TbValuta(Tb)
        ElseIf e.KeyCode = Keys.Escape Then
            ' Escape puts the stored value back into the box. Any text not yet committed by Enter
            ' or LostFocus is lost.
            TbRipristina(Tb)
        End If
    End Sub
    Sub TbValuta(ByVal Tb As TextBox)
        ' The guard skips read-only or disabled boxes and any call made while
        ' NA1_34_disattivaclick is 1. VB's Or evaluates all three operands, not just until the
        ' first true one.
        If NA1_34_disattivaclick = 1 Or Tb.ReadOnly = True Or Tb.Enabled = False Then Exit Sub
        Dim idep As Integer, inodo As Integer, controllo As Integer
        Dim controlloDouble As Double
        Dim valore As Double, CamporeciNumero As Integer
        Dim soltro As Integer = 0

        ' Val reads only the leading numeric part of the text, always with a period as decimal
        ' separator. For example "12.5 m" gives 12.5, while empty or non-numeric text such as
        ' "abc" gives 0.
        controlloDouble = Val(Tb.Text)
        ' The integer used by the name fields rounds the Val result to the nearest integer, with
        ' ties going to even. So "7.6" becomes 8, "2.5" becomes 2 and "3.5" becomes 4.
        CamporeciNumero = (Val(Tb.Text))
        idep = 0
        ' Only the deltaX box uses the Double value. Setting soltro = 1 here makes the row loop
        ' exit on its first pass, so no row array is searched.
        If Tb Is tb_sol_deltaX_ass_valore_c Then
            assegnaconcontrollo(NA1_31_sol_deltaX_ass_valore, controlloDouble, controllo) : soltro = 1
        End If
        ' Rows are scanned in order and the first array holding Tb by reference wins. A box found
        ' in no array, or only in rows at or beyond PANN_NODI_NRORIGHE, leaves the data untouched.
        For inodo = 0 To PANN_NODI_NRORIGHE - 1
            ' The soltro test at the top stops the scan on the pass after a match, so each call
            ' writes at most one element.
            If soltro = 1 Then Exit For
            If Tb Is Me.cnomenodo_(inodo) Then
                ' The index label text is 1-based, so a row whose label shows "15" writes element
                ' 14. The label, not the row position inodo, selects the element.
                idep = CInt(Me.cindicenodo_(inodo).Text) - 1
                ' assegnaconcontrollo receives the target element, the rounded value and
                ' controllo. TbValuta does not look at controllo afterwards.
                assegnaconcontrollo(NA1_32_sol(1).nomnod_3d(idep), CamporeciNumero, controllo) : soltro = 1
            ElseIf Tb Is Me.cnomearcareccio_(inodo) Then
                idep = CInt(Me.cindicenodo_(inodo).Text) - 1
                assegnaconcontrollo(NA1_32_sol(1).nomarc_3d(idep), CamporeciNumero, controllo) : soltro = 1

            ElseIf Tb Is Me.cnomesbalzo_(inodo) Then
                idep = CInt(Me.cindicenodo_(inodo).Text) - 1
                assegnaconcontrollo(NA1_32_sol(1).nomsba_3d(idep), CamporeciNumero, controllo) : soltro = 1

            ElseIf Tb Is Me.cnomeraccordo_(inodo) Then
                idep = CInt(Me.cindicenodo_(inodo).Text) - 1
                assegnaconcontrollo(NA1_32_sol(1).nomrac_3d(idep), CamporeciNumero, controllo) : soltro = 1
            ElseIf Tb Is Me.cnometraveSx_(inodo) Then
                idep = CInt(Me.cindicenodo_(inodo).Text) - 1
                assegnaconcontrollo(NA1_32_sol(1).nomtrvSX_3d(idep), CamporeciNumero, controllo) : soltro = 1
            ElseIf Tb Is Me.cnometraveDx_(inodo) Then
                idep = CInt(Me.cindicenodo_(inodo).Text) - 1
                assegnaconcontrollo(NA1_32_sol(1).nomtrvDX_3d(idep), CamporeciNumero, controllo) : soltro = 1
            End If
        Next
    End Sub
    ''' <summary>
    ''' Double-click handler logic. It finds the label's row by identity, turns its 1-based text
    ''' into the node position and applies an add or a removal there.
    ''' </summary>
    Sub LBdoubleClick(ByVal Lb As Label)
        Dim soltro As Integer = 0
        Dim idep As Integer, inodo As Integer, controllo As Integer
        Dim valore As Double
        For inodo = 0 To PANN_NODI_NRORIGHE - 1
            If soltro = 1 Then Exit For
            If Lb Is Me.cindicenodo_(inodo) Then
                idep = CInt(Me.cindicenodo_(inodo).Text) - 1
                ' Button text "A" selects adding a node at idep, with six zero arguments. Any
                ' other text selects removal.
                If Me.bt_agg_elim_c.Text = "A" Then
                    ' When controllo comes back 0 the method leaves at once, so
                    ' NA1_11_pnn_geometria is not called and the table is not redrawn.
                    NA1_50_aggiungi_nodo_3d(idep, 0, 0, 0, 0, 0, 0, controllo) : If controllo = 0 Then Exit Sub
                Else
                    NA1_50_elimina_nodo_3d(idep, controllo) : If controllo = 0 Then Exit Sub
                End If
                ' Redraws with argument -1, but only after the add or remove returns a nonzero
                ' controllo. soltro then ends the scan.
                NA1_11_pnn_geometria(-1) : soltro = 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Does the reverse of TbValuta. It uses the same lookup of box and element, but writes the
    ''' stored data into the text instead of the text into the data.
    ''' </summary>
    Sub TbRipristina(ByVal Tb As TextBox)
        If NA1_34_disattivaclick = 1 Or Tb.ReadOnly = True Or Tb.Enabled = False Then Exit Sub
        Dim inodo As Integer, soltro As Integer = 0, idep As Integer
        ' Setting the flag before touching Text makes TbValuta, TbRipristina and CKChanged return
        ' at once while the text is rewritten. The flag is cleared only at the end of this method.
        NA1_34_disattivaclick = 1
        If Tb Is tb_sol_deltaX_ass_valore_c Then
            ' The stored Double is turned into text with the invariant culture's format. It is read
            ' back later with Val.
            Tb.Text = NA1_31_sol_deltaX_ass_valore.ToString(System.Globalization.CultureInfo.InvariantCulture) : soltro = 1
        End If

        ' Same row scan as in TbValuta, stopping on the pass after the first box that matches.
        For inodo = 0 To PANN_NODI_NRORIGHE - 1
            If soltro = 1 Then Exit For
            If Tb Is Me.cnomenodo_(inodo) Then
                ' The index label gives the 1-based node number, so label "3" reads element 2. The
                ' element is put into Text through VB's implicit conversion to String.
                idep = CInt(Me.cindicenodo_(inodo).Text) - 1
                Tb.Text = NA1_32_sol(1).nomnod_3d(idep) : soltro = 1
            ElseIf Tb Is Me.cnomearcareccio_(inodo) Then
                idep = CInt(Me.cindicenodo_(inodo).Text) - 1
                Tb.Text = NA1_32_sol(1).nomarc_3d(idep) : soltro = 1

            ElseIf Tb Is Me.cnomesbalzo_(inodo) Then
                idep = CInt(Me.cindicenodo_(inodo).Text) - 1
                Tb.Text = NA1_32_sol(1).nomsba_3d(idep) : soltro = 1
            ElseIf Tb Is Me.cnomeraccordo_(inodo) Then
                idep = CInt(Me.cindicenodo_(inodo).Text) - 1
                Tb.Text = NA1_32_sol(1).nomrac_3d(idep) : soltro = 1
            ElseIf Tb Is Me.cnometraveSx_(inodo) Then
                idep = CInt(Me.cindicenodo_(inodo).Text) - 1
                Tb.Text = NA1_32_sol(1).nomtrvSX_3d(idep) : soltro = 1
            ElseIf Tb Is Me.cnometraveDx_(inodo) Then
                idep = CInt(Me.cindicenodo_(inodo).Text) - 1
                Tb.Text = NA1_32_sol(1).nomtrvDX_3d(idep) : soltro = 1
            End If
        Next
        ' Clearing the flag here lets the other handlers act again. Code that calls TbRipristina
        ' must not rely on the flag keeping an earlier value of 1, because it always ends at 0.
        NA1_34_disattivaclick = 0
    End Sub
    ''' <summary>
    ''' Finds the changed checkbox's row and stores its Checked state as an integer in
    ''' cas_attivo_3d. The element number comes from that row's case index label.
    ''' </summary>
    Sub CKChanged(ByVal ck As CheckBox)
        ' CanSelect is False while the form or a parent is hidden or disabled. Checkbox changes
        ' made in that state are not stored.
        If NA1_34_disattivaclick = 1 Or Me.CanSelect = False Then Exit Sub
        Dim icas As Integer, icask As Integer
        icask = 0
        ' A Do...Loop Until runs its body once before testing. So row 0's label is read even when
        ' PANN_CASI_NRORIGHE is 0 or less.
        Do
            ' The case number comes from the row's index label and is 1-based like the node
            ' labels. It is converted on every scanned row before the identity check, so each
            ' label up to the match must hold a number.
            icas = CInt(Me.ccasindice_(icask).Text) - 1
            If ck Is Me.ccasisel_(icask) Then
                ' For example, a row whose label shows "3", when checked, updates element 2 of
                ' cas_attivo_3d with the integer form of True.
                NA1_32_sol(1).cas_attivo_3d(icas) = InteroDaBooleano_(Me.ccasisel_(icask).Checked)
                ' The loop exits after the first match. A checkbox found in no row of ccasisel_
                ' leaves every flag unchanged once icask passes the last row.
                Exit Do
            End If
            icask = icask + 1
        Loop Until icask > PANN_CASI_NRORIGHE - 1
    End Sub
End Class
