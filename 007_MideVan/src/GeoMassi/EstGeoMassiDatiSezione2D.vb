Namespace GeoMassi
  ''' <summary>
  ''' Sezione 2D di un pendio per l'analisi di caduta massi: profilo, zone di distacco, barriere
  ''' e tipi di terreno. Si passa a un altro programma come file XML (XmlConv.XmlFileSalvaOggetto).
  ''' </summary>
  Public Class EstGeoMassiDatiSezione2D
    Implements IXmlConvertibile

    Public Property Profilo As New EstGeoMassiDatiProfilo2D
    Public ReadOnly Property Disgaggi As New SDaTBuffer(Of EstGeoMassiDatiDisgaggio2D)
    Public ReadOnly Property Barriere As New SDaTBuffer(Of EstGeoMassiDatiBarriera2D)
    Public Property TipiTerreno As New EstGeoMassiDatiTipiTerreno

    Public Sub ConvertiInXml(ByVal wrt As System.Xml.XmlWriter, ByVal ns_uri As String) Implements IXmlConvertibile.ConvertiInXml
      wrt.WriteStartElement("EstGeoMassiDatiSezione2D", ns_uri)
      wrt.WriteAttributeString("versione", ns_uri, "1.0")
      Profilo.ConvertiInXml(wrt, ns_uri)
      wrt.WriteStartElement("Disgaggi", ns_uri)
      XmlConv.XmlTCollectionSalva(wrt, ns_uri, Disgaggi)
      wrt.WriteEndElement()
      wrt.WriteStartElement("Barriere", ns_uri)
      XmlConv.XmlTCollectionSalva(wrt, ns_uri, Barriere)
      wrt.WriteEndElement()
      TipiTerreno.ConvertiInXml(wrt, ns_uri)
      wrt.WriteEndElement()
    End Sub

    Public Sub ConvertiDaXml(ByVal rdr As System.Xml.XmlReader, ByVal ns_uri As String) Implements IXmlConvertibile.ConvertiDaXml
      LeggiAttributi(rdr, "EstGeoMassiDatiSezione2D")
      ' Both lists are emptied before reading, so a reused object holds only the file's items;
      ' Profilo and TipiTerreno are replaced only when their element appears and otherwise keep
      ' their current values.
      Disgaggi.Svuota()
      Barriere.Svuota()
      ' LeggiAttributi leaves the reader on the element itself, so IsEmptyElement still refers to
      ' it; an empty element has no end tag, and a single Read moves past it.
      If rdr.IsEmptyElement Then
        rdr.Read()
        Exit Sub
      End If
      Dim depth As Integer = rdr.Depth
      rdr.Read()
      While rdr.Depth > depth AndAlso Not rdr.EOF
        If rdr.NodeType <> Xml.XmlNodeType.Element Then
          rdr.Read()
          Continue While
        End If
        ' Children are matched by name, so the order in which ConvertiInXml writes them is not
        ' required here.
        Select Case rdr.LocalName
          Case "EstGeoMassiDatiProfilo2D"
            Profilo = New EstGeoMassiDatiProfilo2D
            Profilo.ConvertiDaXml(rdr, ns_uri)
          Case "EstGeoMassiDatiTipiTerreno"
            TipiTerreno = New EstGeoMassiDatiTipiTerreno
            TipiTerreno.ConvertiDaXml(rdr, ns_uri)
          Case "Disgaggi", "Barriere"
            Dim nome As String = rdr.LocalName
            Dim d As Integer = rdr.Depth
            If rdr.IsEmptyElement Then
              rdr.Read()
              Continue While
            End If
            rdr.Read()
            ' Passes whitespace and comments to reach the first child element; if the wrapper
            ' holds no element, the depth falls back to d and the list stays empty.
            While rdr.Depth > d AndAlso rdr.NodeType <> Xml.XmlNodeType.Element
              rdr.Read()
            End While
            If rdr.Depth > d Then
              If nome = "Disgaggi" Then
                XmlConv.XmlTCollectionLeggi(rdr, ns_uri, Disgaggi)
              Else
                XmlConv.XmlTCollectionLeggi(rdr, ns_uri, Barriere)
              End If
            End If
            ' Given the wrapper's depth, so reading continues after Disgaggi or Barriere however
            ' far the collection reader went.
            XmlConv.XmlEsciDaElemento(rdr, d)
          Case Else
            ' An unrecognised child is skipped with its whole subtree, so extra elements in the
            ' file do not stop the read.
            rdr.Skip()
        End Select
      End While
      XmlConv.XmlEsciDaElemento(rdr, depth)
    End Sub
  End Class
End Namespace
