' Dialog where the user picks one of seven stem-section layouts and enters its dimensions, then
' hands them to the caller through fields. Radio buttons and tab pages mirror each other through
' AggiornaSelezione, which sets m_eventoff so the button handlers ignore the CheckedChanged events
' it raises itself. Button1_Click copies every group's inputs into m_ fields and derives each
' layout's m_*_mod from its widths. It also saves the precast inputs and inclination inputs into
' bk_ fields. MacroStr_Load writes those back into the controls on the next load and then
' recomputes the rib inclination. The constructor applies the interface texts chosen from
' g_dp.CodiceLingua.
Partial Public Class MacroStr
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps the radio buttons and the tab page on one index; tabs 0 to 6 pair with rb_0_1, rb_0,
    ''' rb_1, rb_2, rb_3, rb_5, rb_4 in that order, so rb_4 maps to 6 and rb_5 to 5.
    ''' </summary>
    Private Sub AggiornaSelezione(ByVal ind As Integer)
        ' Set before any Checked value changes so the button handlers return at once instead of
        ' calling back into this method; it is cleared again at the end.
        m_eventoff = True
        ' All seven buttons are cleared first so that only the one chosen below stays checked; an
        ' index outside 0 to 6 leaves every button unchecked and the tab unchanged.
        rb_0_1.Checked = False
        rb_0.Checked = False
        rb_1.Checked = False
        rb_2.Checked = False
        rb_3.Checked = False
        rb_5.Checked = False
        rb_4.Checked = False

        Select Case ind
            Case 0
                rb_0_1.Checked = True
                ' Setting SelectedIndex raises SelectedIndexChanged, whose handler calls this
                ' method again with the same index; that nested call reaches the same state and
                ' clears m_eventoff, and the outer call clears it once more at the end.
                TabControl1.SelectedIndex = 0
            Case 1
                rb_0.Checked = True
                TabControl1.SelectedIndex = 1
            Case 2
                rb_1.Checked = True
                TabControl1.SelectedIndex = 2
            Case 3
                rb_2.Checked = True
                TabControl1.SelectedIndex = 3
            Case 4
                rb_3.Checked = True
                TabControl1.SelectedIndex = 4
            Case 5
                rb_5.Checked = True
                TabControl1.SelectedIndex = 5
            Case 6
                rb_4.Checked = True
                TabControl1.SelectedIndex = 6
        End Select
        m_eventoff = False
    End Sub

    ''' <summary>
    ''' Each button handler passes its own tab index; the guard drops the events raised while
    ''' AggiornaSelezione rewrites the buttons.
    ''' </summary>
    Private Sub rb_0_1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb_0_1.CheckedChanged
        If m_eventoff Then Return
        AggiornaSelezione(0)
    End Sub
    Private Sub rb_0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb_0.CheckedChanged
        If m_eventoff Then Return
        AggiornaSelezione(1)
    End Sub
    Private Sub rb_1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb_1.CheckedChanged
        If m_eventoff Then Return
        AggiornaSelezione(2)
    End Sub
    Private Sub rb_2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb_2.CheckedChanged
        If m_eventoff Then Return
        AggiornaSelezione(3)
    End Sub
    Private Sub rb_3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb_3.CheckedChanged
        If m_eventoff Then Return
        AggiornaSelezione(4)
    End Sub
    Private Sub rb_4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb_4.CheckedChanged
        If m_eventoff Then Return
        AggiornaSelezione(6)
    End Sub
    Private Sub rb_5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb_5.CheckedChanged
        If m_eventoff Then Return
        AggiornaSelezione(5)
    End Sub

    ''' <summary>
    ''' This handler has no m_eventoff check; re-entry from AggiornaSelezione stops after one nested
    ''' call because the index it sets is the one it was given.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        AggiornaSelezione(TabControl1.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Closes without setting DialogResult, so a ShowDialog caller gets Cancel and the m_ fields
    ''' keep their earlier values.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Uses the same button-to-index mapping as AggiornaSelezione; if no button is checked,
        ' m_ind keeps its earlier value.
        If rb_0_1.Checked Then
            m_ind = 0
        ElseIf rb_0.Checked Then
            m_ind = 1
        ElseIf rb_1.Checked Then
            m_ind = 2
        ElseIf rb_2.Checked Then
            m_ind = 3
        ElseIf rb_3.Checked Then
            m_ind = 4
        ElseIf rb_4.Checked Then
            m_ind = 6
        ElseIf rb_5.Checked Then
            m_ind = 5
        End If
        ' Copies the check box that asks for the new sections to be added after the existing ones
        ' rather than replacing them.
        m_agg = cb_agg.Checked

        ' Each control group c_N feeds the fields m_(N−1), and group c_1_1 feeds m_0_1; every
        ' group is copied whichever layout is selected.
        m_0_1_h = c_1_1_h.NumValore
        m_0_1_A0 = c_1_1_A0.NumValore
        m_0_1_B0 = c_1_1_B0.NumValore
        m_0_1_A1 = c_1_1_A1.NumValore
        m_0_1_B1 = c_1_1_B1.NumValore
        ' m_*_mod is the largest B width of the layout, for example B0 = 0.4 and B1 = 0.6 give
        ' 0.6; the blocks below chain Math.Max the same way over three or four widths.
        m_0_1_mod = Math.Max(m_0_1_B0, m_0_1_B1)

        m_0_h0 = c_1_h0.NumValore
        m_0_h1 = c_1_h1.NumValore
        m_0_A0 = c_1_A0.NumValore
        m_0_B0 = c_1_B0.NumValore
        m_0_A1 = c_1_A1.NumValore
        m_0_B1 = c_1_B1.NumValore
        m_0_A2 = c_1_A2.NumValore
        m_0_B2 = c_1_B2.NumValore
        m_0_mod = Math.Max(m_0_B0, m_0_B1)
        m_0_mod = Math.Max(m_0_mod, m_0_B2)

        m_1_h = c_2_h.NumValore
        m_1_A0 = c_2_A0.NumValore
        m_1_B0 = c_2_B0.NumValore
        m_1_C0 = c_2_C0.NumValore
        m_1_D0 = c_2_D0.NumValore
        m_1_E0 = c_2_E0.NumValore
        m_1_A1 = c_2_A1.NumValore
        m_1_B1 = c_2_B1.NumValore
        m_1_C1 = c_2_C1.NumValore
        m_1_D1 = c_2_D1.NumValore
        m_1_E1 = c_2_E1.NumValore
        m_1_mod = Math.Max(m_1_B0, m_1_B1)

        m_2_h = c_3_h.NumValore
        m_2_A0 = c_3_A0.NumValore
        m_2_B0 = c_3_B0.NumValore
        m_2_C0 = c_3_C0.NumValore
        m_2_D0 = c_3_D0.NumValore
        m_2_E0 = c_3_E0.NumValore
        m_2_A1 = c_3_A1.NumValore
        m_2_B1 = c_3_B1.NumValore
        m_2_C1 = c_3_C1.NumValore
        m_2_D1 = c_3_D1.NumValore
        m_2_E1 = c_3_E1.NumValore
        m_2_mod = Math.Max(m_2_B0, m_2_B1)


        m_3_h0 = c_4_h0.NumValore
        m_3_h1 = c_4_h1.NumValore
        m_3_A0 = c_4_A0.NumValore
        m_3_B0 = c_4_B0.NumValore
        m_3_A1 = c_4_A1.NumValore
        m_3_B1 = c_4_B1.NumValore
        m_3_A2 = c_4_A2.NumValore
        m_3_B2 = c_4_B2.NumValore
        m_3_C2 = c_4_C2.NumValore
        m_3_D2 = c_4_D2.NumValore
        m_3_E2 = c_4_E2.NumValore
        m_3_A3 = c_4_A3.NumValore
        m_3_B3 = c_4_B3.NumValore
        m_3_C3 = c_4_C3.NumValore
        m_3_D3 = c_4_D3.NumValore
        m_3_E3 = c_4_E3.NumValore
        m_3_mod = Math.Max(m_3_B0, m_3_B1)
        m_3_mod = Math.Max(m_3_mod, m_3_B2)
        m_3_mod = Math.Max(m_3_mod, m_3_B3)

        ' For this layout the width c_5_B goes both to m_4_B and directly to m_4_mod, with no
        ' maximum taken.
        m_4_B = c_5_B.NumValore
        m_4_h0 = c_5_h0.NumValore
        m_4_h1 = c_5_h1.NumValore
        m_4_A0 = c_5_A0.NumValore
        m_4_A1 = c_5_A0.NumValore
        m_4_A2 = c_5_A2.NumValore
        m_4_B2 = c_5_A0.NumValore
        m_4_C2 = c_5_C2.NumValore
        m_4_D2 = c_5_D2.NumValore
        m_4_F2 = c_5_F2.NumValore
        m_4_G2 = c_5_G2.NumValore
        m_4_H2 = c_5_H2.NumValore
        m_4_A3 = c_5_A3.NumValore
        m_4_B3 = c_5_A0.NumValore
        m_4_C3 = c_5_C3.NumValore
        m_4_D3 = c_5_D3.NumValore
        m_4_F3 = c_5_F3.NumValore
        m_4_G3 = c_5_G3.NumValore
        m_4_H3 = c_5_H3.NumValore
        m_4_mod = c_5_B.NumValore
        m_4_ncl = c_icl.NumValore

        m_5_h0 = c_6_h0.NumValore
        m_5_h1 = c_6_h1.NumValore
        m_5_A0 = c_6_A0.NumValore
        m_5_B0 = c_6_B0.NumValore
        m_5_A1 = c_6_A1.NumValore
        m_5_B1 = c_6_B1.NumValore
        m_5_A2 = c_6_A2.NumValore
        m_5_B2 = c_6_B2.NumValore
        m_5_C2 = c_6_C2.NumValore
        m_5_D2 = c_6_D2.NumValore
        m_5_E2 = c_6_E2.NumValore
        m_5_A3 = c_6_A3.NumValore
        m_5_B3 = c_6_B3.NumValore
        m_5_C3 = c_6_C3.NumValore
        m_5_D3 = c_6_D3.NumValore
        m_5_E3 = c_6_E3.NumValore
        m_5_mod = Math.Max(m_5_B0, m_5_B1)
        m_5_mod = Math.Max(m_5_mod, m_5_B2)
        m_5_mod = Math.Max(m_5_mod, m_5_B3)

        ' The bk_ fields hold the c_5 inputs, c_icl and the three inclination inputs;
        ' MacroStr_Load copies them back into the controls the next time the form loads.
        bk_c_5_B = c_5_B.NumValore
        bk_c_5_h0 = c_5_h0.NumValore
        bk_c_5_h1 = c_5_h1.NumValore
        bk_c_5_A0 = c_5_A0.NumValore
        bk_c_5_A0 = c_5_A0.NumValore
        bk_c_5_A2 = c_5_A2.NumValore
        bk_c_5_A0 = c_5_A0.NumValore
        bk_c_5_C2 = c_5_C2.NumValore
        bk_c_5_D2 = c_5_D2.NumValore
        bk_c_5_F2 = c_5_F2.NumValore
        bk_c_5_G2 = c_5_G2.NumValore
        bk_c_5_H2 = c_5_H2.NumValore
        bk_c_5_A3 = c_5_A3.NumValore
        bk_c_5_A0 = c_5_A0.NumValore
        bk_c_5_C3 = c_5_C3.NumValore
        bk_c_5_D3 = c_5_D3.NumValore
        bk_c_5_F3 = c_5_F3.NumValore
        bk_c_5_G3 = c_5_G3.NumValore
        bk_c_5_H3 = c_5_H3.NumValore
        bk_c_5_B = c_5_B.NumValore
        bk_c_icl = c_icl.NumValore

        bk_c_perc = c_perc.NumValore
        bk_c_Cicl = c_Cicl.NumValore
        bk_c_Cperc = c_Cperc.NumValore

        ' Setting DialogResult to OK before closing lets the caller tell a confirmed dialog from a
        ' cancelled one.
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    ''' <summary>
    ''' Runs after the constructor, so its settings override the texts and label visibility set
    ''' there.
    ''' </summary>
    Private Sub MacroStr_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' In demo mode the demo labels are shown and the height inputs of groups c_1_1 to c_5 are
        ' disabled, while the c_6 heights and all widths stay editable.
        If g_dp.DemoAttiva Then
            lb_demo_1.Visible = True
            lb_demo_2.Visible = True
            lb_demo_3.Visible = True
            lb_demo_4.Visible = True
            lb_demo_5.Visible = True
            lb_demo_6.Visible = True
            lb_demo_7.Visible = True
            lb_demo_8.Visible = True
            lb_demo_9.Visible = True
            c_1_1_h.Enabled = False

            c_1_h0.Enabled = False
            c_1_h1.Enabled = False

            c_2_h.Enabled = False

            c_3_h.Enabled = False

            c_4_h0.Enabled = False
            c_4_h1.Enabled = False

            c_5_h0.Enabled = False
            c_5_h1.Enabled = False
        End If

        ' Restores the values saved by Button1_Click; this must precede the inclination step
        ' below, which reads c_5_A2, c_5_A3, c_5_h1 and c_icl.
        c_5_B.NumValore = bk_c_5_B
        c_5_h0.NumValore = bk_c_5_h0
        c_5_h1.NumValore = bk_c_5_h1
        c_5_A0.NumValore = bk_c_5_A0
        c_5_A0.NumValore = bk_c_5_A0
        c_5_A2.NumValore = bk_c_5_A2
        c_5_A0.NumValore = bk_c_5_A0
        c_5_C2.NumValore = bk_c_5_C2
        c_5_D2.NumValore = bk_c_5_D2
        c_5_F2.NumValore = bk_c_5_F2
        c_5_G2.NumValore = bk_c_5_G2
        c_5_H2.NumValore = bk_c_5_H2
        c_5_A3.NumValore = bk_c_5_A3
        c_5_A0.NumValore = bk_c_5_A0
        c_5_C3.NumValore = bk_c_5_C3
        c_5_D3.NumValore = bk_c_5_D3
        c_5_F3.NumValore = bk_c_5_F3
        c_5_G3.NumValore = bk_c_5_G3
        c_5_H3.NumValore = bk_c_5_H3
        c_5_B.NumValore = bk_c_5_B
        c_icl.NumValore = bk_c_icl

        c_perc.NumValore = bk_c_perc
        c_Cicl.NumValore = bk_c_Cicl
        c_Cperc.NumValore = bk_c_Cperc

        c_Cicl.NumValore = Math.Atan(c_Cperc.NumValore / 100) * 180 / Math.PI
        ' The rib inclination in degrees is taken from the precast geometry: the horizontal offset
        ' A3 − A2, less the panel term h1 tan(panel), over the height h1. For example, with the
        ' panel at 0°, A3 − A2 = 0.1 and h1 = 2 give atan(0.05) ≈ 2.86°.
        c_Cicl.NumValore = Math.Atan((c_5_A3.NumValore - c_5_A2.NumValore - c_5_h1.NumValore * Math.Tan(c_icl.NumValore * Math.PI / 180)) / c_5_h1.NumValore) * 180 / Math.PI
        ' Converts the angle in degrees to a percentage slope rounded to one decimal; continuing
        ' the example above, tan(2.86°) ≈ 0.05 gives 5.0.
        c_Cperc.NumValore = Math.Round(Math.Tan(c_Cicl.NumValore * Math.PI / 180) * 100, 1)
    End Sub


    ''' <summary>
    ''' Builds the controls, scales their fonts and then applies the language texts without forcing
    ''' the Italian set.
    ''' </summary>
    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        MideVan.WGui.ScalaFontDpi(Me, 96)
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        AggiornaLingua(False)

    End Sub
    ''' <summary>
    ''' The language code is compared case-insensitively, so "EN" or "Fr" also match; for any other
    ''' code the texts from InitializeComponent stay unless forza is True.
    ''' </summary>
    Public Sub AggiornaLingua(ByVal forza As Boolean)
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            AggiornaLinguaEn()
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            AggiornaLinguaFr()
        Else
            If forza Then
                AggiornaLinguaIt()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Italian texts for the labels, buttons and window title; it also hides lb_demo_1, which
    ''' MacroStr_Load shows again in demo mode when it runs afterwards.
    ''' </summary>
    Private Sub AggiornaLinguaIt()
        lb_demo_9.Text = "vers. DEMO"
        lb_demo_2.Text = "vers. DEMO"
        lb_demo_1.Text = "vers. DEMO"
        lb_demo_1.Visible = False
        lb_demo_3.Text = "vers. DEMO"
        lb_demo_4.Text = "vers. DEMO"
        lb_demo_5.Text = "vers. DEMO"
        lb_demo_6.Text = "vers. DEMO"
        Label2.Text = "inclinazione " & vbCrLf & "costole"
        Label93.Text = "inclinazione " & vbCrLf & "pannello ="
        lb_demo_7.Text = "vers. DEMO"
        lb_demo_8.Text = "vers. DEMO"
        Label1.Text = "%"

        Button1.Text = "Crea..."

        rb_0.Text = "sezione rettangolare " & vbCrLf & "a due conci"
        rb_1.Text = "contrafforte" & vbCrLf & "(lato monte)"
        rb_2.Text = "contrafforte" & vbCrLf & "(lato valle)"

        cb_agg.Text = "aggiungi le sezioni in coda a quelle presenti"
        Button2.Text = "annulla"

        rb_3.Text = "rettangolare " & vbCrLf & "su contrafforte" & vbCrLf & "(lato monte)"
        rb_4.Text = "rettangolare " & vbCrLf & "su contrafforte" & vbCrLf & "(lato monte)" & vbCrLf & "[prefabbricato]"
        rb_5.Text = "rettangolare " & vbCrLf & "su contrafforte" & vbCrLf & "(lato valle)"

        rb_0_1.Text = "sezione rettangolare"
        Me.Text = "Macro Strutturale : imposta elevato"
    End Sub
    ''' <summary>
    ''' English counterpart of AggiornaLinguaIt, setting the same controls and hiding lb_demo_1 in
    ''' the same way.
    ''' </summary>
    Private Sub AggiornaLinguaEn()
        lb_demo_9.Text = "DEMO vers."
        lb_demo_2.Text = "DEMO vers."
        lb_demo_1.Text = "DEMO vers."
        lb_demo_1.Visible = False
        lb_demo_3.Text = "DEMO vers."
        lb_demo_4.Text = "DEMO vers."
        lb_demo_5.Text = "DEMO vers."
        lb_demo_6.Text = "DEMO vers."
        Label2.Text = "counterfort " & vbCrLf & "inclination"
        Label93.Text = "panel " & vbCrLf & "inclination ="
        lb_demo_7.Text = "DEMO vers."
        lb_demo_8.Text = "DEMO vers."
        Label1.Text = "%"

        Button1.Text = "Create..."

        rb_0.Text = "rectangular section " & vbCrLf & "with two slices"
        rb_1.Text = "counterfort" & vbCrLf & "(back side)"
        rb_2.Text = "counterfort" & vbCrLf & "(front side)"

        cb_agg.Text = "add the new sections after the present ones"
        Button2.Text = "cancel"

        rb_3.Text = "rectangular " & vbCrLf & "with counterfort" & vbCrLf & "(back side)"
        rb_4.Text = "rectangular " & vbCrLf & "with counterfort" & vbCrLf & "(back side)" & vbCrLf & "[precast]"
        rb_5.Text = "rectangular " & vbCrLf & "with counterfort" & vbCrLf & "(front side)"

        rb_0_1.Text = "rectangular section"
        Me.Text = "Structural Macro: set up stem"
    End Sub

End Class
