' Writes the materials section of the report into rl. It adds a bold heading between blank
' paragraphs, then a two-row table: the first row holds grey bold headings and the second holds
' one cell of values under each heading. For concrete walls alone, three exposure-class paragraphs
' follow the table. Module-level state decides the layout: ESG1_tipo selects masonry columns,
' concrete-plus-steel columns or both, and NOR_nor selects whether each value is read from the
' MAT1_EC_ or the MAT1_NTC_ fields. The _usa_fnd flags add a separate footing column for masonry
' or concrete. Labels come from lin_txt_ with lc, and dimensional values go through the Inserisci
' overload taking a Tipologia, con and oMis.
Imports System.Data.OleDb
Imports TVNtypes
Imports OstTypes
Imports MideVan
Imports IS_Norme


Partial Module Relazione

    '********************************************************************
    Public Sub Cap_Materiali(ByVal rl As RelRelazione,
                             ByVal lc As String,
                             ByVal con As UMisConvenzioni)
        '********************************************************************                                 
        'OPZIONI DI UNITA' DI MISURA E TESTO
        '-----------------------------------
        Dim oMis As UMis.OpzTesto = UMis.OpzTesto.Predefinito
        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        'STILI TESTO
        '-----------------------
        Dim stilePallino As New RelStileTes
        ' stileNorm, with character height 8, is passed with most labels and values inside the
        ' table cells. stileGrass, bold, is used for the header cells and for the tieback heading
        ' in the steel cell.
        Dim stileNorm As New RelStileTes
        stileNorm.CarAltezza = 8
        Dim stileGrass As New RelStileTes
        stileGrass.Grassetto = True
        Dim stileCors As New RelStileTes
        stileCors.Corsivo = True
        Dim stileCorsSmall As New RelStileTes
        stileCorsSmall.Corsivo = True
        '++++++++++++++++++++++++++++++++++++

        'PARAGRAFO
        '=========
        Dim ePar As RelEParagrafo

        'A CAPO
        '-------
        ePar = New RelEParagrafo(rl)
        ' A paragraph holding a single space works as a blank line. The same device separates the
        ' heading from the table and opens each exposure-class paragraph at the end.
        ePar.Inserisci(" ")
        ePar = New RelEParagrafo(rl)
        ' Every label in this method comes from lin_txt_, which receives an Italian, an English
        ' and a French string together with the language code lc.
        Dim testo As RelTesto
        'TESTO
        '------
        testo = New RelTesto(lin_txt_("- Caratteristiche dei materiali:", "- Mechanical properties of materials:", "Matériaux", lc))
        'nuovo stile
        testo.StileCrea()
        ' StileCrea is called before Stile is touched, here and in every header cell below; keep
        ' that order when adding styled items.
        testo.Stile.Grassetto = True
        ePar.Inserisci(testo)
        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        ' A CAPO
        '-------
        ePar = New RelEParagrafo(rl)
        ePar.Inserisci(" ")
        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++


        'TABELLA DATI
        '------------
        Dim eTab As New RelETabella(rl)
        ' The table has two rows. riga first collects the header cells and is later replaced by a
        ' second row for the values. Columns exist only through creation order, so each header
        ' cell made here must be matched by exactly one value cell created in the same order
        ' further down.
        Dim cella As RelTabCella
        Dim riga As New RelTabRiga(eTab)
        ' The mixed type a_fusmur_fonca passes both this test and the concrete test below, so it
        ' gets both groups of columns. For example, with both footing flags set it yields five
        ' columns: masonry stem, masonry footing, concrete stem, concrete footing, steel.
        If ESG1_tipo = Tipo_Muro.a_muratura OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
            Dim b_usa_f_mur_fnd As Boolean = False
            ' The flag is taken from the field set of the active norm. EC reads the MAT1_EC_
            ' field; any other NormativaUsata value falls to the MAT1_NTC_ field.
            If NOR_nor = NormativaUsata.EC Then
                b_usa_f_mur_fnd = MAT1_EC_pie_usa_fnd
            Else
                b_usa_f_mur_fnd = MAT1_NTC_pie_usa_fnd
            End If
            ' Without a separate footing material there is a single masonry column. With one,
            ' there are two columns, stem then footing, and the masonry value cells built later
            ' must keep that same order.
            If b_usa_f_mur_fnd = False Then
                cella = New RelTabCella(riga)
                cella.StileCrea()
                ' Each header cell gets its own style, shaded light grey, and its text is written
                ' with stileGrass.
                cella.Stile.SfoColore = Drawing.Color.LightGray
                cella.Inserisci(lin_txt_("Muratura", "Masonry", "Maçonnerie", lc), stileGrass)
            Else
                cella = New RelTabCella(riga)
                cella.StileCrea()
                cella.Stile.SfoColore = Drawing.Color.LightGray
                cella.Inserisci(lin_txt_("Muratura Fusto", "Masonry, stem", "Maçonnerie, rideau", lc), stileGrass)
                cella = New RelTabCella(riga)
                cella.StileCrea()
                cella.Stile.SfoColore = Drawing.Color.LightGray
                cella.Inserisci(lin_txt_("Muratura Fondazione", "Masonry, footing", "Maçonnerie, semelle", lc), stileGrass)
            End If
        End If
        ' A steel column is added after the concrete column or columns whenever this branch runs,
        ' so a pure masonry wall has no steel column at all.
        If ESG1_tipo = Tipo_Muro.a_ca OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
            Dim b_usa_f_ca_fnd As Boolean = False
            If NOR_nor = NormativaUsata.EC Then
                b_usa_f_ca_fnd = MAT1_EC_cls_usa_fnd
            Else
                b_usa_f_ca_fnd = MAT1_NTC_cls_usa_fnd
            End If
            ' This follows the masonry pattern: one concrete column, or stem and footing columns
            ' when the active norm's footing flag is set.
            If b_usa_f_ca_fnd = False Then
                cella = New RelTabCella(riga)
                cella.StileCrea()
                cella.Stile.SfoColore = Drawing.Color.LightGray
                cella.Inserisci(lin_txt_("Calcestruzzo", "Concrete", "Béton", lc), stileGrass)
            Else
                cella = New RelTabCella(riga)
                cella.StileCrea()
                cella.Stile.SfoColore = Drawing.Color.LightGray
                cella.Inserisci(lin_txt_("Calcestruzzo Fusto", "Concrete, stem", "Béton, rideau", lc), stileGrass)
                cella = New RelTabCella(riga)
                cella.StileCrea()
                cella.Stile.SfoColore = Drawing.Color.LightGray
                cella.Inserisci(lin_txt_("Calcestruzzo Fondazione", "Concrete, footing", "Béton, semelle", lc), stileGrass)
            End If
            cella = New RelTabCella(riga)
            cella.StileCrea()
            cella.Stile.SfoColore = Drawing.Color.LightGray
            cella.Inserisci(lin_txt_("Acciaio", "Rebar steel", "Acier des barres", lc), stileGrass)
        End If
        ' A new RelTabRiga on the same table makes every following cell part of the second row.
        ' The value cells below follow the masonry, concrete, steel order of the headings.
        riga = New RelTabRiga(eTab)
        'muratura
        If ESG1_tipo = Tipo_Muro.a_muratura OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
            ' The first masonry value cell is created whatever the footing flag says, so it holds
            ' either the whole-wall values or the stem values.
            cella = New RelTabCella(riga)
            If NOR_nor = NormativaUsata.EC Then
                ' The description line is skipped when the text is Nothing or empty, but the ACapo
                ' after it still runs in both cases.
                If Not String.IsNullOrEmpty(MAT1_EC_pie_descr) Then
                    cella.Inserisci(lin_txt_("- Descrizione = ", "- Description = ", "- Description = ", lc) & MAT1_EC_pie_descr, stileNorm)
                End If
            Else
                If Not String.IsNullOrEmpty(MAT1_NTC_pie_descr) Then
                    cella.Inserisci(lin_txt_("- Descrizione = ", "- Description = ", "- Description = ", lc) & MAT1_NTC_pie_descr, stileNorm)
                End If
            End If
            cella.ACapo()
            'fk
            cella.Inserisci("- f", stileNorm)
            ' Subscripted symbols are built piece by piece: the base letter goes in stileNorm,
            ' then the subscript is inserted at the Indice_I text position. Every symbol in this
            ' method with a subscript is made this way.
            cella.Inserisci("k", RelStileTes.RelPosTesto.Indice_I)
            If NOR_nor = NormativaUsata.EC Then
                ' The value is passed as a number with Tipologia.Tensioni, con and oMis rather
                ' than as a preformatted string, so the unit handling is left to the Inserisci
                ' overload. Dimensionless coefficients further down are instead turned into text
                ' with CStr.
                cella.Inserisci(" = ")
                cella.Inserisci(MAT1_EC_pie_fk, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
            Else
                cella.Inserisci(" = ")
                cella.Inserisci(MAT1_NTC_pie_fk, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
            End If
            cella.ACapo()
            ' Only one of two groups is shown, decided by sfrt for the active norm. Zero shows
            ' fvk0,i and mu_i; any other value shows tau0. If NOR_nor is neither EC nor NTC, both
            ' tests fail, and the tau0 branch runs with the NTC value through its inner Else.
            If (NOR_nor = NormativaUsata.NTC AndAlso MAT1_NTC_pie_sfrt = 0) OrElse _
            (NOR_nor = NormativaUsata.EC AndAlso MAT1_EC_pie_sfrt = 0) Then
                'Compressione semplice, Metodo tau0i senza verifiche di instabilita'
                'fvk0i
                cella.Inserisci("- f", stileNorm)
                ' The subscript string "vk0,i" is inserted whole, so the comma and letters all sit
                ' at the subscript position.
                cella.Inserisci("vk0,i", RelStileTes.RelPosTesto.Indice_I)
                If NOR_nor = NormativaUsata.EC Then
                    cella.Inserisci(" = ")
                    cella.Inserisci(MAT1_EC_pie_fvk0i, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
                Else
                    cella.Inserisci(" = ")
                    cella.Inserisci(MAT1_NTC_pie_fvk0i, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
                End If
                cella.ACapo()
                'm
                cella.Inserisci("- ", stileNorm)
                ' The letter "m" goes in the Greco character type with subscript "i". The
                ' coefficient is dimensionless, and CStr writes it with the current culture's
                ' decimal separator, for example 0.4 as "0.4" or "0,4".
                cella.Inserisci("m", RelStileTes.RelCarTipo.Greco)
                cella.Inserisci("i", RelStileTes.RelPosTesto.Indice_I)
                If NOR_nor = NormativaUsata.EC Then
                    cella.Inserisci(" = " & CStr(MAT1_EC_pie_mui), stileNorm)
                Else
                    cella.Inserisci(" = " & CStr(MAT1_NTC_pie_mui), stileNorm)
                End If
                cella.ACapo()
            Else
                ' tau0 is built from a Greek "t" with subscript "0". Here the leading "- " is also
                ' inserted in the Greco type instead of stileNorm.
                cella.Inserisci("- ", RelStileTes.RelCarTipo.Greco)
                cella.Inserisci("t", RelStileTes.RelCarTipo.Greco)
                cella.Inserisci("0", RelStileTes.RelPosTesto.Indice_I)
                If NOR_nor = NormativaUsata.EC Then
                    cella.Inserisci(" = ")
                    cella.Inserisci(MAT1_EC_pie_tau0i, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
                Else
                    cella.Inserisci(" = ")
                    cella.Inserisci(MAT1_NTC_pie_tau0i, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
                End If
                cella.ACapo()
            End If
            'eccentrica 
            If (NOR_nor = NormativaUsata.NTC AndAlso MAT1_NTC_pie_usae = 1) OrElse _
            (NOR_nor = NormativaUsata.EC AndAlso MAT1_EC_pie_usae = 1) Then
                'fvk0e
                cella.Inserisci("- f", stileNorm)
                ' These lines mirror the fvk0,i and mu_i pair above, with the subscripts "vk0,e"
                ' and "e" and the _fvk0e and _mue fields.
                cella.Inserisci("vk0,e", RelStileTes.RelPosTesto.Indice_I)
                If NOR_nor = NormativaUsata.EC Then
                    cella.Inserisci(" = ")
                    cella.Inserisci(MAT1_EC_pie_fvk0e, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
                Else
                    cella.Inserisci(" = ")
                    cella.Inserisci(MAT1_NTC_pie_fvk0e, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
                End If
                cella.ACapo()
                'm
                cella.Inserisci("- ", stileNorm)
                cella.Inserisci("m", RelStileTes.RelCarTipo.Greco)
                cella.Inserisci("e", RelStileTes.RelPosTesto.Indice_I)
                If NOR_nor = NormativaUsata.EC Then
                    cella.Inserisci(" = " & CStr(MAT1_EC_pie_mue), stileNorm)
                Else
                    cella.Inserisci(" = " & CStr(MAT1_NTC_pie_mue), stileNorm)
                End If
                cella.ACapo()
            End If
            'E
            If NOR_nor = NormativaUsata.EC Then
                ' The elastic modulus is passed with Tipologia.Tensioni, the same quantity type as
                ' the strengths.
                cella.Inserisci("- E = ")
                cella.Inserisci(MAT1_EC_pie_E, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
            Else
                cella.Inserisci("- E = ")
                cella.Inserisci(MAT1_NTC_pie_E, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
            End If
            cella.ACapo()
            'gammaM statico
            cella.Inserisci("- ", stileNorm)
            ' The Greek "g" is followed by the plain text "m (statico) = ", so the m here is not a
            ' subscript, unlike gamma_c and gamma_s. The static and the seismic factor each get
            ' their own line.
            cella.Inserisci("g", RelStileTes.RelCarTipo.Greco)
            If NOR_nor = NormativaUsata.EC Then
                cella.Inserisci(lin_txt_("m (statico) = ", "m (static) = ", "m (statique) = ", lc) & CStr(MAT1_EC_pie_gammaM), stileNorm)
            Else
                cella.Inserisci(lin_txt_("m (statico) = ", "m (static) = ", "m (statique) = ", lc) & CStr(MAT1_NTC_pie_gammaM), stileNorm)
            End If
            cella.ACapo()
            'gammaM sismico
            cella.Inserisci("- ", stileNorm)
            cella.Inserisci("g", RelStileTes.RelCarTipo.Greco)
            If NOR_nor = NormativaUsata.EC Then
                cella.Inserisci(lin_txt_("m (sismico) = ", "m (seismic) = ", "m (dynamique) = ", lc) & CStr(MAT1_EC_pie_gammaMs), stileNorm)
            Else
                cella.Inserisci(lin_txt_("m (sismico) = ", "m (seismic) = ", "m (dynamique) = ", lc) & CStr(MAT1_NTC_pie_gammaMs), stileNorm)
            End If
            cella.ACapo()
            'gamma
            cella.Inserisci("- ", stileNorm)
            ' The unit weight uses Tipologia.PesoSpecifico instead of Tensioni. No ACapo follows
            ' because it is the last line of this cell.
            cella.Inserisci("g", RelStileTes.RelCarTipo.Greco)
            If NOR_nor = NormativaUsata.EC Then
                cella.Inserisci(lin_txt_(" (p.vol.) = ", " (unit wt.) = ", " (poids vol.) = ", lc))
                cella.Inserisci(MAT1_EC_pie_gamma, UMisConvenzioni.Tipologia.PesoSpecifico, con, oMis, stileNorm)
            Else
                cella.Inserisci(lin_txt_(" (p.vol.) = ", " (unit wt.) = ", " (poids vol.) = ", lc))
                cella.Inserisci(MAT1_NTC_pie_gamma, UMisConvenzioni.Tipologia.PesoSpecifico, con, oMis, stileNorm)
            End If
            ' -------------------- Fondazione (sismico, fusto/fondazione) ------------------------------
            Dim b_usa_f_mur_fnd As Boolean = False
            ' This flag is computed with exactly the same expression as in the header row. The two
            ' must stay identical, or the value cells will shift against their headings.
            If NOR_nor = NormativaUsata.EC Then
                b_usa_f_mur_fnd = MAT1_EC_pie_usa_fnd
            Else
                b_usa_f_mur_fnd = MAT1_NTC_pie_usa_fnd
            End If
            If b_usa_f_mur_fnd Then
                ' The footing cell repeats the masonry list with the _fnd fields. It has a single
                ' fvk0 and a single mu, with no branching on sfrt or usae.
                cella = New RelTabCella(riga)
                ' --- Descrizione ----------------
                If NOR_nor = NormativaUsata.EC Then
                    If Not String.IsNullOrEmpty(MAT1_EC_pie_descr_fnd) Then
                        cella.Inserisci(lin_txt_("- Descrizione = ", "- Description = ", "- Description = ", lc) & MAT1_EC_pie_descr_fnd, stileNorm)
                    End If
                Else
                    If Not String.IsNullOrEmpty(MAT1_NTC_pie_descr_fnd) Then
                        cella.Inserisci(lin_txt_("- Descrizione = ", "- Description = ", "- Description = ", lc) & MAT1_NTC_pie_descr_fnd, stileNorm)
                    End If
                End If
                cella.ACapo()
                ' --- fk -----------------------------------
                cella.Inserisci("- f", stileNorm)
                cella.Inserisci("k", RelStileTes.RelPosTesto.Indice_I)
                If NOR_nor = NormativaUsata.EC Then
                    cella.Inserisci(" = ")
                    cella.Inserisci(MAT1_EC_pie_fk_fnd, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
                Else
                    cella.Inserisci(" = ")
                    cella.Inserisci(MAT1_NTC_pie_fk_fnd, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
                End If
                cella.ACapo()
                ' --- fvk0 ---------------------------------
                cella.Inserisci("- f", stileNorm)
                ' The footing uses the plain subscript "vk0", without the ",i" or ",e" suffix of
                ' the stem values.
                cella.Inserisci("vk0", RelStileTes.RelPosTesto.Indice_I)
                If NOR_nor = NormativaUsata.EC Then
                    cella.Inserisci(" = ")
                    cella.Inserisci(MAT1_EC_pie_fvk0_fnd, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
                Else
                    cella.Inserisci(" = ")
                    cella.Inserisci(MAT1_NTC_pie_fvk0_fnd, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
                End If
                cella.ACapo()
                ' --- mu -----------------------------------
                cella.Inserisci("- ", stileNorm)
                ' The Greek "m" here carries no subscript, unlike mu_i and mu_e above.
                cella.Inserisci("m", RelStileTes.RelCarTipo.Greco)
                If NOR_nor = NormativaUsata.EC Then
                    cella.Inserisci(" = " & CStr(MAT1_EC_pie_mu_fnd), stileNorm)
                Else
                    cella.Inserisci(" = " & CStr(MAT1_NTC_pie_mu_fnd), stileNorm)
                End If
                cella.ACapo()
                ' --- E ------------------------------------
                If NOR_nor = NormativaUsata.EC Then
                    cella.Inserisci("- E = ")
                    cella.Inserisci(MAT1_EC_pie_E_fnd, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
                Else
                    cella.Inserisci("- E = ")
                    cella.Inserisci(MAT1_NTC_pie_E_fnd, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
                End If
                cella.ACapo()
                '-----------------------------------------
                ' --- gammaM (statico) ---------------------
                cella.Inserisci("- ", stileNorm)
                cella.Inserisci("g", RelStileTes.RelCarTipo.Greco)
                If NOR_nor = NormativaUsata.EC Then
                    cella.Inserisci(lin_txt_("m (statico) = ", "m (static) = ", "m (statique) = ", lc) & CStr(MAT1_EC_pie_gammaM_fnd), stileNorm)
                Else
                    cella.Inserisci(lin_txt_("m (statico) = ", "m (static) = ", "m (statique) = ", lc) & CStr(MAT1_NTC_pie_gammaM_fnd), stileNorm)
                End If
                cella.ACapo()
                '------------------------------------------
                ' --- gammaM (sismico) ---------------------
                cella.Inserisci("- ", stileNorm)
                cella.Inserisci("g", RelStileTes.RelCarTipo.Greco)
                If NOR_nor = NormativaUsata.EC Then
                    cella.Inserisci(lin_txt_("m (sismico) = ", "m (seismic) = ", "m (dynamique) = ", lc) & CStr(MAT1_EC_pie_gammaMs_fnd), stileNorm)
                Else
                    cella.Inserisci(lin_txt_("m (sismico) = ", "m (seismic) = ", "m (dynamique) = ", lc) & CStr(MAT1_NTC_pie_gammaMs_fnd), stileNorm)
                End If
                cella.ACapo()
                '------------------------------------------
                ' --- gamma --------------------------------
                cella.Inserisci("- ", stileNorm)
                cella.Inserisci("g", RelStileTes.RelCarTipo.Greco)
                If NOR_nor = NormativaUsata.EC Then
                    cella.Inserisci(lin_txt_(" (p.vol.) = ", " (unit wt.) = ", " (poids vol.) = ", lc))
                    cella.Inserisci(MAT1_EC_pie_gamma_fnd, UMisConvenzioni.Tipologia.PesoSpecifico, con, oMis, stileNorm)
                Else
                    cella.Inserisci(lin_txt_(" (p.vol.) = ", " (unit wt.) = ", " (poids vol.) = ", lc))
                    cella.Inserisci(MAT1_NTC_pie_gamma_fnd, UMisConvenzioni.Tipologia.PesoSpecifico, con, oMis, stileNorm)
                End If
                '------------------------------------------
            End If
            ' -------------------- FINE Fondazione (sismico, fusto/fondazione) -------------------------
        End If
        'calcestruzzo solo armato
        If ESG1_tipo = Tipo_Muro.a_ca OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
            ' This concrete cell comes after any masonry cells in the row, matching the header
            ' order for the mixed type. b_usa_f_ca_fnd is declared here but assigned only after
            ' the main concrete values.
            cella = New RelTabCella(riga)
            Dim b_usa_f_ca_fnd As Boolean

            If NOR_nor = NormativaUsata.EC Then
                Dim valori As Array
                ' Enum.GetValues returns the ClasseCLS members ordered by underlying value.
                ' MAT1_EC_cls_tipoCls is used as a position in that array, not as an enum value: 0
                ' picks the first member in that order. The position must lie from 0 to the member
                ' count minus one, or Array.GetValue throws IndexOutOfRangeException.
                valori = System.Enum.GetValues(GetType(NorEC2p1v2010.ClasseCLS))
                cella.Inserisci(lin_txt_("- Descrizione = ", "- Description = ", "- Description = ", lc) & NorEC2p1v2010.ClsNome(valori.GetValue(MAT1_EC_cls_tipoCls)), stileNorm)
            Else
                ' For NTC the stored index first goes through ConvertiIndiceClsANTC, and the name
                ' then comes from NorNTC17gen18.ClsNome. EC and NTC class names therefore come
                ' from different norm modules.
                cella.Inserisci(lin_txt_("- Descrizione = ", "- Description = ", "- Description = ", lc) & NorNTC17gen18.ClsNome(ConvertiIndiceClsANTC(MAT1_NTC_cls_tipoCls)), stileNorm)
            End If
            cella.ACapo()
            ' The concrete values run in this order: fck, gamma_c, fcd, Ecm, alpha_cc, eps_c2,
            ' eps_cu2 and unit weight. The footing cell below repeats the same order.
            cella.Inserisci("- f", stileNorm)
            cella.Inserisci("ck", RelStileTes.RelPosTesto.Indice_I)
            If NOR_nor = NormativaUsata.EC Then
                cella.Inserisci(" = ")
                cella.Inserisci(MAT1_EC_cls_fck, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
            Else
                cella.Inserisci(" = ")
                cella.Inserisci(MAT1_NTC_cls_fck, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
            End If
            cella.ACapo()
            'gammac
            cella.Inserisci("- ", stileNorm)
            ' gamma_c is a dimensionless partial factor, so it goes through CStr and is not passed
            ' with a Tipologia.
            cella.Inserisci("g", RelStileTes.RelCarTipo.Greco)
            cella.Inserisci("c", RelStileTes.RelPosTesto.Indice_I)
            If NOR_nor = NormativaUsata.EC Then
                cella.Inserisci(" = " & CStr(MAT1_EC_cls_gammac), stileNorm)
            Else
                cella.Inserisci(" = " & CStr(MAT1_NTC_cls_gammac), stileNorm)
            End If
            cella.ACapo()
            'fcd
            cella.Inserisci("- f", stileNorm)
            cella.Inserisci("cd", RelStileTes.RelPosTesto.Indice_I)
            If NOR_nor = NormativaUsata.EC Then
                cella.Inserisci(" = ")
                cella.Inserisci(MAT1_EC_cls_fcd, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
            Else
                cella.Inserisci(" = ")
                cella.Inserisci(MAT1_NTC_cls_fcd, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
            End If
            cella.ACapo()
            'Ecm
            cella.Inserisci("- E", stileNorm)
            cella.Inserisci("cm", RelStileTes.RelPosTesto.Indice_I)
            If NOR_nor = NormativaUsata.EC Then
                cella.Inserisci(" = ")
                cella.Inserisci(MAT1_EC_cls_E, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
            Else
                cella.Inserisci(" = ")
                cella.Inserisci(MAT1_NTC_cls_E, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
            End If
            cella.ACapo()
            'alfacc
            cella.Inserisci("- ", stileNorm)
            ' alpha_cc is built from a Greek "a" with subscript "cc" and written with CStr, like
            ' the other coefficients.
            cella.Inserisci("a", RelStileTes.RelCarTipo.Greco)
            cella.Inserisci("cc", RelStileTes.RelPosTesto.Indice_I)
            If NOR_nor = NormativaUsata.EC Then
                cella.Inserisci(" = " & CStr(MAT1_EC_cls_alfacc), stileNorm)
            Else
                cella.Inserisci(" = " & CStr(MAT1_NTC_cls_alfacc), stileNorm)
            End If
            cella.ACapo()
            'eps c2
            cella.Inserisci("- ", stileNorm)
            ' The strains use the format "{0:N4}": four decimals with the current culture's
            ' separators, then a literal " %". For example, 0.2 becomes "0.2000 %" under an
            ' English culture and "0,2000 %" under Italian. The stored number is printed as it is,
            ' with no scaling.
            cella.Inserisci("e", RelStileTes.RelCarTipo.Greco)
            cella.Inserisci("c2", RelStileTes.RelPosTesto.Indice_I)
            If NOR_nor = NormativaUsata.EC Then
                cella.Inserisci(" = " & String.Format("{0:N4}", MAT1_EC_cls_epsilonC2) & " %", stileNorm)
            Else
                cella.Inserisci(" = " & String.Format("{0:N4}", MAT1_NTC_cls_epsilonC2) & " %", stileNorm)
            End If
            cella.ACapo()
            'eps cu2
            cella.Inserisci("- ", stileNorm)
            cella.Inserisci("e", RelStileTes.RelCarTipo.Greco)
            cella.Inserisci("cu2", RelStileTes.RelPosTesto.Indice_I)
            If NOR_nor = NormativaUsata.EC Then
                cella.Inserisci(" = " & String.Format("{0:N4}", MAT1_EC_cls_epsilonCu2) & " %", stileNorm)
            Else
                cella.Inserisci(" = " & String.Format("{0:N4}", MAT1_NTC_cls_epsilonCu2) & " %", stileNorm)
            End If
            cella.ACapo()
            'gamma
            cella.Inserisci("- ", stileNorm)
            ' The unit weight closes the concrete cell without a trailing ACapo.
            cella.Inserisci("g", RelStileTes.RelCarTipo.Greco)
            If NOR_nor = NormativaUsata.EC Then
                cella.Inserisci(lin_txt_(" (p.vol.) = ", " (unit wt.) = ", " (poids vol.) = ", lc))
                cella.Inserisci(MAT1_EC_cls_gamma, UMisConvenzioni.Tipologia.PesoSpecifico, con, oMis, stileNorm)
            Else
                cella.Inserisci(lin_txt_(" (p.vol.) = ", " (unit wt.) = ", " (poids vol.) = ", lc))
                cella.Inserisci(MAT1_NTC_cls_gamma, UMisConvenzioni.Tipologia.PesoSpecifico, con, oMis, stileNorm)
            End If
            ' ---------------- calcestruzzo fondazione (solo sismico, solo fusto/fondazione) -------------------------
            b_usa_f_ca_fnd = False
            If NOR_nor = NormativaUsata.EC Then
                b_usa_f_ca_fnd = MAT1_EC_cls_usa_fnd
            Else
                b_usa_f_ca_fnd = MAT1_NTC_cls_usa_fnd
            End If
            If b_usa_f_ca_fnd Then
                ' The footing concrete cell mirrors the main concrete cell line for line, reading
                ' the _fnd fields instead.
                cella = New RelTabCella(riga)
                If NOR_nor = NormativaUsata.EC Then
                    Dim valori As Array
                    valori = System.Enum.GetValues(GetType(NorEC2p1v2010.ClasseCLS))
                    ' The same position rule applies: MAT1_EC_cls_tipoCls_fnd indexes the
                    ' ClasseCLS values array.
                    cella.Inserisci(lin_txt_("- Descrizione = ", "- Description = ", "- Description = ", lc) & NorEC2p1v2010.ClsNome(valori.GetValue(MAT1_EC_cls_tipoCls_fnd)), stileNorm)
                Else
                    cella.Inserisci(lin_txt_("- Descrizione = ", "- Description = ", "- Description = ", lc) & NorNTC17gen18.ClsNome(ConvertiIndiceClsANTC(MAT1_NTC_cls_tipoCls_fnd)), stileNorm)
                End If
                cella.ACapo()
                cella.Inserisci("- f", stileNorm)
                cella.Inserisci("ck", RelStileTes.RelPosTesto.Indice_I)
                If NOR_nor = NormativaUsata.EC Then
                    cella.Inserisci(" = ")
                    cella.Inserisci(MAT1_EC_cls_fck_fnd, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
                Else
                    cella.Inserisci(" = ")
                    cella.Inserisci(MAT1_NTC_cls_fck_fnd, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
                End If
                cella.ACapo()
                cella.Inserisci("- ", stileNorm)
                cella.Inserisci("g", RelStileTes.RelCarTipo.Greco)
                cella.Inserisci("c", RelStileTes.RelPosTesto.Indice_I)
                If NOR_nor = NormativaUsata.EC Then
                    cella.Inserisci(" = " & CStr(MAT1_EC_cls_gammac_fnd), stileNorm)
                Else
                    cella.Inserisci(" = " & CStr(MAT1_NTC_cls_gammac_fnd), stileNorm)
                End If
                cella.ACapo()
                cella.Inserisci("- f", stileNorm)
                cella.Inserisci("cd", RelStileTes.RelPosTesto.Indice_I)
                If NOR_nor = NormativaUsata.EC Then
                    cella.Inserisci(" = ")
                    cella.Inserisci(MAT1_EC_cls_fcd_fnd, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
                Else
                    cella.Inserisci(" = ")
                    cella.Inserisci(MAT1_NTC_cls_fcd_fnd, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
                End If
                cella.ACapo()
                cella.Inserisci("- E", stileNorm)
                cella.Inserisci("cm", RelStileTes.RelPosTesto.Indice_I)
                If NOR_nor = NormativaUsata.EC Then
                    cella.Inserisci(" = ")
                    cella.Inserisci(MAT1_EC_cls_E_fnd, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
                Else
                    cella.Inserisci(" = ")
                    cella.Inserisci(MAT1_NTC_cls_E_fnd, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
                End If
                cella.ACapo()
                cella.Inserisci("- ", stileNorm)
                cella.Inserisci("a", RelStileTes.RelCarTipo.Greco)
                cella.Inserisci("cc", RelStileTes.RelPosTesto.Indice_I)
                If NOR_nor = NormativaUsata.EC Then
                    cella.Inserisci(" = " & CStr(MAT1_EC_cls_alfacc_fnd), stileNorm)
                Else
                    cella.Inserisci(" = " & CStr(MAT1_NTC_cls_alfacc_fnd), stileNorm)
                End If
                cella.ACapo()
                cella.Inserisci("- ", stileNorm)
                cella.Inserisci("e", RelStileTes.RelCarTipo.Greco)
                cella.Inserisci("c2", RelStileTes.RelPosTesto.Indice_I)
                If NOR_nor = NormativaUsata.EC Then
                    cella.Inserisci(" = " & String.Format("{0:N4}", MAT1_EC_cls_epsilonC2_fnd) & " %", stileNorm)
                Else
                    cella.Inserisci(" = " & String.Format("{0:N4}", MAT1_NTC_cls_epsilonC2_fnd) & " %", stileNorm)
                End If
                cella.ACapo()
                cella.Inserisci("- ", stileNorm)
                cella.Inserisci("e", RelStileTes.RelCarTipo.Greco)
                cella.Inserisci("cu2", RelStileTes.RelPosTesto.Indice_I)
                If NOR_nor = NormativaUsata.EC Then
                    cella.Inserisci(" = " & String.Format("{0:N4}", MAT1_EC_cls_epsilonCu2_fnd) & " %", stileNorm)
                Else
                    cella.Inserisci(" = " & String.Format("{0:N4}", MAT1_NTC_cls_epsilonCu2_fnd) & " %", stileNorm)
                End If
                cella.ACapo()
                cella.Inserisci("- ", stileNorm)
                cella.Inserisci("g", RelStileTes.RelCarTipo.Greco)
                If NOR_nor = NormativaUsata.EC Then
                    cella.Inserisci(lin_txt_(" (p.vol.) = ", " (unit wt.) = ", " (poids vol.) = ", lc))
                    cella.Inserisci(MAT1_EC_cls_gamma_fnd, UMisConvenzioni.Tipologia.PesoSpecifico, con, oMis, stileNorm)
                Else
                    cella.Inserisci(lin_txt_(" (p.vol.) = ", " (unit wt.) = ", " (poids vol.) = ", lc))
                    cella.Inserisci(MAT1_NTC_cls_gamma_fnd, UMisConvenzioni.Tipologia.PesoSpecifico, con, oMis, stileNorm)
                End If
            End If
            ' ---------------- FINE calcestruzzo fondazione (solo sismico, solo fusto/fondazione) --------------------
            'acciaio
            cella = New RelTabCella(riga)
            If NOR_nor = NormativaUsata.EC Then
                ' Unlike the masonry descriptions, the steel description is written without an
                ' emptiness check.
                cella.Inserisci(lin_txt_("- Descrizione = ", "- Description = ", "- Description = ", lc) & MAT1_EC_acc_descr, stileNorm)
                cella.ACapo()
                cella.Inserisci("- E = ")
                cella.Inserisci(MAT1_EC_acc_E, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
            Else
                cella.Inserisci(lin_txt_("- Descrizione = ", "- Description = ", "- Description = ", lc) & MAT1_NTC_acc_descr, stileNorm)
                cella.ACapo()
                cella.Inserisci("- E = ")
                cella.Inserisci(MAT1_NTC_acc_E, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
            End If
            cella.ACapo()
            cella.Inserisci("- f", stileNorm)
            ' The steel values run in this order: E, fyk, ftk, eps_yd, eps_ud, gamma_s, fyd and
            ' fud. Stresses go through Tensioni; strains and the factor are preformatted text.
            cella.Inserisci("yk", RelStileTes.RelPosTesto.Indice_I)
            If NOR_nor = NormativaUsata.EC Then
                cella.Inserisci(" = ")
                cella.Inserisci(MAT1_EC_acc_fyk, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
            Else
                cella.Inserisci(" = ")
                cella.Inserisci(MAT1_NTC_acc_fyk, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
            End If
            cella.ACapo()
            'ftk
            cella.Inserisci("- f", stileNorm)
            cella.Inserisci("tk", RelStileTes.RelPosTesto.Indice_I)
            If NOR_nor = NormativaUsata.EC Then
                cella.Inserisci(" = ")
                cella.Inserisci(MAT1_EC_acc_ftk, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
            Else
                cella.Inserisci(" = ")
                cella.Inserisci(MAT1_NTC_acc_ftk, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
            End If
            cella.ACapo()
            'eps yd
            cella.Inserisci("- ", stileNorm)
            cella.Inserisci("e", RelStileTes.RelCarTipo.Greco)
            cella.Inserisci("yd", RelStileTes.RelPosTesto.Indice_I)
            If NOR_nor = NormativaUsata.EC Then
                ' The same N4 format and " %" suffix used for the concrete strains applies to the
                ' steel strains.
                cella.Inserisci(" = " & String.Format("{0:N4}", MAT1_EC_acc_epsilonYD) & " %", stileNorm)
            Else
                cella.Inserisci(" = " & String.Format("{0:N4}", MAT1_NTC_acc_epsilonYD) & " %", stileNorm)
            End If
            cella.ACapo()
            'eps ud
            cella.Inserisci("- ", stileNorm)
            cella.Inserisci("e", RelStileTes.RelCarTipo.Greco)
            cella.Inserisci("ud", RelStileTes.RelPosTesto.Indice_I)
            If NOR_nor = NormativaUsata.EC Then
                cella.Inserisci(" = " & String.Format("{0:N4}", MAT1_EC_acc_epsilonUD) & " %", stileNorm)
            Else
                cella.Inserisci(" = " & String.Format("{0:N4}", MAT1_NTC_acc_epsilonUD) & " %", stileNorm)
            End If
            cella.ACapo()
            'g
            cella.Inserisci("- ", stileNorm)
            cella.Inserisci("g", RelStileTes.RelCarTipo.Greco)
            ' gamma_s pairs a Greek "g" with subscript "s" and is written with CStr.
            cella.Inserisci("s", RelStileTes.RelPosTesto.Indice_I)
            If NOR_nor = NormativaUsata.EC Then
                cella.Inserisci(" = " & CStr(MAT1_EC_acc_gammaS), stileNorm)
            Else
                cella.Inserisci(" = " & CStr(MAT1_NTC_acc_gammaS), stileNorm)
            End If
            cella.ACapo()
            'fyd
            cella.Inserisci("- f", stileNorm)
            cella.Inserisci("yd", RelStileTes.RelPosTesto.Indice_I)
            If NOR_nor = NormativaUsata.EC Then
                cella.Inserisci(" = ")
                cella.Inserisci(MAT1_EC_acc_fyd, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
            Else
                cella.Inserisci(" = ")
                cella.Inserisci(MAT1_NTC_acc_fyd, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
            End If
            cella.ACapo()
            'fud
            cella.Inserisci("- f", stileNorm)
            ' fud ends without an ACapo. The tieback block below adds its own line break before
            ' writing anything.
            cella.Inserisci("ud", RelStileTes.RelPosTesto.Indice_I)
            If NOR_nor = NormativaUsata.EC Then
                cella.Inserisci(" = ")
                cella.Inserisci(MAT1_EC_acc_fud, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
            Else
                cella.Inserisci(" = ")
                cella.Inserisci(MAT1_NTC_acc_fud, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
            End If
            ' Tieback steel data goes into the same steel cell, and only when ESG1_tirt_si is set.
            ' Because this sits inside the concrete branch, a pure masonry wall never shows it.
            If ESG1_tirt_si Then
                cella.ACapo()
                cella.Inserisci(lin_txt_("- Acciaio tiranti: ", "- Tieback steel: ", "- Acies des tirants: ", lc), stileGrass)
                cella.ACapo()
                If NOR_nor = NormativaUsata.EC Then
                    cella.Inserisci(lin_txt_("- tensione massima = ", "- ultimate strength = ", "- tension de rupture = ", lc))
                    cella.Inserisci(MAT1_EC_tirt_Tmax, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
                    cella.ACapo()
                    cella.Inserisci(lin_txt_("- tensione rif. verifiche = ", "- max allowable strength = ", "- tension limite pour le calcul = ", lc))
                    cella.Inserisci(MAT1_EC_tirt_Tmax_usato, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
                    ' The multiplier goes in parentheses straight after the reference stress.
                    ' ToString formats it with the current culture.
                    cella.Inserisci("(" & MAT1_EC_tirt_Tmax_usato_molt.ToString & ")", stileNorm)
                    cella.ACapo()
                    cella.Inserisci(lin_txt_("- modulo elastico = ", "- modulus of elasticity = ", "- module d'élasticité = ", lc))
                    cella.Inserisci(MAT1_EC_tirt_E, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
                Else
                    cella.Inserisci(lin_txt_("- tensione massima = ", "- ultimate strength = ", "- tension de rupture = ", lc))
                    cella.Inserisci(MAT1_NTC_tirt_Tmax, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
                    cella.ACapo()
                    cella.Inserisci(lin_txt_("- tensione rif. verifiche = ", "- max allowable strength = ", "- tension limite pour le calcul = ", lc))
                    cella.Inserisci(MAT1_NTC_tirt_Tmax_usato, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
                    cella.Inserisci("(" & MAT1_NTC_tirt_Tmax_usato_molt.ToString & ")", stileNorm)
                    cella.ACapo()
                    cella.Inserisci(lin_txt_("- modulo elastico = ", "- modulus of elasticity = ", "- module d'élasticité = ", lc))
                    cella.Inserisci(MAT1_NTC_tirt_E, UMisConvenzioni.Tipologia.Tensioni, con, oMis, stileNorm)
                End If
            End If
        End If
        ' The exposure-class paragraphs follow the table only for a_ca; the mixed type
        ' a_fusmur_fonca gets none. There are three: stem back face, stem front face and footing.
        If ESG1_tipo = Tipo_Muro.a_ca Then
            If NOR_nor = NormativaUsata.EC Then
                ePar = New RelEParagrafo(rl)
                ePar.Inserisci(" ")
                ' The stored class passes through the two-argument lin_txt_ with lc before the
                ' period is appended. The EC labels differ from the NTC ones only by the extra
                ' space before "=" in the NTC English and French strings.
                ePar.Inserisci(lin_txt_("Condizioni ambientali (fusto, monte) = ", "Exposure class (stem, back) = ", "Classe d'exposition (rideau, arrière) = ", lc) & lin_txt_(MAT1_EC_gen_CondAmb_fm, lc) & ".")
                ePar = New RelEParagrafo(rl)
                ePar.Inserisci(" ")
                ePar.Inserisci(lin_txt_("Condizioni ambientali (fusto, valle) = ", "Exposure class (stem, front) = ", "Classe d'exposition (rideau, avant) = ", lc) & lin_txt_(MAT1_EC_gen_CondAmb_fv, lc) & ".")
                ePar = New RelEParagrafo(rl)
                ePar.Inserisci(" ")
                ePar.Inserisci(lin_txt_("Condizioni ambientali (fondazione) = ", "Exposure class (footing) = ", "Classe d'exposition (semelle) = ", lc) & lin_txt_(MAT1_EC_gen_CondAmb_fo, lc) & ".")
            Else
                ePar = New RelEParagrafo(rl)
                ePar.Inserisci(" ")
                ePar.Inserisci(lin_txt_("Condizioni ambientali (fusto, monte) = ", "Exposure class (stem, back)  = ", "Classe d'exposition (rideau, arrière)  = ", lc) & lin_txt_(MAT1_NTC_gen_CondAmb_fm, lc) & ".")
                ePar = New RelEParagrafo(rl)
                ePar.Inserisci(" ")
                ePar.Inserisci(lin_txt_("Condizioni ambientali (fusto, valle) = ", "Exposure class (stem, front)  = ", "Classe d'exposition (rideau, avant)  = ", lc) & lin_txt_(MAT1_NTC_gen_CondAmb_fv, lc) & ".")
                ePar = New RelEParagrafo(rl)
                ePar.Inserisci(" ")
                ePar.Inserisci(lin_txt_("Condizioni ambientali (fondazione) = ", "Exposure class (footing)  = ", "Classe d'exposition (semelle)  = ", lc) & lin_txt_(MAT1_NTC_gen_CondAmb_fo, lc) & ".")
            End If
        End If

    End Sub
End Module
