Imports System.Collections.Generic

''' <summary>
''' Operazioni sui vettori (liste) di dati.
''' </summary>
Public NotInheritable Class Sda

  Private Sub New()
  End Sub

  ''' <summary>Ordina in senso crescente i primi n elementi della lista.</summary>
  Public Shared Sub VetOrdinaCrescente(Of T)(ByVal vet As List(Of T), ByVal n As Integer)
    vet.Sort(0, Math.Min(n, vet.Count), Comparer(Of T).Default)
  End Sub

  ''' <summary>Toglie gli elementi uguali al precedente (in una lista ordinata ne resta uno per valore).</summary>
  Public Shared Sub VetEliminaUgualiConsecutivi(Of T)(ByVal vet As List(Of T))
    Dim cmp As EqualityComparer(Of T) = EqualityComparer(Of T).Default
    Dim j As Integer = 0
    For i As Integer = 0 To vet.Count - 1
      If i = 0 OrElse Not cmp.Equals(vet(i), vet(j - 1)) Then
        vet(j) = vet(i)
        j += 1
      End If
    Next
    vet.RemoveRange(j, vet.Count - j)
  End Sub

End Class
