Imports System.IO
Imports MideVan
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' xUnit builds a new instance for each test, so each test gets its own folder in m_dir, and
''' Dispose removes it afterwards.
''' </summary>
Public Class DatiProgrammaTests
  Implements IDisposable

  Private ReadOnly m_dir As String = Path.Combine(Path.GetTempPath(), "est_" & Guid.NewGuid().ToString("N"))

  Public Sub Dispose() Implements IDisposable.Dispose
    If Directory.Exists(m_dir) Then Directory.Delete(m_dir, True)
  End Sub

  ' Builds a category the way the programs do: one branch, one folder, typed indices.
  Private Shared Function Genera(ByVal nomcat As String) As PrmParametri
    ' Only the "Generali" category gets parameters. Every parameter uses index 0, which is allowed
    ' because each type has its own index series.
    If nomcat <> "Generali" Then Return Nothing
    Dim par As New PrmParametri("Opzioni")
    Dim cart As PrmParCartella = par.AggiungiRamo("Interfaccia").AggiungiCartella("Generale")
    cart.AggiungiParIndiceStringa(0, "Lingua", New String() {"Automatico", "Italiano", "English"}, 0)
    cart.AggiungiParBoolean(0, "Tutto schermo", True)
    cart.AggiungiParColor(0, "Sfondo", Drawing.Color.White)
    cart.AggiungiParDoubleConvalidaMinMax(0, "Testi", UMis.Dimensione.Diretta, 0.5, 0.1, 2.0)
    Return par
  End Function

  ''' <summary>
  ''' Each call builds a new EstDatiProgramma on the same m_dir, so a later Avvia within one test
  ''' reads what an earlier one saved.
  ''' </summary>
  Private Function Avvia(ByVal lp As Est.LivelloProtezione) As EstDatiProgramma
    Dim dp As New EstDatiProgramma(m_dir, lp, "IS Prova", "pr", "prv", "prvb", "1",
                                   New MideVan03.Chiave.IndiceModulo() {MideVan03.Chiave.IndiceModulo.Muri}, "0001",
                                   New App.GeneraParametriDefault(AddressOf Genera), New String() {"Generali"}, Nothing, Nothing)
    Assert.True(dp.AvvioProgramma())
    Return dp
  End Function

  <Fact>
  Public Sub Premium_SenzaChiave_PartInDemo_NessunoENulloNo()
    Dim dp As EstDatiProgramma = Avvia(Est.LivelloProtezione.Premium)
    Assert.True(dp.DemoAttiva)
    Assert.False(dp.LiberaAttiva)
    ' Replacing "demo version" with "dimostrativa" lets the check hold whether the header comes
    ' out in English or Italian.
    Assert.Contains("dimostrativa", Avvia(Est.LivelloProtezione.Premium).IntestazioneProgramma().ToLower().Replace("demo version", "dimostrativa"))
    Assert.False(Avvia(Est.LivelloProtezione.Nessuno).DemoAttiva)
    Assert.False(Avvia(Est.LivelloProtezione.Nullo).DemoAttiva)
  End Sub

  <Fact>
  Public Sub ParametriPredefiniti_ModificatiESalvati_SiRileggonoAlProssimoAvvio()
    Dim dp As EstDatiProgramma = Avvia(Est.LivelloProtezione.Nessuno)
    ' 0.5 and True are the defaults given by Genera.
    Assert.Equal(0.5, dp.ParGlo(0).ParDouble(0))
    Assert.True(dp.ParGlo(0).ParBoolean(0))
    dp.ParGlo(0).ParDouble(0) = 1.5
    dp.ParGlo(0).ParColor(0) = Drawing.Color.FromArgb(255, 10, 20, 30)
    dp.ParGlo(0).ParIndiceStringa(0) = 2
    dp.SalvaParametriGlobali(0, Nothing)

    Dim dp2 As EstDatiProgramma = Avvia(Est.LivelloProtezione.Nessuno)
    Assert.Equal(1.5, dp2.ParGlo(0).ParDouble(0))
    ' Compared by ToArgb, because Color equality also compares name and known-color state, which a
    ' value rebuilt from ARGB on reading need not share.
    Assert.Equal(Drawing.Color.FromArgb(255, 10, 20, 30).ToArgb, dp2.ParGlo(0).ParColor(0).ToArgb)
    Assert.Equal(2, dp2.ParGlo(0).ParIndiceStringa(0))

    ' a language change rebuilds the parameters and keeps their values
    dp2.CodiceLingua = "en"
    ' The asserted 1.5 shows that rebuilding after the language change keeps the saved value,
    ' while Reimposta then brings back Genera's 0.5.
    dp2.RigeneraParametriGlobali(True, Nothing)
    Assert.Equal(1.5, dp2.ParGlo(0).ParDouble(0))
    dp2.ParGlo(0).Reimposta()
    Assert.Equal(0.5, dp2.ParGlo(0).ParDouble(0))
  End Sub

  <Fact>
  Public Sub EditorParametri_AccettaValoriNeiLimitiERifiutaGliAltri()
    Dim par As PrmParametri = Genera("Generali")
    ' the parameter window, as ApriGestioneParametriGlobali opens it
    Using frm As New EstFrmParametri
      frm.CodiceLingua = "en"
      frm.InfoParametri = par
      Dim ctl As AppCtrParametri = Trova(Of AppCtrParametri)(frm)
      Dim gri As DataGridView = Trova(Of DataGridView)(ctl)
      ' One row per parameter in the order Genera adds them, so row 1 is the Boolean and row 3 the
      ' Double.
      Assert.Equal(4, gri.Rows.Count)
      ' Formatted with the current culture so the decimal separator matches what the grid parses.
      gri.Rows(3).Cells(1).Value = (1.25).ToString(Globalization.CultureInfo.CurrentCulture)
      Assert.Equal(1.25, par.ParDouble(0))
      ' 5 exceeds the maximum of 2.0, so the previous 1.25 must survive.
      gri.Rows(3).Cells(1).Value = "5"
      Assert.Equal(1.25, par.ParDouble(0))
      gri.Rows(1).Cells(1).Value = False
      Assert.False(par.ParBoolean(0))
      ctl.Reimposta()
      Assert.True(par.ParBoolean(0))
    End Using
  End Sub

  <Fact>
  Public Sub EstraiStringaDaTesto_TrovaLaCoppiaIntera()
    Dim res As String = "x"
    ' "n" appears only inside the keys "sn" and "pn", so a partial key finds nothing and res stays
    ' untouched.
    Assert.False(MideVan03.FunzioniBanali.EstraiStringaDaTesto("|sn=3|pn=12|", "n", res, "="))
    Assert.Equal("x", res)
    ' "PN" finds "pn", so the key match ignores case.
    Assert.True(MideVan03.FunzioniBanali.EstraiStringaDaTesto("|sn=3|pn=12|", "PN", res, "="))
    Assert.Equal("12", res)
    ' A quoted pair containing spaces comes back whole, without the quotes.
    Assert.True(MideVan03.FunzioniBanali.EstraiStringaDaTesto("-a ""fileinp=c:\a b\x.gms"" -b", "fileinp", res, "="))
    Assert.Equal("c:\a b\x.gms", res)
  End Sub

  ''' <summary>
  ''' Depth-first: returns the first match in Controls order, or Nothing if there is none.
  ''' </summary>
  Private Shared Function Trova(Of T As Control)(ByVal c As Control) As T
    For Each s As Control In c.Controls
      If TypeOf s Is T Then Return DirectCast(s, T)
      Dim r As T = Trova(Of T)(s)
      If r IsNot Nothing Then Return r
    Next
    Return Nothing
  End Function

End Class
