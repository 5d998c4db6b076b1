' Runs the static checks of a welded and bolted joint for every load combination held in
' NA1_32_sol(0). The weld routine turns each combination into the weld reference, spreads it over
' four corner nodes and fills the shared NA1_34_ver_sal_* stress arrays. The ideal-stress,
' safety-factor, check and max-scan functions then read those arrays, so
' NA1_50_ver_saldature_nucleo must run first for the same punsal. For bolts, NA1_50_ver_bul_Rd
' fills the resistances and NA1_50_ver_bul_Fved the shear demands, which the bolt checks combine
' with NA1_34_ver_bul_FtEd. The remaining routines edit, reorder and scan the lists of six force
' components in NA1_32_sol, and mark which cells to print.
Imports System.math
Imports na101.VarBan.VarieBanali
Imports na101.v2d.op_vett_piani_cond
Imports na101.frm.formatta


Partial Module NA1_02_Module1

#Region "DICHIARAZIONI VARIABILI"


#Region "DB1 "

#Region "DB1 saldature"

#End Region


#End Region

#Region "DB2 "

#End Region

#End Region



#Region "VERIFICHE SALDATURE"


    ''' <summary>
    ''' Builds a four-node model of the weld beads for connection punsal and, for each combination
    ''' i, writes n_orto, t_orto, tau_par and the rotated sigma_orto and tau_orto at each node.
    ''' Nodes go round the rectangle: 0 (x&lt;0, y&gt;0), 1 (x&gt;0, y&gt;0), 2 (x&gt;0, y&lt;0), 3
    ''' (x&lt;0, y&lt;0).
    ''' </summary>
    Public Sub NA1_50_ver_saldature_nucleo(ByVal punsal As Integer, ByVal lunghezzasaldatura As Double)
        ''Eseguita separatamente per la saldatura di punsal=0 DB1  (sald lato1)


        Dim i, j As Integer
        Dim aa, bb, cc, dd As Double
        Dim punnod As Integer 'nodo del sestetto
        Dim MySollEdForceY, MySollEdForceX As Double
        Dim SALDArcForce(2), SALDArcMomen(2) As Double
        Dim pp1, pp2 As Double
        Dim pp_cordx(3), pp_cordy(3) As Double    '(4) nodi del sestetto di saldature
        Dim pp_spess As Double
        Dim pp_Jxx, pp_Jyy As Double
        Dim ff, gg As Double
        Dim kk, ll As Double

        ' Throat thickness is the side divided by √2 and scaled by UML. If the side times UML is
        ' 8, it gives about 5.657.
        pp_spess = NA1_31_sald_lato1 / Math.Sqrt(2) * UML
        ' a*l
        aa = pp_spess * lunghezzasaldatura
        'area totale saldatura
        bb = 4 * aa
        'correttivo sezioni semplificate arcareccio 
        ff = NA1_32_arc.b * UML / 2 - NA1_31_faz_rientr * UML + pp_spess / 2
        ' faz_rientr and faz_spe are scaled by UML here.
        gg = ff - pp_spess - NA1_31_faz_spe * UML


        ' Corner x is ±(ff + half throat) and corner y is ±L/2, so only node 0 is computed and the
        ' rest follow by sign.
        pp_cordx(0) = -ff - pp_spess / 2
        pp_cordx(3) = pp_cordx(0)
        pp_cordx(1) = -pp_cordx(0)
        pp_cordx(2) = pp_cordx(1)

        pp_cordy(0) = lunghezzasaldatura / 2
        pp_cordy(1) = pp_cordy(0)
        pp_cordy(2) = -pp_cordy(0)
        pp_cordy(3) = pp_cordy(2)

        'semplificata
        dd = Math.Sqrt(Math.pow(pp_cordx(0), 2) + Math.pow(pp_cordy(0), 2))

        'jxx : grandezze basate su tavole caratteristiche NTC
        pp1 = 4 * pp_spess * Math.pow(lunghezzasaldatura, 3) / 12
        pp2 = lunghezzasaldatura * Math.pow(pp_spess, 3) / 12


        ' Two beads at lever arm ff and two at gg. Each adds its own term pp2 plus its area aa
        ' times the arm squared.
        pp_Jyy = 2 * (pp2 + aa * Math.pow(ff, 2)) + 2 * (pp2 + aa * Math.pow(gg, 2))
        ' Polar inertia Jxx+Jyy is used as the torsional stiffness in cc. pp1 alone also serves as
        ' the bending inertia about x in the node loop.
        pp_Jxx = (pp1 + pp_Jyy)

        ''''''''compreso conversione unità''''''''''''''''

        For i = 0 To NA1_32_sol(0).Numero - 1

            'per compatibilita sistema di riferimento trave, riferita all'asse LATO1
            Call NA1_50_sol_sistema_saldature_lato_arcareccio(i, SALDArcForce, SALDArcMomen)

            'tensioni assiali in rif LATO1
            cc = (SALDArcMomen(0) * dd / pp_Jxx)
            ' cc is the torsional stress at radius dd. It is split into a part proportional to
            ' |y|, applied to t_orto, and a part proportional to |x|, applied to tau_par. Example:
            ' cc=10, x=−60, y=50, dd≈78.1 gives Y≈6.40 and X≈7.68.
            MySollEdForceY = cc * Math.Abs(pp_cordy(0) / dd)
            MySollEdForceX = cc * Math.Abs(pp_cordx(0) / dd)

            ' The axial force is shared over total area bb, less bending from the moments about
            ' both axes at each node's coordinates. Both shear forces are shared evenly over bb
            ' before torsion is added.
            For punnod = 0 To 3
                'DB2 E
                NA1_34_ver_sal_n_orto(punsal, i, punnod) = SALDArcForce(0) / bb - SALDArcMomen(2) * pp_cordy(punnod) / pp1 - SALDArcMomen(1) * pp_cordx(punnod) / pp_Jyy
                NA1_34_ver_sal_t_orto(punsal, i, punnod) = SALDArcForce(2) / bb
                NA1_34_ver_sal_tau_par(punsal, i, punnod) = SALDArcForce(1) / bb
            Next

            ' Torsion signs follow the node quadrant. t_orto drops where y>0 (nodes 0, 1) and
            ' rises where y<0, while tau_par drops where x<0 (nodes 0, 3) and rises where x>0: the
            ' (−y, +x) pattern of a rotation. These steps must follow the loop above, which
            ' overwrites the arrays.
            NA1_34_ver_sal_t_orto(punsal, i, 0) = NA1_34_ver_sal_t_orto(punsal, i, 0) - MySollEdForceY
            NA1_34_ver_sal_t_orto(punsal, i, 1) = NA1_34_ver_sal_t_orto(punsal, i, 1) - MySollEdForceY
            NA1_34_ver_sal_t_orto(punsal, i, 2) = NA1_34_ver_sal_t_orto(punsal, i, 2) + MySollEdForceY
            NA1_34_ver_sal_t_orto(punsal, i, 3) = NA1_34_ver_sal_t_orto(punsal, i, 3) + MySollEdForceY

            NA1_34_ver_sal_tau_par(punsal, i, 0) = NA1_34_ver_sal_tau_par(punsal, i, 0) - MySollEdForceX
            NA1_34_ver_sal_tau_par(punsal, i, 1) = NA1_34_ver_sal_tau_par(punsal, i, 1) + MySollEdForceX
            NA1_34_ver_sal_tau_par(punsal, i, 2) = NA1_34_ver_sal_tau_par(punsal, i, 2) + MySollEdForceX
            NA1_34_ver_sal_tau_par(punsal, i, 3) = NA1_34_ver_sal_tau_par(punsal, i, 3) - MySollEdForceX


            ' Projects n_orto and t_orto at 45° onto the throat plane. On the x<0 beads the sum
            ' goes to tau_orto and the difference to sigma_orto; on x>0 the two swap. Example:
            ' n=100 and t=20 give kk≈84.85 and ll≈56.57, so node 0 gets tau_orto 84.85 and node 1
            ' gets sigma_orto 84.85.
            For j = 0 To 3      'calcolo volante delle tensioni comparate

                kk = (NA1_34_ver_sal_n_orto(punsal, i, j) + NA1_34_ver_sal_t_orto(punsal, i, j)) / Math.Sqrt(2)
                ll = (NA1_34_ver_sal_n_orto(punsal, i, j) - NA1_34_ver_sal_t_orto(punsal, i, j)) / Math.Sqrt(2)

                If j = 0 Or j = 3 Then
                    NA1_34_ver_sal_tau_orto(punsal, i, j) = kk
                    NA1_34_ver_sal_sigma_orto(punsal, i, j) = ll
                Else
                    NA1_34_ver_sal_tau_orto(punsal, i, j) = ll
                    NA1_34_ver_sal_sigma_orto(punsal, i, j) = kk
                End If

            Next

        Next

    End Sub

#Region "Routine SALDATURE STATICHE"

#Region "Controlli"

    ''' <summary>
    ''' Returns "SI" unless the effective-throat safety factor falls below 1 by more than 1e-7. In
    ''' that case it raises flag 5 in NA1_34_ver_msg_attivo and puts " 5" in messaggio. The flag is
    ''' only set here, never cleared.
    ''' </summary>
    Public Function NA1_50_ver_sal_controllo_gola_effettiva_(ByVal spessore As Double, ByVal punsal As Integer, ByVal punses As Integer, ByVal punnod As Integer, Optional ByRef messaggio As String = "") As String


        'ok sta bene= SI    sballato= NO

        'aggiunto codice errore

        NA1_50_ver_sal_controllo_gola_effettiva_ = "SI"
        messaggio = ""

        If NA1_50_ver_sal_fs_eff_(spessore, punsal, punses, punnod) < 1 - 0.0000001 Then
            NA1_34_ver_msg_attivo(5) = 1
            messaggio = messaggio & " 5"
            NA1_50_ver_sal_controllo_gola_effettiva_ = "NO"
        End If


    End Function


    ''' <summary>
    ''' Applies the same pattern to the two ribaltata criteria, using flags 6 and 7. Both are
    ''' tested, so messaggio can read " 6 7".
    ''' </summary>
    Public Function NA1_50_ver_sal_controllo_gola_ribaltata_(ByVal spessore As Double, ByVal punsal As Integer, ByVal punsol As Integer, ByVal punnod As Integer, Optional ByRef messaggio As String = "") As String


        'ok sta bene= SI    sballato= NO   

        NA1_50_ver_sal_controllo_gola_ribaltata_ = "SI"
        messaggio = ""

        If NA1_50_ver_sal_fs_rib1_(spessore, punsal, punsol, punnod) < 1 - 0.0000001 Then
            NA1_34_ver_msg_attivo(6) = 1
            messaggio = messaggio & " 6"
            NA1_50_ver_sal_controllo_gola_ribaltata_ = "NO"
        End If

        If NA1_50_ver_sal_fs_rib2_(spessore, punsal, punsol, punnod) < 1 - 0.0000001 Then
            NA1_34_ver_msg_attivo(7) = 1
            messaggio = messaggio & " 7"
            NA1_50_ver_sal_controllo_gola_ribaltata_ = "NO"
        End If

    End Function

    Public Function NA1_50_ver_sal_fs_eff_(ByVal spessore As Double, ByVal punsal As Integer, ByVal punses As Integer, ByVal punnod As Integer) As Double
        ' Each fs_ function passes NA1_50_fs_ a weld resistance, called with spessore and fixed
        ' −1, 0 arguments, together with the matching ideal stress at (punsal, punses, punnod).
        NA1_50_ver_sal_fs_eff_ = NA1_50_fs_(MA4_acc_sal_res_gol_eff_(spessore, -1, 0), NA1_50_ver_sal_tens_id_gola_effettiva_(punsal, punses, punnod))
    End Function
    Public Function NA1_50_ver_sal_fs_rib1_(ByVal spessore As Double, ByVal punsal As Integer, ByVal punses As Integer, ByVal punnod As Integer) As Double
        NA1_50_ver_sal_fs_rib1_ = NA1_50_fs_(MA4_acc_sal_res_gol_rib_1_(spessore, -1, 0), NA1_50_ver_sal_tens_id_gola_ribaltata1_(punsal, punses, punnod))
    End Function

    Public Function NA1_50_ver_sal_fs_rib2_(ByVal spessore As Double, ByVal punsal As Integer, ByVal punses As Integer, ByVal punnod As Integer) As Double
        NA1_50_ver_sal_fs_rib2_ = NA1_50_fs_(MA4_acc_sal_res_gol_rib_2_(spessore, -1, 0), NA1_50_ver_sal_tens_id_gola_ribaltata2_(punsal, punses, punnod))
    End Function
    ''' <summary>
    ''' Returns the smaller of the two ribaltata safety factors; both are evaluated in full.
    ''' </summary>
    Public Function NA1_50_ver_sal_fs_ribmin_(ByVal spessore As Double, ByVal punsal As Integer, ByVal punses As Integer, ByVal punnod As Integer) As Double
        NA1_50_ver_sal_fs_ribmin_ = Math.Min(NA1_50_ver_sal_fs_rib1_(spessore, punsal, punses, punnod), NA1_50_ver_sal_fs_rib2_(spessore, punsal, punses, punnod))
    End Function

#Region "Tensioni"
    ''' <summary>
    ''' Takes the root of σ⊥² + 3(τ⊥² + τ∥²), read from the arrays filled by
    ''' NA1_50_ver_saldature_nucleo, so the result is never negative.
    ''' </summary>
    Public Function NA1_50_ver_sal_tens_id_gola_effettiva_(ByVal punsal As Integer, ByVal punses As Integer, ByVal punnod As Integer) As Double
        NA1_50_ver_sal_tens_id_gola_effettiva_ = Math.Sqrt(Math.Pow(NA1_34_ver_sal_sigma_orto(punsal, punses, punnod), 2) _
                                           + 3 * (Math.Pow(NA1_34_ver_sal_tau_orto(punsal, punses, punnod), 2) + Math.Pow(NA1_34_ver_sal_tau_par(punsal, punses, punnod), 2)))
    End Function
    ''' <summary>
    ''' Root of the sum of n_orto², t_orto² and tau_par², taken before rotation. Example: n=3, t=4,
    ''' tau_par=0 gives 5, where the next function gives 7.
    ''' </summary>
    Public Function NA1_50_ver_sal_tens_id_gola_ribaltata1_(ByVal punsal As Integer, ByVal punses As Integer, ByVal punnod As Integer) As Double
        NA1_50_ver_sal_tens_id_gola_ribaltata1_ = Math.Sqrt(Math.Pow(NA1_34_ver_sal_n_orto(punsal, punses, punnod), 2) _
                                           + Math.Pow(NA1_34_ver_sal_t_orto(punsal, punses, punnod), 2) + Math.Pow(NA1_34_ver_sal_tau_par(punsal, punses, punnod), 2))
    End Function

    ''' <summary>
    ''' |n_orto| + |t_orto|; tau_par plays no part here.
    ''' </summary>
    Public Function NA1_50_ver_sal_tens_id_gola_ribaltata2_(ByVal punsal As Integer, ByVal punses As Integer, ByVal punnod As Integer) As Double
        NA1_50_ver_sal_tens_id_gola_ribaltata2_ = Math.Abs(NA1_34_ver_sal_n_orto(punsal, punses, punnod)) _
                                           + Math.Abs(NA1_34_ver_sal_t_orto(punsal, punses, punnod))
    End Function
