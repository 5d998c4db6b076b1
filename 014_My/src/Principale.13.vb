' Handles the form's startup, the hand-off of column elements from an external 3D caller, the
' saving of their results and the info panel that lists saved files. Form1_Load builds the graphic
' databases and data arrays, reads the command line and work parameters, and loads generic data,
' materials and text and dimension styles before it may call arrivoDa3D. leggiidDaTmp and
' leggiDa3D_IDmultipli read pilastro_3d.tmp into pilda3d_come, p3d.ID_ele, gn1_nompil,
' pilda3d_nropil and pilda3d_id. lanciaDa3D runs the design or check, saves the files and fills
' the panel through pannelloSalvaTutto. The Activated handler reads pilda3d_come later and resets
' it to -1.
Imports VarBan
Imports p_gest

Partial Class Principale
    Inherits System.Windows.Forms.Form

    Private funattOperativaPr As Integer = 0
    Private funattOpePrecedPr As Integer = 0
    Private operazOperativaPr As Integer = 0
    Private datoOperativoI1Pr As Integer = 0
    Private datoOperativoI2Pr As Integer = 0
    Private datoOperativoI3Pr As Integer = 0
    Private datoOperativoI4Pr As Integer = 0
    Private datoOperativoI5Pr As Integer = 0
    Private datoOperativoS1Pr As String = ""
    ''' <summary>
    ''' Starts at 1, so the Activated handler does nothing until other code sets a different value;
    ''' the handler puts it back to 1, so its work runs once per reset.
    ''' </summary>
    Public disattivaActivated As Integer = 1
    Private operazVisualizzaPr As Integer = 0
    Private finestrVisualizzaPr As Integer = 0
    Private funattVisualizzaPr As Integer = 0

    Private aiutoPrecedentePr As String = ""
    Private azionePrecedentePr As String = "Inserisci un comando"
    Private mouseMovePrimoPassaggio As Integer = 1

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' ritorno set to 0 by any step means failure and jumps to fine; punpilda3D picks the
    ''' pilda3d_info entry that receives the name and extents; aggiornaSollec = 1 runs
    ''' verificaTutto, any other value runs progettoPilastro.
    ''' </summary>
    Public Sub lanciaDa3D(ByRef ritorno As Integer, Optional ByVal punpilda3D As Integer = 0, Optional ByVal aggiornaSollec As Integer = 0)
        Cursor.Current = Cursors.WaitCursor
        lancia_imp3d()

        If aggiornaSollec = 1 Then
            verificaTutto(ritorno)
            If ritorno = 0 Then GoTo fine
        Else
            progettoPilastro(ritorno, 0)
            If ritorno = 0 Then GoTo fine
        End If
        Dim nomeDis As String
        Dim nomefileGrb As String
        Dim nomeRel As String
        Dim salvato As Integer
        nomeDis = gest.Gestionale.ge2_dir.dirlav & "\" & gn1_nompil

        'salvo il relativo disegno esterno
        nomefileGrb = nomefileGrb_("", 1)
        nomeRel = nomeRelaz_()
        salvato = 0
        ' The overwrite check on the three files runs only when there is one element; a result
        ' other than 1 sets salvato and skips all writing. With several elements the files are
        ' written without asking.
        If pilda3d_nropil = 1 Then
            If filesovrascrivibili_(3, {nomeRel, nomefileGrb, nomeDis}) <> 1 Then
                salvato = 1
            End If
        End If
        If salvato = 0 Then
            salvaDisegno(nomefileGrb, ritorno)
            If ritorno = 0 Then GoTo fine
            ' The temporary report is copied to its final name before salvafile, which receives
            ' that name together with the drawing file name.
            FileCopy(gn1_relaz_tmp, nomeRel)
            salvafile(nomeDis, ritorno, nomeRel, nomefileGrb)
            If ritorno = 0 Then GoTo fine
        End If

        aggiungi_info(pilda3d_info(punpilda3D), "nompil=" & gn1_nompil, 1, 0, 1)
        Dim xmax As Double
        Dim xmin As Double
        Dim ymax As Double
        Dim ymin As Double
        ' The extents of dgr(0) are stored as four info entries after the name, so the caller gets
        ' the drawing bounds with each element.
        dgr(0).limitiDisegno(xmin, xmax, ymin, ymax)
        aggiungi_info(pilda3d_info(punpilda3D), "xmin=" & xmin, 1, 0, 1)
        aggiungi_info(pilda3d_info(punpilda3D), "xmax=" & xmax, 1, 0, 1)
        aggiungi_info(pilda3d_info(punpilda3D), "ymin=" & ymin, 1, 0, 1)
        aggiungi_info(pilda3d_info(punpilda3D), "ymax=" & ymax, 1, 0, 1)
        ' Argument order maps nomeDis to nomsal, nomefileGrb to nomdis and nomeRel to nomrel.
        pannelloSalvaTutto(nomeDis, nomefileGrb, nomeRel)

        Cursor.Current = Cursors.Default
        Exit Sub
fine:
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Fills the labels from the top in the order nomrel, nomdis, nomsal, skipping empty names.
    ''' Example: nomrel empty and the other two set gives label 0 = nomdis, label 1 = nomsal, label
    ''' 2 hidden. The report name is red when rl1_verificato is 0.
    ''' </summary>
    Public Sub pannelloSalvaTutto(ByVal nomsal As String, ByVal nomdis As String, ByVal nomrel As String)
        Dim k As Integer
        Dim nRighe As Integer = 0

        If nomrel <> "" Then
            nRighe = nRighe + 1
            c_panInfR_daindice_(nRighe - 1).Text = nomrel
            If rl1_verificato = 0 Then
                c_panInfR_daindice_(nRighe - 1).ForeColor = Color.Red
            Else
                c_panInfR_daindice_(nRighe - 1).ForeColor = Color.White
            End If
        End If
        If nomdis <> "" Then
            nRighe = nRighe + 1
            c_panInfR_daindice_(nRighe - 1).Text = nomdis
            c_panInfR_daindice_(nRighe - 1).ForeColor = Color.White
        End If
        If nomsal <> "" Then
            nRighe = nRighe + 1
            c_panInfR_daindice_(nRighe - 1).Text = nomsal
            c_panInfR_daindice_(nRighe - 1).ForeColor = Color.White
        End If
        ' With all three names empty the whole panel is hidden and the labels keep their old
        ' state.
        If nRighe > 0 Then
            c_pannInfo.Visible = True
            For k = 0 To 2
                If k < nRighe Then
                    c_panInfR_daindice_(k).Visible = True
                Else
                    c_panInfR_daindice_(k).Visible = False
                End If
            Next
        Else
            c_pannInfo.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Any index other than 0 or 1, including negative or larger values, returns the third label.
    ''' </summary>
    Public Function c_panInfR_daindice_(ByVal indice As Integer) As System.Windows.Forms.Label
        If indice = 0 Then Return c_panInfR0
        If indice = 1 Then Return c_panInfR1
        Return c_panInfR2
    End Function

    ''' <summary>
    ''' ritorno is preset to 1 and p3d.ID_ele to -1, so ID_ele stays -1 for every type except
    ''' pilastro_singolo. Type mapping: apri 2, ricalcola 1, singolo 0, multiplo 3,
    ''' ricalcola_multiplo 4.
    ''' </summary>
    Public Sub leggiidDaTmp(ByRef ritorno As Integer)
        Dim stValore As String
        Dim nomeFile As String = gest.Gestionale.ge2_dir.dirpro & "\pilastro_3d.tmp"
        stValore = ""
        Dim tipo As String = ""

        ritorno = 1
        p3d.ID_ele = -1
        vg4_DatiDaPrimaRiga_(nomeFile, 0, 0, tipo, ritorno)
        If ritorno = 0 Then Exit Sub

        If tipo = "pilastroesistente_apri" Then
            pilda3d_come = 2
            recordSeccoDaFile(gest.Gestionale.ge2_dir.dirpro & "\pilastro_3d.tmp", stValore, "nomefile", False, ritorno)
            If ritorno = 0 Then Exit Sub
            ' Only the file name without its folder is kept as the column name.
            gn1_nompil = nomefilesenzapath_(stValore)
        ElseIf tipo = "pilastroesistente_ricalcola" Then
            pilda3d_come = 1
            recordSeccoDaFile(gest.Gestionale.ge2_dir.dirpro & "\pilastro_3d.tmp", stValore, "nomefile", False, ritorno)
            If ritorno = 0 Then Exit Sub
            gn1_nompil = nomefilesenzapath_(stValore)
        ElseIf tipo = "pilastro_singolo" Then
            pilda3d_come = 0
            recordSeccoDaFile(gest.Gestionale.ge2_dir.dirpro & "\pilastro_3d.tmp", stValore, "ID_pilastro", False, ritorno)
            If ritorno = 0 Then Exit Sub
            ' CInt needs stValore to hold numeric text.
            p3d.ID_ele = CInt(stValore)
        ElseIf tipo = "pilastro_multiplo" Then
            pilda3d_come = 3
            ' pilda3d_come is set before the call because the reader uses it to choose which key
            ' to collect.
            leggiDa3D_IDmultipli(ritorno)
            If ritorno = 0 Then Exit Sub
        ElseIf tipo = "pilastroesistente_ricalcola_multiplo" Then
            pilda3d_come = 4
            leggiDa3D_IDmultipli(ritorno)
            If ritorno = 0 Then Exit Sub
        Else
            ' An unrecognised type is reported and returned as failure.
            ritorno = 0
            MsgBox("leggiidDaTmp: errore formato!", MsgBoxStyle.Exclamation, gest.Gestionale.ge2_TITOLOPROG)
        End If
    End Sub

    ''' <summary>
    ''' Reads the whole file. A line that assigns NumElePilastro sets pilda3d_nropil; every other
    ''' line is matched against ID_pilastro in mode 3 or NomeFile in mode 4, and the value is stored
    ''' in pilda3d_id at the index that recordfiledati returns in indici(0).
    ''' </summary>
    Public Sub leggiDa3D_IDmultipli(ByRef ritorno As Integer)
        Dim stValore As String
        Dim indici() As Integer
        Dim nomeFile As String
        Dim riga As String = ""

        stValore = ""
        ReDim indici(1)
        nomeFile = gest.Gestionale.ge2_dir.dirpro & "\pilastro_3d.tmp"
        Try
            Using sr As New System.IO.StreamReader(nomeFile)
                ' riga starts as an empty string so the loop is entered; the final ReadLine
                ' returns Nothing, which is passed once to the parsers before the loop ends.
                Do While riga IsNot Nothing
                    riga = sr.ReadLine()
                    If recordfiledatAssegna_(riga, pilda3d_nropil, "NumElePilastro") <> 1 Then
                        If pilda3d_come = 3 AndAlso recordfiledati(riga, "ID_pilastro", stValore, indici) = 1 Then
                            pilda3d_id(indici(0)) = stValore
                        ElseIf pilda3d_come = 4 AndAlso recordfiledati(riga, "NomeFile", stValore, indici) = 1 Then
                            pilda3d_id(indici(0)) = stValore
                        End If
                    End If
                Loop
            End Using
        Catch ex As Exception
            ' Any read error is shown and turns into ritorno 0; otherwise ritorno keeps the
            ' caller's value.
            MsgBox("Errore in lettura del file " & nomeFile & vbCr & "Messaggio: " & ex.Message, MsgBoxStyle.Exclamation, gest.Gestionale.ge2_TITOLOPROG)
            ritorno = 0
        End Try
    End Sub

    Private Sub Principale_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Dim ritorno As Integer
        Dim messaggio As String
        Dim titolo As String

        If disattivaActivated = 1 Then Exit Sub
        disattivaActivated = 1
        ritorno = devolanciare_DolmenPlan_()
        ' When the check returns 1 the user is asked whether to view the results, and the
        ' application then ends whatever the answer.
        If ritorno = 1 Then
            If pilda3d_come = 3 Then
                messaggio = "Vuoi visualizzare i pilastri progettati?"
                titolo = "PROGETTO PILASTRI"
            Else
                messaggio = "Vuoi visualizzare i pilastri aggiornati?"
                titolo = "AGGIORNA PILASTRI"
            End If
            ' Reset here because the mode has already chosen the message text.
            pilda3d_come = -1
            ' The stored prefix is added only while the combined text stays under 256 characters;
            ' otherwise the plain question is shown.
            If datoOperativoS1Pr.Length + messaggio.Length < 256 Then messaggio = datoOperativoS1Pr & messaggio
            mg3_messaggio(messaggio, titolo, 1, Me, "SI", "NO", -1, -1, -1, "CheckBox", vbCr)
            If mg2_scelta = 0 Then eseguiCad2d()
            End
        Else
            ' Without that hand-off, modes 3 and 4 close mg1.
            If pilda3d_come = 3 Or pilda3d_come = 4 Then
                mg1.Close()
            End If
        End If
        pilda3d_come = -1
    End Sub

    Private Sub Principale_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Both KeyDown and KeyUp copy the modifier states, so the integer flags also drop back
        ' when Shift or Ctrl is released.
        tastoShift = InteroDaBooleano_(e.Shift)
        tastoCtrl = InteroDaBooleano_(e.Control)
        If e.KeyCode = Keys.Escape Then
            c_pannInfo.Visible = False
            InterrComando()
        End If
    End Sub

    Private Sub Principale_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        tastoShift = InteroDaBooleano_(e.Shift)
        tastoCtrl = InteroDaBooleano_(e.Control)
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim k As Integer
        Dim ris As Integer
        Dim competenza As Integer
        Dim stValore As String = ""
        Dim trovato As Boolean

        ris = 1
        competenza = 0

        ' dgr(0) holds the drawing shown in lonDis_c and dgr(1) the one in sezdis_c, as the
        ' background calls below pair them.
        dgr(1) = New dbGrafico_cond(0, 1000, 1000, 1000, 1000, 500, 50, 10, 10, 10, 10)
        dgr(0) = New dbGrafico_cond(0, 32000, 32000, 2000, 2000, 1000, 50, 10, 10, 10, 10)

        ' Fills pi3 entries 0 to 50.
        For k = 0 To 50
            pi3(k) = New daltedor.sezioni_database(10, 100)
        Next
        impostacolsfondo(dgr(0), lonDis_c)
        impostacolsfondo(dgr(1), sezdis_c)
        finImposta(1)
        rl2_messaggiInizializza()

        ' Every slot of fse and fT1 gets a new object so later code can use them without null
        ' checks.
        For k = 0 To UBound(fse)
            fse(k) = New ferriInSezione
        Next
        For k = 0 To UBound(fT1)
            fT1(k) = New pilStaffeTipo
        Next

        ' The command line is read once and passed to the setup, trace and check calls that
        ' follow.
        DatiCnd = Command()
        betatest_c.Visible = parametricompilazione(parprote, pardebug, DatiCnd)
        ' Failure to define the general data or the default folders ends the application at once.
        If gest.Gestionale.ge3_DefinisciGenerali("PILASTRO", "PI", "18") = 0 Then End
        gest.Gestionale.ge3_DefinisciCartelleDefault(DatiCnd, ris)
        If ris = 0 Then End
        If pardebug = 0 Then
            test_c.Visible = False
        End If
        gn1_relaz_tmp = gest.Gestionale.ge2_dir.dirTem & "\pi_rel_tmp.txt"
        ' Each work parameter is assigned only when its key was found, so missing keys leave the
        ' current value.
        recordSeccoDaFile(gest.Gestionale.ge2_dir.dirlav & "\parametrilavoro", stValore, "nord_geografico", trovato, 1)
        If trovato Then plv1_angnordgeografico = Val(stValore)
        recordSeccoDaFile(gest.Gestionale.ge2_dir.dirlav & "\parametrilavoro", stValore, "zonasismica", trovato, 1)
        If trovato Then plv1_zonasismica = Val(stValore)
        recordSeccoDaFile(gest.Gestionale.ge2_dir.dirlav & "\parametrilavoro", stValore, "duttilita", trovato, 1)
        If trovato Then plv1_duttilita = Val(stValore)

        ' Tracing is switched on only when the ini setting reads 1.
        If impostazionesufile_(gest.Gestionale.ge2_dir.dirimp & "\dolmen.ini", "PILASTRO.trace", stValore, "PILASTRO.trace                  0", 1, " ") = 1 Then
            If Val(stValore) = 1 Then vg4_traceAttivo = 1
        End If
        vg4_tracesis_inizzializza("", ris)
        If ris = 0 Then End
        vg4_tracesis_agg(DatiCnd, "Generico", "", 1)

        ' With parprote 0 a failed check shows a message and ends the program.
        If parprote = 0 Then
            If gest.codTempo.idt_controllo_(Val("18"), 23, DatiCnd) = 0 Then
                MsgBox("PASSWORD NON TROVATA", MsgBoxStyle.Critical, gest.Gestionale.ge2_TITOLOPROG)
                End
            End If
        End If
        gest.Gestionale.ge4_DatiDaRigaComando(DatiCnd)
        Call vg3_settaEditorStampe("")

        'precarico generico e materiali, così se do il comando indica ma non ho fatto carica materiali, 
        'setta dformgen per esempio
        Call GenparRiempi(ris)
        ' Loading failures here leave Load early without ending the application, unlike the
        ' text-style update below, which jumps to fine and ends it.
        If ris = 0 Then Exit Sub
        MaterCA08Riempi(ris)
        If ris = 0 Then Exit Sub

        mdp = New grbC_modello(gest.Gestionale.ge2_dir.dirCus & "\cad2dmodello.grb")
        ' The connected flag is 1 only when pr1.VuteI(88) is nonzero and the model file exists;
        ' only then is the model read and the styles updated from it.
        If pr1.VuteI(88) = 0 Or Dir(mdp.gr2_nomfilModello) = "" Then
            gn1_cad2dconnesso = 0
        Else
            gn1_cad2dconnesso = 1
        End If
        If gn1_cad2dconnesso = 1 Then
            mdp.gr3_legModello(ris)
            If ris = 0 Then Exit Sub
        End If

        ' The integer setting becomes the checkbox state, nonzero meaning checked.
        pezzistaffeaccorpati_c.Checked = pr1.VuteI(112)

        'N.B. chiamo le seguenti due sub di riempimento comunque perchè devo settare le var. globali, 
        'se non mi sono connesso a CAD2D non le carico da file.
        riempiStiliTesto(ris)
        If ris = 0 Then Exit Sub
        fg1_leggiStiliTesto(ris)
        If gn1_cad2dconnesso = 1 Then
            gr7_aggiornaStiliTestoDaDolmenplan(mdp, ris)
            If ris = 0 Then GoTo fine
        End If
        riempiStiliQuota(ris)
        If ris = 0 Then Exit Sub
        fg1_leggiStiliQuota(1)
        If gn1_cad2dconnesso = 1 Then
            gr7_aggiornaStiliQuotaDaDolmenplan(mdp, ris)
            If ris = 0 Then Exit Sub
        End If

        fm1_nuovolavoro(ris)
        ' After a new job is started, arrivoDa3D runs when the caller code ge5_dachi is dol3d;
        ' otherwise Load ends through fine2.
        If Not (gest.Gestionale.ge5_dachi = "dol3d" Or (parprote = 2 And competenza = 1)) Then GoTo fine2
        arrivoDa3D(ris)
        Exit Sub
fine:
        End
fine2:
    End Sub

    ''' <summary>
    ''' The section picture's mouse events are all forwarded to the shared fin handlers, with
    ''' sezdis_c as the target control.
    ''' </summary>
    Private Sub sezdis_c_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles sezdis_c.DoubleClick
        finDoubleClick(sezdis_c, e)
    End Sub

    Private Sub sezdis_c_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles sezdis_c.MouseDown
        FinMouseDown(sezdis_c, e)
    End Sub

    Private Sub sezdis_c_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles sezdis_c.MouseMove
        FinMouseMove(sezdis_c, e)
    End Sub

    Public Sub InterrComando()
        ' Passing 0 to attivaFunzioneOperativaPr is how Escape and other callers cancel the
        ' current command.
        attivaFunzioneOperativaPr(0, "InterrComando")
    End Sub

    Private Sub sezdis_c_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles sezdis_c.MouseUp
        finMouseUp(sezdis_c, e)
    End Sub
End Class
