#If win32 Then
Imports System.Drawing
Imports System.Windows.Forms
Imports System
Imports MideVan

Partial Public Class Principale
    Inherits System.Windows.Forms.Form

    Friend WithEvents c_tablat_dat As System.Windows.Forms.TabPage
    Friend WithEvents c_pancol_dat As MideVan.CtrPanColonna
    Friend WithEvents c_tablat_ana As System.Windows.Forms.TabPage
    Friend WithEvents c_pancol_ana As MideVan.CtrPanColonna
    Friend WithEvents c_tablat_dis As System.Windows.Forms.TabPage
    Friend WithEvents c_pancol_dis As MideVan.CtrPanColonna
    Friend WithEvents c_menu As System.Windows.Forms.MenuStrip
    Friend WithEvents c_tool As System.Windows.Forms.ToolStrip
    Friend WithEvents c_tablat_sel As System.Windows.Forms.TabPage
    Friend WithEvents c_pancol_sel As MideVan.CtrPanColonna
    Friend WithEvents c_tablat_bar As System.Windows.Forms.TabPage
    Friend WithEvents c_pancol_bar As MideVan.CtrPanColonna
    Friend WithEvents c_bar_mod As MideVan.CtrGriStringhe
    Friend WithEvents c_pancol_ril As MideVan.CtrPanColonna
    Friend WithEvents c_pancol_sez As MideVan.CtrPanColonna

    ''' <summary>
    ''' Starts True and is set to False only at the end of New, so everything done before that runs
    ''' with it set.
    ''' </summary>
    Private m_DisattivaEvento As Boolean = True

    ''' <summary>
    ''' Field initialisers run before the body of New, so this holds the window state from before it
    ''' is maximised below.
    ''' </summary>
    Dim m_wsold As FormWindowState = Me.WindowState

#Region "Elementi grafici"

    Private WithEvents m_of_pu3 As FormPunto3D
    Private WithEvents m_of_pm3 As FormPunti3D
    Private WithEvents m_of_tp3 As FormTriangolo3D
    Private WithEvents m_of_tra As FormTraiettorie
    Private WithEvents m_of_bar As FormBarriere
    Private WithEvents m_of_imp As FormRilevati
    Private WithEvents m_of_sez As FormSezioni
    Private WithEvents m_of_pro As FormProfilo
    Private WithEvents m_of_map As FormMappe

#End Region 'Elementi grafici

#Region "Punto di inzio del programma"

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Set after InitializeComponent so it overrides the designer's window state.
        If g_dp.ParGlo(0).ParBoolean(ParGloB.Maximized) Then
            WindowState = FormWindowState.Maximized
        End If
        ' Width is set first, then anchored left and right, so the 6-pixel gap to the tab edge
        ' stays as the tab resizes.
        c_pancol_dat.Width = (c_tablat_dat.ClientSize.Width - 6)
        c_pancol_dat.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        c_pancol_bar.Width = (c_tablat_bar.ClientSize.Width - 6)
        c_pancol_bar.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        c_pancol_ril.Width = (c_tablat_bar.ClientSize.Width - 6)
        c_pancol_ril.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        c_pancol_ana.Width = (c_tablat_ana.ClientSize.Width - 6)
        c_pancol_ana.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        c_pancol_dis.Width = (c_tablat_dis.ClientSize.Width - 6)
        c_pancol_dis.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        c_pancol_sel.Width = (c_tablat_sel.ClientSize.Width - 6)
        c_pancol_sel.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        c_pancol_sez.Width = (c_pancol_sez.ClientSize.Width - 6)
        c_pancol_sez.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        ' Places the toolbar directly under the menu bar.
        c_tool.Location = New Point(c_menu.Location.X, c_menu.Location.Y + c_menu.Height)

        m_of_pu3 = Nothing
        m_of_pm3 = Nothing
        m_of_tp3 = Nothing
        m_of_tra = Nothing
        m_of_bar = Nothing
        m_of_imp = Nothing
        m_of_sez = Nothing
        m_of_pro = Nothing
        m_of_map = Nothing


        ' These run while m_DisattivaEvento is still True.
        CtrImposta()
        CtrAggiorna(Nothing)

        CtrAggiornaLingua()

        m_DisattivaEvento = False
        'faccio rimanere la videata attiva anche se con risoluzione diversa 1024x768
        If g_dp.ParGlo(0).ParBoolean(ParGloB.LockFormResolution) Then
            ' 96 is the standard Windows base DPI, used as the reference for scaling.
            WGui.ScalaFontDpi(Me, 96)
        End If
    End Sub

#End Region 'Punto di inzio del programma

End Class
#End If
