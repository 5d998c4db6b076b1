' Builds a drawing in memory as parallel fixed-size arrays: levels, a shared pool of X/Y
' coordinates, lines, circles/arcs, texts, dimensions and reinforcing bars made of segments. Every
' entity stores indexes into the coordinate pool instead of coordinates, and dp2_puntacoordinata_
' reuses any stored point within the tolerance, so shared vertices are kept once. Each add routine
' reports success through ByRef ritorno, where 0 means a capacity limit or coordinate step failed
' and the routine stopped. Bars must be built in order: create a bar with dp2_aggiungiferronuovo_,
' then append its segments with dp2_aggiungitrattoferro before creating the next bar.
Imports na101.VarBan.VarieBanali

Class grbC_file
    Dim TITOLOLOC As String = "FILE GRB"
    ''' <summary>
    ''' Two points count as the same when both X and Y differ by less than this value.
    ''' </summary>
    Dim TOLLCOORLOC As Double = 0.00001

    ''' <summary>
    ''' Apart from DP1003 and DP1008, each DP constant is both the upper array bound of its group
    ''' and the limit passed to incrIndice_ when that group grows.
    ''' </summary>
    Dim DP1001 As Integer = 10
    Dim DP1002 As Integer = 3000
    Dim DP1003 As Integer = 100 'NON è IN USO
    Dim DP1004 As Integer = 2500
    Dim DP1005 As Integer = 300
    Dim DP1006 As Integer = 300
    Dim DP1007 As Integer = 300
    ''' <summary>
    ''' Segment arrays are shared by all bars, so they are sized from the bar capacity: 300 * 5 =
    ''' 1500.
    ''' </summary>
    Dim DP1008 As Integer = DP1007 * 5
    Dim DP1009 As Integer = 300

    Public num_liv As Integer = 0
    ''' <summary>
    ''' Entities keep the level number passed to them as punliv; the code stores it without checking
    ''' it against num_liv.
    ''' </summary>
    Public des_liv(DP1001) As String

    Public n_coor As Integer = 0

    ''' <summary>
    ''' Coordinate pool; entities elsewhere hold indexes into x_coor/y_coor, and an index stays
    ''' valid because points are only appended.
    ''' </summary>
    Public x_coor(DP1002) As Double
    Public y_coor(DP1002) As Double

    'non è usata
    Public num_pun As Integer = 0
    Public coor_pun(DP1003) As Integer
    Public colo_pun(DP1003) As Integer
    Public tipo_pun(DP1003) As Integer
    Public pLiv_pun(DP1003) As Integer

    Public num_lin As Integer = 0
    ''' <summary>
    ''' Both ends are coordinate-pool indexes.
    ''' </summary>
    Public p_c1_lin(DP1004) As Integer
    Public p_c2_lin(DP1004) As Integer
    Public colo_lin(DP1004) As Integer
    Public tipo_lin(DP1004) As Integer
    Public pLiv_lin(DP1004) As Integer

    Public num_CerAr As Integer = 0
    ''' <summary>
    ''' The three points are coordinate-pool indexes, kept in the order they were passed.
    ''' </summary>
    Public p_c1_CerAr(DP1005) As Integer
    Public p_c2_CerAr(DP1005) As Integer
    Public p_c3_CerAr(DP1005) As Integer
    Public colo_CerAr(DP1005) As Integer
    Public tipo_CerAr(DP1005) As Integer
    Public pLiv_CerAr(DP1005) As Integer

    Public num_txt As Integer = 0
    Public p_coo_txt(DP1006) As Integer 'punt coor primo angolo in basso a sinistra
    Public p_stl_txt(DP1006) As Integer 'punt a stile testo
    Public incli_txt(DP1006) As Double 'inclinaz. su orizzont.
    Public p_Liv_txt(DP1006) As Integer 'punt a livello
    Public allin_txt(DP1006) As Integer
    Public testo_txt(DP1006) As String 'testo

    Public num_quo As Integer = 0
    Public p_c1_quo(DP1009) As Integer 'punt coor 1 pti stacco 
    Public p_c2_quo(DP1009) As Integer 'punt coor 2 pti stacco
    ''' <summary>
    ''' Set to -1 when the dimension was added without its own text position.
    ''' </summary>
    Public p_c3_quo(DP1009) As Integer 'punt coor 3 pti stacco
    Public direz_quo(DP1009) As String
    Public p_stl_quo(DP1009) As Integer 'punt a stile testo
    Public dista_quo(DP1009) As Double
    Public p_Liv_quo(DP1009) As Integer 'punt a livello
    Public testo_quo(DP1009) As String

    'FERRI
    Public num_fer As Integer = 0
    Public p_stile___fer(DP1007) As Integer
    Public p_formato_fer(DP1007) As Integer
    Public num_ferr1_fer(DP1007) As Integer
    Public num_ferr2_fer(DP1007) As Integer
    Public diametro__fer(DP1007) As Double
    Public passo_____fer(DP1007) As Double
    Public lung_Fer__fer(DP1007) As Double
    Public num_ripet_fer(DP1007) As Integer
    Public p_livello_fer(DP1007) As Integer
    ''' <summary>
    ''' Coordinate index of the bar's start point; each segment then adds only its end point.
    ''' </summary>
    Public p_cooIniz_fer(DP1007) As Integer
    ''' <summary>
    ''' Starts at 0 and grows by one per segment appended while this is the latest bar.
    ''' </summary>
    Public num_tratt_fer(DP1007) As Integer
    ''' <summary>
    ''' Set to -1 when the bar was created with cometesto = 0.
    ''' </summary>
    Public p_coorTes_fer(DP1007) As Integer 'punt coor posiz testi
    Public p_inclTes_fer(DP1007) As Double 'punt coor inclin testi
    ''' <summary>
    ''' Offset of this bar's first segment in the shared segment arrays.
    ''' </summary>
    Public p_inCoFin_fer(DP1007) As Integer

    ''' <summary>
    ''' Shared by all bars and addressed through dp3_pcf_Fer_; each slot holds a segment's end-point
    ''' coordinate index.
    ''' </summary>
    Public p_coorFin_fer(DP1008) As Integer
    Public dis_quTra_fer(DP1008) As Integer
    Public pos_quTra_fer(DP1008) As Integer


    ''' <summary>
    ''' Maps a bar and a segment number to a shared slot by adding the bar's offset, e.g. offset 3
    ''' and segment 1 give slot 4; it checks no range.
    ''' </summary>
    Function dp3_pcf_Fer_(ByVal punfer As Integer, ByVal puntra As Integer) As Integer
        dp3_pcf_Fer_ = p_inCoFin_fer(punfer) + puntra
    End Function

    ''' <summary>
    ''' Adds a named level; on success the name goes into the slot just opened by incrIndice_.
    ''' </summary>
    Sub dp2_aggiungilivello(ByVal descrizione As String, ByRef ritorno As Integer)
        ritorno = incrIndice_(num_liv, DP1001, "Livelli.", 1, 0)
        If ritorno = 0 Then Exit Sub
        des_liv(num_liv - 1) = descrizione
    End Sub

    ''' <summary>
    ''' Creates a bar with no segments and returns its index. Format, second bar count and spacing
    ''' start at 0, and length starts at -1.
    ''' </summary>
    Function dp2_aggiungiferronuovo_( _
        ByVal x0 As Double, _
        ByVal y0 As Double, _
        ByVal diametro As Double, _
        ByVal NroBar As Integer, _
        ByVal PunLiv As Integer, _
        ByRef ritorno As Integer, _
        Optional ByVal NroRipet As Integer = 1, _
        Optional ByVal stileferri As Integer = 0, _
        Optional ByVal cometesto As Integer = 0, _
        Optional ByVal xtesto As Double = 0, _
        Optional ByVal ytesto As Double = 0, _
        Optional ByVal incltesto As Double = 0 _
        ) As Integer 'INSERITA 07/01/12
        ritorno = incrIndice_(num_fer, DP1007, "Ferri.", 1, 0)
        If ritorno = 0 Then Exit Function
        ' The first bar starts at offset 0; each later bar starts right after the previous bar's
        ' segments, e.g. a bar at offset 0 with 3 segments puts the next bar at offset 3. This
        ' fixes the previous bar's segment count for good.
        If num_fer = 1 Then
            p_inCoFin_fer(num_fer - 1) = 0
        Else
            p_inCoFin_fer(num_fer - 1) = p_inCoFin_fer(num_fer - 2) + num_tratt_fer(num_fer - 2)
        End If
        p_stile___fer(num_fer - 1) = stileferri 'inseriti 10/01/2011
        p_formato_fer(num_fer - 1) = 0
        num_ferr1_fer(num_fer - 1) = NroBar
        num_ferr2_fer(num_fer - 1) = 0
        diametro__fer(num_fer - 1) = diametro
        passo_____fer(num_fer - 1) = 0
        lung_Fer__fer(num_fer - 1) = -1
        num_ripet_fer(num_fer - 1) = NroRipet
        p_livello_fer(num_fer - 1) = PunLiv
        'aggiungicoordinataferro con tratto principale inserito in fondo
        p_cooIniz_fer(num_fer - 1) = dp2_puntacoordinata_(x0, y0, ritorno)
        If ritorno = 0 Then Exit Function
        num_tratt_fer(num_fer - 1) = 0

        ' Without a text position the text coordinate is -1 and the text inclination 0.
        If cometesto = 0 Then
            p_coorTes_fer(num_fer - 1) = -1
            p_inclTes_fer(num_fer - 1) = 0
        Else
            p_coorTes_fer(num_fer - 1) = dp2_puntacoordinata_(xtesto, ytesto, ritorno)
            If ritorno = 0 Then Exit Function
            p_inclTes_fer(num_fer - 1) = incltesto
        End If
        ' On any early exit the result stays the Integer default 0, so callers must check ritorno,
        ' not the returned value, to detect failure.
        dp2_aggiungiferronuovo_ = num_fer - 1
    End Function

    ''' <summary>
    ''' Appends one segment end point to the most recently created bar.
    ''' </summary>
    Sub dp2_aggiungitrattoferro( _
        ByVal xi As Double, _
        ByVal yi As Double, _
        ByRef ritorno As Integer, _
        Optional ByVal PresenzaQuotaTrattoFerro As Integer = 1, _
        Optional ByVal PosizQuotaTrattoFerro As Integer = -1 _
        )
        Dim iferro As Integer

        ' Only the latest bar can grow, because the next bar's offset already lies right after it;
        ' at least one bar must exist or the index is -1.
        iferro = num_fer - 1
        ' The limit is the room left in the shared segment arrays after this bar's start offset,
        ' so the total number of slots used stays within them.
        ritorno = incrIndice_(num_tratt_fer(iferro), DP1008 - p_inCoFin_fer(iferro), "Vertici ferro.", 1, 0)
        If ritorno = 0 Then Exit Sub
        ' The new segment's slot: for a bar at offset 3 whose count has just become 2, k is 3 + 1
        ' = 4.
        Dim k As Integer = dp3_pcf_Fer_(iferro, num_tratt_fer(iferro) - 1)
        p_coorFin_fer(k) = dp2_puntacoordinata_(xi, yi, ritorno)
        If ritorno = 0 Then Exit Sub
        ' The flag defaults to 1 and the position to -1 when the caller omits them.
        dis_quTra_fer(k) = PresenzaQuotaTrattoFerro
        pos_quTra_fer(k) = PosizQuotaTrattoFerro
    End Sub

    ''' <summary>
    ''' Adds a line between two points with colour, line type and level.
    ''' </summary>
    Sub dp2_aggiungisegmento(ByVal x0 As Double, ByVal y0 As Double, _
                             ByVal x1 As Double, ByVal y1 As Double, _
                             ByVal colore As Integer, ByVal tiplin As Integer, _
                             ByVal punliv As Integer, ByRef ritorno As Integer)
        'ex dp2
        Dim p0 As Integer
        Dim pn As Integer

        ' Both points are registered before the line slot is taken, so a coordinate failure leaves
        ' num_lin unchanged, though a first point already added stays in the pool.
        p0 = dp2_puntacoordinata_(x0, y0, ritorno)
        If ritorno = 0 Then Exit Sub
        pn = dp2_puntacoordinata_(x1, y1, ritorno)
        If ritorno = 0 Then Exit Sub
        ritorno = incrIndice_(num_lin, DP1004, "Linee.", 1, 0)
        If ritorno = 0 Then Exit Sub
        p_c1_lin(num_lin - 1) = p0
        p_c2_lin(num_lin - 1) = pn
        colo_lin(num_lin - 1) = colore
        tipo_lin(num_lin - 1) = tiplin
        pLiv_lin(num_lin - 1) = punliv
    End Sub

    ''' <summary>
    ''' Adds a circle or arc defined by three points, stored in the order passed.
    ''' </summary>
    Sub dp2_aggiungiCerchioArco(ByVal x0 As Double, ByVal y0 As Double, _
                                ByVal x1 As Double, ByVal y1 As Double, _
                                ByVal x2 As Double, ByVal y2 As Double, _
                                ByVal colore As Integer, ByVal tiplin As Integer, _
                                ByVal punliv As Integer, ByRef ritorno As Integer)
        'ex dp2
        Dim p0 As Integer
        Dim pn As Integer
        Dim pm As Integer

        ' Coordinates go first for the same reason as in dp2_aggiungisegmento: the entity count
        ' only grows once all points exist.
        p0 = dp2_puntacoordinata_(x0, y0, ritorno)
        If ritorno = 0 Then Exit Sub
        pn = dp2_puntacoordinata_(x1, y1, ritorno)
        If ritorno = 0 Then Exit Sub
        pm = dp2_puntacoordinata_(x2, y2, ritorno)
        If ritorno = 0 Then Exit Sub
        ritorno = incrIndice_(num_CerAr, DP1005, "Cerchi/Archi.", 1, 0)
        If ritorno = 0 Then Exit Sub
        p_c1_CerAr(num_CerAr - 1) = p0
        p_c2_CerAr(num_CerAr - 1) = pn
        p_c3_CerAr(num_CerAr - 1) = pm
        colo_CerAr(num_CerAr - 1) = colore
        tipo_CerAr(num_CerAr - 1) = tiplin
        pLiv_CerAr(num_CerAr - 1) = punliv
    End Sub

    ''' <summary>
    ''' Adds a text anchored at one point with style, inclination, level and alignment.
    ''' </summary>
    Sub dp2_aggiungitesto(ByVal x0 As Double, ByVal y0 As Double, _
                          ByVal punstl As Integer, ByVal inclin As Double, _
                          ByVal punliv As Integer, ByVal alline As Integer, _
                          ByVal testo As String, ByRef ritorno As Integer)
        'ex dp2
        Dim p0 As Integer
        p0 = dp2_puntacoordinata_(x0, y0, ritorno)
        If ritorno = 0 Then Exit Sub
        ritorno = incrIndice_(num_txt, DP1006, "Testi.", 1, 0)
        If ritorno = 0 Then Exit Sub
        p_coo_txt(num_txt - 1) = p0
        p_stl_txt(num_txt - 1) = punstl
        incli_txt(num_txt - 1) = inclin
        p_Liv_txt(num_txt - 1) = punliv
        allin_txt(num_txt - 1) = alline
        testo_txt(num_txt - 1) = testo
    End Sub

    Sub dp2_aggiungiquota(ByVal x0 As Double, ByVal y0 As Double, _
                          ByVal x1 As Double, ByVal y1 As Double, _
                          ByVal punstl As Integer, ByVal direzi As String, _
                          ByVal punliv As Integer, ByVal disquo As Double, _
                          ByRef ritorno As Integer, _
                          Optional ByVal posiztesti As Integer = 0, _
                          Optional ByVal xt As Double = 0, _
                          Optional ByVal yt As Double = 0, _
                          Optional ByVal testo As String = "Stringa_di_default" _
                          )
        'ex dp2
        'testo è aggiunto perchè sostituisce le quote nel testo
        If testo = "" Then testo = "Stringa_di_default"

        Dim p0 As Integer
        Dim pn As Integer
        ' Stays -1 unless posiztesti is 1, marking a dimension with no separate text point.
        Dim pm As Integer = -1
        p0 = dp2_puntacoordinata_(x0, y0, ritorno)
        If ritorno = 0 Then Exit Sub
        pn = dp2_puntacoordinata_(x1, y1, ritorno)
        If ritorno = 0 Then Exit Sub
        ' Only posiztesti = 1 registers the xt/yt text point; other values ignore xt and yt.
        If posiztesti = 1 Then
            pm = dp2_puntacoordinata_(xt, yt, ritorno)
            If ritorno = 0 Then Exit Sub
        End If
        ' The dimension slot is taken only after every point is registered.
        ritorno = incrIndice_(num_quo, DP1009, "Quote.", 1, 0)
        If ritorno = 0 Then Exit Sub
        p_c1_quo(num_quo - 1) = p0
        p_c2_quo(num_quo - 1) = pn
        p_c3_quo(num_quo - 1) = pm
        direz_quo(num_quo - 1) = direzi
        p_stl_quo(num_quo - 1) = punstl
        dista_quo(num_quo - 1) = disquo
        p_Liv_quo(num_quo - 1) = punliv
        testo_quo(num_quo - 1) = testo
    End Sub

    ''' <summary>
    ''' Returns the pool index of a point: an existing one within TOLLCOORLOC, else a newly appended
    ''' one.
    ''' </summary>
    Function dp2_puntacoordinata_(ByVal x0 As Double, ByVal y0 As Double, ByRef ritorno As Integer) As Integer
        'ex df2_ corrisponde della routine dp2_ che invoca df2_ di nome omonimo

        Dim i As Integer

        ' Set before the search so that a match found in the loop reports success.
        ritorno = 1

        'si verifica che il punto sia cerca in un intorno
        'e se presente si ritorna quel punto
        For i = 0 To n_coor - 1
            ' The first match in index order wins. Example: with (1.0, 2.0) at index 4, (1.000004,
            ' 2.0) differs by 0.000004 and returns 4, while (1.00002, 2.0) differs by 0.00002 and
            ' is appended.
            If Math.Abs(x0 - x_coor(i)) < TOLLCOORLOC And Math.Abs(y0 - y_coor(i)) < TOLLCOORLOC Then
                dp2_puntacoordinata_ = i
                Exit Function
            End If
        Next
        'se non ci sono coordinate che denotino un punto di coord. x0,y0
        'si aggiunge questa coordinata
        dp2_aggiungicoordinata(x0, y0, ritorno)
        ' If the append failed, ritorno is 0 and the returned index is the last existing point, or
        ' -1 for an empty pool, so callers must stop on ritorno.
        dp2_puntacoordinata_ = n_coor - 1
    End Function

    ''' <summary>
    ''' Appends without checking for duplicates; dp2_puntacoordinata_ is the routine that
    ''' deduplicates.
    ''' </summary>
    Sub dp2_aggiungicoordinata(ByVal x0 As Double, ByVal y0 As Double, ByRef ritorno As Integer)
        ritorno = incrIndice_(n_coor, DP1002, "GRB - coordinate", 1, 0)
        If ritorno = 0 Then Exit Sub
        x_coor(n_coor - 1) = x0
        y_coor(n_coor - 1) = y0
    End Sub

End Class
