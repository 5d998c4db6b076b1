' Settings dialog for the report: its controls edit values shared through RD1_02_Module1 (studio,
' client, designers, header and footer choices, font, logo, cadastral and registration data), plus
' two values on RL1. On load the combo lists are filled and tooltips set. RD1_10_pnn_impostazioni
' then copies the shared values into the controls while RD1_34_disattivaclick is 1, so the change
' handlers do not write them back. Text boxes commit on Enter or loss of focus through TbValuta
' and revert on Escape through TbRipristina; combos, the check box and the radio buttons store
' their value at once. Saving writes the values as named records to RD_PropRel.txt, which
' RD1_10_fil_aprifile reads back by name, and the preview button renders a front page through RL1
' and opens it.
Imports p_gest.gest.Gestionale
Imports fenberio.VarBan.VarieBanali
Public Class RD1_00_impostazioni

    ''' <summary>
    ''' Load order matters: combo items must exist before RD1_10_pnn_impostazioni assigns their
    ''' SelectedIndex, otherwise those assignments would fall outside empty lists.
    ''' </summary>
    Private Sub Impostazioni_Relazione_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = ge3_intestazioneprogramma_(ge2_dir.dirlav, "", False)
        Me.RD1_10_impostazioni_iniziali()
        Me.RD1_10_imposta_canarini_Impostazioni()
        Me.RD1_10_pnn_impostazioni()
    End Sub
    ''' <summary>
    ''' Indexes follow the item order set in RD1_10_impostazioni_iniziali: 0 studio header, 1 custom
    ''' text ("Altro.."), 2 no header. The handler returns at once while RD1_34_disattivaclick is 1,
    ''' that is while RD1_10_pnn_impostazioni is filling the form.
    ''' </summary>
    Private Sub Cmb_int_file_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmb_int_file.SelectedIndexChanged
        If RD1_02_Module1.RD1_34_disattivaclick = 1 Then Return
        Dim selectf As Integer
        selectf = Cmb_int_file.SelectedIndex
        ' The index is stored before the branches, so the test further down reads the new value:
        ' it is true for index 0, and false for -1 (no selection), which only disables the box.
        RD1_02_Module1.RD1_31_intest_punt = selectf
        ' Only the custom choice lets the user type; the text is then committed by TbValuta when
        ' the box loses focus or Enter is pressed.
        If selectf = 1 Then
            Tb_int_file.Enabled = True
        ElseIf selectf = 2 Then
            ' "No header" clears the stored text as well as the box, so a later switch to custom
            ' starts from an empty text.
            Tb_int_file.Enabled = False
            RD1_02_Module1.RD1_31_intest_testo = ""
            Tb_int_file.Text = RD1_02_Module1.RD1_31_intest_testo
        Else
            Tb_int_file.Enabled = False
            ' Example: choosing index 0 copies RD1_31_studio, e.g. the default "Studio Tecnico
            ' Esempio", into RD1_31_intest_testo and shows it in the disabled box.
            If RD1_02_Module1.RD1_31_intest_punt = 0 Then
                RD1_02_Module1.RD1_31_intest_testo = RD1_02_Module1.RD1_31_studio
                Tb_int_file.Text = RD1_02_Module1.RD1_31_intest_testo
            End If
        End If
    End Sub
    ''' <summary>
    ''' Footer indexes are 0 studio, 1 page number, 2 custom, 3 none; they are shifted by one
    ''' against the header combo, so custom is 2 and none is 3 here.
    ''' </summary>
    Private Sub Cmb_piede_file_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmb_piede_file.SelectedIndexChanged
        If RD1_02_Module1.RD1_34_disattivaclick = 1 Then Return
        Dim selectp As Integer
        selectp = Cmb_piede_file.SelectedIndex
        RD1_02_Module1.RD1_31_piede_punt = selectp
        If selectp = 2 Then
            Tb_piede_file.Enabled = True
        ElseIf selectp = 3 Then
            Tb_piede_file.Enabled = False
            RD1_02_Module1.RD1_31_piede_testo = ""
            Tb_piede_file.Text = RD1_02_Module1.RD1_31_piede_testo
        Else
            ' Index 1 (page number) also lands here: the box is disabled but RD1_31_piede_testo
            ' keeps what it held, and only index 0 overwrites it with the studio name. The
            ' page-number choice takes effect in the preview, where RD1_31_piede_punt = 1 selects
            ' a different opening call.
            Tb_piede_file.Enabled = False
            If RD1_02_Module1.RD1_31_piede_punt = 0 Then
                RD1_02_Module1.RD1_31_piede_testo = RD1_02_Module1.RD1_31_studio
                Tb_piede_file.Text = RD1_02_Module1.RD1_31_piede_testo
            End If
        End If
    End Sub
    ''' <summary>
    ''' Stores the chosen position and hands it to RD1_50_Font_assegna; positions map to Verdana,
    ''' Arial, Times New Roman, Calibri, Cambria and Courier New in the order added by
    ''' RD1_10_impostazioni_iniziali.
    ''' </summary>
    Private Sub Cmb_font_rel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmb_font_rel.SelectedIndexChanged
        If RD1_02_Module1.RD1_34_disattivaclick = 1 Then Return
        Dim selectt As Integer
        selectt = Cmb_font_rel.SelectedIndex
        RD1_02_Module1.RD1_31_font_punt = selectt
        RD1_02_Module1.RD1_50_Font_assegna(RD1_02_Module1.RD1_31_font_punt)
    End Sub

    Private Sub Bt_logo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_logo.Click
        Dim risp As Integer = 1
        If RD1_02_Module1.RD1_34_disattivaclick = 1 Then Return
        ' RD1_50_copia_immagine gets Logo.bmp in RD1_34_PathSup as destination; the existence
        ' check below covers the case where no file results, and the picture box is then left
        ' unchanged.
        RD1_02_Module1.RD1_50_copia_immagine("Logo", "CARICA LOGO", RD1_02_Module1.RD1_34_PathSup & "Logo.bmp")
        If System.IO.File.Exists(RD1_02_Module1.RD1_34_PathSup & "Logo.bmp") Then
            ' The image is read through a stream and copied into a new Bitmap. An Image made by
            ' FromStream needs its stream open for its whole life, while the copy does not, so
            ' both stream and source image can be disposed here and Logo.bmp is not held in use by
            ' the picture box.
            Using FileStream = New IO.FileStream(RD1_02_Module1.RD1_34_PathSup & "Logo.bmp", IO.FileMode.Open, IO.FileAccess.Read)
                Using img As Image = Image.FromStream(FileStream)
                    Pb_logo.Image = New Bitmap(img)
                End Using
                FileStream.Close()
            End Using
        End If
    End Sub
    ''' <summary>
    ''' RD1_31_intest_logo takes three values here: 0 no logo, 1 logo with Logo.bmp present, 2 logo
    ''' requested while the file is missing (default logo). A 2 becomes 1 on save if the file exists
    ''' by then, and a loaded 1 becomes 0 when the file is gone.
    ''' </summary>
    Private Sub Ck_logo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ck_logo.CheckedChanged
        Dim scelta As Integer = 0
        If RD1_02_Module1.RD1_34_disattivaclick = 1 Then Return
        If Not Ck_logo.Checked Then
            RD1_02_Module1.RD1_31_intest_logo = fenberio.VarBan.VarieBanali.InteroDaBooleano_(Ck_logo.Checked)
        Else 'voglio mettere il logo
            If System.IO.File.Exists(RD1_02_Module1.RD1_34_PathSup & "Logo.bmp") Then
                RD1_02_Module1.RD1_31_intest_logo = fenberio.VarBan.VarieBanali.InteroDaBooleano_(Ck_logo.Checked)
            Else
                scelta = MsgBox("Logo non presente! Inserire logo di default?", MsgBoxStyle.YesNo, "Inserisci logo in relazione")
                If scelta = vbNo Then
                    ' Assigning False raises CheckedChanged again; that nested call takes the
                    ' unchecked branch, and the explicit 0 set below fixes the result whatever
                    ' that branch stored.
                    Ck_logo.Checked = False
                    RD1_02_Module1.RD1_31_intest_logo = 0
                Else
                    ' The box is already checked here, so this assignment raises no new event.
                    Ck_logo.Checked = True
                    RD1_02_Module1.RD1_31_intest_logo = 2
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Saves once, or twice when Ck_salvaCustom is ticked: first the per-job file in RD1_34_PathSup
    ''' with perChi 0, then the logo and a second settings file in RD1_34_PathCus with perChi 1,
    ''' which leaves out the job title so the stored defaults carry no single job's description.
    ''' </summary>
    Private Sub Bt_salvaEchiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_salvaEchiudi.Click
        Dim nomin As String = ""
        Dim nomout As String = ""
        Dim ritorno As Integer

        ' Promotes a pending default-logo request (2) to a real logo (1) only if Logo.bmp now
        ' exists; otherwise the 2 is written as it is.
        If System.IO.File.Exists(RD1_02_Module1.RD1_34_PathSup & "Logo.bmp") And RD1_02_Module1.RD1_31_intest_logo = 2 Then RD1_02_Module1.RD1_31_intest_logo = 1
        ' ritorno becomes 0 on a write failure, after RD1_10_fil_salvaImpostazioniPerLav has shown
        ' its own message; this handler does not test it before closing.
        Call RD1_10_fil_salvaImpostazioniPerLav(RD1_02_Module1.RD1_34_PathSup & "RD_PropRel.txt", 0, ritorno)
        If Ck_salvaCustom.Checked Then
            ' The logo is copied only when present in RD1_34_PathSup.
            If System.IO.File.Exists(RD1_02_Module1.RD1_34_PathSup & "Logo.bmp") Then
                nomin = RD1_02_Module1.RD1_34_PathSup & "Logo.bmp"
                nomout = RD1_02_Module1.RD1_34_PathCus & "Logo.bmp"
                FileCopy(nomin, nomout)
            End If
            nomout = RD1_02_Module1.RD1_34_PathCus & "RD_PropRel.txt"
            Call RD1_10_fil_salvaImpostazioniPerLav(nomout, 1, ritorno)
        End If


        Me.Close()
    End Sub
    ''' <summary>
    ''' Each logo radio handler recomputes the position from all three buttons via
    ''' RD1_10_headPosizione_. The Checked test keeps the button that is being unchecked, which also
    ''' raises CheckedChanged, from writing.
    ''' </summary>
    Private Sub Rb_logoSx_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rb_logoSx.CheckedChanged
        If RD1_02_Module1.RD1_34_disattivaclick = 1 Then Return
        If Rb_logoSx.Checked Then
            RD1_02_Module1.RL1.RL2_head_posi = RD1_10_headPosizione_()
        End If
    End Sub
    Private Sub Rb_logoCen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rb_logoCen.CheckedChanged
        If RD1_02_Module1.RD1_34_disattivaclick = 1 Then Return
        If Rb_logoCen.Checked Then
            RD1_02_Module1.RL1.RL2_head_posi = RD1_10_headPosizione_()
        End If
    End Sub
    Private Sub Rb_logoDx_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rb_logoDx.CheckedChanged
        If RD1_02_Module1.RD1_34_disattivaclick = 1 Then Return
        If Rb_logoDx.Checked Then
            RD1_02_Module1.RL1.RL2_head_posi = RD1_10_headPosizione_()
        End If
    End Sub
    ''' <summary>
    ''' Builds a front page with the current settings and opens it. When a preview from an earlier
    ''' run exists, it is first opened with FileShare.None: if another program still holds it, that
    ''' open throws and the catch asks the user to close it. The same catch also receives any other
    ''' failure raised while the preview is generated.
    ''' </summary>
    Private Sub Bt_anteprima_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_anteprima.Click
        Dim err As Integer = 1
        Dim ris As String = ""

        Dim nomefileanteprima As String = ge2_dir.dirTem & "\RD_anteprimafronte.rtf"
        If System.IO.File.Exists(nomefileanteprima) Then
            Try
                Dim fs As System.IO.FileStream
                fs = System.IO.File.Open(nomefileanteprima, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.None)
                fs.Close()
                fs.Dispose()
                fs = Nothing
                ' The header text, the footer text and RD1_31_font are the only values this call
                ' takes from the form state; the same call is repeated in the other branch.
                Call RD1_02_Module1.RL1.RL5_impostazioni_iniziali(7, RD1_02_Module1.RD1_31_intest_testo, RD1_02_Module1.RD1_31_font, -1, -1, -1, -1, RD1_02_Module1.RD1_31_font, -1, -1, -1, -1, RD1_02_Module1.RD1_31_font, -1, -1, -1, -1, RD1_02_Module1.RD1_31_font, -1, -1, "default", -1, -1, RD1_02_Module1.RD1_31_piede_testo, "default", -1, -1, 19)
                ' RD1_31_piede_punt = 1 is the page-number footer choice; it selects opening mode
                ' 2 with a run of spaces as text, every other choice mode 1 with an empty text. An
                ' err of 0 after the call stops the preview.
                If RD1_02_Module1.RD1_31_piede_punt = 1 Then
                    Call RD1_02_Module1.RL1.RL5_apertura_file(err, 2, RD1_02_Module1.RD1_31_intest_logo, RD1_02_Module1.RD1_34_PathSup & "Logo.bmp", "                                                                                                   ", RD1_00_immagini.pb03_c)
                    If err = 0 Then Exit Sub
                Else
                    Call RD1_02_Module1.RL1.RL5_apertura_file(err, 1, RD1_02_Module1.RD1_31_intest_logo, RD1_02_Module1.RD1_34_PathSup & "Logo.bmp", "", RD1_00_immagini.pb03_c)
                    If err = 0 Then Exit Sub
                End If
                ' The order is fixed: open, add body content (a text box, then the front page from
                ' RD1_10_rel_frontespizio(0)), close; only after closing is the temporary file
                ' RL5_nomefile_tmp_(1) copied to the preview path.
                Call RD1_02_Module1.RL1.RL5_ins_casella_di_testo("", "", 175, 30, 70, 1)
                Call RD1_02_Module1.RD1_10_rel_frontespizio(0)
                Call RD1_02_Module1.RL1.RL5_chiusura_file()
                If err = 0 Then Exit Sub
                FileCopy(RD1_02_Module1.RL1.RL5_nomefile_tmp_(1), nomefileanteprima)
                ' Process.Start on an .rtf path opens it with the program the shell associates
                ' with that extension.
                System.Diagnostics.Process.Start(nomefileanteprima)
            Catch ex As Exception
                MsgBox("Chiudere il file precedente anteprima!", vbCritical + vbOKOnly, "Modifica Impostazioni")
            End Try
        Else
            ' Without an existing preview file no lock check is needed; this branch repeats the
            ' same sequence and is the only one that tests RD1_34_disattivaclick.
            If RD1_02_Module1.RD1_34_disattivaclick = 1 Then Exit Sub

            ' As in the branch above, the writer is initialised with the current header text, font
            ' and footer text.
            Call RD1_02_Module1.RL1.RL5_impostazioni_iniziali(7, RD1_02_Module1.RD1_31_intest_testo, RD1_02_Module1.RD1_31_font, -1, -1, -1, -1, RD1_02_Module1.RD1_31_font, -1, -1, -1, -1, RD1_02_Module1.RD1_31_font, -1, -1, -1, -1, RD1_02_Module1.RD1_31_font, -1, -1, "default", -1, -1, RD1_02_Module1.RD1_31_piede_testo, "default", -1, -1, 19)

            If RD1_02_Module1.RD1_31_piede_punt = 1 Then
                Call RD1_02_Module1.RL1.RL5_apertura_file(err, 2, RD1_02_Module1.RD1_31_intest_logo, RD1_02_Module1.RD1_34_PathSup & "Logo.bmp", "                                                                   ", RD1_00_immagini.pb03_c)
                If err = 0 Then Exit Sub
            Else
                Call RD1_02_Module1.RL1.RL5_apertura_file(err, 1, RD1_02_Module1.RD1_31_intest_logo, RD1_02_Module1.RD1_34_PathSup & "Logo.bmp", "", RD1_00_immagini.pb03_c)
                If err = 0 Then Exit Sub
            End If
            Call RD1_02_Module1.RL1.RL5_ins_casella_di_testo("", "", 175, 30, 70, 1)
            Call RD1_02_Module1.RD1_10_rel_frontespizio(0)
            Call RD1_02_Module1.RL1.RL5_chiusura_file()
            If err = 0 Then Exit Sub
            FileCopy(RD1_02_Module1.RL1.RL5_nomefile_tmp_(1), nomefileanteprima)
            System.Diagnostics.Process.Start(nomefileanteprima)
        End If
    End Sub
    ''' <summary>
    ''' Both title radios write the same RL1.RL2_titoliNum, 1 for yes and 0 for no. Each handler
    ''' sets it for both its checked and unchecked state, so either event alone leaves the right
    ''' value.
    ''' </summary>
    Private Sub Rb_titoliSi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rb_titoliSi.CheckedChanged
        If RD1_02_Module1.RD1_34_disattivaclick = 1 Then Exit Sub
        If Rb_titoliSi.Checked Then
            RD1_02_Module1.RL1.RL2_titoliNum = 1
        Else
            RD1_02_Module1.RL1.RL2_titoliNum = 0
        End If
    End Sub
    Private Sub Rb_titoliNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rb_titoliNo.CheckedChanged
        If RD1_02_Module1.RD1_34_disattivaclick = 1 Then Exit Sub
        If Rb_titoliNo.Checked Then
            RD1_02_Module1.RL1.RL2_titoliNum = 0
        Else
            RD1_02_Module1.RL1.RL2_titoliNum = 1
        End If
    End Sub

    ''' <summary>
    ''' The item order is the contract for every stored index: RD1_31_intest_punt, RD1_31_piede_punt
    ''' and RD1_31_font_punt are combo positions saved and reloaded as numbers, so inserting or
    ''' reordering items changes the meaning of existing settings files.
    ''' </summary>
    Public Sub RD1_10_impostazioni_iniziali()
        'Inizializzazione combo Intestazioni e Piede di pagina file
        Cmb_int_file.Items.Clear()
        Cmb_int_file.Items.Add("Intestazione dello studio")
        Cmb_int_file.Items.Add("Altro..")
        Cmb_int_file.Items.Add("Nessuna intestazione")
        Cmb_piede_file.Items.Clear()
        Cmb_piede_file.Items.Add("Intestazione dello studio")
        Cmb_piede_file.Items.Add("Numero di pagina")
        Cmb_piede_file.Items.Add("Altro..")
        Cmb_piede_file.Items.Add("Nessun piè di pagina")
        'Font di default per il testo della relazione
        Cmb_font_rel.Items.Clear()
        Cmb_font_rel.Items.Add("Verdana")
        Cmb_font_rel.Items.Add("Arial")
        Cmb_font_rel.Items.Add("Times New Roman")
        Cmb_font_rel.Items.Add("Calibri")
        Cmb_font_rel.Items.Add("Cambria")
        Cmb_font_rel.Items.Add("Courier New")
    End Sub
    ''' <summary>
    ''' Placeholder values for a job; the title is set only when empty, so an existing one survives.
    ''' Defaults chosen: header index 0 with the studio name as its text, footer index 1 (page
    ''' number), font index 0 (Verdana), applied at once through RD1_50_Font_assegna.
    ''' </summary>
    Public Sub RD1_10_AssegnaDefault_impost()
        'ASSEGNAZIONE NOME STUDIO CHE COMPARIRÀ SUL FILE
        RD1_02_Module1.RD1_31_studio = "Studio Tecnico Esempio"
        RD1_02_Module1.RD1_31_committente = "Sig. Rossi"
        RD1_02_Module1.RD1_31_prog_str = "Ing. Rossi"
        RD1_02_Module1.RD1_31_prog_arch = "Arch. Rossi"
        RD1_02_Module1.RD1_31_comune = "Torino"
        If RD1_02_Module1.RD1_31_tit_lav = "" Then RD1_02_Module1.RD1_31_tit_lav = "Progetto di un fabbricato per civile abitazione"
        RD1_02_Module1.RD1_31_intest_punt = 0
        RD1_02_Module1.RD1_31_intest_testo = RD1_02_Module1.RD1_31_studio
        RD1_02_Module1.RD1_31_piede_punt = 1
        RD1_02_Module1.RD1_31_font_punt = 0
        RD1_02_Module1.RD1_50_Font_assegna(RD1_02_Module1.RD1_31_font_punt)
    End Sub
    ''' <summary>
    ''' Copies the shared values into the controls with RD1_34_disattivaclick at 1, so the
    ''' SelectedIndex and Checked assignments below raise events that return at once instead of
    ''' overwriting the values being shown. For that reason the enable state of the two text boxes
    ''' is set by hand from the indexes. Stored indexes must lie within the lists (-1..2 header,
    ''' -1..3 footer, -1..5 font), or the SelectedIndex assignment throws.
    ''' </summary>
    Public Sub RD1_10_pnn_impostazioni()
        'VISUALIZZAZIONE DATI NELLE SETTING
        RD1_02_Module1.RD1_34_disattivaclick = 1
        '
        Tb_int_studio.Text = RD1_02_Module1.RD1_31_studio
        Tb_committente.Text = RD1_02_Module1.RD1_31_committente
        Tb_prog_str.Text = RD1_02_Module1.RD1_31_prog_str
        Tb_prog_arch.Text = RD1_02_Module1.RD1_31_prog_arch
        Tb_comune.Text = RD1_02_Module1.RD1_31_comune
        Tb_tit_lav.Text = RD1_02_Module1.RD1_31_tit_lav

        Cmb_int_file.SelectedIndex = RD1_02_Module1.RD1_31_intest_punt
        ' Any nonzero flag, including 2 (default logo pending), shows the box ticked.
        If RD1_02_Module1.RD1_31_intest_logo = 0 Then
            Ck_logo.Checked = False
        Else
            Ck_logo.Checked = True
        End If
        Cmb_piede_file.SelectedIndex = RD1_02_Module1.RD1_31_piede_punt
        Cmb_font_rel.SelectedIndex = RD1_02_Module1.RD1_31_font_punt
        Tb_int_file.Text = RD1_02_Module1.RD1_31_intest_testo
        Tb_piede_file.Text = RD1_02_Module1.RD1_31_piede_testo
        Dim selectf As Integer
        selectf = Cmb_int_file.SelectedIndex
        If selectf = 1 Then
            Tb_int_file.Enabled = True
        Else
            Tb_int_file.Enabled = False
        End If
        Dim selectp As Integer
        selectp = Cmb_piede_file.SelectedIndex
        If selectp = 2 Then
            Tb_piede_file.Enabled = True
        Else
            Tb_piede_file.Enabled = False
        End If
        ' Same stream-and-copy load as in Bt_logo_Click; if Logo.bmp is missing, the picture box
        ' keeps its current image.
        If System.IO.File.Exists(RD1_02_Module1.RD1_34_PathSup & "Logo.bmp") Then
            Using FileStream = New IO.FileStream(RD1_02_Module1.RD1_34_PathSup & "Logo.bmp", IO.FileMode.Open, IO.FileAccess.Read)
                Using img As Image = Image.FromStream(FileStream)
                    Pb_logo.Image = New Bitmap(img)
                End Using
                FileStream.Close()
            End Using
        End If
        ' Values other than 0, 1 or 2 leave the logo radio buttons as they were.
        If RD1_02_Module1.RL1.RL2_head_posi = 0 Then
            Rb_logoSx.Checked = True
        ElseIf RD1_02_Module1.RL1.RL2_head_posi = 1 Then
            Rb_logoCen.Checked = True
        ElseIf RD1_02_Module1.RL1.RL2_head_posi = 2 Then
            Rb_logoDx.Checked = True
        End If
        ' Likewise, only 0 and 1 select a title radio; any other value changes neither.
        If RD1_02_Module1.RL1.RL2_titoliNum = 0 Then
            Rb_titoliNo.Checked = True
        ElseIf RD1_02_Module1.RL1.RL2_titoliNum = 1 Then
            Rb_titoliSi.Checked = True
        End If
        Tb_indirizzo.Text = RD1_02_Module1.RD1_31_indirizzo
        Tb_catastoF.Text = RD1_02_Module1.RD1_31_catasto(0)
        Tb_catastoP.Text = RD1_02_Module1.RD1_31_catasto(1)
        Tb_catastoS.Text = RD1_02_Module1.RD1_31_catasto(2)
        Tb_CF.Text = RD1_02_Module1.RD1_31_CF
        Tb_nascita.Text = RD1_02_Module1.RD1_31_nascita
        Tb_residCom.Text = RD1_02_Module1.RD1_31_residenza
        Tb_residVia.Text = RD1_02_Module1.RD1_31_residVia
        Tb_ordineCat.Text = RD1_02_Module1.RD1_31_ordCat
        Tb_ordineProv.Text = RD1_02_Module1.RD1_31_ordProv
        Tb_ordineNum.Text = RD1_02_Module1.RD1_31_ordNum
        '
        RD1_02_Module1.RD1_34_disattivaclick = 0
    End Sub
    ''' <summary>
    ''' Writes one header line from vg4_salvaFilePrimaRiga_, then one record per value through
    ''' SalvaDatoFile, each tagged with a name that RD1_10_fil_aprifile matches on reading; a name
    ''' changed here must be changed there too. perChi 0 includes RD1_31_tit_lav, any other value
    ''' leaves it out. ritorno is 1 on success and 0 after a write error, which is also shown in a
    ''' message box.
    ''' </summary>
    Public Sub RD1_10_fil_salvaImpostazioniPerLav(ByVal nomout As String, ByVal perChi As Integer, ByRef ritorno As Integer)
        ritorno = 1
        Try
            Using outfile As New IO.StreamWriter(nomout)
                outfile.WriteLine(varieGest_cond.vg4_salvaFilePrimaRiga_("Relazione_Dolmen_impostazioni", "non_presente", 0.0))
                '
                SalvaDatoFile(outfile, RD1_02_Module1.RD1_31_studio, "RD1_31_studio", "")
                SalvaDatoFile(outfile, RD1_02_Module1.RD1_31_committente, "RD1_31_committente", "")
                SalvaDatoFile(outfile, RD1_02_Module1.RD1_31_prog_str, "RD1_31_prog_str", "")
                SalvaDatoFile(outfile, RD1_02_Module1.RD1_31_prog_arch, "RD1_31_prog_arch", "")
                SalvaDatoFile(outfile, RD1_02_Module1.RD1_31_comune, "RD1_31_comune", "")
                If perChi = 0 Then SalvaDatoFile(outfile, RD1_02_Module1.RD1_31_tit_lav, "RD1_31_tit_lav", "")
                SalvaDatoFile(outfile, RD1_02_Module1.RD1_31_intest_punt, "RD1_31_intest_punt", "")
                SalvaDatoFile(outfile, RD1_02_Module1.RD1_31_intest_testo, "RD1_31_intest_testo", "")
                SalvaDatoFile(outfile, RD1_02_Module1.RD1_31_intest_logo, "RD1_31_intest_logo", "")
                SalvaDatoFile(outfile, RD1_02_Module1.RD1_31_piede_punt, "RD1_31_piede_punt", "")
                SalvaDatoFile(outfile, RD1_02_Module1.RD1_31_piede_testo, "RD1_31_piede_testo", "")
                SalvaDatoFile(outfile, RD1_02_Module1.RD1_31_font_punt, "RD1_31_font_punt", "")
                ' The logo record always holds the fixed name Logo.bmp, not a path; the image
                ' itself is always looked up in RD1_34_PathSup.
                SalvaDatoFile(outfile, "Logo.bmp", "RD1_31_imm_logo", "")
                SalvaDatoFile(outfile, RD1_02_Module1.RL1.RL2_head_posi, "RL1_RL2_head_posi", "")
                SalvaDatoFile(outfile, RD1_02_Module1.RL1.RL2_titoliNum, "RL1_RL2_titoliNum", "")
                SalvaDatoFile(outfile, RD1_02_Module1.RD1_31_indirizzo, "RD1_31_indirizzo", "")
                SalvaDatoFile(outfile, RD1_02_Module1.RD1_31_catasto(0), "RD1_31_catasto_0", "")
                SalvaDatoFile(outfile, RD1_02_Module1.RD1_31_catasto(1), "RD1_31_catasto_1", "")
                SalvaDatoFile(outfile, RD1_02_Module1.RD1_31_catasto(2), "RD1_31_catasto_2", "")
                SalvaDatoFile(outfile, RD1_02_Module1.RD1_31_CF, "RD1_31_CF", "")
                SalvaDatoFile(outfile, RD1_02_Module1.RD1_31_nascita, "RD1_31_nascita", "")
                SalvaDatoFile(outfile, RD1_02_Module1.RD1_31_residenza, "RD1_31_residenza", "")
                SalvaDatoFile(outfile, RD1_02_Module1.RD1_31_residVia, "RD1_31_residVia", "")
                SalvaDatoFile(outfile, RD1_02_Module1.RD1_31_ordCat, "RD1_31_ordCat", "")
                SalvaDatoFile(outfile, RD1_02_Module1.RD1_31_ordProv, "RD1_31_ordProv", "")
                SalvaDatoFile(outfile, RD1_02_Module1.RD1_31_ordNum, "RD1_31_ordNum", "")
                '
                outfile.Close()
            End Using
        Catch ex As Exception
            MsgBox("Errore in scrittura del file " & nomout & vbCr & _
                    "Messaggio: " & ex.Message, MsgBoxStyle.Exclamation, ge2_TITOLOPROG)
            ritorno = 0
        End Try
    End Sub
    ''' <summary>
    ''' Reads the file line by line and offers each line to recordfiledatAssegna_ with every known
    ''' name in turn; the first call that returns 1 has assigned the value to its ByRef target, and
    ''' the loop moves to the next line. Lines matching no name are passed over, and names missing
    ''' from the file leave the current values unchanged.
    ''' </summary>
    Public Sub RD1_10_fil_aprifile(ByVal nomout As String, ByRef ritorno As Integer)
        Dim risposta As String = ""
        Dim nomefilesenzapath As String
        Dim inavanti As String = ""
        ritorno = 1
        Try
            Using infile As New IO.StreamReader(nomout)
                ' The test comes before the read, so the pass after the last line runs with
                ' inavanti set to Nothing before the loop ends.
                While Not inavanti Is Nothing
                    inavanti = infile.ReadLine
                    '
                    If recordfiledatAssegna_(inavanti, RD1_02_Module1.RD1_31_studio, "RD1_31_studio") = 1 Then Continue While
                    If recordfiledatAssegna_(inavanti, RD1_02_Module1.RD1_31_committente, "RD1_31_committente") = 1 Then Continue While
                    If recordfiledatAssegna_(inavanti, RD1_02_Module1.RD1_31_prog_str, "RD1_31_prog_str") = 1 Then Continue While
                    If recordfiledatAssegna_(inavanti, RD1_02_Module1.RD1_31_prog_arch, "RD1_31_prog_arch") = 1 Then Continue While
                    If recordfiledatAssegna_(inavanti, RD1_02_Module1.RD1_31_comune, "RD1_31_comune") = 1 Then Continue While
                    If recordfiledatAssegna_(inavanti, RD1_02_Module1.RD1_31_tit_lav, "RD1_31_tit_lav") = 1 Then Continue While
                    If recordfiledatAssegna_(inavanti, RD1_02_Module1.RD1_31_intest_punt, "RD1_31_intest_punt") = 1 Then Continue While
                    If recordfiledatAssegna_(inavanti, RD1_02_Module1.RD1_31_intest_testo, "RD1_31_intest_testo") = 1 Then Continue While
                    If recordfiledatAssegna_(inavanti, RD1_02_Module1.RD1_31_intest_logo, "RD1_31_intest_logo") = 1 Then Continue While
                    If recordfiledatAssegna_(inavanti, RD1_02_Module1.RD1_31_piede_punt, "RD1_31_piede_punt") = 1 Then Continue While
                    If recordfiledatAssegna_(inavanti, RD1_02_Module1.RD1_31_piede_testo, "RD1_31_piede_testo") = 1 Then Continue While
                    If recordfiledatAssegna_(inavanti, RD1_02_Module1.RD1_31_font_punt, "RD1_31_font_punt") = 1 Then Continue While
                    ' The target here is a literal, so the record is consumed but its value is not
                    ' stored anywhere.
                    If recordfiledatAssegna_(inavanti, "Logo.bmp", "RD1_31_imm_logo") = 1 Then Continue While
                    If recordfiledatAssegna_(inavanti, RD1_02_Module1.RL1.RL2_head_posi, "RL1_RL2_head_posi") = 1 Then Continue While
                    If recordfiledatAssegna_(inavanti, RD1_02_Module1.RL1.RL2_titoliNum, "RL1_RL2_titoliNum") = 1 Then Continue While
                    If recordfiledatAssegna_(inavanti, RD1_02_Module1.RD1_31_indirizzo, "RD1_31_indirizzo") = 1 Then Continue While
                    If recordfiledatAssegna_(inavanti, RD1_02_Module1.RD1_31_catasto(0), "RD1_31_catasto_0") = 1 Then Continue While
                    If recordfiledatAssegna_(inavanti, RD1_02_Module1.RD1_31_catasto(1), "RD1_31_catasto_1") = 1 Then Continue While
                    If recordfiledatAssegna_(inavanti, RD1_02_Module1.RD1_31_catasto(2), "RD1_31_catasto_2") = 1 Then Continue While
                    If recordfiledatAssegna_(inavanti, RD1_02_Module1.RD1_31_CF, "RD1_31_CF") = 1 Then Continue While
                    If recordfiledatAssegna_(inavanti, RD1_02_Module1.RD1_31_nascita, "RD1_31_nascita") = 1 Then Continue While
                    If recordfiledatAssegna_(inavanti, RD1_02_Module1.RD1_31_residenza, "RD1_31_residenza") = 1 Then Continue While
                    If recordfiledatAssegna_(inavanti, RD1_02_Module1.RD1_31_residVia, "RD1_31_residVia") = 1 Then Continue While
                    If recordfiledatAssegna_(inavanti, RD1_02_Module1.RD1_31_ordCat, "RD1_31_ordCat") = 1 Then Continue While
                    If recordfiledatAssegna_(inavanti, RD1_02_Module1.RD1_31_ordProv, "RD1_31_ordProv") = 1 Then Continue While
                    If recordfiledatAssegna_(inavanti, RD1_02_Module1.RD1_31_ordNum, "RD1_31_ordNum") = 1 Then Continue While
                End While
                'END WHILE
                ' file del progetto
                nomefilesenzapath = nomefilesenzapath_(nomout)
                'CARICHIAMO FONT
                RD1_02_Module1.RD1_50_Font_assegna(RD1_02_Module1.RD1_31_font_punt)
                ' A loaded flag of 1 drops to 0 when Logo.bmp is missing from RD1_34_PathSup, so
                ' the report does not ask for an absent image; a flag of 2 is kept as read.
                If RD1_02_Module1.RD1_31_intest_logo = 1 And (Not System.IO.File.Exists(RD1_02_Module1.RD1_34_PathSup & "Logo.bmp")) Then RD1_02_Module1.RD1_31_intest_logo = 0
            End Using
        Catch ex As Exception
            ' On a read error, values assigned from lines before the failing point stay in place,
            ' and ritorno becomes 0.
            MsgBox("Errore in lettura del file " & nomout & vbCr & _
                    "Messaggio: " & ex.Message, MsgBoxStyle.Exclamation, ge2_TITOLOPROG)
            ritorno = 0
        End Try
    End Sub
    Public Sub RD1_10_imposta_canarini_Impostazioni()
        ' Tooltips only; no shared value is touched here.
        ToolTip1.SetToolTip(Bt_logo, "Carica un logo o modifica quello esistente")
        ToolTip1.SetToolTip(Pb_logo, "Presenza\Assenza del logo nella cartella di lavoro corrente")
        ToolTip1.SetToolTip(Ck_logo, "Inserisci il logo nell'intestazione della relazione")
        ToolTip1.SetToolTip(Ck_salvaCustom, "Salva il logo e le impostazioni fisse per i nuovi lavori")
        ToolTip1.SetToolTip(Tb_tit_lav, "Descrizione sintetica da inserire nella prima pagina della relazione")
        '
        ToolTip1.SetToolTip(Tb_CF, "Codice fiscale del progettista")
        ToolTip1.SetToolTip(Tb_ordineCat, "Categoria di appartenenza: ingegneri, architetti")
        ToolTip1.SetToolTip(Tb_ordineNum, "Numero di iscrizione all'ordine")
    End Sub
    '
    ' VARIE KEYDOWN E LOSTFOCUS
    Private Sub Tb_int_studio_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Tb_int_studio.KeyDown
        ' The KeyDown and LostFocus handlers below all forward to the shared TbKeyDown and
        ' TbValuta, which find the target value by comparing the sender with each text box.
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub
    Private Sub Tb_int_studio_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tb_int_studio.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub
    '
    Private Sub Tb_committente_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Tb_committente.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub
    Private Sub Tb_committente_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tb_committente.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub
    '
    Private Sub Tb_prog_str_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Tb_prog_str.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub
    Private Sub Tb_prog_str_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tb_prog_str.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub
    '
    Private Sub Tb_prog_arch_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Tb_prog_arch.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub
    Private Sub Tb_prog_arch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tb_prog_arch.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub
    '
    Private Sub Tb_comune_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Tb_comune.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub
    Private Sub Tb_comune_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tb_comune.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub
    '
    Private Sub Tb_tit_lav_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Tb_tit_lav.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub
    Private Sub Tb_tit_lav_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tb_tit_lav.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub
    '
    Private Sub Tb_int_file_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Tb_int_file.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub
    Private Sub Tb_int_file_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tb_int_file.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub
    '
    Private Sub Tb_piede_file_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Tb_piede_file.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub
    Private Sub Tb_piede_file_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tb_piede_file.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub
    '
    Private Sub Tb_indirizzo_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Tb_indirizzo.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub
    Private Sub Tb_indirizzo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tb_indirizzo.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub
    '
    Private Sub Tb_catastoF_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Tb_catastoF.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub
    Private Sub Tb_catastoF_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tb_catastoF.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub
    '
    Private Sub Tb_catastoP_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Tb_catastoP.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub
    Private Sub Tb_catastoP_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tb_catastoP.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub
    '
    Private Sub Tb_catastoS_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Tb_catastoS.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub
    Private Sub Tb_catastoS_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tb_catastoS.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub
    '
    Private Sub Tb_CF_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Tb_CF.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub
    Private Sub Tb_CF_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tb_CF.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub
    '
    Private Sub Tb_nascita_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Tb_nascita.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub
    Private Sub Tb_nascita_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tb_nascita.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub
    '
    Private Sub Tb_residCom_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Tb_residCom.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub
    Private Sub Tb_residCom_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tb_residCom.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub
    '
    Private Sub Tb_residVia_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Tb_residVia.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub
    Private Sub Tb_residVia_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tb_residVia.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub
    '
    Private Sub Tb_ordineCat_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Tb_ordineCat.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub
    Private Sub Tb_ordineCat_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tb_ordineCat.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub
    '
    Private Sub Tb_ordineProv_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Tb_ordineProv.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub
    Private Sub Tb_ordineProv_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tb_ordineProv.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub
    '
    Private Sub Tb_ordineNum_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Tb_ordineNum.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub
    Private Sub Tb_ordineNum_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tb_ordineNum.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub
    ''' <summary>
    ''' Enter commits the text via TbValuta and Escape restores the stored value via TbRipristina;
    ''' other keys are left to the text box. Since LostFocus also calls TbValuta, a value committed
    ''' with Enter is assigned again with the same text when the box loses focus.
    ''' </summary>
    Public Sub TbKeyDown(ByVal Tb As TextBox, ByVal e As KeyEventArgs)
        'se ho premuto invio valuto
        If e.KeyCode = Keys.Enter Then
            Me.TbValuta(Tb)
            'se ho premuto esc ripristino
        ElseIf e.KeyCode = Keys.Escape Then
            Me.TbRipristina(Tb)
        End If
    End Sub
    ''' <summary>
    ''' Dispatches on the identity of Tb to the matching shared value; it returns at once while the
    ''' form is being filled or for read-only boxes. Most fields go through assegnaconcontrollo,
    ''' which can set INTrit to 1; the three cadastral parts are assigned directly and never trigger
    ''' a refresh. When INTrit is 1, the whole form is redrawn from the shared values by
    ''' RD1_10_pnn_impostazioni.
    ''' </summary>
    Public Sub TbValuta(ByVal Tb As TextBox)
        Dim INTrit As Integer
        Dim DBLval As Double
        Dim CheckCaratteri As Integer = 1
        Dim STRval As String
        If RD1_02_Module1.RD1_34_disattivaclick = 1 Or Tb.ReadOnly Then Exit Sub
        '
        INTrit = 0
        STRval = Tb.Text
        DBLval = Val(Tb.Text)
        '
        If Tb Is Tb_int_studio Then
            assegnaconcontrollo(RD1_02_Module1.RD1_31_studio, STRval, INTrit)
        ElseIf Tb Is Tb_committente Then
            assegnaconcontrollo(RD1_02_Module1.RD1_31_committente, STRval, INTrit)
        ElseIf Tb Is Tb_prog_str Then
            assegnaconcontrollo(RD1_02_Module1.RD1_31_prog_str, STRval, INTrit)
        ElseIf Tb Is Tb_prog_arch Then
            assegnaconcontrollo(RD1_02_Module1.RD1_31_prog_arch, STRval, INTrit)
        ElseIf Tb Is Tb_comune Then
            assegnaconcontrollo(RD1_02_Module1.RD1_31_comune, STRval, INTrit)
        ElseIf Tb Is Tb_tit_lav Then
            assegnaconcontrollo(RD1_02_Module1.RD1_31_tit_lav, STRval, INTrit)
        ElseIf Tb Is Tb_int_file Then
            assegnaconcontrollo(RD1_02_Module1.RD1_31_intest_testo, STRval, INTrit)
        ElseIf Tb Is Tb_piede_file Then
            assegnaconcontrollo(RD1_02_Module1.RD1_31_piede_testo, STRval, INTrit)
        ElseIf Tb Is Tb_indirizzo Then
            assegnaconcontrollo(RD1_02_Module1.RD1_31_indirizzo, STRval, INTrit)
        ElseIf Tb Is Tb_catastoF Then
            RD1_02_Module1.RD1_31_catasto(0) = STRval
        ElseIf Tb Is Tb_catastoP Then
            RD1_02_Module1.RD1_31_catasto(1) = STRval
        ElseIf Tb Is Tb_catastoS Then
            RD1_02_Module1.RD1_31_catasto(2) = STRval
        ElseIf Tb Is Tb_CF Then
            assegnaconcontrollo(RD1_02_Module1.RD1_31_CF, STRval, INTrit)
        ElseIf Tb Is Tb_nascita Then
            assegnaconcontrollo(RD1_02_Module1.RD1_31_nascita, STRval, INTrit)
        ElseIf Tb Is Tb_residCom Then
            assegnaconcontrollo(RD1_02_Module1.RD1_31_residenza, STRval, INTrit)
        ElseIf Tb Is Tb_residVia Then
            assegnaconcontrollo(RD1_02_Module1.RD1_31_residVia, STRval, INTrit)
        ElseIf Tb Is Tb_ordineCat Then
            assegnaconcontrollo(RD1_02_Module1.RD1_31_ordCat, STRval, INTrit)
        ElseIf Tb Is Tb_ordineProv Then
            assegnaconcontrollo(RD1_02_Module1.RD1_31_ordProv, STRval, INTrit)
        ElseIf Tb Is Tb_ordineNum Then
            assegnaconcontrollo(RD1_02_Module1.RD1_31_ordNum, STRval, INTrit)
        End If
        '
        '
        If INTrit = 1 Then Call RD1_10_pnn_impostazioni()
    End Sub
    ''' <summary>
    ''' Counterpart of TbValuta: puts the stored value back into the box and discards the
    ''' uncommitted edit. It uses the same guard and read-only test, so both act on the same set of
    ''' boxes.
    ''' </summary>
    Public Sub TbRipristina(ByVal Tb As TextBox)
        If RD1_02_Module1.RD1_34_disattivaclick = 1 Or Tb.ReadOnly Then Exit Sub
        If Tb Is Tb_int_studio Then
            Tb.Text = RD1_02_Module1.RD1_31_studio
        ElseIf Tb Is Tb_committente Then
            Tb.Text = RD1_02_Module1.RD1_31_committente
        ElseIf Tb Is Tb_prog_str Then
            Tb.Text = RD1_02_Module1.RD1_31_prog_str
        ElseIf Tb Is Tb_prog_arch Then
            Tb.Text = RD1_02_Module1.RD1_31_prog_arch
        ElseIf Tb Is Tb_comune Then
            Tb.Text = RD1_02_Module1.RD1_31_comune
        ElseIf Tb Is Tb_tit_lav Then
            Tb.Text = RD1_02_Module1.RD1_31_tit_lav
        ElseIf Tb Is Tb_int_file Then
            Tb.Text = RD1_02_Module1.RD1_31_intest_testo
        ElseIf Tb Is Tb_piede_file Then
            Tb.Text = RD1_02_Module1.RD1_31_piede_testo
        ElseIf Tb Is Tb_indirizzo Then
            Tb.Text = RD1_02_Module1.RD1_31_indirizzo
        ElseIf Tb Is Tb_catastoF Then
            Tb.Text = RD1_02_Module1.RD1_31_catasto(0)
        ElseIf Tb Is Tb_catastoP Then
            Tb.Text = RD1_02_Module1.RD1_31_catasto(1)
        ElseIf Tb Is Tb_catastoS Then
            Tb.Text = RD1_02_Module1.RD1_31_catasto(2)
        ElseIf Tb Is Tb_CF Then
            Tb.Text = RD1_02_Module1.RD1_31_CF
        ElseIf Tb Is Tb_nascita Then
            Tb.Text = RD1_02_Module1.RD1_31_nascita
        ElseIf Tb Is Tb_residCom Then
            Tb.Text = RD1_02_Module1.RD1_31_residenza
        ElseIf Tb Is Tb_residVia Then
            Tb.Text = RD1_02_Module1.RD1_31_residVia
        ElseIf Tb Is Tb_ordineCat Then
            Tb.Text = RD1_02_Module1.RD1_31_ordCat
        ElseIf Tb Is Tb_ordineProv Then
            Tb.Text = RD1_02_Module1.RD1_31_ordProv
        ElseIf Tb Is Tb_ordineNum Then
            Tb.Text = RD1_02_Module1.RD1_31_ordNum
        End If
    End Sub
    ''' <summary>
    ''' Maps the logo radios to the number kept in RL1.RL2_head_posi: 0 left, 2 right, 1 centre.
    ''' Centre is also the result when no button is checked, and RD1_10_pnn_impostazioni maps the
    ''' same numbers back to the buttons.
    ''' </summary>
    Public Function RD1_10_headPosizione_() As Integer
        If Rb_logoSx.Checked Then
            RD1_10_headPosizione_ = 0
        ElseIf Rb_logoDx.Checked Then
            RD1_10_headPosizione_ = 2
        Else
            RD1_10_headPosizione_ = 1
        End If
    End Function
End Class
