Imports System.Windows.Forms
Imports MideVan
Imports TorreVik
Imports Xunit

''' <summary>
''' Le macro del menu Macro come le apre il programma: la finestra principale di un lavoro nuovo,
''' la voce di menu, il dialogo compilato e confermato, e quel che la voce fa del muro.
''' </summary>
Public Class MacroTests



    ''' <summary>
    ''' Apre la finestra principale (senza il benvenuto), clicca la voce di menu e, quando il
    ''' dialogo di tipo T si apre, lo compila e lo conferma con compila.
    ''' </summary>
    Private Shared Sub DaMenu(Of T As Form)(ByVal voce As Func(Of Principale, ToolStripMenuItem), ByVal compila As Action(Of T))
        Using p As Principale = FinestraPrincipale()
            Dim fatto As Boolean = False
            Using tm As New Timer With {.Interval = 50}
                AddHandler tm.Tick, Sub()
                                        Dim f As T = Application.OpenForms.OfType(Of T)().FirstOrDefault()
                                        If f Is Nothing OrElse Not f.Visible Then Return
                                        tm.Stop()
                                        fatto = True
                                        compila(f)
                                    End Sub
                tm.Start()
                voce(p).PerformClick()
            End Using
            ' il suo timer (nei componenti della finestra) non si ferma da se' con la finestra
            p.Timer1.Stop()
            Assert.True(fatto)
        End Using
    End Sub

    ''' <summary>
    ''' Inclinazione delle costole del prefabbricato: l'angolo da' la pendenza in percentuale e la
    ''' base inferiore A3 = A2 + h1 tan(costole) + h1 tan(pannello); la percentuale da' l'angolo.
    ''' </summary>
    <Fact>
    Public Sub MacroMuro_AngoloEPercentualeDelleCostole_SiSeguono()
        Avvio()
        Using f As New MacroStr
            f.Show()
            f.c_Cicl.NumValore = 30
            Assert.Equal(57.7, f.c_Cperc.NumValore, 9)
            Assert.Equal(Math.Round(27 + 500 * Math.Tan(Math.PI / 6), 1), f.c_5_A3.NumValore, 9)
            Assert.Equal("30.00", f.c_Cicl.Text)
            f.c_Cperc.NumValore = 20
            Assert.Equal(Math.Atan(0.2) * 180 / Math.PI, f.c_Cicl.NumValore, 9)
            Assert.Equal(127.0, f.c_5_A3.NumValore, 9)
        End Using
    End Sub

    ''' <summary>
    ''' Macro > tipo muro, prefabbricato su contrafforte: fusto di due conci (h0 sopra, h1 sotto) a
    ''' doppio T in basso, con la base inferiore data dall'inclinazione delle costole e del pannello,
    ''' e il filo del muro spostato di -H sin(pannello).
    ''' </summary>
    <Fact>
    Public Sub MacroMuro_Prefabbricato_CostruisceIlFusto()
        DaMenu(Of MacroStr)(Function(p) p.CreazioneAutomaticaTipoMuroToolStripMenuItem,
                            Sub(f)
                                f.rb_4.Checked = True
                                f.c_5_h0.NumValore = 60
                                f.c_5_h1.NumValore = 400
                                f.c_icl.NumValore = 5
                                f.c_Cicl.NumValore = 10
                                f.Button1.PerformClick()
                            End Sub)
        Dim a3 As Double = Math.Round(27 + 400 * Math.Tan(10 * Math.PI / 180) + 400 * Math.Tan(5 * Math.PI / 180), 1)
        Assert.Equal(2, ESG1_elev_conc_num)
        Assert.Equal(460.0, ESG1_elev_conc_h(1))
        Assert.Equal(a3, se3_qs_tdosi_a_(ESG1_elev_punSez_inf(1)), 9)
        Assert.Equal(27.0, se3_qs_tdosi_a_(ESG1_elev_punSez_sup(1)), 9)
        Assert.Equal(-460 * Math.Sin(5 * Math.PI / 180), ESG1_elev_filo_deltay, 6)
        Dim zs, zi, xm, xv As Double
        co3_estremi_z(1, zs, zi)
        Assert.Equal(400.0, zs - zi, 9)
        co3_estremi_x(1, 1, 0, xm, xv)
        Assert.Equal(a3, Math.Abs(xm - xv), 6)
    End Sub

    ''' <summary>
    ''' Macro > terreno a due strati: il secondo strato comincia alla quota del piano di posa, i
    ''' terreni hanno i parametri dati, il profilo di monte e' lungo lm e quello di valle lv dal piede.
    ''' </summary>
    <Fact>
    Public Sub MacroTerreno_DueStrati_ImpostaStratiEProfili()
        DaMenu(Of MacroGeo)(Function(p) p.CreazioneAutomaticaTerrenoToolStripMenuItem,
                            Sub(f)
                                f.rb_1.Checked = True
                                f.c_1_lm.NumValore = 800
                                f.c_1_lv.NumValore = 600
                                f.cmb_1_1_ter_tipo.SelectedIndex = 0
                                f.c_1_0_ter_phi.NumValore = 32
                                f.c_1_1_ter_su.NumValore = 0.5
                                f.Button1.PerformClick()
                            End Sub)
        Assert.Equal(2, TRF1_str_num)
        Assert.Equal(cp2_cz(2, 0), TRF1_str_h(1))
        Assert.Equal(32.0, TRF1_ter_phi(0))
        Assert.Equal(Tipo_Ter.coesivo, CType(TRF1_ter_tipo(1), Tipo_Ter))
        Assert.True(TRF1_ter_su_si(1))
        Assert.Equal(0.5, TRF1_ter_su(1))
        Assert.Equal(2, TRF1_prf_M_num)
        Assert.Equal(800.0, TRF1_prf_M_x(1))
        Assert.Equal(cp2_cx(4, 0) - 600, TRF1_prf_V_x(1), 9)
        Assert.Equal(cp2_cz(4, 0), TRF1_prf_V_z(1), 9)
    End Sub

    ''' <summary>
    ''' Macro > muro di cantina, tutte le scelte: un vincolo attivo a quota 0, la spinta a riposo e la
    ''' fondazione bloccata senza scorrimento.
    ''' </summary>
    <Fact>
    Public Sub MacroCantina_VincoloSpintaARiposoFondazioneBloccata()
        DaMenu(Of MacroImp)(Function(p) p.ToolStripMenuItem9,
                            Sub(f)
                                For Each cb As CheckBox In f.Controls.OfType(Of CheckBox)()
                                    cb.Checked = True
                                Next
                                CType(f.AcceptButton, Button).PerformClick()
                            End Sub)
        Assert.Equal(1, VINC1_num)
        Assert.True(VINC1_Si)
        Assert.Equal(0.0, VINC1_quota(0))
        Assert.False(FEM_temp_ka)
        Assert.True(FEM_temp_fndbloc)
        Assert.Equal(0, FEM_TEMP_scorfon)
    End Sub

    ''' <summary>La macro dei ferri abilita i dati di ogni gruppo secondo la sua casella.</summary>
    <Fact>
    Public Sub MacroFerri_LeCaselleAbilitanoIGruppi()
        Avvio()
        Using f As New MacroFer
            f.Show()
            f.cb_3.Checked = False
            Assert.False(f.dati_3.Enabled)
            f.cb_3.Checked = True
            Assert.True(f.dati_3.Enabled)
        End Using
    End Sub

    ''' <summary>
    ''' Macro > terreno monostrato su un lavoro con tre terreni: ne resta uno solo.
    ''' </summary>
    <Fact>
    Public Sub MacroTerreno_Monostrato_UnSoloTerreno()
        DaMenu(Of MacroGeo)(Function(p)
                                p.AggiungiTerreno() : p.AggiungiTerreno()
                                Return p.CreazioneAutomaticaTerrenoToolStripMenuItem
                            End Function,
                            Sub(f)
                                f.rb_0.Checked = True
                                f.Button1.PerformClick()
                            End Sub)
        Assert.Equal(1, TRF1_ter_num)
    End Sub
End Class
