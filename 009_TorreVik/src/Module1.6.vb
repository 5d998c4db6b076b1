' Selects material parameters for two standards, NTC and EC, and uses them in the section
' calculations of the wall and its piles. Each MAT1 function returns either an override value or
' the general value, depending on a usa flag. The *_fnd functions follow MAT1_*_cls_usa_fnd or
' MAT1_*_pie_usa_fnd, and the Palificata ones follow MAT1_*_cls_usa_pal. ImpostaFondazione
' reconciles the mensF dimensions with the width of the lowest elevation section. The AreaJbSez*
' routines return area and inertia at a given z or x, plus the two edge points of the cut.
' Sezione_da_Z rebuilds the section outline at a depth from the se2 vertex tables.
Imports MideVan
Imports MideVan.Stringhe
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Math
Imports Microsoft.Xna.Framework.Graphics
Imports Microsoft.Xna.Framework

Partial Module Module1

#Region "mat1"

    ''' <summary>
    ''' Returns MAT1_NTC_cls_gammac_fnd while MAT1_NTC_cls_usa_fnd is True, otherwise the general
    ''' MAT1_NTC_cls_gammac. Every function in this region follows this pattern, so callers need not
    ''' test the flag themselves. Example: with the flag False, editing the _fnd field has no effect
    ''' on the result.
    ''' </summary>
    Function MAT1_NTC_cls_gammac_fnd_() As Double
        If MAT1_NTC_cls_usa_fnd Then
            MAT1_NTC_cls_gammac_fnd_ = MAT1_NTC_cls_gammac_fnd
        Else
            MAT1_NTC_cls_gammac_fnd_ = MAT1_NTC_cls_gammac
        End If
    End Function
    ''' <summary>
    ''' The EC version reads its own flag, MAT1_EC_cls_usa_fnd, so turning on the NTC override never
    ''' changes what the EC functions return.
    ''' </summary>
    Function MAT1_EC_cls_gammac_fnd_() As Double
        If MAT1_EC_cls_usa_fnd Then
            MAT1_EC_cls_gammac_fnd_ = MAT1_EC_cls_gammac_fnd
        Else
            MAT1_EC_cls_gammac_fnd_ = MAT1_EC_cls_gammac
        End If
    End Function

    ''' <summary>
    ''' Callers that want the design strength for this set must go through this function rather than
    ''' read MAT1_NTC_cls_fcd directly, or the override is silently ignored.
    ''' </summary>
    Function MAT1_NTC_cls_fcd_fnd_() As Double
        If MAT1_NTC_cls_usa_fnd Then
            MAT1_NTC_cls_fcd_fnd_ = MAT1_NTC_cls_fcd_fnd
        Else
            MAT1_NTC_cls_fcd_fnd_ = MAT1_NTC_cls_fcd
        End If
    End Function
    Function MAT1_EC_cls_fcd_fnd_() As Double
        If MAT1_EC_cls_usa_fnd Then
            MAT1_EC_cls_fcd_fnd_ = MAT1_EC_cls_fcd_fnd
        Else
            MAT1_EC_cls_fcd_fnd_ = MAT1_EC_cls_fcd
        End If
    End Function

    Function MAT1_NTC_cls_E_fnd_() As Double
        If MAT1_NTC_cls_usa_fnd Then
            MAT1_NTC_cls_E_fnd_ = MAT1_NTC_cls_E_fnd
        Else
            MAT1_NTC_cls_E_fnd_ = MAT1_NTC_cls_E
        End If
    End Function
    Function MAT1_EC_cls_E_fnd_() As Double
        If MAT1_EC_cls_usa_fnd Then
            MAT1_EC_cls_E_fnd_ = MAT1_EC_cls_E_fnd
        Else
            MAT1_EC_cls_E_fnd_ = MAT1_EC_cls_E
        End If
    End Function

    Function MAT1_NTC_cls_alfacc_fnd_() As Double
        If MAT1_NTC_cls_usa_fnd Then
            MAT1_NTC_cls_alfacc_fnd_ = MAT1_NTC_cls_alfacc_fnd
        Else
            MAT1_NTC_cls_alfacc_fnd_ = MAT1_NTC_cls_alfacc
        End If
    End Function
    Function MAT1_EC_cls_alfacc_fnd_() As Double
        If MAT1_EC_cls_usa_fnd Then
            MAT1_EC_cls_alfacc_fnd_ = MAT1_EC_cls_alfacc_fnd
        Else
            MAT1_EC_cls_alfacc_fnd_ = MAT1_EC_cls_alfacc
        End If
    End Function

    Function MAT1_NTC_cls_taurd_fnd_() As Double
        If MAT1_NTC_cls_usa_fnd Then
            MAT1_NTC_cls_taurd_fnd_ = MAT1_NTC_cls_taurd_fnd
        Else
            MAT1_NTC_cls_taurd_fnd_ = MAT1_NTC_cls_taurd
        End If
    End Function
    Function MAT1_EC_cls_taurd_fnd_() As Double
        If MAT1_EC_cls_usa_fnd Then
            MAT1_EC_cls_taurd_fnd_ = MAT1_EC_cls_taurd_fnd
        Else
            MAT1_EC_cls_taurd_fnd_ = MAT1_EC_cls_taurd
        End If
    End Function

    Function MAT1_NTC_cls_epsilonC2_fnd_() As Double
        If MAT1_NTC_cls_usa_fnd Then
            MAT1_NTC_cls_epsilonC2_fnd_ = MAT1_NTC_cls_epsilonC2_fnd
        Else
            MAT1_NTC_cls_epsilonC2_fnd_ = MAT1_NTC_cls_epsilonC2
        End If
    End Function
    Function MAT1_EC_cls_epsilonC2_fnd_() As Double
        If MAT1_EC_cls_usa_fnd Then
            MAT1_EC_cls_epsilonC2_fnd_ = MAT1_EC_cls_epsilonC2_fnd
        Else
            MAT1_EC_cls_epsilonC2_fnd_ = MAT1_EC_cls_epsilonC2
        End If
    End Function

    Function MAT1_NTC_cls_epsilonCu2_fnd_() As Double
        If MAT1_NTC_cls_usa_fnd Then
            MAT1_NTC_cls_epsilonCu2_fnd_ = MAT1_NTC_cls_epsilonCu2_fnd
        Else
            MAT1_NTC_cls_epsilonCu2_fnd_ = MAT1_NTC_cls_epsilonCu2
        End If
    End Function
    Function MAT1_EC_cls_epsilonCu2_fnd_() As Double
        If MAT1_EC_cls_usa_fnd Then
            MAT1_EC_cls_epsilonCu2_fnd_ = MAT1_EC_cls_epsilonCu2_fnd
        Else
            MAT1_EC_cls_epsilonCu2_fnd_ = MAT1_EC_cls_epsilonCu2
        End If
    End Function

    ''' <summary>
    ''' The concrete functions above test MAT1_*_cls_usa_fnd, but from here on the pie functions
    ''' test the separate MAT1_*_pie_usa_fnd flag. The two overrides can therefore be enabled
    ''' independently.
    ''' </summary>
    Function MAT1_NTC_pie_descr_fnd_() As String
        If MAT1_NTC_pie_usa_fnd Then
            MAT1_NTC_pie_descr_fnd_ = MAT1_NTC_pie_descr_fnd
        Else
            MAT1_NTC_pie_descr_fnd_ = MAT1_NTC_pie_descr
        End If
    End Function
    Function MAT1_EC_pie_descr_fnd_() As String
        If MAT1_EC_pie_usa_fnd Then
            MAT1_EC_pie_descr_fnd_ = MAT1_EC_pie_descr_fnd
        Else
            MAT1_EC_pie_descr_fnd_ = MAT1_EC_pie_descr
        End If
    End Function

    Function MAT1_NTC_pie_fk_fnd_() As Double
        If MAT1_NTC_pie_usa_fnd Then
            MAT1_NTC_pie_fk_fnd_ = MAT1_NTC_pie_fk_fnd
        Else
            MAT1_NTC_pie_fk_fnd_ = MAT1_NTC_pie_fk
        End If
    End Function
    Function MAT1_EC_pie_fk_fnd_() As Double
        If MAT1_EC_pie_usa_fnd Then
            MAT1_EC_pie_fk_fnd_ = MAT1_EC_pie_fk_fnd
        Else
            MAT1_EC_pie_fk_fnd_ = MAT1_EC_pie_fk
        End If
    End Function

    ''' <summary>
    ''' The fallback field is MAT1_NTC_pie_fvk0i, with a trailing i, not a field named fvk0. A
    ''' rename must keep that pairing.
    ''' </summary>
    Function MAT1_NTC_pie_fvk0_fnd_() As Double
        If MAT1_NTC_pie_usa_fnd Then
            MAT1_NTC_pie_fvk0_fnd_ = MAT1_NTC_pie_fvk0_fnd
        Else
            MAT1_NTC_pie_fvk0_fnd_ = MAT1_NTC_pie_fvk0i
        End If
    End Function
    Function MAT1_EC_pie_fvk0_fnd_() As Double
        If MAT1_EC_pie_usa_fnd Then
            MAT1_EC_pie_fvk0_fnd_ = MAT1_EC_pie_fvk0_fnd
        Else
            MAT1_EC_pie_fvk0_fnd_ = MAT1_EC_pie_fvk0i
        End If
    End Function

    ''' <summary>
    ''' As with fvk0, the fallback field is the one with the trailing i, MAT1_NTC_pie_mui.
    ''' </summary>
    Function MAT1_NTC_pie_mu_fnd_() As Double
        If MAT1_NTC_pie_usa_fnd Then
            MAT1_NTC_pie_mu_fnd_ = MAT1_NTC_pie_mu_fnd
        Else
            MAT1_NTC_pie_mu_fnd_ = MAT1_NTC_pie_mui
        End If
    End Function
    Function MAT1_EC_pie_mu_fnd_() As Double
        If MAT1_EC_pie_usa_fnd Then
            MAT1_EC_pie_mu_fnd_ = MAT1_EC_pie_mu_fnd
        Else
            MAT1_EC_pie_mu_fnd_ = MAT1_EC_pie_mui
        End If
    End Function

    Function MAT1_NTC_pie_E_fnd_() As Double
        If MAT1_NTC_pie_usa_fnd Then
            MAT1_NTC_pie_E_fnd_ = MAT1_NTC_pie_E_fnd
        Else
            MAT1_NTC_pie_E_fnd_ = MAT1_NTC_pie_E
        End If
    End Function
    Function MAT1_EC_pie_E_fnd_() As Double
        If MAT1_EC_pie_usa_fnd Then
            MAT1_EC_pie_E_fnd_ = MAT1_EC_pie_E_fnd
        Else
            MAT1_EC_pie_E_fnd_ = MAT1_EC_pie_E
        End If
    End Function

    Function MAT1_NTC_pie_gamma_fnd_() As Double
        If MAT1_NTC_pie_usa_fnd Then
            MAT1_NTC_pie_gamma_fnd_ = MAT1_NTC_pie_gamma_fnd
        Else
            MAT1_NTC_pie_gamma_fnd_ = MAT1_NTC_pie_gamma
        End If
    End Function
    Function MAT1_EC_pie_gamma_fnd_() As Double
        If MAT1_EC_pie_usa_fnd Then
            MAT1_EC_pie_gamma_fnd_ = MAT1_EC_pie_gamma_fnd
        Else
            MAT1_EC_pie_gamma_fnd_ = MAT1_EC_pie_gamma
        End If
    End Function

    Function MAT1_NTC_pie_gammaM_fnd_() As Double
        If MAT1_NTC_pie_usa_fnd Then
            MAT1_NTC_pie_gammaM_fnd_ = MAT1_NTC_pie_gammaM_fnd
        Else
            MAT1_NTC_pie_gammaM_fnd_ = MAT1_NTC_pie_gammaM
        End If
    End Function
    Function MAT1_EC_pie_gammaM_fnd_() As Double
        If MAT1_EC_pie_usa_fnd Then
            MAT1_EC_pie_gammaM_fnd_ = MAT1_EC_pie_gammaM_fnd
        Else
            MAT1_EC_pie_gammaM_fnd_ = MAT1_EC_pie_gammaM
        End If
    End Function

    Function MAT1_NTC_pie_gammaMs_fnd_() As Double
        If MAT1_NTC_pie_usa_fnd Then
            MAT1_NTC_pie_gammaMs_fnd_ = MAT1_NTC_pie_gammaMs_fnd
        Else
            MAT1_NTC_pie_gammaMs_fnd_ = MAT1_NTC_pie_gammaMs
        End If
    End Function
    Function MAT1_EC_pie_gammaMs_fnd_() As Double
        If MAT1_EC_pie_usa_fnd Then
            MAT1_EC_pie_gammaMs_fnd_ = MAT1_EC_pie_gammaMs_fnd
        Else
            MAT1_EC_pie_gammaMs_fnd_ = MAT1_EC_pie_gammaMs
        End If
    End Function

