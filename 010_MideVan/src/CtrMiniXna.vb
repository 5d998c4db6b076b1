Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Windows.Forms
Imports Microsoft.Xna.Framework.Graphics
Imports Vector3 = Microsoft.Xna.Framework.Vector3
Imports XColor = Microsoft.Xna.Framework.Color
Imports DisplayOrientation = Microsoft.Xna.Framework.DisplayOrientation

''' <summary>
''' Vista 3D di una scena di elementi XnaElemento, con camera prospettica, viste standard,
''' rotazione, traslazione e zoom col mouse, e salvataggio dell'immagine.
''' </summary>
''' <remarks>
''' La scena è proiettata e disegnata con GDI+: triangoli ombreggiati dalle luci (XnaLuci) e
''' ordinati per profondità, segmenti e testi. Le texture registrate sono conservate ma non
''' applicate alle facce, che sono disegnate col loro colore.
''' </remarks>
Partial Public Class CtrMiniXna
    Inherits UserControl

    ''' <summary>Azione del trascinamento col mouse.</summary>
    Public Enum ModoMouse
        ''' <summary>La camera ruota su sé stessa (guarda attorno).</summary>
        Naviga = 0
        ''' <summary>La camera trasla nel piano dello schermo.</summary>
        Trasla = 1
        ''' <summary>Il modello ruota attorno al perno, seguendo il mouse.</summary>
        RuotaModello = 2
        ''' <summary>La camera ruota attorno al perno.</summary>
        RuotaVista = 3
    End Enum

    ''' <summary>Perno delle rotazioni.</summary>
    Public Enum ModoPivotEventi
        ''' <summary>Centro della scena.</summary>
        CentroScena = 0
        ''' <summary>Punto della scena sotto il mouse alla pressione (il centro se nessuno).</summary>
        CasellaCliccata = 1
    End Enum

    ''' <summary>Azione della rotella del mouse.</summary>
    Public Enum ModoRotellaMouse
        Nessuna = 0
        Zoom = 1
    End Enum

    Public Event XnaCameraChanged As EventHandler
    Public Event XnaDeviceCreated As EventHandler

    Private ReadOnly m_scena As New List(Of XnaElemento)
    Private ReadOnly m_texture As New Dictionary(Of String, String)(StringComparer.InvariantCultureIgnoreCase)
    Private ReadOnly m_modelli As New Dictionary(Of String, XnaModFileObj)(StringComparer.InvariantCultureIgnoreCase)
    Private ReadOnly m_luci As New XnaLuci
    Private ReadOnly m_opzioni As New XnaOpzioniDisegno

    ' limiti della scena
    Private m_min As Vector3 = -Vector3.One
    Private m_max As Vector3 = Vector3.One

    ' camera: posizione, direzione di vista e alto (versori), angolo di vista verticale
    Private m_pos As New Vector3(0.0F, -10.0F, 0.0F)
    Private m_dir As Vector3 = Vector3.UnitY
    Private m_su As Vector3 = Vector3.UnitZ
    Private ReadOnly m_fov As Single = Microsoft.Xna.Framework.MathHelper.PiOver4
    Private m_perno As Vector3 = Vector3.Zero

    ' trascinamento
    Private m_trascina As Boolean
    Private m_mouse0 As Point
    Private m_pos0, m_dir0, m_su0 As Vector3

    ' animazione
    Private ReadOnly m_orologio As Stopwatch = Stopwatch.StartNew()
    Private m_tPrec As Double
    Private ReadOnly m_timer As New Timer With {.Interval = 40}

    ' impostazioni del dispositivo di disegno
    Private m_bbf As SurfaceFormat = SurfaceFormat.Color
    Private m_dsf As DepthFormat = DepthFormat.Depth24
    Private m_pin As PresentInterval = PresentInterval.Default
    Private m_msc As Integer = 0
    Private m_dor As DisplayOrientation = DisplayOrientation.Default
    Private m_rtu As RenderTargetUsage = RenderTargetUsage.DiscardContents

    Public Sub New()
        Me.DoubleBuffered = True
        Me.ResizeRedraw = True
        AddHandler m_timer.Tick, Sub(s, e)
                                     FotogrammaCamera()
                                     Me.Invalidate()
                                 End Sub
    End Sub

    ''' <summary>Aggiorna la camera animata, a ogni fotogramma.</summary>
    Partial Private Sub FotogrammaCamera()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If (disposing) Then m_timer.Dispose()
        MyBase.Dispose(disposing)
    End Sub

#Region "Proprietà"

    Public ReadOnly Property XnaLuci As MideVan.XnaLuci
        Get
            Return m_luci
        End Get
    End Property

    Public ReadOnly Property XnaOpzioniDisegno As MideVan.XnaOpzioniDisegno
        Get
            Return m_opzioni
        End Get
    End Property

    Public Property XnaModoMouse As ModoMouse = ModoMouse.RuotaVista
    Public Property XnaModoPivotEventi As ModoPivotEventi = ModoPivotEventi.CentroScena
    Public Property XnaModoRotellaMouse As ModoRotellaMouse = ModoRotellaMouse.Zoom
    ''' <summary>Velocità della camera coi tasti freccia (unità della scena al secondo).</summary>
    Public Property XnaVtrTastiera As Single = 100.0F
    ''' <summary>Ricalcola i limiti della scena a ogni aggiunta di elementi.</summary>
    Public Property XnaCalcolaDimensioniAuto As Boolean = True
    ''' <summary>Riordina gli elementi della scena a ogni aggiunta.</summary>
    Public Property XnaRiordinaElementiAuto As Boolean = True

    Friend ReadOnly Property ScenaMin As Vector3
        Get
            Return m_min
        End Get
    End Property

    Friend ReadOnly Property ScenaMax As Vector3
        Get
            Return m_max
        End Get
    End Property

