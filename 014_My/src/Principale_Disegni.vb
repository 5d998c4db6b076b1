' Builds the column drawings for the main form. servizioDisegnoAste draws the elevation of a
' column made of stacked members into dgr(0). It splits each member into three fields and adds
' stirrup dimensions, floor lines, interstorey dimensions, the sections at each joint and the
' title. The other routines add vertical text per field, a white arrow marking the active field,
' stirrup labels and a five-segment outline drawn when pi2_prepli is 1, while disegnoFinestraDX
' rebuilds and plots dgr(1) with one member's section. The routines share the drawing limits
' zmincar, zmaxcar, xmincar and xmaxcar, which they widen as they draw, and a ritorno value of 0
' makes each caller stop at once.
Imports System.Drawing.Drawing2D

Partial Class Principale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws every member's elevation into dgr(0) as (z, x) pairs: z spans the panel width and x
    ''' follows the members. Items added before a failing call stay in the database when ritorno
    ''' comes back 0 and the routine exits.
    ''' </summary>
    Sub servizioDisegnoAste(ByRef ritorno As Integer)
        Dim larmarc_re As Double
        ' Fixed at 1 and never changed, so the vertical limit adjustment near the end always runs.
        Dim quomezza_in As Integer = 1
        Dim puncam_in As Integer

        Dim maxspessoreStaffe_re As Double
        Dim xinistacri_re As Double, xfinstacri_re As Double
        Dim xmaxast_re As Double, xminast_re As Double
        Dim zquota_re As Double, zquotaint_re As Double, zminpannello_re As Double, zmaxpannello_re As Double
        Dim zcaratmar As Double, zbasetemp As Double, zbasepiante_re As Double, spesstaffe_re As Double
        Dim query As String

        ' Half of this thickness is added to the panel's right edge to give the z position of the
        ' joint sections, so they never overlap the member lines.
        maxspessoreStaffe_re = CR2_spessoreMaxSezioniAsteZ_()

        'imposta zmincar e zmaxcar
        zminpannello_re = cr2_zminpil_() - pr1.VuteD(87)
        ' Limits are only widened through Min/Max against their current values, never shrunk, so
        ' earlier drawings keep their space.
        zmincar = Math.Min(zmincar, zminpannello_re)
        zmaxpannello_re = cr2_zmaxpil_() + pr1.VuteD(87) 'oss.: qui il riferimento y=0 è al piano inferiore del pilastro
        zmaxcar = Math.Max(zmaxcar, zmaxpannello_re)
        zbasepiante_re = zmaxpannello_re + maxspessoreStaffe_re / 2.0

        'determinazione quota di partenza delle quote orizzontali 
        ' e della spaziatura delle stesse; premessa: le spaziature sono facoltative
        zcaratmar = dgr(0).altCarat_(dgr(0).punslt_("PIL-titoloPil", 1), 0)
        ' The stirrup dimensions sit left of the panel, one margin plus one character height of
        ' the "PIL-staffeNumero" style below zminpannello_re.
        zquota_re = zminpannello_re - pr1.VuteD(12) - dgr(0).altCarat_(dgr(0).puntipquo_("PIL-staffeNumero", 1), 1)
        ' The interstorey dimensions sit one step further left, clearing the stirrup text by
        ' another margin and a "PIL-staffeTesto" character height.
        zquotaint_re = zquota_re - pr1.VuteD(86) - dgr(0).altCarat_(dgr(0).puntipquo_("PIL-staffeTesto", 1), 1)

        ' Each member has three fields along x: field 0 from xminastaNet to xminastaCri, field 1
        ' from xminastaCri to xmaxastaCri, and field 2 from xmaxastaCri to xmaxastaNet.
        For puncam_in = 0 To pi2_nroast - 1
            xminast_re = cr2_ZminBase_(puncam_in)
            xmaxast_re = cr2_ZmaxBase_(puncam_in)
            'disegno tratto + quota campo inferiore (campo 0), se non filiforme
            xinistacri_re = cr2_xminastaNet_(puncam_in)
            xfinstacri_re = cr2_xminastaCri_(puncam_in)
            ' The +1 tolerance skips near-zero critical fields, for example start 120 and end
            ' 120.6 draws nothing for field 0.
            If xfinstacri_re > xinistacri_re + 1 Then

                'linee pilastro
                spesstaffe_re = servizioSpessoreLineeAste_(puncam_in, 0)
                dgr(0).aggiungiLinea(xminast_re, xinistacri_re, xminast_re, xfinstacri_re, _
                                  pr1.VuteI(6), spesstaffe_re, "|carpenteriaAstaCriInfSx|" + "asta=" + CStr(puncam_in) + "|", 0, 0, ritorno, DashStyle.Solid, "DB grafico")
                If ritorno = 0 Then Exit Sub
                dgr(0).aggiungiLinea(xmaxast_re, xinistacri_re, xmaxast_re, xfinstacri_re, _
                                  pr1.VuteI(6), spesstaffe_re, "|carpenteriaAstaCriInfDx|" + "asta=" + CStr(puncam_in) + "|", 0, 0, ritorno, DashStyle.Solid, "DB grafico")
                If ritorno = 0 Then Exit Sub

                'disegno quotaStaffeNumero e quotaStaffeTesto se non filiforme
                query = ""
                dgr(0).aggiungQuota(zquota_re, xinistacri_re, zquota_re, xfinstacri_re, "PIL-staffeNumero", 0, 2, _
                                    "|allitesto=cen|testodopo=" + query + "|descri=quotaStaffeNumero" + "|asta=" + CStr(puncam_in) + "|campo=0|", 1.0#, ritorno, _
                                    zmincar, xmincar, zmaxcar, xmaxcar)
                If ritorno = 0 Then Exit Sub
                ' A negative stirrup-type index means no type is assigned, so only the numeric
                ' dimension is drawn, without the diameter/pitch label.
                If pi2_punStT(puncam_in, 0) >= 0 Then
                    query = servizioQuotaStaffe_(puncam_in, 0)
                    dgr(0).aggiungQuota(zquota_re, xinistacri_re, zquota_re, xfinstacri_re, "PIL-staffeTesto", -1, 1, _
                                        "|allitesto=sx|testosost=" + query + "|descri=quotaStaffeTesto" + "|asta=" + CStr(puncam_in) + "|campo=0|", 1.0#, ritorno, _
                                        zmincar, xmincar, zmaxcar, xmaxcar)
                    If ritorno = 0 Then Exit Sub
                End If
            End If
            ' The marker is added after the field's lines so it uses the same field bounds.
            If campoAttivo_(puncam_in, 0) = 1 Then
                evidenziaCampoAttivo(xminast_re, xinistacri_re, xmaxast_re, xfinstacri_re, ritorno)
                If ritorno = 0 Then Exit Sub
            End If

            'disegno tratto + quota allineamento tra campi (nodo virtuale)
            xinistacri_re = cr2_xminastaCri_(puncam_in)
            xfinstacri_re = cr2_xmaxastaCri_(puncam_in)
            ' The intermediate field is drawn with no length test and uses colour VuteI(3), while
            ' the critical fields use VuteI(6).
            spesstaffe_re = servizioSpessoreLineeAste_(puncam_in, 1)
            dgr(0).aggiungiLinea(xminast_re, xinistacri_re, xminast_re, xfinstacri_re, _
                                     pr1.VuteI(3), spesstaffe_re, "|carpenteriaAstaIntermSx|" + "asta=" + CStr(puncam_in) + "|", 0, 0, ritorno, DashStyle.Solid, "DB grafico")
            If ritorno = 0 Then Exit Sub
            dgr(0).aggiungiLinea(xmaxast_re, xinistacri_re, xmaxast_re, xfinstacri_re, _
                                     pr1.VuteI(3), spesstaffe_re, "|carpenteriaAstaIntermDx|" + "asta=" + CStr(puncam_in) + "|", 0, 0, ritorno, DashStyle.Solid, "DB grafico")
            If ritorno = 0 Then Exit Sub

            'disegno quotaStaffeNumero e quotaStaffeTesto
            query = ""
            dgr(0).aggiungQuota(zquota_re, xinistacri_re, zquota_re, xfinstacri_re, "PIL-staffeNumero", 0, 2, _
                                    "|allitesto=cen|testodopo=" + query + "|descri=quotaStaffeNumero" + "|asta=" + CStr(puncam_in) + "|campo=1|", 1.0#, ritorno, _
                                    zmincar, xmincar, zmaxcar, xmaxcar)
            If ritorno = 0 Then Exit Sub
            If pi2_punStT(puncam_in, 1) >= 0 Then
                query = servizioQuotaStaffe_(puncam_in, 1)
                dgr(0).aggiungQuota(zquota_re, xinistacri_re, zquota_re, xfinstacri_re, "PIL-staffeTesto", -1, 1, _
                                    "|allitesto=cen|testosost=" + query + "|descri=quotaStaffeTesto" + "|asta=" + CStr(puncam_in) + "|campo=1|", 1.0#, ritorno, _
                                    zmincar, xmincar, zmaxcar, xmaxcar)
                If ritorno = 0 Then Exit Sub
            End If
            If campoAttivo_(puncam_in, 1) = 1 Then
                evidenziaCampoAttivo(xminast_re, xinistacri_re, xmaxast_re, xfinstacri_re, ritorno)
                If ritorno = 0 Then Exit Sub
            End If

            'disegno tratto + quota nodo (campo 2), se non filiforme
            xinistacri_re = cr2_xmaxastaCri_(puncam_in)
            xfinstacri_re = cr2_xmaxastaNet_(puncam_in)
            If xfinstacri_re > xinistacri_re + 1 Then

                'linee pilastro
                spesstaffe_re = servizioSpessoreLineeAste_(puncam_in, 2)
                dgr(0).aggiungiLinea(xminast_re, xinistacri_re, xminast_re, xfinstacri_re, _
                                  pr1.VuteI(6), spesstaffe_re, "|carpenteriaAstaCriSupSx|" + "asta=" + CStr(puncam_in) + "|", 0, 0, ritorno, DashStyle.Solid, "DB grafico")
                If ritorno = 0 Then Exit Sub
                dgr(0).aggiungiLinea(xmaxast_re, xinistacri_re, xmaxast_re, xfinstacri_re, _
                                  pr1.VuteI(6), spesstaffe_re, "|carpenteriaAstaCriSupDx|" + "asta=" + CStr(puncam_in) + "|", 0, 0, ritorno, DashStyle.Solid, "DB grafico")
                If ritorno = 0 Then Exit Sub

                'disegno quotaStaffeNumero e quotaStaffeTesto se non filiforme
                query = ""
                dgr(0).aggiungQuota(zquota_re, xinistacri_re, zquota_re, xfinstacri_re, "PIL-staffeNumero", 0, 2, _
                                    "|allitesto=cen|testodopo=" + query + "|descri=quotaStaffeNumero|" + "asta=" + CStr(puncam_in) + "|campo=2|", 1.0#, ritorno, _
                                    zmincar, xmincar, zmaxcar, xmaxcar)
                If ritorno = 0 Then Exit Sub
                If pi2_punStT(puncam_in, 2) >= 0 Then
                    query = servizioQuotaStaffe_(puncam_in, 2)
                    dgr(0).aggiungQuota(zquota_re, xinistacri_re, zquota_re, xfinstacri_re, "PIL-staffeTesto", -1, 1, _
                                        "|allitesto=dx|testosost=" + query + "|descri=quotaStaffeTesto" + "|asta=" + CStr(puncam_in) + "|campo=2|", 1.0#, ritorno, _
                                        zmincar, xmincar, zmaxcar, xmaxcar)
                    If ritorno = 0 Then Exit Sub
                End If
            End If
            If campoAttivo_(puncam_in, 2) = 1 Then
                evidenziaCampoAttivo(xminast_re, xinistacri_re, xmaxast_re, xfinstacri_re, ritorno)
                If ritorno = 0 Then Exit Sub
            End If

            'disegno marcapiani (netti) inferiore e superiore
            xinistacri_re = cr2_xmaxastaNet_(puncam_in) 'ho usato primo maxast per non dichiarare un'altra var
            ' The line at the member's top is drawn only when the next node's pi2_psetra entry is
            ' non-negative.
            If pi2_psetra(puncam_in + 1) >= 0 Then
                dgr(0).aggiungiLinea(zminpannello_re, xinistacri_re, zmaxpannello_re, xinistacri_re, pr1.VuteI(5), 0, "|MarcapianoInferiore|" + "nodo=" + CStr(puncam_in + 1) + "|", 0, 0, ritorno, DashStyle.Solid, "DB grafico")
                If ritorno = 0 Then Exit Sub
            End If

            xfinstacri_re = cr2_xminastaNet_(puncam_in)
            ' For the first member the line at its net bottom is drawn only when pi2_prepli is 0;
            ' later members always get it.
            If puncam_in > 0 Or pi2_prepli = 0 Then
                dgr(0).aggiungiLinea(zminpannello_re, xfinstacri_re, zmaxpannello_re, xfinstacri_re, pr1.VuteI(5), 0, "|MarcapianoSuperiore|" + "nodo=" + CStr(puncam_in) + "|", 0, 0, ritorno, DashStyle.Solid, "DB grafico")
                If ritorno = 0 Then Exit Sub
            End If

            'disegno quote nodo sul lato sinistro e asta/nodo sul lato destro
            '(sul lato sinistro la quota è disegnata solo se è presente un asta o il capoprova)
            dgr(0).aggiungQuota(zquotaint_re, xfinstacri_re, zquotaint_re, xinistacri_re, _
                                "PIL-interpiani", 0, 0, "|descri=quotaInterpiano|asta=" + CStr(puncam_in) + "|", 1.0#, ritorno, _
                                zmincar, xmincar, zmaxcar, xmaxcar)
            If ritorno = 0 Then Exit Sub
            ' And binds tighter than OrElse, so this reads pi2_psetra(puncam_in) >= 0 OrElse
            ' (puncam_in = 0 And pi2_prepli = 1).
            If pi2_psetra(puncam_in) >= 0 OrElse puncam_in = 0 And pi2_prepli = 1 Then
                ' For puncam_in = 0 this reads index -1, so the dimension spans from the level
                ' below the first member to its net bottom.
                xinistacri_re = cr2_xmaxastaNet_(puncam_in - 1)
                dgr(0).aggiungQuota(zquotaint_re, xinistacri_re, zquotaint_re, xfinstacri_re, _
                            "PIL-interpiani", 0, 0, "|descri=quotaMarcapiano|nodo=" + CStr(puncam_in) + "|", 1.0#, ritorno, _
                            zmincar, xmincar, zmaxcar, xmaxcar)
                If ritorno = 0 Then Exit Sub
            End If

            'disegno piante di pilastro e dei ferri
            If puncam_in > 0 Then
                '-distanza tra le piante
                xfinstacri_re = (cr2_xminastaNet_(puncam_in) + cr2_xmaxastaNet_(puncam_in - 1)) / 2 - _
                                (pi3(pi2_punsez(puncam_in)).ymax_() + pi3(pi2_punsez(puncam_in)).ymin_()) / 2

                '-disegno pianta superiore e pianta inferiore
                '  -determinazione scostamento tra antenne (rif = piano pilastro inferiore)
                zbasetemp = zbasepiante_re - cr2_zminpil_()
                ' The lower member's section (VuteI(36)) and the upper one's (VuteI(35)) share the
                ' same reference point, so their cr2_Zbase_/cr2_Ybase_ offsets show how the two
                ' are misaligned.
                SezioniGenerali.sg3_disegnoSezioneSecca(dgr(0), pi3(pi2_punsez(puncam_in - 1)), ritorno, pr1.VuteI(36), 0, _
                                        8421504, -1, zbasetemp + cr2_Zbase_(puncam_in - 1, 0), xfinstacri_re + cr2_Ybase_(puncam_in - 1, 0), _
                                        1, "contornosezione")
                If ritorno = 0 Then Exit Sub
                SezioniGenerali.sg3_disegnoSezioneSecca(dgr(0), pi3(pi2_punsez(puncam_in)), ritorno, pr1.VuteI(35), 0, _
                                        8421504, -1, zbasetemp + cr2_Zbase_(puncam_in, 0), xfinstacri_re + cr2_Ybase_(puncam_in, 0), _
                                        1, "contornosezione")
                If ritorno = 0 Then Exit Sub

                'disegno asse antenna
                Dim larAntSx As Integer, larAntDx As Integer, larAntSup As Integer, larAntInf As Integer
                ' Integer factors scale each arm of the cross; a factor of 0 collapses that arm
                ' onto the centre point.
                cr2_facciaAnco(larAntSx, larAntDx, larAntSup, larAntInf)

                ' 1.5 mm on the sheet is converted to real units, so the cross keeps the same
                ' printed size at any scale.
                larmarc_re = dgr(0).mmFoglio_cmReali_(1.5)
                With dgr(0)
                    ' Horizontal arm of the cross centred on the anchor point at
                    ' cr2_Zanco_/cr2_Yanco_ from the section reference.
                    .aggiungiLinea(zbasetemp + cr2_Zanco_(puncam_in) - larmarc_re * larAntSx, xfinstacri_re + cr2_Yanco_(puncam_in), _
                                   zbasetemp + cr2_Zanco_(puncam_in) + larmarc_re * larAntDx, xfinstacri_re + cr2_Yanco_(puncam_in), _
                                   pr1.VuteI(37), 0, "non_presente", 0, 0, 1, DashStyle.Solid, "DB grafico")
                    .aggiungiLinea(zbasetemp + cr2_Zanco_(puncam_in), xfinstacri_re + cr2_Yanco_(puncam_in) + larmarc_re * larAntSup, _
                                   zbasetemp + cr2_Zanco_(puncam_in), xfinstacri_re + cr2_Yanco_(puncam_in) - larmarc_re * larAntInf, _
                                   pr1.VuteI(37), 0, "non_presente", 0, 0, 1, DashStyle.Solid, "DB grafico")
                End With
            End If
        Next

        'disegno marcapiano superiore e, in subordine, limiti airspace per quota globale
        xinistacri_re = cr2_xmaxastaNet_(pi2_nroast - 1)
        xfinstacri_re = cr2_xminastaNet_(pi2_nroast)
        ' The top node level is folded into the upper x limit so the title clears it.
        xmaxcar = Math.Max(xmaxcar, xfinstacri_re)
        If pi2_psetra(pi2_nroast) >= 0 Then
            dgr(0).aggiungQuota(zquotaint_re, xinistacri_re, zquotaint_re, xfinstacri_re, _
                                "PIL-interpiani", 0, 0, "|descri=quotaMarcapiano|nodo=" + CStr(pi2_nroast) + "|", 1.0#, ritorno, _
                                zmincar, xmincar, zmaxcar, xmaxcar)
            If ritorno = 0 Then Exit Sub
        End If
        ' The floor line at the top node is drawn whatever pi2_psetra holds.
        dgr(0).aggiungiLinea(zminpannello_re, xfinstacri_re, zmaxpannello_re, xfinstacri_re, pr1.VuteI(5), 0, "|marcapianoSuperiore|" + "nodo=" + CStr(pi2_nroast) + "|", 0, 0, ritorno, DashStyle.Solid, "DB grafico")
        If ritorno = 0 Then Exit Sub

        'disegno marcapiano inferiore solo se pilastro singolo
        If pi2_prepli = 0 Then
            ' Index -1 gives the level below the first member, and the lower x limit is widened to
            ' include it.
            xfinstacri_re = cr2_xminastaNet_(-1)
            xmincar = Math.Min(xmincar, xfinstacri_re)
            dgr(0).aggiungiLinea(zminpannello_re, xfinstacri_re, zmaxpannello_re, xfinstacri_re, pr1.VuteI(5), 0, "|marcapianoInferiore|" + "nodo=" + CStr(0) + "|", 0, 0, ritorno, DashStyle.Solid, "DB grafico")
            If ritorno = 0 Then Exit Sub
        End If

        'modifica limiti airspace verticale per foglio riepilogativo 
        If quomezza_in = 1 Then
            ' Raises the upper z limit to cover the joint sections, which start at zbasepiante_re
            ' and span the column's z range.
            zmaxcar = Math.Max(zmaxcar, zbasepiante_re + (cr2_zmaxpil_() - cr2_zminpil_()))
        End If

        'scrive titolo pilastro
        query = p3d.despil
        ' The title goes two title-character heights beyond the final x limit at the left z limit,
        ' so it must stay after every limit update.
        xfinstacri_re = xmaxcar + 2 * zcaratmar
        dgr(0).aggiungiTesto(query, zmincar, xfinstacri_re, "PIL-titoloPil", 0, "|descri=despil|", 0, 0, 1, -1)

    End Sub

    ''' <summary>
    ''' Writes each field's stirrup type as a 1-based number; the integers convert to strings, so a
    ''' field with index -1 is labelled "0".
    ''' </summary>
    Sub servizioDisegnoNumStaffaTipo()
        Dim punast_in As Integer
        For punast_in = 0 To pi2_nroast - 1
            servizioDisegnoInfoAggiuntivaSuCampo(punast_in, pi2_punStT(punast_in, 0) + 1, pi2_punStT(punast_in, 1) + 1, pi2_punStT(punast_in, 2) + 1)
        Next
    End Sub

    Sub servizioDisegnoschedeInstabilita()
        'determino la stringa sinf()
        Dim punast_in As Integer
        Dim sinf As String
        For punast_in = 0 To pi2_nroast - 1
            ' Math.Round rounds halves to even, e.g. 312.4, 285.5 and index 0 give "Ly=312 Lz=286
            ' (1)" and 284.5 gives 284.
            sinf = "Ly=" + CStr(Math.Round(lungInstAsta_(punast_in, 0))) + " Lz=" + CStr(Math.Round(lungInstAsta_(punast_in, 1))) + _
                    " (" + CStr(pi2_punins(punast_in) + 1) + ")"
            servizioDisegnoInfoAggiuntivaSuCampo(punast_in, "", sinf, "")
        Next
    End Sub

    ''' <summary>
    ''' Texts map to fields 0, 1 and 2 in order. A text is written only in a field longer than 1
    ''' unit, so empty strings skip their fields.
    ''' </summary>
    Sub servizioDisegnoInfoAggiuntivaSuCampo(punast As Integer, Optional ByVal sinf As String = "", Optional ByVal scen As String = "", Optional ByVal ssup As String = "")
        'Scrive in verticale, su ciascun campo dell'asta, l'informazione aggiuntiva corrispondente

        Dim zbase As Double, lcar As Double
        Dim z_staffe As Double, staffatesto As String
        Dim x_staffe As Double
        Dim puncam As Integer

        'determinazione parametri geometrici
        lcar = dgr(0).altCarat_(dgr(0).punslt_("PIL-normale", 1), 0)
        zbase = dgr(0).baseCarat_(dgr(0).punslt_("PIL-normale", 1), 0)

        'scrittura della stringa
        z_staffe = cr2_ZminBase_(punast) - lcar / 2.0
        For puncam = 0 To 2
            'scrive info aggiuntiva su campo, sempre che questa sia disp. e la lunghezza sia consistente
            If puncam = 0 Then staffatesto = sinf
            If puncam = 1 Then staffatesto = scen
            If puncam = 2 Then staffatesto = ssup
            If cr2_lunCampoAsta_(punast, puncam) > 1 And staffatesto.Length > 0 Then
                ' Centres the text along the field using base width times character count, e.g. a
                ' field from 100 to 300, base 2 and 10 characters gives 200 - 10 = 190.
                x_staffe = (cr2_xminCampo_(punast, puncam) + cr2_xmaxCampo_(punast, puncam)) / 2.0 - _
                        zbase * staffatesto.Length / 2.0
                dgr(0).aggiungiTesto(staffatesto, z_staffe, x_staffe, "PIL-normale", Math.PI / 2.0, _
                                     "non_presente", 0, 0, 1, -1)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Adds a white arrow pointing at the field's right edge. Only z2, x1 and x2 are used, and the
    ''' ByVal z1 and x1 act as a moving cursor without touching the caller's values.
    ''' </summary>
    Sub evidenziaCampoAttivo(ByVal z1 As Double, ByVal x1 As Double, ByVal z2 As Double, ByVal x2 As Double, _
                             ByRef ritorno As Integer)
        Dim lcar As Double
        Dim colore As Integer

        colore = VarBan.VarieBanDrawing.ColInteroDaWin_(255, 255, 255)
        dgr(0).aggiungiPolilinea(colore, False, ritorno)
        If ritorno = 0 Then Exit Sub
        lcar = 10
        ' With lcar 10 and midpoint m the vertices run from tip (z2+5, m) to (z2+15, m+7.5),
        ' (z2+15, m+2.5), (z2+35, m+2.5), (z2+35, m-2.5), (z2+15, m-2.5) and (z2+15, m-7.5), a
        ' 10-long head and a 20-long, 5-wide shaft.
        z1 = z2 + lcar / 2
        x1 = (x1 + x2) / 2
        dgr(0).aggVericePolilinea(z1, x1, 1)
        z1 = z1 + lcar
        x1 = x1 + lcar * 3 / 4
        dgr(0).aggVericePolilinea(z1, x1, 1)
        x1 = x1 - lcar / 2
        dgr(0).aggVericePolilinea(z1, x1, 1)
        z1 = z1 + 2 * lcar
        dgr(0).aggVericePolilinea(z1, x1, 1)
        x1 = x1 - lcar / 2
        dgr(0).aggVericePolilinea(z1, x1, 1)
        z1 = z1 - 2 * lcar
        dgr(0).aggVericePolilinea(z1, x1, 1)
        x1 = x1 - lcar / 2
        dgr(0).aggVericePolilinea(z1, x1, 1)

    End Sub

    ''' <summary>
    ''' The label is a leading symbol character, the diameter times ten as an integer, "/", the
    ''' pitch as an integer, and the section letter in parentheses. CInt rounds halves to even, so a
    ''' diameter of 0.85 gives 8 and a pitch of 15 gives "/15".
    ''' </summary>
    Function servizioQuotaStaffe_(ByVal punast As Integer, puncam As Integer) As String

        'quotaStaffe: diametro/passo(sezione)
        servizioQuotaStaffe_ = Chr(216) + CStr(CInt(pi2_diaStC(punast, puncam) * 10)) + _
                "/" + CStr(CInt(pi2_pasStC(punast, puncam))) + "(" + letteraSezioneDaNumero_(pi2_punszT(punast, puncam)) + ")"
    End Function

    ''' <summary>
    ''' Returns 0 for every member and field, so all member lines above are drawn with thickness 0.
    ''' </summary>
    Function servizioSpessoreLineeAste_(punast As Integer, puncam As Integer) As Double

        servizioSpessoreLineeAste_ = 0

    End Function

    ''' <summary>
    ''' Only when pi2_prepli is 1, draws a closed five-segment outline; each segment starts where
    ''' the previous one ended and widens the shared limits.
    ''' </summary>
    Sub servizioDisegnoPlinto(ByRef ritorno As Integer)
        Dim zinistra As Double, xinistra As Double, zfinistra As Double, xfinistra As Double
        Dim bout_in As String

        bout_in = "|carpenteriaPlinto|"

        'disegno pilastro
        If pi2_prepli = 1 Then

            'tratto 1 (dal plinto al livello statico)
            zinistra = cr2_ZmaxBase_(0)
            xinistra = cr2_xminastaNet_(0)
            zfinistra = cr2_zmaxpli_()
            xfinistra = xinistra
            dgr(0).aggiungiLinea(zinistra, xinistra, zfinistra, xfinistra, pr1.VuteI(7), 0, bout_in, 0, 0, ritorno, DashStyle.Solid, "DB grafico")
            If ritorno = 0 Then Exit Sub
            ' Each segment is folded into the limits right after it is added, so later dimensions
            ' and the title clear the outline.
            aggiornaLimitiFinSX(zinistra, xinistra, zfinistra, xfinistra)

            'tratto 2 (vuoto livello statico)
            zinistra = zfinistra
            xinistra = xfinistra
            zfinistra = cr2_zmaxpli_()
            xfinistra = cr2_xminastaNet_(-1)
            dgr(0).aggiungiLinea(zinistra, xinistra, zfinistra, xfinistra, pr1.VuteI(7), 0, bout_in, 0, 0, ritorno, DashStyle.Solid, "DB grafico")
            If ritorno = 0 Then Exit Sub
            aggiornaLimitiFinSX(zinistra, xinistra, zfinistra, xfinistra)

            'tratto 3 (livello statico)
            zinistra = zfinistra
            xinistra = xfinistra
            zfinistra = cr2_zminpli_()
            xfinistra = cr2_xminastaNet_(-1)
            dgr(0).aggiungiLinea(zinistra, xinistra, zfinistra, xfinistra, pr1.VuteI(7), 0, bout_in, 0, 0, ritorno, DashStyle.Solid, "DB grafico")
            If ritorno = 0 Then Exit Sub
            aggiornaLimitiFinSX(zinistra, xinistra, zfinistra, xfinistra)

            'tratto 4 (vuoto livello statico)
            zinistra = zfinistra
            xinistra = xfinistra
            zfinistra = cr2_zminpli_()
            xfinistra = cr2_xminastaNet_(0)
            dgr(0).aggiungiLinea(zinistra, xinistra, zfinistra, xfinistra, pr1.VuteI(7), 0, bout_in, 0, 0, ritorno, DashStyle.Solid, "DB grafico")
            If ritorno = 0 Then Exit Sub
            aggiornaLimitiFinSX(zinistra, xinistra, zfinistra, xfinistra)

            'tratto 5 (plinto)
            zinistra = zfinistra
            xinistra = xfinistra
            ' Ends at (cr2_ZminBase_(0), cr2_xminastaNet_(0)) on the same x as the start, so with
            ' segment 1 the outline closes around the first member's base.
            zfinistra = cr2_ZminBase_(0)
            xfinistra = cr2_xminastaNet_(0)
            dgr(0).aggiungiLinea(zinistra, xinistra, zfinistra, xfinistra, pr1.VuteI(7), 0, bout_in, 0, 0, ritorno, DashStyle.Solid, "DB grafico")
            If ritorno = 0 Then Exit Sub
            aggiornaLimitiFinSX(zinistra, xinistra, zfinistra, xfinistra)
        End If

    End Sub

    ''' <summary>
    ''' Grows the shared bounding box to include both endpoints; the limits never shrink here.
    ''' </summary>
    Sub aggiornaLimitiFinSX(ByVal z1 As Double, ByVal x1 As Double, ByVal z2 As Double, ByVal x2 As Double)
        zmaxcar = Math.Max(zmaxcar, z1)
        zmaxcar = Math.Max(zmaxcar, z2)
        xmaxcar = Math.Max(xmaxcar, x1)
        xmaxcar = Math.Max(xmaxcar, x2)
        zmincar = Math.Min(zmincar, z1)
        zmincar = Math.Min(zmincar, z2)
        xmincar = Math.Min(xmincar, x1)
        xmincar = Math.Min(xmincar, x2)
    End Sub

    ''' <summary>
    ''' Rebuilds dgr(1) from scratch with one member's section, cover lines, bars, bar texts and
    ''' stirrups, then plots it into sezdis_c.
    ''' </summary>
    Sub disegnoFinestraDX(Optional ByVal punast As Integer = -1, Optional ByVal puncam As Integer = -1, Optional ottimizza As Integer = 0, Optional ByRef ritorno As Integer = 1, Optional ByVal disegnoVerticiStaffa As Integer = 0)
        Dim punsez As Integer, bout_op As String

        ' Starts at 1 so a caller passing nothing still gets the success value unless a drawing
        ' call reports 0.
        ritorno = 1 'inizializzaz.
        ' puncam is replaced only when punast is left at -1; a given punast with puncam -1 keeps
        ' -1.
        If punast = -1 Then
            punast = astacor_()
            puncam = campocor_()
        End If
        punsez = pi2_punsez(punast)
        ' The database is cleared first so repeated redraws do not stack on old items.
        dgr(1).svuotaDataBase(pr1.VuteD(11), pr1.VuteI(1))

        '1-disegno sezione
        bout_op = "|descri=disegnoSezioneDX|" & "asta=" & CStr(punast) & "|"
        SezioniGenerali.sg3_disegnoSezioneQuotata(dgr(1), pi3(punsez), ritorno, pr1.VuteI(0), _
                        3, pr1.VuteI(13), -1, 0, 0, 1, VarBan.VarieBanali.InteroDaBooleano_(visver_c.Checked), "PIL-sezioniGenerico", _
                        "PIL-sezioniGenerico", bout_op)
        If ritorno = 0 Then Exit Sub

        '2-disegno coprifero netto, staffe o ferri (eventuale)
        SostituisciTestoTraParentesi(coprnetto_c.Text, pr1.VuteD(22))
        If coprnetto_c.Checked = True Then
            SezioniGenerali.sg3_disegnoLineeCopriferri(dgr(1), punsez, pr1.VuteD(22), "netto", ritorno)
            If ritorno = 0 Then Exit Sub
        End If
        SostituisciTestoTraParentesi(coprstaffe_c.Text, pr1.VuteD(23))
        If coprstaffe_c.Checked = True Then
            SezioniGenerali.sg3_disegnoLineeCopriferri(dgr(1), punsez, pr1.VuteD(23), "assestaffe", ritorno)
            If ritorno = 0 Then Exit Sub
        End If
        SostituisciTestoTraParentesi(coprferri_c.Text, pr1.VuteD(24))
        If coprferri_c.Checked = True Then
            SezioniGenerali.sg3_disegnoLineeCopriferri(dgr(1), punsez, pr1.VuteD(24), "asseferri", ritorno)
            If ritorno = 0 Then Exit Sub
        End If
        If coprute_c.Checked = True Then
            ' Val returns 0 for text with no leading number, so an empty user value draws cover
            ' lines at distance 0.
            SezioniGenerali.sg3_disegnoLineeCopriferri(dgr(1), punsez, Val(coprUtVal_c.Text), "asseferri", ritorno)
            If ritorno = 0 Then Exit Sub
        End If

        '3-disegno vertici sezione
        If visver_c.Checked = True Then SezioniGenerali.sg3_disegnoVerticiSezione(dgr(1), pi3(punsez), -1)

        '4-disegno vertici staffe
        If disegnoVerticiStaffa = 1 Then staffe.stf_disegnoVerticiPezzoStaffa(dgr(1), staffaTipocor_(), staffaPezzocor_())

        '5-disegno ferri
        disegnoFerri(dgr(1), punast, ritorno, 0, 0, 1, -1)
        If ritorno = 0 Then Exit Sub

        '6-disegno dei testi indicativi dei diametri 
        If visDiaFer_c.Checked = True Then
            disegnoTestiFerri(dgr(1), punast, ritorno)
            If ritorno = 0 Then Exit Sub
        End If

        '7-disegno staffe
        disegnoStaffe(dgr(1), punast, puncam, ritorno, 0, 0, 1, -1)
        If ritorno = 0 Then Exit Sub

        '8-eventuale ottimizzazione e plottaggio
        If ottimizza = 1 Then dgr(1).scalaOttimizzata(sezdis_c)

        dgr(1).plottoDatabase(sezdis_c)
    End Sub

End Class
