' Draws two views of a joint into the dgfd drawing from an anchor point (Xan, Yan) and the shared
' NA1_31, NA1_32 and NA1_33 values. NA1_10_dis_giunto1 draws a rectangle with two welded inner
' rectangles, four holes, dimensions and captions. NA1_10_dis_giunto0 draws the base strip with a
' sloped-top piece on it, hidden hole edges and dimensions. Every coordinate derives from the
' anchor and those shared values, so they must hold their final figures before either routine is
' called. Each routine reuses C_, D_, C2_ and D2_, often building each point on the previous one,
' so statement order matters.
Imports System.Math
Imports na101.VarBan.VarieBanali

Partial Public Class NA1_00_principale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The base is NA1_31_pia_alt wide in X and NA1_31_pia_larg in Y, with two NA1_31_faz_lung by
    ''' NA1_31_faz_spe rectangles centred in X inside it.
    ''' </summary>
    Sub NA1_10_dis_giunto1(ByVal Xan As Double, ByVal Yan As Double)
        Dim Testo$
        Dim C_, C2_, D_, D2_ As Double
        C2_ = Xan + (NA1_31_pia_alt - NA1_31_faz_lung) / 2
        ' The pieces together span NA1_32_arc.b minus twice NA1_31_faz_rientr, centred in Y: with
        ' pia_larg 200, b 100 and rientr 5, the first bottom edge sits at Yan+55 and the second
        ' piece's top at Yan+145.
        D2_ = Yan + (NA1_31_pia_larg - NA1_32_arc.b + 2 * NA1_31_faz_rientr) / 2

        C_ = C2_ + NA1_31_faz_lung
        D_ = D2_
        NA1_10_dis_saldatura(C_, D_, C2_, D2_, NA1_31_sald_lato1, NA1_33_sald_dist_trattini, NA1_33_collin_sald)

        ' Moves to the second piece's bottom edge (Yan+135 in the example above), matching the
        ' rectangle drawn further down.
        D_ = D_ + NA1_32_arc.b - NA1_31_faz_spe - 2 * NA1_31_faz_rientr
        D2_ = D_
        NA1_10_dis_saldatura(C_, D_, C2_, D2_, NA1_31_sald_lato1, NA1_33_sald_dist_trattini, NA1_33_collin_sald)

        ' From here the welds run from left to right, while the first two ran from right to left.
        scambio(C_, C2_)
        D_ = D_ + NA1_31_faz_spe
        D2_ = D_
        NA1_10_dis_saldatura(C_, D_, C2_, D2_, NA1_31_sald_lato1, NA1_33_sald_dist_trattini, NA1_33_collin_sald)

        ' The net shift from the first bottom edge is NA1_31_faz_spe, so this last weld lies on
        ' the first piece's top edge.
        D_ = D_ - NA1_32_arc.b + NA1_31_faz_spe + 2 * NA1_31_faz_rientr
        D2_ = D_
        NA1_10_dis_saldatura(C_, D_, C2_, D2_, NA1_31_sald_lato1, NA1_33_sald_dist_trattini, NA1_33_collin_sald)

        NA1_10_dis_servizio_rettangolo_ortogonale(Xan, Yan, NA1_31_pia_alt, NA1_31_pia_larg, NA1_33_collin_base)
        C_ = Xan + (NA1_31_pia_alt - NA1_31_faz_lung) / 2
        D_ = Yan + (NA1_31_pia_larg - NA1_32_arc.b + 2 * NA1_31_faz_rientr) / 2
        NA1_10_dis_servizio_rettangolo_ortogonale(C_, D_, NA1_31_faz_lung, NA1_31_faz_spe, NA1_33_collin_base)
        D2_ = D_ + NA1_32_arc.b - NA1_31_faz_spe - 2 * NA1_31_faz_rientr
        NA1_10_dis_servizio_rettangolo_ortogonale(C_, D2_, NA1_31_faz_lung, NA1_31_faz_spe, NA1_33_collin_base)
        ' Holes sit NA1_31_bul_e2 in from each X edge and NA1_31_bul_e1 in from each Y edge, with
        ' radius half of NA1_50_bul_foro_().
        C_ = Xan + NA1_31_bul_e2
        D_ = Yan + NA1_31_bul_e1
        dgfd.aggiungiArco(C_, D_, NA1_50_bul_foro_() / 2, NA1_33_collin_base)
        C_ = Xan + NA1_31_pia_alt - NA1_31_bul_e2
        dgfd.aggiungiArco(C_, D_, NA1_50_bul_foro_() / 2, NA1_33_collin_base)
        C_ = Xan + NA1_31_bul_e2
        D_ = Yan + NA1_31_pia_larg - NA1_31_bul_e1
        dgfd.aggiungiArco(C_, D_, NA1_50_bul_foro_() / 2, NA1_33_collin_base)
        C_ = Xan + NA1_31_pia_alt - NA1_31_bul_e2
        dgfd.aggiungiArco(C_, D_, NA1_50_bul_foro_() / 2, NA1_33_collin_base)
        'QUOTE PIASTRA------------
        C_ = Xan - NA1_33_distanza_quota_disegno_testo_fuori
        D_ = Yan
        C2_ = C_
        D2_ = D_ + NA1_31_bul_e1
        dgfd.aggiungQuota(C_, D_, C2_, D2_, "NAQ-normale")
        D_ = D2_
        D2_ = Yan + NA1_31_pia_larg - NA1_31_bul_e1
        dgfd.aggiungQuota(C_, D_, C2_, D2_, "NAQ-normale")
        D_ = D2_
        D2_ = Yan + NA1_31_pia_larg
        dgfd.aggiungQuota(C_, D_, C2_, D2_, "NAQ-normale")
        ' The total width dimension sits one NA1_33_distanza_quote_multiple further out, so it
        ' clears the chain.
        C_ = C_ - NA1_33_distanza_quote_multiple
        C2_ = C_
        D_ = Yan
        D2_ = D_ + NA1_31_pia_larg
        dgfd.aggiungQuota(C_, D_, C2_, D2_, "NAQ-normale")
        'quote bullone
        C_ = Xan
        D_ = Yan - NA1_33_distanza_quota_disegno_testo_dentro
        C2_ = Xan + NA1_31_bul_e2
        D2_ = D_
        dgfd.aggiungQuota(C_, D_, C2_, D2_, "NAQ-normale")
        ' After scambio, C2_ is reset, so each bottom dimension starts at the previous end point.
        scambio(C_, C2_)
        C2_ = Xan + NA1_31_pia_alt - NA1_31_bul_e2
        dgfd.aggiungQuota(C_, D_, C2_, D2_, "NAQ-normale")
        scambio(C_, C2_)
        C2_ = Xan + NA1_31_pia_alt
        dgfd.aggiungQuota(C_, D_, C2_, D2_, "NAQ-normale")
        'FINE SENZA TESTO------------
        C_ = Xan
        ' The overall length goes one NA1_33_distanza_quote_multiple beyond the chain.
        D_ = D_ - NA1_33_distanza_quote_multiple
        C2_ = C_ + NA1_31_pia_alt
        D2_ = D_
        dgfd.aggiungQuota(C_, D_, C2_, D2_, "NAQ-normale")
        'TESTO----------------
        Testo$ = "Fori: " & Chr(216) & NA1_50_bul_foro_()
        C2_ = Xan
        ' The three captions stack past the Y edge of the base at Yan + NA1_31_pia_larg, spaced 2
        ' * NA1_33_altcartesto apart.
        D2_ = Yan + NA1_31_pia_larg + NA1_33_spazio_elementi_stesso_blocco
        dgfd.aggiungiTesto(Testo$, C2_, D2_, "NAT-normale")
        Testo$ = "Bulloni: 4" & Chr(216) & NA1_32_bul_dati.dianom_()
        C2_ = Xan
        D2_ = D2_ + 2 * NA1_33_altcartesto
        dgfd.aggiungiTesto(Testo$, C2_, D2_, "NAT-normale")
        Testo$ = "Sezione A-A"
        C2_ = Xan
        D2_ = D2_ + 2 * NA1_33_altcartesto
        dgfd.aggiungiTesto(Testo$, C2_, D2_, "NAT-etichetta")
    End Sub




    ''' <summary>
    ''' The base strip is NA1_31_pia_alt by NA1_31_pia_spe, with a piece of width NA1_31_faz_lung
    ''' centred on its upper edge.
    ''' </summary>
    Sub NA1_10_dis_giunto0(ByVal Xan As Double, ByVal Yan As Double)

        Dim C_, D_, C2_, D2_ As Double

        ' The weld runs along the strip's upper edge, exactly under the piece.
        C_ = Xan + NA1_31_pia_alt / 2 - NA1_31_faz_lung / 2
        C2_ = Xan + NA1_31_pia_alt / 2 + NA1_31_faz_lung / 2
        D_ = Yan + NA1_31_pia_spe
        D2_ = D_
        NA1_10_dis_saldatura(C_, D_, C2_, D2_, NA1_31_sald_lato1, NA1_33_sald_dist_trattini, NA1_33_collin_sald)

        NA1_10_dis_servizio_rettangolo_ortogonale(Xan, Yan, NA1_31_pia_alt, NA1_31_pia_spe, NA1_33_collin_base)


        C_ = Xan + (NA1_31_pia_alt - NA1_31_faz_lung) / 2
        D_ = Yan + NA1_31_pia_spe
        C2_ = C_
        D2_ = D_ + NA1_31_faz_alt

        dgfd.aggiungiLinea(C_, D_, C2_, D2_, NA1_33_collin_base)
        C_ = C2_ + NA1_31_faz_lung
        ' The sloped top drops NA1_31_faz_lung times the tangent of NA1_31_faz_incl: for a length
        ' of 100 at 45 degrees, the right edge is 100 shorter than NA1_31_faz_alt.
        D_ = D2_ - NA1_31_faz_lung * Tan(angoloDaGradiARad_(NA1_31_faz_incl))
        dgfd.aggiungiLinea(C_, D_, C2_, D2_, NA1_33_collin_base)
        C2_ = C_
        D2_ = Yan + NA1_31_pia_spe
        dgfd.aggiungiLinea(C_, D_, C2_, D2_, NA1_33_collin_base)
        '-----------Fori-----------
        C_ = Xan + NA1_31_bul_e2 - NA1_50_bul_foro_() / 2
        C2_ = C_
        dgfd.aggiungiLinea(C_, Yan, C2_, Yan + NA1_31_pia_spe, NA1_33_collin_base, , , , , , System.Drawing.Drawing2D.DashStyle.Dot)
        C_ = Xan + NA1_31_bul_e2 + NA1_50_bul_foro_() / 2
        C2_ = C_
        dgfd.aggiungiLinea(C_, Yan, C2_, Yan + NA1_31_pia_spe, NA1_33_collin_base, , , , , , System.Drawing.Drawing2D.DashStyle.Dot)
        C_ = Xan + NA1_31_pia_alt - NA1_31_bul_e2 - NA1_50_bul_foro_() / 2
        C2_ = C_
        dgfd.aggiungiLinea(C_, Yan, C2_, Yan + NA1_31_pia_spe, NA1_33_collin_base, , , , , , System.Drawing.Drawing2D.DashStyle.Dot)
        C_ = Xan + NA1_31_pia_alt - NA1_31_bul_e2 + NA1_50_bul_foro_() / 2
        C2_ = C_
        dgfd.aggiungiLinea(C_, Yan, C2_, Yan + NA1_31_pia_spe, NA1_33_collin_base, , , , , , System.Drawing.Drawing2D.DashStyle.Dot)
        '-----------QUOTE-----------
        C_ = Xan
        D_ = Yan - NA1_33_distanza_quota_disegno_testo_dentro
        ' Chained bottom dimensions give the left margin, the piece width and the right margin.
        C2_ = Xan + (NA1_31_pia_alt - NA1_31_faz_lung) / 2
        D2_ = D_
        dgfd.aggiungQuota(C_, D_, C2_, D2_, "NAQ-normale")
        C_ = C2_ + NA1_31_faz_lung
        dgfd.aggiungQuota(C_, D_, C2_, D2_, "NAQ-normale")
        C2_ = C_ + (NA1_31_pia_alt - NA1_31_faz_lung) / 2
        dgfd.aggiungQuota(C_, D_, C2_, D2_, "NAQ-normale")
        C_ = Xan - NA1_33_distanza_quota_disegno_testo_fuori
        D_ = Yan
        C2_ = C_
        D2_ = D_ + NA1_31_pia_spe
        dgfd.aggiungQuota(C_, D_, C2_, D2_, "NAQ-normale", , , "grbposiztesto=1")
        ' D2_ still holds the strip's top, so this dimension spans the piece height
        ' NA1_31_faz_alt.
        D_ = D2_ + NA1_31_faz_alt
        dgfd.aggiungQuota(C_, D_, C2_, D2_, "NAQ-normale")
        C_ = Xan + NA1_31_pia_alt + NA1_33_distanza_quota_disegno_testo_dentro
        D_ = Yan + NA1_31_pia_spe
        C2_ = C_
        ' The right dimension gives the short side of the sloped piece, NA1_31_faz_alt minus the
        ' slope drop.
        D2_ = D_ + NA1_31_faz_alt - NA1_31_faz_lung * Tan(angoloDaGradiARad_(NA1_31_faz_incl))
        dgfd.aggiungQuota(C_, D_, C2_, D2_, "NAQ-normale")
    End Sub


End Class
