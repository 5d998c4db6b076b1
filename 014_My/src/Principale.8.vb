' Lays out a left-packed row of cross-section drawings on the graphic database dgr(0), one for
' each entry of the zt1 list, optionally preceded by a north-arrow ornament.
' servizioDisSezioniInFSX walks the sections from left to right. For each one it draws a title, a
' bar description, the dimensioned section, its bars and its stirrups, then calls disStaffeEsplose
' to draw every stirrup piece unfolded beneath the section. disStaffeEsplose relies on
' servizioStaffeTrattiDaQuotare to choose which straight stirrup legs get a length dimension. The
' running left position zMinSez and the ByRef right edge zMaxSez are shared between the drawing
' routines, so each column grows to its widest item. Every drawing call reports through ritorno,
' and a value of 0 stops the whole sequence at once.
Option Explicit On
Imports VariabiliGlobali
Imports p_calsez
Imports moduleFerri
Imports moduleDataGridView
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Windows.Forms

Partial Friend Class Principale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Horizontal coordinates are z and vertical ones are x or y, and rows stack downward: section
    ''' titles at x3, bar text at x2, then a free band of height hsot, then the section, then the
    ''' exploded stirrups. ritorno keeps whatever the last drawing call set.
    ''' </summary>
    Public Sub servizioDisSezioniInFSX(ByRef ritorno As Integer)
        'struttura in cui vengono disegnate le  sezioni accorpata verso SX

        'scala di disegno delle strutture elevate 
        Dim moltC As Double
        Dim altCarat As Double
        Dim baseCarat As Double
        'altezza delle varie zone sotto i disegni delle sezioni
        Dim hsot As Double
        Dim i As Integer
        Dim dis2 As Double
        Dim zPri As Double
        Dim yPri As Double
        Dim zSec As Double
        Dim ySec As Double

        Dim vetLun(1) As Double
        Dim vetNor(1) As Double
        'variabili per la gestione delle calamite
        Dim larc As Double
        Dim Zarc As Double
        Dim punSe As Integer
        Dim nomSz As String
        'disegno quotato della sezione

        Dim x1 As Double
        Dim x3 As Double
        Dim y1 As Double
        Dim y3 As Double
        Dim z2 As Double
        Dim x2 As Double
        Dim zMinSez As Double
        Dim zMaxSez As Double
        Dim dizTes As String


        ' Every section and stirrup coordinate is multiplied by this factor, so a section 30 units
        ' wide takes 60 drawing units.
        moltC = 2.0

        '*********************************************************************************
        '*********************************************************************************
        altCarat = Module1.dgr(0).altCarat_(Module1.dgr(0).punslt_("PIL-titoloSez", 1), 0)
        ' altCarat is the title style's character height. baseCarat also takes a height, that of
        ' the normal style. dis2 takes the normal style's character width and is used later to
        ' estimate how long a text runs.
        baseCarat = Module1.dgr(0).altCarat_(Module1.dgr(0).punslt_("PIL-normale", 1), 0)
        dis2 = Module1.dgr(0).baseCarat_(Module1.dgr(0).punslt_("PIL-normale", 1), 0)
        'determinazione del primo punto di disegno delle strutture elevate


        '*********************************************************************************
        '*********************************************************************************
        zMinSez = Module1.zmincar

        ' The title row sits three title heights below the lowest existing content. It then drops
        ' three normal heights plus three more times the value of sollecitazioniAccese_(). The bar
        ' text row x2 lies two normal heights below the title row.
        x3 = Module1.xmincar - altCarat * 3.0
        x3 = x3 - Module1.dgr(0).altCarat_(Module1.dgr(0).punslt_("PIL-normale", 1), 0) * (3 + sollecitazioniAccese_() * 3)
        x2 = x3 - baseCarat * 2.0

        '*********************************************************************************
        '*********************************************************************************
        'vegno determinata  l'altezza massima della quota totae della sezione 
        Dim altQuoTotMax As Integer
        ' A single section type with a total dimension above it switches every column to the
        ' larger band. That band is 4.5 total-dimension text heights; otherwise the band is 2.5
        ' executive-dimension text heights.
        altQuoTotMax = 0
        For i = 0 To Module1.zt1_nro - 1
            altQuoTotMax = System.Math.Max(altQuoTotMax, SezioniGenerali.sg3_sezioneConQuotaTotaleSuperiore_(Module1.pi3(Module1.pi2_punsez(Module1.zt1_pas(i))).se2_tipo))
        Next

        If altQuoTotMax = 0 Then
            hsot = Module1.dgr(0).altCarat_(Module1.dgr(0).puntipquo_("PIL-sezioEsecutivo", 1), 1)
            hsot = hsot * 2.5
        Else
            hsot = Module1.dgr(0).altCarat_(Module1.dgr(0).puntipquo_("PIL-sezEsecTotali", 1), 1)
            hsot = hsot * 4.5

        End If
        '*********************************************************************************
        '*********************************************************************************
        'disegno dell'ornamento in quanto è presente 
        If Module1.pr1.VuteI(95) = 1 Then
            ' The ornament's diameter and pen come from VuteD(96) and VuteI(97). The circle is
            ' centred so its left edge touches zMinSez and its top lies hsot below the bar text
            ' row.
            larc = Module1.pr1.VuteD(96)
            punSe = Module1.pr1.VuteI(97)

            Zarc = zMinSez + larc / 2
            x1 = x2 - hsot - larc / 2

            'primo disegno dell'arco 
            '*******************************************************
            '*******************************************************
            Module1.dgr(0).aggiungiArco(Zarc, x1, larc / 2, punSe, 0, 0, 2 * PI, "non_presente", 0, 0, ritorno)
            If ritorno = 0 Then Exit Sub
            '*******************************************************
            '*******************************************************
            'gestione della calamita 
            v2d.op_vett_piani_cond.vettore_da_segmento(0, 0, larc * 3 / 4, 0, vetLun)

            ' A horizontal vector three quarters of the diameter long is turned by
            ' plv1_angnordgeografico minus angOri(0), converted by angoloDaGradiARad_. The arrow
            ' tip (zPri, yPri) is placed along it.
            v2d.op_vett_piani_cond.ruota_vettore(vetLun, VarBan.VarieBanali.angoloDaGradiARad_(Module1.plv1_angnordgeografico - Module1.p3d.angOri(0)))

            v2d.op_vett_piani_cond.puntopiuvettore(Zarc, x1, zPri, yPri, vetLun)
            ' The base corners come from a half-diameter vector turned 135 and then a further 90
            ' degrees, so they sit 135 and 225 degrees away from the tip. The four lines below
            ' join the centre and the tip to each corner.
            v2d.op_vett_piani_cond.copia_vettore_e_fissa_lunghezza(vetLun, vetNor, larc / 2, 1)
            v2d.op_vett_piani_cond.ruota_vettore(vetNor, PI * 3 / 4)

            v2d.op_vett_piani_cond.puntopiuvettore(Zarc, x1, zSec, ySec, vetNor)
            v2d.op_vett_piani_cond.ruota_vettore(vetNor, PI / 2)

            v2d.op_vett_piani_cond.puntopiuvettore(Zarc, x1, z2, y3, vetNor)

            Module1.dgr(0).aggiungiLinea(Zarc, x1, z2, y3, punSe, 0, "non_presente", 0, 0, ritorno, DashStyle.Solid, "DB grafico")
            If ritorno = 0 Then Exit Sub


            Module1.dgr(0).aggiungiLinea(Zarc, x1, zSec, ySec, punSe, 0, "non_presente", 0, 0, ritorno, DashStyle.Solid, "DB grafico")
            If ritorno = 0 Then Exit Sub


            Module1.dgr(0).aggiungiLinea(zPri, yPri, zSec, ySec, punSe, 0, "non_presente", 0, 0, ritorno, DashStyle.Solid, "DB grafico")
            If ritorno = 0 Then Exit Sub


            Module1.dgr(0).aggiungiLinea(zPri, yPri, z2, y3, punSe, 0, "non_presente", 0, 0, ritorno, DashStyle.Solid, "DB grafico")
            If ritorno = 0 Then Exit Sub


            ' The "N" label is anchored half a normal height beyond the tip and shifted sideways
            ' by a third of a character width. It is rotated by the arrow's angle plus 270
            ' degrees.
            v2d.op_vett_piani_cond.copia_vettore_e_fissa_lunghezza(vetLun, vetNor, (larc * 3 / 4 + baseCarat / 2), 1)
            v2d.op_vett_piani_cond.puntopiuvettore(Zarc, x1, z2, y3, vetNor)

            v2d.op_vett_piani_cond.ruota_vettore_e_fissa_lunghezza(vetNor, PI / 2, dis2 / 3, 1)
            v2d.op_vett_piani_cond.puntopiuvettore(z2, y3, zSec, ySec, vetNor)


            Module1.dgr(0).aggiungiTesto("N", zSec, ySec, "PIL-normale", v2d.op_vett_piani_cond.angolo_vettore_(vetLun) + PI * 3 / 2, "non_presente", 0, 0, 1, -1)

            ' Sections then start after the ornament plus a margin of five title heights.
            zMinSez = zMinSez + larc + altCarat * 5

        End If

        '*********************************************************************************
        '*********************************************************************************
        'disegno a spina delle sezioni 
        For i = 0 To Module1.zt1_nro - 1
            ' zt1_pas gives the section index for the i-th entry, and pi2_punsez maps that index
            ' to its geometry in pi3.
            punSe = Module1.zt1_pas(i)

            'disegno delle sequenze di sezioni
            Zarc = zMinSez - Module1.pi3(Module1.pi2_punsez(punSe)).seS_zmin * moltC
            ' Zarc is chosen so the section's minimum z lands exactly on zMinSez. With zMinSez =
            ' 100 and seS_zmin = -15, the origin goes to 130; with seS_zmax = 15, the right edge
            ' goes to 160.
            zMaxSez = Zarc + Module1.pi3(Module1.pi2_punsez(punSe)).seS_zmax * moltC
            ' The letter is derived from the loop position i, not from the section index.
            nomSz = "SEZ.(" + letteraSezioneDaNumero_(i) + ")"
            Module1.dgr(0).aggiungiTesto(nomSz, zMinSez, x3, "PIL-titoloSez", 0, "non_presente", 0, 0, 1, -1)

            'disegno dei ferri 
            '*********************************************************
            '*********************************************************
            nomSz = moduleFerri.fer_stringaFerri_(Module1.fse(punSe))
            Module1.dgr(0).aggiungiTesto(nomSz, zMinSez, x2, "PIL-normale", 0, "non_presente", 0, 0, 1, -1)
            ' The column is widened when the bar text, estimated as characters times width, runs
            ' past the section. For example, 40 characters of width 1.2 push the edge to zMinSez +
            ' 48.
            zMaxSez = System.Math.Max(zMaxSez, zMinSez + Len(nomSz) * dis2)
            '*********************************************************
            '*********************************************************
            'disegno delle sezioni
            x1 = x2 - hsot - (Module1.pi3(Module1.pi2_punsez(punSe)).seS_ymax * moltC)
            ' Each section's top edge (seS_ymax) is placed hsot below the bar text row, so
            ' sections of different heights share one top line. The descriptor records the list
            ' position i.
            dizTes = "|descri=disegnoSezioneSX|punzt1=" + CStr(i) + "|"

            SezioniGenerali.sg3_disegnoSezioneQuotata(Module1.dgr(0), Module1.pi3(Module1.pi2_punsez(punSe)), ritorno, Module1.pr1.VuteI(104), 1, RGB(128, 128, 128), -1, Zarc, x1, moltC, 0, "PIL-sezioEsecutivo", "PIL-sezEsecTotali", dizTes)
            If ritorno = 0 Then Exit Sub

            'ho deciso di disegnare le sezioni tutte da x1 cos’ risulteranno perfettamente allineate

            y1 = x1 + (Module1.pi3(Module1.pi2_punsez(punSe)).seS_ymin * moltC)
            ' y1 is the scaled bottom edge of the section and serves as the reference for the bar
            ' indicators and the exploded stirrups.
            disegnoFerri(Module1.dgr(0), punSe, ritorno, Zarc, x1, moltC, Module1.pr1.VuteI(42))
            If ritorno = 0 Then Exit Sub

            ' Bar indicators are skipped only when the single listed section is circular and
            ' numcatpadri_ returns 1.
            If (Module1.zt1_nro = 1 AndAlso Module1.pi3(Module1.pi2_punsez(punSe)).se2_tipo = "CIRCOLARE" AndAlso Module1.f3d.numcatpadri_() = 1) = False Then
                servizioDisegnoIndicatoriFerri(i, Zarc, x1, moltC, zMaxSez, y1)
            End If

            '*******************************************************************************************
            '*******************************************************************************************
            'disegno delle staffe 
            disegnoStaffe(Module1.dgr(0), punSe, Module1.zt1_pca(i), ritorno, Zarc, x1, moltC, Module1.pr1.VuteI(46))
            If ritorno = 0 Then Exit Sub

            'vado a disegnare staffe esplose 
            '*******************************************************************************************
            '*******************************************************************************************
            z2 = Zarc + Module1.pi3(Module1.pi2_punsez(punSe)).seS_zmin * moltC
            ' z2 recovers the section's left edge. The exploded stirrups start two normal heights
            ' below the section bottom, and disStaffeEsplose may enlarge zMaxSez further.
            y3 = y1 - 2.0 * baseCarat
            disStaffeEsplose(Module1.dgr(0), i, z2, y3, moltC, zMaxSez, ritorno)
            If ritorno = 0 Then Exit Sub

            ' The next column starts three title heights right of the widest element of this one.
            zMinSez = zMaxSez + altCarat * 3.0
        Next

    End Sub

    ''' <summary>
    ''' Draws each piece of the stirrup type assigned to list entry punszT as a flattened outline,
    ''' stacked downward from (zInizio, xInizio) and headed by a label. Legs chosen by
    ''' servizioStaffeTrattiDaQuotare get a length dimension, and zMaxSez is widened to fit the
    ''' labels. When the section has no stirrup type, the routine returns without touching ritorno.
    ''' </summary>
    Public Sub disStaffeEsplose(ByVal dg1 As dbGrafico_cond, ByVal punszT As Integer, ByVal zInizio As Double, ByVal xInizio As Double, ByVal moltC As Double, ByRef zMaxSez As Double, ByRef ritorno As Integer)

        Dim dest As String
        Dim descri As String
        Dim descriArc As String

        Dim yPrec As Double
        Dim zPrec As Double
        Dim yLim As Double
        Dim zLim As Double
        Dim yLimInf As Double
        Dim yLimSup As Double
        Dim yOri As Double

        Dim ang0 As Double
        Dim ang1 As Double
        Dim angTot As Double
        Dim numArc As Integer

        Dim zSec As Double
        Dim ySec As Double


        Dim alt As Double
        Dim alt2 As Double

        Dim Zarc As Double
        Dim Xarc As Double

        Dim yp As Double
        Dim zp As Double


        Dim punStT As Integer
        Dim punPzz As Integer

        Dim i As Integer
        Dim j As Integer

        Dim ity As Integer



        punPzz = Module1.zt1_pas(punszT)
        punStT = Module1.zt1_pca(punszT)

        ' The arrays are sized for at most 51 legs per piece and 101 pieces per stirrup type.
        Dim staCheGiaQuo(50) As Integer
        ' pi2_punStT maps the section and its stirrup index to a row of fT1. A negative value
        ' means there is nothing to explode.
        Dim piStaTip1 As Integer = Module1.pi2_punStT(punPzz, punStT)
        'utilizzata per sapere se è necessario raggruppare pezzi equivalenti
        Dim pezzistaffeacc(100) As Integer

        ' alt and alt2 are the label style's character height and width.
        alt = Module1.dgr(0).altCarat_(Module1.dgr(0).punslt_("PIL-DesStafEsplose", 1), 0)
        alt2 = Module1.dgr(0).baseCarat_(Module1.dgr(0).punslt_("PIL-DesStafEsplose", 1), 0)
        'aggiornamento dei limiti delle sezioni di riferimenti 

        If piStaTip1 < 0 Then
            Exit Sub
        End If

        ritorno = 1

        ySec = xInizio
        ' Callers pass zInizio as the section's left edge, so subtracting the scaled seS_zmin
        ' recovers the section origin. Exploded pieces therefore keep their horizontal placement
        ' from the section drawing.
        zSec = zInizio - Module1.pi3(Module1.pi2_punsez(punPzz)).seS_zmin * moltC
        ity = 3

        ' Each piece starts as its own group of one.
        For i = 0 To Module1.fT1(piStaTip1).nroPzz - 1
            pezzistaffeacc(i) = 1
        Next i
        Dim altiProg As Integer

        ' With grouping switched on, every later piece that stf_pezzo_uguali_ finds identical to
        ' an earlier surviving piece is folded into it. If pieces 0, 2 and 3 of four are equal,
        ' the counters become 3, 1, 0, 0, and only pieces 0 and 1 are drawn.
        If pezzistaffeaccorpati_c.Checked = True Then
            For i = 0 To Module1.fT1(piStaTip1).nroPzz - 2
                If pezzistaffeacc(i) > 0 Then
                    For j = i + 1 To Module1.fT1(piStaTip1).nroPzz - 1
                        If pezzistaffeacc(j) > 0 Then
                            If staffe.stf_pezzo_uguali_(piStaTip1, i, j, 1) = 1 Then
                                pezzistaffeacc(i) = pezzistaffeacc(i) + 1
                                pezzistaffeacc(j) = 0
                            End If
                        End If
                    Next j
                End If
            Next i
        End If
        'vado a disegnare i singoli pezzi 


        For altiProg = 0 To Module1.fT1(piStaTip1).nroPzz - 1

            ' Absorbed pieces have a zero counter, so they are skipped and take no vertical space.
            If pezzistaffeacc(altiProg) > 0 Then

                '********************************************************************************
                'disegno descrizione pezzo 
                '********************************************************************************
                ySec = ySec - alt * 1.5

                ' The label holds the group count, then stf_numeroStaffePerSezioneTipo_, then
                ' character 216, then ten times the diameter as an integer, then the rounded
                ' length. Two grouped pieces of diameter 0.8 and length 123.4 give "2 X ", the
                ' count, character 216, "8 L=123".
                If pezzistaffeacc(altiProg) > 1 Then
                    dest = CStr(pezzistaffeacc(altiProg)) + " X "
                Else
                    dest = ""
                End If
                dest = dest & staffe.stf_numeroStaffePerSezioneTipo_(punszT) & Chr(216) & CInt(staffe.stf_pezzo_diametro_(punPzz, punStT, altiProg) * 10) & " L=" & Round(staffe.stf_pezzo_lunghezza_(Module1.fT1(piStaTip1), altiProg))

                Module1.dgr(0).aggiungiTesto(dest, zInizio, ySec, "PIL-DesStafEsplose", 0, "non_presente", 3, piStaTip1, 1, -1)
                ' The label's width is estimated as characters times alt2.
                zMaxSez = System.Math.Max(zMaxSez, zInizio + alt2 * dest.Length)


                staffe.stf_pezzo_limiti(Module1.fT1(piStaTip1), altiProg, zLim, yLim, yLimInf, yLimSup)


                '********************************************************************************
                'disegno del pezzo di staffa 
                '********************************************************************************
                yOri = ySec - yLimSup * moltC - alt
                ' yOri puts the piece's highest point (yLimSup) one text height below its label.
                ' The leg dimension flags are computed just before the legs are drawn.
                servizioStaffeTrattiDaQuotare(Module1.fT1(piStaTip1), altiProg, staCheGiaQuo)


                ' Legs run between consecutive vertices, so there is one fewer leg than nroVeS.
                ' The first leg's descriptor also stores the label position.
                For i = 0 To Module1.fT1(piStaTip1).nroVeS(altiProg) - 2
                    descri = "|descri=lineastaffaesplosa|punstt=" & piStaTip1 & "|punszT=" & punszT & "|punpzz=" & altiProg & "|punver=" & i & "|traquo=" & staCheGiaQuo(i) & "|nropzr=" & pezzistaffeacc(altiProg) & "|txtdes=" & dest & "|"

                    If i = 0 Then
                        descri = descri & "ztesto=" & zInizio & "|xtesto=" & ySec & "|"
                    End If

                    ' A leg whose raggioNullo_ is 1 is straight and becomes one line between its
                    ' scaled, offset endpoints. Those endpoints stay in zPrec, yPrec, zp and yp
                    ' for the dimension below.
                    If Module1.fT1(piStaTip1).raggioNullo_(altiProg, i) = 1 Then
                        'segmento 
                        zPrec = Module1.fT1(piStaTip1).Zstf(altiProg, i) * moltC + zSec
                        yPrec = Module1.fT1(piStaTip1).Ystf(altiProg, i) * moltC + yOri
                        zp = Module1.fT1(piStaTip1).Zstf(altiProg, i + 1) * moltC + zSec
                        yp = Module1.fT1(piStaTip1).Ystf(altiProg, i + 1) * moltC + yOri

                        dg1.aggiungiLinea(zPrec, yPrec, zp, yp, Module1.pr1.VuteI(44), Module1.pr1.VuteD(45), descri, ity, piStaTip1, ritorno, DashStyle.Solid, "DB grafico")
                        If ritorno = 0 Then Exit Sub

                    Else
                        'arco 
                        If Module1.modalitadisegno = 1 Then

                            ' In drawing mode 1, the arc is approximated by numArc chords.
                            ' datiArco returns the centre, start angle and angle step, and each
                            ' point from the second onward is joined to the previous one.
                            SezBan.SezBan_cond.datiArco(Module1.fT1(piStaTip1).Zstf(altiProg, i), Module1.fT1(piStaTip1).Ystf(altiProg, i), Module1.fT1(piStaTip1).Zstf(altiProg, i + 1), Module1.fT1(piStaTip1).Ystf(altiProg, i + 1), Module1.fT1(piStaTip1).Rstf(altiProg, i), Zarc, Xarc, 0.0, 0.0, 1, ang0, angTot, numArc, 5.0, 15, 2)
                            For j = 0 To numArc
                                descriArc = descri & "punspezArc=" & j & "|"
                                ang1 = ang0 + angTot * j

                                zp = Zarc * moltC + Module1.fT1(piStaTip1).Rstf(altiProg, i) * Cos(ang1) * moltC + zSec
                                yp = Xarc * moltC + Module1.fT1(piStaTip1).Rstf(altiProg, i) * Sin(ang1) * moltC + yOri

                                If j > 0 Then
                                    dg1.aggiungiLinea(zPrec, yPrec, zp, yp, Module1.pr1.VuteI(44), Module1.pr1.VuteD(45), descriArc, 3, piStaTip1, ritorno, DashStyle.Solid, "DB grafico")
                                    If ritorno = 0 Then Exit Sub
                                End If

                                zPrec = zp
                                yPrec = yp
                            Next j
                        Else
                            ' Otherwise a true arc is drawn. Its centre and angles come from the
                            ' two vertices and the signed radius, and the drawn radius is that
                            ' radius's absolute value.
                            v2d.op_vett_piani_cond.arco_per_due_punti_e_raggio(Module1.fT1(piStaTip1).Zstf(altiProg, i), Module1.fT1(piStaTip1).Ystf(altiProg, i), Module1.fT1(piStaTip1).Zstf(altiProg, i + 1), Module1.fT1(piStaTip1).Ystf(altiProg, i + 1), Module1.fT1(piStaTip1).Rstf(altiProg, i), Zarc, Xarc, ang0, angTot, 1)

                            dg1.aggiungiArco(Zarc * moltC + zSec, Xarc * moltC + yOri, Abs(Module1.fT1(piStaTip1).Rstf(altiProg, i) * moltC), Module1.pr1.VuteI(44), Module1.pr1.VuteD(45), ang0, angTot, descri, ity, piStaTip1, ritorno)
                            If ritorno = 0 Then Exit Sub

                        End If
                    End If

                    ' Only straight legs can be flagged, so the endpoints here are those set by
                    ' the straight branch. The dimension text is replaced by the rounded leg
                    ' length.
                    If staCheGiaQuo(i) = 1 Then

                        descri = CStr(Round(staffe.stf_lunghezzaTratto_(Module1.fT1(piStaTip1), altiProg, i)))

                        Module1.dgr(0).aggiungQuota(zPrec, yPrec, zp, yp, "PIL-staffeEsplose", -1, 2, "|testosost=" + descri + "|descri=quotaStaffaEsplosa|", 1, ritorno, 0, 0, 0, 0)
                        If ritorno = 0 Then Exit Sub

                    End If
                Next i
                ' After a piece, the cursor drops by the piece's scaled height plus three text
                ' heights.
                ySec += -(yLimSup - yLimInf) * moltC - 3 * alt

            End If
        Next altiProg


    End Sub


    ''' <summary>
    ''' Sets traquo(i) to 1 for each leg of piece punPzz that should receive a length dimension. The
    ''' array is changed in place, so the caller's staCheGiaQuo receives the result.
    ''' </summary>
    Public Sub servizioStaffeTrattiDaQuotare(ByVal stf1 As pilStaffeTipo, ByVal punPzz As Integer, ByVal traquo() As Integer)
        '20/03/2013    funzione in cui vega verificato se ci sono traiti da quotare o meno 
        Dim ax1 As Double
        Dim ay1 As Double
        Dim ax2 As Double
        Dim ay2 As Double
        Dim i As Integer
        Dim j As Integer
        Dim zSc1 As Double
        Dim zSc2 As Double
        Dim xSc1 As Double
        Dim xSc2 As Double

        Dim pri As Double
        Dim pri2 As Double
        Dim sec As Double
        Dim sec2 As Double

        ' First pass: a leg qualifies only if it is straight and longer than VuteD(14). Arcs and
        ' short legs get 0.
        For i = 0 To stf1.nroVeS(punPzz) - 1
            'verifica sula lunghezza dei tratti 
            If stf1.raggioNullo_(punPzz, i) = 1 AndAlso staffe.stf_lunghezzaTratto_(stf1, punPzz, i) > Module1.pr1.VuteD(14) Then
                traquo(i) = 1
            Else
                traquo(i) = 0
            End If

        Next i

' Second pass, restarted from here after every removal: of any two flagged legs that are shifted
' copies of each other, only one keeps its dimension.
FineVer:

        For i = 0 To stf1.nroVeS(punPzz) - 3
            If traquo(i) = 1 Then
                'trovato un tratto su cui è necessario effettuare un quotatura 
                For j = i + 1 To stf1.nroVeS(punPzz) - 2
                    If traquo(j) = 1 Then
                        'trovato un confronto da effettuare 
                        ax1 = stf1.Zstf(punPzz, i)
                        ay1 = stf1.Ystf(punPzz, i)
                        ax2 = stf1.Zstf(punPzz, i + 1)
                        ay2 = stf1.Ystf(punPzz, i + 1)
                        ' Both legs go through orientaSegmento_ before the comparison, so their
                        ' endpoints are paired in a consistent order.
                        v2d.op_vett_piani_cond.orientaSegmento_(ax1, ay1, ax2, ay2)

                        zSc1 = stf1.Zstf(punPzz, j)
                        xSc1 = stf1.Ystf(punPzz, j)
                        zSc2 = stf1.Zstf(punPzz, j + 1)
                        xSc2 = stf1.Ystf(punPzz, j + 1)

                        v2d.op_vett_piani_cond.orientaSegmento_(zSc1, xSc1, zSc2, xSc2)

                        ' pri and pri2 are the y offsets between matching start and end points,
                        ' and sec and sec2 are the z offsets. Equal offsets at both ends mean leg
                        ' j is leg i shifted. For example, legs (0,0)-(0,20) and (10,0)-(10,20)
                        ' give z offsets of 10 and 10 and y offsets of 0.
                        pri2 = (xSc2 - ay2)
                        pri = (xSc1 - ay1)
                        sec2 = (zSc2 - ax2)
                        sec = (zSc1 - ax1)
                        If Abs(pri2 - pri) < 0.0000001 And Abs(sec2 - sec) < 0.0000001 Then
                            'due tratti allineati in verso oppotso in quesìto caso va eleiminato quello più piccolo 
                            If Abs(pri2) > 0.0000001 Then
                                'ci troviamo di fronte all allineamento nella direzione Y 
                                If pri2 > 0 Then
                                    ' A positive y shift means leg j lies higher, so j loses its
                                    ' flag and the lower leg keeps the dimension; otherwise leg i
                                    ' loses its flag.
                                    traquo(j) = 0
                                    ' The restarts are bounded, because each one follows a flag
                                    ' going from 1 to 0.
                                    GoTo FineVer

                                Else
                                    traquo(i) = 0
                                    GoTo FineVer
                                End If
                            Else
                                'allineamento su Z 
                                If sec2 < 0 Then
                                    ' With a pure z shift, leg j loses its flag when it lies to
                                    ' the left of i. Exactly coincident legs clear i. In the
                                    ' example above, sec2 is 10, so i is cleared and j keeps the
                                    ' dimension.
                                    traquo(j) = 0
                                    GoTo FineVer
                                Else
                                    traquo(i) = 0
                                    GoTo FineVer

                                End If
                            End If
                        End If
                    End If

                Next j
            End If
        Next i


    End Sub

End Class
