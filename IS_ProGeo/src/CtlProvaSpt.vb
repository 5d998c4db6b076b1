Imports System.Xml

''' <summary>
''' Prova SPT: nome e letture (quota, numero di colpi). Si mostra come tabella in sola lettura e
''' si scrive/legge in XML.
''' </summary>
Public Class CtlProvaSpt
    Inherits UserControl
    Implements IXmlConvertibile

    ''' <summary>Una lettura: quota z e numero di colpi Nspt.</summary>
    Public Class DatiSpt
        Public Property z As Double
        Public Property Nspt As Double
    End Class

    ''' <summary>
    ''' The list and the grid are kept in step: SptAggiungi adds each reading to both, and
    ''' ConvertiDaXml clears both together, so grid row i shows m_dat(i).
    ''' </summary>
    Private ReadOnly m_dat As New List(Of DatiSpt)
    Private ReadOnly m_gri As New DataGridView

    ''' <summary>
    ''' With the grid read-only and no new-row line, rows only ever come from SptAggiungi.
    ''' </summary>
    Public Sub New()
        m_gri.Dock = DockStyle.Fill
        m_gri.ReadOnly = True
        m_gri.AllowUserToAddRows = False
        m_gri.RowHeadersVisible = False
        m_gri.Columns.Add("z", "z")
        m_gri.Columns.Add("Nspt", "Nspt")
        Controls.Add(m_gri)
    End Sub

    Public Property Nome As String = String.Empty

    Public ReadOnly Property SptNumero As Integer
        Get
            Return m_dat.Count
        End Get
    End Property

    ''' <summary>
    ''' i must be between 0 and SptNumero - 1, or the list indexer throws
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Public ReadOnly Property Dato(ByVal i As Integer) As DatiSpt
        Get
            Return m_dat(i)
        End Get
    End Property

    Public Sub SptAggiungi(ByVal z As Double, ByVal nspt As Double)
        m_dat.Add(New DatiSpt With {.z = z, .Nspt = nspt})
        m_gri.Rows.Add(z, nspt)
    End Sub

    Public Sub ConvertiInXml(ByVal wrt As XmlWriter, ByVal ns_uri As String) Implements IXmlConvertibile.ConvertiInXml
        wrt.WriteStartElement("CtlProvaSpt", ns_uri)
        wrt.WriteAttributeString("versione", ns_uri, "1.0")
        wrt.WriteAttributeString("nome", ns_uri, Nome)
        For Each d As DatiSpt In m_dat
            wrt.WriteStartElement("Spt", ns_uri)
            wrt.WriteAttributeString("z", ns_uri, XmlConvert.ToString(d.z))
            wrt.WriteAttributeString("n", ns_uri, XmlConvert.ToString(d.Nspt))
            wrt.WriteEndElement()
        Next
        wrt.WriteEndElement()
    End Sub

    Public Sub ConvertiDaXml(ByVal rdr As XmlReader, ByVal ns_uri As String) Implements IXmlConvertibile.ConvertiDaXml
        ' The reader must already be on the CtlProvaSpt start element; otherwise it throws before
        ' any data is cleared.
        If rdr.NodeType <> XmlNodeType.Element OrElse rdr.LocalName <> "CtlProvaSpt" Then
            Throw New ErrXmlConvNomeElementoException("CtlProvaSpt", rdr.LocalName)
        End If
        m_dat.Clear()
        m_gri.Rows.Clear()
        Nome = If(rdr.GetAttribute("nome"), String.Empty)
        ' An empty element has no end tag, so one Read moves past it, leaving the reader where the
        ' non-empty path leaves it.
        If rdr.IsEmptyElement Then
            rdr.Read()
            Exit Sub
        End If
        ' Only nodes deeper than the start element are read; Skip moves past each Spt element with
        ' its content, and any other node is stepped over with Read.
        Dim depth As Integer = rdr.Depth
        rdr.Read()
        While rdr.Depth > depth AndAlso Not rdr.EOF
            If rdr.NodeType = XmlNodeType.Element AndAlso rdr.LocalName = "Spt" Then
                SptAggiungi(XmlConvert.ToDouble(rdr.GetAttribute("z")), XmlConvert.ToDouble(rdr.GetAttribute("n")))
                rdr.Skip()
            Else
                rdr.Read()
            End If
        End While
        ' Consumes the closing tag so the caller continues from the next node.
        If rdr.Depth = depth AndAlso rdr.NodeType = XmlNodeType.EndElement Then rdr.Read()
    End Sub

End Class
