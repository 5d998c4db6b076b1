' Renders legends and charts from the analysis object in cm2_da into temporary PNG files and keeps
' their paths in public fields, so a report can find each image by a fixed key. A caller sets
' cm2_da and then calls db3_salva_immagini_. That call deletes the previous files, then fills the
' triangle, isoline, trajectory, barrier and section fields through the matching salva helpers.
' Consumers pair each nome function, which gives a fixed key, with the esiste function for the
' same case, which checks the stored path on disk. db3_db_azzera drops the data and deletes every
' file. The save helpers each re-check cm2_da because they are also Friend and can be called
' directly.
Imports MideVan

''' <summary>
''' Holds one analysis at a time. Every image path refers to the current cm2_da and is emptied
''' whenever the data are dropped or the images are regenerated.
''' </summary>
Friend Class DBRisultati

#Region "io: tipi di tabelle e campi"

#Region "Dati attuali"
    ''' <summary>
    ''' Source of every image and trajectory sample. Each save helper that reads it returns False
    ''' when it is Nothing, but tr3_traiettoria_masso uses it without a check.
    ''' </summary>
    Public cm2_da As GeoCadutaMassi3D.DatiAnalisi

#End Region

#Region "Immagini: direzioni aree effettive di caduta"

#End Region

#Region "Immagini: triangoli"
    ''' <summary>
    ''' Temporary file path for each triangle legend, one per ColoreTriangoli value. It is empty
    ''' when the image was not produced, and File.Exists then returns False in
    ''' ve3_esiste_immagine_legenda_.
    ''' </summary>
    Public ve2_img_nf_letr As String
    Public ve2_img_nf_lvel As String
    Public ve2_img_nf_lhpr As String
    Public ve2_img_nf_lmim As String
    Public ve2_img_nf_lmfe As String
#End Region

#Region "Immagini: isolinee"
    ''' <summary>
    ''' Same layout as the triangle legend paths, filled by il3_salva_immagine_legenda_ with its own
    ''' pixel size and background settings.
    ''' </summary>
    Public il2_img_nf_letr As String
    Public il2_img_nf_lvel As String
    Public il2_img_nf_lhpr As String
    Public il2_img_nf_lmim As String
    Public il2_img_nf_lmfe As String
#End Region

#Region "Immagini: traiettorie"
    ''' <summary>
    ''' Index 0 holds the legend drawn with maxtot False and index 1 the one drawn with maxtot True,
    ''' which is the lookup tr3_esiste_immagine_legenda_ uses.
    ''' </summary>
    Public tr2_img_nf_letr(1) As String
    Public tr2_img_nf_lvel(1) As String
    Public tr2_img_nf_ldor(1) As String
    ''' <summary>
    ''' A single motion-type legend; it does not depend on maxtot or on any data range.
    ''' </summary>
    Public tr2_img_nf_tmot As String
#End Region

#Region "Immagini: Barriere"
    ''' <summary>
    ''' Each array has 901 slots, indices 0 to 900. The clearing loop walks all of them, while
    ''' saving fills only indices 0 to NumeroBarriere - 1.
    ''' </summary>
    Public ba2_img_nf_etr(900) As String 'energia - l'indice è il numero della barriera
    Public ba2_img_nf_vtr(900) As String 'velocità - l'indice è il numero della barriera
    Public ba2_img_nf_him(900) As String 'altezza - l'indice è il numero della barriera
#End Region

#Region "Immagini: Sezioni"
    ''' <summary>
    ''' Each array has 101 slots, indices 0 to 100. Saving fills indices 0 to NumeroSezioni - 1, and
    ''' clearing walks every slot.
    ''' </summary>
    Public sc2_img_nf_etr(100) As String 'energia - l'indice è il numero della sezione
    Public sc2_img_nf_vtr(100) As String 'velocità - l'indice è il numero della sezione
    Public sc2_img_nf_him(100) As String 'altezza - l'indice è il numero della sezione
#End Region

#End Region

