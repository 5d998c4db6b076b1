Option Strict Off
Imports System.IO
Imports p_gest
Imports p_gest.gest
Imports p_leggi3D
Imports fenberio.VarBan
''' <summary>
''' Holds the report's shared constants, the global state filled from forms and model files, and
''' helpers for images, settings, model reading and steel strengths. An array declared (N) has N + 1
''' slots, 0 to N, while the image arrays declared (N - 1) have exactly N.
''' </summary>
Module RD1_02_Module1

#Region "** Costanti **"

    'Parametri applicativi nel progetto
    Public Const DA_MM_A_PIXEL As Double = 3.78
    Public Const RD1_30_NormAttualeEst As String = "D.M. 17 gennaio 2018 - Nuove Norme Tecniche per le Costruzioni" 'per estensione
    Public Const RD1_30_NormAttualeRid As String = "D.M. 17 gennaio 2018" 'per ridefinizione
#End Region

#Region "** Variabili **"

    Public RD1_34_dataCalcolo As Date

    Public RD1_pf1 As StreamWriter 'scrittura file
    Public parprote As Integer
    Public pardebug As Integer

    'Array
    Public DatiCnd As String
    'Travi
    Public Const RD1_30_TrNUMERO As Integer = 300
    Public RD1_34_TrLette As Integer
    Public RD1_34_TrIndiceElev As Integer
    Public RD1_34_IndiceFond As Integer
    'Pilastri
    Public Const RD1_30_MurNUMERO As Integer = 2
    Public RD1_34_TravettiLetti As Integer
    'PLATEE
    Public Const RD1_30_PlNUMERO As Integer = 300
    Public RD1_34_PlLetti As Integer
    'PLINTI
    Public Const RD1_30_PliNUMERO As Integer = 50
    Public RD1_34_PliLetti As Integer
    'NODI
    Public Const RD1_30_NodiNUMERO As Integer = 100
    Public RD1_34_NodiLetti As Integer
    'PILASTRI - SETTI
    Public Const RD1_30_PsNUMERO As Integer = 150
    Public RD1_34_PsLetti As Integer
    'ACCIAI COMUNI
    Public RD1_34_AccCarpES As Double

    'Parametri modelli sviluppati
    'Costanti
    Public Const RD1_30_NODIMAX As Integer = 10000
    Public Const RD1_30_ASTEMAX As Integer = 32000
    Public Const RD1_30_GUSCIMAX As Integer = 12000
    Public Const RD1_30_VINCOLIMAX As Integer = 500
    Public Const RD1_30_SEZIONIMAX As Integer = 1000
    Public Const RD1_30_SPESSORIMAX As Integer = 100


    'intestazione
    Public RD1_31_studio As String
    Public RD1_31_committente As String
    Public RD1_31_prog_str As String 'progettista strutturale
    Public RD1_31_prog_arch As String 'progettista architettonico
    Public RD1_31_comune As String
    Public RD1_31_tit_lav As String

    Public RD1_31_intest_punt As Integer
    Public RD1_31_intest_testo As String
    Public RD1_31_intest_logo As Integer

    Public RD1_31_piede_punt As Integer
    Public RD1_31_piede_testo As String

    Public RD1_31_font_punt As Integer
    Public RD1_31_font As String

    Public RD1_31_indirizzo As String
    Public RD1_31_CF As String
    Public RD1_31_nascita As String
    Public RD1_31_residenza As String
    Public RD1_31_residVia As String

    Public RD1_31_ordCat As String
    Public RD1_31_ordProv As String
    Public RD1_31_ordNum As String

    'sismica
    Public RD1_34_longitudine As Double
    Public RD1_34_latitudine As Double
    Public RD1_34_suolo As String
    Public RD1_34_coeff_strat As Double
    Public RD1_34_coeff_topo As Double
    Public RD1_34_vita_nom As Double
    Public RD1_34_classe_uso As String
    Public RD1_34_coef_uso As Double
    Public RD1_34_prob_sup_Vr_prog As Double
    Public RD1_34_prob_sup_Vr_eser As Double
    Public RD1_34_T_ritorno As Double
    Public RD1_34_smorz_viscoso As Double
    Public RD1_34_cl_duttilità As String
    Public RD1_34_q0 As Double
    Public RD1_34_KR As Double
    Public RD1_34_KW As Double

    Public RD1_31_RSmetodo As Integer
    Public RD1_31_RSS_tipologiaStr As Integer
    Public RD1_31_RSS_zona As String 'Elenco a discesa con numerazione da 1 a N e memorizzata la corrispondente lettera
    Public RD1_31_RSS_zonaDaDove As Integer 'Elenco a discesa con numerazione da 1 a N e memorizzata la corrispondente lettera

    Public Const RD1_34_ImmSat_intr As String = "Ubicazione.bmp"
    Public Const RD1_34_ImmSpettroO_sis As String = "Spettro_ori.bmp"
    Public Const RD1_34_ImmSpettroV_sis As String = "Spettro_ver.bmp"
    Public Const RD1_34_ImmLogo As String = "Logo.bmp"
    Public Const RD1_34_ImmPAMpre As String = "PAM_pre.bmp"
    Public Const RD1_34_ImmPAMpost As String = "PAM_post.bmp"
    Public Const RD1_34_ImmScala As String = "Scala.bmp"
    Public Const RD1_34_NUMimm3DI As Integer = 50
    Public RD1_34_Imm3DI_numImmBase As Integer
    Public Const RD1_34_NUMimm3DO As Integer = 100
    Public RD1_34_Imm3DO_numImm As Integer
    Public RD1_34_Imm3DO_dadove As Integer 'Variabile per la determinazione da dove è stata chiamata la maschera filtri.
    Public Const RD1_34_NUMimmDefo As Integer = 50
    Public RD1_34_ImmDefo_numImm As Integer
    Public Const RD1_34_NUMimmNeV As Integer = 20
    Public RD1_34_ImmNeve_numImm As Integer
    Public RD1_34_ImmVento_numImm As Integer
    Public RD1_34_ImmTracon_numImm As Integer
    Public RD1_34_txt_dadove As Integer 'Memorizzazione della forma da dove passare ad immissione testo generico
    ''' <summary>
    ''' Written by the RD1_50_fileINI_Salva* routines under RD1_34_PathSup.
    ''' </summary>
    Public Const RD1_34_Pannelli As String = "RD_pannelli.imp"

    'variabili globali DOLMEN
    Public RD1_34_disattivaclick As Integer = 1

    Public RD1_34_chiaveHardware As String = ""
    ''' <summary>
    ''' Evaluated once, in dd/MM/yyyy form, when the module is first used.
    ''' </summary>
    Public RD1_34_dataCorrente As String = Date.Now.ToString("dd/MM/yyyy")
    Public RD1_34_PathCus As String = ""
    Public RD1_34_PathSup As String = ""
    Public RD1_34_PathRel As String = ""
    Public RD1_34_PathLogoTmp As String = ""
    Public RD1_34_marchio As String = "Progetto eseguito con l'ausilio del software di calcolo DOLMEN"
    ''' <summary>
    ''' 101 slots, 0 to 100. RD1_50_leggiRigheComprese fills it from index 0.
    ''' </summary>
    Public RD1_33_DBstringhe(100) As String 'Array delle stringhe lette dal DB
    Public RD1_34_FlagMsg(3) As Integer
    Public RD1_34_UDMtensioni As String = ""

    Public RD1_31_form_imm_formtext As String = "IMMAGINI"
    Public RD1_31_form_imm_PBattivo As Integer = 0
    Public RD1_31_form_imm_nomfil As String = ""


    Public Const RD1_30_VSezNUMERO As Integer = 100 'numero max schede verifiche Sezioni

    Public Const RD1_30_NdAccNUMERO As Integer = 100 'numero max schede nodi accidentali
    Public Const RD1_30_ArchiviStampaNUMERO As Integer = 200
    ''' <summary>
    ''' Used by every MA4_acc_* function called without tipo or with tipo -1.
    ''' </summary>
    Public MA4_acc_tipo As Integer = 1 '----> "S275 (EN 10025-2)"

    Public RD1_34_FondTipo As Integer = -1

    ''' <summary>
    ''' Integer division: 300 * 2 \ 3 = 200.
    ''' </summary>
    Public Const RD1_30_EleFondNUMERO As Integer = RD1_30_TrNUMERO * 2 \ 3 'Porto a 2/3 il numero di Travi.

    'Blocchi di testo
    Public Const RD1_30_BLOC_MAXBLOCCHI As Integer = 10
    Public Const RD1_30_BLOC_MAXRIGHE As Integer = 50
    Public Const RD1_30_BLOC_SIMBOLOINIZIO As String = "->"
    Public Const RD1_30_BLOC_SIMBOLOFINE As String = "<-"
    Public Const RD1_30_QUOTA_MASSIMA As Double = 100000000.0

    'Testi predefiniti
    Public Const RD1_30_testoDescrOpere As String = "La struttura è in calcestruzzo armato, a telaio spaziale con solai in latero cemento. Lo scheletro portante è costituito da:" & vbCrLf &
        "- Pilastri: Elementi con una dimensione prevalente, in genere posizionati verticalmente tra due piani differenti sottoposti a presso flessione deviata e taglio biassiale;" & vbCrLf &
        "- Travi: Elementi con una dimensione prevalente, in genere posizionati orizzontalmente ed appartenenti ad un solo piano e sottoposti a flessione semplice e taglio;" & vbCrLf &
        "- Platea di fondazione: Elemento con le due dimensioni prevalenti ed equiparabili (X e Y), ipotizzata su suolo elastico e sottoposta a flessione nonché a sforzo normale e taglio provenienti dai pilastri costituenti insieme alle travi, la normale ossatura del fabbricato a cui si possono aggiungere gli eventuali momenti trasmessi dai pilastri;" & vbCrLf &
        "- Solai: Elementi in C.A.P. costituiti da travetti e pignatte. Questi vengono definiti infinitamente rigidi nel loro piano." & vbCrLf & vbCrLf &
        "La struttura è stata schematizzata escludendo il contributo degli elementi aventi rigidezza e resistenza trascurabili a fronte dei principali. È quindi stata considerata l'orditura a telaio tridimensionale, i solai ed i setti verticali ad elevata rigidezza (vano ascensore, setti in cls)." & vbCrLf &
        "L'intervento si classifica come nuova realizzazione in zona sismica." & vbCrLf &
        "Il calcolo delle strutture sarà effettuato tenendo conto che si tratta di un edificio per civili abitazioni così come definito dal D.M. 17 gennaio 2018 - Nuove Norme Tecniche per le Costruzioni, per cui il progetto è stato sviluppato in conformità alle prescrizioni in esso contenute." & vbCrLf & vbCrLf &
        "L'edificio viene progettato per:" & vbCrLf &
        "Vita Nominale ..." & vbCrLf &
        "Classe d'Uso ..."
    ''' <summary>
    ''' The XX and "..." markers are literal text, and no routine in this module replaces them.
    ''' </summary>
    Public Const RD1_30_testoDescrFond As String = "La fondazione, a platea in c.a. dello spessore di XX cm, ha forma rettangolare, con un lato di XX m e l'altro lato di XX m. Il piano di posa si trova alla quota z = -XX m, dallo 0.00 di riferimento. Si considera la presenza di uno strato di calcestruzzo magro dello spessore medio di circa XX cm ad una quota di -XX m dallo 0.00 di riferimento. Il piano di posa è orizzontale. Sono previsti micropali sul confine tra lo scavo e la strada."
    Public Const RD1_30_testoAnalisiCarichi As String = "CARICHI PERMANENTI" & vbCrLf &
        "Solaio latero-cemento 20+4 cm           ... KN/m^2" & vbCrLf &
        "Massetto sp = 12 cm                     ... KN/m^2" & vbCrLf &
        "Carico tecnologico                      ... KN/m^2" & vbCrLf &
        "Isolamento termico                      ... KN/m^2" & vbCrLf &
        "Piastrelle e malta                      ... KN/m^2" & vbCrLf &
        "Ripartizione elementi divisori interni  ... KN/m^2" & vbCrLf & vbCrLf &
        "CARICHI VARIABILI" & vbCrLf &
        "Prescritti dal D.M. 17 gennaio 2018 alla tabella 6.1.II." & vbCrLf & vbCrLf &
        "Ambienti suscettibili di affollamento (Cat. A, Abitazione)            2.0 kN/m^2" & vbCrLf &
        "Coperture e sottotetti accessibili per la sola manutenzione (Cat. H1) 0.5 KN/m^2"

    ''' <summary>
    ''' Sized by RD1_30_TrNUMERO, so each of these arrays has 301 slots, 0 to 300.
    ''' </summary>
    Public RD1_34_TrNomfil(RD1_30_TrNUMERO) As String 'vettore dei nomi delle travi
    Public RD1_34_TrData(RD1_30_TrNUMERO) As String 'vettore delle date delle travi
    Public RD1_34_TrFlag(RD1_30_TrNUMERO) As Integer 'flag delle travi
    Public RD1_34_TrTipo(RD1_30_TrNUMERO) As Integer 'tipo delle travi
    Public RD1_34_Tr_nd3dini(RD1_30_TrNUMERO) As Integer  'posizione dei nodi . .
    Public RD1_34_Tr_quotanNd3Dini(RD1_30_TrNUMERO) As Double  'quota della travi dall'estradosso del solaio
    Public RD1_34_TravettiNomfil(RD1_30_TrNUMERO) As String 'vettore dei nomi delle travetti
    Public RD1_34_TravettiRelSenzaPath(RD1_30_TrNUMERO) As String 'Matrice per la composizione dei path delle travi caricate ritornati dagli elementi reali/tipo
    Public RD1_34_TravettiRelPath(RD1_30_TrNUMERO) As String
    Public RD1_34_PlNomfil(RD1_30_PlNUMERO) As String 'vettore dei nomi delle platee
    Public RD1_34_Pl_Data(RD1_30_PlNUMERO) As String 'vettore delle date delle platee
    Public RD1_34_Pl_fck(RD1_30_PlNUMERO) As Double 'vettore delle fck delle platee
    Public RD1_34_Pl_classe(RD1_30_PlNUMERO) As String 'vettore delle classi delle platee
    Public RD1_34_PlFlag(RD1_30_PlNUMERO) As Integer 'flag delle platee
    Public RD1_34_PliNomfil(RD1_30_PliNUMERO) As String 'vettore dei nomi delle platee
    Public RD1_34_Pli_Data(RD1_30_PliNUMERO) As String 'vettore delle date delle platee
    Public RD1_34_Pli_fck(RD1_30_PliNUMERO) As Double 'vettore delle fck delle platee
    Public RD1_34_Pli_classe(RD1_30_PliNUMERO) As String 'vettore delle classi delle platee
    Public RD1_34_PliFlag(RD1_30_PliNUMERO) As Integer 'flag delle platee
    Public RD1_34_NodiNomfil(RD1_30_NodiNUMERO) As String 'vettore dei nomi dei nodi
    Public RD1_34_Nodi_Data(RD1_30_NodiNUMERO) As String 'vettore delle date dei nodi
    Public RD1_34_NodiFlag(RD1_30_NodiNUMERO) As Integer 'flag dei nodi
    ''' <summary>
    ''' Declared with upper bound 0, so each of these three arrays has a single slot.
    ''' </summary>
    Public RD1_34_VerifaccNomfil(0) As String  'Vettore di nomi della verifica accidentale
    Public RD1_34_VerifaccData(0) As String  'vettore delle date della verifiche accidentali
    Public RD1_34_VerifaccFlag(0) As Integer    'vettore di flag delle verifiche accidentali
    Public RD1_34_PsNomfil(RD1_30_PsNUMERO) As String 'vettore dei nomi dei setti
    Public RD1_34_Ps_Data(RD1_30_PsNUMERO) As String 'vettore delle date dei setti
    Public RD1_34_PsFlag(RD1_30_PsNUMERO) As Integer 'flag dei setti
    Public RD1_34_Ps_fck(RD1_30_PsNUMERO) As Double 'vettore delle fck dei setti
    Public RD1_34_Ps_classe(RD1_30_PsNUMERO) As String 'vettore delle classi dei setti
    Public RD1_34_Ps_fond(RD1_30_PsNUMERO) As String 'vettore della fondazione sottostante al singolo setto

    'caratteristiche cls
    Public RD1_34_ClsClasse(RD1_30_TrNUMERO) As String 'classe del cls
    Public RD1_34_ClsRck(RD1_30_TrNUMERO) As Double 'Rck del cls
    Public RD1_34_ClsFck(RD1_30_TrNUMERO) As Double 'Fck del cls
    Public RD1_34_ClsFcd(RD1_30_TrNUMERO) As Double 'Fcd del cls
    Public RD1_34_ClsEcm(RD1_30_TrNUMERO) As Double 'Modulo elastico longitudinale del cls
    Public RD1_34_ClsEc2(RD1_30_TrNUMERO) As Double 'Deformazione del cls di comp. per tens. ass.
    Public RD1_34_ClsEcu(RD1_30_TrNUMERO) As Double 'Deformazione ultima del cls
    Public RD1_34_ClsGammaC(RD1_30_TrNUMERO) As Double 'Coefficiente parziale x modello NTC 2008
    Public RD1_34_ClsAlfaCc(RD1_30_TrNUMERO) As Double 'Coefficiente parziale x modello NTC 2008

    'caratteristiche accidentali
    Public RD1_34_AccDescr(RD1_30_TrNUMERO) As String
    Public RD1_34_AccFyk(RD1_30_TrNUMERO) As Double
    Public RD1_34_AccFtk(RD1_30_TrNUMERO) As Double

    Public RD1_34_AccFyd(RD1_30_TrNUMERO) As Double
    Public RD1_34_AccEs(RD1_30_TrNUMERO) As Double

    Public RD1_34_AccEuk(RD1_30_TrNUMERO) As Double
    Public RD1_34_AccEud(RD1_30_TrNUMERO) As Double
    Public RD1_34_AccEyd(RD1_30_TrNUMERO) As Double

    Public RD1_34_AccGammaS(RD1_30_TrNUMERO) As Double
    Public RD1_34_AccCoefOmo(RD1_30_TrNUMERO) As Double

    'Carpenteria metallica
    Public RD1_34_AccCarp(30) As Integer  'Selezioni carpenterie metalliche.

    Public RD1_34_AccCarpGammaM(3) As Double  'Selezioni carpenterie metalliche.

    'Generali elettrodotto
    Public RD1_32_str3d As New LegStr
    Public RD1_32_casi3d As New LegCas
    Public RD1_32_vin3d As New LegVin
    Public RD1_32_spe3d As New legSpe
    Public RD1_32_sez3d As New LegSez
    Public RD1_32_ast3d As New LegAst
    Public RD1_32_mat3d As New legMat


    ''' <summary>
    ''' One slot per node position, 0 to RD1_30_NODIMAX. It is filled by RD1_50_lettura_dati_3d.
    ''' </summary>
    Public RD1_34_punVincoli(RD1_30_NODIMAX) As Integer
    Public RD1_34_numVincoli As Integer = 0


    Public RD1_34_v1(RD1_30_VINCOLIMAX) As Double
    Public RD1_34_v2(RD1_30_VINCOLIMAX) As Double
    Public RD1_34_v3(RD1_30_VINCOLIMAX) As Double
    Public RD1_34_v4(RD1_30_VINCOLIMAX) As Char
    Public RD1_34_v5(RD1_30_VINCOLIMAX) As String
    Public RD1_34_v6(RD1_30_VINCOLIMAX) As Double
    Public RD1_34_v7(RD1_30_VINCOLIMAX) As Double
    Public RD1_34_v8(RD1_30_VINCOLIMAX) As Double
    Public RD1_34_v9(RD1_30_VINCOLIMAX) As Double
    Public RD1_34_v10(RD1_30_VINCOLIMAX) As Double
    'sezioni delle aste
    Public RD1_34_tipoSezAst(RD1_30_SEZIONIMAX) As String
    Public RD1_34_dimSez1Ast(RD1_30_SEZIONIMAX) As Double
    Public RD1_34_dimSez2Ast(RD1_30_SEZIONIMAX) As Double
    Public RD1_34_dimSez3Ast(RD1_30_SEZIONIMAX) As Double
    Public RD1_34_dimSez4Ast(RD1_30_SEZIONIMAX) As Double
    Public RD1_34_winklerAst(RD1_30_SEZIONIMAX) As Double
    ''' <summary>
    ''' Indexed by beam position, with -1 for a beam whose name is 0 or less. It is filled by
    ''' RD1_10_leggiSezioniAste.
    ''' </summary>
    Public RD1_34_punSezAst(RD1_30_ASTEMAX) As Integer
    'sezioni degli spessori
    Public RD1_34_spessorePiaGus(RD1_30_SPESSORIMAX) As Double
    Public RD1_34_winklerGus(RD1_30_SPESSORIMAX) As Double
    ''' <summary>
    ''' Indexed by shell position and filled by RD1_10_leggiSpessoriGusci.
    ''' </summary>
    Public RD1_34_punSpeGus(RD1_30_GUSCIMAX) As Integer

    'relazione
    Public RL1 As New RL1_relazione_cond

    'dati catastali
    Public RD1_31_catasto(2) As String

    'parametri sismici
    Public RD1_34_q(1) As Double
    Public RD1_34_rapp(1) As Double
    Public RD1_34_ag(3) As Double
    Public RD1_34_F(3) As Double
    Public RD1_34_Tb(3) As Double
    Public RD1_34_TcAster(3) As Double
    Public RD1_34_Tc(3) As Double
    Public RD1_34_Td(3) As Double
    Public RD1_34_AccEsH(35) As Double
    Public RD1_34_AccElH(35) As Double
    Public RD1_34_AccEsV(35) As Double
    Public RD1_34_AccElV(35) As Double
    Public RD1_34_TEsH(35) As Double
    Public RD1_34_TElH(35) As Double
    Public RD1_34_TEsV(35) As Double
    Public RD1_34_TElV(35) As Double

    Public RD1_31_RSS_zonaDaSel As Integer = -1
    Public RD1_31_RSS_classeVul(1) As Integer
    Public RD1_31_RSS_classeRis(1) As String
    Public RD1_31_slump_punt(1) As Integer
    Public RD1_31_Dmax(1) As Double
    Public RD1_31_cl_esp_punt(1) As Integer

    'immagini da 3D
    Public RD1_34_Imm3DI(RD1_34_NUMimm3DI - 1) As String
    Public RD1_34_Imm3DI_descr(RD1_34_NUMimm3DI - 1) As String
    Public RD1_34_Imm3DI_quante(RD1_34_NUMimm3DI - 1) As Integer
    Public RD1_34_Imm3DO(RD1_34_NUMimm3DO - 1) As String
    Public RD1_34_Imm3DO_descr(RD1_34_NUMimm3DO - 1) As String
    Public RD1_34_Imm3DO_vista(RD1_34_NUMimm3DO - 1) As String
    Public RD1_34_Imm3DO_numCasi(RD1_34_NUMimm3DO - 1) As Integer
    Public RD1_34_Imm3DO_numCond(RD1_34_NUMimm3DO - 1) As Integer
    ''' <summary>
    ''' Up to 101 case numbers per image here, and up to 201 condition numbers in the next array.
    ''' </summary>
    Public RD1_34_Imm3DO_nomeCasi(RD1_34_NUMimm3DO - 1, 100) As Integer
    Public RD1_34_Imm3DO_nomeCond(RD1_34_NUMimm3DO - 1, 200) As Integer
    ''' <summary>
    ''' Row 0 or 1 is chosen by the dachi argument of RD1_50_inserisciElencoAllegati.
    ''' </summary>
    Public RD1_34_Imm3DO_selez(1, RD1_34_NUMimm3DO - 1) As Integer

    'immagini deformate
    Public RD1_34_ImmDefo_nome(RD1_34_NUMimmDefo - 1) As String
    Public RD1_34_ImmDefo_tipoSelezione(RD1_34_NUMimmDefo - 1) As Integer
    Public RD1_34_ImmDefo_nomeCaso(RD1_34_NUMimmDefo - 1) As Integer
    Public RD1_34_ImmDefo_sestettoCaso(RD1_34_NUMimmDefo - 1) As Integer

    'immagini neve e vento
    Public RD1_34_ImmNeve_nome(RD1_34_NUMimmNeV - 1) As String
    Public RD1_34_ImmNeve_descrImm(RD1_34_NUMimmNeV - 1) As String
    Public RD1_34_ImmVento_nome(RD1_34_NUMimmNeV - 1) As String
    Public RD1_34_ImmVento_descrImm(RD1_34_NUMimmNeV - 1) As String

    'immagini travi continue
    Public RD1_34_ImmTracon_nome(RD1_30_TrNUMERO - 1) As String
    Public RD1_34_ImmTracon_nomeTxt(RD1_30_TrNUMERO - 1) As String

    'tabulati
    Public RD1_34_Tab_FilePresenti(15) As Integer
    Public RD1_34_Tab_nomSpost(200) As String
    Public RD1_34_Tab_nomReazVinc(200) As String
    Public RD1_34_Tab_nomSollAst(200) As String
    Public RD1_34_Tab_nomSollGus(200) As String
    Public RD1_34_Tab_nomTravi(RD1_30_TrNUMERO) As String
    Public RD1_34_Tab_pathTravi(RD1_30_TrNUMERO) As String
    Public RD1_34_Tab_pathTraviRiordinati(RD1_30_TrNUMERO) As String
    Public RD1_34_Tab_nomPilas(RD1_30_TrNUMERO) As String
    Public RD1_34_Tab_pathPilas(RD1_30_TrNUMERO) As String
    Public RD1_34_Tab_nomPiaSet(RD1_30_PsNUMERO) As String
    Public RD1_34_Tab_nomNdAcc(RD1_30_NdAccNUMERO) As String
    Public RD1_34_Tab_nomVSez(RD1_30_VSezNUMERO) As String
    Public RD1_34_Tab_nomGeotecnica(200) As String
    Public RD1_34_Tab_nomPlinti(RD1_30_PliNUMERO) As String
    Public RD1_34_Tab_SelSpost(200) As Integer
    Public RD1_34_Tab_SelReaz(200) As Integer
    Public RD1_34_Tab_SelSolAs(200) As Integer
    Public RD1_34_Tab_SelSolGus(200) As Integer
    Public RD1_34_Tab_SelTravi(RD1_30_TrNUMERO) As Integer
    Public RD1_34_Tab_SelTravetti(RD1_30_TrNUMERO) As Integer
    Public RD1_34_Tab_SelMurat(RD1_30_MurNUMERO) As Integer
    Public RD1_34_Tab_SelPil(RD1_30_TrNUMERO) As Integer
    Public RD1_34_Tab_SelPiaSet(RD1_30_PsNUMERO) As Integer
    Public RD1_34_Tab_SelNdAcc(RD1_30_NdAccNUMERO) As Integer
    Public RD1_34_Tab_SelVerSez(RD1_30_VSezNUMERO) As Integer
    Public RD1_34_Tab_SelGeot(200) As Integer
    Public RD1_34_Tab_SelPlinti(RD1_30_PliNUMERO) As Integer
    Public RD1_34_Tab_TraviOrd(RD1_30_TrNUMERO) As Integer
    Public RD1_34_Tab_PilOrd(RD1_30_TrNUMERO) As Integer
    Public RD1_34_Tab_SelezioneOrdinamento As Integer = 0

    'blocchi di testo
    Public RD1_34_Bloc_puntatori(RD1_30_TrNUMERO) As Integer
    Public RD1_34_Bloc_inizio(RD1_30_TrNUMERO) As Integer
    Public RD1_34_Bloc_fine(RD1_30_TrNUMERO) As Integer
    Public RD1_34_Bloc_nroblocchi As Integer = 0
    Public RD1_34_Bloc_nrorighe(RD1_30_BLOC_MAXBLOCCHI) As Integer
    ''' <summary>
    ''' 11 blocks of 51 lines, indexed 0 to RD1_30_BLOC_MAXBLOCCHI and 0 to RD1_30_BLOC_MAXRIGHE.
    ''' </summary>
    Public RD1_34_Bloc_testo(RD1_30_BLOC_MAXBLOCCHI, RD1_30_BLOC_MAXRIGHE) As String

