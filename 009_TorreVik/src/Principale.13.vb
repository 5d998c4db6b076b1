' Keeps the form's parallel-array collections in step with the user's edits: SPT test values,
' point and strip loads, piles, tiebacks, bulbs and constraints. Each collection is a set of
' arrays sharing one index plus a count variable, and every array in a set must move together.
' Each add routine fills the slot at the current count with fixed defaults and then raises the
' count. Each delete routine either drops the last entry or shifts later entries down one place.
' Only the pile, tieback, bulb and constraint adders check a capacity and call BackUpCrea first.
Option Strict Off
Option Explicit On
Imports MideVan.Ut
Imports MideVan.UtErr
Imports MideVan.Cfg
Imports MideVan.Def
Imports VB = Microsoft.VisualBasic
Partial Public Class Principale
    Inherits System.Windows.Forms.Form

#Region " 8.Muri2..."

    ''' <summary>
    ''' Copies the ESG1_spt_num pairs of depth and test value into the two-column CtrGri_spt grid.
    ''' The column and row setup runs only when the grid's shape differs from the data, so repeated
    ''' calls just refresh the cells.
    ''' </summary>
    Public Sub AggiornaGrigliaSPT()
        ' With no values the grid is reset to zero rows and columns and disabled, so the user
        ' cannot type into an empty table.
        If (ESG1_spt_num = 0) Then
            Call CtrGri_spt.GriImposta(0, 0, False)
            CtrGri_spt.Enabled = False
        Else
            CtrGri_spt.Enabled = True
            CtrGri_spt.GriDoppioClickTitoloRigheAttivo = True
            ' Example: with 3 values and a grid already 3x2 the setup is skipped. If the count
            ' becomes 4, GriImposta(4, 2) rebuilds the grid and all titles below are written
            ' again.
            If (CtrGri_spt.GriNumRig <> ESG1_spt_num) Or (CtrGri_spt.GriNumCol <> 2) Then

                Call CtrGri_spt.GriImposta(ESG1_spt_num, 2, False)

                CtrGri_spt.GriTitoloColonne.Item(0).Titolo = "quota"
                CtrGri_spt.GriTitoloColonne.Item(0).Descrizione = "profondità del valore di prova"
                CtrGri_spt.GriTitoloColonne.Item(0).TipoDato = MideVan.CtrGriStringhe.TabTipoDato.tipoNumero
                CtrGri_spt.GriTitoloColonne.Item(0).TipoDatoGrandezza = MideVan.UMisGrandezza.Lunghezza
                CtrGri_spt.GriTitoloColonne.Item(0).TipoDatoOpzioniNumero.Arrotondamento = MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno
                CtrGri_spt.GriTitoloColonne.Item(0).Larghezza = 65
                ' The depth column takes its unit index from g_dp's length typology, so it follows
                ' the current unit settings. The Nspt column has no quantity and gets no unit.
                CtrGri_spt.GriTitoloColonne.Item(0).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(MideVan.UMisConvenzioni.Tipologia.Lunghezza)

                CtrGri_spt.GriTitoloColonne.Item(1).Titolo = "Nspt"
                CtrGri_spt.GriTitoloColonne.Item(1).Descrizione = "valore della prova a quella quota"
                CtrGri_spt.GriTitoloColonne.Item(1).TipoDato = MideVan.CtrGriStringhe.TabTipoDato.tipoNumero
                CtrGri_spt.GriTitoloColonne.Item(1).TipoDatoGrandezza = MideVan.UMisGrandezza.Nessuna
                CtrGri_spt.GriTitoloColonne.Item(1).Larghezza = 50
                Dim j As Integer
                For j = 0 To ESG1_spt_num - 1
                    CtrGri_spt.GriTitoloColLar = 25
                    ' Row titles are 1-based: row j = 0 is titled " 1" with description "valore
                    ' 1".
                    CtrGri_spt.GriTitoloRighe.Item(j).Titolo = String.Format(" {0}", j + 1)
                    CtrGri_spt.GriTitoloRighe.Item(j).Descrizione = String.Format("valore {0}", j + 1)
                Next
            End If
            Dim i As Integer
            ' Values are written on every call, not only after a rebuild. Grid row i always maps
            ' to ESG1_spt_quota(i) in column 0 and ESG1_spt_val(i) in column 1.
            For i = 0 To ESG1_spt_num - 1
                CtrGri_spt.GriValoreNumero(i, 0) = ESG1_spt_quota(i)
                CtrGri_spt.GriValoreNumero(i, 1) = ESG1_spt_val(i)
            Next
        End If
    End Sub

    ' ***************************************************
    ' * Aggiunge un ulteriore carico puntuale e tanto
    ' * basta... non importa sia grandezza mononima.
    ' * informazioni di base:
    ' * - carico è un VETTORE
    ' *   ( punto di appl. / direzione / intensità )
    ' * - da eseguire solo se num<max ( 50 )
    ' ***************************************************
    Public Sub AggiungiCarico_T_P()
        ' Writes the new load into slot CAR1_Tpun_num, the first unused index, before the count is
        ' raised. The arrays must therefore already have room for that slot.
        CAR1_Tpun_z_tipo(CAR1_Tpun_num) = Tipo_CarN.assoluta   ' posizionamento in termini di profondita' (relativa/assoluta)
        CAR1_Tpun_X(CAR1_Tpun_num) = 100.0               ' posizione
        CAR1_Tpun_Z(CAR1_Tpun_num) = 0#                  ' profondità 
        CAR1_Tpun_N(CAR1_Tpun_num) = 50.0

        ' The language code is compared case-insensitively, so "EN" also matches. Any code other
        ' than en or fr falls through to the Italian text.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then 'inglese
            ' The label number is the new count: with 2 loads present, the new one is called
            ' "concentrated load 3".
            CAR1_Tpun_desc(CAR1_Tpun_num) = "concentrated load " & (CAR1_Tpun_num + 1).ToString
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then 'francese
            CAR1_Tpun_desc(CAR1_Tpun_num) = "charge locale " & (CAR1_Tpun_num + 1).ToString
        Else 'italiano
            CAR1_Tpun_desc(CAR1_Tpun_num) = "carico puntuale " & (CAR1_Tpun_num + 1).ToString
        End If

        ' The count is raised last, so every field above is written at the old count, which is the
        ' new entry's index.
        CAR1_Tpun_num = CAR1_Tpun_num + 1

    End Sub

    ' ***************************************************
    ' * Elimina l'i-mo carico puntuale ( scorrimento )
    ' * informazioni di base:
    ' * - ind deve essere maggiore di < del num. dati
    ' ***************************************************
    Public Sub EliminaCarico_T_P(ByVal ind As Integer)

        ' A negative index or the last index only lowers the count; the old values stay in the
        ' arrays past the count. Example: with 4 loads, ind = 3 or ind = -1 both leave 3.
        If ind < 0 Or ind = CAR1_Tpun_num - 1 Then    ' aggiunto per diminuire il carico nella griglia usando l'apposito pulsante
            CAR1_Tpun_num = CAR1_Tpun_num - 1
        Else                                          ' scorrimento in caso di elimina dati da griglia stringhe che tramite doppio click su titolo riga 
            ' Shifts each later entry down one place. Example: num = 4, ind = 1 copies slot 2 to
            ' 1, 3 to 2, then 4 to 3, and the count becomes 3. The loop reads slot num, so the
            ' arrays need at least num + 1 slots.
            For i = ind To CAR1_Tpun_num - 1         ' può eliminare qualunque stringa disponibile nella griglia stessa
                CAR1_Tpun_z_tipo(i) = CAR1_Tpun_z_tipo(i + 1)
                CAR1_Tpun_X(i) = CAR1_Tpun_X(i + 1)
                CAR1_Tpun_Z(i) = CAR1_Tpun_Z(i + 1)
                CAR1_Tpun_N(i) = CAR1_Tpun_N(i + 1)
                CAR1_Tpun_desc(i) = CAR1_Tpun_desc(i + 1)
                CAR1_Tpun_tipo(i) = CAR1_Tpun_tipo(i + 1)
            Next
            CAR1_Tpun_num = CAR1_Tpun_num - 1
        End If

    End Sub

    ' ***************************************************
    ' * Elimina l'i-mo carico nastriforme ( scorrimento )
    ' * informazioni di base:
    ' * - ind deve essere maggiore di < del num. dati
    ' ***************************************************
    Public Sub EliminaCarico_T_N(ByVal ind As Integer)
        ' Uses the same rule for strip loads: a negative index or the last index just drops the
        ' last entry, and any other index shifts the later ones down.
        If ind < 0 Or ind = CAR1_Tnas_num - 1 Then
            CAR1_Tnas_num = CAR1_Tnas_num - 1
        Else
            ' Every strip-load array, including the rectangular flag and both intensities, moves
            ' in the same loop so that index i still describes a single load.
            For i = ind To CAR1_Tnas_num - 1
                CAR1_Tnas_z_tipo(i) = CAR1_Tnas_z_tipo(i + 1)
                CAR1_Tnas_z(i) = CAR1_Tnas_z(i + 1)
                CAR1_Tnas_prz(i) = CAR1_Tnas_prz(i + 1)
                CAR1_Tnas_xi(i) = CAR1_Tnas_xi(i + 1)
                CAR1_Tnas_xf(i) = CAR1_Tnas_xf(i + 1)
                CAR1_Tnas_rett(i) = CAR1_Tnas_rett(i + 1)
                CAR1_Tnas_int0(i) = CAR1_Tnas_int0(i + 1)
                CAR1_Tnas_int1(i) = CAR1_Tnas_int1(i + 1)
                CAR1_Tnas_desc(i) = CAR1_Tnas_desc(i + 1)
                CAR1_Tnas_tipo(i) = CAR1_Tnas_tipo(i + 1)
                CAR1_Tnas_modo(i) = CAR1_Tnas_modo(i + 1)
            Next
            CAR1_Tnas_num = CAR1_Tnas_num - 1
        End If
    End Sub

    ' ***************************************************
    ' * Aggiunge un ulteriore carico nastriforme 
    ' * Tnas = eccentricita' con la frazione totalmente ARBITRARIA !
    ' * N.B. il numero DEVE essere minore o uguale di max
    ' ***************************************************
    Public Sub AggiungiCarico_T_N()
        ' Defaults give a rectangular load from x = 100 to x = 200 with start and end intensity
        ' both 20. The two equal intensities match the rectangular flag set below.
        CAR1_Tnas_z_tipo(CAR1_Tnas_num) = Tipo_CarN.vera_profondita ' posizionamento in termini di profondita' (vera profondita/quota indicata)
        CAR1_Tnas_z(CAR1_Tnas_num) = 0.0            ' profondita' 
        CAR1_Tnas_prz(CAR1_Tnas_num) = 1
        CAR1_Tnas_xi(CAR1_Tnas_num) = 100.0
        CAR1_Tnas_xf(CAR1_Tnas_num) = 200.0
        CAR1_Tnas_rett(CAR1_Tnas_num) = True        ' carico a disposizione rettangolare
        CAR1_Tnas_int0(CAR1_Tnas_num) = 20.0
        CAR1_Tnas_int1(CAR1_Tnas_num) = 20.0

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then 'inglese
            ' The description number is 1-based, as for the point loads, so the first strip load
            ' is numbered 1.
            CAR1_Tnas_desc(CAR1_Tnas_num) = "distribuited load " & (CAR1_Tnas_num + 1).ToString
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then 'francese
            CAR1_Tnas_desc(CAR1_Tnas_num) = "charge linéaire " & (CAR1_Tnas_num + 1).ToString
        Else 'italiano
            CAR1_Tnas_desc(CAR1_Tnas_num) = "carico nastriforme " & (CAR1_Tnas_num + 1).ToString
        End If

        ' The count is raised only after all fields are written at the old index.
        CAR1_Tnas_num = CAR1_Tnas_num + 1
    End Sub

    ''' <summary>
    ''' Appends a point load of the S_P set at index CAR1_Spun_num with fixed defaults for position,
    ''' N, T and M. Like the other load adders, it checks no capacity and makes no backup.
    ''' </summary>
    Public Sub AggiungiCarico_S_P()

        CAR1_Spun_x_tipo(CAR1_Spun_num) = 0      ' posizionamento in termini di profondita' (relativa/assoluta)
        CAR1_Spun_pos(CAR1_Spun_num) = Tipo_posi.sinistra
        CAR1_Spun_X(CAR1_Spun_num) = 100.0
        CAR1_Spun_N(CAR1_Spun_num) = 1000.0
        CAR1_Spun_T(CAR1_Spun_num) = 200.0
        CAR1_Spun_M(CAR1_Spun_num) = 5000.0

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then 'inglese
            CAR1_Spun_desc(CAR1_Spun_num) = "concentrated load " & (CAR1_Spun_num + 1).ToString
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then 'francese
            CAR1_Spun_desc(CAR1_Spun_num) = "charges locale " & (CAR1_Spun_num + 1).ToString
        Else 'italiano
            CAR1_Spun_desc(CAR1_Spun_num) = "carico puntuale " & (CAR1_Spun_num + 1).ToString
        End If
        ' The load type is the only field given after the description. It defaults to
        ' permanente_strutturale.
        CAR1_Spun_tipo(CAR1_Spun_num) = Tipo_CarT.permanente_strutturale

        CAR1_Spun_num = CAR1_Spun_num + 1
    End Sub

    ''' <summary>
    ''' Uses the same drop-last-or-shift rule as the other deletes. All eight S_P arrays are shifted
    ''' together.
    ''' </summary>
    Public Sub EliminaCarico_S_P(ByVal ind As Integer)
        If ind < 0 Or ind = CAR1_Spun_num - 1 Then
            CAR1_Spun_num = CAR1_Spun_num - 1
        Else
            For i = ind To CAR1_Spun_num - 1
                CAR1_Spun_x_tipo(i) = CAR1_Spun_x_tipo(i + 1)
                CAR1_Spun_pos(i) = CAR1_Spun_pos(i + 1)
                CAR1_Spun_X(i) = CAR1_Spun_X(i + 1)
                CAR1_Spun_N(i) = CAR1_Spun_N(i + 1)
                CAR1_Spun_M(i) = CAR1_Spun_M(i + 1)
                CAR1_Spun_T(i) = CAR1_Spun_T(i + 1)
                CAR1_Spun_desc(i) = CAR1_Spun_desc(i + 1)
                CAR1_Spun_tipo(i) = CAR1_Spun_tipo(i + 1)
            Next
            CAR1_Spun_num = CAR1_Spun_num - 1
        End If
    End Sub


    Public Sub AggiungiPalo()
        ' The capacity test comes before BackUpCrea, so a refused add at 20 piles leaves no backup
        ' and changes nothing.
        If (ESG1_pali_num >= 20) Then Exit Sub
        ' The backup is taken before any pile field changes, so it holds the state from before the
        ' add.
        BackUpCrea()
        ESG1_pali_dst_P(ESG1_pali_num) = 200.0
        ESG1_pali_lung(ESG1_pali_num) = 800.0
        ESG1_pali_scos(ESG1_pali_num) = 20.0
        ESG1_pali_incl(ESG1_pali_num) = 0.0
        ESG1_pali_dst_F(ESG1_pali_num) = 100.0
        ' A new pile starts as infisso and not cern. Both the cls_ reinforcement fields and the
        ' micro_ diameters get defaults, whatever the type.
        ESG1_pali_tipo(ESG1_pali_num) = Tipo_Palo.infisso
        ESG1_pali_cern(ESG1_pali_num) = False
        ESG1_pali_cls_diam(ESG1_pali_num) = 40.0
        ESG1_pali_cls_bfi(ESG1_pali_num) = 1.2
        ESG1_pali_cls_bnu(ESG1_pali_num) = 12
        ESG1_pali_cls_bcf(ESG1_pali_num) = 5.0
        ESG1_pali_cls_sfi(ESG1_pali_num) = 0.8
        ESG1_pali_cls_spa(ESG1_pali_num) = 25.0
        ESG1_pali_micro_dI(ESG1_pali_num) = 16.0
        ESG1_pali_micro_dE(ESG1_pali_num) = 18.0
        ESG1_pali_micro_dB(ESG1_pali_num) = 25.0
        ' Raising the count last makes the new pile visible only once all sixteen fields are set.
        ESG1_pali_num = ESG1_pali_num + 1
    End Sub

    Public Sub EliminaPalo(ByVal ind As Integer)
        ' Same rule: ind < 0 or the last index drops the last pile. Unlike AggiungiPalo, this
        ' routine makes no backup itself.
        If (ind < 0) Or (ind = ESG1_pali_num - 1) Then
            ESG1_pali_num = ESG1_pali_num - 1
        Else
            ' All sixteen pile arrays shift in one loop. A field missed here would leave index i
            ' mixing data from two piles.
            For i = ind To ESG1_pali_num - 1
                ESG1_pali_dst_P(i) = ESG1_pali_dst_P(i + 1)
                ESG1_pali_lung(i) = ESG1_pali_lung(i + 1)
                ESG1_pali_scos(i) = ESG1_pali_scos(i + 1)
                ESG1_pali_incl(i) = ESG1_pali_incl(i + 1)
                ESG1_pali_dst_F(i) = ESG1_pali_dst_F(i + 1)
                ESG1_pali_tipo(i) = ESG1_pali_tipo(i + 1)
                ESG1_pali_cern(i) = ESG1_pali_cern(i + 1)
                ESG1_pali_cls_diam(i) = ESG1_pali_cls_diam(i + 1)
                ESG1_pali_cls_bfi(i) = ESG1_pali_cls_bfi(i + 1)
                ESG1_pali_cls_bnu(i) = ESG1_pali_cls_bnu(i + 1)
                ESG1_pali_cls_bcf(i) = ESG1_pali_cls_bcf(i + 1)
                ESG1_pali_cls_sfi(i) = ESG1_pali_cls_sfi(i + 1)
                ESG1_pali_cls_spa(i) = ESG1_pali_cls_spa(i + 1)
                ESG1_pali_micro_dI(i) = ESG1_pali_micro_dI(i + 1)
                ESG1_pali_micro_dE(i) = ESG1_pali_micro_dE(i + 1)
                ESG1_pali_micro_dB(i) = ESG1_pali_micro_dB(i + 1)
            Next
            ESG1_pali_num = ESG1_pali_num - 1
        End If
    End Sub

    Public Sub AggiungiTirante()
        ' Tiebacks are capped at 20. As with piles, the cap test comes before the backup.
        If (ESG1_tirt_num >= 20) Then Exit Sub
        BackUpCrea()
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then 'inglese
            ' The row description is 1-based: the first tieback row is "tiebacks row 1" in
            ' English.
            ESG1_tirt_desc(ESG1_tirt_num) = "tiebacks row " & (ESG1_tirt_num + 1).ToString
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then 'francese
            ESG1_tirt_desc(ESG1_tirt_num) = "tirants ligne " & (ESG1_tirt_num + 1).ToString
        Else 'italiano
            ESG1_tirt_desc(ESG1_tirt_num) = "tiranti fila " & (ESG1_tirt_num + 1).ToString
        End If
        ESG1_tirt_dst_T(ESG1_tirt_num) = 200.0
        ESG1_tirt_z(ESG1_tirt_num) = -50.0
        ESG1_tirt_incl(ESG1_tirt_num) = 10.0
        ESG1_tirt_Llib(ESG1_tirt_num) = 400.0
        ESG1_tirt_Lsig(ESG1_tirt_num) = 200.0
        ESG1_tirt_scos(ESG1_tirt_num) = 50.0
        ESG1_tirt_Area(ESG1_tirt_num) = 5.47
        ESG1_tirt_PreT(ESG1_tirt_num) = 0.0
        ' The tieback's indB defaults to 0, and EliminaTirante shifts it together with the other
        ' fields.
        ESG1_tirt_indB(ESG1_tirt_num) = 0
        ESG1_tirt_num = ESG1_tirt_num + 1
    End Sub

    Public Sub AggiungiBulbo()
        ' Bulbs use ESG1_bulb_nrosva as their count and are capped at 20, with the backup taken
        ' only after the cap test passes.
        If (ESG1_bulb_nrosva >= 20) Then Exit Sub
        BackUpCrea()

        ' The four descriptive fields default to Geo enum values: non-cohesive soil, downstage
        ' injection, GravitaSezione anchorage and temporary duration.
        ESG1_bulb_tsusva(ESG1_bulb_nrosva) = MideVan.Geo.BustDoixTipoSuolo.NonCoesivo
        ESG1_bulb_tivsva(ESG1_bulb_nrosva) = MideVan.Geo.BustDoixTipoIniezione.Downstage
        ESG1_bulb_tstsva(ESG1_bulb_nrosva) = MideVan.Geo.BustDoixTipoAncoraggio.GravitaSezione
        ESG1_bulb_dutsva(ESG1_bulb_nrosva) = MideVan.Geo.BustDoixDurata.Temporaneo
        ESG1_bulb_dpesva(ESG1_bulb_nrosva) = 20.0
        ESG1_bulb_alfsva(ESG1_bulb_nrosva) = 50.0
        ESG1_bulb_trmsva(ESG1_bulb_nrosva) = 0

        ' The SPT and pl groups each get a type of 0 plus min, medium and count defaults.
        ' ESG1_bulb_sptsva starts equal to sptMed (40).
        ESG1_bulb_sptsva(ESG1_bulb_nrosva) = 40
        ESG1_bulb_sptTipo(ESG1_bulb_nrosva) = 0
        ESG1_bulb_sptMin(ESG1_bulb_nrosva) = 30
        ESG1_bulb_sptMed(ESG1_bulb_nrosva) = 40
        ESG1_bulb_sptNum(ESG1_bulb_nrosva) = 5
        ESG1_bulb_plTipo(ESG1_bulb_nrosva) = 0
        ESG1_bulb_plMin(ESG1_bulb_nrosva) = 10
        ESG1_bulb_plMed(ESG1_bulb_nrosva) = 40
        ESG1_bulb_plNum(ESG1_bulb_nrosva) = 20

        ESG1_bulb_lesva(ESG1_bulb_nrosva) = 1
        ESG1_bulb_vssva(ESG1_bulb_nrosva) = 0
        ' The count is raised after the last field, as in the other adders.
        ESG1_bulb_nrosva = ESG1_bulb_nrosva + 1
    End Sub

    Public Sub EliminaTirante(ByVal ind As Integer)

        ' Deletes a tieback row with the same drop-last-or-shift rule used for piles and loads.
        If (ind < 0) Or (ind = ESG1_tirt_num - 1) Then
            ESG1_tirt_num = ESG1_tirt_num - 1
        Else

            ' Ten tieback arrays move together, including the description, so numbered labels keep
            ' their old text after a shift. Deleting row 2 of 3 leaves "row 3" at index 1.
            For i = ind To ESG1_tirt_num - 1
                ESG1_tirt_desc(i) = ESG1_tirt_desc(i + 1)
                ESG1_tirt_dst_T(i) = ESG1_tirt_dst_T(i + 1)
                ESG1_tirt_z(i) = ESG1_tirt_z(i + 1)
                ESG1_tirt_incl(i) = ESG1_tirt_incl(i + 1)
                ESG1_tirt_Llib(i) = ESG1_tirt_Llib(i + 1)
                ESG1_tirt_Lsig(i) = ESG1_tirt_Lsig(i + 1)
                ESG1_tirt_scos(i) = ESG1_tirt_scos(i + 1)
                ESG1_tirt_Area(i) = ESG1_tirt_Area(i + 1)
                ESG1_tirt_PreT(i) = ESG1_tirt_PreT(i + 1)
                ESG1_tirt_indB(i) = ESG1_tirt_indB(i + 1)
            Next
            ESG1_tirt_num = ESG1_tirt_num - 1
        End If
    End Sub

    Public Sub EliminaBulbo(ByVal ind As Integer)
        ' Deletes a bulb with the same rule, keyed on ESG1_bulb_nrosva.
        If (ind < 0) Or (ind = ESG1_bulb_nrosva - 1) Then
            ESG1_bulb_nrosva = ESG1_bulb_nrosva - 1
        Else
            ' The loop copies the sptTipo, sptMin, sptMed and sptNum fields twice; the second copy
            ' writes the same values again. It also shifts ESG1_bulb_plsva, which AggiungiBulbo
            ' does not set.
            For i = ind To ESG1_bulb_nrosva - 1
                ESG1_bulb_tsusva(i) = ESG1_bulb_tsusva(i + 1)
                ESG1_bulb_tivsva(i) = ESG1_bulb_tivsva(i + 1)
                ESG1_bulb_sptTipo(i) = ESG1_bulb_sptTipo(i + 1)
                ESG1_bulb_sptMin(i) = ESG1_bulb_sptMin(i + 1)
                ESG1_bulb_sptMed(i) = ESG1_bulb_sptMed(i + 1)
                ESG1_bulb_sptNum(i) = ESG1_bulb_sptNum(i + 1)
                ESG1_bulb_plTipo(i) = ESG1_bulb_plTipo(i + 1)
                ESG1_bulb_plMin(i) = ESG1_bulb_plMin(i + 1)
                ESG1_bulb_plMed(i) = ESG1_bulb_plMed(i + 1)
                ESG1_bulb_plNum(i) = ESG1_bulb_plNum(i + 1)
                ESG1_bulb_tstsva(i) = ESG1_bulb_tstsva(i + 1)
                ESG1_bulb_dutsva(i) = ESG1_bulb_dutsva(i + 1)
                ESG1_bulb_dpesva(i) = ESG1_bulb_dpesva(i + 1)
                ESG1_bulb_alfsva(i) = ESG1_bulb_alfsva(i + 1)
                ESG1_bulb_trmsva(i) = ESG1_bulb_trmsva(i + 1)
                ESG1_bulb_vssva(i) = ESG1_bulb_vssva(i + 1)
                ESG1_bulb_sptsva(i) = ESG1_bulb_sptsva(i + 1)
                ESG1_bulb_sptTipo(i) = ESG1_bulb_sptTipo(i + 1)
                ESG1_bulb_sptMin(i) = ESG1_bulb_sptMin(i + 1)
                ESG1_bulb_sptMed(i) = ESG1_bulb_sptMed(i + 1)
                ESG1_bulb_sptNum(i) = ESG1_bulb_sptNum(i + 1)
                ESG1_bulb_lesva(i) = ESG1_bulb_lesva(i + 1)
                ESG1_bulb_plsva(i) = ESG1_bulb_plsva(i + 1)
            Next
            ESG1_bulb_nrosva = ESG1_bulb_nrosva - 1
        End If
    End Sub


    Public Sub AggiungiVincolo()
        ' Constraints have a lower cap than the other collections: 10 entries. BackUpCrea runs
        ' only when an add will take place.
        If (VINC1_num >= 10) Then Exit Sub
        BackUpCrea()
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then 'inglese
            VINC1_desc(VINC1_num) = "constraint " & (VINC1_num + 1).ToString
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then 'francese
            VINC1_desc(VINC1_num) = "appui " & (VINC1_num + 1).ToString
        Else 'italiano
            VINC1_desc(VINC1_num) = "vincolo " & (VINC1_num + 1).ToString
        End If
        ' A new constraint starts with rotation set to incastro and translation set to libero. The
        ' imposed values are 0, the translation stiffness is 1000000 and the depth is 0.
        VINC1_tp_Rotaz(VINC1_num) = Tipo_Vinc.incastro
        VINC1_tp_Rotaz_imp(VINC1_num) = 0.0
        VINC1_tp_Trasl(VINC1_num) = Tipo_Vinc.libero
        VINC1_tp_Trasl_imp(VINC1_num) = 0.0
        VINC1_tp_Trasl_rig(VINC1_num) = 1000000.0
        VINC1_quota(VINC1_num) = 0.0
        ' The count is raised last, so VINC1_num always equals the number of fully written
        ' constraints.
        VINC1_num = VINC1_num + 1
    End Sub


#End Region

End Class
