''' <summary>
''' A quantity: its dimension, its kind and the factor that turns its values into the unit of the values (UMis.SistemaValori).
''' </summary>
<Serializable()> Public Class UMisGrandezza
  ''' <summary>
  ''' Name of the quantity; the ones built by DaDimensione leave it empty.
  ''' </summary>
  Private m_nom As String
  Private m_dim As UMis.Dimensione
  Private m_tip As UMis.TipoDimensione
  ''' <summary>
  ''' ValoreInUnita multiplies by this and ValoreDaUnita divides by it, so a factor of 1 means
  ''' values are already in the unit of the values, and a zero factor makes ValoreDaUnita return
  ''' infinity or NaN.
  ''' </summary>
  Private m_fat As Double

  Public Sub New(ByVal nome As String, ByVal dimensione As UMis.Dimensione, ByVal tipo As UMis.TipoDimensione, ByVal fattore As Double)
    m_nom = nome
    m_dim = dimensione
    m_tip = tipo
    m_fat = fattore
  End Sub

  Public Shared Function DaDimensione(ByVal dimensione As UMis.Dimensione, ByVal tipo As UMis.TipoDimensione, ByVal fattore As Double) As UMisGrandezza
    ' Each call builds a new object, so the shared properties below give equal but distinct
    ' instances that cannot be compared by reference.
    Return New UMisGrandezza(String.Empty, dimensione, tipo, fattore)
  End Function

  Public Shared ReadOnly Property Nessuna() As UMisGrandezza
    Get
      ' Nessuna and Adimensionale build the same dimensionless quantity with factor 1.
      Return DaDimensione(UMis.Dimensione.Nessuna, UMis.TipoDimensione.Nessuna, 1.0)
    End Get
  End Property

  Public Shared ReadOnly Property Adimensionale() As UMisGrandezza
    Get
      Return DaDimensione(UMis.Dimensione.Nessuna, UMis.TipoDimensione.Nessuna, 1.0)
    End Get
  End Property

  Public Shared ReadOnly Property Lunghezza() As UMisGrandezza
    Get
      ' Every named quantity below has the Generica tag and factor 1: its values are taken as
      ' already in the unit of the values.
      Return DaDimensione(UMis.Dimensione.Lunghezza, UMis.TipoDimensione.Generica, 1.0)
    End Get
  End Property

  Public Shared ReadOnly Property Superficie() As UMisGrandezza
    Get
      Return DaDimensione(UMis.Dimensione.Superficie, UMis.TipoDimensione.Generica, 1.0)
    End Get
  End Property

  Public Shared ReadOnly Property Volume() As UMisGrandezza
    Get
      Return DaDimensione(UMis.Dimensione.Volume, UMis.TipoDimensione.Generica, 1.0)
    End Get
  End Property

  Public Shared ReadOnly Property AngoloPiano() As UMisGrandezza
    Get
      Return DaDimensione(UMis.Dimensione.Angolo, UMis.TipoDimensione.Generica, 1.0)
    End Get
  End Property

  Public Shared ReadOnly Property Massa() As UMisGrandezza
    Get
      Return DaDimensione(UMis.Dimensione.Massa, UMis.TipoDimensione.Generica, 1.0)
    End Get
  End Property

  Public Shared ReadOnly Property PesoDiVolume() As UMisGrandezza
    Get
      Return DaDimensione(UMis.Dimensione.PesoDiVolume, UMis.TipoDimensione.Generica, 1.0)
    End Get
  End Property

  Public Shared ReadOnly Property Tempo() As UMisGrandezza
    Get
      Return DaDimensione(UMis.Dimensione.Tempo, UMis.TipoDimensione.Generica, 1.0)
    End Get
  End Property

  Public Shared ReadOnly Property Velocita() As UMisGrandezza
    Get
      Return DaDimensione(UMis.Dimensione.Velocita, UMis.TipoDimensione.Generica, 1.0)
    End Get
  End Property

  Public Shared ReadOnly Property Energia() As UMisGrandezza
    Get
      Return DaDimensione(UMis.Dimensione.Energia, UMis.TipoDimensione.Generica, 1.0)
    End Get
  End Property

  Public ReadOnly Property Nome() As String
    Get
      Return m_nom
    End Get
  End Property

  Public ReadOnly Property Dimensione() As UMis.Dimensione
    Get
      Return m_dim
    End Get
  End Property

  Public ReadOnly Property Tipo() As UMis.TipoDimensione
    Get
      Return m_tip
    End Get
  End Property

  ''' <summary>Factor that turns a value of this quantity into the unit of the values (UMis.SistemaValori).</summary>
  Public ReadOnly Property Fattore() As Double
    Get
      Return m_fat
    End Get
  End Property

  ''' <summary>A value of this quantity expressed in unit i of its dimension.</summary>
  Public Function ValoreInUnita(ByVal v As Double, ByVal i As Integer) As Double
    ' In SI, Lunghezza with i = 0 (cm, factor 0.01) turns 2.5 into 2.5 * 1 / 0.01 = 250; with i
    ' below 0, FattoreUnita gives 1 and the value is only scaled by m_fat.
    Return v * m_fat / UMis.FattoreUnita(m_dim, i)
  End Function

  ''' <summary>The value of this quantity given in unit i of its dimension.</summary>
  Public Function ValoreDaUnita(ByVal vu As Double, ByVal i As Integer) As Double
    ' This is the inverse of ValoreInUnita: 250 cm gives 250 * 0.01 / 1 = 2.5, so a round trip
    ' returns the start value up to rounding.
    Return vu * UMis.FattoreUnita(m_dim, i) / m_fat
  End Function

  ''' <summary>Symbol of unit i of its dimension.</summary>
  Public Function SimboloUnita(ByVal i As Integer) As String
    ' The symbol does not depend on m_fat; an index beyond the list takes the nearest end.
    Return UMis.SimboloUnita(m_dim, i)
  End Function
End Class