#End Region

#Region "Scena"

    Public Sub XnaScenaSvuota()
        m_scena.Clear()
        ScenaCambiata()
    End Sub

    Public Sub XnaScenaAggiungi(ByVal elementi As IEnumerable(Of XnaElemento))
        m_scena.AddRange(elementi)
        ScenaCambiata()
    End Sub

    Public Sub XnaScenaElimina(ByVal filtro As Predicate(Of XnaElemento))
        m_scena.RemoveAll(filtro)
        ScenaCambiata()
    End Sub

    ''' <summary>Mette gli elementi trasparenti dopo gli opachi, conservando l'ordine.</summary>
    Public Sub XnaScenaOrdinaElementi()
        Dim opachi As List(Of XnaElemento) = m_scena.FindAll(Function(e) Not e.Trasparente)
        Dim trasp As List(Of XnaElemento) = m_scena.FindAll(Function(e) e.Trasparente)
        m_scena.Clear()
        m_scena.AddRange(opachi)
        m_scena.AddRange(trasp)
        Invalidate()
    End Sub

    ''' <summary>Calcola i limiti della scena dalle primitive dei suoi elementi.</summary>
    Public Sub XnaScenaCalcolaDimensioni()
        Dim lista As XnaPrimitive = Primitive(Tempo(), 0.0R)
        Dim pmin, pmax As Vector3
        If (lista.Limiti(pmin, pmax)) Then
            m_min = pmin
            m_max = pmax
        Else
            m_min = -Vector3.One
            m_max = Vector3.One
        End If
        m_perno = 0.5F * (m_min + m_max)
    End Sub

    Private Sub ScenaCambiata()
        If (XnaRiordinaElementiAuto) Then XnaScenaOrdinaElementi()
        If (XnaCalcolaDimensioniAuto) Then XnaScenaCalcolaDimensioni()
        m_timer.Enabled = m_scena.Exists(Function(e) e.Animato)
        Invalidate()
    End Sub

    Private Function Tempo() As Double
        Return m_orologio.Elapsed.TotalSeconds
    End Function

    Private Function Primitive(ByVal t As Double, ByVal dt As Double) As XnaPrimitive
        Dim lista As New XnaPrimitive
        For Each el As XnaElemento In m_scena
            el.Primitive(Me, t, dt, lista)
        Next
        Return lista
    End Function

#End Region

