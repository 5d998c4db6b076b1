Imports MideVan
Imports p_calsez.pfd_classePrincipale
Imports p_calsez.calcoli_CA
Imports p_calsez.materialiCA08_funzioniedati
Imports Xunit

Public Class FessurazioneTests

  ' Rectangular section 100 x 50 (cm), 5 bars of 20 mm, 4 cm from the lower face at 20 cm spacing,
  ' M = 15000 daNm, stresses with n = 15 as the wall program prepares them for the service cases.
  ' Hand calculation (NTC08 C4.1.2.2.4.6): x from b x^2/2 = n As (d - x), ss = n M (d - x) / Icr,
  ' hc,eff = 2.5 (h - d), esm - ecm = [ss - kt fctm/rho (1 + Es/Ecm rho)] / Es,
  ' sr,max = k3 c + k1 k2 k4 fi / rho (bars no farther apart than 5 (c + fi/2)).
  <Fact>
  Public Sub AperturaFessureComeACalcoloManuale()
    Dim pfd As New PfdEc2(50, 200, 20, 4, 10)
    Dim pmat As New materiali08_dati
    Dim af As Double = Math.PI / 4 * 2.0 ^ 2
    CA2_inserSezRett(pfd, 100, 50)
    For Each z As Double In {-40.0, -20.0, 0.0, 20.0, 40.0}
      CA2_InseriscsiFerro(pfd, z, 4, af, 1, -1)
    Next
    CA2_inserisciMaterialiTA(pfd, pmat)
    CA2_impostaTolleranze(pfd, 0.1)
    pfd.npnt_ec2 = 0 : pfd.tipoflex_ec2 = 1
    pfd.solage_ec2(1) = 1500000.0
    pfd.Ec2_calcolodeformazioni(1)

    Dim wk, epsm, sr1, sr2 As Double
    Assert.True(EstPCalSez.NTC08Fessurazione(pfd, pmat, 0.4, 0.8, 0.5, 3.4, 0.425, wk, epsm, sr1, sr2))

    Dim b As Double = 100, h As Double = 50, d As Double = 46, n As Double = 15, asf As Double = 5 * af
    Dim x As Double = n * asf / b * (-1 + Math.Sqrt(1 + 2 * b * d / (n * asf)))
    Dim icr As Double = b * x ^ 3 / 3 + n * asf * (d - x) ^ 2
    Dim ss As Double = n * 1500000.0 * (d - x) / icr
    Dim rho As Double = asf / (b * 2.5 * (h - d))
    Dim es As Double = pmat.m82_esacc_()
    Dim eps As Double = (ss - 0.4 * pmat.m82_fctm_() / rho * (1 + es / pmat.m82_ecm_() * rho)) / es
    Assert.True(eps > 0.6 * ss / es)
    Dim sr As Double = 3.4 * 3.0 + 0.8 * 0.5 * 0.425 * 2.0 / rho

    Assert.Equal(eps, epsm, 6)
    Assert.Equal(sr, sr1, 3)
    Assert.Equal(1.3 * (h - x), sr2, 3)
    Assert.Equal(eps * sr, wk, 5)

    ' whole section compressed (N = -300000 daN, compression negative): no crack
    pfd.solage_ec2(1) = 0
    pfd.solage_ec2(3) = -300000.0
    pfd.Ec2_calcolodeformazioni(1)
    Assert.Equal(0, pfd.errore_ec2)
    Assert.False(EstPCalSez.NTC08Fessurazione(pfd, pmat, 0.4, 0.8, 0.5, 3.4, 0.425, wk, epsm, sr1, sr2))
  End Sub

End Class
