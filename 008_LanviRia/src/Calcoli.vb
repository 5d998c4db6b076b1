' Runs the two batch jobs configured in the global g_dbms settings; both work on the shared
' globals g_db (project data), g_ri (results) and g_dp (language and parameters), and both report
' through the IMsgEsecuzione passed in. esegui_calcolo_tl1 loads one source project, calculates
' trajectories and saves the project and results back beside it. esegui_calcolo_tl2 checks its
' settings and loads the project once. It then hands a combined run, one run per zone, or both to
' esegui_calcolo_e_salva, which recalculates and writes the chosen outputs into a folder. Zones
' are selected by rewriting the g_db.zd2_att flags before each run, and both jobs append a dated
' entry to a readme text file.
Option Compare Text

Imports MideVan

Module Calcoli

   ''' <summary>
   ''' Single-file job. Any failure before the calculation reports a message and returns, so nothing
   ''' is calculated or saved. The project and results are written back to the source location.
   ''' </summary>
   Friend Sub esegui_calcolo_tl1(ByVal ies As IMsgEsecuzione)
      ' The source must be a non-empty path to an existing file. OrElse skips the existence check
      ' when the path is null or empty.
      If String.IsNullOrEmpty(g_dbms.tl2_01_nfori) OrElse Not System.IO.File.Exists(g_dbms.tl2_01_nfori) Then
         ' The comparison ignores case, so "EN" or "En" also select English; any other code,
         ' including an empty one, gives the Italian text. The same test picks the language for
         ' every message in this module.
         If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ies.MsgAscoltatore.Messaggio("The Source File does not exists", Msg.TipoMessaggio.Errore)
         Else
            ies.MsgAscoltatore.Messaggio("Il file di Origine non esiste!", Msg.TipoMessaggio.Errore)
         End If

         ' DoEvents processes pending window messages, so the listener's output can show before
         ' control returns to the caller.
         System.Windows.Forms.Application.DoEvents()

         Exit Sub
      End If

      ' Loading and the results call share one Try. An exception from either shows the error
      ' banner, passes the exception text to the error listener and stops before any calculation.
      Try
         Call ApriSalvaGlob.file_apri(g_dbms.tl2_01_nfori, g_db)
         Call g_ri.db3_db_azzera()
      Catch ex As Exception
         If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ies.MsgAscoltatore.Messaggio("*** ERROR ***", Msg.TipoMessaggio.Normale)
         Else
            ies.MsgAscoltatore.Messaggio("*** ERRORE ***", Msg.TipoMessaggio.Normale)
         End If
         ies.ErrAscoltatore.Errore(ex.Message, 0)
         System.Windows.Forms.Application.DoEvents()

         Exit Sub
      End Try

      ' No Try surrounds the calculation, so an exception here goes to the caller and the readme
      ' and saving steps do not run.
      Call CalcoliGlob.calcola_traiettorie(g_db, g_ri, ies)


      ' The readme entry goes into the source file's own folder. It is written before saving, so
      ' it is appended even if saving later fails.
      salva_file_info_tl(g_dbms,
                         g_db,
                         System.IO.Path.GetDirectoryName(g_dbms.tl2_01_nfori))


      If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
         ies.MsgAscoltatore.Messaggio("*** SAVING RESOURES ***", Msg.TipoMessaggio.Normale)
      Else
         ies.MsgAscoltatore.Messaggio("*** SALVATAGGIO RISORSE ***", Msg.TipoMessaggio.Normale)
      End If
      System.Windows.Forms.Application.DoEvents()

      Try
         ' Results go to the source path with ".tmp" appended; for example "site.gm" gives
         ' "site.gm.tmp" in the same folder.
         Dim nfris As String = g_dbms.tl2_01_nfori & ".tmp"
         Call g_ri.db3_salva_risultati_(nfris)

         ' The temporary file name is stored in the project before file_salva, so the project
         ' written over the source refers to the results file just saved.
         g_db.gr2_file_rsb = nfris

         Call ApriSalvaGlob.file_salva(g_dbms.tl2_01_nfori, g_db, False)
      Catch ex As Exception
         ' A saving error is only reported, and the method still goes on to the completion message
         ' below.
         ies.ErrAscoltatore.Errore(ex.Message, 0)
      End Try

      If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
         ies.MsgAscoltatore.Messaggio("*** RESOURCES SAVED ***", Msg.TipoMessaggio.Normale)
      Else
         ies.MsgAscoltatore.Messaggio("*** SALVATAGGIO TERMINATO ***", Msg.TipoMessaggio.Normale)
      End If
      System.Windows.Forms.Application.DoEvents()
   End Sub

   ''' <summary>
   ''' Multi-output job. Six checks run in order, and the first that fails reports its message and
   ''' returns before anything is loaded. After loading, the combined run (tl2_02_sacom) goes first,
   ''' then the per-zone runs (tl2_02_sazdi), and each run recalculates from the same loaded
   ''' project.
   ''' </summary>
   Friend Sub esegui_calcolo_tl2(ByVal ies As IMsgEsecuzione)
      If String.IsNullOrEmpty(g_dbms.tl2_02_nfori) OrElse Not System.IO.File.Exists(g_dbms.tl2_02_nfori) Then
         If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ies.MsgAscoltatore.Messaggio("The Source File does not exists", Msg.TipoMessaggio.Errore)
         Else
            ies.MsgAscoltatore.Messaggio("Il file di Origine non esiste!", Msg.TipoMessaggio.Errore)
         End If

         System.Windows.Forms.Application.DoEvents()

         Exit Sub
      End If

      ' The output folder must already exist; only the per-zone subfolders are created later, by
      ' esegui_calcolo_e_salva.
      If String.IsNullOrEmpty(g_dbms.tl2_02_outfol) OrElse Not System.IO.Directory.Exists(g_dbms.tl2_02_outfol) Then
         If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ies.MsgAscoltatore.Messaggio("The Output Folder does not exists", Msg.TipoMessaggio.Errore)
         Else
            ies.MsgAscoltatore.Messaggio("La Cartella di destinazione non esiste!", Msg.TipoMessaggio.Errore)
         End If

         System.Windows.Forms.Application.DoEvents()

         Exit Sub
      End If

      ' A name root is required only for an output that is switched on, so an empty tl2_02_sfsnf
      ' is accepted when shapefiles are off. The next two checks follow the same rule.
      If g_dbms.tl2_02_sfsav AndAlso String.IsNullOrEmpty(g_dbms.tl2_02_sfsnf) Then
         If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ies.MsgAscoltatore.Messaggio("The root for the shapefiles' name is not defined", Msg.TipoMessaggio.Errore)
         Else
            ies.MsgAscoltatore.Messaggio("La radice per il nome degli shapefiles non è definita!", Msg.TipoMessaggio.Errore)
         End If

         System.Windows.Forms.Application.DoEvents()

         Exit Sub
      End If

      If g_dbms.tl2_02_resav AndAlso String.IsNullOrEmpty(g_dbms.tl2_02_resnf) Then
         If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ies.MsgAscoltatore.Messaggio("The root for the report's file name is not defined", Msg.TipoMessaggio.Errore)
         Else
            ies.MsgAscoltatore.Messaggio("La radice per il nome della relazione non è definita!", Msg.TipoMessaggio.Errore)
         End If

         System.Windows.Forms.Application.DoEvents()

         Exit Sub
      End If

      If g_dbms.tl2_02_imsav AndAlso String.IsNullOrEmpty(g_dbms.tl2_02_imsnf) Then
         If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ies.MsgAscoltatore.Messaggio("The root for the images' file name is not defined", Msg.TipoMessaggio.Errore)
         Else
            ies.MsgAscoltatore.Messaggio("La radice per il nome delle immagini non è definita!", Msg.TipoMessaggio.Errore)
         End If

         System.Windows.Forms.Application.DoEvents()

         Exit Sub
      End If

      ' Images must be larger than 2 px here, matching the drawing threshold.
      If g_dbms.tl2_02_imsav AndAlso g_dbms.tl2_02_imnpx <= 2 Then
         If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ies.MsgAscoltatore.Messaggio("The size for the images is not defined", Msg.TipoMessaggio.Errore)
         Else
            ies.MsgAscoltatore.Messaggio("Le dimensioni delle immagini non sono definite!", Msg.TipoMessaggio.Errore)
         End If

         System.Windows.Forms.Application.DoEvents()

         Exit Sub
      End If

      ' At least one of the combined and per-zone runs must be chosen, otherwise there would be
      ' nothing to compute.
      If Not g_dbms.tl2_02_sacom AndAlso Not g_dbms.tl2_02_sazdi Then
         If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ies.MsgAscoltatore.Messaggio("No job selected!", Msg.TipoMessaggio.Errore)
         Else
            ies.MsgAscoltatore.Messaggio("Non c'è alcun lavoro selezionato!", Msg.TipoMessaggio.Errore)
         End If

         System.Windows.Forms.Application.DoEvents()

         Exit Sub
      End If

      Try
         ' The project is loaded once here, and every later run only changes the zone flags of
         ' this same g_db.
         Call ApriSalvaGlob.file_apri(g_dbms.tl2_02_nfori, g_db)
         Call g_ri.db3_db_azzera()
      Catch ex As Exception
         If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ies.MsgAscoltatore.Messaggio("*** ERROR ***", Msg.TipoMessaggio.Normale)
         Else
            ies.MsgAscoltatore.Messaggio("*** ERRORE ***", Msg.TipoMessaggio.Normale)
         End If
         ies.ErrAscoltatore.Errore(ex.Message, 0)
         System.Windows.Forms.Application.DoEvents()

         Exit Sub
      End Try

      ' Unlike the single-file job, the readme entry goes into the output folder, and it is
      ' written before any calculation.
      salva_file_info_tl(g_dbms,
                         g_db,
                         g_dbms.tl2_02_outfol)


      ' The project's active flags are kept before the combined run activates every zone.
      Dim izatt(0 To g_db.zd2_nro - 1) As Boolean
      ' With zd2_nro zones the indices run from 0 to zd2_nro - 1. With zero zones the array is
      ' empty and every zone loop below does nothing.
      For iz01 As Integer = 0 To g_db.zd2_nro - 1
         izatt(iz01) = g_db.zd2_att(iz01)
      Next

      ' The combined run writes straight into the output folder, and tl2_02_saric decides whether
      ' the project and results are saved.
      If g_dbms.tl2_02_sacom Then
         'calcolo tutti insieme

         If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ies.MsgAscoltatore.Messaggio("Processing all niches", Msg.TipoMessaggio.Normale)
         Else
            ies.MsgAscoltatore.Messaggio("Calcolo tutte le zone: ", Msg.TipoMessaggio.Normale)
         End If

         System.Windows.Forms.Application.DoEvents()

         ' Every zone is switched on, so the calculation covers all of them whatever the project
         ' had active.
         For iz01 As Integer = 0 To g_db.zd2_nro - 1
            g_db.zd2_att(iz01) = True
         Next

         Dim ifon As String = g_dbms.tl2_02_outfol
         esegui_calcolo_e_salva(g_dbms,
                                g_db,
                                g_ri,
                                ies,
                                ifon,
                                g_dbms.tl2_02_saric,
                                g_dbms.tl2_02_nfori,
                                g_dbms.tl2_02_sfsav,
                                g_dbms.tl2_02_sfsnf,
                                g_dbms.tl2_02_resav,
                                g_dbms.tl2_02_resnf,
                                g_dbms.tl2_02_imsav,
                                g_dbms.tl2_02_imsnf,
                                g_dbms.tl2_02_imnpx)
      End If

      ' Each zone gets its own calculation and its own subfolder, and tl2_02_sariz decides whether
      ' the project copy is saved there.
      If g_dbms.tl2_02_sazdi Then
         'calcolo singolarmente divise per zona

         For iz01 As Integer = 0 To g_db.zd2_nro - 1
            Dim ris As Boolean = True
            ' With tl2_02_sazdo = 1, only zones active in the loaded project run; any other value
            ' runs every zone. Example: three zones flagged True, False, True with sazdo = 1
            ' process zones 1 and 3 and report "Skipping niche 2 of 3".
            If g_dbms.tl2_02_sazdo = 1 Then
               ris = izatt(iz01)
            End If

            If Not ris Then
               If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                  ies.MsgAscoltatore.Messaggio(String.Format("Skipping niche {0} of {1}", iz01 + 1, g_db.zd2_nro), Msg.TipoMessaggio.Normale)
               Else
                  ies.MsgAscoltatore.Messaggio(String.Format("Tralascio zona: {0} di {1}", iz01 + 1, g_db.zd2_nro), Msg.TipoMessaggio.Normale)
               End If

               System.Windows.Forms.Application.DoEvents()

               Continue For
            End If

            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
               ies.MsgAscoltatore.Messaggio(String.Format("Processing niche {0} of {1}", iz01 + 1, g_db.zd2_nro), Msg.TipoMessaggio.Normale)
            Else
               ies.MsgAscoltatore.Messaggio(String.Format("Calcolo zona: {0} di {1}", iz01 + 1, g_db.zd2_nro), Msg.TipoMessaggio.Normale)
            End If

            System.Windows.Forms.Application.DoEvents()

            ' All zones are switched off and only the current one on, so the calculation and the
            ' per-zone images cover that zone alone. On return, the flags stay as the last run
            ' left them.
            For iz02 As Integer = 0 To g_db.zd2_nro - 1
               g_db.zd2_att(iz02) = False
            Next

            g_db.zd2_att(iz01) = True

            ' The subfolder is the output folder plus the zone name; for example "out" and zone
            ' "North" give "out\North" on Windows.
            Dim ifon As String = g_dbms.tl2_02_outfol & System.IO.Path.DirectorySeparatorChar & g_db.zd3_nome_zona_(iz01)
            esegui_calcolo_e_salva(g_dbms,
                                   g_db,
                                   g_ri,
                                   ies,
                                   ifon,
                                   g_dbms.tl2_02_sariz,
                                   g_dbms.tl2_02_nfori,
                                   g_dbms.tl2_02_sfsav,
                                   g_dbms.tl2_02_sfsnf,
                                   g_dbms.tl2_02_resav,
                                   g_dbms.tl2_02_resnf,
                                   g_dbms.tl2_02_imsav,
                                   g_dbms.tl2_02_imsnf,
                                   g_dbms.tl2_02_imnpx)
         Next

      End If
   End Sub

   ''' <summary>
   ''' Builds a dated entry (a blank line, a row of 80 dashes, the long date and time, a blank
   ''' line), adds the job description from Testi.testo_tl, then appends it to a readme file in fon.
   ''' </summary>
   Private Sub salva_file_info_tl(ByVal dbms As DBGeoMassiMultiShp,
                                   ByVal db As DBGeoMassi,
                                   ByVal fon As String)

      Dim sb As New System.Text.StringBuilder
      Dim dtsys As DateTime = DateTime.Now

      sb.AppendLine()
      sb.Append("-"c, 80)
      sb.AppendLine()
      sb.AppendFormat(dtsys.ToLongDateString)
      sb.Append(" - ")
      sb.AppendFormat(dtsys.ToLongTimeString)
      sb.AppendLine()
      sb.AppendLine()

      Call Testi.testo_tl(sb,
                          dbms,
                          db)


      sb.AppendLine()
      sb.AppendLine()

      ' The file name is picked by lin_txt_ from the Italian and English names given and the
      ' current language code.
      Dim pfinf As String = System.IO.Path.Combine(fon,
                                                   lin_txt_("leggimi.txt",
                                                            "readme.txt",
                                                            g_dp.CodiceLingua))
      Try
         ' AppendAllText creates the file when it is missing and otherwise adds to its end, so
         ' repeated jobs in one folder build up a log of runs.
         System.IO.File.AppendAllText(pfinf,
                                      sb.ToString)
      Catch ex As Exception
         'nulla se c'è un problema con questo file info
      End Try
   End Sub

   ''' <summary>
   ''' Recalculates with the current zone flags, makes sure fon exists, then writes the enabled
   ''' outputs in a fixed order: project and results, shapefile, report, images. A failure at any
   ''' step reports the error and returns, so the later outputs and the completion message are
   ''' skipped.
   ''' </summary>
   Private Sub esegui_calcolo_e_salva(ByVal dbms As DBGeoMassiMultiShp,
                                      ByVal db As DBGeoMassi,
                                      ByVal ri As DBRisultati,
                                      ByVal ies As IMsgEsecuzione,
                                      ByVal fon As String,
                                      ByVal saris As Boolean,
                                      ByVal nfori As String,
                                      ByVal sfsav As Boolean,
                                      ByVal sfsnf As String,
                                      ByVal resav As Boolean,
                                      ByVal resnf As String,
                                      ByVal imsav As Boolean,
                                      ByVal imsnf As String,
                                      ByVal imnpx As Integer)

      Call CalcoliGlob.calcola_traiettorie(db, ri, ies)


      If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
         ies.MsgAscoltatore.Messaggio("*** SAVING RESOURES ***", Msg.TipoMessaggio.Normale)
      Else
         ies.MsgAscoltatore.Messaggio("*** SALVATAGGIO RISORSE ***", Msg.TipoMessaggio.Normale)
      End If
      System.Windows.Forms.Application.DoEvents()

      Try
         ' CreateDirectory also creates any missing parent folders. A failure here stops the
         ' method before any file is written.
         If Not System.IO.Directory.Exists(fon) Then
            System.IO.Directory.CreateDirectory(fon)
         End If
      Catch ex As Exception
         If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ies.MsgAscoltatore.Messaggio("*** ERROR ***", Msg.TipoMessaggio.Normale)
         Else
            ies.MsgAscoltatore.Messaggio("*** ERRORE ***", Msg.TipoMessaggio.Normale)
         End If
         ies.ErrAscoltatore.Errore(ex.Message, 0)
         System.Windows.Forms.Application.DoEvents()

         Exit Sub
      End Try

      ' The project copy takes the source file's name inside fon, so the source itself is not
      ' overwritten. Source "site.gm" and fon "out\North" give "out\North\site.gm", plus
      ' "out\North\site.gm.tmp" for the results.
      If saris Then
         Dim nsr As String = System.IO.Path.GetFileName(nfori)
         Dim nfris As String = System.IO.Path.Combine(fon, nsr)
         Dim nftmp As String = nfris & ".tmp"

         Try
            Call ri.db3_salva_risultati_(nftmp)
            ' As in the single-file job, the project records the results file name before it is
            ' saved.
            db.gr2_file_rsb = nftmp

            Call ApriSalvaGlob.file_salva(nfris, db, False)
         Catch ex As Exception
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
               ies.MsgAscoltatore.Messaggio("*** ERROR ***", Msg.TipoMessaggio.Normale)
            Else
               ies.MsgAscoltatore.Messaggio("*** ERRORE ***", Msg.TipoMessaggio.Normale)
            End If
            ies.ErrAscoltatore.Errore(ex.Message, 0)
            System.Windows.Forms.Application.DoEvents()

            Exit Sub
         End Try
      End If

      If sfsav Then
         ' Path.Combine returns sfsnf unchanged when it is an absolute path, so the shapefile is
         ' then written outside fon. The report and image names behave the same way.
         Dim fnshp As String = System.IO.Path.Combine(fon, sfsnf)
         Try
            Call ImportaEsportaGlob.EsportaDatiShpMulti(db, ri, fnshp, ies.MsgAscoltatore)
         Catch ex As Exception
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
               ies.MsgAscoltatore.Messaggio("*** ERROR ***", Msg.TipoMessaggio.Normale)
            Else
               ies.MsgAscoltatore.Messaggio("*** ERRORE ***", Msg.TipoMessaggio.Normale)
            End If
            ies.ErrAscoltatore.Errore(ex.Message, 0)
            System.Windows.Forms.Application.DoEvents()

            Exit Sub
         End Try
      End If

      If resav Then
         Dim fnrel As String = System.IO.Path.Combine(fon, resnf)

         Try
            Call Relazione.salva_relazione(db,
                                           ri,
                                           fnrel)
         Catch ex As Exception
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
               ies.MsgAscoltatore.Messaggio("*** ERROR ***", Msg.TipoMessaggio.Normale)
            Else
               ies.MsgAscoltatore.Messaggio("*** ERRORE ***", Msg.TipoMessaggio.Normale)
            End If
            ies.ErrAscoltatore.Errore(ex.Message, 0)
            System.Windows.Forms.Application.DoEvents()

            Exit Sub
         End Try
      End If

      ' Images are skipped without a message when the size is 2 px or less; esegui_calcolo_tl2
      ' already rejects that size when images are on.
      If imsav AndAlso imnpx > 2 Then
         Dim cls As String = g_dp.CodiceLingua
         ' Image language: a nonzero first string index in ParGlo(1) overrides the interface
         ' language, with 2 giving "en" and any other nonzero value "it". Zero keeps
         ' g_dp.CodiceLingua.
         If g_dp.ParGlo(1).ParIndiceStringa(0) <> 0 Then
            cls = If(g_dp.ParGlo(1).ParIndiceStringa(0) = 2, "en", "it")
         End If

         Dim pfn As String = System.IO.Path.Combine(fon, imsnf)
         ' The format comes from the extension, defaulting to Jpeg when there is none or none
         ' matches. The match ignores case, so "img.PNG" writes PNG data.
         Dim ext As String = System.IO.Path.GetExtension(pfn)
         Dim bsfn As String = pfn
         Dim frm As System.Drawing.Imaging.ImageFormat = System.Drawing.Imaging.ImageFormat.Jpeg
         If ext.Length > 0 Then
            ' The base name drops the extension so that suffixes go before it: "gm_img.jpg" gives
            ' names such as "gm_img_trmaxD.jpg". With no extension, the files get no extension and
            ' Jpeg data is written.
            bsfn = pfn.Substring(0, pfn.Length - ext.Length)
            If ext.ToLowerInvariant().Contains("png") Then
               frm = System.Drawing.Imaging.ImageFormat.Png
            ElseIf ext.ToLowerInvariant().Contains("gif") Then
               frm = System.Drawing.Imaging.ImageFormat.Gif
            ElseIf ext.ToLowerInvariant().Contains("bmp") Then
               frm = System.Drawing.Imaging.ImageFormat.Bmp
            ElseIf ext.ToLowerInvariant().Contains("tiff") Then
               frm = System.Drawing.Imaging.ImageFormat.Tiff
            End If
         End If

         ' These receive the outputs of the four Traiettoria calls. Only idtr is used here, and a
         ' negative value skips that trajectory's image.
         Dim idtr As Integer
         Dim pik As Integer
         Dim pix As Double
         Dim iar As Integer
         Dim iav As Integer
         Dim pav As Double

         ' All image writes share one Try, so the first failure stops the remaining images.
         Try

            Call ri.cm2_da.TraiettoriaDmax(idtr, pik, pix, iar, iav, pav)
            If idtr >= 0 Then Call ImmaginiGlob.img_salva_tra_(ri, bsfn & "_trmaxD" & ext, idtr, cls, imnpx, frm)

            Call ri.cm2_da.TraiettoriaTmax(idtr, pik, pix, iar, iav, pav)
            If idtr >= 0 Then Call ImmaginiGlob.img_salva_tra_(ri, bsfn & "_trmaxT" & ext, idtr, cls, imnpx, frm)

            Call ri.cm2_da.TraiettoriaVmax(idtr, pik, pix, iar, iav, pav)
            If idtr >= 0 Then Call ImmaginiGlob.img_salva_tra_(ri, bsfn & "_trmaxV" & ext, idtr, cls, imnpx, frm)

            Call ri.cm2_da.TraiettoriaEmax(idtr, pik, pix, iar, iav, pav)
            If idtr >= 0 Then Call ImmaginiGlob.img_salva_tra_(ri, bsfn & "_trmaxE" & ext, idtr, cls, imnpx, frm)

            ' Six whole-area isoline images follow, one per ClasseIsolinea value, each with its
            ' own suffix.
            Call ImmaginiGlob.img_salva_is2_(db, ri, bsfn & "_e" & ext, GeoCadutaMassi3DDisegnoCad.ClasseIsolinea.Elevazione, cls, imnpx, frm)
            Call ImmaginiGlob.img_salva_is2_(db, ri, bsfn & "_v" & ext, GeoCadutaMassi3DDisegnoCad.ClasseIsolinea.VelocitaPendio, cls, imnpx, frm)
            Call ImmaginiGlob.img_salva_is2_(db, ri, bsfn & "_h" & ext, GeoCadutaMassi3DDisegnoCad.ClasseIsolinea.AltezzaSalto, cls, imnpx, frm)
            Call ImmaginiGlob.img_salva_is2_(db, ri, bsfn & "_n" & ext, GeoCadutaMassi3DDisegnoCad.ClasseIsolinea.Indice, cls, imnpx, frm)
            Call ImmaginiGlob.img_salva_is2_(db, ri, bsfn & "_zr" & ext, GeoCadutaMassi3DDisegnoCad.ClasseIsolinea.ZonazioneRotolamento, cls, imnpx, frm)
            Call ImmaginiGlob.img_salva_is2_(db, ri, bsfn & "_zd" & ext, GeoCadutaMassi3DDisegnoCad.ClasseIsolinea.ZonazioneDeposito, cls, imnpx, frm)

            ' Two zoning images per active zone, numbered from 1 with three digits: index 4 gives
            ' "_zr005" and "_zd005". In a per-zone run only the current zone is active, so one
            ' pair is written; in the combined run every zone gets a pair.
            For iz01 As Integer = 0 To db.zd2_nro - 1
               If Not db.zd2_att(iz01) Then
                  Continue For
               End If

               Dim num As String = String.Format("{0:D3}", iz01 + 1)
               Call ImmaginiGlob.img_salva_zlo_(db, ri, iz01, bsfn & "_zr" & num & ext, GeoCadutaMassi3DDisegnoCad.ClasseZonazione.ZonazioneRotolamento, cls, imnpx, frm)
               Call ImmaginiGlob.img_salva_zlo_(db, ri, iz01, bsfn & "_zd" & num & ext, GeoCadutaMassi3DDisegnoCad.ClasseZonazione.ZonazioneDeposito, cls, imnpx, frm)
            Next

         Catch ex As Exception
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
               ies.MsgAscoltatore.Messaggio("*** ERROR ***", Msg.TipoMessaggio.Normale)
            Else
               ies.MsgAscoltatore.Messaggio("*** ERRORE ***", Msg.TipoMessaggio.Normale)
            End If
            ies.ErrAscoltatore.Errore(ex.Message, 0)
            System.Windows.Forms.Application.DoEvents()

            Exit Sub
         End Try

      End If

      ' Reached only when every enabled step succeeded.
      If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
         ies.MsgAscoltatore.Messaggio("*** RESOURCES SAVED ***", Msg.TipoMessaggio.Normale)
      Else
         ies.MsgAscoltatore.Messaggio("*** SALVATAGGIO TERMINATO ***", Msg.TipoMessaggio.Normale)
      End If
      System.Windows.Forms.Application.DoEvents()
   End Sub

End Module