#Region "Dati attuali: Azzera"
    ''' <summary>
    ''' Drops the analysis data and clears every image name, deleting the temporary files they name.
    ''' </summary>
    Friend Sub db3_db_azzera()
        cm2_da = Nothing
        db3_db_azzera_immagini()
    End Sub
#End Region

#Region "io: Salvataggio su file delle immagini per report"
    ''' <summary>
    ''' Deletes the file behind every stored path and leaves each field empty, because
    ''' db3_elimina_file_ always returns String.Empty. It is used both when the data are dropped and
    ''' at the start of every save.
    ''' </summary>
    Private Sub db3_db_azzera_immagini()
        Dim isez As Int32
        Dim ibar As Int32
        Dim it As Int32

        ' The loops use the full array bounds, not the barrier or section counts, so they need no
        ' analysis data. They also remove files left by an earlier run that had more barriers or
        ' sections.
        For ibar = 0 To 900
            ba2_img_nf_etr(ibar) = db3_elimina_file_(ba2_img_nf_etr(ibar))
            ba2_img_nf_vtr(ibar) = db3_elimina_file_(ba2_img_nf_vtr(ibar))
            ba2_img_nf_him(ibar) = db3_elimina_file_(ba2_img_nf_him(ibar))
        Next ibar
        For isez = 0 To 100
            sc2_img_nf_etr(isez) = db3_elimina_file_(sc2_img_nf_etr(isez))
            sc2_img_nf_vtr(isez) = db3_elimina_file_(sc2_img_nf_vtr(isez))
            sc2_img_nf_him(isez) = db3_elimina_file_(sc2_img_nf_him(isez))
        Next isez

        ve2_img_nf_letr = db3_elimina_file_(ve2_img_nf_letr)
        ve2_img_nf_lvel = db3_elimina_file_(ve2_img_nf_lvel)
        ve2_img_nf_lhpr = db3_elimina_file_(ve2_img_nf_lhpr)
        ve2_img_nf_lmim = db3_elimina_file_(ve2_img_nf_lmim)
        ve2_img_nf_lmfe = db3_elimina_file_(ve2_img_nf_lmfe)

        il2_img_nf_letr = db3_elimina_file_(il2_img_nf_letr)
        il2_img_nf_lvel = db3_elimina_file_(il2_img_nf_lvel)
        il2_img_nf_lhpr = db3_elimina_file_(il2_img_nf_lhpr)
        il2_img_nf_lmim = db3_elimina_file_(il2_img_nf_lmim)
        il2_img_nf_lmfe = db3_elimina_file_(il2_img_nf_lmfe)

        For it = 0 To 1
            tr2_img_nf_letr(it) = db3_elimina_file_(tr2_img_nf_letr(it))
            tr2_img_nf_lvel(it) = db3_elimina_file_(tr2_img_nf_lvel(it))
            tr2_img_nf_ldor(it) = db3_elimina_file_(tr2_img_nf_ldor(it))
        Next it
        tr2_img_nf_tmot = db3_elimina_file_(tr2_img_nf_tmot)
    End Sub

    ''' <summary>
    ''' Deletes the named file if a name is given and returns an empty string, which each caller
    ''' assigns back to the field it passed in.
    ''' </summary>
    Private Function db3_elimina_file_(ByVal nf As String) As String
        Try
            ' File.Delete does not throw for a missing file. Other exceptions are swallowed, so
            ' the caller's field is emptied even when the file is still on disk.
            If Not String.IsNullOrEmpty(nf) Then IO.File.Delete(nf)
        Catch ex As Exception
        End Try
        Return String.Empty
    End Function

    ''' <summary>
    ''' Regenerates every report image for the current cm2_da and returns True only when each image
    ''' required by the non-Nothing data blocks was written. Sections whose block is Nothing are
    ''' skipped without affecting the result. The first failure stops the run and returns False.
    ''' </summary>
    Friend Function db3_salva_immagini_() As Boolean
        Dim umsis As UMisSistema
        Dim ibar As Int32
        Dim isez As Int32

        ' Names are cleared before the data check, so with no data every name is empty and the
        ' function returns False. Files written by an earlier run are deleted as their names are
        ' cleared.
        db3_db_azzera_immagini()

        If cm2_da Is Nothing Then Return False
        ' One unit system is built per call and shared by the triangle, isoline and trajectory
        ' legends; the barrier and section charts do not take it.
        umsis = New UMisSistema()
        umsis.IndiceUnita(UMis.Dimensione.Lunghezza) = 1 'metri
        umsis.IndiceUnita(UMis.Dimensione.Angolo) = 1 'gradi sessadecimali
        umsis.IndiceUnita(UMis.Dimensione.Energia) = 2 'joule x 1000
        umsis.IndiceUnita(UMis.Dimensione.Velocita) = 1 'km/h

        ' Triangle and isoline legends share this one guard, since both saving helpers need
        ' DatiTriangoli. The five triangle legends all use the same pixel size and background
        ' entries from g_dp.ParGlo(0).
        If cm2_da.DatiTriangoli IsNot Nothing Then
            ' GetTempFileName creates an empty file at once, so the path already exists before
            ' drawing starts, and Save then overwrites it.
            ve2_img_nf_letr = IO.Path.GetTempFileName
            If Not ve3_salva_immagine_legenda_(ve2_img_nf_letr, g_dp.ParGlo(0).ParInteger(1), g_dp.ParGlo(0).ParColor(21), ColoreTriangoli.Energia, umsis, Drawing.Imaging.ImageFormat.Png) Then
                ' On failure the name is emptied, and File.Exists is False for an empty path, so
                ' the matching esiste check reports no image. The temporary file itself is
                ' deleted. Returning here skips every later image, whose names stay empty from the
                ' clearing above, while names already written stay set.
                ve2_img_nf_letr = db3_elimina_file_(ve2_img_nf_letr)
                Return False
            End If

            ve2_img_nf_lvel = IO.Path.GetTempFileName
            If Not ve3_salva_immagine_legenda_(ve2_img_nf_lvel, g_dp.ParGlo(0).ParInteger(1), g_dp.ParGlo(0).ParColor(21), ColoreTriangoli.Velocita, umsis, Drawing.Imaging.ImageFormat.Png) Then
                ve2_img_nf_lvel = db3_elimina_file_(ve2_img_nf_lvel)
                Return False
            End If

            ve2_img_nf_lhpr = IO.Path.GetTempFileName
            If Not ve3_salva_immagine_legenda_(ve2_img_nf_lhpr, g_dp.ParGlo(0).ParInteger(1), g_dp.ParGlo(0).ParColor(21), ColoreTriangoli.Altezza, umsis, Drawing.Imaging.ImageFormat.Png) Then
                ve2_img_nf_lhpr = db3_elimina_file_(ve2_img_nf_lhpr)
                Return False
            End If

            ve2_img_nf_lmim = IO.Path.GetTempFileName
            If Not ve3_salva_immagine_legenda_(ve2_img_nf_lmim, g_dp.ParGlo(0).ParInteger(1), g_dp.ParGlo(0).ParColor(21), ColoreTriangoli.MassiTransitati, umsis, Drawing.Imaging.ImageFormat.Png) Then
                ve2_img_nf_lmim = db3_elimina_file_(ve2_img_nf_lmim)
                Return False
            End If

            ve2_img_nf_lmfe = IO.Path.GetTempFileName
            If Not ve3_salva_immagine_legenda_(ve2_img_nf_lmfe, g_dp.ParGlo(0).ParInteger(1), g_dp.ParGlo(0).ParColor(21), ColoreTriangoli.MassiFermi, umsis, Drawing.Imaging.ImageFormat.Png) Then
                ve2_img_nf_lmfe = db3_elimina_file_(ve2_img_nf_lmfe)
                Return False
            End If

            ' Isoline legends read different g_dp.ParGlo(0) entries, ParInteger(7) and
            ' ParColor(27), so their size and background can differ from the triangle legends.
            il2_img_nf_letr = IO.Path.GetTempFileName
            If Not il3_salva_immagine_legenda_(il2_img_nf_letr, g_dp.ParGlo(0).ParInteger(7), g_dp.ParGlo(0).ParColor(27), ColoreTriangoli.Energia, umsis, Drawing.Imaging.ImageFormat.Png) Then
                il2_img_nf_letr = db3_elimina_file_(il2_img_nf_letr)
                Return False
            End If

            il2_img_nf_lvel = IO.Path.GetTempFileName
            If Not il3_salva_immagine_legenda_(il2_img_nf_lvel, g_dp.ParGlo(0).ParInteger(7), g_dp.ParGlo(0).ParColor(27), ColoreTriangoli.Velocita, umsis, Drawing.Imaging.ImageFormat.Png) Then
                il2_img_nf_lvel = db3_elimina_file_(il2_img_nf_lvel)
                Return False
            End If

            il2_img_nf_lhpr = IO.Path.GetTempFileName
            If Not il3_salva_immagine_legenda_(il2_img_nf_lhpr, g_dp.ParGlo(0).ParInteger(7), g_dp.ParGlo(0).ParColor(27), ColoreTriangoli.Altezza, umsis, Drawing.Imaging.ImageFormat.Png) Then
                il2_img_nf_lhpr = db3_elimina_file_(il2_img_nf_lhpr)
                Return False
            End If

            il2_img_nf_lmim = IO.Path.GetTempFileName
            If Not il3_salva_immagine_legenda_(il2_img_nf_lmim, g_dp.ParGlo(0).ParInteger(7), g_dp.ParGlo(0).ParColor(27), ColoreTriangoli.MassiTransitati, umsis, Drawing.Imaging.ImageFormat.Png) Then
                il2_img_nf_lmim = db3_elimina_file_(il2_img_nf_lmim)
                Return False
            End If

            il2_img_nf_lmfe = IO.Path.GetTempFileName
            If Not il3_salva_immagine_legenda_(il2_img_nf_lmfe, g_dp.ParGlo(0).ParInteger(7), g_dp.ParGlo(0).ParColor(27), ColoreTriangoli.MassiFermi, umsis, Drawing.Imaging.ImageFormat.Png) Then
                il2_img_nf_lmfe = db3_elimina_file_(il2_img_nf_lmfe)
                Return False
            End If
        End If

        ' Draws the three quantity legends twice: first with maxtot False into index 0, then with
        ' maxtot True into index 1. The motion-type legend follows, and it uses neither umsis nor
        ' any data range.
        If cm2_da.DatiTraiettorie IsNot Nothing Then
            tr2_img_nf_letr(0) = IO.Path.GetTempFileName
            If Not tr3_salva_immagine_legenda_(tr2_img_nf_letr(0), g_dp.ParGlo(0).ParInteger(0), g_dp.ParGlo(0).ParColor(20), ColoreTraiettorie.Energia, False, umsis, Drawing.Imaging.ImageFormat.Png) Then
                tr2_img_nf_letr(0) = db3_elimina_file_(tr2_img_nf_letr(0))
                Return False
            End If

            tr2_img_nf_lvel(0) = IO.Path.GetTempFileName
            If Not tr3_salva_immagine_legenda_(tr2_img_nf_lvel(0), g_dp.ParGlo(0).ParInteger(0), g_dp.ParGlo(0).ParColor(20), ColoreTraiettorie.Velocita, False, umsis, Drawing.Imaging.ImageFormat.Png) Then
                tr2_img_nf_lvel(0) = db3_elimina_file_(tr2_img_nf_lvel(0))
                Return False
            End If

            tr2_img_nf_ldor(0) = IO.Path.GetTempFileName
            If Not tr3_salva_immagine_legenda_(tr2_img_nf_ldor(0), g_dp.ParGlo(0).ParInteger(0), g_dp.ParGlo(0).ParColor(20), ColoreTraiettorie.DistanzaOrigine, False, umsis, Drawing.Imaging.ImageFormat.Png) Then
                tr2_img_nf_ldor(0) = db3_elimina_file_(tr2_img_nf_ldor(0))
                Return False
            End If

            tr2_img_nf_letr(1) = IO.Path.GetTempFileName
            If Not tr3_salva_immagine_legenda_(tr2_img_nf_letr(1), g_dp.ParGlo(0).ParInteger(0), g_dp.ParGlo(0).ParColor(20), ColoreTraiettorie.Energia, True, umsis, Drawing.Imaging.ImageFormat.Png) Then
                tr2_img_nf_letr(1) = db3_elimina_file_(tr2_img_nf_letr(1))
                Return False
            End If

            tr2_img_nf_lvel(1) = IO.Path.GetTempFileName
            If Not tr3_salva_immagine_legenda_(tr2_img_nf_lvel(1), g_dp.ParGlo(0).ParInteger(0), g_dp.ParGlo(0).ParColor(20), ColoreTraiettorie.Velocita, True, umsis, Drawing.Imaging.ImageFormat.Png) Then
                tr2_img_nf_lvel(1) = db3_elimina_file_(tr2_img_nf_lvel(1))
                Return False
            End If

            tr2_img_nf_ldor(1) = IO.Path.GetTempFileName
            If Not tr3_salva_immagine_legenda_(tr2_img_nf_ldor(1), g_dp.ParGlo(0).ParInteger(0), g_dp.ParGlo(0).ParColor(20), ColoreTraiettorie.DistanzaOrigine, True, umsis, Drawing.Imaging.ImageFormat.Png) Then
                tr2_img_nf_ldor(1) = db3_elimina_file_(tr2_img_nf_ldor(1))
                Return False
            End If

            tr2_img_nf_tmot = IO.Path.GetTempFileName
            If Not tr3_salva_immagine_legenda_tmot_(tr2_img_nf_tmot, g_dp.ParGlo(0).ParInteger(0), g_dp.ParGlo(0).ParColor(20), Drawing.Imaging.ImageFormat.Png) Then
                tr2_img_nf_tmot = db3_elimina_file_(tr2_img_nf_tmot)
                Return False
            End If
        End If

        If cm2_da.DatiBarriere IsNot Nothing Then
            ' With NumeroBarriere zero the loop does not run. For each barrier the energy,
            ' velocity and height charts are written in that order, so a failure on barrier 3
            ' leaves barriers 0 to 2 and any earlier charts of barrier 3 in place.
            For ibar = 0 To cm2_da.DatiBarriere.NumeroBarriere - 1
                ba2_img_nf_etr(ibar) = IO.Path.GetTempFileName
                If Not ba3_salva_immagine_modulo_(ba2_img_nf_etr(ibar), ibar, g_dp.ParGlo(0).ParInteger(2), g_dp.ParGlo(0).ParColor(22), GeoCadutaMassi3D.DatiMoto.Energia, Drawing.Imaging.ImageFormat.Png) Then
                    ba2_img_nf_etr(ibar) = db3_elimina_file_(ba2_img_nf_etr(ibar))
                    Return False
                End If
                ba2_img_nf_vtr(ibar) = IO.Path.GetTempFileName
                If Not ba3_salva_immagine_modulo_(ba2_img_nf_vtr(ibar), ibar, g_dp.ParGlo(0).ParInteger(2), g_dp.ParGlo(0).ParColor(22), GeoCadutaMassi3D.DatiMoto.Velocita, Drawing.Imaging.ImageFormat.Png) Then
                    ba2_img_nf_vtr(ibar) = db3_elimina_file_(ba2_img_nf_vtr(ibar))
                    Return False
                End If
                ba2_img_nf_him(ibar) = IO.Path.GetTempFileName
                If Not ba3_salva_immagine_modulo_(ba2_img_nf_him(ibar), ibar, g_dp.ParGlo(0).ParInteger(2), g_dp.ParGlo(0).ParColor(22), GeoCadutaMassi3D.DatiMoto.Altezza, Drawing.Imaging.ImageFormat.Png) Then
                    ba2_img_nf_him(ibar) = db3_elimina_file_(ba2_img_nf_him(ibar))
                    Return False
                End If
            Next ibar
        End If

        If cm2_da.DatiSezioni IsNot Nothing Then
            ' Same pattern as the barriers, one energy, velocity and height chart per section,
            ' using the section settings ParInteger(3) and ParColor(23).
            For isez = 0 To cm2_da.DatiSezioni.NumeroSezioni - 1
                sc2_img_nf_etr(isez) = IO.Path.GetTempFileName
                If Not sc3_salva_immagine_(sc2_img_nf_etr(isez), isez, g_dp.ParGlo(0).ParInteger(3), g_dp.ParGlo(0).ParColor(23), GeoCadutaMassi3D.DatiMoto.Energia, Drawing.Imaging.ImageFormat.Png) Then
                    sc2_img_nf_etr(isez) = db3_elimina_file_(sc2_img_nf_etr(isez))
                    Return False
                End If
                sc2_img_nf_vtr(isez) = IO.Path.GetTempFileName
                If Not sc3_salva_immagine_(sc2_img_nf_vtr(isez), isez, g_dp.ParGlo(0).ParInteger(3), g_dp.ParGlo(0).ParColor(23), GeoCadutaMassi3D.DatiMoto.Velocita, Drawing.Imaging.ImageFormat.Png) Then
                    sc2_img_nf_vtr(isez) = db3_elimina_file_(sc2_img_nf_vtr(isez))
                    Return False
                End If
                sc2_img_nf_him(isez) = IO.Path.GetTempFileName
                If Not sc3_salva_immagine_(sc2_img_nf_him(isez), isez, g_dp.ParGlo(0).ParInteger(3), g_dp.ParGlo(0).ParColor(23), GeoCadutaMassi3D.DatiMoto.Altezza, Drawing.Imaging.ImageFormat.Png) Then
                    sc2_img_nf_him(isez) = db3_elimina_file_(sc2_img_nf_him(isez))
                    Return False
                End If
            Next isez
        End If
        ' Reached only when no helper failed; blocks that were Nothing leave their paths empty.
        Return True
    End Function
#End Region

#Region "io: Salvataggio su file delle immagini triangoli"
    ''' <summary>
    ''' Gives the fixed key for a triangle legend; it is independent of whether the image exists,
    ''' and any value not listed returns an empty string.
    ''' </summary>
    Friend Function ve3_nome_immagine_legenda_(ByVal tmc As ColoreTriangoli) As String
        Select Case tmc
            Case ColoreTriangoli.Energia
                Return "ve_letr"
            Case ColoreTriangoli.Velocita
                Return "ve_lvel"
            Case ColoreTriangoli.Altezza
                Return "ve_lhpr"
            Case ColoreTriangoli.MassiTransitati
                Return "ve_lmim"
            Case ColoreTriangoli.MassiFermi
                Return "ve_lmfer"
        End Select
        Return String.Empty
    End Function
    ''' <summary>
    ''' Reports whether the stored path for the legend is an existing file. An empty path, or a
    ''' value not listed, gives False.
    ''' </summary>
    Friend Function ve3_esiste_immagine_legenda_(ByVal tmc As ColoreTriangoli) As Boolean
        Select Case tmc
            Case ColoreTriangoli.Energia
                Return IO.File.Exists(ve2_img_nf_letr)
            Case ColoreTriangoli.Velocita
                Return IO.File.Exists(ve2_img_nf_lvel)
            Case ColoreTriangoli.Altezza
                Return IO.File.Exists(ve2_img_nf_lhpr)
            Case ColoreTriangoli.MassiTransitati
                Return IO.File.Exists(ve2_img_nf_lmim)
            Case ColoreTriangoli.MassiFermi
                Return IO.File.Exists(ve2_img_nf_lmfe)
        End Select
        Return False
    End Function
    ''' <summary>
    ''' Draws the triangle legend for one quantity, scaled between that quantity's minimum and
    ''' maximum from DatiTriangoli, and saves it to nf in format imf.
    ''' </summary>
    Friend Function ve3_salva_immagine_legenda_(ByVal nf As String, ByVal dimpix As Int32, ByVal colsf As Drawing.Color, ByVal tmc As ColoreTriangoli, ByVal umsis As UMisSistema, ByVal imf As Drawing.Imaging.ImageFormat) As Boolean
        Dim vmax As Double
        Dim vmin As Double
        If cm2_da Is Nothing OrElse cm2_da.DatiTriangoli Is Nothing Then Return False

        ' A value not listed leaves vmin and vmax at their default of zero, so the legend is drawn
        ' with a zero range.
        Select Case tmc
            Case ColoreTriangoli.Velocita
                vmax = cm2_da.DatiTriangoli.ProMaxVtr
                vmin = cm2_da.DatiTriangoli.ProMinVtr
            Case ColoreTriangoli.Energia
                vmax = cm2_da.DatiTriangoli.ProMaxEcin
                vmin = cm2_da.DatiTriangoli.ProMinEcin
            Case ColoreTriangoli.Altezza
                vmax = cm2_da.DatiTriangoli.ProMaxHpr
                vmin = cm2_da.DatiTriangoli.ProMinHpr
            Case ColoreTriangoli.MassiTransitati
                vmax = cm2_da.DatiTriangoli.ProMaxNumTr
                vmin = cm2_da.DatiTriangoli.ProMinNumTr
            Case ColoreTriangoli.MassiFermi
                vmax = cm2_da.DatiTriangoli.ProMaxNumFe
                vmin = cm2_da.DatiTriangoli.ProMinNumFe
        End Select

        Dim cd As CadDisegno = New CadDisegno()
        cd.ColoreSfondo = colsf
        Try
            ' Drawing, bitmap creation and saving share one Try, so a failure in any of them
            ' returns False instead of throwing.
            Disegni.d2D_legenda_tri(cd, tmc, umsis, vmin, vmax, 1.0, colsf)
            ' The Using block disposes the bitmap even when Save throws.
            Using imb As Drawing.Image = Cad.ImmagineBitmap(cd, dimpix)
                imb.Save(nf, imf)
            End Using
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
#End Region

#Region "io: Salvataggio su file delle immagini isolinee"
    ''' <summary>
    ''' Isoline counterpart of ve3_nome_immagine_legenda_, with keys prefixed "il_".
    ''' </summary>
    Friend Function il3_nome_immagine_legenda_(ByVal tmc As ColoreTriangoli) As String
        Select Case tmc
            Case ColoreTriangoli.Energia
                Return "il_letr"
            Case ColoreTriangoli.Velocita
                Return "il_lvel"
            Case ColoreTriangoli.Altezza
                Return "il_lhpr"
            Case ColoreTriangoli.MassiTransitati
                Return "il_lmim"
            Case ColoreTriangoli.MassiFermi
                Return "il_lmfer"
        End Select
        Return String.Empty
    End Function
    ''' <summary>
    ''' Isoline counterpart of ve3_esiste_immagine_legenda_, reading the il2 paths.
    ''' </summary>
    Friend Function il3_esiste_immagine_legenda_(ByVal tmc As ColoreTriangoli) As Boolean
        Select Case tmc
            Case ColoreTriangoli.Energia
                Return IO.File.Exists(il2_img_nf_letr)
            Case ColoreTriangoli.Velocita
                Return IO.File.Exists(il2_img_nf_lvel)
            Case ColoreTriangoli.Altezza
                Return IO.File.Exists(il2_img_nf_lhpr)
            Case ColoreTriangoli.MassiTransitati
                Return IO.File.Exists(il2_img_nf_lmim)
            Case ColoreTriangoli.MassiFermi
                Return IO.File.Exists(il2_img_nf_lmfe)
        End Select
        Return False
    End Function
    ''' <summary>
    ''' Unlike the triangle legend, no range is computed here; the whole object is passed as Me, so
    ''' the drawing reads what it needs from this instance.
    ''' </summary>
    Friend Function il3_salva_immagine_legenda_(ByVal nf As String, ByVal dimpix As Int32, ByVal colsf As Drawing.Color, ByVal tmc As ColoreTriangoli, ByVal umsis As UMisSistema, ByVal imf As Drawing.Imaging.ImageFormat) As Boolean
        If cm2_da Is Nothing OrElse cm2_da.DatiTriangoli Is Nothing Then Return False
        Dim cd As CadDisegno = New CadDisegno()
        cd.ColoreSfondo = colsf
        Try
            Disegni.d2D_legenda_iso(cd, tmc, umsis, Me, 1.0, colsf)
            Using imb As Drawing.Image = Cad.ImmagineBitmap(cd, dimpix)
                imb.Save(nf, imf)
            End Using
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
#End Region

#Region "io: Salvataggio su file delle immagini traiettorie"
    ''' <summary>
    ''' Fills pol with the trajectory of mass im as built by cm2_da.LineaTraiettoria; cm2_da must be
    ''' set before the call.
    ''' </summary>
    Friend Sub tr3_traiettoria_masso(ByVal im As Int32, ByRef pol As G3dPolilinea)
        pol = cm2_da.LineaTraiettoria(im, 0.1, 10)
    End Sub
    ''' <summary>
    ''' Builds the trajectory of mass im by sampling each event segment, and fills ene with one
    ''' kinetic energy in kilojoules per point, so pol and ene always have the same length. Both
    ''' outputs are replaced with new objects on entry.
    ''' </summary>
    Friend Sub tr3_traiettoria_masso(ByVal im As Int32, ByRef pol As G3dPolilinea, ByRef ene As SDaVetDouble)
        Dim ie As Int32
        Dim te0, te1 As Double
        Dim tei As Double
        Dim div, id As Int32
        Dim teid As Double
        Dim mot As Int32
        Dim pun As G3dPunto
        Dim tei_vet As G3dVettore
        Dim mod_vel As Double
        Dim ene_vel As Double
        pol = New G3dPolilinea
        ene = New SDaVetDouble
        ' Each event ie is sampled up to the next one, so the last event adds no points, and a
        ' trajectory with fewer than two events leaves pol and ene empty.
        For ie = 0 To cm2_da.DatiTraiettorie.Traiettoria(im).NumeroEventi - 2
            te0 = cm2_da.DatiTraiettorie.Traiettoria(im).Evento(ie).Tempo
            te1 = cm2_da.TempoTraiettoria(im, ie)
            ' CInt rounds half to even. For example, te1 = 0.35 gives 3.5, which rounds to 4; free
            ' fall raises that to 5, so 5 samples are taken at te0 + 0, 0.0875, 0.175, 0.2625 and
            ' 0.35.
            div = CInt(te1 / 0.1)
            If cm2_da.DatiTraiettorie.Traiettoria(im).Evento(ie).Moto1 = GeoCadutaMassi3D.TipoMoto.CadutaLibera Then
                div = Math.Max(div, 5)
            Else
                div = Math.Max(div, 2)
            End If
            ' div ends between 2 and 10 (between 5 and 10 in free fall), so div - 1 below is never
            ' zero.
            div = Math.Min(div, 10)
            ' For every event after the first, the sample at the event's own start time is not
            ' added, so each later segment starts at id 1.
            For id = If(ie > 0, 1, 0) To div - 1
                ' The samples are spread evenly so that id = div - 1 lands exactly on te0 + te1.
                ' With te1 = 0.25 outside free fall, div is 2 and the samples are at te0 and te0 +
                ' 0.25.
                tei = te0 + id * te1 / (div - 1)
                cm2_da.PuntoSuTraiettoria(im, tei, pun, tei_vet, ene_vel, mot)
                pol.Aggiungi(pun)
                mod_vel = tei_vet.Modulo
                ' The energy returned by PuntoSuTraiettoria is overwritten here. It is recomputed
                ' as kinetic energy from the velocity modulus and the event's mass, and converted
                ' to kilojoules.
                ene_vel = New NEnergia(mod_vel, cm2_da.DatiTraiettorie.Traiettoria(im).Evento(ie).Massa, NEnergia.Tipo.Cinetica).Kilojoule
                ene.Aggiungi(ene_vel)
            Next
        Next
    End Sub
    ''' <summary>
    ''' Draws the full trajectory figure for trajectory itra, with TipoGrafico set to Raggio, and
    ''' saves it as one image. db3_salva_immagini_ does not call it.
    ''' </summary>
    Friend Function tr3_salva_immagine_(ByVal nf As String, ByVal itra As Int32, ByVal dimpix As Int32, ByVal colsf As Drawing.Color, ByVal imf As Drawing.Imaging.ImageFormat) As Boolean
        Dim opt As GeoCadutaMassi3DDisegnoCad.OpzioniTraiettoria
        If cm2_da Is Nothing OrElse cm2_da.DatiTraiettorie Is Nothing Then Return False

        Dim cd As CadDisegno = New CadDisegno()
        cd.ColoreSfondo = colsf
        opt = New GeoCadutaMassi3DDisegnoCad.OpzioniTraiettoria
        opt.TipoGrafico = GeoCadutaMassi3D.DatiMoto.Raggio
        Try
            GeoCadutaMassi3DDisegnoCad.DisegnaTraiettoria(cm2_da, itra, cd, opt)
            Using imb As Drawing.Image = Cad.ImmagineBitmap(cd, dimpix)
                imb.Save(nf, imf)
            End Using
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Gives the fixed key for a trajectory legend. The three quantities get a 1 or 0 suffix from
    ''' maxtot, and TipoMoto gets a single key.
    ''' </summary>
    Friend Function tr3_nome_immagine_legenda_(ByVal tmc As ColoreTraiettorie, ByVal maxtot As Boolean) As String
        Select Case tmc
            Case ColoreTraiettorie.Energia
                If maxtot Then
                    Return "tr2_letr1"
                Else
                    Return "tr2_letr0"
                End If
            Case ColoreTraiettorie.Velocita
                If maxtot Then
                    Return "tr_lvel1"
                Else
                    Return "tr_lvel0"
                End If
            Case ColoreTraiettorie.DistanzaOrigine
                If maxtot Then
                    Return "tr_ldor1"
                Else
                    Return "tr_ldor0"
                End If
            Case ColoreTraiettorie.TipoMoto
                Return "tr_tmot"
        End Select
        Return String.Empty
    End Function
    ''' <summary>
    ''' Reads index 1 of the path arrays when maxtot is True and index 0 otherwise, matching how
    ''' db3_salva_immagini_ fills them.
    ''' </summary>
    Friend Function tr3_esiste_immagine_legenda_(ByVal tmc As ColoreTraiettorie, ByVal maxtot As Boolean) As Boolean
        Select Case tmc
            Case ColoreTraiettorie.Energia
                If maxtot Then
                    Return IO.File.Exists(tr2_img_nf_letr(1))
                Else
                    Return IO.File.Exists(tr2_img_nf_letr(0))
                End If
            Case ColoreTraiettorie.Velocita
                If maxtot Then
                    Return IO.File.Exists(tr2_img_nf_lvel(1))
                Else
                    Return IO.File.Exists(tr2_img_nf_lvel(0))
                End If
            Case ColoreTraiettorie.DistanzaOrigine
                If maxtot Then
                    Return IO.File.Exists(tr2_img_nf_ldor(1))
                Else
                    Return IO.File.Exists(tr2_img_nf_ldor(0))
                End If
            Case ColoreTraiettorie.TipoMoto
                Return IO.File.Exists(tr2_img_nf_tmot)
        End Select
        Return False
    End Function
    ''' <summary>
    ''' Draws a trajectory legend. tmmx, one of the outputs of the matching cm2_da maximum search,
    ''' is always passed to the drawing, while s_max is passed only when maxtot is True. The other
    ''' outputs of the search are discarded.
    ''' </summary>
    Friend Function tr3_salva_immagine_legenda_(ByVal nf As String, ByVal dimpix As Int32, ByVal colsf As Drawing.Color, ByVal tmc As ColoreTraiettorie, ByVal maxtot As Boolean, ByVal umsis As UMisSistema, ByVal imf As Drawing.Imaging.ImageFormat) As Boolean
        Dim imaT As Int32
        Dim ieT As Int32
        Dim s_mmx As Int32
        Dim tmmx As Double
        Dim iriv As Int32
        Dim s_max As Double

        If cm2_da Is Nothing OrElse cm2_da.DatiTraiettorie Is Nothing Then Return False
        ' For TipoMoto, or any other value not listed, no search runs, so s_max and tmmx both stay
        ' at zero.
        Select Case tmc
            Case ColoreTraiettorie.Velocita
                cm2_da.TraiettoriaVmax(imaT, ieT, tmmx, s_mmx, iriv, s_max)
            Case ColoreTraiettorie.Energia
                cm2_da.TraiettoriaEmax(imaT, ieT, tmmx, s_mmx, iriv, s_max)
            Case ColoreTraiettorie.DistanzaOrigine
                cm2_da.TraiettoriaDmax(imaT, ieT, tmmx, s_mmx, iriv, s_max)
        End Select

        ' With maxtot False, s_max is forced to zero even after the search. This is the only
        ' difference between the index 0 and index 1 legends.
        If Not maxtot Then s_max = 0

        Dim cd As CadDisegno = New CadDisegno()
        cd.ColoreSfondo = colsf
        Try
            Disegni.d2D_legenda_tra(cd, tmc, umsis, s_max, tmmx, 1.0, colsf)
            Using imb As Drawing.Image = Cad.ImmagineBitmap(cd, dimpix)
                imb.Save(nf, imf)
            End Using
        Catch ex As Exception
            Return False
        End Try
        Return True

    End Function
    ''' <summary>
    ''' Draws the motion-type legend without reading cm2_da, so it can succeed even when no analysis
    ''' is loaded.
    ''' </summary>
    Friend Function tr3_salva_immagine_legenda_tmot_(ByVal nf As String, ByVal dimpix As Int32, ByVal colsf As Drawing.Color, ByVal imf As Drawing.Imaging.ImageFormat) As Boolean
        Dim cd As CadDisegno = New CadDisegno()
        cd.ColoreSfondo = colsf
        Try
            Disegni.d2D_legenda_tra_tmot_(cd, 1.0, colsf)
            Using imb As Drawing.Image = Cad.ImmagineBitmap(cd, dimpix)
                imb.Save(nf, imf)
            End Using
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
#End Region

#Region "io: Salvataggio su file delle immagini delle barriere"
    ''' <summary>
    ''' Gives the key for a barrier chart, with the barrier index appended; for example, index 12
    ''' and Velocita give "bmo_vtr12".
    ''' </summary>
    Friend Function ba3_nome_immagine_modulo_(ByVal itra As Int32, ByVal damo As GeoCadutaMassi3D.DatiMoto) As String
        Select Case damo
            Case GeoCadutaMassi3D.DatiMoto.Energia
                Return String.Format("bmo_etr{0}", itra)
            Case GeoCadutaMassi3D.DatiMoto.Velocita
                Return String.Format("bmo_vtr{0}", itra)
            Case GeoCadutaMassi3D.DatiMoto.Altezza
                Return String.Format("bmo_him{0}", itra)
        End Select
        Return String.Empty
    End Function
    ''' <summary>
    ''' itra must be between 0 and 900, the bounds of the barrier path arrays; a value not listed
    ''' gives False.
    ''' </summary>
    Friend Function ba3_esiste_immagine_modulo_(ByVal itra As Int32, ByVal damo As GeoCadutaMassi3D.DatiMoto) As Boolean
        Select Case damo
            Case GeoCadutaMassi3D.DatiMoto.Energia
                Return IO.File.Exists(ba2_img_nf_etr(itra))
            Case GeoCadutaMassi3D.DatiMoto.Velocita
                Return IO.File.Exists(ba2_img_nf_vtr(itra))
            Case GeoCadutaMassi3D.DatiMoto.Altezza
                Return IO.File.Exists(ba2_img_nf_him(itra))
        End Select
        Return False
    End Function
    ''' <summary>
    ''' Draws the chart of one quantity for barrier itra and saves it to nf; damo selects the
    ''' quantity through TipoGrafico.
    ''' </summary>
    Friend Function ba3_salva_immagine_modulo_(ByVal nf As String, ByVal itra As Int32, ByVal dimpix As Int32, ByVal colsf As Drawing.Color, ByVal damo As GeoCadutaMassi3D.DatiMoto, ByVal imf As Drawing.Imaging.ImageFormat) As Boolean
        Dim opt As GeoCadutaMassi3DDisegnoCad.OpzioniBarriera
        If cm2_da Is Nothing OrElse cm2_da.DatiBarriere Is Nothing Then Return False

        Dim cd As CadDisegno = New CadDisegno()
        cd.ColoreSfondo = colsf
        opt = New GeoCadutaMassi3DDisegnoCad.OpzioniBarriera
        opt.TipoGrafico = damo
        ' The chart's drawing size is fixed at 400 by 400, while dimpix sets the pixel size of the
        ' saved bitmap.
        opt.Dimensioni = New G2dVettore(400.0, 400.0)
        Try
            GeoCadutaMassi3DDisegnoCad.DisegnaGraficoBarriera(cm2_da, itra, cd, opt)
            Using imb As Drawing.Image = Cad.ImmagineBitmap(cd, dimpix)
                imb.Save(nf, imf)
            End Using
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
#End Region

#Region "io: Salvataggio su file delle immagini delle sezioni"
    ''' <summary>
    ''' Gives the key for a section chart, with the section index appended; for example, index 4 and
    ''' Altezza give "sez_him4".
    ''' </summary>
    Friend Function sc3_nome_immagine_(ByVal isez As Int32, ByVal damo As GeoCadutaMassi3D.DatiMoto) As String
        Select Case damo
            Case GeoCadutaMassi3D.DatiMoto.Energia
                Return String.Format("sez_etr{0}", isez)
            Case GeoCadutaMassi3D.DatiMoto.Velocita
                Return String.Format("sez_vtr{0}", isez)
            Case GeoCadutaMassi3D.DatiMoto.Altezza
                Return String.Format("sez_him{0}", isez)
        End Select
        Return String.Empty
    End Function
    ''' <summary>
    ''' isez must be between 0 and 100, the bounds of the section path arrays; a value not listed
    ''' gives False.
    ''' </summary>
    Friend Function sc3_esiste_immagine_(ByVal isez As Int32, ByVal damo As GeoCadutaMassi3D.DatiMoto) As Boolean
        Select Case damo
            Case GeoCadutaMassi3D.DatiMoto.Energia
                Return IO.File.Exists(sc2_img_nf_etr(isez))
            Case GeoCadutaMassi3D.DatiMoto.Velocita
                Return IO.File.Exists(sc2_img_nf_vtr(isez))
            Case GeoCadutaMassi3D.DatiMoto.Altezza
                Return IO.File.Exists(sc2_img_nf_him(isez))
        End Select
        Return False
    End Function


    ''' <summary>
    ''' Section counterpart of ba3_salva_immagine_modulo_, with the same fixed 400 by 400 drawing
    ''' size and a single Try around drawing and saving.
    ''' </summary>
    Friend Function sc3_salva_immagine_(ByVal nf As String, ByVal isez As Int32, ByVal dimpix As Int32, ByVal colsf As Drawing.Color, ByVal damo As GeoCadutaMassi3D.DatiMoto, ByVal imf As Drawing.Imaging.ImageFormat) As Boolean
        Dim opt As GeoCadutaMassi3DDisegnoCad.OpzioniSezione
        If cm2_da Is Nothing OrElse cm2_da.DatiSezioni Is Nothing Then Return False

        Dim cd As CadDisegno = New CadDisegno()
        cd.ColoreSfondo = colsf
        opt = New GeoCadutaMassi3DDisegnoCad.OpzioniSezione
        opt.TipoGrafico = damo
        opt.Dimensioni = New G2dVettore(400.0, 400.0)
        Try
            GeoCadutaMassi3DDisegnoCad.DisegnaGraficoSezione(cm2_da, isez, cd, opt)
            Using imb As Drawing.Image = Cad.ImmagineBitmap(cd, dimpix)
                imb.Save(nf, imf)
            End Using
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
#End Region

End Class
