' Event handlers for the main form's info menu, toolbar, 3D view context menu and status bar
' language items, mostly forwarding to Prog and Ctr routines. The shared m_DisattivaEvento flag is
' raised while controls are refreshed programmatically. The language handlers return early
' whenever it is set, so a refresh cannot start a second language change. A language switch runs
' in a fixed order: set the code, regenerate global and local parameters, then refresh the
' controls and redraw the 3D view.
Imports MideVan

Partial Public Class Principale
    Inherits System.Windows.Forms.Form

#Region "menu info"
    ''' <summary>
    ''' Info su programma.
    ''' </summary>
    Private Sub m_info_cont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_info_cont.Click
        Dim s As String = String.Empty
        ' The comparison ignores case, so "EN" or "En" also picks the English text; any other
        ' code, not only "it", gets the Italian one.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            s = "Rock fall analysis in 3D slopes."
        Else
            s = "Calcolo di caduta massi 3D."
        End If
        g_dp.ApriInformazioni(s, Me)
    End Sub
    ''' <summary>
    ''' Segnalazione errore su Programma.
    ''' </summary>
    Private Sub m_info_ifas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_info_ifas.Click
        ' file_salva is passed as a delegate and is not called by this handler itself.
        g_dp.ApriInvioEMailPerAssistenza(Me, Me.c_salvafile, AddressOf ApriSalvaGlob.file_salva)
    End Sub
#End Region
#Region "menu tool"
    ''' <summary>
    ''' Each toolbar handler below only forwards to its Prog routine and adds no checks of its own.
    ''' </summary>
    Private Sub c_tool_nuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tool_nuovo.Click
        ProgNuovoFile()
    End Sub
    Private Sub c_tool_apri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tool_apri.Click
        ProgApriFile()
    End Sub
    Private Sub c_tool_salva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tool_salva.Click
        ProgSalvaFile()
    End Sub
    Private Sub c_tool_vista_3d_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tool_vista_3d.Click
        ProgVista3d()
    End Sub
    Private Sub c_tool_vista_sopra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tool_vista_sopra.Click
        ProgVistaSopra()
    End Sub
    Private Sub c_tool_vista_fronte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tool_vista_fronte.Click
        ProgVistaFronte()
    End Sub
    Private Sub c_tool_vista_lato_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tool_vista_lato.Click
        ProgVistaLato()
    End Sub
    Private Sub c_tool_cad_trasla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tool_cad_trasla.Click
        ProgCadTrasla()
    End Sub
    Private Sub c_tool_cad_ruotamodello_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tool_cad_ruotamodello.Click
        ProgCadRuotaModello()
    End Sub
    Private Sub c_tool_cad_ruotavista_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tool_cad_ruotavista.Click
        ProgCadRuotaVista()
    End Sub
    Private Sub c_tool_calcola_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tool_calcola.Click
        ProgEseguiCalcolo()
    End Sub
    Private Sub c_tool_info_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tool_info.Click
        g_dp.ApriManualePDF()
    End Sub
#End Region
#Region "click su elementi"
    Private Sub c_cmcad_ott_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_ott.Click
        ''ottimizza lo zoom sul modello.
        Me.c_dirx_3d.XnaVistaOttimizza()

        ' The flag is raised only for the refresh of the view options, so handlers that test it
        ' return at once while those controls change.
        m_DisattivaEvento = True

        CtrAggiornaOpzDis()

        m_DisattivaEvento = False
    End Sub
    Private Sub c_cmcad_rid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_rid.Click
        ' Forces a redraw of the 3D model with the False option, the same call the language switch
        ' uses after refreshing the controls.
        Me.CtrDisegnaCad3D(False)
    End Sub
    Private Sub c_cmcad_espjpg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_espjpg.Click
        ProgCadSalvaJpg()
    End Sub
    Private Sub c_cmcad_appjpg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_appjpg.Click
        ProgCadCopiaJpg()
    End Sub
    Private Sub c_status_lin_it_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_status_lin_it.Click
        ' Ignores clicks raised while the form is being refreshed programmatically.
        If Me.m_DisattivaEvento = True Then Return
        ' Choosing the language already active does nothing, so parameters are not regenerated
        ' needlessly.
        If String.Compare(g_dp.CodiceLingua, "it", True) = 0 Then Return
        g_dp.CodiceLingua = "it"
        ' Parameters are regenerated before any control is refreshed, so the refresh reads texts
        ' in the new language.
        g_dp.RigeneraParametriGLobali(True, Nothing)
        g_dp.RigeneraParametriLocali(True, Nothing)

        ' The refresh and redraw below run with the flag set, so control changes they cause do not
        ' re-enter this handler.
        Me.m_DisattivaEvento = True

        Me.CtrImposta()
        Me.CtrAggiorna(Nothing)
        Me.CtrAggiornaLingua()
        Me.CtrDisegnaCad3D(False)

        Me.m_DisattivaEvento = False
    End Sub
    ''' <summary>
    ''' Same sequence as the Italian handler, with "en" as the target code.
    ''' </summary>
    Private Sub c_status_lin_en_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_status_lin_en.Click
        If Me.m_DisattivaEvento = True Then Return
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then Return
        g_dp.CodiceLingua = "en"
        g_dp.RigeneraParametriGLobali(True, Nothing)
        g_dp.RigeneraParametriLocali(True, Nothing)

        Me.m_DisattivaEvento = True

        Me.CtrImposta()
        Me.CtrAggiorna(Nothing)
        Me.CtrAggiornaLingua()
        Me.CtrDisegnaCad3D(False)

        Me.m_DisattivaEvento = False
    End Sub
#End Region
End Class
