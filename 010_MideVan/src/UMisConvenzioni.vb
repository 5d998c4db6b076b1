''' <summary>
''' The unit conventions of a program: for each kind of value in its forms, drawings and
''' reports (forces, lengths, stresses ...) the dimension and the unit it is written in.
''' </summary>
Public Class UMisConvenzioni

  ''' <summary>
  ''' Kind of value. Several names stand for one kind.
  ''' </summary>
  Public Enum Tipologia
    Forza = 0
    Forze = 0
    Carichi = 0
    ForzaConcentrata = 0
    Sforzo = 0
    Peso = 0
    Carico_distribuito = 0
    Lunghezza = 1
    Distanze = 1
    Distanza = 1
    UnitaMisuraLunghezza = 1
    UnitaMisuraCoordinate = 1
    LungAltrLinearmente = 1
    Lineare_Media = 1
    becken = 1
    ''' <summary>Elevations.</summary>
    Quote = 2
    Quota = 2
    ''' <summary>Small lengths, such as bar diameters.</summary>
    Millimetro = 3
    Momento = 4
    Momenti = 4
    ''' <summary>Stresses in materials.</summary>
    Tensioni = 5
    Tensione = 5
    TensDeform = 5
    FEMStress = 5
    ''' <summary>Pressures on and in the ground, cohesion.</summary>
    Pressione = 6
    PressionePiccola = 6
    carico_distribuito_unita_sup = 6
    energia_per_unita_volume = 6
    ''' <summary>Forces per unit length.</summary>
    ForzaLineare = 7
    carico_allineato = 7
    Carico_distribuito_nastriforme = 7
    ''' <summary>Forces per unit volume: unit weights, subgrade moduli.</summary>
    PesoSpecifico = 8
    PESO_SPECIFICO = 8
    ForzaPerUnitaDiVolume = 8
    ForceLength3 = 8
    ReaDestinataPerTerreno = 8
    Massa = 9
    ''' <summary>Bar areas.</summary>
    AreaFerro = 10
    configurabile1 = 10
    MassaVolume = 11
    ANGOLO_GRANDEZZE = 12
  End Enum

  Private Shared ReadOnly m_dim As UMis.Dimensione() = {
    UMis.Dimensione.Forza, UMis.Dimensione.Lunghezza, UMis.Dimensione.Lunghezza, UMis.Dimensione.Lunghezza,
    UMis.Dimensione.Momento, UMis.Dimensione.Pressione, UMis.Dimensione.Pressione, UMis.Dimensione.ForzaSuLunghezza,
    UMis.Dimensione.PesoDiVolume, UMis.Dimensione.Massa, UMis.Dimensione.Superficie, UMis.Dimensione.Volume,
    UMis.Dimensione.Angolo}

  ''' <summary>kN, m, m, mm, kN·m, MPa, kPa, kN/m, kN/m³, kg, cm², m³, °.</summary>
  Private Shared ReadOnly m_ipr As Integer() = {1, 1, 1, 2, 1, 3, 1, 1, 1, 1, 0, 1, 1}

  Private ReadOnly m_ind As Integer()

  Public Sub New()
    m_ind = CType(m_ipr.Clone(), Integer())
  End Sub

  ''' <summary>Dimension of a kind of value.</summary>
  Public Shared Function DimensioneTipologia(ByVal t As Tipologia) As UMis.Dimensione
    Return m_dim(CInt(t))
  End Function

  ''' <summary>Index of the unit a kind of value is written in, within its dimension.</summary>
  Public Property IndiceTipologia(ByVal t As Tipologia) As Integer
    Get
      Return m_ind(CInt(t))
    End Get
    Set(ByVal value As Integer)
      m_ind(CInt(t)) = value
    End Set
  End Property

  ''' <summary>Text of the number of a value (in the unit of the values, UMis.SistemaValori), in the unit of its kind.</summary>
  Public Function TestoNumero(ByVal v As Double, ByVal t As Tipologia, ByVal opz As UMis.OpzTestoNumero) As String
    Return UMis.TestoValore(v, DimensioneTipologia(t), IndiceTipologia(t), opz)
  End Function

  ''' <summary>Text of the symbol of the unit of a kind of value.</summary>
  Public Function TestoSimbolo(ByVal t As Tipologia, Optional ByVal opz As UMis.OpzTestoSimbolo = Nothing) As String
    Return UMis.TestoUnita(DimensioneTipologia(t), IndiceTipologia(t), opz)
  End Function

  ''' <summary>Number and symbol of a value (in the unit of the values), in the unit of its kind.</summary>
  Public Function TestoMisura(ByVal v As Double, ByVal t As Tipologia, ByVal opz As UMis.OpzTesto) As String
    Return UMis.TestoValoreUnita(v, DimensioneTipologia(t), IndiceTipologia(t), opz)
  End Function
End Class
