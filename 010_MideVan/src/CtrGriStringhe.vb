Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' Grid of values: rows and columns with titles; each column holds numbers of a quantity,
''' strings, an index in a list of strings, yes/no values or colours.
''' </summary>
''' <remarks>
''' An edit of a cell is handed to ISGriTextChanging, which may refuse it; an accepted value is
''' stored and ISGriTextChanged follows once the edit is over. Values set by the program raise
''' no event. Numbers are kept in the terms of the column's quantity and written in unit
''' TipoDatoIndiceUnita.
''' </remarks>
Partial Public Class CtrGriStringhe
  Inherits UserControl

#Region " Types "

  ''' <summary>Kind of the values of a column. Several names stand for one kind.</summary>
  Public Enum TabTipoDato
    Numero = 0
    nume = 0
    tipoNumero = 0
    GDS_NUM = 0
    t_singleE = 0
    Stringa = 1
    Testo = 1
    ''' <summary>Index in the list TipoDatoElenco.</summary>
    Elenco = 2
    StringaElenco = 2
    Bool = 3
    Colore = 4
  End Enum

  ''' <summary>How a refused or unreadable entry is marked. Several names stand for one way.</summary>
  Public Enum TabTipoSegnalazione
    ''' <summary>Not marked.</summary>
    Nessuna = 0
    SoloTesto = 0
    ''' <summary>An error sign on the cell.</summary>
    Errore = 1
    Cella = 1
    Unica = 1
    Valori = 1
    ZeroVuoto = 1
    NumeroRiga_NumeroColonna = 1
    RigheNonAncoraggiate = 1
    TreviDoppi_Bianco = 1
    ImpostatoDaUtente = 1
    ''' <summary>Yellow background of the cell.</summary>
    SfondoGiallo = 2
  End Enum

  ''' <summary>Row and column of a cell.</summary>
  Public Class ISGriIndexEventArgs
    Inherits EventArgs

    Private ReadOnly m_irg As Integer
    Private ReadOnly m_icl As Integer

    Public Sub New(ByVal iRig As Integer, ByVal iCol As Integer)
      m_irg = iRig
      m_icl = iCol
    End Sub

    Public ReadOnly Property IRig() As Integer
      Get
        Return m_irg
      End Get
    End Property

    Public ReadOnly Property ICol() As Integer
      Get
        Return m_icl
      End Get
    End Property
  End Class

  ''' <summary>The active cell moved to another row; IRig is -1 when no row is active.</summary>
  Public Class ISGriSelectedIndexChangedEventArgs
    Inherits ISGriIndexEventArgs

    Public Sub New(ByVal iRig As Integer, ByVal iCol As Integer)
      MyBase.New(iRig, iCol)
    End Sub
  End Class

  ''' <summary>
  ''' A new value about to be stored in a cell; ConsentiModifica = False refuses it. Only the
  ''' member of the column's kind carries the new value.
  ''' </summary>
  Public Class ISGriTextChangingEventArgs
    Inherits ISGriIndexEventArgs

    Private m_con As Boolean = True
    Friend m_num As Double
    Friend m_str As String = String.Empty
    Friend m_ind As Integer
    Friend m_bol As Boolean

    Public Sub New(ByVal iRig As Integer, ByVal iCol As Integer)
      MyBase.New(iRig, iCol)
    End Sub

    Public Property ConsentiModifica() As Boolean
      Get
        Return m_con
      End Get
      Set(ByVal value As Boolean)
        m_con = value
      End Set
    End Property

    ''' <summary>New number, in the terms of the column's quantity.</summary>
    Public ReadOnly Property ValoreNumeroNuovo() As Double
      Get
        Return m_num
      End Get
    End Property

    ''' <summary>New text; in a list column, the string chosen.</summary>
    Public ReadOnly Property ValoreStringaNuovo() As String
      Get
        Return m_str
      End Get
    End Property

    ''' <summary>Index of the string chosen in a list column.</summary>
    Public ReadOnly Property ValoreElencoStringheNuovo() As Integer
      Get
        Return m_ind
      End Get
    End Property

    Public ReadOnly Property ValoreBooleanoNuovo() As Boolean
      Get
        Return m_bol
      End Get
    End Property
  End Class

  ''' <summary>Cells pasted from the clipboard: rows of the text by lines, columns by tabs.</summary>
  Public Class ISGriClipboardEventArgs
    Inherits EventArgs

    Private ReadOnly m_mat As String(,)

    Public Sub New(ByVal matrice As String(,))
      m_mat = matrice
    End Sub

    Public ReadOnly Property Matrice() As String(,)
      Get
        Return m_mat
      End Get
    End Property

    Public ReadOnly Property NumRig() As Integer
      Get
        Return m_mat.GetLength(0)
      End Get
    End Property

    Public ReadOnly Property NumCol() As Integer
      Get
        Return m_mat.GetLength(1)
      End Get
    End Property

    Public ReadOnly Property Testo(ByVal iRig As Integer, ByVal iCol As Integer) As String
      Get
        Return m_mat(iRig, iCol)
      End Get
    End Property
  End Class

