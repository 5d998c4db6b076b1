''' <summary>
''' Oggetto che si scrive in un elemento XML e si rilegge da esso. ConvertiDaXml riceve il lettore
''' posto sull'elemento e lo lascia dopo la sua fine.
''' </summary>
Public Interface IXmlConvertibile
  Sub ConvertiInXml(ByVal wrt As System.Xml.XmlWriter, ByVal ns_uri As String)
  Sub ConvertiDaXml(ByVal rdr As System.Xml.XmlReader, ByVal ns_uri As String)
End Interface

''' <summary>
''' Errore nella lettura di un oggetto da XML.
''' </summary>
Public Class ErrXmlConvException
  Inherits Exception

  Public Sub New(ByVal messaggio As String)
    MyBase.New(messaggio)
  End Sub
End Class

''' <summary>
''' Il lettore non e' sull'elemento atteso.
''' </summary>
Public Class ErrXmlConvNomeElementoException
  Inherits ErrXmlConvException

  Public Sub New(ByVal atteso As String, ByVal trovato As String)
    MyBase.New(String.Format("Elemento XML ""{0}"" atteso, trovato ""{1}"".", atteso, trovato))
  End Sub
End Class

''' <summary>
''' Manca un attributo richiesto.
''' </summary>
Public Class ErrXmlConvAttributoMancanteException
  Inherits ErrXmlConvException

  Public Sub New(ByVal elemento As String, ByVal attributo As String)
    MyBase.New(String.Format("Attributo ""{1}"" mancante nell'elemento XML ""{0}"".", elemento, attributo))
  End Sub
End Class

''' <summary>
''' La versione dell'elemento non e' tra quelle lette.
''' </summary>
Public Class ErrXmlConvVersioneException
  Inherits ErrXmlConvException

  Public Sub New(ByVal elemento As String, ByVal versione As String)
    MyBase.New(String.Format("Versione ""{1}"" dell'elemento XML ""{0}"" non riconosciuta.", elemento, versione))
  End Sub
End Class
