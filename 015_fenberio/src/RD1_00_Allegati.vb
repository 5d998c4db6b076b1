' Lets the user choose which "userimg" images go with the attachments and keeps that choice on
' disk. On load the saved choice file, if present, is read into the shared RD1_34_Imm3DO_selez
' array before the controls are built, so the checkboxes start from the restored values. Each
' image gets a checkbox and a small preview button, placed in a scrolling panel. Saving copies the
' checkbox states into the array row picked by RD1_34_Imm3DO_dadove, writes both rows back to the
' file, refreshes the calling screen and closes the form.
Imports System
Imports System.Collections.Generic
Imports System.IO
Imports System.IO.Path
Imports System.Math
Imports System.Diagnostics.Process
Imports System.Windows.Forms
Imports System.Windows.Forms.Control
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.ApplicationServices
Imports Microsoft.VisualBasic.Interaction
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Diagnostics.FileVersionInfo
Imports System.Security.Permissions


Imports p_leggi3D
Imports p_gest.varieD
Imports p_gest.gest
Imports fenberio.VarBan


Public Class RD1_00_Allegati


    ''' <summary>
    ''' The read must come before RD1_10_All_creazioneControlli, which sets each checkbox from the
    ''' array. If the file is missing, the array keeps its current values. azione comes back 0 only
    ''' when the read raised an exception.
    ''' </summary>
    Private Sub RD1_00_Allegati_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Text = Gestionale.ge3_intestazioneprogramma_(ge2_dir.dirlav)
        Pn_elenco_all.AutoScroll = True
        Dim azione As Integer
        If IO.File.Exists(RD1_02_Module1.RD1_34_PathSup & "RD_allegati.imp") Then
            Call RD1_10_All_leggiSelezione(azione)
            If azione = 0 Then
                MsgBox("Precedente selezione delle immagini non caricata.", vbInformation + vbOKOnly, ge2_TITOLOPROG)
            End If
        End If


        'CREAZIONE ELENCO STRUTTURA

        Call RD1_10_All_creazioneControlli()
    End Sub
   
    ''' <summary>
    ''' The button's Name holds the image file name, so the preview path is the support folder plus
    ''' that name. The description is found by matching the name against the image list. If several
    ''' entries share the name, the last match is shown.
    ''' </summary>
    Private Sub btAnteprima_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim btExAnteprima As System.Windows.Forms.Button
        btExAnteprima = TryCast(sender, System.Windows.Forms.Button)
        Dim AppoPath As String = RD1_02_Module1.RD1_34_PathSup & btExAnteprima.Name
        If IO.File.Exists(AppoPath) Then
            Pb_anteprima_all.Load(AppoPath)
            For i = 0 To RD1_02_Module1.RD1_34_Imm3DO_numImm - 1
                If btExAnteprima.Name = RD1_02_Module1.RD1_34_Imm3DO(i) Then
                    Lb_descr_all.Text = RD1_02_Module1.RD1_34_Imm3DO_descr(i)
                    Lb_descr_all.MaximumSize = New Size(470, 40)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' The preview is loaded only when a box becomes checked; unchecking leaves the current
    ''' picture. The checkbox text is the image description, so it is copied straight to the label.
    ''' </summary>
    Private Sub ChkBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim ChkExAnteprima As System.Windows.Forms.CheckBox
        ChkExAnteprima = TryCast(sender, System.Windows.Forms.CheckBox)
        Dim AppoPath As String = RD1_02_Module1.RD1_34_PathSup & ChkExAnteprima.Name
        If IO.File.Exists(AppoPath) AndAlso ChkExAnteprima.Checked Then
            Pb_anteprima_all.Load(AppoPath)
            Lb_descr_all.Text = ChkExAnteprima.Text
            Lb_descr_all.MaximumSize = New Size(470, 40)
        End If
    End Sub


    ''' <summary>
    ''' Each checkbox is mapped back to its array index by matching its text against the
    ''' descriptions, and the first matching description is used. Only row dadove is updated; the
    ''' other row keeps its loaded values. A dadove of 0 refreshes IntrEcarichi, 1 refreshes
    ''' tabulati, and any other value refreshes nothing.
    ''' </summary>
    Private Sub Bt_salvaEchiudi_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Bt_salvaEchiudi.Click
        Dim azione As Integer = 0
        Dim i As Integer = 1
        ' OfType keeps only the checkboxes, so the preview buttons in the same panel are skipped.
        For Each Chk As CheckBox In Pn_elenco_all.Controls.OfType(Of CheckBox)()
            For azione = 0 To RD1_02_Module1.RD1_34_Imm3DO_numImm - 1
                If Chk.Text = RD1_02_Module1.RD1_34_Imm3DO_descr(azione) Then
                    RD1_02_Module1.RD1_34_Imm3DO_selez(RD1_02_Module1.RD1_34_Imm3DO_dadove, azione) = VarieBanali.InteroDaBooleano_(Chk.Checked)
                    Exit For
                End If
            Next
        Next
        Call RD1_10_All_salvaSelezione(i)
        If RD1_02_Module1.RD1_34_Imm3DO_dadove = 0 Then
            RD1_00_IntrEcarichi.RD1_10_pnn_IntrEcarichi()
        ElseIf RD1_02_Module1.RD1_34_Imm3DO_dadove = 1 Then
            RD1_00_tabulati.RD1_10_pnn_tabulati()
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Altezza is used as the X coordinate and Larghezza as the Y coordinate. Each row puts a
    ''' checkbox at x=30 and an 18-pixel button at x=10, y+3. Rows are 25 pixels apart, so the first
    ''' row is at y=50 and the second at y=75.
    ''' </summary>
    Sub RD1_10_All_creazioneControlli()

        Dim ListaSpecifici As New List(Of CheckBox)

        Dim Altezza = 30
        Dim Larghezza = 50
        Dim carattere As New System.Drawing.Font("Verdana", 9, FontStyle.Regular)
        For i = 0 To RD1_02_Module1.RD1_34_Imm3DO_numImm - 1
            ' InStr returns a position greater than zero when the text is found, and any non-zero
            ' value counts as True. Entries without "userimg" get no controls, but their array
            ' indexes are left unchanged.
            If InStr(RD1_02_Module1.RD1_34_Imm3DO(i), "userimg") Then
                'Creazione Check box
                Dim checkAppoggio As New CheckBox
                checkAppoggio.Name = RD1_02_Module1.RD1_34_Imm3DO(i)
                checkAppoggio.Text = RD1_02_Module1.RD1_34_Imm3DO_descr(i)
                checkAppoggio.AutoEllipsis = True
                checkAppoggio.Location = New Point(Altezza, Larghezza)
                checkAppoggio.Width = 330
                checkAppoggio.Font = carattere
                checkAppoggio.Checked = VarieBanali.BooleanoDaIntero_(RD1_02_Module1.RD1_34_Imm3DO_selez(RD1_02_Module1.RD1_34_Imm3DO_dadove, i))
                'AGGIUNTA CONTROLLO
                Pn_elenco_all.Controls.Add(checkAppoggio)
                AddHandler checkAppoggio.CheckedChanged, AddressOf ChkBox_CheckedChanged

                'Creazione Bottone Link
                Dim btAppoggio As New Button
                btAppoggio.Name = RD1_02_Module1.RD1_34_Imm3DO(i)
                btAppoggio.Location = New Point(Altezza - 20, Larghezza + 3)
                ' The image of the designer's Button1 is reused as the preview icon.
                btAppoggio.Image = Button1.Image
                btAppoggio.BackColor = Color.LightCyan
                btAppoggio.Height = 18
                btAppoggio.Width = 18
                btAppoggio.FlatStyle = FlatStyle.Flat

                Pn_elenco_all.Controls.Add(btAppoggio)
                'Inserisce Gestore evento per anteprima
                AddHandler btAppoggio.Click, AddressOf btAnteprima_Click

                Larghezza += 25
            End If

        Next

    End Sub


    ''' <summary>
    ''' ritorno is 1 on success and 0 after an error message. A header line is written first, then
    ''' one record per array cell, keyed "Selezioni_all_&lt;row&gt;_&lt;index&gt;"; for example, row
    ''' 1 index 3 becomes Selezioni_all_1_3.
    ''' </summary>
    Sub RD1_10_All_salvaSelezione(ByRef ritorno As Integer)
        ritorno = 1

        Dim nomeSalva As String = RD1_02_Module1.RD1_34_PathSup & "RD_allegati.imp"

        Try

            Using scrivi As New StreamWriter(nomeSalva)
                scrivi.WriteLine(vg4_salvaFilePrimaRiga_("Relazione_Dolmen_allegati_selezionati", "non_presente", 0))

                ' Both rows are written whatever dadove is, so the choice saved for the other
                ' destination is kept.
                For ii = 0 To 1 'PDF e stampa
                    For jj = 0 To RD1_02_Module1.RD1_34_Imm3DO_numImm - 1
                        VarieBanali.SalvaDatoFile(scrivi, RD1_02_Module1.RD1_34_Imm3DO_selez(ii, jj), "Selezioni_all_" & ii.ToString & "_" & jj.ToString)
                    Next
                Next
                scrivi.Close()
            End Using

        Catch exc As Exception
            MsgBox("Errore in scrittura del file " & nomeSalva & vbCr & "Messaggio: " & exc.Message, vbExclamation + vbOKOnly, ge2_TITOLOPROG)

            ritorno = 0
        End Try
    End Sub

    ''' <summary>
    ''' Any exception sets ritorno to 0 without a message, and the Load handler shows the notice.
    ''' Each line read is tried against every key in the same row and index order as the save.
    ''' </summary>
    Sub RD1_10_All_leggiSelezione(ByRef ritorno As Integer)
        Dim nomeLeggi As String = RD1_02_Module1.RD1_34_PathSup & "RD_allegati.imp"
        Dim Stringa As String = ""
        Dim indice As Integer
        ritorno = 1
        Try

            Using Leggi As New StreamReader(nomeLeggi)
                Do While Not Stringa Is Nothing
                    Stringa = Leggi.ReadLine
                    'lettura
                    For ii = 0 To 1 'PDF e stampa
                        For jj = 0 To RD1_02_Module1.RD1_34_Imm3DO_numImm - 1
                            ' The key must match the format written by RD1_10_All_salvaSelezione.
                            ' A return of 1 stops the scan for this line, so at most one cell is
                            ' assigned per line.
                            indice = VarieBanali.recordfiledatAssegna_(Stringa, RD1_02_Module1.RD1_34_Imm3DO_selez(ii, jj), "Selezioni_all_" & ii.ToString & "_" & jj.ToString)
                            If indice = 1 Then Exit For
                        Next
                        If indice = 1 Then Exit For
                    Next

                Loop
            End Using

        Catch exc As Exception
            ritorno = 0
        End Try
    End Sub

 
End Class
