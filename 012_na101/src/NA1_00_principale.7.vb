Imports System.Drawing.Drawing2D

Partial Public Class NA1_00_principale
    Inherits System.Windows.Forms.Form



    Sub finMouseDown(ByVal nomogg As PictureBox, ByVal e As System.Windows.Forms.MouseEventArgs)
        'finMouseDown viene richiamata da: dis_MouseDown

        Dim ori(1) As Double


        'se non sono in visualizzazione (punta lente) non faccio niente
        If funattVisualizzaPr = 4 Then
            Exit Sub
        End If
        If e.Button = MouseButtons.Middle Then
            'attivo FUNZIONE VISUZLIZZA PREDEFINITA
            attivaFunzioneVisualizzaPr(4)
        ElseIf e.Button = MouseButtons.Right Then
            cms2_apri(nomogg)
        End If
        'migliora puntamento form da tastiera
        nomogg.Focus()

        'se richiamato tramite Mouse_leave imposto e_button (è altrimenti a zero)
        'lo faccio qui così ho tutto centralizzato (leave e down)
        'questo è il pulsante del mouse in uso
        mouseDownT = e.Button
        'salvo le variabili relative a dove ho cliccato per i comandi che usano due punti
        mouseDownX = e.X
        mouseDownY = e.Y


        ' A right click only opens the menu and never advances a two-click command.
        If e.Button <> MouseButtons.Right Then

            '*******************************************************
            'MIO
            '*******************************************************
            If funattVisualizzaPr = 1 Then
                'ZOOM WINDOW 
                '***********************
                If operazVisualizzaPr = 0 Then
                    'primo punto zoom window 
                    dgfd.rb2_rabberlineattiva(nomogg, 3, 0, e.X, e.Y, 1, -1, -1, 0)
                    azione_c.Text = "Clicca il secondo punto ..."
                    ' Marks the first point as taken, so the next click in this mode runs the
                    ' second-point branch. That branch always ends with
                    ' attivaFunzioneVisualizzaPr(0).
                    operazVisualizzaPr = 1
                Else
                    'secondo punto zoom window 
                    dgfd.rb2_rabberlineattiva(nomogg, 0, 0, e.X, e.Y, 1, -1, -1, 0)
                    ' Called before the corners are read, so the limits below use the rectangle it
                    ' leaves.
                    dgfd.rb2_finestraminima(20)
                    ' The y limits take rb1_y2 first and rb1_y1 second, the reverse of the x
                    ' pairing. Keep this pairing if the rubber-band corners change.
                    Dim mgx1 As Double = dgfd.xReale_(dgfd.rb1_x1(1))
                    Dim mgx2 As Double = dgfd.xReale_(dgfd.rb1_x2(1))
                    Dim mgy1 As Double = dgfd.yReale_(dgfd.rb1_y2(1))
                    Dim mgy2 As Double = dgfd.yReale_(dgfd.rb1_y1(1))
                    dgfd.ScalaDaLimiti(nomogg, mgx1, mgx2, mgy1, mgy2)
                    dgfd.rb2_spostapuntoform()
                    NA1_10_dis_esecutivo()

                    attivaFunzioneVisualizzaPr(0)
                End If
            ElseIf funattVisualizzaPr = 2 Then
                'ZOOM OUT :funzioni di visualizzazione dis prrdef

                If operazVisualizzaPr = 0 Then
                    'primo punto zoomout
                    dgfd.rb2_rabberlineattiva(nomogg, 3, 0, e.X, e.Y, 1, -1, -1, 0)
                    azione_c.Text = "Clicca il secondo punto ..."
                    operazVisualizzaPr = 1
                Else
                    'secondo punto zoomout
                    dgfd.rb2_rabberlineattiva(nomogg, 0, 0, e.X, e.Y, 1, -1, -1, 0)
                    dgfd.rb2_finestraminima(20)
                    dgfd.scalaZoomOut(nomogg)

                    NA1_10_dis_esecutivo()


                    attivaFunzioneVisualizzaPr(0)
                End If
            ElseIf funattVisualizzaPr = 3 Then
                'SPOSTA SENZA ZOOM:funzioni di visualizzazione dis prrdef

                If operazVisualizzaPr = 0 Then
                    'primo punto
                    dgfd.rb2_rabberlineattiva(nomogg, 1, 0, e.X, e.Y, 1, -1, -1, 0)
                    azione_c.Text = "Clicca il secondo punto ..."
                    operazVisualizzaPr = 1
                Else
                    'secondo punto pan
                    dgfd.rb2_rabberlineattiva(nomogg, 0, 0, e.X, e.Y, 1, -1, -1, 0)
                    dgfd.spostaFinestra()
                    NA1_10_dis_esecutivo()
                    attivaFunzioneVisualizzaPr(0)
                End If

                '*******************************************************
            ElseIf funattVisualizzaPr = 4 Then
                'PAN :funzioni di visualizzazione dis prrdef

                'memorizzo le variabili x scalaprecedente
                dgfd.scalPre = dgfd.scala
                dgfd.xOrPre = dgfd.xOri
                dgfd.yOrPre = dgfd.yOri

            ElseIf funattOperativaPr = 35 Then
                GNA0_grafica_modulo.GNA0_10_infoDisegno(dgfd, nomogg, mouseDownX, mouseDownY, 1)
            End If
        End If


    End Sub



    ''' <summary>
    ''' Rebuilds the whole drawing on every call: it clears the database, sets the layout values,
    ''' lays the blocks out by running offsets in dx and dz, then plots. Pass ottimizza = 1 to fit
    ''' the scale before plotting.
    ''' </summary>
    Sub NA1_10_dis_esecutivo(Optional ByVal ottimizza As Integer = 0)
        '**********************************************
        'DISEGNO ESECUTIVO**********************************************************
        '**********************************************
        'ottimizza=1 allora fai ottimizzazione

        Dim dx(20) As Double  'ingombri orizzontali calcolati in progressione
        Dim dz(20) As Double  'ingombri verticali calcolati in progressione
        Dim i As Integer
        Dim colorelivello As Integer


        colorelivello = VarBan.VarieBanDrawing.ColInteroDaWin_(Color.GreenYellow)

        'cancella (db) = ** forse i livelli fissi verranno memorizzate in un database diverso **
        dgfd.svuotaDataBase(pr1.VuteD(1) * 10, -1)


        'livello Generico***********************************************************
        dgfd.aggiungiLivello("Generico", i)

        'inserisco una condizione di uscita per rendere due condizioni escludenti
        If (i = 0) Then
            ' At this point the database is already emptied, so returning here plots nothing.
            Exit Sub
        End If


        'Carica le variabili di default***********************************************
        NA1_33_bascarquo = dgfd.baseCarat_(dgfd.puntipquo_("NAQ-normale", 1), 1)
        NA1_33_altcarquo = dgfd.altCarat_(dgfd.puntipquo_("NAQ-normale", 1), 1)

        NA1_33_bascartesto = dgfd.baseCarat_(dgfd.punslt_("NAT-normale", 1), 0)
        NA1_33_altcartesto = dgfd.altCarat_(dgfd.punslt_("NAT-normale", 1), 0)

        NA1_33_spazio_elementi_stesso_blocco = 60 'cm 60 

        ' All offsets scale with the dimension text height. Example: altcarquo 10 gives 15
        ' outside, 30 inside and 25 between stacked dimensions.
        NA1_33_distanza_quota_disegno_testo_fuori = NA1_33_altcarquo * 1.5
        NA1_33_distanza_quota_disegno_testo_dentro = NA1_33_altcarquo * 3

        NA1_33_distanza_quote_multiple = NA1_33_altcarquo * 2.5

        NA1_33_spazio_blocchi_diversi = 120

        NA1_33_sald_dist_trattini = NA1_33_altcarquo * 1

        ' Both bounds are strict, so values of 5 and 10 get the shorter break length.
        If pr1.VuteD(1) > 5 And pr1.VuteD(1) < 10 Then
            NA1_33_lung_spezza = 20
        Else
            NA1_33_lung_spezza = 10
        End If

        NA1_33_collin_base = VarBan.VarieBanDrawing.ColInteroDaDolmen_(1)

        NA1_33_collin_sald = pr1.VuteI(3)

        NA1_33_collin_bul = pr1.VuteI(4)
        NA1_33_collin_assi = pr1.VuteI(5)
        NA1_33_collin_sezioni = VarBan.VarieBanDrawing.ColInteroDaDolmen_(9)



        'General Drawing********************************************************************************************
        dx(0) = 0 'x ingombro zero
        dz(0) = 0 'z ingombro  zero
        NA1_10_dis_giunto0(dx(0), dz(0))

        dx(1) = dx(0)
        ' Stacks the second block above the first. Example: pia_spe 20, faz_alt 50, spacing 60,
        ' altcarquo 10 gives 20 + 50 + 60 + 15 + 40 = 185.
        dz(1) = dz(0) + NA1_31_pia_spe + NA1_31_faz_alt + NA1_33_spazio_elementi_stesso_blocco + NA1_33_distanza_quota_disegno_testo_fuori + 2 * (NA1_33_altcarquo * 2)
        NA1_10_dis_giunto1(dx(1), dz(1))

        'Giunto2******************************************
        dx(2) = dx(1) + NA1_31_pia_alt + NA1_33_spazio_elementi_stesso_blocco + NA1_31_faz_alt
        dz(2) = dz(1)
        NA1_10_dis_giunto2(dx(2), dz(2))

        'Nervature******************************************
        dx(3) = dx(2) + NA1_31_pia_spe + NA1_33_distanza_quota_disegno_testo_dentro + 2 * NA1_33_altcarquo + 2 * NA1_33_spazio_blocchi_diversi + NA1_33_distanza_quota_disegno_testo_fuori
        dz(3) = dz(0)
        ' When there are no ribs this block is skipped. The later blocks do not use dx(3) for
        ' their position.
        If NA1_31_nerv_num <> 0 Then
            NA1_10_dis_nervat(dx(3), dz(3))
        End If

        'Trave front******************************************
        'calcolo le x
        dx(4) = dx(0) - (NA1_32_trv.b - NA1_31_pia_alt) / 2
        'calcolo le z
        If NA1_32_trv.h > dz(1) + NA1_31_pia_larg Then
            ' dz(3) equals dz(0) here. The front view goes above the taller of the beam height and
            ' the top of the first joint block.
            dz(4) = dz(3) + NA1_32_trv.h + NA1_33_spazio_elementi_stesso_blocco + 5 * NA1_33_altcartesto + NA1_33_spazio_blocchi_diversi
        Else
            dz(4) = dz(1) + NA1_31_pia_larg + NA1_33_spazio_elementi_stesso_blocco + 5 * NA1_33_altcartesto + NA1_33_spazio_blocchi_diversi
        End If
        NA1_10_dis_fronteTrave(dx(4), dz(4))

        'Trave Latero******************************************
        'calcolo le x
        dz(5) = dz(4)
        ' The side view starts two beam widths plus the block gap to the right of the front view.
        dx(5) = dx(4) + 2 * NA1_32_trv.b + NA1_33_spazio_blocchi_diversi
        NA1_10_dis_latoTrave(dx(5), dz(5))


        If ottimizza = 1 Then
            ' Must run before plottoDatabase so the plot uses the fitted scale.
            dgfd.scalaOttimizzata(findis_c)
        End If


        dgfd.plottoDatabase(findis_c)

        'se precedentemente ho eseguito 3d allora ricarico database
        If NA1_34_vis3d_eseguito = 1 Then
            ' Runs after the plot and reuses the layer index returned in i.
            NA1_50_vis3d_riempidatabase(i, 0)
        End If
    End Sub

    ''' <summary>
    ''' Draws the side of the plate with its two tabs, the welds, the bolt-hole lines and the
    ''' dimensions. Xan and Yan are the plate corner in real coordinates.
    ''' </summary>
    Sub NA1_10_dis_giunto2(ByVal Xan As Double, ByVal Yan As Double)

        'la piastra base è quella delle nervature (la più larga)
        'Xan,Yan : coordinate angolo larecante reale piastra base

        Dim xl, yl, xlo As Double


        'piastra paltello
        '******************************
        xl = Xan
        ' Puts the lower tab so that the outer faces of both tabs are arc.b - 2*faz_rientr apart,
        ' centred on the plate width. Example: pia_larg 300, arc.b 200, rientr 10 gives (300 - 200
        ' + 20) / 2 = 60.
        yl = Yan + (NA1_31_pia_larg - NA1_32_arc.b + 2 * NA1_31_faz_rientr) / 2

        ' Each tab end gets two quarter arcs of radius sald_lato1, starting at pi and at pi/2.
        dgfd.aggiungiArco(xl, yl, NA1_31_sald_lato1, NA1_33_collin_sald, 0, Math.PI, Math.PI / 2, "non_presente", 0, 0, 1)
        yl = yl + NA1_31_faz_spe
        'arco vuoto: ho un angolo di 90 gradi perchè così gli archi vanno l'uno dietro l'altro
        dgfd.aggiungiArco(xl, yl, NA1_31_sald_lato1, NA1_33_collin_sald, 0, Math.PI / 2, Math.PI / 2, "non_presente", 0, 0, 1)
        '...............
        yl = yl + NA1_32_arc.b - 2 * NA1_31_faz_spe - 2 * NA1_31_faz_rientr
        dgfd.aggiungiArco(xl, yl, NA1_31_sald_lato1, NA1_33_collin_sald, 0, Math.PI, Math.PI / 2, "non_presente", 0, 0, 1)
        yl = yl + NA1_31_faz_spe
        dgfd.aggiungiArco(xl, yl, NA1_31_sald_lato1, NA1_33_collin_sald, 0, Math.PI / 2, Math.PI / 2, "non_presente", 0, 0, 1)




        '2) piastra base
        '*********************************
        NA1_10_dis_servizio_rettangolo_ortogonale(Xan, Yan, NA1_31_pia_spe, NA1_31_pia_larg, NA1_33_collin_base, 0, "non_presente")

        '3)faccette
        '*********************************
        '3.1 faccetta dTro
        xl = Xan - NA1_31_faz_alt
        yl = Yan + (NA1_31_pia_larg - NA1_32_arc.b + 2 * NA1_31_faz_rientr) / 2
        NA1_10_dis_servizio_rettangolo_ortogonale(xl, yl, NA1_31_faz_alt, NA1_31_faz_spe, NA1_33_collin_base, 0, "non_presente")
        yl = yl + NA1_32_arc.b - NA1_31_faz_spe - 2 * NA1_31_faz_rientr
        NA1_10_dis_servizio_rettangolo_ortogonale(xl, yl, NA1_31_faz_alt, NA1_31_faz_spe, NA1_33_collin_base, 0, "non_presente")


        '4)diagonali della faccetta
        '*********************************

        xl = xl + NA1_31_faz_lung * Math.Tan(VarBan.VarieBanali.angoloDaGradiARad_(NA1_31_faz_incl))
        ' faz_incl is in degrees. At 0 degrees the diagonal falls on the outer edge of the tab.
        ' xlo equals xl, so the line is parallel to the y axis.
        xlo = xl
        yl = Yan + (NA1_31_pia_larg - NA1_32_arc.b + 2 * NA1_31_faz_rientr) / 2
        '4.1 d-tro
        dgfd.aggiungiLinea(xl, yl, xlo, yl + NA1_31_faz_spe, NA1_33_collin_base, 0, "non_presente", 0, 0, 1, DashStyle.Solid, "DB grafico")
        'pf2
        yl = yl + NA1_32_arc.b - NA1_31_faz_spe - 2 * NA1_31_faz_rientr
        dgfd.aggiungiLinea(xl, yl, xlo, yl + NA1_31_faz_spe, NA1_33_collin_base, 0, "non_presente", 0, 0, 1, DashStyle.Solid, "DB grafico")

        '5)linee corrispondenti ai fori delle bullonature
        '*********************************
        Dim y, x As Double
        'calcolo della x
        x = Xan
        xlo = Xan + NA1_31_pia_spe
        ' The bolt centre is bul_e1 from each plate edge, and the dashed lines mark the hole edges
        ' at half the hole size on either side. Example: e1 40 and hole 18 give lines at 31 and
        ' 49.
        y = Yan + NA1_31_bul_e1 - NA1_50_bul_foro_(-1) / 2
        dgfd.aggiungiLinea(x, y, xlo, y, NA1_33_collin_base, 0, "non_presente", 0, 0, 1, DashStyle.Dash, "DB grafico")
        y = Yan + NA1_31_bul_e1 + NA1_50_bul_foro_(-1) / 2
        dgfd.aggiungiLinea(x, y, xlo, y, NA1_33_collin_base, 0, "non_presente", 0, 0, 1, DashStyle.Dash, "DB grafico")

        y = Yan + NA1_31_pia_larg - NA1_31_bul_e1 + NA1_50_bul_foro_(-1) / 2
        dgfd.aggiungiLinea(x, y, xlo, y, NA1_33_collin_base, 0, "non_presente", 0, 0, 1, DashStyle.Dash, "DB grafico")
        y = Yan + NA1_31_pia_larg - NA1_31_bul_e1 - NA1_50_bul_foro_(-1) / 2
        dgfd.aggiungiLinea(x, y, xlo, y, NA1_33_collin_base, 0, "non_presente", 0, 0, 1, DashStyle.Dash, "DB grafico")


        '2)quote generali
        '********************************************
        'calcolo della X , è sempre uguale
        x = Xan + NA1_31_pia_spe + NA1_33_distanza_quota_disegno_testo_dentro + NA1_33_altcarquo
        xlo = x
        'alt sx
        y = Yan
        yl = Yan + (NA1_31_pia_larg - NA1_32_arc.b + 2 * NA1_31_faz_rientr) / 2
        dgfd.aggiungQuota(x, y, xlo, yl, "NAQ-normale", 0, 0, "", 1, 1, 0, 0, 0, 0)
        'spe
        y = yl + NA1_31_faz_spe
        yl = y + NA1_32_arc.b - 2 * NA1_31_faz_spe - 2 * NA1_31_faz_rientr
        dgfd.aggiungQuota(x, y, xlo, yl, "NAQ-normale", 0, 0, "", 1, 1, 0, 0, 0, 0)
        'alt dx e base assoluta
        y = yl + NA1_31_faz_spe
        yl = y + (NA1_31_pia_larg - NA1_32_arc.b + 2 * NA1_31_faz_rientr) / 2
        dgfd.aggiungQuota(x, y, xlo, yl, "NAQ-normale", 0, 0, "", 1, 1, 0, 0, 0, 0)


        '3)quote Faccette
        '********************************************
        'quota altezza faccetta
        x = Xan - NA1_31_faz_alt - NA1_33_distanza_quota_disegno_testo_fuori
        xlo = x
        y = Yan + (NA1_31_pia_larg - NA1_32_arc.b + 2 * NA1_31_faz_rientr) / 2
        yl = y + NA1_31_faz_spe
        dgfd.aggiungQuota(x, y, xlo, yl, "NAQ-normale", 0, 0, "", 1, 1, 0, 0, 0, 0)

        'spessore dentrp
        y = yl + NA1_32_arc.b - 2 * NA1_31_faz_spe - 2 * NA1_31_faz_rientr
        yl = y + NA1_31_faz_spe
        dgfd.aggiungQuota(x, y, xlo, yl, "NAQ-normale", 0, 0, "", 1, 1, 0, 0, 0, 0)

    End Sub

End Class
