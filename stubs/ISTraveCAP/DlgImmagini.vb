' Stand-in for the picture dialog of the beam program that DlgNormaN08 belongs to (that program is
' not in this repository): it shows the picture file Im2_form_imm_nomfil under the title
' Im2_form_imm_formtext; with no file it shows an empty picture.

Public Class DlgImmagini
    Inherits System.Windows.Forms.Form

    Public Im2_form_imm_formtext As String = ""
    Public Im2_form_imm_PBattivo As Integer
    Public Im2_form_imm_nomfil As String = ""

    Private ReadOnly m_pb As New PictureBox With {.Dock = DockStyle.Fill, .SizeMode = PictureBoxSizeMode.Zoom}

    Public Sub New()
        ClientSize = New Size(480, 360)
        StartPosition = FormStartPosition.CenterParent
        Controls.Add(m_pb)
    End Sub

    Private Sub DlgImmagini_Load(sender As Object, e As EventArgs) Handles Me.Load
        Text = Im2_form_imm_formtext
        m_pb.Visible = (Im2_form_imm_PBattivo = 1)
        If m_pb.Image IsNot Nothing Then m_pb.Image.Dispose()
        m_pb.Image = Nothing
        If Im2_form_imm_nomfil <> "" AndAlso IO.File.Exists(Im2_form_imm_nomfil) Then m_pb.Image = Image.FromFile(Im2_form_imm_nomfil)
    End Sub
End Class
