Imports System.IO
Imports System.Windows.Forms
Imports Xunit
Imports p_gest.gest
Imports na101

''' <summary>
''' The joint as the program works on it, started as the 3D host starts it and taken up behind
''' the key-ID check (the host stand-in passes no key ID).
''' </summary>
Public Class NodoTests

    ''' <summary>What Form1_Load does after the key-ID check, on a copy of the host's root folder.</summary>
    Friend Shared Function AvviaDopoChiave(Optional ByVal lavoro As String = "esempio") As NA1_00_principale
        Dim radice As String = Path.Combine(Path.GetTempPath(), "na101_" & Guid.NewGuid.ToString("N"))
        Dim ritorno As Integer
        Dim DatiCnd As String = "|diroot=" & radice & "|dachi=dol3d|"

        For Each f As String In Directory.GetFiles(Path.Combine(AppContext.BaseDirectory, "radice"), "*", SearchOption.AllDirectories)
            Dim dest As String = radice & f.Substring(Path.Combine(AppContext.BaseDirectory, "radice").Length)
            Directory.CreateDirectory(Path.GetDirectoryName(dest))
            File.Copy(f, dest)
        Next
        File.WriteAllText(Path.Combine(radice, "dolmen.ini"), "MENU.lavoro          lavori\" & lavoro & vbCrLf)

        Dim frm As NA1_00_principale = Global.na101.My.MyProject.Forms.NA1_00_principale
        NA1_02_Module1.dgfd = New dbGrafico_cond(0, 32000, 32000, 500, 500, 500, 50, 10, 10, 10, 10)
        NA1_02_Module1.NA1_32_sol(0) = New NA1_20_sol
        NA1_02_Module1.NA1_32_sol(1) = New NA1_20_sol
        NA1_02_Module1.NA1_50_col_impostacolsfondo(NA1_02_Module1.dgfd, frm.findis_c)
        Assert.Equal(1, Gestionale.ge3_DefinisciGenerali("NA101 - NODO DI COPERTURA TRAVE-TRAVE", "NA101", "18"))
        Gestionale.ge4_DatiDaRigaComando(DatiCnd)
        ' (key-ID check)
        Gestionale.ge3_DefinisciCartelleDefault(DatiCnd, ritorno)
        Assert.Equal(1, ritorno)
        NA1_02_Module1.NA1_50_GenparRiempi(ritorno)
        Assert.Equal(1, ritorno)
        GNA0_grafica_modulo.GNA0_01_mdp = New grbC_modello(Gestionale.ge2_dir.dirCus & "\cad2dmodello.grb")
        GNA0_grafica_modulo.GNA0_31_cad2dconnesso = 1
        GNA0_grafica_modulo.GNA0_10_imposta_stili_testi_quote(ritorno)
        Assert.Equal(1, ritorno)
        NA1_02_Module1.NA1_50_ver_msg_imposta()
        frm.NA1_10_gen_letturaNomiProfili(ritorno)
        frm.NA1_10_reset_database(ritorno)
        Assert.Equal(1, ritorno)
        frm.NA1_10_gen_imposta_canarini()
        frm.NA1_10_impostazioni_iniziali()
        ' the job of the 3D host (structure, sections, load cases) is read
        Assert.Equal(1, NA1_02_Module1.NA1_34_lettura_dati3D_riuscita)
        frm.NA1_10_pnn2_gestione_pannello(ritorno)
        Assert.Equal(1, ritorno)
        Return frm
    End Function

    ''' <summary>Load sets of (N, Ty, Tz, Mt, My, Mz) on the joint, in daN and daN cm.</summary>
    Friend Shared Sub Sollecitazione(ParamArray ByVal sestetti()() As Double)
        With NA1_02_Module1.NA1_32_sol(0)
            .Numero = sestetti.Length
            For i As Integer = 0 To sestetti.Length - 1
                .Nr(i) = sestetti(i)(0) : .Ty(i) = sestetti(i)(1) : .Tz(i) = sestetti(i)(2)
                .MomT(i) = sestetti(i)(3) : .MomY(i) = sestetti(i)(4) : .MomZ(i) = sestetti(i)(5)
                .descr(i) = "prova"
            Next
        End With
        NA1_02_Module1.NA1_50_sol_punmax(0)
    End Sub

    <Fact>
    Public Sub NuovoSestettoRifiutatoEAnnullato()
        AvviaDopoChiave()
        Dim n As Integer = NA1_02_Module1.NA1_32_sol(1).Numero
        Dim passo As Integer
        Dim t As New Timer With {.Interval = 200}

        ' "Aggiungi": a letter in N, OK (refused with a message), then Annulla
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If Not f.Modal Then Continue For
                                   Dim ed As NA1_00_sol_modifica = TryCast(f, NA1_00_sol_modifica)
                                   If ed Is Nothing Then
                                       f.Close()
                                       passo = 2
                                   ElseIf passo = 0 Then
                                       ed.TB_nr_c.Text = "x"
                                       ed.BeginInvoke(New Action(AddressOf ed.OK_c.PerformClick))
                                       passo = 1
                                   ElseIf passo = 2 Then
                                       ed.BeginInvoke(New Action(AddressOf ed.annulla_c.PerformClick))
                                       passo = 3
                                   End If
                               Next
                           End Sub
        NA1_02_Module1.NA1_34_solMod_punses = n
        t.Start()
        Global.na101.My.MyProject.Forms.NA1_00_sol_modifica.ShowDialog()
        t.Dispose()
        Assert.Equal(3, passo)
        Assert.Equal(0, NA1_02_Module1.NA1_34_solMod_ritorno)
        Assert.Equal(n, NA1_02_Module1.NA1_32_sol(1).Numero)
    End Sub

    <Fact>
    Public Sub NodoVerificatoConLeVerificheDelCodice()
        Dim ritorno As Integer
        AvviaDopoChiave()

        ' the new joint: IPE360 beam, IPE240 purlin, 10 mm plate in S275, M12 bolts class 8.8,
        ' e2 = 20 mm, holes of 13 mm
        Sollecitazione({-500, 200, 100, 0, 0, 0})
        NA1_02_Module1.NA1_50_ver_principale(1, ritorno)
        Assert.Equal(1, ritorno)
        ' Fv,Rd = 0.6 ftb Ares / gammaM2; Fb,Rd = alfa k1 ftk d t / gammaM2 with alfa = e2 / 3 d0,
        ' k1 = min(2.8 e2 / d0 - 1.7, 2.5)
        Assert.Equal(0.6 * 8000 * 0.843 / 1.25, NA1_02_Module1.NA1_34_ver_bul_FvRd, 6)
        Assert.Equal(20 / 3 / 13 * 2.5 * 4300 * 1.2 * 1.0 / 1.25, NA1_02_Module1.NA1_34_ver_bul_FbRd(0), 6)
        For k As Integer = 1 To NA1_02_Module1.NA1_34_ver_msg_nro
            Assert.True(NA1_02_Module1.NA1_34_ver_msg_attivo(k) = 0, NA1_02_Module1.NA1_34_ver_msg_testo(k))
        Next

        ' pulling the purlin off: the bolts fail in tension
        Sollecitazione({50000, 0, 0, 0, 0, 0})
        NA1_02_Module1.NA1_50_ver_principale(1, ritorno)
        Assert.Equal(1, ritorno)
        Assert.NotEqual(0, NA1_02_Module1.NA1_34_ver_msg_attivo(2))
    End Sub

    <Fact>
    Public Sub SalvaEApreLoStessoNodo()
        Dim ritorno As Integer
        Dim frm As NA1_00_principale = AvviaDopoChiave()
        ' the name as the file dialogs give it under Mono, with "/" only
        Dim nomfil As String = Gestionale.ge2_dir.dirlav.Replace("\", "/") & "/nodo.na101"

        NA1_02_Module1.NA1_32_trv.Nome = "HEA240"
        NA1_02_Module1.NA1_31_pia_spe = 15
        NA1_02_Module1.NA1_31_bul_e2 = 35
        NA1_02_Module1.NA1_32_bul_dati.tipo = 6
        MA1_modulo.MA4_acc_tipo(0) = 2
        MA1_modulo.MA4_viti_classe_tipo(0) = 4
        Sollecitazione({-1200, 340.5, 0, 0, 0, 0})
        Using Sceglie(nomfil)
            frm.fm1_filsalvConNome()
        End Using

        frm.NA1_10_reset_database(ritorno)
        Assert.Equal("IPE360", NA1_02_Module1.NA1_32_trv.Nome)
        Using Sceglie(nomfil)
            frm.fm1_filapri()
        End Using
        Assert.Equal("HEA240", NA1_02_Module1.NA1_32_trv.Nome)
        Assert.Equal(15.0, NA1_02_Module1.NA1_31_pia_spe)
        Assert.Equal(35.0, NA1_02_Module1.NA1_31_bul_e2)
        Assert.Equal(6, NA1_02_Module1.NA1_32_bul_dati.tipo)
        Assert.Equal("S355", MA1_modulo.MA4_acc_nome_(-1, 0))
        Assert.Equal("10.9", MA1_modulo.MA4_viti_nome_(-1, 0))
        Assert.Equal(1, NA1_02_Module1.NA1_32_sol(0).Numero)
        Assert.Equal(340.5, NA1_02_Module1.NA1_32_sol(0).Ty(0))
        Assert.Equal("prova", NA1_02_Module1.NA1_32_sol(0).descr(0))
    End Sub

    <Fact>
    Public Sub ScriveLaRelazione()
        Dim ritorno As Integer
        Dim frm As NA1_00_principale = AvviaDopoChiave()

        Sollecitazione({-500, 200, 100, 0, 0, 0})
        For Each rtf As Integer In {1, 0}
            Dim nomout As String = Gestionale.ge2_dir.dirlav & "\relazione" & rtf & If(rtf = 1, ".rtf", ".txt")
            NA1_02_Module1.NA1_34_rel_rtf = rtf
            frm.NA1_10_crea_relazione(nomout, ritorno)
            Assert.Equal(1, ritorno)
            Dim testo As String = File.ReadAllText(nomout)
            Assert.Contains("S275", testo)
            Assert.Contains("IPE360", testo)
        Next
    End Sub

    <Fact>
    Public Sub ImportaLeSollecitazioniDal3D()
        Dim ritorno As Integer
        AvviaDopoChiave("nodo")

        ' node 1 of the host's job: IPE360 beam (members 1, 2) along y, IPE240 purlin (member 3)
        ' rising along x with slope 3:4
        NA1_02_Module1.NA1_50_aggiungi_nodo_3d(-1, 1)
        NA1_02_Module1.NA1_50_aste_da_nodo3d_base(ritorno)
        Assert.Equal(1, ritorno)
        With NA1_02_Module1.NA1_32_sol(1)
            Assert.Equal(0, .raccor_3d)
            Assert.Equal(0, .sbalzo_3d)
            Assert.Equal(3, .nomarc_3d(0))
            ' member 2 runs from the node to +y, member 1 from -y into the node
            Assert.Equal(2, .nomtrvSX_3d(0))
            Assert.Equal(1, .nomtrvDX_3d(0))
        End With
        NA1_02_Module1.NA1_50_solo_casi_slu(1)
        NA1_02_Module1.NA1_50_importa_controllivari_3d(1, ritorno)
        Assert.Equal(1, ritorno)
        NA1_02_Module1.NA1_50_importa_sollecitazioni_3d(1)
        With NA1_02_Module1.NA1_32_sol(1)
            Assert.Equal(1, .Numero)
            ' astec1 at the purlin's first end: N -1000, Vy 300, Vz 50, My 2000, Mz -4000 (kg, kg cm),
            ' local x = (0.8, 0, 0.6), y = (-0.6, 0, 0.8), z = (0, -1, 0); the joint's frame is
            ' u = -z, v = the purlin in plan, w = u x v, and N, T and Mz change sign
            Assert.Equal("Cas= 1|ses= 1|Nod=  1|", .descr(0))
            Assert.Equal(-(1000 * 0.6 + 300 * 0.8), .Nr(0), 6)
            Assert.Equal(-(1000 * 0.8 - 300 * 0.6), .Ty(0), 6)
            Assert.Equal(-50.0, .Tz(0), 6)
            Assert.Equal(2000 * 0.8, .MomT(0), 6)
            Assert.Equal(-2000 * 0.6, .MomY(0), 6)
            Assert.Equal(4000.0, .MomZ(0), 6)
        End With
    End Sub

End Class
