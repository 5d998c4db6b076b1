''' <summary>
''' Lets the user choose a reinforcement scheme for rectangular and for circular sections and apply
''' it at a chosen level to one member or to all members. On load, settaggio_preliminare reads every
''' pil_*.dbs file in the pilastro folder through SchemaFerri. It keeps name, number and level count
''' for each file that reads successfully, in parallel arrays whose entry 0 is "nessuno".
''' pannello_schemi then shows the selected scheme's number and levels. disattClickLoc stays 1 while
''' code refills the lists, so the selection handlers do nothing until it returns to 0.
''' </summary>
Public Class schema_f
    ''' <summary>
    ''' 1 blocks the two scheme-list handlers during programmatic filling; 0 lets user selections
    ''' through.
    ''' </summary>
    Dim disattClickLoc As Integer = 1
    Dim nroschemi As Integer = 0
    ''' <summary>
    ''' Parallel arrays indexed by list position, so index i in both scheme lists describes the same
    ''' scheme.
    ''' </summary>
    Dim nomeschema(7500) As String
    Dim numschema(7500) As Integer
    Dim nrolivelli(7500) As Integer

    Private Sub schema_f_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim pscret, psccir, ritorno As Integer
        ' These values become the initial list positions and are passed by reference, so
        ' settaggio_preliminare can clamp them to the list size.
        pscret = pr1.VuteI(25)
        psccir = pr1.VuteI(26)
        settaggio_preliminare(pscret, psccir, ritorno)
        ' nroschemi counts the "nessuno" entry, so with no valid scheme files it stays 1 and the panel
        ' is not filled.
        If nroschemi <= 1 Then Exit Sub
        pannello_schemi(pscret, psccir)
    End Sub

    ''' <summary>
    ''' -1 leaves that side untouched, which lets each selection handler refresh only its own side.
    ''' Level items are 1-based labels: nrolivelli 3 gives "1", "2", "3" with "1" selected, and zero
    ''' levels leaves the list empty and disabled.
    ''' </summary>
    Sub pannello_schemi(Optional pscRet As Integer = -1, Optional pscCir As Integer = -1)
        Dim livello, j As Integer
        livello = 1
        disattClickLoc = 1
        If pscRet <> -1 Then
            ' c_inserisci reads this text back with Val, and 0 (the "nessuno" entry) means no
            ' scheme for this section type.
            c_schemaRettNumero.Text = numschema(pscRet)
            c_schemaRettLivelli.Items.Clear()
            For j = 0 To nrolivelli(pscRet) - 1
                c_schemaRettLivelli.Items.Add(CStr(j + 1))
            Next j
            If nrolivelli(pscRet) > 0 Then
                c_schemaRettLivelli.Enabled = True
                c_schemaRettLivelli.SelectedIndex = 0
            Else
                c_schemaRettLivelli.Enabled = False
            End If
        End If

        If pscCir <> -1 Then
            c_schemaCircNumero.Text = numschema(pscCir)
            c_schemaCircLivelli.Items.Clear()
            For j = 0 To nrolivelli(pscCir) - 1
                c_schemaCircLivelli.Items.Add(CStr(j + 1))
            Next j
            If nrolivelli(pscCir) > 0 Then
                c_schemaCircLivelli.Enabled = True
                c_schemaCircLivelli.SelectedIndex = 0
            Else
                c_schemaCircLivelli.Enabled = False
            End If
        End If
        disattClickLoc = 0
    End Sub

    Sub settaggio_preliminare(ByRef pscret As Integer, ByRef psccir As Integer, ByRef ritorno As Integer)
        Dim nomefile, strDir, pathname As String
        Dim i As Integer
        Dim insertSchema As String = ""
        disattClickLoc = 1
        ' Starting at 1 reserves entry 0 for "nessuno", so both lists always have at least one
        ' item.
        nroschemi = 1
        nomeschema(0) = "nessuno"
        numschema(0) = 0
        nrolivelli(0) = 0

        For Each File As String In My.Computer.FileSystem.GetFiles(
            p_gest.gest.Gestionale.ge2_dir.dirCus + "\pilastro", FileIO.SearchOption.SearchTopLevelOnly, "pil_*.dbs")
            nomefile = File
            If nomefile.Length > 6 Then
                If Microsoft.VisualBasic.Right(nomefile, 4) = ".dbs" Then
                    pathname = nomefile
                    ' A nonzero ritorno counts the file as a usable scheme; files giving 0 are
                    ' skipped without a gap in the arrays.
                    SchemaFerri.sf3_esegui(pathname, 0, 1, 1, ritorno)
                    If ritorno <> 0 Then
                        nroschemi = nroschemi + 1
                        nomeschema(nroschemi - 1) = SchemaFerri.sf2_nomsch
                        ' Takes the three characters just before ".dbs": for "...\pil_012.dbs" Mid
                        ' returns "012" and Val gives 12.
                        numschema(nroschemi - 1) = Val(Mid(pathname, Len(pathname) - 6, 3))
                        nrolivelli(nroschemi - 1) = SchemaFerri.sf2_nrolivelli
                    End If
                End If
            End If
        Next

        c_schemaRettangolare.Items.Clear()
        c_schemaCircolare.Items.Clear()

        For i = 0 To nroschemi - 1
            ' Pads to at least three digits, e.g. 12 becomes "012) " plus the name, and entry 0
            ' becomes "000) nessuno".
            insertSchema = Format(numschema(i), "###000") + ") " + nomeschema(i)
            c_schemaRettangolare.Items.Add(insertSchema)
            c_schemaCircolare.Items.Add(insertSchema)
        Next i
        ' If a stored position exceeds the current list (fewer files now), the last entry is
        ' selected instead.
        pscret = Math.Min(pscret, c_schemaRettangolare.Items.Count - 1)
        psccir = Math.Min(psccir, c_schemaCircolare.Items.Count - 1)
        c_schemaRettangolare.SelectedIndex = pscret
        c_schemaCircolare.SelectedIndex = psccir

        c_aste.Items.Clear()
        ' Index 0 means all members; index k greater than 0 means member k-1.
        c_aste.Items.Add("tutte")
        For i = 0 To pi2_nroast - 1
            c_aste.Items.Add(CStr(i + 1))
        Next i
        c_aste.SelectedIndex = 0

        disattClickLoc = 0
    End Sub

    Private Sub c_schemaRettangolare_SelectedIndexChanged(sender As Object, e As EventArgs) Handles c_schemaRettangolare.SelectedIndexChanged
        If disattClickLoc = 1 Then Exit Sub
        pannello_schemi(c_schemaRettangolare.SelectedIndex, -1)
    End Sub

    Private Sub c_schemaCircolare_SelectedIndexChanged(sender As Object, e As EventArgs) Handles c_schemaCircolare.SelectedIndexChanged
        If disattClickLoc = 1 Then Exit Sub
        pannello_schemi(-1, c_schemaCircolare.SelectedIndex)
    End Sub

    Private Sub c_chiudi_Click(sender As Object, e As EventArgs) Handles c_chiudi.Click
        Me.Close()
    End Sub

    Private Sub c_inserisci_Click(sender As Object, e As EventArgs) Handles c_inserisci.Click
        Dim nas, nai, i, level, ritorno As Integer
        Dim insRett, insCirc As Boolean
        ' "tutte" resets all members and processes 0 to pi2_nroast-1; otherwise only the chosen
        ' member is reset and processed.
        If c_aste.SelectedIndex = 0 Then
            nas = 0
            nai = pi2_nroast - 1
            resetArmarure(-1)
            aggiustacampistaffe()
        Else
            nas = c_aste.SelectedIndex - 1
            nai = nas
            resetArmarure(nas)
        End If
        For i = nas To nai
            If Val(c_schemaRettNumero.Text) <> 0 OrElse Val(c_schemaCircNumero.Text) <> 0 Then
                ' The section type picks which scheme applies; a member matching neither type, or
                ' whose scheme number is 0, stays as reset.
                If pi3(pi2_punsez(i)).se2_tipo = "RETTANGOLARE" AndAlso Val(c_schemaRettNumero.Text) <> 0 Then
                    level = c_schemaRettLivelli.SelectedIndex + 1
                    insRett = True
                    SchemaFerri.sf3_esegui(SchemaFerri.sf3_nomfil_(c_schemaRettNumero.Text), i, level, 0, ritorno)
                    ' Any read failure or inapplicable result ends the whole method, skipping the
                    ' remaining members, the level advance and the redraw.
                    If ritorno = 0 Then Exit Sub
                    SchemaFerri.sf3_messaggioapplicabilita()
                    If SchemaFerri.sf2_applicabilita = 0 Then Exit Sub
                ElseIf pi3(pi2_punsez(i)).se2_tipo = "CIRCOLARE" AndAlso Val(c_schemaCircNumero.Text) <> 0 Then
                    level = c_schemaCircLivelli.SelectedIndex + 1
                    insCirc = True
                    SchemaFerri.sf3_esegui(SchemaFerri.sf3_nomfil_(c_schemaCircNumero.Text), i, level, 0, ritorno)
                    If ritorno = 0 Then Exit Sub
                    SchemaFerri.sf3_messaggioapplicabilita()
                    If SchemaFerri.sf2_applicabilita = 0 Then Exit Sub
                End If
            End If
        Next i
        If c_aste.SelectedIndex = 0 Then aggiustacampistaffe()

        ' After a successful insertion, the next level is preselected for the following press,
        ' stopping at the last level.
        If insRett AndAlso c_schemaRettLivelli.SelectedIndex < c_schemaRettLivelli.Items.Count - 1 Then
            c_schemaRettLivelli.SelectedIndex += 1
        End If
        If insCirc AndAlso c_schemaCircLivelli.SelectedIndex < c_schemaCircLivelli.Items.Count - 1 Then
            c_schemaCircLivelli.SelectedIndex += 1
        End If
        ' Refreshes the main window's stirrup panel and both drawings so they reflect the new
        ' reinforcement.
        Principale.pannelloStaffe(-1, -1, -1)
        Principale.disegnoFinestraDX(-1, -1, 1, 1, 0)
        Principale.disegnoFinestraSX(-1, -1, 1, 1, 1)
    End Sub

End Class
