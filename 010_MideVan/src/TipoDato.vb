''' <summary>
''' Kind of a datum where an option of a number box asks for one; nessuno stands for none and,
''' given as the base order of OpzTestoNumero, is the usual -1 (a step of a tenth).
''' </summary>
Public Enum TipoDato
  nessuno = -1
End Enum
