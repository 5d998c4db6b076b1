' Dialog for editing extra safety coefficients: two factors that multiply K0 and a five-row,
' two-column grid of anchor correlation coefficients, all kept in global variables. Every value is
' read and written in either the EC or the NTC set of globals, and NOR_nor picks the set each
' time. The constructor lays out the controls and loads the current globals into them while grid
' events are muted. It then unmutes the events and applies the interface language. After that,
' each accepted edit goes straight back to the matching global, so closing the dialog needs no
' separate save step.
Imports MideVan

Public Class CoefficientiAltro

    ''' <summary>
    ''' Mutes the grid change handlers while the constructor fills the grid. It starts True and is
    ''' cleared only after CtrImposta has run. The K0 number handlers do not check it.
    ''' </summary>
    Private m_DisattivaEvento As Boolean = True
    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        Call WGui.ScalaFontDpi(Me, 96)

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Call CtrImposta()

        ' Cleared only after the initial load, so the values CtrAggiorna writes into the grid are
        ' neither range-checked nor written back to the globals.
        m_DisattivaEvento = False

        ' Passing True forces the Italian texts for any language code other than en or fr. This
        ' runs after CtrImposta has sized the grid to the 5 rows and 2 columns whose titles the
        ' language routines set.
        Call AggiornaLingua(True)

    End Sub

    ''' <summary>
    ''' Compares g_dp.CodiceLingua without regard to case, so EN or Fr also match. Any other code
    ''' gets the Italian texts only when forza is True. For example, code de with forza False leaves
    ''' the texts currently shown unchanged.
    ''' </summary>
    Public Sub AggiornaLingua(ByVal forza As Boolean)
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            Call AggiornaLinguaEn()
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            Call AggiornaLinguaFr()
        Else
            If forza Then Call AggiornaLinguaIt()
        End If
    End Sub
    ''' <summary>
    ''' Italian texts. The three language routines set the same controls. The column titles csi_a 3
    ''' and csi_a 4 and the row titles 1 to 5 are identical in all of them; only the captions and
    ''' descriptions change.
    ''' </summary>
    Private Sub AggiornaLinguaIt()
        Conferma.Text = "      Chiudi"
        Text = "Altri coefficienti di sicurezza"
        Label5.Text = "Fattore che moltiplica K0 se esplicitamente richiesto dall'utente."
        Label1.Text = "Coefficienti di correlazione per ancoraggi"

        c_csi_a.GriTitoloColonne(0).Titolo = "csi_a 3"
        ' Chr(34) wraps the column title in double quotes inside the description text.
        c_csi_a.GriTitoloColonne(0).Descrizione = "Coefficiente di correlazione " & Chr(34) & "csi_a 3" & Chr(34) & ":"
        c_csi_a.GriTitoloColonne(1).Titolo = "csi_a 4"
        c_csi_a.GriTitoloColonne(1).Descrizione = "Coefficiente di correlazione " & Chr(34) & "csi_a 4" & Chr(34) & ":"

        ' Row titles number the anchors 1 to 5 for grid rows 0 to 4.
        c_csi_a.GriTitoloRighe(0).Titolo = "1"
        c_csi_a.GriTitoloRighe(1).Titolo = "2"
        c_csi_a.GriTitoloRighe(2).Titolo = "3"
        c_csi_a.GriTitoloRighe(3).Titolo = "4"
        c_csi_a.GriTitoloRighe(4).Titolo = "5"
    End Sub
    ''' <summary>
    ''' English texts for the same controls as the Italian routine.
    ''' </summary>
    Private Sub AggiornaLinguaEn()
        Conferma.Text = "      Close"
        Text = "Other partial factors"
        Label5.Text = "Factor applied to K0 if explicitly requested by the user."
        Label1.Text = "Correlation factors for anchors"
        c_csi_a.GriTitoloColonne(0).Titolo = "csi_a 3"
        c_csi_a.GriTitoloColonne(0).Descrizione = "Correlation factor " & Chr(34) & "csi_a 3" & Chr(34) & ":"
        c_csi_a.GriTitoloColonne(1).Titolo = "csi_a 4"
        c_csi_a.GriTitoloColonne(1).Descrizione = "Correlation factor " & Chr(34) & "csi_a 4" & Chr(34) & ":"

        c_csi_a.GriTitoloRighe(0).Titolo = "1"
        c_csi_a.GriTitoloRighe(1).Titolo = "2"
        c_csi_a.GriTitoloRighe(2).Titolo = "3"
        c_csi_a.GriTitoloRighe(3).Titolo = "4"
        c_csi_a.GriTitoloRighe(4).Titolo = "5"
    End Sub
    ''' <summary>
    ''' French texts for the same controls as the Italian routine.
    ''' </summary>
    Private Sub AggiornaLinguaFr()
        Conferma.Text = "      Fermer"
        Text = "Autres facteurs partiels"
        Label5.Text = "Facteur appliqué à K0 si explicitement demandé par l'utilisateur."
        Label1.Text = "Facteurs de corrélation pour les ancrages"
        c_csi_a.GriTitoloColonne(0).Titolo = "csi_a 3"
        c_csi_a.GriTitoloColonne(0).Descrizione = "Facteur de corrélation " & Chr(34) & "csi_a 3" & Chr(34) & ":"
        c_csi_a.GriTitoloColonne(1).Titolo = "csi_a 4"
        c_csi_a.GriTitoloColonne(1).Descrizione = "Facteur de corrélation " & Chr(34) & "csi_a 4" & Chr(34) & ":"

        c_csi_a.GriTitoloRighe(0).Titolo = "1"
        c_csi_a.GriTitoloRighe(1).Titolo = "2"
        c_csi_a.GriTitoloRighe(2).Titolo = "3"
        c_csi_a.GriTitoloRighe(3).Titolo = "4"
        c_csi_a.GriTitoloRighe(4).Titolo = "5"
    End Sub
    ''' <summary>
    ''' Configures the controls once. Both K0 fields become plain numbers with no unit and no
    ''' rounding, so values are shown as typed. The grid gets 5 rows, one per anchor, and 2 numeric
    ''' columns. The routine ends by loading the current values.
    ''' </summary>
    Private Sub CtrImposta()

        ' parametro di sicurezza
        c_M1_k0.NumGrandezza = UMisGrandezza.Nessuna
        c_M1_k0.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno
        c_M2_k0.NumGrandezza = UMisGrandezza.Nessuna
        c_M2_k0.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno

        ' The EC and non-EC branches set the grid up identically: a 40-wide row header and two
        ' 70-wide numeric columns with no unit or rounding.
        If NOR_nor = NormativaUsata.EC Then
            c_csi_a.GriImposta(5, 2, False)
            c_csi_a.GriTitoloColLar = 40
            c_csi_a.GriTitoloColonne(0).Larghezza = 70
            c_csi_a.GriTitoloColonne(0).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            c_csi_a.GriTitoloColonne(0).TipoDatoGrandezza = UMisGrandezza.Nessuna
            c_csi_a.GriTitoloColonne(0).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno
            c_csi_a.GriTitoloColonne(1).Larghezza = 70
            c_csi_a.GriTitoloColonne(1).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            c_csi_a.GriTitoloColonne(1).TipoDatoGrandezza = UMisGrandezza.Nessuna
            c_csi_a.GriTitoloColonne(1).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno
        Else
            c_csi_a.GriImposta(5, 2, False)
            c_csi_a.GriTitoloColLar = 40
            c_csi_a.GriTitoloColonne(0).Larghezza = 70
            c_csi_a.GriTitoloColonne(0).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            c_csi_a.GriTitoloColonne(0).TipoDatoGrandezza = UMisGrandezza.Nessuna
            c_csi_a.GriTitoloColonne(0).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno
            c_csi_a.GriTitoloColonne(1).Larghezza = 70
            c_csi_a.GriTitoloColonne(1).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            c_csi_a.GriTitoloColonne(1).TipoDatoGrandezza = UMisGrandezza.Nessuna
            c_csi_a.GriTitoloColonne(1).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno
        End If

        ' When called from the constructor, this load runs while m_DisattivaEvento is still True.
        CtrAggiorna()
    End Sub

    ''' <summary>
    ''' Copies the globals of the active norm into the controls. Any norm other than EC uses the NTC
    ''' set.
    ''' </summary>
    Private Sub CtrAggiorna()
        If NOR_nor = NormativaUsata.EC Then
            c_M1_k0.NumValore = NOR_EC_M1_k0
            c_M2_k0.NumValore = NOR_EC_M2_k0
        Else
            c_M1_k0.NumValore = NOR_NTC_M1_k0
            c_M2_k0.NumValore = NOR_NTC_M2_k0
        End If

        ' Grid row r holds anchor r+1, column 0 holds the csi3 factor and column 1 the csi4
        ' factor. For example, cell (3,1) shows NOR_EC_csi4_a4 under EC, or NOR_NTC_csi4_a4
        ' otherwise.
        If NOR_nor = NormativaUsata.EC Then
            c_csi_a.GriValoreNumero(0, 0) = NOR_EC_csi3_a1
            c_csi_a.GriValoreNumero(0, 1) = NOR_EC_csi4_a1
            c_csi_a.GriValoreNumero(1, 0) = NOR_EC_csi3_a2
            c_csi_a.GriValoreNumero(1, 1) = NOR_EC_csi4_a2
            c_csi_a.GriValoreNumero(2, 0) = NOR_EC_csi3_a3
            c_csi_a.GriValoreNumero(2, 1) = NOR_EC_csi4_a3
            c_csi_a.GriValoreNumero(3, 0) = NOR_EC_csi3_a4
            c_csi_a.GriValoreNumero(3, 1) = NOR_EC_csi4_a4
            c_csi_a.GriValoreNumero(4, 0) = NOR_EC_csi3_a5
            c_csi_a.GriValoreNumero(4, 1) = NOR_EC_csi4_a5
        Else
            c_csi_a.GriValoreNumero(0, 0) = NOR_NTC_csi3_a1
            c_csi_a.GriValoreNumero(0, 1) = NOR_NTC_csi4_a1
            c_csi_a.GriValoreNumero(1, 0) = NOR_NTC_csi3_a2
            c_csi_a.GriValoreNumero(1, 1) = NOR_NTC_csi4_a2
            c_csi_a.GriValoreNumero(2, 0) = NOR_NTC_csi3_a3
            c_csi_a.GriValoreNumero(2, 1) = NOR_NTC_csi4_a3
            c_csi_a.GriValoreNumero(3, 0) = NOR_NTC_csi3_a4
            c_csi_a.GriValoreNumero(3, 1) = NOR_NTC_csi4_a4
            c_csi_a.GriValoreNumero(4, 0) = NOR_NTC_csi3_a5
            c_csi_a.GriValoreNumero(4, 1) = NOR_NTC_csi4_a5
        End If

    End Sub
    ''' <summary>
    ''' Rejects zero and negative factors: typing 0 or -1 is refused, while 0.5 is accepted. Unlike
    ''' the grid, this field has no upper limit.
    ''' </summary>
    Private Sub c_M1_k0_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_M1_k0.ISNumTextChanging
        If e.ValoreNuovo <= 0 Then
            e.ConsentiModifica = False
            Exit Sub
        End If
        e.ConsentiModifica = True
    End Sub
    ''' <summary>
    ''' Runs after an accepted edit and stores the value only in the global of the active norm,
    ''' leaving the other norm's value untouched.
    ''' </summary>
    Private Sub c_M1_k0_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_M1_k0.ISNumTextChanged
        If NOR_nor = NormativaUsata.EC Then
            NOR_EC_M1_k0 = c_M1_k0.NumValore
        Else
            NOR_NTC_M1_k0 = c_M1_k0.NumValore
        End If
    End Sub
    ''' <summary>
    ''' Same positive-only rule as for c_M1_k0: 0 and negative values are refused.
    ''' </summary>
    Private Sub c_M2_k0_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_M2_k0.ISNumTextChanging
        If e.ValoreNuovo <= 0 Then
            e.ConsentiModifica = False
            Exit Sub
        End If
        e.ConsentiModifica = True
    End Sub

    ''' <summary>
    ''' Stores the accepted M2 factor in the EC or NTC global, mirroring the M1 handler.
    ''' </summary>
    Private Sub c_M2_k0_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_M2_k0.ISNumTextChanged
        If NOR_nor = NormativaUsata.EC Then
            NOR_EC_M2_k0 = c_M2_k0.NumValore
        Else
            NOR_NTC_M2_k0 = c_M2_k0.NumValore
        End If
    End Sub

#Region "Griglia Coefficienti correlazione"
    ''' <summary>
    ''' Accepts only values in the range (0, 10]: 10 is allowed, but 0 and 10.01 are refused. During
    ''' the constructor's load, it returns without touching ConsentiModifica, leaving the control's
    ''' own default in place.
    ''' </summary>
    Private Sub c_csi_a_ISGriTextChanging(ByVal sender As Object, ByVal e As CtrGriStringhe.ISGriTextChangingEventArgs) Handles c_csi_a.ISGriTextChanging
        If m_DisattivaEvento Then Return
        ' Refusal is the starting point; only the range test below can allow the edit.
        e.ConsentiModifica = False
        If e.ValoreNumeroNuovo > 0 AndAlso e.ValoreNumeroNuovo <= 10 Then
            e.ConsentiModifica = True
        End If
    End Sub
    ''' <summary>
    ''' Writes an accepted cell back to its global, using the same row and column mapping as
    ''' CtrAggiorna. The outer Select picks the row and the middle one the column. The inner Select
    ''' repeats the row test, so it always matches the outer one. Editing row 2, column 1 under EC
    ''' therefore sets NOR_EC_csi4_a3. Indices outside rows 0 to 4 or columns 0 to 1 store nothing.
    ''' </summary>
    Private Sub c_csi_a_ISGriTextChanged(ByVal sender As Object, ByVal e As CtrGriStringhe.ISGriIndexEventArgs) Handles c_csi_a.ISGriTextChanged
        If m_DisattivaEvento Then Return

        If NOR_nor = NormativaUsata.EC Then
            Select Case e.IRig
                Case 0
                    Select Case e.ICol
                        Case 0
                            Select Case e.IRig
                                Case 0
                                    NOR_EC_csi3_a1 = c_csi_a.GriValoreNumero(e.IRig, e.ICol)
                            End Select
                        Case 1
                            Select Case e.IRig
                                Case 0
                                    NOR_EC_csi4_a1 = c_csi_a.GriValoreNumero(e.IRig, e.ICol)
                            End Select
                    End Select
                Case 1
                    Select Case e.ICol
                        Case 0
                            Select Case e.IRig
                                Case 1
                                    NOR_EC_csi3_a2 = c_csi_a.GriValoreNumero(e.IRig, e.ICol)
                            End Select
                        Case 1
                            Select Case e.IRig
                                Case 1
                                    NOR_EC_csi4_a2 = c_csi_a.GriValoreNumero(e.IRig, e.ICol)
                            End Select
                    End Select
                Case 2
                    Select Case e.ICol
                        Case 0
                            Select Case e.IRig
                                Case 2
                                    NOR_EC_csi3_a3 = c_csi_a.GriValoreNumero(e.IRig, e.ICol)
                            End Select
                        Case 1
                            Select Case e.IRig
                                Case 2
                                    NOR_EC_csi4_a3 = c_csi_a.GriValoreNumero(e.IRig, e.ICol)
                            End Select
                    End Select
                Case 3
                    Select Case e.ICol
                        Case 0
                            Select Case e.IRig
                                Case 3
                                    NOR_EC_csi3_a4 = c_csi_a.GriValoreNumero(e.IRig, e.ICol)
                            End Select
                        Case 1
                            Select Case e.IRig
                                Case 3
                                    NOR_EC_csi4_a4 = c_csi_a.GriValoreNumero(e.IRig, e.ICol)
                            End Select
                    End Select
                Case 4
                    Select Case e.ICol
                        Case 0
                            Select Case e.IRig
                                Case 4
                                    NOR_EC_csi3_a5 = c_csi_a.GriValoreNumero(e.IRig, e.ICol)
                            End Select
                        Case 1
                            Select Case e.IRig
                                Case 4
                                    NOR_EC_csi4_a5 = c_csi_a.GriValoreNumero(e.IRig, e.ICol)
                            End Select
                    End Select
            End Select
        Else
            ' Same row and column mapping as the EC branch, but targeting the NTC globals.
            Select Case e.IRig
                Case 0
                    Select Case e.ICol
                        Case 0
                            Select Case e.IRig
                                Case 0
                                    NOR_NTC_csi3_a1 = c_csi_a.GriValoreNumero(e.IRig, e.ICol)
                            End Select
                        Case 1
                            Select Case e.IRig
                                Case 0
                                    NOR_NTC_csi4_a1 = c_csi_a.GriValoreNumero(e.IRig, e.ICol)
                            End Select
                    End Select
                Case 1
                    Select Case e.ICol
                        Case 0
                            Select Case e.IRig
                                Case 1
                                    NOR_NTC_csi3_a2 = c_csi_a.GriValoreNumero(e.IRig, e.ICol)
                            End Select
                        Case 1
                            Select Case e.IRig
                                Case 1
                                    NOR_NTC_csi4_a2 = c_csi_a.GriValoreNumero(e.IRig, e.ICol)
                            End Select
                    End Select
                Case 2
                    Select Case e.ICol
                        Case 0
                            Select Case e.IRig
                                Case 2
                                    NOR_NTC_csi3_a3 = c_csi_a.GriValoreNumero(e.IRig, e.ICol)
                            End Select
                        Case 1
                            Select Case e.IRig
                                Case 2
                                    NOR_NTC_csi4_a3 = c_csi_a.GriValoreNumero(e.IRig, e.ICol)
                            End Select
                    End Select
                Case 3
                    Select Case e.ICol
                        Case 0
                            Select Case e.IRig
                                Case 3
                                    NOR_NTC_csi3_a4 = c_csi_a.GriValoreNumero(e.IRig, e.ICol)
                            End Select
                        Case 1
                            Select Case e.IRig
                                Case 3
                                    NOR_NTC_csi4_a4 = c_csi_a.GriValoreNumero(e.IRig, e.ICol)
                            End Select
                    End Select
                Case 4
                    Select Case e.ICol
                        Case 0
                            Select Case e.IRig
                                Case 4
                                    NOR_NTC_csi3_a5 = c_csi_a.GriValoreNumero(e.IRig, e.ICol)
                            End Select
                        Case 1
                            Select Case e.IRig
                                Case 4
                                    NOR_NTC_csi4_a5 = c_csi_a.GriValoreNumero(e.IRig, e.ICol)
                            End Select
                    End Select
            End Select
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Only closes the form, because the change handlers have already stored every accepted edit.
    ''' </summary>
    Private Sub Conferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Conferma.Click
        Me.Close()
    End Sub


End Class
