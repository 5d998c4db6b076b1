' Holds pieces used to move geometry into and out of a shared DBGeoMassi. The module helpers turn
' shapefile point coordinates into internal units: each is scaled by coem, shifted by an origin
' that depends on db.gr2_orda, then multiplied by 100. The two STL reader subclasses fill the
' database's vertex and index arrays from the faces their base reader holds, once ConclusaLettura
' reports success. The Prx classes store their arguments at construction and pass them, together
' with the IMsgEsecuzione, to a database or module routine when Esegui is called, so that work can
' be run later.
Option Compare Text

Imports MideVan

Partial Friend Module ImportaEsportaGlob

#Region "Comune importa shp quando a coord. digitali"

    ''' <summary>
    ''' The coordinate is scaled by coem first and the origin subtracted after, so the origin is in
    ''' scaled units. For example, with origin DaASC, p.x = 1500, coem = 1 and gr2_asc_xlco = 1000,
    ''' the result is (1500 - 1000) * 100 = 50000. Any other origin gets no offset.
    ''' </summary>
    Private Function ImportaShpPuntoX(ByVal db As DBGeoMassi, ByVal p As G2dPunto, ByVal coem As Double) As Double
        If db.gr2_orda = OrigineDati.DaASC Then Return (p.x * coem - db.gr2_asc_xlco) * 100.0
        If db.gr2_orda = OrigineDati.DaXYZ Then Return (p.x * coem - db.gr2_xyz_xmin) * 100.0
        Return p.x * 100 * coem
    End Function
    Private Function ImportaShpPuntoY(ByVal db As DBGeoMassi, ByVal p As G2dPunto, ByVal coem As Double) As Double
        If db.gr2_orda = OrigineDati.DaASC Then Return (p.y * coem - db.gr2_asc_ylco) * 100.0
        If db.gr2_orda = OrigineDati.DaXYZ Then Return (p.y * coem - db.gr2_xyz_ymin) * 100.0
        Return p.y * 100 * coem
    End Function
    ''' <summary>
    ''' The 3D overloads follow the same rules as the 2D ones, so the two sets must be changed
    ''' together.
    ''' </summary>
    Private Function ImportaShpPuntoX(ByVal db As DBGeoMassi, ByVal p As G3dPunto, ByVal coem As Double) As Double
        If db.gr2_orda = OrigineDati.DaASC Then Return (p.x * coem - db.gr2_asc_xlco) * 100.0
        If db.gr2_orda = OrigineDati.DaXYZ Then Return (p.x * coem - db.gr2_xyz_xmin) * 100.0
        Return p.x * 100 * coem
    End Function
    Private Function ImportaShpPuntoY(ByVal db As DBGeoMassi, ByVal p As G3dPunto, ByVal coem As Double) As Double
        If db.gr2_orda = OrigineDati.DaASC Then Return (p.y * coem - db.gr2_asc_ylco) * 100.0
        If db.gr2_orda = OrigineDati.DaXYZ Then Return (p.y * coem - db.gr2_xyz_ymin) * 100.0
        Return p.y * 100 * coem
    End Function
    ''' <summary>
    ''' Z never gets an origin offset, whatever gr2_orda is, and db is not read here.
    ''' </summary>
    Private Function ImportaShpPuntoZ(ByVal db As DBGeoMassi, ByVal p As G3dPunto, ByVal coem As Double) As Double
        Return p.z * 100 * coem
    End Function

    ''' <summary>
    ''' A linear, case-insensitive search that returns the index of the first matching name, so with
    ''' duplicate names the earlier one wins. It returns -1 when the name is absent or the list is
    ''' empty.
    ''' </summary>
    Private Function ImportaShpTrovaCampo(ByVal nome As String, ByVal ncam As IList(Of String)) As Integer
        For i = 0 To ncam.Count - 1
            If String.Compare(nome, ncam(i), True) = 0 Then Return i
        Next
        Return -1
    End Function

#End Region

End Module

#Region "importatori e esportatori input iteratori"

''' <summary>
''' Loads the faces read by StlAscLettore into m_db when reading ends successfully.
''' </summary>
Friend NotInheritable Class DatiStlAsc : Inherits StlAscLettore

    Private m_db As DBGeoMassi

    Friend Sub New(ByVal db As DBGeoMassi)
        m_db = db
    End Sub

    Private Sub Triangola(ByVal coef As Double)
        ' The face count is capped so that three entries per face fit in the smaller of the two
        ' limits. For example, with limits of 30000 and 20000 there are 20000 \ 3 = 6666 faces,
        ' giving 19998 entries. Faces past that cap are not copied.
        Dim elem43f = Math.Min(Module1Glob.VE1001, Module1Glob.VE1002)
        Dim lunacc = Math.Min(elem43f \ 3, NumFace)

        ' Both counters restart at zero, so earlier content of the arrays is overwritten rather
        ' than appended to.
        m_db.ve2_nro = 0
        m_db.ve2_nind = 0

        ' Each face gets three new vertices and none are shared between faces. So ve2_nro and
        ' ve2_nind advance together, and each index starts equal to its own position.
        For i = 0 To lunacc - 1
            m_db.ve2_x(m_db.ve2_nro) = coef * Vert1X(i)
            m_db.ve2_y(m_db.ve2_nro) = coef * Vert1Y(i)
            m_db.ve2_z(m_db.ve2_nro) = coef * Vert1Z(i)
            m_db.ve2_ind(m_db.ve2_nind) = m_db.ve2_nro
            m_db.ve2_nro += 1
            m_db.ve2_nind += 1

            m_db.ve2_x(m_db.ve2_nro) = coef * Vert2X(i)
            m_db.ve2_y(m_db.ve2_nro) = coef * Vert2Y(i)
            m_db.ve2_z(m_db.ve2_nro) = coef * Vert2Z(i)
            m_db.ve2_ind(m_db.ve2_nind) = m_db.ve2_nro
            m_db.ve2_nro += 1
            m_db.ve2_nind += 1

            m_db.ve2_x(m_db.ve2_nro) = coef * Vert3X(i)
            m_db.ve2_y(m_db.ve2_nro) = coef * Vert3Y(i)
            m_db.ve2_z(m_db.ve2_nro) = coef * Vert3Z(i)
            m_db.ve2_ind(m_db.ve2_nind) = m_db.ve2_nro
            m_db.ve2_nro += 1
            m_db.ve2_nind += 1

            ' The normal is computed from the last three indices just written, which are this
            ' face's triangle.
            Dim normale = m_db.ve3_normale_(m_db.ve2_ind(m_db.ve2_nind - 3), _
                                            m_db.ve2_ind(m_db.ve2_nind - 2), _
                                            m_db.ve2_ind(m_db.ve2_nind - 1))

            ' A negative w swaps the first two indices of the triangle, which reverses its
            ' winding. The vertex coordinates themselves are left in place.
            If normale.w < 0 Then
                Dim itmp = m_db.ve2_ind(m_db.ve2_nind - 2)
                m_db.ve2_ind(m_db.ve2_nind - 2) = m_db.ve2_ind(m_db.ve2_nind - 3)
                m_db.ve2_ind(m_db.ve2_nind - 3) = itmp
            End If
        Next

        ' The loop includes VE1003 itself, so both arrays need at least VE1003 + 1 elements.
        For i = 0 To Module1Glob.VE1003
            m_db.ve2_iter(i) = 0
            m_db.ve2_ifor(i) = 0
        Next

        m_db.ve2_adi = 2
    End Sub

    ''' <summary>
    ''' When rl is False the database is left untouched, including gr2_orda. On success the origin
    ''' is marked as STL and the coordinates are scaled by 100, the same factor the ImportaShpPunto
    ''' helpers apply.
    ''' </summary>
    Protected Overrides Sub ConclusaLettura(ByVal rl As Boolean)
        If rl Then
            m_db.gr2_orda = OrigineDati.DaSTL
            Triangola(100)
        End If
    End Sub
End Class

''' <summary>
''' Same loading as DatiStlAsc but fed by StlBinLettore, so a change to either Triangola should be
''' mirrored in the other.
''' </summary>
Friend NotInheritable Class DatiStlBin : Inherits StlBinLettore

    Private m_db As DBGeoMassi

    Friend Sub New(ByVal db As DBGeoMassi)
        m_db = db
    End Sub

    Private Sub Triangola(ByVal coef As Double)
        Dim elem43f = Math.Min(Module1Glob.VE1001, Module1Glob.VE1002)
        ' Caps the face count the same way as the ASCII version, so the vertex and index arrays
        ' cannot be overrun.
        Dim lunacc = Math.Min(elem43f \ 3, NumFace)
        m_db.ve2_nro = 0
        m_db.ve2_nind = 0

        For i = 0 To lunacc - 1
            m_db.ve2_x(m_db.ve2_nro) = coef * Vert1X(i)
            m_db.ve2_y(m_db.ve2_nro) = coef * Vert1Y(i)
            m_db.ve2_z(m_db.ve2_nro) = coef * Vert1Z(i)
            m_db.ve2_ind(m_db.ve2_nind) = m_db.ve2_nro
            m_db.ve2_nro += 1
            m_db.ve2_nind += 1

            m_db.ve2_x(m_db.ve2_nro) = coef * Vert2X(i)
            m_db.ve2_y(m_db.ve2_nro) = coef * Vert2Y(i)
            m_db.ve2_z(m_db.ve2_nro) = coef * Vert2Z(i)
            m_db.ve2_ind(m_db.ve2_nind) = m_db.ve2_nro
            m_db.ve2_nro += 1
            m_db.ve2_nind += 1

            m_db.ve2_x(m_db.ve2_nro) = coef * Vert3X(i)
            m_db.ve2_y(m_db.ve2_nro) = coef * Vert3Y(i)
            m_db.ve2_z(m_db.ve2_nro) = coef * Vert3Z(i)
            m_db.ve2_ind(m_db.ve2_nind) = m_db.ve2_nro
            m_db.ve2_nro += 1
            m_db.ve2_nind += 1

            ' Uses the same winding check as the ASCII reader: the first two indices are swapped
            ' when w is negative.
            Dim normale = m_db.ve3_normale_(m_db.ve2_ind(m_db.ve2_nind - 3), _
                                            m_db.ve2_ind(m_db.ve2_nind - 2), _
                                            m_db.ve2_ind(m_db.ve2_nind - 1))

            If normale.w < 0 Then
                Dim itmp = m_db.ve2_ind(m_db.ve2_nind - 2)
                m_db.ve2_ind(m_db.ve2_nind - 2) = m_db.ve2_ind(m_db.ve2_nind - 3)
                m_db.ve2_ind(m_db.ve2_nind - 3) = itmp
            End If
        Next

        For i = 0 To Module1Glob.VE1003
            m_db.ve2_iter(i) = 0
            m_db.ve2_ifor(i) = 0
        Next

        m_db.ve2_adi = 2
    End Sub

    ''' <summary>
    ''' A failed read leaves m_db unchanged.
    ''' </summary>
    Protected Overrides Sub ConclusaLettura(ByVal rl As Boolean)
        If rl Then
            m_db.gr2_orda = OrigineDati.DaSTL
            Triangola(100)
        End If
    End Sub
