Namespace GeoMassi
  ''' <summary>
  ''' Barriera paramassi su una sezione 2D: estremi (X, Z) sul profilo, energia e altezza.
  ''' </summary>
  Public Class EstGeoMassiDatiBarriera2D
    Implements IXmlConvertibile

    Public Property Attiva As Boolean = True
    Public Property Descrizione As String = String.Empty
    ''' <summary>Energia di servizio [kJ].</summary>
    Public Property Sel As Double
    ''' <summary>Energia massima [kJ].</summary>
    Public Property Mel As Double
    ''' <summary>Altezza della zona superiore [m].</summary>
    Public Property ZonaSup As Double
    Public Property CoeSup0 As Double
    Public Property CoeSup1 As Double
    Public Property X0 As Double
    Public Property Z0 As Double
    Public Property X1 As Double
    Public Property Z1 As Double
    ''' <summary>Tipo di verifica.</summary>
    Public Property Verifica As Integer
    ''' <summary>Indice dei coefficienti di verifica.</summary>
    Public Property IndCoeff As Integer

    ''' <summary>
    ''' The attribute names written here must match those read by ConvertiDaXml; each property
    ''' becomes one attribute of a single element.
    ''' </summary>
    Public Sub ConvertiInXml(ByVal wrt As System.Xml.XmlWriter, ByVal ns_uri As String) Implements IXmlConvertibile.ConvertiInXml
      wrt.WriteStartElement("EstGeoMassiDatiBarriera2D", ns_uri)
      ' ConvertiDaXml does not read back the versione attribute.
      wrt.WriteAttributeString("versione", ns_uri, "1.0")
      ' Each value is written through the ScriviAttributo overload for its type: Boolean, String,
      ' Double or Integer.
      ScriviAttributo(wrt, ns_uri, "attiva", Attiva)
      ScriviAttributo(wrt, ns_uri, "descrizione", Descrizione)
      ScriviAttributo(wrt, ns_uri, "sel", Sel)
      ScriviAttributo(wrt, ns_uri, "mel", Mel)
      ScriviAttributo(wrt, ns_uri, "zonasup", ZonaSup)
      ScriviAttributo(wrt, ns_uri, "coesup0", CoeSup0)
      ScriviAttributo(wrt, ns_uri, "coesup1", CoeSup1)
      ScriviAttributo(wrt, ns_uri, "x0", X0)
      ScriviAttributo(wrt, ns_uri, "z0", Z0)
      ScriviAttributo(wrt, ns_uri, "x1", X1)
      ScriviAttributo(wrt, ns_uri, "z1", Z1)
      ScriviAttributo(wrt, ns_uri, "verifica", Verifica)
      ScriviAttributo(wrt, ns_uri, "indcoeff", IndCoeff)
      wrt.WriteEndElement()
    End Sub

    ''' <summary>
    ''' Each Leggi call gets the property's current value as its third argument, and the result is
    ''' assigned back.
    ''' </summary>
    Public Sub ConvertiDaXml(ByVal rdr As System.Xml.XmlReader, ByVal ns_uri As String) Implements IXmlConvertibile.ConvertiDaXml
      ' LeggiAttributi collects this element's attributes into a dictionary keyed by the same
      ' lowercase names used by ConvertiInXml.
      Dim a As Dictionary(Of String, String) = LeggiAttributi(rdr, "EstGeoMassiDatiBarriera2D")
      Attiva = LeggiBoolean(a, "attiva", Attiva)
      Descrizione = LeggiStringa(a, "descrizione", Descrizione)
      Sel = LeggiDouble(a, "sel", Sel)
      Mel = LeggiDouble(a, "mel", Mel)
      ZonaSup = LeggiDouble(a, "zonasup", ZonaSup)
      CoeSup0 = LeggiDouble(a, "coesup0", CoeSup0)
      CoeSup1 = LeggiDouble(a, "coesup1", CoeSup1)
      X0 = LeggiDouble(a, "x0", X0)
      Z0 = LeggiDouble(a, "z0", Z0)
      X1 = LeggiDouble(a, "x1", X1)
      Z1 = LeggiDouble(a, "z1", Z1)
      Verifica = LeggiInteger(a, "verifica", Verifica)
      IndCoeff = LeggiInteger(a, "indcoeff", IndCoeff)
      ' Skip moves the reader past this element and any children, so the caller continues after
      ' it.
      rdr.Skip()
    End Sub
  End Class
End Namespace
