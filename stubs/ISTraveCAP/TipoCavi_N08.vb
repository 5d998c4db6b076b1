' Stand-in for the enum of prestressing tendon kinds (NTC08 11.3.3) of the beam program that
' DlgNormaN08 belongs to; that program is not in this repository. The dialog lists the kinds in
' this order and stores the list position.

Public Enum TipoCavi_N08
    Filo_Trafilato = 0
    Treccia = 1
    Trefolo = 2
End Enum
