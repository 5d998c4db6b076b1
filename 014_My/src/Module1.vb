' Keeps the shared state of the column model as module-level variables and provides the helpers
' that act on it. Bars are stored in parallel arrays indexed 0..pi2_nroast-1, and each bar points
' through pi2_punsez into the section table pi3. Analysis results are stored per solution index
' 0..po1_nrosol-1, with po1_puncas and po1_punast giving the load case and bar of each solution.
' resetDatabase sets up the default model by calling resetCarpenterie, which fills two sections
' and then calls inserisciPilastroIniziale, and then clears the reinforcement. The stirrup-pitch
' functions read code parameters through pr1.VuteD and lower the pitch step by step until
' nr2_duttilitaverifica_ accepts it.
Option Explicit On

Imports p_gest.gest
Imports p_gest.gest.Gestionale

Partial Module Module1

#Region "DICHIARAZIONE DIMENSIONI"
    ''' <summary>
    ''' Arrays declared as (DIM001) have indices 0..DIM001, one more than this value. aggiungiAsta
    ''' refuses to add a bar once pi2_nroast reaches DIM001.
    ''' </summary>
    Public Const DIM001 = 50 'numero massimo di aste in pilastro
    Public Const DIM002 = DIM003 * 5 'non + usato
    Public Const DIM003 = 20 'non + usato
    Public Const DIM004 = 50 'numero massimo di punti di discretizzazione in asta
    Public Const DIM006 = 50 'numero massimo di sezioni in pilastro
    Public Const DIM007 = 50 'non + usato
    ''' <summary>
    ''' Bounds every per-solution table (po1_, vr1_, sn1_, sn2_, sn3_ second index), so po1_nrosol
    ''' can hold at most DIM008+1 solutions.
    ''' </summary>
    Public Const DIM008 = 1000 ' numero massimo di sezioni locali (a palla)
    Public Const DIM009 = 150   'numero massimo di sollecitazioni fittizie + iperstatiche
    Public Const DIM010 = 500   'non + usato
    Public Const DIM011 = 20    'non + usato
    Public Const DIM012 = DIM003 * 5 'non + usato
    Public Const DIM013 = 50    'non + usato
    Public Const DIM014 = 2500  'non + usato
    Public Const DIM015 = 7500  'non + usato
    Public Const DIM016 = 100 'non + usato
    Public Const DIM017 = 500   'non +usato
    Public Const DIM018 = 50    'non usato
    Public Const DIM020 = 20    'non + usato
    Public Const DIM021 = 100   'non + usato
    Public Const DIM022 = 500   'non + usato
    Public Const DIM024 = 2

#End Region

