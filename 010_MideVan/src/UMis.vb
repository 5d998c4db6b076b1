Imports System.Globalization

''' <summary>
''' Units of measure: physical dimensions, the units of each dimension with their factor to the
''' SI unit, and the options that turn a value and its unit into text.
''' </summary>
''' <remarks>
''' Values handed to the UMis* classes are in SI units (m, kg, s, N, Pa, J, rad). A unit is picked
''' by its index in the list of its dimension; an index outside the list takes the nearest end.
''' </remarks>
Public NotInheritable Class UMis

  ''' <summary>
  ''' Physical dimension of a quantity. Several names stand for one dimension.
  ''' </summary>
  Public Enum Dimensione
    Nessuna = 0
    Adimensionale = 0
    SenzaDimensione = 0
    Diretta = 0
    Coeff = 0
    DiMisura = 0
    Dimensionless = 0
    Generico = 0
    NONDIM = 0
    Nessuno = 0
    nd = 0
    Adimen = 0
    numero_intero = 0
    Numero = 0
    Qtà = 0
    Allungamento = 0
    Angolo = 1
    Angoli = 1
    AngPiani = 1
    Lunghezza = 2
    Lunghezze = 2
    Distanza = 2
    Superficie = 3
    Area = 3
    Volume = 4
    Massa = 5
    Forza = 6
    Peso = 6
    Momento = 7
    Pressione = 8
    Tensione = 8
    ForzaSuLunghezza = 9
    PesoDiVolume = 10
    PesoSpecifico = 10
    Peso_x_Volume_5_meno_2 = 10
    peso_volume = 10
    densità = 10
    Tempo = 11
    DaTempo = 11
    Velocita = 12
    Energia = 13
    Quota = 14
    Traiettorie = 15
  End Enum

  ''' <summary>
  ''' Kind of a quantity, kept with it as a tag.
  ''' </summary>
  Public Enum TipoDimensione
    Nessuna = 0
    Nessuno = 0
    NoDim = 0
    dimensioneNull = 0
    NonDefinita = 0
    PuraNonDefinita = 0
    Generica = 1
    GenericaIS = 1
    Generalizzata = 1
    Normale = 1
    Standard = 1
    Base = 1
    Globale = 1
    Nazionale = 1
    metrico = 1
    empirica = 1
    Altro = 1
    Ospite = 1
    Indipendente = 1
    Grande = 1
    Spessore = 1
    lunghezza = 1
    peso = 1
    Forza = 1
    m = 1
    deg = 1
    Assoluta = 2
    Assoluto = 2
    Grandezza_assoluta = 2
    Indietro_1a1 = 2
    Moltiplicatore = 3
  End Enum

  ''' <summary>
  ''' Unit system of a program.
  ''' </summary>
  Public Enum SistemaUnitàMisura
    Nessuno = 0
    Internazionale = 1
    Tecnico = 2
  End Enum

  ''' <summary>
  ''' Units of an acceleration.
  ''' </summary>
  Public Enum UnitaAccelerazione
    m_sec2 = 0
    g = 1
    cm_sec2 = 2
  End Enum

  ''' <summary>Standard gravity, m/s².</summary>
  Public Const AccelerazioneGravita As Double = 9.80665

  ''' <summary>Symbols of the units of each dimension; angles: sexagesimal and decimal degrees (both written as decimal degrees), gon, rad.</summary>
  Private Shared ReadOnly m_sim As String()() = {
    New String() {"", "%", "‰"},
    New String() {"°", "°", "gon", "rad"},
    New String() {"cm", "m", "mm", "km"},
    New String() {"cm²", "m²", "mm²"},
    New String() {"cm³", "m³", "l"},
    New String() {"g", "kg", "t"},
    New String() {"N", "kN", "daN", "kgf", "tf"},
    New String() {"N·m", "kN·m", "daN·cm", "kgf·m", "tf·m"},
    New String() {"Pa", "kPa", "daN/cm²", "MPa", "kgf/cm²", "tf/m²"},
    New String() {"N/m", "kN/m", "daN/cm", "kgf/m", "tf/m"},
    New String() {"N/m³", "kN/m³", "daN/cm³", "kgf/m³", "tf/m³"},
    New String() {"ms", "s", "min", "h"},
    New String() {"cm/s", "km/h", "m/s"},
    New String() {"kgf·m", "J", "kJ", "MJ"},
    New String() {"cm", "m", "mm", "km"},
    New String() {"cm", "m", "mm", "km"}}

  Private Shared ReadOnly m_fat As Double()() = {
    New Double() {1.0, 0.01, 0.001},
    New Double() {Math.PI / 180.0, Math.PI / 180.0, Math.PI / 200.0, 1.0},
    New Double() {0.01, 1.0, 0.001, 1000.0},
    New Double() {0.0001, 1.0, 0.000001},
    New Double() {0.000001, 1.0, 0.001},
    New Double() {0.001, 1.0, 1000.0},
    New Double() {1.0, 1000.0, 10.0, AccelerazioneGravita, 1000.0 * AccelerazioneGravita},
    New Double() {1.0, 1000.0, 0.1, AccelerazioneGravita, 1000.0 * AccelerazioneGravita},
    New Double() {1.0, 1000.0, 100000.0, 1000000.0, 10000.0 * AccelerazioneGravita, 1000.0 * AccelerazioneGravita},
    New Double() {1.0, 1000.0, 1000.0, AccelerazioneGravita, 1000.0 * AccelerazioneGravita},
    New Double() {1.0, 1000.0, 10000000.0, AccelerazioneGravita, 1000.0 * AccelerazioneGravita},
    New Double() {0.001, 1.0, 60.0, 3600.0},
    New Double() {0.01, 1.0 / 3.6, 1.0},
    New Double() {AccelerazioneGravita, 1.0, 1000.0, 1000000.0},
    New Double() {0.01, 1.0, 0.001, 1000.0},
    New Double() {0.01, 1.0, 0.001, 1000.0}}

  ''' <summary>Unit index each dimension takes until it is set: the SI unit, degrees for angles.</summary>
  Private Shared ReadOnly m_ipr As Integer() = {0, 1, 1, 1, 1, 1, 0, 0, 0, 0, 0, 1, 2, 1, 1, 1}

  ''' <summary>Units of the values in the technical system: cm, degrees, kg, daN, daN·cm, daN/cm², daN/cm, daN/cm³, s.</summary>
  Private Shared ReadOnly m_itc As Integer() = {0, 1, 0, 0, 0, 1, 2, 2, 2, 2, 2, 1, 0, 1, 0, 0}

  ''' <summary>System of the values a program hands over and reads back: SI unless it says Tecnico.</summary>
  Public Shared Property SistemaValori As SistemaUnitàMisura = SistemaUnitàMisura.Internazionale

  Private Sub New()
  End Sub

  ''' <summary>
  ''' Converts an acceleration from one unit to another.
  ''' </summary>
  Public Shared Function ConvertiAccelerazione(ByVal v As Double, ByVal da As UnitaAccelerazione, ByVal a As UnitaAccelerazione) As Double
    Return v * FattoreAccelerazione(da) / FattoreAccelerazione(a)
  End Function

  Private Shared Function FattoreAccelerazione(ByVal u As UnitaAccelerazione) As Double
    Select Case u
      Case UnitaAccelerazione.g
        Return AccelerazioneGravita
      Case UnitaAccelerazione.cm_sec2
        Return 0.01
      Case Else
        Return 1.0
    End Select
  End Function

  ''' <summary>Number of units of a dimension.</summary>
  Public Shared Function NumeroUnita(ByVal d As Dimensione) As Integer
    Return m_sim(IndiceDimensione(d)).Length
  End Function

  ''' <summary>Symbol of unit i of a dimension.</summary>
  Public Shared Function SimboloUnita(ByVal d As Dimensione, ByVal i As Integer) As String
    Dim id As Integer = IndiceDimensione(d)
    Return m_sim(id)(IndiceValido(id, i))
  End Function

  ''' <summary>
  ''' Factor that turns a value in unit i of a dimension into the unit of the values (SI, or the
  ''' technical unit when SistemaValori is Tecnico); i below 0 is the unit of the values itself.
  ''' </summary>
  Public Shared Function FattoreUnita(ByVal d As Dimensione, ByVal i As Integer) As Double
    Dim id As Integer = IndiceDimensione(d)
    If i < 0 Then Return 1.0
    If SistemaValori = SistemaUnitàMisura.Tecnico Then Return m_fat(id)(IndiceValido(id, i)) / m_fat(id)(m_itc(id))
    Return m_fat(id)(IndiceValido(id, i))
  End Function

  ''' <summary>Unit index a dimension takes until one is chosen.</summary>
  Public Shared Function IndiceUnitaPredefinito(ByVal d As Dimensione) As Integer
    Return m_ipr(IndiceDimensione(d))
  End Function

  Private Shared Function IndiceDimensione(ByVal d As Dimensione) As Integer
    Dim id As Integer = CInt(d)
    If id < 0 OrElse id >= m_sim.Length Then Return 0
    Return id
  End Function

  Private Shared Function IndiceValido(ByVal id As Integer, ByVal i As Integer) As Integer
    If i < 0 Then i = If(SistemaValori = SistemaUnitàMisura.Tecnico, m_itc(id), m_ipr(id))
    Return Math.Max(0, Math.Min(i, m_sim(id).Length - 1))
  End Function

  ''' <summary>
  ''' Text of an SI value shown in unit i of its dimension.
  ''' </summary>
  Friend Shared Function TestoValore(ByVal v As Double, ByVal d As Dimensione, ByVal i As Integer, ByVal opz As OpzTestoNumero) As String
    If opz Is Nothing Then opz = New OpzTestoNumero
    Return opz.Testo(v / FattoreUnita(d, i))
  End Function

  ''' <summary>
  ''' Text of the symbol of unit i of a dimension.
  ''' </summary>
  Friend Shared Function TestoUnita(ByVal d As Dimensione, ByVal i As Integer, ByVal opz As OpzTestoSimbolo) As String
    If opz Is Nothing Then opz = OpzTestoSimbolo.Predefinito
    Return opz.Testo(SimboloUnita(d, i))
  End Function

  ''' <summary>
  ''' Value and symbol, separated by a space; the symbol stands without brackets.
  ''' </summary>
  Friend Shared Function TestoValoreUnita(ByVal v As Double, ByVal d As Dimensione, ByVal i As Integer, ByVal opz As OpzTesto) As String
    If opz Is Nothing Then opz = OpzTesto.Predefinito
    Dim s As String = SimboloUnita(d, i)
    Dim n As String = TestoValore(v, d, i, opz.OpzioniNumero)
    If s.Length = 0 Then Return n
    Return n & " " & s
  End Function

  ''' <summary>
  ''' How a number becomes text: rounding method, decimals, significant digits, base order.
  ''' </summary>
  <Serializable()> Public Class OpzTestoNumero

    ''' <summary>
    ''' Rounding method. Several names stand for one method.
    ''' </summary>
    Public Enum MetodoArrotondamento
      ''' <summary>The value as it is.</summary>
      Nessuno = 0
      SenzaArrotondamento = 0
      NessunoWFis = 0
      Errore_di_presentazione = 0
      ''' <summary>Fixed decimals, halves away from zero.</summary>
      Decimali = 1
      Normale = 1
      Standard = 1
      Round = 1
      commerciale = 1
      PrecisioneDecimali = 1
      Decimale = 1
      ConDecimali = 1
      ConCifreDecimali = 1
      DecimaliArrotondamento = 1
      ArrotondaFisso = 1
      Arrotondamento = 1
      ArrotondamentoNumerico = 1
      cTN_Arrot = 1
      Vicino = 1
      ConVirgola = 1
      TipoMatematico = 1
      daImpostazioni = 1
      ''' <summary>Fixed decimals with thousands separators.</summary>
      ConSeparazione = 2
      ''' <summary>To a multiple of 10^OrdineBase, a half goes to the even neighbour.</summary>
      con5DopoPariDispari = 3
      ''' <summary>To a multiple of 10^OrdineBase, toward zero.</summary>
      Tronca = 4
      TroncaADieci = 4
      ''' <summary>To a multiple of 10^OrdineBase, downward.</summary>
      Floor = 5
      ''' <summary>To a whole number, halves away from zero.</summary>
      Intero = 6
      solo_interi = 6
      ''' <summary>To CifreSignificative significant digits, no trailing zeros.</summary>
      Intelligente = 7
      ArrSmart = 7
      Ottimale = 7
      Ottimizza = 7
      Automatico = 7
      PrecisoIndiceUnita = 7
      ''' <summary>Decimali decimals, trailing zeros dropped.</summary>
      SfrondaDecimali = 8
    End Enum

    ''' <summary>Notation of the number.</summary>
    Public Enum ModoVisNotazione
      Normale = 0
      Scientifica = 1
    End Enum

    Public Enum ModoVisualizzazione
      Normale = 0
    End Enum

    Public Enum MetodoSegno
      Normale = 0
    End Enum

    Public Enum DefSimbologia
      Intero = 0
    End Enum

    Public Enum TipoNotazione
      Standard = 0
      Fissa = 0
    End Enum

    Private m_arr As MetodoArrotondamento
    Private m_dec As Integer
    Private m_cfs As Integer
    Private m_orb As Integer
    Private m_not As ModoVisNotazione

    Public Sub New()
      Me.New(MetodoArrotondamento.Decimali, 2, 6, -1, ModoVisNotazione.Normale)
    End Sub

    Public Sub New(ByVal arr As MetodoArrotondamento, ByVal dec As Integer, ByVal cfs As Integer, ByVal orb As Integer, ByVal nota As ModoVisNotazione)
      m_arr = arr
      m_dec = dec
      m_cfs = cfs
      m_orb = orb
      m_not = nota
    End Sub

    Public Property Arrotondamento() As MetodoArrotondamento
      Get
        Return m_arr
      End Get
      Set(ByVal value As MetodoArrotondamento)
        m_arr = value
      End Set
    End Property

    Public Property Decimali() As Integer
      Get
        Return m_dec
      End Get
      Set(ByVal value As Integer)
        m_dec = value
      End Set
    End Property

    Public Property CifreSignificative() As Integer
      Get
        Return m_cfs
      End Get
      Set(ByVal value As Integer)
        m_cfs = value
      End Set
    End Property

    ''' <summary>Power of ten of the rounding step of the methods that round to a multiple.</summary>
    Public Property OrdineBase() As Integer
      Get
        Return m_orb
      End Get
      Set(ByVal value As Integer)
        m_orb = value
      End Set
    End Property

    Public Property Notazione() As ModoVisNotazione
      Get
        Return m_not
      End Get
      Set(ByVal value As ModoVisNotazione)
        m_not = value
      End Set
    End Property

    Public Function Clone() As OpzTestoNumero
      Return New OpzTestoNumero(m_arr, m_dec, m_cfs, m_orb, m_not)
    End Function

    ''' <summary>
    ''' Text of a number in the current culture.
    ''' </summary>
    Public Function Testo(ByVal v As Double) As String
      Dim cul As CultureInfo = CultureInfo.CurrentCulture
      If Double.IsNaN(v) OrElse Double.IsInfinity(v) Then Return v.ToString(cul)
      Dim dec As Integer = Math.Max(0, Math.Min(m_dec, 15))
      If m_not = ModoVisNotazione.Scientifica Then Return v.ToString("E" & dec, cul)
      Select Case m_arr
        Case MetodoArrotondamento.Decimali
          Return Math.Round(v, dec, MidpointRounding.AwayFromZero).ToString("F" & dec, cul)
        Case MetodoArrotondamento.ConSeparazione
          Return Math.Round(v, dec, MidpointRounding.AwayFromZero).ToString("N" & dec, cul)
        Case MetodoArrotondamento.con5DopoPariDispari, MetodoArrotondamento.Tronca, MetodoArrotondamento.Floor
          Return ArrotondaAMultiplo(v).ToString("F" & Math.Max(0, Math.Min(-m_orb, 15)), cul)
        Case MetodoArrotondamento.Intero
          Return Math.Round(v, MidpointRounding.AwayFromZero).ToString("F0", cul)
        Case MetodoArrotondamento.Intelligente
          Return CifreSignificativeTesto(v, cul)
        Case MetodoArrotondamento.SfrondaDecimali
          Return Math.Round(v, dec, MidpointRounding.AwayFromZero).ToString("0." & New String("#"c, dec), cul)
        Case Else
          Return v.ToString("G15", cul)
      End Select
    End Function

    ''' <summary>
    ''' Rounds to a multiple of 10^OrdineBase in decimal arithmetic, so that a value written
    ''' with a 5 in the first dropped place is seen as a half.
    ''' </summary>
    Private Function ArrotondaAMultiplo(ByVal v As Double) As Double
      Dim pas As Decimal = CDec(Math.Pow(10.0, m_orb))
      Dim q As Decimal
      Try
        q = CDec(v) / pas
      Catch ex As OverflowException
        Return v
      End Try
      Select Case m_arr
        Case MetodoArrotondamento.con5DopoPariDispari
          q = Math.Round(q, MidpointRounding.ToEven)
        Case MetodoArrotondamento.Tronca
          q = Decimal.Truncate(q)
        Case Else
          q = Decimal.Floor(q)
      End Select
      Return CDbl(q * pas)
    End Function

    Private Function CifreSignificativeTesto(ByVal v As Double, ByVal cul As CultureInfo) As String
      If v = 0.0 Then Return 0.0.ToString(cul)
      Dim cfs As Integer = Math.Max(1, Math.Min(m_cfs, 15))
      Dim mag As Integer = CInt(Math.Floor(Math.Log10(Math.Abs(v))))
      Dim dec As Integer = cfs - 1 - mag
      If dec >= 0 Then
        dec = Math.Min(dec, 15)
        Return Math.Round(v, dec, MidpointRounding.AwayFromZero).ToString("0." & New String("#"c, dec), cul)
      End If
      Dim pas As Double = Math.Pow(10.0, -dec)
      Return (Math.Round(v / pas, MidpointRounding.AwayFromZero) * pas).ToString("0", cul)
    End Function
  End Class

  ''' <summary>
  ''' How a unit symbol becomes text.
  ''' </summary>
  <Serializable()> Public Class OpzTestoSimbolo

    Public Enum TipoParentesi
      Nessuna = 0
      Tonde = 1
      Quadre = 2
    End Enum

    Private m_par As TipoParentesi

    Public Sub New()
      Me.New(TipoParentesi.Quadre)
    End Sub

    Public Sub New(ByVal par As TipoParentesi)
      m_par = par
    End Sub

    ''' <summary>Symbol in square brackets, e.g. [m].</summary>
    Public Shared ReadOnly Property Predefinito() As OpzTestoSimbolo
      Get
        Return New OpzTestoSimbolo
      End Get
    End Property

    Public Property Parentesi() As TipoParentesi
      Get
        Return m_par
      End Get
      Set(ByVal value As TipoParentesi)
        m_par = value
      End Set
    End Property

    ''' <summary>The symbol in its brackets; an empty symbol gives an empty text.</summary>
    Public Function Testo(ByVal simbolo As String) As String
      If String.IsNullOrEmpty(simbolo) Then Return String.Empty
      Select Case m_par
        Case TipoParentesi.Tonde
          Return "(" & simbolo & ")"
        Case TipoParentesi.Quadre
          Return "[" & simbolo & "]"
        Case Else
          Return simbolo
      End Select
    End Function
  End Class

  ''' <summary>
  ''' Options of a value with its unit: number and symbol.
  ''' </summary>
  <Serializable()> Public Class OpzTesto
    Private m_num As OpzTestoNumero
    Private m_sim As OpzTestoSimbolo

    Public Sub New()
      Me.New(New OpzTestoNumero, New OpzTestoSimbolo)
    End Sub

    Public Sub New(ByVal num As OpzTestoNumero, ByVal sim As OpzTestoSimbolo)
      m_num = num
      m_sim = sim
    End Sub

    ''' <summary>A new set of the default options, free to be changed by the caller.</summary>
    Public Shared ReadOnly Property Predefinito() As OpzTesto
      Get
        Return New OpzTesto
      End Get
    End Property

    Public Property OpzioniNumero() As OpzTestoNumero
      Get
        Return m_num
      End Get
      Set(ByVal value As OpzTestoNumero)
        m_num = value
      End Set
    End Property

    Public Property OpzioniSimbolo() As OpzTestoSimbolo
      Get
        Return m_sim
      End Get
      Set(ByVal value As OpzTestoSimbolo)
        m_sim = value
      End Set
    End Property
  End Class
End Class