#Region "Palificata"

    ''' <summary>
    ''' This region repeats the override pattern with the MAT1_*_cls_usa_pal flag. It covers only
    ''' concrete parameters; there are no pie functions here. tipoCls is returned as an Integer
    ''' code.
    ''' </summary>
    Function MAT1_NTC_cls_tipoCls_pal_() As Integer
        If MAT1_NTC_cls_usa_pal Then
            MAT1_NTC_cls_tipoCls_pal_ = MAT1_NTC_cls_tipoCls_pal
        Else
            MAT1_NTC_cls_tipoCls_pal_ = MAT1_NTC_cls_tipoCls
        End If
    End Function
    Function MAT1_EC_cls_tipoCls_pal_() As Integer
        If MAT1_EC_cls_usa_pal Then
            MAT1_EC_cls_tipoCls_pal_ = MAT1_EC_cls_tipoCls_pal
        Else
            MAT1_EC_cls_tipoCls_pal_ = MAT1_EC_cls_tipoCls
        End If
    End Function

    ''' <summary>
    ''' With MAT1_NTC_cls_usa_pal False, this returns the same fck as the general concrete, so the
    ''' pile and the rest of the structure share one strength.
    ''' </summary>
    Function MAT1_NTC_cls_fck_pal_() As Double
        If MAT1_NTC_cls_usa_pal Then
            MAT1_NTC_cls_fck_pal_ = MAT1_NTC_cls_fck_pal
        Else
            MAT1_NTC_cls_fck_pal_ = MAT1_NTC_cls_fck
        End If
    End Function
    Function MAT1_EC_cls_fck_pal_() As Double
        If MAT1_EC_cls_usa_pal Then
            MAT1_EC_cls_fck_pal_ = MAT1_EC_cls_fck_pal
        Else
            MAT1_EC_cls_fck_pal_ = MAT1_EC_cls_fck
        End If
    End Function

    Function MAT1_NTC_cls_descr_pal_() As String
        If MAT1_NTC_cls_usa_pal Then
            MAT1_NTC_cls_descr_pal_ = MAT1_NTC_cls_descr_pal
        Else
            MAT1_NTC_cls_descr_pal_ = MAT1_NTC_cls_descr
        End If
    End Function
    Function MAT1_EC_cls_descr_pal_() As String
        If MAT1_EC_cls_usa_pal Then
            MAT1_EC_cls_descr_pal_ = MAT1_EC_cls_descr_pal
        Else
            MAT1_EC_cls_descr_pal_ = MAT1_EC_cls_descr
        End If
    End Function

    Function MAT1_NTC_cls_gamma_pal_() As Double
        If MAT1_NTC_cls_usa_pal Then
            MAT1_NTC_cls_gamma_pal_ = MAT1_NTC_cls_gamma_pal
        Else
            MAT1_NTC_cls_gamma_pal_ = MAT1_NTC_cls_gamma
        End If
    End Function
    Function MAT1_EC_cls_gamma_pal_() As Double
        If MAT1_EC_cls_usa_pal Then
            MAT1_EC_cls_gamma_pal_ = MAT1_EC_cls_gamma_pal
        Else
            MAT1_EC_cls_gamma_pal_ = MAT1_EC_cls_gamma
        End If
    End Function

    Function MAT1_NTC_cls_gammac_pal_() As Double
        If MAT1_NTC_cls_usa_pal Then
            MAT1_NTC_cls_gammac_pal_ = MAT1_NTC_cls_gammac_pal
        Else
            MAT1_NTC_cls_gammac_pal_ = MAT1_NTC_cls_gammac
        End If
    End Function
    Function MAT1_EC_cls_gammac_pal_() As Double
        If MAT1_EC_cls_usa_pal Then
            MAT1_EC_cls_gammac_pal_ = MAT1_EC_cls_gammac_pal
        Else
            MAT1_EC_cls_gammac_pal_ = MAT1_EC_cls_gammac
        End If
    End Function

    Function MAT1_NTC_cls_fcd_pal_() As Double
        If MAT1_NTC_cls_usa_pal Then
            MAT1_NTC_cls_fcd_pal_ = MAT1_NTC_cls_fcd_pal
        Else
            MAT1_NTC_cls_fcd_pal_ = MAT1_NTC_cls_fcd
        End If
    End Function
    Function MAT1_EC_cls_fcd_pal_() As Double
        If MAT1_EC_cls_usa_pal Then
            MAT1_EC_cls_fcd_pal_ = MAT1_EC_cls_fcd_pal
        Else
            MAT1_EC_cls_fcd_pal_ = MAT1_EC_cls_fcd
        End If
    End Function

    ''' <summary>
    ''' AreaJbSezPal_daZ reads the modulus through this function, so the pal override changes pile
    ''' stiffness without touching the other modulus values.
    ''' </summary>
    Function MAT1_NTC_cls_E_pal_() As Double
        If MAT1_NTC_cls_usa_pal Then
            MAT1_NTC_cls_E_pal_ = MAT1_NTC_cls_E_pal
        Else
            MAT1_NTC_cls_E_pal_ = MAT1_NTC_cls_E
        End If
    End Function
    Function MAT1_EC_cls_E_pal_() As Double
        If MAT1_EC_cls_usa_pal Then
            MAT1_EC_cls_E_pal_ = MAT1_EC_cls_E_pal
        Else
            MAT1_EC_cls_E_pal_ = MAT1_EC_cls_E
        End If
    End Function

    Function MAT1_NTC_cls_alfacc_pal_() As Double
        If MAT1_NTC_cls_usa_pal Then
            MAT1_NTC_cls_alfacc_pal_ = MAT1_NTC_cls_alfacc_pal
        Else
            MAT1_NTC_cls_alfacc_pal_ = MAT1_NTC_cls_alfacc
        End If
    End Function
    Function MAT1_EC_cls_alfacc_pal_() As Double
        If MAT1_EC_cls_usa_pal Then
            MAT1_EC_cls_alfacc_pal_ = MAT1_EC_cls_alfacc_pal
        Else
            MAT1_EC_cls_alfacc_pal_ = MAT1_EC_cls_alfacc
        End If
    End Function

    Function MAT1_NTC_cls_taurd_pal_() As Double
        If MAT1_NTC_cls_usa_pal Then
            MAT1_NTC_cls_taurd_pal_ = MAT1_NTC_cls_taurd_pal
        Else
            MAT1_NTC_cls_taurd_pal_ = MAT1_NTC_cls_taurd
        End If
    End Function
    Function MAT1_EC_cls_taurd_pal_() As Double
        If MAT1_EC_cls_usa_pal Then
            MAT1_EC_cls_taurd_pal_ = MAT1_EC_cls_taurd_pal
        Else
            MAT1_EC_cls_taurd_pal_ = MAT1_EC_cls_taurd
        End If
    End Function

    Function MAT1_NTC_cls_epsilonC2_pal_() As Double
        If MAT1_NTC_cls_usa_pal Then
            MAT1_NTC_cls_epsilonC2_pal_ = MAT1_NTC_cls_epsilonC2_pal
        Else
            MAT1_NTC_cls_epsilonC2_pal_ = MAT1_NTC_cls_epsilonC2
        End If
    End Function
    Function MAT1_EC_cls_epsilonC2_pal_() As Double
        If MAT1_EC_cls_usa_pal Then
            MAT1_EC_cls_epsilonC2_pal_ = MAT1_EC_cls_epsilonC2_pal
        Else
            MAT1_EC_cls_epsilonC2_pal_ = MAT1_EC_cls_epsilonC2
        End If
    End Function

    Function MAT1_NTC_cls_epsilonCu2_pal_() As Double
        If MAT1_NTC_cls_usa_pal Then
            MAT1_NTC_cls_epsilonCu2_pal_ = MAT1_NTC_cls_epsilonCu2_pal
        Else
            MAT1_NTC_cls_epsilonCu2_pal_ = MAT1_NTC_cls_epsilonCu2
        End If
    End Function
    Function MAT1_EC_cls_epsilonCu2_pal_() As Double
        If MAT1_EC_cls_usa_pal Then
            MAT1_EC_cls_epsilonCu2_pal_ = MAT1_EC_cls_epsilonCu2_pal
        Else
            MAT1_EC_cls_epsilonCu2_pal_ = MAT1_EC_cls_epsilonCu2
        End If
    End Function

#End Region

#End Region

    ''' <summary>
    ''' Expects at least one elevation segment. With ESG1_elev_conc_num = 0, the index on the next
    ''' line would be -1.
    ''' </summary>
    Sub ImpostaFondazione()
        Dim lg As Double
        Dim icf As Integer
        ' icf is the lower section of the last (lowest) segment. Its vertical extent lg is the
        ' width that the mensF lengths are measured around.
        icf = ESG1_elev_punSez_inf(ESG1_elev_conc_num - 1)
        lg = se2_ymaG(icf) - se2_ymiG(icf)

        ' For masonry walls the lengths g and h are the inputs and ls is derived from them.
        ' Example: lg = 50, g = 30, c = 20, h = 10 gives g = 20 and ls = 50 + 20 + 10 = 80.
        If ESG1_tipo = Tipo_Muro.a_muratura Then
            ' Any mensF type other than 0 or 1 is reset to 0 here. Type 2 is therefore never kept
            ' for masonry.
            If ESG1_mensF_tipo <> 0 AndAlso ESG1_mensF_tipo <> 1 Then ESG1_mensF_tipo = 0
            ESG1_mensF_0_g = Min(ESG1_mensF_0_g, ESG1_mensF_0_c)
            ESG1_mensF_0_h = Min(ESG1_mensF_0_h, ESG1_mensF_0_c)
            ESG1_mensF_0_ls = lg + ESG1_mensF_0_g + ESG1_mensF_0_h

            ESG1_mensF_1_g = Min(ESG1_mensF_1_g, ESG1_mensF_1_c)
            ' In type 1, h is capped by mensF_1_e, not by c as in type 0.
            ESG1_mensF_1_h = Min(ESG1_mensF_1_h, ESG1_mensF_1_e)
            ESG1_mensF_1_ls = lg + ESG1_mensF_1_g + ESG1_mensF_1_h

            ' These fields are reset so that values left over from a non-masonry layout do not
            ' survive a switch to masonry.
            ESG1_mensF_1_d = 0
            ESG1_mensF_1_f = 0
            ESG1_mensF_1_dmv = 0
            ESG1_mensF_2_is = 0
            ESG1_mensF_2_iv = 0
            ESG1_mensF_2_im = 0
            Exit Sub
        Else
            ' Here ls is the input and h is derived from it, the reverse of the masonry branch.
            ' Example: ls = 200, lg = 50, g = 30 gives h = 120. If ls < lg + g, h comes out
            ' negative, since nothing clamps it.
            If ESG1_mensF_tipo = 0 Then
                ESG1_mensF_0_h = ESG1_mensF_0_ls - lg - ESG1_mensF_0_g
            ElseIf ESG1_mensF_tipo = 1 Then
                ESG1_mensF_1_h = ESG1_mensF_1_ls - lg - ESG1_mensF_1_g

                ' The foundation outline must have at least six points, because indices 0 to 5 are
                ' read below.
                Dim punfnd() As G2dPunto
                punfnd = dis_contorno_fondazione_()

                Dim vety As New G2dVettore(1, 0)

                ' Each angle is measured against a horizontal reference, formed by shifting the
                ' vertex by the unit x vector, and converted from radians to degrees.
                ESG1_mensF_1_im = G2d.Angolo(punfnd(1), punfnd(0).Traslato(vety), punfnd(0)) * 180 / PI
                ESG1_mensF_1_iv = G2d.Angolo(punfnd(5).Traslato(-1 * vety), punfnd(4), punfnd(5)) * 180 / PI
                ' Values above 90 are moved down by a full turn, so for example 300 becomes -60
                ' and a slope in the other direction reads as negative. The im angle gets no such
                ' shift.
                If ESG1_mensF_1_iv > 90 Then
                    ESG1_mensF_1_iv -= 360
                End If
                ESG1_mensF_1_is = G2d.Angolo(punfnd(2), punfnd(3).Traslato(vety), punfnd(3)) * 180 / PI
                If ESG1_mensF_1_is > 90 Then
                    ESG1_mensF_1_is -= 360
                End If

            ElseIf ESG1_mensF_tipo = 2 Then
                ' For type 2, d, f and dmv are plain vertical differences between contour points
                ' rather than angles.
                ESG1_mensF_2_h = ESG1_mensF_2_ls - lg - ESG1_mensF_2_g

                Dim punfnd() As G2dPunto
                punfnd = dis_contorno_fondazione_()

                ESG1_mensF_2_d = punfnd(0).y - punfnd(1).y
                ESG1_mensF_2_f = punfnd(5).y - punfnd(4).y
                ESG1_mensF_2_dmv = punfnd(5).y - punfnd(0).y
            End If
        End If

    End Sub

#Region "Calcolo area momento e modulo di resistenza per z e per x"

    ''' <summary>
    ''' Traces the pile axis from its head and cuts it with the horizontal line y = zp. p0 and p1
    ''' are the crossings with the two faces, each at half the diameter from the axis. A and J are
    ''' homogenised to the concrete modulus Em, which is also returned in model_pal.
    ''' </summary>
    Sub AreaJbSezPal_daZ(ByVal ipal As Integer, ByVal zp As Double, ByRef A As Double, ByRef J As Double, ByRef model_pal As Double, _
                   Optional ByRef p0X As Double = 0, Optional ByRef p0Y As Double = 0, Optional ByRef p1X As Double = 0, Optional ByRef p1Y As Double = 0)

        Dim dp As Double

        If ESG1_pali_tipo(ipal) = Tipo_Palo.micropalo Then
            dp = ESG1_pali_micro_dB(ipal)
        Else
            dp = ESG1_pali_cls_diam(ipal)
        End If

        Dim xa As Double
        Dim punA As New G2dPunto(0, 0)
        Dim punB As G2dPunto
        Dim vetmn, vetlin, vetnorm As G2dVettore
        ' setto punto iniziale (testa palo)
        xa = cp2_cx(3, 0) + ESG1_pali_dst_F(ipal)
        punA.x = xa

        ' linea mezzeria x<=0
        vetlin = New G2dVettore(New G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0)), New G2dPunto(cp2_cx(2, 0), cp2_cz(2, 0)))

        ' intersecoa linea media
        G2d.IntersecaRette(punA, New G2dVettore(0, 1), New G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0)), vetlin, punA)

        ' estremo linea verticale fonda palo
        punB = Nothing
        ' The foot is first placed straight below the head at the pile length. It is then swung
        ' about the head by the inclination, which is given in degrees and converted to radians.
        punB = punA.Traslato(0, -ESG1_pali_lung(ipal))

        ' vettore direzione++
        vetnorm = New G2dVettore(punA, punB)
        vetnorm.Ruota(-ESG1_pali_incl(ipal) * PI / 180)

        punB = punA.Traslato(vetnorm)

        ' perpendicolare a palo
        vetmn = Nothing
        vetmn = vetnorm
        vetmn.Ruota90a()

        ' dp is the micropile diameter ESG1_pali_micro_dB, or ESG1_pali_cls_diam for other piles.
        ' Setting the perpendicular's length to dp/2 puts each face half a diameter from the axis.
        vetmn.Modulo = dp / 2

        ' retta 0-zp
        Dim pint As New G2dPunto(0, 0)

        ' lato +
        G2d.IntersecaRette(New G2dPunto(0, zp), New G2dVettore(1, 0), punA + vetmn, vetnorm, pint)
        p1X = pint.x
        p1Y = pint.y

        ' lato -
        G2d.IntersecaRette(New G2dPunto(0, zp), New G2dVettore(1, 0), punA - vetmn, vetnorm, pint)
        p0X = pint.x
        p0Y = pint.y

        Dim Em, Eacc As Double

        Em = 0
        Eacc = 0

        ' Em comes through the pal override, so a pile-specific concrete modulus changes only the
        ' pile stiffness. Eacc is MAT1_*_acp_E.
        If NOR_nor = NormativaUsata.EC Then
            Em = MAT1_EC_cls_E_pal_()
            Eacc = MAT1_EC_acp_E
        Else
            Em = MAT1_NTC_cls_E_pal_()
            Eacc = MAT1_NTC_acp_E
        End If

        ' controlla se micropali
        If (ESG1_pali_tipo(ipal) = Tipo_Palo.micropalo) Then
            ' For micropiles, the ring between dI and dE is weighted by Eacc and the core circle
            ' of diameter dI by Em, then both are divided by Em. Example: with Eacc = 7·Em, the
            ' ring counts seven times its geometric area.
            model_pal = Em

            ' area
            A = G2d.AreaCorona(ESG1_pali_micro_dI(ipal), ESG1_pali_micro_dE(ipal)) * Eacc
            A = A + G2d.AreaCerchio(ESG1_pali_micro_dI(ipal)) * Em
            A = A / model_pal

            ' momento inerzia
            J = G2d.MomJCorona(ESG1_pali_micro_dI(ipal), ESG1_pali_micro_dE(ipal)) * Eacc
            J = J + G2d.MomJCerchio(ESG1_pali_micro_dI(ipal)) * Em
            J = J / model_pal

        Else
            ' Other piles use the bare circle of ESG1_pali_cls_diam, with no steel contribution.
            model_pal = Em

            A = G2d.AreaCerchio(ESG1_pali_cls_diam(ipal))
            J = G2d.MomJCerchio(ESG1_pali_cls_diam(ipal))
        End If

        ' Clamps both results so a caller never receives a negative area or inertia.
        A = Max(A, 0)
        J = Max(J, 0)

    End Sub

    ''' <summary>
    ''' Cuts the outline with the vertical line x = xp. The cut thickness hfond gives a rectangle of
    ''' width ESG1_intmod_val. Example: hfond = 0.5 and width 1 give A = 0.5 and J = 0.5³/12 ≈
    ''' 0.0104.
    ''' </summary>
    Sub AreaJbSezFond_daX(ByVal xp As Double, ByRef A As Double, ByRef J As Double, _
                   Optional ByRef p0X As Double = 0, Optional ByRef p0Y As Double = 0, Optional ByRef p1X As Double = 0, Optional ByRef p1Y As Double = 0)
        Dim bfond, hfond, Efond As Double

        Dim polbB As New G2dPolilinea(8)
        Dim ins As New G2dInsPunti


        ' The loop fills the first seven vertices from cp2 points 0 to 6. The eighth repeats
        ' vertex 0, so the outline is closed and a vertical cut can meet it twice.
        For i As Integer = 0 To polbB.NumVertici - 2 Step 1
            polbB.Vertice(i) = New G2dPunto(cp2_cx(i, 0), cp2_cz(i, 0))
        Next
        polbB.Vertice(polbB.NumVertici - 1) = polbB.Vertice(0)

        ' intersecoa suola
        polbB.Interseca(New G2dPunto(xp, 0), New G2dVettore(0, 1), ins, False)

        ' A line that misses the outline or only touches it yields zero properties. In that case
        ' p0 and p1 keep whatever the caller passed in.
        If ins.Numero < 2 Then
            A = 0
            J = 0
            Exit Sub
        End If

        p0X = ins.Punto(0).x
        p0Y = ins.Punto(0).y
        p1X = ins.Punto(1).x
        p1Y = ins.Punto(1).y

        hfond = Abs(ins.Punto(0).y - ins.Punto(1).y)
        Efond = ESG1_intmod_val


        ' *********************************************
        ' CALCOLA AREA E INERZIA FONDAZIONE
        ' *********************************************

        bfond = hfond * Efond
        A = bfond
        J = hfond ^ 3 * Efond / 12

    End Sub

    ''' <summary>
    ''' p1 is the crossing with the poldb_prfM_muro profile and p0 with poldb_prfV_muro, both at
    ''' height zp. The section properties come from an intermediate section that
    ''' se3_calcola_sezione_intermedia_ builds in slot se2_nro.
    ''' </summary>
    Sub AreaJbSezElv_daZ(ByVal zp As Double, ByRef A As Double, ByRef J As Double, _
                   Optional ByRef p0X As Double = 0, Optional ByRef p0Y As Double = 0, Optional ByRef p1X As Double = 0, Optional ByRef p1Y As Double = 0)
        Dim ic, ics, ici As Integer
        Dim bele, yag, yig As Double

        Dim ins As New G2dInsPunti
        ins.Svuota()
        poldb_prfM_muro.Interseca(New G2dPunto(0, zp), New G2dVettore(1, 0), ins, False)
        p1X = ins.Punto(0).x
        p1Y = ins.Punto(0).y

        ins.Svuota()
        poldb_prfV_muro.Interseca(New G2dPunto(0, zp), New G2dVettore(1, 0), ins, False)
        p0X = ins.Punto(0).x
        p0Y = ins.Punto(0).y

        If ESG1_elev_conc_num <= 0 Then
            A = 0
            J = 0
            Exit Sub
        End If

        ic = co3_concio_da_z_(zp, 0)
        If ic < 0 Then
            A = 0
            J = 0
            Exit Sub
        End If

        co3_estremi_z(ic, yag, yig)

        ' Within 2 units of either end of the segment, the routine returns zero instead of
        ' interpolating a section there.
        If Abs(zp - yag) < 2 OrElse Abs(zp - yig) < 2 Then
            A = 0
            J = 0
            Exit Sub
        End If

        ics = ESG1_elev_punSez_sup(ic)
        ici = ESG1_elev_punSez_inf(ic)

        If Not se3_calcola_sezione_intermedia_(se2_nro, zp, ics, yag, ici, yig) Then
            A = 0
            J = 0
            Exit Sub
        End If

        ' The results are read back from the se2 tables at slot se2_nro. yig is reused to hold the
        ' inertia.
        bele = se2_AclG(se2_nro)
        yig = se2_jzgclG(se2_nro)

        A = bele
        J = yig
    End Sub