#End Region


#Region "Per equazioni MIN/MAX"
    ''' <summary>
    ''' Finds the combination and node with the largest value for weld arcareccio. Starting from −1
    ''' lets the first non-negative entry win, and the strict &lt; keeps the earliest of equal
    ''' maxima. With NA1_32_sol(0).Numero = 0, punsol and punnod come back unchanged. The scans
    ''' below share this shape.
    ''' </summary>
    Public Sub NA1_50_ver_sal_tens_id_gola_ribal2_max(ByVal arcareccio As Integer, ByRef punsol As Integer, ByRef punnod As Integer)
        Dim i, j As Integer
        Dim sommx As Double

        sommx = -1

        For i = 0 To NA1_32_sol(0).Numero - 1
            'campo deformazioni o tensioni percentuali.
            For j = 0 To 3


                If sommx < NA1_50_ver_sal_tens_id_gola_ribaltata2_(arcareccio, i, j) Then
                    sommx = NA1_50_ver_sal_tens_id_gola_ribaltata2_(arcareccio, i, j)
                    punsol = i
                    punnod = j
                End If

            Next

        Next
    End Sub

    ''' <summary>
    ''' Same scan as above, on the ribaltata1 stress.
    ''' </summary>
    Public Sub NA1_50_ver_sal_tens_id_gola_ribal1_max(ByVal arcareccio As Integer, ByRef punsol As Integer, ByRef punnod As Integer)
        Dim i, j As Integer
        Dim sommx As Double

        sommx = -1

        For i = 0 To NA1_32_sol(0).Numero - 1
            'campo deformazioni o tensioni percentuali.
            For j = 0 To 3


                If sommx < NA1_50_ver_sal_tens_id_gola_ribaltata1_(arcareccio, i, j) Then
                    sommx = NA1_50_ver_sal_tens_id_gola_ribaltata1_(arcareccio, i, j)
                    punsol = i
                    punnod = j
                End If

            Next

        Next
    End Sub

    ''' <summary>
    ''' Same scan as above, on the effective-throat ideal stress.
    ''' </summary>
    Public Sub NA1_50_ver_sal_tens_id_gola_effet_max(ByVal arcareccio As Integer, ByRef punsol As Integer, ByRef punnod As Integer)
        Dim i, j As Integer
        Dim sommx As Double

        sommx = -1

        For i = 0 To NA1_32_sol(0).Numero - 1
            'campo deformazioni o tensioni percentuali.
            For j = 0 To 3


                If sommx < NA1_50_ver_sal_tens_id_gola_effettiva_(arcareccio, i, j) Then
                    sommx = NA1_50_ver_sal_tens_id_gola_effettiva_(arcareccio, i, j)
                    punsol = i
                    punnod = j
                End If

            Next

        Next
    End Sub

    ''' <summary>
    ''' Compares absolute values because tau_par can be negative. Only the index pair comes back,
    ''' not the value.
    ''' </summary>
    Public Sub NA1_50_ver_sal_tau_par_max(ByVal arcareccio As Integer, ByRef punsol As Integer, ByRef punnod As Integer)
        Dim i, j As Integer
        Dim sommx As Double

        sommx = -1

        For i = 0 To NA1_32_sol(0).Numero - 1
            'campo deformazioni o tensioni percentuali.
            For j = 0 To 3


                If sommx < Math.Abs(NA1_34_ver_sal_tau_par(arcareccio, i, j)) Then
                    sommx = Math.Abs(NA1_34_ver_sal_tau_par(arcareccio, i, j))
                    punsol = i
                    punnod = j
                End If

            Next

        Next
    End Sub

    ''' <summary>
    ''' Same absolute-value scan as above, on tau_orto.
    ''' </summary>
    Public Sub NA1_50_ver_sal_tau_orto_max(ByVal arcareccio As Integer, ByRef punsol As Integer, ByRef punnod As Integer)
        Dim i, j As Integer
        Dim sommx As Double

        sommx = -1

        For i = 0 To NA1_32_sol(0).Numero - 1
            'campo deformazioni o tensioni percentuali.
            For j = 0 To 3


                If sommx < Math.Abs(NA1_34_ver_sal_tau_orto(arcareccio, i, j)) Then
                    sommx = Math.Abs(NA1_34_ver_sal_tau_orto(arcareccio, i, j))
                    punsol = i
                    punnod = j
                End If

            Next

        Next
    End Sub

    ''' <summary>
    ''' Same absolute-value scan as above, on sigma_orto.
    ''' </summary>
    Public Sub NA1_50_ver_sal_sigma_orto_max(ByVal arcareccio As Integer, ByRef punsol As Integer, ByRef punnod As Integer)
        Dim i, j As Integer
        Dim sommx As Double

        sommx = -1

        For i = 0 To NA1_32_sol(0).Numero - 1
            'campo deformazioni o tensioni percentuali.
            For j = 0 To 3


                If sommx < Math.Abs(NA1_34_ver_sal_sigma_orto(arcareccio, i, j)) Then
                    sommx = Math.Abs(NA1_34_ver_sal_sigma_orto(arcareccio, i, j))
                    punsol = i
                    punnod = j
                End If

            Next

        Next
    End Sub
