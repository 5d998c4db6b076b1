''' <summary>
''' A unit system: the unit chosen for each dimension, used to write quantities as text.
''' </summary>
Public Class UMisSistema
  Private ReadOnly m_ind As New Dictionary(Of UMis.Dimensione, Integer)

  ''' <summary>Each dimension starts with its SI unit, angles in degrees.</summary>
  Public Sub New()
  End Sub

  ''' <summary>Index of the unit chosen for a dimension.</summary>
  Public Property IndiceUnita(ByVal d As UMis.Dimensione) As Integer
    Get
      Dim i As Integer
      If m_ind.TryGetValue(d, i) Then Return i
      Return UMis.IndiceUnitaPredefinito(d)
    End Get
    Set(ByVal value As Integer)
      m_ind(d) = value
    End Set
  End Property

  ''' <summary>Text of the number of a value of g, in the unit chosen for its dimension.</summary>
  Public Function TestoNumero(ByVal v As Double, ByVal g As UMisGrandezza, ByVal opz As UMis.OpzTestoNumero) As String
    Return UMis.TestoValore(v * g.Fattore, g.Dimensione, IndiceUnita(g.Dimensione), opz)
  End Function

  ''' <summary>Text of the symbol of the unit chosen for the dimension of g.</summary>
  Public Function TestoSimbolo(ByVal g As UMisGrandezza, ByVal opz As UMis.OpzTestoSimbolo) As String
    Return UMis.TestoUnita(g.Dimensione, IndiceUnita(g.Dimensione), opz)
  End Function

  ''' <summary>Number and symbol of a value of g.</summary>
  Public Function TestoMisura(ByVal v As Double, ByVal g As UMisGrandezza, ByVal opz As UMis.OpzTesto) As String
    Return UMis.TestoValoreUnita(v * g.Fattore, g.Dimensione, IndiceUnita(g.Dimensione), opz)
  End Function
End Class
