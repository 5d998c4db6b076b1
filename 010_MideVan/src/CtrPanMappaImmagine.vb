Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

''' <summary>
''' Panel with a picture (its BackgroundImage) and round areas on it: each area is ringed, fills
''' while the mouse is over it, and a click on it raises ISPanMouseClick with its name.
''' </summary>
''' <remarks>The centres and radii of the areas are in pixels of the panel.</remarks>
Public Class CtrPanMappaImmagine
  Inherits Panel

  ''' <summary>State of an area.</summary>
  Public Enum StatoArea
    ''' <summary>Drawn and clickable.</summary>
    Normali = 0
    ''' <summary>Neither drawn nor clickable.</summary>
    Nascoste = 1
  End Enum

  ''' <summary>A round area of the picture.</summary>
  Public Class ACerchio
    ''' <summary>
    ''' Each area keeps its centre and radius in panel pixels, its ring and fill colours, ring
    ''' width, name and state; the properties below change them, and the panel repaints only at its
    ''' next Invalidate, which comes from mouse moves.
    ''' </summary>
    Private m_cen As Point
    Private m_rag As Integer
    Private m_col As Color
    Private m_cri As Color
    Private m_spe As Integer
    Private m_nom As String
    Private m_sta As StatoArea

    Public Sub New(ByVal centro As Point, ByVal raggio As Integer, ByVal colore As Color, ByVal coloreRiempimento As Color,
                   ByVal spessore As Integer, ByVal nome As String, ByVal stato As StatoArea)
      m_cen = centro
      m_rag = raggio
      m_col = colore
      m_cri = coloreRiempimento
      m_spe = spessore
      m_nom = nome
      m_sta = stato
    End Sub

    Public Property Centro() As Point
      Get
        Return m_cen
      End Get
      Set(ByVal value As Point)
        m_cen = value
      End Set
    End Property

    Public Property Raggio() As Integer
      Get
        Return m_rag
      End Get
      Set(ByVal value As Integer)
        m_rag = value
      End Set
    End Property

    ''' <summary>Colour of the ring.</summary>
    Public Property Colore() As Color
      Get
        Return m_col
      End Get
      Set(ByVal value As Color)
        m_col = value
      End Set
    End Property

    ''' <summary>Colour of the inside while the mouse is over it.</summary>
    Public Property ColoreRiempimento() As Color
      Get
        Return m_cri
      End Get
      Set(ByVal value As Color)
        m_cri = value
      End Set
    End Property

    ''' <summary>Width of the ring, pixels.</summary>
    Public Property Spessore() As Integer
      Get
        Return m_spe
      End Get
      Set(ByVal value As Integer)
        m_spe = value
      End Set
    End Property

    Public Property Nome() As String
      Get
        Return m_nom
      End Get
      Set(ByVal value As String)
        m_nom = value
      End Set
    End Property

    Public Property Stato() As StatoArea
      Get
        Return m_sta
      End Get
      Set(ByVal value As StatoArea)
        m_sta = value
      End Set
    End Property

    ''' <summary>
    ''' An area contains p only when its state is Normali and the squared distance from the centre
    ''' is at most the squared radius, so a point on the ring counts and no square root is needed;
    ''' for example, centre (10,10), radius 5 and point (13,14) give 9 + 16 = 25 &lt;= 25, inside.
    ''' </summary>
    Friend Function Contiene(ByVal p As Point) As Boolean
      Dim dx As Integer = p.X - m_cen.X
      Dim dy As Integer = p.Y - m_cen.Y
      Return m_sta = StatoArea.Normali AndAlso dx * dx + dy * dy <= m_rag * m_rag
    End Function
  End Class

  ''' <summary>Name of the area clicked.</summary>
  Public Class ISPanMouseClickEventArgs
    Inherits EventArgs

    Private ReadOnly m_nom As String

    Public Sub New(ByVal nome As String)
      m_nom = nome
    End Sub

    Public ReadOnly Property Nome() As String
      Get
        Return m_nom
      End Get
    End Property
  End Class

  Public Event ISPanMouseClick(ByVal sender As Object, ByVal e As ISPanMouseClickEventArgs)

  ''' <summary>
  ''' AreaIn returns the first area in this order that contains the point, so where areas overlap
  ''' the one added earlier takes hover and click, while OnPaint draws the later one on top.
  ''' </summary>
  Private ReadOnly m_are As New Collection(Of ACerchio)
  ''' <summary>
  ''' Area under the mouse, or Nothing; only this area is filled by OnPaint.
  ''' </summary>
  Private m_sot As ACerchio

  Public Sub New()
    DoubleBuffered = True
  End Sub

  ''' <summary>
  ''' The collection is read-only, so the designer writes its items into it rather than replacing
  ''' it.
  ''' </summary>
  <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
  Public ReadOnly Property PanAreeCircolari() As Collection(Of ACerchio)
    Get
      Return m_are
    End Get
  End Property

  Private Function AreaIn(ByVal p As Point) As ACerchio
    For Each a As ACerchio In m_are
      If a.Contiene(p) Then Return a
    Next
    Return Nothing
  End Function

  Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
    MyBase.OnMouseMove(e)
    Dim a As ACerchio = AreaIn(e.Location)
    ' Still over the same area, or still over none: no cursor change and no repaint on each move.
    If a Is m_sot Then Return
    m_sot = a
    Cursor = If(a Is Nothing, Cursors.Default, Cursors.Hand)
    ' The whole panel is repainted, so the area left loses its fill in the same pass that fills
    ' the new one.
    Invalidate()
  End Sub

  Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
    MyBase.OnMouseLeave(e)
    ' Leaving the panel clears the hover, so no area stays filled after the mouse has gone.
    If m_sot Is Nothing Then Return
    m_sot = Nothing
    Invalidate()
  End Sub

  Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
    MyBase.OnMouseClick(e)
    ' The area is looked up again at the click point, not taken from the hovered one, and a click
    ' outside every area raises nothing.
    Dim a As ACerchio = AreaIn(e.Location)
    If a IsNot Nothing Then RaiseEvent ISPanMouseClick(Me, New ISPanMouseClickEventArgs(a.Nome))
  End Sub

  Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
    MyBase.OnPaint(e)
    ' The rings are drawn over what the base class has painted.
    e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
    For Each a As ACerchio In m_are
      If a.Stato <> StatoArea.Normali Then Continue For
      ' The square that bounds the circle; for example, centre (50,40) and radius 10 give the
      ' rectangle at (40,30), 20 by 20.
      Dim r As New Rectangle(a.Centro.X - a.Raggio, a.Centro.Y - a.Raggio, 2 * a.Raggio, 2 * a.Raggio)
      ' The fill goes first, so the ring stays visible on top of it.
      If a Is m_sot Then
        Using b As New SolidBrush(a.ColoreRiempimento)
          e.Graphics.FillEllipse(b, r)
        End Using
      End If
      ' A ring width of 0 or less is drawn one pixel wide.
      Using p As New Pen(a.Colore, Math.Max(1, a.Spessore))
        e.Graphics.DrawEllipse(p, r)
      End Using
    Next
  End Sub
End Class