#Region "DICHIARAZIONE VARIABILI"

    ''' <summary>
    ''' setta_calcoloAssente(Double) treats differences up to this size as no change, and
    ''' sn1_punsol_ treats a limit slenderness below it as absent.
    ''' </summary>
    Public Const NULLO_generico = 0.0000001
    Public Const NULLO_geometria = 0.0000001

    Public Const RELEASE_QUESTO_FILE = 1.00

    '-----------variabili di interfaccia-----------------
    Public parprote As Integer
    Public pardebug As Integer
    Public DatiCnd As String '------variabile aggiunta il 8/08/11

    Public plv1_angnordgeografico As Double = 0
    Public plv1_zonasismica As Integer = 1
    Public plv1_duttilita As Integer = 2
    Public nr1_zonasismica As Integer = 1
    Public nr1_duttilita As Integer = 2
    Public nr1_metInstabilita As Integer = 1
    Public nr1_muCima As Integer = 0

    '-----------PROTEZIONE DELLE VARIABILI-----------------
    Public gn1_nompil As String
    Public gn1_calcAssente As Integer
    ''' <summary>
    ''' Only entries 0..pi2_nroast-1 of the bar arrays are meaningful, and pi2_punsez(i) is an index
    ''' into pi3.
    ''' </summary>
    Public pi2_nroast As Integer, pi2_lunast(DIM001) As Double  'asta 0,1,2...
    Public pi2_lp_man(DIM001) As Integer 'utilizzato solo in immissione...
    Public pi2_lp_ger(DIM001) As Double
    Public pi2_luncri(DIM001, 1) As Double
    Public pi2_punsez(DIM001) As Integer
    Public pi2_punins(DIM001) As Integer
    ''' <summary>
    ''' pi2_punStT(bar, field) holds a stirrup-type index, or -1 for none. resetStaffe writes -1,
    ''' and nr2_duttilitaverifica_ treats any negative value as no stirrups.
    ''' </summary>
    Public pi2_nroStT As Integer, pi2_punStT(DIM001, 2) As Integer, pi2_diaStC(DIM001, 2) As Double, pi2_pasStC(DIM001, 2) As Double
    Public fT1(20) As pilStaffeTipo
    'A partire dalla versione 9 le variabili riferite all'armatura non sono quasi piú utilizzate,
    'in quanto é stata inserita la classe ferriInSezione e la classe ferri3D:
    Public fse(DIM001) As ferriInSezione
    Public f3d As New ferri3D
    'Le variabili sottostanti sono usate solo per riallineare i vecchi files...
    Public pi2_DZanc(DIM001) As Integer, pi2_DYanc(DIM001) As Integer, pi2_psetra(DIM001) As Integer, pi2_dxtra(DIM001) As Double
    Public p3d As New pilastro3D
    ''' <summary>
    ''' resetDatabase and resetCarpenterie set this to 2 and fill pi3(0) and pi3(1).
    ''' </summary>
    Public pi3_nrosez As Integer = 0
    Friend pi3(DIM006) As daltedor.sezioni_database
    Public pr1 As New p_genPar.parametri_database
    Public pfd1 As New p_calsez.pfd_classePrincipale.PfdEc2(300, 100, 10, 4, 10)
    Public mt1 As New p_calsez.materialiCA08_funzioniedati.materiali08_dati

    '-----------PROTEZIONE DELLE VARIABILI dei diagrammi di sollecitazione-----------------
    Public pcs_nrocas As Integer, pcs_nom3d(DIM001) As Integer, pcs_nroses(DIM001) As Integer, pcs_descr(DIM001) As String, pcs_infagg(DIM001) As String
    Public pcs_tipver(DIM001) As String
    '0 = SLU, 1 = SLU sismici, 2 = FESS. FREQ., 3 = FESS. Q.P., 4= tens. cls. ( QP + E)
    Public pcs_slusis(DIM001) As Integer
    '0: caso rare o qp + e, 1 caso slu o slu sismici (&instabilita)

    Public po1_puncas(DIM008) As Integer
    Public po1_punses(DIM008) As Integer
    Public po1_punast(DIM008) As Integer
    Public po1_sponod3d_X_valore(DIM001, 1) As Double, po1_sponod3d_X_puncas(DIM001, 1) As Integer, po1_sponod3d_X_punses(DIM001, 1) As Integer
    Public po1_sponod3d_Y_valore(DIM001, 1) As Double, po1_sponod3d_Y_puncas(DIM001, 1) As Integer, po1_sponod3d_Y_punses(DIM001, 1) As Integer
    Public po1_Fx(DIM008, 2) As Double, po1_Fy(DIM008, 2) As Double, po1_Fz(DIM008, 2) As Double, po1_Rx(DIM008, 2) As Double, po1_Ry(DIM008, 2) As Double, po1_Rz(DIM008, 2) As Double
    Public pi2_eccimp_sez(1, DIM001) As Double 'eccentricita' iniziale di imperfezione vera nella direz radiale alla sezione - 1=Y, 2=Z
    Public pi2_eccimp_ret(1, DIM001) As Double 'eccentricita' iniziale di imperfezione vera nella direz radiale alla retta intermedia.
    Public po1_errore_ec2(DIM008, 2) As Integer
    ' 0: tipo di verifica, 0 come calcolato dall'ec2, 1 verificata in base alla formulazione del DIA prepli, 2 in base al passo delle staffe
    ' 2: 1 pressoflessione destra, 0 o 2: pressoflessione sinistra
    Public po1_defo(DIM008, 2, 3) As Double '0 = epsc z alta, 1 = esp c z bassa, 2 = eps sdo z alta, 3 = eps sdo z bassa
    Public po1_veri_defocls(DIM008, 2) As Boolean 'verifica accorciamento deformazione cls
    Public po1_veri_defoacc(DIM008, 2) As Boolean 'verifica allungamento deformazione acciaio
    ' 2: 0 = pressoflessione destra e sinistra, 1 destra, 2 sinistra
    Public po1_fes_St_max(DIM008, 2) As Double, po1_fes_St_amm(DIM001, 2) As Double
    ''' <summary>
    ''' The last index selects 0 for a column in tension and 1 for a column in compression.
    ''' </summary>
    Public po1_RultY(1, DIM008, 2) As Double 'eq + stessa col f.d. tranne 2 deformaz negli 0 1 = qx [m/m]. terza componente 0, 1: 0 = pilastro in tens, 1 pilastro in comp.
    Public po1_RultZ(1, DIM008, 2) As Double 'eq + stessa col f.d. tranne 2 deformaz negli 0   0 = fy [m/m]. terza componente 0, 1: 0 = pilastro in tens, 1 pilastro in comp.
    Public rl1_msgatt(100) As Boolean, rl1_verificato As Integer
    Public ra1_presente(DIM001) As Double, ra1_minimo(DIM001) As Double, ra1_massimo(DIM001) As Double
    Public vr1_rd(1, DIM008, 2) As Double, vr1_sd(1, DIM008, 2) As Double, vr1_cd(1, DIM008, 2) As Double, vr1_ctg(1, DIM008, 2) As Double
    Public vg1_ger(1, 1, DIM008) As Double

    '-----------PROTEZIONE DELLE VARIABILI tempmporanee relative alle schede di inst-----------------
    Public insh1_nrosch As Integer, insh1_beta(10, 1) As Double, insh1_come(10, 1) As Integer, insh1_lunast(10, 1) As Double

    '-----------PROTEZIONE DELLE VARIABILI temporanee relative alla tra10-----------------
    ''' <summary>
    ''' Axis is the first index (0 = Y, 1 = Z). sn0_lambda, sn3_d, sn3_1sur0, sn3_beta and sn3_Kfi
    ''' are indexed by bar. sn3_Kr, sn3_1suerre, sn3_e2, sn3_M2 and the sn2_ and sn1_ tables are
    ''' indexed by solution.
    ''' </summary>
    Public sn0_lambda(1, DIM001) As Double
    Public sn0_nu(DIM008) As Double
    Public sn3_d(1, DIM001) As Double, sn3_1sur0(1, DIM001) As Double, sn3_1suerre(1, DIM008) As Double, sn3_e2(1, DIM008) As Double, sn3_M2(1, DIM008) As Double
    Public sn3_beta(1, DIM001) As Double, sn3_Kfi(1, DIM001) As Double, sn3_Kr(1, DIM008) As Double
    ''' <summary>
    ''' The first index of sn2_NB is the axis. sn2_NBmax_ and sn2_NBmin_ scan both axes.
    ''' </summary>
    Public sn2_In(1, DIM008) As Double, sn2_NB(1, DIM008) As Double, sn2_moltMom(1, DIM008) As Double
    ''' <summary>
    ''' A zero sn1_lamlim means no limit was computed. sn1_punsol_ rejects its result when the
    ''' selected value is below NULLO_generico.
    ''' </summary>
    Public sn1_lamlim(1, DIM008) As Double, sn1_CI(1, DIM008) As Double
    Public sn1_BB(DIM001) As Double

