' Draws one section view into dgfd, with its text label "Sezione B-B". The view shows a side strip
' of the NA1_32_trv beam with its flanges, root-radius lines and zero, one or two NA1_31 ribs, the
' plate on its top flange, two upright faz pieces and the NA1_32_arc profile on top of them.
' Welds, bolts, dimensions, labels and dash-dot axes are added too. All sizes come from the form's
' NA1_31_, NA1_32_ and NA1_33_ fields as they stand at call time. Every shape is centred on Xmez,
' and the method's only output is what it adds to dgfd.
Option Explicit On
Imports System.Drawing.Drawing2D
Imports System.Math
Partial Public Class NA1_00_principale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Xan, Yan is the start corner of the beam strip: x grows along the strip and y grows from the
    ''' bottom flange toward the plate, since the top flange sits at Yan + h - e and everything else
    ''' stacks above it.
    ''' </summary>
    Sub NA1_10_dis_latoTrave(ByVal Xan As Double, ByVal Yan As Double)

        Dim lar As Double
        ' The first branch is tested first, so a name matching strings from both lists gets the 3×
        ' length. A name matching neither leaves lar at 0, so the strip, its flanges and its axis
        ' have no length.
        If NA1_32_trv.Nome.Contains("IPE") Or NA1_32_trv.Nome.Contains("HL") Or NA1_32_trv.Nome.Contains("HX") Or NA1_32_trv.Nome.Contains("M") Or NA1_32_trv.Nome.Contains("W") Then
            lar = 3 * NA1_31_pia_larg
        ElseIf NA1_32_trv.Nome.Contains("HE") Or NA1_32_trv.Nome.Contains("DIL") Or NA1_32_trv.Nome.Contains("HD") Or NA1_32_trv.Nome.Contains("HP") Then
            lar = 2 * NA1_31_pia_larg
        End If

        ' Xmez is the horizontal centre of the strip, for example Xan = 0 and lar = 600 give Xmez
        ' = 300, and the plate, ribs, faz pieces and arc profile are all centred on it.
        Dim Xmez As Double = Xan + lar / 2
        ' Two ribs are placed with their outer faces lan2 apart, in line with the inner faces of
        ' the faz pieces. For example arc.b = 200 and faz_rientr = 10 give lan2 = 180, so the ribs
        ' span Xmez - 90 to Xmez + 90.
        Dim lan2 As Double = NA1_32_arc.b - 2 * NA1_31_faz_rientr
        Dim nome As String
        Dim X1 As Double
        Dim X2 As Double
        Dim Y1 As Double
        Dim Y2 As Double

        ' The rib welds start at the inner face of the bottom flange and run over the clear height
        ' h - 2e between the flanges. No weld or rib is drawn when NA1_31_nerv_num is anything
        ' other than 1 or 2.
        If NA1_31_nerv_num = 1 Then
            X1 = Xmez - NA1_31_nerv_spe / 2
            Y1 = Yan + NA1_32_trv.e
            NA1_10_dis_sald_nerv_sez(X1, Y1, NA1_32_trv.h - 2 * NA1_32_trv.e, NA1_32_trv.R, NA1_31_nerv_spe, NA1_31_sald_lato2, NA1_33_sald_dist_trattini, NA1_33_collin_sald, 0, "non_presente")
        ElseIf NA1_31_nerv_num = 2 Then
            X1 = Xmez - lan2 / 2
            Y1 = Yan + NA1_32_trv.e
            NA1_10_dis_sald_nerv_sez(X1, Y1, NA1_32_trv.h - 2 * NA1_32_trv.e, NA1_32_trv.R, NA1_31_nerv_spe, NA1_31_sald_lato2, NA1_33_sald_dist_trattini, NA1_33_collin_sald, 0, "non_presente")
            X1 = Xmez + lan2 / 2 - NA1_31_nerv_spe
            NA1_10_dis_sald_nerv_sez(X1, Y1, NA1_32_trv.h - 2 * NA1_32_trv.e, NA1_32_trv.R, NA1_31_nerv_spe, NA1_31_sald_lato2, NA1_33_sald_dist_trattini, NA1_33_collin_sald, 0, "non_presente")
        End If

        ' X1 is the outer corner of the left faz piece: Xmez - b/2 + faz_rientr + faz_spe. The
        ' four weld arcs that follow go around that piece's corners, at the plate top and at
        ' faz_alt above it.
        X1 = Xmez - NA1_32_arc.b / 2 + NA1_31_faz_spe + NA1_31_faz_rientr
        Y1 = Yan + NA1_32_trv.h + NA1_31_pia_spe
        dgfd.aggiungiArco(X1, Y1, NA1_31_sald_lato1, NA1_33_collin_sald, 0, 0, PI / 2, "non_presente", 0, 0, 1)

        Y1 = Y1 + NA1_31_faz_alt
        dgfd.aggiungiArco(X1, Y1, NA1_31_sald_lato1, NA1_33_collin_sald, 0, -PI / 2, PI / 2, "non_presente", 0, 0, 1)

        X1 = X1 - NA1_31_faz_spe
        ' An inset of 1e-7 or less counts as zero, so the corner that lines up with the arc flange
        ' edge gets the wider angular arguments (PI/2 then PI) in place of a single quarter.
        If NA1_31_faz_rientr > 0.0000001 Then
            dgfd.aggiungiArco(X1, Y1, NA1_31_sald_lato1, NA1_33_collin_sald, 0, PI, PI / 2, "non_presente", 0, 0, 1)
        Else
            dgfd.aggiungiArco(X1, Y1, NA1_31_sald_lato1, NA1_33_collin_sald, 0, PI / 2, PI, "non_presente", 0, 0, 1)
        End If


        Y1 = Yan + NA1_32_trv.h + NA1_31_pia_spe
        dgfd.aggiungiArco(X1, Y1, NA1_31_sald_lato1, NA1_33_collin_sald, 0, PI / 2, PI / 2, "non_presente", 0, 0, 1)

        ' Same weld pattern for the right faz piece, starting from its corner at Xmez + b/2 -
        ' faz_rientr and working back by faz_spe.
        X1 = Xmez + NA1_32_arc.b / 2 - NA1_31_faz_rientr
        Y1 = Yan + NA1_32_trv.h + NA1_31_pia_spe
        dgfd.aggiungiArco(X1, Y1, NA1_31_sald_lato1, NA1_33_collin_sald, 0, 0, PI / 2, "non_presente", 0, 0, 1)

        Y1 = Y1 + NA1_31_faz_alt
        If NA1_31_faz_rientr > 0.0000001 Then
            dgfd.aggiungiArco(X1, Y1, NA1_31_sald_lato1, NA1_33_collin_sald, 0, -PI / 2, PI / 2, "non_presente", 0, 0, 1)
        Else
            dgfd.aggiungiArco(X1, Y1, NA1_31_sald_lato1, NA1_33_collin_sald, 0, 3 * PI / 2, PI, "non_presente", 0, 0, 1)
        End If



        X1 = X1 - NA1_31_faz_spe
        dgfd.aggiungiArco(X1, Y1, NA1_31_sald_lato1, NA1_33_collin_sald, 0, PI, PI / 2, "non_presente", 0, 0, 1)

        Y1 = Yan + NA1_32_trv.h + NA1_31_pia_spe
        dgfd.aggiungiArco(X1, Y1, NA1_31_sald_lato1, NA1_33_collin_sald, 0, PI / 2, PI / 2, "non_presente", 0, 0, 1)


        '....disegno anima
        NA1_10_dis_servizio_rettangolo_ortogonale(Xan, Yan, lar, NA1_32_trv.e, NA1_33_collin_base, 0, "non_presente")
        Y1 = Yan + NA1_32_trv.h - NA1_32_trv.e
        NA1_10_dis_servizio_rettangolo_ortogonale(Xan, Y1, lar, NA1_32_trv.e, NA1_33_collin_base, 0, "non_presente")

        'disegno i due raccordi flangia nervatura
        If NA1_31_nerv_num = 0 Then
            Y1 = Yan + NA1_32_trv.e + NA1_32_trv.R
            X1 = Xan
            X2 = Xan + lar
            Y2 = Y1
            dgfd.aggiungiLinea(X1, Y1, X2, Y2, NA1_33_collin_base, 0, "non_presente", 0, 0, 1, DashStyle.Solid, "DB grafico")
            Y1 = Yan + NA1_32_trv.h - NA1_32_trv.e - NA1_32_trv.R
            Y2 = Y1
            dgfd.aggiungiLinea(X1, Y1, X2, Y2, NA1_33_collin_base, 0, "non_presente", 0, 0, 1, DashStyle.Solid, "DB grafico")

        ElseIf NA1_31_nerv_num = 1 Then
            Y1 = Yan + NA1_32_trv.e + NA1_32_trv.R
            X1 = Xan
            X2 = Xmez - NA1_31_nerv_spe / 2
            Y2 = Y1
            dgfd.aggiungiLinea(X1, Y1, X2, Y2, NA1_33_collin_base, 0, "non_presente", 0, 0, 1, DashStyle.Solid, "DB grafico")
            Y1 = Yan + NA1_32_trv.h - NA1_32_trv.e - NA1_32_trv.R
            Y2 = Y1
            dgfd.aggiungiLinea(X1, Y1, X2, Y2, NA1_33_collin_base, 0, "non_presente", 0, 0, 1, DashStyle.Solid, "DB grafico")
            X1 = Xmez + NA1_31_nerv_spe / 2
            X2 = Xan + lar
            dgfd.aggiungiLinea(X1, Y1, X2, Y2, NA1_33_collin_base, 0, "non_presente", 0, 0, 1, DashStyle.Solid, "DB grafico")
            Y1 = Yan + NA1_32_trv.e + NA1_32_trv.R
            Y2 = Y1
            dgfd.aggiungiLinea(X1, Y1, X2, Y2, NA1_33_collin_base, 0, "non_presente", 0, 0, 1, DashStyle.Solid, "DB grafico")

        ElseIf NA1_31_nerv_num = 2 Then
            Y1 = Yan + NA1_32_trv.e + NA1_32_trv.R
            X1 = Xan
            X2 = Xmez - lan2 / 2
            Y2 = Y1
            dgfd.aggiungiLinea(X1, Y1, X2, Y2, NA1_33_collin_base, 0, "non_presente", 0, 0, 1, DashStyle.Solid, "DB grafico")
            Y1 = Yan + NA1_32_trv.h - NA1_32_trv.e - NA1_32_trv.R
            Y2 = Y1
            dgfd.aggiungiLinea(X1, Y1, X2, Y2, NA1_33_collin_base, 0, "non_presente", 0, 0, 1, DashStyle.Solid, "DB grafico")
            X1 = Xmez + lan2 / 2
            X2 = Xan + lar
            dgfd.aggiungiLinea(X1, Y1, X2, Y2, NA1_33_collin_base, 0, "non_presente", 0, 0, 1, DashStyle.Solid, "DB grafico")
            Y1 = Yan + NA1_32_trv.e + NA1_32_trv.R
            Y2 = Y1
            dgfd.aggiungiLinea(X1, Y1, X2, Y2, NA1_33_collin_base, 0, "non_presente", 0, 0, 1, DashStyle.Solid, "DB grafico")

            ' With two ribs, the middle segment runs between the inner faces of the ribs, each
            ' face being lan2/2 - nerv_spe from Xmez.
            X1 = Xmez - lan2 / 2 + NA1_31_nerv_spe
            X2 = Xmez + lan2 / 2 - NA1_31_nerv_spe
            dgfd.aggiungiLinea(X1, Y1, X2, Y2, NA1_33_collin_base, 0, "non_presente", 0, 0, 1, DashStyle.Solid, "DB grafico")
            Y1 = Yan + NA1_32_trv.h - NA1_32_trv.e - NA1_32_trv.R
            Y2 = Y1
            dgfd.aggiungiLinea(X1, Y1, X2, Y2, NA1_33_collin_base, 0, "non_presente", 0, 0, 1, DashStyle.Solid, "DB grafico")

        End If

        Y1 = Yan + NA1_32_trv.e
        If NA1_31_nerv_num = 1 Then
            ' (lar - nerv_spe)/2 from Xan equals Xmez - nerv_spe/2, so the single rib is centred
            ' like its welds and dimensions.
            X1 = Xan + (lar - NA1_31_nerv_spe) / 2
            NA1_10_dis_servizio_rettangolo_ortogonale(X1, Y1, NA1_31_nerv_spe, NA1_32_trv.h - 2 * NA1_32_trv.e, NA1_33_collin_base, 0, "non_presente")
        ElseIf NA1_31_nerv_num = 2 Then
            X1 = Xmez - lan2 / 2
            NA1_10_dis_servizio_rettangolo_ortogonale(X1, Y1, NA1_31_nerv_spe, NA1_32_trv.h - 2 * NA1_32_trv.e, NA1_33_collin_base, 0, "non_presente")
            X1 = Xmez + lan2 / 2 - NA1_31_nerv_spe
            NA1_10_dis_servizio_rettangolo_ortogonale(X1, Y1, NA1_31_nerv_spe, NA1_32_trv.h - 2 * NA1_32_trv.e, NA1_33_collin_base, 0, "non_presente")
        End If

        '....disegno la piastra
        X1 = Xmez - NA1_31_pia_larg / 2
        Y1 = Yan + NA1_32_trv.h
        NA1_10_dis_servizio_rettangolo_ortogonale(X1, Y1, NA1_31_pia_larg, NA1_31_pia_spe, NA1_33_collin_base, 0, "non_presente")

        ' This reduces to Xmez - arc.b/2 + faz_rientr, so the left faz piece is inset faz_rientr
        ' from the arc flange edge and sits on the plate top.
        X1 = X1 + (NA1_31_pia_larg - NA1_32_arc.b + 2 * NA1_31_faz_rientr) / 2
        Y1 = Y1 + NA1_31_pia_spe
        NA1_10_dis_servizio_rettangolo_ortogonale(X1, Y1, NA1_31_faz_spe, NA1_31_faz_alt, NA1_33_collin_base, 0, "non_presente")

        X1 = Xmez + NA1_32_arc.b / 2 - NA1_31_faz_spe - NA1_31_faz_rientr
        NA1_10_dis_servizio_rettangolo_ortogonale(X1, Y1, NA1_31_faz_spe, NA1_31_faz_alt, NA1_33_collin_base, 0, "non_presente")



        '......disegno le due spezzate

        X1 = Xan
        X2 = X1
        Y1 = Yan
        Y2 = Yan + NA1_32_trv.h
        ' Break marks run the full depth h at both ends of the strip, to show that the beam
        ' continues beyond the view.
        NA1_10_dis_servizio_spezzadisegno(X1, Y1, X2, Y2, NA1_33_lung_spezza, NA1_33_collin_base, 0, "non_presente")

        X1 = Xan + lar
        X2 = X1
        NA1_10_dis_servizio_spezzadisegno(X1, Y1, X2, Y2, NA1_33_lung_spezza, NA1_33_collin_base, 0, "non_presente")

        X1 = Xmez - NA1_32_arc.b / 2
        Y1 = Yan + NA1_32_trv.h + NA1_31_pia_spe + NA1_31_faz_alt
        ' The arc profile is drawn with its left edge at Xmez - b/2 and its base on top of the faz
        ' pieces, at plate top + faz_alt.
        NA1_50_pnn2_disegno_profilo_I_secco(dgfd, NA1_32_arc, NA1_33_collin_base, "non_presente", X1, Y1)

        X1 = Xmez - NA1_31_pia_larg / 2 + NA1_31_bul_e1
        X2 = X1
        ' Each bolt axis is bul_e1 in from a plate edge and runs from the plate top down through
        ' the plate thickness and the top flange, ending at Yan + h - e.
        Y1 = Yan + NA1_32_trv.h + NA1_31_pia_spe
        Y2 = Y1 - NA1_31_pia_spe - NA1_32_trv.e
        NA1_10_dis_servizio_bulloni(X1, Y1, X2, Y2, NA1_32_bul_dati.dianom_(-1), 0, "non_presente")


        X1 = Xmez + NA1_31_pia_larg / 2 - NA1_31_bul_e1
        X2 = X1
        NA1_10_dis_servizio_bulloni(X1, Y1, X2, Y2, NA1_32_bul_dati.dianom_(-1), 0, "non_presente")

        '....quote
        If NA1_31_nerv_num = 1 Then
            ' With one rib, the dimensions run from each bolt axis to the centre at 75% of the
            ' beam depth, and the rib thickness is dimensioned below the beam.
            X1 = Xmez - NA1_31_pia_larg / 2 + NA1_31_bul_e1
            Y1 = Yan + 0.75 * NA1_32_trv.h
            X2 = Xmez
            Y2 = Y1
            dgfd.aggiungQuota(X1, Y1, X2, Y2, "NAQ-normale", 0, 0, "", 1, 1, 0, 0, 0, 0)
            X1 = Xmez
            X2 = Xmez + NA1_31_pia_larg / 2 - NA1_31_bul_e1
            dgfd.aggiungQuota(X1, Y1, X2, Y2, "NAQ-normale", 0, 0, "", 1, 1, 0, 0, 0, 0)
            X1 = Xmez - NA1_31_nerv_spe / 2
            X2 = Xmez + NA1_31_nerv_spe / 2
            Y1 = Yan - NA1_33_distanza_quota_disegno_testo_dentro
            Y2 = Y1
            dgfd.aggiungQuota(X1, Y1, X2, Y2, "NAQ-normale", 0, 0, "", 1, 1, 0, 0, 0, 0)

        ElseIf NA1_31_nerv_num = 2 Then
            ' With two ribs, the dimensions run from each rib's centre line to Xmez, and then each
            ' rib thickness is dimensioned below the beam.
            X1 = Xmez - lan2 / 2 + NA1_31_nerv_spe / 2
            Y1 = Yan + 0.75 * NA1_32_trv.h
            X2 = Xmez
            Y2 = Y1
            dgfd.aggiungQuota(X1, Y1, X2, Y2, "NAQ-normale", 0, 0, "", 1, 1, 0, 0, 0, 0)
            X1 = Xmez
            X2 = Xmez + lan2 / 2 - NA1_31_nerv_spe / 2
            dgfd.aggiungQuota(X1, Y1, X2, Y2, "NAQ-normale", 0, 0, "", 1, 1, 0, 0, 0, 0)
            X1 = Xmez - lan2 / 2
            X2 = X1 + NA1_31_nerv_spe
            Y1 = Yan - NA1_33_distanza_quota_disegno_testo_dentro
            Y2 = Y1
            dgfd.aggiungQuota(X1, Y1, X2, Y2, "NAQ-normale", 0, 0, "", 1, 1, 0, 0, 0, 0)
            X1 = Xmez + lan2 / 2 - NA1_31_nerv_spe
            X2 = X1 + NA1_31_nerv_spe
            dgfd.aggiungQuota(X1, Y1, X2, Y2, "NAQ-normale", 0, 0, "", 1, 1, 0, 0, 0, 0)
        End If

        '....nome trave
        nome = NA1_32_trv.Nome
        X1 = Xan + NA1_33_distanza_quota_disegno_testo_dentro
        ' The beam name sits just inside the strip start, above the lower root-radius line, so it
        ' clears the flange.
        Y2 = Yan + NA1_32_trv.e + NA1_32_trv.R + NA1_33_distanza_quota_disegno_testo_dentro
        dgfd.aggiungiTesto(nome, X1, Y2, "NAT-etichetta", 0, "non_presente", 0, 0, 1, -1)

        '....nome arco
        nome = NA1_32_arc.Nome
        X1 = Xmez + NA1_32_arc.b / 2 + NA1_33_distanza_quota_disegno_testo_dentro
        ' The arc name sits to the right of the profile at height h - e above its base, which is
        ' the underside of its top flange.
        Y1 = Yan + NA1_32_trv.h + NA1_31_pia_spe + NA1_31_faz_alt + NA1_32_arc.h - NA1_32_arc.e
        dgfd.aggiungiTesto(nome, X1, Y1, "NAT-etichetta", 0, "non_presente", 0, 0, 1, -1)

        '....nome sezione
        nome = "Sezione B-B"
        X1 = Xmez - NA1_32_arc.b / 2
        ' The section title is placed one NA1_33_spazio_elementi_stesso_blocco above the top of
        ' the arc profile, aligned with its left edge.
        Y1 = Yan + NA1_32_trv.h + NA1_31_pia_spe + NA1_31_faz_alt + NA1_32_arc.h + NA1_33_spazio_elementi_stesso_blocco
        dgfd.aggiungiTesto(nome, X1, Y1, "NAT-etichetta", 0, "non_presente", 0, 0, 1, -1)

        ' The arc axis is drawn at its mid-height and spans 1.5 × b: for example b = 200 gives a
        ' line from Xmez - 150 to Xmez + 150.
        X1 = Xmez - 0.75 * NA1_32_arc.b
        X2 = Xmez + 0.75 * NA1_32_arc.b
        Y1 = Yan + NA1_32_trv.h + NA1_31_pia_spe + NA1_31_faz_alt + 0.5 * NA1_32_arc.h
        Y2 = Y1
        dgfd.aggiungiLinea(X1, Y1, X2, Y2, NA1_33_collin_assi, 0, "non_presente", 0, 0, 1, DashStyle.DashDot, "DB grafico")

        X1 = Xan
        X2 = X1 + lar
        ' The beam axis is drawn at mid-depth h/2 along the full strip length lar.
        Y1 = Yan + NA1_32_trv.h / 2
        Y2 = Y1
        dgfd.aggiungiLinea(X1, Y1, X2, Y2, NA1_33_collin_assi, 0, "non_presente", 0, 0, 1, DashStyle.DashDot, "DB grafico")


    End Sub

End Class