#Region "Texture e modelli"

    Public Function XnaTexture2dEsiste(ByVal nome As String) As Boolean
        Return m_texture.ContainsKey(nome)
    End Function

    ''' <summary>Registra l'immagine del file come texture di nome nome.</summary>
    Public Sub XnaTexture2dAggiungi(ByVal nome As String, ByVal nomeFile As String)
        m_texture(nome) = nomeFile
    End Sub

    ''' <summary>File della texture di nome nome; per un nome che non e' una texture, il nome stesso.</summary>
    Friend Function XnaTexture2dFile(ByVal nome As String) As String
        Dim nf As String = Nothing
        Return If(nome IsNot Nothing AndAlso m_texture.TryGetValue(nome, nf), nf, nome)
    End Function

    Public Sub XnaTexture2dSvuota()
        m_texture.Clear()
    End Sub

    Public Function XnaModelloEsiste(ByVal nome As String) As Boolean
        Return m_modelli.ContainsKey(nome)
    End Function

    Public Sub XnaModelloAggiungi(ByVal nome As String, ByVal modello As XnaModFileObj)
        m_modelli(nome) = modello
        If (XnaCalcolaDimensioniAuto) Then XnaScenaCalcolaDimensioni()
        Invalidate()
    End Sub

    Friend Function Modello(ByVal nome As String) As XnaModFileObj
        Dim m As XnaModFileObj = Nothing
        If (nome IsNot Nothing) Then m_modelli.TryGetValue(nome, m)
        Return m
    End Function

#End Region

