''' <summary>
''' Edits the report options kept in g_dp.ParGlo(1) through a modal dialog. ParLeggi loads the
''' controls, the type radio buttons and the reset and copy buttons change ParGlo(1) directly, and
''' ParScrivi writes the controls back and saves them. Because those edits go straight into the live
''' ParGlo(1), the constructor keeps a clone in m_p1, and Cancel hands it back through Copia. Most
''' shown values come from the Relazione getters rather than from ParGlo(1) fields, so every change
''' of ParInteger(0) is followed by ParLeggi to refresh the form. The m_DisattivaEvento flag is
''' raised around each programmatic refresh, so setting the radio buttons does not re-enter their
''' CheckedChanged handlers.
''' </summary>
Public Class DlgOpzioniRelazione
    ''' <summary>
    ''' Starts True so that the CheckedChanged events raised while InitializeComponent and the first
    ''' ParLeggi set the radio buttons are ignored. The constructor clears it only once the form is
    ''' filled.
    ''' </summary>
    Private m_DisattivaEvento As Boolean = True
    ''' <summary>
    ''' Snapshot of ParGlo(1) taken before the dialog changes anything. Only the Cancel handler
    ''' reads it.
    ''' </summary>
    Private m_p1 As MideVan.PrmParametri
    ''' <summary>
    ''' Costruttore della classe.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        InitializeComponent()
        ' The clone must be taken before ParLeggi and before any handler can run. Otherwise Cancel
        ' would restore values already changed by this dialog.
        m_p1 = g_dp.ParGlo(1).Clone
        ParLeggi()
        ' From here on, user clicks on the type radio buttons reach their handlers.
        m_DisattivaEvento = False
        ' Passing False means a non-English language code leaves the control texts untouched. Only
        ' "en" rewrites them. This is the only call shown, so the Italian texts are never set from
        ' this class.
        CtrAggiornaLingua(False)
    End Sub
    ''' <summary>
    ''' Input dei dati ai controlli.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ParLeggi()
        ' Value 1 selects the extended button and 2 the brief one. Any other value, including 0
        ' and the -1 that ParCopia can store briefly, selects the custom button.
        Select Case g_dp.ParGlo(1).ParInteger(0)
            Case 1
                c_i0_1.Checked = True
            Case 2
                c_i0_2.Checked = True
            Case Else
                c_i0_0.Checked = True
        End Select
        '
        c_is0.BeginUpdate()
        ' The list is rebuilt on every ParLeggi call, so repeated refreshes do not duplicate the
        ' three entries. Only the index is stored back, not the item text.
        c_is0.Items.Clear()
        c_is0.Items.Add("Automatico")
        c_is0.Items.Add("Italiano")
        c_is0.Items.Add("English")
        ' With three items, the stored index must lie between -1 and 2. ComboBox.SelectedIndex
        ' throws ArgumentOutOfRangeException for any other value.
        c_is0.SelectedIndex = g_dp.ParGlo(1).ParIndiceStringa(0)
        c_is0.EndUpdate()
        '
        c_i4.Value = Relazione.rel_par_i4_()
        c_d0.Value = Relazione.rel_par_d0_()
        c_d1.Value = Relazione.rel_par_d1_()
        c_b32.Checked = Relazione.rel_par_b32_()
        c_i1.Value = Relazione.rel_par_i1_()
        c_i2.Value = Relazione.rel_par_i2_()
        c_i3.Value = Relazione.rel_par_i3_()
        '
        c_s0.BeginUpdate()
        c_s0.Items.Clear()
        ' InstalledFontCollection is disposable, hence the Using block. The list is filled with
        ' the family name of every font installed on the machine.
        Using ifc As New System.Drawing.Text.InstalledFontCollection
        With ifc
            Dim coll As System.Drawing.FontFamily() = .Families
            For Each f As System.Drawing.FontFamily In coll
                c_s0.Items.Add(f.Name)
            Next f
            ' The font name is matched exactly with IndexOf. If the name is not installed, no item
            ' is selected. ParScrivi then keeps the previous ParString(0) instead of overwriting
            ' it.
            Dim i As Integer = c_s0.Items.IndexOf(Relazione.rel_par_s0_())
            If i >= 0 Then
                c_s0.SelectedIndex = i
            End If
        End With
        End Using
        c_s0.EndUpdate()
        
        c_b0.Checked = Relazione.rel_par_b0_()
        c_b1.Checked = Relazione.rel_par_b1_()
        c_b2.Checked = Relazione.rel_par_b2_()
        c_b3.Checked = Relazione.rel_par_b3_()
        c_b10.Checked = Relazione.rel_par_b10_()
        c_b4.Checked = Relazione.rel_par_b4_()
        c_b5.Checked = Relazione.rel_par_b5_()
        c_b6.Checked = Relazione.rel_par_b6_()
        c_b14.Checked = Relazione.rel_par_b14_()
        c_b7.Checked = Relazione.rel_par_b7_()
        c_b30.Checked = Relazione.rel_par_b30_()
        c_b11.Checked = Relazione.rel_par_b11_()
        c_b15.Checked = Relazione.rel_par_b15_()
        c_b16.Checked = Relazione.rel_par_b16_()
        c_b17.Checked = Relazione.rel_par_b17_()
        c_b20.Checked = Relazione.rel_par_b20_()
        c_b21.Checked = Relazione.rel_par_b21_()
        c_b22.Checked = Relazione.rel_par_b22_()
        c_b18.Checked = Relazione.rel_par_b18_()
        c_b23.Checked = Relazione.rel_par_b23_()
        c_b24.Checked = Relazione.rel_par_b24_()
        c_b25.Checked = Relazione.rel_par_b25_()
        c_b19.Checked = Relazione.rel_par_b19_()
        c_b26.Checked = Relazione.rel_par_b26_()
        c_b27.Checked = Relazione.rel_par_b27_()
        c_b28.Checked = Relazione.rel_par_b28_()
        c_b8.Checked = Relazione.rel_par_b8_()
        c_b12.Checked = Relazione.rel_par_b12_()
        c_b9.Checked = Relazione.rel_par_b9_()
        c_b13.Checked = Relazione.rel_par_b13_()
        c_b29.Checked = Relazione.rel_par_b29_()
        c_b31.Checked = Relazione.rel_par_b31_()
        '
    End Sub
    ''' <summary>
    ''' Output dei dati ai controlli.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ParScrivi()
        ' The radio buttons map back to the same codes ParLeggi reads: extended 1, brief 2, and
        ' anything else 0 (custom).
        If c_i0_1.Checked = True Then
            g_dp.ParGlo(1).ParInteger(0) = 1
        ElseIf c_i0_2.Checked = True Then
            g_dp.ParGlo(1).ParInteger(0) = 2
        Else
            g_dp.ParGlo(1).ParInteger(0) = 0
        End If
        ' If no language item is selected, SelectedIndex is -1 and that value is stored.
        g_dp.ParGlo(1).ParIndiceStringa(0) = c_is0.SelectedIndex
        ' CInt rounds a fractional value half to even, so 2.5 would be stored as 2 and 3.5 as 4.
        g_dp.ParGlo(1).ParInteger(4) = CInt(c_i4.Value)
        g_dp.ParGlo(1).ParDouble(0) = CDbl(c_d0.Value)
        g_dp.ParGlo(1).ParDouble(1) = CDbl(c_d1.Value)
        g_dp.ParGlo(1).ParBoolean(32) = c_b32.Checked
        g_dp.ParGlo(1).ParInteger(1) = CInt(c_i1.Value)
        g_dp.ParGlo(1).ParInteger(2) = CInt(c_i2.Value)
        g_dp.ParGlo(1).ParInteger(3) = CInt(c_i3.Value)
        ' Skipped when no font is selected, as when the saved name is not installed, so
        ' ParString(0) keeps its earlier value.
        If (Not c_s0.SelectedItem Is Nothing) Then
            g_dp.ParGlo(1).ParString(0) = c_s0.SelectedItem.ToString
        End If
        ' The order of these writes does not matter. Each checkbox goes to the ParBoolean slot
        ' with the same number as its control name.
        g_dp.ParGlo(1).ParBoolean(0) = c_b0.Checked
        g_dp.ParGlo(1).ParBoolean(1) = c_b1.Checked
        g_dp.ParGlo(1).ParBoolean(2) = c_b2.Checked
        g_dp.ParGlo(1).ParBoolean(3) = c_b3.Checked
        g_dp.ParGlo(1).ParBoolean(10) = c_b10.Checked
        g_dp.ParGlo(1).ParBoolean(4) = c_b4.Checked
        g_dp.ParGlo(1).ParBoolean(5) = c_b5.Checked
        g_dp.ParGlo(1).ParBoolean(6) = c_b6.Checked
        g_dp.ParGlo(1).ParBoolean(14) = c_b14.Checked
        g_dp.ParGlo(1).ParBoolean(7) = c_b7.Checked
        g_dp.ParGlo(1).ParBoolean(30) = c_b30.Checked
        g_dp.ParGlo(1).ParBoolean(11) = c_b11.Checked
        g_dp.ParGlo(1).ParBoolean(15) = c_b15.Checked
        g_dp.ParGlo(1).ParBoolean(16) = c_b16.Checked
        g_dp.ParGlo(1).ParBoolean(17) = c_b17.Checked
        g_dp.ParGlo(1).ParBoolean(20) = c_b20.Checked
        g_dp.ParGlo(1).ParBoolean(21) = c_b21.Checked
        g_dp.ParGlo(1).ParBoolean(22) = c_b22.Checked
        g_dp.ParGlo(1).ParBoolean(18) = c_b18.Checked
        g_dp.ParGlo(1).ParBoolean(23) = c_b23.Checked
        g_dp.ParGlo(1).ParBoolean(24) = c_b24.Checked
        g_dp.ParGlo(1).ParBoolean(25) = c_b25.Checked
        g_dp.ParGlo(1).ParBoolean(19) = c_b19.Checked
        g_dp.ParGlo(1).ParBoolean(26) = c_b26.Checked
        g_dp.ParGlo(1).ParBoolean(27) = c_b27.Checked
        g_dp.ParGlo(1).ParBoolean(28) = c_b28.Checked
        g_dp.ParGlo(1).ParBoolean(8) = c_b8.Checked
        g_dp.ParGlo(1).ParBoolean(12) = c_b12.Checked
        g_dp.ParGlo(1).ParBoolean(9) = c_b9.Checked
        g_dp.ParGlo(1).ParBoolean(13) = c_b13.Checked
        g_dp.ParGlo(1).ParBoolean(29) = c_b29.Checked
        g_dp.ParGlo(1).ParBoolean(31) = c_b31.Checked
        '
        Try
            ' Parameter set 1 is written out only after all fields above are updated. If saving
            ' fails, the new values still stay in ParGlo(1) for the rest of the session.
            g_dp.SalvaParametriGlobali(1, Nothing)
        Catch ex As System.Exception
            ' The error is only shown, not rethrown. The OK handler therefore still closes the
            ' dialog with DialogResult.OK after a failed save.
            System.Windows.Forms.MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Copia dalle impostazioni predefinite.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ParCopia(ByVal ori As Integer)
        ' Only 0 (reset), 1 (extended) and 2 (brief) are accepted. Any other value returns without
        ' touching ParGlo(1).
        If ori < 0 Then Return
        If ori > 2 Then Return
        ' Because 0 is the custom code, a reset queries the getters with -1. So ParCopia(0) reads
        ' with -1, ParCopia(1) with 1 and ParCopia(2) with 2, and each ends with the type set back
        ' to 0.
        If ori = 0 Then ori = -1
        ' The Relazione getters below are called while ParInteger(0) holds the requested source
        ' type.
        g_dp.ParGlo(1).ParInteger(0) = ori
        ' ParString(0) and ParIndiceStringa(0) are not written here. A reset or copy leaves the
        ' stored font name and language index as they were.
        g_dp.ParGlo(1).ParInteger(4) = Relazione.rel_par_i4_()
        g_dp.ParGlo(1).ParDouble(0) = Relazione.rel_par_d0_()
        g_dp.ParGlo(1).ParDouble(1) = Relazione.rel_par_d1_()
        g_dp.ParGlo(1).ParInteger(1) = Relazione.rel_par_i1_()
        g_dp.ParGlo(1).ParInteger(2) = Relazione.rel_par_i2_()
        g_dp.ParGlo(1).ParInteger(3) = Relazione.rel_par_i3_()
        g_dp.ParGlo(1).ParBoolean(0) = Relazione.rel_par_b0_()
        g_dp.ParGlo(1).ParBoolean(1) = Relazione.rel_par_b1_()
        g_dp.ParGlo(1).ParBoolean(2) = Relazione.rel_par_b2_()
        g_dp.ParGlo(1).ParBoolean(3) = Relazione.rel_par_b3_()
        g_dp.ParGlo(1).ParBoolean(4) = Relazione.rel_par_b4_()
        g_dp.ParGlo(1).ParBoolean(5) = Relazione.rel_par_b5_()
        g_dp.ParGlo(1).ParBoolean(6) = Relazione.rel_par_b6_()
        g_dp.ParGlo(1).ParBoolean(7) = Relazione.rel_par_b7_()
        g_dp.ParGlo(1).ParBoolean(8) = Relazione.rel_par_b8_()
        g_dp.ParGlo(1).ParBoolean(9) = Relazione.rel_par_b9_()
        g_dp.ParGlo(1).ParBoolean(10) = Relazione.rel_par_b10_()
        g_dp.ParGlo(1).ParBoolean(11) = Relazione.rel_par_b11_()
        g_dp.ParGlo(1).ParBoolean(12) = Relazione.rel_par_b12_()
        g_dp.ParGlo(1).ParBoolean(13) = Relazione.rel_par_b13_()
        g_dp.ParGlo(1).ParBoolean(14) = Relazione.rel_par_b14_()
        g_dp.ParGlo(1).ParBoolean(15) = Relazione.rel_par_b15_()
        g_dp.ParGlo(1).ParBoolean(16) = Relazione.rel_par_b16_()
        g_dp.ParGlo(1).ParBoolean(17) = Relazione.rel_par_b17_()
        g_dp.ParGlo(1).ParBoolean(18) = Relazione.rel_par_b18_()
        g_dp.ParGlo(1).ParBoolean(19) = Relazione.rel_par_b19_()
        g_dp.ParGlo(1).ParBoolean(20) = Relazione.rel_par_b20_()
        g_dp.ParGlo(1).ParBoolean(21) = Relazione.rel_par_b21_()
        g_dp.ParGlo(1).ParBoolean(22) = Relazione.rel_par_b22_()
        g_dp.ParGlo(1).ParBoolean(23) = Relazione.rel_par_b23_()
        g_dp.ParGlo(1).ParBoolean(24) = Relazione.rel_par_b24_()
        g_dp.ParGlo(1).ParBoolean(25) = Relazione.rel_par_b25_()
        g_dp.ParGlo(1).ParBoolean(26) = Relazione.rel_par_b26_()
        g_dp.ParGlo(1).ParBoolean(27) = Relazione.rel_par_b27_()
        g_dp.ParGlo(1).ParBoolean(28) = Relazione.rel_par_b28_()
        g_dp.ParGlo(1).ParBoolean(29) = Relazione.rel_par_b29_()
        g_dp.ParGlo(1).ParBoolean(30) = Relazione.rel_par_b30_()
        g_dp.ParGlo(1).ParBoolean(31) = Relazione.rel_par_b31_()
        g_dp.ParGlo(1).ParBoolean(32) = Relazione.rel_par_b32_()
        ' The type is set to custom after the copy, so ParLeggi shows and keeps the copied
        ' values.
        g_dp.ParGlo(1).ParInteger(0) = 0
    End Sub
    ''' <summary>
    ''' Aggiorna i testi dei controlli secondo la lingua corrente.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CtrAggiornaLingua(ByVal forza As Boolean)
        ' The comparison ignores case, so "EN" and "En" also select English. The check uses
        ' g_dp.CodiceLingua, not the language chosen in c_is0.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            CtrAggiornaLinguaEn()
        Else
            ' Italian texts are applied only when forced. They are the counterpart of the English
            ' set, covering the same controls.
            If forza Then CtrAggiornaLinguaIt()
        End If
    End Sub
    ''' <summary>
    ''' Aggiorna i testi dei controlli secondo la lingua italiana.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CtrAggiornaLinguaIt()
        ' Texts for the type group, the buttons, the general labels and every checkbox. Each group
        ' of three image options shares the short labels "Isol. 2D", "Isol. 3D" and "Isto. 3D",
        ' and the tooltips tell the groups apart.
        GroupBox9.Text = "Scelta del tipo di relazione"
        c_i0_2.Text = "Ridotta (predefinita)"
        c_i0_1.Text = "Estesa (predefinita)"
        c_i0_0.Text = "Personalizzata"
        c_bt_canc.Text = "    Annulla"
        c_bt_ok.Text = "OK"
        GroupBox1.Text = "Generale"
        Label9.Text = "Coefficiente di scala per linee diagrammi"
        Label8.Text = "Coefficiente di scala per i testi nei disegni"
        Label7.Text = "Tipo carattere"
        Label6.Text = "Altezza carattere per le didascalie"
        Label5.Text = "Altezza carattere per le tabelle numeriche"
        Label4.Text = "Altezza carattere per i paragrafi"
        Label3.Text = "Massima altezza in cm di un'immagine"
        Label2.Text = "Massima larghezza in cm di un'immagine"
        Label1.Text = "Massima dimensione in pixel di un'immagine"
        GroupBox2.Text = "Calcolo"
        c_b1.Text = "Inserisci dettaglio opzioni di calcolo"
        c_b0.Text = "Inserisci descrizione metodo di calcolo"
        GroupBox3.Text = "Versante"
        c_b10.Text = "Inserisci immagine del profilo"
        c_b3.Text = "Inserisci dati del profilo"
        c_b2.Text = "Inserisci dati dei tipi di terreno"
        GroupBox4.Text = "Massi"
        c_b4.Text = "Inserisci dati delle zone di distacco"
        GroupBox5.Text = "Opere di difesa"
        c_b5.Text = "Inserisci dati delle barriere"
        GroupBox6.Text = "Risultati"
        c_b32.Text = "Utilizza l'inquadratura attuale per le immagini 3D"
        c_b31.Text = "Inserisci statistiche impatti"
        c_b30.Text = "Inserisci tabella numerica con tutte le traiettorie"
        c_b29.Text = "Inserisci statistiche tipologie di terreno"
        ' c_b28 to c_b26 belong to the stopped-blocks images, c_b25 to c_b23 to maximum height,
        ' and c_b22 to c_b20 to maximum energy. Each triple is 2D isolines, 3D isolines and 3D
        ' histogram.
        c_b28.Text = "Isol. 2D"
        c_tip.SetToolTip(c_b28, "Immagine n° massi fermi su pendio: isolinee 2D.")
        c_b27.Text = "Isol. 3D"
        c_tip.SetToolTip(c_b27, "Immagine n° massi fermi su pendio: isolinee 3D.")
        c_b26.Text = "Isto. 3D"
        c_tip.SetToolTip(c_b26, "Immagine n° massi fermi su pendio: istogramma 3D.")
        c_b25.Text = "Isol. 2D"
        c_tip.SetToolTip(c_b25, "Immagine altezza massima su pendio: isolinee 2D.")
        c_b24.Text = "Isol. 3D"
        c_tip.SetToolTip(c_b24, "Immagine altezza massima su pendio: isolinee 3D.")
        c_b23.Text = "Isto. 3D"
        c_tip.SetToolTip(c_b23, "Immagine altezza massima su pendio: istogramma 3D.")
        c_b22.Text = "Isol. 2D"
        c_tip.SetToolTip(c_b22, "Immagine energia massima su pendio: isolinee 2D.")
        c_b21.Text = "Isol. 3D"
        c_tip.SetToolTip(c_b21, "Immagine energia massima su pendio: isolinee 3D.")
        c_b20.Text = "Isto. 3D"
        c_tip.SetToolTip(c_b20, "Immagine energia massima su pendio: istogramma 3D.")
        c_b18.Text = "Inserisci immagini dell'altezza massima su pendio"
        c_b19.Text = "Inserisci immagini dei massi fermi su pendio"
        c_b17.Text = "Inserisci immagini dell'energia massima su pendio"
        c_b16.Text = "Inserisci immagine dell'energia delle traiettorie"
        c_b15.Text = "Inserisci immagine della velocità delle traiettorie"
        c_b14.Text = "Inserisci immagine della traiettoria"
        c_b13.Text = "Inserisci immagini statistiche"
        c_b12.Text = "Inserisci immagini statistiche"
        c_b11.Text = "Inserisci immagine delle traiettorie"
        c_b9.Text = "Inserisci statistiche sezioni"
        c_b8.Text = "Inserisci statistiche barriere"
        c_b7.Text = "Inserisci dati delle traiettorie calcolate"
        c_b6.Text = "Inserisci dettaglio della traiettoria più lunga"
        Label10.Text = "Lingua"
        Me.Text = "Opzioni Relazione"
    End Sub
    ''' <summary>
    ''' Aggiorna i testi dei controlli secondo la lingua inglese.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CtrAggiornaLinguaEn()
        ' English equivalents of the Italian texts, set for the same controls in the same order.
        GroupBox9.Text = "Choose the type of report"
        c_i0_2.Text = "Brief (default)"
        c_i0_1.Text = "Extended (default)"
        c_i0_0.Text = "Custom"
        c_bt_canc.Text = "    Cancel"
        c_bt_ok.Text = "OK"
        GroupBox1.Text = "General"
        Label9.Text = "Scale factor for chart lines"
        Label8.Text = "Scale factor for chart text"
        Label7.Text = "Font family"
        Label6.Text = "Character height for captions"
        Label5.Text = "Character height for numerical tables"
        Label4.Text = "Character height for numerical paragraph"
        Label3.Text = "Maximum height of an image in cm"
        Label2.Text = "Maximum width of an image in cm"
        Label1.Text = "Maximum pixel size of an image"
        GroupBox2.Text = "Analysis"
        c_b1.Text = "Add informations about the calculation settings"
        c_b0.Text = "Add calculation method details"
        GroupBox3.Text = "Slope"
        c_b10.Text = "Insert an image of the slope"
        c_b3.Text = "Add informations about the slope geometry"
        c_b2.Text = "Add informations about the terrain types"
        GroupBox4.Text = "Blocks"
        c_b4.Text = "Add informations about the niches of detachment"
        GroupBox5.Text = "Protection systems"
        c_b5.Text = "Add informations about the barriers"
        GroupBox6.Text = "Results"
        c_b32.Text = "Use the current frame for 3D images"
        c_b31.Text = "Insert data collected by the entire analysis area"
        c_b30.Text = "Add the table with numeric data about all paths"
        c_b29.Text = "Insert data collected by terrain types"
        ' The same three triples of image options as in the Italian set, told apart by their
        ' tooltips.
        c_b28.Text = "Isol. 2D"
        c_tip.SetToolTip(c_b28, "Stop zones (endpoints), image: isolines 2D.")
        c_b27.Text = "Isol. 3D"
        c_tip.SetToolTip(c_b27, "Stop zones (endpoints), image: isolines 3D.")
        c_b26.Text = "Isto. 3D"
        c_tip.SetToolTip(c_b26, "Stop zones (endpoints), image: histogram 3D.")
        c_b25.Text = "Isol. 2D"
        c_tip.SetToolTip(c_b25, "Maximum height over the slope profile, image: isolines 2D.")
        c_b24.Text = "Isol. 3D"
        c_tip.SetToolTip(c_b24, "Maximum height over the slope profile, image: isolines 3D.")
        c_b23.Text = "Isto. 3D"
        c_tip.SetToolTip(c_b23, "Maximum height over the slope profile, image: histogram 3D.")
        c_b22.Text = "Isol. 2D"
        c_tip.SetToolTip(c_b22, "Maximum energy on the slope, image: isolines 2D.")
        c_b21.Text = "Isol. 3D"
        c_tip.SetToolTip(c_b21, "Maximum energy on the slope, image: isolines 3D.")
        c_b20.Text = "Isto. 3D"
        c_tip.SetToolTip(c_b20, "Maximum energy on the slope, image: histogram 3D.")
        c_b18.Text = "Insert graphs of the height over the slope profile"
        c_b19.Text = "Insert graphs of the stop zones (path endpoint)"
        c_b17.Text = "Insert graphs of the maximum energy on the slope"
        c_b16.Text = "Insert graphs of the paths energy"
        c_b15.Text = "Insert graphs of the paths speed"
        c_b14.Text = "Insert graphs of the paths geometry"
        c_b13.Text = "Insert data charts"
        c_b12.Text = "Insert data charts"
        c_b11.Text = "Insert graphs of the paths geometry"
        c_b9.Text = "Insert sections associated graphs"
        c_b8.Text = "Insert barriers associated graphs"
        c_b7.Text = "Add informations about the paths"
        c_b6.Text = "Intert the image of the longest path"
        Label10.Text = "Language"
        Me.Text = "Report settings"
    End Sub
    ''' <summary>
    ''' Ripristina i valori predefiniti ai controlli.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub c_i0_0_reset_Click(sender As Object, e As EventArgs) Handles c_i0_0_reset.Click
        ' The flag must be raised before ParLeggi. Otherwise, setting the custom radio button
        ' there would run c_i0_0_CheckedChanged and trigger a nested refresh.
        m_DisattivaEvento = True
        ' Writes the values the getters return for code -1 into ParGlo(1) and leaves the type at
        ' 0. The following ParLeggi then shows them under the custom button.
        ParCopia(0)
        ' Runs after the copy, so the controls show the copied values with the custom button
        ' checked.
        ParLeggi()
        m_DisattivaEvento = False
    End Sub
    ''' <summary>
    ''' Copia i valori dal tipo "Estesa" ai controlli.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub c_i0_1_copia_Click(sender As Object, e As EventArgs) Handles c_i0_1_copia.Click
        ' Same sequence as the reset button, but the getters are read with type 1. The copied
        ' extended values can then be edited as custom ones.
        m_DisattivaEvento = True
        ParCopia(1)
        ParLeggi()
        m_DisattivaEvento = False
    End Sub
    ''' <summary>
    ''' Copia i valori dal tipo "Ridotta" ai controlli.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub c_i0_2_copia_Click(sender As Object, e As EventArgs) Handles c_i0_2_copia.Click
        ' Same sequence with type 2. The brief values become the custom starting point.
        m_DisattivaEvento = True
        ParCopia(2)
        ParLeggi()
        m_DisattivaEvento = False
    End Sub
    ''' <summary>
    ''' Evento associato alla selezione del tipo personalizzato.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub c_i0_0_CheckedChanged(sender As Object, e As EventArgs) Handles c_i0_0.CheckedChanged
        ' Returns during ParLeggi and the constructor, when the radio buttons are set by code
        ' rather than by the user.
        If m_DisattivaEvento Then Return
        ' Written straight into the live ParGlo(1). Cancel undoes it through m_p1, and OK stores
        ' it again in ParScrivi.
        g_dp.ParGlo(1).ParInteger(0) = 0
        ' Raised so the radio assignments inside ParLeggi do not call this handler, or its
        ' siblings, again.
        m_DisattivaEvento = True
        ParLeggi()
        m_DisattivaEvento = False
    End Sub
    ''' <summary>
    ''' Evento associato alla selezione del tipo esteso.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub c_i0_1_CheckedChanged(sender As Object, e As EventArgs) Handles c_i0_1.CheckedChanged
        ' Same pattern as the custom button, storing type 1 so the getters, and so the controls,
        ' reflect the extended settings.
        If m_DisattivaEvento Then Return
        g_dp.ParGlo(1).ParInteger(0) = 1
        m_DisattivaEvento = True
        ParLeggi()
        m_DisattivaEvento = False
    End Sub
    ''' <summary>
    ''' Evento associato alla selezione del tipo ridotto.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub c_i0_2_CheckedChanged(sender As Object, e As EventArgs) Handles c_i0_2.CheckedChanged
        ' Same pattern, storing type 2 for the brief settings.
        If m_DisattivaEvento Then Return
        g_dp.ParGlo(1).ParInteger(0) = 2
        m_DisattivaEvento = True
        ParLeggi()
        m_DisattivaEvento = False
    End Sub
    ''' <summary>
    ''' Evento associato al pulsante OK
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub c_bt_ok_Click(sender As Object, e As EventArgs) Handles c_bt_ok.Click
        ' ParScrivi saves and reports its own errors, so the dialog closes with OK even when
        ' saving fails.
        ParScrivi()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
    ''' <summary>
    ''' Evento associato al pulsante annulla
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub c_bt_canc_Click(sender As Object, e As EventArgs) Handles c_bt_canc.Click
        ' Restores ParGlo(1) from the snapshot taken in the constructor, undoing type changes and
        ' copies made while the dialog was open. Nothing is saved here.
        g_dp.ParGlo(1).Copia(m_p1)
        ' Cancel is returned only after ParGlo(1) has been restored, so a caller reading it after
        ' ShowDialog sees the values from before the dialog opened.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
