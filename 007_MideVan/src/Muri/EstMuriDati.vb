Imports System.Xml
Imports MideVan.GeoMassi

Namespace Muri

  ''' <summary>
  ''' Dati di un muro di sostegno passati a un altro programma (pali di fondazione) come file XML
  ''' (XmlConv.XmlFileSalvaOggetto): norma e sisma, geometria, stratigrafia, casi di carico e pali
  ''' con le loro sollecitazioni.
  ''' </summary>
  Public Class EstMuriDati
    Implements IXmlConvertibile

    ''' <summary>
    ''' Both strings travel as attributes of the root element; on reading, a missing attribute
    ''' leaves the current value.
    ''' </summary>
    Public Property TitoloProg As String = String.Empty
    Public Property VersioneProg As String = String.Empty
    Public Property NormaNTC18 As New EstMuriDatiNormaNTC18
    Public Property Muro As New EstMuriDatiMuro
    Public Property Stratigrafia As New EstMuriDatiStratigrafia
    ''' <summary>
    ''' Casi and Pali start with zero cases and zero rows; ConvertiDaXml sizes them from the file.
    ''' </summary>
    Public Property Casi As New EstMuriDatiCasi(0)
    Public Property Pali As New EstMuriDatiPali(0, 0)

    Public Sub ConvertiInXml(ByVal wrt As XmlWriter, ByVal ns_uri As String) Implements IXmlConvertibile.ConvertiInXml
      wrt.WriteStartElement("EstMuriDati", ns_uri)
      ' The version must stay the first attribute written, because LeggiAttributi accepts the
      ' element only if its first attribute is versione with value 1.0.
      wrt.WriteAttributeString("versione", ns_uri, "1.0")
      ScriviAttributo(wrt, ns_uri, "titoloprog", TitoloProg)
      ScriviAttributo(wrt, ns_uri, "versioneprog", VersioneProg)
      NormaNTC18.ConvertiInXml(wrt, ns_uri)
      Muro.ConvertiInXml(wrt, ns_uri)
      Stratigrafia.ConvertiInXml(wrt, ns_uri)
      Casi.ConvertiInXml(wrt, ns_uri)
      Pali.ConvertiInXml(wrt, ns_uri)
      wrt.WriteEndElement()
    End Sub

    Public Sub ConvertiDaXml(ByVal rdr As XmlReader, ByVal ns_uri As String) Implements IXmlConvertibile.ConvertiDaXml
      ' Throws before any property changes if the element name or version does not match.
      Dim a As Dictionary(Of String, String) = LeggiAttributi(rdr, "EstMuriDati")
      TitoloProg = LeggiStringa(a, "titoloprog", TitoloProg)
      VersioneProg = LeggiStringa(a, "versioneprog", VersioneProg)
      ' The attributes are taken before this test because an empty element can still carry them.
      If rdr.IsEmptyElement Then
        rdr.Read()
        Exit Sub
      End If
      Dim depth As Integer = rdr.Depth
      rdr.Read()
      ' Depth drops back to the root's depth at its end tag, which ends the loop; the EOF test
      ' stops it on a truncated document.
      While rdr.Depth > depth AndAlso Not rdr.EOF
        If rdr.NodeType <> XmlNodeType.Element Then
          rdr.Read()
          Continue While
        End If
        Select Case rdr.LocalName
          ' Each child reader is called on the existing object and must leave the reader past its
          ' own element, otherwise this loop would meet the same element again.
          Case "EstMuriDatiNormaNTC18" : NormaNTC18.ConvertiDaXml(rdr, ns_uri)
          Case "EstMuriDatiMuro" : Muro.ConvertiDaXml(rdr, ns_uri)
          Case "EstMuriDatiStratigrafia" : Stratigrafia.ConvertiDaXml(rdr, ns_uri)
          Case "EstMuriDatiCasi" : Casi.ConvertiDaXml(rdr, ns_uri)
          Case "EstMuriDatiPali" : Pali.ConvertiDaXml(rdr, ns_uri)
          ' Unknown children are skipped with their subtree.
          Case Else : rdr.Skip()
        End Select
      End While
      XmlConv.XmlEsciDaElemento(rdr, depth)
    End Sub
  End Class

  ''' <summary>
  ''' Dati sismici secondo le NTC 2018.
  ''' </summary>
  Public Class EstMuriDatiNormaNTC18
    Implements IXmlConvertibile

    Public Property SismaAttivo As Boolean
    ''' <summary>
    ''' Both categories are written as integers and cast back to the enum when read.
    ''' </summary>
    Public Property SismaCategoriaTopografica As NorNTC17gen18.CategoriaTopografica
    Public Property SismaCategoriaSottosuolo As NorNTC17gen18.CategoriaSottosuolo
    Public Property SismaLocalita As String = String.Empty
    Public Property SismaVitaNominale As String = String.Empty
    Public Property SismaClasseDUso As String = String.Empty
    Public Property SismaTipoSlu As String = String.Empty
    Public Property SismaF0Slu As Double
    Public Property SismaAgSlu As Double
    Public Property SismaF0Sle As Double
    Public Property SismaAgSle As Double

    ''' <summary>
    ''' Everything is written as attributes with no child elements, so the reader needs only the
    ''' attribute table and one Skip.
    ''' </summary>
    Public Sub ConvertiInXml(ByVal wrt As XmlWriter, ByVal ns_uri As String) Implements IXmlConvertibile.ConvertiInXml
      wrt.WriteStartElement("EstMuriDatiNormaNTC18", ns_uri)
      wrt.WriteAttributeString("versione", ns_uri, "1.0")
      ScriviAttributo(wrt, ns_uri, "attivo", SismaAttivo)
      ' Converted to Integer so that ScriviAttributo uses its Integer branch and LeggiInteger can
      ' parse the value back.
      ScriviAttributo(wrt, ns_uri, "cattop", CInt(SismaCategoriaTopografica))
      ScriviAttributo(wrt, ns_uri, "catsot", CInt(SismaCategoriaSottosuolo))
      ScriviAttributo(wrt, ns_uri, "localita", SismaLocalita)
      ScriviAttributo(wrt, ns_uri, "vitanominale", SismaVitaNominale)
      ScriviAttributo(wrt, ns_uri, "classeduso", SismaClasseDUso)
      ScriviAttributo(wrt, ns_uri, "tiposlu", SismaTipoSlu)
      ScriviAttributo(wrt, ns_uri, "f0slu", SismaF0Slu)
      ScriviAttributo(wrt, ns_uri, "agslu", SismaAgSlu)
      ScriviAttributo(wrt, ns_uri, "f0sle", SismaF0Sle)
      ScriviAttributo(wrt, ns_uri, "agsle", SismaAgSle)
      wrt.WriteEndElement()
    End Sub

    ''' <summary>
    ''' Each current value is passed as the default, so an attribute missing from the file leaves
    ''' its property unchanged.
    ''' </summary>
    Public Sub ConvertiDaXml(ByVal rdr As XmlReader, ByVal ns_uri As String) Implements IXmlConvertibile.ConvertiDaXml
      Dim a As Dictionary(Of String, String) = LeggiAttributi(rdr, "EstMuriDatiNormaNTC18")
      SismaAttivo = LeggiBoolean(a, "attivo", SismaAttivo)
      SismaCategoriaTopografica = CType(LeggiInteger(a, "cattop", CInt(SismaCategoriaTopografica)), NorNTC17gen18.CategoriaTopografica)
      SismaCategoriaSottosuolo = CType(LeggiInteger(a, "catsot", CInt(SismaCategoriaSottosuolo)), NorNTC17gen18.CategoriaSottosuolo)
      SismaLocalita = LeggiStringa(a, "localita", SismaLocalita)
      SismaVitaNominale = LeggiStringa(a, "vitanominale", SismaVitaNominale)
      SismaClasseDUso = LeggiStringa(a, "classeduso", SismaClasseDUso)
      SismaTipoSlu = LeggiStringa(a, "tiposlu", SismaTipoSlu)
      SismaF0Slu = LeggiDouble(a, "f0slu", SismaF0Slu)
      SismaAgSlu = LeggiDouble(a, "agslu", SismaAgSlu)
      SismaF0Sle = LeggiDouble(a, "f0sle", SismaF0Sle)
      SismaAgSle = LeggiDouble(a, "agsle", SismaAgSle)
      ' Skip moves past the whole element, including any children, leaving the reader where
      ' EstMuriDati's loop expects it.
      rdr.Skip()
    End Sub
  End Class

  ''' <summary>
  ''' Geometria del muro: conci del fusto (altezza, spessori in testa e al piede) e fondazione.
  ''' </summary>
  Public Class EstMuriDatiMuro
    Implements IXmlConvertibile

    Public Enum TipoFondazione
      Nessuna = 0
      AMensolaProporzionale = 1
      AMensolaVerticale = 2
    End Enum

    ''' <summary>
    ''' Three parallel arrays, one entry per shaft segment; Imposta and ConvertiDaXml always replace
    ''' all three together, so they share one length.
    ''' </summary>
    Private m_h As Double() = New Double() {}
    Private m_y1 As Double() = New Double() {}
    Private m_y2 As Double() = New Double() {}
    ''' <summary>
    ''' Names of the seventeen Double foundation properties below, read and written through
    ''' CallByName as attributes of the same name; each entry must match a property name exactly or
    ''' CallByName fails at run time.
    ''' </summary>
    Private Shared ReadOnly s_fond As String() = {"FondTipo0Ls", "FondTipo0Sm", "FondTipo0Lm", "FondTipo1Sm", "FondTipo1Dsm",
      "FondTipo1Lm", "FondTipo1Ls", "FondTipo1Sv", "FondTipo1Dsv", "FondTipo1Dmv", "FondTipo2Sm", "FondTipo2Lm", "FondTipo2Ls",
      "FondTipo2Sv", "FondTipo2Im", "FondTipo2Is", "FondTipo2Iv"}

    ''' <summary>Imposta il numero di conci del fusto, tutti nulli.</summary>
    Public Sub Imposta(ByVal nconci As Integer)
      ' ReDim without Preserve drops old values, so every segment starts at 0; nconci = 3 gives
      ' indexes 0 to 2, and nconci = 0 gives empty arrays.
      ReDim m_h(nconci - 1)
      ReDim m_y1(nconci - 1)
      ReDim m_y2(nconci - 1)
    End Sub

    Public ReadOnly Property NumeroConci() As Integer
      Get
        ' Taken from m_h alone, relying on the three arrays having the same length.
        Return m_h.Length
      End Get
    End Property

    ''' <summary>
    ''' i must run from 0 to NumeroConci - 1; any other index makes the array access throw.
    ''' </summary>
    Public Property FustoConcioH(ByVal i As Integer) As Double
      Get
        Return m_h(i)
      End Get
      Set(ByVal value As Double)
        m_h(i) = value
      End Set
    End Property

    Public Property FustoConcioY1(ByVal i As Integer) As Double
      Get
        Return m_y1(i)
      End Get
      Set(ByVal value As Double)
        m_y1(i) = value
      End Set
    End Property

    Public Property FustoConcioY2(ByVal i As Integer) As Double
      Get
        Return m_y2(i)
      End Get
      Set(ByVal value As Double)
        m_y2(i) = value
      End Set
    End Property

    ''' <summary>
    ''' All seventeen dimensions are written and read whatever the foundation type is.
    ''' </summary>
    Public Property FondTipo As TipoFondazione
    Public Property FondTipo0Ls As Double
    Public Property FondTipo0Sm As Double
    Public Property FondTipo0Lm As Double
    Public Property FondTipo1Sm As Double
    Public Property FondTipo1Dsm As Double
    Public Property FondTipo1Lm As Double
    Public Property FondTipo1Ls As Double
    Public Property FondTipo1Sv As Double
    Public Property FondTipo1Dsv As Double
    Public Property FondTipo1Dmv As Double
    Public Property FondTipo2Sm As Double
    Public Property FondTipo2Lm As Double
    Public Property FondTipo2Ls As Double
    Public Property FondTipo2Sv As Double
    Public Property FondTipo2Im As Double
    Public Property FondTipo2Is As Double
    Public Property FondTipo2Iv As Double
    ''' <summary>Estremi del piano di posa della fondazione.</summary>
    Public Property FondPianoPosaPunto0 As G2dPunto
    Public Property FondPianoPosaPunto1 As G2dPunto

    Public Sub ConvertiInXml(ByVal wrt As XmlWriter, ByVal ns_uri As String) Implements IXmlConvertibile.ConvertiInXml
      wrt.WriteStartElement("EstMuriDatiMuro", ns_uri)
      wrt.WriteAttributeString("versione", ns_uri, "1.0")
      ' Stored as an integer and cast back to TipoFondazione when read.
      ScriviAttributo(wrt, ns_uri, "FondTipo", CInt(FondTipo))
      For Each n As String In s_fond
        ' CallByName returns an Object; CDbl makes ScriviAttributo take its Double branch, so the
        ' value is formatted by XmlConvert.
        ScriviAttributo(wrt, ns_uri, n, CDbl(CallByName(Me, n, CallType.Get)))
      Next
      ScriviAttributo(wrt, ns_uri, "posax0", FondPianoPosaPunto0.x)
      ScriviAttributo(wrt, ns_uri, "posay0", FondPianoPosaPunto0.y)
      ScriviAttributo(wrt, ns_uri, "posax1", FondPianoPosaPunto1.x)
      ScriviAttributo(wrt, ns_uri, "posay1", FondPianoPosaPunto1.y)
      ' The Concio children come after every attribute because an XmlWriter cannot add attributes
      ' to an element once it has content.
      For i As Integer = 0 To m_h.Length - 1
        wrt.WriteStartElement("Concio", ns_uri)
        ScriviAttributo(wrt, ns_uri, "h", m_h(i))
        ScriviAttributo(wrt, ns_uri, "y1", m_y1(i))
        ScriviAttributo(wrt, ns_uri, "y2", m_y2(i))
        wrt.WriteEndElement()
      Next
      wrt.WriteEndElement()
    End Sub

    Public Sub ConvertiDaXml(ByVal rdr As XmlReader, ByVal ns_uri As String) Implements IXmlConvertibile.ConvertiDaXml
      Dim a As Dictionary(Of String, String) = LeggiAttributi(rdr, "EstMuriDatiMuro")
      FondTipo = CType(LeggiInteger(a, "FondTipo", CInt(FondTipo)), TipoFondazione)
      For Each n As String In s_fond
        ' Each dimension is read with its current value as the default, then set back through
        ' CallByName.
        CallByName(Me, n, CallType.Let, LeggiDouble(a, n, CDbl(CallByName(Me, n, CallType.Get))))
      Next
      ' Unlike the other attributes, missing bearing-plane coordinates become 0 instead of keeping
      ' the current point.
      FondPianoPosaPunto0 = New G2dPunto(LeggiDouble(a, "posax0", 0), LeggiDouble(a, "posay0", 0))
      FondPianoPosaPunto1 = New G2dPunto(LeggiDouble(a, "posax1", 0), LeggiDouble(a, "posay1", 0))
      ' The lists grow with each Concio found, so the number of segments comes from the file; with
      ' no Concio all three arrays end up empty.
      Dim lh As New List(Of Double), l1 As New List(Of Double), l2 As New List(Of Double)
      ' LeggiElementi calls the lambda with the reader on each Concio, skips that element, and
      ' finally leaves EstMuriDatiMuro, so nothing else is needed here.
      LeggiElementi(rdr, "Concio",
        Sub()
          ' The three attributes are required: GetAttribute gives Nothing for a missing one, and
          ' the conversion then throws.
          lh.Add(XmlConvert.ToDouble(rdr.GetAttribute("h")))
          l1.Add(XmlConvert.ToDouble(rdr.GetAttribute("y1")))
          l2.Add(XmlConvert.ToDouble(rdr.GetAttribute("y2")))
        End Sub)
      ' The arrays are replaced only after every Concio has been read, so an exception during the
      ' read leaves the old segments in place.
      m_h = lh.ToArray()
      m_y1 = l1.ToArray()
      m_y2 = l2.ToArray()
    End Sub
  End Class

  ''' <summary>
  ''' Stratigrafia e prova SPT del terreno del muro.
  ''' </summary>
  Public Class EstMuriDatiStratigrafia
    Implements IXmlConvertibile

    ''' <summary>
    ''' Either control may be Nothing: the writer leaves it out, and the reader sets it only when
    ''' its element is present.
    ''' </summary>
    Public Property CtlStrati As CtlStratigrafia
    Public Property CtlProvaSpt As CtlProvaSpt

    Public Sub ConvertiInXml(ByVal wrt As XmlWriter, ByVal ns_uri As String) Implements IXmlConvertibile.ConvertiInXml
      wrt.WriteStartElement("EstMuriDatiStratigrafia", ns_uri)
      wrt.WriteAttributeString("versione", ns_uri, "1.0")
      If CtlStrati IsNot Nothing Then CtlStrati.ConvertiInXml(wrt, ns_uri)
      If CtlProvaSpt IsNot Nothing Then CtlProvaSpt.ConvertiInXml(wrt, ns_uri)
      wrt.WriteEndElement()
    End Sub

    Public Sub ConvertiDaXml(ByVal rdr As XmlReader, ByVal ns_uri As String) Implements IXmlConvertibile.ConvertiDaXml
      ' Only the element name and version are checked; this element carries no data attributes.
      LeggiAttributi(rdr, "EstMuriDatiStratigrafia")
      If rdr.IsEmptyElement Then
        rdr.Read()
        Exit Sub
      End If
      Dim depth As Integer = rdr.Depth
      rdr.Read()
      While rdr.Depth > depth AndAlso Not rdr.EOF
        If rdr.NodeType <> XmlNodeType.Element Then
          rdr.Read()
        ElseIf rdr.LocalName = GetType(CtlStratigrafia).Name Then
          ' A new instance is created for each match, so a repeated element replaces the earlier
          ' one.
          CtlStrati = New CtlStratigrafia
          CtlStrati.ConvertiDaXml(rdr, ns_uri)
        ElseIf rdr.LocalName = GetType(CtlProvaSpt).Name Then
          CtlProvaSpt = New CtlProvaSpt
          CtlProvaSpt.ConvertiDaXml(rdr, ns_uri)
        Else
          rdr.Skip()
        End If
      End While
      XmlConv.XmlEsciDaElemento(rdr, depth)
    End Sub
  End Class

  ''' <summary>
  ''' Casi di carico del muro.
  ''' </summary>
  Public Class EstMuriDatiCasi
    Implements IXmlConvertibile

    ''' <summary>Un caso di carico: nome, tipo NTC 2018, coefficienti dei pesi, sisma.</summary>
    Public Class DatiCaso
      Public Nome As String = String.Empty
      Public Descrizione As String = String.Empty
      Public TipoNTC18 As Integer
      Public CoefPesoMuro As Double
      Public CoefPesoTerrenoMensola As Double
      Public CoefPesoFaldaMensola As Double
      Public CoefPesoTerrenoCuneo As Double
      Public CoefPesoFaldaCuneo As Double
      Public SismaAttivo As Boolean
      ''' <summary>Verso del sisma verticale.</summary>
      Public SismaVerticale As Integer
    End Class

    ''' <summary>
    ''' Cases keep the order of the Caso elements in the file, and Caso(i) indexes this list.
    ''' </summary>
    Private m_casi As New List(Of DatiCaso)

    ''' <summary>
    ''' New(0) leaves the list empty.
    ''' </summary>
    Public Sub New(ByVal ncasi As Integer)
      For i As Integer = 0 To ncasi - 1
        m_casi.Add(New DatiCaso)
      Next
    End Sub

    Public ReadOnly Property Caso(ByVal i As Integer) As DatiCaso
      Get
        Return m_casi(i)
      End Get
    End Property

    Public ReadOnly Property NumeroCasi() As Integer
      Get
        Return m_casi.Count
      End Get
    End Property

    Public Sub ConvertiInXml(ByVal wrt As XmlWriter, ByVal ns_uri As String) Implements IXmlConvertibile.ConvertiInXml
      wrt.WriteStartElement("EstMuriDatiCasi", ns_uri)
      wrt.WriteAttributeString("versione", ns_uri, "1.0")
      ' One Caso element per case, with every field written as an attribute.
      For Each c As DatiCaso In m_casi
        wrt.WriteStartElement("Caso", ns_uri)
        ScriviAttributo(wrt, ns_uri, "nome", c.Nome)
        ScriviAttributo(wrt, ns_uri, "descrizione", c.Descrizione)
        ScriviAttributo(wrt, ns_uri, "tipo", c.TipoNTC18)
        ScriviAttributo(wrt, ns_uri, "cmuro", c.CoefPesoMuro)
        ScriviAttributo(wrt, ns_uri, "cterm", c.CoefPesoTerrenoMensola)
        ScriviAttributo(wrt, ns_uri, "cfldm", c.CoefPesoFaldaMensola)
        ScriviAttributo(wrt, ns_uri, "cterc", c.CoefPesoTerrenoCuneo)
        ScriviAttributo(wrt, ns_uri, "cfldc", c.CoefPesoFaldaCuneo)
        ScriviAttributo(wrt, ns_uri, "sisma", c.SismaAttivo)
        ScriviAttributo(wrt, ns_uri, "sismav", c.SismaVerticale)
        wrt.WriteEndElement()
      Next
      wrt.WriteEndElement()
    End Sub

    Public Sub ConvertiDaXml(ByVal rdr As XmlReader, ByVal ns_uri As String) Implements IXmlConvertibile.ConvertiDaXml
      LeggiAttributi(rdr, "EstMuriDatiCasi")
      ' Cleared first so that after reading, the list holds exactly the file's Caso elements in
      ' file order.
      m_casi.Clear()
      LeggiElementi(rdr, "Caso",
        Sub()
          Dim c As New DatiCaso
          ' GetAttribute returns Nothing for a missing attribute, so Nome and Descrizione can end
          ' up Nothing rather than String.Empty.
          c.Nome = rdr.GetAttribute("nome")
          c.Descrizione = rdr.GetAttribute("descrizione")
          ' Numeric and boolean attributes are required: unlike the LeggiXxx helpers there is no
          ' default, and a missing value makes the conversion throw.
          c.TipoNTC18 = XmlConvert.ToInt32(rdr.GetAttribute("tipo"))
          c.CoefPesoMuro = XmlConvert.ToDouble(rdr.GetAttribute("cmuro"))
          c.CoefPesoTerrenoMensola = XmlConvert.ToDouble(rdr.GetAttribute("cterm"))
          c.CoefPesoFaldaMensola = XmlConvert.ToDouble(rdr.GetAttribute("cfldm"))
          c.CoefPesoTerrenoCuneo = XmlConvert.ToDouble(rdr.GetAttribute("cterc"))
          c.CoefPesoFaldaCuneo = XmlConvert.ToDouble(rdr.GetAttribute("cfldc"))
          c.SismaAttivo = XmlConvert.ToBoolean(rdr.GetAttribute("sisma"))
          c.SismaVerticale = XmlConvert.ToInt32(rdr.GetAttribute("sismav"))
          m_casi.Add(c)
        End Sub)
    End Sub
  End Class

  ''' <summary>
  ''' File di pali sotto il muro e loro sollecitazioni per caso di carico (per unita' di
  ''' lunghezza del muro moltiplicate per l'interasse).
  ''' </summary>
  Public Class EstMuriDatiPali
    Implements IXmlConvertibile

    ''' <summary>Una fila di pali.</summary>
    Public Class DatiFila
      Public DistanzaPali As Double
      Public LunghezzaPalo As Double
      Public Scostamento As Double
      Public Inclinazione As Double
      Public DistanzaDaBordo As Double
      Public Tipo As Geo.ModEsecPalo
      Public Incernierato As Boolean
      Public TipoClsDiametro As Double
      Public TipoMicroDiametroInterno As Double
      Public TipoMicroDiametroEsterno As Double
      Public TipoMicroDiametroPerforazione As Double
    End Class

    ''' <summary>Sforzo normale, momento e taglio in testa a un palo.</summary>
    Public Class DatiSollecitazioni
      Public Nor As Double
      Public Mom As Double
      Public Tag As Double
    End Class

    ''' <summary>
    ''' m_file has one entry per row of piles; m_sol(i, j) holds the forces of row i in load case j.
    ''' </summary>
    Private m_file As DatiFila()
    Private m_sol As DatiSollecitazioni(,)

    ''' <summary>
    ''' New(0, 0) gives ReDim bounds of -1, which produce an empty row array and a 0 by 0 force
    ''' table.
    ''' </summary>
    Public Sub New(ByVal nfile As Integer, ByVal ncasi As Integer)
      Imposta(nfile, ncasi)
    End Sub

    ''' <summary>
    ''' Used by both the constructor and ConvertiDaXml; every slot gets a new object, so the
    ''' accessors never return Nothing.
    ''' </summary>
    Private Sub Imposta(ByVal nfile As Integer, ByVal ncasi As Integer)
      ReDim m_file(nfile - 1)
      ReDim m_sol(nfile - 1, ncasi - 1)
      For i As Integer = 0 To nfile - 1
        m_file(i) = New DatiFila
        For j As Integer = 0 To ncasi - 1
          m_sol(i, j) = New DatiSollecitazioni
        Next
      Next
    End Sub

    Public ReadOnly Property FilaDiPali(ByVal i As Integer) As DatiFila
      Get
        Return m_file(i)
      End Get
    End Property

    Public ReadOnly Property Sollecitazioni(ByVal ifila As Integer, ByVal icaso As Integer) As DatiSollecitazioni
      Get
        ' The case index must be below the ncasi given to Imposta, not below NumeroCasi of
        ' EstMuriDatiCasi; the two are not tied together here.
        Return m_sol(ifila, icaso)
      End Get
    End Property

    Public ReadOnly Property NumeroFile() As Integer
      Get
        Return m_file.Length
      End Get
    End Property

    Public Sub ConvertiInXml(ByVal wrt As XmlWriter, ByVal ns_uri As String) Implements IXmlConvertibile.ConvertiInXml
      wrt.WriteStartElement("EstMuriDatiPali", ns_uri)
      wrt.WriteAttributeString("versione", ns_uri, "1.0")
      ' nfile and ncasi are written first so that the reader can size both arrays before it meets
      ' any Fila.
      ScriviAttributo(wrt, ns_uri, "nfile", m_file.Length)
      ScriviAttributo(wrt, ns_uri, "ncasi", m_sol.GetLength(1))
      For i As Integer = 0 To m_file.Length - 1
        Dim f As DatiFila = m_file(i)
        wrt.WriteStartElement("Fila", ns_uri)
        ScriviAttributo(wrt, ns_uri, "dst", f.DistanzaPali)
        ScriviAttributo(wrt, ns_uri, "lun", f.LunghezzaPalo)
        ScriviAttributo(wrt, ns_uri, "sco", f.Scostamento)
        ScriviAttributo(wrt, ns_uri, "inc", f.Inclinazione)
        ScriviAttributo(wrt, ns_uri, "dbo", f.DistanzaDaBordo)
        ScriviAttributo(wrt, ns_uri, "tipo", CInt(f.Tipo))
        ScriviAttributo(wrt, ns_uri, "cern", f.Incernierato)
        ScriviAttributo(wrt, ns_uri, "dcls", f.TipoClsDiametro)
        ScriviAttributo(wrt, ns_uri, "dmi", f.TipoMicroDiametroInterno)
        ScriviAttributo(wrt, ns_uri, "dme", f.TipoMicroDiametroEsterno)
        ScriviAttributo(wrt, ns_uri, "dmp", f.TipoMicroDiametroPerforazione)
        ' Under each Fila, one Sollecitazioni element per case in order j = 0, 1, ...; the reader
        ' relies on this order to assign case indexes.
        For j As Integer = 0 To m_sol.GetLength(1) - 1
          wrt.WriteStartElement("Sollecitazioni", ns_uri)
          ScriviAttributo(wrt, ns_uri, "n", m_sol(i, j).Nor)
          ScriviAttributo(wrt, ns_uri, "m", m_sol(i, j).Mom)
          ScriviAttributo(wrt, ns_uri, "t", m_sol(i, j).Tag)
          wrt.WriteEndElement()
        Next
        wrt.WriteEndElement()
      Next
      wrt.WriteEndElement()
    End Sub

    Public Sub ConvertiDaXml(ByVal rdr As XmlReader, ByVal ns_uri As String) Implements IXmlConvertibile.ConvertiDaXml
      Dim a As Dictionary(Of String, String) = LeggiAttributi(rdr, "EstMuriDatiPali")
      ' Sizes come from the attributes, defaulting to 0; for example nfile = 2 and ncasi = 3
      ' create 2 rows and 6 force objects, all reset.
      Imposta(LeggiInteger(a, "nfile", 0), LeggiInteger(a, "ncasi", 0))
      If rdr.IsEmptyElement Then
        rdr.Read()
        Exit Sub
      End If
      Dim depth As Integer = rdr.Depth
      ' i starts at -1 so the first Fila makes it 0; j counts the Sollecitazioni seen under the
      ' current Fila and is reset at each Fila.
      Dim i As Integer = -1, j As Integer = 0
      rdr.Read()
      While rdr.Depth > depth AndAlso Not rdr.EOF
        If rdr.NodeType = XmlNodeType.Element AndAlso rdr.LocalName = "Fila" Then
          i += 1
          j = 0
          ' Rows are filled in file order; more Fila elements than nfile would index past m_file
          ' and throw.
          Dim f As DatiFila = m_file(i)
          f.DistanzaPali = XmlConvert.ToDouble(rdr.GetAttribute("dst"))
          f.LunghezzaPalo = XmlConvert.ToDouble(rdr.GetAttribute("lun"))
          f.Scostamento = XmlConvert.ToDouble(rdr.GetAttribute("sco"))
          f.Inclinazione = XmlConvert.ToDouble(rdr.GetAttribute("inc"))
          f.DistanzaDaBordo = XmlConvert.ToDouble(rdr.GetAttribute("dbo"))
          f.Tipo = CType(XmlConvert.ToInt32(rdr.GetAttribute("tipo")), Geo.ModEsecPalo)
          f.Incernierato = XmlConvert.ToBoolean(rdr.GetAttribute("cern"))
          f.TipoClsDiametro = XmlConvert.ToDouble(rdr.GetAttribute("dcls"))
          f.TipoMicroDiametroInterno = XmlConvert.ToDouble(rdr.GetAttribute("dmi"))
          f.TipoMicroDiametroEsterno = XmlConvert.ToDouble(rdr.GetAttribute("dme"))
          f.TipoMicroDiametroPerforazione = XmlConvert.ToDouble(rdr.GetAttribute("dmp"))
          ' Read rather than Skip, so the reader enters the Fila and this same loop then meets its
          ' Sollecitazioni children.
          rdr.Read()
        ElseIf rdr.NodeType = XmlNodeType.Element AndAlso rdr.LocalName = "Sollecitazioni" Then
          ' Fills case j of row i; for example the second Sollecitazioni under the first Fila
          ' fills m_sol(0, 1).
          m_sol(i, j).Nor = XmlConvert.ToDouble(rdr.GetAttribute("n"))
          m_sol(i, j).Mom = XmlConvert.ToDouble(rdr.GetAttribute("m"))
          m_sol(i, j).Tag = XmlConvert.ToDouble(rdr.GetAttribute("t"))
          j += 1
          ' Skip moves past the Sollecitazioni element, even if it has children.
          rdr.Skip()
        Else
          ' End tags of Fila, whitespace and other elements are passed one node at a time, so the
          ' loop keeps walking inside them.
          rdr.Read()
        End If
      End While
      ' Called with the root's depth to leave EstMuriDatiPali whatever node the loop stopped on.
      XmlConv.XmlEsciDaElemento(rdr, depth)
    End Sub
  End Class

End Namespace
