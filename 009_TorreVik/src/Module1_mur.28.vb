' Declares the enumerations that describe wall sections, check types and results, design code
' options, seismic site classes, materials, load types and analysis cases, plus one function that
' turns a section shape into a display name. Only lin_txt_ has logic. The other members are plain
' enums whose values follow declaration order unless they are set explicitly. Several enums repeat
' another's member list in the same order, so their values line up one to one.
Partial Module Module1_mur
  Public Enum FormaSezione
    Rettangolare
    T_Simmetrica
    T_Rovescia_Simmetrica
    Poligonale
    T_Doppia_Simmetrica
  End Enum
  ''' <summary>
  ''' Picks the language by comparing lc case-insensitively with "en" and then "fr". Any other code,
  ''' including Nothing or a regional code such as "en-GB", falls through to the Italian names. The
  ''' English and French blocks have no Case Else, so a value outside the enum drops into the
  ''' Italian block and returns an empty string: CType(9, FormaSezione) with "en" gives "".
  ''' </summary>
  Public Function lin_txt_(ByVal v As FormaSezione, ByVal lc As String) As String
    If String.Compare(lc, "en", True) = 0 Then
      Select Case v
        Case FormaSezione.Rettangolare
          Return "Rectangular"
        Case FormaSezione.T_Simmetrica
          Return "T Beam"
        Case FormaSezione.T_Rovescia_Simmetrica
          Return "Inverted T-Beam"
        Case FormaSezione.Poligonale
          Return "Polygonal"
        Case FormaSezione.T_Doppia_Simmetrica
          Return "Double Tee"

      End Select
    End If
    If String.Compare(lc, "fr", True) = 0 Then
      Select Case v
        Case FormaSezione.Rettangolare
          Return "Rectangulaire"
        Case FormaSezione.T_Simmetrica
          Return "en T"
        Case FormaSezione.T_Rovescia_Simmetrica
          Return "en T inversé"
        Case FormaSezione.Poligonale
          Return "Polygonal"
        Case FormaSezione.T_Doppia_Simmetrica
          Return "en double T"
      End Select
    End If
    Select Case v
      Case FormaSezione.Rettangolare
        Return "Rettangolare"
      Case FormaSezione.T_Simmetrica
        Return "T Simmetrica"
      Case FormaSezione.T_Rovescia_Simmetrica
        Return "T Rovescia Simmetrica"
      Case FormaSezione.Poligonale
        Return "Poligonale"
      Case FormaSezione.T_Doppia_Simmetrica
        Return "T Doppia Simmetrica"
      Case Else
        Return ""
    End Select
  End Function
  ''' <summary>
  ''' Has the same members in the same order as FormaSezione, so an integer cast between the two
  ''' maps each shape to its namesake. For example, Poligonale is 3 in both.
  ''' </summary>
  Public Enum FormaContorno
    Rettangolare
    T_Simmetrica
    T_Rovescia_Simmetrica
    Poligonale
    T_Doppia_Simmetrica
  End Enum
  ''' <summary>
  ''' Nessuno is 0, so an unassigned field of this type reads as no check. Values are implicit and
  ''' sequential, so inserting a member in the middle shifts every later value.
  ''' </summary>
  Public Enum TipoVerificaMuro
    Nessuno
    FustoPressoFlessione
    FustoTaglio
    FustoTensioneLimCls
    FustoTensioneLimAcciaio
    FustoFessure
    FondPressoFlessione
    FondTaglio
    FondTensioneLimCls
    FondTensioneLimAcciaio
    FondFessure
    PaloPressoFlessione
    PaloTaglio
    PaloTensioneIdeale
    AliCAPPressoFlessione
    AliCAPTaglio
    AliCAPTensioneLimCls
    AliCAPTensioneLimAcciaio
    AliCAPFessure
    GeoCapacitaPortanteDrenata
    GeoCapacitaPortanteNonDrenata
    GeoScorrimentoDrenato
    GeoScorrimentoNonDrenato
    GeoRibaltamento
    GeoStabilitaGlobale
    Dente
    TiranteAcciaio
    TiranteBulbo
    PaloResistenzaCompressione  'per calcolo pali con metodo Ai e Zhang 2012 da IS_ProPali
    PaloResistenzaTrazione
    PaloResistenzaLaterale
    ArmaturaFissaggioTiro
    ArmaturaFissaggioTaglio
  End Enum
  ''' <summary>
  ''' Nessuno (0) is the default, so a fresh result stays distinct from both pass and fail.
  ''' </summary>
  Public Enum RisultatoVerificaMuro
    Nessuno
    Superata
    NonSuperata
  End Enum
  Public Enum NormativaUsata
    NTC
    EC
  End Enum
  ''' <summary>
  ''' approccio1 has value 0, one below the number in its name. The same offset holds in ApprocciEC
  ''' and for R1 to R4 in InsGammaR.
  ''' </summary>
  Public Enum ApprocciNTC
    approccio1
    approccio2
  End Enum
  Public Enum ApprocciEC
    approccio1
    approccio2
    approccio3
  End Enum
  Public Enum InsGammaA
    A1
    A2
    EQU
  End Enum
  Public Enum InsGammaM
    M1
    M2
  End Enum
  Public Enum InsGammaR
    R1
    R2
    R3
    R4
  End Enum
  Public Enum Sisma_CatSott 'categoria sottosuolo
    cat_A
    cat_B
    cat_C
    cat_D
    cat_E
  End Enum
  Public Enum Sisma_CatTopo 'categoria topografica
    categoria_T1
    categoria_T2
    categoria_T3
    categoria_T4
  End Enum
  Public Enum Sisma_TipoSpettroEC 'tipo spettro EC
    tipo_1
    tipo_2
  End Enum
  ''' <summary>
  ''' Repeats the five classes of Sisma_CatSott in order, so cat_A to cat_E are 0 to 4 in both
  ''' enums.
  ''' </summary>
  Public Enum Sisma_CoeTerrEC
    cat_A
    cat_B
    cat_C
    cat_D
    cat_E
  End Enum
  Public Enum TipoMaterialeContorno
    CA
    ACC
    CAP
    Aria
  End Enum
  Public Enum Cond_Amb
    ordinario
    aggressivo
    molto_aggressivo
  End Enum
  Public Enum Tipo_Appl
    muro
    mens_m
    mens_v
    mens_f_m
    mens_f_v
    ctrf_m
    ctrf_v
    terreno
  End Enum
  Public Enum Tipo_Car
    libero
    veticale
  End Enum
  ''' <summary>
  ''' Each member shared with Tipo_CarT carries the same number it has there, so a cast between them
  ''' keeps the member. For example, variabile is 3 and variabile_Vento is 12 in both. Values 1, 2
  ''' and 16 have no member here, and tutti at 1000 lies outside the 0 to 19 range of Tipo_CarT.
  ''' </summary>
  Public Enum Tipo_CarP
    nessuno = 0
    variabile = 3
    variabile_Categoria_A = 4
    variabile_Categoria_B = 5
    variabile_Categoria_C = 6
    variabile_Categoria_D = 7
    variabile_Categoria_E = 8
    variabile_Categoria_F = 9
    variabile_Categoria_G = 10
    variabile_Categoria_H = 11
    variabile_Vento = 12
    variabile_Neve_min_1000m = 13
    variabile_Neve_mag_1000m = 14
    variabile_Variazioni_Termiche = 15
    variabili_da_traffico_tandem = 17
    variabili_da_traffico_distribuiti = 18
    variabili_da_traffico_folla = 19
    tutti = 1000
  End Enum
  ''' <summary>
  ''' Values are implicit, 0 to 19 in declaration order. Reordering these members would break the
  ''' match with the explicit numbers in Tipo_CarP.
  ''' </summary>
  Public Enum Tipo_CarT
    nessuno
    permanente_strutturale
    permanente_non_strutturale
    variabile
    variabile_Categoria_A
    variabile_Categoria_B
    variabile_Categoria_C
    variabile_Categoria_D
    variabile_Categoria_E
    variabile_Categoria_F
    variabile_Categoria_G
    variabile_Categoria_H
    variabile_Vento
    variabile_Neve_min_1000m
    variabile_Neve_mag_1000m
    variabile_Variazioni_Termiche
    eccezionale
    variabili_da_traffico_tandem
    variabili_da_traffico_distribuiti
    variabili_da_traffico_folla
  End Enum
  Public Enum Tipo_Filo
    a_valle
    a_monte
    a_niente
  End Enum
  Public Enum Tipo_Muro
    a_ca
    a_muratura
    a_fusmur_fonca
  End Enum
  Public Enum Tipo_Palo
    infisso
    trivellato
    elica_continua
    micropalo
  End Enum
  Public Enum Tipo_Ter
    coesivo
    non_coesivo
    roccia
  End Enum
  ''' <summary>
  ''' Tens_Amm is 0, so it is the value an unset field of this type holds.
  ''' </summary>
  Public Enum tipo_cas
    Tens_Amm
    SLU
    Caratteristica
    Frequente
    Quasi_Perm
    SLD
    Non_Utiliz
    Spo_Sis
    SLU_GEO
    SLU_EQU
    SLV
    altro
  End Enum
End Module
