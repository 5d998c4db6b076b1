' Sets the fixed caption text of the materials form in Italian, English or French, one method per
' language. Each method writes a literal string straight into the Text property of labels, tab
' pages, check boxes, radio buttons, a group box, two buttons and the form itself, with no lookup
' table or resource file. The three methods assign the same controls in the same order, so
' whichever one runs last decides every caption shown. None of them reads or changes any value the
' user has typed into the form.
Imports Microsoft.Xna.Framework


Partial Public Class MaterialiNTC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the Italian captions. Because it only assigns Text properties, it can run at any time
    ''' after the designer has created the controls, and running it again simply rewrites the same
    ''' strings.
    ''' </summary>
    Private Sub AggiornaLinguaIt()

        ' Many labels hold only a symbol fragment such as "e", "g", "a", "cc" or "cu2 =", which
        ' pairs with a neighbouring label. These fragments are identical in all three language
        ' methods, so only the word-bearing labels actually change with the language.
        Label13.Text = "(Young)"
        Label2.Text = "E ="
        Label5.Text = "%"
        Label6.Text = "%"
        Label7.Text = "="
        Label8.Text = "cc"
        Label9.Text = "e"
        Label10.Text = "cu2 ="
        Label11.Text = "g"
        Label12.Text = "c ="
        Label18.Text = "e"
        Label19.Text = "c2 ="
        Label20.Text = "a"
        Label21.Text = "fcd ="
        Label22.Text = "Tipo ="
        Label23.Text = "g"
        Label25.Text = "(p.v.) ="
        Label27.Text = "Descr. ="
        Label28.Text = "fck ="
        ' The trailing line break leaves an empty second line under the section heading. The same
        ' break appears in the English and French versions of this heading.
        Label94.Text = "- CALCESTRUZZO -" & vbCrLf
        Label4.Text = "%"
        Label3.Text = "%"
        Label66.Text = "fud ="
        Label67.Text = "fyd ="
        Label68.Text = "e"
        Label69.Text = "ud ="
        Label70.Text = "e"
        Label71.Text = "yd ="
        Label72.Text = "g"
        Label73.Text = "s ="
        Label74.Text = "ftk ="
        Label75.Text = "fyk ="
        Label76.Text = "E ="
        Label81.Text = "Descr. ="
        Label82.Text = "- ARMATURE -"
        Label83.Text = "Tipo ="
        TabPage6.Text = "Acciaio ARMATURE"
        TabPage7.Text = "Acciaio TIRANTI"
        TabPage8.Text = "Acciaio PROFILI"

        Label142.Text = "- PROFILI -"
        Label143.Text = "Tipo ="


        ' The run of leading spaces is the same in every language method, so the visible caption
        ' starts at the same offset inside the button whichever language is applied.
        btn_mat_EC_confEsci.Text = "      Conferma"
        GroupBox4.Text = "Tensione di riferimento per verifiche:"
        ' The unit string is the same in all three languages, so only the descriptive group box
        ' title around it changes.
        Label49.Text = "[daN/cm2]"
        ' The six radio buttons go from 0.5 up to the full maximum stress, listed from rb_6 down
        ' to rb_1. Only the word for "stress" differs between languages; the multipliers stay the
        ' same.
        rb_6.Text = "0.5 * Tens.max"
        rb_5.Text = "0.6 * Tens.max"
        rb_4.Text = "0.625 * Tens.max"
        rb_3.Text = "0.7 * Tens.max"
        rb_2.Text = "0.75 * Tens.max"
        rb_1.Text = "Tens.max"

        Label1.Text = "(tiranti)"
        Label115.Text = "(modulo elastico)"
        Label126.Text = "E ="
        Label113.Text = "(tensione massima)"
        Label114.Text = "Tmax ="
        Label37.Text = "- ACCIAIO (TIRANTI) -"

        TabPage1.Text = "Calcestruzzo FUSTO"
        TabPage2.Text = "Calcestruzzo FONDAZIONE"
        ' The embedded vbCrLf splits the check box caption over two lines, so the control must be
        ' tall enough to show both lines in every language.
        cb_cls_usa_fnd.Text = "usa CLS diverso" & vbCrLf & "per Fondazione"
        cb_cls_usa_pal.Text = "usa CLS diverso" & vbCrLf & "per Pali"

        Label14.Text = "- CALCESTRUZZO fondazione -"
        Label104.Text = "- CALCESTRUZZO pali -"
        Label40.Text = "(Young)"
        Label15.Text = "E ="
        Label16.Text = "%"
        Label17.Text = "%"
        Label29.Text = "="
        Label30.Text = "cc"
        Label31.Text = "e"
        Label32.Text = "cu2 ="
        Label33.Text = "g"
        Label34.Text = "c ="
        Label35.Text = "e"
        Label36.Text = "c2 ="
        Label38.Text = "a"
        Label39.Text = "fcd ="
        Label41.Text = "fck ="
        Label42.Text = "Tipo ="
        Label123.Text = "Tipo ="
        Label43.Text = "Descr. ="
        Label124.Text = "Descr. ="
        Label44.Text = "g"
        Label47.Text = "(p.v.) ="
        Label127.Text = "(p.v.) ="
        ' Label48 is assigned twice in this method. Only the later value, the single letter next
        ' to the V and F labels, remains on screen.
        Label48.Text = "Tipo ="
        ' Spells out what the three single-letter labels set just below stand for. The English and
        ' French methods use different letters for each of them.
        Label51.Text = "(condizioni ambientali - Monte, Valle, Fondazione)"
        Label48.Text = "M"
        Label96.Text = "V"
        Label97.Text = "F"
        Label53.Text = "- GENERALI -"

        ' These three radio buttons offer a shorter subset of multipliers (full, 0.7 and 0.6) than
        ' the six rb_ buttons above.
        RadioButton2.Text = "Tens.max"
        RadioButton4.Text = "0.7 * Tens.max"
        RadioButton5.Text = "0.6 * Tens.max"
        btn_agg_da_matbase.Text = "      Reimposta"
        ' The three structural-type options are numbered 0, 1 and 2 by control name, and their
        ' captions are set out of that order here.
        c_esg1_tipo_2.Text = "Fusto in muratura, fondazione in C.A."
        Label24.Text = "- TIPOLOGIA STRUTTURALE- "
        c_esg1_tipo_1.Text = "Muro in muratura"
        c_esg1_tipo_0.Text = "Muro in C.A."
        Label77.Text = "(statico)"
        Label65.Text = "(sismico)"
        Label61.Text = "g"
        Label62.Text = "m ="
        Label57.Text = "fvk0 ="
        Label58.Text = "(coef. attrito)"
        Label98.Text = "(coef. attrito)"
        Label59.Text = "mu ="
        Label60.Text = "(res. taglio senza N)"
        Label101.Text = "(res. taglio senza N)"
        Label102.Text = "Blocchi"
        c_pie_NTC_SLU_usae.Text = "Interfaccia"
        Label55.Text = "g"
        Label56.Text = "(p.v.) ="
        Label52.Text = "fk ="
        Label54.Text = "Descr. ="
        Label45.Text = "(modulo elastico)"
        Label46.Text = "E ="
        Label50.Text = "(res. compressione)"
        ' The masonry heading also ends with a line break, like the concrete heading above it.
        Label26.Text = "- MURATURA -" & vbCrLf

        TabPage3.Text = "Muratura FUSTO"
        TabPage4.Text = "Muratura FONDAZIONE"
        TabPage5.Text = "Calcestruzzo PALI"
        cb_pie_usa_fnd.Text = "usa mur. diversa" & vbCrLf & "per Fondazione"
        Label64.Text = "- MURATURA fondazione -" & vbCrLf
        Label89.Text = "(coef. attrito)"
        Label63.Text = "(statico)"
        Label90.Text = "fk ="
        Label78.Text = "(sismico)"
        Label91.Text = "mu ="
        Label88.Text = "Descr. ="
        Label79.Text = "(res. compressione)"
        Label92.Text = "(p.v.) ="
        Label87.Text = "fvk0 ="
        Label80.Text = "g"
        Label93.Text = "(res. taglio senza N)"
        Label86.Text = "(modulo elastico)"
        Label84.Text = "E ="
        Label95.Text = "g"
        Label85.Text = "m ="

        ' The form's title bar text is set last, after all the child controls.
        Me.Text = "Materiali"

    End Sub

    ''' <summary>
    ''' Writes the English captions to exactly the same controls as the Italian method, in the same
    ''' order.
    ''' </summary>
    Private Sub AggiornaLinguaEn()

        Label13.Text = "(Young)"
        Label2.Text = "E ="
        Label5.Text = "%"
        Label6.Text = "%"
        Label7.Text = "="
        Label8.Text = "cc"
        Label9.Text = "e"
        Label10.Text = "cu2 ="
        Label11.Text = "g"
        Label12.Text = "c ="
        Label18.Text = "e"
        Label19.Text = "c2 ="
        Label20.Text = "a"
        Label21.Text = "fcd ="
        Label22.Text = "Type ="
        Label23.Text = "g"
        Label25.Text = "(u.v.) ="
        Label27.Text = "Descr. ="
        Label28.Text = "fck ="
        Label94.Text = "- CONCRETE -" & vbCrLf
        Label4.Text = "%"
        Label3.Text = "%"
        Label66.Text = "fud ="
        Label67.Text = "fyd ="
        Label68.Text = "e"
        Label69.Text = "ud ="
        Label70.Text = "e"
        Label71.Text = "yd ="
        Label72.Text = "g"
        Label73.Text = "s ="
        Label74.Text = "ftk ="
        Label75.Text = "fyk ="
        Label76.Text = "E ="
        Label81.Text = "Descr. ="
        Label82.Text = "- REINFORCEMENTS -"
        Label83.Text = "Class ="
        TabPage6.Text = "Steel REINFORCEMENTS"
        TabPage7.Text = "Steel TIEBACKS"
        TabPage8.Text = "Steel PROFILES"

        Label142.Text = "- PROFILES -"
        Label143.Text = "Class ="

        ' The Italian "Conferma" becomes "OK" but keeps the same leading spaces.
        btn_mat_EC_confEsci.Text = "      OK"
        GroupBox4.Text = "Maximum allowable stress:"
        Label49.Text = "[daN/cm2]"
        rb_6.Text = "0.5 * Stress.max"
        rb_5.Text = "0.6 * Stress.max"
        rb_4.Text = "0.625 * Stress.max"
        rb_3.Text = "0.7 * Stress.max"
        rb_2.Text = "0.75 * Stress.max"
        rb_1.Text = "Stress.max"

        Label1.Text = "(tyebacks)"
        Label115.Text = "(elastic modulus)"
        Label126.Text = "E ="
        Label113.Text = "(maximum stress)"
        Label114.Text = "Tmax ="
        Label37.Text = "- STEEL (TIEBACKS) -"

        TabPage1.Text = "Concrete STEM"
        TabPage2.Text = "Concrete FOOTING"
        cb_cls_usa_fnd.Text = "use different CONC" & vbCrLf & "for the Footing"
        cb_cls_usa_pal.Text = "use different CONC" & vbCrLf & "for the Piles"

        Label14.Text = "- CONCRETE footing -"
        Label104.Text = "- CONCRETE piles -"
        Label40.Text = "(Young)"
        Label15.Text = "E ="
        Label16.Text = "%"
        Label17.Text = "%"
        Label29.Text = "="
        Label30.Text = "cc"
        Label31.Text = "e"
        Label32.Text = "cu2 ="
        Label33.Text = "g"
        Label34.Text = "c ="
        Label35.Text = "e"
        Label36.Text = "c2 ="
        Label38.Text = "a"
        Label39.Text = "fcd ="
        Label41.Text = "fck ="
        Label42.Text = "Type ="
        Label123.Text = "Type ="
        Label43.Text = "Descr. ="
        Label124.Text = "Descr. ="
        Label44.Text = "g"
        Label47.Text = "(u.v.) ="
        Label127.Text = "(u.v.) ="
        ' As in the Italian method, Label48 receives "Type =" first and is then overwritten by the
        ' single letter two lines below.
        Label48.Text = "Type ="
        Label51.Text = "(environmental conditions - back, front, footing)"
        ' The letters B, Fr and Fo match the back, front and footing order given in the Label51
        ' caption just above.
        Label48.Text = "B"
        Label96.Text = "Fr"
        Label97.Text = "Fo"
        Label53.Text = "- GENERAL -"

        RadioButton2.Text = "Stress.max"
        RadioButton4.Text = "0.7 * Stress.max"
        RadioButton5.Text = "0.6 * Stress.max"
        ' Only the caption of the reset button is changed here; what it does when clicked is not
        ' affected.
        btn_agg_da_matbase.Text = "      Reset"
        c_esg1_tipo_2.Text = "Masonry stem, concrete footing"
        Label24.Text = "- STRUCTURAL TYPOLOGY- "
        c_esg1_tipo_1.Text = "Masonry wall"
        c_esg1_tipo_0.Text = "Concrete Wall"
        Label77.Text = "(static)"
        Label65.Text = "(seismic)"
        Label61.Text = "g"
        Label62.Text = "m ="
        Label57.Text = "fvk0 ="
        Label58.Text = "(coef. of friction)"
        Label98.Text = "(coef. of friction)"
        Label59.Text = "mu ="
        Label60.Text = "(shear str. without N)"
        Label101.Text = "(shear str. without N)"
        Label102.Text = "Blocks"
        c_pie_NTC_SLU_usae.Text = "Interface"
        Label55.Text = "g"
        Label56.Text = "(u.v.) ="
        Label52.Text = "fk ="
        Label54.Text = "Descr. ="
        Label45.Text = "(elastic modulus)"
        Label46.Text = "E ="
        Label50.Text = "(compressive strength)"
        Label26.Text = "- MASONRY -" & vbCrLf

        TabPage3.Text = "Masonry STEM"
        TabPage4.Text = "Masonry FOOTING"
        TabPage5.Text = "Concrete PILES"
        ' The vbCrLf split keeps this caption on two lines, so the longer English wording does not
        ' widen the check box.
        cb_pie_usa_fnd.Text = "use other masonsry" & vbCrLf & "for Footing"
        Label64.Text = "- MASONRY footing -" & vbCrLf
        Label89.Text = "(coef. of friction)"
        Label63.Text = "(static)"
        Label90.Text = "fk ="
        Label78.Text = "(seismic)"
        Label91.Text = "mu ="
        Label88.Text = "Descr. ="
        Label79.Text = "(compressive strength)"
        Label92.Text = "(u.v.) ="
        Label87.Text = "fvk0 ="
        Label80.Text = "g"
        Label93.Text = "(shear str. without N)"
        Label86.Text = "(elastic modulus)"
        Label84.Text = "E ="
        Label95.Text = "g"
        Label85.Text = "m ="

        ' Sets the English window title once every child control has its text.
        Me.Text = "Materials"

    End Sub

    ''' <summary>
    ''' Writes the French captions to the same controls as the other two methods, using accented
    ''' characters directly in the string literals.
    ''' </summary>
    Private Sub AggiornaLinguaFr()

        Label13.Text = "(Young)"
        Label2.Text = "E ="
        Label5.Text = "%"
        Label6.Text = "%"
        Label7.Text = "="
        Label8.Text = "cc"
        Label9.Text = "e"
        Label10.Text = "cu2 ="
        Label11.Text = "g"
        Label12.Text = "c ="
        Label18.Text = "e"
        Label19.Text = "c2 ="
        Label20.Text = "a"
        Label21.Text = "fcd ="
        Label22.Text = "Type ="
        Label23.Text = "g"
        Label25.Text = "(u.v.) ="
        Label27.Text = "Descr. ="
        Label28.Text = "fck ="
        Label94.Text = "- BÉTON -" & vbCrLf
        Label4.Text = "%"
        Label3.Text = "%"
        Label66.Text = "fud ="
        Label67.Text = "fyd ="
        Label68.Text = "e"
        Label69.Text = "ud ="
        Label70.Text = "e"
        Label71.Text = "yd ="
        Label72.Text = "g"
        Label73.Text = "s ="
        Label74.Text = "ftk ="
        Label75.Text = "fyk ="
        Label76.Text = "E ="
        Label81.Text = "Descr. ="
        Label82.Text = "- ARMATURES -"
        Label83.Text = "Classe ="
        TabPage6.Text = "ARMATURES - acier"
        TabPage7.Text = "TIRANTS - acier"
        ' The French tab captions put the element name first and the material second, unlike the
        ' Italian and English ones.
        TabPage8.Text = "PROFILÉS - acier"

        Label142.Text = "- PROFILÉS -"
        Label143.Text = "Classe ="

        btn_mat_EC_confEsci.Text = "      OK"
        ' This group box caption is the same literal string used by the English method.
        GroupBox4.Text = "Maximum allowable stress:"
        Label49.Text = "[daN/cm2]"
        rb_6.Text = "0.5 * Contrainte.max"
        rb_5.Text = "0.6 * Contrainte.max"
        rb_4.Text = "0.625 * Contrainte.max"
        rb_3.Text = "0.7 * Contrainte.max"
        rb_2.Text = "0.75 * Contrainte.max"
        rb_1.Text = "Contrainte.max"

        Label1.Text = "(tirants)"
        Label115.Text = "(module d'élasticité)"
        Label126.Text = "E ="
        Label113.Text = "(max contrainte)"
        Label114.Text = "Tmax ="
        Label37.Text = "- ACIER (TIRANTS) -"

        TabPage1.Text = "Béton VOILE"
        TabPage2.Text = "Béton SEMELLE"
        ' The French wording is the longest of the three, and the vbCrLf still splits it over two
        ' lines in the same check box.
        cb_cls_usa_fnd.Text = "utiliser BÉTON différent" & vbCrLf & "pour la Semelle"
        cb_cls_usa_pal.Text = "utiliser BÉTON différent" & vbCrLf & "pour les Pieux"

        Label14.Text = "- BÉTON semelle -"
        Label104.Text = "- BÉTON pieux -"
        Label40.Text = "(Young)"
        Label15.Text = "E ="
        Label16.Text = "%"
        Label17.Text = "%"
        Label29.Text = "="
        Label30.Text = "cc"
        Label31.Text = "e"
        Label32.Text = "cu2 ="
        Label33.Text = "g"
        Label34.Text = "c ="
        Label35.Text = "e"
        Label36.Text = "c2 ="
        Label38.Text = "a"
        Label39.Text = "fcd ="
        Label41.Text = "fck ="
        Label42.Text = "Type ="
        Label123.Text = "Type ="
        Label43.Text = "Descr. ="
        Label124.Text = "Descr. ="
        Label44.Text = "g"
        Label47.Text = "(u.v.) ="
        Label127.Text = "(u.v.) ="
        Label48.Text = "Type ="
        Label51.Text = "(conditions environnementales - arrière, avant, semelle)"
        ' Label48 again ends up with the single letter, because it overwrites the "Type ="
        ' assigned just above.
        Label48.Text = "B"
        Label96.Text = "Fr"
        Label97.Text = "Fo"
        Label53.Text = "- GÉNÉRAL -"

        RadioButton2.Text = "Contrainte.max"
        RadioButton4.Text = "0.7 * Contrainte.max"
        RadioButton5.Text = "0.6 * Contrainte.max"
        btn_agg_da_matbase.Text = "      Réinitialiser"
        c_esg1_tipo_2.Text = "Voile en maçonnerie, semelle en béton"
        Label24.Text = "- TYPOLOGIE STRUCTURELLE- "
        c_esg1_tipo_1.Text = "Mur en maçonnerie"
        c_esg1_tipo_0.Text = "Mur en béton"
        Label77.Text = "(statique)"
        Label65.Text = "(sismique)"
        Label61.Text = "g"
        Label62.Text = "m ="
        Label57.Text = "fvk0 ="
        Label58.Text = "(coef. de friction)"
        Label98.Text = "(coef. de friction)"
        Label59.Text = "mu ="
        Label60.Text = "(rés. au cisaillement sans N)"
        Label101.Text = "(rés. au cisaillement sans N)"
        Label102.Text = "Blocks"
        c_pie_NTC_SLU_usae.Text = "Interface"
        Label55.Text = "g"
        Label56.Text = "(u.v.) ="
        Label52.Text = "fk ="
        Label54.Text = "Descr. ="
        Label45.Text = "(module d'élasticité)"
        Label46.Text = "E ="
        Label50.Text = "(rés. à la compression)"
        Label26.Text = "- MAÇONNERIE -" & vbCrLf

        TabPage3.Text = "VOILE en maçonnerie"
        TabPage4.Text = "SEMELLE en maçonnerie"
        TabPage5.Text = "Béton PIEUX"
        ' This caption is split over two lines by vbCrLf, like the other "different material"
        ' check boxes.
        cb_pie_usa_fnd.Text = "utiliser MAÇONNERIE différente" & vbCrLf & "pour la Semelle"
        Label64.Text = "- MAÇONNERIE semelle -" & vbCrLf
        Label89.Text = "(coef. de friction)"
        Label63.Text = "(statique)"
        Label90.Text = "fk ="
        Label78.Text = "(sismique)"
        Label91.Text = "mu ="
        Label88.Text = "Descr. ="
        Label79.Text = "(rés. à la compression)"
        Label92.Text = "(u.v.) ="
        Label87.Text = "fvk0 ="
        Label80.Text = "g"
        Label93.Text = "(rés. au cisaillement sans N)"
        Label86.Text = "(module d'élasticité)"
        Label84.Text = "E ="
        Label95.Text = "g"
        Label85.Text = "m ="

        ' The title is set last, as in the other two methods, so the window caption changes only
        ' after every other caption has been written.
        Me.Text = "Materials"

    End Sub


End Class
