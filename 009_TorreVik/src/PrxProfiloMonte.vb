' Presents the polyline held in poldb_prfM as an editable CAD element whose vertices are its
' control points. The constructor copies that shared polyline into the working copy m_p, and drags
' edit m_p. PcImposta with pdef set either commits the edit through ScriviVertici, which writes
' back to poldb_prfM and the TRF1_prf_M arrays, or reloads the shared copy and drops the edit.
' Bounds, pick info and distance read poldb_prfM directly, while drawing uses m_p, so during an
' uncommitted drag the drawn line and the reported geometry can differ. Rotation, translation,
' styles and intersection all do nothing.
Imports MideVan

Friend Class PrxProfiloMonte
    Inherits CadElemento
    ''' <summary>
    ''' Set from the constructor's dt. When labels are drawn, True adds the x and z coordinates to
    ''' each label and False leaves only the vertex number.
    ''' </summary>
    Private m_dt As Boolean
    ''' <summary>
    ''' Set from dv. Vertex labels are drawn by DisegnaElemento only when this is True.
    ''' </summary>
    Private m_dv As Boolean
    ''' <summary>
    ''' Working copy of poldb_prfM. Edits land here first and reach the shared polyline only through
    ''' ScriviVertici.
    ''' </summary>
    Private m_p As G2dPolilinea
    Friend Sub New(ByVal dt As Boolean, ByVal dv As Boolean)
        MyBase.New()
        Me.m_dt = dt
        Me.m_dv = dv
        ' Loading at construction makes the element reflect whatever poldb_prfM holds at that
        ' moment.
        LeggiVertici()
    End Sub
    Private Sub LeggiVertici()
        ' Cloning keeps edits to m_p away from poldb_prfM until they are committed. Calling this
        ' again discards any pending edit.
        m_p = poldb_prfM.Clone
    End Sub
    Private Sub ScriviVertici()
        ' A clone is stored rather than m_p itself, so later edits to m_p stay local until the
        ' next commit. Each TRF1 array written below must have at least NumVertici slots.
        poldb_prfM = m_p.Clone
        For i = 0 To m_p.NumVertici - 1
            ' Vertex 0 takes its x from CalcolaXprfM applied to its z, not from the polyline, and
            ' its z is also copied into TRF1_str_h(0). poldb_prfM still keeps vertex 0's x as it
            ' was in m_p.
            If i = 0 Then
                TRF1_prf_M_z(i) = m_p.Vertice(i).y
                TRF1_prf_M_x(i) = CalcolaXprfM(m_p.Vertice(i).y, 0)
                TRF1_str_h(i) = TRF1_prf_M_z(i)
            Else
                TRF1_prf_M_x(i) = m_p.Vertice(i).x
                TRF1_prf_M_z(i) = m_p.Vertice(i).y
            End If
        Next
    End Sub
    Private Function ControllaVertici() As Boolean
        ' x values must never decrease from one vertex to the next, and equal neighbours pass.
        ' With x = 0, 5, 5, 3 the check fails at i = 2 because 5 > 3. With fewer than two vertices
        ' the loop does not run and the result is True.
        For i = 0 To m_p.NumVertici - 2
            Dim x As G2dPunto = m_p.Vertice(i)
            If x.x > m_p.Vertice(i + 1).x Then
                Return False
            End If
        Next
        Return True
    End Function
#Region "Proprieta"
    Public Overrides Property Colore() As System.Drawing.Color
        Get
            Return Drawing.Color.Black
        End Get
        Set(ByVal value As System.Drawing.Color)
        End Set
    End Property
    Public Overrides Property Allineamento() As G2d.Allineamento
        Get
            Return G2d.Allineamento.Centrato
        End Get
        Set(ByVal value As G2d.Allineamento)
            'non faccio nulla
        End Set
    End Property
    Public Overrides ReadOnly Property Nome() As String
        Get
            Return String.Format("Profilo di monte")
        End Get
    End Property
    Default Public Overrides ReadOnly Property HaLimiti(ByVal fog As Boolean) As Boolean
        Get
            Return True
        End Get
    End Property
    Public Overrides Function StileUsa(ByVal ts As CadStile.TipologiaStile, ByVal ind As Integer) As Boolean
        Return False
    End Function
    Public Overrides Sub StileSostituisci(ByVal ts As CadStile.TipologiaStile, ByVal ind As Integer, ByVal ind_nuovo As Integer)
        'non faccio nulla
    End Sub
    Public Overrides Sub StileAssegna(ByVal ts As CadStile.TipologiaStile, ByVal ind As Integer)
        'non faccio nulla
    End Sub
    Public Overrides ReadOnly Property PcNum() As Integer
        Get
            ' Every vertex of the working copy counts as a control point, including vertex 0,
            ' whose x is recomputed on draw and on commit.
            Return m_p.NumVertici
        End Get
    End Property
    Public Overrides ReadOnly Property PcVal(ByVal i As Integer) As G2dPunto
        Get
            Return m_p.Vertice(i)
        End Get
    End Property
    Public Overrides Function PcImposta(ByVal i As Integer, ByVal pc As G2dPunto, ByVal pdef As Boolean) As Boolean
        ' The point goes through Arrotondato(2) before the order check, so the value that is
        ' checked is the value that is stored.
        m_p.Vertice(i) = pc.Arrotondato(2)
        Dim oki As Boolean = ControllaVertici()
        ' Without pdef, m_p keeps the edit even when it breaks the order, and only the return
        ' value reports the problem. With pdef, a valid edit is committed and an invalid one is
        ' dropped by reloading poldb_prfM.
        If pdef Then
            If oki Then
                ScriviVertici()
            Else
                LeggiVertici()
            End If
        End If
        Return oki
    End Function
    Public Overrides ReadOnly Property PmNum() As Integer
        Get
            ' A count of zero means the element offers no midpoints. The rotation and translation
            ' members below likewise report inactive and refuse changes.
            Return 0
        End Get
    End Property
    Public Overrides ReadOnly Property PmVal(ByVal i As Integer) As G2dPunto
        Get
            Return G2dPunto.Zero
        End Get
    End Property
    Public Overrides ReadOnly Property PtRot() As G2dPunto
        Get
            Return G2dPunto.Zero
        End Get
    End Property
    Public Overrides ReadOnly Property PtRotAttivo() As Boolean
        Get
            Return False
        End Get
    End Property
    Public Overrides Function PtRotImposta(ByVal p As G2dPunto, ByVal pdef As Boolean) As Boolean
        Return False
    End Function
    Public Overrides ReadOnly Property PtTra() As G2dPunto
        Get
            Return G2dPunto.Zero
        End Get
    End Property
    Public Overrides ReadOnly Property PtTraAttivo() As Boolean
        Get
            Return False
        End Get
    End Property
    Public Overrides Function PtTraImposta(ByVal p As G2dPunto, ByVal pdef As Boolean) As Boolean
        Return False
    End Function
    Public Overrides Function Limiti() As G2dRett
        ' Bounds come from the committed poldb_prfM, not from m_p, so they ignore an uncommitted
        ' edit.
        Return poldb_prfM.Limiti
    End Function
    Public Overrides Function Limiti(ByVal dis As WGdiDisegnatore, ByVal tr_rf As G2dTrasf, ByVal ist As CadInsStili) As G2dRett
        Dim lm As G2dRett = Limiti()
        ' The model-space rectangle is mapped by tr_rf into the reference frame the caller works
        ' in.
        lm.Trasforma(tr_rf)
        Return lm
    End Function
    Public Overrides ReadOnly Property InfoStringa() As String
        Get
            Dim sb As System.Text.StringBuilder
            sb = New System.Text.StringBuilder
            sb.Append("|elemento=profilomonte|")
            Return sb.ToString
        End Get
    End Property
    Public Overrides Function InfoStringaPunto(ByRef pf As G2dPunto, ByVal dis As WGdiDisegnatore, ByVal tr_rf As G2dTrasf, ByVal ist As CadInsStili) As String
        Dim i1, i2 As Integer
        Dim dist As Double
        ' The pick point arrives in the reference frame, so it is mapped back with the inverse of
        ' tr_rf before it is compared with the polyline.
        Dim tr_rf_inv As G2dTrasf = New G2dTrasf
        tr_rf.Inversa(tr_rf_inv)
        Dim pr As G2dPunto = tr_rf_inv.Trasforma(pf)
        poldb_prfM.LatoVicino(pr, i1, i2, dist)
        ' The distance from LatoVicino is square-rooted before it is reported.
        dist = Math.Sqrt(dist)
        'INFO
        Dim sb As System.Text.StringBuilder
        sb = New System.Text.StringBuilder
        ' The result is pipe-delimited key=value pairs, e.g.
        ' |elemento=profilomonte|nver=5|ilat=2|iver=3|dist=0.5|.
        sb.AppendFormat("|elemento=profilomonte|nver={0}", poldb_prfM.NumVertici)
        sb.AppendFormat("|ilat={0}", i1)
        sb.AppendFormat("|iver={0}", i2)
        sb.AppendFormat("|dist={0}|", dist)
        Return sb.ToString
    End Function
    Public Overrides Function Distanza(ByVal p0 As G2dPunto, ByVal dis As WGdiDisegnatore, ByVal tr_rf As G2dTrasf, ByVal ist As CadInsStili) As Double
        'distanza minima del punto dall'elemento
        Dim mind As Double
        Dim tr_rf_inv As G2dTrasf = New G2dTrasf
        tr_rf.Inversa(tr_rf_inv)
        Dim pp0 As G2dPunto = tr_rf_inv.Trasforma(p0)
        mind = poldb_prfM.Distanza(pp0)
        ' The model-space distance is scaled back by transforming the vector (mind, 0) and taking
        ' its length. With a uniform scale of 10, a distance of 2 becomes 20.
        Return tr_rf.Trasforma(New G2dVettore(mind, 0)).Modulo
    End Function
    Protected Overrides Sub DisegnaElemento(ByVal dis As WGdiDisegnatore, ByVal tr_rf As G2dTrasf, ByVal tr_fd As G2dTrasf, ByVal ist As CadInsStili, ByVal opzd As Cad.OpzDisegno)
        Dim spessore As Single = 1
        Dim st As New CadStileTratto
        st.DimensioniStile = Cad.DimensioniStile.Grafica
        st.Tratto.Spessore = spessore
        With m_p
            ' Each draw overwrites vertex 0's x in m_p with CalcolaXprfM of its z, the same value
            ' ScriviVertici writes. The drawn start point therefore follows that calculation
            ' whatever x was dragged there.
            .Vertice(0) = New G2dPunto(CalcolaXprfM(m_p.Vertice(0).y, 0), m_p.Vertice(0).y)
            ' Colour index 7 of the global parameters is used here, while the valle profile
            ' element uses index 8.
            Cad.DisegnaPolilinea(dis, m_p, tr_rf, tr_fd, g_dp.ParGlo(0).ParColor(7), st, opzd)
            If m_dv Then
                Dim stx As New CadStileTesto
                stx.Testo.Altezza = opz_h_txt_prf_vert
                stx.Testo.NomeFont = "Arial"
                stx.UsaSfondo = True
                stx.UsaBordo = True
                stx.TrattoBordo.Spessore = 0.01
                stx.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Pieno
                stx.RiempimentoBordo.Colore = Drawing.Color.Black
                stx.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Pieno
                stx.RiempimentoSfondo.Colore = Drawing.Color.WhiteSmoke
                'disegna le misure
                Dim txt As String = ""
                ' Labels are 1-based: vertex 0 at (3, 2) reads 1(x=3;z=2) when m_dt is set, or
                ' just 1 otherwise.
                For i = 0 To m_p.NumVertici - 1
                    If m_dt Then
                        txt = String.Format("{2}(x={0};z={1})", m_p.Vertice(i).x, m_p.Vertice(i).y, i + 1)
                    Else
                        txt = String.Format("{0}", i + 1)
                    End If
                    Cad.DisegnaTesto(dis, m_p.Vertice(i), txt, 0, New G2d.Allineamento(G2d.AllinOriz.Centro, G2d.AllinVert.Basso), tr_rf, tr_fd, Drawing.Color.Blue, stx, opzd)
                Next
            End If
        End With
    End Sub
    Public Overrides Function Interseca(ByVal lin As IG2dLinea) As Boolean
        ' Every Interseca overload answers False or 0, so this element always reports no
        ' intersection.
        Return False
    End Function
    Public Overrides Function Interseca(ByVal lin As IG2dLinea, ByVal ip As G2dInsPunti) As Integer
        Return 0
    End Function
    Public Overrides Function Interseca(ByVal ele As CadElemento) As Boolean
        Return False
    End Function
    Public Overrides Function Interseca(ByVal ele As CadElemento, ByVal ip As G2dInsPunti) As Integer
        Return 0
    End Function
    Public Overrides Function Interseca(ByVal p0 As G2dPunto, ByVal p1 As G2dPunto, ByVal dis As WGdiDisegnatore, ByVal tr As G2dTrasf, ByVal ist As CadInsStili) As Boolean
        Return False
    End Function
    Public Overrides Function Interseca(ByVal p0 As G2dPunto, ByVal p1 As G2dPunto, ByVal ip As G2dInsPunti, ByVal dis As WGdiDisegnatore, ByVal tr As G2dTrasf, ByVal ist As CadInsStili) As Integer
        Return 0
    End Function
    Public Overrides Function Proietta(ByVal p As G2dPunto, ByRef ppr As G2dPunto) As Boolean
        Return False
    End Function
    ''' <summary>
    ''' The transform is ignored, so the profile changes shape only through PcImposta.
    ''' </summary>
    Public Overrides Sub Trasforma(ByVal tr As G2dTrasf)
        'niente
    End Sub
    Public Overrides Function Clone() As CadElemento
        ' The copy is rebuilt from poldb_prfM through the constructor, so an uncommitted edit in
        ' m_p is not carried over.
        Return New PrxProfiloMonte(m_dt, m_dv)
    End Function
#End Region
End Class
