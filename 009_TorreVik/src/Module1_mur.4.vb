' Builds the default report settings for the wall program and fills the module-level NOR_NTC_* and
' NOR_EC_* globals with preset coefficient tables. CreaParametriDefault_Relazione returns a new
' tree in which the root holds one branch, the branch holds one folder, and the folder holds the
' individual entries. Every label in the tree is picked from g_dp.CodiceLingua, giving English,
' French or Italian. The three coefficient routines only write globals and return nothing. Because
' they overwrite the same shared fields, whichever routine ran last decides the values those
' globals hold.
Imports IS_MideVanBase.modGlobali

Partial Module Module1_mur

    ''' <summary>
    ''' Each label is chosen by its own language test, so the same three-way check appears once per
    ''' node or entry. A code other than "en" or "fr" always falls through to the Italian text.
    ''' Every call builds a fresh tree, so no state is kept between calls.
    ''' </summary>
    Private Function CreaParametriDefault_Relazione() As MideVan.PrmParametri
        Dim cartella As MideVan.PrmParCartella

        Dim parametriRelazione As MideVan.PrmParametri
        ' String.Compare with ignoreCase True treats "EN" or "En" as English too, and the same
        ' holds for "FR" in every later test.
        If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
            parametriRelazione = New MideVan.PrmParametri("Wall Options - Report")
        ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
            parametriRelazione = New MideVan.PrmParametri("Options Mur - Rapport")
        Else
            parametriRelazione = New MideVan.PrmParametri("Opzioni Muri - Relazione")
        End If

        ' The branch is attached to the root object just created, and every entry below goes into
        ' the single folder hung from this branch.
        Dim ramoRelazione As MideVan.PrmParRamo
        If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
            ramoRelazione = parametriRelazione.AggiungiRamo("Compilation of the Report")
        ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
            ramoRelazione = parametriRelazione.AggiungiRamo("Compilation du rapport")
        Else
            ramoRelazione = parametriRelazione.AggiungiRamo("Compilazione della Relazione")
        End If

        If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
            cartella = ramoRelazione.AggiungiCartella("General")
        ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
            cartella = ramoRelazione.AggiungiCartella("Général")
        Else
            cartella = ramoRelazione.AggiungiCartella("Generale")
        End If

        ' For every numeric entry here, the default comes first and the two bounds follow it, and
        ' in each call the default lies between those bounds. Here the default is 800, with 100
        ' and 1600 as the bounds. The first argument is numbered separately for each value type:
        ' integers use 0 to 3 and doubles use 0 to 1. That is why this entry, added first, carries
        ' integer number 3.
        If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
            cartella.AggiungiParIntegerConvalidaMinMax(3, "Maximum pixel size of an image.", MideVan.UMis.Dimensione.Adimensionale, 800, 100, 1600)
        ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
            cartella.AggiungiParIntegerConvalidaMinMax(3, "Taille maximale en pixels d'une image.", MideVan.UMis.Dimensione.Adimensionale, 800, 100, 1600)
        Else
            cartella.AggiungiParIntegerConvalidaMinMax(3, "Massima dimensione in pixel di un'immagine.", MideVan.UMis.Dimensione.Adimensionale, 800, 100, 1600)
        End If

        ' The default 16.5 equals the upper bound, so the preset width is already the largest
        ' value allowed. Like every numeric entry here, it is tagged Adimensionale even though the
        ' label speaks of centimetres.
        If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
            cartella.AggiungiParDoubleConvalidaMinMax(0, "Maximum width of an image in cm.", MideVan.UMis.Dimensione.Adimensionale, 16.5, 5.0, 16.5)
        ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
            cartella.AggiungiParDoubleConvalidaMinMax(0, "Largeur maximale d'une image en cm.", MideVan.UMis.Dimensione.Adimensionale, 16.5, 5.0, 16.5)
        Else
            cartella.AggiungiParDoubleConvalidaMinMax(0, "Massima larghezza in cm di un'immagine.", MideVan.UMis.Dimensione.Adimensionale, 16.5, 5.0, 16.5)

        End If

        ' The height range of 5 to 24 is wider than the width range of 5 to 16.5, but its default
        ' of 10 sits well below its maximum.
        If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
            cartella.AggiungiParDoubleConvalidaMinMax(1, "Maximum height in cm of an image.", MideVan.UMis.Dimensione.Adimensionale, 10.0, 5.0, 24.0)
        ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
            cartella.AggiungiParDoubleConvalidaMinMax(1, "Hauteur maximale en cm d'une image.", MideVan.UMis.Dimensione.Adimensionale, 10.0, 5.0, 24.0)
        Else
            cartella.AggiungiParDoubleConvalidaMinMax(1, "Massima altezza in cm di un'immagine.", MideVan.UMis.Dimensione.Adimensionale, 10.0, 5.0, 24.0)
        End If

        ' The three character heights share the bounds 4 to 16. Paragraphs default to 12, while
        ' tables and captions default to 8.
        If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
            cartella.AggiungiParIntegerConvalidaMinMax(0, "Character height for paragraphs.", MideVan.UMis.Dimensione.Adimensionale, 12, 4, 16)
        ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
            cartella.AggiungiParIntegerConvalidaMinMax(0, "Hauteur de caractère pour les paragraphes.", MideVan.UMis.Dimensione.Adimensionale, 12, 4, 16)
        Else
            cartella.AggiungiParIntegerConvalidaMinMax(0, "Altezza carattere per i paragrafi.", MideVan.UMis.Dimensione.Adimensionale, 12, 4, 16)
        End If

        If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
            cartella.AggiungiParIntegerConvalidaMinMax(1, "Character height for numerical tables.", MideVan.UMis.Dimensione.Adimensionale, 8, 4, 16)
        ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
            cartella.AggiungiParIntegerConvalidaMinMax(1, "Hauteur de caractère pour les tableaux numériques.", MideVan.UMis.Dimensione.Adimensionale, 8, 4, 16)
        Else
            cartella.AggiungiParIntegerConvalidaMinMax(1, "Altezza carattere per le tabelle numeriche.", MideVan.UMis.Dimensione.Adimensionale, 8, 4, 16)
        End If

        If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
            cartella.AggiungiParIntegerConvalidaMinMax(2, "Character height for captions.", MideVan.UMis.Dimensione.Adimensionale, 8, 4, 16)
        ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
            cartella.AggiungiParIntegerConvalidaMinMax(2, "Hauteur de caractère pour les légendes.", MideVan.UMis.Dimensione.Adimensionale, 8, 4, 16)
        Else
            cartella.AggiungiParIntegerConvalidaMinMax(2, "Altezza carattere per le didascalie.", MideVan.UMis.Dimensione.Adimensionale, 8, 4, 16)
        End If

        ' The font default "Times New Roman" is the same in all three languages; only the label is
        ' translated.
        If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
            cartella.AggiungiParString(0, "The font name to use for the report.", "Times New Roman")
        ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
            cartella.AggiungiParString(0, "Le nom de police à utiliser pour le rapport.", "Times New Roman")
        Else
            cartella.AggiungiParString(0, "Nome del font da utilizzare per la relazione.", "Times New Roman")
        End If

        ' The default index 0 selects the first option, the "automatic" choice, which is the only
        ' option text that is translated. The three language names keep the same order in every
        ' version, so index 1 is always Italian, 2 English and 3 French.
        If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
            cartella.AggiungiParIndiceStringa(0, "Language", New String() {"Automatic", "Italiano", "English", "Français"}, 0)
        ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
            cartella.AggiungiParIndiceStringa(0, "Langue", New String() {"Automatique", "Italiano", "English", "Français"}, 0)
        Else
            cartella.AggiungiParIndiceStringa(0, "Lingua", New String() {"Automatico", "Italiano", "English", "Français"}, 0)
        End If

        ' The caller receives the root object, which reaches the branch, the folder and every
        ' entry added above.
        Return parametriRelazione

    End Function
    ''' <summary>
    ''' The body is empty, so calling this has no effect.
    ''' </summary>
    Public Sub FileImportaAvvioProgramma()

    End Sub
    ''' <summary>
    ''' Only tabaz = 1 takes the first set; 0, negatives and every other value take the Else set.
    ''' The two sets differ only in the g2 factors ending in f (0 in the first set, 0.8 in the
    ''' other) and in NOR_NTC_A1_g1s (1.35 against 1.3). Everything after End If is the same for
    ''' both.
    ''' </summary>
    Public Sub valori_default_parametriNTC18(ByVal tabaz As Integer)
        If tabaz = 1 Then       ' OSSERVATORIO
            ' In each group, the fields ending in f get values from 0 to 1 and the fields ending
            ' in s get values from 1 to 1.5, for the equ, A1 and A2 groups alike.
            NOR_NTC_equ_g1f = 0.9
            NOR_NTC_equ_g2f = 0
            NOR_NTC_equ_qf = 0
            NOR_NTC_equ_qtf = 0
            NOR_NTC_A1_g1f = 1
            NOR_NTC_A1_g2f = 0
            NOR_NTC_A1_qf = 0
            NOR_NTC_A1_qtf = 0
            NOR_NTC_A2_g1f = 1
            NOR_NTC_A2_g2f = 0
            NOR_NTC_A2_qf = 0
            NOR_NTC_A2_qtf = 0

            NOR_NTC_equ_g1s = 1.1
            NOR_NTC_equ_g2s = 1.5
            NOR_NTC_equ_qs = 1.5
            NOR_NTC_equ_qts = 1.35
            NOR_NTC_A1_g1s = 1.35
            NOR_NTC_A1_g2s = 1.5
            NOR_NTC_A1_qs = 1.5
            NOR_NTC_A1_qts = 1.35
            NOR_NTC_A2_g1s = 1
            NOR_NTC_A2_g2s = 1.3
            NOR_NTC_A2_qs = 1.3
            NOR_NTC_A2_qts = 1.15
        Else
            NOR_NTC_equ_g1f = 0.9
            NOR_NTC_equ_g2f = 0.8
            NOR_NTC_equ_qf = 0
            NOR_NTC_equ_qtf = 0
            NOR_NTC_A1_g1f = 1
            NOR_NTC_A1_g2f = 0.8
            NOR_NTC_A1_qf = 0
            NOR_NTC_A1_qtf = 0
            NOR_NTC_A2_g1f = 1
            NOR_NTC_A2_g2f = 0.8
            NOR_NTC_A2_qf = 0
            NOR_NTC_A2_qtf = 0

            NOR_NTC_equ_g1s = 1.1
            NOR_NTC_equ_g2s = 1.5
            NOR_NTC_equ_qs = 1.5
            NOR_NTC_equ_qts = 1.35
            NOR_NTC_A1_g1s = 1.3
            NOR_NTC_A1_g2s = 1.5
            NOR_NTC_A1_qs = 1.5
            NOR_NTC_A1_qts = 1.35
            NOR_NTC_A2_g1s = 1
            NOR_NTC_A2_g2s = 1.3
            NOR_NTC_A2_qs = 1.3
            NOR_NTC_A2_qts = 1.15
        End If

        ' The M1 material factors are all 1, while M2 raises c, phi and k0 to 1.25 and su to 1.4.
        NOR_NTC_M1_c = 1
        NOR_NTC_M1_phi = 1
        NOR_NTC_M1_su = 1  'febbraio 2013  la circolare (C.S.LL.PP. n° 617 del 2/2/2009 circa strutture in terreni rinforzati ... punto C6.2.1.1 può essere applicato al §7.11.3.5.2 delle NTC08.)ammette di applicare le condizioni a breve termine usando u (modulo du appoggio) della terra non drenata :
        NOR_NTC_M1_k0 = 1

        NOR_NTC_M2_c = 1.25
        NOR_NTC_M2_phi = 1.25
        NOR_NTC_M2_su = 1.4
        NOR_NTC_M2_k0 = 1.25

        ' Each of the four checks has a plain R3 factor and a matching R3s factor. The R3s values
        ' are lower: cap and rta drop from 1.4 to 1.2, sco from 1.1 to 1, and rib from 1.15 to 1.
        NOR_NTC_R3_cap = 1.4        'APPOGGI
        NOR_NTC_R3_sco = 1.1
        NOR_NTC_R3_rta = 1.4
        NOR_NTC_R3_rib = 1.15

        NOR_NTC_R3s_cap = 1.2       'Verifiche sismiche forze sismiche= forze statiche x 2
        NOR_NTC_R3s_sco = 1
        NOR_NTC_R3s_rta = 1.2
        NOR_NTC_R3s_rib = 1

        NOR_NTC_R3_apr = 1.1        ' capacità portante verticale
        NOR_NTC_R3_ape = 1.2        ' capacità portante orizzontale

        NOR_NTC_R2_sg = 1.1         ' affondamento/sollevamento
        NOR_NTC_R2s_sg = 1.2

        ' Each pile family gets three factors, ending in _b, _sc and _st. All three families share
        ' sc = 1.15 and st = 1.25 and differ only in _b: 1.15, 1.35 and 1.3.
        NOR_NTC_R3_pain_b = 1.15   'pali trivellati
        NOR_NTC_R3_pain_sc = 1.15
        NOR_NTC_R3_pain_st = 1.25
        NOR_NTC_R3_patr_b = 1.35   'pali infissi e trivellati
        NOR_NTC_R3_patr_sc = 1.15
        NOR_NTC_R3_patr_st = 1.25
        NOR_NTC_R3_paec_b = 1.3   'pali ad elica continua
        NOR_NTC_R3_paec_sc = 1.15
        NOR_NTC_R3_paec_st = 1.25

        NOR_NTC_R3_pa_tr = 1.3      ' trazione pali

        ' In each pair the csi3 value is never below the csi4 value. From a1 to a5 both series
        ' never rise: csi3 goes 1.8, 1.75, 1.7, 1.65, 1.6, and csi4 ends at 1.55.
        NOR_NTC_csi3_pa = 1.7        'csi
        NOR_NTC_csi4_pa = 1.7
        NOR_NTC_csi3_a1 = 1.8        'csi
        NOR_NTC_csi4_a1 = 1.8
        NOR_NTC_csi3_a2 = 1.75        'csi
        NOR_NTC_csi4_a2 = 1.7
        NOR_NTC_csi3_a3 = 1.7        'csi
        NOR_NTC_csi4_a3 = 1.6
        NOR_NTC_csi3_a4 = 1.65        'csi
        NOR_NTC_csi4_a4 = 1.6
        NOR_NTC_csi3_a5 = 1.6        'csi
        NOR_NTC_csi4_a5 = 1.55

        ' Across the three Psi tables, each category's value never grows from Psi0 to Psi1 to
        ' Psi2. For example, Categoria_A goes 0.7, 0.5, 0.3, and Vento goes 0.6, 0.2, 0.0.
        ' Categoria_H is 0 in all three tables.
        NOR_NTC_Psi0_Categoria_A = 0.7
        NOR_NTC_Psi0_Categoria_B = 0.7
        NOR_NTC_Psi0_Categoria_C = 0.7
        NOR_NTC_Psi0_Categoria_D = 0.7
        NOR_NTC_Psi0_Categoria_E = 1.0
        NOR_NTC_Psi0_Categoria_F = 0.7
        NOR_NTC_Psi0_Categoria_G = 0.7
        NOR_NTC_Psi0_Categoria_H = 0.0
        NOR_NTC_Psi0_Vento = 0.6
        NOR_NTC_Psi0_Neve_min_1000m = 0.5
        NOR_NTC_Psi0_Neve_mag_1000m = 0.7
        NOR_NTC_Psi0_Variazioni_Termiche = 0.6
        NOR_NTC_Psi0_variabili_da_traffico_tandem = 0.75
        NOR_NTC_Psi0_variabili_da_traffico_distribuiti = 0.4
        NOR_NTC_Psi0_variabili_da_traffico_folla = 0.4

        ' Some entries stay level from Psi0 to Psi1: C and D at 0.7, and the three traffic entries
        ' at 0.75 and 0.4.
        NOR_NTC_Psi1_Categoria_A = 0.5
        NOR_NTC_Psi1_Categoria_B = 0.5
        NOR_NTC_Psi1_Categoria_C = 0.7
        NOR_NTC_Psi1_Categoria_D = 0.7
        NOR_NTC_Psi1_Categoria_E = 0.9
        NOR_NTC_Psi1_Categoria_F = 0.7
        NOR_NTC_Psi1_Categoria_G = 0.5
        NOR_NTC_Psi1_Categoria_H = 0.0
        NOR_NTC_Psi1_Vento = 0.2
        NOR_NTC_Psi1_Neve_min_1000m = 0.2
        NOR_NTC_Psi1_Neve_mag_1000m = 0.5
        NOR_NTC_Psi1_Variazioni_Termiche = 0.5
        NOR_NTC_Psi1_variabili_da_traffico_tandem = 0.75
        NOR_NTC_Psi1_variabili_da_traffico_distribuiti = 0.4
        NOR_NTC_Psi1_variabili_da_traffico_folla = 0.4

        ' In Psi2, every weather and traffic entry is 0 except Neve_mag_1000m, which keeps 0.2.
        NOR_NTC_Psi2_Categoria_A = 0.3
        NOR_NTC_Psi2_Categoria_B = 0.3
        NOR_NTC_Psi2_Categoria_C = 0.6
        NOR_NTC_Psi2_Categoria_D = 0.6
        NOR_NTC_Psi2_Categoria_E = 0.8
        NOR_NTC_Psi2_Categoria_F = 0.6
        NOR_NTC_Psi2_Categoria_G = 0.3
        NOR_NTC_Psi2_Categoria_H = 0.0
        NOR_NTC_Psi2_Vento = 0.0
        NOR_NTC_Psi2_Neve_min_1000m = 0.0
        NOR_NTC_Psi2_Neve_mag_1000m = 0.2
        NOR_NTC_Psi2_Variazioni_Termiche = 0.0
        NOR_NTC_Psi2_variabili_da_traffico_tandem = 0.0
        NOR_NTC_Psi2_variabili_da_traffico_distribuiti = 0.0
        NOR_NTC_Psi2_variabili_da_traffico_folla = 0.0

        ' parametri adimensionali per il coeff di sicurezza a sfilamento delle barre d'ancoraggio nel nuovo terreno
        NOR_NTC_ltenc_k1 = 0.6
        ' These three values are the same as the ones valori_default_parametriEC sets for its
        ' NOR_EC_ltenc fields.
        NOR_NTC_ltenc_k2 = 0.45
        NOR_NTC_ltenc_k3 = 0.8

        ' fessurazione 2008
        NOR_NTC_fessl_ordi_freq = 0.04
        ' For each of ordi, aggr and moag, the freq value is never smaller than the qper value.
        ' For example, ordi gives 0.04 against 0.03.
        NOR_NTC_fessl_ordi_qper = 0.03
        NOR_NTC_fessl_aggr_freq = 0.03
        NOR_NTC_fessl_aggr_qper = 0.02
        NOR_NTC_fessl_moag_freq = 0.02
        NOR_NTC_fessl_moag_qper = 0.02


    End Sub
    ''' <summary>
    ''' Takes no selector and sets every NOR_NTC factor it touches to 1, including those the default
    ''' routine sets to 0, such as Psi2_Categoria_H. The ltenc and fessl fields are not touched, so
    ''' they keep whatever values were set before the call.
    ''' </summary>
    Public Sub valori_unitari_parametriNTC18()

        NOR_NTC_equ_g1f = 1
        NOR_NTC_equ_g2f = 1
        NOR_NTC_equ_qf = 1
        NOR_NTC_equ_qtf = 1

        NOR_NTC_A1_g1f = 1
        NOR_NTC_A1_g2f = 1
        NOR_NTC_A1_qf = 1
        NOR_NTC_A1_qtf = 1

        NOR_NTC_A2_g1f = 1
        NOR_NTC_A2_g2f = 1
        NOR_NTC_A2_qf = 1
        NOR_NTC_A2_qtf = 1

        ' The factors ending in s are forced down to 1 as well, so after this call the f and s
        ' groups hold equal values.
        NOR_NTC_equ_g1s = 1
        NOR_NTC_equ_g2s = 1
        NOR_NTC_equ_qs = 1
        NOR_NTC_equ_qts = 1

        NOR_NTC_A1_g1s = 1
        NOR_NTC_A1_g2s = 1
        NOR_NTC_A1_qs = 1
        NOR_NTC_A1_qts = 1

        NOR_NTC_A2_g1s = 1
        NOR_NTC_A2_g2s = 1
        NOR_NTC_A2_qs = 1
        NOR_NTC_A2_qts = 1

        ' M1 already holds 1 under the default routine; only the M2 fields actually change when
        ' this runs after valori_default_parametriNTC18.
        NOR_NTC_M1_c = 1
        NOR_NTC_M1_phi = 1
        NOR_NTC_M1_su = 1
        NOR_NTC_M1_k0 = 1

        NOR_NTC_M2_c = 1
        NOR_NTC_M2_phi = 1
        NOR_NTC_M2_su = 1
        NOR_NTC_M2_k0 = 1

        NOR_NTC_R3_cap = 1
        NOR_NTC_R3_sco = 1
        NOR_NTC_R3_rta = 1
        NOR_NTC_R3_rib = 1

        NOR_NTC_R3s_cap = 1
        NOR_NTC_R3s_sco = 1
        NOR_NTC_R3s_rta = 1
        NOR_NTC_R3s_rib = 1

        NOR_NTC_R3_apr = 1
        NOR_NTC_R3_ape = 1

        NOR_NTC_R2_sg = 1
        NOR_NTC_R2s_sg = 1

        ' This covers all nine pile factors plus pile traction, so no pile family keeps its
        ' default value.
        NOR_NTC_R3_pain_b = 1
        NOR_NTC_R3_pain_sc = 1
        NOR_NTC_R3_pain_st = 1
        NOR_NTC_R3_patr_b = 1
        NOR_NTC_R3_patr_sc = 1
        NOR_NTC_R3_patr_st = 1
        NOR_NTC_R3_paec_b = 1
        NOR_NTC_R3_paec_sc = 1
        NOR_NTC_R3_paec_st = 1
        NOR_NTC_R3_pa_tr = 1

        NOR_NTC_csi3_pa = 1
        NOR_NTC_csi4_pa = 1
        NOR_NTC_csi3_a1 = 1
        NOR_NTC_csi4_a1 = 1
        NOR_NTC_csi3_a2 = 1
        NOR_NTC_csi4_a2 = 1
        NOR_NTC_csi3_a3 = 1
        NOR_NTC_csi4_a3 = 1
        NOR_NTC_csi3_a4 = 1
        NOR_NTC_csi4_a4 = 1
        NOR_NTC_csi3_a5 = 1
        NOR_NTC_csi4_a5 = 1

        ' Every Psi0, Psi1 and Psi2 entry becomes 1, which removes the decrease from Psi0 to Psi2
        ' that the default routine sets up.
        NOR_NTC_Psi0_Categoria_A = 1
        NOR_NTC_Psi0_Categoria_B = 1
        NOR_NTC_Psi0_Categoria_C = 1
        NOR_NTC_Psi0_Categoria_D = 1
        NOR_NTC_Psi0_Categoria_E = 1
        NOR_NTC_Psi0_Categoria_F = 1
        NOR_NTC_Psi0_Categoria_G = 1
        NOR_NTC_Psi0_Categoria_H = 1

        NOR_NTC_Psi0_Vento = 1
        NOR_NTC_Psi0_Neve_min_1000m = 1
        NOR_NTC_Psi0_Neve_mag_1000m = 1
        NOR_NTC_Psi0_Variazioni_Termiche = 1

        NOR_NTC_Psi0_variabili_da_traffico_tandem = 1
        NOR_NTC_Psi0_variabili_da_traffico_distribuiti = 1
        NOR_NTC_Psi0_variabili_da_traffico_folla = 1


        NOR_NTC_Psi1_Categoria_A = 1
        NOR_NTC_Psi1_Categoria_B = 1
        NOR_NTC_Psi1_Categoria_C = 1
        NOR_NTC_Psi1_Categoria_D = 1
        NOR_NTC_Psi1_Categoria_E = 1
        NOR_NTC_Psi1_Categoria_F = 1
        NOR_NTC_Psi1_Categoria_G = 1
        NOR_NTC_Psi1_Categoria_H = 1

        NOR_NTC_Psi1_Vento = 1
        NOR_NTC_Psi1_Neve_min_1000m = 1
        NOR_NTC_Psi1_Neve_mag_1000m = 1
        NOR_NTC_Psi1_Variazioni_Termiche = 1

        NOR_NTC_Psi1_variabili_da_traffico_tandem = 1
        NOR_NTC_Psi1_variabili_da_traffico_distribuiti = 1
        NOR_NTC_Psi1_variabili_da_traffico_folla = 1

        NOR_NTC_Psi2_Categoria_A = 1
        NOR_NTC_Psi2_Categoria_B = 1
        NOR_NTC_Psi2_Categoria_C = 1
        NOR_NTC_Psi2_Categoria_D = 1
        NOR_NTC_Psi2_Categoria_E = 1
        NOR_NTC_Psi2_Categoria_F = 1
        NOR_NTC_Psi2_Categoria_G = 1
        NOR_NTC_Psi2_Categoria_H = 1

        NOR_NTC_Psi2_Vento = 1
        NOR_NTC_Psi2_Neve_min_1000m = 1
        NOR_NTC_Psi2_Neve_mag_1000m = 1
        NOR_NTC_Psi2_Variazioni_Termiche = 1

        NOR_NTC_Psi2_variabili_da_traffico_tandem = 1
        NOR_NTC_Psi2_variabili_da_traffico_distribuiti = 1
        NOR_NTC_Psi2_variabili_da_traffico_folla = 1

    End Sub

    ''' <summary>
    ''' Writes a single set with no selector, and starts by fixing NOR_EC_appro to approccio1.
    ''' Unlike the NTC routine, it gives the g2 factors the same values as g1: 0.9 for equ, 1 for A1
    ''' and A2 in the f group, and 1.35 for A1 in the s group.
    ''' </summary>
    Public Sub valori_default_parametriEC()

        NOR_EC_appro = ApprocciEC.approccio1

        NOR_EC_equ_g1f = 0.9
        NOR_EC_equ_g2f = 0.9
        NOR_EC_equ_qf = 0
        NOR_EC_equ_qtf = 0

        NOR_EC_A1_g1f = 1
        NOR_EC_A1_g2f = 1
        NOR_EC_A1_qf = 0
        NOR_EC_A1_qtf = 0

        NOR_EC_A2_g1f = 1
        NOR_EC_A2_g2f = 1
        NOR_EC_A2_qf = 0
        NOR_EC_A2_qtf = 0

        NOR_EC_equ_g1s = 1.1
        NOR_EC_equ_g2s = 1.1
        NOR_EC_equ_qs = 1.5
        NOR_EC_equ_qts = 1.35

        NOR_EC_A1_g1s = 1.35
        NOR_EC_A1_g2s = 1.35
        NOR_EC_A1_qs = 1.5
        NOR_EC_A1_qts = 1.35

        NOR_EC_A2_g1s = 1
        NOR_EC_A2_g2s = 1
        NOR_EC_A2_qs = 1.3
        NOR_EC_A2_qts = 1.15

        ' This equ group of material factors has no NTC counterpart here; its values match M2.
        NOR_EC_equ_c = 1.25
        NOR_EC_equ_phi = 1.25
        NOR_EC_equ_su = 1.4
        NOR_EC_equ_k0 = 1.25

        NOR_EC_M1_c = 1
        NOR_EC_M1_phi = 1
        NOR_EC_M1_su = 1
        NOR_EC_M1_k0 = 1

        NOR_EC_M2_c = 1.25
        NOR_EC_M2_phi = 1.25
        NOR_EC_M2_su = 1.4
        NOR_EC_M2_k0 = 1.25

        ' Resistance factors are split into R1 to R4. R4 exists only for apr, ape and the pile
        ' factors, while cap, sco, rta and sg stop at R3. Every R3 value is 1 except the three
        ' pile _st factors, which are 1.1.
        NOR_EC_R1_cap = 1
        NOR_EC_R2_cap = 1.4
        NOR_EC_R3_cap = 1
        NOR_EC_R1_sco = 1
        NOR_EC_R2_sco = 1.1
        NOR_EC_R3_sco = 1
        NOR_EC_R1_rta = 1
        NOR_EC_R2_rta = 1.4
        NOR_EC_R3_rta = 1
        NOR_EC_R1_apr = 1.1
        NOR_EC_R2_apr = 1.1
        NOR_EC_R3_apr = 1
        NOR_EC_R4_apr = 1.1
        NOR_EC_R1_ape = 1.1
        NOR_EC_R2_ape = 1.1
        NOR_EC_R3_ape = 1
        NOR_EC_R4_ape = 1.1

        NOR_EC_R1_sg = 1
        NOR_EC_R2_sg = 1.1
        NOR_EC_R3_sg = 1
        ' Pile factors follow the NTC pattern of _b, _sc and _st for each family, and R4 holds the
        ' largest values. For example, R4_patr_b is 1.6 against R1's 1.25.
        NOR_EC_R1_pain_b = 1
        NOR_EC_R1_pain_sc = 1
        NOR_EC_R1_pain_st = 1.25
        NOR_EC_R2_pain_b = 1.1
        NOR_EC_R2_pain_sc = 1.1
        NOR_EC_R2_pain_st = 1.15

        NOR_EC_R3_pain_b = 1
        NOR_EC_R3_pain_sc = 1
        NOR_EC_R3_pain_st = 1.1
        NOR_EC_R4_pain_b = 1.3
        NOR_EC_R4_pain_sc = 1.3
        NOR_EC_R4_pain_st = 1.6

        NOR_EC_R1_patr_b = 1.25
        NOR_EC_R1_patr_sc = 1
        NOR_EC_R1_patr_st = 1.25
        NOR_EC_R2_patr_b = 1.1
        NOR_EC_R2_patr_sc = 1.1
        NOR_EC_R2_patr_st = 1.15
        NOR_EC_R3_patr_b = 1
        NOR_EC_R3_patr_sc = 1
        NOR_EC_R3_patr_st = 1.1
        NOR_EC_R4_patr_b = 1.6
        NOR_EC_R4_patr_sc = 1.3
        NOR_EC_R4_patr_st = 1.6

        NOR_EC_R1_paec_b = 1.1
        NOR_EC_R1_paec_sc = 1
        NOR_EC_R1_paec_st = 1.25
        NOR_EC_R2_paec_b = 1.1
        NOR_EC_R2_paec_sc = 1.1
        NOR_EC_R2_paec_st = 1.15

        NOR_EC_R3_paec_b = 1
        NOR_EC_R3_paec_sc = 1
        NOR_EC_R3_paec_st = 1.1
        NOR_EC_R4_paec_b = 1.45
        NOR_EC_R4_paec_sc = 1.3
        NOR_EC_R4_paec_st = 1.6

        ' All four traction factors are 1, whereas valori_default_parametriNTC18 sets
        ' NOR_NTC_R3_pa_tr to 1.3.
        NOR_EC_R1_pa_tr = 1
        NOR_EC_R2_pa_tr = 1
        NOR_EC_R3_pa_tr = 1
        NOR_EC_R4_pa_tr = 1

        ' Only the pa pair differs from the NTC table, at 1.4 against 1.7; the a1 to a5 values are
        ' the same as in NTC.
        NOR_EC_csi3_pa = 1.4 'csi
        NOR_EC_csi4_pa = 1.4
        NOR_EC_csi3_a1 = 1.8 'csi
        NOR_EC_csi4_a1 = 1.8
        NOR_EC_csi3_a2 = 1.75 'csi
        NOR_EC_csi4_a2 = 1.7
        NOR_EC_csi3_a3 = 1.7 'csi
        NOR_EC_csi4_a3 = 1.6
        NOR_EC_csi3_a4 = 1.65 'csi
        NOR_EC_csi4_a4 = 1.6
        NOR_EC_csi3_a5 = 1.6 'csi
        NOR_EC_csi4_a5 = 1.55

        ' The Psi tables repeat the NTC values except for traffic crowd in Psi0, which is 0.0 here
        ' against 0.4 in NTC.
        NOR_EC_Psi0_Categoria_A = 0.7
        NOR_EC_Psi0_Categoria_B = 0.7
        NOR_EC_Psi0_Categoria_C = 0.7
        NOR_EC_Psi0_Categoria_D = 0.7
        NOR_EC_Psi0_Categoria_E = 1.0
        NOR_EC_Psi0_Categoria_F = 0.7
        NOR_EC_Psi0_Categoria_G = 0.7
        NOR_EC_Psi0_Categoria_H = 0.0
        NOR_EC_Psi0_Vento = 0.6
        NOR_EC_Psi0_Neve_min_1000m = 0.5
        NOR_EC_Psi0_Neve_mag_1000m = 0.7
        NOR_EC_Psi0_Variazioni_Termiche = 0.6
        NOR_EC_Psi0_variabili_da_traffico_tandem = 0.75
        NOR_EC_Psi0_variabili_da_traffico_distribuiti = 0.4
        NOR_EC_Psi0_variabili_da_traffico_folla = 0.0

        NOR_EC_Psi1_Categoria_A = 0.5
        NOR_EC_Psi1_Categoria_B = 0.5
        NOR_EC_Psi1_Categoria_C = 0.7
        NOR_EC_Psi1_Categoria_D = 0.7
        NOR_EC_Psi1_Categoria_E = 0.9
        NOR_EC_Psi1_Categoria_F = 0.7
        NOR_EC_Psi1_Categoria_G = 0.5
        NOR_EC_Psi1_Categoria_H = 0.0
        NOR_EC_Psi1_Vento = 0.2
        NOR_EC_Psi1_Neve_min_1000m = 0.2
        NOR_EC_Psi1_Neve_mag_1000m = 0.5
        NOR_EC_Psi1_Variazioni_Termiche = 0.5
        NOR_EC_Psi1_variabili_da_traffico_tandem = 0.75
        NOR_EC_Psi1_variabili_da_traffico_distribuiti = 0.4
        NOR_EC_Psi1_variabili_da_traffico_folla = 0.4

        NOR_EC_Psi2_Categoria_A = 0.3
        NOR_EC_Psi2_Categoria_B = 0.3
        NOR_EC_Psi2_Categoria_C = 0.6
        NOR_EC_Psi2_Categoria_D = 0.6
        NOR_EC_Psi2_Categoria_E = 0.8
        NOR_EC_Psi2_Categoria_F = 0.6
        NOR_EC_Psi2_Categoria_G = 0.3
        NOR_EC_Psi2_Categoria_H = 0.0
        NOR_EC_Psi2_Vento = 0.0
        NOR_EC_Psi2_Neve_min_1000m = 0.0
        NOR_EC_Psi2_Neve_mag_1000m = 0.2
        NOR_EC_Psi2_Variazioni_Termiche = 0.0
        NOR_EC_Psi2_variabili_da_traffico_tandem = 0.0
        NOR_EC_Psi2_variabili_da_traffico_distribuiti = 0.0
        NOR_EC_Psi2_variabili_da_traffico_folla = 0.0


        '' parametri adimensionali per il coeff di sicurezza a sfilamento delle barre d'ancoraggio nel nuovo terreno
        NOR_EC_ltenc_k1 = 0.6
        NOR_EC_ltenc_k2 = 0.45
        NOR_EC_ltenc_k3 = 0.8


        ' These values are not copies of the NTC ones. For example, ordi freq is 0.02 here against
        ' 0.04 in NTC, and moag freq is 0.0.
        NOR_EC_fessl_ordi_freq = 0.02
        NOR_EC_fessl_ordi_qper = 0.04
        NOR_EC_fessl_aggr_freq = 0.02
        NOR_EC_fessl_aggr_qper = 0.03
        NOR_EC_fessl_moag_freq = 0.0
        NOR_EC_fessl_moag_qper = 0.03
    End Sub

End Module
