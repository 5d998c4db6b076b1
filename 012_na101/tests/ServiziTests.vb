Imports System.Globalization
Imports System.IO
Imports System.Threading
Imports Xunit
Imports na101

''' <summary>The program's services (number formatting, plane geometry, tables, text report, profiles).</summary>
Public Class ServiziTests

    <Fact>
    Public Sub FormattaAdAmpiezzaFissa()
        Dim cultura As CultureInfo = Thread.CurrentThread.CurrentCulture
        ' the integer part fills the width: truncated, not rounded up to a fourth digit
        Assert.Equal("999", frm.formatta.formatta2_(999.7, "(fs_03)"))
        ' decimals cut to the width, with no (cd_)
        Assert.Equal("12.5  ", frm.formatta.formatta2_(12.50001, "(fd_06)"))
        ' a period, as everywhere else, under a culture with the decimal comma
        Thread.CurrentThread.CurrentCulture = New CultureInfo("it-IT")
        Try
            Assert.Equal("12.500", frm.formatta.formatta2_(12.50001, "(cd_05)(fd_06)(zr_0)"))
        Finally
            Thread.CurrentThread.CurrentCulture = cultura
        End Try
    End Sub

    <Fact>
    Public Sub GeometriaPiana()
        Dim xc, yc, x1, x2, y1, y2 As Double
        Dim xi(1), yi(1) As Double
        Dim n As Integer

        v2d.op_vett_piani_cond.centro_cerchio(0, 0, 2, 0, 0, 2, xc, yc)
        Assert.Equal(1.0, xc, 9)
        Assert.Equal(1.0, yc, 9)
        ' circles of radius 1 and 3 touching from outside: the contact is 1 from the first centre
        v2d.op_vett_piani_cond.intersezioni_cerchi(0, 0, 1, 4, 0, 3, xi, yi, n)
        Assert.Equal(1, n)
        Assert.Equal(1.0, xi(0), 9)
        ' arc from 315° through 0° to 135°: it reaches the top of the circle
        v2d.op_vett_piani_cond.limitiArco(0, 0, 1, 7 * Math.PI / 4, Math.PI, x1, x2, y1, y2)
        Assert.Equal(1.0, y2, 9)
        ' x = 0.5 meets the arc from 270° through 0° to 90° at 300° and at 60°
        v2d.op_vett_piani_cond.intersezioni_retta_arco(1, 0, -0.5, 0, 0, 1, 3 * Math.PI / 2, Math.PI, xi, yi, n)
        Assert.Equal(2, n)
        Assert.Equal(1, v2d.op_vett_piani_cond.vettore_interno_da_angoli_(5, 1, 1))
        ' two nearly vertical lines
        Assert.True(v2d.op_vett_piani_cond.rette_quasi_parallele_(Math.PI / 2 - 0.01, -Math.PI / 2 + 0.01, 0.1))
    End Sub

    <Fact>
    Public Sub TabellaConDodiciColonne()
        Dim ritorno As Integer
        Dim tab As New datiTabella
        tab.rd1_impostazioniBase(ritorno, , , 3, 12)
        For c As Integer = 0 To 11
            tab.rd2_definisciColonna(c, ritorno)
        Next
        tab.rd3_assegnazionePuntatori(ritorno)
        Assert.Equal(1, ritorno)
        Assert.Equal(11, tab.tb_punCoT(11))
    End Sub

    <Fact>
    Public Sub RelazioneTestoAcapo()
        Dim ritorno As Integer
        NodoTests.AvviaDopoChiave()
        Dim rx As New RX1_relazione_cond
        rx.RX5_impostazioni_iniziali(, , , 20)
        rx.RX5_apertura_file(ritorno)
        Assert.Equal(1, ritorno)
        ' the last line of the paragraph is exactly 20 characters
        rx.RX5_ins_testo(New String("a"c, 20) & " " & New String("b"c, 20))
        rx.RX5_chiusura_file()
        Assert.Equal(New String("a"c, 20) & vbCrLf & New String("b"c, 20) & vbCrLf, File.ReadAllText(rx.RX5_nomefile_tmp_()))
    End Sub

    <Fact>
    Public Sub ProfiloUPNConNomeMinuscolo()
        Dim nCont As Integer
        Dim nVert(1) As Integer
        Dim xP(1, 20), yP(1, 20), rp(1, 20) As Double
        Dim profilo As New profili.datiProfilo With {.Nome = "upn200", .h = 200, .b = 75, .a = 8.5, .e = 11.5, .R = 11.5, .r1 = 6}
        profili.legProf_cond.CreaProfilo(profilo, nCont, nVert, xP, yP, rp)
        ' the channel outline, not the 16 vertices of an I section
        Assert.NotEqual(16, nVert(0))
    End Sub

    <Fact>
    Public Sub SpostamentoAssegnatoConVirgolaDecimale()
        Dim cultura As CultureInfo = Thread.CurrentThread.CurrentCulture
        NodoTests.AvviaDopoChiave()
        Dim sol As NA1_00_sollecitazioni = Global.na101.My.MyProject.Forms.NA1_00_sollecitazioni
        Dim tb As Windows.Forms.TextBox = sol.tb_sol_deltaX_ass_valore_c
        Thread.CurrentThread.CurrentCulture = New CultureInfo("it-IT")
        Try
            NA1_02_Module1.NA1_31_sol_deltaX_tipo = 2
            NA1_02_Module1.NA1_31_sol_deltaX_ass_valore = 12.5
            sol.NA1_11_pnn_sol_deltaX()
            ' the box shown and left as it is
            sol.TbValuta(tb)
            Assert.Equal(12.5, NA1_02_Module1.NA1_31_sol_deltaX_ass_valore)
            ' a value typed, then Escape and leaving the box
            tb.Text = "3"
            sol.TbRipristina(tb)
            sol.TbValuta(tb)
            Assert.Equal(12.5, NA1_02_Module1.NA1_31_sol_deltaX_ass_valore)
        Finally
            Thread.CurrentThread.CurrentCulture = cultura
        End Try
    End Sub

End Class
