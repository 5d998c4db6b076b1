' Builds the legend and chart images for the results HTML. Each image goes to a new temporary
' file, and its path is stored on the DBRisultati object. img3_salva_immagini_ first settles a
' language code, clears old images and builds one unit system. It then calls helpers in a fixed
' order: triangle legends, isoline legends, trajectory legends, then charts for each barrier and
' each section. Every helper draws into a fresh CadDisegno, rasterizes it with ImmagineBitmap at a
' pixel size and saves it, and it turns any exception into False. The first False stops the whole
' sequence; earlier paths stay set, and Option Compare Text makes string comparisons in this
' module case-insensitive.
Option Compare Text

Imports MideVan
Imports MitaRex.Module1
Imports MideVan.Cad
Imports MideVan.GeoCadutaMassi3D

''' <summary>
''' The routines here share one contract: each returns False on missing data or on any exception,
''' and returns True only after the image file is written.
''' </summary>
Module Immagini

    '************************************************************************
    '***              ZONA FUNZIONI * PER RISULTATI FILE 3                ***
    '************************************************************************

    'Routine che salva le immagini per l'html dei risultati
    Friend Function img3_salva_immagini_(ByVal ri As DBRisultati) As Boolean

        ' lc starts as the global language code. ParIndiceStringa(0) of parameter set 1 can
        ' override it: 0 keeps g_dp.CodiceLingua, 2 forces "en", and any other value forces "it".
        ' For example, a value of 1 gives "it".
        Dim lc As String
        lc = g_dp.CodiceLingua
        If Not g_dp.ParGlo(1).ParIndiceStringa(0) = 0 Then
            If g_dp.ParGlo(1).ParIndiceStringa(0) = 2 Then
                lc = "en"
            Else
                lc = "it"
            End If
        End If

        ' Delegates to the overload that takes an explicit language code, so the language lookup
        ' above lives in one place.
        img3_salva_immagini_ = img3_salva_immagini_(ri, lc)

    End Function

    'Routine che salva le immagini per l'html dei risultati
    Friend Function img3_salva_immagini_(ByVal ri As DBRisultati, ByVal lc As String) As Boolean

        ' ie is the shared loop index for both the barrier loop and the section loop below.
        Dim ie As Integer

        ' The result starts as False so that every early Exit Function reports failure; only the
        ' final assignment sets it to True.
        img3_salva_immagini_ = False

        'Cancello eventuali immagini calcolate in precedenza
        ri.db3_db_azzera_immagini()
        ' The old images are cleared before this check, so a result with no cm2_da loses its
        ' previous image paths and the function still returns False.
        If ri.cm2_da Is Nothing Then Exit Function

        'Definizione unità e sistema di misure
        Dim ums As New UMisSistema
        ' This unit system is passed to the five triangle legends, the five isoline legends and
        ' the six per-quantity trajectory legends; the tmot legend and the barrier and section
        ' charts do not receive it. Only four dimensions are set here; any others keep the
        ' UMisSistema defaults.
        ums.IndiceUnita(UMis.Dimensione.Lunghezza) = 1
        ums.IndiceUnita(UMis.Dimensione.Tempo) = 1
        ums.IndiceUnita(UMis.Dimensione.Velocita) = 2
        ums.IndiceUnita(UMis.Dimensione.Energia) = 1

        'Legenda triangoli
        If Not ri.cm2_da.DatiTriangoli Is Nothing Then

            'Legenda triangoli - energia e velocità
            '--------------------------------------
            ri.ve2_img_nf_letr = System.IO.Path.GetTempFileName
            ' GetTempFileName creates an empty file and returns its path, which is stored on ri
            ' before drawing so the helper saves over that file. All triangle legends use pixel
            ' size ParInteger(1) and background ParColor(21) of parameter set 0.
            If Not ve3_salva_immagine_legenda_(ri, ri.ve2_img_nf_letr, _
                                           g_dp.ParGlo(0).ParInteger(1), _
                                           g_dp.ParGlo(0).ParColor(21), Module1Glob.ColoreTriangoli.Energia, _
                                           ums, lc, System.Drawing.Imaging.ImageFormat.Png) Then
                ' On failure of this first legend, the temp file is deleted before the stored path
                ' is cleared.
                System.IO.File.Delete(ri.ve2_img_nf_letr)
                ri.ve2_img_nf_letr = String.Empty
                ' Leaving here keeps the result False and skips every later image for this call.
                Exit Function
            End If

            ri.ve2_img_nf_lvel = System.IO.Path.GetTempFileName
            ' The call differs from the energy one only by its ColoreTriangoli value, which picks
            ' the max/min pair used in the legend.
            If Not ve3_salva_immagine_legenda_(ri, ri.ve2_img_nf_lvel, _
                                           g_dp.ParGlo(0).ParInteger(1), _
                                           g_dp.ParGlo(0).ParColor(21), Module1Glob.ColoreTriangoli.Velocita, _
                                           ums, lc, System.Drawing.Imaging.ImageFormat.Png) Then
                ri.ve2_img_nf_lvel = String.Empty
                Exit Function
            End If

            'Legenda triangoli - altezza
            '---------------------------
            ri.ve2_img_nf_lhpr = System.IO.Path.GetTempFileName
            ' Same pattern for the Altezza legend. On failure the path is emptied and the rest of
            ' the sequence is abandoned.
            If Not ve3_salva_immagine_legenda_(ri, ri.ve2_img_nf_lhpr, _
                                           g_dp.ParGlo(0).ParInteger(1), _
                                           g_dp.ParGlo(0).ParColor(21), Module1Glob.ColoreTriangoli.Altezza, _
                                           ums, lc, System.Drawing.Imaging.ImageFormat.Png) Then
                ri.ve2_img_nf_lhpr = String.Empty
                Exit Function
            End If

            'Legenda triangoli - numero massi transitati
            '-------------------------------------------
            ri.ve2_img_nf_lmim = System.IO.Path.GetTempFileName
            ' Legend for MassiTransitati, with the same size and background as the other triangle
            ' legends.
            If Not ve3_salva_immagine_legenda_(ri, ri.ve2_img_nf_lmim, _
                                           g_dp.ParGlo(0).ParInteger(1), _
                                           g_dp.ParGlo(0).ParColor(21), Module1Glob.ColoreTriangoli.MassiTransitati, _
                                           ums, lc, System.Drawing.Imaging.ImageFormat.Png) Then
                ri.ve2_img_nf_lmim = String.Empty
                Exit Function
            End If

            'Legenda triangoli - numero massi fermi
            '--------------------------------------
            ri.ve2_img_nf_lmfe = System.IO.Path.GetTempFileName
            ' Last triangle legend (MassiFermi). After it the isoline legends are built, still
            ' inside the DatiTriangoli check.
            If Not ve3_salva_immagine_legenda_(ri, ri.ve2_img_nf_lmfe, _
                                           g_dp.ParGlo(0).ParInteger(1), _
                                           g_dp.ParGlo(0).ParColor(21), Module1Glob.ColoreTriangoli.MassiFermi, _
                                           ums, lc, System.Drawing.Imaging.ImageFormat.Png) Then
                ri.ve2_img_nf_lmfe = String.Empty
                Exit Function
            End If

            'Legenda isolinee
            '----------------

            'Legenda isolinee - energia e velocità
            '-------------------------------------
            ri.il2_img_nf_letr = System.IO.Path.GetTempFileName
            ' Isoline legends use pixel size ParInteger(7) and background ParColor(27). They are
            ' only built when triangle data exists, and il3_salva_immagine_legenda_ checks
            ' DatiTriangoli again itself.
            If Not il3_salva_immagine_legenda_(ri, ri.il2_img_nf_letr, _
                                           g_dp.ParGlo(0).ParInteger(7), _
                                           g_dp.ParGlo(0).ParColor(27), Module1Glob.ColoreTriangoli.Energia, _
                                           ums, lc, System.Drawing.Imaging.ImageFormat.Png) Then
                ri.il2_img_nf_letr = String.Empty
                Exit Function
            End If

            ri.il2_img_nf_lvel = System.IO.Path.GetTempFileName
            ' The velocity isoline legend reuses the same unit system, so its velocity unit
            ' matches the triangle legend.
            If Not il3_salva_immagine_legenda_(ri, ri.il2_img_nf_lvel, _
                                           g_dp.ParGlo(0).ParInteger(7), _
                                           g_dp.ParGlo(0).ParColor(27), Module1Glob.ColoreTriangoli.Velocita, _
                                           ums, lc, System.Drawing.Imaging.ImageFormat.Png) Then
                ri.il2_img_nf_lvel = String.Empty
                Exit Function
            End If

            'Legenda isolinee - altezza
            '---------------------------
            ri.il2_img_nf_lhpr = System.IO.Path.GetTempFileName
            ' Altezza isoline legend. A failure here leaves the two earlier isoline paths set and
            ' this one empty.
            If Not il3_salva_immagine_legenda_(ri, ri.il2_img_nf_lhpr, _
                                           g_dp.ParGlo(0).ParInteger(7), _
                                           g_dp.ParGlo(0).ParColor(27), Module1Glob.ColoreTriangoli.Altezza, _
                                           ums, lc, System.Drawing.Imaging.ImageFormat.Png) Then
                ri.il2_img_nf_lhpr = String.Empty
                Exit Function
            End If

            'Legenda isolinee - numero massi transitati
            '------------------------------------------
            ri.il2_img_nf_lmim = System.IO.Path.GetTempFileName
            ' MassiTransitati isoline legend, following the same stop-on-first-failure pattern.
            If Not il3_salva_immagine_legenda_(ri, ri.il2_img_nf_lmim, _
                                           g_dp.ParGlo(0).ParInteger(7), _
                                           g_dp.ParGlo(0).ParColor(27), Module1Glob.ColoreTriangoli.MassiTransitati, _
                                           ums, lc, System.Drawing.Imaging.ImageFormat.Png) Then
                ri.il2_img_nf_lmim = String.Empty
                Exit Function
            End If

            'Legenda isolinee - numero massi fermi
            '--------------------------------------
            ri.il2_img_nf_lmfe = System.IO.Path.GetTempFileName
            ' Last isoline legend. Once it succeeds, control moves on to the trajectory block.
            If Not il3_salva_immagine_legenda_(ri, ri.il2_img_nf_lmfe, _
                                           g_dp.ParGlo(0).ParInteger(7), _
                                           g_dp.ParGlo(0).ParColor(27), Module1Glob.ColoreTriangoli.MassiFermi, _
                                           ums, lc, System.Drawing.Imaging.ImageFormat.Png) Then
                ri.il2_img_nf_lmfe = String.Empty
                Exit Function
            End If
        End If

        'Traiettorie
        '-----------

        If Not ri.cm2_da.DatiTraiettorie Is Nothing Then

            'Legenda singole traiettorie - massi che cadono
            '----------------------------------------------

            'Massimo energia
            ri.tr2_img_nf_letr(0) = System.IO.Path.GetTempFileName
            ' Slot 0 of each trajectory path array holds the single-trajectory legend (maxtot
            ' False), and slot 1 holds the total legend (maxtot True). All trajectory legends use
            ' pixel size ParInteger(0) and background ParColor(20).
            If Not tr3_salva_immagine_legenda_(ri, ri.tr2_img_nf_letr(0), _
                g_dp.ParGlo(0).ParInteger(0), g_dp.ParGlo(0).ParColor(20), Module1Glob.ColoreTraiettorie.Energia, False, _
                       ums, lc, System.Drawing.Imaging.ImageFormat.Png) Then
                ri.tr2_img_nf_letr(0) = String.Empty
                Exit Function
            End If

            'Massimo Velocità
            ri.tr2_img_nf_lvel(0) = System.IO.Path.GetTempFileName
            ' Velocity single-trajectory legend. The helper picks its values through
            ' TraiettoriaVmax.
            If Not tr3_salva_immagine_legenda_(ri, ri.tr2_img_nf_lvel(0), _
                                               g_dp.ParGlo(0).ParInteger(0), g_dp.ParGlo(0).ParColor(20), Module1Glob.ColoreTraiettorie.Velocita, False, _
                                               ums, lc, System.Drawing.Imaging.ImageFormat.Png) Then
                ri.tr2_img_nf_lvel(0) = String.Empty
                Exit Function
            End If

            'Massima Distanza Orizzontale dal punto di origine
            ri.tr2_img_nf_ldor(0) = System.IO.Path.GetTempFileName
            ' DistanzaOrigine single-trajectory legend. The helper picks its values through
            ' TraiettoriaDmax.
            If Not tr3_salva_immagine_legenda_(ri, ri.tr2_img_nf_ldor(0), _
                                               g_dp.ParGlo(0).ParInteger(0), g_dp.ParGlo(0).ParColor(20), Module1Glob.ColoreTraiettorie.DistanzaOrigine, False, _
                                               ums, lc, System.Drawing.Imaging.ImageFormat.Png) Then
                ri.tr2_img_nf_ldor(0) = String.Empty
                Exit Function
            End If

            'Legenda totale traiettorie - massi che cadono
            '----------------------------------------------

            'Massimo energia
            ri.tr2_img_nf_letr(1) = System.IO.Path.GetTempFileName
            ' With maxtot True the helper keeps the reference value, so the total legend carries
            ' both ptirif and ptimax instead of 0 and ptimax.
            If Not tr3_salva_immagine_legenda_(ri, ri.tr2_img_nf_letr(1), _
                                               g_dp.ParGlo(0).ParInteger(0), g_dp.ParGlo(0).ParColor(20), Module1Glob.ColoreTraiettorie.Energia, True, _
                                               ums, lc, System.Drawing.Imaging.ImageFormat.Png) Then
                ri.tr2_img_nf_letr(1) = String.Empty
                Exit Function
            End If

            'Massimo Velocità
            ri.tr2_img_nf_lvel(1) = System.IO.Path.GetTempFileName
            ' Velocity total legend, stored in slot 1.
            If Not tr3_salva_immagine_legenda_(ri, ri.tr2_img_nf_lvel(1), _
                                               g_dp.ParGlo(0).ParInteger(0), g_dp.ParGlo(0).ParColor(20), Module1Glob.ColoreTraiettorie.Velocita, True, _
                                               ums, lc, System.Drawing.Imaging.ImageFormat.Png) Then
                ri.tr2_img_nf_lvel(1) = String.Empty
                Exit Function
            End If

            'Massima Distanza Orizzontale dal punto di origine
            ri.tr2_img_nf_ldor(1) = System.IO.Path.GetTempFileName
            ' DistanzaOrigine total legend, stored in slot 1.
            If Not tr3_salva_immagine_legenda_(ri, ri.tr2_img_nf_ldor(1), _
                                               g_dp.ParGlo(0).ParInteger(0), g_dp.ParGlo(0).ParColor(20), Module1Glob.ColoreTraiettorie.DistanzaOrigine, True, _
                                               ums, lc, System.Drawing.Imaging.ImageFormat.Png) Then
                ri.tr2_img_nf_ldor(1) = String.Empty
                Exit Function
            End If

            'Legenda totale traiettorie - Mostra i ricoveri dei massi
            ri.tr2_img_nf_tmot = System.IO.Path.GetTempFileName
            ' The tmot legend takes no unit system and no tmc. Its drawing depends only on the
            ' language, the pixel size and the background colour.
            If Not tr3_salva_immagine_legenda_tmot_(ri, ri.tr2_img_nf_tmot, _
                                               g_dp.ParGlo(0).ParInteger(0), _
                                               lc, g_dp.ParGlo(0).ParColor(20), _
                                               System.Drawing.Imaging.ImageFormat.Png) Then
                ri.tr2_img_nf_tmot = String.Empty
                Exit Function
            End If

        End If

        'Grafici barriere e sezioni
        '--------------------------

        If Not ri.cm2_da.DatiBarriere Is Nothing Then

            ' Runs from 0 to NumeroBarriere-1, so zero barriers skip the loop. The ba2_img_nf_*
            ' arrays are indexed by ie and need at least NumeroBarriere slots. Each barrier gets
            ' three charts in order (Ecin, Vtr, Hrb), using ParInteger(2) and ParColor(22). A
            ' failure aborts the remaining barriers and all sections.
            For ie = 0 To ri.cm2_da.DatiBarriere.NumeroBarriere - 1

                'Energia
                ri.ba2_img_nf_etr(ie) = System.IO.Path.GetTempFileName
                ' ie is passed as the barrier index, so the chart reads the data of this barrier
                ' from cm2_da.
                If Not ba3_salva_immagine_modulo_(ri, ri.ba2_img_nf_etr(ie), ie, lc, _
                                           g_dp.ParGlo(0).ParInteger(2), g_dp.ParGlo(0).ParColor(22), _
                                           DatiMoto.Ecin, _
                                           System.Drawing.Imaging.ImageFormat.Png) Then
                    ri.ba2_img_nf_etr(ie) = String.Empty
                    Exit Function
                End If

                'Velocità trasversale
                ri.ba2_img_nf_vtr(ie) = System.IO.Path.GetTempFileName
                ' Vtr chart for the same barrier, with the same size and background.
                If Not ba3_salva_immagine_modulo_(ri, ri.ba2_img_nf_vtr(ie), ie, lc, _
                                           g_dp.ParGlo(0).ParInteger(2), g_dp.ParGlo(0).ParColor(22), _
                                           DatiMoto.Vtr, _
                                           System.Drawing.Imaging.ImageFormat.Png) Then
                    ri.ba2_img_nf_vtr(ie) = String.Empty
                    Exit Function
                End If

                'Altezza di rimbalzo
                ri.ba2_img_nf_him(ie) = System.IO.Path.GetTempFileName
                ' Hrb chart. It completes the three images for barrier ie before the loop moves
                ' on.
                If Not ba3_salva_immagine_modulo_(ri, ri.ba2_img_nf_him(ie), ie, lc, _
                                           g_dp.ParGlo(0).ParInteger(2), g_dp.ParGlo(0).ParColor(22), _
                                           DatiMoto.Hrb, _
                                           System.Drawing.Imaging.ImageFormat.Png) Then
                    ri.ba2_img_nf_him(ie) = String.Empty
                    Exit Function
                End If

            Next

        End If

        ' Sections are only reached after every barrier chart succeeded, or when there is no
        ' barrier data.
        If Not ri.cm2_da.DatiSezioni Is Nothing Then

            ' Same three charts for each section, using ParInteger(3) and ParColor(23). The
            ' sc2_img_nf_* arrays need at least NumeroSezioni slots.
            For ie = 0 To ri.cm2_da.DatiSezioni.NumeroSezioni - 1

                'Energia
                ri.sc2_img_nf_etr(ie) = System.IO.Path.GetTempFileName
                ' ie is passed as the section index to sc3_salva_immagine_.
                If Not sc3_salva_immagine_(ri, ri.sc2_img_nf_etr(ie), ie, lc, _
                                           g_dp.ParGlo(0).ParInteger(3), g_dp.ParGlo(0).ParColor(23), _
                                           DatiMoto.Ecin, _
                                           System.Drawing.Imaging.ImageFormat.Png) Then
                    ri.sc2_img_nf_etr(ie) = String.Empty
                    Exit Function
                End If

                'Velocità trasversale
                ri.sc2_img_nf_vtr(ie) = System.IO.Path.GetTempFileName
                ' Vtr chart for section ie.
                If Not sc3_salva_immagine_(ri, ri.sc2_img_nf_vtr(ie), ie, lc, _
                                           g_dp.ParGlo(0).ParInteger(3), g_dp.ParGlo(0).ParColor(23), _
                                           DatiMoto.Vtr, _
                                           System.Drawing.Imaging.ImageFormat.Png) Then
                    ri.sc2_img_nf_vtr(ie) = String.Empty
                    Exit Function
                End If

                'Altezza di rimbalzo
                ri.sc2_img_nf_him(ie) = System.IO.Path.GetTempFileName
                ' Hrb chart for section ie. A failure here leaves all earlier section and barrier
                ' paths set.
                If Not sc3_salva_immagine_(ri, ri.sc2_img_nf_him(ie), ie, lc, _
                                           g_dp.ParGlo(0).ParInteger(3), g_dp.ParGlo(0).ParColor(23), _
                                           DatiMoto.Hrb, _
                                           System.Drawing.Imaging.ImageFormat.Png) Then
                    ri.sc2_img_nf_him(ie) = String.Empty
                    Exit Function
                End If

            Next

        End If

        ' Reached only when every data kind that was present produced all its images. Kinds whose
        ' data is Nothing are skipped without failing.
        img3_salva_immagini_ = True

    End Function

    'Salva l'immagine del triangolo con la legenda
    Friend Function ve3_salva_immagine_legenda_(ByVal ri As DBRisultati, ByVal nf As String, _
                                             ByVal dimpix As Integer, ByVal colsf As Color, _
                                             ByVal tmc As Module1Glob.ColoreTriangoli, _
                                             ByVal umsis As UMisSistema, ByVal lc As String, _
                                             ByVal imf As System.Drawing.Imaging.ImageFormat) As Boolean

        ' VB initializes these locals to 0, so a tmc value outside the five cases below sends a
        ' 0..0 range to the legend.
        Dim pmax As Double, pmin As Double

        ve3_salva_immagine_legenda_ = False

        ' Both guards return False without creating a drawing.
        If ri.cm2_da Is Nothing Then Exit Function
        If ri.cm2_da.DatiTriangoli Is Nothing Then Exit Function

        ' Each ColoreTriangoli value selects the ProMax and ProMinNon0 pair of DatiTriangoli for
        ' that quantity.
        Select Case tmc

            Case Module1Glob.ColoreTriangoli.Velocita
                pmax = ri.cm2_da.DatiTriangoli.ProMaxVtr
                pmin = ri.cm2_da.DatiTriangoli.ProMinNon0Vtr

            Case Module1Glob.ColoreTriangoli.Energia
                pmax = ri.cm2_da.DatiTriangoli.ProMaxEcin
                pmin = ri.cm2_da.DatiTriangoli.ProMinNon0Ecin

            Case Module1Glob.ColoreTriangoli.Altezza
                pmax = ri.cm2_da.DatiTriangoli.ProMaxHpr
                pmin = ri.cm2_da.DatiTriangoli.ProMinNon0Hpr

            Case Module1Glob.ColoreTriangoli.MassiTransitati
                pmax = ri.cm2_da.DatiTriangoli.ProMaxNumTr
                pmin = ri.cm2_da.DatiTriangoli.ProMinNon0NumTr

            Case Module1Glob.ColoreTriangoli.MassiFermi
                pmax = ri.cm2_da.DatiTriangoli.ProMaxNumFe
                pmin = ri.cm2_da.DatiTriangoli.ProMinNon0NumFe

        End Select

        ' A new drawing is created for each image. The background is set before drawing so the
        ' rasterized bitmap uses colsf.
        Dim cd As New MideVan.CadDisegno

        cd.ColoreSfondo = colsf

        ' Any exception from drawing, rasterizing or saving is swallowed and reported as False.
        ' Using disposes the bitmap even when Save throws.
        Try
            'Disegna il contenuto
            '--------------------
            d2D_legenda_tri(cd, tmc, umsis, lc, pmin, pmax, 1.0, colsf)

            ' ImmagineBitmap rasterizes the drawing at dimpix; the result is disposed when the
            ' block ends.
            Using imm As System.Drawing.Image = ImmagineBitmap(cd, dimpix)

                ' Writes over the file at nf in format imf; the caller always passes PNG.
                imm.Save(nf, imf)

            End Using

        Catch ex As Exception

            ' The exception is discarded, so the caller only sees False and cannot tell a drawing
            ' failure from a save failure.
            Exit Function

        End Try

        ve3_salva_immagine_legenda_ = True

    End Function

    'Salva l'immagine della linea isolinea con la legenda
    Friend Function il3_salva_immagine_legenda_(ByVal ri As DBRisultati, ByVal nf As String, _
                                             ByVal dimpix As Integer, ByVal colsf As Color, _
                                             ByVal tmc As Module1Glob.ColoreTriangoli, _
                                             ByVal umsis As UMisSistema, ByVal lc As String, _
                                             ByVal imf As System.Drawing.Imaging.ImageFormat) As Boolean

        ' Starts False so both guards and the exception path report failure.
        il3_salva_immagine_legenda_ = False

        ' DatiTriangoli is required here even though no triangle value is read in this function.
        If ri.cm2_da Is Nothing Then Exit Function
        If ri.cm2_da.DatiTriangoli Is Nothing Then Exit Function


        ' Same drawing setup as the triangle legend: a fresh CadDisegno with the background set
        ' first.
        Dim cd As New MideVan.CadDisegno

        cd.ColoreSfondo = colsf

        ' Unlike the triangle legend, no range is computed here. d2D_legenda_iso receives the
        ' whole ri and takes its values from there.
        Try
            'Disegna il contenuto
            '--------------------
            d2D_legenda_iso(cd, tmc, umsis, lc, ri, 1.0, colsf)

            ' Rasterized at dimpix, which the caller sets to ParInteger(7).
            Using imm As System.Drawing.Image = ImmagineBitmap(cd, dimpix)

                imm.Save(nf, imf)

            End Using

        Catch ex As Exception

            ' Any exception gives False, and the caller then clears the isoline path.
            Exit Function

        End Try

        il3_salva_immagine_legenda_ = True

    End Function

    'Routine che salva l'immagine della traiettoria con la relativa legenda per l'html dei risultati
    Friend Function tr3_salva_immagine_legenda_(ByVal ri As DBRisultati, ByVal nf As String, _
                                               ByVal dimpix As Integer, ByVal colsf As Color, _
                                               ByVal tmc As Module1Glob.ColoreTraiettorie, _
                                               ByVal maxtot As Boolean, _
                                               ByVal umsis As UMisSistema, ByVal lc As String, _
                                               ByVal imf As System.Drawing.Imaging.ImageFormat) As Boolean

        ' Of the six variables passed to the Traiettoria*max calls, only ptimax and ptirif are
        ' read afterwards, as the legend values. For a tmc outside the three cases, all six stay
        ' 0.
        Dim imrif As Integer, ibsif As Integer
        Dim iftem As Integer, imtem As Integer
        Dim ptimax As Double, ptirif As Double


        tr3_salva_immagine_legenda_ = False

        ' Returns False when there is no trajectory data, before any drawing is made.
        If ri.cm2_da Is Nothing Then Exit Function
        If ri.cm2_da.DatiTraiettorie Is Nothing Then Exit Function

        'Cerco l'indice del massimo parametro ottimizzato che uso per individuare la traiettoria
        Select Case tmc

            ' The velocity, energy and distance cases each call their own cm2_da method with the
            ' same six arguments.
            Case Module1Glob.ColoreTraiettorie.Velocita
                ri.cm2_da.TraiettoriaVmax(imrif, ibsif, ptimax, _
                                          iftem, imtem, ptirif)

            Case Module1Glob.ColoreTraiettorie.Energia
                ri.cm2_da.TraiettoriaEmax(imrif, ibsif, ptimax, _
                                          iftem, imtem, ptirif)


            Case Module1Glob.ColoreTraiettorie.DistanzaOrigine
                ri.cm2_da.TraiettoriaDmax(imrif, ibsif, ptimax, _
                                          iftem, imtem, ptirif)

        End Select


        'Se richiesto solo quella max, posso riportare ptirif = 0
        If Not maxtot Then ptirif = 0.0#

        ' When maxtot is False, ptirif was zeroed just above. d2D_legenda_tra receives ptirif then
        ' ptimax, in the slots where the triangle legend receives pmin then pmax. Example: ptirif
        ' 120 and ptimax 450 give 0 and 450 for the single legend, and 120 and 450 for the total
        ' legend.
        Dim cd As New MideVan.CadDisegno

        cd.ColoreSfondo = colsf

        ' The exception handling matches the other helpers: any failure while drawing or saving
        ' returns False.
        Try

            'Disegna il contenuto
            '--------------------
            d2D_legenda_tra(cd, tmc, umsis, lc, ptirif, ptimax, 1.0, colsf)

            ' Rasterized at dimpix, which the caller sets to ParInteger(0).
            Using imm As System.Drawing.Image = ImmagineBitmap(cd, dimpix)

                imm.Save(nf, imf)

            End Using

        Catch ex As Exception

            Exit Function

        End Try

        tr3_salva_immagine_legenda_ = True

    End Function

    ''' <summary>
    ''' Draws the tmot legend with no data check on ri. The Boolean result defaults to False, so it
    ''' is True only when the end is reached.
    ''' </summary>
    Friend Function tr3_salva_immagine_legenda_tmot_(ByVal ri As DBRisultati, _
                                                   ByVal nf As String, _
                                                   ByVal dimpix As Integer, _
                                                   ByVal lc As String, _
                                                   ByVal colsf As Color, _
                                                   ByVal imf As System.Drawing.Imaging.ImageFormat) As Boolean

        ' Same drawing setup as the other legends: a fresh CadDisegno with background colsf.
        Dim cd As New MideVan.CadDisegno
        cd.ColoreSfondo = colsf

        Try
            'Disegna il contenuto
            '--------------------
            d2D_legenda_tra_tmot_(cd, lc, 1.0, colsf)

            Using imm As System.Drawing.Image = ImmagineBitmap(cd, dimpix)

                imm.Save(nf, imf)

            End Using

        Catch ex As Exception

            ' An exception leaves the default False result, and the caller then clears
            ' tr2_img_nf_tmot.
            Exit Function

        End Try

        tr3_salva_immagine_legenda_tmot_ = True

    End Function

    ''' <summary>
    ''' Draws one chart for barrier itra. damo chooses the quantity (Ecin, Vtr or Hrb). The drawing
    ''' options fix Dimensioni at 400 by 400, while dimpix separately sets the raster size.
    ''' </summary>
    Friend Function ba3_salva_immagine_modulo_(ByVal ri As DBRisultati, _
                                               ByVal nf As String, _
                                               ByVal itra As Integer, _
                                               ByVal lc As String, _
                                               ByVal dimpix As Integer, _
                                               ByVal colsf As Color, _
                                               ByVal damo As GeoCadutaMassi3D.DatiMoto, _
                                               ByVal imf As System.Drawing.Imaging.ImageFormat) As Boolean


        ' Starts False so that missing barrier data and exceptions both report failure.
        ba3_salva_immagine_modulo_ = False

        If ri.cm2_da Is Nothing Then Exit Function
        If ri.cm2_da.DatiBarriere Is Nothing Then Exit Function

        Dim cd As New MideVan.CadDisegno
        cd.ColoreSfondo = colsf

        ' TipoGrafico and Dimensioni are set in the initializer, and CodiceLingua is assigned on
        ' the next line. All three are in place before DisegnaGraficoBarriera runs.
        Dim opb As New GeoCadutaMassi3DDisegnoCad.OpzioniBarriera With {.TipoGrafico = damo, _
                                                                        .Dimensioni = New MideVan.G2dVettore(400, 400) _
                                                                        }

        opb.CodiceLingua = lc

        ' DisegnaGraficoBarriera fills cd from cm2_da for barrier itra. Any exception from it or
        ' from saving returns False.
        Try
            'Disegna il contenuto
            '--------------------
            GeoCadutaMassi3DDisegnoCad.DisegnaGraficoBarriera(ri.cm2_da, itra, cd, opb)

            ' Rasterized at dimpix, which the caller sets to ParInteger(2).
            Using imm As System.Drawing.Image = ImmagineBitmap(cd, dimpix)

                imm.Save(nf, imf)

            End Using

        Catch ex As Exception

            Exit Function

        End Try

        ba3_salva_immagine_modulo_ = True

    End Function

    ''' <summary>
    ''' Section counterpart of the barrier chart. isez is the section index, and the options are set
    ''' by plain assignment with the same 400 by 400 Dimensioni.
    ''' </summary>
    Friend Function sc3_salva_immagine_(ByVal ri As DBRisultati, _
                                               ByVal nf As String, _
                                               ByVal isez As Integer, _
                                               ByVal lc As String, _
                                               ByVal dimpix As Integer, _
                                               ByVal colsf As Color, _
                                               ByVal damo As GeoCadutaMassi3D.DatiMoto, _
                                               ByVal imf As System.Drawing.Imaging.ImageFormat) As Boolean

        ' Starts False so that missing section data and exceptions both report failure.
        sc3_salva_immagine_ = False

        If ri.cm2_da Is Nothing Then Exit Function
        If ri.cm2_da.DatiSezioni Is Nothing Then Exit Function

        Dim cd As New MideVan.CadDisegno
        cd.ColoreSfondo = colsf

        ' All three options are assigned before DisegnaGraficoSezione reads them.
        Dim ops As New GeoCadutaMassi3DDisegnoCad.OpzioniSezione

        ops.CodiceLingua = lc
        ops.TipoGrafico = damo
        ops.Dimensioni = New MideVan.G2dVettore(400, 400)

        ' DisegnaGraficoSezione fills cd from cm2_da for section isez. Failures are caught and
        ' returned as False.
        Try
            'Disegna il contenuto
            '--------------------
            GeoCadutaMassi3DDisegnoCad.DisegnaGraficoSezione(ri.cm2_da, isez, cd, ops)

            ' Rasterized at dimpix, which the caller sets to ParInteger(3).
            Using imm As System.Drawing.Image = ImmagineBitmap(cd, dimpix)

                imm.Save(nf, imf)

            End Using

        Catch ex As Exception

            Exit Function

        End Try

        ' Reached only after the PNG has been written to nf.
        sc3_salva_immagine_ = True

    End Function


End Module
