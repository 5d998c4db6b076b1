' Shows the joint's plate, gusset, rib, bolt and weld values on a panel of text boxes and lets the
' user edit them, keeping shared NA1_31_/NA1_32_ variables and controls in step.
' NA1_10_pnn2_variabili_giunto copies the stored values into the controls. Each text box's KeyDown
' and LostFocus handlers send it to TbKeyDown or TbValuta, which parse the text back into the
' matching variable and, when a change is reported, refill the panel, run the geometric checks and
' redraw. Escape restores a box through TbRipristina; buttons collapse or expand the group boxes
' and check boxes show or hide them. While NA1_34_disattivaclick is 1, edits and visibility
' toggles are ignored, and the mouse routines pan, zoom and track real coordinates on the drawing.
Option Explicit On

Imports na101.VarBan

Partial Public Class NA1_00_principale
    Inherits System.Windows.Forms.Form

#Region "routines varie procedure piani"


    ''' <summary>
    ''' Every box is rewritten from the stored variables, so after any single edit the whole panel,
    ''' including the lock states, reflects current data. Numeric values are multiplied by scala_pn,
    ''' which is 1 here, and converted implicitly to text.
    ''' </summary>
    Sub NA1_10_pnn2_variabili_giunto()
		Dim scala_pn As Double = 1
		'----trasferisci la variabili
		'   fazzoletti
		faz_spe_c.Text = NA1_31_faz_spe * scala_pn
		faz_rientr_c.Text = NA1_31_faz_rientr * scala_pn
		faz_lung_c.Text = NA1_31_faz_lung * scala_pn
		faz_alt_c.Text = NA1_31_faz_alt * scala_pn
		' Inclination is copied without scala_pn, as TbRipristina also does, unlike the length
		' fields.
		faz_incl_c.Text = NA1_31_faz_incl
		'   piastra
		pia_spe_c.Text = NA1_31_pia_spe * scala_pn
		pia_larg_c.Text = NA1_31_pia_larg * scala_pn
		pia_alt_c.Text = NA1_31_pia_alt * scala_pn
		'   nervature
		nerv_spe_c.Text = NA1_31_nerv_spe * scala_pn
		' The stored rib count is used directly as the combo index, so it must lie within the
		' combo's item range or the SelectedIndex setter throws.
		cmb_nerv_num_c.SelectedIndex = NA1_31_nerv_num
		'   bulloni
		CB_for_auto_c.Checked = VarieBanali.BooleanoDaIntero_(NA1_31_bul_forauto)
		' The displayed hole diameter is read through NA1_50_bul_foro_(-1), while TbValuta stores
		' edits in NA1_31_bul_foro and TbRipristina restores from that variable.
		bul_foro_c.Text = NA1_50_bul_foro_(-1) * scala_pn
		' With the automatic-hole flag at 1 the box is read-only, and because TbValuta and
		' TbRipristina both return at once for read-only boxes, the user cannot override the
		' value.
		If NA1_31_bul_forauto = 1 Then
			bul_foro_c.ReadOnly = True
		Else
			bul_foro_c.ReadOnly = False
		End If
		' The bolt type number also serves as the combo index.
		cmb_bul_dati_c.SelectedIndex = NA1_32_bul_dati.tipo
		'   se e' un bullone standard non rendere modificabili i rispettivi textbox
		Dim nonmodificabile As Boolean
		' Types below 22 lock the diameter, area, esse and name boxes: tipo 5 gives read-only
		' boxes, while tipo 22 or above leaves them editable.
		If NA1_32_bul_dati.tipo < 22 Then
			nonmodificabile = True
		Else
			nonmodificabile = False
		End If
		bul_diam_c.ReadOnly = nonmodificabile
		bul_ares_c.ReadOnly = nonmodificabile
		bul_esse_c.ReadOnly = nonmodificabile
		bul_nome_c.ReadOnly = nonmodificabile

		' Display goes through the accessor methods with argument -1, while edits in TbValuta are
		' written to the A_ fields of NA1_32_bul_dati.
		bul_diam_c.Text = NA1_32_bul_dati.dianom_(-1)
		bul_ares_c.Text = NA1_32_bul_dati.Ares_(-1)
		bul_esse_c.Text = NA1_32_bul_dati.Esse_(-1)
		bul_nome_c.Text = NA1_32_bul_dati.nome_(-1)
		bul_e1_c.Text = NA1_31_bul_e1 * scala_pn
		bul_e2_c.Text = NA1_31_bul_e2 * scala_pn
		'   saldature
		sald_a1_c.Text = NA1_31_sald_lato1 * scala_pn
		sald_a2_c.Text = NA1_31_sald_lato2 * scala_pn
		sald_s_c.Text = NA1_31_sald_s * scala_pn
	End Sub

	''' <summary>
	''' Each editable box has this same pair of handlers. Adding a field needs both handlers plus a
	''' branch in TbValuta, TbRipristina and NA1_10_pnn2_variabili_giunto.
	''' </summary>
	Private Sub faz_spe_c_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) _
	Handles faz_spe_c.KeyDown
		TbKeyDown(CType(sender, TextBox), e)
	End Sub

	Private Sub faz_spe_c_LostFocus(sender As Object, e As System.EventArgs) _
	Handles faz_spe_c.LostFocus
		TbValuta(CType(sender, TextBox))
	End Sub

	Private Sub faz_rientr_c_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) _
	Handles faz_rientr_c.KeyDown
		TbKeyDown(CType(sender, TextBox), e)
	End Sub

	Private Sub faz_rientr_c_LostFocus(sender As Object, e As System.EventArgs) _
	Handles faz_rientr_c.LostFocus
		TbValuta(CType(sender, TextBox))
	End Sub

	Private Sub faz_lung_c_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) _
	Handles faz_lung_c.KeyDown
		TbKeyDown(CType(sender, TextBox), e)
	End Sub

	Private Sub faz_lung_c_LostFocus(sender As Object, e As System.EventArgs) _
	Handles faz_lung_c.LostFocus
		TbValuta(CType(sender, TextBox))
	End Sub

	Private Sub faz_alt_c_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) _
	Handles faz_alt_c.KeyDown
		TbKeyDown(CType(sender, TextBox), e)
	End Sub

	Private Sub faz_alt_c_LostFocus(sender As Object, e As System.EventArgs) _
	Handles faz_alt_c.LostFocus
		TbValuta(CType(sender, TextBox))
	End Sub

	Private Sub faz_incl_c_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) _
	Handles faz_incl_c.KeyDown
		TbKeyDown(CType(sender, TextBox), e)
	End Sub

	Private Sub faz_incl_c_LostFocus(sender As Object, e As System.EventArgs) _
	Handles faz_incl_c.LostFocus
		TbValuta(CType(sender, TextBox))
	End Sub

	Private Sub pia_spe_c_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) _
	Handles pia_spe_c.KeyDown
		TbKeyDown(CType(sender, TextBox), e)
	End Sub

	Private Sub pia_spe_c_LostFocus(sender As Object, e As System.EventArgs) _
	Handles pia_spe_c.LostFocus
		TbValuta(CType(sender, TextBox))
	End Sub

	Private Sub pia_larg_c_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) _
	Handles pia_larg_c.KeyDown
		TbKeyDown(CType(sender, TextBox), e)
	End Sub

	Private Sub pia_larg_c_LostFocus(sender As Object, e As System.EventArgs) _
	Handles pia_larg_c.LostFocus
		TbValuta(CType(sender, TextBox))
	End Sub

	Private Sub pia_alt_c_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) _
	Handles pia_alt_c.KeyDown
		TbKeyDown(CType(sender, TextBox), e)
	End Sub

	Private Sub pia_alt_c_LostFocus(sender As Object, e As System.EventArgs) _
	Handles pia_alt_c.LostFocus
		TbValuta(CType(sender, TextBox))
	End Sub

	Private Sub nerv_spe_c_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) _
	Handles nerv_spe_c.KeyDown
		TbKeyDown(CType(sender, TextBox), e)
	End Sub

	Private Sub nerv_spe_c_LostFocus(sender As Object, e As System.EventArgs) _
	Handles nerv_spe_c.LostFocus
		TbValuta(CType(sender, TextBox))
	End Sub

	Private Sub bul_foro_c_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) _
	Handles bul_foro_c.KeyDown
		TbKeyDown(CType(sender, TextBox), e)
	End Sub

	Private Sub bul_foro_c_LostFocus(sender As Object, e As System.EventArgs) _
	Handles bul_foro_c.LostFocus
		TbValuta(CType(sender, TextBox))
	End Sub

	Private Sub bul_diam_c_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) _
	Handles bul_diam_c.KeyDown
		TbKeyDown(CType(sender, TextBox), e)
	End Sub

	Private Sub bul_diam_c_LostFocus(sender As Object, e As System.EventArgs) _
	Handles bul_diam_c.LostFocus
		TbValuta(CType(sender, TextBox))
	End Sub

	Private Sub bul_ares_c_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) _
	Handles bul_ares_c.KeyDown
		TbKeyDown(CType(sender, TextBox), e)
	End Sub

	Private Sub bul_ares_c_LostFocus(sender As Object, e As System.EventArgs) _
	Handles bul_ares_c.LostFocus
		TbValuta(CType(sender, TextBox))
	End Sub

	Private Sub bul_esse_c_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) _
	Handles bul_esse_c.KeyDown
		TbKeyDown(CType(sender, TextBox), e)
	End Sub

	Private Sub bul_esse_c_LostFocus(sender As Object, e As System.EventArgs) _
	Handles bul_esse_c.LostFocus
		TbValuta(CType(sender, TextBox))
	End Sub

	Private Sub bul_nome_c_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) _
	Handles bul_nome_c.KeyDown
		TbKeyDown(CType(sender, TextBox), e)
	End Sub

	Private Sub bul_nome_c_LostFocus(sender As Object, e As System.EventArgs) _
	Handles bul_nome_c.LostFocus
		TbValuta(CType(sender, TextBox))
	End Sub

	Private Sub bul_e1_c_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) _
	Handles bul_e1_c.KeyDown
		TbKeyDown(CType(sender, TextBox), e)
	End Sub

	Private Sub bul_e1_c_LostFocus(sender As Object, e As System.EventArgs) _
	Handles bul_e1_c.LostFocus
		TbValuta(CType(sender, TextBox))
	End Sub

	Private Sub bul_e2_c_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) _
	Handles bul_e2_c.KeyDown
		TbKeyDown(CType(sender, TextBox), e)
	End Sub

	Private Sub bul_e2_c_LostFocus(sender As Object, e As System.EventArgs) _
	Handles bul_e2_c.LostFocus
		TbValuta(CType(sender, TextBox))
	End Sub

	Private Sub sald_a1_c_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) _
	Handles sald_a1_c.KeyDown
		TbKeyDown(CType(sender, TextBox), e)
	End Sub

	Private Sub sald_a1_c_LostFocus(sender As Object, e As System.EventArgs) _
	Handles sald_a1_c.LostFocus
		TbValuta(CType(sender, TextBox))
	End Sub

	Private Sub sald_a2_c_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) _
	Handles sald_a2_c.KeyDown
		TbKeyDown(CType(sender, TextBox), e)
	End Sub

	Private Sub sald_a2_c_LostFocus(sender As Object, e As System.EventArgs) _
	Handles sald_a2_c.LostFocus
		TbValuta(CType(sender, TextBox))
	End Sub

	Private Sub sald_s_c_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) _
	Handles sald_s_c.KeyDown
		TbKeyDown(CType(sender, TextBox), e)
	End Sub

	Private Sub sald_s_c_LostFocus(sender As Object, e As System.EventArgs) _
	Handles sald_s_c.LostFocus
		TbValuta(CType(sender, TextBox))
	End Sub

	Private Sub Bt_profili_c_Click(sender As Object, e As System.EventArgs) _
	Handles Bt_profili_c.Click
		' The number passed is the expanded height for that group, used by cambia_altezza when it
		' reopens the group.
		cambia_altezza(GB_profili_c, Bt_profili_c, 304)
	End Sub

	Private Sub Bt_fazzoletti_c_Click(sender As Object, e As System.EventArgs) _
	Handles Bt_fazzoletti_c.Click
		cambia_altezza(GB_fazzoletti_c, Bt_fazzoletti_c, 154)
	End Sub

	Private Sub Bt_piastra_c_Click(sender As Object, e As System.EventArgs) _
	Handles Bt_piastra_c.Click
		cambia_altezza(GB_piastra_c, Bt_piastra_c, 170)
	End Sub

	Private Sub Bt_nervature_c_Click(sender As Object, e As System.EventArgs) _
	Handles Bt_nervature_c.Click
		cambia_altezza(GB_nervature_c, Bt_nervature_c, 67)
	End Sub

	Private Sub Bt_bulloni_c_Click(sender As Object, e As System.EventArgs) _
	Handles Bt_bulloni_c.Click
		cambia_altezza(GB_bulloni_c, Bt_bulloni_c, 255)
	End Sub

	Private Sub Bt_saldature_c_Click(sender As Object, e As System.EventArgs) _
	Handles Bt_saldature_c.Click
		cambia_altezza(GB_saldature_c, Bt_saldature_c, 195)
	End Sub

	Private Sub Bt_contr_geometria_c_Click(sender As Object, e As System.EventArgs) _
	Handles Bt_contr_geometria_c.Click
		cambia_altezza(GB_contr_geometria_c, Bt_contr_geometria_c, 300)
	End Sub

	''' <summary>
	''' Enter commits the text and Escape reverts it; every other key is left to the text box.
	''' </summary>
	Public Sub TbKeyDown(ByVal Tb As TextBox, ByVal e As System.Windows.Forms.KeyEventArgs)
		If e.KeyCode = Keys.Enter Then
			TbValuta(Tb)
		ElseIf e.KeyCode = Keys.Escape Then
			TbRipristina(Tb)
		End If
	End Sub

	''' <summary>
	''' Val reads only the leading numeric part and always uses a period as the decimal separator,
	''' so "12.5" gives 12.5, "12,5" gives 12 and "abc" gives 0.
	''' </summary>
	Public Sub TbValuta(ByVal Tb As TextBox)
		Dim scala_pn As Integer = 1

		' Returning for read-only boxes means locked standard-bolt fields and the automatic hole
		' diameter are never written back from the text.
		If NA1_34_disattivaclick = 1 Or Tb.ReadOnly Then Return

		Dim vv1 As Double
		Dim vv2 As Double
		Dim variata As Integer = 0

		' Both hold the same parsed number; vv2 is passed only for the inclination.
		vv1 = Val(Tb.Text)
		vv2 = Val(Tb.Text)

		'   fazzoletti
		If Tb Is faz_spe_c Then
			VarieBanali.assegnaconcontrollo(NA1_31_faz_spe, vv1, variata)
		ElseIf Tb Is faz_rientr_c Then
			VarieBanali.assegnaconcontrollo(NA1_31_faz_rientr, vv1, variata)
		ElseIf Tb Is faz_lung_c Then
			VarieBanali.assegnaconcontrollo(NA1_31_faz_lung, vv1, variata)
		ElseIf Tb Is faz_alt_c Then
			VarieBanali.assegnaconcontrollo(NA1_31_faz_alt, vv1, variata)
		ElseIf Tb Is faz_incl_c Then
			VarieBanali.assegnaconcontrollo(NA1_31_faz_incl, vv2, variata)
			'   piastra
		ElseIf Tb Is pia_spe_c Then
			VarieBanali.assegnaconcontrollo(NA1_31_pia_spe, vv1, variata)
		ElseIf Tb Is pia_larg_c Then
			VarieBanali.assegnaconcontrollo(NA1_31_pia_larg, vv1, variata)
		ElseIf Tb Is pia_alt_c Then
			VarieBanali.assegnaconcontrollo(NA1_31_pia_alt, vv1, variata)
			'   nervature
		ElseIf Tb Is nerv_spe_c Then
			VarieBanali.assegnaconcontrollo(NA1_31_nerv_spe, vv1, variata)
			'   bulloni
		ElseIf Tb Is bul_foro_c Then
			VarieBanali.assegnaconcontrollo(NA1_31_bul_foro, vv1, variata)
		ElseIf Tb Is bul_diam_c Then
			VarieBanali.assegnaconcontrollo(NA1_32_bul_dati.A_dianom, vv1, variata)
		ElseIf Tb Is bul_ares_c Then
			VarieBanali.assegnaconcontrollo(NA1_32_bul_dati.A_Ares, vv1, variata)
		ElseIf Tb Is bul_esse_c Then
			VarieBanali.assegnaconcontrollo(NA1_32_bul_dati.A_Esse, vv1, variata)
		ElseIf Tb Is bul_nome_c Then
			' The bolt name is stored as trimmed text rather than through Val.
			VarieBanali.assegnaconcontrollo(NA1_32_bul_dati.A_nome, Trim(Tb.Text), variata)
		ElseIf Tb Is bul_e1_c Then
			VarieBanali.assegnaconcontrollo(NA1_31_bul_e1, vv1, variata)
		ElseIf Tb Is bul_e2_c Then
			VarieBanali.assegnaconcontrollo(NA1_31_bul_e2, vv1, variata)
			'   saldature
		ElseIf Tb Is sald_a1_c Then
			VarieBanali.assegnaconcontrollo(NA1_31_sald_lato1, vv1, variata)
		ElseIf Tb Is sald_a2_c Then
			VarieBanali.assegnaconcontrollo(NA1_31_sald_lato2, vv1, variata)
		ElseIf Tb Is sald_s_c Then
			VarieBanali.assegnaconcontrollo(NA1_31_sald_s, vv1, variata)
		End If

		' variata starts at 0 and is passed to every assignaconcontrollo call; only a returned 1
		' triggers the refresh. The panel is refilled first so the controls show the stored
		' values, then the geometric checks run, then the drawing is redrawn with argument 0.
		If variata = 1 Then
			NA1_10_pnn2_variabili_giunto()
			NA1_50_pnn2_controlli_geomet_solo_per_pannello()
			NA1_10_dis_esecutivo(0)
		End If
	End Sub

	''' <summary>
	''' Discards the typed text and rewrites the box from its stored variable, under the same guard
	''' as TbValuta. Area, esse, name and inclination are copied without scala_pn.
	''' </summary>
	Public Sub TbRipristina(ByVal Tb As TextBox)

		Dim scala_pn As Double = 1

		If NA1_34_disattivaclick = 1 Or Tb.ReadOnly Then Return
		'   fazzoletti

		If Tb Is faz_spe_c Then
			Tb.Text = NA1_31_faz_spe * scala_pn
		ElseIf Tb Is faz_rientr_c Then
			Tb.Text = NA1_31_faz_rientr * scala_pn
		ElseIf Tb Is faz_lung_c Then
			Tb.Text = NA1_31_faz_lung * scala_pn
		ElseIf Tb Is faz_alt_c Then
			Tb.Text = NA1_31_faz_alt * scala_pn
		ElseIf Tb Is faz_incl_c Then
			Tb.Text = NA1_31_faz_incl
		ElseIf Tb Is pia_spe_c Then
			'   piastra

			Tb.Text = NA1_31_pia_spe * scala_pn
		ElseIf Tb Is pia_larg_c Then
			Tb.Text = NA1_31_pia_larg * scala_pn
		ElseIf Tb Is pia_alt_c Then
			Tb.Text = NA1_31_pia_alt * scala_pn
		ElseIf Tb Is nerv_spe_c Then
			'   nervature
			Tb.Text = NA1_31_nerv_spe * scala_pn
			'   bulloni
		ElseIf Tb Is bul_foro_c Then
			' The restore reads NA1_31_bul_foro, the variable TbValuta writes, rather than
			' NA1_50_bul_foro_ used when the panel is filled.
			Tb.Text = NA1_31_bul_foro * scala_pn
		ElseIf Tb Is bul_diam_c Then
			Tb.Text = NA1_32_bul_dati.A_dianom * scala_pn
		ElseIf Tb Is bul_ares_c Then
			Tb.Text = NA1_32_bul_dati.A_Ares
		ElseIf Tb Is bul_esse_c Then
			Tb.Text = NA1_32_bul_dati.A_Esse
		ElseIf Tb Is bul_nome_c Then
			Tb.Text = NA1_32_bul_dati.A_nome
		ElseIf Tb Is bul_e1_c Then
			Tb.Text = NA1_31_bul_e1 * scala_pn
		ElseIf Tb Is bul_e2_c Then
			Tb.Text = NA1_31_bul_e2 * scala_pn
			'   saldature
		ElseIf Tb Is sald_a1_c Then
			Tb.Text = NA1_31_sald_lato1 * scala_pn
		ElseIf Tb Is sald_a2_c Then
			Tb.Text = NA1_31_sald_lato2 * scala_pn
		ElseIf Tb Is sald_s_c Then
			Tb.Text = NA1_31_sald_s * scala_pn
		End If

	End Sub

	''' <summary>
	''' Acts as a toggle keyed on the current height. A group taller than PAN_tasto_giu_altezza
	''' collapses to that height and its button gets the "tasto_giu" image; otherwise the group
	''' opens to dimensioneestesa and gets "tasto_su". For example, an open rib group at 67
	''' collapses on the first click and returns to 67 on the next, as long as 67 exceeds the
	''' collapsed height.
	''' </summary>
	Public Sub cambia_altezza(ByVal pannello As GroupBox, ByVal tasto As Button, ByVal dimensioneestesa As Integer)

		If pannello.Height > PAN_tasto_giu_altezza Then
			pannello.Height = PAN_tasto_giu_altezza
			tasto.BackgroundImage = ImageList1.Images.Item("tasto_giu")
		Else
			pannello.Height = dimensioneestesa
			tasto.BackgroundImage = ImageList1.Images.Item("tasto_su")
		End If

	End Sub

#End Region
	''' <summary>
	''' The check box shows or hides its group. While NA1_34_disattivaclick is 1 the change is
	''' ignored and the group keeps its current visibility.
	''' </summary>
	Private Sub CB_profili_c_CheckedChanged(sender As Object, e As System.EventArgs) _
	Handles CB_profili_c.CheckedChanged
		If NA1_34_disattivaclick = 1 Then Exit Sub
		GB_profili_c.Visible = CB_profili_c.Checked
	End Sub

	Private Sub CB_fazzoletti_c_CheckedChanged(sender As Object, e As System.EventArgs) _
	Handles CB_fazzoletti_c.CheckedChanged
		If NA1_34_disattivaclick = 1 Then Exit Sub
		GB_fazzoletti_c.Visible = CB_fazzoletti_c.Checked
	End Sub

	Private Sub CB_piastra_c_CheckedChanged(sender As Object, e As System.EventArgs) _
	Handles CB_piastra_c.CheckedChanged
		If NA1_34_disattivaclick = 1 Then Exit Sub
		GB_piastra_c.Visible = CB_piastra_c.Checked
	End Sub

	Private Sub CB_nervature_c_CheckedChanged(sender As Object, e As System.EventArgs) _
	Handles CB_nervature_c.CheckedChanged
		If NA1_34_disattivaclick = 1 Then Exit Sub
		GB_nervature_c.Visible = CB_nervature_c.Checked
	End Sub

	Private Sub CB_bulloni_c_CheckedChanged(sender As Object, e As System.EventArgs) _
	Handles CB_bulloni_c.CheckedChanged
		If NA1_34_disattivaclick = 1 Then Exit Sub
		GB_bulloni_c.Visible = CB_bulloni_c.Checked
	End Sub

	Private Sub CB_saldature_c_CheckedChanged(sender As Object, e As System.EventArgs) _
	Handles CB_saldature_c.CheckedChanged
		If NA1_34_disattivaclick = 1 Then Exit Sub
		GB_saldature_c.Visible = CB_saldature_c.Checked
	End Sub

	Private Sub CB_contr_geometria_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
	Handles CB_contr_geometria_c.CheckedChanged
		If NA1_34_disattivaclick = 1 Then Exit Sub
		GB_contr_geometria_c.Visible = CB_contr_geometria_c.Checked
	End Sub

#Region "mouse"
	''' <summary>
	''' Converts a form pixel through dgfd.xReale_; the companion below uses dgfd.yReale_.
	''' </summary>
	Public Function ZrealeSX_(ByVal ascisseform As Integer) As Double
		Return dgfd.xReale_(ascisseform)
	End Function

	Public Function XrealeSX_(ByVal ordinataform As Integer) As Double
		Return dgfd.yReale_(ordinataform)
	End Function

	''' <summary>
	''' In mode 4 only a middle-button release ends the mode, through attivaFunzioneVisualizzaPr(0).
	''' Releases in other modes do nothing here.
	''' </summary>
	Public Sub finMouseUp(ByVal nomogg As PictureBox, ByVal e As System.Windows.Forms.MouseEventArgs)
		'==================================================================
		'funVisual4=GENERICA - PAN
		'==================================================================
		If funattVisualizzaPr = 4 And e.Button <> Windows.Forms.MouseButtons.Middle Then Exit Sub
		If funattVisualizzaPr = 4 Then
			attivaFunzioneVisualizzaPr(0)
		End If
	End Sub

	Public Sub finDoubleClick(ByVal nomogg As PictureBox, ByVal e As EventArgs)

		' A double-click counts only when the last button pressed, stored in mouseDownT, was the
		' middle one; it then redraws with argument 1.
		If mouseDownT = Windows.Forms.MouseButtons.Middle Then
			NA1_10_dis_esecutivo(1)
			Exit Sub
		End If

	End Sub

	''' <summary>
	''' The wheel is forwarded to dgfd.mouserotellina only when the pointer lies strictly inside the
	''' bounds of findis_c. For example, Left 10 and Width 500 accept X from 11 to 509, so points on
	''' the border are excluded.
	''' </summary>
	Public Sub finMouseWheel(ByVal e As System.Windows.Forms.MouseEventArgs)
		Dim xcinfis0 As Integer
		Dim ycinfis0 As Integer
		Dim ncolfis As Integer
		Dim nrigfis As Integer

		finPosizioneFinDis(xcinfis0, ycinfis0, ncolfis, nrigfis)
		If e.X <= xcinfis0 Then Exit Sub
		If e.X >= ncolfis Then Exit Sub
		If e.Y <= ycinfis0 Then Exit Sub
		If e.Y >= nrigfis Then Exit Sub
		dgfd.mouserotellina(findis_c, e.Delta, mouseMoveX, mouseMoveY, tastoShift, 1)
	End Sub

	''' <summary>
	''' Returns the left, top, right and bottom edges of findis_c through ByRef. The right and
	''' bottom edges are Left+Width and Top+Height.
	''' </summary>
	Sub finPosizioneFinDis(ByRef x0 As Integer, ByRef y0 As Integer, ByRef x1 As Integer, ByRef y1 As Integer)

		x0 = findis_c.Left
		x1 = x0 + findis_c.Width
		y0 = findis_c.Top
		y1 = y0 + findis_c.Height
	End Sub

	Public Sub finMouseMove(ByVal nomogg As PictureBox, ByVal e As System.Windows.Forms.MouseEventArgs)

		' On the first move after mouseMovePrimoPassaggio is set, focus moves to inptast_c once
		' and the flag is cleared.
		If mouseMovePrimoPassaggio = 1 Then
			mouseMovePrimoPassaggio = 0
			inptast_c.Focus()
		End If

		' A move to the same pixel exits early, skipping the coordinate conversion, the redraw and
		' the label update.
		If e.X = mouseMoveX And
		 e.Y = mouseMoveY Then Exit Sub

		mouseMoveX = e.X
		mouseMoveY = e.Y
		mouseMovRX = dgfd.xReale_(mouseMoveX)
		mouseMovRY = dgfd.yReale_(mouseMoveY)
		'   azzera informa
		If INF0_informattivo = 1 And
		 DateAndTime.Timer - INF0_informatempo > 5 Then
			informa_c.ForeColor = Drawing.Color.Black
			informa_c.Text = ""
		End If

		' Panning shifts the origin by the distance moved since the last point, then moves the
		' anchor to the current point so the next event adds only its own step. For example,
		' mouseDownX 100 and e.X 112 add 12 to xOri and leave the anchor at 112. The early exit
		' skips the coordinate label.
		If funattVisualizzaPr = 4 Then
			dgfd.xOri = dgfd.xOri + (e.X - mouseDownX)
			dgfd.yOri = dgfd.yOri + (e.Y - mouseDownY)
			mouseDownX = e.X
			mouseDownY = e.Y
			NA1_10_dis_esecutivo(0)
			Exit Sub
		End If
		' Modes 1 to 3 update the rubber band and then jump to the coordinate label, skipping the
		' operation 35 branch.
		If funattVisualizzaPr = 1 Or
		 funattVisualizzaPr = 2 Or
		 funattVisualizzaPr = 3 Then
			dgfd.rb2_rabberlinemove(nomogg, mouseMoveX, mouseMoveY, 1, 1)
			GoTo fine
		End If
		' Operation 35 also draws a rubber band, with last argument 0, and plots only while mg1
		' exists and is visible; AndAlso keeps Visible from being read on Nothing.
		If funattOperativaPr = 35 Then
			dgfd.rb2_rabberlinemove(nomogg, mouseMoveX, mouseMoveY, 1, 0)
			If Not msg_module.mg1 Is Nothing AndAlso msg_module.mg1.Visible Then
				dgfd.sp2_plotto(nomogg)
			End If
		End If

fine:
		' Coordinates are rounded to two decimals, and Str puts a leading space before
		' non-negative numbers. For example, 3.14159 and -2.5 give "X= 3.14 Y=-2.5".
		coordinate_c.Text = "X=" & Str(Math.Round(mouseMovRX, 2)) & _
			  " Y=" & Str(Math.Round(mouseMovRY, 2))

	End Sub

#End Region

End Class
