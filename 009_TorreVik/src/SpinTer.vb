Imports MideVan.Geo

''' <summary>
''' Spinta del terreno di monte sul muro col metodo del cuneo di tentativo (GeoMuroSpintaCuneo):
''' dati del cuneo dalla geometria del muro, dagli strati, dalla falda, dai carichi sul terreno e
''' dal sisma del caso; pressioni e risultanti sui nodi del fusto del modello FEM, peso del
''' terreno sulle mensole e sulla fondazione di monte, spinta sulla testata della fondazione.
''' Unita' del programma: daN, cm; pressioni per unita' di larghezza, risultanti per modulo di
''' calcolo (ESG1_intmod_val).
''' </summary>
Module SpinTer

    ''' <summary>Numero di quote del fusto in cui si calcola la spinta per la sua distribuzione.</summary>
    Private Const NumeroQuoteSpinta As Integer = 40

    ''' <summary>
    ''' Coefficienti parziali dei parametri del terreno per il caso icas: coesione, tan(fi),
    ''' coesione non drenata, resistenza a compressione della roccia (M1 o M2).
    ''' </summary>
    Public Sub ImpostaDatiSpinteCoefTerreno(ByVal icas As Integer, ByRef ctc1 As Double, ByRef fic1 As Double, ByRef cuu As Double, ByRef qus As Double)
        Dim m2 As Boolean
        If NOR_nor = NormativaUsata.EC Then
            m2 = CAS1_tipo(icas) = tipo_cas.SLU_GEO OrElse CAS1_tipo(icas) = tipo_cas.SLU_EQU OrElse
                 (NOR_EC_appro = ApprocciEC.approccio3 AndAlso CAS1_tipo(icas) = tipo_cas.SLU)
            ctc1 = If(m2, NOR_EC_M2_c, NOR_EC_M1_c)
            fic1 = If(m2, NOR_EC_M2_phi, NOR_EC_M1_phi)
            cuu = If(m2, NOR_EC_M2_su, NOR_EC_M1_su)
        Else
            m2 = (CAS1_tipo(icas) = tipo_cas.SLU_GEO OrElse CAS1_tipo(icas) = tipo_cas.SLU_EQU) AndAlso Not CAS1_Ssm_SI(icas)
            ctc1 = If(m2, NOR_NTC_M2_c, NOR_NTC_M1_c)
            fic1 = If(m2, NOR_NTC_M2_phi, NOR_NTC_M1_phi)
            cuu = If(m2, NOR_NTC_M2_su, NOR_NTC_M1_su)
        End If
        qus = If(m2, 1.4, 1.0)
        If ctc1 <= 0 Then ctc1 = 1
        If fic1 <= 0 Then fic1 = 1
        If cuu <= 0 Then cuu = 1
    End Sub

    ''' <summary>Strato del cuneo col terreno it e i coefficienti del caso.</summary>
    Private Function StratoCuneo(ByVal pol As G2dPoligono, ByVal it As Integer, ByVal icas As Integer,
                                 ByVal ctc1 As Double, ByVal fic1 As Double, ByVal cuu As Double, ByVal qus As Double) As GeoMuroSpintaCuneo.DatiStrato
        Dim st As New GeoMuroSpintaCuneo.DatiStrato
        st.PoligonoStrato = pol.Clone
        st.PoligonoStrato.Antiorario = True
        st.Gd = TRF1_ter_g_d(it) * CAS1_cM_terC(icas)
        st.Gt = TRF1_ter_g_s(it) * CAS1_cM_terC(icas)
        Dim fiProg As Double = Math.Atan(Math.Tan(TRF1_ter_phi(it) * Math.PI / 180) / fic1) * 180 / Math.PI
        Select Case TRF1_ter_tipo(it)
            Case Tipo_Ter.coesivo
                If TRF1_ter_coe_si(it) Then
                    st.Coe = TRF1_ter_coe(it) / ctc1
                    st.Fi = fiProg
                ElseIf TRF1_ter_su_si(it) Then
                    st.Coe = TRF1_ter_su(it) / cuu
                End If
            Case Tipo_Ter.roccia
                If TRF1_ter_qu_si(it) Then
                    st.Coe = 0.5 * TRF1_ter_qu(it) / qus
                ElseIf TRF1_ter_coe_si(it) Then
                    st.Coe = TRF1_ter_coe(it) / ctc1
                    st.Fi = fiProg
                End If
            Case Else
                st.Coe = TRF1_ter_coe(it) / ctc1
                st.Fi = fiProg
        End Select
        Return st
    End Function

    ''' <summary>
    ''' Dati del cuneo di spinta per il caso icas: paramento di monte del muro con la fondazione,
    ''' strati e zone di terreno, falda di monte, carichi distribuiti sul terreno, e con sisma = 1
    ''' i coefficienti sismici del caso. Nothing se il muro non ha ancora il profilo di monte.
    ''' </summary>
    Public Function ImpostaDatiSpinte(ByVal icas As Integer, ByVal sisma As Integer) As GeoMuroSpintaCuneo
        If poldb_prfMi_muro Is Nothing OrElse poldb_prfMi_muro.NumVertici < 2 Then Return Nothing
        Dim ctc1, fic1, cuu, qus As Double
        ImpostaDatiSpinteCoefTerreno(icas, ctc1, fic1, cuu, qus)

        Dim msp As New GeoMuroSpintaCuneo
        msp.ParamentoMuro = poldb_prfMi_muro.Clone
        ' il terreno di monte sta dalla parte della fondazione di monte (punto 2 di cp2)
        msp.TerrenoADestra = cp2_cx(2, 0) >= cp2_cx(3, 0)

        ' strati, zona 1 e zona 2
        Dim fiContatto As Double = -1
        For ili As Integer = 0 To TRF1_str_num - 1
            For ip As Integer = 0 To poldb_str_n(ili) - 1
                If poldb_str(ip, ili) Is Nothing OrElse poldb_str(ip, ili).NumVertici < 3 Then Continue For
                Dim st As GeoMuroSpintaCuneo.DatiStrato = StratoCuneo(poldb_str(ip, ili), TRF1_str_punter(ili), icas, ctc1, fic1, cuu, qus)
                If fiContatto < 0 Then fiContatto = st.Fi
                msp.AggiungiStrato(st)
            Next ip
        Next ili
        If TRF1_zona1_si Then
            For ip As Integer = 0 To poldb_zona1_n - 1
                If poldb_zona1(ip) Is Nothing OrElse poldb_zona1(ip).NumVertici < 3 Then Continue For
                msp.AggiungiStrato(StratoCuneo(poldb_zona1(ip), TRF1_zona1_punter, icas, ctc1, fic1, cuu, qus))
            Next ip
        End If
        If TRF1_zona2_si Then
            For ip As Integer = 0 To poldb_zona2_n - 1
                If poldb_zona2(ip) Is Nothing OrElse poldb_zona2(ip).NumVertici < 3 Then Continue For
                msp.AggiungiStrato(StratoCuneo(poldb_zona2(ip), TRF1_zona2_punter, icas, ctc1, fic1, cuu, qus))
            Next ip
        End If
        ' attrito muro-terreno: frazione FEM_temp_AttrMT dell'angolo d'attrito del primo strato
        msp.AngoloAttritoMuro = Math.Max(0, fiContatto) * FEM_temp_AttrMT

        ' falda di monte
        msp.FaldaAttiva = TRF1_fld_si
        If TRF1_fld_si Then
            msp.FaldaQuota = TRF1_fld_h_M
            msp.FaldaGw = TRF1_fld_g_w * CAS1_cM_fldC(icas)
        End If

        ' carichi distribuiti sul terreno
        If CAR1_Tnas_si Then
            For iti As Integer = 0 To CAR1_Tnas_num - 1
                Dim c As Double = CAS1_C_ter_nas(icas, iti)
                Dim q0 As Double = CAR1_Tnas_int0(iti) * c
                Dim q1 As Double = If(CAR1_Tnas_rett(iti), CAR1_Tnas_int0(iti), CAR1_Tnas_int1(iti)) * c
                Dim zc As Double = If(CAR1_Tnas_z_tipo(iti) = 0, poldb_prfM.Vertice(0).y, CAR1_Tnas_z(iti))
                msp.AggiungiCaricoDistribuito(New G2dPunto(CAR1_Tnas_xi(iti), zc), New G2dVettore(0, -q0),
                                              New G2dPunto(CAR1_Tnas_xf(iti), zc), New G2dVettore(0, -q1))
            Next iti
        End If

        ' sisma: kv positivo verso l'alto col segno 0 del caso (su), verso il basso col segno 1 (giu')
        If sisma = 1 AndAlso CAS1_Ssm_SI(icas) Then
            msp.SismaKh = SismaKhCaso(icas, 0)
            Dim kv As Double = Math.Abs(SismaKvCaso(icas, 0))
            If CAS1_Ssm_SI_sg(icas) = 0 Then
                msp.SismaKv = kv
            ElseIf CAS1_Ssm_SI_sg(icas) = 1 Then
                msp.SismaKv = -kv
            End If
        End If
        Return msp
    End Function

    ''' <summary>Spinta attiva dalla sommita' del paramento fino alla quota z (Nothing se non c'e' cuneo).</summary>
    Public Function CalcolaSpintaAttiva(ByVal dati As GeoMuroSpintaCuneo, ByVal z As Double) As GeoMuroSpintaCuneo.DatiSpinta
        If dati Is Nothing Then Return Nothing
        Return dati.CalcolaSpinta(z, GeoMuroSpintaCuneo.TipoSpinta.SpintaAttiva, 0)
    End Function

    ''' <summary>
    ''' Tratti del profilo di monte del muro su cui il terreno appoggia (orizzontali o rivolti
    ''' verso l'alto): i gradini del fusto e la fondazione di monte.
    ''' </summary>
    Public Function SegmentiMensole() As G2dSegmento()
        Dim l As New List(Of G2dSegmento)
        If poldb_prfMi_muro Is Nothing Then Return l.ToArray
        For i As Integer = 0 To poldb_prfMi_muro.NumVertici - 2
            Dim a As G2dPunto = poldb_prfMi_muro.Vertice(i), b As G2dPunto = poldb_prfMi_muro.Vertice(i + 1)
            If Math.Abs(b.x - a.x) > 0.01 AndAlso Math.Abs(b.y - a.y) <= Math.Abs(b.x - a.x) Then
                l.Add(New G2dSegmento(a, b))
            End If
        Next i
        Return l.ToArray
    End Function

    ''' <summary>
    ''' Coefficienti alfa del bulbo ind (Bustamante-Doix): estremi a0, a1 della tabella e valore
    ''' medio a; zero se il terreno non e' nella tabella.
    ''' </summary>
    Public Sub AlfaBulbo(ByVal ind As Integer, ByRef a0 As Double, ByRef a1 As Double, ByRef a As Double)
        a0 = 0 : a1 = 0 : a = 0
        If ind < 0 OrElse ind > ESG1_bulb_tsusva.Length - 1 Then Return
        If Not BustDoixAlfa(ESG1_bulb_tsusva(ind), ESG1_bulb_tivsva(ind), a0, a1, a) Then
            a0 = 0 : a1 = 0 : a = 0
        End If
    End Sub

    ''' <summary>
    ''' Pressioni del terreno alla quota z del fusto per il caso ic, lette dalle tabelle ris_Z,
    ''' ris_P_H, ris_P_V (interpolate): ph orizzontale, pv verticale; zero fuori dal fusto.
    ''' </summary>
    Public Sub LeggiPressioniTerrenoDaQuota(ByVal z As Double, ByVal ic As Integer, ByRef ph As Double, ByRef pv As Double)
        ph = 0 : pv = 0
        If ris_Z_num < 2 OrElse ic < 0 Then Return
        For k As Integer = 0 To ris_Z_num - 2
            Dim z0 As Double = ris_Z(k), z1 As Double = ris_Z(k + 1)
            If (z <= z0 AndAlso z >= z1) OrElse (z >= z0 AndAlso z <= z1) Then
                Dim t As Double = If(Math.Abs(z1 - z0) < 0.000001, 0, (z - z0) / (z1 - z0))
                ph = ris_P_H(k, ic) + t * (ris_P_H(k + 1, ic) - ris_P_H(k, ic))
                pv = ris_P_V(k, ic) + t * (ris_P_V(k + 1, ic) - ris_P_V(k, ic))
                Return
            End If
        Next k
    End Sub

    ''' <summary>Risultante orizzontale e verticale (verso il basso) della spinta fino a z, per unita' di larghezza.</summary>
    Private Sub SpintaInQuota(ByVal dati As GeoMuroSpintaCuneo, ByVal z As Double, ByRef sh As Double, ByRef sv As Double)
        sh = 0 : sv = 0
        Dim ds As GeoMuroSpintaCuneo.DatiSpinta = CalcolaSpintaAttiva(dati, z)
        ' una trazione (terreno coesivo) non e' spinta
        If ds Is Nothing OrElse ds.Spinta.u * If(dati.TerrenoADestra, 1, -1) > 0 Then Return
        sh = Math.Abs(ds.Spinta.u)
        sv = -ds.Spinta.v
    End Sub

    ''' <summary>
    ''' Coefficiente di spinta a riposo alla quota z: k0 del terreno dello strato, per il
    ''' coefficiente k0 del caso (M1 o M2) se non si usa il k0 puro.
    ''' </summary>
    Private Function K0Quota(ByVal z As Double, ByVal ic As Integer) As Double
        If TRF1_str_num < 1 Then Return 0
        Dim ist As Integer = 0
        For i As Integer = 1 To TRF1_str_num - 1
            If z <= TRF1_str_h(i) Then ist = i
        Next i
        Dim k0 As Double = TRF1_ter_k0(TRF1_str_punter(ist))
        If Not FEM_temp_k0_puro Then
            Dim ctc1, fic1, cuu, qus As Double
            ImpostaDatiSpinteCoefTerreno(ic, ctc1, fic1, cuu, qus)
            Dim m2 As Boolean = fic1 > 1
            If NOR_nor = NormativaUsata.EC Then
                k0 *= If(m2, NOR_EC_M2_k0, NOR_EC_M1_k0)
            Else
                k0 *= If(m2, NOR_NTC_M2_k0, NOR_NTC_M1_k0)
            End If
        End If
        Return k0
    End Function

    ''' <summary>Valore interpolato di v sulle quote zq (decrescenti) alla quota z.</summary>
    Private Function Interpola(ByVal zq As Double(), ByVal v As Double(), ByVal z As Double) As Double
        If z >= zq(0) Then Return v(0)
        For j As Integer = 0 To zq.Length - 2
            If z <= zq(j) AndAlso z >= zq(j + 1) Then
                Dim dz As Double = zq(j + 1) - zq(j)
                Return If(Math.Abs(dz) < 0.000001, v(j), v(j) + (z - zq(j)) / dz * (v(j + 1) - v(j)))
            End If
        Next j
        Return v(zq.Length - 1)
    End Function

    ''' <summary>Peso (per unita' di larghezza) e ascissa del baricentro del terreno fra x0 e x1 sopra la quota yb.</summary>
    Private Sub PesoTerrenoSopra(ByVal dati As GeoMuroSpintaCuneo, ByVal icas As Integer, ByVal x0 As Double, ByVal x1 As Double, ByVal yb As Double,
                                 ByRef peso As Double, ByRef xg As Double)
        peso = 0 : xg = 0.5 * (x0 + x1)
        If x1 - x0 <= 0.01 Then Return
        Dim sm As Double = 0
        For ili As Integer = 0 To TRF1_str_num - 1
            Dim it As Integer = TRF1_str_punter(ili)
            For ip As Integer = 0 To poldb_str_n(ili) - 1
                If poldb_str(ip, ili) Is Nothing OrElse poldb_str(ip, ili).NumVertici < 3 Then Continue For
                Dim pts As New List(Of G2dPunto)
                For iv As Integer = 0 To poldb_str(ip, ili).NumVertici - 1
                    pts.Add(poldb_str(ip, ili).Vertice(iv))
                Next iv
                pts = Taglia(pts, 1, 0, x0)
                pts = Taglia(pts, -1, 0, -x1)
                pts = Taglia(pts, 0, 1, yb)
                If pts.Count < 3 Then Continue For
                ' parte sotto falda col peso saturo
                Dim a, ax As Double
                AreaMomento(pts, a, ax)
                Dim g As Double = TRF1_ter_g_d(it)
                Dim w As Double = a * g
                Dim wx As Double = ax * g
                If TRF1_fld_si Then
                    Dim sotto As List(Of G2dPunto) = Taglia(pts, 0, -1, -TRF1_fld_h_M)
                    If sotto.Count >= 3 Then
                        Dim aw, awx As Double
                        AreaMomento(sotto, aw, awx)
                        w += aw * (TRF1_ter_g_s(it) - g)
                        wx += awx * (TRF1_ter_g_s(it) - g)
                    End If
                End If
                peso += w : sm += wx
            Next ip
        Next ili
        peso *= CAS1_cM_terM(icas)
        sm *= CAS1_cM_terM(icas)
        ' carichi distribuiti sul terreno sopra il tratto
        If CAR1_Tnas_si Then
            For iti As Integer = 0 To CAR1_Tnas_num - 1
                Dim xa As Double = Math.Min(CAR1_Tnas_xi(iti), CAR1_Tnas_xf(iti)), xb As Double = Math.Max(CAR1_Tnas_xi(iti), CAR1_Tnas_xf(iti))
                Dim a0 As Double = Math.Max(xa, x0), a1 As Double = Math.Min(xb, x1)
                If a1 <= a0 OrElse xb - xa <= 0 Then Continue For
                Dim q1 As Double = If(CAR1_Tnas_rett(iti), CAR1_Tnas_int0(iti), CAR1_Tnas_int1(iti))
                Dim qa As Double = CAR1_Tnas_int0(iti) + (q1 - CAR1_Tnas_int0(iti)) * (a0 - CAR1_Tnas_xi(iti)) / (CAR1_Tnas_xf(iti) - CAR1_Tnas_xi(iti))
                Dim qb As Double = CAR1_Tnas_int0(iti) + (q1 - CAR1_Tnas_int0(iti)) * (a1 - CAR1_Tnas_xi(iti)) / (CAR1_Tnas_xf(iti) - CAR1_Tnas_xi(iti))
                Dim f As Double = 0.5 * (qa + qb) * (a1 - a0) * CAS1_C_ter_nas(icas, iti)
                peso += f
                sm += f * 0.5 * (a0 + a1)
            Next iti
        End If
        If peso > 0 Then xg = sm / peso
    End Sub

    ''' <summary>Parte del poligono dove nx x + ny y >= c.</summary>
    Private Function Taglia(ByVal pts As List(Of G2dPunto), ByVal nx As Double, ByVal ny As Double, ByVal c As Double) As List(Of G2dPunto)
        Dim r As New List(Of G2dPunto)
        For i As Integer = 0 To pts.Count - 1
            Dim a As G2dPunto = pts(i), b As G2dPunto = pts((i + 1) Mod pts.Count)
            Dim da As Double = nx * a.x + ny * a.y - c, db As Double = nx * b.x + ny * b.y - c
            If da >= 0 Then r.Add(a)
            If (da >= 0) <> (db >= 0) Then
                Dim t As Double = da / (da - db)
                r.Add(New G2dPunto(a.x + t * (b.x - a.x), a.y + t * (b.y - a.y)))
            End If
        Next i
        Return r
    End Function

    ''' <summary>Area e momento statico rispetto all'asse y del poligono.</summary>
    Private Sub AreaMomento(ByVal pts As List(Of G2dPunto), ByRef a As Double, ByRef ax As Double)
        a = 0 : ax = 0
        For i As Integer = 0 To pts.Count - 1
            Dim p As G2dPunto = pts(i), q As G2dPunto = pts((i + 1) Mod pts.Count)
            Dim cr As Double = p.x * q.y - q.x * p.y
            a += cr
            ax += (p.x + q.x) * cr
        Next i
        a *= 0.5
        ax /= 6
        If a < 0 Then a = -a : ax = -ax
    End Sub

    ''' <summary>
    ''' Forze del terreno sul muro per il caso ic, lette dal modello FEM (FemLocale) e dalle
    ''' verifiche: quote ris_Z dei nodi del fusto (indice = numero del nodo; 0 ripete la sommita'),
    ''' pressioni ris_P_H (orizzontale, positiva verso valle) e ris_P_V (verticale, positiva verso
    ''' il basso), risultanti ris_FT_H/V fino a ciascuna quota; peso del terreno sulle mensole del
    ''' fusto (ris_FM), sulla fondazione di monte (ris_FF); spinta fino all'attacco del fusto
    ''' (RIS_FT_att) e fino al piano di posa (RIS_FT_ppb). Le tabelle "r" della verifica a
    ''' ribaltamento ricevono gli stessi valori.
    ''' </summary>
    Public Sub CalcolaForzePressioni(ByVal ic As Integer)
        For i As Integer = 0 To ris_P_H.GetLength(0) - 1
            ris_P_H(i, ic) = 0 : ris_P_V(i, ic) = 0
            ris_FT_H(i, ic) = 0 : ris_FT_V(i, ic) = 0
        Next i
        For i As Integer = 0 To ris_FM_V.GetLength(0) - 1
            ris_FM_V(i, ic) = 0 : ris_FMr_V(i, ic) = 0
        Next i
        ris_FF_V(ic) = 0 : ris_FFr_V(ic) = 0
        RIS_FT_att_H(ic) = 0 : RIS_FT_att_V(ic) = 0
        RIS_FT_ppb_H(ic) = 0 : RIS_FT_ppb_V(ic) = 0
        RIS_FTr_ppb_H(ic) = 0 : RIS_FTr_ppb_V(ic) = 0
        ris_FC_num = 0

        Dim dati As GeoMuroSpintaCuneo = ImpostaDatiSpinte(ic, If(CAS1_Ssm_SI(ic), 1, 0))
        If dati Is Nothing Then Return
        dati.NumeroStrisce = 1
        Dim modulo As Double = ESG1_intmod_val

        ' spinta alle quote del paramento, dalla sommita' all'attacco del fusto e da qui al piano
        ' di posa (la risultante cambia pendenza all'attacco)
        Dim ztop As Double = poldb_prfMi_muro.Vertice(0).y
        Dim zbas As Double = cp2_cz(2, 0)
        Dim zatt As Double = poldb_prfM_muro.Vertice(poldb_prfM_muro.NumVertici - 1).y
        Dim nq As Integer = NumeroQuoteSpinta
        Dim nf As Integer = nq - 4
        Dim zq(nq) As Double, sh(nq) As Double, sv(nq) As Double, pk(nq) As Double
        ' spinta attiva col cuneo se richiesta e il muro non e' bloccato, altrimenti a riposo
        Dim attiva As Boolean = FEM_temp_ka AndAlso Not MuroBloccatoKa()
        For j As Integer = 0 To nq
            If j <= nf Then
                zq(j) = ztop - (ztop - zatt) * j / nf
            Else
                zq(j) = zatt - (zatt - zbas) * (j - nf) / (nq - nf)
            End If
            If attiva Then
                ' alla sommita' del paramento (altezza nulla) il cuneo non da' spinta
                If j > 0 Then SpintaInQuota(dati, zq(j), sh(j), sv(j))
                ' acqua sul paramento
                If TRF1_fld_si AndAlso zq(j) < TRF1_fld_h_M Then
                    Dim hw As Double = Math.Min(TRF1_fld_h_M, ztop) - zq(j)
                    If hw > 0 Then sh(j) += 0.5 * hw * (CalcolaPressioneFaldaDaQuota_(zq(j), ic))
                End If
            Else
                ' spinta a riposo: k0 dello strato per la pressione verticale efficace, piu' l'acqua
                ' (la pressione totale e' negativa, di compressione; l'acqua positiva) e nei casi
                ' sismici la sovraspinta uniforme di Wood fino al piano di posa
                Dim u As Double = CalcolaPressioneFaldaDaQuota_(zq(j), ic)
                pk(j) = -K0Quota(zq(j), ic) * (CalcolaPressioneTotaleDaQuota_(zq(j), ic) + u) + u
                If CAS1_Ssm_SI(ic) Then pk(j) += CalcolaSvpSism_Wood(ic)
                If j > 0 Then sh(j) = sh(j - 1) + 0.5 * (pk(j - 1) + pk(j)) * (zq(j - 1) - zq(j))
            End If
        Next j
        ' pressioni sul fusto: derivata della risultante, ai punti medi dei tratti del fusto
        Dim zm(nf - 1) As Double, ph(nf - 1) As Double, pv(nf - 1) As Double
        For j As Integer = 0 To nf - 1
            Dim dz As Double = zq(j) - zq(j + 1)
            zm(j) = 0.5 * (zq(j) + zq(j + 1))
            If dz > 0 Then
                ph(j) = Math.Max(0, (sh(j + 1) - sh(j)) / dz)
                pv(j) = (sv(j + 1) - sv(j)) / dz
            End If
        Next j

        ' nodi del fusto: i primi nodi del modello, dalla sommita' verso il basso
        nf = 0
        For ipf As Integer = 1 To Math.Min(f2d.fem_nnod, ris_Z.Length - 1)
            If f2d.fem_InfoNod(ipf) Is Nothing OrElse Not f2d.fem_InfoNod(ipf).Contains("|concio=") Then Exit For
            nf = ipf
        Next ipf
        If nf = 0 Then
            ' senza modello: le quote della spinta
            nf = Math.Min(nq + 1, ris_Z.Length - 1)
            For k As Integer = 1 To nf
                ris_Z(k) = zq(k - 1)
            Next k
        Else
            For k As Integer = 1 To nf
                ris_Z(k) = f2d.fem_nod(k, 1)
            Next k
        End If
        ris_Z(0) = ris_Z(1)
        ris_Z_num = nf + 1
        For k As Integer = 0 To nf
            ris_P_H(k, ic) = Interpola(zm, ph, ris_Z(k))
            ris_P_V(k, ic) = Interpola(zm, pv, ris_Z(k))
            ris_FT_H(k, ic) = Interpola(zq, sh, ris_Z(k)) * modulo
            ris_FT_V(k, ic) = Interpola(zq, sv, ris_Z(k)) * modulo
        Next k

        ' attacco fusto-fondazione e piano di posa
        RIS_FT_att_H(ic) = Interpola(zq, sh, zatt) * modulo
        RIS_FT_att_V(ic) = Interpola(zq, sv, zatt) * modulo
        RIS_FT_ppb_H(ic) = sh(nq) * modulo
        RIS_FT_ppb_V(ic) = sv(nq) * modulo
        RIS_FTr_ppb_H(ic) = RIS_FT_ppb_H(ic)
        RIS_FTr_ppb_V(ic) = RIS_FT_ppb_V(ic)

        ' terreno sulle mensole del fusto (gradini) e sulla fondazione di monte
        Dim mens As G2dSegmento() = SegmentiMensole()
        Dim nm As Integer = 0
        For Each s As G2dSegmento In mens
            Dim x0 As Double = Math.Min(s.P1.x, s.P2.x), x1 As Double = Math.Max(s.P1.x, s.P2.x)
            Dim yb As Double = Math.Max(s.P1.y, s.P2.y)
            Dim w, xg As Double
            PesoTerrenoSopra(dati, ic, x0, x1, yb, w, xg)
            If s.P1.y <= zatt + 0.01 AndAlso s.P2.y <= zatt + 0.01 Then
                ' fondazione di monte
                ris_FF_X0(ic) = x0 : ris_FF_X1(ic) = x1
                ris_FF_V(ic) += w * modulo
                ris_FF_P(ic) = New G2dPunto(xg, yb)
            ElseIf nm <= ris_FM_V.GetLength(0) - 1 Then
                ris_FM_P(nm, ic) = New G2dPunto(xg, yb)
                ris_FM_V(nm, ic) = w * modulo
                ris_FMr_P(nm, ic) = ris_FM_P(nm, ic)
                ris_FMr_V(nm, ic) = ris_FM_V(nm, ic)
                nm += 1
            End If
        Next s
        ris_FM_num = nm
        ris_FFr_P(ic) = ris_FF_P(ic) : ris_FFr_V(ic) = ris_FF_V(ic)
        ris_FFr_X0(ic) = ris_FF_X0(ic) : ris_FFr_X1(ic) = ris_FF_X1(ic)
    End Sub

End Module