End Class

#End Region

''' <summary>
''' Holds only the database and runs the removal of singular triangles when Esegui is called.
''' </summary>
Friend Class PrxEliminaTriangoliSingolari

    Private m_db As DBGeoMassi

    Friend Sub New(ByVal db As DBGeoMassi)
        m_db = db
    End Sub

    Friend Sub Esegui(ByVal ies As IMsgEsecuzione)
        m_db.db3_elimina_triangoli_singolari(ies)
    End Sub
End Class

''' <summary>
''' Keeps the four modelling options and passes them, in their constructor order, to
''' db3_modella_rilevati.
''' </summary>
Friend Class PrxModellarilevati

    Private m_db As DBGeoMassi
    Private m_usaimsril As Boolean
    Private m_usaimsfos As Boolean
    Private m_nim As Integer
    Private m_appter As Boolean

    Friend Sub New(ByVal db As DBGeoMassi, ByVal usaimsril As Boolean, ByVal usaimsfos As Boolean, _
                   ByVal nim As Integer, ByVal appter As Boolean)
        m_db = db
        m_usaimsril = usaimsril
        m_usaimsfos = usaimsfos
        m_nim = nim
        m_appter = appter
    End Sub

    ''' <summary>
    ''' The options are read at run time, not at construction.
    ''' </summary>
    Friend Sub Esegui(ByVal ies As IMsgEsecuzione)
        m_db.db3_modella_rilevati(m_usaimsril, m_usaimsfos, m_nim, m_appter, ies)
    End Sub
