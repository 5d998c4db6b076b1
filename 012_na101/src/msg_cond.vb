Partial Public Class msg_cond

#Region " Routine Pubbliche"

    ''' <summary>
    ''' mg2_scelta is reset to -1, so a window closed without a button click reports -1.
    ''' </summary>
    Public Sub mi2_aggiornaForm(ByVal testo As String, Optional ByVal titolo As String = "", _
                            Optional ByVal strTasto0 As String = "OK", Optional ByVal strTasto1 As String = "", _
                            Optional ByVal formtop As Int32 = -1, Optional ByVal formleft As Int32 = -1, _
                             Optional ByVal attivaCheckBox_cb0 As Int32 = -1, _
                             Optional ByVal testoCheckBox_cb0 As String = "CheckBox", _
                             Optional ByVal carsepar As String = vbCr)
        '(punto: MSG6)
        'aggiorna le caratteristiche della form

        Dim fe As Int32 = 0
        Dim max_car_x_riga As Int32 = 20
        Dim min_max_fe As Int32
        Dim riga As String = ""
        Dim testobuffer As String = ""
        Dim altezza_cb0 As Int32

        mg2_scelta = -1
        ' A value of -1 keeps the last remembered position.
        If formtop <> -1 Then mg2_formtop = formtop
        If formleft <> -1 Then mg2_formleft = formleft

        'attribuisce il titolo (attenzione la lunghezza del testo è limitata alla lunghezza del titolo)
        If titolo = "" Then
            titolo = p_gest.gest.Gestionale.ge2_TITOLOPROG
        End If
        Me.Text = titolo
        ' The box is at least 20 characters wide and never narrower than the title.
        max_car_x_riga = Math.Max(max_car_x_riga, titolo.Length)

        'acquisisce i messaggi sui pulsanti e fa apparire il pulsante di destra in modo condizionato
        tasto0_c.Text = strTasto0
        If strTasto1 = "" Then
            tasto1_c.Visible = False
        Else
            tasto1_c.Text = strTasto1
            tasto1_c.Visible = True
        End If

        'acquisisce se c'è la checkbox e il suo testo e aggiorna la posizione dei pulsanti
        If attivaCheckBox_cb0 = -1 Then
            cb0_c.Visible = False
            altezza_cb0 = 0
        Else
            cb0_c.Visible = True
            cb0_c.Text = testoCheckBox_cb0
            cb0_c.Checked = VarBan.VarieBanali.BooleanoDaIntero_(attivaCheckBox_cb0)
            altezza_cb0 = 16
        End If
        'costruisce il testo da elaborare
        testo = carsepar & Trim(testo) & carsepar
        VarBan.VarieBanali.sostituisci_stringa(testo, carsepar & carsepar, carsepar, 0, 0, 0, 1)


        Dim p As Int32 = InStr(testo, carsepar)
        Dim q As Int32 = InStr(p + 1, testo, carsepar)
        While q <> 0
            fe = fe + 1 'a fine ciclo contiene il numero delle righe
            If testobuffer <> "" Then testobuffer = testobuffer & vbNewLine
            riga = Mid(testo, p + 1, q - p - 1)
            testobuffer = testobuffer & riga
            max_car_x_riga = Math.Max(max_car_x_riga, riga.Length)
            p = q
            q = InStr(p + 1, testo, carsepar)
        End While

        'aggiorna il testo
        testo_c.Text = testobuffer
        testo_c.SelectionStart = 0
        testo_c.SelectionLength = 0


        'calcola altezza e larghezza della box di testo 
        min_max_fe = Math.Max(fe, 3)
        If max_car_x_riga > 60 Then
            max_car_x_riga = 60
            testo_c.ScrollBars = ScrollBars.Horizontal
            min_max_fe = min_max_fe + 1
        Else
            testo_c.ScrollBars = ScrollBars.None
        End If

        'calcola il fattore di conversione altezzaTESTO/altezzaFORM e larghezza di BOX / larghezza FORm
        testo_c.Height = CInt(min_max_fe * 16.3) + 5
        Me.Height = testo_c.Height + 77 + altezza_cb0
        testo_c.Width = CInt(max_car_x_riga * 8.33) + 5
        Me.Width = testo_c.Width + 13

    End Sub

#End Region

#Region " Routine Private"

    Private Sub tasto0_c_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tasto0_c.Click
        '(punto: MSG8)
        mg2_scelta = 0
        mg2_cb0_checked = cb0_c.Checked
        Me.Close()
    End Sub

    Private Sub tasto1_c_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tasto1_c.Click
        '(punto: MSG8)
        mg2_scelta = 1
        mg2_cb0_checked = cb0_c.Checked
        Me.Close()
    End Sub

    Private Sub msg_cond_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This applies the remembered position. ResizeEnd also fires after a move, storing it
        ' back.
        Me.Top = mg2_formtop
        Me.Left = mg2_formleft
    End Sub

    Private Sub msg_cond_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ResizeEnd
        mg2_formtop = Me.Top
        mg2_formleft = Me.Left
    End Sub

#End Region

End Class
