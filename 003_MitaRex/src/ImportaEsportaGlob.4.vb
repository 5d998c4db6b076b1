' Exports per-trajectory and per-triangle result statistics as shapefile attribute rows, and
' imports shapefile geometry into lists supplied by the caller. On export, each Titolo routine
' declares columns on a ScriviShp. Its matching Valore routine returns an Object array whose order
' and count must mirror those columns, with stored values converted to the units in the headers.
' EsportaShpPunto scales and shifts coordinates. On import, ApriShp gets a path, optionally from a
' dialog, hands it to LeggiShp, and turns any exception into an error box in the user's language.
Option Compare Text

Imports System.Math
Imports System.IO
Imports Microsoft.Xna.Framework
Imports Microsoft.Xna.Framework.Graphics
Imports MideVan

Partial Module ImportaEsportaGlob

#Region "Esportazione Shape"

    ''' <summary>
    ''' Declares the 14 trajectory columns, and EsportaDatiShpMultiValoreCampiTraiettoria must
    ''' return its values in this same order. The Origin (32) and Cod (16) widths are the limits
    ''' that function truncates to. Column name prefixes come from the es2_shp_nc* settings in db.
    ''' </summary>
    Private Sub EsportaDatiShpMultiTitoloCampiTraiettoria(db As DBGeoMassi, sf As ScriviShp)
        sf.AggiungiCampoString("id", 10)
        sf.AggiungiCampoDouble(db.es2_shp_ncene & "max[kJ]", 14, 6)
        sf.AggiungiCampoDouble(db.es2_shp_ncvel & "max[m/s]", 14, 6)
        sf.AggiungiCampoDouble(db.es2_shp_ncvel & "stop[m/s]", 14, 6)
        sf.AggiungiCampoDouble(db.es2_shp_nctem & "tot[s]", 14, 6)
        sf.AggiungiCampoDouble(db.es2_shp_ncdia & "[m]", 14, 6)
        sf.AggiungiCampoDouble(db.es2_shp_ncmas & "[kg]", 14, 6)
        sf.AggiungiCampoString("Origin", 32)
        sf.AggiungiCampoString("Cod", 16)
        sf.AggiungiCampoDouble("x0[m]", 14, 6)
        sf.AggiungiCampoDouble("y0[m]", 14, 6)
        sf.AggiungiCampoDouble("z0[m]", 14, 6)
        sf.AggiungiCampoDouble(db.es2_shp_nclun & "xy[m]", 14, 6)
        sf.AggiungiCampoDouble(db.es2_shp_nclun & "z[m]", 14, 6)
    End Sub

    ''' <summary>
    ''' Returns one attribute row for trajectory itr: 14 values in the column order declared by
    ''' EsportaDatiShpMultiTitoloCampiTraiettoria. The trajectory must have at least one event,
    ''' since both the first event and the last one (nev - 1) are read.
    ''' </summary>
    Private Function EsportaDatiShpMultiValoreCampiTraiettoria(db As DBGeoMassi, dr As DBRisultati, itr As Integer, sf As ScriviShp) As Object()
        Dim nev As Integer
        Dim Lungh As Double, Lunghz As Double
        Dim Diam As Double, Masso As Double
        Dim desc As String, cod As String, idesc As Integer
        Dim ckey As String
        Dim ene As Double, vel As Double, vels As Double, tmp As Double

        nev = dr.cm2_da.DatiTraiettorie.Traiettoria(itr).NumeroEventi
        ' Ids are 1-based, so itr = 0 gives "tr1"; the triangle export uses the same scheme.
        ckey = String.Format("tr{0}", itr + 1)
        ' Stored energy is divided by 1000 to match the kJ header, so 2500 becomes 2.5.
        ene = dr.cm2_da.TraiettoriaEmax(itr) / 1000.0
        ' Speeds, like the lengths and diameter below, are divided by 100 to match the m/s or m
        ' headers, so 1250 becomes 12.5.
        vel = dr.cm2_da.TraiettoriaVmax(itr) / 100.0
        ' The stop speed is the magnitude of Velocita0 at the last event.
        vels = dr.cm2_da.DatiTraiettorie.Traiettoria(itr).Evento(nev - 1).Velocita0.Modulo / 100.0
        tmp = dr.cm2_da.TraiettoriaTmax(itr)
        Diam = dr.cm2_da.DatiTraiettorie.Traiettoria(itr).Masso.Diametro / 100.0
        Masso = dr.cm2_da.DatiTraiettorie.Traiettoria(itr).Masso.Massa
        ' Origin and Cod stay "-" unless the origin type is vertice or puntuale and its index lies
        ' inside the zd2 tables.
        desc = "-"
        cod = "-"
        If dr.cm2_da.DatiTraiettorie.Traiettoria(itr).Masso.Origine = GeoCadutaMassi3D.TipoOrigine.vertice _
            OrElse dr.cm2_da.DatiTraiettorie.Traiettoria(itr).Masso.Origine = GeoCadutaMassi3D.TipoOrigine.puntuale Then
            idesc = dr.cm2_da.DatiTraiettorie.Traiettoria(itr).Masso.IndiceOrigine
            ' The check against zd2_nro guards the zd2_desc and zd2_cod lookups; an out-of-range
            ' index leaves the "-" placeholders.
            If idesc >= 0 AndAlso idesc < db.zd2_nro Then
                desc = db.zd2_desc(idesc)
                cod = db.zd2_cod(idesc)
            End If
            ' Truncation keeps the text within the 32- and 16-character widths declared for the
            ' Origin and Cod columns.
            If desc.Length > 32 Then
                desc = desc.Substring(0, 32)
            End If
            If cod.Length > 16 Then
                cod = cod.Substring(0, 16)
            End If
        End If

        With dr.cm2_da.DatiTraiettorie.Traiettoria(itr)
            Dim pp As G3dPunto, pu As G3dPunto
            ' The first event gives the x0, y0, z0 columns, and the first and last events together
            ' give the net displacement.
            pp = .Evento(0).Punto
            pu = .Evento(nev - 1).Punto
            ' Horizontal distance from the first event to the last: a start at (0,0) and an end at
            ' (300,400) give 500 / 100 = 5.
            Lungh = Sqrt((pu.x - pp.x) * (pu.x - pp.x) + (pu.y - pp.y) * (pu.y - pp.y)) / 100.0
            ' Signed vertical change, negative when the last event lies below the first.
            Lunghz = (pu.z - pp.z) / 100.0
            Return {ckey, ene, vel, vels, tmp, Diam, Masso, desc, cod, pp.x / 100.0, pp.y / 100.0, pp.z / 100.0,
                Lungh, Lunghz}
        End With

    End Function

    ''' <summary>
    ''' Declares 17 triangle columns: id; then min, max, avg and 095 for energy, speed and the ncasp
    ''' quantity; then two integer counts and two percentages.
    ''' EsportaDatiShpMultiValoreCampiTriangolo fills them in this order.
    ''' </summary>
    Private Sub EsportaDatiShpMultiTitoloCampiTriangolo(db As DBGeoMassi, sf As ScriviShp)
        sf.AggiungiCampoString("id", 10)
        sf.AggiungiCampoDouble(db.es2_shp_ncene & "min[kJ]", 14, 6)
        sf.AggiungiCampoDouble(db.es2_shp_ncene & "max[kJ]", 14, 6)
        sf.AggiungiCampoDouble(db.es2_shp_ncene & "avg[kJ]", 14, 6)
        sf.AggiungiCampoDouble(db.es2_shp_ncene & "095[kJ]", 14, 6)
        sf.AggiungiCampoDouble(db.es2_shp_ncvel & "min[m/s]", 14, 6)
        sf.AggiungiCampoDouble(db.es2_shp_ncvel & "max[m/s]", 14, 6)
        sf.AggiungiCampoDouble(db.es2_shp_ncvel & "avg[m/s]", 14, 6)
        sf.AggiungiCampoDouble(db.es2_shp_ncvel & "095[m/s]", 14, 6)
        sf.AggiungiCampoDouble(db.es2_shp_ncasp & "min[m]", 14, 6)
        sf.AggiungiCampoDouble(db.es2_shp_ncasp & "max[m]", 14, 6)
        sf.AggiungiCampoDouble(db.es2_shp_ncasp & "avg[m]", 14, 6)
        sf.AggiungiCampoDouble(db.es2_shp_ncasp & "095[m]", 14, 6)
        sf.AggiungiCampoInteger(db.es2_shp_ncnmt, 10)
        sf.AggiungiCampoInteger(db.es2_shp_ncnmf, 10)
        sf.AggiungiCampoDouble(db.es2_shp_ncpmf & "_r[%]", 14, 6)
        sf.AggiungiCampoDouble(db.es2_shp_ncpmf & "_d[%]", 14, 6)
    End Sub

    ''' <summary>
    ''' Returns one row for triangle itri. Minimum, maximum and mean come from each statistic's
    ''' IndiciPosizione, while the 095 columns are read from the separate TrStatEtr95, TrStatVel95
    ''' and TrStatHpr95 values.
    ''' </summary>
    Private Function EsportaDatiShpMultiValoreCampiTriangolo(db As DBGeoMassi, dr As DBRisultati, itri As Integer, sf As ScriviShp) As Object()
        Dim key As String, nmt As Integer, nmf As Integer
        Dim TrSE As Double, TrSE95 As Double

        key = String.Format("tr{0}", itri + 1)
        ' NumTr and NumFe fill the two integer columns, and ZlPcR and ZlPcD fill the _r and _d
        ' percentage columns, in that order.
        nmt = dr.cm2_da.DatiTriangoli.TriangoloProfilo(itri).NumTr
        nmf = dr.cm2_da.DatiTriangoli.TriangoloProfilo(itri).NumFe
        TrSE = dr.cm2_da.DatiTriangoli.TriangoloProfilo(itri).ZlPcR
        TrSE95 = dr.cm2_da.DatiTriangoli.TriangoloProfilo(itri).ZlPcD
        With dr.cm2_da.DatiTriangoli.TriangoloProfilo(itri).TrStatEtr
            Dim enemin As Double, enemax As Double, eneavg As Double, ene95M As Double
            ' Energy statistics are divided by 1000 for the kJ headers, as in the trajectory
            ' export.
            enemin = .IndiciPosizione.Minimo / 1000.0
            enemax = .IndiciPosizione.Massimo / 1000.0
            eneavg = .IndiciPosizione.MediaAritmetica / 1000.0
            ene95M = dr.cm2_da.DatiTriangoli.TriangoloProfilo(itri).TrStatEtr95 / 1000.0
            With dr.cm2_da.DatiTriangoli.TriangoloProfilo(itri).TrStatVel
                Dim velmin As Double, velmax As Double, velavg As Double, vel95M As Double
                ' Speed statistics are divided by 100 for the m/s headers.
                velmin = .IndiciPosizione.Minimo / 100.0
                velmax = .IndiciPosizione.Massimo / 100.0
                velavg = .IndiciPosizione.MediaAritmetica / 100.0
                vel95M = dr.cm2_da.DatiTriangoli.TriangoloProfilo(itri).TrStatVel95 / 100.0
                With dr.cm2_da.DatiTriangoli.TriangoloProfilo(itri).TrStatHpr
                    Dim alpmin As Double, alpmax As Double, alpavg As Double, alp95M As Double
                    ' TrStatHpr values fill the ncasp columns in metres, also divided by 100.
                    alpmin = .IndiciPosizione.Minimo / 100.0
                    alpmax = .IndiciPosizione.Massimo / 100.0
                    alpavg = .IndiciPosizione.MediaAritmetica / 100.0
                    alp95M = dr.cm2_da.DatiTriangoli.TriangoloProfilo(itri).TrStatHpr95 / 100.0
                    Return {key, enemin, enemax, eneavg, ene95M, velmin, velmax, velavg, vel95M, alpmin, alpmax, alpavg,
                        alp95M, nmt, nmf, TrSE, TrSE95}
                End With
            End With
        End With
    End Function

    ''' <summary>
    ''' Multiplies each coordinate by 0.01. Depending on gr2_orda, x and y are then shifted by
    ''' gr2_asc_xlco/gr2_asc_ylco or by gr2_xyz_xmin/gr2_xyz_ymin. Other gr2_orda values get no
    ''' shift, and z is never shifted. For example, px = 12345 with DaASC and gr2_asc_xlco = 1000
    ''' gives x = 1123.45.
    ''' </summary>
    Private Function EsportaShpPunto(db As DBGeoMassi, px As Double, py As Double, pz As Double) As G3dPunto
        Dim gl As G3dPunto
        gl = New G3dPunto(0.01 * px, 0.01 * py, 0.01 * pz)
        If db.gr2_orda = Module1Glob.OrigineDati.DaASC Then
            gl.Somma(db.gr2_asc_xlco, db.gr2_asc_ylco, 0)
        ElseIf db.gr2_orda = Module1Glob.OrigineDati.DaXYZ Then
            gl.Somma(db.gr2_xyz_xmin, db.gr2_xyz_ymin, 0)
        End If
        Return gl
    End Function

