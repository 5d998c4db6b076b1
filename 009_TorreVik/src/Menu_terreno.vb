''' <summary>
''' Provides the dialog for editing the two terrain profiles stored in the shared TRF1_prf_M_*
''' arrays (back, "monte") and TRF1_prf_V_* arrays (front, "valle"). Each profile is a list of x/z
''' points, and segment i joins point i to point i+1. Every editing handler runs in the same order:
''' m_prc.BackUpCrea, then the array change (translation, rotation, segment inclination or length,
''' or adding or removing a point), then the matching grid refresh and RidisegnaTutto, and for
''' segment edits a redraw of the selected-segment highlight. The back profile extends toward
''' increasing x and the front profile toward decreasing x, so each V routine mirrors its M twin
''' with the signs flipped.
''' </summary>
Public Class Menu_terreno

#Region "Variabili Locali"
    ''' <summary>
    ''' Owner form that receives backups, grid refreshes and redraws. It must be set through
    ''' FormPrincipale before Load, because Load and every handler use it without a null check.
    ''' </summary>
    Private m_prc As Principale
    Private m_DisattivaEvento As Boolean = True
#End Region

#Region "Proprieta"

    Public Property FormPrincipale() As Principale
        Get
            Return m_prc
        End Get
        Set(ByVal value As Principale)
            m_prc = value
        End Set
    End Property
#End Region

#Region "Costruttore"
    Public Sub New()


        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        MideVan.WGui.ScalaFontDpi(Me, 96)
        ' Passing False means that for a language code other than en or fr, the texts set by
        ' InitializeComponent are left unchanged.
        AggiornaLingua(False)

    End Sub
#End Region

