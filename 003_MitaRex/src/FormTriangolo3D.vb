Public Class FormTriangolo3D

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        c_rb0_info.Checked = True
        ' Split edge can be picked only while g_db.ve2_adi is 0; otherwise the option is disabled.
        c_rb4_divlat.Enabled = (g_db.ve2_adi = 0)
        c_tipter.BeginUpdate()
        c_tipter.Items.Clear()
        For i As Integer = 0 To g_db.te2_nro - 1
            ' Labels are 1-based while item positions match te2_desc indices, so te2_desc(0) shows
            ' as "1 - ..." at index 0.
            c_tipter.Items.Add(String.Format("{0} - {1}", i + 1, g_db.te2_desc(i)))
        Next
        ' With no terrain types nothing is selected and IndiceTipiTerreno returns -1.
        If c_tipter.Items.Count > 0 Then
            c_tipter.SelectedIndex = 0
        End If
        c_tipter.EndUpdate()

        ' False because the designer already sets the Italian texts; "en" is matched ignoring
        ' case.
        CtrAggiornaLingua(False)

    End Sub

    ''' <summary>
    ''' Restituisce il nome della funzione selezionata fra:
    ''' "info", "assegna_tipter", "elimina", "dividi_tri", "dividi_lat" oppure stringa vuota
    ''' </summary>
    Friend ReadOnly Property FunzioneForm() As String
        Get
            If c_rb0_info.Checked Then
                Return "info"
            ElseIf c_rb1_asster.Checked Then
                Return "assegna_tipter"
            ElseIf c_rb2_canc.Checked Then
                Return "elimina"
            ElseIf c_rb3_divtri.Checked Then
                Return "dividi_tri"
            ElseIf c_rb4_divlat.Checked Then
                Return "dividi_lat"
            Else
                Return String.Empty
            End If
        End Get
    End Property

    ''' <summary>
    ''' Legge o scrive le informazioni del triangolo 3D
    ''' </summary>
    Friend Property InfoTriangolo() As String
        Get
            Return c_txt_info.Text
        End Get
        Set(ByVal value As String)
            c_txt_info.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Legge o scrive l'indice dell'elenco dei tipi terreno
    ''' </summary>
    Friend Property IndiceTipiTerreno() As Integer
        Get
            Return c_tipter.SelectedIndex
        End Get
        Set(ByVal value As Integer)
            ' Out-of-range values clear the selection instead of letting the ComboBox throw.
            If value >= 0 AndAlso value < c_tipter.Items.Count Then
                c_tipter.SelectedIndex = value
            Else
                c_tipter.SelectedIndex = -1
            End If
        End Set
    End Property

    ''' <summary>
    ''' Aggiorno la lingua dei controlli
    ''' </summary>
    Private Sub CtrAggiornaLingua(ByVal forza As Boolean)
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            CtrAggiornaLinguaEn()
        ElseIf forza Then
            CtrAggiornaLinguaIt()
        End If
    End Sub

    ''' <summary>
    ''' Aggiorno la lingua Italiana dei controlli
    ''' </summary>
    Private Sub CtrAggiornaLinguaIt()
        c_rb0_info.Text = "Nessuna operazione (mostra informazioni)"
        c_rb1_asster.Text = "Assegna tipo terreno"
        c_rb2_canc.Text = "Elimina triangolo"
        c_rb3_divtri.Text = "Dividi triangolo"
        c_rb4_divlat.Text = "Dividi lato"
        c_bt_chi.Text = "    Chiudi"
        Me.Text = "Scegli triangolo 3D"
    End Sub

    ''' <summary>
    ''' Aggiorno la lingua Inglese dei controlli
    ''' </summary>
    Private Sub CtrAggiornaLinguaEn()
        c_rb0_info.Text = "No operation (show informations)"
        c_rb1_asster.Text = "Assign terrain type"
        c_rb2_canc.Text = "Delete triangle"
        c_rb3_divtri.Text = "Split triangle"
        c_rb4_divlat.Text = "Split edge"
        c_bt_chi.Text = "    Close"
        Me.Text = "Choose a 3D triangle"
    End Sub

    Private Sub c_bt_chi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bt_chi.Click
        ' ControlBox is off, so this button is the only visible way out and the result is always
        ' OK; callers read FunzioneForm afterwards.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
