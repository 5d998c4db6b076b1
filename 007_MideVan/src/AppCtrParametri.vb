Imports System.Globalization

''' <summary>
''' Controllo che mostra e modifica un PrmParametri: a sinistra l'albero dei rami e delle cartelle,
''' a destra i parametri della cartella scelta. I valori fuori dai limiti sono rifiutati.
''' </summary>
Public Class AppCtrParametri
  Inherits UserControl

  ''' <summary>
  ''' Parameters being edited. Changes made in the grid and in the colour dialog are written
  ''' straight into this object, so there is no separate apply step.
  ''' </summary>
  Private m_par As PrmParametri
  Private ReadOnly m_spl As New SplitContainer
  Private WithEvents m_alb As New TreeView
  Private WithEvents m_gri As New DataGridView
  ''' <summary>
  ''' Folder whose parameters fill the grid. It is Nothing when the selected node is the root or a
  ''' branch, and then the grid is empty.
  ''' </summary>
  Private m_car As PrmParCartella
  ''' <summary>
  ''' True while code fills the grid or puts back a rejected value, so CellValueChanged ignores
  ''' changes the user did not make.
  ''' </summary>
  Private m_carica As Boolean

  Public Sub New()
    m_spl.Dock = DockStyle.Fill
    m_alb.Dock = DockStyle.Fill
    m_alb.HideSelection = False
    m_gri.Dock = DockStyle.Fill
    m_gri.AllowUserToAddRows = False
    m_gri.AllowUserToDeleteRows = False
    m_gri.RowHeadersVisible = False
    m_gri.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
    m_gri.Columns.Add("Descrizione", "Parametro")
    m_gri.Columns.Add("Valore", "Valore")
    ' Column 0 holds only the description; the handlers react only to column 1, whose cells carry
    ' their PrmParametro in Tag.
    m_gri.Columns(0).ReadOnly = True
    m_gri.Columns(0).FillWeight = 70
    m_gri.Columns(1).FillWeight = 30
    m_spl.Panel1.Controls.Add(m_alb)
    m_spl.Panel2.Controls.Add(m_gri)
    Controls.Add(m_spl)
  End Sub

  ''' <summary>
  ''' Parametri mostrati. Le modifiche vanno direttamente in questo oggetto.
  ''' </summary>
  <System.ComponentModel.Browsable(False),
   System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
  Public Property Parametri() As PrmParametri
    Get
      Return m_par
    End Get
    Set(ByVal value As PrmParametri)
      m_par = value
      ' Clearing the folder here lets the check below tell whether AfterSelect has already shown
      ' the first folder.
      m_car = Nothing
      m_alb.Nodes.Clear()
      m_gri.Rows.Clear()
      If m_par Is Nothing Then Exit Property
      Dim rad As TreeNode = m_alb.Nodes.Add(m_par.Titolo)
      For Each r As PrmParRamo In m_par.Rami
        AggiungiRamo(rad.Nodes, r)
      Next
      m_alb.ExpandAll()
      ' The first folder is found depth-first. Sub-branches are added before folders, so if branch
      ' A has sub-branch B with folder C1 and also its own folder C2, C1 is selected.
      Dim n As TreeNode = PrimaCartella(rad)
      ' With no folder anywhere, nothing is selected and the grid stays empty.
      If n Is Nothing Then Exit Property
      m_alb.SelectedNode = n
      ' senza finestra la selezione non manda AfterSelect
      If m_car IsNot n.Tag Then
        m_car = DirectCast(n.Tag, PrmParCartella)
        MostraCartella()
      End If
    End Set
  End Property

  ''' <summary>
  ''' Riporta tutti i parametri al valore predefinito.
  ''' </summary>
  Public Sub Reimposta()
    If m_par Is Nothing Then Exit Sub
    m_par.Reimposta()
    ' Only the visible folder needs redrawing, because the other folders are rebuilt from m_par
    ' whenever they are selected.
    MostraCartella()
  End Sub

  Private Shared Sub AggiungiRamo(ByVal nodi As TreeNodeCollection, ByVal r As PrmParRamo)
    Dim n As TreeNode = nodi.Add(r.Nome)
    For Each s As PrmParRamo In r.Rami
      AggiungiRamo(n.Nodes, s)
    Next
    For Each c As PrmParCartella In r.Cartelle
      n.Nodes.Add(c.Nome).Tag = c
    Next
  End Sub

  Private Shared Function PrimaCartella(ByVal n As TreeNode) As TreeNode
    If TypeOf n.Tag Is PrmParCartella Then Return n
    For Each s As TreeNode In n.Nodes
      Dim t As TreeNode = PrimaCartella(s)
      If t IsNot Nothing Then Return t
    Next
    Return Nothing
  End Function

  Private Sub m_alb_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles m_alb.AfterSelect
    ' Root and branch nodes have no PrmParCartella in Tag, so selecting one empties the grid.
    m_car = TryCast(e.Node.Tag, PrmParCartella)
    MostraCartella()
  End Sub

  Private Sub MostraCartella()
    m_carica = True
    m_gri.Rows.Clear()
    If m_car IsNot Nothing Then
      For Each p As PrmParametro In m_car.Parametri
        Dim r As New DataGridViewRow
        r.Cells.Add(New DataGridViewTextBoxCell With {.Value = p.Descrizione})
        Dim c As DataGridViewCell
        Select Case p.Tipo
          Case PrmParametro.TipoParametro.Booleano
            c = New DataGridViewCheckBoxCell With {.Value = CBool(p.Valore)}
          Case PrmParametro.TipoParametro.IndiceStringa
            Dim cb As New DataGridViewComboBoxCell
            cb.Items.AddRange(p.Voci)
            ' An IndiceStringa value is a position in Voci. An index outside 0..Voci.Length-1
            ' leaves the list with no item chosen.
            Dim i As Integer = CInt(p.Valore)
            If i >= 0 AndAlso i < p.Voci.Length Then cb.Value = p.Voci(i)
            c = cb
          Case PrmParametro.TipoParametro.Colore
            c = New DataGridViewTextBoxCell
            ' A colour is shown only as the cell background, both selected and unselected. It is
            ' edited through the dialog opened by a double click, not by typing.
            c.Style.BackColor = CType(p.Valore, Color)
            c.Style.SelectionBackColor = CType(p.Valore, Color)
          Case PrmParametro.TipoParametro.Reale
            ' Reals are shown in the current culture, the same one used to parse them in
            ' CellValueChanged.
            c = New DataGridViewTextBoxCell With {.Value = CDbl(p.Valore).ToString(CultureInfo.CurrentCulture)}
          Case Else
            c = New DataGridViewTextBoxCell With {.Value = CStr(p.Valore)}
        End Select
        c.Tag = p
        r.Cells.Add(c)
        m_gri.Rows.Add(r)
        If p.Tipo = PrmParametro.TipoParametro.Colore Then c.ReadOnly = True
      Next
    End If
    m_carica = False
  End Sub

  Private Sub m_gri_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles m_gri.CurrentCellDirtyStateChanged
    ' Caselle e liste si confermano subito, come i testi all'uscita dalla cella.
    If TypeOf m_gri.CurrentCell Is DataGridViewCheckBoxCell OrElse TypeOf m_gri.CurrentCell Is DataGridViewComboBoxCell Then
      m_gri.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End If
  End Sub

  Private Sub m_gri_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles m_gri.CellValueChanged
    ' Skips changes made by code, header cells and the description column.
    If m_carica OrElse e.RowIndex < 0 OrElse e.ColumnIndex <> 1 Then Exit Sub
    Dim c As DataGridViewCell = m_gri.Rows(e.RowIndex).Cells(1)
    Dim p As PrmParametro = TryCast(c.Tag, PrmParametro)
    If p Is Nothing Then Exit Sub
    Dim v As Object = Nothing
    Select Case p.Tipo
      Case PrmParametro.TipoParametro.Booleano
        v = CBool(c.Value)
      Case PrmParametro.TipoParametro.IndiceStringa
        ' Text that is not among the Voci gives -1, and Convalida decides whether that is
        ' accepted.
        v = Array.IndexOf(p.Voci, CStr(c.Value))
      Case PrmParametro.TipoParametro.Intero
        Dim i As Integer
        ' Text that does not parse leaves v as Nothing, which counts as invalid. For example,
        ' "abc" for an Intero shows the error and puts back the stored value.
        If Integer.TryParse(CStr(c.Value), NumberStyles.Integer, CultureInfo.CurrentCulture, i) Then v = i
      Case PrmParametro.TipoParametro.Reale
        Dim d As Double
        If Double.TryParse(CStr(c.Value), NumberStyles.Float, CultureInfo.CurrentCulture, d) Then v = d
      Case PrmParametro.TipoParametro.Stringa
        v = CStr(c.Value)
    End Select
    If v IsNot Nothing AndAlso p.Convalida(v) Then
      p.Valore = v
      m_gri.Rows(e.RowIndex).ErrorText = String.Empty
    Else
      m_gri.Rows(e.RowIndex).ErrorText = "Valore non valido"
      ' Raising m_carica keeps the write-back from running this handler again.
      m_carica = True
      ' The cell shows the value still stored in the parameter. Reals are formatted as in
      ' MostraCartella.
      c.Value = If(p.Tipo = PrmParametro.TipoParametro.Reale, CDbl(p.Valore).ToString(CultureInfo.CurrentCulture), CStr(p.Valore))
      m_carica = False
    End If
  End Sub

  Private Sub m_gri_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles m_gri.CellDoubleClick
    If e.RowIndex < 0 OrElse e.ColumnIndex <> 1 Then Exit Sub
    Dim c As DataGridViewCell = m_gri.Rows(e.RowIndex).Cells(1)
    Dim p As PrmParametro = TryCast(c.Tag, PrmParametro)
    ' Only colour parameters open the dialog; the other types are edited directly in the cell.
    If p Is Nothing OrElse p.Tipo <> PrmParametro.TipoParametro.Colore Then Exit Sub
    Using dlg As New ColorDialog
      dlg.Color = CType(p.Valore, Color)
      ' If the dialog is cancelled, both the parameter and the cell stay unchanged.
      If dlg.ShowDialog(Me) = DialogResult.OK Then
        p.Valore = dlg.Color
        c.Style.BackColor = dlg.Color
        c.Style.SelectionBackColor = dlg.Color
      End If
    End Using
  End Sub

End Class
