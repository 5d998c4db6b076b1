Imports System.Drawing.Drawing2D

''' <summary>
''' Base dei dati che compongono uno stile (tinta, tratto, glifo, scala): ogni dato conosce lo stile
''' che lo contiene e gli segnala le modifiche.
''' </summary>
<Serializable()> Public MustInherit Class CadDati
   ''' <summary>
   ''' The containing style is not serialized, so a deserialized data object has no style and
   ''' Segnala does nothing until Stile is set again.
   ''' </summary>
   <NonSerialized()> Private m_sti As CadStile

   Protected Sub New(ByVal stile As CadStile)
      m_sti = stile
   End Sub

   ''' <summary>
   ''' The Friend setter lets the owning style attach or reattach itself, for instance after cloning
   ''' or deserialization; Browsable(False) hides it from property grids.
   ''' </summary>
   <ComponentModel.Browsable(False)> Friend Property Stile() As CadStile
      Get
         Return m_sti
      End Get
      Set(ByVal value As CadStile)
         m_sti = value
      End Set
   End Property

   ''' <summary>
   ''' Notifies the containing style after a change; with no style attached the change goes
   ''' unreported.
   ''' </summary>
   Protected Sub Segnala()
      If m_sti IsNot Nothing Then m_sti.SegnalaStileCambiato()
   End Sub

   ''' <summary>
   ''' This is a shallow copy through MemberwiseClone: value fields are duplicated, while reference
   ''' fields (the style, arrays, images) stay shared until a subclass replaces them.
   ''' </summary>
   Protected Function CloneBase() As Object
      Return MemberwiseClone()
   End Function

   '  Confronto campo per campo, escluso lo stile che contiene il dato
   Public Overrides Function Equals(ByVal obj As Object) As Boolean
      ' Objects of different runtime types are never equal, even when their fields match.
      If obj Is Nothing OrElse obj.GetType() IsNot Me.GetType() Then Return False
      For Each f In Me.GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public)
         ' The containing style is left out, so two data objects holding equal values compare
         ' equal whichever style owns them.
         If f.Name = "m_sti" Then Continue For
         Dim a As Object = f.GetValue(Me)
         Dim b As Object = f.GetValue(obj)
         ' Single arrays (the dash pattern) are compared element by element, because Object.Equals
         ' on arrays compares only references; every other field goes through Object.Equals.
         If TypeOf a Is Single() AndAlso TypeOf b Is Single() Then
            If Not CType(a, Single()).SequenceEqual(CType(b, Single())) Then Return False
         ElseIf Not Object.Equals(a, b) Then
            Return False
         End If
      Next
      Return True
   End Function
   Public Overrides Function GetHashCode() As Integer
      ' The hash comes from the runtime type alone, which stays consistent with Equals: equal
      ' objects always share a type, and so a hash.
      Return Me.GetType().GetHashCode()
   End Function
End Class

