Imports System.Xml

''' <summary>
''' Servizi per gli oggetti IXmlConvertibile: collezioni e file.
''' </summary>
Public Module XmlConv

  ''' <summary>
  ''' Scrive la collezione come un elemento "XmlTCollection" con un elemento figlio per oggetto.
  ''' </summary>
  Public Sub XmlTCollectionSalva(Of T As IXmlConvertibile)(ByVal wrt As XmlWriter, ByVal ns_uri As String, ByVal lst As IEnumerable(Of T))
    wrt.WriteStartElement("XmlTCollection", ns_uri)
    For Each o As T In lst
      o.ConvertiInXml(wrt, ns_uri)
    Next
    wrt.WriteEndElement()
  End Sub

  ''' <summary>
  ''' Legge un elemento scritto da XmlTCollectionSalva aggiungendo a lst un oggetto nuovo per ogni
  ''' elemento figlio. Il lettore resta dopo la fine dell'elemento.
  ''' </summary>
  Public Sub XmlTCollectionLeggi(Of T As {IXmlConvertibile, New})(ByVal rdr As XmlReader, ByVal ns_uri As String, ByVal lst As ICollection(Of T))
    If rdr.NodeType <> XmlNodeType.Element OrElse rdr.LocalName <> "XmlTCollection" Then
      Throw New ErrXmlConvNomeElementoException("XmlTCollection", rdr.LocalName)
    End If
    If rdr.IsEmptyElement Then
      rdr.Read()
      Exit Sub
    End If
    Dim depth As Integer = rdr.Depth
    rdr.Read()
    While rdr.Depth > depth AndAlso Not rdr.EOF
      If rdr.NodeType = XmlNodeType.Element Then
        Dim o As New T
        o.ConvertiDaXml(rdr, ns_uri)
        lst.Add(o)
      Else
        rdr.Read()
      End If
    End While
    XmlEsciDaElemento(rdr, depth)
  End Sub

  ''' <summary>
  ''' Porta il lettore dopo la fine dell'elemento di profondita' depth in cui si trova.
  ''' </summary>
  Public Sub XmlEsciDaElemento(ByVal rdr As XmlReader, ByVal depth As Integer)
    While rdr.Depth > depth AndAlso Not rdr.EOF
      rdr.Read()
    End While
    If rdr.Depth = depth AndAlso rdr.NodeType = XmlNodeType.EndElement Then rdr.Read()
  End Sub

  ''' <summary>
  ''' Salva l'oggetto nel file XML nomefile.
  ''' </summary>
  Public Sub XmlFileSalvaOggetto(ByVal nomefile As String, ByVal obj As IXmlConvertibile)
    Dim sts As New XmlWriterSettings()
    sts.Indent = True
    Using wrt As XmlWriter = XmlWriter.Create(nomefile, sts)
      wrt.WriteStartDocument()
      obj.ConvertiInXml(wrt, String.Empty)
      wrt.WriteEndDocument()
    End Using
  End Sub

  ''' <summary>
  ''' Legge l'oggetto dal file XML nomefile scritto con XmlFileSalvaOggetto.
  ''' </summary>
  Public Sub XmlFileLeggiOggetto(ByVal nomefile As String, ByVal obj As IXmlConvertibile)
    Dim sts As New XmlReaderSettings()
    sts.IgnoreWhitespace = True
    sts.IgnoreComments = True
    Using rdr As XmlReader = XmlReader.Create(nomefile, sts)
      rdr.MoveToContent()
      obj.ConvertiDaXml(rdr, String.Empty)
    End Using
  End Sub

End Module
