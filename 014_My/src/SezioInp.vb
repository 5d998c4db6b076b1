' Editor form for the cross-sections held in the shared array pi3, of which there are pi3_nrosez.
' It shows one section at a time and lets the user pick its type or change its standard
' dimensions. For generic sections it also edits the Z, Y and R values of contour vertices, and it
' adds or removes sections, contours and vertices. Each edit writes into pi3 through the se3_ and
' sg3_ routines and then calls riempiPannello, which rebuilds the combos, the ten-row vertex grid
' (through riempiVertici), the geometric summary and the previews from the data. The shared flag
' disattivaclick is 1 while controls are refilled, so the guarded selection, checkbox and
' LostFocus handlers ignore changes made by code. Text boxes commit on Enter or on losing focus,
' both through TbValuta, and double-clicking a row label adds or deletes a vertex.
Imports System.Math
Imports p_gest.gest
Imports daltedor.sezioni_varie
Imports VarBan.VarieBanali

Public Class SezioInp

    ''' <summary>
    ''' Number of rows in the vertex grid; it is also the contour limit checked in c_nuovoCon and
    ''' the window length used when riempiVertici clamps the first shown vertex.
    ''' </summary>
    Private Const NRORIG As Integer = 10       ' nro. linee di tabella contorni
    ''' <summary>
    ''' Number of preview picture boxes reachable through cante_; riempiPannello slides a window of
    ''' this many sections around the current one.
    ''' </summary>
    Private Const NROANTSEZ As Integer = 4     ' nro. pictureboxes contenenti le anteprime delle sezioni

    '***********************************************************
    Public Sub TbKeyDown(ByVal Tb As TextBox, ByVal e As KeyEventArgs)

        ' Enter commits the box exactly as losing focus does, so a value can be applied without
        ' leaving the field.
        If (e.KeyCode = Keys.Enter) Then
            ' Both the dimension boxes and the vertex boxes arrive here; TbValuta tells them apart
            ' by comparing references.
            TbValuta(Tb)
        End If
    End Sub

    '***********************************************************
    Public Sub tlDoubleClick(ByVal tl As Label)
        ' cerca label nella griglia dei vertici e, se la trova, 
        ' elimina o aggiunge il vertice corrispondente

        If disattivaclick = 1 Then Exit Sub

        ' ir and ic are the current section and contour; ver is the zero-based vertex index read
        ' from the row's label, so the action hits the vertex shown in that row whatever the
        ' scroll position. uni is the result flag from the se3_ routine, and 0 leaves the panel
        ' untouched.
        Dim ir, ic, i, uni, ver As Integer
        ' Double-click editing works only for generic sections; the standard types get their
        ' vertices from their dimensions.
        If c_tiposez.Text = "GENERICA" Then
            For i = 0 To 9
                If tl Is cindice_(i) Then
                    ir = c_sezcor.SelectedIndex
                    ic = c_concor.SelectedIndex
                    ver = CInt(cindice_(i).Text) - 1
                    ' c_come holds the mode switched by c_come_Click: "E" deletes the vertex in
                    ' that row, any other text inserts one at that position.
                    If c_come.Text = "E" Then
                        se3_eliminaVertice(pi3(ir), ic, ver, uni)
                        If (uni = 0) Then Exit Sub
                    Else
                        se3_aggiungiVertice(pi3(ir), ic, ver, uni)
                        If (uni = 0) Then Exit Sub
                    End If
                    ' Passing -1 keeps the current section and contour, and riempiVertici keeps
                    ' the scroll position by reading the start from the first row's label.
                    riempiPannello(-1)
                End If
            Next i
        End If
    End Sub

    '********************************************************************
    Public Sub TbValuta(ByVal Tb As TextBox)
        ' tb= textbox dei valori numerici

        If disattivaclick = 1 Or Tb.ReadOnly Then Exit Sub

        ' ir and ic select the section and contour being edited; for vertex boxes ver is recovered
        ' from the label of the row that owns the box.
        Dim i, ver, uni, ir, ic As Integer
        ir = c_sezcor.SelectedIndex
        ic = c_concor.SelectedIndex
        ' Raised for the whole method so that LostFocus and selection events fired while the panel
        ' is redrawn are ignored; it is set back to 0 at the end.
        disattivaclick = 1

        If Tb Is c_dim0 Then
            'c_dim0=base
            If pi3(ir).dimen_(0) <> Val(c_dim0.Text) Then
                ' A new base rebuilds the whole standard section of the current type, keeping the
                ' stored height. The comparison avoids a rebuild when focus leaves an unchanged
                ' box. Val accepts only a dot as decimal separator, which matches the
                ' invariant-culture text written by riempiPannello.
                se3_inserisciSezioneStandard(pi3(ir), c_tiposez.Text, uni, Val(c_dim0.Text), pi3(ir).dimen_(1), 0, 0, "non_definito")
                If uni <> 0 Then riempiPannello(-1)
            End If
        ElseIf Tb Is c_dim1 Then
            'c_dim1=altezza
            If pi3(ir).dimen_(1) <> Val(c_dim1.Text) Then
                ' Same rebuild for the height, keeping the stored base; riempiPannello hides this
                ' box for circular sections.
                se3_inserisciSezioneStandard(pi3(ir), c_tiposez.Text, uni, pi3(ir).dimen_(0), Val(c_dim1.Text), 0, 0, "non_definito")
                If uni <> 0 Then riempiPannello(-1)
            End If
        ElseIf Tb Is c_desSez Then
            ' -------> descrizione sezione
            pi3(ir).se2_descr = c_desSez.Text

        Else
            ' ---------> gestisce textboxes dei vertici
            For i = 0 To 9
                ' Row i edits the vertex numbered in label i: when the first row shows 16, row 3
                ' shows 19 and writes vertex index 18.
                ver = CInt(cindice_(i).Text) - 1
                If Tb Is cz_(i) Then
                    ' Only a changed value is stored and redrawn, so tabbing through the grid does
                    ' not trigger a refresh for every box.
                    If pi3(ir).se2_Zver(ic, ver) <> Val(cz_(i).Text) Then
                        pi3(ir).se2_Zver(ic, ver) = Val(cz_(i).Text)
                        riempiPannello(-1)
                    End If
                    ' Each text box belongs to one row, so the search stops at the first match.
                    Exit For
                ElseIf Tb Is cy_(i) Then
                    If pi3(ir).se2_Yver(ic, ver) <> Val(cy_(i).Text) Then
                        pi3(ir).se2_Yver(ic, ver) = Val(cy_(i).Text)
                        riempiPannello(-1)
                    End If
                    Exit For
                ElseIf Tb Is cr_(i) Then
                    If pi3(ir).se2_Rver(ic, ver) <> Val(cr_(i).Text) Then
                        pi3(ir).se2_Rver(ic, ver) = Val(cr_(i).Text)
                        riempiPannello(-1)
                    End If
                    Exit For
                End If
            Next i
        End If

        ' Unlike riempiPannello and riempiVertici, this method does not restore the previous value
        ' of the flag; it sets it to 0.
        disattivaclick = 0
    End Sub

    '**********************************************************
    Public Function cante_(ByVal punInd As Integer) As PictureBox
        ' --> preleva dalla form il pictureBox corrispondente a punInd

        If (punInd = 0) Then
            ' Any index other than 0, 1 or 2, negative ones included, yields the fourth preview
            ' box.
            Return c_ante00
        ElseIf (punInd = 1) Then
            Return c_ante01
        ElseIf (punInd = 2) Then
            Return c_ante02
        Else
            Return c_ante03
        End If

    End Function

    '*****************************************************************************
    Public Function cindice_(ByVal punInd As Integer) As Label
        ' --> preleva dalla form il label corrispondente a punInd

        If (punInd = 0) Then
            ' Maps a grid row 0..9 to its index label; any value other than 0 to 8 yields the last
            ' row's label.
            Return c_indice00
        ElseIf (punInd = 1) Then
            Return c_indice01
        ElseIf (punInd = 2) Then
            Return c_indice02
        ElseIf (punInd = 3) Then
            Return c_indice03
        ElseIf (punInd = 4) Then
            Return c_indice04
        ElseIf (punInd = 5) Then
            Return c_indice05
        ElseIf (punInd = 6) Then
            Return c_indice06
        ElseIf (punInd = 7) Then
            Return c_indice07
        ElseIf (punInd = 8) Then
            Return c_indice08
        Else
            Return c_indice09
        End If

    End Function

    '*********************************************************************************
    Public Function cz_(ByVal punInd As Integer) As TextBox
        ' --> preleva dalla form il textbox corrispondente a punInd

        If (punInd = 0) Then
            ' Z box of a grid row, with the same mapping as cindice_: any value other than 0 to 8
            ' gives the last row.
            Return c_z00
        ElseIf (punInd = 1) Then
            Return c_z01
        ElseIf (punInd = 2) Then
            Return c_z02
        ElseIf (punInd = 3) Then
            Return c_z03
        ElseIf (punInd = 4) Then
            Return c_z04
        ElseIf (punInd = 5) Then
            Return c_z05
        ElseIf (punInd = 6) Then
            Return c_z06
        ElseIf (punInd = 7) Then
            Return c_z07
        ElseIf (punInd = 8) Then
            Return c_z08
        Else
            Return c_z09
        End If

    End Function

    Public Function cy_(ByVal punInd As Integer) As TextBox
        ' --> preleva dalla form il textbox corrispondente a punInd

        If (punInd = 0) Then
            ' Y box of a grid row, with the same mapping as cz_.
            Return c_y00
        ElseIf (punInd = 1) Then
            Return c_y01
        ElseIf (punInd = 2) Then
            Return c_y02
        ElseIf (punInd = 3) Then
            Return c_y03
        ElseIf (punInd = 4) Then
            Return c_y04
        ElseIf (punInd = 5) Then
            Return c_y05
        ElseIf (punInd = 6) Then
            Return c_y06
        ElseIf (punInd = 7) Then
            Return c_y07
        ElseIf (punInd = 8) Then
            Return c_y08
        Else
            Return c_y09
        End If

    End Function

    Public Function cr_(ByVal punInd As Integer) As TextBox
        ' --> preleva dalla form il textbox corrispondente a punInd

        If (punInd = 0) Then
            ' R box of a grid row, with the same mapping as cz_.
            Return c_r00
        ElseIf (punInd = 1) Then
            Return c_r01
        ElseIf (punInd = 2) Then
            Return c_r02
        ElseIf (punInd = 3) Then
            Return c_r03
        ElseIf (punInd = 4) Then
            Return c_r04
        ElseIf (punInd = 5) Then
            Return c_r05
        ElseIf (punInd = 6) Then
            Return c_r06
        ElseIf (punInd = 7) Then
            Return c_r07
        ElseIf (punInd = 8) Then
            Return c_r08
        Else
            Return c_r09
        End If

    End Function


    '******************************************************************
    Public Sub sfondiAnteprime()
        Dim cor As Color
        Dim i As Integer

        ' coloresfondo 0 gives black, any other value white. The same colour goes to the main
        ' drawing and every preview, the value also passed to dbGrafico_cond in disegnoAnteprima.
        If (coloresfondo = 0) Then
            cor = Color.Black
        Else
            cor = Color.White
        End If
        c_disegno.BackColor = cor
        For i = 0 To NROANTSEZ - 1
            cante_(i).BackColor = cor
        Next i

    End Sub

    '*********************************************************
    Public Sub riempiPannello(Optional ByRef punsez As Integer = -1, _
                              Optional ByVal puncon As Integer = -1, _
                              Optional ByVal punver As Integer = -1)
        ' riempie pannello con dati sezione

        Dim i, avvisi, uni, nrinicio, isel As Integer
        ' The vertex boxes stay read-only unless the section is generic. TbValuta returns at once
        ' for read-only boxes, so for the standard shapes only the dimensions and the description
        ' can be edited.
        Dim vercor As Boolean = True

        ' The caller's flag is saved here and restored at the end, so a refresh started inside
        ' TbValuta or another guarded handler leaves suppression on for that caller.
        uni = disattivaclick
        disattivaclick = 1

        ' -------------------------------------------> caratteristiche sezione

        ' -------> creazione combobox del n. delle sezioni
        If (punsez = -1) Then
            ' punsez is ByRef, so when the caller passes a variable holding -1 it gets back the
            ' resolved index.
            If (c_sezcor.SelectedIndex >= 0) Then
                punsez = c_sezcor.SelectedIndex
            Else
                punsez = 0
            End If
        End If
        c_nrosez.Text = CStr(pi3_nrosez)
        ' Clearing the items drops the selection; setting SelectedIndex below fires
        ' c_sezcor_SelectedIndexChanged, which returns at once because the flag is 1.
        c_sezcor.Items.Clear()
        For i = 0 To pi3_nrosez - 1
            c_sezcor.Items.Add(CStr(i + 1))
        Next i
        c_sezcor.SelectedIndex = punsez

        ' -------------------------------------------------------> combo tipo sezione
        c_tiposez.Items.Clear()
        c_tiposez.Items.Add("RETTANGOLARE")
        c_tiposez.Items.Add("CIRCOLARE")
        c_tiposez.Items.Add("GENERICA")

        ' The contour and vertex buttons start disabled and are enabled only in the generic
        ' branch.
        c_nuovoCon.Enabled = False
        c_eliminaCon.Enabled = False
        c_nuovoVer.Enabled = False
        c_inverRot.Enabled = False
        c_eliminaVer.Enabled = False

        ' The type comes from se2_tipo in the data, not from the combo, and the combo is set to
        ' match it.
        If (pi3(punsez).se2_tipo = "RETTANGOLARE") Then
            c_tiposez.SelectedIndex = 0
            c_des0.Text = "base"
            ' Numbers are written with the invariant culture so the text reads back correctly
            ' through Val in TbValuta, whatever the system's decimal separator.
            c_dim0.Text = pi3(punsez).dimen_(0).ToString(System.Globalization.CultureInfo.InvariantCulture)
            c_des1.Text = "altezza"
            c_dim1.Text = pi3(punsez).dimen_(1).ToString(System.Globalization.CultureInfo.InvariantCulture)
            c_des0.Visible = True
            c_dim0.Visible = True
            c_des1.Visible = True
            c_dim1.Visible = True

        ElseIf (pi3(punsez).se2_tipo = "CIRCOLARE") Then
            c_tiposez.SelectedIndex = 1
            c_des0.Text = "diametro"
            c_dim0.Text = pi3(punsez).dimen_(0).ToString(System.Globalization.CultureInfo.InvariantCulture)
            c_des0.Visible = True
            c_dim0.Visible = True
            c_des1.Visible = False
            c_dim1.Visible = False
        Else
            c_nuovoCon.Enabled = True
            c_eliminaCon.Enabled = True
            c_nuovoVer.Enabled = True
            c_inverRot.Enabled = True
            c_eliminaVer.Enabled = True
            vercor = False
            c_tiposez.SelectedIndex = 2
            c_dim0.Visible = False
            c_des0.Visible = False
            c_dim1.Visible = False
            c_des1.Visible = False
        End If

        c_desSez.Text = pi3(punsez).se2_descr

        ' All ten rows take the read-only state, hidden ones included.
        For i = 0 To 9
            cz_(i).ReadOnly = vercor
            cy_(i).ReadOnly = vercor
            cr_(i).ReadOnly = vercor
        Next

        '-------> riempie settori  con i vertici
        riempiVertici(punsez, puncon, punver)

        ' -----------> caratteristiche geometriche sezioni
        c_info.Text = "CARATTERISTICHE SEZIONE:"
        ' riempiVertici, called just above, takes puncon by reference and replaces -1 with the
        ' real contour index, so puncon is valid from here on for seC_Acls and disegnoAnteprima.
        ' se3_sezione_limiti recomputes the section's properties, and only avvisi = 1 leads to the
        ' figures being listed.
        se3_sezione_limiti(pi3(punsez), avvisi, 0)
        If (avvisi = 1) Then
            ' Figures are rounded to 5 decimals for display; an area below 1e-7, negative ones
            ' included, gets a warning mark.
            c_info.Text = c_info.Text + vbCrLf + "area      = " + CStr(Math.Round(pi3(punsez).seS_Acls, 5))
            If (pi3(punsez).seS_Acls < 0.0000001) Then
                c_info.Text = c_info.Text + "  (ATTENZIONE !)"
            End If
            c_info.Text = c_info.Text + vbCrLf + "perimetro = " + CStr(Math.Round(pi3(punsez).seS_pcls, 5))
            c_info.Text = c_info.Text + vbCrLf + "Z  baric. = " + CStr(Math.Round(pi3(punsez).seS_zbar, 5))
            c_info.Text = c_info.Text + vbCrLf + "Y  baric. = " + CStr(Math.Round(pi3(punsez).seS_ybar, 5))
            c_info.Text = c_info.Text + vbCrLf + "Jz baric. = " + CStr(Math.Round(pi3(punsez).seS_jzgcls, 5))
            c_info.Text = c_info.Text + vbCrLf + "Jy baric. = " + CStr(Math.Round(pi3(punsez).seS_jygcls, 5))
        Else
            c_info.Text = c_info.Text + vbCrLf + "dati incorretti!"
        End If

        '----------------> indica se il contorno selezionato è vuoto o pieno
        If (pi3(punsez).seC_Acls(puncon) < 0.0#) Then
            ' The selected contour is labelled "vuoto" when its area seC_Acls is negative,
            ' otherwise "pieno".
            c_tipcon.Text = "vuoto"
        Else
            c_tipcon.Text = "pieno"
        End If

        '-------------------------> pannello anteprime
        isel = invertiScelta(InteroDaBooleano_(c_numeraVertici.Checked))
        ' The checkbox state, passed through InteroDaBooleano_ and invertiScelta, becomes
        ' minianteprima; disegnoAnteprima adds vertex markers only when it receives 0, and puncon
        ' is the contour drawn thick.
        disegnoAnteprima(c_disegno, punsez, isel, puncon)

        '--------------->elenco indici sezioni centrato su punsez
        nrinicio = punsez
        ' The preview window starts at the current section but is pulled back so it stays full
        ' when possible. With 6 sections and punsez 4, 6 - 4 = 2 < 4, so it starts at 2 and shows
        ' sections 3 to 6; with 3 sections the start becomes -1 and is clamped to 0.
        If (pi3_nrosez - nrinicio < NROANTSEZ) Then nrinicio = pi3_nrosez - NROANTSEZ
        If (nrinicio < 0) Then nrinicio = 0
        For i = 0 To NROANTSEZ - 1
            isel = nrinicio + i
            If (isel < pi3_nrosez) Then
                disegnoAnteprima(cante_(i), isel)
            Else
                ' Slots past the last section get a blank bitmap; the old image is disposed only
                ' after the box no longer holds it.
                Dim vecchia As Image = cante_(i).Image
                cante_(i).Image = New Bitmap(cante_(i).Width, cante_(i).Height)
                If vecchia IsNot Nothing Then vecchia.Dispose()
            End If
        Next i

        ' Restores whatever value the flag had on entry.
        disattivaclick = uni

    End Sub

    '*********************************************************
    Public Sub disegnoAnteprima(ByVal pb As PictureBox, _
                                ByVal psez As Integer, _
                                Optional ByVal minianteprima As Integer = 1, _
                                Optional ByVal contornoSpesso As Integer = -1)
        'minianteprima=-1---> non traccia label e quote

        'contornoSpesso --> se < 0 non fa nulla
        ' se > 0 : contorno spesso dell'indice riportato
        ' -------> contorno normale

        Dim grf As New dbGrafico_cond(coloresfondo, _
            1000, 1000, 500, 500, _
            500.0#, 50.0#, NRORIG, NRORIG, NRORIG, NRORIG)
        ' Drawing is built in grf's database and sent to the picture box only at the end; the
        ' previews call this with the defaults, so no vertex markers and no thick contour.
        Dim scp, zp, yp, pun As Double
        Dim puncaratt As Integer
        Dim ires As Integer

        ' The scale comes from the picture box and the section's Z and Y extents, and the database
        ' is emptied with that scale before anything is added.
        scp = grf.scalaPloPerTesti_(pb, _
            pi3(psez).zmin_, pi3(psez).zmax_, pi3(psez).ymin_, pi3(psez).ymax_)
        grf.svuotaDataBase(scp, pr1.VuteI(1))

        ' ------------> disegna sezione quotata
        sg3_disegnoSezioneQuotata(grf, pi3(psez), ires, pr1.VuteI(0), _
                                        3.0#, pr1.VuteI(13), contornoSpesso, _
                                        0.0#, 0.0#, 1.0#, invertiScelta(minianteprima), _
                                        "PIL-sezioniGenerico", "PIL-sezioniGenerico", "")
        ' If the drawing routine returns ires = 0 the method ends without plotting, so this call
        ' leaves the box's image as it was.
        If (ires = 0) Then Exit Sub


        ' -----------------------> disegno dei vertici
        If (minianteprima = 0) Then
            ' Vertex markers are added only when minianteprima is 0, for the contour selected in
            ' c_concor.
            sg3_disegnoVerticiSezione(grf, pi3(psez), c_concor.SelectedIndex)
        End If

        ' ----------------> scala ottimizzata
        grf.scalaOttimizzata(pb)

        ' --------------> plotta numero della sezione
        puncaratt = grf.punslt_("PIL-indiceAntSez", ires)
        ' The section number needs the "PIL-indiceAntSez" style from punslt_; when ires is 0
        ' neither the number nor the drawing is plotted.
        If (ires = 0) Then Exit Sub

        ' pun is half the character base of that style; the pixel positions pun and character
        ' height plus pun are turned by xReale_ and yReale_ into the drawing coordinates where the
        ' 1-based number is placed.
        pun = grf.baseCarPunti_(puncaratt, 0) / 2.0
        zp = grf.xReale_(CInt(pun))
        yp = grf.yReale_(CInt(grf.altCarPunti_(puncaratt, 0) + pun))
        grf.aggiungiTesto(CStr(psez + 1), zp, yp, "PIL-indiceAntSez", 0.0#, "non_presente", 0, 0, 1, -1)
        ' Output reaches the picture box only here, after scalaOttimizzata has been applied to the
        ' drawing.
        grf.plottoDatabase(pb)

    End Sub

    '******************************************************************
    Public Sub riempiVertici(Optional ByVal punsez As Integer = -1, _
                             Optional ByRef puncon As Integer = -1, _
                             Optional ByVal punve0 As Integer = -1)

        ' riempie i settori con i vertici

        Dim i, k, uni As Integer

        ' Same save-and-restore of disattivaclick as in riempiPannello, so the contour combo
        ' refill below does not re-enter c_concor_SelectedIndexChanged.
        uni = disattivaclick
        disattivaclick = 1

        ' --------> indice di sezione
        If (punsez = -1) Then
            If (c_sezcor.SelectedIndex >= 0) Then
                punsez = c_sezcor.SelectedIndex
            Else
                punsez = 0
            End If
        End If

        ' --------> indice di contorno corrente
        If (puncon = -1) Then
            ' An out-of-range selection falls back to contour 0, for example after a section
            ' change or a contour deletion. puncon is ByRef, so riempiPannello receives the
            ' resolved value.
            If (c_concor.SelectedIndex >= 0 AndAlso c_concor.SelectedIndex < pi3(punsez).se2_nroCon) Then
                puncon = c_concor.SelectedIndex
            Else
                puncon = 0
            End If
        End If

        ' ----------> creazione combobox del n. dei contorni
        c_nrocon.Text = CStr(pi3(punsez).se2_nroCon)
        c_concor.Items.Clear()
        For i = 0 To pi3(punsez).se2_nroCon - 1
            c_concor.Items.Add(CStr(i + 1))
        Next
        ' Setting the selection fires c_concor_SelectedIndexChanged, which returns because the
        ' flag is 1.
        c_concor.SelectedIndex = puncon

        ' --------> creazione pannello griglia dei vertici di sezione
        ' - calcola partenza di uno dei NRORIG vertici da visualizzare
        If punve0 = -1 Then punve0 = CInt(Val(cindice_(0).Text) - 1)
        ' A start of -1 means keep the current scroll position, read from the first row's label.
        ' The start is then clamped so the window never runs past the last vertex or below 0: with
        ' 25 vertices a request for 20 becomes Min(20, 15) = 15, showing 16 to 25; with 4 vertices
        ' Min gives -6 and Max gives 0.
        punve0 = Min(punve0, pi3(punsez).se2_NroVer(puncon) - NRORIG)
        punve0 = Max(punve0, 0)

        ' --> nro. vertici
        c_nrover.Text = CStr(pi3(punsez).se2_NroVer(puncon))

        ' Rows past the last vertex are hidden. The label text is written together with the values
        ' because TbValuta and tlDoubleClick take the vertex index from it.
        For i = 0 To NRORIG - 1
            k = punve0 + i
            If (k < pi3(punsez).se2_NroVer(puncon)) Then
                cindice_(i).Text = CStr(k + 1)
                cz_(i).Text = pi3(punsez).se2_Zver(puncon, k).ToString(System.Globalization.CultureInfo.InvariantCulture)
                cy_(i).Text = pi3(punsez).se2_Yver(puncon, k).ToString(System.Globalization.CultureInfo.InvariantCulture)
                cr_(i).Text = pi3(punsez).se2_Rver(puncon, k).ToString(System.Globalization.CultureInfo.InvariantCulture)
                cindice_(i).Visible = True
                cz_(i).Visible = True
                cy_(i).Visible = True
                cr_(i).Visible = True

            Else
                cindice_(i).Visible = False
                cz_(i).Visible = False
                cy_(i).Visible = False
                cr_(i).Visible = False
            End If
        Next i

        ' ---> barra di scorrimento per lo scorrimento dei vertici
        If (pi3(punsez).se2_NroVer(puncon) > NRORIG) Then
            ' Shown only with more than NRORIG vertices. Maximum is count - 1, e.g. 24 for 25
            ' vertices, and a scroll value above count - NRORIG is clamped back by the code above.
            c_Vscroll1.Visible = True
            c_Vscroll1.Minimum = 0
            c_Vscroll1.Maximum = pi3(punsez).se2_NroVer(puncon) - 1
            c_Vscroll1.Value = punve0
        Else
            c_Vscroll1.Visible = False
        End If


        ' The final value is the one saved on entry.
        disattivaclick = 0
        disattivaclick = uni

    End Sub

    '**************************************************************************************
    Private Sub SezioInp_Load(ByVal sender As Object, ByVal e As EventArgs) _
        Handles MyBase.Load
        ' Backgrounds are set before the first fill so the previews are drawn on the chosen
        ' colour; the form opens on the first section.
        sfondiAnteprime()
        riempiPannello(0)
    End Sub

    '**************************************************************************************
    Private Sub c_sezcor_SelectedIndexChanged(ByVal sender As System.Object, _
                                              ByVal e As System.EventArgs) _
        Handles c_sezcor.SelectedIndexChanged

        If disattivaclick = 1 Then Exit Sub

        ' Switching section restarts at its first contour and first vertex.
        riempiPannello(c_sezcor.SelectedIndex, 0, 0)
    End Sub

    '**************************************************************************************
    Private Sub c_tiposez_SelectedIndexChanged(ByVal sender As System.Object, _
                                               ByVal e As System.EventArgs) _
        Handles c_tiposez.SelectedIndexChanged

        If disattivaclick = 1 Then Exit Sub

        Dim ir, uni As Integer
        ir = c_sezcor.SelectedIndex
        ' Changing the type rebuilds the current section as a standard shape of the new type from
        ' its two stored dimensions; when the routine returns 0 the panel is not refreshed.
        se3_inserisciSezioneStandard(pi3(ir), c_tiposez.Text, uni, pi3(ir).dimen_(0), pi3(ir).dimen_(1), 0, 0, "non_definito")
        If uni = 0 Then Exit Sub
        riempiPannello()
    End Sub

    '**************************************************************************************
    Private Sub c_dim0_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_dim0.KeyDown
        ' --> base
        Dim Tb As TextBox = CType(sender, TextBox)
        ' The base box shares the Enter and LostFocus path of all the other editable boxes.
        TbKeyDown(Tb, e)
    End Sub

    Private Sub c_dim0_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_dim0.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    '**************************************************************************************
    Private Sub c_dim1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_dim1.KeyDown
        ' --> altezza
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub

    Private Sub c_dim1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_dim1.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    '**************************************************************************************
    Private Sub c_concor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles c_concor.SelectedIndexChanged
        ' The guard skips the selection set by riempiVertici; a user choice of contour refreshes
        ' the panel, and riempiVertici picks it up from the combo.
        If disattivaclick = 1 Then Exit Sub

        riempiPannello()
    End Sub

    '***************************************************************************************
    Private Sub c_Vscroll1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) _
        Handles c_Vscroll1.Scroll

        ' The scroll value becomes the first visible vertex; only the grid is refilled, not the
        ' properties or previews.
        riempiVertici(, , e.NewValue)

    End Sub

    '***************************************************************************************
    Private Sub c_z00_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_z00.KeyDown
        ' Each of the ten Z, Y and R boxes forwards Enter to TbKeyDown and LostFocus to TbValuta,
        ' which find the row by comparing the sender with cz_, cy_ and cr_.
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub

    Private Sub c_z01_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_z01.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub

    Private Sub c_z02_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_z02.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub

    Private Sub c_z03_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_z03.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub

    Private Sub c_z04_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_z04.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub

    Private Sub c_z05_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_z05.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub

    Private Sub c_z06_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_z06.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub

    Private Sub c_z07_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_z07.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub

    Private Sub c_z08_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_z08.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub

    Private Sub c_z09_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_z09.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub


    '***************************************************************************************
    Private Sub c_y00_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_y00.KeyDown
        ' Y boxes of the grid rows, forwarded the same way as the Z boxes.
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub

    Private Sub c_y01_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_y01.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub

    Private Sub c_y02_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_y02.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub

    Private Sub c_y03_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_y03.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub

    Private Sub c_y04_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_y04.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub

    Private Sub c_y05_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_y05.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub

    Private Sub c_y06_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_y06.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub

    Private Sub c_y07_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_y07.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub

    Private Sub c_y08_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_y08.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub

    Private Sub c_y09_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_y09.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub


    '***************************************************************************************
    Private Sub c_r00_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_r00.KeyDown
        ' R boxes of the grid rows, forwarded the same way as the Z boxes.
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub

    Private Sub c_r01_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_r01.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub

    Private Sub c_r02_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_r02.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub

    Private Sub c_r03_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_r03.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub

    Private Sub c_r04_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_r04.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub

    Private Sub c_r05_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_r05.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub

    Private Sub c_r06_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_r06.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub

    Private Sub c_r07_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_r07.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub

    Private Sub c_r08_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_r08.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub

    Private Sub c_r09_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_r09.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub

    '***************************************************************************************
    Private Sub c_z00_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_z00.LostFocus
        ' Leaving a Z box commits it; TbValuta returns at once if the box is read-only or a
        ' refresh is running.
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    Private Sub c_z01_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_z01.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    Private Sub c_z02_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_z02.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    Private Sub c_z03_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_z03.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    Private Sub c_z04_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_z04.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    Private Sub c_z05_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_z05.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    Private Sub c_z06_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_z06.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    Private Sub c_z07_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_z07.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    Private Sub c_z08_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_z08.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    Private Sub c_z09_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_z09.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    '***************************************************************************************
    Private Sub c_y00_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_y00.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    Private Sub c_y01_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_y01.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    Private Sub c_y02_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_y02.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    Private Sub c_y03_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_y03.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    Private Sub c_y04_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_y04.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    Private Sub c_y05_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_y05.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    Private Sub c_y06_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_y06.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    Private Sub c_y07_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_y07.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    Private Sub c_y08_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_y08.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    Private Sub c_y09_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_y09.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    '***************************************************************************************
    Private Sub c_r00_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_r00.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    Private Sub c_r01_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_r01.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    Private Sub c_r02_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_r02.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    Private Sub c_r03_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_r03.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    Private Sub c_r04_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_r04.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    Private Sub c_r05_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_r05.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    Private Sub c_r06_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_r06.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    Private Sub c_r07_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_r07.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    Private Sub c_r08_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_r08.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    Private Sub c_r09_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_r09.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    '***************************************************************************************
    Private Sub c_nuovoCon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                        Handles c_nuovoCon.Click
        ' --> inserimento di un nuovo contorno quadrato interno

        Dim contor, uni, ir As Integer
        ir = c_sezcor.SelectedIndex
        ' controlloDimMax_ checks the current contour count against NRORIG, and 0 aborts. The new
        ' contour uses index se2_nroCon, the slot after the last one, and the count is raised only
        ' after its vertices are filled.
        uni = controlloDimMax_(pi3(ir).se2_nroCon, NRORIG, "contorni sezione", 1)
        If (uni = 0) Then Exit Sub
        contor = pi3(ir).se2_nroCon

        'inserisce contorno quadrato interno------------------------------------------
        pi3(ir).se2_NroVer(contor) = 4
        ' The four vertices form a rectangle inset 3.0 from the section's extents, in the order
        ' (zmin+3, ymax-3), (zmin+3, ymin+3), (zmax-3, ymin+3), (zmax-3, ymax-3): for Z and Y both
        ' 0 to 30 they are (3,27), (3,3), (27,3), (27,27).
        pi3(ir).se2_Zver(contor, 0) = pi3(ir).zmin_ + 3.0
        pi3(ir).se2_Yver(contor, 0) = pi3(ir).ymax_ - 3.0

        pi3(ir).se2_Zver(contor, 2) = pi3(ir).zmax_ - 3.0
        pi3(ir).se2_Yver(contor, 2) = pi3(ir).ymin_ + 3.0

        pi3(ir).se2_Zver(contor, 1) = pi3(ir).se2_Zver(contor, 0)
        pi3(ir).se2_Yver(contor, 1) = pi3(ir).se2_Yver(contor, 2)

        pi3(ir).se2_Zver(contor, 3) = pi3(ir).se2_Zver(contor, 2)
        pi3(ir).se2_Yver(contor, 3) = pi3(ir).se2_Yver(contor, 0)

        ' Raising the count makes the new contour part of the section before radii are reset and
        ' the panel is refreshed.
        pi3(ir).se2_nroCon += 1

        ' After se3_annullaRaggi the panel moves to the new contour, index nroCon - 1, and its
        ' first vertex.
        se3_annullaRaggi(pi3(ir))
        riempiPannello(-1, pi3(ir).se2_nroCon - 1, 0)

    End Sub

    '***************************************************************************************
    Private Sub c_y00_TextChanged(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) Handles c_y00.TextChanged
    End Sub

    '*************************************************************************
    Private Sub c_eliminaCon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles c_eliminaCon.Click
        ' --> eliminazione del contorno corrente

        Dim uni, ir, ic As Integer
        ir = c_sezcor.SelectedIndex
        ic = c_concor.SelectedIndex
        se3_eliminaContorno(pi3(ir), ic, uni)
        If (uni = 0) Then Exit Sub
        ' Selects the contour that moved into the deleted one's place, or the new last one:
        ' deleting index 2 of 3 leaves 2 contours and selects index 1.
        riempiPannello(-1, Min(pi3(ir).se2_nroCon - 1, ic), 0)
    End Sub

    '*************************************************************************
    Private Sub c_nuovasez_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles c_nuovasez.Click
        ' --> inserimento di una nuova sezione generica

        Dim uni As Integer
        ' incrIndice_ checks against a limit of 50 sections; on success the code takes the new
        ' section to be the last slot, pi3_nrosez - 1, and sets it up as a 30 by 30 rectangle.
        uni = incrIndice_(pi3_nrosez, 50, "sezioni", 1, 0)
        If (uni = 0) Then Exit Sub
        se3_inserisciSezioneStandard(pi3(pi3_nrosez - 1), "RETTANGOLARE", uni, 30, 30, 0, 0, "non_definito")
        riempiPannello(pi3_nrosez - 1, 0, 0)
    End Sub

    '*************************************************************************
    Private Sub c_elimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles c_elimina.Click
        ' --> eliminazione della sezione corrente

        Dim uni, ir As Integer
        ir = c_sezcor.SelectedIndex
        ' The only remaining section is never deleted, and a section for which
        ' sg7_sezioneUtilizzata_ returns True is kept with a message.
        If (pi3_nrosez < 2) Then Exit Sub

        If Not sg7_sezioneUtilizzata_(ir, 1) Then
            ' ---------> cancella sezione
            sg3_eliminaSezione(ir, uni)
            If (uni = 0) Then Exit Sub
        Else
            MsgBox("Sezione referenziata.", MsgBoxStyle.Information, Gestionale.ge2_TITOLOPROG)
            Exit Sub
        End If
        ' Stays on the same index, or on the new last section when the last one was removed.
        riempiPannello(Min(pi3_nrosez - 1, ir), 0, 0)
    End Sub

    '**************************************************************************
    Private Sub c_nuovoVer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles c_nuovoVer.Click

        ' --> inserimento di un nuovo vertice
        Dim ir, ic, uni As Integer

        ir = c_sezcor.SelectedIndex               ' sezione corrente
        ic = c_concor.SelectedIndex               ' contorno corrente

        ' --> controllo sui dati
        uni = incrIndice_(pi3(ir).se2_NroVer(ic), 100, "verici sezione", 1, 0)
        If (uni = 0) Then Exit Sub

        ' incrIndice_ (limit 100) works on the contour's vertex count, and the new vertex is taken
        ' as index se2_NroVer(ic) - 1, set to 0, 0 with zero radius.
        pi3(ir).se2_Zver(ic, pi3(ir).se2_NroVer(ic) - 1) = 0.0
        pi3(ir).se2_Yver(ic, pi3(ir).se2_NroVer(ic) - 1) = 0.0
        pi3(ir).se2_Rver(ic, pi3(ir).se2_NroVer(ic) - 1) = 0.0

        ' Passing the last index scrolls the grid so the new vertex is visible: with 12 vertices
        ' the start becomes Min(11, 2) = 2, showing 3 to 12.
        riempiPannello(, , pi3(ir).se2_NroVer(ic) - 1)
    End Sub


    '*************************************************************************
    Private Sub c_eliminaVer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles c_eliminaVer.Click
        ' --> eliminazione del vertice corrente

        Dim ir, ic, uni, ver As Integer
        ir = c_sezcor.SelectedIndex
        ic = c_concor.SelectedIndex
        ' This button removes the last vertex of the current contour; a chosen vertex is removed
        ' by double-clicking its label in "E" mode.
        ver = pi3(ir).se2_NroVer(ic) - 1
        se3_eliminaVertice(pi3(ir), ic, ver, uni)
        If (uni = 0) Then Exit Sub
        ' The grid is scrolled to the new last vertex, clamped as in riempiVertici.
        riempiPannello(, , pi3(ir).se2_NroVer(ic) - 1)
    End Sub

    '*************************************************************************
    Private Sub c_chiudi_Click(sender As System.Object, e As System.EventArgs) Handles c_chiudi.Click
        Me.Close()
    End Sub

    '***************************************************************************
    Private Sub c_inverRot_Click(sender As System.Object, e As System.EventArgs) Handles c_inverRot.Click
        ' --> inversione della rotazione dei vertici

        Dim ir, ic, uni As Integer
        ir = c_sezcor.SelectedIndex
        ic = c_concor.SelectedIndex
        ' se3_invertiRotazione works on the whole current contour; on success the grid restarts
        ' from the first vertex.
        se3_invertiRotazione(pi3(ir), ic, uni)
        If (uni = 0) Then Exit Sub
        riempiPannello(, , 0)

    End Sub

    '***************************************************************************************
    Private Sub c_indice00_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles c_indice00.DoubleClick
        ' Each index label forwards its double-click to tlDoubleClick, which finds the row by
        ' reference.
        Dim tl As Label = CType(sender, Label)
        tlDoubleClick(tl)
    End Sub

    Private Sub c_indice01_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles c_indice01.DoubleClick
        Dim tl As Label = CType(sender, Label)
        tlDoubleClick(tl)
    End Sub

    Private Sub c_indice02_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles c_indice02.DoubleClick
        Dim tl As Label = CType(sender, Label)
        tlDoubleClick(tl)
    End Sub

    Private Sub c_indice03_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles c_indice03.DoubleClick
        Dim tl As Label = CType(sender, Label)
        tlDoubleClick(tl)
    End Sub

    Private Sub c_indice04_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles c_indice04.DoubleClick
        Dim tl As Label = CType(sender, Label)
        tlDoubleClick(tl)
    End Sub

    Private Sub c_indice05_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles c_indice05.DoubleClick
        Dim tl As Label = CType(sender, Label)
        tlDoubleClick(tl)
    End Sub

    Private Sub c_indice06_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles c_indice06.DoubleClick
        Dim tl As Label = CType(sender, Label)
        tlDoubleClick(tl)
    End Sub

    Private Sub c_indice07_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles c_indice07.DoubleClick
        Dim tl As Label = CType(sender, Label)
        tlDoubleClick(tl)
    End Sub

    Private Sub c_indice08_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles c_indice08.DoubleClick
        Dim tl As Label = CType(sender, Label)
        tlDoubleClick(tl)
    End Sub

    Private Sub c_indice09_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles c_indice09.DoubleClick
        Dim tl As Label = CType(sender, Label)
        tlDoubleClick(tl)
    End Sub

    '***************************************************************************************
    Private Sub c_come_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles c_come.Click
        ' Switches the double-click mode used by tlDoubleClick between "A" and "E"; any other text
        ' becomes "A".
        If (c_come.Text = "A") Then
            c_come.Text = "E"
        Else
            c_come.Text = "A"
        End If
    End Sub

    '*******************************************************************************
    Private Sub c_dim0_TextChanged(sender As System.Object, e As System.EventArgs) Handles c_dim0.TextChanged

    End Sub

    Private Sub c_z02_TextChanged(sender As System.Object, e As System.EventArgs) Handles c_z02.TextChanged

    End Sub

    Private Sub c_z03_TextChanged(sender As System.Object, e As System.EventArgs) Handles c_z03.TextChanged

    End Sub

    Private Sub c_z01_TextChanged(sender As System.Object, e As System.EventArgs) Handles c_z01.TextChanged

    End Sub

    Private Sub c_importa_Click(sender As Object, e As EventArgs) Handles c_importa.Click

        ' The import dialog is modal and reports its result through the shared fz0_accettato and
        ' fz0_ds1.
        ImporSez_conF.ShowDialog()

        If (fz0_accettato = 1) Then
            ' ----------------> acquisizione dei dati dalla selezione fatta
            se3_copiaSezione(fz0_ds1, pi3(c_sezcor.SelectedIndex))
            ' After fz0_ds1 is copied into the current slot, sg7_controllaTipo and
            ' se3_poszionaSezione run before riempiPannello, so the refreshed panel shows the
            ' section after both steps.
            sg7_controllaTipo(pi3(c_sezcor.SelectedIndex))
            se3_poszionaSezione(pi3(c_sezcor.SelectedIndex), 0)
            riempiPannello()
        End If

    End Sub
    '**********************************************************************************
    Private Sub c_dim1_TextChanged(sender As System.Object, e As System.EventArgs) Handles c_dim1.TextChanged

    End Sub

    '**********************************************************
    Private Sub c_desSez_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) _
        Handles c_desSez.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        ' The description uses the same Enter and LostFocus path; TbValuta stores its text in
        ' se2_descr and does not redraw.
        TbKeyDown(Tb, e)
    End Sub

    Private Sub c_desSez_LostFocus(sender As Object, e As System.EventArgs) Handles c_desSez.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Private Sub c_desSez_TextChanged(sender As System.Object, e As System.EventArgs) Handles c_desSez.TextChanged

    End Sub

    Private Sub c_numeraVertici_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles c_numeraVertici.CheckedChanged
        ' Switching vertex numbering only redraws the panel, and the guard skips it while a
        ' refresh is running.
        If (disattivaclick = 1) Then Exit Sub
        riempiPannello()
    End Sub

    Private Sub Panel1_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub
End Class
