' STAND-IN for Microsoft.VisualBasic.PowerPacks (the Visual Basic Power Packs shapes), which can't be
' had. It holds only what the form designers of the suite set: a ShapeContainer control that the
' form holds, its Shapes collection (AddRange), and LineShape (Name, BorderColor, X1, Y1, X2, Y2).
' The container draws its lines, in the container's coordinates, behind the form's other controls.
Imports System.Collections.Generic
Imports System.ComponentModel

Namespace Microsoft.VisualBasic.PowerPacks

    ''' <summary>A shape drawn by the ShapeContainer that holds it.</summary>
    Public MustInherit Class Shape
        Inherits Component

        Private _borderColor As Color = SystemColors.WindowText

        Public Property Name As String = ""

        Public Property BorderColor As Color
            Get
                Return _borderColor
            End Get
            Set(value As Color)
                _borderColor = value
                Ridisegna()
            End Set
        End Property

        Public Property Parent As ShapeContainer

        Protected Sub Ridisegna()
            If Parent IsNot Nothing Then Parent.Invalidate()
        End Sub

        Friend MustOverride Sub Disegna(g As Graphics)
    End Class

    ''' <summary>A straight line from (X1, Y1) to (X2, Y2), one pixel wide.</summary>
    Public Class LineShape
        Inherits Shape

        Private _x1, _y1, _x2, _y2 As Integer

        Public Property X1 As Integer
            Get
                Return _x1
            End Get
            Set(value As Integer)
                _x1 = value
                Ridisegna()
            End Set
        End Property

        Public Property Y1 As Integer
            Get
                Return _y1
            End Get
            Set(value As Integer)
                _y1 = value
                Ridisegna()
            End Set
        End Property

        Public Property X2 As Integer
            Get
                Return _x2
            End Get
            Set(value As Integer)
                _x2 = value
                Ridisegna()
            End Set
        End Property

        Public Property Y2 As Integer
            Get
                Return _y2
            End Get
            Set(value As Integer)
                _y2 = value
                Ridisegna()
            End Set
        End Property

        Friend Overrides Sub Disegna(g As Graphics)
            Using penna As New Pen(BorderColor)
                g.DrawLine(penna, X1, Y1, X2, Y2)
            End Using
        End Sub
    End Class

    ''' <summary>The shapes of one ShapeContainer.</summary>
    Public Class ShapeCollection
        Implements IEnumerable(Of Shape)

        Private ReadOnly _contenitore As ShapeContainer
        Private ReadOnly _forme As New List(Of Shape)

        Friend Sub New(contenitore As ShapeContainer)
            _contenitore = contenitore
        End Sub

        Public Sub AddRange(forme As Shape())
            For Each forma As Shape In forme
                forma.Parent = _contenitore
                _forme.Add(forma)
            Next
            _contenitore.Invalidate()
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of Shape) Implements IEnumerable(Of Shape).GetEnumerator
            Return _forme.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    ''' <summary>
    ''' The control that holds and draws the shapes. Its background is transparent, so the parent
    ''' shows through; the designers add it last, behind the other controls.
    ''' </summary>
    Public Class ShapeContainer
        Inherits UserControl

        Public ReadOnly Property Shapes As ShapeCollection

        Public Sub New()
            Shapes = New ShapeCollection(Me)
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
            BackColor = Color.Transparent
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each forma As Shape In Shapes
                forma.Disegna(e.Graphics)
            Next
        End Sub
    End Class

End Namespace
