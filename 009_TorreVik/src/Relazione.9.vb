' Writes the "loads" chapter of a calculation report into the RelRelazione passed in. The load
' data comes from module-level CAR1_* variables, and every label is picked by lin_txt_ from an
' Italian, English and French variant according to lc. The chapter opens with a level-2 title.
' Next comes a ground-loads block, gated by rel_cb_15, with point loads and strip loads. Then
' comes a structure-loads block, gated by rel_cb_16, with top-of-wall loads and point loads on
' stem or footing. A closing sentence names the leading variable action type. Content reaches rl
' only by constructing RelETitolo and RelEParagrafo objects with rl and calling Inserisci on them,
' so the order of those calls is the order of the output.
Imports MideVan

Partial Module Relazione
#Region "1 - Dati"

    ''' <summary>
    ''' Has no return value and works only through side effects on rl. The CAR1_*, rel_cb_* and
    ''' FEM_temp_ka values must already be set before the call, because they are read directly and
    ''' never validated. The convention object con is forwarded to every numeric Inserisci call that
    ''' takes a UMisConvenzioni.Tipologia, and that call formats the value for its quantity kind.
    ''' </summary>
    Public Sub Cap_Carichi(ByVal rl As RelRelazione, ByVal lc As String, ByVal con As UMisConvenzioni)

        ' One default text option is shared by every numeric insertion below, so all values are
        ' formatted the same way.
        Dim opt As UMis.OpzTesto = UMis.OpzTesto.Predefinito

        Dim par As RelEParagrafo
        Dim tit As RelETitolo
        Dim sTes As RelStileTes
        Dim sTesGra As RelStileTes

        sTes = New RelStileTes
        sTes.CarAltezza = 8
        ' sTesGra is created with default settings and is the style handed to almost every detail
        ' line below.
        sTesGra = New RelStileTes
        ' The chapter heading uses level 2. Sub-blocks use level 3 and individual load groups use
        ' level 4, which gives a three-level heading hierarchy.
        tit = New RelETitolo(lin_txt_("- Carichi", "- Loads", "- Charges", lc), 2, rl)
        par = New RelEParagrafo(rl)
        ' A paragraph holding a single space serves as a spacer after each heading. The same
        ' pattern appears after each title below.
        par.Inserisci(" ")

        ' c, cc and c1 index the three per-load arrays. i counts how many of the three top-of-wall
        ' load slots are enabled.
        Dim c, cc, i, c1, i1 As Integer

        '--------------------------------------------------------------------------------------------------------------------------------

        If rel_cb_15 Then

            ' The level-3 ground heading appears only when rel_cb_15 is set and at least one kind
            ' of ground load is enabled. With neither kind enabled, the block writes nothing at
            ' all.
            If CAR1_Tpun_si Or CAR1_Tnas_si Then

                tit = New RelETitolo(lin_txt_("- Carichi sul Terreno", "- Surcharges", "- Charges sur le terre-plein", lc), 3, rl)
                par = New RelEParagrafo(rl)
                par.Inserisci(" ")

                'carichi puntiformi terreno

                If CAR1_Tpun_si Then

                    tit = New RelETitolo(lin_txt_("- Carichi Puntiformi:", "- Concentrated Loads:", "- Charges locales:", lc), 4, rl)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(" ")
                    ' Walks the parallel CAR1_Tpun_* arrays from 0 to CAR1_Tpun_num - 1. The
                    ' printed number is 1-based, so c = 0 prints "Load 1:". A count of 0 leaves
                    ' just the level-4 heading and its spacer.
                    For c = 0 To CAR1_Tpun_num - 1
                        par = New RelEParagrafo(rl)
                        par.Inserisci(lin_txt_("Carico ", "Load ", "Charge ", lc) & (c + 1).ToString & ":")
                        par = New RelEParagrafo(rl)
                        par.Inserisci(vbTab & lin_txt_("- descrizione = ", "- description = ", "- description = ", lc) & CAR1_Tpun_desc(c), sTesGra)
                        par = New RelEParagrafo(rl)
                        ' The load type is printed from its ToString with underscores turned into
                        ' spaces, so a name written as A_B appears as "A B". The same conversion
                        ' is used for every type field in this method.
                        par.Inserisci(vbTab & lin_txt_("- tipologia = ", "- type = ", "- type = ", lc) & CAR1_Tpun_tipo(c).ToString.Replace("_", " "), sTesGra)
                        ' A z_tipo of 0 prints the "on profile" wording and only the x coordinate.
                        ' Any other value prints the user-level wording and an "(x;z)" pair, with
                        ' both parts formatted as lengths.
                        If CAR1_Tpun_z_tipo(c) = 0 Then
                            par = New RelEParagrafo(rl)
                            par.Inserisci(vbTab & lin_txt_("- tipo inserimento = sul profilo", "- arrangement = on slope faces", "- disposition = sur le terre-plein", lc), sTesGra)
                            par = New RelEParagrafo(rl)
                            par.Inserisci(vbTab & lin_txt_("- coord. x = ", "- coord. x = ", "- coord. x = ", lc))
                            par.Inserisci(CAR1_Tpun_X(c), UMisConvenzioni.Tipologia.Lunghezza, con, opt, sTesGra)
                        Else
                            par = New RelEParagrafo(rl)
                            par.Inserisci(vbTab & lin_txt_("- tipo inserimento = quota utente", "- arrangement = custom level", "- disposition = niveau personnalisé", lc), sTesGra)
                            par = New RelEParagrafo(rl)
                            par.Inserisci(vbTab & lin_txt_("- coord. (x;z) = ", "- coord. (x;z) = ", "- coord. (x;z) = ", lc), sTesGra)
                            par.Inserisci(CAR1_Tpun_X(c), UMisConvenzioni.Tipologia.Lunghezza, con, opt, sTesGra)
                            par.Inserisci(";", sTesGra)
                            par.Inserisci(CAR1_Tpun_Z(c), UMisConvenzioni.Tipologia.Lunghezza, con, opt, sTesGra)
                        End If
                        par = New RelEParagrafo(rl)
                        par.Inserisci(vbTab & lin_txt_("- intensità = ", "- magnitude = ", "- valeur = ", lc), sTesGra)
                        ' Point-load intensity is formatted with the Carico_distribuito quantity
                        ' kind. Strip loads below use Carico_distribuito_nastriforme instead.
                        par.Inserisci(CAR1_Tpun_N(c), UMisConvenzioni.Tipologia.Carico_distribuito, con, opt, sTesGra)
                    Next

                End If

                'carichi nastriformi terreno

                If CAR1_Tnas_si Then

                    tit = New RelETitolo(lin_txt_("- Carichi Nastriformi:", "Linearly distributed Loads:", "- Charges linéaires:", lc), 4, rl)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(" ")
                    ' Same structure as the point-load loop, over indexes 0 to CAR1_Tnas_num - 1
                    ' of the CAR1_Tnas_* arrays.
                    For cc = 0 To CAR1_Tnas_num - 1
                        par = New RelEParagrafo(rl)
                        par.Inserisci(lin_txt_("Carico ", "Load ", "Charge ", lc) & (cc + 1).ToString & ":")
                        par = New RelEParagrafo(rl)
                        par.Inserisci(vbTab & lin_txt_("- descrizione = ", "- description = ", "- description = ", lc) & CAR1_Tnas_desc(cc), sTesGra)
                        par = New RelEParagrafo(rl)
                        par.Inserisci(vbTab & lin_txt_("- tipologia = ", "- type = ", "- type = ", lc) & CAR1_Tnas_tipo(cc).ToString.Replace("_", " "), sTesGra)
                        ' The diffusion-model line is written only when FEM_temp_ka is False.
                        ' CAR1_Tnas_modo 0 prints Boussinesq and 1 prints the uniform-load model.
                        ' The paragraph is created before the modo test, so any other modo value
                        ' still yields a paragraph with nothing inserted.
                        If Not FEM_temp_ka Then
                            par = New RelEParagrafo(rl)
                            If CAR1_Tnas_modo(cc) = 0 Then
                                par.Inserisci(vbTab & lin_txt_("- modello diffusione carico = Boussinesq", "- stress distribution model = Boussinesq", "- diffusion de la charge dans le terrain = Boussinesq", lc), sTesGra)
                            ElseIf CAR1_Tnas_modo(cc) = 1 Then
                                par.Inserisci(vbTab & lin_txt_("- modello diffusione carico = carico uniforme infinitamente esteso", "- stress distribution model = uniform load", "- diffusion de la charge dans le terrain = uniforme", lc), sTesGra)
                            End If
                        End If
                        par = New RelEParagrafo(rl)
                        ' Both extremes go on one line as "xi;xf", each formatted as a length.
                        par.Inserisci(vbTab & lin_txt_("- estremi (xi;xf) = ", "- boundaries (xs;xe) = ", "- extrêmes (xi;xf) = ", lc), sTesGra)
                        par.Inserisci(CAR1_Tnas_xi(cc), UMisConvenzioni.Tipologia.Lunghezza, con, opt, sTesGra)
                        par.Inserisci(";")
                        par.Inserisci(CAR1_Tnas_xf(cc), UMisConvenzioni.Tipologia.Lunghezza, con, opt, sTesGra)
                        ' z_tipo 0 means the load sits on the profile, and CAR1_Tnas_prz then only
                        ' selects the wording: 0 adds "horizontal", any other value omits it. A
                        ' nonzero z_tipo prints the user level z inside parentheses.
                        If CAR1_Tnas_z_tipo(cc) = 0 Then
                            If CAR1_Tnas_prz(cc) = 0 Then
                                par = New RelEParagrafo(rl)
                                par.Inserisci(vbTab & lin_txt_("- tipo inserimento = sul profilo, orizzontale", "- arrangement = on the slope, horizontal", "- disposition = sur le terre-plein, horizontal", lc), sTesGra)
                            Else
                                par = New RelEParagrafo(rl)
                                par.Inserisci(vbTab & lin_txt_("- tipo inserimento = sul profilo", "- arrangement = on slope faces", "- disposition = sur le terre-plein", lc), sTesGra)
                            End If
                        Else
                            par = New RelEParagrafo(rl)
                            par.Inserisci(vbTab & lin_txt_("- tipo inserimento = quota utente (z = ", "- arrangement = custom level (z = ", "- disposition = niveau personnalisé (z = ", lc), sTesGra)
                            par.Inserisci(CAR1_Tnas_z(cc), UMisConvenzioni.Tipologia.Lunghezza, con, opt, sTesGra)
                            par.Inserisci(")", sTesGra)
                        End If
                        ' When CAR1_Tnas_rett is True, int0 is printed as the single magnitude.
                        ' Otherwise int0 is printed as the start value and int1 as the end value,
                        ' each on its own line.
                        If CAR1_Tnas_rett(cc) = True Then
                            par = New RelEParagrafo(rl)
                            par.Inserisci(vbTab & lin_txt_("- intensità = ", "- magnitude = ", "- valeur = ", lc), sTesGra)
                            par.Inserisci(CAR1_Tnas_int0(cc), UMisConvenzioni.Tipologia.Carico_distribuito_nastriforme, con, opt, sTesGra)
                        Else
                            par = New RelEParagrafo(rl)
                            par.Inserisci(vbTab & lin_txt_("- intensità iniziale = ", "- magnitude (start) = ", "- valeur (début) = ", lc), sTesGra)
                            par.Inserisci(CAR1_Tnas_int0(cc), UMisConvenzioni.Tipologia.Carico_distribuito_nastriforme, con, opt, sTesGra)
                            par = New RelEParagrafo(rl)
                            par.Inserisci(vbTab & lin_txt_("- intensità finale = ", "- magnitude (end) = ", "- valeur (fin) = ", lc), sTesGra)
                            par.Inserisci(CAR1_Tnas_int1(cc), UMisConvenzioni.Tipologia.Carico_distribuito_nastriforme, con, opt, sTesGra)
                        End If
                    Next

                End If

            End If

        End If

        '--------------------------------------------------------------------------------------------------------------------------------

        If rel_cb_16 Then

            ' The level-3 structure heading is written whenever rel_cb_16 is set, even if none of
            ' the structure-load flags below is enabled.
            tit = New RelETitolo(lin_txt_("- Carichi sulla Struttura", "- Loads acting on the Wall", "- Charges sur le mur", lc), 3, rl)
            par = New RelEParagrafo(rl)
            par.Inserisci(" ")

            'carichi testa muro
            If CAR1_Tst_si Then
                ' Counts the enabled top-of-wall slots, giving a value from 0 to 3. These slots
                ' are read only when CAR1_Tst_si is also True.
                i = 0
                If CAR1_Tst_1_si Then i += 1
                If CAR1_Tst_2_si Then i += 1
                If CAR1_Tst_3_si Then i += 1
                ' The Integer i is converted to Boolean, so any nonzero count enters and 0 skips
                ' the top-of-wall heading entirely.
                If i Then ' Still need to report them
                    ' With exactly one slot enabled, exactly one flag is True, so the ElseIf chain
                    ' below always reaches the branch for that slot. For example, with only slot 2
                    ' on, i = 1 and the "Load 2:" branch runs.
                    If i = 1 Then ' If only one of the three is present
                        tit = New RelETitolo(lin_txt_("- Carichi in Testa muro:", "- Loads on top of the wall:", "- Charge direct en tête de mur:", lc), 4, rl)
                        par = New RelEParagrafo(rl)
                        par.Inserisci(lin_txt_("In testa al muro è applicata la seguente terna di sollecitazione:", "The following forces are acting on top of the wall:", "Le suivant triplet d'efforts est appliqué en tête de mur:", lc))
                        If CAR1_Tst_1_si Then
                            par = New RelEParagrafo(rl)
                            par.Inserisci(lin_txt_("Carico 1:", "Load 1:", "Charge 1:", lc))
                            par = New RelEParagrafo(rl)
                            par.Inserisci(vbTab & lin_txt_(" - descrizione = ", " - description = ", " - description = ", lc) & CAR1_Tst_desc, sTesGra)
                            par = New RelEParagrafo(rl)
                            par.Inserisci(vbTab & lin_txt_(" - tipologia = ", " - type = ", " - type = ", lc) & CAR1_Tst_tipo.ToString.Replace("_", " "), sTesGra)
                            par = New RelEParagrafo(rl)
                            par.Inserisci(vbTab & lin_txt_(" - N = ", " - N = ", " - N = ", lc), sTesGra)
                            par.Inserisci(CAR1_Tst_N, UMisConvenzioni.Tipologia.Carichi, con, opt, sTesGra)
                            ' The " a modulo" suffix is a literal string that does not go through
                            ' lin_txt_, so it reads the same in every language. The same holds
                            ' wherever it is appended below.
                            par.Inserisci(" a modulo", sTesGra)
                            par = New RelEParagrafo(rl)
                            par.Inserisci(vbTab & lin_txt_(" - M = ", " - M = ", " - M = ", lc), sTesGra)
                            ' Moments are formatted with the Momenti quantity kind, while N and T
                            ' both use Carichi.
                            par.Inserisci(CAR1_Tst_M, UMisConvenzioni.Tipologia.Momenti, con, opt, sTesGra)
                            par.Inserisci(" a modulo", sTesGra)
                            par = New RelEParagrafo(rl)
                            par.Inserisci(vbTab & lin_txt_(" - T = ", " - T = ", " - T = ", lc), sTesGra)
                            par.Inserisci(CAR1_Tst_T, UMisConvenzioni.Tipologia.Carichi, con, opt, sTesGra)
                            par.Inserisci(" a modulo", sTesGra)
                        ElseIf CAR1_Tst_2_si Then
                            par = New RelEParagrafo(rl)
                            par.Inserisci(lin_txt_("Carico 2:", "Load 2:", "Charge 2:", lc))
                            par = New RelEParagrafo(rl)
                            par.Inserisci(vbTab & lin_txt_(" - descrizione = ", " - description = ", " - description = ", lc) & CAR1_Tst_2_desc, sTesGra)
                            par = New RelEParagrafo(rl)
                            par.Inserisci(vbTab & lin_txt_(" - tipologia = ", " - type = ", " - type = ", lc) & CAR1_Tst_2_tipo.ToString.Replace("_", " "), sTesGra)
                            par = New RelEParagrafo(rl)
                            par.Inserisci(vbTab & lin_txt_(" - N = ", " - N = ", " - N = ", lc), sTesGra)
                            par.Inserisci(CAR1_Tst_2_N, UMisConvenzioni.Tipologia.Carichi, con, opt, sTesGra)
                            par.Inserisci(" a modulo", sTesGra)
                            par = New RelEParagrafo(rl)
                            par.Inserisci(vbTab & lin_txt_(" - M = ", " - M = ", " - M = ", lc), sTesGra)
                            par.Inserisci(CAR1_Tst_2_M, UMisConvenzioni.Tipologia.Momenti, con, opt, sTesGra)
                            par.Inserisci(" a modulo", sTesGra)
                            par = New RelEParagrafo(rl)
                            par.Inserisci(vbTab & lin_txt_(" - T = ", " - T = ", " - T = ", lc), sTesGra)
                            par.Inserisci(CAR1_Tst_2_T, UMisConvenzioni.Tipologia.Carichi, con, opt, sTesGra)
                            par.Inserisci(" a modulo", sTesGra)
                        ElseIf CAR1_Tst_3_si Then
                            par = New RelEParagrafo(rl)
                            par.Inserisci(lin_txt_("Carico 3:", "Load 3:", "Charge 3:", lc))
                            par = New RelEParagrafo(rl)
                            par.Inserisci(vbTab & lin_txt_(" - descrizione = ", " - description = ", " - description = ", lc) & CAR1_Tst_3_desc, sTesGra)
                            par = New RelEParagrafo(rl)
                            par.Inserisci(vbTab & lin_txt_(" - tipologia = ", " - type = ", " - type = ", lc) & CAR1_Tst_3_tipo.ToString.Replace("_", " "), sTesGra)
                            par = New RelEParagrafo(rl)
                            par.Inserisci(vbTab & lin_txt_(" - N = ", " - N = ", " - N = ", lc), sTesGra)
                            par.Inserisci(CAR1_Tst_3_N, UMisConvenzioni.Tipologia.Carichi, con, opt, sTesGra)
                            par.Inserisci(" a modulo", sTesGra)
                            par = New RelEParagrafo(rl)
                            par.Inserisci(vbTab & lin_txt_(" - M = ", " - M = ", " - M = ", lc), sTesGra)
                            par.Inserisci(CAR1_Tst_3_M, UMisConvenzioni.Tipologia.Momenti, con, opt, sTesGra)
                            par.Inserisci(" a modulo", sTesGra)
                            par = New RelEParagrafo(rl)
                            par.Inserisci(vbTab & lin_txt_(" - T = ", " - T = ", " - T = ", lc), sTesGra)
                            par.Inserisci(CAR1_Tst_3_T, UMisConvenzioni.Tipologia.Carichi, con, opt, sTesGra)
                            par.Inserisci(" a modulo", sTesGra)
                        End If
                    Else ' Report all
                        tit = New RelETitolo(lin_txt_("- Carichi in Testa muro:", "- Loads on top of the wall:", "- Charge direct en tête de mur:", lc), 4, rl)
                        par = New RelEParagrafo(rl)
                        par.Inserisci(lin_txt_("In testa al muro è applicata la seguente terna di sollecitazione:", "The following forces are acting on top of the wall:", "Le suivant triplet d'efforts est appliqué en tête de mur:", lc))
                        If CAR1_Tst_1_si Then
                            par = New RelEParagrafo(rl)
                            par.Inserisci(lin_txt_("Carico 1:", "Load 1:", "Charge 1:", lc))
                            par = New RelEParagrafo(rl)
                            par.Inserisci(vbTab & lin_txt_(" - descrizione = ", " - description = ", " - description = ", lc) & CAR1_Tst_desc)
                            par = New RelEParagrafo(rl)
                            par.Inserisci(vbTab & lin_txt_(" - tipologia = ", " - type = ", " - type = ", lc) & CAR1_Tst_tipo.ToString.Replace("_", " "), sTesGra)
                            par = New RelEParagrafo(rl)
                            par.Inserisci(vbTab & lin_txt_(" - N = ", " - N = ", " - N = ", lc), sTesGra)
                            par.Inserisci(CAR1_Tst_N, UMisConvenzioni.Tipologia.Carichi, con, opt, sTesGra)
                            par.Inserisci(" a modulo", sTesGra)
                            par = New RelEParagrafo(rl)
                            par.Inserisci(vbTab & lin_txt_(" - M = ", " - M = ", " - M = ", lc), sTesGra)
                            par.Inserisci(CAR1_Tst_M, UMisConvenzioni.Tipologia.Momenti, con, opt, sTesGra)
                            par.Inserisci(" a modulo", sTesGra)
                            par = New RelEParagrafo(rl)
                            par.Inserisci(vbTab & lin_txt_(" - T = ", " - T = ", " - T = ", lc), sTesGra)
                            par.Inserisci(CAR1_Tst_T, UMisConvenzioni.Tipologia.Carichi, con, opt, sTesGra)
                            par.Inserisci(" a modulo", sTesGra)
                        End If

                        ' These If blocks are independent, not an ElseIf chain, so every enabled
                        ' slot is printed.
                        If CAR1_Tst_2_si Then
                            par = New RelEParagrafo(rl)
                            par.Inserisci(lin_txt_("Carico 2:", "Load 2:", "Charge 2:", lc))
                            par = New RelEParagrafo(rl)
                            par.Inserisci(vbTab & lin_txt_(" - descrizione = ", " - description = ", " - description = ", lc) & CAR1_Tst_2_desc, sTesGra)
                            par = New RelEParagrafo(rl)
                            par.Inserisci(vbTab & lin_txt_(" - tipologia = ", " - type = ", " - type = ", lc) & CAR1_Tst_2_tipo.ToString.Replace("_", " "), sTesGra)
                            par = New RelEParagrafo(rl)
                            par.Inserisci(vbTab & lin_txt_(" - N = ", " - N = ", " - N = ", lc), sTesGra)
                            par.Inserisci(CAR1_Tst_2_N, UMisConvenzioni.Tipologia.Carichi, con, opt, sTesGra)
                            par.Inserisci(" a modulo", sTesGra)
                            par = New RelEParagrafo(rl)
                            par.Inserisci(vbTab & lin_txt_(" - M = ", " - M = ", " - M = ", lc), sTesGra)
                            par.Inserisci(CAR1_Tst_2_M, UMisConvenzioni.Tipologia.Momenti, con, opt, sTesGra)
                            par.Inserisci(" a modulo", sTesGra)
                            par = New RelEParagrafo(rl)
                            par.Inserisci(vbTab & lin_txt_(" - T = ", " - T = ", " - T = ", lc), sTesGra)
                            par.Inserisci(CAR1_Tst_2_T, UMisConvenzioni.Tipologia.Carichi, con, opt, sTesGra)
                            par.Inserisci(" a modulo", sTesGra)
                        End If

                        If CAR1_Tst_3_si Then
                            par = New RelEParagrafo(rl)
                            par.Inserisci(lin_txt_("Carico 3:", "Load 3:", "Charge 3:", lc))
                            par = New RelEParagrafo(rl)
                            par.Inserisci(vbTab & lin_txt_(" - descrizione = ", " - description = ", " - description = ", lc) & CAR1_Tst_3_desc, sTesGra)
                            par = New RelEParagrafo(rl)
                            par.Inserisci(vbTab & lin_txt_(" - tipologia = ", " - type = ", " - type = ", lc) & CAR1_Tst_3_tipo.ToString.Replace("_", " "), sTesGra)
                            par = New RelEParagrafo(rl)
                            par.Inserisci(vbTab & lin_txt_(" - N = ", " - N = ", " - N = ", lc), sTesGra)
                            par.Inserisci(CAR1_Tst_3_N, UMisConvenzioni.Tipologia.Carichi, con, opt, sTesGra)
                            par.Inserisci(" a modulo", sTesGra)
                            par = New RelEParagrafo(rl)
                            par.Inserisci(vbTab & lin_txt_(" - M = ", " - M = ", " - M = ", lc), sTesGra)
                            par.Inserisci(CAR1_Tst_3_M, UMisConvenzioni.Tipologia.Momenti, con, opt, sTesGra)
                            par.Inserisci(" a modulo", sTesGra)
                            par = New RelEParagrafo(rl)
                            par.Inserisci(vbTab & lin_txt_(" - T = ", " - T = ", " - T = ", lc), sTesGra)
                            par.Inserisci(CAR1_Tst_3_T, UMisConvenzioni.Tipologia.Carichi, con, opt, sTesGra)
                            par.Inserisci(" a modulo", sTesGra)
                        End If
                    End If
                End If
            End If
            ' carichi in capo al fusto o alla fondazione
            If CAR1_Spun_si Then
                ' The structure point-load group appears whenever CAR1_Spun_si is set, independent
                ' of CAR1_Tst_si.
                tit = New RelETitolo(lin_txt_("- Carichi Puntuali:", "- Loads on the stem or the footing of the wall:", "- Charges sur le voile ou la semelle du mur:", lc), 4, rl)
                par = New RelEParagrafo(rl)
                par.Inserisci(" ")
                ' Loads are numbered from 1 over indexes 0 to CAR1_Spun_num - 1 of the CAR1_Spun_*
                ' arrays.
                For c1 = 0 To CAR1_Spun_num - 1
                    par = New RelEParagrafo(rl)
                    par.Inserisci(lin_txt_("Carico ", "Load ", "Charge ", lc) & (c1 + 1).ToString & ":")
                    par = New RelEParagrafo(rl)
                    par.Inserisci(vbTab & lin_txt_(" - descrizione = ", " - description = ", " - description = ", lc) & CAR1_Spun_desc(c1), sTesGra)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(vbTab & lin_txt_(" - tipologia = ", " - type = ", " - type = ", lc) & CAR1_Spun_tipo(c1).ToString.Replace("_", " "), sTesGra)
                    ' CAR1_Spun_x_tipo selects the placement wording: 0 means stem, with its
                    ' coordinate labelled z, and 1 means the heel-side footing. Any other value
                    ' falls to the Else branch and prints the toe-side footing wording.
                    If CAR1_Spun_x_tipo(c1) = 0 Then
                        par = New RelEParagrafo(rl)
                        par.Inserisci(vbTab & lin_txt_("- tipo inserimento = sul fusto", "- acting on = stem", "- agissant sur = voile", lc), sTesGra)
                        ' CAR1_Spun_pos appends a position suffix to the same placement paragraph:
                        ' 0 centerline, 1 intrados, 2 extrados. Any other value appends nothing.
                        Select Case CAR1_Spun_pos(c1)
                            Case 0
                                par.Inserisci(lin_txt_(" (mezzeria)", " (centerline)", " (au milieu)", lc), sTesGra)
                            Case 1
                                par.Inserisci(lin_txt_(" (intradosso)", " (intrados)", " (intrados)", lc), sTesGra)
                            Case 2
                                par.Inserisci(lin_txt_(" (estradosso)", " (extrados)", " (extrados)", lc), sTesGra)
                        End Select
                        par = New RelEParagrafo(rl)
                        ' The coordinate is written with plain ToString and a fixed " cm" suffix
                        ' instead of the unit-aware overload, so con does not change how it is
                        ' shown.
                        par.Inserisci(vbTab & lin_txt_("- coord. z = ", "- coord. z = ", "- coord. z = ", lc) & CAR1_Spun_X(c1).ToString & " cm", sTesGra)
                    ElseIf CAR1_Spun_x_tipo(c1) = 1 Then
                        par = New RelEParagrafo(rl)
                        par.Inserisci(vbTab & lin_txt_("- tipo inserimento = sulla fondazione a monte", "- acting on = footing heel", "- agissant sur = patin", lc), sTesGra)
                        Select Case CAR1_Spun_pos(c1)
                            Case 0
                                par.Inserisci(lin_txt_(" (mezzeria)", " (centerline)", " (au milieu)", lc), sTesGra)
                            Case 1
                                par.Inserisci(lin_txt_(" (intradosso)", " (intrados)", " (intrados)", lc), sTesGra)
                            Case 2
                                par.Inserisci(lin_txt_(" (estradosso)", " (extrados)", " (extrados)", lc), sTesGra)
                        End Select
                        par = New RelEParagrafo(rl)
                        par.Inserisci(vbTab & lin_txt_("- coord. x = ", "- coord. x = ", "- coord. x = ", lc) & CAR1_Spun_X(c1).ToString & " cm", sTesGra)
                    Else
                        par = New RelEParagrafo(rl)
                        par.Inserisci(vbTab & lin_txt_("- tipo inserimento = sulla fondazione a valle", "- acting on = footing toe", "- agissant sur = talon", lc), sTesGra)
                        Select Case CAR1_Spun_pos(c1)
                            Case 0
                                par.Inserisci(lin_txt_(" (mezzeria)", " (centerline)", " (au milieu)", lc), sTesGra)
                            Case 1
                                par.Inserisci(lin_txt_(" (intradosso)", " (intrados)", " (intrados)", lc), sTesGra)
                            Case 2
                                par.Inserisci(lin_txt_(" (estradosso)", " (extrados)", " (extrados)", lc), sTesGra)
                        End Select
                        par = New RelEParagrafo(rl)
                        ' Uses a literal label instead of lin_txt_. Its three variants elsewhere
                        ' are identical, so the output is the same in every language.
                        par.Inserisci(vbTab & "- coord. x = " & CAR1_Spun_X(c1).ToString & " cm", sTesGra)
                    End If
                    par = New RelEParagrafo(rl)
                    ' The N, M and T labels here are literal strings that are identical in every
                    ' language. The values still go through the unit-aware overload.
                    par.Inserisci(vbTab & " - N = ", sTesGra)
                    par.Inserisci(CAR1_Spun_N(c1), UMisConvenzioni.Tipologia.Carichi, con, opt, sTesGra)
                    par.Inserisci(" a modulo", sTesGra)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(vbTab & " - M = ", sTesGra)
                    par.Inserisci(CAR1_Spun_M(c1), UMisConvenzioni.Tipologia.Momenti, con, opt, sTesGra)
                    par.Inserisci(" a modulo", sTesGra)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(vbTab & " - T = ", sTesGra)
                    par.Inserisci(CAR1_Spun_T(c1), UMisConvenzioni.Tipologia.Carichi, con, opt, sTesGra)
                    par.Inserisci(" a modulo", sTesGra)
                Next
            End If
        End If

        ' Se sono stati inseriti dei casi di carico indico il tipo di carico principale variabile usato per i coefficienti psi.

        If CAR1_Tpun_si Or CAR1_Tnas_si Or CAR1_Tst_1_si Or CAR1_Tst_2_si Or CAR1_Tst_3_si Or CAR1_Spun_si Then

            par = New RelEParagrafo(rl)
            ' The leading action type is printed from CAR1_opzCar_tipo.ToString with underscores
            ' turned into spaces. It goes without an explicit style, unlike the detail lines.
            par.Inserisci(lin_txt_("Considera come carico principale variabile (per coeff. psi [NTC18 2.5.3]) i casi di tipo: ", "The leading variable action type (for psi factors [NTC18 2.5.3]) is: ", "L'action variable principale (coefficient de valeur de combinaison psi [NTC18 2.5.3]) est: ", lc) & CAR1_opzCar_tipo.ToString.Replace("_", " "))

        End If

    End Sub

#End Region


End Module
