Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' Dialog that picks a colour: from a palette, or by its alpha, red, green and blue (0 to 255).
''' ColColore is the colour it starts from and, after OK, the one chosen.
''' </summary>
Public Class FrmColore

  Private m_col As Color = Color.White
  Private m_agg As Boolean

  Public Sub New()
    InitializeComponent()
    For i As Integer = 0 To 14
      AggiungiCampione(Col.Arcobaleno15(i))
    Next
    For i As Integer = 0 To 14
      AggiungiCampione(Col.Arcobaleno15(i, False, True))
    Next
    For Each g As Integer In New Integer() {0, 64, 128, 160, 192, 224, 255}
      AggiungiCampione(Color.FromArgb(g, g, g))
    Next
    For Each c As CtrNumero In New CtrNumero() {c_a, c_r, c_g, c_b}
      c.NumOpzioni = New UMis.OpzTestoNumero(UMis.OpzTestoNumero.MetodoArrotondamento.Intero, 0, 3, 0, UMis.OpzTestoNumero.ModoVisNotazione.Normale)
      AddHandler c.ISNumTextChanging, AddressOf Componente_ISNumTextChanging
      AddHandler c.ISNumTextChanged, AddressOf Componente_ISNumTextChanged
    Next
    Mostra()
  End Sub

  ''' <summary>The colour shown; after OK, the colour chosen.</summary>
  Public Property ColColore() As Color
    Get
      Return m_col
    End Get
    Set(ByVal value As Color)
      m_col = value
      Mostra()
    End Set
  End Property

  Private Sub AggiungiCampione(ByVal c As Color)
    Dim p As New Panel
    p.Size = New Size(20, 20)
    p.Margin = New Padding(2)
    p.BackColor = c
    p.BorderStyle = BorderStyle.FixedSingle
    p.Cursor = Cursors.Hand
    AddHandler p.Click, AddressOf Campione_Click
    c_pal.Controls.Add(p)
  End Sub

  ''' <summary>A colour of the palette keeps the alpha of the colour shown.</summary>
  Private Sub Campione_Click(ByVal sender As Object, ByVal e As EventArgs)
    Dim c As Color = DirectCast(sender, Control).BackColor
    ColColore = Color.FromArgb(m_col.A, c)
  End Sub

  Private Sub Mostra()
    m_agg = True
    Try
      c_a.NumValore = m_col.A
      c_r.NumValore = m_col.R
      c_g.NumValore = m_col.G
      c_b.NumValore = m_col.B
    Finally
      m_agg = False
    End Try
    c_ant.BackColor = m_col
  End Sub

  Private Sub Componente_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs)
    e.ConsentiModifica = e.ValoreNuovo >= 0 AndAlso e.ValoreNuovo <= 255 AndAlso e.ValoreNuovo = Math.Floor(e.ValoreNuovo)
  End Sub

  Private Sub Componente_ISNumTextChanged(ByVal sender As Object, ByVal e As EventArgs)
    If m_agg Then Return
    m_col = Color.FromArgb(CInt(c_a.NumValore), CInt(c_r.NumValore), CInt(c_g.NumValore), CInt(c_b.NumValore))
    c_ant.BackColor = m_col
  End Sub
End Class
