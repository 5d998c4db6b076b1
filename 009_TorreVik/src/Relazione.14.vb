' Fills a section-calculation object for the shaft at position zc and index ic, runs its strain
' calculation, draws the result into a CAD drawing, and writes that drawing to path nf as a JPEG
' image.
Imports Microsoft
Imports System.Math
Imports MideVan


Partial Module Relazione

#Region "IMG"
    Function Img_SezioneFusto(nf As String, ic As Integer, zc As Double) As Boolean
        '
        ' crea le varie immagini
        '
        Dim dis As New MideVan.CadDisegno
        Dim datidis As MideVan.EstPCalSez.DatiDisegnoPfdEC2
        Dim pfd As p_calsez.pfd_classePrincipale.PfdEc2
        Dim matDATI As New p_calsez.materialiCA08_funzioniedati.materiali08_dati
        '
        pfd = New p_calsez.pfd_classePrincipale.PfdEc2(50, 200, 20, 4, 10)
        '
        prepara_pfd_fusto(zc, ic, False, pfd, matDATI)
        ' Drawing depends on these computed results, so a nonzero errore_ec2 stops the function
        ' before anything is drawn.
        pfd.Ec2_calcolodeformazioni(1)
        If pfd.errore_ec2 <> 0 Then
            Return False
        End If
        '
        datidis = New MideVan.EstPCalSez.DatiDisegnoPfdEC2
        ' Preparation, anchored at origin (0,0), must come before drawing on the same dis.
        datidis.PreparaPfdEC2(pfd, dis, New G2dPunto(0, 0))
        datidis.DisegnaPfdEC2(pfd, dis)
        '
        Try
            ' Using releases the bitmap even when Save throws.
            Using img As Drawing.Image = MideVan.Cad.ImmagineBitmap(dis, 800)
                img.Save(nf, Drawing.Imaging.ImageFormat.Jpeg)      ' realizza l'immagine jpeg
            End Using
        Catch ex As Exception
            ' errore
            Return False
        End Try
        ' A failed strain calculation, or an error while rendering or saving the JPEG,
        ' returns False.
        Return True
    End Function
#End Region

End Module
