''' <summary>
''' The pictures of the report: pb00_c holds a picture chosen by the user, pb03_c the page-header
''' logo, pb13_c to pb21_c the restraint schemes, pb26_c the seismic-risk class scale; the
''' chapters take the other figures (formulas, tables) through pbox_.
''' </summary>
Public Class RD1_00_immagini

    Public Const RD1_00_IMM_NUMERO As Integer = 29

    Private pb(RD1_00_IMM_NUMERO - 1) As PictureBox

    ''' <summary>Picture box of figure i.</summary>
    Public Function pbox_(ByVal i As Integer) As PictureBox
        Return pb(i)
    End Function

End Class