''' <summary>
''' Riempimento di un'area: tinta unita, gradiente lineare, motivo a tratteggio o piastrella.
''' </summary>
<Serializable()> Public NotInheritable Class CadDatiTinta
   Inherits CadDati

   Public Enum TipoRetino
      Nessuno
      Solido
      GradienteLineare
      Motivo
      Piastrella
      '  altri nomi con cui i programmi chiamano gli stessi valori
      Pieno = Solido
      Colore = Solido
      Normale = Solido
      VettoreStile = Solido
      Unico = Solido
      Uniforme = Solido
      trNessuno = Nessuno
      Vuoto = Nessuno
      NonImpostato = Nessuno
      Niente = Nessuno
      Assente = Nessuno
      GradLin = GradienteLineare
      Gradiente = GradienteLineare
      Gradiente_Lineare = GradienteLineare
      GradLineare = GradienteLineare
      Grad_lineare = GradienteLineare
      GradinoLineare = GradienteLineare
      GradinoLineareMultiplo = GradienteLineare
      LinGrad = GradienteLineare
      Sfumato = GradienteLineare
      trGradienteLineare = GradienteLineare
      Tratteggio = Motivo
      Tratteggio45 = Motivo
      Trattini = Motivo
      StileMotivoColore = Motivo
      MotivoSfondo = Motivo
      Immagine = Piastrella
      Tinta = Solido
      CampinoTinta = Solido
      Continuo = Solido
   End Enum

   Public Enum StileMotivo
      Orizzontale
      Verticale
      Diagonale
      DiagonaleInversa
      Incrociato
      ObliquoCrociato
      Mattoni
      PuntiGrandi
      '  altri nomi con cui i programmi chiamano gli stessi valori
      Orizzontale20 = Orizzontale
      OrizzontaleATratti = Orizzontale
      OrizzontaleLinea = Orizzontale
      OrizzontaleTreLinee = Orizzontale
      LineaEstesa = Orizzontale
      Diagramma = Orizzontale
      Motivo2 = Diagonale
      Obliquo45 = Diagonale
      Tratteggio_1 = Diagonale
      TratteggioAlternato = DiagonaleInversa
      LineaIncrociata = Incrociato
      Mattoni_1 = Mattoni
   End Enum

   ''' <summary>
   ''' Defaults are a solid black fill, a white-to-black gradient at 0 degrees, a diagonal pattern
   ''' on white, and no tile image at scale 1.
   ''' </summary>
   Private m_tip As TipoRetino = TipoRetino.Solido
   Private m_col As Color = Color.Black
   Private m_gc0 As Color = Color.White
   Private m_gc1 As Color = Color.Black
   Private m_gan As Single = 0
   Private m_mst As StileMotivo = StileMotivo.Diagonale
   Private m_mco As Color = Color.White
   Private m_pia As Image
   Private m_psc As Single = 1
   Private m_pan As Single = 0

   Public Sub New()
      MyBase.New(Nothing)
   End Sub
   Friend Sub New(ByVal stile As CadStile)
      MyBase.New(stile)
   End Sub

   ''' <summary>
   ''' The copy shares the tile image reference, since CloneBase is shallow.
   ''' </summary>
   Friend Function Clone() As CadDatiTinta
      Return CType(CloneBase(), CadDatiTinta)
   End Function

   Public Property Tipo() As TipoRetino
      Get
         Return m_tip
      End Get
      Set(ByVal value As TipoRetino)
         ' Each setter skips Segnala when the value is unchanged, so reassigning the same value
         ' raises no change notification.
         If m_tip = value Then Exit Property
         m_tip = value : Segnala()
      End Set
   End Property
   '  Colore della tinta unita e delle linee del motivo
   Public Property Colore() As Color
      Get
         Return m_col
      End Get
      Set(ByVal value As Color)
         If m_col = value Then Exit Property
         m_col = value : Segnala()
      End Set
   End Property
   Public Property GradLinColore0() As Color
      Get
         Return m_gc0
      End Get
      Set(ByVal value As Color)
         If m_gc0 = value Then Exit Property
         m_gc0 = value : Segnala()
      End Set
   End Property
   Public Property GradLinColore1() As Color
      Get
         Return m_gc1
      End Get
      Set(ByVal value As Color)
         If m_gc1 = value Then Exit Property
         m_gc1 = value : Segnala()
      End Set
   End Property
   '  Angolo del gradiente in gradi
   Public Property GradLinAngolo() As Single
      Get
         Return m_gan
      End Get
      Set(ByVal value As Single)
         If m_gan = value Then Exit Property
         m_gan = value : Segnala()
      End Set
   End Property
   Public Property MotivoStile() As StileMotivo
      Get
         Return m_mst
      End Get
      Set(ByVal value As StileMotivo)
         If m_mst = value Then Exit Property
         m_mst = value : Segnala()
      End Set
   End Property
   '  Colore di fondo del motivo
   Public Property MotivoColore() As Color
      Get
         Return m_mco
      End Get
      Set(ByVal value As Color)
         If m_mco = value Then Exit Property
         m_mco = value : Segnala()
      End Set
   End Property
   Public Property Piastrella() As Image
      Get
         Return m_pia
      End Get
      Set(ByVal value As Image)
         ' Unlike the other setters, this one calls Segnala on every assignment, even with the
         ' same image.
         m_pia = value : Segnala()
      End Set
   End Property
   Public Property PiastrellaScala() As Single
      Get
         Return m_psc
      End Get
      Set(ByVal value As Single)
         If m_psc = value Then Exit Property
         m_psc = value : Segnala()
      End Set
   End Property
   Public Property PiastrellaAngolo() As Single
      Get
         Return m_pan
      End Get
      Set(ByVal value As Single)
         If m_pan = value Then Exit Property
         m_pan = value : Segnala()
      End Set
   End Property

   '  Colore rappresentativo (per DXF e per le anteprime)
   Friend Function ColoreMedio() As Color
      ' For a gradient, each ARGB channel is the integer mean of the two end colours; white and
      ' black give (255,127,127,127). CInt widens to Integer because Byte plus Byte in VB stays
      ' Byte and would overflow above 255. Every other type, including Nessuno, Motivo and
      ' Piastrella, returns Colore.
      Select Case m_tip
         Case TipoRetino.GradienteLineare
            Return Color.FromArgb((CInt(m_gc0.A) + m_gc1.A) \ 2, (CInt(m_gc0.R) + m_gc1.R) \ 2, (CInt(m_gc0.G) + m_gc1.G) \ 2, (CInt(m_gc0.B) + m_gc1.B) \ 2)
         Case Else
            Return m_col
      End Select
   End Function

   '  Pennello per riempire il rettangolo rt (in pixel); Nothing se non c'e' riempimento
   Friend Function Pennello(ByVal rt As RectangleF, ByVal scala As Single) As Brush
      ' Returns a new brush that the caller must dispose, or Nothing for Nessuno. Here scala is
      ' pixels per style unit and affects only tile images.
      Select Case m_tip
         Case TipoRetino.Nessuno
            Return Nothing
         Case TipoRetino.GradienteLineare
            ' A gradient brush needs a rectangle with positive width and height, so a degenerate
            ' area gets a solid brush in the average colour instead.
            If rt.Width <= 0 OrElse rt.Height <= 0 Then Return New SolidBrush(ColoreMedio())
            '  l'angolo e' antiorario sul disegno, orario sullo schermo
            Return New LinearGradientBrush(rt, m_gc0, m_gc1, -m_gan)
         Case TipoRetino.Motivo
            ' Pattern lines are drawn in Colore on a MotivoColore background.
            Return New HatchBrush(StileHatch(), m_col, m_mco)
         Case TipoRetino.Piastrella
            ' Without an image, the tile fill falls back to solid Colore.
            If m_pia Is Nothing Then Return New SolidBrush(m_col)
            Dim tb As New TextureBrush(m_pia, WrapMode.Tile)
            ' The tile scale is PiastrellaScala times pixels per style unit, kept at 0.0001 or
            ' more so a zero or negative value still gives a usable transform. For example, scale
            ' 2 at 3 px per unit draws the image 6 times its size.
            Dim s As Single = Math.Max(m_psc * scala, 0.0001F)
            tb.ScaleTransform(s, s)
            ' The rotation is negated for the same reason as the gradient angle: screen y points
            ' down.
            tb.RotateTransform(-m_pan)
            Return tb
         Case Else
            Return New SolidBrush(m_col)
      End Select
   End Function

   Private Function StileHatch() As HatchStyle
      ' Diagonale and all of its aliases fall to the Else branch and become ForwardDiagonal.
      Select Case m_mst
         Case StileMotivo.Orizzontale : Return HatchStyle.Horizontal
         Case StileMotivo.Verticale : Return HatchStyle.Vertical
         Case StileMotivo.DiagonaleInversa : Return HatchStyle.BackwardDiagonal
         Case StileMotivo.Incrociato : Return HatchStyle.Cross
         Case StileMotivo.ObliquoCrociato : Return HatchStyle.DiagonalCross
         Case StileMotivo.Mattoni : Return HatchStyle.HorizontalBrick
         Case StileMotivo.PuntiGrandi : Return HatchStyle.LargeConfetti
         Case Else : Return HatchStyle.ForwardDiagonal
      End Select
   End Function
