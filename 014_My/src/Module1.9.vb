Imports System.IO
Imports matrBan
Imports frm.formatta

Partial Module Module1
    ''' <summary>
    ''' Also sizes the per-member work arrays in progettoarmature, so it caps the member count
    ''' there.
    ''' </summary>
    Public Const DIM019 As Integer = 51                'Numero massimo di tondini diversi nella stessa sezione

    ' Dei seguenti valori viene memorizzato solo il corrispondente numero dei campi aventi "peso" >0  tranne (*)  
    '  -   po1_... valori dei punti soluzione per tutti i punti soluzione 

    Public Sub relazRigidezzaNominale(ByVal pf1 As StreamWriter, ByVal punast As Integer, ByVal punass As Integer)
        Dim puncam As Integer                              'campo con rapporto massimo
        Dim punsol As Integer                              'punto soluzione (-1=non ci sono punti soluzione)
        Dim puncas As Integer                              '(solo rif.) n. caso
        Dim lun As Double                                  'Lunghezza tratta
        Dim messaggio As String
        Dim Nmin As Double
        Dim Npasso As Double

        Dim puntmp As Double
        ' puncam and punsol are read after this call, which must fill them. punsol = -1 means
        ' there are no solution points. The returned ratio itself is not printed.
        Dim rapmax As Double = po2_epsRapportoMaxAsta_(punast, puncam, punsol, "slu")

        messaggio = formatta2_(punast + 1, "(FD_02)(NP_1)", 1) & " " & cr2_descampo_(puncam, 1) & "|"

        If punsol = -1 Then
            messaggio = messaggio & "sollecitazioni e/o risultati assenti"
        Else

            puncas = po1_puncas(punsol)

            messaggio = messaggio & formatta2_(pcs_nom3d(puncas), "(FD_03)(NP_1)(SC_-)", 1)
            messaggio = messaggio & formatta2_(po1_punses(punsol) + 1, "(FD_02)(NP_1)(SC_|)", 1)

            ' The sign of sn2_NB is flipped before printing.
            messaggio = messaggio & formatta2_(-sn2_NB(punass, punsol), "(FD_09)(DV_01)(SC_|)", 1)

            lun = lungInstAsta_(punast, punass)
            messaggio = messaggio & formatta2_(lun, "(FD_05)(DV_01)(SC_|)", 1)

            messaggio = messaggio & formatta2_(sn2_In(punass, punsol), "(FD_08)(DV_01)(SC_|)", 1)

            ' punass 0 takes the Y inertia and 1 the Z inertia of the section of the member that
            ' owns the solution point.
            If punass = 0 Then     'Y
                puntmp = pi3(pi2_punsez(po1_punast(punsol))).seS_jygcls
            Else                   'Z
                puntmp = pi3(pi2_punsez(po1_punast(punsol))).seS_jzgcls
            End If
            ' Ratio of gross concrete inertia to sn2_In, for example 1000 / 2000 = 0.5. A zero
            ' sn2_In gives Infinity or NaN in the report, not an exception.
            puntmp = puntmp / sn2_In(punass, punsol)
            messaggio = messaggio & formatta2_(puntmp, "(FD_07)(DV_04)(SC_|)", 1)

            ' Index 4 + punass selects the moment component: 4 for Ry and 5 for Rz, as in
            ' relazFlessioneCampo.
            Nmin = po2_sollecDaIndice_(punsol, puncam, 4 + punass, 0, 0)
            messaggio = messaggio & formatta2_(Nmin, "(FD_09)(DV_00)(SC_|)", 1)
            Npasso = po2_sollecDaIndice_(punsol, puncam, 4 + punass, 1, 0)
            messaggio = messaggio & formatta2_(Npasso, "(FD_09)(DV_00)(SC_|)", 1)
            puntmp = po2_sollecDaIndice_(punsol, puncam, 4 + punass, 1, 1)
            messaggio = messaggio & formatta2_(puntmp, "(FD_09)(DV_00)(SC_|)", 1)

            messaggio = messaggio & formatta2_(sn0_nu(punsol), "(FD_04)(DV_03)(SC_|)", 1)

        End If

        pf1.WriteLine(messaggio)

    End Sub 'relazRigidezzaNominale

    ''' <summary>
    ''' Writes one shear line for a field and an axis (0 = Y, 1 = Z) at the solution point with the
    ''' highest shear ratio. Any failed check turns the verdict to NO, and its message is appended
    ''' after the verdict.
    ''' </summary>
    Public Sub relazTaglioCampo(ByVal pf1 As StreamWriter, ByVal punast As Integer, ByVal puncam As Integer, ByVal punass As Integer)
        Dim resto As String = ""
        ' Asse: 0= derivante da Y - 1= derivante da Z
        Dim arminclu As Integer                                '1= armat.inclusa nel campo "puncam" della sezione "punsez"
        Dim stammi As Integer                                  '1=verifica superata
        Dim pt_rapmax As Integer
        Dim verrid As Double                                   'rapporto di resistenza a taglio massimo
        Dim messaggio As String

        ' arminclu indexes the stirrup fields of pi2_pasStC, and it is used there in place of
        ' puncam.
        arminclu = cr2_pcstf_(punast, puncam)
        stammi = 1
        verrid = po2_taglioRapportoMaxCampo_(punast, puncam, punass, pt_rapmax)
        messaggio = formatta2_(punast + 1, "(FD_02)(NP_1)", 1) & " " & cr2_descampo_(puncam, 1) & "|"

        If pt_rapmax = -1 Then
            messaggio = messaggio & " sollecitazioni o staffe assenti"
        Else
            messaggio = messaggio & formatta2_(pcs_nom3d(po1_puncas(pt_rapmax)), "(FD_03)(NP_1)(SC_-)", 1)
            messaggio = messaggio & formatta2_(po1_punses(pt_rapmax) + 1, "(FD_02)(NP_1)(SC_|)", 1)

            ' CRITERIO GERARCHIA DEL T.I.

            messaggio = messaggio & formatta2_(po2_sollecDaIndice_(pt_rapmax, puncam, punass + 1, 1, 1), "(FD_08)(DV_01)(SC_|)", 1)

            ' This column is present only when nr2_gerarchiaSI_ returns 1, so the column count
            ' depends on it.
            If nr2_gerarchiaSI_() = 1 Then
                messaggio = messaggio & formatta2_(vg1_maxTraPosEneg_(pt_rapmax, punass), "(FD_08)(DV_01)(SC_|)", 1)
            End If

            messaggio = messaggio & formatta2_(vr1_rd(punass, pt_rapmax, puncam), "(FD_08)(DV_01)(SC_|)", 1)
            messaggio = messaggio & formatta2_(vr1_sd(punass, pt_rapmax, puncam), "(FD_08)(DV_01)(SC_|)", 1)
            messaggio = messaggio & formatta2_(vr1_cd(punass, pt_rapmax, puncam), "(FD_08)(DV_01)(SC_|)", 1)
            messaggio = messaggio & formatta2_(stf_AswDaPunAsse_(punast, arminclu, punass), "(FD_05)(DV_02)(SC_|)", 1)
            messaggio = messaggio & formatta2_(pi2_pasStC(punast, arminclu), "(FD_04)(DV_01)(SC_|)", 1)
            messaggio = messaggio & formatta2_(vr1_ctg(punass, pt_rapmax, puncam), "(FD_04)(DV_02)(SC_|)", 1)

            ' A ratio above 1 fails. Exactly 1 passes.
            If verrid > 1 Then
                stammi = 0
                rl2_attivamessaggio(resto, 7)
            End If

            ' The 1e-7 tolerance lets a spacing equal to the limit pass despite rounding.
            If pi2_pasStC(punast, arminclu) > nr2_passoStaffe_(punast, puncam, 0) + 0.0000001 Then
                stammi = 0
                rl2_attivamessaggio(resto, 10)
            End If

            ' The second spacing limit, with last argument 1, is checked only when nr1_zonasismica
            ' is 1.
            If nr1_zonasismica = 1 AndAlso pi2_pasStC(punast, arminclu) > nr2_passoStaffe_(punast, puncam, 1) + 0.0000001 Then
                stammi = 0
                rl2_attivamessaggio(resto, 11)
            End If

            If stammi = 1 Then
                messaggio = messaggio & "SI|"
            Else
                messaggio = messaggio & "NO|"
            End If

        End If

        messaggio = messaggio & resto
        pf1.WriteLine(messaggio)

    End Sub 'relazTaglioCampo

    Public Sub relazTagliGerAsta(ByVal pf1 As StreamWriter, ByVal punast As Integer)
        'n° asta | luce| N | Vmin nei due versi | Vmax nei due versi 

        Dim Asse As Integer     'Asse: 0= derivante da Y - 1= derivante da Z
        Dim vExtr As Integer    '0= sollecitazione massima,  1=minima
        Dim punsol As Integer                                  'Punto soluzione con tagli minimo, massima
        Dim puncas As Integer                                  'n. caso
        Dim messaggio As String
        Dim tmp As Double

        messaggio = formatta2_(punast + 1, "(FD_02)(NP_1)(SC_|)", 1)                                      'n° asta
        messaggio = messaggio & formatta2_(cr2_lunGerarchiaAsta_(punast), "(FD_05)(DV_01)(SC_|)", 1)                'luce

        ' Two axes times two extremes give four case groups per line. If any group is missing, the
        ' partial line is written with "sollecitazioni assenti" and the remaining groups are
        ' dropped.
        For Asse = 0 To 1
            For vExtr = 0 To 1
                tmp = vg1_maxAsta_(punast, vExtr, Asse, punsol)                   'K) individua le sollecitazioni minima, massima
                If punsol = -1 Then
                    messaggio = messaggio & "sollecitazioni assenti"
                    pf1.WriteLine(messaggio)
                    Return
                Else
                    puncas = po1_puncas(punsol)
                    messaggio = messaggio & formatta2_(pcs_nom3d(puncas), "(FD_03)(NP_1)(SC_-)", 1)            'K) n. 3D del caso.
                    messaggio = messaggio & formatta2_(po1_punses(punsol) + 1, "(FD_02)(NP_1)(SC_|)", 1)  'K) n. elem. out.
                    messaggio = messaggio & formatta2_(tmp, "(FD_09)(DV_01)(SC_|)", 1)
                End If
            Next
        Next

        pf1.WriteLine(messaggio)

    End Sub 'relazTagliGerAsta

    Public Sub relazMomUltimiCampoMin(ByVal pf1 As StreamWriter, ByVal punast As Integer, ByVal puncam As Integer)
        Dim Asse As Integer    'Asse: 0= derivante dal primo momento maggiore (di progetto) = y_Rd - 1= asse perpendicolare al precedente = z_Rd
        Dim Estremo As Integer    '0= estremo iniziale - 1= estremo finale
        Dim punsol As Integer                              '(solo riferim.) punto soluzione
        Dim Rp_minimo As Double                    'momento resistente ultimo associato alla sollecitazione minima
        Dim messaggio As String

        messaggio = formatta2_(punast + 1, "(FD_02)(NP_1)", 1)
        messaggio = messaggio & " " & cr2_descampo_(puncam, 1) & "  |"

        ' Same four-group layout. A missing group ends the line early in the same way.
        For Asse = 0 To 1

            For Estremo = 0 To 1

                Rp_minimo = po2_RultMinimo_(punast, puncam, Estremo, Asse, punsol)    'J) individua "x_r" e resistenza corrispondente
                If punsol = -1 Then
                    messaggio = messaggio & "sollecitazioni assenti"
                    pf1.WriteLine(messaggio)
                    Return
                End If

                messaggio = messaggio & formatta2_(pcs_nom3d(po1_puncas(punsol)), "(FD_03)(NP_1)(SC_-)", 1)                    'M) n. 3D del caso .
                messaggio = messaggio & formatta2_(po1_punses(punsol) + 1, "(FD_02)(NP_1)(SC_|)", 1)      'M) n. elem. out.
                messaggio = messaggio & formatta2_(Rp_minimo, "(FD_10)(DV_01)(SC_|)", 1)                        ' MOMENTI ULTIMI DI CRITERIO:

            Next
        Next

        pf1.WriteLine(messaggio)

    End Sub 'relazMomUltimiCampoMin

    Public Sub relazMomUltimiCampoTot(ByVal pf1 As StreamWriter, ByVal punast As Integer, ByVal puncam As Integer)
        ' ->  Momenti ultimi resistenti di tutti i punti soluzione, con indicazione del minimo (<) e del massimo (>)

        Dim Asse As Integer
        Dim Estremo As Integer
        Dim posFes As Integer
        Dim passata As Integer                             '0=ricerca minimo e massimo - 1=stampa
        Dim contatore As Integer
        Dim tipoFx(1, 1, 1) As Integer                     '(asse,estremo,0=minimo-1=massimo) contatore del valore trovato
        Dim i As Integer
        Dim Rp As Double
        Dim messaggio As String
        Dim punsol(1, 1, 1) As Double

        messaggio = formatta2_(punast + 1, "(FD_02)(NP_1)(SC_|)", 1)

        messaggio = messaggio & testoformattato_(cr2_descampo_(puncam, 0), 3, 1, 1, "") & "|"

        For Asse = 0 To 1
            For Estremo = 0 To 1
                For posFes = 0 To 1
                    tipoFx(Asse, Estremo, posFes) = 0
                Next
            Next
        Next

        ' Two passes over the same filtered solution points. Pass 0 finds, for each axis and end,
        ' the entries with the smallest and largest absolute resistance. Pass 1 prints every entry
        ' and marks those two with "<" and ">". The marks are matched by the running value of
        ' contatore, so the filter and loop order must stay identical in both passes.
        For passata = 0 To 1

            contatore = 0

            For i = 0 To po1_nrosol - 1

                If pcs_slusis(po1_puncas(i)) = 1 AndAlso
                        pc2_casoConMult_(po1_puncas(i)) = 1 AndAlso
                        punast = po1_punast(i) Then                     'K) saltati i casi allo SLERCIZIO e con molt=0
                    If passata = 1 Then
                        messaggio = messaggio & formatta2_(pcs_nom3d(po1_puncas(i)), "(FD_03)(NP_1)(SC_-)", 1)             'M) n. 3D del caso  
                    End If

                    If passata = 1 Then
                        messaggio = messaggio & formatta2_(po1_punses(i) + 1, "(FD_02)(NP_1)(SC_|)", 1)       'M) n. elem. out

                    End If

                    For Asse = 0 To 1
                        For Estremo = 0 To 1
                            contatore += 1
                            Rp = po2_RultDaIndici_(i, puncam, Asse, Estremo)

                            If passata = 0 Then
                                ' tipoFx = 0 means nothing has been found yet. contatore is
                                ' incremented before use, so 0 never names a real entry. The
                                ' strict comparisons keep the first of several equal values.
                                If tipoFx(Asse, Estremo, 0) = 0 OrElse Math.Abs(punsol(Asse, Estremo, 0)) > Math.Abs(Rp) Then
                                    tipoFx(Asse, Estremo, 0) = contatore
                                    punsol(Asse, Estremo, 0) = Rp
                                End If

                                If tipoFx(Asse, Estremo, 1) = 0 OrElse Math.Abs(punsol(Asse, Estremo, 1)) < Math.Abs(Rp) Then
                                    tipoFx(Asse, Estremo, 1) = contatore
                                    punsol(Asse, Estremo, 1) = Rp
                                End If
                            Else
                                messaggio = messaggio & formatta2_(Rp, "(FD_10)(DV_01)", 1)
                                ' The minimum is tested first. An entry that is both minimum and
                                ' maximum, as with a single solution point, shows only "<".
                                If tipoFx(Asse, Estremo, 0) = contatore Then
                                    messaggio = messaggio & "<|"
                                ElseIf tipoFx(Asse, Estremo, 1) = contatore Then
                                    messaggio = messaggio & ">|"
                                Else
                                    messaggio = messaggio & " |"
                                End If

                            End If
                        Next
                    Next

                    If passata = 1 Then
                        pf1.WriteLine(messaggio)
                        ' Follow-on lines start with a blank member column so the values stay
                        ' aligned. If no solution point passes the filter, nothing at all is
                        ' written for this field.
                        messaggio = "      |"
                    End If
                End If
            Next
        Next


    End Sub 'relazMomUltimiCampoTot

    Public Sub relazNmaxAsta(ByVal pf1 As StreamWriter, ByVal punast As Integer)
        '1)relazione 83) n° asta | punsol | puncas | NSdTRAZIONE max sull'asta | NRd trazione associato | NPlRd  | rapporto <1 

        Dim peggiorrap_pres As Integer = -1                    'n. sollecitazione con sforzo normale minimo
        Dim Nes_trz_maxRd As Double = 0                        'sforzo normale minimo fra le sollecitazioni dell'asta
        Dim raporto As Double                              ' Usato per Verichs
        Dim messaggio As String
        Dim i As Integer                                   'contatore interno

        ' Keeps the SLU solution point of this member with the smallest po2_NminPunsol_. Ties keep
        ' the first one found.
        For i = 0 To po1_nrosol - 1
            If po1_punast(i) = punast And pcs_slusis(po1_puncas(i)) = 1 Then
                If peggiorrap_pres = -1 Or Nes_trz_maxRd > po2_NminPunsol_(i) Then
                    peggiorrap_pres = i
                    Nes_trz_maxRd = po2_NminPunsol_(i)
                End If
            End If
        Next

        messaggio = formatta2_(punast + 1, "(FD_06)(NP_1)(SC_|)", 1)

        If peggiorrap_pres = -1 Then
            messaggio = messaggio & "sollecitazioni assenti"
            pf1.WriteLine(messaggio)
            Return
        End If

        messaggio = messaggio & formatta2_(pcs_nom3d(po1_puncas(peggiorrap_pres)), "(FD_03)(NP_1)(SC_-)", 1)            'n. 3D del caso.

        messaggio = messaggio & formatta2_(po1_punses(peggiorrap_pres) + 1, "(FD_02)(NP_1)(SC_|)", 1)    'n. elem. out.

        messaggio = messaggio & formatta2_(Nes_trz_maxRd, "(FD_10)(DV_01)(SC_|)", 1)

        messaggio = messaggio & formatta2_(-nr2_NmaxCompressioneSLU_(punast, po1_puncas(peggiorrap_pres)), "(FD_10)(DV_01)(SC_|)", 1)  'NB è neg

        'CALCOLO RESISTENZA ML DEL TRONCO:
        messaggio = messaggio & formatta2_(-NmaxSoloCLS_SLU_(punast), "(FD_10)(DV_01)(SC_|)", 1)

        ' Percentage of the concrete-only limit, for example -(-500) / 2000 * 100 = 25. A zero
        ' limit gives Infinity or NaN, not an exception.
        raporto = -Nes_trz_maxRd / NmaxSoloCLS_SLU_(punast) * 100
        messaggio = messaggio & formatta2_(raporto, "(FD_06)(DV_02)(SC_|)", 1)    'RAPPORTO

        ' Amplia o introduce un messaggio VERIFICHE RESISTENZA, NON SUPERATE:
        If Nes_trz_maxRd < -nr2_NmaxCompressioneSLU_(punast, po1_puncas(peggiorrap_pres)) Then
            ' Reached when the governing force lies below the negated compression limit. The
            ' message goes into the same line after NO.
            messaggio = messaggio & "NO|"
            rl2_attivamessaggio(messaggio, 12)
        Else
            messaggio = messaggio & "SI|"
        End If

        pf1.WriteLine(messaggio)

    End Sub 'relazNmaxAsta

    Public Sub relazFessurazione(ByVal pf1 As StreamWriter, ByVal punast As Integer)
        '1)relazione 97)                                                            FESSURAZIONE:

        Dim diamax As Double
        Dim interferr As Double
        Dim pt_rif As Integer                              '(solo rif.) punto soluzione
        Dim i As Integer

        Dim messaggio As String

        'calcola stima del massimo diametro dei ferri nella corrente trave
        interferr = fe3_fessur_distanzaferridipelle_(punast, pt_rif)
        diamax = fer_diamax_(punast)

        messaggio = formatta2_(punast + 1, "(FD_04)(DV_01)(NP_1)", 1)
        messaggio = messaggio & "|"
        messaggio = messaggio & formatta2_(interferr, "(FD_10)(DV_02)(SC_|)", 1)
        ' Diameter and spacing are multiplied by 10 both for printing and for the allowable-stress
        ' lookup, so 1.6 becomes 16.
        messaggio = messaggio & formatta2_(diamax * 10, "(FD_03)(NP_1)(SC_|)", 1)

        Dim sigmaAmm As Double
        ' Fills po1_fes_St_amm(punast, 0..2), which relazEsercizioCampo reads through
        ' esercizioPunver_(tver). This must therefore run first for the same member.
        For i = 0 To 2
            sigmaAmm = nr2_fessurazione_sigmaammissibileminima_(diamax * 10, interferr * 10, i)
            po1_fes_St_amm(punast, i) = sigmaAmm
            Dim tmp As String
            ' 0 and 9999 are sentinels. They are printed as text but stored in po1_fes_St_amm
            ' unchanged.
            If sigmaAmm = 0 Then
                tmp = "non calc|"
            ElseIf sigmaAmm = 9999 Then
                tmp = "no limit|"
            Else
                tmp = formatta2_(sigmaAmm, "(FD_08)(DV_01)(ZR_0)(SC_|)", 1)
            End If
            messaggio = messaggio & tmp
        Next


        pf1.WriteLine(messaggio)

    End Sub 'relazFessurazione

    Public Sub relazEsercizioCampo(ByVal pf1 As StreamWriter, ByVal punast As Integer, ByVal puncam As Integer, ByVal tver As String)
        ''1)relazione 26) 89) 98) VERIFICA DI ELASTICITA' CAMPO:

        Dim punsol As Integer                              '(solo riferim.) punto soluzione
        Dim punsolAc As Integer                            '(solo riferim.) punto soluzione per la sola trazione asta
        Dim Em_max_acc As Double                           'deformazione minima del cls nel campo
        Dim strAcc As Double                               'sforzo dell'acciaio
        Dim stamm As Integer                               'Flag in presenza di errori verifica di elasticita'
        Dim messaggio As String                            'Verifica di elasticita': . 
        Dim resto As String = ""
        Dim SigSmax As Double                              'sigma_s massima

        Dim tmpSigCls As Double
        stamm = 1

        '       VERIFICHE DI ELASTICITA':

        Em_max_acc = po2_epsMinClsCampo_(punast, puncam, punsol, tver)

        messaggio = formatta2_(punast + 1, "(FD_02)(NP_1)", 1) & " " & cr2_descampo_(puncam, 1) & "|"

        ' With no solution points the line ends here, with no SI/NO column.
        If punsol = -1 Then
            messaggio = messaggio & "sollecitazioni assenti"
            pf1.WriteLine(messaggio)
            Exit Sub
        End If

        ' For the "rara" check the printed point is the one with the higher utilisation: concrete
        ' stress over its allowable against steel stress over its allowable. For example, concrete
        ' 120 of 150 (0.80) against steel 3000 of 3600 (0.83) selects the steel point punsolAc.
        If tver.ToLower = "rara" Then
            strAcc = mt1.m86_SigmaAcciaioDaEpsilonTA_(po2_epsMaxAccCampo_(punast, puncam, punsolAc, tver))
            tmpSigCls = mt1.m86_SigmaClsDaEpsilonTA_(Em_max_acc, 0)
            If Math.Abs(tmpSigCls / mt1.m82_SammClsRara_) < strAcc / mt1.m82_SammAccRara_ Then
                punsol = punsolAc
            End If
        End If

        messaggio = messaggio & formatta2_(pcs_nom3d(po1_puncas(punsol)), "(FD_03)(NP_1)(SC_-)", 1)
        messaggio = messaggio & formatta2_(po1_punses(punsol) + 1, "(FD_02)(NP_1)(SC_|)", 1)

        messaggio = messaggio & formatta2_(po1_Fx(punsol, puncam), "(FD_10)(DV_01)(SC_|)", 1)
        messaggio = messaggio & formatta2_(po1_Ry(punsol, puncam), "(FD_10)(DV_01)(SC_|)", 1)
        messaggio = messaggio & formatta2_(po1_Rz(punsol, puncam), "(FD_10)(DV_01)(SC_|)", 1)

        Dim Sig_Cls As Double
        Sig_Cls = mt1.m86_SigmaClsDaEpsilonTA_(po2_epsMinCls_(punsol, puncam), 0)
        messaggio = messaggio & formatta2_(Sig_Cls, "(FD_06)(DV_01)(SC_|)", 1)

        strAcc = mt1.m86_SigmaAcciaioDaEpsilonTA_(po2_epsMaxAcc_(punsol, puncam))
        messaggio = messaggio & formatta2_(strAcc, "(FD_07)(DV_01)(SC_|)", 1)

        ' Compressive concrete stress is negative, so it is compared with the negated allowable.
        ' "qperm" checks concrete only, and any other tver checks neither. ToLower makes the
        ' comparison ignore case.
        If tver.ToLower = "rara" AndAlso (Sig_Cls < -mt1.m82_SammClsRara_ Or strAcc > mt1.m82_SammAccRara_) Then
            stamm = 0
            rl2_attivamessaggio(resto, 14)
        ElseIf tver.ToLower = "qperm" AndAlso Sig_Cls < -mt1.m82_SammClsQp_ Then
            stamm = 0
            rl2_attivamessaggio(resto, 14)
        End If

        ' The crack-stress column appears only when pr1.VuteI(111) is 1. Otherwise the line has
        ' one column fewer.
        If pr1.VuteI(111) = 1 Then
            SigSmax = po1_fes_St_max(punsol, puncam)
            messaggio = messaggio & formatta2_(SigSmax, "(FD_06)(DV_01)(SC_|)", 1)

            If SigSmax > po1_fes_St_amm(punast, esercizioPunver_(tver)) Then
                stamm = 0
                rl2_attivamessaggio(resto, 15)
            End If
        End If

        If stamm = 1 Then
            messaggio = messaggio & "SI|"
        Else

            messaggio = messaggio & "NO|"
        End If

        messaggio = messaggio & resto
        pf1.WriteLine(messaggio)

    End Sub 'relazEsercizioCampo


    Public Sub relazFlessioneCampo(ByVal pf1 As StreamWriter, ByVal punast As Integer, ByVal puncam As Integer)
        '2)relazione 27) n° asta | punsol | puncas | x/d 

        Dim punsol As Integer
        Dim value As Double
        Dim messaggio As String

        value = po2_epsRapportoMaxCampo_(punast, puncam, punsol, "slu|slu_ger")  'FLESSIONE SECONDO EC2

        ' A leading ">" marks the line of field 0.
        messaggio = If(puncam = 0, ">", " ") & formatta2_(punast + 1, "(FD_02)(NP_1)(SC_|)", 1)

        If punsol = -1 Then
            messaggio = messaggio & "sollecitazioni assenti"
            pf1.WriteLine(messaggio)
            Return
        End If

        messaggio = messaggio & formatta2_(pcs_nom3d(po1_puncas(punsol)), "(FD_03)(NP_1)(SC_-)", 1)           'n. 3D del caso
        messaggio = messaggio & formatta2_(po1_punses(punsol) + 1, "(FD_02)(NP_1)(SC_|)", 1)     'n. elem. out

        messaggio = messaggio & formatta2_(po1_Fx(punsol, puncam), "(FD_08)(DV_00)(SC_|)", 1)     'SFORZO NORMALE FX [3Dkn]

        value = po2_sollecDaIndice_(punsol, puncam, 4, 1, 1)
        messaggio = messaggio & formatta2_(value, "(FD_09)(DV_00)(SC_|)", 1)       'MOMENTO Ry [3Dkm]  (riferito al rid sicurezza)
        value = po2_rapportoSecondoOrdine_(punsol, puncam, 0, 1)
        messaggio = messaggio & formatta2_(value, "(FD_4)(DV_02)(SC_|)", 1)        'Rapporto dovuto al 2^ ordine

        value = po2_sollecDaIndice_(punsol, puncam, 5, 1, 1)
        messaggio = messaggio & formatta2_(value, "(FD_09)(DV_00)(SC_|)", 1)       'MOMENTO Rz [3Dkm]  (riferito al rid sicurezza)
        value = po2_rapportoSecondoOrdine_(punsol, puncam, 1, 1)
        messaggio = messaggio & formatta2_(value, "(FD_4)(DV_02)(SC_|)", 1)        'Rapporto dovuto al 2^ ordine

        value = po2_epsMinCls_(punsol, puncam)           'valore dell'EPSILON valuta nelle fibre piu estreme ..
        ' Strain is shown as a percentage, so -0.0035 becomes -0.35.
        messaggio = messaggio & formatta2_(value * 100, "(FD_5)(DV_03)(SC_|)", 1)  'dutilita teorica cls su 100

        value = mt1.m86_SigmaClsDaEpsilonSL_(value)      'dutilita teorica cls sigma [kg/cmq]
        messaggio = messaggio & formatta2_(value, "(FD_06)(DV_01)(SC_|)", 1)

        value = po2_epsMaxAcc_(punsol, puncam)           'valore dell'EPSILON valuta nelle fibre piu estreme ..
        messaggio = messaggio & formatta2_(value * 100, "(FD_5)(DV_03)(SC_|)", 1)  'dutilita teorica acc su 100

        value = mt1.m86_SigmaAcciaioDaEpsilonSL_(value)      'dutilita teorica acc. sigma [kg/cmq]
        messaggio = messaggio & formatta2_(value, "(FD_06)(DV_01)(SC_|)", 1)

        ' On failure the message follows the NO column in the same line.
        If po2_verPFDpunsol_(punsol, puncam) Then       'True=deformazione conforme a Tabella 4.1
            messaggio = messaggio & "SI|"
        Else
            messaggio = messaggio & "NO|"
            rl2_attivamessaggio(messaggio, 1)
        End If

        pf1.WriteLine(messaggio)

    End Sub 'relazFlessioneCampo

    Public Sub relazDescrizioneCaso(ByVal pf1 As StreamWriter, ByVal puncas As Integer)

        'n. caso | descrizione del caso| metodo di calcolo | coefficienti parziali di sicurezza 
        Dim messaggio As String

        messaggio = formatta2_(pcs_nom3d(puncas), "(FD_04)(NP_1)(SC_|)", 1)
        messaggio = messaggio & testoformattato_(pcs_descr(puncas), 21, 0, 1, "")
        messaggio = messaggio & "|"
        messaggio = messaggio & testoformattato_(pc2_descas_(puncas), 14, 0, 1, "")
        messaggio = messaggio & "|"
        messaggio = messaggio & formatta2_(pcs_nroses(puncas), "(FD_03)(NP_1)(SC_|)", 1)

        pf1.WriteLine(messaggio)

    End Sub 'relazDescrizioneCaso

    Public Sub relazDescrizioneAsta(ByVal pf1 As StreamWriter, ByVal punast As Integer)
        'n° asta | n° sez | eccentrincita a nodo sinistra Yloc | Zloc | nodo destra Yloc | Zloc |lunghezza asta | luce libera | placch a sinistra | placch a destra | numero ferri x i and s x i and d x z posteriore | area ferri pres | descrizioni ferri superiori | inferiori 
        'asta | sezione| eccentr.Yloc sx | ec.Zloc sx | ec. Yloc dx |ec.Zloc dx | lun.| libe| Luplac_x_i | Luplac_x_d | n.ferri_x_i | n.ferri_x_d | n.ferrix_z | Area | presente| descrizioni ferri|  

        Dim ravoluto As Double
        Dim messaggio As String

        ravoluto = fer_rapportoArmaturaSezione_(punast)

        messaggio = formatta2_(punast + 1, "(FD_02)(NP_1)(SC_|)", 1)
        messaggio = messaggio & formatta2_(pi2_punsez(punast) + 1, "(FD_02)(NP_1)(SC_|)", 1)

        ' With the checkbox off, literal zeros keep the four eccentricity columns in place.
        If My.Forms.Principale.imperfGeom_c.Checked Then
            messaggio = messaggio & formatta2_(pi2_eccimp_sez(0, punast), "(FD_04)(DV_02)(SC_|)", 1)
            messaggio = messaggio & formatta2_(pi2_eccimp_sez(1, punast), "(FD_04)(DV_02)(SC_|)", 1)
            messaggio = messaggio & formatta2_(pi2_eccimp_ret(0, punast), "(FD_04)(DV_02)(SC_|)", 1)
            messaggio = messaggio & formatta2_(pi2_eccimp_ret(1, punast), "(FD_04)(DV_02)(SC_|)", 1)
        Else
            messaggio = messaggio & " 0  | 0  | 0  | 0  |"
        End If

        messaggio = messaggio & formatta2_(pi2_lunast(punast), "(FD_05)(DV_01)(SC_|)", 1)
        messaggio = messaggio & formatta2_(cr2_lunLiberaAsta_(punast), "(FD_05)(DV_01)(SC_|)", 1)
        messaggio = messaggio & formatta2_(cr2_lunCampoAsta_(punast, 0), "(FD_05)(DV_01)(SC_|)", 1)
        messaggio = messaggio & formatta2_(cr2_lunCampoAsta_(punast, 2), "(FD_05)(DV_01)(SC_|)", 1)
        messaggio = messaggio & formatta2_(fer_areaferri_(punast), "(FD_06)(DV_02)(SC_|)", 1)
        messaggio = messaggio & formatta2_(ravoluto * 100, "(FD_05)(DV_03)(SC_|)", 1)
        messaggio = messaggio & testoformattato_(fer_decrizioneferri_(punast, 16), 16, 0, 1, "")
        messaggio = messaggio & "|"

        'MESSAGGI DI ARMATURA DA TAGLIARE
        If ravoluto < armaturaMinimaAsta_(po2_N_Min_AstaSLU_(punast, 1, 1, 1), punast, 0) - 0.0000001 Then
            rl2_attivamessaggio(messaggio, 5)
        End If

        ' The 1e-7 margins here and in the minimum check above stop a ratio equal to its limit
        ' from raising a message. Last argument 0 selects these limits and messages; the seismic
        ' branch repeats the checks with 1.
        If ravoluto > armaturaMassimaAsta_(punast, 0) + 0.0000001 Then
            rl2_attivamessaggio(messaggio, 6)
        End If

        If nr1_zonasismica = 1 Then
            'Armatura longitudinale nelle sole zona critica
            If cr2_lunCampoAsta_(punast, 0) >= 1 AndAlso cr2_lunCampoAsta_(punast, 0) < nr2_LuncriSIS_(punast) - 0.0000001 Then
                rl2_attivamessaggio(messaggio, 8)
            End If
            ' Fields shorter than 1 are skipped. Any longer field still shorter than
            ' nr2_LuncriSIS_ raises the message.
            If cr2_lunCampoAsta_(punast, 2) >= 1 AndAlso cr2_lunCampoAsta_(punast, 2) < nr2_LuncriSIS_(punast) - 0.0000001 Then
                rl2_attivamessaggio(messaggio, 9)
            End If

            ' The smaller of the two section dimensions is checked against pr1.VuteD(81).
            If Math.Min(pi3(pi2_punsez(punast)).ying_, pi3(pi2_punsez(punast)).zing_) < pr1.VuteD(81) - 0.0000001 Then
                rl2_attivamessaggio(messaggio, 2)
            End If

            'MESSAGGI DI ARMATURA DA AGGIUNGERE
            If ravoluto < armaturaMinimaAsta_(po2_N_Min_AstaSLU_(punast, 1, 1, 1), punast, 1) - 0.0000001 Then
                rl2_attivamessaggio(messaggio, 3)
            End If

            If ravoluto > armaturaMassimaAsta_(punast, 1) + 0.0000001 Then
                rl2_attivamessaggio(messaggio, 4)
            End If

        End If

        pf1.WriteLine(messaggio)

    End Sub 'relazDescrizioneAsta

    Public Sub relazDescrizioneSezione(ByVal pf1 As StreamWriter, ByVal punsez As Integer)
        ' CARATTERISTICHE SEZIONI:
        Dim prima_parte As String = Str(punsez + 1) & ") "
        With pi3(punsez)
            If .se2_tipo = "RETTANGOLARE" Then
                prima_parte = prima_parte & "Rettangolare: base=" & .zing_ & "; alt.=" & .ying_ & "; Acls=" & Math.Round(.seS_Acls, 2)
            ElseIf .se2_tipo = "CIRCOLARE" Then
                prima_parte = prima_parte & "Circolare: diametro=" & Math.Round(.zing_, 2) & "; Acls=" & Math.Round(.seS_Acls, 2)
            Else
                prima_parte = prima_parte & "Generica: descrizione=" & .se2_descr & " ; ingombro=" & Math.Round(.zing_, 2) & " X " & Math.Round(.ying_, 2) & "; Acls=" & Math.Round(.seS_Acls, 2)
            End If
            ' Radius of gyration is sqrt(J / A), for example sqrt(10000 / 100) = 10. A zero Acls
            ' puts NaN or Infinity into the text.
            prima_parte = prima_parte & "; iy=" & Math.Round(Math.Sqrt(.seS_jygcls / .seS_Acls), 2)
            prima_parte = prima_parte & "; iz=" & Math.Round(Math.Sqrt(.seS_jzgcls / .seS_Acls), 2)
        End With
        pf1.WriteLine(prima_parte)

    End Sub 'relazDescrizioneSezione

    ''' <summary>
    ''' Designs longitudinal bars first, then stirrup spacing. With soloPassoStaffe other than 0 the
    ''' bar layouts are kept and only the stirrups are redesigned. A ritorno of 0 after a layout run
    ''' or a longitudinal verification aborts the design.
    ''' </summary>
    Public Sub progettoarmature(ByVal ritorno As Integer, Optional ByVal soloPassoStaffe As Integer = 0)

        Dim tentativo As Integer
        Dim nasta As Integer
        Dim puncam As Integer
        Dim livello As Integer
        Dim num_sez As Integer                          '1=almeno un'asta con armatura modificata
        ' These arrays have DIM019 entries and are indexed by member, so pi2_nroast must not
        ' exceed DIM019.
        Dim i_armatura_minima(DIM019 - 1) As Integer   '(nasta) livello corrente dello schema ferri
        Dim punsol_massimo(DIM019 - 1) As Integer      '(nasta) livello massimo dello schema ferri

        Dim schemamodel(DIM019 - 1) As Integer         '(asta) elenco degli schemi modelli ferri delle singole aste.
        Dim N_trovato As Integer                       '0=nessuna asta con sezione generica
        Dim pt_Nmin As Double                          'sforzo assile minimo

        vg1_annulla()
        po2_Rult_annulla()

        If soloPassoStaffe = 0 Then
            MatrBanali.azzera(i_armatura_minima, 0, 0, pi2_nroast - 1)

            N_trovato = 0
            For nasta = 0 To pi2_nroast - 1
                schemamodel(nasta) = sf3_schemaFerriDefault_(pi2_punsez(nasta))
                ' -1 means the section has no default schema. The design leaves the longitudinal
                ' bars of such members untouched.
                If schemamodel(nasta) <> -1 Then                          'Arm.predefinita o sezione nota la sezione e lo schema
                    resetArmarure(nasta)    'RESET ARMATURE
                Else
                    N_trovato = 1
                End If
            Next nasta

            ' The notice is shown only when pilda3d_come is -1.
            If N_trovato = 1 And pilda3d_come = -1 Then
                MsgBox("Esiste almeno un'asta con sezione GENERICA:" & vbCr & "per tali aste il progetto non modifichera' le armature longitudinali.", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Information, "PROGETTO ARMATURE")
            End If

            aggiustacampistaffe()

            For nasta = 0 To pi2_nroast - 1
                If schemamodel(nasta) <> -1 Then                          'Arm.predefinita o sezione nota la sezione e lo schema
                    pt_Nmin = po2_N_Min_AstaSLU_(nasta, 1, 1, 1)                       'Sforzo assiale minimo quindi >=0
                    ra1_minimo(nasta) = armaturaMinimaAsta_(pt_Nmin, nasta, -1)
                    ra1_massimo(nasta) = armaturaMassimaAsta_(nasta, -1)

                    ' Picks the first layout level whose steel ratio reaches both the member
                    ' minimum and pr1.VuteD(106) divided by 100 (0.8 becomes 0.008). A layout
                    ' above the maximum ratio, or the last level of the schema, sets
                    ' i_armatura_minima to -1, which freezes the member in the stepping loop
                    ' below.
                    For livello = 0 To 19                         'Tenta tutti gli schemi in sequenza
                        i_armatura_minima(nasta) = livello

                        ' Levels are passed 1-based, hence the +1.
                        sf3_esegui(sf3_nomfil_(schemamodel(nasta)), nasta, i_armatura_minima(nasta) + 1, 2, ritorno)

                        If ritorno = 0 Then Exit Sub
                        sf3_messaggioapplicabilita()                              ': se il raggio molto piccolo mi stampa: "test.raggio"
                        If sf2_applicabilita = 0 Then Exit Sub

                        ra1_presente(nasta) = fer_rapportoArmaturaSezione_(nasta)                'riempie   (nasta)

                        If ra1_presente(nasta) > ra1_massimo(nasta) Then
                            i_armatura_minima(nasta) = -1
                        ElseIf i_armatura_minima(nasta) = sf2_nrolivelli - 1 Then
                            i_armatura_minima(nasta) = -1
                        ElseIf ra1_presente(nasta) < Math.Max(ra1_minimo(nasta), pr1.VuteD(106) / 100) Then
                            Continue For                ' armatura insufficiente: prova lo schema successivo
                        End If
                        ' Also reached for frozen members. The upper bound for later steps is the
                        ' last level of the schema.
                        punsol_massimo(nasta) = sf2_nrolivelli - 1     'Definitivo, determina l'armatura
                        Exit For
                    Next livello
                End If

            Next nasta

            ' Progetto delle armature longitudinali delle aste verificano la resistenza nelle zone critiche
            For tentativo = 0 To 19
                ' Each attempt verifies all members first. It then raises by one level the layout
                ' of every member that still fails bending, is not frozen at -1 and has levels
                ' left. It stops as soon as an attempt changes nothing, or after 20 attempts.
                num_sez = 0

                verificaPilastro(ritorno, 0)
                If ritorno = 0 Then Exit Sub

                For nasta = 0 To pi2_nroast - 1

                    If schemamodel(nasta) = -1 Then GoTo NEXT_NASTA3
                    If po2_primoPunsol_(nasta, -1, "", -1) = -1 Then GoTo NEXT_NASTA3       '(x_slu)nasta senza sollecit. SLU e SLERCIZIO 
                    If po2_verPFDasta_(nasta) Then GoTo NEXT_NASTA3
                    If i_armatura_minima(nasta) = -1 Then GoTo NEXT_NASTA3
                    If i_armatura_minima(nasta) >= punsol_massimo(nasta) Then GoTo NEXT_NASTA3

                    num_sez = 1
                    i_armatura_minima(nasta) += 1
                    sf3_esegui(sf3_nomfil_(schemamodel(nasta)), nasta, i_armatura_minima(nasta) + 1, 2, ritorno)
                    If ritorno = 0 Then Exit Sub
                    sf3_messaggioapplicabilita() '': se il raggio molto piccolo mi stampa: "test.raggio"
                    If sf2_applicabilita = 0 Then Exit Sub

