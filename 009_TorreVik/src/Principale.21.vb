' Routes a picked dimension of the wall drawing to the matching action and keeps a file-based
' undo/redo history for the main form. SelezQuota decodes a key=value descriptor of the picked
' dimension and returns its parts through ByRef arguments. Depending on SoD and the active
' function f_funatt, it focuses the matching input field, shows a localized hint, or starts a
' redefinition function, then re-saves the anchor points and shifts the terrain if anchorage is
' selected. Undo snapshots are temp files listed in bk_nomefile, capped at 30, while redo keeps
' one file in slot 0 of bk_nomefile_xRedo. Undo saves the current state to the redo slot before
' loading, and redo pushes the current state onto the undo list before loading, so each step can
' be reversed.
Imports System.Math
Imports System.IO
Imports MideVan

Partial Public Class Principale
   Inherits System.Windows.Forms.Form

   ''' <summary>
   ''' Handles a pick of the dimension described by sq. The info, xp, yp, val and concio keys are
   ''' copied into the ByRef outputs only when present, so absent keys leave the caller's values
   ''' untouched. SoD 0 only focuses a field or shows a hint, and only while f_funatt is Info_Quote.
   ''' SoD 1 starts an edit function, opens a dialog or prepares the anchorage combo.
   ''' </summary>
   Public Sub SelezQuota(ByVal sq As String, ByVal SoD As Integer, _
 Optional ByRef nome As String = "", Optional ByRef pt_x As Double = 0, Optional ByRef pt_y As Double = 0, _
Optional ByRef val As Double = 0, Optional ByRef i_con As Integer = Nothing)

      ' Starts empty so that a descriptor without an "info" key fails every later name test,
      ' including the SoD 1 anchorage setup.
      Dim info_str As String = String.Empty

      If MideVan03.FunzioniBanali.EstraiStringaDaTesto(sq, "info", info_str, "=") Then nome = info_str

      ' Double.Parse follows the current culture and throws FormatException on non-numeric text;
      ' nothing here catches it.
      Dim xp_str As String = String.Empty : If MideVan03.FunzioniBanali.EstraiStringaDaTesto(sq, "xp", xp_str, "=") Then pt_x = Double.Parse(xp_str)
      Dim yp_str As String = String.Empty : If MideVan03.FunzioniBanali.EstraiStringaDaTesto(sq, "yp", yp_str, "=") Then pt_y = Double.Parse(yp_str)

      Dim val_str As String = String.Empty : If MideVan03.FunzioniBanali.EstraiStringaDaTesto(sq, "val", val_str, "=") Then val = Double.Parse(val_str)

      ' i_con defaults to Nothing, which is 0 for an Integer, when no "concio" key is given.
      Dim con_str As String = String.Empty : If MideVan03.FunzioniBanali.EstraiStringaDaTesto(sq, "concio", con_str, "=") Then i_con = Int32.Parse(con_str)

      ' On masonry walls these three names leave before any UI change, so neither the tab switch
      ' nor the anchor-point save below happens for them.
      If ESG1_tipo = TorreVik.Tipo_Muro.a_muratura Then
         Select Case nome
            Case "dsm"
               Exit Sub
            Case "dsv"
               Exit Sub
            Case "dmv"
               Exit Sub
         End Select
      End If

      ' The view returns to the first tab only while the Info_Quote function is active; other
      ' functions keep the current tab.
      If TabControl1.SelectedIndex <> 0 Then
         If f_funatt = NumeroFunzione.Info_Quote Then TabControl1.SelectTab(0)
      End If

      ' The anchorage combo is rebuilt for every SoD 1 pick except the profile, fe_e and
      ' slope-check names, which do not use anchorage. The two items are always "no" at index 0
      ' and "yes" at index 1.
      If SoD = 1 AndAlso (info_str <> "") And (info_str <> "prf") And (info_str <> "fe_e") And (info_str <> "ctr") Then
         ' The anchor points are saved before the combo is reset to index 0, which is "no
         ' anchorage".
         Module1.SalvaPtAnc_M_n()
         Module1.SalvaPtAnc_V_n()

         cmb_comando_ancoraggio.Visible = True
         cmb_comando_ancoraggio.Items.Clear()

         cmb_comando_ancoraggio.BeginUpdate()


         ' The language test ignores case; any code other than en or fr gets the Italian texts.
         If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            cmb_comando_ancoraggio.Items.Add("NO anchorage")
            cmb_comando_ancoraggio.Items.Add("anchorage")
         ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            cmb_comando_ancoraggio.Items.Add("PAS d'ancrage")
            cmb_comando_ancoraggio.Items.Add("ancrage")
         Else
            cmb_comando_ancoraggio.Items.Add("NO ancoraggio")
            cmb_comando_ancoraggio.Items.Add("SI ancoraggio")
         End If

         cmb_comando_ancoraggio.EndUpdate()

         ' Starting at "no" means the closing terrain shift for this call runs only if the
         ' selection reads 1 again by the time the branches below return.
         cmb_comando_ancoraggio.SelectedIndex = 0
      End If


      Select Case nome
         ' ShowDialog is modal, so the calculate button is shown only after the dialog closes.
         ' Clearing nome hands an empty name back to the caller.
         Case "ctr"
            If SoD = 1 Then

               Dim ctr As New StabPendio
               ctr.FormPrincipale = Me
               ctr.ShowDialog()


               BottoneCalcolaVisibile(True)
               nome = ""
            End If
         Case "prf"
            If SoD = 1 Then
               ' The terrain menu is created once and kept as an owned form. Later picks reuse the
               ' same instance and show it without blocking, then switch to tab 6.
               If of_Menu_terreno Is Nothing Then
                  of_Menu_terreno = New Menu_terreno
                  Me.AddOwnedForm(of_Menu_terreno)
               End If

               of_Menu_terreno.FormPrincipale = Me
               of_Menu_terreno.Show()

               TabControl1.SelectedIndex = 6
               nome = ""
            End If

         Case "inf"
            If SoD = 0 Then
               ' The test passes only when f_funatt equals Info_Quote. Every other active
               ' function, including Nessuna, leaves the sub silently, and that exit also skips
               ' the closing anchor save.
               If f_funatt <> NumeroFunzione.Info_Quote Or f_funatt = NumeroFunzione.Nessuna Then Exit Sub
               If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                  MessageBox.Show("This value can be modified with a double click or using the ""Actions"" menu.", _
                                  g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
               ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                  MessageBox.Show("Cette valeur peut être modifiée par un double clic ou en utilisant le menu ""Actions "".", _
                                  g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
               Else
                  MessageBox.Show("Quota modificabile tramite doppio click o tramite i comandi del menù ""Azioni"".", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
               End If
            Else
               ' A double pick on this dimension redefines the section instead of the foundation.
               PrepLancFunzRidefinisciSez()
            End If
         Case "sup"
            If SoD = 0 Then
               If f_funatt <> NumeroFunzione.Info_Quote Or f_funatt = NumeroFunzione.Nessuna Then Exit Sub
               If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                  MessageBox.Show("This value can be modified with a double click or using the ""Actions"" menu.", _
                                  g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
               ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                  MessageBox.Show("Cette valeur peut être modifiée par un double clic ou en utilisant le menu ""Actions "".", _
                                  g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
               Else
                  MessageBox.Show("Quota modificabile tramite doppio click o tramite i comandi del menù ""Azioni"".", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
               End If
            Else
               PrepLancFunzRidefinisciSez()
            End If
         Case "ls"
            If SoD = 0 Then
               If f_funatt <> NumeroFunzione.Info_Quote Or f_funatt = NumeroFunzione.Nessuna Then Exit Sub
               ' This selects all the text of the matching numeric field and gives it focus, so
               ' typing replaces the value at once.
               c_muro_mens_ls.NumSelezionaTutto()
               c_muro_mens_ls.Focus()
            Else
               ' In demo mode the edit is refused and Exit Sub also skips the closing anchor save
               ' and terrain shift.
               If g_dp.DemoAttiva Then
                  If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                     MessageBox.Show("Operation not allowed in DEMO version...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                  ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                     MessageBox.Show("Opération non autorisée dans la version DEMO...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                  Else
                     MessageBox.Show("Versione DEMO! operazione bloccata...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                  End If
                  Exit Sub
               End If
               FunzAvvia(NumeroFunzione.Ridefinisci_Fondazione)
            End If
         Case "sm"
            If SoD = 0 Then
               If f_funatt <> NumeroFunzione.Info_Quote Or f_funatt = NumeroFunzione.Nessuna Then Exit Sub
               c_muro_mens_sm.NumSelezionaTutto()
               c_muro_mens_sm.Focus()
            Else
               If g_dp.DemoAttiva Then
                  If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                     MessageBox.Show("Operation not allowed in DEMO version...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                  ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                     MessageBox.Show("Opération non autorisée dans la version DEMO...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                  Else
                     MessageBox.Show("Versione DEMO! operazione bloccata...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                  End If
                  Exit Sub
               End If
               FunzAvvia(NumeroFunzione.Ridefinisci_Fondazione)
            End If
         Case "lm"
            If SoD = 0 Then
               If f_funatt <> NumeroFunzione.Info_Quote Or f_funatt = NumeroFunzione.Nessuna Then Exit Sub
               c_muro_mens_lm.NumSelezionaTutto()
               c_muro_mens_lm.Focus()
            Else
               If g_dp.DemoAttiva Then
                  If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                     MessageBox.Show("Operation not allowed in DEMO version...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                  ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                     MessageBox.Show("Opération non autorisée dans la version DEMO...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                  Else
                     MessageBox.Show("Versione DEMO! operazione bloccata...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                  End If
                  Exit Sub
               End If
               FunzAvvia(NumeroFunzione.Ridefinisci_Fondazione)
            End If
         Case "dsm"
            If ESG1_tipo = Tipo_Muro.a_muratura Then Exit Sub
            If SoD = 0 Then
               If f_funatt <> NumeroFunzione.Info_Quote Or f_funatt = NumeroFunzione.Nessuna Then Exit Sub
               ' With ESG1_mensF_tipo 1 the dimension is typed directly. With 2 it is derived from
               ' the angle "im", so only a hint is shown and no field receives focus.
               If ESG1_mensF_tipo = 1 Then
                  c_muro_mens_dsm.NumSelezionaTutto()
                  c_muro_mens_dsm.Focus()
               ElseIf ESG1_mensF_tipo = 2 Then
                  If f_funatt <> NumeroFunzione.Info_Quote Or f_funatt = NumeroFunzione.Nessuna Then Exit Sub
                  If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                     MessageBox.Show("Value obtained automatically from the inclination ""im"".", _
                                g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
                  ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                     MessageBox.Show("Valeur obtenue automatiquement à partir de l'inclinaison ""im"".", _
                                g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
                  Else
                     MessageBox.Show("Quota dedotta automaticamente dall'inclinazione ""im"".", _
                                g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
                  End If
               End If
            Else
               ' With type 2, a double pick explains that the angle must be redefined instead of
               ' opening the foundation editor.
               If ESG1_mensF_tipo = 2 Then
                  If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                     MessageBox.Show("To change this value redefine the angle ""im""", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
                  ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                     MessageBox.Show("Pour changer cette valeur, redéfinissez l'angle ""im""", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
                  Else
                     MessageBox.Show("Per modificare questa quota ridefinire l'angolo ""im""", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
                  End If
               Else
                  FunzAvvia(NumeroFunzione.Ridefinisci_Fondazione)
               End If
            End If
         Case "sv"
            If SoD = 0 Then
               If f_funatt <> NumeroFunzione.Info_Quote Or f_funatt = NumeroFunzione.Nessuna Then Exit Sub
               c_muro_mens_sv.NumSelezionaTutto()
               c_muro_mens_sv.Focus()
            Else
               FunzAvvia(NumeroFunzione.Ridefinisci_Fondazione)
            End If

         Case "dsv"
            If ESG1_tipo = Tipo_Muro.a_muratura Then Exit Sub
            If SoD = 0 Then
               If f_funatt <> NumeroFunzione.Info_Quote Or f_funatt = NumeroFunzione.Nessuna Then Exit Sub
               If ESG1_mensF_tipo = 1 Then
                  c_muro_mens_dsv.NumSelezionaTutto()
                  c_muro_mens_dsv.Focus()
               ElseIf ESG1_mensF_tipo = 2 Then
                  If f_funatt <> NumeroFunzione.Info_Quote Or f_funatt = NumeroFunzione.Nessuna Then Exit Sub
                  If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                     MessageBox.Show("Value obtained automatically from the inclination ""iv"".", _
                                g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
                  ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                     MessageBox.Show("Valeur obtenue automatiquement à partir de l'inclinaison ""iv"".", _
                                g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
                  Else
                     MessageBox.Show("Quota dedotta automaticamente dall'inclinazione ""iv"".", _
                                g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
                  End If

               End If
            Else
               If ESG1_mensF_tipo = 2 Then
                  If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                     MessageBox.Show("To change this value redefine the angle ""iv""", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
                  ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                     MessageBox.Show("Pour changer cette valeur, redéfinissez l'angle ""iv""", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
                  Else
                     MessageBox.Show("Per modificare questa quota ridefinire l'angolo ""iv""", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
                  End If
               Else
                  FunzAvvia(NumeroFunzione.Ridefinisci_Fondazione)
               End If
            End If
         Case "dmv"
            If ESG1_tipo = Tipo_Muro.a_muratura Then Exit Sub
            If SoD = 0 Then
               If f_funatt <> NumeroFunzione.Info_Quote Or f_funatt = NumeroFunzione.Nessuna Then Exit Sub
               c_muro_mens_dmv.NumSelezionaTutto()
               c_muro_mens_dmv.Focus()
            Else
               FunzAvvia(NumeroFunzione.Ridefinisci_Fondazione)
            End If

         Case "lv"
            If SoD = 0 Then
               ' This dimension has no field of its own; a single pick only reports that it is
               ' derived from the others.
               If f_funatt <> NumeroFunzione.Info_Quote Or f_funatt = NumeroFunzione.Nessuna Then
                  Exit Sub
               Else
                  If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                     MessageBox.Show("Value obtained automatically from the others.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
                  ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                     MessageBox.Show("Valeur obtenue automatiquement des autres.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
                  Else
                     MessageBox.Show("Quota dedotta automaticamente dalle altre.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
                  End If
               End If
            Else
               If g_dp.DemoAttiva Then
                  If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                     MessageBox.Show("Operation not allowed in DEMO version...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                  ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                     MessageBox.Show("Opération non autorisée dans la version DEMO...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                  Else
                     MessageBox.Show("Versione DEMO! operazione bloccata...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                  End If
                  Exit Sub
               End If
               FunzAvvia(NumeroFunzione.Ridefinisci_Fondazione)
            End If
         Case "hc"
            If SoD = 0 Then
               If f_funatt <> NumeroFunzione.Info_Quote Or f_funatt = NumeroFunzione.Nessuna Then Exit Sub
               If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                  MessageBox.Show("Value editable by double click.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
               ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                  MessageBox.Show("Valeur éditable par double clic.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
               Else
                  MessageBox.Show("Quota modificabile tramite il doppio click.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
               End If
            Else
               If g_dp.DemoAttiva Then
                  If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                     MessageBox.Show("Operation not allowed in DEMO version...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                  ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                     MessageBox.Show("Opération non autorisée dans la version DEMO...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                  Else
                     MessageBox.Show("Versione DEMO! operazione bloccata...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                  End If
                  Exit Sub
               End If
               ' Anchorage is switched back to "no" before the foundation is redefined. The
               ' closing shift then applies only if FunzAvvia leaves the selection at 1.
               cmb_comando_ancoraggio.SelectedIndex = 0
               FunzAvvia(NumeroFunzione.Ridefinisci_Fondazione)
            End If
         Case "hctot"
            If SoD = 0 Then
               If f_funatt <> NumeroFunzione.Info_Quote Or f_funatt = NumeroFunzione.Nessuna Then Exit Sub

               ' The last segment is selected as the zero-based count minus one; for example, 3
               ' segments select index 2. A count of 0 gives -1, which clears the combo.
               cb_conci.SelectedIndex = ESG1_elev_conc_num - 1

               c_muro_hc.NumSelezionaTutto()
               c_muro_hc.Focus()
            Else
               If g_dp.DemoAttiva Then
                  If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                     MessageBox.Show("Operation not allowed in DEMO version...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                  ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                     MessageBox.Show("Opération non autorisée dans la version DEMO...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                  Else
                     MessageBox.Show("Versione DEMO! operazione bloccata...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                  End If
                  Exit Sub
               End If

               cb_conci.SelectedIndex = ESG1_elev_conc_num - 1
               ' Total height is edited through the segment editor on the last segment, not
               ' through the foundation editor.
               FunzAvvia(NumeroFunzione.Ridefinisci_Concio)
            End If

         Case "intmod"
            If SoD = 0 Then
               If f_funatt <> NumeroFunzione.Info_Quote Or f_funatt = NumeroFunzione.Nessuna Then Exit Sub
               c_muro_intmod_val.NumSelezionaTutto()
               c_muro_intmod_val.Focus()

            Else
               FunzAvvia(NumeroFunzione.Ridefinisci_Fondazione)
            End If
      End Select

      ' The anchor points are saved again after any edit started above, so they reflect the state
      ' the branches left behind.
      Module1.SalvaPtAnc_M_n()
      Module1.SalvaPtAnc_V_n()

      ' Index 1 is the "yes" item. Only then are the terrain profiles shifted and both profile
      ' grids reloaded to show the new points.
      If cmb_comando_ancoraggio.SelectedIndex = 1 Then
         Call Module1.TraslaTerrenoPanc()
         AggiornaGriliaPrfMonte()
         AggiornaGriliaPrfValle()
      End If
   End Sub


   ''' <summary>
   ''' Pushes a snapshot of the current model onto the undo list. The list is capped at 30 entries,
   ''' and any new snapshot disables redo because the stored redo state no longer follows from it.
   ''' </summary>
   Public Sub BackUpCrea()
      Dim nome As String
      ' Below the cap, GetTempFileName supplies a new, empty temp file. At the cap, the oldest
      ' file name is taken off the front and reused, so the 31st snapshot overwrites the 1st and
      ' the count stays at 30.
      If bk_nomefile.Numero < 30 Then
         nome = System.IO.Path.GetTempFileName()
      Else
         nome = bk_nomefile(0)
         bk_nomefile.Elimina(0)
      End If
      ' FileSalva writes to the chosen name before it is appended, so the last entry is always the
      ' newest snapshot.
      SalvaApri.FileSalva(nome)
      bk_nomefile.Aggiungi(nome)
      ToolStrip_annulla.Enabled = True
      ToolStrip_redo.Enabled = False
   End Sub

   Public Sub BackUpCrea_xRedo()
      Dim vecchio As String = Nothing
      ' Redo holds a single file. The previous file is remembered here so it can be deleted once
      ' the new snapshot is in place.
      If bk_nomefile_xRedo.Numero > 0 Then vecchio = bk_nomefile_xRedo(0)
      Dim nome As String = System.IO.Path.GetTempFileName()
      SalvaApri.FileSalva(nome)
      bk_nomefile_xRedo(0) = nome
      ' The old file is deleted only after the new one is saved and stored, so a failed save
      ' leaves the previous redo file on disk.
      If Not String.IsNullOrEmpty(vecchio) AndAlso File.Exists(vecchio) Then File.Delete(vecchio)
   End Sub

   ''' <summary>
   ''' Undo is possible whenever at least one snapshot is listed.
   ''' </summary>
   Public Function BackUpDisponibile() As Boolean
      If bk_nomefile.Numero > 0 Then Return True
      Return False
   End Function

   ''' <summary>
   ''' Undoes one step and returns True on success. The current state is first saved as the redo
   ''' file, then the newest undo snapshot is loaded and dropped from the list.
   ''' </summary>
   Public Function BackUpRipristina() As Boolean
      If BackUpDisponibile() = False Then Return False
      Try
         BackUpCrea_xRedo()

         ' The newest snapshot is at index Numero - 1. For example, with 4 entries, index 3 is
         ' loaded before Rimuovi drops an entry.
         SalvaApri.FileApri(bk_nomefile(bk_nomefile.Numero - 1))
         bk_nomefile.Rimuovi()
         If bk_nomefile.Numero = 0 Then ToolStrip_annulla.Enabled = False
         ToolStrip_redo.Enabled = True
      Catch ex As Exception
         MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
         Return False
      End Try
      AggiornaTutto()
      RidisegnaTutto()
      Return True
   End Function

   ''' <summary>
   ''' Redoes the stored step. The current state is pushed onto the undo list first, so an undo can
   ''' return from the redone state. Redo is disabled afterwards, because only one redo step is
   ''' kept.
   ''' </summary>
   Public Function BackUpRedo() As Boolean
      Dim creato As Boolean = False
      Try
         ' BackUpCrea also disables redo. This is why the failure path turns redo back on after
         ' removing the pushed snapshot.
         BackUpCrea()
         creato = True
         SalvaApri.FileApri(bk_nomefile_xRedo(0))
         ToolStrip_redo.Enabled = False
      Catch ex As Exception
         ' The rollback runs only if the snapshot was pushed. If BackUpCrea itself failed, there
         ' is nothing to remove.
         If creato Then
            backUpEliminaUltimo()
            ToolStrip_redo.Enabled = True
         End If
         MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
         Return False
      End Try
      AggiornaTutto()
      RidisegnaTutto()
      Return True
   End Function

   ''' <summary>
   ''' Drops the newest undo entry without loading it. The redo rollback uses this, and undo is
   ''' disabled once the list is empty.
   ''' </summary>
   Public Sub backUpEliminaUltimo()
      If BackUpDisponibile() = False Then Exit Sub
      bk_nomefile.Rimuovi()
      If bk_nomefile.Numero = 0 Then ToolStrip_annulla.Enabled = False
   End Sub

   ''' <summary>
   ''' Empties the whole undo list and disables undo. The redo file and the redo button are left as
   ''' they are.
   ''' </summary>
   Public Sub backUpEliminaTutti()
      bk_nomefile.Svuota()
      ToolStrip_annulla.Enabled = False
   End Sub

   Private Sub ToolStrip_annulla_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStrip_annulla.Click
      ' Redo and the calculate button are enabled only when the undo succeeds.
      If BackUpRipristina() Then
         ToolStrip_redo.Enabled = True
         BottoneCalcolaVisibile(True)
      End If
   End Sub

End Class