End Class

''' <summary>
''' Tratto di una linea: spessore (in dimensioni stile) e tratteggio (lunghezze alterne pieno/vuoto,
''' in dimensioni stile; vuoto o Nothing per la linea continua).
''' </summary>
<Serializable()> Public NotInheritable Class CadDatiTratto
   Inherits CadDati

   Public Enum TipoLinea
      Solido
      Tratteggiato
      Punteggiato
      TrattoPunto
   End Enum

   Private m_spe As Single
   ''' <summary>
   ''' Holds alternating on/off lengths in style units. The constructor and the Tratteggio setter
   ''' keep it non-null, using an empty array for a continuous line.
   ''' </summary>
   Private m_tra As Single()

   Public Sub New()
      Me.New(Nothing, 0.2F)
   End Sub
   Friend Sub New(ByVal stile As CadStile, ByVal spessore As Single)
      MyBase.New(stile)
      m_spe = spessore
      m_tra = New Single() {}
   End Sub

   Friend Function Clone() As CadDatiTratto
      Dim c As CadDatiTratto = CType(CloneBase(), CadDatiTratto)
      ' The dash array is cloned so the copy and the original can change their patterns
      ' independently.
      c.m_tra = CType(m_tra.Clone(), Single())
      Return c
   End Function

   Public Property Spessore() As Single
      Get
         Return m_spe
      End Get
      Set(ByVal value As Single)
         If m_spe = value Then Exit Property
         m_spe = value : Segnala()
      End Set
   End Property
   Public Property Tratteggio() As Single()
      Get
         ' Returns the stored array itself, so editing its elements in place does not call
         ' Segnala; assigning a new array does.
         Return m_tra
      End Get
      Set(ByVal value As Single())
         ' Nothing becomes an empty array, which means a solid line; Segnala is always called,
         ' even for an equal pattern.
         m_tra = If(value, New Single() {})
         Segnala()
      End Set
   End Property
   '  Tipo di linea equivalente al tratteggio
   Public Property Tipo() As TipoLinea
      Get
         ' An empty pattern is solid and four or more entries are dash-dot. Otherwise the pattern
         ' is dotted when its first dash is no longer than the thickness, else dashed. At the
         ' default thickness 0.2, {0.2, 0.8} reads as Punteggiato and {2, 1} as Tratteggiato; at
         ' thickness 0.1 the same {0.2, 0.8} reads back as Tratteggiato.
         If m_tra.Length = 0 Then Return TipoLinea.Solido
         If m_tra.Length >= 4 Then Return TipoLinea.TrattoPunto
         If m_tra(0) <= m_spe Then Return TipoLinea.Punteggiato
         Return TipoLinea.Tratteggiato
      End Get
      Set(ByVal value As TipoLinea)
         ' Each type writes a fixed pattern through Tratteggio, so the change is signalled.
         Select Case value
            Case TipoLinea.Solido : Tratteggio = New Single() {}
            Case TipoLinea.Tratteggiato : Tratteggio = New Single() {2.0F, 1.0F}
            Case TipoLinea.Punteggiato : Tratteggio = New Single() {0.2F, 0.8F}
            Case TipoLinea.TrattoPunto : Tratteggio = New Single() {3.0F, 1.0F, 0.2F, 1.0F}
         End Select
      End Set
   End Property

   '  Penna con spessore e tratteggio convertiti in pixel dal fattore scala (pixel per unita' stile)
   Friend Function Penna(ByVal colore As Color, ByVal scala As Single) As Pen
      ' The width in pixels is thickness times scale, with a minimum of 1 pixel so thin lines stay
      ' visible.
      Dim w As Single = Math.Max(m_spe * scala, 1.0F)
      Dim pn As New Pen(colore, w)
      ' A single-entry pattern is ignored, and the line is drawn solid.
      If m_tra.Length >= 2 Then
         Dim dp(m_tra.Length - 1) As Single
         For i = 0 To m_tra.Length - 1
            ' GDI+ reads DashPattern in multiples of the pen width, hence the division by w; each
            ' entry is kept at 0.1 or more. For example, thickness 0.2 and scale 10 give w = 2, so
            ' {2, 1} becomes {10, 5}, that is 20 and 10 pixels.
            dp(i) = Math.Max(m_tra(i) * scala / w, 0.1F)
         Next
         pn.DashPattern = dp
      End If
      ' The caller owns the pen and must dispose it.
      Return pn
   End Function
