Option Compare Text

Imports System.Drawing.Imaging
Imports MideVan

''' <summary>
''' Immagini dei risultati salvate su file (relazione ed elaborazioni in serie): grafico di una
''' traiettoria, mappa del versante con le isolinee di una grandezza, mappa delle zone d'arresto
''' dei massi di una zona di distacco. Colori e opzioni vengono dalle opzioni generali (ParGlo(0)).
''' Ogni funzione restituisce Falso, senza file valido, se mancano i risultati o il disegno fallisce.
''' </summary>
Friend Module ImmaginiGlob

    ''' <summary>Grafico della traiettoria itr (come l'immagine della traiettoria di DBRisultati).</summary>
    Friend Function img_salva_tra_(ByVal ri As DBRisultati, ByVal nf As String, ByVal itr As Integer,
                                   ByVal umcon As UMisConvenzioni, ByVal umsis As UMisSistema, ByVal lc As String,
                                   ByVal npx As Integer, ByVal imf As ImageFormat) As Boolean
        ' Returns False before drawing when there are no results or no trajectory data, so no file
        ' is written in that case.
        If ri.cm2_da Is Nothing OrElse ri.cm2_da.DatiTraiettorie Is Nothing Then Return False
        ' Valid indices run from 0 to NumeroTraiettorie - 1. For example, with 5 trajectories only
        ' itr values 0 to 4 are drawn.
        If itr < 0 OrElse itr >= ri.cm2_da.DatiTraiettorie.NumeroTraiettorie Then Return False
        Dim cd As New CadDisegno With {.ColoreSfondo = Color.White}
        ' The trajectory chart uses the Raggio quantity as its plot type. Language and units are
        ' passed through unchanged to the drawing routine.
        Dim opt As New GeoCadutaMassi3DDisegnoCad.OpzioniTraiettoria With {.TipoGrafico = GeoCadutaMassi3D.DatiMoto.Raggio,
                                                                          .CodiceLingua = lc, .UMConvenzioni = umcon, .UMSistema = umsis}
        Try
            GeoCadutaMassi3DDisegnoCad.DisegnaTraiettoria(ri.cm2_da, itr, cd, opt)
            ' The bitmap is rendered from the finished drawing at npx pixels and is disposed by
            ' Using once it has been saved in format imf.
            Using imm As Image = Cad.ImmagineBitmap(cd, npx)
                imm.Save(nf, imf)
            End Using
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' This overload uses the project's unit conventions (g_dp.UnitaMisura) and a newly constructed
    ''' UMisSistema.
    ''' </summary>
    Friend Function img_salva_tra_(ByVal ri As DBRisultati, ByVal nf As String, ByVal itr As Integer, ByVal lc As String,
                                   ByVal npx As Integer, ByVal imf As ImageFormat) As Boolean
        Return img_salva_tra_(ri, nf, itr, g_dp.UnitaMisura, New UMisSistema, lc, npx, imf)
    End Function

    ''' <summary>Mappa del versante con le isolinee della grandezza cl.</summary>
    Friend Function img_salva_is2_(ByVal db As DBGeoMassi, ByVal ri As DBRisultati, ByVal nf As String,
                                   ByVal cl As GeoCadutaMassi3DDisegnoCad.ClasseIsolinea,
                                   ByVal umcon As UMisConvenzioni, ByVal umsis As UMisSistema, ByVal lc As String,
                                   ByVal npx As Integer, ByVal imf As ImageFormat) As Boolean
        ' Contour maps need the results' triangle data, so the image is refused without it.
        If ri.cm2_da Is Nothing OrElse ri.cm2_da.DatiTriangoli Is Nothing Then Return False
        Dim opzi As New GeoCadutaMassi3DDisegnoCad.OpzioniIsolinee With {.TipoGrafico = cl, .UMConvenzioni = umcon, .UMSistema = umsis,
                                                                        .ColoreMin = g_dp.ParGlo(0).ParColor(25), .ColoreMax = g_dp.ParGlo(0).ParColor(26)}
        ' The base slope map is drawn by img_salva_mappa_, and this lambda adds the contours on
        ' top. Because the lambda runs inside that method's Try, its exceptions also end in False.
        Return img_salva_mappa_(db, ri, nf, umcon, umsis, npx, imf,
            Sub(cd As CadDisegno, rett As G2dRett)
                ' The Elevazione class takes its contours from the model's own vertices through
                ' img_isoipse_. Every other class is drawn from the computed results.
                If cl = GeoCadutaMassi3DDisegnoCad.ClasseIsolinea.Elevazione Then img_isoipse_(db, cd, opzi.ColoreMin, opzi.ColoreMax) Else GeoCadutaMassi3DDisegnoCad.DisegnaMappaIsolinee(ri.cm2_da, cd, rett, opzi)
            End Sub)
    End Function
    Friend Function img_salva_is2_(ByVal db As DBGeoMassi, ByVal ri As DBRisultati, ByVal nf As String,
                                   ByVal cl As GeoCadutaMassi3DDisegnoCad.ClasseIsolinea, ByVal lc As String,
                                   ByVal npx As Integer, ByVal imf As ImageFormat) As Boolean
        Return img_salva_is2_(db, ri, nf, cl, g_dp.UnitaMisura, New UMisSistema, lc, npx, imf)
    End Function

    ''' <summary>Isoipse del versante: dieci quote fra la minima e la massima dei vertici, colorate dalla più bassa (c0) alla più alta (c1).</summary>
    Private Sub img_isoipse_(ByVal db As DBGeoMassi, ByVal cd As CadDisegno, ByVal c0 As Color, ByVal c1 As Color)
        ' If there are no vertices, Min and Max throw on the empty range. That exception is caught
        ' by img_salva_mappa_, which then returns False.
        Dim zmin As Double = Enumerable.Range(0, db.ve2_nro).Min(Function(i) db.ve2_z(i))
        Dim zmax As Double = Enumerable.Range(0, db.ve2_nro).Max(Function(i) db.ve2_z(i))
        For il As Integer = 1 To 10
            ' The ten levels split the range into eleven equal steps, so zmin and zmax themselves
            ' are never traced. For example, with zmin=0 and zmax=1100 the levels are 100, 200, …
            ' 1000.
            Dim lz As Double = zmin + (zmax - zmin) * il / 11
            ' The colour fraction (il-1)/9 runs from 0 at the first level (pure c0) to 1 at the
            ' tenth (pure c1).
            Dim cl As Color = Col.ColoreMedio(c0, c1, CSng((il - 1) / 9))
            Dim etichetta As Boolean = False
            ' Triangles are stored as consecutive triples in ve2_ind, so ve2_nind \ 3 is the
            ' triangle count.
            For it As Integer = 0 To db.ve2_nind \ 3 - 1
                Dim pt As New List(Of G2dPunto)
                For k As Integer = 0 To 2
                    Dim i0 As Integer = db.ve2_ind(3 * it + k), i1 As Integer = db.ve2_ind(3 * it + (k + 1) Mod 3)
                    ' An edge is skipped when both ends lie on the same side of lz. The strict <
                    ' puts a vertex exactly at lz on the upper side, so the denominator in the
                    ' next line is never zero.
                    If (db.ve2_z(i0) < lz) = (db.ve2_z(i1) < lz) Then Continue For
                    ' This is the linear position of the crossing along the edge. For example,
                    ' z0=100, z1=300 and lz=150 give s=0.25.
                    Dim s As Double = (lz - db.ve2_z(i0)) / (db.ve2_z(i1) - db.ve2_z(i0))
                    pt.Add(New G2dPunto(db.ve2_x(i0) + s * (db.ve2_x(i1) - db.ve2_x(i0)), db.ve2_y(i0) + s * (db.ve2_y(i1) - db.ve2_y(i0))))
                Next
                ' Around a triangle the side changes an even number of times, so pt holds either 0
                ' or 2 points. A count of 0 means the level misses the triangle.
                If pt.Count <> 2 Then Continue For
                cd.AggiungiSegmento(pt(0), pt(1), "isoipsa", cl)
                ' Only the first segment of each level gets a label. Heights are stored in cm, so
                ' dividing by 100 shows metres.
                If Not etichetta Then cd.AggiungiTesto(pt(0), String.Format("{0:N2} [m]", lz / 100), 0, Nothing, "livello", cl) : etichetta = True
            Next
        Next
    End Sub

    ''' <summary>
    ''' Mappa del versante con le zone d'arresto (cz) dei soli massi partiti dalla zona di distacco iz:
    ''' isolinee della zonazione, punti d'arresto, punto medio di distacco e punto medio d'arresto.
    ''' </summary>
    Friend Function img_salva_zlo_(ByVal db As DBGeoMassi, ByVal ri As DBRisultati, ByVal iz As Integer, ByVal nf As String,
                                   ByVal cz As GeoCadutaMassi3DDisegnoCad.ClasseZonazione, ByVal lc As String,
                                   ByVal npx As Integer, ByVal imf As ImageFormat) As Boolean
        ' Trajectories are required here, while the triangle-based zonation underlay is optional
        ' (see the check inside the lambda).
        If ri.cm2_da Is Nothing OrElse ri.cm2_da.DatiTraiettorie Is Nothing Then Return False
        ' CType converts the zonation class to the isoline class by its underlying numeric value.
        Dim opzi As New GeoCadutaMassi3DDisegnoCad.OpzioniIsolinee With {.TipoGrafico = CType(cz, GeoCadutaMassi3DDisegnoCad.ClasseIsolinea),
                                                                        .ColoreMin = g_dp.ParGlo(0).ParColor(49), .ColoreMax = g_dp.ParGlo(0).ParColor(FO1001)}
        Return img_salva_mappa_(db, ri, nf, g_dp.UnitaMisura, New UMisSistema, npx, imf,
            Sub(cd As CadDisegno, rett As G2dRett)
                If ri.cm2_da.DatiTriangoli IsNot Nothing Then GeoCadutaMassi3DDisegnoCad.DisegnaMappaIsolinee(ri.cm2_da, cd, rett, opzi)
                Dim pd As New List(Of G2dPunto), pa As New List(Of G2dPunto)
                For i As Integer = 0 To ri.cm2_da.DatiTraiettorie.NumeroTraiettorie - 1
                    Dim tr As GeoCadutaMassi3D.DatiTraiettoria = ri.cm2_da.DatiTraiettorie.Traiettoria(i)
                    ' Trajectories with no events or no boulder are skipped, as are boulders whose
                    ' origin index differs from iz.
                    If tr.NumeroEventi = 0 OrElse tr.Masso Is Nothing OrElse tr.Masso.IndiceOrigine <> iz Then Continue For
                    ' The first event's point is taken as the release point.
                    pd.Add(New G2dPunto(tr.Evento(0).Punto.x, tr.Evento(0).Punto.y))
                    ' Arrest points are collected only for stops caused by zero velocity or by a
                    ' barrier. Other trajectories add only a release point, so pa can be shorter
                    ' than pd.
                    If tr.Arresto = GeoCadutaMassi3D.TipoArresto.VelocitaNulla OrElse tr.Arresto = GeoCadutaMassi3D.TipoArresto.Barriera Then
                        Dim pf As G3dPunto = tr.Evento(tr.NumeroEventi - 1).Punto
                        pa.Add(New G2dPunto(pf.x, pf.y))
                    End If
                Next
                ' Marker radius is 0.5% of the larger map side. For example, a 20000-unit-wide map
                ' gives r=100, and the mean markers get 300.
                Dim r As Double = 0.005 * Math.Max(rett.Base, rett.Altezza)
                If g_dp.ParGlo(0).ParBoolean(23) Then
                    For Each p As G2dPunto In pa
                        cd.AggiungiCerchio(p, r, "arresto", g_dp.ParGlo(0).ParColor(51))
                    Next
                End If
                ' The Count checks avoid calling Average on an empty list, which would throw.
                If g_dp.ParGlo(0).ParBoolean(21) AndAlso pd.Count > 0 Then
                    cd.AggiungiCerchio(New G2dPunto(pd.Average(Function(p) p.x), pd.Average(Function(p) p.y)), 3 * r, "distacco medio", g_dp.ParGlo(0).ParColor(47))
                End If
                If g_dp.ParGlo(0).ParBoolean(22) AndAlso pa.Count > 0 Then
                    cd.AggiungiCerchio(New G2dPunto(pa.Average(Function(p) p.x), pa.Average(Function(p) p.y)), 3 * r, "arresto medio", g_dp.ParGlo(0).ParColor(48))
                End If
            End Sub)
    End Function

    ''' <summary>Disegna la mappa del versante (terreni, isoipse, zone di distacco), vi aggiunge disegnaRis e salva l'immagine.</summary>
    Private Function img_salva_mappa_(ByVal db As DBGeoMassi, ByVal ri As DBRisultati, ByVal nf As String,
                                      ByVal umcon As UMisConvenzioni, ByVal umsis As UMisSistema,
                                      ByVal npx As Integer, ByVal imf As ImageFormat,
                                      ByVal disegnaRis As Action(Of CadDisegno, G2dRett)) As Boolean
        ' The map rectangle is the x/y extent from ve3_x_minmax and ve3_y_minmax. The results
        ' lambda receives this same rectangle to scale its markers.
        Dim minx, maxx, miny, maxy As Double
        db.ve3_x_minmax(minx, maxx) : db.ve3_y_minmax(miny, maxy)
        Dim rett As New G2dRett(minx, miny, maxx, maxy)
        Dim opzp As New GeoCadutaMassi3DDisegnoCad.OpzioniProfilo With {.UMConvenzioni = umcon, .UMSistema = umsis,
            .UsaColoriTerreno = g_dp.ParGlo(0).ParBoolean(11), .ColoreNeutro = g_dp.ParGlo(0).ParColor(29),
            .DisegnaIsoipse = g_dp.ParGlo(0).ParBoolean(16), .ColoreIsoipse = g_dp.ParGlo(0).ParColor(30),
            .DisegnaDisgaggio = g_dp.ParGlo(0).ParBoolean(12), .ColoreDisgaggio = g_dp.ParGlo(0).ParColor(33)}
        Dim cd As New CadDisegno With {.ColoreSfondo = Color.White}
        Try
            ' Profile, terrains and release points are built from the project database. The value
            ' 9.80665 * 100.0 is standard gravity expressed in cm/s², matching the model's
            ' centimetre coordinates.
            Dim dt As New GeoCadutaMassi3D.DatiProfilo : CalcoliGlob.ImpostaProfilo(db, dt)
            Dim dts As New List(Of GeoCadutaMassi3D.DatiTerreno) : CalcoliGlob.ImpostaTerreni(db, dts)
            Dim dtd As New List(Of GeoCadutaMassi3D.DatiPuntoDisgaggio) : CalcoliGlob.ImpostaPuntiDisgaggio(db, dtd, 9.80665 * 100.0)
            ' The slope is drawn first so that whatever disegnaRis adds is layered over it in the
            ' same drawing.
            GeoCadutaMassi3DDisegnoCad.DisegnaMappaVersante(dt, dts, dtd, ri.cm2_da, cd, rett, opzp)
            disegnaRis(cd, rett)
            Using imm As Image = Cad.ImmagineBitmap(cd, npx)
                imm.Save(nf, imf)
            End Using
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

End Module
