' Edits six general project text values and a logo file path, all held in DG1_ variables outside
' this form. On load the form snapshots all seven values and fills the text boxes. From then on,
' every TextChanged and Leave event writes a non-empty box straight back to its DG1_ variable, and
' an empty box gets an error mark instead. Confirm checks the boxes in a fixed order and closes
' only when all are non-empty. Cancel restores the snapshot, undoing live edits and any newly
' picked logo; the logo panel paints that path's image or a built-in fallback.
Imports IS_Norme

Public Class DatiGenerali
    ''' <summary>
    ''' Snapshot of the DG1_ values taken at load by backup_crea and written back only by
    ''' backup_ripristina; bk_filogo covers the logo path, which has no text box.
    ''' </summary>
    Dim bk_desprg As String
    Dim bk_nomcom As String
    Dim bk_luoges As String
    Dim bk_nomprg As String
    Dim bk_dirett As String
    Dim bk_nomimp As String
    Dim bk_filogo As String

    Private Sub DatiGenerali_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The snapshot must come first, because filling the boxes below raises TextChanged, whose
        ' handlers write into the DG1_ values.
        backup_crea()

        ' Each assignment that changes a box's text fires TextChanged, which calls the matching
        ' DatiAssegna method and writes the same text back; a DG1_ value that is empty leaves its
        ' box empty and unmarked until the user leaves it or presses Confirm.
        txt_datiGen_descProg.Text = DG1_descprg
        txt_datiGen_commit.Text = DG1_commit
        txt_datiGen_local.Text = DG1_locsito
        txt_datiGen_progett.Text = DG1_proget
        txt_datiGen_direttLav.Text = DG1_dirlav
        txt_datiGen_impr.Text = DG1_impresa

    End Sub

    Private Sub backup_crea()
        bk_desprg = DG1_descprg
        bk_nomcom = DG1_commit
        bk_luoges = DG1_locsito
        bk_nomprg = DG1_proget
        bk_dirett = DG1_dirlav
        bk_nomimp = DG1_impresa
        bk_filogo = DG1_filogo
    End Sub

    ''' <summary>
    ''' The only place live edits are undone; all seven values are restored, so a logo chosen during
    ''' this session is discarded too.
    ''' </summary>
    Private Sub backup_ripristina()
        DG1_descprg = bk_desprg
        DG1_commit = bk_nomcom
        DG1_locsito = bk_luoges
        DG1_proget = bk_nomprg
        DG1_dirlav = bk_dirett
        DG1_impresa = bk_nomimp
        DG1_filogo = bk_filogo
    End Sub

    ''' <summary>
    ''' The tes argument is not used; the text is read from the box itself. The error mark is
    ''' cleared first, so a non-empty box ends unmarked. An empty box leaves DG1_impresa at its last
    ''' non-empty text: typing "AB" then deleting both characters leaves DG1_impresa as "A", with
    ''' "Testo corto" shown.
    ''' </summary>
    Public Sub DatiAssegnaImpresa(ByVal tes As String)
        err_prov.SetError(txt_datiGen_impr, "")
        If txt_datiGen_impr.Text.Length > 0 Then
            err_prov.SetError(txt_datiGen_impr, "")
            DG1_impresa = txt_datiGen_impr.Text
        Else
            err_prov.SetError(txt_datiGen_impr, "Testo corto")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same rule as DatiAssegnaImpresa, applied to the client box and DG1_commit.
    ''' </summary>
    Public Sub DatiAssegnaCommit(ByVal tes As String)
        err_prov.SetError(txt_datiGen_commit, "")
        If txt_datiGen_commit.Text.Length > 0 Then
            err_prov.SetError(txt_datiGen_commit, "")
            DG1_commit = txt_datiGen_commit.Text
        Else
            err_prov.SetError(txt_datiGen_commit, "Testo corto")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same rule as DatiAssegnaImpresa, applied to the project description box and DG1_descprg.
    ''' </summary>
    Public Sub DatiAssegnaDescProgetto(ByVal tes As String)
        err_prov.SetError(txt_datiGen_descProg, "")
        If txt_datiGen_descProg.Text.Length > 0 Then
            err_prov.SetError(txt_datiGen_descProg, "")
            DG1_descprg = txt_datiGen_descProg.Text
        Else
            err_prov.SetError(txt_datiGen_descProg, "Testo corto")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same rule as DatiAssegnaImpresa, applied to the designer box and DG1_proget.
    ''' </summary>
    Public Sub DatiAssegnaProgettista(ByVal tes As String)
        err_prov.SetError(txt_datiGen_progett, "")
        If txt_datiGen_progett.Text.Length > 0 Then
            err_prov.SetError(txt_datiGen_progett, "")
            DG1_proget = txt_datiGen_progett.Text
        Else
            err_prov.SetError(txt_datiGen_progett, "Testo corto")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same rule as DatiAssegnaImpresa, applied to the works director box and DG1_dirlav.
    ''' </summary>
    Public Sub DatiAssegnaDirettore(ByVal tes As String)
        err_prov.SetError(txt_datiGen_direttLav, "")
        If txt_datiGen_direttLav.Text.Length > 0 Then
            err_prov.SetError(txt_datiGen_direttLav, "")
            DG1_dirlav = txt_datiGen_direttLav.Text
        Else
            err_prov.SetError(txt_datiGen_direttLav, "Testo corto")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same rule as DatiAssegnaImpresa, applied to the location box and DG1_locsito.
    ''' </summary>
    Public Sub DatiAssegnaLocalita(ByVal tes As String)
        err_prov.SetError(txt_datiGen_local, "")
        If txt_datiGen_local.Text.Length > 0 Then
            err_prov.SetError(txt_datiGen_local, "")
            DG1_locsito = txt_datiGen_local.Text
        Else
            err_prov.SetError(txt_datiGen_local, "Testo corto")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Each box is checked both on every keystroke and when focus leaves it; the Leave pass
    ''' re-marks a box that was empty from the start and never changed.
    ''' </summary>
    Private Sub txt_datiGen_descProg_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_datiGen_descProg.TextChanged
        DatiAssegnaDescProgetto(txt_datiGen_descProg.Text)
    End Sub

    Private Sub txt_datiGen_descProg_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_datiGen_descProg.Leave
        DatiAssegnaDescProgetto(txt_datiGen_descProg.Text)
    End Sub

    Private Sub txt_datiGen_commit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_datiGen_commit.TextChanged
        DatiAssegnaCommit(txt_datiGen_commit.Text)
    End Sub

    Private Sub txt_datiGen_commit_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_datiGen_commit.Leave
        DatiAssegnaCommit(txt_datiGen_commit.Text)
    End Sub

    Private Sub txt_datiGen_local_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_datiGen_local.TextChanged
        DatiAssegnaLocalita(txt_datiGen_local.Text)
    End Sub

    Private Sub txt_datiGen_local_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_datiGen_local.Leave
        DatiAssegnaLocalita(txt_datiGen_local.Text)
    End Sub

    Private Sub txt_datiGen_progett_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_datiGen_progett.TextChanged
        DatiAssegnaProgettista(txt_datiGen_progett.Text)
    End Sub

    Private Sub txt_datiGen_progett_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_datiGen_progett.Leave
        DatiAssegnaProgettista(txt_datiGen_progett.Text)
    End Sub

    Private Sub txt_datiGen_direttLav_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_datiGen_direttLav.TextChanged
        DatiAssegnaDirettore(txt_datiGen_direttLav.Text)
    End Sub

    Private Sub txt_datiGen_direttLav_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_datiGen_direttLav.Leave
        DatiAssegnaDirettore(txt_datiGen_direttLav.Text)
    End Sub

    Private Sub txt_datiGen_impr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_datiGen_impr.TextChanged
        DatiAssegnaImpresa(txt_datiGen_impr.Text)
    End Sub

    Private Sub txt_datiGen_impr_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_datiGen_impr.Leave
        DatiAssegnaImpresa(txt_datiGen_impr.Text)
    End Sub

    ''' <summary>
    ''' The chosen path goes straight into DG1_filogo with no further check. On a cancelled dialog
    ''' the old path is kept, so only an OK triggers the repaint through Invalidate.
    ''' </summary>
    Private Sub bt_datiGen_logo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_datiGen_logo.Click

        With ApriFile
            .CheckFileExists = True
            .ShowReadOnly = False
            .Filter = "Bitmap Files (*.bmp)|*.bmp|JPG Files (*.jpg)|*.jpg|GIF Files (*.gif)|*.gif|ICO Files (*.ico)|*.ico"
            ' Opens in the working directory with a *.bmp pattern, so the first listed filter
            ' matches.
            .FileName = g_dp.DirLavoro & "\*.bmp"

            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                DG1_filogo = .FileName
                pl_datiGen_logo.Invalidate()
            End If

        End With

    End Sub

    ''' <summary>
    ''' Runs on every repaint, reloading the image from disk each time rather than caching it.
    ''' </summary>
    Private Sub pl_datiGen_logo_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pl_datiGen_logo.Paint
        Dim rct As Rectangle
        Dim gr As Graphics
        Dim img As Image

        rct = pl_datiGen_logo.ClientRectangle

        gr = e.Graphics

        ' The white fill clears whatever was drawn before, so a smaller or transparent logo does
        ' not leave earlier pixels behind.
        gr.FillRectangle(Brushes.White, rct)

        ' A missing or empty path and an unreadable file both end in the built-in logo, the first
        ' through this test and the second through the Catch.
        If System.IO.File.Exists(DG1_filogo) Then

            Try
                img = Image.FromFile(DG1_filogo)
                Disegni.DisegnaImmagineCentrata(gr, img, rct)
                ' Image.FromFile keeps the file locked until the image is disposed, so disposing
                ' right after drawing releases it between repaints.
                img.Dispose()
            Catch ex As Exception
                img = MideVan.App.LogoOmnia()
                Disegni.DisegnaImmagineCentrata(gr, img, rct)
                img.Dispose()
            End Try

        Else
            img = MideVan.App.LogoOmnia()
            Disegni.DisegnaImmagineCentrata(gr, img, rct)
            img.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Boxes are checked in this order: description, client, location, designer, director, firm.
    ''' The first empty one gets the error mark and stops the method, so boxes already passed have
    ''' been copied to their DG1_ values while later ones are left unchecked. Example: with the
    ''' location box empty, description and client are stored and the form stays open.
    ''' </summary>
    Private Sub btn_datiGen_confEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_datiGen_confEsci.Click

        Dim err As Boolean

        If txt_datiGen_descProg.Text.Length > 0 Then
            DG1_descprg = txt_datiGen_descProg.Text
        Else
            err = True
            err_prov.SetError(txt_datiGen_descProg, "Testo corto")
            Exit Sub
        End If

        If txt_datiGen_commit.Text.Length > 0 Then
            DG1_commit = txt_datiGen_commit.Text
        Else
            err = True
            err_prov.SetError(txt_datiGen_commit, "Testo corto")
            Exit Sub
        End If

        If txt_datiGen_local.Text.Length > 0 Then
            DG1_locsito = txt_datiGen_local.Text
        Else
            err = True
            err_prov.SetError(txt_datiGen_local, "Testo corto")
            Exit Sub
        End If

        If txt_datiGen_progett.Text.Length > 0 Then
            DG1_proget = txt_datiGen_progett.Text
        Else
            err = True
            err_prov.SetError(txt_datiGen_progett, "Testo corto")
            Exit Sub
        End If

        If txt_datiGen_direttLav.Text.Length > 0 Then
            DG1_dirlav = txt_datiGen_direttLav.Text
        Else
            err = True
            err_prov.SetError(txt_datiGen_direttLav, "Testo corto")
            Exit Sub
        End If

        If txt_datiGen_impr.Text.Length > 0 Then
            DG1_impresa = txt_datiGen_impr.Text
        Else
            err = True
            err_prov.SetError(txt_datiGen_impr, "Testo corto")
            Exit Sub
        End If

        If err = False Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Restores the load-time values before closing, so nothing typed or picked in this session
    ''' survives a cancel.
    ''' </summary>
    Private Sub btn_datiGen_annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_datiGen_annulla.Click

        backup_ripristina()

        Me.Close()
    End Sub

    Public Sub New()
        ' The controls must exist before the font scaling and the language texts touch them.
        Me.InitializeComponent()
        MideVan.WGui.ScalaFontDpi(Me, 96)
        ' With forza False, Italian texts are not reassigned here, so the designer texts stay
        ' unless the language code is "en" or "fr".
        AggiornaLingua(False)
    End Sub

    ''' <summary>
    ''' The language code is compared case-insensitively, so "EN" also selects English. Any other
    ''' code changes nothing unless forza is True, which is needed to switch the texts back to
    ''' Italian after another language was applied.
    ''' </summary>
    Public Sub AggiornaLingua(ByVal forza As Boolean)
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            AggiornaLinguaEn()
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            AggiornaLinguaFr()
        ElseIf forza Then
            AggiornaLinguaIt()
        End If
    End Sub

    Private Sub AggiornaLinguaIt()
        btn_datiGen_annulla.Text = "     Annulla"
        btn_datiGen_confEsci.Text = "      Conferma"

        Label7.Text = "Descrizione Progetto :"
        Label6.Text = "Direttore dei Lavori :"
        Label5.Text = "Impresa :"
        Label4.Text = "Progettista :"
        Label3.Text = "Committente :"
        Label1.Text = "Località :"
        bt_datiGen_logo.Text = "Cambia"
        lab_err.Text = "Logo :"
        Me.Text = "Dati Generali"
    End Sub

    Private Sub AggiornaLinguaEn()
        btn_datiGen_annulla.Text = "     Cancel"
        btn_datiGen_confEsci.Text = "      OK"

        Label7.Text = "Project Description :"
        Label6.Text = "Building Site Supervisor :"
        Label5.Text = "Firm :"
        Label4.Text = "Project manager :"
        Label3.Text = "Client :"
        Label1.Text = "Building site :"
        bt_datiGen_logo.Text = "Change"
        lab_err.Text = "Logo :"
        Me.Text = "Further description"
    End Sub

    Private Sub AggiornaLinguaFr()
        btn_datiGen_annulla.Text = "     Annuler"
        btn_datiGen_confEsci.Text = "      OK"

        Label7.Text = "Description du projet :"
        Label6.Text = "Superviseur de chantier :"
        Label5.Text = "Entreprise :"
        Label4.Text = "Chef de projet :"
        Label3.Text = "Client :"
        Label1.Text = "Chantier :"
        bt_datiGen_logo.Text = "Changer"
        lab_err.Text = "Logo :"
        Me.Text = "Description supplémentaire"
    End Sub

End Class
