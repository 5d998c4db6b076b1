' Builds the 3D scene for this form through the shared c_dirX engine object. Ridisegna3D clears
' the scene, sets lights from the check boxes, always turns fog on, and registers the textures and
' tree models it needs. It then has Disegno3D fill a list of elements and adds that list to the
' scene in one call. The helper functions convert colours, turn a soil-layer description or the
' wall type into one of the registered texture names, and build textured quadrilaterals split into
' near-square tiles.
Imports MideVan
Imports MideVan.XnaBase
Imports MideVan.XnaTipi
Imports Microsoft.Xna.Framework
Imports Microsoft.Xna.Framework.Graphics

Partial Public Class Vista3D
    Inherits System.Windows.Forms.Form

    Friend WithEvents cb_magr_vertici As System.Windows.Forms.CheckBox
    Friend WithEvents cb_magr_ingombri As System.Windows.Forms.CheckBox
    Friend WithEvents cb_muro_ingombri_trasp As System.Windows.Forms.CheckBox
    Friend WithEvents cb_muro_piani As System.Windows.Forms.CheckBox
    Friend WithEvents cb_fond_ingombri_trasp As System.Windows.Forms.CheckBox
    Friend WithEvents cb_ter_vertici As System.Windows.Forms.CheckBox
    Friend WithEvents cb_ter_trasp As System.Windows.Forms.CheckBox
    Friend WithEvents cb_ter As System.Windows.Forms.CheckBox
    Friend WithEvents cb_ter_linee As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_ter_falda As System.Windows.Forms.CheckBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cb_car As System.Windows.Forms.CheckBox
    Friend WithEvents cb_pali As System.Windows.Forms.CheckBox
    Friend WithEvents cb_tir As System.Windows.Forms.CheckBox
    Friend WithEvents cb_dent As System.Windows.Forms.CheckBox
    Friend WithEvents SalvaImmagineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cb_arm As System.Windows.Forms.CheckBox
    Friend WithEvents cb_arm_pieni As System.Windows.Forms.CheckBox
    Friend WithEvents p_viste As System.Windows.Forms.Panel
    Friend WithEvents Label126 As System.Windows.Forms.Label
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Label115 As System.Windows.Forms.Label
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_dent_ing_trasp As System.Windows.Forms.CheckBox
    Friend WithEvents cb_dent_ing As System.Windows.Forms.CheckBox
    Friend WithEvents cb_riv As System.Windows.Forms.CheckBox
    Friend WithEvents cb_render As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Read by Ridisegna3D: it switches all three directional lights together and, when ambient
    ''' light is on, also picks between the grey and the white ambient tone.
    ''' </summary>
    Friend WithEvents cb_luci_dir As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Master light switch for Ridisegna3D: when unchecked, lighting is disabled, the ambient
    ''' colour is black and every directional light is turned off.
    ''' </summary>
    Friend WithEvents cb_luci As System.Windows.Forms.CheckBox
    Friend WithEvents cb_render_ogg As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Plain accessor for m_prc; any value, Nothing included, is stored as given.
    ''' </summary>
    Public Property FormPrincipale() As Principale
        Get
            Return m_prc
        End Get
        Set(ByVal value As Principale)
            m_prc = value
        End Set
    End Property

    ' -------------------------------------------------------------
    '   CHIUDI
    ' -------------------------------------------------------------
    Private Sub Button5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    ' -------------------------------------------------------------
    '   CREA IMMAGINE 3D
    ' -------------------------------------------------------------
    Public Sub Ridisegna3D(ByVal nv As Integer)
        ' Rebuilds the whole scene on each call: the scene is emptied first so elements from an
        ' earlier call do not pile up, then lights, fog and resources are set, and only then are
        ' the new elements added; nv is passed through to Disegno3D unchanged.
        Dim ele As List(Of XnaElemento)
        Dim n1 As String
        Dim n2 As String
        Dim n3 As String
        Dim n4 As String
        Dim n5 As String
        Dim n6 As String
        Dim n7 As String
        Dim n8 As String
        Dim n9 As String
        Dim n10 As String
        Dim fn1 As String
        Dim fn2 As String

        ' --- Pulizia della scena ---
        c_dirX.XnaScenaSvuota()
        ' ---------------------------

        ' ---------------
        ' Opzioni disegno
        c_dirX.XnaOpzioniDisegno.ScalaTesti = 0.5
        ' ----------------
        ' Luci
        If (Me.cb_luci.Checked) Then
            c_dirX.XnaLuci.AttivaLuci = True
            c_dirX.XnaLuci.UsaLuciPredefinite = False

            ' Ambient colour has three cases: ambient and directional on gives grey 0.4, ambient
            ' alone gives full white because no directional light adds brightness, and ambient off
            ' gives the dark night tone whatever the directional setting.
            If (Me.cb_luci_amb.Checked) Then
                If (Me.cb_luci_dir.Checked) Then
                    c_dirX.XnaLuci.LuceAmbiente = New Color(New Vector3(0.4F, 0.4F, 0.4F))    ' antracite
                Else
                    c_dirX.XnaLuci.LuceAmbiente = Color.White
                End If
            Else
                c_dirX.XnaLuci.LuceAmbiente = New Color(New Vector3(0.053F, 0.098F, 0.181F)) ' notte
            End If

            If (Me.cb_luci_dir.Checked) Then
                ' Each directional light follows a different camera axis (X, Y, Z) with its own
                ' colour, so the three lights come from distinct directions.
                c_dirX.XnaLuci.LuceDirezionale0.Attiva = True
                c_dirX.XnaLuci.LuceDirezionale0.Diffusa = New ColoreCangiante(New Color(New Vector3(1.0F, 0.96F, 0.81F)))   ' sole
                c_dirX.XnaLuci.LuceDirezionale0.SeguiCamera = AsseCamera.X                        ' segue camera fissa

                c_dirX.XnaLuci.LuceDirezionale1.Attiva = True
                c_dirX.XnaLuci.LuceDirezionale1.Diffusa = New ColoreCangiante(New Color(New Vector3(0.96F, 0.76F, 0.4F))) ' arancio
                c_dirX.XnaLuci.LuceDirezionale1.SeguiCamera = AsseCamera.Y

                c_dirX.XnaLuci.LuceDirezionale2.Attiva = True
                c_dirX.XnaLuci.LuceDirezionale2.Diffusa = New ColoreCangiante(New Color(New Vector3(0.32F, 0.36F, 0.39F))) ' azzurro
                c_dirX.XnaLuci.LuceDirezionale2.SeguiCamera = AsseCamera.Z
            Else
                ' Lights are settings on the persistent c_dirX object, so they are switched off
                ' explicitly; otherwise lights enabled by an earlier redraw would stay on.
                c_dirX.XnaLuci.LuceDirezionale0.Attiva = False
                c_dirX.XnaLuci.LuceDirezionale1.Attiva = False
                c_dirX.XnaLuci.LuceDirezionale2.Attiva = False
            End If

        Else
            ' Same explicit reset as above for the fully unlit case, including a black ambient
            ' colour.
            c_dirX.XnaLuci.AttivaLuci = False
            c_dirX.XnaLuci.UsaLuciPredefinite = False
            c_dirX.XnaLuci.LuceAmbiente = Color.Black

            c_dirX.XnaLuci.LuceDirezionale0.Attiva = False
            c_dirX.XnaLuci.LuceDirezionale1.Attiva = False
            c_dirX.XnaLuci.LuceDirezionale2.Attiva = False
        End If

        ' ----------------
        ' Nebbia
        c_dirX.XnaLuci.AttivaNebbia = True
        ' Fog is enabled on every redraw, with no check box controlling it.
        c_dirX.XnaLuci.DistanzaNebbia = 0.5
        ' --------------
        ' Texture predefinite
        If (Not c_dirX.XnaTexture2dEsiste("erba")) Then
            ' Each texture is created only when its name is not yet registered, so repeated
            ' redraws do not write the resource again. SalvaTexture writes it under
            ' DirCustom\is_tex and the string it returns is passed to the registration. The names
            ' registered here must match those returned by the Disegno3DTexture functions
            ' ("terra", "cls", "muro" and the soil names).
            n1 = Risorse.SalvaTexture(Risorse.NomeTexture.erba, g_dp.DirCustom & "\is_tex")
            c_dirX.XnaTexture2dAggiungi("erba", n1)
        End If
        If (Not c_dirX.XnaTexture2dEsiste("sabbia")) Then
            n2 = Risorse.SalvaTexture(Risorse.NomeTexture.sabbia, g_dp.DirCustom & "\is_tex")
            c_dirX.XnaTexture2dAggiungi("sabbia", n2)
        End If
        If (Not c_dirX.XnaTexture2dEsiste("ghiaia")) Then
            n3 = Risorse.SalvaTexture(Risorse.NomeTexture.ghiaia, g_dp.DirCustom & "\is_tex")
            c_dirX.XnaTexture2dAggiungi("ghiaia", n3)
        End If
        If (Not c_dirX.XnaTexture2dEsiste("argilla")) Then
            n4 = Risorse.SalvaTexture(Risorse.NomeTexture.argilla, g_dp.DirCustom & "\is_tex")
            c_dirX.XnaTexture2dAggiungi("argilla", n4)
        End If
        If (Not c_dirX.XnaTexture2dEsiste("limo")) Then
            n5 = Risorse.SalvaTexture(Risorse.NomeTexture.limo, g_dp.DirCustom & "\is_tex")
            c_dirX.XnaTexture2dAggiungi("limo", n5)
        End If
        If (Not c_dirX.XnaTexture2dEsiste("terra")) Then
            n6 = Risorse.SalvaTexture(Risorse.NomeTexture.terra, g_dp.DirCustom & "\is_tex")
            c_dirX.XnaTexture2dAggiungi("terra", n6)
        End If
        If (Not c_dirX.XnaTexture2dEsiste("roccia")) Then
            n7 = Risorse.SalvaTexture(Risorse.NomeTexture.roccia, g_dp.DirCustom & "\is_tex")
            c_dirX.XnaTexture2dAggiungi("roccia", n7)
        End If
        If (Not c_dirX.XnaTexture2dEsiste("cls")) Then
            n8 = Risorse.SalvaTexture(Risorse.NomeTexture.cls, g_dp.DirCustom & "\is_tex")
            c_dirX.XnaTexture2dAggiungi("cls", n8)
        End If
        If (Not c_dirX.XnaTexture2dEsiste("muro")) Then
            n9 = Risorse.SalvaTexture(Risorse.NomeTexture.muro, g_dp.DirCustom & "\is_tex")
            c_dirX.XnaTexture2dAggiungi("muro", n9)
        End If
        If (Not c_dirX.XnaTexture2dEsiste("rivest")) Then
            n10 = Risorse.SalvaTexture(Risorse.NomeTexture.rivest, g_dp.DirCustom & "\is_tex")
            c_dirX.XnaTexture2dAggiungi("rivest", n10)
        End If
        If (Not c_dirX.XnaTexture2dEsiste("falda")) Then
            fn1 = Risorse.SalvaTexture(Risorse.NomeTexture.falda, g_dp.DirCustom & "\is_tex")
            c_dirX.XnaTexture2dAggiungi("falda", fn1)
        End If

        ' Tree models follow the same register-once pattern, written under DirCustom\is_m3d and
        ' wrapped in XnaModFileObj; fn2 is reused for both because each path is consumed right
        ' away.
        If (Not c_dirX.XnaModelloEsiste("alb1")) Then
            fn2 = Risorse.SalvaModello(Risorse.NomeModello.alberello_pesco, g_dp.DirCustom & "\is_m3d")
            c_dirX.XnaModelloAggiungi("alb1", New XnaModFileObj(fn2))
        End If
        If (Not c_dirX.XnaModelloEsiste("alb2")) Then
            fn2 = Risorse.SalvaModello(Risorse.NomeModello.alberello_dalritec, g_dp.DirCustom & "\is_m3d")
            c_dirX.XnaModelloAggiungi("alb2", New XnaModFileObj(fn2))
        End If
        ' ----------------
        ' Ridisegno scena 3D
        ele = New List(Of XnaElemento)
        ' Disegno3D appends the elements to ele, and the whole list is handed to the scene after
        ' it returns.
        Call Disegno3D(ele, nv)

        ' --- Aggiunta elementi alla scena ---
        c_dirX.XnaScenaAggiungi(ele)
        ' ------------------------------------
    End Sub

    Private Function Disegno3DConvertiColore(ByVal c As System.Drawing.Color) As Color
        ' Copies each channel, alpha included, from a System.Drawing colour into the XNA Color
        ' used by the scene elements.
        Return New Color(CInt(c.R), CInt(c.G), CInt(c.B), CInt(c.A))
    End Function

    Private Function Disegno3DTextureStrato(ByVal txt As String) As String
        ' Prefix matches are tested first, so "Ghiaia e sabbia" gives "ghiaia" while "Sabbia e
        ' ghiaia" gives "sabbia". Only when no known word starts the text are contained words
        ' tested: "Strato di ghiaia" gives "sabbia" and "Strato con limo" gives "argilla". Text
        ' with none of these words, empty text included, falls back to "terra". A Nothing argument
        ' throws on the first StartsWith call.
        If (txt.StartsWith("sabbia", StringComparison.InvariantCultureIgnoreCase)) Then
            Return "sabbia"
        ElseIf (txt.StartsWith("ghiaia", StringComparison.InvariantCultureIgnoreCase)) Then
            Return "ghiaia"
        ElseIf (txt.StartsWith("argilla", StringComparison.InvariantCultureIgnoreCase)) Then
            Return "argilla"
        ElseIf (txt.StartsWith("limo", StringComparison.InvariantCultureIgnoreCase)) Then
            Return "limo"
        ElseIf (txt.StartsWith("roccia", StringComparison.InvariantCultureIgnoreCase)) Then
            Return "roccia"

        ElseIf (txt.IndexOf("sabbia", StringComparison.InvariantCultureIgnoreCase) >= 0 OrElse _
                txt.IndexOf("ghiaia", StringComparison.InvariantCultureIgnoreCase) >= 0) Then
            Return "sabbia"
        ElseIf (txt.IndexOf("argilla", StringComparison.InvariantCultureIgnoreCase) >= 0 OrElse _
                txt.IndexOf("limo", StringComparison.InvariantCultureIgnoreCase) >= 0) Then
            Return "argilla"
        ElseIf (txt.IndexOf("roccia", StringComparison.InvariantCultureIgnoreCase) >= 0 OrElse _
                txt.IndexOf("limo", StringComparison.InvariantCultureIgnoreCase) >= 0) Then
            Return "roccia"
        Else
            Return "terra"
        End If
    End Function


    Private Function Disegno3DTextureFusto() As String
        ' Wall stem texture: "cls" only for Tipo_Muro.a_ca, "muro" for every other wall type.
        If (Module1_mur.ESG1_tipo = Module1_mur.Tipo_Muro.a_ca) Then
            Return "cls"
        Else
            Return "muro"
        End If
    End Function

    Private Function Disegno3DTextureFond() As String
        ' The foundation is also "cls" for Tipo_Muro.a_fusmur_fonca, so for that type the stem and
        ' the foundation get different textures.
        If (Module1_mur.ESG1_tipo = Module1_mur.Tipo_Muro.a_ca OrElse _
            Module1_mur.ESG1_tipo = Module1_mur.Tipo_Muro.a_fusmur_fonca) Then
            Return "cls"
        Else
            Return "muro"
        End If
    End Function

    Private Sub Disegno3DQuadTex(ByVal iele As List(Of XnaElemento), ByVal p0 As G3dPunto, ByVal p1 As G3dPunto, ByVal p2 As G3dPunto, ByVal p3 As G3dPunto, ByVal colq As Color, ByVal txnom As String, ByVal ab As Boolean)
        ' Corners run p0-p1-p2-p3 around the quad: le1 and le2 are the opposite sides p0-p1 and
        ' p3-p2, while la1 and la2 are the other pair, p0-p3 and p1-p2.
        Dim le1 As Double = G3d.DistanzaPuntoPunto(p0, p1)
        Dim le2 As Double = G3d.DistanzaPuntoPunto(p3, p2)
        Dim la1 As Double = G3d.DistanzaPuntoPunto(p0, p3)
        Dim la2 As Double = G3d.DistanzaPuntoPunto(p1, p2)
        Dim ele As XnaEleIVBListaTriIndColoriTexture = Nothing
        Dim lem As Double
        Dim lam As Double
        Dim nx As Integer
        Dim ny As Integer
        Dim k As Nullable(Of TextureAddressMode)

        ' Averaging opposite sides gives one length per direction, which also works for quads that
        ' are not rectangles.
        lem = 0.5 * (le1 + le2)
        lam = 0.5 * (la1 + la2)

        ' The quad is split along its longer direction so that each tile stays close to square and
        ' the texture is not stretched. For example, lem 6 and lam 2 give nx = 3, a 3 by 1 grid.
        ' Convert.ToInt32 rounds to the nearest integer, with halves going to the even value, so a
        ' ratio of 2.5 gives 2. Equal lengths take the else branch with ny = 1.
        If (lem > 0 AndAlso lam > 0) Then
            If (lem > lam) Then
                nx = Convert.ToInt32(lem / lam)
                ele = XnaEleIVBListaTriIndColoriTexture.CreaDaQuadrilatero(p0, p1, p2, p3, nx, 1, True, colq, txnom, CullMode.None, k, ab, False, String.Empty)
            Else
                ny = Convert.ToInt32(lam / lem)
                ele = XnaEleIVBListaTriIndColoriTexture.CreaDaQuadrilatero(p0, p1, p2, p3, 1, ny, True, colq, txnom, CullMode.None, k, ab, False, String.Empty)
            End If
        End If

        ' Reached when either average length is zero, so a degenerate quad is still built with the
        ' overload that takes no subdivision counts.
        If (ele Is Nothing) Then
            ele = XnaEleIVBListaTriIndColoriTexture.CreaDaQuadrilatero(p0, p1, p2, p3, colq, txnom, CullMode.None, k, ab, False, String.Empty)
        End If

        ' The element is always appended to the caller's list; nothing is added to the scene here.
        iele.Add(ele)
    End Sub
End Class
