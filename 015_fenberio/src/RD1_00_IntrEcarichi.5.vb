' Holds part of a form that edits the introductory report: one method makes sure a user text file
' exists in the RD1_34_PathSup folder and passes it to RL1.RL5_ins_fileTxt, and the CheckedChanged
' handlers check that the images or counts behind each image option exist before the option can
' stay ticked. All image handlers follow the same pattern. Ticking an option whose images are
' missing shows an error, then sets RD1_34_disattivaclick to 1, clears the box and resets the flag
' to 0. The flag makes the CheckedChanged event raised by that clearing return at once. Two
' handlers only switch dependent checkboxes on or off.
Imports System.IO
Imports Cod_RLAV.RLAV
Imports rldt

Partial Public Class RD1_00_IntrEcarichi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Seeds the file nomfil with testo when it does not yet exist, reads it back, and picks the
    ''' format value handed to RL1.RL5_ins_fileTxt: 2 if the file still holds one of the built-in
    ''' template paragraphs, otherwise formato (default 1).
    ''' </summary>
    Public Sub RD1_10_gestioneTxtUtenteDaRelazione(nomfil As String, testo As String, Optional formato As Integer = 1)
        Dim modofile As Integer
        ' The path is built by plain concatenation, so RD1_34_PathSup must already end with a
        ' directory separator.
        Dim filetxt As String = RD1_34_PathSup & nomfil
        Dim testotxt As String = ""
        ' An existing file is never overwritten, so text the user has already edited survives
        ' later calls and testo is used only on first creation.
        If Not System.IO.File.Exists(filetxt) Then
            RD1_50_creaTXTconStringa(filetxt, testo)
        End If
        ' Any read error is swallowed and leaves testotxt empty; an empty string matches none of
        ' the templates below, so the call falls through to the formato branch.
        Try
            ' Reads with the system's default code page.
            Using leggi As New System.IO.StreamReader(filetxt, System.Text.Encoding.Default)
                testotxt = leggi.ReadToEnd
            End Using
        Catch ex As Exception

        End Try

        ' String.Contains is ordinal and case-sensitive and the templates use vbCrLf line breaks,
        ' so a single edited character or LF-only line endings break the match. For example, a
        ' file just created from a testo equal to the second template takes the format-2 branch,
        ' but the same text with one value filled in uses formato. Or (not OrElse) evaluates all
        ' three searches every time.
        If testotxt.Contains("La struttura è in calcestruzzo armato, a telaio spaziale con solai in latero cemento. Lo scheletro portante è costituito da:" & vbCrLf &
"- Pilastri: Elementi con una dimensione prevalente, in genere posizionati verticalmente tra due piani differenti sottoposti a presso flessione deviata e taglio biassiale;" & vbCrLf &
"- Travi: Elementi con una dimensione prevalente, in genere posizionati orizzontalmente ed appartenenti ad un solo piano e sottoposti a flessione semplice e taglio;" & vbCrLf &
"- Platea di fondazione: Elemento con le due dimensioni prevalenti ed equiparabili (X e Y), ipotizzata su suolo elastico e sottoposta a flessione nonché a sforzo normale e taglio provenienti dai pilastri costituenti insieme alle travi, la normale ossatura del fabbricato a cui si possono aggiungere gli eventuali momenti trasmessi dai pilastri;" & vbCrLf &
"- Solai: Elementi in C.A.P. costituiti da travetti e pignatte. Questi vengono definiti infinitamente rigidi nel loro piano." & vbCrLf & vbCrLf &
"La struttura è stata schematizzata escludendo il contributo degli elementi aventi rigidezza e resistenza trascurabili a fronte dei principali. È quindi stata considerata l'orditura a telaio tridimensionale, i solai ed i setti verticali ad elevata rigidezza (vano ascensore, setti in cls)." & vbCrLf &
"L'intervento si classifica come nuova realizzazione in zona sismica." & vbCrLf &
"Il calcolo delle strutture sarà effettuato tenendo conto che si tratta di un edificio per civili abitazioni così come definito dal D.M. 17 gennaio 2018 - Nuove Norme Tecniche per le Costruzioni, per cui il progetto è stato sviluppato in conformità alle prescrizioni in esso contenute." & vbCrLf & vbCrLf &
"L'edificio viene progettato per:" & vbCrLf &
"Vita Nominale ..." & vbCrLf &
"Classe d'Uso ...") _
            Or
            testotxt.Contains("CARICHI PERMANENTI" & vbCrLf &
"Solaio latero-cemento 20+4 cm           ... KN/m^2" & vbCrLf &
"Massetto sp = 12 cm                     ... KN/m^2" & vbCrLf &
"Carico tecnologico                      ... KN/m^2" & vbCrLf &
"Isolamento termico                      ... KN/m^2" & vbCrLf &
"Piastrelle e malta                      ... KN/m^2" & vbCrLf &
"Ripartizione elementi divisori interni  ... KN/m^2" & vbCrLf & vbCrLf &
"CARICHI VARIABILI" & vbCrLf &
"Prescritti dal D.M. 17 gennaio 2018 alla tabella 6.1.II." & vbCrLf & vbCrLf &
"Ambienti suscettibili di affollamento (Cat. A, Abitazione)            2.0 kN/m^2" & vbCrLf &
"Coperture e sottotetti accessibili per la sola manutenzione (Cat. H1) 0.5 KN/m^2") _
            Or
 testotxt.Contains("La fondazione, a platea in c.a. dello spessore di XX cm, ha forma rettangolare, con un lato di XX m e l'altro lato di XX m. Il piano di posa si trova alla quota z = -XX m, dallo 0.00 di riferimento. Si considera la presenza di uno strato di calcestruzzo magro dello spessore medio di circa XX cm ad una quota di -XX m dallo 0.00 di riferimento. Il piano di posa è orizzontale. Sono previsti micropali sul confine tra lo scavo e la strada.") Then
            ' Template text still present: format 2 is forced whatever formato the caller passed.
            RL1.RL5_ins_fileTxt(filetxt, modofile, 2, System.Text.Encoding.UTF8, 0, -1, -1, -1)
        Else
            ' Text no longer matches any template, so the caller's formato is used.
            RL1.RL5_ins_fileTxt(filetxt, modofile, formato, System.Text.Encoding.UTF8, 0, -1, -1, -1)   '"Does not contain"
        End If

    End Sub


    ''' <summary>
    ''' The guard at the top is what makes the programmatic uncheck below harmless. Without it,
    ''' clearing the box would re-enter this handler. Unticking is never blocked, because the
    ''' condition requires Checked = True.
    ''' </summary>
    Private Sub Ck_ImmAssGen_intr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ck_ImmAssGen_intr.CheckedChanged
        If RD1_34_disattivaclick = 1 Then Exit Sub
        ' Entry 0 of RD1_34_Imm3DI_quante is the only count consulted for this option; zero or
        ' negative means no image is available.
        If RD1_34_Imm3DI_quante(0) <= 0 AndAlso Ck_ImmAssGen_intr.Checked = True Then
            MsgBox("Immagine assonometrica della struttura assente.", MsgBoxStyle.Critical, "Modifica Relazione Illustrativa")
            RD1_34_disattivaclick = 1
            Ck_ImmAssGen_intr.Checked = False
            RD1_34_disattivaclick = 0
            Exit Sub
        End If
    End Sub

    Private Sub Ck_ImmStrat_intr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ck_ImmStrat_intr.CheckedChanged
        If RD1_34_disattivaclick = 1 Then Exit Sub
        ' Availability is decided by the presence of a fixed file name in the support folder, not
        ' by a counter.
        If Not File.Exists(RD1_34_PathSup & "01stratigrafia00.jpg") AndAlso Ck_ImmStrat_intr.Checked = True Then
            MsgBox("Immagine della stratigrafia assente.", MsgBoxStyle.Critical, "Modifica Relazione Illustrativa")
            RD1_34_disattivaclick = 1
            Ck_ImmStrat_intr.Checked = False
            RD1_34_disattivaclick = 0
            Exit Sub
        End If
    End Sub

    Private Sub Ck_ImmProve_intr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ck_ImmProve_intr.CheckedChanged
        If RD1_34_disattivaclick = 1 Then Exit Sub
        ' The tick is refused only when both files are missing; either the SPT or the CPT image
        ' alone is enough to keep it.
        If Not File.Exists(RD1_34_PathSup & "01provaspt00.jpg") And Not File.Exists(RD1_34_PathSup & "01provacpt00.jpg") AndAlso Ck_ImmProve_intr.Checked = True Then
            MsgBox("Immagini delle prove SPT/CPT assenti.", MsgBoxStyle.Critical, "Modifica Relazione Illustrativa")
            RD1_34_disattivaclick = 1
            Ck_ImmProve_intr.Checked = False
            RD1_34_disattivaclick = 0
            Exit Sub
        End If
    End Sub

    Private Sub Ck_ImmSolGusci_intr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ck_ImmSolGusci_intr.CheckedChanged
        If RD1_34_disattivaclick = 1 Then Exit Sub
        ' And binds before AndAlso here, so both counts 3 and 4 must be non-positive and the box
        ' being ticked for the refusal to happen; a positive count in either slot permits the
        ' option.
        If RD1_34_Imm3DI_quante(3) <= 0 And RD1_34_Imm3DI_quante(4) <= 0 AndAlso Ck_ImmSolGusci_intr.Checked = True Then
            MsgBox("Immagini con sollecitazioni dei gusci assenti.", MsgBoxStyle.Critical, "Modifica Relazione Illustrativa")
            RD1_34_disattivaclick = 1
            Ck_ImmSolGusci_intr.Checked = False
            RD1_34_disattivaclick = 0
            Exit Sub
        End If
    End Sub

    Private Sub Ck_ImmSfNorm_intr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ck_ImmSfNorm_intr.CheckedChanged
        If RD1_34_disattivaclick = 1 Then Exit Sub
        ' Uses the slots 5 and 10; one positive count among them is enough.
        If RD1_34_Imm3DI_quante(5) <= 0 And RD1_34_Imm3DI_quante(10) <= 0 AndAlso Ck_ImmSfNorm_intr.Checked = True Then
            MsgBox("Immagini con sollecitazioni di sforzo normale assenti.", MsgBoxStyle.Critical, "Modifica Relazione Illustrativa")
            RD1_34_disattivaclick = 1
            Ck_ImmSfNorm_intr.Checked = False
            RD1_34_disattivaclick = 0
            Exit Sub
        End If
    End Sub

    Private Sub Ck_ImmSolTaglio_intr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ck_ImmSolTaglio_intr.CheckedChanged
        If RD1_34_disattivaclick = 1 Then Exit Sub
        ' Four slots are checked together (6, 7, 11, 12); any one with a positive count allows the
        ' tick.
        If RD1_34_Imm3DI_quante(6) <= 0 And RD1_34_Imm3DI_quante(7) <= 0 And RD1_34_Imm3DI_quante(11) <= 0 And RD1_34_Imm3DI_quante(12) <= 0 AndAlso Ck_ImmSolTaglio_intr.Checked = True Then
            MsgBox("Immagini con sollecitazioni di taglio assenti.", MsgBoxStyle.Critical, "Modifica Relazione Illustrativa")
            RD1_34_disattivaclick = 1
            Ck_ImmSolTaglio_intr.Checked = False
            RD1_34_disattivaclick = 0
            Exit Sub
        End If
    End Sub

    Private Sub Ck_ImmSolFlet_intr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ck_ImmSolFlet_intr.CheckedChanged
        If RD1_34_disattivaclick = 1 Then Exit Sub
        ' Same rule over the slots 8, 9, 13 and 14.
        If RD1_34_Imm3DI_quante(8) <= 0 And RD1_34_Imm3DI_quante(9) <= 0 And RD1_34_Imm3DI_quante(13) <= 0 And RD1_34_Imm3DI_quante(14) <= 0 AndAlso Ck_ImmSolFlet_intr.Checked = True Then
            MsgBox("Immagini con sollecitazioni flettenti assenti.", MsgBoxStyle.Critical, "Modifica Relazione Illustrativa")
            RD1_34_disattivaclick = 1
            Ck_ImmSolFlet_intr.Checked = False
            RD1_34_disattivaclick = 0
            Exit Sub
        End If
    End Sub

    Private Sub Ck_ImmSpost_intr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ck_ImmSpost_intr.CheckedChanged
        If RD1_34_disattivaclick = 1 Then Exit Sub
        ' Slot 34 is grouped with 15 to 18 for this option, so a positive count there alone also
        ' permits it.
        If RD1_34_Imm3DI_quante(15) <= 0 And RD1_34_Imm3DI_quante(16) <= 0 And RD1_34_Imm3DI_quante(17) <= 0 And RD1_34_Imm3DI_quante(18) <= 0 And RD1_34_Imm3DI_quante(34) <= 0 AndAlso Ck_ImmSpost_intr.Checked = True Then
            MsgBox("Immagini con spostamenti assenti.", MsgBoxStyle.Critical, "Modifica Relazione Illustrativa")
            RD1_34_disattivaclick = 1
            Ck_ImmSpost_intr.Checked = False
            RD1_34_disattivaclick = 0
            Exit Sub
        End If
    End Sub

    Private Sub Ck_ImmGerar_intr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ck_ImmGerar_intr.CheckedChanged
        If RD1_34_disattivaclick = 1 Then Exit Sub
        ' Uses the slots 19 to 21.
        If RD1_34_Imm3DI_quante(19) <= 0 And RD1_34_Imm3DI_quante(20) <= 0 And RD1_34_Imm3DI_quante(21) <= 0 AndAlso Ck_ImmGerar_intr.Checked = True Then
            MsgBox("Immagini con gererachia delle resistenze assenti.", MsgBoxStyle.Critical, "Modifica Relazione Illustrativa")
            RD1_34_disattivaclick = 1
            Ck_ImmGerar_intr.Checked = False
            RD1_34_disattivaclick = 0
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Only changes whether the image box can be used; it does not clear Ck_ImmGerar_intr, so a
    ''' tick set earlier is kept while it is disabled. Changes made while the flag is 1 leave the
    ''' enabled state unchanged.
    ''' </summary>
    Private Sub Ck_gerarchia_intr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ck_gerarchia_intr.CheckedChanged
        If RD1_34_disattivaclick = 1 Then Exit Sub
        Ck_ImmGerar_intr.Enabled = Ck_gerarchia_intr.Checked
    End Sub

    ''' <summary>
    ''' Uses the slots 24 and 25.
    ''' </summary>
    Private Sub Ck_AccPercent_intr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ck_AccPercent_intr.CheckedChanged
        If RD1_34_disattivaclick = 1 Then Exit Sub
        If RD1_34_Imm3DI_quante(24) <= 0 And RD1_34_Imm3DI_quante(25) <= 0 AndAlso Ck_AccPercent_intr.Checked = True Then
            MsgBox("Immagini con percentuale utilzzo aste in acciaio assenti.", MsgBoxStyle.Critical, "Modifica Relazione Illustrativa")
            RD1_34_disattivaclick = 1
            Ck_AccPercent_intr.Checked = False
            RD1_34_disattivaclick = 0
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Uses the slots 26 to 29.
    ''' </summary>
    Private Sub Ck_AccTensioni_intr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ck_AccTensioni_intr.CheckedChanged
        If RD1_34_disattivaclick = 1 Then Exit Sub
        If RD1_34_Imm3DI_quante(26) <= 0 And RD1_34_Imm3DI_quante(27) <= 0 And RD1_34_Imm3DI_quante(28) <= 0 And RD1_34_Imm3DI_quante(29) <= 0 AndAlso Ck_AccTensioni_intr.Checked = True Then
            MsgBox("Immagini con tensioni nelle aste in acciaio assenti.", MsgBoxStyle.Critical, "Modifica Relazione Illustrativa")
            RD1_34_disattivaclick = 1
            Ck_AccTensioni_intr.Checked = False
            RD1_34_disattivaclick = 0
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Uses the slots 22 and 23, which come before the steel slots 24 to 29 in the array.
    ''' </summary>
    Private Sub Ck_LegnoPercent_intr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ck_LegnoPercent_intr.CheckedChanged
        If RD1_34_disattivaclick = 1 Then Exit Sub
        If RD1_34_Imm3DI_quante(22) <= 0 And RD1_34_Imm3DI_quante(23) <= 0 AndAlso Ck_LegnoPercent_intr.Checked = True Then
            MsgBox("Immagini con percentuale utilizzo aste in legno assenti.", MsgBoxStyle.Critical, "Modifica Relazione Illustrativa")
            RD1_34_disattivaclick = 1
            Ck_LegnoPercent_intr.Checked = False
            RD1_34_disattivaclick = 0
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Single slot 30.
    ''' </summary>
    Private Sub Ck_MurVerifica_intr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ck_MurVerifica_intr.CheckedChanged
        If RD1_34_disattivaclick = 1 Then Exit Sub
        If RD1_34_Imm3DI_quante(30) <= 0 AndAlso Ck_MurVerifica_intr.Checked = True Then
            MsgBox("Immagini con complessivo verifiche muratura assenti.", MsgBoxStyle.Critical, "Modifica Relazione Illustrativa")
            RD1_34_disattivaclick = 1
            Ck_MurVerifica_intr.Checked = False
            RD1_34_disattivaclick = 0
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Single slot 35.
    ''' </summary>
    Private Sub Ck_pressioni_intr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ck_pressioni_intr.CheckedChanged
        If RD1_34_disattivaclick = 1 Then Exit Sub
        If RD1_34_Imm3DI_quante(35) <= 0 AndAlso Ck_pressioni_intr.Checked = True Then
            MsgBox("Immagine pressioni sul terreno assente.", MsgBoxStyle.Critical, "Modifica Relazione Illustrativa")
            RD1_34_disattivaclick = 1
            Ck_pressioni_intr.Checked = False
            RD1_34_disattivaclick = 0
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other handlers this one has no RD1_34_disattivaclick guard, so it also runs
    ''' during programmatic changes. It copies the results box's state to the Enabled property of
    ''' six dependent boxes without changing their Checked values.
    ''' </summary>
    Private Sub Ck_Risultati_intr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ck_Risultati_intr.CheckedChanged
        Ck_defo_intr.Enabled = Ck_Risultati_intr.Checked
        Ck_AccPercent_intr.Enabled = Ck_Risultati_intr.Checked
        Ck_AccTensioni_intr.Enabled = Ck_Risultati_intr.Checked
        Ck_LegnoPercent_intr.Enabled = Ck_Risultati_intr.Checked
        Ck_MurVerifica_intr.Enabled = Ck_Risultati_intr.Checked
        Ck_pressioni_intr.Enabled = Ck_Risultati_intr.Checked

    End Sub

    ''' <summary>
    ''' Availability comes from the separate counter RD1_34_ImmDefo_numImm rather than from the
    ''' RD1_34_Imm3DI_quante array. No Exit Sub is needed because nothing follows the block.
    ''' </summary>
    Private Sub Ck_defo_intr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ck_defo_intr.CheckedChanged
        If RD1_34_disattivaclick = 1 Then Exit Sub
        If RD1_34_ImmDefo_numImm <= 0 AndAlso Ck_defo_intr.Checked = True Then
            MsgBox("Immagini con deformate assenti.", MsgBoxStyle.Critical, "Modifica Relazione Illustrativa")
            RD1_34_disattivaclick = 1
            Ck_defo_intr.Checked = False
            RD1_34_disattivaclick = 0
        End If
    End Sub
End Class
