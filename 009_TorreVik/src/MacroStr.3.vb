' Part of a Windows form that sets French captions and keeps linked geometry inputs consistent.
' Each inclination in degrees is mirrored by a slope in percent. The lower base c_5_A3 is
' recomputed from the height, the upper width and both inclinations through AggiornaBaseInf, where
' an argument of -1 means "read the current control value". Editing c_5_A3 instead back-solves the
' c_Cicl angle. A reset button asks for confirmation in the current language, restores the
' defaults and derives the angle from the two bases.
Partial Public Class MacroStr
    Inherits System.Windows.Forms.Form

#Region "Lingua form (fr)"
    ''' <summary>
    ''' Aggiorna tutte le scritte del form per la lingua francese
    ''' </summary>
    Private Sub AggiornaLinguaFr()
        lb_demo_9.Text = "Version de démo."

        lb_demo_2.Text = "Version de démo."
        lb_demo_1.Text = "Version de démo."
        lb_demo_1.Visible = False
        lb_demo_3.Text = "Version de démo."
        lb_demo_4.Text = "Version de démo."
        lb_demo_5.Text = "Version de démo."
        lb_demo_6.Text = "Version de démo."

        ' vbCrLf splits each caption over two lines, so the labels need room for the extra line.
        Label2.Text = "counterfort " & vbCrLf & "inclination" 'Modifica_11_CF                  
        Label93.Text = "panel " & vbCrLf & "inclination =" 'Modifica_11_CF

        ' Label / forms rif
        lb_demo_7.Text = "Version de démo."
        lb_demo_8.Text = "Version de démo."
        Label1.Text = "%"
        Button1.Text = "Create..."
        rb_0.Text = "section rectangulaire " & vbCrLf & "avec deux tranches"
        rb_1.Text = "counterfort" & vbCrLf & "(face arrière)"
        rb_2.Text = "counterfort" & vbCrLf & "(face avant)"
        cb_agg.Text = "ajouter les nouvelles sections après les présentes"
        Button2.Text = "annuler"
        rb_3.Text = "rectangulaire " & vbCrLf & "avec contrefort" & vbCrLf & "(face arrière)" 'Modifica_11_CF 27-10-2015
        rb_4.Text = "rectangulaire " & vbCrLf & "avec contrefort" & vbCrLf & "(face arrière)" & vbCrLf & "[préfabriqué]" 'Modifica_11_CF 27-10-2015
        rb_5.Text = "rectangulaire " & vbCrLf & "avec contrefort" & vbCrLf & "(face avant)" 'Modifica_11_CF
        rb_0_1.Text = "section rectangulaire"
        Me.Text = "Macro structurel: définir le voile"
    End Sub
#End Region

#Region "Eventi"

    ''' <summary>
    ''' The new value is read from the event arguments because the control does not hold it yet. It
    ''' is passed on as inclP so the base uses the pending angle and not the old one.
    ''' </summary>
    Private Sub c_icl_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_icl.ISNumTextChanging
        ' Converts degrees to percent as tan(angle)·100, rounded to one decimal; for example, 45°
        ' gives 100.0.
        c_perc.NumValore = Math.Round(Math.Tan(e.ValoreNuovo * Math.PI / 180) * 100, 1)
        AggiornaBaseInf(c_Cicl.NumValore, -1, -1, e.ValoreNuovo)
    End Sub

    Private Sub c_perc_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_perc.ISNumTextChanging
        ' Inverse conversion: atan(p/100) in degrees; for example, 100% gives 45°. c_icl is
        ' assigned before AggiornaBaseInf reads it through the -1 sentinel.
        c_icl.NumValore = Math.Atan(e.ValoreNuovo / 100) * 180 / Math.PI
        AggiornaBaseInf(c_Cicl.NumValore, -1, -1, -1)
    End Sub

    Private Sub c_Cicl_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_Cicl.ISNumTextChanging
        c_Cperc.NumValore = Math.Round(Math.Tan(e.ValoreNuovo * Math.PI / 180) * 100, 1)
        AggiornaBaseInf(e.ValoreNuovo, -1, -1, -1)
    End Sub

    Private Sub c_Cperc_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_Cperc.ISNumTextChanging
        c_Cicl.NumValore = Math.Atan(e.ValoreNuovo / 100) * 180 / Math.PI
        AggiornaBaseInf(c_Cicl.NumValore, -1, -1, -1)
    End Sub

    ''' <summary>
    ''' Computes base = A0 + h1·(tan incl + tan inclP) and writes it to c_5_A3 rounded to one
    ''' decimal. A value of -1 in b1_d, h1_d or inclP selects the current control value, so a real
    ''' -1 can never be passed explicitly. Example: A0=27, h1=500, inclP=0 and tan incl=0.15 give 27
    ''' + 75 = 102.
    ''' </summary>
    Private Sub AggiornaBaseInf(ByVal incl As Double, ByVal b1_d As Double, ByVal h1_d As Double, ByVal inclP As Double)

        Dim base, q, A0, h1, inclDeg, inclP_deg As Double

        If b1_d <> -1 Then A0 = b1_d Else A0 = c_5_A2.NumValore
        If h1_d <> -1 Then h1 = h1_d Else h1 = c_5_h1.NumValore

        inclDeg = incl
        If inclP <> -1 Then inclP_deg = inclP Else inclP_deg = c_icl.NumValore

        q = h1 * Math.Tan(inclP_deg * Math.PI / 180)
        base = h1 * Math.Tan(inclDeg * Math.PI / 180) + q + A0
        c_5_A3.NumValore = Math.Round(base, 1)

    End Sub

    Private Sub c_5_A2_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_5_A2.ISNumTextChanging
        AggiornaBaseInf(c_Cicl.NumValore, e.ValoreNuovo, -1, -1)
    End Sub

    Private Sub c_5_h1_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_5_h1.ISNumTextChanging
        AggiornaBaseInf(c_Cicl.NumValore, -1, e.ValoreNuovo, -1)
    End Sub

    ''' <summary>
    ''' Inverts AggiornaBaseInf for incl: atan((A3 − A2 − h1·tan icl)/h1). Example: A3=102, A2=27,
    ''' h1=500 and icl=0 give atan(0.15) ≈ 8.53°.
    ''' </summary>
    Private Sub c_5_A3_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_5_A3.ISNumTextChanging
        ' Inclinazione parete interna / esterna
        c_Cicl.NumValore = Math.Atan((e.ValoreNuovo - c_5_A2.NumValore - c_5_h1.NumValore * Math.Tan(c_icl.NumValore * Math.PI / 180)) / c_5_h1.NumValore) * 180 / Math.PI
        ' Keeps the percent field matched to the angle that was just solved.
        c_Cperc.NumValore = Math.Round(Math.Tan(c_Cicl.NumValore * Math.PI / 180) * 100, 1)
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click 'Modifica_11_CF

        ' Starts as Cancel, so only an explicit OK applies the defaults.
        Dim rispMess As DialogResult = DialogResult.Cancel
        ' The language comparison ignores case. Any code other than en or fr gets the Italian
        ' prompt.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            rispMess = MessageBox.Show("Restore the default values for the current macro?", g_dp.TitoloProg, MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            rispMess = MessageBox.Show("Restaurer les valeurs par défaut pour la macro en cours?", g_dp.TitoloProg, MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
        Else
            rispMess = MessageBox.Show("Ripristinare i valori di default come quote per la macro corrente?", g_dp.TitoloProg, MessageBoxButtons.OKCancel, MessageBoxIcon.Question)

        End If

        If rispMess = DialogResult.OK Then

            ' Valori default
            c_5_B.NumValore = 250
            c_5_h0.NumValore = 40
            c_5_h1.NumValore = 500
            c_5_A0.NumValore = 12
            c_5_A2.NumValore = 27
            c_5_C2.NumValore = 52.5 'Modifica_11_CF  (105/2)
            c_5_D2.NumValore = 20
            c_5_F2.NumValore = 20
            c_5_G2.NumValore = 0
            c_5_H2.NumValore = 0

            ' The default lower base of 100 against an upper width of 27 sets the default slope
            ' computed below.
            c_5_A3.NumValore = 100
            c_5_C3.NumValore = 52.5 'Modifica_11_CF  (105/2) 
            c_5_D3.NumValore = 20
            c_5_F3.NumValore = 20
            c_5_G3.NumValore = 0
            c_5_H3.NumValore = 0

            c_icl.NumValore = 0
            c_perc.NumValore = 0

            c_Cicl.NumValore = 0
            ' The c_Cicl and c_Cperc values set here are overwritten by the recomputation that
            ' follows. With A3=100, A2=27 and h1=500, the angle becomes atan(73/500) ≈ 8.31°, and
            ' the percent becomes 14.6. That formula omits c_icl, which is valid only because
            ' c_icl was just reset to 0.
            c_Cperc.NumValore = 15

            ' Inclinazione parete interna / esterna
            c_Cicl.NumValore = Math.Atan((c_5_A3.NumValore - c_5_A2.NumValore) / c_5_h1.NumValore) * 180 / Math.PI
            ' Rounds the slope to one decimal, in the same way as the change handlers.
            c_Cperc.NumValore = Math.Round(Math.Tan(c_Cicl.NumValore * Math.PI / 180) * 100, 1)

        End If

    End Sub

#End Region

End Class
