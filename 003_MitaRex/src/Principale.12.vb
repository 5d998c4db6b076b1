' Drives the main form's 3D view and its project commands. A temporary polyline preview is drawn
' from the open point-entry form. Mouse positions become model points, slope triangles,
' trajectory, barrier or section indices through pick queries on c_dirx_3d, whose info text is
' parsed for the "sn" and "pn" keys. Control states are gathered into an OpzDisegno3D for drawing.
' The new, open, save and exit wrappers delegate to g_dp. Imports, the calculation and the export
' all refresh the controls and then redraw, with m_DisattivaEvento raised around the refresh so
' the Prog file methods here return at once while it is set.
Imports MideVan
Imports MideVan.XnaBase
Imports MideVan.OpenGl
Imports MideVan.OpenGl.Value
Imports MideVan.GeoMassi
Imports MideVan03

Partial Public Class Principale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a polyline from the stored vertices of m_of_pm3, optionally appends ptmp as its last
    ''' vertex, and draws the polyline, its z plane, its distances and the extra point. Every
    ''' element uses the same temporary id, "percorso" index 0. Nothing is drawn when no such form
    ''' is open or its FunzioneForm is empty.
    ''' </summary>
    Friend Sub CtrDisegnaCad3DTempPm3(ByVal ptmp As Nullable(Of G3dPunto))
        If (m_of_pm3 Is Nothing) Then Return
        If String.IsNullOrEmpty(m_of_pm3.FunzioneForm) Then Return
        ' With zero stored points the loop does not run, so the polyline holds only ptmp, if one
        ' is given.
        Dim nv As Integer = m_of_pm3.NumeroPunti
        Dim pm3 As New G3dPolilinea(nv)
        For iv As Integer = 0 To nv - 1
            pm3.Vertice(iv) = New G3dPunto( _
            m_of_pm3.PuntoX(iv), _
            m_of_pm3.PuntoY(iv), _
            m_of_pm3.PuntoZ(iv))
        Next
        ' Appended after the stored vertices, so with 3 stored points and ptmp the drawn polyline
        ' has 4 vertices, ptmp being the fourth.
        If (ptmp.HasValue) Then pm3.Aggiungi(ptmp.Value)
        ' All the draw calls below fill this one list, so the scene receives the whole preview in
        ' a single XnaScenaAggiungi call.
        Dim xls As New List(Of XnaElemento)
        Disegni.d3D_polilinea_evi(pm3, FormattaIdElementoTemp("percorso", 0), g_ri, xls)
        Disegni.d3D_piano_z_evi(pm3, FormattaIdElementoTemp("percorso", 0), g_ri, xls)
        Disegni.d3d_distanze_evi(pm3, FormattaIdElementoTemp("percorso", 0), xls)
        If (ptmp.HasValue) Then _
        Disegni.d3d_punto_evi(ptmp.Value, FormattaIdElementoTemp("percorso", 0), xls)
        c_dirx_3d.XnaScenaAggiungi(xls)
    End Sub

    ''' <summary>
    ''' Turns a pixel into a model point. A pick on drawn elements is tried first, with tolerance
    ''' 0.001 and no filter, and a hit returns its point and info. Otherwise the view ray at the
    ''' pixel (point pvis, direction vvis) is intersected with the horizontal plane through the
    ''' lowest z from ve3_z_minmax, with normal VersoreKz. For example, with zmin = 120 the plane is
    ''' z = 120. A result other than 1 from IntersecaRettaPiano gives False and a zero point.
    ''' </summary>
    Private Function CtrCadPuntoMouse( _
    ByVal ex As Integer, ByVal ey As Integer, ByRef pint As G3dPunto, ByRef info As String) As Boolean
        If c_dirx_3d.XnaRicercaInfo(ex, ey, False, True, 0.001F, Nothing, pint, info) Then Return True
        ' Cleared so a caller using the plane fallback does not read info left over from the
        ' failed pick.
        info = String.Empty
        Dim pvis As G3dPunto
        Dim vvis As G3dVettore
        c_dirx_3d.XnaRicercaInfo(ex, ey, pvis, vvis)
        Dim zmin As Double = 0R
        Dim zmax As Double = 0R
        g_db.ve3_z_minmax(zmin, zmax)
        If (G3d.IntersecaRettaPiano(pvis, vvis, New G3dPunto(0.0R, 0.0R, zmin), G3dVettore.VersoreKz, pint) = 1) Then Return True
        pint = G3dPunto.Zero
        Return False
    End Function

    ''' <summary>
    ''' Picks with the same small tolerance and no filter, then passes the hit point to
    ''' ve3_interseca_versante_, which fills itri and ilat and decides the result. Without a hit,
    ''' False is returned and itri and ilat are not assigned here.
    ''' </summary>
    Private Function CtrCadPuntoMouseTriangolo( _
   ByVal ex As Integer, ByVal ey As Integer, _
   ByRef itri As Integer, ByRef ilat As Integer) As Boolean
        Dim info As String = String.Empty
        Dim ptr As G3dPunto
        If c_dirx_3d.XnaRicercaInfo(ex, ey, False, True, 0.001F, Nothing, ptr, info) Then
            Return g_db.ve3_interseca_versante_(ptr.x, ptr.y, ptr.z, itri, ilat)
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns the index of the trajectory under the mouse, or -1 when nothing is hit, the "sn" key
    ''' is missing or its text is not an integer. Only elements whose IdRif starts with
    ''' "traiettoria", in any letter case, are candidates. The tolerance of 2.0 is much wider than
    ''' the 0.001 used by the other picks.
    ''' </summary>
    Private Function CtrCadPuntoMouseTraiettoria( _
    ByVal ex As Integer, ByVal ey As Integer) As Integer
        Dim info As String = String.Empty
        Dim ptr As G3dPunto
        Dim fnedi As Predicate(Of XnaElemento) =
            Function(elem As XnaElemento)
                Return elem.IdRif.StartsWith("traiettoria", StringComparison.InvariantCultureIgnoreCase)
            End Function
        If c_dirx_3d.XnaRicercaInfo(ex, ey, False, True, 2.0F, fnedi, ptr, info) Then
            Dim ink As String = String.Empty
            ' The value found for key "sn", with "=" as separator, is taken from the info text of
            ' the picked element.
            If (Not MideVan03.FunzioniBanali.EstraiStringaDaTesto(info, "sn", ink, "=")) Then Return -1
            Dim itr As Integer = -1
            If (Not Integer.TryParse(ink, itr)) Then Return -1
            Return itr
        End If
        Return -1
    End Function

    ''' <summary>
    ''' Fills ibr from key "sn" and ipt from key "pn" of a picked element whose IdRif starts with
    ''' "barriera". True is returned only when both keys are found and both parse as integers.
    ''' </summary>
    Private Function CtrCadPuntoMouseBarriera( _
    ByVal ex As Integer, ByVal ey As Integer, _
    ByRef ibr As Integer, ByRef ipt As Integer) As Boolean
        Dim info As String = String.Empty
        Dim ptr As G3dPunto
        Dim fnedi As Predicate(Of XnaElemento) =
            Function(elem As XnaElemento)
                Return elem.IdRif.StartsWith("barriera", StringComparison.InvariantCultureIgnoreCase)
            End Function
        If c_dirx_3d.XnaRicercaInfo(ex, ey, False, True, 0.001F, fnedi, ptr, info) Then
            Dim ink As String = String.Empty
            If (Not MideVan03.FunzioniBanali.EstraiStringaDaTesto(info, "sn", ink, "=")) Then Return False
            ibr = -1
            ' On a failed parse Integer.TryParse stores 0, not the -1 set just before. When "sn"
            ' parses but "pn" fails, ibr keeps the barrier index while False is returned, so
            ' callers must rely on the return value alone.
            If (Not Integer.TryParse(ink, ibr)) Then Return False
            If (Not MideVan03.FunzioniBanali.EstraiStringaDaTesto(info, "pn", ink, "=")) Then Return False
            ipt = -1
            If (Not Integer.TryParse(ink, ipt)) Then Return False
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Same scheme as the trajectory pick, restricted to IdRif starting with "sezione" and using
    ''' the small tolerance. It returns the section index from key "sn", or -1.
    ''' </summary>
    Private Function CtrCadPuntoMouseSezione( _
    ByVal ex As Integer, ByVal ey As Integer) As Integer
        Dim info As String = String.Empty
        Dim ptr As G3dPunto
        Dim fnedi As Predicate(Of XnaElemento) =
            Function(elem As XnaElemento)
                Return elem.IdRif.StartsWith("sezione", StringComparison.InvariantCultureIgnoreCase)
            End Function
        If c_dirx_3d.XnaRicercaInfo(ex, ey, False, True, 0.001F, fnedi, ptr, info) Then
            Dim ink As String = String.Empty
            If (Not MideVan03.FunzioniBanali.EstraiStringaDaTesto(info, "sn", ink, "=")) Then Return -1
            Dim sez As Integer = -1
            If (Not Integer.TryParse(ink, sez)) Then Return -1
            Return sez
        End If
        Return -1
    End Function

    ''' <summary>
    ''' Checks the inputs in a fixed order: at least 3 for both ve2_nro and ve2_nind, at least one
    ''' te2_nro, then at least one block from zd3_numero_massi_. The first failure shows a message
    ''' in the current language and stops. Only when all pass does it open the modal run dialog,
    ''' whose start function runs calcola_traiettorie on g_db and g_ri.
    ''' </summary>
    Private Sub CtrEseguiCalcolo()
        If (
        g_db.ve2_nro < 3 OrElse
        g_db.ve2_nind < 3) Then
            System.Windows.Forms.MessageBox.Show(
                lin_txt_("Impossibile eseguire il calcolo. Fronte non definito.", "Error: the slope is not defined", g_dp.CodiceLingua),
                g_dp.TitoloProg, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            Exit Sub
        End If
        If (g_db.te2_nro < 1) Then
            System.Windows.Forms.MessageBox.Show(
                lin_txt_("Impossibile eseguire il calcolo. Materiali non definiti.", "Error: Slope materials are not defined", g_dp.CodiceLingua),
                g_dp.TitoloProg, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            Exit Sub
        End If
        If (g_db.zd3_numero_massi_() < 1) Then
            System.Windows.Forms.MessageBox.Show(
                lin_txt_("Impossibile eseguire il calcolo. Massi non presenti.", "Error: no block is defined", g_dp.CodiceLingua),
                g_dp.TitoloProg, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            Exit Sub
        End If
        Try
            ' ShowDialog(Me) blocks until the run dialog closes. The dialog itself is handed to
            ' calcola_traiettorie as the IMsgEsecuzione, and closing is allowed at any time. An
            ' exception raised while showing it ends the method with no message.
            Dim ffesbgtmsg As New FrmMsgEsecuzioneBgt
            With ffesbgtmsg
                .MsgOpzioniChiusura = FrmMsgEsecuzioneBgt.OpzioniChiusura.SemprePossibile
                .MsgFunzioneAvvio = Sub(ies As IMsgEsecuzione) CalcoliGlob.calcola_traiettorie(g_db, g_ri, ies)
                .MsgMostraMessaggi = True
                .TopMost = True
                .BringToFront()
                .ShowDialog(Me)
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Collects every drawing option from the form controls into a new OpzDisegno3D. Each light
    ''' coefficient is the control's position scaled into 0..1 as (Value - Minimum) / (Maximum -
    ''' Minimum). For example, Minimum 0, Maximum 100 and Value 25 give 0.25.
    ''' </summary>
    Private Function CtrOpzDisegno3d() As OpzDisegno3D
        Dim odis3d As New OpzDisegno3D
        Try
            odis3d.CoefLuceAmbientale = (c_odis_luc_amb.Value - c_odis_luc_amb.Minimum) / (c_odis_luc_amb.Maximum - c_odis_luc_amb.Minimum)
            odis3d.CoefLuceFrontale = (c_odis_luc_fro.Value - c_odis_luc_fro.Minimum) / (c_odis_luc_fro.Maximum - c_odis_luc_fro.Minimum)
            odis3d.CoefLuceLaterale = (c_odis_luc_lat.Value - c_odis_luc_lat.Minimum) / (c_odis_luc_lat.Maximum - c_odis_luc_lat.Minimum)
            odis3d.CoefLuceVerticale = (c_odis_luc_ver.Value - c_odis_luc_ver.Minimum) / (c_odis_luc_ver.Maximum - c_odis_luc_ver.Minimum)
        Catch ex As Exception
            ' If reading the light controls throws, the fallback is full ambient light and no
            ' frontal, lateral or vertical light.
            odis3d.CoefLuceAmbientale = 1.0F
            odis3d.CoefLuceFrontale = 0.0F
            odis3d.CoefLuceLaterale = 0.0F
            odis3d.CoefLuceVerticale = 0.0F
        End Try
        ' The four light flags come from the boolean parameters of the first ParGlo entry, not
        ' from controls on this form.
        odis3d.LuciPerVersante = g_dp.ParGlo(0).ParBoolean(ParametriGenerali.NumeroParametriBooleani.lucdis_ver)
        odis3d.LuciPerBarriere = g_dp.ParGlo(0).ParBoolean(ParametriGenerali.NumeroParametriBooleani.lucdis_bar)
        odis3d.LuciPerSezioni = g_dp.ParGlo(0).ParBoolean(ParametriGenerali.NumeroParametriBooleani.lucdis_sez)
        odis3d.LuciPerSelezioni = g_dp.ParGlo(0).ParBoolean(ParametriGenerali.NumeroParametriBooleani.lucdis_sel)
        odis3d.NebbiaAttiva = c_odis_neb_att.Checked
        odis3d.NebbiaCoefficiente = 0.5F
        ' Inverted: EleDisattivi is True exactly when the disegna_dis parameter is False.
        odis3d.EleDisattivi = (Not g_dp.ParGlo(0).ParBoolean(ParametriGenerali.NumeroParametriBooleani.disegna_dis))
        odis3d.AssiGlobali = c_odis_assGlo.Checked
        odis3d.QuoteProfilo = c_odis_quoFron.Checked
        odis3d.EstremiProfilo = c_odis_estFron.Checked
        odis3d.Ometti = c_odis_boe.Checked
        odis3d.Isoipse = c_odis_iip.Checked
        odis3d.IsoipseTesto = c_odis_iiptes.Checked
        odis3d.Distacco = c_odis_disgaggio.Checked
        odis3d.DistaccoTesto = c_odis_disgates.Checked
        odis3d.Barriere = c_odis_barriere.Checked
        odis3d.BarriereTrasparenti = c_odis_bartrasp.Checked
        odis3d.BarriereTesto = c_odis_bartes.Checked
        ' Defaults to Assente. Only indices 1 to 3 pick a chart, so index 0 or no selection (-1)
        ' leaves Assente, and the same holds for the sections below.
        odis3d.BarriereGrafico = GeoCadutaMassi3D.DatiMoto.Assente
        Select Case (c_odis_bargra.SelectedIndex)
            Case 1 : odis3d.BarriereGrafico = GeoCadutaMassi3D.DatiMoto.Energia
            Case 2 : odis3d.BarriereGrafico = GeoCadutaMassi3D.DatiMoto.Velocita
            Case 3 : odis3d.BarriereGrafico = GeoCadutaMassi3D.DatiMoto.Both
        End Select
        odis3d.Rilevati = c_odis_rilevati.Checked
        odis3d.RilevatiTrasparenti = c_odis_riltrasp.Checked
        odis3d.Sezioni = c_odis_sezioni.Checked
        odis3d.SezioniTrasparenti = c_odis_seztrasp.Checked
        odis3d.SezioniTesto = c_odis_seztes.Checked
        odis3d.SezioniGrafico = GeoCadutaMassi3D.DatiMoto.Assente
        Select Case (c_odis_sezgra.SelectedIndex)
            Case 1 : odis3d.SezioniGrafico = GeoCadutaMassi3D.DatiMoto.Energia
            Case 2 : odis3d.SezioniGrafico = GeoCadutaMassi3D.DatiMoto.Velocita
            Case 3 : odis3d.SezioniGrafico = GeoCadutaMassi3D.DatiMoto.Both
        End Select
        odis3d.VelocitaIniziale = c_odis_velini.Checked
        odis3d.Traiettorie = c_odis_traiett.Checked
        odis3d.TraiettorieTesto = c_odis_traiett_tes.Checked
        odis3d.VersanteBordi = c_odis_versbor.Checked
        odis3d.VersanteSfumato = c_odis_versfum.Checked
        odis3d.VersanteTrasparente = c_odis_vertrasp.Checked
        ' Index 1 gives monochrome and 2 gives by elevation. Any other index, including 0 and -1,
        ' falls back to TipoTerreno.
        Select Case (c_odis_vertipo.SelectedIndex)
            Case 1 : odis3d.Versante = DisegnoVersante.Monocromatico
            Case 2 : odis3d.Versante = DisegnoVersante.PerQuota
            Case Else : odis3d.Versante = DisegnoVersante.TipoTerreno
        End Select
        ' Index 1 gives RisultatiTri and 2 gives RisultatiIso. Anything else draws no slope
        ' results.
        Select Case (c_od_dpro.SelectedIndex)
            Case 1 : odis3d.RisultatiVersante = DisegnoRisultatiVersante.RisultatiTri
            Case 2 : odis3d.RisultatiVersante = DisegnoRisultatiVersante.RisultatiIso
            Case Else : odis3d.RisultatiVersante = DisegnoRisultatiVersante.Nessuno
        End Select
        ' The buttons are tested in a fixed order and the first checked one wins. With none
        ' checked the colour is Normale, and the triangle colour chain below works the same way.
        If (c_od_dtra_vel.Checked) Then
            odis3d.ColoreTraiettorie = ColoreTraiettorie.Velocita
        ElseIf (c_od_dtra_ene.Checked) Then
            odis3d.ColoreTraiettorie = ColoreTraiettorie.Energia
        ElseIf (c_od_dtra_tmot.Checked) Then
            odis3d.ColoreTraiettorie = ColoreTraiettorie.TipoMoto
        ElseIf (c_od_dtra_dori.Checked) Then
            odis3d.ColoreTraiettorie = ColoreTraiettorie.DistanzaOrigine
        Else
            odis3d.ColoreTraiettorie = ColoreTraiettorie.Normale
        End If
        odis3d.ScalaTraiettorieMaxTot = c_od_dtra_maxtot.Checked
        If (c_od_dpro_ene.Checked) Then
            odis3d.ColoreTriangoli = ColoreTriangoli.Energia
        ElseIf (c_od_dpro_vel.Checked) Then
            odis3d.ColoreTriangoli = ColoreTriangoli.Velocita
        ElseIf (c_od_dpro_hpr.Checked) Then
            odis3d.ColoreTriangoli = ColoreTriangoli.Altezza
        ElseIf (c_od_dpro_nimp.Checked) Then
            odis3d.ColoreTriangoli = ColoreTriangoli.MassiTransitati
        ElseIf (c_od_dpro_nfer.Checked) Then
            odis3d.ColoreTriangoli = ColoreTriangoli.MassiFermi
        Else
            odis3d.ColoreTriangoli = ColoreTriangoli.Normale
        End If
        odis3d.ElevazioneTriangoli = c_od_dpro_conele.Checked
        odis3d.PianoSelezione = c_p2d_dis.Checked
        odis3d.SpezzataSelezione = c_s2d_dis.Checked
        odis3d.CilindroSelezione = c_c2d_dis.Checked
        Return odis3d
    End Function

    ''' <summary>
    ''' Closes the open forms, marks the data as modified and lets g_dp.ProgNuovoFile run the
    ''' new-file flow with file_salva as the save callback. Only when it returns True are both g_db
    ''' and the results reset. Controls are then refreshed and the view redrawn, with nnvm passed on
    ''' to CtrDisegnaCad3D.
    ''' </summary>
    Private Sub ProgNuovoFile()
        If (m_DisattivaEvento) Then Return
        OFChiudiTutti()
        g_dp.DatiModificati = True
        Dim nnvm As Boolean = g_dp.ProgNuovoFile(c_salvafile, AddressOf file_salva, True, True)
        If nnvm Then
            g_db.db3_db_reset()
            g_ri.db3_db_azzera()
        End If
        ' Forces a single active zone with fixed values (100, 40, deviation 0). It also caps the
        ' zd2, ba2 and rp2 counts at 1, whether or not a new project was created.
        If (g_dp.DemoAttiva) Then
            ' In caso di modulo demo
            g_db.zd2_nro = 1
            g_db.zd2_att(0) = True
            g_db.zd2_desc(0) = lin_txt_("Zona 1", "Zone 1", g_dp.CodiceLingua)
            g_db.zd2_di_nro(0) = 100
            g_db.zd2_di_d(0) = 40
            g_db.zd2_di_d_sdev(0) = 0
            g_db.zd2_nro = Math.Min(g_db.zd2_nro, 1)
            g_db.ba2_nro = Math.Min(g_db.ba2_nro, 1)
            g_db.rp2_nro = Math.Min(g_db.rp2_nro, 1)
        End If
        ' Raised around the refresh and redraw, so the Prog file methods here return at once if
        ' they are reached during it.
        m_DisattivaEvento = True
        Me.Text = g_dp.IntestazioneProgramma
        CtrAggiorna()
        CtrDisegnaCad3D(nnvm)
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Same flow as ProgNuovoFile, with file_apri also passed to g_dp. On success only the results
    ''' are cleared, and g_db is not reset here.
    ''' </summary>
    Private Sub ProgApriFile()
        If (m_DisattivaEvento) Then Return
        OFChiudiTutti()
        g_dp.DatiModificati = True
        Dim nnvm As Boolean = g_dp.ProgApriFile(c_aprifile, c_salvafile, AddressOf file_apri, AddressOf file_salva, True, True)
        If (nnvm) Then
            g_ri.db3_db_azzera()
        End If
        If (g_dp.DemoAttiva) Then
            ' In caso di modulo demo
            g_db.zd2_nro = 1
            g_db.zd2_att(0) = True
            g_db.zd2_desc(0) = lin_txt_("Zona 1", "Zone 1", g_dp.CodiceLingua)
            g_db.zd2_di_nro(0) = 100
            g_db.zd2_di_d(0) = 40
            g_db.zd2_di_d_sdev(0) = 0
            g_db.zd2_nro = Math.Min(g_db.zd2_nro, 1)
            g_db.ba2_nro = Math.Min(g_db.ba2_nro, 1)
            g_db.rp2_nro = Math.Min(g_db.rp2_nro, 1)
        End If
        m_DisattivaEvento = True
        Me.Text = g_dp.IntestazioneProgramma
        CtrAggiorna()
        CtrDisegnaCad3D(nnvm)
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Returns the result of g_dp.ProgSalvaFile, or False without saving while the flag is set. The
    ''' window title is refreshed afterwards, since it comes from g_dp.IntestazioneProgramma.
    ''' </summary>
    Private Function ProgSalvaFile() As Boolean
        If (m_DisattivaEvento) Then Return False
        Dim ret As Boolean = g_dp.ProgSalvaFile(c_salvafile, AddressOf file_salva, True)
        m_DisattivaEvento = True
        Me.Text = g_dp.IntestazioneProgramma
        m_DisattivaEvento = False
        Return ret
    End Function

    Private Function ProgSalvaFileConNome() As Boolean
        If (m_DisattivaEvento) Then Return False
        ' Marked as modified before delegating, just as the new, open and exit wrappers do before
        ' their own g_dp call.
        g_dp.DatiModificati = True
        Dim ret As Boolean = g_dp.ProgSalvaFileConNome(c_salvafile, AddressOf file_salva, True)
        m_DisattivaEvento = True
        Me.Text = g_dp.IntestazioneProgramma
        m_DisattivaEvento = False
        Return ret
    End Function

    ''' <summary>
    ''' Closes the open forms, marks the data as modified and returns what g_dp.ProgEsciFile
    ''' decides, with file_salva available for saving.
    ''' </summary>
    Private Function ProgEsciFile() As Boolean
        If (m_DisattivaEvento) Then Return False
        OFChiudiTutti()
        g_dp.DatiModificati = True
        Return g_dp.ProgEsciFile(c_salvafile, AddressOf file_salva, True, True)
    End Function

    ''' <summary>
    ''' Each view preset reframes the model, then refreshes the option controls with the flag raised
    ''' so the refresh cannot re-enter the Prog file methods.
    ''' </summary>
    Friend Sub ProgVista3d()
        c_dirx_3d.XnaVistaOttimizza(VistaStandard.Assonometria)
        m_DisattivaEvento = True
        CtrAggiornaOpzDis()
        m_DisattivaEvento = False
    End Sub

    Friend Sub ProgVistaSopra()
        ' Looks along negative z, with the second vector along y.
        c_dirx_3d.XnaVistaOttimizza(New G3dVettore(0.0R, 0.0R, -1.0R), New G3dVettore(0.0R, 1.0R, 0.0R))
        m_DisattivaEvento = True
        CtrAggiornaOpzDis()
        m_DisattivaEvento = False
    End Sub

    Friend Sub ProgVistaFronte()
        c_dirx_3d.XnaVistaOttimizza(VistaStandard.Front)
        m_DisattivaEvento = True
        CtrAggiornaOpzDis()
        m_DisattivaEvento = False
    End Sub

    Friend Sub ProgVistaLato()
        c_dirx_3d.XnaVistaOttimizza(VistaStandard.Side)
        m_DisattivaEvento = True
        CtrAggiornaOpzDis()
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' These three only switch how mouse drags act on the 3D view.
    ''' </summary>
    Friend Sub ProgCadTrasla()
        c_dirx_3d.XnaModoMouse = CtrMiniXna.ModoMouse.Trasla
    End Sub

    Friend Sub ProgCadRuotaModello()
        c_dirx_3d.XnaModoMouse = CtrMiniXna.ModoMouse.RuotaModello
    End Sub

    Friend Sub ProgCadRuotaVista()
        c_dirx_3d.XnaModoMouse = CtrMiniXna.ModoMouse.RuotaVista
    End Sub

    ''' <summary>
    ''' Reconfigures the shared save dialog for JPG files, starting in the working directory with
    ''' the name inifile &amp; "_img". These settings stay on c_salvafile for its later uses.
    ''' Cancelling the dialog saves nothing.
    ''' </summary>
    Friend Sub ProgCadSalvaJpg()
        Dim fjpg As String = String.Empty
        c_salvafile.AddExtension = True
        c_salvafile.Filter = "File JPG (*.jpg)|*.jpg"
        c_salvafile.DefaultExt = "jpg"
        c_salvafile.FilterIndex = 1
        c_salvafile.InitialDirectory = MideVan03.Direttori.ddol.dirlav
        c_salvafile.FileName = MideVan03.Direttori.inifile & "_img"
        If (c_salvafile.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            fjpg = c_salvafile.FileName
            Try
                c_dirx_3d.XnaSalvaScreenshotJpg(fjpg)
            Catch ex As Exception
                ' The language code is compared with "en" ignoring case. Any other code shows the
                ' Italian text.
                If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                    System.Windows.Forms.MessageBox.Show(
                        "Cannot save the file & """ & fjpg & """." & System.Environment.NewLine & ex.Message,
                        g_dp.TitoloProg, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
                Else
                    System.Windows.Forms.MessageBox.Show(
                        "Impossibile salvare il file & """ & fjpg & """." & System.Environment.NewLine & ex.Message,
                        g_dp.TitoloProg, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
                End If
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Saves a screenshot to a fresh temporary file, loads it and places a Bitmap copy on the
    ''' clipboard. With the copy flag True, the clipboard keeps the data after the application
    ''' exits. Failures show no message.
    ''' </summary>
    Friend Sub ProgCadCopiaJpg()
        Dim fjpg As String = System.IO.Path.GetTempFileName()
        Try
            c_dirx_3d.XnaSalvaScreenshotJpg(fjpg)
            Using img As System.Drawing.Image = System.Drawing.Image.FromFile(fjpg)
                ' A copy goes to the clipboard, so the image read from the file can be released.
                Dim bmp As New System.Drawing.Bitmap(img)
                Dim dob As New System.Windows.Forms.DataObject
                dob.SetData(bmp.GetType, bmp)
                System.Windows.Forms.Clipboard.SetDataObject(dob, True)
            End Using
        Catch ex As Exception

        Finally
            ' The temporary file is deleted whether or not copying succeeded, and a failed delete
            ' is ignored.
            Try
                System.IO.File.Delete(fjpg)
            Catch
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Needs results with trajectory data and otherwise does nothing. It redraws the scene with the
    ''' current options plus animated blocks, then picks the trajectory to follow from the colour
    ''' mode: energy uses TraiettoriaEmax, velocity uses Vmax, distance from origin uses Dmax, and
    ''' any other mode uses Tmax. The camera is driven only when both itra and itrb are zero or
    ''' more.
    ''' </summary>
    Friend Sub ProgCadAvviaAnimazioneCamera()
        If (g_ri.cm2_da Is Nothing) Then Return
        If (g_ri.cm2_da.DatiTraiettorie Is Nothing) Then Return
        Dim odi3 As OpzDisegno3D = CtrOpzDisegno3d()
        CtrDisegnaCad3D(False, odi3)
        CtrDisegnaCad3DAggiungiMassiAnimati(odi3)
        Dim ptr As G3dPolilinea = Nothing
        g_ri.tr3_traiettoria_masso(0, ptr)
        Dim itra As Integer = -1, itrb As Integer, itms As Integer
        Dim v_ti2 As Double = 0.0R, v_tid As Double = 0.0R
        Dim vfi2 As Double = 0.0R, vfid As Double = 0.0R
        If (odi3.ColoreTraiettorie = ColoreTraiettorie.Energia) Then
            g_ri.cm2_da.TraiettoriaEmax(itra, itrb, v_ti2, itms, vfi2, v_tid)
        ElseIf (odi3.ColoreTraiettorie = ColoreTraiettorie.Velocita) Then
            g_ri.cm2_da.TraiettoriaVmax(itra, itrb, v_ti2, itms, vfi2, v_tid)
        ElseIf (odi3.ColoreTraiettorie = ColoreTraiettorie.DistanzaOrigine) Then
            g_ri.cm2_da.TraiettoriaDmax(itra, itrb, v_ti2, itms, vfi2, v_tid)
        Else
            g_ri.cm2_da.TraiettoriaTmax(itra, itrb, v_ti2, itms, vfi2, v_tid)
        End If
        If (itra >= 0) Then
            If (itrb < 0) Then Return
            Dim ttee As Double = 0.0R
            ' The camera animation runs with the mouse in navigation mode.
            If (c_dirx_3d.XnaModoMouse <> CtrMiniXna.ModoMouse.Naviga) Then c_dirx_3d.XnaModoMouse = CtrMiniXna.ModoMouse.Naviga
            ' The callback adds each elapsed step (t1 - t0) to ttee, captured by the closure.
            ' Calls with (0.50, 0.45) and then (0.55, 0.50) give ttee = 0.05 and then 0.10. The
            ' camera point returned is ft, the second output of tr3_traiettoria_masso_posizione2
            ' at that time.
            c_dirx_3d.XnaVistaAnimazione(
                Function(t1 As Double, t0 As Double) As G3dPunto
                    ttee += (t1 - t0)
                    Dim pt As G3dPunto = Nothing
                    Dim ft As G3dPunto = Nothing
                    g_ri.tr3_traiettoria_masso_posizione2( _
                        itra, itrb, itms, ttee, _
                        pt, ft)
                    Return ft
                End Function)
        End If
    End Sub

    ''' <summary>
    ''' Passing Nothing as the callback ends the animation started above.
    ''' </summary>
    Friend Sub ProgCadArrestaAnimazioneCamera()
        c_dirx_3d.XnaVistaAnimazione(Nothing)
    End Sub

    Friend Sub ProgImportaAsc()
        OFChiudiTutti()
        ' After a terrain import, contours, release zones, barriers, boe and selections are
        ' emptied and results cleared. A cancelled or failed import leaves the project as it was.
        If Not ImportaEsporta.ApriFileAsc(g_db, c_aprifile) Then Return
        ' The clearing runs only after ApriFileAsc returns True. Controls are refreshed before
        ' CtrDisegnaCad3D(True) redraws the new terrain.
        g_db.db3_svuota_isoipse()
        g_db.db3_svuota_zonedistacco()
        g_db.db3_svuota_barriere()
        g_db.db3_svuota_boe()
        g_db.db3_svuota_selezioni()
        g_ri.db3_db_azzera()
        m_DisattivaEvento = True
        CtrAggiorna()
        CtrDisegnaCad3D(True)
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Same clearing, result reset and redraw as ProgImportaAsc, with the terrain read by
    ''' ImportaEsporta.ApriFileStLAsc.
    ''' </summary>
    Friend Sub ProgImportaStlAsc()
        OFChiudiTutti()
        If Not ImportaEsporta.ApriFileStLAsc(g_db, c_aprifile) Then Return
        g_db.db3_svuota_isoipse()
        g_db.db3_svuota_zonedistacco()
        g_db.db3_svuota_barriere()
        g_db.db3_svuota_boe()
        g_db.db3_svuota_selezioni()
        g_ri.db3_db_azzera()
        m_DisattivaEvento = True
        CtrAggiorna()
        CtrDisegnaCad3D(True)
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Same sequence as ProgImportaAsc, with the terrain read by ImportaEsporta.ApriFileStLBin.
    ''' </summary>
    Friend Sub ProgImportaStlBin()
        OFChiudiTutti()
        If Not ImportaEsporta.ApriFileStLBin(g_db, c_aprifile) Then Return
        g_db.db3_svuota_isoipse()
        g_db.db3_svuota_zonedistacco()
        g_db.db3_svuota_barriere()
        g_db.db3_svuota_boe()
        g_db.db3_svuota_selezioni()
        g_ri.db3_db_azzera()
        m_DisattivaEvento = True
        CtrAggiorna()
        CtrDisegnaCad3D(True)
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Same sequence as ProgImportaAsc, with the terrain read by ImportaEsporta.ApriFileXyz.
    ''' </summary>
    Friend Sub ProgImportaXyz()
        OFChiudiTutti()
        If Not ImportaEsporta.ApriFileXyz(g_db, c_aprifile) Then Return
        g_db.db3_svuota_isoipse()
        g_db.db3_svuota_zonedistacco()
        g_db.db3_svuota_barriere()
        g_db.db3_svuota_boe()
        g_db.db3_svuota_selezioni()
        g_ri.db3_db_azzera()
        m_DisattivaEvento = True
        CtrAggiorna()
        CtrDisegnaCad3D(True)
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Builds a 2D section from g_db, with dapia passed to EsportaSezione2d, and stops with a
    ''' message when none is produced. It then writes the section as XML to a fixed file in
    ''' DirProgra, replacing any earlier one.
    ''' </summary>
    Friend Sub ProgEsportaGeoRocce(ByVal dapia As Boolean)
        Dim edgms As MideVan.GeoMassi.EstGeoMassiDatiSezione2D = ImportaEsporta.EsportaSezione2d(g_db, dapia)
        If (edgms Is Nothing) Then
            ' The English branch returns right after its message, so only other language codes
            ' reach the Italian message.
            If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                Windows.Forms.MessageBox.Show(
                    "Unable to export.",
                    g_dp.TitoloProg, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
                Return
            End If
            Windows.Forms.MessageBox.Show(
                "Impossibile eseguire l'esportazione.",
                g_dp.TitoloProg, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            Return
        End If
        ' The fixed name must match the bare file name passed to AvviaModuloProtetto below.
        Dim fname As String = g_dp.DirProgra & "\is_georocce_gm.tmp"
        Try
            MideVan.XmlConv.XmlFileSalvaOggetto(fname, edgms)
        Catch ex As Exception
            ' A failed save shows the file path and the exception text, then returns.
            If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                Windows.Forms.MessageBox.Show(
                    "Unable to save the file " & fname & "." &
                    System.Environment.NewLine & ex.Message,
                    g_dp.TitoloProg, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            Else
                Windows.Forms.MessageBox.Show(
                    "Impossibile salvare il file " & fname & "." &
                    System.Environment.NewLine & ex.Message,
                    g_dp.TitoloProg, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            End If
            Return
        End Try
        ' The module is started only after the section file has been saved.
        g_dp.AvviaModuloProtetto("IS_GeoRocce.exe", Chiave.IndiceModulo.IS_GeoRocce, "is_georocce_gm.tmp")
    End Sub

End Class
