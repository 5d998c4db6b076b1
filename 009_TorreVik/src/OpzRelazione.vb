' A dialog that lets the user pick which chapters and sections go into a report, through a set of
' check boxes mirrored into the shared rel_cb_* flags. AssegnaValori loads the boxes from those
' flags, and AggBooleaneRel writes them back, both when the user confirms and before each preview
' is built. Parent boxes enable or disable their child boxes through AggiornaCheck. Any box change
' turns the ant_agg button red, which marks the embedded HTML preview as out of date until
' CreaRelWeb rebuilds it. A toggle button grows the form to show the preview panel and shrinks it
' back.
Imports System.IO
Imports MideVan


''' <summary>
''' The form lays out two states by hand: a compact 511x478 fixed dialog with the preview panel
''' pushed off to the right, and a 1000x616 sizable window with the preview panel moved into view.
''' </summary>
Public Class OpzRelazione

    ''' <summary>
    ''' True while the preview panel is open; Button3_Click flips it and picks one of the two
    ''' layouts from its new value.
    ''' </summary>
    Public ant_rel As Boolean = False

#Region "Seleziona Tutto"
    ''' <summary>
    ''' Preset that checks all 31 boxes, cb_24 included, unlike the "full" preset in
    ''' Button3_Click_1. WinForms raises CheckedChanged only for boxes whose state really changes,
    ''' so boxes that are already checked do not mark the preview stale again.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        cb_1.Checked = True
        cb_2.Checked = True
        cb_3.Checked = True
        cb_3_1.Checked = True
        cb_3_2.Checked = True
        cb_4.Checked = True
        cb_5.Checked = True
        cb_6.Checked = True
        cb_7.Checked = True
        cb_8.Checked = True
        cb_9.Checked = True
        cb_10.Checked = True
        cb_11.Checked = True
        cb_12.Checked = True
        cb_13.Checked = True
        cb_14.Checked = True
        cb_15.Checked = True
        cb_16.Checked = True
        cb_17.Checked = True
        cb_17_1.Checked = True
        cb_18.Checked = True
        cb_19.Checked = True
        cb_20.Checked = True
        cb_21.Checked = True
        cb_22.Checked = True
        cb_22_1.Checked = True
        cb_22_2.Checked = True
        cb_22_d.Checked = True
        cb_23.Checked = True
        cb_24.Checked = True
        cb_25.Checked = True
    End Sub
#End Region

