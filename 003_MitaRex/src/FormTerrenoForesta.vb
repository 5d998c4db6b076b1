Option Compare Text
Option Strict On
Option Explicit On
Option Infer Off

''' <summary>
''' Form per la selezione del tipo di terreno
''' </summary>
Public Class FormTerrenoForesta

#Region "Proprietà"
    ''' <summary>indice nella lista dei tipo di terreno (base zero)</summary>
    Friend Property IndiceTipiTerreno() As Integer
        Get
            ' Returns -1 when the list is empty or nothing is selected.
            Return c_tipter.SelectedIndex
        End Get
        Set(ByVal value As Integer)
            ' The ComboBox rejects values below -1 or at or beyond the item count.
            c_tipter.SelectedIndex = value
        End Set
    End Property
    ''' <summary>indice nella lista dei tipo di vegetazione aerea (base zero)</summary>
    Friend Property IndiceTipiForesta() As Integer
        Get
            Return c_tipfor.SelectedIndex
        End Get
        Set(ByVal value As Integer)
            c_tipfor.SelectedIndex = value
        End Set
    End Property
    ''' <summary>indica se assegnare il tipo di vegetazione aerea al tipo terreno selezionato</summary>
    Friend Property AssegnaForesta() As Boolean
        Get
            Return c_tass_tfoatte.Checked
        End Get
        Set(ByVal value As Boolean)
            ' Both options share one container, so True unchecks the other option, but False
            ' leaves neither checked.
            c_tass_tfoatte.Checked = value
        End Set
    End Property
    ''' <summary>indica se assegnare il tipo di terreno al tipo di vegetazione aereat selezionato</summary>
    Friend Property AssegnaTerreno() As Boolean
        Get
            Return c_tass_tteatfo.Checked
        End Get
        Set(ByVal value As Boolean)
            c_tass_tteatfo.Checked = value
        End Set
    End Property
#End Region

#Region "Costruttori"
    ''' <summary>
    ''' costruttore
    ''' </summary>
    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        'carico i tipi di terreno
        c_tipter.BeginUpdate()
        c_tipter.Items.Clear()
        For t As Integer = 0 To g_db.te2_nro - 1
            ' Labels count from 1 while the index is zero based: index 0 shows as "1 -
            ' description".
            c_tipter.Items.Add(String.Format("{0} - {1}", t + 1, g_db.te2_desc(t)))
        Next
        ' Selecting only when items exist keeps SelectedIndex at -1 for an empty list instead of
        ' failing.
        If c_tipter.Items.Count > 0 Then c_tipter.SelectedIndex = 0
        c_tipter.EndUpdate()

        'carico i tipi di vegetazione aerea
        c_tipfor.BeginUpdate()
        c_tipfor.Items.Clear()
        For t As Integer = 0 To g_db.fo2_nro - 1
            c_tipfor.Items.Add(String.Format("{0} - {1}", t + 1, g_db.fo2_desc(t)))
        Next
        If c_tipfor.Items.Count > 0 Then c_tipfor.SelectedIndex = 0
        c_tipfor.EndUpdate()

        'aggiorna le stringhe
        CtrAggiornaLingua(False)

    End Sub
#End Region

#Region "Routine gestione dati"
    '----------------------------------------------------------------
    ''' <summary>
    ''' aggiorna le stringhe del controllo
    ''' </summary>
    ''' <param name="forza">se il forzato l'aggiornamento</param>
    Private Sub CtrAggiornaLingua(ByVal forza As Boolean)
        ' Any language code other than "en", compared without regard to case, falls back to
        ' Italian.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            CtrAggiornaLinguaEn()
        Else
            ' The designer already sets the Italian texts, so the constructor passes False and the
            ' Italian strings are rewritten only when forced.
            If forza Then
                CtrAggiornaLinguaIt()
            End If
        End If
    End Sub
    '----------------------------------------------------------------
    ''' <summary>
    ''' aggiorna le stringhe del controllo (italiano)
    ''' </summary>
    Private Sub CtrAggiornaLinguaIt()
        c_tass_tfoatte.Text = "Assegna il tipo di vegetazione aerea al tipo terreno"
        c_tass_tteatfo.Text = "Assegna il tipo terreno al tipo di vegetazione aerea"
        c_bt_ann.Text = "    Annulla"
        c_bt_ok.Text = "    OK"
        Me.Text = "Assegna Tipo Terreno <-> Vegetazione Aerea"
    End Sub
    '----------------------------------------------------------------
    ''' <summary>
    ''' aggiorna le stringhe del controllo (english)
    ''' </summary>
    Private Sub CtrAggiornaLinguaEn()
        c_tass_tfoatte.Text = "Assign the forest type to the terrain type"
        c_tass_tteatfo.Text = "Assign the terrain type to the forest type"
        c_bt_ann.Text = "    Cancel"
        c_bt_ok.Text = "    OK"
        Me.Text = "Assign Terrain Type <-> Forest Type"
    End Sub
    '----------------------------------------------------------------

    Private Sub c_bt_ok_Click(sender As System.Object, e As System.EventArgs) Handles c_bt_ok.Click
        ' The caller reads the result and the properties after the dialog closes; Cancel returns
        ' the same properties, so the caller must check the result.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub c_bt_ann_Click(sender As System.Object, e As System.EventArgs) Handles c_bt_ann.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
#End Region

End Class
