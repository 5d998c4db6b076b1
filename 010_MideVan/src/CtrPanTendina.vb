Imports System.ComponentModel

''' <summary>
''' Controllo pannello con disegnatura grafica gestita.
''' </summary>
''' <remarks>
''' Il pannello è un pannello espandibile a comprimibile, come i gruppi
''' della barra degli strumenti Outlook.
''' Sono presenti due tipi di sfondo.
''' </remarks>
Public Class CtrPanTendina
    Inherits Panel

    ''' <summary>
    ''' Tipi di disegno del pannello.
    ''' </summary>
    <Serializable()>
    Public Enum TipoDisegno
        ''' <summary>
        ''' Sfondo con gradazione di colore.
        ''' </summary>
        Gradiente
        ''' <summary>
        ''' Sfondo gestito dagli stili visivi.
        ''' </summary>
        StiliVisivi
    End Enum

    ''' <summary>
    ''' Zone disegnate del pannello.
    ''' </summary>
    Private Enum PanZona
        ''' <summary>
        ''' Nessuna zona riconosciuta.
        ''' </summary>
        Nessuna
        ''' <summary>
        ''' Barra del titolo.
        ''' </summary>
        BarraTitolo
        ''' <summary>
        ''' Bottone per aprire e chiudere il pannello.
        ''' </summary>
        TastoSuGiu
        ''' <summary>
        ''' Bottone per aumentare l'altezza del pannello.
        ''' </summary>
        TastoPiu
        ''' <summary>
        ''' Bottone per ridurre l'altezza del pannello.
        ''' </summary>
        TastoMeno
    End Enum

#Region " Codice generato da Progettazione Windows Form "
    ''' <summary>
    ''' Inizializzazione del controllo.
    ''' </summary>
    Public Sub New()
        ' This runs only when the control is hosted in the designer.
        If System.ComponentModel.LicenseManager.UsageMode = System.ComponentModel.LicenseUsageMode.Designtime Then
            FlightControl.LaunchStatusCheck(Me.GetType(), Me, True)
        End If

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Imposta valori predefiniti
        m_td = CtrPanTendina.TipoDisegno.Gradiente

        ' These defaults must match the Reset/ShouldSerialize methods and the DefaultValue
        ' attributes. If only one side changes, the designer compares against the wrong baseline
        ' when deciding what to persist.
        m_coltt = System.Drawing.Color.White
        m_colt0 = System.Drawing.Color.Blue
        m_colt1 = System.Drawing.Color.Blue
        m_cols0 = System.Drawing.SystemColors.Control
        m_cols1 = System.Drawing.SystemColors.Control

        m_tit = String.Empty
        m_tita = System.Drawing.ContentAlignment.MiddleLeft
        m_img = Nothing
        m_imga = System.Drawing.ContentAlignment.MiddleLeft
        m_ht = 20
        m_lt = 20
        m_ap = False
        m_ph = 50
        m_bta = True
        ' This stays zero until the first close. ApriPannello is reached only from the closed
        ' state, and closing always stores the current height here first, so this zero is never
        ' applied as a height.
        m_ape = 0
        ' Panels start open, which matches DefaultValue(True) on PanAperto.
        m_pe = True

        ' ResizeRedraw repaints the whole control on resize, which is needed because the bar
        ' gradient and the button positions are computed from the current width. UserPaint
        ' together with AllPaintingInWmPaint routes all drawing through OnPaint.
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
        UpdateStyles()
    End Sub
