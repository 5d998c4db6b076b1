Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms
Imports MideVan
Imports Microsoft.Xna.Framework
Imports Xunit

Public Class XnaTests

  ' Two placeholder cubes (side 1) as 003 places its models: one scaled by 2 at (10, 0, 0), one at (-5, 3, 4).
  Private Shared Function Vista(ByVal dir As String) As CtrMiniXna
    ' The black background is what the screenshot test's dark-corner check at pixel (2, 2) depends
    ' on.
    Dim ctr As New CtrMiniXna With {.Size = New Size(400, 300), .BackColor = System.Drawing.Color.Black}
    ' The model file is written into dir, which each test deletes in its Finally.
    ctr.XnaModelloAggiungi("dado", New XnaModFileObj(Risorse.SalvaModello(Risorse.NomeModello.un_dado, dir)))
    Dim t1 As New XnaTrFissa
    ' Scaling the unit cube by 2 gives half-side 1 around (10, 0, 0). The second cube keeps
    ' half-side 0.5 around (-5, 3, 4).
    t1.ImpostaScala(2, 2, 2)
    t1.ImpostaTraslazione(10, 0, 0)
    Dim t2 As New XnaTrFissa
    t2.ImpostaTraslazione(-5, 3, 4)
    ' The third argument is the IdRif that Ricerca returns in info and that the filter in the
    ' search test compares.
    ctr.XnaScenaAggiungi(New List(Of XnaElemento) From {New XnaEleModello("dado", t1, "|sn=0|"), New XnaEleModello("dado", t2, "|sn=1|")})
    Return ctr
  End Function

  ''' <summary>
  ''' The 16 corners of the two cubes, with half-side 1 for the cube at x = 10 and 0.5 for the
  ''' other.
  ''' </summary>
  Private Shared Function Vertici() As Vector3()
    Dim l As New List(Of Vector3)
    For Each c As Vector3 In {New Vector3(10, 0, 0), New Vector3(-5, 3, 4)}
      Dim s As Single = If(c.X = 10, 1.0F, 0.5F)
      For Each dx As Single In {-s, s}
        For Each dy As Single In {-s, s}
          For Each dz As Single In {-s, s}
            l.Add(c + New Vector3(dx, dy, dz))
          Next
        Next
      Next
    Next
    Return l.ToArray()
  End Function

  <Fact>
  Public Sub Scena_LimitiEVistaOttimizzata_RacchiudonoGliElementi()
    Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Try
      Using ctr As CtrMiniXna = Vista(dir)
        ' Bounds from the corners: x runs from -5 - 0.5 to 10 + 1, y from min(0 - 1, 3 - 0.5) = -1
        ' to 3 + 0.5, and z from -1 to 4 + 0.5.
        Assert.Equal(New Vector3(-5.5F, -1, -1), ctr.ScenaMin)
        Assert.Equal(New Vector3(11, 3.5F, 4.5F), ctr.ScenaMax)
        For Each v As XnaBase.VistaStandard In {XnaBase.VistaStandard.Assonometrica, XnaBase.VistaStandard.Front, XnaBase.VistaStandard.Top, CType(14, XnaBase.VistaStandard)}
          ctr.XnaVistaOttimizza(v)
          Dim xmin As Single = Single.MaxValue, xmax As Single = Single.MinValue
          For Each p As Vector3 In Vertici()
            Dim ps As PointF, prof As Single
            ' Every corner must project, with Proietta returning True, inside the 400 × 300 view.
            Assert.True(ctr.Proietta(p, 400, 300, ps, prof), v.ToString())
            Assert.InRange(ps.X, 0.0F, 400.0F)
            Assert.InRange(ps.Y, 0.0F, 300.0F)
            xmin = Math.Min(xmin, ps.X) : xmax = Math.Max(xmax, ps.X)
          Next
          ' fitted, not merely far away
          Assert.True(xmax - xmin > 100.0F, v.ToString())
        Next
      End Using
    Finally
      If Directory.Exists(dir) Then Directory.Delete(dir, True)
    End Try
  End Sub

  <Fact>
  Public Sub Screenshot_ScriveUnJpgCheMostraGliElementi()
    Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Try
      Using ctr As CtrMiniXna = Vista(dir)
        ctr.XnaVistaOttimizza(XnaBase.VistaStandard.Front)
        Dim fjpg As String = Path.Combine(dir, "vista.jpg")
        ctr.XnaSalvaScreenshotJpg(fjpg)
        Using bmp As New Bitmap(fjpg)
          ' The screenshot keeps the control's 400 × 300 size.
          Assert.Equal(New Size(400, 300), bmp.Size)
          ' each cube's centre is drawn, the corner stays background
          For Each c As Vector3 In {New Vector3(10, 0, 0), New Vector3(-5, 3, 4)}
            Dim ps As PointF, prof As Single
            ctr.Proietta(c, 400, 300, ps, prof)
            ' A centre pixel brighter than 0.3 shows the cube drawn over the black background.
            Assert.True(bmp.GetPixel(CInt(ps.X), CInt(ps.Y)).GetBrightness() > 0.3F, c.ToString())
          Next
          Assert.True(bmp.GetPixel(2, 2).GetBrightness() < 0.1F)
        End Using
      End Using
    Finally
      If Directory.Exists(dir) Then Directory.Delete(dir, True)
    End Try
  End Sub

  <Fact>
  Public Sub Ricerca_TrovaLaFacciaPiuVicinaSottoIlMouse()
    Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Try
      Using ctr As CtrMiniXna = Vista(dir)
        ctr.XnaVistaOttimizza(XnaBase.VistaStandard.Front)
        Dim ps As PointF, prof As Single, p As Vector3, info As String = Nothing
        ctr.Proietta(New Vector3(10, 0, 0), 400, 300, ps, prof)
        ' Searches at the pixel where the first cube's centre projects, with no filter.
        Assert.True(ctr.Ricerca(CInt(ps.X), CInt(ps.Y), 0.001F, Nothing, p, info))
        ' the front face (y = -1) of the first cube, not its back face
        Assert.Equal("|sn=0|", info)
        ' The front face of the half-side-1 cube lies at y = -1, compared to three decimals.
        Assert.Equal(-1.0F, p.Y, 3)
        Assert.False(ctr.Ricerca(2, 2, 0.001F, Nothing, p, info))
        ' A filter admitting only the second cube makes the same pixel a miss, since the first
        ' cube is the one under it.
        Assert.False(ctr.Ricerca(CInt(ps.X), CInt(ps.Y), 0.001F, Function(e) e.IdRif = "|sn=1|", p, info))
      End Using
    Finally
      If Directory.Exists(dir) Then Directory.Delete(dir, True)
    End Try
  End Sub

  ''' <summary>
  ''' Subclass that reaches the protected mouse handlers. Trascina is a left-button press, a single
  ''' move and a release.
  ''' </summary>
  Private Class VistaMouse
    Inherits CtrMiniXna
    Public Sub Trascina(ByVal x0 As Integer, ByVal y0 As Integer, ByVal x1 As Integer, ByVal y1 As Integer)
      OnMouseDown(New MouseEventArgs(MouseButtons.Left, 1, x0, y0, 0))
      OnMouseMove(New MouseEventArgs(MouseButtons.Left, 0, x1, y1, 0))
      OnMouseUp(New MouseEventArgs(MouseButtons.Left, 1, x1, y1, 0))
    End Sub
  End Class

  <Fact>
  Public Sub Mouse_TraslaSegueIlPuntatore_RuotaAttornoAlCentro()
    Using ctr As New VistaMouse With {.Size = New Size(400, 300)}
      ' An empty scene still gives bounds, and their midpoint serves as the tracked point.
      ctr.XnaScenaAggiungi(New List(Of XnaElemento))
      ctr.XnaVistaOttimizza(XnaBase.VistaStandard.Front)
      Dim c As Vector3 = 0.5F * (ctr.ScenaMin + ctr.ScenaMax)
      Dim ps As PointF, prof0 As Single, prof As Single
      ctr.XnaModoMouse = CtrMiniXna.ModoMouse.Trasla
      ' Panning by (+30, -40) from the view centre (200, 150) must carry the scene centre to (230,
      ' 110), so the image follows the pointer.
      ctr.Trascina(200, 150, 230, 110)
      ctr.Proietta(c, 400, 300, ps, prof0)
      Assert.Equal(230.0F, ps.X, 2)
      Assert.Equal(110.0F, ps.Y, 2)
      ' Fitting again undoes the pan so the rotation starts from the same Front view.
      ctr.XnaVistaOttimizza(XnaBase.VistaStandard.Front)
      ctr.XnaModoMouse = CtrMiniXna.ModoMouse.RuotaVista
      ctr.Trascina(200, 150, 300, 180)
      ctr.Proietta(c, 400, 300, ps, prof)
      Assert.Equal(200.0F, ps.X, 2)
      Assert.Equal(150.0F, ps.Y, 2)
      ' Rotation about the centre leaves it at the view centre (200, 150) and at the same depth as
      ' before the drag.
      Assert.Equal(prof0, prof, 2)
    End Using
  End Sub

End Class
