' Builds 3D display objects for steel connections (anchor bolts, bolts, profiles and welds) by
' placing points along an axis segment and then registering cross-sections and extrusions through
' the vis3d_db_50 routines. Each object routine first takes a unit vector from its two input
' points. It then offsets points along that vector with copia_vettore_e_fissa_lunghezza and
' puntopiuvettore, sizing bolt parts from the nominal diameter with the module coefficients.
' Sections are created only when the caller passes a section pointer of -1, and the new pointers
' come back ByRef so later objects of the same kind can reuse them. A ritorno of zero during
' section creation ends the routine before any extrusion is added.
Imports p_gest.gest.Gestionale
Imports System.Math
Module Vis3d_nodacc_cond
    ''' <summary>
    ''' vis3d_na_50_nomefile_ appends this to the temporary directory and the INI file name to build
    ''' the data file path.
    ''' </summary>
    Public Const VIS3D_NA_VIS3D_ESTENSIONENOME As String = "_vis3d.tmp"          'estensione file per inviare alle visualizzazioni grafiche dati GENERICI una riga per tutta
    Const NULLOLOC_geometria As Double = 0.0001
    Const NULLOLOC_generico As Double = 0.0000001

    Dim VIS3D_NA_30_BUL_COLORE As Integer = Color.Red.ToArgb()                  'Variabile con contenuto il Numero Color
    ''' <summary>
    ''' Multiplied by the nominal diameter in vis3d_na_51_bul_diametrodado_ to size the hexagon of
    ''' heads and nuts: an M20 gives 2.0 × 20 = 40.
    ''' </summary>
    Dim VIS3D_NA_30_BUL_DIAMETRODADO As Double = 2.0                            'coeff diamatetro di riferimento
    ''' <summary>
    ''' Sets nut height and, in anchor bolts, the offsets of the top nut stack: an M20 gives 0.8 ×
    ''' 20 = 16.
    ''' </summary>
    Dim VIS3D_NA_30_BUL_ALTEZZADADO As Double = 0.8                             'coeff Spessore dado
    ''' <summary>
    ''' Used only for bolt heads: an M20 head is 0.65 × 20 = 13 long.
    ''' </summary>
    Dim VIS3D_NA_30_BUL_ALTEZZATESTA As Double = 0.65                           'coeff spessore testa
    ''' <summary>
    ''' Length of shank left beyond the nut: an M20 sticks out 0.5 × 20 = 10.
    ''' </summary>
    Dim VIS3D_NA_30_BUL_FUORIUSCITA As Double = 0.5                             'coeff fuori uscita del dado
    ''' <summary>
    ''' In anchor bolts the outer colour goes to the nut pieces and the upper shank, and the inner
    ''' colour goes to the lower shank, the plate and the hook.
    ''' </summary>
    Dim VIS3D_NA_30_TF_COLEST As Integer = Color.LightGray.ToArgb()             'Colore Esterno Tirafondi del prof UPN
    Dim VIS3D_NA_30_TF_COLINT As Integer = Color.Gray.ToArgb()                  'Colore Interno Tirafondi del prof UPN
    ''' <summary>
    ''' The profile colour and the cut-face colour are the defaults that
    ''' vis3d_na_50_oggetto_inserisci_profilo substitutes when colpro, colini or colfin arrive as
    ''' -1.
    ''' </summary>
    Public VIS3D_NA_30_PRO_COLORE As Integer = Color.PowderBlue.ToArgb()        'Profilo
    Public VIS3D_NA_30_FACCIA_SEZIONATA As Integer = Color.DarkBlue.ToArgb()    'Faccia generata dal taglio
    ''' <summary>
    ''' One colour given to every weld extrusion.
    ''' </summary>
    Public VIS3DNA_30_SAL_COLORE As Integer = Color.Orange.ToArgb()             'Saldature
    Public VIS3D_NA_30_PIA_COLORE As Integer = Color.Yellow.ToArgb()            'Piatti 
    Public VIS3D_NA_30_FAZ_COLORE As Integer = Color.YellowGreen.ToArgb()       'Fazzoletti 

    ''' <summary>
    ''' Draws an anchor bolt whose axis runs from p3 toward p7: a two-piece nut stack before p3, a
    ''' nut after p5, an upper and a lower shank, then either a square plate (spespiatto &gt; 0) or
    ''' a hooked end (spespiatto = -1). Any other spespiatto gives only a straight lower shank
    ''' ending at p7. ritorno ends up holding the value from the last extrusion inserted.
    ''' </summary>
    Public Sub vis3d_na_50_oggetto_inserisci_tirafondo(
  ByVal dianom As Double,
  ByVal sbordsup As Double,     'distanza testa tirafondo dal testo trave
  ByVal spespias As Double,     'spessore zona profilo
  ByVal spesmalta As Double,    'spessore malta
  ByVal sbordinf As Double,     'distanza primo conetto tasca trave
  ByVal latopiatto As Double,   'Lato piatto
  ByVal p3() As Double,
  ByVal p7() As Double,
  ByRef ritorno As Integer,
  Optional ByVal spespiatto As Double = -1,     'spessore piatto
  Optional ByVal descrizionetirafondo As String = "tirafondo",
  Optional ByVal orientamento As Double = 0,
  Optional ByRef punse_gam As Integer = -1,
  Optional ByRef punse_dad As Integer = -1,
  Optional ByRef punse_pia As Integer = -1)

        Dim v_tes() As Double
        Dim v_gam() As Double
        Dim v_pia() As Double

        Dim p4() As Double
        Dim p5() As Double
        Dim p6() As Double
        Dim p8() As Double
        Dim a1() As Double
        Dim a2() As Double
        Dim v2() As Double
        Dim v3() As Double
        Dim v4() As Double

        Dim v5() As Double
        Dim v6() As Double
        Dim v7() As Double

        Dim p1() As Double
        Dim p2() As Double


        ' Every point and vector holds three coordinates, indices 0 to 2, and is sized before the
        ' vector helpers write into it.
        ReDim v_tes(2)
        ReDim v_gam(2)
        ReDim v_pia(2)

        ReDim p4(2)
        ReDim p5(2)
        ReDim p6(2)
        ReDim p8(2)
        ReDim a1(2)
        ReDim a2(2)
        ReDim v2(2)
        ReDim v3(2)
        ReDim v4(2)

        ReDim v5(2)
        ReDim v6(2)
        ReDim v7(2)

        ReDim p1(2)
        ReDim p2(2)

        'versore()
        v3d.VettoriSpazio_cond.versore_da_segmento(p3, p7, v_gam)

        'estremo tirafondo
        v3d.VettoriSpazio_cond.copia_vettore_e_fissa_lunghezza(v_gam, v2, -sbordsup)
        ' The negative length puts p4 behind p3, against the p3→p7 direction: with sbordsup 50, p4
        ' lies 50 back from p3.
        v3d.VettoriSpazio_cond.puntopiuvettore(p3, p4, v2)

        'attacco base testa 
        v3d.VettoriSpazio_cond.copia_vettore_e_fissa_lunghezza(v_gam, v2, sbordsup - 2 * vis3d_na_51_bul_altezzadado_(dianom))
        ' a1 = p4 + (sbordsup − 2h) along the axis, with h the nut height, so a1 sits 2h before
        ' p3: for dianom 20 and sbordsup 50, h = 16 and a1 is 32 before p3.
        v3d.VettoriSpazio_cond.puntopiuvettore(p4, a1, v2)

        'attacco piano testa 
        v3d.VettoriSpazio_cond.copia_vettore_e_fissa_lunghezza(v_gam, v2, vis3d_na_51_bul_altezzadado_(dianom))
        ' a2 is one nut height further, 16 before p3 in the same example, which splits the top
        ' stack into a1–a2 and a2–p3.
        v3d.VettoriSpazio_cond.puntopiuvettore(a1, a2, v2)

        'Attacco primp piano del legno nella zona profilo
        v3d.VettoriSpazio_cond.copia_vettore_e_fissa_lunghezza(v_gam, v2, spespias)
        v3d.VettoriSpazio_cond.puntopiuvettore(p3, p5, v2)

        'Attacco primo piano del dado (attacco secondo piano di legno)
        v3d.VettoriSpazio_cond.copia_vettore_e_fissa_lunghezza(v_gam, v2, vis3d_na_51_bul_altezzadado_(dianom))
        ' p6 = p5 + h bounds the nut drawn after p5, which itself lies spespias past p3.
        v3d.VettoriSpazio_cond.puntopiuvettore(p5, p6, v2)

        'primo attacco del piatto
        v3d.VettoriSpazio_cond.copia_vettore_e_fissa_lunghezza(v_gam, v2, spesmalta)
        ' p8 = p5 + spesmalta is where the upper shank ends and the lower shank starts.
        v3d.VettoriSpazio_cond.puntopiuvettore(p5, p8, v2)

        'Vettori del gambo
        If spespiatto > 0 Then 'Vecchia gestione
            ' Plate case: p2 is spespiatto past p7 and p1 another sbordinf past p2, so the lower
            ' shank p8–p1 runs straight through the plate p7–p2.
            v3d.VettoriSpazio_cond.copia_vettore_e_fissa_lunghezza(v_gam, v2, spespiatto)
            v3d.VettoriSpazio_cond.puntopiuvettore(p7, p2, v2)

            v3d.VettoriSpazio_cond.copia_vettore_e_fissa_lunghezza(v_gam, v2, sbordinf)
            v3d.VettoriSpazio_cond.puntopiuvettore(p2, p1, v2)

        ElseIf spespiatto = -1 Then 'Nuova gestione Piatto UPN
            ' Hook case: the local axes of segment p4–p7 turned by orientamento give v6, the
            ' sideways direction of the hook; v4 and v7 are not read afterwards.
            v3d.VettoriSpazio_cond.cad3d_versoriSistemaLocalAsta(p4, p7, orientamento, v4, v6, v7)
            ' p2 sits 2 × latopiatto sideways from p7, and p1 comes back sbordinf toward the top:
            ' with latopiatto 40 and sbordinf 30, p2 is 80 sideways from p7 and p1 is 30 back from
            ' p2.
            v3d.VettoriSpazio_cond.copia_vettore_e_fissa_lunghezza(v6, v2, 2 * latopiatto)
            v3d.VettoriSpazio_cond.puntopiuvettore(p7, p2, v2)
            v3d.VettoriSpazio_cond.copia_vettore_e_fissa_lunghezza(v_gam, v2, -sbordinf)
            v3d.VettoriSpazio_cond.puntopiuvettore(p2, p1, v2)

            ' v5 is latopiatto sideways and latopiatto along the axis from p7 (40 and 40 in the
            ' example) and is passed to the curved extrusion p7–p2 as its extra point.
            v3d.VettoriSpazio_cond.copia_vettore_e_fissa_lunghezza(v6, v2, latopiatto)
            v3d.VettoriSpazio_cond.puntopiuvettore(p7, v5, v2)
            v3d.VettoriSpazio_cond.copia_vettore_e_fissa_lunghezza(v_gam, v2, latopiatto)
            v3d.VettoriSpazio_cond.puntopiuvettore(v5, v5, v2)
        End If

        'CREAZIONE SEZIONI
        If punse_gam = -1 Then
            ' The sections are built only when punse_gam is -1; a caller passing an existing
            ' punse_gam skips them all and relies on also supplying punse_dad, plus punse_pia for
            ' the plate case. Each section gets vis3d_db_31_sezioni_numero as its number, and the
            ' returned ritorno is turned into a pointer; a zero at either step ends the routine.
            vis3d_db_50_sezione_inserisci_cerchio(vis3d_db_31_sezioni_numero,
                                                  dianom, ritorno,
                                                  "|oggetto=" & descrizionetirafondo & "|" &
                                                  "estruso=gambo|")
            If ritorno = 0 Then Exit Sub
            punse_gam = vis3d_db_50_sezione_puntatore_(ritorno)
            If ritorno = 0 Then Exit Sub

            vis3d_db_50_sezione_inserisci_poligono(vis3d_db_31_sezioni_numero,
                                                  vis3d_na_51_bul_diametrodado_(dianom), 6, ritorno, 0, "|oggetto=" & descrizionetirafondo & "|" &
                                                 "estruso=dado|")
            If ritorno = 0 Then Exit Sub
            punse_dad = vis3d_db_50_sezione_puntatore_(ritorno)
            If ritorno = 0 Then Exit Sub

            ' The plate section is a latopiatto square and is made only in the plate case; the
            ' hook reuses the shank circle.
            If spespiatto > 0 Then
                vis3d_db_50_sezione_inserisci_rettangolo(vis3d_db_31_sezioni_numero,
                                                      latopiatto, latopiatto, ritorno, "|oggetto=" & descrizionetirafondo & "|" &
                                                                                                                    "estruso=piatto|")
                If ritorno = 0 Then Exit Sub
                punse_pia = vis3d_db_50_sezione_puntatore_(ritorno)
                If ritorno = 0 Then Exit Sub
            End If
        End If
        'CREAZIONE oggetto
        'testa
        vis3d_db_50_estruso_inserisci(punse_dad, 0, a1, a2, VIS3D_NA_30_TF_COLEST, "|oggetto=" & descrizionetirafondo & "|" & "estruso=dado|", ritorno, -1, 1, 1, 0, 0, 0, 0, 0, Nothing)
        ' Second piece of the top stack, a2 to p3; together with a1–a2 it spans two nut heights.
        vis3d_db_50_estruso_inserisci(punse_dad, 0, a2, p3, VIS3D_NA_30_TF_COLEST, "|oggetto=" & descrizionetirafondo & "|" & "estruso=dado|", ritorno, -1, 1, 1, 0, 0, 0, 0, 0, Nothing)


        'estruso tirafondo
        vis3d_db_50_estruso_inserisci(punse_dad, 0, p5, p6, VIS3D_NA_30_TF_COLEST, "|oggetto=" & descrizionetirafondo & "|" & "estruso=dado|", ritorno, -1, 1, 1, 0, 0, 0, 0, 0, Nothing)

        'estruso gambo
        vis3d_db_50_estruso_inserisci(punse_gam, 0, p4, p8, VIS3D_NA_30_TF_COLEST, "|oggetto=" & descrizionetirafondo & "|" & "estruso=gambosup|", ritorno, -1, 1, 1, 0, 0, 0, 0, 0, Nothing)


        ' Lower shank: in the plate case it runs through the plate to p1. In the hook case it has
        ' three parts: straight to p7, the tip p2–p1, and the curve p7–p2 with v5 as extra point
        ' and type 1. Otherwise it runs straight to p7. Only the plate extrusion takes
        ' orientamento.
        If spespiatto > 0 Then
            vis3d_db_50_estruso_inserisci(punse_gam, 0, p8, p1, VIS3D_NA_30_TF_COLINT, "|oggetto=" & descrizionetirafondo & "|" & "estruso=gamboinf|", ritorno, -1, 1, 1, 0, 0, 0, 0, 0, Nothing)
            vis3d_db_50_estruso_inserisci(punse_pia, orientamento, p7, p2, VIS3D_NA_30_TF_COLINT, "|oggetto=" & descrizionetirafondo & "|" & "estruso=piatto|", ritorno, -1, 1, 1, 0, 0, 0, 0, 0, Nothing)
        ElseIf spespiatto = -1 Then
            vis3d_db_50_estruso_inserisci(punse_gam, 0, p8, p7, VIS3D_NA_30_TF_COLINT, "|oggetto=" & descrizionetirafondo & "|" & "estruso=gamboinf|", ritorno, -1, 2, 2, 0, 0, 0, 0, 0, Nothing)
            vis3d_db_50_estruso_inserisci(punse_gam, 0, p2, p1, VIS3D_NA_30_TF_COLINT, "|oggetto=" & descrizionetirafondo & "|" & "estruso=gambosbo|", ritorno, -1, 2, 1, 0, 0, 0, 0, 0, Nothing)
            vis3d_db_50_estruso_inserisci(punse_gam, 0, p7, p2, VIS3D_NA_30_TF_COLINT, "|oggetto=" & descrizionetirafondo & "|" & "estruso=gambocurvo|", ritorno, -1, 2, 2, 0, 0, 0, 0, 1, v5)
        Else
            vis3d_db_50_estruso_inserisci(punse_gam, 0, p8, p7, VIS3D_NA_30_TF_COLINT, "|oggetto=" & descrizionetirafondo & "|" & "estruso=gamboinf|", ritorno, -1, 1, 1, 0, 0, 0, 0, 0, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Draws a bolt as head a1–p1, shank p1–a3 and nut p2–a2. With dianom 16 and p2 at 30 along the
    ''' axis from p1: head from −10.4 to 0, nut from 30 to 42.8, shank from 0 to 50.8, whose last 8
    ''' stick out past the nut. Head and nut have the same hexagon size but separate sections. All
    ''' three sections are created only when punse_tes is -1.
    ''' </summary>
    Public Sub vis3d_na_50_oggetto_inserisci_bullone(
                                   ByVal dianom As Double,
                                   ByVal p1() As Double,
                                   ByVal p2() As Double,
                                   ByRef ritorno As Integer,
                                   Optional ByVal descrzionebullone As String = "bullone",
                                   Optional ByRef punse_tes As Integer = -1,
                                   Optional ByRef punse_gam As Integer = -1,
                                   Optional ByRef punse_dad As Integer = -1)
        Dim v1() As Double
        Dim v2() As Double
        Dim a1() As Double
        Dim a2() As Double
        Dim a3() As Double

        ReDim v1(2)
        ReDim v2(2)
        ReDim a1(2)
        ReDim a2(2)
        ReDim a3(2)

        'versore()
        v3d.VettoriSpazio_cond.versore_da_segmento(p1, p2, v1)

        'attacco base testa 
        v3d.VettoriSpazio_cond.copia_vettore_e_fissa_lunghezza(v1, v2, -vis3d_na_51_bul_altezzatesta_(dianom))
        v3d.VettoriSpazio_cond.puntopiuvettore(p1, a1, v2)

        'attacco piano testa e inizio gambo
        v3d.VettoriSpazio_cond.copia_vettore_e_fissa_lunghezza(v1, v2, vis3d_na_51_bul_altezzadado_(dianom))
        ' a2 is measured from p2, so the nut starts at p2 whatever the distance between p1 and p2.
        v3d.VettoriSpazio_cond.puntopiuvettore(p2, a2, v2)

        'attacco piano dado e fuoriuscita
        v3d.VettoriSpazio_cond.copia_vettore_e_fissa_lunghezza(v1, v2, vis3d_na_51_bul_fuoriuscita_(dianom))
        v3d.VettoriSpazio_cond.puntopiuvettore(a2, a3, v2)

        'CREAZIONE SEZIONI
        If punse_tes = -1 Then
            vis3d_db_50_sezione_inserisci_poligono(vis3d_db_31_sezioni_numero, vis3d_na_51_bul_diametrodado_(dianom), 6, ritorno, 0, "|oggetto=" & descrzionebullone & "|estruso=testa|")
            If ritorno = 0 Then Exit Sub
            punse_tes = vis3d_db_50_sezione_puntatore_(ritorno)
            If ritorno = 0 Then Exit Sub
            vis3d_db_50_sezione_inserisci_cerchio(vis3d_db_31_sezioni_numero, dianom, ritorno, "|oggetto=" & descrzionebullone & "|estruso=gambo|")
            If ritorno = 0 Then Exit Sub
            punse_gam = vis3d_db_50_sezione_puntatore_(ritorno)
            If ritorno = 0 Then Exit Sub
            vis3d_db_50_sezione_inserisci_poligono(vis3d_db_31_sezioni_numero, vis3d_na_51_bul_diametrodado_(dianom), 6, ritorno, 0, "|oggetto=" & descrzionebullone & "|estruso=dado|")
            If ritorno = 0 Then Exit Sub
            punse_dad = vis3d_db_50_sezione_puntatore_(ritorno)
            If ritorno = 0 Then Exit Sub
        End If
        'CREAZIONE oggetto
        'testa
        vis3d_db_50_estruso_inserisci(punse_tes, 0, a1, p1, VIS3D_NA_30_BUL_COLORE, "|oggetto=" & descrzionebullone & "|estruso=testa|", ritorno, -1, 1, 1, 0, 0, 0, 0, 0, Nothing)

        'gambo
        vis3d_db_50_estruso_inserisci(punse_gam, 0, p1, a3, VIS3D_NA_30_BUL_COLORE, "|oggetto=" & descrzionebullone & "|estruso=gambo|", ritorno, -1, 1, 1, 0, 0, 0, 0, 0, Nothing)

        'dado
        vis3d_db_50_estruso_inserisci(punse_dad, 0, p2, a2, VIS3D_NA_30_BUL_COLORE, "|oggetto=" & descrzionebullone & "|estruso=dado|", ritorno, -1, 1, 1, 0, 0, 0, 0, 0, Nothing)
    End Sub

    ''' <summary>
    ''' Draws a profile along p0–p1. Its section comes from the profile data through
    ''' vis3d_na_51_sezione_inserisci_profilo unless punsez is supplied. The end rotations, tipo and
    ''' p2 pass straight through to the extrusion together with orientamento.
    ''' </summary>
    Public Sub vis3d_na_50_oggetto_inserisci_profilo(
                ByVal p0() As Double,
                ByVal p1() As Double,
                ByVal datPro As profili.datiProfilo,
                ByVal orientamento As Double,
                ByRef ritorno As Integer,
                Optional ByVal descrzioneprofilo As String = "profilo",
                Optional ByRef punsez As Integer = -1,
                Optional ByVal colpro As Integer = -1,
                Optional ByVal colini As Integer = -1,
                Optional ByVal colfin As Integer = -1,
                Optional ByVal origine As Integer = -1,
                Optional ByVal rotaz0_Z As Double = 0,
                Optional ByVal rotaz0_Y As Double = 0,
                Optional ByVal rotaz1_Z As Double = 0,
                Optional ByVal rotaz1_Y As Double = 0,
                Optional ByVal tipo As Integer = 0,
                Optional ByVal p2() As Double = Nothing)

        'CREAZIONE SEZIONI
        If punsez = -1 Then
            vis3d_na_51_sezione_inserisci_profilo(vis3d_db_31_sezioni_numero, datPro, ritorno, "|oggetto=" & descrzioneprofilo & "|", origine)
            If ritorno = 0 Then Exit Sub
            punsez = vis3d_db_50_sezione_puntatore_(ritorno)
            If ritorno = 0 Then Exit Sub
        End If
        If colpro = -1 Then colpro = VIS3D_NA_30_PRO_COLORE
        If colini = -1 Then colini = VIS3D_NA_30_FACCIA_SEZIONATA
        If colfin = -1 Then colfin = VIS3D_NA_30_FACCIA_SEZIONATA
        'CREAZIONE oggetto

        vis3d_db_50_estruso_inserisci(punsez, orientamento, p0, p1, colpro, "|oggetto=" & descrzioneprofilo & "|", ritorno, -1, colini, colfin, rotaz0_Z, rotaz0_Y, rotaz1_Z, rotaz1_Y, tipo, p2)

    End Sub


    ''' <summary>
    ''' Draws a weld along p0–p1 with a section of radius raggio chosen by tipo: a quarter circle, a
    ''' half circle, or an arc with opening apertura, which is read only when tipo is neither 0 nor
    ''' 1.
    ''' </summary>
    Public Sub vis3d_na_50_oggetto_inserisci_saldatura(
                ByVal p0() As Double,
                ByVal p1() As Double,
                ByVal tipo As Integer,      '0 per quarto di cerchio; 1 per semicerchio; > 1 per angolo ci cerchio
                ByVal orientamento As Double,
                ByRef ritorno As Integer,
                Optional ByVal descrzionesaldatura As String = "saldatura",
                Optional ByVal raggio As Double = 10,
                Optional ByRef punsez As Integer = -1,
                Optional ByVal apertura As Double = 45)

        'CREAZIONE SEZIONI
        If punsez = -1 Then
            If tipo = 0 Then
                vis3d_db_50_sezione_inserisci_quarto_di_cerchio(vis3d_db_31_sezioni_numero, raggio, ritorno, "|oggetto=" & descrzionesaldatura & "|")
                If ritorno = 0 Then Exit Sub
            ElseIf tipo = 1 Then
                vis3d_db_50_sezione_inserisci_semicerchio(vis3d_db_31_sezioni_numero, raggio, ritorno, "|oggetto=" & descrzionesaldatura & "|")
                If ritorno = 0 Then Exit Sub
            Else
                vis3d_db_50_sezione_inserisci_arco_di_cerchio(vis3d_db_31_sezioni_numero, raggio, apertura, ritorno, "|oggetto=" & descrzionesaldatura & "|")
                If ritorno = 0 Then Exit Sub
            End If
            punsez = vis3d_db_50_sezione_puntatore_(ritorno)
            If ritorno = 0 Then Exit Sub
        End If
        'CREAZIONE oggetto
        vis3d_db_50_estruso_inserisci(punsez, orientamento, p0, p1, VIS3DNA_30_SAL_COLORE, "|oggetto=" & descrzionesaldatura & "|", ritorno, -1, 1, 1, 0, 0, 0, 0, 0, Nothing)

    End Sub

    ''' <summary>
    ''' Joins the temporary directory, a backslash, the INI file name and _vis3d.tmp: for an INI
    ''' name calc the result is dirTem\calc_vis3d.tmp.
    ''' </summary>
    Function vis3d_na_50_nomefile_() As String
        vis3d_na_50_nomefile_ = p_gest.gest.Gestionale.ge2_dir.dirTem & "\" & p_gest.gest.Gestionale.ge2_INIFILE & VIS3D_NA_VIS3D_ESTENSIONENOME
    End Function
    ''' <summary>
    ''' CreaProfilo fills np, nppve, ve, vi and sp from the profile data, which are imported as
    ''' section punsez under the profile's name before its origin is set. The arrays have fixed
    ''' bounds of 10 and 200. ritorno is set to 1 and left so, so the caller's zero checks after
    ''' this call do not stop it.
    ''' </summary>
    Private Sub vis3d_na_51_sezione_inserisci_profilo(
ByVal punsez As Integer,
ByVal datPro As profili.datiProfilo,
ByRef ritorno As Integer,
Optional ByVal descrizione As String = "non_presente",
Optional origine As Integer = -1)
        Dim np As Integer
        Dim nve As Integer
        Dim nppve(10) As Integer
        Dim ve As Double(,) = New Double(10, 200) {}
        Dim vi As Double(,) = New Double(10, 200) {}
        Dim sp As Double(,) = New Double(10, 200) {}
        ritorno = 1

        '****CREAZIONE PROFILO
        profili.legProf_cond.CreaProfilo(datPro, np, nppve, ve, vi, sp)

        vis3d_db_50_sezione_importa(punsez, np, nppve, ve, vi, sp, descrizione, datPro.Nome, 1)
        vis3d_db_50_sezione_origine_imposta(punsez, origine)

    End Sub

    ''' <summary>
    ''' Each size function multiplies the nominal diameter by its module coefficient, so changing a
    ''' coefficient resizes every bolt and anchor drawn afterwards.
    ''' </summary>
    Private Function vis3d_na_51_bul_altezzatesta_(dianom As Double) As Double
        vis3d_na_51_bul_altezzatesta_ = VIS3D_NA_30_BUL_ALTEZZATESTA * dianom
    End Function
    Public Function vis3d_na_51_bul_altezzadado_(dianom As Double) As Double
        vis3d_na_51_bul_altezzadado_ = VIS3D_NA_30_BUL_ALTEZZADADO * dianom
    End Function
    Public Function vis3d_na_51_bul_fuoriuscita_(dianom As Double) As Double
        vis3d_na_51_bul_fuoriuscita_ = VIS3D_NA_30_BUL_FUORIUSCITA * dianom
    End Function
    Public Function vis3d_na_51_bul_diametrodado_(dianom As Double) As Double
        vis3d_na_51_bul_diametrodado_ = VIS3D_NA_30_BUL_DIAMETRODADO * dianom
    End Function

End Module
