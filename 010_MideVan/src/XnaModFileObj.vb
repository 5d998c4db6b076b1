Imports System.Globalization
Imports System.IO
Imports Microsoft.Xna.Framework

''' <summary>
''' Modello 3D letto da un file Wavefront OBJ (vertici "v" e facce "f"; le facce con più di tre
''' vertici sono divise in triangoli a ventaglio).
''' </summary>
Public Class XnaModFileObj

    Friend ReadOnly Vertici As New List(Of Vector3)
    ''' <summary>Triangoli come terne di indici (da 0) in Vertici.</summary>
    Friend ReadOnly Triangoli As New List(Of Integer())

    Public Sub New(ByVal nomeFile As String)
        For Each riga As String In File.ReadAllLines(nomeFile)
            Dim v() As String = riga.Trim().Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            If (v.Length = 0) Then Continue For
            If (v(0) = "v" AndAlso v.Length >= 4) Then
                Vertici.Add(New Vector3(Numero(v(1)), Numero(v(2)), Numero(v(3))))
            ElseIf (v(0) = "f" AndAlso v.Length >= 4) Then
                Dim ind(v.Length - 2) As Integer
                For i As Integer = 1 To v.Length - 1
                    ' "i", "i/t", "i/t/n" o "i//n"; gli indici negativi contano dall'ultimo vertice letto
                    Dim k As Integer = Integer.Parse(v(i).Split("/"c)(0), CultureInfo.InvariantCulture)
                    ind(i - 1) = If(k < 0, Vertici.Count + k, k - 1)
                Next
                For i As Integer = 1 To ind.Length - 2
                    Triangoli.Add(New Integer() {ind(0), ind(i), ind(i + 1)})
                Next
            End If
        Next
    End Sub

    Private Shared Function Numero(ByVal s As String) As Single
        Return Single.Parse(s, NumberStyles.Float, CultureInfo.InvariantCulture)
    End Function

End Class