End Class

''' <summary>
''' Only ies.MsgAscoltatore is passed to the export routine, not the whole IMsgEsecuzione.
''' </summary>
Friend Class PrxEspShpMulti

    Private m_db As DBGeoMassi
    Private m_ri As DBRisultati
    Private m_nf As String

    Friend Sub New(ByVal db As DBGeoMassi, ByVal ri As DBRisultati, ByVal nf As String)
        m_db = db
        m_ri = ri
        m_nf = nf
    End Sub

    Friend Sub Esegui(ByVal ies As IMsgEsecuzione)
        ImportaEsportaGlob.EsportaDatiShpMulti(m_db, m_ri, m_nf, ies.MsgAscoltatore)
    End Sub
End Class

''' <summary>
''' Same pattern as PrxEspShpMulti, but without a DBRisultati.
''' </summary>
Friend Class PrxEspShpDatiMulti

    Private m_db As DBGeoMassi
    Private m_nf As String

    Friend Sub New(ByVal db As DBGeoMassi, ByVal nf As String)
        m_db = db
        m_nf = nf
    End Sub

    Friend Sub Esegui(ByVal ies As IMsgEsecuzione)
        EsportaDatiShpDatiMulti(m_db, m_nf, ies.MsgAscoltatore)
    End Sub