#End Region

    ''' <summary>
    ''' Builds the section outline at depth zp. The result is empty if zp is above 0, below minus
    ''' the height of the last segment, or if the intermediate section cannot be built.
    ''' </summary>
    Function Sezione_da_Z(ByVal zp As Double) As G2dPolilinea
        Dim ic, ics, ici As Integer
        Dim yag, yig, xr As Double

        ic = co3_concio_da_z_(zp, 0)

        Sezione_da_Z = New G2dPolilinea()
        Sezione_da_Z.Svuota()

        If zp > 0 Or zp < -ESG1_elev_conc_h(ESG1_elev_conc_num - 1) Then
            Exit Function
        End If

        ' The argument order here is yig then yag, the reverse of AreaJbSezElv_daZ. The a_niente
        ' interpolation below depends on this order.
        co3_estremi_z(ic, yig, yag)

        ics = ESG1_elev_punSez_sup(ic)
        ici = ESG1_elev_punSez_inf(ic)

        If Not se3_calcola_sezione_intermedia_(se2_nro, zp, ics, yig, ici, yag) Then
            Exit Function
        End If

        xr = 0
        ' For a_monte and a_valle, the shift grows with the square of depth: xr = deltay·(zp/H)²,
        ' where H is the height of the last segment. Example: deltay = 0.3, H = 3 and zp = -1.5
        ' give 0.3·0.25 = 0.075.
        If ESG1_elev_filo_tipo = Tipo_Filo.a_monte Or ESG1_elev_filo_tipo = Tipo_Filo.a_valle Then
            xr = (ESG1_elev_filo_deltay / ESG1_elev_conc_h(ESG1_elev_conc_num - 1) * zp) / ESG1_elev_conc_h(ESG1_elev_conc_num - 1) * zp
        Else
            If ESG1_elev_filo_tipo = Tipo_Filo.a_niente Then
                ' For Tipo_Filo.a_niente, the offset goes linearly from the segment's top shift
                ' (y1, through co3_delta_x_) to its bottom shift y2 over its z range. Other filo
                ' types leave xr at 0.
                xr = xr + (ESG1_elev_conc_y2(ic) - ESG1_elev_conc_y1(ic)) * (yig - zp) / (yig - yag)
                xr = xr + co3_delta_x_(ic, 0)
            End If
        End If
        ' Each vertex is mirrored in its horizontal coordinate, x = -yver, then shifted by xr.
        ' zver becomes the vertical coordinate, all read from slot se2_nro, layer 0.
        For i As Integer = 0 To se2_nver(se2_nro, 0) - 1 Step 1
            Sezione_da_Z.Aggiungi(New G2dPunto(-se2_yver(se2_nro, 0, i) + xr, se2_zver(se2_nro, 0, i)))
        Next

        ' Repeating the first vertex closes the polyline.
        Sezione_da_Z.Aggiungi(Sezione_da_Z.Vertice(0))
    End Function

End Module
