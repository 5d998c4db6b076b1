Imports System.Globalization
Imports System.Threading
Imports MideVan
Imports Xunit

Public Class UMisTests
  Implements IDisposable

  ''' <summary>
  ''' Culture of the thread before the test, put back by Dispose.
  ''' </summary>
  Private ReadOnly m_cul As CultureInfo

  ''' <summary>
  ''' xUnit makes a new instance for each test and disposes it afterwards, so every test runs under
  ''' the invariant culture. The expected strings use its '.' decimal point and ',' group separator.
  ''' </summary>
  Public Sub New()
    m_cul = Thread.CurrentThread.CurrentCulture
    Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
  End Sub

  Public Sub Dispose() Implements IDisposable.Dispose
    Thread.CurrentThread.CurrentCulture = m_cul
  End Sub

  <Fact>
  Public Sub Convenzioni_ValoriSI_InUnitaTecniche()
    Dim con As New UMisConvenzioni
    Dim opz As UMis.OpzTesto = UMis.OpzTesto.Predefinito
    ' Forces are given in newtons: 12500 N shows as 12.50 kN with the default two decimals.
    Assert.Equal("12.50 kN", con.TestoMisura(12500.0, UMisConvenzioni.Tipologia.Forza, opz))
    ' With the force unit switched to daN, loads are expected to follow it: 12500 N / 10 =
    ' 1250.00.
    con.IndiceTipologia(UMisConvenzioni.Tipologia.Forza) = 2
    Assert.Equal("1250.00", con.TestoNumero(12500.0, UMisConvenzioni.Tipologia.Carichi, opz.OpzioniNumero))
    Assert.Equal("[daN]", con.TestoSimbolo(UMisConvenzioni.Tipologia.Forza, opz.OpzioniSimbolo))
    con.IndiceTipologia(UMisConvenzioni.Tipologia.Tensioni) = 4
    ' One kgf/cm² is 98066.5 Pa, so 2 × 98066.5 Pa shows as 2.00 once the stress unit is kgf/cm².
    ' TensDeform is expected to follow the Tensioni choice.
    Assert.Equal("2.00 kgf/cm²", con.TestoMisura(2.0 * 98066.5, UMisConvenzioni.Tipologia.TensDeform, opz))
    Assert.Equal("[mm]", con.TestoSimbolo(UMisConvenzioni.Tipologia.Millimetro))
    ' 0.25 g × 9.80665 m/s² = 2.4516625 m/s², compared to nine decimals.
    Assert.Equal(2.4516625, UMis.ConvertiAccelerazione(0.25, UMis.UnitaAccelerazione.g, UMis.UnitaAccelerazione.m_sec2), 9)
  End Sub

  <Fact>
  Public Sub Sistema_IndiciUnitaDelleLegende()
    Dim ums As New UMisSistema
    Dim opz As UMis.OpzTesto = UMis.OpzTesto.Predefinito
    Assert.Equal("[m/s]", ums.TestoSimbolo(UMisGrandezza.Velocita, opz.OpzioniSimbolo))
    ' The SI values become: 2500 J shown in kJ as 2.50, 10 m/s × 3.6 = 36 km/h, and π/2 rad = 90°.
    ums.IndiceUnita(UMis.Dimensione.Energia) = 2
    ums.IndiceUnita(UMis.Dimensione.Velocita) = 1
    ums.IndiceUnita(UMis.Dimensione.Angolo) = 1
    Assert.Equal("2.50", ums.TestoNumero(2500.0, UMisGrandezza.Energia, opz.OpzioniNumero))
    Assert.Equal("[kJ]", ums.TestoSimbolo(UMisGrandezza.Energia, opz.OpzioniSimbolo))
    Assert.Equal("36.00 km/h", ums.TestoMisura(10.0, UMisGrandezza.Velocita, opz))
    Assert.Equal("90.00 °", ums.TestoMisura(Math.PI / 2, UMisGrandezza.AngoloPiano, opz))
    ' No quantity gives no symbol and the bare number with two decimals.
    Assert.Equal("", ums.TestoSimbolo(UMisGrandezza.Nessuna, opz.OpzioniSimbolo))
    Assert.Equal("3.00", ums.TestoMisura(3.0, UMisGrandezza.Nessuna, opz))
  End Sub

  ''' <summary>
  ''' con5DopoPariDispari turns 0.125 into 0.12 because 2 is even, and 0.135 into 0.14 because 3 is
  ''' odd. Tronca cuts toward zero, Floor goes toward minus infinity and Normale rounds 0.125 up.
  ''' SfrondaDecimali drops the trailing zero of 2.50. Both Intelligente cases keep six significant
  ''' digits.
  ''' </summary>
  <Theory>
  <InlineData(UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari, 0.125, "0.12")>
  <InlineData(UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari, 0.135, "0.14")>
  <InlineData(UMis.OpzTestoNumero.MetodoArrotondamento.Tronca, -1.239, "-1.23")>
  <InlineData(UMis.OpzTestoNumero.MetodoArrotondamento.Floor, -1.231, "-1.24")>
  <InlineData(UMis.OpzTestoNumero.MetodoArrotondamento.Normale, 0.125, "0.13")>
  <InlineData(UMis.OpzTestoNumero.MetodoArrotondamento.ConSeparazione, 12345.678, "12,345.68")>
  <InlineData(UMis.OpzTestoNumero.MetodoArrotondamento.SfrondaDecimali, 2.5, "2.5")>
  <InlineData(UMis.OpzTestoNumero.MetodoArrotondamento.Intero, 2.5, "3")>
  <InlineData(UMis.OpzTestoNumero.MetodoArrotondamento.Intelligente, 0.000123456789, "0.000123457")>
  <InlineData(UMis.OpzTestoNumero.MetodoArrotondamento.Intelligente, 123456789.0, "123457000")>
  Public Sub OpzTestoNumero_MetodiDiArrotondamento(ByVal met As UMis.OpzTestoNumero.MetodoArrotondamento, ByVal v As Double, ByVal atteso As String)
    Dim opz As New UMis.OpzTestoNumero(met, 2, 6, -2, 0)
    Assert.Equal(atteso, opz.Testo(v))
  End Sub

  <Fact>
  Public Sub OpzTestoPredefinito_NuovoAOgniLettura()
    ' Predefinito must build new options on each read: lowering the decimals of one copy leaves
    ' the next read at 2.
    Dim opz As UMis.OpzTesto = UMis.OpzTesto.Predefinito
    opz.OpzioniNumero.Decimali = 0
    Assert.Equal(2, UMis.OpzTesto.Predefinito.OpzioniNumero.Decimali)
  End Sub

  <Fact>
  Public Sub Vettori_RegoleDeiChiamanti()
    ' a vector made with n places is indexed at once, then sorted by the second element
    Dim vor As New SDaTVector(Of GenCoppiaStr(Of Integer, Double))(3)
    vor(0) = New GenCoppiaStr(Of Integer, Double)(0, 1.0)
    vor(1) = New GenCoppiaStr(Of Integer, Double)(1, 3.0)
    vor(2) = New GenCoppiaStr(Of Integer, Double)(2, 2.0)
    ' Decreasing order on Ele2 puts 3.0, 2.0, 1.0 from first to last, so Ele1 reads 1, 2, 0.
    vor.Ordina(New GenCoppiaStr(Of Integer, Double).ConfrontaPerEle2Decr)
    Assert.Equal({1, 2, 0}, {vor(0).Ele1, vor(1).Ele1, vor(2).Ele1})
    ' Inserisci takes the value first, then the place
    Dim lst As New SDaTVector(Of Integer)
    ' Starting from 5, Inserisci(7, 0) gives 7, 5 and Elimina(1) removes the 5, leaving only 7.
    lst.Aggiungi(5)
    lst.Inserisci(7, 0)
    lst.Elimina(1)
    Assert.Equal(7, lst.Elemento(0))
    Assert.Equal(1, lst.Numero)
    ' setting past the end lengthens a vector; Rimuovi takes out the last
    Dim vs As New SDaVetStringhe
    vs(1) = "b"
    Assert.Equal(2, vs.Numero)
    vs.Rimuovi()
    Assert.Equal(1, vs.Numero)
    Dim vi As New SdaVetInteri(3)
    vi.Elemento(0) = 9 : vi.Elemento(1) = 4 : vi.Elemento(2) = 6
    ' Sorts in place: 9, 4, 6 become 4, 6, 9.
    vi.OrdCrescente()
    Assert.Equal({4, 6, 9}, vi.ToArray)
    Assert.True(vi.Contiene(6))
    ' a buffer made for n elements starts empty
    Dim buf As New SDaTBuffer(Of String)(4)
    Assert.Equal(0, buf.Numero)
  End Sub
End Class
