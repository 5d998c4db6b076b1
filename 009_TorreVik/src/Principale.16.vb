' Starts an interactive command on the main form. FunzAvvia records the requested command code,
' then readies the interface for the command's first step. For each command it writes a title and
' a prompt into the two status bar panels, in English, French or Italian according to the language
' code in g_dp. Depending on the command, it also sets a cross cursor on the form, turns on the
' CAD control's trap options, switches the view to bar mode through Visuali, or shows and focuses
' the numeric input box. Unless the slice-split guard closes the command early, it ends by
' activating the "Temporaneo" layer, giving the CAD control a cross cursor and setting icons on
' both status panels.
Imports System.Math
Imports Etabs = TorreVik.Module1_mur
Imports Layer = MideVan.CtrMiniCad.CADLayer
Imports Layers = MideVan.CtrMiniCad.LayerCol
Imports System.Security.Permissions
Imports male = IS_MideVanBase.Mat

Partial Public Class Principale
    Inherits System.Windows.Forms.Form

#Region "Dichiarazioni comuni Principale"


    ''' <summary>
    ''' inf is the command to start. Setup runs in a fixed order: temporary state is reset, the code
    ''' is stored, the command-specific interface changes are made, and then the common layer,
    ''' cursor and icon steps run. Values of NumeroFunzione that have no Case below get none of the
    ''' command-specific changes, so the status panels keep whatever text they already held, but the
    ''' common steps at the end still run.
    ''' </summary>
    Friend Sub FunzAvvia(ByVal inf As NumeroFunzione)

        ' The reset runs before f_funatt is assigned. If AzzeraVariabiliTemporanee also writes
        ' f_funatt, that value is overwritten straight away by the new code.
        AzzeraVariabiliTemporanee()
        ' The command code is stored in a form field rather than passed along, so it is still
        ' available after this method returns.
        f_funatt = inf

        ' There is no Case Else. An unlisted command falls straight through to the common steps
        ' after End Select.
        Select Case f_funatt


            ' DXF placement only changes the cursor and prompts for an insertion point. It turns
            ' on neither trapping nor the input box.
            Case NumeroFunzione.Sposta_Dxf
                ' This sets the form's cursor. The CAD control's own cursor is set separately at
                ' the end of the method.
                Me.Cursor = Cursors.Cross

                ' The language test ignores case, so "EN" or "Fr" also match. Any other code,
                ' including a null one, gives a nonzero result and falls through to the Italian
                ' texts. The same three-way test is repeated in every branch.
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    stb_comando_c.Text = "Insert Dxf"
                    stb_azione_c.Text = "Click the insertion point."
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    stb_comando_c.Text = "Insérer Dxf"
                    stb_azione_c.Text = "Cliquez sur le point d'insertion."
                Else
                    stb_comando_c.Text = "Inserisci Dxf"
                    stb_azione_c.Text = "Cliccare dove posizionare l'immagine."
                End If

            ' Zoom window and its reverse variant share the same setup and differ only in their
            ' texts. Neither turns on trapping or the input box.
            Case NumeroFunzione.Zoom_Finestra
                Me.Cursor = Cursors.Cross

                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    stb_comando_c.Text = "Zoom Window"
                    stb_azione_c.Text = "Click first vertex."
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    stb_comando_c.Text = "Zoom fenêtre"
                    stb_azione_c.Text = "Cliquez sur le premier sommet."
                Else
                    stb_comando_c.Text = "Zoom Finestra"
                    stb_azione_c.Text = "Cliccare primo punto."
                End If

            Case NumeroFunzione.Zoom_Finestra_Inversa
                Me.Cursor = Cursors.Cross

                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    stb_comando_c.Text = "Zoom Window Reverse"
                    stb_azione_c.Text = "Click first vertex."
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    stb_comando_c.Text = "Zoom fenêtre inverse"
                    stb_azione_c.Text = "Cliquez sur le premier sommet."
                Else
                    stb_comando_c.Text = "Zoom Finestra Inversa"
                    stb_azione_c.Text = "Cliccare primo punto (finestra)."
                End If

            ' A plain move uses the cross cursor and a first-point prompt, without trapping.
            Case NumeroFunzione.Sposta
                Me.Cursor = Cursors.Cross

                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    stb_comando_c.Text = "Move"
                    stb_azione_c.Text = "Click first point."
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    stb_comando_c.Text = "Déplacer"
                    stb_azione_c.Text = "Cliquez sur le premier point."
                Else
                    stb_comando_c.Text = "Sposta"
                    stb_azione_c.Text = "Cliccare primo punto."
                End If

            ' Distance measurement leaves the form cursor unchanged. The CAD control still gets a
            ' cross cursor at the end of the method.
            Case NumeroFunzione.Misura_Distanza

                ' messaggio
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    stb_comando_c.Text = "Measure distance between two points"
                    stb_azione_c.Text = "Click first point"
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    stb_comando_c.Text = "Mesurer la distance entre deux points"
                    stb_azione_c.Text = "Cliquez sur le premier point"
                Else
                    stb_comando_c.Text = "Misura Distanza tra due punti"
                    stb_azione_c.Text = "Cliccare sul primo punto"
                End If
                ' Both the general trap flag and every trap option, through
                ' CadTrappolaAttivaTutti(True), are switched on, so clicks for this command are
                ' handled with trapping active.
                cad_principale.CadTrappolaAttiva = True
                cad_principale.CadTrappolaAttivaTutti(True)


            Case NumeroFunzione.Misura_Area

                ' The area branch sets the trap flag before the texts and again, together with all
                ' trap options, after them. The final state is the same as in the distance branch.
                cad_principale.CadTrappolaAttiva = True

                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    stb_comando_c.Text = "Measure Area"
                    stb_azione_c.Text = "Click first point"
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    stb_comando_c.Text = "Mesurer la surface"
                    stb_azione_c.Text = "Cliquez sur le premier point"
                Else
                    stb_comando_c.Text = "Misura Area n punti"
                    stb_azione_c.Text = "Cliccare sul primo punto."
                End If

                cad_principale.CadTrappolaAttiva = True
                cad_principale.CadTrappolaAttivaTutti(True)

                ' Suddivide in due concio muro
            Case NumeroFunzione.Spacca_Concio


                ' Guard: when ESG1_elev_conc_num equals 15, FunzChiudi is called and the method
                ' returns at once. No prompt is written, the input box stays hidden, and the
                ' layer, cursor and icon steps after End Select are skipped. Any other count, for
                ' example 14, continues with the setup below.
                If ESG1_elev_conc_num = 15 Then
                    FunzChiudi()
                    Exit Sub
                End If

                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    stb_comando_c.Text = "Cuts in two parts the selected slice"
                    stb_azione_c.Text = "Click a point or enter the desired value"
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    stb_comando_c.Text = "Couper en deux parties la tranche sélectionnée"
                    stb_azione_c.Text = "Cliquez sur un point ou entrez la valeur souhaitée"
                Else
                    stb_comando_c.Text = "Suddivide in due il concio selezionato"
                    stb_azione_c.Text = "Cliccare alla quota voluta o inserire il valore"
                End If

                ' Trapping is enabled and the input box is shown, so the split position can come
                ' either from a clicked point or from a typed value, as the prompt says.
                cad_principale.CadTrappolaAttiva = True
                cad_principale.CadTrappolaAttivaTutti(True)

                ' The label and box are made visible before Focus, so the box can take focus.
                ' SelectAll then highlights any earlier text so that typing replaces it. The same
                ' four steps appear in every branch that accepts a typed value.
                lb_comando.Visible = True
                txt_valoreComando.Visible = True
                txt_valoreComando.Focus()
                txt_valoreComando.SelectAll()

            ' Adding profile points turns on trapping but not the input box. Points come only from
            ' clicks.
            Case NumeroFunzione.Aggiungi_Punti_Profili
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    stb_comando_c.Text = "Adds points to the soil profile"
                    stb_azione_c.Text = "Click to add a point"
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    stb_comando_c.Text = "Ajoute des points au profil de sol"
                    stb_azione_c.Text = "Cliquez pour ajouter un point"
                Else
                    stb_comando_c.Text = "Aggiunge punti al profilo terreno"
                    stb_azione_c.Text = "Cliccare sul profilo per inserire il punto"
                End If

                cad_principale.CadTrappolaAttiva = True
                cad_principale.CadTrappolaAttivaTutti(True)

                ' Ridefinisce la sezione selezionata
            Case NumeroFunzione.Ridefinisci_Sezione
                ' Redefining a section, like the slice-width and dimension-info branches below,
                ' sets only the two texts. It does not enable trapping or the input box.
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    stb_comando_c.Text = "Redefines the selected section"
                    stb_azione_c.Text = "Select the desired section of the slice..."
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    stb_comando_c.Text = "Redéfinir la section sélectionnée"
                    stb_azione_c.Text = "Sélectionnez la section souhaitée de la partie..."
                Else
                    stb_comando_c.Text = "Ridefinisce la sezione selezionata"
                    stb_azione_c.Text = "Selezionare la sezione del concio desiderata..."
                End If


            ' Slice width works by selection, so only the prompts change here.
            Case NumeroFunzione.Allarga_Concio
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    stb_comando_c.Text = "Redefines the width of the selected slice"
                    stb_azione_c.Text = "Select the desired slice..."
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    stb_comando_c.Text = "Redéfinit la largeur de la partie sélectionnée"
                    stb_azione_c.Text = "Sélectionnez la partie désirée..."
                Else
                    stb_comando_c.Text = "Ridefinisce la larghezza del concio selezionato"
                    stb_azione_c.Text = "Selezionare il concio desiderato..."
                End If

            ' Wall width is taken only as a typed value, so the input box is shown and trapping is
            ' not enabled.
            Case NumeroFunzione.Allarga_Muro
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    stb_comando_c.Text = "Redefines the width of the entire wall"
                    stb_azione_c.Text = "Enter a value..."
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    stb_comando_c.Text = "Redéfinit la largeur de tout le mur"
                    stb_azione_c.Text = "entrez une valeur..."
                Else
                    stb_comando_c.Text = "Ridefinisce la larghezza di tutto il muro"
                    stb_azione_c.Text = "Specificare il valore di cui modificare..."
                End If

                lb_comando.Visible = True
                txt_valoreComando.Visible = True
                txt_valoreComando.Focus()
                txt_valoreComando.SelectAll()

                ' Ridefinisce una dimensione selezionata 
            Case NumeroFunzione.Ridefinisci_Fondazione, NumeroFunzione.Ridefinisci_Concio
                ' The foundation and slice dimension commands share this branch, with identical
                ' texts and input box. After this point the two can be told apart only through
                ' f_funatt.
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    stb_comando_c.Text = "Redefines the selected dimension"
                    stb_azione_c.Text = "Enter a value..."
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    stb_comando_c.Text = "Redéfinir la dimension sélectionnée"
                    stb_azione_c.Text = "entrez une valeur..."
                Else
                    stb_comando_c.Text = "Ridefinisce la quota selezionata"
                    stb_azione_c.Text = "Specificare il valore..."
                End If
                lb_comando.Visible = True
                txt_valoreComando.Visible = True
                txt_valoreComando.Focus()
                txt_valoreComando.SelectAll()


            ' The dimension-info command only prompts for a selection and needs no typed value.
            Case NumeroFunzione.Info_Quote
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    stb_comando_c.Text = "Information on the selected dimension"
                    stb_azione_c.Text = "Select the desired dimension."
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    stb_comando_c.Text = "Informations sur la dimension sélectionnée"
                    stb_azione_c.Text = "Sélectionnez la dimension souhaitée."
                Else
                    stb_comando_c.Text = "Informazioni sulla quota selezionata"
                    stb_azione_c.Text = "Selezionare la quota desiderata..."
                End If


            ' Every bar command calls Visuali(Modo.Ferro) before writing its prompts, so the view
            ' is already in bar mode when the user is asked to pick a bar or a bar dimension.
            Case NumeroFunzione.Modifica_Lunghezza_Ferro
                Visuali(Modo.Ferro)
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    stb_comando_c.Text = "Redefines the partial length of the bar"
                    stb_azione_c.Text = "Select the portion of the bar you want to change..."
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    stb_comando_c.Text = "Redéfinir la longueur partielle de la barre"
                    stb_azione_c.Text = "Sélectionnez la partie de la barre que vous souhaitez modifier..."
                Else
                    stb_comando_c.Text = "Ridefinisce la lunghezza parziale del ferro"
                    stb_azione_c.Text = "Selezionare la Quota del ferro che si vuole cambiare..."
                End If


            ' Diameter change for one bar is driven by selection and uses no input box, unlike the
            ' all-bars variant further down.
            Case NumeroFunzione.Modifica_Diametro_Ferro
                Visuali(Modo.Ferro)
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    stb_comando_c.Text = "Redefines the diameter of the bar"
                    stb_azione_c.Text = "Select the bar you want to change..."
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    stb_comando_c.Text = "Redéfinir le diamètre de la barre"
                    stb_azione_c.Text = "Sélectionnez la barre que vous souhaitez modifier..."
                Else
                    stb_comando_c.Text = "Ridefinisce il diametro del ferro"
                    stb_azione_c.Text = "Selezionare il ferro che si vuole cambiare..."
                End If

            ' Duplicating a bar only switches the view and asks for the bar to copy.
            Case NumeroFunzione.Duplica_Ferro
                Visuali(Modo.Ferro)
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    stb_comando_c.Text = "Duplicate the selected bar"
                    stb_azione_c.Text = "Select the bar that you want to duplicate..."
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    stb_comando_c.Text = "Dupliquer la barre sélectionnée"
                    stb_azione_c.Text = "Sélectionnez la barre que vous souhaitez dupliquer..."
                Else
                    stb_comando_c.Text = "Duplica il ferro selezionato"
                    stb_azione_c.Text = "Selezionare il ferro che si vuole duplicare..."
                End If

            ' The horizontal mirror does not assign f_modfer_punfor_P, unlike the vertical mirror
            ' below.
            Case NumeroFunzione.Specchia_Ferro_orz
                Visuali(Modo.Ferro)
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    stb_comando_c.Text = "Mirror (horizontal) the selected bar"
                    stb_azione_c.Text = "Select the bar that you want to mirror..."
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    stb_comando_c.Text = "Miroir (horizontal) la barre sélectionnée"
                    stb_azione_c.Text = "Sélectionnez la barre..."
                Else
                    stb_comando_c.Text = "Specchia orizzontalmente il ferro selezionato"
                    stb_azione_c.Text = "Selezionare il ferro che si vuole specchiare..."
                End If

            Case NumeroFunzione.Specchia_Ferro_vrt
                Visuali(Modo.Ferro)
                ' f_modfer_punfor_P is set to -1 before any bar is picked. This is the only branch
                ' of this method that assigns it.
                f_modfer_punfor_P = -1
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    stb_comando_c.Text = "Mirror (vertical) the selected bar"
                    stb_azione_c.Text = "Select the bar that you want to mirror..."
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    stb_comando_c.Text = "Miroir (vertical) la barre sélectionnée"
                    stb_azione_c.Text = "Sélectionnez la barre..."
                Else
                    stb_comando_c.Text = "Specchia verticalmente il ferro selezionato"
                    stb_azione_c.Text = "Selezionare il ferro che si vuole specchiare..."
                End If

            ' Copying a shape starts by asking only for the source bar.
            Case NumeroFunzione.Copia_Forma_Ferro
                Visuali(Modo.Ferro)
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    stb_comando_c.Text = "Copy bar shape"
                    stb_azione_c.Text = "Select the source bar..."
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    stb_comando_c.Text = "Copier la forme de la barre"
                    stb_azione_c.Text = "Sélectionnez la barre..."
                Else
                    stb_comando_c.Text = "Copia Forma da ferro a ferro"
                    stb_azione_c.Text = "Selezionare il ferro di cui si vuole copiare la forma..."
                End If

            ' The all-bars diameter change is driven by a typed value rather than by selecting a
            ' bar.
            Case NumeroFunzione.Modifica_Diametro_Ferro_Tutti
                Visuali(Modo.Ferro)
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    stb_comando_c.Text = "Redefines the diameter of all the bars"
                    stb_azione_c.Text = "Enter a value..."
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    stb_comando_c.Text = "Redéfinit le diamètre de toutes les barres"
                    stb_azione_c.Text = "Entrez une valeur..."
                Else
                    stb_comando_c.Text = "Ridefinisce il diametro di tutti i ferri"
                    stb_azione_c.Text = "Specificare il valore..."
                End If

                lb_comando.Visible = True
                txt_valoreComando.Visible = True
                ' Unlike the other input-box branches, this one fills the box with "14" before
                ' Focus and SelectAll. The default therefore appears highlighted: confirming keeps
                ' it, and typing overwrites it.
                txt_valoreComando.Text = "14"
                txt_valoreComando.Focus()
                txt_valoreComando.SelectAll()

            ' The all-bars count change follows the same pattern as the diameter change above,
            ' with its own default.
            Case NumeroFunzione.Modifica_Numero_Ferro_Tutti
                Visuali(Modo.Ferro)

                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    stb_comando_c.Text = "Redefines the number per module of all the bars"
                    stb_azione_c.Text = "Enter a value..."
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    stb_comando_c.Text = "Redéfinit le nombre par module de toutes les barres"
                    stb_azione_c.Text = "Entrez une valeur..."
                Else
                    stb_comando_c.Text = "Ridefinisce il numero di tutti i ferri a modulo"
                    stb_azione_c.Text = "Specificare il valore..."
                End If

                lb_comando.Visible = True
                txt_valoreComando.Visible = True
                ' The default here is "4". It is placed in the box before SelectAll, so it is
                ' highlighted when the box gets focus.
                txt_valoreComando.Text = "4"
                txt_valoreComando.Focus()
                txt_valoreComando.SelectAll()

            ' The horizontal and vertical bar moves take the shift only as a typed value, with the
            ' box shown and no default filled in.
            Case NumeroFunzione.Sposta_Ferro_X
                Visuali(Modo.Ferro)
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    stb_comando_c.Text = "Move the bar horizontally"
                    stb_azione_c.Text = "Enter a value..."
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    stb_comando_c.Text = "Déplacer la barre horizontalement"
                    stb_azione_c.Text = "Entrez une valeur..."
                Else
                    stb_comando_c.Text = "Sposta in orizzontale il ferro"
                    stb_azione_c.Text = "Inserire il valore..."
                End If
                lb_comando.Visible = True
                txt_valoreComando.Visible = True
                txt_valoreComando.Focus()
                txt_valoreComando.SelectAll()

            ' Same setup as the horizontal move. Only the texts differ, and the direction is told
            ' apart later through f_funatt.
            Case NumeroFunzione.Sposta_Ferro_Z
                Visuali(Modo.Ferro)
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    stb_comando_c.Text = "Move the bar vertically"
                    stb_azione_c.Text = "Enter a value..."
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    stb_comando_c.Text = "Déplacer la barre verticalement"
                    stb_azione_c.Text = "Entrez une valeur..."
                Else
                    stb_comando_c.Text = "Sposta in verticale il ferro"
                    stb_azione_c.Text = "Inserire il valore..."
                End If
                lb_comando.Visible = True
                txt_valoreComando.Visible = True
                txt_valoreComando.Focus()
                txt_valoreComando.SelectAll()

            ' A drag move of a bar is driven entirely by mouse selection and movement, with no
            ' input box.
            Case NumeroFunzione.Sposta_Ferro
                Visuali(Modo.Ferro)
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    stb_comando_c.Text = "Move a bar"
                    stb_azione_c.Text = "Click and pan the bar"
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    stb_comando_c.Text = "Déplacer une barre"
                    stb_azione_c.Text = "Cliquez sur la barre"
                Else
                    stb_comando_c.Text = "Sposta il ferro"
                    stb_azione_c.Text = "Selezionare il Ferro e traslarlo"
                End If

            ' Deleting a whole bar prompts for a bar selection only.
            Case NumeroFunzione.Elimina_Ferro
                Visuali(Modo.Ferro)
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    stb_comando_c.Text = "Delete a bar"
                    stb_azione_c.Text = "Select the bar you want to delete..."
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    stb_comando_c.Text = "Supprimer une barre"
                    stb_azione_c.Text = "Sélectionnez la barre que vous souhaitez supprimer..."
                Else
                    stb_comando_c.Text = "Elimina il ferro"
                    stb_azione_c.Text = "Selezionare il ferro che si vuole eliminare..."
                End If

            ' Deleting part of a bar asks for the dimension of that part instead of the bar
            ' itself.
            Case NumeroFunzione.Elimina_Tratto_Ferro
                Visuali(Modo.Ferro)
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    stb_comando_c.Text = "Delete a bar part"
                    stb_azione_c.Text = "Select the dimension of the part you want to delete..."
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    stb_comando_c.Text = "Supprimer une partie de barre"
                    stb_azione_c.Text = "Sélectionnez la dimension de la pièce à supprimer..."
                Else
                    stb_comando_c.Text = "Elimina il tratto ferro"
                    stb_azione_c.Text = "Selezionare la Quota del tratto che si vuole eliminare..."
                End If

        End Select

        ' Common final steps for every command that reaches this point. The "Temporaneo" layer is
        ' made the active layer of the CAD control. The CAD control gets a cross cursor whatever
        ' the form cursor was set to above.
        cad_principale.CadLivelli.Attiva("Temporaneo")
        cad_principale.Cursor = Cursors.Cross
        ' The command and prompt panels receive the icons returned by WinCtr.RisPallaVerde and
        ' WinCtr.RisPallaBlu. The panel texts set above remain in place.
        stb_comando_c.Image = WinCtr.RisPallaVerde()
        stb_azione_c.Image = WinCtr.RisPallaBlu()

    End Sub

#End Region

End Class
