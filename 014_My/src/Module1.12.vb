' Computes seismic hierarchy shear demands and imperfection eccentricities per member, and
' supplies the drawing colours for background and results. taglio_gerarchia walks each seismic
' load case and its combinations and reads the end results in po1_RultY and po1_RultZ. It divides
' their combination by the member's hierarchy length, scales it by nr2_taglioGammaR_, and stores
' it in vg1_ger. An optional stability check then bounds those values with analysis extrema times
' p3d.qsism. imperfezioni fills the pi2_eccimp arrays from member lengths and pr1.VuteD settings.
' The colour functions read the shared coloresfondo flag.
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Drawing2D

Partial Module Module1


#Region "verifiche"
    Public Sub taglio_gerarchia(ByVal punast As Integer, ByRef ritorno As Integer)
        Dim punsol As Integer, vb As Integer, c As Integer, LunGerarch As Double, LunLibera As Double, rapporto As Double
        Dim segno As Double, valsollec As Double
        Dim secerc As Double

        ' Clamps the hierarchy length to at least 1.0, so the divisions below never use zero or a
        ' smaller value; a stored 0 becomes 1.
        LunGerarch = Math.Max(Carpenteria.cr2_lunGerarchiaAsta_(punast), 1.0#)
        LunLibera = Carpenteria.cr2_lunLiberaAsta_(punast)
        rapporto = nr2_taglioGammaR_()
        ' For the last member when nr1_muCima is 1, segno is 0, so the index-2 end terms drop out
        ' and only the index-0 term contributes.
        If punast = pi2_nroast - 1 And nr1_muCima = 1 Then
            segno = 0.0#
        Else
            segno = 1.0#
        End If

        For vb = 0 To pcs_nrocas - 1
            ' Cases not flagged as seismic leave their vg1_ger entries untouched.
            If pcs_slusis(vb) = 1 Then          'visualizza solo se stato limite sismico
                For c = 0 To pcs_nroses(vb) - 1
                    punsol = po2_punsolCerca_(punast, vb, c)
                    ' A result of -1 means no slot exists for this combination. Exit For leaves
                    ' only the combination loop, so processing continues with the next case.
                    If punsol = -1 Then
                        Exit For
                    End If
                    'TAGLIO
                    valsollec = -(segno * po1_RultY(1, punsol, 2) - po1_RultY(0, punsol, 0)) / LunGerarch * rapporto
                    vg1_ger(1, 0, punsol) = valsollec                                                                           'segno di y=1  segno avanti=0
                    valsollec = -(segno * po1_RultY(0, punsol, 2) - po1_RultY(1, punsol, 0)) / LunGerarch * rapporto
                    vg1_ger(1, 1, punsol) = valsollec
                    valsollec = (segno * po1_RultZ(0, punsol, 2) - po1_RultZ(1, punsol, 0)) / LunGerarch * rapporto
                    vg1_ger(0, 0, punsol) = valsollec
                    valsollec = (segno * po1_RultZ(1, punsol, 2) - po1_RultZ(0, punsol, 0)) / LunGerarch * rapporto
                    vg1_ger(0, 1, punsol) = valsollec

                    If pr1.VuteI(82) = 1 Then             'verifica di instabilita
                        ' If the free length is below ying_ times VuteD(83), the index-0 pair is
                        ' bounded. The negative side can be no lower than min(0, minimum)*qsism,
                        ' and the positive side no higher than max(0, maximum)*qsism.
                        If LunLibera < pi3(pi2_punsez(punast)).ying_ * pr1.VuteD(83) Then
                            secerc = Math.Min(0.0#, po2_sollecMinpunsol_(punsol, 1)) * p3d.qsism
                            vg1_ger(0, 0, punsol) = Math.Max(vg1_ger(0, 0, punsol), secerc)
                            secerc = Math.Max(0.0#, po2_sollecMaxpunsol_(punsol, 1)) * p3d.qsism
                            vg1_ger(0, 1, punsol) = Math.Min(vg1_ger(0, 1, punsol), secerc)
                        End If
                        ' Applies the same bounding to the index-1 pair, using zing_ and the
                        ' component-2 extrema.
                        If LunLibera < pi3(pi2_punsez(punast)).zing_ * pr1.VuteD(83) Then
                            secerc = Math.Min(0.0#, po2_sollecMinpunsol_(punsol, 2)) * p3d.qsism
                            vg1_ger(1, 0, punsol) = Math.Max(vg1_ger(1, 0, punsol), secerc)
                            secerc = Math.Max(0.0#, po2_sollecMaxpunsol_(punsol, 2)) * p3d.qsism
                            vg1_ger(1, 1, punsol) = Math.Min(vg1_ger(1, 1, punsol), secerc)
                        End If

                    End If


                Next c
            End If
        Next vb

    End Sub

    Public Sub imperfezioni()
        Dim vb As Integer, valppp As Double
        For vb = 0 To pi2_nroast - 1
            ' The member eccentricity is length over VuteD(94) and is equal in both directions.
            ' For example, length 300 with divisor 300 gives 1.
            valppp = pi2_lunast(vb) / pr1.VuteD(94)           'eccentricita' imperfezione asta
            pi2_eccimp_ret(0, vb) = valppp
            pi2_eccimp_ret(1, vb) = valppp                    'tuttte le aste vengono considerate appoggiate-appoggiate
            ' The instability lengths are divided only when VuteD(114) is positive; otherwise the
            ' section eccentricity starts at zero.
            If pr1.VuteD(114) > 0.0# Then
                pi2_eccimp_sez(0, vb) = lungInstAsta_(vb, 0) / pr1.VuteD(114)             'eccentricita' imperfezione sezione
                pi2_eccimp_sez(1, vb) = lungInstAsta_(vb, 1) / pr1.VuteD(114)
            Else
                pi2_eccimp_sez(0, vb) = 0.0#
                pi2_eccimp_sez(1, vb) = 0.0#
            End If
            ' After this step the section eccentricity is never below VuteD(92), even when the
            ' division was skipped.
            pi2_eccimp_sez(0, vb) = Math.Max(pr1.VuteD(92), pi2_eccimp_sez(0, vb))
            pi2_eccimp_sez(1, vb) = Math.Max(pr1.VuteD(92), pi2_eccimp_sez(1, vb))
        Next vb
    End Sub
#End Region

    ''' <summary>
    ''' Keeps the picture box colour and dg1's stored background code consistent with coloresfondo.
    ''' </summary>
    Public Sub impostacolsfondo(ByVal dg1 As dbGrafico_cond, ByVal pBox As PictureBox)
        pBox.BackColor = colWinsfondo_()
        dg1.dbg_colsfondo = coloresfondo
    End Sub

    Public Function colWinsfondo_() As Color        'posso usare Byte o RGB
        ' A coloresfondo of 0 gives black; any other value gives white.
        If coloresfondo = 0 Then
            Return Color.Black
        Else
            Return Color.White
        End If
    End Function

    Public Function colvedgerarchia_(Optional ByVal secondario As Integer = 0) As Integer
        ' A secondario of 1 returns a darker shade for secondary display; any other value returns
        ' the full shade, as in the similar functions below.
        If secondario = 1 Then
            Return VarBan.VarieBanDrawing.ColInteroDaWin_(0, 100, 0)
        End If
        Return VarBan.VarieBanDrawing.ColInteroDaWin_(0, 255, 0)
    End Function


    Public Function colDInor_(monOmax As Integer) As Integer
        If monOmax = 0 Then Return VarBan.VarieBanDrawing.ColInteroDaWin_(255, 255, 0)
        Return VarBan.VarieBanDrawing.ColInteroDaWin_(0, 255, 0)
    End Function

    Public Function colvrd_(Optional ByVal secondario As Integer = 0) As Integer
        If secondario = 1 Then
            Return VarBan.VarieBanDrawing.ColInteroDaWin_(95, 95, 0)
        End If
        Return VarBan.VarieBanDrawing.ColInteroDaWin_(255, 255, 0)
    End Function

    Public Function colvcd_(Optional ByVal secondario As Integer = 0) As Integer
        If secondario = 1 Then
            Return VarBan.VarieBanDrawing.ColInteroDaWin_(90, 130, 0)
        End If
        Return VarBan.VarieBanDrawing.ColInteroDaWin_(180, 255, 0)
    End Function

    Public Function colpercMinArm_() As Integer
        Return VarBan.VarieBanDrawing.ColInteroDaWin_(0, 255, 0)
    End Function

    Public Function colvsd_(Optional ByVal secondario As Integer = 0) As Integer
        If secondario = 1 Then
            Return VarBan.VarieBanDrawing.ColInteroDaWin_(130, 90, 0)
        End If
        Return VarBan.VarieBanDrawing.ColInteroDaWin_(255, 180, 0)
    End Function

    Public Function colult_(Optional ByVal secondario As Integer = 0) As Integer
        If secondario = 1 Then
            Return VarBan.VarieBanDrawing.ColInteroDaWin_(95, 95, 0)
        End If
        Return VarBan.VarieBanDrawing.ColInteroDaWin_(255, 255, 0)
    End Function

    Public Function colage_(Optional ByVal secondario As Integer = 0) As Integer
        If secondario = 1 Then
            Return VarBan.VarieBanDrawing.ColInteroDaWin_(75, 0, 0)
        End If
        Return VarBan.VarieBanDrawing.ColInteroDaWin_(255, 0, 0)
    End Function


    Public Function colgrigioinvisibile_() As Integer
        ' Only coloresfondo = 1 selects the light grey, whereas colWinsfondo_ treats any nonzero
        ' value as white.
        If coloresfondo = 1 Then
            Return VarBan.VarieBanDrawing.ColInteroDaWin_(200, 200, 200)
        End If
        Return VarBan.VarieBanDrawing.ColInteroDaWin_(80, 80, 80)
    End Function

    Public Function coloreLineeCopriferro_() As Integer
        ' Returns the same greys as colgrigioinvisibile_, but built with the Visual Basic RGB
        ' function instead of ColInteroDaWin_.
        If coloresfondo = 1 Then
            Return RGB(200, 200, 200)
        End If
        Return RGB(80, 80, 80)
    End Function

End Module
