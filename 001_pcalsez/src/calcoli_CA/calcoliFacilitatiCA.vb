' Builds reinforced-concrete cross sections inside a PfdEc2 object and derives from them resisting
' bending moments, the ultimate value of one chosen internal force, and shear resistance with or
' without stirrups. Input helpers write contours with a closing vertex, bars, a concrete law and a
' steel law, and tolerances; CA2_ControllaSezione can then vet a single-contour section. The
' moment routines pin a plane strain profile at two fibres and bisect between corner profiles
' until the axial reaction meets the target, then read the moment from pfd.solrea_ec2.
' CA3_pfdSolUlt instead rescales one component of pfd.solage_ec2 and narrows in on the point where
' the strain ratio pfd.rapeps_ec2 passes 1. The shear routines collect depth, web width, tensile
' steel and mean compression from the section before applying closed-form expressions.
Imports p_calsez.VarBan
Imports p_calsez.matrBan
Imports p_calsez.pfd_classePrincipale
Imports p_calsez.materialiCA08_funzioniedati


Namespace calcoli_CA


Public Module calcoliFacilitatiCA

    ''' <summary>
    ''' Zero thresholds: NULLOLOC_generico for forces, bar areas, stresses and moduli,
    ''' NULLOLOC_geometria for coordinates, lengths, section area and tolerances. Values below them
    ''' are treated as zero or rejected as input.
    ''' </summary>
    Private Const NULLOLOC_generico As Double = 0.000001
    Private Const NULLOLOC_geometria As Double = 0.000001
    ''' <summary>
    ''' Caption of the message boxes raised by CA2_impostaTolleranze, CA7_epsAmmissMaterialiTA,
    ''' CA21_impostaMatAccGenerico_Slu and CA21_inserisciMatGenerici_TA.
    ''' </summary>
    Private Const TITOLOLOC = "NTC08-CA"
    '
    Private Const CA1_MAXCICLI_SUL = 100
    Private Const CA1_MaxErrNor_SUL As Double = 0.00001
    Private Const CA1_MaxErrNo1_SUL As Double = 0.0001

    Private Const CA1_precRapEps_SUL As Double = 0.002

    ''' <summary>
    ''' Default values for the optional parameters of the CA21_ material routines. In the
    ''' allowable-stress materials, CA1_COMOG multiplies CA1_ECLS to give the elastic steel modulus.
    ''' The two post-failure values are passed on to pfd.utl_ParametriMateriale.
    ''' </summary>
    Public Const CA1_COMOG As Double = 15.0
    Public Const CA1_EACCIAIO As Double = 2100000.0
    Public Const CA1_EACCDOPOROTTURA As Double = 10000
    Public Const CA1_ECLS As Double = 300000.0
    Public Const CA1_ECLSDOPOROTTURA As Double = 1000

    ''' <summary>
    ''' Module-wide state shared by the moment routines. CA2_InserisciInfoAggiuntiveCLS writes the
    ''' section extremes and whole-section area properties. CA2_InserisciInfoAggiuntiveFerri then
    ''' writes the top and bottom bar indexes and the per-bar zone flags (0 upper, 1 lower); it
    ''' reads the extremes, so it must run second. Calls that pass InfoSezio other than 1 reuse
    ''' whatever the last refresh left here.
    ''' </summary>
    Private ca1_posfe_sez() As Integer
    Private ca1_punfersup, ca1_punferinf As Integer
    Private ca1_ysezmax, ca1_ysezmin, ca1_zsezmax, ca1_zsezmin As Double
    Private ca1_ArCls, ca1_IzCls, ca1_IyCls, ca1_IzyCls As Double, ca1_zBarCls, ca1_yBarCls As Double

    ''' <summary>
    ''' Settings of CA4_pfRettaIterazRottura: the axial reaction must come within 0.1 of the target,
    ''' as an absolute difference whatever the force units, in at most 100 halving steps.
    ''' </summary>
    Private Const CA1_TOLLNORM As Double = 0.1
    Private Const CA1_MAXCICLI As Integer = 100

#Region "Funzioni Pubbliche"

    '------------------------------------------------------------------------------
    Public Sub CA2_inserSezRett(ByVal pfd As PfdEc2, ByVal base As Double, ByVal altezza As Double, Optional ByRef ritorno As Integer = 1)
        'inserisce una sezione rettangolare di dimensioni base e altezza
        '  il metodo si cura anche di impostare i dati fissi
        '
        pfd.nrocon_ec2 = 1
        ' Four vertices in the order top-left, top-right, bottom-right, bottom-left, with z
        ' centred on 0 and y running from 0 to altezza; slot 4 repeats vertex 0 to close the
        ' contour. This order makes the trapezoid sum in CA2_ControllaSezione positive: for base
        ' 30 and altezza 50 only the top edge contributes, giving 30·(50+50)/2 = 1500.
        pfd.nrover_ec2(0) = 4
        'vertici
        pfd.zsez_ec2(0, 0) = -base / 2.0
        pfd.ysez_ec2(0, 0) = altezza
        pfd.zsez_ec2(0, 1) = base / 2.0
        pfd.ysez_ec2(0, 1) = altezza
        pfd.zsez_ec2(0, 2) = base / 2.0
        pfd.ysez_ec2(0, 2) = 0
        pfd.zsez_ec2(0, 3) = -base / 2.0
        pfd.ysez_ec2(0, 3) = 0
        pfd.zsez_ec2(0, 4) = pfd.zsez_ec2(0, 0)
        pfd.ysez_ec2(0, 4) = pfd.ysez_ec2(0, 0)
        '
        'dati fissi
        '
        CA2_inserDatiFissiSezione(pfd)
        ' Nothing here can fail, so ritorno always comes back 1 and the callers' checks after this
        ' call never take the failure exit.
        ritorno = 1
    End Sub
    ''' <summary>
    ''' Prepares every contour for analysis: clears punmaa_ec2 and defima_ec2(k,1..3), and writes
    ''' the closing vertex. Call it after all vertices are placed, because CA2_ControllaSezione and
    ''' the width scans read slot nrover_ec2(k) as the end of the last edge.
    ''' </summary>
    Public Sub CA2_inserDatiFissiSezione(ByVal pfd As PfdEc2)
        'inserisce i dati fissi della sezione
        Dim k, i As Integer
        For k = 0 To pfd.nrocon_ec2 - 1
            pfd.punmaa_ec2(k) = 0
            For i = 1 To 3
                pfd.defima_ec2(k, i) = 0.0
            Next
            ' Slot nrover_ec2(k) repeats vertex 0 so that edge loops can read vertex i+1 without
            ' wrapping; for a 4-vertex contour, slot 4 receives vertex 0.
            pfd.zsez_ec2(k, pfd.nrover_ec2(k)) = pfd.zsez_ec2(k, 0)
            pfd.ysez_ec2(k, pfd.nrover_ec2(k)) = pfd.ysez_ec2(k, 0)
        Next
    End Sub
    ''' <summary>
    ''' Appends one vertex to contour puncon, or opens a new contour when puncon equals the current
    ''' count; a larger index is refused with a message and ritorno 0. The closing vertex is not
    ''' written here, so CA2_inserDatiFissiSezione must follow the last insertion.
    ''' </summary>
    Public Sub CA2_InserisciVertice(ByVal pfd As PfdEc2, _
                                    ByVal zv As Double, _
                                    ByVal yv As Double, _
                                    Optional ByVal puncon As Integer = 0, _
                                    Optional ByRef ritorno As Integer = 1)
        'inserisce un vertice in un contorno
        If puncon > pfd.nrocon_ec2 - 1 Then
            ' Only the next free contour index is accepted. With nrocon_ec2 = 2, puncon 2 opens a
            ' third contour starting from zero vertices, while puncon 3 is rejected. The count is
            ' raised through VarieBanali.incrIndice_ against the upper bound of nrover_ec2, and a
            ' 0 from it stops the insertion.
            If puncon = pfd.nrocon_ec2 Then
                ritorno = VarieBanali.incrIndice_(pfd.nrocon_ec2, UBound(pfd.nrover_ec2), "numero contorni", 1, 0)
                If ritorno = 0 Then Exit Sub
                pfd.nrover_ec2(puncon) = 0
            Else
                ritorno = 0
                MsgBox("CA2_InserisciVertice: contorno non accettabile.")
                Exit Sub
            End If
        End If
        'incr. punt.vert.
        ritorno = VarieBanali.incrIndice_(pfd.nrover_ec2(puncon), UBound(pfd.zsez_ec2, 2), "numero vertici", 1, 0)
        ' The vertex count is raised before writing, so the new vertex goes to index count−1 and
        ' the first vertex of a contour lands at 0. A 0 from VarieBanali.incrIndice_ leaves the
        ' coordinate arrays untouched.
        If ritorno = 0 Then Exit Sub
        'inserimento vertice
        pfd.zsez_ec2(puncon, pfd.nrover_ec2(puncon) - 1) = zv
        pfd.ysez_ec2(puncon, pfd.nrover_ec2(puncon) - 1) = yv
    End Sub
    ''' <summary>
    ''' Appends one bar at index nrofer_ec2−1 once VarieBanali.incrIndice_ accepts the new count
    ''' against the upper bound of zfer_ec2. The default punmat 1 points at the steel slot filled by
    ''' CA2_inserisciMaterialiSLU and CA21_inserisciMatGenerici_Slu; defimf_ec2 starts at 0.
    ''' </summary>
    Public Sub CA2_InseriscsiFerro(ByVal pfd As PfdEc2, _
                                   ByVal zf As Double, _
                                   ByVal yf As Double, _
                                   ByVal af As Double, _
                                   Optional ByVal punmat As Integer = 1, _
                                   Optional ByVal puncon As Integer = 0, _
                                   Optional ByRef ritorno As Integer = 1)
        'inserimento dati di una barra di ferro
        ritorno = VarieBanali.incrIndice_(pfd.nrofer_ec2, UBound(pfd.zfer_ec2), "numero ferri", 1, 0)
        If ritorno = 0 Then Exit Sub
        pfd.zfer_ec2(pfd.nrofer_ec2 - 1) = zf
        pfd.yfer_ec2(pfd.nrofer_ec2 - 1) = yf
        pfd.afer_ec2(pfd.nrofer_ec2 - 1) = af
        pfd.punmaf_ec2(pfd.nrofer_ec2 - 1) = punmat
        pfd.puncof_ec2(pfd.nrofer_ec2 - 1) = puncon
        pfd.defimf_ec2(pfd.nrofer_ec2 - 1) = 0.0
    End Sub
    ''' <summary>
    ''' Replaces the whole bar list with at most two bars on the z = 0 axis, both on material 1 and
    ''' contour 0. The upper bar, when present, always takes index 0 and the lower one follows. With
    ''' Afsup 0 and Afinf 3.14 the list holds one bar at index 0. With both areas zero, nrofer_ec2
    ''' ends at 0, which the rectangular moment routines treat as failure.
    ''' </summary>
    Public Sub CA2_InserisciDueFerriSecchi(ByVal pfd As PfdEc2, ByVal Yinf As Double, ByVal Afinf As Double, ByVal Ysup As Double, ByVal Afsup As Double)
        'inserisce due ferri superiore e inferiore
        'il ferro va inserito solo se esiste
        '
        If Afsup < NULLOLOC_generico Then
            pfd.nrofer_ec2 = 0
        Else
            pfd.nrofer_ec2 = 1
            pfd.zfer_ec2(0) = 0.0
            pfd.yfer_ec2(0) = Ysup
            pfd.afer_ec2(0) = Afsup
            pfd.punmaf_ec2(0) = 1
            pfd.puncof_ec2(0) = 0
            pfd.defimf_ec2(0) = 0.0
        End If
        '
        If Afinf > NULLOLOC_generico Then
            pfd.nrofer_ec2 = pfd.nrofer_ec2 + 1
            pfd.zfer_ec2(pfd.nrofer_ec2 - 1) = 0.0
            pfd.yfer_ec2(pfd.nrofer_ec2 - 1) = Yinf
            pfd.afer_ec2(pfd.nrofer_ec2 - 1) = Afinf
            pfd.punmaf_ec2(pfd.nrofer_ec2 - 1) = 1
            pfd.puncof_ec2(pfd.nrofer_ec2 - 1) = 0
            pfd.defimf_ec2(pfd.nrofer_ec2 - 1) = 0.0
        End If
    End Sub
    ''' <summary>
    ''' Accepts only one plain contour and reports each problem with a message box and ritorno 0. It
    ''' checks the closing vertex, that the signed area is positive, and that the section is not far
    ''' from the axes compared with its own size.
    ''' </summary>
    Public Sub CA2_ControllaSezione(ByVal pfd As PfdEc2, Optional ByRef ritorno As Integer = 0)
        'controllo della validita' della sezione
        Dim area, ycoMax, ycoMin, zcoMax, zcoMin As Double
        Dim i As Integer

        area = 0.0
        ' ritorno starts at 1 and only a failing check sets it to 0. The checks run in order, and
        ' every fatal one exits at once.
        ritorno = 1
        '
        'controllo sul numero di contorni
        If pfd.nrocon_ec2 <> 1 Or pfd.nrofor_ec2 <> 0 Or pfd.npnt_ec2 <> 0 Then
            ritorno = 0
            MsgBox("CA2_ControllaSezione: sezione non adatta.")
            Exit Sub
        End If
        '
        'controllo del vertice dopo l'ultimo
        If Math.Abs(pfd.zsez_ec2(0, pfd.nrover_ec2(0)) - pfd.zsez_ec2(0, 0)) > NULLOLOC_geometria _
        Or Math.Abs(pfd.ysez_ec2(0, pfd.nrover_ec2(0)) - pfd.ysez_ec2(0, 0)) > NULLOLOC_geometria Then
            ' A wrong closing vertex clears ritorno but does not exit, so the area and distance
            ' checks still run and may raise further messages.
            ritorno = 0
            MsgBox("CA2_ControllaSezione: vertice dopo ultimo non corretto.")
        End If
        '
        'area e minmax
        ycoMax = pfd.ysez_ec2(0, 0)
        ycoMin = pfd.ysez_ec2(0, 0)
        zcoMin = pfd.zsez_ec2(0, 0)
        zcoMax = pfd.zsez_ec2(0, 0)
        For i = 0 To pfd.nrover_ec2(0) - 1
            ' The trapezoid sum over the edges gives the signed area. It is positive for the
            ' vertex order CA2_inserSezRett writes and negative for the reverse order, which the
            ' test below rejects. The same loop collects the coordinate extremes.
            area = area + (pfd.zsez_ec2(0, i + 1) - pfd.zsez_ec2(0, i)) * (pfd.ysez_ec2(0, i + 1) + pfd.ysez_ec2(0, i)) / 2.0
            ycoMax = Math.Max(ycoMax, pfd.ysez_ec2(0, i))
            ycoMin = Math.Min(ycoMin, pfd.ysez_ec2(0, i))
            zcoMin = Math.Min(zcoMin, pfd.zsez_ec2(0, i))
            zcoMax = Math.Max(zcoMax, pfd.zsez_ec2(0, i))
        Next i
        If area < NULLOLOC_geometria Then
            ritorno = 0
            MsgBox("CA2_ControllaSezione: area minore o uguale a 0.")
            Exit Sub
        End If
        '
        If ycoMin > ycoMax - ycoMin Or ycoMax < -(ycoMax - ycoMin) Or zcoMin > zcoMax - zcoMin Or zcoMax < -(zcoMax - zcoMin) Then
            ritorno = 0
            MsgBox("CA2_ControllaSezione: sezione molto distante dall'orgine degli assi.")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Fills slot 0 with the concrete law and slot 1 with the steel law from the limit-state values
    ''' in pmat, stopping at the first ritorno 0. The steel modulus is pmat.m82_esacc_, and the
    ''' post-failure moduli come from the two m81_ fields.
    ''' </summary>
    Public Sub CA2_inserisciMaterialiSLU(ByVal pfd As PfdEc2, _
                                         ByVal pmat As materiali08_dati, _
                                         Optional ByRef ritorno As Integer = 1)
        'inserisce dei materiali generici per analisi sezione calcestruzzo armato in SLU
        '
        pfd.nromat_ec2 = 2

        'calcestruzzo
        CA21_impostaMatClsGenerico_Slu(pfd, 0, pmat.m82_ec2_, pmat.m82_ecu_, pmat.m82_fcd_, pmat.m81_EoltreLimiteCLS, "cls_slu", ritorno)
        If ritorno = 0 Then Exit Sub
        'acciaio 
        CA21_impostaMatAccGenerico_Slu(pfd, 1, pmat.m82_eudacc_, pmat.m82_fyd_, pmat.m82_ftd_, pmat.m82_esacc_, pmat.m81_EoltreLimiteACC, "ferri_slu", ritorno)
        If ritorno = 0 Then Exit Sub
    End Sub
    ''' <summary>
    ''' Delegates to CA21_inserisciMatGenerici_TA with the allowable stresses, modulus and ratio
    ''' from pmat. It hands back, through epsammcls and epsammacc, the elastic strain limits that
    ''' the allowable-stress moment search then uses.
    ''' </summary>
    Public Sub CA2_inserisciMaterialiTA(ByVal pfd As PfdEc2, _
                                        ByVal pmat As materiali08_dati, _
                                        Optional ByRef ritorno As Integer = 1, _
                                        Optional ByRef epsammcls As Double = 1.0, _
                                        Optional ByRef epsammacc As Double = 1.0)
        'inserisce dei materiali generici per analisi sezione calcestruzzo armato alle tensioni ammissibili
        '
        CA21_inserisciMatGenerici_TA(pfd, pmat.m82_SammClsTA_, pmat.m82_SammAccTA_, pmat.m82_ecm_, pmat.m82_omog_, ritorno, epsammcls, epsammacc)
    End Sub

    ''' <summary>
    ''' Stores tollNorm in tolsol_ec2(3) and scales it by utl_altezzaSezione_ into tolsol_ec2(1) and
    ''' by utl_larghezzaSezione_ into tolsol_ec2(2). For example, tollNorm 0.1 with sizes 50 and 30
    ''' gives 5 and 3. A vanishing size yields a tolerance under the geometry threshold and ritorno
    ''' 0, but the values remain stored.
    ''' </summary>
    Public Sub CA2_impostaTolleranze(ByVal pfd As PfdEc2, Optional ByVal tollNorm As Double = 0.1, Optional ByRef ritorno As Integer = 1)
        'le tolleranze sono impostate in forma normalizzata alle dimensioni della sezione
        ritorno = 1
        pfd.tolsol_ec2(3) = tollNorm
        pfd.tolsol_ec2(1) = pfd.tolsol_ec2(3) * pfd.utl_altezzaSezione_
        pfd.tolsol_ec2(2) = pfd.tolsol_ec2(3) * pfd.utl_larghezzaSezione_
        If pfd.tolsol_ec2(1) < NULLOLOC_geometria Or pfd.tolsol_ec2(2) < NULLOLOC_geometria Then
            ritorno = 0
            MsgBox("CA2_impostaTolleranze: tolleranze non accettabili.", MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Exclamation, TITOLOLOC)
        End If
    End Sub

    Public Sub CA2_impostaSollecAgenti(ByVal pfd As PfdEc2, _
                                       ByVal momZ As Double, _
                                       ByVal momY As Double, _
                                       ByVal norm As Double)
        ' Forwarded in the order moment about z, moment about y, axial force.
        pfd.Utl_InserSolage(momZ, momY, norm)
    End Sub
    '
    Public Function CA3_pfRettaMomRotSezRettSLU_(ByVal pfd As PfdEc2, _
                                                 ByVal pmat As materiali08_dati, _
                                                 ByVal segno As Integer, _
                                                 ByVal base As Double, _
                                                 ByVal altezza As Double, _
                                                 ByVal CoprifInf As Double, _
                                                 ByVal Afinf As Double, _
                                                 ByVal CoprifSup As Double, _
                                                 ByVal Afsup As Double, _
                                                 ByRef ritorno As Integer, _
                                                 Optional ByVal norm As Double = 0, _
                                                 Optional ByVal limiteElastico As Integer = 0) As Double
        'restituisce il momento rotazionale corrispondente a una sezione rettangolare resistente
        'l'armatura inferiore e superiore vanno inserite nella forma:
        '   copriferro e area
        '  l'utente puo' regolarizzare il problema inserendo dati coerenti con quelli della sezione
        'i dati in pmat sono quelli relativi al tipo slu
        Dim mr As Double
        '
        '
        CA2_inserSezRett(pfd, base, altezza, ritorno)
        ' Every failing step jumps to fine2. The steps run in this order: rectangle with closing
        ' vertex, bars, fixed flags, materials, then the search that reads all of them from pfd.
        If ritorno = 0 Then GoTo fine2
        'inserimento ferri
        CA2_InserisciDueFerriSecchi(pfd, CoprifInf, Afinf, altezza - CoprifSup, Afsup)
        ' The bottom bar's y equals CoprifInf because the rectangle's bottom edge lies at y = 0,
        ' and the top bar sits at altezza − CoprifSup; altezza 50 with covers 4 gives bars at y 4
        ' and 46. With both areas zero there is no bar to pin the strain profile, so the call
        ' fails.
        If pfd.nrofer_ec2 = 0 Then GoTo fine2
        'preliminari per calcolo
        CA2_pfRettadatifissi(pfd)
        'inserimento materiali
        CA2_inserisciMaterialiSLU(pfd, pmat, ritorno)
        If ritorno = 0 Then GoTo fine2
        'calcolo del momento corrispondente
        mr = CA4_pdRettaMomRottSezioneQualunque_(pfd, norm, pmat.m82_epsLimiteCls_(limiteElastico), pmat.m82_epsLimiteAcc_(limiteElastico), segno, ritorno)
        If ritorno = 0 Then GoTo fine2
        'uscita
        '
        Return mr
' Shared failure exit returning ritorno 0 and a zero moment. A caller must test ritorno to tell
' failure apart from a genuine zero result.
fine2:
        ritorno = 0
        Return 0
    End Function
    ''' <summary>
    ''' Same as the rectangular version, but keeps the contours and bars already in pfd. Only the
    ''' fixed flags and materials are rewritten before the search. The search itself refreshes the
    ''' module state, because InfoSezio keeps its default of 1.
    ''' </summary>
    Public Function CA3_pfRettaMomRotSezQualunqueSLU_(ByVal pfd As PfdEc2, _
                                                      ByVal pmat As materiali08_dati, _
                                                      ByVal segno As Integer, _
                                                      ByRef ritorno As Integer, _
                                                      Optional ByVal norm As Double = 0, _
                                                      Optional ByVal limiteElastico As Integer = 0) As Double
        'restituisce il momento rotazionale corrispondente alla sezione gia' inserita in pfd
        'i dati in pmat sono quelli relativi al tipo slu
        Dim mr As Double
        '
        '
        'preliminari per calcolo
        CA2_pfRettadatifissi(pfd)
        'inserimento materiali
        CA2_inserisciMaterialiSLU(pfd, pmat, ritorno)
        If ritorno = 0 Then GoTo fine2
        'calcolo del momento corrispondente
        mr = CA4_pdRettaMomRottSezioneQualunque_(pfd, norm, pmat.m82_epsLimiteCls_(limiteElastico), pmat.m82_epsLimiteAcc_(limiteElastico), segno, ritorno)
        If ritorno = 0 Then GoTo fine2
        'uscita
        '
        Return mr
