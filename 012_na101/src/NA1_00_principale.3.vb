' Runs the main form's command state, its drawing context menu and its many menu and toolbar
' handlers, which route each click to a shared fm1_ routine. attivaFunzioneOperativaPr and
' attivaFunzioneVisualizzaPr keep the form-level fields funattOperativaPr and funattVisualizzaPr
' and the prompts in aiuto_c and azione_c. A view function saves the current prompts when it
' starts, so funzione 0 can put them back. cms2_apri records cms1_origine before showing the menu,
' and cms2_chiudi acts only while that origin is still findis_c, then clears it. Most actions end
' in NA1_10_dis_esecutivo, with 1 from fm1_ottimizza and the parameter handlers and 0 elsewhere.
' Saving everything writes the project, drawing and report in that order and stops at the first
' call that leaves P_destinazione at 0.
Imports System.IO
Imports p_gest
Partial Public Class NA1_00_principale
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------------ InterrComando
    Public Sub InterrComando()
        ' The "InterrComando" tag is what lets attivaFunzioneOperativaPr redraw when an operative
        ' function was active before; the other caller shown, m_sistInfoDisegno, passes no tag, so
        ' its reset never takes that redraw branch.
        attivaFunzioneOperativaPr(0, "InterrComando")
    End Sub
    '------------------------------------------------------------------------------ attivaFunzioneOperativaPr
    Public Sub attivaFunzioneOperativaPr(ByVal funzione As Integer, Optional ByVal dadove As String = "")
        ' Bmodo is only ever 0 in this method and is what NA1_10_dis_esecutivo receives on the
        ' interrupt path.
        Dim Bmodo As Integer

        ' NA1_34_disattivaclick is 1 for the whole reset and is set back to 0 at the end, so it
        ' brackets every state change and prompt update below.
        NA1_34_disattivaclick = 1
        '--------------------------------------
        If mg1 IsNot Nothing Then mg1.Close()
        ' Clears inptast_c before the new function starts, so text typed for the previous command
        ' is not carried into the next one.
        inptast_c.Text = ""
        Call dgfd.sp2_annulla()
        '----------------------------------------------
        operazOperativaPr = 0
        ' The old function must be copied before funattOperativaPr is overwritten, because the
        ' interrupt branch below reads funattOpePrecedPr to decide whether to redraw.
        funattOpePrecedPr = funattOperativaPr
        funattOperativaPr = funzione
        ' Any active view function is dropped here without restoring aiutoPrecedentePr and
        ' azionePrecedentePr; funzione 0 and 35 write their own prompt texts below instead.
        funattVisualizzaPr = 0
        '----------------------------------------------
        Call dgfd.rb2_rabberlineattiva(findis_c, 0, 0, -1, -1, 0, -1, -1, 0)
        '----------------------------------------------
        If funzione = 0 Then
            ' Example: interrupting right after command 35 leaves funattOpePrecedPr = 35, so
            ' NA1_10_dis_esecutivo(0) runs; interrupting with no command active leaves 0 and skips
            ' the redraw.
            Bmodo = 0
            If dadove = "InterrComando" Then
                If funattOpePrecedPr <> 0 Then Call NA1_10_dis_esecutivo(Bmodo)
            End If
            '----------------------------------------------------
            aiuto_c.Text = ""
            '---------------------------------------------
            informa_c.Text = ""
            ' azione_c gets the same text that attivaFunzioneVisualizzaPr saves as its default
            ' prompt when one view function replaces another.
            azione_c.Text = "Inserisci un comando"
        ElseIf funzione = 35 Then
            ' Funzione 35 comes from m_sistInfoDisegno; any value other than 0 or 35 still updates
            ' the state fields but changes no prompt text.
            aiuto_c.Text = "INFORMAZIONI DISEGNO"
            azione_c.Text = "Clicca un'entità del disegno ..."
            ' Repeats the rb2_rabberlineattiva call made above with 1 instead of 0 as the third
            ' argument, so this mode ends with that setting in place.
            Call dgfd.rb2_rabberlineattiva(findis_c, 0, 1, -1, -1, 0, -1, -1, 0)
        End If
        ' Released only after the prompts and both rb2_rabberlineattiva calls are done.
        NA1_34_disattivaclick = 0
    End Sub
    '------------------------------------------------------------------------------ attivaFunzioneVisualizzaPr
    Public Sub attivaFunzioneVisualizzaPr(ByVal funzione As Integer)

        ' operazVisualizzaPr is reset to 0 on every call, whatever funzione is.
        operazVisualizzaPr = 0
        '----------------------------------
        If funzione = 0 Then
            ' Funzione 0 ends the view function and puts back the prompts saved when it started.
            aiuto_c.Text = aiutoPrecedentePr
            azione_c.Text = azionePrecedentePr
        Else
            ' Prompts are saved only when no view function was active; if one already was, the
            ' on-screen texts belong to it, so defaults are saved instead. Example: zoom in (1)
            ' followed directly by SPOSTA (3) saves "" and "Inserisci un comando", and funzione 0
            ' later shows those rather than the prompts from before zoom in.
            If funattVisualizzaPr = 0 Then
                aiutoPrecedentePr = aiuto_c.Text
                azionePrecedentePr = azione_c.Text
            Else
                aiutoPrecedentePr = ""
                azionePrecedentePr = "Inserisci un comando"
            End If
        End If
        '---------------------------------
        funattVisualizzaPr = funzione
        '---------------------------------
        Call dgfd.rb2_rabberlineattiva(findis_c, 0, 0, -1, -1, 1, -1, -1, 0)

        ' Only values 1 to 4 set prompts; any other non-zero funzione keeps whatever texts were on
        ' screen while still being recorded in funattVisualizzaPr.
        If funzione = 1 Then
            aiuto_c.Text = "ZOOM IN"
            azione_c.Text = "Clicca il primo punto ..."
        ElseIf funzione = 2 Then
            aiuto_c.Text = "ZOOM OUT"
            azione_c.Text = "Clicca il primo punto ..."
        ElseIf funzione = 3 Then
            aiuto_c.Text = "SPOSTA"
            azione_c.Text = "Clicca il primo punto ..."
        ElseIf funzione = 4 Then
            aiuto_c.Text = "SPOSTA DINAMICO"
            azione_c.Text = "Muovi il mouse tenendo premuta la rotellina ..."
        End If
    End Sub
    '------------------------------------------------------------------------------ arrivoDa3D
    Public Sub arrivoDa3D(ByRef ritorno As Integer)
        ' NA1_34_inp3d is 1 while the loads dialog runs and is always put back to 0 at the end;
        ' the calculation below runs only if it reads 3 once fm1_lancia_sollecitazioni returns.
        NA1_34_inp3d = 1
        '---------------------------------
        Call fm1_lancia_sollecitazioni()
        '-------------------------------
        If NA1_34_inp3d = 3 Then
            ' The title is rebuilt only when the first load set has at least one node in
            ' nronod_3d. Example: with nomnod_3d(0) = "12" and ge2_INIFILE = "N101",
            ' NA1_31_nomenodo becomes "NA_N12.n101".
            If NA1_32_sol(0).nronod_3d > 0 Then
                NA1_31_nomenodo = "NA_N" & NA1_32_sol(0).nomnod_3d(0) & "." & LCase(gest.Gestionale.ge2_INIFILE)
                Me.Text = gest.Gestionale.ge3_intestazioneprogramma_(gest.Gestionale.ge2_dir.dirlav, NA1_31_nomenodo, False)
            End If
            ' fm1_calcola still warns and stops on its own if NA1_32_sol(0).Numero is 0.
            Call fm1_calcola()
        End If
        NA1_34_inp3d = 0
    End Sub
    '------------------------------------------------------------------------------ cms2_apri
    Public Sub cms2_apri(ByVal nomogg As Control)
        ' The origin is stored before the menu opens so cms2_chiudi can tell which control the
        ' choice belongs to; for any other control it is cleared and no menu appears.
        cms1_origine = nomogg
        If nomogg Is findis_c Then
            ' Six entries are filled in the order ottimizza, zoom in, zoom out, sposta, ridisegna,
            ' precedente, matching indices 0 to 5 in cms2_chiudi; the four empty strings hide
            ' items 6 to 9. The CTRL texts are captions only and assign no shortcut keys here.
            cms3_impostatesti("Ottimizza    CTRL+O", "Zoom in       CTRL+Z", "Zoom out", "Sposta        CTRL+S", "Ridisegna    CTRL+R", "Precedente CTRL+P", "", "", "", "")
            ' ContextMenuStrip.Show with a control takes coordinates relative to that control, so
            ' mouseMoveX and mouseMoveY are used as client coordinates of findis_c.
            cmStrip.Show(nomogg, mouseMoveX, mouseMoveY)
        Else
            cms1_origine = Nothing
        End If
    End Sub
    '------------------------------------------------------------------------------ cms2_chiudi
    Public Sub cms2_chiudi(ByVal punrig As Integer)
        ' Nothing runs unless cms1_origine is still findis_c; indices 6 to 9 match no branch and
        ' only clear the origin.
        If cms1_origine Is findis_c Then
            If punrig = 0 Then
                Call fm1_ottimizza()
            ElseIf punrig = 1 Then
                Call fm1_zoomin()
            ElseIf punrig = 2 Then
                Call fm1_zoomout()
            ElseIf punrig = 3 Then
                Call fm1_sposta()
            ElseIf punrig = 4 Then
                Call fm1_ridisegna()
            ElseIf punrig = 5 Then
                Call fm1_precedente()
            End If
            ' Clearing the origin means a further item click without a new cms2_apri does nothing.
            cms1_origine = Nothing
        End If
    End Sub
    '------------------------------------------------------------------------------ cms3_impostatesti
    Public Sub cms3_impostatesti(Optional ByVal str0 As String = "", Optional ByVal str1 As String = "", Optional ByVal str2 As String = "", _
                                 Optional ByVal str3 As String = "", Optional ByVal str4 As String = "", Optional ByVal str5 As String = "", _
                                 Optional ByVal str6 As String = "", Optional ByVal str7 As String = "", Optional ByVal str8 As String = "", _
                                 Optional ByVal str9 As String = "")

        ' Each of the ten slots follows the same rule: an empty string hides the item, any other
        ' text shows it with that caption; items are reached through cms3_indice_, so slot n is
        ' cms_n.
        If str0 = "" Then
            cms3_indice_(0).Visible = False
        Else
            cms3_indice_(0).Visible = True
            cms3_indice_(0).Text = str0
        End If
        '--------------------------------
        If str1 = "" Then
            cms3_indice_(1).Visible = False
        Else
            cms3_indice_(1).Visible = True
            cms3_indice_(1).Text = str1
        End If
        '--------------------------------
        If str2 = "" Then
            cms3_indice_(2).Visible = False
        Else
            cms3_indice_(2).Visible = True
            cms3_indice_(2).Text = str2
        End If
        '--------------------------------
        If str3 = "" Then
            cms3_indice_(3).Visible = False
        Else
            cms3_indice_(3).Visible = True
            cms3_indice_(3).Text = str3
        End If
        '--------------------------------
        If str4 = "" Then
            cms3_indice_(4).Visible = False
        Else
            cms3_indice_(4).Visible = True
            cms3_indice_(4).Text = str4
        End If
        '--------------------------------
        If str5 = "" Then
            cms3_indice_(5).Visible = False
        Else
            cms3_indice_(5).Visible = True
            cms3_indice_(5).Text = str5
        End If
        '--------------------------------
        If str6 = "" Then
            cms3_indice_(6).Visible = False
        Else
            cms3_indice_(6).Visible = True
            cms3_indice_(6).Text = str6
        End If
        '--------------------------------
        If str7 = "" Then
            cms3_indice_(7).Visible = False
        Else
            cms3_indice_(7).Visible = True
            cms3_indice_(7).Text = str7
        End If
        '--------------------------------
        If str8 = "" Then
            cms3_indice_(8).Visible = False
        Else
            cms3_indice_(8).Visible = True
            cms3_indice_(8).Text = str8
        End If
        '--------------------------------
        If str9 = "" Then
            cms3_indice_(9).Visible = False
        Else
            cms3_indice_(9).Visible = True
            cms3_indice_(9).Text = str9
        End If

    End Sub
    '------------------------------------------------------------------------------ cms3_indice_
    Public Function cms3_indice_(ByVal punrig As Integer) As ToolStripMenuItem

        ' Indices 0 to 8 map to their own item; any other value, including negatives and numbers
        ' above 9, returns cms_9.
        If punrig = 0 Then
            Return cms_0
        ElseIf punrig = 1 Then
            Return cms_1
        ElseIf punrig = 2 Then
            Return cms_2
        ElseIf punrig = 3 Then
            Return cms_3
        ElseIf punrig = 4 Then
            Return cms_4
        ElseIf punrig = 5 Then
            Return cms_5
        ElseIf punrig = 6 Then
            Return cms_6
        ElseIf punrig = 7 Then
            Return cms_7
        ElseIf punrig = 8 Then
            Return cms_8
        Else
            Return cms_9
        End If

    End Function
    '------------------------------------------------------------------------------ cms_?_click
    Private Sub Cms_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cms_0.Click

        ' Each item handler passes its fixed index, the same one cms3_indice_ uses for that item,
        ' so the caption set in a slot and the action run for it stay aligned.
        Call cms2_chiudi(0)
    End Sub

    Private Sub Cms_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cms_1.Click

        Call cms2_chiudi(1)
    End Sub

    Private Sub Cms_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cms_2.Click

        Call cms2_chiudi(2)
    End Sub

    Private Sub Cms_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cms_3.Click

        Call cms2_chiudi(3)
    End Sub

    Private Sub Cms_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cms_4.Click

        Call cms2_chiudi(4)
    End Sub

    Private Sub Cms_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cms_5.Click

        Call cms2_chiudi(5)
    End Sub

    Private Sub Cms_6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cms_6.Click

        Call cms2_chiudi(6)
    End Sub

    Private Sub Cms_7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cms_7.Click

        Call cms2_chiudi(7)
    End Sub

    Private Sub Cms_8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cms_8.Click

        Call cms2_chiudi(8)
    End Sub

    Private Sub Cms_9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cms_9.Click

        Call cms2_chiudi(9)
    End Sub
    '--------------------------------------------------------------------------------- .....Click
    Private Sub m_vis_ott_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_vis_ott.Click
        ' The Visualizza menu, the toolbar buttons and the context menu all call the same fm1_
        ' routines, so a view action behaves the same from each entry point.
        Call fm1_ottimizza()
    End Sub

    Private Sub m_vis_zoomin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_vis_zoomin.Click
        Call fm1_zoomin()
    End Sub

    Private Sub m_vis_zoomout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_vis_zoomout.Click
        Call fm1_zoomout()
    End Sub

    Private Sub m_vis_sposta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_vis_sposta.Click
        Call fm1_sposta()
    End Sub

    Private Sub m_vis_rid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_vis_rid.Click
        Call fm1_ridisegna()
    End Sub

    Private Sub m_vis_pre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_vis_pre.Click
        Call fm1_precedente()
    End Sub
    '--------------------------------------------------------------- fm1_ottimizza
    Public Sub fm1_ottimizza()

        '---------------------------
        Call NA1_10_dis_esecutivo(1)

    End Sub
    '--------------------------------------------------------------- fm1_zoomin
    Public Sub fm1_zoomin()
        ' Zoom in, zoom out and sposta only set funattVisualizzaPr to 1, 2 or 3 with the matching
        ' prompt; they draw nothing themselves.
        Call attivaFunzioneVisualizzaPr(1)
    End Sub
    '--------------------------------------------------------------- fm1_zoomout
    Public Sub fm1_zoomout()
        Call attivaFunzioneVisualizzaPr(2)
    End Sub
    '--------------------------------------------------------------- fm1_sposta
    Public Sub fm1_sposta()
        Call attivaFunzioneVisualizzaPr(3)
    End Sub
    '--------------------------------------------------------------- fm1_ridisegna
    Public Sub fm1_ridisegna()

        '----------------------------------
        Call NA1_10_dis_esecutivo(0)
        '------------------------------------------------------
    End Sub
    '------------------------------------------------------------------ fm1_precedente
    Public Sub fm1_precedente()
        ' No change is made while zoom in (funattVisualizzaPr = 1) is active; zoom out and sposta
        ' modes do not block it.
        If funattVisualizzaPr = 1 Then Exit Sub
        '------------------------------------
        Call VarBan.VarieBanali.scambio(dgfd.xOri, dgfd.xOrPre)
        Call VarBan.VarieBanali.scambio(dgfd.yOri, dgfd.yOrPre)
        Call VarBan.VarieBanali.scambio(dgfd.scala, dgfd.scalPre)
        ' rb2_spostapuntoform runs after all three scambio calls and before the redraw.
        Call dgfd.rb2_spostapuntoform()
        '-----------------------------------------------
        Call NA1_10_dis_esecutivo(0)
        '-----------------------------
    End Sub
    '--------------------------------------------------------------- fm1_sfondoN_B
    Public Sub fm1_sfondoN_B()

        '-----------------------------
        NA1_34_coloresfondo = VarBan.VarieBanali.invertiScelta(NA1_34_coloresfondo)
        '------------------------------------------------------------------
        Call NA1_50_col_impostacolsfondo(dgfd, findis_c)
        '------------------------------------------------------------------
        Call NA1_10_dis_esecutivo(0)
        '------------------------------------------------------------------
    End Sub
    '------------------------------------------------------------------------- fm1_lancia_sollecitazioni
    Private Sub fm1_lancia_sollecitazioni()
        Dim P_destinazione As Integer

        ' ShowDialog blocks, so NA1_10_pnn2_gestione_pannello runs only after the loads dialog has
        ' closed.
        Call NA1_00_sollecitazioni.ShowDialog()
        '-----------------------------------
        Call NA1_10_pnn2_gestione_pannello(P_destinazione)
        '--------------------------------------------------
    End Sub
    '------------------------------------------------------------------------- fm1_schemanodo
    Private Sub fm1_schemanodo()
        ' Show(Me) opens the scheme form modeless and owned by this form, so the main window stays
        ' usable while it is open.
        Call NA1_00_schemanodo.Show(Me)
    End Sub
    '------------------------------------------------------------------------- fm1_3Dnodo
    Private Sub fm1_3Dnodo()

        Dim P_destinazione As Integer
        '--------------------------
        Call NA1_50_vis3d_riempidatabase(P_destinazione, 1)
        '--------------------------------------------------
    End Sub
    '------------------------------------------------------------------------- fm1_convenzioni_assi
    Private Sub fm1_convenzioni_assi()

        ' Both globals are set before ShowDialog so NA1_00_immagini finds them when it opens.
        NA1_31_form_imm_formtext = "NODO 101 - Convenzioni"
        NA1_31_form_imm_PBattivo = 3
        Call NA1_00_immagini.ShowDialog()

    End Sub
    '------------------------------------------------------------------------------- fm1_calcola
    Private Sub fm1_calcola()
        Dim P_ritorno As Integer

        ' With no loads the check is not started.
        If NA1_32_sol(0).Numero = 0 Then
            Call MsgBox("Sollecitazioni assenti", MsgBoxStyle.Exclamation, "CALCOLO")
            Exit Sub
        End If
        '---------------------------------------
        inptast_c.Focus()
        ' inptast_c gets focus before the check runs; the first argument is 0, and a P_ritorno of
        ' 0 ends the method before any results window opens.
        Call NA1_50_ver_principale(0, P_ritorno)
        '--------------------------------------------------------------------
        If P_ritorno = 0 Then Exit Sub
        '----------------------------
        If VarBan.VarieBanali.formcaricato_(NA1_00_verifiche.Name) = 0 Then
            ' The results form is sized to 235 and its button captioned "Mostra dettagli" only
            ' when formcaricato_ returns 0, so an already open results form keeps its current size
            ' and caption.
            NA1_00_verifiche.Height = 235
            NA1_00_verifiche.Bt_apri_chiudi.Text = "Mostra dettagli"
            NA1_00_verifiche.Show(Me)
        End If
    End Sub
    '--------------------------------------------------------------------------------- m_fil
    '----------------------------------------------------------- ....Click
    Private Sub m_filApri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_filApri.Click
        '-------------------
        Call fm1_filapri()
    End Sub
    ''' <summary>
    ''' Menu items and toolbar buttons share the fm1_fil routines, so both save paths build the same
    ''' names and ask the same questions.
    ''' </summary>
    Private Sub m_filSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_filSalva.Click
        '-------------------
        Call fm1_filsalva()
    End Sub
    Private Sub m_filSalvConNome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_filSalvConNome.Click
        '-------------------
        Call fm1_filsalvConNome()
    End Sub
    Private Sub m_filRelCreaexnovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_filRelCreaexnovo.Click
        '-------------------
        Call fm1_filRelExnovo()
    End Sub
    Private Sub m_filSalvImmagine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_filSalvImmagine.Click
        '-------------------
        Call fm1_filSalvImmagine()
    End Sub
    Private Sub m_filSalvDisegno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_filSalvDisegno.Click
        '-------------------
        Call fm1_filSalvDisegno()
    End Sub
    Private Sub m_filSalvTutto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_filSalvTutto.Click
        '-------------------
        Call fm1_filSalvTutto()
    End Sub
    '-------------------------------------------------------------------------------- m_info etc.
    Private Sub m_interrompiComando_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_interrompiComando.Click
        ' Same entry as the interrupt command, so attivaFunzioneOperativaPr receives the
        ' "InterrComando" tag and may redraw.
        Call InterrComando()
    End Sub
    ''' <summary>
    ''' End stops the program at once, so no save prompt or other code in this form runs before it
    ''' exits.
    ''' </summary>
    Private Sub m_fine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_fine.Click
        '----------------------------------------------
        '-----------------------------------
        End
    End Sub
    '----------------------------------------------------------------------------- m_sfondoN_B
    '-------------------------------------------------------- ....Click
    Private Sub m_sfondoN_B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_sfondoN_B.Click

        ' fm1_sfondoN_B changes NA1_34_coloresfondo first, applies it to dgfd and findis_c through
        ' NA1_50_col_impostacolsfondo, and redraws with 0 last, so the redraw uses the new colour.
        Call fm1_sfondoN_B()
    End Sub
    '------------------------------------------------------------------------------------ m_input_soll
    '----------------------------------------------------------- ....Click
    Private Sub m_input_soll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_input_soll.Click
        ' Unlike arrivoDa3D, this path does not set NA1_34_inp3d, so the loads dialog runs with
        ' whatever value it holds, which is 0 after any completed arrivoDa3D.
        Call fm1_lancia_sollecitazioni()
    End Sub
    '----------------------------------------------------------------------------- m_parametri
    Private Sub m_parametri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_parametri.Click
        ' The parameter window runs before the redraw, and the redraw uses argument 1, like
        ' fm1_ottimizza, rather than 0.
        Call NA1_50_GenparLancia()
        Call NA1_10_dis_esecutivo(1)
    End Sub
    '-------------------------------------------------------------------------- m_input_materiali
    Private Sub m_input_materiali_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_input_materiali.Click
        Call fm1_materiali()
    End Sub
    '------------------------------------------------------------------------------- m_calcola
    '----------------------------------------------------------- ....Click
    Private Sub m_calcola_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_calcola.Click
        '--------------------------
        Call fm1_calcola()
    End Sub
    '--------------------------------------------------------------------------------- m_file_nuovo
    '----------------------------------------------------------- ....Click
    Private Sub m_filNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_filNuovo.Click
        Call fm1_filnuovo()
    End Sub
    '--------------------------------------------------------------------------------- m_vis
    Private Sub m_vis_schema_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_vis_schema.Click
        Call fm1_schemanodo()
    End Sub

    Private Sub m_vis_3D_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_vis_3D.Click
        Call fm1_3Dnodo()
    End Sub

    Private Sub m_vis_assi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_vis_assi.Click
        Call fm1_convenzioni_assi()
    End Sub
    '--------------------------------------------------------------------------------- m_help
    '----------------------------------------------------------- ....Click
    Private Sub m_help_tutorial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_help_tutorial.Click
        '-----------------------------------------------
        Call fm1_apri_file_pdf("tut_NA101.pdf")
    End Sub
    ''' <summary>
    ''' Menu and toolbar pass the same PDF file names to fm1_apri_file_pdf, so a renamed document
    ''' must be changed in both handlers.
    ''' </summary>
    Private Sub m_help_manuale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_help_manuale.Click
        '-----------------------------------------------
        Call fm1_apri_file_pdf("NA101_manuale.pdf")
    End Sub
    Private Sub m_help_contatti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_help_contatti.Click
        '--------------------------
        Call fm1_info_contatti()
    End Sub
    '----------------------------------------------------------------------------- m_proponi
    '----------------------------------------------------------- ....Click
    Private Sub m_input_proponi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_input_proponi.Click
        '------------------------------------------
        '-------------------------------
        Call NA1_50_proponi()
        '--------------------
        Call NA1_10_pnn2_variabili_giunto()
        '--------------------------------
        Call NA1_50_pnn2_controlli_geomet_solo_per_pannello()
        '------------------------------------------------------
        Call NA1_10_dis_esecutivo(0)
        '--------------------------
    End Sub
    '---------------------------------------------------------------------------- m_gestFontTesti
    '----------------------------------------------------------- ....Click
    Private Sub m_gestFontTesti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_gestFontTesti.Click
        ' ritorno is 1 for the first call to GNA0_10_gestioneFontTesti and 0 on every repeat.
        Dim ritorno As Integer

        ritorno = 1

        ' While (1) converts 1 to True, so the loop ends only through Exit Sub: flagChiusura 0
        ' leaves without redrawing, 2 or 3 redraw and reopen with ritorno 0, and any other value
        ' redraws and leaves. Example: a 2 followed by a 0 gives two font windows and one redraw.
        While (1)
            '-------------------------------------------------------------------------------
            Call GNA0_10_gestioneFontTesti(ritorno, 1)
            '-----------------------------------
            If tll.flagChiusura = 0 Then Exit Sub
            Call NA1_10_dis_esecutivo(0)
            '--------------------------
            If tll.flagChiusura = 2 Or tll.flagChiusura = 3 Then
                ritorno = 0
            Else
                Exit Sub
            End If
        End While
    End Sub
    '---------------------------------------------------------------------------- m_gestFontQuote
    '----------------------------------------------------------- ....Click
    Private Sub m_gestFontQuote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_gestFontQuote.Click
        Dim ritorno As Integer

        ritorno = 1

        While (1)
            '-------------------------------------------------------------------------------
            Call GNA0_10_gestioneFontQuote(ritorno, 1)
            ' Unlike the text font loop, the redraw runs after every call, including when
            ' tll.flagChiusura is 0; only 2 or 3 then reopen the window.
            Call NA1_10_dis_esecutivo(0)
            '--------------------------
            If tll.flagChiusura = 2 Or tll.flagChiusura = 3 Then
                ritorno = 0
            Else
                Exit Sub
            End If
        End While
    End Sub
    '----------------------------------------------------------------------- m_sistInfoDisegno
    '----------------------------------------------------------- ....Click
    Private Sub m_sistInfoDisegno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_sistInfoDisegno.Click
        '--------------------
        Call attivaFunzioneOperativaPr(35)
    End Sub
    '--------------------------------------------------------------------------------- ts_...
    '----------------------------------------------------------- ....Click
    Private Sub ts_nuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_nuovo.Click
        ' Menu and toolbar both start a new file through fm1_filnuovo.
        Call fm1_filnuovo()
    End Sub
    Private Sub ts_filApri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_filApri.Click
        '------------------------
        Call fm1_filapri()
    End Sub
    Private Sub ts_salva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_salva.Click
        '-----------------------
        Call fm1_filsalva()
    End Sub

    Private Sub ts_filRelCreaexnovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_filRelCreaexnovo.Click
        '---------------------------
        Call fm1_filRelExnovo()
    End Sub
    ''' <summary>
    ''' The button, the toolbar item and the menu item all create the report through
    ''' fm1_filRelExnovo.
    ''' </summary>
    Private Sub Bt_crea_rel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_crea_rel.Click
        '-----------------------------
        Call fm1_filRelExnovo()
    End Sub
    Private Sub ts_SalvImmagine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_SalvImmagine.Click
        '---------------------------
        Call fm1_filSalvImmagine()
    End Sub
    Private Sub ts_salva_dis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_salva_dis.Click
        '-------------------------------
        Call fm1_filSalvDisegno()
    End Sub
    Private Sub ts_salvtutto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_salvtutto.Click
        '-----------------------------
        Call fm1_filSalvTutto()
    End Sub
    '----------------------------------------------------------------------------------------- ....
    Private Sub ts_nero_bianco_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_nero_bianco.Click
        Call fm1_sfondoN_B()
    End Sub
    '----------------------------------------------------------------------------------------- ....
    Private Sub ts_ottimizza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_ottimizza.Click
        Call fm1_ottimizza()
    End Sub
    Private Sub ts_zoom_in_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_zoom_in.Click
        Call fm1_zoomin()
    End Sub
    Private Sub ts_zoom_out_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_zoom_out.Click
        Call fm1_zoomout()
    End Sub
    Private Sub ts_sposta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_sposta.Click
        Call fm1_sposta()
    End Sub
    '----------------------------------------------------------------------------------------- ....
    Private Sub ts_parametri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_parametri.Click
        '----------------------
        Call NA1_50_GenparLancia()
        '-------------------------
        Call NA1_10_dis_esecutivo(1)
    End Sub
    '----------------------------------------------------------------------------------------- ...
    Private Sub ts_ridisegna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_ridisegna.Click
        Call fm1_ridisegna()
    End Sub
    Private Sub ts_vis_pre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_vis_pre.Click
        Call fm1_precedente()
    End Sub
    '----------------------------------------------------------------------------------------- ....
    Private Sub ts_materiali_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_materiali.Click
        Call fm1_materiali()
    End Sub
    Private Sub ts_sollecitazioni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_sollecitazioni.Click
        '-------------------------------
        Call fm1_lancia_sollecitazioni()
    End Sub
    '----------------------------------------------------------------------------------------- ....
    Private Sub ts_proponi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_proponi.Click
        '------------------------
        '---------------------------------------
        Call NA1_50_proponi()
        '----------------------
        Call NA1_10_pnn2_variabili_giunto()
        '-----------------------------------
        Call NA1_50_pnn2_controlli_geomet_solo_per_pannello()
        '--------------------------------------------------------
        Call NA1_10_dis_esecutivo(0)
    End Sub
    '----------------------------------------------------------------------------------------- ....
    Private Sub ts_calcola_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_calcola.Click
        Call fm1_calcola()
    End Sub
    '----------------------------------------------------------------------------------------- ....
    Private Sub ts_schema_nodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_schema_nodo.Click
        Call fm1_schemanodo()
    End Sub
    Private Sub ts_3D_nodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_3D_nodo.Click
        Call fm1_3Dnodo()
    End Sub
    Private Sub ts_convenzioni_assi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_convenzioni_assi.Click
        Call fm1_convenzioni_assi()
    End Sub
    Private Sub ts_manuale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_manuale.Click
        '----------------------------------
        Call fm1_apri_file_pdf("NA101_manuale.pdf")
    End Sub
    Private Sub ts_tutorial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_tutorial.Click
        '--------------------------------
        Call fm1_apri_file_pdf("tut_NA101.pdf")
    End Sub
    ''' <summary>
    ''' The handler name differs from the control it serves; the Handles clause binds it to
    ''' ts_info_contatti.Click.
    ''' </summary>
    Private Sub ts_contatti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_info_contatti.Click
        Call fm1_info_contatti()
    End Sub
    '------------------------------------------------------------------------------ fm1_filSalvTutto
    Public Sub fm1_filSalvTutto()
        Dim ritorno As Integer
        Dim nomeSalva, nomeGrb, nomeTxt As String
        Dim ext_ini, messaggio As String
        Dim P_destinazione As Integer

        ' The lowercased INI extension becomes the project file extension; all three paths sit in
        ' ge2_dir.dirlav, and the drawing and report share the base name from
        ' NA1_50_nomefile_default_rel_.
        ext_ini = LCase(gest.Gestionale.ge2_INIFILE)
        '----------------------------------
        nomeSalva = gest.Gestionale.ge2_dir.dirlav & "\" & VarBan.VarieBanali.nomebase_(NA1_31_nomenodo, 0) & "." & ext_ini
        nomeGrb = gest.Gestionale.ge2_dir.dirlav & "\" & NA1_50_nomefile_default_rel_() & ".grb"
        ' NA1_34_rel_rtf 0 picks .txt and any other value picks .rtf; the same name goes to
        ' NA1_10_crea_relazione, so the existence check and the report use one extension.
        If NA1_34_rel_rtf = 0 Then
            nomeTxt = gest.Gestionale.ge2_dir.dirlav & "\" & NA1_50_nomefile_default_rel_() & ".txt"
        Else
            nomeTxt = gest.Gestionale.ge2_dir.dirlav & "\" & NA1_50_nomefile_default_rel_() & ".rtf"
        End If
        '----------------------------------------
        If Dir(nomeSalva) <> "" Or Dir(nomeGrb) <> "" Or Dir(nomeTxt) <> "" Then
            ' One prompt covers all three files, and a single existing file is enough to trigger it.
            ritorno = MsgBox("Uno o piu' file sono esistenti." & Chr(13) & "Vuoi sostituirli ?", MsgBoxStyle.YesNo, "SALVA TUTTO")
            '---------------------------------------------------------
            If ritorno = MsgBoxResult.No Then Exit Sub
        End If
        '----------------------------
        Call NA1_10_fil_salvafile(nomeSalva, P_destinazione)
        ' A 0 here stops before the drawing and report, so no success list is shown; any file
        ' already written is left in place.
        If P_destinazione = 0 Then Exit Sub
        ' The project file is saved and then the drawing, and P_destinazione is tested after
        ' each. The drawing is saved only if the project save succeeded.
        Call NA1_10_fil_salvaDisegno(nomeGrb, P_destinazione)

        If P_destinazione = 0 Then Exit Sub
        '----------------------------------
        Call NA1_10_crea_relazione(nomeTxt, P_destinazione)
        '--------------------------------------------------
        If P_destinazione = 0 Then Exit Sub
        '----------------------------
        messaggio = "File salvati: " & Chr(13) & Chr(10) & nomeSalva & Chr(13) & Chr(10) & nomeGrb & Chr(13) & Chr(10) & nomeTxt
        ' The list is shown only when all three saves left
        ' P_destinazione non-zero.
        Call MsgBox(messaggio, MsgBoxStyle.Information, "SALVA TUTTO")
    End Sub
    '------------------------------------------------------------------------------ fm1_filSalvDisegno
    Public Sub fm1_filSalvDisegno()
        Dim nomeGrb As String = ""
        Dim P_destinazione As Integer

        '---------------------------------------------
        Dim dlgsalva As New SaveFileDialog()
        ' The dialog opens in the same working folder fm1_filSalvTutto writes to, with the same
        ' default base name for the drawing.
        dlgsalva.InitialDirectory = gest.Gestionale.ge2_dir.dirlav
        ' The default name has no folder, which the folder separator test below relies on to detect a
        ' cancelled dialog.
        dlgsalva.FileName = NA1_50_nomefile_default_rel_() & ".grb"
        dlgsalva.Title = "FILE DISEGNO DA GENERARE - TECNOGRAF"
        dlgsalva.ShowDialog()
        ' The return value of ShowDialog is not read. On cancel, FileName keeps the default name
        ' set above, which has no folder, so the folder separator test below ends the method.
        nomeGrb = dlgsalva.FileName
        '-------------------------
        If InStr(nomeGrb, "\") + InStr(nomeGrb, "/") = 0 Then Exit Sub
        '---------------------------------------
        Call NA1_10_fil_salvaDisegno(nomeGrb, P_destinazione)
        If P_destinazione = 0 Then Exit Sub
        '----------------------------------
    End Sub
End Class
