' Event handlers of the main form. The Enter key in the input box inptast_c commits a typed value,
' and the operating function code funattOperativaPr decides what that value changes. The operands
' come from the shared datoOperativoI2Pr to datoOperativoI5Pr. Branches that change a member's
' section build a standard section, look it up or add it, and repoint members. They then fall into
' a common tail that runs sg3_eliminaSezOrfane, closes the function and redraws both views. The
' other handlers pass mouse, menu and checkbox events to shared routines and redraw the left view
' (disegnoFinestraSX) or the right view (disegnoFinestraDX), and most of them return at once while
' disattivaclick is 1.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports p_gest
Imports daltedor.sezioni_varie
Imports VarBan.VarieBanali

Partial Friend Class Principale
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Each branch either returns after its own redraw (codes 1, 5, 2, 101 to 105) or falls through
    ''' to the common tail at the end (106 to 113); an unknown code returns with nothing changed.
    ''' </summary>
    Private Sub inptast_c_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles inptast_c.KeyDown

        ' Escape, and below it any key other than Enter, leaves without reading the text.
        If e.KeyCode = Keys.Escape Then Exit Sub

        If e.KeyCode = Keys.Enter Then
        Else
            Exit Sub
        End If

        ''confermativo
        Dim diam As Double, valD As Double, valV As Double
        Dim npf As Integer, npa As Integer
        Dim npass As Integer, npc As Integer
        Dim inda As Integer, indf As Integer, ip As Integer
        Dim valTesto As String, nsost As Integer, ds As Double, dz As Double
        ' cp starts as the section index of the current member astacor_() and is replaced only
        ' when a branch adds a section.
        Dim cp As Integer = pi2_punsez(astacor_())


        ''disegna ferro definito dal tastiera
        If funattOperativaPr = 1 Then
            ' Typed millimetres are divided by 10 before use, so 16 typed gives 1.6; the second
            ' argument of leggiInptast_ is filled in by the call and tested below.
            diam = Val(leggiInptast_(1, npa)) / 10

            ds = Val(leggiInptast_(2, npass))
            dz = Val(leggiInptast_(3, npc))
            ' The small tolerance rejects 0, negative values and blank fields alike, because Val
            ' of blank or non-numeric text gives 0.
            If npass = 0 And npa = 1 And diam > 0.0000001 Then ''non basta controllare che il valore sia positivo
                azione_c.Text = "Clicca il punto di inserimento ..."

            ElseIf npc = 0 Or diam < 0.0000001 Then
                MsgBox("Inserisci il diametro da tastiera (mm) e clicca con il mouse il punto di inserimento del ferro direttamente sul disegno." & vbCr & "In alternativa puoi digitare il diametro e le coordinate di insermento del ferro da tastiera [d,z,y] e premere <Invio> .", MsgBoxStyle.Exclamation, gest.Gestionale.ge2_TITOLOPROG)
                Exit Sub
            Else
                ''ho immesso sia il diametro<enter> sia le coordinate <enter>
                ''salvo il ferro con: coord tastiera, diam tastiera, coord prima
                clickInserisciSingoloFerro(astacor_(), ds, dz, diam, 1, 1, 1)
            End If
            ' Every path of function 1 returns here, so the common tail does not run for it.
            Exit Sub

        ElseIf funattOperativaPr = 5 Then ''ho cliccato solo il diametro<enter> , poi passo a clickare le coordinate
            ''sceglie il ferro da clickando
            diam = Val(leggiInptast_(1, npa)) / 10
            ' Only the diameter is checked at this step; the bar or window is chosen by the click
            ' that follows.
            If diam > 0.0000001 Then ''non basta controllare che il valore sia positivo
                azione_c.Text = "Clicca il ferro oppure il primo punto per aprire una finestra ..."
            Else
                MsgBox("Valore incorretto, inserire il diametro in mm !", MsgBoxStyle.Information, gest.Gestionale.ge2_TITOLOPROG)
            End If
            Exit Sub

            ''divisione ferro in parti
        ElseIf funattOperativaPr = 2 And operazOperativaPr = 0 Then
            ' This only checks the input, read as the click step reads it: at least 2 bars in
            ' field 1 and a positive diameter (mm) in field 2. Nothing is stored at this step; the
            ' next step is the first click.
            npa = Val(leggiInptast_(1, 0))
            diam = Val(leggiInptast_(2, 0)) / 10
            If npa < 2 Or diam < 0.0000001 Then
                MsgBox("Valori non corretti.", MsgBoxStyle.Information, gest.Gestionale.ge2_TITOLOPROG)
                Exit Sub
            End If
            azione_c.Text = "Clicca il primo punto ..."
            Exit Sub

        ElseIf funattOperativaPr = 101 Then '' modifica lunghezza asta
            ' Text that does not start with a number gives 0 from Val and is rejected by the check
            ' below.
            valD = Val(inptast_c.Text)
            If valD < 0.0000001 Then
                MsgBox("Inserire un valore maggiore di zero.", MsgBoxStyle.Information, gest.Gestionale.ge2_TITOLOPROG)
                Exit Sub
            End If

            ' The typed value is a free length; the part of pi2_lunast that is not free is kept
            ' and added back. Example: lunast 500, free length 450, typed 400 gives 400 + 500 -
            ' 450 = 450.
            valD = valD + pi2_lunast(datoOperativoI2Pr) - cr2_lunLiberaAsta_(datoOperativoI2Pr)
            ' setta_calcoloAssente gets the old and new length, so it has to run before pi2_lunast
            ' is overwritten; the stirrup fields are then fitted to the new length.
            setta_calcoloAssente(pi2_lunast(datoOperativoI2Pr), valD)
            pi2_lunast(datoOperativoI2Pr) = valD
            cr2_aggiustaCampoStaffe(datoOperativoI2Pr)
            attivaFunzioneOperativaPr(0, "")
            disegnoFinestraSX(-1, -1, 0, 0, 1)
            Exit Sub

        ElseIf funattOperativaPr = 102 Then '' modifica campi staffe
            valD = Val(inptast_c.Text)
            ' Slot 1 of datoOperativoI3Pr is the central field and goes through its own routine;
            ' slot 2 writes pi2_luncri index 1, and any other slot writes index 0, followed by a
            ' refit of the fields.
            If datoOperativoI3Pr = 1 Then
                cr2_modificaCampoStaffeCentrale(datoOperativoI2Pr, valD)
            Else
                If datoOperativoI3Pr = 2 Then
                    pi2_luncri(datoOperativoI2Pr, 1) = valD
                Else
                    pi2_luncri(datoOperativoI2Pr, 0) = valD
                End If
                cr2_aggiustaCampoStaffe(datoOperativoI2Pr)
            End If
            attivaFunzioneOperativaPr(0, "")
            disegnoFinestraSX(-1, -1, 0, 0, 1)
            Exit Sub

            ''passo staffe
        ElseIf funattOperativaPr = 103 Then
            valD = Val(inptast_c.Text)
            If valD < 0.0000001 Then
                MsgBox("Inserire un valore maggiore di zero.", MsgBoxStyle.Information, gest.Gestionale.ge2_TITOLOPROG)
                Exit Sub
            End If
            ' The pitch is stored as typed, per member (datoOperativoI2Pr) and slot
            ' (datoOperativoI3Pr).
            pi2_pasStC(datoOperativoI2Pr, datoOperativoI3Pr) = valD
            attivaFunzioneOperativaPr(0, "")
            disegnoFinestraSX(-1, -1, 0, 0, 1)
            Exit Sub


            ''diametro staffe
        ElseIf funattOperativaPr = 104 Then
            valD = Val(inptast_c.Text)
            If valD < 0.0000001 Then
                MsgBox("Inserire un valore maggiore di zero.", MsgBoxStyle.Information, gest.Gestionale.ge2_TITOLOPROG)
                Exit Sub
            End If
            ' Stored in tenths of the typed mm value, so 8 becomes 0.8.
            pi2_diaStC(datoOperativoI2Pr, datoOperativoI3Pr) = valD / 10
            attivaFunzioneOperativaPr(0, "")
            disegnoFinestraSX(-1, -1, 0, 0, 1)
            Exit Sub

        ElseIf funattOperativaPr = 105 Then '' modifica diam ferro esistente
            valD = Val(inptast_c.Text)
            If valD < 0.0000001 Then
                MsgBox("Inserire un valore maggiore di zero.", MsgBoxStyle.Information, gest.Gestionale.ge2_TITOLOPROG)
                Exit Sub
            End If
            ' The chosen bar gives its member npa and its punCat value npf; every bar on the same
            ' member whose punCat maps through punPaT to npf gets the new diameter.
            npa = f3d.punast(datoOperativoI2Pr)
            npf = f3d.punCat(datoOperativoI2Pr)
            For indf = 0 To f3d.nrofer - 1
                ip = f3d.punPaT(f3d.punCat(indf))
                If f3d.punast(indf) = npa And ip = npf Then
                    fse(npa).Dfer(f3d.punFSe(indf)) = valD / 10
                End If
            Next
            attivaFunzioneOperativaPr(0, "")
            ' Only the left view is redrawn here, with its third flag set because bar diameters
            ' changed.
            disegnoFinestraSX(-1, -1, 1, 0, 1)
            Exit Sub

        ElseIf funattOperativaPr = 106 Or funattOperativaPr = 107 Then '' modifica b o h dell'asta
            valD = Val(inptast_c.Text)
            If valD < 0.0000001 Then
                MsgBox("Inserire un valore maggiore di zero.", MsgBoxStyle.Information, gest.Gestionale.ge2_TITOLOPROG)
                Exit Sub
            End If
            ' For 106 the typed value becomes the first dimension and ying_ of the current section
            ' is kept; for 107 zing_ is kept and the typed value becomes the second. Example:
            ' section 30 by 50, code 106 with 40 gives 40 by 50, code 107 with 60 gives 30 by 60.
            If funattOperativaPr = 106 Then
                ''b
                valV = pi3(pi2_punsez(datoOperativoI2Pr)).ying_()

            Else
                'h
                valV = valD
                valD = pi3(pi2_punsez(datoOperativoI2Pr)).zing_()
            End If
            ' The candidate is built in slot pi3(pi3_nrosez); nsost of 0 means nothing was built,
            ' and the function stays active because attivaFunzioneOperativaPr is not called.
            se3_inserisciSezioneStandard(pi3(pi3_nrosez), "RETTANGOLARE", nsost, valD, valV, 0, 0, "non_definito")
            If nsost = 0 Then Exit Sub ''non ho inserito la sezione
            ' When se3_punsezCercaAggiungi_ sets nsost to 0, the function is closed and the member
            ' keeps its section; otherwise cp is the index of the section that was added.
            cp = se3_punsezCercaAggiungi_(pi3, pi3_nrosez, nsost, 0, 1)
            If nsost = 0 Then
                ''trovata sezione, non fare nulla
                attivaFunzioneOperativaPr(0, "")
                Exit Sub
            End If
            ' As with the length, setta_calcoloAssente receives the old index before it is
            ' replaced.
            setta_calcoloAssente(pi2_punsez(datoOperativoI2Pr), cp)
            pi2_punsez(datoOperativoI2Pr) = cp


        ElseIf funattOperativaPr = 110 Or funattOperativaPr = 111 Then '' modifica b o h dell'asta per trave parete
            valD = Val(inptast_c.Text)
            If valD < 0.0000001 Then
                MsgBox("Inserire un valore maggiore di zero.", MsgBoxStyle.Information, gest.Gestionale.ge2_TITOLOPROG)
                Exit Sub
            End If
            If funattOperativaPr = 110 Then
                ' Same rule as 106 and 107, but the section read is that of member
                ' zt1_pas(datoOperativoI2Pr), and setta_calcoloAssente is not called.
                valV = pi3(pi2_punsez(zt1_pas(datoOperativoI2Pr))).ying_()
            Else
                valV = valD
                valD = pi3(pi2_punsez(zt1_pas(datoOperativoI2Pr))).zing_()
            End If

            se3_inserisciSezioneStandard(pi3(pi3_nrosez), "RETTANGOLARE", nsost, valD, valV, 0, 0, "non_definito")
            If nsost = 0 Then Exit Sub ''non ho inserito la sezione
            cp = se3_punsezCercaAggiungi_(pi3, pi3_nrosez, nsost, 0, 1)

            If nsost = 0 Then
                ''trovata sezione, non fare nulla
                attivaFunzioneOperativaPr(0, "")
                Exit Sub
            End If

            ' Every member for which zt2_puntataDaAlmenoUnCampo_ returns 1 for the chosen item is
            ' repointed, not only one member.
            For inda = 0 To pi2_nroast - 1
                If zt2_puntataDaAlmenoUnCampo_(inda, datoOperativoI2Pr) = 1 Then pi2_punsez(inda) = cp
            Next

        ElseIf funattOperativaPr = 108 Then
            valD = Val(inptast_c.Text)
            If valD < 0.0000001 Then
                MsgBox("Inserire un valore maggiore di zero.", MsgBoxStyle.Information, gest.Gestionale.ge2_TITOLOPROG)
                Exit Sub
            End If
            ' Circular section with the typed value as its only dimension; only member
            ' datoOperativoI2Pr is repointed.
            se3_inserisciSezioneStandard(pi3(pi3_nrosez), "CIRCOLARE", nsost, valD, 0, 0, 0, "non_definito")
            If nsost = 0 Then Exit Sub ''non ho inserito la sezione
            cp = se3_punsezCercaAggiungi_(pi3, pi3_nrosez, nsost, 0, 1)
            If nsost = 0 Then
                ''trovata sezione, non fare nulla
                attivaFunzioneOperativaPr(0, "")
                Exit Sub
            End If
            pi2_punsez(datoOperativoI2Pr) = cp

            ''diam pilastro
        ElseIf funattOperativaPr = 112 Then
            valD = Val(inptast_c.Text)
            If valD < 0.0000001 Then
                MsgBox("Inserire un valore maggiore di zero.", MsgBoxStyle.Information, gest.Gestionale.ge2_TITOLOPROG)
                Exit Sub
            End If
            ' Circular counterpart of 110 and 111: the new section goes to every member flagged by
            ' zt2_puntataDaAlmenoUnCampo_.
            se3_inserisciSezioneStandard(pi3(pi3_nrosez), "CIRCOLARE", nsost, valD, 0, 0, 0, "non_definito")
            If nsost = 0 Then Exit Sub ''non ho inserito la sezione
            cp = se3_punsezCercaAggiungi_(pi3, pi3_nrosez, nsost, 0, 1)
            If nsost = 0 Then
                ''trovata sezione, non fare nulla
                attivaFunzioneOperativaPr(0, "")
                Exit Sub
            End If
            For inda = 0 To pi2_nroast - 1
                If zt2_puntataDaAlmenoUnCampo_(inda, datoOperativoI2Pr) = 1 Then pi2_punsez(inda) = cp
            Next
            ''pieno passo
        ElseIf funattOperativaPr = 109 Then
            valD = Val(inptast_c.Text)
            ' A zero, blank or negative value removes the section of pi2_psetra by setting -1; for
            ' member 0 it also sets pi2_prepli to 0.
            If valD < 0.0000001 Then
                pi2_psetra(datoOperativoI2Pr) = -1
                If datoOperativoI2Pr = 0 Then
                    pi2_prepli = 0
                End If
            Else
                ' For member 0 with pi2_prepli equal to 1, the value goes into pi2_spepli and no
                ' section is built.
                If datoOperativoI2Pr = 0 And pi2_prepli = 1 Then
                    pi2_spepli = valD
                Else
                    ' The zing_ of the current transverse section, or of the member's section when
                    ' there is none, is kept, and the typed value replaces the other side.
                    se3_inserisciSezioneStandard(pi3(pi3_nrosez), "RETTANGOLARE", nsost, If(pi2_psetra(datoOperativoI2Pr) < 0, pi3(pi2_punsez(datoOperativoI2Pr)).zing_(), pi3(pi2_psetra(datoOperativoI2Pr)).zing_()), _
                                                 valD, 0, 0, "non_definito")
                    If nsost = 0 Then Exit Sub ''non ho inserito la sezione
                    cp = se3_punsezCercaAggiungi_(pi3, pi3_nrosez, nsost, 0, 1)
                    If nsost = 0 Then
                        ''trovata sezione, non fare nulla
                        attivaFunzioneOperativaPr(0, "")
                        Exit Sub
                    End If
                    pi2_psetra(datoOperativoI2Pr) = cp
                End If
            End If

        ElseIf funattOperativaPr = 113 Then
            ' Blank or space-only input leaves p3d.despil unchanged; both views are redrawn here
            ' and once more by the common tail with other flags.
            valTesto = Trim(inptast_c.Text)
            If valTesto <> "" Then p3d.despil = valTesto
            attivaFunzioneOperativaPr(0, "")
            disegnoFinestraDX(-1, -1, 0, 1, 0)
            disegnoFinestraSX(-1, -1, 0, 0, 1)

        Else
            Exit Sub
        End If
        ' Reached only by codes 106 to 113 after their changes; the section cleanup runs before
        ' the views are redrawn with their first flag set.
        sg3_eliminaSezOrfane()


        attivaFunzioneOperativaPr(0, "")

        disegnoFinestraDX(-1, -1, 1, 1, 0)
        disegnoFinestraSX(-1, -1, 1, 0, 1)

    End Sub

    ''' <summary>
    ''' Live preview while typing. Each group of codes calls aggiornaTestoInFaseDiModifica with its
    ''' own arguments, and 103 to 105 pass datoOperativoI4Pr and datoOperativoI5Pr; the other codes
    ''' and disattivaclick = 1 do nothing.
    ''' </summary>
    Private Sub inptast_c_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles inptast_c.TextChanged
        If disattivaclick = 1 Then Exit Sub
        If funattOperativaPr = 101 Or funattOperativaPr = 102 Or funattOperativaPr = 109 Or funattOperativaPr = 110 Or funattOperativaPr = 111 Or funattOperativaPr = 112 Or funattOperativaPr = 113 Then
            aggiornaTestoInFaseDiModifica(0, -1, 0, 0)
        ElseIf funattOperativaPr = 103 Or funattOperativaPr = 104 Or funattOperativaPr = 105 Then
            aggiornaTestoInFaseDiModifica(datoOperativoI4Pr, datoOperativoI5Pr, 0, 0)
        ElseIf funattOperativaPr = 106 Or funattOperativaPr = 107 Or funattOperativaPr = 108 Then
            aggiornaTestoInFaseDiModifica(0, -1, 1, 1)
        End If

    End Sub

    Private Sub Principale_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        ' Wheel events are passed to finMouseWheel, which uses only the event arguments.
        finMouseWheel(e)
    End Sub

    Private Sub Principale_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub


    Private Sub InfoDisegnoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InfoDisegnoToolStripMenuItem.Click
        ' Starts operating function 35 with an empty text argument.
        attivaFunzioneOperativaPr(35, "")
    End Sub

    Private Sub sezlab_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sezlab_c.Click
        ' This label passes 1 to finImposta; the lonlab_c label below passes 0.
        finImposta(1)
    End Sub


    Private Sub lonlab_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lonlab_c.Click
        finImposta(0)
    End Sub


    Private Sub lonDis_c_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lonDis_c.DoubleClick
        ' The lonDis_c mouse events all go to shared fin* routines, which receive the control
        ' itself so the same routines can serve more than one drawing control.
        finDoubleClick(lonDis_c, e)
    End Sub


    Private Sub lonDis_c_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lonDis_c.MouseDown
        FinMouseDown(lonDis_c, e)
    End Sub

    Private Sub lonDis_c_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lonDis_c.MouseMove
        FinMouseMove(lonDis_c, e)
    End Sub

    Private Sub lonDis_c_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lonDis_c.MouseUp
        finMouseUp(lonDis_c, e)
    End Sub

    Private Sub ParametriToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ParametriToolStripMenuItem.Click
        ' Menu items here only open dialogs or start routines; they do not redraw the views
        ' themselves.
        GenparLancia()
    End Sub

    Private Sub MaterialiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaterialiToolStripMenuItem.Click
        MaterialiLancia()
    End Sub

    Private Sub visver_c_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles visver_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        ' Display options of the right view only redraw it; the data are not changed.
        disegnoFinestraDX(-1, -1, 0, 1, 0)
    End Sub


    Private Sub CaratteritipoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CaratteritipoToolStripMenuItem.Click
        ' Shown modally, so the handler returns only after the dialog closes.
        CaratTipo.ShowDialog()
    End Sub

    Private Sub GestisciToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SezioInp.ShowDialog()
    End Sub

    Private Sub ImportaDa3DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportaDa3DToolStripMenuItem.Click
        ' Runs lancia_imp3d with no argument.
        lancia_imp3d()
    End Sub

    Private Sub SollecitazioniToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SollecitazioniToolStripMenuItem.Click
        Sollecitazioni.ShowDialog()

    End Sub

    Private Sub InterrompiComandoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InterrompiComandoToolStripMenuItem.Click
        ' Runs InterrComando, with no check of disattivaclick.
        InterrComando()
    End Sub

    Private Sub m_DisponiFerriEsplosi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_DisponiFerriEsplosi.Click
        ' Menu action that redraws the left view with its third flag set.
        disegnoFinestraSX(-1, -1, 1, 0, 1)
    End Sub

    Private Sub coprnetto_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles coprnetto_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        disegnoFinestraDX(-1, -1, 0, 1, 0)

    End Sub

    Private Sub coprstaffe_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles coprstaffe_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        disegnoFinestraDX(-1, -1, 0, 1, 0)

    End Sub

    Private Sub coprferri_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles coprferri_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        disegnoFinestraDX(-1, -1, 0, 1, 0)

    End Sub

    Private Sub coprute_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles coprute_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        ' The value box is enabled to match the checkbox before the right view is redrawn.
        coprUtVal_c.Enabled = coprute_c.Checked
        disegnoFinestraDX(-1, -1, 0, 1, 0)
    End Sub

    Private Sub m_inserDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_inserDefaults.Click
        ' Inserts default bar schemas for every member. Existing reinforcement is cleared first,
        ' so schemas are applied to empty members.
        Dim inda As Integer, isc As Integer, schema As Integer
        Dim nscha As Integer
        resetArmarure(-1)
        aggiustacampistaffe()
        isc = 0
        ' A member with no default schema is skipped, and the loop goes on with the members after
        ' it.
        For inda = 0 To pi2_nroast - 1
            ' The default schema is chosen from the member's section index; -1 marks a section
            ' with no default.
            schema = sf3_schemaFerriDefault_(pi2_punsez(inda))
            If schema = -1 Then
                isc = 1
                Continue For
            End If
            ' nscha receives a value from sf3_esegui, and sf3_messaggioapplicabilita runs once for
            ' each member whose schema was applied.
            sf3_esegui(sf3_nomfil_(schema), inda, 1, 0, nscha)
            sf3_messaggioapplicabilita()
        Next
        ' One message covers all the skipped members, shown after the loop ends.
        If isc = 1 Then
            MsgBox("Per una o piu' aste non e' stato possibile inserire lo schema ferri, e' possibile che si tratti di una sezione GENERICA." & vbLf & vbCr & "Procedere con l'iserimento manuale.", MsgBoxStyle.Information, "Schemi di defaults")
        End If
        ' The stirrup fields are fitted again after all schemas are in place; then the stirrup
        ' panel is refreshed and both views are redrawn with all main flags set.
        aggiustacampistaffe()
        setta_calcoloAssente(1)
        pannelloStaffe(-1, -1, -1)
        disegnoFinestraDX(-1, -1, 1, 1, 0)
        disegnoFinestraSX(-1, -1, 1, 1, 1)
    End Sub

    Private Sub m_inserSelezione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_inserSelezione.Click

        ' The schema dialog is modal, and this handler does no redraw of its own.
        schema_f.ShowDialog()

    End Sub

    Private Sub c_ResetArmature_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ResetArmature.Click
        ' Clears the reinforcement of all members (-1) without applying any schema, then refreshes
        ' the stirrup panel and both views.
        resetArmarure(-1)
        pannelloStaffe(-1, -1, -1)
        disegnoFinestraDX(-1, -1, 0, 1, 0)
        disegnoFinestraSX(-1, -1, 1, 0, 1)
    End Sub

    Private Sub esplosicompatti_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles esplosicompatti_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        ' Options for the layout of the exploded bars and stirrup pieces redraw only the left
        ' view.
        disegnoFinestraSX(-1, -1, 1, 0, 1)
    End Sub

    Private Sub pezzistaffeaccorpati_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pezzistaffeaccorpati_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        disegnoFinestraSX(-1, -1, 1, 0, 1)
    End Sub

    Private Sub attivaPanSollec_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles attivaPanSollec_c.CheckedChanged
        ' Only toggles the panel; it is not blocked by disattivaclick and does not redraw.
        PanSollec_c.Visible = attivaPanSollec_c.Checked

    End Sub

    Private Sub solvis_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles solvis_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        ' The stress panel is refreshed before the left view, which is redrawn with its fourth
        ' flag set.
        pannelloSollecitazioniAgenti()
        disegnoFinestraSX(-1, -1, 0, 1, 1)
    End Sub

    Private Sub solCas_c_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles solCas_c.SelectedIndexChanged
        If disattivaclick = 1 Then Exit Sub
        ' A change of case also refreshes pannelloSestetti before the left view is redrawn.
        pannelloSollecitazioniAgenti()
        pannelloSestetti()
        disegnoFinestraSX(-1, -1, 0, 0, 1)
    End Sub

    Private Sub solsest_c_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles solsest_c.SelectedIndexChanged
        If disattivaclick = 1 Then Exit Sub
        ' A change of sestetto only redraws the left view; the stress panel is not refreshed.
        disegnoFinestraSX(-1, -1, 0, 0, 1)
    End Sub

    Private Sub solNd_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles solNd_c.CheckedChanged
        ' Each stress component toggle refreshes the stress panel, then redraws the left view.
        If disattivaclick = 1 Then Exit Sub
        pannelloSollecitazioniAgenti()
        disegnoFinestraSX(-1, -1, 0, 0, 1)
    End Sub

    Private Sub solVyd_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles solVyd_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        pannelloSollecitazioniAgenti()
        disegnoFinestraSX(-1, -1, 0, 0, 1)
    End Sub

    Private Sub solVzd_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles solVzd_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        pannelloSollecitazioniAgenti()
        disegnoFinestraSX(-1, -1, 0, 0, 1)

    End Sub

    Private Sub solMzd_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles solMzd_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        pannelloSollecitazioniAgenti()
        disegnoFinestraSX(-1, -1, 0, 0, 1)
    End Sub

    Private Sub solMyd_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles solMyd_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        pannelloSollecitazioniAgenti()
        disegnoFinestraSX(-1, -1, 0, 0, 1)
    End Sub

    Private Sub solTd_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles solTd_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        pannelloSollecitazioniAgenti()
        disegnoFinestraSX(-1, -1, 0, 0, 1)
    End Sub

    Private Sub soltest_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles soltest_c.CheckedChanged
        ' These view toggles only redraw the left view, without refreshing any panel.
        If disattivaclick = 1 Then Exit Sub
        disegnoFinestraSX(-1, -1, 0, 0, 1)

    End Sub

    Private Sub vissestut_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vissestut_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        disegnoFinestraSX(-1, -1, 0, 0, 1)

    End Sub

    Private Sub vissesevi_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vissesevi_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        disegnoFinestraSX(-1, -1, 0, 0, 1)

    End Sub

    Private Sub vissescor_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vissescor_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        disegnoFinestraSX(-1, -1, 0, 0, 1)

    End Sub
    Private Sub deform_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles deform_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        ' Refreshes the stress panel, then redraws the left view.
        pannelloSollecitazioniAgenti()
        disegnoFinestraSX(-1, -1, 0, 0, 1)
    End Sub

    Private Sub zonasismica_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zonasismica_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        ' The checkbox state is stored as an integer from InteroDaBooleano_ and only the general
        ' data panel is refreshed; no view is redrawn.
        nr1_zonasismica = InteroDaBooleano_(zonasismica_c.Checked)
        pannelloDatiGenerali()
    End Sub

    Private Sub elemsecondario_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles elemsecondario_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        ' p3d.pilpri is stored through invertiScelta, so the value saved comes from the integer of
        ' the checkbox state after that call.
        p3d.pilpri = invertiScelta(InteroDaBooleano_(elemsecondario_c.Checked))
        pannelloDatiGenerali()
    End Sub

    Private Sub altaduttilita_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles altaduttilita_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        ' The three ductility options set nr1_duttilita to 1, 0 and 2. Each handler writes its
        ' value on every CheckedChanged, whether its control was checked or cleared.
        nr1_duttilita = 1
        pannelloDatiGenerali()
    End Sub

    Private Sub bassaduttilita_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bassaduttilita_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        nr1_duttilita = 0
        pannelloDatiGenerali()
    End Sub

    Private Sub bassaduttNogerarchia_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bassaduttNogerarchia_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        nr1_duttilita = 2
        pannelloDatiGenerali()
    End Sub

    Private Sub nmaxSisma_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmaxSisma_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub

        ' Only the left view is redrawn; no stored value changes.
        disegnoFinestraSX(-1, -1, 0, 0, 1)
    End Sub

    Private Sub multimi_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles multimi_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        ' Same as above, a left view redraw with no data change.
        disegnoFinestraSX(-1, -1, 0, 0, 1)
    End Sub

    Private Sub percarm_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles percarm_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        ' Refreshes the stress panel, then redraws the left view.
        pannelloSollecitazioniAgenti()
        disegnoFinestraSX(-1, -1, 0, 0, 1)
    End Sub

    Private Sub lambda_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lambda_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        ' Refreshes the stress panel before redrawing the left view, the same as percarm_c.
        pannelloSollecitazioniAgenti()
        disegnoFinestraSX(-1, -1, 0, 0, 1)
    End Sub
End Class