fine2:
        ritorno = 0
        Return 0
    End Function
    ''' <summary>
    ''' Allowable-stress counterpart of CA3_pfRettaMomRotSezRettSLU_. The materials are the two
    ''' elastic laws of CA21_inserisciMatGenerici_TA, and the search limits are the elastic strains
    ''' that call returns rather than values read from pmat.
    ''' </summary>
    Public Function CA3_pfRettaMomRotSezRettTA_(ByVal pfd As PfdEc2, _
                                                ByVal pmat As materiali08_dati, _
                                                ByVal segno As Integer, _
                                                ByVal base As Double, _
                                                ByVal altezza As Double, _
                                                ByVal CoprifInf As Double, _
                                                ByVal Afinf As Double, _
                                                ByVal CoprifSup As Double, _
                                                ByVal Afsup As Double, _
                                                ByRef ritorno As Integer, _
                                                Optional ByVal norm As Double = 0) As Double
        'restituisce il momento rotazionale corrispondente a una sezione rettangolare resistente
        'l'armatura inferiore e superiore vanno inserite nella forma:
        '   copriferro e area
        '  l'utente puo' regolarizzare il problema inserendo dati coerenti con quelli della sezione
        'i dati in pmat sono quelli relativi al tipo ta

        Dim mr As Double
        ' Filled ByRef by CA2_inserisciMaterialiTA before the search reads them; if that call
        ' fails, the search is skipped.
        Dim epsammcls, epsammacc As Double
        '
        '
        CA2_inserSezRett(pfd, base, altezza, ritorno)
        If ritorno = 0 Then GoTo fine2
        'inserimento ferri
        CA2_InserisciDueFerriSecchi(pfd, CoprifInf, Afinf, altezza - CoprifSup, Afsup)
        If pfd.nrofer_ec2 = 0 Then GoTo fine2
        'preliminari per calcolo
        CA2_pfRettadatifissi(pfd)
        'inserimento materiali
        CA2_inserisciMaterialiTA(pfd, pmat, ritorno, epsammcls, epsammacc)
        If ritorno = 0 Then GoTo fine2
        'calcolo del momento corrispondente
        mr = CA4_pdRettaMomRottSezioneQualunque_(pfd, norm, epsammcls, epsammacc, segno, ritorno)
        'uscita
        Return mr
fine2:
        ritorno = 0
        Return 0
    End Function
    '
    Public Sub CA3_pfdSolUlt(ByVal pfd As PfdEc2, ByVal solrot As Integer, _
                             Optional ByRef ritorno As Integer = 1, _
                             Optional ByRef strout As String = "")
        'ricerca di un valore ultimo di una sollecitazione incognita in una sezione c.a
        'le altre sollecitazioni vengono "inizializzate" al valore corrente
        'le tolleranze vengono calcolate automaticamente in funzione delle dimensioni della sezione
        'solrot
        '    1   momZ positivo
        '    2   momZ negativo
        '    3   momY positivo
        '    4   momY negativo
        '    5   norm positivo
        '    6   norm negativo
        Dim tollsolott, nroditoll As Integer
        ' Searches the largest magnitude of one force component that the section still carries. A
        ' strain ratio pfd.rapeps_ec2 above 1, or a failed deformation calculation, counts as
        ' beyond the limit. There are three stages: a power-of-ten scan to find a failing value,
        ' ten even steps to tighten the range, then bisection. On success, the found value is left
        ' in pfd.solage_ec2 with the sign solrot asks for, and the deformations are recomputed for
        ' it; results come only through pfd, ritorno and strout.
        Dim solag, solage, rapepsmin, solmax, solver, rapepsver, rapeps As Double
        Dim solant As Double
        Dim nrocicli, metodo As Integer

        ritorno = 1
        'impostazione delle sollecitazioni opportune
        solage = ca7_solage_corrispondente_a_solrot_(pfd, solrot)
        ' The current component is kept as the lower end only when it already acts in the
        ' direction solrot asks for (negative stored value for odd solrot, positive for even) and
        ' its strain ratio then stays at or under 1. Otherwise the search starts from 0. Example:
        ' solrot 1 with solage_ec2(1) = −200 keeps 200.
        If (solrot = 1 Or solrot = 3 Or solrot = 5) And solage < -NULLOLOC_generico _
        Or (solrot = 2 Or solrot = 4 Or solrot = 6) And solage > NULLOLOC_generico Then
            solage = Math.Abs(solage)
            CA7_setto_solage(pfd, solrot, solage)
            pfd.Ec2_calcolodeformazioni(1)
            pfd.utl_rapportiepsilon(0, -1, 0, -1)
            rapeps = pfd.rapeps_ec2
            If pfd.errore_ec2 <> 0 Or rapeps > 1.0 Then
                solage = 0.0
            End If
        Else
            solage = 0.0
        End If
        nroditoll = 0
        rapeps = 0.0
        '
        ' ---- inizio ricerca del max della sol.  ----
        solant = 1.0
        solver = 1.0
        metodo = 1
        For nrocicli = 0 To CA1_MAXCICLI_SUL - 1
            If solant > solage Then
                CA7_setto_solage(pfd, solrot, solant)
                pfd.Ec2_calcolodeformazioni(metodo)
                ' A failed calculation is tolerated for three consecutive trials. The first
                ' failure of a run is remembered in solver, and the fourth consecutive failure
                ' ends the scan with that value as the upper end. A success in between resets the
                ' count and switches the method argument from 1 to 2.
                If pfd.errore_ec2 <> 0 Then
                    metodo = 1
                    If nroditoll >= 3 Then GoTo fine_prima_ricerca
                    If nroditoll = 0 Then solver = solant
                    nroditoll = nroditoll + 1
                Else
                    metodo = 2
                    nroditoll = 0
                    pfd.utl_rapportiepsilon(0, -1, 0, -1)
                    rapeps = pfd.rapeps_ec2
                    If rapeps > 1.0 Then
                        solver = solant
                        GoTo fine_prima_ricerca
                    End If
                End If
            End If
            solant = solant * 10
        Next
        GoTo no_soluzione_non_calcolabile
fine_prima_ricerca:
        ' ---- fine ricerca del max della sol. ----
        '
        ' ---- inizio ricerca minmax della sollecitazione ----
        tollsolott = 0
        solmax = solage
        ' Second stage: ten equal steps from the lower end towards solver. Example: lower end 0
        ' and solver 1000 give a step of 100 and trials 0, 100, … 900. The last trial with a ratio
        ' below 1 becomes the new lower end, and the first one at or over 1 becomes the new upper
        ' end.
        solag = (solver - solage) / 10.0
        metodo = 1
        For nrocicli = 0 To 9
            CA7_setto_solage(pfd, solrot, solmax)
            pfd.Ec2_calcolodeformazioni(metodo)
            If pfd.errore_ec2 <> 0 Then
                metodo = 1
                ' A failed calculation is given the ratio 1.1, so it counts as beyond the limit,
                ' and the next trial uses method argument 1.
                rapepsver = 1.1
            Else
                metodo = 2
                pfd.utl_rapportiepsilon(0, -1, 0, -1)
                rapepsver = pfd.rapeps_ec2
            End If
            If rapepsver < 1.0 Then
                solage = solmax
                rapepsmin = rapepsver
                tollsolott = 1
            Else
                solver = solmax
                rapeps = rapepsver
                Exit For
            End If
            solmax = solmax + solag
        Next
        ' tollsolott is set only by a trial below the limit. If even the starting value fails, no
        ' range exists and the search ends with the no-solution message.
        If tollsolott = 0 Then GoTo no_soluzione_derivata_zero
        ' ---- fine ricerca minmax della sollecitazione ----
        '
        'calcolo della tolleranza tollsol dal valore ultimo
        Dim tollsol As Double
        ' Stop width for the bisection, built from the concrete stress of material 0 and the
        ' section size in CA7_tolleranzaSecca_.
        tollsol = CA7_tolleranzaSecca_(pfd, solrot, CA1_MaxErrNor_SUL)
        ' ---- inizio ricerca iterativa della sollecitazione corrispondente ----
        tollsolott = 0
        ' Third stage: bisection between solage (the last value within the limit) and solver (the
        ' first value beyond it). After ten consecutive successful calculations, tollsolott forces
        ' one call with method argument 1, then the count restarts.
        solmax = (solver + solage) / 2.0
        metodo = 1
        For nrocicli = 0 To CA1_MAXCICLI_SUL - 1
            CA7_setto_solage(pfd, solrot, solmax)
            pfd.Ec2_calcolodeformazioni(metodo)
            If pfd.errore_ec2 <> 0 Then
                'soluzione non trovata
                metodo = 1
                rapepsver = 1.1
            Else
                'soluzione trovata con sol. higher
                If tollsolott = 10 Then
                    metodo = 1
                    tollsolott = 0
                Else
                    metodo = 2
                End If
                tollsolott = tollsolott + 1
                pfd.utl_rapportiepsilon(0, -1, 0, -1)
                rapepsver = pfd.rapeps_ec2
            End If
            ' A ratio above 1 moves the upper end down. Anything else, including exactly 1, moves
            ' the lower end up and records its ratio in rapepsmin.
            If rapepsver > 1.0 Then
                solver = solmax
                rapeps = rapepsver
            Else
                solage = solmax
                rapepsmin = rapepsver
            End If
            'controllo piu' rapido per l'uscita
            If pfd.rapeps_ec2 <= 1.0 + CA1_precRapEps_SUL Then
                'all'ultimo ciclo ricalcolo la tolleranza
                If nrocicli = CA1_MAXCICLI_SUL - 1 Then tollsol = CA7_tolleranzaSecca_(pfd, solrot, CA1_MaxErrNo1_SUL)
                'se sono al di sotto della tolleranza esco
                If Math.Abs(solver - solage) <= tollsol Then
                    ' The exit is tried only while the last stored ratio is within 1.002, and
                    ' tollsol is recomputed with the looser error on the final cycle. Once the
                    ' range is within tollsol, the lower end is kept if the last trial failed,
                    ' then Int rounds it down to a multiple of tollsol. Example: 1234.7 with
                    ' tollsol 5 gives 1230, which is not above the last value found within the
                    ' limit.
                    If rapepsver > 1.0 Then solmax = solage
                    '
                    'arrotondo alla tolleranza
                    solmax = Int(solmax / tollsol) * tollsol
                    'calcolo ultima soluzione senza gestione errori
                    CA7_setto_solage(pfd, solrot, solmax)
                    ' The final state is recomputed with method argument 2 and its error flag is
                    ' not inspected, so ritorno reports 1 regardless.
                    pfd.Ec2_calcolodeformazioni(2)
                    GoTo fine_seconda_ricerca
                End If
            End If
            'controllo di uscita se la differenza di eps. e' troppo piccola
            If Math.Abs(rapeps - rapepsmin) < NULLOLOC_generico Then
                ' If the ratios at the two ends differ by less than 0.000001, further halving
                ' cannot separate them; the loop stops and falls through to the failure message
                ' below.
                Exit For
            End If
            'ricalcolo soluz. corrente
            solmax = (solage + solver) / 2.0
        Next
        ' ---- fine ricerca iterativa della sollecitazione corrispondente ----
        strout = "Sollecitazione massima non calcolabile (3)."
        ritorno = 0
        Exit Sub
no_soluzione_non_calcolabile:
        'se soluzione non calcolabile esco subito
        strout = "Ricerca valore limite: sollecitazione massima non calcolabile."
        ritorno = 0
        Exit Sub
no_soluzione_derivata_zero:
        'se la soluzione non esiste esco subito
        strout = "Ricerca valore limite: soluzione inesistente per la terna data."
        ritorno = 0
        Exit Sub
fine_seconda_ricerca:
        'segnalazione fine seconda ricerca
        ritorno = 1
    End Sub

    ''' <summary>
    ''' Tolerance for the searched force. It is the concrete stress at the ultimate strain of
    ''' material 0, times the concrete area, times MaxErrNor. Moments also get a lever of one sixth of
    ''' the section size. The result is rounded up to a multiple of 5.
    ''' </summary>
    Private Function CA7_tolleranzaSecca_(ByVal pfd As PfdEc2, ByVal solrot As Integer, ByVal MaxErrNor As Double) As Double
        Dim tollsol As Double
        Dim div As Double
        ' Example: a stress of −100 at strain minmat_ec2(0) and a concrete area of 1500 give
        ' |−100·1500·0.00001| = 1.5. For solrot 1 with height 50 the lever is 50/6 ≈ 8.33, so the
        ' raw tolerance is 12.5.
        tollsol = pfd.Utl_SigmaMateriale_(pfd.minmat_ec2(0), 0) * pfd.arcls_ec2
        tollsol = Math.Abs(tollsol * MaxErrNor)
        'divisore
        If solrot = 1 Or solrot = 2 Then
            div = pfd.utl_altezzaSezione_ / 6.0
        ElseIf solrot = 3 Or solrot = 4 Then
            div = pfd.utl_larghezzaSezione_ / 6.0
        Else
            div = 1.0
        End If
        tollsol = tollsol * div
        'riporto la tolleranza al completo in base a 5
        tollsol = Int(tollsol / 5 + 0.999999) * 5
        Return tollsol
    End Function
    '
    Public Function CA3_taglio_VRd_conStaffe_(ByVal pfd As PfdEc2, _
                                              ByVal pmat As materiali08_dati, _
                                              ByVal Asw As Double, _
                                              ByVal passo As Double, _
                                              ByRef ritorno As Integer, _
                                              Optional ByVal asseY As Integer = 1, _
                                              Optional ByVal coprAsse As Double = -1.0, _
                                              Optional ByVal bw As Double = -1.0, _
                                              Optional ByVal ComeAsl As Integer = 1, _
                                              Optional ByVal tetaVar As Integer = 1, _
                                              Optional ByRef cTeta As Double = 1.0, _
                                              Optional ByVal cTetMax As Double = 2.5, _
                                              Optional ByRef VRcd As Double = 0.0, _
                                              Optional ByRef VRsd As Double = 0.0, _
                                              Optional ByVal pilCircolare As Integer = 0) As Double
        'calcolo di Vrd in una sezione rettangolare in forma sintetica
        Return CA4_taglio_VRd_conStaffe_(pfd, pmat.m82_fyd_, pmat.m82_fcd_, Asw, passo, ritorno, asseY, coprAsse, bw, ComeAsl, tetaVar, cTeta, cTetMax, VRcd, VRsd, pilCircolare)
    End Function
    ''' <summary>
    ''' Chooses the shear direction with asseY and collects effective depth, web width, tensile
    ''' steel and mean axial stress from the section. It optionally rewrites them for a circular
    ''' section, then passes the numbers to CA4_taglio_VRdCSsecco_. Any failure zeroes ritorno, VRcd
    ''' and VRsd and returns 0.
    ''' </summary>
    Public Function CA4_taglio_VRd_conStaffe_(ByVal pfd As PfdEc2, _
                                              ByVal fyd As Double, _
                                              ByVal fcd As Double, _
                                              ByVal Asw As Double, _
                                              ByVal passo As Double, _
                                              ByRef ritorno As Integer, _
                                              Optional ByVal asseY As Integer = 1, _
                                              Optional ByVal coprAsse As Double = -1.0, _
                                              Optional ByVal bw As Double = -1.0, _
                                              Optional ByVal ComeAsl As Integer = 1, _
                                              Optional ByVal tetaVar As Integer = 1, _
                                              Optional ByRef cTeta As Double = 1.0, _
                                              Optional ByVal cTetMax As Double = 2.5, _
                                              Optional ByRef VRcd As Double = 0.0, _
                                              Optional ByRef VRsd As Double = 0.0, _
                                              Optional ByVal pilCircolare As Integer = 0) As Double
        'calcolo di Vrd in una sezione rettangolare in forma sintetica
        Dim hutl As Double
        Dim scp, asl As Double
        '
        If asseY = 1 Then
            ' coprAsse and bw go to the helper ByRef. A negative value asks it to derive the cover
            ' from the bars and the width from the section, and the derived values come back into
            ' these locals.
            ca7_taglioDatiGenericiY(pfd, coprAsse, hutl, bw, ComeAsl, asl, fcd, scp, ritorno)
            If ritorno = 0 Then GoTo no_available
        Else
            ca7_taglioDatiGenericiZ(pfd, coprAsse, hutl, bw, ComeAsl, asl, fcd, scp, ritorno)
            If ritorno = 0 Then GoTo no_available
        End If
        'pil. circolari
        If pilCircolare = 1 Then
            ' With pilCircolare 1, both depth and width are rewritten from bw and hutl. Example:
            ' bw 40 and hutl 35 give hutl = 0.45·40 + 0.64·(35 − 20) = 27.6 and bw = 36.
            hutl = 0.45 * bw + 0.64 * (hutl - bw / 2.0)
            bw = 0.9 * bw
        End If
        '
        Dim tmp As Double
        tmp = CA4_taglio_VRdCSsecco_(fyd, fcd, hutl, bw, scp, Asw, passo, tetaVar, cTeta, cTetMax, VRcd, VRsd, ritorno)
        ' Only a nonzero ritorno returns the computed value; a zero one falls through to
        ' no_available, which clears VRcd and VRsd.
        If ritorno <> 0 Then Return tmp
