Imports System.IO
Imports fenberio
Imports Xunit

' More chapters of RelazioneTests, started the same way.
Partial Public Class RelazioneTests

    <Fact>
    Public Sub FondazioniPlinto()
        ' a plinth restraint: Wk 3, angle 0, 120 x 100 x 60 cm, offsets 10, 0 and 5 cm
        File.WriteAllText(Path.Combine(radice, "lavori", "esempio", "vincoli"), "1" & vbLf & "P plinto" & vbLf & "3 0 120 100 60 10 0 5" & vbLf)
        Assert.Equal(99, AvviaDopoControlloChiave())
        Dim frm = Global.fenberio.My.MyProject.Forms.RD1_00_fondazioni
        frm.Show()
        frm.Ck_nodi.Checked = True
        frm.Bt_SalvaChiu_fond.PerformClick()
        Assert.Contains(" 1 |plinto              |     3      |     0     |   120  |   100  |  60   |   10   |   0    |   5    |",
                        File.ReadAllText(RD1_34_PathRel & "RD_fondazioni.rtf", Text.Encoding.Default))
        Assert.Empty(messaggi)
    End Sub

    <Fact>
    Public Sub TipologieDeiBlocchi()
        ' beam reports with blocks A (3 lines), B (5 lines), B, A: the second A is type 1 again
        Dim a = {"Trave ->", "C25/30", "<-"}
        Dim b = {"Trave ->", "C28/35", "B450C", "staffe 8/20", "<-"}
        Dim nomi = {a, b, b, a}.Select(Function(righe, i)
                                             Dim f = Path.Combine(radice, "T" & i & ".txt")
                                             File.WriteAllLines(f, righe)
                                             Return f
                                         End Function).ToArray()
        Dim ritorno As Integer = 1
        Using frm As New RD1_00_tabulati
            frm.RD1_10_Bloc_gestione_blocchi(4, nomi, {1, 1, 1, 1}, ritorno)
        End Using
        Assert.Equal(1, ritorno)
        Assert.Equal(2, RD1_34_Bloc_nroblocchi)
        Assert.Equal({0, 1, 1, 0}, RD1_34_Bloc_puntatori.Take(4))
    End Sub

    <Fact>
    Public Sub RiepilogoSegnalaTraviDiMaterialiDiversi()
        ' a second elevation beam T2 of C28/35, saved with T1 (C25/30) after the calculation
        Dim lavoro As String = Path.Combine(radice, "lavori", "esempio")
        File.WriteAllText(Path.Combine(lavoro, "T2.trc"), File.ReadAllText(Path.Combine(lavoro, "T1.trc")).Replace("T1.txt", "T2.txt").Replace("fck = 250", "fck = 280").Replace("C25/30", "C28/35"))
        Assert.Equal(99, AvviaDopoControlloChiave())
        RD1_34_TrIndiceElev = 0       ' kept by the module: the next start chooses from beam 0 again
        Dim riepilogo = File.ReadAllLines(RD1_34_PathRel & "RD_riepilogo.txt")
        Assert.Contains(riepilogo, Function(r) r.StartsWith("- Rilevate travi in elevazione di materiali diversi."))
        Assert.Contains("T1    C25/30", riepilogo)
        Assert.Contains("T2    C28/35", riepilogo)
    End Sub

    <Fact>
    Public Sub FondazioneDellUnicaTraveAlSecondoAvvio()
        ' foundation beams T1 (C25/30) and T2 (C28/35); the next start has T1 alone, now C30/37
        Dim lavoro As String = Path.Combine(radice, "lavori", "esempio")
        Dim trave As String = File.ReadAllText(Path.Combine(lavoro, "T1.trc")).Replace("TipologiaTravata = 0", "TipologiaTravata = 2")
        File.WriteAllText(Path.Combine(lavoro, "T1.trc"), trave)
        File.WriteAllText(Path.Combine(lavoro, "T2.trc"), trave.Replace("T1.txt", "T2.txt").Replace("fck = 250", "fck = 280").Replace("C25/30", "C28/35"))
        Dim frm = Global.fenberio.My.MyProject.Forms.RD1_00_principale
        Assert.Equal(99, AvviaDopoControlloChiave())
        frm.RD1_10_SceltaClsFond(RD1_34_TrLette, RD1_34_ClsFck, RD1_34_TrFlag, RD1_34_TrNomfil, RD1_34_ClsClasse, "travi")
        File.Delete(Path.Combine(lavoro, "T2.trc"))
        File.WriteAllText(Path.Combine(lavoro, "T1.trc"), trave.Replace("fck = 250", "fck = 300").Replace("C25/30", "C30/37"))
        Assert.Equal(99, AvviaDopoControlloChiave())
        Assert.Equal(0, RD1_34_FondTipo)
        frm.RD1_10_SceltaClsFond(RD1_34_TrLette, RD1_34_ClsFck, RD1_34_TrFlag, RD1_34_TrNomfil, RD1_34_ClsClasse, "travi")
        Assert.Contains("Classe di calcestruzzo: C30/37", File.ReadAllLines(RD1_34_PathRel & "RD_riepilogo.txt"))
    End Sub

    <Fact>
    Public Sub MaterialiSenzaFondazioneDopoUnLavoroConFondazione()
        ' T1 was a foundation beam and the chapter's settings keep the foundation concrete ticked; the next start has T1 in elevation again
        Dim trave As String = Path.Combine(radice, "lavori", "esempio", "T1.trc")
        Dim testo As String = File.ReadAllText(trave)
        File.WriteAllText(trave, testo.Replace("TipologiaTravata = 0", "TipologiaTravata = 2"))
        Assert.Equal(99, AvviaDopoControlloChiave())
        File.WriteAllText(RD1_34_PathSup & RD1_34_Pannelli, "Ck_cls_fond_mat                         1" & vbCrLf)
        File.WriteAllText(trave, testo)
        Assert.Equal(99, AvviaDopoControlloChiave())
        Dim frm = Global.fenberio.My.MyProject.Forms.RD1_00_materiali
        frm.Show()
        Dim rtf = Capitolo(frm, "RD_materiali.rtf", Sub(d) frm.RD1_10_SalvataggioRelMat(d, 0))
        Assert.Contains("membrature in elevazione, C25/30", rtf)
        Assert.DoesNotContain("impiegata per le fondazioni", rtf)
        Assert.Empty(messaggi)
    End Sub

    <Fact>
    Public Sub DmaxConLaVirgolaDecimale()
        ' Italian regional settings: 31,5 mm typed in the elevation Dmax box and confirmed with Enter
        Assert.Equal(99, AvviaDopoControlloChiave())
        Dim cultura = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("it-IT")
        Try
            Dim frm = Global.fenberio.My.MyProject.Forms.RD1_00_materiali
            frm.Show()
            frm.Tb_Dmax_elev_mat.Text = "31,5"
            frm.TbKeyDown(frm.Tb_Dmax_elev_mat, New Windows.Forms.KeyEventArgs(Windows.Forms.Keys.Enter))
            frm.Close()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = cultura
        End Try
        Assert.Equal(31.5, RD1_31_Dmax(0))
    End Sub

End Class
