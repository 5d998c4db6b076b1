' Checks a bolted end-plate flange, the beam web, the gusset plates and their welds for each load
' case in NA1_32_sol(0), and stores the results in shared NA1_34_ver_* globals. Dimensions are
' read unscaled from NA1_31_* and NA1_32_* values and multiplied by UML before any strength
' formula; some routines divide their outputs back by UML before returning.
' NA1_50_ver_flangia_leff_calc must run before the two leff-minimum routines, because they pick
' from its NA1_34_ver_flangia_leff_val table and record the winning index in
' NA1_34_ver_flangia_leff_punmin, which the pattern-classification functions read later. The web
' and gusset routines fill per-case stress tables, which the accessor, check and max-search
' routines then scan.
Partial Module NA1_02_Module1

    ''' <summary>
    ''' Elastic modulus used only in the web slenderness lambda_p below, together with the
    ''' UML-scaled dimensions and the fyk value.
    ''' </summary>
    Public Const NA1_30_YOUNG As Double = 2100000
    ''' <summary>
    ''' Callers pair multiplying and dividing by UML, so changing it rescales every leff, stress and
    ''' resistance in this module.
    ''' </summary>
    Public Const UML As Double = 0.1 'ATTENZIONE!!!!! LE FORMULE DI EC3 RICHIEDONO DIMENSIONI ESPRESSE IN mm

    ''' <summary>
    ''' Runs leff_calc, then for modes 1 and 2 takes the governing leff (already scaled by UML) and
    ''' forms the plastic moment leff*t^2/4*fy/gammaM0, with t = trv.e. From these it sets FT1Rd,
    ''' FT2Rd and FT12Rd. ritorno is not written.
    ''' </summary>
    Public Sub NA1_50_ver_flangia_principale(ByRef ritorno As Integer) 'dim in metri

        Dim modo As Integer
        Dim Mpl_Rd() As Double
        Dim leff_min() As Double
        Dim punmin() As Integer

        ReDim Mpl_Rd(2)
        ReDim leff_min(2)
        ReDim punmin(2)

        ' Must come first, because both leff-minimum routines read the leff_val table that this
        ' call fills.
        NA1_50_ver_flangia_leff_calc()

        For modo = 1 To 2

            If NA1_31_nerv_num = 0 Then ' nessuna nervatura

                NA1_50_ver_flangia_no_nerv_leff_min_(modo, leff_min(modo))

            Else ' una nervatura

                NA1_50_ver_flangia_nerv_leff_min_(modo, leff_min(modo))
            End If

            ' leff_min is already scaled and trv.e is scaled here, so Mpl_Rd is in scaled units
            ' before the material factor is applied.
            Mpl_Rd(modo) = leff_min(modo) * (NA1_32_trv.e * UML) ^ 2 / 4

            ' The thickness trv.e is passed to the fyk lookup, so the yield strength follows the
            ' flange plate.
            NA1_34_ver_flangia_MplRd(modo) = Mpl_Rd(modo) * MA1_modulo.MA4_acc_fyk_eff_(NA1_32_trv.e, -1, 0) / MA1_modulo.MA4_gammaM0_()

        Next

        'calcolo forze resistenti
        NA1_34_ver_flangia_FT1Rd = 4 * NA1_34_ver_flangia_MplRd(1) / (NA1_34_ver_flangia_leff_emme * UML)

        ' FT1Rd above is 4*Mpl1/m. FT2Rd adds the bolt term n times twice NA1_34_ver_bul_FtRd to
        ' 2*Mpl2 and divides by m+n. Both m and n are scaled by UML here because they are stored
        ' unscaled.
        NA1_34_ver_flangia_FT2Rd = (2 * NA1_34_ver_flangia_MplRd(2) + NA1_34_ver_flangia_leff_enne * UML * NA1_34_ver_bul_FtRd * 2) / (NA1_34_ver_flangia_leff_emme * UML + NA1_34_ver_flangia_leff_enne * UML)

        ' The resistance used when there are no contact forces, half of FT1Rd, since it has the
        ' same Mpl1/m term with 2 in place of 4.
        NA1_34_ver_flangia_FT12Rd = 2 * NA1_34_ver_flangia_MplRd(1) / (NA1_34_ver_flangia_leff_emme * UML)
    End Sub

    ''' <summary>
    ''' Classifies the pattern chosen for a mode, using the index recorded by the leff-minimum
    ''' routines, so it is only meaningful after NA1_50_ver_flangia_principale has run.
    ''' </summary>
    Public Function NA1_50_ver_flangia_leff_perc_circolare_(ByVal modo As Integer) As Integer

        'se funzione torna uno allora in modo attivo >2 se torna 0 =1

        If NA1_31_nerv_num = 0 Then ' nessuna nervatura

            ' Without stiffeners, indices 2 to 5 give 1 and indices 0, 1, 6 and 7 give 0. Any
            ' other value also gives 0.
            If NA1_34_ver_flangia_leff_punmin(modo) = 0 Then

                NA1_50_ver_flangia_leff_perc_circolare_ = 0

            ElseIf NA1_34_ver_flangia_leff_punmin(modo) = 1 Then

                NA1_50_ver_flangia_leff_perc_circolare_ = 0

            ElseIf NA1_34_ver_flangia_leff_punmin(modo) = 2 Then

                NA1_50_ver_flangia_leff_perc_circolare_ = 1

            ElseIf NA1_34_ver_flangia_leff_punmin(modo) = 3 Then

                NA1_50_ver_flangia_leff_perc_circolare_ = 1

            ElseIf NA1_34_ver_flangia_leff_punmin(modo) = 4 Then

                NA1_50_ver_flangia_leff_perc_circolare_ = 1

            ElseIf NA1_34_ver_flangia_leff_punmin(modo) = 5 Then

                NA1_50_ver_flangia_leff_perc_circolare_ = 1

            ElseIf NA1_34_ver_flangia_leff_punmin(modo) = 6 Then

                NA1_50_ver_flangia_leff_perc_circolare_ = 0

            Else

                NA1_50_ver_flangia_leff_perc_circolare_ = 0

            End If

        Else

            ' With stiffeners, any index other than 0 or 1 gives 1.
            If NA1_34_ver_flangia_leff_punmin(modo) = 0 Or NA1_34_ver_flangia_leff_punmin(modo) = 1 Then

                NA1_50_ver_flangia_leff_perc_circolare_ = 0

            Else

                NA1_50_ver_flangia_leff_perc_circolare_ = 1

            End If

        End If

    End Function

    ''' <summary>
    ''' Only a flag value of exactly 1 counts as contact here. When FT1Rd equals FT2Rd, mode 2 is
    ''' returned.
    ''' </summary>
    Public Function NA1_50_ver_flangia_leff_modo_prevalente_() As Integer
        'funziona per una fila e con flangia primavera "dentro il profilo"

        If NA1_31_flan_forze_contatto = 1 Then 'ci sono forze di contatto

            If NA1_34_ver_flangia_FT1Rd < NA1_34_ver_flangia_FT2Rd Then

                NA1_50_ver_flangia_leff_modo_prevalente_ = 1

            Else

                NA1_50_ver_flangia_leff_modo_prevalente_ = 2

            End If

        Else 'non ci sono forze di contatto

            ' Without contact forces, mode 1 is reported, which matches FT12Rd being built from
            ' Mpl1.
            NA1_50_ver_flangia_leff_modo_prevalente_ = 1

        End If

    End Function

    ''' <summary>
    ''' Fills the flange geometry globals m, e0, n and p, then the leff_val table of candidate
    ''' effective lengths, all in unscaled units. Without stiffeners, indices 0 to 7 are set. With
    ''' stiffeners, only 0 to 3 are set and 0 and 1 use the chart factor alpha.
    ''' </summary>
    Public Sub NA1_50_ver_flangia_leff_calc()

        Dim beff As Double
        Dim oAlfa As NA1_20_alfa_flangia
        beff = NA1_31_bul_e1
        oAlfa = New NA1_20_alfa_flangia

        ' At a beam end the outer bolt distance NA1_31_bul_e1 limits beff. Otherwise a fixed 1000
        ' is used, which in practice keeps the beff patterns from governing the minimum.
        If NA1_31_flan_fine_trave = 1 Then

            beff = NA1_31_bul_e1

        Else

            beff = 1000

        End If


        ' m runs from the first bolt coordinate to the web face minus the root radius: Y(0) minus
        ' half of trv.a minus trv.R.
        NA1_34_ver_flangia_leff_emme = (NA1_50_coord_bul_Y_(0) - NA1_32_trv.a / 2 - NA1_32_trv.R)
        NA1_34_ver_flangia_leff_e0 = (NA1_32_trv.b / 2 - NA1_50_coord_bul_Y_(0))
        ' n is the smaller of the edge distance e0 and NA1_31_bul_e2.
        NA1_34_ver_flangia_leff_enne = Math.Min(NA1_34_ver_flangia_leff_e0, NA1_31_bul_e2)
        ' The bolt pitch is taken as twice the Z coordinate of bolt 1.
        NA1_34_ver_flangia_leff_p = 2 * NA1_50_coord_bul_Z_(1)

        ' Entries 2 and 3 contain pi*m and are common to both branches.
        NA1_34_ver_flangia_leff_val(2) = 2 * Math.PI * NA1_34_ver_flangia_leff_emme
        NA1_34_ver_flangia_leff_val(3) = Math.PI * NA1_34_ver_flangia_leff_emme + 2 * beff

        If NA1_31_nerv_num = 0 Then ' nessuna nervatura


            ' Example with m=30, e0=20, p=80 and beff=1000: val0=145, val1=1072.5, val2=188.5,
            ' val3=2094.2, val4=174.2, val5=2080, val6=112.5 and val7=1040. Both modes then pick
            ' index 6 (112.5).
            NA1_34_ver_flangia_leff_val(0) = 4 * NA1_34_ver_flangia_leff_emme + 1.25 * NA1_34_ver_flangia_leff_e0
            NA1_34_ver_flangia_leff_val(1) = 2 * NA1_34_ver_flangia_leff_emme + 0.625 * NA1_34_ver_flangia_leff_e0 + beff
            NA1_34_ver_flangia_leff_val(4) = Math.PI * NA1_34_ver_flangia_leff_emme + NA1_34_ver_flangia_leff_p
            NA1_34_ver_flangia_leff_val(5) = 2 * beff + NA1_34_ver_flangia_leff_p
            NA1_34_ver_flangia_leff_val(6) = 2 * NA1_34_ver_flangia_leff_emme + 0.625 * NA1_34_ver_flangia_leff_e0 + 0.5 * NA1_34_ver_flangia_leff_p
            NA1_34_ver_flangia_leff_val(7) = beff + 0.5 * NA1_34_ver_flangia_leff_p

        Else ' una nervatura

            If NA1_31_nerv_num = 1 Then

                ' With one stiffener, m2 is the distance from bolt 1 to the stiffener face, the
                ' stiffener being centred on Z=0.
                NA1_34_ver_flangia_leff_emm2 = (NA1_50_coord_bul_Z_(1) - NA1_31_nerv_spe / 2)
            Else

                ' With more than one stiffener, m2 is measured to the near face of the stiffener at
                ' NA1_50_faz_Z_(). That value is unscaled, like the bolt coordinates.
                NA1_34_ver_flangia_leff_emm2 = (NA1_50_coord_bul_Z_(1) - (NA1_50_faz_Z_() + NA1_31_nerv_spe / 2))

            End If


            ' Example: m=30, e0=20 and m2=25 give lambda1=0.6 and lambda2=0.5. These two ratios
            ' are what the alpha chart lookup takes.
            NA1_34_ver_flangia_leff_lambda1 = NA1_34_ver_flangia_leff_emme / (NA1_34_ver_flangia_leff_emme + NA1_34_ver_flangia_leff_e0)
            NA1_34_ver_flangia_leff_lambda2 = NA1_34_ver_flangia_leff_emm2 / (NA1_34_ver_flangia_leff_emme + NA1_34_ver_flangia_leff_e0)

            NA1_34_ver_flangia_leff_alfa = oAlfa.alfa_da_abaco_(NA1_34_ver_flangia_leff_lambda2, NA1_34_ver_flangia_leff_lambda1)

            ' Entries 0 and 1 become alpha*m, and beff plus alpha*m, replacing the unstiffened
            ' expressions.
            NA1_34_ver_flangia_leff_val(0) = NA1_34_ver_flangia_leff_alfa * NA1_34_ver_flangia_leff_emme
            NA1_34_ver_flangia_leff_val(1) = beff + NA1_34_ver_flangia_leff_alfa * NA1_34_ver_flangia_leff_emme

        End If

    End Sub

    ''' <summary>
    ''' Returns 1 whenever there is exactly one stiffener. Otherwise it returns 1 only when the
    ''' governing index for the mode is 3 or lower.
    ''' </summary>
    Public Function NA1_50_ver_flangia_leff_fila_individuale_(ByVal modo As Integer) As Integer
        'funziona per una fila!

        If NA1_31_nerv_num = 1 Then 'ed emme 2 non considerata

            NA1_50_ver_flangia_leff_fila_individuale_ = 1

        Else

            If NA1_34_ver_flangia_leff_punmin(modo) <= 3 Then ' first bolt row = to the bolt row for two longitudinal plates

                NA1_50_ver_flangia_leff_fila_individuale_ = 1

            Else

                NA1_50_ver_flangia_leff_fila_individuale_ = 0

            End If

        End If
    End Function
    ''' <summary>
    ''' Here any flag value other than 0 counts as contact. NA1_50_ver_flangia_leff_modo_prevalente_
    ''' counts only 1, so the two functions agree only for flag values 0 and 1.
    ''' </summary>
    Public Function NA1_50_ver_flangia_FTRd_prevalente_() As Double

        If NA1_31_flan_forze_contatto = 0 Then ' non ci sono forze di contatto

            NA1_50_ver_flangia_FTRd_prevalente_ = NA1_34_ver_flangia_FT12Rd

        Else

            ' With contact forces, the weaker of modes 1 and 2 governs.
            NA1_50_ver_flangia_FTRd_prevalente_ = Math.Min(NA1_34_ver_flangia_FT1Rd, NA1_34_ver_flangia_FT2Rd)

        End If

    End Function

    ''' <summary>
    ''' Scans leff_val in index order and keeps the smallest entry, recording its index in
    ''' punmin(modo). The strict &gt; means that on a tie the lower index wins.
    ''' </summary>
    Public Sub NA1_50_ver_flangia_no_nerv_leff_min_(ByVal modo As Integer, ByRef leff_min As Double)

        ' Mode 1 considers all eight patterns, indices 0 to 7.
        If modo = 1 Then

            leff_min = NA1_34_ver_flangia_leff_val(0)
            NA1_34_ver_flangia_leff_punmin(1) = 0

            If leff_min > NA1_34_ver_flangia_leff_val(1) Then
                leff_min = NA1_34_ver_flangia_leff_val(1)
                NA1_34_ver_flangia_leff_punmin(1) = 1
            End If
            If leff_min > NA1_34_ver_flangia_leff_val(2) Then
                leff_min = NA1_34_ver_flangia_leff_val(2)
                NA1_34_ver_flangia_leff_punmin(1) = 2
            End If
            If leff_min > NA1_34_ver_flangia_leff_val(3) Then
                leff_min = NA1_34_ver_flangia_leff_val(3)
                NA1_34_ver_flangia_leff_punmin(1) = 3
            End If
            If leff_min > NA1_34_ver_flangia_leff_val(4) Then
                leff_min = NA1_34_ver_flangia_leff_val(4)
                NA1_34_ver_flangia_leff_punmin(1) = 4
            End If
            If leff_min > NA1_34_ver_flangia_leff_val(5) Then
                leff_min = NA1_34_ver_flangia_leff_val(5)
                NA1_34_ver_flangia_leff_punmin(1) = 5
            End If
            If leff_min > NA1_34_ver_flangia_leff_val(6) Then
                leff_min = NA1_34_ver_flangia_leff_val(6)
                NA1_34_ver_flangia_leff_punmin(1) = 6
            End If
            If leff_min > NA1_34_ver_flangia_leff_val(7) Then
                leff_min = NA1_34_ver_flangia_leff_val(7)
                NA1_34_ver_flangia_leff_punmin(1) = 7
            End If

        Else

            ' Mode 2 considers only indices 0, 1, 6 and 7, the entries without a pi*m term.
            leff_min = NA1_34_ver_flangia_leff_val(0)
            NA1_34_ver_flangia_leff_punmin(2) = 0
            If leff_min > NA1_34_ver_flangia_leff_val(1) Then
                leff_min = NA1_34_ver_flangia_leff_val(1)
                NA1_34_ver_flangia_leff_punmin(2) = 1
            End If

            If leff_min > NA1_34_ver_flangia_leff_val(6) Then
                leff_min = NA1_34_ver_flangia_leff_val(6)
                NA1_34_ver_flangia_leff_punmin(2) = 6
            End If
            If leff_min > NA1_34_ver_flangia_leff_val(7) Then
                leff_min = NA1_34_ver_flangia_leff_val(7)
                NA1_34_ver_flangia_leff_punmin(2) = 7
            End If

        End If

        ' Only the returned value is scaled. The leff_val table stays unscaled.
        leff_min = leff_min * UML

    End Sub


    ''' <summary>
    ''' Same scan as the unstiffened version, but over the entries that the stiffened branch of
    ''' leff_calc fills: 0 to 3 for mode 1 and 0 to 1 for mode 2.
    ''' </summary>
    Public Sub NA1_50_ver_flangia_nerv_leff_min_(ByVal modo As Integer, ByRef leff_min As Double)
        'NON DOVREBBE MAI PASSARE DI QUI

        If modo = 1 Then

            leff_min = NA1_34_ver_flangia_leff_val(0)
            NA1_34_ver_flangia_leff_punmin(1) = 0

            If leff_min > NA1_34_ver_flangia_leff_val(1) Then
                leff_min = NA1_34_ver_flangia_leff_val(1)
                NA1_34_ver_flangia_leff_punmin(1) = 1
            End If
            If leff_min > NA1_34_ver_flangia_leff_val(2) Then
                leff_min = NA1_34_ver_flangia_leff_val(2)
                NA1_34_ver_flangia_leff_punmin(1) = 2
            End If
            If leff_min > NA1_34_ver_flangia_leff_val(3) Then
                leff_min = NA1_34_ver_flangia_leff_val(3)
                NA1_34_ver_flangia_leff_punmin(1) = 3
            End If

        Else

            leff_min = NA1_34_ver_flangia_leff_val(0)
            NA1_34_ver_flangia_leff_punmin(2) = 0

            If leff_min > NA1_34_ver_flangia_leff_val(1) Then
                leff_min = NA1_34_ver_flangia_leff_val(1)
                NA1_34_ver_flangia_leff_punmin(2) = 1
            End If

        End If

        ' The returned length is scaled by UML, as in the unstiffened routine.
        leff_min = leff_min * UML

    End Sub


    ''' <summary>
    ''' Splits each load case into two forces, N/2 plus or minus MomY/Teff. It keeps the smallest
    ''' (compression) and the largest (tension) across cases, with the index of the case that gave
    ''' each, then computes the web resistances into the NA1_34_ver_anima_* globals.
    ''' </summary>
    Public Sub NA1_50_ver_anima_no_nervature(ByRef ritorno As Integer)
        '2 per solette

        Dim ies As Integer
        Dim Ned1 As Double
        Dim Ned2 As Double
        Dim Nedmax As Double
        Dim Nedmin As Double
        Dim Teff As Double

        ' Teff is twice the distance from the centre to the mid-plane of a gusset, with the gusset
        ' set back by NA1_31_faz_rientr from the edge of arc.b.
        Dim hw As Double = NA1_31_faz_spe * UML

        ' metodo di default
        Teff = 2 * (NA1_32_arc.b * UML / 2 - hw / 2 - NA1_31_faz_rientr * UML)

        ' Set before the loop. If NA1_32_sol(0).Numero is zero, no case is scanned and the design
        ' forces keep their previous values.
        ritorno = 1

        For ies = 0 To NA1_32_sol(0).Numero - 1

            ' Example: Nr=10, MomY=4 and Teff=2 give Ned1=7 and Ned2=3.
            Ned1 = NA1_32_sol(0).Nr(ies) / 2 + NA1_32_sol(0).MomY(ies) / Teff
            Ned2 = NA1_32_sol(0).Nr(ies) / 2 - NA1_32_sol(0).MomY(ies) / Teff
            Nedmin = Math.Min(Ned1, Ned2)
            Nedmax = Math.Max(Ned1, Ned2)

            ' The first case initialises both extremes. Later cases replace them only when
            ' strictly smaller or larger, so the earliest case wins a tie.
            If ies = 0 Then

                NA1_34_ver_anima_FcwEd = Nedmin
                NA1_34_ver_anima_punses_com = 0
                NA1_34_ver_anima_FtwEd = Nedmax
                NA1_34_ver_anima_punses_tra = 0

            Else

                If NA1_34_ver_anima_FcwEd > Nedmin Then

                    NA1_34_ver_anima_FcwEd = Nedmin
                    NA1_34_ver_anima_punses_com = ies

                End If

                If NA1_34_ver_anima_FtwEd < Nedmax Then

                    NA1_34_ver_anima_FtwEd = Nedmax
                    NA1_34_ver_anima_punses_tra = ies

                End If

            End If


        Next

        ' The ByRef arguments are module globals, so this call stores twc, beff, omega, lambda_p,
        ' Ro and both resistances. On return the stored lengths are back in unscaled units.
        NA1_50_ver_anima_no_nerv_FwcRd(NA1_34_ver_anima_twc, NA1_34_ver_anima_beff_com, NA1_34_ver_anima_beff_tra, NA1_34_ver_anima_omega_com, NA1_34_ver_anima_omega_tra, NA1_34_ver_anima_lambda_p, NA1_34_ver_anima_Ro, NA1_34_ver_anima_FcwcRd, NA1_34_ver_anima_FtwcRd, ritorno)

        If ritorno = 0 Then Exit Sub

    End Sub

    ''' <summary>
    ''' Computes the web thickness and the effective widths for compression and tension, all scaled
    ''' by UML. ritorno is not written.
    ''' </summary>
    Public Sub NA1_50_ver_anima_beff(ByRef twc As Double, ByRef beff_com As Double, ByRef beff_tra As Double, ByRef ritorno As Integer)

        'marzo 2007 beff corretto. prima non contava zona bed zB pmq non avevo capito bene formula eurocodice.

        twc = NA1_32_trv.a * UML

        Dim kwc As Double = 1
        Dim hw As Double = NA1_31_faz_spe * UML
        ' zB turns the weld size NA1_31_sald_lato1 into a throat by dividing by sqrt(2).
        Dim zB As Double = NA1_31_sald_lato1 / Math.Sqrt(2) * UML
        Dim ttra As Double = NA1_32_trv.e * UML
        Dim rtra As Double = NA1_32_trv.R * UML
        ' The compression width also takes the plate thickness plus the gusset setback, with the
        ' setback capped at the plate thickness.
        Dim aarc As Double = (NA1_31_pia_spe + Math.Min(NA1_31_faz_rientr, NA1_31_pia_spe)) * UML

        ' beff_tra is beff_com without aarc.
        beff_com = hw + 2 * Math.Sqrt(2) * zB + 5 * (ttra + rtra) + aarc
        beff_tra = hw + 2 * Math.Sqrt(2) * zB + 5 * (ttra + rtra)


    End Sub


    ''' <summary>
    ''' Computes the web shear reduction omega, the slenderness lambda_p, the reduction Ro and the
    ''' compression and tension resistances. It then rescales beff_com, beff_tra and twc back by
    ''' UML, but lambda_p and the resistances are computed with the scaled values.
    ''' </summary>
    Public Sub NA1_50_ver_anima_no_nerv_FwcRd(ByRef twc As Double, ByRef beff_com As Double, ByRef beff_tra As Double, ByRef omega_com As Double, ByRef omega_tra As Double, ByRef lambda_p As Double, ByRef Ro As Double, ByRef FcwcRd As Double, ByRef FtwcRd As Double, ByRef ritorno As Integer)

        NA1_50_ver_anima_beff(twc, beff_com, beff_tra, ritorno)

        If ritorno = 0 Then Exit Sub

        Dim fya As Double
        Dim Avc As Double
        Dim dww As Double

        ' The web thickness trv.a is passed to the fyk lookup.
        fya = MA1_modulo.MA4_acc_fyk_eff_(NA1_32_trv.a, -1, 0)

        'calcolo fattore riduzione per taglio dell'anima del trave
        Avc = NA1_50_pro_I_area_taglio_anima_(NA1_32_trv)

        ' omega falls as beff*twc grows relative to the web shear area Avc: a ratio of 1 gives
        ' 1/sqrt(2.3), about 0.66.
        omega_com = 1 / Math.Sqrt(1 + 1.3 * (beff_com * twc / Avc) ^ 2)
        omega_tra = 1 / Math.Sqrt(1 + 1.3 * (beff_tra * twc / Avc) ^ 2)

        'calcolo fattore snellezza relativa anima trave
        dww = (NA1_32_trv.h - 2 * (NA1_32_trv.e + NA1_32_trv.R)) * UML

        ' dww is the web depth between the root radii.
        lambda_p = 0.932 * Math.Sqrt(beff_com * dww * fya / (NA1_30_YOUNG * twc ^ 2))

        'calcolo fattore riduzione interazione taglio-flessione anima trave
        ritorno = 1

        If lambda_p <= 0.72 Then

            ' For lambda_p of 0.72 or less there is no reduction. Above that,
            ' Ro=(lambda_p-0.2)/lambda_p^2, so lambda_p=1 gives Ro=0.8.
            Ro = 1

        Else

            Ro = (lambda_p - 0.2) / lambda_p ^ 2

        End If

        'calcolo resistenza anima trave
        Dim kwc As Double = 1

        Dim FcwcRd1 As Double = omega_com * kwc * beff_com * twc * fya / MA1_modulo.MA4_gammaM0_()
        Dim FcwcRd2 As Double = omega_com * kwc * beff_com * twc * fya * Ro / MA1_modulo.MA4_gammaM1_()
        ' The compression resistance is the smaller of the gammaM0 form and the Ro-reduced gammaM1
        ' form.
        FcwcRd = Math.Min(FcwcRd1, FcwcRd2)

        FtwcRd = omega_tra * beff_tra * twc * fya / MA1_modulo.MA4_gammaM0_()

        ' These divisions hand the caller unscaled lengths. Skipping them would leave the globals
        ' in scaled units.
        beff_com = beff_com / UML
        beff_tra = beff_tra / UML
        twc = twc / UML


    End Sub

    ''' <summary>
    ''' For each load case, builds a cross-section made of a web strip plus two stiffener outstands,
    ''' then stores five normal stresses, one shear stress and an equivalent stress per case in
    ''' NA1_34_ver_ani_1ne_*.
    ''' </summary>
    Public Sub NA1_50_ver_anima_una_nervatura(ByRef ritorno As Integer)
        'portato in metri
        Dim Ay As Double
        Dim Az As Double
        Dim By As Double
        Dim Bz As Double
        Dim zG1_rid As Double
        Dim Jz_rid As Double
        Dim Jy_rid As Double
        Dim i As Integer
        Dim piu As Double
        Dim twc As Double
        Dim tnerv As Double

        Dim nerv_spe As Double = NA1_31_nerv_spe * UML
        ' pa is the outstand of each stiffener, half of trv.b minus trv.a, scaled.
        Dim pa As Double = (NA1_32_trv.b - NA1_32_trv.a) / 2 * UML

        ritorno = 1
        ' Fills the beff globals scaled and twc locally scaled. The beff globals are divided back
        ' only at the end of this routine.
        NA1_50_ver_anima_beff(twc, NA1_34_ver_anima_beff_com, NA1_34_ver_anima_beff_tra, ritorno)

        If ritorno = 0 Then Exit Sub

        ' The first moment of one stiffener outstand about the web axis, used in the shear
        ' formula.
        tnerv = nerv_spe * (pa + twc / 2) ^ 2 / 2

        For i = 0 To NA1_32_sol(0).Numero - 1

            ' Tension cases (Nr > 0) use the tension width for the web strip, and other cases use
            ' the compression width.
            If NA1_32_sol(0).Nr(i) > 0 Then
                piu = NA1_34_ver_anima_beff_tra
            Else
                piu = NA1_34_ver_anima_beff_com
            End If

            ' Jy takes the web strip about its own axis plus the two outstands moved to their
            ' centroid at pa/2+twc/2.
            Jy_rid = piu * twc ^ 3 / 12 + 2 * (nerv_spe * pa ^ 3 / 12 + nerv_spe * pa * (pa / 2 + twc / 2) ^ 2)

            ' Jz is about the axis across the strip width.
            Jz_rid = twc * piu ^ 3 / 12 + 2 * (pa * nerv_spe ^ 3 / 12)

            Ay = twc * piu + 2 * (pa * nerv_spe)

            Az = NA1_32_sol(0).Nr(i)

            By = NA1_32_sol(0).Ty(i)
            Bz = NA1_32_sol(0).MomZ(i)
            ' MomY is held in zG1_rid. Stress 0 is axial only; stresses 1 and 3 add and subtract
            ' MomY/Jz at piu/2; stresses 2 and 4 subtract and add MomZ/Jy at pa+twc/2. Shear uses
            ' Ty, and the equivalent stress combines stress 0 with shear only.
            zG1_rid = NA1_32_sol(0).MomY(i)

            'sigma1
            NA1_34_ver_ani_1ne_sigma(i, 0) = Az / Ay

            'sigma2
            NA1_34_ver_ani_1ne_sigma(i, 1) = Az / Ay + zG1_rid / Jz_rid * (piu / 2)
            'sigma3
            NA1_34_ver_ani_1ne_sigma(i, 2) = Az / Ay - Bz / Jy_rid * (pa + twc / 2)
            'sigma4
            NA1_34_ver_ani_1ne_sigma(i, 3) = Az / Ay - zG1_rid / Jz_rid * (piu / 2)
            'sigma5
            NA1_34_ver_ani_1ne_sigma(i, 4) = Az / Ay + Bz / Jy_rid * (pa + twc / 2)


            'tau
            NA1_34_ver_ani_1ne_tau(i) = By * tnerv / (Jy_rid * nerv_spe)

            'sigmaid
            NA1_34_ver_ani_1ne_sigid(i) = Math.Sqrt(NA1_34_ver_ani_1ne_sigma(i, 0) ^ 2 + 3 * NA1_34_ver_ani_1ne_tau(i) ^ 2)

        Next i

        ' The globals return to unscaled units, while the stress tables stay in scaled units.
        NA1_34_ver_anima_beff_tra /= UML
        NA1_34_ver_anima_beff_com /= UML

    End Sub

    ''' <summary>
    ''' Node 0 gives the equivalent stress. Nodes 1 to 4 give the absolute normal stress, since no
    ''' shear is stored at those nodes.
    ''' </summary>
    Public Function NA1_50_ver_ani_1ne_sigid_(ByVal punses As Integer, ByVal punnod As Integer) As Double

        If punnod = 0 Then

            NA1_50_ver_ani_1ne_sigid_ = NA1_34_ver_ani_1ne_sigid(punses)

        Else

            NA1_50_ver_ani_1ne_sigid_ = Math.Abs(NA1_34_ver_ani_1ne_sigma(punses, punnod))

        End If

    End Function

    Public Function NA1_50_ver_ani_1ne_tau_(ByVal punses As Integer, ByVal punnod As Integer) As Double

        If punnod = 0 Then

            NA1_50_ver_ani_1ne_tau_ = NA1_34_ver_ani_1ne_tau(punses)

        Else

            ' Shear is stored only for node 0, so every other node reads zero.
            NA1_50_ver_ani_1ne_tau_ = 0

        End If

    End Function

    Public Function NA1_50_ver_ani_1ne_fs_(ByVal punses As Integer, ByVal punnod As Integer) As Double

        ' The smaller of NA1_31_nerv_spe and trv.a is passed to the fyk lookup, so the strength
        ' follows the thinner of the two.
        Dim fyae As Double = Math.Min(NA1_31_nerv_spe, NA1_32_trv.a)

        NA1_50_ver_ani_1ne_fs_ = NA1_50_fs_(MA1_modulo.MA4_acc_fyk_eff_(fyae, -1, 0) / MA1_modulo.MA4_gammaM0_(), NA1_50_ver_ani_1ne_sigid_(punses, punnod))

    End Function

    ''' <summary>
    ''' Returns "SI" or "NO". messaggio is reset on every call, so it ends up either empty or " 11".
    ''' </summary>
    Public Function NA1_50_ver_ani_1ne_controllo_(ByVal punses As Integer, ByVal punnod As Integer, Optional ByRef messaggio As String = "") As String


        NA1_50_ver_ani_1ne_controllo_ = "SI"

        messaggio = ""

        ' The tolerance of 1e-7 lets a ratio just below 1 from rounding still pass.
        If NA1_50_ver_ani_1ne_fs_(punses, punnod) < 1 - 0.0000001 Then 'la verifica si considera non soddisfatta

            ' Raising flag 11 is cumulative: this routine sets it but never clears it.
            NA1_34_ver_msg_attivo(11) = 1

            messaggio = messaggio & " 11"

            NA1_50_ver_ani_1ne_controllo_ = "NO"

        End If

    End Function


    Public Sub NA1_50_ver_ani_1ne_sigma_max(ByRef punsol As Integer, ByRef punbul As Integer)

        Dim ies As Integer
        Dim inod As Integer
        ' Starting at -1 makes the first entry always win. If there are no cases, punsol and
        ' punbul keep what the caller passed.
        Dim max As Double = -1

        For ies = 0 To NA1_32_sol(0).Numero - 1

            For inod = 0 To 4

                ' The strict < keeps the earliest case and node on ties.
                If max < Math.Abs(NA1_34_ver_ani_1ne_sigma(ies, inod)) Then

                    max = Math.Abs(NA1_34_ver_ani_1ne_sigma(ies, inod))
                    punsol = ies
                    punbul = inod

                End If

            Next inod

        Next ies

    End Sub

    Public Sub NA1_50_ver_ani_1ne_sigide_max(ByRef punsol As Integer, ByRef punbul As Integer)

        Dim ies As Integer
        Dim inod As Integer
        Dim max As Double = -1

        For ies = 0 To NA1_32_sol(0).Numero - 1

            For inod = 0 To 4

                ' Compares through the accessor, so node 0 uses the equivalent stress and nodes 1
                ' to 4 use the absolute normal stress.
                If max < NA1_50_ver_ani_1ne_sigid_(ies, inod) Then

                    max = NA1_50_ver_ani_1ne_sigid_(ies, inod)
                    punsol = ies
                    punbul = inod

                End If

            Next inod

        Next ies

    End Sub

    Public Sub NA1_50_ver_ani_1ne_ttau_max(ByRef punsol As Integer, ByRef punbul As Integer)

        Dim ies As Integer
        Dim inod As Integer
        Dim max As Double = -1

        For ies = 0 To NA1_32_sol(0).Numero - 1

            For inod = 0 To 4

                ' Only node 0 has nonzero shear, so punbul can only end at 0, or at node 1 when
                ' all shears are zero.
                If max < Math.Abs(NA1_50_ver_ani_1ne_tau_(ies, inod)) Then

                    max = Math.Abs(NA1_50_ver_ani_1ne_tau_(ies, inod))
                    punsol = ies
                    punbul = inod

                End If

            Next inod

        Next ies

    End Sub


    ''' <summary>
    ''' Sets the weld reference at the plate face, then for each case splits the forces between two
    ''' gussets spaced 2*Z1 apart. It fills six normal, shear and equivalent stresses per case:
    ''' columns 0, 3 and 4 for one gusset and 1, 2 and 5 for the other.
    ''' </summary>
    Public Sub NA1_50_ver_fazzoletti(ByRef ritorno As Integer)
        'passato a metri

        Dim ies As Integer
        Dim Nfaz As Double
        Dim Ty As Double
        Dim Tz As Double
        Dim Tau As Double
        Dim mom_refY As Double
        Dim NodY1_sol_sist_maxG(2) As Double
        Dim NodZ1_sol_sist_maxG(2) As Double
        Dim i As Integer
        Dim Af As Double
        Dim Jyf As Double
        Dim Jzf As Double
        Dim Baf As Double
        Dim Bat As Double
        Dim Z1 As Double
        Dim lunp As Double
        Dim spef As Double

        ritorno = 1

        NA1_32_rif_sald_arcareccio.SR33_imposta_A0(0, 0, 0) 'soletta con pavimento

        ' The origin sits at the plate thickness, the same reference used by
        ' NA1_50_ver_saldature_piastra.
        mom_refY = -NA1_31_pia_spe * UML
        NA1_32_rif_sald_arcareccio.SR33_imposta_Xo1_diretto(mom_refY, 0, 0)


        lunp = NA1_31_faz_lung * UML
        spef = NA1_31_faz_spe * UML

        ' Each gusset is a solid rectangle of length lunp and thickness spef. Jzf is about the
        ' strong axis and Jyf about the weak axis.
        Af = lunp * spef
        ' NA1_50_faz_Z_ returns unscaled, so it is scaled here. It must be nonzero, because the
        ' moment split divides by it.
        Z1 = NA1_50_faz_Z_() * UML

        Jzf = spef * lunp ^ 3 / 12
        Jyf = lunp * spef ^ 3 / 12

        ' Baf and Bat are the first moments of half the rectangle about the strong and weak axes,
        ' used in the shear flow formula.
        Baf = spef * (lunp / 2) * (lunp / 4)
        Bat = lunp * (spef / 2) * (spef / 4)


        For ies = 0 To NA1_32_sol(0).Numero - 1

            ' Fills the two three-element arrays for this case, which are then split between the
            ' gussets.
            NA1_50_sol_sistema_saldature_lato_arcareccio(ies, NodY1_sol_sist_maxG, NodZ1_sol_sist_maxG)

            'sigma1
            Nfaz = NodY1_sol_sist_maxG(0) / 2 + NodZ1_sol_sist_maxG(1) / (Z1 * 2)
            ' The first gusset takes half the first force plus the moment over the lever arm 2*Z1.
            ' Its in-plane shear does the opposite with the other pair of components.
            Tau = NodY1_sol_sist_maxG(1) / 2 - NodZ1_sol_sist_maxG(0) / (Z1 * 2)
            Ty = NodY1_sol_sist_maxG(2) / 2
            Tz = NodZ1_sol_sist_maxG(2) / 2

            ' Columns 0 and 3 are the gusset ends, where Tz bending adds to or subtracts from the
            ' axial stress. Column 4 is the centre, with axial stress only.
            NA1_34_ver_faz_sigma(ies, 0) = Nfaz / Af - Tz / Jzf * (lunp / 2)
            NA1_34_ver_faz_sigma(ies, 3) = Nfaz / Af + Tz / Jzf * (lunp / 2)
            NA1_34_ver_faz_sigma(ies, 4) = Nfaz / Af

            'tau66
            NA1_34_ver_faz_tau(ies, 0) = Ty * Bat / (Jyf * lunp)
            ' The ends carry only the Ty shear, while the centre combines the Ty and Tau shears by
            ' their square root of sums of squares.
            NA1_34_ver_faz_tau(ies, 3) = NA1_34_ver_faz_tau(ies, 0)
            NA1_34_ver_faz_tau(ies, 4) = Math.Sqrt(NA1_34_ver_faz_tau(ies, 0) ^ 2 + (Tau * Baf / (Jzf * spef)) ^ 2)

            'sigma2
            Nfaz = NodY1_sol_sist_maxG(0) / 2 - NodZ1_sol_sist_maxG(1) / (Z1 * 2)
            ' The second gusset uses the opposite signs for the moment terms.
            Tau = NodY1_sol_sist_maxG(1) / 2 + NodZ1_sol_sist_maxG(0) / (Z1 * 2)
            Ty = NodY1_sol_sist_maxG(2) / 2
            Tz = NodZ1_sol_sist_maxG(2) / 2

            NA1_34_ver_faz_sigma(ies, 1) = Nfaz / Af - Tz / Jzf * (lunp / 2)
            NA1_34_ver_faz_sigma(ies, 2) = Nfaz / Af + Tz / Jzf * (lunp / 2)
            NA1_34_ver_faz_sigma(ies, 5) = Nfaz / Af

            'tau77
            NA1_34_ver_faz_tau(ies, 1) = Ty * Bat / (Jyf * lunp)
            NA1_34_ver_faz_tau(ies, 2) = NA1_34_ver_faz_tau(ies, 1)
            NA1_34_ver_faz_tau(ies, 5) = Math.Sqrt(NA1_34_ver_faz_tau(ies, 1) ^ 2 + (Tau * Baf / (Jzf * spef)) ^ 2)

            ' The equivalent stress for each node is sqrt(sigma^2 + 3*tau^2).
            For i = 0 To 5

                'sigmaid
                NA1_34_ver_faz_sigid(ies, i) = Math.Sqrt(NA1_34_ver_faz_sigma(ies, i) ^ 2 + 3 * NA1_34_ver_faz_tau(ies, i) ^ 2)

            Next

        Next ies


    End Sub

    Public Function NA1_50_faz_Z_() As Double
        'forse non serve ritorna metri

        Dim Z1 As Double

        ' The distance from the centre to the gusset mid-plane, with the same expression as in
        ' Teff but without UML, so callers scale it themselves.
        Z1 = (NA1_32_arc.b / 2 - NA1_31_faz_spe / 2 - NA1_31_faz_rientr)

        NA1_50_faz_Z_ = Z1


    End Function

    Public Function NA1_50_faz_altminima_() As Double

        'ritorna in metri

        Dim hmin As Double

        ' Example: faz_alt=100, faz_lung=50 and a 45-degree inclination give a minimum height of
        ' 50. No UML factor is applied.
        hmin = (NA1_31_faz_alt - NA1_31_faz_lung * Math.Tan(VarBan.VarieBanali.angoloDaGradiARad_(NA1_31_faz_incl)))

        NA1_50_faz_altminima_ = hmin

    End Function


    Public Function NA1_50_faz_altmedia_() As Double
        'ritorna in metri

        Dim hmedia As Double

        ' With the same example, the mean height is 75, because only half the drop is subtracted.
        hmedia = (NA1_31_faz_alt - NA1_31_faz_lung * Math.Tan(VarBan.VarieBanali.angoloDaGradiARad_(NA1_31_faz_incl)) / 2)

        NA1_50_faz_altmedia_ = hmedia

    End Function

    Public Function NA1_50_ver_faz_fs_(ByVal punses As Integer, ByVal punnod As Integer) As Double

        ' The gusset thickness NA1_31_faz_spe is passed to the fyk lookup, and the stored
        ' equivalent stress for any of the six nodes is compared against the design strength.
        NA1_50_ver_faz_fs_ = NA1_50_fs_(MA1_modulo.MA4_acc_fyk_eff_(NA1_31_faz_spe, -1, 0) / MA1_modulo.MA4_gammaM0_(), NA1_34_ver_faz_sigid(punses, punnod))

    End Function

    Public Function NA1_50_ver_faz_controllo_(ByVal punses As Integer, ByVal punnod As Integer, Optional ByRef messaggio As String = "") As String


        NA1_50_ver_faz_controllo_ = "SI"

        messaggio = ""

        ' Flag 8 is set and the function returns "NO" under the same 1e-7 tolerance used for the
        ' stiffener check.
        If NA1_50_ver_faz_fs_(punses, punnod) < 1 - 0.0000001 Then

            NA1_34_ver_msg_attivo(8) = 1

            messaggio = messaggio & " 8"

            NA1_50_ver_faz_controllo_ = "NO"

        End If

    End Function


    Public Sub NA1_50_ver_faz_sigid_max(ByRef punsol As Integer, ByRef punbul As Integer)

        Dim ies As Integer
        Dim inod As Integer
        ' Scans all six gusset nodes. Starting at -1 and using the strict < keeps the earliest
        ' maximum, and punsol and punbul are left as passed when there are no cases.
        Dim max As Double = -1

        For ies = 0 To NA1_32_sol(0).Numero - 1

            For inod = 0 To 5

                If max < NA1_34_ver_faz_sigid(ies, inod) Then

                    max = NA1_34_ver_faz_sigid(ies, inod)
                    punsol = ies
                    punbul = inod

                End If

            Next inod

        Next ies

    End Sub

    Public Sub NA1_50_ver_faz_tau_max(ByRef punsol As Integer, ByRef punbul As Integer)

        Dim ies As Integer
        Dim inod As Integer
        Dim max As Double = -1

        For ies = 0 To NA1_32_sol(0).Numero - 1

            For inod = 0 To 5

                ' Absolute values are compared, so the sign of the shear does not affect which
                ' node is chosen.
                If max < Math.Abs(NA1_34_ver_faz_tau(ies, inod)) Then

                    max = Math.Abs(NA1_34_ver_faz_tau(ies, inod))
                    punsol = ies
                    punbul = inod

                End If

            Next inod

        Next ies

    End Sub


    Public Sub NA1_50_ver_faz_sigma_max(ByRef punsol As Integer, ByRef punbul As Integer)

        Dim ies As Integer
        Dim inod As Integer
        Dim max As Double = -1

        For ies = 0 To NA1_32_sol(0).Numero - 1

            For inod = 0 To 5

                ' Absolute values are compared, so a large compression can be chosen over a
                ' smaller tension.
                If max < Math.Abs(NA1_34_ver_faz_sigma(ies, inod)) Then

                    max = Math.Abs(NA1_34_ver_faz_sigma(ies, inod))
                    punsol = ies
                    punbul = inod

                End If

            Next inod

        Next ies

    End Sub

    ''' <summary>
    ''' Sets the weld reference with zero angles and the origin at the plate thickness, then runs
    ''' the shared weld check with mode 0 and the scaled gusset length.
    ''' </summary>
    Public Sub NA1_50_ver_saldature_piastra(ByRef ritorno As Integer) 'passato metri

        Dim x1 As Double

        ritorno = 1

        ' The reference object is shared with the gusset check, so its settings must be in place
        ' before NA1_50_ver_saldature_nucleo is called.
        NA1_32_rif_sald_arcareccio.SR33_imposta_A0(0, 0, 0) 'soletta con pavimento

        'attenzione utilizzi stessa funzione in arcareccio decima coord rif solda delle piggy dipende da questa com allora

        x1 = -NA1_31_pia_spe * UML 'mi da valore all'altezza di attacco arcareccio...nn e' in asse!!!!
        NA1_32_rif_sald_arcareccio.SR33_imposta_Xo1_diretto(x1, 0, 0)


        NA1_50_ver_saldature_nucleo(0, NA1_31_faz_lung * UML)


    End Sub


    Public Sub NA1_50_ver_saldature_arcareccio(ByRef ritorno As Integer) 'passato metri

        Dim x1 As Double
        Dim haccg As Double

        ritorno = 1

        ' Here the reference is rotated by the gusset inclination, unlike the plate weld.
        NA1_32_rif_sald_arcareccio.SR33_imposta_A0(NA1_31_faz_incl, 0, 0) 'soletta con pavimento

        ' The origin is moved down by the plate thickness plus the gusset height at mid-length,
        ' the same expression NA1_50_faz_altmedia_ computes.
        x1 = -(NA1_31_pia_spe + NA1_31_faz_alt - NA1_31_faz_lung / 2 * Math.Tan(NA1_31_faz_incl * Math.PI / 180)) * UML

        NA1_32_rif_sald_arcareccio.SR33_imposta_Xo1_diretto(x1, 0, 0)

        ' The weld length is the sloped gusset length, faz_lung/cos(incl): at 60 degrees it is
        ' twice faz_lung.
        haccg = NA1_31_faz_lung / Math.Cos(NA1_31_faz_incl * Math.PI / 180) * UML

        NA1_50_ver_saldature_nucleo(1, haccg)


    End Sub


End Module
