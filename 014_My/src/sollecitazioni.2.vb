' Shows two ten-row scrolling panels: one lists the pcs_ cases, each with a selection checkbox,
' and the other lists the po1_ entries that pass the current filters. The filter state is kept in
' casiSel_sla, sestOper_sla, piano_sla and posizione_sla. scrematura_sollecitazioni_selezionate
' turns that state into the parallel index lists punsolsel_sla and puncamsel_sla, which the second
' panel reads. Every event handler updates the filter state and then calls
' aggiorna_pannello_sollecitazioni, which rebuilds everything. The disattivaclick flag stops
' handlers from running while controls are being refilled.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Public Class Sollecitazioni
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A value of -1 for either argument keeps that panel's current top row. The order matters:
    ''' combos are refilled, then case rows are drawn, then the filter runs, then the entry rows are
    ''' drawn from its results.
    ''' </summary>
    Public Sub aggiorna_pannello_sollecitazioni(Optional ByVal puncas As Integer = -1, Optional ByVal punsolscr As Integer = -1)
        Dim k As Integer
        Dim nrosol As Integer
        Dim punsol As Integer
        Dim puncam As Integer
        Dim i As Integer

        ' With no cases the form shows a message and closes itself. It returns before
        ' disattivaclick is set, so the flag is never left at 1.
        If pcs_nrocas < 1 Then
            MsgBox("Sollecitazioni assenti.", MsgBoxStyle.Information, p_gest.gest.Gestionale.ge2_TITOLOPROG)
            Me.Close()
            Exit Sub
        End If

        ' Setting SelectedIndex and Checked below raises the change events; this flag makes their
        ' handlers exit at once, avoiding recursive redraws. It is cleared at the end of the
        ' method.
        disattivaclick = 1

        ' The first row's index label holds the 1-based case number of the top row, so subtracting
        ' 1 gives the current 0-based scroll position.
        If puncas = -1 Then
            puncas = Val(cindice_(0).Text) - 1
        End If

        If punsolscr = -1 Then
            punsolscr = Val(cindsol_(0).Text) - 1
        End If
        c_nrocas.Text = pcs_nrocas

        ' Each combo has "tutti" at index 0, so a stored index n greater than 0 means value n-1.
        ' The filter relies on this offset.
        c_sesOper.Items.Clear()
        c_sesOper.Items.Add("tutti")
        ' The session list is as long as the largest session count of any case, from nromaxSes_.
        For i = 0 To nromaxSes_() - 1
            c_sesOper.Items.Add(CStr(i + 1))
        Next i
        c_sesOper.SelectedIndex = sestOper_sla

        c_piano.Items.Clear()
        c_piano.Items.Add("tutti")
        For i = 0 To pi2_nroast - 1
            c_piano.Items.Add(CStr(i + 1))
        Next i
        c_piano.SelectedIndex = piano_sla

        c_posizione.Items.Clear()
        c_posizione.Items.Add("tutti")
        c_posizione.Items.Add("base")
        c_posizione.Items.Add("centro")
        c_posizione.Items.Add("sommita'")
        c_posizione.SelectedIndex = posizione_sla

        ' The top row is clamped to at most pcs_nrocas - NRORIG_SLA, so scrolling never shows a
        ' short last page. When that value is negative, the Max clamp brings the top row back to
        ' 0.
        puncas = Math.Min(puncas, pcs_nrocas - NRORIG_SLA)
        puncas = Math.Max(puncas, 0)
        ' Exactly ten row controls exist; rows that would fall past the last case are hidden
        ' instead of cleared.
        For k = 0 To 9
            i = puncas + k
            If i < pcs_nrocas Then
                cselcas_(k).Checked = VarBan.VarieBanali.BooleanoDaIntero_(casiSel_sla(i))
                cindice_(k).Text = i + 1
                cnome_(k).Text = pcs_nom3d(i)
                cnses_(k).Text = pcs_nroses(i)
                cdes_(k).Text = pcs_descr(i)
                ctipver_(k).Text = pcs_tipver(i)
                ' Cases with pcs_slusis equal to 1 get " (sis)" appended to their type text.
                If pcs_slusis(i) = 1 Then
                    ctipver_(k).Text &= " (sis)"
                End If
                cselcas_(k).Visible = True
                cindice_(k).Visible = True
                cnome_(k).Visible = True
                cnses_(k).Visible = True
                cdes_(k).Visible = True
                ctipver_(k).Visible = True
            Else
                cselcas_(k).Visible = False
                cindice_(k).Visible = False
                cnome_(k).Visible = False
                cnses_(k).Visible = False
                cdes_(k).Visible = False
                ctipver_(k).Visible = False
            End If
        Next k
        ' The scroll bar appears only when there are more cases than NRORIG_SLA. Its range spans
        ' all case indices, and its Value is synced to the clamped top row.
        If pcs_nrocas > NRORIG_SLA Then
            c_Vscroll1.Visible = True
            c_Vscroll1.Minimum = 0
            c_Vscroll1.Maximum = pcs_nrocas - 1
            c_Vscroll1.Value = puncas
        Else
            c_Vscroll1.Visible = False
        End If

        ' Must run before the counts and rows below, because they read nrosolsel_sla and the
        ' selection arrays it rebuilds.
        scrematura_sollecitazioni_selezionate()

        ' The total counts each entry three times, once per position 0–2, matching how the filter
        ' enumerates them.
        c_soltot.Text = po1_nrosol * 3
        c_solsel.Text = nrosolsel_sla

        ' The second panel uses the same clamp as the first, against the filtered count.
        punsolscr = Math.Min(punsolscr, nrosolsel_sla - NRORIG_SLA)
        punsolscr = Math.Max(punsolscr, 0)
        For k = 0 To 9
            punsol = punsolscr + k
            nrosol = punsolsel_sla(punsol)
            puncam = puncamsel_sla(punsol)
            ' Rows past the filtered count are hidden.
            If punsol < nrosolsel_sla Then
                cindsol_(k).Text = punsol + 1
                ' Index and entry number are shown 1-based, as are session and plane. The position
                ' column shows puncam as stored, 0 to 2.
                cpossol_(k).Text = nrosol + 1
                cnomcas_(k).Text = pcs_nom3d(po1_puncas(nrosol))
                csessol_(k).Text = po1_punses(nrosol) + 1
                cpiano_(k).Text = po1_punast(nrosol) + 1
                cposiz_(k).Text = puncam
                ' Force components and moment components use different format strings in
                ' formatta2_.
                cfx_(k).Text = frm.formatta.formatta2_(po1_Fx(nrosol, puncam), "(ZR_0)(DV_02)", 1)
                cfy_(k).Text = frm.formatta.formatta2_(po1_Fy(nrosol, puncam), "(ZR_0)(DV_02)", 1)
                cfz_(k).Text = frm.formatta.formatta2_(po1_Fz(nrosol, puncam), "(ZR_0)(DV_02)", 1)
                crx_(k).Text = frm.formatta.formatta2_(po1_Rx(nrosol, puncam), "(ZR_0)(DV_01)", 1)
                cry_(k).Text = frm.formatta.formatta2_(po1_Ry(nrosol, puncam), "(ZR_0)(DV_01)", 1)
                crz_(k).Text = frm.formatta.formatta2_(po1_Rz(nrosol, puncam), "(ZR_0)(DV_01)", 1)
                cindsol_(k).Visible = True
                cpossol_(k).Visible = True
                cnomcas_(k).Visible = True
                csessol_(k).Visible = True
                cpiano_(k).Visible = True
                cposiz_(k).Visible = True
                cfx_(k).Visible = True
                cfy_(k).Visible = True
                cfz_(k).Visible = True
                crx_(k).Visible = True
                cry_(k).Visible = True
                crz_(k).Visible = True
            Else
                cindsol_(k).Visible = False
                cpossol_(k).Visible = False
                cnomcas_(k).Visible = False
                csessol_(k).Visible = False
                cpiano_(k).Visible = False
                cposiz_(k).Visible = False
                cfx_(k).Visible = False
                cfy_(k).Visible = False
                cfz_(k).Visible = False
                crx_(k).Visible = False
                cry_(k).Visible = False
                crz_(k).Visible = False
            End If
        Next k
        ' The scroll bar logic mirrors the case panel, but is based on the filtered entry count.
        If nrosolsel_sla > NRORIG_SLA Then
            c_Vscroll2.Visible = True
            c_Vscroll2.Minimum = 0
            c_Vscroll2.Maximum = nrosolsel_sla - 1
            c_Vscroll2.Value = punsolscr
        Else
            c_Vscroll2.Visible = False
        End If

        disattivaclick = 0
    End Sub
    ''' <summary>
    ''' Rebuilds the filtered list from scratch. For each entry and each of its three positions, it
    ''' keeps the pair if all four filters pass, appending the entry index to punsolsel_sla and the
    ''' position to puncamsel_sla at the same slot. A filter index of 0 accepts everything;
    ''' otherwise it must equal value+1. For example, posizione_sla 2 ("centro") keeps only puncam
    ''' 1, while posizione_sla 0 lets each passing entry contribute three rows.
    ''' </summary>
    Public Sub scrematura_sollecitazioni_selezionate()
        Dim puncam As Integer
        Dim nrosol As Integer

        nrosolsel_sla = 0
        For nrosol = 0 To po1_nrosol - 1
            For puncam = 0 To 2
                If puncam = posizione_sla - 1 Or posizione_sla = 0 Then
                    ' Case selection is looked up through the entry's own case index po1_puncas.
                    ' Session and plane are compared with the same "0 means all, else index-1"
                    ' rule.
                    If casiSel_sla(po1_puncas(nrosol)) = 1 And (po1_punses(nrosol) = sestOper_sla - 1 Or sestOper_sla = 0) And (po1_punast(nrosol) = piano_sla - 1 Or piano_sla = 0) Then
                        nrosolsel_sla += 1
                        punsolsel_sla(nrosolsel_sla - 1) = nrosol
                        puncamsel_sla(nrosolsel_sla - 1) = puncam
                    End If
                End If
            Next puncam
        Next nrosol
    End Sub
    ''' <summary>
    ''' Returns the largest pcs_nroses over all cases, or 0 when there are none.
    ''' </summary>
    Public Function nromaxSes_() As Integer
        Dim punCas As Integer
        Dim nromaxSes As Integer

        nromaxSes = 0
        For punCas = 0 To pcs_nrocas - 1
            nromaxSes = Math.Max(nromaxSes, pcs_nroses(punCas))
        Next punCas
        Return nromaxSes
    End Function
    ''' <summary>
    ''' Maps a row number 0–9 to its control. Any other value, including negatives, falls through to
    ''' row 09. The accessors below follow the same pattern for the other columns.
    ''' </summary>
    Public Function cindice_(ByVal punInd As Integer) As Windows.Forms.Label
        If punInd = 0 Then
            Return c_indice00
        ElseIf punInd = 1 Then
            Return c_indice01
        ElseIf punInd = 2 Then
            Return c_indice02
        ElseIf punInd = 3 Then
            Return c_indice03
        ElseIf punInd = 4 Then
            Return c_indice04
        ElseIf punInd = 5 Then
            Return c_indice05
        ElseIf punInd = 6 Then
            Return c_indice06
        ElseIf punInd = 7 Then
            Return c_indice07
        ElseIf punInd = 8 Then
            Return c_indice08
        Else
            Return c_indice09
        End If
    End Function
    ''' <summary>
    ''' These labels hold the 1-based filtered index of each entry row.
    ''' aggiorna_pannello_sollecitazioni reads row 0 back to recover the second panel's scroll
    ''' position.
    ''' </summary>
    Public Function cindsol_(ByVal punInd As Integer) As Windows.Forms.Label
        If punInd = 0 Then
            Return c_indsol00
        ElseIf punInd = 1 Then
            Return c_indsol01
        ElseIf punInd = 2 Then
            Return c_indsol02
        ElseIf punInd = 3 Then
            Return c_indsol03
        ElseIf punInd = 4 Then
            Return c_indsol04
        ElseIf punInd = 5 Then
            Return c_indsol05
        ElseIf punInd = 6 Then
            Return c_indsol06
        ElseIf punInd = 7 Then
            Return c_indsol07
        ElseIf punInd = 8 Then
            Return c_indsol08
        Else
            Return c_indsol09
        End If
    End Function
    Public Function cpossol_(ByVal punInd As Integer) As Windows.Forms.Label
        If punInd = 0 Then
            Return c_possol00
        ElseIf punInd = 1 Then
            Return c_possol01
        ElseIf punInd = 2 Then
            Return c_possol02
        ElseIf punInd = 3 Then
            Return c_possol03
        ElseIf punInd = 4 Then
            Return c_possol04
        ElseIf punInd = 5 Then
            Return c_possol05
        ElseIf punInd = 6 Then
            Return c_possol06
        ElseIf punInd = 7 Then
            Return c_possol07
        ElseIf punInd = 8 Then
            Return c_possol08
        Else
            Return c_possol09
        End If
    End Function
    Public Function cnome_(ByVal punInd As Integer) As Windows.Forms.TextBox
        If punInd = 0 Then
            Return c_nome00
        ElseIf punInd = 1 Then
            Return c_nome01
        ElseIf punInd = 2 Then
            Return c_nome02
        ElseIf punInd = 3 Then
            Return c_nome03
        ElseIf punInd = 4 Then
            Return c_nome04
        ElseIf punInd = 5 Then
            Return c_nome05
        ElseIf punInd = 6 Then
            Return c_nome06
        ElseIf punInd = 7 Then
            Return c_nome07
        ElseIf punInd = 8 Then
            Return c_nome08
        Else
            Return c_nome09
        End If
    End Function
    Public Function cnomcas_(ByVal punInd As Integer) As Windows.Forms.TextBox
        If punInd = 0 Then
            Return c_nomcas00
        ElseIf punInd = 1 Then
            Return c_nomcas01
        ElseIf punInd = 2 Then
            Return c_nomcas02
        ElseIf punInd = 3 Then
            Return c_nomcas03
        ElseIf punInd = 4 Then
            Return c_nomcas04
        ElseIf punInd = 5 Then
            Return c_nomcas05
        ElseIf punInd = 6 Then
            Return c_nomcas06
        ElseIf punInd = 7 Then
            Return c_nomcas07
        ElseIf punInd = 8 Then
            Return c_nomcas08
        Else
            Return c_nomcas09
        End If
    End Function
    Public Function cnses_(ByVal punInd As Integer) As Windows.Forms.TextBox
        If punInd = 0 Then
            Return c_nses00
        ElseIf punInd = 1 Then
            Return c_nses01
        ElseIf punInd = 2 Then
            Return c_nses02
        ElseIf punInd = 3 Then
            Return c_nses03
        ElseIf punInd = 4 Then
            Return c_nses04
        ElseIf punInd = 5 Then
            Return c_nses05
        ElseIf punInd = 6 Then
            Return c_nses06
        ElseIf punInd = 7 Then
            Return c_nses07
        ElseIf punInd = 8 Then
            Return c_nses08
        Else
            Return c_nses09
        End If
    End Function
    Public Function csessol_(ByVal punInd As Integer) As Windows.Forms.TextBox
        If punInd = 0 Then
            Return c_sessol00
        ElseIf punInd = 1 Then
            Return c_sessol01
        ElseIf punInd = 2 Then
            Return c_sessol02
        ElseIf punInd = 3 Then
            Return c_sessol03
        ElseIf punInd = 4 Then
            Return c_sessol04
        ElseIf punInd = 5 Then
            Return c_sessol05
        ElseIf punInd = 6 Then
            Return c_sessol06
        ElseIf punInd = 7 Then
            Return c_sessol07
        ElseIf punInd = 8 Then
            Return c_sessol08
        Else
            Return c_sessol09
        End If
    End Function
    Public Function cpiano_(ByVal punInd As Integer) As Windows.Forms.TextBox
        If punInd = 0 Then
            Return c_piano00
        ElseIf punInd = 1 Then
            Return c_piano01
        ElseIf punInd = 2 Then
            Return c_piano02
        ElseIf punInd = 3 Then
            Return c_piano03
        ElseIf punInd = 4 Then
            Return c_piano04
        ElseIf punInd = 5 Then
            Return c_piano05
        ElseIf punInd = 6 Then
            Return c_piano06
        ElseIf punInd = 7 Then
            Return c_piano07
        ElseIf punInd = 8 Then
            Return c_piano08
        Else
            Return c_piano09
        End If
    End Function
    Public Function cposiz_(ByVal punInd As Integer) As Windows.Forms.TextBox
        If punInd = 0 Then
            Return c_posiz00
        ElseIf punInd = 1 Then
            Return c_posiz01
        ElseIf punInd = 2 Then
            Return c_posiz02
        ElseIf punInd = 3 Then
            Return c_posiz03
        ElseIf punInd = 4 Then
            Return c_posiz04
        ElseIf punInd = 5 Then
            Return c_posiz05
        ElseIf punInd = 6 Then
            Return c_posiz06
        ElseIf punInd = 7 Then
            Return c_posiz07
        ElseIf punInd = 8 Then
            Return c_posiz08
        Else
            Return c_posiz09
        End If
    End Function
    Public Function cfx_(ByVal punInd As Integer) As Windows.Forms.TextBox
        If punInd = 0 Then
            Return c_fx00
        ElseIf punInd = 1 Then
            Return c_fx01
        ElseIf punInd = 2 Then
            Return c_fx02
        ElseIf punInd = 3 Then
            Return c_fx03
        ElseIf punInd = 4 Then
            Return c_fx04
        ElseIf punInd = 5 Then
            Return c_fx05
        ElseIf punInd = 6 Then
            Return c_fx06
        ElseIf punInd = 7 Then
            Return c_fx07
        ElseIf punInd = 8 Then
            Return c_fx08
        Else
            Return c_fx09
        End If
    End Function
    Public Function cfy_(ByVal punInd As Integer) As Windows.Forms.TextBox
        If punInd = 0 Then
            Return c_fy00
        ElseIf punInd = 1 Then
            Return c_fy01
        ElseIf punInd = 2 Then
            Return c_fy02
        ElseIf punInd = 3 Then
            Return c_fy03
        ElseIf punInd = 4 Then
            Return c_fy04
        ElseIf punInd = 5 Then
            Return c_fy05
        ElseIf punInd = 6 Then
            Return c_fy06
        ElseIf punInd = 7 Then
            Return c_fy07
        ElseIf punInd = 8 Then
            Return c_fy08
        Else
            Return c_fy09
        End If
    End Function
    Public Function cfz_(ByVal punInd As Integer) As Windows.Forms.TextBox
        If punInd = 0 Then
            Return c_fz00
        ElseIf punInd = 1 Then
            Return c_fz01
        ElseIf punInd = 2 Then
            Return c_fz02
        ElseIf punInd = 3 Then
            Return c_fz03
        ElseIf punInd = 4 Then
            Return c_fz04
        ElseIf punInd = 5 Then
            Return c_fz05
        ElseIf punInd = 6 Then
            Return c_fz06
        ElseIf punInd = 7 Then
            Return c_fz07
        ElseIf punInd = 8 Then
            Return c_fz08
        Else
            Return c_fz09
        End If
    End Function
    Public Function crx_(ByVal punInd As Integer) As Windows.Forms.TextBox
        If punInd = 0 Then
            Return c_rx00
        ElseIf punInd = 1 Then
            Return c_rx01
        ElseIf punInd = 2 Then
            Return c_rx02
        ElseIf punInd = 3 Then
            Return c_rx03
        ElseIf punInd = 4 Then
            Return c_rx04
        ElseIf punInd = 5 Then
            Return c_rx05
        ElseIf punInd = 6 Then
            Return c_rx06
        ElseIf punInd = 7 Then
            Return c_rx07
        ElseIf punInd = 8 Then
            Return c_rx08
        Else
            Return c_rx09
        End If
    End Function
    Public Function cry_(ByVal punInd As Integer) As Windows.Forms.TextBox
        If punInd = 0 Then
            Return c_ry00
        ElseIf punInd = 1 Then
            Return c_ry01
        ElseIf punInd = 2 Then
            Return c_ry02
        ElseIf punInd = 3 Then
            Return c_ry03
        ElseIf punInd = 4 Then
            Return c_ry04
        ElseIf punInd = 5 Then
            Return c_ry05
        ElseIf punInd = 6 Then
            Return c_ry06
        ElseIf punInd = 7 Then
            Return c_ry07
        ElseIf punInd = 8 Then
            Return c_ry08
        Else
            Return c_ry09
        End If
    End Function
    Public Function crz_(ByVal punInd As Integer) As Windows.Forms.TextBox
        If punInd = 0 Then
            Return c_rz00
        ElseIf punInd = 1 Then
            Return c_rz01
        ElseIf punInd = 2 Then
            Return c_rz02
        ElseIf punInd = 3 Then
            Return c_rz03
        ElseIf punInd = 4 Then
            Return c_rz04
        ElseIf punInd = 5 Then
            Return c_rz05
        ElseIf punInd = 6 Then
            Return c_rz06
        ElseIf punInd = 7 Then
            Return c_rz07
        ElseIf punInd = 8 Then
            Return c_rz08
        Else
            Return c_rz09
        End If
    End Function
    Public Function cdes_(ByVal punInd As Integer) As Windows.Forms.TextBox
        If punInd = 0 Then
            Return c_des00
        ElseIf punInd = 1 Then
            Return c_des01
        ElseIf punInd = 2 Then
            Return c_des02
        ElseIf punInd = 3 Then
            Return c_des03
        ElseIf punInd = 4 Then
            Return c_des04
        ElseIf punInd = 5 Then
            Return c_des05
        ElseIf punInd = 6 Then
            Return c_des06
        ElseIf punInd = 7 Then
            Return c_des07
        ElseIf punInd = 8 Then
            Return c_des08
        Else
            Return c_des09
        End If
    End Function
    Public Function ctipver_(ByVal punInd As Integer) As Windows.Forms.TextBox
        If punInd = 0 Then
            Return c_tipver00
        ElseIf punInd = 1 Then
            Return c_tipver01
        ElseIf punInd = 2 Then
            Return c_tipver02
        ElseIf punInd = 3 Then
            Return c_tipver03
        ElseIf punInd = 4 Then
            Return c_tipver04
        ElseIf punInd = 5 Then
            Return c_tipver05
        ElseIf punInd = 6 Then
            Return c_tipver06
        ElseIf punInd = 7 Then
            Return c_tipver07
        ElseIf punInd = 8 Then
            Return c_tipver08
        Else
            Return c_tipver09
        End If
    End Function
    ''' <summary>
    ''' Returns the selection checkbox of a case row. cbChanged compares these controls by reference
    ''' to find which row raised the event.
    ''' </summary>
    Public Function cselcas_(ByVal punInd As Integer) As Windows.Forms.CheckBox
        If punInd = 0 Then
            Return c_selCas00
        ElseIf punInd = 1 Then
            Return c_selCas01
        ElseIf punInd = 2 Then
            Return c_selCas02
        ElseIf punInd = 3 Then
            Return c_selCas03
        ElseIf punInd = 4 Then
            Return c_selCas04
        ElseIf punInd = 5 Then
            Return c_selCas05
        ElseIf punInd = 6 Then
            Return c_selCas06
        ElseIf punInd = 7 Then
            Return c_selCas07
        ElseIf punInd = 8 Then
            Return c_selCas08
        Else
            Return c_selCas09
        End If
    End Function

    ''' <summary>
    ''' Ignored while a redraw is in progress or when the form cannot take focus. It finds the row
    ''' whose checkbox raised the event and converts that row's 1-based index label into a case
    ''' index. It then stores the checked state in casiSel_sla and redraws with both panels keeping
    ''' their scroll positions.
    ''' </summary>
    Public Sub cbChanged(ByVal cb As Windows.Forms.CheckBox)
        Dim i As Integer = 0
        Dim punpcs As Integer
        ' Without this check, every Checked assignment made during a redraw would start another
        ' redraw.
        If disattivaclick = 1 Or Not Me.CanSelect Then Exit Sub
        For i = 0 To 9
            punpcs = CInt(cindice_(i).Text) - 1
            If cb Is cselcas_(i) Then
                casiSel_sla(punpcs) = VarBan.VarieBanali.InteroDaBooleano_(cselcas_(i).Checked)
                aggiorna_pannello_sollecitazioni()
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' All cases start selected, and both panels start at their first row.
    ''' </summary>
    Private Sub Sollecitazioni_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        For i = 0 To pcs_nrocas - 1
            casiSel_sla(i) = 1
        Next i
        aggiorna_pannello_sollecitazioni(0, 0)
    End Sub

    ''' <summary>
    ''' Stores the combo index (0 meaning all sessions) for the filter and redraws. The guard skips
    ''' changes made while the combo is being refilled.
    ''' </summary>
    Private Sub c_sesOper_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_sesOper.SelectedIndexChanged
        If disattivaclick = 1 Then Exit Sub
        sestOper_sla = c_sesOper.SelectedIndex
        aggiorna_pannello_sollecitazioni()
    End Sub

    ''' <summary>
    ''' Each case checkbox handler just passes its sender to cbChanged, which works out the row.
    ''' </summary>
    Private Sub c_selCas01_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_selCas01.CheckedChanged
        Dim cse As Windows.Forms.CheckBox
        cse = sender
        cbChanged(cse)
    End Sub

    ''' <summary>
    ''' Moves the case panel to the new top row. The entry panel keeps its position through the
    ''' default -1.
    ''' </summary>
    Private Sub c_Vscroll1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles c_Vscroll1.Scroll
        aggiorna_pannello_sollecitazioni(e.NewValue)
    End Sub

    ''' <summary>
    ''' Passes -1 for the case panel so it stays put, while the entry panel moves to the new top
    ''' row.
    ''' </summary>
    Private Sub c_Vscroll2_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles c_Vscroll2.Scroll
        aggiorna_pannello_sollecitazioni(-1, e.NewValue)
    End Sub

    Private Sub c_selCas00_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_selCas00.CheckedChanged
        Dim cse As Windows.Forms.CheckBox
        cse = sender
        cbChanged(cse)
    End Sub

    Private Sub c_selCas02_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_selCas02.CheckedChanged
        Dim cse As Windows.Forms.CheckBox
        cse = sender
        cbChanged(cse)
    End Sub

    Private Sub c_selCas03_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_selCas03.CheckedChanged
        Dim cse As Windows.Forms.CheckBox
        cse = sender
        cbChanged(cse)
    End Sub

    Private Sub c_selCas04_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_selCas04.CheckedChanged
        Dim cse As Windows.Forms.CheckBox
        cse = sender
        cbChanged(cse)
    End Sub

    Private Sub c_selCas05_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_selCas05.CheckedChanged
        Dim cse As Windows.Forms.CheckBox
        cse = sender
        cbChanged(cse)
    End Sub

    Private Sub c_selCas06_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_selCas06.CheckedChanged
        Dim cse As Windows.Forms.CheckBox
        cse = sender
        cbChanged(cse)
    End Sub

    Private Sub c_selCas07_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_selCas07.CheckedChanged
        Dim cse As Windows.Forms.CheckBox
        cse = sender
        cbChanged(cse)
    End Sub

    Private Sub c_selCas08_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_selCas08.CheckedChanged
        Dim cse As Windows.Forms.CheckBox
        cse = sender
        cbChanged(cse)
    End Sub

    Private Sub c_selCas09_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_selCas09.CheckedChanged
        Dim cse As Windows.Forms.CheckBox
        cse = sender
        cbChanged(cse)
    End Sub

    ''' <summary>
    ''' Same pattern as the session combo: it stores the plane filter, where 0 means all, and
    ''' redraws.
    ''' </summary>
    Private Sub c_piano_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_piano.SelectedIndexChanged
        If disattivaclick = 1 Then Exit Sub
        piano_sla = c_piano.SelectedIndex
        aggiorna_pannello_sollecitazioni()
    End Sub

    ''' <summary>
    ''' Stores the position filter, where 1–3 select puncam 0–2 and 0 means all three, then redraws.
    ''' </summary>
    Private Sub c_posizione_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_posizione.SelectedIndexChanged
        If disattivaclick = 1 Then Exit Sub
        posizione_sla = c_posizione.SelectedIndex
        aggiorna_pannello_sollecitazioni()
    End Sub
End Class
