Friend Class grbC_file
    ''DP = definizione parametro
    Private TITOLOLOC As String = "FILE GRB"
    Private TOLLCOORLOC As Double = 0.00001 ''cm
    Private DP1001 As Integer = 10 ''numero livelli nel disegno
    Private DP1002 As Integer = 3000 ''numero coordinate per la definizione grafica
    Private DP1003 As Integer = 100 ''numero punti per draw
    Private DP1004 As Integer = 2500 ''numero linee per draw
    Private DP1005 As Integer = 300  ''numero cerchi/archi per draw
    Private DP1006 As Integer = 300  ''numero testi per text
    Private DP1007 As Integer = 300  ''numero ferri templare
    ''' <summary>
    ''' Segment capacity is sized at five per bar: 300 * 5 = 1500.
    ''' </summary>
    Private DP1008 As Integer = DP1007 * 5    ''numero di trattini per ferro
    Private DP1009 As Integer = 300  ''numero quote per dimen
    ''listati
    Public num_liv As Integer = 0
    ''' <summary>
    ''' Arrays declared with DP as bound hold DP + 1 elements, indices 0 to DP.
    ''' </summary>
    Public des_liv(DP1001) As String
    ''sezione DRAW: definizione dell'oggetto
    Public n_coor As Integer = 0      ''numero di punti
    Public x_coor(DP1002) As Double     ''sequenza delle coordinate x nella trave
    Public y_coor(DP1002) As Double   ''sequenza delle coordinate y nella trave
    Public num_pun As Integer = 0      ''numero di punti
    Public coor_pun(DP1003) As Integer  ''puntatore alle coordinate
    Public colo_pun(DP1003) As Integer  ''colore del punto (valori -l ÷ +l)
    Public tipo_pun(DP1003) As Integer  ''tipo di puntatore
    Public pLiv_pun(DP1003) As Integer  ''puntatore al livello
    ''sezione DRAW: definizione delle linee 
    Public num_lin As Integer = 0  ''numero di linee
    Public p_c1_lin(DP1004) As Integer ''puntatore alla 1a coordinata
    Public p_c2_lin(DP1004) As Integer ''puntatore alla 2a coordinata
    Public colo_lin(DP1004) As Integer ''colore della linea (valori -1 ÷ +1
    Public tipo_lin(DP1004) As Integer ''tipo della linea (valori = 1,2,3,4)
    Public pLiv_lin(DP1004) As Integer ''puntatore al livello
    ''sezione DRAW: definizione dei cerchi
    Public num_CerAr As Integer = 0 ''numero di cerchi
    Public p_c1_CerAr(DP1005) As Integer  ''puntatore alla 1a coordinata
    Public p_c2_CerAr(DP1005) As Integer ''puntatore alla 2a coordinata (raggio nei cerchi
    Public p_c3_CerAr(DP1005) As Integer ''puntatore alla 3a coordinata
    Public colo_CerAr(DP1005) As Integer ''colore del cerchio (valori -1 ÷ +1
    Public tipo_CerAr(DP1005) As Integer ''tipo del cerchio (valori = 1,2,3,4)
    Public pLiv_CerAr(DP1005) As Integer ''puntatore al livello
    ''sezione TEXT
    Public num_txt As Integer = 0 ''numero di testi
    Public p_coo_txt(DP1006) As Integer ''puntatore alla coordinata
    Public p_stl_txt(DP1006) As Integer ''puntatore allo stile del testo
    Public incli_txt(DP1006) As Double ''inclinazione del testo
    Public p_Liv_txt(DP1006) As Integer ''puntatore al livello
    Public allin_txt(DP1006) As Integer ''allineamento 
    Public testo_txt(DP1006) As String  ''testo
    ''sezione DIMEN
    Public num_quo As Integer = 0 ''numero di quote
    Public p_c1_quo(DP1009) As Integer ''puntatore alla 1a coordinata 
    Public p_c2_quo(DP1009) As Integer ''puntatore alla 2a coordinata 
    Public p_c3_quo(DP1009) As Integer ''puntat. alla 3a coord. (testo)
    Public direz_quo(DP1009) As String ''direzione
    Public p_stl_quo(DP1009) As Integer ''puntatore allo stile del testo
    Public dista_quo(DP1009) As Double ''distanza della quota dalla retta fra i punti
    Public p_Liv_quo(DP1009) As Integer ''puntatore al livello
    Public testo_quo(DP1009) As String ''testo da scrivere
    ''sezione FERMAT
    ''1 - fissate le coordinate del punto iniziale e la direzione locale della diramazione
    Public num_fer As Integer = 0 ''numero di ferri
    Public p_stile___fer(DP1007) As Integer
    Public p_formato_fer(DP1007) As Integer
    Public num_ferr1_fer(DP1007) As Integer
    Public num_ferr2_fer(DP1007) As Integer
    Public diametro__fer(DP1007) As Double
    Public passo_____fer(DP1007) As Double
    Public lung_Fer__fer(DP1007) As Double
    Public num_ripet_fer(DP1007) As Integer
    Public txt_descr_fer(DP1007) As String
    Public p_livello_fer(DP1007) As Integer
    Public p_cooIniz_fer(DP1007) As Integer
    Public num_tratt_fer(DP1007) As Integer
    Public p_coorTes_fer(DP1007) As Integer
    Public p_inclTes_fer(DP1007) As Double
    ''2 - successivamente con i punti terminali e la direzione locale nel punto terminale
    Public p_inCoFin_fer(DP1007) As Integer ''indice di inizio punti
    Public p_coorFin_fer(DP1008) As Integer ''puntatore alla coordinata finale
    Public dis_quTra_fer(DP1008) As Integer ''distanza della quota traverso
    Public pos_quTra_fer(DP1008) As Integer ''posizione della quota traverso
    '*********************************************
    Public Function dp3_pcf_Fer_(ByVal punfer As Integer, ByVal puntra As Integer) As Integer
        dp3_pcf_Fer_ = p_inCoFin_fer(punfer) + puntra
    End Function
    ''' <summary>
    ''' The new level takes slot num_liv - 1. Other sections refer to it by that index.
    ''' </summary>
    Public Sub dp2_aggiungilivello(ByVal descrizione As String, ByRef ritorno As Integer)
        ritorno = VarBan.VarieBanali.incrIndice_(num_liv, DP1001, "Livelli.", 1, 0)
        If ritorno = 0 Then Exit Sub
        des_liv(num_liv - 1) = descrizione
        Exit Sub
    End Sub
    ''' <summary>
    ''' Returns the new bar's index. Because 0 is also a valid index, failure must be read from
    ''' ritorno, not from the return value.
    ''' </summary>
    Public Function dp2_aggiungiferronuovo_( _
    ByVal x0 As Double, ByVal y0 As Double, ByVal diametro As Double, ByVal NroBar As Integer, ByVal PunLiv As Integer, ByRef ritorno As Integer, _
    Optional ByVal NroRipet As Integer = 1, Optional ByVal stileferri As Integer = 0, Optional ByVal cometesto As Integer = 0, Optional ByVal xtesto As Double = 0, Optional ByVal ytesto As Double = 0, Optional ByVal incltesto As Double = 0, Optional ByVal txtdescr As String = "Stringa_di_default") As Integer
        ritorno = VarBan.VarieBanali.incrIndice_(num_fer, DP1007, "Ferri.", 1, 0)
        If ritorno = 0 Then Return 0
        ' The start is fixed from the previous bar's segment count at creation time. Segments must
        ' therefore be added only to the newest bar, or they would overlap the next bar's range.
        If num_fer = 1 Then
            p_inCoFin_fer(num_fer - 1) = 0
        Else
            p_inCoFin_fer(num_fer - 1) = p_inCoFin_fer(num_fer - 2) + num_tratt_fer(num_fer - 2)
        End If
        ''
        p_stile___fer(num_fer - 1) = stileferri
        p_formato_fer(num_fer - 1) = 0
        num_ferr1_fer(num_fer - 1) = NroBar
        num_ferr2_fer(num_fer - 1) = 0
        diametro__fer(num_fer - 1) = diametro
        passo_____fer(num_fer - 1) = 0
        ' -1 here marks a length not yet set.
        lung_Fer__fer(num_fer - 1) = -1
        num_ripet_fer(num_fer - 1) = NroRipet
        txt_descr_fer(num_fer - 1) = txtdescr
        p_livello_fer(num_fer - 1) = PunLiv
        ' Points are shared. If the same start point was already stored, its existing index is
        ' reused.
        p_cooIniz_fer(num_fer - 1) = dp2_puntacoordinata_(x0, y0, ritorno)
        If ritorno = 0 Then Return 0
        ''
        num_tratt_fer(num_fer - 1) = 0
        If cometesto = 0 Then
            ' -1 means the bar has no text point, since 0 is a valid coordinate index.
            p_coorTes_fer(num_fer - 1) = -1
            p_inclTes_fer(num_fer - 1) = 0
        Else
            p_coorTes_fer(num_fer - 1) = dp2_puntacoordinata_(xtesto, ytesto, ritorno)
            If ritorno = 0 Then Return 0
            p_inclTes_fer(num_fer - 1) = incltesto
        End If
        Return num_fer - 1

    End Function
    ''' <summary>
    ''' Always appends to the last bar created, so at least one bar must already exist. With num_fer
    ''' = 0 the index would be -1.
    ''' </summary>
    Public Sub dp2_aggiungitrattoferro(ByVal xi As Double, ByVal yi As Double, ByRef ritorno As Integer, Optional ByVal PresenzaQuotaTrattoFerro As Integer = 1, Optional ByVal PosizQuotaTrattoFerro As Integer = -1)
        Dim pcf As Integer
        Dim pfer As Integer
        pfer = num_fer - 1
        ritorno = VarBan.VarieBanali.incrIndice_(num_tratt_fer(pfer), DP1008 - p_inCoFin_fer(pfer), "Vertici ferro.", 1, 0)
        If ritorno = 0 Then Exit Sub
        ' Uses the segment count after it was increased, so the new segment goes in the last slot
        ' of this bar's range.
        pcf = dp3_pcf_Fer_(pfer, num_tratt_fer(pfer) - 1)
        p_coorFin_fer(pcf) = dp2_puntacoordinata_(xi, yi, ritorno)
        If ritorno = 0 Then Exit Sub
        dis_quTra_fer(pcf) = PresenzaQuotaTrattoFerro
        pos_quTra_fer(pcf) = PosizQuotaTrattoFerro
        Exit Sub
    End Sub
    Public Sub dp2_aggiungisegmento(ByVal x0 As Double, ByVal y0 As Double, ByVal x1 As Double, ByVal y1 As Double, ByVal colore As Integer, ByVal tiplin As Integer, ByVal punliv As Integer, ByRef ritorno As Integer)
        Dim pre_1 As Integer
        Dim pre_2 As Integer
        ' Both points are resolved before a line slot is taken. If either fails, no line is
        ' counted with missing pointers.
        pre_1 = dp2_puntacoordinata_(x0, y0, ritorno)
        If ritorno = 0 Then Exit Sub
        pre_2 = dp2_puntacoordinata_(x1, y1, ritorno)
        If ritorno = 0 Then Exit Sub
        ritorno = VarBan.VarieBanali.incrIndice_(num_lin, DP1004, "Linee.", 1, 0)
        If ritorno = 0 Then Exit Sub
        p_c1_lin(num_lin - 1) = pre_1
        p_c2_lin(num_lin - 1) = pre_2
        colo_lin(num_lin - 1) = colore
        tipo_lin(num_lin - 1) = tiplin
        pLiv_lin(num_lin - 1) = punliv
    End Sub
    Public Sub dp2_aggiungiCerchioArco(ByVal x0 As Double, ByVal y0 As Double, ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal colore As Integer, ByVal tiplin As Integer, ByVal punliv As Integer, ByRef ritorno As Integer)
        Dim pre_1 As Integer
        Dim pre_2 As Integer
        Dim pre_3 As Integer
        ' All three points must succeed before the circle/arc slot is taken.
        pre_1 = dp2_puntacoordinata_(x0, y0, ritorno)
        If ritorno = 0 Then Exit Sub
        pre_2 = dp2_puntacoordinata_(x1, y1, ritorno)
        If ritorno = 0 Then Exit Sub
        pre_3 = dp2_puntacoordinata_(x2, y2, ritorno)
        If ritorno = 0 Then Exit Sub
        ritorno = VarBan.VarieBanali.incrIndice_(num_CerAr, DP1005, "Cerchi/Archi.", 1, 0)
        If ritorno = 0 Then Exit Sub
        p_c1_CerAr(num_CerAr - 1) = pre_1
        p_c2_CerAr(num_CerAr - 1) = pre_2
        p_c3_CerAr(num_CerAr - 1) = pre_3
        colo_CerAr(num_CerAr - 1) = colore
        tipo_CerAr(num_CerAr - 1) = tiplin
        pLiv_CerAr(num_CerAr - 1) = punliv
    End Sub
    Public Sub dp2_aggiungitesto(ByVal x0 As Double, ByVal y0 As Double, ByVal punstl As Integer, ByVal inclin As Double, ByVal punliv As Integer, ByVal alline As Integer, ByVal testo As String, ByRef ritorno As Integer)
        Dim pre_1 As Integer
        pre_1 = dp2_puntacoordinata_(x0, y0, ritorno)
        If ritorno = 0 Then Exit Sub
        ritorno = VarBan.VarieBanali.incrIndice_(num_txt, DP1006, "Testi.", 1, 0)
        If ritorno = 0 Then Exit Sub
        p_coo_txt(num_txt - 1) = pre_1
        p_stl_txt(num_txt - 1) = punstl
        incli_txt(num_txt - 1) = inclin
        p_Liv_txt(num_txt - 1) = punliv
        allin_txt(num_txt - 1) = alline
        testo_txt(num_txt - 1) = testo
    End Sub
    Public Sub dp2_aggiungiquota(ByVal x0 As Double, ByVal y0 As Double, ByVal x1 As Double, ByVal y1 As Double, ByVal punstl As Integer, ByVal direzi As String, ByVal punliv As Integer, ByVal disquo As Double, ByRef ritorno As Integer, Optional ByVal posiztesti As Integer = 0, Optional ByVal xt As Double = 0, Optional ByVal yt As Double = 0, Optional ByVal testo As String = "Stringa_di_default")
        ' An empty text is stored as the same default string used when none is passed.
        If testo = "" Then testo = "Stringa_di_default"
        Dim pre_1 As Integer
        Dim pre_2 As Integer
        Dim pre_3 As Integer = -1
        pre_1 = dp2_puntacoordinata_(x0, y0, ritorno)
        If ritorno = 0 Then Exit Sub
        pre_2 = dp2_puntacoordinata_(x1, y1, ritorno)
        If ritorno = 0 Then Exit Sub
        ' Only posiztesti = 1 stores an explicit text point. Any other value stores -1, meaning no
        ' text point.
        If posiztesti = 1 Then
            pre_3 = dp2_puntacoordinata_(xt, yt, ritorno)
            If ritorno = 0 Then Exit Sub
        End If
        ritorno = VarBan.VarieBanali.incrIndice_(num_quo, DP1009, "Quote.", 1, 0)
        If ritorno = 0 Then Exit Sub
        p_c1_quo(num_quo - 1) = pre_1
        p_c2_quo(num_quo - 1) = pre_2
        p_c3_quo(num_quo - 1) = pre_3
        direz_quo(num_quo - 1) = direzi
        p_stl_quo(num_quo - 1) = punstl
        dista_quo(num_quo - 1) = disquo
        p_Liv_quo(num_quo - 1) = punliv
        testo_quo(num_quo - 1) = testo
    End Sub
    ''' <summary>
    ''' Returns the index of the first stored point within TOLLCOORLOC on both axes, and adds a new
    ''' point otherwise. Example: (10, 5) and (10.000005, 5) map to the same index. The search is
    ''' linear over all n_coor points.
    ''' </summary>
    Public Function dp2_puntacoordinata_(ByVal x0 As Double, ByVal y0 As Double, ByRef ritorno As Integer) As Integer
        Dim pc As Integer
        ' Set to success before the search, so a match found in the loop reports success without
        ' calling incrIndice_.
        ritorno = 1
        For pc = 0 To n_coor - 1
            If Math.Abs(x0 - x_coor(pc)) < TOLLCOORLOC And Math.Abs(y0 - y_coor(pc)) < TOLLCOORLOC Then dp2_puntacoordinata_ = pc : Exit Function
        Next pc
        Call dp2_aggiungicoordinata(x0, y0, ritorno)
        ' Only meaningful when ritorno is nonzero. After a failed add this index is not the
        ' requested point; with no points stored it is -1.
        dp2_puntacoordinata_ = n_coor - 1
        Exit Function
    End Function
    Public Sub dp2_aggiungicoordinata(ByVal x0 As Double, ByVal y0 As Double, ByRef ritorno As Integer)
        ritorno = VarBan.VarieBanali.incrIndice_(n_coor, DP1002, "GRB - coordinate", 1, 0)
        If ritorno = 0 Then Exit Sub
        x_coor(n_coor - 1) = x0
        y_coor(n_coor - 1) = y0
    End Sub
End Class
