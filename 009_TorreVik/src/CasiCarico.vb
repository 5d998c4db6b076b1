''' <summary>
''' Edits the program-wide load-case tables through two grids. CtrGri_casi shows one row per case
''' with its type, description, weight multipliers and seismic settings. CtrGri_casoSel shows the
''' per-load amplification and seismic factors of the case selected in the upper grid. Grid edits go
''' straight into the global CAS1_ arrays from the text-changing events, and AggiornaGrigliaCasi and
''' AggiornaGrigliaCasoSel rebuild the grids from those arrays after adds, deletes, duplicates and
''' regenerations. The m_eventoff flag is raised around every programmatic refresh so the handlers
''' ignore the events it causes. The main form passed through FormPrincipale is called on closing
''' and on option changes, so it must be set before either can happen.
''' </summary>
Public Class CasiCarico

    ''' <summary>
    ''' Row index of the case whose loads were last shown in the lower grid. It is set on selection,
    ''' after adding and after duplicating, and reset to -1 after a delete.
    ''' </summary>
    Private m_pca As Integer 'posizione selezionata per finire il comando

    ''' <summary>
    ''' Main form reference, Nothing until FormPrincipale is assigned. FormClosing and both option
    ''' handlers call into it without a check, so it must be set before the form is closed or an
    ''' option is changed.
    ''' </summary>
    Private m_prc As Principale 'form principale per aggiornamenti

    ''' <summary>
    ''' Re-entrancy guard. While True, every event handler in the form returns at once, so grid
    ''' cells, combo selections and checkbox states set by code are not written back into the case
    ''' arrays and do not trigger nested refreshes. Code raises it before a programmatic update and
    ''' lowers it after.
    ''' </summary>
    Private m_eventoff As Boolean 'per evitare reingressi su testastring changing



    ''' <summary>
    ''' costruttore
    ''' </summary>
    Public Sub New()

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' Called right after InitializeComponent so it acts on the controls the designer has just
        ' created, before any text or grid layout is set below.
        MideVan.WGui.ScalaFontDpi(Me, 96)

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        m_eventoff = True

        ' The guard was raised just above, before this block. Setting the checkbox at the end of
        ' this block raises CheckedChanged, and without the guard that handler would regenerate
        ' the cases a second time and call m_prc, which is still Nothing inside the constructor.
        ' In automatic mode, the state applied here matches the checked branch of
        ' cb_opzCal_AutoCasi_form_CheckedChanged: defaults regenerated, both grids read-only,
        ' warning shown, and all four edit buttons hidden and disabled.
        If CAS1_auto = True Then
            ImpostaCasiDefault()
            CtrGri_casi.GriSolaLettura = True
            CtrGri_casoSel.GriSolaLettura = True

            lb_attenzione.Visible = True

            bt_dupl.Visible = False
            bt_agg.Visible = False
            bt_prop.Visible = False
            bt_elim.Visible = False

            bt_agg.Enabled = False
            bt_prop.Enabled = False
            bt_elim.Enabled = False
            bt_dupl.Enabled = False

            cb_opzCal_AutoCasi_form.Checked = True
        End If

        ' Filled after any regeneration above, so the grid and the primary-type combo show the
        ' cases and option actually in effect. Setting the combo's SelectedIndex inside
        ' AggiornaTipoCasoPrincipale is also covered by the guard, so it does not rebuild the
        ' cases again.
        AggiornaGrigliaCasi()
        AggiornaTipoCasoPrincipale()


        ' Handlers are re-enabled only after all programmatic setup is done. AggiornaLingua only
        ' changes captions and tooltips, so it can run after this point.
        m_eventoff = False
        ' Passing False means Italian captions are not reapplied, so for any language code other
        ' than "en" or "fr" the controls keep the texts they already have from the designer.
        AggiornaLingua(False)
    End Sub


    ''' <summary>
    ''' Main form this dialog reports back to. It is stored without validation and is used on close,
    ''' when the automatic option changes and when the primary load type changes.
    ''' </summary>
    Public Property FormPrincipale() As Principale
        Get
            FormPrincipale = m_prc
        End Get
        Set(ByVal value As Principale)
            m_prc = value
        End Set
    End Property

    ''' <summary>
    ''' Matches the language code case-insensitively, because String.Compare is called with
    ''' ignoreCase True, so "EN" and "en" both select English. Any code other than English or French
    ''' falls to Italian only when forza is True; otherwise nothing is changed.
    ''' </summary>
    Public Sub AggiornaLingua(ByVal forza As Boolean)
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            AggiornaLinguaEn()
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            AggiornaLinguaFr()
        ElseIf forza = True Then
            AggiornaLinguaIt()
        End If
    End Sub


    ''' <summary>
    ''' Sets the same controls and tooltips as the English and French versions, so switching
    ''' language with forza True replaces every caption these methods manage.
    ''' </summary>
    Private Sub AggiornaLinguaIt()
        btn_casi_annulla.Text = "      Annulla" 'LANG tasto
        btn_casi_conf.Text = "      Conferma" 'LANG tasto
        gb_casiImp.Text = "Casi di Carico " 'LANG titolo

        bt_prop.Text = "   Proponi" 'LANG tasto
        ToolTip1.SetToolTip(bt_prop, "Proponi casi di carico ""tipici"" (sostituendo i casi presenti)") 'LANG tooltip    
        bt_dupl.Text = "     Duplica" 'LANG tasto
        ToolTip1.SetToolTip(bt_dupl, "Duplica il caso di carico selezionato e lo moltiplica per il coeff. scritto") 'LANG tooltip    

        bt_agg.Text = "    Aggiungi" 'LANG tasto
        ToolTip1.SetToolTip(bt_agg, "Crea nuovo caso di carico") 'LANG tooltip        
        bt_elim.Text = "     Elimina" 'LANG tasto
        ToolTip1.SetToolTip(bt_elim, "Elimina il caso selezionato (se non selezionato elimina l'ultimo).") 'LANG tooltip    

        lb_attenzione.Text = "ATTENZIONE i casi di carico sono in SOLA LETTURA perchè sono creati e gestiti in automatico" & vbCrLf & "in base all'approccio scelto. Per poterli personalizzare occorre disabiltare l'apposita opzione." & vbCrLf 'LANG label

        ' gruppo dati per singolo caso
        '------------------------------------
        GroupBox1.Text = "Valori per singolo caso di carico" 'LANG titolo
        ' Resets the highlighted-case label to its "no case" text. AggiornaGrigliaCasoSel rewrites
        ' it the next time a case is selected.
        lb_caso.Text = "nessuno"
        Label1.Text = "caso evidenziato :"

        ' pannello opzioni
        GroupBox2.Text = "  Opzioni"
        ' The option text is split over two lines with vbCrLf, so the checkbox must be tall enough
        ' to show both lines.
        cb_opzCal_AutoCasi_form.Text = "propone sempre in automatico " & vbCrLf & "i casi di carico necessari"
        Button56.Text = "?"
        ' The label text is split over two lines with vbCrLf, like the other multi-line captions
        ' in these methods.
        Label160.Text = "Considera come carico principale variabile" & vbCrLf & "(per coeff. psi [NTC 18 2.5.3 ]) :" 'LANG label
        Label97.Text = "casi di tipo :" 'LANG label

        ' generale
        Me.Text = "Casi di Carico" 'LANG titolo Maschera
    End Sub

    ''' <summary>
    ''' English captions and tooltips for the same controls set by AggiornaLinguaIt.
    ''' </summary>
    Private Sub AggiornaLinguaEn()
        btn_casi_annulla.Text = "      Cancel" 'LANG tasto
        btn_casi_conf.Text = "      OK" 'LANG tasto
        gb_casiImp.Text = "Load Cases " 'LANG titolo

        bt_prop.Text = "   Wizard" 'LANG tasto
        ToolTip1.SetToolTip(bt_prop, "Propose the ""standard"" load cases (replacing the current ones)") 'LANG tooltip    
        bt_dupl.Text = "     Clone" 'LANG tasto
        ToolTip1.SetToolTip(bt_dupl, "Clone the current load case, multiplying the loads by the given factor") 'LANG tooltip    

        bt_agg.Text = "    Add" 'LANG tasto
        ToolTip1.SetToolTip(bt_agg, "Create a new load case") 'LANG tooltip        
        bt_elim.Text = "     Delete" 'LANG tasto
        ToolTip1.SetToolTip(bt_elim, "Delete the current load case (or the last one if none is selected).") 'LANG tooltip    

        ' The warning text spans two lines joined by vbCrLf and ends with an extra line break, as
        ' do the Italian and French versions.
        lb_attenzione.Text = "WARNING the load cases are READ ONLY because they are created and handled automatically" & vbCrLf & "following the current design approach. To customize them,turn off the appropriate option." & vbCrLf 'LANG label

        ' gruppo dati per singolo caso
        '------------------------------------
        GroupBox1.Text = "Values for the current load case" 'LANG titolo
        lb_caso.Text = "none"
        Label1.Text = "current load case :"

        ' pannello opzioni
        GroupBox2.Text = "  Options"
        cb_opzCal_AutoCasi_form.Text = "automatically generate " & vbCrLf & "the load cases needed"
        Button56.Text = "?"
        Label160.Text = "The leading variable action type" & vbCrLf & "(for psi factors) :" 'LANG label
        Label97.Text = "case type :" 'LANG label

        ' generale
        Me.Text = "Load Cases" 'LANG titolo Maschera
    End Sub

    ''' <summary>
    ''' French captions and tooltips for the same controls set by AggiornaLinguaIt.
    ''' </summary>
    Private Sub AggiornaLinguaFr()
        btn_casi_annulla.Text = "      Annuler" 'LANG tasto
        btn_casi_conf.Text = "      OK" 'LANG tasto
        gb_casiImp.Text = "Cas de charge " 'LANG titolo

        bt_prop.Text = "   Assistant" 'LANG tasto
        ToolTip1.SetToolTip(bt_prop, "Proposer les cas de charge ""usuels"" (remplaçant les cas actuels)") 'LANG tooltip    
        bt_dupl.Text = "     Clone" 'LANG tasto
        ToolTip1.SetToolTip(bt_dupl, "Cloner le cas de charge actuel, en multipliant les charges par le facteur donné") 'LANG tooltip    

        bt_agg.Text = "    Add" 'LANG tasto
        ToolTip1.SetToolTip(bt_agg, "Créer un nouveau cas de charge") 'LANG tooltip        
        bt_elim.Text = "     Effacer" 'LANG tasto
        ToolTip1.SetToolTip(bt_elim, "Supprimer le cas de charge actuel (ou le dernier si aucun n'est sélectionné).") 'LANG tooltip    

        lb_attenzione.Text = "Les cas de charge sont en lecture seule, car ils sont créés et gérés automatiquement" & vbCrLf & "selon l'Approche de calcul actuel. Pour les personnaliser,désactivez l'option appropriée." & vbCrLf 'LANG label

        ' gruppo dati per singolo caso
        '------------------------------------
        GroupBox1.Text = "Valeurs pour le cas de charge actuel" 'LANG titolo
        lb_caso.Text = "aucun"
        Label1.Text = "cas de charge actuel :"

        ' pannello opzioni
        GroupBox2.Text = "  Options"
        cb_opzCal_AutoCasi_form.Text = "générer automatiquement " & vbCrLf & "les cas de charge nécessaires"
        Button56.Text = "?"
        Label160.Text = "L'action variable principale" & vbCrLf & "(coefficient de valeur de combinaison psi) :" 'LANG label
        Label97.Text = "type de cas :" 'LANG label

        ' generale
        Me.Text = "Cas de charge" 'LANG titolo Maschera
    End Sub

    ''' <summary>
    ''' aggiorna gli elementi e la griglia principale per permetter di entrare i casi di carico
    ''' </summary>
    Private Sub AggiornaGrigliaCasi()
        ' lettura casi
        Dim i, selriga As Integer


        ' The selected row is saved before the grid may be resized, so it can be restored at the
        ' end of the method.
        selriga = CtrGri_casi.GriSelRig

        ' aggiornamento griglia principale
        If CtrGri_casi.GriNumRig <> CAS1_num OrElse CtrGri_casi.GriNumCol <> 10 Then
            ' Resized only when the row or column count differs from CAS1_num by 10. After an add,
            ' duplicate or delete, CAS1_num changes and forces this. For example, 3 cases plus one
            ' added gives CAS1_num 4, so a 3x10 grid becomes 4x10.
            CtrGri_casi.GriImposta(CAS1_num, 10)
        End If

        ' Column titles and descriptions are chosen with the same three-way language test used in
        ' AggiornaLingua: English, French, and Italian for any other code.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            CtrGri_casi.GriTitoloColonne(0).Titolo = "Name" 'LANG colonne
            CtrGri_casi.GriTitoloColonne(0).Descrizione = "name of the load case" 'LANG colonne
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            CtrGri_casi.GriTitoloColonne(0).Titolo = "Nom" 'LANG colonne
            CtrGri_casi.GriTitoloColonne(0).Descrizione = "nom du cas de charge" 'LANG colonne
        Else
            CtrGri_casi.GriTitoloColonne(0).Titolo = "Nome" 'LANG colonne
            CtrGri_casi.GriTitoloColonne(0).Descrizione = "nome del caso di carico creato" 'LANG colonne
        End If

        CtrGri_casi.GriTitoloColonne(0).TipoDato = MideVan.CtrGriStringhe.TabTipoDato.Stringa
        CtrGri_casi.GriTitoloColonne(0).Larghezza = 75

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            CtrGri_casi.GriTitoloColonne(1).Titolo = "Type" 'LANG colonne
            CtrGri_casi.GriTitoloColonne(1).Descrizione = "type of load case (design situation)" 'LANG colonne
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            CtrGri_casi.GriTitoloColonne(1).Titolo = "Type" 'LANG colonne
            CtrGri_casi.GriTitoloColonne(1).Descrizione = "type du cas de charge" 'LANG colonne
        Else
            CtrGri_casi.GriTitoloColonne(1).Titolo = "Tipo" 'LANG colonne
            CtrGri_casi.GriTitoloColonne(1).Descrizione = "tipologia di caso di carico" 'LANG colonne
        End If

        ' Column 1 is a drop-down list. Its entries come from ArrayTipiCasi, and the cell stores
        ' the position in that list.
        CtrGri_casi.GriTitoloColonne(1).TipoDato = MideVan.CtrGriStringhe.TabTipoDato.Elenco
        ' The order of ArrayTipiCasi must match the enum-to-index mapping in the row loop below
        ' and the index-to-enum mapping in CtrGri_casi_ISGriTextChanging. If entries are reordered
        ' in only one place, cases show or save the wrong type.
        CtrGri_casi.GriTitoloColonne(1).TipoDatoElenco = ArrayTipiCasi()
        CtrGri_casi.GriTitoloColonne(1).Larghezza = 60
        ' Each coefficient column gets its own background colour. The soil columns (4 and 6) share
        ' orange, and the water columns (5 and 7) share light cyan.
        CtrGri_casi.GriTitoloColonne(1).ColSfondo = Color.Yellow

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            CtrGri_casi.GriTitoloColonne(2).Titolo = "description" 'LANG colonne
            CtrGri_casi.GriTitoloColonne(2).Descrizione = "description of the load case" 'LANG colonne
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            CtrGri_casi.GriTitoloColonne(2).Titolo = "description" 'LANG colonne
            CtrGri_casi.GriTitoloColonne(2).Descrizione = "description du cas de charge" 'LANG colonne
        Else
            CtrGri_casi.GriTitoloColonne(2).Titolo = "descrizione" 'LANG colonne
            CtrGri_casi.GriTitoloColonne(2).Descrizione = "descrizione del caso" 'LANG colonne
        End If

        CtrGri_casi.GriTitoloColonne(2).TipoDato = MideVan.CtrGriStringhe.TabTipoDato.Stringa
        CtrGri_casi.GriTitoloColonne(2).Larghezza = 155

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            CtrGri_casi.GriTitoloColonne(3).Titolo = "cfPp" 'LANG colonne
            CtrGri_casi.GriTitoloColonne(3).Descrizione = "- multiplier factor for wall's self weight" & vbCrLf & "- multiplier factor of the wall's self weight" 'LANG colonne
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            CtrGri_casi.GriTitoloColonne(3).Titolo = "cfPp" 'LANG colonne
            CtrGri_casi.GriTitoloColonne(3).Descrizione = "- facteur multiplicateur pour le poids propre du mur" & vbCrLf & "- facteur multiplicateur pour le poids propre du mur" 'LANG colonne
        Else
            CtrGri_casi.GriTitoloColonne(3).Titolo = "cfPp" 'LANG colonne
            CtrGri_casi.GriTitoloColonne(3).Descrizione = "- coeff. moltiplicatore peso proprio muro" & vbCrLf & "- coeff. moltiplicatore del peso proprio del muro" 'LANG colonne
        End If

        ' Columns 3 to 7 are all numeric cells with the same rounding and OrdineBase settings.
        ' Only their widths and colours differ.
        CtrGri_casi.GriTitoloColonne(3).TipoDato = MideVan.CtrGriStringhe.TabTipoDato.Numero
        CtrGri_casi.GriTitoloColonne(3).TipoDatoOpzioniNumero.Arrotondamento = MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.SfrondaDecimali
        CtrGri_casi.GriTitoloColonne(3).TipoDatoOpzioniNumero.OrdineBase = -2
        CtrGri_casi.GriTitoloColonne(3).Larghezza = 30
        CtrGri_casi.GriTitoloColonne(3).ColSfondo = Color.LightSalmon

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            CtrGri_casi.GriTitoloColonne(4).Titolo = "cfTerM" 'LANG colonne
            CtrGri_casi.GriTitoloColonne(4).Descrizione = "- multiplier factor for soil's self weight" & vbCrLf & "- for soil ""supported"" (by a wall's cantilever)" 'LANG colonne
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            CtrGri_casi.GriTitoloColonne(4).Titolo = "cfTerM" 'LANG colonne
            CtrGri_casi.GriTitoloColonne(4).Descrizione = "- facteur multiplicateur pour le poids propre du sol" & vbCrLf & "- pour le sol ""soutenu"" (par une console du mur)" 'LANG colonne
        Else
            CtrGri_casi.GriTitoloColonne(4).Titolo = "cfTerM" 'LANG colonne
            CtrGri_casi.GriTitoloColonne(4).Descrizione = "- coeff. moltiplicatore del peso proprio del terreno" & vbCrLf & "- per terreno ""portato"" (su una mensola del muro)" 'LANG colonne
        End If
        CtrGri_casi.GriTitoloColonne(4).TipoDato = MideVan.CtrGriStringhe.TabTipoDato.Numero
        CtrGri_casi.GriTitoloColonne(4).TipoDatoOpzioniNumero.Arrotondamento = MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.SfrondaDecimali
        CtrGri_casi.GriTitoloColonne(4).TipoDatoOpzioniNumero.OrdineBase = -2
        CtrGri_casi.GriTitoloColonne(4).Larghezza = 40
        CtrGri_casi.GriTitoloColonne(4).ColSfondo = Color.Orange

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            CtrGri_casi.GriTitoloColonne(5).Titolo = "cfFldM" 'LANG colonne
            CtrGri_casi.GriTitoloColonne(5).Descrizione = "- multiplier factor for water's self weight" & vbCrLf & "- for water ""supported"" (by a wall's cantilever)" 'LANG colonne
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            CtrGri_casi.GriTitoloColonne(5).Titolo = "cfFldM" 'LANG colonne
            CtrGri_casi.GriTitoloColonne(5).Descrizione = "- facteur multiplicateur pour le poids propre de l'eau" & vbCrLf & "- pour l'eau ""soutenu"" (par une console du mur)" 'LANG colonne
        Else
            CtrGri_casi.GriTitoloColonne(5).Titolo = "cfFldM" 'LANG colonne
            CtrGri_casi.GriTitoloColonne(5).Descrizione = "- coeff. moltiplicatore del peso proprio della falda" & vbCrLf & "- per falda ""portata"" (su una mensola del muro)" 'LANG colonne
        End If
        CtrGri_casi.GriTitoloColonne(5).TipoDato = MideVan.CtrGriStringhe.TabTipoDato.Numero
        CtrGri_casi.GriTitoloColonne(5).TipoDatoOpzioniNumero.Arrotondamento = MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.SfrondaDecimali
        CtrGri_casi.GriTitoloColonne(5).TipoDatoOpzioniNumero.OrdineBase = -2
        CtrGri_casi.GriTitoloColonne(5).Larghezza = 40
        CtrGri_casi.GriTitoloColonne(5).ColSfondo = Color.LightCyan

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            CtrGri_casi.GriTitoloColonne(6).Titolo = "cfTerC" 'LANG colonne
            CtrGri_casi.GriTitoloColonne(6).Descrizione = "- multiplier factor for soil's self weight" & vbCrLf & "- for soil in the ""backfill sliding wedge""" 'LANG colonne
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            CtrGri_casi.GriTitoloColonne(6).Titolo = "cfTerC" 'LANG colonne
            CtrGri_casi.GriTitoloColonne(6).Descrizione = "- facteur multiplicateur pour le poids propre du sol" & vbCrLf & "- pour le sol dans le ""prisme de rupture""" 'LANG colonne
        Else
            CtrGri_casi.GriTitoloColonne(6).Titolo = "cfTerC" 'LANG colonne
            CtrGri_casi.GriTitoloColonne(6).Descrizione = "- coeff. moltiplicatore del peso proprio del terreno" & vbCrLf & "- per terreno ""spingente"" o ""nel cuneo di spinta""" 'LANG colonne
        End If
        CtrGri_casi.GriTitoloColonne(6).TipoDato = MideVan.CtrGriStringhe.TabTipoDato.Numero
        CtrGri_casi.GriTitoloColonne(6).TipoDatoOpzioniNumero.Arrotondamento = MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.SfrondaDecimali
        CtrGri_casi.GriTitoloColonne(6).TipoDatoOpzioniNumero.OrdineBase = -2
        CtrGri_casi.GriTitoloColonne(6).Larghezza = 40
        CtrGri_casi.GriTitoloColonne(6).ColSfondo = Color.Orange

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            CtrGri_casi.GriTitoloColonne(7).Titolo = "cfFldC" 'LANG colonne
            CtrGri_casi.GriTitoloColonne(7).Descrizione = "- multiplier factor for water's self weight" & vbCrLf & "- for water in the ""backfill sliding wedge""" 'LANG colonne
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            CtrGri_casi.GriTitoloColonne(7).Titolo = "cfFldC" 'LANG colonne
            CtrGri_casi.GriTitoloColonne(7).Descrizione = "- facteur multiplicateur pour le poids propre de l'eau" & vbCrLf & "- pour l'eau dans le ""prisme de rupture""" 'LANG colonne
        Else
            CtrGri_casi.GriTitoloColonne(7).Titolo = "cfFldC" 'LANG colonne
            CtrGri_casi.GriTitoloColonne(7).Descrizione = "- coeff. moltiplicatore del peso proprio della falda" & vbCrLf & "- per falda ""spingente"" o ""nel cuneo di spinta""" 'LANG colonne
        End If
        CtrGri_casi.GriTitoloColonne(7).TipoDato = MideVan.CtrGriStringhe.TabTipoDato.Numero
        CtrGri_casi.GriTitoloColonne(7).TipoDatoOpzioniNumero.Arrotondamento = MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.SfrondaDecimali
        CtrGri_casi.GriTitoloColonne(7).TipoDatoOpzioniNumero.OrdineBase = -2
        CtrGri_casi.GriTitoloColonne(7).Larghezza = 40
        CtrGri_casi.GriTitoloColonne(7).ColSfondo = Color.LightCyan

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            CtrGri_casi.GriTitoloColonne(8).Titolo = "seism" 'LANG colonne
            CtrGri_casi.GriTitoloColonne(8).Descrizione = "- is the load case SEISMIC?" 'LANG colonne
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            CtrGri_casi.GriTitoloColonne(8).Titolo = "séisme" 'LANG colonne
            CtrGri_casi.GriTitoloColonne(8).Descrizione = "- le cas de charge est SISMIQUE?" 'LANG colonne
        Else
            CtrGri_casi.GriTitoloColonne(8).Titolo = "sisma" 'LANG colonne
            CtrGri_casi.GriTitoloColonne(8).Descrizione = "- il caso di carico è SISMICO?" 'LANG colonne
        End If

        ' Boolean column bound to CAS1_Ssm_SI. Edits to it are stored without any range check.
        CtrGri_casi.GriTitoloColonne(8).TipoDato = MideVan.CtrGriStringhe.TabTipoDato.Bool
        CtrGri_casi.GriTitoloColonne(8).Larghezza = 55
        CtrGri_casi.GriTitoloColonne(8).ColSfondo = Color.DarkSeaGreen

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            CtrGri_casi.GriTitoloColonne(9).Titolo = "up/down" 'LANG colonne
            CtrGri_casi.GriTitoloColonne(9).Descrizione = "- seism's vertical component's direction" 'LANG colonne
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            CtrGri_casi.GriTitoloColonne(9).Titolo = "haut/bas" 'LANG colonne
            CtrGri_casi.GriTitoloColonne(9).Descrizione = "- direction de la composante verticale du séisme" 'LANG colonne
        Else
            CtrGri_casi.GriTitoloColonne(9).Titolo = "su/giu" 'LANG colonne
            CtrGri_casi.GriTitoloColonne(9).Descrizione = "- direzione della componente verticale del sisma" 'LANG colonne
        End If

        ' Column 9 is a three-entry list whose position is stored directly in CAS1_Ssm_SI_sg. A
        ' stored value of 0, 1 or 2 therefore selects the first, second or third entry, and the
        ' entries must keep this order in every language.
        CtrGri_casi.GriTitoloColonne(9).TipoDato = MideVan.CtrGriStringhe.TabTipoDato.Elenco
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            CtrGri_casi.GriTitoloColonne(9).TipoDatoElenco = {"Up", "Down", "- - -"}
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            CtrGri_casi.GriTitoloColonne(9).TipoDatoElenco = {"En haut", "En bas", "- - -"}
        Else
            CtrGri_casi.GriTitoloColonne(9).TipoDatoElenco = {"Su", "Giu", "- - -"}
        End If

        CtrGri_casi.GriTitoloColonne(9).Larghezza = 55
        CtrGri_casi.GriTitoloColonne(9).ColSfondo = Color.DodgerBlue

        ' Row headers are 1-based: grid row 0 is titled "1", matching the "Caso n" numbering used
        ' when cases are added.
        For i = 0 To CAS1_num - 1
            CtrGri_casi.GriTitoloColLar = 20
            CtrGri_casi.GriTitoloRighe(i).Titolo = CStr(i + 1)
            CtrGri_casi.GriTitoloRighe(i).Descrizione = CStr(i + 1)
        Next


        ' Cells are copied one-to-one from the CAS1_ arrays at the same index, so grid row i
        ' always shows case i. Callers raise m_eventoff first, so any change events these writes
        ' raise are ignored by the edit handler.
        For i = 0 To CAS1_num - 1
            ' colonna 0 : nome
            CtrGri_casi.GriValoreStringa(i, 0) = CAS1_nome(i)

            ' colonna 1 : tipo
            Try
                ' Converts the stored case type into the list position of column 1. For example,
                ' tipo_cas.SLD becomes 7, and any type not listed, such as Non_Utiliz, becomes 8,
                ' the last entry.
                Select Case CAS1_tipo(i)
                    Case tipo_cas.SLU
                        CtrGri_casi.GriValoreIndice(i, 1) = 0
                    Case tipo_cas.SLU_GEO
                        CtrGri_casi.GriValoreIndice(i, 1) = 1
                    Case tipo_cas.SLU_EQU
                        CtrGri_casi.GriValoreIndice(i, 1) = 2
                    Case tipo_cas.Caratteristica
                        CtrGri_casi.GriValoreIndice(i, 1) = 3
                    Case tipo_cas.Frequente
                        CtrGri_casi.GriValoreIndice(i, 1) = 4
                    Case tipo_cas.Quasi_Perm
                        CtrGri_casi.GriValoreIndice(i, 1) = 5
                    Case tipo_cas.SLV
                        CtrGri_casi.GriValoreIndice(i, 1) = 6
                    Case tipo_cas.SLD
                        CtrGri_casi.GriValoreIndice(i, 1) = 7
                    Case Else
                        CtrGri_casi.GriValoreIndice(i, 1) = 8
                End Select

            Catch ex As Exception
                ' If reading or mapping the type throws, the cell falls back to a value taken from
                ' the first case's type instead of leaving the row unset.
                CtrGri_casi.GriValoreIndice(i, 1) = CAS1_tipo(0)
            End Try

            ' colonna 2 :descrizione
            CtrGri_casi.GriValoreStringa(i, 2) = CAS1_desc(i)

            ' colonna 3 : cM pp
            CtrGri_casi.GriValoreNumero(i, 3) = CAS1_cM_pp(i)

            ' colonna 4 : cM ter M
            CtrGri_casi.GriValoreNumero(i, 4) = CAS1_cM_terM(i)

            ' colonna 5 : cM fld M
            CtrGri_casi.GriValoreNumero(i, 5) = CAS1_cM_fldM(i)

            ' colonna 6 : cM ter C
            CtrGri_casi.GriValoreNumero(i, 6) = CAS1_cM_terC(i)

            ' colonna 7 : cM fld C
            CtrGri_casi.GriValoreNumero(i, 7) = CAS1_cM_fldC(i)

            ' colonna 8 : Ssm_SI
            CtrGri_casi.GriValoreBooleano(i, 8) = CAS1_Ssm_SI(i)

            ' colonna 9 : Ssm_SI_sg
            CtrGri_casi.GriValoreIndice(i, 9) = CAS1_Ssm_SI_sg(i)
        Next
        'selezione riga
        If selriga >= 0 AndAlso selriga < CtrGri_casi.GriNumRig Then
            ' The saved row is reactivated only if it still exists and the grid no longer has it
            ' selected. If it is out of range, for example row 4 of 5 was selected and the grid
            ' now has 4 rows, the grid is left with no selection.
            If selriga <> CtrGri_casi.GriSelRig Then
                CtrGri_casi.GriAttivaRiga(selriga)
            End If
        Else
            CtrGri_casi.GriAttivaNulla()
        End If



    End Sub

    ''' <summary>
    ''' Fills the lower grid with the load factors of case ind. Any negative index, as returned by
    ''' the grid when nothing is selected, clears the label and empties the grid.
    ''' </summary>
    Private Sub AggiornaGrigliaCasoSel(ByVal ind As Integer)
        ' lettura casi
        Dim i, c, j, k, tot As Integer
        'stampa il caso selezionato
        If ind >= 0 Then
            ' The label shows the case name, the enum name of its type in brackets, and its
            ' description.
            lb_caso.Text = CAS1_nome(ind) & " [ " & CAS1_tipo(ind).ToString & " ] " & CAS1_desc(ind)
        Else
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                lb_caso.Text = "None" 'LANG Parametro
            Else
                lb_caso.Text = "Nessuno" 'LANG Parametro
            End If
        End If
        ' With no case selected, the lower grid is set to zero rows and nothing more is built.
        If ind < 0 Then
            CtrGri_casoSel.GriNumRig = 0
            Exit Sub
        End If

        ' The row count is the sum of each enabled load group's count, plus one row for each
        ' enabled wall load 1 to 3. For example, 2 TN loads, 1 TP load and wall loads 1 and 3
        ' enabled give 2 + 1 + 2 = 5 rows.
        tot = 0
        If CAR1_Tnas_si Then tot = tot + CAR1_Tnas_num
        If CAR1_Tpun_si Then tot = tot + CAR1_Tpun_num
        If CAR1_Snas_si Then tot = tot + CAR1_Snas_num
        If CAR1_Spun_si Then tot = tot + CAR1_Spun_num
        If CAR1_Tst_si Then
            If CAR1_Tst_1_si Then tot = tot + 1
            If CAR1_Tst_2_si Then tot = tot + 1
            If CAR1_Tst_3_si Then tot = tot + 1
        End If
        CtrGri_casoSel.Enabled = True
        ' Four columns: load description, ordinary factor, seismic factor and an identifying tag.
        CtrGri_casoSel.GriImposta(tot, 4, False)

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            CtrGri_casoSel.GriTitoloColonne(0).Titolo = "Load" 'LANG colonne
            CtrGri_casoSel.GriTitoloColonne(0).Descrizione = "Type and name of the load to be amplified" 'LANG colonne
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            CtrGri_casoSel.GriTitoloColonne(0).Titolo = "Charge" 'LANG colonne
            CtrGri_casoSel.GriTitoloColonne(0).Descrizione = "Type et nom de la charge à amplifier" 'LANG colonne
        Else
            CtrGri_casoSel.GriTitoloColonne(0).Titolo = "Carico" 'LANG colonne
            CtrGri_casoSel.GriTitoloColonne(0).Descrizione = "Tipo e nome del carico che si va ad amplificare" 'LANG colonne
        End If

        CtrGri_casoSel.GriTitoloColonne(0).TipoDato = MideVan.CtrGriStringhe.TabTipoDato.Stringa
        CtrGri_casoSel.GriTitoloColonne(0).Larghezza = 235
        ' Columns 0 and 3 are read-only. Only the two factor columns can be edited.
        CtrGri_casoSel.GriTitoloColonne(0).SolaLettura = True

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            CtrGri_casoSel.GriTitoloColonne(1).Titolo = "fact." 'LANG colonne
            CtrGri_casoSel.GriTitoloColonne(1).Descrizione = "- load amplification factor" 'LANG colonne
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            CtrGri_casoSel.GriTitoloColonne(1).Titolo = "fact." 'LANG colonne
            CtrGri_casoSel.GriTitoloColonne(1).Descrizione = "- facteur d'amplification pour la charge" 'LANG colonne
        Else
            CtrGri_casoSel.GriTitoloColonne(1).Titolo = "coef." 'LANG colonne
            CtrGri_casoSel.GriTitoloColonne(1).Descrizione = "- coeff. moltiplicatore del carico" 'LANG colonne
        End If

        CtrGri_casoSel.GriTitoloColonne(1).TipoDato = MideVan.CtrGriStringhe.TabTipoDato.Numero
        CtrGri_casoSel.GriTitoloColonne(1).TipoDatoOpzioniNumero.Arrotondamento = MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.SfrondaDecimali
        CtrGri_casoSel.GriTitoloColonne(1).TipoDatoOpzioniNumero.OrdineBase = -2
        CtrGri_casoSel.GriTitoloColonne(1).Larghezza = 35
        CtrGri_casoSel.GriTitoloColonne(1).SolaLettura = False

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            CtrGri_casoSel.GriTitoloColonne(2).Titolo = "sei.fact." 'LANG colonne
            CtrGri_casoSel.GriTitoloColonne(2).Descrizione = "- partecipation coefficient (seism)" 'LANG colonne
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            CtrGri_casoSel.GriTitoloColonne(2).Titolo = "sei.fact." 'LANG colonne
            CtrGri_casoSel.GriTitoloColonne(2).Descrizione = "- coefficient de participation (séisme)" 'LANG colonne
        Else
            CtrGri_casoSel.GriTitoloColonne(2).Titolo = "coef.ssm." 'LANG colonne
            CtrGri_casoSel.GriTitoloColonne(2).Descrizione = "- coeff. di partecipazione del carico (sisma)" 'LANG colonne
        End If
        CtrGri_casoSel.GriTitoloColonne(2).TipoDato = MideVan.CtrGriStringhe.TabTipoDato.Numero
        CtrGri_casoSel.GriTitoloColonne(2).TipoDatoOpzioniNumero.Arrotondamento = MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.SfrondaDecimali
        CtrGri_casoSel.GriTitoloColonne(2).TipoDatoOpzioniNumero.OrdineBase = -2
        CtrGri_casoSel.GriTitoloColonne(2).Larghezza = 60
        CtrGri_casoSel.GriTitoloColonne(2).SolaLettura = False


        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            CtrGri_casoSel.GriTitoloColonne(3).Titolo = "ic" 'LANG colonne
            CtrGri_casoSel.GriTitoloColonne(3).Descrizione = "load index" 'LANG colonne
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            CtrGri_casoSel.GriTitoloColonne(3).Titolo = "ic" 'LANG colonne
            CtrGri_casoSel.GriTitoloColonne(3).Descrizione = "index du charge" 'LANG colonne
        Else
            CtrGri_casoSel.GriTitoloColonne(3).Titolo = "ic" 'LANG colonne
            CtrGri_casoSel.GriTitoloColonne(3).Descrizione = "indice del carico" 'LANG colonne
        End If
        ' Column 3 holds a tag of two letters followed by a 1-based load number, such as "TN2" or
        ' "MP1". CtrGri_casoSel_ISGriTextChanging parses this tag to decide which array an edit
        ' goes to, so the format must not change.
        CtrGri_casoSel.GriTitoloColonne(3).TipoDato = MideVan.CtrGriStringhe.TabTipoDato.Stringa
        CtrGri_casoSel.GriTitoloColonne(3).Larghezza = 35
        CtrGri_casoSel.GriTitoloColonne(3).SolaLettura = True

        ' j is the first row of the current group. Each group writes rows i + j and then advances
        ' j by its own count, so the groups are stacked in a fixed order: soil strip loads, soil
        ' point loads, wall loads 1 to 3, then structure loads.
        j = 0

        If CAR1_Tnas_si Then
            ' visualizzazione carichi trapezoidali nastriformi
            ' intestaziona colonna
            For i = 0 To CAR1_Tnas_num - 1
                CtrGri_casoSel.GriTitoloColLar = 20
                CtrGri_casoSel.GriTitoloRighe(i + j).Titolo = CStr(i + j + 1)
                CtrGri_casoSel.GriTitoloRighe(i + j).Descrizione = CStr(i + j + 1)

                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    CtrGri_casoSel.GriValoreStringa(i + j, 0) = "Lin.Dis.(soil) --- " & CStr(i + 1) & ") " & CAR1_Tnas_desc(i)
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    CtrGri_casoSel.GriValoreStringa(i + j, 0) = "Dis.Lin.(sol) --- " & CStr(i + 1) & ") " & CAR1_Tnas_desc(i)
                Else
                    CtrGri_casoSel.GriValoreStringa(i + j, 0) = "Car.Nas.(ter) --- " & CStr(i + 1) & ") " & CAR1_Tnas_desc(i)
                End If

                ' Ordinary and seismic factors are read for case ind and load i. Load i of a group
                ' therefore appears in grid row i + j.
                CtrGri_casoSel.GriValoreNumero(i + j, 1) = CAS1_C_ter_nas(ind, i)
                CtrGri_casoSel.GriValoreNumero(i + j, 2) = CAS1_C_ter_nas_sism(ind, i)
                CtrGri_casoSel.GriValoreStringa(i + j, 3) = "TN" & CStr(i + 1)

                ' Each load group gets its own row colour so groups can be told apart in the
                ' stacked list.
                CtrGri_casoSel.GriTitoloRighe(i + j).ColSfondoCelle = Color.FromArgb(255, 252, 133, 231)
                CtrGri_casoSel.GriTitoloRighe(i + j).UsaColoriCelle = True

            Next
            ' Moves the offset past the soil strip rows, so soil point loads start right after
            ' them.
            j = j + CAR1_Tnas_num
        End If

        ' With 2 strip loads before them, the first soil point load lands in row 2, is titled "3"
        ' and is tagged "TP1".
        If CAR1_Tpun_si Then
            ' visualizzazione carichi trapezoidali puntuali
            ' intestaziona colonna
            For i = 0 To CAR1_Tpun_num - 1
                CtrGri_casoSel.GriTitoloColLar = 20

                CtrGri_casoSel.GriTitoloRighe(i + j).Titolo = CStr(i + j + 1)
                CtrGri_casoSel.GriTitoloRighe(i + j).Descrizione = CStr(i + j + 1)
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    CtrGri_casoSel.GriValoreStringa(i + j, 0) = "Con.Loa.(soil) --- " & CStr(i + 1) & ") " & CAR1_Tpun_desc(i)
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    CtrGri_casoSel.GriValoreStringa(i + j, 0) = "Cha.Con.(soil) --- " & CStr(i + 1) & ") " & CAR1_Tpun_desc(i)
                Else
                    CtrGri_casoSel.GriValoreStringa(i + j, 0) = "Car.Pun.(ter) --- " & CStr(i + 1) & ") " & CAR1_Tpun_desc(i)
                End If

                CtrGri_casoSel.GriValoreNumero(i + j, 1) = CAS1_C_ter_pun(ind, i)
                CtrGri_casoSel.GriValoreNumero(i + j, 2) = CAS1_C_ter_pun_sism(ind, i)
                CtrGri_casoSel.GriValoreStringa(i + j, 3) = "TP" & CStr(i + 1)

                CtrGri_casoSel.GriTitoloRighe(i + j).ColSfondoCelle = Color.FromArgb(255, 240, 21, 240)
                CtrGri_casoSel.GriTitoloRighe(i + j).UsaColoriCelle = True

            Next
            j = j + CAR1_Tpun_num
        End If

        ' Wall loads are three fixed single rows, each gated by its own flag. j is advanced by one
        ' only when that row is written, so the following rows stay contiguous.
        If CAR1_Tst_si Then
            ' visualizzazione carichi trapezoidali struttura omogenea
            If CAR1_Tst_1_si Then
                ' intestaziona colonna
                CtrGri_casoSel.GriTitoloColLar = 20

                CtrGri_casoSel.GriTitoloRighe(j).Titolo = CStr(j + 1)
                CtrGri_casoSel.GriTitoloRighe(j).Descrizione = CStr(j + 1)

                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    CtrGri_casoSel.GriValoreStringa(j, 0) = "Con.Loa.(wall) --- 1) " & CAR1_Tst_desc
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    CtrGri_casoSel.GriValoreStringa(j, 0) = "Cha.Con.(mur) --- 1) " & CAR1_Tst_desc
                Else
                    CtrGri_casoSel.GriValoreStringa(j, 0) = "Car.Pun.(mur) --- 1) " & CAR1_Tst_desc
                End If
                ' Wall loads use one value per case, not a per-load table, so these arrays are
                ' indexed by ind alone.
                CtrGri_casoSel.GriValoreNumero(j, 1) = CAS1_C_str_T(ind)
                CtrGri_casoSel.GriValoreNumero(j, 2) = CAS1_C_str_T_sism(ind)
                CtrGri_casoSel.GriValoreStringa(j, 3) = "MP1"

                CtrGri_casoSel.GriTitoloRighe(j).ColSfondoCelle = Color.Violet
                CtrGri_casoSel.GriTitoloRighe(j).UsaColoriCelle = True
                j = j + 1
            End If

            If CAR1_Tst_2_si Then
                ' intestaziona colonna
                CtrGri_casoSel.GriTitoloColLar = 20

                CtrGri_casoSel.GriTitoloRighe(j).Titolo = CStr(j + 1)
                CtrGri_casoSel.GriTitoloRighe(j).Descrizione = CStr(j + 1)

                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    CtrGri_casoSel.GriValoreStringa(j, 0) = "Con.Loa.(wall) --- 2) " & CAR1_Tst_2_desc
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    CtrGri_casoSel.GriValoreStringa(j, 0) = "Cha.Con.(mur) --- 2) " & CAR1_Tst_2_desc
                Else
                    CtrGri_casoSel.GriValoreStringa(j, 0) = "Car.Pun.(mur) --- 2) " & CAR1_Tst_2_desc
                End If
                CtrGri_casoSel.GriValoreNumero(j, 1) = CAS1_C_str_2_T(ind)
                CtrGri_casoSel.GriValoreNumero(j, 2) = CAS1_C_str_2_T_sism(ind)
                CtrGri_casoSel.GriValoreStringa(j, 3) = "MP2"

                CtrGri_casoSel.GriTitoloRighe(j).ColSfondoCelle = Color.Violet
                CtrGri_casoSel.GriTitoloRighe(j).UsaColoriCelle = True
                j = j + 1
            End If

            If CAR1_Tst_3_si Then
                ' intestaziona colonna
                CtrGri_casoSel.GriTitoloColLar = 20

                CtrGri_casoSel.GriTitoloRighe(j).Titolo = CStr(j + 1)
                CtrGri_casoSel.GriTitoloRighe(j).Descrizione = CStr(j + 1)

                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    CtrGri_casoSel.GriValoreStringa(j, 0) = "Con.Loa.(wall) --- 3)" & CAR1_Tst_3_desc
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    CtrGri_casoSel.GriValoreStringa(j, 0) = "Cha.Con.(mur) --- 3)" & CAR1_Tst_3_desc
                Else
                    CtrGri_casoSel.GriValoreStringa(j, 0) = "Car.Pun.(mur) --- 3)" & CAR1_Tst_3_desc
                End If
                CtrGri_casoSel.GriValoreNumero(j, 1) = CAS1_C_str_3_T(ind)
                CtrGri_casoSel.GriValoreNumero(j, 2) = CAS1_C_str_3_T_sism(ind)
                CtrGri_casoSel.GriValoreStringa(j, 3) = "MP3"

                CtrGri_casoSel.GriTitoloRighe(j).ColSfondoCelle = Color.Violet
                CtrGri_casoSel.GriTitoloRighe(j).UsaColoriCelle = True
                j = j + 1
            End If
        End If
        If CAR1_Snas_si Then
            ' visualizzazione carichi nastriformi struttura
            For i = 0 To CAR1_Snas_num - 1
            Next
            j = j + CAR1_Snas_num
        End If

        ' Structure point loads are placed after all earlier rows, with tags "SP1", "SP2" and so
        ' on, numbered from 1 within their own group.
        If CAR1_Spun_si Then
            ' visualizzazione carichi puntuali struttura
            ' intestaziona colonna
            For i = 0 To CAR1_Spun_num - 1
                CtrGri_casoSel.GriTitoloColLar = 20

                CtrGri_casoSel.GriTitoloRighe(i + j).Titolo = CStr(i + j + 1)
                CtrGri_casoSel.GriTitoloRighe(i + j).Descrizione = CStr(i + j + 1)
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    CtrGri_casoSel.GriValoreStringa(i + j, 0) = "Con.Loa.(str) --- " & CStr(i + 1) & ") " & CAR1_Spun_desc(i)
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    CtrGri_casoSel.GriValoreStringa(i + j, 0) = "Cha.Con.(str) --- " & CStr(i + 1) & ") " & CAR1_Spun_desc(i)
                Else
                    CtrGri_casoSel.GriValoreStringa(i + j, 0) = "Car.Pun.(str) --- " & CStr(i + 1) & ") " & CAR1_Spun_desc(i)
                End If
                CtrGri_casoSel.GriValoreNumero(i + j, 1) = CAS1_C_str_pun(ind, i)
                CtrGri_casoSel.GriValoreNumero(i + j, 2) = CAS1_C_str_pun_sism(ind, i)
                CtrGri_casoSel.GriValoreStringa(i + j, 3) = "SP" & CStr(i + 1)

                CtrGri_casoSel.GriTitoloRighe(i + j).ColSfondoCelle = Color.FromArgb(255, 240, 21, 240)
                CtrGri_casoSel.GriTitoloRighe(i + j).UsaColoriCelle = True
            Next
            j = j + CAR1_Spun_num
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the primary variable-load combo in a fixed order. The SelectedIndex mapping below
    ''' and the reverse mapping in cmb_oCar_tipo_SelectedIndexChanged both depend on this order.
    ''' Items.Clear leaves the combo with no selection, so if CAR1_opzCar_tipo matches no case it
    ''' stays at -1.
    ''' </summary>
    Private Sub AggiornaTipoCasoPrincipale()
        cmb_oCar_tipo.Items.Clear()
        ' Items are added between BeginUpdate and EndUpdate so the list is redrawn once, not after
        ' each addition.
        cmb_oCar_tipo.BeginUpdate()
        cmb_oCar_tipo.Items.Add(lin_txt_(Tipo_CarP.tutti, g_dp.CodiceLingua))
        cmb_oCar_tipo.Items.Add(lin_txt_(Tipo_CarP.nessuno, g_dp.CodiceLingua))
        cmb_oCar_tipo.Items.Add(lin_txt_(Tipo_CarP.variabile, g_dp.CodiceLingua))
        cmb_oCar_tipo.Items.Add(lin_txt_(Tipo_CarP.variabile_Categoria_A, g_dp.CodiceLingua))
        cmb_oCar_tipo.Items.Add(lin_txt_(Tipo_CarP.variabile_Categoria_B, g_dp.CodiceLingua))
        cmb_oCar_tipo.Items.Add(lin_txt_(Tipo_CarP.variabile_Categoria_C, g_dp.CodiceLingua))
        cmb_oCar_tipo.Items.Add(lin_txt_(Tipo_CarP.variabile_Categoria_D, g_dp.CodiceLingua))
        cmb_oCar_tipo.Items.Add(lin_txt_(Tipo_CarP.variabile_Categoria_E, g_dp.CodiceLingua))
        cmb_oCar_tipo.Items.Add(lin_txt_(Tipo_CarP.variabile_Categoria_F, g_dp.CodiceLingua))
        cmb_oCar_tipo.Items.Add(lin_txt_(Tipo_CarP.variabile_Categoria_G, g_dp.CodiceLingua))
        cmb_oCar_tipo.Items.Add(lin_txt_(Tipo_CarP.variabile_Categoria_H, g_dp.CodiceLingua))
        cmb_oCar_tipo.Items.Add(lin_txt_(Tipo_CarP.variabile_Vento, g_dp.CodiceLingua))
        cmb_oCar_tipo.Items.Add(lin_txt_(Tipo_CarP.variabile_Neve_min_1000m, g_dp.CodiceLingua))
        cmb_oCar_tipo.Items.Add(lin_txt_(Tipo_CarP.variabile_Neve_mag_1000m, g_dp.CodiceLingua))
        cmb_oCar_tipo.Items.Add(lin_txt_(Tipo_CarP.variabile_Variazioni_Termiche, g_dp.CodiceLingua))
        cmb_oCar_tipo.Items.Add(lin_txt_(Tipo_CarP.variabili_da_traffico_tandem, g_dp.CodiceLingua))
        cmb_oCar_tipo.Items.Add(lin_txt_(Tipo_CarP.variabili_da_traffico_distribuiti, g_dp.CodiceLingua))
        cmb_oCar_tipo.Items.Add(lin_txt_(Tipo_CarP.variabili_da_traffico_folla, g_dp.CodiceLingua))
        cmb_oCar_tipo.EndUpdate()

        ' Setting SelectedIndex raises SelectedIndexChanged. Callers hold m_eventoff True so that
        ' handler does not regenerate the cases.
        Select Case CAR1_opzCar_tipo
            Case Tipo_CarP.tutti
                cmb_oCar_tipo.SelectedIndex = 0
            Case Tipo_CarP.nessuno
                cmb_oCar_tipo.SelectedIndex = 1
            Case Tipo_CarP.variabile
                cmb_oCar_tipo.SelectedIndex = 2
            Case Tipo_CarP.variabile_Categoria_A
                cmb_oCar_tipo.SelectedIndex = 3
            Case Tipo_CarP.variabile_Categoria_B
                cmb_oCar_tipo.SelectedIndex = 4
            Case Tipo_CarP.variabile_Categoria_C
                cmb_oCar_tipo.SelectedIndex = 5
            Case Tipo_CarP.variabile_Categoria_D
                cmb_oCar_tipo.SelectedIndex = 6
            Case Tipo_CarP.variabile_Categoria_E
                cmb_oCar_tipo.SelectedIndex = 7
            Case Tipo_CarP.variabile_Categoria_F
                cmb_oCar_tipo.SelectedIndex = 8
            Case Tipo_CarP.variabile_Categoria_G
                cmb_oCar_tipo.SelectedIndex = 9
            Case Tipo_CarP.variabile_Categoria_H
                cmb_oCar_tipo.SelectedIndex = 10
            Case Tipo_CarP.variabile_Vento
                cmb_oCar_tipo.SelectedIndex = 11
            Case Tipo_CarP.variabile_Neve_min_1000m
                cmb_oCar_tipo.SelectedIndex = 12
            Case Tipo_CarP.variabile_Neve_mag_1000m
                cmb_oCar_tipo.SelectedIndex = 13
            Case Tipo_CarP.variabile_Variazioni_Termiche
                cmb_oCar_tipo.SelectedIndex = 14
            Case Tipo_CarP.variabili_da_traffico_tandem
                cmb_oCar_tipo.SelectedIndex = 15
            Case Tipo_CarP.variabili_da_traffico_distribuiti
                cmb_oCar_tipo.SelectedIndex = 16
            Case Tipo_CarP.variabili_da_traffico_folla
                cmb_oCar_tipo.SelectedIndex = 17
        End Select
    End Sub

    ''' <summary>
    ''' Builds the list entries for column 1 of the cases grid in the current language. Entry k must
    ''' match the tipo_cas value that AggiornaGrigliaCasi maps to k.
    ''' </summary>
    Private Function ArrayTipiCasi() As String()
        ' VB arrays are declared by upper bound, so tip(8) has nine entries, 0 to 8, one per list
        ' position.
        Dim tip(8) As String


        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            tip(0) = "ULS"
            tip(1) = "ULS_Geo"
            tip(2) = "ULS_EQU"
            tip(3) = "SLS Char."
            tip(4) = "SLS Freq."
            tip(5) = "SLS Q.Pe."
            tip(6) = "ULS seism"
            tip(7) = "DLS seism"
            tip(8) = "Not in use"
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            tip(0) = "ELU"
            tip(1) = "ELU_Geo"
            tip(2) = "ELU_EQU"
            tip(3) = "ELS Char."
            tip(4) = "ELS Freq."
            tip(5) = "ELS Q.Pe."
            tip(6) = "ELU sism"
            tip(7) = "ELD sism"
            tip(8) = "Non utilisé"
        Else
            tip(0) = "SLU"
            tip(1) = "SLU_Geo"
            tip(2) = "SLU_EQU"
            tip(3) = "SLE_Rara"
            tip(4) = "SLE_Freq."
            tip(5) = "SLE_Q.Perm."
            tip(6) = "SLV"
            tip(7) = "SLD"
            tip(8) = "Non Utiliz."
        End If


        ' restituisce
        ArrayTipiCasi = tip
    End Function

    ''' <summary>
    ''' Assigning DialogResult closes a form shown with ShowDialog, and FormClosing still refreshes
    ''' the main form. Edits already written to the CAS1_ arrays by the grid handlers are not undone
    ''' by this button.
    ''' </summary>
    Private Sub btn_casi_annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_casi_annulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Appends a new case at index CAS1_num with type SLU and all five weight multipliers set to
    ''' 1.0, then selects it.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles bt_agg.Click
        ' verifica evento
        If m_eventoff Then Exit Sub

        ' At most 50 cases can exist. Further adds are ignored without a message.
        If CAS1_num >= 50 Then
            Exit Sub
        End If

        CAS1_tipo(CAS1_num) = tipo_cas.SLU
        ' For example, with 3 cases the new slot is index 3, named "Caso 4".
        CAS1_nome(CAS1_num) = "Caso " & (CAS1_num + 1).ToString
        CAS1_desc(CAS1_num) = "Nuovo caso"
        CAS1_cM_pp(CAS1_num) = 1.0
        CAS1_cM_terM(CAS1_num) = 1.0
        CAS1_cM_fldM(CAS1_num) = 1.0
        CAS1_cM_terC(CAS1_num) = 1.0
        CAS1_cM_fldC(CAS1_num) = 1.0

        ' The count is raised only after the new slot is filled, so grid refreshes never see a
        ' half-written case.
        CAS1_num = CAS1_num + 1
        lb_caso.Text = CAS1_nome(CAS1_num - 1) & " - " & CAS1_desc(CAS1_num - 1)

        ' The guard covers the refresh and the row activation, so the selection change raised by
        ' GriAttivaRiga does not call AggiornaGrigliaCasoSel a second time.
        m_eventoff = True
        AggiornaGrigliaCasi()
        m_pca = CAS1_num - 1
        AggiornaGrigliaCasoSel(CAS1_num - 1)
        CtrGri_casi.GriAttivaRiga(m_pca)
        m_eventoff = False
    End Sub

    ''' <summary>
    ''' Deletes the selected case, or the last one when no row is selected, then clears the lower
    ''' grid.
    ''' </summary>
    Private Sub bt_cond_elim_Click(sender As Object, e As EventArgs) Handles bt_elim.Click
        Dim i As Integer
        ' verifica evento
        If m_eventoff Then Exit Sub

        ' deve restare almeno un caso
        If CAS1_num <= 1 Then
            Exit Sub
        End If
        'se selezionato lo elimina altrimenti elimina l'ultimo
        i = CAS1_num - 1
        ' GriSelRig is -1 with no selection, in which case the last case, index CAS1_num - 1, is
        ' deleted.
        If CtrGri_casi.GriSelRig >= 0 Then
            i = CtrGri_casi.GriSelRig
        End If
        EliminaCasoCarico(i)
        m_eventoff = True
        ' The grid is rebuilt from the arrays after EliminaCasoCarico. The old selection is kept
        ' only if that row index still exists.
        AggiornaGrigliaCasi()
        m_eventoff = False

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            lb_caso.Text = "None" 'LANG Parametro
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            lb_caso.Text = "Aucun" 'LANG Parametro
        Else
            lb_caso.Text = "Nessuno" 'LANG Parametro
        End If

        m_pca = -1
        m_eventoff = True
        ' The lower grid follows whatever row the rebuilt grid reports as selected. If it reports
        ' -1, the lower grid is emptied.
        AggiornaGrigliaCasoSel(CtrGri_casi.GriSelRig)
        m_eventoff = False
    End Sub

    ''' <summary>
    ''' Regenerates the default cases through ImpostaCasiDefault after the user confirms in a
    ''' message box.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles bt_prop.Click
        Dim rg As DialogResult

        ' verifica evento
        If m_eventoff Then Exit Sub

        ' Starts as Cancel so only an explicit OK regenerates.
        rg = DialogResult.Cancel
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            rg = MessageBox.Show("Current load cases will be replaced by new automatically generated values, you want to continue?",
                               g_dp.TitoloProg,
                               MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            rg = MessageBox.Show("Les cas de charge actuels seront remplacés par de nouveaux générées automatiquement, vous souhaitez continuer?",
                               g_dp.TitoloProg,
                              MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
        Else
            rg = MessageBox.Show("Verranno proposti i casi di carico tipici sostituendo i casi presenti, continuare?",
                               g_dp.TitoloProg,
                               MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
        End If


        If rg = DialogResult.OK Then
            ImpostaCasiDefault()
        End If

        ' The grid is refreshed whether or not the user confirmed.
        m_eventoff = True
        AggiornaGrigliaCasi()
        m_eventoff = False

    End Sub

    ''' <summary>
    ''' Validates and stores each edit of the cases grid directly into the CAS1_ arrays for row
    ''' e.IRig. Setting ConsentiModifica to False rejects the edit and leaves the array unchanged.
    ''' </summary>
    Private Sub CtrGri_casi_ISGriTextChanging(sender As Object, e As MideVan.CtrGriStringhe.ISGriTextChangingEventArgs) Handles CtrGri_casi.ISGriTextChanging
        ' verifica evento
        If m_eventoff Then Exit Sub
        Select Case e.ICol
            Case 0  'nome caso
                ' An empty name is rejected, so every case keeps a non-empty name.
                If e.ValoreStringaNuovo = "" Then
                    e.ConsentiModifica = False
                    Exit Sub
                End If
                CAS1_nome(e.IRig) = e.ValoreStringaNuovo
                e.ConsentiModifica = True
                lb_caso.Text = CAS1_nome(e.IRig) & " - " & CAS1_desc(e.IRig)
            Case 1  'tipo caso
                ' Reverse of the enum-to-index mapping in AggiornaGrigliaCasi. Any position past 7
                ' stores Non_Utiliz.
                Select Case e.ValoreElencoStringheNuovo
                    Case 0
                        CAS1_tipo(e.IRig) = tipo_cas.SLU
                    Case 1
                        CAS1_tipo(e.IRig) = tipo_cas.SLU_GEO
                    Case 2
                        CAS1_tipo(e.IRig) = tipo_cas.SLU_EQU
                    Case 3
                        CAS1_tipo(e.IRig) = tipo_cas.Caratteristica
                    Case 4
                        CAS1_tipo(e.IRig) = tipo_cas.Frequente
                    Case 5
                        CAS1_tipo(e.IRig) = tipo_cas.Quasi_Perm
                    Case 6
                        CAS1_tipo(e.IRig) = tipo_cas.SLV
                    Case 7
                        CAS1_tipo(e.IRig) = tipo_cas.SLD
                    Case Else
                        CAS1_tipo(e.IRig) = tipo_cas.Non_Utiliz
                End Select
                ' Changing the type also resets the description to "Nuovo caso", and the lower
                ' grid is rebuilt for this row.
                CAS1_desc(e.IRig) = "Nuovo caso"
                e.ConsentiModifica = True
                m_eventoff = True
                AggiornaGrigliaCasoSel(e.IRig)
                m_eventoff = False
            Case 2  'descrizione
                CAS1_desc(e.IRig) = e.ValoreStringaNuovo
                e.ConsentiModifica = True
                lb_caso.Text = CAS1_nome(e.IRig) & " - " & CAS1_tipo(e.IRig).ToString & " - " & CAS1_desc(e.IRig)
            Case 3  'coefficiente moltiplicativo per peso proprio pareti
                ' Multipliers must satisfy 0 <= value < 10. For example, 1.35 is accepted, while
                ' 10 and -0.5 are rejected. The same rule applies to columns 3 to 7.
                If e.ValoreNumeroNuovo >= 0 And e.ValoreNumeroNuovo < 10 Then
                    CAS1_cM_pp(e.IRig) = e.ValoreNumeroNuovo
                    e.ConsentiModifica = True
                Else
                    e.ConsentiModifica = False
                End If
            Case 4  'coefficiente moltiplicativo per peso terreno se mensola
                If e.ValoreNumeroNuovo >= 0 And e.ValoreNumeroNuovo < 10 Then
                    CAS1_cM_terM(e.IRig) = e.ValoreNumeroNuovo
                    e.ConsentiModifica = True
                Else
                    e.ConsentiModifica = False
                End If
            Case 5  'coefficiente moltiplicativo per peso falda se mensola
                If e.ValoreNumeroNuovo >= 0 And e.ValoreNumeroNuovo < 10 Then
                    CAS1_cM_fldM(e.IRig) = e.ValoreNumeroNuovo
                    e.ConsentiModifica = True
                Else
                    e.ConsentiModifica = False
                End If
            Case 6  'coefficiente moltiplicativo per peso terreno nel cuneo di spinta
                If e.ValoreNumeroNuovo >= 0 And e.ValoreNumeroNuovo < 10 Then
                    CAS1_cM_terC(e.IRig) = e.ValoreNumeroNuovo
                    e.ConsentiModifica = True
                Else
                    e.ConsentiModifica = False
                End If
            Case 7  'coefficiente moltiplicativo per peso falda nel cuneo di spinta
                If e.ValoreNumeroNuovo >= 0 And e.ValoreNumeroNuovo < 10 Then
                    CAS1_cM_fldC(e.IRig) = e.ValoreNumeroNuovo
                    e.ConsentiModifica = True
                Else
                    e.ConsentiModifica = False
                End If
            Case 8
                CAS1_Ssm_SI(e.IRig) = e.ValoreBooleanoNuovo
            Case 9
                ' The list position 0 to 2 is stored as is, matching how AggiornaGrigliaCasi reads
                ' it back.
                CAS1_Ssm_SI_sg(e.IRig) = e.ValoreElencoStringheNuovo
            Case Else
                ' Any column outside 0 to 9 is refused.
                e.ConsentiModifica = False
        End Select


    End Sub

    ''' <summary>
    ''' Records the newly selected row and shows its loads in the lower grid. The guard prevents
    ''' events raised while the lower grid is filled from being handled.
    ''' </summary>
    Private Sub CtrGri_casi_ISGriSelectedIndexChanged(sender As Object, e As MideVan.CtrGriStringhe.ISGriSelectedIndexChangedEventArgs) Handles CtrGri_casi.ISGriSelectedIndexChanged
        Dim irg As Integer

        ' verifica evento
        If m_eventoff Then Exit Sub
        irg = e.IRig

        m_pca = irg
        m_eventoff = True
        AggiornaGrigliaCasoSel(irg)
        m_eventoff = False
    End Sub

    Private Sub CtrGri_casoSel_ISGriTextChanging(sender As Object, e As MideVan.CtrGriStringhe.ISGriTextChangingEventArgs) Handles CtrGri_casoSel.ISGriTextChanging
        ' verifica evento
        If m_eventoff Then Exit Sub
        ' The row comes from the lower grid's own selection, and the case index below comes from
        ' the upper grid's selection. The edit is stored for the case currently selected above.
        Dim irg As Integer = CtrGri_casoSel.GriSelRig()

        Dim ccS As String
        Dim ccT As String
        Dim ccN As Integer

        ccS = CtrGri_casoSel.GriValoreStringa(irg, 3)
        ' The tag in column 3 is split into a two-letter group code and the load number after it.
        ' For example, "TP3" gives "TP" and 3, so an edit goes to CAS1_C_ter_pun(case, 2), because
        ' per-load arrays are 0-based.
        ccT = ccS.Substring(0, 2)
        ccN = Integer.Parse(ccS.Substring(2, ccS.Length - 2))

        Select Case e.ICol
            ' Column 1 edits go to the ordinary factor arrays, and column 2 edits go to the
            ' matching "_sism" arrays, using the same tag dispatch.
            Case 1
                Select Case ccT
                    Case "TN"
                        CAS1_C_ter_nas(CtrGri_casi.GriSelRig, ccN - 1) = e.ValoreNumeroNuovo
                    Case "TP"
                        CAS1_C_ter_pun(CtrGri_casi.GriSelRig, ccN - 1) = e.ValoreNumeroNuovo
                    Case "SN"
                        CAS1_C_str_nas(CtrGri_casi.GriSelRig, ccN - 1) = e.ValoreNumeroNuovo
                    Case "SP"
                        CAS1_C_str_pun(CtrGri_casi.GriSelRig, ccN - 1) = e.ValoreNumeroNuovo
                    ' Wall loads have no per-load index. The number 1 to 3 picks one of three
                    ' per-case arrays.
                    Case "MP"
                        Select Case ccN
                            Case 1
                                CAS1_C_str_T(CtrGri_casi.GriSelRig) = e.ValoreNumeroNuovo
                            Case 2
                                CAS1_C_str_2_T(CtrGri_casi.GriSelRig) = e.ValoreNumeroNuovo
                            Case 3
                                CAS1_C_str_3_T(CtrGri_casi.GriSelRig) = e.ValoreNumeroNuovo
                        End Select

                End Select

            Case 2
                Select Case ccT
                    Case "TN"
                        CAS1_C_ter_nas_sism(CtrGri_casi.GriSelRig, ccN - 1) = e.ValoreNumeroNuovo
                    Case "TP"
                        CAS1_C_ter_pun_sism(CtrGri_casi.GriSelRig, ccN - 1) = e.ValoreNumeroNuovo
                    Case "SN"
                        CAS1_C_str_nas_sism(CtrGri_casi.GriSelRig, ccN - 1) = e.ValoreNumeroNuovo
                    Case "SP"
                        CAS1_C_str_pun_sism(CtrGri_casi.GriSelRig, ccN - 1) = e.ValoreNumeroNuovo
                    Case "MP"
                        Select Case ccN
                            Case 1
                                CAS1_C_str_T_sism(CtrGri_casi.GriSelRig) = e.ValoreNumeroNuovo
                            Case 2
                                CAS1_C_str_2_T_sism(CtrGri_casi.GriSelRig) = e.ValoreNumeroNuovo
                            Case 3
                                CAS1_C_str_3_T_sism(CtrGri_casi.GriSelRig) = e.ValoreNumeroNuovo
                        End Select
                End Select
        End Select
        ' Every factor edit in this grid is accepted, with no range check unlike the cases grid.
        e.ConsentiModifica = True




    End Sub

    ''' <summary>
    ''' Copies the selected case into a new slot at CAS1_num, including its seismic settings and the
    ''' per-load factors of every enabled load group, then selects the copy.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles bt_dupl.Click
        Dim igri, i, j, k, l, m, ic As Integer
        ' verifica evento
        If m_eventoff Then Exit Sub

        igri = CtrGri_casi.GriSelRig
        ' With no row selected, a message is shown and nothing is copied.
        If igri < 0 Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("You must select a load case!",
                                g_dp.TitoloProg,
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Vous devez sélectionner un cas de charge!",
                                g_dp.TitoloProg,
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Selezionare il caso da duplicare!",
                                g_dp.TitoloProg,
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            Exit Sub
        End If

        CAS1_tipo(CAS1_num) = CAS1_tipo(igri)
        CAS1_nome(CAS1_num) = CAS1_nome(igri)
        ' The description records the source. For example, duplicating row index 1 named "A" gives
        ' "dupl. [Caso 2](A)", because the shown number is 1-based.
        CAS1_desc(CAS1_num) = "dupl. [Caso " & (igri + 1).ToString & "](" & CAS1_nome(igri) & ")"
        CAS1_cM_pp(CAS1_num) = CAS1_cM_pp(igri)
        CAS1_cM_terM(CAS1_num) = CAS1_cM_terM(igri)
        CAS1_cM_fldM(CAS1_num) = CAS1_cM_fldM(igri)
        CAS1_cM_terC(CAS1_num) = CAS1_cM_terC(igri)
        CAS1_cM_fldC(CAS1_num) = CAS1_cM_fldC(igri)
        CAS1_Ssm_SI(CAS1_num) = CAS1_Ssm_SI(igri)
        CAS1_Ssm_SI_sg(CAS1_num) = CAS1_Ssm_SI_sg(igri)

        ' Per-load factors are copied only for enabled groups and only up to each group's current
        ' count, the same ranges AggiornaGrigliaCasoSel displays.
        If CAR1_Tnas_si Then
            ' copia coefficienti carichi trapezoidali nastriformi
            For i = 0 To CAR1_Tnas_num - 1
                CAS1_C_ter_nas(CAS1_num, i) = CAS1_C_ter_nas(igri, i)
                CAS1_C_ter_nas_sism(CAS1_num, i) = CAS1_C_ter_nas_sism(igri, i)
            Next
        End If

        If CAR1_Tpun_si Then
            ' copia coefficienti carichi trapezoidali puntuali
            For i = 0 To CAR1_Tpun_num - 1
                CAS1_C_ter_pun(CAS1_num, i) = CAS1_C_ter_pun(igri, i)
                CAS1_C_ter_pun_sism(CAS1_num, i) = CAS1_C_ter_pun_sism(igri, i)
            Next
        End If

        If CAR1_Tst_si Then
            If CAR1_Tst_1_si Then CAS1_C_str_T(CAS1_num) = CAS1_C_str_T(igri)
            If CAR1_Tst_1_si Then CAS1_C_str_T_sism(CAS1_num) = CAS1_C_str_T_sism(igri)

            If CAR1_Tst_2_si Then CAS1_C_str_2_T(CAS1_num) = CAS1_C_str_2_T(igri)
            If CAR1_Tst_2_si Then CAS1_C_str_2_T_sism(CAS1_num) = CAS1_C_str_2_T_sism(igri)

            If CAR1_Tst_3_si Then CAS1_C_str_3_T(CAS1_num) = CAS1_C_str_3_T(igri)
            If CAR1_Tst_3_si Then CAS1_C_str_3_T_sism(CAS1_num) = CAS1_C_str_3_T_sism(igri)
        End If

        If CAR1_Snas_si Then
            For i = 0 To CAR1_Snas_num - 1
            Next
        End If

        If CAR1_Spun_si Then
            ' copia coefficienti carichi puntuali struttura
            For i = 0 To CAR1_Spun_num - 1
                CAS1_C_str_pun(CAS1_num, i) = CAS1_C_str_pun(igri, i)
                CAS1_C_str_pun_sism(CAS1_num, i) = CAS1_C_str_pun_sism(igri, i)
            Next
        End If
        ' The guard is raised before the count changes, so no handler can run against the grid
        ' while it still has the old row count.
        m_eventoff = True

        ' The copy becomes visible only once the count includes it.
        CAS1_num = CAS1_num + 1
        lb_caso.Text = CAS1_nome(igri) & " - " & CAS1_desc(igri)


        ' Rebuilds the upper grid, shows the copy's loads and selects its row, all under the
        ' guard.
        AggiornaGrigliaCasi()
        m_pca = CAS1_num - 1
        AggiornaGrigliaCasoSel(CAS1_num - 1)
        CtrGri_casi.GriAttivaRiga(m_pca)

        m_eventoff = False

    End Sub

    ''' <summary>
    ''' Assigning DialogResult and then calling Close both lead to FormClosing, where the main form
    ''' is refreshed.
    ''' </summary>
    Private Sub btn_casi_conf_Click(sender As Object, e As EventArgs) Handles btn_casi_conf.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on every close path: confirm, cancel or the window's close box. The main form's case
    ''' list is therefore refreshed from the arrays each time, and its results combo goes back to
    ''' the first entry.
    ''' </summary>
    Private Sub CasiCarico_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        m_prc.AggiornaElencoCasi()
        m_prc.cb_ris_casi.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Switches between automatic and manual case handling and stores the choice in CAS1_auto,
    ''' which the constructor reads the next time the form opens.
    ''' </summary>
    Private Sub cb_opzCal_AutoCasi_form_CheckedChanged(sender As Object, e As EventArgs) Handles cb_opzCal_AutoCasi_form.CheckedChanged
        If m_eventoff Then Exit Sub
        m_eventoff = True
        ' When turned on, the cases are regenerated and locked. When turned off, the current cases
        ' are kept and unlocked as the starting point for manual editing.
        If cb_opzCal_AutoCasi_form.Checked Then
            ' cambiato stato attivo
            ImpostaCasiDefault()
            CtrGri_casi.GriSolaLettura = True
            CtrGri_casoSel.GriSolaLettura = True

            lb_attenzione.Visible = True

            bt_dupl.Visible = False
            bt_agg.Visible = False
            bt_prop.Visible = False
            bt_elim.Visible = False

            bt_agg.Enabled = False
            bt_prop.Enabled = False
            bt_elim.Enabled = False
            bt_dupl.Enabled = False
            CAS1_auto = True
            ' Both branches make the main form's calculation button visible, since the cases may
            ' have changed.
            m_prc.BottoneCalcolaVisibile(True)
        Else
            CtrGri_casi.GriSolaLettura = False
            CtrGri_casoSel.GriSolaLettura = False

            lb_attenzione.Visible = False

            bt_dupl.Visible = True
            bt_agg.Visible = True
            bt_prop.Visible = True
            bt_elim.Visible = True

            bt_agg.Enabled = True
            bt_prop.Enabled = True
            bt_elim.Enabled = True
            bt_dupl.Enabled = True
            CAS1_auto = False
            m_prc.BottoneCalcolaVisibile(True)
        End If

        ' Refreshed inside the guard so that cell writes are not read back as edits.
        AggiornaGrigliaCasi()

        m_eventoff = False
    End Sub

    ''' <summary>
    ''' Stores the chosen primary variable-load type. The position-to-type mapping must stay the
    ''' reverse of AggiornaTipoCasoPrincipale. A position outside 0 to 17 leaves the stored type
    ''' unchanged.
    ''' </summary>
    Private Sub cmb_oCar_tipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_oCar_tipo.SelectedIndexChanged
        If m_eventoff Then Exit Sub

        Select Case cmb_oCar_tipo.SelectedIndex
            Case 0
                CAR1_opzCar_tipo = Tipo_CarP.tutti
            Case 1
                CAR1_opzCar_tipo = Tipo_CarP.nessuno
            Case 2
                CAR1_opzCar_tipo = Tipo_CarP.variabile
            Case 3
                CAR1_opzCar_tipo = Tipo_CarP.variabile_Categoria_A
            Case 4
                CAR1_opzCar_tipo = Tipo_CarP.variabile_Categoria_B
            Case 5
                CAR1_opzCar_tipo = Tipo_CarP.variabile_Categoria_C
            Case 6
                CAR1_opzCar_tipo = Tipo_CarP.variabile_Categoria_D
            Case 7
                CAR1_opzCar_tipo = Tipo_CarP.variabile_Categoria_E
            Case 8
                CAR1_opzCar_tipo = Tipo_CarP.variabile_Categoria_F
            Case 9
                CAR1_opzCar_tipo = Tipo_CarP.variabile_Categoria_G
            Case 10
                CAR1_opzCar_tipo = Tipo_CarP.variabile_Categoria_H
            Case 11
                CAR1_opzCar_tipo = Tipo_CarP.variabile_Vento
            Case 12
                CAR1_opzCar_tipo = Tipo_CarP.variabile_Neve_min_1000m
            Case 13
                CAR1_opzCar_tipo = Tipo_CarP.variabile_Neve_mag_1000m
            Case 14
                CAR1_opzCar_tipo = Tipo_CarP.variabile_Variazioni_Termiche
            Case 15
                CAR1_opzCar_tipo = Tipo_CarP.variabili_da_traffico_tandem
            Case 16
                CAR1_opzCar_tipo = Tipo_CarP.variabili_da_traffico_distribuiti
            Case 17
                CAR1_opzCar_tipo = Tipo_CarP.variabili_da_traffico_folla
        End Select
        m_eventoff = True

        ' ImpostaCasiDefault is called in both automatic and manual mode. The grids, the lower
        ' grid for the current row and the main form's drawing are then refreshed under the guard.
        ImpostaCasiDefault()
        AggiornaGrigliaCasi()
        AggiornaGrigliaCasoSel(CtrGri_casi.GriSelRig)

        m_prc.RidisegnaTutto()
        m_prc.BottoneCalcolaVisibile(True)

        m_eventoff = False
    End Sub

    ''' <summary>
    ''' Opens TabNor_psi as a modal dialog owned by this form. It is reached from the "?" button
    ''' next to the primary-load option.
    ''' </summary>
    Private Sub Button56_Click_1(sender As Object, e As EventArgs) Handles Button56.Click
        Dim tn As New TabNor_psi
        tn.ShowDialog(Me)
    End Sub
End Class