#End Region

#Region "Importazione Shape"

    ''' <summary>
    ''' Dialog overload: lets ImpostaApriFile choose a .shp file and returns False when it does not
    ''' succeed. Otherwise it joins the returned folder and name and reads through the path
    ''' overload.
    ''' </summary>
    Friend Function ApriShp(dlgop As System.Windows.Forms.OpenFileDialog, esf As Module1Glob.ElementiShapefile, carcam As Boolean, _
                            c2d As List(Of Tuple(Of G2dPunto, Object())), _
                            c3d As List(Of Tuple(Of G3dPunto, Object())), _
                            p2d As List(Of Tuple(Of G2dPolilinea, Object())), _
                            p3d As List(Of Tuple(Of G3dPolilinea, Object())), _
                            ByRef nomi As String()) _
                            As Boolean

        Dim nf As String, df As String
        ' Both are initialised before ImpostaApriFile fills in the file name and folder.
        nf = ""
        df = ""
        If ImpostaApriFile(dlgop, "shp", nf, df) = False Then Return False
        Dim nc As String

        nc = Path.Combine(df, nf)
        Return ApriShp(nc, esf, carcam, c2d, c3d, p2d, p3d, nomi)

    End Function

    ''' <summary>
    ''' Path overload: returns True on success. Any exception from reading is shown in a message box
    ''' and becomes False; items appended to the lists before the failure stay there.
    ''' </summary>
    Friend Function ApriShp(nf As String, esf As Module1Glob.ElementiShapefile, carcam As Boolean, _
                            c2d As List(Of Tuple(Of G2dPunto, Object())), _
                            c3d As List(Of Tuple(Of G3dPunto, Object())), _
                            p2d As List(Of Tuple(Of G2dPolilinea, Object())), _
                            p3d As List(Of Tuple(Of G3dPolilinea, Object())), _
                            ByRef nomi As String()) As Boolean

        Try
            LeggiShp(nf, esf, carcam, c2d, c3d, p2d, p3d, nomi)
        Catch ex As Exception
            ' English text is used when CodiceLingua equals "en" ignoring case; any other language
            ' gets the Italian message.
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Can not open or read file " & nf & "." & Environment.NewLine & ex.Message, _
                    g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Impossibile aprire o leggere il file " & nf & "." & Environment.NewLine & ex.Message, _
                    g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Reads the file with MideVan.LeggiShp and appends to each list that is not Nothing, choosing
    ''' geometry kinds by the bit flags in esf; several flags can be combined. Lists are appended
    ''' to, never cleared. nomi receives the field names even when no list is filled.
    ''' </summary>
    Friend Sub LeggiShp(nf As String, esf As Module1Glob.ElementiShapefile, carcam As Boolean, _
                            c2d As List(Of Tuple(Of G2dPunto, Object())), _
                            c3d As List(Of Tuple(Of G3dPunto, Object())), _
                            p2d As List(Of Tuple(Of G2dPolilinea, Object())), _
                            p3d As List(Of Tuple(Of G3dPolilinea, Object())), _
                            ByRef nomi As String())
        Dim lsf As MideVan.LeggiShp

        lsf = New MideVan.LeggiShp()
        ' carcam is passed as both option arguments of Leggi.
        lsf.Leggi(nf, carcam, carcam)
        nomi = lsf.RecuperaNomiCampi()
        If c2d IsNot Nothing Then
            If (esf And Module1Glob.ElementiShapefile.Punto2) = Module1Glob.ElementiShapefile.Punto2 Then
                c2d.AddRange(lsf.RecuperaPoint())
            End If
            If (esf And Module1Glob.ElementiShapefile.MultiPunto2) = Module1Glob.ElementiShapefile.MultiPunto2 Then
                Dim mg2d() As Tuple(Of G2dPunto(), Object())
                mg2d = lsf.RecuperaMultiPoint()
                ' Multipoint records are flattened: a record with 3 points adds 3 entries to c2d,
                ' each pairing one point with that record's shared attribute array.
                For i As Integer = 0 To mg2d.Length - 1
                    For j As Integer = 0 To mg2d(i).Item1.Length - 1
                        c2d.Add(Tuple.Create(mg2d(i).Item1(j), mg2d(i).Item2))
                    Next
                Next
            End If
        End If
        If c3d IsNot Nothing Then
            If (esf And Module1Glob.ElementiShapefile.Punto3) = Module1Glob.ElementiShapefile.Punto3 Then
                c3d.AddRange(lsf.RecuperaPointZ())
            End If
            If (esf And Module1Glob.ElementiShapefile.MultiPunto3) = Module1Glob.ElementiShapefile.MultiPunto3 Then
                Dim mg3d() As Tuple(Of G3dPunto(), Object())
                mg3d = lsf.RecuperaMultiPointZ()
                ' Z multipoints are flattened into c3d the same way.
                For i As Integer = 0 To mg3d.Length - 1
                    For j As Integer = 0 To mg3d(i).Item1.Length - 1
                        c3d.Add(Tuple.Create(mg3d(i).Item1(j), mg3d(i).Item2))
                    Next
                Next
            End If
        End If
        If p2d IsNot Nothing Then
            If (esf And Module1Glob.ElementiShapefile.Polilinea2) = Module1Glob.ElementiShapefile.Polilinea2 Then
                ' Polylines and polygons share p2d, so the list alone does not show which kind an
                ' entry came from.
                p2d.AddRange(lsf.RecuperaPolyLine())
            End If
            If (esf And Module1Glob.ElementiShapefile.Poligono2) = Module1Glob.ElementiShapefile.Poligono2 Then
                p2d.AddRange(lsf.RecuperaPolygon())
            End If
        End If

        If p3d IsNot Nothing Then
            If (esf And Module1Glob.ElementiShapefile.Polilinea3) = Module1Glob.ElementiShapefile.Polilinea3 Then
                ' Likewise, Z polylines and Z polygons share p3d.
                p3d.AddRange(lsf.RecuperaPolyLineZ())
            End If
            If (esf And Module1Glob.ElementiShapefile.Poligono3) = Module1Glob.ElementiShapefile.Poligono3 Then
                p3d.AddRange(lsf.RecuperaPolygonZ())
            End If
        End If

    End Sub

#End Region

End Module