#End Region

    ''' <summary>
    ''' Tipo di sfondo utilizzato.
    ''' </summary>
    ''' <remarks>
    ''' La proprietà non influisce sullo sfondo dei controlli
    ''' contenuti.
    ''' </remarks>
    <Category("MideVan"), _
    Description("Tipo di sfondo utilizzato.")> _
    Public Property PanTipoDisegno() As TipoDisegno
        Get
            ' Restituisce valore proprietà.
            Return m_td
        End Get
        Set(ByVal Value As TipoDisegno)
            ' Imposta valore proprietà.
            m_td = Value
            ' Ridisegna controllo.
            Invalidate()
        End Set
    End Property
    ''' <summary>
    ''' The designer pairs the Reset and ShouldSerialize methods with PanTipoDisegno by their names.
    ''' </summary>
    Friend Sub ResetPanTipoDisegno()
        PanTipoDisegno = CtrPanTendina.TipoDisegno.Gradiente
    End Sub
    Friend Function ShouldSerializePanTipoDisegno() As Boolean
        Return (PanTipoDisegno <> CtrPanTendina.TipoDisegno.Gradiente)
    End Function
    ''' <summary>
    ''' Tipo di sfondo utilizzato.
    ''' </summary>
    Private m_td As CtrPanTendina.TipoDisegno

    ''' <summary>
    ''' Titolo del pannello.
    ''' </summary>
    ''' <remarks>
    ''' Se non stringa vuota, viene aperta una striscia sopra l'area di
    ''' disegno dei controlli contenuti. La striscia è disegnata secondo
    ''' le proprietà che seguono, e il titolo è disegnato nel colore del
    ''' testo. E' disegnata anche una freccia per aprire e chiudere il
    ''' pannello.
    ''' </remarks>
    <Category("MideVan"), _
    Description("Titolo del pannello."), _
    DefaultValue("")> _
    Public Property PanTitolo() As String
        Get
            ' Restituisce valore proprietà.
            Return m_tit
        End Get
        Set(ByVal Value As String)
            ' VB string equality treats Nothing and "" as equal, so switching between them is
            ' ignored. The title changes the title height and therefore DisplayRectangle, which is
            ' why PerformLayout runs before Invalidate.
            If m_tit = Value Then Exit Property
            ' Imposta valore proprietà.
            m_tit = Value
            ' Aggiorna layout.
            PerformLayout()
            ' Ridisegna controllo.
            Invalidate()
        End Set
    End Property
    ''' <summary>
    ''' Titolo del pannello.
    ''' </summary>
    Private m_tit As String

    ''' <summary>
    ''' Allineamento del titolo del pannello.
    ''' </summary>
    <Category("MideVan"), _
    Description("Allineamento del titolo del pannello.")> _
    Public Property PanAllineamentoTitolo() As System.Drawing.ContentAlignment
        Get
            ' Restituisce valore proprietà.
            Return m_tita
        End Get
        Set(ByVal Value As System.Drawing.ContentAlignment)
            If m_tita = Value Then Exit Property
            ' Imposta valore proprietà.
            m_tita = Value
            ' Ridisegna controllo.
            Invalidate()
        End Set
    End Property
    Friend Sub ResetPanAllineamentoTitolo()
        If m_tita = System.Drawing.ContentAlignment.MiddleLeft Then Exit Sub
        ' Imposta valore predefinito.
        PanAllineamentoTitolo = System.Drawing.ContentAlignment.MiddleLeft
    End Sub
    Friend Function ShouldSerializePanAllineamentoTitolo() As Boolean
        Return (m_tita <> System.Drawing.ContentAlignment.MiddleLeft)
    End Function
    ''' <summary>
    ''' Allineamento del titolo del pannello.
    ''' </summary>
    Private m_tita As System.Drawing.ContentAlignment

    ''' <summary>
    ''' Immagine nel titolo del pannello.
    ''' </summary>
    <Category("MideVan"), _
    Description("Immagine nel titolo del pannello.")> _
    Public Property PanImmagine() As System.Drawing.Image
        Get
            ' Restituisce valore proprietà.
            Return m_img
        End Get
        Set(ByVal Value As System.Drawing.Image)
            ' Imposta valore proprietà.
            m_img = Value
            ' Aggiorna layout.
            PerformLayout()
            ' Ridisegna controllo.
            Invalidate()
        End Set
    End Property
    Friend Sub ResetPanImmagine()
        ' Imposta valore predefinito.
        PanImmagine = Nothing
    End Sub
    Friend Function ShouldSerializePanImmagine() As Boolean
        Return (Not m_img Is Nothing)
    End Function
    ''' <summary>
    ''' Immagine nel titolo del pannello.
    ''' </summary>
    Private m_img As System.Drawing.Image

    ''' <summary>
    ''' Allineamento dell'immagine nel titolo del pannello.
    ''' </summary>
    <Category("MideVan"), _
    Description("Allineamento delll'immagine nel titolo del pannello.")> _
    Public Property PanAllineamentoImmagine() As System.Drawing.ContentAlignment
        Get
            ' Restituisce valore proprietà.
            Return m_imga
        End Get
        Set(ByVal Value As System.Drawing.ContentAlignment)
            If m_imga = Value Then Exit Property
            ' Imposta valore proprietà.
            m_imga = Value
            ' Ridisegna controllo.
            Invalidate()
        End Set
    End Property
    Friend Sub ResetPanAllineamentoImmagine()
        If m_imga = System.Drawing.ContentAlignment.MiddleLeft Then Exit Sub
        ' Imposta valore predefinito.
        PanAllineamentoImmagine = System.Drawing.ContentAlignment.MiddleLeft
    End Sub
    Friend Function ShouldSerializePanAllineamentoImmagine() As Boolean
        Return (m_imga <> System.Drawing.ContentAlignment.MiddleLeft)
    End Function
    ''' <summary>
    ''' Allineamento dell'immagine nella barra del titolo del pannello.
    ''' </summary>
    Private m_imga As System.Drawing.ContentAlignment

    ''' <summary>
    ''' Altezza del titolo del pannello.
    ''' </summary>
    ''' <remarks>
    ''' Se insufficiente a contenere il testo viene trascurata.
    ''' </remarks>
    <Category("MideVan"), _
    DefaultValue(20), _
    Description("Altezza del titolo del pannello. Se non è sufficiente " & _
                "a contenere il testo viene trascurata.")> _
    Public Property PanAltezzaTitolo() As Integer
        Get
            ' Restituisce valore proprietà.
            Return m_ht
        End Get
        Set(ByVal Value As Integer)
            ' The stored value is only a minimum. The drawn height is the largest of this value,
            ' the measured title text and the image height.
            If m_ht = Value Then Exit Property
            ' Imposta valore proprietà.
            m_ht = Value
            ' Aggiorna layout.
            PerformLayout()
            ' Ridisegna controllo.
            Invalidate()
        End Set
    End Property
    ''' <summary>
    ''' Altezza del titolo del pannello.
    ''' </summary>
    Private m_ht As Integer

    ''' <summary>
    ''' Larghezza dei tasti disegnati nel titolo del pannello.
    ''' </summary>
    <Category("MideVan"), _
    DefaultValue(20), _
    Description("Larghezza dei tasti disegnati, quando il pannello è aperto.")> _
    Public Property PanLarghezzaTasti() As Integer
        Get
            ' Restituisce valore proprietà.
            Return m_lt
        End Get
        Set(ByVal Value As Integer)
            ' Imposta valore proprietà.
            m_lt = Value
            ' Ridisegna controllo.
            Invalidate()
        End Set
    End Property
    ''' <summary>
    ''' Larghezza dei tasti disegnati nel titolo del pannello.
    ''' </summary>
    Private m_lt As Integer

    ''' <summary>
    ''' Stabilisce se attivare i tasti di aumento e di diminuzione
    ''' di altezza.
    ''' </summary>
    <Category("MideVan"), _
    DefaultValue(False), _
    Description("Stabilisce se attivare i tasti per l'aumento e la diminuzione " & _
                "di altezza.")> _
    Public Property PanAttivaPassoAltezza() As Boolean
        Get
            ' Restituisce valore proprietà.
            Return m_ap
        End Get
        Set(ByVal Value As Boolean)
            ' Imposta valore proprietà.
            m_ap = Value
            ' Ridisegna controllo.
            Invalidate()
        End Set
    End Property
    ''' <summary>
    ''' Stabilisce se attivare i tasti di aumento e di diminuzione di altezza.
    ''' </summary>
    Private m_ap As Boolean

    ''' <summary>
    ''' Altezza scambiata quando si aumenta o si diminuisce l'altezza del
    ''' pannello.
    ''' </summary>
    <Category("MideVan"), DefaultValue(50), _
    Description("Passo per aumento e diminuzione di altezza.")> _
    Public Property PanPassoAltezza() As Integer
        Get
            ' Restituisce valore proprietà.
            Return m_ph
        End Get
        Set(ByVal Value As Integer)
            ' Imposta valore proprietà.
            m_ph = Value
            ' Ridisegna controllo.
            Invalidate()
        End Set
    End Property
    ''' <summary>
    ''' Altezza scambiata quando si aumenta o si diminuisce l'altezza del
    ''' pannello.
    ''' </summary>
    Private m_ph As Integer

    ''' <summary>
    ''' Stabilisce se il titolo è attivo, e cioè se facendo clic su di esso
    ''' è come premere il tasto per aprire e chiudere il pannello.
    ''' </summary>
    <Category("MideVan"), _
    Description("Stabilisce se la barra del titolo è attiva, cioè se una " & _
                "pressione su di essa equivale ad una pressione del tasto " & _
                "apri/chiudi."), _
    DefaultValue(True)> _
    Public Property PanAttivaBarraTitolo() As Boolean
        Get
            ' Restituisce valore proprietà.
            Return m_bta
        End Get
        Set(ByVal Value As Boolean)
            ' Imposta valore proprietà.
            m_bta = Value
        End Set
    End Property
    ''' <summary>
    ''' Stabilisce se il titolo è attivo, e cioè se facendo clic su di esso
    ''' è come premere il tasto per aprire e chiudere il pannello.
    ''' </summary>
    Private m_bta As Boolean

    ''' <summary>
    ''' Colore testo del titolo.
    ''' </summary>
    <Category("MideVan"), _
    Description("Colore del testo del titolo.")> _
    Public Property PanColoreTestoTitolo() As System.Drawing.Color
        Get
            ' Restituisce valore proprietà.
            Return m_coltt
        End Get
        Set(ByVal Value As System.Drawing.Color)
            ' Imposta valore proprietà.
            m_coltt = Value
            ' Ridisegna controllo.
            Invalidate()
        End Set
    End Property
    Friend Sub ResetPanColoreTestoTitolo()
        ' Imposta valore predefinito.
        m_coltt = System.Drawing.Color.White
        ' Ridisegna controllo.
        Invalidate()
    End Sub
    ''' <summary>
    ''' The comparison uses ToArgb rather than Color equality, which also compares names. A colour
    ''' built from the same ARGB as White therefore counts as the default and is not serialized.
    ''' </summary>
    Friend Function ShouldSerializePanColoreTestoTitolo() As Boolean
        Return (m_coltt.ToArgb <> System.Drawing.Color.White.ToArgb)
    End Function
    ''' <summary>
    ''' Colore testo del titolo.
    ''' </summary>
    Private m_coltt As System.Drawing.Color

    ''' <summary>
    ''' Colore iniziale sfondo titolo.
    ''' </summary>
    <Category("MideVan"), _
    Description("Primo colore dello sfondo del titolo.")> _
    Public Property PanColoreSfondoTitolo0() As System.Drawing.Color
        Get
            ' Restituisce valore proprietà.
            Return m_colt0
        End Get
        Set(ByVal Value As System.Drawing.Color)
            ' Imposta valore proprietà.
            m_colt0 = Value
            ' Ridisegna controllo.
            Invalidate()
        End Set
    End Property
    Friend Sub ResetPanColoreSfondoTitolo0()
        ' Imposta valore predefinito.
        m_colt0 = System.Drawing.Color.Blue
        ' Ridisegna controllo.
        Invalidate()
    End Sub
    Friend Function ShouldSerializePanColoreSfondoTitolo0() As Boolean
        Return (m_colt0.ToArgb <> System.Drawing.Color.Blue.ToArgb)
    End Function
    ''' <summary>
    ''' Colore iniziale sfondo titolo.
    ''' </summary>
    Private m_colt0 As System.Drawing.Color

    ''' <summary>
    ''' Colore finale sfondo titolo.
    ''' </summary>
    <Category("MideVan"), _
    Description("Secondo colore dello sfondo del titolo.")> _
    Public Property PanColoreSfondoTitolo1() As System.Drawing.Color
        Get
            ' Restituisce valore proprietà.
            Return m_colt1
        End Get
        Set(ByVal Value As System.Drawing.Color)
            ' Imposta valore proprietà.
            m_colt1 = Value
            ' Ridisegna controllo.
            Invalidate()
        End Set
    End Property
    Friend Sub ResetPanColoreSfondoTitolo1()
        ' Imposta valore predefinito.
        m_colt1 = System.Drawing.Color.Blue
        ' Ridisegna controllo.
        Invalidate()
    End Sub
    Friend Function ShouldSerializePanColoreSfondoTitolo1() As Boolean
        Return (m_colt1.ToArgb <> System.Drawing.Color.Blue.ToArgb)
    End Function
    ''' <summary>
    ''' Colore finale sfondo titolo.
    ''' </summary>
    Private m_colt1 As System.Drawing.Color

    ''' <summary>
    ''' Colore superiore sfondo.
    ''' </summary>
    <Category("MideVan"), _
    Description("Primo colore dello sfondo.")> _
    Public Property PanColoreSfondo0() As System.Drawing.Color
        Get
            ' Restituisce valore proprietà.
            Return m_cols0
        End Get
        Set(ByVal Value As System.Drawing.Color)
            ' Imposta valore proprietà.
            m_cols0 = Value
            ' Ridisegna controllo.
            Invalidate()
        End Set
    End Property
    Friend Sub ResetPanColoreSfondo0()
        ' Imposta valore predefinito.
        m_cols0 = System.Drawing.SystemColors.Control
        ' Ridisegna controllo.
        Invalidate()
    End Sub
    Friend Function ShouldSerializePanColoreSfondo0() As Boolean
        Return (m_cols0.ToArgb <> System.Drawing.SystemColors.Control.ToArgb)
    End Function
    ''' <summary>
    ''' Colore superiore sfondo.
    ''' </summary>
    Private m_cols0 As System.Drawing.Color

    ''' <summary>
    ''' Colore inferiore sfondo.
    ''' </summary>
    <Category("MideVan"), _
    Description("Secondo colore dello sfondo.")> _
    Public Property PanColoreSfondo1() As System.Drawing.Color
        Get
            ' Restituisce valore proprietà.
            Return m_cols1
        End Get
        Set(ByVal Value As System.Drawing.Color)
            ' Imposta valore proprietà.
            m_cols1 = Value
            ' Ridisegna controllo.
            Invalidate()
        End Set
    End Property
    Friend Sub ResetPanColoreSfondo1()
        ' Imposta valore predefinito.
        m_cols1 = System.Drawing.SystemColors.Control
        ' Ridisegna controllo.
        Invalidate()
    End Sub
    Friend Function ShouldSerializePanColoreSfondo1() As Boolean
        Return (m_cols1.ToArgb <> System.Drawing.SystemColors.Control.ToArgb)
    End Function
    ''' <summary>
    ''' Colore inferiore sfondo.
    ''' </summary>
    Private m_cols1 As System.Drawing.Color

    ''' <summary>
    ''' Stabilisce se il pannello è aperto o chiuso.
    ''' </summary>
    <Category("MideVan"), _
    Description("Stabilisce se il pannello è aperto o chiuso."), _
    DefaultValue(True)> _
    Public Property PanAperto() As Boolean
        Get
            ' Restituisce valore proprietà.
            Return m_pe
        End Get
        Set(ByVal Value As Boolean)
            ' The setter goes through PanApri/PanChiudi so that assigning the current state does
            ' nothing. ApriChiudiPannello itself toggles unconditionally.
            If Value = True Then
                PanApri()
            Else
                PanChiudi()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Apre il pannello.
    ''' </summary>
    ''' <remarks>
    ''' Se il pannello è già aperto non fa nulla.
    ''' </remarks>
    Public Sub PanApri()
        ' Without this guard ApriChiudiPannello would toggle and close a panel that is already
        ' open.
        If PanAperto Then Exit Sub
        ApriChiudiPannello()
    End Sub
    ''' <summary>
    ''' Chiude il pannello.
    ''' </summary>
    ''' <remarks>
    ''' Se il pannello è già chiuso, non fa nulla.
    ''' </remarks>
    Public Sub PanChiudi()
        If Not PanAperto Then Exit Sub
        ApriChiudiPannello()
    End Sub
    ''' <summary>
    ''' Stabilisce se il panel è aperto.
    ''' </summary>
    Private m_pe As Boolean
    ''' <summary>
    ''' Altezza del pannello quando è aperto.
    ''' </summary>
    Private m_ape As Integer

    ''' <summary>
    ''' Aggiorna layout override.
    ''' </summary>
    ''' <remarks>
    ''' Inserisce controlli contenuti alla giusta posizione anche
    ''' se il pannello all'interno è espansibile. E' inutile far
    ''' lavorare manualmente svariate volte.
    ''' </remarks>
    Public Overrides ReadOnly Property LayoutEngine() As System.Windows.Forms.Layout.LayoutEngine
        Get
            ' Restituisce layout manager del pannello.
            Return CtrPanTendinaLayout.Predefinito
        End Get
    End Property

    ''' <summary>
    ''' Area di visualizzazione dei controlli contenuti.
    ''' </summary>
    ''' <remarks>
    ''' Riflette le modifiche all'altezza del pannello causate
    ''' dall'espansione e comprensione.
    ''' </remarks>
    Public Overrides ReadOnly Property DisplayRectangle() As System.Drawing.Rectangle
        Get
            ' Calcola altezza titolo.
            Dim at As Integer = AltezzaTitolo()

            ' Restituisce area di visualizzazione.
            Return RettangoloControlli(at)
        End Get
    End Property

    ''' Disegna aree.
    Protected Overrides Sub OnPaint( _
            ByVal pe As PaintEventArgs)
        ' Calcola altezza titolo.
        Dim at As Integer = AltezzaTitolo(pe.Graphics)

        ' Calcola rettangolo della barra del titolo.
        Dim rbt As Rectangle = RettangoloBarraTitolo(at)

        ' Disegna barra del titolo.
        DisegnaBarraTitolo(pe.Graphics, rbt)

        ' Calcola rettangolo tasto su giù.
        Dim rtg As Rectangle = rbt
        ' The rectangle is rewritten in place (ByRef), which is why each button starts from a
        ' fresh copy of rbt. With neither title nor image the arrow keeps the full bar width, or
        ' the bar minus the two step buttons. In the visual-styles drawing the glyph is resized to
        ' the theme part size, while clicks still use this full rectangle.
        RettangoloTastoSuGiu(rtg)

        ' Disegna tasto.
        DisegnaTastoSuGiu(pe.Graphics, rtg)

        ' Se pannello è aperto.
        If m_ap AndAlso m_pe Then
            ' Rettangolo tasto aumenta altezza.
            rtg = rbt
            RettangoloTastoPiu(rtg)

            ' Disegna tasto aumenta.
            DisegnaTastoPiu(pe.Graphics, rtg)

            ' Rettangolo tasto diminuisce altezza.
            rtg = rbt
            RettangoloTastoMeno(rtg)

            ' Disegna tasto diminuisce.
            DisegnaTastoMeno(pe.Graphics, rtg)
        End If

        ' Calcola rettangolo aree controlli.
        rbt = RettangoloControlli(at)

        ' Disegna background area controlli.
        DisegnaAreaControlli(pe.Graphics, rbt)
    End Sub

    ''' <summary>
    ''' Esegue determinate azioni in base alla zona premuta.
    ''' </summary>
    Protected Overrides Sub OnMouseClick( _
            ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Chiama classe base.
        MyBase.OnMouseClick(e)

        ' Cerca zona premuta.
        Select Case CercaZona(e.X, e.Y)
            ' CercaZona tests the buttons before the bar because every button rectangle lies
            ' inside the bar rectangle. Testing the bar first would turn every button click into a
            ' bar click.
            Case PanZona.TastoSuGiu
                ApriChiudiPannello()
            Case PanZona.TastoPiu
                ' This acts only when the panel is open, the step buttons are enabled and
                ' PanPassoAltezza is above zero. No upper height limit is applied here.
                AumentaAltezzaPannello()
            Case PanZona.TastoMeno
                ' Height never goes below the title height. Height 60, step 50, title 20 gives 10,
                ' which is not above 20, so Height becomes 20; from Height 100 it becomes 50.
                ' Height is the outer height, border included.
                RiduciAltezzaPannello()
            Case PanZona.BarraTitolo
                ' A title-bar click toggles only when PanAttivaBarraTitolo is True; button clicks
                ' always act.
                If m_bta Then ApriChiudiPannello()
        End Select
    End Sub

    ''' <summary>
    ''' Calcola altezza del titolo del pannello.
    ''' </summary>
    ''' <returns>Altezza barra titolo.</returns>
    Private Function AltezzaTitolo() As Integer
        ' This overload is used outside painting (layout, hit testing, closing), so each call
        ' creates and disposes a Graphics. DisplayRectangle calls it on every read.
        Dim A As Integer

        ' Crea contesto grafico.
        Dim gr As Graphics = CreateGraphics()

        ' Calcola altezza titolo.
        A = AltezzaTitolo(gr)

        ' Libera memoria.
        gr.Dispose()

        ' Restituisce altezza titolo.
        Return A
    End Function
    ''' <summary>
    ''' Calcola altezza del titolo del pannello.
    ''' </summary>
    ''' <returns>Altezza barra titolo.</returns>
    Private Function AltezzaTitolo( _
            ByVal gr As Graphics) As Integer
        ' Se titolo e immagine assenti.
        If String.IsNullOrEmpty(m_tit) AndAlso _
           m_img Is Nothing Then
            ' Restituisce altezza valore proprietà.
            Return m_ht
        End If

        ' Inizializza calcolo testo titolo.
        Dim alt As Integer = 0

        ' Se titolo presente.
        If Not String.IsNullOrEmpty(m_tit) Then
            ' NoWrap with a point origin measures the title as one unbroken line, so the height
            ' does not depend on the panel width. Convert.ToInt32 rounds to the nearest integer
            ' with ties to even: 14.7 gives 15 and 14.3 gives 14.
            Dim [dim] As SizeF

            ' Calcola altezza testo titolo.
            Dim fo As Font = Font

            ' Crea formato non a capo.
            Dim sf As StringFormat = New StringFormat( _
                StringFormatFlags.NoWrap)

            ' Calcola dimensione stringa titolo.
            [dim] = gr.MeasureString(m_tit, fo, New PointF(0, 0), sf)

            ' Libera formato stringa.
            sf.Dispose()

            ' Legge altezza stringa.
            alt = Convert.ToInt32([dim].Height)
        End If

        ' Example: PanAltezzaTitolo 20, text 15 and image 32 give a 32-pixel bar; text 15 alone
        ' keeps the bar at 20. With neither text nor image, the early return skips measuring and
        ' uses PanAltezzaTitolo unchanged.
        Dim ai As Integer = 0

        ' Se immagine presente.
        If Not m_img Is Nothing Then
            ' Legge altezza immagine.
            ai = m_img.Height
        End If

        ' Restituisce valore maggiore
        ' fra altezza valore proprietà, altezza testo e immagine.
        Return Math.Max(Math.Max(m_ht, alt), ai)
    End Function

    ''' <summary>
    ''' Calcola rettangolo barra del titolo.
    ''' </summary>
    ''' <param name="at">Altezza barra titolo.</param>
    ''' <returns>Rettangolo barra titolo.</returns>
    Private Function RettangoloBarraTitolo( _
            ByVal at As Integer) As Rectangle
        ' Legge rettangolo client.
        Dim rt As Rectangle = ClientRectangle

        ' Se altezza controllo maggiore di altezza titolo.
        If rt.Height > at Then
            ' Cambia altezza rettangolo titolo.
            rt.Height = at
        End If

        ' Restituisce rettangolo titolo.
        Return rt
    End Function

    ''' <summary>
    ''' Calcola rettangolo area stringa titolo.
    ''' </summary>
    ''' <param name="rtit">Rettangolo disegno barra titolo.</param>
    Private Sub RettangoloStringaTitolo( _
            ByRef rtit As Rectangle)
        ' Se titolo e immagine assenti.
        If String.IsNullOrEmpty(m_tit) AndAlso _
           m_img Is Nothing Then
            ' Resetta rettangolo titolo.
            rtit = Rectangle.Empty
            ' With neither title nor image there is no text area. Otherwise the width loses one
            ' button width (closed, or open without step buttons) or three (open with step
            ' buttons). Width 300 and button 20 gives 280 or 240.
            Exit Sub
        End If

        ' Calcola larghezza tasti.
        Dim lt As Integer = Math.Min(m_lt, rtit.Width \ 6)

        ' Se pannello chiuso
        If Not m_pe Then
            ' Cambia larghezza rettangolo titolo.
            rtit.Width -= lt
        Else
            ' Se attivati i tasti di aumento e diminuzione altezza.
            If m_ap Then
                ' Cambia larghezza rettangolo titolo.
                rtit.Width -= 3 * lt
            Else
                ' Cambia larghezza rettangolo titolo.
                rtit.Width -= lt
            End If
        End If
    End Sub

    ''' <summary>
    ''' Calcola rettangolo per il tasto apri/chiudi pannello.
    ''' </summary>
    ''' <param name="rtit">Rettangolo titolo.</param>
    Private Sub RettangoloTastoSuGiu( _
            ByRef rtit As Rectangle)
        ' Calcola larghezza tasti.
        Dim lt As Integer = Math.Min(m_lt, rtit.Width \ 6)

        ' Se pannello chiuso
        If Not m_pe Then
            ' Se titolo e immagine assenti.
            If String.IsNullOrEmpty(m_tit) AndAlso _
               m_img Is Nothing Then
                ' Esce.
                Exit Sub
            End If

            ' Disegna barra scorrimento a destra.
            rtit.X += rtit.Width - lt
            ' On a closed panel the arrow is the only button and sits at the right edge. With no
            ' title or image it keeps the full bar width.
            rtit.Width = lt
        Else
            ' Se titolo e immagine assenti.
            If String.IsNullOrEmpty(m_tit) AndAlso _
               m_img Is Nothing Then
                ' Se attivati i tasti di aumento e diminuzione altezza.
                If m_ap Then
                    ' Cambia larghezza e posizione tasto.
                    rtit.X += 2 * lt
                    ' Without title or image the order is reversed. Plus sits at 0, minus at one
                    ' button width, and the arrow fills the rest starting at two button widths.
                    rtit.Width -= 2 * lt
                    Exit Sub
                End If
            Else
                ' Cambia posizione e larghezza tasto.
                rtit.X += rtit.Width - lt
                ' Button width is Min(PanLarghezzaTasti, bar width \ 6), so a 90-pixel bar caps 20
                ' at 15. With a title, an open panel with step buttons, width 300 and button 20 is
                ' laid out as: text 0-240, minus 240-260, plus 260-280, arrow 280-300.
                rtit.Width = lt
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Calcola rettangolo per il tasto aumenta altezza.
    ''' </summary>
    ''' <param name="rtit">Rettangolo titolo.</param>
    Private Sub RettangoloTastoPiu( _
            ByRef rtit As Rectangle)
        ' Se tasti aumenta e diminuzione altezza attivi.
        If m_ap = False Then
            ' Imposta rettangolo vuoto.
            rtit = Rectangle.Empty
            ' When step buttons are off this rectangle is empty, so neither drawing nor hit
            ' testing ever finds a plus button.
            Exit Sub
        End If

        ' Calcola larghezza tasti.
        Dim lt As Integer = Math.Min(m_lt, rtit.Width \ 6)

        ' Se pannello chiuso
        If Not m_pe Then
            ' Imposta rettangolo vuoto.
            rtit = Rectangle.Empty
        Else
            ' Se titolo e immagine assenti.
            If String.IsNullOrEmpty(m_tit) AndAlso _
               m_img Is Nothing Then
                ' Cambia larghezza tasto.
                rtit.Width = lt
            Else
                ' Cambia posizione e larghezza tasto.
                rtit.X += rtit.Width - 2 * lt
                rtit.Width = lt
            End If
        End If
    End Sub

    ''' <summary>
    ''' Calcola rettangolo per il tasto diminuisce altezza.
    ''' </summary>
    ''' <param name="rtit">Rettangolo titolo.</param>
    Private Sub RettangoloTastoMeno( _
            ByRef rtit As Rectangle)
        ' Se tasti aumenta e diminuzione altezza attivi.
        If m_ap = False Then
            ' Imposta rettangolo vuoto.
            rtit = Rectangle.Empty
            Exit Sub
        End If

        ' Calcola larghezza tasti.
        Dim lt As Integer = Math.Min(m_lt, rtit.Width \ 6)

        ' Se pannello chiuso
        If Not m_pe Then
            ' Imposta rettangolo vuoto.
            rtit = Rectangle.Empty
        Else
            ' Se titolo e immagine assenti.
            If String.IsNullOrEmpty(m_tit) AndAlso _
               m_img Is Nothing Then
                ' Cambia posizione e larghezza tasto.
                rtit.X = lt
                ' X is set absolutely to one button width, not offset from the bar. This puts the
                ' minus button right of the plus button at the left edge.
                rtit.Width = lt
            Else
                ' Cambia posizione e larghezza tasto.
                rtit.X += rtit.Width - 3 * lt
                rtit.Width = lt
            End If
        End If
    End Sub

    ''' <summary>
    ''' Calcola rettangolo per l'area dei controlli.
    ''' </summary>
    ''' <param name="at">Altezza controllo titolo.</param>
    ''' <returns>Area di disegno controlli.</returns>
    Private Function RettangoloControlli( _
            ByVal at As Integer) As Rectangle
        ' Legge area client.
        Dim rt As Rectangle = MyBase.DisplayRectangle

        ' Calcola area icona, barra titolo e bottone chiudi.
        rt.Y += at

        ' Se altezza controllo maggiore altezza titolo.
        If rt.Height > at Then
            ' Cambia altezza area controlli.
            rt.Height -= at
        Else
            ' Azzera rettangolo area controlli.
            rt.Height = 0
        End If

        ' Restituisce rettangolo controlli.
        Return rt
    End Function

    ''' <summary>
    ''' Cerca la zona cliccata.
    ''' </summary>
    ''' <param name="x">Coordinata x del mouse.</param>
    ''' <param name="y">Coordinata y del mouse.</param>
    ''' <returns>Zona corrispondente alle coordinate.</returns>
    Private Function CercaZona( _
            ByVal x As Integer, _
            ByVal y As Integer) As PanZona
        Dim r As Rectangle
        Dim ht As Integer

        ' Calcola rettangoli.
        ht = AltezzaTitolo()
        ' CercaZona recomputes the rectangles instead of reusing the painted ones, so this
        ' geometry must stay identical to OnPaint or clicks will miss what is drawn.
        Dim rbt As Rectangle = RettangoloBarraTitolo(ht)

        ' Controlla tasto su giù.
        r = rbt
        RettangoloTastoSuGiu(r)

        ' Se il tasto di scorrimento su giù è premuto.
        If r.Contains(x, y) Then
            Return PanZona.TastoSuGiu
        End If

        ' Se è attivato il passo per l'aumento e la diminuzione di altezza.
        If m_ap Then
            ' Cerca tasto più.
            r = rbt
            ' Step buttons are tested only when enabled. While the panel is closed their
            ' rectangles are empty, so the click falls through to the bar test.
            RettangoloTastoPiu(r)

            ' Se passo avanti premuto.
            If r.Contains(x, y) Then
                Return PanZona.TastoPiu
            End If

            ' Cerca tasto meno.
            r = rbt
            RettangoloTastoMeno(r)

            ' Se passo indietro premuto.
            If r.Contains(x, y) Then
                Return PanZona.TastoMeno
            End If
        End If

        ' Cerca barra titolo.
        r = rbt

        ' Se la barra del titolo è premuta.
        If r.Contains(x, y) Then
            ' This is any point in the bar that is not in a button.
            Return PanZona.BarraTitolo
        End If

        ' Segnala nessuna zona trovata.
        Return PanZona.Nessuna
    End Function

    ''' <summary>
    ''' Disegna barra titolo.
    ''' </summary>
    Private Sub DisegnaBarraTitolo( _
            ByVal gr As Graphics, _
            ByVal dr As Rectangle)
        ' Se il tipo di disegno è gestito da sistema e il sistema
        ' consente la gestione visuale.
        If m_td = TipoDisegno.StiliVisivi AndAlso _
           Application.RenderWithVisualStyles Then
            ' Crea contesto grafico per stili visuali.
            Dim rs As New VisualStyles.VisualStyleRenderer(VisualStyles.VisualStyleElement.ExplorerBar.NormalGroupHead.Normal)

            ' Disegna sfondo.
            rs.DrawBackground(gr, dr)

            ' Se immagine presente.
            If Not m_img Is Nothing Then
                ' Image and title share the area left of the buttons, and each is positioned
                ' inside it by its own alignment property.
                Dim ri As Rectangle = dr

                ' Calcola rettangolo stringa titolo.
                RettangoloStringaTitolo(ri)

                ' Allinea rettangolo immagine scambiando altezza e larghezza.
                ri = WGdi.AllineaRettangolo(ri, m_img.Size, m_imga)

                ' Disegna immagine scambiando altezza e larghezza.
                rs.DrawImage(gr, ri, m_img)
            End If

            ' Se titolo presente.
            If Not String.IsNullOrEmpty(m_tit) Then
                ' On the themed path the title is drawn on a single line, preceded by one space,
                ' with alignment flags taken from PanAllineamentoTitolo.
                Dim rt As Rectangle
                Dim ft As New TextFormatFlags

                ' Inizializza flag allineamento stringa.
                ft = ft Or TextFormatFlags.SingleLine

                ' Imposta allineamento.
                ft = ft Or WGui.AllOrTestoDaContenuto(m_tita)

                ' Imposta allineamento.
                ft = ft Or WGui.AllVeTestoDaContenuto(m_tita)

                ' Imposta posizione titolo
                rt = dr

                ' Calcola rettangolo stringa titolo.
                RettangoloStringaTitolo(rt)

                ' Disegna stringa titolo.
                rs.DrawText(gr, rt, " " & m_tit, False, ft)
            End If
        Else
            ' Se i colori di sfondo del titolo uguali.
            If m_colt0.ToArgb = m_colt1.ToArgb Then
                ' This branch also runs when StiliVisivi is selected but visual styles are
                ' unavailable, so the colour properties still apply then. Equal colours are filled
                ' solid instead of with a gradient.
                Dim br As SolidBrush

                ' Inizializza pennello sfondo titolo.
                br = New SolidBrush(m_colt0)

                ' Disegna background titolo.
                gr.FillRectangle(br, dr)

                ' Libera memoria.
                br.Dispose()
            Else
                ' The gradient runs horizontally, from PanColoreSfondoTitolo0 at the left edge to
                ' PanColoreSfondoTitolo1 at the right, and is constant down the bar.
                Dim br As Drawing2D.LinearGradientBrush

                ' Crea pennello.
                br = New Drawing2D.LinearGradientBrush( _
                     New PointF(dr.Left, dr.Top), _
                     New PointF(dr.Right, dr.Top), m_colt0, m_colt1)

                ' Disegna background titolo.
                gr.FillRectangle(br, dr)

                ' Libera memoria.
                br.Dispose()
            End If

            ' Se immagine presente
            If Not m_img Is Nothing Then
                Dim ri As Rectangle = dr

                ' Calcola rettangolo stringa titolo.
                RettangoloStringaTitolo(ri)

                ' Allinea rettangolo immagine scambiando altezza e larghezza.
                ri = WGdi.AllineaRettangolo(ri, m_img.Size, m_imga)

                ' Disegna immagine scambiando altezza e larghezza.
                gr.DrawImage(m_img, ri)
            End If

            ' Se titolo presente
            If Not String.IsNullOrEmpty(m_tit) Then
                Dim br As SolidBrush
                Dim rt As Rectangle

                ' Crea pennello per il testo del titolo.
                br = New SolidBrush(m_coltt)

                ' Crea formato stringa orizzontale per titolo.
                Dim sf As StringFormat = New StringFormat( _
                    StringFormatFlags.NoWrap)

                ' Inizializza allineamento verticale titolo.
                sf.LineAlignment = WGdi.AllVeStringaDaContenuto(m_tita)
                ' Vertical placement goes to LineAlignment and horizontal placement to Alignment,
                ' both derived from PanAllineamentoTitolo.
                sf.Alignment = WGdi.AllOrStringaDaContenuto(m_tita)

                ' Imposta rappresentazione tre puntini invece della stringa.
                sf.Trimming = StringTrimming.EllipsisCharacter

                ' Imposta rettangolo titolo.
                rt = dr

                ' Calcola rettangolo della stringa del titolo.
                RettangoloStringaTitolo(rt)

                ' Disegna testo titolo.
                gr.DrawString( _
                    m_tit, Font, br, _
                    New RectangleF(rt.X, rt.Y, rt.Width, rt.Height), _
                    sf)

                ' Libera risorse.
                sf.Dispose()
                br.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Disegna bottone di ridimensionamento disegnato.
    ''' </summary>
    Private Sub DisegnaTastoSuGiu( _
            ByVal gr As Graphics, _
            ByVal r As Rectangle)
        ' Se pannello aperto
        If m_pe Then
            ' Se il tipo di disegno è gestito da sistema e il sistema
            ' consente la gestione visuale.
            If m_td = TipoDisegno.StiliVisivi AndAlso _
               Application.RenderWithVisualStyles Then
                ' Crea contesto grafico per stili visuali.
                Dim rs As New VisualStyles.VisualStyleRenderer(VisualStyles.VisualStyleElement.ExplorerBar.NormalGroupCollapse.Normal)

                ' Calcola dimensione con immagine del tasto.
                r.Size = rs.GetPartSize(gr, r, VisualStyles.ThemeSizeType.True)

                ' Disegna freccia tasto su.
                rs.DrawBackground(gr, r)
            Else
                ' Disegna freccia su.
                WGui.DisegnaTastoChiudiSu(gr, r)
            End If
        Else
            ' Se il tipo di disegno è gestito da sistema e il sistema
            ' consente la gestione visuale.
            If m_td = TipoDisegno.StiliVisivi AndAlso _
               Application.RenderWithVisualStyles Then
                ' Crea contesto grafico per stili visuali.
                Dim rs As New VisualStyles.VisualStyleRenderer(VisualStyles.VisualStyleElement.ExplorerBar.NormalGroupExpand.Normal)

                ' Calcola dimensione con immagine dell tasto.
                r.Size = rs.GetPartSize(gr, r, VisualStyles.ThemeSizeType.True)

                ' Disegna freccia tasto giù.
                rs.DrawBackground(gr, r)
            Else
                ' Disegna freccia giù.
                WGui.DisegnaTastoApriGiu(gr, r)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Disegna bottone aumenta altezza pannello.
    ''' </summary>
    Private Sub DisegnaTastoPiu( _
            ByVal gr As Graphics, _
            ByVal r As Rectangle)
        ' Se tasti aumenta e diminuzione altezza attivi.
        If m_ap Then
            ' Disegna tasto più.
            WGui.DisegnaTasto(gr, Font, "+", r)
        End If
    End Sub

    ''' <summary>
    ''' Disegna bottone diminuisce altezza pannello.
    ''' </summary>
    Private Sub DisegnaTastoMeno( _
            ByVal gr As Graphics, _
            ByVal r As Rectangle)
        ' Se tasti aumenta e diminuzione altezza attivi.
        If m_ap Then
            ' Disegna tasto meno.
            WGui.DisegnaTasto(gr, Font, "-", r)
        End If
    End Sub

    ''' <summary>
    ''' Disegna area dei controlli contenuti.
    ''' </summary>
    Private Sub DisegnaAreaControlli( _
            ByVal gr As Graphics, _
            ByVal dr As Rectangle)
        ' Se il tipo di disegno è gestito da sistema e il sistema
        ' consente la gestione visuale.
        If m_td = TipoDisegno.StiliVisivi AndAlso _
           Application.RenderWithVisualStyles Then
            ' Crea contesto grafico per stili visuali.
            Dim rs As New VisualStyles.VisualStyleRenderer(VisualStyles.VisualStyleElement.ExplorerBar.NormalGroupBackground.Normal)

            ' Disegna sfondo.
            rs.DrawBackground(gr, dr)
        Else
            ' Se i colori di sfondo del pannello uguali.
            If m_cols0.ToArgb = m_cols1.ToArgb Then
                ' The colours are compared by ARGB, so the named and unnamed forms of one colour
                ' count as equal and get a solid fill.
                Dim br As Brush

                ' Inizializza pennello sfondo pannello.
                br = New SolidBrush(m_cols0)

                ' Disegna background area controlli.
                gr.FillRectangle(br, dr)

                ' Libera memoria.
                br.Dispose()
            Else
                ' This gradient is also horizontal, with PanColoreSfondo0 on the left and
                ' PanColoreSfondo1 on the right. When the panel is collapsed the area height is 0,
                ' so nothing visible is filled.
                Dim br As Brush

                ' Crea pennello.
                br = New Drawing2D.LinearGradientBrush( _
                     New PointF(dr.Left, dr.Top), _
                     New PointF(dr.Right, dr.Top), _
                     m_cols0, m_cols1)

                ' Disegna sfondo.
                gr.FillRectangle(br, dr)

                ' Libera memoria.
                br.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Apre e chiude il pannello.
    ''' </summary>
    Private Sub ApriChiudiPannello()
        ' Se pannello chiuso
        If Not m_pe Then
            ' This restores the height saved at the last close. The current width is kept, so a
            ' width change made while closed is preserved.
            ApriPannello()
            m_pe = True
        Else
            ' Memorizza altezza pannello aperto.
            m_ape = Size.Height

            ' Chiude il pannello.
            ChiudiPannello()
            ' The open height must be captured before ChiudiPannello changes Size. Capturing it
            ' afterwards would store the collapsed height as the reopen height.
            m_pe = False
        End If
    End Sub

    ''' <summary>
    ''' Apre il pannello.
    ''' </summary>
    Private Sub ApriPannello()
        ' Cambia altezza pannello.
        Size = New Size(Width, m_ape)

        ' Ridisegna pannello.
        Invalidate()
    End Sub

    ''' <summary>
    ''' Chiude il pannello.
    ''' </summary>
    Private Sub ChiudiPannello()
        ' Calcola altezza titolo.
        Dim at As Integer = AltezzaTitolo()

        ' Inizializza variabili.
        Dim ir As Integer
        Dim ih As Integer

        ' Calcola rettangolo barra del titolo.
        Dim rbt As Rectangle = RettangoloBarraTitolo(at)

        ' Calcola dimensioni del pannello chiuso.
        ir = Size.Width - ClientSize.Width + rbt.Width
        ' The new outer size is the non-client border plus the title bar. The bar is as wide as
        ' the client area, so the width stays the same. Example: Size 200x150 with ClientSize
        ' 196x146 and a 20-pixel title gives 200x24. The bar is clamped to the client height, so
        ' closing a panel that is already shorter than its title never makes it taller.
        ih = Size.Height - ClientSize.Height + rbt.Height

        ' Cambia altezza pannello.
        Size = New Size(ir, ih)

        ' Ridisegna pannello.
        Invalidate()
    End Sub

    ''' <summary>
    ''' Aumenta l'altezza del pannello.
    ''' </summary>
    Private Sub AumentaAltezzaPannello()
        ' Se pannello chiuso
        If Not m_pe Then Exit Sub

        ' Se passo aumento e diminuzione attivi.
        If Not m_ap Then Exit Sub

        ' Se altezza passo debita.
        If m_ph <= 0 Then Exit Sub

        ' Cambia altezza pannello.
        Height += m_ph

        ' Ridisegna pannello.
        Invalidate()
    End Sub

    ''' <summary>
    ''' Riduce l'altezza del pannello.
    ''' </summary>
    Private Sub RiduciAltezzaPannello()
        ' Se pannello chiuso
        If Not m_pe Then Exit Sub

        ' Se passo aumento e diminuzione attivi..
        If Not m_ap Then Exit Sub

        ' Se altezza passo debita.
        If m_ph <= 0 Then Exit Sub

        ' Calcola altezza titolo.
        Dim at As Integer = AltezzaTitolo()

        ' Se nuova altezza inferiore a minimo.
        If Height - m_ph <= at Then
            ' Imposta altezza minima consentita.
            Height = at
        Else
            ' Cambia valore proprietà.
            Height -= m_ph
        End If

        ' Ridisegna pannello.
        Invalidate()
    End Sub

End Class
