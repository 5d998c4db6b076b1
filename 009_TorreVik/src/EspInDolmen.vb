' Lets the user choose a load case and a wall-top elevation, previews the pressure at the start
' and end of the computed profile, and exports the pressures through
' ImportaEsporta.EsportaPressioniInDolmen. The constructor configures the controls, then applies
' the language texts. CtrAggiornaPres reads the shared arrays ris_Z and ris_P_H, and it runs again
' whenever the load case, the sign option or the elevation text changes. The confirm button passes
' the same inputs plus the c_ncar value to the export.
Imports MideVan

Public Class EspInDolmen

#Region "Inizializzazione"

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        WGui.ScalaFontDpi(Me, 96)

        CtrImposta()
        ' With False, the Italian texts are written only when forced, so for languages other than
        ' en or fr the designer texts stay as they are.
        AggiornaLingua(False)

    End Sub

    Private Sub CtrImposta()

        ' Stays -1 when no load case has type Caratteristica, so nothing is selected and the
        ' preview shows zeros.
        Dim ic_in As Integer = -1

        c_cascar.BeginUpdate()
        c_cascar.Items.Clear()
        For ic As Integer = 0 To CAS1_num - 1
            c_cascar.Items.Add(CAS1_nome(ic))
            If ic_in < 0 AndAlso CAS1_tipo(ic) = tipo_cas.Caratteristica Then
                ic_in = ic
            End If
        Next
        ' Changing the index raises SelectedIndexChanged, which runs CtrAggiornaPres before the
        ' numeric fields below are configured; the call at the end repeats it once everything is
        ' set.
        c_cascar.SelectedIndex = ic_in
        c_cascar.EndUpdate()

        ' Elevations are entered as dimensionless numbers shown in the length unit, while the
        ' pressures below use the force-per-volume unit.
        c_ztm.NumGrandezza = New UMisGrandezza("", UMis.Dimensione.Dimensionless, UMis.TipoDimensione.Grandezza_assoluta, 1.0R)
        c_ztm.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Errore_di_presentazione
        c_ztm.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.LungAltrLinearmente)

        c_z0.NumGrandezza = New UMisGrandezza("", UMis.Dimensione.Dimensionless, UMis.TipoDimensione.Grandezza_assoluta, 1.0R)
        c_z0.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Errore_di_presentazione
        c_z0.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.LungAltrLinearmente)

        c_z1.NumGrandezza = New UMisGrandezza("", UMis.Dimensione.Dimensionless, UMis.TipoDimensione.Grandezza_assoluta, 1.0R)
        c_z1.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Errore_di_presentazione
        c_z1.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.LungAltrLinearmente)

        c_p0.NumGrandezza = New UMisGrandezza("", UMis.Dimensione.Peso_x_Volume_5_meno_2, UMis.TipoDimensione.Grandezza_assoluta, 1.0R)
        c_p0.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Errore_di_presentazione
        c_p0.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.ForzaPerUnitaDiVolume)

        c_p1.NumGrandezza = New UMisGrandezza("", UMis.Dimensione.Peso_x_Volume_5_meno_2, UMis.TipoDimensione.Grandezza_assoluta, 1.0R)
        c_p1.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Errore_di_presentazione
        c_p1.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.ForzaPerUnitaDiVolume)

        c_invsgn.Checked = False
        c_desc.Text = "TorreVik"

        CtrAggiornaPres()

    End Sub

    Private Sub CtrAggiornaPres()

        Dim ic_str As Integer = c_cascar.SelectedIndex
        Dim tm_val As Double = c_ztm.NumValore
        Dim inv_sgn As Boolean = c_invsgn.Checked
        ' Without results or a selected load case, all four preview fields are zeroed rather than
        ' left stale.
        If ris_Z_num <= 0 OrElse ic_str < 0 Then
            c_z0.NumValore = 0.0#
            c_z1.NumValore = 0.0#
            c_p0.NumValore = 0.0#
            c_p1.NumValore = 0.0#
            Exit Sub
        End If

        'definisce il primo indice dal quale il valore di Z cambia rispetto a ris_Z(0)
        Dim ind_00 As Integer = 0
        ' Leaves ind_00 on the last entry of the leading run equal to ris_Z(0); for example, ris_Z
        ' = {0, 0, 0, 1.5, 3} gives ind_00 = 2. If every entry is equal, it ends at ris_Z_num - 1,
        ' the same as ind_01.
        For ri As Integer = 1 To ris_Z_num - 1
            If ris_Z(ri) <> ris_Z(ind_00) Then
                Exit For
            End If
            ind_00 = ri
        Next

        Dim ind_01 As Integer = ris_Z_num - 1

        ' Shifts the profile by the wall-top elevation; for example, ris_Z(ind_00) = -3 with
        ' tm_val = 10 shows 7.
        c_z0.NumValore = ris_Z(ind_00) + tm_val
        c_z1.NumValore = ris_Z(ind_01) + tm_val
        ' The sign option only flips the displayed values here; the export receives the same flag
        ' separately.
        If inv_sgn Then
            c_p0.NumValore = -ris_P_H(ind_00, ic_str)
            c_p1.NumValore = -ris_P_H(ind_01, ic_str)
        Else
            c_p0.NumValore = +ris_P_H(ind_00, ic_str)
            c_p1.NumValore = +ris_P_H(ind_01, ic_str)
        End If

    End Sub

