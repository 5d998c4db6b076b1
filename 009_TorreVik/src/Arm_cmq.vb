' Computes, on load, the reinforcement area needed at each intermediate elevation under the
' ultimate-limit-state load cases, then builds a report from those areas and shows it in the
' embedded browser. The toolbar buttons copy the shown report to the clipboard or close the form,
' and the three language routines set tooltip and title text.
Imports IS_Esterni
Imports MideVan
Imports IS_ProGeo

Public Class Arm_cmq

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        WGui.ScalaFontDpi(Me, 96)
    End Sub

    Private Sub AggiornaLinguaIt()
        ToolStripButton3.ToolTipText = "chiudi"
        ToolStripButton2.ToolTipText = "copia in memoria..."
        Me.Text = "Suggerimenti Armatura"
    End Sub

    Private Sub AggiornaLinguaEn()
        ToolStripButton3.ToolTipText = "close"
        ToolStripButton2.ToolTipText = "copy in memory..."
        Me.Text = "Reinforcements proposal"
    End Sub

    Private Sub AggiornaLinguaFr()
        ToolStripButton3.ToolTipText = "quitter"
        ToolStripButton2.ToolTipText = "copie en mémoire..."
        Me.Text = "Proposition des armatures"
    End Sub

    Private Sub Arm_cmq_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        CalcolaCmq()
    End Sub

    ''' <summary>
    ''' The required area at each elevation is the largest value over all SLU and SLU_GEO cases, so
    ''' RIS_AreaRic holds an envelope that the report routine then reads.
    ''' </summary>
    Private Sub CalcolaCmq()
        Dim quo_sez As Double
        Dim ni0 As Double
        Dim D As Double
        Dim As_rich As Double
        ni0 = 0
        ' Any code other than EC takes the NTC design strength.
        If NOR_nor = NormativaUsata.EC Then
            ni0 = MAT1_EC_acc_fyd
        Else
            ni0 = MAT1_NTC_acc_fyd
        End If
        D = 25
        ' Only elevations 1 to RIS_num_elv - 2 are reset and computed; the first and last are left
        ' untouched, and with fewer than three elevations nothing is computed.
        For j As Integer = 1 To RIS_num_elv - 2
            RIS_AreaRic(j) = 0
        Next
        For ncas As Integer = 0 To CAS1_num - 1
            If CAS1_tipo(ncas) = tipo_cas.SLU Or CAS1_tipo(ncas) = tipo_cas.SLU_GEO Then
                For i As Integer = 1 To RIS_num_elv - 2
                    Dim nco3 As Integer = co3_concio_da_z_(RIS_quo_elv(i), 0)
                    Dim zi As Double
                    Dim zs As Double
                    co3_estremi_z(nco3, zi, zs)
                    Dim ps As Integer = ESG1_elev_punSez_sup(nco3)
                    Dim pi As Integer = ESG1_elev_punSez_inf(nco3)
                    ' If the section cannot be built here, this case adds nothing at this
                    ' elevation.
                    If se3_calcola_sezione_intermedia_(se2_nro, RIS_quo_elv(i), ps, zi, pi, zs) Then
                        '---------- verifica presso-flessione
                        quo_sez = se3_estradosso_sup_(se2_nro, False) - se3_estradosso_inf_(se2_nro, False)
                        'sottrazione del copriferro (D v.9) se di elemento di bordo.....
                        quo_sez = quo_sez - cp1_Cprf
                        '  As_rich = MO (kNm) / (ZETA * Dmi (m)) / fyd (kN/cmq) [cmq]
                        As_rich = Math.Abs(RIS_sol_elv_Mom(i, ncas)) / (0.9 * quo_sez) / ni0
                        ' Example: moment 100, depth 0.5 after cover, strength 40 gives 100 / 0.45
                        ' / 40 ≈ 5.56; taking the absolute value makes moments of either sign
                        ' count alike.
                        RIS_AreaRic(i) = Math.Max(RIS_AreaRic(i), As_rich)
                    End If
                Next
            End If
        Next
        Dim lingua As String = g_dp.CodiceLingua
        Dim q As New RelRelazione
        Cap_AreaRichiesta(q, lingua, g_dp.UnitaMisura)
        RelApriWebCtr(q, WebBrowser1)
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Dim param As Object
        param = ""
        WebBrowser1.Document.ExecCommand("SelectAll", False, param)
        WebBrowser1.Document.ExecCommand("Copy", False, param)
        WebBrowser1.Document.ExecCommand("Refresh", False, param)
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Me.Close()
    End Sub
End Class
