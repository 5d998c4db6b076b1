Public Class MA1_materiali_cond
    Private Sub MA1_materiali_cond_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Cleared first so that closing by any route other than Ok reports no change to the
        ' caller.
        MA4_premutoOK = 0

        MA5_imposta_canarini()

        ' copia veri database in database finti
        MA4_copia_database(0, 1)

        MA5_riempipannellovitibase()
        MA5_riempipannelloaccbase()
    End Sub


#Region "FUNZIONI VITI"

    Private Sub CB_viti_classe_c_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_viti_classe_c.SelectedIndexChanged
        If MA3_disattivaclick = 1 Then
            Exit Sub
        End If
        ' classe viti cond
        MA4_viti_classe_tipo(1) = CB_viti_classe_c.SelectedIndex
        MA5_riempipannellovitibase()
    End Sub
    Private Sub CB_viti_esposiz_c_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_viti_esposiz_c.SelectedIndexChanged
        If MA3_disattivaclick = 1 Then
            Exit Sub
        End If
        ' esposizione viti cond
        MA4_viti_esposiz_tipo(1) = CB_viti_esposiz_c.SelectedIndex
        ' aggiorna espos collegamento connessioni solo per pannello
        NA1_50_pnn2_controlli_geomet_solo_per_pannello()
    End Sub


    ''' <summary>
    ''' Refills the bolt controls from the working copy. The click guard stays at 1 throughout, so
    ''' setting SelectedIndex here does not re-enter the handlers and overwrite the stored choices.
    ''' </summary>
    Private Sub MA5_riempipannellovitibase()
        ' riempie pannello materiali base
        MA3_disattivaclick = 1
        Dim t As Integer

        ' classe 
        If MA4_NUMVITI <> CB_viti_classe_c.Items.Count OrElse MA4_viti_classe_tipo(1) <> CB_viti_classe_c.SelectedIndex Then

            ' lista tipi di viti
            CB_viti_classe_c.Items.Clear()
            ' The bound must stay one less than MA4_NUMVITI in the count test above, or the list is
            ' rebuilt on every call.
            For t = 0 To MA4_NUMVITI - 1
                CB_viti_classe_c.Items.Add(MA4_viti_nome_(t, 1))
            Next

            'tipo viti
            CB_viti_classe_c.SelectedIndex = MA4_viti_classe_tipo(1)
        End If

        ' esposizione
        If MA4_NUMESPOSIZ <> CB_viti_esposiz_c.Items.Count OrElse MA4_viti_esposiz_tipo(1) <> CB_viti_esposiz_c.SelectedIndex Then

            ' lista tipi di esposizione
            CB_viti_esposiz_c.Items.Clear()
            ' MA4_NUMESPOSIZ in the count test above must match this range.
            For t = 0 To MA4_NUMESPOSIZ - 1
                CB_viti_esposiz_c.Items.Add(MA4_viti_esposiz_(t, 1))
            Next

            'tipo esposizione
            CB_viti_esposiz_c.SelectedIndex = MA4_viti_esposiz_tipo(1)
        End If


        'gamma m2
        TB_gammaM2_c.Text = MA4_gammaM2_()

        'materiali viti
        TB_fyb_c.Text = MA4_viti_fyb_(-1, 1)
        TB_ftb_c.Text = MA4_viti_ftb_(-1, 1)

        ' Must run last so user clicks are handled again.
        MA3_disattivaclick = 0
    End Sub

#End Region

