Imports System.Drawing
Imports System.Globalization
Imports System.Threading
Imports System.Windows.Forms
Imports MideVan
Imports Xunit

''' <summary>
''' The constructor switches the thread to the invariant culture so that texts like "125.00" use a
''' dot. Dispose restores the saved culture after each test.
''' </summary>
Public Class CtrTests
  Implements IDisposable

  ''' <summary>
  ''' Holds the culture found at construction, which Dispose puts back.
  ''' </summary>
  Private ReadOnly m_cul As CultureInfo

  Public Sub New()
    m_cul = Thread.CurrentThread.CurrentCulture
    Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
  End Sub

  Public Sub Dispose() Implements IDisposable.Dispose
    Thread.CurrentThread.CurrentCulture = m_cul
  End Sub

  ''' <summary>A handler as the programs write them: negative values refused, accepted ones counted.</summary>
  Private Class Ascolto
    ''' <summary>
    ''' Every value offered to ISNumTextChanging is recorded, including refused ones. A rejected or
    ''' unparsable text therefore shows up only here or nowhere.
    ''' </summary>
    Public Proposti As New List(Of Double)
    Public Accettati As Integer

    Public Sub New(ByVal num As CtrNumero)
      AddHandler num.ISNumTextChanging, Sub(s, e)
                                          Proposti.Add(e.ValoreNuovo)
                                          ' Setting ConsentiModifica to False is how a handler
                                          ' vetoes the new value.
                                          If e.ValoreNuovo < 0 Then e.ConsentiModifica = False
                                        End Sub
      AddHandler num.ISNumTextChanged, Sub(s, e) Accettati += 1
    End Sub
  End Class

  <Fact>
  Public Sub Numero_TestoInUnita_AccettaRifiutaEConverte()
    Using num As New CtrNumero
      ' Length with unit index 0: the value is kept in metres and shown in centimetres, as the
      ' assertions below require.
      num.NumGrandezza = UMisGrandezza.Lunghezza
      num.NumIndiceUnita = 0
      Dim asc As New Ascolto(num)
      ' set by the program: written in cm, handed to the handlers like a typed value
      num.NumValore = 1.25
      ' 1.25 m × 100 = 125, written with two decimals.
      Assert.Equal("125.00", num.Text)
      Assert.Equal({1.25}, asc.Proposti)
      ' typed in cm, kept in m
      num.Text = "250"
      ' 250 cm ÷ 100 = 2.5 m.
      Assert.Equal(2.5, num.NumValore, 12)
      Assert.Equal(2, asc.Accettati)
      ' refused by the handler, or no number: the value stays, the text is marked
      num.Text = "-3"
      num.Text = "2,5x"
      ' "-3" reaches the handler as -0.03 m and is refused. "2,5x" does not parse under the
      ' invariant culture and reaches no handler at all.
      Assert.Equal({1.25, 2.5, -0.03}, asc.Proposti)
      Assert.Equal(2.5, num.NumValore, 12)
      Assert.Equal(2, asc.Accettati)
      Assert.Equal(Color.Red, num.ForeColor)
      ' a new unit rewrites the value and takes the mark away, with no new value
      num.NumIndiceUnita = 2
      ' Index 2 writes the same 2.5 as 2500.00, a factor of 1000.
      Assert.Equal("2500.00", num.Text)
      Assert.NotEqual(Color.Red, num.ForeColor)
      ' Changing the unit only rewrites the text and proposes no value.
      Assert.Equal(3, asc.Proposti.Count)
    End Using
  End Sub

  <Fact>
  Public Sub Numero_NumeroPuro_NonScalatoDallIndiceUnita()
    Using num As New CtrNumero
      ' With no quantity, the unit index is ignored, so 1.3 is shown as typed.
      num.NumGrandezza = UMisGrandezza.Nessuna
      num.NumIndiceUnita = 2
      num.NumValore = 1.3
      Assert.Equal("1.30", num.Text)
      num.Text = "1.45"
      Assert.Equal(1.45, num.NumValore, 12)
    End Using
  End Sub

  <Fact>
  Public Sub PannelloTendina_ImmagineRipristinataDallEditor()
    Using pan As New CtrPanTendina, img As New Bitmap(4, 4)
      ' The descriptor is the one a designer uses. ShouldSerializeValue is False while the image
      ' is unset, and ResetValue clears it again.
      Dim pd As System.ComponentModel.PropertyDescriptor = System.ComponentModel.TypeDescriptor.GetProperties(pan)("PanImmagine")
      Assert.False(pd.ShouldSerializeValue(pan))
      pan.PanImmagine = img
      Assert.True(pd.ShouldSerializeValue(pan))
      pd.ResetValue(pan)
      Assert.Null(pan.PanImmagine)
    End Using
  End Sub

  <Fact>
  Public Sub Griglia_ModificaCella_EventiConIndici()
    Using frm As New Form, gri As New CtrGriStringhe
      gri.Dock = DockStyle.Fill
      frm.Controls.Add(gri)
      ' Three rows and two columns, as the row and column indices used below show.
      gri.GriImposta(3, 2)
      gri.GriTitoloColonne(0).TipoDato = CtrGriStringhe.TabTipoDato.Stringa
      gri.GriTitoloColonne(1).TipoDatoGrandezza = UMisGrandezza.Lunghezza
      gri.GriTitoloColonne(1).TipoDatoIndiceUnita = 0
      gri.GriValoreNumero(2, 1) = 0.5
      Dim cam As New List(Of String)
      Dim fat As New List(Of Point)
      AddHandler gri.ISGriTextChanging, Sub(s, e)
                                          ' Each proposal is logged as "row,column:value", so
                                          ' refused edits are recorded too.
                                          cam.Add(String.Format(CultureInfo.InvariantCulture, "{0},{1}:{2}", e.IRig, e.ICol, e.ValoreNumeroNuovo))
                                          If e.ValoreNumeroNuovo < 0 Then e.ConsentiModifica = False
                                        End Sub
      ' The Point is built as (column, row).
      AddHandler gri.ISGriTextChanged, Sub(s, e) fat.Add(New Point(e.ICol, e.IRig))
      Dim sel As New List(Of Integer)
      AddHandler gri.ISGriSelectedIndexChanged, Sub(s, e) sel.Add(e.IRig)
      frm.Show()
      ' The grid's first child is the DataGridView that takes the edits. Its indexer is (column,
      ' row).
      Dim dgv As DataGridView = DirectCast(gri.Controls(0), DataGridView)
      Assert.Equal("50.00", dgv(1, 2).FormattedValue)

      ' Selects the cell, types the text into the editor, commits the edit, and runs pending
      ' messages before the next edit.
      Dim scrivi = Sub(ir As Integer, ic As Integer, t As String)
                     dgv.CurrentCell = dgv(ic, ir)
                     Assert.True(dgv.BeginEdit(True))
                     dgv.EditingControl.Text = t
                     Assert.True(dgv.EndEdit())
                     Application.DoEvents()
                   End Sub
      scrivi(1, 1, "150")
      scrivi(2, 1, "-20")
      scrivi(0, 0, "sabbia")
      ' 150 cm gives 1.5 and -20 cm gives -0.2. The text column proposes 0 as its number.
      Assert.Equal({"1,1:1.5", "2,1:-0.2", "0,0:0"}, cam)
      ' The refused edit at row 2 raises no changed event.
      Assert.Equal({New Point(1, 1), New Point(0, 0)}, fat)
      Assert.Equal({1, 2, 0}, sel.Skip(sel.Count - 3))
      Assert.Equal(1.5, gri.GriValoreNumero(1, 1), 12)
      ' The refused -0.2 leaves the earlier 0.5 in place and sets the error text checked below.
      Assert.Equal(0.5, gri.GriValoreNumero(2, 1), 12)
      Assert.Equal("sabbia", gri.GriValoreStringa(0, 0))
      Assert.Equal("Valore non accettato", dgv(1, 2).ErrorText)
      frm.Close()
    End Using
  End Sub
End Class
