''' <summary>
''' Vector of elements of type T, indexed from 0. Setting an element past the end lengthens the
''' vector, the new places holding the default value of T.
''' </summary>
Public Class SDaTVector(Of T)
  Inherits List(Of T)

  Public Sub New()
  End Sub

  ''' <summary>A vector of n elements holding the default value of T.</summary>
  Public Sub New(ByVal n As Integer)
    MyBase.New(Math.Max(n, 0))
    For i As Integer = 1 To n
      Add(Nothing)
    Next
  End Sub

  Default Public Shadows Property Elemento(ByVal i As Integer) As T
    Get
      Return MyBase.Item(i)
    End Get
    Set(ByVal value As T)
      While Count <= i
        Add(Nothing)
      End While
      MyBase.Item(i) = value
    End Set
  End Property

  Public ReadOnly Property Numero() As Integer
    Get
      Return Count
    End Get
  End Property

  Public Sub Aggiungi(ByVal v As T)
    Add(v)
  End Sub

  ''' <summary>Puts v at place i, moving the following elements on by one.</summary>
  Public Sub Inserisci(ByVal v As T, ByVal i As Integer)
    Insert(i, v)
  End Sub

  ''' <summary>Takes out the element at place i.</summary>
  Public Sub Elimina(ByVal i As Integer)
    RemoveAt(i)
  End Sub

  Public Sub Svuota()
    Clear()
  End Sub

  Public Function Contiene(ByVal v As T) As Boolean
    Return Contains(v)
  End Function

  Public Sub Ordina(ByVal cfr As IComparer(Of T))
    Sort(cfr)
  End Sub
End Class
