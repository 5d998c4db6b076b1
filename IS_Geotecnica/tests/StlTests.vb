Imports MideVan
Imports Xunit

Public Class StlTests

    ''' <summary>
    ''' Records the outcome passed to ConclusaLettura. It stays Nothing until a read finishes, so
    ''' asserting it also proves the callback ran.
    ''' </summary>
    Private NotInheritable Class Asc : Inherits StlAscLettore
        Public Esito As Boolean? = Nothing
        Protected Overrides Sub ConclusaLettura(ByVal rl As Boolean)
            Esito = rl
        End Sub
    End Class

    Private NotInheritable Class Bin : Inherits StlBinLettore
        Public Esito As Boolean? = Nothing
        Protected Overrides Sub ConclusaLettura(ByVal rl As Boolean)
            Esito = rl
        End Sub
    End Class

    <Fact>
    Public Sub LettoreTestoLeggeLeFacce()
        Dim nf As String = IO.Path.GetTempFileName()
        ' One facet whose third vertex uses exponent notation, with LF line endings.
        IO.File.WriteAllText(nf, "solid t" & vbLf &
            "facet normal 0 0 1" & vbLf & " outer loop" & vbLf &
            "  vertex 0 0 0" & vbLf & "  vertex 1.5 0 0" & vbLf & "  vertex 0 2 -3.25e0" & vbLf &
            " endloop" & vbLf & "endfacet" & vbLf & "endsolid t" & vbLf)
        Dim l As New Asc
        Assert.True(l.ApriFileStl(nf))
        Assert.True(l.Esito)
        Assert.Equal(1, l.NumFace)
        ' 1.5 and -3.25 are exact in Single, so exact equality holds after widening to Double.
        Assert.Equal(1.5, l.Vert2X(0))
        Assert.Equal(-3.25, l.Vert3Z(0))
        ' A vertex with only two coordinates makes the same reader fail.
        IO.File.WriteAllText(nf, "solid t" & vbLf & "facet normal 0 0 1" & vbLf & "vertex 0 0" & vbLf & "endfacet" & vbLf)
        Assert.False(l.ApriFileStl(nf))
        Assert.False(l.Esito)
        IO.File.Delete(nf)
    End Sub

    <Fact>
    Public Sub LettoreBinarioLeggeLeFacce()
        Dim nf As String = IO.Path.GetTempFileName()
        Using bw As New IO.BinaryWriter(IO.File.Create(nf))
            ' Zeroed 80-byte header, then a face count of 2.
            bw.Write(New Byte(79) {})
            bw.Write(2UI)
            For f As Integer = 0 To 1
                ' Normal (0,0,1), then vertices (f,0,0), (f+1,0,0) and (f,1,7). So face 1 gives
                ' Vert2X = 2 and Vert3Z = 7.
                For Each v As Single In {0.0F, 0.0F, 1.0F, f, 0.0F, 0.0F, f + 1.0F, 0.0F, 0.0F, f, 1.0F, 7.0F}
                    bw.Write(v)
                Next
                ' The attribute word completes each 50-byte record.
                bw.Write(0US)
            Next
        End Using
        Dim l As New Bin
        Assert.True(l.ApriFileStl(nf))
        Assert.True(l.Esito)
        Assert.Equal(2, l.NumFace)
        Assert.Equal(2.0, l.Vert2X(1))
        Assert.Equal(7.0, l.Vert3Z(1))
        ' file troncato: una faccia dichiarata in più
        Dim b() As Byte = IO.File.ReadAllBytes(nf)
        ' Byte 80 is the low byte of the little-endian count. Three faces need 84 + 150 = 234
        ' bytes, but the file holds 184.
        b(80) = 3
        IO.File.WriteAllBytes(nf, b)
        Assert.False(l.ApriFileStl(nf))
        ' The two faces from the previous successful read are gone.
        Assert.Equal(0, l.NumFace)
        IO.File.Delete(nf)
    End Sub

End Class
