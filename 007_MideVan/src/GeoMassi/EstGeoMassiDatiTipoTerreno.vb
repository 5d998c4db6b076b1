' Holds the data of one terrain type: a description, a display colour, and mean and
' standard-deviation pairs for five numeric quantities, plus one value with no deviation. The
' properties only store and return their fields, with no checks. ConvertiInXml writes the whole
' object as a single empty element with one attribute per field. ConvertiDaXml reads that same
' element back, so attribute names and the "versione" value must match in both methods.
' NomeElementoXml gives the element name, optionally with a namespace prefix.
Namespace GeoMassi
''' <summary>
''' Dati di un tipo di terreno.
''' </summary>
Public Class EstGeoMassiDatiTipoTerreno
  Implements IXmlConvertibile

  Private _Descrizione As String
  ''' <summary>
  ''' Starts as Color.Empty until it is set or read from XML.
  ''' </summary>
  Private _Colore As Color
  Private _Rt As Double
  Private _RtSdev As Double
  Private _Rn As Double
  Private _RnSdev As Double
  Private _De As Double
  Private _DeSdev As Double
  Private _Mu As Double
  Private _MuSdev As Double
  Private _Sr As Double

  '-- Proprietà --
  ''' <summary>
  ''' Descrizione del tipo di terreno.
  ''' </summary>
  Public Property Descrizione() As String
    Get
      Return _Descrizione
    End Get
    Set(ByVal value As String)
      _Descrizione = value
    End Set
  End Property

  ''' <summary>
  ''' Colore associato al tipo di terreno.
  ''' </summary>
  Public Property Colore() As Color
    Get
      Return _Colore
    End Get
    Set(ByVal value As Color)
      _Colore = value
    End Set
  End Property

  ''' <summary>
  ''' Resistenza a trazione [kN/m2].
  ''' </summary>
  Public Property Rt() As Double
    Get
      Return _Rt
    End Get
    Set(ByVal value As Double)
      _Rt = value
    End Set
  End Property

  ''' <summary>
  ''' Deviazione standard associata alla resistenza a trazione.
  ''' </summary>
  Public Property RtSdev() As Double
    Get
      Return _RtSdev
    End Get
    Set(ByVal value As Double)
      _RtSdev = value
    End Set
  End Property

  ''' <summary>
  ''' Resistenza alla penetrazione nella roccia [kN/m2].
  ''' </summary>
  Public Property Rn() As Double
    Get
      Return _Rn
    End Get
    Set(ByVal value As Double)
      _Rn = value
    End Set
  End Property

  ''' <summary>
  ''' Deviazione standard associata alla resistenza alla penetrazione.
  ''' </summary>
  Public Property RnSdev() As Double
    Get
      Return _RnSdev
    End Get
    Set(ByVal value As Double)
      _RnSdev = value
    End Set
  End Property

  ''' <summary>
  ''' Diametro equivalente
  ''' </summary>
  Public Property De() As Double
    Get
      Return _De
    End Get
    Set(ByVal value As Double)
      _De = value
    End Set
  End Property

  ''' <summary>
  ''' Deviazione standard associata al diametro equivalente.
  ''' </summary>
  Public Property DeSdev() As Double
    Get
      Return _DeSdev
    End Get
    Set(ByVal value As Double)
      _DeSdev = value
    End Set
  End Property

  ''' <summary>
  ''' Angolo di attrito [°].
  ''' </summary>
  Public Property Mu() As Double
    Get
      Return _Mu
    End Get
    Set(ByVal value As Double)
      _Mu = value
    End Set
  End Property

  ''' <summary>
  ''' Deviazione standard associata all'angolo di attrito.
  ''' </summary>
  Public Property MuSdev() As Double
    Get
      Return _MuSdev
    End Get
    Set(ByVal value As Double)
      _MuSdev = value
    End Set
  End Property

  ''' <summary>
  ''' Spessore di roccia [m].
  ''' </summary>
  Public Property Sr() As Double
    Get
      Return _Sr
    End Get
    Set(ByVal value As Double)
      _Sr = value
    End Set
  End Property

  ''' <summary>
  ''' Inizializza l'istanza della classe EstGeoMassiDatiTipoTerreno.
  ''' </summary>
  Public Sub New()
    ' All numeric fields start at 0 and _Descrizione at Nothing, and those values remain for any
    ' attribute missing from the XML when ConvertiDaXml runs.
    MyBase.new()
  End Sub

