Imports System.Drawing
Imports System.IO
Imports MideVan
Imports Microsoft.Xna.Framework
Imports Xunit

Public Class XnaTests

  ' Two placeholder cubes (side 1) as 003 places its models: one scaled by 2 at (10, 0, 0), one at (-5, 3, 4).
  Private Shared Function Vista(ByVal dir As String) As CtrMiniXna
    Dim ctr As New CtrMiniXna With {.Size = New Size(400, 300), .BackColor = System.Drawing.Color.Black}
    ctr.XnaModelloAggiungi("dado", New XnaModFileObj(Risorse.SalvaModello(Risorse.NomeModello.un_dado, dir)))
    Dim t1 As New XnaTrFissa
    t1.ImpostaScala(2, 2, 2)
    t1.ImpostaTraslazione(10, 0, 0)
    Dim t2 As New XnaTrFissa
    t2.ImpostaTraslazione(-5, 3, 4)
    ctr.XnaScenaAggiungi(New List(Of XnaElemento) From {New XnaEleModello("dado", t1, "|sn=0|"), New XnaEleModello("dado", t2, "|sn=1|")})
    Return ctr
  End Function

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
        Assert.Equal(New Vector3(-5.5F, -1, -1), ctr.ScenaMin)
        Assert.Equal(New Vector3(11, 3.5F, 4.5F), ctr.ScenaMax)
        For Each v As XnaBase.VistaStandard In {XnaBase.VistaStandard.Assonometrica, XnaBase.VistaStandard.Front, XnaBase.VistaStandard.Top, CType(14, XnaBase.VistaStandard)}
          ctr.XnaVistaOttimizza(v)
          Dim xmin As Single = Single.MaxValue, xmax As Single = Single.MinValue
          For Each p As Vector3 In Vertici()
            Dim ps As PointF, prof As Single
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
          Assert.Equal(New Size(400, 300), bmp.Size)
          ' each cube's centre is drawn, the corner stays background
          For Each c As Vector3 In {New Vector3(10, 0, 0), New Vector3(-5, 3, 4)}
            Dim ps As PointF, prof As Single
            ctr.Proietta(c, 400, 300, ps, prof)
            Assert.True(bmp.GetPixel(CInt(ps.X), CInt(ps.Y)).GetBrightness() > 0.3F, c.ToString())
          Next
          Assert.True(bmp.GetPixel(2, 2).GetBrightness() < 0.1F)
        End Using
      End Using
    Finally
      If Directory.Exists(dir) Then Directory.Delete(dir, True)
    End Try
  End Sub

End Class
