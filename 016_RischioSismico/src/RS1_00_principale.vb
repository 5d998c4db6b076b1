' Startup form that checks the command line and environment, reads a structure file, runs the
' seismic risk checks and calculations, and shows demand, pre-intervention and post-intervention
' results side by side. Form1_Load drives everything in a fixed order: tooltips,
' RS1_10_AssegnaDaStr3d, the data check, the calculation, then RS1_10_pnn_aggiorna. Values pass
' between these steps through shared SB1_34_* variables, not parameters, so the calculation must
' run after the structure data is copied in and before the panel is refreshed. Any failed setup
' step ends the whole application.
Option Strict Off
Option Explicit On
Imports p_gest
Public Class RS1_00_principale

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim appo As String = ""
        Dim ret As Integer

        i = 0

        'lettura riga di comando.....
        DatiCnd = Command$()

        ' The result of parametricompilazione decides whether the betatest_c control is visible.
        betatest_c.Visible = parametricompilazione(parprote, pardebug, DatiCnd)

        'settaggio variabili programma.....
        RS1_34_disattivaclick = 0

        ' A 0 result ends the application right away, before the command line is parsed.
        If gest.Gestionale.ge3_DefinisciGenerali("CLASSIFICAZIONE RISCHIO SISMICO", "RS", "18") = 0 Then End

        gest.Gestionale.ge4_DatiDaRigaComando(DatiCnd)

        ' Outside debug mode, ge5_idce must be exactly 12 characters long. Otherwise a warning is
        ' shown and the application ends.
        If (pardebug = 0 AndAlso gest.Gestionale.ge5_idce.Length <> 12) Then
            MsgBox("Parametri non presenti!", MsgBoxStyle.Exclamation, "DOLMEN 18")
            End
        End If

        'verifica cartelle...
        gest.Gestionale.ge3_DefinisciCartelleDefault(DatiCnd, ret)
        ' ret = 0 jumps to fine, which ends the application.
        If ret = 0 Then GoTo fine

        '1 scrive traccia gia verifica se va scritta....
        If VarBan.VarieBanali.impostazionesufile_(gest.Gestionale.ge2_dir.dirimp & "\dolmen.ini", "FenbeRio.trace", appo, "FenbeRio.trace                  0", 1, " ") = 1 Then
            If Val(appo) = 1 Then vg4_traceAttivo = 1
        End If
        ' If the trace cannot be initialised, the application ends. Otherwise the raw command line
        ' is written as the first trace entry.
        vg4_tracesis_inizzializza("", ret)
        If ret = 0 Then GoTo fine

        vg4_tracesis_agg(DatiCnd, "Generico", "", 1)

        'setta editor per i report di stampa......
        vg3_settaEditorStampe("")

        ' The window title comes from the working folder (dirlav).
        Text = gest.Gestionale.ge3_intestazioneprogramma_(gest.Gestionale.ge2_dir.dirlav, "", False)


        '-----ISTRUZIONI PRINCIPALI DEL PROGRAMMA-------------------------
        RS1_10_imposta_canarini()
        '-Carica del file di struutura (.str)
        RS1_10_AssegnaDaStr3d()

        ' The check sets SB1_34_DatiSalvatiConv. A value of 0 stops here and ends the application,
        ' so the calculation and the panel refresh never run on data that failed the check.
        SB1_10_controlloDati_rischioSismicoConv()

        if SB1_34_DatiSalvatiConv=0 then
            GoTo fine
        End If

        SB1_10_Calcoli_rischioSismicoConv()

        ' Must come after the calculation, because it shows the PAM, ISV and class results that
        ' the calculation leaves in the SB1_34_* variables.
        RS1_10_pnn_aggiorna()

        '----FINE ISTRUZIONI PRINCIPALI ----------------------------------

        Me.Show()

        ' Leaves the handler so that the End under fine runs only on the failure paths.
        Exit Sub
