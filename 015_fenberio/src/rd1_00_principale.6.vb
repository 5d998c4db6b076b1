' This part of the main report form writes the foundation block of the summary file, reads the
' work parameters, and refreshes the chapter status icons and tooltips. It also opens the
' generated RTF chapters and writes the snow/wind and seismic-risk chapters through
' RD1_02_Module1.RL1. Shared state lives in RD1_02_Module1: the output folder RD1_34_PathRel, the
' summary StreamWriter RD1_pf1, the foundation type and index, and the report settings RD1_31_*.
' Each chapter writer keeps the same call order: RL5_impostazioni_iniziali, then RL5_apertura_file
' (stop if ritorno is 0), then front matter, body and finally RL5_chiusura_file.
Imports p_gest
Imports fenberio.VarBan
Imports System.IO
Partial Public Class RD1_00_principale
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Chooses which input file's concrete represents the foundation and appends a FONDAZIONE block
    ''' to RD_riepilogo.txt. fck, flag, nomeFile, classeCLS and RD1_02_Module1.RD1_34_TrTipo are
    ''' read as parallel arrays over indices 0 to fileLetti-1, and only entries with flag 0 take
    ''' part in the choice. When RD1_34_FondTipo is -1, no index is chosen and the block only states
    ''' that no foundation type was found. The chosen index stays in RD1_34_IndiceFond for later
    ''' use.
    ''' </summary>
    Public Sub RD1_10_SceltaClsFond(ByVal fileLetti As Integer, ByVal fck() As Double, ByVal flag() As Integer, ByVal nomeFile() As String, ByVal classeCLS() As String, ByVal titolo As String)

        Dim j As Integer = 0
        Dim testoControllo As String = ""

        'Trova indice di tipo di cls
        If RD1_02_Module1.RD1_34_FondTipo <> -1 Then
            ' Reset before the search so that index 0 is the fallback when no file qualifies.
            RD1_02_Module1.RD1_34_IndiceFond = 0

            ' For type 0 a file qualifies only if TrTipo is 2 and fck is nonzero. The loop has no
            ' Exit For, so the index ends on the last match. Example: flag {0,0,1}, TrTipo
            ' {2,2,2}, fck {25,30,35} gives index 1, because index 2 is excluded by its flag.
            If RD1_02_Module1.RD1_34_FondTipo = 0 Then '- trave rovescia       
                'Trova il primo file utile              
                For j = 0 To fileLetti - 1
                    If flag(j) = 0 Then
                        If (RD1_02_Module1.RD1_34_TrTipo(j) = 2) And (fck(j) <> 0) Then
                            RD1_02_Module1.RD1_34_IndiceFond = j
                        End If
                    End If
                Next

            Else '- platea 
                ' For any other type the TrTipo filter is dropped: every file with flag 0 and
                ' nonzero fck qualifies, and again the last match wins.
                For j = 0 To fileLetti - 1
                    If flag(j) = 0 Then
                        If fck(j) <> 0 Then
                            RD1_02_Module1.RD1_34_IndiceFond = j
                        End If
                    End If
                Next
            End If

            ' This reads fck at the chosen index, which stays 0 when the loops above found no
            ' match. The same index later selects classeCLS.
            Dim fckIndiceFond As Double = fck(RD1_02_Module1.RD1_34_IndiceFond)

            ' Only for type 0: any element with TrTipo 2 and nonzero fck whose fck differs from
            ' the chosen value sets the warning. flag is not tested in this loop, so files with
            ' other flag values also count. The loop stops at the first mismatch, since one
            ' message is enough.
            If RD1_02_Module1.RD1_34_FondTipo = 0 Then
                'Valuta se il cls è diverso e segnala
                For j = 0 To fileLetti - 1
                    If (fckIndiceFond <> fck(j)) And (fck(j) <> 0) And (RD1_02_Module1.RD1_34_TrTipo(j) = 2) Then
                        testoControllo = "Rilevati elementi con materiale diverso da quello scelto."
                        Exit For
                    End If
                Next
            End If

            ' Attenzione ==================================================================================================================

            Dim nomerel As String = (RD1_02_Module1.RD1_34_PathRel & "RD_riepilogo.txt")
            Dim flagok As Integer = 1
            ' Opens the summary in append mode, so each call adds its block after the existing
            ' text. If opening fails, a message is shown and the method returns without writing
            ' anything.
            Try
                RD1_02_Module1.RD1_pf1 = New System.IO.StreamWriter(nomerel, True)
            Catch ecc As Exception
                MsgBox("Errore in scrittura del file " & nomerel & vbCr & _
                    "Messaggio: " & ecc.Message, MsgBoxStyle.Exclamation, gest.Gestionale.ge2_TITOLOPROG)
                flagok = 0
                ' A failed constructor leaves RD1_pf1 holding its earlier value, so this closes
                ' any writer kept from a previous call.
                If Not RD1_02_Module1.RD1_pf1 Is Nothing Then RD1_02_Module1.RD1_pf1.Close()
                Exit Sub
            End Try

            ' The Finally closes the writer even if a WriteLine or an array access throws, so the
            ' file is not left open.
            Try
            RD1_02_Module1.RD1_pf1.WriteLine()
            RD1_02_Module1.RD1_pf1.WriteLine("FONDAZIONE")
            RD1_02_Module1.RD1_pf1.WriteLine()

            RD1_02_Module1.RD1_pf1.WriteLine("Tipo di fondazione individuato: " & titolo)
            ' The class is read with the same index chosen above, so with no qualifying file it is
            ' classeCLS(0).
            RD1_02_Module1.RD1_pf1.WriteLine("Classe di calcestruzzo: " & classeCLS(RD1_02_Module1.RD1_34_IndiceFond))

            'aggiunto testo materiali
            If testoControllo <> "" And RD1_02_Module1.RD1_34_FondTipo = 0 Then
                ' The listing covers entries with flag other than 1 and TrTipo 2, whatever their
                ' fck, so it can include files that the choice loop ignored.
                RD1_02_Module1.RD1_pf1.WriteLine("- " & testoControllo & " Si elencano di seguito tutti i file accettabili con rispettivo materiale:")
                RD1_02_Module1.RD1_pf1.WriteLine()
                For j = 0 To fileLetti - 1
                    If (flag(j) <> 1) And (RD1_02_Module1.RD1_34_TrTipo(j) = 2) Then
                        ' Each row is the name returned by VarieBanali.nomefilesenzapath_ for that
                        ' file, three spaces, and its concrete class.
                        RD1_02_Module1.RD1_pf1.WriteLine(VarieBanali.nomefilesenzapath_(nomeFile(j)) & "   " & classeCLS(j))
                    End If
                Next
            End If

            Finally
                RD1_02_Module1.RD1_pf1.Close()
            End Try
        Else

            ' This branch runs when RD1_34_FondTipo is -1. It opens the summary in append mode
            ' with the same failure handling and writes only the fixed "not found" block. Here the
            ' writes are not wrapped in Try/Finally, and Close is called directly.
            Dim nomerel As String = (RD1_02_Module1.RD1_34_PathRel & "RD_riepilogo.txt")
            Dim flagok As Integer = 1
            Try
                RD1_02_Module1.RD1_pf1 = New System.IO.StreamWriter(nomerel, True)
            Catch ecc As Exception
                MsgBox("Errore in scrittura del file " & nomerel & vbCr & _
                    "Messaggio: " & ecc.Message, MsgBoxStyle.Exclamation, gest.Gestionale.ge2_TITOLOPROG)
                flagok = 0
                If Not RD1_02_Module1.RD1_pf1 Is Nothing Then RD1_02_Module1.RD1_pf1.Close()
                Exit Sub
            End Try

            RD1_02_Module1.RD1_pf1.WriteLine()
            RD1_02_Module1.RD1_pf1.WriteLine("FONDAZIONE")
            RD1_02_Module1.RD1_pf1.WriteLine()
            RD1_02_Module1.RD1_pf1.WriteLine("Tipo di fondazione non individuato.")
            RD1_02_Module1.RD1_pf1.Close()

        End If

    End Sub

    ''' <summary>
    ''' Reads the file "parametrilavoro" in the working folder line by line. Each line is offered to
    ''' VarieBanali.recordfiledatAssegna_ under the keys "tensioni" and "commento_", which fill
    ''' RD1_34_UDMtensioni and RD1_31_tit_lav. ritorno is 1 on success; it becomes 0 after any
    ''' exception, such as a missing file, once a message has been shown.
    ''' </summary>
    Public Sub RD1_10_leggiParametrilavoro(ByRef ritorno As Integer)
        Dim Line As String = ""
        ritorno = 1

        Dim nomeFile As String = gest.Gestionale.ge2_dir.dirlav & "\parametrilavoro"

        Try
            Using sr As StreamReader = New StreamReader(nomeFile)
                ' Line starts as "" so that the loop is entered. At end of file ReadLine returns
                ' Nothing, and that Nothing is still passed to both assignment calls once before
                ' the loop condition ends the loop.
                Do While Not Line Is Nothing
                    Line = sr.ReadLine

                    ' A return value of 1 means the key matched, so the rest of the body is
                    ' skipped and the first matching key wins for that line.
                    If VarieBanali.recordfiledatAssegna_(Line, RD1_02_Module1.RD1_34_UDMtensioni, "tensioni") = 1 Then Continue Do
                    If VarieBanali.recordfiledatAssegna_(Line, RD1_02_Module1.RD1_31_tit_lav, "commento_") = 1 Then Continue Do

                Loop
            End Using

        Catch ecc As Exception

            MsgBox("Errore in lettura del file " & nomeFile & vbCr & _
                  "Messaggio: " & ecc.Message, MsgBoxStyle.Exclamation, gest.Gestionale.ge2_TITOLOPROG)
            ritorno = 0
            Exit Sub

        End Try

    End Sub

    ''' <summary>
    ''' Sets, for each chapter, a "presente" or "assente" image from IL_principale. The matching
    ''' label shows the full RTF path when the file exists in RD1_34_PathRel, or the NOTO text
    ''' otherwise. The result depends only on File.Exists at call time, so it must be called again
    ''' after a chapter is written or deleted.
    ''' </summary>
    Public Sub RD1_10_pnn_principale()

        Dim nomeFile As String
        Dim NOTO As String = "Capitolo non ancora generato!"

        RD1_02_Module1.RD1_34_disattivaclick = 1 'Attivato per evitare che, durante l'impostazione del form, venga attivata la funzione di apertura di esplora risorse con relativa procedure diverse

        'Controllo presenza relazione RD_sismica 
        nomeFile = (RD1_02_Module1.RD1_34_PathRel & "RD_sismica.rtf")
        ' Every block below repeats this test with its own file name and its own picture box and
        ' label pair.
        If File.Exists(nomeFile) Then
            Pb_sismica.Image = IL_principale.Images("presente")
            Lb_sismica.Text = nomeFile
        Else
            Pb_sismica.Image = IL_principale.Images("assente")
            Lb_sismica.Text = NOTO
        End If

        'Controllo presenza relazione RD_neveVento.RTF
        nomeFile = (RD1_02_Module1.RD1_34_PathRel & "RD_neveVento.rtf")
        If File.Exists(nomeFile) Then
            Pb_neveVento.Image = IL_principale.Images("presente")
            Lb_neveVento.Text = nomeFile
        Else
            Pb_neveVento.Image = IL_principale.Images("assente")
            Lb_neveVento.Text = NOTO
        End If

        'Controllo presenza relazione rischio sismico.RTF
        nomeFile = (RD1_02_Module1.RD1_34_PathRel & "RD_rischioSismico.rtf")
        If File.Exists(nomeFile) Then
            Pb_rischio.Image = IL_principale.Images("presente")
            Lb_rischio.Text = nomeFile
        Else
            Pb_rischio.Image = IL_principale.Images("assente")
            Lb_rischio.Text = NOTO
        End If
        'Controllo presenza relazione materiali
        nomeFile = (RD1_02_Module1.RD1_34_PathRel & "RD_materiali.rtf")
        If File.Exists(nomeFile) Then
            Pb_materiali.Image = IL_principale.Images("presente")
            Lb_materiali.Text = nomeFile
        Else
            Pb_materiali.Image = IL_principale.Images("assente")
            Lb_materiali.Text = NOTO
        End If

        'Controllo presenza relazione intruduzione
        nomeFile = (RD1_02_Module1.RD1_34_PathRel & "RD_rel_illustrativa.rtf")
        If File.Exists(nomeFile) Then
            Pb_introduzione.Image = IL_principale.Images("presente")
            Lb_introduzione.Text = nomeFile
        Else
            Pb_introduzione.Image = IL_principale.Images("assente")
            Lb_introduzione.Text = NOTO
        End If
        'Controllo presenza relazione_tabulati
        nomeFile = (RD1_02_Module1.RD1_34_PathRel & "RD_tabulati.rtf")
        If File.Exists(nomeFile) Then
            Pb_tabulati.Image = IL_principale.Images("presente")
            Lb_tabulati.Text = nomeFile
        Else
            Pb_tabulati.Image = IL_principale.Images("assente")
            Lb_tabulati.Text = NOTO
        End If
        'Controllo presenza relazione fondazioni
        nomeFile = (RD1_02_Module1.RD1_34_PathRel & "RD_fondazioni.rtf")
        If File.Exists(nomeFile) Then
            Pb_fondazioni.Image = IL_principale.Images("presente")
            Lb_fondazioni.Text = nomeFile
        Else
            Pb_fondazioni.Image = IL_principale.Images("assente")
            Lb_fondazioni.Text = NOTO
        End If
        'Controllo presenza relazione rischio sismico
        nomeFile = (RD1_02_Module1.RD1_34_PathRel & "RD_rischioSismico.rtf")
        If File.Exists(nomeFile) Then
            Pb_rischio.Image = IL_principale.Images("presente")
            Lb_rischio.Text = nomeFile
        Else
            Pb_rischio.Image = IL_principale.Images("assente")
            Lb_rischio.Text = NOTO
        End If

        RD1_02_Module1.RD1_34_disattivaclick = 0 'Disattivazione flag click

    End Sub

    ''' <summary>
    ''' Assigns the tooltip texts for each chapter's configure button, path label and open-file
    ''' button, and for the general buttons of the form.
    ''' </summary>
    Public Sub RD1_10_imposta_canarini()

        ToolTip1.SetToolTip(Bt_materiali, "Cliccare per configurare il capitolo")
        ToolTip1.SetToolTip(Lb_materiali, "Cartella contenente il file creato")
        ToolTip1.SetToolTip(Bt_materialiApriFile, "Cliccare per aprire il file creato")

        ToolTip1.SetToolTip(Bt_sismica, "Cliccare per configurare il capitolo")
        ToolTip1.SetToolTip(Lb_sismica, "Cartella contenente il file creato")
        ToolTip1.SetToolTip(Bt_sismicaApriFile, "Cliccare per aprire il file creato")

        ToolTip1.SetToolTip(Bt_neveVento, "Cliccare per generare il capitolo")
        ToolTip1.SetToolTip(Lb_neveVento, "Cartella contenente il file creato")
        ToolTip1.SetToolTip(Bt_neveVentoApriFile, "Cliccare per aprire il file creato")


        ToolTip1.SetToolTip(Bt_introduzione, "Cliccare per configurare il capitolo")
        ToolTip1.SetToolTip(Lb_introduzione, "Cartella contenente il file creato")
        ToolTip1.SetToolTip(Bt_introduzioneApriFile, "Cliccare per aprire il file creato")

        ToolTip1.SetToolTip(Bt_tabulati, "Cliccare per configurare il capitolo")
        ToolTip1.SetToolTip(Lb_tabulati, "Cartella contenente il file creato")
        ToolTip1.SetToolTip(Bt_tabulatiApriFile, "Cliccare per aprire il file creato")

        ToolTip1.SetToolTip(Bt_fondazioni, "Cliccare per configurare il capitolo")
        ToolTip1.SetToolTip(Lb_fondazioni, "Cartella contenente il file creato")
        ToolTip1.SetToolTip(Bt_fondazioniApriFile, "Cliccare per aprire il file creato")

        ToolTip1.SetToolTip(Bt_rischio, "Cliccare per configurare il capitolo")
        ToolTip1.SetToolTip(Lb_rischio, "Cartella contenente il file creato")
        ToolTip1.SetToolTip(Bt_rischioApriFile, "Cliccare per aprire il file creato")

        ToolTip1.SetToolTip(Bt_PDM, "Cliccare per aprire il programma per la stesura del piano di manutenzione")

        ToolTip1.SetToolTip(Bt_validazione, "Cliccare per aprire collegamento internet alla validazione del software")
        ToolTip1.SetToolTip(Bt_impostazioni, "Cliccare per impostare parametri del lavoro e della relazione")

        ToolTip1.SetToolTip(Bt_riepilogo, "Cliccare per aprire il file di riepilogo degli avvisi")

        ToolTip1.SetToolTip(Bt_apriCartella, "Cliccare per aprire la cartella con i file già creati")

        ToolTip1.SetToolTip(Bt_tutorial, "Cliccare per aprire il tutorial per Relazione Interattiva")
    End Sub


    ''' <summary>
    ''' Process.Start on a document path opens it with the program registered for .rtf; when the
    ''' file is missing, the click does nothing. The other ApriFile handlers below follow the same
    ''' pattern, each with its own chapter file.
    ''' </summary>
    Private Sub Bt_sismicaApriFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_sismicaApriFile.Click
        Dim nomeFile As String = (RD1_02_Module1.RD1_34_PathRel & "RD_sismica.rtf")
        If File.Exists(nomeFile) Then
            Process.Start(nomeFile)
        End If
    End Sub

    Private Sub Bt_neveVentoApriFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_neveVentoApriFile.Click
        Dim nomeFile As String = (RD1_02_Module1.RD1_34_PathRel & "RD_neveVento.rtf")
        If File.Exists(nomeFile) Then
            Process.Start(nomeFile)
        End If
    End Sub

    Private Sub Bt_materialiApriFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_materialiApriFile.Click
        Dim nomeFile As String = (RD1_02_Module1.RD1_34_PathRel & "RD_materiali.rtf")
        If File.Exists(nomeFile) Then
            Process.Start(nomeFile)
        End If
    End Sub

    Private Sub Bt_introduzioneApriFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_introduzioneApriFile.Click
        Dim nomeFile As String = (RD1_02_Module1.RD1_34_PathRel & "RD_rel_illustrativa.rtf")
        If File.Exists(nomeFile) Then
            Process.Start(nomeFile)
        End If
    End Sub

    Private Sub Bt_tabulatiApriFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_tabulatiApriFile.Click
        Dim nomeFile As String = (RD1_02_Module1.RD1_34_PathRel & "RD_tabulati.rtf")
        If File.Exists(nomeFile) Then
            Process.Start(nomeFile)
        End If
    End Sub

    Private Sub Bt_fondazioniApriFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_fondazioniApriFile.Click
        Dim nomeFile As String = (RD1_02_Module1.RD1_34_PathRel & "RD_fondazioni.rtf")
        If File.Exists(nomeFile) Then
            Process.Start(nomeFile)
        End If
    End Sub

    Private Sub Bt_rischioApriFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_rischioApriFile.Click
        Dim nomeFile As String = (RD1_02_Module1.RD1_34_PathRel & "RD_rischioSismico.rtf")
        If File.Exists(nomeFile) Then
            Process.Start(nomeFile)
        End If
    End Sub

    ''' <summary>
    ''' Any exception from Process.Start, for example when no browser is available, is caught and
    ''' ignored, so the user gets no feedback.
    ''' </summary>
    Private Sub Bt_validazioneApriFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            System.Diagnostics.Process.Start("http://www.software-house.example/download/validazione/validazione.htm")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Writes the snow and wind chapter through RL1: initial settings, file opening, a title box,
    ''' the frontispiece, the chapter title, the index, the snow section, the wind section, and
    ''' closing. The snow section is written only if neve.txt or nevecasipart.txt exists in the
    ''' working folder, and the wind section only if vento.txt exists. If opening fails, ritorno is
    ''' 0 and nothing else is written. ritorno is also passed ByRef to each RL5_ins_fileTxt call, so
    ''' those calls can change it later.
    ''' </summary>
    Public Sub RD1_10_Scrivi_rel_neveVento(ByVal titoloCapitolo As String, ByRef ritorno As Integer)
        Dim ii As Integer = 0
        Dim RTFtipo As String = ""
        Dim RTFparam As String = ""
        ' The padded header text is used only in the RD1_31_piede_punt = 1 branch below. The other
        ' branch passes an empty string.
        Dim nomecodice As String = "RELAZIONE " & titoloCapitolo & "                                                              "

        ritorno = 1

        RD1_02_Module1.RL1.RL5_impostazioni_iniziali(7, RD1_02_Module1.RD1_31_intest_testo, RD1_02_Module1.RD1_31_font, -1, -1, -1, -1, RD1_02_Module1.RD1_31_font, -1, -1, -1, -1, RD1_02_Module1.RD1_31_font, -1, -1, -1, -1, RD1_02_Module1.RD1_31_font, -1, -1, "default", -1, -1, RD1_02_Module1.RD1_31_piede_testo, "default", -1, -1, 1)
        ' The footer setting picks both the mode argument (2 or 1) and whether the header text is
        ' passed. Each branch checks ritorno on its own.
        If RD1_02_Module1.RD1_31_piede_punt = 1 Then
            RD1_02_Module1.RL1.RL5_apertura_file(ritorno, 2, RD1_02_Module1.RD1_31_intest_logo, RD1_02_Module1.RD1_34_PathSup & "Logo.bmp", nomecodice, RD1_00_immagini.pb03_c)
            If ritorno = 0 Then Exit Sub
        Else
            RD1_02_Module1.RL1.RL5_apertura_file(ritorno, 1, RD1_02_Module1.RD1_31_intest_logo, RD1_02_Module1.RD1_34_PathSup & "Logo.bmp", "", RD1_00_immagini.pb03_c)
            If ritorno = 0 Then Exit Sub
        End If

        ' The literal texts in this method carry RTF hex escapes such as \'E0 for accented
        ' letters, and {|txt=...|} segments, both passed unchanged to the RL5 routines.
        RD1_02_Module1.RL1.RL5_ins_casella_di_testo(titoloCapitolo, "In conformit\'E0 al paragrafo 3.3 e 3.4 del D.M. 17.01.2018 e relativa CIRCOLARE N. 617/09", 175, 30, 70, 1)

        ' Intestazione frontespizio ----------------------------------------------------------------------------
        RD1_10_rel_frontespizio(2) '2 = indice
        ' ------------------------------------------------------------------------------------------------------
        RD1_02_Module1.RL1.RL5_ins_titolo1(titoloCapitolo, 3, 0, 1)
        ' The counters are switched on only after the chapter title has been inserted, and only
        ' when title numbering is enabled.
        If RD1_02_Module1.RL1.RL2_titoliNum = 1 Then RD1_02_Module1.RL1.RL2_avviaContatori = 1

        ' The index is written before the body, and its file tests are the same as those below, so
        ' its entries list exactly the sections that follow.
        scriviIndiceNeveVento()
        ' Either snow file is enough to open the section. Both files are then inserted, one after
        ' the other, if both exist.
        If (File.Exists(p_gest.gest.Gestionale.ge2_dir.dirlav & "\neve.txt")) Or (File.Exists(p_gest.gest.Gestionale.ge2_dir.dirlav & "\nevecasipart.txt")) Then

            RD1_02_Module1.RL1.RL5_ins_titolo2("DEFINIZIONE CARICO NEVE", 2, -1, -1, 1)

            RD1_02_Module1.RL1.RL5_ins_testo("Viene di seguito riportata la valutazione del carico verticale dovuto alla neve secondo quanto riportato al paragrafo 3.4 del {txt=D.M. 17 gennaio 2018|corsivo=1|}.", 1, 2)

            RD1_02_Module1.RL1.RL5_ins_testo("I dati relativi al carico della neve sono condizionati dai seguenti elementi:", 1, 2)

            RD1_02_Module1.RL1.RL5_ins_testo("{|txt=sito di installazione|elenco=1|}", 1, 2)
            RD1_02_Module1.RL1.RL5_ins_testo("{|txt=|elenco=1|}altitudine = a{|txt=s|pedice=1|} (m s.l.m.)", 1, 2)
            RD1_02_Module1.RL1.RL5_ins_testo("{|txt=|elenco=1|}valore caratteristico del carico di neve al suolo riferito ad un periodo di ritorno di 50 anni = q{|txt=sk|pedice=1|}", 1, 2)
            RD1_02_Module1.RL1.RL5_ins_testo("{|txt=|elenco=1|}coefficiente termico in funzione della configurazione di installazione della struttura e dell'interazione della perdita di calore della costruzione = C{|txt=t|pedice=1|}", 1, 2)
            RD1_02_Module1.RL1.RL5_ins_testo("{|txt=|elenco=1|}coefficiente di esposizione in funzione della caratteristiche specifiche dell'area in cui sorge la costruzione (battuta dai venti, normale, riparata) = C{|txt=E|pedice=1|}", 1, 2)
            RD1_02_Module1.RL1.RL5_ins_testo("{|txt=|elenco=1|}fattore di forma della copertura in funzione della sua inclinazione = {|txt=mu|rtf=\mu|}{|txt=i|pedice=1|}", 1, 2)

            RD1_02_Module1.RL1.RL5_ins_cambiolinea(1)
            RD1_02_Module1.RL1.RL5_ins_testo("Il carico provocato dalla presenza della neve \'E8 valutato con la seguente espressione:", 1, 2)

            RD1_02_Module1.RL1.RL5_ins_cambiolinea(1)
            RD1_02_Module1.RL1.RL5_ins_testo("q{|txt=s|pedice=1|} = {|txt=mu|rtf=\mu|}{|txt=i|pedice=1|} \'B7 q{|txt=sk|pedice=1|} \'B7 C{|txt=E|pedice=1|} \'B7 C{|txt=t|pedice=1|}", 1, 1)
            RD1_02_Module1.RL1.RL5_ins_cambiolinea(1)

            RD1_02_Module1.RL1.RL5_ins_titolo3("ANALISI CARICO NEVE", 2, -1, -1, 1)
            RD1_02_Module1.RL1.RL5_ins_testo("Di seguito si riportano i dettagli dei calcoli svolti con l'ausilio del software:", 1, 2)
            RD1_02_Module1.RL1.RL5_ins_cambiolinea(1)
            If (File.Exists(p_gest.gest.Gestionale.ge2_dir.dirlav & "\neve.txt")) Then
                ' The file text is inserted using the system default encoding, so the .txt files
                ' are read in that code page.
                RD1_02_Module1.RL1.RL5_ins_fileTxt(p_gest.gest.Gestionale.ge2_dir.dirlav & "\neve.txt", ritorno, 0, System.Text.Encoding.Default, 1, -1, -1, -1)
                RD1_02_Module1.RL1.RL5_ins_cambioparagrafo(1)
            End If
            If File.Exists(p_gest.gest.Gestionale.ge2_dir.dirlav & "\nevecasipart.txt") Then
                RD1_02_Module1.RL1.RL5_ins_fileTxt(p_gest.gest.Gestionale.ge2_dir.dirlav & "\nevecasipart.txt", ritorno, 0, System.Text.Encoding.Default, 1, -1, -1, -1)
                RD1_02_Module1.RL1.RL5_ins_cambioparagrafo(1)
            End If


            ' The snow images go after the text of both snow files.
            RD1_50_ImmNeve_inserisciInRel()


        End If

        ' The wind test does not depend on the snow test. When none of the three files exists, the
        ' chapter holds only the front matter, the title and the index.
        If File.Exists(p_gest.gest.Gestionale.ge2_dir.dirlav & "\vento.txt") Then


            'definizione del carico del vento
            RD1_02_Module1.RL1.RL5_ins_titolo2("DEFINIZIONE CARICO VENTO", 2, -1, -1, 1)
            RD1_02_Module1.RL1.RL5_ins_testo("Il vento, la cui direzione si considera generalmente orizzontale, esercita sulle costruzioni azioni che variano nel tempo e nello spazio provocando, in generale, effetti dinamici.", 1, 2)
            RD1_02_Module1.RL1.RL5_ins_testo("Per le costruzioni usuali tali azioni sono convenzionalmente ricondotte ad azioni statiche equivalenti, schematizzate tramite pressioni e depressioni agenti ortogonalmente alle superfici investite.", 1, 2)

            RD1_02_Module1.RL1.RL5_ins_testo("La pressione cinetica di calcolo p viene calcolata (secondo la procedura del paragrafo 3.3 del {txt=D.M. 17 gennaio 2018|corsivo=1|}) considerando la zona climatica in cui ricade il sito di costruzione, che definisce la pressione cinetica di riferimento q{|txt=ref|pedice=1|}, opportunamente modificata per tenere in conto le specificit\'E0 del sito stesso. Questa operazione \'E8 effettuata grazie ai coefficienti di esposizione, di forma e dinamico. In particolare si usa l'equazione:", 2, 2)
            RD1_02_Module1.RL1.RL5_ins_testo("p = q{|txt=ref|pedice=1|} \'B7 c{|txt=e|pedice=1|} \'B7 c{|txt=p|pedice=1|} \'B7 c{|txt=d|pedice=1|}", 2, 1)
            RD1_02_Module1.RL1.RL5_ins_testo("Il coefficiente di esposizione c{|txt=e|pedice=1|} dipende dall'altezza sul suolo del punto considerato, dalla topografia del terreno e dalla categoria di esposizione del sito ove sorge la costruzione.", 1, 2)
            RD1_02_Module1.RL1.RL5_ins_testo("Il coefficiente di forma c{|txt=p|pedice=1|} \'E8 funzione della tipologia e della geometria della costruzione e del suo orientamento rispetto alla direzione del vento.", 1, 2)
            RD1_02_Module1.RL1.RL5_ins_testo("Il coefficiente dinamico c{|txt=d|pedice=1|} permette di tenere in conto gli effetti riduttivi associati alla non contemporaneit\'E0 delle massime pressioni locali e degli effetti amplificativi dovuti alle vibrazioni strutturali. Per edifici di forma regolare non eccedenti 80m di altezza pu\'F2 essere cautelativamente assunto pari a 1.", 2, 2)

            'vento
            RD1_02_Module1.RL1.RL5_ins_titolo3("ANALISI CARICO VENTO", 2, -1, -1, 1)
            RD1_02_Module1.RL1.RL5_ins_testo("Vengono di seguito riportati i risultati e i parametri del calcolo del carico vento.", 2, 2)
            RD1_02_Module1.RL1.RL5_ins_fileTxt(p_gest.gest.Gestionale.ge2_dir.dirlav & "\vento.txt", ritorno, 0, System.Text.Encoding.Default, 1, -1, -1, -1)
            RD1_02_Module1.RL1.RL5_ins_cambioparagrafo(1)
            RD1_50_ImmVento_inserisciInRel()
        End If

        ' Closing is reached on every path past the opening check, including when no section was
        ' written.
        RD1_02_Module1.RL1.RL5_chiusura_file()
    End Sub
    ''' <summary>
    ''' Writes the index entries for the snow and wind sections, using the same file tests as the
    ''' chapter body, followed by a page break. The title2 and title3 counters are set to 0 before
    ''' and after the entries, so the body's headings are numbered from the same start as the index.
    ''' </summary>
    Public Sub scriviIndiceNeveVento()
        RD1_02_Module1.RL1.RL2_contatoreTitolo2 = 0
        RD1_02_Module1.RL1.RL2_contatoreTitolo3 = 0

        RD1_02_Module1.RL1.RL5_ins_titolo1("INDICE", 2, 0, 1)
        If (File.Exists(p_gest.gest.Gestionale.ge2_dir.dirlav & "\neve.txt")) Or (File.Exists(p_gest.gest.Gestionale.ge2_dir.dirlav & "\nevecasipart.txt")) Then
            RD1_02_Module1.RL1.RL5_ins_titolo2("DEFINIZIONE CARICO NEVE", 1, 0, 0, 1)
            RD1_02_Module1.RL1.RL5_ins_titolo3("ANALISI CARICO NEVE", 1, 0, 0, 1)
            RD1_02_Module1.RL1.RL5_ins_cambiolinea(1)
        End If

        If File.Exists(p_gest.gest.Gestionale.ge2_dir.dirlav & "\vento.txt") Then
            RD1_02_Module1.RL1.RL5_ins_titolo2("DEFINIZIONE CARICO VENTO", 1, 0, 0, 1)
            RD1_02_Module1.RL1.RL5_ins_titolo3("ANALISI CARICO VENTO", 1, 0, 0, 1)
            RD1_02_Module1.RL1.RL5_ins_cambiolinea(1)
        End If

        RD1_02_Module1.RL1.RL2_contatoreTitolo2 = 0
        RD1_02_Module1.RL1.RL2_contatoreTitolo3 = 0


        RD1_02_Module1.RL1.RL5_ins_cambiopagina(1)
    End Sub
    ''' <summary>
    ''' Writes the seismic-risk chapter into the temp file RL1.RL5_nomefile_tmp_(1) from the values
    ''' and classes frm shows after its calculation (demand, before and after the intervention).
    ''' ritorno is 0 when the file cannot be opened.
    ''' </summary>
    Public Sub RD1_10_Scrivi_rel_rischioSismico(ByVal frm As RischioSismico.RS1_00_principale, ByRef ritorno As Integer)
        Dim titoloCapitolo As String = "CLASSIFICAZIONE RISCHIO SISMICO"
        ' Builds one fixed-width table row: the description is left-aligned in 34 characters, and
        ' three values are right-aligned in 12 each, for 70 characters in total. Example:
        ' riga("PAM", "", "1.5", "1.0") gives "PAM" plus 31 spaces, then 12 spaces, then 9 spaces
        ' and "1.5", then 9 spaces and "1.0". PadRight and PadLeft never truncate, so longer text
        ' shifts the columns that follow.
        Dim riga = Function(descr As String, dom As String, pre As String, post As String) descr.PadRight(34) & dom.PadLeft(12) & pre.PadLeft(12) & post.PadLeft(12)

        ritorno = 1
        ' Unlike the snow/wind writer, the header text is not padded, and one ritorno check after
        ' the If covers both opening branches.
        RD1_02_Module1.RL1.RL5_impostazioni_iniziali(7, RD1_02_Module1.RD1_31_intest_testo, RD1_02_Module1.RD1_31_font, -1, -1, -1, -1, RD1_02_Module1.RD1_31_font, -1, -1, -1, -1, RD1_02_Module1.RD1_31_font, -1, -1, -1, -1, RD1_02_Module1.RD1_31_font, -1, -1, "default", -1, -1, RD1_02_Module1.RD1_31_piede_testo, "default", -1, -1, 1)
        If RD1_02_Module1.RD1_31_piede_punt = 1 Then
            RD1_02_Module1.RL1.RL5_apertura_file(ritorno, 2, RD1_02_Module1.RD1_31_intest_logo, RD1_02_Module1.RD1_34_PathSup & "Logo.bmp", "RELAZIONE " & titoloCapitolo, RD1_00_immagini.pb03_c)
        Else
            RD1_02_Module1.RL1.RL5_apertura_file(ritorno, 1, RD1_02_Module1.RD1_31_intest_logo, RD1_02_Module1.RD1_34_PathSup & "Logo.bmp", "", RD1_00_immagini.pb03_c)
        End If
        If ritorno = 0 Then Exit Sub

        RD1_02_Module1.RL1.RL5_ins_casella_di_testo(titoloCapitolo, "In conformit\'E0 alle Linee Guida per la classificazione del rischio sismico delle costruzioni (D.M. 58 del 28.02.2017)", 175, 30, 70, 1)
        RD1_10_rel_frontespizio(2)
        RD1_02_Module1.RL1.RL5_ins_titolo1(titoloCapitolo, 3, 0, 1)
        ' The values and classes are copied as typed from frm's text boxes; this method computes
        ' and checks nothing itself.
        RD1_02_Module1.RL1.RL5_ins_testo("La classe di rischio \'E8 determinata con il metodo convenzionale come la peggiore tra la classe PAM (Perdita Annuale Media attesa) e la classe IS-V (Indice di Sicurezza per la Vita); se la situazione pre-intervento non \'E8 stata verificata la classe pre-intervento \'E8 G.", 2, 2)
        RD1_02_Module1.RL1.RL5_ins_tabella(riga("", "DOMANDA", "PRE", "POST"))
        RD1_02_Module1.RL1.RL5_ins_tabella(riga("Vita nominale (anni)", frm.Tb_VitaNomDom.Text, frm.Tb_VitaNomPre.Text, frm.Tb_VitaNomPost.Text))
        RD1_02_Module1.RL1.RL5_ins_tabella(riga("PGA SLD (g)", frm.Tb_PgaSldDom.Text, frm.Tb_PgaSldPre.Text, frm.Tb_PgaSldPost.Text))
        RD1_02_Module1.RL1.RL5_ins_tabella(riga("PGA SLV (g)", frm.Tb_PgaSlvDom.Text, frm.Tb_PgaSlvPre.Text, frm.Tb_PgaSlvPost.Text))
        RD1_02_Module1.RL1.RL5_ins_tabella(riga("Tempo di ritorno SLD (anni)", frm.Tb_TrSldDom.Text, frm.Tb_TrSldPre.Text, frm.Tb_TrSldPost.Text))
        RD1_02_Module1.RL1.RL5_ins_tabella(riga("Tempo di ritorno SLV (anni)", frm.Tb_TrSlvDom.Text, frm.Tb_TrSlvPre.Text, frm.Tb_TrSlvPost.Text))
        ' Rows for PAM and IS-V leave the demand column blank, since those quantities exist only
        ' before and after the intervention.
        RD1_02_Module1.RL1.RL5_ins_tabella(riga("PAM", "", frm.Tb_PamPre.Text, frm.Tb_PamPost.Text))
        RD1_02_Module1.RL1.RL5_ins_tabella(riga("Classe PAM", "", frm.Tb_ClassePamPre.Text, frm.Tb_ClassePamPost.Text))
        RD1_02_Module1.RL1.RL5_ins_tabella(riga("IS-V", "", frm.Tb_IsvPre.Text, frm.Tb_IsvPost.Text))
        RD1_02_Module1.RL1.RL5_ins_tabella(riga("Classe IS-V", "", frm.Tb_ClasseIsvPre.Text, frm.Tb_ClasseIsvPost.Text))
        RD1_02_Module1.RL1.RL5_ins_tabella(riga("CLASSE DI RISCHIO", "", frm.Tb_ClasseRisPre.Text, frm.Tb_ClasseRisPost.Text), 2)

        ' Closing is reached only after a successful opening.
        RD1_02_Module1.RL1.RL5_chiusura_file()
    End Sub
End Class