#Region "IXmlConvertibile"
  Public Sub ConvertiInXml(ByVal wrt As System.Xml.XmlWriter, _
                           ByVal ns_uri As String) _
                       Implements IXmlConvertibile.ConvertiInXml
    ' The element name must match the one checked in ConvertiDaXml and returned by
    ' NomeElementoXml.
    wrt.WriteStartElement("EstGeoMassiDatiTipoTerreno", ns_uri)

    ' "versione" must be the first attribute written, because ConvertiDaXml only looks for it at
    ' the first attribute position.
    wrt.WriteAttributeString("versione", ns_uri, "1.0")

    wrt.WriteAttributeString("descrizione", ns_uri, _Descrizione)
    ' The colour is stored as a signed 32-bit ARGB integer, so, for example, opaque red (alpha
    ' 255, red 255) becomes -65536 and Color.FromArgb restores it with its alpha.
    wrt.WriteAttributeString("colore", ns_uri, System.Xml.XmlConvert.ToString(_Colore.ToArgb))
    ' XmlConvert formats numbers in an invariant, culture-free way, so 12.5 is always written as
    ' "12.5", even when the system locale uses a decimal comma.
    wrt.WriteAttributeString("rt", ns_uri, System.Xml.XmlConvert.ToString(_Rt))
    wrt.WriteAttributeString("rtsdev", ns_uri, System.Xml.XmlConvert.ToString(_RtSdev))
    wrt.WriteAttributeString("rn", ns_uri, System.Xml.XmlConvert.ToString(_Rn))
    wrt.WriteAttributeString("rnsdev", ns_uri, System.Xml.XmlConvert.ToString(_RnSdev))
    wrt.WriteAttributeString("de", ns_uri, System.Xml.XmlConvert.ToString(_De))
    wrt.WriteAttributeString("desdev", ns_uri, System.Xml.XmlConvert.ToString(_DeSdev))
    wrt.WriteAttributeString("mu", ns_uri, System.Xml.XmlConvert.ToString(_Mu))
    wrt.WriteAttributeString("musdev", ns_uri, System.Xml.XmlConvert.ToString(_MuSdev))
    wrt.WriteAttributeString("sr", ns_uri, System.Xml.XmlConvert.ToString(_Sr))

    wrt.WriteEndElement()
  End Sub

  Public Sub ConvertiDaXml(ByVal rdr As System.Xml.XmlReader, _
                           ByVal ns_uri As String) _
                       Implements IXmlConvertibile.ConvertiDaXml

    ' The reader must be positioned on this element's start tag. Any other node or element name
    ' throws, and nothing is read.
    If rdr.NodeType <> Xml.XmlNodeType.Element _
    OrElse rdr.LocalName <> "EstGeoMassiDatiTipoTerreno" Then
      Throw New MideVan.ErrXmlConvNomeElementoException("EstGeoMassiDatiTipoTerreno", _
                                                        rdr.LocalName)
    End If

    ' This check relies on attribute order: a file whose first attribute is anything other than
    ' "versione" is rejected, even if "versione" appears later.
    If Not rdr.MoveToFirstAttribute OrElse rdr.LocalName <> "versione" Then
      Throw New MideVan.ErrXmlConvAttributoMancanteException("EstGeoMassiDatiTipoTerreno", _
                                                             "versione")
    End If

    ' Only the exact string "1.0" is accepted, so "1" or "1.00" throw a version error.
    If rdr.Value <> "1.0" Then
      Throw New MideVan.ErrXmlConvVersioneException("EstGeoMassiDatiTipoTerreno", _
                                                    rdr.Value)
    End If

    ' The loop begins on the "versione" attribute, which matches no Case. It then visits every
    ' remaining attribute and matches only the local name, ignoring namespace. Unknown attributes
    ' are ignored, and absent ones keep their current value.
    Do
      Select Case rdr.LocalName
        Case "descrizione" : _Descrizione = rdr.Value
        ' XmlConvert.ToInt32 throws on text that is not an integer or that overflows Int32,
        ' leaving the fields read so far already changed.
        Case "colore" : _Colore = Drawing.Color.FromArgb(System.Xml.XmlConvert.ToInt32(rdr.Value))
        Case "rt" : _Rt = System.Xml.XmlConvert.ToDouble(rdr.Value)
        Case "rtsdev" : _RtSdev = System.Xml.XmlConvert.ToDouble(rdr.Value)
        Case "rn" : _Rn = System.Xml.XmlConvert.ToDouble(rdr.Value)
        Case "rnsdev" : _RnSdev = System.Xml.XmlConvert.ToDouble(rdr.Value)
        Case "de" : _De = System.Xml.XmlConvert.ToDouble(rdr.Value)
        Case "desdev" : _DeSdev = System.Xml.XmlConvert.ToDouble(rdr.Value)
        Case "mu" : _Mu = System.Xml.XmlConvert.ToDouble(rdr.Value)
        Case "musdev" : _MuSdev = System.Xml.XmlConvert.ToDouble(rdr.Value)
        Case "sr" : _Sr = System.Xml.XmlConvert.ToDouble(rdr.Value)
      End Select
    Loop While rdr.MoveToNextAttribute

    ' Skip from an attribute passes the whole owning element, including any child content, and
    ' leaves the reader on the node after it.
    rdr.Skip()    'Bisogna utilizzare Skip perchè è stato utilizzato MoveToNext in precedenza

  End Sub
#End Region

  ''' <summary>
  ''' Restituisce il nome dell'elemento Xml relativo alla classe.
  ''' </summary>
  ''' <param name="ns_prefix">Prefisso relativo al namespace.</param>
  Public Shared Function NomeElementoXml(ByVal ns_prefix As String) As String
    ' A Nothing or empty prefix gives the bare name; for example, "gm" gives
    ' "gm:EstGeoMassiDatiTipoTerreno".
    If String.IsNullOrEmpty(ns_prefix) Then
      Return "EstGeoMassiDatiTipoTerreno"
    Else
      Return ns_prefix & ":EstGeoMassiDatiTipoTerreno"
    End If
  End Function
End Class
End Namespace