#End Region

  Public Event ISGriTextChanging(ByVal sender As Object, ByVal e As ISGriTextChangingEventArgs)
  Public Event ISGriTextChanged(ByVal sender As Object, ByVal e As ISGriIndexEventArgs)
  Public Event ISGriSelectedIndexChanged(ByVal sender As Object, ByVal e As ISGriSelectedIndexChangedEventArgs)
  Public Event ISGriPaste(ByVal sender As Object, ByVal e As ISGriClipboardEventArgs)

  Private WithEvents m_dgv As DataGridView
  Private ReadOnly m_col As TabColonne
  Private ReadOnly m_rig As TabRighe
  ''' <summary>Values of the cells, one array a row.</summary>
  Private ReadOnly m_dat As New List(Of Object())
  ''' <summary>Cells whose last entry was refused.</summary>
  Private ReadOnly m_err As New HashSet(Of Point)

  Private m_sol As Boolean
  Private m_seg As TabTipoSegnalazione = TabTipoSegnalazione.Errore
  Private m_csv As Boolean
  Private m_dct As Boolean
  Private m_mss As Boolean
  Private m_stu As Boolean
  Private m_irs As Integer = -1
  ''' <summary>While True, rows are added or taken one by one and the grid follows at the end.</summary>
  Private m_sos As Boolean

  Public Sub New()
    m_col = New TabColonne(Me)
    m_rig = New TabRighe(Me)
    m_dgv = New DataGridView
    With m_dgv
      .Dock = DockStyle.Fill
      .VirtualMode = True
      .AllowUserToAddRows = False
      .AllowUserToDeleteRows = False
      .AllowUserToResizeRows = False
      .MultiSelect = False
      .SelectionMode = DataGridViewSelectionMode.CellSelect
      .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
      .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
      .ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
      .BorderStyle = BorderStyle.None
      .BackgroundColor = SystemColors.Window
    End With
    Controls.Add(m_dgv)
  End Sub

#Region " Properties "

  ''' <summary>Columns with their titles and the kind of their values.</summary>
  <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
  Public ReadOnly Property GriTitoloColonne() As TabColonne
    Get
      Return m_col
    End Get
  End Property

  ''' <summary>Rows with their titles.</summary>
  <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
  Public ReadOnly Property GriTitoloRighe() As TabRighe
    Get
      Return m_rig
    End Get
  End Property

  ''' <summary>Number of rows; new rows get their number as title and empty values.</summary>
  <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
  Public Property GriNumRig() As Integer
    Get
      Return m_rig.Count
    End Get
    Set(ByVal value As Integer)
      If value < 0 Then value = 0
      m_sos = True
      Try
        While m_rig.Count > value
          m_rig.RemoveAt(m_rig.Count - 1)
        End While
        While m_rig.Count < value
          m_rig.Add(New TabRiga((m_rig.Count + 1).ToString, String.Empty))
        End While
      Finally
        m_sos = False
      End Try
      Sincronizza()
    End Set
  End Property

  <Browsable(False)>
  Public ReadOnly Property GriNumCol() As Integer
    Get
      Return m_col.Count
    End Get
  End Property

  ''' <summary>Width of the column of the row titles; 0 hides it.</summary>
  Public Property GriTitoloColLar() As Integer
    Get
      Return If(m_dgv.RowHeadersVisible, m_dgv.RowHeadersWidth, 0)
    End Get
    Set(ByVal value As Integer)
      m_dgv.RowHeadersVisible = value > 0
      If value > 0 Then m_dgv.RowHeadersWidth = Math.Max(4, value)
    End Set
  End Property

  ''' <summary>No cell can be edited.</summary>
  Public Property GriSolaLettura() As Boolean
    Get
      Return m_sol
    End Get
    Set(ByVal value As Boolean)
      m_sol = value
    End Set
  End Property

  Public Property GriSegnala() As TabTipoSegnalazione
    Get
      Return m_seg
    End Get
    Set(ByVal value As TabTipoSegnalazione)
      m_seg = value
        m_dgv.Invalidate()
    End Set
  End Property

  ''' <summary>Ctrl+C copies the selected cells as text with tabs, Ctrl+V raises ISGriPaste.</summary>
  Public Property GriAttivaCSV() As Boolean
    Get
      Return m_csv
    End Get
    Set(ByVal value As Boolean)
      m_csv = value
      m_dgv.ClipboardCopyMode = If(value, DataGridViewClipboardCopyMode.EnableWithoutHeaderText, DataGridViewClipboardCopyMode.Disable)
    End Set
  End Property

  ''' <summary>The user cannot resize or move the columns.</summary>
  Public Property GriBloccaIntestazione() As Boolean
    Get
      Return Not m_dgv.AllowUserToResizeColumns
    End Get
    Set(ByVal value As Boolean)
      m_dgv.AllowUserToResizeColumns = Not value
      m_dgv.AllowUserToOrderColumns = False
    End Set
  End Property

  ''' <summary>A double click on a row title selects the whole row.</summary>
  Public Property GriDoppioClickTitoloRigheAttivo() As Boolean
    Get
      Return m_dct
    End Get
    Set(ByVal value As Boolean)
      m_dct = value
    End Set
  End Property

  ''' <summary>The selected cells keep their colour when the grid loses the focus.</summary>
  Public Property GriMostraSempreSelezione() As Boolean
    Get
      Return m_mss
    End Get
    Set(ByVal value As Boolean)
      m_mss = value
      m_dgv.Invalidate()
    End Set
  End Property

  Public Property GriSelezioneMultipla() As Boolean
    Get
      Return m_dgv.MultiSelect
    End Get
    Set(ByVal value As Boolean)
      m_dgv.MultiSelect = value
    End Set
  End Property

  ''' <summary>
  ''' All the columns of numbers take one unit: it is written once, in the corner of the titles,
  ''' rather than in the title of each column.
  ''' </summary>
  Public Property GriStessaUnita() As Boolean
    Get
      Return m_stu
    End Get
    Set(ByVal value As Boolean)
      m_stu = value
      For Each tc As TabColonna In m_col
        ApplicaColonna(tc)
      Next
    End Set
  End Property

  ''' <summary>Titles and cells show their description when the mouse rests on them.</summary>
  Public Property GriTooltipMouse() As Boolean
    Get
      Return m_dgv.ShowCellToolTips
    End Get
    Set(ByVal value As Boolean)
      m_dgv.ShowCellToolTips = value
    End Set
  End Property

  ''' <summary>Row of the active cell, -1 if none.</summary>
  <Browsable(False)>
  Public ReadOnly Property GriSelRig() As Integer
    Get
      If m_dgv.CurrentCell Is Nothing Then Return -1
      Return m_dgv.CurrentCell.RowIndex
    End Get
  End Property

  <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
  Public Property GriValoreNumero(ByVal iRig As Integer, ByVal iCol As Integer) As Double
    Get
      Dim v As Object = m_dat(iRig)(iCol)
      If TypeOf v Is Double Then Return DirectCast(v, Double)
      Dim d As Double
      If TypeOf v Is String Then
        If CtrNumero.ValoreDaTesto(DirectCast(v, String), m_col(iCol).TipoDatoGrandezza, m_col(iCol).TipoDatoIndiceUnita, d) Then Return d
        Return 0.0
      End If
      If TypeOf v Is Color Then Return DirectCast(v, Color).ToArgb()
      Return Convert.ToDouble(v)
    End Get
    Set(ByVal value As Double)
      ImpostaValore(iRig, iCol, value)
    End Set
  End Property

  <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
  Public Property GriValoreStringa(ByVal iRig As Integer, ByVal iCol As Integer) As String
    Get
      Return Convert.ToString(ValoreCella(iRig, iCol))
    End Get
    Set(ByVal value As String)
      Dim v As Double
      Dim tc As TabColonna = m_col(iCol)
      If tc.TipoDato = TabTipoDato.Numero AndAlso CtrNumero.ValoreDaTesto(value, tc.TipoDatoGrandezza, tc.TipoDatoIndiceUnita, v) Then
        ImpostaValore(iRig, iCol, v)
      Else
        ImpostaValore(iRig, iCol, If(value, String.Empty))
      End If
    End Set
  End Property

  ''' <summary>Index of the string of a list column.</summary>
  <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
  Public Property GriValoreIndice(ByVal iRig As Integer, ByVal iCol As Integer) As Integer
    Get
      Return CInt(GriValoreNumero(iRig, iCol))
    End Get
    Set(ByVal value As Integer)
      ImpostaValore(iRig, iCol, value)
    End Set
  End Property

  <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
  Public Property GriValoreBooleano(ByVal iRig As Integer, ByVal iCol As Integer) As Boolean
    Get
      Return GriValoreNumero(iRig, iCol) <> 0.0
    End Get
    Set(ByVal value As Boolean)
      ImpostaValore(iRig, iCol, value)
    End Set
  End Property

  <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
  Public Property GriValoreColore(ByVal iRig As Integer, ByVal iCol As Integer) As Color
    Get
      Dim v As Object = m_dat(iRig)(iCol)
      If TypeOf v Is Color Then Return DirectCast(v, Color)
      Return Color.Empty
    End Get
    Set(ByVal value As Color)
      ImpostaValore(iRig, iCol, value)
    End Set
  End Property

#End Region

#Region " Methods "

  ''' <summary>
  ''' Gives the grid nRig rows and nCol columns. Unless conserva, all columns and rows are new,
  ''' with empty values; with conserva, those that remain keep titles and values.
  ''' </summary>
  Public Sub GriImposta(ByVal nRig As Integer, ByVal nCol As Integer, Optional ByVal conserva As Boolean = False)
    If Not conserva Then
      m_rig.Clear()
      m_col.Clear()
    End If
    While m_col.Count > Math.Max(0, nCol)
      m_col.RemoveAt(m_col.Count - 1)
    End While
    While m_col.Count < nCol
      m_col.Add(New TabColonna)
    End While
    GriNumRig = nRig
  End Sub

  ''' <summary>Adds n rows at the end; with attiva, the first of them becomes the active row.</summary>
  Public Sub GriAggRig(ByVal n As Integer, Optional ByVal attiva As Boolean = False)
    Dim i0 As Integer = GriNumRig
    GriNumRig = i0 + n
    If attiva AndAlso n > 0 Then GriAttivaRiga(i0)
  End Sub

  ''' <summary>Makes row iRig the active one (its first cell) and raises ISGriSelectedIndexChanged.</summary>
  Public Sub GriAttivaRiga(ByVal iRig As Integer)
    If iRig < 0 OrElse iRig >= m_dgv.RowCount OrElse m_dgv.ColumnCount = 0 Then Return
    Dim ic As Integer = If(m_dgv.CurrentCell Is Nothing, 0, m_dgv.CurrentCell.ColumnIndex)
    m_dgv.CurrentCell = m_dgv(ic, iRig)
    VerificaSelezione()
  End Sub

  ''' <summary>Leaves no row active.</summary>
  Public Sub GriAttivaNulla()
    m_dgv.CurrentCell = Nothing
    m_dgv.ClearSelection()
    VerificaSelezione()
  End Sub

  ''' <summary>
  ''' Number of rows with selected cells; r0 and r1 get the first and the last of them
  ''' (-1 when none).
  ''' </summary>
  Public Function GriSelRighe(ByRef r0 As Integer, ByRef r1 As Integer) As Integer
    Dim rig As New HashSet(Of Integer)
    For Each c As DataGridViewCell In m_dgv.SelectedCells
      rig.Add(c.RowIndex)
    Next
    If rig.Count = 0 AndAlso GriSelRig >= 0 Then rig.Add(GriSelRig)
    If rig.Count = 0 Then
      r0 = -1
      r1 = -1
      Return 0
    End If
    r0 = rig.Min()
    r1 = rig.Max()
    Return rig.Count
  End Function

