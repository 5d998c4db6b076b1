Imports System.Globalization
Imports System.Xml

Namespace GeoMassi
  ''' <summary>
  ''' Lettura e scrittura degli attributi dei dati 2D di caduta massi.
  ''' </summary>
  Friend Module EstGeoMassiDatiXml

    Friend Sub ScriviAttributo(ByVal wrt As XmlWriter, ByVal ns_uri As String, ByVal nome As String, ByVal valore As Object)
      Dim s As String
      If TypeOf valore Is Color Then
        s = XmlConvert.ToString(CType(valore, Color).ToArgb())
      ElseIf TypeOf valore Is Double Then
        s = XmlConvert.ToString(CDbl(valore))
      ElseIf TypeOf valore Is Integer Then
        s = XmlConvert.ToString(CInt(valore))
      ElseIf TypeOf valore Is Boolean Then
        s = XmlConvert.ToString(CBool(valore))
      Else
        s = If(CStr(valore), String.Empty)
      End If
      wrt.WriteAttributeString(nome, ns_uri, s)
    End Sub

    ''' <summary>
    ''' Controlla nome e versione dell'elemento e restituisce i suoi attributi per nome locale.
    ''' Il lettore resta sull'elemento.
    ''' </summary>
    Friend Function LeggiAttributi(ByVal rdr As XmlReader, ByVal nome As String) As Dictionary(Of String, String)
      If rdr.NodeType <> XmlNodeType.Element OrElse rdr.LocalName <> nome Then
        Throw New MideVan.ErrXmlConvNomeElementoException(nome, rdr.LocalName)
      End If
      If Not rdr.MoveToFirstAttribute OrElse rdr.LocalName <> "versione" Then
        Throw New MideVan.ErrXmlConvAttributoMancanteException(nome, "versione")
      End If
      If rdr.Value <> "1.0" Then Throw New MideVan.ErrXmlConvVersioneException(nome, rdr.Value)
      Dim att As New Dictionary(Of String, String)
      While rdr.MoveToNextAttribute()
        att(rdr.LocalName) = rdr.Value
      End While
      rdr.MoveToElement()
      Return att
    End Function

    ''' <summary>
    ''' Legge i figli dell'elemento su cui si trova il lettore chiamando leggi, col lettore sul
    ''' figlio, per ogni elemento di nome nome (che poi e' saltato). Il lettore resta dopo la fine
    ''' dell'elemento.
    ''' </summary>
    Friend Sub LeggiElementi(ByVal rdr As XmlReader, ByVal nome As String, ByVal leggi As Action)
      If rdr.IsEmptyElement Then
        rdr.Read()
        Exit Sub
      End If
      Dim depth As Integer = rdr.Depth
      rdr.Read()
      While rdr.Depth > depth AndAlso Not rdr.EOF
        If rdr.NodeType = XmlNodeType.Element AndAlso rdr.LocalName = nome Then
          leggi()
          rdr.Skip()
        Else
          rdr.Read()
        End If
      End While
      XmlConv.XmlEsciDaElemento(rdr, depth)
    End Sub

    Friend Function LeggiDouble(ByVal att As Dictionary(Of String, String), ByVal nome As String, ByVal val As Double) As Double
      Return If(att.ContainsKey(nome), XmlConvert.ToDouble(att(nome)), val)
    End Function

    Friend Function LeggiInteger(ByVal att As Dictionary(Of String, String), ByVal nome As String, ByVal val As Integer) As Integer
      Return If(att.ContainsKey(nome), XmlConvert.ToInt32(att(nome)), val)
    End Function

    Friend Function LeggiBoolean(ByVal att As Dictionary(Of String, String), ByVal nome As String, ByVal val As Boolean) As Boolean
      Return If(att.ContainsKey(nome), XmlConvert.ToBoolean(att(nome)), val)
    End Function

    Friend Function LeggiColore(ByVal att As Dictionary(Of String, String), ByVal nome As String, ByVal val As Color) As Color
      Return If(att.ContainsKey(nome), Color.FromArgb(XmlConvert.ToInt32(att(nome))), val)
    End Function

    Friend Function LeggiStringa(ByVal att As Dictionary(Of String, String), ByVal nome As String, ByVal val As String) As String
      Return If(att.ContainsKey(nome), att(nome), val)
    End Function

  End Module
End Namespace
