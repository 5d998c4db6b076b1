' Holds the shared state and helper routines for checking a bolted end-plate joint, and sequences
' those checks. The global fields carry geometry inputs, load cases, intermediate results and
' message flags, and every routine reads and writes them directly. NA1_50_ver_principale runs the
' checks in a fixed order and stops at the first step that leaves ritorno at 0. The bolt tensions
' come from the shared section solver pfd1: it is first loaded with the plate outline, the bolt
' positions and the two materials, and then once with each load case. Other routines draw an
' I-profile outline, compute plate and bolt coordinates, and show the geometric messages on the
' main form.
Imports gen
Imports p_genPar
Imports p_calsez
Imports p_calsez.pfd_classePrincipale
Imports na101.profili
Imports na101.VarBan
Imports na101.VarBanD
Imports na101.v2d
Imports na101.frm
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.FileIO
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports p_grafix
Imports p_leggi3D
Imports p_gest
Imports p_gest.gest


Partial Module NA1_02_Module1

    ''' <summary>
    ''' Tolerances below which a value counts as zero: NULLOLOC_generico guards divisions in
    ''' NA1_50_fs_, and NULLOLOC_geometria separates arc edges from straight edges when drawing.
    ''' </summary>
    Private Const NULLOLOC_generico = 0.0000001
    Private Const NULLOLOC_geometria = 0.0000001
    '   CONVERSIONE  MISURE
    Public Const BUL_diametromaxdado = 2.0
    Public Const BUL_diametromindado = 1.732
    Public Const BUL_altezzadado = 0.8
    Public Const BUL_altezzatesta = 0.65
    ''' <summary>
    ''' Bounds the profile-name table, which is declared 0 To 1200 and so holds 1201 entries.
    ''' </summary>
    Public Const NA1_30_numeromassimoprofili = 1200
    Public Const NA1_30_MAXNOD_3D = 100
    Public Const NA1_30_MAXCAS_3D = 100
    Public Const NA1_30_VER_MAXMESSAGGI = 100
    Public Const NA1_30_VER_MAXCONTROLLIGEOMETRICI = 10
    Public Const NA1_30_PFD_MAXCON = 2
    Public Const NA1_30_PFD_MAXVER = 10
    Public Const NA1_30_PFD_MAXBUL = 5
    '
    Public NA1_34_rel_rtf As Integer
    Public parprote As Integer
    Public pardebug As Integer
    Public DatiCnd As String

    '
    '
    Public NA1_34_solMod_punses As Integer
    Public NA1_34_solMod_ritorno As Integer
    '
    Public NA1_33_spazio_elementi_stesso_blocco As Double
    Public NA1_33_distanza_quota_disegno_testo_fuori As Double
    Public NA1_33_distanza_quota_disegno_testo_dentro As Double
    Public NA1_33_spazio_blocchi_diversi As Double
    Public NA1_33_bascarquo As Double
    Public NA1_33_altcarquo As Double
    Public NA1_33_bascartesto As Double
    Public NA1_33_altcartesto As Double
    Public NA1_33_sald_dist_trattini As Double
    Public NA1_33_collin_base As Integer
    Public NA1_33_collin_sald As Integer
    Public NA1_33_collin_bul As Integer
    Public NA1_33_collin_assi As Integer
    Public NA1_33_collin_sezioni As Integer
    Public NA1_33_distanza_quote_multiple As Double
    Public NA1_33_lung_spezza As Double
    Friend dgfd As dbGrafico_cond
    '
    Public NA1_31_nomenodo As String
    Public NA1_31_faz_spe As Double
    Public NA1_31_faz_rientr As Double
    Public NA1_31_faz_lung As Double
    Public NA1_31_faz_alt As Double
    Public NA1_31_faz_incl As Double
    Public NA1_31_pia_spe As Double
    Public NA1_31_pia_larg As Double
    Public NA1_31_pia_alt As Double
    Public NA1_31_nerv_spe As Double
    Public NA1_31_nerv_num As Integer

    Public NA1_31_bul_forauto As Integer
    Public NA1_31_bul_foro As Double
    Public NA1_31_bul_e1 As Double
    Public NA1_31_bul_e2 As Double

    Public NA1_31_sald_lato1 As Double
    Public NA1_31_sald_lato2 As Double
    Public NA1_31_sald_s As Double
    Public NA1_31_sald_tipover As Integer
    '
    Public NA1_31_flan_forze_contatto As Integer
    Public NA1_31_flan_fine_trave As Integer
    '
    Public NA1_31_sol_deltaX_tipo As Integer
    Public NA1_31_sol_deltaX_ass_valore As Double
    '
    Public NA1_34_ver_bul_FvRd As Double
    Public NA1_34_ver_bul_FtRd As Double
    '
    Public NA1_34_ver_anima_punses_com As Integer
    Public NA1_34_ver_anima_punses_tra As Integer
    Public NA1_34_ver_anima_FcwEd As Double
    Public NA1_34_ver_anima_FtwEd As Double
    Public NA1_34_ver_anima_twc As Double
    Public NA1_34_ver_anima_beff_com As Double
    Public NA1_34_ver_anima_beff_tra As Double
    Public NA1_34_ver_anima_omega_com As Double
    Public NA1_34_ver_anima_omega_tra As Double
    Public NA1_34_ver_anima_Ro As Double
    Public NA1_34_ver_anima_lambda_p As Double
    Public NA1_34_ver_anima_FcwcRd As Double
    Public NA1_34_ver_anima_FtwcRd As Double
    '
    Public NA1_31_form_imm_formtext As String = "IMMAGINI"
    Public NA1_31_form_imm_PBattivo As Integer = 0
    Public NA1_31_form_imm_nomfil As String = ""

    Public NA1_34_lettura_dati3D_riuscita As Integer = 1

    Public NA1_32_str3d As New p_leggi3D.LegStr
    Public NA1_32_sez3d As New p_leggi3D.LegSez
    Public NA1_32_orien As New p_leggi3D.LegOri

    Public NA1_34_disattivaclick As Integer = 1
    Public NA1_34_coloresfondo As Integer = 1
    Public NA1_34_inp3d As Integer = 0
    Public NA1_34_vis3d_eseguito As Integer = 0

    Public NA1_32_desast3d As New p_leggi3D.legdesast
    Public NA1_32_desnod3d As New p_leggi3D.legdesnod

    Public NA1_32_casi3d As New p_leggi3D.LegCas

    Public NA1_31_profili_numero As Integer = 0
    ''' <summary>
    ''' Sized from NA1_30_numeromassimoprofili; NA1_31_profili_numero tracks how many entries are
    ''' filled.
    ''' </summary>
    Public NA1_31_profili_nome(NA1_30_numeromassimoprofili) As String

    Public rl1 As New RL1_relazione_cond
    Public rx1 As New RX1_relazione_cond
    Public pr1 As New parametri_database()
    ''' <summary>
    ''' The solver is sized from the PFD constants above, so its contour, vertex and bar arrays must
    ''' cover the single contour, the five vertices (four corners plus the closing one) and the four
    ''' bolts set in NA1_50_ver_pfd_piastra_flangia_geometria.
    ''' </summary>
    Public pfd1 As New pfd_classePrincipale.PfdEc2(NA1_30_PFD_MAXVER, NA1_30_PFD_MAXBUL, NA1_30_PFD_MAXCON, 4, 10)

    'VALORI BASE PER UN NODO

    Public NA1_32_trv As New datiProfilo
    Public NA1_32_arc As New datiProfilo
    Public NA1_32_bul_dati As New BU3_dati
    '
    Public NA1_32_sol(1) As NA1_20_sol
    '
    '   VERIFICHE 
    '
    Public NA1_34_sol_punmax(1, 5) As Integer
    Public NA1_34_ver_bul_FvEd_Ty(NA1_30_MAXSOL) As Double
    Public NA1_34_ver_bul_FvEd_Tz(NA1_30_MAXSOL) As Double
    Public NA1_34_ver_bul_FvEd_Mt(NA1_30_MAXSOL) As Double
    Public NA1_34_ver_bul_FvEd_tot(NA1_30_MAXSOL, 3) As Double
    Public NA1_34_ver_bul_FbRd(1) As Double
    Public NA1_34_ver_bul_FtEd(NA1_30_MAXSOL, 3) As Double
    Public NA1_34_ver_bul_BpRd(1) As Double
    Public NA1_34_bul_valmax(2) As Double
    Public NA1_34_bul_valmin(2) As Double
    '
    Public NA1_34_ver_sal_n_orto(0 To 1, 0 To NA1_30_MAXSOL, 0 To 3) As Double
    Public NA1_34_ver_sal_t_orto(0 To 1, 0 To NA1_30_MAXSOL, 0 To 3) As Double
    Public NA1_34_ver_sal_tau_par(0 To 1, 0 To NA1_30_MAXSOL, 0 To 3) As Double
    Public NA1_34_ver_sal_sigma_orto(0 To 1, 0 To NA1_30_MAXSOL, 0 To 3) As Double
    Public NA1_34_ver_sal_tau_orto(0 To 1, 0 To NA1_30_MAXSOL, 0 To 3) As Double

    Public NA1_32_rif_sald_arcareccio As New SR20_struttura
    '
    Public NA1_34_ver_ani_1ne_sigma(NA1_30_MAXSOL, 4) As Double
    Public NA1_34_ver_ani_1ne_tau(NA1_30_MAXSOL) As Double
    Public NA1_34_ver_ani_1ne_sigid(NA1_30_MAXSOL) As Double
    Public NA1_34_ver_faz_sigma(NA1_30_MAXSOL, 5) As Double
    Public NA1_34_ver_faz_tau(NA1_30_MAXSOL, 5) As Double
    Public NA1_34_ver_faz_sigid(NA1_30_MAXSOL, 5) As Double
    '  
    Public NA1_34_ver_flangia_leff_val(7) As Double
    Public NA1_34_ver_flangia_leff_punmin(2) As Integer
    Public NA1_34_ver_flangia_MplRd(2) As Double
    Public NA1_34_ver_flangia_leff_emme As Double
    Public NA1_34_ver_flangia_leff_enne As Double
    Public NA1_34_ver_flangia_leff_e0 As Double
    Public NA1_34_ver_flangia_leff_p As Double
    Public NA1_34_ver_flangia_leff_lambda1 As Double
    Public NA1_34_ver_flangia_leff_lambda2 As Double
    Public NA1_34_ver_flangia_leff_emm2 As Double
    Public NA1_34_ver_flangia_leff_alfa As Double
    '
    Public NA1_34_ver_flangia_FT1Rd As Double
    Public NA1_34_ver_flangia_FT2Rd As Double
    Public NA1_34_ver_flangia_FT12Rd As Double
    Public NA1_34_ver_flangia_punses As Integer
    Public NA1_34_ver_flangia_FTEd As Double
    '
    Public NA1_34_ver_msg_nro As Integer = 0
    ''' <summary>
    ''' Message slots are used from index 1 to NA1_34_ver_msg_nro, and index 0 is left unused; the
    ''' state values in use here are 0 (inactive) and 2 (failed check).
    ''' </summary>
    Public NA1_34_ver_msg_attivo(NA1_30_VER_MAXMESSAGGI) As Integer
    Public NA1_34_ver_msg_testo(NA1_30_VER_MAXMESSAGGI) As String
    '
    '
    Public Sub NA1_50_col_impostacolsfondo(ByVal dg1 As dbGrafico_cond, ByVal pBox As PictureBox)
        pBox.BackColor = NA1_50_gen_colWinsfondo_()
        dg1.dbg_colsfondo = NA1_34_coloresfondo
    End Sub
    ''' <summary>
    ''' Background flag 0 gives black; any other value gives white.
    ''' </summary>
    Public Function NA1_50_gen_colWinsfondo_() As Drawing.Color
        If NA1_34_coloresfondo = 0 Then
            Return Drawing.Color.Black
        Else
            Return Drawing.Color.White
        End If
    End Function
    ''' <summary>
    ''' Shows the material name and the screw class side by side in the main form's info field.
    ''' </summary>
    Public Sub NA1_50_infomat()
        My.Forms.NA1_00_principale.infomat_c.Text = MA4_acc_nome_(-1, 0) & _
                                      " - Classe Viti " & MA4_viti_nome_(-1, 0)
    End Sub
    '
    Public Sub NA1_50_pnn2_disegno_profilo_I_secco(ByVal dbgrafico As dbGrafico_cond, ByVal datPro As datiProfilo, ByVal collin As Integer, _
                                                   Optional ByVal descrbase As String = "non_presente", Optional ByVal deltaX As Double = 0, Optional ByVal deltaY As Double = 0)
        '
        '
        Dim stato As Integer
        ' Each level array holds up to 21 entries for contour 0, and CreaI fills them; the loop
        ' below reads vertex nv+1, so the profile must supply a closing vertex at index nrover(0),
        ' which limits it to 20 edges.
        Dim nrover(0) As Integer
        Dim zliv(0, 20) As Double
        Dim yliv(0, 20) As Double
        Dim rliv(,) As Double
        Dim nv As Integer
        Dim descr As String
        Dim xc, yc As Double
        Dim ang2, ang1 As Double
        stato = 1
        '
        ReDim rliv(0, 20)
        ' stato is set to 1 beforehand; CreaI fills the vertex count along with the z, y and
        ' radius values of the outline.
        legProf_cond.CreaI(datPro, 0, _
                      stato, nrover, zliv, yliv, rliv)
        ' Each edge runs from vertex nv to nv+1, and its description carries the vertex index so
        ' the drawn item can be traced back to it.
        For nv = 0 To nrover(0) - 1
            descr = descrbase & "|vertice=" & CStr(nv) & "|"
            ' A non-zero radius marks a fillet edge. The signed radius goes to the arc solver,
            ' which picks the centre and angles. The drawn arc uses the absolute radius, and the
            ' same offset as the straight edges.
            If Math.Abs(rliv(0, nv)) > NULLOLOC_geometria Then
                op_vett_piani_cond.arco_per_due_punti_e_raggio(zliv(0, nv), yliv(0, nv), zliv(0, nv + 1), yliv(0, nv + 1), rliv(0, nv), _
                                                     xc, yc, ang1, ang2, 1)
                dbgrafico.aggiungiArco(xc + deltaX, yc + deltaY, Math.Abs(rliv(0, nv)), collin, 0, ang1, ang2, descr, 0, 0, 1)
            Else
                dbgrafico.aggiungiLinea(zliv(0, nv) + deltaX, yliv(0, nv) + deltaY, _
                                    zliv(0, nv + 1) + deltaX, yliv(0, nv + 1) + deltaY, _
                                    collin, 0, descr, 0, 0, 1, DashStyle.Solid, "DB grafico")
            End If
        Next
        '
    End Sub
    '
    Public Sub NA1_50_pnn2_controlli_geomet_solo_per_pannello()
        Dim numero As Integer
        Dim testo(NA1_30_VER_MAXCONTROLLIGEOMETRICI) As String
        ' Clears the message states first, so only flags raised by this geometric pass can turn
        ' the panel red.
        NA1_50_ver_msg_reset()
        NA1_50_ver_controlli_geometrici(numero, testo)
        NA1_50_pnn2_controlli_geometrici(numero, testo)
    End Sub
    '
    Public Sub NA1_50_pnn2_controlli_geometrici(ByRef numero As Integer, ByVal testo() As String)
        Dim i As Integer
        '  
        My.Forms.NA1_00_principale.TB_contr_geometria_c.Text = "          CONTROLLI GEOMETRICI" & vbCrLf & vbCrLf
        For i = 0 To numero - 1
            My.Forms.NA1_00_principale.TB_contr_geometria_c.Text = My.Forms.NA1_00_principale.TB_contr_geometria_c.Text & _
                                                       testo(i) & vbCrLf
        Next i
        ' The failed-check block is shown only when some message has state 2. In that case the
        ' checkbox turns red and each such message is listed with its slot number, formatted by
        ' formatta2_.
        If NA1_50_ver_esiste_almeno_un_messaggio_(2) = 1 Then
            My.Forms.NA1_00_principale.CB_contr_geometria_c.ForeColor = Color.Red
            My.Forms.NA1_00_principale.TB_contr_geometria_c.Text = My.Forms.NA1_00_principale.TB_contr_geometria_c.Text & vbCrLf & _
                   "         VERIFICHE NON SUPERATE" & vbCrLf & vbCrLf
            For i = 1 To NA1_34_ver_msg_nro
                If NA1_34_ver_msg_attivo(i) = 2 Then
                    My.Forms.NA1_00_principale.TB_contr_geometria_c.Text = My.Forms.NA1_00_principale.TB_contr_geometria_c.Text & _
                                                       formatta.formatta2_(i, "(FD_02)(NP_1)", 1) & ") "
                    My.Forms.NA1_00_principale.TB_contr_geometria_c.Text = My.Forms.NA1_00_principale.TB_contr_geometria_c.Text & _
                                                       NA1_34_ver_msg_testo(i) & vbCrLf
                End If
            Next
        Else
            My.Forms.NA1_00_principale.CB_contr_geometria_c.ForeColor = Color.Black
        End If
    End Sub
    '
    Public Sub NA1_50_lascia_solo_min_max_(ByVal db1 As Integer)
        '
        Dim ns As Integer   'numero solleciti
        '
        NA1_50_sol_punmax(db1)
        ' Walks the cases from last to first, so every index still to be visited is lower than any
        ' case already removed. A case survives if its index appears anywhere in the 2×6 extreme
        ' table.
        For ns = NA1_32_sol(db1).Numero - 1 To 0 Step -1
            Dim nacx As Integer
            For nacx = 0 To 1
                Dim napx As Integer
                For napx = 0 To 5
                    If NA1_34_sol_punmax(nacx, napx) = ns Then GoTo proxpassoelimina
                Next napx
            Next nacx
            NA1_50_sol_elimina(db1, ns)
