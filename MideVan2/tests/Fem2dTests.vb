Imports MideVan2
Imports MideVan2.FemUtl.Utili
Imports Xunit

Public Class Fem2dTests

    Private Const EJ As Double = 2.0E+9
    Private Const Rigida As Double = 1.0E+14

    ''' <summary>Modello come lo costruisce il programma: nodi, aste, tre incognite per nodo (rotazione, verticale, orizzontale).</summary>
    Private Shared Function Modello(ByVal punti(,) As Double) As fem2d
        Dim f As New fem2d(250, 250, 750, 100, 600, 20)
        Dim r As Integer
        ResettaTutto(f)
        For i As Integer = 0 To punti.GetUpperBound(0)
            AggiungiNodo_(f, punti(i, 0), punti(i, 1), "|n=" & i & "|", 1)
        Next
        For i As Integer = 1 To f.fem_nnod - 1
            AggiungiAsta(f, i, i + 1, EJ / 1000, 500, 1000, r, "|tipo=trave|")
        Next
        For n As Integer = 1 To f.fem_nnod
            AggiungiIncognita(f, r, "|Tipo=rotazione|")
            AggiungiIncognita(f, r, "|Tipo=verticale|")
            AggiungiIncognita(f, r, "|Tipo=orizzontale|")
            For a As Integer = 1 To f.fem_nast
                For e As Integer = 0 To 1
                    If f.fem_ast(a, e) = n Then
                        f.fem_minc(a, 3 * e + 1) = f.fem_ninc - 2
                        f.fem_minc(a, 3 * e + 2) = f.fem_ninc - 1
                        f.fem_minc(a, 3 * e + 3) = f.fem_ninc
                    End If
                Next
            Next
        Next
        Return f
    End Function

    Private Shared Sub Risolvi(ByVal f As fem2d)
        Dim r As Integer
        f.fem_risolvo_sistema_str(r)
        Assert.Equal(1, r)
        f.fem_risolvo_sistema_car(r)
        Assert.Equal(1, r)
    End Sub

    <Fact>
    Public Sub Mensola_CaricoInPuntaECaricoRipartito()
        ' mensola orizzontale di luce 400 in due aste, incastrata nel nodo 1
        Dim f As fem2d = Modello(New Double(,) {{0, 0}, {200, 0}, {400, 0}})
        For i As Integer = 1 To 3
            aggiungi_molla_(f, i, Rigida, 0)
        Next
        ' P = 10 verso il basso in punta: v = -P L³/(3 EJ), rotazione oraria P L²/(2 EJ)
        AggiungiCaricoConcentratoSuIncognita(f, 8, -10)
        Risolvi(f)
        Assert.Equal(-10 * 400 ^ 3 / (3 * EJ), f.fem_X(8), 7)
        Assert.Equal(10 * 400 ^ 2 / (2 * EJ), f.fem_X(7), 9)
        Dim reaz(3) As Double
        f.fem_reazioni(reaz, 1, 1)
        Assert.Equal(10, reaz(2), 6)
        Assert.Equal(-10 * 400, reaz(1), 4)
        Assert.Equal(-4000, f.fem_mom_(1, 0), 4)
        Assert.Equal(-2000, f.fem_mom_(1, 200), 4)
        Assert.Equal(10, f.fem_tag_(2, 100), 6)

        ' q = 0,05 verso il basso su tutta la luce: v(L) = -q L⁴/(8 EJ), v(L/2) = -17 q L⁴/(384 EJ), M(0) = -q L²/2
        ResettaCarichiAgenti(f)
        AggiungiCaricoAstaVerticaleGlobale(f, 1, 0.05, 0.05)
        AggiungiCaricoAstaVerticaleGlobale(f, 2, 0.05, 0.05)
        Risolvi(f)
        Assert.Equal(-0.05 * 400 ^ 4 / (8 * EJ), f.fem_X(8), 7)
        Assert.Equal(-17 * 0.05 * 400 ^ 4 / (384 * EJ), f.fem_X(5), 7)
        Assert.Equal(-0.05 * 400 ^ 2 / 2, f.fem_mom_(1, 0), 4)
        Dim dx, dy As Double
        f.fem_spostam(2, 200, 1, dx, dy)
        Assert.Equal(f.fem_X(8), dy, 7)
    End Sub

    <Fact>
    Public Sub TraveSuMolle_CaricoInMezzeria()
        ' appoggi elastici k alle estremita', carico P in mezzeria
        Dim f As fem2d = Modello(New Double(,) {{0, 0}, {300, 0}, {600, 0}})
        Const k As Double = 500, P As Double = 20
        aggiungi_molla_(f, 2, k, 0)
        aggiungi_molla_(f, 3, Rigida, 0)
        aggiungi_molla_(f, 8, k, 0)
        AggiungiCaricoConcentratoSuIncognita(f, 5, -P)
        Risolvi(f)
        ' cedimento delle molle P/(2k) piu' la freccia P L³/(48 EJ)
        Assert.Equal(-P / (2 * k), f.fem_X(2), 7)
        Assert.Equal(-P / (2 * k) - P * 600 ^ 3 / (48 * EJ), f.fem_X(5), 7)
        Dim reaz(3) As Double
        f.fem_reazioni(reaz, 3, 1)
        Assert.Equal(P / 2, reaz(2), 6)
        Assert.Equal(P * 600 / 4, f.fem_mom_(1, 300), 4)
        Assert.Equal(P * 600 / 4, f.fem_mom_(2, 0), 4)
    End Sub

    <Fact>
    Public Sub Fusto_CaricoOrizzontaleEDeformazioneImpressa()
        ' mensola verticale con i nodi dall'alto in basso, incastrata alla base, spinta verso x negativi
        Dim f As fem2d = Modello(New Double(,) {{0, 0}, {0, -150}, {0, -300}})
        For i As Integer = 7 To 9
            aggiungi_molla_(f, i, Rigida, 0)
        Next
        AggiungiCaricoAstaOrizzontaleGlobale(f, 1, -0.02, -0.02)
        AggiungiCaricoAstaOrizzontaleGlobale(f, 2, -0.02, -0.02)
        Risolvi(f)
        ' freccia in testa q H⁴/(8 EJ) verso x negativi; alla base |M| = q H²/2, fibre tese dalla parte opposta al carico
        Assert.Equal(-0.02 * 300 ^ 4 / (8 * EJ), f.fem_X(3), 7)
        Assert.Equal(-0.02 * 300 ^ 2 / 2, f.fem_mom_(2, 150), 4)
        Dim reaz(3) As Double
        f.fem_reazioni(reaz, 3, 1)
        Assert.Equal(0.02 * 300, reaz(3), 6)

        ' tirante tra due nodi fissi con accorciamento impresso: trazione E A |eps|
        Dim t As New fem2d(10, 10, 30, 10, 10, 1)
        Dim r As Integer
        AggiungiNodo_(t, 0, 0, "", 1)
        AggiungiNodo_(t, 100, -50, "", 1)
        AggiungiAsta(t, 1, 2, 1, 2, 20000, r, "|Tirante=0|")
        t.fem_lamimp(t.fem_nast) = -0.001
        For i As Integer = 1 To 6
            AggiungiIncognita(t, r, "")
            aggiungi_molla_(t, i, Rigida, 0)
        Next
        For k As Integer = 1 To 6
            t.fem_minc(1, k) = k
        Next
        Risolvi(t)
        Assert.Equal(40, t.fem_nor_(1, 30), 6)
    End Sub

End Class
