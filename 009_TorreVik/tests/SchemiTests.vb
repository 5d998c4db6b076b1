Imports System.IO
Imports MideVan
Imports TorreVik
Imports Xunit

''' <summary>
''' Gli schemi ferri (Dati > Schemi Armatura) sul muro di un lavoro nuovo: fusto rettangolare di
''' 30 x 300 su una fondazione di 300 x 60, modulo di 100, copriferro di 5.
''' </summary>
Public Class SchemiTests

    ''' <summary>
    ''' Lo schema 1 scelto nel dialogo mette nel muro i ferri che lo script descrive per la sua
    ''' geometria: 100/20 ferri di monte da 14 mm a 5 dal paramento, dai ferri inferiori della
    ''' fondazione alla testa meno il copriferro; le verifiche del fusto li trovano e ne calcolano
    ''' le tensioni.
    ''' </summary>
    <Fact>
    Public Sub SchemaScelto_MetteNelMuroIFerriDelloScript()
        Avvio()
        Using prc As New Principale, sch As New SchemiInseriscii
            sch.FormPrincipale = prc
            ' all'apertura: vista dell'armatura, schemi copiati nella cartella Custom ed elencati
            sch.Show()
            Dim i As Integer = -1
            For k As Integer = 0 To sch.c_lstsch.Items.Count - 1
                If sch.c_lstsch.Items(k).ToString().Contains("mr_001") Then i = k
            Next
            Assert.Equal(13, sch.c_lstsch.Items.Count)
            Assert.Contains("[V] - mr_001 (ferri continui - passo 20 - forza 1)", sch.c_lstsch.Items(i).ToString())
            ' scelto e confermato: i ferri si disegnano nella finestra principale
            sch.c_lstsch.SelectedIndex = i
            sch.Button1.PerformClick()
            Assert.False(sch.Visible)
            ' il timer della finestra principale resta vivo dopo la sua chiusura
            prc.Timer1.Stop()
        End Using
        Assert.Equal(4, fe1_nrofor)
        ' ferro 0: fusto lato di monte
        Assert.Equal("ferrimuro_xz", fe1_tipfer(0))
        Assert.Equal(1.4, fe1_diamet(0), 9)
        Assert.Equal(5, fe1_nrofer(0))
        Dim n As Integer = fe1_nrover(0)
        Assert.Equal(3, n)
        Assert.Equal(cp1_fx(0, 1, 0, 3), fe1_Xfor(0, 1), 3)
        Assert.Equal(cp2_fz(2, 0) + 1.4, fe1_Zfor(0, 1), 3)
        Assert.Equal(cp1_fx(0, 0, 0, 3), fe1_Xfor(0, n - 1), 3)
        Assert.Equal(cp1_cz(0, 0, 0, 3) - 5.0, fe1_Zfor(0, n - 1), 3)
        Assert.Equal(-45.0, fe1_Yfor(0, 0), 3)
        Assert.Equal(45.0, fe1_Yfin(0), 3)
        ' ferro 2: fondazione, inferiori da valle a monte con i risvolti
        Assert.Equal("ferrifond_xz", fe1_tipfer(2))
        Assert.Equal(cp2_fx(3, 0), fe1_Xfor(2, 1), 3)
        Assert.Equal(cp2_fz(3, 0), fe1_Zfor(2, 1), 3)
        Assert.Equal(cp2_fx(2, 0), fe1_Xfor(2, 2), 3)
        ' a meta' fusto la sezione di verifica ha i 5 ferri di monte e i 5 di valle
        Dim fs As SDaTVector(Of InfoFerro3D) = ModuloCalcolo.FerriInSezione_fusto(0.5 * (cp1_cz(0, 0, 0, 0) + cp1_cz(0, 1, 0, 0)), 1)
        Assert.Equal(10, fs.Numero)
        ' acciaio B450C, come lo sceglie Dati > Materiali
        CalcolaValoriAcc(2)
        Dim ritorno As Integer
        FEM_temp_AttrMT = 0
        FEM_temp_ka = True
        FemLocale.fe3_CalcolaFem(True, ritorno)
        Assert.Equal(1, ritorno)
        ' al piede la tensione dei ferri di monte e' quella di M / (0.9 d As), meno quel che toglie N
        Dim e As Integer = RIS_num_elv - 2
        Dim stima As Double = RIS_sol_elv_Mom(e, 0) / (0.9 * (30 - 5) * 5 * Math.PI / 4 * 1.4 ^ 2)
        Assert.InRange(RIS_sol_elv_TensAccMax(e, 0), 0.8 * stima, 1.05 * stima)
    End Sub

    ''' <summary>
    ''' Regole dell'interprete: una variabile si sostituisce anche dopo un nome che la contiene
    ''' ("ab+a"), il ramo else si esegue se il test e' falso, e un ferro senza diametro assegnato ha
    ''' il diametro dei ferri di forza 1 (14 mm) in cm come gli altri.
    ''' </summary>
    <Fact>
    Public Sub Interprete_VariabiliRamiEDiametroPredefinito()
        Avvio()
        Dim f As String = Path.Combine(m_dir, "prova.dbs")
        File.WriteAllLines(f, {"call nome_schema(prova)",
                               "fineintroduzione:",
                               "dim a, ab, r, s",
                               "a = 0.25",
                               "ab = 2",
                               "r = ab+a",
                               "if r > 3 then",
                               "s = 1",
                               "else",
                               "s = 2*(r-math.sqrt(4))",
                               "end if",
                               "call inizio_ferro()",
                               "call chiudi_ferro()"})
        SchemiFerri.sf3_esegui(f, 0, 0)
        Assert.Equal(2.25, sf2_var_valore(SchemiFerri.sf3_punvar_("r")), 9)
        Assert.Equal(0.5, sf2_var_valore(SchemiFerri.sf3_punvar_("s")), 9)
        Assert.Equal(1, fe1_nrofor)
        Assert.Equal(1.4, fe1_diamet(0), 9)
    End Sub

    ''' <summary>
    ''' Su un sistema con la virgola decimale i valori con decimali che l'interprete rimette nel
    ''' testo (una parentesi, una variabile, il diametro corrente di 14 mm) restano col punto che
    ''' legge.
    ''' </summary>
    <Fact>
    Public Sub Interprete_DecimaliConLaVirgolaDelSistema()
        Avvio()
        Dim f As String = Path.Combine(m_dir, "decimali.dbs")
        File.WriteAllLines(f, {"call nome_schema(decimali)",
                               "fineintroduzione:",
                               "dim a, b",
                               "call inizio_ferro()",
                               "a = (1/4)+2",
                               "b = a+diametrocorrente",
                               "call chiudi_ferro()"})
        Dim cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("it-IT")
        Try
            SchemiFerri.sf3_esegui(f, 0, 0)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = cultura
        End Try
        Assert.Equal(2.25, sf2_var_valore(SchemiFerri.sf3_punvar_("a")), 9)
        Assert.Equal(3.65, sf2_var_valore(SchemiFerri.sf3_punvar_("b")), 9)
    End Sub

    ''' <summary>
    ''' Una riga che l'interprete non conosce, o un file che manca, fermano lo script e il chiamante
    ''' riceve l'esito 0 (il messaggio dell'errore si chiude da se').
    ''' </summary>
    <Fact>
    Public Sub Interprete_ErroreArrivaAlChiamante()
        Avvio()
        Dim f As String = Path.Combine(m_dir, "errato.dbs")
        File.WriteAllLines(f, {"call nome_schema(errato)", "fineintroduzione:", "riga sconosciuta"})
        Dim chiudi As EventHandler = Sub()
                                         For Each m As Windows.Forms.Form In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).ToList()
                                             If m.Modal Then m.Close()
                                         Next
                                     End Sub
        Dim esito, esitoFile As Integer
        AddHandler Windows.Forms.Application.Idle, chiudi
        Try
            esito = 1
            SchemiFerri.sf3_esegui(f, esito, 0)
            esitoFile = 1
            SchemiFerri.sf3_esegui(Path.Combine(m_dir, "mancante.dbs"), esitoFile, 1)
        Finally
            RemoveHandler Windows.Forms.Application.Idle, chiudi
        End Try
        Assert.Equal(0, esito)
        Assert.Equal(0, esitoFile)
    End Sub

    ''' <summary>
    ''' Un test il cui lato sinistro non si valuta (una parentesi non chiusa) ferma lo script come
    ''' ogni errore, anche se il lato destro si valuta.
    ''' </summary>
    <Fact>
    Public Sub Interprete_ErroreNelTestArrivaAlChiamante()
        Avvio()
        Dim f As String = Path.Combine(m_dir, "test_errato.dbs")
        File.WriteAllLines(f, {"call nome_schema(errato)", "fineintroduzione:", "if (1 > 0 then", "end if"})
        Dim chiudi As EventHandler = Sub()
                                         For Each m As Windows.Forms.Form In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).ToList()
                                             If m.Modal Then m.Close()
                                         Next
                                     End Sub
        Dim esito As Integer = 1
        AddHandler Windows.Forms.Application.Idle, chiudi
        Try
            SchemiFerri.sf3_esegui(f, esito, 0)
        Finally
            RemoveHandler Windows.Forms.Application.Idle, chiudi
        End Try
        Assert.Equal(0, esito)
    End Sub

End Class