proxpassoelimina:
        Next ns
        ' The extremes are recomputed after the deletions because the surviving cases may now sit
        ' at different indices.
        NA1_50_sol_punmax(db1)
    End Sub
    '
    Public Function NA1_50_bul_foro_(Optional ByVal automatico As Integer = -1) As Double
        ' -1 means the caller gave no choice, so the global auto flag decides.
        If automatico = -1 Then automatico = NA1_31_bul_forauto
        ' In auto mode the hole is the nominal diameter plus a clearance: +1 up to 14, +2 above 14
        ' up to 24, +3 above 24. For example 16 gives 18 and 27 gives 30. Any other mode returns
        ' the stored manual value.
        If automatico = 1 Then
            If NA1_32_bul_dati.dianom_(-1) <= 14 Then
                NA1_50_bul_foro_ = NA1_32_bul_dati.dianom_(-1) + 1
            ElseIf NA1_32_bul_dati.dianom_(-1) > 14 And NA1_32_bul_dati.dianom_(-1) <= 24 Then
                NA1_50_bul_foro_ = NA1_32_bul_dati.dianom_(-1) + 2
            ElseIf NA1_32_bul_dati.dianom_(-1) > 24 Then
                NA1_50_bul_foro_ = NA1_32_bul_dati.dianom_(-1) + 3
            End If
        Else
            NA1_50_bul_foro_ = NA1_31_bul_foro
        End If
    End Function
    '
    Public Function NA1_50_vertici_pia_Z_(ByVal punver As Integer) As Double
        ' The plate corners are numbered 0 to 3 around the rectangle: 0 (-w/2,+h/2), 1
        ' (+w/2,+h/2), 2 (+w/2,-h/2), 3 (-w/2,-h/2). Here w is the plate width and h its height.
        If punver = 0 Or punver = 3 Then
            NA1_50_vertici_pia_Z_ = -NA1_31_pia_larg / 2
        Else
            NA1_50_vertici_pia_Z_ = +NA1_31_pia_larg / 2
        End If
    End Function
    ''' <summary>
    ''' Corners 0 and 1 lie on the +h/2 edge, and 2 and 3 on the -h/2 edge.
    ''' </summary>
    Public Function NA1_50_vertici_pia_Y_(ByVal punver As Integer) As Double
        If punver = 0 Or punver = 1 Then
            NA1_50_vertici_pia_Y_ = +NA1_31_pia_alt / 2
        Else
            NA1_50_vertici_pia_Y_ = -NA1_31_pia_alt / 2
        End If
    End Function
    ''' <summary>
    ''' Each bolt uses the number of the nearest corner, moved inward by bul_e1 in z. For example,
    ''' width 200 and e1 40 put bolt 0 at z = -60.
    ''' </summary>
    Public Function NA1_50_coord_bul_Z_(ByVal punbul As Integer) As Double
        If punbul = 0 Or punbul = 3 Then
            NA1_50_coord_bul_Z_ = (-NA1_31_pia_larg / 2) + NA1_31_bul_e1
        Else
            NA1_50_coord_bul_Z_ = (+NA1_31_pia_larg / 2) - NA1_31_bul_e1
        End If
    End Function
    ''' <summary>
    ''' Bolts 0 and 1 are moved down from the top edge by bul_e2, and bolts 2 and 3 are moved up
    ''' from the bottom edge.
    ''' </summary>
    Public Function NA1_50_coord_bul_Y_(ByVal punbul As Integer) As Double
        If punbul = 0 Or punbul = 1 Then
            NA1_50_coord_bul_Y_ = (+NA1_31_pia_alt / 2) - NA1_31_bul_e2
        Else
            NA1_50_coord_bul_Y_ = (-NA1_31_pia_alt / 2) + NA1_31_bul_e2
        End If
    End Function
    ''' <summary>
    ''' Starts from the profile area, subtracts 2·b·e and adds (a+2R)·e. Every length is multiplied
    ''' by UML first, so each term matches the units of Area.
    ''' </summary>
    Public Function NA1_50_pro_I_area_taglio_anima_(ByVal profilo As datiProfilo) As Double
        NA1_50_pro_I_area_taglio_anima_ = profilo.Area - 2 * profilo.b * UML * profilo.e * UML + _
                                          (profilo.a + 2 * profilo.R) * UML * profilo.e * UML
    End Function

    ''' <summary>
    ''' Takes the base name of the node name and appends an underscore and the INI file name.
    ''' </summary>
    Public Function NA1_50_nomefile_default_rel_() As String
        NA1_50_nomefile_default_rel_ = VarieBanali.nomebase_(NA1_31_nomenodo, 0) & "_" & Gestionale.ge2_INIFILE
    End Function
    ''' <summary>
    ''' Returns the absolute ratio, or 999 when the denominator is smaller than 1e-7 in magnitude,
    ''' so a zero load yields a large ratio instead of a division error. For example, (10, -4) gives
    ''' 2.5.
    ''' </summary>
    Function NA1_50_fs_(ByVal numeratore As Double, ByVal denominatore As Double) As Double
        If Math.Abs(denominatore) < NULLOLOC_generico Then
            NA1_50_fs_ = 999
        Else
            NA1_50_fs_ = Math.Abs(numeratore / denominatore)
        End If
    End Function
    
    '
    Public Sub NA1_50_ver_msg_reset()
        Dim nm As Integer   'numero messaggio
        ' Only slots 1..NA1_34_ver_msg_nro are cleared, so before NA1_50_ver_msg_imposta has set
        ' the count this loop does nothing.
        For nm = 1 To NA1_34_ver_msg_nro
            NA1_34_ver_msg_attivo(nm) = 0
        Next nm
    End Sub
    '
    Public Sub NA1_50_ver_icone_reset()
        ' Sets every check icon to the passed image, so a later check can replace only the icons
        ' that fail.
        My.Forms.NA1_00_verifiche.PB_ver_bul.Image = My.Forms.NA1_00_verifiche.ImageList1.Images("verificato")
        My.Forms.NA1_00_verifiche.PB_ver_sald_faz_inf.Image = My.Forms.NA1_00_verifiche.ImageList1.Images("verificato")
        My.Forms.NA1_00_verifiche.PB_ver_sald_faz_sup.Image = My.Forms.NA1_00_verifiche.ImageList1.Images("verificato")
        My.Forms.NA1_00_verifiche.PB_ver_faz.Image = My.Forms.NA1_00_verifiche.ImageList1.Images("verificato")
        My.Forms.NA1_00_verifiche.PB_ver_anima.Image = My.Forms.NA1_00_verifiche.ImageList1.Images("verificato")
        My.Forms.NA1_00_verifiche.PB_ver_flangia.Image = My.Forms.NA1_00_verifiche.ImageList1.Images("verificato")
    End Sub
    '
    Public Sub NA1_50_ver_msg_imposta()
        ' Sets the count to 18 and fills slots 1..18; a check flags a failure by setting the state
        ' of the matching slot.
        NA1_34_ver_msg_nro = 18
        NA1_34_ver_msg_testo(1) = "Presenza combinata di trazione e taglio [4.2.8.1.1 (4.2.65)]"
        NA1_34_ver_msg_testo(2) = "Trazione massima bulloni [4.2.8.1.1 (4.2.65)]"
        NA1_34_ver_msg_testo(3) = "Rifollamento della piastra [4.2.8.1.1 (4.2.61)]"
        NA1_34_ver_msg_testo(4) = "Punzonamento della piastra [4.2.8.1.1 (4.2.64)]"
        NA1_34_ver_msg_testo(5) = "Resistenza saldatura fazzoletti [4.2.8.2.4 (4.2.75)]"
        NA1_34_ver_msg_testo(6) = "Resistenza saldatura fazzoletti-condizione 1 [4.2.8.2.4 (4.2.78)]"
        NA1_34_ver_msg_testo(7) = "Resistenza saldatura fazzoletti-condizione 2 [4.2.8.2.4 (4.2.79)]"
        NA1_34_ver_msg_testo(8) = "Resistenza fazzoletti [4.2.4.1.2 (4.2.5)]"
        NA1_34_ver_msg_testo(9) = "Compressione sull'anima della trave [EC3-1-8 6.2.6.2]"
        NA1_34_ver_msg_testo(10) = "Flessione della flangia della trave [EC3-1-8 6.2.4]"
        NA1_34_ver_msg_testo(11) = "Pressoflessione anima trave con una nervatura"
        NA1_34_ver_msg_testo(12) = "Distanza del foro dall'estremita' (direzione z) [NTC18-Tabella 4.2.XVIII]"
        NA1_34_ver_msg_testo(13) = "Distanza del foro dall'estremita' (direzione y) [NTC18-Tabella 4.2.XVIII]"
        NA1_34_ver_msg_testo(14) = "Interasse tra i fori (direzione y) [NTC18-Tabella 4.2.XVIII]"
        NA1_34_ver_msg_testo(15) = "Buona norma per saldature: 0.5t < spessore < t [Costruzioni in acciaio - Benedetto Cordova]"
        NA1_34_ver_msg_testo(16) = "Buona norma per nervature: spessore > min(tw ; 10mm) [NTC18 7.5.6]"
        NA1_34_ver_msg_testo(17) = "Buona norma per nervature: spessore > spessore fazzoletti [Teor. e pratica delle strutt. in acciaio - Vincenzo Nunziata]"
        NA1_34_ver_msg_testo(18) = "Diametro foro incompatibile con bullone [EN 1090-2]"
    End Sub
    '
    '
    Public Function NA1_50_ver_esiste_almeno_un_messaggio_(Optional ByVal cosa As Integer = -1) As Integer
        Dim nm As Integer   'numero messaggio
        For nm = 1 To NA1_34_ver_msg_nro
            ' With cosa = -1, any non-zero state matches; otherwise only that exact state does, so
            ' a call with 0 finds an inactive slot. Returns 1 at the first match and 0 when
            ' nothing matches.
            If (NA1_34_ver_msg_attivo(nm) <> 0 And cosa = -1) Or NA1_34_ver_msg_attivo(nm) = cosa Then
                NA1_50_ver_esiste_almeno_un_messaggio_ = 1
                Exit Function
            End If
        Next nm
        NA1_50_ver_esiste_almeno_un_messaggio_ = 0
    End Function
    ''' <summary>
    ''' Makes two passes over the cases of set 0. The first stores the four bolt forces of each case
    ''' as it stands. The second sets compression to zero when there are no stiffeners and keeps the
    ''' largest bolt force.
    ''' </summary>
    Public Sub NA1_50_ver_pfd_calcolo(ByRef ritorno As Integer)
        ' The plate model is built once; each later case only changes the loads before the solver
        ' runs again.
        NA1_50_ver_pfd_piastra_flangia_datiIniziali(ritorno)
        If ritorno = 0 Then Exit Sub
        '
        Dim ns As Integer
        Dim n As Integer
        ' For each case, loads the bending moments and the axial force, solves, and copies the
        ' forces of bars 0..3 into the case's row.
        For ns = 0 To NA1_32_sol(0).Numero - 1
            NA1_50_ver_pfd_iterazioni(NA1_32_sol(0).MomZ(ns), NA1_32_sol(0).MomY(ns), NA1_32_sol(0).Nr(ns), _
                                      ritorno)
            pfd1.Ec2_calcolodeformazioni(1)
            For n = 0 To 3
                NA1_34_ver_bul_FtEd(ns, n) = pfd1.utl_ForzaFerro_(n)
            Next n
        Next ns
        ' ic marks that no value has been stored yet, so the first force sets the maximum even if
        ' it is negative.
        Dim ic As Integer = 0
        Dim dum As Double
        For ns = 0 To NA1_32_sol(0).Numero - 1
            ' With no stiffeners, a negative axial force is replaced by 0 in this pass only; the
            ' first pass keeps the real value.
            If NA1_31_nerv_num = 0 And NA1_32_sol(0).Nr(ns) < 0 Then
                dum = 0
            Else
                dum = NA1_32_sol(0).Nr(ns)
            End If
            NA1_50_ver_pfd_iterazioni(NA1_32_sol(0).MomZ(ns), NA1_32_sol(0).MomY(ns), dum, _
                             ritorno)
            pfd1.Ec2_calcolodeformazioni(1)
            For n = 0 To 3
                dum = pfd1.utl_ForzaFerro_(n)
                ' Keeps the largest bolt force over all cases and bolts, together with its case
                ' index. For example, case 0 forces {5,8,0,0} and case 1 {12,3,0,0} give FTEd = 12
                ' with case 1.
                If ic = 0 OrElse NA1_34_ver_flangia_FTEd < dum Then
                    NA1_34_ver_flangia_FTEd = dum
                    NA1_34_ver_flangia_punses = ns
                    ic = 1
                End If
            Next n
        Next ns
    End Sub
    '
    Public Sub NA1_50_ver_pfd_piastra_flangia_geometria(ByRef ritorno As Integer)
        Dim n As Integer
        Dim n2 As Integer
        ritorno = 1
        ' A single contour with material 0 and four vertices taken from the plate corners,
        ' converted by UML.
        pfd1.nrocon_ec2 = 1
        pfd1.punmaa_ec2(0) = 0
        pfd1.nrover_ec2(0) = 4
        For n = 0 To pfd1.nrover_ec2(0) - 1
            pfd1.zsez_ec2(0, n) = NA1_50_vertici_pia_Z_(n) * UML
            pfd1.ysez_ec2(0, n) = NA1_50_vertici_pia_Y_(n) * UML
        Next n
        ' The outline is closed by copying vertex 0 into slot 4, which is why the solver's vertex
        ' capacity exceeds the corner count.
        pfd1.zsez_ec2(0, pfd1.nrover_ec2(0)) = pfd1.zsez_ec2(0, 0)
        pfd1.ysez_ec2(0, pfd1.nrover_ec2(0)) = pfd1.ysez_ec2(0, 0)
        '
        For n2 = 1 To 3
            pfd1.defima_ec2(0, n2) = 0
        Next n2
        ' Four bars sit at the bolt positions, each with the bolt area returned by Ares_(-1) and
        ' material 1. Their remaining fields are set to 0.
        pfd1.nrofer_ec2 = 4
        For n = 0 To pfd1.nrofer_ec2 - 1
            pfd1.zfer_ec2(n) = NA1_50_coord_bul_Z_(n) * UML
            pfd1.yfer_ec2(n) = NA1_50_coord_bul_Y_(n) * UML
            pfd1.afer_ec2(n) = NA1_32_bul_dati.Ares_(-1)
            pfd1.punmaf_ec2(n) = 1
            pfd1.puncof_ec2(n) = 0
            pfd1.defimf_ec2(n) = 0
        Next n
    End Sub
    '
    Public Sub NA1_50_ver_pfd_materiali_e_generici(ByRef ritorno As Integer)
        ritorno = 1
        pfd1.npnt_ec2 = 0
        pfd1.msgerr_ec2 = 1
        pfd1.tipoflex_ec2 = 0
        ' The tolerances rest on UML and on the section's height and width, so the geometry must
        ' already be loaded; NA1_50_ver_pfd_piastra_flangia_datiIniziali ensures this by calling
        ' the geometry step first.
        pfd1.tolsol_ec2(3) = UML
        pfd1.tolsol_ec2(1) = pfd1.tolsol_ec2(3) * pfd1.utl_altezzaSezione_()
        pfd1.tolsol_ec2(2) = pfd1.tolsol_ec2(3) * pfd1.utl_larghezzaSezione_()
        ' Two materials: the first one inserted is compression-only and the second works in
        ' tension and compression. Both have limits of ±0.01 and the modulus NA1_30_YOUNG.
        pfd1.nromat_ec2 = 2
        pfd1.Utl_InserMaterElastCompress(-0.01, NA1_30_YOUNG, 0, "elastico_solocompressione")
        pfd1.Utl_InserMaterElastico(-0.01, 0.01, NA1_30_YOUNG, 1, "elastico_trazioneecompressione")
    End Sub
    ''' <summary>
    ''' Clears the solver database, then loads the geometry and then the materials. This order is
    ''' needed because the material step reads the section size.
    ''' </summary>
    Public Sub NA1_50_ver_pfd_piastra_flangia_datiIniziali(ByRef ritorno As Integer)
        ritorno = 1
        ' Without this reset, data from an earlier run would stay in the solver.
        pfd1.utl_annullaDataBase()
        NA1_50_ver_pfd_piastra_flangia_geometria(ritorno)
        If ritorno = 0 Then Exit Sub
        NA1_50_ver_pfd_materiali_e_generici(ritorno)
        If ritorno = 0 Then Exit Sub
    End Sub
    ''' <summary>
    ''' Only writes the two moments and the axial force into the solver's load slots 1..3; ritorno
    ''' is left unchanged.
    ''' </summary>
    Public Sub NA1_50_ver_pfd_iterazioni(ByVal MomZ As Double, ByVal MomY As Double, ByVal Norm As Double, _
                                         ByRef ritorno As Integer)
        pfd1.solage_ec2(1) = MomZ
        pfd1.solage_ec2(2) = MomY
        pfd1.solage_ec2(3) = Norm
    End Sub
    ''' <summary>
    ''' Resets the icons and message states, reloads the message texts, then runs each check in turn
    ''' and leaves at the first one that sets ritorno to 0.
    ''' </summary>
    Public Sub NA1_50_ver_principale(ByVal dadove As Integer, ByRef ritorno As Integer)
        NA1_50_ver_icone_reset()
        NA1_50_ver_msg_reset()
        NA1_50_ver_msg_imposta()
        '
        NA1_50_ver_bul_Rd(ritorno)
        If ritorno = 0 Then Exit Sub
        NA1_50_ver_bul_Fved()
        '
        NA1_50_ver_pfd_calcolo(ritorno)
        If ritorno = 0 Then Exit Sub
        '
        NA1_50_ver_saldature_piastra(ritorno)
        If ritorno = 0 Then Exit Sub
        '
        NA1_50_ver_saldature_arcareccio(ritorno)
        If ritorno = 0 Then Exit Sub
        NA1_50_ver_fazzoletti(ritorno)
        If ritorno = 0 Then Exit Sub
        ' The stiffener count selects the web checks: 0 and 1 each run their own web check and
        ' then the flange check, 2 runs only the flange check, and any other count skips all
        ' three.
        If NA1_31_nerv_num = 0 Then
            NA1_50_ver_anima_no_nervature(ritorno)
            If ritorno = 0 Then Exit Sub
            NA1_50_ver_flangia_principale(ritorno)
            If ritorno = 0 Then Exit Sub
        End If
        If NA1_31_nerv_num = 1 Then
            NA1_50_ver_anima_una_nervatura(ritorno)
            If ritorno = 0 Then Exit Sub
            NA1_50_ver_flangia_principale(ritorno)
            If ritorno = 0 Then Exit Sub
        End If
        If NA1_31_nerv_num = 2 Then
            NA1_50_ver_flangia_principale(ritorno)
            If ritorno = 0 Then Exit Sub
        End If
        NA1_50_ver_scriviRis(dadove, ritorno)
        ' When the results are written and the call comes from source 0, the temporary results
        ' file is loaded into the verification form.
        If ritorno <> 0 AndAlso dadove = 0 Then My.Forms.NA1_00_verifiche.RT_verifiche.LoadFile(rl1.RL5_nomefile_tmp_(1))
    End Sub
    '
End Module