no_available:
        ritorno = 0
        VRcd = 0
        VRsd = 0
        Return 0
    End Function
    ''' <summary>
    ''' Scans a factor x from 1 to cTetMax in steps of 0.05, or only x = 1 when tetaVar is not 1,
    ''' and returns the largest value of min(concrete side, stirrup side). cTeta, VRcd and VRsd
    ''' return the x and the two sides at that best point. Asw or passo below the threshold give 0
    ''' with ritorno 0.
    ''' </summary>
    Public Function CA4_taglio_VRdCSsecco_(ByVal fyd As Double, _
                                           ByVal fcd As Double, _
                                           ByVal hutl As Double, _
                                           ByVal bw As Double, _
                                           ByVal scp As Double, _
                                           ByVal Asw As Double, _
                                           ByVal passo As Double, _
                                           Optional ByVal tetaVar As Integer = 1, _
                                           Optional ByRef cTeta As Double = 1.0, _
                                           Optional ByVal cTetMax As Double = 2.5, _
                                           Optional ByRef VRcd As Double = 0.0, _
                                           Optional ByRef VRsd As Double = 0.0, _
                                           Optional ByRef ritorno As Integer = 1) As Double
        'calcolo di Vrd in una sezione rettangolare
        '  delle dimensioni hutl altezza utile e bw anima e con una dimensione di scp
        '  di tensione di confinamento
        Dim fct As Double
        Dim tmp, vcd, vsd As Double
        Dim cTetSup, cTetMin As Double
        '
        ritorno = 1
        If Asw < NULLOLOC_generico Or passo < NULLOLOC_generico Then
            GoTo no_available
        End If
        '
        '  uso in mm2 e N ( tutte le dimensioni in mm)
        '  Tutto riportato poi a kN
        'calcolo del cothetamax
        cTetMin = 1.0
        If tetaVar = 1 Then
            cTetSup = cTetMax
        Else
            cTetSup = 1.0
        End If
        'aggiusto le fyd e fcd a N/mm2
        fcd = fcd / 10.0
        ' Stresses are divided by 10 and lengths multiplied by 10 to reach the working units named
        ' above. Both resistances are divided by 10 again inside the loop.
        scp = scp / 10.0
        fct = ca7_taglioAlfac_(scp, fcd)
        hutl = hutl * 10.0
        bw = bw * 10.0
        fyd = fyd / 10.0

        '   calcolo di Vrcd
        Dim x, xmax As Double
        Dim pa As Double
        Dim rr0, rr1, rr2 As Double
        Dim cTetap As Double = 0.05
        xmax = 0.0
        x = cTetMin
        ' The added geometry threshold lets the last step reach cTetSup even if the repeated 0.05
        ' additions land slightly above 2.5 through rounding.
        While x < cTetSup + NULLOLOC_geometria
            rr1 = 0.9 * hutl * bw * fct * (0.5 * fcd)
            rr2 = Math.PI / 2.0
            rr0 = 1.0 + x ^ 2
            ' Concrete side: 0.9·hutl·bw·fct·0.5·fcd times (t + x)/(1 + x²), where t is the value
            ' VarieBanali.cotan_ gives for π/2. Asw and passo do not enter it, and fct depends
            ' only on scp and fcd through ca7_taglioAlfac_.
            vcd = rr1 * (VarieBanali.cotan_(rr2, 1.0E-15, 1) + x) / rr0 / 10.0
            tmp = vcd
            '
            'calcolo di Vrsd
            pa = Math.PI / 2
            ' Stirrup side: Asw·100 over passo·10 gives the stirrup area per unit length in scaled
            ' units, times 0.9·hutl·fyd·(t + x)·sin(π/2). It is linear in x, while the concrete
            ' side has (1 + x²) in its divisor.
            vsd = 0.9 * hutl * (Asw * 100.0) / (passo * 10.0) * fyd * (VarieBanali.cotan_(pa, 1.0E-15, 1) + x) * Math.Sin(pa) / 10.0
            tmp = Math.Min(vsd, tmp)
            ' Only a strictly larger minimum replaces the stored triple, so among equal minima the
            ' smallest x is kept.
            If xmax < tmp Then
                VRcd = vcd
                VRsd = vsd
                cTeta = x
                xmax = tmp
            End If
            x = x + cTetap
        End While
        'calcolo di Vrd
        Return xmax
