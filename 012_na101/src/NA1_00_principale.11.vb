' Draws the front view of a beam-to-beam cover node into the drawing object dgfd, anchored at the
' point (Xan, Yan) passed to NA1_10_dis_fronteTrave. The sub reads no input besides that point.
' All sizes come from shared fields: NA1_31_* (plate, bolts, gusset, welds, stiffeners), NA1_32_*
' (the beam trv, the second profile arc, bolt data) and NA1_33_* (colours, text offsets, break
' lengths). Most x positions are offsets from xCentro, the plate centre. Welds are drawn first,
' then the beam, plate, bolts, stiffener lines, gusset, inclined second profile, labels, axis,
' dimensions and section marks. The x1/y1/x2/y2 scratch variables are often carried from one call
' into the next, so reordering steps changes the geometry.
Imports na101.VarBan
Imports System.Math

Partial Public Class NA1_00_principale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Xan, Yan is the point handed to NA1_50_pnn2_disegno_profilo_I_secco for the beam, and every
    ''' other coordinate is built from it. Drawing upward, y grows from Yan through the beam height
    ''' trv.h, then the plate thickness, then the gusset and finally the second profile.
    ''' </summary>
    Sub NA1_10_dis_fronteTrave(ByVal Xan As Double, ByVal Yan As Double)

        '********************
        'dichiarazione variabili
        '********************
        Dim pos_faz_z As Double 'ascissa piastra faz
        ' Set only by the profile-name tests further down, as 3·trv.b or 2·trv.b. If the name
        ' matches neither group it stays 0, and x1/x2 keep the values they had before the test.
        Dim larghezzaFascia As Double 'larghezza della fascia del profilo secondario
        Dim pos_faz_y1 As Double 'coordinata y della faz in corrispondenza della piastra
        'ascissa con origine sz del centro piastra
        Dim xCentro As Double = Xan + NA1_32_trv.b / 2
        Dim tipobul As String
        Dim x1, x2, y1, y2 As Double

        '********************
        'disegno saldature
        '********************
        'testo piattabanda e anima
        If NA1_31_nerv_num <> 0 Then
            ' When stiffeners are present, flange and web welds are drawn as separate segments.
            ' The segments along y = Yan + trv.e stop at trv.a/2 + trv.R either side of xCentro,
            ' leaving the web-root zone free.
            x1 = Xan
            y1 = Yan + NA1_32_trv.e
            x2 = xCentro - NA1_32_trv.a / 2 - NA1_32_trv.R
            y2 = y1
            NA1_10_dis_saldatura(x1, y1, x2, y2, _
                                NA1_31_sald_lato2, _
                                NA1_33_sald_dist_trattini, _
                                NA1_33_collin_sald, 0, "non_presente")

            x1 = xCentro + NA1_32_trv.a / 2 + NA1_32_trv.R
            x2 = xCentro + NA1_32_trv.b / 2
            NA1_10_dis_saldatura(x1, y1, x2, y2, _
                                NA1_31_sald_lato2, _
                                NA1_33_sald_dist_trattini, _
                                NA1_33_collin_sald, 0, "non_presente")

            ' Along y = Yan + trv.h − trv.e the welds are broken around each bolt axis at xCentro
            ' ± (pia_alt/2 − bul_e1). 2·dianom_(-1)/2 equals one dianom_(-1), so each gap spans
            ' the bolt axis ± dianom_(-1). These segments run right to left, unlike the ones at y
            ' = Yan + trv.e.
            x2 = xCentro + NA1_31_pia_alt / 2 - NA1_31_bul_e1 + 2 * NA1_32_bul_dati.dianom_(-1) / 2
            x1 = xCentro + NA1_32_trv.b / 2
            y1 = Yan + NA1_32_trv.h - NA1_32_trv.e
            y2 = y1
            NA1_10_dis_saldatura(x1, y1, x2, y2, _
                                NA1_31_sald_lato2, _
                                NA1_33_sald_dist_trattini, _
                                NA1_33_collin_sald, 0, "non_presente")

            ' The right bolt's left clearance edge is the start, ending at the web-root limit on
            ' the right. The left-side segments that follow mirror this through xCentro.
            x1 = xCentro + NA1_31_pia_alt / 2 - NA1_31_bul_e1 - 2 * NA1_32_bul_dati.dianom_(-1) / 2
            x2 = xCentro + NA1_32_trv.a / 2 + NA1_32_trv.R
            NA1_10_dis_saldatura(x1, y1, x2, y2, _
                                NA1_31_sald_lato2, _
                                NA1_33_sald_dist_trattini, _
                                NA1_33_collin_sald, 0, "non_presente")

            x1 = xCentro - NA1_32_trv.a / 2 - NA1_32_trv.R
            x2 = xCentro - NA1_31_pia_alt / 2 + NA1_31_bul_e1 + 2 * NA1_32_bul_dati.dianom_(-1) / 2
            NA1_10_dis_saldatura(x1, y1, x2, y2, _
                                NA1_31_sald_lato2, _
                                NA1_33_sald_dist_trattini, _
                                NA1_33_collin_sald, 0, "non_presente")

            x1 = xCentro - NA1_31_pia_alt / 2 + NA1_31_bul_e1 - 2 * NA1_32_bul_dati.dianom_(-1) / 2
            x2 = Xan
            NA1_10_dis_saldatura(x1, y1, x2, y2, _
                                NA1_31_sald_lato2, _
                                NA1_33_sald_dist_trattini, _
                                NA1_33_collin_sald, 0, "non_presente")

            ' Vertical web welds at xCentro ∓ trv.a/2, shortened by trv.R at both ends so they
            ' meet the root-zone limits used by the flange welds.
            x1 = xCentro - NA1_32_trv.a / 2
            x2 = x1
            y1 = Yan + NA1_32_trv.e + NA1_32_trv.R
            y2 = Yan + NA1_32_trv.h - NA1_32_trv.e - NA1_32_trv.R
            NA1_10_dis_saldatura(x1, y1, x2, y2, _
                                NA1_31_sald_lato2, _
                                NA1_33_sald_dist_trattini, _
                                NA1_33_collin_sald, 0, "non_presente")

            ' Swapping y1 and y2 makes the right web weld run top to bottom, the reverse of the
            ' left one. The endpoints are passed to NA1_10_dis_saldatura in that order.
            VarieBanali.scambio(y1, y2)
            x1 = xCentro + NA1_32_trv.a / 2
            x2 = x1
            NA1_10_dis_saldatura(x1, y1, x2, y2, _
                                NA1_31_sald_lato2, _
                                NA1_33_sald_dist_trattini, _
                                NA1_33_collin_sald, 0, "non_presente")
        End If

        '----testo faz ai lati piastra
        x1 = xCentro + NA1_31_faz_lung / 2
        x2 = xCentro - NA1_31_faz_lung / 2
        y2 = Yan + NA1_32_trv.h + NA1_31_pia_spe + NA1_31_faz_alt
        ' This is the gusset's inclined top weld. The left end sits at the full gusset height, and
        ' the right end drops by faz_lung·tan(incl). Example: faz_lung = 200 and faz_incl = 10°
        ' give tan ≈ 0.1763, so the right end is ≈ 35.3 lower.
        y1 = y2 - NA1_31_faz_lung * Tan(VarieBanali.angoloDaGradiARad_(NA1_31_faz_incl))
        NA1_10_dis_saldatura(x1, y1, x2, y2, _
                            NA1_31_sald_lato1, _
                            NA1_33_sald_dist_trattini, _
                            NA1_33_collin_sald, 0, "non_presente")

        y1 = Yan + NA1_32_trv.h + NA1_31_pia_spe
        y2 = Yan + NA1_32_trv.h + NA1_31_pia_spe
        '----controllo se  faz_lung/2 supera bul_dist (quello messo in centro saldatura) con diametro bulloni (bul_diam)
        If xCentro - NA1_31_faz_lung / 2 > xCentro - NA1_31_pia_alt / 2 + NA1_31_bul_e1 + 2 * NA1_32_bul_dati.dianom_(-1) / 2 Then
            x1 = xCentro - NA1_31_faz_lung / 2
            x2 = x1 + NA1_31_faz_lung
            NA1_10_dis_saldatura(x1, y1, x2, y2, _
                                NA1_31_sald_lato1, _
                                NA1_33_sald_dist_trattini, _
                                NA1_33_collin_sald, 0, "non_presente")
        Else
            ' Otherwise the gusset reaches into or past the clearances, and the central weld is
            ' clipped to the inner clearance edges, −80…80 in the example above.
            x1 = xCentro - NA1_31_pia_alt / 2 + NA1_31_bul_e1 + 2 * NA1_32_bul_dati.dianom_(-1) / 2
            x2 = xCentro + NA1_31_pia_alt / 2 - NA1_31_bul_e1 - 2 * NA1_32_bul_dati.dianom_(-1) / 2
            NA1_10_dis_saldatura(x1, y1, x2, y2, _
                                NA1_31_sald_lato1, _
                                NA1_33_sald_dist_trattini, _
                                NA1_33_collin_sald, 0, "non_presente")
        End If

        '----controllo se  faz_lung/2 
        If xCentro - NA1_31_faz_lung / 2 < xCentro - NA1_31_pia_alt / 2 + NA1_31_bul_e1 - 2 * NA1_32_bul_dati.dianom_(-1) / 2 Then
            x1 = xCentro - NA1_31_faz_lung / 2
            x2 = xCentro - NA1_31_pia_alt / 2 + NA1_31_bul_e1 - 2 * NA1_32_bul_dati.dianom_(-1) / 2
            NA1_10_dis_saldatura(x1, y1, x2, y2, _
                                NA1_31_sald_lato1, _
                                NA1_33_sald_dist_trattini, _
                                NA1_33_collin_sald, 0, "non_presente")

            x1 = xCentro + NA1_31_pia_alt / 2 - NA1_31_bul_e1 + 2 * NA1_32_bul_dati.dianom_(-1) / 2
            x2 = xCentro + NA1_31_faz_lung / 2
            NA1_10_dis_saldatura(x1, y1, x2, y2, _
                                NA1_31_sald_lato1, _
                                NA1_33_sald_dist_trattini, _
                                NA1_33_collin_sald, 0, "non_presente")
        End If

        'disegno trave
        '********************
        x1 = Xan
        y1 = Yan
        ' The beam outline is drawn after the welds, anchored at the same (Xan, Yan), so the weld
        ' geometry above assumes this exact placement.
        NA1_50_pnn2_disegno_profilo_I_secco(dgfd, _
                                           NA1_32_trv, _
                                           NA1_33_collin_base, _
                                           "non_presente", _
                                           x1, _
                                           y1)

        '********************
        'disegno servizi
        '********************
        '----disegno piastra
        x1 = xCentro - NA1_31_pia_alt / 2
        y1 = Yan + NA1_32_trv.h
        ' The plate rectangle starts at the top of the beam, y = Yan + trv.h, and is pia_alt wide
        ' and pia_spe thick, centred on xCentro.
        NA1_10_dis_servizio_rettangolo_ortogonale(x1, _
                                                  y1, _
                                                  NA1_31_pia_alt, _
                                                  NA1_31_pia_spe, _
                                                  NA1_33_collin_base, 0, "non_presente")
        '----testo bulloni
        x1 = xCentro - NA1_31_pia_alt / 2 + NA1_31_bul_e1
        x2 = x1
        y1 = Yan + NA1_32_trv.h + NA1_31_pia_spe
        ' Each bolt line runs from the top of the plate down through the plate and trv.e, ending
        ' at Yan + trv.h − trv.e. This is the same level as the interrupted flange welds.
        y2 = y1 - (NA1_32_trv.e + NA1_31_pia_spe)
        NA1_10_dis_servizio_bulloni(x1, y1, x2, y2, NA1_32_bul_dati.dianom_(-1), 0, "non_presente")

        ' The right bolt is placed mirror-symmetric to the left one and reuses y1/y2 unchanged.
        x1 = xCentro + NA1_31_pia_alt / 2 - NA1_31_bul_e1
        x2 = x1
        NA1_10_dis_servizio_bulloni(x1, y1, x2, y2, NA1_32_bul_dati.dianom_(-1), 0, "non_presente")

        '----disegno piatta nervature
        If NA1_31_nerv_num <> 0 Then
            ' Stiffener outlines are drawn at both beam edges, Xan and Xan + trv.b, spanning
            ' between the two trv.e offsets.
            x1 = Xan
            x2 = x1
            y1 = Yan + NA1_32_trv.e
            y2 = Yan + NA1_32_trv.h - NA1_32_trv.e
            dgfd.aggiungiLinea(x1, y1, x2, y2, _
                               NA1_33_collin_base, 0, "non_presente", 0, 0, 1, Drawing2D.DashStyle.Solid, "DB grafico")
            x1 = Xan + NA1_32_trv.b
            x2 = x1
            dgfd.aggiungiLinea(x1, y1, x2, y2, _
                               NA1_33_collin_base, 0, "non_presente", 0, 0, 1, Drawing2D.DashStyle.Solid, "DB grafico")
            '----piattabanda sup dis
            x1 = xCentro - (NA1_32_trv.a / 2 + NA1_32_trv.R)
            ' Four short straight lines, each trv.R long in both x and y, close the root corners
            ' at xCentro ∓ (trv.a/2 + trv.R). Their ends match the weld endpoints above.
            x2 = x1 + NA1_32_trv.R
            y1 = Yan + NA1_32_trv.e
            y2 = y1 + NA1_32_trv.R
            dgfd.aggiungiLinea(x1, y1, x2, y2, _
                               NA1_33_collin_base, 0, "non_presente", 0, 0, 1, Drawing2D.DashStyle.Solid, "DB grafico")
            '----piattabanda inf dis
            y1 = Yan + NA1_32_trv.h - NA1_32_trv.e
            y2 = y1 - NA1_32_trv.R
            dgfd.aggiungiLinea(x1, y1, x2, y2, _
                               NA1_33_collin_base, 0, "non_presente", 0, 0, 1, Drawing2D.DashStyle.Solid, "DB grafico")
            '----piattabanda inf sin
            x1 = xCentro + (NA1_32_trv.a / 2 + NA1_32_trv.R)
            x2 = x1 - NA1_32_trv.R
            dgfd.aggiungiLinea(x1, y1, x2, y2, _
                               NA1_33_collin_base, 0, "non_presente", 0, 0, 1, Drawing2D.DashStyle.Solid, "DB grafico")
            '----piattabanda sup sin
            y1 = Yan + NA1_32_trv.e
            y2 = y1 + NA1_32_trv.R
            dgfd.aggiungiLinea(x1, y1, x2, y2, _
                               NA1_33_collin_base, 0, "non_presente", 0, 0, 1, Drawing2D.DashStyle.Solid, "DB grafico")
        End If

        '----disegno faz lati
        x1 = xCentro - NA1_31_faz_lung / 2
        ' The left gusset side is the full faz_alt tall, rising from the plate top.
        x2 = x1
        y1 = Yan + NA1_32_trv.h + NA1_31_pia_spe
        y2 = y1 + NA1_31_faz_alt
        dgfd.aggiungiLinea(x1, y1, x2, y2, _
                           NA1_33_collin_base, 0, "non_presente", 0, 0, 1, Drawing2D.DashStyle.Solid, "DB grafico")

        x1 = xCentro + NA1_31_faz_lung / 2
        x2 = x1
        ' The right side is shortened by faz_lung·tan(incl), so its top meets the right end of the
        ' inclined weld drawn earlier.
        y2 = y1 + NA1_31_faz_alt - NA1_31_faz_lung * Tan(VarieBanali.angoloDaGradiARad_(NA1_31_faz_incl))
        dgfd.aggiungiLinea(x1, y1, x2, y2, _
                           NA1_33_collin_base, 0, "non_presente", 0, 0, 1, Drawing2D.DashStyle.Solid, "DB grafico")

        '----faz inclinabile
        'Codici profilati con numerazione PNN
        If NA1_32_trv.Nome.Contains("IPE") Or NA1_32_trv.Nome.Contains("HL") _
                Or NA1_32_trv.Nome.Contains("HX") Or NA1_32_trv.Nome.Contains("M") Or NA1_32_trv.Nome.Contains("W") Then

            ' The band of the second profile is 3·trv.b wide for the first name group and 2·trv.b
            ' for the second. The groups are tested with Contains in this order, so any name
            ' containing "M" or "W" takes the first group even if it also contains "HE".
            x1 = xCentro - NA1_32_trv.b * 1.5
            x2 = xCentro + NA1_32_trv.b * 1.5
            larghezzaFascia = 3 * NA1_32_trv.b

        ElseIf NA1_32_trv.Nome.Contains("HE") Or NA1_32_trv.Nome.Contains("DIL") Or NA1_32_trv.Nome.Contains("HD") _
                Or NA1_32_trv.Nome.Contains("HP") Then

            x1 = xCentro - NA1_32_trv.b * 1
            x2 = xCentro + NA1_32_trv.b * 1
            larghezzaFascia = 2 * NA1_32_trv.b
        End If

        ' This continues the gusset's slope out to the band's left end. That end lies
        ' larghezzaFascia/2 − faz_lung/2 left of the gusset's left end, so it is raised by that
        ' distance times tan(incl). Example: trv.b = 100, band 300, faz_lung = 200, 10° gives
        ' 50·0.1763 ≈ 8.8 above the gusset top.
        y1 = Yan + NA1_32_trv.h + NA1_31_pia_spe + NA1_31_faz_alt + (larghezzaFascia / 2 - NA1_31_faz_lung / 2) * Tan(VarieBanali.angoloDaGradiARad_(NA1_31_faz_incl))
        y2 = y1 - larghezzaFascia * Tan(VarieBanali.angoloDaGradiARad_(NA1_31_faz_incl))
        dgfd.aggiungiLinea(x1, y1, x2, y2, _
                           NA1_33_collin_base, 0, "non_presente", 0, 0, 1, Drawing2D.DashStyle.Solid, "DB grafico")

        ' Parallel copies of the band's bottom edge are drawn at arc.e and arc.e + arc.R above it.
        ' The same three levels are then mirrored down from the top edge at arc.h.
        y1 += NA1_32_arc.e
        y2 += NA1_32_arc.e
        dgfd.aggiungiLinea(x1, y1, x2, y2, _
                           NA1_33_collin_base, 0, "non_presente", 0, 0, 1, Drawing2D.DashStyle.Solid, "DB grafico")

        y1 += NA1_32_arc.R
        y2 += NA1_32_arc.R
        dgfd.aggiungiLinea(x1, y1, x2, y2, _
                           NA1_33_collin_base, 0, "non_presente", 0, 0, 1, Drawing2D.DashStyle.Solid, "DB grafico")

        ' The top edge is the bottom-edge formula plus arc.h. The next two lines step down by
        ' arc.e and arc.R from it.
        y1 = Yan + NA1_32_trv.h + NA1_31_pia_spe + NA1_31_faz_alt + (larghezzaFascia / 2 - NA1_31_faz_lung / 2) * Tan(VarieBanali.angoloDaGradiARad_(NA1_31_faz_incl)) + NA1_32_arc.h
        y2 = y1 - larghezzaFascia * Tan(VarieBanali.angoloDaGradiARad_(NA1_31_faz_incl))
        dgfd.aggiungiLinea(x1, y1, x2, y2, _
                           NA1_33_collin_base, 0, "non_presente", 0, 0, 1, Drawing2D.DashStyle.Solid, "DB grafico")

        y1 -= NA1_32_arc.e
        y2 -= NA1_32_arc.e
        dgfd.aggiungiLinea(x1, y1, x2, y2, _
                           NA1_33_collin_base, 0, "non_presente", 0, 0, 1, Drawing2D.DashStyle.Solid, "DB grafico")

        y1 -= NA1_32_arc.R
        y2 -= NA1_32_arc.R
        dgfd.aggiungiLinea(x1, y1, x2, y2, _
                           NA1_33_collin_base, 0, "non_presente", 0, 0, 1, Drawing2D.DashStyle.Solid, "DB grafico")

        'Ascissa sinistra 
        If NA1_32_trv.Nome.Contains("IPE") Or NA1_32_trv.Nome.Contains("HL") _
                Or NA1_32_trv.Nome.Contains("HX") Or NA1_32_trv.Nome.Contains("M") Or NA1_32_trv.Nome.Contains("W") Then
            x1 = xCentro - NA1_32_trv.b * 1.5

        ElseIf NA1_32_trv.Nome.Contains("HE") Or NA1_32_trv.Nome.Contains("DIL") Or NA1_32_trv.Nome.Contains("HD") _
                Or NA1_32_trv.Nome.Contains("HP") Then

            x1 = xCentro - NA1_32_trv.b * 1
        End If

        x2 = x1
        ' The break mark spans the whole profile depth arc.h, from the band's bottom edge at its
        ' left end.
        y1 = Yan + NA1_32_trv.h + NA1_31_pia_spe + NA1_31_faz_alt + (larghezzaFascia / 2 - NA1_31_faz_lung / 2) * Tan(VarieBanali.angoloDaGradiARad_(NA1_31_faz_incl))
        y2 = y1 + NA1_32_arc.h
        NA1_10_dis_servizio_spezzadisegno(x1, y1, x2, y2, _
                                          NA1_33_lung_spezza, _
                                          NA1_33_collin_base, 0, "non_presente")

        'Ascissa destra 
        If NA1_32_trv.Nome.Contains("IPE") Or NA1_32_trv.Nome.Contains("HL") _
                Or NA1_32_trv.Nome.Contains("HX") Or NA1_32_trv.Nome.Contains("M") Or NA1_32_trv.Nome.Contains("W") Then

            x1 = xCentro + NA1_32_trv.b * 1.5
        ElseIf NA1_32_trv.Nome.Contains("HE") Or NA1_32_trv.Nome.Contains("DIL") Or NA1_32_trv.Nome.Contains("HD") _
                Or NA1_32_trv.Nome.Contains("HP") Then

            x1 = xCentro + NA1_32_trv.b * 1
        End If

        x2 = x1
        ' At the right end the band is lower by larghezzaFascia·tan(incl), so both ends of the
        ' left break mark are shifted down by that amount.
        y1 -= larghezzaFascia * Tan(VarieBanali.angoloDaGradiARad_(NA1_31_faz_incl))
        y2 -= larghezzaFascia * Tan(VarieBanali.angoloDaGradiARad_(NA1_31_faz_incl))
        NA1_10_dis_servizio_spezzadisegno(x1, y1, x2, y2, _
                                          NA1_33_lung_spezza, _
                                          NA1_33_collin_base, 0, "non_presente")

        '----disegno profilo secondo
        tipobul = NA1_32_trv.Nome
        ' The beam name is written just right of the beam's right edge, at the base level Yan.
        x2 = Xan + NA1_32_trv.b + NA1_33_distanza_quota_disegno_testo_dentro
        y2 = Yan
        dgfd.aggiungiTesto(tipobul, x2, y2, _
                           "NAT-etichetta", 0, "non_presente", 0, 0, 1, -1)

        tipobul = NA1_32_arc.Nome
        x2 = xCentro - larghezzaFascia / 2 + NA1_33_distanza_quota_disegno_testo_dentro
        ' The second profile's name is placed near the band's left end, just above the arc.e +
        ' arc.R line at that end.
        y2 = Yan + NA1_32_trv.h + NA1_31_pia_spe + NA1_31_faz_alt + (larghezzaFascia / 2 - NA1_31_faz_lung / 2) * Tan(VarieBanali.angoloDaGradiARad_(NA1_31_faz_incl)) + NA1_32_arc.e + NA1_32_arc.R + NA1_33_distanza_quota_disegno_testo_dentro
        dgfd.aggiungiTesto(tipobul, x2, y2, _
                           "NAT-etichetta", 0, "non_presente", 0, 0, 1, -1)

        '----testo sezioni
        x2 = xCentro - 0.7 * NA1_32_trv.b - NA1_33_distanza_quota_disegno_testo_fuori
        ' Section letter "A" is placed on both sides, outside ±0.7·trv.b. That is where the
        ' section A cut lines drawn at the end start.
        y2 = Yan + NA1_32_trv.h - NA1_33_altcartesto
        tipobul = "A"
        dgfd.aggiungiTesto(tipobul, x2, y2, _
                           "NAT-normale", 0, "non_presente", 0, 0, 1, -1)

        x2 = xCentro + 0.7 * NA1_32_trv.b + NA1_33_distanza_quota_disegno_testo_fuori
        dgfd.aggiungiTesto(tipobul, x2, y2, _
                           "NAT-normale", 0, "non_presente", 0, 0, 1, -1)

        tipobul = "B"
        x2 = xCentro - NA1_31_faz_lung / 2 - NA1_33_lung_spezza
        ' Letter "B" goes at the foot and head of the section B line, shifted left by lung_spezza
        ' to sit at the end of its horizontal ticks.
        y2 = Yan - 3 * NA1_33_lung_spezza - NA1_33_distanza_quota_disegno_testo_dentro
        dgfd.aggiungiTesto(tipobul, x2, y2, _
                           "NAT-normale", 0, "non_presente", 0, 0, 1, -1)

        y2 = Yan + NA1_32_trv.h + NA1_31_pia_spe + NA1_31_faz_alt + NA1_32_arc.h + 3 * NA1_33_lung_spezza + _
             NA1_33_distanza_quota_disegno_testo_fuori
        dgfd.aggiungiTesto(tipobul, x2, y2, _
                           "NAT-normale", 0, "non_presente", 0, 0, 1, -1)

        x2 = xCentro - larghezzaFascia / 2
        ' The title sits above the band's left end, at the full stack height plus 1.5 block
        ' spacings.
        y2 = Yan + NA1_32_trv.h + NA1_31_pia_spe + NA1_31_faz_alt + NA1_32_arc.h + 1.5 * NA1_33_spazio_blocchi_diversi
        tipobul = "NODO DI COPERTURA TRAVE - TRAVE [mm]"
        dgfd.aggiungiTesto(tipobul, x2, y2, _
                           "NAT-titolo", 0, "non_presente", 0, 0, 1, -1)

        'assi
        '----calcolo asse
        If NA1_32_trv.Nome.Contains("IPE") Or NA1_32_trv.Nome.Contains("HL") _
                Or NA1_32_trv.Nome.Contains("HX") Or NA1_32_trv.Nome.Contains("M") Or NA1_32_trv.Nome.Contains("W") Then
            x1 = xCentro - NA1_32_trv.b * 1.5
            x2 = xCentro + NA1_32_trv.b * 1.5
        ElseIf NA1_32_trv.Nome.Contains("HE") Or NA1_32_trv.Nome.Contains("DIL") Or NA1_32_trv.Nome.Contains("HD") _
                Or NA1_32_trv.Nome.Contains("HP") Then

            x1 = xCentro - NA1_32_trv.b * 1
            x2 = xCentro + NA1_32_trv.b * 1
        End If

        ' The dash-dot axis runs along the band's mid-depth, arc.h/2 above the bottom edge, using
        ' the same end heights as the band lines.
        y1 = Yan + NA1_32_trv.h + NA1_31_pia_spe + NA1_31_faz_alt + (larghezzaFascia / 2 - NA1_31_faz_lung / 2) * Tan(VarieBanali.angoloDaGradiARad_(NA1_31_faz_incl)) + NA1_32_arc.h / 2
        y2 = y1 - larghezzaFascia * Tan(VarieBanali.angoloDaGradiARad_(NA1_31_faz_incl))
        dgfd.aggiungiLinea(x1, y1, x2, y2, _
                           NA1_33_collin_assi, 0, "non_presente", 0, 0, 1, Drawing2D.DashStyle.DashDot, "DB grafico")

        '-------------------------------------------------------------------------
        'trace linee inclinazione fazzoletto 
        If NA1_31_faz_incl <> 0 Then

            ' The band is symmetric about xCentro, so the mean of the axis end heights is the axis
            ' height at xCentro. The horizontal reference line, arc and angle text are anchored
            ' there. At 10° the arc angle arguments are π − 0.209 ≈ 2.932 and 0.244 rad.
            y1 = (y1 - y2) / 2 + y2
            x2 = xCentro - NA1_31_faz_lung

            'linee
            dgfd.aggiungiLinea(xCentro, y1, x2, y1, _
                               NA1_33_collin_assi, 0, "non_presente", 0, 0, 1, Drawing2D.DashStyle.Solid, "DB grafico")

            'quota e arco
            dgfd.aggiungiArco(xCentro, _
                              y1, _
                              0.9 * NA1_31_faz_lung, _
                              NA1_33_collin_assi, 0, _
                              Math.PI - 1.2 * VarieBanali.angoloDaGradiARad_(NA1_31_faz_incl), _
                              1.4 * VarieBanali.angoloDaGradiARad_(NA1_31_faz_incl), _
                              "non_presente", 0, 0, 1)

            ' The angle value is written two text heights below the reference line's left end at
            ' xCentro − faz_lung.
            y2 = y1 - 2 * NA1_33_altcartesto
            dgfd.aggiungiTesto(NA1_31_faz_incl & "°", x2, y2, _
                               "NAT-normale", 0, "Inclinazione trave secondaria", 0, 0, 1, NA1_33_collin_assi)

        End If

        '********************
        'quote
        '********************
        'calcolo coordinata y della faz, z = ascissa di posizione della piastra inclinata
        pos_faz_z = Xan + NA1_32_trv.b - (xCentro - NA1_31_faz_lung / 2)
        ' pos_faz_z equals trv.b/2 + faz_lung/2, the horizontal run from the gusset's left end to
        ' the beam edge Xan + trv.b. pos_faz_y1 is the sloped gusset top at that x. Example: trv.b
        ' = 200, faz_lung = 150, 10° gives 175·0.1763 ≈ 30.9 below the gusset top.
        pos_faz_y1 = Yan + NA1_32_trv.h + NA1_31_pia_spe + NA1_31_faz_alt - pos_faz_z * Tan(VarieBanali.angoloDaGradiARad_(NA1_31_faz_incl))

        '----disegno quote per la misura della distanza in larghezza
        x1 = Xan
        y1 = Yan + NA1_32_trv.h + NA1_31_pia_spe + 0.3 * NA1_31_faz_alt
        x2 = xCentro - NA1_31_pia_alt / 2
        y2 = y1
        ' The three chained width dimensions (beam edge to plate, plate, plate to beam edge) are
        ' drawn only if two dimension-text heights fit under the sloped gusset edge at the beam's
        ' right edge. Otherwise none of them is drawn.
        If y1 + 2 * NA1_33_altcarquo < pos_faz_y1 Then
            dgfd.aggiungQuota(x1, y1, x2, y2, "NAQ-normale", 0, 0, "", 1, 1, 0, 0, 0, 0)

            x1 = xCentro - NA1_31_pia_alt / 2
            x2 = xCentro + NA1_31_pia_alt / 2
            dgfd.aggiungQuota(x1, y1, x2, y2, "NAQ-normale", 0, 0, "", 1, 1, 0, 0, 0, 0)

            x1 = xCentro + NA1_31_pia_alt / 2
            x2 = Xan + NA1_32_trv.b
            dgfd.aggiungQuota(x1, y1, x2, y2, "NAQ-normale", 0, 0, "", 1, 1, 0, 0, 0, 0)
        End If

        '********************
        'disegno linee e quote di sezioni limite (solo con colori speciali)
        '********************

        'disegno sezioni piastra
        '-------------------------------------------------
        '----larghezza 
        x1 = xCentro - 0.7 * NA1_32_trv.b
        ' The section A cut line is drawn dashed along the plate top, from ±0.7·trv.b inward to
        ' the plate edges.
        x2 = xCentro - NA1_31_pia_alt / 2
        y1 = Yan + NA1_32_trv.h + NA1_31_pia_spe
        y2 = y1
        dgfd.aggiungiLinea(x1, y1, x2, y2, _
                           NA1_33_collin_sezioni, 0, "non_presente", 0, 0, 1, Drawing2D.DashStyle.Dash, "DB grafico")

        x1 = xCentro + 0.7 * NA1_32_trv.b
        x2 = xCentro + NA1_31_pia_alt / 2
        dgfd.aggiungiLinea(x1, y1, x2, y2, _
                           NA1_33_collin_sezioni, 0, "non_presente", 0, 0, 1, Drawing2D.DashStyle.Dash, "DB grafico")

        '----lunghezza
        x1 = xCentro - 0.7 * NA1_32_trv.b
        x2 = x1
        ' y1 still holds the plate-top level from above, so both end ticks rise lung_spezza from
        ' it.
        y2 = y1 + NA1_33_lung_spezza
        dgfd.aggiungiLinea(x1, y1, x2, y2, _
                           NA1_33_collin_sezioni, 0, "non_presente", 0, 0, 1, Drawing2D.DashStyle.Dash, "DB grafico")

        x1 = xCentro + 0.7 * NA1_32_trv.b
        x2 = x1
        dgfd.aggiungiLinea(x1, y1, x2, y2, _
                           NA1_33_collin_sezioni, 0, "non_presente", 0, 0, 1, Drawing2D.DashStyle.Dash, "DB grafico")

        'disegno sezioni faz centrale
        '-------------------------------------------------
        '----larghezza
        x1 = xCentro - NA1_31_faz_lung / 2
        x2 = x1
        ' Section B is a vertical dashed line through the gusset's left end. It extends
        ' 3·lung_spezza below the beam base and 3·lung_spezza above the second profile's full
        ' height.
        y1 = Yan - 3 * NA1_33_lung_spezza
        y2 = Yan + NA1_32_trv.h + NA1_31_pia_spe + NA1_31_faz_alt + NA1_32_arc.h + 3 * NA1_33_lung_spezza
        dgfd.aggiungiLinea(x1, y1, x2, y2, _
                           NA1_33_collin_sezioni, 0, "non_presente", 0, 0, 1, Drawing2D.DashStyle.Dash, "DB grafico")

        '----lunghezza
        y2 = y1
        ' Horizontal ticks of length lung_spezza point left from both ends of the section B line.
        ' Their ends line up with the "B" labels written earlier.
        x2 = x1 - NA1_33_lung_spezza
        dgfd.aggiungiLinea(x1, y1, x2, y2, _
                           NA1_33_collin_sezioni, 0, "non_presente", 0, 0, 1, Drawing2D.DashStyle.Dash, "DB grafico")

        y2 = Yan + NA1_32_trv.h + NA1_31_pia_spe + NA1_31_faz_alt + NA1_32_arc.h + 3 * NA1_33_lung_spezza
        y1 = y2
        dgfd.aggiungiLinea(x1, y1, x2, y2, _
                           NA1_33_collin_sezioni, 0, "non_presente", 0, 0, 1, Drawing2D.DashStyle.Dash, "DB grafico")

    End Sub

End Class
