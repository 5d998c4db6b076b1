' Stores a plane cross-section made of closed contours whose sides are straight segments or
' circular arcs, and derives geometry from it. Callers fill the se2_ vertex tables and counts. The
' accessors Zve_, Yve_ and Rve_ wrap vertex indices around each contour, so side j runs from
' vertex j to vertex j+1 and the last side closes on vertex 0. The four limit scans cover every
' side and hand arc sides to limitiArcPerDuePunti; the extent, dimension and coorLim_ functions
' are built on them. vertice_interno uses seS_archi and the side radii to choose which helper
' computes an inset point at a corner.
Imports v2d.op_vett_piani_cond

Namespace daltedor
Class sezioni_database

    ''' <summary>
    ''' Tolerance below which a radius counts as zero, so the side is treated as a straight segment;
    ''' vertice_interno and the four limit scans use it.
    ''' </summary>
    Const NULLOLOC_geometria = 0.0000001

    '
    ' sezioni individuate da contorni poligonali con archi di cerchio
    Public se2_descr As String = "non_presente"
    ''' <summary>
    ''' dimen_ tests only RETTANGOLARE and CIRCOLARE, after trimming and upper-casing; any other
    ''' text takes the generic branch.
    ''' </summary>
    Public se2_tipo As String = "GENERICA"  '  RETTANGOLARE  CIRCOLARE  GENERICA
    ''' <summary>
    ''' Number of contours in use; the limit scans read contours 0 to se2_nroCon-1, so it must not
    ''' exceed MAXCONTORNI+1.
    ''' </summary>
    Public se2_nroCon As Integer
    Public se2_NroVer() As Integer
    ''' <summary>
    ''' Vertex tables indexed (contour, vertex); only the first se2_NroVer(contour) entries of each
    ''' row are read.
    ''' </summary>
    Public se2_Zver(,) As Double
    Public se2_Yver(,) As Double
    ''' <summary>
    ''' Radius of the side leaving each vertex, from vertex j to vertex j+1; a value within
    ''' NULLOLOC_geometria of zero makes that side straight, otherwise the value is handed to the
    ''' arc helpers as it stands.
    ''' </summary>
    Public se2_Rver(,) As Double
    '
    Public seC_zmin() As Double
    Public seC_ymin() As Double
    Public seC_zmax() As Double
    Public seC_ymax() As Double
    Public seC_zbar() As Double
    Public seC_ybar() As Double
    Public seC_Acls() As Double
    Public seC_pcls() As Double
    Public seC_jzgcls() As Double
    Public seC_jygcls() As Double
    Public seC_archi() As Integer
    Public seC_vuoto() As Integer
    '
    Public seS_zmin As Double
    Public seS_ymin As Double
    Public seS_zmax As Double
    Public seS_ymax As Double
    Public seS_zbar As Double
    Public seS_ybar As Double
    Public seS_Acls As Double
    Public seS_pcls As Double
    Public seS_jzgcls As Double
    Public seS_jygcls As Double
    Public seS_archi As Integer

    ''' <summary>
    ''' ReDim takes an upper bound, so the defaults give 11 contour rows of 101 vertices each
    ''' (indices 0 to 10 and 0 to 100).
    ''' </summary>
    Public Sub New(Optional ByVal MAXCONTORNI As Integer = 10, Optional ByVal MAXVERTICI As Integer = 100)
        ReDim se2_NroVer(MAXCONTORNI)
        ReDim se2_Zver(MAXCONTORNI, MAXVERTICI), se2_Yver(MAXCONTORNI, MAXVERTICI), se2_Rver(MAXCONTORNI, MAXVERTICI)

        ReDim seC_zmin(MAXCONTORNI), seC_ymin(MAXCONTORNI), seC_zmax(MAXCONTORNI), seC_ymax(MAXCONTORNI)
        ReDim seC_zbar(MAXCONTORNI), seC_ybar(MAXCONTORNI), seC_Acls(MAXCONTORNI), seC_pcls(MAXCONTORNI)
        ReDim seC_jzgcls(MAXCONTORNI), seC_jygcls(MAXCONTORNI), seC_archi(MAXCONTORNI), seC_vuoto(MAXCONTORNI)

    End Sub

    ''' <summary>
    ''' punDim 0 returns the z extent and any other value the y extent; CIRCOLARE always returns the
    ''' z extent, and the rectangular and generic branches give the same result. Each call rescans
    ''' the contours twice.
    ''' </summary>
    Public Function dimen_(ByVal punDim As Integer) As Double       ' 0 per y,   1 per z
        If UCase(Trim(se2_tipo)) = "RETTANGOLARE" Then  ' RETTANGOLARE  CIRCOLARE  GENERICA
            If punDim = 0 Then
                dimen_ = zing_()
            Else
                dimen_ = ying_()
            End If
        ElseIf UCase(Trim(se2_tipo)) = "CIRCOLARE" Then
            dimen_ = zing_()
        Else '     generica
            If punDim = 0 Then
                dimen_ = zing_()
            Else
                dimen_ = ying_()
            End If
        End If

    End Function

    Public Function lungh_lato_(ByVal puncon As Integer, ByVal punver As Integer) As Double

        ' Straight chord length between vertex punver and the next one, wrapping so the last
        ' vertex pairs with vertex 0; any arc on the side is ignored.
        lungh_lato_ = VarBan.VarieBanali.lunghezza_segmento_piano_(Zve_(puncon, punver), Yve_(puncon, punver),
                Zve_(puncon, punver + 1), Yve_(puncon, punver + 1))

    End Function

    ''' <summary>
    ''' Finds the point (zint, yint) at offset distanza inside the corner at vertex punver, using
    ''' the side entering it (from punver-1) and the side leaving it (to punver+1). Indices wrap, so
    ''' punver 0 takes the contour's last vertex as its predecessor.
    ''' </summary>
    Public Sub vertice_interno(ByVal puncon As Integer, ByVal punver As Integer, ByVal distanza As Double,
                               ByRef zint As Double, ByRef yint As Double, Optional ByRef ritorno As Integer = 1)
        Dim arch1, arch2 As Integer
        Dim r1, r2 As Double

        ' Only the arc-arc helper receives ritorno; every other path returns it as 1.
        ritorno = 1
        ' With no arcs in the section, no radius is read and both sides are handled as segments.
        If Me.seS_archi = 0 Then  ' tutti lati  
            arch1 = 0
            GoTo fineArch1Arch2
        End If
        '   ci sono archi
        '   controllo che il lato non sia troppo piccolo
        If lungh_lato_(puncon, punver - 1) < 2 * distanza Then
            r1 = 0
        Else
            r1 = Rve_(puncon, punver - 1)
        End If
        If lungh_lato_(puncon, punver) < 2 * distanza Then
            r2 = 0
        Else
            r2 = Rve_(puncon, punver)
        End If
        '
        If Math.Abs(r1) < NULLOLOC_geometria And Math.Abs(r2) < NULLOLOC_geometria Then    '  entrambi i lati normali
            arch1 = 0
        ElseIf Math.Abs(r1) < NULLOLOC_geometria And Math.Abs(r2) > NULLOLOC_geometria Then    ' lato y arco z
            arch1 = 1
        ElseIf Math.Abs(r1) > NULLOLOC_geometria And Math.Abs(r2) < NULLOLOC_geometria Then    ' lato z arco y
            arch1 = 2
        Else
            arch1 = 3
        End If
fineArch1Arch2:

        If arch1 = 0 Then
            Call sezioni_varie.se3_vertice_interno_segmento_segmento(Zve_(puncon, punver - 1), Yve_(puncon, punver - 1), Zve_(puncon, punver),
                  Yve_(puncon, punver), Zve_(puncon, punver + 1), Yve_(puncon, punver + 1), distanza,
                  zint, yint)
        ElseIf arch1 = 1 Then            ' lato y arco z
            Call sezioni_varie.se3_vertice_interno_segmento_arco(Zve_(puncon, punver - 1), Yve_(puncon, punver - 1), Zve_(puncon, punver),
                   Yve_(puncon, punver), Zve_(puncon, punver + 1), Yve_(puncon, punver + 1), r2, distanza,
                   zint, yint, 0)
        ElseIf arch1 = 2 Then            '   lato z arco y
            ' The segment-arc helper takes the arc as the second side, so the three vertices are
            ' passed in reverse order; the radius is negated to match the reversed direction, and
            ' the final flag is 1 instead of 0.
            r1 = -r1
            Call sezioni_varie.se3_vertice_interno_segmento_arco(Zve_(puncon, punver + 1), Yve_(puncon, punver + 1), Zve_(puncon, punver),
                  Yve_(puncon, punver), Zve_(puncon, punver - 1), Yve_(puncon, punver - 1), r1, distanza,
                  zint, yint, 1)
        Else                                '   arch1=3
            Call sezioni_varie.se3_vertice_interno_arco_arco(Zve_(puncon, punver - 1), Yve_(puncon, punver - 1), r1, Zve_(puncon, punver),
                                            Yve_(puncon, punver), Zve_(puncon, punver + 1), Yve_(puncon, punver + 1), r2, distanza,
                                            zint, yint, 0, ritorno)
        End If

    End Sub


    ''' <summary>
    ''' Index-wrapping readers: punver arrives ByVal, so PunVeRagionato adjusts a local copy and the
    ''' caller's index is unchanged.
    ''' </summary>
    Public Function Zve_(ByVal puncon As Integer, ByVal punver As Integer) As Double
        PunVeRagionato(puncon, punver)
        Zve_ = se2_Zver(puncon, punver)
    End Function
    Public Function Yve_(ByVal puncon As Integer, ByVal punver As Integer) As Double
        PunVeRagionato(puncon, punver)
        Yve_ = se2_Yver(puncon, punver)
    End Function
    Public Function Rve_(ByVal puncon As Integer, ByVal punver As Integer) As Double
        PunVeRagionato(puncon, punver)
        Rve_ = se2_Rver(puncon, punver)
    End Function

    ''' <summary>
    ''' Shifts an out-of-range vertex index by one contour length; with 4 vertices, 4 becomes 0 and
    ''' -1 becomes 3. Only a single shift is applied, so only indices from -n to 2n-1 land in range.
    ''' </summary>
    Public Sub PunVeRagionato(ByVal puncon As Integer, ByRef punver As Integer)
        If punver > se2_NroVer(puncon) - 1 Then  ' se puncon=0 non esiste un punver= se2_NroVer(0)
            punver = punver - se2_NroVer(puncon)
        ElseIf punver < 0 Then
            punver = punver + se2_NroVer(puncon)
        End If
    End Sub

    ''' <summary>
    ''' Lowest z of the section, starting from vertex (0,0); with se2_nroCon 0 that entry is
    ''' returned unchanged. A straight side contributes its start vertex, which covers every corner
    ''' of a closed contour. A curved side goes to limitiArcPerDuePunti with its chord ends, its
    ''' radius, the running minimum in the zmin slot and zeros in the other three, so its start
    ''' vertex is not compared here directly.
    ''' </summary>
    Public Function zmin_() As Double
        Dim jcon, jver As Integer

        zmin_ = se2_Zver(0, 0)
        For jcon = 0 To se2_nroCon - 1
            For jver = 0 To se2_NroVer(jcon) - 1
                '   RVER=0
                If Math.Abs(se2_Rver(jcon, jver)) < NULLOLOC_geometria Then
                    zmin_ = Math.Min(zmin_, se2_Zver(jcon, jver))
                    '
                Else   ' maneggio di archi    y1 z1   y2 z2   r
                    Call v2d.op_vett_piani_cond.limitiArcPerDuePunti(Zve_(jcon, jver), Yve_(jcon, jver), Zve_(jcon, jver + 1),
                        Yve_(jcon, jver + 1), se2_Rver(jcon, jver), zmin_, 0, 0, 0, 1)
                End If
            Next jver
        Next jcon

    End Function

    ''' <summary>
    ''' Same scan as zmin_ for the highest z, with the running value in the second (zmax) slot of
    ''' the arc helper.
    ''' </summary>
    Public Function zmax_() As Double
        Dim jcon, jver As Integer

        zmax_ = se2_Zver(0, 0)
        For jcon = 0 To se2_nroCon - 1
            For jver = 0 To se2_NroVer(jcon) - 1
                '   RVER=0
                If Math.Abs(se2_Rver(jcon, jver)) < NULLOLOC_geometria Then
                    zmax_ = Math.Max(zmax_, se2_Zver(jcon, jver))
                    '
                Else   ' maneggio di archi    y1 z1   y2 z2   r
                    Call v2d.op_vett_piani_cond.limitiArcPerDuePunti(Zve_(jcon, jver), Yve_(jcon, jver), Zve_(jcon, jver + 1),
                        Yve_(jcon, jver + 1), se2_Rver(jcon, jver), 0, zmax_, 0, 0, 1)
                End If
            Next jver
        Next jcon

    End Function

    ''' <summary>
    ''' Same scan for the lowest y, with the running value in the third slot of the helper.
    ''' </summary>
    Public Function ymin_() As Double
        Dim jcon, jver As Integer

        ymin_ = se2_Yver(0, 0)
        For jcon = 0 To se2_nroCon - 1
            For jver = 0 To se2_NroVer(jcon) - 1
                '   RVER=0
                If Math.Abs(se2_Rver(jcon, jver)) < NULLOLOC_geometria Then
                    ymin_ = Math.Min(ymin_, se2_Yver(jcon, jver))
                    '
                Else   ' maneggio di archi    y1 z1   y2 z2   r
                    Call v2d.op_vett_piani_cond.limitiArcPerDuePunti(Zve_(jcon, jver), Yve_(jcon, jver), Zve_(jcon, jver + 1),
                        Yve_(jcon, jver + 1), se2_Rver(jcon, jver), 0, 0, ymin_, 0, 1)
                End If
            Next jver
        Next jcon
    End Function

    ''' <summary>
    ''' Same scan for the highest y, with the running value in the fourth slot of the helper.
    ''' </summary>
    Public Function ymax_() As Double
        Dim jcon, jver As Integer

        ymax_ = se2_Yver(0, 0)
        For jcon = 0 To se2_nroCon - 1
            For jver = 0 To se2_NroVer(jcon) - 1
                '   RVER=0
                If Math.Abs(se2_Rver(jcon, jver)) < NULLOLOC_geometria Then
                    ymax_ = Math.Max(ymax_, se2_Yver(jcon, jver))
                    '
                Else   ' maneggio di archi    y1 z1   y2 z2   r
                    Call v2d.op_vett_piani_cond.limitiArcPerDuePunti(Zve_(jcon, jver), Yve_(jcon, jver), Zve_(jcon, jver + 1),
                        Yve_(jcon, jver + 1), se2_Rver(jcon, jver), 0, 0, 0, ymax_, 1)
                End If
            Next jver
        Next jcon
    End Function

    ''' <summary>
    ''' Y0_Z1 picks the axis (0 y, 1 z) and Min0_Max1 the bound (0 min, 1 max); any other
    ''' combination, such as (0, 2), falls through to zmax_.
    ''' </summary>
    Public Function coorLim_(ByVal Y0_Z1 As Integer, ByVal Min0_Max1 As Integer) As Double
        If Y0_Z1 = 0 And Min0_Max1 = 0 Then
            coorLim_ = ymin_()
        ElseIf Y0_Z1 = 0 And Min0_Max1 = 1 Then
            coorLim_ = ymax_()
        ElseIf Y0_Z1 = 1 And Min0_Max1 = 0 Then
            coorLim_ = zmin_()
        Else    ' Y0_Z1=1,Min0_Max1=1 
            coorLim_ = zmax_()
        End If
    End Function

    ''' <summary>
    ''' Extent along z; for example, z limits -20 and 30 give 50. Both limits are rescanned on each
    ''' call.
    ''' </summary>
    Public Function zing_() As Double
        zing_ = zmax_() - zmin_()
    End Function
    Public Function ying_() As Double
        ying_ = ymax_() - ymin_()
    End Function

End Class
End Namespace