no_available:
        VRcd = 0
        VRsd = 0
        ritorno = 0
        Return 0
    End Function
    ''' <summary>
    ''' Wrapper that takes fyd, fck, fcd and gammaC from pmat and leaves pilCircolare at its
    ''' default.
    ''' </summary>
    Public Function CA3_taglio_VRd_senzaStaffe_(ByVal pfd As PfdEc2, _
                                                ByVal pmat As materiali08_dati, _
                                                ByRef ritorno As Integer, _
                                                Optional ByVal assecartesiano As Integer = 1, _
                                                Optional ByVal coprAsse As Double = -1.0, _
                                                Optional ByVal bw As Double = -1.0, _
                                                Optional ByVal ComeAsl As Integer = 1) As Double
        'calcolo di Vrd in una sezione rettangolare
        Return CA4_taglio_VRd_senzaStaffe_(pfd, pmat.m82_fyd_, pmat.m82_fck_(-1), pmat.m82_fcd_, pmat.m82_gammac_, ritorno, assecartesiano, coprAsse, bw, ComeAsl)
    End Function
    ''' <summary>
    ''' Same data collection as the stirrup version, along the axis chosen by assecartesiano.
    ''' CA4_taglio_VRdSSsecco_ then evaluates the resistance without stirrups.
    ''' </summary>
    Public Function CA4_taglio_VRd_senzaStaffe_(ByVal pfd As PfdEc2, _
                                                ByVal fyd As Double, _
                                                ByVal fck As Double, _
                                                ByVal fcd As Double, _
                                                ByVal gammaC As Double, _
                                                ByRef ritorno As Integer, _
                                                Optional ByVal assecartesiano As Integer = 1, _
                                                Optional ByVal coprAsse As Double = -1.0, _
                                                Optional ByVal bw As Double = -1.0, _
                                                Optional ByVal ComeAsl As Integer = 1, _
                                                Optional ByVal pilCircolare As Integer = 0) As Double
        'calcolo di Vrd senza staffe di una sezione generica
        'coprAsse è per il calcolo di hu
        Dim hutl As Double
        Dim scp As Double
        Dim Asl As Double
        '
        If assecartesiano = 1 Then
            'dati
            ca7_taglioDatiGenericiY(pfd, coprAsse, hutl, bw, ComeAsl, Asl, fcd, scp, ritorno)
            If ritorno = 0 Then GoTo no_available
        Else
            ca7_taglioDatiGenericiZ(pfd, coprAsse, hutl, bw, ComeAsl, Asl, fcd, scp, ritorno)
            If ritorno = 0 Then GoTo no_available
        End If
        '
        'calcolo di v
        Dim tmp As Double
        ' CA4_taglio_VRdSSsecco_ always sets its flag to 1, so a failure here can only come from
        ' the data collection above.
        tmp = CA4_taglio_VRdSSsecco_(fyd, fck, fcd, gammaC, hutl, bw, Asl, scp, ritorno)
        If ritorno <> 0 Then Return tmp
