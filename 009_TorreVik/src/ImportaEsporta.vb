' Exports the wall-with-piles model and its computed results to external formats.
' EsportaInPalificate copies global state (seismic data, wall geometry, stratigraphy, load cases,
' pile rows and their per-case forces) into one MideVan.Muri.EstMuriDati object and saves it as
' XML to nf. It returns an empty string on success or a localized message otherwise.
' EsportaPressioniInDolmen reads the project's existing shell load cards and appends ndiv linear
' Z-axis cards carrying SpinTer soil pressures for one load case. It then writes the whole list
' back and reports through om. Both functions read the results of an earlier calculation, so that
' calculation must have been run first.
Imports MideVan

Friend Module ImportaEsporta

    ''' <summary>
    ''' Returns String.Empty when the file was written; every other outcome returns a message in
    ''' English, French or Italian. The language comes from a case-insensitive match of
    ''' g_dp.CodiceLingua against "en" or "fr", with Italian for any other code.
    ''' </summary>
    Friend Function EsportaInPalificate(nf As String) As String
        ' The EC standard is rejected before any data is read, so no file is produced for it.
        If NOR_nor = NormativaUsata.EC Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                Return "This feature is not available for the selected technical standard."
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                Return "Cette fonctionnalité n'est pas disponible pour la norme technique sélectionné."
            Else
                Return "Operazione non disponibile per la normativa selezionata."
            End If
        End If
        ' Stops when piles are disabled or the row count is zero or negative, because the pile
        ' section below is sized by ESG1_pali_num.
        If Not ESG1_pali_si OrElse ESG1_pali_num <= 0 Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                Return "Piles are not present."
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                Return "Les pieux ne sont pas présents."
            Else
                Return "Pali non presenti."
            End If
        End If

        Dim ni As Integer
        Dim ic, ip As Integer
        '
        '   definizione sisma
        '
        Dim sisma As New MideVan.Muri.EstMuriDatiNormaNTC18
        sisma.SismaAttivo = SSM1_Si

        Select Case SSM1_CatTopo
            Case Sisma_CatTopo.categoria_T1
                sisma.SismaCategoriaTopografica = MideVan.NorNTC17gen18.CategoriaTopografica.T1
            Case Sisma_CatTopo.categoria_T2
                sisma.SismaCategoriaTopografica = MideVan.NorNTC17gen18.CategoriaTopografica.T2
            Case Sisma_CatTopo.categoria_T3
                sisma.SismaCategoriaTopografica = MideVan.NorNTC17gen18.CategoriaTopografica.T3
            Case Sisma_CatTopo.categoria_T4
                sisma.SismaCategoriaTopografica = MideVan.NorNTC17gen18.CategoriaTopografica.T4
        End Select
        Select Case SSM1_CatSott
            Case Sisma_CatSott.cat_A
                sisma.SismaCategoriaSottosuolo = MideVan.NorNTC17gen18.CategoriaSottosuolo.A
            Case Sisma_CatSott.cat_B
                sisma.SismaCategoriaSottosuolo = MideVan.NorNTC17gen18.CategoriaSottosuolo.B
            Case Sisma_CatSott.cat_C
                sisma.SismaCategoriaSottosuolo = MideVan.NorNTC17gen18.CategoriaSottosuolo.C
            Case Sisma_CatSott.cat_D
                sisma.SismaCategoriaSottosuolo = MideVan.NorNTC17gen18.CategoriaSottosuolo.D
            Case Sisma_CatSott.cat_E
                sisma.SismaCategoriaSottosuolo = MideVan.NorNTC17gen18.CategoriaSottosuolo.E
        End Select

        sisma.SismaLocalita = SSM1_desloc
        ' Drops a trailing " anni" suffix so only the leading text is exported, e.g. "50 anni"
        ' becomes "50"; any other text is copied unchanged.
        If SSM1_desvno.EndsWith(" anni") Then
            sisma.SismaVitaNominale = SSM1_desvno.Substring(0, SSM1_desvno.Length - 5)
        Else
            sisma.SismaVitaNominale = SSM1_desvno
        End If
        sisma.SismaClasseDUso = SSM1_descus
        sisma.SismaTipoSlu = SSM1_desslu
        sisma.SismaF0Slu = SSM1_Fov
        sisma.SismaAgSlu = SSM1_agv
        sisma.SismaF0Sle = SSM1_Fod
        sisma.SismaAgSle = SSM1_agd
        '
        '   definizione muro
        '
        Dim muro As New MideVan.Muri.EstMuriDatiMuro
        ' Imposta receives the segment count before the per-segment arrays are filled, and the
        ' loop then writes segments 0 to ESG1_elev_conc_num - 1.
        muro.Imposta(ESG1_elev_conc_num)
        For ic = 0 To ESG1_elev_conc_num - 1
            muro.FustoConcioH(ic) = ESG1_elev_conc_h(ic)
            muro.FustoConcioY1(ic) = ESG1_elev_conc_y1(ic)
            muro.FustoConcioY2(ic) = ESG1_elev_conc_y2(ic)
        Next
        ' Starts as Nessuna, so any ESG1_mensF_tipo other than 1 or 2 exports a wall without a
        ' foundation type; the parameters of all three types are copied below whatever the choice.
        muro.FondTipo = MideVan.Muri.EstMuriDatiMuro.TipoFondazione.Nessuna
        Select Case ESG1_mensF_tipo
            Case 1
                muro.FondTipo = MideVan.Muri.EstMuriDatiMuro.TipoFondazione.AMensolaProporzionale
            Case 2
                muro.FondTipo = MideVan.Muri.EstMuriDatiMuro.TipoFondazione.AMensolaVerticale

        End Select
        muro.FondTipo0Ls = ESG1_mensF_0_ls
        muro.FondTipo0Sm = ESG1_mensF_0_c
        muro.FondTipo0Lm = ESG1_mensF_0_g
        muro.FondTipo1Sm = ESG1_mensF_1_c
        muro.FondTipo1Dsm = ESG1_mensF_1_d
        muro.FondTipo1Lm = ESG1_mensF_1_g
        muro.FondTipo1Ls = ESG1_mensF_1_ls
        muro.FondTipo1Sv = ESG1_mensF_1_e
        muro.FondTipo1Dsv = ESG1_mensF_1_f
        muro.FondTipo1Dmv = ESG1_mensF_1_dmv
        muro.FondTipo2Sm = ESG1_mensF_2_c
        muro.FondTipo2Lm = ESG1_mensF_2_g
        muro.FondTipo2Ls = ESG1_mensF_2_ls
        muro.FondTipo2Sv = ESG1_mensF_2_e
        muro.FondTipo2Im = ESG1_mensF_2_im
        muro.FondTipo2Is = ESG1_mensF_2_is
        muro.FondTipo2Iv = ESG1_mensF_2_iv

        ' The bearing-plane ends come from rows 3 and 2 of the cp2_cx/cp2_cz point tables, column
        ' 0, in that order.
        muro.FondPianoPosaPunto0 = New G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0))
        muro.FondPianoPosaPunto1 = New G2dPunto(cp2_cx(2, 0), cp2_cz(2, 0))

        '
        '   stratigrafia
        '
        Dim strati As New MideVan.Muri.EstMuriDatiStratigrafia
        ' The second argument of EsportaStratigrafia is 2 when FEM_temp_pali_qst equals 1 and 1
        ' for any other value.
        If FEM_temp_pali_qst = 1 Then
            strati.CtlStrati = EsportaStratigrafia(True, 2)
        Else
            strati.CtlStrati = EsportaStratigrafia(True, 1)
        End If
        strati.CtlProvaSpt = EsportaProvaSPT()


        '
        '   casi
        '
        Dim casi As New MideVan.Muri.EstMuriDatiCasi(CAS1_num)
        ' Cases keep their order, so index ni here is the same as column ie of the pile forces
        ' below.
        For ni = 0 To CAS1_num - 1
            casi.Caso(ni).Nome = CAS1_nome(ni)
            casi.Caso(ni).Descrizione = CAS1_desc(ni)
            casi.Caso(ni).TipoNTC18 = CAS1_tipo(ni)
            casi.Caso(ni).CoefPesoMuro = CAS1_cM_pp(ni)
            casi.Caso(ni).CoefPesoTerrenoMensola = CAS1_cM_terM(ni)
            casi.Caso(ni).CoefPesoFaldaMensola = CAS1_cM_fldM(ni)
            casi.Caso(ni).CoefPesoTerrenoCuneo = CAS1_cM_terC(ni)
            casi.Caso(ni).CoefPesoFaldaCuneo = CAS1_cM_fldC(ni)
            casi.Caso(ni).SismaAttivo = CAS1_Ssm_SI(ni)
            casi.Caso(ni).SismaVerticale = CAS1_Ssm_SI_sg(ni)
        Next
        '
        '   pali e azioni di progetto
        '
        Dim pali As New MideVan.Muri.EstMuriDatiPali(ESG1_pali_num, CAS1_num)
        Dim ie As Integer
        For ip = 0 To ESG1_pali_num - 1
            pali.FilaDiPali(ip).DistanzaPali = ESG1_pali_dst_P(ip)
            pali.FilaDiPali(ip).LunghezzaPalo = ESG1_pali_lung(ip)
            pali.FilaDiPali(ip).Scostamento = ESG1_pali_scos(ip)
            pali.FilaDiPali(ip).Inclinazione = ESG1_pali_incl(ip)
            pali.FilaDiPali(ip).DistanzaDaBordo = ESG1_pali_dst_F(ip)
            ' A pile type outside the four listed leaves Tipo unassigned for that row.
            Select Case ESG1_pali_tipo(ip)
                Case Tipo_Palo.infisso
                    pali.FilaDiPali(ip).Tipo = MideVan.Geo.ModEsecPalo.Infisso
                Case Tipo_Palo.trivellato
                    pali.FilaDiPali(ip).Tipo = MideVan.Geo.ModEsecPalo.Trivellato
                Case Tipo_Palo.elica_continua
                    pali.FilaDiPali(ip).Tipo = MideVan.Geo.ModEsecPalo.ElicaContinua
                Case Tipo_Palo.micropalo
                    pali.FilaDiPali(ip).Tipo = MideVan.Geo.ModEsecPalo.Micropalo
            End Select
            pali.FilaDiPali(ip).Incernierato = ESG1_pali_cern(ip)
            pali.FilaDiPali(ip).TipoClsDiametro = ESG1_pali_cls_diam(ip)
            pali.FilaDiPali(ip).TipoMicroDiametroInterno = ESG1_pali_micro_dI(ip)
            pali.FilaDiPali(ip).TipoMicroDiametroEsterno = ESG1_pali_micro_dE(ip)
            pali.FilaDiPali(ip).TipoMicroDiametroPerforazione = ESG1_pali_micro_dB(ip)
        Next
        For ip = 0 To ESG1_pali_num - 1
            For ie = 0 To CAS1_num - 1
                ' Each force is multiplied by the row's pile spacing and divided by
                ' ESG1_intmod_val; e.g. N = 120 with spacing 2.5 and ESG1_intmod_val 1 exports
                ' 300.
                pali.Sollecitazioni(ip, ie).Nor = RIS_Pal_N(ip, ie) * ESG1_pali_dst_P(ip) / ESG1_intmod_val
                pali.Sollecitazioni(ip, ie).Mom = RIS_Pal_M(ip, ie) * ESG1_pali_dst_P(ip) / ESG1_intmod_val
                pali.Sollecitazioni(ip, ie).Tag = RIS_Pal_T(ip, ie) * ESG1_pali_dst_P(ip) / ESG1_intmod_val
            Next
        Next
        '
        '   esportazione dati finale e verifica sull'esito dell'esportazione
        '
        Dim ris As New MideVan.Muri.EstMuriDati
        ris.TitoloProg = g_dp.TitoloProg
        ris.VersioneProg = g_dp.Release
        ris.NormaNTC18 = sisma
        ris.Muro = muro
        ris.Stratigrafia = strati
        ris.Casi = casi
        ris.Pali = pali
        ' A failure while saving becomes the localized message with the exception text on a second
        ' line instead of propagating.
        Try
            MideVan.XmlConv.XmlFileSalvaOggetto(nf, ris)
        Catch ex As Exception
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                Return "Unable to save file " + nf + "." + Environment.NewLine + ex.Message
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                Return "Impossible de sauvegarder le fichier " + nf + "." + Environment.NewLine + ex.Message
            Else
                Return "Impossibile salvare il file " + nf + "." + Environment.NewLine + ex.Message
            End If
        End Try


        Return String.Empty
    End Function


    ''' <summary>
    ''' Validates in order (calculation done, CAD3D program not running, case index, description),
    ''' then appends ndiv pressure cards to the project's shell load list. Returns True with a
    ''' summary in om, or False with the first problem found in om.
    ''' </summary>
    Friend Function EsportaPressioniInDolmen(ic As Integer, desc As String, ztm As Double, invsgn As Boolean, ndiv As Integer, ByRef om As String) As Boolean

        If ris_Z_num <= 0 OrElse CAS1_num < 0 Then
            om = "Occorre effettuare il calcolo."
            Return False
        End If

        If MideVan.EstDolmen.DolmenAttivo("dol3d.exe", g_dp.DirProgra) Then
            om = "Occorre chiudere il ""CAD3D - STRUTTURA"" prima di esportare i carichi."
            Return False
        End If

        If ic < 0 Then
            om = "Occorre indicare un caso di carico!"
            Return False
        End If

        If String.IsNullOrWhiteSpace(desc) Then
            om = "La descrizione non può essere vuota."
            Return False
        End If

        ' The description is converted for the target's naming before the length check, so the
        ' 20-character limit applies to the converted text, and a description that converts to
        ' blank is rejected too.
        desc = MideVan.EstDolmen.StringaPerNomeDolmen(desc)
        If String.IsNullOrWhiteSpace(desc) OrElse desc.Length > 20 Then
            om = "La descrizione deve avere al massimo 20 caratteri."
            Return False
        End If

        Dim nuovoProgressivo As Integer = 1
        Dim i As Integer
        Dim msgAsclElnt As New MideVan.MsgAscoltaElenco
        Dim listaSchedeCaricoInput As MideVan.EstDolmen.SchedaCaricoGusci() = MideVan.EstDolmen.LeggiSchedeCaricoGusci(g_dp.DirLavoro, g_dp.TitoloProg, msgAsclElnt)
        '
        '   verifica che non ci siano errori in lettura
        '
        For i = 0 To msgAsclElnt.Numero - 1
            If msgAsclElnt.Messaggio(i).Tipo = MideVan.Msg.TipoMessaggio.Errore Then
                om = msgAsclElnt.Messaggio(i).Testo
                Return False
            End If
        Next
        '
        '   verifica che non esistano già carichi con la stessa descrizione
        '
        For i = 0 To listaSchedeCaricoInput.Length - 1
            ' The comparison ignores case, so "Spinta" clashes with an existing "SPINTA".
            If String.Compare(listaSchedeCaricoInput(i).Descrizione, desc, True) = 0 Then
                om = String.Format("Sono già presenti uno o più carichi con questa descrizione: ""{0}"".", desc)
                om += Environment.NewLine
                om += "Occorre eliminarli dal ""CAD3D - STRUTTURA"", oppure scegliere una descrizione diversa."
                Return False
            End If
        Next
        '
        '   trova il più alto progressivo attribuito ad una scheda
        '
        For i = 0 To listaSchedeCaricoInput.Length - 1
            ' Starting from 1, this yields the largest card Nome present, or 1 when the list is
            ' empty.
            nuovoProgressivo = Math.Max(nuovoProgressivo, listaSchedeCaricoInput(i).Nome)
        Next
        '
        '   creazione di lista di schede output modificata
        '
        Dim listaSchedeCaricoOutput As New List(Of MideVan.EstDolmen.SchedaCaricoGusci)
        ' Existing cards are copied first because the write below receives only this list.
        listaSchedeCaricoOutput.AddRange(listaSchedeCaricoInput)
        Dim k0, k1 As Integer
        k0 = 0
        ' Skips a leading run of equal depths: k0 ends at the last index of that run, e.g. ris_Z =
        ' {5, 5, 4, 3} gives k0 = 1, so Z0 = 5 and Z1 = 3.
        For i = 1 To ris_Z_num - 1
            If ris_Z(i) <> ris_Z(k0) Then
                Exit For
            End If
            k0 = i
        Next
        k1 = ris_Z_num - 1
        Dim Z0 As Double = ris_Z(k0)
        Dim Z1 As Double = ris_Z(k1)

        Dim p, ph As Double
        p = 0
        ph = 0
        For k = 0 To ndiv - 1
            '
            '   divisione nel numero di strati richiesto
            '
            Dim z_low As Double = Z0 + k * (Z1 - Z0) / ndiv
            Dim z_upp As Double = Z0 + (k + 1) * (Z1 - Z0) / ndiv
            '
            '    creazione scheda
            '
            Dim ncg As New MideVan.EstDolmen.SchedaCaricoGusci

            ' Nome is one above the highest existing card number found earlier.
            ncg.Nome = nuovoProgressivo + 1
            ncg.TipoCarico = MideVan.EstDolmen.TipoCaricoGusci.Lineare
            ncg.Asse = MideVan.EstDolmen.IndiceAsseCarichi.Z
            ncg.Riferimento = MideVan.EstDolmen.TipoRiferimentoCarichi.Assoluto

            ' Both ends are shifted by ztm: Dato(0)/Dato(2) hold the z_upp depth and its pressure,
            ' and Dato(1)/Dato(3) hold the z_low depth and its pressure. For example, ztm = 10
            ' turns depths 4 and 5 into 14 and 15.
            ncg.Dato(0) = z_upp + ztm
            ncg.Dato(1) = z_low + ztm
            SpinTer.LeggiPressioniTerrenoDaQuota(z_upp, ic, p, ph)

            ' invsgn flips the sign of both end pressures, so a pressure of 12 is written as -12.
            If invsgn Then
                ncg.Dato(2) = -p
            Else
                ncg.Dato(2) = p
            End If
            SpinTer.LeggiPressioniTerrenoDaQuota(z_low, ic, p, ph)
            If invsgn Then
                ncg.Dato(3) = -p
            Else
                ncg.Dato(3) = p
            End If
            ncg.Descrizione = desc

            listaSchedeCaricoOutput.Add(ncg)
        Next
        ' A fresh listener keeps the read-time messages already checked out of the write check,
        ' which returns the first write error the same way.
        msgAsclElnt = New MideVan.MsgAscoltaElenco
        MideVan.EstDolmen.ScriviSchedeCaricoGusci(g_dp.DirLavoro, listaSchedeCaricoOutput, g_dp.TitoloProg, msgAsclElnt)
        For i = 0 To msgAsclElnt.Numero - 1
            If msgAsclElnt.Messaggio(i).Tipo = MideVan.Msg.TipoMessaggio.Errore Then
                om = msgAsclElnt.Messaggio(i).Testo
                Return False
            End If
        Next

        om = String.Format("Aggiunti {0} carichi gusci con descrizione ""{1}""", ndiv, desc)
        Return True
    End Function


End Module
