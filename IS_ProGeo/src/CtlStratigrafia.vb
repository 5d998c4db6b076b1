Imports System.Xml

''' <summary>
''' Stratigrafia verticale: quota di testa z0, strati dall'alto in basso con spessore e parametri,
''' falde. Si mostra come tabella in sola lettura e si scrive/legge in XML.
''' </summary>
Public Class CtlStratigrafia
    Inherits UserControl
    Implements IXmlConvertibile

    ''' <summary>Dati di uno strato; ogni parametro assegnato risulta definito (...Def).</summary>
    Public Class DatiStrato
        ''' <summary>
        ''' Nome and Descrizione start empty, but ConvertiDaXml assigns them straight from
        ''' attributes, so a layer read from XML without those attributes gets Nothing instead.
        ''' </summary>
        Public Property Nome As String = String.Empty
        Public Property Descrizione As String = String.Empty
        ''' <summary>
        ''' Layer thickness; QuoteStrato and Sbanca subtract it downward from z0, so layers are
        ''' taken as stacked one below the other with no gaps.
        ''' </summary>
        Public Property Altezza As Double

        ''' <summary>
        ''' Holds only the parameters that have been assigned; whether a key is present is what each
        ''' ...Def property reports, and ConvertiInXml writes exactly these keys as attributes.
        ''' </summary>
        Private m_val As New Dictionary(Of String, Double)
        ''' <summary>
        ''' Meaningful only while m_classedef is True; ConvertiInXml writes the class attributes
        ''' only in that case.
        ''' </summary>
        Private m_classe As Geo.TipoTerreno
        Private m_classedef As Boolean

        ''' <summary>
        ''' Returns 0 for a parameter never assigned, so a 0 from a getter cannot be told apart from
        ''' an undefined value without the matching ...Def property.
        ''' </summary>
        Private Function Leggi(ByVal k As String) As Double
            Dim v As Double
            If m_val.TryGetValue(k, v) Then Return v
            Return 0
        End Function

        ''' <summary>
        ''' Exposes the live dictionary, not a copy: ConvertiDaXml fills it directly by key, with
        ''' the same effect as the property setters.
        ''' </summary>
        Friend ReadOnly Property Valori As Dictionary(Of String, Double)
            Get
                Return m_val
            End Get
        End Property

        Public Property Coe As Double
            Get
                Return Leggi("coe")
            End Get
            Set(value As Double)
                ' Any assignment, even 0, makes the parameter defined; nothing here removes a key,
                ' so a parameter never goes back to undefined.
                m_val("coe") = value
            End Set
        End Property
        Public ReadOnly Property CoeDef As Boolean
            Get
                Return m_val.ContainsKey("coe")
            End Get
        End Property

        Public Property Fi As Double
            Get
                Return Leggi("fi")
            End Get
            Set(value As Double)
                m_val("fi") = value
            End Set
        End Property
        Public ReadOnly Property FiDef As Boolean
            Get
                Return m_val.ContainsKey("fi")
            End Get
        End Property

        Public Property Su As Double
            Get
                Return Leggi("su")
            End Get
            Set(value As Double)
                m_val("su") = value
            End Set
        End Property
        Public ReadOnly Property SuDef As Boolean
            Get
                Return m_val.ContainsKey("su")
            End Get
        End Property

        Public Property Qu As Double
            Get
                Return Leggi("qu")
            End Get
            Set(value As Double)
                m_val("qu") = value
            End Set
        End Property
        Public ReadOnly Property QuDef As Boolean
            Get
                Return m_val.ContainsKey("qu")
            End Get
        End Property

        Public Property Gd As Double
            Get
                Return Leggi("gd")
            End Get
            Set(value As Double)
                m_val("gd") = value
            End Set
        End Property
        Public ReadOnly Property GdDef As Boolean
            Get
                Return m_val.ContainsKey("gd")
            End Get
        End Property

        Public Property Gt As Double
            Get
                Return Leggi("gt")
            End Get
            Set(value As Double)
                m_val("gt") = value
            End Set
        End Property
        Public ReadOnly Property GtDef As Boolean
            Get
                Return m_val.ContainsKey("gt")
            End Get
        End Property

        ''' <summary>Modulo di taglio.</summary>
        Public Property ModG1 As Double
            Get
                Return Leggi("g1")
            End Get
            Set(value As Double)
                m_val("g1") = value
            End Set
        End Property
        Public ReadOnly Property ModG1Def As Boolean
            Get
                Return m_val.ContainsKey("g1")
            End Get
        End Property

        ''' <summary>Coefficiente di Poisson.</summary>
        Public Property CoefNu1 As Double
            Get
                Return Leggi("nu1")
            End Get
            Set(value As Double)
                m_val("nu1") = value
            End Set
        End Property
        Public ReadOnly Property CoefNu1Def As Boolean
            Get
                Return m_val.ContainsKey("nu1")
            End Get
        End Property

        Public Property Classe As Geo.TipoTerreno
            Get
                Return m_classe
            End Get
            Set(value As Geo.TipoTerreno)
                m_classe = value
                ' Setting the class marks it defined; ClasseDef can later be set to False without
                ' touching m_classe.
                m_classedef = True
            End Set
        End Property
        Public Property ClasseDef As Boolean
            Get
                Return m_classedef
            End Get
            Set(value As Boolean)
                m_classedef = value
            End Set
        End Property
        ''' <summary>
        ''' Each layer gets its own default instance, because the shared getters build a new object
        ''' on every call.
        ''' </summary>
        Public Property ClasseTerreno As GeoClasseTerreno = GeoClasseTerreno.ClasseSabbiaMedia
        Public Property ClasseRoccia As GeoClasseRoccia = GeoClasseRoccia.ClasseRocciaMediaResistenza

        Public Function Clone() As DatiStrato
            ' MemberwiseClone copies field references, so the dictionary is replaced by a copy to
            ' keep edits on the clone from reaching the original; ClasseTerreno and ClasseRoccia
            ' stay shared, which is harmless since neither type can change after construction.
            Dim s As DatiStrato = CType(MemberwiseClone(), DatiStrato)
            s.m_val = New Dictionary(Of String, Double)(m_val)
            Return s
        End Function
    End Class

    ''' <summary>Una falda: quota del pelo libero.</summary>
    Public Class DatiFalda
        Public Property z0 As Double
    End Class

    Private ReadOnly m_str As New List(Of DatiStrato)
    Private ReadOnly m_fal As New List(Of DatiFalda)
    Private m_z0 As Double
    ''' <summary>
    ''' Read-only grid rebuilt by Aggiorna; it is only a view of m_str and is never read back.
    ''' </summary>
    Private ReadOnly m_gri As New DataGridView

    Public Sub New()
        m_gri.Dock = DockStyle.Fill
        m_gri.ReadOnly = True
        m_gri.AllowUserToAddRows = False
        m_gri.RowHeadersVisible = False
        ' Column order must match the value order in Aggiorna, since Rows.Add fills cells by
        ' position.
        For Each c As String In {"Nome", "Descrizione", "Altezza", "Gd", "Gt", "Coe", "Fi", "Su", "Qu"}
            m_gri.Columns.Add(c, c)
        Next
        Controls.Add(m_gri)
    End Sub

    ''' <summary>Quota della testa del primo strato.</summary>
    Public Property z0 As Double
        Get
            Return m_z0
        End Get
        Set(value As Double)
            m_z0 = value
        End Set
    End Property

    Public ReadOnly Property StrNumero As Integer
        Get
            Return m_str.Count
        End Get
    End Property

    ''' <summary>
    ''' Returns the stored object, not a copy; changes made through it reach the grid only after
    ''' Aggiorna or when the control becomes visible again.
    ''' </summary>
    Public ReadOnly Property Strato(ByVal i As Integer) As DatiStrato
        Get
            Return m_str(i)
        End Get
    End Property

    ''' <summary>Aggiunge uno strato vuoto in fondo.</summary>
    Public Sub StrAggiungi()
        m_str.Add(New DatiStrato)
        Aggiorna()
    End Sub

    ''' <summary>Quote di testa e di fondo dello strato i.</summary>
    Public Sub QuoteStrato(ByVal i As Integer, ByRef zTesta As Double, ByRef zFondo As Double)
        ' The head of layer i is z0 minus the thicknesses above it. Example: z0 = 10, thicknesses
        ' 2, 3, 4, i = 1 gives head 8 and bottom 5. An i outside 0 to StrNumero - 1 fails on the
        ' list index.
        zTesta = m_z0
        For k As Integer = 0 To i - 1
            zTesta -= m_str(k).Altezza
        Next
        zFondo = zTesta - m_str(i).Altezza
    End Sub

    Public ReadOnly Property FalNumero As Integer
        Get
            Return m_fal.Count
        End Get
    End Property

    Public ReadOnly Property Falda(ByVal i As Integer) As DatiFalda
        Get
            Return m_fal(i)
        End Get
    End Property

    Public Sub FalAggiungi()
        ' Adds a water table at z0 = 0; unlike StrAggiungi it does not call Aggiorna, because the
        ' grid shows no water tables.
        m_fal.Add(New DatiFalda)
    End Sub

    ''' <summary>
    ''' Toglie il terreno sopra la quota z (scavo): gli strati sopra z spariscono, quello tagliato
    ''' si accorcia e la testa scende a z.
    ''' </summary>
    Public Sub Sbanca(ByVal z As Double)
        ' A level at or above the current head removes nothing: the method only cuts down, never
        ' fills.
        If z >= m_z0 Then Exit Sub
        Dim zt As Double = m_z0
        Dim i As Integer = 0
        ' zt is the head of the layer at index i; it moves down by each layer's thickness whether
        ' the layer is removed or kept, because a removal shifts the next layer into the same
        ' index.
        While i < m_str.Count
            Dim zb As Double = zt - m_str(i).Altezza
            ' The whole layer lies at or above z, so it goes; i stays put, as the next layer now
            ' sits at index i.
            If zb >= z Then
                m_str.RemoveAt(i)
            Else
                ' Only the layer straddling z is shortened to its part below z. Example: z0 = 10,
                ' thicknesses 2, 3, 4, z = 7: the first layer (10 to 8) is removed, the second (8
                ' to 5) is cut to 2, the third keeps 4 since its zt = 5 is not above z.
                If zt > z Then m_str(i).Altezza = z - zb
                i += 1
            End If
            zt = zb
        End While
        ' If z is below every layer, all layers are removed and the head still becomes z. Water
        ' tables are left unchanged.
        m_z0 = z
        Aggiorna()
    End Sub

    ''' <summary>Riporta i dati nella tabella.</summary>
    Public Sub Aggiorna()
        ' Rebuilds every row from scratch; undefined parameters appear as 0 because their getters
        ' return 0.
        m_gri.Rows.Clear()
        For Each s As DatiStrato In m_str
            m_gri.Rows.Add(s.Nome, s.Descrizione, s.Altezza, s.Gd, s.Gt, s.Coe, s.Fi, s.Su, s.Qu)
        Next
    End Sub

    Protected Overrides Sub OnVisibleChanged(e As EventArgs)
        ' Refreshing on show picks up edits made through Strato while the control was hidden.
        If Visible Then Aggiorna()
        MyBase.OnVisibleChanged(e)
    End Sub

    Public Sub ConvertiInXml(ByVal wrt As XmlWriter, ByVal ns_uri As String) Implements IXmlConvertibile.ConvertiInXml
        wrt.WriteStartElement("CtlStratigrafia", ns_uri)
        wrt.WriteAttributeString("versione", ns_uri, "1.0")
        ' XmlConvert writes culture-independent numbers, so the file reads back the same whatever
        ' the regional settings.
        wrt.WriteAttributeString("z0", ns_uri, XmlConvert.ToString(m_z0))
        For Each s As DatiStrato In m_str
            wrt.WriteStartElement("Strato", ns_uri)
            wrt.WriteAttributeString("nome", ns_uri, s.Nome)
            wrt.WriteAttributeString("descrizione", ns_uri, s.Descrizione)
            wrt.WriteAttributeString("altezza", ns_uri, XmlConvert.ToString(s.Altezza))
            ' Only defined parameters become attributes, so reading them back one by one restores
            ' the same defined set.
            For Each kv As KeyValuePair(Of String, Double) In s.Valori
                wrt.WriteAttributeString(kv.Key, ns_uri, XmlConvert.ToString(kv.Value))
            Next
            ' The four class attributes go together, and both the soil and the rock sub-class are
            ' written whatever type Classe holds.
            If s.ClasseDef Then
                wrt.WriteAttributeString("classe", ns_uri, XmlConvert.ToString(CInt(s.Classe)))
                wrt.WriteAttributeString("sottogruppo", ns_uri, XmlConvert.ToString(CInt(s.ClasseTerreno.SottoGruppo)))
                wrt.WriteAttributeString("resistenza", ns_uri, XmlConvert.ToString(CInt(s.ClasseRoccia.Resistenza)))
                wrt.WriteAttributeString("continuita", ns_uri, XmlConvert.ToString(CInt(s.ClasseRoccia.Continuita)))
            End If
            wrt.WriteEndElement()
        Next
        For Each f As DatiFalda In m_fal
            wrt.WriteStartElement("Falda", ns_uri)
            wrt.WriteAttributeString("z0", ns_uri, XmlConvert.ToString(f.z0))
            wrt.WriteEndElement()
        Next
        wrt.WriteEndElement()
    End Sub

    Public Sub ConvertiDaXml(ByVal rdr As XmlReader, ByVal ns_uri As String) Implements IXmlConvertibile.ConvertiDaXml
        ' The reader must be on the CtlStratigrafia start element; otherwise an exception is
        ' thrown before any data is touched.
        If rdr.NodeType <> XmlNodeType.Element OrElse rdr.LocalName <> "CtlStratigrafia" Then
            Throw New ErrXmlConvNomeElementoException("CtlStratigrafia", rdr.LocalName)
        End If
        ' Existing layers and water tables are discarded before parsing, so a failure later on
        ' leaves only what was read up to that point.
        m_str.Clear()
        m_fal.Clear()
        m_z0 = XmlConvert.ToDouble(rdr.GetAttribute("z0"))
        ' An empty element has no children: step past it and show the empty stratigraphy.
        If rdr.IsEmptyElement Then
            rdr.Read()
            Aggiorna()
            Exit Sub
        End If
        ' Children sit deeper than the start element; the loop stops when the reader returns to
        ' this depth, that is, on the end tag.
        Dim depth As Integer = rdr.Depth
        rdr.Read()
        While rdr.Depth > depth AndAlso Not rdr.EOF
            If rdr.NodeType = XmlNodeType.Element AndAlso rdr.LocalName = "Strato" Then
                Dim s As New DatiStrato
                s.Nome = rdr.GetAttribute("nome")
                s.Descrizione = rdr.GetAttribute("descrizione")
                s.Altezza = XmlConvert.ToDouble(rdr.GetAttribute("altezza"))
                For Each k As String In {"coe", "fi", "su", "qu", "gd", "gt", "g1", "nu1"}
                    Dim v As String = rdr.GetAttribute(k)
                    ' Only attributes actually present are stored, keeping absent parameters
                    ' undefined as they were when written.
                    If v IsNot Nothing Then s.Valori(k) = XmlConvert.ToDouble(v)
                Next
                Dim cl As String = rdr.GetAttribute("classe")
                If cl IsNot Nothing Then
                    ' Assigning Classe also sets ClasseDef, so a layer read with a class writes it
                    ' back; once classe is present, the other three attributes are converted as
                    ' well.
                    s.Classe = CType(XmlConvert.ToInt32(cl), Geo.TipoTerreno)
                    s.ClasseTerreno = New GeoClasseTerreno(CType(XmlConvert.ToInt32(rdr.GetAttribute("sottogruppo")), GeoClasseTerreno.SUSottoGruppo))
                    s.ClasseRoccia = New GeoClasseRoccia(CType(XmlConvert.ToInt32(rdr.GetAttribute("resistenza")), GeoClasseRoccia.CRClasseResistenza),
                                                         CType(XmlConvert.ToInt32(rdr.GetAttribute("continuita")), GeoClasseRoccia.CRClasseContinuita))
                End If
                m_str.Add(s)
                ' Skip moves past the whole Strato element, including any content, to its next
                ' sibling.
                rdr.Skip()
            ElseIf rdr.NodeType = XmlNodeType.Element AndAlso rdr.LocalName = "Falda" Then
                m_fal.Add(New DatiFalda With {.z0 = XmlConvert.ToDouble(rdr.GetAttribute("z0"))})
                rdr.Skip()
            Else
                ' Whitespace, comments and unknown nodes are stepped over one at a time.
                rdr.Read()
            End If
        End While
        While rdr.Depth > depth AndAlso Not rdr.EOF
            rdr.Read()
        End While
        ' Consumes the closing tag, so the reader ends on the node after this element, just as in
        ' the empty-element case.
        If rdr.Depth = depth AndAlso rdr.NodeType = XmlNodeType.EndElement Then rdr.Read()
        Aggiorna()
    End Sub

End Class