fine:
        End

    End Sub

    Private Sub Bt_Chiudi_Click(sender As Object, e As EventArgs) Handles Bt_Chiudi.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies the values read from struttur.str into the shared SB1_34_* variables. Index 2 holds
    ''' SLD and index 3 holds SLV in every array.
    ''' </summary>
    Sub RS1_10_AssegnaDaStr3d()
        Dim ris As Integer = 1

        ' legstr fills RS1_32_str3d from dirlav\struttur.str and reports success in ris.
        RS1_32_str3d.legstr(gest.Gestionale.ge2_dir.dirlav, "struttur.str", ris, 1, 0)
        ' With Option Strict Off, False compares as 0. A 0 result returns early, so the SB1_34_*
        ' values keep whatever they held before.
        If ris = False Then
            Exit Sub
        End If

        'utilizzo dei dati della str3d

        SB1_34_PGAc_pre(2) = RS1_32_str3d.m3d_sbn_ag_SLD_PreIntervento
        SB1_34_PGAc_pre(3) = RS1_32_str3d.m3d_sbn_ag_SLV_PreIntervento

        SB1_34_PGAc_post(2) = RS1_32_str3d.m3d_sbn_ag_SLD_PostIntervento
        SB1_34_PGAc_post(3) = RS1_32_str3d.m3d_sbn_ag_SLV_PostIntervento
        'DOMANDA
        SB1_34_PGAd(2) = RS1_32_str3d.m3d_sbn_ag_SLD_Domanda
        SB1_34_PGAd(3) = RS1_32_str3d.m3d_sbn_ag_SLV_Domanda
        'Tempi di ritorno
        SB1_34_TrC_pre(2) = RS1_32_str3d.m3d_sbn_TR_SLD_PreIntervento
        SB1_34_TrC_pre(3) = RS1_32_str3d.m3d_sbn_TR_SLV_PreIntervento
        SB1_34_TrC_post(2) = RS1_32_str3d.m3d_sbn_TR_SLD_PostIntervento
        SB1_34_TrC_post(3) = RS1_32_str3d.m3d_sbn_TR_SLV_PostIntervento
        'DOMANDA
        SB1_34_Tr_dom(2) = RS1_32_str3d.m3d_sbn_TR_SLD_Domanda
        SB1_34_Tr_dom(3) = RS1_32_str3d.m3d_sbn_TR_SLV_Domanda
        'Verifica pre
        SB1_34_PreVerificato = RS1_32_str3d.m3d_sbn_VerificatoPreIntervento
        'Vita nominale
        SB1_34_vitaNom_pre = RS1_32_str3d.m3d_sbn_VitaNominale_PreIntervento
        SB1_34_vitaNom_post = RS1_32_str3d.m3d_sbn_VitaNominale_PostIntervento
        'DOMANDA
        SB1_34_vitaNom_dom = RS1_32_str3d.m3d_sbn_VitaNominale_Domanda

    End Sub

    ''' <summary>
    ''' Writes the results to the panel. Demand and pre-intervention inputs are always shown.
    ''' Post-intervention fields and the pre-intervention PAM and ISV results depend on flags set by
    ''' the check and the calculation.
    ''' </summary>
    Sub RS1_10_pnn_aggiorna()
        Tb_VitaNomDom.Text = SB1_34_vitaNom_dom.ToString
        Tb_PgaSldDom.Text = SB1_34_PGAd(2).ToString
        Tb_PgaSlvDom.Text = SB1_34_PGAd(3).ToString
        Tb_TrSldDom.Text = SB1_34_Tr_dom(2).ToString
        Tb_TrSlvDom.Text = SB1_34_Tr_dom(3).ToString

        Tb_VitaNomPre.Text = SB1_34_vitaNom_pre.ToString
        Tb_PgaSldPre.Text = SB1_34_PGAc_pre(2).ToString
        Tb_PgaSlvPre.Text = SB1_34_PGAc_pre(3).ToString
        Tb_TrSldPre.Text = SB1_34_TrC_pre(2).ToString
        Tb_TrSlvPre.Text = SB1_34_TrC_pre(3).ToString

        ' When SB1_34_DatiSalvatiConv is 1, every post-intervention input field shows "--" instead
        ' of a number.
        If SB1_34_DatiSalvatiConv = 1 Then
            Tb_VitaNomPost.Text = "--"
            Tb_PgaSldPost.Text = "--"
            Tb_PgaSlvPost.Text = "--"
            Tb_TrSldPost.Text = "--"
            Tb_TrSlvPost.Text = "--"
        Else
            Tb_VitaNomPost.Text = SB1_34_vitaNom_post.ToString
            Tb_PgaSldPost.Text = SB1_34_PGAc_post(2).ToString
            Tb_PgaSlvPost.Text = SB1_34_PGAc_post(3).ToString
            Tb_TrSldPost.Text = SB1_34_TrC_post(2).ToString
            Tb_TrSlvPost.Text = SB1_34_TrC_post(3).ToString
        End If

        ' PAM and ISV are rounded to one decimal, so 12.34 is shown as "12.3%". If the
        ' pre-intervention check is not verified, the numbers show "--" and the risk class is
        ' fixed to "G".
        If SB1_34_PreVerificato = 1 Then
            Tb_PamPre.Text = Math.Round(SB1_34_PAM_pre, 1).ToString & "%"
            Tb_IsvPre.Text = Math.Round(SB1_34_ISV_pre, 1).ToString & "%"
            ' The second argument picks the pre (0) or post (1) slot. The same 0/1 indexing is
            ' used for SB1_34_classeRischio and SB1_34_classeRischioInt.
            Tb_ClassePamPre.Text = SB1_10_ClassePAM_(SB1_34_PAM_pre, 0)
            Tb_ClasseIsvPre.Text = SB1_10_ClasseISV_(SB1_34_ISV_pre, 0)
            Tb_ClasseRisPre.Text = SB1_34_classeRischio(0)
        Else
            Tb_PamPre.Text = "--"
            Tb_IsvPre.Text = "--"
            Tb_ClassePamPre.Text = "--"
            Tb_ClasseIsvPre.Text = "--"
            Tb_ClasseRisPre.Text = "G"
        End If

        If SB1_34_DatiSalvatiConv = 1 Then
            Tb_PamPost.Text = "--"
            Tb_IsvPost.Text = "--"
            Tb_ClassePamPost.Text = "--"
            Tb_ClasseIsvPost.Text = "--"
            Tb_ClasseRisPost.Text = "--"
        Else
            Tb_PamPost.Text = Math.Round(SB1_34_PAM_post, 1).ToString & "%"
            Tb_IsvPost.Text = Math.Round(SB1_34_ISV_post, 1).ToString & "%"
            Tb_ClassePamPost.Text = SB1_10_ClassePAM_(SB1_34_PAM_post, 1)
            Tb_ClasseIsvPost.Text = SB1_10_ClasseISV_(SB1_34_ISV_post, 1)
            Tb_ClasseRisPost.Text = SB1_34_classeRischio(1)
        End If


        '###########-----
        Select Case SB1_34_classeRischioInt(0) '

            Case 7
                Tb_ClasseRisPre.BackColor = System.Drawing.Color.Red
            Case 6
                Tb_ClasseRisPre.BackColor = System.Drawing.Color.Orange
            Case 5
                Tb_ClasseRisPre.BackColor = System.Drawing.Color.Gold
            Case 4
                Tb_ClasseRisPre.BackColor = System.Drawing.Color.Yellow
            Case 3
                Tb_ClasseRisPre.BackColor = System.Drawing.Color.PaleGreen
            Case 2
                Tb_ClasseRisPre.BackColor = System.Drawing.Color.LightGreen
            Case 1
                Tb_ClasseRisPre.BackColor = System.Drawing.Color.ForestGreen
            Case 0
                Tb_ClasseRisPre.BackColor = System.Drawing.Color.Green
            Case Else

                Tb_ClasseRisPre.BackColor = SystemColors.Control

        End Select

        '#############-------------------

        Select Case SB1_34_classeRischioInt(1) '

            Case 7
                Tb_ClasseRisPost.BackColor = System.Drawing.Color.Red
            Case 6
                Tb_ClasseRisPost.BackColor = System.Drawing.Color.Orange
            Case 5
                Tb_ClasseRisPost.BackColor = System.Drawing.Color.Gold
            Case 4
                Tb_ClasseRisPost.BackColor = System.Drawing.Color.Yellow
            Case 3
                Tb_ClasseRisPost.BackColor = System.Drawing.Color.PaleGreen
            Case 2
                Tb_ClasseRisPost.BackColor = System.Drawing.Color.LightGreen
            Case 1
                Tb_ClasseRisPost.BackColor = System.Drawing.Color.ForestGreen
            Case 0
                Tb_ClasseRisPost.BackColor = System.Drawing.Color.Green
            Case Else

                Tb_ClasseRisPost.BackColor = SystemColors.Control

        End Select

        ' When the post-intervention fields show "--", the colour set just above is reset to the
        ' default so it does not suggest a class.
        If SB1_34_DatiSalvatiConv = 1 Then Tb_ClasseRisPost.BackColor = SystemColors.Control

    End Sub

    ''' <summary>
    ''' Sets the hover text for each result box. It does not depend on any data, so it can run
    ''' before anything is loaded.
    ''' </summary>
    Sub RS1_10_imposta_canarini()
        ToolTip1.SetToolTip(Tb_VitaNomDom, "Vita nominale per la domanda sismica")
        ToolTip1.SetToolTip(Tb_VitaNomPre, "Vita nominale per la situazione pre-intervento")
        ToolTip1.SetToolTip(Tb_VitaNomPost, "Vita nominale per la situazione post-intervento")
        '
        ToolTip1.SetToolTip(Tb_PgaSldDom, "Accelerazione di picco al suolo di domanda per SLD")
        ToolTip1.SetToolTip(Tb_PgaSlvDom, "Accelerazione di picco al suolo di domanda per SLV")

        ToolTip1.SetToolTip(Tb_PgaSldPre, "Accelerazione di picco al suolo per SLD pre-intervento")
        ToolTip1.SetToolTip(Tb_PgaSlvPre, "Accelerazione di picco al suolo per SLV pre-intervento")

        ToolTip1.SetToolTip(Tb_PgaSldPost, "Accelerazione di picco al suolo per SLD post-intervento")
        ToolTip1.SetToolTip(Tb_PgaSlvPost, "Accelerazione di picco al suolo per SLV post-intervento")


        '
        ToolTip1.SetToolTip(Tb_TrSldDom, "Tempo di ritorno di domanda per SLD")
        ToolTip1.SetToolTip(Tb_TrSlvDom, "Tempo di ritorno di domanda per SLV")

        ToolTip1.SetToolTip(Tb_TrSldPre, "Tempo di ritorno per SLD pre-intervento")
        ToolTip1.SetToolTip(Tb_TrSlvPre, "Tempo di ritorno per SLV pre-intervento")

        ToolTip1.SetToolTip(Tb_TrSldPost, "Tempo di ritorno per SLD post-intervento")
        ToolTip1.SetToolTip(Tb_TrSlvPost, "Tempo di ritorno per SLV post-intervento")

        '
        ToolTip1.SetToolTip(Tb_PamPre, "Perdita Annuale Media attesa per la situazione pre-intervento")
        ToolTip1.SetToolTip(Tb_PamPost, "Perdita Annuale Media attesa per la situazione post-intervento")
        '
        ToolTip1.SetToolTip(Tb_IsvPre, "Indice di Sicurezza per la Vita per la situazione pre-intervento")
        ToolTip1.SetToolTip(Tb_IsvPost, "Indice di Sicurezza per la Vita per la situazione post-intervento")

    End Sub


End Class
