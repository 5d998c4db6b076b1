' Builds the main window under the win32 build, compiled only when that symbol is defined: it
' applies the saved maximized setting, stretches the side panels, places the toolbar, clears the
' m_of_ fields, then runs setup, refresh and language calls before enabling the flag that gates
' events.
#If win32 Then
Imports System.Drawing
Imports System.Windows.Forms
Imports System
Imports MideVan

Partial Public Class Principale
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Starts True so it stays set while the constructor runs its setup calls, and is cleared only
    ''' once those calls finish.
    ''' </summary>
    Private m_DisattivaEvento As Boolean = True

    ''' <summary>
    ''' Field initializers run before the constructor body, so this holds the window state from
    ''' before the saved Maximized setting is applied.
    ''' </summary>
    Dim m_wsold As FormWindowState = Me.WindowState

#Region "Punto di inzio del programma"

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        If g_dp.ParGlo(0).ParBoolean(eGeneraleB.Maximized) Then
            WindowState = FormWindowState.Maximized
        End If
        ' Each panel takes its container's client width minus 6, and the right anchor keeps that
        ' margin as the form resizes.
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
        c_pancol_sez.Width = (c_pancol_sez.Parent.ClientSize.Width - 6)
        c_pancol_sez.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        ' Sets the toolbar's left edge to the menu's and its top to the menu's bottom edge.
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


        CtrImposta()
        CtrAggiorna(Nothing)

        CtrAggiornaLingua()

        ' Cleared only after the setup, refresh and language calls have finished.
        m_DisattivaEvento = False
        'faccio rimanere la videata attiva anche se con risoluzione diversa 1024x768
        If g_dp.ParGlo(0).ParBoolean(eGeneraleB.LockFormResolution) Then
            WGui.ScalaFontDpi(Me, 96)
        End If
    End Sub

#End Region 'Punto di inzio del programma

End Class
#End If