no_available:
        ritorno = 0
        Return 0
    End Function
    ''' <summary>
    ''' Returns the larger of two shear values without stirrups: one from the tensile steel ratio
    ''' and concrete strength, and a minimum from strength alone. Both gain k1·scp from axial
    ''' compression.
    ''' </summary>
    Public Function CA4_taglio_VRdSSsecco_(ByVal fyd As Double, _
                                           ByVal fck As Double, _
                                           ByVal fcd As Double, _
                                           ByVal gammaC As Double, _
                                           ByVal hutl As Double, _
                                           ByVal bw As Double, _
                                           ByVal asl As Double, _
                                           ByVal scp As Double, _
                                           Optional ByRef riotrno As Integer = 1) As Double
        'calcolo di vrd00 e vrd0 con formulazione originale di eurocodice
        'le tensione sono tutte in N/mm2
        Dim k1, k0, rhol, vrdmin, vrd0 As Double
        ' calcolo di vrd0
        riotrno = 1
        '   uso in mm2
        fcd = fcd / 10.0
        ' Lengths are multiplied by 10, the area asl by 100 and stresses divided by 10 before the
        ' formulas. vrd0 is divided by 10 on return.
        scp = scp / 10.0
        hutl = hutl * 10.0
        bw = bw * 10.0
        asl = asl * 100.0
        fyd = fyd / 10.0
        fck = fck / 10.0
        '
        k1 = 0.15
        ' k0 is capped at 2, which it reaches when hutl is 200 or less in scaled units; for hutl
        ' 460 it is 1 + √(200/460) ≈ 1.66.
        k0 = Math.Min(1.0 + Math.Sqrt(200.0 / hutl), 2.0)
        ' rhol is the tensile steel ratio over bw·hutl. With asl 0 the minimum value governs,
        ' since it adds a positive strength term to the same k1·scp.
        rhol = asl / (bw * hutl)
        '
        'valore minimo del taglio resistente
        vrdmin = ((0.035 * k0 ^ 1.5 * Math.Sqrt(fck)) _
               + k1 * scp) * bw * hutl
        'taglio resistente in funzione dell'armatura longitudinale
        vrd0 = ((0.18 * k0 * (100.0 * rhol * fck) ^ (1.0 / 3.0) / gammaC) + k1 * scp) * bw * hutl
        '
        vrd0 = Math.Max(vrd0, vrdmin) / 10.0
        ' Whichever of the two is larger is returned, after the final division by 10.
        Return vrd0
    End Function
    ''' <summary>
    ''' Total area of nrobar bars of equal diameter via VarieBanali.areaCerchio_; nrobar 0 gives 0.
    ''' </summary>
    Public Function ca7_aFerriTotale_(ByVal nrobar As Integer, ByVal diametro As Double) As Double
        'calcolo dell'area di nrobar ferri aventi diametro uguale a diametro
        ca7_aFerriTotale_ = nrobar * VarieBanali.areaCerchio_(diametro)
    End Function
#End Region

#Region "Funzioni Private"

    ''' <summary>
    ''' Piecewise multiplier on the concrete-side shear. It is 1 with no compression and rises as 1
    ''' + scp/fcd up to 1.25 at a quarter of fcd. It stays flat at 1.25 up to half of fcd, then
    ''' falls as 2.5·(1 − scp/fcd) to 0 at fcd. The pieces meet: at scp = 0.5·fcd the last formula
    ''' also gives 1.25. Example: fcd 14 and scp 2 give 1.143.
    ''' </summary>
    Private Function ca7_taglioAlfac_(ByVal scp As Double, ByVal fcd As Double) As Double
        'restituisce il valore del coefficiente moltiplicativo dipendente da scp e fcd
        '
        'fct deve essere calcolato in N/mm2
        If scp < NULLOLOC_generico Then Return 1.0
        If scp < 0.25 * fcd Then
            Return 1.0 + scp / fcd
        End If
        If scp < 0.5 * fcd Then
            Return 1.25
        Else
            Return 2.5 * (1.0 - scp / fcd)
        End If
    End Function
    ''' <summary>
    ''' Fills the shear inputs for forces along y: the tensile steel Asl and its cover, the
    ''' effective depth hutl, the web width bw when it is negative on entry, and the mean
    ''' compression scp. ritorno is 0 when the section area or the width at the cut is not positive.
    ''' </summary>
    Private Sub ca7_taglioDatiGenericiY(ByVal pfd As PfdEc2, _
                                        ByRef coprAsse As Double, _
                                        ByRef hutl As Double, _
                                        ByRef bw As Double, _
                                        ByVal ComeAsl As Integer, _
                                        ByRef Asl As Double, _
                                        ByVal fcd As Double, _
                                        ByRef scp As Double, _
                                        ByRef ritorno As Integer)
        'restituisce i dati generali per il calcolo a taglio della sezione considerando
        'asse di taglio y
        Dim acls, ymin, ymax, Asl0, coprAssex As Double
        '
        ritorno = 1
        ' ComeAsl 0 picks the steel zone from the sign of solage_ec2(1): a negative value takes
        ' the upper zone, otherwise the lower one. Any other value evaluates both zones and keeps
        ' the smaller area together with its cover.
        If ComeAsl = 0 Then
            If pfd.solage_ec2(1) < 0.0 Then
                Asl = ca7_aslY_(pfd, 1, coprAsse)
            Else
                Asl = ca7_aslY_(pfd, 0, coprAsse)
            End If
        Else
            'calcolo la pos. piu' svant.
            coprAssex = coprAsse
            ' coprAssex holds a copy because ca7_aslY_ overwrites a negative cover with the one it
            ' derives. Without the copy, the lower-zone call would reuse the upper-zone cover.
            Asl = ca7_aslY_(pfd, 1, coprAsse)
            Asl0 = ca7_aslY_(pfd, 0, coprAssex)
            'minimo delle armature longitudinali tese
            If Asl > Asl0 Then Asl = Asl0 : coprAsse = coprAssex
        End If
        '  hutl: altezza della sezione meno il copriferro
        ymax = pfd.Utl_ymaxver_(-1, 0, 0)
        ymin = pfd.Utl_yminver_(-1, 0, 0)
        ' hutl is the full y extent minus the cover of the chosen zone: a 50-high section with
        ' cover 4 gives 46.
        hutl = ymax - ymin - coprAsse

        '-------------------------------------------
        ' CALCOLO DELL'AREA DI MEZZERIA DELLA SEZIONE
        '-------------------------------------------
        Dim ybar As Double
        ' Only the area and the returned ybar are used. ybar is the level at which
        ' CA7_taglioSezioneY_ measures the web width when bw is not given.
        pfd.Utl_CarattInerzialiSezioneIntera(acls, 1.0, 1.0, 1.0, 0.0, ybar)
        If acls < NULLOLOC_generico Then ritorno = 0 : Exit Sub
        '
        If bw < 0.0 Then
            bw = CA7_taglioSezioneY_(pfd, ybar)
            If bw < NULLOLOC_geometria Then
                ritorno = 0 : Exit Sub
            End If
        End If
        scp = ca7_taglioScp_(pfd, acls, fcd)
    End Sub
    ''' <summary>
    ''' Mirror of ca7_taglioDatiGenericiY for forces along z. The zone is chosen from solage_ec2(2),
    ''' the depth is the z extent minus the cover, and the width is measured across y at the zbar
    ''' level.
    ''' </summary>
    Private Sub ca7_taglioDatiGenericiZ(ByVal pfd As PfdEc2, _
                                        ByRef coprAsse As Double, _
                                        ByRef hutl As Double, _
                                        ByRef bw As Double, _
                                        ByVal ComeAsl As Integer, _
                                        ByRef Asl As Double, _
                                        ByVal fcd As Double, _
                                        ByRef scp As Double, _
                                        ByRef ritorno As Integer)
        'restituisce i dati generali per il calcolo a taglio della sezione considerando
        'asse di taglio z

        Dim acls, zmin, zmax, Asl0, coprAssex As Double
        '
        ritorno = 1
        If ComeAsl = 0 Then
            If pfd.solage_ec2(2) < 0.0 Then
                Asl = ca7_aslZ_(pfd, 1, coprAsse)
            Else
                Asl = ca7_aslZ_(pfd, 0, coprAsse)
            End If
        Else
            'calcolo la pos. piu' svant.
            coprAssex = coprAsse
            Asl = ca7_aslZ_(pfd, 1, coprAsse)
            Asl0 = ca7_aslZ_(pfd, 0, coprAssex)
            'minimo delle armature longitudinali tese
            If Asl > Asl0 Then Asl = Asl0 : coprAsse = coprAssex
        End If
        'hutl: larghezza della sezione meno il copriferro
        zmax = pfd.Utl_zmaxver_(-1, 0, 0)
        zmin = pfd.Utl_zminver_(-1, 0, 0)
        hutl = zmax - zmin - coprAsse
        '-------------------------------------------
        ' CALCOLO DELL'AREA DI MEZZERIA DELLA SEZIONE
        '-------------------------------------------
        Dim zbar As Double
        pfd.Utl_CarattInerzialiSezioneIntera(acls, 1.0, 1.0, 1.0, zbar, 0.0)
        If acls < NULLOLOC_generico Then ritorno = 0 : Exit Sub
        ''
        If bw < 0.0 Then
            bw = CA7_taglioSezioneZ_(pfd, zbar)
            If bw < NULLOLOC_geometria Then
                ritorno = 0 : Exit Sub
            End If
        End If
        scp = ca7_taglioScp_(pfd, acls, fcd)
    End Sub
    ''' <summary>
    ''' Mean axial compression on the concrete: solage_ec2(3) is sign-flipped, so a negative stored
    ''' value gives positive compression, then divided by acls and capped at 0.2·fcd. Tension gives
    ''' a negative result, which ca7_taglioAlfac_ treats like zero compression.
    ''' </summary>
    Private Function ca7_taglioScp_(ByVal pfd As PfdEc2, ByVal acls As Double, ByVal fcd As Double) As Double
        'calcolo della tensione media sul cls di compressione
        Dim tens, nccls As Double
        'tens. meccanica
        tens = -pfd.solage_ec2(3)
        'eliminazione forza compressione sui ferri
        nccls = 0.0
        tens = tens - nccls
        'ritorno
        Return Math.Min(tens / acls, 0.2 * fcd)
    End Function
    ''' <summary>
    ''' Sums the areas of bars whose y lies in a band on one side: from the bottom edge up (dove 0)
    ''' or from the top edge down (any other value). The band depth is 2.5 times the cover, but at
    ''' most half the section height.
    ''' </summary>
    Private Function ca7_aslY_(ByVal pfd As PfdEc2, ByVal dove As Integer, _
                               Optional ByRef coprAsse As Double = -1.0) As Double
        'calcolo dell'armatura longitudinale tesa per l'asse y
        Dim i As Integer
        Dim Asl As Double
        Dim etcls, ebase As Double, esup As Double
        '
        Asl = 0
        If dove = 0 Then
            'zona inferiore
            etcls = pfd.Utl_yminver_(-1, 0, 0)
            If coprAsse < 0 Then
                ' A negative cover is replaced by the distance from the bottom edge to the value
                ' Utl_yminfer_(0) returns, and this derived cover goes back to the caller.
                coprAsse = pfd.Utl_yminfer_(0) - etcls
            End If
            ' Example: a section from y 0 to 50 with cover 4 gives the band 0 to 10; with cover 12
            ' the band stops at 25, half the height.
            ebase = etcls + Math.Min(2.5 * coprAsse, (pfd.Utl_ymaxver_(-1, 0, 0) - pfd.Utl_yminver_(-1, 0, 0)) / 2.0)
        Else
            'zona superiore
            esup = pfd.Utl_ymaxver_(-1, 0, 0)
            If coprAsse < 0 Then
                coprAsse = esup - pfd.Utl_ymaxfer_(0)
            End If
            etcls = esup - Math.Min(2.5 * coprAsse, (pfd.Utl_ymaxver_(-1, 0, 0) - pfd.Utl_yminver_(-1, 0, 0)) / 2.0)
            ebase = esup
        End If
        For i = 0 To pfd.nrofer_ec2 - 1
            ' Membership is decided by VarieBanali.valoreInternoIntervallo_ on the bar's y alone;
            ' its z plays no part.
            If VarieBanali.valoreInternoIntervallo_(etcls, ebase, pfd.yfer_ec2(i)) = 1 Then
                Asl = Asl + pfd.afer_ec2(i)
            End If
        Next i
        Return Asl
    End Function
    ''' <summary>
    ''' Mirror of ca7_aslY_ along z: the band starts from the left or right edge, and bars are
    ''' tested by zfer_ec2.
    ''' </summary>
    Private Function ca7_aslZ_(ByVal pfd As PfdEc2, ByVal dove As Integer, _
                               Optional ByRef coprAsse As Double = -1.0) As Double
        'calcolo dell'armatura longitudinale tesa per l'asse z
        Dim i As Integer
        Dim Asl As Double
        Dim etcls, ebase As Double, esup As Double
        '
        Asl = 0
        If dove = 0 Then
            'zona inferiore
            etcls = pfd.Utl_zminver_(-1, 0, 0)
            If coprAsse < 0 Then
                coprAsse = pfd.Utl_zminfer_(0) - etcls
            End If
            ebase = etcls + Math.Min(2.5 * coprAsse, (pfd.Utl_zmaxver_(-1, 0, 0) - pfd.Utl_zminver_(-1, 0, 0)) / 2.0)
        Else
            'zona superiore
            esup = pfd.Utl_zmaxver_(-1, 0, 0)
            If coprAsse < 0 Then
                coprAsse = esup - pfd.Utl_zmaxfer_(0)
            End If
            etcls = esup - Math.Min(2.5 * coprAsse, (pfd.Utl_zmaxver_(-1, 0, 0) - pfd.Utl_zminver_(-1, 0, 0)) / 2.0)
            ebase = esup
        End If
        For i = 0 To pfd.nrofer_ec2 - 1
            If VarieBanali.valoreInternoIntervallo_(etcls, ebase, pfd.zfer_ec2(i)) = 1 Then
                Asl = Asl + pfd.afer_ec2(i)
            End If
        Next i
        Return Asl
    End Function
    ''' <summary>
    ''' Width of the section along the line y = ytaglio over all contours. Every crossing
    ''' contributes a z value; the list is sorted, and consecutive pairs are summed as solid
    ''' stretches. More than 100 crossings return 0, which the callers treat as a failed width.
    ''' </summary>
    Public Function CA7_taglioSezioneY_(ByVal pfd As PfdEc2, ByVal ytaglio As Double) As Double
        'calcolo della larghezza della fibra alla coordinata y_taglio
        Dim i, j As Integer
        Dim nrovernum As Integer = 100, counter As Integer = 0
        Dim bw As Double
        Dim zver(nrovernum) As Double
        '
        bw = 0
        For i = 0 To pfd.nrocon_ec2 - 1
            For j = 0 To pfd.nrover_ec2(i) - 1
                ' A horizontal edge lying on the cut contributes its end vertex.
                If Math.Abs(pfd.ysez_ec2(i, j) - pfd.ysez_ec2(i, j + 1)) < NULLOLOC_geometria Then
                    If Not Math.Abs(ytaglio - pfd.ysez_ec2(i, j + 1)) < NULLOLOC_geometria Then Continue For
                    If counter >= nrovernum Then GoTo overnum
                    counter = counter + 1
                    zver(counter - 1) = pfd.zsez_ec2(i, j + 1)
                End If
                ' An edge whose start vertex is not on the cut, and which spans ytaglio,
                ' contributes the interpolated crossing.
                If Not Math.Abs(pfd.ysez_ec2(i, j) - ytaglio) < NULLOLOC_geometria Then
                    If VarieBanali.valoreInternoIntervallo_(pfd.ysez_ec2(i, j), pfd.ysez_ec2(i, j + 1), ytaglio) = 1 Then
                        'inserisco il vertice corretto nella sequenza
                        If counter >= nrovernum Then GoTo overnum
                        counter = counter + 1
                        ' Linear interpolation weighted by the distance to the other end: the edge
                        ' (0, 0) to (10, 20) cut at y 5 gives (0·15 + 10·5)/20 = 2.5.
                        zver(counter - 1) = (pfd.zsez_ec2(i, j) * Math.Abs(pfd.ysez_ec2(i, j + 1) - ytaglio) _
                                           + pfd.zsez_ec2(i, j + 1) * Math.Abs(pfd.ysez_ec2(i, j) - ytaglio)) _
                                          / Math.Abs(pfd.ysez_ec2(i, j) - pfd.ysez_ec2(i, j + 1))
                    End If
                End If
            Next j
        Next i
        'ordino il vettore zver
        Call VarieBanali.ordinavettore(counter, zver)
        ' After sorting, entries 0–1, 2–3 and so on bound the solid parts: for a rectangle from z
        ' −15 to 15 the two crossings give a width of 30.
        For i = 0 To counter - 1 Step 2
            bw = bw + (zver(i + 1) - zver(i))
        Next i
        Return bw
overnum:
        Return 0
    End Function
    ''' <summary>
    ''' Mirror of CA7_taglioSezioneY_ along a vertical line z = ztaglio, collecting y values.
    ''' </summary>
    Private Function CA7_taglioSezioneZ_(ByVal pfd As PfdEc2, ByVal ztaglio As Double) As Double
        'calcolo della larghezza della fibra alla coordinata z_taglio
        Dim i, j As Integer
        Dim nrovernum As Integer = 100, counter As Integer = 0
        Dim bw As Double
        Dim yver(nrovernum) As Double
        '
        bw = 0.0
        For i = 0 To pfd.nrocon_ec2 - 1
            For j = 0 To pfd.nrover_ec2(i) - 1
                If Math.Abs(pfd.zsez_ec2(i, j) - pfd.zsez_ec2(i, j + 1)) < NULLOLOC_geometria Then
                    If Not Math.Abs(ztaglio - pfd.zsez_ec2(i, j + 1)) < NULLOLOC_geometria Then Continue For
                    If counter >= nrovernum Then GoTo overnum
                    counter = counter + 1
                    yver(counter - 1) = pfd.ysez_ec2(i, j + 1)
                End If
                If Not Math.Abs(pfd.zsez_ec2(i, j) - ztaglio) < NULLOLOC_geometria Then
                    If VarieBanali.valoreInternoIntervallo_(pfd.zsez_ec2(i, j), pfd.zsez_ec2(i, j + 1), ztaglio) = 1 Then
                        If counter >= nrovernum Then GoTo overnum
                        counter = counter + 1
                        yver(counter - 1) = (pfd.ysez_ec2(i, j) * Math.Abs(pfd.zsez_ec2(i, j + 1) - ztaglio) _
                                           + pfd.ysez_ec2(i, j + 1) * Math.Abs(pfd.zsez_ec2(i, j) - ztaglio)) _
                                          / Math.Abs(pfd.zsez_ec2(i, j) - pfd.zsez_ec2(i, j + 1))
                    End If
                End If
            Next j
        Next i
        'ordino il vettore yver
        VarieBanali.ordinavettore(counter, yver)
        For i = 0 To counter - 1 Step 2
            bw = bw + (yver(i + 1) - yver(i))
        Next i
        Return bw
