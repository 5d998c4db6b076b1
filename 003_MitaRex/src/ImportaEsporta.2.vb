Option Compare Text

Imports MideVan.GeoMassi
Imports MideVan

Partial Module ImportaEsporta

    ''' <summary>
    ''' Sezione 2D del modello per il programma di caduta massi 2D: profilo del versante, zone di
    ''' distacco, barriere e tipi di terreno. dapia: lungo la traccia del profilo 2D (se2_p2d);
    ''' altrimenti lungo la spezzata di selezione (se2_l2d, riga 0). Nothing se il profilo non taglia
    ''' il versante.
    ''' </summary>
    Friend Function EsportaSezione2d(ByVal db As DBGeoMassi, ByVal dapia As Boolean) As EstGeoMassiDatiSezione2D
        Dim sez As New EstGeoMassiDatiSezione2D
        If dapia Then
            Dim p0p As New G3dPunto(db.se2_p2d_x0, db.se2_p2d_y0, 0.0)
            Dim p1p As New G3dPunto(db.se2_p2d_x1, db.se2_p2d_y1, 0.0)
            Dim pori As G3dPunto
            sez.Profilo = CreaProfilo2D(db, p0p, p1p, pori)
            If sez.Profilo Is Nothing Then Return Nothing
            For izd As Integer = 0 To db.zd2_nro - 1
                Dim dz2 As EstGeoMassiDatiDisgaggio2D = CreaDisgaggio2D(db, izd, p0p, p1p, pori, 0.0)
                If dz2 IsNot Nothing Then sez.Disgaggi.Aggiungi(dz2)
            Next
            For ibr As Integer = 0 To db.ba2_nro - 1
                Dim br2 As EstGeoMassiDatiBarriera2D = CreaBarriera2D(db, ibr, p0p, p1p, pori, 0.0)
                If br2 IsNot Nothing Then sez.Barriere.Aggiungi(br2)
            Next
        Else
            Dim pi() As G3dPunto = PuntiSpezzata2D(db)
            If pi.Length < 2 Then Return Nothing
            Dim tpl As New List(Of Tuple(Of G2dPunto(), Integer(), G3dPunto))
            Dim xori As Double = 0.0
            For k As Integer = 0 To pi.Length - 2
                Dim t As Tuple(Of G2dPunto(), Integer(), G3dPunto) = CreaProfilo2DTratto(db, pi(k), pi(k + 1), xori)
                If t Is Nothing Then Return Nothing
                tpl.Add(t)
                xori += New G3dVettore(pi(k), pi(k + 1)).Modulo
            Next
            sez.Profilo = CreaProfilo2D(tpl)
            If sez.Profilo Is Nothing Then Return Nothing
            For izd As Integer = 0 To db.zd2_nro - 1
                Dim dz2 As EstGeoMassiDatiDisgaggio2D = CreaDisgaggio2D(db, izd, pi)
                If dz2 IsNot Nothing Then sez.Disgaggi.Aggiungi(dz2)
            Next
            For ibr As Integer = 0 To db.ba2_nro - 1
                Dim br2() As EstGeoMassiDatiBarriera2D = CreaBarriera2D(db, ibr, pi)
                If br2 Is Nothing Then Continue For
                For Each b As EstGeoMassiDatiBarriera2D In br2
                    sez.Barriere.Aggiungi(b)
                Next
            Next
        End If
        sez.TipiTerreno = New EstGeoMassiDatiTipiTerreno(db.te2_nro)
        For i As Integer = 0 To db.te2_nro - 1
            With sez.TipiTerreno(i)
                .Descrizione = db.te2_desc(i) : .Colore = db.te2_colr(i)
                .Rt = db.te2_rt(i) : .RtSdev = db.te2_rt_sdev(i)
                .Rn = db.te2_rn(i) : .RnSdev = db.te2_rn_sdev(i)
                .De = db.te2_de(i) : .DeSdev = db.te2_de_sdev(i)
                .Mu = db.te2_mu(i) : .MuSdev = db.te2_mu_sdev(i)
                .Sr = db.te2_sr(i)
            End With
        Next
        Return sez
    End Function

    ''' <summary>
    ''' Modello 2D del pendio per il disegno e l'analisi di stabilita' della sezione (vedi
    ''' EsportaSezione2d): un solo strato, dal profilo fino a un fondo piano posto sotto la quota
    ''' minima di un quinto del dislivello. Il modello del versante non ha parametri di resistenza del
    ''' terreno, per cui coesione, attrito e pesi dello strato restano a zero. specchia ribalta le x
    ''' (il pendio scende verso destra).
    ''' </summary>
    Friend Function CreaModelloPendio2D(ByVal db As DBGeoMassi, ByVal dapia As Boolean, ByVal specchia As Boolean) As GeoStabilitaPendioStrisce
        Dim sez As EstGeoMassiDatiSezione2D = EsportaSezione2d(db, dapia)
        If sez Is Nothing OrElse sez.Profilo.NumeroPunti < 2 Then Return Nothing
        Dim pts As New List(Of G2dPunto)
        Dim zmin As Double = Double.MaxValue, zmax As Double = Double.MinValue
        For i As Integer = 0 To sez.Profilo.NumeroPunti - 1
            Dim x As Double = sez.Profilo.Punto(i).VertX
            Dim z As Double = sez.Profilo.Punto(i).VertZ
            pts.Add(New G2dPunto(If(specchia, -x, x), z))
            zmin = Math.Min(zmin, z) : zmax = Math.Max(zmax, z)
        Next
        Dim zfon As Double = zmin - Math.Max((zmax - zmin) / 5, 1.0)
        pts.Add(New G2dPunto(pts(pts.Count - 1).x, zfon))
        pts.Add(New G2dPunto(pts(0).x, zfon))
        Dim pol As New G2dPoligono(pts)
        pol.Antiorario = True
        Dim mod2d As New GeoStabilitaPendioStrisce
        mod2d.AggiungiStrato(New GeoStabilitaPendioStrisce.DatiStrato With {.PoligonoStrato = pol})
        Return mod2d
    End Function

    ''' <summary>Vertici della spezzata di selezione (se2_l2d, riga 0) a quota 0.</summary>
    Private Function PuntiSpezzata2D(ByVal db As DBGeoMassi) As G3dPunto()
        Dim pi(db.se2_l2d_nve(0) - 1) As G3dPunto
        For i As Integer = 0 To db.se2_l2d_nve(0) - 1
            pi(i) = New G3dPunto(db.se2_l2d_xver(0, i), db.se2_l2d_yver(0, i), 0.0)
        Next
        Return pi
    End Function

    ''' <summary>
    ''' Profilo di un tratto p0p-p1p della spezzata (come CreaProfilo2D), con le ascisse a partire da xori.
    ''' </summary>
    Private Function CreaProfilo2DTratto(ByVal db As DBGeoMassi, ByVal p0p As G3dPunto, ByVal p1p As G3dPunto, ByVal xori As Double) As Tuple(Of G2dPunto(), Integer(), G3dPunto)
        Dim vnp As G3dVettore = New G3dVettore(p0p, p1p)
        If vnp.Modulo2 <= 0.000001 Then Return Nothing
        Dim vp As G3dVettore = vnp.Ruotato(1.5707963267948966, G3dVettore.VersoreKz)
        vp.Versore()
        Dim lstp0 As New SDaTVector(Of G3dPunto)(), lstp1 As New SDaTVector(Of G3dPunto)(), lstit As New SDaTVector(Of Integer)()
        For i = 0 To db.ve2_nind - 1 Step 3
            Dim pt1 As New G3dPunto(db.ve2_x(db.ve2_ind(i)), db.ve2_y(db.ve2_ind(i)), db.ve2_z(db.ve2_ind(i)))
            Dim pt2 As New G3dPunto(db.ve2_x(db.ve2_ind(i + 2)), db.ve2_y(db.ve2_ind(i + 2)), db.ve2_z(db.ve2_ind(i + 2)))
            Dim pt3 As New G3dPunto(db.ve2_x(db.ve2_ind(i + 1)), db.ve2_y(db.ve2_ind(i + 1)), db.ve2_z(db.ve2_ind(i + 1)))
            Dim p0 As G3dPunto, p1 As G3dPunto
            If CreaProfilo2DInterseca(pt1, pt2, pt3, p0p, vp, p0, p1) = 2 Then
                ' solo i tagli dentro il tratto
                Dim s0 As Double = vnp * (p0 - p0p), s1 As Double = vnp * (p1 - p0p), l2 As Double = vnp.Modulo2
                If Math.Max(s0, s1) < 0 OrElse Math.Min(s0, s1) > l2 Then Continue For
                If vnp * (p1 - p0) < 0 Then
                    Dim p As G3dPunto = p0 : p0 = p1 : p1 = p
                End If
                lstp0.Aggiungi(p0) : lstp1.Aggiungi(p1) : lstit.Aggiungi(i \ 3)
            End If
        Next
        Return CreaProfilo2DEsporta(db, p0p, p1p, lstp0, lstp1, lstit, xori)
    End Function

End Module