#End Region

#End Region

#End Region

#End Region


#Region "Routine BULLONI del Nodo"

    ''' <summary>
    ''' Fills the bolt resistances: shear FvRd, bearing FbRd and punching BpRd per side (index 0
    ''' plate, 1 beam), and tension FtRd. ritorno is always set to 1.
    ''' </summary>
    Public Sub NA1_50_ver_bul_Rd(ByRef ritorno As Integer)

        Dim i As Integer
        Dim alphab, k1b, dummy, ettax, ee2 As Double

        ritorno = 1

        dummy = MA4_viti_coefficiente_per_FvRd_(-1, 0)
        ' FvRd is the coefficient × ftb × Ares, divided by the value from MA4_gammaM2_.
        NA1_34_ver_bul_FvRd = dummy * MA4_viti_ftb_(-1, 0) * NA1_32_bul_dati.Ares_(-1) / MA4_gammaM2_()

        For i = 0 To 1     'resistenza a rifollamento
            If (i = 0) Then
                ' Side 0 uses the plate thickness and e2. Side 1 uses the beam thickness and adds
                ' half the gap between trv.b and pia_alt to the edge distance.
                ettax = NA1_31_pia_spe
                ee2 = NA1_31_bul_e2
            Else
                ettax = NA1_32_trv.e
                ee2 = NA1_31_bul_e2 + (NA1_32_trv.b - NA1_31_pia_alt) / 2
            End If
            ' alphab = min(e2/(3·d0), ftb/ftk, 1) and k1b = min(2.8·e2/d0 − 1.7, 2.5), where d0
            ' comes from NA1_50_bul_foro_. Example: e2=30, d0=18 give e2/(3·d0)≈0.556 and
            ' k1b≈2.967, capped to 2.5.
            alphab = ee2 / 3 / NA1_50_bul_foro_(-1)
            dummy = MA4_viti_ftb_(-1, 0) / MA4_acc_ftk_eff_(ettax, -1, 0)
            alphab = minimo_(alphab, dummy, 1)
            k1b = 2.8 * ee2 / NA1_50_bul_foro_(-1) - 1.7
            k1b = Math.Min(k1b, 2.5)
            ' Bearing and punching scale the diameter (dianom, Esse) and the thickness by UML. e2
            ' and the hole stay unscaled because they only appear as a ratio.
            NA1_34_ver_bul_FbRd(i) = alphab * k1b * MA4_acc_ftk_eff_(ettax, -1, 0) * (NA1_32_bul_dati.dianom_(-1) * UML) * (ettax * UML) / MA4_gammaM2_()
            NA1_34_ver_bul_BpRd(i) = 0.6 * Math.PI * (NA1_32_bul_dati.Esse_(-1) * UML) * (ettax * UML) * MA4_acc_ftk_eff_(ettax, -1, 0) / MA4_gammaM2_()
        Next

        ' FtRd = 0.9 × ftb × Ares / γM2. The combined check divides the tension demand by 1.4 ×
        ' this value.
        NA1_34_ver_bul_FtRd = 0.9 * MA4_viti_ftb_(-1, 0) * NA1_32_bul_dati.Ares_(-1) / MA4_gammaM2_()

    End Sub

    ''' <summary>
    ''' Computes the shear demand per bolt for each combination. Four bolts share Ty and Tz equally,
    ''' and the torque MomT becomes a force of MomT/dist_bul/4 at each bolt. dist_bul is bolt 0's
    ''' distance from the origin and is used for all four.
    ''' </summary>
    Public Sub NA1_50_ver_bul_Fved()

        Dim i, j As Integer
        Dim dist_bul As Double
        Dim vecXY(1), tangP(1), MySollEdTop(1), NA1_34_ver_bul_centro_(1) As Double
        Dim vecRis(1) As Double

        dist_bul = lunghezza_segmento_piano_(0, 0, NA1_50_coord_bul_Z_(0), NA1_50_coord_bul_Y_(0)) * UML

        For i = 0 To NA1_32_sol(0).Numero - 1
            NA1_34_ver_bul_FvEd_Ty(i) = NA1_32_sol(0).Ty(i) / 4
            NA1_34_ver_bul_centro_(0) = 0
            NA1_34_ver_bul_centro_(1) = NA1_34_ver_bul_FvEd_Ty(i)
            NA1_34_ver_bul_FvEd_Tz(i) = NA1_32_sol(0).Tz(i) / 4
            MySollEdTop(0) = NA1_34_ver_bul_FvEd_Tz(i)
            MySollEdTop(1) = 0
            NA1_34_ver_bul_FvEd_Mt(i) = NA1_32_sol(0).MomT(i) / dist_bul / 4

            ' For bolt j, a vector perpendicular to its (Z, Y) position with length FvEd_Mt is
            ' passed to somma_vettori along with (Tz/4, 0) and (0, Ty/4). The modulus of the
            ' result is the total shear for (i, j). Example: (3, 0), (0, 0) and (0, 4) give 5.
            For j = 0 To 3
                vecXY(0) = NA1_50_coord_bul_Z_(j)
                vecXY(1) = NA1_50_coord_bul_Y_(j)
                Call vettoreortogonale_e_fissa_lunghezza(vecXY, tangP, NA1_34_ver_bul_FvEd_Mt(i))
                Call somma_vettori(MySollEdTop, NA1_34_ver_bul_centro_, tangP, vecRis)
                NA1_34_ver_bul_FvEd_tot(i, j) = modulo_vettore_(vecRis)
            Next

        Next
    End Sub

#Region "Per equazioni MIN/MAX"
    ''' <summary>
    ''' Finds the smallest combined safety factor over all combinations and bolts. The 9999999 start
    ''' still lets the 999 returned for near-zero resistances be picked.
    ''' </summary>
    Public Sub NA1_50_ver_bul_fs_comb_min(ByRef punsol As Integer, ByRef punbul As Integer)
        Dim i, j As Integer
        Dim sommx As Double

        sommx = 9999999
        For i = 0 To NA1_32_sol(0).Numero - 1
            'campo deformazioni o tensioni percentuali.
            For j = 0 To 3

                If sommx > NA1_50_ver_bul_fs_combinata_(i, j) Then
                    sommx = NA1_50_ver_bul_fs_combinata_(i, j)
                    punsol = i
                    punbul = j
                End If

            Next

        Next
    End Sub

    ''' <summary>
    ''' Finds the largest |FtEd|, keeping the earliest of equal values.
    ''' </summary>
    Public Sub NA1_50_ver_bul_FtEd_max(ByRef punsol As Integer, ByRef punbul As Integer)
        Dim i, j As Integer
        Dim sommx As Double

        sommx = -1
        For i = 0 To NA1_32_sol(0).Numero - 1
            'campo deformazioni o tensioni percentuali.
            For j = 0 To 3

                If sommx < Math.Abs(NA1_34_ver_bul_FtEd(i, j)) Then
                    sommx = Math.Abs(NA1_34_ver_bul_FtEd(i, j))
                    punsol = i
                    punbul = j
                End If

            Next

        Next
    End Sub

    Public Sub NA1_50_ver_bul_FvEd_tot_max(ByRef punsol As Integer, ByRef punbul As Integer)
        Dim i, j As Integer
        Dim sommx As Double

        sommx = -1
        For i = 0 To NA1_32_sol(0).Numero - 1
            'campo deformazioni o tensioni percentuali.
            For j = 0 To 3


                If sommx < Math.Abs(NA1_34_ver_bul_FvEd_tot(i, j)) Then
                    sommx = Math.Abs(NA1_34_ver_bul_FvEd_tot(i, j))
                    punsol = i
                    punbul = j
                End If

            Next

        Next
    End Sub
#End Region

#Region "Controlli"

    ''' <summary>
    ''' Runs four bolt checks for one combination and bolt: combined (flag 1), tension (2), bearing
    ''' (3) and punching (4). fsmin ends as the smallest factor and da_dove_fsmin as its source, 0
    ''' to 3; a later check replaces it only when strictly smaller. The result is "NO" if any factor
    ''' is below 1 − 1e-7.
    ''' </summary>
    Public Function NA1_50_ver_bul_controllo_(ByVal punsol As Integer, ByVal punbul As Integer, Optional ByRef fsmin As Double = 1, Optional ByRef da_dove_fsmin As Integer = 0, Optional ByRef messaggio As String = "") As String
        Dim temp As Double
        'ok sta bene= SI    sballato= NO
        NA1_50_ver_bul_controllo_ = "SI"
        messaggio = ""

        temp = NA1_50_ver_bul_fs_combinata_(punsol, punbul)
        fsmin = temp
        da_dove_fsmin = 0
        If temp < 1 - 0.0000001 Then
            NA1_34_ver_msg_attivo(1) = 1
            messaggio = messaggio & " 1"
            NA1_50_ver_bul_controllo_ = "NO"
        End If
        temp = NA1_50_ver_bul_fs_trazione_(punsol, punbul)
        If temp < fsmin Then
            fsmin = temp
            da_dove_fsmin = 1
        End If
        If temp < 1 - 0.0000001 Then
            NA1_34_ver_msg_attivo(2) = 1
            messaggio = messaggio & " 2"
            NA1_50_ver_bul_controllo_ = "NO"
        End If
        temp = NA1_50_ver_bul_fs_rifollamento_(punsol, punbul)
        If temp < fsmin Then
            fsmin = temp
            da_dove_fsmin = 2
        End If
        If temp < 1 - 0.0000001 Then
            NA1_34_ver_msg_attivo(3) = 1
            messaggio = messaggio & " 3"
            NA1_50_ver_bul_controllo_ = "NO"
        End If
        temp = NA1_50_ver_bul_fs_punzonamento_(punsol, punbul)
        If temp < fsmin Then
            fsmin = temp
            da_dove_fsmin = 3
        End If
        If temp < 1 - 0.0000001 Then
            NA1_34_ver_msg_attivo(4) = 1
            messaggio = messaggio & " 4"
            NA1_50_ver_bul_controllo_ = "NO"
        End If
    End Function

    Public Function NA1_50_ver_bul_fs_trazione_(ByVal punsol As Integer, ByVal punbul As Integer) As Double
        NA1_50_ver_bul_fs_trazione_ = NA1_50_fs_(NA1_34_ver_bul_FtRd, NA1_34_ver_bul_FtEd(punsol, punbul))
    End Function

    ''' <summary>
    ''' Bearing compares the weaker of the plate and beam resistances, from NA1_50_ver_bul_FbRd_,
    ''' with the total shear.
    ''' </summary>
    Public Function NA1_50_ver_bul_fs_rifollamento_(ByVal punses As Integer, ByVal punbul As Integer) As Double
        NA1_50_ver_bul_fs_rifollamento_ = NA1_50_fs_(NA1_50_ver_bul_FbRd_(), NA1_34_ver_bul_FvEd_tot(punses, punbul))
    End Function

    ''' <summary>
    ''' Punching compares the weaker BpRd with the tension demand.
    ''' </summary>
    Public Function NA1_50_ver_bul_fs_punzonamento_(ByVal punses As Integer, ByVal punbul As Integer, Optional ByRef ritorno As Integer = 1) As Double
        NA1_50_ver_bul_fs_punzonamento_ = NA1_50_fs_(NA1_50_ver_bul_BpRd_(), NA1_34_ver_bul_FtEd(punses, punbul))
    End Function

    ''' <summary>
    ''' Computes |Fv|/FvRd + |Ft|/(1.4·FtRd), hands the sum out through coeff_interazione and
    ''' returns its inverse. Example: Fv at half FvRd and Ft at 0.7 FtRd give 0.5 + 0.5 = 1, a
    ''' factor of 1. Near-zero resistances return 999 with ritorno 0; with both demands zero, the
    ''' Double division 1/0 gives positive infinity.
    ''' </summary>
    Public Function NA1_50_ver_bul_fs_combinata_(ByVal punses As Integer, ByVal punbul As Integer, Optional ByRef coeff_interazione As Double = 1, Optional ByRef ritorno As Integer = 1) As Double
        Dim temp As Double

        ritorno = 1
        If NA1_34_ver_bul_FvRd < 0.0000001 Or NA1_34_ver_bul_FtRd < 0.0000001 Then
            ritorno = 0
            Return 999
        End If

        temp = Math.Abs(NA1_34_ver_bul_FvEd_tot(punses, punbul)) / NA1_34_ver_bul_FvRd + Math.Abs(NA1_34_ver_bul_FtEd(punses, punbul)) / (1.4 * NA1_34_ver_bul_FtRd)
        coeff_interazione = temp
        Return 1 / temp
    End Function

#End Region


    ''' <summary>
    ''' Returns the weaker punching side; a tie goes to the plate, "P".
    ''' </summary>
    Public Function NA1_50_ver_bul_BpRd_(Optional ByRef cosa As String = "") As Double

        ' i cosi:
        ' "P": passo flangia
        ' "T": passo trave

        If NA1_34_ver_bul_BpRd(0) <= NA1_34_ver_bul_BpRd(1) Then
            cosa = "P"
            Return NA1_34_ver_bul_BpRd(0)
        End If
        cosa = "T"
        Return NA1_34_ver_bul_BpRd(1)
    End Function

    ''' <summary>
    ''' Returns the weaker bearing side; a tie goes to the plate, "P".
    ''' </summary>
    Public Function NA1_50_ver_bul_FbRd_(Optional ByRef cosa As String = "") As Double

        ' i cosi:
        ' "P": passo flangia
        ' "T": passo trave

        If NA1_34_ver_bul_FbRd(0) <= NA1_34_ver_bul_FbRd(1) Then
            cosa = "P"
            Return NA1_34_ver_bul_FbRd(0)
        End If
        cosa = "T"
        Return NA1_34_ver_bul_FbRd(1)
    End Function

#End Region

#Region "Altre routine Nodi"

    ''' <summary>
    ''' Builds a row label from the 1-based combination number. When the list's locale is 0, it
    ''' appends the numbers that follow "Cas", "ses" and "Nod" in the description; Val yields 0 when
    ''' no number follows.
    ''' </summary>
    Public Function NA1_50_ver_servizio_casinodi_(ByVal db1 As Integer, ByVal punsol As Integer) As String
        Dim i, j, k As Integer
        Dim tempstring As String

        tempstring = formatta2_(punsol + 1, "(FD_04)(NP_1)(SC_|)", 1)

        If NA1_32_sol(db1).locale = 0 Then
            i = Val(estraistringadiretto_(NA1_32_sol(db1).descr(punsol), "Cas", "0", 0, 0))
            j = Val(estraistringadiretto_(NA1_32_sol(db1).descr(punsol), "ses", "0", 0, 0))
            k = Val(estraistringadiretto_(NA1_32_sol(db1).descr(punsol), "Nod", "0", 0, 0))
            tempstring = tempstring & formatta2_(i, "(FD_03)(NP_1)(SC_-)", 1)
            tempstring = tempstring & formatta2_(j, "(FD_02)(NP_1)(SC_|)", 1)
            tempstring = tempstring & formatta2_(k, "(FD_05)(NP_1)(SC_|)", 1)
        End If



        Return tempstring
    End Function
#End Region

#Region "Varie"

    ''' <summary>
    ''' Arrays are reference types, so zeroing through a ByVal parameter still clears the caller's
    ''' array.
    ''' </summary>
    Public Sub NA1_50_ver_annulla_stampa(ByVal cosa_stampare(,) As Integer)
        Dim i, j As Integer

        For i = 0 To UBound(cosa_stampare, 1)
            For j = 0 To UBound(cosa_stampare, 2)
                cosa_stampare(i, j) = 0
            Next
        Next
    End Sub

    ''' <summary>
    ''' Sets only cell (pmax1, pmax2) to 1 and then stops. Other cells keep their values, and an
    ''' out-of-range pair changes nothing.
    ''' </summary>
    Public Sub NA1_50_ver_aggiungi_stampa(ByVal cosa_stampare(,) As Integer, ByVal pmax1 As Integer, ByVal pmax2 As Integer)
        Dim i, j As Integer

        For i = 0 To UBound(cosa_stampare, 1)
            For j = 0 To UBound(cosa_stampare, 2)
                If i = pmax1 And j = pmax2 Then
                    cosa_stampare(i, j) = 1
                    Exit Sub
                End If
            Next
        Next
    End Sub


#End Region

    ''' <summary>
    ''' Picks the offset by type: 0 gives 0, 1 gives half of NA1_32_trv.h, and any other type gives
    ''' the stored absolute value.
    ''' </summary>
    Public Function NA1_50_sol_deltaX_valore_() As Double
        If NA1_31_sol_deltaX_tipo = 0 Then
            NA1_50_sol_deltaX_valore_ = 0
        ElseIf NA1_31_sol_deltaX_tipo = 1 Then
            NA1_50_sol_deltaX_valore_ = (NA1_32_trv.h) / 2
        Else
            NA1_50_sol_deltaX_valore_ = NA1_31_sol_deltaX_ass_valore
        End If
    End Function

    ''' <summary>
    ''' Turns combination punses of NA1_32_sol(0) into forces and moments in the weld reference. It
    ''' fills arc_forze and arc_momen in place, since ByVal arrays still share the caller's storage,
    ''' and each needs at least 3 elements.
    ''' </summary>
    Public Sub NA1_50_sol_sistema_saldature_lato_arcareccio(ByVal punses As Integer, ByVal arc_forze() As Double, ByVal arc_momen() As Double)
        'nodo in input della soll piana
        Dim SollPForce(2), SollPMom(2) As Double


        'DB1 REFERENCE:      y_a=2, z_a=1

        SollPForce(0) = -NA1_32_sol(0).Nr(punses)
        ' Nr, MomT and MomZ change sign before SR32_forzeR1, and the same three slots are negated
        ' again after it.
        SollPForce(1) = NA1_32_sol(0).Ty(punses)
        SollPForce(2) = NA1_32_sol(0).Tz(punses)

        SollPMom(0) = -NA1_32_sol(0).MomT(punses)
        SollPMom(1) = NA1_32_sol(0).MomY(punses)
        SollPMom(2) = -NA1_32_sol(0).MomZ(punses)

        'da tipo sap a tipo riferimento UGUALE COME LA SALDATURA
        NA1_32_rif_sald_arcareccio.SR32_forzeR1(SollPForce, SollPMom, arc_forze, arc_momen)

        ' The weld routine reads these three restored signs directly when building n_orto and the
        ' torsion term.
        arc_forze(0) = -arc_forze(0)
        arc_momen(0) = -arc_momen(0)
        arc_momen(2) = -arc_momen(2)


    End Sub

    ''' <summary>
    ''' For each of the six components j, row 0 of NA1_34_sol_punmax gets the combination with the
    ''' smallest value and row 1 the largest. Example: values 5, −2, 7 give min index 1 and max
    ''' index 2. Strict comparisons keep the first of ties, and with no combinations the array stays
    ''' as it was.
    ''' </summary>
    Public Sub NA1_50_sol_punmax(ByVal db1 As Integer)
        Dim i, j As Integer

        For i = 0 To NA1_32_sol(db1).Numero - 1
            For j = 0 To 5


                'al primo giro
                If i = 0 Then
                    NA1_34_sol_punmax(0, j) = i
                    NA1_34_sol_punmax(1, j) = i
                Else
                    If NA1_50_sol_valore_(db1, NA1_34_sol_punmax(0, j), j) > NA1_50_sol_valore_(db1, i, j) Then
                        NA1_34_sol_punmax(0, j) = i
                    End If
                    If NA1_50_sol_valore_(db1, NA1_34_sol_punmax(1, j), j) < NA1_50_sol_valore_(db1, i, j) Then
                        NA1_34_sol_punmax(1, j) = i
                    End If
                End If


            Next
        Next
    End Sub

    ''' <summary>
    ''' Writes nuovovalore into component puntip (0 Nr, 1 Ty, 2 Tz, 3 MomT, 4 MomY, any other MomZ)
    ''' and returns 1. It returns 0 without writing when the new value is within 1e-7 of the current
    ''' one.
    ''' </summary>
    Public Function NA1_50_sol_assegna_(ByVal db1 As Integer, ByVal nuovovalore As Double, ByVal punses As Integer, ByVal puntip As Integer) As Integer

        Dim temp As Double

        temp = NA1_50_sol_valore_(db1, punses, puntip)
        If Math.Abs(temp - nuovovalore) < 0.0000001 Then Return 0


        If puntip = 0 Then
            NA1_32_sol(db1).Nr(punses) = nuovovalore
        ElseIf puntip = 1 Then
            NA1_32_sol(db1).Ty(punses) = nuovovalore
        ElseIf puntip = 2 Then
            NA1_32_sol(db1).Tz(punses) = nuovovalore
        ElseIf puntip = 3 Then
            NA1_32_sol(db1).MomT(punses) = nuovovalore
        ElseIf puntip = 4 Then
            NA1_32_sol(db1).MomY(punses) = nuovovalore
        Else
            NA1_32_sol(db1).MomZ(punses) = nuovovalore
        End If
        Return 1
    End Function

    Public Sub NA1_50_sol_scambiaposizione_(ByVal db1 As Integer, ByVal pos1 As Integer, ByVal pos2 As Integer)

        ' Both positions must lie in 0..Numero−1 and differ, or nothing is exchanged. All six
        ' components and the description move together.
        If (pos1 >= 0 And pos2 >= 0 And pos1 <= NA1_32_sol(db1).Numero - 1 And pos2 <= NA1_32_sol(db1).Numero - 1) = False Then Exit Sub
        If pos1 = pos2 Then Exit Sub

        scambio(NA1_32_sol(db1).Nr(pos1), NA1_32_sol(db1).Nr(pos2))
        scambio(NA1_32_sol(db1).Ty(pos1), NA1_32_sol(db1).Ty(pos2))
        scambio(NA1_32_sol(db1).Tz(pos1), NA1_32_sol(db1).Tz(pos2))
        scambio(NA1_32_sol(db1).MomT(pos1), NA1_32_sol(db1).MomT(pos2))
        scambio(NA1_32_sol(db1).MomY(pos1), NA1_32_sol(db1).MomY(pos2))
        scambio(NA1_32_sol(db1).MomZ(pos1), NA1_32_sol(db1).MomZ(pos2))
        scambio(NA1_32_sol(db1).descr(pos1), NA1_32_sol(db1).descr(pos2))

    End Sub

    Public Sub NA1_50_sol_copia_(ByVal db1 As Integer, ByVal origine As Integer, ByVal destinaz As Integer)

        ' A negative position shows a warning and copies nothing; equal positions do nothing.
        If origine < 0 Or destinaz < 0 Then
            MsgBox("Copia sestetto: posizione incompatibile.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If origine = destinaz Then Exit Sub

        NA1_32_sol(db1).Nr(destinaz) = NA1_32_sol(db1).Nr(origine)
        NA1_32_sol(db1).Ty(destinaz) = NA1_32_sol(db1).Ty(origine)
        NA1_32_sol(db1).Tz(destinaz) = NA1_32_sol(db1).Tz(origine)
        NA1_32_sol(db1).MomT(destinaz) = NA1_32_sol(db1).MomT(origine)
        NA1_32_sol(db1).MomY(destinaz) = NA1_32_sol(db1).MomY(origine)
        NA1_32_sol(db1).MomZ(destinaz) = NA1_32_sol(db1).MomZ(origine)
        NA1_32_sol(db1).descr(destinaz) = NA1_32_sol(db1).descr(origine)

    End Sub

    ''' <summary>
    ''' Removes entry punses by copying each later entry one slot down, then reducing Numero.
    ''' Example: with Numero=4 and punses=1, entries 2 and 3 move to 1 and 2, Numero becomes 3, and
    ''' slot 3 keeps its old data. Deleting the last entry only decrements Numero.
    ''' </summary>
    Public Sub NA1_50_sol_elimina(ByVal db1 As Integer, ByVal punses As Integer)
        Dim i As Integer

        For i = punses To NA1_32_sol(db1).Numero - 2
            NA1_50_sol_copia_(db1, i + 1, i)
        Next

        NA1_32_sol(db1).Numero = NA1_32_sol(db1).Numero - 1


    End Sub

End Module
