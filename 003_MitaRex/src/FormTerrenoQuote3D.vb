''' <summary>
''' Lets the user pick a terrain type and two length values for assigning that type to triangles by
''' height, plus a rule for when a triangle counts as included. The constructor sets both numeric
''' fields to show lengths rounded with decimals, and fills the terrain list from `g_db`. It then
''' applies English captions if the language code asks for it. The caller sets and reads `Quota0`,
''' `Quota1`, `IndiceTipiTerreno` and `TipoAssegnazione` around a modal show, and both buttons close
''' the form with a `DialogResult`.
''' </summary>
Public Class FormTerrenoQuote3D

    Sub New()
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Inserire il codice di inizializzazione dopo la chiamata a InitializeComponent()
        c_q0.NumGrandezza = MideVan.UMisGrandezza.Lunghezza
        c_q0.NumOpzioni.Arrotondamento = MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.ConDecimali
        c_q0.NumIndiceUnita = 1

        c_q1.NumGrandezza = MideVan.UMisGrandezza.Lunghezza
        c_q1.NumOpzioni.Arrotondamento = MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.ConDecimali
        c_q1.NumIndiceUnita = 1

        c_tipter.BeginUpdate()
        c_tipter.Items.Clear()
        ' Items follow `g_db.te2_desc` order and are numbered from 1, so list index 2 shows "3 - "
        ' plus the third description. `IndiceTipiTerreno` is therefore the 0-based index into
        ' those arrays.
        For i As Integer = 0 To g_db.te2_nro - 1
            c_tipter.Items.Add(String.Format("{0} - {1}", i + 1, g_db.te2_desc(i)))
        Next
        ' With no terrain types there is nothing to select and `SelectedIndex` stays -1.
        If c_tipter.Items.Count > 0 Then
            c_tipter.SelectedIndex = 0
        End If
        c_tipter.EndUpdate()


        ' Passing False leaves the designer captions untouched unless the language is English.
        CtrAggiornaLingua(False)
    End Sub

    ''' <summary>
    ''' Reads and writes the numeric field's value directly, with no check that `Quota0` is below
    ''' `Quota1`.
    ''' </summary>
    Friend Property Quota0() As Double
        Get
            Return c_q0.NumValore
        End Get
        Set(ByVal value As Double)
            c_q0.NumValore = value
        End Set
    End Property

    Friend Property Quota1() As Double
        Get
            Return c_q1.NumValore
        End Get
        Set(ByVal value As Double)
            c_q1.NumValore = value
        End Set
    End Property

    Friend Property IndiceTipiTerreno() As Integer
        Get
            Return c_tipter.SelectedIndex
        End Get
        Set(ByVal value As Integer)
            ' `ComboBox` throws for indexes outside -1 to item count minus 1, so callers must pass
            ' a valid index into the loaded list.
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
            ' Any value other than `BaricentroIncluso` checks the vertices option. The getter
            ' likewise reports `VerticiInclusi` whenever the centroid option is unchecked.
            If value = TipoSelezioneTriangolo.BaricentroIncluso Then
                c_tass_baric.Checked = True
            Else
                c_tass_tutti.Checked = True
            End If
        End Set
    End Property

#Region "Lingua"
    Private Sub CtrAggiornaLingua(ByVal forza As Boolean)
        ' The comparison ignores case, so "EN" and "en" both select English.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            CtrAggiornaLinguaEn()
        Else
            ' Italian captions are written only when forced.
            If forza Then CtrAggiornaLinguaIt()
        End If
    End Sub

    Private Sub CtrAggiornaLinguaIt()
        c_tass_baric.Text = "Assegna se il baricentro è interno"
        c_tass_tutti.Text = "Assegna se tutti i vertici sono interni"
        Label2.Text = "Quota superiore:"
        Label1.Text = "Quota inferiore:"
        c_bt_ann.Text = "    Annulla"
        c_bt_ok.Text = "    OK"
        Me.Text = "Assegna Tipo Terreno per Quota"
    End Sub

    Private Sub CtrAggiornaLinguaEn()
        c_tass_baric.Text = "Assign if the triangle's center is inside the selection"
        c_tass_tutti.Text = "Assign if the all triangle's vertices are inside the selection"
        Label2.Text = "Upper level:"
        Label1.Text = "Lower level:"
        c_bt_ann.Text = "    Cancel"
        c_bt_ok.Text = "    OK"
        Me.Text = "Assign Terrain Type between Z levels"
    End Sub

#End Region

    Private Sub c_bt_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bt_ok.Click
        ' Setting `DialogResult` before `Close` lets the caller of `ShowDialog` tell OK from
        ' Cancel and then read the properties.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub c_bt_ann_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bt_ann.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