#Region "Camera"

    ''' <summary>Inquadra tutta la scena mantenendo la direzione di vista.</summary>
    Public Sub XnaVistaOttimizza()
        Ottimizza(m_dir, m_su)
    End Sub

    ''' <summary>Inquadra tutta la scena dalla vista standard v.</summary>
    Public Sub XnaVistaOttimizza(ByVal v As XnaBase.VistaStandard)
        Dim d, u As Vector3
        XnaBase.DirezioneVista(v, d, u)
        Ottimizza(d, u)
    End Sub

    ''' <summary>
    ''' Camera che guarda lungo d il centro della sfera che contiene la scena, alla distanza a cui
    ''' la sfera sta tutta nell'angolo di vista più stretto (verticale od orizzontale).
    ''' </summary>
    Private Sub Ottimizza(ByVal d As Vector3, ByVal u As Vector3)
        d.Normalize()
        Dim c As Vector3 = 0.5F * (m_min + m_max)
        Dim r As Double = Math.Max(0.5 * (m_max - m_min).Length(), 0.000001)
        Dim mezzoV As Double = 0.5 * m_fov
        Dim mezzoO As Double = Math.Atan(Math.Tan(mezzoV) * Aspetto())
        Dim dist As Double = 1.05 * r / Math.Sin(Math.Min(mezzoV, mezzoO))
        m_dir = d
        m_su = Ortogonale(u, d)
        m_pos = c - d * CSng(dist)
        m_perno = c
        CameraCambiata()
    End Sub

    ''' <summary>Il versore di u ortogonale a d (un asse qualsiasi se u è parallelo a d).</summary>
    Private Shared Function Ortogonale(ByVal u As Vector3, ByVal d As Vector3) As Vector3
        Dim w As Vector3 = u - d * Vector3.Dot(u, d)
        If (w.Length() < 0.000001F) Then
            w = If(Math.Abs(d.Z) < 0.9F, Vector3.UnitZ, Vector3.UnitY)
            w = w - d * Vector3.Dot(w, d)
        End If
        w.Normalize()
        Return w
    End Function

    Private Function Aspetto() As Double
        Dim cs As Size = Me.ClientSize
        If (cs.Width < 1 OrElse cs.Height < 1) Then Return 1.0R
        Return cs.Width / cs.Height
    End Function

    Private Sub CameraCambiata()
        Invalidate()
        RaiseEvent XnaCameraChanged(Me, EventArgs.Empty)
    End Sub

    ''' <summary>Versori destra, alto e avanti della camera.</summary>
    Private Sub AssiCamera(ByRef dx As Vector3, ByRef su As Vector3, ByRef av As Vector3)
        av = m_dir
        dx = Vector3.Normalize(Vector3.Cross(av, m_su))
        su = Vector3.Cross(dx, av)
    End Sub

    ''' <summary>
    ''' Punto dello schermo (pixel, dimensioni w x h) del punto p della scena; False se p è dietro
    ''' la camera.
    ''' </summary>
    Friend Function Proietta(ByVal p As Vector3, ByVal w As Integer, ByVal h As Integer, ByRef ps As PointF, ByRef prof As Single) As Boolean
        Dim dx, su, av As Vector3
        AssiCamera(dx, su, av)
        Dim v As Vector3 = p - m_pos
        prof = Vector3.Dot(v, av)
        If (prof <= 0.000001F) Then Return False
        Dim s As Double = 0.5 * h / Math.Tan(0.5 * m_fov)
        ps = New PointF(CSng(0.5 * w + s * Vector3.Dot(v, dx) / prof), CSng(0.5 * h - s * Vector3.Dot(v, su) / prof))
        Return True
    End Function

    ''' <summary>Origine e versore del raggio di vista che passa per il pixel (ex, ey).</summary>
    Friend Sub Raggio(ByVal ex As Integer, ByVal ey As Integer, ByRef o As Vector3, ByRef d As Vector3)
        Dim dx, su, av As Vector3
        AssiCamera(dx, su, av)
        Dim w As Integer = Math.Max(1, Me.ClientSize.Width)
        Dim h As Integer = Math.Max(1, Me.ClientSize.Height)
        Dim s As Single = CSng(0.5 * h / Math.Tan(0.5 * m_fov))
        o = m_pos
        d = Vector3.Normalize(av * s + dx * (ex - 0.5F * w) + su * (0.5F * h - ey))
    End Sub

    ''' <summary>
    ''' Il punto p più vicino alla camera, sotto il pixel (ex, ey), delle facce degli elementi che
    ''' passano filtro (tutti se Nothing), o dei loro segmenti entro toll pixel; info è l'IdRif
    ''' dell'elemento trovato. False se nessuno.
    ''' </summary>
    Friend Function Ricerca(ByVal ex As Integer, ByVal ey As Integer, ByVal toll As Single, ByVal filtro As Predicate(Of XnaElemento), ByRef p As Vector3, ByRef info As String) As Boolean
        Dim o, d As Vector3
        Raggio(ex, ey, o, d)
        Dim w As Integer = Math.Max(1, Me.ClientSize.Width)
        Dim h As Integer = Math.Max(1, Me.ClientSize.Height)
        Dim t As Double = Tempo()
        Dim migliore As Single = Single.MaxValue
        For Each el As XnaElemento In m_scena
            If (filtro IsNot Nothing AndAlso Not filtro(el)) Then Continue For
            Dim lista As New XnaPrimitive
            el.Primitive(Me, t, 0.0R, lista)
            For Each tr As XnaPrimitive.Triangolo In lista.Triangoli
                ' intersezione raggio-triangolo (Moller-Trumbore)
                Dim e1 As Vector3 = tr.B - tr.A, e2 As Vector3 = tr.C - tr.A
                Dim pv As Vector3 = Vector3.Cross(d, e2)
                Dim det As Single = Vector3.Dot(e1, pv)
                If (Math.Abs(det) < 0.000000000001F) Then Continue For
                Dim tv As Vector3 = o - tr.A
                Dim u As Single = Vector3.Dot(tv, pv) / det
                If (u < 0.0F OrElse u > 1.0F) Then Continue For
                Dim qv As Vector3 = Vector3.Cross(tv, e1)
                Dim v As Single = Vector3.Dot(d, qv) / det
                If (v < 0.0F OrElse u + v > 1.0F) Then Continue For
                Dim dist As Single = Vector3.Dot(e2, qv) / det
                If (dist > 0.0F AndAlso dist < migliore) Then
                    migliore = dist : p = o + d * dist : info = el.IdRif
                End If
            Next
            For Each sg As XnaPrimitive.Segmento In lista.Segmenti
                Dim pa, pb As PointF, za, zb As Single
                If (Not (Proietta(sg.A, w, h, pa, za) AndAlso Proietta(sg.B, w, h, pb, zb))) Then Continue For
                Dim lx As Single = pb.X - pa.X, ly As Single = pb.Y - pa.Y
                Dim l2 As Single = lx * lx + ly * ly
                Dim u As Single = If(l2 > 0.0F, Math.Max(0.0F, Math.Min(1.0F, ((ex - pa.X) * lx + (ey - pa.Y) * ly) / l2)), 0.0F)
                Dim qx As Single = pa.X + u * lx - ex, qy As Single = pa.Y + u * ly - ey
                If (qx * qx + qy * qy > toll * toll) Then Continue For
                Dim q As Vector3 = sg.A + (sg.B - sg.A) * u
                Dim dist As Single = Vector3.Distance(q, o)
                If (dist < migliore) Then
                    migliore = dist : p = q : info = el.IdRif
                End If
            Next
        Next
        Return migliore < Single.MaxValue
    End Function

    ''' <summary>Il vettore v ruotato di ang radianti attorno all'asse (versore) a.</summary>
    Private Shared Function Ruota(ByVal v As Vector3, ByVal a As Vector3, ByVal ang As Double) As Vector3
        Dim c As Single = CSng(Math.Cos(ang))
        Dim s As Single = CSng(Math.Sin(ang))
        Return v * c + Vector3.Cross(a, v) * s + a * (Vector3.Dot(a, v) * (1.0F - c))
    End Function

#End Region

#Region "Mouse e tastiera"

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        If (e.Button = MouseButtons.Left OrElse e.Button = MouseButtons.Middle) Then
            m_trascina = True
            m_mouse0 = e.Location
            m_pos0 = m_pos : m_dir0 = m_dir : m_su0 = m_su
            If (XnaModoPivotEventi = ModoPivotEventi.CasellaCliccata) Then
                Dim p As Vector3, info As String = Nothing
                m_perno = If(Ricerca(e.X, e.Y, 0.0F, Nothing, p, info), p, 0.5F * (m_min + m_max))
            End If
        End If
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        m_trascina = False
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        If (Not m_trascina) Then Return
        Dim ddx As Integer = e.X - m_mouse0.X
        Dim ddy As Integer = e.Y - m_mouse0.Y
        If (ddx = 0 AndAlso ddy = 0) Then Return
        m_pos = m_pos0 : m_dir = m_dir0 : m_su = m_su0
        Dim dx, su, av As Vector3
        AssiCamera(dx, su, av)
        Dim h As Integer = Math.Max(1, Me.ClientSize.Height)
        ' radianti per pixel: mezzo giro per un'altezza della vista
        Dim k As Double = Math.PI / h
        Select Case XnaModoMouse
            Case ModoMouse.Trasla
                ' il punto sotto il mouse (alla distanza del perno) segue il mouse
                Dim dp As Single = Math.Max(Vector3.Dot(m_perno - m_pos0, av), 0.000001F)
                Dim upx As Single = CSng(2.0 * dp * Math.Tan(0.5 * m_fov) / h)
                m_pos = m_pos0 - dx * (ddx * upx) + su * (ddy * upx)
            Case ModoMouse.Naviga
                m_dir = Ruota(m_dir0, Vector3.UnitZ, -ddx * k)
                m_su = Ruota(m_su0, Vector3.UnitZ, -ddx * k)
                Dim dx1 As Vector3 = Ruota(dx, Vector3.UnitZ, -ddx * k)
                m_dir = Ruota(m_dir, dx1, -ddy * k)
                m_su = Ruota(m_su, dx1, -ddy * k)
            Case Else
                ' rotazione attorno al perno: orizzontale attorno a z, verticale attorno alla destra
                Dim sgn As Double = If(XnaModoMouse = ModoMouse.RuotaModello, 1.0, -1.0)
                Dim az As Double = -sgn * ddx * k
                Dim el As Double = -sgn * ddy * k
                Dim rp As Vector3 = Ruota(m_pos0 - m_perno, Vector3.UnitZ, az)
                m_dir = Ruota(m_dir0, Vector3.UnitZ, az)
                m_su = Ruota(m_su0, Vector3.UnitZ, az)
                Dim dx1 As Vector3 = Ruota(dx, Vector3.UnitZ, az)
                rp = Ruota(rp, dx1, el)
                m_dir = Ruota(m_dir, dx1, el)
                m_su = Ruota(m_su, dx1, el)
                m_pos = m_perno + rp
        End Select
        m_dir.Normalize()
        m_su = Ortogonale(m_su, m_dir)
        CameraCambiata()
    End Sub

    Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
        MyBase.OnMouseWheel(e)
        If (XnaModoRotellaMouse <> ModoRotellaMouse.Zoom OrElse e.Delta = 0) Then Return
        ' ogni scatto avvicina (o allontana) la camera al perno del 10 %
        Dim f As Single = CSng(Math.Pow(0.9, e.Delta / 120.0))
        m_pos = m_perno + (m_pos - m_perno) * f
        CameraCambiata()
    End Sub

    Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
        Select Case keyData And Keys.KeyCode
            Case Keys.Up, Keys.Down, Keys.Left, Keys.Right
                Return True
        End Select
        Return MyBase.IsInputKey(keyData)
    End Function

    ''' <summary>Frecce: avanti, indietro, destra, sinistra per un passo di XnaVtrTastiera / 25.</summary>
    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        MyBase.OnKeyDown(e)
        Dim dx, su, av As Vector3
        AssiCamera(dx, su, av)
        Dim passo As Single = XnaVtrTastiera / 25.0F
        Dim sp As Vector3
        Select Case e.KeyCode
            Case Keys.Up : sp = av * passo
            Case Keys.Down : sp = -av * passo
            Case Keys.Right : sp = dx * passo
            Case Keys.Left : sp = -dx * passo
            Case Else : Return
        End Select
        m_pos = m_pos + sp
        m_perno = m_perno + sp
        CameraCambiata()
    End Sub