#End Region

#Region " Values "

  Private Sub ImpostaValore(ByVal iRig As Integer, ByVal iCol As Integer, ByVal v As Object)
    m_dat(iRig)(iCol) = v
    If iRig >= m_dgv.RowCount Then Return
    If m_err.Remove(New Point(iCol, iRig)) Then m_dgv(iCol, iRig).ErrorText = String.Empty
    m_dgv.InvalidateCell(iCol, iRig)
  End Sub

  Private Shared Function ValorePredefinito(ByVal tc As TabColonna) As Object
    Select Case tc.TipoDato
      Case TabTipoDato.Stringa
        Return String.Empty
      Case TabTipoDato.Elenco
        Return tc.TipoDatoIndiceElenco
      Case TabTipoDato.Bool
        Return False
      Case TabTipoDato.Colore
        Return Color.White
      Case Else
        Return 0.0
    End Select
  End Function

  ''' <summary>What a cell shows: text, the chosen string, a yes/no value.</summary>
  Private Function ValoreCella(ByVal iRig As Integer, ByVal iCol As Integer) As Object
    Dim tc As TabColonna = m_col(iCol)
    Dim v As Object = m_dat(iRig)(iCol)
    Select Case tc.TipoDato
      Case TabTipoDato.Numero
        If TypeOf v Is String Then Return v
        Return CtrNumero.TestoDaValore(GriValoreNumero(iRig, iCol), tc.TipoDatoGrandezza, tc.TipoDatoIndiceUnita, tc.TipoDatoOpzioniNumero)
      Case TabTipoDato.Elenco
        Dim i As Integer = GriValoreIndice(iRig, iCol)
        If tc.TipoDatoElenco Is Nothing OrElse i < 0 OrElse i >= tc.TipoDatoElenco.Length Then Return Nothing
        Return tc.TipoDatoElenco(i)
      Case TabTipoDato.Bool
        Return GriValoreBooleano(iRig, iCol)
      Case TabTipoDato.Colore
        Return String.Empty
      Case Else
        Return Convert.ToString(v)
    End Select
  End Function

  ''' <summary>
  ''' Hands an edited value to ISGriTextChanging; stores it unless refused and raises
  ''' ISGriTextChanged once the edit is over.
  ''' </summary>
  Private Sub ProponiValore(ByVal iRig As Integer, ByVal iCol As Integer, ByVal nuovo As Object)
    Dim tc As TabColonna = m_col(iCol)
    Dim ea As New ISGriTextChangingEventArgs(iRig, iCol)
    Dim v As Object
    Select Case tc.TipoDato
      Case TabTipoDato.Numero
        Dim d As Double
        If Not CtrNumero.ValoreDaTesto(Convert.ToString(nuovo), tc.TipoDatoGrandezza, tc.TipoDatoIndiceUnita, d) Then
          Segnala(iRig, iCol)
          Return
        End If
        If Not tc.TipoDatoOpzioniDecimale.Contiene(d) Then
          Segnala(iRig, iCol)
          Return
        End If
        ea.m_num = d
        ea.m_str = Convert.ToString(nuovo)
        v = d
      Case TabTipoDato.Elenco
        ea.m_str = Convert.ToString(nuovo)
        ea.m_ind = If(tc.TipoDatoElenco Is Nothing, -1, Array.IndexOf(tc.TipoDatoElenco, ea.m_str))
        ea.m_num = ea.m_ind
        v = ea.m_ind
      Case TabTipoDato.Bool
        ea.m_bol = Convert.ToBoolean(nuovo)
        ea.m_num = If(ea.m_bol, 1.0, 0.0)
        v = ea.m_bol
      Case TabTipoDato.Colore
        v = nuovo
      Case Else
        ea.m_str = Convert.ToString(nuovo)
        v = ea.m_str
    End Select
    RaiseEvent ISGriTextChanging(Me, ea)
    If Not ea.ConsentiModifica Then
      Segnala(iRig, iCol)
      Return
    End If
    ImpostaValore(iRig, iCol, v)
    ' The handlers may rebuild the grid, which the grid does not allow while it ends an edit.
    Dim ei As New ISGriIndexEventArgs(iRig, iCol)
    If IsHandleCreated Then
      BeginInvoke(New Action(Sub() RaiseEvent ISGriTextChanged(Me, ei)))
    Else
      RaiseEvent ISGriTextChanged(Me, ei)
    End If
  End Sub

  Private Sub Segnala(ByVal iRig As Integer, ByVal iCol As Integer)
    If m_seg = TabTipoSegnalazione.Nessuna Then Return
    m_err.Add(New Point(iCol, iRig))
    If m_seg = TabTipoSegnalazione.Errore Then m_dgv(iCol, iRig).ErrorText = "Valore non accettato"
    m_dgv.InvalidateCell(iCol, iRig)
  End Sub

  ''' <summary>Takes the marks away from all cells.</summary>
  Private Sub TogliSegni()
    For Each p As Point In m_err
      If p.Y < m_dgv.RowCount AndAlso p.X < m_dgv.ColumnCount Then m_dgv(p.X, p.Y).ErrorText = String.Empty
    Next
    m_err.Clear()
  End Sub

  Private Sub VerificaSelezione()
    Dim ir As Integer = GriSelRig
    If ir = m_irs Then Return
    m_irs = ir
    Dim ic As Integer = If(m_dgv.CurrentCell Is Nothing, -1, m_dgv.CurrentCell.ColumnIndex)
    RaiseEvent ISGriSelectedIndexChanged(Me, New ISGriSelectedIndexChangedEventArgs(ir, ic))
  End Sub

