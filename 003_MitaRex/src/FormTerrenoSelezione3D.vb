''' <summary>
''' Lets the user pick a terrain type and an inclusion rule for triangles inside a cylindrical
''' selection. The constructor loads the terrain list from `g_db` and switches captions to English
''' when the language code asks for it. The caller reads `IndiceTipiTerreno` and `TipoAssegnazione`
''' after a modal show ends with OK.
''' </summary>
Public Class FormTerrenoSelezione3D

    Sub New()
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Inserire il codice di inizializzazione dopo la chiamata a InitializeComponent()
        c_tipter.BeginUpdate()
        c_tipter.Items.Clear()
        ' Entries are numbered from 1 while the list index starts at 0. For example, index 0 shows
        ' "1 - " plus `te2_desc(0)`, so the selected index maps straight into the `g_db` arrays.
        For i As Integer = 0 To g_db.te2_nro - 1
            c_tipter.Items.Add(String.Format("{0} - {1}", i + 1, g_db.te2_desc(i)))
        Next
        ' An empty list leaves `SelectedIndex` at -1, which `IndiceTipiTerreno` then returns.
        If c_tipter.Items.Count > 0 Then
            c_tipter.SelectedIndex = 0
        End If
        c_tipter.EndUpdate()

        ' With False, non-English languages keep the captions set in the designer.
        CtrAggiornaLingua(False)
    End Sub

    Friend Property IndiceTipiTerreno() As Integer
        Get
            Return c_tipter.SelectedIndex
        End Get
        Set(ByVal value As Integer)
            ' Values outside -1 to item count minus 1 make the `ComboBox` throw.
            c_tipter.SelectedIndex = value
        End Set
    End Property

    Friend Property TipoAssegnazione() As TipoSelezioneTriangolo
        Get
            If c_tass_baric.Checked Then
                Return TipoSelezioneTriangolo.BaricentroIncluso
            Else
                Return TipoSelezioneTriangolo.VerticiInclusi
            End If
        End Get
        Set(ByVal value As TipoSelezioneTriangolo)
            ' Every value except `BaricentroIncluso` falls through to checking the all-vertices
            ' option.
            If value = TipoSelezioneTriangolo.BaricentroIncluso Then
                c_tass_baric.Checked = True
            Else
                c_tass_tutti.Checked = True
            End If
        End Set
    End Property

#Region "Lingua"
    Private Sub CtrAggiornaLingua(ByVal forza As Boolean)
        ' The language check ignores case.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            CtrAggiornaLinguaEn()
        Else
            If forza Then CtrAggiornaLinguaIt()
        End If
    End Sub

    Private Sub CtrAggiornaLinguaIt()
        c_tass_baric.Text = "Assegna se il baricentro è interno"
        c_tass_tutti.Text = "Assegna se tutti i vertici sono interni"
        c_bt_ann.Text = "    Annulla"
        c_bt_ok.Text = "    OK"
        Label1.Text = "Assegna un tipo di terreno ai triangoli attualmente contenuti nella selezione cilindrica."
        Me.Text = "Assegna Tipo Terreno per seleziona cilindrica"
    End Sub

    Private Sub CtrAggiornaLinguaEn()
        c_tass_baric.Text = "Assign if the triangle's center is inside the selection"
        c_tass_tutti.Text = "Assign if the all triangle's vertices are inside the selection"
        c_bt_ann.Text = "    Cancel"
        c_bt_ok.Text = "    OK"
        Label1.Text = "Assign a terrain type the the triangles currently inside the cylindrical selection."
        Me.Text = "Assign Terrain Type with cylindrical selection"
    End Sub

#End Region

    Private Sub c_bt_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bt_ok.Click
        ' The caller tells OK from Cancel by the `DialogResult` returned from `ShowDialog`.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub c_bt_ann_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bt_ann.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