End Class

''' <summary>
''' The lists are kept by reference, so changes made to them before Esegui runs are seen by the
''' import.
''' </summary>
Friend Class PrxImpShpSelezioni

    Private m_db As DBGeoMassi
    Private m_p2d As IList(Of Tuple(Of G2dPolilinea, Object()))
    Private m_p3d As IList(Of Tuple(Of G3dPolilinea, Object()))
    Private m_ncam As IList(Of String)

    Friend Sub New(ByVal db As DBGeoMassi, ByVal p2d As IList(Of Tuple(Of G2dPolilinea, Object())), _
                   ByVal p3d As IList(Of Tuple(Of G3dPolilinea, Object())), _
                   ByVal ncam As IList(Of String))
        m_db = db
        m_p2d = p2d
        m_p3d = p3d
        m_ncam = ncam
    End Sub

    ''' <summary>
    ''' Passes the whole IMsgEsecuzione, unlike the export proxies, which pass only its listener.
    ''' </summary>
    Friend Sub Esegui(ByVal ies As IMsgEsecuzione)
        ImportaShpSelezioni(m_db, m_p2d, m_p3d, m_ncam, ies)
    End Sub
End Class

''' <summary>
''' Takes both point lists and polyline lists, each in 2D and 3D, plus the field names.
''' </summary>
Friend Class PrxImpShpDisgaggi

    Private m_db As DBGeoMassi
    Private m_c2d As IList(Of Tuple(Of G2dPunto, Object()))
    Private m_c3d As IList(Of Tuple(Of G3dPunto, Object()))
    Private m_p2d As IList(Of Tuple(Of G2dPolilinea, Object()))
    Private m_p3d As IList(Of Tuple(Of G3dPolilinea, Object()))
    Private m_ncam As IList(Of String)

    Friend Sub New(ByVal db As DBGeoMassi, ByVal c2d As IList(Of Tuple(Of G2dPunto, Object())), _
                   ByVal c3d As IList(Of Tuple(Of G3dPunto, Object())), _
                   ByVal p2d As IList(Of Tuple(Of G2dPolilinea, Object())), _
                   ByVal p3d As IList(Of Tuple(Of G3dPolilinea, Object())), _
                   ByVal ncam As IList(Of String))
        m_db = db
        m_c2d = c2d
        m_c3d = c3d
        m_p2d = p2d
        m_p3d = p3d
        m_ncam = ncam
    End Sub

    Friend Sub Esegui(ByVal ies As IMsgEsecuzione)
        ImportaShpDisgaggi(m_db, m_c2d, m_c3d, m_p2d, m_p3d, m_ncam, ies)
    End Sub
End Class

''' <summary>
''' Takes 2D and 3D polylines with their field names, the same shape of input as PrxImpShpSelezioni.
''' </summary>
Friend Class PrxImpShpBarriere

    Private m_db As DBGeoMassi
    Private m_p2d As IList(Of Tuple(Of G2dPolilinea, Object()))
    Private m_p3d As IList(Of Tuple(Of G3dPolilinea, Object()))
    Private m_ncam As IList(Of String)

    Friend Sub New(ByVal db As DBGeoMassi, ByVal p2d As IList(Of Tuple(Of G2dPolilinea, Object())), _
                   ByVal p3d As IList(Of Tuple(Of G3dPolilinea, Object())), _
                   ByVal ncam As IList(Of String))
        m_db = db
        m_p2d = p2d
        m_p3d = p3d
        m_ncam = ncam
    End Sub

    Friend Sub Esegui(ByVal ies As IMsgEsecuzione)
        ImportaShpBarriere(m_db, m_p2d, m_p3d, m_ncam, ies)
    End Sub
End Class

''' <summary>
''' Takes the same inputs as PrxImpShpBarriere but sends them to ImportaShpRilevati.
''' </summary>
Friend Class PrxImpShpRilevati

    Private m_db As DBGeoMassi
    Private m_p2d As IList(Of Tuple(Of G2dPolilinea, Object()))
    Private m_p3d As IList(Of Tuple(Of G3dPolilinea, Object()))
    Private m_ncam As IList(Of String)

    Friend Sub New(ByVal db As DBGeoMassi, ByVal p2d As IList(Of Tuple(Of G2dPolilinea, Object())), _
                   ByVal p3d As IList(Of Tuple(Of G3dPolilinea, Object())), _
                   ByVal ncam As IList(Of String))
        m_db = db
        m_p2d = p2d
        m_p3d = p3d
        m_ncam = ncam
    End Sub

    Friend Sub Esegui(ByVal ies As IMsgEsecuzione)
        ImportaShpRilevati(m_db, m_p2d, m_p3d, m_ncam, ies)
    End Sub
End Class
