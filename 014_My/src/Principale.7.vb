' Builds the tick values for a diagram scale and draws element diagrams as line segments added to
' dgr(0). It also picks the solution with the largest or smallest ordinate, converts strains to
' stresses, and supplies diagram titles and colours. Finally, it groups element fields into shared
' section types. The drawing and scale routines report through the ByRef ritorno, where 0 means a
' failed step and ends the routine at once. Each drawn segment gets a tag string built with
' aggiungi_info from the caller's info plus per-segment keys.
Imports System.Drawing.Drawing2D
Imports VarBan

Partial Class Principale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills solmar with scale marks between valmin and valmax: the two ends, zero, and every
    ''' multiple of a rounded step that lies strictly inside the range. nromar returns the count.
    ''' ritorno is 0 when the range cannot be parsed or incrIndice_ refuses to grow the count.
    ''' </summary>
    Public Sub vettoreScalimetro(ByVal valmin As Double, ByVal valmax As Double, ByVal nromaxmar As Integer, ByRef nromar As Integer, ByVal solmar() As Double, ByRef ritorno As Integer)

        Dim passo, intervallo As Double
        Dim esp As Integer

        intervallo = valmax - valmin
        ' The "Scientific" format gives a mantissa with two decimals and an exponent. For example,
        ' a range of 150 formats as 1.50E+02.
        Dim testo As String = Format(intervallo, "Scientific")

        Dim ind As Integer = InStr(LCase(testo), "e", vbBinaryCompare)
        ' The "e" sits at position 5 only for a positive mantissa of the form d.dd. A negative
        ' range, which has a leading minus sign, puts it at 6 and is rejected with ritorno 0.
        If ind <> 5 Then
            ritorno = 0
            Return
        End If

        ' Everything after the "e" is the signed exponent. "+02" converts to 2, so the base step
        ' is 10^2 = 100.
        esp = CInt(Strings.Right(testo, Len(testo) - ind))

        passo = 10 ^ esp

        ' The range divided by the base step is the mantissa, and CInt rounds it to an even number
        ' at .5. For 150 this gives CInt(1.5) = 2, so the step halves to 50. For 120 it gives 1,
        ' so the step becomes 25. A mantissa rounding to 3 or more keeps the full power of ten.
        ind = CInt(intervallo / passo)
        If ind = 1 Then
            passo = passo / 4
        ElseIf ind = 2 Then
            passo = passo / 2
        End If

        ' The first three slots are always valmin, valmax and zero. Generated marks start at slot
        ' 3.
        nromar = 3

        solmar(0) = valmin
        solmar(1) = valmax
        solmar(2) = 0.0#

        ' Marks walk outward from zero in both directions, so they fall on exact multiples of
        ' passo. With -30..120 and a step of 50, no negative mark is added (-50 is not above -30),
        ' and 50 and 100 are added.
        Dim val As Double = -passo
        While val > valmin

            ' The mark is written at nromar - 1 after this call, so each new value lands in a
            ' fresh slot only as incrIndice_ advances nromar against the array's upper bound.
            ritorno = incrIndice_(nromar, UBound(solmar), "numero marcatori")
            If ritorno = 0 Then Exit Sub

            solmar(nromar - 1) = val

            val -= passo
        End While

        val = passo
        While val < valmax

            ritorno = incrIndice_(nromar, UBound(solmar), "numero marcatori")
            If ritorno = 0 Then Exit Sub

            solmar(nromar - 1) = val

            val += passo
        End While

        ' Marks closer than one thousandth of the range are passed as the tolerance; for -30..120
        ' that is 0.15. Sorting comes after this, so the output order does not depend on the order
        ' of generation.
        eliminaDoppiVettore(nromar, solmar, (valmax - valmin) / 1000)

        ordinavettore(nromar, solmar)

    End Sub

    ''' <summary>
    ''' Produces the same set of marks as vettoreScalimetro, but takes its step from
    ''' arrotondaintervallo_ applied to the range with 10. It exits with ritorno 0 when that call
    ''' fails.
    ''' </summary>
    Public Sub vettoreScalimetro_old(ByVal valmin As Double, ByVal valmax As Double, ByVal nromaxmar As Integer, ByRef nromar As Integer, ByVal solmar() As Double, ByRef ritorno As Integer)

        Dim passo As Double = arrotondaintervallo_(valmax - valmin, 10, ritorno)
        If ritorno = 0 Then Exit Sub

        ' The rounded interval is split into nromaxmar - 1 equal steps. For example, 200 with
        ' nromaxmar 5 gives a step of 50.
        passo /= nromaxmar - 1

        nromar = 3

        solmar(0) = valmin
        solmar(1) = valmax
        solmar(2) = 0.0#

        Dim val As Double = -passo
        While val > valmin

            ritorno = incrIndice_(nromar, UBound(solmar), "numero marcatori")
            If ritorno = 0 Then Exit Sub

            solmar(nromar - 1) = val

            val -= passo
        End While

        val = passo
        While val < valmax

            ritorno = incrIndice_(nromar, UBound(solmar), "numero marcatori")
            If ritorno = 0 Then Exit Sub

            solmar(nromar - 1) = val

            val += passo
        End While

        eliminaDoppiVettore(nromar, solmar, (valmax - valmin) / 1000)

        ordinavettore(nromar, solmar)

    End Sub

    ''' <summary>
    ''' Draws a three-station linear diagram. At each station xdia(0..2), a segment runs from the
    ''' baseline zori to zori + solses * scasol. Two more segments join consecutive ordinates. For
    ''' example, zori 100, scasol 10 and solses (2, -1, 3) give ordinates 120, 90 and 130.
    ''' </summary>
    Sub disegnoSingoloDiagramma(ByVal zori As Double, ByVal xdia() As Double, _
                                ByVal solses() As Double, ByVal scasol As Double, _
                                ByVal pundia As Integer, ByVal punast As Integer, _
                                ByVal colver As Integer, Optional ByVal spever As Double = 0.0#, _
                                Optional ByVal info As String = "", _
                                Optional ByRef ritorno As Integer = 1, _
                                Optional ByVal colori As Integer = -1, Optional ByVal speori As Double = 0, _
                                Optional ByVal puncas As Integer = -1, _
                                Optional ByVal punses As Integer = -1)

        '    ' disegna su diagrammi grafici


        Dim datrat(2) As Double
        Dim tratto As Integer
        Dim info_i As String = ""

        ' When no colour is given for the baseline-to-ordinate segments, they use the same colour
        ' as the joining segments.
        If colori = -1 Then colori = colver
        ' These keys go into info itself, so every segment tag below carries them.
        aggiungi_info(info, "punast=" & punast)
        aggiungi_info(info, "pundia=" & pundia)
        If puncas >= 0 Then aggiungi_info(info, "puncas=" & puncas)
        If punses >= 0 Then aggiungi_info(info, "punses=" & punses)

        For tratto = 0 To 2
            datrat(tratto) = zori + solses(tratto) * scasol
            ' info_i restarts from info for each segment, so segment keys never pile up from one
            ' segment to the next.
            info_i = info
            aggiungi_info(info_i, "trattoOrizzontale")
            aggiungi_info(info_i, "tratto=" & tratto)
            aggiungi_info(info_i, "valoreDiagramma=" & solses(tratto))
            ' The first coordinate of each pair is the value axis and the second is the position
            ' along the element. The segment therefore starts at (zori, station) and ends at
            ' (ordinate, station).
            dgr(0).aggiungiLinea(zori, xdia(tratto), datrat(tratto), xdia(tratto), colori, speori, info_i, , , ritorno, DashStyle.Solid, "DB grafico")
            If ritorno = 0 Then Exit Sub
        Next

        info_i = info
        aggiungi_info(info_i, "trattoVerticale")
        aggiungi_info(info_i, "tratto=" & 0)
        aggiungi_info(info_i, "valoreDiagramma1=" & solses(0))
        aggiungi_info(info_i, "valoreDiagramma2=" & solses(1))
        ' The joining segments use colver and spever, while the baseline segments above use colori
        ' and speori.
        dgr(0).aggiungiLinea(datrat(0), xdia(0), datrat(1), xdia(1), colver, spever, info_i, , , ritorno, DashStyle.Solid, "DB grafico")
        If ritorno = 0 Then Exit Sub

        info_i = info
        aggiungi_info(info_i, "trattoVerticale")
        aggiungi_info(info_i, "tratto=" & 1)
        aggiungi_info(info_i, "valoreDiagramma1=" & solses(1))
        aggiungi_info(info_i, "valoreDiagramma2=" & solses(2))
        dgr(0).aggiungiLinea(datrat(1), xdia(1), datrat(2), xdia(2), colver, spever, info_i, , , ritorno, DashStyle.Solid, "DB grafico")
        If ritorno = 0 Then Exit Sub

    End Sub

    ''' <summary>
    ''' Draws a stepped diagram on five positions. The end stations are xdia(0) and xdia(2), and
    ''' xdia(3) and xdia(4) are the step positions. Each of the three values is held flat between
    ''' its positions, and the steps are drawn at xdia(3) and xdia(4). The spever argument is
    ''' ignored.
    ''' </summary>
    Sub disegnoSingoloDiagrAscale(ByVal zori As Double, ByVal xdia() As Double, _
                                ByVal solses() As Double, ByVal scasol As Double, _
                                ByVal pundia As Integer, ByVal punast As Integer, _
                                ByVal colver As Integer, Optional ByVal spever As Double = 0.0#, _
                                Optional ByVal info As String = "", _
                                Optional ByRef ritorno As Integer = 1, _
                                Optional ByVal colori As Integer = -1, Optional ByVal speori As Double = 0, _
                                Optional ByVal puncas As Integer = -1, _
                                Optional ByVal punses As Integer = -1)

        '    ' disegna su diagrammi grafici


        Dim datrat(2) As Double
        Dim tratto As Integer
        Dim info_i As String = ""
        Dim stiletratto As DashStyle

        If colori = -1 Then colori = colver
        stiletratto = DashStyle.Solid
        ' The line width for all step and flat segments is forced to 0, whatever the caller
        ' passed.
        spever = 0
        aggiungi_info(info, "punast=" & punast)
        aggiungi_info(info, "pundia=" & pundia)
        If puncas >= 0 Then aggiungi_info(info, "puncas=" & puncas)
        If punses >= 0 Then aggiungi_info(info, "punses=" & punses)

        For tratto = 0 To 2
            datrat(tratto) = zori + solses(tratto) * scasol
        Next

        ' When pi2_luncri for this element at index 0 is below 1e-7, the first value takes the
        ' middle value, so the step at xdia(3) has zero length. Index 1 does the same for the last
        ' value and the step at xdia(4).
        If pi2_luncri(punast, 0) < 1 / 10000000 Then
            datrat(0) = datrat(1)
        End If

        If pi2_luncri(punast, 1) < 1 / 10000000 Then
            datrat(2) = datrat(1)
        End If

        info_i = info
        aggiungi_info(info_i, "trattoOrizzontale")
        aggiungi_info(info_i, "campo=" & 0)
        aggiungi_info(info_i, "valoreDiagramma=" & solses(0))
        ' Only the two end stations get baseline segments, in colori. The middle value has none.
        dgr(0).aggiungiLinea(zori, xdia(0), datrat(0), xdia(0), colori, speori, info_i, , , ritorno, stiletratto, "DB grafico")
        If ritorno = 0 Then Exit Sub

        info_i = info
        aggiungi_info(info_i, "trattoOrizzCritica")
        aggiungi_info(info_i, "tratto=" & 0)
        aggiungi_info(info_i, "valoreDiagramma=" & solses(0))
        ' The step at xdia(3) runs from the first ordinate to the middle one, and the step at
        ' xdia(4) runs from the middle ordinate to the last.
        dgr(0).aggiungiLinea(datrat(0), xdia(3), datrat(1), xdia(3), colver, spever, info_i, , , ritorno, stiletratto, "DB grafico")
        If ritorno = 0 Then Exit Sub

        info_i = info
        aggiungi_info(info_i, "trattoOrizzCritica")
        aggiungi_info(info_i, "tratto=" & 1)
        aggiungi_info(info_i, "valoreDiagramma=" & solses(2))
        dgr(0).aggiungiLinea(datrat(1), xdia(4), datrat(2), xdia(4), colver, spever, info_i, , , ritorno, stiletratto, "DB grafico")
        If ritorno = 0 Then Exit Sub

        info_i = info
        aggiungi_info(info_i, "trattoOrizzontale")
        aggiungi_info(info_i, "tratto=" & 1)
        aggiungi_info(info_i, "valoreDiagramma=" & solses(2))
        dgr(0).aggiungiLinea(zori, xdia(2), datrat(2), xdia(2), colori, speori, info_i, , , ritorno, stiletratto, "DB grafico")
        If ritorno = 0 Then Exit Sub


        info_i = info
        aggiungi_info(info_i, "trattoVerticale")
        aggiungi_info(info_i, "tratto=" & 0)
        aggiungi_info(info_i, "valoreDiagramma=" & solses(0))
        ' The three flat runs cover xdia(0) to xdia(3) at the first ordinate, xdia(3) to xdia(4)
        ' at the middle ordinate, and xdia(4) to xdia(2) at the last.
        dgr(0).aggiungiLinea(datrat(0), xdia(0), datrat(0), xdia(3), colver, spever, info_i, , , ritorno, stiletratto, "DB grafico")
        If ritorno = 0 Then Exit Sub

        info_i = info
        aggiungi_info(info_i, "trattoVerticale")
        aggiungi_info(info_i, "tratto=" & 1)
        aggiungi_info(info_i, "valoreDiagramma=" & solses(1))
        dgr(0).aggiungiLinea(datrat(1), xdia(3), datrat(1), xdia(4), colver, spever, info_i, , , ritorno, stiletratto, "DB grafico")
        If ritorno = 0 Then Exit Sub

        info_i = info
        aggiungi_info(info_i, "trattoVerticale")
        aggiungi_info(info_i, "tratto=" & 2)
        aggiungi_info(info_i, "valoreDiagramma=" & solses(2))
        dgr(0).aggiungiLinea(datrat(2), xdia(4), datrat(2), xdia(2), colver, spever, info_i, , , ritorno, stiletratto, "DB grafico")
        If ritorno = 0 Then Exit Sub

    End Sub

    ''' <summary>
    ''' Draws a diagram with one value over the whole element as a rectangle. It has baseline
    ''' segments at xdia(0) and xdia(2) and one segment between them at the ordinate. xdia(1) is not
    ''' read.
    ''' </summary>
    Sub disegnoSingoloDiagrCostante(ByVal zori As Double, ByVal xdia() As Double, _
                                ByVal solses As Double, ByVal scasol As Double, _
                                ByVal pundia As Integer, ByVal punast As Integer, _
                                ByVal colver As Integer, Optional ByVal spever As Double = 0.0#, _
                                Optional ByVal info As String = "", _
                                Optional ByRef ritorno As Integer = 1, _
                                Optional ByVal colori As Integer = -1, Optional ByVal speori As Double = 0, _
                                Optional ByVal puncas As Integer = -1, _
                                Optional ByVal punses As Integer = -1)

        '    ' disegna su diagrammi grafici

        Dim datrat As Double
        Dim info_i As String = ""

        If colori = -1 Then colori = colver
        aggiungi_info(info, "punast=" & punast)
        aggiungi_info(info, "pundia=" & pundia)
        If puncas >= 0 Then aggiungi_info(info, "puncas=" & puncas)
        If punses >= 0 Then aggiungi_info(info, "punses=" & punses)

        ' For example, zori 100, solses 4 and scasol 10 put the flat segment at 140.
        datrat = zori + solses * scasol

        info_i = info
        aggiungi_info(info_i, "trattoOrizzontale")
        aggiungi_info(info_i, "campo=" & 0)
        aggiungi_info(info_i, "valoreDiagramma=" & solses)
        dgr(0).aggiungiLinea(zori, xdia(0), datrat, xdia(0), colori, speori, info_i, , , ritorno, DashStyle.Solid, "DB grafico")
        If ritorno = 0 Then Exit Sub

        info_i = info
        aggiungi_info(info_i, "trattoOrizzontale")
        aggiungi_info(info_i, "tratto=" & 1)
        aggiungi_info(info_i, "valoreDiagramma=" & solses)
        dgr(0).aggiungiLinea(zori, xdia(2), datrat, xdia(2), colori, speori, info_i, , , ritorno, DashStyle.Solid, "DB grafico")
        If ritorno = 0 Then Exit Sub

        info_i = info
        aggiungi_info(info_i, "trattoVerticale")
        aggiungi_info(info_i, "valoreDiagramma=" & solses)
        dgr(0).aggiungiLinea(datrat, xdia(0), datrat, xdia(2), colver, spever, info_i, , , ritorno, DashStyle.Solid, "DB grafico")
        If ritorno = 0 Then Exit Sub

    End Sub

    ''' <summary>
    ''' An index of -1 means no candidate yet, and the first comparison then always takes the new
    ''' one. The update happens only on a strictly larger ordinate, so on ties the earlier solution
    ''' is kept. aggiornaOrdinataMin_ mirrors this with a strictly smaller ordinate.
    ''' </summary>
    Sub aggiornaOrdinataMax_(ByRef punsolmax As Integer, ByVal punsolconfronto As Integer, ByVal puncam As Integer, ByVal pundia As Integer)
        '    ' aggiorna l'indice della soll. in esame se quella di confronto dà un valore maggiore

        If punsolmax = -1 OrElse ordinataDiagramma_(punsolmax, puncam, pundia) < _
                ordinataDiagramma_(punsolconfronto, puncam, pundia) Then
            punsolmax = punsolconfronto
        End If

    End Sub
    Sub aggiornaOrdinataMin_(ByRef punsolmin As Integer, ByVal punsolconfronto As Integer, ByVal puncam As Integer, ByVal pundia As Integer)
        '    ' aggiorna l'indice della soll. in esame se quella di confronto dà un valore minore

        If punsolmin = -1 OrElse ordinataDiagramma_(punsolmin, puncam, pundia) > _
                ordinataDiagramma_(punsolconfronto, puncam, pundia) Then
            punsolmin = punsolconfronto
        End If

    End Sub
    ''' <summary>
    ''' Returns the value plotted for solution punsol, field puncam and diagram pundia. An index of
    ''' -1 gives 0. A pundia above 7 reaches the end without a Return, so the function yields the
    ''' Double default of 0.
    ''' </summary>
    Function ordinataDiagramma_(ByVal punsol As Integer, ByVal puncam As Integer, ByVal pundia As Integer) As Double

        Dim epsilonmin As Double

        If punsol = -1 Then Return 0

        ' Every pundia up to 5, negative values included, reads the internal action straight from
        ' po2_sollecDaIndice_.
        If pundia <= 5 Then 'N,Vy,Vz,Mt,My o Mz

            Return po2_sollecDaIndice_(punsol, puncam, pundia)

        ElseIf pundia = 6 Then 'eps cls

            ' When po1_errore_ec2 is nonzero, the ordinate is a fixed limit, not the computed
            ' strain. If pc2_tipslu_ of the solution's case is 1, the limit is the negated
            ' mt1.m82_ecu_. Otherwise it is the negated ratio mt1.m82_SammClsRara_ / mt1.m82_ecm_.
            If po1_errore_ec2(punsol, puncam) <> 0 Then

                'esito di cls crisi
                If pc2_tipslu_(po1_puncas(punsol)) = 1 Then

                    Return -mt1.m82_ecu_()

                Else

                    Return -mt1.m82_SammClsRara_() / mt1.m82_ecm_()

                End If

            Else

                'esito di cls non crisi
                Return po2_epsMinCls_(punsol, puncam)

            End If

        ElseIf pundia = 7 Then 'eps acc

            If po1_errore_ec2(punsol, puncam) <> 0 Then

                'esito di acciaio in crisi

                If pc2_tipslu_(po1_puncas(punsol)) = 1 Then

                    ' The steel limit is mt1.m82_eudacc_ when pc2_tipslu_ is 1. Otherwise it is
                    ' mt1.m82_SammAccRara_ / mt1.m82_esacc_.
                    epsilonmin = mt1.m82_eudacc_()

                Else

                    epsilonmin = mt1.m82_SammAccRara_() / mt1.m82_esacc_()

                End If

                ' The defmin_c checkbox picks the sign of the limit and chooses between the
                ' minimum and maximum computed steel strain. The plotted steel diagram therefore
                ' changes with the form's state.
                If defmin_c.Checked Then epsilonmin = -epsilonmin
                Return epsilonmin

            Else
                'esito di acciaio senza crisi

                If defmin_c.Checked Then

                    Return po2_epsMinAcc_(punsol, puncam)

                Else

                    Return po2_epsMaxAcc_(punsol, puncam)
                End If

            End If

        End If

    End Function

    ''' <summary>
    ''' Converts a strain to a stress with the mt1 routine chosen by case type and material.
    ''' pc2_tipslu_ equal to 1 picks the SL pair and anything else picks the TA pair. pundia 6
    ''' selects concrete and every other pundia selects steel.
    ''' </summary>
    Function sigmamater_(ByVal pundia As Integer, ByVal puncas As Integer, ByVal eps As Double) As Double
        'permette la trasformazione di epsilon in sigma

        Dim sig As Double

        If pc2_tipslu_(puncas) = 1 Then

            If pundia = 6 Then
                ' Math.Round with no mode rounds to the nearest whole number, with .5 going to the
                ' even neighbour. For example, 12.5 becomes 12 and 13.5 becomes 14.
                sig = Math.Round(mt1.m86_SigmaClsDaEpsilonSL_(eps))
            Else
                sig = Math.Round(mt1.m86_SigmaAcciaioDaEpsilonSL_(eps))
            End If

        Else

            If pundia = 6 Then
                sig = Math.Round(mt1.m86_SigmaClsDaEpsilonTA_(eps))
            Else
                sig = Math.Round(mt1.m86_SigmaAcciaioDaEpsilonTA_(eps))
            End If

        End If

        Return sig

    End Function

    ''' <summary>
    ''' Cycles through four fixed colours by reducing punses modulo 4 through repeated subtraction.
    ''' For example, 6 becomes 2 (Green) and 9 becomes 1 (Magenta). punses must not be negative,
    ''' because the array index would then fall below 0.
    ''' </summary>
    Function coloresestetto_(ByVal punses As Integer, ByVal totses As Integer) As Integer
        'totses--> totale scale di colore
        'punses-->da 0 a totses-1

        Dim valcol(3) As Integer

        valcol(0) = ColInteroDaWin_(Color.Yellow)
        valcol(1) = ColInteroDaWin_(Color.Magenta)
        valcol(2) = ColInteroDaWin_(Color.Green)
        valcol(3) = ColInteroDaWin_(Color.Violet)

        While punses > 3
            punses -= 4
        End While

        Return valcol(punses)

    End Function

    ''' <summary>
    ''' Sets the title lines for diagram pundia. riga2 is cleared first, so diagrams without a
    ''' second line, or stress cases with no matching verification type, return it empty.
    ''' </summary>
    Sub titolodiagramma(ByVal pundia As Integer, ByVal puncas As Integer, ByRef riga1 As String, Optional ByRef riga2 As String = "")
        'pundia come indice in 'pundiatutti'

        riga2 = ""
        If pundia = 0 Then
            riga1 = "N"
        ElseIf pundia = 1 Then
            riga1 = "Vy"
        ElseIf pundia = 2 Then
            riga1 = "Vz"
        ElseIf pundia = 3 Then
            riga1 = "Mt"
        ElseIf pundia = 4 Then
            riga1 = "My"
        ElseIf pundia = 5 Then
            riga1 = "Mz"
        ElseIf pundia = 6 Then
            If pc2_tipslu_(puncas) = 1 Then
                riga1 = "epsCls"
                ' The strain limit is sign-flipped and scaled by 100, so -0.0035 prints as 0.35.
                ' It is followed by the design strength rounded to one decimal in brackets. The
                ' number-to-text conversion follows the current culture's decimal separator.
                riga2 = -mt1.m82_epsLimiteCls_() * 100 & "(" & Math.Round(mt1.m82_fcd_(), 1) & ")"
            Else
                riga1 = "Scls"
                ' InStr equal to 1 on the lower-cased text means pcs_tipver of the case starts
                ' with that prefix. "rara", "freq" and "qper" are tested in that order, and the
                ' first match wins.
                If InStr(LCase(pcs_tipver(puncas)), "rara") = 1 Then
                    riga2 = "(" & Math.Round(mt1.m82_SammClsRara_(), 1) & ")"
                ElseIf InStr(LCase(pcs_tipver(puncas)), "freq") = 1 Then
                    riga2 = "(" & "---" & ")"
                ElseIf InStr(LCase(pcs_tipver(puncas)), "qper") = 1 Then
                    riga2 = "(" & Math.Round(mt1.m82_SammClsQp_(), 1) & ")"
                End If
            End If
        ElseIf pundia = 7 Then
            If pc2_tipslu_(puncas) = 1 Then
                riga1 = "epsAcc"
                riga2 = mt1.m82_epsLimiteAcc_() * 100 & "(" & Math.Round(mt1.m82_fud_(), 1) & ")"
            Else
                riga1 = "Sacc"
                If InStr(LCase(pcs_tipver(puncas)), "rara") = 1 Then
                    riga2 = "(" & Math.Round(mt1.m82_SammAccRara_(), 1) & ")"
                ElseIf InStr(LCase(pcs_tipver(puncas)), "freq") = 1 Then
                    riga2 = "(" & "---" & ")"
                ElseIf InStr(LCase(pcs_tipver(puncas)), "qper") = 1 Then
                    riga2 = "(" & "---" & ")"
                End If
            End If
        ElseIf pundia = 8 Then
            ' Indices 8 and 9 have titles even though ordinataDiagramma_ returns 0 for them. Any
            ' other index gets the title "errore".
            riga1 = "% armatura"
        ElseIf pundia = 9 Then
            riga1 = "RY<-lamda->RZ"
            riga2 = "snellezza"
        Else
            riga1 = "errore"
        End If

    End Sub

    ''' <summary>
    ''' Assigns each (element pas, field pca) a section-type index in pi2_punszT. A new type is
    ''' appended to zt1_pas/zt1_pca only when no earlier type matches, so indices follow
    ''' first-occurrence order and the first match found wins.
    ''' </summary>
    Sub componiSezioniTipo()
        'per passare da (pas,pca) a (zt1_pas, zt1_pca)

        Dim pas, pca As Integer
        Dim npun As Integer

        ' Type 0 is preset to element 0, field 1. It is also the type given to every field shorter
        ' than 1, so those short fields share it.
        zt1_nro = 1
        zt1_pas(0) = 0
        zt1_pca(0) = 1
        Dim pasini As Integer = 0

        For pas = pasini To pi2_nroast - 1

            For pca = 0 To 2

                If Carpenteria.cr2_lunCampoAsta_(pas, pca) < 1 Then

                    pi2_punszT(pas, pca) = 0

                Else

                    ' -1 marks "no match yet". After the search, a field still at -1 becomes a new
                    ' type.
                    pi2_punszT(pas, pca) = -1
                    For npun = 0 To zt1_nro - 1

                        ' The type's own defining pair matches itself, which is how element 0
                        ' field 1 maps to the preset type 0.
                        If pas = zt1_pas(npun) And pca = zt1_pca(npun) Then
                            'sezione riparametrata identica
                            pi2_punszT(pas, pca) = npun
                            Exit For
                        End If

                        ' A candidate qualifies if it is on the same element. It also qualifies if
                        ' its element has the same pi2_punsez and fer_ferriUguali_ returns 1 for
                        ' the two elements' fse. It is then accepted only when pi2_punStT is equal
                        ' and pi2_diaStC differs by less than 1e-7.
                        If pas = zt1_pas(npun) OrElse (pi2_punsez(pas) = pi2_punsez(zt1_pas(npun)) AndAlso fer_ferriUguali_(fse(pas), fse(zt1_pas(npun))) = 1) Then

                            If pi2_punStT(pas, pca) = pi2_punStT(zt1_pas(npun), zt1_pca(npun)) Then
                                'i trefoli sono uguali

                                If Math.Abs(pi2_diaStC(pas, pca) - pi2_diaStC(zt1_pas(npun), zt1_pca(npun))) < 1 / 10000000 Then
                                    'anche il diametro dei trefoli è uguale
                                    pi2_punszT(pas, pca) = npun
                                    Exit For

                                End If
                            End If
                        End If

                    Next

                End If

                ' The new type stores this pair as its representative. Later fields compare
                ' against this pair.
                If pi2_punszT(pas, pca) = -1 Then

                    zt1_nro = zt1_nro + 1
                    zt1_pas(zt1_nro - 1) = pas
                    zt1_pca(zt1_nro - 1) = pca
                    pi2_punszT(pas, pca) = zt1_nro - 1
                End If

            Next

        Next

    End Sub

End Class