#End Region

#Region "Disegno"

    Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
        MyBase.OnHandleCreated(e)
        RaiseEvent XnaDeviceCreated(Me, EventArgs.Empty)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim t As Double = Tempo()
        Disegna(e.Graphics, Me.ClientSize.Width, Me.ClientSize.Height, t, t - m_tPrec)
        m_tPrec = t
    End Sub

    ''' <summary>Salva nel file (JPEG) l'immagine della vista.</summary>
    Public Sub XnaSalvaScreenshotJpg(ByVal nomeFile As String)
        Dim w As Integer = Math.Max(1, Me.ClientSize.Width)
        Dim h As Integer = Math.Max(1, Me.ClientSize.Height)
        Using bmp As New Bitmap(w, h)
            Using g As Graphics = Graphics.FromImage(bmp)
                Disegna(g, w, h, Tempo(), 0.0R)
            End Using
            bmp.Save(nomeFile, ImageFormat.Jpeg)
        End Using
    End Sub

    Private Structure Figura
        Public Prof As Single
        Public Punti() As PointF
        Public Colore As Color
    End Structure

    Private Sub Disegna(ByVal g As Graphics, ByVal w As Integer, ByVal h As Integer, ByVal t As Double, ByVal dt As Double)
        g.Clear(Me.BackColor)
        If (w < 1 OrElse h < 1) Then Return
        Dim lista As XnaPrimitive = Primitive(t, dt)
        Dim dx, su, av As Vector3
        AssiCamera(dx, su, av)
        Dim figure As New List(Of Figura)
        Dim pa, pb, pc As PointF
        Dim za, zb, zc As Single

        For Each tr As XnaPrimitive.Triangolo In lista.Triangoli
            If (Proietta(tr.A, w, h, pa, za) AndAlso Proietta(tr.B, w, h, pb, zb) AndAlso Proietta(tr.C, w, h, pc, zc)) Then
                Dim n As Vector3 = Vector3.Cross(tr.B - tr.A, tr.C - tr.A)
                If (n.LengthSquared() > 0.0F) Then n.Normalize()
                ' normale rivolta verso la camera
                If (Vector3.Dot(n, m_pos - tr.A) < 0.0F) Then n = -n
                Dim prof As Single = (za + zb + zc) / 3.0F
                figure.Add(New Figura With {.Prof = prof, .Punti = {pa, pb, pc}, .Colore = Nebbia(Illumina(tr.Colore, n, dx, su, av, t), prof)})
            End If
        Next
        For Each sg As XnaPrimitive.Segmento In lista.Segmenti
            If (Proietta(sg.A, w, h, pa, za) AndAlso Proietta(sg.B, w, h, pb, zb)) Then
                Dim prof As Single = 0.5F * (za + zb)
                figure.Add(New Figura With {.Prof = prof, .Punti = {pa, pb}, .Colore = Nebbia(GdiColore(sg.Colore, Vector3.One), prof)})
            End If
        Next

        ' dal più lontano al più vicino
        figure.Sort(Function(f1, f2) f2.Prof.CompareTo(f1.Prof))
        For Each f As Figura In figure
            If (f.Punti.Length = 3) Then
                Using br As New SolidBrush(f.Colore)
                    g.FillPolygon(br, f.Punti)
                End Using
            Else
                Using pn As New Pen(f.Colore)
                    g.DrawLine(pn, f.Punti(0), f.Punti(1))
                End Using
            End If
        Next

        For Each tx As XnaPrimitive.Testo In lista.Testi
            If (Proietta(tx.Punto, w, h, pa, za)) Then
                If (Proietta(tx.Vertice, w, h, pb, zb) AndAlso (pa <> pb)) Then
                    Using pn As New Pen(GdiColore(tx.Colore, Vector3.One))
                        g.DrawLine(pn, pa, pb)
                    End Using
                End If
                Using ft As New Font(Me.Font.FontFamily, Math.Max(1.0F, Me.Font.Size * tx.Scala * CSng(m_opzioni.ScalaTesti)))
                    Dim sz As SizeF = g.MeasureString(tx.Testo, ft)
                    Dim x0 As Single = pa.X - 0.5F * sz.Width
                    If (tx.Allineamento.Oriz = G2d.AllinOriz.Sinistra) Then x0 = pa.X
                    If (tx.Allineamento.Oriz = G2d.AllinOriz.Destra) Then x0 = pa.X - sz.Width
                    Dim y0 As Single = pa.Y - sz.Height
                    If (tx.Allineamento.Vert = G2d.AllinVert.Sopra) Then y0 = pa.Y
                    If (tx.Allineamento.Vert = G2d.AllinVert.Centro) Then y0 = pa.Y - 0.5F * sz.Height
                    Dim rc As New RectangleF(x0, y0, sz.Width, sz.Height)
                    Using bs As New SolidBrush(GdiColore(tx.Sfondo, Vector3.One))
                        g.FillRectangle(bs, rc)
                    End Using
                    Using bt As New SolidBrush(GdiColore(tx.Colore, Vector3.One))
                        g.DrawString(tx.Testo, ft, bt, rc.Location)
                    End Using
                End Using
            End If
        Next

        For Each im As XnaPrimitive.Immagine2D In lista.Immagini
            DisegnaImmagine2D(g, w, h, im)
        Next
    End Sub

    ''' <summary>Immagine fissa sullo schermo; un file che non e' un'immagine leggibile non disegna nulla.</summary>
    Private Shared Sub DisegnaImmagine2D(ByVal g As Graphics, ByVal w As Integer, ByVal h As Integer, ByVal im As XnaPrimitive.Immagine2D)
        Dim bm As Image
        Try
            bm = Image.FromFile(im.NomeFile)
        Catch ex As Exception
            Return
        End Try
        Using bm
            Dim iw As Integer = If(im.Larghezza > 0, im.Larghezza, bm.Width)
            Dim ih As Integer = If(im.Altezza > 0, im.Altezza, bm.Height)
            Dim x As Integer = im.Dx + If(im.AllSchermo.Oriz = G2d.AllinOriz.Sinistra, 0, If(im.AllSchermo.Oriz = G2d.AllinOriz.Destra, w, w \ 2))
            Dim y As Integer = im.Dy + If(im.AllSchermo.Vert = G2d.AllinVert.Sopra, 0, If(im.AllSchermo.Vert = G2d.AllinVert.Sotto, h, h \ 2))
            If (im.AllImmagine.Oriz = G2d.AllinOriz.Sinistra) Then x -= iw
            If (im.AllImmagine.Oriz = G2d.AllinOriz.Centro) Then x -= iw \ 2
            If (im.AllImmagine.Vert = G2d.AllinVert.Sopra) Then y -= ih
            If (im.AllImmagine.Vert = G2d.AllinVert.Centro) Then y -= ih \ 2
            g.DrawImage(bm, x, y, iw, ih)
        End Using
    End Sub

    ''' <summary>
    ''' Colore della faccia di normale n (rivolta alla camera): luce ambiente più le luci
    ''' direzionali attive, ciascuna secondo l'asse della camera che segue.
    ''' </summary>
    Private Function Illumina(ByVal c As XColor, ByVal n As Vector3, ByVal dx As Vector3, ByVal su As Vector3, ByVal av As Vector3, ByVal t As Double) As Color
        Dim luce As Vector3
        If (Not m_luci.AttivaLuci OrElse m_luci.UsaLuciPredefinite) Then
            luce = New Vector3(0.45F + 0.55F * Math.Abs(Vector3.Dot(n, av)))
        Else
            luce = m_luci.LuceAmbiente.ToVector3()
            For Each ld As XnaLuceDirezionale In {m_luci.LuceDirezionale0, m_luci.LuceDirezionale1, m_luci.LuceDirezionale2}
                If (Not ld.Attiva OrElse ld.Diffusa Is Nothing) Then Continue For
                Dim asse As Vector3
                Select Case ld.SeguiCamera
                    Case XnaBase.AsseCamera.X, XnaBase.AsseCamera.BidirezioneX : asse = dx
                    Case XnaBase.AsseCamera.Y, XnaBase.AsseCamera.BidirezioneY : asse = su
                    Case Else : asse = -av
                End Select
                Dim f As Single = Vector3.Dot(n, asse)
                Select Case ld.SeguiCamera
                    Case XnaBase.AsseCamera.BidirezioneX, XnaBase.AsseCamera.BidirezioneY, XnaBase.AsseCamera.BidirezioneZ
                        f = Math.Abs(f)
                    Case Else
                        f = Math.Max(0.0F, f)
                End Select
                luce = luce + ld.Diffusa.Valore(t).ToVector3() * f
            Next
        End If
        Return GdiColore(c, luce)
    End Function

    ''' <summary>Il colore c moltiplicato canale per canale per luce (limitato a 0..1), alfa invariato.</summary>
    Private Shared Function GdiColore(ByVal c As XColor, ByVal luce As Vector3) As Color
        Dim v As Vector3 = Vector3.Min(c.ToVector3() * luce, Vector3.One)
        Return Color.FromArgb(c.A, CInt(v.X * 255.0F), CInt(v.Y * 255.0F), CInt(v.Z * 255.0F))
    End Function

    ''' <summary>
    ''' Con la nebbia attiva, il colore sfuma verso lo sfondo oltre DistanzaNebbia (in diametri
    ''' della scena) dal punto della scena più vicino alla camera, fino all'80 % un diametro più in là.
    ''' </summary>
    Private Function Nebbia(ByVal c As Color, ByVal prof As Single) As Color
        If (Not m_luci.AttivaNebbia) Then Return c
        Dim diam As Double = Math.Max((m_max - m_min).Length(), 0.000001)
        Dim inizio As Double = Vector3.Distance(m_pos, 0.5F * (m_min + m_max)) - 0.5 * diam + m_luci.DistanzaNebbia * diam
        Dim f As Double = Math.Max(0.0, Math.Min(1.0, (prof - inizio) / diam)) * 0.8
        Dim b As Color = Me.BackColor
        Return Color.FromArgb(c.A, CInt(c.R + (b.R - c.R) * f), CInt(c.G + (b.G - c.G) * f), CInt(c.B + (b.B - c.B) * f))
    End Function

#End Region

#Region "Dispositivo"

    ''' <summary>Schede grafiche disponibili: il disegno è fatto con GDI+.</summary>
    Public Function XnaDeviceListaAdapter() As String()
        Return New String() {"GDI+"}
    End Function

    Public Function XnaDeviceInfo() As String
        Return String.Format("GDI+ {0} x {1}, {2} elementi", Me.ClientSize.Width, Me.ClientSize.Height, m_scena.Count)
    End Function

    Public Sub XnaDeviceInfo(ByRef bbf As SurfaceFormat, ByRef dsf As DepthFormat, ByRef pin As PresentInterval, ByRef msc As Integer, ByRef dor As DisplayOrientation, ByRef rtu As RenderTargetUsage)
        bbf = m_bbf : dsf = m_dsf : pin = m_pin : msc = m_msc : dor = m_dor : rtu = m_rtu
    End Sub

    Public Function XnaDeviceInfoAdapter(ByVal indice As Integer) As String
        If (indice <> 0) Then Return String.Empty
        Return "GDI+"
    End Function

    ''' <summary>Imposta i valori non nulli e ricrea il dispositivo.</summary>
    Public Function XnaDeviceImposta(ByVal bbf As SurfaceFormat?, ByVal dsf As DepthFormat?, ByVal pin As PresentInterval?, ByVal msc As Integer?, ByVal dor As DisplayOrientation?, ByVal rtu As RenderTargetUsage?) As Boolean
        If (bbf.HasValue) Then m_bbf = bbf.Value
        If (dsf.HasValue) Then m_dsf = dsf.Value
        If (pin.HasValue) Then m_pin = pin.Value
        If (msc.HasValue) Then m_msc = msc.Value
        If (dor.HasValue) Then m_dor = dor.Value
        If (rtu.HasValue) Then m_rtu = rtu.Value
        RaiseEvent XnaDeviceCreated(Me, EventArgs.Empty)
        Return True
    End Function

    Public Function XnaDeviceImpostaAdapter(ByVal indice As Integer) As Boolean
        If (indice <> 0) Then Return False
        RaiseEvent XnaDeviceCreated(Me, EventArgs.Empty)
        Return True
    End Function

#End Region

End Class