NEXT_NASTA3:
                Next nasta 'nasta
                If num_sez = 0 Then Exit For
            Next tentativo
        End If
        'CONTROLLO ANCORA DEL T.T --------------------------------------------
        If nr2_gerarchiaSI_() = 1 Then verificaPilastro(ritorno, 1)

        ' Stirrup fields are readjusted after the bar changes and before any spacing is reduced.
        aggiustacampistaffe()

        '       -- RIDUZIONE DEI PASSI DI STAFFE NEI CAMPI NON VERIFICATI A TAGLIO

        For tentativo = 0 To 39
            ' Each attempt shortens the spacing by 1 in every existing field that fails shear, as
            ' long as the spacing is still above pr1.VuteD(77). A spacing of 15 with that value at
            ' 10 can shrink at most 5 times. The loop stops when nothing changes or after 40
            ' attempts.
            verificaPilastro(ritorno, 0)

            num_sez = 0

            For nasta = 0 To pi2_nroast - 1

                If po2_primoPunsol_(nasta, -1, "slu", -1) <> -1 Then
                    For puncam = 0 To 2
                        ' pi2_punStT = -1 marks a field without stirrups, which is skipped.
                        If pi2_punStT(nasta, puncam) <> -1 AndAlso Not po2_verTAGLIOcampo_(nasta, puncam) AndAlso pi2_pasStC(nasta, puncam) > pr1.VuteD(77) Then
                            pi2_pasStC(nasta, puncam) -= 1
                            num_sez = 1
                        End If
                    Next puncam
                    aggiustaPassoStaffe(nasta)
                End If
            Next nasta
            If num_sez = 0 Then Exit For
        Next tentativo

        ' Inside the loop, verification runs before the spacings are reduced. This last run makes
        ' the stored results match the final spacings.
        verificaPilastro(ritorno, 0)
    End Sub


End Module
