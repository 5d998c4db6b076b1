' Draws a welded stiffening rib as a rectangle with two corners cut off, adding it to the shared
' graphics object dgfd, then dimensions it and lists its data as text. All sizes come from
' module-level values. The rib spans the height of NA1_32_trv between its two e thicknesses and
' half the width left by b minus a, with each corner cut back by sald_s. Every line, dimension and
' text is placed relative to (Xan, Yan), the rib's bottom-left corner, so the caller only chooses
' that point.
Partial Public Class NA1_00_principale
    Inherits System.Windows.Forms.Form
    '
    Sub NA1_10_dis_nervat(ByVal Xan As Double, ByVal Yan As Double)
        Dim hfaz As Double  'altezza fazzoletti
        Dim hniz As Double  'altezza della parte bassa della nervatura
        Dim bfaz As Double  'larghezza fazzoletti
        Dim bniz As Double  'larghezza della parte bassa della nervatura
        Dim testo As String
        Dim x1, x2, y1, y2 As Double

        ' For example, h=300, e=15 and sald_s=10 give hfaz=270 and hniz=250, so the right edge is
        ' shorter by sald_s at each end.
        hfaz = NA1_02_Module1.NA1_32_trv.h - (2 * NA1_02_Module1.NA1_32_trv.e)
        hniz = hfaz - (2 * NA1_02_Module1.NA1_31_sald_s)
        ' With b=200 and a=20, bfaz=90 and bniz=80, so the bottom and top edges stop sald_s short
        ' of the full width.
        bfaz = (NA1_02_Module1.NA1_32_trv.b - NA1_02_Module1.NA1_32_trv.a) / 2
        bniz = bfaz - NA1_02_Module1.NA1_31_sald_s

        'disegno la nervatura
        x1 = Xan
        x2 = Xan
        y1 = Yan
        y2 = Yan + hfaz
        ' Left edge at full height hfaz; the bottom and top edges, each of length bniz, follow.
        NA1_02_Module1.dgfd.aggiungiLinea(x1, y1, x2, y2, NA1_02_Module1.NA1_33_collin_base, 0, "non_presente", 0, 0, 1, System.Drawing.Drawing2D.DashStyle.Solid, "DB grafico")
        x2 = Xan + bniz
        y2 = Yan
        NA1_02_Module1.dgfd.aggiungiLinea(x1, y1, x2, y2, NA1_02_Module1.NA1_33_collin_base, 0, "non_presente", 0, 0, 1, System.Drawing.Drawing2D.DashStyle.Solid, "DB grafico")
        y1 = Yan + hfaz
        y2 = y1
        NA1_02_Module1.dgfd.aggiungiLinea(x1, y1, x2, y2, NA1_02_Module1.NA1_33_collin_base, 0, "non_presente", 0, 0, 1, System.Drawing.Drawing2D.DashStyle.Solid, "DB grafico")
        x1 = Xan + bniz
        y1 = Yan
        x2 = Xan + bfaz
        y2 = Yan + NA1_02_Module1.NA1_31_sald_s
        ' Lower corner cut, from the end of the bottom edge to the foot of the right edge, sald_s
        ' across and sald_s up.
        NA1_02_Module1.dgfd.aggiungiLinea(x1, y1, x2, y2, NA1_02_Module1.NA1_33_collin_base, 0, "non_presente", 0, 0, 1, System.Drawing.Drawing2D.DashStyle.Solid, "DB grafico")
        x1 = Xan + bfaz
        x2 = x1
        y1 = Yan + NA1_02_Module1.NA1_31_sald_s
        y2 = y1 + hniz
        ' The right edge spans hniz, from Yan+sald_s to Yan+hfaz-sald_s.
        NA1_02_Module1.dgfd.aggiungiLinea(x1, y1, x2, y2, NA1_02_Module1.NA1_33_collin_base, 0, "non_presente", 0, 0, 1, System.Drawing.Drawing2D.DashStyle.Solid, "DB grafico")
        x1 = Xan + bniz
        y1 = Yan + hfaz
        ' Upper corner cut; x2 and y2 still hold the top of the right edge, which closes the
        ' outline.
        NA1_02_Module1.dgfd.aggiungiLinea(x1, y1, x2, y2, NA1_02_Module1.NA1_33_collin_base, 0, "non_presente", 0, 0, 1, System.Drawing.Drawing2D.DashStyle.Solid, "DB grafico")

        'quote delle dimensioni principali
        'quote a sx
        x1 = Xan - NA1_02_Module1.NA1_33_distanza_quota_disegno_testo_fuori
        y1 = Yan
        x2 = x1
        y2 = Yan + hfaz
        ' Overall height, set on the left at the outer offset from the drawing.
        NA1_02_Module1.dgfd.aggiungQuota(x1, y1, x2, y2, "NAQ-normale", 0, 0, "", 1, 1, 0, 0, 0, 0)
        'quote a dx
        x1 = Xan + bfaz + NA1_02_Module1.NA1_33_distanza_quota_disegno_testo_dentro
        x2 = x1
        y2 = y1 + NA1_02_Module1.NA1_31_sald_s
        ' y1 still equals Yan from the left dimension. The right-side chain is sald_s, then hniz,
        ' then sald_s, each segment built from y1 after scambio. The three add up to hfaz
        ' (10+250+10=270 in the example).
        NA1_02_Module1.dgfd.aggiungQuota(x1, y1, x2, y2, "NAQ-normale", 0, 0, "", 1, 1, 0, 0, 0, 0)
        na101.VarBan.VarieBanali.scambio(y1, y2)
        y2 = y1 + hniz
        NA1_02_Module1.dgfd.aggiungQuota(x1, y1, x2, y2, "NAQ-normale", 0, 0, "", 1, 1, 0, 0, 0, 0)
        na101.VarBan.VarieBanali.scambio(y1, y2)
        y2 = y1 + NA1_02_Module1.NA1_31_sald_s
        NA1_02_Module1.dgfd.aggiungQuota(x1, y1, x2, y2, "NAQ-normale", 0, 0, "", 1, 1, 0, 0, 0, 0)
        'quote sotto
        x1 = Xan
        x2 = Xan + bniz
        y1 = Yan - NA1_02_Module1.NA1_33_distanza_quota_disegno_testo_dentro
        y2 = y1
        ' Bottom chain bniz then sald_s, which together give bfaz (80+10=90).
        NA1_02_Module1.dgfd.aggiungQuota(x1, y1, x2, y2, "NAQ-normale", 0, 0, "", 1, 1, 0, 0, 0, 0)
        na101.VarBan.VarieBanali.scambio(x1, x2)
        x2 = x1 + NA1_02_Module1.NA1_31_sald_s
        NA1_02_Module1.dgfd.aggiungQuota(x1, y1, x2, y2, "NAQ-normale", 0, 0, "", 1, 1, 0, 0, 0, 0)

        'quota totale sotto
        x1 = Xan
        x2 = Xan + bfaz
        ' y1 still holds the chain's level, so the overall width sits one spacing step lower.
        y1 -= NA1_02_Module1.NA1_33_distanza_quote_multiple
        y2 = y1
        NA1_02_Module1.dgfd.aggiungQuota(x1, y1, x2, y2, "NAQ-normale", 0, 0, "", 1, 1, 0, 0, 0, 0)


        ' Thickness text goes above the top edge, and the label goes two text heights above it.
        testo = "Spessore: " & NA1_02_Module1.NA1_31_nerv_spe & " mm"
        x2 = Xan
        y2 = Yan + hfaz + NA1_02_Module1.NA1_33_spazio_elementi_stesso_blocco
        NA1_02_Module1.dgfd.aggiungiTesto(testo, x2, y2, "NAT-normale", 0, "non_presente", 0, 0, 1, -1)
        testo = "Nervatura di irrigidimento"
        y2 += 2 * NA1_02_Module1.NA1_33_altcartesto
        NA1_02_Module1.dgfd.aggiungiTesto(testo, x2, y2, "NAT-etichetta", 0, "non_presente", 0, 0, 1, -1)
        ' The data column starts to the right of the right-hand dimensions, past their text height
        ' and the block spacing.
        x2 = Xan + bfaz + NA1_02_Module1.NA1_33_distanza_quota_disegno_testo_dentro + NA1_02_Module1.NA1_33_altcarquo + NA1_02_Module1.NA1_33_spazio_blocchi_diversi
        ' Four lines step down two text heights each, from Yan plus four text heights to Yan minus
        ' two.
        y2 = Yan + (4 * NA1_02_Module1.NA1_33_altcartesto)
        testo = "Piastre in acciaio tipo: " & MA1_modulo.MA4_acc_nome_(-1, 0)
        NA1_02_Module1.dgfd.aggiungiTesto(testo, x2, y2, "NAT-normale", 0, "non_presente", 0, 0, 1, -1)
        y2 -= 2 * NA1_02_Module1.NA1_33_altcartesto
        testo = "Viti classe: " & MA1_modulo.MA4_viti_nome_(-1, 0)
        NA1_02_Module1.dgfd.aggiungiTesto(testo, x2, y2, "NAT-normale", 0, "non_presente", 0, 0, 1, -1)
        y2 -= 2 * NA1_02_Module1.NA1_33_altcartesto
        testo = "Lato saldature fazzoletti: " & NA1_02_Module1.NA1_31_sald_lato1 & " mm"
        NA1_02_Module1.dgfd.aggiungiTesto(testo, x2, y2, "NAT-normale", 0, "non_presente", 0, 0, 1, -1)
        y2 -= 2 * NA1_02_Module1.NA1_33_altcartesto
        testo = "Lato saldature nervatura: " & NA1_02_Module1.NA1_31_sald_lato2 & " mm"
        NA1_02_Module1.dgfd.aggiungiTesto(testo, x2, y2, "NAT-normale", 0, "non_presente", 0, 0, 1, -1)

    End Sub

End Class
