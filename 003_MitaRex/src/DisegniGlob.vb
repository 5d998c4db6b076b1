' Draws colour legends as 2D CAD entities: a framed column of coloured squares, each with a value
' label, under an optional title. The public entry points share one layout: fetch or create the
' named line and text styles, add the background panel, add the title, then add rows top-down,
' moving the cursor pdom down by 1.1 side lengths per row. Sizes scale with cst, and colours and
' row counts come from g_dp.ParGlo(0). Labels and titles are English when lc equals "en", ignoring
' case, and Italian otherwise. Numbers are formatted through the supplied UMisSistema.
Option Compare Text

Imports MideVan
Imports MideVan.G2d
Imports MideVan.Cad
Imports MideVan.UMis
Imports MideVan.GeoCadutaMassi3D

Module DisegniGlob

#Region "Legende"

    ''' <summary>
    ''' Builds the value-ramp legend for trajectory colouring. The top square is vmaxtot with colour
    ''' ParColor(4), the bottom square is vmintot with ParColor(3), and intermediate squares hold
    ''' blended colours and interpolated values between them. When n_q is 2 or more, exactly n_q
    ''' squares are drawn. When n_q is below 2, the loop is skipped and the top and bottom squares
    ''' are still drawn.
    ''' </summary>
    Friend Sub d2D_legenda_tra(ByVal dis As ICadDisegno, ByVal tmc As ColoreTraiettorie, ByVal umsis As UMisSistema, ByVal lc As String,
                               ByVal vmintot As Double, ByVal vmaxtot As Double, ByVal cst As Double, ByVal colsf As Color)
        ' Row count comes from global integer parameter 4, and the background is sized from it.
        Dim n_q As Integer = g_dp.ParGlo(0).ParInteger(4)
        Dim alt_tes As Double = 10.0
        Dim lun_q As Double = 1.5 * alt_tes
        ' lun_qt is the square side in drawing units, and alt_ttl_qt is the full legend width. For
        ' example, cst = 2 gives a side of 30, a width of 180 and a text height of 20.
        Dim lun_qt As Double = lun_q * cst
        Dim alt_ttl_qt As Double = 6 * lun_qt
        ' Styles are looked up by name, so repeated legends in the same drawing reuse one line
        ' style and one text style, and each call resets their settings.
        Dim nst_ttl As Integer = d2D_crea_sttr_legenda_(dis, "Traiettorie_Legenda")
        Dim nste_ttl As Integer = d2D_crea_stte_legenda_(dis, "Traiettorie_Legenda", alt_tes, cst)
        Dim pdom As G2dPunto = G2dPunto.Zero
        ' The half-side shift keeps the background's left edge, at -0.1 side from pdom, on the
        ' positive side of the origin at 0.4 side.
        pdom.x += 0.5 * lun_qt
        ' The background is added before any square or text.
        d2D_legenda_sfo(dis, pdom, n_q, lun_qt, alt_ttl_qt, nst_ttl, colsf)
        Dim scr As String = d2D_legenda_titolo_tra_(tmc, umsis, lc)
        If Not String.IsNullOrEmpty(scr) Then
            ' The title box is one side high and spans the whole legend width, anchored 0.1 side
            ' above the top of the first row.
            dis.AggiungiCasellaTesto(pdom.Traslato(0.0, 0.1 * lun_qt), alt_ttl_qt, lun_qt, scr, 0.0, Allineamento.CentroSinistra, MCAdattamento.AllineaTestoBoxNonRuotato, MarginiRett.Zero, String.Empty, Color.Black, nste_ttl)
        End If
        Dim colmix As Color, colmax As Color
        colmix = g_dp.ParGlo(0).ParColor(3)
        colmax = g_dp.ParGlo(0).ParColor(4)
        scr = d2D_legenda_testo_(tmc, umsis, vmaxtot)
        d2D_legenda_riq(dis, pdom, lun_qt, alt_ttl_qt, colmax, scr, nste_ttl, nst_ttl)
        pdom.y -= 1.1 * lun_qt
        For i As Integer = 1 To n_q - 2
            ' par steps down by 1/n_q from 1 - 1/n_q to 2/n_q. For example, n_q = 5, vmintot = 0
            ' and vmaxtot = 10 give par 0.8, 0.6 and 0.4, labelled 8, 6 and 4, between the rows
            ' labelled 10 and 0.
            Dim par As Double = 1.0 - i * 1.0 / n_q
            Dim colq As Color = Col.ColoreMedio(colmix, colmax, CType(par, Single))
            scr = d2D_legenda_testo_(tmc, umsis, vmintot + par * (vmaxtot - vmintot))
            d2D_legenda_riq(dis, pdom, lun_qt, alt_ttl_qt, colq, scr, nste_ttl, nst_ttl)
            pdom.y -= 1.1 * lun_qt
        Next i
        scr = d2D_legenda_testo_(tmc, umsis, vmintot)
        ' The last row uses the minimum colour and value directly instead of an interpolated par.
        d2D_legenda_riq(dis, pdom, lun_qt, alt_ttl_qt, colmix, scr, nste_ttl, nst_ttl)
        pdom.y -= 1.1 * lun_qt
    End Sub

    ''' <summary>
    ''' Builds a fixed three-row categorical legend for the type of motion, with no numeric values
    ''' and no units. The texts are chosen by lc, and the colours come from global colour parameters
    ''' 34, 38 and 35, in that row order.
    ''' </summary>
    Friend Sub d2D_legenda_tra_tmot_(ByVal dis As ICadDisegno, ByVal lc As String, ByVal cst As Double, ByVal colsf As Color)
        Dim n_q As Integer = 3
        Dim alt_tes As Double = 10.0
        Dim lun_q As Double = 1.5 * alt_tes
        Dim lun_qt As Double = lun_q * cst
        Dim alt_ttl_qt As Double = 6 * lun_qt
        Dim nst_ttl As Integer = d2D_crea_sttr_legenda_(dis, "Traiettorie_Legenda")
        Dim nste_ttl As Integer = d2D_crea_stte_legenda_(dis, "Traiettorie_Legenda", alt_tes, cst)
        Dim pdom As G2dPunto = G2dPunto.Zero
        pdom.x += 0.5 * lun_qt
        d2D_legenda_sfo(dis, pdom, n_q, lun_qt, alt_ttl_qt, nst_ttl, colsf)
        Dim scr As String = String.Empty
        ' String.Compare with ignoreCase True returns 0 for "EN" or "en". A Nothing lc compares as
        ' unequal, so Nothing selects the Italian text.
        If String.Compare(lc, "en", True) = 0 Then
            scr = "Type of motion"
        Else
            scr = "Tipo di moto"
        End If

        dis.AggiungiCasellaTesto(pdom.Traslato(0.0, 0.1 * lun_qt), alt_ttl_qt, lun_qt, scr, 0.0, Allineamento.CentroSinistra, MCAdattamento.AllineaTestoBoxNonRuotato, MarginiRett.Zero, String.Empty, Color.Black, nste_ttl)

        Dim colquad As Color = g_dp.ParGlo(0).ParColor(34)
        Dim coldue As Color = g_dp.ParGlo(0).ParColor(38)
        Dim coltre As Color = g_dp.ParGlo(0).ParColor(35)

        If String.Compare(lc, "en", True) = 0 Then
            scr = "free flying/bouncing"
        Else
            scr = "volo libero/rimbalzo"
        End If

        d2D_legenda_riq(dis, pdom, lun_qt, alt_ttl_qt, colquad, scr, nste_ttl, nst_ttl)
        pdom.y -= 1.1 * lun_qt

        If String.Compare(lc, "en", True) = 0 Then
            scr = "hindered flying"
        Else
            scr = "volo rallentato"
        End If

        d2D_legenda_riq(dis, pdom, lun_qt, alt_ttl_qt, coldue, scr, nste_ttl, nst_ttl)
        pdom.y -= 1.1 * lun_qt

        If String.Compare(lc, "en", True) = 0 Then
            scr = "roto-translation"
        Else
            scr = "rototraslazione"
        End If

        d2D_legenda_riq(dis, pdom, lun_qt, alt_ttl_qt, coltre, scr, nste_ttl, nst_ttl)
        pdom.y -= 1.1 * lun_qt

    End Sub

    ''' <summary>
    ''' Same ramp layout as d2D_legenda_tra, but for triangle colouring. It reads the row count from
    ''' integer parameter 5, the minimum and maximum colours from colour parameters 5 and 6, and
    ''' uses the "Versante_Legenda" styles.
    ''' </summary>
    Friend Sub d2D_legenda_tri(ByVal dis As ICadDisegno, ByVal tmc As ColoreTriangoli, ByVal umsis As UMisSistema, ByVal lc As String,
                               ByVal vmintot As Double, ByVal vmaxtot As Double, ByVal cst As Double, ByVal colsf As Color)
        Dim n_q As Integer = g_dp.ParGlo(0).ParInteger(5)
        Dim alt_tes As Double = 10.0
        Dim lun_q As Double = 1.5 * alt_tes
        Dim lun_qt As Double = lun_q * cst
        Dim alt_ttl_qt As Double = 6 * lun_qt
        Dim nst_ttl As Integer = d2D_crea_sttr_legenda_(dis, "Versante_Legenda")
        Dim nste_ttl As Integer = d2D_crea_stte_legenda_(dis, "Versante_Legenda", alt_tes, cst)
        Dim pdom As G2dPunto = G2dPunto.Zero
        pdom.x += 0.5 * lun_qt
        d2D_legenda_sfo(dis, pdom, n_q, lun_qt, alt_ttl_qt, nst_ttl, colsf)
        Dim scr As String = d2D_legenda_titolo_tri_(tmc, umsis, lc)
        If Not String.IsNullOrEmpty(scr) Then
            dis.AggiungiCasellaTesto(pdom.Traslato(0.0, 0.1 * lun_qt), alt_ttl_qt, lun_qt, scr, 0.0, Allineamento.CentroSinistra, MCAdattamento.AllineaTestoBoxNonRuotato, MarginiRett.Zero, String.Empty, Color.Black, nste_ttl)
        End If
        Dim colmix As Color, colmax As Color
        colmix = g_dp.ParGlo(0).ParColor(5)
        colmax = g_dp.ParGlo(0).ParColor(6)
        scr = d2D_legenda_testo_(tmc, umsis, vmaxtot)
        d2D_legenda_riq(dis, pdom, lun_qt, alt_ttl_qt, colmax, scr, nste_ttl, nst_ttl)
        pdom.y -= 1.1 * lun_qt
        For i As Integer = 1 To n_q - 2
            Dim par As Double = 1.0 - i * 1.0 / n_q
            Dim colq As Color = Col.ColoreMedio(colmix, colmax, CType(par, Single))
            scr = d2D_legenda_testo_(tmc, umsis, vmintot + par * (vmaxtot - vmintot))
            d2D_legenda_riq(dis, pdom, lun_qt, alt_ttl_qt, colq, scr, nste_ttl, nst_ttl)
            pdom.y -= 1.1 * lun_qt
        Next i
        scr = d2D_legenda_testo_(tmc, umsis, vmintot)
        d2D_legenda_riq(dis, pdom, lun_qt, alt_ttl_qt, colmix, scr, nste_ttl, nst_ttl)
        pdom.y -= 1.1 * lun_qt
    End Sub

    ''' <summary>
    ''' Builds the isoline legend from levels stored in the results. It has a Min row, one row per
    ''' isoline level, and a Max row, so n_q + 2 rows in total. Colours are placed between colour
    ''' parameters 25 and 26 by each level's position between the minimum and maximum.
    ''' </summary>
    Friend Sub d2D_legenda_iso(ByVal dis As ICadDisegno, ByVal tmc As ColoreTriangoli, ByVal umsis As UMisSistema, ByVal lc As String,
                               ByVal ri As DBRisultati, ByVal cst As Double, ByVal colsf As Color)
        ' With no results or no triangle data, nothing is added to the drawing.
        If ri.cm2_da Is Nothing Then Exit Sub
        If ri.cm2_da.DatiTriangoli Is Nothing Then Exit Sub
        Dim n_q As Integer = 0
        Dim vmin As Double = 0.0, vmax As Double = 0.0
        ' The selector returns the i-th isoline of whichever quantity tmc picks, so the row loop
        ' below needs only one code path for all five quantities.
        Dim d_iso As Func(Of Integer, DatiIsolinea)
        Select Case tmc
            Case ColoreTriangoli.Energia
                n_q = ri.cm2_da.DatiTriangoli.NumeroIsoProfiloEcin
                d_iso = Function(i As Integer) ri.cm2_da.DatiTriangoli.IsoProfiloEcin(i)
                ' The lower bound is the non-zero minimum the results report for that quantity,
                ' and it is used both for the Min label and for colour normalisation.
                vmin = ri.cm2_da.DatiTriangoli.ProMinNon0Ecin
                vmax = ri.cm2_da.DatiTriangoli.ProMaxEcin
            Case ColoreTriangoli.Velocita
                n_q = ri.cm2_da.DatiTriangoli.NumeroIsoProfiloVtr
                d_iso = Function(i As Integer) ri.cm2_da.DatiTriangoli.IsoProfiloVtr(i)
                vmin = ri.cm2_da.DatiTriangoli.ProMinNon0Vtr
                vmax = ri.cm2_da.DatiTriangoli.ProMaxVtr
            Case ColoreTriangoli.Altezza
                n_q = ri.cm2_da.DatiTriangoli.NumeroIsoProfiloHpr
                d_iso = Function(i As Integer) ri.cm2_da.DatiTriangoli.IsoProfiloHpr(i)
                vmin = ri.cm2_da.DatiTriangoli.ProMinNon0Hpr
                vmax = ri.cm2_da.DatiTriangoli.ProMaxHpr
            Case ColoreTriangoli.MassiTransitati
                n_q = ri.cm2_da.DatiTriangoli.NumeroIsoProfiloNumTr
                d_iso = Function(i As Integer) ri.cm2_da.DatiTriangoli.IsoProfiloNumTr(i)
                vmin = ri.cm2_da.DatiTriangoli.ProMinNon0NumTr
                vmax = ri.cm2_da.DatiTriangoli.ProMaxNumTr
            Case ColoreTriangoli.MassiFermi
                n_q = ri.cm2_da.DatiTriangoli.NumeroIsoProfiloNumFe
                d_iso = Function(i As Integer) ri.cm2_da.DatiTriangoli.IsoProfiloNumFe(i)
                vmin = ri.cm2_da.DatiTriangoli.ProMinNon0NumFe
                vmax = ri.cm2_da.DatiTriangoli.ProMaxNumFe
            ' Any other ColoreTriangoli value draws nothing at all, not even a background.
            Case Else
                Exit Sub
        End Select
        Dim alt_tes As Double = 10.0
        Dim lun_q As Double = 1.5 * alt_tes
        Dim lun_qt As Double = lun_q * cst
        Dim alt_ttl_qt As Double = 6 * lun_qt
        Dim nst_ttl As Integer = d2D_crea_sttr_legenda_(dis, "Isolinee_Legenda")
        Dim nste_ttl As Integer = d2D_crea_stte_legenda_(dis, "Isolinee_Legenda", alt_tes, cst)
        Dim pdom As G2dPunto = G2dPunto.Zero
        pdom.x += 0.5 * lun_qt
        ' Two extra rows make room for the Min and Max rows around the n_q isoline rows.
        d2D_legenda_sfo(dis, pdom, n_q + 2, lun_qt, alt_ttl_qt, nst_ttl, colsf)
        Dim scr As String = d2D_legenda_titolo_iso_(tmc, umsis, lc)
        If Not String.IsNullOrEmpty(scr) Then
            dis.AggiungiCasellaTesto(pdom.Traslato(0.0, 0.1 * lun_qt), alt_ttl_qt, lun_qt, scr, 0.0, Allineamento.CentroSinistra, MCAdattamento.AllineaTestoBoxNonRuotato, MarginiRett.Zero, String.Empty, Color.Black, nste_ttl)
        End If
        Dim colmin As Color = g_dp.ParGlo(0).ParColor(25)
        Dim colmax As Color = g_dp.ParGlo(0).ParColor(26)
        Dim stlsc As String = String.Format("Min: {0}", d2D_legenda_testo_(tmc, umsis, vmin))
        d2D_legenda_riq(dis, pdom, lun_qt, alt_ttl_qt, colmin, stlsc, nste_ttl, nst_ttl)
        pdom.y -= 1.1 * lun_qt
        For i As Integer = 0 To n_q - 1
            ' par normalises the isoline level into the min-max range. For example, vmin = 2, vmax
            ' = 12 and level 7 give par 0.5, which is passed to Col.ColoreMedio as a Single.
            Dim par As Double = (d_iso(i).Livello - vmin) / (vmax - vmin)
            Dim colq As Color = Col.ColoreMedio(colmin, colmax, CType(par, Single))
            Dim strin As String = ">"
            ' The first isoline row is prefixed with ">". Every later row uses the Unicode
            ' character with code point 8805 instead.
            If i > 0 Then strin = Char.ConvertFromUtf32(8805)
            stlsc = String.Format("{0} {1}", strin, d2D_legenda_testo_(tmc, umsis, d_iso(i).Livello))
            d2D_legenda_riq(dis, pdom, lun_qt, alt_ttl_qt, colq, stlsc, nste_ttl, nst_ttl)
            pdom.y -= 1.1 * lun_qt
        Next i
        ' The Max row uses the maximum colour and value directly, and closes the n_q + 2 rows that
        ' the background was sized for.
        stlsc = String.Format("Max: {0}", d2D_legenda_testo_(tmc, umsis, vmax))
        d2D_legenda_riq(dis, pdom, lun_qt, alt_ttl_qt, colmax, stlsc, nste_ttl, nst_ttl)
        pdom.y -= 1.1 * lun_qt
    End Sub

    ''' <summary>
    ''' Adds the filled background rectangle behind nqua rows. It runs from 0.1 side left of p0 to
    ''' 0.1 side past the legend width, and from 1.2 sides above p0 down to nqua × 1.1 sides below.
    ''' Each row uses 1.1 sides, so the last square's bottom at -(1.1·nqua - 0.1)·side leaves a
    ''' 0.1-side margin. For example, nqua = 3 with side 15 spans y from 18 down to -49.5.
    ''' </summary>
    Private Sub d2D_legenda_sfo(ByVal dis As ICadDisegno, ByVal p0 As G2dPunto, ByVal nqua As Integer,
                                ByVal lato As Double, ByVal larle As Double, ByVal isttr As Integer, ByVal colsf As Color)
        Dim sfond As New G2dPoligono(4)
        sfond.Vertice(0) = p0.Traslato(-0.1 * lato, 1.2 * lato)
        sfond.Vertice(1) = p0.Traslato(-0.1 * lato, (-nqua) * 1.1 * lato)
        sfond.Vertice(2) = p0.Traslato(larle + 0.1 * lato, (-nqua) * 1.1 * lato)
        sfond.Vertice(3) = p0.Traslato(larle + 0.1 * lato, 1.2 * lato)
        dis.AggiungiPoligono(sfond, String.Empty, colsf, isttr, 0)
    End Sub

    ''' <summary>
    ''' Adds one legend row: a colr square whose top-left corner is p0 and which extends one side
    ''' right and down, followed by a label box beside it.
    ''' </summary>
    Private Sub d2D_legenda_riq(ByVal dis As ICadDisegno, ByVal p0 As G2dPunto, ByVal lato As Double, ByVal larle As Double, ByVal colr As Color, ByVal txt As String, ByVal istte As Integer, ByVal isttr As Integer)
        Dim quad As New G2dPoligono(4)
        quad.Vertice(0) = New G2dPunto(p0.x, p0.y - lato)
        quad.Vertice(1) = New G2dPunto(p0.x + lato, p0.y - lato)
        quad.Vertice(2) = New G2dPunto(p0.x + lato, p0.y)
        quad.Vertice(3) = New G2dPunto(p0.x, p0.y)
        Dim pdtxt As G2dPunto = PuntoMedio(quad.Vertice(1), quad.Vertice(2), 0.5)
        pdtxt.x += 0.25 * lato
        dis.AggiungiPoligono(quad, String.Empty, colr, isttr, 0)
        ' The label box starts 0.1 side right of the square's lower-right corner and is larle -
        ' 1.1·side wide. The square, the gap and the box therefore add up to exactly larle,
        ' matching the background and title widths.
        dis.AggiungiCasellaTesto(quad.Vertice(1).Traslato(0.1 * lato, 0.0), larle - 1.1 * lato, lato, txt, 0,
                                 Allineamento.CentroSinistra, MCAdattamento.AllineaTestoBoxNonRuotato, MarginiRett.ACoppie(0.1 * lato, 0), String.Empty, Color.Black, istte)
    End Sub

    ''' <summary>
    ''' Returns the trajectory legend title as the quantity name plus its unit symbol from umsis.
    ''' Any mode not listed returns an empty string, and callers then skip the title box.
    ''' </summary>
    Private Function d2D_legenda_titolo_tra_(ByVal tmc As ColoreTraiettorie, ByVal umsis As UMisSistema, ByVal lc As String) As String
        Dim opz As UMis.OpzTesto = UMis.OpzTesto.Predefinito
        Dim scrtmp As String = String.Empty
        Select Case tmc
            Case ColoreTraiettorie.Velocita
                If String.Compare(lc, "en", True) = 0 Then
                    scrtmp = "Speed " & umsis.TestoSimbolo(UMisGrandezza.Velocita, opz.OpzioniSimbolo)
                Else
                    scrtmp = "Velocità " & umsis.TestoSimbolo(UMisGrandezza.Velocita, opz.OpzioniSimbolo)
                End If
            Case ColoreTraiettorie.Energia
                If String.Compare(lc, "en", True) = 0 Then
                    scrtmp = "Translational Energy " & umsis.TestoSimbolo(UMisGrandezza.Energia, opz.OpzioniSimbolo)
                Else
                    scrtmp = "Energia Traslazionale " & umsis.TestoSimbolo(UMisGrandezza.Energia, opz.OpzioniSimbolo)
                End If
            Case ColoreTraiettorie.DistanzaOrigine
                If String.Compare(lc, "en", True) = 0 Then
                    scrtmp = "Distance from origin " & umsis.TestoSimbolo(UMisGrandezza.Lunghezza, opz.OpzioniSimbolo)
                Else
                    scrtmp = "Distanza da origine " & umsis.TestoSimbolo(UMisGrandezza.Lunghezza, opz.OpzioniSimbolo)
                End If
        End Select
        Return scrtmp
    End Function

    ''' <summary>
    ''' Title lookup for triangle modes. The two count modes carry no unit symbol, and unlisted
    ''' modes yield an empty string.
    ''' </summary>
    Private Function d2D_legenda_titolo_tri_(ByVal tmc As ColoreTriangoli, ByVal umsis As UMisSistema, ByVal lc As String) As String
        Dim opz As UMis.OpzTesto = UMis.OpzTesto.Predefinito
        Dim scrtmp As String = String.Empty
        Select Case tmc
            Case ColoreTriangoli.Velocita
                If String.Compare(lc, "en", True) = 0 Then
                    scrtmp = "Speed " & umsis.TestoSimbolo(UMisGrandezza.Velocita, opz.OpzioniSimbolo)
                Else
                    scrtmp = "Velocità " & umsis.TestoSimbolo(UMisGrandezza.Velocita, opz.OpzioniSimbolo)
                End If
            Case ColoreTriangoli.Energia
                If String.Compare(lc, "en", True) = 0 Then
                    scrtmp = "Translational Energy " & umsis.TestoSimbolo(UMisGrandezza.Energia, opz.OpzioniSimbolo)
                Else
                    scrtmp = "Energia Traslazionale " & umsis.TestoSimbolo(UMisGrandezza.Energia, opz.OpzioniSimbolo)
                End If
            Case ColoreTriangoli.Altezza
                If String.Compare(lc, "en", True) = 0 Then
                    scrtmp = "Height over terrain profile " & umsis.TestoSimbolo(UMisGrandezza.Lunghezza, opz.OpzioniSimbolo)
                Else
                    scrtmp = "Altezza su profilo " & umsis.TestoSimbolo(UMisGrandezza.Lunghezza, opz.OpzioniSimbolo)
                End If
            Case ColoreTriangoli.MassiTransitati
                If String.Compare(lc, "en", True) = 0 Then
                    scrtmp = "n° of blocks transited"
                Else
                    scrtmp = "n° massi transitati"
                End If
            Case ColoreTriangoli.MassiFermi
                If String.Compare(lc, "en", True) = 0 Then
                    scrtmp = "n° of blocks stopped"
                Else
                    scrtmp = "n° massi fermi"
                End If
        End Select
        Return scrtmp
    End Function

    ''' <summary>
    ''' Returns the isoline title. For every listed mode the text matches the triangle titles, and
    ''' unlisted modes yield an empty string.
    ''' </summary>
    Private Function d2D_legenda_titolo_iso_(ByVal tmc As ColoreTriangoli, ByVal umsis As UMisSistema, ByVal lc As String) As String
        Dim opz As UMis.OpzTesto = UMis.OpzTesto.Predefinito
        Dim scrtmp As String = String.Empty
        Select Case tmc
            Case ColoreTriangoli.Velocita
                If String.Compare(lc, "en", True) = 0 Then
                    scrtmp = "Speed " & umsis.TestoSimbolo(UMisGrandezza.Velocita, opz.OpzioniSimbolo)
                Else
                    scrtmp = "Velocità " & umsis.TestoSimbolo(UMisGrandezza.Velocita, opz.OpzioniSimbolo)
                End If
            Case ColoreTriangoli.Energia
                If String.Compare(lc, "en", True) = 0 Then
                    scrtmp = "Translational Energy " & umsis.TestoSimbolo(UMisGrandezza.Energia, opz.OpzioniSimbolo)
                Else
                    scrtmp = "Energia Traslazionale " & umsis.TestoSimbolo(UMisGrandezza.Energia, opz.OpzioniSimbolo)
                End If
            Case ColoreTriangoli.Altezza
                If String.Compare(lc, "en", True) = 0 Then
                    scrtmp = "Height over terrain profile " & umsis.TestoSimbolo(UMisGrandezza.Lunghezza, opz.OpzioniSimbolo)
                Else
                    scrtmp = "Altezza su profilo " & umsis.TestoSimbolo(UMisGrandezza.Lunghezza, opz.OpzioniSimbolo)
                End If
            Case ColoreTriangoli.MassiTransitati
                If String.Compare(lc, "en", True) = 0 Then
                    scrtmp = "n° of blocks transited"
                Else
                    scrtmp = "n° massi transitati"
                End If
            Case ColoreTriangoli.MassiFermi
                If String.Compare(lc, "en", True) = 0 Then
                    scrtmp = "n° of blocks stopped"
                Else
                    scrtmp = "n° massi fermi"
                End If
        End Select
        Return scrtmp
    End Function

    ''' <summary>
    ''' Formats a trajectory legend value with two decimals in the unit system for the quantity of
    ''' the mode, using ConSeparazione rounding. An unlisted mode returns an empty string, which
    ''' leaves that row's label blank.
    ''' </summary>
    Private Function d2D_legenda_testo_(ByVal tmc As ColoreTraiettorie, ByVal umsis As UMisSistema, ByVal v As Double) As String
        Dim opz As UMis.OpzTesto = UMis.OpzTesto.Predefinito
        opz.OpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.ConSeparazione
        Dim scr As String = String.Empty
        Select Case tmc
            Case ColoreTraiettorie.Velocita
                opz.OpzioniNumero.Decimali = 2
                scr = umsis.TestoNumero(v, UMisGrandezza.Velocita, opz.OpzioniNumero)
            Case ColoreTraiettorie.Energia
                opz.OpzioniNumero.Decimali = 2
                scr = umsis.TestoNumero(v, UMisGrandezza.Energia, opz.OpzioniNumero)
            Case ColoreTraiettorie.DistanzaOrigine
                opz.OpzioniNumero.Decimali = 2
                scr = umsis.TestoNumero(v, UMisGrandezza.Lunghezza, opz.OpzioniNumero)
        End Select
        Return scr
    End Function

    ''' <summary>
    ''' Triangle overload of the value formatter. Physical quantities use two decimals through the
    ''' unit system, while both count modes bypass the unit system and print a plain integer.
    ''' </summary>
    Private Function d2D_legenda_testo_(ByVal tmc As ColoreTriangoli, ByVal umsis As UMisSistema, ByVal v As Double) As String
        Dim opz As UMis.OpzTesto = UMis.OpzTesto.Predefinito
        opz.OpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.ConSeparazione
        Dim scr As String = String.Empty
        Select Case tmc
            Case ColoreTriangoli.Velocita
                opz.OpzioniNumero.Decimali = 2
                scr = umsis.TestoNumero(v, UMisGrandezza.Velocita, opz.OpzioniNumero)
            Case ColoreTriangoli.Energia
                opz.OpzioniNumero.Decimali = 2
                scr = umsis.TestoNumero(v, UMisGrandezza.Energia, opz.OpzioniNumero)
            Case ColoreTriangoli.Altezza
                opz.OpzioniNumero.Decimali = 2
                scr = umsis.TestoNumero(v, UMisGrandezza.Lunghezza, opz.OpzioniNumero)
            Case ColoreTriangoli.MassiTransitati
                opz.OpzioniNumero.Decimali = 0
                ' Convert.ToInt32 rounds halves to the nearest even integer, so 2.5 prints as 2
                ' and 3.5 as 4, and it throws OverflowException for values beyond the Int32 range.
                scr = String.Format("{0}", Convert.ToInt32(v))
            Case ColoreTriangoli.MassiFermi
                opz.OpzioniNumero.Decimali = 0
                scr = String.Format("{0}", Convert.ToInt32(v))
        End Select
        Return scr
    End Function

    ''' <summary>
    ''' Returns the index of the line style named nomest, creating it if absent. The properties are
    ''' set again on every call, so a style that already exists is brought back to these settings
    ''' before the returned index is passed to AggiungiPoligono.
    ''' </summary>
    Private Function d2D_crea_sttr_legenda_(ByVal dis As ICadDisegno, ByVal nomest As String) As Integer
        Dim str As CadStileTratto = Nothing
        If Not dis.Stili.ContieneStileTratto(nomest) Then
            str = dis.Stili.AggiungiStileTratto(nomest, 0.1F, False)
        Else
            str = dis.Stili.StileTratto(nomest)
        End If
        str.Tratto.Spessore = 0.1F
        ' Style dimensions are set to IndipendentiNonCostanti for every legend line style.
        str.DimensioniStile = Cad.DimensioniStile.IndipendentiNonCostanti
        str.UsaRiempimento = True
        str.Riempimento.Tipo = CadDatiTinta.TipoRetino.Continuo
        str.Riempimento.Colore = Color.Black
        Return str.Indice
    End Function

    Private Function d2D_crea_stte_legenda_(ByVal dis As ICadDisegno, ByVal nomest As String, ByVal alt_tes As Double, ByVal cst As Double) As Integer
        ' Text height is the base height times the scale, clamped to at least 0.001, so a zero or
        ' negative cst still yields a positive height. For example, cst = 0.5 gives 5.
        Dim h_tes As Single = Math.Max(Convert.ToSingle(alt_tes * cst), 0.001F)
        Dim ste As CadStileTesto = Nothing
        If Not dis.Stili.ContieneStileTesto(nomest) Then
            ' The font is given only when the style is created. An existing style keeps its font,
            ' while height, colours, background and border are reset below.
            ste = dis.Stili.AggiungiStileTesto(nomest, h_tes, "Arial", False)
        Else
            ste = dis.Stili.StileTesto(nomest)
        End If
        ste.DimensioniStile = Cad.DimensioniStile.IndipendentiNonCostanti
        ste.Testo.Altezza = h_tes
        ste.RiempimentoTesto.Tipo = CadDatiTinta.TipoRetino.Continuo
        ste.RiempimentoTesto.Colore = Color.Black
        ' Labels are drawn black on a white background with a black border.
        ste.UsaSfondo = True
        ste.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Continuo
        ste.RiempimentoSfondo.Colore = Color.White
        ste.UsaBordo = True
        ste.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Continuo
        ste.RiempimentoBordo.Colore = Color.Black
        Return ste.Indice
    End Function
#End Region

End Module
