' Handlers for a form that assembles a report of calculation printouts from the result files in
' the working directory Gestionale.ge2_dir.dirlav. Each category checkbox is backed by a slot of
' RD1_34_Tab_FilePresenti: when the slot is 1, the handler passes the tree node, a short code, the
' file paths and the checkbox to RD1_10_InserisciNodoAlbero or to its ordered variant; otherwise
' checking the box shows an error and unchecks it. The shared flag RD1_34_disattivaclick is raised
' around those programmatic uncheckings, and during it every checkbox handler and the beam sort
' handler return at once. The remaining handlers save and open the report, open the attachments
' form, and rebuild the beam node when the sort order changes.
Imports p_gest.gest, p_leggi3D.p_leggi3D
Imports System.IO

Partial Public Class RD1_00_tabulati
    Inherits System.Windows.Forms.Form

    '''''''''''''
    Private Sub Bt_SalvaRel_tab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_SalvaVis_tab.Click
        Dim DirRelazione As String
        Dim indnPag As Integer

        ' The page index starts at 1 and is handed to RD1_10_SalvataggioRelTab together with the
        ' output path, Relazione\RD_tabulati.rtf under the working directory.
        indnPag = 1
        DirRelazione = Gestionale.ge2_dir.dirlav + "\Relazione\RD_tabulati.rtf"
        RD1_10_SalvataggioRelTab(DirRelazione, indnPag)
        ' The file is opened only if it exists after the save, so a save that wrote nothing does
        ' not make Process.Start fail on a missing path; an existing file is opened with the
        ' program the system associates with .rtf.
        If File.Exists(DirRelazione) Then
            Process.Start(DirRelazione)
        End If
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub Bt_allegati_tab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_allegati_tab.Click
        Dim i, immpresenti As Integer
        Dim stringapresente As Integer

        immpresenti = 0
        For i = 0 To RD1_34_Imm3DO_numImm - 1
            stringapresente = InStr(RD1_34_Imm3DO(i), "userimg")
            If stringapresente <> 0 Then
                immpresenti = 1
                ' The first match is enough, so the scan stops there.
                Exit For
            End If
        Next
        If immpresenti = 1 Then
            ' The shared RD1_34_Imm3DO_dadove is set to 1 before the form is shown, so the value
            ' is already in place when the form opens.
            RD1_34_Imm3DO_dadove = 1
            My.Forms.RD1_00_Allegati.Show()
        Else
            MsgBox("Nessuna immagine disponibile per aggiunta allegati.", MsgBoxStyle.Information, "INSERIMENTO ALLEGATI")
        End If
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub Tc_Tabulati_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tc_Tabulati.SelectedIndexChanged
        ' The double-click hint label is hidden only on the second tab (index 1) and shown on
        ' every other tab.
        If Tc_Tabulati.SelectedIndex = 1 Then
            Lb_doppioClick.Hide()
        Else
            Lb_doppioClick.Show()
        End If
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub Cb_OrdTravi_Tab_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cb_OrdTravi_Tab.SelectedIndexChanged
        ' The selection is stored before the guard check, so the chosen order is kept even when
        ' the combo changes while RD1_34_disattivaclick is 1.
        RD1_34_Tab_SelezioneOrdinamento = Cb_OrdTravi_Tab.SelectedIndex
        If RD1_34_disattivaclick = 1 Then Exit Sub
        ' Slot 5 is the beam flag also checked by Ck_verTravi_tab; without beam files the new
        ' order is only stored.
        If RD1_34_Tab_FilePresenti(5) = 1 Then
            ' The node is collapsed, taken out of the tree and emptied before the rebuild, so the
            ' ordered insert below starts from an empty node.
            Travi.Collapse()
            Tv_tabulati.Nodes.Remove(Travi)
            Travi.Nodes.Clear()
            ' The sort criteria are set from the stored selection before the insert call, which
            ' receives RD1_34_Tab_TraviOrd. This runs whatever the state of Ck_verTravi_tab, which
            ' is passed to the insert call.
            RD1_10_CriteriOrd(RD1_34_Tab_SelezioneOrdinamento)
            RD1_10_InserisciNodoAlberoOrdinato(Travi, "TRC", RD1_34_Tab_pathTravi, Ck_verTravi_tab, RD1_34_Tab_TraviOrd)
        End If
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub Ck_DatiStr_tab_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ck_DatiStr_tab.CheckedChanged
        ' Single-slot path array for categories with one fixed file name in the working directory.
        Dim StrInd(0) As String

        If RD1_34_disattivaclick = 1 Then Exit Sub
        ' Slot 0 of RD1_34_Tab_FilePresenti stands for struttur.txt.
        If RD1_34_Tab_FilePresenti(0) = 1 Then
            StrInd(0) = Gestionale.ge2_dir.dirlav + "\struttur.txt"
            RD1_10_InserisciNodoAlbero(DatiStr, "STR", StrInd, Ck_DatiStr_tab)
        Else
            ' The warning appears only when the box is being checked; unchecking a box whose files
            ' are missing does nothing.
            If Ck_DatiStr_tab.Checked = True Then
                MsgBox("File struttur.txt assente!", MsgBoxStyle.Critical, "Modifica Relazione Tabulati di calcolo")
                ' Setting Checked to False raises CheckedChanged again. With the guard at 1 that
                ' nested call returns at the first line instead of repeating the message, and the
                ' guard goes back to 0 so later user clicks are handled.
                RD1_34_disattivaclick = 1
                Ck_DatiStr_tab.Checked = False
                RD1_34_disattivaclick = 0
            End If
        End If
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub Ck_Spost_tab_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ck_Spost_tab.CheckedChanged
        Dim StrInd(0) As String

        If RD1_34_disattivaclick = 1 Then Exit Sub
        ' Slot 1 covers nodal displacements, which can span several files, so the name list
        ' RD1_34_Tab_nomSpost is passed instead of a single path.
        If RD1_34_Tab_FilePresenti(1) = 1 Then
            RD1_10_InserisciNodoAlbero(SpostNod, "SPN", RD1_34_Tab_nomSpost, Ck_Spost_tab)
        Else
            If Ck_Spost_tab.Checked = True Then
                MsgBox("File di spostamenti nodali assenti!", MsgBoxStyle.Critical, "Modifica Relazione Tabulati di calcolo")
                RD1_34_disattivaclick = 1
                Ck_Spost_tab.Checked = False
                RD1_34_disattivaclick = 0
            End If
        End If
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub Ck_reazioni_tab_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ck_reazioni_tab.CheckedChanged
        Dim StrInd(0) As String

        If RD1_34_disattivaclick = 1 Then Exit Sub
        ' Slot 2 covers constraint reactions, with the name list RD1_34_Tab_nomReazVinc.
        If RD1_34_Tab_FilePresenti(2) = 1 Then
            RD1_10_InserisciNodoAlbero(ReazVinc, "RVC", RD1_34_Tab_nomReazVinc, Ck_reazioni_tab)
        Else
            If Ck_reazioni_tab.Checked = True Then
                MsgBox("File di reazioni vincolari assenti!", MsgBoxStyle.Critical, "Modifica Relazione Tabulati di calcolo")
                RD1_34_disattivaclick = 1
                Ck_reazioni_tab.Checked = False
                RD1_34_disattivaclick = 0
            End If
        End If
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub Ck_sol_aste_tab_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ck_sol_aste_tab.CheckedChanged
        Dim StrInd(0) As String

        If RD1_34_disattivaclick = 1 Then Exit Sub
        ' Slot 3 covers beam-element stresses, with the name list RD1_34_Tab_nomSollAst.
        If RD1_34_Tab_FilePresenti(3) = 1 Then
            RD1_10_InserisciNodoAlbero(SolAste, "AST", RD1_34_Tab_nomSollAst, Ck_sol_aste_tab)
        Else
            If Ck_sol_aste_tab.Checked = True Then
                MsgBox("File di sollecitazioni aste assenti!", MsgBoxStyle.Critical, "Modifica Relazione Tabulati di calcolo")
                RD1_34_disattivaclick = 1
                Ck_sol_aste_tab.Checked = False
                RD1_34_disattivaclick = 0
            End If
        End If
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub Ck_sol_gusci_tab_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ck_sol_gusci_tab.CheckedChanged
        Dim StrInd(0) As String

        If RD1_34_disattivaclick = 1 Then Exit Sub
        ' Slot 4 covers shell stresses, with the name list RD1_34_Tab_nomSollGus.
        If RD1_34_Tab_FilePresenti(4) = 1 Then
            RD1_10_InserisciNodoAlbero(SolGusci, "GUS", RD1_34_Tab_nomSollGus, Ck_sol_gusci_tab)
        Else
            If Ck_sol_gusci_tab.Checked = True Then
                MsgBox("File di sollecitazioni gusci assenti!", MsgBoxStyle.Critical, "Modifica Relazione Tabulati di calcolo")
                RD1_34_disattivaclick = 1
                Ck_sol_gusci_tab.Checked = False
                RD1_34_disattivaclick = 0
            End If
        End If
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub Ck_verTravi_tab_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ck_verTravi_tab.CheckedChanged
        Dim StrInd(0) As String

        If RD1_34_disattivaclick = 1 Then Exit Sub
        ' Slot 5 covers continuous beams. As in the sort handler, the criteria are set from
        ' RD1_34_Tab_SelezioneOrdinamento before the ordered insert.
        If RD1_34_Tab_FilePresenti(5) = 1 Then
            RD1_10_CriteriOrd(RD1_34_Tab_SelezioneOrdinamento)
            RD1_10_InserisciNodoAlberoOrdinato(Travi, "TRC", RD1_34_Tab_pathTravi, Ck_verTravi_tab, RD1_34_Tab_TraviOrd)
            ' Joist files are added under their own node only when RD1_34_TravettiLetti is above
            ' 0, and they share the beam checkbox, so both nodes follow the same tick.
            If RD1_34_TravettiLetti > 0 Then
                RD1_10_InserisciNodoAlbero(Travetti, "TRV", RD1_34_TravettiRelPath, Ck_verTravi_tab)
            End If
        Else
            If Ck_verTravi_tab.Checked = True Then
                MsgBox("File di trave continua assenti!", MsgBoxStyle.Critical, "Modifica Relazione Tabulati di calcolo")
                RD1_34_disattivaclick = 1
                Ck_verTravi_tab.Checked = False
                RD1_34_disattivaclick = 0
            End If
        End If
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub Ck_verPil_tab_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ck_verPil_tab.CheckedChanged
        Dim StrInd(0) As String

        If RD1_34_disattivaclick = 1 Then Exit Sub
        ' Slot 6 covers columns. No criteria call comes before the ordered insert, so
        ' RD1_34_Tab_PilOrd is passed as it is.
        If RD1_34_Tab_FilePresenti(6) = 1 Then
            RD1_10_InserisciNodoAlberoOrdinato(Pilastri, "PLS", RD1_34_Tab_pathPilas, Ck_verPil_tab, RD1_34_Tab_PilOrd)
        Else
            If Ck_verPil_tab.Checked = True Then
                MsgBox("File di pilastri assenti!", MsgBoxStyle.Critical, "Modifica Relazione Tabulati di calcolo")
                RD1_34_disattivaclick = 1
                Ck_verPil_tab.Checked = False
                RD1_34_disattivaclick = 0
            End If
        End If
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub Ck_gerarchia_tab_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ck_gerarchia_tab.CheckedChanged
        Dim StrInd(0) As String

        If RD1_34_disattivaclick = 1 Then Exit Sub
        ' Slot 7 covers the resistance hierarchy, with the single fixed file Ger_Res.txt.
        If RD1_34_Tab_FilePresenti(7) = 1 Then
            StrInd(0) = Gestionale.ge2_dir.dirlav + "\Ger_Res.txt"
            RD1_10_InserisciNodoAlbero(GerRes, "GER", StrInd, Ck_gerarchia_tab)
        Else
            If Ck_gerarchia_tab.Checked = True Then
                MsgBox("File di gerarchia delle resistenze assente!", MsgBoxStyle.Critical, "Modifica Relazione Tabulati di calcolo")
                RD1_34_disattivaclick = 1
                Ck_gerarchia_tab.Checked = False
                RD1_34_disattivaclick = 0
            End If
        End If
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub Ck_VerPiastre_tab_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ck_VerPiastre_tab.CheckedChanged
        Dim StrInd(0) As String

        If RD1_34_disattivaclick = 1 Then Exit Sub
        ' Slot 8 covers plates and walls, with the name list RD1_34_Tab_nomPiaSet.
        If RD1_34_Tab_FilePresenti(8) = 1 Then
            RD1_10_InserisciNodoAlbero(PiastreSetti, "EBD", RD1_34_Tab_nomPiaSet, Ck_VerPiastre_tab)
        Else
            If Ck_VerPiastre_tab.Checked = True Then
                MsgBox("File di piastre e setti assenti!", MsgBoxStyle.Critical, "Modifica Relazione Tabulati di calcolo")
                RD1_34_disattivaclick = 1
                Ck_VerPiastre_tab.Checked = False
                RD1_34_disattivaclick = 0
            End If
        End If
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub Ck_VerAsteAcc_tab_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ck_VerAsteAcc_tab.CheckedChanged
        Dim StrInd(0) As String

        If RD1_34_disattivaclick = 1 Then Exit Sub
        ' Slot 9 covers steel members, with the single fixed file Verifacc.txt.
        If RD1_34_Tab_FilePresenti(9) = 1 Then
            StrInd(0) = Gestionale.ge2_dir.dirlav + "\Verifacc.txt"
            RD1_10_InserisciNodoAlbero(AsteAcc, "ACC", StrInd, Ck_VerAsteAcc_tab)
        Else
            If Ck_VerAsteAcc_tab.Checked = True Then
                MsgBox("File di verifica aste in acciaio assente!", MsgBoxStyle.Critical, "Modifica Relazione Tabulati di calcolo")
                RD1_34_disattivaclick = 1
                Ck_VerAsteAcc_tab.Checked = False
                RD1_34_disattivaclick = 0
            End If
        End If
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub Ck_VerNodAcc_tab_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ck_VerNodAcc_tab.CheckedChanged
        Dim StrInd(0) As String

        If RD1_34_disattivaclick = 1 Then Exit Sub
        ' Slot 10 covers steel joints, with the name list RD1_34_Tab_nomNdAcc.
        If RD1_34_Tab_FilePresenti(10) = 1 Then
            RD1_10_InserisciNodoAlbero(NdAcc, "ND", RD1_34_Tab_nomNdAcc, Ck_VerNodAcc_tab)
        Else
            If Ck_VerNodAcc_tab.Checked = True Then
                MsgBox("File di verifica nodi in acciaio assenti!", MsgBoxStyle.Critical, "Modifica Relazione Tabulati di calcolo")
                RD1_34_disattivaclick = 1
                Ck_VerNodAcc_tab.Checked = False
                RD1_34_disattivaclick = 0
            End If
        End If
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub Ck_VerSez_tab_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ck_VerSez_tab.CheckedChanged
        Dim StrInd(0) As String

        If RD1_34_disattivaclick = 1 Then Exit Sub
        ' Slot 11 covers section checks, with the name list RD1_34_Tab_nomVSez.
        If RD1_34_Tab_FilePresenti(11) = 1 Then
            RD1_10_InserisciNodoAlbero(VerSez, "VSE", RD1_34_Tab_nomVSez, Ck_VerSez_tab)
        Else
            If Ck_VerSez_tab.Checked = True Then
                MsgBox("File di verifica sezione assenti!", MsgBoxStyle.Critical, "Modifica Relazione Tabulati di calcolo")
                RD1_34_disattivaclick = 1
                Ck_VerSez_tab.Checked = False
                RD1_34_disattivaclick = 0
            End If
        End If
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub Ck_VerMur_tab_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ck_VerMur_tab.CheckedChanged
        ' Two slots: index 0 holds the masonry report and index 1 the GFRP report. A slot whose
        ' file is not found keeps the default Nothing of a String array element.
        Dim StrInd(1) As String

        If RD1_34_disattivaclick = 1 Then Exit Sub
        If RD1_34_Tab_FilePresenti(12) = 1 Then
            ' The .rtf report wins over the .txt one. If only VERMURATURE.txt and GFRP-report.rtf
            ' exist, the array becomes {dirlav\VERMURATURE.txt, dirlav\GFRP-report.rtf}.
            If File.Exists(Gestionale.ge2_dir.dirlav + "\VERMURATURE.rtf") Then
                StrInd(0) = Gestionale.ge2_dir.dirlav + "\VERMURATURE.rtf"
            ElseIf File.Exists(Gestionale.ge2_dir.dirlav + "\VERMURATURE.txt") Then
                StrInd(0) = Gestionale.ge2_dir.dirlav + "\VERMURATURE.txt"
            End If
            If File.Exists(Gestionale.ge2_dir.dirlav + "\GFRP-report.rtf") Then StrInd(1) = Gestionale.ge2_dir.dirlav + "\GFRP-report.rtf"
            RD1_10_InserisciNodoAlbero(Murature, "MUR", StrInd, Ck_VerMur_tab)
        Else
            If Ck_VerMur_tab.Checked = True Then
                MsgBox("File di verifica murataura assente!", MsgBoxStyle.Critical, "Modifica Relazione Tabulati di calcolo")
                RD1_34_disattivaclick = 1
                Ck_VerMur_tab.Checked = False
                RD1_34_disattivaclick = 0
            End If
        End If
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub Ck_VerAsteLeg_tab_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ck_VerAsteLeg_tab.CheckedChanged
        Dim StrInd(0) As String

        If RD1_34_disattivaclick = 1 Then Exit Sub
        ' Slot 13 covers timber members, with the single fixed file VerAstLegno.txt.
        If RD1_34_Tab_FilePresenti(13) = 1 Then
            StrInd(0) = Gestionale.ge2_dir.dirlav + "\VerAstLegno.txt"
            RD1_10_InserisciNodoAlbero(AsteLegno, "LGN", StrInd, Ck_VerAsteLeg_tab)
        Else
            If Ck_VerAsteLeg_tab.Checked = True Then
                MsgBox("File di verifica aste in legno assente!", MsgBoxStyle.Critical, "Modifica Relazione Tabulati di calcolo")
                RD1_34_disattivaclick = 1
                Ck_VerAsteLeg_tab.Checked = False
                RD1_34_disattivaclick = 0
            End If
        End If
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub Ck_VerCap_tab_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ck_VerGeot_tab.CheckedChanged
        ' The Handles clause wires this handler to Ck_VerGeot_tab, and slot 14 covers foundation
        ' checks, with the name list RD1_34_Tab_nomGeotecnica.
        If RD1_34_disattivaclick = 1 Then Exit Sub
        If RD1_34_Tab_FilePresenti(14) = 1 Then
            RD1_10_InserisciNodoAlbero(Geotecnica, "GEO", RD1_34_Tab_nomGeotecnica, Ck_VerGeot_tab)
        Else
            If Ck_VerGeot_tab.Checked = True Then
                MsgBox("File di verifica delle fondazioni assenti!", MsgBoxStyle.Critical, "Modifica Relazione Tabulati di calcolo")
                RD1_34_disattivaclick = 1
                Ck_VerGeot_tab.Checked = False
                RD1_34_disattivaclick = 0
            End If
        End If
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub Ck_VerPlinti_tab_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ck_VerPlinti_tab.CheckedChanged
        If RD1_34_disattivaclick = 1 Then Exit Sub
        ' Slot 15 covers footings, with the name list RD1_34_Tab_nomPlinti; the guard and uncheck
        ' pattern is the same as in the other handlers.
        If RD1_34_Tab_FilePresenti(15) = 1 Then
            RD1_10_InserisciNodoAlbero(Plinti, "PLI", RD1_34_Tab_nomPlinti, Ck_VerPlinti_tab)
        Else
            If Ck_VerPlinti_tab.Checked = True Then
                MsgBox("File di plinti assente!", MsgBoxStyle.Critical, "Modifica Relazione Tabulati di calcolo")
                RD1_34_disattivaclick = 1
                Ck_VerPlinti_tab.Checked = False
                RD1_34_disattivaclick = 0
            End If
        End If
    End Sub
End Class
