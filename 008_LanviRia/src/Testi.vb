' Builds a plain-text summary of a batch job setup in English or Italian. The language is English
' when g_dp.CodiceLingua matches "en", ignoring case. testo_tl writes the job type and then
' dispatches on dbms.tl2_tlsel to testo_tl1 or testo_tl2. Those list the input file, the output
' folder and the options, followed by the model counts from testo_dati. Sections are separated by
' a blank line, 80 dashes and another blank line. The model counts appear only when the main input
' file exists on disk.
Option Compare Text

Module Testi

    ''' <summary>
    ''' An unknown job type prints "None." and no job details, but the closing flags at the end are
    ''' still reported.
    ''' </summary>
    Friend Sub testo_tl(ByVal sb As System.Text.StringBuilder, _
                  ByVal dbms As DBGeoMassiMultiShp, ByVal db As DBGeoMassi)

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            sb.AppendLine("Selected job type:")

            Select Case dbms.tl2_tlsel
                Case TipoLavoro.CalcoloSingolo
                    sb.AppendLine("Job Type 1: calculate and save the results of a single file.")
                Case TipoLavoro.UnaZonaPerVolta
                    sb.AppendLine("Job Type 2: calculate and save the results of one detachment niche at a time.")
                Case Else
                    sb.AppendLine("None.")
            End Select

        Else

            sb.AppendLine("Tipo di lavoro selezionato:")

            Select Case dbms.tl2_tlsel
                Case TipoLavoro.CalcoloSingolo
                    sb.AppendLine("Tipo Lavoro 1: calcolo e salvataggio dei risultati di un singolo file.")
                Case TipoLavoro.UnaZonaPerVolta
                    sb.AppendLine("Tipo Lavoro 2: calcolo e salvataggio dei risultati di una zona di distacco alla volta.")
                Case Else
                    sb.AppendLine("Nessuno.")
            End Select

        End If

        sb.AppendLine()
        ' Append(char, count) writes 80 dashes with no newline. The AppendLine after it ends the
        ' rule, and the next one leaves a blank line.
        sb.Append("-"c, 80)
        sb.AppendLine()
        sb.AppendLine()

        Select Case dbms.tl2_tlsel
            Case TipoLavoro.CalcoloSingolo
                testo_tl1(sb, dbms, db)

            Case TipoLavoro.UnaZonaPerVolta
                testo_tl2(sb, dbms, db)

        End Select

        ' The extra separator is written only when at least one of the close-application or
        ' shutdown flags is set. Both lines can appear together.
        If dbms.gr2_flcha = True OrElse dbms.gr2_flsco = True Then
            sb.AppendLine()
            sb.Append("-"c, 80)
            sb.AppendLine()
            sb.AppendLine()
            If dbms.gr2_flcha = True Then
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    sb.AppendLine("Close application when finished.")
                Else
                    sb.AppendLine("Chiudi applicazione al completamento.")
                End If
            End If
            If dbms.gr2_flsco = True Then
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    sb.AppendLine("Turn off PC when finished.")
                Else
                    sb.AppendLine("Spegni PC al completamento.")
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Single-file job: reports the input named in tl2_01_nfori.
    ''' </summary>
    Friend Sub testo_tl1(ByVal sb As System.Text.StringBuilder, _
                     ByVal dbms As DBGeoMassiMultiShp, ByVal db As DBGeoMassi)

        Dim nf As String
        nf = dbms.tl2_01_nfori

        testo_file_dati(sb, nf)

        sb.AppendLine()
        sb.Append("-"c, 80)
        sb.AppendLine()
        sb.AppendLine()

        ' The counts come from db, not from the file; the file check only decides whether they are
        ' printed.
        If IO.File.Exists(nf) = True Then
            testo_dati(sb, db)
        End If

    End Sub

    ''' <summary>
    ''' Per-niche job. Each option below is independent, so any combination of flags prints its
    ''' matching lines in this fixed order.
    ''' </summary>
    Friend Sub testo_tl2(ByVal sb As System.Text.StringBuilder, _
                     ByVal dbms As DBGeoMassiMultiShp, ByVal db As DBGeoMassi)

        Dim nf As String
        nf = dbms.tl2_02_nfori

        testo_file_dati(sb, nf)

        Dim ofld As String
        ofld = dbms.tl2_02_outfol

        testo_cartella_uscite(sb, ofld)

        If dbms.tl2_02_sacom = True Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                sb.AppendLine("The operations will be performed for the overall model (root folder).")
            Else
                sb.AppendLine("Le operazioni saranno svolte per il modello complessivo (cartella base).")
            End If
        End If

        If dbms.tl2_02_sazdi = True Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                sb.AppendLine("The operations will be performed individually for each detachment niche (subfolders).")
            Else
                sb.AppendLine("Le operazioni saranno svolte per ogni zona di distacco (sottocartelle).")
            End If

            ' tl2_02_sazdo is read only when per-niche processing is on. A value of 0 means every
            ' niche, and any other value means only active niches.
            If dbms.tl2_02_sazdo = 0 Then
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    sb.AppendLine("All niche will be processed.")
                Else
                    sb.AppendLine("Tutte le zone saranno processate.")
                End If
            Else
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    sb.AppendLine("Only active niches will be processed.")
                Else
                    sb.AppendLine("Soltanto le zone attive saranno processate.")
                End If
            End If
        End If

        If dbms.tl2_02_saric = True Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                sb.AppendLine("Save the data file and the results file (overall model - root folder).")
            Else
                sb.AppendLine("Salva i file di dati e di risultato (modello complessivo - cartella base).")
            End If
        End If

        If dbms.tl2_02_sariz = True Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                sb.AppendLine("Save the data file and the results file (single detachment niche - subfolders).")
            Else
                sb.AppendLine("Salva i file di dati e di risultato (singola zona di distacco - sottocartelle).")
            End If
        End If

        If dbms.tl2_02_sfsav = True Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                ' AppendFormat adds no line break, so an AppendLine follows each formatted option.
                sb.AppendFormat("Save shapefile with root file name: {0}.", dbms.tl2_02_sfsnf)
            Else
                sb.AppendFormat("Salva shapefile con radice: {0}.", dbms.tl2_02_sfsnf)
            End If
            sb.AppendLine()
        End If

        If dbms.tl2_02_resav = True Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                sb.AppendFormat("Save report with file name: {0}.", dbms.tl2_02_resnf)
            Else
                sb.AppendFormat("Salva relazione con nome: {0}.", dbms.tl2_02_resnf)
            End If
            sb.AppendLine()
        End If

        If dbms.tl2_02_imsav = True Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                ' Example: with tl2_02_imsnf "img" and tl2_02_imnpx 2000, the English line reads
                ' "Save images with root file name img, and max pixel count 2000."
                sb.AppendFormat("Save images with root file name {0}, and max pixel count {1}.", dbms.tl2_02_imsnf, dbms.tl2_02_imnpx)
            Else
                sb.AppendFormat("Salva immagini con radice {0}, e n° max pixel {1}.", dbms.tl2_02_imsnf, dbms.tl2_02_imnpx)
            End If
            sb.AppendLine()
        End If

        sb.AppendLine()
        sb.Append("-"c, 80)
        sb.AppendLine()
        sb.AppendLine()

        ' Same rule as in testo_tl1: the counts follow only when tl2_02_nfori names an existing
        ' file.
        If IO.File.Exists(nf) = True Then
            testo_dati(sb, db)
        End If


    End Sub

    ''' <summary>
    ''' IO.File.Exists returns False for Nothing, empty or invalid paths instead of throwing, so
    ''' such paths print NOT DEFINED. The labels are padded so that values line up within each
    ''' language: English labels are 15 characters and Italian labels are 17.
    ''' </summary>
    Friend Sub testo_file_dati(ByVal sb As System.Text.StringBuilder, ByVal nf As String)

        If IO.File.Exists(nf) = False Then
            sb.AppendLine(Module1Glob.lin_txt_("File principale: NON DEFINITO", "Main File:     NOT DEFINED", g_dp.CodiceLingua))
        Else
            sb.Append(Module1Glob.lin_txt_("File principale: ", "Main File:     ", g_dp.CodiceLingua))
            sb.AppendLine(nf)
        End If

    End Sub

    ''' <summary>
    ''' Both the main file and the results file must exist. A results file whose main file is
    ''' missing still prints NOT DEFINED.
    ''' </summary>
    Friend Sub testo_file_risultati(ByVal sb As System.Text.StringBuilder, ByVal nf As String, ByVal nfr As String)

        If IO.File.Exists(nf) = False OrElse _
           IO.File.Exists(nfr) = False Then
            sb.AppendLine(Module1Glob.lin_txt_("File risultati:  NON DEFINITO", "Results File:  NOT DEFINED", g_dp.CodiceLingua))
        Else
            sb.Append(Module1Glob.lin_txt_("File risultati:  ", "Results File:  ", g_dp.CodiceLingua))
            sb.AppendLine(nfr)
        End If

    End Sub

    Friend Sub testo_cartella_uscite(ByVal sb As System.Text.StringBuilder, ByVal ofld As String)

        ' Checks for a directory, not a file, so a path to an existing file prints NOT DEFINED.
        If IO.Directory.Exists(ofld) = False Then
            sb.AppendLine(Module1Glob.lin_txt_("Cartella uscite: NON DEFINITO", "Output Folder: NOT DEFINED", g_dp.CodiceLingua))
        Else
            sb.Append(Module1Glob.lin_txt_("Cartella uscite: ", "Output Folder: ", g_dp.CodiceLingua))
            sb.AppendLine(ofld)
        End If

    End Sub

    ''' <summary>
    ''' Writes one line per count; each ends with AppendLine because AppendFormat adds no break.
    ''' </summary>
    Private Sub testo_dati(ByVal sb As System.Text.StringBuilder, _
                       ByVal db As DBGeoMassi)

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            sb.AppendFormat("Number of vertices: {0}", db.ve2_nro)
        Else
            sb.AppendFormat("Numero punti: {0}", db.ve2_nro)
        End If
        sb.AppendLine()

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' The triangle count is ve2_nind divided by three with integer division. For example,
            ' 3000 gives 1000, and 3001 or 3002 also give 1000.
            sb.AppendFormat("Number of triangles: {0}", db.ve2_nind \ 3)
        Else
            sb.AppendFormat("Numero triangoli: {0}", db.ve2_nind \ 3)
        End If
        sb.AppendLine()

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            sb.AppendFormat("Number of terrain types: {0}", db.te2_nro)
        Else
            sb.AppendFormat("Numero tipi terreno: {0}", db.te2_nro)
        End If
        sb.AppendLine()

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            sb.AppendFormat("Number of forest types: {0}", db.fo2_nro)
        Else
            sb.AppendFormat("Numero tipi foresta: {0}", db.fo2_nro)
        End If
        sb.AppendLine()

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            sb.AppendFormat("Number of detachment niches: {0}", db.zd2_nro)
        Else
            sb.AppendFormat("Numero zone distacco: {0}", db.zd2_nro)
        End If
        sb.AppendLine()

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            sb.AppendFormat("Number of barriers: {0}", db.ba2_nro)
        Else
            sb.AppendFormat("Numero barriere: {0}", db.ba2_nro)
        End If
        sb.AppendLine()

    End Sub


End Module
