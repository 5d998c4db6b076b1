''' <summary>
''' Facce lette da un file STL (testo o binario): tre vertici per faccia. Le classi derivate
''' usano i dati in ConclusaLettura, chiamata a fine lettura con l'esito.
''' </summary>
Public MustInherit Class StlLettoreBase

    ''' <summary>
    ''' One Single array per face holding nine values: x, y, z of vertex 1, then of vertex 2, then
    ''' of vertex 3. The Vert* properties read these by position 0 to 8.
    ''' </summary>
    Private m_v As New List(Of Single())

    ''' <summary>
    ''' Counts the faces kept after the last ApriFileStl. It is 0 after a failed read.
    ''' </summary>
    Public ReadOnly Property NumFace As Integer
        Get
            Return m_v.Count
        End Get
    End Property
    ''' <summary>
    ''' The face index i starts at 0. Each Vert* property widens the stored Single to Double.
    ''' </summary>
    Public ReadOnly Property Vert1X(ByVal i As Integer) As Double
        Get
            Return m_v(i)(0)
        End Get
    End Property
    Public ReadOnly Property Vert1Y(ByVal i As Integer) As Double
        Get
            Return m_v(i)(1)
        End Get
    End Property
    Public ReadOnly Property Vert1Z(ByVal i As Integer) As Double
        Get
            Return m_v(i)(2)
        End Get
    End Property
    Public ReadOnly Property Vert2X(ByVal i As Integer) As Double
        Get
            Return m_v(i)(3)
        End Get
    End Property
    Public ReadOnly Property Vert2Y(ByVal i As Integer) As Double
        Get
            Return m_v(i)(4)
        End Get
    End Property
    Public ReadOnly Property Vert2Z(ByVal i As Integer) As Double
        Get
            Return m_v(i)(5)
        End Get
    End Property
    Public ReadOnly Property Vert3X(ByVal i As Integer) As Double
        Get
            Return m_v(i)(6)
        End Get
    End Property
    Public ReadOnly Property Vert3Y(ByVal i As Integer) As Double
        Get
            Return m_v(i)(7)
        End Get
    End Property
    Public ReadOnly Property Vert3Z(ByVal i As Integer) As Double
        Get
            Return m_v(i)(8)
        End Get
    End Property

    ''' <summary>Legge il file nf; False se manca o non è nel formato atteso.</summary>
    Public Function ApriFileStl(ByVal nf As String) As Boolean
        ' The list is cleared first so that a reader reused for a second file keeps no faces from
        ' the first one.
        m_v.Clear()
        Dim rl As Boolean
        ' A missing file, a number that fails to parse or a read past the end of the stream all
        ' end up as a False result here.
        Try
            rl = Leggi(nf, m_v)
        Catch ex As Exception
            rl = False
        End Try
        ' On failure, any faces Leggi added before it stopped are dropped.
        If Not rl Then m_v.Clear()
        ' Runs on both success and failure, only after m_v is in its final state.
        ConclusaLettura(rl)
        Return rl
    End Function

    ''' <summary>
    ''' Implementations append faces to facce and return True on success. They may throw.
    ''' </summary>
    Friend MustOverride Function Leggi(ByVal nf As String, ByVal facce As List(Of Single())) As Boolean

    Protected MustOverride Sub ConclusaLettura(ByVal rl As Boolean)

End Class

''' <summary>Lettore di file STL in formato testo (solid / facet / vertex).</summary>
Public MustInherit Class StlAscLettore : Inherits StlLettoreBase

    ''' <summary>
    ''' A "facet" line resets the vertex buffer, each "vertex" line appends three floats, and
    ''' "endfacet" stores the buffer. Other keywords such as "outer", "endloop" and "endsolid" are
    ''' ignored.
    ''' </summary>
    Friend Overrides Function Leggi(ByVal nf As String, ByVal facce As List(Of Single())) As Boolean
        Dim ci As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
        Dim ver As New List(Of Single)
        Dim solido As Boolean = False
        For Each riga As String In IO.File.ReadLines(nf)
            ' Trim and RemoveEmptyEntries keep indentation and repeated spaces or tabs from
            ' producing empty tokens.
            Dim p() As String = riga.Trim().Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            If p.Length = 0 Then Continue For
            Select Case p(0).ToLowerInvariant()
                Case "solid" : solido = True
                Case "facet" : ver.Clear()
                Case "vertex"
                    ' A vertex line with fewer than three coordinates rejects the whole file.
                    ' Extra tokens are ignored.
                    If p.Length < 4 Then Return False
                    For k As Integer = 1 To 3
                        ' InvariantCulture makes the decimal point "." on any system locale.
                        ' NumberStyles.Float accepts exponents such as "-3.25e0".
                        ver.Add(Single.Parse(p(k), Globalization.NumberStyles.Float, ci))
                    Next
                Case "endfacet"
                    ' A facet must carry exactly three vertices. For example, two vertex lines
                    ' give 6 values and the read fails.
                    If ver.Count <> 9 Then Return False
                    ' ToArray stores a separate array, so the Clear at the next "facet" leaves
                    ' this face intact.
                    facce.Add(ver.ToArray())
            End Select
        Next
        ' The file must contain a "solid" line somewhere and at least one face.
        Return solido AndAlso facce.Count > 0
    End Function

End Class

''' <summary>Lettore di file STL binari (intestazione di 80 byte, numero di facce, 50 byte per faccia).</summary>
Public MustInherit Class StlBinLettore : Inherits StlLettoreBase

    Friend Overrides Function Leggi(ByVal nf As String, ByVal facce As List(Of Single())) As Boolean
        Using br As New IO.BinaryReader(IO.File.OpenRead(nf))
            ' 84 bytes is the 80-byte header plus the 4-byte face count.
            If br.BaseStream.Length < 84 Then Return False
            br.ReadBytes(80)
            Dim n As UInteger = br.ReadUInt32()
            ' The size is checked before any face is read. For example, n = 2 needs 84 + 100 = 184
            ' bytes. The product is computed in Long.
            If br.BaseStream.Length < 84L + 50L * n Then Return False
            For i As UInteger = 1 To n
                For k As Integer = 0 To 2
                    ' The face normal is read and discarded.
                    br.ReadSingle()
                Next
                Dim v(8) As Single
                For k As Integer = 0 To 8
                    v(k) = br.ReadSingle()
                Next
                ' Skips the 2-byte attribute field that ends each 50-byte record.
                br.ReadUInt16()
                facce.Add(v)
            Next
        End Using
        ' A file that declares zero faces counts as a failure.
        Return facce.Count > 0
    End Function

End Class