#Region "Deseleziona Tutto"
    ''' <summary>
    ''' Clears all 31 boxes. Each box that was checked raises CheckedChanged, so parent boxes
    ''' disable their children through AggiornaCheck and the preview is marked stale.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        cb_1.Checked = False
        cb_2.Checked = False
        cb_3.Checked = False
        cb_3_1.Checked = False
        cb_3_2.Checked = False
        cb_4.Checked = False
        cb_5.Checked = False
        cb_6.Checked = False
        cb_7.Checked = False
        cb_8.Checked = False
        cb_9.Checked = False
        cb_10.Checked = False
        cb_11.Checked = False
        cb_12.Checked = False
        cb_13.Checked = False
        cb_14.Checked = False
        cb_15.Checked = False
        cb_16.Checked = False
        cb_17.Checked = False
        cb_17_1.Checked = False
        cb_18.Checked = False
        cb_19.Checked = False
        cb_20.Checked = False
        cb_21.Checked = False
        cb_22.Checked = False
        cb_22_1.Checked = False
        cb_22_2.Checked = False
        cb_22_d.Checked = False
        cb_23.Checked = False
        cb_24.Checked = False
        cb_25.Checked = False
    End Sub
#End Region

#Region "Button4 Relazione Ridotta"
    ''' <summary>
    ''' "Reduced" preset: 24 of the 31 boxes are checked, and cb_3_1, cb_3_2, cb_6, cb_19, cb_22_2,
    ''' cb_22_d and cb_24 are left off. Parents such as cb_3, cb_18 and cb_20 stay checked, so those
    ''' children stay enabled even though they are cleared.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        cb_1.Checked = True
        cb_2.Checked = True
        cb_3.Checked = True
        cb_3_1.Checked = False
        cb_3_2.Checked = False
        cb_4.Checked = True
        cb_5.Checked = True
        cb_6.Checked = False
        cb_7.Checked = True
        cb_8.Checked = True
        cb_9.Checked = True
        cb_10.Checked = True
        cb_11.Checked = True
        cb_12.Checked = True
        cb_13.Checked = True
        cb_14.Checked = True
        cb_15.Checked = True
        cb_16.Checked = True
        cb_17.Checked = True
        cb_17_1.Checked = True
        cb_18.Checked = True
        cb_19.Checked = False
        cb_20.Checked = True
        cb_21.Checked = True
        cb_22.Checked = True
        cb_22_1.Checked = True
        cb_22_2.Checked = False
        cb_22_d.Checked = False
        cb_23.Checked = True
        cb_24.Checked = False
        cb_25.Checked = True
    End Sub
#End Region

#Region "Button3 Relazione Estesa"
    ''' <summary>
    ''' "Full" preset: every box except cb_24 is checked, giving 30 of 31. This is the only place
    ''' where the full preset and "select all" differ.
    ''' </summary>
    Private Sub Button3_Click_1(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        cb_1.Checked = True
        cb_2.Checked = True
        cb_3.Checked = True
        cb_3_1.Checked = True
        cb_3_2.Checked = True
        cb_4.Checked = True
        cb_5.Checked = True
        cb_6.Checked = True
        cb_7.Checked = True
        cb_8.Checked = True
        cb_9.Checked = True
        cb_10.Checked = True
        cb_11.Checked = True
        cb_12.Checked = True
        cb_13.Checked = True
        cb_14.Checked = True
        cb_15.Checked = True
        cb_16.Checked = True
        cb_17.Checked = True
        cb_17_1.Checked = True
        cb_18.Checked = True
        cb_19.Checked = True
        cb_20.Checked = True
        cb_21.Checked = True
        cb_22.Checked = True
        cb_22_1.Checked = True
        cb_22_2.Checked = True
        cb_22_d.Checked = True
        cb_23.Checked = True
        cb_24.Checked = False
        cb_25.Checked = True
    End Sub
#End Region

    ''' <summary>
    ''' Confirm handler. The flags are copied before DialogResult is set, because setting
    ''' DialogResult on a form shown modally closes it, and the caller then reads the shared
    ''' rel_cb_* flags.
    ''' </summary>
    Private Sub btn_datiGen_confEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_crearel.Click
        AggBooleaneRel()
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

#Region "Load"
    ''' <summary>
    ''' Puts the form into the same compact layout that the closed branch of Button3_Click uses, so
    ''' that the first toggle opens the preview from a known state.
    ''' </summary>
    Private Sub OpzRelazione_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Size = New Size(511, 478)
        bt_visAntRel.Image = WinCtr.AntRel_SI()
        ant_lb.Location = New Point(280, 395)
        ant_agg.Location = New Point(429, 389)
        bt_visAntRel.Location = New Point(468, 389)
        ' The x of 510 starts the preview panel at the right edge of a 511-wide form, so it sits
        ' outside the visible area until the preview is opened.
        p_ant_rel.Location = New Point(510, 9)
        bt_crearel.Location = New Point(335, 323)
    End Sub