#Region "Funzioni Pubbliche"

    ''' <summary>
    ''' Compares the language code case-insensitively, so "EN" and "Fr" also match. Italian texts
    ''' are written only when forza is True and the code is neither en nor fr.
    ''' </summary>
    Public Sub AggiornaLingua(ByVal forza As Boolean)
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then

            AggiornaLinguaEn()

        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            AggiornaLinguaFr()
        ElseIf forza Then
            AggiornaLinguaIt()
        End If

    End Sub
    Private Sub AggiornaLinguaIt()
        Label89.Text = "z ="
        Label90.Text = "x ="
        Label87.Text = "z ="
        Label86.Text = "x ="
        Label91.Text = "trasla il profilo di VALLE di:"
        Label88.Text = "trasla il profilo di MONTE di:"
        Label53.Text = "- Traslazioni -"

        ToolTip1.SetToolTip(Me.bt_tr_v_meno, "elimina tratto verso valle")
        ToolTip1.SetToolTip(Me.bt_tr_v_piu, "aggiungi tratto verso valle")
        ToolTip1.SetToolTip(Me.bt_tr_m_meno, "elimina tratto verso monte")
        ToolTip1.SetToolTip(Me.bt_tr_m_piu, "aggiungi tratto verso monte")

        Label3.Text = "inclinazioni e lunghezze singoli tratti:"

        Label1.Text = "- Rotazioni e lunghezze-"
        Label5.Text = "tratto:"
        Label2.Text = "ruota il profilo di MONTE di:"
        Label4.Text = "ruota il profilo di VALLE di:"
        Label8.Text = "inclinazione:"
        Label9.Text = "lunghezza:"
        Me.Text = "Profili del Terreno"
    End Sub
    Private Sub AggiornaLinguaEn()
        Label89.Text = "z ="
        Label90.Text = "x ="
        Label87.Text = "z ="
        Label86.Text = "x ="
        Label91.Text = "FRONT profile's translation:"
        Label88.Text = "BACK profile's translation:"
        Label53.Text = "- Translations -"

        ToolTip1.SetToolTip(Me.bt_tr_v_meno, "delete front segment")
        ToolTip1.SetToolTip(Me.bt_tr_v_piu, "add front segment")
        ToolTip1.SetToolTip(Me.bt_tr_m_meno, "delete back segment")
        ToolTip1.SetToolTip(Me.bt_tr_m_piu, "add back segment")


        Label3.Text = "inclination and length of each segment:"

        Label1.Text = "- Rotation and length-"
        Label5.Text = "segment:"
        Label2.Text = "rotate the BACK soil profile by:"
        Label4.Text = "rotate the FRONT soil profile by:"
        Label8.Text = "inclination:"
        Label9.Text = "length:"
        Me.Text = "Soil's profiles"

    End Sub
    Private Sub AggiornaLinguaFr()
        Label89.Text = "z ="
        Label90.Text = "x ="
        Label87.Text = "z ="
        Label86.Text = "x ="
        Label91.Text = "déplacer le profil AVANT:"
        Label88.Text = "déplacer le profil ARRIÈRE:"
        Label53.Text = "- Déplacement -"

        ToolTip1.SetToolTip(Me.bt_tr_v_meno, "supprimer le segment avant")
        ToolTip1.SetToolTip(Me.bt_tr_v_piu, "ajouter un segment avant")
        ToolTip1.SetToolTip(Me.bt_tr_m_meno, "supprimer le segment arrière")
        ToolTip1.SetToolTip(Me.bt_tr_m_piu, "ajouter un segment à l'arrière")

        Label3.Text = "inclinaison et longueur de chaque segment:"

        Label1.Text = "- Rotation et longueur-"
        Label5.Text = "segment:"
        Label2.Text = "faire pivoter le profil de sol ARRIÈRE par:"
        Label4.Text = "faire pivoter le profil de sol AVANT par:"
        Label8.Text = "inclination:"
        Label9.Text = "longueur:"
        Me.Text = "Profils du sol"

    End Sub


    ''' <summary>
    ''' Applies the back-profile translation using the values currently stored in both coordinate
    ''' controls.
    ''' </summary>
    Private Sub Button21_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        AggiornaProfiloMonte(c_ter_prfM_trasl_x.NumValore, c_ter_prfM_trasl_z.NumValore)
    End Sub

    ''' <summary>
    ''' Same as Button21_Click, but for the front profile.
    ''' </summary>
    Private Sub Button42_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        AggiornaProfiloValle(c_ter_prfV_trasl_x.NumValore, c_ter_prfV_trasl_z.NumValore)

    End Sub

    ''' <summary>
    ''' The edited axis takes e.ValoreNuovo, the value being entered, while the other axis is read
    ''' from its control's current NumValore. The three sibling handlers below follow the same
    ''' pattern.
    ''' </summary>
    Private Sub c_ter_prfM_trasl_x_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_ter_prfM_trasl_x.ISNumTextChanging

        e.ConsentiModifica = True
        AggiornaProfiloMonte(e.ValoreNuovo, c_ter_prfM_trasl_z.NumValore)


    End Sub

    Private Sub c_ter_prfM_trasl_z_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_ter_prfM_trasl_z.ISNumTextChanging

        e.ConsentiModifica = True
        AggiornaProfiloMonte(c_ter_prfM_trasl_x.NumValore, e.ValoreNuovo)


    End Sub


    Private Sub c_ter_prfV_trasl_x_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_ter_prfV_trasl_x.ISNumTextChanging

        e.ConsentiModifica = True
        AggiornaProfiloValle(e.ValoreNuovo, c_ter_prfV_trasl_z.NumValore)

    End Sub

    Private Sub c_ter_prfV_trasl_z_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_ter_prfV_trasl_z.ISNumTextChanging

        e.ConsentiModifica = True
        AggiornaProfiloValle(c_ter_prfV_trasl_x.NumValore, e.ValoreNuovo)

    End Sub

    ''' <summary>
    ''' BackUpCrea runs before TraslaTerrenoM changes the arrays, so the backup holds the state
    ''' before the edit. The grid is refreshed before RidisegnaTutto so both show the translated
    ''' points.
    ''' </summary>
    Private Sub AggiornaProfiloMonte(ByVal dx As Double, ByVal dy As Double)
        m_prc.BackUpCrea()
        TraslaTerrenoM(dx, dy)
        m_prc.AggiornaGriliaPrfMonte()

        m_prc.RidisegnaTutto()

    End Sub

    ''' <summary>
    ''' Front-profile counterpart of AggiornaProfiloMonte, with the same call order.
    ''' </summary>
    Private Sub AggiornaProfiloValle(ByVal dx As Double, ByVal dy As Double)
        m_prc.BackUpCrea()
        TraslaTerrenoV(dx, dy)
        m_prc.AggiornaGriliaPrfValle()
        m_prc.RidisegnaTutto()

    End Sub

    ''' <summary>
    ''' Rotates the back profile by the entered value, using the same backup, change, grid and
    ''' redraw sequence as the translations.
    ''' </summary>
    Private Sub CtrNumero2_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles CtrNumero2.ISNumTextChanging

        e.ConsentiModifica = True
        m_prc.BackUpCrea()


        RuotaTerrenoM(e.ValoreNuovo)
        m_prc.AggiornaGriliaPrfMonte()
        m_prc.RidisegnaTutto()

    End Sub

    ''' <summary>
    ''' Rotates the front profile and refreshes the front grid.
    ''' </summary>
    Private Sub CtrNumero3_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles CtrNumero3.ISNumTextChanging

        e.ConsentiModifica = True
        e.ConsentiModifica = True
        m_prc.BackUpCrea()

        RuotaTerrenoV(e.ValoreNuovo)
        m_prc.AggiornaGriliaPrfValle()
        m_prc.RidisegnaTutto()

    End Sub
#End Region

#Region "Subroutine e function Pubbliche e di utilita"
    ''' <summary>
    ''' Fills each combo with labels "1" to "num-1", one per segment, and clamps the requested index
    ''' to the last segment. Example: with 5 points the items are 1..4, and indM = 7 selects index
    ''' 3. BeginUpdate/EndUpdate keep the combo from repainting while items are rebuilt.
    ''' </summary>
    Public Sub AggiornaElencoTratti(ByVal indM As Integer, ByVal indV As Integer)
        cb_tr_M.BeginUpdate()
        cb_tr_M.Items.Clear()
        For i As Integer = 0 To TRF1_prf_M_num - 2
            cb_tr_M.Items.Add(String.Format("{0}", i + 1))
        Next
        If indM > TRF1_prf_M_num - 2 Then
            cb_tr_M.SelectedIndex = TRF1_prf_M_num - 2
        Else
            cb_tr_M.SelectedIndex = indM
        End If
        cb_tr_M.EndUpdate()

        cb_tr_V.BeginUpdate()
        cb_tr_V.Items.Clear()
        For i As Integer = 0 To TRF1_prf_V_num - 2
            cb_tr_V.Items.Add(String.Format("{0}", i + 1))
        Next
        If indV > TRF1_prf_V_num - 2 Then
            cb_tr_V.SelectedIndex = TRF1_prf_V_num - 2
        Else
            cb_tr_V.SelectedIndex = indV
        End If
        cb_tr_V.EndUpdate()

    End Sub

