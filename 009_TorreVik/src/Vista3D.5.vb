' Redraws the 3D view whenever either render check box changes, passing the value of c_nm as an
' integer, unless redrawing is switched off.
Imports System.Windows.Forms
Imports IS_Esterni.MideVan
Imports MideVan
Imports IS_Esterni
Imports Microsoft.Xna.Framework
Imports Microsoft.Xna.Framework.Graphics
Imports Microsoft.Xna.Framework.Content
Imports IS_ProGeo
Imports System.Math

Partial Public Class Vista3D
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' While True, both check box handlers skip redrawing, so setting the boxes from code does not
    ''' trigger a redraw for each change.
    ''' </summary>
    Private m_DisattivaEvento As Boolean

    Private Enum CheTasto As Integer
        Nessuno = 0
        Su = 1
        OrizGiu = 2
        Sx = 3
        VertDx = 4
        VertSx = 5
        Dx = 6
        OrizSu = 7
        Giu = 8
        ZoomPiu = 9
        ZoomMeno = 10
    End Enum

    Private Sub cb_render_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_render.CheckedChanged
        If (m_DisattivaEvento = False) Then
            Ridisegna3D(CInt(c_nm.NumValore))
        End If
    End Sub

    Private Sub cb_render_ogg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_render_ogg.CheckedChanged
        If (m_DisattivaEvento = False) Then
            Ridisegna3D(CInt(c_nm.NumValore))
        End If
    End Sub

End Class