#End Region

    Public Overloads Sub AggiornaLingua(ByVal forza As Boolean)

        ' The comparison ignores case, so "EN" or "Fr" also match.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then

            Call AggiornaLinguaEn()
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            Call AggiornaLinguaFr()

        ElseIf forza Then

            Call AggiornaLinguaIt()

        End If

    End Sub

    Private Sub AggiornaLinguaIt()

        c_ztm_txt.Text = "Quota della testa muro nel Dolmen 3D"
        c_cascar_txt.Text = "Caso di carico"
        c_invsgn.Text = "Inverti segno"
        c_desc_txt.Text = "Descrizione"
        bt_cnf.Text = "      Conferma"
        Me.Text = "Esporta carico in dolmen 3D"

    End Sub

    Private Sub AggiornaLinguaEn()

        c_ztm_txt.Text = "Wall's top Z coordinate in Dolmen 3D"
        c_cascar_txt.Text = "Load case"
        c_invsgn.Text = "Change sign"
        c_desc_txt.Text = "Description"
        bt_cnf.Text = "      Apply"
        Me.Text = "Export load in dolmen 3D"

    End Sub

    Private Sub AggiornaLinguaFr()

        c_ztm_txt.Text = "La coordonnée Z de la tête du mur en Dolmen 3D"
        c_cascar_txt.Text = "Cas de charge"
        c_invsgn.Text = "Changer de signe"
        c_desc_txt.Text = "Description"
        bt_cnf.Text = "      Appliquer"
        Me.Text = "Exporter la charge dans dolmen 3D"

    End Sub

    ''' <summary>
    ''' Each of these handlers refreshes the preview from the current inputs.
    ''' </summary>
    Private Sub c_invsgn_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles c_invsgn.CheckedChanged
        CtrAggiornaPres()
    End Sub

    Private Sub c_cascar_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles c_cascar.SelectedIndexChanged
        CtrAggiornaPres()
    End Sub

    Private Sub c_ztm_ISNumTextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles c_ztm.ISNumTextChanged
        CtrAggiornaPres()
    End Sub

    Private Sub bt_cnf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_cnf.Click

        Dim ic_str As Integer = c_cascar.SelectedIndex
        Dim tm_val As Double = c_ztm.NumValore
        Dim inv_sgn As Boolean = c_invsgn.Checked
        Dim str_deb As Integer = CType(c_ncar.Value, Integer)


        Dim mesg_err As String = String.Empty
        Dim stp_ok As Boolean
        stp_ok = ImportaEsporta.EsportaPressioniInDolmen(ic_str, c_desc.Text, tm_val, inv_sgn, str_deb, mesg_err)

        ' A failure with a message shows a warning and leaves the form open, so the user can
        ' change the inputs and retry.
        If stp_ok = False AndAlso Not String.IsNullOrEmpty(mesg_err) Then

            MessageBox.Show(mesg_err, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)


            Exit Sub
        End If

        ' Any other message is shown as information before closing with OK; a false result with an
        ' empty message also reaches this path.
        If Not String.IsNullOrEmpty(mesg_err) Then
            MessageBox.Show(mesg_err, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        'con successo
        DialogResult = System.Windows.Forms.DialogResult.OK

        Me.Close()

    End Sub

    Private Sub btn_ann_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ann.Click

        ' Closes without setting DialogResult here, so no export takes place.
        Me.Close()

    End Sub

End Class
