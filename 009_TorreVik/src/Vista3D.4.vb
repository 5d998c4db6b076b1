' Drives the form that shows a 3D scene in the c_dirX control. The form handles display
' checkboxes, view presets, mouse mode, background colour, the element count, screenshot saving
' and caption language. Most display checkboxes end in Ridisegna3D with the count held by c_nm.
' The shared flag m_DisattivaEvento silences those handlers whenever code sets many checkboxes at
' once, as in Load and AggVisuali. The on-screen movement buttons do not move the view themselves:
' their mouse handlers store a direction code, and Timer1_Tick turns that code into a simulated
' key press aimed at c_dirX.
Imports MideVan
Imports MideVan.CtrMiniXna
Imports MideVan.XnaBase


Partial Public Class Vista3D
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Escape closes the form, the same as the Close 3D menu item.
    ''' </summary>
    Private Sub Vista3D_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub


    ''' <summary>
    ''' Load draws the scene once with the current element count and then frames it with view code
    ''' 9, the same code Button1 and Button18 use. The flag is raised for the whole setup so that no
    ''' CheckedChanged handler starts a redraw of its own.
    ''' </summary>
    Private Sub Vista3D_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        m_DisattivaEvento = True

        ' The eleven navigation buttons start hidden whatever the state of cb_vistaMan; they only
        ' appear once that checkbox raises its CheckedChanged event.
        bt_1.Visible = False
        bt_2.Visible = False
        bt_3.Visible = False
        bt_4.Visible = False
        bt_5.Visible = False
        bt_6.Visible = False
        bt_7.Visible = False
        bt_8.Visible = False
        bt_9.Visible = False
        bt_10.Visible = False
        bt_11.Visible = False

        ' Drawing comes before XnaVistaOttimizza so that the framing works on the geometry just
        ' built.
        Ridisegna3D(CInt(c_nm.NumValore))
        c_dirX.XnaVistaOttimizza(9)

        ' Cleared last so that from here on each checkbox the user toggles redraws the scene.
        m_DisattivaEvento = False


    End Sub


    ''' <summary>
    ''' The view buttons pass fixed codes to XnaVistaOttimizza. Code 14 is also used by Button2,
    ''' bt_9 and Button19, and code 9 by Button1, Load and Button18, so changing one preset's code
    ''' means checking all its callers.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        c_dirX.XnaVistaOttimizza(3)

    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        c_dirX.XnaVistaOttimizza(1)

    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        c_dirX.XnaVistaOttimizza(2)

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        c_dirX.XnaVistaOttimizza(9)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        c_dirX.XnaVistaOttimizza(14)

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        c_dirX.XnaVistaOttimizza(12)

    End Sub


    ''' <summary>
    ''' Returns at once while m_DisattivaEvento is set, so code that sets many boxes in a row causes
    ''' no redraw per box. Otherwise the whole scene is redrawn with the current count from c_nm.
    ''' </summary>
    Private Sub cb_assi_CheckedChanged(sender As Object, e As EventArgs) Handles cb_assi.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        Ridisegna3D(CInt(c_nm.NumValore))
    End Sub

    Private Sub cb_muro_vertici_CheckedChanged(sender As Object, e As EventArgs) Handles cb_muro_vertici.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        Ridisegna3D(CInt(c_nm.NumValore))
    End Sub

    Private Sub cb_muro_ingombri_CheckedChanged(sender As Object, e As EventArgs) Handles cb_muro_ingombri.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        Ridisegna3D(CInt(c_nm.NumValore))
    End Sub

    Private Sub cb_luci_CheckedChanged(sender As Object, e As EventArgs) Handles cb_luci.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        Ridisegna3D(CInt(c_nm.NumValore))
    End Sub

    Private Sub cb_luci_amb_CheckedChanged(sender As Object, e As EventArgs) Handles cb_luci_amb.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        Ridisegna3D(CInt(c_nm.NumValore))
    End Sub

    Private Sub cb_luci_dir_CheckedChanged(sender As Object, e As EventArgs) Handles cb_luci_dir.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        Ridisegna3D(CInt(c_nm.NumValore))
    End Sub

    ''' <summary>
    ''' Button6 and the rotation menu item set the same mouse mode, as Button4 and the translation
    ''' menu item do for translation; keep each pair in step.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        c_dirX.XnaModoMouse = ModoMouse.RuotaVista
    End Sub


    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        c_dirX.XnaModoMouse = ModoMouse.Trasla
    End Sub

    ''' <summary>
    ''' InitializeComponent must run first, since font scaling and caption translation both work on
    ''' the controls it creates.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        WGui.ScalaFontDpi(Me, 96)
        ' Passing False leaves the designer captions in place unless the language code is English
        ' or French.
        AggiornaLingua(False)

    End Sub

    ''' <summary>
    ''' Picks a caption set from g_dp.CodiceLingua with a case-insensitive comparison, so "EN" or
    ''' "Fr" match as well. With any other code the Italian captions are written only when forza is
    ''' True; for example a code of "de" with forza False changes nothing.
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

    ''' <summary>
    ''' The three caption methods set the same list of controls. A control added to one must be
    ''' added to the other two, or switching language leaves its old text.
    ''' </summary>
    Private Sub AggiornaLinguaIt()
        Label126.Text = "Visuale Armatura"
        ' Button19 and Button18 get only spaces in every language, so the preset buttons show no
        ' readable text.
        Button19.Text = "      "
        Button18.Text = "      "
        Label115.Text = "Visuale Default"
        OttimizzaToolStripMenuItem.Text = "Ottimizza"
        RotazionetastoCentraleToolStripMenuItem.Text = "Rotazione (tasto centrale)"
        TraslazionetastoCentraleToolStripMenuItem.Text = "Traslazione (tasto centrale)"
        SalvaImmagineToolStripMenuItem.Text = "Salva Immagine"
        Chiudi3DToolStripMenuItem.Text = "Chiudi 3D"
        cb_render.Text = "Render"
        CheckBox5.Text = "scelta viste"
        Label8.Text = "(numero elementi visualizzati)"
        Label9.Text = "n° ="
        GroupBox1.Text = "Sfondo"
        CheckBox2.Text = "colore"
        Button5.Text = "       Chiudi 3D"
        GroupBox4.Text = "Mouse "
        cb_vistaMan.Text = "menu azioni"
        Label1.Text = "comandi Tasto Centrale Mouse (assegnabili anche tramite ""barra spazio"")"
        GroupBox3.Text = "Visualizza"
        cb_riv.Text = "Rivestimento"
        cb_dent_ing.Text = "Ingombri"
        cb_dent_ing_trasp.Text = "Trasparente"
        cb_arm_pieni.Text = "Ferri Pieni"
        cb_arm.Text = "Armatura"
        cb_dent.Text = "Dente"
        cb_tir.Text = "Tiranti/Vinc."
        cb_pali.Text = "Pali"
        cb_car.Text = "Carichi"
        cb_ter_falda.Text = "Falda"
        cb_ter_vertici.Text = "Vertici"
        cb_ter_trasp.Text = "Trasparente"
        cb_ter.Text = "Terreno"
        cb_ter_linee.Text = "Linee"
        cb_fond_ingombri_trasp.Text = "Trasparente"
        cb_muro_ingombri_trasp.Text = "Trasparente"
        cb_muro_piani.Text = "Piani"
        cb_magr.Text = "Magrone"
        cb_magr_vertici.Text = "Vertici"
        cb_magr_ingombri.Text = "Ingombri"
        cb_fond.Text = "Fondazione"
        cb_fond_vertici.Text = "Vertici"
        cb_fond_ingombri.Text = "Ingombri"
        cb_muro.Text = "Muro"
        cb_luci_amb.Text = "Luci direzionali"
        cb_assi.Text = "Assi X,Y,Z"
        cb_muro_vertici.Text = "Vertici"
        cb_muro_ingombri.Text = "Ingombri"
        GroupBox2.Text = "Vista"
        Me.Text = "Vista 3D"
    End Sub
    ''' <summary>
    ''' English captions; the menu items whose names refer to the middle mouse button are labelled
    ''' as mouse wheel here.
    ''' </summary>
    Private Sub AggiornaLinguaEn()
        Label126.Text = "Reinforcements View"
        Button19.Text = "      "
        Button18.Text = "      "
        Label115.Text = "Default View"
        OttimizzaToolStripMenuItem.Text = "Zoom All"
        RotazionetastoCentraleToolStripMenuItem.Text = "Rotation (mouse wheel)"
        TraslazionetastoCentraleToolStripMenuItem.Text = "Translation (mouse wheel)"
        SalvaImmagineToolStripMenuItem.Text = "Save Image"
        Chiudi3DToolStripMenuItem.Text = "Close 3D"
        cb_render.Text = "Render"
        CheckBox5.Text = "view selection"
        Label8.Text = "(number of items displayed)"
        Label9.Text = "n° ="
        GroupBox1.Text = "Background"
        CheckBox2.Text = "color"
        Button5.Text = "       Close 3D"
        GroupBox4.Text = "Mouse "
        cb_vistaMan.Text = "actions menu"
        Label1.Text = "Mouse Wheel commands (press ""space bar"" to change)"
        GroupBox3.Text = "Display"
        cb_riv.Text = "Lining"
        cb_dent_ing.Text = "Size"
        cb_dent_ing_trasp.Text = "Transparent"
        cb_arm_pieni.Text = "Matte paint Rebars "
        cb_arm.Text = "Reinforcements"
        cb_dent.Text = "Key"
        cb_tir.Text = "Tiebacks/Constr."
        cb_pali.Text = "Piles"
        cb_car.Text = "Loads"
        cb_ter_falda.Text = "Water"
        cb_ter_vertici.Text = "Vertices"
        cb_ter_trasp.Text = "Transparent"
        cb_ter.Text = "Soil"
        cb_ter_linee.Text = "Lines"
        cb_fond_ingombri_trasp.Text = "Transparent"
        cb_muro_ingombri_trasp.Text = "Transparent"
        cb_muro_piani.Text = "Planes"
        cb_magr.Text = "Concrete subbase"
        cb_magr_vertici.Text = "Vertices"
        cb_magr_ingombri.Text = "Size"
        cb_fond.Text = "Footing"
        cb_fond_vertici.Text = "Vertices"
        cb_fond_ingombri.Text = "Size"
        cb_muro.Text = "Stem"
        cb_luci_amb.Text = "Directional lights"
        cb_assi.Text = "Axes X,Y,Z"
        cb_muro_vertici.Text = "Vertices"
        cb_muro_ingombri.Text = "Size"
        GroupBox2.Text = "View"
        Me.Text = "3D View"
    End Sub
    ''' <summary>
    ''' French captions, set for the same controls in the same order as the Italian and English
    ''' sets.
    ''' </summary>
    Private Sub AggiornaLinguaFr()
        Label126.Text = "Vue des armatures"
        Button19.Text = "      "
        Button18.Text = "      "
        Label115.Text = "Vue par défaut"
        OttimizzaToolStripMenuItem.Text = "Zoom Tout"
        RotazionetastoCentraleToolStripMenuItem.Text = "Rotation (molette de la souris)"
        TraslazionetastoCentraleToolStripMenuItem.Text = "Déplacement (molette de la souris)"
        SalvaImmagineToolStripMenuItem.Text = "Enregistrer l'Image"
        Chiudi3DToolStripMenuItem.Text = "Quitter 3D"
        cb_render.Text = "Render"
        CheckBox5.Text = "voir la sélection"
        Label8.Text = "(nombre d'éléments affichés)"
        Label9.Text = "n° ="
        GroupBox1.Text = "Seme"
        CheckBox2.Text = "couleur"
        Button5.Text = "       Quitter"
        GroupBox4.Text = "Souris "
        cb_vistaMan.Text = "menu des actions"
        Label1.Text = "Commandes de la molette de la souris (appuyez sur ""barre d'espace"" pour changer)"
        GroupBox3.Text = "Afficher"
        cb_riv.Text = "Revêtement"
        cb_dent_ing.Text = "Taille"
        cb_dent_ing_trasp.Text = "Transparent"
        cb_arm_pieni.Text = "Peinture mate des Armatures "
        cb_arm.Text = "Armatures"
        cb_dent.Text = "Bêche"
        cb_tir.Text = "Tirants/Appuis"
        cb_pali.Text = "Pieux"
        cb_car.Text = "charges"
        cb_ter_falda.Text = "Eau"
        cb_ter_vertici.Text = "Sommets"
        cb_ter_trasp.Text = "Transparent"
        cb_ter.Text = "Sol"
        cb_ter_linee.Text = "Lignes"
        cb_fond_ingombri_trasp.Text = "Transparent"
        cb_muro_ingombri_trasp.Text = "Transparent"
        cb_muro_piani.Text = "Plans"
        cb_magr.Text = "Béton de propretée"
        cb_magr_vertici.Text = "Sommets"
        cb_magr_ingombri.Text = "Taille"
        cb_fond.Text = "Semelle"
        cb_fond_vertici.Text = "Sommets"
        cb_fond_ingombri.Text = "Taille"
        cb_muro.Text = "Voile"
        cb_luci_amb.Text = "Lumières directionnelles"
        cb_assi.Text = "Axes X,Y,Z"
        cb_muro_vertici.Text = "Sommets"
        cb_muro_ingombri.Text = "Taille"
        GroupBox2.Text = "Vue"
        Me.Text = "Vue 3D"
    End Sub
    ''' <summary>
    ''' Menu counterpart of the Escape key.
    ''' </summary>
    Private Sub Chiudi3DToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Chiudi3DToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Menu alternative to Button4, setting translation mode.
    ''' </summary>
    Private Sub TraslazionetastoCentraleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TraslazionetastoCentraleToolStripMenuItem.Click
        c_dirX.XnaModoMouse = ModoMouse.Trasla
    End Sub

    ''' <summary>
    ''' Menu alternative to Button6, setting rotation mode.
    ''' </summary>
    Private Sub RotazionetastoCentraleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RotazionetastoCentraleToolStripMenuItem.Click
        c_dirX.XnaModoMouse = ModoMouse.RuotaVista
    End Sub

    ''' <summary>
    ''' Called without a code, unlike the view buttons, so the control's own default framing
    ''' applies.
    ''' </summary>
    Private Sub OttimizzaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OttimizzaToolStripMenuItem.Click
        c_dirX.XnaVistaOttimizza()
    End Sub


    ''' <summary>
    ''' Runs on every tick of Timer1. While a movement button is held, its stored direction makes
    ''' each tick focus c_dirX and send one keystroke, so the view keeps moving at the timer's rate
    ''' until release. Focus must come first because SendKeys delivers keys to whichever control has
    ''' input focus. Nessuno and any code not listed send nothing.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        Select Case ct
            ' Key mapping: Su sends E, Giu sends Q, Dx and Sx send the right and left arrows,
            ' OrizGiu sends I, OrizSu sends K, VertDx sends U, VertSx sends J, ZoomPiu sends the
            ' up arrow and ZoomMeno the down arrow.
            Case CheTasto.Su
                c_dirX.Focus()
                SendKeys.Send("{E}")
            Case CheTasto.Giu
                c_dirX.Focus()
                SendKeys.Send("{Q}")
            Case CheTasto.Dx
                c_dirX.Focus()
                SendKeys.Send("{RIGHT}")
            Case CheTasto.Sx
                c_dirX.Focus()
                SendKeys.Send("{LEFT}")
            Case CheTasto.OrizGiu
                c_dirX.Focus()
                SendKeys.Send("{I}")
            Case CheTasto.OrizSu
                c_dirX.Focus()
                SendKeys.Send("{K}")
            Case CheTasto.VertDx
                c_dirX.Focus()
                SendKeys.Send("{U}")
            Case CheTasto.VertSx
                c_dirX.Focus()
                SendKeys.Send("{J}")
            Case CheTasto.ZoomPiu
                c_dirX.Focus()
                SendKeys.Send("{UP}")
            Case CheTasto.ZoomMeno
                c_dirX.Focus()
                SendKeys.Send("{DOWN}")
        End Select

    End Sub

    ''' <summary>
    ''' Each movement button uses three handlers. MouseDown stores its direction, and both MouseUp
    ''' and MouseLeave reset it to Nessuno. The motion therefore stops on release and also when the
    ''' pointer is dragged off the button while still pressed.
    ''' </summary>
    Private Sub bt_1_MouseDown(sender As Object, e As MouseEventArgs) Handles bt_1.MouseDown
        ct = CheTasto.Su
    End Sub

    ''' <summary>
    ''' Without this reset, releasing the mouse outside the button would leave the timer sending
    ''' keys.
    ''' </summary>
    Private Sub bt_1_MouseLeave(sender As Object, e As EventArgs) Handles bt_1.MouseLeave
        ct = CheTasto.Nessuno
    End Sub

    Private Sub bt_1_MouseUp(sender As Object, e As MouseEventArgs) Handles bt_1.MouseUp
        ct = CheTasto.Nessuno
    End Sub

    Private Sub bt_2_MouseDown(sender As Object, e As MouseEventArgs) Handles bt_2.MouseDown
        ct = CheTasto.OrizGiu
    End Sub

    Private Sub bt_2_MouseLeave(sender As Object, e As EventArgs) Handles bt_2.MouseLeave
        ct = CheTasto.Nessuno
    End Sub

    Private Sub bt_2_MouseUp(sender As Object, e As MouseEventArgs) Handles bt_2.MouseUp
        ct = CheTasto.Nessuno
    End Sub


    Private Sub bt_3_MouseDown(sender As Object, e As MouseEventArgs) Handles bt_3.MouseDown
        ct = CheTasto.Sx
    End Sub

    Private Sub bt_3_MouseLeave(sender As Object, e As EventArgs) Handles bt_3.MouseLeave
        ct = CheTasto.Nessuno
    End Sub

    Private Sub bt_3_MouseUp(sender As Object, e As MouseEventArgs) Handles bt_3.MouseUp
        ct = CheTasto.Nessuno
    End Sub

    ''' <summary>
    ''' bt_9 is the only navigation button that acts once on click instead of repeating through the
    ''' timer; it applies view code 14.
    ''' </summary>
    Private Sub bt_9_Click(sender As Object, e As EventArgs) Handles bt_9.Click
        c_dirX.XnaVistaOttimizza(14)
    End Sub

    ''' <summary>
    ''' bt_4 and bt_5 store VertDx and VertSx, which the timer sends as U and J.
    ''' </summary>
    Private Sub bt_4_MouseDown(sender As Object, e As MouseEventArgs) Handles bt_4.MouseDown
        ct = CheTasto.VertDx
    End Sub

    Private Sub bt_4_MouseLeave(sender As Object, e As EventArgs) Handles bt_4.MouseLeave
        ct = CheTasto.Nessuno
    End Sub

    Private Sub bt_4_MouseUp(sender As Object, e As MouseEventArgs) Handles bt_4.MouseUp
        ct = CheTasto.Nessuno
    End Sub

    Private Sub bt_5_MouseDown(sender As Object, e As MouseEventArgs) Handles bt_5.MouseDown
        ct = CheTasto.VertSx
    End Sub

    Private Sub bt_5_MouseLeave(sender As Object, e As EventArgs) Handles bt_5.MouseLeave
        ct = CheTasto.Nessuno
    End Sub

    Private Sub bt_5_MouseUp(sender As Object, e As MouseEventArgs) Handles bt_5.MouseUp
        ct = CheTasto.Nessuno
    End Sub

    Private Sub bt_6_MouseDown(sender As Object, e As MouseEventArgs) Handles bt_6.MouseDown
        ct = CheTasto.Dx
    End Sub

    Private Sub bt_6_MouseLeave(sender As Object, e As EventArgs) Handles bt_6.MouseLeave
        ct = CheTasto.Nessuno
    End Sub

    Private Sub bt_6_MouseUp(sender As Object, e As MouseEventArgs) Handles bt_6.MouseUp
        ct = CheTasto.Nessuno
    End Sub


    Private Sub bt_7_MouseDown(sender As Object, e As MouseEventArgs) Handles bt_7.MouseDown
        ct = CheTasto.OrizSu
    End Sub

    Private Sub bt_7_MouseLeave(sender As Object, e As EventArgs) Handles bt_7.MouseLeave
        ct = CheTasto.Nessuno
    End Sub

    Private Sub bt_7_MouseUp(sender As Object, e As MouseEventArgs) Handles bt_7.MouseUp
        ct = CheTasto.Nessuno
    End Sub

    Private Sub bt_8_MouseDown(sender As Object, e As MouseEventArgs) Handles bt_8.MouseDown
        ct = CheTasto.Giu
    End Sub

    Private Sub bt_8_MouseLeave(sender As Object, e As EventArgs) Handles bt_8.MouseLeave
        ct = CheTasto.Nessuno
    End Sub

    Private Sub bt_8_MouseUp(sender As Object, e As MouseEventArgs) Handles bt_8.MouseUp
        ct = CheTasto.Nessuno
    End Sub

    ''' <summary>
    ''' Shows or hides bt_1 to bt_11 together. Apart from this handler, only Load changes their
    ''' visibility, and it hides them all.
    ''' </summary>
    Private Sub cb_vistaMan_CheckedChanged(sender As Object, e As EventArgs) Handles cb_vistaMan.CheckedChanged
        If cb_vistaMan.Checked Then
            bt_1.Visible = True
            bt_2.Visible = True
            bt_3.Visible = True
            bt_4.Visible = True
            bt_5.Visible = True
            bt_6.Visible = True
            bt_7.Visible = True
            bt_8.Visible = True
            bt_9.Visible = True
            bt_10.Visible = True
            bt_11.Visible = True
        Else
            bt_1.Visible = False
            bt_2.Visible = False
            bt_3.Visible = False
            bt_4.Visible = False
            bt_5.Visible = False
            bt_6.Visible = False
            bt_7.Visible = False
            bt_8.Visible = False
            bt_9.Visible = False
            bt_10.Visible = False
            bt_11.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' bt_10 and bt_11 store ZoomPiu and ZoomMeno, which the timer sends as the up and down arrow
    ''' keys, with the same release handling as the other movement buttons.
    ''' </summary>
    Private Sub bt_10_MouseDown(sender As Object, e As MouseEventArgs) Handles bt_10.MouseDown
        ct = CheTasto.ZoomPiu
    End Sub

    Private Sub bt_10_MouseLeave(sender As Object, e As EventArgs) Handles bt_10.MouseLeave
        ct = CheTasto.Nessuno
    End Sub

    Private Sub bt_10_MouseUp(sender As Object, e As MouseEventArgs) Handles bt_10.MouseUp
        ct = CheTasto.Nessuno
    End Sub

    Private Sub bt_11_MouseDown(sender As Object, e As MouseEventArgs) Handles bt_11.MouseDown
        ct = CheTasto.ZoomMeno
    End Sub

    Private Sub bt_11_MouseLeave(sender As Object, e As EventArgs) Handles bt_11.MouseLeave
        ct = CheTasto.Nessuno
    End Sub

    Private Sub bt_11_MouseUp(sender As Object, e As MouseEventArgs) Handles bt_11.MouseUp
        ct = CheTasto.Nessuno
    End Sub

    ''' <summary>
    ''' Unchecked gives a white background. Checked restores the colour held on Button10, which
    ''' serves as the remembered custom colour, so toggling the box off and on brings back the last
    ''' colour chosen.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = False Then
            c_dirX.BackColor = Color.White
        Else
            c_dirX.BackColor = Button10.BackColor
        End If
    End Sub

    ''' <summary>
    ''' The colour picker opens only while CheckBox2 is checked, so no colour is applied while the
    ''' white background is selected.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        If CheckBox2.Checked = False Then
            Exit Sub
        End If
        ' The Using block disposes the dialog on every exit path, including cancel.
        Using frm As New FrmColore
            frm.ColColore = c_dirX.BackColor
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Both the scene and Button10 take the new colour; updating only the scene would
                ' lose the choice the next time CheckBox2 is toggled.
                c_dirX.BackColor = frm.ColColore
                Button10.BackColor = frm.ColColore
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Adds one to the count on each mouse press and redraws with it; no upper bound is applied
    ''' here.
    ''' </summary>
    Private Sub p_piu_MouseDown(sender As Object, e As MouseEventArgs) Handles p_piu.MouseDown
        c_nm.NumValore += 1
        Ridisegna3D(CInt(c_nm.NumValore))
    End Sub

    Private Sub p_meno_MouseDown(sender As Object, e As MouseEventArgs) Handles p_meno.MouseDown
        ' Keeps the count at least 1: from 1 a press does nothing, and from 3 it becomes 2 and
        ' redraws with 2.
        If c_nm.NumValore <= 1 Then
            Exit Sub
        End If

        c_nm.NumValore -= 1
        Ridisegna3D(CInt(c_nm.NumValore))
    End Sub

    ''' <summary>
    ''' Same guard and full redraw as the other display checkboxes.
    ''' </summary>
    Private Sub cb_fond_vertici_CheckedChanged(sender As Object, e As EventArgs) Handles cb_fond_vertici.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        Ridisegna3D(CInt(c_nm.NumValore))
    End Sub

    Private Sub cb_fond_ingombri_CheckedChanged(sender As Object, e As EventArgs) Handles cb_fond_ingombri.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        Ridisegna3D(CInt(c_nm.NumValore))
    End Sub

    Private Sub cb_muro_CheckedChanged(sender As Object, e As EventArgs) Handles cb_muro.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        Ridisegna3D(CInt(c_nm.NumValore))
    End Sub

    Private Sub cb_fond_CheckedChanged(sender As Object, e As EventArgs) Handles cb_fond.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        Ridisegna3D(CInt(c_nm.NumValore))
    End Sub

    ''' <summary>
    ''' Checks typed values before the control accepts them. Zero or negative values are refused;
    ''' any positive value is allowed and the scene is redrawn with e.ValoreNuovo, the incoming
    ''' value, rather than NumValore. For example, typing 0 keeps the old count and draws nothing
    ''' new, while typing 5 redraws with 5. Unlike the checkbox handlers, this one does not test
    ''' m_DisattivaEvento.
    ''' </summary>
    Private Sub c_nm_ISNumTextChanging(sender As Object, e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_nm.ISNumTextChanging
        If e.ValoreNuovo <= 0 Then
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
            Ridisegna3D(CInt(e.ValoreNuovo))
        End If
    End Sub

    Private Sub cb_magr_ingombri_CheckedChanged(sender As Object, e As EventArgs) Handles cb_magr_ingombri.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        Ridisegna3D(CInt(c_nm.NumValore))
    End Sub

    Private Sub cb_magr_vertici_CheckedChanged(sender As Object, e As EventArgs) Handles cb_magr_vertici.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        Ridisegna3D(CInt(c_nm.NumValore))
    End Sub

    Private Sub cb_magr_CheckedChanged(sender As Object, e As EventArgs) Handles cb_magr.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        Ridisegna3D(CInt(c_nm.NumValore))
    End Sub

    Private Sub cb_muro_piani_CheckedChanged(sender As Object, e As EventArgs) Handles cb_muro_piani.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        Ridisegna3D(CInt(c_nm.NumValore))
    End Sub

    Private Sub cb_muro_ingombri_trasp_CheckedChanged(sender As Object, e As EventArgs) Handles cb_muro_ingombri_trasp.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        Ridisegna3D(CInt(c_nm.NumValore))
    End Sub

    Private Sub cb_fond_ingombri_trasp_CheckedChanged(sender As Object, e As EventArgs) Handles cb_fond_ingombri_trasp.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        Ridisegna3D(CInt(c_nm.NumValore))
    End Sub

    ''' <summary>
    ''' Maps an index to a fixed colour: 0 to 10 each give a distinct colour, and any other value,
    ''' such as 11 or -1, gives CornflowerBlue. A new colour needs its own Case placed before Case
    ''' Else, which would otherwise swallow the new index.
    ''' </summary>
    Private Function ColoriFerri(ind As Integer) As Color
        Select Case ind
            Case 0
                Return Color.Red

            Case 1
                Return Color.LightGreen

            Case 2
                Return Color.Yellow

            Case 3
                Return Color.Cyan

            Case 4
                Return Color.Orange

            Case 5
                Return Color.DarkGreen

            Case 6
                Return Color.LightBlue

            Case 7
                Return Color.DarkOrange

            Case 8
                Return Color.Violet

            Case 9
                Return Color.DarkBlue

            Case 10
                Return Color.DarkOrchid

            Case Else
                Return Color.CornflowerBlue
        End Select
    End Function


    Private Sub c_dirX_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles c_dirX.MouseDoubleClick

    End Sub


    Private Sub cb_arm_CheckedChanged(sender As Object, e As EventArgs)
        If m_DisattivaEvento Then Exit Sub
        Ridisegna3D(CInt(c_nm.NumValore))
    End Sub

    ''' <summary>
    ''' Soil options each trigger a full redraw, like the wall and footing options above.
    ''' </summary>
    Private Sub cb_ter_CheckedChanged(sender As Object, e As EventArgs) Handles cb_ter.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        Ridisegna3D(CInt(c_nm.NumValore))
    End Sub

    Private Sub cb_ter_linee_CheckedChanged(sender As Object, e As EventArgs) Handles cb_ter_linee.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        Ridisegna3D(CInt(c_nm.NumValore))
    End Sub

    Private Sub cb_ter_trasp_CheckedChanged(sender As Object, e As EventArgs) Handles cb_ter_trasp.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        Ridisegna3D(CInt(c_nm.NumValore))
    End Sub

    Private Sub cb_ter_vertici_CheckedChanged(sender As Object, e As EventArgs) Handles cb_ter_vertici.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        Ridisegna3D(CInt(c_nm.NumValore))
    End Sub

    ''' <summary>
    ''' While CheckBox3 is checked the stored direction stays VertDx, so the timer keeps sending U
    ''' and the view moves continuously. A MouseUp or MouseLeave on any movement button resets it to
    ''' Nessuno and stops the movement even if the box stays checked.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked = True Then
            ct = CheTasto.VertDx
        Else
            ct = CheTasto.Nessuno
        End If
    End Sub

    Private Sub cb_ter_falda_CheckedChanged(sender As Object, e As EventArgs) Handles cb_ter_falda.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        Ridisegna3D(CInt(c_nm.NumValore))
    End Sub

    Private Sub cb_car_CheckedChanged(sender As Object, e As EventArgs) Handles cb_car.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        Ridisegna3D(CInt(c_nm.NumValore))
    End Sub

    Private Sub cb_pali_CheckedChanged(sender As Object, e As EventArgs) Handles cb_pali.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        Ridisegna3D(CInt(c_nm.NumValore))
    End Sub

    Private Sub cb_tir_CheckedChanged(sender As Object, e As EventArgs) Handles cb_tir.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        Ridisegna3D(CInt(c_nm.NumValore))
    End Sub

    Private Sub cb_dent_CheckedChanged(sender As Object, e As EventArgs) Handles cb_dent.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        Ridisegna3D(CInt(c_nm.NumValore))
    End Sub

    Private Sub cb_fond_ingombri_trasp_arm_CheckedChanged(sender As Object, e As EventArgs)
        If m_DisattivaEvento Then Exit Sub
        Ridisegna3D(CInt(c_nm.NumValore))
    End Sub

    ''' <summary>
    ''' This is the handler wired to cb_arm, so it decides whether toggling the reinforcement
    ''' checkbox redraws.
    ''' </summary>
    Private Sub cb_muro_ingombri_trasp_arm_CheckedChanged(sender As Object, e As EventArgs) Handles cb_arm.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        Ridisegna3D(CInt(c_nm.NumValore))
    End Sub


    ''' <summary>
    ''' Writes a JPEG of the current 3D view to the file the user picks; nothing is saved on cancel.
    ''' </summary>
    Private Sub SalvaImmagineToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvaImmagineToolStripMenuItem.Click
        SaveFileDialog1.Filter = "File Muri (*.jpg )|*.jpg|Tutti i file (*.*)|*.*"
        ' FilterIndex 1 selects the first filter, the jpg one, as the default choice.
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.DefaultExt = "jpg"     '-----imposta estensione di default in caso di non inserimento da parte dell'utente------

        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            c_dirX.XnaSalvaScreenshotJpg(SaveFileDialog1.FileName)
        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Switching between filled and plain bars needs a full redraw like every other display option.
    ''' </summary>
    Private Sub cb_arm_pieni_CheckedChanged(sender As Object, e As EventArgs) Handles cb_arm_pieni.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        Ridisegna3D(CInt(c_nm.NumValore))
    End Sub


    ''' <summary>
    ''' Resets every display checkbox to a base state and then applies the overrides of preset ind.
    ''' m_DisattivaEvento is raised so that the many Checked assignments do not each trigger a
    ''' redraw. The method does not redraw; callers call Ridisegna3D afterwards. Preset 0 keeps the
    ''' base state, and any ind other than 0 or 1 also gets only the base state.
    ''' </summary>
    Private Sub AggVisuali(ind As Integer)
        m_DisattivaEvento = True
        cb_muro.Checked = True : cb_muro_vertici.Checked = False : cb_muro_piani.Checked = False
        cb_muro_ingombri.Checked = True : cb_muro_ingombri_trasp.Checked = False
        cb_fond.Checked = True : cb_fond_vertici.Checked = False
        cb_fond_ingombri.Checked = True : cb_fond_ingombri_trasp.Checked = False
        ' In the base state reinforcement is off and filled bars are on; only preset 1 turns
        ' reinforcement on.
        cb_arm.Checked = False : cb_arm_pieni.Checked = True
        cb_magr.Checked = True : cb_magr_vertici.Checked = False : cb_magr_ingombri.Checked = True
        cb_pali.Checked = True
        cb_dent.Checked = True
        cb_ter.Checked = True : cb_ter_linee.Checked = True : cb_ter_trasp.Checked = False : cb_ter_vertici.Checked = False
        cb_ter_falda.Checked = True
        cb_car.Checked = True
        cb_tir.Checked = True
        Select Case ind
            Case 0                  '----Visuale Terreno normale------
            Case 1
                ' Preset 1 makes the wall and footing outlines transparent and shows
                ' reinforcement. It hides the subbase, soil, water table and loads, and clears
                ' render.
                cb_muro_ingombri_trasp.Checked = True : cb_fond_ingombri_trasp.Checked = True
                cb_arm.Checked = True
                cb_magr.Checked = False
                cb_ter.Checked = False : cb_ter_falda.Checked = False
                cb_car.Checked = False
                ' cb_render is not part of the base state, so once preset 1 clears it, preset 0
                ' leaves it cleared.
                cb_render.Checked = False
        End Select
        ' The flag must be cleared before returning, or every later user toggle would be ignored.
        m_DisattivaEvento = False
        c_dirX.XnaVistaOttimizza()
    End Sub


    ''' <summary>
    ''' Base preset: reset the checkboxes, redraw with the current count, then frame with code 9.
    ''' The redraw must follow AggVisuali because the Checked changes made there did not redraw.
    ''' </summary>
    Private Sub Button18_Click(sender As Object, e As EventArgs) Handles Button18.Click
        AggVisuali(0)
        Ridisegna3D(CInt(c_nm.NumValore))
        c_dirX.XnaVistaOttimizza(9)
    End Sub

    ''' <summary>
    ''' Reinforcement preset: same sequence as Button18, with preset 1 and view code 14.
    ''' </summary>
    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click
        AggVisuali(1)
        Ridisegna3D(CInt(c_nm.NumValore))
        c_dirX.XnaVistaOttimizza(14)
    End Sub


    ''' <summary>
    ''' The panel p_viste follows CheckBox5 directly, with no redraw.
    ''' </summary>
    Private Sub CheckBox5_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox5.CheckedChanged
        p_viste.Visible = CheckBox5.Checked
    End Sub

    Private Sub cb_dent_trasp_CheckedChanged(sender As Object, e As EventArgs) Handles cb_dent_ing_trasp.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        Ridisegna3D(CInt(c_nm.NumValore))
    End Sub

    Private Sub c_dent_ing_CheckedChanged(sender As Object, e As EventArgs) Handles cb_dent_ing.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        Ridisegna3D(CInt(c_nm.NumValore))
    End Sub

    ''' <summary>
    ''' The lining checkbox, like the others, rebuilds the whole scene on each toggle unless the
    ''' flag is set.
    ''' </summary>
    Private Sub cb_riv_CheckedChanged(sender As Object, e As EventArgs) Handles cb_riv.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        Ridisegna3D(CInt(c_nm.NumValore))
    End Sub


End Class
