' Builds textured 3D solids and adds them to a caller-supplied list of drawable elements: a box,
' an eight-sided tube or cone, and a surface joining two given outlines. Each method first
' computes two matching outline polylines. It then passes them to a factory on
' XnaEleIVBListaTriIndColoriTexture, using the same colour for both ends and face culling turned
' off. The new element is appended to the list and nothing is drawn here.
Imports IS_MideVanBase.BD0

Imports Microsoft.Xna.Framework

Partial Public Class Vista3D
  Inherits System.Windows.Forms.Form

#Region "Disegno3D"

#Region "Parallelepipedo"

  Private Sub Disegno3DParallelepipedoTex(ByVal iele As List(Of MideVan.XnaElemento), ByVal p0 As MideVan.G3dPunto, ByVal lx As Double, ByVal ly As Double, ByVal lz As Double, ByVal colq As Color, ByVal txnom As String, ByVal ab As Boolean)
    'iele, p0=centro base, lx, ly, lz, colq, ab
    Dim sx As Double = 0.5 * lx
    Dim sy As Double = 0.5 * ly
    Dim sz As Double = 0.5 * lz
    'Crea Superfici Radiali

    Dim s0 As MideVan.G3dPolilinea = New MideVan.G3dPolilinea(4)
    s0.Vertice(0) = p0.Traslato(-sx, -sy, -sz)
    s0.Vertice(1) = p0.Traslato(sx, -sy, -sz)
    s0.Vertice(2) = p0.Traslato(sx, sy, -sz)
    s0.Vertice(3) = p0.Traslato(-sx, sy, -sz)
    Dim s1 As MideVan.G3dPolilinea = New MideVan.G3dPolilinea(4)
    ' The top face keeps the bottom face's vertex order, so vertex i of s0 and s1 are the two ends
    ' of one vertical edge.
    s1.Vertice(0) = p0.Traslato(-sx, -sy, sz)
    s1.Vertice(1) = p0.Traslato(sx, -sy, sz)
    s1.Vertice(2) = p0.Traslato(sx, sy, sz)
    s1.Vertice(3) = p0.Traslato(-sx, sy, sz)

    Dim fes As MideVan.XnaEleIVBListaTriIndColoriTexture = MideVan.XnaEleIVBListaTriIndColoriTexture.CreaDaSupParallelepipedo(s0, s1, colq, colq, txnom, Graphics.CullMode.None, Nothing, ab, False, String.Empty)
    iele.Add(fes)
  End Sub

#End Region

#Region "Tubo"
  Private Sub Disegno3DCilindroTex(ByVal iele As List(Of MideVan.XnaElemento), ByVal p0 As MideVan.G3dPunto, ByVal p1 As MideVan.G3dPunto, ByVal rag0 As Double, ByVal rag1 As Double, ByVal colq As Color, ByVal txnom As String, ByVal ab As Boolean)
    'Crea Superfici Radiali
    'Creo una superficie semplice circoscritta

    Dim v01inv As MideVan.G3dVettore = New MideVan.G3dVettore(p0, p1)

    ' Normalised so that the cross product below and the rotations use a unit axis.
    v01inv.Versore()
    Dim y As MideVan.G3dVettore = MideVan.G3dVettore.VersoreIx
    ' When the axis is vertical, its cross product with the Z unit vector would be zero, so the X
    ' unit vector is kept as the starting radial direction.
    If (v01inv.u <> 0.0 OrElse v01inv.v <> 0.0) Then
      y = v01inv.ProdVett(MideVan.G3dVettore.VersoreKz)
      y.Versore()
    End If
    Dim rx0 As MideVan.G3dVettore = y * rag0
    Dim s0 As MideVan.G3dPolilinea = New MideVan.G3dPolilinea(9)
    ' Eight turns of -π/4 (8 × 45° = 360°) trace an octagon around the axis.
    For i As Integer = 0 To 7
      s0.Vertice(i) = p0 + rx0
      rx0.Ruota(-0.25 * Math.PI, v01inv)
    Next
    ' The ninth vertex repeats the first so the ring is closed.
    s0.Vertice(8) = s0.Vertice(0)
    ' Starting from the same direction y keeps vertex i of both rings aligned; different radii
    ' give a cone.
    Dim rx1 As MideVan.G3dVettore = y * rag1
    Dim s1 As MideVan.G3dPolilinea = New MideVan.G3dPolilinea(9)
    For i As Integer = 0 To 7
      s1.Vertice(i) = p1 + rx1
      rx1.Ruota(-0.25 * Math.PI, v01inv)
    Next
    s1.Vertice(8) = s1.Vertice(0)

    Dim fes As MideVan.XnaEleIVBListaTriIndColoriTexture

    'Coppia Semplice
    fes = MideVan.XnaEleIVBListaTriIndColoriTexture.CreaDaPoli3dCollegate(s0, s1, colq, colq, 2, txnom, Graphics.CullMode.None, Nothing, ab, False, String.Empty)
    iele.Add(fes)

  End Sub
#End Region

#Region "Superfici Rettangolari Collegate"

  Private Sub Disegno3DSupCollegateTex(ByVal iele As List(Of MideVan.XnaElemento), ByVal pol0 As MideVan.G3dPolilinea, ByVal pol1 As MideVan.G3dPolilinea, ByVal colq As Color, ByVal txnom As String, ByVal ab As Boolean)
    ' Uses the same factory call as the tube, applied to outlines the caller supplies.
    Dim fes As MideVan.XnaEleIVBListaTriIndColoriTexture
    fes = MideVan.XnaEleIVBListaTriIndColoriTexture.CreaDaPoli3dCollegate(pol0, pol1, colq, colq, 2, txnom, Graphics.CullMode.None, Nothing, ab, False, String.Empty)
    iele.Add(fes)
  End Sub
#End Region

#End Region

End Class
