Option Explicit On
Option Strict On

Imports MideVan
Imports MideVan.Geo
Imports MideVan2

Partial Module Module1_mur

    ''' <summary>
    ''' Module members are implicitly Shared, so each field here is one process-wide copy that every
    ''' form and calculation reads and writes. No instance is ever created, so starting a new
    ''' project means reassigning these fields. Friend limits g_dp and g_fp to this assembly.
    ''' </summary>
    Friend g_dp As MideVan.EstDatiProgramma

    ''' <summary>
    ''' g_fp holds the main form, of type Principale. It is Nothing until assigned.
    ''' </summary>
    Friend g_fp As Principale

    ''' <summary>
    ''' Const values are copied into each use when that code is compiled. A new value for NULLO, or
    ''' for any constant below, reaches only code that is recompiled against it.
    ''' </summary>
    Public Const NULLO As Double = 0.000001
    ''' <summary>
    ''' 0.01 is ten thousand times NULLO (0.01 / 0.000001 = 10000). Using one tolerance in place of
    ''' the other changes which values count as zero.
    ''' </summary>
    Public Const NULLO_POLIGONINI As Double = 0.01
    Public Const NULLO_SOLLECITAZIONI As Double = 0.01
    ''' <summary>
    ''' 0.1 is ten times NULLO_SOLLECITAZIONI (0.1 / 0.01 = 10). Two forces can differ by more than
    ''' the zero tolerance and still fall below this one.
    ''' </summary>
    Public Const NULLO_DIFFER_SOLLEC As Double = 0.1
    ''' <summary>
    ''' NCS_DA_DXF and NCS_DA_MOUSE both equal 2 but are separate constants, so changing one leaves
    ''' the other unchanged.
    ''' </summary>
    Public Const NCS_DA_DXF As Integer = 2
    Public Const NCS_DA_MOUSE As Integer = 2
    ''' <summary>
    ''' This equals NULLO in value but is declared separately, so the DXF tolerance can change
    ''' without moving the general one.
    ''' </summary>
    Public Const NULLO_DA_DXF As Double = 0.000001
    Public Const DISTANZAMAXARCHI As Integer = 1
    ''' <summary>
    ''' SUDDMINARCHI (5) is below SUDDMAXARCHI (20). Keep that order when editing either one, since
    ''' the names mark them as the two ends of one range.
    ''' </summary>
    Public Const SUDDMAXARCHI As Integer = 20
    Public Const SUDDMINARCHI As Integer = 5
    ''' <summary>
    ''' The DIM constants are not in the numeric order of their suffixes, and several share a value.
    ''' Each one stands alone, so editing one changes no other. Used as a VB array bound, a value
    ''' such as 15 gives indices 0 to 15, which is 16 slots.
    ''' </summary>
    Public Const DIM001 As Integer = 15
    Public Const DIM002 As Integer = 20
    Public Const DIM042 As Integer = 10
    Public Const DIM036 As Integer = 20
    Public Const DIM003 As Integer = 20
    Public Const DIM004 As Integer = 20
    Public Const DIM005 As Integer = 20
    Public Const DIM016 As Integer = 20
    Public Const DIM017 As Integer = 50
    Public Const DIM018 As Integer = 20
    Public Const DIM014 As Integer = 20
    Public Const DIM006 As Integer = 20
    Public Const DIM008 As Integer = 20
    Public Const DIM011 As Integer = 20
    Public Const DIM013 As Integer = 40
    Public Const DIM010 As Integer = 10
    Public Const DIM021 As Integer = 15
    Public Const DIM012 As Integer = 20
    Public Const DIM015 As Integer = 20
    Public Const DIM019 As Integer = 20
    Public Const DIM020 As Integer = 20
    Public Const DIM022 As Integer = 20
    Public Const DIM023 As Integer = 101
    Public Const DIM024 As Integer = 50
    Public Const DIM025 As Integer = 4
    Public Const DIM026 As Integer = 200
    Public Const DIM009 As Integer = 50
    Public Const DIM007 As Integer = 200
    Public Const DIM028 As Integer = 200
    Public Const DIM029 As Integer = 250
    Public Const DIM045 As Integer = 200
    Public Const DIM037 As Integer = 100
    Public Const DIM030 As Integer = 250
    Public Const DIM031 As Integer = 250
    Public Const DIM032 As Integer = 750
    Public Const DIM033 As Integer = 100
    Public Const DIM034 As Integer = 600
    Public Const DIM035 As Integer = 100
    Public Const DIM038 As Integer = 5
    Public Const DIM039 As Integer = 5
    Public Const DIM040 As Integer = 150
    Public Const DIM041 As Integer = 500

    '***********************************************************************
    '**                         G U I
    '***********************************************************************
    Public DG1_descprg As String
    ''' <summary>
    ''' The DG1_ strings start as Nothing, not as an empty string. The VB = operator treats the two
    ''' as equal, but reading a member such as Length on Nothing throws.
    ''' </summary>
    Public DG1_commit As String
    Public DG1_locsito As String
    Public DG1_proget As String
    Public DG1_dirlav As String
    Public DG1_impresa As String

    '''<summary>
    '''percorso e nome del file logo
    '''</summary>
    Public DG1_filogo As String

    '''<summary>
    '''versione del file XML (x verificare compatibilita')
    '''</summary>
    Public DG1_ver_file As String

    '***********************************************************************
    '**                         Modello
    '***********************************************************************



#Region "  mur "

    ''' <summary>
    ''' Tipo muro attrezzato
    ''' </summary>
    Public ESG1_tipo As Tipo_Muro

    ''' <summary>
    ''' Numero di intervalli
    ''' </summary>
    Public ESG1_intmod As Integer

    ''' <summary>
    ''' Lunghezza di un intervallo
    ''' </summary>
    Public ESG1_intmod_val As Double

    ''' <summary>
    ''' Numero dell'intervallo da considerare
    ''' </summary>
    Public ESG1_intmod_nv As Integer

    ''' <summary>
    ''' Lunghezza complessiva del muro
    ''' </summary>
    Public ESG1_lngMur As Integer

    ''' <summary>
    ''' Lunghezza complessiva del muro (valore di calcolo)
    ''' </summary>
    Public ESG1_lngMur_val As Double

    ''' <summary>
    ''' scelta dell'attributo "deselzionato"
    ''' </summary>
    Public ESG1_terCap_att As Boolean

    ''' <summary>
    ''' scelta dell'indicatore incluso nel terreno mobilitato
    ''' </summary>
    Public ESG1_terCap_ind As Integer

    ''' <summary>
    ''' Numero di sezioni di elevazione di calcolo, propagate da CalcoloPoligoni
    ''' </summary>
    Public ESG1_elev_conc_num As Integer

    ''' <summary>
    ''' Quota rispetto al piano di fondazione delle sezioni di elevazione
    ''' </summary>
    Public ESG1_elev_conc_z_pf As Double

    ''' <summary>
    ''' Tipo di filo prevalente
    ''' </summary>
    Public ESG1_elev_filo_tipo As Tipo_Filo

    ''' <summary>
    ''' Quota rispetto alla quota nrminima del filo prevalente
    ''' </summary>
    Public ESG1_elev_filo_deltay As Double


#End Region

#Region "  sezione "

    ''' <summary>
    ''' Numero di sezioni di elevazione
    ''' </summary>
    Public se2_nro As Integer

#End Region

#Region "  fili "

    ''' <summary>
    ''' Distanza ferri (dx) mensola muro
    ''' </summary>
    Public fe1_dxOferriMuro As Double

    ''' <summary>
    ''' Distanza ferri (dz) piano fondazione
    ''' </summary>
    Public fe1_dzOferriFond As Double

    ''' <summary>
    ''' Diametri standard
    ''' </summary>
    Public feD_diam As Double

    ''' <summary>
    ''' Numero tondini doppio strato
    ''' </summary>
    Public feD_num As Integer

#End Region

#Region "  ferri su fusto "

    ''' <summary>
    ''' Staffe verticali su fusto attrezzato
    ''' </summary>
    Public fe_stf_si As Boolean

    ''' <summary>
    ''' Numero di tratti da armare/staffare
    ''' </summary>
    Public fe_stf_numTratti As Integer

    ''' <summary>
    ''' Stafature verticali intermedie nella piena sezione
    ''' </summary>
    Public fe_stf_intcls_si As Boolean

    ''' <summary>
    ''' Copriferro nella parte calcestruzzo e nella parte tirafondi
    ''' </summary>
    Public fe_stf_intcls_cc As Double
    ''' <summary>
    ''' The four cover values under this summary are plain Doubles and stay 0 until assigned.
    ''' </summary>
    Public fe_stf_intcls_mc As Double
    Public fe_stf_intcls_ct As Double
    Public fe_stf_intcls_mt As Double

    ''' <summary>
    ''' Scorrimento su nucleo debole
    ''' </summary>
    Public fe_stf_intcls_sb As Boolean

    ''' <summary>
    ''' Spessore del nucleo debole
    ''' </summary>
    Public fe_stf_intcls_bi As Double

    ''' <summary>
    ''' Armature inter vettrici
    ''' </summary>
    Public fe_armT_si As Boolean

    ''' <summary>
    ''' copriferro inferiore
    ''' </summary>
    Public fe_armT_cprf As Double

    ''' <summary>
    ''' numero di tratti di armatura intermedia
    ''' </summary>
    Public fe_armT_numTratti As Integer

    ''' <summary>
    ''' Sagomatura sopra le fondazioni
    ''' </summary>
    Public fe_atf_si As Boolean


    ''' <summary>
    ''' secondo versione 2024.6
    '''  in alternativa a quella classica a "molla"
    '''  nasce l'armatura Ancoraggio a catino
    '''  attiva
    ''' </summary>
    Public fe_armF_anccos_si As Boolean

    ' ***** ramo a
    Public fe_armF_anccos_arm_a_si As Boolean
    ''' <summary>
    ''' Each angle has its own _si flag beside its value. The two are stored independently, so
    ''' clearing a flag leaves the last angle in place.
    ''' </summary>
    Public fe_armF_anccos_arm_a_alfa_si As Boolean
    Public fe_armF_anccos_arm_a_alfa As Double
    Public fe_armF_anccos_arm_a_beta_si As Boolean
    Public fe_armF_anccos_arm_a_beta As Double
    '   num bracci arm0
    Public fe_armF_anccos_arm_a_nb0 As Integer
    '   diam bracci arm0
    Public fe_armF_anccos_arm_a_db0 As Double
    '   num bracci arm1
    Public fe_armF_anccos_arm_a_nb1 As Integer
    '   diam bracci arm1
    Public fe_armF_anccos_arm_a_db1 As Double

    '**** ramo b
    Public fe_armF_anccos_arm_b_si As Boolean
    '   num bracci arm0
    Public fe_armF_anccos_arm_b_nb0 As Integer
    '   passo entro arm0
    Public fe_armF_anccos_arm_b_ps0 As Double
    '   diam entro arm0
    Public fe_armF_anccos_arm_b_ds0 As Double
    '   bracci arm0
    Public fe_armF_anccos_arm_b_bw0 As Double
    '   diametro bracci staff
    Public fe_armF_anccos_arm_b_d0 As Double
    '   num bracci arm1
    Public fe_armF_anccos_arm_b_nb1 As Integer
    '   passo entro arm1
    Public fe_armF_anccos_arm_b_ps1 As Double
    '   diam entro arm1
    Public fe_armF_anccos_arm_b_ds1 As Double
    '   bracci arm number1
    Public fe_armF_anccos_arm_b_bw1 As Double
    '   diametro bracci staff number1
    Public fe_armF_anccos_arm_b_d1 As Double

    ''' <summary>
    ''' Spostamento Muro di Monte
    ''' </summary>
    Public ESG1_mensF_tipo As Integer

    ''' <summary>
    ''' Spostamento orizzontale del muro di monte
    ''' </summary>
    Public ESG1_mensF_0_ls As Double

    ''' <summary>
    ''' Copriferro nella zona di compressione del C.A.
    ''' </summary>
    Public ESG1_mensF_0_c As Double

    ''' <summary>
    ''' Copriferro zona tesa C.A. (comprende ogni ferro)
    ''' </summary>
    Public ESG1_mensF_0_g As Double

    ''' <summary>
    ''' Spessore barre principali piano fond.
    ''' </summary>
    Public ESG1_mensF_0_h As Double

    ''' <summary>
    ''' ver correda
    ''' Copriferro su onghia (in genere: corrisponde alla misura a compressione)
    ''' </summary>
    Public ESG1_mensF_1_c As Double

    ''' <summary>
    ''' distanza (orizzontale) punto più avanzato piano di fond rispetto punta onghia
    ''' </summary>
    Public ESG1_mensF_1_d As Double

    ''' <summary>
    ''' ver correda
    ''' Copriferro inferiore nella zona a contatto con il terreno
    ''' </summary>
    Public ESG1_mensF_1_g As Double

    ''' <summary>
    ''' Spessore onghie
    ''' </summary>
    Public ESG1_mensF_1_h As Double

    ''' <summary>
    ''' Spessore soletta
    ''' </summary>
    Public ESG1_mensF_1_ls As Double

    ''' <summary>
    ''' dimensione long dell'onghia
    ''' </summary>
    Public ESG1_mensF_1_e As Double

    ''' <summary>
    ''' distanza verticale pf / pc filo fond
    ''' </summary>
    Public ESG1_mensF_1_f As Double

    ''' <summary>
    ''' sp. fondazione, distanza verticale fondo onghia - filo fond
    ''' </summary>
    Public ESG1_mensF_1_dmv As Double

    ''' <summary>
    ''' ESG1_mensF_1_is and ESG1_mensF_1_iv have no summary. Their companion ESG1_mensF_1_im is
    ''' declared further down, in the temporary mensola region, not in this block.
    ''' </summary>
    Public ESG1_mensF_1_is As Double

    Public ESG1_mensF_1_iv As Double

    ''' <summary>
    ''' Copriferro nella zona di compressione del C.A.
    ''' </summary>
    Public ESG1_mensF_2_c As Double

    ''' <summary>
    ''' ver correda
    ''' Copriferro zona tesa C.A. (comprende ogni ferro)
    ''' </summary>
    Public ESG1_mensF_2_g As Double

    ''' <summary>
    ''' Spessore onghie
    ''' </summary>
    Public ESG1_mensF_2_h As Double

    ''' <summary>
    ''' Spessore soletta
    ''' </summary>
    Public ESG1_mensF_2_ls As Double

    ''' <summary>
    ''' Aggetto della mensola di valle
    ''' </summary>
    Public ESG1_mensF_2_e As Double

    ''' <summary>
    ''' spessore soletta
    ''' </summary>
    Public ESG1_mensF_2_d As Double

    ''' <summary>
    ''' distanza verticale filo sup solaio - filo fondazione
    ''' </summary>
    Public ESG1_mensF_2_f As Double

    ''' <summary>
    ''' ver corrisponde
    ''' copriferro inf
    ''' </summary>
    Public ESG1_mensF_2_im As Double

    ''' <summary>
    ''' ver corrisponde
    ''' copriferro sup
    ''' </summary>
    Public ESG1_mensF_2_is As Double

    ''' <summary>
    ''' ver corrisponde
    ''' copriferro inf
    ''' </summary>
    Public ESG1_mensF_2_iv As Double

    ''' <summary>
    ''' Distanza verticale piano di falda al fondo f.
    ''' </summary>
    Public ESG1_mensF_2_dmv As Double


    ''' <summary>
    ''' Lamiera di copertura del fusto
    ''' </summary>
    Public ESG1_magr_si As Boolean

    ''' <summary>
    ''' Spessore lamiera di copertura
    ''' </summary>
    Public ESG1_magr_spes As Double

    ''' <summary>
    ''' Fuoriuscita lamiera dalla sezione di progetto
    ''' </summary>
    Public ESG1_magr_fuor As Double

#End Region

#Region "  mensole su fond "

    ''' <summary>
    ''' Attivazione delle mensole
    ''' </summary>
    Public ESG1_mensM_si As Boolean

    ''' <summary>
    ''' Numero delle mensole su monte
    ''' </summary>
    Public ESG1_mensM_num As Integer 'mod 2015


    ''' <summary>
    ''' Attivazione delle mensole
    ''' </summary>
    Public ESG1_mensV_si As Boolean

    ''' <summary>
    ''' Numero delle mensole su valle
    ''' </summary>
    Public ESG1_mensV_num As Integer 'mod 2015

#End Region

#Region "  pali "

    ''' <summary>
    ''' Pali attivati
    ''' </summary>
    Public ESG1_pali_si As Boolean

    ''' <summary>
    ''' Numero pali
    ''' </summary>
    Public ESG1_pali_num As Integer

    ''' <summary>
    ''' SPT gruppi su pali
    ''' </summary>
    Public ESG1_spt_num As Integer

#End Region

#Region "  tiranti "

    ''' <summary>
    ''' Tirante in fondazione
    ''' </summary>
    Public ESG1_tirt_si As Boolean

    ''' <summary>
    ''' Numero tiranti
    ''' </summary>
    Public ESG1_tirt_num As Integer

    ''' <summary>
    ''' Numero di strati di bulbatura
    ''' </summary>
    Public ESG1_bulb_nrosva As Integer


    'numero di prove spt tra 2 profondita'

    'numero di prove pld tra 2 profondita'

#End Region

#Region "  dente "

    ''' <summary>
    ''' The tooth block is all scalars, so it holds the values of a single tooth.
    ''' </summary>
    Public ESG1_dent_si As Boolean
    Public ESG1_dent_dist As Double
    Public ESG1_dent_fmonte As Boolean
    Public ESG1_dent_alt As Double
    Public ESG1_dent_bas As Double

#End Region

#Region "  lato vista "

    ''' <summary>
    ''' Rivestimento attivato
    ''' </summary>
    Public ESG1_riv_si As Boolean

    ''' <summary>
    ''' Passo lungo l'asse del rivestimento
    ''' </summary>
    Public ESG1_riv_ps As Double

    ''' <summary>
    ''' Spessore del rivestimento
    ''' </summary>
    Public ESG1_riv_spess As Double

    ''' <summary>
    ''' This stays Nothing until assigned.
    ''' </summary>
    Public ESG1_riv_descr As String


#End Region


    '***********************************************************************
    '**                        Carichi I/O
    '***********************************************************************

#Region "  Tabella "

    ''' <summary>
    ''' tabella strisciata (carichi solo su terreno)
    ''' </summary>
    Public CAR1_Tnas_si As Boolean
    ''' <summary>
    ''' CAR1_Tnas_num is a stored count beside twelve parallel arrays. Each array needs an entry for
    ''' every index up to that count.
    ''' </summary>
    Public CAR1_Tnas_num As Integer

    ''' <summary>
    ''' tabella puntuale (carichi solo su terreno)
    ''' </summary>
    Public CAR1_Tpun_si As Boolean
    ''' <summary>
    ''' The CAR1_Tpun_ arrays follow the same rule: one entry per point load, up to CAR1_Tpun_num.
    ''' </summary>
    Public CAR1_Tpun_num As Integer

#End Region

#Region "  sezione "

    ''' <summary>
    ''' sezione strisciata esclusa sul calcestruzzo (carichi solo struttura)
    ''' </summary>
    Public CAR1_Snas_si As Boolean
    Public CAR1_Snas_num As Integer


    ''' <summary>
    ''' sezione puntuale esclusa sul calcestruzzo (carichi solo struttura)
    ''' </summary>
    Public CAR1_Spun_si As Boolean
    ''' <summary>
    ''' CAR1_Spun_num is stored apart from the CAR1_Spun_ arrays below. CAR1_Spun_pos and
    ''' CAR1_Spun_x_tipo are Integer; N, T and M are Doubles.
    ''' </summary>
    Public CAR1_Spun_num As Integer


#End Region

#Region "  testa "

    ''' <summary>
    ''' stato attivazione e spinta in testa
    ''' </summary>
    Public CAR1_Tst_si As Boolean
    ''' <summary>
    ''' In the first head-load set only the flag, CAR1_Tst_1_si, carries the _1 infix; its N, T, M,
    ''' desc and tipo fields do not. Sets 2 and 3 repeat the same six fields with _2_ and _3_. They
    ''' are named in parallel with CAS1_C_str_T, CAS1_C_str_2_T and CAS1_C_str_3_T. CAR1_Tst_si is
    ''' stored apart from the three set flags.
    ''' </summary>
    Public CAR1_Tst_1_si As Boolean
    Public CAR1_Tst_N As Double
    Public CAR1_Tst_T As Double
    Public CAR1_Tst_M As Double
    Public CAR1_Tst_desc As String
    Public CAR1_Tst_tipo As Tipo_CarT
    Public CAR1_Tst_2_si As Boolean
    Public CAR1_Tst_2_N As Double
    Public CAR1_Tst_2_T As Double
    Public CAR1_Tst_2_M As Double
    Public CAR1_Tst_2_desc As String
    Public CAR1_Tst_2_tipo As Tipo_CarT



    Public CAR1_Tst_3_si As Boolean
    Public CAR1_Tst_3_N As Double
    Public CAR1_Tst_3_T As Double
    Public CAR1_Tst_3_M As Double
    Public CAR1_Tst_3_desc As String
    Public CAR1_Tst_3_tipo As Tipo_CarT

#End Region

#Region "  Opzioni generali della lista dei carichi (Carichi più sollecitazioni totali) "

    ''' <summary>
    ''' tipo dei carichi
    '''carichi e/o carichi++
    ''' </summary>
    Public CAR1_opzCar_tipo As Tipo_CarP

#End Region

    '***********************************************************************
    '**                    Casi di carico
    '***********************************************************************

#Region "  Caso "

    ''' <summary>
    '''automatico: chi ve lo fa fare di scrivere i casistici
    ''' </summary>
    Public CAS1_auto As Boolean

    ''' <summary>
    ''' Numero dei casi
    ''' </summary>
    Public CAS1_num As Integer

#End Region

#Region "   Sisma "
    ''' <summary>
    ''' SSM1_Si and SSM1_Si_ec are separate flags, and nothing in these declarations makes them
    ''' exclusive.
    ''' </summary>
    Public SSM1_Si As Boolean

    'Metodo generale variabile per NOR_NTC
    Public SSM1_CatTopo As Sisma_CatTopo
    Public SSM1_CatSott As Sisma_CatSott
    Public SSM1_desloc As String

    'la sola utilizzata anche per NOR_EC
    Public SSM1_desvno As String = ""
    Public SSM1_descus As String
    Public SSM1_desslu As String
    Public SSM1_dessle As String

    ''' <summary>
    ''' The factors come in a v-suffixed pair and a d-suffixed pair, all plain Doubles.
    ''' </summary>
    Public SSM1_Fov As Double
    Public SSM1_agv As Double
    Public SSM1_Fod As Double
    Public SSM1_agd As Double

    ''' <summary>
    ''' VB ignores case in identifiers, so the SSm1_ and SSM1_ prefixes are the same prefix. A new
    ''' SSm1_ name that matches an existing SSM1_ name would clash.
    ''' </summary>
    Public SSm1_bmv As Double
    Public SSm1_bmd As Double
    Public SSm1_brv As Double
    Public SSm1_bsv As Double
    Public SSm1_bsd As Double

    'coefficiente moltiplicativo nel calcolo della spinta dinamica del terreno
    Public SSm1_b_manI As Integer

    ''' <summary>
    ''' The kh/kv pairs come in _v and _d forms, followed by _ri and _sg variants. Each is a
    ''' separate Double, with no link between them here.
    ''' </summary>
    Public SSm1_khv As Double
    Public SSm1_kvv As Double
    Public SSm1_khd As Double
    Public SSm1_kvd As Double

    Public SSm1_khv_ri As Double
    Public SSm1_kvv_ri As Double

    Public SSm1_khv_sg As Double
    Public SSm1_kvv_sg As Double
    Public SSm1_khd_sg As Double
    Public SSm1_kvd_sg As Double

    ''' <summary>
    ''' SSm1_k_manI is an Integer, like SSm1_b_manI.
    ''' </summary>
    Public SSm1_k_manI As Integer

    'Metodo per NOR_EC
    Public SSM1_Si_ec As Boolean

    ''' <summary>
    ''' This is the separate EC seismic set. SSM1_coe_top_ec is a Double, while the soil coefficient
    ''' SSM1_coe_ter_ec is an enum.
    ''' </summary>
    Public SSM1_desloc_ec As String
    Public SSM1_tipo_spe_ec As Sisma_TipoSpettroEC
    Public SSM1_coe_ter_ec As Sisma_CoeTerrEC
    Public SSM1_coe_top_ec As Double
    Public SSM1_ag_ec As Double
    Public SSM1_avg_ec As Double
    Public SSM1_r_ec As Double

    ''' <summary>
    ''' The EC kh/kv pair and its _sg variant below mirror the NTC ones but stay separate fields.
    ''' </summary>
    Public SSm1_kh_ec As Double
    Public SSm1_kv_ec As Double

    Public SSm1_kh_sg_ec As Double
    Public SSm1_kv_sg_ec As Double

    Public SSm1_k_manI_ec As Integer

#End Region

#Region "  Vincoli "
    ''' <summary>
    ''' attivazione della tabella dei vincoli
    ''' </summary>
    Public VINC1_Si As Boolean

    ''' <summary>
    ''' numero dei vincoli
    ''' </summary>
    Public VINC1_num As Integer

#End Region

#Region "  Terreni "


    ''' <summary>
    ''' punto ancoraggio terreni mobilitante monte e valle
    ''' mantenuto il vecchio articolo
    ''' </summary>
    Public TRF1_ptAncrg_M As Integer
    ''' <summary>
    ''' This Integer is kept with two G2dPunto values, _v and _n. The valle set below has the same
    ''' layout.
    ''' </summary>
    Public TRF1_ptAncrg_M_v As G2dPunto
    Public TRF1_ptAncrg_M_n As G2dPunto

    Public TRF1_ptAncrg_V As Integer
    Public TRF1_ptAncrg_V_v As G2dPunto
    Public TRF1_ptAncrg_V_n As G2dPunto


    ''' <summary>
    ''' estremi marginali
    ''' </summary>
    Public TRF1_mrg_Mon As Double
    ''' <summary>
    ''' The three margins are plain Doubles and default to 0.
    ''' </summary>
    Public TRF1_mrg_Val As Double
    Public TRF1_mrg_Inf As Double

    ''' <summary>
    ''' Profili del terreno
    ''' </summary>
    Public TRF1_prf_M_num As Integer
    Public TRF1_prf_V_num As Integer

    ''' <summary>
    ''' Strati del terreno
    ''' </summary>
    Public TRF1_str_num As Integer

    ''' <summary>
    ''' Zona sovraffondazione
    ''' </summary>
    Public TRF1_zona1_si As Boolean
    ''' <summary>
    ''' zona1 is a point index plus three points. zona2 below repeats the layout.
    ''' </summary>
    Public TRF1_zona1_punter As Integer
    Public TRF1_zona1_p0 As G2dPunto
    Public TRF1_zona1_p1 As G2dPunto
    Public TRF1_zona1_p2 As G2dPunto

    ''' <summary>
    ''' Zona sovraffondazione
    ''' </summary>
    Public TRF1_zona2_si As Boolean
    Public TRF1_zona2_punter As Integer
    Public TRF1_zona2_p0 As G2dPunto
    Public TRF1_zona2_p1 As G2dPunto
    Public TRF1_zona2_p2 As G2dPunto

    ''' <summary>
    ''' Terreni
    ''' </summary>
    Public TRF1_ter_num As Integer


    ''' <summary>
    ''' Falda
    ''' </summary>
    Public TRF1_fld_si As Boolean
    ''' <summary>
    ''' The water-table values are scalars. TRF1_fld_grd is a Boolean and TRF1_fld_hi_tipo an
    ''' Integer.
    ''' </summary>
    Public TRF1_fld_g_w As Double
    Public TRF1_fld_h_V As Double
    Public TRF1_fld_h_M As Double
    Public TRF1_fld_i_V As Double
    Public TRF1_fld_i_M As Double
    Public TRF1_fld_h_I As Double
    Public TRF1_fld_grd As Boolean
    Public TRF1_fld_hi_tipo As Integer


#End Region

#Region "  NTC+EC "

    ''' <summary>
    ''' dati relativi alla normativa
    ''' statici o dinamici
    ''' </summary>
    Public NOR_nor As NormativaUsata

    '####################        NORM/NTC)
#Region "   varianti da NTC"

    '__________________________________________________
    '          calcestruzzo MAT1_NTC_
    '          riferimento normativo a 4.1 )

    Public MAT1_NTC_cls_tipoCls As Integer
    Public MAT1_NTC_cls_fck As Double
    Public MAT1_NTC_cls_descr As String

    Public MAT1_NTC_cls_gamma As Double
    Public MAT1_NTC_cls_gammac As Double
    Public MAT1_NTC_cls_fcd As Double
    Public MAT1_NTC_cls_E As Double

    Public MAT1_NTC_cls_alfacc As Double
    Public MAT1_NTC_cls_taurd As Double
    Public MAT1_NTC_cls_epsilonC2 As Double
    Public MAT1_NTC_cls_epsilonCu2 As Double

    'cls fondazioni
    Public MAT1_NTC_cls_usa_fnd As Boolean
    ''' <summary>
    ''' The _fnd set repeats the main concrete fields one for one. MAT1_NTC_cls_usa_fnd is stored
    ''' apart from it.
    ''' </summary>
    Public MAT1_NTC_cls_tipoCls_fnd As Integer
    Public MAT1_NTC_cls_fck_fnd As Double
    Public MAT1_NTC_cls_descr_fnd As String

    Public MAT1_NTC_cls_gamma_fnd As Double
    Public MAT1_NTC_cls_gammac_fnd As Double
    Public MAT1_NTC_cls_fcd_fnd As Double
    Public MAT1_NTC_cls_E_fnd As Double

    Public MAT1_NTC_cls_alfacc_fnd As Double
    Public MAT1_NTC_cls_taurd_fnd As Double
    Public MAT1_NTC_cls_epsilonC2_fnd As Double
    Public MAT1_NTC_cls_epsilonCu2_fnd As Double

    'cls pali
    Public MAT1_NTC_cls_usa_pal As Boolean
    ''' <summary>
    ''' The _pal set follows the same pattern as the _fnd set above.
    ''' </summary>
    Public MAT1_NTC_cls_tipoCls_pal As Integer
    Public MAT1_NTC_cls_fck_pal As Double
    Public MAT1_NTC_cls_descr_pal As String

    Public MAT1_NTC_cls_gamma_pal As Double
    Public MAT1_NTC_cls_gammac_pal As Double
    Public MAT1_NTC_cls_fcd_pal As Double
    Public MAT1_NTC_cls_E_pal As Double

    Public MAT1_NTC_cls_alfacc_pal As Double
    Public MAT1_NTC_cls_taurd_pal As Double
    Public MAT1_NTC_cls_epsilonC2_pal As Double
    Public MAT1_NTC_cls_epsilonCu2_pal As Double


    '__________________________________________________
    '          acciaio di armatura MAT1_NTC_
    '          riferimento normativo a 4.2 )

    Public MAT1_NTC_acc_tipoAcc As Integer
    Public MAT1_NTC_acc_descr As String

    Public MAT1_NTC_acc_E As Double
    Public MAT1_NTC_acc_fyk As Double
    Public MAT1_NTC_acc_ftk As Double

    Public MAT1_NTC_acc_gammaS As Double
    Public MAT1_NTC_acc_epsilonYD As Double
    Public MAT1_NTC_acc_epsilonUD As Double
    Public MAT1_NTC_acc_fyd As Double
    Public MAT1_NTC_acc_fud As Double
    Public MAT1_NTC_tirt_Tmax As Double
    Public MAT1_NTC_tirt_Tmax_usato As Double
    Public MAT1_NTC_tirt_Tmax_usato_ind As Double
    Public MAT1_NTC_tirt_Tmax_usato_molt As Double
    Public MAT1_NTC_tirt_E As Double


    '__________________________________________________
    '          acciaio di carpenteria MAT1_NTC_
    '          riferimento normativo a 4.2 )

    Public MAT1_NTC_acp_tipoAcc As Integer
    Public MAT1_NTC_acp_descr As String

    Public MAT1_NTC_acp_E As Double
    ''' <summary>
    ''' fy40, ft40, fy80 and ft80 pair with fyd40, ftd40, fyd80 and ftd80 below, matched by suffix.
    ''' </summary>
    Public MAT1_NTC_acp_fy40 As Double
    Public MAT1_NTC_acp_ft40 As Double
    Public MAT1_NTC_acp_fy80 As Double
    Public MAT1_NTC_acp_ft80 As Double

    Public MAT1_NTC_acp_gammaM0 As Double
    Public MAT1_NTC_acp_fyd40 As Double
    Public MAT1_NTC_acp_ftd40 As Double
    Public MAT1_NTC_acp_fyd80 As Double
    Public MAT1_NTC_acp_ftd80 As Double

    '==============================================================
    '         18.04.2010 terreno e fondazione nella stessa tabella
    '__________________________________________________
    '          Terreni nel piano fondazione MAT1_NTC_
    '          riferimento normativo a C6.4.1.2.4   9.03.2010 pag. 443 (pdf  461) 
    Public MAT1_NTC_pie_descr As String
    Public MAT1_NTC_pie_fk As Double
    ''' <summary>
    ''' MAT1_NTC_pie_sfrt and MAT1_NTC_pie_usae are Integer; the rest of the block is Double.
    ''' </summary>
    Public MAT1_NTC_pie_sfrt As Integer
    Public MAT1_NTC_pie_fvk0i As Double
    Public MAT1_NTC_pie_mui As Double
    Public MAT1_NTC_pie_tau0i As Double
    Public MAT1_NTC_pie_usae As Integer
    Public MAT1_NTC_pie_fvk0e As Double
    Public MAT1_NTC_pie_mue As Double
    Public MAT1_NTC_pie_E As Double
    Public MAT1_NTC_pie_gamma As Double
    Public MAT1_NTC_pie_gammaM As Double
    Public MAT1_NTC_pie_gammaMs As Double

    'NTC fondazioni
    Public MAT1_NTC_pie_usa_fnd As Boolean
    ''' <summary>
    ''' This _fnd set has single fvk0 and mu fields instead of the i/e pairs of the main set.
    ''' </summary>
    Public MAT1_NTC_pie_descr_fnd As String
    Public MAT1_NTC_pie_fk_fnd As Double
    Public MAT1_NTC_pie_fvk0_fnd As Double
    Public MAT1_NTC_pie_mu_fnd As Double
    Public MAT1_NTC_pie_E_fnd As Double
    Public MAT1_NTC_pie_gamma_fnd As Double
    Public MAT1_NTC_pie_gammaM_fnd As Double
    Public MAT1_NTC_pie_gammaMs_fnd As Double

    '__________________________________________________
    '          condizioni ambientali di preselezione MAT1_NTC_
    '          riguarda il terrni e le fondazioni
    '          riferimento normativo a C6.4.1.2.4   9.03.2010 pag. 443 (pdf  461) 
    Public MAT1_NTC_gen_CondAmb_fv As Cond_Amb

    '          tipo di fondazione diretta
    Public MAT1_NTC_gen_CondAmb_fm As Cond_Amb
    '          tipo di fondazione on mensola
    Public MAT1_NTC_gen_CondAmb_fo As Cond_Amb   '03.2010


    '__________________________________________________
    '          coeff. parziali azioni NOR_NTC_       gruppo c6.1.8   pag. 435
    '          Approccio progettuale EQU -  A1 - A2
    '__________________________________________________
    '          coeff. EQU per NOR_NTC_
    Public NOR_NTC_equ_g1f As Double   '  azioni 
    ''' <summary>
    ''' EQU, A1 and A2 each hold g1, g2, q and qt. The f-suffixed set here and the s-suffixed set
    ''' below have the same shape, so only the last letter tells them apart.
    ''' </summary>
    Public NOR_NTC_equ_g2f As Double   '  azioni 
    Public NOR_NTC_equ_qf As Double    '  azioni 
    Public NOR_NTC_equ_qtf As Double   '  azioni parziali temperatura
    '__________________________________________________
    '          coeff. A1 per NOR_NTC_
    Public NOR_NTC_A1_g1f As Double   '  azioni 
    Public NOR_NTC_A1_g2f As Double   '  azioni 
    Public NOR_NTC_A1_qf As Double    '  azioni 
    Public NOR_NTC_A1_qtf As Double   '  azioni parziali temperatura
    '__________________________________________________
    '          coeff. A2 per NOR_NTC_
    Public NOR_NTC_A2_g1f As Double   '  azioni 
    Public NOR_NTC_A2_g2f As Double   '  azioni 
    Public NOR_NTC_A2_qf As Double    '  azioni 
    Public NOR_NTC_A2_qtf As Double   '  azioni parziali temperatura

    '__________________________________________________
    '          coeff. parziali azioni NOR_NTC_       gruppo c6.1.8   pag. 435
    '          Approccio progettuale STR -  A1 - A2
    '__________________________________________________
    '          coeff. EQU per NOR_NTC_
    Public NOR_NTC_equ_g1s As Double   '  azioni 
    ''' <summary>
    ''' This is the s-suffixed set, placed under the STR header.
    ''' </summary>
    Public NOR_NTC_equ_g2s As Double   '  azioni 
    Public NOR_NTC_equ_qs As Double    '  azioni 
    Public NOR_NTC_equ_qts As Double   '  azioni parziali temperatura

    '__________________________________________________
    '          coeff. A1 per NOR_NTC_
    Public NOR_NTC_A1_g1s As Double   '  azioni 
    Public NOR_NTC_A1_g2s As Double   '  azioni 
    Public NOR_NTC_A1_qs As Double    '  azioni 
    Public NOR_NTC_A1_qts As Double   '  azioni parziali temperatura
    '__________________________________________________
    '          coeff. A2 per NOR_NTC_
    Public NOR_NTC_A2_g1s As Double   '  azioni 
    Public NOR_NTC_A2_g2s As Double   '  azioni 
    Public NOR_NTC_A2_qs As Double    '  azioni 
    Public NOR_NTC_A2_qts As Double   '  azioni parziali temperatura

    '__________________________________________________
    '          coeff. parziali x parametri geotec NOR_NTC_       gruppo c6.1.8   pag. 435
    '__________________________________________________
    '          coeff. M1 x  NOR_NTC_
    Public NOR_NTC_M1_c As Double
    ''' <summary>
    ''' M1 and M2 carry the same four factors: c, phi, su and k0.
    ''' </summary>
    Public NOR_NTC_M1_phi As Double
    Public NOR_NTC_M1_su As Double
    Public NOR_NTC_M1_k0 As Double

    '__________________________________________________
    '          coeff. M2 x NOR_NTC_
    Public NOR_NTC_M2_c As Double
    Public NOR_NTC_M2_phi As Double
    Public NOR_NTC_M2_su As Double
    Public NOR_NTC_M2_k0 As Double


    '__________________________________________________
    '          coeff. parziali resistenze NOR_NTC_  tabella 6.8.I
    '__________________________________________________
    '          coeff. R3  x NOR_NTC_
    Public NOR_NTC_R3_cap As Double   '  pali fond capacita' portante
    ''' <summary>
    ''' R3 and R3s hold the same four fields. R2 and R2s, below, are separate fields for sliding.
    ''' </summary>
    Public NOR_NTC_R3_sco As Double   '  pali scorr bocc pali
    Public NOR_NTC_R3_rta As Double   '  tiranti_ancoraggi
    Public NOR_NTC_R3_rib As Double   '  tiranti_ribaltamento
    '__________________________________________________
    '          coeff. R3 S x NOR_NTC_
    Public NOR_NTC_R3s_cap As Double   '  pali fond capacita' portante
    Public NOR_NTC_R3s_sco As Double   '  pali scorr bocc pali
    Public NOR_NTC_R3s_rta As Double   '  tiranti_ancoraggi
    Public NOR_NTC_R3s_rib As Double   '  tiranti_ribaltamento
    Public NOR_NTC_R3_apr As Double
    Public NOR_NTC_R3_ape As Double
    Public NOR_NTC_R2_sg As Double   'R2 x Normativa scorrimeto 
    Public NOR_NTC_R2s_sg As Double   'R2 S x Normativa scorrimeto 
    Public NOR_NTC_R3_pain_b As Double
    Public NOR_NTC_R3_pain_sc As Double
    Public NOR_NTC_R3_pain_st As Double
    Public NOR_NTC_R3_patr_b As Double
    Public NOR_NTC_R3_patr_sc As Double
    Public NOR_NTC_R3_patr_st As Double
    Public NOR_NTC_R3_paec_b As Double
    Public NOR_NTC_R3_paec_sc As Double
    Public NOR_NTC_R3_paec_st As Double
    Public NOR_NTC_R3_pa_tr As Double   ' ribaltamento

    '__________________________________________________
    '          coeff di sicurezza ___ NOR_NTC_  
    Public NOR_NTC_csi3_pa As Double
    ''' <summary>
    ''' The csi3 and csi4 values come as a pa pair, then as pairs a1 to a5.
    ''' </summary>
    Public NOR_NTC_csi4_pa As Double
    Public NOR_NTC_csi3_a1 As Double
    Public NOR_NTC_csi4_a1 As Double
    Public NOR_NTC_csi3_a2 As Double
    Public NOR_NTC_csi4_a2 As Double
    Public NOR_NTC_csi3_a3 As Double
    Public NOR_NTC_csi4_a3 As Double
    Public NOR_NTC_csi3_a4 As Double
    Public NOR_NTC_csi4_a4 As Double
    Public NOR_NTC_csi3_a5 As Double
    Public NOR_NTC_csi4_a5 As Double
    ''' <summary>
    ''' Psi0, Psi1 and Psi2 each have the same fifteen fields in the same order.
    ''' </summary>
    Public NOR_NTC_Psi0_Categoria_A As Double
    Public NOR_NTC_Psi0_Categoria_B As Double
    Public NOR_NTC_Psi0_Categoria_C As Double
    Public NOR_NTC_Psi0_Categoria_D As Double
    Public NOR_NTC_Psi0_Categoria_E As Double
    Public NOR_NTC_Psi0_Categoria_F As Double
    Public NOR_NTC_Psi0_Categoria_G As Double
    Public NOR_NTC_Psi0_Categoria_H As Double
    Public NOR_NTC_Psi0_Vento As Double
    Public NOR_NTC_Psi0_Neve_min_1000m As Double
    Public NOR_NTC_Psi0_Neve_mag_1000m As Double
    Public NOR_NTC_Psi0_Variazioni_Termiche As Double
    Public NOR_NTC_Psi0_variabili_da_traffico_tandem As Double
    Public NOR_NTC_Psi0_variabili_da_traffico_distribuiti As Double
    Public NOR_NTC_Psi0_variabili_da_traffico_folla As Double
    Public NOR_NTC_Psi1_Categoria_A As Double
    Public NOR_NTC_Psi1_Categoria_B As Double
    Public NOR_NTC_Psi1_Categoria_C As Double
    Public NOR_NTC_Psi1_Categoria_D As Double
    Public NOR_NTC_Psi1_Categoria_E As Double
    Public NOR_NTC_Psi1_Categoria_F As Double
    Public NOR_NTC_Psi1_Categoria_G As Double
    Public NOR_NTC_Psi1_Categoria_H As Double
    Public NOR_NTC_Psi1_Vento As Double
    Public NOR_NTC_Psi1_Neve_min_1000m As Double
    Public NOR_NTC_Psi1_Neve_mag_1000m As Double
    Public NOR_NTC_Psi1_Variazioni_Termiche As Double
    Public NOR_NTC_Psi1_variabili_da_traffico_tandem As Double
    Public NOR_NTC_Psi1_variabili_da_traffico_distribuiti As Double
    Public NOR_NTC_Psi1_variabili_da_traffico_folla As Double
    Public NOR_NTC_Psi2_Categoria_A As Double
    Public NOR_NTC_Psi2_Categoria_B As Double
    Public NOR_NTC_Psi2_Categoria_C As Double
    Public NOR_NTC_Psi2_Categoria_D As Double
    Public NOR_NTC_Psi2_Categoria_E As Double
    Public NOR_NTC_Psi2_Categoria_F As Double
    Public NOR_NTC_Psi2_Categoria_G As Double
    Public NOR_NTC_Psi2_Categoria_H As Double
    Public NOR_NTC_Psi2_Vento As Double
    Public NOR_NTC_Psi2_Neve_min_1000m As Double
    Public NOR_NTC_Psi2_Neve_mag_1000m As Double
    Public NOR_NTC_Psi2_Variazioni_Termiche As Double
    Public NOR_NTC_Psi2_variabili_da_traffico_tandem As Double
    Public NOR_NTC_Psi2_variabili_da_traffico_distribuiti As Double
    Public NOR_NTC_Psi2_variabili_da_traffico_folla As Double

    '__________________________________________________
    '          coeff di lunghezza di tenciamento  NOR_NTC_  
    '          coefficienti di diffusione per lunghezza contenimento high
    Public NOR_NTC_ltenc_k1 As Double
    ''' <summary>
    ''' The three factors k1, k2 and k3 are separate Doubles.
    ''' </summary>
    Public NOR_NTC_ltenc_k2 As Double
    Public NOR_NTC_ltenc_k3 As Double

    '__________________________________________________
    '          coefficienti per frattura NOR_NTC_
    Public NOR_NTC_fessl_ordi_freq As Double
    ''' <summary>
    ''' The crack factors come in three pairs, each with _freq and _qper.
    ''' </summary>
    Public NOR_NTC_fessl_ordi_qper As Double
    Public NOR_NTC_fessl_aggr_freq As Double
    Public NOR_NTC_fessl_aggr_qper As Double
    Public NOR_NTC_fessl_moag_freq As Double
    Public NOR_NTC_fessl_moag_qper As Double

#End Region

#Region "   varianti da EC "

    '__________________________________________________
    '          calcestruzzo MAT1_EC_
    '          riferimento normativo a 4.1 ) NEW EC

    Public MAT1_EC_cls_tipoCls As Integer
    ''' <summary>
    ''' EC concrete mirrors NTC concrete field for field.
    ''' </summary>
    Public MAT1_EC_cls_fck As Double
    Public MAT1_EC_cls_descr As String

    Public MAT1_EC_cls_gamma As Double
    Public MAT1_EC_cls_gammac As Double
    Public MAT1_EC_cls_fcd As Double
    Public MAT1_EC_cls_E As Double

    Public MAT1_EC_cls_alfacc As Double
    Public MAT1_EC_cls_taurd As Double
    Public MAT1_EC_cls_epsilonC2 As Double
    Public MAT1_EC_cls_epsilonCu2 As Double


    'cls fondazioni

    Public MAT1_EC_cls_usa_fnd As Boolean


    ''' <summary>
    ''' As in NTC, the _fnd and _pal sets repeat the main fields, each with its own usa flag.
    ''' </summary>
    Public MAT1_EC_cls_tipoCls_fnd As Integer
    Public MAT1_EC_cls_fck_fnd As Double
    Public MAT1_EC_cls_descr_fnd As String

    Public MAT1_EC_cls_gamma_fnd As Double
    Public MAT1_EC_cls_gammac_fnd As Double
    Public MAT1_EC_cls_fcd_fnd As Double
    Public MAT1_EC_cls_E_fnd As Double

    Public MAT1_EC_cls_alfacc_fnd As Double
    Public MAT1_EC_cls_taurd_fnd As Double
    Public MAT1_EC_cls_epsilonC2_fnd As Double
    Public MAT1_EC_cls_epsilonCu2_fnd As Double

    'cls pali
    Public MAT1_EC_cls_usa_pal As Boolean


    Public MAT1_EC_cls_tipoCls_pal As Integer
    Public MAT1_EC_cls_fck_pal As Double
    Public MAT1_EC_cls_descr_pal As String

    Public MAT1_EC_cls_gamma_pal As Double
    Public MAT1_EC_cls_gammac_pal As Double
    Public MAT1_EC_cls_fcd_pal As Double
    Public MAT1_EC_cls_E_pal As Double

    Public MAT1_EC_cls_alfacc_pal As Double
    Public MAT1_EC_cls_taurd_pal As Double
    Public MAT1_EC_cls_epsilonC2_pal As Double
    Public MAT1_EC_cls_epsilonCu2_pal As Double

    '__________________________________________________
    '          acciaio di armatura MAT1_EC_
    '          riferimento normativo a 4.2 )

    Public MAT1_EC_acc_tipoAcc As Integer
    Public MAT1_EC_acc_descr As String

    Public MAT1_EC_acc_E As Double
    Public MAT1_EC_acc_fyk As Double
    Public MAT1_EC_acc_ftk As Double

    Public MAT1_EC_acc_gammaS As Double
    Public MAT1_EC_acc_epsilonYD As Double
    Public MAT1_EC_acc_epsilonUD As Double
    Public MAT1_EC_acc_fyd As Double
    Public MAT1_EC_acc_fud As Double

    ''' <summary>
    ''' The EC tie-back fields match the five NTC ones.
    ''' </summary>
    Public MAT1_EC_tirt_Tmax As Double
    Public MAT1_EC_tirt_Tmax_usato As Double
    Public MAT1_EC_tirt_Tmax_usato_ind As Double
    Public MAT1_EC_tirt_Tmax_usato_molt As Double
    Public MAT1_EC_tirt_E As Double

    '__________________________________________________
    '          acciaio di carpenteria MAT1_EC_
    '          riferimento normativo a 4.2 )

    Public MAT1_EC_acp_tipoAcc As Integer
    Public MAT1_EC_acp_descr As String

    Public MAT1_EC_acp_E As Double
    Public MAT1_EC_acp_fy40 As Double
    Public MAT1_EC_acp_ft40 As Double
    Public MAT1_EC_acp_fy80 As Double
    Public MAT1_EC_acp_ft80 As Double

    Public MAT1_EC_acp_gammaM0 As Double
    Public MAT1_EC_acp_fyd40 As Double
    Public MAT1_EC_acp_ftd40 As Double
    Public MAT1_EC_acp_fyd80 As Double
    Public MAT1_EC_acp_ftd80 As Double

    '==============================================================
    '         18.04.2010 terreno e fondazione nella stessa tabella
    '__________________________________________________
    '          Terreni nel piano fondazione MAT1_EC_
    '          riferimento normativo a C6.4.1.2.4   9.03.2010 pag. 443 (pdf  461) 
    Public MAT1_EC_pie_descr As String
    Public MAT1_EC_pie_fk As Double
    Public MAT1_EC_pie_sfrt As Integer
    Public MAT1_EC_pie_fvk0i As Double
    Public MAT1_EC_pie_mui As Double
    Public MAT1_EC_pie_tau0i As Double
    Public MAT1_EC_pie_usae As Integer
    Public MAT1_EC_pie_fvk0e As Double
    Public MAT1_EC_pie_mue As Double
    Public MAT1_EC_pie_E As Double
    Public MAT1_EC_pie_gamma As Double
    Public MAT1_EC_pie_gammaM As Double
    Public MAT1_EC_pie_gammaMs As Double


    'EC fondazioni
    Public MAT1_EC_pie_usa_fnd As Boolean
    Public MAT1_EC_pie_descr_fnd As String
    Public MAT1_EC_pie_fk_fnd As Double
    Public MAT1_EC_pie_fvk0_fnd As Double
    Public MAT1_EC_pie_mu_fnd As Double
    Public MAT1_EC_pie_E_fnd As Double
    Public MAT1_EC_pie_gamma_fnd As Double
    Public MAT1_EC_pie_gammaM_fnd As Double
    Public MAT1_EC_pie_gammaMs_fnd As Double


    '__________________________________________________
    '          condizioni ambientali di preselezione MAT1_EC_
    '          riguarda il terrni e le fondazioni
    '          riferimento normativo a C6.4.1.2.4   9.03.2010 pag. 443 (pdf  461)   
    Public MAT1_EC_gen_CondAmb_fv As Cond_Amb

    '          tipo di fondazione diretta
    Public MAT1_EC_gen_CondAmb_fm As Cond_Amb
    '          tipo di fondazione on mensola
    Public MAT1_EC_gen_CondAmb_fo As Cond_Amb   '03.2010

    '__________________________________________________
    '          coeff. parziali azioni NOR_EC_       gruppo c6.1.8   pag. 435
    '          Approccio progettuale EQU -  A1 - A2
    '__________________________________________________

    '__________________________________________________
    '          approccio progettuale NOR_EC_
    Public NOR_EC_appro As ApprocciEC   ' derivante dal pieno normativo

    '__________________________________________________
    '          combinazioni NOR_EC_ specializzato per ESEC
    Public NOR_EC_combi As Integer
    '__________________________________________________
    '          coeff. EQU per NOR_EC_
    Public NOR_EC_equ_g1f As Double   '  azioni 
    Public NOR_EC_equ_g2f As Double   '  azioni 
    Public NOR_EC_equ_qf As Double    '  azioni 
    Public NOR_EC_equ_qtf As Double   '  azioni parziali temperatura
    '__________________________________________________
    '          coeff. A1 per NOR_EC_
    Public NOR_EC_A1_g1f As Double   '  azioni 
    Public NOR_EC_A1_g2f As Double   '  azioni 
    Public NOR_EC_A1_qf As Double    '  azioni 
    Public NOR_EC_A1_qtf As Double   '  azioni parziali temperatura
    '__________________________________________________
    '          coeff. A2 per NOR_EC_
    Public NOR_EC_A2_g1f As Double   '  azioni 
    Public NOR_EC_A2_g2f As Double   '  azioni 
    Public NOR_EC_A2_qf As Double    '  azioni 
    Public NOR_EC_A2_qtf As Double   '  azioni parziali temperatura

    '__________________________________________________
    '          coeff. parziali azioni NOR_EC_       gruppo c6.1.8   pag. 435
    '          Approccio progettuale STR -  A1 - A2
    '__________________________________________________
    '          coeff. EQU per NOR_EC_
    Public NOR_EC_equ_g1s As Double   '  azioni 
    Public NOR_EC_equ_g2s As Double   '  azioni 
    Public NOR_EC_equ_qs As Double    '  azioni 
    Public NOR_EC_equ_qts As Double   '  azioni parziali temperatura

    '__________________________________________________
    '          coeff. A1 per NOR_EC_
    Public NOR_EC_A1_g1s As Double   '  azioni 
    Public NOR_EC_A1_g2s As Double   '  azioni 
    Public NOR_EC_A1_qs As Double    '  azioni 
    Public NOR_EC_A1_qts As Double   '  azioni parziali temperatura
    '__________________________________________________
    '          coeff. A2 per NOR_EC_
    Public NOR_EC_A2_g1s As Double   '  azioni 
    Public NOR_EC_A2_g2s As Double   '  azioni 
    Public NOR_EC_A2_qs As Double    '  azioni 
    Public NOR_EC_A2_qts As Double   '  azioni parziali temperatura

    '__________________________________________________
    '          coeff. parziali x parametri geotec NOR_EC_       gruppo c6.1.8   pag. 435
    '__________________________________________________
    '          coeff. EQU x  NOR_EC_
    Public NOR_EC_equ_c As Double
    ''' <summary>
    ''' Unlike the NTC group, EC also holds an EQU set of geotechnical factors, with the same four
    ''' fields as M1 and M2.
    ''' </summary>
    Public NOR_EC_equ_phi As Double
    Public NOR_EC_equ_su As Double
    Public NOR_EC_equ_k0 As Double

    '__________________________________________________
    '          coeff. M1 x  NOR_EC_
    Public NOR_EC_M1_c As Double
    Public NOR_EC_M1_phi As Double
    Public NOR_EC_M1_su As Double
    Public NOR_EC_M1_k0 As Double
    '__________________________________________________
    '          coeff. M2 x NOR_EC_
    Public NOR_EC_M2_c As Double
    Public NOR_EC_M2_phi As Double
    Public NOR_EC_M2_su As Double
    Public NOR_EC_M2_k0 As Double


    '__________________________________________________
    '          coeff. parziali resistenze NOR_EC_  tabella 6.8.I
    '__________________________________________________
    '          coeff. R1  x NOR_EC_
    Public NOR_EC_R1_cap As Double
    ''' <summary>
    ''' EC resistance factors run R1 to R3 for cap, sco, rta and sg, and R1 to R4 for apr, ape, the
    ''' pile fields and pa_tr. The NTC group keeps only R3, R3s, R2 and R2s for these.
    ''' </summary>
    Public NOR_EC_R2_cap As Double
    Public NOR_EC_R3_cap As Double
    Public NOR_EC_R1_sco As Double
    Public NOR_EC_R2_sco As Double
    Public NOR_EC_R3_sco As Double
    Public NOR_EC_R1_rta As Double
    Public NOR_EC_R2_rta As Double
    Public NOR_EC_R3_rta As Double
    Public NOR_EC_R1_apr As Double
    Public NOR_EC_R2_apr As Double
    Public NOR_EC_R3_apr As Double
    Public NOR_EC_R4_apr As Double
    Public NOR_EC_R1_ape As Double
    Public NOR_EC_R2_ape As Double
    Public NOR_EC_R3_ape As Double
    Public NOR_EC_R4_ape As Double
    Public NOR_EC_R1_sg As Double    'R1 x Normativa scorrimeto 
    Public NOR_EC_R2_sg As Double    'R2 x Normativa scorrimeto 
    Public NOR_EC_R3_sg As Double   'R3 x Normativa scorrimeto 
    Public NOR_EC_R1_pain_b As Double
    Public NOR_EC_R1_pain_sc As Double
    Public NOR_EC_R1_pain_st As Double
    Public NOR_EC_R2_pain_b As Double
    Public NOR_EC_R2_pain_sc As Double
    Public NOR_EC_R2_pain_st As Double
    Public NOR_EC_R3_pain_b As Double
    Public NOR_EC_R3_pain_sc As Double
    Public NOR_EC_R3_pain_st As Double
    Public NOR_EC_R4_pain_b As Double
    Public NOR_EC_R4_pain_sc As Double
    Public NOR_EC_R4_pain_st As Double
    Public NOR_EC_R1_patr_b As Double
    Public NOR_EC_R1_patr_sc As Double
    Public NOR_EC_R1_patr_st As Double
    Public NOR_EC_R2_patr_b As Double
    Public NOR_EC_R2_patr_sc As Double
    Public NOR_EC_R2_patr_st As Double
    Public NOR_EC_R3_patr_b As Double
    Public NOR_EC_R3_patr_sc As Double
    Public NOR_EC_R3_patr_st As Double
    Public NOR_EC_R4_patr_b As Double
    Public NOR_EC_R4_patr_sc As Double
    Public NOR_EC_R4_patr_st As Double
    Public NOR_EC_R1_paec_b As Double
    Public NOR_EC_R1_paec_sc As Double
    Public NOR_EC_R1_paec_st As Double
    Public NOR_EC_R2_paec_b As Double
    Public NOR_EC_R2_paec_sc As Double
    Public NOR_EC_R2_paec_st As Double
    Public NOR_EC_R3_paec_b As Double
    Public NOR_EC_R3_paec_sc As Double
    Public NOR_EC_R3_paec_st As Double
    Public NOR_EC_R4_paec_b As Double
    Public NOR_EC_R4_paec_sc As Double
    Public NOR_EC_R4_paec_st As Double
    Public NOR_EC_R1_pa_tr As Double
    Public NOR_EC_R2_pa_tr As Double
    Public NOR_EC_R3_pa_tr As Double
    Public NOR_EC_R4_pa_tr As Double

    '__________________________________________________
    '          coeff di sicurezza ___ NOR_EC_  
    Public NOR_EC_csi3_pa As Double
    Public NOR_EC_csi4_pa As Double
    Public NOR_EC_csi3_a1 As Double
    Public NOR_EC_csi4_a1 As Double
    Public NOR_EC_csi3_a2 As Double
    Public NOR_EC_csi4_a2 As Double
    Public NOR_EC_csi3_a3 As Double
    Public NOR_EC_csi4_a3 As Double
    Public NOR_EC_csi3_a4 As Double
    Public NOR_EC_csi4_a4 As Double
    Public NOR_EC_csi3_a5 As Double
    Public NOR_EC_csi4_a5 As Double

    ''' <summary>
    ''' The EC Psi0, Psi1 and Psi2 sets repeat the same fifteen fields as NTC.
    ''' </summary>
    Public NOR_EC_Psi0_Categoria_A As Double
    Public NOR_EC_Psi0_Categoria_B As Double
    Public NOR_EC_Psi0_Categoria_C As Double
    Public NOR_EC_Psi0_Categoria_D As Double
    Public NOR_EC_Psi0_Categoria_E As Double
    Public NOR_EC_Psi0_Categoria_F As Double
    Public NOR_EC_Psi0_Categoria_G As Double
    Public NOR_EC_Psi0_Categoria_H As Double
    Public NOR_EC_Psi0_Vento As Double
    Public NOR_EC_Psi0_Neve_min_1000m As Double
    Public NOR_EC_Psi0_Neve_mag_1000m As Double
    Public NOR_EC_Psi0_Variazioni_Termiche As Double
    Public NOR_EC_Psi0_variabili_da_traffico_tandem As Double
    Public NOR_EC_Psi0_variabili_da_traffico_distribuiti As Double
    Public NOR_EC_Psi0_variabili_da_traffico_folla As Double

    Public NOR_EC_Psi1_Categoria_A As Double
    Public NOR_EC_Psi1_Categoria_B As Double
    Public NOR_EC_Psi1_Categoria_C As Double
    Public NOR_EC_Psi1_Categoria_D As Double
    Public NOR_EC_Psi1_Categoria_E As Double
    Public NOR_EC_Psi1_Categoria_F As Double
    Public NOR_EC_Psi1_Categoria_G As Double
    Public NOR_EC_Psi1_Categoria_H As Double
    Public NOR_EC_Psi1_Vento As Double
    Public NOR_EC_Psi1_Neve_min_1000m As Double
    Public NOR_EC_Psi1_Neve_mag_1000m As Double
    Public NOR_EC_Psi1_Variazioni_Termiche As Double
    Public NOR_EC_Psi1_variabili_da_traffico_tandem As Double
    Public NOR_EC_Psi1_variabili_da_traffico_distribuiti As Double
    Public NOR_EC_Psi1_variabili_da_traffico_folla As Double

    Public NOR_EC_Psi2_Categoria_A As Double
    Public NOR_EC_Psi2_Categoria_B As Double
    Public NOR_EC_Psi2_Categoria_C As Double
    Public NOR_EC_Psi2_Categoria_D As Double
    Public NOR_EC_Psi2_Categoria_E As Double
    Public NOR_EC_Psi2_Categoria_F As Double
    Public NOR_EC_Psi2_Categoria_G As Double
    Public NOR_EC_Psi2_Categoria_H As Double
    Public NOR_EC_Psi2_Vento As Double
    Public NOR_EC_Psi2_Neve_min_1000m As Double
    Public NOR_EC_Psi2_Neve_mag_1000m As Double
    Public NOR_EC_Psi2_Variazioni_Termiche As Double
    Public NOR_EC_Psi2_variabili_da_traffico_tandem As Double
    Public NOR_EC_Psi2_variabili_da_traffico_distribuiti As Double
    Public NOR_EC_Psi2_variabili_da_traffico_folla As Double


    '__________________________________________________
    '          coeff di lunghezza di tenciamento  NOR_EC_  
    '          coefficienti di diffusione per lunghezza contenimento high
    Public NOR_EC_ltenc_k1 As Double
    Public NOR_EC_ltenc_k2 As Double
    Public NOR_EC_ltenc_k3 As Double

    '__________________________________________________
    '          coefficienti per frattura NOR_EC_
    Public NOR_EC_fessl_ordi_freq As Double
    Public NOR_EC_fessl_ordi_qper As Double
    Public NOR_EC_fessl_aggr_freq As Double
    Public NOR_EC_fessl_aggr_qper As Double
    Public NOR_EC_fessl_moag_freq As Double
    Public NOR_EC_fessl_moag_qper As Double

#End Region

#End Region

#Region "  stabiilita '       "

    ''' <summary>
    ''' Numero del centro di studio
    ''' </summary>
    Public STB1_Ctr_num As Integer

    ''' <summary>
    ''' Numero di raggi da analizzare
    ''' </summary>
    Public STB1_Ctr_rg_num As Integer

    ''' <summary>
    ''' Misura minima. Max e passo del raggio
    ''' </summary>
    Public STB1_Ctr_rg_ini As Double
    Public STB1_Ctr_rg_pas As Double

    ''' <summary>
    ''' di sondaggio o di lunghezza maggiore
    ''' rispetto alla sezione maggiore
    ''' </summary>
    Public STB1_Ctr_sd_lm As Double

    ''' <summary>
    ''' metodo di calcolo della stabilita'
    ''' Felenius
    ''' </summary>
    Public STB1_Ctr_met_fel As Integer

    ''' <summary>
    ''' metodo di calcolo della stabilita'
    ''' Bishop
    ''' </summary>
    Public STB1_Ctr_met_bis As Integer

#End Region

    '*****************************************
    '          Risultati
    '*****************************************

    ''' <summary>
    ''' Caso in lettura dei risultati
    ''' </summary>
    Public RIS_CasSel As Integer

#Region "  Elevazione "

    ''' <summary>
    ''' Numero dei risultati in elevazione
    ''' </summary>
    Public RIS_num_elv As Integer




#End Region

#Region "  Fondazione "

    ''' <summary>
    ''' numero di risultati
    ''' </summary>
    Public RIS_num_fnd As Integer


#End Region

#Region "  Pali "

#End Region

#Region "  sollecitazioni  linea elastica "

#End Region

#Region "  Reazioni vincolari e derivate calcolo verifiche "

    ''' <summary>
    ''' Each weight has _x and _z companions, while RIS_PesTotaleMuro has none.
    ''' </summary>
    Public RIS_PesFustoMuro As Double
    Public RIS_PesFustoMuro_x As Double
    Public RIS_PesFustoMuro_z As Double

    Public RIS_PesRivestimento As Double
    Public RIS_PesRivestimento_x As Double
    Public RIS_PesRivestimento_z As Double

    Public RIS_PesFondazMuro As Double
    Public RIS_PesFondazMuro_x As Double
    Public RIS_PesFondazMuro_z As Double
    Public RIS_PesTotaleMuro As Double

    Public RIS_VolFustoMuro As Double
    Public RIS_VolFondazMuro As Double
    Public RIS_VolTotaleMuro As Double

    Public RIS_C_u_cls As Double
    Public RIS_C_t_cls As Double

    Public RIS_PesFustoAcc As Double
    Public RIS_PesFondazAcc As Double

    Public RIS_PesFustoAcc_stf As Double
    Public RIS_PesFustoAcc_trv As Double
    Public RIS_PesFondAcc_atf As Double

    Public RIS_PesTotaleAcc_l As Double
    Public RIS_PesTotaleAcc_t As Double
    Public RIS_PesTotaleAcc As Double

    Public RIS_LunFustoAcc As Double
    Public RIS_LunFondazAcc As Double

    Public RIS_LunFustoAcc_stf As Double
    Public RIS_LunFustoAcc_trv As Double
    Public RIS_LunFondAcc_atf As Double
    Public RIS_LunTotaleAcc_l As Double
    Public RIS_LunTotaleAcc_t As Double
    Public RIS_LunTotaleAcc As Double

    Public RIS_C_u_acc As Double
    Public RIS_C_t_acc As Double

    Public RIS_C_muro As Double ' cubatura calcestruzzo muro e rivestimento

    '_________________________________________________________________

    Public ris_Z_num As Integer

    Public ris_FM_num As Integer

    Public ris_FC_num As Integer




#End Region

#Region "  stabilita' "

#End Region

#Region "  contenitori di calcolo "

#End Region

    '***********************************************************************
    '*                   sezione
    '***********************************************************************

#Region "  massimi e minimi articolati sui contorni "

#End Region

#Region "  caratteristiche articolato sui contorni "

#End Region

#Region "  sezevrtc per Generale "

#End Region

    '***********************************************************************
    '*                   Estensione G.I.S.
    '***********************************************************************


#Region "  grid "

#End Region

    '***********************************************************************
    '*                        OPZIONI
    '***********************************************************************

#Region "   dimensione carattere per "

    ''' <summary>Etichette stringate spinte </summary>
    Public opz_etich_stringate As Boolean

#End Region

#Region "  Grafici dimensione "


#End Region

#Region "  Spostamento griglia del foglio da disegno base"

#End Region

#Region "   resondisfem "

#End Region

#Region "  autotassatura "

#End Region

    '***************************************************************
    '**  Variabili temporanee        tmp_
    '***************************************************************

#Region "  sezione "


#End Region

#Region "  mensola "
    ''' <summary>
    ''' Profondita' dell'onghia
    ''' </summary>
    Public ESG1_mensF_1_im As Double
#End Region

#Region "  verifiche "

    Public tempVer_vis_spintaM As Boolean
    Public tempVer_vis_press As Boolean
#End Region

#Region "  Sondaggio dello spicchio "
    Public SpProva_Z As Double
    Public SpProva_Z_sudd As Double

#End Region

#Region "  timer per lo zoom "
    ''' <summary>
    ''' Each zoom flag has its own X and Y.
    ''' </summary>
    Public timer_zoom_piu As Boolean
    Public timer_zoom_piu_X As Double
    Public timer_zoom_piu_Y As Double
    Public timer_zoom_meno As Boolean
    Public timer_zoom_meno_X As Double
    Public timer_zoom_meno_Y As Double

#End Region

#Region "  timer per lo spostamento della vista "
    Public timer_panVista As Boolean
    Public timer_panOpzioni As Boolean
    Public timer_panVarie As Boolean

#End Region

#Region "  timer per animazioni verificheFEM "
    Public timer_defo As Boolean
    Public timer_defo_passo As Double
    Public timer_defo_1pas As Boolean
#End Region

#Region " Report AutoCom "

    '________________________________________________________________________
    '== RISULTATI:  albero elevazione sollecitazioni

    '== RISULTATI:  tabella elevazione scorrimenti

#End Region

#Region "  Load e Save in XML finestra principale Principale.vb"

    ''' <summary>
    ''' The type NumeroFunzione is nested in the Principale form, so this field depends on that
    ''' form's type.
    ''' </summary>
    Public ult_funatt As Principale.NumeroFunzione
    Public ult_funatt_str As String

#End Region

#Region "  2020  Nuovo modello di caricamento "


#End Region

#Region "  Variabili X Fili "

#End Region


#Region "  Poligoni fissati "
    ' fritti :  selezionando tutte le opzioni di visualizzazione degli oggetti
    ' tirar fuori i poligoni che circoscrivono effettivamente gli oggetti sezione, mensola, strati, fili

    '' tst :   CARICHI (esclusa la SEZIONE)
    ' 5 SPINTE SONO :  TESTA SU,GIU, SX, DX, TAGLIANTE Ma e MOMENTO Mo
    'se non è visualizzata la spinta non è impegnato un poligono per la spinta
    Public polfr_tst_su As G2dPoligono
    ''' <summary>
    ''' Each head-load polygon is a single G2dPoligono, while the point-load polygons below are
    ''' arrays. A head polygon can stay Nothing when its load is not shown, so test it before use.
    ''' </summary>
    Public polfr_tst_giu As G2dPoligono
    Public polfr_tst_sx As G2dPoligono
    Public polfr_tst_dx As G2dPoligono

    ' pun :   CARICHI (esclusa la SEZIONE)
    ' 5 CARICHI SONO :  FORZA PUNTUALE CON  ORIENTAMENTO SU,GIU, SX, DX SENZA MOMENTO CONCENTRATO
    ''+ 1 CARICO :  SENZA TENER CONTO DELL'ORIENTAMENTO RIM. PRESS., TAGL Ma E CON MOM. CONC. Mo (VERSO FORZA)
    'il numero di carichi puntuali è variabile e vengono considerati uno per volta (mentre molte spinte di testa possono essere considerate nel medesimo istante)
    'solo di una forza si indica l'orientamento al momento della digitazione
    'dei momenti concentrati si tiene conto soltanto quando è in gioco il valore della forza (es. il tagliante Ma e momento concentrato Mo (positivo in verso della forza, se colpita l'estremità peggiore della parete))

    ' str : CARICHI (esclusa la SEZIONE)
    ' gruppo di poligoni fritto :  fritta piena di tutti i cerchioni dei fili che "fritto" delimitano le fritte non cave degli strati - le strisciate dell'ultimo filo sono il bordo destro della strisciata in esame che termina alla fine dell'ultimo filo.
    'semprechè la stessa non sia forata (lasciando l'ultimo tondino libero)
    ' dentro strati

    'Il numero dei fili è variabile e li si elaborano uno per volta 
    'eventualmente il numero medesimo serve a indicare il numero di ambiti di carichi strisciati a cerchioni continui
    'occorre minimo 1 filo per interpretare una strisciata  2 fili per interpretare 'n' fili indica 'n-1' strisciate  
    '     polfr_N_numfr +-cerchione inziale - cerchione finale     con n = polfr_N_numfr
    '  polfr_fr_i = (1 to n-1)   fritte intermedie   

