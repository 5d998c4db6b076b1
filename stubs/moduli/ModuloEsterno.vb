' Stand-in for the protected modules that EstDatiProgramma.AvviaModuloProtetto starts and that are
' not part of this code (IS_Palificate.exe, started by the wall program with its wall data, and
' IS_GeoRocce.exe, started by the rockfall program with a 2D section). It reads the XML file it is
' given and shows which data arrived; it computes nothing.
Imports System.IO
Imports System.Windows.Forms
Imports System.Xml

Module ModuloEsterno

  Function Main(ByVal args As String()) As Integer
    Dim titolo As String = Path.GetFileNameWithoutExtension(Application.ExecutablePath)
    If args.Length < 1 OrElse Not File.Exists(args(0)) Then
      MessageBox.Show("File di dati non trovato.", titolo, MessageBoxButtons.OK, MessageBoxIcon.Error)
      Return 1
    End If
    Dim testo As New System.Text.StringBuilder
    testo.AppendLine("Modulo non disponibile: questo programma mostra solo i dati ricevuti.")
    testo.AppendLine()
    testo.AppendLine("File: " & Path.GetFullPath(args(0)))
    Try
      Dim doc As New XmlDocument
      doc.Load(args(0))
      testo.AppendLine("Dati: " & doc.DocumentElement.LocalName)
      For Each a As XmlAttribute In doc.DocumentElement.Attributes
        testo.AppendLine("  " & a.LocalName & " = " & a.Value)
      Next
      For Each n As XmlNode In doc.DocumentElement.ChildNodes
        If n.NodeType = XmlNodeType.Element Then testo.AppendLine("  <" & n.LocalName & ">")
      Next
    Catch ex As Exception
      testo.AppendLine("Il file non e' leggibile: " & ex.Message)
    End Try
    MessageBox.Show(testo.ToString(), titolo, MessageBoxButtons.OK, MessageBoxIcon.Information)
    Return 0
  End Function

End Module