overnum:
        Return 0
    End Function
    ''' <summary>
    ''' Returns 1 only for i1 = 0.
    ''' </summary>
    Private Function ca7_unoAlPrimoGiro_(ByVal i1 As Integer) As Integer
        'restituisce 1 se i1 e' uguale a zero altrimenti 0
        If i1 = 0 Then
            Return 1
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Maps pfd.errore_ec2 to the ritorno convention: 0 gives 1, anything else gives 0.
    ''' </summary>
    Private Function ca7_ritornoUltCalcolo_(ByVal pfd As PfdEc2) As Integer
        'restituisce il ritorno dell'ultimo calcolo
        If pfd.errore_ec2 = 0 Then
            Return 1
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Odd solrot store the value negated and even ones as given, into slot 1 (solrot 1–2), 2 (3–4)
    ''' or 3 (5–6); other codes leave solage_ec2 unchanged. This matches the sign test CA3_pfdSolUlt
    ''' applies to its starting value.
    ''' </summary>
    Private Sub CA7_setto_solage(ByVal pfd As PfdEc2, ByVal solrot As Integer, ByVal sol As Double)
        'settaggio di pfd.solage_ec2 in funzione di solrot
        If solrot = 1 Then
            pfd.solage_ec2(1) = -sol
        ElseIf solrot = 2 Then
            pfd.solage_ec2(1) = sol
        ElseIf solrot = 3 Then
            pfd.solage_ec2(2) = -sol
        ElseIf solrot = 4 Then
            pfd.solage_ec2(2) = sol
        ElseIf solrot = 5 Then
            pfd.solage_ec2(3) = -sol
        ElseIf solrot = 6 Then
            pfd.solage_ec2(3) = sol
        End If
    End Sub
    '----------------------------------------------------------------------------
    Private Sub CA2_pfRettadatifissi(ByVal pfd As PfdEc2)
        'inserisce dati fissi per usare le procedure comuni
        '
        pfd.tipoflex_ec2 = 1
        pfd.npnt_ec2 = 0
        pfd.msgerr_ec2 = 0
        pfd.opzion_ec2 = ""
    End Sub
    Private Sub CA2_InserisciInfoAggiuntiveFerri(ByVal pfd As PfdEc2)
        'inserisce i dati relativi a dei vettori informativi 
        Dim i As Integer
        ' ca1_posfe_sez is reallocated to pfd.EC2003 on each call, so old flags are dropped.
        ReDim ca1_posfe_sez(pfd.EC2003)
        ca1_punfersup = 0
        ca1_punferinf = 0
        For i = 0 To pfd.nrofer_ec2 - 1
            ' Tracks the indexes of the highest and lowest bar. Ties keep the earlier index, and
            ' with a single bar both stay 0.
            If pfd.yfer_ec2(ca1_punfersup) < pfd.yfer_ec2(i) Then ca1_punfersup = i
            If pfd.yfer_ec2(ca1_punferinf) > pfd.yfer_ec2(i) Then ca1_punferinf = i
            ' A bar closer to the top edge is flagged 0, otherwise 1; a bar exactly at mid-height
            ' of a 0 to 50 section (y 25) counts as lower.
            If Math.Abs(pfd.yfer_ec2(i) - ca1_ysezmax) < Math.Abs(pfd.yfer_ec2(i) - ca1_ysezmin) Then
                ca1_posfe_sez(i) = 0    '0->parte superiore
            Else
                ca1_posfe_sez(i) = 1    '1->parte inferiore
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Records the y and z extremes, seeded from vertex 0 of contour 0, then stores the
    ''' whole-section area properties from pfd.Utl_CarattInerzialiSezioneIntera into the ca1_
    ''' fields.
    ''' </summary>
    Private Sub CA2_InserisciInfoAggiuntiveCLS(ByVal pfd As PfdEc2)
        'inserimento delle informazioni aggiuntive del cls
        Dim j, i As Integer
        ca1_ysezmax = pfd.ysez_ec2(0, 0)
        ca1_ysezmin = pfd.ysez_ec2(0, 0)
        ca1_zsezmax = pfd.zsez_ec2(0, 0)
        ca1_zsezmin = pfd.zsez_ec2(0, 0)
        For i = 0 To pfd.nrocon_ec2 - 1
            ' The scan starts at vertex 1 of each contour because vertex 0 of contour 0 already
            ' seeds the extremes.
            For j = 1 To pfd.nrover_ec2(i) - 1
                ca1_ysezmax = Math.Max(ca1_ysezmax, pfd.ysez_ec2(i, j))
                ca1_ysezmin = Math.Min(ca1_ysezmin, pfd.ysez_ec2(i, j))
                ca1_zsezmax = Math.Max(ca1_zsezmax, pfd.zsez_ec2(i, j))
                ca1_zsezmin = Math.Min(ca1_zsezmin, pfd.zsez_ec2(i, j))
            Next
        Next
        Call pfd.Utl_CarattInerzialiSezioneIntera(ca1_ArCls, ca1_IzCls, ca1_IyCls, ca1_IzyCls, ca1_zBarCls, ca1_yBarCls)
    End Sub
    ''' <summary>
    ''' Finds a plane strain profile, fixed by the strain at ycls and at yacc, whose axial reaction
    ''' pfd.solrea_ec2(3) is within CA1_TOLLNORM of Norm. It first tests corner profiles to find two
    ''' profiles around Norm, then halves between them. The final state stays in pfd for the caller
    ''' to read.
    ''' </summary>
    Private Sub CA4_pfRettaIterazRottura(ByVal pfd As PfdEc2, _
                                         ByVal ycls As Double, _
                                         ByVal yacc As Double, _
                                         ByVal Norm As Double, _
                                         ByVal epsammcls As Double, _
                                         ByVal epsammacc As Double, _
                                         Optional ByRef ritorno As Integer = 1, _
                                         Optional ByRef epscls As Double = 0.0, _
                                         Optional ByRef epsacc As Double = 0.0)
        'calcola la retta di rottura corrispondente alla normale Norm
        'la procedura calcola in ogni caso la retta di rottura,
        '  il controllo viene effettuato dall'esterno
        'il numero massimo di cicli in CA1_MAXCICLI

        'ALGORITMO DI RICERCA:
        ' -> [epscls1, epsacc1] e [epscls2, epsacc2] punti estremi di ricerca
        ' -> Norm     normale da raggiungere

        Dim i As Integer
        Dim epscls2, epscls1, epsacc1, epsacc2 As Double
        '
        'primo punto estremo: trazione uniforme
        epsacc2 = epsammacc
        ' Corner profiles are tried as (strain at ycls, strain at yacc) in this order: (epsammacc,
        ' epsammacc), (0, epsammacc), (−epsammcls, epsammacc), (−epsammcls, 0), (−epsammcls,
        ' −epsammcls). Point 1 always ends with a reaction below Norm and point 2 with one at or
        ' above it.
        epscls2 = epsammacc
        CA3_pfRettaRisolvi(pfd, epscls2, epsacc2, ycls, yacc, ritorno)
        If ritorno = 0 Then GoTo no_sol
        ' If Norm exceeds the reaction of the first profile, no point 2 exists and the search
        ' fails at once.
        If Norm > pfd.solrea_ec2(3) Then GoTo no_sol
        '
        'secondo punto estremo
        epsacc1 = epsammacc
        epscls1 = 0.0
        CA3_pfRettaRisolvi(pfd, epscls1, epsacc1, ycls, yacc, ritorno)
        If ritorno = 0 Then GoTo no_sol
        ' Point 1 walks through the remaining corner profiles until one has a reaction below Norm;
        ' the profile tried just before becomes point 2.
        If Not Norm > pfd.solrea_ec2(3) Then
            epsacc1 = epsammacc
            epscls1 = -epsammcls
            CA3_pfRettaRisolvi(pfd, epscls1, epsacc1, ycls, yacc, ritorno)
            If ritorno = 0 Then GoTo no_sol
            If Norm > pfd.solrea_ec2(3) Then
                epsacc2 = epsammacc
                epscls2 = 0.0
            Else
                epsacc1 = 0.0
                epscls1 = -epsammcls
                CA3_pfRettaRisolvi(pfd, epscls1, epsacc1, ycls, yacc, ritorno)
                If ritorno = 0 Then GoTo no_sol
                If Norm > pfd.solrea_ec2(3) Then
                    epsacc2 = epsammacc
                    epscls2 = -epsammcls
                Else
                    epsacc1 = -epsammcls
                    epscls1 = -epsammcls
                    CA3_pfRettaRisolvi(pfd, epscls1, epsacc1, ycls, yacc, ritorno)
                    If ritorno = 0 Then GoTo no_sol
                    ' When even (−epsammcls, −epsammcls) does not fall below Norm, no range exists
                    ' and ritorno is 0.
                    If Norm > pfd.solrea_ec2(3) Then
                        epsacc2 = 0.0
                        epscls2 = -epsammcls
                    Else
                        GoTo no_sol
                    End If
                End If
            End If
        End If
        '
        CA3_pfRettaRisolvi(pfd, epscls1, epsacc1, ycls, yacc, ritorno)
        ' Each end is re-solved and accepted directly if already within tolerance; in that case
        ' the ByRef epscls and epsacc keep the values the caller passed.
        If Math.Abs(Norm - pfd.solrea_ec2(3)) <= CA1_TOLLNORM Then
            'raggiunta la tolleranza voluta
            ritorno = 1
            Exit Sub
        End If
        CA3_pfRettaRisolvi(pfd, epscls2, epsacc2, ycls, yacc, ritorno)
        If Math.Abs(Norm - pfd.solrea_ec2(3)) <= CA1_TOLLNORM Then
            'raggiunta la tolleranza voluta
            ritorno = 1
            Exit Sub
        End If
        'calcolo
        For i = 0 To CA1_MAXCICLI - 1
            ' Both strains are halved together, moving along the straight segment between the two
            ' end profiles. The midpoint replaces point 1 if its reaction is below Norm, otherwise
            ' point 2.
            epsacc = (epsacc1 + epsacc2) / 2.0
            epscls = (epscls1 + epscls2) / 2.0
            CA3_pfRettaRisolvi(pfd, epscls, epsacc, ycls, yacc, ritorno)
            If Math.Abs(Norm - pfd.solrea_ec2(3)) <= CA1_TOLLNORM Then
                'raggiunta la tolleranza voluta
                ritorno = 1
                Exit Sub
            End If
            If Norm > pfd.solrea_ec2(3) Then
                epsacc1 = epsacc
                epscls1 = epscls
            Else
                epsacc2 = epsacc
                epscls2 = epscls
            End If
        Next i
        'al maxcicli non sono riuscito
