''' Tipi e funzioni geotecniche di base: tipologie di palo, metodi dell'equilibrio limite, tipi di
''' terreno, tabelle di Bustamante-Doix per i bulbi di ancoraggio, tensioni di Boussinesq e
''' rigidezze elastiche dei pali.
''' Unita': quelle coerenti del programma chiamante; dove una formula chiede unita' assolute si
''' intendono daN e cm (peso dell'acqua 0,000981 daN/cm³, 1 MPa = 10 daN/cm²). Angoli in gradi.
Namespace Geo

    ''' <summary>Tipologia esecutiva del palo (valori usati anche come indici).</summary>
    Public Enum ModEsecPalo
        infisso = 0
        trivellato = 1
        elica_continua = 2
        micropalo = 3
        ElicaContinua = 2
    End Enum

    ''' <summary>Metodo dell'equilibrio limite per strisce.</summary>
    Public Enum MCalPendioEquLimite
        Nessuno = 0
        Fellenius = 1
        Felenius = 1
        Bishop = 2
        BishopSemplificato = 2
        Bishop_semplificato = 2
        ''' <summary>Rapporto fra tensione tangenziale resistente media e mobilitata media.</summary>
        CpTauMedio = 3
    End Enum

    ''' <summary>Natura di uno strato.</summary>
    Public Enum TipoTerreno
        Terreno = 0
        Roccia = 1
    End Enum

    ''' <summary>Parametro di uno strato da stimare dalle prove in sito.</summary>
    Public Enum Parametro
        ''' <summary>Angolo di attrito.</summary>
        Fi = 0
        ''' <summary>Coesione (non drenata).</summary>
        COES = 1
    End Enum

    ''' <summary>Terreno attorno al bulbo (Bustamante e Doix, 1985) e voci delle altre tabelle.</summary>
    Public Enum BustDoixTipoSuolo
        Ghiaia = 0
        GhiaiaSabbiosa = 1
        SabbiaGhiaiosa = 2
        SabbiaGrossa = 3
        SabbiaMedia = 4
        SabbiaFine = 5
        SabbiaLimosa = 6
        Limo = 7
        Argilla = 8
        Marna = 9
        CalcariMarnosi = 10
        GessoFratturato = 11
        RoccaFratturata = 12
        ''' <summary>Aderenza data dalla pressione limite pressiometrica.</summary>
        PressioneLimite = 13
        NonCoesivo = 14
        RocciaMediumtender = 20
        RocciaHardtender = 21
        RocciaVeryhardrock = 22
        TerrenoMediumdense = 23
        TerrenoVeryices = 24
        TerrenoMediumdenseskip = 25
        TerrenoVeryskip = 26
        TerrenoVerystiff = 27
        TerrenoMediumstiff = 28
        TerrenoLoosesand = 29
        TerrenoMediumgravel = 30
        TerrenoVerycemented = 31
        TerrenoDensesand = 32
        Sabbia_limosa = 40
        Sabbia = 41
        Sabbia_e_ghiaia = 42
        Sabbia_e_ghiaia_compatta = 43
        Sabbia_e_ghiaia_sciolta = 44
        Roccia_o_detrito_grosso = 45
        Argilla_molto_mole = 46
        Argilloscisto_tettonizzato = 47
        Argilla_media = 48
        Argilla_molle = 49
        Loess = 50
        sabbia_ghiaia = 51
    End Enum

    ''' <summary>Modo di iniezione del bulbo.</summary>
    Public Enum BustDoixTipoIniezione
        ''' <summary>Iniezione ripetuta selettiva.</summary>
        IRS = 0
        ''' <summary>Iniezione globale unica.</summary>
        IGU = 1
        Gravita = 2
        Pressione = 3
        Downstage = 4
        Tradizionale = 5
    End Enum

    ''' <summary>Tipo di ancoraggio.</summary>
    Public Enum BustDoixTipoAncoraggio
        Tirante = 0
        Micropalo = 1
        Amovibile = 2
        Ripetuto = 3
        GravitaSezione = 4
        Orizzontale_o_poco_inclinato = 5
        Inclinato_a_45 = 6
    End Enum

    ''' <summary>Durata dell'ancoraggio.</summary>
    Public Enum BustDoixDurata
        Temporary = 0
        Temporaneo = 0
        Provvisoria = 0
        Permanent = 1
        Permanente = 1
    End Enum

    ''' <summary>
    ''' Funzioni di geotecnica: coefficienti di Bustamante-Doix, tensioni verticali di Boussinesq,
    ''' rigidezze elastiche dei pali (Randolph).
    ''' </summary>
    Public Module GeoFunzioni

        ''' <summary>
        ''' Coefficiente di espansione alfa del bulbo (Ds = alfa Dp) secondo Bustamante e Doix:
        ''' a0 e a1 sono gli estremi della tabella, a il valore medio. Falso se il terreno non e'
        ''' nella tabella.
        ''' </summary>
        Public Function BustDoixAlfa(ByVal suolo As BustDoixTipoSuolo, ByVal iniezione As BustDoixTipoIniezione,
                                     ByRef a0 As Double, ByRef a1 As Double, ByRef a As Double) As Boolean
            Dim irs As Boolean = (iniezione = BustDoixTipoIniezione.IRS OrElse iniezione = BustDoixTipoIniezione.Pressione OrElse
                                  iniezione = BustDoixTipoIniezione.Downstage)
            ' righe: IRS min, IRS max, IGU min, IGU max
            Dim t As Double()
            Select Case suolo
                Case BustDoixTipoSuolo.Ghiaia : t = {1.8, 1.8, 1.3, 1.4}
                Case BustDoixTipoSuolo.GhiaiaSabbiosa : t = {1.6, 1.8, 1.2, 1.4}
                Case BustDoixTipoSuolo.SabbiaGhiaiosa : t = {1.5, 1.6, 1.2, 1.3}
                Case BustDoixTipoSuolo.SabbiaGrossa, BustDoixTipoSuolo.SabbiaMedia, BustDoixTipoSuolo.SabbiaFine,
                     BustDoixTipoSuolo.SabbiaLimosa
                    t = {1.4, 1.5, 1.1, 1.2}
                Case BustDoixTipoSuolo.Limo : t = {1.4, 1.6, 1.1, 1.2}
                Case BustDoixTipoSuolo.Argilla : t = {1.8, 2.0, 1.2, 1.2}
                Case BustDoixTipoSuolo.Marna, BustDoixTipoSuolo.CalcariMarnosi, BustDoixTipoSuolo.GessoFratturato
                    t = {1.8, 1.8, 1.1, 1.2}
                Case BustDoixTipoSuolo.RoccaFratturata : t = {1.2, 1.2, 1.1, 1.1}
                Case Else
                    Return False
            End Select
            If irs Then
                a0 = t(0) : a1 = t(1)
            Else
                a0 = t(2) : a1 = t(3)
            End If
            a = 0.5 * (a0 + a1)
            Return True
        End Function

        ''' <summary>
        ''' Tensione verticale (Boussinesq, striscia di Flamant integrata) alla profondita' z sotto
        ''' un carico nastriforme uniforme q di larghezza b; x e' la distanza orizzontale fra il
        ''' punto e l'asse della striscia.
        ''' </summary>
        Public Function SigmaZCaricoNastriformeRet(ByVal x As Double, ByVal z As Double, ByVal b As Double, ByVal q As Double) As Double
            If z <= 0 Then
                If Math.Abs(x) < 0.5 * b Then Return q
                Return 0
            End If
            Dim t1 As Double = Math.Atan((x + 0.5 * b) / z)
            Dim t2 As Double = Math.Atan((x - 0.5 * b) / z)
            Return q / Math.PI * (t1 - t2 + Math.Sin(t1) * Math.Cos(t1) - Math.Sin(t2) * Math.Cos(t2))
        End Function

        ''' <summary>
        ''' Tensione verticale (Flamant) alla profondita' z e distanza orizzontale x da un carico
        ''' lineare p (forza per unita' di lunghezza).
        ''' </summary>
        Public Function SigmaZCaricoLineare(ByVal x As Double, ByVal z As Double, ByVal p As Double) As Double
            If z <= 0 Then Return 0
            Dim r2 As Double = x * x + z * z
            Return 2 * p * z * z * z / (Math.PI * r2 * r2)
        End Function

        ''' <summary>
        ''' Rigidezza verticale della base rigida di un palo di diametro d su semispazio elastico
        ''' (Boussinesq, Randolph e Wroth): Kb = 2 G d / (1 - nu).
        ''' </summary>
        Public Function PaloKb(ByVal d As Double, ByVal g As Double, ByVal nu As Double) As Double
            Return 2 * g * d / (1 - nu)
        End Function

        ''' <summary>
        ''' Rigidezze elastiche in testa a un palo singolo di diametro d e lunghezza lp in un terreno
        ''' di modulo di taglio g0 + gz z e Poisson nu (Randolph 1981 per i carichi orizzontali,
        ''' Randolph e Wroth 1978 per quelli assiali). Se la testa e' incernierata (cern) la
        ''' rigidezza rotazionale e' nulla.
        ''' </summary>
        ''' <param name="kOriz">rigidezza orizzontale</param>
        ''' <param name="kRot">rigidezza rotazionale</param>
        ''' <param name="kAss">rigidezza assiale del palo comprimibile</param>
        ''' <param name="kAssRigido">rigidezza assiale del palo rigido</param>
        Public Sub PaloElasRigidezza(ByVal d As Double, ByVal lp As Double, ByVal ep As Double, ByVal g0 As Double,
                                     ByVal gz As Double, ByVal nu As Double, ByVal cern As Boolean,
                                     ByRef kOriz As Double, ByRef kRot As Double, ByRef kAss As Double, ByRef kAssRigido As Double)
            Dim r0 As Double = 0.5 * d
            Dim gl As Double = g0 + gz * lp
            Dim rho As Double = (g0 + gz * lp / 2) / gl
            ' assiale
            Dim zeta As Double = Math.Log(2.5 * rho * lp * (1 - nu) / r0)
            Dim lambda As Double = ep / gl
            Dim mul As Double = Math.Sqrt(2 / (zeta * lambda)) * lp / r0
            Dim th As Double = Math.Tanh(mul) / mul
            Dim num As Double = 4 / (1 - nu) + 2 * Math.PI * rho * lp / (zeta * r0) * th
            Dim den As Double = 1 + 4 / (Math.PI * lambda * (1 - nu)) * lp / r0 * th
            kAss = num / den * gl * r0
            kAssRigido = (4 / (1 - nu) + 2 * Math.PI * rho * lp / (zeta * r0)) * gl * r0
            ' orizzontale: lunghezza critica e flessibilita' in testa
            Dim gs As Double = (g0 + gz * lp / 2) * (1 + 0.75 * nu)
            Dim rapp As Double = ep / gs
            Dim lc As Double = Math.Min(d * Math.Pow(rapp, 2.0 / 7.0), lp)
            Dim a As Double = Math.Pow(rapp, -1.0 / 7.0) / gs
            Dim l2 As Double = 0.5 * lc
            Dim fhh As Double = a * 0.27 / l2
            Dim fhm As Double = a * 0.3 / (l2 * l2)
            Dim fmm As Double = a * 0.8 / (l2 * l2 * l2)
            If cern Then
                kOriz = 1 / fhh
                kRot = 0
            Else
                Dim det As Double = fhh * fmm - fhm * fhm
                kOriz = fmm / det
                kRot = fhh / det
            End If
        End Sub

        ''' <summary>
        ''' Spostamenti orizzontali (Mindlin) del bordo superiore (dp1) e inferiore (dp2) di un
        ''' elemento di palo largo d, alto dz, con centro alla profondita' z, caricato dalla
        ''' pressione orizzontale p, in un semispazio di modulo e e Poisson nu.
        ''' </summary>
        Public Sub PaloSpostLat(ByVal z As Double, ByVal d As Double, ByVal dz As Double, ByVal p As Double,
                                ByVal e As Double, ByVal nu As Double, ByRef dp1 As Double, ByRef dp2 As Double)
            Const n As Integer = 8
            Dim g As Double = e / (2 * (1 + nu))
            Dim f As Double = p * d * dz / (n * n)
            dp1 = 0 : dp2 = 0
            For i As Integer = 0 To n - 1
                Dim y As Double = -0.5 * d + (i + 0.5) * d / n
                For j As Integer = 0 To n - 1
                    Dim c As Double = z - 0.5 * dz + (j + 0.5) * dz / n
                    dp1 += MindlinUx(f, g, nu, 0, y, z - 0.5 * dz, c)
                    dp2 += MindlinUx(f, g, nu, 0, y, z + 0.5 * dz, c)
                Next
            Next
        End Sub

        ''' <summary>Spostamento in direzione x nel punto (x, y, zp) per la forza orizzontale f alla profondita' c (Mindlin 1936).</summary>
        Private Function MindlinUx(ByVal f As Double, ByVal g As Double, ByVal nu As Double, ByVal x As Double,
                                   ByVal y As Double, ByVal zp As Double, ByVal c As Double) As Double
            Dim r1 As Double = Math.Sqrt(x * x + y * y + (zp - c) ^ 2)
            Dim r2 As Double = Math.Sqrt(x * x + y * y + (zp + c) ^ 2)
            Dim k As Double = 3 - 4 * nu
            Dim s As Double = k / r1 + 1 / r2 + x * x / r1 ^ 3 + k * x * x / r2 ^ 3 +
                              2 * c * zp / r2 ^ 3 * (1 - 3 * x * x / (r2 * r2)) +
                              4 * (1 - nu) * (1 - 2 * nu) / (r2 + zp + c) * (1 - x * x / (r2 * (r2 + zp + c)))
            Return f / (16 * Math.PI * g * (1 - nu)) * s
        End Function

    End Module

End Namespace
