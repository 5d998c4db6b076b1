Imports System.Text.RegularExpressions
Imports MideVan
Imports Xunit

''' <summary>
''' Tabella degli eventi della relazione (quella di 003 e quella in serie di 008): per la traiettoria piu'
''' lunga in pianta, componenti x, y, z della velocita' dopo ciascun evento, nell'unita' della relazione
''' (f volte quella del calcolo).
''' </summary>
Friend Module VelocitaEventi

  Friend Sub VerificaVelocitaEventi(ByVal testo As String, ByVal da As GeoCadutaMassi3D.DatiAnalisi)
    Dim itd, ied As Integer, dmax As Double
    da.TraiettoriaDmax(itd, ied, dmax, Nothing, Nothing, Nothing)
    Dim righe As MatchCollection = Regex.Matches(testo, "x: (\S+)\\line y: (\S+)\\line z: (\S+)\\cell")
    Assert.Equal(da.DatiTraiettorie.Traiettoria(itd).NumeroEventi, righe.Count)
    For j As Integer = 0 To righe.Count - 1
      Dim v As G3dVettore = da.DatiTraiettorie.Traiettoria(itd).Evento(j).Velocita1
      If Math.Abs(v.u) < 10 Then Continue For
      Dim f As Double = Double.Parse(righe(j).Groups(1).Value) / v.u
      Assert.InRange(Double.Parse(righe(j).Groups(2).Value) - f * v.v, -0.01 * Math.Abs(f * v.v) - 0.05, 0.01 * Math.Abs(f * v.v) + 0.05)
      Assert.InRange(Double.Parse(righe(j).Groups(3).Value) - f * v.w, -0.01 * Math.Abs(f * v.w) - 0.05, 0.01 * Math.Abs(f * v.w) + 0.05)
    Next
  End Sub

End Module
