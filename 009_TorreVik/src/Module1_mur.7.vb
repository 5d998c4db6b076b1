' Computes and edits the geometry of cross sections held in shared se2_ arrays indexed by section,
' contour and vertex. se3_sezione_limiti closes every contour by copying its first two vertices
' past the end. It then finds which contour lies inside which and reverses contours so outer ones
' carry positive signed area and holes negative. Finally it sums area, perimeter, first and second
' moments edge by edge through se3_inerzie_segmento, replacing arcs with chords, into per-contour
' and whole-section totals. The remaining routines add, copy, compare and delete sections,
' contours and vertices by shifting array slots, and read top and bottom ordinates by shape type;
' derived values are computed only by se3_sezione_limiti.
Option Explicit On

Imports MideVan
Imports MideVan.Gen
Imports MideVan03.FunzioniBanali
Imports TorreVik.Module1_mur
Partial Module Module1_mur

#Region "SEZIONI -db_mur-SEZIONI"

    ' Data structure for input section

    ' Preprocessing data for each section

    Friend Sub se3_sezione_limiti(punsez As Integer, Optional opzioni As String = "", Optional ByRef msgout As String = "", Optional ByRef ritorno As Integer = 0)
        ' Fills the derived arrays of section punsez. ritorno stays 1 unless nesting is deeper
        ' than one level, which sets 0 and leaves early. msgout collects flags such as
        ' "|areanulla=1|" for every problem met, and warning dialogs appear only when nsegn stays
        ' 0.
        Dim zc, yc As Double 'coordinate centro 
        Dim npun As Integer 'numero di punti
        Dim th, th1, th2, th3, thv As Double
        ' One signed area per contour, for contour indices 0 to 20.
        Dim sgnarea(0 To 20) As Double
        Dim cont, ver, i1 As Integer
        Dim jz, jy, ayg, axg As Double
        Dim jz1, jy1, ayg1, axg1 As Double
        Dim pa As String
        Dim zv1, yv1, zv2, yv2 As Double
        pa = ""
        msgout = "" : Dim nsegn As Integer = 0
        ritorno = 1

        'errori non segnalati
        If opzioni <> "" Then
            ' The text after "noerrori=" goes through CInt; any nonzero value silences the MsgBox
            ' calls while the msgout flags are still appended.
            If EstraiStringaDaTesto(opzioni, "noerrori=", pa, "=") Then
                nsegn = CInt(pa)
            End If
        End If

        'adeguamento contorni
        For cont = 0 To se2_ncon(punsez) - 1
            ' -1 means no enclosing contour; parents are rebuilt from scratch on every call.
            se2_padre(punsez, cont) = -1
            ' Vertex 0 is copied to index nver and vertex 1 to nver+1, so loops reading ver+1
            ' close the polygon on the last edge without wrap-around arithmetic.
            se3_copia_vertice(punsez, cont, 0, se2_nver(punsez, cont))
            se3_copia_vertice(punsez, cont, 1, se2_nver(punsez, cont) + 1)
        Next

        'calcolo area con segno
        For cont = 0 To se2_ncon(punsez) - 1
            sgnarea(cont) = 0

            ' Trapezoid sum of dz times mean y per edge. Example: square (0,0),(1,0),(1,1),(0,1)
            ' gives 0+0+(-1)(1)+0 = -1, so as an outer contour it would be reversed below.
            For ver = 0 To se2_nver(punsez, cont) - 1
                sgnarea(cont) += (se2_zver(punsez, cont, ver + 1) - se2_zver(punsez, cont, ver)) * (se2_yver(punsez, cont, ver) + se2_yver(punsez, cont, ver + 1)) / 2
            Next
        Next

        'contorni e sottosezioni aventi padre
        Dim xx(0 To 50), yy(0 To 50) As Double
        ' The vertex copies in xx and yy start at index 1, and index 0 is left unused; the arrays
        ' hold up to 50 vertices.
        Dim ixx As Integer

        For cont = 0 To se2_ncon(punsez) - 1
            For i1 = 0 To se2_nver(punsez, cont) - 1
                xx(i1 + 1) = se2_zver(punsez, cont, i1)
                yy(i1 + 1) = se2_yver(punsez, cont, i1)
            Next

            For cont1 = 0 To se2_ncon(punsez) - 1
                ' A contour is never tested against itself or against the contour already recorded
                ' as its own parent.
                If Not (cont = cont1) And Not (se2_padre(punsez, cont) = cont1) Then
                    Dim puntodentro As Integer = 0
                    Dim puntofuori As Integer = 0

                    For ver = 0 To se2_nver(punsez, cont1) - 1
                        ' Only the vertices of cont1 are tested; a RegionMember_ result of 0 or 2
                        ' counts as inside and any other value as outside.
                        ixx = VarieFunzioni.RegionMember_(se2_zver(punsez, cont1, ver), se2_yver(punsez, cont1, ver), se2_nver(punsez, cont), xx, yy)
                        If ixx = 0 Or ixx = 2 Then
                            puntodentro = 1
                        Else
                            puntofuori = 1
                        End If
                    Next
                    ' Vertices on both sides report an intersection, but processing goes on and
                    ' cont1 gets no parent from cont.
                    If puntofuori = 1 And puntodentro = 1 Then
                        msgout = msgout + "|contorniintersecati=1|"
                        If nsegn = 0 Then
                            MsgBox("Contorni intersecati: contorni " + Str(cont + 1) + " e" + Str(cont1 + 1) + " .", MsgBoxStyle.Exclamation, g_dp.TitoloProg)
                        End If
                    End If
                    ' With every vertex inside, cont1 takes cont as parent; if it already has one,
                    ' the smaller absolute area wins, giving the innermost enclosure. Example:
                    ' inside contours of area 400 and 100, the 100 one is kept.
                    If puntofuori = 0 Then
                        If se2_padre(punsez, cont1) = -1 Then
                            se2_padre(punsez, cont1) = cont
                        Else
                            If Math.Abs(sgnarea(cont)) < Math.Abs(sgnarea(se2_padre(punsez, cont1))) Then
                                se2_padre(punsez, cont1) = cont
                            End If
                        End If
                    End If
                End If
            Next
        Next

        Dim nvv As Integer = 0
        ' Holes (with a parent) must end with negative signed area and top-level contours with
        ' positive; nvv records whether any contour was reversed.
        For cont = 0 To se2_ncon(punsez) - 1
            'caso a 
            If se2_padre(punsez, cont) >= 0 Then
                ' A parent that itself has a parent means three levels. The routine exits with
                ' ritorno 0 before any totals are computed, though contours checked earlier in
                ' this loop may already be reversed.
                If se2_padre(punsez, se2_padre(punsez, cont)) <> -1 Then
                    ritorno = 0
                    msgout = msgout + "|troppicontorniannidati=1|"
                    If nsegn = 0 Then
                        MsgBox("Troppi contorni annidati: contorno " + Str(cont + 1) + " .", MsgBoxStyle.Exclamation, g_dp.TitoloProg)
                    End If
                    Exit Sub
                Else
                    If sgnarea(cont) > 0 Then
                        se3_contornocambiosensodirotazione(punsez, cont)
                        sgnarea(cont) = -sgnarea(cont)
                        nvv = 1
                    End If
                End If
            Else
                If sgnarea(cont) < 0 Then
                    se3_contornocambiosensodirotazione(punsez, cont)
                    sgnarea(cont) = -sgnarea(cont)
                    nvv = 1
                End If
            End If
        Next
        If nvv = 1 Then
            msgout = msgout + "|sensodirotazioneinvertito=1|"
        End If

        ' Global bounds are seeded from vertex 0 of contour 0 so the Min/Max merges below start
        ' from a real point; this relies on at least one contour.
        se2_zmiG(punsez) = se2_zver(punsez, 0, 0)
        se2_ymiG(punsez) = se2_yver(punsez, 0, 0)
        se2_zmaG(punsez) = se2_zver(punsez, 0, 0)
        se2_ymaG(punsez) = se2_yver(punsez, 0, 0)

        ' Running sums about the origin for the whole section: ayg1 and axg1 are first moments,
        ' jz1 and jy1 second moments.
        se2_AclG(punsez) = 0
        se2_pclG(punsez) = 0
        ayg1 = 0
        jz1 = 0
        axg1 = 0
        jy1 = 0

        For cont = 0 To se2_ncon(punsez) - 1
            ayg = 0
            jz = 0
            axg = 0
            jy = 0

            ' Per-contour bounds are seeded from the start vertex because se3_inerzie_segmento
            ' only folds in each segment's end point.
            se2_zmin(punsez, cont) = se2_zver(punsez, cont, 0)
            se2_ymin(punsez, cont) = se2_yver(punsez, cont, 0)
            se2_zmax(punsez, cont) = se2_zver(punsez, cont, 0)
            se2_ymax(punsez, cont) = se2_yver(punsez, cont, 0)

            se2_Acls(punsez, cont) = 0
            se2_pcls(punsez, cont) = 0

            'segmenti e archi
            For ver = 0 To se2_nver(punsez, cont) - 1
                'controllo compatibilita raggio nella chiamata di dati_arco 
                If Math.Abs(se2_rver(punsez, cont, ver)) > 0.000001 And _
                    Math.Abs(se2_rver(punsez, cont, ver)) < VarieFunzioni.Lunghezza_Segmento_Piano_(se2_zver(punsez, cont, ver), se2_yver(punsez, cont, ver), se2_zver(punsez, cont, ver + 1), se2_yver(punsez, cont, ver + 1)) / 2 - 0.000001 Then
                    ' A nonzero radius shorter than half the chord cannot give an arc through both
                    ' vertices, so it is set to zero and the edge becomes straight. Example:
                    ' vertices 10 apart with radius 4 (< 5) are zeroed.
                    If nsegn = 0 Then
                        MsgBox("Raggio arco non compatibile - il valore viene azzerato (contorno " + Str(cont + 1) + " - vertice " + Str(ver + 1) + ").", MsgBoxStyle.Exclamation, g_dp.TitoloProg)
                    End If
                    se2_rver(punsez, cont, ver) = 0
                    msgout = msgout + "|compatibilitaraggio=1|"
                End If
                ' Of the outputs, only the centre zc,yc, start angle th1, angle step th and count
                ' npun are read here; npun of zero leads to the straight-edge branch.
                VarieFunzioni.dati_arco(1, 20, 5, se2_zver(punsez, cont, ver), se2_yver(punsez, cont, ver), se2_zver(punsez, cont, ver + 1), se2_yver(punsez, cont, ver + 1), se2_rver(punsez, cont, ver), zc, yc, th2, th3, th1, th, npun)

                ' The arc is replaced by npun chords whose end points lie at angles th1+th·k, k =
                ' 1..npun, at distance |r| from the centre. Example: th1 = 0, th = π/8, npun = 4
                ' ends chords at π/8, π/4, 3π/8 and π/2.
                If npun > 0 Then
                    'un arco di raggio determinato va sostituito con una linea "spezzata" col numero di inserimenti 
                    zv1 = zc + Math.Abs(se2_rver(punsez, cont, ver)) * Math.Cos(th1)
                    yv1 = yc + Math.Abs(se2_rver(punsez, cont, ver)) * Math.Sin(th1)
                    For ivv = 0 To npun - 1
                        thv = th1 + th * (ivv + 1)
                        zv2 = zc + Math.Abs(se2_rver(punsez, cont, ver)) * Math.Cos(thv)
                        yv2 = yc + Math.Abs(se2_rver(punsez, cont, ver)) * Math.Sin(thv)

                        ' Each chord adds into the contour's area, perimeter and bounds by
                        ' reference; ayg, axg, jz and jy are reset for every contour.
                        se3_inerzie_segmento(zv1, yv1, zv2, yv2, se2_Acls(punsez, cont), se2_pcls(punsez, cont), ayg, axg, jz, jy, se2_zmin(punsez, cont), se2_ymin(punsez, cont), se2_zmax(punsez, cont), se2_ymax(punsez, cont))

                        zv1 = zv2
                        yv1 = yv2
                    Next
                Else
                    zv1 = se2_zver(punsez, cont, ver)
                    yv1 = se2_yver(punsez, cont, ver)
                    zv2 = se2_zver(punsez, cont, ver + 1)
                    yv2 = se2_yver(punsez, cont, ver + 1)

                    se3_inerzie_segmento(zv1, yv1, zv2, yv2, se2_Acls(punsez, cont), se2_pcls(punsez, cont), ayg, axg, jz, jy, se2_zmin(punsez, cont), se2_ymin(punsez, cont), se2_zmax(punsez, cont), se2_ymax(punsez, cont))
                End If
            Next
            ' Contour bounds are merged into the section bounds.
            se2_zmiG(punsez) = Math.Min(se2_zmiG(punsez), se2_zmin(punsez, cont))
            se2_ymiG(punsez) = Math.Min(se2_ymiG(punsez), se2_ymin(punsez, cont))
            se2_zmaG(punsez) = Math.Max(se2_zmaG(punsez), se2_zmax(punsez, cont))
            se2_ymaG(punsez) = Math.Max(se2_ymaG(punsez), se2_ymax(punsez, cont))

            ' Holes carry negative area after the orientation step, so AclG is the net area.
            ' Perimeters are always positive, so pclG adds outer and hole perimeters.
            se2_AclG(punsez) = se2_AclG(punsez) + se2_Acls(punsez, cont)
            se2_pclG(punsez) = se2_pclG(punsez) + se2_pcls(punsez, cont)

            ' For a near-zero area the centroid is set to 0 and the inertias stay about the
            ' origin, avoiding a division by zero.
            If Math.Abs(se2_Acls(punsez, cont)) < 0.000001 Then
                If nsegn = 0 Then
                    MsgBox("Contorno" + Str(cont + 1) + " - Area nulla.", MsgBoxStyle.Exclamation, g_dp.TitoloProg)
                End If
                msgout = msgout + "|areanulla=1|"
                se2_ybar(punsez, cont) = 0
                se2_jzgcls(punsez, cont) = jz
                se2_zbar(punsez, cont) = 0
                se2_jygcls(punsez, cont) = jy
            Else
                ' Centroid = first moment / area, and centroidal inertia = inertia about the axis
                ' − A·d². Example: z 0..1, y 0..2 gives A = 2, ayg = 2, ybar = 1, jz = 8/3, and
                ' jzgcls = 8/3 − 2 = 2/3.
                se2_ybar(punsez, cont) = ayg / se2_Acls(punsez, cont)
                se2_jzgcls(punsez, cont) = jz - se2_Acls(punsez, cont) * se2_ybar(punsez, cont) * se2_ybar(punsez, cont)
                se2_zbar(punsez, cont) = axg / se2_Acls(punsez, cont)
                se2_jygcls(punsez, cont) = jy - se2_Acls(punsez, cont) * se2_zbar(punsez, cont) * se2_zbar(punsez, cont)
            End If
            ' Raw contour sums about the origin are accumulated, so holes subtract from the
            ' section totals through their negative sign.
            ayg1 = ayg1 + ayg
            jz1 = jz1 + jz
            axg1 = axg1 + axg
            jy1 = jy1 + jy
        Next

        ' Same centroid and parallel-axis step as for each contour, applied to the net totals.
        If Math.Abs(se2_AclG(punsez)) < 0.000001 Then
            If nsegn = 0 Then
                MsgBox("Area nulla.", MsgBoxStyle.Exclamation, g_dp.TitoloProg)
            End If
            msgout = msgout + "|areanulla=1|"
            se2_ybaG(punsez) = 0
            se2_jzgclG(punsez) = jz1
            se2_zbaG(punsez) = 0
            se2_jygclG(punsez) = jy1
        Else
            se2_ybaG(punsez) = ayg1 / se2_AclG(punsez)
            se2_jzgclG(punsez) = jz1 - se2_AclG(punsez) * se2_ybaG(punsez) * se2_ybaG(punsez)
            se2_zbaG(punsez) = axg1 / se2_AclG(punsez)
            se2_jygclG(punsez) = jy1 - se2_AclG(punsez) * se2_zbaG(punsez) * se2_zbaG(punsez)
        End If
    End Sub

    '1-resituisce il segno dell'area e le coordinate dei punti su cui calcolare jz e jy
    '2-rispetta la necessita del contorno di essere orientato in senso antiorario
    Public Sub se3_inerzie_segmento(z1 As Double, y1 As Double, z2 As Double, y2 As Double, ByRef Ar As Double, ByRef Pr As Double, _
                             ByRef Sz As Double, ByRef Sy As Double, ByRef Jz As Double, ByRef Jy As Double, _
                             ByRef zmin As Double, ByRef ymin As Double, ByRef zmax As Double, ByRef ymax As Double)
        ' Integrates the strip between the segment and y = 0 using y = m·z + p. All sums are
        ' signed by the direction of z, so a closed contour yields its signed area and moments.
        Dim m, p, dA As Double
        Dim dJyz As Double
        zmin = Math.Min(zmin, z2)
        zmax = Math.Max(zmax, z2)
        ymin = Math.Min(ymin, y2)
        ymax = Math.Max(ymax, y2)
        ' The segment length is added before the vertical test, so vertical edges still count in
        ' the perimeter.
        Pr = Pr + ((y1 - y2) * (y1 - y2) + (z2 - z1) * (z2 - z1)) ^ 0.5
        ' A vertical segment would make the slope divide by zero; its strip has zero width, so it
        ' contributes nothing to area or moments.
        If Math.Abs(z2 - z1) < 0.000001 Then Exit Sub

        m = (y2 - y1) / (z2 - z1)
        p = y1 - z1 * m
        ' This holds the m³ term of the integral of y³ over z1..z2; it is used only in the Jz
        ' update.
        dJyz = m ^ 3 / 4 * (z2 ^ 4 - z1 ^ 4) '<-Prodotto d'Inerzia "dJyz" del settangolo infinitesimo (tratteggiato azzurro in FIGURA1)
        ' Signed trapezoid area. Example: (1,2)→(0,2) gives (2+2)(−1)/2 = −2.
        dA = (y1 + y2) * (z2 - z1) / 2 'Area sottesa

        ' Below, Sz gains ∫y²/2 dz = ∫y dA, Sy gains ∫z·y dz = ∫z dA, Jz gains ∫y³/3 dz = ∫y² dA,
        ' and Jy gains ∫z²·y dz = ∫z² dA, each in closed form for the linear y.
        Ar = Ar + dA
        'Momenti calcolati sull'area infinitesimale espressa in FIGURA1
        Sz = Sz + (m ^ 2 / 3 * (z2 ^ 3 - z1 ^ 3) + p ^ 2 * (z2 - z1) + m * p * (z2 ^ 2 - z1 ^ 2)) / 2
        Sy = Sy + (m / 3 * (z2 ^ 3 - z1 ^ 3) + p / 2 * (z2 ^ 2 - z1 ^ 2))
        Jz = Jz + (dJyz + m ^ 2 * p * (z2 ^ 3 - z1 ^ 3) + 3 * m * p ^ 2 / 2 * (z2 ^ 2 - z1 ^ 2) + p ^ 3 * (z2 - z1)) / 3
        Jy = Jy + (m / 4 * (z2 ^ 4 - z1 ^ 4) + p / 3 * (z2 ^ 3 - z1 ^ 3))
    End Sub

    '^REVERSE ORDER OF VERTICES 
    Public Sub se3_contornocambiosensodirotazione(punsez As Integer, puncon As Integer)
        ' Reversing the vertex order flips the sign of the contour's signed area;
        ' se3_sezione_limiti uses this to set orientation.
        Dim i As Integer

        ' Swaps vertex i with vertex nver-1-i over the first half; with an odd count the middle
        ' vertex stays. Example: nver = 5 swaps 0 with 4 and 1 with 3. Radii move with their
        ' edge, which is then traversed the other way, so their sign is inverted.
        For i = 0 To se2_nver(punsez, puncon) \ 2 - 1
            Scambia(se2_zver(punsez, puncon, i), se2_zver(punsez, puncon, se2_nver(punsez, puncon) - 1 - i))
            Scambia(se2_yver(punsez, puncon, i), se2_yver(punsez, puncon, se2_nver(punsez, puncon) - 1 - i))
            ' The radius of edge i (vertex i to i+1) moves to index nver−2−i, where that edge
            ' starts after reversal; the closing edge's radius at nver−1 stays. Example: nver = 5
            ' swaps radii 0↔3 and 1↔2.
            Scambia(se2_rver(punsez, puncon, i), se2_rver(punsez, puncon, se2_nver(punsez, puncon) - 2 - i))
        Next
        For i = 0 To se2_nver(punsez, puncon) - 1
            se2_rver(punsez, puncon, i) = -se2_rver(punsez, puncon, i)
        Next
        ' Vertices 0 and 1 changed, so the closing copies at nver and nver+1 are rewritten.
        se3_copia_vertice(punsez, puncon, 0, se2_nver(punsez, puncon))
        se3_copia_vertice(punsez, puncon, 1, se2_nver(punsez, puncon) + 1)
    End Sub
    '^COPY VERTEX
    '^Z, Y, R coordinate and raggio
    '^4) Wanted vertex pointer
    '^3) Original vertex pointer
    '^2) Contorno pointer
    '^1) Section pointer
    Public Sub se3_copia_vertice(punsez As Integer, puncon As Integer, ori As Integer, des As Integer)
        ' Callers use des = nver and nver+1 to close a contour, so vertex arrays need room for
        ' nver+2 entries.
        se2_zver(punsez, puncon, des) = se2_zver(punsez, puncon, ori)
        se2_yver(punsez, puncon, des) = se2_yver(punsez, puncon, ori)
        se2_rver(punsez, puncon, des) = se2_rver(punsez, puncon, ori)
    End Sub

    '^RETURN SECTION
    '^SECTION TYPE
    Friend Function se3_trova_sezione_(tsez As FormaSezione) As Integer

        ' Returns the first section whose type equals tsez, scanning from index 0, or -1 if none
        ' matches.
        For psez As Integer = 0 To se2_nro - 1
            If se2_tipo(psez) = tsez Then Return psez
        Next
        Return -1
    End Function

    '^SECTION NAME;  SPECIFIED SECTION 
    Friend Function se3_nome_sezione_(psez As Integer, indi As Boolean, desc As Boolean) As String

        ' The shown number is psez+1. Example: psez = 2 with description "Trave" and both flags
        ' true gives "Sez. 3 (Trave)". With indi false and desc true it gives the description or
        ' "Sezione 3"; with both false it gives an empty string.
        If indi Then
            If desc AndAlso se2_descr(psez).Length > 0 Then
                Return String.Format("Sez. {0} ({1})", psez + 1, se2_descr(psez))
            Else
                Return String.Format("Sez. {0}", psez + 1)
            End If

        Else
            If desc Then
                If se2_descr(psez).Length > 0 Then
                    Return se2_descr(psez)
                Else
                    Return String.Format("Sezione {0}", psez + 1)

                End If
            End If
        End If

        Return String.Empty
    End Function

    '^ARRAY COPY BETWEEN SECTION 
    '^2)Destination pointer section
    '^1)Pointer section  source
    Friend Sub se3_copia_sezione(punori As Integer, pundest As Integer)
        ' Derived values are copied too, so the destination needs no recomputation.
        se2_tipo(pundest) = se2_tipo(punori)
        se2_descr(pundest) = se2_descr(punori)
        se2_ncon(pundest) = se2_ncon(punori)

        Dim con As Integer
        Dim ver As Integer
        For con = 0 To se2_ncon(punori) - 1
            se2_tcon(pundest, con) = se2_tcon(punori, con)
            se2_pmat(pundest, con) = se2_pmat(punori, con)
            se2_nver(pundest, con) = se2_nver(punori, con)

            ' The loop runs to nver inclusive, so the closing copy at nver is carried over but
            ' nver+1 is not.
            For ver = 0 To se2_nver(punori, con)
                se2_zver(pundest, con, ver) = se2_zver(punori, con, ver)
                se2_yver(pundest, con, ver) = se2_yver(punori, con, ver)
                se2_rver(pundest, con, ver) = se2_rver(punori, con, ver)
            Next
        Next
        se2_bw(pundest) = se2_bw(punori)

        Dim i As Integer
        ' Per-contour derived values and parent links copied slot for slot.
        For i = 0 To se2_ncon(punori) - 1
            se2_zmin(pundest, i) = se2_zmin(punori, i)
            se2_ymin(pundest, i) = se2_ymin(punori, i)
            se2_zmax(pundest, i) = se2_zmax(punori, i)
            se2_ymax(pundest, i) = se2_ymax(punori, i)

            se2_Acls(pundest, i) = se2_Acls(punori, i)
            se2_pcls(pundest, i) = se2_pcls(punori, i)
            se2_jzgcls(pundest, i) = se2_jzgcls(punori, i)
            se2_jygcls(pundest, i) = se2_jygcls(punori, i)
            se2_zbar(pundest, i) = se2_zbar(punori, i)
            se2_ybar(pundest, i) = se2_ybar(punori, i)

            se2_padre(pundest, i) = se2_padre(punori, i)
        Next
        se2_zmiG(pundest) = se2_zmiG(punori)
        se2_ymiG(pundest) = se2_ymiG(punori)
        se2_zmaG(pundest) = se2_zmaG(punori)
        se2_ymaG(pundest) = se2_ymaG(punori)

        se2_AclG(pundest) = se2_AclG(punori)
        se2_pclG(pundest) = se2_pclG(punori)
        se2_jzgclG(pundest) = se2_jzgclG(punori)
        se2_jygclG(pundest) = se2_jygclG(punori)
        se2_zbaG(pundest) = se2_zbaG(punori)
        se2_ybaG(pundest) = se2_ybaG(punori)

    End Sub

    '^TRUE SAME VERTICES
    '^3)Wanted vertex pointer
    '^2)Contorno pointer
    '^1)Section pointer

    Friend Function se3_uguale_vertice_(psez0 As Integer, pcon0 As Integer, pver0 As Integer, psez1 As Integer, pcon1 As Integer, pver1 As Integer, Optional toll As Double = 0) As Boolean
        ' True only when z, y and radius each differ by at most toll; with toll 0 they must match
        ' exactly.
        If Math.Abs(se2_zver(psez0, pcon0, pver0) - se2_zver(psez1, pcon1, pver1)) <= toll AndAlso _
        Math.Abs(se2_yver(psez0, pcon0, pver0) - se2_yver(psez1, pcon1, pver1)) <= toll AndAlso _
        Math.Abs(se2_rver(psez0, pcon0, pver0) - se2_rver(psez1, pcon1, pver1)) <= toll Then
            Return True
        End If
        Return False
    End Function

    '^TRUE SAME CONTOUR
    '^3)Contodo destination pointer
    '^2)Section destination pointer
    '^1)Contodo original pointer

    Friend Function se3_uguale_contorno_(psez0 As Integer, pcon0 As Integer, psez1 As Integer, pcon1 As Integer, Optional toll As Double = 0) As Boolean
        ' Contours match only with the same type, material and vertex count and matching vertices
        ' index by index. The same shape started at another vertex or traversed the other way
        ' counts as different.
        If se2_tcon(psez0, pcon0) <> se2_tcon(psez1, pcon1) Then
            Return False
        End If
        If se2_pmat(psez0, pcon0) <> se2_pmat(psez1, pcon1) Then
            Return False
        End If
        If se2_nver(psez0, pcon0) <> se2_nver(psez1, pcon1) Then
            Return False
        End If

        Dim i As Integer
        For i = 0 To se2_nver(psez0, pcon0) - 1
            If Not se3_uguale_vertice_(psez0, pcon0, i, psez1, pcon1, i, toll) Then
                Return False
            End If
        Next

        Return True
    End Function

    '^TRUE SAME SECTION
    '^2)Destination section
    '^1)Original section

    Friend Function se3_uguale_sezione_(psez0 As Integer, psez1 As Integer, Optional toll As Double = 0) As Boolean

        ' Type, contour count and bw must match, then contours are compared pairwise in the same
        ' order.
        If se2_tipo(psez0) <> se2_tipo(psez1) Then
            Return False
        End If
        If se2_ncon(psez0) <> se2_ncon(psez1) Then
            Return False
        End If
        If se2_bw(psez0) <> se2_bw(psez1) Then
            Return False
        End If
        Dim i As Integer
        For i = 0 To se2_ncon(psez0) - 1
            If Not se3_uguale_contorno_(psez0, i, psez1, i, toll) Then
                Return False
            End If
        Next

        Return True
    End Function

    '^ VERIFIES THE EXISTENCE OF A SECTION SIMILAR TO A SPECIFIED ONE (UP TO A TOLERANCE) 
    '^FUNCTION RETURNS:
    '^ - POINTER OF PRESENT SECTION IF FOUND 
    '^- -1 IF NO SUCH SECTION 
    '^3)Tolerance optional
    '^2)No section from confronto
    '^1)Section to compare

    Friend Function se3_trova_sezione_uguale_(psez0 As Integer, psez1 As Integer, psez As Integer, Optional toll As Double = 0) As Integer
        ' Scans psez0 to psez1 inclusive, skipping psez, and returns the first match. Example:
        ' psez0 = 0, psez1 = 4, psez = 2 checks 0, 1, 3 and 4.
        Dim i As Integer
        For i = psez0 To psez1
            If i <> psez Then
                If se3_uguale_sezione_(i, psez, toll) Then
                    Return i
                End If
            End If
        Next
        Return -1
    End Function

    '^ADD DEFAULT SECTION 
    Friend Sub se3_aggiungi_sezione(ByVal ts As FormaSezione)
        ' At 20 sections nothing is added. The message language follows CodiceLingua compared
        ' case-insensitively with "en" and "fr", with Italian otherwise.
        If se2_nro >= 20 Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Reached maximum allowed number of sections, delete the unused ones.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Atteint le nombre maximum de sections autorisées, supprime les sections non utilisées.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Raggiunto numero massimo consentito di sezioni, eliminare quelle inutilizzate.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            Exit Sub
        End If

        ' The new section is written at index se2_nro before the count grows to include it.
        se3_imposta_sezione_predefinita(se2_nro, ts)

        se2_nro = se2_nro + 1
    End Sub

    '^ADD DEFAULT SECTION COUNTER
    '^2) TIPMAT
    '^1) TIPOCN

    Friend Sub se3_aggiungi_contorno(psez As Integer, tcon As FormaContorno, tm As TipoMaterialeContorno)
        ' The new contour takes index ncon; the count is raised after it is set up.
        Dim cont As Integer = se2_ncon(psez)

        se3_imposta_contorno_predefinito(psez, cont, tcon, tm)

        se2_ncon(psez) += 1
    End Sub
    '^Eliminazione della sezione "psez".....( funzione parallela a "se3_copia_sezione")

    Friend Sub se3_elimina_sezione(ByVal psez As Integer)
        Dim i As Integer
        ' Sections after psez shift down one slot, overwriting psez. If psez is the last one the
        ' loop is empty and only the count drops. The former last slot keeps its data beyond
        ' se2_nro.
        For i = psez To se2_nro - 2
            se3_copia_sezione(i + 1, i)
        Next
        se2_nro -= 1
    End Sub
    '^removing the contorno "con" from the section "psez" (parallel function "se3_copia_sezione")

    Friend Sub se3_elimina_contorno(ByVal psez As Integer, ByVal pcon As Integer)
        ' An out-of-range contour index leaves the section unchanged.
        If pcon < 0 Then Exit Sub
        If pcon >= se2_ncon(psez) Then Exit Sub
        Dim i As Integer
        Dim j As Integer
        ' Only type, material, vertex count and vertices 0..nver−1 move. Closing copies, derived
        ' values and parent links are left as they were until se3_sezione_limiti recomputes them.
        For i = pcon To se2_ncon(psez) - 2

            se2_tcon(psez, i) = se2_tcon(psez, i + 1)
            se2_pmat(psez, i) = se2_pmat(psez, i + 1)
            se2_nver(psez, i) = se2_nver(psez, i + 1)

            For j = 0 To se2_nver(psez, i + 1) - 1
                se2_zver(psez, i, j) = se2_zver(psez, i + 1, j)
                se2_yver(psez, i, j) = se2_yver(psez, i + 1, j)
                se2_rver(psez, i, j) = se2_rver(psez, i + 1, j)

            Next
        Next

        se2_ncon(psez) -= 1

    End Sub


    '^removing a vertice "ver" from the contorno "con" from the section "psez"
    '^REMARK the geometrical vertices are translated
    Friend Sub se3_elimina_vertice(ByVal psez As Integer, ByVal pcon As Integer, ByVal pver As Integer)
        ' Any out-of-range contour or vertex index leaves the contour unchanged.
        If pcon < 0 Then Exit Sub
        If pcon >= se2_ncon(psez) Then Exit Sub
        If pver < 0 Then Exit Sub
        If pver >= se2_nver(psez, pcon) Then Exit Sub
        Dim i As Integer
        ' Reading i+1 up to nver pulls the closing copy of vertex 0 into the new last-plus-one
        ' slot. Example: nver = 4 with pver = 1 gives v0, v2, v3 with v0 again at index 3, keeping
        ' the contour closed.
        For i = pver To se2_nver(psez, pcon) - 1
            se2_zver(psez, pcon, i) = se2_zver(psez, pcon, i + 1)
            se2_yver(psez, pcon, i) = se2_yver(psez, pcon, i + 1)
            se2_rver(psez, pcon, i) = se2_rver(psez, pcon, i + 1)
        Next
        se2_nver(psez, pcon) -= 1
    End Sub

    '^Removing vertices from the contorno "con" of the section "psez"
    '^ REMARK The vertice "ver" to which the parameter "nver" refers is the first removed. 
    '^ REMARK The geometrical vertices are translated.
    Friend Sub se3_elimina_vertici(ByVal psez As Integer, ByVal pcon As Integer, ByVal pver As Integer, ByVal nver As Integer)
        If pcon < 0 Then Exit Sub
        If pcon >= se2_ncon(psez) Then Exit Sub
        If pver < 0 Then Exit Sub
        ' The whole block pver..pver+nver−1 must lie inside the contour, otherwise nothing is
        ' removed.
        If pver + nver - 1 >= se2_nver(psez, pcon) Then Exit Sub
        Dim i As Integer
        ' Vertices after the block move down by nver, stopping at the last real vertex, so the
        ' closing copies are not shifted. Example: 6 vertices, pver = 1, nver = 2 move v3, v4, v5
        ' to slots 1, 2, 3 and leave 4 vertices.
        For i = pver + nver To se2_nver(psez, pcon) - 1
            se2_zver(psez, pcon, i - nver) = se2_zver(psez, pcon, i)
            se2_yver(psez, pcon, i - nver) = se2_yver(psez, pcon, i)
            se2_rver(psez, pcon, i - nver) = se2_rver(psez, pcon, i)
        Next
        se2_nver(psez, pcon) -= nver
    End Sub

    '^ RETURN THE DEPARTURE TOPSIDE THE SECTION 
    '^2) PARAMET 'TRCON' 
    '^ - ' FOR ADD TRAVE'
    Friend Function se3_estradosso_sup_(psez As Integer, trcon As Boolean) As Double

        ' For the listed shape types the top ordinate is read from a fixed vertex of contour 0
        ' (vertex 6 for T_Rovescia_Simmetrica when trcon is True, otherwise vertex 0). Any other
        ' type uses the computed global maximum y.
        Select Case se2_tipo(psez)
            Case FormaSezione.Rettangolare
                Return se2_yver(psez, 0, 0)
            Case FormaSezione.T_Simmetrica
                Return se2_yver(psez, 0, 0)
            Case FormaSezione.T_Rovescia_Simmetrica
                If trcon = True Then
                    Return se2_yver(psez, 0, 6)
                Else
                    Return se2_yver(psez, 0, 0)
                End If
            Case FormaSezione.T_Doppia_Simmetrica
                Return se2_yver(psez, 0, 0)
            Case Else
                Return se2_ymaG(psez)
        End Select
    End Function

    '^ RETURN THE DEPARTURE BOTTSIDE THE SECTION
    '^2) PARAMET 'TRCON' 
    '^- ' FOR ADD TRAVE'
    Friend Function se3_estradosso_inf_(psez As Integer, trcon As Boolean) As Double

        ' The bottom ordinate comes from vertex 2, 4 or 5 of contour 0 depending on type and
        ' trcon; any other type uses the computed global minimum y.
        Select Case se2_tipo(psez)
            Case FormaSezione.Rettangolare
                Return se2_yver(psez, 0, 2)
            Case FormaSezione.T_Simmetrica
                If trcon = True Then
                    Return se2_yver(psez, 0, 2)
                Else
                    Return se2_yver(psez, 0, 4)

                End If
            Case FormaSezione.T_Rovescia_Simmetrica
                Return se2_yver(psez, 0, 4)
            Case FormaSezione.T_Doppia_Simmetrica
                If trcon = True Then
                    Return se2_yver(psez, 0, 2)
                Else
                    Return se2_yver(psez, 0, 5)
                End If
            Case Else
                Return se2_ymiG(psez)
        End Select
    End Function

#End Region

End Module