#End Region

    ''' <summary>
    ''' Lets the user pick a bmp, jpg or png starting from the working folder, shows it in pb00_c of
    ''' RD1_00_immagini and saves a copy to destinazione. suggerimento is the label shown in the
    ''' file filter.
    ''' </summary>
    Sub RD1_50_copia_immagine(ByVal suggerimento As String, ByVal titoloForm As String, ByVal destinazione As String)
        'copia immagine da archivio con ripresa in cartella ingresso e presa sotto 
        'suggerimento è il nome tipo di immagine da selezionare 
        'utilizza variabile globale dirlav come folder iniziale di selezione


        Dim nfile As String = ""

        Dim apri_file As New OpenFileDialog()
        apri_file.InitialDirectory = gest.Gestionale.ge2_dir.dirlav
        apri_file.Filter = suggerimento & "|*.bmp;*.jpg;*.png"
        apri_file.Title = titoloForm
        apri_file.ShowDialog()
        nfile = apri_file.FileName

        'esce se non ha filename
        Dim ritorno As Integer = InStr(nfile, "\") + InStr(nfile, "/")
        ' When the dialog is cancelled, FileName is empty and holds no backslash, so the Sub ends
        ' without touching the PictureBox.
        If ritorno = 0 Then
            Exit Sub
        End If

        ' The image is read through a FileStream rather than by file name, so no lock stays on the
        ' chosen file once the stream closes. The save to destinazione runs inside the Using
        ' block, while the stream is still open.
        Using fs = New FileStream(nfile, FileMode.Open, FileAccess.Read) 'necessario per evitare ad map file in uso
            RD1_00_immagini.pb00_c.Image = New Bitmap(Image.FromStream(fs))
            'salvataggio della immagine caricata in cartella "Destinazione"
            RD1_50_salva_immaginePictureBox(RD1_00_immagini.pb00_c, destinazione)
        End Using

    End Sub
    ''' <summary>
    ''' Always writes BMP data, whatever extension nomout has. pb1 must already hold an image.
    ''' </summary>
    Sub RD1_50_salva_immaginePictureBox(ByVal pb1 As PictureBox, ByVal nomout As String)
        'risulta necessaria per ovviare al limite di prima del salvataggio del Forms.Show()
        pb1.Image.Save(nomout, System.Drawing.Imaging.ImageFormat.Bmp)
    End Sub
    ''' <summary>
    ''' Inserts every numbered image of group indice with its heading, its case and condition lists,
    ''' and an optional caption. A noInfo other than 0 skips the lists. When the group has no
    ''' images, a message is shown and nothing is written.
    ''' </summary>
    Sub RD1_50_Imm3D_inserisciInRel(ByVal indice As Integer, ByVal didascalia As String, ByVal definizione As String, Optional ByVal noInfo As Integer = 0)
        'Inseriemnto immagini da 3D
        Dim nomImm, nomImmNoDir As String
        If RD1_34_Imm3DI_quante(indice) > 0 Then
            RL1.RL5_ins_cambiolinea(1)
            For j = 1 To RD1_34_Imm3DI_quante(indice)
                RL1.RL5_ins_testo("{|txt=" & RD1_34_Imm3DI_descr(indice) & "|bold=1|}", 2, 2) ' 10 illustrazioni  dell'edificio c1
                ' Numbered images use a two-digit, zero-based suffix on the lowercased base name.
                ' A base "Pianta" with quante = 3 gives pianta00.bmp, pianta01.bmp and
                ' pianta02.bmp. The same lowercased name, extension included, is compared with the
                ' lowercased RD1_34_Imm3DO entries, so those entries must carry ".bmp" for the
                ' view, cases and conditions to be found.
                nomImmNoDir = LCase(RD1_34_Imm3DI(indice)) & (j - 1).ToString("D2") & ".bmp"
                If noInfo = 0 Then
                    For jj = 0 To RD1_34_Imm3DO_numImm - 1
                        If nomImmNoDir = LCase(RD1_34_Imm3DO(jj)) Then
                            RL1.RL5_ins_testo(RD1_34_Imm3DO_vista(jj), 1, 2) 'Inserisce la vista da mapvar3void.imp
                            If RD1_34_Imm3DO_numCasi(jj) > 0 Then
                                RL1.RL5_ins_testo("Elenco dei casi di carico selezionati: ", 0, 0) ' 10 illustrazioni  dell'edificio c1
                                For kk As Integer = 0 To RD1_34_Imm3DO_numCasi(jj) - 1
                                    RL1.RL5_ins_testo(RD1_34_Imm3DO_nomeCasi(jj, kk) & " ", 0, 2)
                                Next
                                RL1.RL5_ins_cambiolinea(1)
                            End If

                            If RD1_34_Imm3DO_numCond(jj) > 0 Then
                                RL1.RL5_ins_testo("Elenco delle condizioni selezionate: ", 0, 0) ' 10 illustrazioni  dell'edificio c1
                                For kk As Integer = 0 To RD1_34_Imm3DO_numCond(jj) - 1
                                    RL1.RL5_ins_testo(RD1_34_Imm3DO_nomeCond(jj, kk) & " ", 0, 2)
                                Next
                                RL1.RL5_ins_cambiolinea(1)
                            End If
                        End If
                    Next
                End If
                RL1.RL5_ins_cambioparagrafo(1)
                nomImm = RD1_34_PathSup & LCase(RD1_34_Imm3DI(indice)) & (j - 1).ToString("D2") & ".bmp"
                RL1.RL5_ins_immagine_da_file(nomImm, RD1_30_PsNUMERO, -1, 1, 1) 'immagine semplice

                If didascalia <> "" Then
                    RL1.RL5_ins_testo_personalizzato("{txt=" & didascalia & "|corsivo=1|}", 2, 1)
                End If
            Next
        Else
            MsgBox("Non è stata generata l'immagine: " & definizione, vbCritical, "IMMAGINE DA 3D")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Inserts the deformed-shape images in order. The first missing file shows a message and stops
    ''' the Sub, so later images are left out. The message uses the zero-based index, while the
    ''' headings count from 1.
    ''' </summary>
    Sub RD1_50_ImmDefo_inserisciInRel()
        For i As Integer = 0 To RD1_34_ImmDefo_numImm - 1
            If File.Exists(RD1_34_PathSup & RD1_34_ImmDefo_nome(i)) Then
                RL1.RL5_ins_testo("{|txt=Deformata " & (i + 1) & "|bold=1|}", 2, 2)

                ' tipoSelezione 0, 1 and 2 label the entry as load case, load condition or modal
                ' vector. Any other value inserts the image with no label.
                If RD1_34_ImmDefo_tipoSelezione(i) = 0 Then 'Caso di carico
                    RL1.RL5_ins_testo("Caso di carico : " & RD1_34_ImmDefo_nomeCaso(i), 1, 2)
                    RL1.RL5_ins_testo("Sestetto      : " & RD1_34_ImmDefo_sestettoCaso(i).ToString, 2, 2)
                ElseIf RD1_34_ImmDefo_tipoSelezione(i) = 1 Then 'Condizione di carico
                    RL1.RL5_ins_testo("Condizione di carico: " & RD1_34_ImmDefo_nomeCaso(i), 2, 2)
                ElseIf RD1_34_ImmDefo_tipoSelezione(i) = 2 Then 'Autovettore modale
                    RL1.RL5_ins_testo("Autovettore:  " & RD1_34_ImmDefo_nomeCaso(i), 2, 2)
                End If

                RL1.RL5_ins_immagine_da_file(RD1_34_PathSup & RD1_34_ImmDefo_nome(i), RD1_30_PsNUMERO, -1, 1, 2)
            Else
                MsgBox("Non è stata generata l'immagine di deformate animate " & i.ToString, vbCritical, "IMMAGINE DA DEFORMATE ANIMATE")
                Exit Sub
            End If
        Next

    End Sub

    ''' <summary>
    ''' Missing snow images are skipped silently, unlike the deformed shapes. Underscores in the
    ''' description are shown as spaces.
    ''' </summary>
    Sub RD1_50_ImmNeve_inserisciInRel()
        For i As Integer = 0 To RD1_34_ImmNeve_numImm - 1
            If File.Exists(RD1_34_PathSup & RD1_34_ImmNeve_nome(i)) Then
                RL1.RL5_ins_testo("Descrizione immagine: " & RD1_34_ImmNeve_descrImm(i).Replace("_", " "), 2, 2)
                RL1.RL5_ins_immagine_da_file(RD1_34_PathSup & RD1_34_ImmNeve_nome(i), RD1_30_PsNUMERO, -1, 1, 2)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Same rules as the snow images.
    ''' </summary>
    Sub RD1_50_ImmVento_inserisciInRel()
        For i As Integer = 0 To RD1_34_ImmVento_numImm - 1
            If File.Exists(RD1_34_PathSup & RD1_34_ImmVento_nome(i)) Then
                RL1.RL5_ins_testo("Descrizione immagine : " & RD1_34_ImmVento_descrImm(i).Replace("_", " "), 2, 2)
                RL1.RL5_ins_immagine_da_file(RD1_34_PathSup & RD1_34_ImmVento_nome(i), RD1_30_PsNUMERO, -1, 1, 2)
            End If
        Next

    End Sub

    ''' <summary>
    ''' A missing file inserts nothing and shows no message.
    ''' </summary>
    Sub RD1_50_ImmTracon_inserisciInRel(ByVal indice As Integer)
        If File.Exists(RD1_34_PathSup & RD1_34_ImmTracon_nome(indice)) Then
            RL1.RL5_ins_immagine_da_file(RD1_34_PathSup & RD1_34_ImmTracon_nome(indice), RD1_30_PsNUMERO, -1, 1, 2)
        End If
    End Sub

    Sub RD1_50_fileINI_SalvaBooleano(ByVal nomecontrollo As String, ByVal dato As Boolean)
        'Salva tutti i valori dei checkbox sul file .ini
        Dim rit As Integer
        Dim ris As String = ""
        Dim stringaFormattata As String = ""
        ' Pads the key to 40 columns so values line up: a 12-character name gets 28 spaces and its
        ' value starts at column 41. Because of Math.Abs, a name longer than 40 gets (length - 40)
        ' spaces instead of none, e.g. 45 characters get 5. All four save routines write to
        ' RD1_34_Pannelli under RD1_34_PathSup, and none of them checks the code returned in rit.
        stringaFormattata = nomecontrollo & Space(Math.Abs(40 - nomecontrollo.Length))
        ' The Boolean is stored as the integer returned by InteroDaBooleano_.
        rit = impostazionesufile_(RD1_34_PathSup & RD1_34_Pannelli, nomecontrollo, ris, stringaFormattata & InteroDaBooleano_(dato), 2, " ")
    End Sub
    Sub RD1_50_fileINI_SalvaIntero(ByVal nomecontrollo As String, ByVal dato As Integer)
        'Salva tutti i valori dei checkbox sul file .ini
        Dim rit As Integer
        Dim ris As String = ""
        Dim stringaFormattata As String = ""
        stringaFormattata = nomecontrollo & Space(Math.Abs(40 - nomecontrollo.Length))
        rit = impostazionesufile_(RD1_34_PathSup & RD1_34_Pannelli, nomecontrollo, ris, stringaFormattata & dato, 2, " ")
    End Sub
    Sub RD1_50_fileINI_SalvaStringa(ByVal nomecontrollo As String, ByVal dato As String)
        'Salva tutti i valori delle textboc sul file .ini
        Dim rit As Integer
        Dim ris As String = ""
        Dim stringaFormattata As String = ""
        stringaFormattata = nomecontrollo & Space(Math.Abs(40 - nomecontrollo.Length))
        rit = impostazionesufile_(RD1_34_PathSup & RD1_34_Pannelli, nomecontrollo, ris, stringaFormattata & dato, 2, " ")
    End Sub
    Sub RD1_50_fileINI_SalvaDouble(ByVal nomecontrollo As String, ByVal dato As Double)
        'Salva tutti i valori delle double sul file .ini
        Dim rit As Integer
        Dim ris As String = ""
        Dim stringaFormattata As String = ""
        stringaFormattata = nomecontrollo & Space(Math.Abs(40 - nomecontrollo.Length))
        ' Concatenation turns the Double into text with the current culture, so the decimal
        ' separator follows the machine's regional settings.
        rit = impostazionesufile_(RD1_34_PathSup & RD1_34_Pannelli, nomecontrollo, ris, stringaFormattata & dato, 2, " ")
    End Sub
    ''' <summary>
    ''' Reads the model files from the working folder in a fixed order: structure, restraints,
    ''' materials, thicknesses, sections, load cases. The first reader that sets ritorno to 0 ends
    ''' the Sub, and the later objects stay unread.
    ''' </summary>
    Sub RD1_50_lettura_dati_3d(ByRef ritorno As Integer)
        'Lettura delle strutture 3D prese in input dal programma e definizione dei puntatori dei vincoli sui nodi

        Dim dolmen As Integer
        ' The structure reader receives 1 when the caller is "dol3d", and 0 otherwise.
        If gest.Gestionale.ge5_dachi = "dol3d" Then
            dolmen = 1
        Else
            dolmen = 0
        End If
        RD1_32_str3d.legstr(gest.Gestionale.ge2_dir.dirlav, "struttur.str", ritorno, dolmen, 0)
        If ritorno = 0 Then : Exit Sub : End If
        RD1_32_vin3d.LegVin(gest.Gestionale.ge2_dir.dirlav, ritorno)
        If ritorno = 0 Then : Exit Sub : End If
        ' The restraint pointers are copied only after both the structure and the restraints are
        ' read. Nodes whose name is 0 or less keep whatever RD1_34_punVincoli held before. The
        ' array has RD1_30_NODIMAX + 1 slots, so m3d_nronod must not exceed 10001.
        For i As Integer = 0 To RD1_32_str3d.m3d_nronod - 1
            If RD1_32_str3d.m3d_nomnod(i) > 0 Then
                RD1_34_punVincoli(i) = RD1_32_str3d.m3d_vinnod(i)
            End If
        Next
        RD1_32_mat3d.legmat(gest.Gestionale.ge2_dir.dirlav, ritorno)
        If ritorno = 0 Then : Exit Sub : End If
        RD1_32_spe3d.legspe(gest.Gestionale.ge2_dir.dirlav, ritorno)
        If ritorno = 0 Then : Exit Sub : End If
        RD1_32_sez3d.legsez(gest.Gestionale.ge2_dir.dirlav, ritorno)
        If ritorno = 0 Then : Exit Sub : End If
        RD1_32_casi3d.legcas(gest.Gestionale.ge2_dir.dirlav, "", ritorno)
        If ritorno = 0 Then : Exit Sub : End If

    End Sub

    ''' <summary>
    ''' Returns 1 when an SLU load case containing SISMA sums with "doppia", 2 when it sums with
    ''' "quadratica", and 0 otherwise. Every case is scanned and a later match overwrites an earlier
    ''' one, so the last seismic SLU case decides.
    ''' </summary>
    Function RD1_50_CalcoloSismico_() As Integer
        'Si assume che il carico sismico sia stato inserito correttamente sul programma 3D
        'e sia quindi deducibile dalla presenza di una doppia o quadratica e SLU insieme ad
        'un caso di carico sismico selezionato.
        'Controllo se è stata inserita una doppia

        'Determinazione del tipo di sisma:
        'Scanna i carichi selezionati per determinare la presenza di Sisma ed eventualmente 
        'il tipo di composizione
        Dim valore As String = ""
        For i As Integer = 0 To RD1_32_casi3d.nrocas_cas - 1
            ' A case with no TIPOVER entry is skipped and the scan goes on, keeping any 1 or 2
            ' already set.
            If estraistringadatesto_(RD1_32_casi3d.infagg_cas(i), "TIPOVER", valore, "=", "|", 0) = 1 Then
                ' InStr returns the position of the match. With Option Strict Off any nonzero
                ' position counts as True.
                If InStr(valore, "SLU") Then 'controllo che sia SLU
                    ' For an SLU case, a missing "contenuto" entry, a present entry without SISMA
                    ' or a missing "tiposomma" just moves on to the next case.
                    If estraistringadatesto_(RD1_32_casi3d.infagg_cas(i), "contenuto", valore, "=", "|", 0) = 1 Then
                        If InStr(valore, "SISMA") Then  'controllo che sia sisma
                            If estraistringadatesto_(RD1_32_casi3d.infagg_cas(i), "tiposomma", valore, "=", "|", 0) = 1 Then
                                If InStr(valore, "doppia") Then  'se presente sisma determino se ci sono delle DOPPIE
                                    RD1_50_CalcoloSismico_ = 1
                                ElseIf InStr(valore, "quadratica") Then  'se presente sisma determino se ci sono delle quadratiche
                                    RD1_50_CalcoloSismico_ = 2
                                End If
                            End If
                        End If
                    Else
                        Continue For
                    End If
                End If
            Else
                Continue For
            End If
        Next

        ' Leaving here without any match returns the function's default of 0.
        Exit Function
    End Function

    ''' <summary>
    ''' Maps the use coefficient to the use class by exact Double comparison: 0.7, 1.0, 1.5 and 2.0
    ''' give I, II, III and IV. Any other value, including one off by a rounding error, gives an
    ''' empty string.
    ''' </summary>
    Function RD1_50_daCoeffUsoAclasseUso_(ByVal coeff_uso As Double) As String
        'Operata al fine di passare dal coeff. d'uso in rotture di schermi alla classe d'uso
        Dim classeuso As String = ""
        If coeff_uso = 0.7 Then
            classeuso = "I"
        ElseIf coeff_uso = 1.0 Then
            classeuso = "II"
        ElseIf coeff_uso = 1.5 Then
            classeuso = "III"
        ElseIf coeff_uso = 2.0 Then
            classeuso = "IV"
        End If
        RD1_50_daCoeffUsoAclasseUso_ = classeuso
    End Function
    ''' <summary>
    ''' Combo index 0 to 4 gives S1 to S5, so the combo items must stay in that order. Out of range
    ''' gives an empty string.
    ''' </summary>
    Function RD1_50_classe_consist_(ByVal puntatoreClasse As Integer) As String
        'puntatore classe arrivato dalla combobox corrispondente
        If puntatoreClasse = 0 Then
            RD1_50_classe_consist_ = "S1"
        ElseIf puntatoreClasse = 1 Then
            RD1_50_classe_consist_ = "S2"
        ElseIf puntatoreClasse = 2 Then
            RD1_50_classe_consist_ = "S3"
        ElseIf puntatoreClasse = 3 Then
            RD1_50_classe_consist_ = "S4"
        ElseIf puntatoreClasse = 4 Then
            RD1_50_classe_consist_ = "S5"
        Else
            RD1_50_classe_consist_ = ""
        End If
    End Function
    ''' <summary>
    ''' Combo index 0 to 17 gives X0 followed by the XC, XD, XS, XF and XA classes in sequence. Out
    ''' of range gives an empty string.
    ''' </summary>
    Function RD1_50_classe_espo_(ByVal puntatoreClasse As Integer) As String
        'puntatore classe arrivato dalla combobox corrispondente
        If puntatoreClasse = 0 Then
            RD1_50_classe_espo_ = "X0"
        ElseIf puntatoreClasse = 1 Then
            RD1_50_classe_espo_ = "XC1"
        ElseIf puntatoreClasse = 2 Then
            RD1_50_classe_espo_ = "XC2"
        ElseIf puntatoreClasse = 3 Then
            RD1_50_classe_espo_ = "XC3"
        ElseIf puntatoreClasse = 4 Then
            RD1_50_classe_espo_ = "XC4"
        ElseIf puntatoreClasse = 5 Then
            RD1_50_classe_espo_ = "XD1"
        ElseIf puntatoreClasse = 6 Then
            RD1_50_classe_espo_ = "XD2"
        ElseIf puntatoreClasse = 7 Then
            RD1_50_classe_espo_ = "XD3"
        ElseIf puntatoreClasse = 8 Then
            RD1_50_classe_espo_ = "XS1"
        ElseIf puntatoreClasse = 9 Then
            RD1_50_classe_espo_ = "XS2"
        ElseIf puntatoreClasse = 10 Then
            RD1_50_classe_espo_ = "XS3"
        ElseIf puntatoreClasse = 11 Then
            RD1_50_classe_espo_ = "XF1"
        ElseIf puntatoreClasse = 12 Then
            RD1_50_classe_espo_ = "XF2"
        ElseIf puntatoreClasse = 13 Then
            RD1_50_classe_espo_ = "XF3"
        ElseIf puntatoreClasse = 14 Then
            RD1_50_classe_espo_ = "XF4"
        ElseIf puntatoreClasse = 15 Then
            RD1_50_classe_espo_ = "XA1"
        ElseIf puntatoreClasse = 16 Then
            RD1_50_classe_espo_ = "XA2"
        ElseIf puntatoreClasse = 17 Then
            RD1_50_classe_espo_ = "XA3"
        Else
            RD1_50_classe_espo_ = ""
        End If
    End Function

    ''' <summary>
    ''' Copies every restraint record of RD1_32_vin3d, by index, into v1 to v10. The arrays are
    ''' filled in place, and each must hold RD1_32_vin3d.nrovin entries; the limit test only covers
    ''' the numVincoli passed in. ritorno is written only on failure.
    ''' </summary>
    Sub RD1_10_leggiSchedaVincoli(ByVal numVincoli As Integer, ByVal numMaxVincoli As Integer, ByVal v1() As Double, ByVal v2() As Double, ByVal v3() As Double, ByVal v4() As Char, ByVal v5() As String, ByVal v6() As Double, ByVal v7() As Double, ByVal v8() As Double, ByVal v9() As Double, ByVal v10() As Double, ByRef ritorno As Integer)
        ' '**** caricamento schede VINCOLO STRUTTURALE *** 
        If numVincoli > numMaxVincoli Then
            MsgBox("Numero massimo di schede vincolo superato", 48 + MsgBoxStyle.OkOnly, gest.Gestionale.ge2_TITOLOPROG)
            ritorno = 0
            Exit Sub
        End If
        For j = 0 To RD1_32_vin3d.nrovin - 1
            v1(j) = RD1_32_vin3d.datvin(j, 0)   'vin%(1) = vin  'spostamento
            v2(j) = RD1_32_vin3d.datvin(j, 1)   'vin%(2) = rot
            v3(j) = RD1_32_vin3d.datvin(j, 2)   'vin%(3) = svi
            v4(j) = RD1_32_vin3d.tipvin(j)   'vin$(0) = simbolo inversD<-
            v5(j) = RD1_32_vin3d.desvin(j)   ' vin$(1) = descrizione
            v6(j) = RD1_32_vin3d.datvin(j, 3)   'vin%(4) = molla per x
            v7(j) = RD1_32_vin3d.datvin(j, 4)    'vin%(5) = molla per y
            v8(j) = RD1_32_vin3d.datvin(j, 5)   'vin%(6) = molla per z
            v9(j) = RD1_32_vin3d.datvin(j, 6)   'vin%(7) = molla muro fond. attivato al piede
            v10(j) = RD1_32_vin3d.datvin(j, 7)   'vin%(8) = molla terreno fond. attivato al piede
        Next
    End Sub

    ''' <summary>
    ''' Section j of RD1_32_sez3d goes to slot j. The arrays have RD1_30_SEZIONIMAX + 1 slots, so
    ''' exactly 1000 sections still fit. More than that sets ritorno = 0 before anything is copied;
    ''' on success ritorno is left unchanged.
    ''' </summary>
    Sub RD1_10_leggiSchedaSezioni(ByRef ritorno As Integer)
        'Per le aste avviene una sola lettura delle sezioni per quanto riguarda i vincoli, non avviene cosi per
        'gli spessori in quanto le piastre risultano essere molto più prodighe di sezioni che può comportare 
        'una lentezza causa caricamento eccessivo del programma ed inutilizzo della memoria centrale.

        'caso se numero max sezioni mancanti
        If RD1_32_sez3d.numero_sez > RD1_30_SEZIONIMAX Then
            MsgBox("Numero massimo di schede sezione superato", 48 + MsgBoxStyle.OkOnly, gest.Gestionale.ge2_TITOLOPROG)
            ritorno = 0
            Exit Sub
        End If
        'Legge sezioni delle aste
        For j = 0 To RD1_32_sez3d.numero_sez - 1
            ' Only sections whose type is a single character are copied. The other slots are
            ' skipped but keep their index, so slot j still matches section j.
            If RD1_32_sez3d.tipo_sez(j).Length = 1 Then 'queste sono le singole aste
                ' Column 4 of dimens_sez goes to the Winkler array and columns 0 to 3 to the four
                ' dimension arrays.
                RD1_34_winklerAst(j) = RD1_32_sez3d.dimens_sez(j, 4)
                RD1_34_tipoSezAst(j) = RD1_32_sez3d.tipo_sez(j)
                RD1_34_dimSez1Ast(j) = RD1_32_sez3d.dimens_sez(j, 0)
                RD1_34_dimSez2Ast(j) = RD1_32_sez3d.dimens_sez(j, 1)
                RD1_34_dimSez3Ast(j) = RD1_32_sez3d.dimens_sez(j, 2)
                RD1_34_dimSez4Ast(j) = RD1_32_sez3d.dimens_sez(j, 3)
            End If

        Next
    End Sub
    ''' <summary>
    ''' For each beam, looks up its record by name with punAstaDaNome_ and stores that record's
    ''' section pointer at position j. Beams whose name is 0 or less get -1. The structure must
    ''' already be read by RD1_50_lettura_dati_3d.
    ''' </summary>
    Sub RD1_10_leggiSezioniAste()
        'Associazione sezione asta - mediante posizione asta 
        'Cerca negli array le aste rispetto al nome dell'asta e ritorna i record del puntatore del legsez eviando il loop
        'Generazione vettore posizione sezione
        For j = 0 To RD1_32_str3d.m3d_nroast - 1
            If RD1_32_str3d.m3d_nomast(j) > 0 Then
                RD1_34_punSezAst(j) = RD1_32_str3d.m3d_punsez(RD1_32_str3d.punAstaDaNome_(RD1_32_str3d.m3d_nomast(j)))
            Else
                RD1_34_punSezAst(j) = -1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same limit rule as the sections: up to RD1_30_SPESSORIMAX (100) thicknesses fit in the 101
    ''' slots, and ritorno is written only on failure.
    ''' </summary>
    Sub RD1_10_leggiSchedaSpessori(ByRef ritorno As Integer)
        'caso se numero max sezioni mancanti
        If RD1_32_spe3d.nrospe > RD1_30_SPESSORIMAX Then
            MsgBox("Numero massimo di schede spessore superato", 48 + MsgBoxStyle.OkOnly, gest.Gestionale.ge2_TITOLOPROG)
            ritorno = 0
            Exit Sub
        End If
        'Leggi sezioni delle aste
        For j = 0 To RD1_32_spe3d.nrospe - 1
            RD1_34_spessorePiaGus(j) = RD1_32_spe3d.spepia(j)
            RD1_34_winklerGus(j) = RD1_32_spe3d.winkler(j)
        Next
    End Sub
    ''' <summary>
    ''' Works like RD1_10_leggiSezioniAste but for shells: a shell whose name is 0 or less gets -1.
    ''' </summary>
    Sub RD1_10_leggiSpessoriGusci()
        'Associazione spessore guscio - mediante posizione guscio
        'Cerca negli array i gusci rispetto al nome dell'asta e ritorna i record del puntatore del legsez eviando il loop
        'Per l'associazione spessore guscio - gusciuseeh
        For j = 0 To RD1_32_str3d.m3d_nrogus - 1
            If RD1_32_str3d.m3d_nomgus(j) > 0 Then
                RD1_34_punSpeGus(j) = RD1_32_str3d.m3d_punspe(RD1_32_str3d.punGuscioDaNome_(RD1_32_str3d.m3d_nomgus(j)))
            Else
                RD1_34_punSpeGus(j) = -1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Follows the order of the font combo box. An index outside 0 to 5 leaves RD1_31_font as it
    ''' was.
    ''' </summary>
    Sub RD1_50_Font_assegna(ByVal puntatoreFont As Integer)
        'puntatore font arrivato dalla combobox corrispondente
        If puntatoreFont = 0 Then
            RD1_31_font = "Verdana"
        ElseIf puntatoreFont = 1 Then
            RD1_31_font = "Arial"
        ElseIf puntatoreFont = 2 Then
            RD1_31_font = "Times New Roman"
        ElseIf puntatoreFont = 3 Then
            RD1_31_font = "Calibri"
        ElseIf puntatoreFont = 4 Then
            RD1_31_font = "Cambria"
        ElseIf puntatoreFont = 5 Then
            RD1_31_font = "Courier New"
        End If
    End Sub

    Sub RD1_50_pnn_pulisciPrincipale()
        RD1_00_principale.Lb_generazione_princ.Hide()
        RD1_00_principale.Pb_generazione_princ.Hide()
    End Sub

    ''' <summary>
    ''' Rebuilds the list of attachment labels in pannello. Old labels are first gathered into a
    ''' separate list and only then removed, so pannello.Controls is not changed while it is being
    ''' enumerated.
    ''' </summary>
    Sub RD1_50_inserisciElencoAllegati(ByVal dachi As Integer, ByVal xPartenza As Integer, ByVal yPartenza As Integer, ByVal pannello As Panel)
        Dim elencoControlliNome As New List(Of Control)

        'Carica l'elenco dei controlli allegato presenti nel pannello
        For Each controlloEstr As Control In pannello.Controls
            ' Any control whose name merely contains "allegatilb" is removed, so other controls in
            ' the panel must avoid that text in their names.
            If controlloEstr.Name.Contains("allegatilb") Then elencoControlliNome.Add(controlloEstr)
        Next
        'Cancella controllo 
        For Each CONTROLLO In elencoControlliNome 'Caricamento e cancellazione di tutti i controllo aventi nome allegato e caricati. 
            pannello.Controls.Remove(CONTROLLO)
        Next
        'Carica l'elenco selezione immagini dal file di impostazione
        RD1_00_Allegati.RD1_10_All_leggiSelezione(1)

        ' The selection has just been reloaded from the settings file, so the labels reflect what
        ' is saved there.
        For j As Integer = 0 To RD1_34_Imm3DO_numImm - 1
            ' dachi picks the row of RD1_34_Imm3DO_selez, which has only rows 0 and 1.
            If RD1_34_Imm3DO_selez(dachi, j) = 1 Then
                'Crea controllo label
                Dim NomiImmaginiSel As New Label
                NomiImmaginiSel.Font = New Font(RD1_00_IntrEcarichi.Lb_allegati.Font, FontStyle.Italic)
                NomiImmaginiSel.Text = RD1_34_Imm3DO_descr(j)
                NomiImmaginiSel.Location = New Point(xPartenza, yPartenza)
                NomiImmaginiSel.MaximumSize = New Size(280, 14)
                NomiImmaginiSel.AutoEllipsis = True
                NomiImmaginiSel.AutoSize = True
                NomiImmaginiSel.Name = "allegatilb" & j.ToString
                pannello.Controls.Add(NomiImmaginiSel)
                ' Labels stack 14 pixels apart, matching their 14-pixel maximum height. Text wider
                ' than 280 pixels is cut with an ellipsis.
                yPartenza = yPartenza + 14
            End If
        Next

    End Sub

    ''' <summary>
    ''' Centres s in a field of lunghezza characters. A string already that long or longer comes
    ''' back untouched, and s must not be Nothing. The left pad width is (length + lunghezza) / 2
    ''' stored in an Integer, and with Option Strict Off that conversion uses banker's rounding.
    ''' Example: length 5 in a field of 10 gives 7.5, rounded to 8, so 3 spaces go left and 2 right.
    ''' Length 4 in a field of 9 gives 6.5, rounded to 6, so 2 spaces go left and 3 right.
    ''' </summary>
    Function RD1_10_centraStringhe_(ByVal s As String, ByVal lunghezza As Integer) As String
        Dim sa As Integer
        If s.Length >= lunghezza Then Return (s)
        ' Find number of spaces to the left.
        sa = (s.Length + lunghezza) / 2
        ' Add spaces to center.
        Return (s.PadLeft(sa).PadRight(lunghezza))
    End Function

    ''' <summary>
    ''' Writes the title page: town, work title, then the client and the two designers. Each name
    ''' block is left out when its text is empty, but the paragraph breaks after them are always
    ''' written. It ends with the date, the software note, the image in pb03_c and a call to
    ''' RL5_ins_cambiopagina with numCambioPagina (2 by default).
    ''' </summary>
    Sub RD1_10_rel_frontespizio(Optional ByVal numCambioPagina As Integer = 2)
        'Inserisco stringhe vuote per poter iniziare la relazione con il corpo sotto al logo
        RL1.RL5_ins_testo("", 1, 2)
        RL1.RL5_ins_titolo2(UCase("Comune di " & RD1_31_comune), 3, -1, -1, 0)
        RL1.RL5_ins_titolo1(UCase(RD1_31_tit_lav), 4, 1, 0)
        RL1.RL5_ins_cambiolinea(3)
        If RD1_31_committente <> "" Then
            RL1.RL5_ins_titolo2("{txt=Committenti|corsivo=1|}", 1, -1, -1, 0)
            RL1.RL5_ins_titolo2(RD1_31_committente, 0, -1, -1, 0)
        End If

        RL1.RL5_ins_cambioparagrafo(3)
        If RD1_31_prog_str <> "" Then
            RL1.RL5_ins_titolo2("{txt=Progettista strutturale|corsivo=1|}", 1, -1, -1, 0)
            RL1.RL5_ins_titolo2(RD1_31_prog_str, 0, -1, -1, 0)
        End If
        RL1.RL5_ins_cambioparagrafo(3)
        If RD1_31_prog_arch <> "" Then
            RL1.RL5_ins_titolo2("{txt=Progettista architettonico|corsivo=1|}", 1, -1, -1, 0)
            RL1.RL5_ins_titolo2(RD1_31_prog_arch, 0, -1, -1, 0)
        End If
        RL1.RL5_ins_cambioparagrafo(3)
        ' RD1_34_dataCorrente is fixed when the module is first used, so the printed date is that
        ' day even if the session runs longer.
        RL1.RL5_ins_testo(RD1_34_dataCorrente, 10, 3)

        RL1.RL5_ins_testo(RD1_34_marchio, 2, 1)

        RL1.RL5_ins_immagine_da_pictureBox(RD1_00_immagini.pb03_c, 11, -1, -1, 0)
        'confina
        RL1.RL5_ins_cambiopagina(numCambioPagina)
    End Sub

    ''' <summary>
    ''' Reads tab-separated pairs, one row per line: column 0 goes to vettore1 and column 1 to
    ''' vettore2. Once vettore1 is full, the remaining lines are read and ignored. vettore2 must be
    ''' at least as long as vettore1. Arrays are reference types, so the caller sees the filled
    ''' values even though they are passed ByVal.
    ''' </summary>
    Sub RD1_50_fil_leggiFileBicolonna(ByVal nomIn As String, ByVal vettore1() As Double, ByVal vettore2() As Double, ByRef ritorno As Integer)
        'lettura file
        'caso riga letta
        Dim nr As Integer
        Dim stringa As String = ""
        Dim valori(1) As String
        ritorno = 1
        Try
            Using r As IO.StreamReader = New StreamReader(nomIn)
                'legge fino a fine file
                While stringa IsNot Nothing
                    stringa = r.ReadLine
                    'controllo record
                    If stringa IsNot Nothing AndAlso vettore1.Length > nr Then
                        ' A blank line, a line with no tab, or text CDbl cannot parse under the
                        ' current culture throws. The Catch then sets ritorno = 0, and rows
                        ' already read stay in the arrays.
                        valori = stringa.Split(vbTab)
                        'crea vettori
                        vettore1(nr) = CDbl(valori(0))
                        vettore2(nr) = CDbl(valori(1))
                        nr = nr + 1
                    End If
                End While
                Exit Sub
            End Using
        Catch eccez As Exception
            MsgBox("Errore in lettura del file a doppia colonna" & nomIn & vbCr & "Messaggio: " & eccez.Message, 48 + MsgBoxStyle.OkOnly, gest.Gestionale.ge2_TITOLOPROG)
            ritorno = 0
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Divides every element of the array in place by 9.80665, the standard gravity. For example,
    ''' 4.903325 becomes 0.5. The whole array is converted, not just a used part of it.
    ''' </summary>
    Sub RD1_50_conversioneAccG(ByRef accelerazione() As Double)
        'conversione selezioni accelerazione in G
        For i = 0 To accelerazione.Length - 1 '0.3 to 2.6 G x 36
            'da cm/s^2 a G
            accelerazione(i) = accelerazione(i) / (9.80665)
        Next
    End Sub
    ''' <summary>
    ''' Copies the lines strictly between the first line containing inizio and the next line
    ''' containing fine into RD1_33_DBstringhe, starting at index 0. Neither marker line is stored.
    ''' Entries past the copied ones keep whatever an earlier call left there.
    ''' </summary>
    Sub RD1_50_leggiRigheComprese(ByVal nomIn As String, ByVal inizio As String, ByVal fine As String, ByRef ritorno As Integer)
        ' When the file does not exist nothing is read and ritorno keeps the caller's value.
        If File.Exists(nomIn) Then
            Dim stringa As String
            Dim enable As Integer = 0
            Dim nr As Integer = 0
            ritorno = 1
            Try
                Using r As StreamReader = New StreamReader(nomIn)
                    While (True)
                        ' At end of file ReadLine returns Nothing, and InStr on Nothing gives 0.
                        ' So if fine never appears, every line after inizio is stored up to end of
                        ' file, followed by one Nothing entry.
                        stringa = r.ReadLine
                        ' The end marker is tested only once the start marker has been seen.
                        ' Exit Sub inside the Using block still closes the reader.
                        If enable = 1 AndAlso InStr(stringa, fine) <> 0 Then
                            enable = 0
                            Exit Sub
                        End If
                        If enable = 1 Then
                            ' RD1_33_DBstringhe has 101 slots, 0 to 100. A longer block throws,
                            ' and the Catch reports it and sets ritorno = 0.
                            RD1_33_DBstringhe(nr) = stringa
                            nr = nr + 1
                        End If
                        'Abilita quando trova l'inizio della lettura
                        If InStr(stringa, inizio) <> 0 Then
                            ' This test comes after the store, so the start line itself is never
                            ' copied.
                            enable = 1
                        End If
                        'The End is near. . . .
                        If stringa Is Nothing Then
                            Exit While
                        End If
                    End While
                    Exit Sub
                End Using
            Catch eccez As Exception
                MsgBox("Errore in lettura del file" & nomIn & vbCr & "Messaggio: " & eccez.Message, 48 + MsgBoxStyle.OkOnly, gest.Gestionale.ge2_TITOLOPROG)
                ritorno = 0
                Exit Sub
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Overwrites nomfil with testo followed by a line break, encoded as UTF-8 with a byte order
    ''' mark. If the file cannot be opened, a message is shown and nothing is written. It reassigns
    ''' the shared RD1_pf1, so it must not run while that writer is in use elsewhere.
    ''' </summary>
    Sub RD1_50_creaTXTconStringa(ByVal nomfil As String, ByVal testo As String)
        Try

            RD1_pf1 = New StreamWriter(nomfil, False, System.Text.Encoding.UTF8)
        Catch eccez As Exception
            MsgBox("Errore in scrittura del file " & nomfil & vbCr & "Messaggio: " & eccez.Message, 48 + MsgBoxStyle.OkOnly, gest.Gestionale.ge2_TITOLOPROG)
            If RD1_pf1 IsNot Nothing Then
                RD1_pf1.Close()
            End If
            Exit Sub
        End Try
        RD1_pf1.WriteLine(testo)
        RD1_pf1.Close()
    End Sub

#Region "caratteristiche meccaniche degli acciai"
    '-----------------------------------------------------------------------------------------------------------------------
    ' –  S235 (EN 10025-2), simbolo attuale S235JR (EN 10025-1);
    ' –  S275 (EN 10025-2), simbolo attuale S275JR (EN 10025-1);
    ' –  S355 (EN 10025-2), simbolo attuale S355J0 (EN 10025-1);
    ' –  S450 (EN 10025-2), simbolo attuale S450J0 (EN 10025-1).
    '-----------------------------------------------------------------------------------------------------------------------
    ' –  S275 N/NL (EN 10025-3),  simbolo Numerico 1.0491 (EN 10027-2);
    ' –  S355 N/NL (EN 10025-3),  simbolo Numerico 1.0545 (EN 10027-2);
    ' –  S420 N/NL (EN 10025-3),  simbolo Numerico 1.8902 (EN 10027-2);
    ' –  S460 N/NL (EN 10025-3),  simbolo Numerico 1.8901 (EN 10027-2).
    '-----------------------------------------------------------------------------------------------------------------------
    ' –  S275 M/ML (EN 10025-4),  simbolo Numerico 1.8818 (EN 10027-2);
    ' –  S355 M/ML (EN 10025-4),  simbolo Numerico 1.8823 (EN 10027-2);
    ' –  S420 M/ML (EN 10025-4),  simbolo Numerico 1.8825 (EN 10027-2);
    ' –  S460 M/ML (EN 10025-4),  simbolo Numerico 1.8827 (EN 10027-2).
    '-----------------------------------------------------------------------------------------------------------------------
    ' –  S235 W (EN 10025-5), simbolo attuale S235J0W (EN 10025-1);
    ' –  S355 W (EN 10025-5), simbolo attuale S355J0W (EN 10025-1);
    '-----------------------------------------------------------------------------------------------------------------------
    ' –  S235 H (EN 10210-1); - nuovo 10219-1
    ' –  S275 H (EN 10210-1); - nuovo 10219-1
    ' –  S355 H (EN 10210-1); - nuovo 10219-1
    '
    ' –  S275 NH/NLH (EN 10210-1); - o presente
    ' –  S355 NH/NLH (EN 10210-1); - o presente
    ' –  S420 NH/NLH (EN 10210-1); - o presente
    ' –  S460 NH/NLH (EN 10210-1).- o presente
    '
    '- o presente
    '
    '

    Function MA4_acc_nome_(Optional ByVal tipo As Integer = -1) As String
        ' A tipo of -1 stands for the grade held in MA4_acc_tipo. The numbers 0 to 29 index every
        ' strength table below. Adding or moving a grade therefore means changing this function,
        ' MA4_acc_tipo_da_nome_ and the four strength tables together. Any value outside 0 to 29
        ' gives "Altro".
        If tipo = -1 Then tipo = MA4_acc_tipo
        If tipo = 0 Then
            Return "S235 (EN 10025-2)"
        ElseIf tipo = 1 Then
            Return "S275 (EN 10025-2)"
        ElseIf tipo = 2 Then
            Return "S355 (EN 10025-2)"
        ElseIf tipo = 3 Then
            Return "S450 (EN 10025-2)"
            'normativa EN 10025-3
        ElseIf tipo = 4 Then
            Return "S275 N/NL (EN 10025-3)"
        ElseIf tipo = 5 Then
            Return "S355 N/NL (EN 10025-3)"
        ElseIf tipo = 6 Then
            Return "S420 N/NL (EN 10025-3)"
        ElseIf tipo = 7 Then
            Return "S460 N/NL (EN 10025-3)"
            'normativa EN 10025-4
        ElseIf tipo = 8 Then
            Return "S275 M/ML (EN 10025-4)"
        ElseIf tipo = 9 Then
            Return "S355 M/ML (EN 10025-4)"
        ElseIf tipo = 10 Then
            Return "S420 M/ML (EN 10025-4)"
        ElseIf tipo = 11 Then
            Return "S460 M/ML (EN 10025-4)"
            'normativa EN 10025-5
        ElseIf tipo = 12 Then
            Return "S235 W (EN 10025-5)"
        ElseIf tipo = 13 Then
            Return "S355 W (EN 10025-5)"
            'NORMATIVA EN 10210-1 
        ElseIf tipo = 14 Then
            Return "S235 H (EN 10210-1)"
        ElseIf tipo = 15 Then
            Return "S275 H (EN 10210-1)"
        ElseIf tipo = 16 Then
            Return "S355 H (EN 10210-1)"
            'NORMATIVA EN 10210-1 Specifica
        ElseIf tipo = 17 Then
            Return "S275 NH/NLH (EN 10210-1)"
        ElseIf tipo = 18 Then
            Return "S355 NH/NLH (EN 10210-1)"
        ElseIf tipo = 19 Then
            Return "S420 NH/NLH (EN 10210-1)"
        ElseIf tipo = 20 Then
            Return "S460 NH/NLH (EN 10210-1)"
            'NORMATIVA EN 10219-1
        ElseIf tipo = 21 Then
            Return "S235 H (EN 10219-1)"
        ElseIf tipo = 22 Then
            Return "S275 H (EN 10219-1)"
        ElseIf tipo = 23 Then
            Return "S355 H (EN 10219-1)"
        ElseIf tipo = 24 Then
            Return "S275 NH/NLH (EN 10219-1)"
        ElseIf tipo = 25 Then
            Return "S355 NH/NLH (EN 10219-1)"
        ElseIf tipo = 26 Then
            Return "S275 MH/MLH (EN 10219-1)"
        ElseIf tipo = 27 Then
            Return "S355 MH/MLH (EN 10219-1)"
        ElseIf tipo = 28 Then
            Return "S420 MH/MLH (EN 10219-1)"
        ElseIf tipo = 29 Then
            Return "S460 MH/MLH (EN 10219-1)"
        Else
            Return "Altro"
        End If

    End Function
    ''' <summary>
    ''' Inverse of MA4_acc_nome_. The name must match one of its strings exactly, spacing and
    ''' bracketed standard included. Any other name, "Altro" among them, returns 30; the name
    ''' function turns 30 back into "Altro" and the strength functions turn it into 0. With no
    ''' argument the result is 1.
    ''' </summary>
    Function MA4_acc_tipo_da_nome_(Optional ByVal nome As String = "S275 (EN 10025-2)") As Integer
        If nome = "S235 (EN 10025-2)" Then
            Return 0
        ElseIf nome = "S275 (EN 10025-2)" Then
            Return 1
        ElseIf nome = "S355 (EN 10025-2)" Then
            Return 2
        ElseIf nome = "S450 (EN 10025-2)" Then
            Return 3
            'normativa EN 10025-3
        ElseIf nome = "S275 N/NL (EN 10025-3)" Then
            Return 4
        ElseIf nome = "S355 N/NL (EN 10025-3)" Then
            Return 5
        ElseIf nome = "S420 N/NL (EN 10025-3)" Then
            Return 6
        ElseIf nome = "S460 N/NL (EN 10025-3)" Then
            Return 7
            'normativa EN 10025-4
        ElseIf nome = "S275 M/ML (EN 10025-4)" Then
            Return 8
        ElseIf nome = "S355 M/ML (EN 10025-4)" Then
            Return 9
        ElseIf nome = "S420 M/ML (EN 10025-4)" Then
            Return 10
        ElseIf nome = "S460 M/ML (EN 10025-4)" Then
            Return 11
            'normativa EN 10025-5
        ElseIf nome = "S235 W (EN 10025-5)" Then
            Return 12
        ElseIf nome = "S355 W (EN 10025-5)" Then
            Return 13
            'NORMATIVA EN 10210-1 
        ElseIf nome = "S235 H (EN 10210-1)" Then
            Return 14
        ElseIf nome = "S275 H (EN 10210-1)" Then
            Return 15
        ElseIf nome = "S355 H (EN 10210-1)" Then
            Return 16
            'NORMATIVA EN 10210-1 Specifica
        ElseIf nome = "S275 NH/NLH (EN 10210-1)" Then
            Return 17
        ElseIf nome = "S355 NH/NLH (EN 10210-1)" Then
            Return 18
        ElseIf nome = "S420 NH/NLH (EN 10210-1)" Then
            Return 19
        ElseIf nome = "S460 NH/NLH (EN 10210-1)" Then
            Return 20
            'NORMATIVA EN 10219-1
        ElseIf nome = "S235 H (EN 10219-1)" Then
            Return 21
        ElseIf nome = "S275 H (EN 10219-1)" Then
            Return 22
        ElseIf nome = "S355 H (EN 10219-1)" Then
            Return 23
        ElseIf nome = "S275 NH/NLH (EN 10219-1)" Then
            Return 24
        ElseIf nome = "S355 NH/NLH (EN 10219-1)" Then
            Return 25
        ElseIf nome = "S275 MH/MLH (EN 10219-1)" Then
            Return 26
        ElseIf nome = "S355 MH/MLH (EN 10219-1)" Then
            Return 27
        ElseIf nome = "S420 MH/MLH (EN 10219-1)" Then
            Return 28
        ElseIf nome = "S460 MH/MLH (EN 10219-1)" Then
            Return 29
        Else
            Return 30
        End If

    End Function
    ''' <summary>
    ''' Yield strengths for the thicker range, in the internal unit that
    ''' RD1_10_Udm_daInternaAscelta_ treats as daN/cm2, so 2150 becomes 215 in MPa. Only tipo 0 to
    ''' 20 have an entry here. Tipo 21 to 29, 30 and any other value return 0.
    ''' </summary>
    Function MA4_acc_fyk_mag_(Optional ByVal tipo As Integer = -1) As Double
        If tipo = -1 Then tipo = MA4_acc_tipo
        If tipo = 0 Then Return 2150.0
        If tipo = 1 Then Return 2550.0
        If tipo = 2 Then Return 3350.0
        If tipo = 3 Then Return 4200.0
        If tipo = 4 Then Return 2550.0
        If tipo = 5 Then Return 3350.0
        If tipo = 6 Then Return 3900.0
        If tipo = 7 Then Return 4300.0
        If tipo = 8 Then Return 2550.0
        If tipo = 9 Then Return 3350.0
        If tipo = 10 Then Return 3900.0
        If tipo = 11 Then Return 4300.0
        If tipo = 12 Then Return 2150.0
        If tipo = 13 Then Return 3350.0

        If tipo = 14 Then Return 2150.0
        If tipo = 15 Then Return 2550.0
        If tipo = 16 Then Return 3350.0

        If tipo = 17 Then Return 2550.0
        If tipo = 18 Then Return 3350.0
        If tipo = 19 Then Return 3900.0
        If tipo = 20 Then Return 4300.0

        Return 0.0
    End Function
    ''' <summary>
    ''' Yield strengths for the thinner range, in the same unit. Every tipo from 0 to 29 has an
    ''' entry and anything else returns 0. The index order must stay aligned with MA4_acc_nome_ and
    ''' MA4_acc_tipo_da_nome_.
    ''' </summary>
    Function MA4_acc_fyk_min_(Optional ByVal tipo As Integer = -1) As Double
        If tipo = -1 Then tipo = MA4_acc_tipo
        If tipo = 0 Then Return 2350.0
        If tipo = 1 Then Return 2750.0
        If tipo = 2 Then Return 3550.0
        If tipo = 3 Then Return 4400.0
        If tipo = 4 Then Return 2750.0
        If tipo = 5 Then Return 3550.0
        If tipo = 6 Then Return 4200.0
        If tipo = 7 Then Return 4600.0
        If tipo = 8 Then Return 2750.0
        If tipo = 9 Then Return 3550.0
        If tipo = 10 Then Return 4200.0
        If tipo = 11 Then Return 4600.0
        If tipo = 12 Then Return 2350.0
        If tipo = 13 Then Return 3550.0
        If tipo = 14 Then Return 2350.0
        If tipo = 15 Then Return 2750.0
        If tipo = 16 Then Return 3550.0
        If tipo = 17 Then Return 2750.0
        If tipo = 18 Then Return 3550.0
        If tipo = 19 Then Return 4200.0
        If tipo = 20 Then Return 4600.0
        If tipo = 21 Then Return 2350.0
        If tipo = 22 Then Return 2750.0
        If tipo = 23 Then Return 3550.0
        If tipo = 24 Then Return 2750.0
        If tipo = 25 Then Return 3550.0
        If tipo = 26 Then Return 2750.0
        If tipo = 27 Then Return 3550.0
        If tipo = 28 Then Return 4200.0
        If tipo = 29 Then Return 4600.0

        Return 0.0
    End Function
    ''' <summary>
    ''' Picks the yield strength by thickness. Up to and including 40 it uses the MA4_acc_fyk_min_
    ''' table; above 40 it uses MA4_acc_fyk_mag_, which has lower values for the same grade. Example
    ''' for tipo 0: thickness 40 gives 2350 and thickness 41 gives 2150. A tipo of -1 hands the
    ''' choice to MA4_acc_tipo.
    ''' </summary>
    Function MA4_acc_fyk_eff_(ByVal spessore As Double, Optional ByVal tipo As Integer = -1) As Double
        If spessore <= 40 Then Return MA4_acc_fyk_min_(tipo)
        Return MA4_acc_fyk_mag_(tipo)
    End Function

    ''' <summary>
    ''' Tensile strengths for the thicker range. Like the thicker yield table, it covers tipo 0 to
    ''' 20 only and returns 0 otherwise.
    ''' </summary>
    Function MA4_acc_ftk_mag_(Optional ByVal tipo As Integer = -1) As Double
        If tipo = -1 Then tipo = MA4_acc_tipo
        If tipo = 0 Then Return 3600.0
        If tipo = 1 Then Return 4100.0
        If tipo = 2 Then Return 4700.0
        If tipo = 3 Then Return 5500.0
        If tipo = 4 Then Return 3700.0
        If tipo = 5 Then Return 4700.0
        If tipo = 6 Then Return 5200.0
        If tipo = 7 Then Return 5400.0
        If tipo = 8 Then Return 3600.0
        If tipo = 9 Then Return 4500.0
        If tipo = 10 Then Return 5000.0
        If tipo = 11 Then Return 5300.0
        If tipo = 12 Then Return 3400.0
        If tipo = 13 Then Return 4900.0
        If tipo = 14 Then Return 3600.0
        If tipo = 15 Then Return 4100.0
        If tipo = 16 Then Return 4900.0
        If tipo = 17 Then Return 3700.0
        If tipo = 18 Then Return 4700.0
        If tipo = 19 Then Return 5200.0
        If tipo = 20 Then Return 5500.0

        Return 0.0
    End Function
    ''' <summary>
    ''' Tensile strengths for the thinner range, tipo 0 to 29, and 0 for anything else.
    ''' </summary>
    Function MA4_acc_ftk_min_(Optional ByVal tipo As Integer = -1) As Double
        If tipo = -1 Then tipo = MA4_acc_tipo
        If tipo = 0 Then Return 3600.0
        If tipo = 1 Then Return 4300.0
        If tipo = 2 Then Return 5100.0
        If tipo = 3 Then Return 5500.0
        If tipo = 4 Then Return 3900.0
        If tipo = 5 Then Return 4900.0
        If tipo = 6 Then Return 5200.0
        If tipo = 7 Then Return 5400.0
        If tipo = 8 Then Return 3700.0
        If tipo = 9 Then Return 4700.0
        If tipo = 10 Then Return 5200.0
        If tipo = 11 Then Return 5400.0
        If tipo = 12 Then Return 3600.0
        If tipo = 13 Then Return 5100.0
        If tipo = 14 Then Return 3600.0
        If tipo = 15 Then Return 4300.0
        If tipo = 16 Then Return 5100.0
        If tipo = 17 Then Return 3900.0
        If tipo = 18 Then Return 4900.0
        If tipo = 19 Then Return 5400.0
        If tipo = 20 Then Return 5600.0
        If tipo = 21 Then Return 3600.0
        If tipo = 22 Then Return 4300.0
        If tipo = 23 Then Return 5100.0
        If tipo = 24 Then Return 3700.0
        If tipo = 25 Then Return 4700.0
        If tipo = 26 Then Return 3600.0
        If tipo = 27 Then Return 4700.0
        If tipo = 28 Then Return 5000.0
        If tipo = 29 Then Return 5300.0

        Return 0.0
    End Function
    ''' <summary>
    ''' Same thickness rule for tensile strength: up to 40 it uses MA4_acc_ftk_min_, above 40
    ''' MA4_acc_ftk_mag_. Example for tipo 1: 4300 at thickness 40, 4100 at thickness 50.
    ''' </summary>
    Function MA4_acc_ftk_eff_(ByVal spessore As Double, Optional ByVal tipo As Integer = -1) As Double
        If spessore <= 40 Then Return MA4_acc_ftk_min_(tipo)
        Return MA4_acc_ftk_mag_(tipo)
    End Function

    'Funzioni conversione in MPa dalla quella attuale
    Function RD1_10_Udm_daInternaAscelta_(ByVal numero As Double) As Double
        'Passa dall'unità di misura selezionata alla variabile int. UDMpressioni e a MPa per i calcoli
        '***************************************
        '* Selezione unità di misura valida    *
        '* con codice, funzioni e out U.D.M.   * 
        '* -> DA_daNcm2_A_MPa_(numero)   (Mpa)  *
        '* -> DA_daNcm2_A_kgfcm2_(numero)(kgf8cm2 *
        '* -> DA_daNcm2_A_kPa_(numero)   (kPa)  *
        '* -> DA_daNcm2_A_daNmm2_     (daN8mm2) *
        '***************************************
        If RD1_34_UDMtensioni = "N8mm2" Or RD1_34_UDMtensioni = "MPa" Then
            ' Values arrive in daN/cm2, the internal unit, and are converted to the unit in
            ' RD1_34_UDMtensioni, where "8" stands for "/". Example for 2350: 235 in MPa or N/mm2,
            ' 23.5 daN/mm2, about 2396.3 kgf/cm2 and 235000 kPa.
            Return DA_daNcm2_A_MPa_(numero)
        ElseIf RD1_34_UDMtensioni = "daN8mm2" Then
            Return DA_daNcm2_A_daNmm2_(numero)
        ElseIf RD1_34_UDMtensioni = "kgf8cm2" Then
            Return DA_daNcm2_A_kgfcm2_(numero)
        ElseIf RD1_34_UDMtensioni = "kPa" Then
            Return DA_daNcm2_A_kPa_(numero)
        Else
            ' An empty or unrecognised unit code returns the number unchanged.
            Return numero 'daN/cm2
        End If
    End Function

    Function DA_daNcm2_A_MPa_(ByVal numero As Double) As Double
        Return numero / 10 'daN/cm2 ----> MPa
    End Function
    Function DA_daNcm2_A_kPa_(ByVal numero As Double) As Double
        Return numero * 100 'daN/cm2 ----> kPa
    End Function
    ''' <summary>
    ''' 1 kgf/cm2 = 0.0980665 MPa, so 100 kgf/cm2 gives 9.80665 MPa.
    ''' </summary>
    Function DA_kgfcm2_A_MPa_(ByVal numero As Double) As Double
        Return numero * (9.80665 / 100) 'kfg/cm2 ----> MPa
    End Function
    ''' <summary>
    ''' The factor is 1 / 0.980665, so 100 daN/cm2 gives about 101.97 kgf/cm2.
    ''' </summary>
    Function DA_daNcm2_A_kgfcm2_(ByVal numero As Double) As Double
        ' Nota: per passare (kgf--N)->9.806 (N--kgf)->0.1019716213
        Return numero * (1.019716213) 'daN/cm2 ----> kgf/cm2
    End Function
    Function DA_daNcm2_A_daNmm2_(ByVal numero As Double) As Double
        Return numero / 100 'daN/cm2 ----> daN/mm2
    End Function

    Function RD1_10_formattaStringaUDM_() As String
        Dim riga As String = ""
        'Sostituisce i caratteri non accettabili con altri leggibili
        riga = Replace(RD1_34_UDMtensioni, "8", "/")
        riga = Replace(riga, "2", "{|txt=2|apice=1|}")
        Return "[" & riga & "]"
    End Function
#End Region


End Module
