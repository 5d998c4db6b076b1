' Works out which calculation-report files exist in the working folder ge2_dir.dirlav and shows
' them on the report panel, as sixteen present/absent icons and as a tree of files for the checked
' categories. RD1_10_FilRelazionePresenti sets the shared flags RD1_34_Tab_FilePresenti(0..15) and
' fills the per-category path arrays. RD1_10_CriteriOrd fills the display orders
' RD1_34_Tab_TraviOrd and RD1_34_Tab_PilOrd. RD1_10_pnn_tabulati reads the flags, path arrays and
' orders to set the icons and rebuild the tree. It only reflects the folder as of the last run of
' the other two.
#Region "Imports"
Imports System.IO
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports p_gest.gest
#End Region

Partial Public Class RD1_00_tabulati
    Inherits Form

    ''' <summary>
    ''' Scans the working folder and sets one flag per report category. The flags are only ever set
    ''' to 1 here and never cleared. Name-array slots beyond the new counts are not cleared either,
    ''' so values from an earlier call can remain.
    ''' </summary>
    Sub RD1_10_FilRelazionePresenti()
        Dim j, e, i As Integer
        ' Each counter is the next free slot of one path list. Visual Basic starts local Integers
        ' at 0, so every list fills from slot 0 and stays packed.
        Dim cont, cont2, cont3, cont4, cont5, cont6, cont7 As Integer

        Dim path As String
        Dim srvere As System.IO.StreamReader
        Dim stringa As String
        Dim ind As Integer
        Dim SRverMuri As System.IO.StreamReader
        Dim ExMsg As System.Exception

        path = ""

        j = 0
        ' Rebuilds each beam path from its name and sets flag 5 if at least one of those files
        ' exists.
        For ind = 0 To RD1_34_TrLette - 1
            RD1_34_Tab_pathTravi(ind) = ge2_dir.dirlav & "\" & RD1_34_Tab_nomTravi(ind)
            If System.IO.File.Exists(RD1_34_Tab_pathTravi(ind)) = True Then
                RD1_34_Tab_FilePresenti(5) = 1
            End If
        Next

        ' Joist paths are tested exactly as stored, without the working-folder prefix, and also
        ' count toward flag 5.
        For i = 0 To RD1_34_TravettiLetti - 1
            If System.IO.File.Exists(RD1_34_TravettiRelPath(i)) = True Then
                RD1_34_Tab_FilePresenti(5) = 1
            End If

        Next

        '  Trovare i nomi file dei pilastri
        j = 0
        ' Same as the beams, for columns, setting flag 6.
        For e = 0 To RD1_34_PlLetti - 1
            RD1_34_Tab_pathPilas(e) = ge2_dir.dirlav & "\" & RD1_34_Tab_nomPilas(e)
            If System.IO.File.Exists(RD1_34_Tab_pathPilas(e)) = True Then
                RD1_34_Tab_FilePresenti(6) = 1
            End If
        Next

        '  Trovare i nomi file delle piastre e dei setti
        j = 0
        For e = 0 To RD1_34_PsLetti - 1
            ' Replaces the last four characters of the stored name with ".txt", so "P1.dat"
            ' becomes "P1.txt"; each name needs at least four characters. j only advances on a
            ' hit, so found plate and wall files sit packed from slot 0.
            path = Strings.Left(RD1_34_PsNomfil(e), RD1_34_PsNomfil(e).Length - 4) + ".txt"
            If System.IO.File.Exists(path) = True Then
                RD1_34_Tab_nomPiaSet(j) = path
                RD1_34_Tab_FilePresenti(8) = 1
                j = j + 1
            End If
        Next

        ' "_FESS" files follow the plate and wall files found above, with no gap.
        For Each foundFile As String In My.Computer.FileSystem.GetFiles(ge2_dir.dirlav, FileIO.SearchOption.SearchTopLevelOnly, "*.txt")
            ' GetFiles with "*.txt" can also return longer extensions; this keeps only paths
            ' ending exactly in ".txt", in any case.
            If foundFile.Length > 5 AndAlso Strings.Right(LCase(foundFile), 4) = ".txt" Then

                Try
                    srvere = New StreamReader(foundFile)
                    Using (srvere)

                        ' Only the first 16 lines are examined. Past end of file ReadLine returns
                        ' Nothing, and InStr on Nothing gives 0, so short files simply stop
                        ' matching.
                        For i = 0 To 15
                            stringa = srvere.ReadLine
                            If InStr(stringa, "VERIFICA SEZIONE") <> 0 Then
                                ' The file is added once per matching line. A heading repeated
                                ' within the first 16 lines therefore lists the same file twice.
                                RD1_34_Tab_nomVSez(cont) = foundFile
                                cont = cont + 1
                                RD1_34_Tab_FilePresenti(11) = 1
                            End If
                            If InStr(stringa, "DISTRIBUZIONE PUNTI MAGLIA") <> 0 Then
                                RD1_34_Tab_nomPlinti(cont2) = foundFile

                                cont2 = cont2 + 1
                                RD1_34_Tab_FilePresenti(15) = 1
                            End If
                        Next

                    End Using
                Catch ExMsg
                    ' A read error is reported for that file only and the scan goes on. The
                    ' name-based tests below still run for it.
                    MsgBox("Errore in lettura del file" + foundFile + Chr(13) + "Messaggio: " + ExMsg.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, ge2_TITOLOPROG)
                End Try

                ' These tests search the whole lower-cased path, not just the file name. One file
                ' can therefore land in several lists.
                If InStr(LCase(foundFile), LCase("RelSLU_ND")) <> 0 Then
                    RD1_34_Tab_nomNdAcc(cont3) = foundFile
                    cont3 = cont3 + 1
                    RD1_34_Tab_FilePresenti(10) = 1
                End If
                If InStr(LCase(foundFile), "defo_") <> 0 Or InStr(LCase(foundFile), LCase("DEFOC")) <> 0 Then
                    RD1_34_Tab_nomSpost(cont4) = foundFile
                    cont4 = cont4 + 1
                    RD1_34_Tab_FilePresenti(1) = 1
                End If

                If InStr(LCase(foundFile), "reav_") <> 0 Or InStr(LCase(foundFile), LCase("REAVC")) <> 0 Then
                    RD1_34_Tab_nomReazVinc(cont5) = foundFile
                    cont5 = cont5 + 1
                    RD1_34_Tab_FilePresenti(2) = 1
                End If

                If InStr(LCase(foundFile), "ast7_") <> 0 Or InStr(LCase(foundFile), LCase("AST7C")) <> 0 Then
                    RD1_34_Tab_nomSollAst(cont6) = foundFile
                    cont6 = cont6 + 1
                    RD1_34_Tab_FilePresenti(3) = 1
                End If

                ' Any of the four patterns "gus4_", "gus3_", "gus4c" or "gus3c" puts the file in
                ' the shell-results list.
                If InStr(LCase(foundFile), "gus4_") <> 0 Or InStr(LCase(foundFile), "gus3_") <> 0 Or InStr(LCase(foundFile), "gus4c") <> 0 Or InStr(LCase(foundFile), "gus3c") <> 0 Then
                    RD1_34_Tab_nomSollGus(cont7) = foundFile
                    cont7 = cont7 + 1
                    RD1_34_Tab_FilePresenti(4) = 1
                End If

                ' These entries extend the plate/wall list but do not set flag 8 by themselves.
                ' That flag depends only on the converted plate/wall names found earlier.
                If InStr(LCase(foundFile), LCase("_FESS")) <> 0 Then
                    RD1_34_Tab_nomPiaSet(j) = foundFile
                    j = j + 1
                End If

            End If
        Next

        ' cont is reused as the slot counter for the geotechnical list.
        cont = 0
        ' GetFiles throws if the fondaz subfolder does not exist, so it is scanned only when
        ' present.
        If System.IO.Directory.Exists(ge2_dir.dirlav & "\fondaz") Then
        For Each foundFile As String In My.Computer.FileSystem.GetFiles(ge2_dir.dirlav & "\fondaz", FileIO.SearchOption.SearchTopLevelOnly, "*.txt")
            If foundFile.Length > 5 AndAlso Strings.Right(LCase(foundFile), 4) = ".txt" Then
                ' Either "pg_cpo" or "pg_ced" anywhere in the lower-cased path marks a
                ' geotechnical report.
                If InStr(LCase(foundFile), "pg_cpo") <> 0 Or InStr(LCase(foundFile), "pg_ced") <> 0 Then
                    RD1_34_Tab_nomGeotecnica(cont) = foundFile
                    cont = cont + 1
                    RD1_34_Tab_FilePresenti(14) = 1
                End If
            End If
        Next
        End If

        ' RTF files whose first 16 lines contain "NA101" join the same node-check list as the
        ' RelSLU_ND text files. cont3 continues from where the text scan left it.
        For Each foundFile As String In My.Computer.FileSystem.GetFiles(ge2_dir.dirlav, FileIO.SearchOption.SearchTopLevelOnly, "*.rtf")
            If foundFile.Length > 5 AndAlso Strings.Right(LCase(foundFile), 4) = ".rtf" Then
                Try
                    SRverMuri = New StreamReader(foundFile)
                    Using (SRverMuri)
                        For i = 0 To 15
                            stringa = SRverMuri.ReadLine
                            If InStr(stringa, "NA101") <> 0 Then
                                RD1_34_Tab_nomNdAcc(cont3) = foundFile
                                cont3 = cont3 + 1
                                RD1_34_Tab_FilePresenti(10) = 1
                            End If
                        Next
                    End Using
                Catch ExMsg
                    MsgBox("Errore in lettura del file" + foundFile + Chr(13) + "Messaggio: " + ExMsg.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, ge2_TITOLOPROG)
                End Try
            End If
        Next

        ' Single-file categories are detected by fixed names directly in the working folder.
        If File.Exists(ge2_dir.dirlav & "\STRUTTUR.TXT") Then
            RD1_34_Tab_FilePresenti(0) = 1
        End If
        If File.Exists(ge2_dir.dirlav & "\GER_RES.txt") Then
            RD1_34_Tab_FilePresenti(7) = 1
        End If
        If File.Exists(ge2_dir.dirlav & "\VERIFACC.TXT") Then
            RD1_34_Tab_FilePresenti(9) = 1
        End If
        ' Either extension of the masonry report is enough to set flag 12.
        If File.Exists(ge2_dir.dirlav & "\VERMURATURE.rtf") Or File.Exists(ge2_dir.dirlav & "\VERMURATURE.txt") Then
            RD1_34_Tab_FilePresenti(12) = 1
        End If
        If File.Exists(ge2_dir.dirlav & "\VerAstLegno.txt") Then
            RD1_34_Tab_FilePresenti(13) = 1
        End If

    End Sub

    ''' <summary>
    ''' Refreshes the panel from the current flags, name arrays and ordering tables. Each category's
    ''' icon reflects its flag alone. Its tree entries appear only when its checkbox is also ticked.
    ''' </summary>
    Sub RD1_10_pnn_tabulati()
        Dim i, j As Integer
        j = 0
        ' RD1_34_disattivaclick is set to 1 while the combo selection and icons are assigned, and
        ' set back to 0 afterwards.
        RD1_34_disattivaclick = 1

        ' Restores the stored sort choice into the combo before anything else is shown.
        Cb_OrdTravi_Tab.SelectedIndex = RD1_34_Tab_SelezioneOrdinamento

        ' Each flag index maps to one picture box. Index 0 is structure data and 5 is beams, up to
        ' 15 for plinths, following the order the flags are set in RD1_10_FilRelazionePresenti.
        If RD1_34_Tab_FilePresenti(0) = 1 Then
            Pb_DatiStr_tab.Image = RD1_00_principale.IL_principale.Images("presente")
        Else
            Pb_DatiStr_tab.Image = RD1_00_principale.IL_principale.Images("assente")
        End If

        If RD1_34_Tab_FilePresenti(1) = 1 Then
            Pb_Spost_tab.Image = RD1_00_principale.IL_principale.Images("presente")
        Else
            Pb_Spost_tab.Image = RD1_00_principale.IL_principale.Images("assente")
        End If

        If RD1_34_Tab_FilePresenti(2) = 1 Then
            Pb_reazioni_tab.Image = RD1_00_principale.IL_principale.Images("presente")
        Else
            Pb_reazioni_tab.Image = RD1_00_principale.IL_principale.Images("assente")
        End If

        If RD1_34_Tab_FilePresenti(3) = 1 Then
            Pb_sol_aste_tab.Image = RD1_00_principale.IL_principale.Images("presente")
        Else
            Pb_sol_aste_tab.Image = RD1_00_principale.IL_principale.Images("assente")
        End If

        If RD1_34_Tab_FilePresenti(4) = 1 Then
            Pb_sol_gusci_tab.Image = RD1_00_principale.IL_principale.Images("presente")
        Else
            Pb_sol_gusci_tab.Image = RD1_00_principale.IL_principale.Images("assente")
        End If

        If RD1_34_Tab_FilePresenti(5) = 1 Then
            Pb_verTravi_tab.Image = RD1_00_principale.IL_principale.Images("presente")
        Else
            Pb_verTravi_tab.Image = RD1_00_principale.IL_principale.Images("assente")
        End If

        If RD1_34_Tab_FilePresenti(6) = 1 Then
            Pb_verPil_tab.Image = RD1_00_principale.IL_principale.Images("presente")
        Else
            Pb_verPil_tab.Image = RD1_00_principale.IL_principale.Images("assente")
        End If

        If RD1_34_Tab_FilePresenti(7) = 1 Then
            Pb_gerarchia_tab.Image = RD1_00_principale.IL_principale.Images("presente")
        Else
            Pb_gerarchia_tab.Image = RD1_00_principale.IL_principale.Images("assente")
        End If

        If RD1_34_Tab_FilePresenti(8) = 1 Then
            Pb_VerPiastre_tab.Image = RD1_00_principale.IL_principale.Images("presente")
        Else
            Pb_VerPiastre_tab.Image = RD1_00_principale.IL_principale.Images("assente")
        End If

        If RD1_34_Tab_FilePresenti(9) = 1 Then
            Pb_VerAsteAcc_tab.Image = RD1_00_principale.IL_principale.Images("presente")
        Else
            Pb_VerAsteAcc_tab.Image = RD1_00_principale.IL_principale.Images("assente")
        End If

        If RD1_34_Tab_FilePresenti(10) = 1 Then
            Pb_VerNodAcc_tab.Image = RD1_00_principale.IL_principale.Images("presente")
        Else
            Pb_VerNodAcc_tab.Image = RD1_00_principale.IL_principale.Images("assente")
        End If

        If RD1_34_Tab_FilePresenti(11) = 1 Then
            Pb_VerSez_tab.Image = RD1_00_principale.IL_principale.Images("presente")
        Else
            Pb_VerSez_tab.Image = RD1_00_principale.IL_principale.Images("assente")
        End If

        If RD1_34_Tab_FilePresenti(12) = 1 Then
            Pb_VerMur_tab.Image = RD1_00_principale.IL_principale.Images("presente")
        Else
            Pb_VerMur_tab.Image = RD1_00_principale.IL_principale.Images("assente")
        End If

        If RD1_34_Tab_FilePresenti(13) = 1 Then
            Pb_VerAsteLeg_tab.Image = RD1_00_principale.IL_principale.Images("presente")
        Else
            Pb_VerAsteLeg_tab.Image = RD1_00_principale.IL_principale.Images("assente")
        End If

        If RD1_34_Tab_FilePresenti(14) = 1 Then
            Pb_VerCap_tab.Image = RD1_00_principale.IL_principale.Images("presente")
        Else
            Pb_VerCap_tab.Image = RD1_00_principale.IL_principale.Images("assente")
        End If

        If RD1_34_Tab_FilePresenti(15) = 1 Then
            Pb_VerPlinti_tab.Image = RD1_00_principale.IL_principale.Images("presente")
        Else
            Pb_VerPlinti_tab.Image = RD1_00_principale.IL_principale.Images("assente")
        End If
        RD1_34_disattivaclick = 0

        ' The tree is emptied before any category is re-inserted. Each category branch clears its
        ' own child nodes before adding files.
        Tv_tabulati.Nodes.Clear()

        '*************************************************************
        '******  Aggiornamento albero relazione presente *************
        '**************************************************************

        If Ck_DatiStr_tab.Checked = True And RD1_34_Tab_FilePresenti(0) = 1 Then
            ' A single known file is wrapped in a one-element array, because the insert routine
            ' takes an array of paths.
            Dim nomStrut(0) As String
            nomStrut(0) = ge2_dir.dirlav & "\struttur.txt"
            DatiStr.Nodes.Clear()
            RD1_10_InserisciNodoAlbero(DatiStr, "STR", nomStrut, Ck_DatiStr_tab)
        End If

        If Ck_Spost_tab.Checked = True And RD1_34_Tab_FilePresenti(1) = 1 Then
            SpostNod.Nodes.Clear()
            RD1_10_InserisciNodoAlbero(SpostNod, "SPN", RD1_34_Tab_nomSpost, Ck_Spost_tab)
        End If

        If Ck_reazioni_tab.Checked = True And RD1_34_Tab_FilePresenti(2) = 1 Then
            ReazVinc.Nodes.Clear()
            RD1_10_InserisciNodoAlbero(ReazVinc, "RVC", RD1_34_Tab_nomReazVinc, Ck_reazioni_tab)
        End If

        If Ck_sol_aste_tab.Checked = True And RD1_34_Tab_FilePresenti(3) = 1 Then
            SolAste.Nodes.Clear()
            RD1_10_InserisciNodoAlbero(SolAste, "AST", RD1_34_Tab_nomSollAst, Ck_sol_aste_tab)
        End If

        If Ck_sol_gusci_tab.Checked = True And RD1_34_Tab_FilePresenti(4) = 1 Then
            SolGusci.Nodes.Clear()
            RD1_10_InserisciNodoAlbero(SolGusci, "GUS", RD1_34_Tab_nomSollGus, Ck_sol_gusci_tab)
        End If

        If Ck_verTravi_tab.Checked = True And RD1_34_Tab_FilePresenti(5) = 1 Then
            Travi.Nodes.Clear()
            Travetti.Nodes.Clear()
            ' Beams go through the ordered insert, which receives RD1_34_Tab_TraviOrd as its order
            ' table. The table and RD1_34_Tab_pathTravi are both set by RD1_10_CriteriOrd. Joists
            ' are added unordered, and only when at least one was read.
            RD1_10_InserisciNodoAlberoOrdinato(Travi, "TRC", RD1_34_Tab_pathTravi, Ck_verTravi_tab, RD1_34_Tab_TraviOrd)
            If RD1_34_TravettiLetti > 0 Then RD1_10_InserisciNodoAlbero(Travetti, "TRV", RD1_34_TravettiRelPath, Ck_verTravi_tab)
        End If

        If Ck_verPil_tab.Checked = True And RD1_34_Tab_FilePresenti(6) = 1 Then
            Pilastri.Nodes.Clear()
            ' Columns use the same ordered insert with RD1_34_Tab_PilOrd, which RD1_10_CriteriOrd
            ' fills in read order.
            RD1_10_InserisciNodoAlberoOrdinato(Pilastri, "PLS", RD1_34_Tab_pathPilas, Ck_verPil_tab, RD1_34_Tab_PilOrd)
        End If

        If Ck_gerarchia_tab.Checked = True And RD1_34_Tab_FilePresenti(7) = 1 Then
            Dim nomGerarchia(0) As String
            nomGerarchia(0) = ge2_dir.dirlav & "\Ger_Res.txt"
            GerRes.Nodes.Clear()
            RD1_10_InserisciNodoAlbero(GerRes, "GER", nomGerarchia, Ck_gerarchia_tab)
        End If

        If Ck_VerPiastre_tab.Checked = True And RD1_34_Tab_FilePresenti(8) = 1 Then
            PiastreSetti.Nodes.Clear()
            ' This list holds the converted plate/wall names first, then the "_FESS" files, as
            ' packed by RD1_10_FilRelazionePresenti.
            RD1_10_InserisciNodoAlbero(PiastreSetti, "EBD", RD1_34_Tab_nomPiaSet, Ck_VerPiastre_tab)
        End If

        If Ck_VerAsteAcc_tab.Checked = True And RD1_34_Tab_FilePresenti(9) = 1 Then
            Dim RD1_toVerifacc(0) As String
            RD1_toVerifacc(0) = ge2_dir.dirlav & "\Verifacc.txt"
            AsteAcc.Nodes.Clear()
            RD1_10_InserisciNodoAlbero(AsteAcc, "ACC", RD1_toVerifacc, Ck_VerAsteAcc_tab)
        End If

        If Ck_VerNodAcc_tab.Checked = True And RD1_34_Tab_FilePresenti(10) = 1 Then
            NdAcc.Nodes.Clear()
            RD1_10_InserisciNodoAlbero(NdAcc, "ND", RD1_34_Tab_nomNdAcc, Ck_VerNodAcc_tab)
        End If

        If Ck_VerSez_tab.Checked = True And RD1_34_Tab_FilePresenti(11) = 1 Then
            VerSez.Nodes.Clear()
            RD1_10_InserisciNodoAlbero(VerSez, "VSE", RD1_34_Tab_nomVSez, Ck_VerSez_tab)
        End If

        If Ck_VerMur_tab.Checked = True And RD1_34_Tab_FilePresenti(12) = 1 Then
            Dim RD1_toVERMURATURE(0) As String
            ' If both files exist, the .rtf assignment on the next line runs second and wins. If
            ' only the .txt exists, it is the one shown.
            If File.Exists(ge2_dir.dirlav & "\VERMURATURE.txt") = True Then RD1_toVERMURATURE(0) = ge2_dir.dirlav & "\VERMURATURE.txt"
            If File.Exists(ge2_dir.dirlav & "\VERMURATURE.rtf") = True Then RD1_toVERMURATURE(0) = ge2_dir.dirlav & "\VERMURATURE.rtf"
            Murature.Nodes.Clear()
            RD1_10_InserisciNodoAlbero(Murature, "MUR", RD1_toVERMURATURE, Ck_VerMur_tab)
        End If

        If Ck_VerAsteLeg_tab.Checked = True And RD1_34_Tab_FilePresenti(13) = 1 Then
            Dim verLegnoTxt(0) As String
            verLegnoTxt(0) = ge2_dir.dirlav & "\VerAstLegno.txt"
            AsteLegno.Nodes.Clear()
            RD1_10_InserisciNodoAlbero(AsteLegno, "LGN", verLegnoTxt, Ck_VerAsteLeg_tab)
        End If

        If Ck_VerGeot_tab.Checked = True And RD1_34_Tab_FilePresenti(14) = 1 Then
            Geotecnica.Nodes.Clear()
            RD1_10_InserisciNodoAlbero(Geotecnica, "GEO", RD1_34_Tab_nomGeotecnica, Ck_VerGeot_tab)
        End If

        If Ck_VerPlinti_tab.Checked = True And RD1_34_Tab_FilePresenti(15) = 1 Then
            Plinti.Nodes.Clear()
            RD1_10_InserisciNodoAlbero(Plinti, "PLI", RD1_34_Tab_nomPlinti, Ck_VerPlinti_tab)
        End If

        ' AutoScroll is off while the attachment list is inserted at Lb_titolo_cap.Location.Y +
        ' 470, and is turned back on afterwards.
        Panel2.AutoScroll = False
        RD1_50_inserisciElencoAllegati(1, 9, Lb_titolo_cap.Location.Y + 470, Panel2)

        Panel2.AutoScroll = True

        ' Looks for any image whose row-1 selection flag is 1 and stops at the first one. With no
        ' images, j stays 0 and the attachments label is hidden.
        For i = 0 To RD1_34_Imm3DO_numImm - 1
            If RD1_34_Imm3DO_selez(1, i) = 1 Then
                j = 1
                Exit For
            End If
        Next
        If j = 1 Then
            Lb_allegati.Visible = True
        Else
            Lb_allegati.Visible = False
        End If

        ' Set to 0 again at the end of the method, after the tree and attachment list are rebuilt.
        RD1_34_disattivaclick = 0
    End Sub

    ''' <summary>
    ''' Builds the beam display order: modoTravi 1 sorts by elevation, 0 sorts the paths themselves,
    ''' and any other value leaves read order. Columns always get read order. Because vet and
    ''' tabTrav have 301 rows, at most 301 beams can be sorted.
    ''' </summary>
    Sub RD1_10_CriteriOrd(ByVal modoTravi As Integer)
        Dim tabTrav(,) As Double
        Dim ind, k, q, w As Integer
        Dim t, x, i As Integer
        Dim vet() As Double
        Dim dispcas As Integer
        Dim dispQuota As Integer
        'ordinamento travi
        If RD1_34_Tab_FilePresenti(5) = 1 And RD1_34_TrLette > 0 Then

            ' Each row of tabTrav describes one run of equal elevations: column 0 counts the beams
            ' in it and column 1 holds its elevation.
            ReDim tabTrav(300, 1)
            dispcas = 0
            dispQuota = 0
            ind = 0
            ReDim vet(300)
            ' The copy needs at least 301 values in RD1_34_Tr_quotanNd3Dini. Only the first
            ' RD1_34_TrLette slots are sorted; the unused ones past them are left in place.
            Array.Copy(RD1_34_Tr_quotanNd3Dini, vet, 301)
            ' The paths go back to read order, which the elevations follow, before either sort.
            For k = 0 To RD1_34_TrLette - 1
                ' Order slot k starts out pointing to beam k, and the paths are rebuilt from the
                ' names so both follow read order.
                RD1_34_Tab_TraviOrd(k) = k
                RD1_34_Tab_pathTravi(k) = ge2_dir.dirlav & "\" & RD1_34_Tab_nomTravi(k)
            Next
            ' Slots beyond the beams read are marked -1, so they can be told apart from real
            ' indices.
            For q = RD1_34_TrLette To RD1_34_Tab_TraviOrd.Length - 1
                RD1_34_Tab_TraviOrd(q) = -1
            Next
            If modoTravi = 1 Then
                ' Sorts the first RD1_34_TrLette elevations and moves the beam indices along with
                ' them, so slot k of the order names the beam with the k-th lowest elevation.
                Array.Sort(Of Double, Integer)(vet, RD1_34_Tab_TraviOrd, 0, RD1_34_TrLette)
                ' The compaction writes back into the same array it is enumerating. This is safe
                ' because dispcas never passes the current read position. Example: if the array holds
                ' (-1, 2, -1, 0, 1, ...), the first three slots become (2, 0, 1). Slots from
                ' dispcas onward keep their earlier contents.
                For Each w In RD1_34_Tab_TraviOrd
                    If w <> -1 Then
                        RD1_34_Tab_TraviOrd(dispcas) = w
                        dispcas += 1
                    End If
                Next
                ' Counts runs of equal elevations in the sorted values. Example: sorted elevations
                ' (3, 3, 6) give row 0 a count of 2 at 3 and row 1 a count of 1 at 6.
                tabTrav(0, 0) = 1
                tabTrav(0, 1) = RD1_34_Tr_quotanNd3Dini(0)
                For t = 0 To RD1_34_TrLette - 2
                    If vet(t) = vet(t + 1) Then
                        tabTrav(dispQuota, 0) += 1
                        tabTrav(dispQuota, 1) = vet(t)
                    Else
                        dispQuota += 1
                        tabTrav(dispQuota, 0) += 1
                        tabTrav(dispQuota, 1) = vet(t + 1)
                    End If
                Next
                For x = 0 To RD1_34_TrLette - 1
                    ' The sort by elevation does not keep ties in read order, so each run of equal
                    ' elevations is sorted again by beam index. Example: read-order elevations (6,
                    ' 3, 3) can sort to indices (2, 1, 0). The run of length 2 then becomes (1,
                    ' 2), giving (1, 2, 0). Rows past the last run have a count of 0 and sort
                    ' nothing.
                    Array.Sort(Of Integer)(RD1_34_Tab_TraviOrd, ind, tabTrav(x, 0))
                    ind += CInt(tabTrav(x, 0))
                Next
            ElseIf modoTravi = 0 Then
                ' In name mode, RD1_34_Tab_TraviOrd stays the identity order, and
                ' RD1_34_Tab_pathTravi itself is reordered.
                Array.Sort(Of String)(RD1_34_Tab_pathTravi, AddressOf RD1_10_ConfrontaStringhe)
            End If
        End If

        'ordinamento pilastri
        If RD1_34_Tab_FilePresenti(6) = 1 Then
            ' Columns are always shown in read order: slot i points to column i.
            For i = 0 To RD1_34_PlLetti - 1
                RD1_34_Tab_PilOrd(i) = i
            Next
        End If
    End Sub

End Class
