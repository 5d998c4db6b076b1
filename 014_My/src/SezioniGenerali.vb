Imports VarBan.VarieBanali
Imports daltedor
Imports daltedor.sezioni_varie
Imports v2d.op_vett_piani_cond

Module SezioniGenerali
    ''' <summary>
    ''' This is the tolerance for treating a coordinate difference, a diameter difference or an arc
    ''' radius as zero.
    ''' </summary>
    Private NULLOLOC_geometria As Double = 0.0000001
    '-------------------------------------------------------------------------------------------
    '
    ' sezioni generali ed altro di gestazione del portale
    '
    '-------------------------------------------------------------------------------------------


    Public Function zt2_elencoaste_(ByVal punzt1 As Integer) As String

        '***********************************************************************************
        ' genera il testo contenente gli assi che appoggiano sul nodo indicato del vincolo numero 1
        '***********************************************************************************
        Dim I As Integer, testo As String = ""

        ' Members are listed by their 1-based number joined with "-". Members 0 and 2 give "1-3",
        ' and none gives an empty string.
        For I = 0 To pi2_nroast - 1
            If zt2_puntataDaAlmenoUnCampo_(I, punzt1) = 1 Then
                If testo <> "" Then testo += "-"
                testo += CStr(I + 1)
            End If
        Next

        Return testo
    End Function

    Public Function zt2_puntataDaAlmenoUnCampo_(ByVal punast As Integer, ByVal punzt1 As Integer) As Integer
        '***********************************************************************************
        ' verifica se nodo viene sfiorato da asteIn2d_base
        '***********************************************************************************
        Dim C As Integer

        ' Each member has three node slots in pi2_punszT. The result is 1 if any slot holds
        ' punzt1, otherwise 0.
        For C = 0 To 2
            If pi2_punszT(punast, C) = punzt1 Then
                Return 1
            End If
        Next
        Return 0
    End Function
    Public Function sg3_sezioneConQuotaTotaleSuperiore_(ByVal sezTipo As String) As Integer

        'True se la sezione deve essere rappresentata con la quota totale (min, max) prima o dopo
        'la parziale (dx, sin, alt, bas)

        If sezTipo = "RETTANGOLARE" Then
            ' 0 only for the exact string "RETTANGOLARE", and 1 for everything else.
            Return 0

        Else
            Return 1
        End If
    End Function
    Public Sub sg3_disegnoSezioneQuotata(ByVal dg1 As dbGrafico_cond, ByVal ds1 As sezioni_database, ByRef ritorno As Integer, Optional ByVal colLinee As Integer = 255, Optional ByVal lunAssi As Double = 3, Optional ByVal colAssi As Integer = 8421504, Optional ByVal ContornoSpesso As Integer = -1, Optional ByVal spoZ As Double = 0, Optional ByVal spoY As Double = 0, Optional ByVal molC As Double = 1, Optional ByVal spazioPerDisegnoVertici As Integer = 0, Optional ByVal destipQuoParz As String = "PIL-sezioniGenerico", Optional ByVal destipQuoTot As String = "PIL-sezioniGenerico", Optional ByVal desori As String = "")

        'destipQuoParz = parziale, destipoQuoTot = totale

        Dim info As String, infoSez As String, infoQuota As String, qY1 As Double, qZ1 As Double, qY2 As Double, qZ2 As Double
        Dim yv As Double, zv As Double, dm As Double, dMes As Double

        info = desori
        infoSez = aggiungi_info(info, "|tipsez=" & ds1.se2_tipo)

        sg3_disegnoSezioneSecca(dg1, ds1, ritorno, colLinee, lunAssi, colAssi, ContornoSpesso, spoZ, spoY, molC, "contornosezione")
        ' This is an exact uppercase comparison, so the type must already be normalized by
        ' sg7_controllaTipo. Any other spelling falls to the generic branch.
        If ds1.se2_tipo = "RETTANGOLARE" Then

            'aggiunta delle quote parziali per la sezione rettangolare
            'quota orizzontale a dx

            qZ1 = ds1.Zve_(0, 0) * molC + spoZ
            ' The rectangular partial dimensions assume contour 0 lists its corners in order.
            ' Vertices 0 to 1 give the horizontal side, and 3 to 0 give the vertical side.
            qY1 = ds1.Yve_(0, 0) * molC + spoY

            qZ2 = ds1.Zve_(0, 1) * molC + spoZ
            qY2 = ds1.Yve_(0, 1) * molC + spoY
            ' info is reset to infoSez before each append, so the dovequota tag of one dimension
            ' does not carry into the next.
            info = infoSez
            infoQuota = aggiungi_info(info, "dovequota=orizzontale")
            dg1.aggiungQuota(qZ1, qY1, qZ2, qY2, destipQuoParz, -1, 0, infoQuota, 1 / molC)

            'quota verticale a sx

            qZ1 = ds1.Zve_(0, 3) * molC + spoZ
            qY1 = ds1.Yve_(0, 3) * molC + spoY
            qZ2 = ds1.Zve_(0, 0) * molC + spoZ
            qY2 = ds1.Yve_(0, 0) * molC + spoY
            info = infoSez
            infoQuota = aggiungi_info(info, "dovequota=verticale")
            dg1.aggiungQuota(qZ1, qY1, qZ2, qY2, destipQuoParz, -1, 0, infoQuota, 1 / molC)

        ElseIf ds1.se2_tipo = "CIRCOLARE" Then

            'quota orizzontale a dx
            'quota verticale sotto

            If spazioPerDisegnoVertici = 1 Then
                ' With room reserved for vertex numbers, the dimension line is pushed out by one
                ' vertex-label height so the two do not overlap.
                dMes = dg1.altCarat_(dg1.punslt_("PIL-vertici", 1), 0)

            Else
                dMes = 0.0#

            End If

            yv = dMes + ds1.ymax_() * molC
            zv = ds1.zmin_() * molC + spoZ
            qY1 = yv + spoY
            qZ2 = ds1.zmax_() * molC + spoZ
            qY2 = yv + spoY
            info = infoSez
            infoQuota = aggiungi_info(info, "dovequota=orizzontale")

            ' A circle has the same extent in z and y, so only the horizontal total is
            ' dimensioned.
            dg1.aggiungQuota(zv, qY1, qZ2, qY2, destipQuoTot, 1, 0, infoQuota, 1 / molC)

        Else

            If spazioPerDisegnoVertici = 1 Then
                dMes = dg1.altCarat_(dg1.punslt_("PIL-vertici", 1), 0)

            Else
                dMes = 0.0#

            End If
            yv = dMes + ds1.ymax_() * molC
            zv = ds1.zmin_() * molC + spoZ
            qY1 = yv + spoY
            qZ2 = ds1.zmax_() * molC + spoZ
            qY2 = yv + spoY
            info = infoSez
            infoQuota = aggiungi_info(info, "dovequota=orizzontale")

            dg1.aggiungQuota(zv, qY1, qZ2, qY2, destipQuoTot, 1, 0, infoQuota, 1 / molC)

            ' The vertical total sits left of zmin, displaced by dMes just as the horizontal one
            ' is displaced above ymax.
            yv = ds1.zmin_() * molC - dMes
            zv = yv + spoZ
            qY1 = ds1.ymin_() * molC + spoY
            qZ2 = yv + spoZ
            qY2 = ds1.ymax_() * molC + spoY
            info = infoSez
            infoQuota = aggiungi_info(info, "dovequota=verticale")

            dg1.aggiungQuota(zv, qY1, qZ2, qY2, destipQuoTot, 1, 0, infoQuota, 1 / molC)

        End If

    End Sub


    Public Sub sg3_disegnoSezioneSecca(ByVal dg1 As dbGrafico_cond, ByVal ds1 As sezioni_database, ByRef ritorno As Integer, Optional ByVal colLinee As Integer = 255, Optional ByVal lunAssi As Double = 3, Optional ByVal colAssi As Integer = 8421504, Optional ByVal ContornoSpesso As Integer = -1, Optional ByVal spoZ As Double = 0, Optional ByVal spoY As Double = 0, Optional ByVal molC As Double = 1, Optional ByVal info As String = "contornosezione")

        Dim C0 As Integer
        Dim colCemento As Integer = RGB(60, 60, 60)

        Dim DD As Double, DDD As Double
        'disegna gli assi principali

        If lunAssi > 0.0000001 Then

            DDD = dg1.mmFoglio_cmReali_(lunAssi)
            dg1.aggiungiLinea(-DDD + spoZ, spoY, DDD + spoZ, spoY, colAssi, 0, "asse_Z", 0, 0, 1)
            dg1.aggiungiLinea(spoZ, -DDD + spoY, spoZ, DDD + spoY, colAssi, 0, "asse_Y", 0, 0, 1)

        End If
        Dim C1 As Integer, yv1 As Double, yv2 As Double, zv1 As Double, zv2 As Double, r_arco As Double, uu As String

        For C0 = 0 To ds1.se2_nroCon - 1

            ' Only the contour equal to ContornoSpesso gets the thicker 1.5 line. The default -1
            ' matches no contour.
            If C0 = ContornoSpesso Then
                DD = 1.5

            Else
                DD = 0.0#

            End If
            For C1 = 0 To ds1.se2_NroVer(C0) - 1

                uu = ""
                aggiungi_info(uu, info)
                aggiungi_info(uu, "contorno=" & CStr(C0))
                aggiungi_info(uu, "vertice=" & CStr(C1))
                ' A nonzero radius makes the edge an arc. Its sign goes to the arc construction,
                ' while only its magnitude goes to the drawing.
                If Math.Abs(ds1.se2_Rver(C0, C1)) > NULLOLOC_geometria Then
                    'vertice con arco
                    Call arco_per_due_punti_e_raggio(ds1.Zve_(C0, C1), ds1.Yve_(C0, C1), ds1.Zve_(C0, C1 + 1), ds1.Yve_(C0, C1 + 1), ds1.se2_Rver(C0, C1), zv1, yv1, zv2, yv2)
                    dg1.aggiungiArco(zv1 * molC + spoZ, yv1 * molC + spoY, Math.Abs(ds1.se2_Rver(C0, C1) * molC), colLinee, DD, zv2, yv2, uu, 0, 0, ritorno)
                    ' A failed insertion stops the whole drawing, leaving ritorno = 0 for the
                    ' caller.
                    If ritorno = 0 Then Exit Sub

                Else
                    'vertice senza arco
                    dg1.aggiungiLinea(ds1.Zve_(C0, C1) * molC + spoZ, ds1.Yve_(C0, C1) * molC + spoY, ds1.Zve_(C0, C1 + 1) * molC + spoZ, ds1.Yve_(C0, C1 + 1) * molC + spoY, colLinee, DD, uu, 0, 0, ritorno)
                    If ritorno = 0 Then Exit Sub

                End If

            Next


        Next

    End Sub
    Public Sub sg3_disegnoLineeCopriferri(ByVal dg1 As dbGrafico_cond, ByVal psez As Integer, ByVal copriferro As Double, Optional ByVal info_cosa As String = "asseferri", Optional ByRef ritorno As Integer = 1)

        'disegna il contorno del copriferro testava nella sezione

        Dim cli As Integer = coloreLineeCopriferro_(), yP1 As Double, zP1 As Double
        Dim yP2 As Double, zP2 As Double, ddimn As String, info As String

        ritorno = 1
        'sez, sezcopriferro, quanto
        se3_sezione_ridotta(pi3(psez), pi3(50), copriferro)
        ddimn = ""
        aggiungi_info(ddimn, "descri=contornocopriferro")
        aggiungi_info(ddimn, "cosa=" & info_cosa)

        ' lunAssi = 0 suppresses the axes, so only the reduced contour is drawn.
        sg3_disegnoSezioneSecca(dg1, pi3(50), ritorno, cli, 0, , , , , , ddimn)
        If ritorno = 0 Then Exit Sub

    End Sub

    Public Sub sg5_disegnoLineeCopriferri(ByVal dg1 As dbGrafico_cond, ByVal copriferro As Double, Optional ByVal info As String = "asseferri", Optional ByRef ritorno As Integer = 1)

        'disegna il contorno del copriferro testava nella sezione

        Dim cli As Integer = RGB(60, 60, 60), C0 As Integer, C1 As Integer
        Dim yP1 As Double, zP1 As Double, yP2 As Double, zP2 As Double, ddimn As String
        Dim DD As Double = 0
        ritorno = 1

        For C0 = 0 To se4_nroCoE - 1
            For C1 = 0 To se4_nroVeE(C0) - 1


                ddimn = ""
                aggiungi_info(ddimn, "contornocopriferro")
                aggiungi_info(ddimn, "cosa=" & info)
                aggiungi_info(ddimn, "contorno=" & CStr(C0))
                aggiungi_info(ddimn, "vertsezioesplosa=" & CStr(C1))

                ' Each cover edge joins the inset corner at C1 to the inset corner at C1 + 1. Each
                ' corner needs its two neighbours, hence the reads at C1 - 1 and C1 + 2.
                se3_vertice_interno_segmento_segmento(se5_Zve_(C0, C1 - 1), se5_Yve_(C0, C1 - 1), se5_Zve_(C0, C1), se5_Yve_(C0, C1), se5_Zve_(C0, C1 + 1), se5_Yve_(C0, C1 + 1), copriferro, yP1, zP1)
                se3_vertice_interno_segmento_segmento(se5_Zve_(C0, C1), se5_Yve_(C0, C1), se5_Zve_(C0, C1 + 1), se5_Yve_(C0, C1 + 1), se5_Zve_(C0, C1 + 2), se5_Yve_(C0, C1 + 2), copriferro, yP2, zP2)
                dg1.aggiungiLinea(yP1, zP1, yP2, zP2, cli, DD, ddimn, 0, 0, ritorno)

                If ritorno = 0 Then Exit Sub

            Next
        Next
    End Sub
    Public Sub sg3_disegnoVerticiSezione(ByVal dg1 As dbGrafico_cond, ByVal ds1 As sezioni_database, Optional ByVal puncon As Integer = -1)
        Dim con As Integer, ver As Integer, spost As Double, verz As Double, alvert As Double, latoVert As Double, spostX As Double
        Dim spostY As Double, Angolo As Double, quadr As Integer, vedisez As [String], err As Integer, versAst1(1) As Double
        Dim versAst2(1) As Double, versRis(1) As Double

        '*******************************************************************
        ' disegnamento vertici
        '*******************************************************************

        latoVert = dg1.baseCarat_(dg1.punslt_("PIL-vertici", 1), 0)
        alvert = dg1.altCarat_(dg1.punslt_("PIL-vertici", 1), 0)
        spost = latoVert / 4.0#

        For con = 0 To ds1.se2_nroCon - 1

            If puncon = -1 Or puncon = con Then

                For ver = 0 To ds1.se2_NroVer(con) - 1

                    ' The label width is latoVert times the digit count. Vertex 12, for example,
                    ' takes 2 * latoVert.
                    verz = latoVert * Len(CStr(ver + 1))
                    ' Both unit vectors point into the vertex from its neighbours, so their sum
                    ' points away from the corner. For a reflex angle (over π) it is flipped so
                    ' the label stays on the outer side.
                    versore_da_segmento(ds1.Zve_(con, ver - 1), ds1.Yve_(con, ver - 1), ds1.Zve_(con, ver), ds1.Yve_(con, ver), versAst1)
                    versore_da_segmento(ds1.Zve_(con, ver + 1), ds1.Yve_(con, ver + 1), ds1.Zve_(con, ver), ds1.Yve_(con, ver), versAst2)
                    somma_vettori(versAst1, versAst2, versRis)
                    Angolo = angolo_travettori_(versAst1, versAst2)

                    If Angolo > Math.PI Then
                        invertiversovettore(versRis)
                    End If
                    quadr = quadranteVettore_(versRis)

                    If quadr = 1 Then
                        spostX = spost
                        spostY = spost

                    ElseIf quadr = 2 Then
                        ' In the left quadrants the text is shifted back by its full width plus
                        ' spost, so it ends short of the vertex instead of covering it.
                        spostX = -verz - spost
                        spostY = spost

                    ElseIf quadr = 3 Then
                        spostX = -verz - spost
                        ' In the lower quadrants the text is shifted down by its height plus
                        ' spost, so it sits entirely below the vertex.
                        spostY = -alvert - spost

                    Else
                        spostX = spost
                        spostY = -alvert - spost

                    End If
                    dg1.aggiungiTesto(CStr(ver + 1), ds1.Zve_(con, ver) + spostX, ds1.Yve_(con, ver) + spostY, "PIL-vertici", 0, "non_presente", 0, 0, err)

                    If err = 0 Then Exit Sub

                Next
            End If
        Next
    End Sub

    Public Sub sg3_verticePiuVicino(ByVal ds1 As sezioni_database, ByVal zpun As Double, ByVal ypun As Double, ByRef puncon As Integer, ByRef punver As Integer)
        '***********************************************************************************
        ' ricerca in sezG1 il punto piu' vicino alla coppia di coordinate
        ' zpun e ypun e restituisce il contorno e il vertice piu' vicino
        '***********************************************************************************
        Dim cos As Integer, ver As Integer
        ' A vertex farther than 999999 never replaces the start value, leaving puncon and punver
        ' as passed in. With strict comparison, the first vertex at an equal distance is kept.
        Dim dist As Double = 999999

        For cos = 0 To ds1.se2_nroCon - 1

            For ver = 0 To ds1.se2_NroVer(cos) - 1

                If dist > lunghezza_segmento_piano_(zpun, ypun, ds1.se2_Zver(cos, ver), ds1.se2_Yver(cos, ver)) Then

                    dist = lunghezza_segmento_piano_(zpun, ypun, ds1.se2_Zver(cos, ver), ds1.se2_Yver(cos, ver))
                    puncon = cos : punver = ver
                End If
            Next
        Next
    End Sub

    Public Sub sg3_segmentoPiuVicino(ByVal ds1 As sezioni_database, ByVal zpun As Double, ByVal ypun As Double, ByRef puncon As Integer, ByRef punver As Integer, Optional ByRef zint As Double = 0, Optional ByRef yint As Double = 0, Optional ByRef distanza As Double = 0)
        '***********************************************************************************
        ' ricerca in sezG1 il segmento piu' vicino alla coppia di coordinate
        ' zpun e ypun e restituisce il contorno e il  piu' vicino lato e punto di
        ' intersezione con la normale condotta al lato dalla coppia di coordinate zpun e ypun
        '***********************************************************************************

        Dim cos As Integer, ver As Integer
        Dim dis1 As Double, yi As Double, zi As Double
        ' With no edges, distanza stays 999999 and the other outputs are left unchanged.
        distanza = 999999

        For cos = 0 To ds1.se2_nroCon - 1

            For ver = 0 To ds1.se2_NroVer(cos) - 1
                dis1 = distanza_punto_segmento_(ds1.Zve_(cos, ver), ds1.Yve_(cos, ver), ds1.Zve_(cos, ver + 1), ds1.Yve_(cos, ver + 1), zpun, ypun, zi, yi)

                ' Strict comparison keeps the first edge found when two are equally near.
                If distanza > dis1 Then
                    distanza = dis1
                    puncon = cos : punver = ver
                    zint = zi : yint = yi
                End If
            Next
        Next
    End Sub

    Public Function sg3_zvertCopriferro_(ByVal ds1 As sezioni_database, ByVal puncon As Integer, ByVal punver As Integer, Optional ByVal cosa As Integer = 2) As Double
        Dim zz As Double, yy As Double

        ' Only the z result is kept, so the y output is given a throwaway value.
        sg3_VertCopriferro(ds1, puncon, punver, zz, 0, cosa)
        sg3_zvertCopriferro_ = zz


    End Function

    Public Function sg3_yvertCopriferro_(ByVal ds1 As sezioni_database, ByVal puncon As Integer, ByVal punver As Integer, Optional ByVal cosa As Integer = 2) As Double
        Dim zz As Double, yy As Double

        sg3_VertCopriferro(ds1, puncon, punver, , yy, cosa)
        sg3_yvertCopriferro_ = yy


    End Function


    Public Sub sg3_VertCopriferro(ByVal ds1 As sezioni_database, ByVal puncon As Integer, ByVal punver As Integer, Optional ByRef zver As Double = 0, Optional ByRef yver As Double = 0, Optional ByVal cosa As Integer = 2)
        Dim copr As Double

        ' cosa 0 reads VuteD(22), 1 reads VuteD(23), and any other value reads VuteD(24). The
        ' default 2 therefore uses the same cover as the useful heights.
        If cosa = 0 Then
            'asse armati longitudinali piu' esterni
            copr = pr1.VuteD(22)

        ElseIf cosa = 1 Then
            copr = pr1.VuteD(23)

        Else
            copr = pr1.VuteD(24)

        End If

        ds1.vertice_interno(puncon, punver, copr, zver, yver)

    End Sub

    Public Sub sg3_eliminaSezOrfane()

        Dim ast As Integer, ritorno As Integer

        ast = 0

        'elimina le sezioni orfane, cioe' non piu' utilizzate nella validazione del pilastro
        'utilizzato dopo una cancellazione di un'asta per eliminare le sezioni inutilizzate

        While ast <= pi3_nrosez - 1

            ' The index is not advanced after a deletion, because the sections after it shift down
            ' into the same slot and must be checked too. It is advanced only when the section is
            ' still in use.
            If sg7_sezioneUtilizzata_(ast) = False Then

                sg3_eliminaSezione(ast, ritorno)
                If ritorno = 0 Then Exit Sub

            Else

                ast += 1   'asta in uso:processa la successiva
            End If

        End While

    End Sub

    Public Sub sg3_eliminaSezione(ByVal punsez As Integer, Optional ByRef ritorno As Integer = 1)

        Dim ast As Integer

        For ast = 0 To pi2_nroast
            '22 giugno 2012
            If ast < pi2_nroast Then

                ' References at or past punsez drop by one, so those pointing after the removed
                ' section still reach the same section once the array shifts down. The orphan
                ' sweep calls this only for sections that nothing references.
                If pi2_punsez(ast) >= punsez Then
                    pi2_punsez(ast) -= 1
                End If
            End If
            If pi2_psetra(ast) >= punsez Then
                pi2_psetra(ast) -= 1
            End If
        Next

        'elimina fisicamente la sezione
        daltedor.sezioni_varie.se3_eliminaSezione(pi3, punsez, pi3_nrosez, ritorno)
        If ritorno = 0 Then Exit Sub
    End Sub

    Public Function sg6_hutilZ_(ByVal punast As Integer) As Double

        ' altezza utile della sezione in direzione z considerando
        '  la presenza di staffe al contorno

        Dim puns As Integer

        puns = pi2_punsez(punast)
        ' This is the extent minus VuteD(24). For example, zmin = -20, zmax = 20 and VuteD(24) = 4
        ' give 36.
        Return pi3(puns).seS_zmax - pi3(puns).seS_zmin - pr1.VuteD(24)

    End Function

    Public Function sg6_hutilY_(ByVal punast As Integer) As Double

        '  altezza utile della sezione in direzione y considerando
        '  la presenza di staffe al contorno

        Dim puns As Integer

        puns = pi2_punsez(punast)
        Return pi3(puns).seS_ymax - pi3(puns).seS_ymin - pr1.VuteD(24)

    End Function
    Public Function sg7_sezioneSimmetrica_(ByVal punast As Integer) As Integer
        '********************************************************************************************************************
        ' determina se la sezione nella condizione corrente della distribuzione dei ferri è simmetrica.
        ' La simmetria viene considerata non dimensionale, ma di sola distribuzione dei ferri rispetto all'assecentrale
        ' verticale e/o orizzontale. Confronta cioè distanze e diametri dei ferri ignorando le dimensioni di eventuali
        ' staffe.
        ' Restituisce 0 se è simmetrica rispetto a Y, 1 se è  simmetrica rispetto a Z, 2 se è simmetrica rispetto ad entrambi,
        ' -1 se non ha alcuna simmetria
        '********************************************************************************************************************
        Dim riscontrato As Integer, errore As Double, j As Integer, ritorno As Integer
        Dim i As Integer, intera As Integer, trovatoEguale As Integer, puns As Integer

        puns = pi2_punsez(punast)
        ' The outline's own symmetry is checked first. On -1 the bars are never examined, and only
        ' the axes the outline passed (0 = Y, 1 = Z, 2 = both) are tested on the bars.
        ritorno = se2_simmetria_(pi3(puns))
        If ritorno = -1 Then Return ritorno

        If ritorno = 0 Or ritorno = 2 Then
            'sta ancora ricercando la possibile simmetria verticale: restituisce simGlobV=0 se non la trova

            intera = 1

            For i = 0 To fse(punast).nroFer - 1
                errore = fse(punast).Zfer(i) - pi3(puns).seS_zbar

                If Math.Abs(errore) < NULLOLOC_geometria Then

                    'il punto i-ismo è sull'asse verticale e quindi non interessa: passa al seguente
                    Continue For

                Else

                    'punto i-ismo non sull'asse verticale che di conseguenza deve avere
                    ' simmetrico .Verifica la presenza di questo punto simmetrico
                    trovatoEguale = 0

                    For j = 0 To fse(punast).nroFer - 1
                        If i <> j Then
                            ' A bar off the vertical axis needs a partner mirrored in z, at the
                            ' same y and of the same diameter, all within NULLOLOC_geometria. For
                            ' example, with seS_zbar = 0, a bar at z = 12, y = 5, d = 16 needs
                            ' another at z = -12, y = 5, d = 16.
                            If Math.Abs(errore + (fse(punast).Zfer(j) - pi3(puns).seS_zbar)) < NULLOLOC_geometria Then
                                If Math.Abs(fse(punast).Yfer(j) - fse(punast).Yfer(i)) < NULLOLOC_geometria Then
                                    If Math.Abs(fse(punast).Dfer(j) - fse(punast).Dfer(i)) < NULLOLOC_geometria Then

                                        trovatoEguale = 1
                                        Exit For
                                    End If
                                End If
                            End If
                        End If
                    Next

                    If trovatoEguale = 0 Then
                        'se arriva qui significa che per il punto I-ismo non è stato trovato alcun punto simmetrico
                        intera = 0
                        Exit For

                    End If

                End If
            Next

        Else

            intera = 0
        End If

        'secondo passaggio: simmetria orizzontale

        If ritorno = 1 Or ritorno = 2 Then

            ' sta ancora ricercando la possibile simmetria orizzontale: restituisce simGlobO=0 se non la trova
            riscontrato = 1
            For i = 0 To fse(punast).nroFer - 1

                errore = fse(punast).Yfer(i) - pi3(puns).seS_ybar

                If Math.Abs(errore) < NULLOLOC_geometria Then

                    'il punto i-ismo è sull'asse orizzontale e quindi non interessa: passa al seguente
                    Continue For
                Else

                    'punto i-ismo non sull'asse orizzontale che di conseguenza deve avere
                    ' simmetrico .Verifica la presenza di questo punto simmetrico

                    trovatoEguale = 0

                    For j = 0 To fse(punast).nroFer - 1
                        If i <> j Then
                            ' This is the same test about the horizontal axis: mirrored in y, with
                            ' the same z and the same diameter.
                            If Math.Abs(errore + (fse(punast).Yfer(j) - pi3(puns).seS_ybar)) < NULLOLOC_geometria Then
                                If Math.Abs(fse(punast).Zfer(j) - fse(punast).Zfer(i)) < NULLOLOC_geometria Then
                                    If Math.Abs(fse(punast).Dfer(j) - fse(punast).Dfer(i)) < NULLOLOC_geometria Then

                                        trovatoEguale = 1
                                        Exit For
                                    End If
                                End If
                            End If
                        End If
                    Next

                    If trovatoEguale = 0 Then
                        'se arriva qui significa che per il punto I-ismo non è stato trovato alcun punto simmetrico
                        riscontrato = 0
                        Exit For
                    End If
                End If
            Next

        Else : riscontrato = 0

        End If

        ' A single unpaired bar clears the flag for that axis. Both flags give 2, vertical only
        ' gives 0, horizontal only gives 1, and neither gives -1.
        If intera = 1 And riscontrato = 1 Then Return 2
        If intera = 1 Then Return 0
        If riscontrato = 1 Then Return 1
        Return -1

    End Function

    '-------------------------------------------------------------------------------------------
    '
    ' sezioni generali ed altro di gestazione del portale
    '
    '-------------------------------------------------------------------------------------------

    Public Sub sg7_controllaTipo(ByVal ds1 As sezioni_database)
        ' da solo puo essere inteso come appartenenteA
        If LCase(Trim(ds1.se2_tipo)) = "rettangolare" Then

            ds1.se2_tipo = "RETTANGOLARE"

        ElseIf LCase(Trim(ds1.se2_tipo)) = "circolare" Then

            ds1.se2_tipo = "CIRCOLARE"

        Else

            ds1.se2_tipo = "GENERICA"
        End If

    End Sub
    Public Function sg7_tipoIntero_(ByVal ds1 As sezioni_database) As Integer

        '   può essere inteso come appartenenteA
        Return sg7_tipoIntero_(ds1.se2_tipo)

    End Function
    Public Function sg7_tipoIntero_(ByVal tipo As String) As Integer

        ' tipoIntero=0 rettangolare
        ' tipoIntero=1 circolare
        ' tipoIntero=99 generica o non riconosciuta

        If LCase(tipo) = "rettangolare" Then
            Return 0

        ElseIf LCase(tipo) = "circolare" Then

            Return 1
        Else
            Return 99

        End If
    End Function


    Public Function sg7_sezioneUtilizzata_(ByVal punsez As Integer, Optional ByVal compresetravi As Integer = 1) As Boolean

        'restituisce vero se la sezione è utilizzata da un asse (opz. anche travata pre/post) oppure è falso

        Dim ast As Integer

        For ast = 0 To pi2_nroast - 1
            ' Member references are checked first. Span references in pi2_psetra count only when
            ' compresetravi = 1.
            If pi2_punsez(ast) = punsez Then
                Return True
            End If
        Next

        If compresetravi = 1 Then

            ' As in the removal routine, pi2_psetra is scanned through index pi2_nroast inclusive.
            For ast = 0 To pi2_nroast
                If pi2_psetra(ast) = punsez Then
                    Return True
                End If
            Next
        End If

        Return False


    End Function

End Module
