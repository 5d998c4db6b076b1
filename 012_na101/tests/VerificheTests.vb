Imports Xunit
Imports na101

''' <summary>The checks of "Esegui calcolo" on the new joint (IPE360 beam, IPE240 purlin, S275, M12 8.8).</summary>
Public Class VerificheTests

    <Fact>
    Public Sub PurlinTirataSenzaNervature()
        Dim ritorno As Integer
        NodoTests.AvviaDopoChiave()
        Dim ver As NA1_00_verifiche = Global.na101.My.MyProject.Forms.NA1_00_verifiche

        NA1_02_Module1.NA1_31_nerv_num = 0
        NodoTests.Sollecitazione({20000, 0, 0, 0, 0, 0})
        NA1_02_Module1.NA1_50_ver_principale(1, ritorno)
        Assert.Equal(1, ritorno)

        ' web in compression: beff = 1 + 1.4 + 5 (1.27 + 1.8) + 1 = 18.75 cm, dww = 36 - 2 (1.27 + 1.8),
        ' twc = 0.8; rho = (lambda_p - 0.2) / lambda_p^2
        Dim lp As Double = 0.932 * Math.Sqrt(18.75 * 29.86 * 2750 / (2100000 * 0.8 ^ 2))
        Assert.Equal(lp, NA1_02_Module1.NA1_34_ver_anima_lambda_p, 9)
        Assert.Equal((lp - 0.2) / lp ^ 2, NA1_02_Module1.NA1_34_ver_anima_Ro, 9)

        ' each bolt takes 5000 in tension: Ft,Rd = 0.9 8000 0.843 / 1.25 = 4855.7 governs (0.97)
        ' over the interaction (1.36)
        Assert.Equal(0.97, CDbl(ver.LB_ver_bul_valore.Text))
        Assert.Equal("Trazione", ver.LB_ver_bul_dadove.Text)

        ' the web, in tension only, shows its own factor, not the gussets' 2.62: Ft,wc,Rd = 33772
        ' (omega 0.908, beff 17.75, twc 0.8, fy / 1.05) over 10000
        Assert.Equal(3.38, CDbl(ver.LB_ver_anima.Text))
    End Sub

    <Fact>
    Public Sub SaldatureDeiFazzoletti()
        Dim ritorno As Integer
        NodoTests.AvviaDopoChiave()

        ' gussets set in by 20 mm from the purlin's flange tips; welds of leg 7 mm
        NA1_02_Module1.NA1_31_faz_rientr = 20
        NodoTests.Sollecitazione({0, 1000, 0, 0, 0, 0}, {0, 0, 0, 0, 10000, 0})
        NA1_02_Module1.NA1_50_ver_principale(1, ritorno)
        Assert.Equal(1, ritorno)
        Dim a As Double = 0.7 / Math.Sqrt(2)

        ' the shear at the node bends the lower welds (10 cm long) 1 cm above it (the plate)
        Assert.Equal(1000 * 1 * 5 / (4 * a * 10 ^ 3 / 12), NA1_02_Module1.NA1_34_ver_sal_n_orto(0, 0, 0), 6)
        ' and the purlin welds, inclined 11°, at the gussets' mid-length height above it
        Dim psi As Double = 11 * Math.PI / 180
        Dim L As Double = 10 / Math.Cos(psi)
        Dim braccio As Double = (10 + 57.2 - 50 * Math.Tan(psi)) / 10
        Assert.Equal(-1000 * Math.Sin(psi) / (4 * a * L) + 1000 * braccio * L / 2 / (4 * a * L ^ 3 / 12),
                     NA1_02_Module1.NA1_34_ver_sal_n_orto(1, 0, 0), 6)

        ' My on the lower welds: beads at 6 - 2 + a/2 and 1 cm (the gusset) + a further in,
        ' each of area 10 a
        Dim ff As Double = 6 - 2 + a / 2
        Dim gg As Double = ff - a - 1
        Dim Jyy As Double = 2 * (10 * a ^ 3 / 12 + 10 * a * ff ^ 2) + 2 * (10 * a ^ 3 / 12 + 10 * a * gg ^ 2)
        Assert.Equal(10000 * (ff + a / 2) / Jyy, NA1_02_Module1.NA1_34_ver_sal_n_orto(0, 1, 0), 6)
    End Sub

    <Fact>
    Public Sub BulloniM30()
        Dim ritorno As Integer
        NodoTests.AvviaDopoChiave()

        NA1_02_Module1.NA1_32_bul_dati.tipo = 10
        NodoTests.Sollecitazione({-500, 200, 100, 0, 0, 0})
        NA1_02_Module1.NA1_50_ver_principale(1, ritorno)
        Assert.Equal(1, ritorno)
        ' resistant area of M30: 5.61 cm²
        Assert.Equal(0.6 * 8000 * 5.61 / 1.25, NA1_02_Module1.NA1_34_ver_bul_FvRd, 6)
    End Sub

    <Fact>
    Public Sub PiastraConDueNervature()
        Dim ritorno As Integer
        NodoTests.AvviaDopoChiave()

        NA1_02_Module1.NA1_31_nerv_num = 2
        NodoTests.Sollecitazione({20000, 0, 0, 0, 0, 0})
        NA1_02_Module1.NA1_50_ver_principale(1, ritorno)
        Assert.Equal(1, ritorno)
        ' bolts at 100 - 20 = 80 mm, stiffeners of 10 mm at 60 - 5 = 55 mm: m2 = 80 - 55 - 5
        Assert.Equal(20.0, NA1_02_Module1.NA1_34_ver_flangia_leff_emm2, 9)
    End Sub

End Class
