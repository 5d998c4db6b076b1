Namespace GeoMassi
  ''' <summary>
  ''' Zona di distacco su una sezione 2D: tratto (X, Z) del profilo, massi e velocita' iniziali.
  ''' </summary>
  Public Class EstGeoMassiDatiDisgaggio2D
    Implements IXmlConvertibile

    ''' <summary>
    ''' Distacco da un punto o da un tratto.
    ''' </summary>
    Public Enum TipoArea
      ''' <summary>
      ''' These numbers are what ConvertiInXml writes as tipo, and ConvertiDaXml maps them back with
      ''' CType. Renumbering the members would change what saved data mean. CType does not validate,
      ''' so an integer outside 0 and 1 becomes an undefined TipoArea without an error.
      ''' </summary>
      Puntuale = 0
      Areale = 1
    End Enum

    ''' <summary>
    ''' A new instance is an area (Areale) release.
    ''' </summary>
    Public Property Tipo As TipoArea = TipoArea.Areale
    Public Property Attivo As Boolean = True
    Public Property Descrizione As String = String.Empty
    ''' <summary>
    ''' The two colours are written by the ScriviAttributo overload for Color and read back by
    ''' LeggiColore.
    ''' </summary>
    Public Property Colore0 As Color
    Public Property Colore1 As Color
    ''' <summary>Peso di volume dei massi.</summary>
    Public Property Pv As Double
    ''' <summary>Diametro dei massi e sua deviazione standard.</summary>
    Public Property D As Double
    ''' <summary>
    ''' The standard deviation belonging to D.
    ''' </summary>
    Public Property DSdev As Double
    ''' <summary>Numero di massi lanciati.</summary>
    Public Property Numero As Integer
    ''' <summary>
    ''' VelH and VelV are each paired with a standard-deviation property, VelHSdev and VelVSdev.
    ''' </summary>
    Public Property VelH As Double
    Public Property VelHSdev As Double
    Public Property VelV As Double
    Public Property VelVSdev As Double
    ''' <summary>
    ''' X0, Z0 and X1, Z1 are the two ends of the release stretch on the profile.
    ''' </summary>
    Public Property X0 As Double
    Public Property Z0 As Double
    Public Property X1 As Double
    Public Property Z1 As Double

    ''' <summary>
    ''' Attribute names and their order mirror ConvertiDaXml, and Tipo is written as its integer
    ''' value.
    ''' </summary>
    Public Sub ConvertiInXml(ByVal wrt As System.Xml.XmlWriter, ByVal ns_uri As String) Implements IXmlConvertibile.ConvertiInXml
      wrt.WriteStartElement("EstGeoMassiDatiDisgaggio2D", ns_uri)
      wrt.WriteAttributeString("versione", ns_uri, "1.0")
      ' CInt writes the enum's numeric value, not its name.
      ScriviAttributo(wrt, ns_uri, "tipo", CInt(Tipo))
      ScriviAttributo(wrt, ns_uri, "attivo", Attivo)
      ScriviAttributo(wrt, ns_uri, "descrizione", Descrizione)
      ScriviAttributo(wrt, ns_uri, "colore0", Colore0)
      ScriviAttributo(wrt, ns_uri, "colore1", Colore1)
      ScriviAttributo(wrt, ns_uri, "pv", Pv)
      ScriviAttributo(wrt, ns_uri, "d", D)
      ScriviAttributo(wrt, ns_uri, "dsdev", DSdev)
      ScriviAttributo(wrt, ns_uri, "numero", Numero)
      ScriviAttributo(wrt, ns_uri, "velh", VelH)
      ScriviAttributo(wrt, ns_uri, "velhsdev", VelHSdev)
      ScriviAttributo(wrt, ns_uri, "velv", VelV)
      ScriviAttributo(wrt, ns_uri, "velvsdev", VelVSdev)
      ScriviAttributo(wrt, ns_uri, "x0", X0)
      ScriviAttributo(wrt, ns_uri, "z0", Z0)
      ScriviAttributo(wrt, ns_uri, "x1", X1)
      ScriviAttributo(wrt, ns_uri, "z1", Z1)
      wrt.WriteEndElement()
    End Sub

    Public Sub ConvertiDaXml(ByVal rdr As System.Xml.XmlReader, ByVal ns_uri As String) Implements IXmlConvertibile.ConvertiDaXml
      Dim a As Dictionary(Of String, String) = LeggiAttributi(rdr, "EstGeoMassiDatiDisgaggio2D")
      ' The current Tipo, as an integer, is passed to LeggiInteger, and the result is cast back to
      ' TipoArea.
      Tipo = CType(LeggiInteger(a, "tipo", CInt(Tipo)), TipoArea)
      Attivo = LeggiBoolean(a, "attivo", Attivo)
      Descrizione = LeggiStringa(a, "descrizione", Descrizione)
      Colore0 = LeggiColore(a, "colore0", Colore0)
      Colore1 = LeggiColore(a, "colore1", Colore1)
      Pv = LeggiDouble(a, "pv", Pv)
      D = LeggiDouble(a, "d", D)
      DSdev = LeggiDouble(a, "dsdev", DSdev)
      ' Numero is read with LeggiInteger because it is an Integer.
      Numero = LeggiInteger(a, "numero", Numero)
      VelH = LeggiDouble(a, "velh", VelH)
      VelHSdev = LeggiDouble(a, "velhsdev", VelHSdev)
      VelV = LeggiDouble(a, "velv", VelV)
      VelVSdev = LeggiDouble(a, "velvsdev", VelVSdev)
      X0 = LeggiDouble(a, "x0", X0)
      Z0 = LeggiDouble(a, "z0", Z0)
      X1 = LeggiDouble(a, "x1", X1)
      Z1 = LeggiDouble(a, "z1", Z1)
      ' Skip moves the reader past this element so the caller continues after it.
      rdr.Skip()
    End Sub
  End Class
End Namespace
