Namespace ProGeo

    ''' <summary>
    ''' Capacita' portante e scorrimento di una fondazione superficiale nastriforme su terreno
    ''' omogeneo, in condizioni drenate (c', fi') e non drenate (su), per ogni sollecitazione.
    ''' Formula trinomia con fattori di forma, profondita', inclinazione del carico, della base e
    ''' del piano campagna (Brinch Hansen, Vesic, o EC7 Appendice D come nelle NTC), fattori sismici
    ''' di Paolucci e Pecker. Forze N negative di compressione; momenti e tagli alla base.
    ''' </summary>
    Public Class ModSuperFond
        Implements Model.IModello

        ''' <summary>
        ''' Selects the bearing-capacity factor set. NormaTecnicaCostruzioni is the default and the
        ''' Case Else branch in FattoriCapacitaPortante. It also leaves the depth factors at 1 in
        ''' both drained and undrained formulas; the other two methods compute them.
        ''' </summary>
        Public Enum ModMetodo
            NormaTecnicaCostruzioni = 0
            BrinchHansen = 1
            Vesic = 2
        End Enum

        ''' <summary>Dati della fondazione, del terreno e delle sollecitazioni.</summary>
        Public Class DatiSuperFond
            ''' <summary>Non usato nei calcoli: i dati si controllano in Calcola.</summary>
            Public Property ControllaOgniDatoInserito As Boolean = True
            ''' <summary>
            ''' Read by QlimDrenata, which passes it to FattoriCapacitaPortante, and by
            ''' QlimNonDrenata for the depth factor.
            ''' </summary>
            Public Property Metodo As ModMetodo = ModMetodo.NormaTecnicaCostruzioni

            ''' <summary>
            ''' When false, CalcolaSollecitazione sets hw to negative infinity, so buoyancy, water
            ''' in the side surcharge and submerged weight under the base are all skipped.
            ''' </summary>
            Public Property FalAttiva As Boolean
            ''' <summary>Peso specifico dell'acqua.</summary>
            Public Property FalGw As Double = 0.000981
            ''' <summary>Se vero la sottospinta dell'acqua alleggerisce la fondazione.</summary>
            Public Property FalSottoSpinta As Boolean
            ''' <summary>
            ''' Water table level: hw = FalZ0 - FonZ0 is the water height above the footing base. A
            ''' negative hw means the water lies below the base.
            ''' </summary>
            Public Property FalZ0 As Double

            ''' <summary>
            ''' Footing height, unit weight and length give the self weight gamma*B*H*L when
            ''' FonUsaPesoProprio is true.
            ''' </summary>
            Public Property FonAltezza As Double
            Public Property FonBase As Double
            Public Property FonGamma As Double
            ''' <summary>Inclinazione della base in gradi.</summary>
            Public Property FonInclinazione As Double
            Public Property FonLunghezza As Double
            Public Property FonSottofondoAltezza As Double
            Public Property FonSottofondoFuoriuscita As Double
            Public Property FonUsaPesoProprio As Boolean
            Public Property FonX0 As Double
            ''' <summary>Quota del piano di posa.</summary>
            Public Property FonZ0 As Double

            Public Property NormaNTC18DescrAppr As String = String.Empty
            ''' <summary>
            ''' Partial factors default to 1, giving characteristic results. FsAzG1s multiplies the
            ''' self weight. FsMatFi divides tan(fi), and FsMatCoe, FsMatSu and FsMatGt divide c',
            ''' su and the unit weights and surcharges. FsResCPo divides qlim, and FsResSco divides
            ''' the sliding resistance.
            ''' </summary>
            Public Property NormaNTC18FsAzG1f As Double = 1
            Public Property NormaNTC18FsAzG1s As Double = 1
            Public Property NormaNTC18FsMatCoe As Double = 1
            Public Property NormaNTC18FsMatFi As Double = 1
            Public Property NormaNTC18FsMatGt As Double = 1
            Public Property NormaNTC18FsMatSu As Double = 1
            Public Property NormaNTC18FsResCPo As Double = 1
            Public Property NormaNTC18FsResSco As Double = 1
            ''' <summary>
            ''' Horizontal seismic coefficient. The drained factors change only when it is above 0;
            ''' QlimNonDrenata applies 1 - 0.32*kh always, which is 1 at kh = 0.
            ''' </summary>
            Public Property NormaNTC18SismaKh As Double

            ''' <summary>Se vero le sollecitazioni sono date al centro della base.</summary>
            Public Property SolApplicaAllaBase As Boolean = True
            ''' <summary>
            ''' Used only when SolApplicaAllaBase is false: N acting at offset SolX0 adds -N*X0 to
            ''' the moment. With SolN = -500 and SolX0 = 0.2 the moment grows by 100.
            ''' </summary>
            Public Property SolX0 As Double
            ''' <summary>
            ''' Four parallel lists that SolNumero keeps at equal length, so index i refers to the
            ''' same load case in each.
            ''' </summary>
            Private m_sn As New List(Of String)
            Private m_n As New List(Of Double)
            Private m_m As New List(Of Double)
            Private m_t As New List(Of Double)

            ''' <summary>
            ''' The count is read from m_n. The setter pads with empty names and zero loads, or
            ''' trims from the end, and keeps all four lists aligned. The indexed properties below
            ''' throw on an index outside 0..SolNumero-1, as List indexers do.
            ''' </summary>
            Public Property SolNumero As Integer
                Get
                    Return m_n.Count
                End Get
                Set(value As Integer)
                    While m_n.Count < value
                        m_sn.Add(String.Empty) : m_n.Add(0) : m_m.Add(0) : m_t.Add(0)
                    End While
                    While m_n.Count > value
                        Dim k As Integer = m_n.Count - 1
                        m_sn.RemoveAt(k) : m_n.RemoveAt(k) : m_m.RemoveAt(k) : m_t.RemoveAt(k)
                    End While
                End Set
            End Property
            Public Property SolNome(ByVal i As Integer) As String
                Get
                    Return m_sn(i)
                End Get
                Set(value As String)
                    m_sn(i) = value
                End Set
            End Property
            Public Property SolN(ByVal i As Integer) As Double
                Get
                    Return m_n(i)
                End Get
                Set(value As Double)
                    m_n(i) = value
                End Set
            End Property
            Public Property SolM(ByVal i As Integer) As Double
                Get
                    Return m_m(i)
                End Get
                Set(value As Double)
                    m_m(i) = value
                End Set
            End Property
            Public Property SolT(ByVal i As Integer) As Double
                Get
                    Return m_t(i)
                End Get
                Set(value As Double)
                    m_t(i) = value
                End Set
            End Property

            ''' <summary>Resistenza passiva laterale (non considerata se falso).</summary>
            Public Property TerAttivaResLat As Boolean
            Public Property TerAttivaResLatHmax As Double
            ''' <summary>
            ''' Unit weight above the water. It is used for the side surcharge and, when the water
            ''' is deeper than B' under the base, for the soil below it.
            ''' </summary>
            Public Property TerGd As Double
            ''' <summary>
            ''' Saturated unit weight; TerGt - FalGw gives the submerged weight.
            ''' </summary>
            Public Property TerGt As Double
            ''' <summary>Inclinazione del piano campagna in gradi.</summary>
            Public Property TerInclinazione As Double
            Public Property TerModG As Double
            ''' <summary>Rapporto fra tan(delta) alla base e tan(fi).</summary>
            Public Property TerRappAttrito As Double = 1
            Public Property TerSu As Double
            Public Property TerCoe As Double
            ''' <summary>
            ''' Degrees; converted to a design angle in radians in CalcolaSollecitazione.
            ''' </summary>
            Public Property TerFi As Double
            ''' <summary>Quota del piano campagna.</summary>
            Public Property TerZ0 As Double
        End Class

        ''' <summary>Risultati per sollecitazione (D drenato, ND non drenato).</summary>
        Public Class RisultatiSuperFond
            ''' <summary>
            ''' CalcolaSollecitazione appends one entry per load case in order, zeros included, so
            ''' index i matches the load index. BrD and BrND receive the same B'.
            ''' </summary>
            Friend QaD, QlimD, BrD, QaND, QlimND, BrND, VappD, VlimD, VappND, VlimND As New List(Of Double)

            ''' <summary>Pressione agente, limite di progetto e base ridotta B'.</summary>
            Public Sub RisultatiCapPort(ByVal i As Integer, ByRef qaD As Double, ByRef qlimD As Double, ByRef brD As Double,
                                        ByRef qaND As Double, ByRef qlimND As Double, ByRef brND As Double)
                ' i must be below the number of computed cases, otherwise the list indexer throws.
                qaD = Me.QaD(i) : qlimD = Me.QlimD(i) : brD = Me.BrD(i)
                qaND = Me.QaND(i) : qlimND = Me.QlimND(i) : brND = Me.BrND(i)
            End Sub

            ''' <summary>Taglio agente e resistenza di progetto allo scorrimento.</summary>
            Public Sub RisultatiScivolamento(ByVal i As Integer, ByRef vappD As Double, ByRef vlimD As Double,
                                             ByRef vappND As Double, ByRef vlimND As Double)
                vappD = Me.VappD(i) : vlimD = Me.VlimD(i)
                vappND = Me.VappND(i) : vlimND = Me.VlimND(i)
            End Sub
        End Class

        ''' <summary>
        ''' Calcola replaces Risultati through its backing field. A failed call leaves the previous
        ''' results, and references taken earlier keep the old object.
        ''' </summary>
        Public ReadOnly Property Dati As New DatiSuperFond
        Public ReadOnly Property Risultati As New RisultatiSuperFond

        ''' <summary>Calcola tutte le sollecitazioni; falso (con l'errore ad asc) se i dati non bastano.</summary>
        Public Function Calcola(ByVal asc As IErrAscoltatore) As Boolean
            Dim d As DatiSuperFond = Dati
            ' Only base and length are checked. On failure the method returns False before
            ' touching Risultati.
            If d.FonBase <= 0 OrElse d.FonLunghezza <= 0 Then
                If asc IsNot Nothing Then asc.Errore("Fondazione senza base o lunghezza.", Err.LivelloErrore.Bloccante)
                Return False
            End If
            ' Results are built in a new object and published only after every case is done, so
            ' Risultati never holds a partial set.
            Dim r As New RisultatiSuperFond
            For i As Integer = 0 To d.SolNumero - 1
                CalcolaSollecitazione(d, i, r)
            Next
            _Risultati = r
            Return True
        End Function

        Private Sub CalcolaSollecitazione(ByVal d As DatiSuperFond, ByVal i As Integer, ByVal r As RisultatiSuperFond)
            Dim b As Double = d.FonBase
            Dim l As Double = d.FonLunghezza
            ' N is negative in compression, so v is positive for a compressive load.
            Dim v As Double = -d.SolN(i)
            ' Only the magnitude of the shear matters; the sliding direction is ignored.
            Dim h As Double = Math.Abs(d.SolT(i))
            Dim m As Double = d.SolM(i)
            If Not d.SolApplicaAllaBase Then m += -d.SolN(i) * d.SolX0
            If d.FonUsaPesoProprio Then v += d.FonGamma * b * d.FonAltezza * l * d.NormaNTC18FsAzG1s
            ' Negative infinity makes both the hw > 0 and hw > -br tests fail when there is no
            ' water table.
            Dim hw As Double = If(d.FalAttiva, d.FalZ0 - d.FonZ0, Double.NegativeInfinity)
            ' Uplift uses the full B*L, not the reduced area.
            If d.FalSottoSpinta AndAlso hw > 0 Then v -= d.FalGw * hw * b * l
            ' Eccentricity e = |M/V|. With M = 125000 and V = 500000, e = 0.25 and B' = 2 - 0.5 =
            ' 1.5.
            Dim e As Double = If(v > 0, Math.Abs(m / v), 0)
            Dim br As Double = b - 2 * e
            Dim qaD, qlD, qaND, qlND, vaD, vlD, vaND, vlND As Double
            ' With no compression or with e >= B/2 every pressure and force stays 0, but br,
            ' possibly zero or negative, is still stored.
            If v > 0 AndAlso br > 0 Then
                Dim a As Double = br * l
                ' Embedment depth, 0 when the base lies above the ground surface.
                Dim prof As Double = Math.Max(0, d.TerZ0 - d.FonZ0)
                ' sovraccarico ai lati: totale ed efficace
                Dim qTot As Double = d.TerGd * prof
                Dim qEff As Double = qTot
                If hw > 0 Then
                    ' hs is the submerged part of the embedment. Below it qTot uses the saturated
                    ' weight and qEff removes the pore pressure: with prof 1 and hw 0.5, hs = 0.5.
                    Dim hs As Double = Math.Min(hw, prof)
                    qTot = d.TerGd * (prof - hs) + d.TerGt * hs
                    qEff = qTot - d.FalGw * hs
                End If
                qTot /= d.NormaNTC18FsMatGt
                qEff /= d.NormaNTC18FsMatGt
                ' peso efficace sotto la base: falda entro B sotto il piano di posa
                Dim gEff As Double = d.TerGd
                ' Water within B' below the base: the full submerged weight applies when hw >= 0,
                ' otherwise it is interpolated linearly. With hw = -0.5 and br = 2, gEff = gSom +
                ' 0.25*(TerGd - gSom).
                If hw > -br Then
                    Dim gSom As Double = d.TerGt - d.FalGw
                    gEff = If(hw >= 0, gSom, gSom + (-hw / br) * (d.TerGd - gSom))
                End If
                gEff /= d.NormaNTC18FsMatGt
                ' Design friction angle atan(tan(fi)/gamma_fi), in radians from here on.
                Dim fi As Double = Math.Atan(Math.Tan(d.TerFi * Math.PI / 180) / d.NormaNTC18FsMatFi)
                Dim c As Double = d.TerCoe / d.NormaNTC18FsMatCoe
                ' The drained check runs only with friction or cohesion. Inside QlimDrenata this
                ' guarantees c > 0 whenever fi = 0, so the fi = 0 branches that divide by c are
                ' defined.
                If fi > 0 OrElse c > 0 Then
                    qaD = v / a
                    qlD = QlimDrenata(d, fi, c, qEff, gEff, br, l, prof, v, h) / d.NormaNTC18FsResCPo
                    vaD = h
                    ' Sliding resistance uses only friction on V, scaled by TerRappAttrito;
                    ' cohesion is not counted. Example: 500000*tan30/1.1.
                    vlD = v * Math.Tan(fi) * d.TerRappAttrito / d.NormaNTC18FsResSco
                End If
                If d.TerSu > 0 Then
                    Dim cu As Double = d.TerSu / d.NormaNTC18FsMatSu
                    qaND = v / a
                    ' The undrained check uses the total surcharge qTot.
                    qlND = QlimNonDrenata(d, cu, qTot, br, l, prof, h) / d.NormaNTC18FsResCPo
                    vaND = h
                    ' Undrained sliding resistance is cu over the reduced area B'*L.
                    vlND = cu * a / d.NormaNTC18FsResSco
                End If
            End If
            ' One entry is always appended per list per case, keeping all lists aligned with the
            ' load index.
            r.QaD.Add(qaD) : r.QlimD.Add(qlD) : r.BrD.Add(br)
            r.QaND.Add(qaND) : r.QlimND.Add(qlND) : r.BrND.Add(br)
            r.VappD.Add(vaD) : r.VlimD.Add(vlD) : r.VappND.Add(vaND) : r.VlimND.Add(vlND)
        End Sub

        ''' <summary>Fattori di capacita' portante Nq, Nc, Ngamma per fi in radianti.</summary>
        Public Shared Sub FattoriCapacitaPortante(ByVal metodo As ModMetodo, ByVal fi As Double,
                                                  ByRef nq As Double, ByRef nc As Double, ByRef ng As Double)
            Dim t As Double = Math.Tan(fi)
            ' For fi = 30 degrees, Nq = e^(pi*0.577)*3 = 18.40.
            nq = Math.Exp(Math.PI * t) * Math.Tan(Math.PI / 4 + fi / 2) ^ 2
            ' At fi = 0 the general Nc formula would divide by zero, so pi + 2 = 5.14 is used.
            nc = If(fi > 0, (nq - 1) / t, Math.PI + 2)
            Select Case metodo
                ' For fi = 30 degrees the default branch gives 2*17.40*0.577 = 20.09.
                Case ModMetodo.BrinchHansen : ng = 1.5 * (nq - 1) * t
                Case ModMetodo.Vesic : ng = 2 * (nq + 1) * t
                Case Else : ng = 2 * (nq - 1) * t
            End Select
        End Sub

        Private Shared Function QlimDrenata(ByVal d As DatiSuperFond, ByVal fi As Double, ByVal c As Double, ByVal q As Double,
                                            ByVal g As Double, ByVal br As Double, ByVal l As Double, ByVal prof As Double,
                                            ByVal v As Double, ByVal h As Double) As Double
            Dim nq, nc, ng As Double
            FattoriCapacitaPortante(d.Metodo, fi, nq, nc, ng)
            Dim t As Double = Math.Tan(fi)
            ' B'/L drives the shape factors. For a strip with B' = 2 and L = 1000 it is 0.002, so
            ' they stay close to 1.
            Dim bl As Double = br / l
            ' forma
            Dim sq As Double = 1 + bl * Math.Sin(fi)
            Dim sg As Double = 1 - 0.3 * bl
            Dim sc As Double = If(fi > 0, (sq * nq - 1) / (nq - 1), 1 + 0.2 * bl)
            ' profondita' (Brinch Hansen), non nella formula delle norme
            Dim dq As Double = 1, dc As Double = 1
            If d.Metodo <> ModMetodo.NormaTecnicaCostruzioni Then
                ' k = D/B' up to D = B', then atan(D/B') in radians.
                Dim k As Double = If(prof <= br, prof / br, Math.Atan(prof / br))
                dq = 1 + 2 * t * (1 - Math.Sin(fi)) ^ 2 * k
                dc = If(fi > 0, dq - (1 - dq) / (nc * t), 1 + 0.4 * k)
            End If
            ' inclinazione del carico
            Dim mexp As Double = (2 + bl) / (1 + bl)
            Dim iq As Double = 1, ig As Double = 1, ic As Double = 1
            If h > 0 Then
                ' den = V + A*c*cot(fi). rr is clipped at 0, so iq and ig never turn negative for
                ' large H.
                Dim den As Double = v + br * l * If(fi > 0, c / t, 0)
                Dim rr As Double = Math.Max(0, 1 - h / den)
                iq = rr ^ mexp
                ig = rr ^ (mexp + 1)
                ic = If(fi > 0, iq - (1 - iq) / (nc * t), 1 - mexp * h / (br * l * c * nc))
            End If
            ' inclinazione della base e del piano campagna
            Dim alfa As Double = Math.Abs(d.FonInclinazione) * Math.PI / 180
            Dim beta As Double = Math.Abs(d.TerInclinazione) * Math.PI / 180
            ' bq and gq also multiply the self-weight term, as b_gamma and g_gamma.
            Dim bq As Double = (1 - alfa * t) ^ 2
            Dim bc As Double = If(fi > 0, bq - (1 - bq) / (nc * t), 1 - 2 * alfa / (Math.PI + 2))
            Dim gq As Double = (1 - Math.Tan(beta)) ^ 2
            Dim gc As Double = If(fi > 0, gq - (1 - gq) / (nc * t), 1 - 2 * beta / (Math.PI + 2))
            ' sisma (Paolucci e Pecker)
            Dim zq As Double = 1, zc As Double = 1
            If d.NormaNTC18SismaKh > 0 Then
                ' zq = (1 - kh/tan fi)^0.35, clipped to 0 when kh >= tan fi; it equals 1 at fi =
                ' 0.
                zq = If(fi > 0, Math.Max(0, 1 - d.NormaNTC18SismaKh / t) ^ 0.35, 1)
                zc = 1 - 0.32 * d.NormaNTC18SismaKh
            End If
            ' Three-term formula: cohesion, surcharge and 0.5*gamma*B'*Ngamma. With the factors
            ' near 1 this gives 18*1*18.40 + 0.5*18*2*20.09 = 692.8.
            Return c * nc * sc * dc * ic * bc * gc * zc +
                   q * nq * sq * dq * iq * bq * gq * zq +
                   0.5 * g * br * ng * sg * ig * bq * gq * zq
        End Function

        Private Shared Function QlimNonDrenata(ByVal d As DatiSuperFond, ByVal cu As Double, ByVal q As Double,
                                               ByVal br As Double, ByVal l As Double, ByVal prof As Double, ByVal h As Double) As Double
            Dim a As Double = br * l
            Dim sc As Double = 1 + 0.2 * br / l
            ' ic = 0.5*(1 + sqrt(1 - H/(A*cu))), clipped so it stays between 0.5 and 1; H = 0
            ' gives 1.
            Dim ic As Double = 0.5 * (1 + Math.Sqrt(Math.Max(0, 1 - h / (a * cu))))
            Dim bc As Double = 1 - 2 * Math.Abs(d.FonInclinazione) * Math.PI / 180 / (Math.PI + 2)
            Dim gc As Double = 1 - 2 * Math.Abs(d.TerInclinazione) * Math.PI / 180 / (Math.PI + 2)
            Dim dc As Double = 1
            If d.Metodo <> ModMetodo.NormaTecnicaCostruzioni Then
                dc = 1 + 0.4 * If(prof <= br, prof / br, Math.Atan(prof / br))
            End If
            Dim zc As Double = 1 - 0.32 * d.NormaNTC18SismaKh
            ' (pi + 2)*cu with its factors plus the total surcharge. With cu = 50 and q = 18 this
            ' is 5.14*50 + 18 = 275.1.
            Return (Math.PI + 2) * cu * sc * ic * bc * gc * dc * zc + q
        End Function


        ''' <summary>Nome del modello nella relazione.</summary>
        Public ReadOnly Property NomeModello As String Implements Model.IModello.NomeModello
            Get
                Return "Fondazione superficiale"
            End Get
        End Property

        ''' <summary>Dati della fondazione e del terreno, capacita' portante e scorrimento per ogni sollecitazione.</summary>
        Public Sub ScriviRelazione(ByVal rel As RelRelazione, ByVal ind As Model.IndicazioniRelazione) Implements Model.IModello.ScriviRelazione
            Dim d As DatiSuperFond = Dati
            Dim p As New RelEParagrafo(rel)
            p.Inserisci(String.Format("Metodo {0}. Fondazione: base {1:N2}, lunghezza {2:N2}, altezza {3:N2}, piano di posa a {4:N2}.",
                                      d.Metodo, d.FonBase, d.FonLunghezza, d.FonAltezza, d.FonZ0))
            p.ACapo()
            p.Inserisci(String.Format("Terreno: gamma {0:N6}, c' {1:N3}, fi' {2:N2}°, su {3:N3}.", d.TerGd, d.TerCoe, d.TerFi, d.TerSu))
            ' The section title is followed by a table whose header has twelve columns; each row
            ' supplies twelve values in the same order.
            Dim tr As New RelETitolo("Verifiche", 2, rel)
            Dim tb As New RelETabella(rel)
            ModPortaPal.RigaTabella(tb, "Sollecitazione", "N", "M", "T", "qa dr.", "qlim dr.", "B' dr.", "qa n.dr.", "qlim n.dr.", "V dr.", "Vlim dr.", "Vlim n.dr.")
            ' The bound keeps the loop inside both the load lists and the result lists when
            ' SolNumero has changed since the last Calcola.
            For i As Integer = 0 To Math.Min(d.SolNumero, Risultati.QaD.Count) - 1
                Dim qa, ql, br, qan, qln, brn, va, vl, van, vln As Double
                Risultati.RisultatiCapPort(i, qa, ql, br, qan, qln, brn)
                Risultati.RisultatiScivolamento(i, va, vl, van, vln)
                ModPortaPal.RigaTabella(tb, d.SolNome(i), d.SolN(i).ToString("N2"), d.SolM(i).ToString("N2"), d.SolT(i).ToString("N2"),
                                        qa.ToString("N3"), ql.ToString("N3"), br.ToString("N2"), qan.ToString("N3"), qln.ToString("N3"),
                                        va.ToString("N2"), vl.ToString("N2"), vln.ToString("N2"))
            Next
        End Sub
    End Class

End Namespace