#End Region

#Region " Columns and rows "

  Friend Sub ColonnaAggiunta(ByVal i As Integer, ByVal tc As TabColonna)
    TogliSegni()
    m_dgv.Columns.Insert(i, NuovaColonna(tc))
    Dim v As Object = ValorePredefinito(tc)
    For r As Integer = 0 To m_dat.Count - 1
      Dim a As New List(Of Object)(m_dat(r))
      a.Insert(i, v)
      m_dat(r) = a.ToArray()
    Next
    Sincronizza()
  End Sub

  Friend Sub ColonnaTolta(ByVal i As Integer)
    TogliSegni()
    m_dgv.Columns.RemoveAt(i)
    For r As Integer = 0 To m_dat.Count - 1
      Dim a As New List(Of Object)(m_dat(r))
      a.RemoveAt(i)
      m_dat(r) = a.ToArray()
    Next
    Sincronizza()
  End Sub

  Friend Sub RigaAggiunta(ByVal i As Integer)
    TogliSegni()
    Dim a(m_col.Count - 1) As Object
    For c As Integer = 0 To m_col.Count - 1
      a(c) = ValorePredefinito(m_col(c))
    Next
    m_dat.Insert(i, a)
    Sincronizza()
  End Sub

  Friend Sub RigaTolta(ByVal i As Integer)
    TogliSegni()
    m_dat.RemoveAt(i)
    Sincronizza()
  End Sub

  Friend Sub RigheTolte()
    TogliSegni()
    m_dat.Clear()
    Sincronizza()
  End Sub

  ''' <summary>The kind of a column changed: a new column of its kind, with empty values.</summary>
  Friend Sub ColonnaRifatta(ByVal tc As TabColonna)
    TogliSegni()
    Dim i As Integer = m_col.IndexOf(tc)
    If i < 0 Then Return
    m_dgv.Columns.RemoveAt(i)
    m_dgv.Columns.Insert(i, NuovaColonna(tc))
    Dim v As Object = ValorePredefinito(tc)
    For r As Integer = 0 To m_dat.Count - 1
      m_dat(r)(i) = v
    Next
    Sincronizza()
  End Sub

  Private Sub Sincronizza()
    If m_sos Then Return
    Dim n As Integer = If(m_dgv.ColumnCount > 0, m_dat.Count, 0)
    If m_dgv.RowCount <> n Then m_dgv.RowCount = n
    VerificaSelezione()
    m_dgv.Invalidate()
  End Sub

  Private Function NuovaColonna(ByVal tc As TabColonna) As DataGridViewColumn
    Dim dc As DataGridViewColumn
    Select Case tc.TipoDato
      Case TabTipoDato.Elenco
        Dim cc As New DataGridViewComboBoxColumn
        cc.DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing
        dc = cc
      Case TabTipoDato.Bool
        dc = New DataGridViewCheckBoxColumn
      Case Else
        dc = New DataGridViewTextBoxColumn
    End Select
    dc.SortMode = DataGridViewColumnSortMode.NotSortable
    AggiornaColonna(dc, tc)
    Return dc
  End Function

  ''' <summary>The properties of a column were changed.</summary>
  Friend Sub ApplicaColonna(ByVal tc As TabColonna)
    Dim i As Integer = m_col.IndexOf(tc)
    If i < 0 Then Return
    AggiornaColonna(m_dgv.Columns(i), tc)
    m_dgv.InvalidateColumn(i)
    AggiornaUnitaComune()
  End Sub

  Private Sub AggiornaColonna(ByVal dc As DataGridViewColumn, ByVal tc As TabColonna)
    Dim u As String = If(m_stu, String.Empty, SimboloColonna(tc))
    dc.HeaderText = If(u.Length = 0, tc.Titolo, tc.Titolo & " " & u)
    dc.ToolTipText = tc.Descrizione
    dc.MinimumWidth = Math.Max(2, Math.Min(tc.LarghezzaMin, tc.Larghezza))
    dc.Width = Math.Max(dc.MinimumWidth, tc.Larghezza)
    dc.DefaultCellStyle.ForeColor = tc.ColTesto
    dc.DefaultCellStyle.BackColor = tc.ColSfondo
    dc.Visible = Not tc.Nascosta
    dc.Frozen = tc.Bloccata
    If tc.TipoDato = TabTipoDato.Numero Then dc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    If TypeOf dc Is DataGridViewComboBoxColumn Then
      Dim cc As DataGridViewComboBoxColumn = DirectCast(dc, DataGridViewComboBoxColumn)
      cc.Items.Clear()
      If tc.TipoDatoElenco IsNot Nothing Then cc.Items.AddRange(tc.TipoDatoElenco)
    End If
  End Sub

  ''' <summary>Unit of a column of numbers in brackets, empty for pure numbers.</summary>
  Private Shared Function SimboloColonna(ByVal tc As TabColonna) As String
    If tc.TipoDato <> TabTipoDato.Numero OrElse tc.TipoDatoGrandezza.Dimensione = UMis.Dimensione.Nessuna Then Return String.Empty
    Return UMis.OpzTestoSimbolo.Predefinito.Testo(tc.TipoDatoGrandezza.SimboloUnita(tc.TipoDatoIndiceUnita))
  End Function

  Private Sub AggiornaUnitaComune()
    Dim u As String = String.Empty
    If m_stu Then
      For Each tc As TabColonna In m_col
        u = SimboloColonna(tc)
        If u.Length > 0 Then Exit For
      Next
    End If
    m_dgv.TopLeftHeaderCell.Value = u
  End Sub

  Friend Sub ApplicaRiga(ByVal tr As TabRiga)
    Dim i As Integer = m_rig.IndexOf(tr)
    If i >= 0 AndAlso i < m_dgv.RowCount Then m_dgv.InvalidateRow(i)
  End Sub

#End Region

#Region " Grid events "

  Private Sub m_dgv_CellValueNeeded(ByVal sender As Object, ByVal e As DataGridViewCellValueEventArgs) Handles m_dgv.CellValueNeeded
    If e.RowIndex < m_dat.Count AndAlso e.ColumnIndex < m_col.Count Then e.Value = ValoreCella(e.RowIndex, e.ColumnIndex)
  End Sub

  Private Sub m_dgv_CellValuePushed(ByVal sender As Object, ByVal e As DataGridViewCellValueEventArgs) Handles m_dgv.CellValuePushed
    ProponiValore(e.RowIndex, e.ColumnIndex, e.Value)
  End Sub

  Private Sub m_dgv_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles m_dgv.CellBeginEdit
    Dim tc As TabColonna = m_col(e.ColumnIndex)
    e.Cancel = m_sol OrElse tc.SolaLettura OrElse m_rig(e.RowIndex).SolaLettura OrElse tc.TipoDato = TabTipoDato.Colore
  End Sub

  Private Sub m_dgv_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles m_dgv.CurrentCellDirtyStateChanged
    ' A list or a check box takes its new value at once, not when the cell is left.
    If m_dgv.IsCurrentCellDirty AndAlso Not TypeOf m_dgv.CurrentCell Is DataGridViewTextBoxCell Then m_dgv.CommitEdit(DataGridViewDataErrorContexts.Commit)
  End Sub

  Private Sub m_dgv_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles m_dgv.CellDoubleClick
    If e.RowIndex < 0 Then Return
    If e.ColumnIndex < 0 Then
      If m_dct Then
        m_dgv.ClearSelection()
        For Each c As DataGridViewCell In m_dgv.Rows(e.RowIndex).Cells
          c.Selected = True
        Next
      End If
      Return
    End If
    Dim tc As TabColonna = m_col(e.ColumnIndex)
    If tc.TipoDato <> TabTipoDato.Colore OrElse m_sol OrElse tc.SolaLettura OrElse m_rig(e.RowIndex).SolaLettura Then Return
    Using frm As New FrmColore
      frm.ColColore = GriValoreColore(e.RowIndex, e.ColumnIndex)
      If frm.ShowDialog(Me) = DialogResult.OK Then ProponiValore(e.RowIndex, e.ColumnIndex, frm.ColColore)
    End Using
  End Sub

  Private Sub m_dgv_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles m_dgv.CellFormatting
    If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse e.RowIndex >= m_dat.Count Then Return
    Dim tr As TabRiga = m_rig(e.RowIndex)
    If tr.UsaColoriCelle Then
      e.CellStyle.BackColor = tr.ColSfondoCelle
      e.CellStyle.SelectionBackColor = tr.ColSelezioneCelle
      e.CellStyle.SelectionForeColor = e.CellStyle.ForeColor
    End If
    If m_col(e.ColumnIndex).TipoDato = TabTipoDato.Colore Then
      e.CellStyle.BackColor = GriValoreColore(e.RowIndex, e.ColumnIndex)
      e.CellStyle.SelectionBackColor = e.CellStyle.BackColor
    End If
    If m_seg = TabTipoSegnalazione.SfondoGiallo AndAlso m_err.Contains(New Point(e.ColumnIndex, e.RowIndex)) Then e.CellStyle.BackColor = Color.Yellow
    If Not m_mss AndAlso Not m_dgv.Focused Then
      e.CellStyle.SelectionBackColor = e.CellStyle.BackColor
      e.CellStyle.SelectionForeColor = e.CellStyle.ForeColor
    End If
  End Sub

  Private Sub m_dgv_CellToolTipTextNeeded(ByVal sender As Object, ByVal e As DataGridViewCellToolTipTextNeededEventArgs) Handles m_dgv.CellToolTipTextNeeded
    If e.ColumnIndex < 0 AndAlso e.RowIndex >= 0 AndAlso e.RowIndex < m_rig.Count Then e.ToolTipText = m_rig(e.RowIndex).Descrizione
  End Sub

  Private Sub m_dgv_RowPostPaint(ByVal sender As Object, ByVal e As DataGridViewRowPostPaintEventArgs) Handles m_dgv.RowPostPaint
    If Not m_dgv.RowHeadersVisible OrElse e.RowIndex >= m_rig.Count Then Return
    Dim tr As TabRiga = m_rig(e.RowIndex)
    Dim r As New Rectangle(e.RowBounds.Left + 2, e.RowBounds.Top, m_dgv.RowHeadersWidth - 4, e.RowBounds.Height)
    TextRenderer.DrawText(e.Graphics, tr.Titolo, m_dgv.RowHeadersDefaultCellStyle.Font, r, tr.ColTesto,
                          TextFormatFlags.Right Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis)
  End Sub

  Private Sub m_dgv_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs) Handles m_dgv.CurrentCellChanged
    VerificaSelezione()
  End Sub

  Private Sub m_dgv_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles m_dgv.DataError
    e.ThrowException = False
  End Sub

  Private Sub m_dgv_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles m_dgv.Enter, m_dgv.Leave
    m_dgv.Invalidate()
  End Sub

  Private Sub m_dgv_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles m_dgv.KeyDown
    If Not m_csv OrElse e.KeyCode <> Keys.V OrElse Not e.Control Then Return
    If Not Clipboard.ContainsText() Then Return
    e.Handled = True
    RaiseEvent ISGriPaste(Me, New ISGriClipboardEventArgs(MatriceDaTesto(Clipboard.GetText())))
  End Sub

  ''' <summary>Cells of a text with one row a line and tabs between the columns.</summary>
  Friend Shared Function MatriceDaTesto(ByVal t As String) As String(,)
    Dim lin As New List(Of String)(t.Replace(vbCrLf, vbLf).Split(ControlChars.Lf))
    If lin.Count > 0 AndAlso lin(lin.Count - 1).Length = 0 Then lin.RemoveAt(lin.Count - 1)
    Dim nc As Integer = 0
    For Each l As String In lin
      nc = Math.Max(nc, l.Split(ControlChars.Tab).Length)
    Next
    Dim m(lin.Count - 1, nc - 1) As String
    For i As Integer = 0 To lin.Count - 1
      Dim c As String() = lin(i).Split(ControlChars.Tab)
      For j As Integer = 0 To nc - 1
        m(i, j) = If(j < c.Length, c(j), String.Empty)
      Next
    Next
    Return m
  End Function

#End Region

End Class