#End Region

    ''' <summary>
    ''' Redraws the main drawing when the dialog closes, so the view shows the current profile
    ''' state.
    ''' </summary>
    Private Sub Menu_terreno_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        m_prc.RidisegnaTutto()

    End Sub

    ''' <summary>
    ''' Starts with the first segment of each profile selected. The back-profile controls get
    ''' ParColor(7) and the front ones ParColor(8), the same colors DisegnaTrattoSelM/V use for the
    ''' highlight.
    ''' </summary>
    Private Sub Menu_terreno_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        AggiornaElencoTratti(0, 0)

        m_prc.RidisegnaTutto()

        inc_tr_M.BackColor = g_dp.ParGlo(0).ParColor(7)
        lb_M.BackColor = g_dp.ParGlo(0).ParColor(7)
        lng_tr_M.BackColor = g_dp.ParGlo(0).ParColor(7)
        bt_tr_m_piu.BackColor = g_dp.ParGlo(0).ParColor(7)
        bt_tr_m_meno.BackColor = g_dp.ParGlo(0).ParColor(7)

        inc_tr_V.BackColor = g_dp.ParGlo(0).ParColor(8)
        lb_V.BackColor = g_dp.ParGlo(0).ParColor(8)
        lng_tr_V.BackColor = g_dp.ParGlo(0).ParColor(8)
        bt_tr_v_piu.BackColor = g_dp.ParGlo(0).ParColor(8)
        bt_tr_v_meno.BackColor = g_dp.ParGlo(0).ParColor(8)

    End Sub

    ''' <summary>
    ''' Accepts only indexes 0..num-2, the valid segment range. It first writes the segment's
    ''' inclination and length into the edit controls, and only then draws the highlight.
    ''' </summary>
    Public Sub DisegnaTrattoSelM(ByVal dis As MideVan.ICadDisegno, ByVal ind As Integer)
        If ind < 0 Then Exit Sub
        If ind >= TRF1_prf_M_num - 1 Then Exit Sub
        Dim p1 As MideVan.G2dPunto = New MideVan.G2dPunto(TRF1_prf_M_x(ind), TRF1_prf_M_z(ind))
        Dim p2 As New MideVan.G2dPunto(TRF1_prf_M_x(ind + 1), TRF1_prf_M_z(ind + 1))
        Dim vet As MideVan.G2dVettore = New MideVan.G2dVettore(p1, p2)
        ' The angle is computed from p1, the point level with p1 directly above or below p2, and
        ' p2, then converted from radians to degrees.
        inc_tr_M.NumValore = MideVan.G2d.Angolo(p1, New MideVan.G2dPunto(p2.x, p1.y), p2) * 180.0 / Math.PI
        ' This is the horizontal extent of the segment, not its slanted length. The back profile
        ' runs toward increasing x, so the value is p2.x - p1.x.
        lng_tr_M.NumValore = p2.x - p1.x
        'inizio
        If TRF1_prf_M_num <= 2 Then Exit Sub
        'svuota livello attivo precedente
        dis.SvuotaLivelloAttivo()
        'imposta stile
        Dim styletratto As MideVan.CadStileTratto = dis.Stili.AggiungiStileTratto(0.8, True)
        ' Clears the active layer and draws the selected segment with a 0.8 style in the
        ' back-profile color. With two points or fewer the method returns before drawing.
        Dim col As System.Drawing.Color = g_dp.ParGlo(0).ParColor(7)
        Dim col2 As System.Drawing.Color = g_dp.ParGlo(0).ParColor(8)
        'disegna trattoteria per punti - da attivi senza stile
        dis.AggiungiSegmento(p1, p2, , col, styletratto.Indice)
    End Sub

    ''' <summary>
    ''' Front-profile counterpart of DisegnaTrattoSelM. The highlight uses ParColor(8).
    ''' </summary>
    Public Sub DisegnaTrattoSelV(ByVal dis As MideVan.ICadDisegno, ByVal ind As Integer)
        If ind < 0 Then Exit Sub
        If ind >= TRF1_prf_V_num - 1 Then Exit Sub
        Dim p1 As MideVan.G2dPunto = New MideVan.G2dPunto(TRF1_prf_V_x(ind), TRF1_prf_V_z(ind))
        Dim p2 As New MideVan.G2dPunto(TRF1_prf_V_x(ind + 1), TRF1_prf_V_z(ind + 1))
        Dim vet As MideVan.G2dVettore = New MideVan.G2dVettore(p1, p2)
        inc_tr_V.NumValore = MideVan.G2d.Angolo(p1, New MideVan.G2dPunto(p2.x, p1.y), p2) * 180.0 / Math.PI
        ' The front profile runs toward decreasing x, so its horizontal length is p1.x - p2.x,
        ' which is positive for a well-formed profile.
        lng_tr_V.NumValore = p1.x - p2.x
        'inizio
        If TRF1_prf_V_num <= 2 Then Exit Sub
        'svuota livello attivo precedente
        dis.SvuotaLivelloAttivo()
        'imposta stile
        Dim styletratto As MideVan.CadStileTratto = dis.Stili.AggiungiStileTratto(0.8, True)
        Dim col As System.Drawing.Color = g_dp.ParGlo(0).ParColor(8)
        'disegna trattoteria per punti - da attivi senza stile
        dis.AggiungiSegmento(p1, p2, , col, styletratto.Indice)
    End Sub


    Private Sub cb_tr_M_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_tr_M.SelectedIndexChanged
        DisegnaTrattoSelM(m_prc.cad_principale, cb_tr_M.SelectedIndex)
    End Sub

    ''' <summary>
    ''' The highlight is redrawn after RidisegnaTutto so it is drawn after the full redraw rather
    ''' than being covered by it.
    ''' </summary>
    Private Sub inc_tr_M_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles inc_tr_M.ISNumTextChanging
        e.ConsentiModifica = True
        m_prc.BackUpCrea()
        ImpostaInclinazioneTrattoM(cb_tr_M.SelectedIndex, e.ValoreNuovo)
        m_prc.AggiornaGriliaPrfMonte()
        m_prc.RidisegnaTutto()
        DisegnaTrattoSelM(m_prc.cad_principale, cb_tr_M.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Moves only the segment's end point vertically, keeping its x, so the segment takes the
    ''' requested slope. Points after it are shifted by the same height so their own segments keep
    ''' their shape.
    ''' </summary>
    Public Sub ImpostaInclinazioneTrattoM(ByVal ind As Integer, ByVal incl As Double)
        If ind < 0 Then Exit Sub
        If ind >= TRF1_prf_M_num - 1 Then Exit Sub
        Dim quota_arrivo As Double = TRF1_prf_M_z(ind + 1)
        Dim p1 As MideVan.G2dPunto = New MideVan.G2dPunto(TRF1_prf_M_x(ind), TRF1_prf_M_z(ind))
        Dim p2 As New MideVan.G2dPunto(TRF1_prf_M_x(ind + 1), TRF1_prf_M_z(ind + 1))
        Dim pint As MideVan.G2dPunto = New MideVan.G2dPunto(0, 0)
        ' Unit direction along +x, rotated by incl degrees. The back profile advances toward +x.
        Dim vet As MideVan.G2dVettore = New MideVan.G2dVettore(1, 0)
        Dim vetup As MideVan.G2dVettore = New MideVan.G2dVettore(0, 1)
        vet.Ruota(incl * Math.PI / 180.0)
        ' Intersects the line from p1 along the rotated direction with the vertical line at x =
        ' p2.x. Example: p1 = (0,0), p2 = (10,3) and a 45° upward direction give pint = (10,10).
        ' When the lines do not meet (a vertical direction), nothing changes.
        If Not MideVan.G2d.IntersecaRette(p1, vet, New MideVan.G2dPunto(p2.x, p1.y), vetup, pint) Then Exit Sub

        TRF1_prf_M_x(ind + 1) = pint.x
        TRF1_prf_M_z(ind + 1) = pint.y
        ' Height change of the end point, 10 - 3 = 7 in the example. It is added to every later
        ' point, so segments ind+1 onward are moved rigidly.
        quota_arrivo = pint.y - quota_arrivo
        For i As Integer = ind + 2 To TRF1_prf_M_num - 1
            TRF1_prf_M_z(i) += quota_arrivo
        Next
    End Sub

    ''' <summary>
    ''' Sets the horizontal span of the segment to lung. Example: x(ind) = 0, x(ind+1) = 10 and lung
    ''' = 15 give dx = 5, so point ind+1 and every later point move +5 in x. z is untouched, so the
    ''' segment's inclination changes while later segments keep their shape.
    ''' </summary>
    Public Sub ImpostaLunghezzaTrattoM(ByVal ind As Integer, ByVal lung As Double)
        If ind < 0 Then Exit Sub
        If ind >= TRF1_prf_M_num - 1 Then Exit Sub

        Dim dx As Double = lung - (TRF1_prf_M_x(ind + 1) - TRF1_prf_M_x(ind))
        TRF1_prf_M_x(ind + 1) += dx
        For i As Integer = ind + 2 To TRF1_prf_M_num - 1
            TRF1_prf_M_x(i) += dx
        Next

    End Sub

    ''' <summary>
    ''' Mirror of ImpostaLunghezzaTrattoM for a profile that grows toward -x. Example: x(ind) = 0,
    ''' x(ind+1) = -10 and lung = 15 give dx = 5, so point ind+1 moves to -15 and later points shift
    ''' by -5.
    ''' </summary>
    Public Sub ImpostaLunghezzaTrattoV(ByVal ind As Integer, ByVal lung As Double)
        If ind < 0 Then Exit Sub
        If ind >= TRF1_prf_V_num - 1 Then Exit Sub

        Dim dx As Double = lung - (TRF1_prf_V_x(ind) - TRF1_prf_V_x(ind + 1))
        TRF1_prf_V_x(ind + 1) -= dx
        For i As Integer = ind + 2 To TRF1_prf_V_num - 1
            TRF1_prf_V_x(i) -= dx
        Next

    End Sub

    ''' <summary>
    ''' Same vertical-intersection method as ImpostaInclinazioneTrattoM, applied to the front
    ''' profile.
    ''' </summary>
    Public Sub ImpostaInclinazioneTrattoV(ByVal ind As Integer, ByVal incl As Double)
        If ind < 0 Then Exit Sub
        If ind >= TRF1_prf_V_num - 1 Then Exit Sub
        Dim quota_arrivo As Double = TRF1_prf_V_z(ind + 1)
        Dim p1 As MideVan.G2dPunto = New MideVan.G2dPunto(TRF1_prf_V_x(ind), TRF1_prf_V_z(ind))
        Dim p2 As New MideVan.G2dPunto(TRF1_prf_V_x(ind + 1), TRF1_prf_V_z(ind + 1))
        Dim pint As MideVan.G2dPunto = New MideVan.G2dPunto(0, 0)
        ' Starts from -x instead of +x because the front profile advances toward decreasing x.
        Dim vet As MideVan.G2dVettore = New MideVan.G2dVettore(-1, 0)
        Dim vetup As MideVan.G2dVettore = New MideVan.G2dVettore(0, 1)
        vet.Ruota(incl * Math.PI / 180.0)
        If Not MideVan.G2d.IntersecaRette(p1, vet, New MideVan.G2dPunto(p2.x, p1.y), vetup, pint) Then Exit Sub

        TRF1_prf_V_x(ind + 1) = pint.x
        TRF1_prf_V_z(ind + 1) = pint.y
        quota_arrivo = pint.y - quota_arrivo
        For i As Integer = ind + 2 To TRF1_prf_V_num - 1
            TRF1_prf_V_z(i) += quota_arrivo
        Next
    End Sub


    Private Sub cb_tr_V_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_tr_V.SelectedIndexChanged
        DisegnaTrattoSelV(m_prc.cad_principale, cb_tr_V.SelectedIndex)
    End Sub

    Private Sub inc_tr_V_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles inc_tr_V.ISNumTextChanging
        e.ConsentiModifica = True
        m_prc.BackUpCrea()
        ImpostaInclinazioneTrattoV(cb_tr_V.SelectedIndex, e.ValoreNuovo)
        m_prc.AggiornaGriliaPrfValle()
        m_prc.RidisegnaTutto()
        DisegnaTrattoSelV(m_prc.cad_principale, cb_tr_V.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Length edits follow the same backup, change, grid, redraw and highlight order as the
    ''' inclination edits.
    ''' </summary>
    Private Sub lng_tr_M_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles lng_tr_M.ISNumTextChanging
        e.ConsentiModifica = True
        m_prc.BackUpCrea()
        ImpostaLunghezzaTrattoM(cb_tr_M.SelectedIndex, e.ValoreNuovo)
        m_prc.AggiornaGriliaPrfMonte()
        m_prc.RidisegnaTutto()
        DisegnaTrattoSelM(m_prc.cad_principale, cb_tr_M.SelectedIndex)
    End Sub


    Private Sub lng_tr_V_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles lng_tr_V.ISNumTextChanging
        e.ConsentiModifica = True
        m_prc.BackUpCrea()
        ImpostaLunghezzaTrattoV(cb_tr_V.SelectedIndex, e.ValoreNuovo)
        m_prc.AggiornaGriliaPrfValle()
        m_prc.RidisegnaTutto()
        DisegnaTrattoSelV(m_prc.cad_principale, cb_tr_V.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Adds a point only while the back profile has fewer than 20 points. Afterwards it selects the
    ''' last segment, index num-2.
    ''' </summary>
    Private Sub bt_tr_m_piu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_tr_m_piu.Click
        If TRF1_prf_M_num >= 20 Then Exit Sub
        m_prc.BackUpCrea()
        AggiungiTrattoM()
        m_prc.AggiornaGriliaPrfMonte()
        m_prc.RidisegnaTutto()
        cb_tr_M.SelectedIndex = TRF1_prf_M_num - 2
    End Sub

    ''' <summary>
    ''' Keeps at least two points, which is one segment. It then selects the new last segment.
    ''' </summary>
    Private Sub bt_tr_m_meno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_tr_m_meno.Click
        If TRF1_prf_M_num <= 2 Then Exit Sub
        m_prc.BackUpCrea()
        EliminaTrattoM()
        m_prc.AggiornaGriliaPrfMonte()
        m_prc.RidisegnaTutto()
        cb_tr_M.SelectedIndex = TRF1_prf_M_num - 2
    End Sub

    ''' <summary>
    ''' Appends a point 50 units further along +x at the same z as the previous point, creating a
    ''' horizontal segment.
    ''' </summary>
    Public Sub AggiungiTrattoM()
        TRF1_prf_M_num = TRF1_prf_M_num + 1
        TRF1_prf_M_x(TRF1_prf_M_num - 1) = TRF1_prf_M_x(TRF1_prf_M_num - 2) + 50.0
        TRF1_prf_M_z(TRF1_prf_M_num - 1) = TRF1_prf_M_z(TRF1_prf_M_num - 2)
    End Sub

    ''' <summary>
    ''' Drops the last point by reducing the count only. Array entries beyond the count are not
    ''' cleared.
    ''' </summary>
    Public Sub EliminaTrattoM()
        TRF1_prf_M_num = TRF1_prf_M_num - 1
    End Sub

    ''' <summary>
    ''' Front-profile version of the add button, with the same 20-point limit.
    ''' </summary>
    Private Sub bt_tr_v_piu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_tr_v_piu.Click
        If TRF1_prf_V_num >= 20 Then Exit Sub
        m_prc.BackUpCrea()
        AggiungiTrattoV()
        m_prc.AggiornaGriliaPrfValle()
        m_prc.RidisegnaTutto()
        cb_tr_V.SelectedIndex = TRF1_prf_V_num - 2
    End Sub

    ''' <summary>
    ''' Front-profile version of the remove button, keeping at least two points.
    ''' </summary>
    Private Sub bt_tr_v_meno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_tr_v_meno.Click
        If TRF1_prf_V_num <= 2 Then Exit Sub
        m_prc.BackUpCrea()
        EliminaTrattoV()
        m_prc.AggiornaGriliaPrfValle()
        m_prc.RidisegnaTutto()
        cb_tr_V.SelectedIndex = TRF1_prf_V_num - 2
    End Sub


    ''' <summary>
    ''' Appends a point 50 units toward -x at the same z, because the front profile extends toward
    ''' decreasing x.
    ''' </summary>
    Public Sub AggiungiTrattoV()
        TRF1_prf_V_num = TRF1_prf_V_num + 1
        TRF1_prf_V_x(TRF1_prf_V_num - 1) = TRF1_prf_V_x(TRF1_prf_V_num - 2) - 50.0
        TRF1_prf_V_z(TRF1_prf_V_num - 1) = TRF1_prf_V_z(TRF1_prf_V_num - 2)
    End Sub

    ''' <summary>
    ''' Removes the last front point by decrementing the count only.
    ''' </summary>
    Public Sub EliminaTrattoV()
        TRF1_prf_V_num = TRF1_prf_V_num - 1
    End Sub

End Class