#End Region

    ''' <summary>
    ''' Returns True only when the file pt_carpe.txt exists directly inside g_dp.DirCustom. The path
    ''' is joined with a literal backslash.
    ''' </summary>
    Public Function FileInCustom() As Boolean
        If File.Exists(g_dp.DirCustom & "\" & "pt_carpe.txt") Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Loads the dialog from the shared flags, the reverse of AggBooleaneRel, and is meant to be
    ''' called before the form is shown. All boxes are cleared first and then the flagged ones are
    ''' checked. A box that was checked and stays checked therefore raises CheckedChanged twice, and
    ''' the preview button ends up red after any such reload.
    ''' </summary>
    Public Sub AssegnaValori()
        cb_1.Checked = False
        cb_2.Checked = False
        cb_3.Checked = False
        cb_3_1.Checked = False
        cb_3_2.Checked = False
        cb_4.Checked = False
        cb_5.Checked = False
        cb_6.Checked = False
        cb_7.Checked = False
        cb_8.Checked = False
        cb_9.Checked = False
        cb_10.Checked = False
        cb_11.Checked = False
        cb_12.Checked = False
        cb_13.Checked = False
        cb_14.Checked = False
        cb_15.Checked = False
        cb_16.Checked = False
        cb_17.Checked = False
        cb_17_1.Checked = False
        cb_18.Checked = False
        cb_19.Checked = False
        cb_20.Checked = False
        cb_21.Checked = False
        cb_22.Checked = False
        cb_22_1.Checked = False
        cb_22_2.Checked = False
        cb_22_d.Checked = False
        cb_23.Checked = False
        cb_24.Checked = False
        cb_25.Checked = False

        ' Each flag only ever sets a box to True here. The False case is already covered by the
        ' clearing pass above, so a box left checked from an earlier use cannot survive.
        If rel_cb_1 Then
            cb_1.Checked = True
        End If
        If rel_cb_2 Then
            cb_2.Checked = True
        End If
        If rel_cb_3 Then
            cb_3.Checked = True
        End If
        If rel_cb_3_1 Then
            cb_3_1.Checked = True
        End If
        If rel_cb_3_2 Then
            cb_3_2.Checked = True
        End If
        If rel_cb_4 Then
            cb_4.Checked = True
        End If
        If rel_cb_5 Then
            cb_5.Checked = True
        End If
        If rel_cb_6 Then
            cb_6.Checked = True
        End If
        If rel_cb_7 Then
            cb_7.Checked = True
        End If
        If rel_cb_8 Then
            cb_8.Checked = True
        End If
        If rel_cb_9 Then
            cb_9.Checked = True
        End If
        If rel_cb_10 Then
            cb_10.Checked = True
        End If
        If rel_cb_11 Then
            cb_11.Checked = True
        End If
        If rel_cb_12 Then
            cb_12.Checked = True
        End If
        If rel_cb_13 Then
            cb_13.Checked = True
        End If
        If rel_cb_14 Then
            cb_14.Checked = True
        End If
        If rel_cb_15 Then
            cb_15.Checked = True
        End If
        If rel_cb_16 Then
            cb_16.Checked = True
        End If
        If rel_cb_17 Then
            cb_17.Checked = True
        End If
        If rel_cb_17_1 Then
            cb_17_1.Checked = True
        End If
        If rel_cb_18 Then
            cb_18.Checked = True
        End If
        If rel_cb_19 Then
            cb_19.Checked = True
        End If
        If rel_cb_20 Then
            cb_20.Checked = True
        End If
        If rel_cb_21 Then
            cb_21.Checked = True
        End If
        If rel_cb_22 Then
            cb_22.Checked = True
        End If
        If rel_cb_22_1 Then
            cb_22_1.Checked = True
        End If
        If rel_cb_22_2 Then
            cb_22_2.Checked = True
        End If
        If rel_cb_22_d Then
            cb_22_d.Checked = True
        End If
        If rel_cb_23 Then
            cb_23.Checked = True
        End If
        If rel_cb_24 Then
            cb_24.Checked = True
        End If
        If rel_cb_25 Then
            cb_25.Checked = True
        End If

    End Sub

#Region "Funzione che serve a scalare le dimensioni"
    ''' <summary>
    ''' InitializeComponent must run first because the scaling call and the language setup both
    ''' touch controls that it creates.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        MideVan.WGui.ScalaFontDpi(Me, 96)
        ' Passing False means that in Italian, or in any language code other than en or fr, the
        ' texts set by InitializeComponent are kept as they are.
        AggiornaLingua(False)
    End Sub
#End Region

#Region "Aggiorna Lingua"
    ''' <summary>
    ''' Chooses a text set from g_dp.CodiceLingua using a case-insensitive compare, so "EN" and "en"
    ''' both pick English. The Italian texts are applied only when forza is True; otherwise any
    ''' unknown code leaves the current texts unchanged.
    ''' </summary>
    Public Sub AggiornaLingua(ByVal forza As Boolean)
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            AggiornaLinguaEn()
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            AggiornaLinguaFr()
        Else : If forza Then
                ' Only an explicit forced refresh rewrites the texts in Italian, for example when
                ' switching back after English or French was shown.
                AggiornaLinguaIt()
            End If
        End If
    End Sub
#End Region

#Region "AggiornaLinguaIt"
    ''' <summary>
    ''' Italian texts for every button, label, tooltip and section box. Several box captions end in
    ''' "(" or ")" because neighbouring boxes sit side by side and read as one line, for example
    ''' cb_17 followed by cb_17_1 and cb_22 through cb_22_d.
    ''' </summary>
    Private Sub AggiornaLinguaIt()
        Button3.Text = "completa   "
        Button4.Text = "ridotta      "
        Button2.Text = "deseleziona Tutto"
        Button1.Text = "seleziona Tutto"
        Label1.Text = "ELENCO CAPITOLI E PARAGRAFI :"
        ' The doubled quotes inside the literal produce a quoted button name in the displayed
        ' sentence.
        Label2.Text = "Selezionare i Capitoli ed i Paragrafi che si desidera inserire in relazione,premere" & " ""Crea Relazione"" e selezionare il formato di compilazione."
        bt_crearel.Text = "    Crea Relazione"
        ToolTip1.SetToolTip(bt_crearel, "Crea relazione")
        cb_1.Text = "Copertina"
        cb_4.Text = "Elementi strutturali"
        cb_2.Text = "Intestazione"
        cb_3.Text = "Disegno (pianta/        prospetto/        sezione)"
        cb_5.Text = "Muro e fondazione"
        cb_6.Text = "Sezioni"
        cb_7.Text = "Pali"
        cb_8.Text = "Dente"
        cb_9.Text = "Tiranti"
        cb_10.Text = "Mensole"
        cb_11.Text = "Terreno"
        cb_16.Text = "sulla Struttura"
        cb_15.Text = "sul Terreno"
        cb_14.Text = "Carichi"
        cb_17.Text = "Normativa e Materiali("
        cb_19.Text = "tabella Ferri"
        cb_18.Text = "Armatura"
        cb_22.Text = "Strutturali ("
        cb_21.Text = "Geotecniche"
        cb_20.Text = "Verifiche"
        ToolTip1.SetToolTip(bt_visAntRel, "Apri/Chiudi anteprima relazione")
        ToolTip1.SetToolTip(ant_agg, "Aggiorna anteprima relazione")
        ant_lb.Text = "(aggiorna anteprima relazione          )"
        ' The padding spaces in the captions of ant_lb and the buttons leave room for images or
        ' controls placed over the text.
        Label3.Text = "Anteprima Relazione: nella schermata sottostante viene presentata una versione .html della relazione di calcolo del programma IS Muri." & "Scegliere sulla sinistra gli argomenti che si vuole vedere in relazione o no e premere il tasto per aggiornare l'Anteprima di Relazione; una volta ottenuta la versione desiderata premere ""Crea Relazione"" per generarla in diversi formati (.html, .doc, .docx, .txt, ecc..)."
        lb_aspetta.Text = "anteprima in compilazione..."
        cb_24.Text = "Deformate"
        cb_22_d.Text = "Grafici )"
        cb_17_1.Text = "tab.)"
        cb_23.Text = "Casi si Carico"
        cb_22_1.Text = "Forze / Pressioni"
        cb_13.Text = "Strati"
        cb_12.Text = "Profili"
        cb_22_2.Text = "Tensioni"
        cb_25.Text = "Computo"
        Me.Text = "Relazione Personalizzata"
    End Sub
#End Region

#Region "AggiornaLinguaEn"
    ''' <summary>
    ''' English counterpart of AggiornaLinguaIt. It sets the same controls, so switching language
    ''' rewrites every caption that the Italian set touches.
    ''' </summary>
    Private Sub AggiornaLinguaEn()
        Button3.Text = "full   "
        Button4.Text = "concise      "
        Button2.Text = "select None"
        Button1.Text = "select All"
        Label1.Text = "LIST OF CHAPTERS AND SECTIONS :"
        Label2.Text = "Select the chapters and paragraphs that you want to include in the report, press" & """Create Report"" and select the file format."
        bt_crearel.Text = "    Create Report"
        ToolTip1.SetToolTip(bt_crearel, "Create Report")
        cb_1.Text = "Front Cover"
        cb_4.Text = "Structural elements"
        cb_2.Text = "Heading"
        cb_3.Text = "Drawing (top v./          side view/        section)"
        cb_5.Text = "Muro e fondazione"
        cb_6.Text = "Sections"
        cb_7.Text = "Piles"
        cb_8.Text = "Key"
        cb_9.Text = "Tiebacks"
        cb_10.Text = "Corbels"
        cb_11.Text = "Soil"
        cb_16.Text = "on the Wall"
        cb_15.Text = "on the Soil"
        cb_14.Text = "Loads"
        cb_17.Text = "Standard and Materials("
        cb_19.Text = "Rebar list"
        cb_18.Text = "Reinforcements"
        cb_22.Text = "Structural ("
        cb_21.Text = "Geotechnical"
        cb_20.Text = "Checks"
        ToolTip1.SetToolTip(bt_visAntRel, "Open/Close report preview")
        ToolTip1.SetToolTip(ant_agg, "Update report preview")
        ant_lb.Text = "(update report preview          )"
        Label3.Text = "Report preview: below You can see an .html version of the technical report of IS Muri." & "Choose the topics that you want to include in the report from the listo on the left, and press the button to update the Preview; once obtained the report with custom content You can press ""Create Report"" to save it in different file formats (.html, .doc, .docx, .txt, ecc..)."
        lb_aspetta.Text = "generating preview..."
        cb_24.Text = "Deformations"
        cb_22_d.Text = "Graphs )"
        cb_17_1.Text = "tab.)"
        cb_23.Text = "Load Cases"
        cb_22_1.Text = "Forces / Pressures"
        cb_13.Text = "Layers"
        cb_12.Text = "Profiles"
        cb_22_2.Text = "Stress"
        cb_25.Text = "Bill of quantities"
        Me.Text = "Custom Report"
    End Sub
#End Region

#Region "AggiornaLinguaFr"
    ''' <summary>
    ''' French counterpart of AggiornaLinguaIt. It covers the same set of controls as the other two
    ''' language methods.
    ''' </summary>
    Private Sub AggiornaLinguaFr()
        Button3.Text = "total   "
        Button4.Text = "abrégé      "
        Button2.Text = "Ne rien sélectionner"
        Button1.Text = "tout sélectionne"
        Label1.Text = "LISTE DES CHAPITRES ET SECTIONS :"
        Label2.Text = "Sélectionnez les chapitres et les paragraphes que vous souhaitez inclure dans la note de calcul, appuyez sur" & """Créer Note"" et sélectionnez le format de fichier."
        bt_crearel.Text = "    Créer Note"
        ToolTip1.SetToolTip(bt_crearel, "Créer Note")
        cb_1.Text = "Couverture"
        cb_4.Text = "Éléments structurels"
        cb_2.Text = "Titre"
        cb_3.Text = "Dessin  (plan/          élévation/        section)"
        cb_5.Text = "Voile et semelle"
        cb_6.Text = "Sections"
        cb_7.Text = "Pieux"
        cb_8.Text = "Bêche"
        cb_9.Text = "Tirants"
        cb_10.Text = "Dalles"
        cb_11.Text = "Sol"
        cb_16.Text = "sur le Mur"
        cb_15.Text = "rur le Sol"
        cb_14.Text = "Charges"
        cb_17.Text = "Norme et Matériaux("
        cb_19.Text = "Liste des barres"
        cb_18.Text = "Armatures"
        cb_22.Text = "Structural ("
        cb_21.Text = "Géotechnique"
        cb_20.Text = "Validations"
        ToolTip1.SetToolTip(bt_visAntRel, "Ouvrir/Fermer aperçu de la note")
        ToolTip1.SetToolTip(ant_agg, "Mettre à jour l'aperçu de la note")
        ant_lb.Text = "(mettre à jour l'aperçu de la note          )"
        Label3.Text = "Aperçu de la note: ci-dessous Vous pouvez voir une version .html de la note de calcul de IS Muri." & "Choisissez les sujets que vous souhaitez inclure dans la note dans la liste de gauche, puis appuyez sur le bouton pour mettre à jour l'aperçu; Une fois le rapport obtenu avec un contenu personnalisé, vous pouvez appuyer sur ""Créer la note"" pour l'enregistrer dans différents formats de fichier (.html, .doc, .docx, .txt, etc..)."
        lb_aspetta.Text = "générer un aperçu..."
        cb_24.Text = "Déformations"
        cb_22_d.Text = "Graphiques )"
        cb_17_1.Text = "tab.)"
        cb_23.Text = "Cas de charges"
        cb_22_1.Text = "Efforts / Pressions"
        cb_13.Text = "Couches"
        cb_12.Text = "Profiles"
        cb_22_2.Text = "Contraints"
        cb_25.Text = "Calcul métrique estimatif"
        Me.Text = "Note personnalisé"
    End Sub
#End Region

    ''' <summary>
    ''' Enables or disables child boxes based on their parent: cb_1 governs cb_2 and cb_3, cb_4
    ''' governs cb_5 to cb_10, cb_11 governs cb_12 and cb_13, cb_14 governs cb_15 and cb_16, cb_18
    ''' governs cb_19, and cb_20 governs cb_21 and cb_22 to cb_22_d. Only Enabled changes here; a
    ''' disabled child keeps its Checked state, and AggBooleaneRel still copies it into the flags.
    ''' </summary>
    Public Sub AggiornaCheck()

        If cb_1.Checked Then
            cb_2.Enabled = True
            cb_3.Enabled = True
        Else : cb_2.Enabled = False
            cb_3.Enabled = False
        End If

        If cb_4.Checked Then
            cb_5.Enabled = True
            cb_6.Enabled = True
            cb_7.Enabled = True
            cb_8.Enabled = True
            cb_9.Enabled = True
            cb_10.Enabled = True
        Else : cb_5.Enabled = False
            cb_6.Enabled = False
            cb_7.Enabled = False
            cb_8.Enabled = False
            cb_9.Enabled = False
            cb_10.Enabled = False
        End If

        If cb_11.Checked Then
            cb_12.Enabled = True
            cb_13.Enabled = True
        Else : cb_12.Enabled = False
            cb_13.Enabled = False
        End If

        If cb_14.Checked Then
            cb_15.Enabled = True
            cb_16.Enabled = True
        Else : cb_15.Enabled = False
            cb_16.Enabled = False
        End If

        ' cb_18 has a single child; when it is cleared, cb_19 is greyed out but keeps whatever
        ' check it had.
        If cb_18.Checked Then
            cb_19.Enabled = True
        Else : cb_19.Enabled = False
        End If

        ' The cb_20 group is the largest, covering five children including the three sub-boxes of
        ' cb_22.
        If cb_20.Checked Then
            cb_21.Enabled = True
            cb_22.Enabled = True
            cb_22_1.Enabled = True
            cb_22_2.Enabled = True
            cb_22_d.Enabled = True

        Else : cb_21.Enabled = False
            cb_22.Enabled = False
            cb_22_1.Enabled = False
            cb_22_2.Enabled = False
            cb_22_d.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Marks the preview as stale by painting the refresh button red. The pale green set in
    ''' ant_agg_Click and Button3_Click means the preview is current.
    ''' </summary>
    Public Sub AggiornaAntRel()
        ant_agg.BackColor = Color.Red
    End Sub

    ''' <summary>
    ''' The parent boxes recompute the enabled state of their children and then mark the preview
    ''' stale. The other boxes only mark it stale.
    ''' </summary>
    Private Sub cb_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_1.CheckedChanged
        AggiornaCheck()
        AggiornaAntRel()
    End Sub

    Private Sub cb_4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_4.CheckedChanged
        AggiornaCheck()
        AggiornaAntRel()
    End Sub

    Private Sub cb_11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_11.CheckedChanged
        AggiornaCheck()
        AggiornaAntRel()
    End Sub

    Private Sub cb_14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_14.CheckedChanged
        AggiornaCheck()
        AggiornaAntRel()
    End Sub

    Private Sub cb_17_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_17.CheckedChanged
        AggiornaCheck()
        AggiornaAntRel()
    End Sub

    Private Sub cb_18_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_18.CheckedChanged
        AggiornaCheck()
        AggiornaAntRel()
    End Sub

    Private Sub cb_20_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_20.CheckedChanged
        AggiornaCheck()
        AggiornaAntRel()
    End Sub

    ''' <summary>
    ''' Toggles the preview panel. Opening it enlarges the form, hides p_omnia, moves the controls
    ''' into the wide layout and builds the preview straight away. Closing it restores exactly the
    ''' positions set in OpzRelazione_Load.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_visAntRel.Click
        ant_rel = Not (ant_rel)
        ' Reset to pale green, ARGB (255, 232, 255, 232), which is opaque and light green. It is
        ' set on both open and close, so reopening starts without the stale mark.
        ant_agg.BackColor = Color.FromArgb(255, 232, 255, 232)
        If ant_rel Then
            Me.Size = New Size(1000, 616)
            p_omnia.Visible = False
            bt_visAntRel.Image = WinCtr.AntRel_NO()
            ant_lb.Visible = True
            ant_agg.Visible = True
            bt_crearel.Location = New Point(146, 433)
            ant_lb.Location = New Point(5, 483)
            ant_agg.Location = New Point(154, 477)
            bt_visAntRel.Location = New Point(193, 477)
            p_ant_rel.Location = New Point(224, 104)
            lb_aspetta.Visible = True
            ' Forces a repaint so that the "please wait" label shows before CreaRelWeb runs on the
            ' UI thread and blocks further painting until it returns.
            Me.Refresh()
            CreaRelWeb()
            lb_aspetta.Visible = False

            ' The enlarged form can be resized by the user; the closed branch returns it to a
            ' fixed dialog border.
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable

        Else
            Me.Size = New Size(511, 478)
            p_omnia.Visible = True
            bt_visAntRel.Image = WinCtr.AntRel_SI()
            ant_lb.Visible = False
            ant_agg.Visible = False
            bt_crearel.Location = New Point(335, 323)
            ant_lb.Location = New Point(280, 395)
            ant_agg.Location = New Point(429, 389)
            bt_visAntRel.Location = New Point(468, 389)
            p_ant_rel.Location = New Point(510, 9)
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
        End If
    End Sub

    Private Sub cb_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_2.CheckedChanged
        AggiornaAntRel()
    End Sub

    ''' <summary>
    ''' cb_3_1 and cb_3_2 follow cb_3 directly here rather than through AggiornaCheck, so their
    ''' Enabled state tracks whether cb_3 is checked.
    ''' </summary>
    Private Sub cb_3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_3.CheckedChanged
        AggiornaAntRel()
        cb_3_1.Enabled = cb_3.Checked
        cb_3_2.Enabled = cb_3.Checked
    End Sub

    Private Sub cb_5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_5.CheckedChanged
        AggiornaAntRel()
    End Sub

    Private Sub cb_6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_6.CheckedChanged
        AggiornaAntRel()
    End Sub

    Private Sub cb_7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_7.CheckedChanged
        AggiornaAntRel()
    End Sub

    Private Sub cb_8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_8.CheckedChanged
        AggiornaAntRel()
    End Sub

    Private Sub cb_9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_9.CheckedChanged
        AggiornaAntRel()
    End Sub

    Private Sub cb_10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_10.CheckedChanged
        AggiornaAntRel()
    End Sub

    Private Sub cb_12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_12.CheckedChanged
        AggiornaAntRel()
    End Sub

    Private Sub cb_13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_13.CheckedChanged
        AggiornaAntRel()
    End Sub

    Private Sub cb_15_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_15.CheckedChanged
        AggiornaAntRel()
    End Sub

    Private Sub cb_16_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_16.CheckedChanged
        AggiornaAntRel()
    End Sub

    Private Sub cb_19_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_19.CheckedChanged
        AggiornaAntRel()
    End Sub

    Private Sub cb_21_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_21.CheckedChanged
        AggiornaAntRel()
    End Sub

    Private Sub cb_22_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_22.CheckedChanged
        AggiornaAntRel()
    End Sub

    ''' <summary>
    ''' Once a page has finished loading, navigation and drag-and-drop are turned off, so clicks or
    ''' dropped files cannot replace the preview. CreaRelWeb turns them back on before loading the
    ''' next report.
    ''' </summary>
    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        WebBrowser1.AllowNavigation = False
        WebBrowser1.AllowWebBrowserDrop = False
    End Sub

    ''' <summary>
    ''' Rebuilds the preview. The browser must accept navigation again before new content can be
    ''' loaded into it. The boxes are copied into the shared flags first, so that building the
    ''' report sees the current selection. The result of Relazione.CreaRelazione is then passed to
    ''' App.RelApriWebCtr together with WebBrowser1.
    ''' </summary>
    Public Sub CreaRelWeb()
        WebBrowser1.AllowNavigation = True
        WebBrowser1.AllowWebBrowserDrop = True
        AggBooleaneRel()
        Dim relaz As RelRelazione
        relaz = Relazione.CreaRelazione
        App.RelApriWebCtr(relaz, WebBrowser1)
    End Sub

    ''' <summary>
    ''' Manual refresh of the preview while it is open: clears the red stale mark and shows the wait
    ''' label during the blocking rebuild, as the open branch of Button3_Click does.
    ''' </summary>
    Private Sub ant_agg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ant_agg.Click
        ant_agg.BackColor = Color.FromArgb(255, 232, 255, 232)
        lb_aspetta.Visible = True
        Me.Refresh()
        CreaRelWeb()
        lb_aspetta.Visible = False
    End Sub

    ''' <summary>
    ''' Copies the 31 boxes into the matching shared rel_cb_* flags, clearing all flags first so
    ''' that unchecked boxes leave False. Enabled is ignored, so a checked but greyed-out child
    ''' still counts as selected.
    ''' </summary>
    Private Sub AggBooleaneRel()
        rel_cb_1 = False
        rel_cb_2 = False
        rel_cb_3 = False
        rel_cb_3_1 = False
        rel_cb_3_2 = False
        rel_cb_4 = False
        rel_cb_5 = False
        rel_cb_6 = False
        rel_cb_7 = False
        rel_cb_8 = False
        rel_cb_9 = False
        rel_cb_10 = False
        rel_cb_11 = False
        rel_cb_12 = False
        rel_cb_13 = False
        rel_cb_14 = False
        rel_cb_15 = False
        rel_cb_16 = False
        rel_cb_17 = False
        rel_cb_17_1 = False
        rel_cb_18 = False
        rel_cb_19 = False
        rel_cb_20 = False
        rel_cb_21 = False
        rel_cb_22 = False
        rel_cb_22_1 = False
        rel_cb_22_2 = False
        rel_cb_22_d = False
        rel_cb_23 = False
        rel_cb_24 = False
        rel_cb_25 = False

        If cb_1.Checked Then
            rel_cb_1 = True
        End If
        If cb_2.Checked Then
            rel_cb_2 = True
        End If
        If cb_3.Checked Then
            rel_cb_3 = True
        End If
        If cb_3_1.Checked Then
            rel_cb_3_1 = True
        End If
        If cb_3_2.Checked Then
            rel_cb_3_2 = True
        End If
        If cb_4.Checked Then
            rel_cb_4 = True
        End If
        If cb_5.Checked Then
            rel_cb_5 = True
        End If
        If cb_6.Checked Then
            rel_cb_6 = True
        End If
        If cb_7.Checked Then
            rel_cb_7 = True
        End If
        If cb_8.Checked Then
            rel_cb_8 = True
        End If
        If cb_9.Checked Then
            rel_cb_9 = True
        End If
        If cb_10.Checked Then
            rel_cb_10 = True
        End If
        If cb_11.Checked Then
            rel_cb_11 = True
        End If
        If cb_12.Checked Then
            rel_cb_12 = True
        End If
        If cb_13.Checked Then
            rel_cb_13 = True
        End If
        If cb_14.Checked Then
            rel_cb_14 = True
        End If
        If cb_15.Checked Then
            rel_cb_15 = True
        End If
        If cb_16.Checked Then
            rel_cb_16 = True
        End If
        If cb_17.Checked Then
            rel_cb_17 = True
        End If
        If cb_17_1.Checked Then
            rel_cb_17_1 = True
        End If
        If cb_18.Checked Then
            rel_cb_18 = True
        End If
        If cb_19.Checked Then
            rel_cb_19 = True
        End If
        If cb_20.Checked Then
            rel_cb_20 = True
        End If
        If cb_21.Checked Then
            rel_cb_21 = True
        End If
        If cb_22.Checked Then
            rel_cb_22 = True
        End If
        If cb_22_1.Checked Then
            rel_cb_22_1 = True
        End If
        If cb_22_2.Checked Then
            rel_cb_22_2 = True
        End If
        If cb_22_d.Checked Then
            rel_cb_22_d = True
        End If
        If cb_23.Checked Then
            rel_cb_23 = True
        End If
        If cb_24.Checked Then
            rel_cb_24 = True
        End If
        If cb_25.Checked Then
            rel_cb_25 = True
        End If
    End Sub

    ''' <summary>
    ''' Unlike most of the plain boxes, cb_23 and cb_25 also re-run AggiornaCheck. That method does
    ''' not read either box, so only the stale mark changes as a result.
    ''' </summary>
    Private Sub cb_23_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_23.CheckedChanged
        AggiornaCheck()
        AggiornaAntRel()
    End Sub

    Private Sub cb_24_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_24.CheckedChanged
        AggiornaAntRel()
    End Sub


    Private Sub cb_22_d_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_22_d.CheckedChanged
        AggiornaAntRel()
    End Sub

    Private Sub cb_3_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_3_1.CheckedChanged
        AggiornaAntRel()
    End Sub

    Private Sub cb_3_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_3_2.CheckedChanged
        AggiornaAntRel()
    End Sub

    Private Sub cb_17_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_17_1.CheckedChanged
        AggiornaAntRel()
    End Sub

    Private Sub cb_22_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_22_1.CheckedChanged
        AggiornaAntRel()
    End Sub

    Private Sub cb_22_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_22_2.CheckedChanged
        AggiornaAntRel()
    End Sub

    Private Sub cb_25_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_25.CheckedChanged
        AggiornaCheck()
        AggiornaAntRel()
    End Sub


End Class
