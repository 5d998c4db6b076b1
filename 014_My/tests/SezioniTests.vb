Imports System.Globalization
Imports System.Threading
Imports Xunit

''' <summary>
''' Sezioni del pilastro di prova di PilastroTests (stessa classe, per avviarlo una volta sola e
''' non in parallelo): sezioni standard, finestra delle sezioni, segmenti orientati.
''' </summary>
Partial Public Class PilastroTests

    <Fact>
    Public Sub SezionePoligonaleHaAreaPositiva()
        Dim ritorno As Integer
        Dim ds As New daltedor.sezioni_database(10, 100)
        Avvio()
        ' esagono inscritto in un cerchio di diametro 20
        daltedor.sezioni_varie.se3_inserisciSezioneStandard(ds, "POLIGONALE", ritorno, 20, 0, 6)
        Assert.Equal(1, ritorno)
        Assert.Equal(259.81, ds.seS_Acls, 2)
        Assert.True(ds.seC_Acls(0) > 0)
    End Sub

    <Fact>
    Public Sub FinestraSezioniConLaVirgolaDecimaleNonTroncaLeMisure()
        Dim cultura As CultureInfo = Thread.CurrentThread.CurrentCulture
        Dim ritorno As Integer
        PilastroDiProva(-15000)
        daltedor.sezioni_varie.se3_inserisciSezioneStandard(pi3(0), "RETTANGOLARE", ritorno, 30.5, 40)
        Thread.CurrentThread.CurrentCulture = New CultureInfo("it-IT")
        Try
            Using f As New SezioInp
                f.riempiPannello(0)
                ' entra ed esce dalla casella della base
                f.TbValuta(f.c_dim0)
                Assert.Equal(30.5, pi3(0).dimen_(0), 6)
                ' una sezione generica: z del primo vertice
                pi3(0).se2_tipo = "GENERICA"
                f.riempiPannello(0)
                f.TbValuta(f.cz_(0))
                Assert.Equal(-15.25, pi3(0).se2_Zver(0, 0), 6)
            End Using
        Finally
            Thread.CurrentThread.CurrentCulture = cultura
        End Try
    End Sub

    <Fact>
    Public Sub SegmentoGiaOrdinatoPerXNonSiScambia()
        Dim x1 As Double = 0, y1 As Double = 5, x2 As Double = 10, y2 As Double = 0
        Assert.Equal(0, v2d.op_vett_piani_cond.orientaSegmento_(x1, y1, x2, y2))
        Assert.Equal(0.0, x1)
        Assert.Equal(10.0, x2)
    End Sub

End Class
