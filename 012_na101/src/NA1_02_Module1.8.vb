Imports System.Math
Imports na101.VarBan
Imports p_gest.gest

Partial Module NA1_02_Module1

    ''' <summary>
    ''' Fills the 3D viewer's database with the joint and writes it to the viewer's file
    ''' (vis3d_na_50_nomefile_). Axes: x across the beam, y along the beam, z up, origin on the top
    ''' of the beam's upper flange at the middle of the plate; lengths in mm. The beam, the plate,
    ''' the two gussets, the purlin resting on them, the ribs and the bolts are inserted. opz = 1
    ''' is the request of the user (the view is then kept up to date at each redraw), 0 an update.
    ''' ritorno is 0 when the database or its file could not be made.
    ''' </summary>
    Public Sub NA1_50_vis3d_riempidatabase(ByRef ritorno As Integer, ByVal opz As Integer)
        Dim p0(2), p1(2), q0(2), q1(2), q2(2), q3(2) As Double
        Dim lar, lan2, incl, ztop, lpur As Double
        Dim ynerv(1) As Double
        Dim i, k, punsez As Integer
        Dim punse_tes, punse_gam, punse_dad As Integer

        ritorno = 1
        vis3d_db_50_reset(30, 30, 5, Gestionale.ge2_TITOLOPROG)

        ' beam: as long as in the side view, top of the upper flange on z = 0
        If NA1_32_trv.Nome.Contains("HE") Or NA1_32_trv.Nome.Contains("DIL") Or NA1_32_trv.Nome.Contains("HD") Or NA1_32_trv.Nome.Contains("HP") Then
            lar = 2 * NA1_31_pia_larg
        Else
            lar = 3 * NA1_31_pia_larg
        End If
        p0(0) = 0 : p0(1) = -lar / 2 : p0(2) = 0
        p1(0) = 0 : p1(1) = lar / 2 : p1(2) = 0
        vis3d_na_50_oggetto_inserisci_profilo(p0, p1, NA1_32_trv, 0, ritorno, "trave " & NA1_32_trv.Nome, -1, -1, -1, -1, 2)
        If ritorno = 0 Then Exit Sub

        ' plate on the beam
        punsez = -1
        vis3d_db_50_sezione_inserisci_rettangolo(vis3d_db_31_sezioni_numero, NA1_31_pia_alt, NA1_31_pia_spe, ritorno, "|oggetto=piastra|")
        If ritorno = 0 Then Exit Sub
        punsez = vis3d_db_50_sezione_puntatore_(ritorno)
        If ritorno = 0 Then Exit Sub
        p0(0) = 0 : p0(1) = -NA1_31_pia_larg / 2 : p0(2) = NA1_31_pia_spe / 2
        p1(0) = 0 : p1(1) = NA1_31_pia_larg / 2 : p1(2) = NA1_31_pia_spe / 2
        vis3d_db_50_estruso_inserisci(punsez, 0, p0, p1, VIS3D_NA_30_PIA_COLORE, "|oggetto=piastra|", ritorno)
        If ritorno = 0 Then Exit Sub

        ' gussets: in the x-z plane, the upper edge falling by faz_incl towards +x; lan2 is the
        ' clear distance between their outer faces, as in the side view
        incl = VarieBanali.angoloDaGradiARad_(NA1_31_faz_incl)
        ztop = NA1_31_pia_spe + NA1_31_faz_alt
        lan2 = NA1_32_arc.b - 2 * NA1_31_faz_rientr
        q0(0) = -NA1_31_faz_lung / 2 : q0(1) = NA1_31_pia_spe
        q1(0) = NA1_31_faz_lung / 2 : q1(1) = NA1_31_pia_spe
        q2(0) = NA1_31_faz_lung / 2 : q2(1) = ztop - NA1_31_faz_lung * Tan(incl)
        q3(0) = -NA1_31_faz_lung / 2 : q3(1) = ztop
        vis3d_db_50_sezione_inserisci_quadrilatero(vis3d_db_31_sezioni_numero, q0, q1, q2, q3, -1, ritorno, "|oggetto=fazzoletto|")
        If ritorno = 0 Then Exit Sub
        punsez = vis3d_db_50_sezione_puntatore_(ritorno)
        If ritorno = 0 Then Exit Sub
        ynerv(0) = -lan2 / 2
        ynerv(1) = lan2 / 2 - NA1_31_faz_spe
        For k = 0 To 1
            p0(0) = 0 : p0(1) = ynerv(k) : p0(2) = 0
            p1(0) = 0 : p1(1) = ynerv(k) + NA1_31_faz_spe : p1(2) = 0
            vis3d_db_50_estruso_inserisci(punsez, 0, p0, p1, VIS3D_NA_30_FAZ_COLORE, "|oggetto=fazzoletto|", ritorno)
            If ritorno = 0 Then Exit Sub
        Next

        ' purlin: its lower flange on the upper edges of the gussets, twice their length
        lpur = NA1_31_faz_lung
        p0(0) = -lpur : p0(1) = 0 : p0(2) = ztop - (NA1_31_faz_lung / 2 - lpur) * Tan(incl)
        p1(0) = lpur : p1(1) = 0 : p1(2) = ztop - (NA1_31_faz_lung / 2 + lpur) * Tan(incl)
        vis3d_na_50_oggetto_inserisci_profilo(p0, p1, NA1_32_arc, 0, ritorno, "arcareccio " & NA1_32_arc.Nome, -1, -1, -1, -1, 7)
        If ritorno = 0 Then Exit Sub

        ' ribs between the flanges of the beam, both sides of the web
        If NA1_31_nerv_num > 0 Then
            vis3d_db_50_sezione_inserisci_rettangolo(vis3d_db_31_sezioni_numero, (NA1_32_trv.b - NA1_32_trv.a) / 2, NA1_32_trv.h - 2 * NA1_32_trv.e, ritorno, "|oggetto=nervatura|")
            If ritorno = 0 Then Exit Sub
            punsez = vis3d_db_50_sezione_puntatore_(ritorno)
            If ritorno = 0 Then Exit Sub
            If NA1_31_nerv_num = 1 Then
                ynerv(0) = -NA1_31_nerv_spe / 2
            Else
                ynerv(0) = -lan2 / 2
                ynerv(1) = lan2 / 2 - NA1_31_nerv_spe
            End If
            For k = 0 To NA1_31_nerv_num - 1
                For i = -1 To 1 Step 2
                    p0(0) = i * (NA1_32_trv.a + NA1_32_trv.b) / 4 : p0(1) = ynerv(k) : p0(2) = -NA1_32_trv.h / 2
                    p1(0) = p0(0) : p1(1) = ynerv(k) + NA1_31_nerv_spe : p1(2) = p0(2)
                    vis3d_db_50_estruso_inserisci(punsez, 0, p0, p1, VIS3D_NA_30_PIA_COLORE, "|oggetto=nervatura|", ritorno)
                    If ritorno = 0 Then Exit Sub
                Next
            Next
        End If

        ' bolts through the plate and the upper flange, head on the plate
        punse_tes = -1 : punse_gam = -1 : punse_dad = -1
        For i = 0 To 3
            p0(0) = NA1_50_coord_bul_Y_(i) : p0(1) = NA1_50_coord_bul_Z_(i) : p0(2) = NA1_31_pia_spe
            p1(0) = p0(0) : p1(1) = p0(1) : p1(2) = -NA1_32_trv.e
            vis3d_na_50_oggetto_inserisci_bullone(NA1_32_bul_dati.dianom_(-1), p0, p1, ritorno, "bullone " & NA1_32_bul_dati.nome_(-1), punse_tes, punse_gam, punse_dad)
            If ritorno = 0 Then Exit Sub
        Next

        vis3d_db_50_salvadatabas_conattesa(vis3d_na_50_nomefile_(), ritorno)
        If ritorno = 0 Then Exit Sub

        If opz = 1 Then NA1_34_vis3d_eseguito = 1

    End Sub

End Module
