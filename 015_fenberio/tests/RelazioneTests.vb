Imports System.IO
Imports System.Windows.Forms
Imports p_gest.gest
Imports fenberio
Imports Xunit

' The module state of the program is shared: its tests run one after another in this class.
Public Class RelazioneTests
    Implements IDisposable

    ''' <summary>
    ''' Runs the report program's startup and chapter writers against a private copy of a sample
    ''' job, and checks the files they write. Each test instance copies the "radice" folder beside
    ''' the test binaries into a new temp folder, starts a timer that answers modal dialogs, and
    ''' deletes the folder in Dispose. Most tests first call AvviaDopoControlloChiave, which repeats
    ''' the startup reads and fills the program's shared module variables. They then drive a default
    ''' form instance and read the saved chapter back through Capitolo. Module state and default
    ''' forms outlive each test, so a test sees only what its own start reloads or what it sets by
    ''' hand.
    ''' </summary>
    Private ReadOnly radice As String = Path.Combine(Path.GetTempPath(), "rd1_" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Holds "title: text" for each dialog the timer closed; tests assert it is empty to show the
    ''' run raised no warning or error box.
    ''' </summary>
    Private ReadOnly messaggi As New List(Of String)
    ''' <summary>
    ''' A Windows Forms timer ticks through the UI thread's message loop, and a modal dialog runs
    ''' its own loop, so Tick still fires while the program is blocked inside a message box.
    ''' </summary>
    Private chiudi As Timer

    Public Sub New()
        ' The Guid in radice gives each instance its own copy, so a test may delete or rewrite job
        ' files without affecting the fixture or other tests.
        CopiaCartella(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "radice"), radice)
        ' message boxes are answered and their title and text kept
        chiudi = New Timer With {.Interval = 200}
        AddHandler chiudi.Tick, Sub()
                                    ' ToList takes a snapshot because closing a form changes
                                    ' Application.OpenForms during the loop.
                                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        ' Only modal forms whose type lies outside the fenberio
                                        ' namespace are treated as message boxes; the program's
                                        ' own forms stay open even when shown modally.
                                        If f.Modal AndAlso f.GetType().Namespace <> "fenberio" Then
                                            ' The body text is read by reflection from a private
                                            ' field msgbox_text; if the type has no such field, ?.
                                            ' yields Nothing and CStr gives an empty string, so
                                            ' the entry is just the title and ": ".
                                            messaggi.Add(f.Text & ": " & CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(f)))
                                            f.Close()
                                        End If
                                    Next
                                End Sub
        chiudi.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        chiudi.Dispose()
        ' The timer is disposed first so it stops ticking, then the whole temp tree is removed
        ' recursively.
        Directory.Delete(radice, True)
    End Sub

    ''' <summary>
    ''' Recursive copy: File.Copy runs without overwrite, so it would throw on an existing target,
    ''' which the new Guid folder rules out.
    ''' </summary>
    Private Shared Sub CopiaCartella(da As String, a As String)
        Directory.CreateDirectory(a)
        For Each f In Directory.GetFiles(da) : File.Copy(f, Path.Combine(a, Path.GetFileName(f))) : Next
        For Each d In Directory.GetDirectories(da) : CopiaCartella(d, Path.Combine(a, Path.GetFileName(d))) : Next
    End Sub

    ' What RD1_00_principale_Load does after the key check, up to the first read that fails.
    Private Function AvviaDopoControlloChiave() As Integer
        ' The return value names the stage that stopped the start: 0 folders, 1 job parameters, 2
        ' 3D view files, 3 deformed/snow/wind/traction views, 4 calculation date, 5 3D data, 6
        ' restraints, sections or thicknesses, 7 member files, 8 log file, and 99 when the end is
        ' reached; tests compare with 99 so a failure shows the stage.
        Dim ritorno As Integer
        Dim frm As RD1_00_principale = Global.fenberio.My.MyProject.Forms.RD1_00_principale
        ' The root in the command data points at the temp copy, so every job and custom folder
        ' resolves inside radice.
        DatiCnd = "|diroot=" & radice & "|dachi=dol3d|"
        Gestionale.ge3_DefinisciGenerali("RELAZIONE INTERATTIVA", "RD", "18")
        Gestionale.ge4_DatiDaRigaComando(DatiCnd)
        Gestionale.ge3_DefinisciCartelleDefault(DatiCnd, ritorno)
        If ritorno = 0 Then Return 0
        ' These four paths end with a backslash because later code appends file names directly,
        ' e.g. RD1_34_PathSup & "RelViste.i3o".
        RD1_34_PathCus = Gestionale.ge2_dir.dirCus & "\Relazione\"
        RD1_34_PathSup = Gestionale.ge2_dir.dirlav & "\RelSup\"
        RD1_34_PathRel = Gestionale.ge2_dir.dirlav & "\Relazione\"
        RD1_34_PathLogoTmp = Gestionale.ge2_dir.dirTem & "\RD_logo.tmp"
        frm.RD1_10_controllo_cartelleCustom()
        frm.RD1_10_controllo_cartelleLavori()
        frm.RD1_10_leggiParametrilavoro(ritorno) : If ritorno = 0 Then Return 1
        frm.RD1_10_controllo_presenzaFile()
        frm.RD1_10_pnn_principale()
        frm.RD1_10_imposta_canarini()
        frm.RD1_10_Imm3D_LeggiRelVisteInput(ritorno) : If ritorno = 0 Then Return 2
        frm.RD1_10_Imm3D_contaQuante()
        ' A missing output views file is not an error; the step is skipped and the start goes on.
        If File.Exists(RD1_34_PathSup & "RelViste.i3o") Then
            frm.RD1_10_Imm3D_LeggiRelVisteOutput(ritorno) : If ritorno = 0 Then Return 2
        End If
        frm.RD1_50_LeggiRelVisteDefoOut(ritorno) : If ritorno = 0 Then Return 3
        frm.RD1_50_LeggiRelVisteNeveOut(ritorno) : If ritorno = 0 Then Return 3
        frm.RD1_50_LeggiRelVisteVentoOut(ritorno) : If ritorno = 0 Then Return 3
        frm.RD1_50_LeggiRelVisteTraconOut(ritorno) : If ritorno = 0 Then Return 3
        frm.RD1_10_leggiDataCalcolo(ritorno) : If ritorno = 0 Then Return 4
        RD1_50_lettura_dati_3d(ritorno) : If ritorno = 0 Then Return 5
        RD1_10_leggiSchedaVincoli(RD1_34_numVincoli, 500, RD1_34_v1, RD1_34_v2, RD1_34_v3, RD1_34_v4, RD1_34_v5, RD1_34_v6, RD1_34_v7, RD1_34_v8, RD1_34_v9, RD1_34_v10, ritorno)
        If ritorno = 0 Then Return 6
        RD1_10_leggiSchedaSezioni(ritorno) : If ritorno = 0 Then Return 6
        RD1_10_leggiSezioniAste()
        RD1_10_leggiSchedaSpessori(ritorno) : If ritorno = 0 Then Return 6
        RD1_10_leggiSpessoriGusci()
        frm.RD1_10_leggiTraviContinue(ritorno) : If ritorno = 0 Then Return 7
        frm.RD1_10_leggiPilastri(ritorno) : If ritorno = 0 Then Return 7
        frm.RD1_10_leggiPlinti(ritorno) : If ritorno = 0 Then Return 7
        frm.RD1_10_leggiPiastreSetti(ritorno) : If ritorno = 0 Then Return 7
        frm.RD1_10_quotaTrave()
        frm.RD1_10_leggiNodiAcciaio(ritorno) : If ritorno = 0 Then Return 7
        frm.RD1_10_AperturaFileLog(ritorno) : If ritorno = 0 Then Return 8
        ' The beam comparisons run only when at least one continuous beam was read, and the pillar
        ' checks below only when a pillar was read.
        If RD1_34_TrLette > 0 Then
            frm.RD1_10_ConfrontoDataTRC()
            frm.RD1_10_cercaFileVecchiExe(RD1_34_TrLette, RD1_34_ClsFck, RD1_34_TrFlag, RD1_34_TrNomfil, "trave continua")
            frm.RD1_10_ConfrontoMaterialeTRC()
        End If
        If RD1_34_PlLetti > 0 Then
            frm.RD1_10_ConfrontoDataSalvataggio(RD1_34_PlLetti, RD1_34_Pl_Data, RD1_34_PlFlag, RD1_34_PlNomfil, "pilastri")
            frm.RD1_10_cercaFileVecchiExe(RD1_34_PlLetti, RD1_34_Pl_fck, RD1_34_PlFlag, RD1_34_PlNomfil, "pilastri")
            ' Pillar concrete is compared with the beam picked by RD1_34_TrIndiceElev, a module
            ' variable kept between starts, which is why a test resets it to 0 after a start that
            ' changed it.
            frm.RD1_10_ConfrontoMateriale(RD1_34_ClsFck(RD1_34_TrIndiceElev), RD1_34_PlLetti, RD1_34_Pl_fck, RD1_34_PlFlag, RD1_34_PlNomfil, RD1_34_Pl_classe, "pilastri")
        End If
        frm.RD1_10_RiconosciTipoFond()
        ' All 31 entries, indices 0 to 30, are reset to -1 on every start, so values from a
        ' previous test do not carry over.
        For i As Integer = 0 To 30 : RD1_34_AccCarp(i) = -1 : Next
        frm.RD1_10_stampaMsgInfo()
        ' When the seismic check returns 0 the spectrum part is skipped and the start still counts
        ' as complete; for the sample job it returns 2, as Sismica asserts.
        If RD1_50_CalcoloSismico_() = 0 Then Return 99
        Dim dirlav As String = Gestionale.ge2_dir.dirlav
        ' The spectra are drawn only when this temp file exists, and the ritorno values of these
        ' reads are not checked, so a failed read still ends with 99.
        If File.Exists(dirlav & "\c3_spettri_rel.tmp") Then
            frm.RD1_10_leggiDatiSpettri(dirlav & "\c3_spettri_rel.tmp", ritorno)
            ' The drawing settings are set before the two bitmaps are made; the two calls differ
            ' only in file name, arrays and the last argument, 0 or 1.
            CB1_modulo.CB4_ImpostazioniIniziali(600, 400, Drawing.Pens.Red, Drawing.Pens.Blue, Drawing.Pens.Orchid, Drawing.Pens.Green)
            RD1_50_fil_leggiFileBicolonna(dirlav & "\c3_spettro_eserc_h.tmp", RD1_34_TEsH, RD1_34_AccEsH, ritorno)
            RD1_50_fil_leggiFileBicolonna(dirlav & "\c3_spettro_elast_h.tmp", RD1_34_TElH, RD1_34_AccElH, ritorno)
            RD1_50_fil_leggiFileBicolonna(dirlav & "\c3_spettro_eserc_v.tmp", RD1_34_TEsV, RD1_34_AccEsV, ritorno)
            RD1_50_fil_leggiFileBicolonna(dirlav & "\c3_spettro_elast_v.tmp", RD1_34_TElV, RD1_34_AccElV, ritorno)
            ' Each of the four acceleration arrays goes through RD1_50_conversioneAccG before
            ' plotting; the period arrays are passed unchanged.
            RD1_50_conversioneAccG(RD1_34_AccEsH)
            RD1_50_conversioneAccG(RD1_34_AccElH)
            RD1_50_conversioneAccG(RD1_34_AccEsV)
            RD1_50_conversioneAccG(RD1_34_AccElV)
            CB1_modulo.CB4_CreaBitmapSpettro(RD1_34_PathSup & "Spettro_ori.bmp", RD1_34_TEsH, RD1_34_TElH, RD1_34_AccEsH, RD1_34_AccElH, 0)
            CB1_modulo.CB4_CreaBitmapSpettro(RD1_34_PathSup & "Spettro_ver.bmp", RD1_34_TEsV, RD1_34_TElV, RD1_34_AccEsV, RD1_34_AccElV, 1)
        End If
        Return 99
    End Function

    ' A chapter of the report as its form writes it: the form is opened (its Load reads the
    ' settings), then saved into the job's Relazione folder.
    Private Function Capitolo(frm As Form, nome As String, salva As Action(Of String)) As String
        ' The destination sits in the job's Relazione folder under ge2_dir.dirlav, the same folder
        ' as RD1_34_PathRel.
        Dim destinazione As String = Path.Combine(Gestionale.ge2_dir.dirlav, "Relazione", nome)
        salva(destinazione)
        ' Some save actions press a save-and-close button, so the form may already be disposed;
        ' Close is called only when it is not.
        If Not frm.IsDisposed Then frm.Close()
        ' The chapters are read with Encoding.Default, the system ANSI code page, not UTF-8.
        Dim testo As String = File.ReadAllText(destinazione, Text.Encoding.Default)
        ' Any "|pedice=" marker left in the output fails the test; the writers must turn such
        ' markers into RTF, such as the f{\sub ck} that Materiali checks.
        Assert.DoesNotContain("|pedice=", testo)
        Return testo
    End Function

    <Fact>
    Public Sub Impostazioni()
        Assert.Equal(99, AvviaDopoControlloChiave())
        Dim frm = Global.fenberio.My.MyProject.Forms.RD1_00_impostazioni
        frm.Show()
        frm.Tb_comune.Text = "Moncalieri"
        ' Enter goes through the form's TbKeyDown, which takes in the typed value before the save
        ' button is pressed.
        frm.TbKeyDown(frm.Tb_comune, New KeyEventArgs(Keys.Enter))
        frm.Bt_salvaEchiudi.PerformClick()
        Assert.Contains("Moncalieri", File.ReadAllText(RD1_34_PathSup & "RD_PropRel.txt"))
        ' the job's settings are read back on the next start
        Dim ritorno As Integer
        ' Clearing the variable first proves that the value asserted next was read back from
        ' RD_PropRel.txt.
        RD1_31_comune = ""
        Global.fenberio.My.MyProject.Forms.RD1_00_impostazioni.RD1_10_fil_aprifile(RD1_34_PathSup & "RD_PropRel.txt", ritorno)
        Assert.Equal("Moncalieri", RD1_31_comune)
        Assert.Empty(messaggi)
    End Sub

    <Fact>
    Public Sub IntroduzioneCarichiEAllegati()
        Assert.Equal(99, AvviaDopoControlloChiave())
        RD1_34_txt_dadove = 0
        Dim testo = Global.fenberio.My.MyProject.Forms.RD1_00_testoUtente
        testo.Show()
        testo.Tb_testo.Text = "Pilastro isolato in calcestruzzo armato."
        testo.Bt_salvaEchiudi.PerformClick()
        ' no attachments chosen yet: the job has no RD_allegati.imp
        Dim frm = Global.fenberio.My.MyProject.Forms.RD1_00_IntrEcarichi
        frm.Show()
        ' The introduction's save button both writes and closes the form, so Capitolo finds it
        ' disposed.
        Dim rtf = Capitolo(frm, "RD_rel_illustrativa.rtf", Sub(d) frm.Bt_SalvaChiu_intr.PerformClick())
        Assert.Contains("PILASTRO 30X30 DI PROVA", rtf)
        Assert.Contains("Pilastro isolato in calcestruzzo armato.", rtf)
        Assert.Contains("Condizione 1 - Peso proprio", rtf)
        Assert.Contains("Caso  1  SLU sismica", rtf)
        Assert.Empty(messaggi)
    End Sub

    <Fact>
    Public Sub Materiali()
        Assert.Equal(99, AvviaDopoControlloChiave())
        Dim frm = Global.fenberio.My.MyProject.Forms.RD1_00_materiali
        frm.Show()
        Dim rtf = Capitolo(frm, "RD_materiali.rtf", Sub(d) frm.RD1_10_SalvataggioRelMat(d, 0))
        Assert.Contains("PILASTRO 30X30 DI PROVA", rtf)
        Assert.Contains("CARATTERISTICHE MECCANICHE DEI MATERIALI", rtf)
        ' the job's concrete and steel, from its continuous beam T1.trc, in N/mm2
        Assert.Contains("membrature in elevazione, C25/30", rtf)
        Assert.Contains("f{\sub ck} = 25 ", rtf)
        ' With fck = 25 N/mm2, 0.85 × 25 / 1.5 = 14.17, the design strength the chapter prints.
        Assert.Contains("f{\sub cd} = 14.17", rtf)
        Assert.Contains("di tipo B450C,", rtf)
        Assert.Contains("f{\sub yk} = 450 ", rtf)
        Assert.Empty(messaggi)
    End Sub

    <Fact>
    Public Sub Sismica()
        Assert.Equal(99, AvviaDopoControlloChiave())
        Assert.Equal(2, RD1_50_CalcoloSismico_())        ' SLU case with the seismic action, quadratic sum
        Dim frm = Global.fenberio.My.MyProject.Forms.RD1_00_sismica
        frm.Show()
        Dim rtf = Capitolo(frm, "RD_sismica.rtf", Sub(d) frm.RD1_10_SalvataggioRelSis(d, 0))
        Assert.Contains("zona sismica 2.", rtf)              ' ag = 0.18 g
        Assert.Contains("  1       0.210            100.0", rtf)
        Assert.Empty(messaggi)
    End Sub

    <Fact>
    Public Sub NeveEVento()
        Assert.Equal(99, AvviaDopoControlloChiave())
        Dim ritorno As Integer
        Global.fenberio.My.MyProject.Forms.RD1_00_principale.RD1_10_Scrivi_rel_neveVento("CARICHI NEVE E VENTO", ritorno)
        Assert.Equal(1, ritorno)
        ' This chapter is written to the temp file RL1.RL5_nomefile_tmp_(1), not to the Relazione
        ' folder, so it is read from there; ritorno 1 marks success.
        Dim rtf = File.ReadAllText(RL1.RL5_nomefile_tmp_(1), Text.Encoding.Default)
        Assert.Contains("qs = 1.20 kN/m", rtf)
        Assert.Contains("p = 0.53 kN/m", rtf)
        Assert.DoesNotContain("|pedice=", rtf)
    End Sub

    <Fact>
    Public Sub RischioSismicoClassiPrimaEDopo()
        Assert.Equal(99, AvviaDopoControlloChiave())
        ' 016's form computes as its Load does after its key check; the chapter is written from it as Bt_rischio_Click does
        Dim ritorno As Integer
        ' The Using block disposes the other program's form once its chapter has been written.
        Using calcolo As New Global.RischioSismico.RS1_00_principale
            calcolo.RS1_10_AssegnaDaStr3d()
            Global.RischioSismico.SB1_10_controlloDati_rischioSismicoConv()
            Global.RischioSismico.SB1_10_Calcoli_rischioSismicoConv()
            calcolo.RS1_10_pnn_aggiorna()
            Global.fenberio.My.MyProject.Forms.RD1_00_principale.RD1_10_Scrivi_rel_rischioSismico(calcolo, ritorno)
        End Using
        Assert.Equal(1, ritorno)
        Dim rtf = File.ReadAllText(RL1.RL5_nomefile_tmp_(1), Text.Encoding.Default)
        ' " +" in the patterns lets the test pass whatever number of spaces sits between the
        ' columns.
        Assert.Matches("Classe PAM +D +B", rtf)
        Assert.Matches("Classe IS-V +C +A", rtf)
        Assert.Matches("CLASSE DI RISCHIO +D +B", rtf)
        Assert.Empty(messaggi)
    End Sub

    <Fact>
    Public Sub Tabulati()
        Assert.Equal(99, AvviaDopoControlloChiave())
        Dim frm = Global.fenberio.My.MyProject.Forms.RD1_00_tabulati
        frm.Show()
        ' the attachments window opens on the job's user image; closed without a choice, no RD_allegati.imp
        frm.Bt_allegati_tab.PerformClick()
        Dim allegati = Global.fenberio.My.MyProject.Forms.RD1_00_Allegati
        ' Single also asserts that exactly one attachment checkbox is listed.
        Assert.Equal("Pilastro P1 in elevazione", allegati.Pn_elenco_all.Controls.OfType(Of CheckBox)().Single().Text)
        allegati.Close()
        frm.Ck_DatiStr_tab.Checked = True
        Dim rtf = Capitolo(frm, "RD_tabulati.rtf", Sub(d) frm.Bt_SalvaChiu_tab.PerformClick())
        Assert.Contains("DATI DELLA STRUTTURA", rtf)
        Assert.Contains("R 30x30 cm   calcestruzzo C25/30", rtf)
        Assert.Empty(messaggi)
    End Sub

    <Fact>
    Public Sub Fondazioni()
        Assert.Equal(99, AvviaDopoControlloChiave())
        Dim frm = Global.fenberio.My.MyProject.Forms.RD1_00_fondazioni
        frm.Show()
        frm.Ck_nodi.Checked = True
        Dim rtf = Capitolo(frm, "RD_fondazioni.rtf", Sub(d) frm.RD1_10_SalvataggioRelFond(d, 0))
        Assert.Contains("INCASTRO", rtf)
        Assert.Contains(" 1 |Incastro            |  infinito  |", rtf)
        Assert.Empty(messaggi)
    End Sub

    <Fact>
    Public Sub RiepilogoSegnalaPilastriPrecedentiIlCalcolo()
        Assert.Equal(99, AvviaDopoControlloChiave())
        Dim riepilogo = File.ReadAllLines(RD1_34_PathRel & "RD_riepilogo.txt")
        Assert.Contains("PILASTRI", riepilogo)
        Assert.Contains(riepilogo, Function(r) r.StartsWith("- Rilevati pilastri progettati antecedentemente"))
        Assert.Contains(riepilogo, Function(r) r.StartsWith("P1    "))     ' saved 2026-01-10, calculation 2026-01-15
    End Sub

    <Fact>
    Public Sub FileDelLavoroAssenti()
        ' without the job's parameters the start stops with the reading error
        File.Delete(Path.Combine(radice, "lavori", "esempio", "parametrilavoro"))
        ' Without parametrilavoro the start stops at stage 1 and exactly one read-error box is
        ' recorded.
        Assert.Equal(1, AvviaDopoControlloChiave())
        Assert.Single(messaggi, Function(m) m.StartsWith("RELAZIONE INTERATTIVA: Errore in lettura del file") AndAlso m.Contains("parametrilavoro"))

        ' without the load cases the introduction tells to run them again and is saved with a notice for the table
        messaggi.Clear()
        ' An empty parameters file passes the read, so the start now reaches 99 and the missing
        ' casi.txt is what gets tested.
        File.WriteAllText(Path.Combine(radice, "lavori", "esempio", "parametrilavoro"), "")
        File.Delete(Path.Combine(radice, "lavori", "esempio", "casi.txt"))
        Assert.Equal(99, AvviaDopoControlloChiave())
        Dim frm = Global.fenberio.My.MyProject.Forms.RD1_00_IntrEcarichi
        frm.Show()
        ' ritorno is preset to -1 so the later assertion of 1 shows the method set it.
        Dim ritorno As Integer = -1
        frm.RD1_10_SalvataggioRelIntr(RD1_34_PathRel & "RD_rel_illustrativa.rtf", ritorno)
        frm.Close()
        Assert.Equal(1, ritorno)
        Assert.Contains(messaggi, Function(m) m.EndsWith("Eseguire un nuovo calcola casi per generare il file."))
        Assert.Contains("FILE CASI.TXT ASSENTE", File.ReadAllText(Path.Combine(Gestionale.ge2_dir.dirlav, "Relazione", "RD_rel_illustrativa.rtf"), Text.Encoding.Default))
    End Sub

    <Fact>
    Public Sub SismicaLivelliRigidiEPeriodoTc()
        ' two levels, the upper one rigid
        File.AppendAllText(Path.Combine(radice, "lavori", "esempio", "struttur.str"), "2 [livelli]" & vbCrLf & "0 0.15 0 5" & vbCrLf & "3 0.15 1 3" & vbCrLf)
        Assert.Equal(99, AvviaDopoControlloChiave())
        Dim frm = Global.fenberio.My.MyProject.Forms.RD1_00_sismica
        frm.Show()
        Dim rtf = Capitolo(frm, "RD_sismica.rtf", Sub(d) frm.RD1_10_SalvataggioRelSis(d, 0))
        ' The heading is expected twice, once in the chapter index and once in its body.
        Assert.Equal(2, Text.RegularExpressions.Regex.Matches(rtf, "LIVELLI RIGIDI").Count)   ' index and body
        Assert.Contains("calcolo del periodo T{\sub c} corrispondente", rtf)
        Assert.Empty(messaggi)
    End Sub

    <Fact>
    Public Sub SismicaConUnCasoSLUNonSismico()
        ' a second SLU case, without the seismic action, after the seismic one
        Dim lavoro As String = Path.Combine(radice, "lavori", "esempio")
        Dim righe = File.ReadAllLines(Path.Combine(lavoro, "combinaz.tot"))
        File.WriteAllLines(Path.Combine(lavoro, "combinaz.tot"), {"2"}.Concat(righe.Skip(1).Take(9)).Concat({"2", "SLU fondamentale", "1", "TIPOVER=SLU|", "1", "1", "1.3", "", "0"}).Concat(righe.Skip(10)))
        ' The second case gets its own file, a copy of the first one's.
        File.Copy(Path.Combine(lavoro, "astec1"), Path.Combine(lavoro, "astec2"))
        Assert.Equal(99, AvviaDopoControlloChiave())
        Assert.Equal(2, RD1_50_CalcoloSismico_())
    End Sub

    <Fact>
    Public Sub TabulatiSenzaCartellaFondazioni()
        Directory.Delete(Path.Combine(radice, "lavori", "esempio", "fondaz"), True)
        Assert.Equal(99, AvviaDopoControlloChiave())
        Dim frm = Global.fenberio.My.MyProject.Forms.RD1_00_tabulati
        frm.Show()
        frm.Ck_DatiStr_tab.Checked = True
        Assert.Contains("DATI DELLA STRUTTURA", Capitolo(frm, "RD_tabulati.rtf", Sub(d) frm.Bt_SalvaChiu_tab.PerformClick()))
        Assert.Empty(messaggi)
    End Sub

    <Fact>
    Public Sub TraviOrdinatePerQuota()
        ' beams T1 at 6 m and T2 at 3 m: by elevation T2 comes first
        RD1_34_TrLette = 2
        RD1_34_Tab_FilePresenti(5) = 1
        ' The elevation array is cleared so values left by earlier tests cannot change the order.
        Array.Clear(RD1_34_Tr_quotanNd3Dini, 0, RD1_34_Tr_quotanNd3Dini.Length)
        RD1_34_Tr_quotanNd3Dini(0) = 6
        RD1_34_Tr_quotanNd3Dini(1) = 3
        RD1_34_Tab_nomTravi(0) = "T1.txt"
        RD1_34_Tab_nomTravi(1) = "T2.txt"
        Using frm As New RD1_00_tabulati
            ' With elevations 6 and 3, ordering by elevation puts index 1 (T2) before index 0
            ' (T1), giving {1, 0}.
            frm.RD1_10_CriteriOrd(1)
        End Using
        Assert.Equal({1, 0}, RD1_34_Tab_TraviOrd.Take(2))
    End Sub

    <Fact>
    Public Sub TestoUtenteRiapertoERisalvato()
        Assert.Equal(99, AvviaDopoControlloChiave())
        RD1_34_txt_dadove = 0
        For volta As Integer = 1 To 2
            ' A new instance each time, not the default form, makes the second opening load the
            ' saved file; the second pass saves without edits, and the file must still hold both
            ' lines.
            Dim testo As New RD1_00_testoUtente
            testo.Show()
            If volta = 1 Then testo.Tb_testo.Text = "Pilastro isolato." & vbCrLf & "Fondazione a plinto."
            testo.Bt_salvaEchiudi.PerformClick()
        Next
        Assert.Equal("Pilastro isolato." & vbCrLf & "Fondazione a plinto.", File.ReadAllText(RD1_34_PathSup & "Descr_opere.txt"))
    End Sub

End Class
