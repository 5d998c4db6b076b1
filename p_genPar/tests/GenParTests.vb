Imports System.IO
Imports p_genPar
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' xUnit makes a new instance for each test and calls Dispose after it, so each test has its own
''' file and cleans it up.
''' </summary>
Public Class GenParTests
    Implements IDisposable

    ''' <summary>
    ''' A GUID in the name keeps tests that run in parallel from sharing a file.
    ''' </summary>
    Private ReadOnly nomfil As String = Path.Combine(Path.GetTempPath(), "PI_parame_" & Guid.NewGuid().ToString("N") & ".tx1")

    Public Sub Dispose() Implements IDisposable.Dispose
        If File.Exists(nomfil) Then File.Delete(nomfil)
    End Sub

    ' the tree as a program fills it, defaults included, then reads its parameter file
    Private Sub Riempi(ByVal pr As parametri_database, ByRef numErrori As Integer)
        Dim ritorno As Integer
        ' Clearing first lets Riempi rebuild the same tree on any database.
        gp3_AnnullaDatabase(pr)
        gp3_inserisciMen0(pr, 0, "Generale", ritorno) : Assert.Equal(1, ritorno)
        gp3_inserisciMen1(pr, 0, 0, "Parametri vari", "Varie", ritorno, "") : Assert.Equal(1, ritorno)
        gp3_InserisciIntero(pr, 0, 0, 12, 1, "Compatibilita' con DolmenPlan", 3, ritorno, 0, 0, 0, 0, -1) : Assert.Equal(1, ritorno)
        gp3_InserisciIntero(pr, 0, 0, 8, 8, "raggio trappola", 0, ritorno, 1, 20, 1, 1) : Assert.Equal(1, ritorno)
        ' Double 12 is accepted next to integer 12 because the two index ranges are separate.
        gp3_InserisciDouble(pr, 0, 0, 12, 0.1666, "lcr: moltipl. altezza libera asta", ritorno) : Assert.Equal(1, ritorno)
        gp3_impostazioniBase(nomfil, "DOLMENWIN [QuestoProgramma=PILASTRO] [Descrizione=parametri_pilastro]")
        ' With no file yet, gp3_leggidati writes one from the defaults just set.
        gp3_leggidati(pr, gp2_nomefilPar, numErrori)
    End Sub

    <Fact>
    Public Sub ValuesSurviveWriteAndRead()
        Dim pr1 As New parametri_database
        Dim numErrori As Integer = -1
        Dim ritorno As Integer

        Riempi(pr1, numErrori)          ' no file yet: it is made with the defaults
        Assert.Equal(0, numErrori)
        Assert.True(File.Exists(nomfil))
        Assert.Equal(1, pr1.VuteI(12))

        ' the editor changes its copy; accepted, it goes back and is saved
        gp3_copiaDataBase(pr1, gp2_dt)
        gp2_dt.VuteI(12) = 0
        gp2_dt.VuteI(8) = 15
        ' 0.35/3 has no exact decimal form. Saving with "R" round-trips it, so the exact
        ' comparison at the end holds.
        gp2_dt.VuteD(12) = 0.35 / 3
        ' The copy has its own value arrays, so the original keeps 1.
        Assert.Equal(1, pr1.VuteI(12))
        gp3_copiaDataBase(gp2_dt, pr1)
        gp3_salvadati(pr1, gp2_nomefilPar, ritorno)
        Assert.Equal(1, ritorno)
        Assert.StartsWith("DOLMENWIN [QuestoProgramma=PILASTRO]", File.ReadAllLines(nomfil)(0))

        Dim pr2 As New parametri_database
        ' The defaults are set again (1, 8, 0.1666), so the checks below prove the values came
        ' from the file.
        Riempi(pr2, numErrori)
        Assert.Equal(0, numErrori)
        Assert.Equal(0, pr2.VuteI(12))
        Assert.Equal(15, pr2.VuteI(8))
        Assert.Equal(0.35 / 3, pr2.VuteD(12))
    End Sub

    <Fact>
    Public Sub WrongEntriesAreRefused()
        Dim pr As New parametri_database
        Dim ritorno As Integer
        Dim numErrori As Integer

        Riempi(pr, numErrori)
        gp3_InserisciIntero(pr, 0, 1, 13, 0, "submenu not defined", 0, ritorno) : Assert.Equal(0, ritorno)
        gp3_InserisciIntero(pr, 0, 0, 12, 0, "index used", 0, ritorno) : Assert.Equal(0, ritorno)
        ' MAXPAR itself is a valid index, and one past it is refused.
        gp3_InserisciDouble(pr, 0, 0, parametri_database.GP1_MAXPAR + 1, 0, "out of range", ritorno) : Assert.Equal(0, ritorno)
        gp3_inserisciMen1(pr, 5, 0, "menu not defined", "", ritorno) : Assert.Equal(0, ritorno)

        ' lines naming no parameter, or holding no number, are counted and skipped
        File.AppendAllLines(nomfil, {"I   77 3   not a parameter", "D   12 abc", "I    8 9"})
        gp3_leggidati(pr, nomfil, numErrori)
        Assert.Equal(2, numErrori)
        Assert.Equal(9, pr.VuteI(8))
    End Sub

    <Fact>
    Public Sub EditorShowsSubmenuAndDependencies()
        Dim ritorno As Integer
        Dim pr As New parametri_database
        Dim numErrori As Integer

        Riempi(pr, numErrori)
        gp3_InserisciIntero(pr, 0, 0, 99, 0, "Catene ferri: disegno linea di separazione", 3, ritorno)
        gp3_InserisciIntero(pr, 0, 0, 100, 16711680, "Catene ferri: colore linea di separazione", 1, ritorno, 0, 0, 0, 0, 99)
        gp3_copiaDataBase(pr, gp2_dt)
        ' This is set to 1 to show that costruisciTutto puts it back to 0.
        gp2_accettato = 1

        Using fin As New FinPar
            fin.costruisciTutto(0, 1, ritorno)
            ' Submenu 1 of menu 0 was never defined.
            Assert.Equal(0, ritorno)
            fin.costruisciTutto(0, 0, ritorno)
            Assert.Equal(1, ritorno)
            Assert.Equal(0, gp2_accettato)

            ' Editors are found through their gp1_voce Tag; labels have none.
            Dim editori = fin.Controls.OfType(Of TableLayoutPanel)().Single().Controls.Cast(Of Control)().Where(Function(c) TypeOf c.Tag Is gp1_voce).ToList()
            ' The five editors are integers 12, 8, 99, 100 and double 12.
            Assert.Equal(5, editori.Count)
            Dim colore = editori.Single(Function(c) CType(c.Tag, gp1_voce).indice = 100)
            Dim disegno = CType(editori.Single(Function(c) CType(c.Tag, gp1_voce).indice = 99), CheckBox)
            ' Parameter 100 depends on 99, which starts at 0.
            Assert.False(colore.Enabled)
            ' Setting Checked raises CheckedChanged, which writes gp2_dt and refreshes
            ' dependencies.
            disegno.Checked = True
            Assert.True(colore.Enabled)
            Assert.Equal(1, gp2_dt.VuteI(99))
            ' The editor works on the copy gp2_dt, so pr is unchanged.
            Assert.Equal(0, pr.VuteI(99))
        End Using
    End Sub

End Class
