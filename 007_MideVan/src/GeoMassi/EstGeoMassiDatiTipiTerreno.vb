Namespace GeoMassi
''' <summary>
''' Buffer per l'immagazzinamento della lista dei tipi di terreno.
''' </summary>
Public Class EstGeoMassiDatiTipiTerreno
  Implements IXmlConvertibile

  Private m_dtt As SDaTBuffer(Of EstGeoMassiDatiTipoTerreno)

  ''' <summary>
  ''' Tipo di terreno corrispondente all'indice richiesto.
  ''' </summary>
  ''' <param name="i">Indice del tipo di terreno da leggere/impostare.</param>
  ''' <value>I dati relativi al tipo di terreno.</value>
  ''' <returns>I dati relativi al tipo di terreno richiesto.</returns>
  ''' <remarks>La proprietà è in Get/Set, ovvero è possibile sia leggere sia
  ''' impostare i valori dei tipi di terreno</remarks>
  Default Public Property TipoDiTerreno(ByVal i As Integer) As EstGeoMassiDatiTipoTerreno
    Get
      Return Me.m_dtt.Item(i)
    End Get
    Set(ByVal value As EstGeoMassiDatiTipoTerreno)
      Me.m_dtt.Item(i) = value
    End Set
  End Property

  ''' <summary>
  ''' Numero di tipi di terreno attualmente gestiti.
  ''' </summary>
  ''' <remarks>La proprietà è in sola lettura. Per definire il numero di 
  ''' tipi di terreno utilizzare il metodo Imposta(Integer).</remarks>
  Public ReadOnly Property NumeroTipiDiTerreno() As Integer
    Get
      Return Me.m_dtt.Numero
    End Get
  End Property

  ''' <summary>
  ''' Inizializza l'istanza della classe EstGeoMassiDatiTipiTerreno.
  ''' </summary>
  Public Sub New()
    MyBase.New()

    Me.m_dtt = New SDaTBuffer(Of EstGeoMassiDatiTipoTerreno)
  End Sub

  ''' <summary>
  ''' Inizializza l'istanza della classe EstGeoMassiDatiTipiTerreno.
  ''' </summary>
  ''' <param name="ntt">Numero di tipi di terreno da gestire inizialmente.</param>
  Public Sub New(ByVal ntt As Integer)
    MyBase.New()

    ' Fills the list with ntt default terrain types, e.g. New(3) gives indices 0 to 2 with all
    ' values zero.
    Me.Imposta(ntt)
  End Sub

  ''' <summary>
  ''' Imposta il numero di tipi di terreno da gestire.
  ''' </summary>
  ''' <param name="ntt">Numero dei tipi di terreno da gestire.</param>
  ''' <remarks>ATTENZIONE! Questo metodo elimina tutti i tipi di terreno 
  ''' attualmente gestiti.</remarks>
  Public Sub Imposta(ByVal ntt As Integer)
    ' The buffer is replaced, not cleared. Objects read earlier through the indexer no longer
    ' belong to this list.
    Me.m_dtt = New SDaTBuffer(Of EstGeoMassiDatiTipoTerreno)(ntt)
    For i As Integer = 0 To ntt - 1
      Me.m_dtt.Aggiungi(New EstGeoMassiDatiTipoTerreno)
    Next i

  End Sub

#Region " Convertibile in XML "

  Public Sub ConvertiInXml(ByVal wrt As System.Xml.XmlWriter, _
                           ByVal ns_uri As String) _
                       Implements IXmlConvertibile.ConvertiInXml
    wrt.WriteStartElement("EstGeoMassiDatiTipiTerreno", ns_uri)

    ' Must be the first attribute, as ConvertiDaXml requires.
    wrt.WriteAttributeString("versione", ns_uri, "1.0")

    XmlConv.XmlTCollectionSalva(Of EstGeoMassiDatiTipoTerreno) _
                               (wrt, ns_uri, Me.m_dtt)

    wrt.WriteEndElement()
  End Sub

  Public Sub ConvertiDaXml(ByVal rdr As System.Xml.XmlReader, _
                           ByVal ns_uri As String) _
                       Implements IXmlConvertibile.ConvertiDaXml
    Dim depth As Integer

    If rdr.NodeType <> Xml.XmlNodeType.Element _
    OrElse rdr.LocalName <> "EstGeoMassiDatiTipiTerreno" Then
      Throw New MideVan.ErrXmlConvNomeElementoException("EstGeoMassiDatiTipiTerreno", _
                                                        rdr.LocalName)
    End If

    If Not rdr.MoveToFirstAttribute OrElse rdr.LocalName <> "versione" Then
      Throw New MideVan.ErrXmlConvAttributoMancanteException("EstGeoMassiDatiTipiTerreno", _
                                                             "versione")
    End If

    If rdr.Value <> "1.0" Then
      Throw New MideVan.ErrXmlConvVersioneException("EstGeoMassiDatiTipiTerreno", _
                                                    rdr.Value)
    End If

    ' Back on the element, so depth is the element's own depth; an attribute reports one level
    ' deeper.
    rdr.MoveToElement()

    depth = rdr.Depth

    rdr.Read()
    ' With an empty element the current list is kept unchanged.
    If rdr.Depth <= depth Then Exit Sub

    While (True)
      If rdr.NodeType = Xml.XmlNodeType.Element Then

        ' Cleared only once a child element is found, so the old types survive input with no
        ' content. The first child element is read as the whole collection.
        Me.m_dtt.Svuota()

        XmlConv.XmlTCollectionLeggi(Of EstGeoMassiDatiTipoTerreno) _
                                   (rdr, ns_uri, Me.m_dtt)

        XmlConv.XmlEsciDaElemento(rdr, depth)

        Exit Sub
      End If

      rdr.Read()
      ' Reaching the closing tag without a child element keeps the current list unchanged.
      If rdr.Depth <= depth Then Exit Sub

    End While
  End Sub

#End Region

  ''' <summary>
  ''' Restituisce il nome dell'elemento Xml relativo alla classe.
  ''' </summary>
  ''' <param name="ns_prefix">Prefisso relativo al namespace.</param>
  Public Shared Function NomeElementoXml(ByVal ns_prefix As String) As String
    If String.IsNullOrEmpty(ns_prefix) Then
      ' E.g. prefix "g" gives "g:EstGeoMassiDatiTipiTerreno".
      Return "EstGeoMassiDatiTipiTerreno"
    Else
      Return ns_prefix & ":EstGeoMassiDatiTipiTerreno"
    End If
  End Function
End Class
End Namespace
