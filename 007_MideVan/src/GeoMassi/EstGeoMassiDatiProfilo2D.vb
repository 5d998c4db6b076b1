Namespace GeoMassi
  ''' <summary>
  ''' Profilo del terreno su una sezione 2D: vertici (ascissa, quota) e tipo di terreno di ognuno.
  ''' </summary>
  Public Class EstGeoMassiDatiProfilo2D
    Implements IXmlConvertibile

    ''' <summary>
    ''' Un vertice del profilo.
    ''' </summary>
    Public Class DatiPunto
      ''' <summary>Ascissa lungo la sezione [m].</summary>
      Public VertX As Double
      ''' <summary>Quota [m].</summary>
      Public VertZ As Double
      ''' <summary>Indice del tipo di terreno del tratto che parte dal vertice.</summary>
      Public Punter As Integer
    End Class

    Private m_pnt As New List(Of DatiPunto)

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Un profilo di n vertici nulli.
    ''' </summary>
    Public Sub New(ByVal n As Integer)
      For i As Integer = 0 To n - 1
        m_pnt.Add(New DatiPunto)
      Next
    End Sub

    Public ReadOnly Property Punto(ByVal i As Integer) As DatiPunto
      Get
        Return m_pnt(i)
      End Get
    End Property

    Public ReadOnly Property NumeroPunti() As Integer
      Get
        Return m_pnt.Count
      End Get
    End Property

    Public Sub ConvertiInXml(ByVal wrt As System.Xml.XmlWriter, ByVal ns_uri As String) Implements IXmlConvertibile.ConvertiInXml
      wrt.WriteStartElement("EstGeoMassiDatiProfilo2D", ns_uri)
      wrt.WriteAttributeString("versione", ns_uri, "1.0")
      For Each p As DatiPunto In m_pnt
        wrt.WriteStartElement("Punto", ns_uri)
        ScriviAttributo(wrt, ns_uri, "x", p.VertX)
        ScriviAttributo(wrt, ns_uri, "z", p.VertZ)
        ScriviAttributo(wrt, ns_uri, "punter", p.Punter)
        wrt.WriteEndElement()
      Next
      wrt.WriteEndElement()
    End Sub

    Public Sub ConvertiDaXml(ByVal rdr As System.Xml.XmlReader, ByVal ns_uri As String) Implements IXmlConvertibile.ConvertiDaXml
      LeggiAttributi(rdr, "EstGeoMassiDatiProfilo2D")
      m_pnt.Clear()
      LeggiElementi(rdr, "Punto",
        Sub()
          Dim p As New DatiPunto
          p.VertX = Xml.XmlConvert.ToDouble(rdr.GetAttribute("x"))
          p.VertZ = Xml.XmlConvert.ToDouble(rdr.GetAttribute("z"))
          p.Punter = Xml.XmlConvert.ToInt32(rdr.GetAttribute("punter"))
          m_pnt.Add(p)
        End Sub)
    End Sub
  End Class
End Namespace
