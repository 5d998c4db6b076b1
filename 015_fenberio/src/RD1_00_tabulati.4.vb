' Prepares the form that builds the print report: it rebuilds an ordered list of paths from an
' index array, compares strings in a way that tolerates Nothing, and attaches tooltip hints to the
' report's checkboxes and buttons. The reordering writes into the class-level array
' RD1_34_Tab_pathTraviRiordinati, so code reading that array sees the new order only after the
' reordering has run. The tooltip setup only sets text and changes no state.
Partial Public Class RD1_00_tabulati
    Inherits System.Windows.Forms.Form

#Region "Riordino dei path durante la costruzione della pagina di stampa"

    ''' <summary>
    ''' Fills RD1_34_Tab_pathTraviRiordinati so that slot i holds percorsi(ordine(i)). For example,
    ''' with percorsi = {"A","B","C"} and ordine = {2,0,-1,...}, slot 0 gets "C", slot 1 gets "A",
    ''' and the loop stops. Slots after the stop keep whatever they held before.
    ''' </summary>
    Sub RD1_10_RiordinaConCriteri(ByVal percorsi() As String, ByVal ordine() As Integer)
        ' At most 300 entries are copied, so ordine must have 300 elements unless a -1 appears
        ' earlier, and each value before the -1 must be a valid index into percorsi.
        For i As Integer = 0 To 299
            ' A -1 acts as the end marker, so nothing after it is read.
            If ordine(i) = -1 Then
                Exit For
            Else
                RD1_34_Tab_pathTraviRiordinati(i) = percorsi(ordine(i))
            End If
        Next
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'stabilisce qual'è stringa minore nell'ordinamento alfabetico '
    'passare argomento nothing nel caso in cui lo si vogli essere'
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Function RD1_10_ConfrontaStringhe(ByVal a As String, ByVal b As String) As Integer
        ' Two Nothing values count as equal.
        If (a Is Nothing) AndAlso (b Is Nothing) Then
            Return 0
        ElseIf (a Is Nothing) Then
            ' A positive result places Nothing after any real string, so null entries sink to the
            ' end of an ascending sort.
            Return 1
        ElseIf (b Is Nothing) Then
            Return -1
        Else
            ' String.CompareTo uses the current culture's rules and is not an ordinal byte
            ' comparison.
            Return a.CompareTo(b)
        End If
    End Function


#End Region
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''' 
    '  Sub per descritone dei canarini (tooltip)
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''' 
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Sub RD1_10_imposta_canarini_tab()
        'seleziona immagini
        ToolTip1.SetToolTip(Bt_allegati_tab, "Seleziona le immagini da allegare tra quelle generate dal cattura immagini del 3D nella categoria 'Altro'")
        'analisi sol
        ToolTip1.SetToolTip(Ck_DatiStr_tab, "File generato da ANALISI SOLLECITAZIONI - CAD3D STRUTTURA")
        ' These four checkboxes share the same hint because their files come from the same
        ' print-archive source.
        ToolTip1.SetToolTip(Ck_Spost_tab, "File generati da ANALISI SOLLECITAZIONI - ARCHIVI DI STAMPA")
        ToolTip1.SetToolTip(Ck_reazioni_tab, "File generati da ANALISI SOLLECITAZIONI - ARCHIVI DI STAMPA")
        ToolTip1.SetToolTip(Ck_sol_aste_tab, "File generati da ANALISI SOLLECITAZIONI - ARCHIVI DI STAMPA")
        ToolTip1.SetToolTip(Ck_sol_gusci_tab, "File generati da ANALISI SOLLECITAZIONI - ARCHIVI DI STAMPA")
        'verifica CA e legno
        ToolTip1.SetToolTip(Ck_verTravi_tab, "File generati da TRAVE CONTINUA - SALVA TUTTO")
        ToolTip1.SetToolTip(Ck_verPil_tab, "File generati da PILASTRI - SALVA TUTTO")
        ToolTip1.SetToolTip(Ck_gerarchia_tab, "File generato da ANALISI SOLLECITAZIONI - CAD3D STRUTTURA - CA")
        ToolTip1.SetToolTip(Ck_VerPiastre_tab, "File generati da PIASTRE E SETTI - SALVA TUTTO")
        ToolTip1.SetToolTip(Ck_VerAsteAcc_tab, "File generato da ACCIAIO - VERIFICA ASTE")
        ToolTip1.SetToolTip(Ck_VerNodAcc_tab, "File generati da ACCIAIO - VERIFICA NODI")
        ToolTip1.SetToolTip(Ck_VerSez_tab, "File generati da DIMENSIONAMENTI CA - VERIFICA SEZIONE")
        ToolTip1.SetToolTip(Ck_VerMur_tab, "File generato da ANALISI SOLLECITAZIONI - CAD3D STRUTTURA - MURATURE")
        ToolTip1.SetToolTip(Ck_VerAsteLeg_tab, "File generato da LEGNO - VERIFICA ASTE")
        ToolTip1.SetToolTip(Ck_VerGeot_tab, "File generati da ANALISI SOLLECITAZIONI - CAD3D STRUTTURA - FONDAZIONI")
        ToolTip1.SetToolTip(Ck_VerPlinti_tab, "File generato da ANALISI SOLLECITAZIONI - CAD3D STRUTTURA - CA")
        'bottoni 
        ToolTip1.SetToolTip(Bt_aggiorna_tab, "Aggiorna l'anteprima della relazione visualizzata a fianco")
        ' The three save-related buttons differ only in what follows the save: opening the .rtf
        ' file, closing after creating it, or closing without creating it.
        ToolTip1.SetToolTip(Bt_SalvaVis_tab, "Salva le scelte, crea il file .rtf e aprilo con l'editor di testo predefinito")
        ToolTip1.SetToolTip(Bt_SalvaChiu_tab, "Salva le scelte, crea il file .rtf e chiudi la finestra")
        ToolTip1.SetToolTip(Bt_Chiudi_tab, "Salva le scelte e chiudi la finestra")
        ToolTip1.SetToolTip(Bt_Annulla_tab, "Chiudi la finestra senza salvare le scelte")
    End Sub

End Class
