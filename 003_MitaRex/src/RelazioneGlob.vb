Option Compare Text
Imports MideVan

''' <summary>
''' Builds a complete calculation report as a RelRelazione from the model database and the
''' simulation results, with English or Italian text chosen by a language code. The rel_par_
''' functions turn the preset stored in g_dp.ParGlo(1) into sizes, a font name and on/off switches.
''' rel_crea reads these to decide which sections to write, and at the end uses them to assign the
''' default paragraph, table and image styles. Each element is created with the report as its owner,
''' and sections are built in the order rel_crea calls them, so that call order is the order of the
''' document. Image callbacks of three delegate shapes let the caller insert pictures at fixed
''' points, and the result sections pass statistics and verifications to GeoCadutaMassi3DRelazione
''' through an options object that carries language, units and image size.
''' </summary>
Friend Module RelazioneGlob
    ' parametri relazione
    Friend Function rel_par_i4_() As Integer
        ' ParInteger(0) holds the report preset. Custom reads the stored slot, Default3 and
        ' Default4 return fixed values, and any other value falls to Case Else. Case Else does not
        ' always match Default3: b3 and b30, among others, return False there. This function gives
        ' the image size passed as PixelImmagini and to img_salva_tra_: 800 under Default3, 400
        ' under Default4.
        Select Case g_dp.ParGlo(1).ParInteger(0)
            ' Under Custom the stored ParInteger(4) is returned as is, with no range check, so
            ' whatever is stored reaches PixelImmagini and img_salva_tra_ unchanged. ParInteger
            ' slots 1 to 4 feed i1 to i4 in order. Slot 0 is the preset selector itself and is
            ' never read as a size.
            Case TipoRelParametri.Custom : Return g_dp.ParGlo(1).ParInteger(4)
            ' Default3 turns on every one of the switches b0 to b33, so every section whose own
            ' data test passes is written.
            Case TipoRelParametri.Default3 : Return 800
            ' Default4 leaves only b0, b8, b9 and b32 on among the switches. Traced through
            ' rel_crea, that gives the cover, an introduction holding just the method sentence,
            ' and under Results only barrier impacts and sampling sections, each still subject to
            ' its own count test. The library calls receive 400 as the image size.
            Case TipoRelParametri.Default4 : Return 400
            ' An unrecognised preset number is not rejected. It yields 800 here and, for each
            ' switch, that function's own Case Else value.
            Case Else : Return 800
        End Select
    End Function
    Friend Function rel_par_d0_() As Double
        ' First size value for the longest-path image, passed as Single with an absolute size. It
        ' is 16.5 in every preset.
        Select Case g_dp.ParGlo(1).ParInteger(0)
            ' Custom reads ParDouble(0). The image routine converts the value with
            ' Convert.ToSingle, so it reaches the image element with Single precision.
            Case TipoRelParametri.Custom : Return g_dp.ParGlo(1).ParDouble(0)
            Case TipoRelParametri.Default3 : Return 16.5
            Case TipoRelParametri.Default4 : Return 16.5
            Case Else : Return 16.5
        End Select
    End Function
    Friend Function rel_par_d1_() As Double
        ' Second size value for the same image: 10 under Default3, 5 under Default4.
        Select Case g_dp.ParGlo(1).ParInteger(0)
            ' Custom reads ParDouble(1). Paired with d0 as the two size arguments of the
            ' longest-path image element. Default4 keeps the first value at 16.5 and halves the
            ' second, from 10 to 5.
            Case TipoRelParametri.Custom : Return g_dp.ParGlo(1).ParDouble(1)
            Case TipoRelParametri.Default3 : Return 10
            Case TipoRelParametri.Default4 : Return 5
            Case Else : Return 10
        End Select
    End Function
    Friend Function rel_par_i1_() As Integer
        ' Passed with the font name s0 to the standard paragraph style.
        Select Case g_dp.ParGlo(1).ParInteger(0)
            ' Custom reads ParInteger(1). This size goes to AssegnaStileParagrafoStandard, which
            ' runs only after all sections are built, so changing it never alters which content
            ' appears.
            Case TipoRelParametri.Custom : Return g_dp.ParGlo(1).ParInteger(1)
            Case TipoRelParametri.Default3 : Return 12
            Case TipoRelParametri.Default4 : Return 10
            Case Else : Return 12
        End Select
    End Function
    Friend Function rel_par_i2_() As Integer
        ' Passed with s0 to the standard table style.
        Select Case g_dp.ParGlo(1).ParInteger(0)
            ' Custom reads ParInteger(2). Every named preset and the fallback give 8, so only
            ' Custom can make the table size differ from the image size.
            Case TipoRelParametri.Custom : Return g_dp.ParGlo(1).ParInteger(2)
            Case TipoRelParametri.Default3 : Return 8
            Case TipoRelParametri.Default4 : Return 8
            Case Else : Return 8
        End Select
    End Function
    Friend Function rel_par_i3_() As Integer
        ' Passed with s0 to the standard image style.
        Select Case g_dp.ParGlo(1).ParInteger(0)
            ' Custom reads ParInteger(3), the size given to AssegnaStileImmagineStandard as the
            ' last step of rel_crea.
            Case TipoRelParametri.Custom : Return g_dp.ParGlo(1).ParInteger(3)
            Case TipoRelParametri.Default3 : Return 8
            Case TipoRelParametri.Default4 : Return 8
            Case Else : Return 8
        End Select
    End Function
    Friend Function rel_par_s0_() As String
        ' Font name shared by the paragraph, table and image styles.
        Select Case g_dp.ParGlo(1).ParInteger(0)
            ' Custom returns ParString(0) as stored, and an empty or Nothing value goes to all
            ' three style calls without substitution. Every other case returns the same fixed font
            ' name.
            Case TipoRelParametri.Custom : Return g_dp.ParGlo(1).ParString(0)
            Case TipoRelParametri.Default3 : Return "Times New Roman"
            Case TipoRelParametri.Default4 : Return "Times New Roman"
            Case Else : Return "Times New Roman"
        End Select
    End Function
    Friend Function rel_par_b0_() As Boolean
        ' Gates the sentence naming the calculation method.
        Select Case g_dp.ParGlo(1).ParInteger(0)
            ' For every switch from b0 to b33, the ParBoolean slot read under Custom equals the
            ' number in the function's name, so slot n always belongs to rel_par_bn_.
            Case TipoRelParametri.Custom : Return g_dp.ParGlo(1).ParBoolean(0)
            Case TipoRelParametri.Default3 : Return True
            Case TipoRelParametri.Default4 : Return True
            Case Else : Return True
        End Select
    End Function
    Friend Function rel_par_b1_() As Boolean
        ' Gates the list of model hypotheses. b0 and b1 together decide whether the introduction
        ' appears at all.
        Select Case g_dp.ParGlo(1).ParInteger(0)
            ' Under Default4, b0 is True and b1 False. The Introduction heading then holds the
            ' method sentence without the hypotheses list or the statistics paragraph, because
            ' both sit inside the b1 branch of rel_dati_metodo.
            Case TipoRelParametri.Custom : Return g_dp.ParGlo(1).ParBoolean(1)
            Case TipoRelParametri.Default3 : Return True
            Case TipoRelParametri.Default4 : Return False
            Case Else : Return True
        End Select
    End Function
    Friend Function rel_par_b2_() As Boolean
        ' Gates the terrain types table.
        Select Case g_dp.ParGlo(1).ParInteger(0)
            ' When this returns True the heading is written. Which rows the table gets then
            ' depends on te3_terreno_utilizzato_, not on this switch.
            Case TipoRelParametri.Custom : Return g_dp.ParGlo(1).ParBoolean(2)
            Case TipoRelParametri.Default3 : Return True
            Case TipoRelParametri.Default4 : Return False
            Case Else : Return True
        End Select
    End Function
    Friend Function rel_par_b3_() As Boolean
        ' Gates the slope profile section.
        Select Case g_dp.ParGlo(1).ParInteger(0)
            ' Unlike b4 to b9, the fallback for an unrecognised preset is False here. The slope
            ' profile and its mesh image therefore drop out while the neighbouring sections stay.
            Case TipoRelParametri.Custom : Return g_dp.ParGlo(1).ParBoolean(3)
            Case TipoRelParametri.Default3 : Return True
            Case TipoRelParametri.Default4 : Return False
            Case Else : Return False
        End Select
    End Function
    Friend Function rel_par_b4_() As Boolean
        ' Gates the detachment zones section.
        Select Case g_dp.ParGlo(1).ParInteger(0)
            Case TipoRelParametri.Custom : Return g_dp.ParGlo(1).ParBoolean(4)
            Case TipoRelParametri.Default3 : Return True
            Case TipoRelParametri.Default4 : Return False
            Case Else : Return True
        End Select
    End Function
    Friend Function rel_par_b5_() As Boolean
        ' Gates the barrier data section, which also needs ba2_nro > 0.
        Select Case g_dp.ParGlo(1).ParInteger(0)
            ' Beyond the ba2_nro test made in rel_crea, rel_dati_barriere writes content only when
            ' ba3_numero_attive_ is positive.
            Case TipoRelParametri.Custom : Return g_dp.ParGlo(1).ParBoolean(5)
            Case TipoRelParametri.Default3 : Return True
            Case TipoRelParametri.Default4 : Return False
            Case Else : Return True
        End Select
    End Function
    Friend Function rel_par_b6_() As Boolean
        ' Gates the longest path section inside the results.
        Select Case g_dp.ParGlo(1).ParInteger(0)
            ' False under Default4 and True otherwise. When it is False the module's own
            ' longest-path image routine is never reached either, whatever b14 returns.
            Case TipoRelParametri.Custom : Return g_dp.ParGlo(1).ParBoolean(6)
            Case TipoRelParametri.Default3 : Return True
            Case TipoRelParametri.Default4 : Return False
            Case Else : Return True
        End Select
    End Function
    Friend Function rel_par_b7_() As Boolean
        ' Gates the all-paths part. The path table inside it is gated separately by b30.
        Select Case g_dp.ParGlo(1).ParInteger(0)
            ' When True, the traiettorie_img callback is called regardless of b30. With b30 False
            ' the subsection holds only the picture, or nothing at all when no callback is given.
            Case TipoRelParametri.Custom : Return g_dp.ParGlo(1).ParBoolean(7)
            Case TipoRelParametri.Default3 : Return True
            Case TipoRelParametri.Default4 : Return False
            Case Else : Return True
        End Select
    End Function
    Friend Function rel_par_b8_() As Boolean
        ' Gates barrier impacts. It is True in every preset, but it still needs ba2_nro > 0.
        Select Case g_dp.ParGlo(1).ParInteger(0)
            Case TipoRelParametri.Custom : Return g_dp.ParGlo(1).ParBoolean(8)
            Case TipoRelParametri.Default3 : Return True
            Case TipoRelParametri.Default4 : Return True
            Case Else : Return True
        End Select
    End Function
    Friend Function rel_par_b9_() As Boolean
        ' Gates sampling sections. It is True in every preset, but it still needs sc2_nro > 0.
        Select Case g_dp.ParGlo(1).ParInteger(0)
            Case TipoRelParametri.Custom : Return g_dp.ParGlo(1).ParBoolean(9)
            Case TipoRelParametri.Default3 : Return True
            Case TipoRelParametri.Default4 : Return True
            Case Else : Return True
        End Select
    End Function
    Friend Function rel_par_b10_() As Boolean
        ' Custom reads ParBoolean(10). True only under Default3. Default4 and any unrecognised
        ' preset give False.
        Select Case g_dp.ParGlo(1).ParInteger(0)
            Case TipoRelParametri.Custom : Return g_dp.ParGlo(1).ParBoolean(10)
            Case TipoRelParametri.Default3 : Return True
            Case TipoRelParametri.Default4 : Return False
            Case Else : Return False
        End Select
    End Function
    Friend Function rel_par_b11_() As Boolean
        ' Custom reads ParBoolean(11). True under Default3 only. Default4 and the fallback both
        ' give False.
        Select Case g_dp.ParGlo(1).ParInteger(0)
            Case TipoRelParametri.Custom : Return g_dp.ParGlo(1).ParBoolean(11)
            Case TipoRelParametri.Default3 : Return True
            Case TipoRelParametri.Default4 : Return False
            Case Else : Return False
        End Select
    End Function
    Friend Function rel_par_b12_() As Boolean
        ' Custom reads ParBoolean(12). False only under Default4. Default3 and unrecognised
        ' presets give True.
        Select Case g_dp.ParGlo(1).ParInteger(0)
            Case TipoRelParametri.Custom : Return g_dp.ParGlo(1).ParBoolean(12)
            Case TipoRelParametri.Default3 : Return True
            Case TipoRelParametri.Default4 : Return False
            Case Else : Return True
        End Select
    End Function
    Friend Function rel_par_b13_() As Boolean
        ' Custom reads ParBoolean(13). Same pattern as b12: only Default4 turns it off.
        Select Case g_dp.ParGlo(1).ParInteger(0)
            Case TipoRelParametri.Custom : Return g_dp.ParGlo(1).ParBoolean(13)
            Case TipoRelParametri.Default3 : Return True
            Case TipoRelParametri.Default4 : Return False
            Case Else : Return True
        End Select
    End Function
    Friend Function rel_par_b14_() As Boolean
        ' Gates the longest-path image, separately from b6, which gates the whole section.
        Select Case g_dp.ParGlo(1).ParInteger(0)
            Case TipoRelParametri.Custom : Return g_dp.ParGlo(1).ParBoolean(14)
            Case TipoRelParametri.Default3 : Return True
            Case TipoRelParametri.Default4 : Return False
            Case Else : Return True
        End Select
    End Function
    Friend Function rel_par_b15_() As Boolean
        ' Custom reads ParBoolean(15). Only Default3 turns it on. Default4 and the fallback give
        ' False.
        Select Case g_dp.ParGlo(1).ParInteger(0)
            Case TipoRelParametri.Custom : Return g_dp.ParGlo(1).ParBoolean(15)
            Case TipoRelParametri.Default3 : Return True
            Case TipoRelParametri.Default4 : Return False
            Case Else : Return False
        End Select
    End Function
    Friend Function rel_par_b16_() As Boolean
        ' Custom reads ParBoolean(16). True under Default3, False under Default4 and under any
        ' unrecognised preset.
        Select Case g_dp.ParGlo(1).ParInteger(0)
            Case TipoRelParametri.Custom : Return g_dp.ParGlo(1).ParBoolean(16)
            Case TipoRelParametri.Default3 : Return True
            Case TipoRelParametri.Default4 : Return False
            Case Else : Return False
        End Select
    End Function
    Friend Function rel_par_b17_() As Boolean
        ' Custom reads ParBoolean(17). Default4 is the only preset that gives False.
        Select Case g_dp.ParGlo(1).ParInteger(0)
            Case TipoRelParametri.Custom : Return g_dp.ParGlo(1).ParBoolean(17)
            Case TipoRelParametri.Default3 : Return True
            Case TipoRelParametri.Default4 : Return False
            Case Else : Return True
        End Select
    End Function
    Friend Function rel_par_b18_() As Boolean
        ' Custom reads ParBoolean(18). False under Default4, True under Default3 and the fallback.
        Select Case g_dp.ParGlo(1).ParInteger(0)
            Case TipoRelParametri.Custom : Return g_dp.ParGlo(1).ParBoolean(18)
            Case TipoRelParametri.Default3 : Return True
            Case TipoRelParametri.Default4 : Return False
            Case Else : Return True
        End Select
    End Function
    Friend Function rel_par_b19_() As Boolean
        ' Custom reads ParBoolean(19). Only Default4 turns it off.
        Select Case g_dp.ParGlo(1).ParInteger(0)
            Case TipoRelParametri.Custom : Return g_dp.ParGlo(1).ParBoolean(19)
            Case TipoRelParametri.Default3 : Return True
            Case TipoRelParametri.Default4 : Return False
            Case Else : Return True
        End Select
    End Function
    Friend Function rel_par_b20_() As Boolean
        ' Custom reads ParBoolean(20). True only under Default3.
        Select Case g_dp.ParGlo(1).ParInteger(0)
            Case TipoRelParametri.Custom : Return g_dp.ParGlo(1).ParBoolean(20)
            Case TipoRelParametri.Default3 : Return True
            Case TipoRelParametri.Default4 : Return False
            Case Else : Return False
        End Select
    End Function
    Friend Function rel_par_b21_() As Boolean
        ' Custom reads ParBoolean(21). True only under Default3. The fallback matches Default4.
        Select Case g_dp.ParGlo(1).ParInteger(0)
            Case TipoRelParametri.Custom : Return g_dp.ParGlo(1).ParBoolean(21)
            Case TipoRelParametri.Default3 : Return True
            Case TipoRelParametri.Default4 : Return False
            Case Else : Return False
        End Select
    End Function
    Friend Function rel_par_b22_() As Boolean
        ' Custom reads ParBoolean(22). The fallback matches Default3, so only Default4 gives
        ' False.
        Select Case g_dp.ParGlo(1).ParInteger(0)
            Case TipoRelParametri.Custom : Return g_dp.ParGlo(1).ParBoolean(22)
            Case TipoRelParametri.Default3 : Return True
            Case TipoRelParametri.Default4 : Return False
            Case Else : Return True
        End Select
    End Function
    Friend Function rel_par_b23_() As Boolean
        ' Custom reads ParBoolean(23). True only under Default3.
        Select Case g_dp.ParGlo(1).ParInteger(0)
            Case TipoRelParametri.Custom : Return g_dp.ParGlo(1).ParBoolean(23)
            Case TipoRelParametri.Default3 : Return True
            Case TipoRelParametri.Default4 : Return False
            Case Else : Return False
        End Select
    End Function
    Friend Function rel_par_b24_() As Boolean
        ' Custom reads ParBoolean(24). True only under Default3. Default4 and unrecognised presets
        ' give False.
        Select Case g_dp.ParGlo(1).ParInteger(0)
            Case TipoRelParametri.Custom : Return g_dp.ParGlo(1).ParBoolean(24)
            Case TipoRelParametri.Default3 : Return True
            Case TipoRelParametri.Default4 : Return False
            Case Else : Return False
        End Select
    End Function
    Friend Function rel_par_b25_() As Boolean
        ' Custom reads ParBoolean(25). False only under Default4.
        Select Case g_dp.ParGlo(1).ParInteger(0)
            Case TipoRelParametri.Custom : Return g_dp.ParGlo(1).ParBoolean(25)
            Case TipoRelParametri.Default3 : Return True
            Case TipoRelParametri.Default4 : Return False
            Case Else : Return True
        End Select
    End Function
    Friend Function rel_par_b26_() As Boolean
        ' Custom reads ParBoolean(26). True only under Default3.
        Select Case g_dp.ParGlo(1).ParInteger(0)
            Case TipoRelParametri.Custom : Return g_dp.ParGlo(1).ParBoolean(26)
            Case TipoRelParametri.Default3 : Return True
            Case TipoRelParametri.Default4 : Return False
            Case Else : Return False
        End Select
    End Function
    Friend Function rel_par_b27_() As Boolean
        ' Custom reads ParBoolean(27). True only under Default3. The fallback gives False.
        Select Case g_dp.ParGlo(1).ParInteger(0)
            Case TipoRelParametri.Custom : Return g_dp.ParGlo(1).ParBoolean(27)
            Case TipoRelParametri.Default3 : Return True
            Case TipoRelParametri.Default4 : Return False
            Case Else : Return False
        End Select
    End Function
    Friend Function rel_par_b28_() As Boolean
        ' Custom reads ParBoolean(28). False only under Default4.
        Select Case g_dp.ParGlo(1).ParInteger(0)
            Case TipoRelParametri.Custom : Return g_dp.ParGlo(1).ParBoolean(28)
            Case TipoRelParametri.Default3 : Return True
            Case TipoRelParametri.Default4 : Return False
            Case Else : Return True
        End Select
    End Function
    Friend Function rel_par_b29_() As Boolean
        ' Gates the terrain statistics subsection.
        Select Case g_dp.ParGlo(1).ParInteger(0)
            ' b29 is one of the switches in the results gate of rel_crea, so on its own it can
            ' open the Results heading when cm2_da exists.
            Case TipoRelParametri.Custom : Return g_dp.ParGlo(1).ParBoolean(29)
            Case TipoRelParametri.Default3 : Return True
            Case TipoRelParametri.Default4 : Return False
            Case Else : Return True
        End Select
    End Function
    Friend Function rel_par_b30_() As Boolean
        ' Gates the table of all paths.
        Select Case g_dp.ParGlo(1).ParInteger(0)
            ' An unrecognised preset gives False here but True for b7, so in that case the
            ' all-paths part shows only its image.
            Case TipoRelParametri.Custom : Return g_dp.ParGlo(1).ParBoolean(30)
            Case TipoRelParametri.Default3 : Return True
            Case TipoRelParametri.Default4 : Return False
            Case Else : Return False
        End Select
    End Function
    Friend Function rel_par_b31_() As Boolean
        ' Gates the embankment impacts subsection, which also needs rp2_nro > 0.
        Select Case g_dp.ParGlo(1).ParInteger(0)
            Case TipoRelParametri.Custom : Return g_dp.ParGlo(1).ParBoolean(31)
            Case TipoRelParametri.Default3 : Return True
            Case TipoRelParametri.Default4 : Return False
            Case Else : Return True
        End Select
    End Function
    Friend Function rel_par_b32_() As Boolean
        ' True in every named preset and in the fallback. Only Custom can turn it off.
        Select Case g_dp.ParGlo(1).ParInteger(0)
            Case TipoRelParametri.Custom : Return g_dp.ParGlo(1).ParBoolean(32)
            Case TipoRelParametri.Default3 : Return True
            Case TipoRelParametri.Default4 : Return True
            Case Else : Return True
        End Select
    End Function
    Friend Function rel_par_b33_() As Boolean
        ' Gates the forest types table.
        Select Case g_dp.ParGlo(1).ParInteger(0)
            ' Although it is the last switch, rel_crea uses it early, writing the forest table
            ' right after the terrain table and before the slope profile.
            Case TipoRelParametri.Custom : Return g_dp.ParGlo(1).ParBoolean(33)
            Case TipoRelParametri.Default3 : Return True
            Case TipoRelParametri.Default4 : Return False
            Case Else : Return True
        End Select
    End Function

    ' crea la relazione in formato 3D puro
    Friend Delegate Sub AddImgType1(ByVal db As DBGeoMassi, _
                                    ByVal umcon As UMisConvenzioni, _
                                    ByVal umsis As UMisSistema, _
                                    ByVal lc As String, _
                                    ByVal rel As RelRelazione)
    ''' <summary>
    ''' Type 1 takes only model data, for the profile image. Type 2 adds the results, for the
    ''' all-paths image. Type 3 also takes an index: the path, the barrier module or the section to
    ''' draw.
    ''' </summary>
    Friend Delegate Sub AddImgType2(ByVal db As DBGeoMassi, _
                                    ByVal ri As DBRisultati, _
                                    ByVal umcon As UMisConvenzioni, _
                                    ByVal umsis As UMisSistema, _
                                    ByVal lc As String, _
                                    ByVal rel As RelRelazione)
    ''' <summary>
    ''' The index has a different meaning at each call site. rel_calc_traiettoria_max passes the
    ''' path chosen by TraiettoriaDmax, rel_calc_barriere passes result entry i, which counts
    ''' modules across all barriers, and rel_calc_sezioni passes the result section index. Each
    ''' index refers to ri.cm2_da data, so a db lookup needs a mapping such as ba3_modulo_da_indice.
    ''' </summary>
    Friend Delegate Sub AddImgType3(ByVal db As DBGeoMassi, _
                                    ByVal ri As DBRisultati, _
                                    ByVal ind As Integer, _
                                    ByVal umcon As UMisConvenzioni, _
                                    ByVal umsis As UMisSistema, _
                                    ByVal lc As String, _
                                    ByVal rel As RelRelazione)
    ''' <summary>
    ''' This builds the whole report in a fixed order: cover, introduction, terrain, forest,
    ''' profile, zones, barriers, then results. Each data section is a blank paragraph, a level-1
    ''' heading and its body. The three image callbacks may be Nothing. The longest-path image
    ''' always uses rel_calc_traiettoria_max_img.
    ''' </summary>
    Friend Function rel_crea(ByVal db As DBGeoMassi, _
                             ByVal ri As DBRisultati, _
                             ByVal umcon As UMisConvenzioni, _
                             ByVal umsis As UMisSistema, _
                             ByVal lc As String, _
                             ByVal profilo_img As AddImgType1, _
                             ByVal traiettorie_img As AddImgType2, _
                             ByVal barriere_img As AddImgType3, _
                             ByVal sezioni_img As AddImgType3) As RelRelazione

        ' f is the single report that every helper appends to. It starts empty, receives every
        ' section in order and is returned after the style calls at the end.
        Dim f As RelRelazione

        f = New RelRelazione

        ' verifica lingua
        If (g_dp.ParGlo(1).ParIndiceStringa(0) <> 0) Then
            ' A stored index of 0 keeps the lc passed by the caller. 2 selects English and any
            ' other non-zero value selects Italian. Under Option Compare Text every lc = "en" test
            ' is case-insensitive, so "EN" also selects English.
            lc = If(g_dp.ParGlo(1).ParIndiceStringa(0) = 2, "en", "it")
        End If

        ' copertina
        rel_copertina(db, umcon, umsis, f, lc)

        ' introduzione
        If (rel_par_b0_() OrElse rel_par_b1_()) Then
            ' The heading is created when either switch is on, and rel_dati_metodo tests b0 and b1
            ' again by itself. With b0 False and b1 True, the heading is followed directly by the
            ' hypotheses list.
            Dim par As New RelEParagrafo(f)
            ' A blank paragraph before each heading keeps sections apart. The same pattern repeats
            ' for every section below.
            par.Inserisci(String.Empty)
            ' The second constructor argument is the heading level: 1 for the top-level sections
            ' here, 2 for the result subsections further down.
            Dim tit As New RelETitolo(If(lc = "en", "Introduction.", "Introduzione."), 1, f)
            rel_dati_metodo(db, umcon, umsis, f, lc)
        End If

        ' tipi terreno
        If (rel_par_b2_()) Then
            Dim par As New RelEParagrafo(f)
            par.Inserisci(String.Empty)
            ' Titles are picked by lc after the language override above, so a non-zero stored
            ' language index wins over the code the caller passed.
            Dim tit As New RelETitolo(If(lc = "en", "Terrain types.", "Tipi terreno."), 1, f)
            ' The explanatory text and the header row are written even when no terrain type is
            ' marked as used, which leaves a table with only its header.
            rel_dati_tipi_terreno(db, umcon, umsis, f, lc)
        End If

        ' tipi foresta
        If (rel_par_b33_()) Then
            Dim par As New RelEParagrafo(f)
            par.Inserisci(String.Empty)
            Dim tit As New RelETitolo(If(lc = "en", "Forest types.", "Tipi vegetazione aerea."), 1, f)
            ' Same shape as the terrain table. Forest types not flagged by fo3_foresta_utilizzato_
            ' are left out, while the text and the header row always appear.
            rel_dati_tipi_foresta(db, umcon, umsis, f, lc)
        End If

        ' profilo pendio
        If (rel_par_b3_()) Then
            Dim par As New RelEParagrafo(f)
            par.Inserisci(String.Empty)
            Dim tit As New RelETitolo(If(lc = "en", "Slope's profile.", "Profilo del versante."), 1, f)
            ' profilo_img is only passed on here. rel_dati_profilo calls it, when it is not
            ' Nothing, after all of its own text.
            rel_dati_profilo(db, umcon, umsis, f, lc, profilo_img)
        End If

        ' zone distacco
        If (rel_par_b4_()) Then
            Dim par As New RelEParagrafo(f)
            par.Inserisci(String.Empty)
            Dim tit As New RelETitolo(If(lc = "en", "Detachment niches.", "Zone di distacco."), 1, f)
            rel_dati_zone(db, umcon, umsis, f, lc)
        End If

        ' barriere
        If (rel_par_b5_() AndAlso db.ba2_nro > 0) Then
            ' This test uses ba2_nro, the number of defined barriers, not the number of active
            ' barriers that rel_dati_barriere checks before writing.
            Dim par As New RelEParagrafo(f)
            par.Inserisci(String.Empty)
            Dim tit As New RelETitolo(If(lc = "en", "Barriers.", "Barriere."), 1, f)
            rel_dati_barriere(db, umcon, umsis, f, lc)
        End If

        'risultati
        If (Not ri.cm2_da Is Nothing AndAlso _
            (rel_par_b6_() OrElse rel_par_b7_() OrElse rel_par_b8_() OrElse rel_par_b9_() OrElse rel_par_b29_() OrElse rel_par_b31_())) Then
            ' The whole Results part needs cm2_da, and the switch list mirrors the six subsections
            ' below. If a new subsection's switch is missing from this test, that subsection is
            ' unreachable whenever all the listed switches are off.
            Dim par As RelEParagrafo
            ' tit and par are reused for the level-2 headings. Each element takes f in its
            ' constructor and is not added anywhere else, so reassigning the variable loses
            ' nothing.
            Dim tit As New RelETitolo(If(lc = "en", "Results.", "Risultati."), 1, f)

            ' traiettoria max
            If (rel_par_b6_()) Then
                par = New RelEParagrafo(f)
                par.Inserisci(String.Empty)
                tit = New RelETitolo(If(lc = "en", "Longest path's details.", "Percorso della traiettoria più lunga."), 2, f)
                ' This uses the module's own image routine, not a callback from the caller.
                rel_calc_traiettoria_max(db, ri, umcon, umsis, f, lc, AddressOf rel_calc_traiettoria_max_img)
            End If

            ' traiettorie blocchi
            If (rel_par_b7_()) Then
                par = New RelEParagrafo(f)
                par.Inserisci(String.Empty)
                ' traiettorie_img is passed on. rel_calc_traiettorie draws it before its optional
                ' table of all paths.
                tit = New RelETitolo(If(lc = "en", "Blocks' paths.", "Dati traiettorie."), 2, f)
                rel_calc_traiettorie(db, ri, umcon, umsis, f, lc, traiettorie_img)
            End If

            ' impatti su barriere
            If (rel_par_b8_() AndAlso db.ba2_nro > 0) Then
                par = New RelEParagrafo(f)
                par.Inserisci(String.Empty)
                ' The same ba2_nro test as the barrier data section guards this one.
                ' rel_calc_barriere also needs DatiBarriere and at least one active barrier.
                tit = New RelETitolo(If(lc = "en", "Impacts with barriers.", "Impatti sulle barriere."), 2, f)
                rel_calc_barriere(db, ri, umcon, umsis, f, lc, barriere_img)
            End If

            ' sezioni di conteggio
            If (rel_par_b9_() AndAlso db.sc2_nro > 0) Then
                par = New RelEParagrafo(f)
                par.Inserisci(String.Empty)
                ' sc2_nro is tested here and again inside rel_calc_sezioni, which also needs
                ' DatiSezioni to exist.
                tit = New RelETitolo(If(lc = "en", _
                                        "Statistics gathered by sampling sections.", _
                                        "Statistiche raccolte nelle sezioni di campionamento."), 2, f)
                rel_calc_sezioni(db, ri, umcon, umsis, f, lc, sezioni_img)
            End If

            ' terreni
            If (rel_par_b29_()) Then
                par = New RelEParagrafo(f)
                par.Inserisci(String.Empty)
                ' No model count is tested for this subsection. rel_calc_terreni writes its text
                ' whenever DatiTriangoli exists.
                tit = New RelETitolo(If(lc = "en", _
                                        "Statistics gathered by the terrain types in the entire analysis area.", _
                                        "Statistiche raccolte per i tipi di terreno sul versante."), 2, f)
                rel_calc_terreni(db, ri, umcon, umsis, f, lc)
            End If

            ' impatti su rilevati
            If (rel_par_b31_() AndAlso db.rp2_nro > 0) Then
                par = New RelEParagrafo(f)
                par.Inserisci(String.Empty)
                ' rp2_nro gates the subsection, but rel_calc_impatti takes its terrains from
                ' te3_lista_terreni_da_rilevati_ and keeps only those that some path hit.
                tit = New RelETitolo(If(lc = "en", _
                                        "Analysis of the impacts on embankments.", _
                                        "Analisi degli impatti sui rilevati."), 2, f)
                rel_calc_impatti(db, ri, umcon, umsis, f, lc)
            End If
        End If

        ' assegna gli stili default
        Rel.AssegnaStileParagrafoStandard(f, rel_par_i1_, rel_par_s0_, _
                                          RelStilePar.RelAllTesto.TuttoParMarChiPrima Or _
                                          RelStilePar.RelAllTesto.IntSpezza Or _
                                          RelStilePar.RelAllTesto.NumIndent Or _
                                          RelStilePar.RelAllTesto.NumMargini, "MideVan Paragrafo")

        ' Styles come from the preset values i1, i2, i3 and the font name s0. They are assigned as
        ' the last step, after every section has been built.
        Rel.AssegnaStileTabellaStandard(f, rel_par_i2_, rel_par_s0_, RelStileTab.RelAllTabella.TuttoRigHaindTex, "MideVan Tabella")
        ' Like the paragraph and table calls, this takes a size, the font s0, option flags
        ' combined with Or and a style name.
        Rel.AssegnaStileImmagineStandard(f, rel_par_i3_, rel_par_s0_, RelStileImg.RelAllImmagine.TuttoImmDidascalia, "MideVan Immagine")

        Return f
    End Function

    ' crea la copertina
    Private Sub rel_copertina(ByVal db As DBGeoMassi, _
                              ByVal umcon As UMisConvenzioni, _
                              ByVal umsis As UMisSistema, _
                              ByVal rl As RelRelazione, _
                              ByVal lc As String)

        ' opzt selects the default symbol text for the five unit symbols in the units line.
        Dim opzt As UMis.OpzTestoSimbolo
        Dim simbL, simbQ, simbM, simbv, simbE As String

        ' --------------------------------------------- DEFINIZIONE TESTI
        ' titolo
        Dim tit(0) As String
        ' With an empty analysis description the title falls back to a fixed text for the
        ' language.
        If (String.IsNullOrEmpty(db.gr2_desc)) Then
            ' gr2_desc also fills desc(1) below, so a non-empty description appears both as the
            ' cover title and in the description list.
            tit(0) = If(lc = "en", "Rock Fall Analysis", "Caduta Massi")
        Else
            tit(0) = db.gr2_desc
        End If

        ' sottotitolo
        Dim stit() As String = Nothing
        ' Four subtitle lines, of which only the first is filled.
        ReDim stit(3)
        ' Only stit(0) carries text. The three empty entries keep a four-line subtitle array for
        ' CreaCopertinaStandard.
        stit(0) = If(lc = "en", "Technical Report", "Relazione di Calcolo")
        stit(1) = String.Empty
        stit(2) = String.Empty
        stit(3) = String.Empty

        ' date
        Dim dat(0) As String
        ' Current local time, then the long date, both formatted by the current culture.
        dat(0) = Date.Now.ToLongTimeString & " " & Date.Now.ToLongDateString

        ' descrizione
        Dim desc(3) As String
        ' Each desc line is a label, one or two tabs, then the value. The labels and the method
        ' text follow lc.
        If (lc = "en") Then
            ' Two tabs after the short label line it up with the longer labels below.
            desc(0) = String.Format("Name of this analysis:{0}{0}{1}", vbTab, g_dp.NomeFile)
            ' With an empty gr2_desc this line is still written, ending right after the tab.
            desc(1) = String.Format("Description of this analysis:{0}{1}", vbTab, db.gr2_desc)
            desc(2) = String.Format("Method of analysis:{0}{1}", vbTab, "Lumped mass rockfall simulation")
        Else
            desc(0) = String.Format("Nome analisi:{0}{0}{1}", vbTab, g_dp.NomeFile)
            desc(1) = String.Format("Descrizione analisi:{0}{1}", vbTab, db.gr2_desc)
            desc(2) = String.Format("Metodo di verifica:{0}{1}", vbTab, "Calcolo numerico lumped mass")
        End If
        opzt = UMis.OpzTestoSimbolo.Predefinito
        ' Length, mass, speed and energy symbols come from umsis. The level symbol comes from
        ' umcon's Quota convention.
        simbL = umsis.TestoSimbolo(UMisGrandezza.Lunghezza, opzt)
        simbQ = umcon.TestoSimbolo(UMisConvenzioni.Tipologia.Quota, opzt)
        simbM = umsis.TestoSimbolo(UMisGrandezza.Massa, opzt)
        simbv = umsis.TestoSimbolo(UMisGrandezza.Velocita, opzt)
        simbE = umsis.TestoSimbolo(UMisGrandezza.Energia, opzt)
        ' Unit symbols in the order length, level, mass, speed, energy. Level comes from the
        ' conventions, the rest from the unit system.
        desc(3) = If(lc = "en", _
                     String.Format("Units of measure, if not explicitly stated:{0}{1},{2},{3},{4},{5}", vbTab, simbL, simbQ, simbM, simbv, simbE), _
                     String.Format("Unità di misura, ove non indicate espressamente:{0}{1},{2},{3},{4},{5}", vbTab, simbL, simbQ, simbM, simbv, simbE))

        ' --------------------------------------------- CREA LA COPERTINA
        Rel.CreaCopertinaStandard(rl, tit, stit, Nothing, dat, desc)
    End Sub

    ' metodo di calcolo
    Private Sub rel_dati_metodo(ByVal db As DBGeoMassi, _
                                ByVal umcon As UMisConvenzioni, _
                                ByVal umsis As UMisSistema, _
                                ByVal rel As RelRelazione, _
                                ByVal lc As String)
        Dim opzt, opzn As UMis.OpzTesto
        opzt = UMis.OpzTesto.Predefinito
        opzn = New UMis.OpzTesto
        ' opzn uses the Ottimizza rounding method and is used only for the stop thresholds below.
        opzn.OpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Ottimizza

        'metodo
        If (rel_par_b0_()) Then
            ' The method sentence is a paragraph of its own. The hypotheses, when enabled, open a
            ' separate paragraph.
            Dim par As New RelEParagrafo(rel)
            If (lc = "en") Then
                par.Inserisci("The ")
                par.Inserisci("""Ibrid Lumped Mass""", New RelStileTes(True, True))
                par.Inserisci(" method was used to perform the rockfall analysis. ")
            Else
                par.Inserisci("Per eseguire l'analisi di caduta massi è stato utilizzato il metodo ")
                par.Inserisci("""Lumped Mass Ibrido""", New RelStileTes(True, True))
            End If
            par.Inserisci(".")

        End If

        'ipotesi
        If (rel_par_b1_()) Then
            ' All hypotheses share one paragraph, separated by ACapo line breaks. The
            ' model-specific lines, the vegetation text, the mesh text and the stop criterion are
            ' added to this same paragraph.
            Dim par As New RelEParagrafo(rel)
            If (lc = "en") Then
                par.Inserisci("Below are the hypotheses used by the model.")
                par.ACapo()
                par.Inserisci("The blocks are treated as a lumped mass, neglecting three-dimensional aspects as the blocks' shape and orientation at the instant of impact on the slope's surface.")
                par.ACapo()
                par.Inserisci("The impact with the slope is modeled with the coefficients of restitution, which are overall values taking into account all the impact characteristics. ")
                par.Inserisci("The coefficient of restitution is separated into two components, normal and tangential.")
                par.ACapo()
                ' If the model is neither Scorrimento nor Rotolamento, no sentence is written, but
                ' the line break still follows.
                If (db.oc2_modrs = ModelloRotoScivolamento.Scorrimento) Then
                    par.Inserisci("The rotation-translation movement is modeled with reference to the friction angle of the slope materials.")
                ElseIf (db.oc2_modrs = ModelloRotoScivolamento.Rotolamento) Then
                    par.Inserisci("The rotation-translation movement is modeled with reference to the rolling friction coefficient of the slope materials.")
                End If
                par.ACapo()
            Else
                par.Inserisci("Di seguito sono elencate le ipotesi utilizzate dal modello.")
                par.ACapo()
                par.Inserisci("Il masso è schematizzato come un punto materiale, ignorando aspetti collegati alla forma e orientamento dei blocchi all'istante dell'impatto con al superficie del pendio.")
                par.ACapo()
                par.Inserisci("Il fenomeno d'impatto è schematizzato con riferimento ai coefficienti di restituzione dell'energia, che rappresentano completamente le caratteristiche dell'impatto. ")
                par.Inserisci("Tali coefficienti sono considerati distintamente nella componente normale e tangenziale.")
                par.ACapo()
                If (db.oc2_modrs = ModelloRotoScivolamento.Scorrimento) Then
                    par.Inserisci("Il fenomeno di rotoscivolamento è schematizzato con riferimento all'angolo di attrito dei terreni sul pendio.")
                ElseIf (db.oc2_modrs = ModelloRotoScivolamento.Rotolamento) Then
                    par.Inserisci("Il fenomeno di rotoscivolamento è schematizzato con riferimento al coefficiente di attrito volvente dei terreni sul pendio.")
                End If
                par.ACapo()
            End If
            ' With KtKn, the scaling sentence depends on two flags: both, speed only or mass only.
            ' With neither flag there is no sentence and no line break. CRSP gets its own
            ' sentence, and any other model writes nothing here.
            If (db.oc2_modri = ModelloRimbalzo.KtKn) Then
                ' Both flags are tested first, so when speed and mass scaling are both on, the
                ' combined sentence is chosen over the single-flag ones.
                If (db.oc2_scrn_v AndAlso db.oc2_scrn_m) Then
                    If (lc = "en") Then
                        par.Inserisci("The normal coefficient of restitution, for each impact, is scaled depending on the mass and speed of the block. ")
                        par.Inserisci("The tangential coefficient of restitution is unaffected.")
                    Else
                        par.Inserisci("Il coefficente normale, per ciascun rimbalzo, è scalato in funzione della massa e della velocità del blocco. ")
                        par.Inserisci("Il coefficente tangenziale ne è indipendente.")
                    End If
                    par.ACapo()
                ElseIf (db.oc2_scrn_v) Then
                    If (lc = "en") Then
                        par.Inserisci("The normal coefficient of restitution, for each impact, is scaled depending on the speed of the block. ")
                        par.Inserisci("The tangential coefficient of restitution is unaffected.")
                    Else
                        par.Inserisci("Il coefficente normale, per ciascun rimbalzo, è scalato in funzione della velocità del blocco. ")
                        par.Inserisci("Il coefficente tangenziale ne è indipendente.")
                    End If
                    par.ACapo()
                ElseIf (db.oc2_scrn_m) Then
                    If (lc = "en") Then
                        par.Inserisci("The normal coefficient of restitution, for each impact, is scaled depending on the mass of the block. ")
                        par.Inserisci("The tangential coefficient of restitution is unaffected.")
                    Else
                        par.Inserisci("Il coefficente normale, per ciascun rimbalzo, è scalato in funzione della massa del blocco. ")
                        par.Inserisci("Il coefficente tangenziale ne è indipendente.")
                    End If
                    par.ACapo()
                End If
            ElseIf (db.oc2_modri = ModelloRimbalzo.CRSP) Then
                ' CRSP and KtKn exclude each other through ElseIf, so at most one of the two texts
                ' is written.
                If (lc = "en") Then
                    par.Inserisci("The new values of normal, tangential and rotational velocity are calculated from the conservation of energy considerations with the CRSP model. ")
                Else
                    par.Inserisci("Il calcolo delle velocità post-impatto è eseguito con modello CRSP basato sulla conservazione dell'energia.")
                End If
                par.ACapo()
            End If

            ' vegetazione
            If (lc = "en") Then
                ' The vegetation sentence is written for every model, whether or not any forest
                ' type is used.
                par.Inserisci("The effect of the aerial part of the vegetation, when defined, is represented by an equivalent linear viscosity. ")
                par.Inserisci("The resulting resisting force is applied at each block's center of mass. ")
                par.ACapo()
            Else
                par.Inserisci("L'effetto della parte erea della vegetazione, se presente, è rappresentato da una resistenza viscosa lineare equivalente. ")
                par.Inserisci("La forza resistente risultante è applicata al centro di massa di ciascun blocco. ")
                par.ACapo()
            End If

            ' maglia di triangoli
            If (lc = "en") Then
                ' The mesh sentences are written unconditionally, and one ACapo after the language
                ' branch serves both languages.
                par.Inserisci("The geometry of the slope is represented by a triangle mesh. ")
                par.Inserisci("The impact and roto-sliding analysis on each triangle is performed with reference to the plane containing it; ")
                par.Inserisci("however, it is possible to define a slope roughness value (average height of the local surface's irregularities), which affects the impact angle, according to the size of the block.")
            Else
                par.Inserisci("La geometria del versante è rappresentata da una maglia di triangoli. ")
                par.Inserisci("L'analisi del rimbalzo e del roto-scivolamento su ciascun triangolo è eseguita con riferimento al piano che lo contiene; ")
                par.Inserisci("è però possibile definire un valore di rugosità del terreno (altezza media delle asperità), che influisce sull'angolo di rimbalzo, secondo le dimensioni del blocco.")
            End If
            par.ACapo()


            ' criterio di arresto
            If (lc = "en") Then
                ' The stop sentence is built in pieces: an opening, the threshold text chosen by
                ' oc2_risstop, then a period. No line break follows it.
                par.Inserisci("The analysis of the various phases of the motion (impact - flight - slide) continues until the block is stopped, ")
                par.Inserisci("when ")
            Else
                par.Inserisci("L'analisi delle varie fasi del moto (rimbalzo - volo - rotoscivolamento) prosegue fino all'arresto del blocco, ")
                par.Inserisci("che avviene ")
            End If
            ' Any stop type other than EnergiaMin and VelocitaMin is described with both
            ' thresholds joined by "or".
            Select Case db.oc2_risstop
                Case TipoArrestoMasso.EnergiaMin
                    If (lc = "en") Then
                        par.Inserisci("the translational energy is less than ")
                        ' The threshold uses opzn, with its Ottimizza rounding, and the Energia
                        ' unit of umsis, so the unit and the rounding follow the selected system.
                        par.Inserisci(db.oc2_risstop_en, UMisGrandezza.Energia, umsis, opzn)
                        par.Inserisci(".")
                    Else
                        par.Inserisci("quando l'energia traslazionale è pari o inferiore a ")
                        par.Inserisci(db.oc2_risstop_en, UMisGrandezza.Energia, umsis, opzn)
                        par.Inserisci(".")
                    End If
                Case TipoArrestoMasso.VelocitaMin
                    If (lc = "en") Then
                        par.Inserisci("the translational speed is less than ")
                        ' The speed threshold uses the same opzn options with the Velocita
                        ' quantity.
                        par.Inserisci(db.oc2_risstop_vel, UMisGrandezza.Velocita, umsis, opzn)
                        par.Inserisci(".")
                    Else
                        par.Inserisci("quando la velocità traslazionale è pari o inferiore a ")
                        par.Inserisci(db.oc2_risstop_vel, UMisGrandezza.Velocita, umsis, opzn)
                        par.Inserisci(".")
                    End If
                Case Else
                    If (lc = "en") Then
                        par.Inserisci("the translational energy is less than ")
                        par.Inserisci(db.oc2_risstop_en, UMisGrandezza.Energia, umsis, opzn)
                        par.Inserisci(" or the translational speed is less than ")
                        par.Inserisci(db.oc2_risstop_vel, UMisGrandezza.Velocita, umsis, opzn)
                        par.Inserisci(".")
                    Else
                        par.Inserisci("quando l'energia traslazionale è inferiore a ")
                        par.Inserisci(db.oc2_risstop_en, UMisGrandezza.Energia, umsis, opzn)
                        par.Inserisci(" o la velocità traslazionale è inferiore a ")
                        par.Inserisci(db.oc2_risstop_vel, UMisGrandezza.Velocita, umsis, opzn)
                        par.Inserisci(".")
                    End If
            End Select

            ' The statistics text starts a new paragraph and appears only when a statistical
            ' analysis is selected. PerMasso and PerEvento each add one more sentence, and other
            ' kinds add none.
            If (db.oc2_scarto <> TipoAnalisiStatistica.Nessuno) Then
                ' par now refers to a new paragraph, so the statistics text starts apart from the
                ' stop sentence, and the earlier paragraph stays in the report.
                par = New RelEParagrafo(rel)
                If (lc = "en") Then
                    par.Inserisci("Given the need to model a complex phenomenon, considering the randomness ")
                    par.Inserisci("of parameters that govern the analysis (topography, block-slope interaction, initial conditions ...), ")
                    par.Inserisci("a statistical model is used. ")
                    par.Inserisci("Some parameters, including block size, initial speed, coefficient of return, friction angle roughness and others, ")
                    par.Inserisci("can be associated with a normal distribution, defined by the average value ")
                    ' The symbols m and s are separate runs in the Corsiva character type, so they
                    ' stand apart from the surrounding text.
                    par.Inserisci("m", RelStileTes.RelCarTipo.Corsiva)
                    par.Inserisci(" and standard deviation ")
                    par.Inserisci("s", RelStileTes.RelCarTipo.Corsiva)
                    par.Inserisci("; in the case of a zero standard deviation, the parameter will have a deterministic nature.")
                    ' PerMasso and PerEvento each add one sentence to the same paragraph. Any
                    ' other statistical kind ends after the sentence about zero deviation.
                    If (db.oc2_scarto = TipoAnalisiStatistica.PerMasso) Then
                        par.Inserisci(" Each block is associated with a mean deviation value that is used for all the evaluations needed along its path.")
                    ElseIf (db.oc2_scarto = TipoAnalisiStatistica.PerEvento) Then
                        par.Inserisci(" For each event along the path of a block, a new random value is evaluated.")
                    End If
                Else
                    par.Inserisci("Nella necessità di schematizzare un fenomeno complesso, considerando l'aleatorietà ")
                    par.Inserisci("dei parametri che governano l'analisi (topografia, interazione blocco-terreno, condizioni iniziali ...), ")
                    par.Inserisci("si utilizza un modello statistico. ")
                    par.Inserisci("Ad alcuni parametri, tra cui le dimensioni del blocco, la velocità iniziale, i coefficienti di restituzione, l'angolo d'attrito, la scabrezza ed altri, ")
                    par.Inserisci("si può associare una distribuzione normale, definita dal valor medio ")
                    par.Inserisci("m", RelStileTes.RelCarTipo.Corsiva)
                    par.Inserisci(" e dallo scarto quadratico medio (o deviazione standard) ")
                    par.Inserisci("s", RelStileTes.RelCarTipo.Corsiva)
                    par.Inserisci("; nel caso in cui si assegni uno scarto nullo, il parametro avrà natura deterministica.")
                    If (db.oc2_scarto = TipoAnalisiStatistica.PerMasso) Then
                        par.Inserisci(" A ciascun blocco, viene associato un valore di scarto dalla media, utilizzato per tutte le valutazioni necessarie per calcolarne il percorso.")
                    ElseIf (db.oc2_scarto = TipoAnalisiStatistica.PerEvento) Then
                        par.Inserisci(" Ad ogni evento lungo il percorso di un blocco, viene valutato un nuovo valore casuale.")
                    End If
                End If
            End If
        End If

    End Sub

    ' tabella tipi terreno
    Private Sub rel_dati_tipi_terreno(ByVal db As DBGeoMassi, _
                                      ByVal umcon As UMisConvenzioni, _
                                      ByVal umsis As UMisSistema, _
                                      ByVal rel As RelRelazione, _
                                      ByVal lc As String)

        ' opz supplies symbol options for header cells and number options for data cells, so units
        ' appear only in the header row.
        Dim opz As UMis.OpzTesto
        opz = UMis.OpzTesto.Predefinito

        Dim par As New RelEParagrafo(rel)
        If (lc = "en") Then
            par.Inserisci("Slope terrain characterized by the normal and tangential coefficient of restitution and friction angle. ")
            ' Deviation wording appears only with a statistical analysis, matching the deviation
            ' columns of the table.
            If (db.oc2_scarto <> TipoAnalisiStatistica.Nessuno) Then
                par.Inserisci("The paramaters are defined by the pair of mean value and standard deviation; ")
                par.Inserisci("the standard deviation ")
                par.Inserisci("s", RelStileTes.RelCarTipo.Corsiva)
                par.Inserisci(" may be null. ")
            End If
            par.Inserisci("The roughness of the soil is defined by the homonymous parameter, linear measure (height) of the maximum ""hump"". ")
            If (db.oc2_scarto <> TipoAnalisiStatistica.Nessuno) Then
                par.Inserisci("The distribution of this parameter is uniform between zero and the maximum defined value. ")
            End If
        Else
            par.Inserisci("I terreni sono caratterizzati dai coefficienti di restituzione e dall'angolo di attrito. ")
            If (db.oc2_scarto <> TipoAnalisiStatistica.Nessuno) Then
                par.Inserisci("Il loro valore è definito dalla coppia di parametri valor medio e scarto quadratico medio (o deviazione standard); ")
                par.Inserisci("lo scarto ")
                par.Inserisci("s", RelStileTes.RelCarTipo.Corsiva)
                par.Inserisci(" può essere nullo. ")
            End If
            par.Inserisci("La rugosità del terreno è definita dal parametro di scabrezza, misura lineare (altezza) della massima asperità. ")
            If (db.oc2_scarto <> TipoAnalisiStatistica.Nessuno) Then
                par.Inserisci("La distribuzione di questo parametro è uniforme tra zero ed il valore massimo definito. ")
            End If
        End If

        ' An empty paragraph separates the explanatory text from the table.
        par = New RelEParagrafo(rel)
        par.Inserisci(String.Empty)

        Dim tab As New RelETabella(rel)
        Dim row As RelTabRiga
        Dim cel As RelTabCella

        ' Header cells and data cells are built under the same conditions, in the same order. A
        ' column added under one condition must be added to the other, or the rows shift against
        ' the header.
        row = New RelTabRiga(tab)
        ' Each header cell gets StileCrea and a LightGray fill. Data cells are created without a
        ' style of their own.
        cel = New RelTabCella(row)
        cel.StileCrea()
        cel.Stile.SfoColore = Drawing.Color.LightGray
        If (lc = "en") Then
            cel.Inserisci("material's description")
        Else
            cel.Inserisci("descr. terreno")
        End If

        cel = New RelTabCella(row)
        cel.StileCrea()
        cel.Stile.SfoColore = Drawing.Color.LightGray
        cel.Inserisci("Rn")
        ' Example column count: with a statistical analysis and the Scorrimento model, the header
        ' has 8 cells (description, Rn, Rn-s, Rt, Rt-s, Delta, Delta-s and S). Without statistics
        ' it has 5.
        If (db.oc2_scarto <> TipoAnalisiStatistica.Nessuno) Then
            cel = New RelTabCella(row)
            cel.StileCrea()
            cel.Stile.SfoColore = Drawing.Color.LightGray
            cel.Inserisci("Rn-")
            cel.Inserisci("s", RelStileTes.RelCarTipo.Corsiva)
        End If

        cel = New RelTabCella(row)
        cel.StileCrea()
        cel.Stile.SfoColore = Drawing.Color.LightGray
        cel.Inserisci("Rt")
        If (db.oc2_scarto <> TipoAnalisiStatistica.Nessuno) Then
            cel = New RelTabCella(row)
            cel.StileCrea()
            cel.Stile.SfoColore = Drawing.Color.LightGray
            cel.Inserisci("Rt-")
            cel.Inserisci("s", RelStileTes.RelCarTipo.Corsiva)
        End If

        ' Delta and Mu exclude each other and follow the roto-sliding model. With neither model
        ' the column is missing from both the header and the rows.
        If (db.oc2_modrs = ModelloRotoScivolamento.Scorrimento) Then
            cel = New RelTabCella(row)
            cel.StileCrea()
            cel.Stile.SfoColore = Drawing.Color.LightGray
            cel.Inserisci("Delta")
            ' The angle symbol from umsis follows the column name in the same cell.
            cel.Inserisci(UMisGrandezza.AngoloPiano, umsis, opz.OpzioniSimbolo)

            If (db.oc2_scarto <> TipoAnalisiStatistica.Nessuno) Then
                cel = New RelTabCella(row)
                cel.StileCrea()
                cel.Stile.SfoColore = Drawing.Color.LightGray
                cel.Inserisci("Delta-")
                cel.Inserisci("s", RelStileTes.RelCarTipo.Corsiva)
                cel.Inserisci(" ")
                cel.Inserisci(UMisGrandezza.AngoloPiano, umsis, opz.OpzioniSimbolo)
            End If
        End If

        If (db.oc2_modrs = ModelloRotoScivolamento.Rotolamento) Then
            cel = New RelTabCella(row)
            cel.StileCrea()
            cel.Stile.SfoColore = Drawing.Color.LightGray
            cel.Inserisci("Mu")
            cel.Inserisci(UMisGrandezza.Nessuna, umsis, opz.OpzioniSimbolo)

            If (db.oc2_scarto <> TipoAnalisiStatistica.Nessuno) Then
                cel = New RelTabCella(row)
                cel.StileCrea()
                cel.Stile.SfoColore = Drawing.Color.LightGray
                cel.Inserisci("Mu-")
                cel.Inserisci("s", RelStileTes.RelCarTipo.Corsiva)
                cel.Inserisci(" ")
                cel.Inserisci(UMisGrandezza.Nessuna, umsis, opz.OpzioniSimbolo)
            End If
        End If

        cel = New RelTabCella(row)
        cel.StileCrea()
        cel.Stile.SfoColore = Drawing.Color.LightGray
        cel.Inserisci("S ")
        cel.Inserisci(UMisGrandezza.Lunghezza, umsis, opz.OpzioniSimbolo)

        ' Rows follow te2 order. Skipped types leave no gap, and a row shows only the description,
        ' not the type index it came from.
        For i As Integer = 0 To db.te2_nro - 1
            ' Only terrain types used somewhere in the mesh get a row.
            If (Not db.te3_terreno_utilizzato_(i)) Then Continue For
            row = New RelTabRiga(tab)

            cel = New RelTabCella(row)
            ' The description is written as stored, so an empty description leaves the first cell
            ' blank.
            cel.Inserisci(db.te2_desc(i))

            cel = New RelTabCella(row)
            ' Rn and Rt are written with ToString in the current culture, without units or
            ' rounding options.
            cel.Inserisci(db.te2_rn(i).ToString)
            If (db.oc2_scarto <> TipoAnalisiStatistica.Nessuno) Then
                cel = New RelTabCella(row)
                cel.Inserisci(db.te2_rn_sdev(i).ToString)
            End If

            cel = New RelTabCella(row)
            cel.Inserisci(db.te2_rt(i).ToString)
            If (db.oc2_scarto <> TipoAnalisiStatistica.Nessuno) Then
                cel = New RelTabCella(row)
                cel.Inserisci(db.te2_rt_sdev(i).ToString)
            End If

            If (db.oc2_modrs = ModelloRotoScivolamento.Scorrimento) Then
                cel = New RelTabCella(row)
                ' Delta is formatted as AngoloPiano with number options only, since its unit sits
                ' in the header.
                cel.Inserisci(db.te2_de(i), UMisGrandezza.AngoloPiano, umsis, opz.OpzioniNumero)
                If (db.oc2_scarto <> TipoAnalisiStatistica.Nessuno) Then
                    cel = New RelTabCella(row)
                    cel.Inserisci(db.te2_de_sdev(i), UMisGrandezza.AngoloPiano, umsis, opz.OpzioniNumero)
                End If
            End If

            If (db.oc2_modrs = ModelloRotoScivolamento.Rotolamento) Then
                cel = New RelTabCella(row)
                cel.Inserisci(db.te2_mu(i), UMisGrandezza.Nessuna, umsis, opz.OpzioniNumero)
                If (db.oc2_scarto <> TipoAnalisiStatistica.Nessuno) Then
                    cel = New RelTabCella(row)
                    cel.Inserisci(db.te2_mu_sdev(i), UMisGrandezza.Nessuna, umsis, opz.OpzioniNumero)
                End If
            End If

            cel = New RelTabCella(row)
            ' Roughness S closes every row, matching the last header cell.
            cel.Inserisci(db.te2_sr(i), UMisGrandezza.Lunghezza, umsis, opz.OpzioniNumero)
        Next
    End Sub

    ' tabella tipi foresta
    Private Sub rel_dati_tipi_foresta(ByVal db As DBGeoMassi, _
                                      ByVal umcon As UMisConvenzioni, _
                                      ByVal umsis As UMisSistema, _
                                      ByVal rel As RelRelazione, _
                                      ByVal lc As String)

        Dim opz As UMis.OpzTesto
        opz = UMis.OpzTesto.Predefinito

        Dim par As New RelEParagrafo(rel)
        If (lc = "en") Then
            par.Inserisci("Forests are characterized by their ""effective"" height above ground level and by their equivalent linear viscosity. ")
            If (db.oc2_scarto <> TipoAnalisiStatistica.Nessuno) Then
                par.Inserisci("The paramaters are defined by the pair of mean value and standard deviation; ")
                par.Inserisci("the standard deviation ")
                par.Inserisci("s", RelStileTes.RelCarTipo.Corsiva)
                par.Inserisci(" may be null. ")
            End If
        Else
            par.Inserisci("Le foreste sono caratterizzate dall'altezza ""efficace"" rispetto al suolo e dalla viscosità lineare equivalente. ")
            If (db.oc2_scarto <> TipoAnalisiStatistica.Nessuno) Then
                par.Inserisci("Il loro valore è definito dalla coppia di parametri valor medio e scarto quadratico medio (o deviazione standard); ")
                par.Inserisci("lo scarto ")
                par.Inserisci("s", RelStileTes.RelCarTipo.Corsiva)
                par.Inserisci(" può essere nullo. ")
            End If
        End If

        par = New RelEParagrafo(rel)
        par.Inserisci(String.Empty)

        Dim tab As New RelETabella(rel)
        Dim row As RelTabRiga
        Dim cel As RelTabCella

        ' Without statistics the header has 5 cells: description, height, MuX, MuY and MuZ. With
        ' statistics each value gains a deviation cell, for 9 in all.
        row = New RelTabRiga(tab)
        cel = New RelTabCella(row)
        cel.StileCrea()
        cel.Stile.SfoColore = Drawing.Color.LightGray
        If (lc = "en") Then
            cel.Inserisci("material's description")
        Else
            cel.Inserisci("descr. vegetazione aerea")
        End If

        cel = New RelTabCella(row)
        cel.StileCrea()
        cel.Stile.SfoColore = Drawing.Color.LightGray
        If (lc = "en") Then
            cel.Inserisci("height ")
        Else
            cel.Inserisci("altezza ")
        End If
        ' Height takes its unit symbol from umsis, while the three Mu headers use a fixed unit
        ' text built from runs, with the 2 in ApiceNumero position.
        cel.Inserisci(UMisGrandezza.Lunghezza, umsis, opz.OpzioniSimbolo)
        If (db.oc2_scarto <> TipoAnalisiStatistica.Nessuno) Then
            cel = New RelTabCella(row)
            cel.StileCrea()
            cel.Stile.SfoColore = Drawing.Color.LightGray
            cel.Inserisci("H-")
            cel.Inserisci("s", RelStileTes.RelCarTipo.Corsiva)
            cel.Inserisci(UMisGrandezza.Lunghezza, umsis, opz.OpzioniSimbolo)
        End If

        cel = New RelTabCella(row)
        cel.StileCrea()
        cel.Stile.SfoColore = Drawing.Color.LightGray
        cel.Inserisci("Mu")
        cel.Inserisci("X", RelStileTes.RelPosTesto.PedeSimbolo)
        cel.Inserisci("[kN*s/m")
        cel.Inserisci("2", RelStileTes.RelPosTesto.ApiceNumero)
        cel.Inserisci("]")
        ' Each deviation header is added under the same condition as its data cell below.
        If (db.oc2_scarto <> TipoAnalisiStatistica.Nessuno) Then
            cel = New RelTabCella(row)
            cel.StileCrea()
            cel.Stile.SfoColore = Drawing.Color.LightGray
            cel.Inserisci("Mu")
            cel.Inserisci("X", RelStileTes.RelPosTesto.PedeSimbolo)
            cel.Inserisci("-")
            cel.Inserisci("s", RelStileTes.RelCarTipo.Corsiva)
            cel.Inserisci("[kN*s/m")
            cel.Inserisci("2", RelStileTes.RelPosTesto.ApiceNumero)
            cel.Inserisci("]")
        End If

        cel = New RelTabCella(row)
        cel.StileCrea()
        cel.Stile.SfoColore = Drawing.Color.LightGray
        cel.Inserisci("Mu")
        cel.Inserisci("Y", RelStileTes.RelPosTesto.PedeSimbolo)
        cel.Inserisci("[kN*s/m")
        cel.Inserisci("2", RelStileTes.RelPosTesto.ApiceNumero)
        cel.Inserisci("]")
        If (db.oc2_scarto <> TipoAnalisiStatistica.Nessuno) Then
            cel = New RelTabCella(row)
            cel.StileCrea()
            cel.Stile.SfoColore = Drawing.Color.LightGray
            cel.Inserisci("Mu")
            cel.Inserisci("Y", RelStileTes.RelPosTesto.PedeSimbolo)
            cel.Inserisci("-")
            cel.Inserisci("s", RelStileTes.RelCarTipo.Corsiva)
            cel.Inserisci("[kN*s/m")
            cel.Inserisci("2", RelStileTes.RelPosTesto.ApiceNumero)
            cel.Inserisci("]")
        End If

        cel = New RelTabCella(row)
        cel.StileCrea()
        cel.Stile.SfoColore = Drawing.Color.LightGray
        cel.Inserisci("Mu")
        cel.Inserisci("Z", RelStileTes.RelPosTesto.PedeSimbolo)
        cel.Inserisci("[kN*s/m")
        cel.Inserisci("2", RelStileTes.RelPosTesto.ApiceNumero)
        cel.Inserisci("]")
        If (db.oc2_scarto <> TipoAnalisiStatistica.Nessuno) Then
            cel = New RelTabCella(row)
            cel.StileCrea()
            cel.Stile.SfoColore = Drawing.Color.LightGray
            cel.Inserisci("Mu")
            cel.Inserisci("Z", RelStileTes.RelPosTesto.PedeSimbolo)
            cel.Inserisci("-")
            cel.Inserisci("s", RelStileTes.RelCarTipo.Corsiva)
            cel.Inserisci("[kN*s/m")
            cel.Inserisci("2", RelStileTes.RelPosTesto.ApiceNumero)
            cel.Inserisci("]")
        End If

        For i As Integer = 0 To db.fo2_nro - 1
            ' Only forest types used in the model get a row.
            If (Not db.fo3_foresta_utilizzato_(i)) Then Continue For
            row = New RelTabRiga(tab)

            cel = New RelTabCella(row)
            cel.Inserisci(db.fo2_desc(i))

            cel = New RelTabCella(row)
            ' Height and its deviation use umsis length formatting. The three viscosities that
            ' follow are plain ToString values in the current culture.
            cel.Inserisci(db.fo2_hz(i), UMisGrandezza.Lunghezza, umsis, opz.OpzioniNumero)
            If (db.oc2_scarto <> TipoAnalisiStatistica.Nessuno) Then
                cel = New RelTabCella(row)
                cel.Inserisci(db.fo2_hz_sdev(i), UMisGrandezza.Lunghezza, umsis, opz.OpzioniNumero)
            End If

            cel = New RelTabCella(row)
            ' mx, my and mz are printed multiplied by 100 under a fixed kN*s/m² header that does
            ' not follow the unit system. A stored 0.25 prints as 25, and the deviations use the
            ' same factor.
            cel.Inserisci((db.fo2_mx(i) * 100).ToString)
            If (db.oc2_scarto <> TipoAnalisiStatistica.Nessuno) Then
                cel = New RelTabCella(row)
                cel.Inserisci((db.fo2_mx_sdev(i) * 100).ToString)
            End If

            cel = New RelTabCella(row)
            cel.Inserisci((db.fo2_my(i) * 100).ToString)
            If (db.oc2_scarto <> TipoAnalisiStatistica.Nessuno) Then
                cel = New RelTabCella(row)
                cel.Inserisci((db.fo2_my_sdev(i) * 100).ToString)
            End If

            cel = New RelTabCella(row)
            cel.Inserisci((db.fo2_mz(i) * 100).ToString)
            If (db.oc2_scarto <> TipoAnalisiStatistica.Nessuno) Then
                cel = New RelTabCella(row)
                cel.Inserisci((db.fo2_mz_sdev(i) * 100).ToString)
            End If
        Next

    End Sub

    ' tabella profilo
    Private Sub rel_dati_profilo(ByVal db As DBGeoMassi, _
                                 ByVal umcon As UMisConvenzioni, _
                                 ByVal umsis As UMisSistema, _
                                 ByVal rel As RelRelazione, _
                                 ByVal lc As String, _
                                 ByVal profilo_img As AddImgType1)
        Dim opz As UMis.OpzTesto
        opz = UMis.OpzTesto.Predefinito

        Dim par As New RelEParagrafo(rel)
        If (lc = "en") Then
            par.Inserisci("The slope profile is defined by a mesh of triangular surfaces.")
            ' An origin other than DaASC, DaSTL and DaXYZ adds no source sentence, leaving only
            ' the mesh sentence.
            If (db.gr2_orda = OrigineDati.DaASC) Then
                par.Inserisci("The vertex coordinates were imported from a DTM ASCII file.")
            ElseIf (db.gr2_orda = OrigineDati.DaSTL) Then
                par.Inserisci("The vertex coordinates were imported from a STL file.")
            ElseIf (db.gr2_orda = OrigineDati.DaXYZ) Then
                par.Inserisci("The vertex coordinates were imported from a DTM gridded XYZ file.")
            End If
        Else
            par.Inserisci("Il profilo del versante è definito da una sequenza di superfici triangolari.")
            If (db.gr2_orda = OrigineDati.DaASC) Then
                par.Inserisci("Le coordinate dei punti sono state importate da file DTM ASCII.")
            ElseIf (db.gr2_orda = OrigineDati.DaSTL) Then
                par.Inserisci("Le coordinate dei punti sono state importate da file STL.")
            ElseIf (db.gr2_orda = OrigineDati.DaXYZ) Then
                par.Inserisci("Le coordinate dei punti sono state importate file DTM gridded XYZ.")
            End If
        End If

        Dim insi, inse, inde, indi As Integer
        Dim x, y, z As Double

        ' The four corner indices come from separate ve3_indice_ calls. Any negative value makes
        ' the test below skip the whole corner paragraph.
        insi = db.ve3_indice_sinsot_()
        inse = db.ve3_indice_sinsop_()
        inde = db.ve3_indice_dessot_()
        indi = db.ve3_indice_dessop_()

        ' The corner paragraph is written only when all four corner indices are non-negative.
        ' Otherwise it is skipped and the min/max paragraph follows directly.
        If (insi >= 0 AndAlso inse >= 0 AndAlso inde >= 0 AndAlso indi >= 0) Then
            ' The unit symbol is stated once in the opening sentence, so the coordinates after it
            ' use number options only.
            par = New RelEParagrafo(rel)
            If (lc = "en") Then
                par.Inserisci("The slope's bounding coordinates, along X and Y axis, are described below, in ")
            Else
                par.Inserisci("I vertici estremi del profilo lungo gli assi principali X e Y sono i seguenti, in ")
            End If
            par.Inserisci(UMisGrandezza.Lunghezza, umsis, opz.OpzioniSimbolo)
            par.Inserisci(": ")
            ' The corners are printed in the order insi, inde, inse, indi, not in the order the
            ' indices were fetched.
            x = db.ve2_x(insi) : y = db.ve2_y(insi) : z = db.ve2_z(insi)
            par.Inserisci("(")
            par.Inserisci(x, UMisGrandezza.Lunghezza, umsis, opz.OpzioniNumero)
            par.Inserisci(", ")
            par.Inserisci(y, UMisGrandezza.Lunghezza, umsis, opz.OpzioniNumero)
            par.Inserisci(", ")
            par.Inserisci(z, UMisGrandezza.Lunghezza, umsis, opz.OpzioniNumero)
            par.Inserisci("); ")

            x = db.ve2_x(inde) : y = db.ve2_y(inde) : z = db.ve2_z(inde)
            par.Inserisci("(")
            par.Inserisci(x, UMisGrandezza.Lunghezza, umsis, opz.OpzioniNumero)
            par.Inserisci(", ")
            par.Inserisci(y, UMisGrandezza.Lunghezza, umsis, opz.OpzioniNumero)
            par.Inserisci(", ")
            par.Inserisci(z, UMisGrandezza.Lunghezza, umsis, opz.OpzioniNumero)
            par.Inserisci("); ")

            x = db.ve2_x(inse) : y = db.ve2_y(inse) : z = db.ve2_z(inse)
            par.Inserisci("(")
            par.Inserisci(x, UMisGrandezza.Lunghezza, umsis, opz.OpzioniNumero)
            par.Inserisci(", ")
            par.Inserisci(y, UMisGrandezza.Lunghezza, umsis, opz.OpzioniNumero)
            par.Inserisci(", ")
            par.Inserisci(z, UMisGrandezza.Lunghezza, umsis, opz.OpzioniNumero)
            par.Inserisci("); ")

            x = db.ve2_x(indi) : y = db.ve2_y(indi) : z = db.ve2_z(indi)
            par.Inserisci("(")
            par.Inserisci(x, UMisGrandezza.Lunghezza, umsis, opz.OpzioniNumero)
            par.Inserisci(", ")
            par.Inserisci(y, UMisGrandezza.Lunghezza, umsis, opz.OpzioniNumero)
            par.Inserisci(", ")
            par.Inserisci(z, UMisGrandezza.Lunghezza, umsis, opz.OpzioniNumero)
            ' The last corner closes with a period instead of the separator used between corners.
            par.Inserisci(").")

        End If

        Dim xmax, xmin, ymax, ymin, zmax, zmin As Double
        ' The min and max values are filled by reference, one axis per call.
        db.ve3_x_minmax(xmin, xmax)
        db.ve3_y_minmax(ymin, ymax)
        db.ve3_z_minmax(zmin, zmax)
        ' The min/max paragraph follows the same pattern: the unit once, then six named values
        ' with number options.
        par = New RelEParagrafo(rel)
        If (lc = "en") Then
            par.Inserisci("The following are the maximum and minimum value of the mesh coordinates, in ")
        Else
            par.Inserisci("I valori massimi e minimi delle coordinate analizzate sono i seguenti, in ")
        End If

        par.Inserisci(UMisGrandezza.Lunghezza, umsis, opz.OpzioniSimbolo)
        par.Inserisci(": ")
        ' Each bound is the axis letter with min or max in PedeSimbolo position, followed by " = "
        ' and the value.
        par.Inserisci("x")
        par.Inserisci("min", RelStileTes.RelPosTesto.PedeSimbolo)
        par.Inserisci(" = ")
        par.Inserisci(xmin, UMisGrandezza.Lunghezza, umsis, opz.OpzioniNumero)
        par.Inserisci(", ")

        par.Inserisci("x")
        par.Inserisci("max", RelStileTes.RelPosTesto.PedeSimbolo)
        par.Inserisci(" = ")
        par.Inserisci(xmax, UMisGrandezza.Lunghezza, umsis, opz.OpzioniNumero)
        par.Inserisci(", ")

        par.Inserisci("y")
        par.Inserisci("min", RelStileTes.RelPosTesto.PedeSimbolo)
        par.Inserisci(" = ")
        par.Inserisci(ymin, UMisGrandezza.Lunghezza, umsis, opz.OpzioniNumero)
        par.Inserisci(", ")

        par.Inserisci("y")
        par.Inserisci("max", RelStileTes.RelPosTesto.PedeSimbolo)
        par.Inserisci(" = ")
        par.Inserisci(ymax, UMisGrandezza.Lunghezza, umsis, opz.OpzioniNumero)
        par.Inserisci(", ")

        par.Inserisci("z")
        par.Inserisci("min", RelStileTes.RelPosTesto.PedeSimbolo)
        par.Inserisci(" = ")
        par.Inserisci(zmin, UMisGrandezza.Lunghezza, umsis, opz.OpzioniNumero)
        par.Inserisci(", ")

        par.Inserisci("z")
        par.Inserisci("max", RelStileTes.RelPosTesto.PedeSimbolo)
        par.Inserisci(" = ")
        par.Inserisci(zmax, UMisGrandezza.Lunghezza, umsis, opz.OpzioniNumero)
        par.Inserisci(".")

        ' The mesh facts share one paragraph, each on its own line after an ACapo.
        par = New RelEParagrafo(rel)
        If (lc = "en") Then
            par.Inserisci("The triangular mesh has the following characteristics:")
        Else
            par.Inserisci("La maglia di triangoli ha le seguenti caratteristiche:")
        End If
        par.ACapo()
        If (lc = "en") Then
            par.Inserisci("Number of vertices")
        Else
            par.Inserisci("Numero di vertici")
        End If
        par.Inserisci(" = ")
        ' The counts are formatted with String.Format, without unit options.
        par.Inserisci(String.Format("{0}", db.ve2_nro))

        par.ACapo()
        If (lc = "en") Then
            par.Inserisci("Number of triangles")
        Else
            par.Inserisci("Numero di triangoli")
        End If
        par.Inserisci(" = ")
        ' Three indices per triangle, with integer division: 300 indices give 100 triangles.
        par.Inserisci(String.Format("{0}", db.ve2_nind \ 3))

        par.ACapo()
        If (lc = "en") Then
            par.Inserisci("Minimum length of the side of a triangle")
        Else
            par.Inserisci("Lunghezza minima lato triangolo")
        End If
        par.Inserisci(" = ")
        ' These lines pass the full opz, so the number and unit symbol are written together,
        ' unlike the table cells, which use OpzioniNumero only.
        par.Inserisci(db.ve3_tot_latomin_(), UMisGrandezza.Lunghezza, umsis, opz)

        par.ACapo()
        If (lc = "en") Then
            par.Inserisci("Maximum length of the side of a triangle")
        Else
            par.Inserisci("Lunghezza massima lato triangolo")
        End If
        par.Inserisci(" = ")
        par.Inserisci(db.ve3_tot_latomax_(), UMisGrandezza.Lunghezza, umsis, opz)

        par.ACapo()
        If (lc = "en") Then
            par.Inserisci("Average length of the side of a triangle")
        Else
            par.Inserisci("Lunghezza media lato triangolo")
        End If
        par.Inserisci(" = ")
        par.Inserisci(db.ve3_tot_latomed_(), UMisGrandezza.Lunghezza, umsis, opz)

        par.ACapo()
        If (lc = "en") Then
            par.Inserisci("Overall surface")
        Else
            par.Inserisci("Superficie totale")
        End If
        par.Inserisci(" = ")
        ' Total area uses the Superficie quantity with full opz, so the unit is attached. The
        ' per-terrain lines below use the same options.
        par.Inserisci(db.ve3_tot_area_(), UMisGrandezza.Superficie, umsis, opz)

        ' One area line for each terrain type used in the mesh.
        For i As Integer = 0 To db.te2_nro - 1
            If (Not db.te3_terreno_utilizzato_(i)) Then Continue For
            par.ACapo()
            If (lc = "en") Then
                par.Inserisci(String.Format("Overall surface, terrain type ""{0}""", db.te2_desc(i)))
            Else
                par.Inserisci(String.Format("Superficie totale, tipo terreno ""{0}""", db.te2_desc(i)))
            End If
            par.Inserisci(" = ")
            ' ve3_tot_area_tter_ is indexed by terrain type, the same index used for te2_desc.
            par.Inserisci(db.ve3_tot_area_tter_(i), UMisGrandezza.Superficie, umsis, opz)
        Next

        ' The mesh image, when a callback is given, always comes after the text.
        If (Not profilo_img Is Nothing) Then profilo_img(db, umcon, umsis, lc, rel)
    End Sub

    ' zone distacco
    Private Sub rel_dati_zone(ByVal db As DBGeoMassi, _
                              ByVal umcon As UMisConvenzioni, _
                              ByVal umsis As UMisSistema, _
                              ByVal rel As RelRelazione, _
                              ByVal lc As String)
        Dim opz As UMis.OpzTesto
        opz = UMis.OpzTesto.Predefinito

        ' With no active zone, nothing is written beneath the heading.
        If (db.zd3_numero_attive_() > 0) Then
            Dim par As RelEParagrafo

            par = New RelEParagrafo(rel) : par.Inserisci(String.Empty)
            par = New RelEParagrafo(rel)
            ' The singular or plural sentence is chosen by the number of active zones, not by
            ' zd2_nro.
            If (db.zd3_numero_attive_() = 1) Then
                If (lc = "en") Then
                    par.Inserisci("Only one detachment niche has been defined in the model, with the following characteristics.")
                Else
                    par.Inserisci("Nel modello è stata definita una sola zona di distacco, con le seguenti caratteristiche.")
                End If
            Else
                If (lc = "en") Then
                    par.Inserisci(String.Format("{0} detachment niche have been defined in the model, with the following characteristics.", db.zd3_numero_attive_()))
                Else
                    par.Inserisci(String.Format("Nel modello sono state definite {0} zone di distacco, con le seguenti caratteristiche.", db.zd3_numero_attive_()))
                End If
            End If

            ' Every zone is visited, and those with zd2_att False are skipped. The count sentence
            ' above matches the blocks that follow only if zd3_numero_attive_ counts the same
            ' zones that zd2_att marks active.
            For i As Integer = 0 To db.zd2_nro - 1
                If (Not db.zd2_att(i)) Then Continue For

                ' Each zone opens with a blank paragraph and a title. Every property after it is a
                ' separate paragraph starting with a dash.
                par = New RelEParagrafo(rel)
                par.Inserisci(String.Empty)

                par = New RelEParagrafo(rel)
                If (String.IsNullOrEmpty(db.zd3_nome_zona_(i))) Then
                    If (lc = "en") Then
                        ' Unnamed zones are numbered by their position among all zones, inactive
                        ' ones included, so the numbers can skip. With zone 1 inactive, the only
                        ' zone printed is "2".
                        par.Inserisci(String.Format("Detachment niche ""{0}"":", i + 1), New RelStileTes(True, True))
                    Else
                        par.Inserisci(String.Format("Zona di distacco ""{0}"":", i + 1), New RelStileTes(True, True))
                    End If
                Else
                    If (lc = "en") Then
                        par.Inserisci(String.Format("Detachment niche ""{0}"":", db.zd3_nome_zona_(i)), New RelStileTes(True, True))
                    Else
                        par.Inserisci(String.Format("Zona di distacco ""{0}"":", db.zd3_nome_zona_(i)), New RelStileTes(True, True))
                    End If
                End If

                ' Any type other than Punto is written as a line with two end points.
                If (db.zd2_tipo(i) = TipoDistacco.Punto) Then
                    'distacco puntuale
                    par = New RelEParagrafo(rel)
                    If (lc = "en") Then
                        par.Inserisci("- point detachment")
                    Else : par.Inserisci("- distacco puntiforme")
                    End If

                    par = New RelEParagrafo(rel)
                    If (lc = "en") Then
                        par.Inserisci("- X coord. = ")
                    Else
                        par.Inserisci("- coord. X = ")
                    End If
                    ' Coordinates use full opz, so each value carries its length unit.
                    par.Inserisci(db.zd2_x0(i), UMisGrandezza.Lunghezza, umsis, opz)

                    par = New RelEParagrafo(rel)
                    If (lc = "en") Then
                        par.Inserisci("- Y coord. = ")
                    Else
                        par.Inserisci("- coord. Y = ")
                    End If
                    par.Inserisci(db.zd2_y0(i), UMisGrandezza.Lunghezza, umsis, opz)

                    par = New RelEParagrafo(rel)
                    If (lc = "en") Then
                        par.Inserisci("- Z coord. = ")
                    Else
                        par.Inserisci("- coord. Z = ")
                    End If
                    par.Inserisci(db.zd2_z0(i), UMisGrandezza.Lunghezza, umsis, opz)

                    ' The radius is shown only when positive. The rotation angle is shown only
                    ' when a radius is shown and the angle is not zero.
                    If (db.zd2_r(i) > 0) Then
                        par = New RelEParagrafo(rel)
                        If (lc = "en") Then
                            par.Inserisci("- Radius = ")
                        Else
                            par.Inserisci("- Raggio = ")
                        End If
                        par.Inserisci(db.zd2_r(i), UMisGrandezza.Lunghezza, umsis, opz)

                        If (Math.Abs(db.zd2_t(i)) > 0) Then
                            par = New RelEParagrafo(rel)
                            If (lc = "en") Then
                                par.Inserisci("- Pitch angle = ")
                            Else
                                par.Inserisci("- Angolo di rotazione = ")
                            End If
                            ' Because the test uses Math.Abs, a negative angle is shown too,
                            ' formatted as AngoloPiano.
                            par.Inserisci(db.zd2_t(i), UMisGrandezza.AngoloPiano, umsis, opz)
                        End If
                    End If
                Else
                    'distacco lineare
                    par = New RelEParagrafo(rel)
                    If (lc = "en") Then
                        par.Inserisci("- line detachment")
                    Else
                        par.Inserisci("- linea di distacco")
                    End If

                    par = New RelEParagrafo(rel)
                    If (lc = "en") Then
                        par.Inserisci("- X coord.")
                    Else
                        par.Inserisci("- coord. X")
                    End If
                    ' The subscript 1 marks the first end point of the line and 2 the second, both
                    ' in PedeSimbolo position.
                    par.Inserisci("1", RelStileTes.RelPosTesto.PedeSimbolo)
                    par.Inserisci(" = ")
                    par.Inserisci(db.zd2_x0(i), UMisGrandezza.Lunghezza, umsis, opz)

                    par = New RelEParagrafo(rel)
                    If (lc = "en") Then
                        par.Inserisci("- Y coord.")
                    Else
                        par.Inserisci("- coord. Y")
                    End If
                    par.Inserisci("1", RelStileTes.RelPosTesto.PedeSimbolo)
                    par.Inserisci(" = ")
                    par.Inserisci(db.zd2_y0(i), UMisGrandezza.Lunghezza, umsis, opz)

                    par = New RelEParagrafo(rel)
                    If (lc = "en") Then
                        par.Inserisci("- Z coord.")
                    Else
                        par.Inserisci("- coord. Z")
                    End If
                    par.Inserisci("1", RelStileTes.RelPosTesto.PedeSimbolo)
                    par.Inserisci(" = ")
                    par.Inserisci(db.zd2_z0(i), UMisGrandezza.Lunghezza, umsis, opz)

                    par = New RelEParagrafo(rel)
                    If (lc = "en") Then
                        par.Inserisci("- X coord.")
                    Else
                        par.Inserisci("- coord. X")
                    End If
                    par.Inserisci("2", RelStileTes.RelPosTesto.PedeSimbolo)
                    par.Inserisci(" = ")
                    par.Inserisci(db.zd2_x1(i), UMisGrandezza.Lunghezza, umsis, opz)

                    par = New RelEParagrafo(rel)
                    If (lc = "en") Then
                        par.Inserisci("- Y coord.")
                    Else
                        par.Inserisci("- coord. Y")
                    End If
                    par.Inserisci("2", RelStileTes.RelPosTesto.PedeSimbolo)
                    par.Inserisci(" = ")
                    par.Inserisci(db.zd2_y1(i), UMisGrandezza.Lunghezza, umsis, opz)

                    par = New RelEParagrafo(rel)
                    If (lc = "en") Then
                        par.Inserisci("- Z coord.")
                    Else
                        par.Inserisci("- coord. Z")
                    End If
                    par.Inserisci("2", RelStileTes.RelPosTesto.PedeSimbolo)
                    par.Inserisci(" = ")
                    par.Inserisci(db.zd2_z1(i), UMisGrandezza.Lunghezza, umsis, opz)

                End If

                ' The block count, unit weight, diameter and speeds follow for both point and line
                ' zones.
                par = New RelEParagrafo(rel)
                If (lc = "en") Then
                    ' zd2_di_nro is printed through String.Format as a plain number.
                    par.Inserisci(String.Format("- n° generated blocks = {0}", db.zd2_di_nro(i)))
                Else
                    par.Inserisci(String.Format("- n° massi generati = {0}", db.zd2_di_nro(i)))
                End If

                par = New RelEParagrafo(rel)
                If (lc = "en") Then
                    par.Inserisci("- unit weight = ")
                Else
                    par.Inserisci("- peso di volume = ")
                End If
                ' Unit weight never gets a deviation, even in a statistical analysis.
                par.Inserisci(db.zd2_di_pv(i), UMisGrandezza.PesoDiVolume, umsis, opz)

                par = New RelEParagrafo(rel)
                If (lc = "en") Then
                    par.Inserisci("- diameter = ")
                Else
                    par.Inserisci("- diametro = ")
                End If
                par.Inserisci(db.zd2_di_d(i), UMisGrandezza.Lunghezza, umsis, opz)
                ' The deviation in brackets appears only with a statistical analysis. The same
                ' rule applies to the three speed components below.
                If (db.oc2_scarto <> TipoAnalisiStatistica.Nessuno) Then
                    par.Inserisci(" (")
                    par.Inserisci("s", RelStileTes.RelCarTipo.Corsiva)
                    par.Inserisci(" = ")
                    par.Inserisci(db.zd2_di_d_sdev(i), UMisGrandezza.Lunghezza, umsis, opz)
                    par.Inserisci(")")
                End If

                par = New RelEParagrafo(rel)
                If (lc = "en") Then
                    ' This line heads the three components. Each component paragraph starts with
                    ' four spaces so it reads as indented.
                    par.Inserisci("- initial speed :")
                Else
                    par.Inserisci("- velocità iniziali :")
                End If

                par = New RelEParagrafo(rel)
                If (lc = "en") Then
                    par.Inserisci("    along X = ")
                Else
                    par.Inserisci("    lungo X = ")
                End If
                par.Inserisci(db.zd2_di_velx(i), UMisGrandezza.Velocita, umsis, opz)
                If (db.oc2_scarto <> TipoAnalisiStatistica.Nessuno) Then
                    par.Inserisci(" (")
                    par.Inserisci("s", RelStileTes.RelCarTipo.Corsiva)
                    par.Inserisci(" = ")
                    par.Inserisci(db.zd2_di_velx_sdev(i), UMisGrandezza.Velocita, umsis, opz)
                    par.Inserisci(")")
                End If

                par = New RelEParagrafo(rel)
                If (lc = "en") Then
                    par.Inserisci("    along Y = ")
                Else
                    par.Inserisci("    lungo Y = ")
                End If
                par.Inserisci(db.zd2_di_vely(i), UMisGrandezza.Velocita, umsis, opz)
                If (db.oc2_scarto <> TipoAnalisiStatistica.Nessuno) Then
                    par.Inserisci(" (")
                    par.Inserisci("s", RelStileTes.RelCarTipo.Corsiva)
                    par.Inserisci(" = ")
                    par.Inserisci(db.zd2_di_vely_sdev(i), UMisGrandezza.Velocita, umsis, opz)
                    par.Inserisci(")")
                End If

                par = New RelEParagrafo(rel)
                If (lc = "en") Then
                    par.Inserisci("    along Z = ")
                Else
                    par.Inserisci("    lungo Z = ")
                End If
                par.Inserisci(db.zd2_di_velz(i), UMisGrandezza.Velocita, umsis, opz)
                If (db.oc2_scarto <> TipoAnalisiStatistica.Nessuno) Then
                    par.Inserisci(" (")
                    par.Inserisci("s", RelStileTes.RelCarTipo.Corsiva)
                    par.Inserisci(" = ")
                    par.Inserisci(db.zd2_di_velz_sdev(i), UMisGrandezza.Velocita, umsis, opz)
                    par.Inserisci(")")
                End If

            Next
        End If
    End Sub

    ' barriere
    Private Sub rel_dati_barriere(ByVal db As DBGeoMassi, _
                                  ByVal umcon As UMisConvenzioni, _
                                  ByVal umsis As UMisSistema, _
                                  ByVal rel As RelRelazione, _
                                  ByVal lc As String)
        Dim opz As UMis.OpzTesto
        opz = UMis.OpzTesto.Predefinito

        ' With no active barrier, nothing is written beneath the heading.
        If (db.ba3_numero_attive_() > 0) Then
            Dim par As RelEParagrafo
            par = New RelEParagrafo(rel) : par.Inserisci(String.Empty)
            par = New RelEParagrafo(rel)
            If (db.ba3_numero_attive_() = 1) Then
                If (lc = "en") Then
                    par.Inserisci("In the model, only one barrier has been defined, with the following characteristics.")
                Else
                    par.Inserisci("Nel modello è stata definita una sola barriera, con le seguenti caratteristiche.")
                End If
            Else
                If (lc = "en") Then
                    par.Inserisci(String.Format("In the model, {0} barriers have been defined, with the following characteristics.", db.ba3_numero_attive_()))
                Else
                    par.Inserisci(String.Format("Nel modello sono state definite {0} barriere, con le seguenti caratteristiche.", db.ba3_numero_attive_()))
                End If
            End If

            Dim tab As RelETabella
            Dim row As RelTabRiga
            Dim cel As RelTabCella

            Dim x0, y0, z0 As Double
            ' Every barrier is visited, and inactive ones are skipped. The blocks match the count
            ' sentence only if ba3_numero_attive_ counts the same barriers that ba2_att marks
            ' active.
            For i As Integer = 0 To db.ba2_nro - 1
                If (Not db.ba2_att(i)) Then Continue For

                par = New RelEParagrafo(rel) : par.Inserisci(String.Empty)
                par = New RelEParagrafo(rel)
                If (String.IsNullOrEmpty(db.ba3_nome_barriera_(i))) Then
                    If (lc = "en") Then
                        ' Unnamed barriers are numbered by their position among all barriers,
                        ' inactive ones included. With barrier 1 inactive, the first one printed
                        ' is "2".
                        par.Inserisci(String.Format("Barrier ""{0}"":", i + 1), New RelStileTes(True, True))
                    Else
                        par.Inserisci(String.Format("Barriera ""{0}"":", i + 1), New RelStileTes(True, True))
                    End If
                Else
                    If (lc = "en") Then
                        par.Inserisci(String.Format("Barrier ""{0}"":", db.ba3_nome_barriera_(i)), New RelStileTes(True, True))
                    Else
                        par.Inserisci(String.Format("Barriera ""{0}"":", db.ba3_nome_barriera_(i)), New RelStileTes(True, True))
                    End If
                End If

                par = New RelEParagrafo(rel)
                If (lc = "en") Then
                    ' The post count from ba2_npt also bounds the rows of the table below.
                    par.Inserisci(String.Format("The barriers has {0} posts:", db.ba2_npt(i)))
                Else
                    par.Inserisci(String.Format("La barriera ha {0} montanti:", db.ba2_npt(i)))
                End If

                ' Each barrier gets a new five-column table (post number, base x, y, z and height
                ' H), and every header except the number carries the length symbol.
                tab = New RelETabella(rel)
                row = New RelTabRiga(tab)
                cel = New RelTabCella(row)
                cel.StileCrea() : cel.Stile.SfoColore = Drawing.Color.LightGray
                cel.Inserisci("n.")
                cel = New RelTabCella(row)
                cel.StileCrea() : cel.Stile.SfoColore = Drawing.Color.LightGray
                cel.Inserisci("x")
                cel.Inserisci(UMisGrandezza.Lunghezza, umsis, opz.OpzioniSimbolo)
                cel = New RelTabCella(row)
                cel.StileCrea() : cel.Stile.SfoColore = Drawing.Color.LightGray
                cel.Inserisci("y")
                cel.Inserisci(UMisGrandezza.Lunghezza, umsis, opz.OpzioniSimbolo)
                cel = New RelTabCella(row)
                cel.StileCrea() : cel.Stile.SfoColore = Drawing.Color.LightGray
                cel.Inserisci("z")
                cel.Inserisci(UMisGrandezza.Lunghezza, umsis, opz.OpzioniSimbolo)
                cel = New RelTabCella(row)
                cel.StileCrea() : cel.Stile.SfoColore = Drawing.Color.LightGray
                cel.Inserisci("H")
                cel.Inserisci(UMisGrandezza.Lunghezza, umsis, opz.OpzioniSimbolo)

                ' One row per post. ba3_base_barriera_ fills x0, y0 and z0 for post j, and the
                ' height comes from ba2_hi.
                For j As Integer = 0 To db.ba2_npt(i) - 1
                    ' x0, y0 and z0 are shared across posts and barriers. Each call overwrites
                    ' them before the row is written, so no value carries over from the previous
                    ' post.
                    db.ba3_base_barriera_(i, j, x0, y0, z0)
                    row = New RelTabRiga(tab)
                    cel = New RelTabCella(row)
                    ' Posts are numbered from 1 in the table.
                    cel.Inserisci(String.Format("{0}", j + 1))
                    cel = New RelTabCella(row)
                    cel.Inserisci(x0, UMisGrandezza.Lunghezza, umsis, opz.OpzioniNumero)
                    cel = New RelTabCella(row)
                    cel.Inserisci(y0, UMisGrandezza.Lunghezza, umsis, opz.OpzioniNumero)
                    cel = New RelTabCella(row)
                    cel.Inserisci(z0, UMisGrandezza.Lunghezza, umsis, opz.OpzioniNumero)
                    cel = New RelTabCella(row)
                    ' The height is read from ba2_hi by barrier and post, the same pair used for
                    ' the base point.
                    cel.Inserisci(db.ba2_hi(i, j), UMisGrandezza.Lunghezza, umsis, opz.OpzioniNumero)
                Next

                ' Inclination is mentioned only when it is not zero.
                If (db.ba2_ib(i) <> 0) Then
                    par = New RelEParagrafo(rel)
                    If (lc = "en") Then
                        par.Inserisci("The barrier is inclined ")
                        ' The inclination carries its angle unit because full opz is used.
                        par.Inserisci(db.ba2_ib(i), UMisGrandezza.AngoloPiano, umsis, opz)
                        par.Inserisci(" with respect to the vertical.")
                    Else
                        par.Inserisci("La barriera è inclinata di ")
                        par.Inserisci(db.ba2_ib(i), UMisGrandezza.AngoloPiano, umsis, opz)
                        par.Inserisci(" rispetto alla verticale.")
                    End If
                End If

                ' Capacity text, with SEL, MEL and their reductions, appears only for barriers
                ' with a verification type.
                If (db.ba2_veri(i) <> VerificaBarriera.Nessuna) Then
                    par = New RelEParagrafo(rel)
                    If (lc = "en") Then
                        par.Inserisci("The barrier capacity is defined by the Service Energy Level and the Maximum Energy Level. ")
                    Else
                        par.Inserisci("Le prestazioni della barriera sono definite dal Livello di Energia di Servizio e dal Livello massimo di energia. ")
                    End If
                    ' SEL and MEL are written with full opz, so both carry the energy unit.
                    par.Inserisci("SEL = ")
                    par.Inserisci(db.ba2_Sel(i), UMisGrandezza.Energia, umsis, opz)
                    par.Inserisci(". MEL = ")
                    par.Inserisci(db.ba2_Mel(i), UMisGrandezza.Energia, umsis, opz)
                    par.Inserisci(".")

                    ' The reduction near posts appears only when the distance ba2_lm is not zero.
                    ' The factor is formatted with two decimals, so 0.5 prints "0.50".
                    If (db.ba2_lm(i) <> 0) Then
                        par.ACapo()
                        If (lc = "en") Then
                            par.Inserisci("For a distance of ")
                        Else
                            par.Inserisci("Per una distanza di ")
                        End If
                        ' Only number options are used here, so the distance has no unit after it.
                        par.Inserisci(db.ba2_lm(i), UMisGrandezza.Lunghezza, umsis, opz.OpzioniNumero)
                        If (lc = "en") Then
                            par.Inserisci(" from a post, the barrier's MEL capacity is reduced by the factor ")
                        Else
                            par.Inserisci(" dei montanti, il livello di prestazione MEL della barriera è considerato ridotto dal fattore ")
                        End If
                        ' N2 uses the current culture's group and decimal separators: 1234.5
                        ' prints as 1,234.50 under an English culture and 1.234,50 under an
                        ' Italian one.
                        par.Inserisci(String.Format("{0:N2}.", db.ba2_cem(i)))
                    End If

                    If (db.ba2_pzs(i) <> 0) Then
                        par.ACapo()
                        If (lc = "en") Then
                            par.Inserisci("For impacts at a height above the ")
                        Else
                            par.Inserisci("Per i blocchi impattanti oltre al ")
                        End If
                        ' ba2_pzs is a fraction of the height, shown as a percentage with one
                        ' decimal: 0.8 prints "80.0%". The two factors keep two decimals.
                        par.Inserisci(String.Format("{0:N1}%", db.ba2_pzs(i) * 100))
                        If (lc = "en") Then
                            par.Inserisci(" the total height, the barrier's MEL capacity is reduced by a factor linearly variable between ")
                            ' cs0 and cs1 are the two ends of the linearly varying factor, each
                            ' with two decimals.
                            par.Inserisci(String.Format("{0:N2} and {1:N2}.", db.ba2_cs0(i), db.ba2_cs1(i)))
                        Else
                            par.Inserisci(" dell'altezza totale, il livello di prestazione MEL della barriera è considerato ridotto da un fattore linearmente variabile tra ")
                            par.Inserisci(String.Format("{0:N2} e {1:N2}.", db.ba2_cs0(i), db.ba2_cs1(i)))
                        End If
                    End If
                End If

            Next
        End If
    End Sub

    ' calcoli : traiettoria massima
    Private Sub rel_calc_traiettoria_max(ByVal db As DBGeoMassi, _
                                         ByVal ri As DBRisultati, _
                                         ByVal umcon As UMisConvenzioni, _
                                         ByVal umsis As UMisSistema, _
                                         ByVal rel As RelRelazione, _
                                         ByVal lc As String, _
                                         ByVal traiettoria_max_img As AddImgType3)
        If Not ri.cm2_da Is Nothing Then
            ' With no path data the method returns before writing anything, image included.
            If (ri.cm2_da.DatiTraiettorie Is Nothing) Then Return

            ' calcola le traiettorie di arresto
            Dim itr_tmax, ite, p1, p2 As Integer
            Dim d, d_max As Double
            ' TraiettoriaDmax fills in the index of the path reaching the greatest horizontal
            ' distance, together with further indices and distances. Only itr_tmax is used below,
            ' but all four indices must be non-negative. Otherwise the method returns with nothing
            ' under the heading the caller has already added: no image and no table.
            ri.cm2_da.TraiettoriaDmax(itr_tmax, ite, d_max, p1, p2, d)
            If (itr_tmax < 0) Then Return
            If (ite < 0) Then Return
            If (p1 < 0) Then Return
            If (p2 < 0) Then Return

            ' immagine della traiettoria max
            If (Not traiettoria_max_img Is Nothing) Then traiettoria_max_img(db, ri, itr_tmax, umcon, umsis, lc, rel)

            ' dettaglio dati della traiettoria max
            Dim par As New RelEParagrafo(rel)
            ' The image, when drawn, comes before this paragraph, so the picture precedes the
            ' table it belongs to.
            If (lc = "en") Then
                par.Inserisci("The following table shows the detail of the path that has reached the maximum distance (on the horizontal plane) from the starting point. ")
            Else
                par.Inserisci("Nella seguente tabella si riporta il dettaglio della traiettoria che ha raggiunto la massima distanza sul piano orizzontale dal punto di distacco. ")
            End If
            par.ACapo()
            If (lc = "en") Then
                par.Inserisci("Diameter = ")
            Else
                par.Inserisci("Diametro = ")
            End If
            ' Diameter, volume and mass come from the Masso of the chosen path and use full
            ' default options, so each value carries its unit.
            par.Inserisci(ri.cm2_da.DatiTraiettorie.Traiettoria(itr_tmax).Masso.Diametro, UMisGrandezza.Lunghezza, umsis, UMis.OpzTesto.Predefinito)
            If (lc = "en") Then
                par.Inserisci(". Volume = ")
            Else
                par.Inserisci(". Volume = ")
            End If
            par.Inserisci(ri.cm2_da.DatiTraiettorie.Traiettoria(itr_tmax).Masso.Volume, UMisGrandezza.Volume, umsis, UMis.OpzTesto.Predefinito)
            If (lc = "en") Then
                par.Inserisci(". Mass = ")
            Else
                par.Inserisci(". Massa = ")
            End If
            par.Inserisci(ri.cm2_da.DatiTraiettorie.Traiettoria(itr_tmax).Masso.Massa, UMisGrandezza.Massa, umsis, UMis.OpzTesto.Predefinito)
            par.Inserisci(".")

            Dim tab As RelETabella
            Dim row As RelTabRiga
            Dim cel As RelTabCella

            tab = New RelETabella(rel)
            row = New RelTabRiga(tab)
            cel = New RelTabCella(row)
            cel.StileCrea() : cel.Stile.SfoColore = Drawing.Color.LightGray
            cel.Inserisci("n.")
            cel = New RelTabCella(row)
            cel.StileCrea() : cel.Stile.SfoColore = Drawing.Color.LightGray
            ' One header cell covers x, y, z and dz, because each data row stacks the four values
            ' in a single cell with line breaks.
            cel.Inserisci("Xr,Yr,Zr,dZr")
            cel.Inserisci(UMisGrandezza.Lunghezza, umsis, UMis.OpzTesto.Predefinito.OpzioniSimbolo)
            cel = New RelTabCella(row)
            cel.StileCrea() : cel.Stile.SfoColore = Drawing.Color.LightGray
            cel.Inserisci("t.sup.")
            cel = New RelTabCella(row)
            cel.StileCrea() : cel.Stile.SfoColore = Drawing.Color.LightGray
            cel.Inserisci("d.sup.")
            cel = New RelTabCella(row)
            cel.StileCrea() : cel.Stile.SfoColore = Drawing.Color.LightGray
            cel.Inserisci("t")
            cel.Inserisci(UMisGrandezza.Tempo, umsis, UMis.OpzTesto.Predefinito.OpzioniSimbolo)
            cel = New RelTabCella(row)
            cel.StileCrea() : cel.Stile.SfoColore = Drawing.Color.LightGray
            cel.Inserisci("t.m.")
            cel = New RelTabCella(row)
            cel.StileCrea() : cel.Stile.SfoColore = Drawing.Color.LightGray
            cel.Inserisci("Vu")
            cel.Inserisci(UMisGrandezza.Velocita, umsis, UMis.OpzTesto.Predefinito.OpzioniSimbolo)
            cel = New RelTabCella(row)
            cel.StileCrea() : cel.Stile.SfoColore = Drawing.Color.LightGray
            cel.Inserisci("E.c.p.")
            cel.Inserisci(UMisGrandezza.Energia, umsis, UMis.OpzTesto.Predefinito.OpzioniSimbolo)
            cel = New RelTabCella(row)
            cel.StileCrea() : cel.Stile.SfoColore = Drawing.Color.LightGray
            cel.Inserisci("E.c.d.")
            cel.Inserisci(UMisGrandezza.Energia, umsis, UMis.OpzTesto.Predefinito.OpzioniSimbolo)
            cel = New RelTabCella(row)
            cel.StileCrea() : cel.Stile.SfoColore = Drawing.Color.LightGray
            cel.Inserisci("E.di.")
            cel.Inserisci(UMisGrandezza.Energia, umsis, UMis.OpzTesto.Predefinito.OpzioniSimbolo)

            ' One row per event of the longest path, numbered from 1. The notes row is appended
            ' after the loop.
            For i As Integer = 0 To ri.cm2_da.DatiTraiettorie.Traiettoria(itr_tmax).NumeroEventi - 1
                ' A path with no events gives only the header row and the notes row.
                row = New RelTabRiga(tab)
                cel = New RelTabCella(row) : cel.Inserisci((i + 1).ToString)

                cel = New RelTabCella(row)
                cel.Inserisci("x= ")
                cel.Inserisci(ri.cm2_da.DatiTraiettorie.Traiettoria(itr_tmax).Evento(i).Punto.x, UMisGrandezza.Lunghezza, umsis, UMis.OpzTesto.Predefinito.OpzioniNumero)
                cel.ACapo()
                cel.Inserisci("y= ")
                cel.Inserisci(ri.cm2_da.DatiTraiettorie.Traiettoria(itr_tmax).Evento(i).Punto.y, UMisGrandezza.Lunghezza, umsis, UMis.OpzTesto.Predefinito.OpzioniNumero)
                cel.ACapo()
                cel.Inserisci("z= ")
                cel.Inserisci(ri.cm2_da.DatiTraiettorie.Traiettoria(itr_tmax).Evento(i).Punto.z, UMisGrandezza.Lunghezza, umsis, UMis.OpzTesto.Predefinito.OpzioniNumero)
                cel.ACapo()
                If (i > 0) Then
                    cel.Inserisci("dz= ")
                    ' dz is the previous event's z minus this event's z, so it is positive while
                    ' the block descends. Going from z = 120 to z = 95 gives dz = 25. The first
                    ' event has no previous event and prints "dz= - ".
                    cel.Inserisci(ri.cm2_da.DatiTraiettorie.Traiettoria(itr_tmax).Evento(i - 1).Punto.z - ri.cm2_da.DatiTraiettorie.Traiettoria(itr_tmax).Evento(i).Punto.z, UMisGrandezza.Lunghezza, umsis, UMis.OpzTesto.Predefinito.OpzioniNumero)
                Else
                    cel.Inserisci("dz= - ")
                End If

                cel = New RelTabCella(row)
                ' t starts as a dash, so an event type other than Terreno and Barriera keeps the
                ' dash in the type column.
                Dim t As String = " - "
                Select Case ri.cm2_da.DatiTraiettorie.Traiettoria(itr_tmax).Evento(i).Tipo
                    Case MideVan.GeoCadutaMassi3D.TipoEvento.Terreno
                        If (lc = "en") Then t = "Terrain" Else t = "Terreno"
                    Case MideVan.GeoCadutaMassi3D.TipoEvento.Barriera
                        If (lc = "en") Then t = "Barrier" Else t = "Barriera"
                End Select
                cel.Inserisci(t)

                ' t is reset so that the description column does not inherit the type text from
                ' the first lookup.
                t = " - "
                Select Case ri.cm2_da.DatiTraiettorie.Traiettoria(itr_tmax).Evento(i).Tipo
                    Case MideVan.GeoCadutaMassi3D.TipoEvento.Terreno
                        ' For a terrain event, IndiceA is a triangle index, so the terrain type is
                        ' looked up through ve2_iter. A negative terrain index, or a blank
                        ' description, leaves the cell as " - ".
                        Dim id As Integer = db.ve2_iter(ri.cm2_da.DatiTraiettorie.Traiettoria(itr_tmax).Evento(i).IndiceA)
                        ' IndiceA was used directly as an index into ve2_iter, so it must be a
                        ' valid triangle index of db's mesh.
                        If (id >= 0) Then
                            If Not String.IsNullOrWhiteSpace(db.te2_desc(id)) Then t = db.te2_desc(id)
                        End If
                    Case MideVan.GeoCadutaMassi3D.TipoEvento.Barriera
                        ' For a barrier event, IndiceA is the barrier module: ba3_modulo_da_indice
                        ' gives its barrier id (and module im).
                        Dim id, im As Integer
                        db.ba3_modulo_da_indice(ri.cm2_da.DatiTraiettorie.Traiettoria(itr_tmax).Evento(i).IndiceA, id, im)
                        ' A negative barrier id, or a blank or whitespace-only name, keeps the
                        ' dash.
                        If (id >= 0) Then
                            If Not String.IsNullOrWhiteSpace(db.ba3_nome_barriera_(id)) Then t = db.ba3_nome_barriera_(id)
                        End If
                End Select
                cel = New RelTabCella(row) : cel.Inserisci(t)

                cel = New RelTabCella(row)
                ' Event time uses the Tempo quantity with number options. Its unit is in the
                ' header.
                cel.Inserisci(ri.cm2_da.DatiTraiettorie.Traiettoria(itr_tmax).Evento(i).Tempo, UMisGrandezza.Tempo, umsis, UMis.OpzTesto.Predefinito.OpzioniNumero)
                cel = New RelTabCella(row)
                ' Flight with friction and pure flight share the same "flying" label. Any motion
                ' type other than these two and Attrito prints " - ".
                If (ri.cm2_da.DatiTraiettorie.Traiettoria(itr_tmax).Evento(i).Moto1 = MideVan.GeoCadutaMassi3D.TipoMoto.VoloAttrito OrElse _
                    ri.cm2_da.DatiTraiettorie.Traiettoria(itr_tmax).Evento(i).Moto1 = MideVan.GeoCadutaMassi3D.TipoMoto.VoloPuro) Then
                    If (lc = "en") Then
                        cel.Inserisci("flying")
                    Else
                        cel.Inserisci("volo")
                    End If
                ElseIf (ri.cm2_da.DatiTraiettorie.Traiettoria(itr_tmax).Evento(i).Moto1 = MideVan.GeoCadutaMassi3D.TipoMoto.Attrito) Then
                    If (lc = "en") Then
                        cel.Inserisci("friction")
                    Else
                        cel.Inserisci("attrito")
                    End If
                Else
                    cel.Inserisci(" - ")
                End If
                cel = New RelTabCella(row)
                Dim vx, vy, vt As Double
                ' Only Velocita1 is read, the value the notes row describes as output speed.
                vx = ri.cm2_da.DatiTraiettorie.Traiettoria(itr_tmax).Evento(i).Velocita1.u
                vy = ri.cm2_da.DatiTraiettorie.Traiettoria(itr_tmax).Evento(i).Velocita1.v
                ' vt is the velocity modulus and is written first. The component lines follow,
                ' each on its own line inside the same cell.
                vt = ri.cm2_da.DatiTraiettorie.Traiettoria(itr_tmax).Evento(i).Velocita1.Modulo
                cel.Inserisci(vt, UMisGrandezza.Velocita, umsis, UMis.OpzTesto.Predefinito.OpzioniNumero)
                cel.ACapo()
                cel.Inserisci("x: ") : cel.Inserisci(vx, UMisGrandezza.Velocita, umsis, UMis.OpzTesto.Predefinito.OpzioniNumero) : cel.ACapo()
                cel.Inserisci("y: ") : cel.Inserisci(vy, UMisGrandezza.Velocita, umsis, UMis.OpzTesto.Predefinito.OpzioniNumero) : cel.ACapo()
                cel.Inserisci("z: ") : cel.Inserisci(ri.cm2_da.DatiTraiettorie.Traiettoria(itr_tmax).Evento(i).Velocita1.w, UMisGrandezza.Velocita, umsis, UMis.OpzTesto.Predefinito.OpzioniNumero)

                cel = New RelTabCella(row)
                ' The energy before the event is printed for every event, the first one included.
                cel.Inserisci(ri.cm2_da.DatiTraiettorie.Traiettoria(itr_tmax).Evento(i).EnergiaTr0, UMisGrandezza.Energia, umsis, UMis.OpzTesto.Predefinito.OpzioniNumero)
                cel = New RelTabCella(row)
                ' The energy after the event and the dissipated energy are written only from the
                ' second event on. The dissipated value is EnergiaTr0 minus EnergiaTr1, so 50
                ' before and 30 after gives 20.
                If (i > 0) Then
                    cel.Inserisci(ri.cm2_da.DatiTraiettorie.Traiettoria(itr_tmax).Evento(i).EnergiaTr1, UMisGrandezza.Energia, umsis, UMis.OpzTesto.Predefinito.OpzioniNumero)
                Else
                    cel.Inserisci(" - ")
                End If
                cel = New RelTabCella(row)
                If (i > 0) Then
                    cel.Inserisci(ri.cm2_da.DatiTraiettorie.Traiettoria(itr_tmax).Evento(i).EnergiaTr0 - ri.cm2_da.DatiTraiettorie.Traiettoria(itr_tmax).Evento(i).EnergiaTr1, UMisGrandezza.Energia, umsis, UMis.OpzTesto.Predefinito.OpzioniNumero)
                Else
                    cel.Inserisci(" - ")
                End If
            Next

            ' note
            row = New RelTabRiga(tab)
            cel = New RelTabCella(row)
            ' The notes row is one cell spanning 10 columns, one for each header cell above: n.,
            ' Xr/Yr/Zr/dZr, t.sup., d.sup., t, t.m., Vu, E.c.p., E.c.d. and E.di. If a column is
            ' added or removed, this span must change with it.
            cel.StileCrea() : cel.Stile.SfoColore = Drawing.Color.LightGray : cel.IntervalloColonne = 10
            If (lc = "en") Then
                cel.Inserisci("n.= event index. ")
                cel.Inserisci("X= event's X coordinate. ")
                cel.Inserisci("Z= event's Z coordinate. ")
                cel.Inserisci("dZ= fall height from the previous event. ")
                cel.Inserisci("t.sup.= type of material on which the event takes place. ")
                cel.Inserisci("d.sup.= description of the material on which the event takes place. ")
                cel.Inserisci("t= the moment the event takes place. ")
                cel.Inserisci("t.m.= type of movement after the event. ")
                cel.Inserisci("Vu= output speed. ")
                cel.Inserisci("E.c.p.= translational kinetic energy before the impact. ")
                cel.Inserisci("E.c.d.= translational kinetic energy after the impact. ")
                cel.Inserisci("E.di.= energy dissipated in the impact.")
            Else
                cel.Inserisci("n.= indice dell'evento. ")
                cel.Inserisci("X= coordinata X dell'evento. ")
                cel.Inserisci("Z= coordinata Z dell'evento. ")
                cel.Inserisci("dZ= altezza di caduta dell'evento precedente. ")
                cel.Inserisci("t.sup.= tipo di materiale su cui avviene l'evento. ")
                cel.Inserisci("d.sup.= descrizione del materiale su cui avviene l'evento. ")
                cel.Inserisci("t= istante in cui avviene l'evento. ")
                cel.Inserisci("t.m.= tipo moto successivo all'evento. ")
                cel.Inserisci("Vu= velocità di uscita. ")
                cel.Inserisci("E.c.p.= energia cinetica traslazionale prima dell'impatto. ")
                cel.Inserisci("E.c.d.= energia cinetica traslazionale dopo l'impatto. ")
                cel.Inserisci("E.di.= energia dissipata nell'impatto.")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Renders the path with index itr_tmax into a temporary JPEG through
    ''' ImmaginiGlob.img_salva_tra_ and inserts it with a caption, set between paragraphs. rel_crea
    ''' hands this routine to rel_calc_traiettoria_max as an AddImgType3.
    ''' </summary>
    Private Sub rel_calc_traiettoria_max_img(ByVal db As DBGeoMassi, _
                                             ByVal ri As DBRisultati, _
                                             ByVal itr_tmax As Integer, _
                                             ByVal umcon As UMisConvenzioni, _
                                             ByVal umsis As UMisSistema, _
                                             ByVal lc As String, _
                                             ByVal rel As RelRelazione)

        Dim ift As String
        Dim img As RelEImmagine
        Dim opz As UMis.OpzTesto
        opz = UMis.OpzTesto.Predefinito

        ' The whole image block depends on b14, independent of b6, which gates the caller.
        If (rel_par_b14_()) Then
            ' A blank paragraph separates the image block from the heading above.
            Dim par As New RelEParagrafo(rel)
            par.Inserisci(String.Empty)

            par = New RelEParagrafo(rel)
            If (lc = "en") Then
                par.Inserisci("Detail of the results for the path that reaches the largest distance (measured on the horizontal plane):")
            Else
                par.Inserisci("Dettaglio dei risultati per la traiettoria che raggiunge la maggior distanza dall'origine (misurata sul piano orizzontale):")
            End If

            ' One paragraph is opened before the image element, and a second after it only when
            ' the image is added, so the picture sits between text blocks.
            par = New RelEParagrafo(rel)
            ' GetTempFileName creates an empty file and returns its path. img_salva_tra_ writes
            ' the JPEG there, and the image element is added only when it reports success.
            ift = IO.Path.GetTempFileName()
            ' GetTempFileName returns a .tmp name. The format is given separately as
            ' RelImgFormato.Jpeg, not taken from the extension.
            If (ImmaginiGlob.img_salva_tra_(ri, ift, itr_tmax, umcon, umsis, lc, rel_par_i4_(), Drawing.Imaging.ImageFormat.Jpeg)) Then
                ' Absolute size from d0 and d1, converted to Single for the element.
                img = New RelEImmagine(ift, RelImmagine.RelImgFormato.Jpeg, RelStileImm.RelDimImmagine.DimensAssoluta, Convert.ToSingle(rel_par_d0_()), Convert.ToSingle(rel_par_d1_()), rel)
                If (lc = "en") Then
                    img.DidInserisci("Longest path")
                Else
                    img.DidInserisci("Percorso della traiettoria più lunga")
                End If
                par = New RelEParagrafo(rel)
            Else
                ' On failure the temporary file is deleted and any exception from the delete is
                ' ignored, so the report simply has no picture. On success the file stays in
                ' place, because the image element was built from its path.
                Try
                    IO.File.Delete(ift)
                Catch
                End Try
            End If

        End If
    End Sub

    ' calcoli traiettorie
    Private Sub rel_calc_traiettorie(ByVal db As DBGeoMassi, _
                                     ByVal ri As DBRisultati, _
                                     ByVal umcon As UMisConvenzioni, _
                                     ByVal umsis As UMisSistema, _
                                     ByVal rel As RelRelazione, _
                                     ByVal lc As String, _
                                     ByVal traiettorie_img As AddImgType2)
        Dim opz As UMis.OpzTesto
        opz = UMis.OpzTesto.Predefinito

        If Not ri.cm2_da Is Nothing Then
            ' Without path data, nothing is written, not even the image.
            If (ri.cm2_da.DatiTraiettorie Is Nothing) Then Return

            'immagine traiettorie max
            If (Not traiettorie_img Is Nothing) Then traiettorie_img(db, ri, umcon, umsis, lc, rel)

            'tabella traiettoria - dati base
            If (rel_par_b30_()) Then
                ' The path table depends on b30, while the image above is drawn whenever a
                ' callback is given.
                Dim par As RelEParagrafo
                par = New RelEParagrafo(rel)
                If (lc = "en") Then
                    par.Inserisci("The following table shows the main results for all calculated paths.")
                Else
                    par.Inserisci("Nella seguente tabella si riportano i dati principali per tutte le traiettorie calcolate.")
                End If

                Dim tab As RelETabella
                Dim row As RelTabRiga
                Dim cel As RelTabCella

                ' Five header cells: path number, event count, time, XY distance and stop type.
                ' The notes row spans the same five.
                tab = New RelETabella(rel)
                row = New RelTabRiga(tab)
                cel = New RelTabCella(row)
                cel.StileCrea() : cel.Stile.SfoColore = Drawing.Color.LightGray
                cel.Inserisci("n.tr.")
                cel = New RelTabCella(row)
                cel.StileCrea() : cel.Stile.SfoColore = Drawing.Color.LightGray
                cel.Inserisci("n.e.")
                cel = New RelTabCella(row)
                cel.StileCrea() : cel.Stile.SfoColore = Drawing.Color.LightGray
                cel.Inserisci("t ")
                cel.Inserisci(UMisGrandezza.Tempo, umsis, opz.OpzioniSimbolo)
                cel = New RelTabCella(row)
                cel.StileCrea() : cel.Stile.SfoColore = Drawing.Color.LightGray
                cel.Inserisci("dxy ")
                cel.Inserisci(UMisGrandezza.Lunghezza, umsis, opz.OpzioniSimbolo)
                cel = New RelTabCella(row)
                cel.StileCrea() : cel.Stile.SfoColore = Drawing.Color.LightGray
                cel.Inserisci("t.a.")

                ' One row for every calculated path, in result order, numbered from 1.
                For i As Integer = 0 To ri.cm2_da.DatiTraiettorie.NumeroTraiettorie - 1
                    row = New RelTabRiga(tab)
                    cel = New RelTabCella(row) : cel.Inserisci((i + 1).ToString)

                    ' The event count is written with a plain ToString, without a unit.
                    cel = New RelTabCella(row) : cel.Inserisci(ri.cm2_da.DatiTraiettorie.Traiettoria(i).NumeroEventi.ToString)

                    ' Total time is read from cm2_da.TempoTraiettoria(i), not computed from the
                    ' events.
                    cel = New RelTabCella(row) : cel.Inserisci(ri.cm2_da.TempoTraiettoria(i), UMisGrandezza.Tempo, umsis, opz.OpzioniNumero)

                    cel = New RelTabCella(row)
                    ' A path with zero or one event has no displacement and prints 0. Otherwise
                    ' dxy is the straight distance on the XY plane between the first and last
                    ' event, ignoring z. From (0, 0) to (30, 40) it gives 50.
                    If (ri.cm2_da.DatiTraiettorie.Traiettoria(i).NumeroEventi <= 1) Then
                        cel.Inserisci("0")
                    Else
                        Dim x0, y0, x1, y1 As Double
                        x0 = ri.cm2_da.DatiTraiettorie.Traiettoria(i).Evento(0).Punto.x
                        y0 = ri.cm2_da.DatiTraiettorie.Traiettoria(i).Evento(0).Punto.y
                        x1 = ri.cm2_da.DatiTraiettorie.Traiettoria(i).Evento(ri.cm2_da.DatiTraiettorie.Traiettoria(i).NumeroEventi - 1).Punto.x
                        y1 = ri.cm2_da.DatiTraiettorie.Traiettoria(i).Evento(ri.cm2_da.DatiTraiettorie.Traiettoria(i).NumeroEventi - 1).Punto.y
                        ' G2d.DistanzaPuntoPunto takes two G2dPunto built from the x and y of the
                        ' first and last events.
                        cel.Inserisci(G2d.DistanzaPuntoPunto(New G2dPunto(x0, y0), New G2dPunto(x1, y1)), UMisGrandezza.Lunghezza, umsis, opz.OpzioniNumero)
                    End If

                    ' The stop type comes from the library text for the language code and is
                    ' upper-cased by testo_arresto_.
                    cel = New RelTabCella(row) : cel.Inserisci(testo_arresto_(ri.cm2_da.DatiTraiettorie.Traiettoria(i).Arresto, lc))
                Next

                'note
                row = New RelTabRiga(tab)
                ' This cell spans the 5 header columns n.tr., n.e., t, dxy and t.a. Keep the span
                ' equal to the header count if columns change.
                cel = New RelTabCella(row) : cel.StileCrea() : cel.Stile.SfoColore = Drawing.Color.LightGray : cel.IntervalloColonne = 5
                If (lc = "en") Then
                    cel.Inserisci("n.tr.= path index. ")
                    cel.Inserisci("n.e.= number of events. ")
                    cel.Inserisci("t = total fall time. ")
                    cel.Inserisci("dxy = distance from detachment niche (projected on XY plane). ")
                    cel.Inserisci("t.a. = stop type.")
                Else
                    cel.Inserisci("n.tr.= indice della traiettoria. ")
                    cel.Inserisci("n.e.= numero di eventi. ")
                    cel.Inserisci("t = tempo totale di caduta. ")
                    cel.Inserisci("dxy = distanza dal punto di distacco (proiettata sul piano XY). ")
                    cel.Inserisci("t.a. = tipo di arresto.")
                End If
            End If
        End If
    End Sub

    ' calcoli barriere
    Private Sub rel_calc_barriere(ByVal db As DBGeoMassi, _
                                  ByVal ri As DBRisultati, _
                                  ByVal umcon As UMisConvenzioni, _
                                  ByVal umsis As UMisSistema, _
                                  ByVal rel As RelRelazione, _
                                  ByVal lc As String, _
                                  ByVal barriere_img As AddImgType3)
        Dim opz As UMis.OpzTesto
        opz = UMis.OpzTesto.Predefinito

        If Not ri.cm2_da Is Nothing Then
            ' Without barrier results the method returns before writing anything under the
            ' heading.
            If (ri.cm2_da.DatiBarriere Is Nothing) Then Return
            ' Even when barrier results exist, nothing is written if no barrier is active. The
            ' caller has already added the heading by then.
            If (db.ba3_numero_attive_() <= 0) Then Return

            Dim par As RelEParagrafo
            par = New RelEParagrafo(rel) : par.Inserisci(String.Empty)

            par = New RelEParagrafo(rel)
            If (lc = "en") Then
                par.Inserisci("The analysis of all impacts with the barriers is reported, and the maximum impact energies is listed for each barrier:")
            Else
                par.Inserisci("Si riporta l'analisi di tutte le collisioni con le barriere e si elencano le massime energie di impatto per ogni barriera:")
            End If

            ' One options object serves the summary and every per-module call, so language, units
            ' and image size stay the same throughout the section.
            Dim opzr As New GeoCadutaMassi3DRelazione.OpzRelazione(rel)
            ' CodiceLingua receives lc after the language override, so text written by the library
            ' matches the language of this module.
            opzr.CodiceLingua = lc
            opzr.UMConvenzioni = umcon
            opzr.UMSistema = umsis
            ' The same i4 size serves the longest-path image and every library call in the result
            ' sections.
            opzr.PixelImmagini = rel_par_i4_()
            ' The summary for all barriers comes before the per-module details.
            GeoCadutaMassi3DRelazione.RelazioneStatisticaBarriere(opzr, ri.cm2_da)

            par = New RelEParagrafo(rel)
            If (lc = "en") Then
                par.Inserisci("Following is a detailed analysis of each barrier module on which impacts have occurred:")
            Else
                par.Inserisci("Segue l'analisi dettagliata per ciascun modulo delle barriere su cui si sono verificati impatti:")
            End If


            Dim fsb As GeoCadutaMassi3D.FsBarriere
            Dim nb, nm As Integer
            ' NumeroBarriere counts result entries. The mapping below treats them as modules
            ' across all barriers, not as db barriers.
            For i As Integer = 0 To ri.cm2_da.DatiBarriere.NumeroBarriere - 1
                ' Only modules with at least one recorded collision get a heading, statistics, an
                ' image and a verification.
                If (ri.cm2_da.DatiBarriere.NumCo(i) > 0) Then
                    par = New RelEParagrafo(rel) : par.Inserisci(String.Empty)
                    ' The result index i counts barrier modules across all barriers.
                    ' ba3_modulo_da_indice turns it into the barrier nb and the module nm. The
                    ' heading shows both as 1-based numbers, so nb = 0 and nm = 2 print "Barrier
                    ' 1, module 3".
                    db.ba3_modulo_da_indice(i, nb, nm)
                    par = New RelEParagrafo(rel)
                    ' The name is looked up by nb, so every module of one barrier shows the same
                    ' barrier name.
                    If (String.IsNullOrEmpty(db.ba3_nome_barriera_(nb))) Then
                        If (lc = "en") Then
                            par.Inserisci(String.Format("Barrier {0}, module {1}", nb + 1, nm + 1), New RelStileTes(False, True))
                        Else
                            par.Inserisci(String.Format("Barriera {0}, modulo {1}", nb + 1, nm + 1), New RelStileTes(False, True))
                        End If
                    Else
                        If (lc = "en") Then
                            par.Inserisci(String.Format("{0}, module {1}", db.ba3_nome_barriera_(nb), nm + 1), New RelStileTes(False, True))
                        Else
                            par.Inserisci(String.Format("{0}, modulo {1}", db.ba3_nome_barriera_(nb), nm + 1), New RelStileTes(False, True))
                        End If
                    End If
                    ' Per module, the order is statistics, then the optional image, then the
                    ' verification.
                    GeoCadutaMassi3DRelazione.RelazioneStatisticaBarriera(opzr, ri.cm2_da, i)

                    ' The callback receives the module index i, not the barrier index nb.
                    If (Not barriere_img Is Nothing) Then barriere_img(db, ri, i, umcon, umsis, lc, rel)

                    ' Verification is set per barrier, so nb is used here, not the module index. A
                    ' new FsBarriere is built for every module and filled from the barrier's
                    ' ba2_ifs setting before the check.
                    If (db.ba2_veri(nb) <> VerificaBarriera.Nessuna) Then
                        fsb = New GeoCadutaMassi3D.FsBarriere
                        ImpostaOpzioniBarriere(db, db.ba2_ifs(nb), fsb)
                        GeoCadutaMassi3DRelazione.RelazioneVerificaBarriera(opzr, ri.cm2_da, i, fsb)
                    End If

                End If
            Next

        End If
    End Sub

    ' calcoli sezioni
    Private Sub rel_calc_sezioni(ByVal db As DBGeoMassi, _
                                 ByVal ri As DBRisultati, _
                                 ByVal umcon As UMisConvenzioni, _
                                 ByVal umsis As UMisSistema, _
                                 ByVal rel As RelRelazione, _
                                 ByVal lc As String, _
                                 ByVal sezioni_img As AddImgType3)
        Dim opz As UMis.OpzTesto
        opz = UMis.OpzTesto.Predefinito

        If Not ri.cm2_da Is Nothing Then
            If (ri.cm2_da.DatiSezioni Is Nothing) Then Return
            ' With no defined section, nothing is written, even when section results exist.
            If (db.sc2_nro <= 0) Then Return

            Dim par As RelEParagrafo
            ' A blank paragraph, then a fixed description of what a sampling section is.
            par = New RelEParagrafo(rel) : par.Inserisci(String.Empty)
            par = New RelEParagrafo(rel)
            If (lc = "en") Then
                par.Inserisci("Sampling sections are infinitely wide vertical planes, whose position is defined by their intersection with the horizontal plane. ")
                par.Inserisci("The intersection is in turn defined by two points.")
            Else
                par.Inserisci("Le sezioni sono piani verticali infinitamente estesi, la cui posizione è definita dalla loro traccia sul piano orizzontale. ")
                par.Inserisci("La traccia a sua volta è definita da due coppie di punti per cui deve passare la retta.")
            End If

            Dim tab As RelETabella
            Dim row As RelTabRiga
            Dim cel As RelTabCella

            ' Five header cells: the section name and the two trace points x0, y0 and x1, y1, each
            ' with the length symbol.
            tab = New RelETabella(rel)
            row = New RelTabRiga(tab)
            cel = New RelTabCella(row)
            cel.StileCrea() : cel.Stile.SfoColore = Drawing.Color.LightGray
            cel.Inserisci("sezione")
            cel = New RelTabCella(row)
            cel.StileCrea() : cel.Stile.SfoColore = Drawing.Color.LightGray
            cel.Inserisci("x") : cel.Inserisci("0", RelStileTes.RelPosTesto.PedeSimbolo)
            cel.Inserisci(UMisGrandezza.Lunghezza, umsis, opz.OpzioniSimbolo)
            cel = New RelTabCella(row)
            cel.StileCrea() : cel.Stile.SfoColore = Drawing.Color.LightGray
            cel.Inserisci("y") : cel.Inserisci("0", RelStileTes.RelPosTesto.PedeSimbolo)
            cel.Inserisci(UMisGrandezza.Lunghezza, umsis, opz.OpzioniSimbolo)
            cel = New RelTabCella(row)
            cel.StileCrea() : cel.Stile.SfoColore = Drawing.Color.LightGray
            cel.Inserisci("x") : cel.Inserisci("1", RelStileTes.RelPosTesto.PedeSimbolo)
            cel.Inserisci(UMisGrandezza.Lunghezza, umsis, opz.OpzioniSimbolo)
            cel = New RelTabCella(row)
            cel.StileCrea() : cel.Stile.SfoColore = Drawing.Color.LightGray
            cel.Inserisci("y") : cel.Inserisci("1", RelStileTes.RelPosTesto.PedeSimbolo)
            cel.Inserisci(UMisGrandezza.Lunghezza, umsis, opz.OpzioniSimbolo)

            ' Every defined section is listed in the table, whether hit or not. Only sections with
            ' NumTr > 0 get the detailed block further down.
            For i As Integer = 0 To db.sc2_nro - 1
                ' Rows follow db order, and unnamed sections get "Section" or "Sezione" with the
                ' 1-based index.
                row = New RelTabRiga(tab)
                cel = New RelTabCella(row)
                If (String.IsNullOrEmpty(db.sc2_desc(i))) Then
                    If (lc = "en") Then
                        cel.Inserisci(String.Format("Section {0}", i + 1))
                    Else
                        cel.Inserisci(String.Format("Sezione {0}", i + 1))
                    End If
                Else
                    cel.Inserisci(db.sc2_desc(i))
                End If
                cel = New RelTabCella(row)
                cel.Inserisci(db.sc2_x0(i), UMisGrandezza.Lunghezza, umsis, opz.OpzioniNumero)
                cel = New RelTabCella(row)
                cel.Inserisci(db.sc2_y0(i), UMisGrandezza.Lunghezza, umsis, opz.OpzioniNumero)
                cel = New RelTabCella(row)
                cel.Inserisci(db.sc2_x1(i), UMisGrandezza.Lunghezza, umsis, opz.OpzioniNumero)
                cel = New RelTabCella(row)
                cel.Inserisci(db.sc2_y1(i), UMisGrandezza.Lunghezza, umsis, opz.OpzioniNumero)
            Next

            par = New RelEParagrafo(rel) : par.Inserisci(String.Empty)
            par = New RelEParagrafo(rel)
            If (lc = "en") Then
                par.Inserisci("The highest measured values for each section are reported.")
            Else
                par.Inserisci("Si riportano i valori massimi misurati per ciascuna sezione.")
            End If

            ' A fresh options object set up the same way as in rel_calc_barriere, used for the
            ' summary and every per-section call.
            Dim opzr As New GeoCadutaMassi3DRelazione.OpzRelazione(rel)
            opzr.CodiceLingua = lc
            opzr.UMConvenzioni = umcon
            opzr.UMSistema = umsis
            opzr.PixelImmagini = rel_par_i4_()
            GeoCadutaMassi3DRelazione.RelazioneStatisticaSezioni(opzr, ri.cm2_da)

            par = New RelEParagrafo(rel) : par.Inserisci(String.Empty)
            par = New RelEParagrafo(rel)
            If (lc = "en") Then
                par.Inserisci("Following is a detailed analysis for each section on which events were recorded:")
            Else
                par.Inserisci("Segue l'analisi dettagliata per ciascuna sezione su cui sono stati misurati eventi:")
            End If
            For i As Integer = 0 To ri.cm2_da.DatiSezioni.NumeroSezioni - 1
                ' Sections that no path crossed are skipped in the detailed part.
                If (ri.cm2_da.DatiSezioni.Sezione(i).NumTr <= 0) Then Continue For
                par = New RelEParagrafo(rel) : par.Inserisci(String.Empty)

                par = New RelEParagrafo(rel)
                ' The result section index is used to read db.sc2_desc, so result section i must
                ' be db section i.
                If (String.IsNullOrEmpty(db.sc2_desc(i))) Then
                    If (lc = "en") Then
                        par.Inserisci(String.Format("Section {0}", i + 1), New RelStileTes(False, True))
                    Else
                        par.Inserisci(String.Format("Sezione {0}", i + 1), New RelStileTes(False, True))
                    End If
                Else
                    par.Inserisci(db.sc2_desc(i), New RelStileTes(False, True))
                End If
                ' Here statistics come before the optional image, unlike the longest-path
                ' subsection, where the image comes before the table.
                GeoCadutaMassi3DRelazione.RelazioneStatisticaSezione(opzr, ri.cm2_da, i)
                If (Not sezioni_img Is Nothing) Then sezioni_img(db, ri, i, umcon, umsis, lc, rel)
            Next
        End If
    End Sub

    ' impatti su terreni
    Private Sub rel_calc_terreni(ByVal db As DBGeoMassi, _
                                 ByVal ri As DBRisultati, _
                                 ByVal umcon As UMisConvenzioni, _
                                 ByVal umsis As UMisSistema, _
                                 ByVal rel As RelRelazione, _
                                 ByVal lc As String)
        Dim opz As UMis.OpzTesto
        opz = UMis.OpzTesto.Predefinito

        If Not ri.cm2_da Is Nothing Then
            ' Without triangle data, nothing is written beneath the heading.
            If (ri.cm2_da.DatiTriangoli Is Nothing) Then Return
            Dim par As RelEParagrafo
            par = New RelEParagrafo(rel) : par.Inserisci(String.Empty)
            par = New RelEParagrafo(rel)
            If (lc = "en") Then
                par.Inserisci("The maximum values recorded for each terrain type are reported.")
            Else
                par.Inserisci("Si riportano i valori massimi misurati per ciascuna tipologia di terreno.")
            End If

            ' Set up the same way as in the barrier and section routines: language, units and
            ' image size.
            Dim opzr As New GeoCadutaMassi3DRelazione.OpzRelazione(rel)
            opzr.CodiceLingua = lc
            opzr.UMConvenzioni = umcon
            opzr.UMSistema = umsis
            opzr.PixelImmagini = rel_par_i4_()
            ' Here the list argument is Nothing. rel_calc_impatti passes its filtered list of
            ' embankment terrains in the same position.
            GeoCadutaMassi3DRelazione.RelazioneStatisticaGruppiTerreno(opzr, ri.cm2_da, Nothing)

            par = New RelEParagrafo(rel) : par.Inserisci(String.Empty)
            par = New RelEParagrafo(rel)
            If (lc = "en") Then
                par.Inserisci("Following is a detailed analysis for each terrain type on which events were recorded:")
            Else
                par.Inserisci("Segue l'analisi dettagliata per ciascun tipo di terreno su cui sono stati misurati eventi:")
            End If
            For i As Integer = 0 To ri.cm2_da.DatiTriangoli.NumeroGruppiTerreno - 1
                ' Groups with no recorded path get no detailed block.
                If (ri.cm2_da.DatiTriangoli.GruppoTerreno(i).NumTr <= 0) Then Continue For
                par = New RelEParagrafo(rel) : par.Inserisci(String.Empty)

                par = New RelEParagrafo(rel)
                ' Terrain group i is named from db.te2_desc(i), so the group order must follow the
                ' terrain order. An empty description becomes "Terrain type" with the 1-based
                ' index.
                If (String.IsNullOrEmpty(db.te2_desc(i))) Then
                    If (lc = "en") Then
                        par.Inserisci(String.Format("Terrain type {0}", i + 1), New RelStileTes(False, True))
                    Else
                        par.Inserisci(String.Format("Tipo terreno {0}", i + 1), New RelStileTes(False, True))
                    End If
                Else
                    par.Inserisci(db.te2_desc(i), New RelStileTes(False, True))
                End If
                ' Each group's statistics follow its heading. This subsection has no image
                ' callback.
                GeoCadutaMassi3DRelazione.RelazioneStatisticaGruppoTerreno(opzr, ri.cm2_da, i)
            Next
        End If
    End Sub

    ' impatti su rilevati
    Private Sub rel_calc_impatti(ByVal db As DBGeoMassi, _
                                 ByVal ri As DBRisultati, _
                                 ByVal umcon As UMisConvenzioni, _
                                 ByVal umsis As UMisSistema, _
                                 ByVal rel As RelRelazione, _
                                 ByVal lc As String)
        Dim opz As UMis.OpzTesto
        opz = UMis.OpzTesto.Predefinito

        If Not ri.cm2_da Is Nothing Then
            ' Without triangle data nothing is written, not even the warning paragraph.
            If (ri.cm2_da.DatiTriangoli Is Nothing) Then Return
            Dim lita As List(Of Integer)
            ' The removals below act on this copy only.
            lita = New List(Of Integer)(db.te3_lista_terreni_da_rilevati_())
            Dim i As Integer = 0
            ' This loop drops embankment terrains that no path touched. i advances only when an
            ' item is kept, because RemoveAt shifts the next item into position i. [2, 5, 7] with
            ' terrain 5 untouched becomes [2, 7].
            While (i < lita.Count)
                ' GruppoTerreno is indexed by the terrain index lita(i), so result groups are
                ' taken to follow terrain order here as well.
                If (ri.cm2_da.DatiTriangoli.GruppoTerreno(lita(i)).NumTr <= 0) Then lita.RemoveAt(i) Else i += 1
            End While
            Dim par As RelEParagrafo
            ' When no embankment terrain was touched, only the warning paragraph is written and
            ' the method returns before any statistics.
            If (lita.Count <= 0) Then
                par = New RelEParagrafo(rel)
                If (lc = "en") Then
                    par.Inserisci("Embankments' terrain is not applied to the slope profile!") : Return
                Else
                    par.Inserisci("I terreni dei rilevati non sono applicati al profilo del pendio!") : Return
                End If
            End If
            par = New RelEParagrafo(rel) : par.Inserisci(String.Empty)
            par = New RelEParagrafo(rel)
            If (lc = "en") Then
                par.Inserisci("The impact analysis on terrain types typologies used in embankments is reported.")
            Else
                par.Inserisci("Si riporta l'analisi degli impatti sulle tipologie di terreno utilizzate nei rilevati.")
            End If

            Dim opzr As New GeoCadutaMassi3DRelazione.OpzRelazione(rel)
            opzr.CodiceLingua = lc
            opzr.UMConvenzioni = umcon
            opzr.UMSistema = umsis
            opzr.PixelImmagini = rel_par_i4_()
            ' The filtered lita is passed, so the summary covers only embankment terrains that
            ' some path hit.
            GeoCadutaMassi3DRelazione.RelazioneStatisticaGruppiTerreno(opzr, ri.cm2_da, lita)

            par = New RelEParagrafo(rel) : par.Inserisci(String.Empty)

            ' dati da rilevati
            Dim fsi As GeoCadutaMassi3D.FsImpatti
            Dim dkt As GeoImpattiMassi.DatiKarTerreno
            Dim dkc As GeoImpattiMassi.DatiKarCls
            Dim ber As GeoImpattiMassi.DatiBerezanTerreno
            Dim dyt As GeoImpattiMassi.DatiYoungTerreno
            Dim dyr As GeoImpattiMassi.DatiYoungRoccia
            Dim dyc As GeoImpattiMassi.DatiYoungCls

            ' The impact options and the six material models are built once from db, each with its
            ' own Attivo flag. They are shared by every terrain in the loop below.
            fsi = New GeoCadutaMassi3D.FsImpatti() : ImpostaOpzioniImpatti(db, fsi)
            ' Each model's Attivo flag is set after construction from its matching mcat field.
            ' Every model goes to each verification call, active or not.
            dkt = New GeoImpattiMassi.DatiKarTerreno(db.rp2_dkt_n, db.rp2_dkt_y, db.rp2_dkt_e, db.rp2_dkt_es) : dkt.Attivo = db.rp2_dkt_mcat
            dkc = New GeoImpattiMassi.DatiKarCls(db.rp2_dkc_n, db.rp2_dkc_y, db.rp2_dkc_e, db.rp2_dkc_es) : dkc.Attivo = db.rp2_dkc_mcat
            ber = New GeoImpattiMassi.DatiBerezanTerreno(db.rp2_dbt_csi, db.rp2_dbt_gam) : ber.Attivo = db.rp2_dbt_mcat
            dyt = New GeoImpattiMassi.DatiYoungTerreno(db.rp2_dyt_ks) : dyt.Attivo = db.rp2_dyt_mcat
            dyr = New GeoImpattiMassi.DatiYoungRoccia(db.rp2_dyr_qc, db.rp2_dyr_kq) : dyr.Attivo = db.rp2_dyr_mcat
            dyc = New GeoImpattiMassi.DatiYoungCls(db.rp2_dyc_carm, db.rp2_dyc_fc, db.rp2_dyc_b, db.rp2_dyc_tc, db.rp2_dyc_kd) : dyc.Attivo = db.rp2_dyc_mcat

            par = New RelEParagrafo(rel)
            If (lc = "en") Then
                par.Inserisci("Following is a detailed analysis for each terrain type on which events were recorded:")
            Else
                par.Inserisci("Segue l'analisi dettagliata per ciascun tipo di terreno su cui sono stati misurati eventi:")
            End If
            ' i is the same variable as in the filtering loop and restarts at 0 here.
            For i = 0 To lita.Count - 1
                ' Each terrain block is a blank paragraph, a heading naming the terrain, then the
                ' library's verification output.
                par = New RelEParagrafo(rel) : par.Inserisci(String.Empty)

                par = New RelEParagrafo(rel)
                Dim des As String
                ' The description is read by terrain index lita(i), not by position in the loop.
                des = db.te2_desc(lita(i))
                If (String.IsNullOrEmpty(des)) Then
                    If (lc = "en") Then
                        ' Unnamed terrains use their 1-based terrain index, not their position in
                        ' lita. Terrain index 4 prints "Terrain type 5".
                        des = String.Format("Terrain type {0}", lita(i) + 1)
                    Else
                        des = String.Format("Tipo terreno {0}", lita(i) + 1)
                    End If
                End If
                If (lc = "en") Then
                    par.Inserisci("Analysis of impacts - ")
                Else
                    par.Inserisci("Analisi impatti - ")
                End If
                par.Inserisci(des)

                ' Each call covers one terrain of lita, using the models built above.
                GeoCadutaMassi3DRelazione.RelazioneVerificaImpatti(opzr, ri.cm2_da, lita(i), _
                                                                   fsi, dkt, dkc, ber, dyt, dyr, dyc)
            Next
        End If
    End Sub


    ''' <summary>
    ''' Upper-cases the library's stop text for the language code cl. ToUpper follows the current
    ''' culture.
    ''' </summary>
    Friend Function testo_arresto_(ByVal ta As MideVan.GeoCadutaMassi3D.TipoArresto, _
                                   ByVal cl As String) As String
        ' Supplies the text of the stop-type column in the all-paths table.
        Return MideVan.GeoCadutaMassi3D.TestoArresto(ta, cl).ToUpper()
    End Function

End Module