#End Region

#Region "DICHIARAZIONE DELLE VARIABILI temporanee per le grafiche"
    Friend mdp As grbC_modello
    Friend dgr(1) As dbGrafico_cond

#End Region

#Region "DICHIARAZIONE DELLE VARIABILI per la teoria non lineare"
    Public it1_attivo(DIM001) As Integer
    Public it1_Nr(DIM001, DIM001, 1) As Double, it1_Mz(DIM001, DIM001, 1, DIM023) As Double, it1_My(DIM001, DIM001, 1, DIM023) As Double
    Public it1_nropun(DIM001, DIM001, 1) As Integer

#End Region

#Region "DICHIARAZIONE DELLE VARIABILI per le sezioni locali"
    Public it1_numdia(DIM001, DIM001) As Integer
    Public it1_zmin(DIM001), it1_zmax(DIM001), it1_zori(DIM001), it1_xmin(DIM001), it1_xmax(DIM001), it1_xori(DIM001), it1_scal(DIM001) As Double
#End Region

#Region "DICHIARAZIONE DELLE VARIABILI temporanee per la verifica di instabilita"
    Public zmincar, zmaxcar, xmincar, xmaxcar, zminlon, zmaxlon, zminsol, zmaxsol, zminDI, zmaxDI, zmintab, zmaxtab As Double