no_sol:
        ' Reached after 100 halvings without meeting the tolerance, or when no range can be built.
        ritorno = 0
        Exit Sub
    End Sub
    ''' <summary>
    ''' Sets a strain plane with no z slope through the two given points, eps(y) = defoeq_ec2(3) +
    ''' defoeq_ec2(1)·y, then asks pfd.Ec2_calcoloreazioni for the reactions. Two points at the same
    ''' y give ritorno 0.
    ''' </summary>
    Private Sub CA3_pfRettaRisolvi(ByVal pfd As PfdEc2, _
                                   ByRef epscls As Double, _
                                   ByRef epsacc As Double, _
                                   ByRef ycls As Double, _
                                   ByRef yacc As Double, _
                                   ByRef ritorno As Integer)
        'risolve la retta di rottura imponendo che siano noti: epsacc in yacc e epscls in ycls
        If Math.Abs(yacc - ycls) < NULLOLOC_geometria Then
            GoTo no_sol
        End If
        '
        pfd.defoeq_ec2(2) = 0.0
        ' Example: −0.0035 at y 50 and 0.01 at y 4 give a slope of 0.0135/(−46) ≈ −0.000293 and an
        ' intercept of −0.0035 + 50·0.000293 ≈ 0.01117, which yields 0.01 again at y 4.
        pfd.defoeq_ec2(1) = (epsacc - epscls) / (yacc - ycls)
        pfd.defoeq_ec2(3) = epscls - ycls * pfd.defoeq_ec2(1)
        pfd.Ec2_calcoloreazioni(ritorno, 1.0, 1)
        '
        'uscita
        Exit Sub
no_sol:
        ritorno = 0
    End Sub
    ''' <summary>
    ''' Answers from the module flags ca1_posfe_sez, so CA2_InserisciInfoAggiuntiveFerri must have
    ''' run first. dove 0 returns 1 whenever any bar exists, and every dove gives 0 for an empty bar
    ''' list.
    ''' </summary>
    Private Function CA7_posizioneferrisez_(ByVal pfd As PfdEc2, ByVal dove As Integer) As Integer
        'restituisce 1 se esiste una barra nella parte indicata
        'dove = -1->parte superiore
        'dove = 1->parte inferiore
        'dove = 0->qualunque
        Dim i As Integer
        Dim esiste As Integer = 0
        '
        For i = 0 To pfd.nrofer_ec2 - 1
            If dove = -1 And ca1_posfe_sez(i) = 0 Then esiste = 1 : Exit For
            If dove = 1 And ca1_posfe_sez(i) = 1 Then esiste = 1 : Exit For
            If dove = 0 Then esiste = 1 : Exit For
        Next i
        Return esiste
    End Function
    Private Sub CA7_epsAmmissMaterialiTA(ByVal pmat As materiali08_dati, ByRef epsammcls As Double, ByRef epsammacc As Double, Optional ByRef ritorno As Integer = 1)
        'calcolo epsammcls e epsammacc dando un accorciamento/allungamento ammissibile di compressione/trazione sol. elastiche
        If pmat.m82_ecm_ < 0.000001 Or pmat.m82_omog_ < 0.000001 Then
            MsgBox("CA2_epsAmmissMaterialiTA: parametri inaccettabili.", MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Exclamation, TITOLOLOC)
            ritorno = 0
            Exit Sub
        End If
        ' Same limits as CA21_inserisciMatGenerici_TA computes: SammCls 100 over Ecm 300000 gives
        ' 0.000333; SammAcc 2600 over 300000·15 gives 0.000578.
        epsammcls = pmat.m82_SammClsTA_ / pmat.m82_ecm_
        epsammacc = pmat.m82_SammAccTA_ / (pmat.m82_ecm_ * pmat.m82_omog_)
    End Sub
    ''' <summary>
    ''' Index mapping shared with CA7_setto_solage; an unknown code returns 0.
    ''' </summary>
    Private Function ca7_solage_corrispondente_a_solrot_(ByVal pfd As PfdEc2, ByVal solrot As Integer) As Double
        'restituisce la componente di solage che corrisponde a solrot
        If solrot = 1 Or solrot = 2 Then Return pfd.solage_ec2(1)
        If solrot = 3 Or solrot = 4 Then Return pfd.solage_ec2(2)
        If solrot = 5 Or solrot = 6 Then Return pfd.solage_ec2(3)
        Return 0
    End Function

#End Region

    ''' <summary>
    ''' Searches the profile with strain epstracls on the tension edge of the concrete and returns
    ''' the resulting moment. x_su_d gives the compressed share of the strain spread. Only the
    ''' concrete edges are used, so no bar flags are needed.
    ''' </summary>
    Public Function CA4_pfRettaMomDecomprSezQualunque(ByVal pfd As PfdEc2, _
                                                      ByVal Norm As Double, _
                                                      ByVal epsammcls As Double, _
                                                      ByVal epstracls As Double, _
                                                      Optional ByVal segno As Integer = 1, _
                                                      Optional ByRef ritorno As Integer = 1, _
                                                      Optional ByRef x_su_d As Double = 0.0, _
                                                      Optional ByVal InfoSezio As Integer = 1) As Double
        'imposta la retta di decompressione
        'per una sollecitazione norm
        Dim epscls, epsacc As Double
        Dim ytr, ycp As Double
        '
        'inserimento dei dati aggiuntivi sulla sezione
        If InfoSezio = 1 Then Call CA2_InserisciInfoAggiuntiveCLS(pfd)
        ' segno 1 puts the tension edge at the bottom (ca1_ysezmin) and the compressed edge at the
        ' top; any other value swaps them.
        If segno = 1 Then
            ytr = ca1_ysezmin : ycp = ca1_ysezmax
        Else
            ytr = ca1_ysezmax : ycp = ca1_ysezmin
        End If
        'calcolo
        Call CA4_pfRettaIterazRottura(pfd, ycp, ytr, Norm, epsammcls, epstracls, ritorno, epscls, epsacc)
        ' On failure the moment is 0 and x_su_d keeps the value the caller passed.
        If ritorno = 0 Then Return 0
        'calcolo x_su_d
        Dim d As Double
        ' Example: −0.0035 at the compressed edge and 0.01 at the tension edge give 0.0035/0.0135
        ' ≈ 0.26. With both strains 0, x_su_d falls back to 0.
        d = epsacc + Math.Abs(epscls)
        If d > NULLOLOC_generico Then
            x_su_d = Math.Abs(epscls) / d
        Else
            x_su_d = 0.0
        End If
        ' The moment is read from slot 1 of solrea_ec2, the counterpart of the momZ slot of
        ' solage_ec2.
        Return pfd.solrea_ec2(1)
    End Function
    ''' <summary>
    ''' Moment search for any section. The profile is pinned at the compressed concrete edge and at
    ''' the outermost bar on the other side, with the concrete limit epsammcls and the steel limit
    ''' epsammacc. It returns solrea_ec2(1); chirompe and x_su_d describe the state found.
    ''' </summary>
    Public Function CA4_pdRettaMomRottSezioneQualunque_(ByVal pfd As PfdEc2, ByVal Norm As Double, _
                                      ByVal epsammcls As Double, ByVal epsammacc As Double, _
                                      Optional ByVal segno As Integer = 1, _
                                      Optional ByRef ritorno As Integer = 1, _
                                      Optional ByRef chirompe As Integer = 0, _
                                      Optional ByRef x_su_d As Double = 0.0, _
                                      Optional ByVal InfoSezio As Integer = 1) As Double
        'inserisce in pfd le informazioni su sezione, sollecitazione e materiali necessarie a creare la retta di rottura
        'lo stato ultimo e' quello corrispondente alla rottura del calcestruzzo
        Dim epscls, epsacc As Double
        Dim ytr, ycp As Double
        ' With InfoSezio 1 the module extremes and bar flags are refreshed in the required order.
        ' Any other value reuses those left by an earlier call on the same section.
        ritorno = 1
        'inserimento dei dati aggiuntivi sulla sezione
        If InfoSezio = 1 Then
            Call CA2_InserisciInfoAggiuntiveCLS(pfd)
            Call CA2_InserisciInfoAggiuntiveFerri(pfd)
        End If
        'inserimento calcestruzzo
        If segno = 1 Then
            ' segno 1 pins the lowest bar (ca1_punferinf) and the top edge; other values pin the
            ' highest bar and the bottom edge. Example: bars at y 4 and 46 in a 0 to 50 section
            ' with segno 1 give ytr 4 and ycp 50.
            ytr = pfd.yfer_ec2(ca1_punferinf) : ycp = ca1_ysezmax
        Else
            ytr = pfd.yfer_ec2(ca1_punfersup) : ycp = ca1_ysezmin
        End If
        'calcolo
        Call CA4_pfRettaIterazRottura(pfd, ycp, ytr, Norm, epsammcls, epsammacc, ritorno, epsacc, epscls)
        ' The search returns the strain at ycp in its epscls slot and the strain at ytr in its
        ' epsacc slot. Here they land in the locals epsacc and epscls, so below epsacc holds the
        ' concrete edge strain and epscls the bar strain. chirompe 2 is a marker resolved below.
        chirompe = 2
        If ritorno = 0 Then Return 0
        'calcolo x_su_d
        Dim d As Double
        ' Example: a concrete edge strain of −0.0035 and a bar strain of 0.01 give d 0.0135 and
        ' x_su_d ≈ 0.26. If the match was found at a range end, both locals stay 0, so d is 0 and
        ' x_su_d is 0.
        d = epscls + Math.Abs(epsacc)
        If d > NULLOLOC_generico Then
            x_su_d = Math.Abs(epsacc) / d
            ' With no bar flagged on the side segno points to (1 lower, −1 upper), x_su_d is 0 and
            ' chirompe becomes 3.
            If CA7_posizioneferrisez_(pfd, segno) = 0 Then
                x_su_d = 0
                chirompe = 3
            End If
        Else
            x_su_d = 0.0
        End If
        ' chirompe becomes 1 when the concrete edge strain equals epsammcls within 0.000001,
        ' otherwise 0.
        If chirompe = 2 Then
            If Math.Abs(Math.Abs(epsacc) - epsammcls) < 0.000001 Then
                chirompe = 1
            Else
                chirompe = 0
            End If
        End If
        Return pfd.solrea_ec2(1)
    End Function


    ''' <summary>
    ''' Concrete law in slot punmat from three (strain, stress) points: (−epsCu, −fcd), (−epsC2,
    ''' −fcd) and (0, 0). Example: epsC2 0.002, epsCu 0.0035 and fcd 141 give (−0.0035, −141),
    ''' (−0.002, −141) and (0, 0).
    ''' </summary>
    Public Sub CA21_impostaMatClsGenerico_Slu(ByVal pfd As PfdEc2, _
                                              ByVal punmat As Integer, _
                                              ByVal epsC2 As Double, _
                                              ByVal epsCu As Double, _
                                              ByVal fcd As Double, _
                                              Optional ByVal EdopoRott As Double = CA1_ECLSDOPOROTTURA, _
                                              Optional ByVal descri As String = "cls_slu", _
                                              Optional ByRef ritorno As Integer = 1)
        'inserisce in pfd.punmat_ec2(punmat) un materiale relativo a cls generico per calcoli in SLU
        'di default EdopoRott e' a 1000.0
        Dim spig(2), sigc(2), spig0(2), sigc0(2) As Double
        '
        '
        ritorno = 1
        spig(0) = -epsCu : sigc(0) = -fcd
        spig(1) = -epsC2 : sigc(1) = -fcd
        spig(2) = 0.0 : sigc(2) = 0.0
        MatrBanali.copiaVettore(spig, spig0, 1, -1)
        MatrBanali.copiaVettore(sigc, sigc0, 1, -1)
        'seconda parte
        spig0(2) = spig(1) * 2.0 : sigc0(2) = 0.0
        ' After MatrBanali.copiaVettore, the third point of spig0/sigc0 is set to twice spig(1)
        ' with zero stress: −0.004 in the example above. The point count 3, EdopoRott and a final
        ' 0.0 go to pfd.utl_ParametriMateriale.
        pfd.utl_ParametriMateriale(punmat, 3, EdopoRott, spig, sigc, spig0, sigc0, 0.0, ritorno)
        ' minmat_ec2 takes −epsCu and maxmat_ec2 takes pfd.EC2_EpsInfinito. CA7_tolleranzaSecca_
        ' reads the stress at minmat_ec2(0).
        pfd.minmat_ec2(punmat) = spig(0)
        pfd.maxmat_ec2(punmat) = pfd.EC2_EpsInfinito
        pfd.desmat_ec2(punmat) = descri
    End Sub
    ''' <summary>
    ''' Steel law in slot punmat, built from five points mirrored about (0, 0): (−epsUd, −ftd),
    ''' (−fyd/EAcc, −fyd), (0, 0), and the two mirrored ones. An ftd below fyd is refused with a
    ''' message.
    ''' </summary>
    Public Sub CA21_impostaMatAccGenerico_Slu(ByVal pfd As PfdEc2, _
                                              ByVal punmat As Integer, _
                                              ByVal epsUd As Double, _
                                              ByVal fyd As Double, _
                                              ByVal ftd As Double, _
                                              Optional ByVal EAcc As Double = CA1_EACCIAIO, _
                                              Optional ByVal EdopoRott As Double = CA1_EACCDOPOROTTURA, _
                                              Optional ByVal descri As String = "ferri_slu", _
                                              Optional ByRef ritorno As Integer = 1)
        'inserisce in pfd.punmat_ec2(punmat) un materiale relativo ad acciaio generico per calcoli in SLU
        'di default EAcc e' CA1_EACCIAIO, EdopoRott e' CA1_EACCDOPOROTTURA
        Dim spig(4), sigc(4) As Double
        Dim spig0(4), sigc0(4) As Double
        '
        '
        ritorno = 1
        If ftd < fyd - NULLOLOC_geometria Then
            MsgBox("ftd<fyd (ftd=" & ftd & " ; fyd=" & fyd & ")", MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Exclamation, TITOLOLOC)
            ritorno = 0
            Exit Sub
        End If
        spig(0) = -epsUd : sigc(0) = -ftd
        ' Example: fyd 3913 and EAcc 2100000 give a yield strain of about 0.001863, so the points
        ' are ±0.001863 at ±3913 and ±epsUd at ±ftd.
        spig(1) = -fyd / EAcc : sigc(1) = -fyd
        spig(2) = 0.0 : sigc(2) = 0.0
        spig(3) = -spig(1) : sigc(3) = -sigc(1)
        spig(4) = -spig(0) : sigc(4) = -sigc(0)
        MatrBanali.copiaVettore(spig, spig0, 1, -1)
        MatrBanali.copiaVettore(sigc, sigc0, 1, -1)
        ' EdopoRott is passed in both modulus positions, where the concrete law passes 0.0 in the
        ' last one. minmat_ec2 and maxmat_ec2 become −epsUd and epsUd.
        pfd.utl_ParametriMateriale(punmat, 5, EdopoRott, spig, sigc, spig0, sigc0, EdopoRott, ritorno)
        pfd.minmat_ec2(punmat) = spig(0)
        pfd.maxmat_ec2(punmat) = spig(4)
        pfd.desmat_ec2(punmat) = descri
    End Sub
    ''' <summary>
    ''' Same two-slot layout as CA2_inserisciMaterialiSLU, built from explicit values: concrete in
    ''' slot 0 and steel in slot 1, the slot every bar added by CA2_InserisciDueFerriSecchi points
    ''' to.
    ''' </summary>
    Public Sub CA21_inserisciMatGenerici_Slu(ByVal pfd As PfdEc2, _
                                             ByVal epsC2 As Double, _
                                             ByVal epsCu As Double, _
                                             ByVal fcd As Double, _
                                             ByVal epsUd As Double, _
                                             ByVal fyd As Double, _
                                             ByVal ftd As Double, _
                                             Optional ByVal EclsDopoRott As Double = CA1_ECLSDOPOROTTURA, _
                                             Optional ByVal Eacc As Double = CA1_EACCIAIO, _
                                             Optional ByVal EaDopoRott As Double = CA1_EACCDOPOROTTURA, _
                                             Optional ByRef ritorno As Integer = 1)
        'inserisce in pfd i materiali del cls e dell'acciaio per il calcolo in SLU
        'di default EclsDopoRott e' a 1000.0
        '            Eacc e' 2100000, EaDopoRott e' 10000
        pfd.nromat_ec2 = 2

        'calcestruzzo
        CA21_impostaMatClsGenerico_Slu(pfd, 0, epsC2, epsCu, fcd, EclsDopoRott, "cls_slu", ritorno)
        If ritorno = 0 Then Exit Sub
        'acciaio 
        CA21_impostaMatAccGenerico_Slu(pfd, 1, epsUd, fyd, ftd, Eacc, EaDopoRott, "ferri_slu", ritorno)
        If ritorno = 0 Then Exit Sub
    End Sub

    Public Sub CA21_inserisciMatGenerici_TA(ByVal pfd As PfdEc2, _
                                            ByVal SammCls As Double, _
                                            ByVal SammAcc As Double, _
                                            Optional ByVal Ecls As Double = CA1_ECLS, _
                                            Optional ByVal cOmog As Double = CA1_COMOG, _
                                            Optional ByRef ritorno As Integer = 1, _
                                            Optional ByRef epsammcls As Double = 1.0, _
                                            Optional ByRef epsammacc As Double = 1.0)
        'inserisce i materiali elastici per il calcolo alle tensioni ammissibili
        '
        If Ecls < NULLOLOC_generico Or cOmog < NULLOLOC_generico Then
            MsgBox("CA2_inserisciMateriali_TA: parametri inaccettabili.", MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Exclamation, TITOLOLOC)
            ritorno = 0
            Exit Sub
        End If
        ' The strain limits are the allowable stresses over the concrete modulus, the steel one
        ' further divided by cOmog: SammAcc 2600 with Ecls 300000 and cOmog 15 gives 0.000578.
        epsammcls = SammCls / Ecls
        epsammacc = SammAcc / (Ecls * cOmog)
        ritorno = 1
        '
        pfd.nromat_ec2 = 2
        ' First the compression-only concrete with modulus Ecls, limited at −epsammcls. Then the
        ' steel with modulus Ecls·cOmog (4500000 with the defaults), limited at ±epsammacc.
        pfd.Utl_InserMaterElastCompress(-epsammcls, Ecls, 0, "elastico_solocompressione")
        Dim Eomog As Double = Ecls * cOmog
        pfd.Utl_InserMaterElastico(-epsammacc, epsammacc, Eomog, 1, "elastico_trazioneecompressione")
    End Sub

End Module

End Namespace
