' Sets a large set of module-level Double fields to 1.0 in one procedure. These fields are shared
' state of the module, so the values stay for all later code that reads them until something
' assigns them again. Running the procedure replaces whatever the fields held before. Any non-unit
' values therefore have to be assigned after it runs, or they are lost.
Partial Module Module1_mur























    ''' <summary>
    ''' Takes no input and returns nothing. No assignment depends on another, so their order does
    ''' not matter, and calling it twice leaves the same state as calling it once. The # type
    ''' character makes each literal a Double, so 1.0# is exactly one with no conversion on
    ''' assignment.
    ''' </summary>
    Public Sub valori_unitari_parametriEC()

        ' The names g1, g2, q and qt appear with the equ, A1 and A2 prefixes and a trailing f. The
        ' same twelve names come back in the block below with a trailing s, which gives
        ' twenty-four fields in all.
        NOR_EC_equ_g1f = 1.0#
        NOR_EC_equ_g2f = 1.0#
        NOR_EC_equ_qf = 1.0#
        NOR_EC_equ_qtf = 1.0#

        NOR_EC_A1_g1f = 1.0#
        NOR_EC_A1_g2f = 1.0#
        NOR_EC_A1_qf = 1.0#
        NOR_EC_A1_qtf = 1.0#


        NOR_EC_A2_g1f = 1.0#
        NOR_EC_A2_g2f = 1.0#
        NOR_EC_A2_qf = 1.0#
        NOR_EC_A2_qtf = 1.0#


        NOR_EC_equ_g1s = 1.0#
        NOR_EC_equ_g2s = 1.0#
        NOR_EC_equ_qs = 1.0#
        NOR_EC_equ_qts = 1.0#

        NOR_EC_A1_g1s = 1.0#
        NOR_EC_A1_g2s = 1.0#
        NOR_EC_A1_qs = 1.0#
        NOR_EC_A1_qts = 1.0#


        NOR_EC_A2_g1s = 1.0#
        NOR_EC_A2_g2s = 1.0#
        NOR_EC_A2_qs = 1.0#
        NOR_EC_A2_qts = 1.0#


        ' The quantities c, phi, su and k0 are each set for the equ, M1 and M2 groups, twelve
        ' fields in all.
        NOR_EC_equ_c = 1.0#
        NOR_EC_equ_phi = 1.0#
        NOR_EC_equ_su = 1.0#
        NOR_EC_equ_k0 = 1.0#

        NOR_EC_M1_c = 1.0#
        NOR_EC_M1_phi = 1.0#
        NOR_EC_M1_su = 1.0#
        NOR_EC_M1_k0 = 1.0#

        NOR_EC_M2_c = 1.0#
        NOR_EC_M2_phi = 1.0#
        NOR_EC_M2_su = 1.0#
        NOR_EC_M2_k0 = 1.0#

        ' The cap field exists only for R1 to R3.
        NOR_EC_R1_cap = 1.0#
        NOR_EC_R2_cap = 1.0#
        NOR_EC_R3_cap = 1.0#


        ' sco, rta and sg stop at R3, while apr and ape also have an R4 field.
        NOR_EC_R1_sco = 1.0#
        NOR_EC_R2_sco = 1.0#
        NOR_EC_R3_sco = 1.0#
        NOR_EC_R1_rta = 1.0#
        NOR_EC_R2_rta = 1.0#
        NOR_EC_R3_rta = 1.0#
        NOR_EC_R1_apr = 1.0#
        NOR_EC_R2_apr = 1.0#
        NOR_EC_R3_apr = 1.0#
        NOR_EC_R4_apr = 1.0#
        NOR_EC_R1_ape = 1.0#
        NOR_EC_R2_ape = 1.0#
        NOR_EC_R3_ape = 1.0#
        NOR_EC_R4_ape = 1.0#
        NOR_EC_R1_sg = 1.0#
        NOR_EC_R2_sg = 1.0#
        NOR_EC_R3_sg = 1.0#

        ' The pain, patr and paec families each run from R1 to R4, with one field for each of the
        ' b, sc and st suffixes, twelve fields per family.
        NOR_EC_R1_pain_b = 1.0#
        NOR_EC_R1_pain_sc = 1.0#
        NOR_EC_R1_pain_st = 1.0#


        NOR_EC_R2_pain_b = 1.0#
        NOR_EC_R2_pain_sc = 1.0#
        NOR_EC_R2_pain_st = 1.0#


        NOR_EC_R3_pain_b = 1.0#
        NOR_EC_R3_pain_sc = 1.0#
        NOR_EC_R3_pain_st = 1.0#


        NOR_EC_R4_pain_b = 1.0#
        NOR_EC_R4_pain_sc = 1.0#
        NOR_EC_R4_pain_st = 1.0#

        NOR_EC_R1_patr_b = 1.0#
        NOR_EC_R1_patr_sc = 1.0#
        NOR_EC_R1_patr_st = 1.0#


        NOR_EC_R2_patr_b = 1.0#
        NOR_EC_R2_patr_sc = 1.0#
        NOR_EC_R2_patr_st = 1.0#


        NOR_EC_R3_patr_b = 1.0#
        NOR_EC_R3_patr_sc = 1.0#
        NOR_EC_R3_patr_st = 1.0#


        NOR_EC_R4_patr_b = 1.0#
        NOR_EC_R4_patr_sc = 1.0#
        NOR_EC_R4_patr_st = 1.0#


        NOR_EC_R1_paec_b = 1.0#
        NOR_EC_R1_paec_sc = 1.0#
        NOR_EC_R1_paec_st = 1.0#


        NOR_EC_R2_paec_b = 1.0#
        NOR_EC_R2_paec_sc = 1.0#
        NOR_EC_R2_paec_st = 1.0#


        NOR_EC_R3_paec_b = 1.0#
        NOR_EC_R3_paec_sc = 1.0#
        NOR_EC_R3_paec_st = 1.0#


        NOR_EC_R4_paec_b = 1.0#
        NOR_EC_R4_paec_sc = 1.0#
        NOR_EC_R4_paec_st = 1.0#


        ' pa_tr covers R1 to R4, and the pair csi3 and csi4 is set once for pa.
        NOR_EC_R1_pa_tr = 1.0#
        NOR_EC_R2_pa_tr = 1.0#
        NOR_EC_R3_pa_tr = 1.0#
        NOR_EC_R4_pa_tr = 1.0#
        NOR_EC_csi3_pa = 1.0#
        NOR_EC_csi4_pa = 1.0#

        ' The csi3 and csi4 pair is repeated for a1 through a5, ten fields in all.
        NOR_EC_csi3_a1 = 1.0#
        NOR_EC_csi4_a1 = 1.0#
        NOR_EC_csi3_a2 = 1.0#
        NOR_EC_csi4_a2 = 1.0#
        NOR_EC_csi3_a3 = 1.0#
        NOR_EC_csi4_a3 = 1.0#
        NOR_EC_csi3_a4 = 1.0#
        NOR_EC_csi4_a4 = 1.0#
        NOR_EC_csi3_a5 = 1.0#
        NOR_EC_csi4_a5 = 1.0#


        ' Psi0, Psi1 and Psi2 each cover the same fifteen names: Categoria_A to Categoria_H, then
        ' Vento, the two Neve entries, Variazioni_Termiche and three traffic entries.
        NOR_EC_Psi0_Categoria_A = 1.0#
        NOR_EC_Psi0_Categoria_B = 1.0#
        NOR_EC_Psi0_Categoria_C = 1.0#
        NOR_EC_Psi0_Categoria_D = 1.0#
        NOR_EC_Psi0_Categoria_E = 1.0#
        NOR_EC_Psi0_Categoria_F = 1.0#
        NOR_EC_Psi0_Categoria_G = 1.0#
        NOR_EC_Psi0_Categoria_H = 1.0#
        NOR_EC_Psi0_Vento = 1.0#
        NOR_EC_Psi0_Neve_min_1000m = 1.0#
        NOR_EC_Psi0_Neve_mag_1000m = 1.0#
        NOR_EC_Psi0_Variazioni_Termiche = 1.0#
        NOR_EC_Psi0_variabili_da_traffico_tandem = 1.0#
        NOR_EC_Psi0_variabili_da_traffico_distribuiti = 1.0#
        NOR_EC_Psi0_variabili_da_traffico_folla = 1.0#

        ' Psi1 uses the same fifteen names in the same order as the Psi0 block above.
        NOR_EC_Psi1_Categoria_A = 1.0#
        NOR_EC_Psi1_Categoria_B = 1.0#
        NOR_EC_Psi1_Categoria_C = 1.0#
        NOR_EC_Psi1_Categoria_D = 1.0#
        NOR_EC_Psi1_Categoria_E = 1.0#
        NOR_EC_Psi1_Categoria_F = 1.0#
        NOR_EC_Psi1_Categoria_G = 1.0#
        NOR_EC_Psi1_Categoria_H = 1.0#
        NOR_EC_Psi1_Vento = 1.0#
        NOR_EC_Psi1_Neve_min_1000m = 1.0#
        NOR_EC_Psi1_Neve_mag_1000m = 1.0#
        NOR_EC_Psi1_Variazioni_Termiche = 1.0#
        NOR_EC_Psi1_variabili_da_traffico_tandem = 1.0#
        NOR_EC_Psi1_variabili_da_traffico_distribuiti = 1.0#
        NOR_EC_Psi1_variabili_da_traffico_folla = 1.0#


        ' Psi2 repeats the fifteen names, and it is the last group the procedure sets.
        NOR_EC_Psi2_Categoria_A = 1.0#
        NOR_EC_Psi2_Categoria_B = 1.0#
        NOR_EC_Psi2_Categoria_C = 1.0#
        NOR_EC_Psi2_Categoria_D = 1.0#
        NOR_EC_Psi2_Categoria_E = 1.0#
        NOR_EC_Psi2_Categoria_F = 1.0#
        NOR_EC_Psi2_Categoria_G = 1.0#
        NOR_EC_Psi2_Categoria_H = 1.0#
        NOR_EC_Psi2_Vento = 1.0#
        NOR_EC_Psi2_Neve_min_1000m = 1.0#
        NOR_EC_Psi2_Neve_mag_1000m = 1.0#
        NOR_EC_Psi2_Variazioni_Termiche = 1.0#
        NOR_EC_Psi2_variabili_da_traffico_tandem = 1.0#
        NOR_EC_Psi2_variabili_da_traffico_distribuiti = 1.0#
        NOR_EC_Psi2_variabili_da_traffico_folla = 1.0#
    End Sub


End Module
