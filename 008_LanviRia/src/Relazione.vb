' Builds the calculation report and writes it to RTF. salva_relazione calls rel_crea, which fixes
' a unit system and passes RelazioneGlob.rel_crea the data, the language code and
' rel_calc_traiettorie_img as a callback for the isoline figures. Each figure is rendered to a
' temporary JPEG and captioned in English or Italian. Demo mode adds a summary and an advertising
' line. Exceptions raised while building or writing the report are swallowed.
Option Compare Text

Imports MideVan

Module Relazione

    ''' <summary>
    ''' Callback whose parameter list must match what RelazioneGlob.rel_crea expects. It adds up to
    ''' three figures, and each one needs two report flags that are both True. The images are drawn
    ''' from the global g_db, g_ri and g_dp.UnitaMisura, while umsis and lc come from the
    ''' parameters.
    ''' </summary>
    Private Sub rel_calc_traiettorie_img(ByVal db As DBGeoMassi, ByVal ri As DBRisultati, _
                                      ByVal umcon As UMisConvenzioni, ByVal umsis As UMisSistema, ByVal lc As String, ByVal rel As RelRelazione)

        With UMis.OpzTesto.Predefinito

        Dim rip As RelEParagrafo
        Dim rim As RelEImmagine

        '############
        'CARICO IMMAGINI
        '############
        rip = New RelEParagrafo(rel)

        '### RISULTATI - I

        'ISOLINEE
        'tr_perco
        rip.Inserisci("")
        If RelazioneGlob.rel_par_b17_() = True AndAlso RelazioneGlob.rel_par_b22_() = True Then
            rip = New RelEParagrafo(rel)
            ' GetTempFileName creates an empty file at once, so the failure branch must delete it
            ' or the file stays behind.
            Dim nftmp As String = IO.Path.GetTempFileName
            ' A False return skips the figure and leaves only the paragraph opened above.
            If ImmaginiGlob.img_salva_is2_(g_db, g_ri, nftmp, GeoCadutaMassi3DDisegnoCad.ClasseIsolinea.CADEN_CMAX, g_dp.UnitaMisura, umsis, lc, RelazioneGlob.rel_par_i4_, Imaging.ImageFormat.Jpeg) = True Then
                ' On success the temp file is kept, because the image element is built from its
                ' path.
                rim = New RelEImmagine(nftmp, RelImmagine.RelImgFormato.JPG, RelStileImm.RelDimImmagine.ScalaSuLarghezza, _
                                                     CSng(RelazioneGlob.rel_par_d0_), CSng(RelazioneGlob.rel_par_d1_), rel)
                ' The match ignores case, so "en" or "EN" selects English; any other code, "en-US"
                ' included, selects Italian.
                If String.Compare(lc, "en", True) = 0 Then
                    rim.DidInserisci("Maximum energy recorded in the entire analysis area - isolines 2D.")
                Else
                    rim.DidInserisci("Energia massima registrata lungo sul versante - isolinee 2D.")
                End If
                rip = New RelEParagrafo(rel)
            Else
                ' Deletion errors are ignored so that cleanup cannot abort the report.
                Try
                    IO.File.Delete(nftmp)
                Catch
                End Try
            End If
        End If

        'ALTEZZA MAX
        'tr_perco
        If RelazioneGlob.rel_par_b18_() = True AndAlso RelazioneGlob.rel_par_b25_() = True Then
            rip = New RelEParagrafo(rel)
            Dim nftmp As String = IO.Path.GetTempFileName
            If ImmaginiGlob.img_salva_is2_(g_db, g_ri, nftmp, GeoCadutaMassi3DDisegnoCad.ClasseIsolinea.CADEN_HBOUNCE, g_dp.UnitaMisura, umsis, lc, RelazioneGlob.rel_par_i4_, Imaging.ImageFormat.Jpeg) = True Then
                rim = New RelEImmagine(nftmp, RelImmagine.RelImgFormato.JPG, RelStileImm.RelDimImmagine.ScalaSuLarghezza, _
                                                     CSng(RelazioneGlob.rel_par_d0_), CSng(RelazioneGlob.rel_par_d1_), rel)
                If String.Compare(lc, "en", True) = 0 Then
                    rim.DidInserisci("Bounce height, measured from the slope's profile - isolines 2D.")
                Else
                    rim.DidInserisci("Altezza sul profilo lungo il versante - isolinee 2D.")
                End If
                rip = New RelEParagrafo(rel)
            Else
                Try
                    IO.File.Delete(nftmp)
                Catch
                End Try
            End If
        End If

        'MASSI COMPLESSIVI FERMI
        'tr_perco
        If RelazioneGlob.rel_par_b19_() = True AndAlso RelazioneGlob.rel_par_b28_() = True Then
            rip = New RelEParagrafo(rel)
            Dim nftmp As String = IO.Path.GetTempFileName
            If ImmaginiGlob.img_salva_is2_(g_db, g_ri, nftmp, GeoCadutaMassi3DDisegnoCad.ClasseIsolinea.CADEN_MTOTS, g_dp.UnitaMisura, umsis, lc, RelazioneGlob.rel_par_i4_, Imaging.ImageFormat.Jpeg) = True Then
                rim = New RelEImmagine(nftmp, RelImmagine.RelImgFormato.JPG, RelStileImm.RelDimImmagine.ScalaSuLarghezza, _
                                                     CSng(RelazioneGlob.rel_par_d0_), CSng(RelazioneGlob.rel_par_d1_), rel)
                If String.Compare(lc, "en", True) = 0 Then
                    rim.DidInserisci("Number of path endpoints, in the entire analysis area - isolines 2D.")
                Else
                    rim.DidInserisci("Numero di punti di arresto delle traiettorie sul versante - isolinee 2D.")
                End If
                rip = New RelEParagrafo(rel)
            Else
                Try
                    IO.File.Delete(nftmp)
                Catch
                End Try
            End If
        End If

        End With

    End Sub

    ''' <summary>
    ''' Delegates to the overload, passing the global g_db and g_ri.
    ''' </summary>
    Friend Function rel_crea() As RelRelazione

        Dim umsis0 As New UMisSistema
        With umsis0
            .IndiceUnita(UMis.Dimensione.Energia) = 1
            .IndiceUnita(UMis.Dimensione.Massa) = 1
            .IndiceUnita(UMis.Dimensione.Tempo) = 1
            .IndiceUnita(UMis.Dimensione.Lunghezza) = 2
            .IndiceUnita(UMis.Dimensione.Quota) = 1
            .IndiceUnita(UMis.Dimensione.Velocita) = 1
            .IndiceUnita(UMis.Dimensione.Traiettorie) = 1
        End With


        Return rel_crea(g_db, g_ri)

    End Function

    ''' <summary>
    ''' Length uses unit index 2 and every other dimension set here uses 1. Language and display
    ''' units come from g_dp.
    ''' </summary>
    Friend Function rel_crea(ByVal db As DBGeoMassi, ByVal ri As DBRisultati) As RelRelazione

        Dim umsis0 As New UMisSistema
        With umsis0
            .IndiceUnita(UMis.Dimensione.Energia) = 1
            .IndiceUnita(UMis.Dimensione.Massa) = 1
            .IndiceUnita(UMis.Dimensione.Tempo) = 1
            .IndiceUnita(UMis.Dimensione.Lunghezza) = 2
            .IndiceUnita(UMis.Dimensione.Quota) = 1
            .IndiceUnita(UMis.Dimensione.Velocita) = 1
            .IndiceUnita(UMis.Dimensione.Traiettorie) = 1
        End With

        Dim rel As RelRelazione
        ' The AddressOf callback is how the shared builder adds this program's isoline images.
        rel = RelazioneGlob.rel_crea(db, ri, g_dp.UnitaMisura, umsis0, g_dp.CodiceLingua, Nothing, AddressOf rel_calc_traiettorie_img, Nothing, Nothing)
        Return rel

    End Function


    ''' <summary>
    ''' If rel_crea throws, rel stays Nothing and is still passed to RelGeneraRtf under its own Try,
    ''' so the caller never sees an error.
    ''' </summary>
    Friend Sub salva_relazione(ByVal db As DBGeoMassi, ByVal ri As DBRisultati, ByVal nf As String)

        Dim rel As RelRelazione = Nothing

        ':::::::::::::::::::::::::
        ':: CREAZIONE OGGETTO RELAZIONE
        ':::::::::::::::::::::::::
        Try
            rel = rel_crea(db, ri)

            ':::::::::::::::::::::::::
            ':: MODIFICHE PER VERSIONE DIMOSTRATIVA
            ':::::::::::::::::::::::::
            With rel
                ' The advertising line is the program title, phone and domain joined with " - ".
                If g_dp.DemoAttiva = True Then
                    .OpzioniScrittore.CreaSommario = True
                    .OpzioniScrittore.InsPubblicita = True
                    .OpzioniScrittore.Pubblicita = _
                        String.Format("{0} - {1} - {2}", _
                                      MideVan03.Direttori.titoloprog, _
                                      MideVan.App.TelefonoOmnia, _
                                      MideVan.App.DominioOmnia)
                End If
            End With
            ':::::::::::::::::::::::::
            ':: MODIFICHE PER VERSIONE DIMOSTRATIVA
            ':::::::::::::::::::::::::

        Catch ex As Exception
            'NULLA
        End Try

        Try
            MideVan.App.RelGeneraRtf(rel, nf, False)

        Catch ex As Exception
            'NULLA
        End Try

    End Sub

End Module
