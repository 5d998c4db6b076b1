' Edits, in a dialog, the serviceability limits of two design-code sets: a 2×3 grid of crack-width
' limits and three positive coefficients k1, k2 and k3. Module1_mur.NOR_nor picks which global
' set, the NOR_EC_ or the NOR_NTC_ variables, is shown and written; any value other than EC means
' the NTC set. The constructor formats the controls and loads the globals while grid events are
' suppressed, then enables them. After that, each accepted edit or paste is written straight back
' to the globals, so closing needs no save step.
Imports Microsoft.VisualBasic
Imports System
Imports System.ComponentModel
Imports System.Windows.Forms
Imports vb = Microsoft.VisualBasic
Imports MideVan

Public Class Fessurazione

    ''' <summary>Flag di disattivazione degli eventi di modifica della griglia.</summary>
    Private m_DisattivaEvento As Boolean = True

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        WGui.ScalaFontDpi(Me, 96)

        ' Runs while m_DisattivaEvento is still True, so loading the grid does not trigger
        ' validation or write the same values back to the globals.
        CtrImposta()

        ' From here on, grid edits reach the globals.
        m_DisattivaEvento = False

        ' Lingua di default.
        AggiornaLingua(False)
    End Sub

    ''' <summary>
    ''' forza matters only for the Italian case. With "en" or "fr" (case-insensitive) those texts
    ''' are always applied. For any other code the Italian texts are applied only when forza is
    ''' True; otherwise caption, button and labels keep their current text. The grid titles below
    ''' are reset on every call, whatever the language.
    ''' </summary>
    Public Sub AggiornaLingua(ByVal forza As Boolean)

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            AggiornaLinguaEn()
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            AggiornaLinguaFr()
        Else
            If forza Then
                AggiornaLinguaIt()
            End If
        End If

        ' 
        ' Imposta titoli colonne e righe.
        ' 
        Me.c_limf.GriTitoloColonne(0).Titolo = lin_txt_(Cond_Amb.ordinario, g_dp.CodiceLingua)
        ' Column order 0 = ordinario, 1 = aggressivo, 2 = molto_aggressivo must match the
        ' ordi/aggr/moag mapping in CtrAggiorna and the change handlers. Descrizione just copies
        ' the translated Titolo.
        Me.c_limf.GriTitoloColonne(0).Descrizione = Me.c_limf.GriTitoloColonne(0).Titolo

        Me.c_limf.GriTitoloColonne(1).Titolo = lin_txt_(Cond_Amb.aggressivo, g_dp.CodiceLingua)
        Me.c_limf.GriTitoloColonne(1).Descrizione = Me.c_limf.GriTitoloColonne(1).Titolo

        Me.c_limf.GriTitoloColonne(2).Titolo = lin_txt_(Cond_Amb.molto_aggressivo, g_dp.CodiceLingua)
        Me.c_limf.GriTitoloColonne(2).Descrizione = Me.c_limf.GriTitoloColonne(2).Titolo

        ' Row 0 corresponds to the *_freq globals and row 1 to the *_qper globals, the same
        ' indices CtrAggiorna and the handlers use.
        Me.c_limf.GriTitoloRighe(0).Titolo = lin_txt_(tipo_cas.Frequente, g_dp.CodiceLingua)
        Me.c_limf.GriTitoloRighe(0).Descrizione = Me.c_limf.GriTitoloRighe(0).Titolo

        Me.c_limf.GriTitoloRighe(1).Titolo = lin_txt_(tipo_cas.Quasi_Perm, g_dp.CodiceLingua)
        Me.c_limf.GriTitoloRighe(1).Descrizione = Me.c_limf.GriTitoloRighe(1).Titolo

    End Sub

    ''' <summary>
    ''' Reached only when AggiornaLingua is called with forza True and the language code is neither
    ''' en nor fr.
    ''' </summary>
    Private Sub AggiornaLinguaIt()
        Conferma.Text = "      Chiudi"
        Me.Text = "Verifica delle tensioni e Fessurazione"

        Me.Label1.Text = "Limiti di apertura delle fessure"
        Me.Label2.Text = "Tensione massima di compressione del calcestruzzo nelle condizioni di esercizio"
        Me.Label3.Text = "Tensione massima dell’acciaio in condizioni di esercizio"
    End Sub

    Private Sub AggiornaLinguaEn()
        Conferma.Text = "      Close"
        Me.Text = "Stress limitation & Crack width control"

        Me.Label1.Text = "Crack width limits"
        Me.Label2.Text = "Limits for the compressive stress in the concrete"
        Me.Label3.Text = "Limits for the tensile stresses in the reinforcement"
    End Sub

    Private Sub AggiornaLinguaFr()
        Conferma.Text = "      Fermer"
        Me.Text = "Containte limite & ouverture des fissures"

        Me.Label1.Text = "Max ouverture des fissures"
        Me.Label2.Text = "Limites de la contrainte de compression dans le béton"
        Me.Label3.Text = "Limites pour les contraintes de traction dans l'armature"
    End Sub

    ''' <summary>
    ''' Called only from the constructor, before events are enabled; sets display formats once, then
    ''' loads the current values through CtrAggiorna.
    ''' </summary>
    Private Sub CtrImposta()

        Me.c_limf.GriImposta(0, 3, False)
        Me.c_limf.GriTitoloColLar = 140

        ' Each of the three columns is numeric, in the Lunghezza quantity with unit index 2 and no
        ' rounding, so limits are shown as stored.
        Me.c_limf.GriTitoloColonne.Item(0).Larghezza = 140
        Me.c_limf.GriTitoloColonne.Item(0).TipoDato = CtrGriStringhe.TabTipoDato.Numero
        Me.c_limf.GriTitoloColonne.Item(0).TipoDatoGrandezza = UMisGrandezza.Lunghezza
        Me.c_limf.GriTitoloColonne.Item(0).TipoDatoIndiceUnita = 2
        Me.c_limf.GriTitoloColonne.Item(0).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno

        Me.c_limf.GriTitoloColonne.Item(1).Larghezza = 140
        Me.c_limf.GriTitoloColonne.Item(1).TipoDato = CtrGriStringhe.TabTipoDato.Numero
        Me.c_limf.GriTitoloColonne.Item(1).TipoDatoGrandezza = UMisGrandezza.Lunghezza
        Me.c_limf.GriTitoloColonne.Item(1).TipoDatoIndiceUnita = 2
        Me.c_limf.GriTitoloColonne.Item(1).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno

        Me.c_limf.GriTitoloColonne.Item(2).Larghezza = 140
        Me.c_limf.GriTitoloColonne.Item(2).TipoDato = CtrGriStringhe.TabTipoDato.Numero
        Me.c_limf.GriTitoloColonne.Item(2).TipoDatoGrandezza = UMisGrandezza.Lunghezza
        Me.c_limf.GriTitoloColonne.Item(2).TipoDatoIndiceUnita = 2
        Me.c_limf.GriTitoloColonne.Item(2).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno

        ' k1–k3 are shown as non-dimensional numbers (UMis.Dimensione.NONDIM), also without
        ' rounding.
        Me.c_lt_k1.NumGrandezza = New UMisGrandezza("", UMis.Dimensione.NONDIM, UMis.TipoDimensione.ASSOLUTA, 1.0)
        Me.c_lt_k1.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno
        Me.c_lt_k2.NumGrandezza = New UMisGrandezza("", UMis.Dimensione.NONDIM, UMis.TipoDimensione.ASSOLUTA, 1.0)
        Me.c_lt_k2.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno
        Me.c_lt_k3.NumGrandezza = New UMisGrandezza("", UMis.Dimensione.NONDIM, UMis.TipoDimensione.ASSOLUTA, 1.0)
        Me.c_lt_k3.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno
        CtrAggiorna()
    End Sub

    ''' <summary>
    ''' Copies the active code's globals into the controls. Cell (row, col) maps row 0 to *_freq,
    ''' row 1 to *_qper, and columns 0/1/2 to ordi/aggr/moag. Example: with NOR_nor = EC, cell (1,
    ''' 2) shows NOR_EC_fessl_moag_qper. Both callers have m_DisattivaEvento set to True at this
    ''' point, so the grid handlers do not echo these assignments back.
    ''' </summary>
    Private Sub CtrAggiorna()

        If Module1_mur.NOR_nor = NormativaUsata.EC Then
            Me.c_limf.GriNumRig = 2
            Me.c_limf.GriValoreNumero(0, 0) = NOR_EC_fessl_ordi_freq
            Me.c_limf.GriValoreNumero(0, 1) = NOR_EC_fessl_aggr_freq
            Me.c_limf.GriValoreNumero(0, 2) = NOR_EC_fessl_moag_freq
            Me.c_limf.GriValoreNumero(1, 0) = NOR_EC_fessl_ordi_qper
            Me.c_limf.GriValoreNumero(1, 1) = NOR_EC_fessl_aggr_qper
            Me.c_limf.GriValoreNumero(1, 2) = NOR_EC_fessl_moag_qper
        Else
            Me.c_limf.GriNumRig = 2
            Me.c_limf.GriValoreNumero(0, 0) = NOR_NTC_fessl_ordi_freq
            Me.c_limf.GriValoreNumero(0, 1) = NOR_NTC_fessl_aggr_freq
            Me.c_limf.GriValoreNumero(0, 2) = NOR_NTC_fessl_moag_freq
            Me.c_limf.GriValoreNumero(1, 0) = NOR_NTC_fessl_ordi_qper
            Me.c_limf.GriValoreNumero(1, 1) = NOR_NTC_fessl_aggr_qper
            Me.c_limf.GriValoreNumero(1, 2) = NOR_NTC_fessl_moag_qper
        End If

        ' The k1–k3 handlers do not check m_DisattivaEvento; if these assignments raise
        ' ISNumTextChanged, the handlers only store the same value in the same global.
        If Module1_mur.NOR_nor = NormativaUsata.EC Then
            Me.c_lt_k1.NumValore = NOR_EC_ltenc_k1
            Me.c_lt_k2.NumValore = NOR_EC_ltenc_k2
            Me.c_lt_k3.NumValore = NOR_EC_ltenc_k3
        Else
            Me.c_lt_k1.NumValore = NOR_NTC_ltenc_k1
            Me.c_lt_k2.NumValore = NOR_NTC_ltenc_k2
            Me.c_lt_k3.NumValore = NOR_NTC_ltenc_k3

        End If


    End Sub

    ''' <summary>
    ''' Validates a grid edit before it is accepted: only values in (0, 1] pass. For example, 0.3 or
    ''' 1 is accepted, while 0 or 1.2 is refused. While m_DisattivaEvento is True the handler
    ''' returns without touching ConsentiModifica, leaving the control's own default.
    ''' </summary>
    Private Sub c_limf_ISGriTextChanging(ByVal sender As System.Object, ByVal e As CtrGriStringhe.ISGriTextChangingEventArgs) Handles c_limf.ISGriTextChanging
        If m_DisattivaEvento = True Then Exit Sub

        e.ConsentiModifica = False
        If e.ValoreNumeroNuovo > 0.0 AndAlso _
            e.ValoreNumeroNuovo <= 1.0 Then
            e.ConsentiModifica = True
        End If

    End Sub

    ''' <summary>
    ''' Writes an accepted cell back to the matching global of the active code, reading the value
    ''' from the grid. For example, an edit at IRig 1, ICol 0 under NTC sets
    ''' NOR_NTC_fessl_ordi_qper. Indices outside rows 0–1 and columns 0–2 fall through every Select
    ''' Case and change nothing.
    ''' </summary>
    Private Sub c_limf_ISGriTextChanged(ByVal sender As Object, ByVal e As MideVan.CtrGriStringhe.ISGriIndexEventArgs) Handles c_limf.ISGriTextChanged
        If m_DisattivaEvento = True Then Exit Sub

        If Module1_mur.NOR_nor = NormativaUsata.EC Then
            Select Case e.ICol
                Case 0
                    Select Case e.IRig
                        Case 0
                            NOR_EC_fessl_ordi_freq = Me.c_limf.GriValoreNumero(e.IRig, e.ICol)
                        Case 1
                            NOR_EC_fessl_ordi_qper = Me.c_limf.GriValoreNumero(e.IRig, e.ICol)
                    End Select
                Case 1
                    Select Case e.IRig
                        Case 0
                            NOR_EC_fessl_aggr_freq = Me.c_limf.GriValoreNumero(e.IRig, e.ICol)
                        Case 1
                            NOR_EC_fessl_aggr_qper = Me.c_limf.GriValoreNumero(e.IRig, e.ICol)
                    End Select
                Case 2
                    Select Case e.IRig
                        Case 0
                            NOR_EC_fessl_moag_freq = Me.c_limf.GriValoreNumero(e.IRig, e.ICol)
                        Case 1
                            NOR_EC_fessl_moag_qper = Me.c_limf.GriValoreNumero(e.IRig, e.ICol)
                    End Select
            End Select
        Else
            Select Case e.ICol
                Case 0
                    Select Case e.IRig
                        Case 0
                            NOR_NTC_fessl_ordi_freq = Me.c_limf.GriValoreNumero(e.IRig, e.ICol)
                        Case 1
                            NOR_NTC_fessl_ordi_qper = Me.c_limf.GriValoreNumero(e.IRig, e.ICol)
                    End Select
                Case 1
                    Select Case e.IRig
                        Case 0
                            NOR_NTC_fessl_aggr_freq = Me.c_limf.GriValoreNumero(e.IRig, e.ICol)
                        Case 1
                            NOR_NTC_fessl_aggr_qper = Me.c_limf.GriValoreNumero(e.IRig, e.ICol)
                    End Select
                Case 2
                    Select Case e.IRig
                        Case 0
                            NOR_NTC_fessl_moag_freq = Me.c_limf.GriValoreNumero(e.IRig, e.ICol)
                        Case 1
                            NOR_NTC_fessl_moag_qper = Me.c_limf.GriValoreNumero(e.IRig, e.ICol)
                    End Select
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Accepts only a pasted block of exactly the grid's size, 2 rows by 3 columns after
    ''' CtrAggiorna. Any other shape is dropped before anything is written, and the grid is not
    ''' reloaded.
    ''' </summary>
    Private Sub c_limf_pm_ISGriPaste(ByVal sender As System.Object, ByVal e As CtrGriStringhe.ISGriClipboardEventArgs) Handles c_limf.ISGriPaste
        If e.NumRig <> c_limf.GriNumRig Then Exit Sub
        If e.NumCol <> c_limf.GriNumCol Then Exit Sub

        If Module1_mur.NOR_nor = NormativaUsata.EC Then
            Dim matrice As String(,) = e.Matrice
            Try
                ' Double.Parse follows the current culture, so the decimal separator must
                ' match it. If a cell fails to parse or is outside (0, 1], the cells before it
                ' keep their new values and the rest keep their old ones.
                NOR_EC_fessl_ordi_freq = LeggiLimite(matrice(0, 0))
                NOR_EC_fessl_aggr_freq = LeggiLimite(matrice(0, 1))
                NOR_EC_fessl_moag_freq = LeggiLimite(matrice(0, 2))

                NOR_EC_fessl_ordi_qper = LeggiLimite(matrice(1, 0))
                NOR_EC_fessl_aggr_qper = LeggiLimite(matrice(1, 1))
                NOR_EC_fessl_moag_qper = LeggiLimite(matrice(1, 2))
            Catch ex As Exception
            End Try
        Else
            ' Same cell-to-global mapping and partial-update behaviour as the EC branch, applied
            ' to the NTC variables.
            Dim matrice As String(,) = e.Matrice
            Try
                NOR_NTC_fessl_ordi_freq = LeggiLimite(matrice(0, 0))
                NOR_NTC_fessl_aggr_freq = LeggiLimite(matrice(0, 1))
                NOR_NTC_fessl_moag_freq = LeggiLimite(matrice(0, 2))

                NOR_NTC_fessl_ordi_qper = LeggiLimite(matrice(1, 0))
                NOR_NTC_fessl_aggr_qper = LeggiLimite(matrice(1, 1))
                NOR_NTC_fessl_moag_qper = LeggiLimite(matrice(1, 2))
            Catch ex As Exception
            End Try
        End If

        ' The grid is reloaded after every full-size paste, even one that failed partway, so it
        ' shows what was actually stored. Suppressing events keeps the reload from being validated
        ' and written back again.
        m_DisattivaEvento = True
        CtrAggiorna()
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Parses a pasted crack-width limit and accepts it only in the range (0, 1].
    ''' </summary>
    Private Shared Function LeggiLimite(ByVal testo As String) As Double
        ' A null cell makes Double.Parse throw as well, so every bad cell reaches the caller's
        ' Catch. For example, "1" passes because the upper bound is inclusive, while "0" throws.
        Dim valore As Double = Double.Parse(testo)
        If Not (valore > 0.0 AndAlso valore <= 1.0) Then Throw New FormatException()
        Return valore
    End Function

    ''' <summary>
    ''' k1 must be strictly positive with no upper bound: 0.6 or 2 is accepted, 0 or -0.5 is
    ''' refused. Unlike the grid validator, this one ignores m_DisattivaEvento.
    ''' </summary>
    Private Sub c_lt_k1_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_lt_k1.ISNumTextChanging
        e.ConsentiModifica = True
        If e.ValoreNuovo <= 0.0 Then
            e.ConsentiModifica = False
        End If
    End Sub
    ''' <summary>
    ''' Stores the value in the k1 global of whichever code is active at the moment of the edit.
    ''' </summary>
    Private Sub c_lt_k1_ISNumTextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles c_lt_k1.ISNumTextChanged
        If Module1_mur.NOR_nor = NormativaUsata.EC Then
            NOR_EC_ltenc_k1 = c_lt_k1.NumValore
        Else
            NOR_NTC_ltenc_k1 = c_lt_k1.NumValore
        End If
    End Sub
    ''' <summary>
    ''' Same strictly-positive rule as k1, with no upper bound.
    ''' </summary>
    Private Sub c_lt_k2_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_lt_k2.ISNumTextChanging
        e.ConsentiModifica = True
        If e.ValoreNuovo <= 0.0 Then
            e.ConsentiModifica = False
        End If
    End Sub
    ''' <summary>
    ''' Same write-back as k1: EC or NTC global chosen by NOR_nor at edit time.
    ''' </summary>
    Private Sub c_lt_k2_ISNumTextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles c_lt_k2.ISNumTextChanged
        If Module1_mur.NOR_nor = NormativaUsata.EC Then
            NOR_EC_ltenc_k2 = c_lt_k2.NumValore
        Else
            NOR_NTC_ltenc_k2 = c_lt_k2.NumValore
        End If
    End Sub
    ''' <summary>
    ''' Same strictly-positive rule as k1 and k2.
    ''' </summary>
    Private Sub c_lt_k3_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_lt_k3.ISNumTextChanging
        e.ConsentiModifica = True
        If e.ValoreNuovo <= 0.0 Then
            e.ConsentiModifica = False
        End If
    End Sub
    ''' <summary>
    ''' Same write-back as k1 and k2, for the k3 globals.
    ''' </summary>
    Private Sub c_lt_k3_ISNumTextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles c_lt_k3.ISNumTextChanged
        If Module1_mur.NOR_nor = NormativaUsata.EC Then
            NOR_EC_ltenc_k3 = c_lt_k3.NumValore
        Else
            NOR_NTC_ltenc_k3 = c_lt_k3.NumValore
        End If
    End Sub

    ''' <summary>
    ''' Only closes the dialog: edits were already written to the globals as they were made, so
    ''' nothing is saved or discarded here.
    ''' </summary>
    Private Sub Conferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Conferma.Click
        Me.Close()
    End Sub
End Class