End Class

''' <summary>
''' Carattere di un testo: nome del font, altezza (in dimensioni stile), grassetto e corsivo.
''' </summary>
<Serializable()> Public NotInheritable Class CadDatiGlifo
   Inherits CadDati

   Private m_fnt As String
   Private m_alt As Single
   Private m_gra As Boolean
   Private m_cor As Boolean

   Public Sub New()
      Me.New(Nothing, "Arial", 4)
   End Sub
   Friend Sub New(ByVal stile As CadStile, ByVal nomefont As String, ByVal altezza As Single)
      MyBase.New(stile)
      m_fnt = nomefont
      m_alt = altezza
   End Sub

   Friend Function Clone() As CadDatiGlifo
      Return CType(CloneBase(), CadDatiGlifo)
   End Function

   Public Property NomeFont() As String
      Get
         Return m_fnt
      End Get
      Set(ByVal value As String)
         If m_fnt = value Then Exit Property
         m_fnt = value : Segnala()
      End Set
   End Property
   Public Property Altezza() As Single
      Get
         Return m_alt
      End Get
      Set(ByVal value As Single)
         If m_alt = value Then Exit Property
         m_alt = value : Segnala()
      End Set
   End Property
   Public Property Grassetto() As Boolean
      Get
         Return m_gra
      End Get
      Set(ByVal value As Boolean)
         If m_gra = value Then Exit Property
         m_gra = value : Segnala()
      End Set
   End Property
   Public Property Corsivo() As Boolean
      Get
         Return m_cor
      End Get
      Set(ByVal value As Boolean)
         If m_cor = value Then Exit Property
         m_cor = value : Segnala()
      End Set
   End Property

   '  Font con l'altezza convertita in pixel
   Friend Function Carattere(ByVal scala As Single) As Font
      Dim fs As FontStyle = FontStyle.Regular
      If m_gra Then fs = fs Or FontStyle.Bold
      If m_cor Then fs = fs Or FontStyle.Italic
      ' The size in pixels is Altezza times scale, with a minimum of 1; a null or empty font name
      ' falls back to Arial. For example, height 4 at 3 px per unit gives a 12-pixel font.
      Return New Font(If(String.IsNullOrEmpty(m_fnt), "Arial", m_fnt), Math.Max(m_alt * scala, 1.0F), fs, GraphicsUnit.Pixel)
   End Function
End Class

''' <summary>
''' Scala di colori per le mappe: i valori fra Minimo e Massimo vanno dal colore iniziale al finale
''' in NumeroClassi fasce.
''' </summary>
<Serializable()> Public NotInheritable Class CadDatiScala
   Inherits CadDati

   ''' <summary>
   ''' Defaults run from blue to red in 10 classes.
   ''' </summary>
   Private m_c0 As Color = Color.Blue
   Private m_c1 As Color = Color.Red
   Private m_ncl As Integer = 10

   Public Sub New()
      MyBase.New(Nothing)
   End Sub
   Friend Sub New(ByVal stile As CadStile)
      MyBase.New(stile)
   End Sub

   Friend Function Clone() As CadDatiScala
      Return CType(CloneBase(), CadDatiScala)
   End Function

   Public Property ColoreIniziale() As Color
      Get
         Return m_c0
      End Get
      Set(ByVal value As Color)
         If m_c0 = value Then Exit Property
         m_c0 = value : Segnala()
      End Set
   End Property
   Public Property ColoreFinale() As Color
      Get
         Return m_c1
      End Get
      Set(ByVal value As Color)
         If m_c1 = value Then Exit Property
         m_c1 = value : Segnala()
      End Set
   End Property
   Public Property NumeroClassi() As Integer
      Get
         Return m_ncl
      End Get
      Set(ByVal value As Integer)
         If m_ncl = value Then Exit Property
         m_ncl = value : Segnala()
      End Set
   End Property

   '  Colore della fascia del valore v fra vmin e vmax
   Public Function Colore(ByVal v As Double, ByVal vmin As Double, ByVal vmax As Double) As Color
      Dim t As Double = 0
      ' t is the position of v in [vmin, vmax], clamped to 0..1. When vmax is not above vmin, t
      ' stays 0 and the initial colour is returned.
      If vmax > vmin Then t = Math.Min(Math.Max((v - vmin) / (vmax - vmin), 0.0), 1.0)
      ' With more than one class, t snaps to its class index divided by (classes - 1), so the
      ' first class is exactly the initial colour and the last is exactly the final one. With 10
      ' classes and v = 7 in 0..10, t = 0.7 gives index 7 and t = 7/9; v = 10 gives index 10,
      ' capped at 9, so t = 1. With one class or fewer, t stays continuous.
      If m_ncl > 1 Then t = Math.Min(Math.Floor(t * m_ncl), m_ncl - 1) / (m_ncl - 1)
      ' Each channel is interpolated linearly and CInt rounds to the nearest value; blue to red at
      ' t = 7/9 gives red 198, green 0 and blue 57.
      Return Color.FromArgb(CInt(m_c0.A + t * (CInt(m_c1.A) - m_c0.A)), CInt(m_c0.R + t * (CInt(m_c1.R) - m_c0.R)), CInt(m_c0.G + t * (CInt(m_c1.G) - m_c0.G)), CInt(m_c0.B + t * (CInt(m_c1.B) - m_c0.B)))
   End Function
End Class
