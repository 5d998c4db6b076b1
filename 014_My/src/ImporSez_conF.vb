' Lets the user pick a cross-section from one of six archives and preview it before importing. On
' load, attivaOpzioniPossibili probes every archive, enables only the radio buttons whose archive
' has sections and checks the first of them. aggiornaPannello then lists the sections of the
' checked archive, and picking a list entry reads that section into fz0_ds1 and draws it with
' anteprimaSezione. The disattClickLoc flag mutes the radio and list handlers while the code
' itself changes their state, and Open sets fz0_accettato to 1 so that, after closing, it tells
' whether the section in fz0_ds1 was accepted.
Imports p_gest
Imports VarBan

Public Class ImporSez_conF
    Private Const NULLOLOC_geometria As Double = 0.0000001

    ''' <summary>
    ''' Set to 1 while the code is filling controls, so CheckedChanged and SelectedIndexChanged
    ''' events raised by its own changes don't reload the panel or the preview; set to 0 once the
    ''' user may interact.
    ''' </summary>
    Dim disattClickLoc As Integer = 1
    ''' <summary>
    ''' Section count written by the most recent existence or list call and read by the enabling,
    ''' sizing and list-filling steps.
    ''' </summary>
    Dim nrosezLoc As Integer
    ''' <summary>
    ''' Section descriptions for the list, sized once in attivaOpzioniPossibili from the largest
    ''' archive count so any archive's listing fits.
    ''' </summary>
    Dim desSezLoc() As String
    Dim fz0_dg2 As New dbGrafico_cond(0, 1000, 1000, 500, 500, 500, 50, 10, 10, 10, 10)

    Public Sub anteprimaSezione(ByVal ritorno As Integer)
        Dim c1 As Integer
        Dim c2 As Integer
        c1 = VarieBanDrawing.ColInteroDaWin_(Color.White)
        c2 = VarieBanDrawing.ColInteroDaWin_(Color.Red)
        ' The scale comes from the current section's z and y extents, so text on the preview fits
        ' the c_ante control.
        Dim scalaGrafica As Double = fz0_dg2.scalaPloPerTesti_(c_ante, fz0_ds1.zmin_(), fz0_ds1.zmax_(), fz0_ds1.ymin_(), fz0_ds1.ymax_())
        fz0_dg2.svuotaDataBase(scalaGrafica, pr1.VuteI(1))
        sg3_disegnoSezioneQuotata(fz0_dg2, fz0_ds1, c1, c2, ritorno, 8421504, -1, 0, 0, 1, 0, "PIL-sezioniGenerico", "PIL-sezioniGenerico", "")

        ' With ritorno = 0 the database is filled but nothing is scaled or plotted.
        If ritorno = 0 Then Exit Sub
        fz0_dg2.scalaOttimizzata(c_ante)
        fz0_dg2.plottoDatabase(c_ante)
    End Sub

    Public Sub attivaOpzioniPossibili(ByRef ritorno As Integer)
        Dim numSezDir As Integer
        Dim beccato As Integer = 0

        ' Checking a radio button below raises its CheckedChanged; the flag stops that from
        ' calling aggiornaPannello before desSezLoc is sized.
        disattClickLoc = 1

        ' Each probe overwrites nrosezLoc with that archive's count, which servizioOpzioneArchivio
        ' reads right after, so each probe must stay paired with its button. numSezDir keeps the
        ' largest count, e.g. counts 3, 0, 7 give 7.
        imporSezio_cond.iz4_SezioniUtenteEsistenza(gest.Gestionale.ge2_dir.dirlav & "\sezio_ut", nrosezLoc, 1)
        numSezDir = Math.Max(numSezDir, nrosezLoc)
        servizioOpzioneArchivio(c_uteLoc, beccato)

        imporSezio_cond.iz4_SezioniUtenteEsistenza(gest.Gestionale.ge2_dir.dirCus & "\sezio_ut", nrosezLoc, 1)
        numSezDir = Math.Max(numSezDir, nrosezLoc)
        servizioOpzioneArchivio(c_uteGen, beccato)

        imporSezio_cond.iz4_SezioniUtenteEsistenza(gest.Gestionale.ge2_dir.dirlav & "\sezio_ut.3d", nrosezLoc, 1)
        numSezDir = Math.Max(numSezDir, nrosezLoc)
        servizioOpzioneArchivio(c_verAcc, beccato)

        imporSezio_cond.iz4_SezioniAste3DEsistenza(gest.Gestionale.ge2_dir.dirlav, nrosezLoc, 1)
        numSezDir = Math.Max(numSezDir, nrosezLoc)
        servizioOpzioneArchivio(c_aste3d, beccato)

        imporSezio_cond.iz4_SezioniSezio3DEsistenza(gest.Gestionale.ge2_dir.dirlav & "\sezioni_", nrosezLoc, 1)
        numSezDir = Math.Max(numSezDir, nrosezLoc)
        servizioOpzioneArchivio(c_sezio3D, beccato)

        imporSezio_cond.iz4_SezioniProfilarioEsistenza(gest.Gestionale.ge2_dir.dirCus, nrosezLoc, 1)
        numSezDir = Math.Max(numSezDir, nrosezLoc)
        servizioOpzioneArchivio(c_proAcc, beccato)

        disattClickLoc = 0
        ' More than 10000 entries is refused; then ritorno = 0, desSezLoc is left unsized and the
        ' caller closes the form.
        ritorno = VarieBanali.controlloDimMax_(numSezDir, 10000, "numero oggetti per anteprima in importa sezioni", 1)
        If ritorno = 0 Then Exit Sub
        ' ReDim to numSezDir gives numSezDir + 1 slots, indices 0 to numSezDir.
        ReDim desSezLoc(numSezDir)

    End Sub

    ''' <summary>
    ''' beccato goes from 0 to 1 at the first archive with sections, so across the six calls only
    ''' that button gets checked; archives with no sections get a disabled button.
    ''' </summary>
    Public Sub servizioOpzioneArchivio(ByVal rb As RadioButton, ByRef beccato As Integer)
        If nrosezLoc > 0 Then
            rb.Enabled = True
            If beccato = 0 Then
                beccato = 1
                rb.Checked = True
            End If
        Else
            rb.Enabled = False
        End If
    End Sub


    Public Sub aggiornaPannello()
        Dim nummio As Integer
        ' Clearing and refilling the list raises SelectedIndexChanged; the flag makes
        ' listaGestioneChanged ignore it.
        disattClickLoc = 1
        If c_uteLoc.Checked = True Then
            imporSezio_cond.iz4_SezioniUtenteElenco(gest.Gestionale.ge2_dir.dirlav & "\sezio_ut", nrosezLoc, desSezLoc, nummio)
            ' An empty or failed listing closes the parent form, and on that path the flag is left
            ' at 1.
            If nummio = 0 Then GoTo fin2
        ElseIf c_uteGen.Checked Then
            imporSezio_cond.iz4_SezioniUtenteElenco(gest.Gestionale.ge2_dir.dirCus & "\sezio_ut", nrosezLoc, desSezLoc, nummio)
            If nummio = 0 Then GoTo fin2
        ElseIf c_verAcc.Checked Then
            imporSezio_cond.iz4_SezioniUtenteElenco(gest.Gestionale.ge2_dir.dirlav & "\sezio_ut.3d", nrosezLoc, desSezLoc, nummio)
            If nummio = 0 Then GoTo fin2
        ElseIf c_aste3d.Checked Then
            imporSezio_cond.iz4_SezioniAste3DElenco(gest.Gestionale.ge2_dir.dirlav, nrosezLoc, desSezLoc, nummio)
            If nummio = 0 Then GoTo fin2
        ElseIf c_sezio3D.Checked Then
            imporSezio_cond.iz4_SezioniSezio3DElenco(gest.Gestionale.ge2_dir.dirlav, nrosezLoc, desSezLoc, nummio)
            If nummio = 0 Then GoTo fin2
        ElseIf c_proAcc.Checked Then
            imporSezio_cond.iz4_SezioniProfilarioElenco(gest.Gestionale.ge2_dir.dirCus, nrosezLoc, desSezLoc, nummio)
            If nummio = 0 Then GoTo fin2
        End If
        riempiListaSezioni()
        disattClickLoc = 0
        Exit Sub
fin2:
        Me.ParentForm.Close()
    End Sub

    ''' <summary>
    ''' Only the first nrosezLoc entries of desSezLoc are used; the array may be longer.
    ''' </summary>
    Public Sub riempiListaSezioni()
        Dim i As Integer

        c_listSez.Items.Clear()
        For i = 0 To nrosezLoc - 1
            c_listSez.Items.Add(desSezLoc(i))
        Next
    End Sub

    Public Sub listaGestioneChanged()
        Dim nummio As Integer
        Dim nSez As Integer
        Dim d_s3 As String
        ' Ignores changes made by the code and the state with no selection (index -1) after the
        ' list is cleared.
        If (disattClickLoc = 1) Or (c_listSez.SelectedIndex < 0) Then Exit Sub
        d_s3 = c_listSez.Text
        If c_uteLoc.Checked Then
            imporSezio_cond.iz4_SezioniUtenteLeggi(gest.Gestionale.ge2_dir.dirlav & "\sezio_ut", fz0_ds1, d_s3, nummio)
            If nummio = 0 Then Exit Sub
        ElseIf c_uteGen.Checked Then
            imporSezio_cond.iz4_SezioniUtenteLeggi(gest.Gestionale.ge2_dir.dirCus & "\sezio_ut", fz0_ds1, d_s3, nummio)
            If nummio = 0 Then Exit Sub
        ElseIf c_verAcc.Checked Then
            imporSezio_cond.iz4_SezioniUtenteLeggi(gest.Gestionale.ge2_dir.dirlav & "\sezio_ut.3d", fz0_ds1, d_s3, nummio)
            If nummio = 0 Then Exit Sub
        ElseIf c_aste3d.Checked Then  'devo passare un numero intero, perche c'è il for
            ' The text after the first "S" is taken as a one-based number: for "S5", InStr gives 1
            ' and Len - 1 = 1 character remains, so nSez = 5 and index 4 is read. This archive
            ' uses the same reader as c_sezio3D.
            nSez = CInt(Microsoft.VisualBasic.Right(d_s3, Len(d_s3) - InStr(d_s3, "S")))
            imporSezio_cond.iz4_SezioniSezio3DLeggi(gest.Gestionale.ge2_dir.dirlav, gest.Gestionale.ge2_dir.dirCus, fz0_ds1, nSez - 1, nummio)
            If nummio = 0 Then Exit Sub
        ElseIf c_sezio3D.Checked Then
            ' The first character is dropped, then VarieBanali.Valore_ with a space separator
            ' yields the one-based number; nSez - 1 is passed as the index.
            d_s3 = Microsoft.VisualBasic.Right(d_s3, Len(d_s3) - 1)
            nSez = CInt(VarieBanali.Valore_(d_s3, " "))
            imporSezio_cond.iz4_SezioniSezio3DLeggi(gest.Gestionale.ge2_dir.dirlav, gest.Gestionale.ge2_dir.dirCus, fz0_ds1, nSez - 1, nummio)
            If nummio = 0 Then Exit Sub
        ElseIf c_proAcc.Checked Then
            imporSezio_cond.iz4_SezioniProfilarioLeggi(gest.Gestionale.ge2_dir.dirCus & "\prof_pro", fz0_ds1, d_s3, nummio)
            If nummio = 0 Then Exit Sub
        End If
        ' If no archive button is checked, nummio stays 0, so the preview is built but not
        ' plotted.
        anteprimaSezione(nummio)
        If nummio = 0 Then Exit Sub
    End Sub

    Private Sub ImporSez_conF_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    Private Sub ImporSez_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ritorno As Integer
        impostacolsfondo(fz0_dg2, c_ante)
        ' Reset so that closing without Open reports no acceptance.
        fz0_accettato = 0
        attivaOpzioniPossibili(ritorno)
        If ritorno = 0 Then Me.ParentForm.Close()
        aggiornaPannello()

    End Sub

    ''' <summary>
    ''' Like the other archive buttons, this one reloads the list only when the user, not the code,
    ''' changes the choice.
    ''' </summary>
    Private Sub c_uteLoc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_uteLoc.CheckedChanged

        If disattClickLoc = 1 Then Exit Sub
        aggiornaPannello()
    End Sub

    Private Sub c_uteGen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_uteGen.CheckedChanged

        If disattClickLoc = 1 Then Exit Sub
        aggiornaPannello()
    End Sub

    Private Sub c_verAcc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_verAcc.CheckedChanged

        If disattClickLoc = 1 Then Exit Sub
        aggiornaPannello()
    End Sub

    Private Sub c_aste3d_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_aste3d.CheckedChanged

        If disattClickLoc = 1 Then Exit Sub
        aggiornaPannello()
    End Sub

    Private Sub c_proAcc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_proAcc.CheckedChanged

        If disattClickLoc = 1 Then Exit Sub
        aggiornaPannello()
    End Sub

    Private Sub c_listSez_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_listSez.SelectedIndexChanged
        listaGestioneChanged()
    End Sub

    Private Sub c_annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_annulla.Click
        Me.Close()
    End Sub

    Private Sub c_apri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_apri.Click

        ' Open marks the section now in fz0_ds1 as accepted; Cancel (c_annulla) leaves the flag at
        ' the 0 set on load.
        fz0_accettato = 1
        Me.Close()
    End Sub

    Private Sub c_sezio3D_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_sezio3D.CheckedChanged

        If disattClickLoc = 1 Then Exit Sub
        aggiornaPannello()
    End Sub
End Class