#End Region

#Region "  Poligoni da disegno  "
    ' grafico del MURO - GENERALE                                        

    Public strdb_f1mi As G2dPunto
    Public strdb_f2me As G2dPunto
    Public strdb_f1vi As G2dPunto
    Public strdb_f2ve As G2dPunto

    Public poldb_falda As G2dPoligono
    Public poldb_zona1_n As Integer
    Public poldb_zona2_n As Integer

#End Region

#Region "  memorizzazione dei pedici per l'elemento finito per l'array degli X "

    ' Vincolo superiore, 

    ' ancoraggio inferiore

    ' sulla valore dei tiranti

    ' sulla valore dei tirapal ivel

    ' sulla valore dei centri coart
    ''' <summary>
    ''' FEM_pFc and the four FEM_pF fields are single indices, not arrays.
    ''' </summary>
    Public FEM_pFc As Integer
    Public FEM_pFdx0 As Integer
    Public FEM_pFdx1 As Integer
    Public FEM_pFsx0 As Integer
    Public FEM_pFsx1 As Integer

    ' valore per i pali
    ' valore per i pali

    'elementi uguali per i nodi fittizi
    Public FEM_pDnt_S As Integer
    Public FEM_pDnt_I As Integer

#End Region

#Region "  varie per Libreria FEM in F2D "

    'TEMP_Winkler , MOLTIPLICATORE INTERNO DELLA PRESSIONE RISPETTO AL PC dopo tbase (valore da inserire e moltiplicare x tbase)
    Public FEM_temp_Winkler As Double

    ''' <summary>
    ''' The FEM_TEMP_ and FEM_temp_ prefixes are the same to VB, which ignores case.
    ''' FEM_temp_scorfon would name this same field.
    ''' </summary>
    Public FEM_TEMP_scorfon As Integer

    '### rifiniture non legato NON alla coerenza delle lettature
    '#### Scorrimento sul fusto in alternativa a bloccagio con il ferro di tirante
    ' inserendo anche una coartazione per il nodo fittizio inferiore
    Public FEM_TEMP_scorfon_rig As Double

    'FEM_temp_AttrMT ATTRITO NEL CONTATTO MURO TERRENO
    Public FEM_temp_AttrMT As Double

    'FEM_temp_AttrTT ATTRITO NEL CONTATTO tirfon -terreno TERRENO
    Public FEM_temp_AttrTT As Double

    'FEM_temp_AttrFT ATTRITO NEL CONTATTO FONDAZ-TERRENO
    Public FEM_temp_AttrFT As Double

    Public FEM_temp_AttrSG As Double

    'attrito con sisma
    Public FEM_temp_coefFilt As Double
    Public FEM_temp_AdeMT As Double
    Public FEM_temp_AdeTT As Double

    'FEM_temp_ka ACCORPAMENTO NELLE NODALI DELLE SPINTE ka al carico x_ulp
    ' coincidente con simil_geo_mur  il sequente
    Public FEM_temp_ka As Boolean 'scelta della comprensione o meno
    'FEM_temp_ka_sis accorpamento o no del ka a seconda del sisma 0=no accorpamento, 1=tutto accorpato, 2=vale la scolta dell'utente
    Public FEM_temp_ka_sis As Integer 'scelta della comprensione o meno

    'FEM_temp_k0_puro ACCORPAMENTO NELLE NODALI DELLE SPINTE ka al carico x_ulp
    ' coincidente con simil_geo_mur  il sequente
    Public FEM_temp_k0_puro As Boolean 'scelta della comprensione o meno

    Public FEM_temp_fndbloc As Boolean 'scelta del bloccaggio sulla fondazione persa inclusione fondazione

    '  EVENTUALE SCELTA IL TIPO DI SVINCOLO TRA 2 SINISTRA E DESTRA ALTERNATIVA PER EVITARE CHE SI INDEBOLISCA IL COMPENETRAMENTO A MENO 550 KG destra e sinistra
    Public FEM_temp_scivPegg As Boolean

    Public FEM_temp_linTag As Boolean

    Public FEM_temp_ruosis As Boolean

    '####################################################################################
    'SPOSTAMENTO DISTANZA MAGGIORE FALDA E2D_temp_lunganc
    Public FEM_temp_lunganc_nd As Double
    Public FEM_temp_lunganc_lm As Double

    '####################################################################################
    'STUDIO POSSIBILI VINCOLI DA RENDERE ATTIVI PER LO STUDIO VERIFICA X ZONA SNERVATA FEM_temp_vermom
    Public FEM_temp_vermom_nfu As Boolean 'coinvolgimento o meno della fondazione monte
    Public FEM_temp_vermom_nfo As Boolean 'coinvolgimento o meno della fondazione valle
    Public FEM_temp_vermom_0cm As Boolean 'coinvolgimento o meno del vincolo esterno monte (se 0 )
    Public FEM_temp_vermom_0cv As Boolean 'coinvolgimento o meno del vincolo esterno valle (se 0 )
    Public FEM_temp_vermom_0fs As Boolean 'coinvolgimento o meno della falda a sifonamento

    ''' <summary>
    ''' stabilisce l'interruzione della verifica se si incontra una vinolo inclinato
    ''' </summary>
    Public FEM_temp_vertag_ivfu As Boolean 'verifica tagliante interruzione
    ''' <summary>
    ''' stabilisce l'interruzione della verifica se si incontra una vinolo inclinato
    ''' </summary>
    Public FEM_temp_vertag_ivfo As Boolean 'verifica tagliante interruzione
    ''' <summary>
    ''' stabilisce l'interruzione della verifica se si incontra una vinolo inclinato
    ''' </summary>
    Public FEM_temp_vertag_ivpa As Boolean 'verifica tagliante interruzione
    ''' <summary>
    ''' stabilisce l'interruzione della verifica se si incontra una vinolo inclinato
    ''' </summary>
    Public FEM_temp_vertag_tamu As Boolean 'verifica tagliante interruzione

    ''' <summary>
    ''' The three verfes flags come first, then the Doubles fkt to fk4, then FEM_temp_verfes_dfe as
    ''' an Integer.
    ''' </summary>
    Public FEM_temp_verfes_fu As Boolean
    Public FEM_temp_verfes_fo As Boolean
    Public FEM_temp_verfes_ap As Boolean
    Public FEM_temp_verfes_fkt As Double
    Public FEM_temp_verfes_fk1 As Double
    Public FEM_temp_verfes_fk2 As Double
    Public FEM_temp_verfes_fk3 As Double
    Public FEM_temp_verfes_fk4 As Double
    Public FEM_temp_verfes_dfe As Integer

    '####################################################################################
    'STABILITA' MURO 
    Public FEM_temp_verstg_iam As Boolean     '# sta_J , and( NOT FEM_temp_verstg_crp, FEM_temp_verstg_iam )
    Public FEM_temp_verstg_crt As Boolean
    Public FEM_temp_verstg_crp As Boolean
    Public FEM_temp_verstg_cmp As Integer


    '####################################################################################
    '#### rigidezza della riva           "0" non attivare,   "1"= minima rigidezza    "2"= compensazione grafica        "3"= coefficiente Winkler correttemente impostato nello schema geotecnico
    Public FEM_temp_verrib_cti As Integer


    '####################################################################################
    'IN TERMINI DI ANALISI FEM PESO MURO PALI QUOTE ECC
    Public FEM_temp_pali_qst As Integer
    Public FEM_temp_pali_rtr As Integer
    Public FEM_temp_pali_mod As Integer

    'se il fem con sisma usare il nodo superiore , inferiore
    Public FEM_temp_sism_sml As Boolean
    Public FEM_temp_sism_smb As Boolean

    'se il sisma verifica semplificata 
    Public FEM_temp_sism_aic As Boolean
    'se il sisma verifica semplificata 
    Public FEM_temp_sism_aim As Boolean

#End Region

    '###################################################################################### 
#Region "  PESO MURO   "

#End Region

#Region "  banda giurlanda  "

    ''' <summary>
    ''' The letter sets A, C, D, F, G and H with suffixes 2 and 3 match one for one. A0 has no
    ''' counterpart in set 3.
    ''' </summary>
    Public bk_c_5_B As Double
    Public bk_c_5_h0 As Double
    Public bk_c_5_h1 As Double

    Public bk_c_5_A0 As Double
    Public bk_c_5_A2 As Double
    Public bk_c_5_C2 As Double
    Public bk_c_5_D2 As Double
    Public bk_c_5_F2 As Double
    Public bk_c_5_G2 As Double
    Public bk_c_5_H2 As Double

    Public bk_c_5_A3 As Double
    Public bk_c_5_C3 As Double
    Public bk_c_5_D3 As Double
    Public bk_c_5_F3 As Double
    Public bk_c_5_G3 As Double
    Public bk_c_5_H3 As Double

    ''' <summary>
    ''' These four are separate Doubles, with no link to the bk_c_5_ values here.
    ''' </summary>
    Public bk_c_icl As Double
    Public bk_c_perc As Double
    Public bk_c_Cicl As Double
    Public bk_c_Cperc As Double

#End Region

End Module
