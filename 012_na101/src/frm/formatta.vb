' Converts and formats numbers for display, driven by a compact command string. A table of
' multiplying unit-conversion factors feeds format_convertiunitadastringa, which picks one factor
' by finding a "(cu_from_to)" code in the command string. formatta2_ scales the value, applies
' that conversion, then handles significant digits, rounding, decimal padding, fixed width, a
' trailing-dot option and a suffix, each triggered by a bracketed command such as "(cd_3)" or
' "(fd_10)". posizionepunto_ and stringadicoda are helpers for those steps, and testoformattato_
' pads plain text to a width with left, centre or right alignment. Bad commands and unknown
' conversion codes are reported through a modal message box rather than returned to the caller.
Imports na101.VarBan

Namespace frm
''' <summary>
''' The module holds only constants and procedures, with no mutable module-level fields, so every
''' call works only on its own arguments and results do not depend on earlier calls.
''' </summary>
Module formatta
    ''' <summary>
    ''' Title of every message box raised in this module, so all format and conversion errors show
    ''' the same caption.
    ''' </summary>
    Private Const TITOLOMSG As String = "DOLMENWIN - FORMATTA"
    Public Const frm_gg As Double = 9.80665          'accelerazione di gravit'
    Public Const frm_gn As Double = 10               'accelerazione di gravit'   (solo a livello tecnico)
    '
    '**********************************************************************************
    '****** fattori di conversione delle unita di misura   *******
    '
    Public Const frm_m_cm As Double = 100
    ''' <summary>
    ''' Length factors. Each constant multiplies a value in the first unit of its name to give the
    ''' second unit, and the block pairs each factor with its inverse, e.g. 250 cm times frm_cm_m
    ''' 0.01 gives 2.5 m, and 2.5 times frm_m_cm gives back 250.
    ''' </summary>
    Public Const frm_cm_m As Double = 0.01
    Public Const frm_cm_in As Double = 0.39370079
    Public Const frm_in_cm As Double = 2.539999983236
    Public Const frm_cm_ft As Double = 0.032808399
    Public Const frm_ft_cm As Double = 30.479999953670397
    Public Const frm_m_mm As Double = 1000
    Public Const frm_mm_m As Double = 0.001
    Public Const frm_cm_mm As Double = 10
    Public Const frm_mm_cm As Double = 0.1
    '
    Public Const frm_cm2_m2 As Double = 0.0001
    Public Const frm_m2_cm2 As Double = 10000
    Public Const frm_cm2_mm2 As Double = 100
    Public Const frm_mm2_cm2 As Double = 0.01
    Public Const frm_cm2_in2 As Double = 0.15500031
    Public Const frm_in2_cm2 As Double = 6.4516
    Public Const frm_cm2_ft2 As Double = 0.001076387
    Public Const frm_ft2_cm2 As Double = 929.0304
    '
    Public Const frm_cm3_m3 As Double = 0.000001
    Public Const frm_m3_cm3 As Double = 1000000
    '
    Public Const frm_cm4_m4 As Double = 0.00000001
    Public Const frm_cm4_mm4 As Double = 10000
    '
    Public Const frm_n_kgf As Double = 0.10197162129779283      '1/9.80665
    ''' <summary>
    ''' Force factors between kgf and N use 9.80665, the same value as frm_gg, with frm_n_kgf as its
    ''' reciprocal.
    ''' </summary>
    Public Const frm_kgf_n As Double = 9.80665
    '
    Public Const frm_kgf_daN As Double = 0.9806649999999999
    Public Const frm_daN_kgf As Double = 1.0197162129779282
    '
    Public Const frm_kn_kgf As Double = 101.97162129779284
    Public Const frm_kgf_kn As Double = 0.00980665
    Public Const frm_kgf_mn As Double = 9.806649999999999E-06
    Public Const frm_mn_kgf As Double = 101971.62129779284
    Public Const frm_kgf_gf As Double = 1000
    Public Const frm_gf_kgf As Double = 0.001
    Public Const frm_kgf_tf As Double = 0.001
    Public Const frm_tf_kgf As Double = 1000
    Public Const frm_kgf_lbf As Double = 2.2046223
    Public Const frm_lbf_kgf As Double = 0.45359243
    '
    Public Const frm_n_daN As Double = 0.1
    Public Const frm_daN_n As Double = 10
    Public Const frm_kn_daN As Double = 100
    Public Const frm_daN_kn As Double = 0.01
    Public Const frm_daN_mn As Double = 0.00001
    Public Const frm_mn_daN As Double = 100000
    Public Const frm_daN_gf As Double = 1019.7162129779282
    Public Const frm_gf_daN As Double = 0.000980665
    Public Const frm_daN_tf As Double = 0.0010197162129779282
    Public Const frm_tf_daN As Double = 980.665
    Public Const frm_daN_lbf As Double = 2.24808910280269
    Public Const frm_lbf_daN As Double = 0.44482222036595
    '
    Public Const frm_kgfcm_knm As Double = 0.0000980665
    Public Const frm_knm_kgfcm As Double = 10197.162129779283
    Public Const frm_kgfcm_kncm As Double = 0.00980665
    Public Const frm_kncm_kgfcm As Double = 101.97162129779284
    Public Const frm_kgfcm_kgfm As Double = 0.01
    Public Const frm_kgfm_kgfcm As Double = 100
    Public Const frm_kgfcm_ncm As Double = 9.80665
    Public Const frm_ncm_kgfcm As Double = 0.10197162129779283
    Public Const frm_kgfcm_nm As Double = 0.0980665
    Public Const frm_nm_kgfcm As Double = 10.197162129779283
    Public Const frm_kgfcm_lbfin As Double = 0.8679615411616171
    Public Const frm_lbfin_kgfcm As Double = 1.1521247722
    Public Const frm_kgfcm_lbfft As Double = 0.0723301280626977
    Public Const frm_lbfft_kgfcm As Double = 13.8254972664
    '
    Public Const frm_daNcm_knm As Double = 0.0001
    Public Const frm_knm_daNcm As Double = 10000
    Public Const frm_daNcm_kncm As Double = 0.01
    Public Const frm_kncm_daNcm As Double = 100
    Public Const frm_daNcm_daNm As Double = 0.01
    Public Const frm_daNm_daNcm As Double = 100
    Public Const frm_daNcm_ncm As Double = 10
    Public Const frm_Ncm_daNcm As Double = 0.1
    Public Const frm_daNcm_nm As Double = 0.1
    Public Const frm_nm_daNcm As Double = 10
    Public Const frm_daNcm_kgfcm As Double = 1.0197162129779282
    Public Const frm_kgfcm_daNcm As Double = 0.9806649999999999
    Public Const frm_daNcm_kgfm As Double = 0.010197162129779282
    Public Const frm_kgfm_daNcm As Double = 98.06649999999999
    Public Const frm_daNcm_tfm As Double = 1.0197162129779282E-05
    Public Const frm_tfm_daNcm As Double = 98066.5
    Public Const frm_daNcm_lbfin As Double = 0.8850744557638104
    Public Const frm_lbfin_daNcm As Double = 1.129848439729513
    Public Const frm_daNcm_lbfft As Double = 0.07375620427230267
    Public Const frm_lbfft_daNcm As Double = 13.558181276754155
    '
    Public Const frm_kgf8cm_kn8m As Double = 0.9806649999999999
    Public Const frm_kn8m_kgf8cm As Double = 1.0197162129779282
    Public Const frm_kgf8cm_kgf8m As Double = 100
    Public Const frm_kgf8m_kgf8cm As Double = 0.01
    Public Const frm_kgf8cm_N8mm As Double = 0.9806649999999999
    Public Const frm_N8mm_kgf8cm As Double = 1.0197162129779282
    Public Const frm_kgf8cm_N8cm As Double = 9.80665
    Public Const frm_N8cm_kgf8cm As Double = 0.10197162129779283
    Public Const frm_kgf8cm_N8m As Double = 980.665
    Public Const frm_N8m_kgf8cm As Double = 0.0010197162129779282
    Public Const frm_kgf8cm_KN8mm As Double = 0.000980665
    Public Const frm_KN8mm_kgf8cm As Double = 1019.7162129779283
    Public Const frm_kgf8cm_KN8cm As Double = 0.00980665
    Public Const frm_KN8cm_kgf8cm As Double = 101.97162129779284
    Public Const frm_Kgf8cm_MN8mm As Double = 9.806649999999999E-07
    Public Const frm_MN8mm_Kgf8cm As Double = 1019716.2129779283
    Public Const frm_Kgf8cm_MN8cm As Double = 9.806649999999999E-06
    Public Const frm_MN8cm_Kgf8cm As Double = 101971.62129779284
    Public Const frm_Kgf8cm_MN8m As Double = 0.000980665
    Public Const frm_MN8m_Kgf8cm As Double = 1019.7162129779283
    Public Const frm_Kgf8cm_lbf8in As Double = 5.599740605041712
    Public Const frm_lbf8in_Kgf8cm As Double = 0.17857969685039368
    Public Const frm_Kgf8cm_lbf8ft As Double = 67.19688760186072
    Public Const frm_lbf8ft_Kgf8cm As Double = 0.014881641404199475
    '
    Public Const frm_daN8cm_kn8m As Double = 1
    Public Const frm_kn8m_daN8cm As Double = 1
    Public Const frm_daN8cm_daN8m As Double = 100
    Public Const frm_daN8m_daN8cm As Double = 0.01
    Public Const frm_daN8cm_N8mm As Double = 1
    Public Const frm_N8mm_daN8cm As Double = 1
    Public Const frm_daN8cm_N8cm As Double = 10
    Public Const frm_N8cm_daN8cm As Double = 0.1
    Public Const frm_daN8cm_N8m As Double = 1000
    Public Const frm_N8m_daN8cm As Double = 0.001
    Public Const frm_daN8cm_KN8mm As Double = 0.001
    Public Const frm_KN8mm_daN8cm As Double = 1000
    Public Const frm_daN8cm_KN8cm As Double = 0.01
    Public Const frm_KN8cm_daN8cm As Double = 100
    Public Const frm_daN8cm_MN8mm As Double = 0.000001
    Public Const frm_MN8mm_daN8cm As Double = 1000000
    Public Const frm_daN8cm_MN8cm As Double = 0.00001
    Public Const frm_MN8cm_daN8cm As Double = 100000
    Public Const frm_daN8cm_MN8m As Double = 0.001
    Public Const frm_MN8m_daN8cm As Double = 1000
    Public Const frm_kgf8cm_daN8cm As Double = 0.9806649999999999
    Public Const frm_daN8cm_kgf8cm As Double = 1.0197162129779282
    Public Const frm_kgf8m_daN8cm As Double = 0.009806649999999998
    Public Const frm_daN8cm_kgf8m As Double = 101.97162129779284
    Public Const frm_tf8m_daN8cm As Double = 9.806649999999998
    Public Const frm_daN8cm_tf8m As Double = 0.10197162129779283
    Public Const frm_daN8cm_lbf8in As Double = 5.710146283431866
    Public Const frm_lbf8in_daN8cm As Double = 0.17512685841179132
    Public Const frm_daN8cm_lbf8ft As Double = 68.52175574927291
    Public Const frm_lbf8ft_daN8cm As Double = 0.014593904867649278
    '
    Public Const frm_cm8s_m8s As Double = 0.01
    Public Const frm_m8s_cm8s As Double = 100
    Public Const frm_cm8s_km8h As Double = 0.036
    Public Const frm_km8h_cm8s As Double = 27.77777777777778
    Public Const frm_cm8s_ft8s As Double = 0.032808399
    Public Const frm_ft8s_cm8s As Double = 30.48
    Public Const frm_cm8s_in8s As Double = 0.39370079
    Public Const frm_in8s_cm8s As Double = 2.54
    '
    Public Const frm_kgf8cm2_kgf8m2 As Double = 10000
    Public Const frm_kgf8cm2_tf8cm2 As Double = 0.001
    Public Const frm_kgf8cm2_tf8m2 As Double = 10
    Public Const frm_kgf8cm2_n8mm2 As Double = 0.0980665
    Public Const frm_kgf8cm2_n8cm2 As Double = 9.80665
    Public Const frm_kgf8cm2_n8m2 As Double = 98066.5
    Public Const frm_kgf8cm2_pa As Double = 98066.5
    Public Const frm_kgf8cm2_kn8mm2 As Double = 0.0000980665
    Public Const frm_kgf8cm2_gpa As Double = 0.0000980665
    Public Const frm_kgf8cm2_kn8cm2 As Double = 0.00980665
    Public Const frm_kgf8cm2_kn8m2 As Double = 98.06649999999999
    Public Const frm_kgf8cm2_kpa As Double = 98.06649999999999
    Public Const frm_kgf8cm2_mn8mm2 As Double = 9.80665E-08
    Public Const frm_kgf8cm2_mn8cm2 As Double = 9.806649999999999E-06
    Public Const frm_kgf8cm2_mpa As Double = 0.0980665
    Public Const frm_kgf8cm2_mn8m2 As Double = 0.0980665
    Public Const frm_kgf8cm2_atm As Double = 0.96784
    Public Const frm_kgf8cm2_lbf8in2 As Double = 14.223
    Public Const frm_kgf8cm2_lbf8ft2 As Double = 2048.1614
    Public Const frm_kgf8cm2_klbf8ft2 As Double = 2.0481614
    Public Const frm_kgf8cm2_dyn8m2 As Double = 9.80665E+09
    '
    Public Const frm_kgf8m2_kgf8cm2 As Double = 0.0001
    Public Const frm_tf8cm2_kgf8cm2 As Double = 1000
    Public Const frm_tf8m2_kgf8cm2 As Double = 0.1
    Public Const frm_n8mm2_kgf8cm2 As Double = 10.197162129779283
    Public Const frm_n8cm2_kgf8cm2 As Double = 0.10197162129779283
    Public Const frm_pa_kgf8cm2 As Double = 1.0197162129779284E-05
    Public Const frm_pa_kgf8m2 As Double = 0.10197162129779283
    Public Const frm_n8m2_kgf8cm2 As Double = 1.0197162129779284E-05
    Public Const frm_kn8mm2_kgf8cm2 As Double = 10197.162129779283
    Public Const frm_gpa_kgf8cm2 As Double = 10197.162129779283
    Public Const frm_kn8cm2_kgf8cm2 As Double = 101.97162129779284
    Public Const frm_kpa_kgf8cm2 As Double = 0.010197162129779284
    Public Const frm_kn8m2_kgf8cm2 As Double = 0.010197162129779284
    Public Const frm_mn8mm2_kgf8cm2 As Double = 10197162.129779283
    Public Const frm_mn8cm2_kgf8cm2 As Double = 101971.62129779284
    Public Const frm_mn8m2_kgf8cm2 As Double = 10.197162129779283
    Public Const frm_mpa_kgf8cm2 As Double = 10.197162129779283
    Public Const frm_atm_kgf8cm2 As Double = 1.033228632831873
    Public Const frm_lbf8in2_kgf8cm2 As Double = 0.07030865499542993
    Public Const frm_lbf8ft2_kgf8cm2 As Double = 0.00048824277227370853
    Public Const frm_klbf8ft2_kgf8cm2 As Double = 0.4882427722737085
    Public Const frm_dyn8m2_kgf8cm2 As Double = 1.0197162129779282E-10
    '
    Public Const frm_daN8cm2_daN8mm2 As Double = 0.01
    Public Const frm_daN8cm2_daN8m2 As Double = 10000
    Public Const frm_daN8cm2_kgf8m2 As Double = 10197.162129779283
    Public Const frm_daN8cm2_tf8cm2 As Double = 0.0010197162129779282
    Public Const frm_daN8cm2_tf8m2 As Double = 10.197162129779283
    Public Const frm_daN8cm2_n8mm2 As Double = 0.1
    Public Const frm_daN8cm2_n8cm2 As Double = 10
    Public Const frm_daN8cm2_n8m2 As Double = 100000
    Public Const frm_daN8cm2_pa As Double = 100000
    Public Const frm_daN8cm2_kn8mm2 As Double = 0.0001
    Public Const frm_daN8cm2_gpa As Double = 0.0001
    Public Const frm_daN8cm2_kn8cm2 As Double = 0.01
    Public Const frm_daN8cm2_kn8m2 As Double = 100
    Public Const frm_daN8cm2_kpa As Double = 100
    Public Const frm_daN8cm2_mn8mm2 As Double = 0.0000001
    Public Const frm_daN8cm2_mn8cm2 As Double = 0.00001
    Public Const frm_daN8cm2_mpa As Double = 0.1
    Public Const frm_daN8cm2_mn8m2 As Double = 0.1
    Public Const frm_daN8cm2_atm As Double = 0.9869221395685581
    Public Const frm_daN8cm2_lbf8in2 As Double = 14.503423697185074
    Public Const frm_daN8cm2_lbf8ft2 As Double = 2088.5433863755716
    Public Const frm_daN8cm2_klbf8ft2 As Double = 2.088543386375572
    Public Const frm_daN8cm2_dyn8m2 As Double = 10000000000
    '
    Public Const frm_daN8mm2_daN8cm2 As Double = 100
    Public Const frm_daN8m2_daN8cm2 As Double = 0.0001
    Public Const frm_kgf8m2_daN8cm2 As Double = 0.0000980665
    Public Const frm_tf8cm2_daN8cm2 As Double = 980.665
    Public Const frm_tf8m2_daN8cm2 As Double = 0.0980665
    Public Const frm_n8mm2_daN8cm2 As Double = 10
    Public Const frm_n8cm2_daN8cm2 As Double = 0.1
    Public Const frm_pa_daN8cm2 As Double = 0.00001
    Public Const frm_pa_daN8m2 As Double = 0.1
    Public Const frm_n8m2_daN8cm2 As Double = 0.00001
    Public Const frm_kn8mm2_daN8cm2 As Double = 10000
    Public Const frm_gpa_daN8cm2 As Double = 10000
    Public Const frm_kn8cm2_daN8cm2 As Double = 100
    Public Const frm_kpa_daN8cm2 As Double = 0.01
    Public Const frm_kn8m2_daN8cm2 As Double = 0.01
    Public Const frm_mn8mm2_daN8cm2 As Double = 10000000
    Public Const frm_mn8cm2_daN8cm2 As Double = 100000
    Public Const frm_mn8m2_daN8cm2 As Double = 10
    Public Const frm_mpa_daN8cm2 As Double = 10
    Public Const frm_atm_daN8cm2 As Double = 1.0132511572160687
    Public Const frm_lbf8in2_daN8cm2 As Double = 0.06894923715109329
    Public Const frm_lbf8ft2_daN8cm2 As Double = 0.0004788025982717964
    Public Const frm_klbf8ft2_daN8cm2 As Double = 0.47880259827179633
    Public Const frm_dyn8m2_daN8cm2 As Double = 0.0000000001
    '
    Public Const frm_kgf8m3_kgf8cm3 As Double = 0.000001
    Public Const frm_gf8cm3_kgf8cm3 As Double = 0.001
    Public Const frm_gf8m3_kgf8cm3 As Double = 0.000000001
    Public Const frm_tf8cm3_kgf8cm3 As Double = 1000
    Public Const frm_tf8m3_kgf8cm3 As Double = 0.001
    Public Const frm_n8cm3_kgf8cm3 As Double = 0.10197162129779283
    Public Const frm_n8m3_kgf8cm3 As Double = 1.0197162129779283E-07
    Public Const frm_kn8cm3_kgf8cm3 As Double = 101.97162129779284
    Public Const frm_kn8m3_kgf8cm3 As Double = 0.00010197162129779283
    Public Const frm_mn8cm3_kgf8cm3 As Double = 101971.62129779284
    Public Const frm_mn8m3_kgf8cm3 As Double = 0.10197162129779283
    Public Const frm_lbf8in3_kgf8cm3 As Double = 0.027679905
    Public Const frm_lbf8ft3_kgf8cm3 As Double = 0.000016018463
    '
    Public Const frm_kgf8cm3_kgf8m3 As Double = 1000000
    Public Const frm_kgf8cm3_gf8cm3 As Double = 1000
    Public Const frm_kgf8cm3_gf8m3 As Double = 1000000000
    Public Const frm_kgf8cm3_tf8cm3 As Double = 0.001
    Public Const frm_kgf8cm3_tf8m3 As Double = 1000
    Public Const frm_kgf8cm3_n8cm3 As Double = 9.80665
    Public Const frm_kgf8cm3_n8m3 As Double = 9806650
    Public Const frm_kgf8cm3_kn8cm3 As Double = 0.00980665
    Public Const frm_kgf8cm3_kn8m3 As Double = 9806.65
    Public Const frm_kgf8cm3_mn8cm3 As Double = 9.806649999999999E-06
    Public Const frm_kgf8cm3_mn8m3 As Double = 9.80665
    Public Const frm_kgf8cm3_lbf8in3 As Double = 36.12729162184625
    Public Const frm_kgf8cm3_lbf8ft3 As Double = 62427.96203356089
    '
    Public Const frm_daN8m3_daN8cm3 As Double = 0.000001
    Public Const frm_gf8cm3_daN8cm3 As Double = 0.000980665
    Public Const frm_gf8m3_daN8cm3 As Double = 9.806650000000001E-10
    Public Const frm_tf8cm3_daN8cm3 As Double = 980.665
    Public Const frm_tf8m3_daN8cm3 As Double = 0.000980665
    Public Const frm_n8cm3_daN8cm3 As Double = 0.1
    Public Const frm_n8m3_daN8cm3 As Double = 1.0000000000000001E-07
    Public Const frm_kn8cm3_daN8cm3 As Double = 100
    Public Const frm_kn8m3_daN8cm3 As Double = 0.0001
    Public Const frm_mn8cm3_daN8cm3 As Double = 100000
    Public Const frm_mn8m3_daN8cm3 As Double = 0.1
    Public Const frm_lbf8in3_daN8cm3 As Double = 0.027144714036825
    Public Const frm_lbf8ft3_daN8cm3 As Double = 0.000015708746017895
    '
    Public Const frm_daN8cm3_daN8m3 As Double = 1000000
    Public Const frm_daN8cm3_gf8cm3 As Double = 1019.7162129779282
    Public Const frm_daN8cm3_gf8m3 As Double = 1019716212.9779283
    Public Const frm_daN8cm3_tf8cm3 As Double = 0.0010197162129779282
    Public Const frm_daN8cm3_tf8m3 As Double = 1019.7162129779282
    Public Const frm_daN8cm3_n8cm3 As Double = 10
    Public Const frm_daN8cm3_n8m3 As Double = 10000000
    Public Const frm_daN8cm3_kn8cm3 As Double = 0.01
    Public Const frm_daN8cm3_kn8m3 As Double = 10000
    Public Const frm_daN8cm3_mn8cm3 As Double = 0.00001
    Public Const frm_daN8cm3_mn8m3 As Double = 10
    Public Const frm_kgf8cm3_daN8cm3 As Double = 0.9806649999999999
    Public Const frm_daN8cm3_kgf8cm3 As Double = 1.0197162129779282
    Public Const frm_kgf8m3_daN8cm3 As Double = 9.806649999999999E-07
    Public Const frm_daN8cm3_kgf8m3 As Double = 1019716.2129779282
    Public Const frm_daN8cm3_lbf8in3 As Double = 36.83958499777829
    Public Const frm_daN8cm3_lbf8ft3 As Double = 63658.805028792594
    '
    Public Const frm_W8mK_W8cmK As Double = 0.01
    Public Const frm_W8cmK_W8mK As Double = 100

    ''' <summary>
    ''' Multiplies the caller's valore in place by the factor chosen from the "(cu_from_to)" code in
    ''' operazioni. nc is a working flag for the match, and the value it ends with is roughly the
    ''' negative decimal order of the factor applied, e.g. -2 for the factor 100. If no code
    ''' matches, valore is left unchanged and an error box appears.
    ''' </summary>
    Sub format_convertiunitadastringa(ByRef valore As Double, ByVal operazioni As String, ByVal nc As Integer)
        ' Any incoming nc is discarded. 100 is a sentinel meaning that no branch matched, and the
        ' checks after the chain test for it.
        nc = 100
        '
        If InStr(1, LCase(operazioni), "(cu_m_cm)", vbTextCompare) > 0 Then
            ' The first matching branch wins when operazioni holds several codes. Each search
            ' token includes both parentheses, so "(cu_kgf/cm_kn/m)" cannot match inside
            ' "(cu_kgf/cm_kn/mm)". Example: "(cu_m_cm)" with valore 2.5 gives 250 and nc -2.
            valore = valore * frm_m_cm
            nc = -2
        ElseIf InStr(1, LCase(operazioni), "(cu_cm_m)", vbTextCompare) > 0 Then
            valore = valore * frm_cm_m
            nc = 2
        ElseIf InStr(1, LCase(operazioni), "(cu_cm_in)", vbTextCompare) > 0 Then
            valore = valore * frm_cm_in
            nc = -1
        ElseIf InStr(1, LCase(operazioni), "(cu_in_cm)", vbTextCompare) > 0 Then
            valore = valore * frm_in_cm
            nc = 1
        ElseIf InStr(1, LCase(operazioni), "(cu_cm_ft)", vbTextCompare) > 0 Then
            valore = valore * frm_cm_ft
            nc = -2
        ElseIf InStr(1, LCase(operazioni), "(cu_ft_cm)", vbTextCompare) > 0 Then
            valore = valore * frm_ft_cm
            nc = 2
        ElseIf InStr(1, LCase(operazioni), "(cu_m_mm)", vbTextCompare) > 0 Then
            valore = valore * frm_m_mm
            nc = -3
        ElseIf InStr(1, LCase(operazioni), "(cu_mm_m)", vbTextCompare) > 0 Then
            valore = valore * frm_mm_m
            nc = 3
        ElseIf InStr(1, LCase(operazioni), "(cu_cm_mm)", vbTextCompare) > 0 Then
            valore = valore * frm_cm_mm
            nc = -1
        ElseIf InStr(1, LCase(operazioni), "(cu_mm_cm)", vbTextCompare) > 0 Then
            valore = valore * frm_mm_cm
            nc = 1
        ElseIf InStr(1, LCase(operazioni), "(cu_cm2_m2)", vbTextCompare) > 0 Then
            ' Area branches: the nc values track the power of ten of the factor, e.g. cm2 to m2
            ' multiplies by 1e-4 and sets nc to 4.
            valore = valore * frm_cm2_m2
            nc = 4
        ElseIf InStr(1, LCase(operazioni), "(cu_m2_cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_m2_cm2
            nc = -4
        ElseIf InStr(1, LCase(operazioni), "(cu_cm2_mm2)", vbTextCompare) > 0 Then
            valore = valore * frm_cm2_mm2
            nc = -2
        ElseIf InStr(1, LCase(operazioni), "(cu_mm2_cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_mm2_cm2
            nc = 2
        ElseIf InStr(1, LCase(operazioni), "(cu_cm2_in2)", vbTextCompare) > 0 Then
            valore = valore * frm_cm2_in2
            nc = 1
        ElseIf InStr(1, LCase(operazioni), "(cu_in2_cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_in2_cm2
            nc = -1
        ElseIf InStr(1, LCase(operazioni), "(cu_cm2_ft2)", vbTextCompare) > 0 Then
            valore = valore * frm_cm2_ft2
            nc = 3
        ElseIf InStr(1, LCase(operazioni), "(cu_ft2_cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_ft2_cm2
            nc = -3
            '
        ElseIf InStr(1, LCase(operazioni), "(cu_cm3_m3)", vbTextCompare) > 0 Then
            ' Volume and fourth-power branches use the same power-of-ten pattern, with nc 6 for a
            ' 1e-6 factor and 8 for a 1e-8 factor.
            valore = valore * frm_cm3_m3
            nc = 6
        ElseIf InStr(1, LCase(operazioni), "(cu_m3_cm3)", vbTextCompare) > 0 Then
            valore = valore * frm_m3_cm3
            nc = -6
            '
        ElseIf InStr(1, LCase(operazioni), "(cu_cm4_m4)", vbTextCompare) > 0 Then
            valore = valore * frm_cm4_m4
            nc = 8
        ElseIf InStr(1, LCase(operazioni), "(cu_cm4_mm4)", vbTextCompare) > 0 Then
            valore = valore * frm_cm4_mm4
            nc = -4
            '
        ElseIf InStr(1, LCase(operazioni), "(cu_n_kgf)", vbTextCompare) > 0 Then
            ' Force branches. Factors near 1, such as kgf to daN at 0.98, set nc to 0, while
            ' 9.80665 and its reciprocal set -1 and 1.
            valore = valore * frm_n_kgf
            nc = 1
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf_n)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf_n
            nc = -1
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf_dan)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf_daN
            nc = 0
        ElseIf InStr(1, LCase(operazioni), "(cu_dan_kgf)", vbTextCompare) > 0 Then
            valore = valore * frm_daN_kgf
            nc = 0
        ElseIf InStr(1, LCase(operazioni), "(cu_kn_kgf)", vbTextCompare) > 0 Then
            valore = valore * frm_kn_kgf
            nc = -2
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf_kn)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf_kn
            nc = 2
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf_mn)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf_mn
            nc = 5
        ElseIf InStr(1, LCase(operazioni), "(cu_mn_kgf)", vbTextCompare) > 0 Then
            valore = valore * frm_mn_kgf
            nc = -5
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf_gf)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf_gf
            nc = -3
        ElseIf InStr(1, LCase(operazioni), "(cu_gf_kgf)", vbTextCompare) > 0 Then
            valore = valore * frm_gf_kgf
            nc = 3
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf_tf)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf_tf
            nc = 3
        ElseIf InStr(1, LCase(operazioni), "(cu_tf_kgf)", vbTextCompare) > 0 Then
            valore = valore * frm_tf_kgf
            nc = -3
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf_lbf)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf_lbf
            nc = 1
        ElseIf InStr(1, LCase(operazioni), "(cu_lbf_kgf)", vbTextCompare) > 0 Then
            valore = valore * frm_lbf_kgf
            nc = -1
            '
        ElseIf InStr(1, LCase(operazioni), "(cu_n_dan)", vbTextCompare) > 0 Then
            ' daN-based force branches, with nc following the factor's order: daN to MN multiplies
            ' by 1e-5 and gives nc 5.
            valore = valore * frm_n_daN
            nc = 1
        ElseIf InStr(1, LCase(operazioni), "(cu_dan_n)", vbTextCompare) > 0 Then
            valore = valore * frm_daN_n
            nc = -1
        ElseIf InStr(1, LCase(operazioni), "(cu_kn_dan)", vbTextCompare) > 0 Then
            valore = valore * frm_kn_daN
            nc = -2
        ElseIf InStr(1, LCase(operazioni), "(cu_dan_kn)", vbTextCompare) > 0 Then
            valore = valore * frm_daN_kn
            nc = 2
        ElseIf InStr(1, LCase(operazioni), "(cu_dan_mn)", vbTextCompare) > 0 Then
            valore = valore * frm_daN_mn
            nc = 5
        ElseIf InStr(1, LCase(operazioni), "(cu_mn_dan)", vbTextCompare) > 0 Then
            valore = valore * frm_mn_daN
            nc = -5
        ElseIf InStr(1, LCase(operazioni), "(cu_dan_gf)", vbTextCompare) > 0 Then
            valore = valore * frm_daN_gf
            nc = -3
        ElseIf InStr(1, LCase(operazioni), "(cu_gf_dan)", vbTextCompare) > 0 Then
            valore = valore * frm_gf_daN
            nc = 3
        ElseIf InStr(1, LCase(operazioni), "(cu_dan_tf)", vbTextCompare) > 0 Then
            valore = valore * frm_daN_tf
            nc = 3
        ElseIf InStr(1, LCase(operazioni), "(cu_tf_dan)", vbTextCompare) > 0 Then
            valore = valore * frm_tf_daN
            nc = -3
        ElseIf InStr(1, LCase(operazioni), "(cu_dan_lbf)", vbTextCompare) > 0 Then
            valore = valore * frm_daN_lbf
            nc = 1
        ElseIf InStr(1, LCase(operazioni), "(cu_lbf_dan)", vbTextCompare) > 0 Then
            valore = valore * frm_lbf_daN
            nc = -1
            '
        ElseIf InStr(1, LCase(operazioni), "(cu_kgfcm_knm)", vbTextCompare) > 0 Then
            ' Moment branches in kgf·cm. Example: 10000 kgf·cm times 9.80665e-5 gives 0.980665
            ' kN·m, with nc 4.
            valore = valore * frm_kgfcm_knm
            nc = 4
        ElseIf InStr(1, LCase(operazioni), "(cu_knm_kgfcm)", vbTextCompare) > 0 Then
            valore = valore * frm_knm_kgfcm
            nc = -4
        ElseIf InStr(1, LCase(operazioni), "(cu_kgfcm_kncm)", vbTextCompare) > 0 Then
            valore = valore * frm_kgfcm_kncm
            nc = 2
        ElseIf InStr(1, LCase(operazioni), "(cu_kncm_kgfcm)", vbTextCompare) > 0 Then
            valore = valore * frm_kncm_kgfcm
            nc = -2
        ElseIf InStr(1, LCase(operazioni), "(cu_kgfcm_kgfm)", vbTextCompare) > 0 Then
            valore = valore * frm_kgfcm_kgfm
            nc = 2
        ElseIf InStr(1, LCase(operazioni), "(cu_kgfm_kgfcm)", vbTextCompare) > 0 Then
            valore = valore * frm_kgfm_kgfcm
            nc = -2
        ElseIf InStr(1, LCase(operazioni), "(cu_kgfcm_ncm)", vbTextCompare) > 0 Then
            valore = valore * frm_kgfcm_ncm
            nc = -1
        ElseIf InStr(1, LCase(operazioni), "(cu_ncm_kgfcm)", vbTextCompare) > 0 Then
            valore = valore * frm_ncm_kgfcm
            nc = 1
        ElseIf InStr(1, LCase(operazioni), "(cu_kgfcm_nm)", vbTextCompare) > 0 Then
            valore = valore * frm_kgfcm_nm
            nc = 1
        ElseIf InStr(1, LCase(operazioni), "(cu_nm_kgfcm)", vbTextCompare) > 0 Then
            valore = valore * frm_nm_kgfcm
            nc = -1
        ElseIf InStr(1, LCase(operazioni), "(cu_kgfcm_lbfin)", vbTextCompare) > 0 Then
            valore = valore * frm_kgfcm_lbfin
            nc = 0
        ElseIf InStr(1, LCase(operazioni), "(cu_lbfin_kgfcm)", vbTextCompare) > 0 Then
            valore = valore * frm_lbfin_kgfcm
            nc = 0
        ElseIf InStr(1, LCase(operazioni), "(cu_kgfcm_lbfft)", vbTextCompare) > 0 Then
            valore = valore * frm_kgfcm_lbfft
            nc = 1
        ElseIf InStr(1, LCase(operazioni), "(cu_lbfft_kgfcm)", vbTextCompare) > 0 Then
            valore = valore * frm_lbfft_kgfcm
            nc = -1
            '
        ElseIf InStr(1, LCase(operazioni), "(cu_dancm_knm)", vbTextCompare) > 0 Then
            ' Moment branches in daN·cm, with nc again set from the factor's power of ten.
            valore = valore * frm_daNcm_knm
            nc = 4
        ElseIf InStr(1, LCase(operazioni), "(cu_knm_dancm)", vbTextCompare) > 0 Then
            valore = valore * frm_knm_daNcm
            nc = -4
        ElseIf InStr(1, LCase(operazioni), "(cu_dancm_kncm)", vbTextCompare) > 0 Then
            valore = valore * frm_daNcm_kncm
            nc = 2
        ElseIf InStr(1, LCase(operazioni), "(cu_kncm_dancm)", vbTextCompare) > 0 Then
            valore = valore * frm_kncm_daNcm
            nc = -2
        ElseIf InStr(1, LCase(operazioni), "(cu_dancm_danm)", vbTextCompare) > 0 Then
            valore = valore * frm_daNcm_daNm
            nc = 2
        ElseIf InStr(1, LCase(operazioni), "(cu_danm_dancm)", vbTextCompare) > 0 Then
            valore = valore * frm_daNm_daNcm
            nc = -2
        ElseIf InStr(1, LCase(operazioni), "(cu_dancm_ncm)", vbTextCompare) > 0 Then
            valore = valore * frm_daNcm_ncm
            nc = -1
        ElseIf InStr(1, LCase(operazioni), "(cu_ncm_dancm)", vbTextCompare) > 0 Then
            valore = valore * frm_Ncm_daNcm
            nc = 1
        ElseIf InStr(1, LCase(operazioni), "(cu_dancm_nm)", vbTextCompare) > 0 Then
            valore = valore * frm_daNcm_nm
            nc = 1
        ElseIf InStr(1, LCase(operazioni), "(cu_nm_dancm)", vbTextCompare) > 0 Then
            valore = valore * frm_nm_daNcm
            nc = -1
        ElseIf InStr(1, LCase(operazioni), "(cu_dancm_lbfin)", vbTextCompare) > 0 Then
            valore = valore * frm_daNcm_lbfin
            nc = 0
        ElseIf InStr(1, LCase(operazioni), "(cu_lbfin_dancm)", vbTextCompare) > 0 Then
            valore = valore * frm_lbfin_daNcm
            nc = 0
        ElseIf InStr(1, LCase(operazioni), "(cu_dancm_lbfft)", vbTextCompare) > 0 Then
            valore = valore * frm_daNcm_lbfft
            nc = 1
        ElseIf InStr(1, LCase(operazioni), "(cu_lbfft_dancm)", vbTextCompare) > 0 Then
            valore = valore * frm_lbfft_daNcm
            nc = -1
            '
        ElseIf InStr(1, LCase(operazioni), "(cu_dancm_kgfcm)", vbTextCompare) > 0 Then
            ' Cross branches between daN·cm and kgf-based moments; tf·m sits five orders away, so
            ' nc is 5 or -5.
            valore = valore * frm_daNcm_kgfcm
            nc = 0
        ElseIf InStr(1, LCase(operazioni), "(cu_kgfcm_dancm)", vbTextCompare) > 0 Then
            valore = valore * frm_kgfcm_daNcm
            nc = 0
        ElseIf InStr(1, LCase(operazioni), "(cu_dancm_kgfm)", vbTextCompare) > 0 Then
            valore = valore * frm_daNcm_kgfm
            nc = 2
        ElseIf InStr(1, LCase(operazioni), "(cu_kgfm_dancm)", vbTextCompare) > 0 Then
            valore = valore * frm_kgfm_daNcm
            nc = -2
        ElseIf InStr(1, LCase(operazioni), "(cu_dancm_tfm)", vbTextCompare) > 0 Then
            valore = valore * frm_daNcm_tfm
            nc = 5
        ElseIf InStr(1, LCase(operazioni), "(cu_tfm_dancm)", vbTextCompare) > 0 Then
            valore = valore * frm_tfm_daNcm
            nc = -5
            '
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf/cm_kn/m)", vbTextCompare) > 0 Then
            ' Line-load branches. The search text uses "/" where the constant names use "8".
            valore = valore * frm_kgf8cm_kn8m
            nc = 0
        ElseIf InStr(1, LCase(operazioni), "(cu_kn/m_kgf/cm)", vbTextCompare) > 0 Then
            valore = valore * frm_kn8m_kgf8cm
            nc = 0
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf/cm_kgf/m)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf8cm_kgf8m
            nc = -2
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf/m_kgf/cm)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf8m_kgf8cm
            nc = 2
            '
        ElseIf InStr(1, LCase(operazioni), "(CU_kgf/cm_N/mm)", vbTextCompare) > 0 Then
            ' These tokens mix upper and lower case while the input is lowered by LCase. The match
            ' still succeeds because vbTextCompare compares without regard to case.
            valore = valore * frm_kgf8cm_N8mm
            nc = 0
        ElseIf InStr(1, LCase(operazioni), "(CU_N/mm_kgf/cm)", vbTextCompare) > 0 Then
            valore = valore * frm_N8mm_kgf8cm
            nc = 0
        ElseIf InStr(1, LCase(operazioni), "(CU_kgf/cm_N/cm)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf8cm_N8cm
            nc = -1
        ElseIf InStr(1, LCase(operazioni), "(CU_N/cm_kgf/cm)", vbTextCompare) > 0 Then
            valore = valore * frm_N8cm_kgf8cm
            nc = 1
        ElseIf InStr(1, LCase(operazioni), "(CU_kgf/cm_N/m)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf8cm_N8m
            nc = -3
        ElseIf InStr(1, LCase(operazioni), "(CU_N/m_kgf/cm)", vbTextCompare) > 0 Then
            valore = valore * frm_N8m_kgf8cm
            nc = 3
        ElseIf InStr(1, LCase(operazioni), "(CU_kgf/cm_KN/mm)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf8cm_KN8mm
            nc = 3
        ElseIf InStr(1, LCase(operazioni), "(CU_KN/mm_kgf/cm)", vbTextCompare) > 0 Then
            valore = valore * frm_KN8mm_kgf8cm
            nc = -3
        ElseIf InStr(1, LCase(operazioni), "(CU_kgf/cm_KN/cm)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf8cm_KN8cm
            nc = 2
        ElseIf InStr(1, LCase(operazioni), "(CU_KN/cm_kgf/cm)", vbTextCompare) > 0 Then
            valore = valore * frm_KN8cm_kgf8cm
            nc = -2
        ElseIf InStr(1, LCase(operazioni), "(CU_Kgf/cm_MN/mm)", vbTextCompare) > 0 Then
            valore = valore * frm_Kgf8cm_MN8mm
            nc = 6
        ElseIf InStr(1, LCase(operazioni), "(CU_MN/mm_Kgf/cm)", vbTextCompare) > 0 Then
            valore = valore * frm_MN8mm_Kgf8cm
            nc = -6
        ElseIf InStr(1, LCase(operazioni), "(CU_Kgf/cm_MN/cm)", vbTextCompare) > 0 Then
            valore = valore * frm_Kgf8cm_MN8cm
            nc = 5
        ElseIf InStr(1, LCase(operazioni), "(CU_MN/cm_Kgf/cm)", vbTextCompare) > 0 Then
            valore = valore * frm_MN8cm_Kgf8cm
            nc = -5
        ElseIf InStr(1, LCase(operazioni), "(CU_Kgf/cm_MN/m)", vbTextCompare) > 0 Then
            valore = valore * frm_Kgf8cm_MN8m
            nc = 4
        ElseIf InStr(1, LCase(operazioni), "(CU_MN/m_Kgf/cm)", vbTextCompare) > 0 Then
            valore = valore * frm_MN8m_Kgf8cm
            nc = -4
        ElseIf InStr(1, LCase(operazioni), "(CU_Kgf/cm_lbf/in)", vbTextCompare) > 0 Then
            valore = valore * frm_Kgf8cm_lbf8in
            nc = -1
        ElseIf InStr(1, LCase(operazioni), "(CU_lbf/in_Kgf/cm)", vbTextCompare) > 0 Then
            valore = valore * frm_lbf8in_Kgf8cm
            nc = 1
        ElseIf InStr(1, LCase(operazioni), "(CU_Kgf/cm_lbf/ft)", vbTextCompare) > 0 Then
            valore = valore * frm_Kgf8cm_lbf8ft
            nc = -2
        ElseIf InStr(1, LCase(operazioni), "(CU_lbf/ft_Kgf/cm)", vbTextCompare) > 0 Then
            valore = valore * frm_lbf8ft_Kgf8cm
            nc = 2
            '
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/cm_kn/m)", vbTextCompare) > 0 Then
            ' daN/cm branches: factors of exactly 1 to kN/m and N/mm keep the value unchanged,
            ' with nc 0.
            valore = valore * frm_daN8cm_kn8m
            nc = 0
        ElseIf InStr(1, LCase(operazioni), "(cu_kn/m_dan/cm)", vbTextCompare) > 0 Then
            valore = valore * frm_kn8m_daN8cm
            nc = 0
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/cm_dan/m)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm_daN8m
            nc = -2
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/m_dan/cm)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8m_daN8cm
            nc = 2
            '
        ElseIf InStr(1, LCase(operazioni), "(CU_dan/cm_N/mm)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm_N8mm
            nc = 0
        ElseIf InStr(1, LCase(operazioni), "(CU_N/mm_dan/cm)", vbTextCompare) > 0 Then
            valore = valore * frm_N8mm_daN8cm
            nc = 0
        ElseIf InStr(1, LCase(operazioni), "(CU_dan/cm_N/cm)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm_N8cm
            nc = -1
        ElseIf InStr(1, LCase(operazioni), "(CU_N/cm_dan/cm)", vbTextCompare) > 0 Then
            valore = valore * frm_N8cm_daN8cm
            nc = 1
        ElseIf InStr(1, LCase(operazioni), "(CU_dan/cm_N/m)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm_N8m
            nc = -3
        ElseIf InStr(1, LCase(operazioni), "(CU_N/m_dan/cm)", vbTextCompare) > 0 Then
            valore = valore * frm_N8m_daN8cm
            nc = 3
        ElseIf InStr(1, LCase(operazioni), "(CU_dan/cm_KN/mm)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm_KN8mm
            nc = 3
        ElseIf InStr(1, LCase(operazioni), "(CU_KN/mm_dan/cm)", vbTextCompare) > 0 Then
            valore = valore * frm_KN8mm_daN8cm
            nc = -3
        ElseIf InStr(1, LCase(operazioni), "(CU_dan/cm_KN/cm)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm_KN8cm
            nc = 2
        ElseIf InStr(1, LCase(operazioni), "(CU_KN/cm_dan/cm)", vbTextCompare) > 0 Then
            valore = valore * frm_KN8cm_daN8cm
            nc = -2
        ElseIf InStr(1, LCase(operazioni), "(CU_dan/cm_MN/mm)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm_MN8mm
            nc = 6
        ElseIf InStr(1, LCase(operazioni), "(CU_MN/mm_dan/cm)", vbTextCompare) > 0 Then
            valore = valore * frm_MN8mm_daN8cm
            nc = -6
        ElseIf InStr(1, LCase(operazioni), "(CU_dan/cm_MN/cm)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm_MN8cm
            nc = 5
        ElseIf InStr(1, LCase(operazioni), "(CU_MN/cm_dan/cm)", vbTextCompare) > 0 Then
            valore = valore * frm_MN8cm_daN8cm
            nc = -5
        ElseIf InStr(1, LCase(operazioni), "(CU_dan/cm_MN/m)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm_MN8m
            nc = 4
        ElseIf InStr(1, LCase(operazioni), "(CU_MN/m_dan/cm)", vbTextCompare) > 0 Then
            valore = valore * frm_MN8m_daN8cm
            nc = -4
        ElseIf InStr(1, LCase(operazioni), "(CU_dan/cm_lbf/in)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm_lbf8in
            nc = -1
        ElseIf InStr(1, LCase(operazioni), "(CU_lbf/in_dan/cm)", vbTextCompare) > 0 Then
            valore = valore * frm_lbf8in_daN8cm
            nc = 1
        ElseIf InStr(1, LCase(operazioni), "(CU_dan/cm_lbf/ft)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm_lbf8ft
            nc = -2
        ElseIf InStr(1, LCase(operazioni), "(CU_lbf/ft_dan/cm)", vbTextCompare) > 0 Then
            valore = valore * frm_lbf8ft_daN8cm
            nc = 2
            '
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/cm_kgf/cm)", vbTextCompare) > 0 Then
            ' Cross branches between daN/cm and kgf or tf per length.
            valore = valore * frm_daN8cm_kgf8cm
            nc = 0
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf/cm_dan/cm)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf8cm_daN8cm
            nc = 0
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/cm_kgf/m)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm_kgf8m
            nc = -2
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf/m_dan/cm)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf8m_daN8cm
            nc = 2
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/cm_tf/m)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm_tf8m
            nc = 1
        ElseIf InStr(1, LCase(operazioni), "(cu_tf/m_dan/cm)", vbTextCompare) > 0 Then
            valore = valore * frm_tf8m_daN8cm
            nc = -1
            '
        ElseIf InStr(1, LCase(operazioni), "(cu_cm/s_m/s)", vbTextCompare) > 0 Then
            ' Velocity branches. Example: "(cu_cm/s_km/h)" turns 500 cm/s into 18 km/h and sets nc
            ' to 2.
            valore = valore * frm_cm8s_m8s
            nc = 2
        ElseIf InStr(1, LCase(operazioni), "(cu_m/s_cm/s)", vbTextCompare) > 0 Then
            valore = valore * frm_m8s_cm8s
            nc = -2
        ElseIf InStr(1, LCase(operazioni), "(cu_cm/s_km/h)", vbTextCompare) > 0 Then
            valore = valore * frm_cm8s_km8h
            nc = 2
        ElseIf InStr(1, LCase(operazioni), "(cu_km/h_cm/s)", vbTextCompare) > 0 Then
            valore = valore * frm_km8h_cm8s
            nc = -2
        ElseIf InStr(1, LCase(operazioni), "(cu_cm/s_ft/s)", vbTextCompare) > 0 Then
            valore = valore * frm_cm8s_ft8s
            nc = 2
        ElseIf InStr(1, LCase(operazioni), "(cu_ft/s_cm/s)", vbTextCompare) > 0 Then
            valore = valore * frm_ft8s_cm8s
            nc = -2
        ElseIf InStr(1, LCase(operazioni), "(cu_cm/s_in/s)", vbTextCompare) > 0 Then
            valore = valore * frm_cm8s_in8s
            nc = 1
        ElseIf InStr(1, LCase(operazioni), "(cu_in/s_cm/s)", vbTextCompare) > 0 Then
            valore = valore * frm_in8s_cm8s
            nc = -1
            '
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf/cm2_kgf/m2)", vbTextCompare) > 0 Then
            ' Pressure branches out of kgf/cm2. Some branches accept either of two codes joined by
            ' Or when both units share one factor.
            valore = valore * frm_kgf8cm2_kgf8m2
            nc = -4
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf/cm2_tf/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf8cm2_tf8cm2
            nc = 3
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf/cm2_tf/m2)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf8cm2_tf8m2
            nc = -1
            '
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf/cm2_n/mm2)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf8cm2_n8mm2
            nc = 1
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf/cm2_n/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf8cm2_n8cm2
            nc = -1
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf/cm2_n/m2)", vbTextCompare) > 0 Or _
             InStr(1, LCase(operazioni), "(cu_kgf/cm2_pa)", vbTextCompare) > 0 Then
            ' "(cu_kgf/cm2_n/m2)" and "(cu_kgf/cm2_pa)" select the same factor, 98066.5, because a
            ' pascal is one newton per square metre.
            valore = valore * frm_kgf8cm2_n8m2
            nc = -5
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf/cm2_kn/mm2)", vbTextCompare) > 0 Or _
             InStr(1, LCase(operazioni), "(cu_kgf/cm2_gpa)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf8cm2_kn8mm2
            nc = 4
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf/cm2_kn/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf8cm2_kn8cm2
            nc = 2
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf/cm2_kn/m2)", vbTextCompare) > 0 Or _
             InStr(1, LCase(operazioni), "(cu_kgf/cm2_kpa)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf8cm2_kn8m2
            nc = -2
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf/cm2_mn/mm2)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf8cm2_mn8mm2
            nc = 7
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf/cm2_mn/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf8cm2_mn8cm2
            nc = 5
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf/cm2_mpa)", vbTextCompare) > 0 Or _
             InStr(1, LCase(operazioni), "(cu_kgf/cm2_mn/m2)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf8cm2_mn8m2
            nc = 1
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf/cm2_atm)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf8cm2_atm
            nc = 0
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf/cm2_lbf/in2)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf8cm2_lbf8in2
            nc = -1
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf/cm2_lbf/ft2)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf8cm2_lbf8ft2
            nc = -3
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf/cm2_klbf/ft2)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf8cm2_klbf8ft2
            nc = 0
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf/cm2_dyn/m2)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf8cm2_dyn8m2
            nc = -10
            '
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf/m2_kgf/cm2)", vbTextCompare) > 0 Then
            ' Pressure branches into kgf/cm2, mirroring the outward branches with nc of the
            ' opposite sign.
            valore = valore * frm_kgf8m2_kgf8cm2
            nc = 4
        ElseIf InStr(1, LCase(operazioni), "(cu_tf/cm2_kgf/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_tf8cm2_kgf8cm2
            nc = -3
        ElseIf InStr(1, LCase(operazioni), "(cu_tf/m2_kgf/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_tf8m2_kgf8cm2
            nc = 1
            '
        ElseIf InStr(1, LCase(operazioni), "(cu_n/mm2_kgf/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_n8mm2_kgf8cm2
            nc = -1
        ElseIf InStr(1, LCase(operazioni), "(cu_n/cm2_kgf/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_n8cm2_kgf8cm2
            nc = 1
        ElseIf InStr(1, LCase(operazioni), "(cu_pa_kgf/cm2)", vbTextCompare) > 0 Or _
            InStr(1, LCase(operazioni), "(cu_n/m2_kgf/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_pa_kgf8cm2
            nc = 5
        ElseIf InStr(1, LCase(operazioni), "(cu_pa_kgf/m2)", vbTextCompare) > 0 Or _
            InStr(1, LCase(operazioni), "(cu_n/m2_kgf/m2)", vbTextCompare) > 0 Then
            ' Unlike the neighbouring branches, this one targets kgf/m2 rather than kgf/cm2,
            ' multiplying by 0.1019... for Pa or N/m2 input.
            valore = valore * frm_pa_kgf8m2
            nc = 1
        ElseIf InStr(1, LCase(operazioni), "(cu_kn/mm2_kgf/cm2)", vbTextCompare) > 0 Or _
             InStr(1, LCase(operazioni), "(cu_gpa_kgf/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_kn8mm2_kgf8cm2
            nc = -4
        ElseIf InStr(1, LCase(operazioni), "(cu_kn/cm2_kgf/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_kn8cm2_kgf8cm2
            nc = -2
        ElseIf InStr(1, LCase(operazioni), "(cu_kpa_kgf/cm2)", vbTextCompare) > 0 Or _
             InStr(1, LCase(operazioni), "(cu_kn/m2_kgf/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_kn8m2_kgf8cm2
            nc = 2
        ElseIf InStr(1, LCase(operazioni), "(cu_mn/mm2_kgf/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_mn8mm2_kgf8cm2
            nc = -7
        ElseIf InStr(1, LCase(operazioni), "(cu_mn/cm2_kgf/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_mn8cm2_kgf8cm2
            nc = -5
        ElseIf InStr(1, LCase(operazioni), "(cu_mn/m2_kgf/cm2)", vbTextCompare) > 0 Or _
             InStr(1, LCase(operazioni), "(cu_mpa_kgf/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_mn8m2_kgf8cm2
            nc = 1
        ElseIf InStr(1, LCase(operazioni), "(cu_atm_kgf/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_atm_kgf8cm2
            nc = 0
        ElseIf InStr(1, LCase(operazioni), "(cu_lbf/in2_kgf/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_lbf8in2_kgf8cm2
            nc = 1
        ElseIf InStr(1, LCase(operazioni), "(cu_lbf/ft2_kgf/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_lbf8ft2_kgf8cm2
            nc = 3
        ElseIf InStr(1, LCase(operazioni), "(cu_klbf/ft2_kgf/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_klbf8ft2_kgf8cm2
            nc = 0
        ElseIf InStr(1, LCase(operazioni), "(cu_dyn/m2_kgf/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_dyn8m2_kgf8cm2
            nc = 10
            '
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/cm2_dan/mm2)", vbTextCompare) > 0 Then
            ' Pressure branches out of daN/cm2. Example: 25 daN/cm2 with "(cu_dan/cm2_mpa)" gives
            ' 2.5 MPa and nc 1.
            valore = valore * frm_daN8cm2_daN8mm2
            nc = 2
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/cm2_dan/m2)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm2_daN8m2
            nc = -4
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/cm2_kgf/m2)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm2_kgf8m2
            nc = -4
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/cm2_tf/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm2_tf8cm2
            nc = 3
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/cm2_tf/m2)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm2_tf8m2
            nc = -1
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/cm2_n/mm2)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm2_n8mm2
            nc = 1
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/cm2_n/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm2_n8cm2
            nc = -1
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/cm2_n/m2)", vbTextCompare) > 0 Or _
             InStr(1, LCase(operazioni), "(cu_dan/cm2_pa)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm2_n8m2
            nc = -5
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/cm2_kn/mm2)", vbTextCompare) > 0 Or _
             InStr(1, LCase(operazioni), "(cu_dan/cm2_gpa)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm2_kn8mm2
            nc = 4
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/cm2_kn/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm2_kn8cm2
            nc = 2
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/cm2_kn/m2)", vbTextCompare) > 0 Or _
             InStr(1, LCase(operazioni), "(cu_dan/cm2_kpa)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm2_kn8m2
            nc = -2
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/cm2_mn/mm2)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm2_mn8mm2
            nc = 7
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/cm2_mn/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm2_mn8cm2
            nc = 5
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/cm2_mpa)", vbTextCompare) > 0 Or _
             InStr(1, LCase(operazioni), "(cu_dan/cm2_mn/m2)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm2_mn8m2
            nc = 1
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/cm2_atm)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm2_atm
            nc = 0
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/cm2_lbf/in2)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm2_lbf8in2
            nc = -1
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/cm2_lbf/ft2)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm2_lbf8ft2
            nc = -3
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/cm2_klbf/ft2)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm2_klbf8ft2
            nc = 0
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/cm2_dyn/m2)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm2_dyn8m2
            nc = -10
            '
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/mm2_dan/cm2)", vbTextCompare) > 0 Then
            ' Pressure branches into daN/cm2, including Pa, kPa, MPa and GPa aliases grouped with
            ' their N-based equivalents.
            valore = valore * frm_daN8mm2_daN8cm2
            nc = -2
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/m2_dan/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8m2_daN8cm2
            nc = 4
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf/m2_dan/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf8m2_daN8cm2
            nc = 4
        ElseIf InStr(1, LCase(operazioni), "(cu_tf/cm2_dan/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_tf8cm2_daN8cm2
            nc = -3
        ElseIf InStr(1, LCase(operazioni), "(cu_tf/m2_dan/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_tf8m2_daN8cm2
            nc = 1
            '
        ElseIf InStr(1, LCase(operazioni), "(cu_n/mm2_dan/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_n8mm2_daN8cm2
            nc = -1
        ElseIf InStr(1, LCase(operazioni), "(cu_n/cm2_dan/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_n8cm2_daN8cm2
            nc = 1
        ElseIf InStr(1, LCase(operazioni), "(cu_pa_dan/cm2)", vbTextCompare) > 0 Or _
            InStr(1, LCase(operazioni), "(cu_n/m2_dan/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_pa_daN8cm2
            nc = 5
        ElseIf InStr(1, LCase(operazioni), "(cu_pa_dan/m2)", vbTextCompare) > 0 Or _
            InStr(1, LCase(operazioni), "(cu_n/m2_dan/m2)", vbTextCompare) > 0 Then
            valore = valore * frm_pa_daN8m2
            nc = 1
        ElseIf InStr(1, LCase(operazioni), "(cu_kn/mm2_dan/cm2)", vbTextCompare) > 0 Or _
             InStr(1, LCase(operazioni), "(cu_gpa_dan/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_kn8mm2_daN8cm2
            nc = -4
        ElseIf InStr(1, LCase(operazioni), "(cu_kn/cm2_dan/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_kn8cm2_daN8cm2
            nc = -2
        ElseIf InStr(1, LCase(operazioni), "(cu_kpa_dan/cm2)", vbTextCompare) > 0 Or _
             InStr(1, LCase(operazioni), "(cu_kn/m2_dan/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_kn8m2_daN8cm2
            nc = 2
        ElseIf InStr(1, LCase(operazioni), "(cu_mn/mm2_dan/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_mn8mm2_daN8cm2
            nc = -7
        ElseIf InStr(1, LCase(operazioni), "(cu_mn/cm2_dan/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_mn8cm2_daN8cm2
            nc = -5
        ElseIf InStr(1, LCase(operazioni), "(cu_mn/m2_dan/cm2)", vbTextCompare) > 0 Or _
             InStr(1, LCase(operazioni), "(cu_mpa_dan/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_mn8m2_daN8cm2
            nc = 1
        ElseIf InStr(1, LCase(operazioni), "(cu_atm_dan/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_atm_daN8cm2
            nc = 0
        ElseIf InStr(1, LCase(operazioni), "(cu_lbf/in2_dan/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_lbf8in2_daN8cm2
            nc = 1
        ElseIf InStr(1, LCase(operazioni), "(cu_lbf/ft2_dan/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_lbf8ft2_daN8cm2
            nc = 3
        ElseIf InStr(1, LCase(operazioni), "(cu_klbf/ft2_dan/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_klbf8ft2_daN8cm2
            nc = 0
        ElseIf InStr(1, LCase(operazioni), "(cu_dyn/m2_dan/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_dyn8m2_daN8cm2
            nc = 10
            '
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/cm2_kgf/cm2)", vbTextCompare) > 0 Then
            ' The area is the same on both sides, so the plain force factors between daN and kgf
            ' are reused for daN/cm2 and kgf/cm2.
            valore = valore * frm_daN_kgf
            nc = 0
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf/cm2_dan/cm2)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf_daN
            nc = 0
            '
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf/m3_kgf/cm3)", vbTextCompare) > 0 Then
            ' Specific-weight branches into kgf/cm3. Example: 2400 kgf/m3 times 1e-6 gives 0.0024
            ' kgf/cm3, with nc 6.
            valore = valore * frm_kgf8m3_kgf8cm3
            nc = 6
        ElseIf InStr(1, LCase(operazioni), "(cu_gf/cm3_kgf/cm3)", vbTextCompare) > 0 Then
            valore = valore * frm_gf8cm3_kgf8cm3
            nc = 3
        ElseIf InStr(1, LCase(operazioni), "(cu_gf/m3_kgf/cm3)", vbTextCompare) > 0 Then
            valore = valore * frm_gf8m3_kgf8cm3
            nc = 9
        ElseIf InStr(1, LCase(operazioni), "(cu_tf/cm3_kgf/cm3)", vbTextCompare) > 0 Then
            valore = valore * frm_tf8cm3_kgf8cm3
            nc = -3
        ElseIf InStr(1, LCase(operazioni), "(cu_tf/m3_kgf/cm3)", vbTextCompare) > 0 Then
            valore = valore * frm_tf8m3_kgf8cm3
            nc = 3
        ElseIf InStr(1, LCase(operazioni), "(cu_tf/m3_kgf/cm3)", vbTextCompare) > 0 Then
            valore = valore * frm_tf8m3_kgf8cm3
            nc = 3
        ElseIf InStr(1, LCase(operazioni), "(cu_n/cm3_kgf/cm3)", vbTextCompare) > 0 Then
            valore = valore * frm_n8cm3_kgf8cm3
            nc = 1
        ElseIf InStr(1, LCase(operazioni), "(cu_n/m3_kgf/cm3)", vbTextCompare) > 0 Then
            valore = valore * frm_n8m3_kgf8cm3
            nc = 7
        ElseIf InStr(1, LCase(operazioni), "(cu_kn/cm3_kgf/cm3)", vbTextCompare) > 0 Then
            valore = valore * frm_kn8cm3_kgf8cm3
            nc = -2
        ElseIf InStr(1, LCase(operazioni), "(cu_kn/m3_kgf/cm3)", vbTextCompare) > 0 Then
            valore = valore * frm_kn8m3_kgf8cm3
            nc = 4
        ElseIf InStr(1, LCase(operazioni), "(cu_mn/cm3_kgf/cm3)", vbTextCompare) > 0 Then
            valore = valore * frm_mn8cm3_kgf8cm3
            nc = 5
        ElseIf InStr(1, LCase(operazioni), "(cu_mn/m3_kgf/cm3)", vbTextCompare) > 0 Then
            valore = valore * frm_mn8m3_kgf8cm3
            nc = 1
        ElseIf InStr(1, LCase(operazioni), "(cu_lbf/in3_kgf/cm3)", vbTextCompare) > 0 Then
            valore = valore * frm_lbf8in3_kgf8cm3
            nc = 2
        ElseIf InStr(1, LCase(operazioni), "(cu_lbf/ft3_kgf/cm3)", vbTextCompare) > 0 Then
            valore = valore * frm_lbf8ft3_kgf8cm3
            nc = 5
            '
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf/cm3_kgf/m3)", vbTextCompare) > 0 Then
            ' Specific-weight branches out of kgf/cm3.
            valore = valore * frm_kgf8cm3_kgf8m3
            nc = -6
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf/cm3_gf/cm3)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf8cm3_gf8cm3
            nc = -3
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf/cm3_gf/m3)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf8cm3_gf8m3
            nc = -9
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf/cm3_tf/cm3)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf8cm3_tf8cm3
            nc = 3
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf/cm3_tf/m3)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf8cm3_tf8m3
            nc = -3
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf/cm3_tf/m3)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf8cm3_tf8m3
            nc = -3
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf/cm3_n/cm3)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf8cm3_n8cm3
            nc = -1
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf/cm3_n/m3)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf8cm3_n8m3
            nc = -7
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf/cm3_kn/cm3)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf8cm3_kn8cm3
            nc = 2
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf/cm3_kn/m3)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf8cm3_kn8m3
            nc = -4
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf/cm3_mn/cm3)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf8cm3_mn8cm3
            nc = -5
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf/cm3_mn/m3)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf8cm3_mn8m3
            nc = -1
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf/cm3_lbf/in3)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf8cm3_lbf8in3
            nc = -2
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf/cm3_lbf/ft3)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf8cm3_lbf8ft3
            nc = -5
            '
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/m3_dan/cm3)", vbTextCompare) > 0 Then
            ' Specific-weight branches into daN/cm3.
            valore = valore * frm_daN8m3_daN8cm3
            nc = 6
        ElseIf InStr(1, LCase(operazioni), "(cu_gf/cm3_dan/cm3)", vbTextCompare) > 0 Then
            valore = valore * frm_gf8cm3_daN8cm3
            nc = 3
        ElseIf InStr(1, LCase(operazioni), "(cu_gf/m3_dan/cm3)", vbTextCompare) > 0 Then
            valore = valore * frm_gf8m3_daN8cm3
            nc = 9
        ElseIf InStr(1, LCase(operazioni), "(cu_tf/cm3_dan/cm3)", vbTextCompare) > 0 Then
            valore = valore * frm_tf8cm3_daN8cm3
            nc = -3
        ElseIf InStr(1, LCase(operazioni), "(cu_tf/m3_dan/cm3)", vbTextCompare) > 0 Then
            valore = valore * frm_tf8m3_daN8cm3
            nc = 3
        ElseIf InStr(1, LCase(operazioni), "(cu_tf/m3_dan/cm3)", vbTextCompare) > 0 Then
            valore = valore * frm_tf8m3_daN8cm3
            nc = 3
        ElseIf InStr(1, LCase(operazioni), "(cu_n/cm3_dan/cm3)", vbTextCompare) > 0 Then
            valore = valore * frm_n8cm3_daN8cm3
            nc = 1
        ElseIf InStr(1, LCase(operazioni), "(cu_n/m3_dan/cm3)", vbTextCompare) > 0 Then
            valore = valore * frm_n8m3_daN8cm3
            nc = 7
        ElseIf InStr(1, LCase(operazioni), "(cu_kn/cm3_dan/cm3)", vbTextCompare) > 0 Then
            valore = valore * frm_kn8cm3_daN8cm3
            nc = -2
        ElseIf InStr(1, LCase(operazioni), "(cu_kn/m3_dan/cm3)", vbTextCompare) > 0 Then
            valore = valore * frm_kn8m3_daN8cm3
            nc = 4
        ElseIf InStr(1, LCase(operazioni), "(cu_mn/cm3_dan/cm3)", vbTextCompare) > 0 Then
            valore = valore * frm_mn8cm3_daN8cm3
            nc = 5
        ElseIf InStr(1, LCase(operazioni), "(cu_mn/m3_dan/cm3)", vbTextCompare) > 0 Then
            valore = valore * frm_mn8m3_daN8cm3
            nc = 1
        ElseIf InStr(1, LCase(operazioni), "(cu_lbf/in3_dan/cm3)", vbTextCompare) > 0 Then
            valore = valore * frm_lbf8in3_daN8cm3
            nc = 2
        ElseIf InStr(1, LCase(operazioni), "(cu_lbf/ft3_dan/cm3)", vbTextCompare) > 0 Then
            valore = valore * frm_lbf8ft3_daN8cm3
            nc = 5
            '
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/cm3_dan/m3)", vbTextCompare) > 0 Then
            ' Specific-weight branches out of daN/cm3, plus the cross factors with kgf/cm3 and
            ' kgf/m3.
            valore = valore * frm_daN8cm3_daN8m3
            nc = -6
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/cm3_gf/cm3)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm3_gf8cm3
            nc = -3
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/cm3_gf/m3)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm3_gf8m3
            nc = -9
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/cm3_tf/cm3)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm3_tf8cm3
            nc = 3
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/cm3_tf/m3)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm3_tf8m3
            nc = -3
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/cm3_tf/m3)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm3_tf8m3
            nc = -3
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/cm3_n/cm3)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm3_n8cm3
            nc = -1
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/cm3_n/m3)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm3_n8m3
            nc = -7
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/cm3_kn/cm3)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm3_kn8cm3
            nc = 2
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/cm3_kn/m3)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm3_kn8m3
            nc = -4
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/cm3_mn/cm3)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm3_mn8cm3
            nc = -5
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/cm3_mn/m3)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm3_mn8m3
            nc = -1
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/cm3_lbf/in3)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm3_lbf8in3
            nc = -2
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/cm3_kgf/cm3)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm3_kgf8cm3
            nc = 0
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf/cm3_dan/cm3)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf8cm3_daN8cm3
            nc = 0
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/cm3_kgf/m3)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm3_kgf8m3
            nc = 6
        ElseIf InStr(1, LCase(operazioni), "(cu_kgf/m3_dan/cm3)", vbTextCompare) > 0 Then
            valore = valore * frm_kgf8m3_daN8cm3
            nc = -6
        ElseIf InStr(1, LCase(operazioni), "(cu_dan/cm3_lbf/ft3)", vbTextCompare) > 0 Then
            valore = valore * frm_daN8cm3_lbf8ft3
            nc = -5
            '
        ElseIf InStr(1, LCase(operazioni), "(cu_W/mK_W/cmK)", vbTextCompare) > 0 Then
            ' Conductivity branches, e.g. 50 W/mK times 0.01 gives 0.5 W/cmK, with nc 2.
            valore = valore * frm_W8mK_W8cmK
            nc = 2
        ElseIf InStr(1, LCase(operazioni), "(cu_W/cmK_W/mK)", vbTextCompare) > 0 Then
            valore = valore * frm_W8cmK_W8mK
            nc = -2
        End If
        '
        'cerca se indicazione di sistema di unita' di misrura di base presente nella stringa
        If nc = 100 Then
            ' Reached only when no conversion code matched. A code naming the same unit on both
            ' sides, such as "(cu_m3_m3)", is accepted as a no-op instead of an error. The length
            ' guard skips strings too short to hold "(cu_".
            If Len(operazioni) > 4 Then
                Dim p0 As Integer
                Dim p1 As Integer
                Dim p2 As Integer
                p0 = InStr(LCase(operazioni), "(cu_")
                If p0 > 0 Then
                    p0 = p0 + 4
                    ' p0 now points just past "(cu_". p1 is the underscore between the two units
                    ' and p2 the closing parenthesis, both searched from p0.
                    p1 = InStr(p0, operazioni, "_")                'es (cu_m3_cm3)
                    p2 = InStr(p0, operazioni, ")")              'es (cu_m3_cm3)
                    If p1 > 0 And p2 > p1 Then
                        ' Compares the two unit names without regard to case. Example:
                        ' "(cu_Pa_pa)" gives "pa" and "pa", so nc becomes 0, valore is not
                        ' multiplied and no message is shown.
                        If LCase(Mid(operazioni, p0, p1 - p0)) = LCase(Mid(operazioni, p1 + 1, p2 - 1 - p1)) Then
                            nc = 0  'la conversione produce unita0' gia0'nel sistema SI
                        End If
                    End If
                End If
            End If
        End If

        If nc = 100 Then
            ' The value is left as it was, and nc is reset to 0 after the message so the method
            ' ends with a normal value.
            MsgBox("Stringa di conversione unità di misura non riconosciuta.", MsgBoxStyle.Critical, TITOLOMSG)
            nc = 0
        End If
    End Sub

    ''' <summary>
    ''' Rounds valore to cifre significant digits by printing it in scientific form and parsing it
    ''' back. Example: 1234.5 with 3 becomes ".123E+04", then 1230. Format and CDbl both follow the
    ''' current culture, so the text round trip stays consistent. Callers pass cifre above 0.
    ''' </summary>
    Function cifre_significative_(ByVal valore As Double, ByVal cifre As Integer) As Double
        cifre_significative_ = CDbl(Format(valore, "." & StrDup(cifre, "0") & "E+00"))
    End Function

    ''' <summary>
    ''' Magnitude below which formatta2_ treats moltiplicatore as zero and does not take its
    ''' logarithm.
    ''' </summary>
    Const FR1_NULLO As Double = 0.000001

    ''' <summary>
    ''' Builds the display string for valore. The commands are found anywhere in operazioni with
    ''' InStr and only the first occurrence of each is read. They always run in this order: scaling,
    ''' "(cu_)" conversion, "(cs_)" significant digits, "(dv_)" rewritten into "(cd_)", "(cd_)"
    ''' rounding with "(zr_)" padding, "(fd_)"/"(fs_)" width, "(np_1)" dot removal, trimming, then
    ''' the "(sc_)" suffix. Any invalid command shows a message and returns an empty string.
    ''' </summary>
    Function formatta2_(ByVal valore As Double, ByVal operazioni As String, Optional ByVal moltiplicatore As Double = 1) As String
        '--------------------------------------------------------------------------------
        ' valore = dato da formattare 
        ' operazioni  = insieme di comandi relativi alla formattazione del dato desiderata
        '               per ex. il tipo di sep. decimale, la rappres. come intero, float, le cifre da mettere dopo il punto.
        '               tutti questi comandi sono racchiusi tra parentesi tonde indicati da un prefisso di 3 o 4 lettere
        ' moltiplicatore = fatto pari a 10, il valore subisce implicitamente un indebolimento di un ordine di grandezza
        '                la scritta risultante e` peggiorata di una cifra rispetto alla richiesta. es premendo + nella
        '                  frmspf cresce il moltiplicatore e il valore viene moltiplicato per 10
        '                  es.  1.234 " 0.1234 " .012   cifre richieste (cd_02)     premendo + si passa a    .01
        '                       1.234 " .01234 " .002   cifre richieste (cd_03)   premendo + si passa a    .002
        '--------------------------------------------------------------------------------
        '   es ecrivere 3 cifre dopo il punto
        '           formatta2_ (valore, "(cs_3)", moltip)
        '           formatta2_ (valore, "(cd_3)", moltip)
        ' moltiplicatore risulta pari a 1 quando la precis. massima in visualizz numerica viene raggiunta
        '--------------------------------------------------------------------------------
        Dim sa As String = " "
        ' Returned at the single exit label. It stays empty on every error path except the width
        ' overflow paths, which fill it with asterisks.
        Dim risu As String = ""
        Dim nd As Integer
        formatta2_ = ""
        ' Scaling comes first, so every later rounding and width rule applies to the scaled value
        ' rather than the original.
        valore = valore * moltiplicatore
        '-------------------------------
        'qui la stringa indicatrice de ipo di representazione richiesta e vuota
        If operazioni = "" Then
            ' With no commands, Str is used as is. It writes a period as the decimal separator and
            ' a leading blank for non-negative values, which Trim removes. No suffix is added on
            ' this path.
            risu = Trim(Str(valore))
        Else
            Dim pup As Integer    'posizione del punto
            Dim i1 As Integer
            Dim i2 As Integer
            Dim expo_massimo_attuale As Integer
            ' The guard keeps Log away from zero or near-zero multipliers; those simply give an
            ' exponent of 0.
            If Math.Abs(moltiplicatore) > FR1_NULLO Then
                ' Turns the multiplier into a decimal shift that "(dv_)" adds to its digit count.
                ' Example: moltiplicatore 10 gives log10 1, minus 0.19897 is 0.80103, which rounds
                ' to 1, so the shift is -1. A multiplier of 1 gives 0, 0.1 gives 1, 3 gives 0 and
                ' 7 gives -1.
                expo_massimo_attuale = -1 * (Math.Round(System.Math.Log(Math.Abs(moltiplicatore)) / System.Math.Log(10) - 0.19897))
            Else
                expo_massimo_attuale = 0
            End If
            '----------------------------------------------------------
            If InStr(1, LCase(operazioni), "(cu_", vbTextCompare) > 0 Then   'cu = conversione unita' di mis.se presente fare la conversione
                ' The conversion multiplies this method's own copy of valore, after the multiplier
                ' has already been applied.
                format_convertiunitadastringa(valore, operazioni, expo_massimo_attuale)
            End If
            '----------------------------------------------------------
            '
            Dim nc_dec As Integer = 10            'n cifre decimali
            Dim nc_sign As Integer = 10            'n cifre significative
            i1 = InStr(1, LCase(operazioni), "(cs_", vbTextCompare)      'es (cs_3)
            If i1 > 0 Then    'se presente fare la formattazione.. cifre significative(valore,numero di cifre)
                ' Val reads the two characters after "(cs_" and stops at the first non-digit.
                ' "(cs_3)" reads "3)" as 3, "(cs_12)" reads 12, and "(cs_x)" reads 0, which is
                ' rejected.
                nd = Val(Mid(operazioni, i1 + 4, 2))
                If nd > 0 Then
                    valore = cifre_significative_(valore, nd)
                    nc_sign = nd
                Else
                    MsgBox("comando (cs_nn) errato.", MsgBoxStyle.Critical, TITOLOMSG)
                    GoTo fine00
                End If
            End If
            '
            i1 = InStr(1, LCase(operazioni), "(dv_", vbTextCompare)    'dv = desidered value (visualizzazione in vece di un valore j
            '       (dv_14)
            If i1 > 0 Then
                ' "(dv_nn)" asks for nn decimals at a multiplier of 1. The shift from the
                ' multiplier is added to nn, and the command is then replaced by an equivalent
                ' "(cd_)" command so the rounding step below handles it.
                nd = Val(Mid(operazioni, i1 + 4, 2))
                If nd > -1 Then
                    ' Example: "(dv_03)" with moltiplicatore 10 gives 3 + (-1) = 2 decimals, which
                    ' matches the header note where pressing + drops one digit. The clamp keeps
                    ' large multipliers from asking for negative decimals.
                    nd = nd + expo_massimo_attuale
                    If nd < 0 Then
                        nd = 0
                    End If
                    If nd < 100 Then
                        ' Str of a non-negative nd has a leading blank, so 3 minus its length
                        ' zero-pads to two digits: nd 2 gives "(cd_02)" and nd 14 gives "(cd_14)".
                        ' The Right call drops exactly seven characters from i1, so the command
                        ' must be written with two digits, as in "(dv_03)".
                        operazioni = Left(operazioni, i1 - 1) & "(cd_" & StrDup(3 - Len(Str(nd)), "0") & Trim(Str(nd)) & ")" & Right(operazioni, Len(operazioni) - i1 - 6)
                    Else
                        MsgBox("comando (dv_nn) errato (1).", MsgBoxStyle.Critical, TITOLOMSG)
                        GoTo fine00
                    End If
                Else
                    MsgBox("comando (dv_nn) errato (2).", MsgBoxStyle.Critical, TITOLOMSG)
                    GoTo fine00
                End If
            End If   'l'istruzione  dv_nn va rimossa e sostituita dall'istruzione cd_nn
            '
            i1 = InStr(1, LCase(operazioni), "(cd_", vbTextCompare)      'es (cd_3)
            If i1 > 0 Then    'se presente fare la formattaz.. Round(valore,numero di cifre)
                nd = Val(Mid(operazioni, i1 + 4, 2))
                If nd > -1 Then
                    ' Math.Round with a digit count rounds half to even, e.g. 0.125 to 2 decimals
                    ' gives 0.12. It accepts only 0 to 15 digits and throws for larger counts.
                    valore = Math.Round(valore, nd)
                    nc_dec = nd
                Else
                    MsgBox("comando (cd_nn) errato.", MsgBoxStyle.Critical, TITOLOMSG)
                    GoTo fine00
                End If
            End If
            '
            Dim sv As String      'stringa con il valore trasformato in stringa
            '
            sv = Trim(Str(valore))      'sv = stringa valore....
            '
            'se la stringa risultante in formato decimale (non esponenziale)
            If InStr(1, LCase(sv), "e", vbTextCompare) < 1 Then
                ' Str switches to E notation for very large or small magnitudes, e.g. "1E-05", and
                ' the decimal handling is skipped for those strings. posizionepunto_ also appends
                ' a "." to an integer string here, so "3" becomes "3." with pup 2.
                pup = posizionepunto_(sv)
                If InStr(1, LCase(operazioni), "(cd_", vbTextCompare) > 0 Then    'se nella string operazioni c'e' la richiesta del tipo di rappresentazione decim. ....se modo fis('.' lasciare il punnto al posto ..... , se quando manca la parte intera. mettere lo 0 o lasciare il simbolo della cifra nullificante, o non mettere lo zero quando manca la parte intera. le modal dipendono ds modalita di rappr. rich.
                    '-----------------------------------
                    'il punto lo mette nella routine posizione punto es. 15 -04.  15.04     0.2  x=0, 0.02 x=1
                    'non mette lo zero quando manca la parte intera    es. 15 -04.   5.04      0.2  x=0,     .02 x=1
                    i2 = InStr(1, LCase(operazioni), "(zr_", vbTextCompare)           'tipo di rappresent da usare quando la la parte intera e' zero
                    If i2 > 0 Then
                        ' The single character after "(zr_" becomes the fill for missing decimals,
                        ' e.g. "(zr_0)" pads with zeros. Without it the fill is a blank, which
                        ' keeps columns aligned without showing zeros.
                        sa = Mid(operazioni, i2 + 4, 1)
                    Else
                        sa = " "
                    End If
                    ' Len(sv) - pup counts the characters after the dot. Example: sv "1.2", pup 2,
                    ' "(cd_3)" with "(zr_0)" gives 3 - 1 = 2 fill characters and "1.200".
                    If (Len(sv) - pup) < nc_dec Then
                        sv = sv & StrDup(nc_dec - (Len(sv) - pup), sa)    'mette eventuali zeri dopo il punto se desiderato
                    End If
                End If
            End If
            '
            i1 = InStr(1, LCase(operazioni), "(fd_", vbTextCompare) 'comando per la string desiderata          (fd_14)
            ' If both are present, "(fd_)" supplies the width. "(fs_)" still triggers the
            ' left-alignment step further down whenever it appears.
            If i1 = 0 Then
                i1 = InStr(1, LCase(operazioni), "(fs_", vbTextCompare)
            End If
            Dim numero_caratteri As Integer       'numero di caratteri desiderabili nella stringa dove sara` scritto il valore richiesto
            '  se e` prevista questa formattazione i nu caratteri che eventualmente mancheranno nella stringa
            '  saranno messi a prima della scrittura del numero a sinistra, e gli eventuali caratteri in eccesso
            '  saranno rimossi della variabile sv...  (sv = stringa valore)
            '********************************************************************************


            If i1 > 0 Then    'e` prevista la formattazione
                ' The two characters after the prefix are read as the target width; widths below 2
                ' are rejected.
                numero_caratteri = Val(Mid(operazioni, i1 + 4, 2))
                If numero_caratteri < 2 Then
                    MsgBox("comando (fd_nn) o (fs_nn) errato.", MsgBoxStyle.Critical, TITOLOMSG)
                    GoTo fine00
                Else  'se nc ... = numero_caratteri
                    If InStr(1, LCase(sv), "e", vbTextCompare) < 1 Then    'se non e` una stringa nel formato esponenziale ...
                        If (Len(sv)) < numero_caratteri Then

                            ' A short decimal string is right-aligned with leading blanks, e.g.
                            ' width 8 turns "12.5" into "    12.5".
                            sv = StrDup(numero_caratteri - Len(sv), " ") & sv    ' & allin a destra

                        ElseIf Len(sv) > numero_caratteri Then

                            ' pup - 1 is the length of the integer part, sign included. When it
                            ' equals the width, the decimals are dropped by truncation toward
                            ' zero: width 3 turns 123.9 into "123", and -12.5 into "-12".
                            If pup - 1 = numero_caratteri Then   'vedere il caso -1 troncando,l'arrotondamento e` ininfluente
                                sv = Format(Fix(valore), StrDup(pup - 1, "#"))
                            ElseIf pup - 1 < numero_caratteri Then   'qui c'e` arrotondamento
                                ' The integer part fits, so the decimals are cut to fill the width
                                ' exactly: (pup - 1) digits, the period, and (width - pup)
                                ' decimals. Example: width 6 and 12.345678 (pup 3) use "##.###",
                                ' giving "12.346". As with Str, the invariant culture writes a
                                ' period as the decimal separator.
                                sv = valore.ToString(StrDup(pup - 1, "#") & "." & StrDup(numero_caratteri - pup, "#"), System.Globalization.CultureInfo.InvariantCulture)
                                ' The "#" placeholders drop trailing zeros, so a result like
                                ' "12.3" for width 6 is padded on the right with the "(zr_)" fill
                                ' up to the width.
                                If Len(sv) < numero_caratteri Then
                                    pup = posizionepunto_(sv)
                                    sv = sv & StrDup(numero_caratteri - Len(sv), sa)    'allineamento a sinistra
                                End If

                            Else  'vedere https: www.vbforums.com/showthread.php?719422-Format-number-by-length-not-format-string

                                ' The integer part is wider than the field. Widths below 4 cannot
                                ' hold a mantissa with an exponent, so the field is filled with
                                ' asterisks, the suffix is still added, and the method returns.
                                If numero_caratteri < 4 Then
                                    risu = StrDup(numero_caratteri, "*")
                                    stringadicoda(risu, operazioni)
                                    GoTo fine00
                                End If

                                ' Switches to scientific form with width - 3 mantissa digits, e.g.
                                ' width 7 gives ".####E-0". The "E-0" pattern writes an exponent
                                ' sign only for negative exponents. Unlike Str and the invariant
                                ' ToString above, Format uses the current culture's decimal
                                ' separator.
                                sv = Format(valore, "." & StrDup(numero_caratteri - 3, "#") & "E-0")      'der recupero espon.
                            End If

                        End If
                    End If
                    If InStr(1, LCase(sv), "e", vbTextCompare) > 0 Then
                        ' Handles both the exponent strings produced just above and those that Str
                        ' produced directly. Mantissa digits are reduced one at a time until the
                        ' text fits: an exact fit stops the loop, and a shorter text is
                        ' right-aligned with blanks.
                        For i1 = numero_caratteri - 3 To 1 Step -1    'nel caso di rappresentazione esponenz il numero di cifre e` ridotto fintanto
                            sv = Format(valore, "." & StrDup(i1, "#") & "E-0")     'e` contenuta entro numero caratteri
                            If Len(sv) = numero_caratteri Then Exit For
                            If Len(sv) < numero_caratteri Then
                                sv = StrDup(numero_caratteri - Len(sv), " ") & sv
                                Exit For
                            End If
                        Next i1
                        If Len(sv) <> numero_caratteri Then
                            ' No digit count fit the width (for width 2 the loop does not run at
                            ' all), so the field becomes asterisks plus any suffix, keeping the
                            ' column width visible.
                            risu = StrDup(numero_caratteri, "*")
                            stringadicoda(risu, operazioni)
                            GoTo fine00  'se non riesce. esce
                        End If
                    End If

                    If InStr(1, LCase(operazioni), "(fs_", vbTextCompare) > 0 Then
                        ' "(fs_)" turns the right-aligned field into a left-aligned one of the
                        ' same width by trimming and padding with trailing blanks.
                        sv = Trim(sv)
                        sv = sv & StrDup(numero_caratteri - Len(sv), " ")  'allineamento a sinistra con sv trim
                    End If
                End If
            End If
            'allineamento bilanciato qui
            If InStr(1, LCase(operazioni), "(np_1)") > 0 Then
                ' "(np_1)" hides a dot left at the end, such as the one posizionepunto_ appends to
                ' integers, e.g. "3." becomes "3 ". The position of "." from ultimaricorrenza_ is
                ' overwritten with a blank, so the length does not change.
                If Right(Trim(sv), 1) = "." Then
                    i1 = ultimaricorrenza_(sv, ".")
                    Mid(sv, i1, 1) = " "
                    If InStr(1, LCase(operazioni), "(fd_", vbTextCompare) > 0 And InStr(1, LCase(operazioni), "(cd_", vbTextCompare) = 0 Then   'visual del numero in notazione che la string sia formatt
                        ' For a fixed width without "(cd_)", the last character is removed and a
                        ' blank is put in front, which shifts the text one place right while
                        ' keeping the width.
                        sv = " " & Left(sv, Len(sv) - 1)
                    End If

                End If
            End If
            '
            If InStr(1, LCase(operazioni), "(fd_", vbTextCompare) = 0 And InStr(1, LCase(operazioni), "(fs_", vbTextCompare) = 0 Then  'signif che non e` richiesta la string formatt
                ' Without a width command, the fill blanks and the "(np_1)" blank are trimmed
                ' away.
                sv = Trim(sv)
            End If
            ' The suffix is added after all width handling, so it is not counted in the "(fd_)" or
            ' "(fs_)" width.
            stringadicoda(sv, operazioni)
            risu = sv
            '
        End If
fine00:
        ' Every path, including error exits through GoTo, leaves the function here with risu,
        ' which is empty unless a result or asterisks were set.
        formatta2_ = risu
    End Function

    ''' <summary>
    ''' Returns the 1-based index of the first "." in s1, or -1 when s1 contains an "e" (exponent
    ''' form). Because s1 is ByRef, a string without a dot gets one appended and the returned index
    ''' points to it: "42" becomes "42." and returns 3.
    ''' </summary>
    Function posizionepunto_(ByRef s1 As String) As Integer
        Dim pup As Integer
        If InStr(1, LCase(s1), "e", vbTextCompare) < 1 Then
            pup = InStr(1, s1, ".")     'qes la posizione del punto
            If pup < 1 Then
                s1 = s1 & "."          'senli si desla rappresentazione decimale o numero intero senza il punto
                pup = Len(s1)
            End If
        Else
            pup = -1
        End If
        posizionepunto_ = pup
    End Function
    '***************************************************************************
    Sub stringadicoda(ByRef s1 As String, ByVal operazioni As String)
        Dim i1, i2 As Integer
        ' Appends the text between "(sc_" and the next ")" to s1, e.g. "(sc_ kN)" adds " kN". The
        ' suffix cannot contain ")", and an empty "(sc_)" adds nothing because i2 must lie beyond
        ' i1 + 4.
        i1 = InStr(1, LCase(operazioni), "(sc_", vbTextCompare)
        If i1 > 0 Then
            i2 = InStr(i1 + 1, operazioni, ")", vbTextCompare) ' "(sc_)*/(sc_°)"
            If i2 > i1 + 4 Then
                s1 = s1 & Mid(operazioni, i1 + 4, i2 - i1 - 4)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Trims testo and pads it to nrocar characters. Text already as long as or longer than nrocar
    ''' is returned trimmed but not cut. dove 0 pads on the right, 1 centres, and any other value
    ''' pads on the left. conspazifinali 0 strips trailing blanks afterwards, and a non-empty
    ''' sostituscispazi is passed with the result to sostituisci_stringa along with a blank as the
    ''' text to replace.
    ''' </summary>
    Function testoformattato_(ByVal testo As String, ByVal nrocar As Integer, ByVal dove As Integer, Optional ByVal conspazifinali As Integer = 1, Optional ByVal sostituscispazi As String = "") As String
        'dove : 0=sinistra, 1=centro, 2=destra
        testo = Trim(testo)
        If testo.Length >= nrocar Then
            testoformattato_ = testo
        ElseIf dove = 0 Then
            testoformattato_ = testo & Space(nrocar - testo.Length)
        ElseIf dove = 1 Then
            ' Centring puts the smaller half of the padding on the left: "ab" in 7 gets Int(5 / 2)
            ' = 2 blanks before and the remaining 3 after, giving "  ab   ".
            testo = Space(Int((nrocar - testo.Length) / 2)) & testo
            testoformattato_ = testo & Space(nrocar - testo.Length)
        Else
            testoformattato_ = Space(nrocar - testo.Length) & testo
        End If
        If conspazifinali = 0 Then
            ' Applied after alignment, so left and centred text lose their right padding while
            ' right-aligned text keeps its leading blanks.
            testoformattato_ = RTrim(testoformattato_)
        End If
        If sostituscispazi <> "" Then
            sostituisci_stringa(testoformattato_, " ", sostituscispazi, 0, 0, 0, 0)
        End If
    End Function
End Module
End Namespace
