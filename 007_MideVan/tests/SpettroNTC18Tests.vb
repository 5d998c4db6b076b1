Imports MideVan
Imports Xunit

Public Class SpettroNTC18Tests

  ' VN 50 years, use class II: VR = 50, TR(SLV, PVR 10%) = 475 years, TR(SLD, 63%) = 50 years;
  ' between two reference periods log p is linear in log TR (NTC18, annex A).
  <Fact>
  Public Sub PeriodoDiRitornoEInterpolazione()
    Assert.Equal(474.56, EstFrmDolmenNTC18ParSpeRet.PeriodoRitorno(50, 0.1), 2)
    Assert.Equal(50.29, EstFrmDolmenNTC18ParSpeRet.PeriodoRitorno(50, 0.63), 2)
    Dim ag As Double() = {0.04, 0.05, 0.06, 0.07, 0.08, 0.1, 0.15, 0.2, 0.3}
    Dim f0 As Double() = {2.4, 2.4, 2.4, 2.4, 2.4, 2.4, 2.4, 2.5, 2.6}
    Dim tc As Double() = {0.25, 0.26, 0.27, 0.28, 0.29, 0.3, 0.3, 0.32, 0.34}
    Dim tr As Double = Math.Sqrt(475.0 * 975.0)
    Dim p As EstFrmDolmenNTC18ParSpeRet.DatiSpettro = EstFrmDolmenNTC18ParSpeRet.Interpola(tr, ag, f0, tc)
    Assert.Equal(Math.Sqrt(0.15 * 0.2), p.Ag, 9)
    Assert.Equal(Math.Sqrt(2.4 * 2.5), p.F0, 9)
    ' a missing value where it is needed gives no result
    ag(7) = 0
    Assert.Null(EstFrmDolmenNTC18ParSpeRet.Interpola(tr, ag, f0, tc))
  End Sub

End Class
