Option Strict Off
Option Explicit On

Imports MideVan
Imports MideVan.Geo

Partial Module Relazione

#Region "Capitolo Verifiche Geotecniche"
    ''' <summary>
    ''' Writes the geotechnical checks chapter into rl, in the language lc, with values converted
    ''' through con. It produces either a per-case table or a per-pile table, then the overturning
    ''' moments and the slope-stability drawings.
    ''' </summary>
    Public Sub Cap_VerGeo(ByVal rl As RelRelazione, ByVal lc As String, ByVal con As UMisConvenzioni)
        ' Set once to UMis.OpzTesto.Predefinito below and never changed afterwards. Full value
        ' inserts pass opzTes itself. The per-pile and moment tables pass only its OpzioniSimbolo
        ' part in header cells and its OpzioniNumero part in body cells, so each unit is written
        ' once per column instead of after every number.
        Dim opzTes As UMis.OpzTesto

        Dim opzDis As New OpzioniDisegno

        ' These handles are reused for every paragraph, table, row and cell in the chapter. Each
        ' new element takes its parent in its constructor, and the code relies on the order in
        ' which cells are built to line them up under the header columns.
        Dim par1 As RelEParagrafo
        Dim tab As RelETabella
        Dim cel As RelTabCella
        Dim tit3 As RelETitolo
        Dim rig As RelTabRiga
        ' StileNor1 keeps its default settings and carries all ordinary body text and values. The
        ' other styles differ from it only in the properties set on them in this method.
        Dim StileNor1 As New RelStileTes
        Dim StileNor2 As New RelStileTes
        ' StileNor2 (character height 8) is used only for the table captions.
        StileNor2.CarAltezza = 8
        Dim StileNor3 As New RelStileTes
        Dim StileCors As New RelStileTes
        Dim StileGras As New RelStileTes
        Dim StileCorsRos As New RelStileTes
        Dim StileCorsVer As New RelStileTes
        Dim StileTesVer As New RelStileTes
        Dim StileTesRos As New RelStileTes

        ' Each RisultatiPerCaso call that receives fs or ff overwrites it. fs serves the per-case
        ' table and the global-stability table, and ff serves the per-pile and moment-breakdown
        ' tables. A printed factor must therefore come from the call made just before it, and no
        ' check can be moved between a call and the line that prints its factor.
        Dim fs, cc, ff As Double
        ' Holds the result of the most recent check, so the numbers can be written first and the
        ' pass or fail tag chosen afterwards from that same result.
        Dim ris As RisultatoVerificaMuro

        ' Italic marks the drained, undrained and check headings inside cells and the factor of a
        ' failed check. Bold is used for every header cell. The green and red text styles set just
        ' below are the ones used for pass and fail tags and for coloured factors.
        StileCors.Corsivo = True
        StileGras.Grassetto = True
        StileCorsRos.Corsivo = True
        StileCorsVer.Corsivo = True
        StileCorsVer.CarColore = Color.Green
        StileCorsRos.CarColore = Color.Red
        StileTesVer.CarColore = Color.Green
        StileTesRos.CarColore = Color.Red

        opzTes = UMis.OpzTesto.Predefinito

        ' Level-2 chapter title. Every visible label in this method passes an Italian, an English
        ' and a French text together with lc to lin_txt_, so a new label needs all three texts.
        tit3 = New RelETitolo(lin_txt_("- Verifiche Geotecniche", "- Geotechnical Design", "- Justifications géotechnique", lc), 2, rl)

        par1 = New RelEParagrafo(rl)
        ' Empty paragraph used as vertical spacing before the table.
        par1.Inserisci(" ")


        ' The soil sentence appears only for a shallow foundation with ESG1_terCap_att set. The
        ' soil number is shown 1-based from ESG1_terCap_ind.
        If ESG1_terCap_att And Not ESG1_pali_si Then
            ' A separate paragraph written after the first spacer and before the table's own
            ' spacer, so the soil reference comes before the results it applies to.
            par1 = New RelEParagrafo(rl)
            par1.Inserisci(lin_txt_("Le verifiche riguardanti la fondazione superficiale sono svolte con riferimento al ", "Verifications concerning the shallow foundation are carried out with reference to ", "Les vérifications concernant la semelle superficielle effectuées en référence à le ", lc), StileNor1)
            ' ESG1_terCap_ind is used 0-based to index TRF1_ter_tipo and is printed plus one, so
            ' index 0 reads as Soil 1. The soil type follows in parentheses, taken from lin_txt_
            ' with the stored type and lc.
            par1.Inserisci(lin_txt_("Terreno ", "Soil ", "Sol ", lc) & (ESG1_terCap_ind + 1).ToString & " (" & lin_txt_(TRF1_ter_tipo(ESG1_terCap_ind), lc) & ")", StileNor1)
        End If


        ' The per-case table is used for a wall without piles, or with piles when this global
        ' setting equals 1. Any other value gives the per-pile table in the Else branch. The same
        ' test recurs in the cells below to switch from pressures to pile forces.
        If Not ESG1_pali_si OrElse (ESG1_pali_si AndAlso g_dp.ParGlo(0).ParIndiceStringa(3) = 1) Then


            ' Spacer paragraph, so the table does not sit directly against the text before it.
            par1 = New RelEParagrafo(rl)
            par1.Inserisci(" ")

            ' The header is split over two rows. The first row drops its bottom line and the
            ' second drops its top line, so each pair reads as one cell.
            tab = New RelETabella(rl)
            ' First header row: case, bearing, sliding and equilibrium. All four cells are bold on
            ' light grey, with the bottom line turned off.
            rig = New RelTabRiga(tab)
            cel = New RelTabCella(rig)
            cel.Inserisci(lin_txt_("caso", "load", "cas", lc), StileGras)
            ' StileCrea is called before any cel.Stile property is set, here and in every other
            ' cell of this method.
            cel.StileCrea()
            cel.Stile.RigaInf = False
            cel.Stile.SfoColore = Color.LightGray

            cel = New RelTabCella(rig)
            cel.Inserisci(lin_txt_("capacità", "bearing", "capacité", lc), StileGras)
            cel.StileCrea()
            cel.Stile.RigaInf = False
            cel.Stile.SfoColore = Color.LightGray

            cel = New RelTabCella(rig)
            cel.Inserisci(lin_txt_("scorrimento", "sliding", "glissement", lc), StileGras)
            cel.StileCrea()
            cel.Stile.RigaInf = False
            cel.Stile.SfoColore = Color.LightGray

            cel = New RelTabCella(rig)
            cel.Inserisci(lin_txt_("equilibrio", "loss of equilibrium", "renversement", lc), StileGras)
            cel.StileCrea()
            cel.Stile.RigaInf = False
            cel.Stile.SfoColore = Color.LightGray

            ' The second header row completes the two-line labels of the first two columns. Every
            ' cell in it turns off its top line so that it joins the cell above.
            rig = New RelTabRiga(tab)
            cel = New RelTabCella(rig)
            cel.Inserisci(lin_txt_("di carico", "case", "des charges", lc), StileGras)
            cel.StileCrea()
            cel.Stile.RigaSup = False
            cel.Stile.SfoColore = Color.LightGray

            cel = New RelTabCella(rig)
            cel.Inserisci(lin_txt_("portante", "capacity", "portante", lc), StileGras)
            cel.StileCrea()
            cel.Stile.RigaSup = False
            cel.Stile.SfoColore = Color.LightGray
            ' The sliding and overturning titles fit on the first header row. These second-row
            ' cells stay empty only to keep four columns.
            cel = New RelTabCella(rig)
            cel.Inserisci("", StileGras)
            cel.StileCrea()
            cel.Stile.RigaSup = False
            cel.Stile.SfoColore = Color.LightGray
            cel = New RelTabCella(rig)
            cel.Inserisci("", StileGras)
            cel.StileCrea()
            cel.Stile.RigaSup = False
            cel.Stile.SfoColore = Color.LightGray

            ' When CAS1_num is 0, the loop adds no body rows. The header and the two closing rows
            ' are still written, and this table was built with rl, so it stays in the report with
            ' no data rows.
            For i_cnd = 0 To CAS1_num - 1

                ' A case gets a row only if at least one of these six checks applies to it. A case
                ' with none is left out of the table.
                If Not RisultatiPerCaso(TipoVerificaMuro.GeoCapacitaPortanteDrenata, i_cnd) AndAlso _
                Not RisultatiPerCaso(TipoVerificaMuro.GeoCapacitaPortanteNonDrenata, i_cnd) AndAlso _
                Not RisultatiPerCaso(TipoVerificaMuro.GeoScorrimentoDrenato, i_cnd) AndAlso _
                Not RisultatiPerCaso(TipoVerificaMuro.GeoScorrimentoNonDrenato, i_cnd) AndAlso _
                Not RisultatiPerCaso(TipoVerificaMuro.GeoRibaltamento, i_cnd) AndAlso _
                Not RisultatiPerCaso(TipoVerificaMuro.GeoStabilitaGlobale, i_cnd) Then Continue For

                ' Each included case gets exactly four cells: the case label, bearing, sliding,
                ' and a last cell that holds both overturning and global stability.
                rig = New RelTabRiga(tab)

                'caso
                cel = New RelTabCella(rig)
                ' Left-aligned, like every body cell in this table.
                cel.StileCrea()
                cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
                ' The case number is shown 1-based next to its name, with the type on the next
                ' line.
                cel.Inserisci(i_cnd + 1 & " - " & CAS1_nome(i_cnd), StileNor1)
                ' Breaks after the name and again after the type, so the type sits alone on the
                ' second line with an empty line under it.
                cel.ACapo()
                cel.Inserisci("(" & CAS1_tipo(i_cnd).ToString & ")", StileNor1)
                cel.ACapo()


                'capacità portante
                cel = New RelTabCella(rig)
                ' The bearing cell holds up to two blocks, drained first and then undrained. Each
                ' block is written only when its applied value or its limit value is non-zero.
                cel.StileCrea()
                cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra

                ' The drained block is written only when the applied or the limit value is
                ' non-zero. If both are zero, nothing appears, not even the heading.
                If (RIS_Cp_QappD(i_cnd) <> 0.0 OrElse RIS_Cp_QlimD(i_cnd) <> 0.0) Then
                    ' The heading is inserted before the RisultatiPerCaso call. If the check does
                    ' not apply, the cell therefore shows this heading followed by the not-needed
                    ' note, and never a bare note.
                    cel.Inserisci(lin_txt_("- Drenata - ", "- Drained - ", "- Cond. drainées - ", lc), StileCors)
                    ' Index -1 asks for the wall-level result. fs is read right after this call,
                    ' so it holds this check's factor; every check in the row reuses fs.
                    ris = RisultatiPerCaso(TipoVerificaMuro.GeoCapacitaPortanteDrenata, i_cnd, -1, fs, cc)
                    ' Only a pass or a fail shows numbers. Both print the same values and differ
                    ' only in the final tag. Any other result prints the not-needed line under the
                    ' heading.
                    Select Case ris
                        Case RisultatoVerificaMuro.Superata, RisultatoVerificaMuro.NonSuperata
                            ' Under this pile setting, bearing is reported as design and limit
                            ' axial forces instead of contact pressures.
                            If ESG1_pali_si AndAlso g_dp.ParGlo(0).ParIndiceStringa(3) = 1 Then
                                cel.ACapo()
                                cel.Inserisci(lin_txt_("N di progetto = ", " design vertical load = ", " valeur de calcul de l'effort vertical = ", lc), StileNor1)
                                ' RIS_Cp_fpp_NTot is shared by the drained and undrained blocks;
                                ' only the limit array changes, with NlimD here and NlimND in the
                                ' undrained block. Both forces are converted through con as Forza.
                                ' fs is printed separately and is never computed here from these
                                ' two values.
                                cel.Inserisci(RIS_Cp_fpp_NTot(i_cnd), UMisConvenzioni.Tipologia.Forza, con, opzTes, StileNor1)
                                cel.ACapo()
                                cel.Inserisci(lin_txt_("N limite = ", " ult. bear. resistance = ", " résistance de calcul = ", lc), StileNor1)
                                cel.Inserisci(RIS_Cp_fpp_NlimD(i_cnd), UMisConvenzioni.Tipologia.Forza, con, opzTes, StileNor1)
                                cel.ACapo()
                                ' Math.Round to two decimals rounds half to even by default, so
                                ' 1.125 shows as 1.12 and 1.2345 as 1.23.
                                cel.Inserisci(lin_txt_("--> fs = ", "--> sf = ", "--> cs = ", lc) & Math.Round(fs, 2).ToString, StileNor1)
                                cel.ACapo()
                                ' The tag is chosen from ris and not from the printed factor, so
                                ' its colour always matches the check result even when the rounded
                                ' fs looks borderline.
                                If ris = RisultatoVerificaMuro.Superata Then
                                    cel.Inserisci(lin_txt_(" [Verificato]", " [Satisfactory]", "[Vérifié]", lc), StileTesVer)
                                Else
                                    cel.Inserisci(lin_txt_(" [Non Verificato]", " [Failure]", "[PAS Vérifié]", lc), StileTesRos)
                                End If
                            Else
                                ' This path is taken for a wall without piles. The design and
                                ' limit contact pressures are converted as PressionePiccola, then
                                ' the factor and the tag follow. As with forces, fs is the value
                                ' returned by the check call, so changing which arrays are printed
                                ' does not change the factor shown.
                                cel.ACapo()
                                cel.Inserisci(lin_txt_("q di progetto = ", "contact pressure (design pressure) = ", "pression de calcul = ", lc), StileNor1)
                                cel.Inserisci(RIS_Cp_QappD(i_cnd), UMisConvenzioni.Tipologia.PressionePiccola, con, opzTes, StileNor1)
                                cel.ACapo()
                                cel.Inserisci(lin_txt_("q limite = ", " ult. limit pressure (bearing pressure) = ", "pression limite = ", lc), StileNor1)
                                cel.Inserisci(RIS_Cp_QlimD(i_cnd), UMisConvenzioni.Tipologia.PressionePiccola, con, opzTes, StileNor1)
                                cel.ACapo()
                                cel.Inserisci(lin_txt_("--> fs = ", "--> sf = ", "--> cs = ", lc) & Math.Round(fs, 2).ToString, StileNor1)
                                cel.ACapo()
                                If ris = RisultatoVerificaMuro.Superata Then
                                    cel.Inserisci(lin_txt_(" [Verificato]", " [Satisfactory]", "[Vérifié]", lc), StileTesVer)
                                Else
                                    cel.Inserisci(lin_txt_(" [Non Verificato]", " [Failure]", "[PAS Vérifié]", lc), StileTesRos)
                                End If
                            End If
                        Case Else
                            cel.ACapo()
                            cel.Inserisci(lin_txt_("verifica non prevista", "verification not needed", "vérification non nécessaire", lc), StileNor1)
                    End Select
                End If

                ' These two line breaks are written even when the drained block was skipped.
                cel.ACapo()
                cel.ACapo()
                ' The undrained block has the same layout as the drained one, but it reads the ND
                ' arrays and the GeoCapacitaPortanteNonDrenata check. If both undrained values are
                ' zero, the cell ends with the two breaks above and nothing more.
                If RIS_Cp_QappND(i_cnd) <> 0.0 OrElse RIS_Cp_QlimND(i_cnd) <> 0.0 Then

                    cel.Inserisci(lin_txt_("- Non Drenata - ", "- Undrained - ", "- Cond. non drainées - ", lc), StileCors)
                    ' This call overwrites fs. The drained factor already written into the cell
                    ' stays as printed, but it can no longer be read from fs.
                    ris = RisultatiPerCaso(TipoVerificaMuro.GeoCapacitaPortanteNonDrenata, i_cnd, -1, fs, cc)
                    Select Case ris
                        Case RisultatoVerificaMuro.Superata, RisultatoVerificaMuro.NonSuperata
                            If ESG1_pali_si AndAlso g_dp.ParGlo(0).ParIndiceStringa(3) = 1 Then
                                cel.ACapo()
                                cel.Inserisci(lin_txt_("N di progetto = ", " design vertical load = ", " valeur de calcul de l'effort vertical = ", lc), StileNor1)
                                ' The design force is the same one shown in the drained block;
                                ' only the limit comes from the undrained array RIS_Cp_fpp_NlimND.
                                cel.Inserisci(RIS_Cp_fpp_NTot(i_cnd), UMisConvenzioni.Tipologia.Forza, con, opzTes, StileNor1)
                                cel.ACapo()
                                cel.Inserisci(lin_txt_("N limite = ", " ult. bear. resistance = ", " résistance de calcul = ", lc), StileNor1)
                                cel.Inserisci(RIS_Cp_fpp_NlimND(i_cnd), UMisConvenzioni.Tipologia.Forza, con, opzTes, StileNor1)
                                cel.ACapo()
                                cel.Inserisci(lin_txt_("--> fs = ", "--> sf = ", "--> cs = ", lc) & Math.Round(fs, 2).ToString, StileNor1)
                                cel.ACapo()
                                If ris = RisultatoVerificaMuro.Superata Then
                                    cel.Inserisci(lin_txt_(" [Verificato]", " [Satisfactory]", "[Vérifié]", lc), StileTesVer)
                                Else
                                    cel.Inserisci(lin_txt_(" [Non Verificato]", " [Failure]", "[PAS Vérifié]", lc), StileTesRos)
                                End If
                            Else
                                cel.ACapo()
                                cel.Inserisci(lin_txt_("q di progetto = ", " contact pressure (design pressure) = ", "pression de calcul = ", lc), StileNor1)
                                cel.Inserisci(RIS_Cp_QappND(i_cnd), UMisConvenzioni.Tipologia.PressionePiccola, con, opzTes, StileNor1)
                                cel.ACapo()
                                cel.Inserisci(lin_txt_("q limite = ", " ult. limit pressure (bearing pressure) = ", "pression limite = ", lc), StileNor1)
                                cel.Inserisci(RIS_Cp_QlimND(i_cnd), UMisConvenzioni.Tipologia.PressionePiccola, con, opzTes, StileNor1)
                                cel.ACapo()
                                cel.Inserisci(lin_txt_("--> fs = ", "--> sf = ", "--> cs = ", lc) & Math.Round(fs, 2).ToString, StileNor1)
                                cel.ACapo()
                                If ris = RisultatoVerificaMuro.Superata Then
                                    cel.Inserisci(lin_txt_(" [Verificato]", " [Satisfactory]", "[Vérifié]", lc), StileTesVer)
                                Else
                                    cel.Inserisci(lin_txt_(" [Non Verificato]", " [Failure]", "[PAS Vérifié]", lc), StileTesRos)
                                End If
                            End If
                        Case Else
                            cel.ACapo()
                            cel.Inserisci(lin_txt_("verifica non prevista", "verification not needed", "vérification non nécessaire", lc), StileNor1)
                    End Select
                End If


                'scorrimento
                cel = New RelTabCella(rig)
                ' The sliding cell takes exactly one of three forms: one pile's lateral check
                ' under the pile setting, a fixed note when FEM_temp_fndbloc is set, or otherwise
                ' the drained and undrained sliding blocks.
                cel.StileCrea()
                cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra

                ' This is the same pile-setting test as in the bearing cell. Under it, the bearing
                ' cell shows axial forces and this cell shows a single pile's lateral check.
                If ESG1_pali_si AndAlso g_dp.ParGlo(0).ParIndiceStringa(3) = 1 Then
                    ' The factor fs comes from the wall-level call (pile index -1), while the
                    ' forces shown are those of the pile picked below.
                    ris = RisultatiPerCaso(TipoVerificaMuro.PaloResistenzaLaterale, i_cnd, -1, fs, cc)
                    Select Case ris
                        Case RisultatoVerificaMuro.Superata, RisultatoVerificaMuro.NonSuperata
                            ' Starts from pile 0, so the loop below compares only the remaining
                            ' piles against the current choice.
                            Dim ip As Integer = 0
                            ' Picks the pile with the smallest RIS_Cp_pal_Fstr. The strict < keeps
                            ' the first one on ties, so {1.8, 1.2, 1.2} gives ip = 1 and prints
                            ' "pile 2". With a single pile the loop does not run and pile 1 is
                            ' shown.
                            For ipali = 1 To ESG1_pali_num - 1
                                If RIS_Cp_pal_Fstr(i_cnd, ipali) < RIS_Cp_pal_Fstr(i_cnd, ip) Then ip = ipali
                            Next
                            ' Prints the chosen pile 1-based, so ip = 0 appears as pile 1.
                            cel.Inserisci(lin_txt_("palo ", " pile ", " pieu ", lc) & (ip + 1).ToString, StileNor1)
                            cel.ACapo()
                            cel.Inserisci(lin_txt_("carico trasversale = ", " transverse load = ", " charge transversal = ", lc), StileNor1)
                            ' T and Tr are read for ip, the pile the loop chose from
                            ' RIS_Cp_pal_Fstr. The fs printed below comes from the call made with
                            ' index -1, not from a call for pile ip.
                            cel.Inserisci(RIS_Cp_pal_T(i_cnd, ip), UMisConvenzioni.Tipologia.Forza, con, opzTes, StileNor1)
                            cel.ACapo()
                            cel.Inserisci(lin_txt_("resistenza laterale = ", " pile resistance = ", " résistance du pieu = ", lc), StileNor1)
                            cel.Inserisci(RIS_Cp_pal_Tr(i_cnd, ip), UMisConvenzioni.Tipologia.Forza, con, opzTes, StileNor1)
                            cel.ACapo()
                            cel.Inserisci(lin_txt_("--> fs = ", "--> sf = ", "--> cs = ", lc) & Math.Round(fs, 2).ToString, StileNor1)
                            cel.ACapo()
                            If ris = RisultatoVerificaMuro.Superata Then
                                cel.Inserisci(lin_txt_(" [Verificato]", " [Satisfactory]", "[Vérifié]", lc), StileTesVer)
                            Else
                                cel.Inserisci(lin_txt_(" [Non Verificato]", " [Failure]", "[PAS Vérifié]", lc), StileTesRos)
                            End If
                        Case Else
                            cel.ACapo()
                            cel.Inserisci(lin_txt_("verifica non prevista", "verification not needed", "vérification non nécessaire", lc), StileNor1)
                    End Select
                ElseIf FEM_temp_fndbloc Then
                    ' No RisultatiPerCaso call is made in this branch. fs keeps whatever the
                    ' bearing checks last wrote into it, and nothing in this branch reads it.
                    cel.ACapo()
                    cel.Inserisci(lin_txt_("verifica non eseguita", "verification not needed", "vérification non nécessaire", lc), StileNor1)
                    cel.ACapo()
                    cel.Inserisci(lin_txt_("fondazione bloccata orizzontalmente.", "foundation horizontally constrained.", "semelle bloqué dans une direction horizontale", lc), StileNor1)
                Else
                    ' The drained sliding block is shown only when the applied force or the limit
                    ' force is non-zero. Both forces are converted as Forza.
                    If (RIS_Sc_VappD(i_cnd) <> 0.0 OrElse RIS_Sc_VlimD(i_cnd) <> 0.0) Then
                        cel.Inserisci(lin_txt_("- Drenata - ", "- Drained - ", "- Cond. drainées - ", lc), StileCors)
                        ris = RisultatiPerCaso(TipoVerificaMuro.GeoScorrimentoDrenato, i_cnd, -1, fs, cc)
                        Select Case ris
                            Case RisultatoVerificaMuro.Superata, RisultatoVerificaMuro.NonSuperata
                                cel.ACapo()
                                cel.Inserisci(lin_txt_("v applicato = ", "sliding force = ", "charge parallèle à la base = ", lc), StileNor1)
                                cel.Inserisci(RIS_Sc_VappD(i_cnd), UMisConvenzioni.Tipologia.Forza, con, opzTes, StileNor1)
                                cel.ACapo()
                                cel.Inserisci(lin_txt_("v limite = ", "resistance to sliding = ", "résistance au glissement = ", lc), StileNor1)
                                cel.Inserisci(RIS_Sc_VlimD(i_cnd), UMisConvenzioni.Tipologia.Forza, con, opzTes, StileNor1)
                                cel.ACapo()
                                cel.Inserisci(lin_txt_("--> fs = ", "--> sf = ", "--> cs = ", lc) & Math.Round(fs, 2).ToString, StileNor1)
                                cel.ACapo()
                                If ris = RisultatoVerificaMuro.Superata Then
                                    cel.Inserisci(lin_txt_(" [Verificato]", " [Satisfactory]", "[Vérifié]", lc), StileTesVer)
                                Else
                                    cel.Inserisci(lin_txt_(" [Non Verificato]", " [Failure]", "[PAS Vérifié]", lc), StileTesRos)
                                End If
                            Case Else
                                cel.ACapo()
                                cel.Inserisci(lin_txt_("verifica non prevista", "verification not needed", "vérification non nécessaire", lc), StileNor1)
                        End Select

                    End If
                    ' In this branch these breaks are written whether or not the drained block
                    ' appeared. They keep the undrained block apart from whatever came before.
                    cel.ACapo()
                    cel.ACapo()
                    ' Undrained sliding has the same layout, using RIS_Sc_VappND, RIS_Sc_VlimND
                    ' and the GeoScorrimentoNonDrenato check.
                    If RIS_Sc_VappND(i_cnd) <> 0.0 OrElse RIS_Sc_VlimND(i_cnd) <> 0.0 Then
                        cel.Inserisci(lin_txt_("- Non Drenata - ", "- Undrained - ", "- Cond. non drainées - ", lc), StileCors)
                        ris = RisultatiPerCaso(TipoVerificaMuro.GeoScorrimentoNonDrenato, i_cnd, -1, fs, cc)
                        Select Case ris
                            Case RisultatoVerificaMuro.Superata, RisultatoVerificaMuro.NonSuperata
                                cel.ACapo()
                                cel.Inserisci(lin_txt_("v applicato = ", "sliding force = ", "charge parallèle à la base = ", lc), StileNor1)
                                cel.Inserisci(RIS_Sc_VappND(i_cnd), UMisConvenzioni.Tipologia.Forza, con, opzTes, StileNor1)
                                cel.ACapo()
                                cel.Inserisci(lin_txt_("v limite = ", "resistance to sliding = ", "résistance au glissement = ", lc), StileNor1)
                                cel.Inserisci(RIS_Sc_VlimND(i_cnd), UMisConvenzioni.Tipologia.Forza, con, opzTes, StileNor1)
                                cel.ACapo()
                                cel.Inserisci(lin_txt_("--> fs = ", "--> sf = ", "--> cs = ", lc) & Math.Round(fs, 2).ToString, StileNor1)
                                cel.ACapo()
                                If ris = RisultatoVerificaMuro.Superata Then
                                    cel.Inserisci(lin_txt_(" [Verificato]", " [Satisfactory]", "[Vérifié]", lc), StileTesVer)
                                Else
                                    cel.Inserisci(lin_txt_(" [Non Verificato]", " [Failure]", "[PAS Vérifié]", lc), StileTesRos)
                                End If
                            Case Else
                                cel.ACapo()
                                cel.Inserisci(lin_txt_("verifica non prevista", "verification not needed", "vérification non nécessaire", lc), StileNor1)
                        End Select
                    End If
                End If

                'ribaltamento
                cel = New RelTabCella(rig)
                ' Overturning and global stability share this fourth cell. Both headings are
                ' always written, each followed by its result or by a note.
                cel.StileCrea()
                cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra

                cel.Inserisci(lin_txt_("- Ribaltamento - ", "- Overturning - ", "- Renversement - ", lc), StileCors)
                cel.ACapo()
                ' Overturning is checked only for a wall without piles and without VINC1_Si. The
                ' moment breakdown table below uses the same test.
                If Not ESG1_pali_si AndAlso Not VINC1_Si Then
                    ' Unlike bearing and sliding, a pass and a fail print different content here.
                    ' A pass adds the largest nodal displacement, while a fail shows only the
                    ' factor in italics and the red tag.
                    Select Case RisultatiPerCaso(TipoVerificaMuro.GeoRibaltamento, i_cnd, -1, fs, cc)
                        Case RisultatoVerificaMuro.Superata
                            ' sps is reset to 0 each time this branch runs, so the maximum never
                            ' carries over from an earlier load case.
                            Dim sp As Double, sps As Double = 0
                            ' Largest nodal displacement magnitude over nodes 1 to fem_nnod, from
                            ' the horizontal and vertical components; components of 3 and 4 give
                            ' 5. sps starts at 0, so with no nodes it prints 0. It is computed
                            ' only when overturning passes.
                            For ixny = 1 To f2d.fem_nnod
                                ' The arrays are indexed node first and load case second, and the
                                ' loop runs from node 1 through f2d.fem_nnod inclusive. With nodes
                                ' at (3, 4) and (0, 6), sp is 5 and then 6, so sps ends at 6.
                                sp = Math.Sqrt(RIS_def_Ori(ixny, i_cnd) * RIS_def_Ori(ixny, i_cnd) + RIS_def_Ver(ixny, i_cnd) * RIS_def_Ver(ixny, i_cnd))
                                sps = Math.Max(sps, sp)
                            Next
                            cel.Inserisci(lin_txt_(" Stabile", " Stable", " En équilibre", lc), StileNor1)
                            cel.ACapo()
                            cel.Inserisci("--> fs = " & Math.Round(fs, 2).ToString, StileNor1)
                            cel.ACapo()
                            cel.Inserisci(lin_txt_(" (spost.max.=", " (max.displ.=", " (dépl.max.=", lc), StileNor1)
                            ' Converted as a length through con and printed inside the parenthesis
                            ' opened just before, which is closed right after.
                            cel.Inserisci(sps, UMisConvenzioni.Tipologia.Lunghezza, con, opzTes, StileNor1)
                            cel.Inserisci(")", StileNor1)
                            cel.ACapo()
                            cel.Inserisci(lin_txt_(" [Verificato]", " [Satisfactory]", "[Vérifié]", lc), StileTesVer)
                        Case RisultatoVerificaMuro.NonSuperata
                            ' A failed check shows Unstable, the factor in italics and the red
                            ' tag, with no displacement line.
                            cel.Inserisci(lin_txt_(" Instabile ", " Unstable ", " Instable ", lc), StileNor1)
                            cel.ACapo()
                            cel.Inserisci(lin_txt_("--> fs = ", "--> sf = ", "--> cs = ", lc) & Math.Round(fs, 2).ToString, StileCors)
                            cel.ACapo()
                            cel.Inserisci(lin_txt_(" [Non Verificato]", " [Failure]", "[PAS Vérifié]", lc), StileTesRos)
                        Case Else
                            cel.Inserisci(lin_txt_("verifica non prevista", "verification not needed", "vérification non nécessaire", lc), StileNor1)
                    End Select
                Else
                    ' Used for walls with piles or with VINC1_Si set. The overturning call is
                    ' skipped in this case, so fs is not updated here.
                    cel.Inserisci(lin_txt_("verifica non prevista", "verification not needed", "vérification non nécessaire", lc), StileNor1)
                End If


                'stab. globale
                cel.ACapo()
                cel.ACapo()
                cel.Inserisci(lin_txt_("- Stab. globale - ", "- Overall stability - ", "- Instabilité générale - ", lc), StileCors)
                cel.ACapo()

                ' Writes into the same cell as overturning, because cel is not replaced. The body
                ' must keep four cells per row to match the four header columns.
                Select Case RisultatiPerCaso(TipoVerificaMuro.GeoStabilitaGlobale, i_cnd, -1, fs, cc)
                    ' A pass prints only the factor and the green tag. The centre number appears
                    ' only in the stability table further down.
                    Case RisultatoVerificaMuro.Superata
                        cel.Inserisci("--> fs = " & Math.Round(fs, 2).ToString, StileNor1)
                        cel.ACapo()
                        cel.Inserisci(lin_txt_(" [Verificato]", " [Satisfactory]", "[Vérifié]", lc), StileTesVer)

                    Case RisultatoVerificaMuro.NonSuperata
                        ' A negative RIS_Sp_Ic marks a case with no centre to report. In that case
                        ' no factor is printed, only the failure tag. The stability table further
                        ' down uses the same test to decide whether a centre number is shown.
                        If RIS_Sp_Ic(i_cnd) < 0 Then
                            ' This message uses the red style, while the not-needed notes
                            ' elsewhere use StileNor1.
                            cel.Inserisci(lin_txt_("verifica non eseguibile", "verification not needed", "vérification non nécessaire", lc), StileTesRos)
                        Else
                            cel.Inserisci(lin_txt_("--> fs = ", "--> sf = ", "--> cs = ", lc) & Math.Round(fs, 2).ToString, StileCors)
                        End If
                        ' The red failure tag follows on the next line in both sub-cases.
                        cel.ACapo()
                        cel.Inserisci(lin_txt_(" [Non Verificato]", " [Failure]", "[PAS Vérifié]", lc), StileTesRos)
                    Case Else
                        cel.Inserisci(lin_txt_("verifica non prevista", "verification not needed", "vérification non nécessaire", lc), StileNor1)

                End Select


            Next

            ' Two closing rows span the four columns: first an empty row, then the caption row.
            rig = New RelTabRiga(tab)
            cel = New RelTabCella(rig)
            ' Spans all four columns. The first closing row is an empty spacer with its side and
            ' bottom lines off; the second carries the caption in StileNor2.
            cel.IntervalloColonne = 4
            cel.StileCrea()
            cel.Stile.RigaInf = False
            cel.Stile.RigaDes = False
            cel.Stile.RigaSin = False
            rig = New RelTabRiga(tab)
            cel = New RelTabCella(rig)
            cel.IntervalloColonne = 4
            cel.StileCrea()
            cel.Stile.RigaInf = False
            cel.Stile.RigaDes = False
            cel.Stile.RigaSin = False
            cel.Inserisci(lin_txt_("Verifiche geotecniche della fondazione.", "Footing's geotechnical analysis.", "Stabilité externe.", lc), StileNor2)

        Else

            ' Per-pile branch: ten columns, with one body row for each pile of each qualifying
            ' load case.
            par1 = New RelEParagrafo(rl)
            ' Introduces the per-pile table, used when piles are present and the setting above is
            ' not 1.
            par1.Inserisci(lin_txt_("Viene valutata la portata di ogni singolo palo :", "Pile bearing capacity :", "Résistance limite axiale :", lc))


            par1 = New RelEParagrafo(rl)
            par1.Inserisci(" ")

            ' First header row of ten cells. Force columns append the unit symbol taken from con,
            ' so the body cells can print bare numbers.
            tab = New RelETabella(rl)
            rig = New RelTabRiga(tab)
            cel = New RelTabCella(rig)
            cel.Inserisci(lin_txt_("caso", "load", "cas", lc), StileGras)
            cel.StileCrea()
            cel.Stile.RigaInf = False
            cel.Stile.SfoColore = Color.LightGray

            cel = New RelTabCella(rig)
            cel.Inserisci(lin_txt_("palo", "pile", "pieu", lc), StileGras)
            cel.StileCrea()
            cel.Stile.RigaInf = False
            cel.Stile.SfoColore = Color.LightGray

            cel = New RelTabCella(rig)
            cel.Inserisci("N ", StileGras)
            ' Only the symbol part of opzTes is used here, which places the Forza unit from con
            ' next to the column name.
            cel.Inserisci(UMisConvenzioni.Tipologia.Forza, con, opzTes.OpzioniSimbolo, StileGras)
            cel.StileCrea()
            cel.Stile.RigaInf = False
            cel.Stile.SfoColore = Color.LightGray

            cel = New RelTabCella(rig)
            cel.Inserisci("Qtc ", StileGras)
            cel.Inserisci(UMisConvenzioni.Tipologia.Forza, con, opzTes.OpzioniSimbolo, StileGras)
            cel.StileCrea()
            cel.Stile.RigaInf = False
            cel.Stile.SfoColore = Color.LightGray

            cel = New RelTabCella(rig)
            cel.Inserisci(lin_txt_("fs", "sf", "cs", lc), StileGras)
            cel.StileCrea()
            cel.Stile.RigaInf = False
            cel.Stile.SfoColore = Color.LightGray

            cel = New RelTabCella(rig)
            cel.Inserisci("Qtt ", StileGras)
            cel.Inserisci(UMisConvenzioni.Tipologia.Forza, con, opzTes.OpzioniSimbolo, StileGras)
            cel.StileCrea()
            cel.Stile.RigaInf = False
            cel.Stile.SfoColore = Color.LightGray

            cel = New RelTabCella(rig)
            cel.Inserisci(lin_txt_("fs", "sf", "cs", lc), StileGras)
            cel.StileCrea()
            cel.Stile.RigaInf = False
            cel.Stile.SfoColore = Color.LightGray

            cel = New RelTabCella(rig)
            cel.Inserisci("T ", StileGras)
            cel.Inserisci(UMisConvenzioni.Tipologia.Forza, con, opzTes.OpzioniSimbolo, StileGras)
            cel.StileCrea()
            cel.Stile.RigaInf = False
            cel.Stile.SfoColore = Color.LightGray

            cel = New RelTabCella(rig)
            cel.Inserisci("Rtr ", StileGras)
            cel.Inserisci(UMisConvenzioni.Tipologia.Forza, con, opzTes.OpzioniSimbolo, StileGras)
            cel.StileCrea()
            cel.Stile.RigaInf = False
            cel.Stile.SfoColore = Color.LightGray

            cel = New RelTabCella(rig)
            cel.Inserisci(lin_txt_("fs", "sf", "cs", lc), StileGras)
            cel.StileCrea()
            cel.Stile.RigaInf = False
            cel.Stile.SfoColore = Color.LightGray

            ' Second header row, again ten cells, holding the sub-label under each first-row
            ' title. Top lines are off, so each pair reads as one header cell.
            rig = New RelTabRiga(tab)
            cel = New RelTabCella(rig)
            cel.Inserisci(lin_txt_("di carico", "case", "de charge", lc), StileGras)
            cel.StileCrea()
            cel.Stile.RigaSup = False
            cel.Stile.SfoColore = Color.LightGray

            cel = New RelTabCella(rig)
            cel.Inserisci(lin_txt_("(n° fila)", "(row num.)", "(num, ligne)", lc), StileGras)
            cel.StileCrea()
            cel.Stile.RigaSup = False
            cel.Stile.SfoColore = Color.LightGray

            cel = New RelTabCella(rig)
            cel.Inserisci(" - ", StileGras)
            cel.StileCrea()
            cel.Stile.RigaSup = False
            cel.Stile.SfoColore = Color.LightGray

            cel = New RelTabCella(rig)
            cel.Inserisci(lin_txt_("(compressione)", "(compression)", "(compression)", lc), StileGras)
            cel.StileCrea()
            cel.Stile.RigaSup = False
            cel.Stile.SfoColore = Color.LightGray


            cel = New RelTabCella(rig)
            cel.Inserisci(">1;<1", StileGras)
            cel.StileCrea()
            cel.Stile.RigaSup = False
            cel.Stile.SfoColore = Color.LightGray

            cel = New RelTabCella(rig)
            cel.Inserisci(lin_txt_("(trazione)", "(tension)", "(traction)", lc), StileGras)
            cel.StileCrea()
            cel.Stile.RigaSup = False
            cel.Stile.SfoColore = Color.LightGray

            cel = New RelTabCella(rig)
            cel.Inserisci(">1;<1", StileGras)
            cel.StileCrea()
            cel.Stile.RigaSup = False
            cel.Stile.SfoColore = Color.LightGray

            cel = New RelTabCella(rig)
            cel.Inserisci(" - ", StileGras)
            cel.StileCrea()
            cel.Stile.RigaSup = False
            cel.Stile.SfoColore = Color.LightGray

            cel = New RelTabCella(rig)
            cel.Inserisci(lin_txt_("(trasversale)", "(transversal)", "(transversal)", lc), StileGras)
            cel.StileCrea()
            cel.Stile.RigaSup = False
            cel.Stile.SfoColore = Color.LightGray

            cel = New RelTabCella(rig)
            cel.Inserisci(">1;<1", StileGras)
            cel.StileCrea()
            cel.Stile.RigaSup = False
            cel.Stile.SfoColore = Color.LightGray

            ' The table was built with rl. If CAS1_num is 0 or no case has an applicable pile
            ' check, it holds only the headers and the caption, and it is still part of the
            ' report.
            For i_cnd = 0 To CAS1_num - 1

                ' A case is listed only if one of the three pile checks applies. It then gets one
                ' row per pile.
                If Not RisultatiPerCaso(TipoVerificaMuro.PaloResistenzaCompressione, i_cnd) AndAlso _
                    Not RisultatiPerCaso(TipoVerificaMuro.PaloResistenzaTrazione, i_cnd) AndAlso _
                    Not RisultatiPerCaso(TipoVerificaMuro.PaloResistenzaLaterale, i_cnd) Then Continue For

                ' One row per pile per load case, with the case label repeated on every row.
                For i_pal = 0 To ESG1_pali_num - 1

                    ' Each row gets exactly ten cells. This matches the header and the caption
                    ' span of 10 below.
                    rig = New RelTabRiga(tab)

                    'caso
                    cel = New RelTabCella(rig)
                    cel.StileCrea()
                    cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
                    ' Here the name and the type are inserted without a break between them, unlike
                    ' in the per-case table.
                    cel.Inserisci(i_cnd + 1 & " - " & CAS1_nome(i_cnd), StileNor1)
                    cel.Inserisci("(" & CAS1_tipo(i_cnd).ToString & ")", StileNor1)

                    cel = New RelTabCella(rig)
                    cel.StileCrea()
                    cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
                    ' The pile number is printed 1-based, so pile index 0 appears as 1.
                    cel.Inserisci((i_pal + 1).ToString, StileNor1)

                    cel = New RelTabCella(rig)
                    cel.StileCrea()
                    cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
                    ' Only the number is printed; the unit symbol sits in the column header. Both
                    ' must use the same Forza convention in con.
                    cel.Inserisci(RIS_Cp_pal_N(i_cnd, i_pal), UMisConvenzioni.Tipologia.Forza, con, opzTes.OpzioniNumero, StileNor1)

                    cel = New RelTabCella(rig)
                    cel.StileCrea()
                    cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
                    ' Compression capacity of this pile, printed as a number only; its unit is in
                    ' the Qtc header.
                    cel.Inserisci(RIS_Cp_pal_Qc(i_cnd, i_pal), UMisConvenzioni.Tipologia.Forza, con, opzTes.OpzioniNumero, StileNor1)

                    cel = New RelTabCella(rig)
                    cel.StileCrea()
                    cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
                    ' The real pile index i_pal is passed, so ff is this pile's own factor. The
                    ' per-case table instead asks for the wall-level result with index -1.
                    Select Case RisultatiPerCaso(TipoVerificaMuro.PaloResistenzaCompressione, i_cnd, i_pal, ff, cc)
                        Case RisultatoVerificaMuro.NonSuperata
                            ' The colour follows the check result; the number is the factor
                            ' returned by that same call.
                            cel.Inserisci(Math.Round(ff, 2).ToString, StileTesRos)
                        Case RisultatoVerificaMuro.Superata
                            cel.Inserisci(Math.Round(ff, 2).ToString, StileTesVer)
                        Case Else
                            ' A dash fills the cell when the check gives neither a pass nor a fail
                            ' for this pile and case.
                            cel.Inserisci(" - ", StileNor1)
                    End Select

                    cel = New RelTabCella(rig)
                    cel.StileCrea()
                    cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
                    ' The stored value is printed with its sign flipped. The fs cell beside it
                    ' comes from the tension check, not from this number.
                    cel.Inserisci(-RIS_Cp_pal_Qt(i_cnd, i_pal), UMisConvenzioni.Tipologia.Forza, con, opzTes.OpzioniNumero, StileNor1)


                    cel = New RelTabCella(rig)
                    cel.StileCrea()
                    cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
                    ' Tension check for the same pile; its factor overwrites ff before it is
                    ' printed.
                    Select Case RisultatiPerCaso(TipoVerificaMuro.PaloResistenzaTrazione, i_cnd, i_pal, ff, cc)
                        Case RisultatoVerificaMuro.NonSuperata
                            cel.Inserisci(Math.Round(ff, 2).ToString, StileTesRos)
                        Case RisultatoVerificaMuro.Superata
                            cel.Inserisci(Math.Round(ff, 2).ToString, StileTesVer)
                        Case Else
                            cel.Inserisci(" - ", StileNor1)
                    End Select

                    cel = New RelTabCella(rig)
                    cel.StileCrea()
                    cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
                    ' Transverse load and lateral resistance of this pile; the lateral check in
                    ' the next cell gives the factor.
                    cel.Inserisci(RIS_Cp_pal_T(i_cnd, i_pal), UMisConvenzioni.Tipologia.Forza, con, opzTes.OpzioniNumero, StileNor1)

                    cel = New RelTabCella(rig)
                    cel.StileCrea()
                    cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
                    cel.Inserisci(RIS_Cp_pal_Tr(i_cnd, i_pal), UMisConvenzioni.Tipologia.Forza, con, opzTes.OpzioniNumero, StileNor1)

                    cel = New RelTabCella(rig)
                    cel.StileCrea()
                    cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
                    ' Lateral check for this pile. The per-case table reports this same check
                    ' type, but with index -1.
                    Select Case RisultatiPerCaso(TipoVerificaMuro.PaloResistenzaLaterale, i_cnd, i_pal, ff, cc)
                        Case RisultatoVerificaMuro.NonSuperata
                            cel.Inserisci(Math.Round(ff, 2).ToString, StileTesRos)
                        Case RisultatoVerificaMuro.Superata
                            cel.Inserisci(Math.Round(ff, 2).ToString, StileTesVer)
                        Case Else
                            cel.Inserisci(" - ", StileNor1)
                    End Select


                Next

            Next

            ' Both closing rows span all ten columns; only the second one holds the caption.
            rig = New RelTabRiga(tab)
            cel = New RelTabCella(rig)
            ' 10 matches the ten header cells: case, pile, N, Qtc, fs, Qtt, fs, T, Rtr, fs.
            cel.IntervalloColonne = 10
            cel.StileCrea()
            cel.Stile.RigaInf = False
            cel.Stile.RigaDes = False
            cel.Stile.RigaSin = False
            rig = New RelTabRiga(tab)
            cel = New RelTabCella(rig)
            cel.IntervalloColonne = 10
            cel.StileCrea()
            cel.Stile.RigaInf = False
            cel.Stile.RigaDes = False
            cel.Stile.RigaSin = False
            cel.Inserisci(lin_txt_("Portate dei singoli pali.", "Bearing capacity of single piles.", "Résistance axiale des pieux.", lc), StileNor2)
        End If
        '            - - - - - Forze essenziali (stab-destab) - - - - -

        If Not ESG1_pali_si AndAlso Not VINC1_Si Then

            ' Moment breakdown for overturning, one row per load case. Every case gets a row, even
            ' when the check did not apply.
            par1 = New RelEParagrafo(rl)
            ' Spacer paragraph. It is written to rl even if the table below ends up not inserted.
            par1.Inserisci(" ")

            ' Built without rl, unlike the earlier tables, so it enters the report only through
            ' the EleInserisci call at the end, and only when it holds load-case rows.
            tab = New RelETabella()
            ' First header row: case, then the moment columns and the safety factor. The order of
            ' these cells must match the body cells built in the loop.
            rig = New RelTabRiga(tab)
            cel = New RelTabCella(rig)
            cel.Inserisci(lin_txt_("caso ", "load", "cas", lc), StileGras)
            cel.StileCrea()
            cel.Stile.RigaInf = False
            cel.Stile.SfoColore = Color.LightGray
            ' Column order: wall self weight, soil self weight, actions on the wall twice
            ' (stabilising, then destabilising), optional anchorages, soil friction, earth
            ' pressure, total stabilising, total destabilising, safety factor.
            cel = New RelTabCella(rig)
            cel.Inserisci(lin_txt_("p. proprio muro", "wall self weight", "poids propre mur", lc), StileGras)
            cel.StileCrea()
            cel.Stile.RigaInf = False
            cel.Stile.SfoColore = Color.LightGray
            cel = New RelTabCella(rig)
            cel.Inserisci(lin_txt_("p. proprio terreno", "soil self weight", "poids propre remblai amont", lc), StileGras)
            cel.StileCrea()
            cel.Stile.RigaInf = False
            cel.Stile.SfoColore = Color.LightGray
            cel = New RelTabCella(rig)
            cel.Inserisci(lin_txt_("azioni sul muro", "actions on the wall", "charges sur le mur", lc), StileGras)
            cel.StileCrea()
            cel.Stile.RigaInf = False
            cel.Stile.SfoColore = Color.LightGray
            cel = New RelTabCella(rig)
            cel.Inserisci(lin_txt_("azioni sul muro", "actions on the wall", "charges sur le mur", lc), StileGras)
            cel.StileCrea()
            cel.Stile.RigaInf = False
            cel.Stile.SfoColore = Color.LightGray
            ' This optional column is added under the same ESG1_tirt_si test in both header rows
            ' and in every body row. All of these places must change together.
            If ESG1_tirt_si Then
                cel = New RelTabCella(rig)
                cel.Inserisci(lin_txt_("ancoraggi", "anchorages", "ancrages", lc), StileGras)
                cel.StileCrea()
                cel.Stile.RigaInf = False
                cel.Stile.SfoColore = Color.LightGray
            End If
            cel = New RelTabCella(rig)
            cel.Inserisci(lin_txt_("attrito terreno", "soil friction", "frottement sol", lc), StileGras)
            cel.StileCrea()
            cel.Stile.RigaInf = False
            cel.Stile.SfoColore = Color.LightGray
            cel = New RelTabCella(rig)
            cel.Inserisci(lin_txt_("spinta terreno", "earth pressures", "poussées del terres", lc), StileGras)
            cel.StileCrea()
            cel.Stile.RigaInf = False
            cel.Stile.SfoColore = Color.LightGray
            cel = New RelTabCella(rig)
            cel.Inserisci(lin_txt_("momento", "stabilising", "moment", lc), StileGras)
            cel.StileCrea()
            cel.Stile.RigaInf = False
            cel.Stile.SfoColore = Color.LightGray
            cel = New RelTabCella(rig)
            cel.Inserisci(lin_txt_("momento", "destabilising", "moment", lc), StileGras)
            cel.StileCrea()
            cel.Stile.RigaInf = False
            cel.Stile.SfoColore = Color.LightGray
            cel = New RelTabCella(rig)
            cel.Inserisci(lin_txt_("coeff. di", "safety", "coeff. de", lc), StileGras)
            cel.StileCrea()
            cel.Stile.RigaInf = False
            cel.Stile.SfoColore = Color.LightGray
            ' Second header row. Each moment column gets its sub-label plus the Momento unit
            ' symbol from con, and the case and factor columns get the second line of their
            ' titles.
            rig = New RelTabRiga(tab)
            cel = New RelTabCella(rig)
            cel.Inserisci(lin_txt_("di carico", "case", "de charge", lc), StileGras)
            cel.StileCrea()
            cel.Stile.RigaSup = False
            cel.Stile.SfoColore = Color.LightGray
            cel = New RelTabCella(rig)
            cel.Inserisci(lin_txt_("(stab) ", "(stabilising) ", "(stabilisateur) ", lc), StileGras)
            cel.Inserisci(UMisConvenzioni.Tipologia.Momento, con, opzTes.OpzioniSimbolo, StileGras)
            cel.StileCrea()
            cel.Stile.RigaSup = False
            cel.Stile.SfoColore = Color.LightGray
            cel = New RelTabCella(rig)
            cel.Inserisci(lin_txt_("(stab) ", "(stabilising) ", "(stabilisateur) ", lc), StileGras)
            cel.Inserisci(UMisConvenzioni.Tipologia.Momento, con, opzTes.OpzioniSimbolo, StileGras)
            cel.StileCrea()
            cel.Stile.RigaSup = False
            cel.Stile.SfoColore = Color.LightGray
            cel = New RelTabCella(rig)
            cel.Inserisci(lin_txt_("(stab) ", "(stabilising) ", "(stabilisateur) ", lc), StileGras)
            cel.Inserisci(UMisConvenzioni.Tipologia.Momento, con, opzTes.OpzioniSimbolo, StileGras)
            cel.StileCrea()
            cel.Stile.RigaSup = False
            cel.Stile.SfoColore = Color.LightGray
            cel = New RelTabCella(rig)
            cel.Inserisci(lin_txt_("(instab) ", "(destab) ", "(déstab) ", lc), StileGras)
            cel.Inserisci(UMisConvenzioni.Tipologia.Momento, con, opzTes.OpzioniSimbolo, StileGras)
            cel.StileCrea()
            cel.Stile.RigaSup = False
            cel.Stile.SfoColore = Color.LightGray
            If ESG1_tirt_si Then
                cel = New RelTabCella(rig)
                cel.Inserisci(lin_txt_("(stab) ", "(stabilising) ", "(stabilisateur) ", lc), StileGras)
                cel.Inserisci(UMisConvenzioni.Tipologia.Momento, con, opzTes.OpzioniSimbolo, StileGras)
                cel.StileCrea()
                cel.Stile.RigaSup = False
                cel.Stile.SfoColore = Color.LightGray
            End If
            cel = New RelTabCella(rig)
            cel.Inserisci(lin_txt_("(stab) ", "(stabilising) ", "(déstabilisant) ", lc), StileGras)
            cel.Inserisci(UMisConvenzioni.Tipologia.Momento, con, opzTes.OpzioniSimbolo, StileGras)
            cel.StileCrea()
            cel.Stile.RigaSup = False
            cel.Stile.SfoColore = Color.LightGray
            cel = New RelTabCella(rig)
            cel.Inserisci(lin_txt_("(instab) ", "(destab) ", "(destab) ", lc), StileGras)
            cel.Inserisci(UMisConvenzioni.Tipologia.Momento, con, opzTes.OpzioniSimbolo, StileGras)
            cel.StileCrea()
            cel.Stile.RigaSup = False
            cel.Stile.SfoColore = Color.LightGray
            cel = New RelTabCella(rig)
            cel.Inserisci(lin_txt_("stabilizzante ", "moment ", "stabilisateur ", lc), StileGras)
            cel.Inserisci(UMisConvenzioni.Tipologia.Momento, con, opzTes.OpzioniSimbolo, StileGras)
            cel.StileCrea()
            cel.Stile.RigaSup = False
            cel.Stile.SfoColore = Color.LightGray
            cel = New RelTabCella(rig)
            cel.Inserisci(lin_txt_("ribaltante ", "moment ", "déstabilisant ", lc), StileGras)
            cel.Inserisci(UMisConvenzioni.Tipologia.Momento, con, opzTes.OpzioniSimbolo, StileGras)
            cel.StileCrea()
            cel.Stile.RigaSup = False
            cel.Stile.SfoColore = Color.LightGray
            cel = New RelTabCella(rig)
            cel.Inserisci(lin_txt_("sicurezza", "factor", "sécurité", lc), StileGras)
            cel.StileCrea()
            cel.Stile.RigaSup = False
            cel.Stile.SfoColore = Color.LightGray

            ' Loops over every case with no filter. A row therefore appears even when overturning
            ' does not apply, and its factor is then printed in the plain style.
            For i_cnd = 0 To CAS1_num - 1

                ' ris and ff are fetched before the row is built, though only the last cell uses
                ' them. That factor is green when passed, red when failed and plain otherwise.
                ris = RisultatiPerCaso(TipoVerificaMuro.GeoRibaltamento, i_cnd, -1, ff, cc)

                rig = New RelTabRiga(tab)
                cel = New RelTabCella(rig)
                ' The case number is 1-based and separated from the name by a space. The type on
                ' the next line goes through lin_txt_ and is inserted with no style argument.
                cel.Inserisci($"{i_cnd + 1} {CAS1_nome(i_cnd)}", StileNor1)
                cel.ACapo()
                cel.Inserisci(lin_txt_(CAS1_tipo(i_cnd), lc))
                cel = New RelTabCella(rig)
                ' Each moment is converted with the Momento convention and printed as a bare
                ' number. The cells run in the header's column order, with the _s arrays under the
                ' stabilising labels and the _r arrays under the destabilising ones.
                cel.Inserisci(RIS_ER_Mmom_pp_s(i_cnd), UMisConvenzioni.Tipologia.Momento, con, opzTes.OpzioniNumero, StileNor1)

                cel = New RelTabCella(rig)
                cel.Inserisci(RIS_ER_Mmom_pt_s(i_cnd), UMisConvenzioni.Tipologia.Momento, con, opzTes.OpzioniNumero, StileNor1)

                cel = New RelTabCella(rig)
                cel.Inserisci(RIS_ER_Mmom_am_s(i_cnd), UMisConvenzioni.Tipologia.Momento, con, opzTes.OpzioniNumero, StileNor1)

                cel = New RelTabCella(rig)
                cel.Inserisci(RIS_ER_Mmom_am_r(i_cnd), UMisConvenzioni.Tipologia.Momento, con, opzTes.OpzioniNumero, StileNor1)

                ' The anchorage moment cell appears only with ESG1_tirt_si, which keeps each body
                ' row in step with the header.
                If ESG1_tirt_si Then
                    cel = New RelTabCella(rig)
                    cel.Inserisci(RIS_ER_Mmom_an_s(i_cnd), UMisConvenzioni.Tipologia.Momento, con, opzTes.OpzioniNumero, StileNor1)
                End If

                cel = New RelTabCella(rig)
                cel.Inserisci(RIS_ER_Mmom_st_s(i_cnd), UMisConvenzioni.Tipologia.Momento, con, opzTes.OpzioniNumero, StileNor1)

                cel = New RelTabCella(rig)
                cel.Inserisci(RIS_ER_Mmom_st_r(i_cnd), UMisConvenzioni.Tipologia.Momento, con, opzTes.OpzioniNumero, StileNor1)

                cel = New RelTabCella(rig)
                ' Totals: the stabilising sum, then the overturning sum in the next cell.
                cel.Inserisci(RIS_ER_Mmom_s(i_cnd), UMisConvenzioni.Tipologia.Momento, con, opzTes.OpzioniNumero, StileNor1)

                cel = New RelTabCella(rig)
                cel.Inserisci(RIS_ER_Mmom_r(i_cnd), UMisConvenzioni.Tipologia.Momento, con, opzTes.OpzioniNumero, StileNor1)

                ' Every branch adds a factor cell, so each row has the same cell count; ris only
                ' decides the style. For example, ff = 0.876 with NonSuperata prints 0.88 in red,
                ' and with any other non-pass, non-fail result it prints 0.88 in plain style.
                Select Case ris
                    Case RisultatoVerificaMuro.Superata
                        cel = New RelTabCella(rig)
                        ' The interpolated string formats the rounded value with the current
                        ' culture, just as ToString does for the factors in the other tables.
                        cel.Inserisci($"{Math.Round(ff, 2)}", StileTesVer)
                    Case RisultatoVerificaMuro.NonSuperata
                        cel = New RelTabCella(rig)
                        cel.Inserisci($"{Math.Round(ff, 2)}", StileTesRos)
                    Case Else
                        cel = New RelTabCella(rig)
                        cel.Inserisci($"{Math.Round(ff, 2)}", StileNor1)
                End Select

            Next

            ' Closing rows: an empty spacer, then the caption. Both use the same span rule.
            rig = New RelTabRiga(tab)
            cel = New RelTabCella(rig)
            ' The header has ten cells, plus the anchorage column when ESG1_tirt_si is set. The
            ' caption span must follow that count or the closing rows will not line up.
            If ESG1_tirt_si Then
                cel.IntervalloColonne = 11
            Else
                cel.IntervalloColonne = 10
            End If

            cel.StileCrea()
            cel.Stile.RigaInf = False
            cel.Stile.RigaDes = False
            cel.Stile.RigaSin = False
            rig = New RelTabRiga(tab)
            cel = New RelTabCella(rig)
            ' Same span rule for the caption row, so both closing rows cover the full width of the
            ' header.
            If ESG1_tirt_si Then
                cel.IntervalloColonne = 11
            Else
                cel.IntervalloColonne = 10
            End If

            cel.StileCrea()
            cel.Stile.RigaInf = False
            cel.Stile.RigaDes = False
            cel.Stile.RigaSin = False
            cel.Inserisci(lin_txt_("Dettaglio della verifica di ribaltamento.", "Overturning stability analysis detail.", "Justification de la stabilité locale du mur.", lc))

            ' The table has two header rows and two caption rows, so exactly four rows means no
            ' load case was written, which only happens when CAS1_num is 0. With three cases it
            ' has 7 rows and is inserted.
            If tab.NumeroRighe > 4 Then rl.EleInserisci(tab)
        End If


        ' Spacer written unconditionally, even when the stability table below is not inserted.
        par1 = New RelEParagrafo(rl)
        par1.Inserisci(" ")

        ' Also built without rl. It is inserted at the end only if some case added rows.
        tab = New RelETabella()


        '          - - - - - STABILITÀ GLOBALE - - - - -

        For i_cnd = 0 To CAS1_num - 1

            ' For a pass or a fail, the title row is added inside the Select and the drawing row
            ' after it. Each included case therefore adds exactly two rows, which the final
            ' row-count test depends on.
            Select Case RisultatiPerCaso(TipoVerificaMuro.GeoStabilitaGlobale, i_cnd, -1, fs, cc)
                Case RisultatoVerificaMuro.Superata
                    ' Title row for this case.
                    rig = New RelTabRiga(tab)
                    cel = New RelTabCella(rig)
                    ' With both Felenius and Bishop enabled, the title spans two columns so it
                    ' sits over the two drawings in the next row. With one method it is a single
                    ' cell.
                    If STB1_Ctr_met_fel <> 0 AndAlso STB1_Ctr_met_bis <> 0 Then
                        cel.IntervalloColonne = 2
                    End If
                    ' Case name, its type from lin_txt_ and its description, all in one cell on
                    ' one line.
                    cel.Inserisci(lin_txt_("Caso: ", "Load Case: ", "Cas de charge: ", lc) & CAS1_nome(i_cnd) & " (" & lin_txt_(CAS1_tipo(i_cnd), lc) & ")", StileNor1)
                    cel.Inserisci(lin_txt_(". Descrizione: ", ". Description: ", ". Description: ", lc) & CAS1_desc(i_cnd), StileNor1)
                    ' The centre is shown 1-based and only when RIS_Sp_Ic is non-negative.
                    If RIS_Sp_Ic(i_cnd) >= 0 Then cel.Inserisci(lin_txt_(". Centro = ", ". Center = ", ". Centre = ", lc) & (RIS_Sp_Ic(i_cnd) + 1).ToString, StileNor1)
                    ' The factor, rounded to two decimals, and the green tag follow on the same
                    ' line.
                    cel.Inserisci(lin_txt_(". fs = ", ". sf = ", ". cs = ", lc) & Math.Round(fs, 2).ToString, StileNor1)
                    cel.Inserisci(lin_txt_(" [Verificato]", " [Satisfactory]", "[Vérifié]", lc), StileTesVer)
                Case RisultatoVerificaMuro.NonSuperata
                    rig = New RelTabRiga(tab)
                    cel = New RelTabCella(rig)
                    If STB1_Ctr_met_fel <> 0 AndAlso STB1_Ctr_met_bis <> 0 Then
                        cel.IntervalloColonne = 2
                    End If
                    cel.Inserisci(lin_txt_("Caso: ", "Load Case: ", "Cas de charge: ", lc) & CAS1_nome(i_cnd) & " (" & lin_txt_(CAS1_tipo(i_cnd), lc) & ")", StileNor1)
                    cel.Inserisci(lin_txt_(". Descrizione: ", ". Description: ", ". Description: ", lc) & CAS1_desc(i_cnd), StileNor1)
                    ' A negative RIS_Sp_Ic gives the red not-executable note in place of the
                    ' centre and the factor. The failure tag is still appended after it.
                    If RIS_Sp_Ic(i_cnd) < 0 Then
                        cel.Inserisci(lin_txt_(". Verifica non eseguibile.", ". Verification not needed.", ". Vérification non nécessaire", lc), StileTesRos)
                    Else
                        cel.Inserisci(lin_txt_(". Centro = ", ". Center = ", ". Centre = ", lc) & (RIS_Sp_Ic(i_cnd) + 1).ToString, StileNor1)
                        cel.Inserisci(lin_txt_(". fs = ", ". sf = ", ". cs = ", lc) & Math.Round(fs, 2).ToString, StileCors)
                    End If
                    cel.Inserisci(lin_txt_(" [Non Verificato]", " [Failure]", "[PAS Vérifié]", lc), StileTesRos)
                Case Else
                    ' Cases without a stability result add no rows at all. This keeps the row
                    ' count tested at the end exact.
                    Continue For
            End Select

            ' Drawing row for the case whose title row was just written.
            rig = New RelTabRiga(tab)

            ' One drawing cell per enabled method. With neither enabled, the drawing row stays
            ' empty.
            If STB1_Ctr_met_fel <> 0 Then

                ' Felenius drawing cell, built only when that method is enabled.
                cel = New RelTabCella(rig)
                cel.StileCrea()
                cel.Stile.Allineamento = RelStileCel.RelAllCella.Predefinito


                ' GetTempFileName creates an empty file with a unique name, and the drawing is
                ' written into it as EMF. If drawing fails, the text "ERROR" takes the picture's
                ' place and the row keeps its shape.
                Dim ff1 As String = System.IO.Path.GetTempFileName()
                ' Img_StabilitaPendio receives the temp path, the case index, the method and lc.
                ' Its Boolean result decides between embedding the file as EMF and writing the
                ' error text.
                If Img_StabilitaPendio(ff1, i_cnd, MCalPendioEquLimite.Felenius, lc) Then
                    cel.Immagine(ff1, RelImmagine.RelImgFormato.EMF, RelStileImm.RelDimImmagine.CmlLarghezza, 8.5, 8)
                Else
                    ' On failure the temp file is deleted here. On success it is left in place for
                    ' cel.Immagine to use.
                    System.IO.File.Delete(ff1)
                    cel.Inserisci(lin_txt_("ERRORE", "ERROR", "ERREUR", lc))
                End If
            End If

            If STB1_Ctr_met_bis <> 0 Then

                ' Bishop drawing cell. It is built after the Felenius one, so when both methods
                ' are enabled Felenius is always the left column.
                cel = New RelTabCella(rig)
                cel.StileCrea()
                cel.Stile.Allineamento = RelStileCel.RelAllCella.Predefinito


                ' A separate temp file, so the two drawings of one case never share a path.
                Dim ff2 As String = System.IO.Path.GetTempFileName()
                ' Same as the Felenius drawing, but for the Bishop method, in its own temp file
                ' and cell.
                If Img_StabilitaPendio(ff2, i_cnd, MCalPendioEquLimite.Bishop, lc) Then
                    cel.Immagine(ff2, RelImmagine.RelImgFormato.EMF, RelStileImm.RelDimImmagine.CmlLarghezza, 8.5, 8)
                Else
                    ' As with Felenius, a failed drawing removes its temp file and leaves the
                    ' error text in the cell.
                    System.IO.File.Delete(ff2)
                    cel.Inserisci(lin_txt_("ERRORE", "ERROR", "ERREUR", lc))
                End If
            End If

        Next

        ' The closing rows span two columns when both methods are enabled, matching the title rows
        ' and the two drawing cells. With only one method they are single cells.
        rig = New RelTabRiga(tab)
        cel = New RelTabCella(rig)
        If STB1_Ctr_met_fel <> 0 AndAlso STB1_Ctr_met_bis <> 0 Then
            cel.IntervalloColonne = 2
        End If
        cel.StileCrea()
        cel.Stile.RigaInf = False
        cel.Stile.RigaDes = False
        cel.Stile.RigaSin = False
        rig = New RelTabRiga(tab)
        cel = New RelTabCella(rig)
        If STB1_Ctr_met_fel <> 0 AndAlso STB1_Ctr_met_bis <> 0 Then
            cel.IntervalloColonne = 2
        End If
        cel.StileCrea()
        cel.Stile.RigaInf = False
        cel.Stile.RigaDes = False
        cel.Stile.RigaSin = False
        cel.Inserisci(lin_txt_("Dettaglio della verifica di stabilità globale.", "Overall stability analysis detail.", "Justification de la stabilité générale.", lc))


        ' Only the two caption rows are always present. Each load case with a stability result
        ' adds a title row and a drawing row, so 2 rows means there is nothing to show and the
        ' table stays out of the report.
        If tab.NumeroRighe > 2 Then rl.EleInserisci(tab)

    End Sub
#End Region

End Module
