Imports System.Globalization

''' <summary>
''' Parametri dello spettro di risposta NTC18 (3.2) del sito: localita' o coordinate, vita nominale,
''' classe d'uso e i valori di ag, F0, Tc* del sito ai nove periodi di ritorno di riferimento
''' (allegato B). Con OK calcola per lo SLU e lo SLE scelti il periodo di ritorno
''' TR = -VR / ln(1 - PVR), VR = VN CU (almeno 35 anni), e ne interpola i parametri (allegato A):
''' log p = log p1 + log(p2/p1) log(TR/TR1) / log(TR2/TR1). ag e' in g.
''' </summary>
Public Class EstFrmDolmenNTC18ParSpeRet
  Inherits Form

  ''' <summary>Parametri dello spettro a un periodo di ritorno.</summary>
  Public Class DatiSpettro
    Public Property TR As Double
    Public Property Ag As Double
    Public Property F0 As Double
    Public Property TcStar As Double
  End Class

  ''' <summary>
  ''' Reference return periods in years, in ascending order. Interpola's segment search relies on
  ''' that order, and grid row i and index i of the ag, F0 and Tc* arrays refer to the same period
  ''' TR_RIF(i).
  ''' </summary>
  Private Shared ReadOnly TR_RIF As Double() = {30, 50, 72, 101, 140, 201, 475, 975, 2475}
  Private Shared ReadOnly CLASSI As String() = {"I", "II", "III", "IV"}
  Private Shared ReadOnly CU As Double() = {0.7, 1.0, 1.5, 2.0}

  Private ReadOnly m_loc As New TextBox With {.Dock = DockStyle.Fill}
  Private ReadOnly m_lat As New TextBox With {.Dock = DockStyle.Fill, .Text = "0"}
  Private ReadOnly m_lon As New TextBox With {.Dock = DockStyle.Fill, .Text = "0"}
  Private ReadOnly m_vn As New NumericUpDown With {.Dock = DockStyle.Fill, .Minimum = 1, .Maximum = 1000, .Value = 50}
  Private ReadOnly m_cus As New ComboBox With {.Dock = DockStyle.Fill, .DropDownStyle = ComboBoxStyle.DropDownList}
  Private ReadOnly m_gri As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False,
                                                   .RowHeadersVisible = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}

  Public Property SpeSLUTipo As NorNTC17gen18.TipoSLUSismico = NorNTC17gen18.TipoSLUSismico.SLV
  Public Property SpeSLETipo As NorNTC17gen18.TipoSLESismico = NorNTC17gen18.TipoSLESismico.SLD
  ''' <summary>
  ''' Set by OK_Click when either state could not be interpolated. The failed state's data are then
  ''' a zeroed DatiSpettro, not Nothing.
  ''' </summary>
  Public Property SpeErroreCalcolo As Boolean
  Public Property SpeSLVDati As New DatiSpettro
  Public Property SpeSLDDati As New DatiSpettro

  Public ReadOnly Property SpeUsaLocalita As Boolean
    Get
      ' A location counts as given only when its text is not blank after trimming.
      Return m_loc.Text.Trim().Length > 0
    End Get
  End Property
  Public ReadOnly Property SpeLocalita As String
    Get
      Return m_loc.Text.Trim()
    End Get
  End Property
  Public ReadOnly Property SpeLatitudine As Double
    Get
      ' NaN when the text parses in neither the current nor the invariant culture.
      Return Numero(m_lat.Text)
    End Get
  End Property
  Public ReadOnly Property SpeLongitudine As Double
    Get
      Return Numero(m_lon.Text)
    End Get
  End Property
  Public ReadOnly Property SpeVitaNominale As Double
    Get
      Return m_vn.Value
    End Get
  End Property
  Public ReadOnly Property SpeClasseDUso As String
    Get
      ' With nothing selected, SelectedIndex -1 is raised to 0 and gives class I. The constructor
      ' starts the combo on index 1, class II.
      Return CLASSI(Math.Max(0, m_cus.SelectedIndex))
    End Get
  End Property

  Public Sub New()
    Text = "Parametri dello spettro NTC18"
    StartPosition = FormStartPosition.CenterParent
    ClientSize = New Size(460, 460)
    Dim tl As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .RowCount = 7}
    tl.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 160))
    tl.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
    ' Five fixed 28-pixel rows hold the inputs, row 5 stretches to fit the grid, and row 6 holds
    ' the buttons.
    For i As Integer = 0 To 4
      tl.RowStyles.Add(New RowStyle(SizeType.Absolute, 28))
    Next
    tl.RowStyles.Add(New RowStyle(SizeType.Percent, 100))
    tl.RowStyles.Add(New RowStyle(SizeType.Absolute, 36))
    Aggiungi(tl, 0, "Località", m_loc)
    Aggiungi(tl, 1, "Latitudine", m_lat)
    Aggiungi(tl, 2, "Longitudine", m_lon)
    Aggiungi(tl, 3, "Vita nominale [anni]", m_vn)
    m_cus.Items.AddRange(CLASSI)
    m_cus.SelectedIndex = 1
    Aggiungi(tl, 4, "Classe d'uso", m_cus)
    m_gri.Columns.Add("tr", "TR [anni]")
    m_gri.Columns.Add("ag", "ag [g]")
    m_gri.Columns.Add("f0", "F0")
    m_gri.Columns.Add("tc", "Tc* [s]")
    ' Only the TR column is locked; the ag, F0 and Tc* cells start empty and must be filled by the
    ' user.
    m_gri.Columns(0).ReadOnly = True
    For Each tr As Double In TR_RIF
      m_gri.Rows.Add(tr.ToString(CultureInfo.CurrentCulture), "", "", "")
    Next
    tl.Controls.Add(m_gri, 0, 5)
    tl.SetColumnSpan(m_gri, 2)
    ' Controls flow right to left, so Annulla, added first, sits at the right edge with OK to its
    ' left.
    Dim fp As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.RightToLeft}
    Dim bAnn As New Button With {.Text = "Annulla", .DialogResult = DialogResult.Cancel}
    ' OK has no DialogResult, so its click runs OK_Click, which sets the form's DialogResult after
    ' computing.
    Dim bOk As New Button With {.Text = "OK"}
    AddHandler bOk.Click, AddressOf OK_Click
    fp.Controls.Add(bAnn)
    fp.Controls.Add(bOk)
    tl.Controls.Add(fp, 0, 6)
    tl.SetColumnSpan(fp, 2)
    Controls.Add(tl)
    ' Enter triggers OK_Click and Esc closes the form with Cancel.
    AcceptButton = bOk
    CancelButton = bAnn
  End Sub

  Private Shared Sub Aggiungi(ByVal tl As TableLayoutPanel, ByVal riga As Integer, ByVal testo As String, ByVal ctl As Control)
    tl.Controls.Add(New Label With {.Text = testo, .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleLeft}, 0, riga)
    tl.Controls.Add(ctl, 1, riga)
  End Sub

  Private Shared Function Numero(ByVal s As String) As Double
    Dim v As Double
    ' The current culture is tried first, so "0,25" on an Italian setup reads as 0.25. A
    ' dot-decimal "0.25" fails there, because Float allows no group separators, and is then read
    ' by the invariant culture.
    If Double.TryParse(s, NumberStyles.Float, CultureInfo.CurrentCulture, v) Then Return v
    If Double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, v) Then Return v
    Return Double.NaN
  End Function

  Private Sub OK_Click(ByVal sender As Object, ByVal e As EventArgs)
    Dim ag(8), f0(8), tc(8) As Double
    For i As Integer = 0 To 8
      ' Untouched cells hold Nothing. The If turns that into "", which Numero returns as NaN.
      ag(i) = Numero(CStr(If(m_gri.Rows(i).Cells(1).Value, "")))
      f0(i) = Numero(CStr(If(m_gri.Rows(i).Cells(2).Value, "")))
      tc(i) = Numero(CStr(If(m_gri.Rows(i).Cells(3).Value, "")))
    Next
    ' VR = VN * CU, with a floor of 35 years: VN 50 in class II gives 50, and VN 10 in class II
    ' gives 35.
    Dim vr As Double = Math.Max(35, SpeVitaNominale * CU(Math.Max(0, m_cus.SelectedIndex)))
    ' With VR 50, the SLV return period is -50 / ln(0.9), about 474.6 years. The SLD return period
    ' on the next line is -50 / ln(0.37), about 50.3 years.
    SpeSLVDati = Interpola(PeriodoRitorno(vr, 0.1), ag, f0, tc)
    SpeSLDDati = Interpola(PeriodoRitorno(vr, 0.63), ag, f0, tc)
    SpeErroreCalcolo = SpeSLVDati Is Nothing OrElse SpeSLDDati Is Nothing
    If SpeErroreCalcolo Then
      SpeSLVDati = If(SpeSLVDati, New DatiSpettro)
      SpeSLDDati = If(SpeSLDDati, New DatiSpettro)
    End If
    ' The dialog closes as OK even when SpeErroreCalcolo is true, so callers must test that flag.
    DialogResult = DialogResult.OK
  End Sub

  ''' <summary>TR = -VR / ln(1 - PVR) (NTC18 3.2.1).</summary>
  Public Shared Function PeriodoRitorno(ByVal vr As Double, ByVal pvr As Double) As Double
    ' The result is finite only for pvr in (0, 1). For example, vr 50 and pvr 0.1 give ln(0.9) of
    ' about -0.1054 and TR of about 474.6.
    Return -vr / Math.Log(1 - pvr)
  End Function

  ''' <summary>
  ''' Parametri al periodo di ritorno tr fra i due di riferimento che lo comprendono (fuori da
  ''' 30..2475 anni vale il riferimento estremo); Nothing se manca un valore positivo che serve.
  ''' </summary>
  Public Shared Function Interpola(ByVal tr As Double, ByVal ag() As Double, ByVal f0() As Double, ByVal tc() As Double) As DatiSpettro
    ' The loop leaves i at the segment TR_RIF(i) to TR_RIF(i + 1) that contains tr. It stops at i
    ' = 7 (975 to 2475), and any tr of 50 or less stays at i = 0. For tr 474.6, i climbs to 5, the
    ' segment 201 to 475.
    Dim i As Integer = 0
    While i < TR_RIF.Length - 2 AndAlso tr > TR_RIF(i + 1)
      i += 1
    End While
    ' Clamping tr to 30..2475 keeps r within [0, 1], so periods outside the table take the value
    ' of the nearest end. The returned TR still holds the unclamped tr.
    Dim tre As Double = Math.Max(TR_RIF(0), Math.Min(TR_RIF(TR_RIF.Length - 1), tr))
    ' For tr 474.6: r = ln(474.6 / 201) / ln(475 / 201), about 0.859 / 0.860, or about 0.999.
    Dim r As Double = Math.Log(tre / TR_RIF(i)) / Math.Log(TR_RIF(i + 1) / TR_RIF(i))
    Dim v(2) As Double
    Dim tab()() As Double = {ag, f0, tc}
    For k As Integer = 0 To 2
      Dim p1 As Double = tab(k)(i), p2 As Double = tab(k)(i + 1)
      ' NaN fails both comparisons, so an empty or non-positive cell returns Nothing. Only the two
      ' rows of the chosen segment are checked.
      If Not (p1 > 0 AndAlso p2 > 0) Then Return Nothing
      ' The result is p1 * (p2 / p1)^r, which gives p1 at r = 0 and p2 at r = 1.
      v(k) = Math.Exp(Math.Log(p1) + Math.Log(p2 / p1) * r)
    Next
    Return New DatiSpettro With {.TR = tr, .Ag = v(0), .F0 = v(1), .TcStar = v(2)}
  End Function

End Class
