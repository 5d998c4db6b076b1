Imports System.Drawing

''' <summary>
''' Verifica delle librerie della vista 3D.
''' </summary>
Public NotInheritable Class EstXna

    Private Sub New()
    End Sub

    ''' <summary>
    ''' True se le librerie della vista 3D (tipi Microsoft.Xna.Framework e disegno GDI+) si caricano
    ''' e funzionano: crea un vettore e disegna su una bitmap.
    ''' </summary>
    Public Shared Function TestXnaV4() As Boolean
        Try
            Dim v As New Microsoft.Xna.Framework.Vector3(1.0F, 2.0F, 2.0F)
            If (v.Length() <> 3.0F) Then Return False
            Using bmp As New Bitmap(2, 2)
                Using g As Graphics = Graphics.FromImage(bmp)
                    g.Clear(Color.White)
                End Using
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
