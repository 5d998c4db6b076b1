' Builds the "Structural elements" chapter of the calculation report as a level-2 title followed
' by optional level-3 subsections for the wall and footing, piles, shear key, tiebacks and
' constraints, and corbel. Each subsection appears only when its rel_cb_* report flag is set and,
' where one is tested, its ESG1_*_si or VINC1_Si presence flag is also true. Titles, paragraphs
' and images are constructed with the report object rl and never added to it in any other way, so
' the order in which they are built is the order the code produces them in. Drawings come from
' Img_Geometria or Img_Sezioni, which write an EMF into a temporary file that is then embedded. A
' single OpzioniDisegno instance is reset with the matching ImpostaDefault_* call before each
' drawing.
Partial Module Relazione

    ''' <summary>
    ''' Every caption is picked by lin_txt_ from its Italian, English and French variants using lc.
    ''' Numeric values go through Inserisci with a UMisConvenzioni.Tipologia and con, so their units
    ''' follow the convention passed in. Angles, percentages and constraint values are appended as
    ''' plain text with fixed unit labels instead.
    ''' </summary>
    Public Sub Cap_Parti(ByVal rl As MideVan.RelRelazione, ByVal lc As String, ByVal con As MideVan.UMisConvenzioni)

        'impostazioni livello verso ridotto 
        Dim opz As New OpzioniDisegno
        ' Text option passed unchanged to every converted-value insertion below; it is set to the
        ' predefined option before first use.
        Dim t_con_lv As MideVan.UMis.OpzTesto

        Dim stp As New MideVan.RelStileTes
        stp.CarAltezza = 8

        ' Default paragraph style used for all the indented detail lines of piles, tiebacks and
        ' constraints.
        Dim sti As New MideVan.RelStileTes

        Dim sit As New MideVan.RelStileTes
        sit.Corsivo = True

        t_con_lv = MideVan.UMis.OpzTesto.Predefinito

        'record modificato per includere un'immagine
        Dim rt As MideVan.RelTesto

        'record titolo
        Dim rti As MideVan.RelETitolo
        Dim rtp As MideVan.RelEParagrafo

        ' Level 2 is the chapter heading; every subsection below uses level 3. The paragraph
        ' holding a single space acts as a spacer after a title.
        rti = New MideVan.RelETitolo(lin_txt_("- Elementi strutturali", "- Structural elements", "- Eléments de structure", lc), 2, rl)
        rtp = New MideVan.RelEParagrafo(rl)
        rtp.Inserisci(" ")

        '-----------------------------------------------------------
        '--- MURO ------------------------------------------------------
        '-----------------------------------------------------------
        If rel_cb_5 Then

            ' The French caption lacks the leading "- " that the Italian and English captions
            ' carry.
            rti = New MideVan.RelETitolo(lin_txt_("- Muro e fondazione", "- Wall and footing", "Voile et semelle de fondation", lc), 3, rl)
            rtp = New MideVan.RelEParagrafo(rl)
            rtp.Inserisci(" ")

            ' GetTempFileName creates an empty file and returns its path; the drawing routine then
            ' writes the image into that path.
            Dim nomefile As String = System.IO.Path.GetTempFileName
            'aggiunta disegno muro
            opz.ImpostaDefault_Muro()

            ' The drawing has to be finished before RelEImmagine is constructed, because the image
            ' object is built from the file at nomefile.
            Img_Geometria(nomefile, opz, lc)
            ' Width and height come from the first two doubles of global parameter block 1,
            ' converted to Single. Every image in this method uses the same pair, so all drawings
            ' share one frame size.
            Dim img0 As New MideVan.RelEImmagine(nomefile, MideVan.RelImmagine.RelImgFormato.EMF, MideVan.RelStileImm.RelDimImmagine.FixativoBase, CSng(g_dp.ParGlo(1).ParDouble(0)), CSng(g_dp.ParGlo(1).ParDouble(1)), rl)

            ' Section drawings are nested under the wall subsection, so they can only appear when
            ' rel_cb_5 is also set.
            If rel_cb_6 Then
                For i = 0 To se2_nro - 1

                    ' Only sections flagged as used produce output. For example, with se2_nro = 3
                    ' and only index 1 flagged, a single description line and one drawing are
                    ' emitted.
                    If co3_sezione_utilizzata_(i) = True Then

                        rtp = New MideVan.RelEParagrafo(rl)
                        rtp.Inserisci(" ")
                        rtp = New MideVan.RelEParagrafo(rl)
                        rtp.Inserisci(se2_descr(i) & ":")

                        nomefile = System.IO.Path.GetTempFileName
                        ' Each section gets its own temporary file, because nomefile is reassigned
                        ' before Img_Sezioni writes to it.
                        Img_Sezioni(nomefile, i)

                        rtp = New MideVan.RelEParagrafo(rl)
                        ' The "(front)" label goes above the section image and "(back)" below it,
                        ' both in 8-point text. This marks which face of the section sits at the
                        ' top and which at the bottom of the drawing.
                        rt = New MideVan.RelTesto(lin_txt_("(valle)", "(front)", "(face avant)", lc))
                        rt.StileCrea()
                        rt.Stile.CarAltezza = 8
                        rtp.Inserisci(rt)

                        ' img0 is reassigned only to construct the next image with rl; the earlier
                        ' wall drawing has already been placed.
                        img0 = New MideVan.RelEImmagine(nomefile, MideVan.RelImmagine.RelImgFormato.EMF, MideVan.RelStileImm.RelDimImmagine.FixativoBase, CSng(g_dp.ParGlo(1).ParDouble(0)), CSng(g_dp.ParGlo(1).ParDouble(1)), rl)

                        'aggiunto delle dimensioni delle sezioni
                        rtp = New MideVan.RelEParagrafo(rl)
                        rt = New MideVan.RelTesto(lin_txt_("(monte)", "(back)", "(face arrière)", lc))
                        rt.StileCrea()
                        rt.Stile.CarAltezza = 8
                        rtp.Inserisci(rt)


                    End If

                Next
            End If
        End If

        '-----------------------------------------------------------
        '--- PALI ------------------------------------------------------
        '-----------------------------------------------------------
        If rel_cb_7 AndAlso ESG1_pali_si Then

            ' This subsection appears only when piles exist in the model and the report flag for
            ' it is set.
            rti = New MideVan.RelETitolo(lin_txt_("- Pali", "- Piles", "- Pieux", lc), 3, rl)
            rtp = New MideVan.RelEParagrafo(rl)
            rtp.Inserisci(" ")

            Dim nomefile As String = System.IO.Path.GetTempFileName
            'aggiunta disegno muro
            opz.ImpostaDefault_Pali()
            ' The pile drawing needs string labels at text height 3, so the two global drawing
            ' options are saved here and then overridden.
            Dim altz As Double = opz_h_txt_str
            Dim etsb As Boolean = opz_etich_stringate
            ' Img_Geometria presumably reads these globals, so they must be set before the call.
            opz_etich_stringate = True
            opz_h_txt_str = 3
            Img_Geometria(nomefile, opz, lc)
            ' The saved values are restored straight after drawing, so that later drawings (shear
            ' key, tiebacks) use the user's original label settings.
            opz_etich_stringate = etsb
            opz_h_txt_str = altz


            Dim img0 As New MideVan.RelEImmagine(nomefile, MideVan.RelImmagine.RelImgFormato.EMF, MideVan.RelStileImm.RelDimImmagine.FixativoBase, CSng(g_dp.ParGlo(1).ParDouble(0)), CSng(g_dp.ParGlo(1).ParDouble(1)), rl)

            ' One block is written per pile row, numbered from 1. If ESG1_pali_num is 0, the
            ' subsection holds only the title and the drawing.
            For i = 0 To ESG1_pali_num - 1

                rtp = New MideVan.RelEParagrafo(rl)
                rtp.Inserisci(lin_txt_("Fila ", "Row ", "Ligne ", lc) & (i + 1).ToString & ":")

                rtp = New MideVan.RelEParagrafo(rl)
                rtp.Inserisci(vbTab & lin_txt_("- lunghezza = ", "- length = ", "- longueur = ", lc), sti)
                ' Length, spacing, start offset and foundation edge distance are all converted as
                ' "lunghezza" values through con.
                rtp.Inserisci(ESG1_pali_lung(i), MideVan.UMisConvenzioni.Tipologia.lunghezza, con, t_con_lv, sti)

                rtp = New MideVan.RelEParagrafo(rl)
                rtp.Inserisci(vbTab & lin_txt_("- interasse = ", "- spacing = ", "- espacement = ", lc), sti)
                rtp.Inserisci(ESG1_pali_dst_P(i), MideVan.UMisConvenzioni.Tipologia.lunghezza, con, t_con_lv, sti)

                rtp = New MideVan.RelEParagrafo(rl)
                rtp.Inserisci(vbTab & lin_txt_("- scostamento iniziale = ", "- start offset = ", "- décalage initial = ", lc), sti)
                rtp.Inserisci(ESG1_pali_scos(i), MideVan.UMisConvenzioni.Tipologia.lunghezza, con, t_con_lv, sti)

                rtp = New MideVan.RelEParagrafo(rl)
                rtp.Inserisci(vbTab & lin_txt_("- dist. bordo fondazione = ", "- foundation edge distance = ", "- distance du bord = ", lc), sti)
                rtp.Inserisci(ESG1_pali_dst_F(i), MideVan.UMisConvenzioni.Tipologia.lunghezza, con, t_con_lv, sti)

                rtp = New MideVan.RelEParagrafo(rl)
                ' The inclination is written as raw text in degrees with no unit conversion. For
                ' example, 10 becomes "10 °".
                rtp.Inserisci(vbTab & lin_txt_("- inclinazione = ", "- inclination angle = ", "- inclinaison = ", lc) & ESG1_pali_incl(i).ToString & " °", sti)

                rtp = New MideVan.RelEParagrafo(rl)
                ' The pile type value is passed through the two-argument lin_txt_ overload to
                ' obtain its caption in the language lc.
                rtp.Inserisci(vbTab & lin_txt_("- tipo  = ", "- type = ", "- type = ", lc) & lin_txt_(ESG1_pali_tipo(i), lc), sti)

                rtp = New MideVan.RelEParagrafo(rl)
                ' A pinned head (ESG1_pali_cern true) is reported as a hinge; any other value is
                ' reported as a fixed restraint.
                If ESG1_pali_cern(i) = True Then
                    rtp.Inserisci(vbTab & lin_txt_("- vincolo  = cerniera", "- constraint type = pinned", "- appui = charniére", lc), sti)
                Else
                    rtp.Inserisci(vbTab & lin_txt_("- vincolo  = incastro", "- constraint type = fixed", "- appui = encastré", lc), sti)
                End If

                ' Micropiles list the inner and outer tube diameters and the drilling diameter.
                ' Every other pile type lists concrete and reinforcement data instead.
                If ESG1_pali_tipo(i) = Tipo_Palo.micropalo Then

                    rtp = New MideVan.RelEParagrafo(rl)
                    rtp.Inserisci(vbTab & lin_txt_("- Ø interno micropalo = ", "- micropile inside Ø = ", "- interieur du tube Ø = ", lc), sti)
                    ' Diameters and reinforcement dimensions use the "becken" typology, so they
                    ' are converted separately from the "lunghezza" values above.
                    rtp.Inserisci(ESG1_pali_micro_dI(i), MideVan.UMisConvenzioni.Tipologia.becken, con, t_con_lv, sti)

                    rtp = New MideVan.RelEParagrafo(rl)
                    rtp.Inserisci(vbTab & lin_txt_("- Ø esterno micropalo = ", "- micropile outside Ø = ", "- extérieur du tube Ø = ", lc), sti)
                    rtp.Inserisci(ESG1_pali_micro_dE(i), MideVan.UMisConvenzioni.Tipologia.becken, con, t_con_lv, sti)

                    rtp = New MideVan.RelEParagrafo(rl)
                    rtp.Inserisci(vbTab & lin_txt_("- Ø perforazione = ", "- drilling Ø = ", "- diamètre de forage Ø = ", lc), sti)
                    rtp.Inserisci(ESG1_pali_micro_dB(i), MideVan.UMisConvenzioni.Tipologia.becken, con, t_con_lv, sti)

                Else

                    rtp = New MideVan.RelEParagrafo(rl)
                    rtp.Inserisci(vbTab & lin_txt_("- Ø calcestruzzo = ", "- cement grout Ø = ", "- mortier Ø = ", lc), sti)
                    rtp.Inserisci(ESG1_pali_cls_diam(i), MideVan.UMisConvenzioni.Tipologia.becken, con, t_con_lv, sti)

                    rtp = New MideVan.RelEParagrafo(rl)
                    rtp.Inserisci(vbTab & lin_txt_("- Ø barre = ", "- rebar Ø = ", "- barre Ø = ", lc), sti)
                    rtp.Inserisci(ESG1_pali_cls_bfi(i), MideVan.UMisConvenzioni.Tipologia.becken, con, t_con_lv, sti)

                    rtp = New MideVan.RelEParagrafo(rl)
                    ' The bar count is a plain integer appended as text, with no unit conversion.
                    rtp.Inserisci(vbTab & lin_txt_("- n° barre = ", "- n° rebars = ", "- nombre de barres = ", lc) & ESG1_pali_cls_bnu(i).ToString, sti)

                    rtp = New MideVan.RelEParagrafo(rl)
                    rtp.Inserisci(vbTab & lin_txt_("- copriferro = ", "- conc. cover = ", "- enrobage = ", lc), sti)
                    rtp.Inserisci(ESG1_pali_cls_bcf(i), MideVan.UMisConvenzioni.Tipologia.becken, con, t_con_lv, sti)

                    rtp = New MideVan.RelEParagrafo(rl)
                    rtp.Inserisci(vbTab & lin_txt_("- Ø staffe = ", "- stirrups Ø = ", "- Ø cadres = ", lc), sti)
                    rtp.Inserisci(ESG1_pali_cls_sfi(i), MideVan.UMisConvenzioni.Tipologia.becken, con, t_con_lv, sti)

                    rtp = New MideVan.RelEParagrafo(rl)
                    rtp.Inserisci(vbTab & lin_txt_("- passo staffe = ", "- stirrups spacing = ", "- espacement cadres = ", lc), sti)
                    rtp.Inserisci(ESG1_pali_cls_spa(i), MideVan.UMisConvenzioni.Tipologia.becken, con, t_con_lv, sti)

                End If

            Next

        End If

        '-----------------------------------------------------------
        '--- DENTE ------------------------------------------------------
        '-----------------------------------------------------------
        If rel_cb_8 AndAlso ESG1_dent_si Then

            ' The shear key subsection contains only its title and drawing, with no detail lines.
            rti = New MideVan.RelETitolo(lin_txt_("- Dente", "- Shear key", "- Bêche", lc), 3, rl)
            rtp = New MideVan.RelEParagrafo(rl)
            rtp.Inserisci(" ")

            Dim nomefile As String = System.IO.Path.GetTempFileName
            'aggiunta disegno muro
            opz.ImpostaDefault_Dente()
            ' opz was reset by ImpostaDefault_Dente just before, so settings left over from the
            ' wall or pile drawing do not carry into this one.
            Img_Geometria(nomefile, opz, lc)

            Dim img0 As New MideVan.RelEImmagine(nomefile, MideVan.RelImmagine.RelImgFormato.EMF, MideVan.RelStileImm.RelDimImmagine.FixativoBase, CSng(g_dp.ParGlo(1).ParDouble(0)), CSng(g_dp.ParGlo(1).ParDouble(1)), rl)

        End If

        '-----------------------------------------------------------
        '--- TIRANTI /VINCOLI------------------------------------------------------
        '-----------------------------------------------------------
        If rel_cb_9 AndAlso (ESG1_tirt_si Or VINC1_Si) Then

            ' This subsection appears if either tiebacks or constraints exist. Both share one
            ' drawing and the data for each follows below.
            rti = New MideVan.RelETitolo(lin_txt_("- Tiranti/Vincoli", "- Tiebacks/Constraints", "- Tirants/Appuis", lc), 3, rl)
            rtp = New MideVan.RelEParagrafo(rl)
            rtp.Inserisci(" ")

            ' aggiunta disegno muro
            Dim nomefile As String = System.IO.Path.GetTempFileName
            ' A single drawing is made for tiebacks and constraints together, before either detail
            ' list.
            opz.ImpostaDefault_Tirante()
            Img_Geometria(nomefile, opz, lc)
            Dim img0 As New MideVan.RelEImmagine(nomefile, MideVan.RelImmagine.RelImgFormato.EMF, MideVan.RelStileImm.RelDimImmagine.FixativoBase, CSng(g_dp.ParGlo(1).ParDouble(0)), CSng(g_dp.ParGlo(1).ParDouble(1)), rl)

            ' One numbered block is written per tieback row. When ESG1_tirt_num is 0, nothing is
            ' added here.
            If ESG1_tirt_si Then

                For i = 0 To ESG1_tirt_num - 1

                    rtp = New MideVan.RelEParagrafo(rl)
                    rtp.Inserisci(lin_txt_("Fila ", "Row ", "Ligne ", lc) & (i + 1).ToString & ":")

                    rtp = New MideVan.RelEParagrafo(rl)
                    rtp.Inserisci(vbTab & lin_txt_("- descrizione = ", "- description = ", "- description = ", lc) & ESG1_tirt_desc(i), sti)

                    rtp = New MideVan.RelEParagrafo(rl)
                    rtp.Inserisci(vbTab & lin_txt_("- interasse = ", "- spacing = ", "- espacement = ", lc), sti)
                    rtp.Inserisci(ESG1_tirt_dst_T(i), MideVan.UMisConvenzioni.Tipologia.lunghezza, con, t_con_lv, sti)

                    rtp = New MideVan.RelEParagrafo(rl)
                    rtp.Inserisci(vbTab & lin_txt_("- scostamento iniziale = ", "- start offset = ", "- décalage initial = ", lc), sti)
                    rtp.Inserisci(ESG1_tirt_scos(i), MideVan.UMisConvenzioni.Tipologia.lunghezza, con, t_con_lv, sti)

                    rtp = New MideVan.RelEParagrafo(rl)
                    rtp.Inserisci(vbTab & lin_txt_("- quota = ", "- height (coord.) = ", "- altitude = ", lc), sti)
                    rtp.Inserisci(ESG1_tirt_z(i), MideVan.UMisConvenzioni.Tipologia.lunghezza, con, t_con_lv, sti)

                    rtp = New MideVan.RelEParagrafo(rl)
                    rtp.Inserisci(vbTab & lin_txt_("- inclinazione = ", "- inclination angle = ", "- inclination = ", lc) & ESG1_tirt_incl(i).ToString & " °", sti)

                    rtp = New MideVan.RelEParagrafo(rl)
                    rtp.Inserisci(vbTab & lin_txt_("- lung. libera = ", "- free length (unbonded) = ", "- longueur libre = ", lc), sti)
                    rtp.Inserisci(ESG1_tirt_Llib(i), MideVan.UMisConvenzioni.Tipologia.lunghezza, con, t_con_lv, sti)

                    rtp = New MideVan.RelEParagrafo(rl)
                    rtp.Inserisci(vbTab & lin_txt_("- lung. sigillata = ", "- fixed length (bonded) = ", "- longueur scellée = ", lc), sti)
                    rtp.Inserisci(ESG1_tirt_Lsig(i), MideVan.UMisConvenzioni.Tipologia.lunghezza, con, t_con_lv, sti)

                    ' The starting value of 100 is always overwritten, because both branches below
                    ' assign rapp.
                    Dim rapp As Double = 100
                    ' The deformable bonded-length percentage depends on prestress. A value of 0
                    ' or less (not prestressed) reads global double 23, and any positive value
                    ' reads double 22. For example, a prestress of 0 selects index 23.
                    If ESG1_tirt_PreT(i) <= 0 Then
                        rapp = g_dp.ParGlo(0).ParDouble(23)
                    Else
                        rapp = g_dp.ParGlo(0).ParDouble(22)
                    End If

                    rtp = New MideVan.RelEParagrafo(rl)
                    ' The percentage is formatted with one decimal place. For example, 40 becomes
                    ' "40.0 [%]", with the decimal separator taken from the current culture.
                    rtp.Inserisci(vbTab & lin_txt_("- lung. sigillata deformabile = ",
                                                   "- deformable fixed length (bonded) = ",
                                                   "- longueur scellée déformable = ", lc) _
                                                   & String.Format("{0:N1} [%]", rapp), sti)

                    rtp = New MideVan.RelEParagrafo(rl)
                    rtp.Inserisci(vbTab & lin_txt_("- area acciaio = ", "- tendon area = ", "- section nominale = ", lc), sti)
                    ' The tendon area is converted with the "configurabile1" typology.
                    rtp.Inserisci(ESG1_tirt_Area(i), MideVan.UMisConvenzioni.Tipologia.configurabile1, con, t_con_lv, sti)

                    rtp = New MideVan.RelEParagrafo(rl)
                    rtp.Inserisci(vbTab & lin_txt_("- pretensione = ", "- prestress level = ", "- tension initiale = ", lc), sti)
                    ' Prestress is converted as a load per unit area.
                    rtp.Inserisci(ESG1_tirt_PreT(i), MideVan.UMisConvenzioni.Tipologia.carico_distribuito_unita_sup, con, t_con_lv, sti)

                Next

            End If

            ' The spacer paragraph separates the constraint list from the tieback list, or from
            ' the drawing when there are no tiebacks.
            If VINC1_Si Then

                rtp = New MideVan.RelEParagrafo(rl)
                rtp.Inserisci(" ")

                ' One numbered block is written per constraint. The elevation is converted as a
                ' length, while the rotation and translation values are appended as raw text.
                For i = 0 To VINC1_num - 1

                    rtp = New MideVan.RelEParagrafo(rl)
                    rtp.Inserisci(lin_txt_("Vincolo ", "Constraint ", "Appui ", lc) & (i + 1).ToString & ":")

                    rtp = New MideVan.RelEParagrafo(rl)
                    rtp.Inserisci(vbTab & lin_txt_("- descrizione = ", "- description = ", "- description = ", lc) & VINC1_desc(i), sti)

                    rtp = New MideVan.RelEParagrafo(rl)
                    rtp.Inserisci(vbTab & lin_txt_("- quota = ", "- height (coord.) = ", "- élévation = ", lc), sti)
                    rtp.Inserisci(VINC1_quota(i), MideVan.UMisConvenzioni.Tipologia.lunghezza, con, t_con_lv, sti)

                    ' A rotation code of 1 means free rotation. Any other code is reported as
                    ' restrained, together with its imposed angle in degrees.
                    If VINC1_tp_Rotaz(i) = 1 Then
                        rtp = New MideVan.RelEParagrafo(rl)
                        rtp.Inserisci(vbTab & lin_txt_("- rotazione = libera", "- rotation = free", "- rotation = libre", lc), sti)
                    Else
                        rtp = New MideVan.RelEParagrafo(rl)
                        rtp.Inserisci(vbTab & lin_txt_("- rotazione = impedita (valore imposto = ", "- rotation = fixed (value = ", "- rotation = imposée (valeur = ", lc) _
                                             & VINC1_tp_Rotaz_imp(i).ToString & "°)", sti)
                    End If

                    ' For translation, code 0 is restrained with an imposed displacement in cm,
                    ' code 2 is restrained by a spring with stiffness in daN/cm, and any other
                    ' code is reported as free. These units are fixed labels and are not converted
                    ' through con.
                    If VINC1_tp_Trasl(i) = 0 Then
                        rtp = New MideVan.RelEParagrafo(rl)
                        rtp.Inserisci(vbTab & lin_txt_("- traslazione = impedita (valore imposto = ", "- translation = fixed (value = ", "- déplacement = imposée (valeur = ", lc) _
                                             & VINC1_tp_Trasl_imp(i).ToString & " cm)", sti)
                    ElseIf VINC1_tp_Trasl(i) = 2 Then
                        rtp = New MideVan.RelEParagrafo(rl)
                        rtp.Inserisci(vbTab & lin_txt_("- traslazione = impedita (rigidezza vincolo = ", "- translation = fixed (stiffness = ", "- déplacement = empêché (rigidité = ", lc) _
                                             & VINC1_tp_Trasl_rig(i).ToString & " daN/cm)", sti)
                    Else
                        rtp = New MideVan.RelEParagrafo(rl)
                        rtp.Inserisci(vbTab & lin_txt_("- traslazione = libera", "- translation = free", "- déplacement = libre", lc), sti)
                    End If

                Next

            End If

        End If

        '-----------------------------------------------------------
        '--- MENSOLE ------------------------------------------------------
        '-----------------------------------------------------------
        If rel_cb_10 AndAlso ESG1_mensM_si Then

            ' The corbel subsection writes only its title and a spacer line.
            rti = New MideVan.RelETitolo(lin_txt_("- Mensola", "- Corbel", "- Console", lc), 3, rl)
            rtp = New MideVan.RelEParagrafo(rl)
            rtp.Inserisci(" ")

        End If

    End Sub


End Module