#End Region

    '----------dichiarazione delle variabili libere per piles-------------------
    Public pilda3d_come As Integer = -1
    ''' <summary>
    ''' The pilda3d_id and pilda3d_info arrays have 501 slots, indices 0..500.
    ''' </summary>
    Public pilda3d_id(500) As String, pilda3d_info(500) As String, pilda3d_nropil As Integer, mat_accettato As Integer
    Public pi2_laZpli As Double, pi2_laYpli As Double, pi2_spepli As Double, pi2_dxpli As Double, pi2_dypli As Double, pi2_dzpli As Double, pi2_prepli As Integer, pi2_punanc As Integer
    Public mat_nomefileL As String, mat_nomefileC As String, mat_nomefilMB As String


    '----------vettori di appoggio per la selezione----------------------------
    Public nsel As Integer, n1sel(200) As Integer, n2sel(200) As Integer

    Friend fz0_accettato As Integer
    Friend fz0_ds1 As New daltedor.sezioni_database(10, 100)

    '----------vettori di appoggio per le staffe torsionali--------------------
    Public pi2_punszT(DIM006, 2) As Integer 'utilizzato in immissione

    '----------zotici Z--------------------------------------------------------
    Public zt1_nro As Integer = 2
    Public zt1_pas(150) As Integer, zt1_pca(150) As Integer

    '----------settaggio variabili finestra principale-------------------------
    Public disattivaclick As Integer = 1
    Public modalitadisegno As Integer = 0 '0 = vista longitudinale, 1 = prospetto, 2 = pianta, 3 = sezioni
    Public infoperformModale0 As Integer = 0
    Public infoperformModale1 As Integer = 0
    Public coloresfondo As Integer = 0

    '----------variabili generiche di relaz in pl4---------------
    Public gn1_cad2dconnesso As Integer
    Public gn1_relaz_tmp As String
    ''' <summary>
    ''' Declared with Dim, so these two are private to the module, unlike the Public fields around
    ''' them.
    ''' </summary>
    Dim rl4_messag(100) As String, rl4_nromsg As Integer

    ''' <summary>
    ''' The result joins the description unchanged with the padded ID. Math.Max keeps the StrDup
    ''' count from going negative when the ID already has three or more digits.
    ''' </summary>
    Public Function nomePilDaID_(ByVal idpil As Integer, ByVal descrPil As String) As String
        '------------attenzione: la formula del nome da ID é ripetuta nella routine estendi() di esporta.vb
        Dim stri As String
        stri = CStr(idpil)
        ' Pads the ID to three digits, e.g. 7 gives "ID007" and "PI_<descr>_ID007.pls". IDs of
        ' four or more digits are not padded, e.g. 1000 gives "ID1000".
        stri = "ID" + StrDup(Math.Max(3 - Len(stri), 0), "0") + stri 'formato ad 3 cifre
        nomePilDaID_ = "PI_" + descrPil + "_" + stri + ".pls"
    End Function

    Public Function nomefileGrb_(Optional ByVal nompil As String = "", Optional ByVal conpathname As Integer = 1) As String
        ' An empty argument falls back to the current model name gn1_nompil.
        If nompil = "" Then
            nompil = gn1_nompil
        End If
        nompil = VarBan.VarieBanali.nomebase_(nompil, 0) + ".grb"
        ' Only the value 1 adds the working directory and a backslash. Any other value returns
        ' just the base name with ".grb".
        If conpathname = 1 Then
            nomefileGrb_ = Gestionale.ge2_dir.dirlav + "\" + nompil
        Else
            nomefileGrb_ = nompil
        End If
    End Function

    Public Function nomeRelaz_() As String
        ' Uses the same base name as nomefileGrb_ but with the ".txt" extension, always inside the
        ' working directory.
        nomeRelaz_ = Gestionale.ge2_dir.dirlav + "\" + VarBan.VarieBanali.nomebase_(gn1_nompil, 0) + ".txt"
    End Function

    Public Function nomeFileInst_() As String
        ' The file name is fixed. resetDatabase deletes this file when a new model is started.
        nomeFileInst_ = Gestionale.ge2_dir.dirlav + "\PI_instabilita.log"
    End Function

    ''' <summary>
    ''' Opens a slot after bar punast by shifting the data of every later bar up one place. The new
    ''' slot starts as a copy of bar punast, and the bar count grows by one. On failure ritorno is
    ''' set to 0, otherwise to 1.
    ''' </summary>
    Public Sub aggiungiAsta(ByVal punast As Integer, Optional ByRef ritorno As Integer = 1)
        Dim i As Integer, j As Integer
        ritorno = 1
        ' Refuses the insert once the bar count reaches the array bound, so the shift at index
        ' pi2_nroast never writes past DIM001.
        If pi2_nroast >= DIM001 Then
            ritorno = 0
            MsgBox("E' stato raggiunto il numero massimo di aste!", MsgBoxStyle.Exclamation, "ERRORE")
            Exit Sub
        End If
        ' An append at the end is turned into a copy of the last bar. With 2 bars and punast 2,
        ' punast becomes 1 and the loop runs once to copy bar 1 into slot 2.
        If punast = pi2_nroast Then
            punast = punast - 1
        End If
        ' The loop runs from the top down so that no entry is overwritten before it has been
        ' copied. With 2 bars and punast 0, slot 2 gets bar 1 and then slot 1 gets bar 0.
        For i = pi2_nroast To punast + 1 Step -1
            pi2_lunast(i) = pi2_lunast(i - 1)
            pi2_lp_ger(i) = pi2_lp_ger(i - 1)
            pi2_punsez(i) = pi2_punsez(i - 1)
            pi2_punins(i) = pi2_punins(i - 1)
            For j = 0 To 1
                pi2_luncri(i, j) = pi2_luncri(i - 1, j)
            Next
            ' pi2_psetra and pi2_dxtra have one entry more than there are bars
            ' (inserisciPilastroIniziale fills indices 0..2 for two bars), so they shift one index
            ' higher.
            pi2_psetra(i + 1) = pi2_psetra(i)
            pi2_dxtra(i + 1) = pi2_dxtra(i)
        Next
        pi2_nroast = pi2_nroast + 1
    End Sub

    ''' <summary>
    ''' Builds the default two-bar model with lengths 350 and 300. Both bars point to section 0, all
    ''' offsets are zero, and pi2_spepli comes from parameter 116.
    ''' </summary>
    Public Sub inserisciPilastroIniziale()
        pi2_punanc = 0
        pi2_prepli = 1
        pi2_laZpli = 150
        pi2_laYpli = 130
        pi2_spepli = pr1.VuteD(116)
        pi2_dxpli = 0
        pi2_dypli = 0
        pi2_dzpli = 0
        pi2_nroast = 2
        pi2_lunast(0) = 350
        pi2_lp_ger(0) = 350
        pi2_luncri(0, 0) = 50
        pi2_luncri(0, 1) = 50
        pi2_punsez(0) = 0
        pi2_punins(0) = 0
        pi2_psetra(0) = 1
        pi2_dxtra(0) = 0
        pi2_lunast(1) = 300
        pi2_lp_ger(1) = 350
        pi2_luncri(1, 0) = 50
        pi2_luncri(1, 1) = 50
        pi2_punsez(1) = 0
        pi2_punins(1) = 0
        pi2_psetra(1) = 1
        pi2_dxtra(1) = 0
        pi2_psetra(2) = 1
        pi2_dxtra(2) = 0
    End Sub

    Public Sub setta_solpre()
        ' The label reads "PRESENTI" in green when at least one solution exists, and "ASSENTI" in
        ' red otherwise.
        If po1_nrosol > 0 Then
            My.Forms.Principale.solpre_c.ForeColor = Color.Green
            My.Forms.Principale.solpre_c.Text = "PRESENTI"
        Else
            My.Forms.Principale.solpre_c.ForeColor = Color.Red
            My.Forms.Principale.solpre_c.Text = "ASSENTI"
        End If
    End Sub

    ''' <summary>
    ''' Marks the calculation as out of date only when the values really differ. For example, 3.0
    ''' against 3.00000005 leaves the state unchanged.
    ''' </summary>
    Public Sub setta_calcoloAssente(ByVal vecchio As Double, ByVal nuovo As Double)
        If Math.Abs(vecchio - nuovo) > NULLO_generico Then
            setta_calcoloAssente(1)
        End If
    End Sub

    ''' <summary>
    ''' Integers are compared exactly, so any change marks the calculation as out of date.
    ''' </summary>
    Public Sub setta_calcoloAssente(ByVal vecchio As Integer, ByVal nuovo As Integer)
        If vecchio <> nuovo Then
            setta_calcoloAssente(1)
        End If
    End Sub

    ''' <summary>
    ''' Stores the flag and shows it on the main form. The value 1 shows "DA FARSI" in red, and any
    ''' other value shows "EFFETTUATO" in green.
    ''' </summary>
    Public Sub setta_calcoloAssente(ByVal calcAssente As Integer)
        gn1_calcAssente = calcAssente
        If gn1_calcAssente = 1 Then
            My.Forms.Principale.calcolo_c.ForeColor = Color.Red
            My.Forms.Principale.calcolo_c.Text = "DA FARSI"
        Else
            My.Forms.Principale.calcolo_c.ForeColor = Color.Green
            My.Forms.Principale.calcolo_c.Text = "EFFETTUATO"
        End If
    End Sub

    Public Sub resetDatabase()
        gn1_nompil = "Pi_nuovo.pls"
        ' Dir returns an empty string when the file does not exist, so Kill only runs on a file
        ' that is present.
        If Dir(nomeFileInst_(), FileAttribute.Normal) <> "" Then
            Kill(nomeFileInst_())
        End If
        ' The solution count is cleared before setta_solpre runs, so the label shows "ASSENTI".
        po1_nrosol = 0
        setta_solpre()
        setta_calcoloAssente(1)
        p3d.despil = "PILASTRO"
        nr1_zonasismica = 1
        nr1_duttilita = 2
        nr1_muCima = 0
        nr1_metInstabilita = pr1.VuteI(90)
        ' The count is cleared before insh2_aggiungi_nuova_scheda_ is called, which starts the
        ' schede list from its first entry. Both directions use parameter 57, the value 1 and the
        ' value 300.
        insh1_nrosch = 0
        insh2_aggiungi_nuova_scheda_(pr1.VuteD(57), 1, 300, pr1.VuteD(57), 1, 300)
        p3d.pilpri = 1
        p3d.qsism = 1
        p3d.muphi = 1
        p3d.ID_ele = -1
        ' The bar and node name tables of p3d are cleared before the geometry and reinforcement
        ' are rebuilt.
        matrBan.MatrBanali.azzera(p3d.nomata, 0, 0, -1)
        matrBan.MatrBanali.azzera(p3d.nomndo, 0, 0)
        pi3_nrosez = 2
        ' Must run before resetArmarure: it sets up the sections and bars, while resetArmarure
        ' clears the stirrups and bars of every slot.
        resetCarpenterie()
        resetArmarure(-1)
    End Sub

    ''' <summary>
    ''' Fills pi3(0) with a 30x30 rectangle and pi3(1) with a 60x24 rectangle. It stops at the first
    ''' failed insertion, and in that case the default bars are not written.
    ''' </summary>
    Public Sub resetCarpenterie()
        Dim ritorno As Integer
        pi3_nrosez = 2
        daltedor.sezioni_varie.se3_inserisciSezioneStandard(pi3(0), "RETTANGOLARE", ritorno, 30, 30, 0, 0, "non_definito")
        If ritorno = 0 Then
            Exit Sub
        End If
        daltedor.sezioni_varie.se3_inserisciSezioneStandard(pi3(1), "RETTANGOLARE", ritorno, 60, 24, 0, 0, "non_definito")
        If ritorno = 0 Then
            Exit Sub
        End If
        inserisciPilastroIniziale()
    End Sub

    Public Sub resetArmarure(Optional ByVal punast As Integer = -1)
        ' Stirrups are cleared before longitudinal bars. The value -1 means every bar, and any
        ' other value means only that bar.
        resetStaffe(punast)
        resetFerri(punast)
    End Sub

    Public Sub resetFerri(Optional ByVal punast As Integer = -1)
        Dim i As Integer
        If punast = -1 Then
            ' With -1 the loop clears all DIM001+1 slots, not just the bars in use. f3d.nroCaT is
            ' cleared in both branches.
            For i = 0 To DIM001
                fse(i).nroFer = 0
            Next
        Else
            fse(punast).nroFer = 0
        End If
        f3d.nroCaT = 0
    End Sub

    Public Sub resetStaffe(Optional ByVal punast As Integer = -1)
        Dim i As Integer, j As Integer
        ' With -1, every slot gets no stirrup type, zero diameter and zero pitch, and the
        ' stirrup-type count is set to 0.
        If punast = -1 Then
            For i = 0 To DIM001
                For j = 0 To 2
                    pi2_punStT(i, j) = -1
                    pi2_diaStC(i, j) = 0
                    pi2_pasStC(i, j) = 0
                Next
            Next
            pi2_nroStT = 0
        Else
            ' For a single bar only its three pointers are set to -1, after which
            ' staffe.stf_eliminStTorfane is called.
            For i = 0 To 2
                pi2_punStT(punast, i) = -1
            Next
            staffe.stf_eliminStTorfane()
        End If
    End Sub

    Public Function sn0_nrosol_() As Integer
        Dim i As Integer
        Dim nro As Integer = 0
        ' Counts the solutions whose load case makes pc2_casoInstabilita_ return 1, the same
        ' filter the functions below use.
        For i = 0 To po1_nrosol - 1
            If pc2_casoInstabilita_(po1_puncas(i)) = 1 Then
                nro = nro + 1
            End If
        Next
        sn0_nrosol_ = nro
    End Function

    ''' <summary>
    ''' Returns the largest sn2_NB over both axes, taken among the instability solutions of the
    ''' given bar, or 0 when the bar has none. On a tie the first value found is kept.
    ''' </summary>
    Public Function sn2_NBmax_(ByVal punast As Integer) As Double
        Dim i As Integer, j As Integer, jmax As Integer
        Dim imax As Integer = -1
        For i = 0 To po1_nrosol - 1
            If po1_punast(i) = punast AndAlso pc2_casoInstabilita_(po1_puncas(i)) = 1 Then
                For j = 0 To 1
                    ' OrElse skips the comparison while imax is still -1, so jmax is never read
                    ' before it has been set.
                    If imax = -1 OrElse sn2_NB(jmax, imax) < sn2_NB(j, i) Then
                        imax = i
                        jmax = j
                    End If
                Next
            End If
        Next
        If imax = -1 Then
            Return 0
        End If
        Return sn2_NB(jmax, imax)
    End Function

    ''' <summary>
    ''' Mirror of sn2_NBmax_. It returns the smallest sn2_NB over both axes, or 0 when no
    ''' instability solution belongs to the bar.
    ''' </summary>
    Public Function sn2_NBmin_(ByVal punast As Integer) As Double
        Dim i As Integer, j As Integer, jmin As Integer
        Dim imin As Integer = -1
        For i = 0 To po1_nrosol - 1
            If po1_punast(i) = punast AndAlso pc2_casoInstabilita_(po1_puncas(i)) = 1 Then
                For j = 0 To 1
                    If imin = -1 OrElse sn2_NB(jmin, imin) > sn2_NB(j, i) Then
                        imin = i
                        jmin = j
                    End If
                Next
            End If
        Next
        If imin = -1 Then
            Return 0
        End If
        Return sn2_NB(jmin, imin)
    End Function

    ''' <summary>
    ''' Finds the instability solution of the bar with the smallest sn1_lamlim on axis punass.
    ''' Setting puncas limits the search to one load case, and -1 is returned when nothing
    ''' qualifies.
    ''' </summary>
    Public Function sn1_punsol_(ByVal punass As Integer, ByVal punast As Integer, Optional ByVal puncas As Integer = -1) As Integer
        Dim i As Integer
        Dim punsol As Integer = -1
        For i = 0 To po1_nrosol - 1
            If pc2_casoInstabilita_(po1_puncas(i)) = 1 Then
                If puncas = -1 OrElse puncas = po1_puncas(i) Then
                    If po1_punast(i) = punast Then
                        If punsol = -1 OrElse sn1_lamlim(punass, punsol) > sn1_lamlim(punass, i) Then
                            punsol = i
                        End If
                    End If
                End If
            End If
        Next
        ' The check applies only to the minimum that was selected. With values 0 and 5, the 0 is
        ' selected and then rejected, so the result is -1 even though 5 exists.
        If punsol <> -1 AndAlso sn1_lamlim(punass, punsol) < NULLO_generico Then
            punsol = -1
        End If
        Return punsol
    End Function

    ''' <summary>
    ''' Zeroes the per-bar values for the bars in use and the per-solution values for the existing
    ''' solutions. Entries beyond pi2_nroast and po1_nrosol keep their old values.
    ''' </summary>
    Public Sub sn1_annulla_()
        Dim i As Integer, j As Integer
        For i = 0 To pi2_nroast - 1
            sn1_BB(i) = 0
            For j = 0 To 1
                sn0_lambda(j, i) = 0
            Next
        Next
        For i = 0 To po1_nrosol - 1
            For j = 0 To 1
                sn1_lamlim(j, i) = 0
                sn1_CI(j, i) = 0
            Next
            sn0_nu(i) = 0
        Next
    End Sub

    ''' <summary>
    ''' Returns the stirrup pitch for a bar and field. When zonasismica is left at -1,
    ''' nr1_zonasismica is used instead.
    ''' </summary>
    Public Function nr2_passoStaffe_(ByVal punast As Integer, ByVal puncam As Integer, Optional ByVal zonasismica As Integer = -1) As Double
        Dim dimMin As Double
        Dim pcstf As Integer = Carpenteria.cr2_pcstf_(punast, puncam)
        If zonasismica = -1 Then
            zonasismica = nr1_zonasismica
        End If
        Dim passo As Double
        ' In a non-seismic zone, or for field 1, the pitch is the smallest bar diameter times
        ' parameter 75, capped by parameter 76, and no ductility check is made.
        If zonasismica = 0 Or puncam = 1 Then
            passo = moduleFerri.fer_diamin_(punast) * pr1.VuteD(75)
            passo = Math.Min(passo, pr1.VuteD(76))
            Return passo
        End If
        ' Uses the smaller of the two section dimensions.
        dimMin = Math.Min(pi3(pi2_punsez(punast)).ying_(), pi3(pi2_punsez(punast)).zing_())
        Dim passoLim As Double
        If puncam <> 1 Then
            Dim passoDiam As Double
            ' nr1_duttilita 1 uses parameters 66, 72 and 68, and any other value uses 67, 73 and
            ' 69. The pitch is the smallest of section-based, fixed and diameter-based limits.
            If nr1_duttilita = 1 Then
                passo = dimMin * pr1.VuteD(66)
                passoLim = pr1.VuteD(72)
                passoDiam = moduleFerri.fer_diamin_(punast) * pr1.VuteD(68)
            Else
                passo = dimMin * pr1.VuteD(67)
                passoLim = pr1.VuteD(73)
                passoDiam = moduleFerri.fer_diamin_(punast) * pr1.VuteD(69)
            End If
            passo = VarBan.VarieBanali.minimo_(passo, passoLim, passoDiam)
        End If
        ' The pitch is then lowered one unit at a time to the first value that passes the
        ' ductility check. For example, 12.4 tries 12, 11, ... down to 1.
        passoLim = nr2_duttilitapassostaffe_(punast, puncam, passo, 1)
        passo = Math.Min(passo, passoLim)
        Return passo
    End Function

    ''' <summary>
    ''' Returns the first whole pitch, from passopartenza down to passominimo, that passes
    ''' nr2_duttilitaverifica_. When none passes it returns the last value tried.
    ''' </summary>
    Public Function nr2_duttilitapassostaffe_(ByVal punast As Integer, ByVal puncam As Integer, ByVal passopartenza As Double, ByVal passominimo As Double) As Double
        Dim i As Integer
        Dim passo As Double
        ' CInt rounds to the nearest integer. A start of 12.6 therefore begins at 13, and the
        ' caller's Math.Min still keeps 12.6 if 13 passes.
        Dim passoIniz As Integer = CInt(passopartenza + 0.00001)
        Dim passoFine As Integer = CInt(passominimo + 0.00001)
        ' When the start rounds below the end, for example 0.4 against 1, the loop does not run
        ' and passo stays at 0.
        For i = passoIniz To passoFine Step -1
            passo = i
            If nr2_duttilitaverifica_(punast, puncam, passo, "") = 1 Then
                Exit For
            End If
        Next
        Return passo
    End Function

    ''' <summary>
    ''' Returns 1 when the confinement check passes and 0 when it fails, and writes a text report
    ''' into relaz. Missing stirrups and section types other than rectangular or circular count as
    ''' passing.
    ''' </summary>
    Public Function nr2_duttilitaverifica_(ByVal punast As Integer, ByVal puncam As Integer, ByVal passtf As Double, Optional ByRef relaz As String = "") As Integer
        Dim alfa, alfaN, alfaS, b0, bc, beta, biY, biZ, duttNodoY, duttNodoZ, duttRichY, duttRichZ, h0, hc As Double
        Dim nbrY, nbrZ As Integer
        Dim nud, omegaY, omegaZ As Double
        Dim punStT As Integer = pi2_punStT(punast, Carpenteria.cr2_pcstf_(punast, puncam))
        relaz = ""
        If punStT < 0 Then
            relaz = relaz + "STAFFE NON PRESENTI"
            Return 1
        End If
        relaz = relaz + "Asta           : " + CStr(punast + 1) + vbCr
        relaz = relaz + "Campo          : " + Carpenteria.cr2_descampo_(puncam, 0) + vbCr
        relaz = relaz + "Passo staffe   : " + CStr(passtf) + vbCr
        relaz = relaz + "Tipo sezione   : " + pi3(pi2_punsez(punast)).se2_tipo + vbCr
        Dim curvDutt, volCls, volStY, volStZ As Double
        If pi3(pi2_punsez(punast)).se2_tipo = "RETTANGOLARE" Then
            nbrZ = staffe.stf_stt_nrobra_(1, pi2_punsez(punast), punStT, 0)
            nbrY = staffe.stf_stt_nrobra_(0, pi2_punsez(punast), punStT, 0)
            bc = pi3(pi2_punsez(punast)).zing_()
            hc = pi3(pi2_punsez(punast)).ying_()
            ' Spacing between stirrup legs across the core. Inner dimension minus twice parameter
            ' 24, divided by legs minus one. For example, 30 minus 2 times 3 with 3 legs gives
            ' 24/2 = 12.
            biZ = (bc - 2 * pr1.VuteD(24)) / (nbrY - 1)
            biY = (hc - 2 * pr1.VuteD(24)) / (nbrZ - 1)
            ' b0 and h0 are the section dimensions reduced by twice parameter 23.
            b0 = bc - 2 * pr1.VuteD(23)
            h0 = hc - 2 * pr1.VuteD(23)
            ' Reduces the effectiveness for the core area left unconfined between legs. The
            ' squared leg spacings are summed and divided by 6·b0·h0.
            alfaN = 1 - (2 * (nbrY - 1) * biZ ^ 2 + 2 * (nbrZ - 1) * biY ^ 2) / (6 * b0 * h0)
            ' Effectiveness along the axis from the pitch. For example, a pitch of 10 with b0 and
            ' h0 of 20 gives 0.75 × 0.75 = 0.5625.
            alfaS = (1 - passtf / (2 * b0)) * (1 - passtf / (2 * h0))
            volStZ = staffe.stf_AswZ_(punast, puncam) * b0
            volStY = staffe.stf_AswY_(punast, puncam) * h0
            volCls = b0 * h0 * passtf
            relaz = relaz + "Numero bracci Z: " + CStr(nbrZ) + vbCr
            relaz = relaz + "Numero bracci Y: " + CStr(nbrY) + vbCr
            relaz = relaz + "bc             : " + CStr(bc) + vbCr
            relaz = relaz + "hc             : " + CStr(hc) + vbCr
            relaz = relaz + "b0             : " + CStr(b0) + vbCr
            relaz = relaz + "h0             : " + CStr(h0) + vbCr
            relaz = relaz + "bi medio Z     : " + CStr(biZ) + vbCr
            relaz = relaz + "bi medio Y     : " + CStr(biY) + vbCr
        ElseIf pi3(pi2_punsez(punast)).se2_tipo = "CIRCOLARE" Then
            bc = pi3(pi2_punsez(punast)).zing_()
            hc = bc
            b0 = bc - 2 * pr1.VuteD(23)
            h0 = b0
            beta = 2
            alfaN = 1
            ' For circular sections alfaN is 1 and the pitch factor is squared (beta 2). The
            ' stirrup volume uses the perimeter π·D0, and the core volume uses π·D0²/4 per pitch.
            alfaS = (1 - passtf / (2 * b0)) ^ beta
            volStZ = staffe.stf_AswZ_(punast, puncam) * b0 * Math.PI
            volStY = volStZ
            volCls = b0 ^ 2 * Math.PI / 4 * passtf
            relaz = relaz + "D0             : " + CStr(b0) + vbCr
            relaz = relaz + "beta           : " + CStr(beta) + vbCr
        Else
            Return 1
        End If
        alfa = alfaN * alfaS
        ' Volumetric ratio of stirrups to core concrete over one pitch, scaled by fyd/fcd.
        omegaZ = volStZ / volCls * (mt1.m82_fyd_() / mt1.m82_fcd_())
        omegaY = volStY / volCls * (mt1.m82_fyd_() / mt1.m82_fcd_())
        verifica_nodo_nud(punast, nud)
        duttNodoZ = alfa * omegaZ
        duttNodoY = alfa * omegaY
        ' The required value is 30·muphi·nud·eyd, scaled by the gross-to-core ratio, minus 0.035,
        ' and multiplied by parameter 115.
        curvDutt = 30 * p3d.muphi * nud * mt1.m82_eydacc_()
        duttRichY = (curvDutt * bc / b0 - 0.035) * pr1.VuteD(115)
        duttRichZ = (curvDutt * hc / h0 - 0.035) * pr1.VuteD(115)
        relaz = relaz + "alfa n         : " + CStr(alfaN) + vbCr
        relaz = relaz + "alfa s         : " + CStr(alfaS) + vbCr
        relaz = relaz + "volume cls     : " + CStr(volCls) + vbCr
        relaz = relaz + "alfa           : " + CStr(alfa) + vbCr
        relaz = relaz + "nud            : " + CStr(nud) + vbCr
        relaz = relaz + "mu phi         : " + CStr(p3d.muphi) + vbCr
        relaz = relaz + "moltipl. dutt. richiesta: " + CStr(pr1.VuteD(115)) + vbCr
        relaz = relaz + "volume staffe Z: " + CStr(volStZ) + vbCr
        relaz = relaz + "omega wd Z     : " + CStr(omegaZ) + vbCr
        relaz = relaz + "dutt. nodo Z   : " + CStr(duttNodoZ) + vbCr
        relaz = relaz + "dutt. rich Z   : " + CStr(duttRichZ) + vbCr
        relaz = relaz + "volume staffe Y: " + CStr(volStY) + vbCr
        relaz = relaz + "omega wd Y     : " + CStr(omegaY) + vbCr
        relaz = relaz + "dutt. nodo Y   : " + CStr(duttNodoY) + vbCr
        relaz = relaz + "dutt. rich Y   : " + CStr(duttRichY) + vbCr
        ' All four conditions must hold: the provided ductility is at least the required one on
        ' both axes, and both omegas reach the minimum in parameter 113.
        If duttNodoY >= duttRichY And duttNodoZ >= duttRichZ And omegaZ >= pr1.VuteD(113) And omegaY >= pr1.VuteD(113) Then
            relaz = relaz + "verifica       : SI" + vbCr
            Return 1
        End If
        relaz = relaz + "verifica       : NO" + vbCr
        Return 0
    End Function

    Public Function nr2_LuncriSIS_(ByVal punast As Integer) As Double
        ' Returns the largest of three values: the larger section dimension times parameter 63,
        ' the free length of the bar times parameter 64, and parameter 65.
        Dim dimMax As Double = Math.Max(pi3(pi2_punsez(punast)).ying_(), pi3(pi2_punsez(punast)).zing_())
        Return VarBan.VarieBanali.massimo_(dimMax * pr1.VuteD(63), Carpenteria.cr2_lunLiberaAsta_(punast) * pr1.VuteD(64), pr1.VuteD(65))
    End Function

    Public Function nr2_gerarchiaSI_() As Integer
        ' Returns 1 only in seismic zone 1 when nr1_duttilita is not 2.
        If nr1_zonasismica = 1 And Not (nr1_duttilita = 2) Then
            Return 1
        End If
        Return 0
    End Function

    Public Function nr2_NmaxCompressioneSLU_(ByVal punast As Integer, ByVal puncas As Integer) As Double
        ' The multiplier is a percentage of the concrete-only capacity fcd·Acls. For example, 50
        ' gives half of that capacity.
        Return nr2_moltSigmaMaxCompSLU_(puncas) * NmaxSoloCLS_SLU_(punast) / 100
    End Function

    Public Function NmaxSoloCLS_SLU_(ByVal punast As Integer) As Double
        Return mt1.m82_fcd_() * pi3(pi2_punsez(punast)).seS_Acls
    End Function

    Public Function nr2_moltSigmaMaxCompSLU_(Optional ByVal puncas As Integer = -1) As Double
        ' puncas -1, or a case whose pcs_slusis is 1, counts as SLU. Only seismic SLU cases use
        ' parameter 52 or 53, chosen by ductility, and every other case uses parameter 54.
        Dim sismico As Boolean = (nr1_zonasismica = 1)
        Dim casoSLU As Integer
        If puncas <> -1 AndAlso pcs_slusis(puncas) <> 1 Then
            casoSLU = 0
        Else
            casoSLU = 1
        End If
        If sismico And casoSLU = 1 Then
            If nr1_duttilita = 1 Then
                Return pr1.VuteD(52)
            End If
            Return pr1.VuteD(53)
        End If
        Return pr1.VuteD(54)
    End Function

    Public Function nr2_taglioGammaR_() As Double
        ' Ductility class 1 uses parameter 55, and any other value uses parameter 56.
        If nr1_duttilita = 1 Then
            Return pr1.VuteD(55)
        End If
        Return pr1.VuteD(56)
    End Function

    Public Function nr2_fessurazione_sigmaammissibileminima_(ByVal diametro As Double, ByVal spaziatura As Double, ByVal combinazione As Integer) As Double
        ' Combination 0 returns 9999, a limit no stress reaches. Combination 1 uses the frequent
        ' crack width, and any other value uses the quasi-permanent one. The result is the lower
        ' of the diameter-based and spacing-based stress limits.
        If combinazione = 0 Then
            Return 9999
        End If
        Dim wmax As Double
        If combinazione = 1 Then
            wmax = mt1.m82_WdFrequenteMax_()
        Else
            wmax = mt1.m82_WdQPMax_()
        End If
        Dim sigmaDiam As Double = nr2_fessurazione_sigmamaxperdiametro_(diametro, wmax)
        Dim sigmaSpaz As Double = nr2_fessurazione_sigmamaxperspaziatura_(spaziatura, wmax)
        Return Math.Min(sigmaDiam, sigmaSpaz)
    End Function

End Module