#Region "FUNZIONI ACCIAIO"


    Private Sub CB_acc_nome_c_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_acc_nome_c.SelectedIndexChanged
        If MA3_disattivaclick = 1 Then
            Exit Sub
        End If
        'nome acciaio cond
        MA4_acc_tipo(1) = CB_acc_nome_c.SelectedIndex

        MA5_riempipannelloaccbase()
    End Sub

    ''' <summary>
    ''' Refills the steel panel from the working copy, using the same click guard as the bolt panel.
    ''' </summary>
    Friend Sub MA5_riempipannelloaccbase()
        ' riempie pannello materiali base
        MA3_disattivaclick = 1
        Dim t As Integer


        ' nome acciaio
        If MA4_NUMACC <> CB_acc_nome_c.Items.Count OrElse MA4_acc_tipo(1) <> CB_acc_nome_c.SelectedIndex Then

            ' lista tipi di acciaio
            CB_acc_nome_c.Items.Clear()
            ' MA4_NUMACC grades, matching the count test above.
            For t = 0 To MA4_NUMACC - 1
                CB_acc_nome_c.Items.Add(MA4_acc_nome_(t, 0))
            Next

            'tipo acciaio
            CB_acc_nome_c.SelectedIndex = MA4_acc_tipo(1)
        End If


        'gammaM0
        TB_gammaM0_c.Text = MA4_gammaM0_()
        'gammaM1
        TB_gammaM1_c.Text = MA4_gammaM1_()

        ' modulo Young
        TB_Young_c.Text = NA1_30_YOUNG

        'fyk profili
        TB_fyk_min_c.Text = MA4_acc_fyk_min_(-1, 1)
        TB_fyk_mag_c.Text = MA4_acc_fyk_mag_(-1, 1)

        ' ftk profili
        TB_ftk_min_c.Text = MA4_acc_ftk_min_(-1, 1)
        TB_ftk_mag_c.Text = MA4_acc_ftk_mag_(-1, 1)

        ' beta0
        TB_beta0_c.Text = MA4_acc_sal_beta0_(-1, 1)

        ' beta1
        TB_beta1_c.Text = MA4_acc_sal_beta1_(-1, 1)

        ' beta2
        TB_beta2_c.Text = MA4_acc_sal_beta2_(-1, 1)

        ' Must run last so user clicks are handled again.
        MA3_disattivaclick = 0
    End Sub

#End Region

#Region "TOOLTIPS"

    Public Sub MA5_imposta_canarini()

        ' infoimporta
        ToolTip1.SetToolTip(Bt_imp_mat_c, "Importa i materiali impostati nella sezione " + Chr(34) + "MATERIALI BASE" + Chr(34))

        ' fyb
        ToolTip1.SetToolTip(TB_fyb_c, "Tensione caratteristica di snervamento delle viti")

        ' ftb
        ToolTip1.SetToolTip(TB_ftb_c, "Tensione caratteristica di rottura delle viti")

        ' Young
        ToolTip1.SetToolTip(TB_Young_c, "Modulo elastico dell'acciaio [11.3.4.1]")

        ' fyk min
        ToolTip1.SetToolTip(TB_fyk_min_c, "Tensione caratteristica di snervamento per t<40mm")

        ' fyk mag
        ToolTip1.SetToolTip(TB_fyk_mag_c, "Tensione caratteristica di snervamento per t>40mm")

        ' ftk min
        ToolTip1.SetToolTip(TB_ftk_min_c, "Tensione caratteristica di rottura per t<40mm")

        ' ftk mag
        ToolTip1.SetToolTip(TB_ftk_mag_c, "Tensione caratteristica di rottura per t>40mm")

        ' beta0
        ToolTip1.SetToolTip(TB_beta0_c, "Coefficiente Beta per verifica saldature [4.2.8.2.4 (4.2.75)]")

        ' beta1
        ToolTip1.SetToolTip(TB_beta1_c, "Coefficiente Beta1 per verifica saldature [4.2.8.2.4 (tab.4.2.XIV)]")

        ' beta2
        ToolTip1.SetToolTip(TB_beta2_c, "Coefficiente Beta2 per verifica saldature [4.2.8.2.4 (tab.4.2.XIV)]")


    End Sub

#End Region


#Region "INFO"

    Private Sub Bt_info_acc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_info_acc.Click
        ' The hidden picture boxes only hold the table images shown in the viewer.
        VM1_vis_immagini_cond.VM2_carica_da_image(MAT_tabella_11_3_IX_c.Image, "TABELLA 11.3.IX", 10, 10)
    End Sub
    Private Sub Bt_info_espo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_info_espo.Click
        VM1_vis_immagini_cond.VM2_carica_da_image(MAT_tabella_4_2_XIII_c.Image, "TABELLA 4.2.XIII - Fig. 4.2.3", 10, 10)
    End Sub

#End Region


#Region "BOTTONI INTERFACCIA"

    ''' <summary>
    ''' The real data (index 0) is left untouched, so the working copy is discarded.
    ''' </summary>
    Private Sub Bt_mat_annulla_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_mat_annulla_c.Click
        ' chiude senza fare nulla
        Me.Close()
    End Sub

    ''' <summary>
    ''' Order matters: the data is copied back before the flag is raised.
    ''' </summary>
    Private Sub Bt_mat_ok_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_mat_ok_c.Click
        ' copia database finti in database veri
        MA4_copia_database(1, 0)

        ' segnala avvenuta modifica dati nel database
        MA4_premutoOK = 1

        ' chiude
        Me.Close()
    End Sub
    Private Sub Bt_imp_mat_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_imp_mat_c.Click
        ' Loads the base materials into the working copy only, so Annulla still discards them.
        MA4_leggi_materiali_base(1)
        MA5_riempipannelloaccbase()
    End Sub


#End Region


End Class
