' Edits and draws an eight-vertex section outline kept mirror-symmetric about a vertical axis, in
' which vertices 3 to 6 span a wider block than vertices 0, 1, 2 and 7. The base class holds the
' committed vertices of profile 0, and m_v is a working copy of them. SpostaVertice edits m_v and
' keeps its mirror links, ControllaVertici checks the result against the committed shape, and
' PcImposta then either commits it with ImpostaVertici or copies the base back. Limiti and
' DisegnaElemento both read m_v and issue the same five dimensions, so the reported bounds cover
' what is drawn.
Imports MideVan
Imports System.Math
Imports System.Drawing
Imports System.ComponentModel

Friend Class PrxSezTRovesciaSimmetrica
  Inherits PrxSezione

  ''' <summary>
  ''' Working copy of the eight vertices, indexed as in base profile 0; edits land here first and
  ''' reach the base only through PcImposta with pdef True.
  ''' </summary>
  Private m_v(7) As G2dPunto

  ''' <summary>
  ''' Fills the working copy from the committed profile right after the base constructor, so both
  ''' start equal.
  ''' </summary>
  Friend Sub New(ByVal psez As Integer, ByVal dquo As Boolean, ByVal ddat As Boolean)
    MyBase.New(psez, dquo, ddat)
    For i As Integer = 0 To (m_v.Length - 1)
      m_v(i) = MyBase.PcVal(0, i)
    Next
  End Sub

  ''' <summary>
  ''' Moves vertex i to p and drags the linked vertices so the outline stays mirrored about px.
  ''' Pairs 0/1, 7/2, 3/6 and 4/5 are mirror images, while 0/7, 1/2, 3/4 and 5/6 share x. Returns
  ''' False and changes nothing for an index outside 0 to 7.
  ''' </summary>
  Private Function SpostaVertice(ByVal i As Integer, ByVal p As G2dPunto) As Boolean
    ' px comes from the committed vertices 0 and 1, not from m_v. Example: committed x of 0 and
    ' 100 give px 50; moving vertex 0 to (10, 200) puts vertex 1 at (90, 200), vertex 2 at x 90
    ' and vertex 7 at x 10.
    Dim px As Double = (MyBase.PcVal(0, 0).x + MyBase.PcVal(0, 1).x) / 2

    Select Case (i)

      Case 0
        m_v(0) = p
        m_v(1).x = px + (px - m_v(0).x)
        m_v(1).y = m_v(0).y
        m_v(2).x = m_v(1).x
        m_v(7).x = m_v(0).x

      Case 1
        m_v(1) = p
        m_v(0).x = px - (m_v(1).x - px)
        m_v(0).y = m_v(1).y
        m_v(7).x = m_v(0).x
        m_v(2).x = m_v(1).x

      ' Vertex 2 also hands its y to vertex 7, so edge 2-7 stays horizontal; its y is not tied to
      ' vertex 3.
      Case 2
        m_v(2) = p
        m_v(1).x = m_v(2).x
        m_v(0).x = px - (m_v(2).x - px)
        m_v(7).x = m_v(0).x
        m_v(7).y = m_v(2).y

      Case 3
        m_v(3) = p
        m_v(4).x = m_v(3).x
        m_v(5).x = px - (m_v(4).x - px)
        m_v(6).x = m_v(5).x
        m_v(6).y = m_v(3).y

      Case 4
        m_v(4) = p
        m_v(3).x = m_v(4).x
        m_v(5).x = px - (m_v(4).x - px)
        m_v(5).y = m_v(4).y
        m_v(6).x = m_v(5).x

      Case 5
        m_v(5) = p
        m_v(6).x = m_v(5).x
        m_v(4).x = px + (px - m_v(5).x)
        m_v(4).y = m_v(5).y
        m_v(3).x = m_v(4).x

      Case 6
        m_v(6) = p
        m_v(5).x = m_v(6).x
        m_v(4).x = px + (px - m_v(5).x)
        m_v(3).x = m_v(4).x
        m_v(3).y = m_v(6).y

      Case 7
        m_v(7) = p
        m_v(0).x = m_v(7).x
        m_v(1).x = px + (px - m_v(7).x)
        m_v(2).x = m_v(1).x
        m_v(2).y = m_v(7).y

      Case Else
        Return False

    End Select
    Return True
  End Function

  ''' <summary>
  ''' Judges each working vertex against the committed vertices and px, not against its moved
  ''' neighbours. Each vertex has its own ElseIf chain, and a failure only clears bOK, so all eight
  ''' are always tested before returning.
  ''' </summary>
  Private Function ControllaVertici() As Boolean
    Dim bOK As Boolean
    Dim px As Double = (MyBase.PcVal(0, 0).x + MyBase.PcVal(0, 1).x) / 2

    bOK = True

    ' 0
    If (m_v(0).x >= px) Then
      ' Vertex 0 must stay left of the axis and above committed vertex 7 in y.
      bOK = False
    ElseIf (m_v(0).y <= MyBase.PcVal(0, 7).y) Then
      bOK = False
    End If

    ' 1
    If (m_v(1).x <= px) Then
      bOK = False
    ElseIf (m_v(1).y <= MyBase.PcVal(0, 2).y) Then
      bOK = False
    End If

    ' 2
    If (m_v(2).x <= px) Then
      ' Vertex 2 must lie right of the axis but left of committed vertex 3, so this part stays
      ' narrower than the block of 3 to 6; its y must be below vertex 1 and may equal vertex 3.
      bOK = False
    ElseIf (m_v(2).x >= MyBase.PcVal(0, 3).x) Then
      bOK = False
    ElseIf (m_v(2).y >= MyBase.PcVal(0, 1).y) Then
      bOK = False
    ElseIf (m_v(2).y < MyBase.PcVal(0, 3).y) Then
      bOK = False
    End If

    ' 3
    If (m_v(3).x <= MyBase.PcVal(0, 2).x) Then
      ' Vertex 3 must lie right of committed vertex 2, may match its y but not exceed it, and must
      ' stay above vertex 4.
      bOK = False
    ElseIf (m_v(3).y > MyBase.PcVal(0, 2).y) Then
      bOK = False
    ElseIf (m_v(3).y <= MyBase.PcVal(0, 4).y) Then
      bOK = False
    End If

    ' 4
    If (m_v(4).x <= MyBase.PcVal(0, 2).x) Then
      bOK = False
    ElseIf (m_v(4).y >= MyBase.PcVal(0, 3).y) Then
      bOK = False
    End If

    ' 5
    If (m_v(5).x >= MyBase.PcVal(0, 7).x) Then
      bOK = False
    ElseIf (m_v(5).y >= MyBase.PcVal(0, 6).y) Then
      bOK = False
    End If

    ' 6
    If (m_v(6).x >= MyBase.PcVal(0, 7).x) Then
      bOK = False
    ElseIf (m_v(6).y > MyBase.PcVal(0, 7).y) Then
      bOK = False
    ElseIf (m_v(6).y <= MyBase.PcVal(0, 5).y) Then
      bOK = False
    End If

    ' 7
    If (m_v(7).x >= px) Then
      ' Vertex 7 mirrors vertex 2: left of the axis, right of committed vertex 6, below vertex 0,
      ' and level with or above vertex 6.
      bOK = False
    ElseIf (m_v(7).x <= MyBase.PcVal(0, 6).x) Then
      bOK = False
    ElseIf (m_v(7).y >= MyBase.PcVal(0, 0).y) Then
      bOK = False
    ElseIf (m_v(7).y < MyBase.PcVal(0, 6).y) Then
      bOK = False
    End If

    Return bOK
  End Function

  Public Overrides ReadOnly Property PcNum() As Integer
    Get
      Return m_v.Length
    End Get
  End Property

  ''' <summary>
  ''' Returns the committed vertex, so an uncommitted move held in m_v is not seen here.
  ''' </summary>
  Public Overrides ReadOnly Property PcVal(ByVal i As Integer) As G2dPunto
    Get
      Return MyBase.PcVal(0, i)
    End Get
  End Property

  ''' <summary>
  ''' Vertex i is moved to pc.Arrotondato(2) in m_v, then the shape is checked.
  ''' </summary>
  Public Overrides Function PcImposta(ByVal i As Integer, ByVal pc As G2dPunto, ByVal pdef As Boolean) As Boolean
    If (Not SpostaVertice(i, pc.Arrotondato(2))) Then Return False
    Dim bOK As Boolean = ControllaVertici()
    ' With pdef False the move stays in m_v even when invalid, and only the result reaches the
    ' caller. With pdef True a valid shape is committed, and an invalid one is dropped by
    ' reloading m_v from the base.
    If (pdef) Then
      If (bOK) Then
        MyBase.ImpostaVertici(0, m_v)
      Else
        For i1 As Integer = 0 To (m_v.Length - 1)
          m_v(i1) = MyBase.PcVal(0, i1)
        Next
      End If
    End If
    Return bOK
  End Function

  Public Overrides ReadOnly Property PmNum() As Integer
    Get
      Return m_v.Length
    End Get
  End Property

  ''' <summary>
  ''' Returns the midpoint of committed edge i to i+1. For i 7 the test 8 &lt;= 7 fails, so the last
  ''' edge closes back to vertex 0.
  ''' </summary>
  Public Overrides ReadOnly Property PmVal(ByVal i As Integer) As G2dPunto
    Get
      If (i + 1 <= (PmNum - 1)) Then
        Return G2d.PuntoMedio(MyBase.PcVal(0, i), MyBase.PcVal(0, i + 1), 0.5)
      Else
        Return G2d.PuntoMedio(MyBase.PcVal(0, i), MyBase.PcVal(0, 0), 0.5)
      End If
    End Get
  End Property

  Public Overrides Function Limiti(ByVal dis As WGdiDisegnatore, ByVal tr_rf As G2dTrasf, ByVal ist As CadInsStili) As G2dRett
    Dim r As G2dRett = Ingombro()
    ' Example: base 200 and height 120 give dimq (320 / 2) / 8 = 20, the offset of the height
    ' dimension.
    Dim dimq As Double = ((r.Base + r.Altezza) / 2) / 8    ' dimensione elementi particolari
    Dim d As Double

    ' A degenerate extent yields the empty rectangle, matching DisegnaElemento, which then draws
    ' nothing.
    If (dimq <= 0) Then Return G2dRett.Nullo

    Dim stq As New CadStileQuota
    CadImpostaStileQuota(stq)
    r.Trasforma(tr_rf)
    Limiti = r

    If (m_dquo) Then
      Dim lr As G2dRett
      ' Each LimitiQuota call repeats the vertex pair, anchor, type and alignment of the matching
      ' DisegnaQuota call, so a change to one must be made to both.
      d = m_v(1).x - m_v(0).x
      Dim sd As String = g_dp.UnitaMisura.TestoNumero(d, UMisConvenzioni.Tipologia.Lunghezza, UMis.OpzTesto.Predefinito.OpzioniNumero)
      lr = Cad.LimitiQuota(dis, m_v(0), m_v(1), m_v(0), Cad.TipoQuota.Orizzontale, G2d.Allineamento.SopraCentro, sd, tr_rf, stq)
      Limiti.Includi(lr.PMin)
      Limiti.Includi(lr.PMax)
      d = m_v(1).y - m_v(4).y
      sd = g_dp.UnitaMisura.TestoNumero(d, UMisConvenzioni.Tipologia.Lunghezza, UMis.OpzTesto.Predefinito.OpzioniNumero)
      ' DisegnaSoloTesto is cleared only around the two vertical dimensions and set back
      ' afterwards. The later dimensions therefore run with it True, while the first uses the
      ' value set by CadImpostaStileQuota.
      stq.DisegnaSoloTesto = False
      ' Full height from vertex 1 down to vertex 4, placed dimq to the right of vertex 4.
      lr = Cad.LimitiQuota(dis, m_v(1), m_v(4), m_v(4).Traslato(dimq, 0), Cad.TipoQuota.Verticale, G2d.Allineamento.SopraCentro, sd, tr_rf, stq)
      stq.DisegnaSoloTesto = True
      Limiti.Includi(lr.PMin)
      Limiti.Includi(lr.PMax)
      d = m_v(4).x - m_v(5).x
      sd = g_dp.UnitaMisura.TestoNumero(d, UMisConvenzioni.Tipologia.Lunghezza, UMis.OpzTesto.Predefinito.OpzioniNumero)
      lr = Cad.LimitiQuota(dis, m_v(5), m_v(4), m_v(4), Cad.TipoQuota.Orizzontale, G2d.Allineamento.SottoCentro, sd, tr_rf, stq)
      Limiti.Includi(lr.PMin)
      Limiti.Includi(lr.PMax)
      ' Vertical distance from vertex 6 up to vertex 7, then the height of edge 5-6, both on the
      ' left side.
      d = m_v(7).y - m_v(6).y
      sd = g_dp.UnitaMisura.TestoNumero(d, UMisConvenzioni.Tipologia.Lunghezza, UMis.OpzTesto.Predefinito.OpzioniNumero)
      stq.DisegnaSoloTesto = False
      lr = Cad.LimitiQuota(dis, m_v(6), m_v(7), m_v(6), Cad.TipoQuota.Verticale, G2d.Allineamento.SopraCentro, sd, tr_rf, stq)
      stq.DisegnaSoloTesto = True
      Limiti.Includi(lr.PMin)
      Limiti.Includi(lr.PMax)
      d = m_v(6).y - m_v(5).y
      sd = g_dp.UnitaMisura.TestoNumero(d, UMisConvenzioni.Tipologia.Lunghezza, UMis.OpzTesto.Predefinito.OpzioniNumero)
      lr = Cad.LimitiQuota(dis, m_v(5), m_v(6), m_v(6), Cad.TipoQuota.Verticale, G2d.Allineamento.SopraCentro, sd, tr_rf, stq)
      Limiti.Includi(lr.PMin)
      Limiti.Includi(lr.PMax)
    End If

    If (m_ddat) Then                                          ' disegna informazioni generali
      ' The data block is spaced by dimq plus two text heights, the same value DisegnaElemento
      ' passes.
      LimitiDati(dis, tr_rf, ist, Limiti, dimq + 2 * stq.Testo.Altezza)
    End If
  End Function

  ''' <summary>
  ''' Draws the hatched polygon from m_v, so a move left there by PcImposta with pdef False is
  ''' shown. Dimensions and data follow the same sequence as in Limiti.
  ''' </summary>
  Protected Overrides Sub DisegnaElemento(ByVal dis As WGdiDisegnatore, ByVal tr_rf As G2dTrasf, ByVal tr_fd As G2dTrasf, _
                                          ByVal ist As CadInsStili, ByVal opzd As Cad.OpzDisegno)
    Dim r As G2dRett = Ingombro()
    Dim vx As New G2dPoligono(m_v.Length)
    For i As Integer = 0 To m_v.Length - 1
      vx.Vertice(i) = m_v(i)
    Next
    Dim dimq As Double = ((r.Base + r.Altezza) / 2) / 8       ' dimensione elementi particolari
    Dim d As Double
    ' Returns before drawing anything, even the outline, when the extent is degenerate.
    If (dimq <= 0) Then Return
    Dim stt As New CadStileTratto
    CadImpostaStileTratto(stt)
    Dim str As New CadStileRetino
    CadImpostaStileRetinoSezione(str)
    Dim stq As New CadStileQuota
    CadImpostaStileQuota(stq)
    Cad.DisegnaPoligono(dis, vx, tr_rf, tr_fd, Color.Black, stt, str, opzd)
    If (m_dquo) Then
      d = m_v(1).x - m_v(0).x
      Dim sd As String = g_dp.UnitaMisura.TestoNumero(d, UMisConvenzioni.Tipologia.Lunghezza, UMis.OpzTesto.Predefinito.OpzioniNumero)
      Cad.DisegnaQuota(dis, m_v(0), m_v(1), m_v(0), sd, Cad.TipoQuota.Orizzontale, G2d.Allineamento.SopraCentro, tr_rf, tr_fd, Color.Black, stq, opzd)
      d = m_v(1).y - m_v(4).y
      sd = g_dp.UnitaMisura.TestoNumero(d, UMisConvenzioni.Tipologia.Lunghezza, UMis.OpzTesto.Predefinito.OpzioniNumero)
      stq.DisegnaSoloTesto = False
      Cad.DisegnaQuota(dis, m_v(1), m_v(4), m_v(4).Traslato(dimq, 0), sd, Cad.TipoQuota.Verticale, G2d.Allineamento.SopraCentro, tr_rf, tr_fd, Color.Black, stq, opzd)
      stq.DisegnaSoloTesto = True
      d = m_v(4).x - m_v(5).x
      sd = g_dp.UnitaMisura.TestoNumero(d, UMisConvenzioni.Tipologia.Lunghezza, UMis.OpzTesto.Predefinito.OpzioniNumero)
      Cad.DisegnaQuota(dis, m_v(5), m_v(4), m_v(4), sd, Cad.TipoQuota.Orizzontale, G2d.Allineamento.SottoCentro, tr_rf, tr_fd, Color.Black, stq, opzd)
      d = m_v(7).y - m_v(6).y
      sd = g_dp.UnitaMisura.TestoNumero(d, UMisConvenzioni.Tipologia.Lunghezza, UMis.OpzTesto.Predefinito.OpzioniNumero)
      stq.DisegnaSoloTesto = False
      Cad.DisegnaQuota(dis, m_v(6), m_v(7), m_v(6), sd, Cad.TipoQuota.Verticale, G2d.Allineamento.SopraCentro, tr_rf, tr_fd, Color.Black, stq, opzd)
      stq.DisegnaSoloTesto = True
      d = m_v(6).y - m_v(5).y
      sd = g_dp.UnitaMisura.TestoNumero(d, UMisConvenzioni.Tipologia.Lunghezza, UMis.OpzTesto.Predefinito.OpzioniNumero)
      Cad.DisegnaQuota(dis, m_v(5), m_v(6), m_v(6), sd, Cad.TipoQuota.Verticale, G2d.Allineamento.SopraCentro, tr_rf, tr_fd, Color.Black, stq, opzd)
    End If
    If (m_ddat) Then                                          ' disegna informazioni generali
      EseguiDisegnoDati(dis, tr_rf, tr_fd, ist, opzd, dimq + 2 * stq.Testo.Altezza)
    End If
  End Sub

  ''' <summary>
  ''' The copy reloads its vertices from its own base after construction, so moves still pending in
  ''' this m_v are not carried over.
  ''' </summary>
  Public Overrides Function Clone() As CadElemento
    Return New PrxSezTRovesciaSimmetrica(m_psez, m_dquo, m_ddat)
  End Function

End Class
