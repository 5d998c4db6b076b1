Imports MideVan.Geo

Namespace ProGeo

    ''' <summary>Scelta nella gamma dei valori di letteratura: dal minimo al massimo.</summary>
    Public Enum Scala5Valori
        ''' <summary>
        ''' Each member's value divided by 4 becomes StratoPalo.Scala in ProponiMetodiCalcolo, so
        ''' minimo maps to 0, media to 0.5 and massimo to 1 along each literature range.
        ''' </summary>
        minimo = 0
        basso = 1
        media = 2
        alto = 3
        massimo = 4
    End Enum

    ''' <summary>
    ''' Portata di un palo singolo in terreni stratificati, per casi di carico.
    ''' Base: terreni granulari con Nq, sq, dq di Brinch Hansen per fondazioni profonde, terreni
    ''' coesivi non drenati 9 su (Skempton), roccia 2,5 qu (Reese e O'Neill).
    ''' Laterale: granulari metodo beta (K/K0 e delta/fi di Kulhawy secondo la tipologia), coesivi
    ''' metodo alfa (API per i pali infissi, Skempton per i trivellati), roccia 0,15 qu.
    ''' Trasversale: palo corto di Broms, a testa libera (rotazione) e impedita (traslazione).
    ''' Portate di progetto divise per i coefficienti R e per xi (NTC 2018, 6.4.3).
    ''' Quote z verso l'alto; N dei casi positivo di compressione.
    ''' </summary>
    Public Class ModPortaPal
        Implements Model.IModello

        Public Enum ModTipoVerifica
            tip_1Progetto = 0
            tip_2Analisi = 1
        End Enum

        ''' <summary>Dati del palo, degli strati, delle falde, dei casi e delle prove SPT.</summary>
        Public Class DatiPortaPal

            ''' <summary>Non usato nei calcoli: i dati si controllano in Calcola.</summary>
            Public Property ControllaOgniDatoInserito As Boolean = True

            ''' <summary>
            ''' Its integer value indexes the per-type arrays s_kk0Min to s_alfaMax and each case's
            ''' GB, GS, GSt and GTr, so the enum order must match the order of those arrays.
            ''' </summary>
            Public Property PalTipologia As ModEsecPalo = ModEsecPalo.trivellato
            Public Property PalDiametro As Double
            ''' <summary>
            ''' Measured along the axis: CalcolaCaso projects it onto the vertical with the cosine
            ''' of PalInclinazione to find the tip level.
            ''' </summary>
            Public Property PalLunghezza As Double
            ''' <summary>Inclinazione sulla verticale in gradi.</summary>
            Public Property PalInclinazione As Double
            ''' <summary>Testa del palo.</summary>
            Public Property PalP0 As G2dPunto
            ''' <summary>Peso specifico del palo (0: peso proprio trascurato).</summary>
            Public Property PalGamma As Double
            ''' <summary>Peso specifico dell'acqua.</summary>
            Public Property FalGw As Double = 0.000981

            ' --- falde
            Private m_fa As New List(Of Boolean), m_f0 As New List(Of Double), m_f1 As New List(Of Double)
            ''' <summary>
            ''' Active flags, free-surface levels and bottom levels live in three parallel lists,
            ''' and the count is the length of the flag list.
            ''' </summary>
            Public Property FalNumero As Integer
                Get
                    Return m_fa.Count
                End Get
                Set(value As Integer)
                    ' All three lists are resized together so they stay the same length; new
                    ' aquifers start inactive with both levels at 0.
                    Ridimensiona(m_fa, value, Function() False) : Ridimensiona(m_f0, value, Function() 0.0) : Ridimensiona(m_f1, value, Function() 0.0)
                End Set
            End Property
            Public Property FalAttiva(ByVal i As Integer) As Boolean
                Get
                    Return m_fa(i)
                End Get
                Set(value As Boolean)
                    m_fa(i) = value
                End Set
            End Property
            ''' <summary>Quota del pelo libero.</summary>
            Public Property FalZ0(ByVal i As Integer) As Double
                Get
                    Return m_f0(i)
                End Get
                Set(value As Double)
                    m_f0(i) = value
                End Set
            End Property
            ''' <summary>Quota del fondo della falda.</summary>
            Public Property FalZ1(ByVal i As Integer) As Double
                Get
                    Return m_f1(i)
                End Get
                Set(value As Double)
                    m_f1(i) = value
                End Set
            End Property

            ' --- strati
            Friend ReadOnly Strati As New List(Of StratoPalo)
            Public ReadOnly Property StrNumero As Integer
                Get
                    Return Strati.Count
                End Get
            End Property
            ''' <summary>
            ''' Empties the layer list; layers are then rebuilt one by one with StrAggiungi and
            ''' filled through the indexed properties.
            ''' </summary>
            Public Sub StrSvuota()
                Strati.Clear()
            End Sub
            Public Sub StrAggiungi()
                ' A new layer has all numeric values at 0, an empty name and Scala at 0.5 until
                ' ProponiMetodiCalcolo is run.
                Strati.Add(New StratoPalo)
            End Sub
            Public Property StrZ0(ByVal i As Integer) As Double
                Get
                    Return Strati(i).Z0
                End Get
                Set(value As Double)
                    Strati(i).Z0 = value
                End Set
            End Property
            Public Property StrZ1(ByVal i As Integer) As Double
                Get
                    Return Strati(i).Z1
                End Get
                Set(value As Double)
                    Strati(i).Z1 = value
                End Set
            End Property
            Public Property StrNome(ByVal i As Integer) As String
                Get
                    Return Strati(i).Nome
                End Get
                Set(value As String)
                    Strati(i).Nome = value
                End Set
            End Property
            Public Property StrTipo(ByVal i As Integer) As TipoTerreno
                Get
                    Return Strati(i).Tipo
                End Get
                Set(value As TipoTerreno)
                    Strati(i).Tipo = value
                End Set
            End Property
            Public Property StrClasseTerreno(ByVal i As Integer) As GeoClasseTerreno
                Get
                    Return Strati(i).ClasseTerreno
                End Get
                Set(value As GeoClasseTerreno)
                    Strati(i).ClasseTerreno = value
                End Set
            End Property
            Public Property StrClasseRoccia(ByVal i As Integer) As GeoClasseRoccia
                Get
                    Return Strati(i).ClasseRoccia
                End Get
                Set(value As GeoClasseRoccia)
                    Strati(i).ClasseRoccia = value
                End Set
            End Property
            Public Property StrGd(ByVal i As Integer) As Double
                Get
                    Return Strati(i).Gd
                End Get
                Set(value As Double)
                    Strati(i).Gd = value
                End Set
            End Property
            Public Property StrGt(ByVal i As Integer) As Double
                Get
                    Return Strati(i).Gt
                End Get
                Set(value As Double)
                    Strati(i).Gt = value
                End Set
            End Property
            Public Property StrCoe(ByVal i As Integer) As Double
                Get
                    Return Strati(i).Coe
                End Get
                Set(value As Double)
                    Strati(i).Coe = value
                End Set
            End Property
            Public Property StrFi(ByVal i As Integer) As Double
                Get
                    Return Strati(i).Fi
                End Get
                Set(value As Double)
                    Strati(i).Fi = value
                End Set
            End Property
            Public Property StrQu(ByVal i As Integer) As Double
                Get
                    Return Strati(i).Qu
                End Get
                Set(value As Double)
                    Strati(i).Qu = value
                End Set
            End Property
            Public Property StrSu(ByVal i As Integer) As Double
                Get
                    Return Strati(i).Su
                End Get
                Set(value As Double)
                    Strati(i).Su = value
                End Set
            End Property

            ' --- casi
            Friend ReadOnly Casi As New List(Of CasoPalo)
            Public Property CasNumero As Integer
                Get
                    Return Casi.Count
                End Get
                Set(value As Integer)
                    ' Growing adds default CasoPalo objects, with all factors at 1 and every Usa
                    ' flag off; shrinking drops cases from the end.
                    Ridimensiona(Casi, value, Function() New CasoPalo)
                End Set
            End Property
            Private Function Caso(ByVal i As Integer) As CasoPalo
                ' Any index past the end grows the case list, so even a read such as CasNome(3)
                ' with only one case creates cases 1 to 3.
                If i >= Casi.Count Then CasNumero = i + 1
                Return Casi(i)
            End Function
            Public Property CasNome(ByVal i As Integer) As String
                Get
                    Return Caso(i).Nome
                End Get
                Set(value As String)
                    Caso(i).Nome = value
                End Set
            End Property
            Public Property CasTipoVerifica(ByVal i As Integer) As ModTipoVerifica
                Get
                    Return Caso(i).TipoVerifica
                End Get
                Set(value As ModTipoVerifica)
                    Caso(i).TipoVerifica = value
                End Set
            End Property
            Public Property CasAggiungiPesoProprio(ByVal i As Integer) As Boolean
                Get
                    Return Caso(i).PesoProprio
                End Get
                Set(value As Boolean)
                    Caso(i).PesoProprio = value
                End Set
            End Property
            Public Property CasUsaFsAzi(ByVal i As Integer) As Boolean
                Get
                    Return Caso(i).UsaAzi
                End Get
                Set(value As Boolean)
                    Caso(i).UsaAzi = value
                End Set
            End Property
            Public Property CasFsAziGammaG1Fav(ByVal i As Integer) As Double
                Get
                    Return Caso(i).G1f
                End Get
                Set(value As Double)
                    Caso(i).G1f = value
                End Set
            End Property
            Public Property CasFsAziGammaG1Sfa(ByVal i As Integer) As Double
                Get
                    Return Caso(i).G1s
                End Get
                Set(value As Double)
                    Caso(i).G1s = value
                End Set
            End Property
            Public Property CasFsAziGammaG2Fav(ByVal i As Integer) As Double
                Get
                    Return Caso(i).G2f
                End Get
                Set(value As Double)
                    Caso(i).G2f = value
                End Set
            End Property
            Public Property CasFsAziGammaG2Sfa(ByVal i As Integer) As Double
                Get
                    Return Caso(i).G2s
                End Get
                Set(value As Double)
                    Caso(i).G2s = value
                End Set
            End Property
            Public Property CasFsAziGammaQiFav(ByVal i As Integer) As Double
                Get
                    Return Caso(i).Qf
                End Get
                Set(value As Double)
                    Caso(i).Qf = value
                End Set
            End Property
            Public Property CasFsAziGammaQiSfa(ByVal i As Integer) As Double
                Get
                    Return Caso(i).Qs
                End Get
                Set(value As Double)
                    Caso(i).Qs = value
                End Set
            End Property
            Public Property CasUsaFsTer(ByVal i As Integer) As Boolean
                Get
                    Return Caso(i).UsaTer
                End Get
                Set(value As Boolean)
                    Caso(i).UsaTer = value
                End Set
            End Property
            Public Property CasFsTerGammaCoe(ByVal i As Integer) As Double
                Get
                    Return Caso(i).GCoe
                End Get
                Set(value As Double)
                    Caso(i).GCoe = value
                End Set
            End Property
            Public Property CasFsTerGammaFi(ByVal i As Integer) As Double
                Get
                    Return Caso(i).GFi
                End Get
                Set(value As Double)
                    Caso(i).GFi = value
                End Set
            End Property
            Public Property CasFsTerGammaSu(ByVal i As Integer) As Double
                Get
                    Return Caso(i).GSu
                End Get
                Set(value As Double)
                    Caso(i).GSu = value
                End Set
            End Property
            Public Property CasFsTerGammaQu(ByVal i As Integer) As Double
                Get
                    Return Caso(i).GQu
                End Get
                Set(value As Double)
                    Caso(i).GQu = value
                End Set
            End Property
            Public Property CasFsTerGammaGt(ByVal i As Integer) As Double
                Get
                    Return Caso(i).GGt
                End Get
                Set(value As Double)
                    Caso(i).GGt = value
                End Set
            End Property
            Public Property CasUsaFsPal(ByVal i As Integer) As Boolean
                Get
                    Return Caso(i).UsaPal
                End Get
                Set(value As Boolean)
                    Caso(i).UsaPal = value
                End Set
            End Property
            ''' <summary>Coefficiente R sulla portata di base per la tipologia t.</summary>
            Public Property CasFsPalGammaB(ByVal i As Integer, ByVal t As ModEsecPalo) As Double
                Get
                    Return Caso(i).GB(t)
                End Get
                Set(value As Double)
                    Caso(i).GB(t) = value
                End Set
            End Property
            ''' <summary>Coefficiente R sulla portata laterale in compressione.</summary>
            Public Property CasFsPalGammaS(ByVal i As Integer, ByVal t As ModEsecPalo) As Double
                Get
                    Return Caso(i).GS(t)
                End Get
                Set(value As Double)
                    Caso(i).GS(t) = value
                End Set
            End Property
            ''' <summary>Coefficiente R sulla portata laterale in trazione.</summary>
            Public Property CasFsPalGammaSt(ByVal i As Integer, ByVal t As ModEsecPalo) As Double
                Get
                    Return Caso(i).GSt(t)
                End Get
                Set(value As Double)
                    Caso(i).GSt(t) = value
                End Set
            End Property
            ''' <summary>Coefficiente R sulla portata trasversale.</summary>
            Public Property CasFsPalGammaTr(ByVal i As Integer, ByVal t As ModEsecPalo) As Double
                Get
                    Return Caso(i).GTr(t)
                End Get
                Set(value As Double)
                    Caso(i).GTr(t) = value
                End Set
            End Property
            Public Property CasUsaFsPro(ByVal i As Integer) As Boolean
                Get
                    Return Caso(i).UsaPro
                End Get
                Set(value As Boolean)
                    Caso(i).UsaPro = value
                End Set
            End Property
            Public Sub CasFsProSvuota(ByVal i As Integer)
                Caso(i).Pro.Clear()
            End Sub
            Public Sub CasFsProAggiungi(ByVal i As Integer)
                ' A new xi row starts as {1, 1, 1}: one investigated vertical and unit xi factors
                ' on both minimum and mean values.
                Caso(i).Pro.Add(New Double() {1, 1, 1})
            End Sub
            ''' <summary>Numero di verticali indagate della riga j della tabella dei fattori xi.</summary>
            Public Property CasFsProN(ByVal i As Integer, ByVal j As Integer) As Integer
                Get
                    ' The row is stored as Double, so the vertical count is rounded back to an
                    ' integer on reading.
                    Return CInt(Caso(i).Pro(j)(0))
                End Get
                Set(value As Integer)
                    Caso(i).Pro(j)(0) = value
                End Set
            End Property
            ''' <summary>xi sui valori minimi (xi4).</summary>
            Public Property CasFsProCsiMin(ByVal i As Integer, ByVal j As Integer) As Double
                Get
                    Return Caso(i).Pro(j)(1)
                End Get
                Set(value As Double)
                    Caso(i).Pro(j)(1) = value
                End Set
            End Property
            ''' <summary>xi sui valori medi (xi3).</summary>
            Public Property CasFsProCsiMed(ByVal i As Integer, ByVal j As Integer) As Double
                Get
                    Return Caso(i).Pro(j)(2)
                End Get
                Set(value As Double)
                    Caso(i).Pro(j)(2) = value
                End Set
            End Property
            Public Sub CasSolAggiungi(ByVal i As Integer)
                ' Each new load for the case starts at 0 and is then set through CasSolNor.
                Caso(i).Nor.Add(0)
            End Sub
            ''' <summary>Sforzo normale j del caso i, positivo di compressione.</summary>
            Public Property CasSolNor(ByVal i As Integer, ByVal j As Integer) As Double
                Get
                    Return Caso(i).Nor(j)
                End Get
                Set(value As Double)
                    Caso(i).Nor(j) = value
                End Set
            End Property

            ''' <summary>
            ''' Coefficienti delle NTC 2018, approccio 2 (A1+M1+R3): azioni A1 (unitarie col sisma),
            ''' terreno M1, pali R3 (Tab. 6.4.II e 6.4.VI), fattori xi della Tab. 6.4.IV.
            ''' </summary>
            Public Sub CasImpostaNTC18Approccio2(ByVal i As Integer, ByVal sisma As Boolean)
                Dim c As CasoPalo = Caso(i)
                ' Turns on every group of factors, so CalcolaCaso applies all of the values set
                ' below.
                c.UsaAzi = True
                If sisma Then
                    ' Under seismic action all action factors are unit, including the favourable
                    ' one on variable loads.
                    c.G1f = 1 : c.G1s = 1 : c.G2f = 1 : c.G2s = 1 : c.Qf = 1 : c.Qs = 1
                Else
                    ' Without seismic action the variable-load favourable factor is 0, so Qf
                    ' removes variable loads that would help.
                    c.G1f = 1 : c.G1s = 1.3 : c.G2f = 0.8 : c.G2s = 1.5 : c.Qf = 0 : c.Qs = 1.5
                End If
                c.UsaTer = True
                c.GCoe = 1 : c.GFi = 1 : c.GSu = 1 : c.GQu = 1 : c.GGt = 1
                c.UsaPal = True
                ' Each array is indexed by the pile type, in the same order as s_kk0Min.
                c.GB = {1.15, 1.35, 1.3, 1.35}
                c.GS = {1.15, 1.15, 1.15, 1.15}
                c.GSt = {1.25, 1.25, 1.25, 1.25}
                c.GTr = {1.3, 1.3, 1.3, 1.3}
                c.UsaPro = True
                ' Any existing xi rows are dropped before the table is loaded, so calling this
                ' twice does not duplicate rows.
                c.Pro.Clear()
                ' Columns are number of investigated verticals, xi on minimum values and xi on
                ' mean values; for example the row with 3 verticals gives 1.48 and 1.6.
                Dim tab As Double(,) = {{1, 1.7, 1.7}, {2, 1.55, 1.65}, {3, 1.48, 1.6}, {4, 1.42, 1.55},
                                        {5, 1.34, 1.5}, {7, 1.28, 1.45}, {10, 1.21, 1.4}}
                For k As Integer = 0 To tab.GetLength(0) - 1
                    c.Pro.Add(New Double() {tab(k, 0), tab(k, 1), tab(k, 2)})
                Next
            End Sub

            ''' <summary>Stati limite di esercizio: tutti i coefficienti unitari.</summary>
            Public Sub CasImpostaNTC18Sle(ByVal i As Integer, ByVal sisma As Boolean)
                ' Rebuilds the case from a fresh CasoPalo, keeping only name, check type,
                ' self-weight flag and loads, so every Usa flag goes back to off and all factors
                ' to 1.
                Dim c As New CasoPalo With {.Nome = Caso(i).Nome, .TipoVerifica = Caso(i).TipoVerifica,
                                            .PesoProprio = Caso(i).PesoProprio}
                c.Nor.AddRange(Caso(i).Nor)
                ' Replaces the object in the list, so any reference to the previous CasoPalo keeps
                ' its old factors.
                Casi(i) = c
            End Sub

            ' --- prove SPT
            Friend ReadOnly Spt As New List(Of List(Of Double()))
            Public Property SptNumero As Integer
                Get
                    Return Spt.Count
                End Get
                Set(value As Integer)
                    ' Each new SPT series starts empty; shrinking drops the last series together
                    ' with its readings.
                    Ridimensiona(Spt, value, Function() New List(Of Double()))
                End Set
            End Property
            Public Property SptNumeroDati(ByVal i As Integer) As Integer
                Get
                    Return Spt(i).Count
                End Get
                Set(value As Integer)
                    ' A new reading is stored as {z, N} = {0, 0}.
                    Ridimensiona(Spt(i), value, Function() New Double() {0, 0})
                End Set
            End Property
            Public Property SptZ(ByVal i As Integer, ByVal j As Integer) As Double
                Get
                    Return Spt(i)(j)(0)
                End Get
                Set(value As Double)
                    Spt(i)(j)(0) = value
                End Set
            End Property
            Public Property SptN(ByVal i As Integer, ByVal j As Integer) As Integer
                Get
                    ' N is stored as Double inside the reading and rounded to an integer on
                    ' reading.
                    Return CInt(Spt(i)(j)(1))
                End Get
                Set(value As Integer)
                    Spt(i)(j)(1) = value
                End Set
            End Property

            ''' <summary>Porta l a n elementi: aggiunge in coda quelli dati da nuovo, toglie gli ultimi.</summary>
            Private Shared Sub Ridimensiona(Of T)(ByVal l As List(Of T), ByVal n As Integer, ByVal nuovo As Func(Of T))
                ' Fills with fresh objects from nuovo, one call per slot, so reference-type items
                ' such as lists and arrays are never shared between slots.
                While l.Count < n
                    l.Add(nuovo())
                End While
                ' Removes from the end, so the items that remain keep their indices.
                While l.Count > n
                    l.RemoveAt(l.Count - 1)
                End While
            End Sub
        End Class

        Friend Class StratoPalo
            ''' <summary>
            ''' Z0 is the top level and Z1 the bottom level of the layer, with z positive upwards,
            ''' so Z0 is expected to be greater than Z1.
            ''' </summary>
            Public Z0, Z1, Gd, Gt, Coe, Fi, Qu, Su As Double
            Public Nome As String = String.Empty
            Public Tipo As TipoTerreno
            Public ClasseTerreno As GeoClasseTerreno
            Public ClasseRoccia As GeoClasseRoccia
            ' scelte di ProponiMetodiCalcolo
            Public Coesivo As Boolean
            ''' <summary>
            ''' Friction angle estimated from SPT blows; when greater than 0 it replaces Fi in
            ''' FiProgetto.
            ''' </summary>
            Public FiSpt As Double
            ''' <summary>
            ''' Starts at the middle of each literature range, the same as choosing media.
            ''' </summary>
            Public Scala As Double = 0.5
        End Class

        Friend Class CasoPalo
            Public Nome As String = String.Empty
            ''' <summary>
            ''' New cases default to the analysis check, not design.
            ''' </summary>
            Public TipoVerifica As ModTipoVerifica = ModTipoVerifica.tip_2Analisi
            Public PesoProprio As Boolean
            Public UsaAzi, UsaTer, UsaPal, UsaPro As Boolean
            Public G1f As Double = 1, G1s As Double = 1, G2f As Double = 1, G2s As Double = 1, Qf As Double = 1, Qs As Double = 1
            Public GCoe As Double = 1, GFi As Double = 1, GSu As Double = 1, GQu As Double = 1, GGt As Double = 1
            ''' <summary>
            ''' Pile factors per type, indexed like s_kk0Min; unit values leave the capacities
            ''' unfactored.
            ''' </summary>
            Public GB As Double() = {1, 1, 1, 1}, GS As Double() = {1, 1, 1, 1}, GSt As Double() = {1, 1, 1, 1}, GTr As Double() = {1, 1, 1, 1}
            ''' <summary>
            ''' Rows of the xi table, each as {verticals, xi minimum, xi mean}.
            ''' </summary>
            Public ReadOnly Pro As New List(Of Double())
            Public ReadOnly Nor As New List(Of Double)
        End Class

        ''' <summary>Risultati per caso: portate di progetto e sforzi di verifica.</summary>
        Public Class RisultatiPortaPal
            ''' <summary>
            ''' One entry per case in Casi order, added by CalcolaCaso, so index i matches case i
            ''' after Calcola.
            ''' </summary>
            Friend Qb, Qs, Qtc, Qtt, TrRot, TrTra As New List(Of Double)
            ''' <summary>
            ''' One array per case, holding one check force for each load in the case's Nor list.
            ''' </summary>
            Friend Nv As New List(Of Double())

            ''' <summary>Sforzo normale di verifica (positivo di trazione, peso proprio compreso).</summary>
            Public ReadOnly Property VerSolNor(ByVal i As Integer, ByVal j As Integer) As Double
                Get
                    Return Nv(i)(j)
                End Get
            End Property
            ''' <summary>Portata di base di progetto.</summary>
            Public ReadOnly Property PortQb(ByVal i As Integer) As Double
                Get
                    Return Qb(i)
                End Get
            End Property
            ''' <summary>Portata laterale di progetto in compressione.</summary>
            Public ReadOnly Property PortQs(ByVal i As Integer) As Double
                Get
                    Return Qs(i)
                End Get
            End Property
            ''' <summary>Portata totale di progetto a compressione.</summary>
            Public ReadOnly Property PortQtc(ByVal i As Integer) As Double
                Get
                    Return Qtc(i)
                End Get
            End Property
            ''' <summary>Portata totale di progetto a trazione.</summary>
            Public ReadOnly Property PortQtt(ByVal i As Integer) As Double
                Get
                    Return Qtt(i)
                End Get
            End Property
            ''' <summary>Portata trasversale, testa libera di ruotare.</summary>
            Public ReadOnly Property PortTrcRotaz(ByVal i As Integer) As Double
                Get
                    Return TrRot(i)
                End Get
            End Property
            ''' <summary>Portata trasversale, testa impedita di ruotare (traslazione).</summary>
            Public ReadOnly Property PortTrcTrasl(ByVal i As Integer) As Double
                Get
                    Return TrTra(i)
                End Get
            End Property
        End Class

        Public ReadOnly Property Dati As New DatiPortaPal
        ''' <summary>
        ''' Calcola replaces this object with a new one only on success, so after a failed Calcola
        ''' the previous results remain readable.
        ''' </summary>
        Public ReadOnly Property Risultati As New RisultatiPortaPal

        ' gamme di letteratura per tipologia (infisso, trivellato, elica continua, micropalo)
        Private Shared ReadOnly s_kk0Min As Double() = {1.0, 0.67, 0.9, 0.9}
        Private Shared ReadOnly s_kk0Max As Double() = {2.0, 1.0, 1.0, 1.0}
        ''' <summary>
        ''' Ratio between the interface angle delta and fi, multiplied by fi inside
        ''' TensioneLaterale: 0.8 for driven piles and 1 for the other types.
        ''' </summary>
        Private Shared ReadOnly s_deltaFi As Double() = {0.8, 1.0, 1.0, 1.0}
        ''' <summary>
        ''' Alpha range for cohesive soils used when the API formula does not apply;
        ''' TensioneLaterale interpolates inside it with Scala.
        ''' </summary>
        Private Shared ReadOnly s_alfaMin As Double() = {0.5, 0.3, 0.3, 0.3}
        Private Shared ReadOnly s_alfaMax As Double() = {1.0, 0.6, 0.6, 0.6}

        ''' <summary>
        ''' Sceglie per ogni strato il metodo (coesivo non drenato o granulare) e il punto della gamma
        ''' dei coefficienti; se manca fi in un granulare lo stima dalle prove SPT (Peck, Hanson e
        ''' Thornburn). Con sovrascrivi falso lascia fi gia' dato.
        ''' </summary>
        Public Sub ProponiMetodiCalcolo(ByVal scala As Scala5Valori, ByVal sovrascrivi As Boolean)
            For Each s As StratoPalo In Dati.Strati
                ' For example alto gives 3 / 4.0 = 0.75, so with a bored pile K/K0 becomes 0.67 +
                ' 0.75 × 0.33 ≈ 0.92.
                s.Scala = CInt(scala) / 4.0
                ' Undrained treatment needs soil (not rock) with su > 0 and either no fi given or
                ' a class of category 2; rock layers are never marked cohesive.
                s.Coesivo = s.Tipo = TipoTerreno.Terreno AndAlso s.Su > 0 AndAlso
                            (s.Fi <= 0 OrElse (s.ClasseTerreno IsNot Nothing AndAlso s.ClasseTerreno.Categoria = 2))
                ' Reset on every call, so a layer that no longer qualifies, or has no SPT reading
                ' in its depth range, falls back to its own Fi.
                s.FiSpt = 0
                If s.Tipo = TipoTerreno.Terreno AndAlso Not s.Coesivo AndAlso (s.Fi <= 0 OrElse sovrascrivi) Then
                    Dim n As Double = 0, k As Integer = 0
                    For Each serie As List(Of Double()) In Dati.Spt
                        For Each d As Double() In serie
                            ' Readings from all series are pooled, taking every reading whose
                            ' level lies within the layer, both bounds included.
                            If d(0) <= s.Z0 AndAlso d(0) >= s.Z1 Then n += d(1) : k += 1
                        Next
                    Next
                    If k > 0 Then
                        n /= k
                        ' For example a mean of 20 blows gives 27.1 + 6 − 0.216 ≈ 32.9 degrees.
                        s.FiSpt = 27.1 + 0.3 * n - 0.00054 * n * n
                    End If
                End If
            Next
        End Sub

        ''' <summary>Calcola tutti i casi; falso (con l'errore ad asc) se i dati non bastano.</summary>
        Public Function Calcola(ByVal asc As IErrAscoltatore) As Boolean
            Dim d As DatiPortaPal = Dati
            ' Diameter, length and at least one layer are the only inputs checked before
            ' computing; a missing listener just suppresses the message.
            If d.PalDiametro <= 0 OrElse d.PalLunghezza <= 0 OrElse d.StrNumero = 0 Then
                If asc IsNot Nothing Then asc.Errore("Palo senza diametro, lunghezza o strati.", Err.LivelloErrore.Bloccante)
                Return False
            End If
            Dim r As New RisultatiPortaPal
            ' With no cases the loop does nothing and an empty result set replaces the previous
            ' one, still returning True.
            For i As Integer = 0 To d.CasNumero - 1
                CalcolaCaso(d, d.Casi(i), r)
            Next
            _Risultati = r
            Return True
        End Function

        ''' <summary>Pressione dell'acqua alla quota z.</summary>
        Private Shared Function PressioneAcqua(ByVal d As DatiPortaPal, ByVal z As Double) As Double
            Dim u As Double = 0
            For i As Integer = 0 To d.FalNumero - 1
                ' Only active aquifers count, and only strictly below their free surface down to
                ' their bottom level; exactly at the free surface the pressure is 0.
                If d.FalAttiva(i) AndAlso z < d.FalZ0(i) AndAlso z >= d.FalZ1(i) Then
                    ' Overlapping aquifers do not add up: the largest head wins. For example free
                    ' surface at 10 and z = 7 give 0.000981 × 3 = 0.002943.
                    u = Math.Max(u, d.FalGw * (d.FalZ0(i) - z))
                End If
            Next
            Return u
        End Function

        ''' <summary>Tensione verticale totale alla quota z dal piano campagna (testa del primo strato).</summary>
        Private Shared Function SigmaV(ByVal d As DatiPortaPal, ByVal z As Double, ByVal gg As Double) As Double
            Dim s As Double = 0
            For Each st As StratoPalo In d.Strati
                ' The layer is clipped at z from below; layers lying wholly below z end up with zb
                ' ≥ zt and are skipped.
                Dim zt As Double = st.Z0, zb As Double = Math.Max(st.Z1, z)
                If zb >= zt Then Continue For
                ' parte asciutta e parte in falda dello strato
                Dim n As Integer = 20
                ' Each layer slice is split into 20 steps so that a water table crossing the layer
                ' switches unit weight at the right depth.
                Dim dz As Double = (zt - zb) / n
                For k As Integer = 0 To n - 1
                    Dim zm As Double = zt - (k + 0.5) * dz
                    ' Saturated weight Gt is used wherever the midpoint has water pressure, dry
                    ' weight Gd elsewhere, both divided by the soil-weight factor gg.
                    s += dz * If(PressioneAcqua(d, zm) > 0, st.Gt, st.Gd) / gg
                Next
                ' Stops once the layer reaching down to z has been added; layers lower in the list
                ' cannot contribute.
                If st.Z1 <= z Then Exit For
            Next
            Return s
        End Function

        Private Sub CalcolaCaso(ByVal d As DatiPortaPal, ByVal c As CasoPalo, ByVal r As RisultatiPortaPal)
            Dim t As Integer = CInt(d.PalTipologia)
            ' Soil partial factors apply only when the case turns them on; otherwise every one is
            ' 1.
            Dim gCoe As Double = If(c.UsaTer, c.GCoe, 1), gFi As Double = If(c.UsaTer, c.GFi, 1)
            Dim gSu As Double = If(c.UsaTer, c.GSu, 1), gQu As Double = If(c.UsaTer, c.GQu, 1), gGt As Double = If(c.UsaTer, c.GGt, 1)
            Dim diam As Double = d.PalDiametro
            Dim perim As Double = Math.PI * diam
            Dim ab As Double = Math.PI * diam * diam / 4
            ' For example a 10° tilt gives cos ≈ 0.985, so a 20 m pile has its tip about 19.70
            ' below the head.
            Dim cosi As Double = Math.Cos(d.PalInclinazione * Math.PI / 180)
            ' The y coordinate of the head point is taken as the head level; lengths and layer
            ' levels must use the same vertical datum.
            Dim zTesta As Double = d.PalP0.y
            Dim zPunta As Double = zTesta - d.PalLunghezza * cosi
            ' laterale: integrazione lungo l'asse a passi di quota
            Dim qs As Double = 0, rotMax As Double = 0
            Const n As Integer = 100
            ' The step is vertical; 100 midpoint samples between head and tip.
            Dim dz As Double = (zTesta - zPunta) / n
            For k As Integer = 0 To n - 1
                Dim zm As Double = zTesta - (k + 0.5) * dz
                Dim st As StratoPalo = StratoA(d, zm)
                ' Sample points outside every layer, such as above the first layer or below the
                ' last one, add no shaft resistance.
                If st Is Nothing Then Continue For
                ' Effective vertical stress: total stress from SigmaV minus the pore pressure at
                ' the same level.
                Dim sv As Double = SigmaV(d, zm, gGt) - PressioneAcqua(d, zm)
                Dim fs As Double = TensioneLaterale(st, t, sv, gCoe, gFi, gSu, gQu)
                ' The vertical step divided by cos gives the length of pile axis in that slice, so
                ' an inclined pile gets a proportionally longer shaft.
                qs += fs * perim * dz / cosi
            Next
            ' base
            Dim sb As StratoPalo = StratoA(d, zPunta + 0.000001)
            Dim qb As Double = 0
            If sb IsNot Nothing Then
                Dim svb As Double = SigmaV(d, zPunta, gGt) - PressioneAcqua(d, zPunta)
                ' ld is axial length over diameter; for example 20 / 0.6 ≈ 33.3, which feeds the
                ' depth factors in PressioneBase.
                qb = PressioneBase(sb, sv:=svb, ld:=d.PalLunghezza / diam, gCoe:=gCoe, gFi:=gFi, gSu:=gSu, gQu:=gQu) * ab
            End If
            ' trasversale: palo corto di Broms con parametri medi lungo il palo
            Dim trRot, trTra As Double
            ' Fills trRot and trTra by reference; both stay at 0 if no sample point along the pile
            ' falls inside a layer.
            Broms(d, zTesta, zPunta, gFi, gSu, gGt, trRot, trTra)
            ' coefficienti
            Dim gb As Double = If(c.UsaPal, c.GB(t), 1), gs As Double = If(c.UsaPal, c.GS(t), 1)
            Dim gst As Double = If(c.UsaPal, c.GSt(t), 1), gtr As Double = If(c.UsaPal, c.GTr(t), 1)
            ' Stays at 1 when the xi table is off or empty.
            Dim xi As Double = 1
            If c.UsaPro AndAlso c.Pro.Count > 0 Then
                ' una sola verticale di calcolo: la riga con N = 1 (o la prima)
                Dim riga As Double() = c.Pro(0)
                For Each p As Double() In c.Pro
                    ' Uses the row for one investigated vertical if present, otherwise the first
                    ' row.
                    If CInt(p(0)) = 1 Then riga = p : Exit For
                Next
                ' The larger of the two xi values governs; with the NTC table the N = 1 row gives
                ' 1.7.
                xi = Math.Max(riga(1), riga(2))
            End If
            ' Self weight uses the full cross-section and axial length; with PalGamma at 0 it adds
            ' nothing.
            Dim peso As Double = d.PalGamma * ab * d.PalLunghezza
            r.Qb.Add(qb / (gb * xi))
            r.Qs.Add(qs / (gs * xi))
            ' Compression capacity is the sum of the separately factored base and shaft
            ' capacities.
            r.Qtc.Add(qb / (gb * xi) + qs / (gs * xi))
            ' Tension capacity has no base term; self weight is added, multiplied by the
            ' favourable factor G1f when action factors are on.
            r.Qtt.Add(qs / (gst * xi) + peso * If(c.UsaAzi, c.G1f, 1))
            r.TrRot.Add(trRot / (gtr * xi))
            r.TrTra.Add(trTra / (gtr * xi))
            Dim nv(c.Nor.Count - 1) As Double
            For j As Integer = 0 To c.Nor.Count - 1
                ' The sign flips so that tension is positive: a compression of 500 becomes −500.
                nv(j) = -c.Nor(j)
                ' Self weight compresses, so it is subtracted with the unfavourable factor; for
                ' example −500 − 30 × 1.3 = −539.
                If c.PesoProprio Then nv(j) -= peso * If(c.UsaAzi, c.G1s, 1)
            Next
            r.Nv.Add(nv)
        End Sub

        Private Shared Function StratoA(ByVal d As DatiPortaPal, ByVal z As Double) As StratoPalo
            For Each st As StratoPalo In d.Strati
                ' The first layer in list order whose range contains z, bounds included, so at a
                ' shared boundary the layer listed first wins.
                If z <= st.Z0 AndAlso z >= st.Z1 Then Return st
            Next
            Return Nothing
        End Function

        Private Shared Function FiProgetto(ByVal st As StratoPalo, ByVal gFi As Double) As Double
            ' An SPT estimate greater than 0 takes precedence over the Fi entered for the layer.
            Dim fi As Double = If(st.FiSpt > 0, st.FiSpt, st.Fi)
            ' Takes degrees in and returns radians; for example 30° with gFi = 1.25 gives
            ' atan(0.577 / 1.25) ≈ 24.8° in radians.
            Return Math.Atan(Math.Tan(fi * Math.PI / 180) / gFi)
        End Function

        ''' <summary>Tensione tangenziale limite laterale alla tensione efficace sv.</summary>
        Private Shared Function TensioneLaterale(ByVal st As StratoPalo, ByVal t As Integer, ByVal sv As Double,
                                                 ByVal gCoe As Double, ByVal gFi As Double, ByVal gSu As Double, ByVal gQu As Double) As Double
            If st.Tipo = TipoTerreno.Roccia Then
                ' Rock shaft friction depends only on qu and does not vary with stress.
                Return 0.15 * st.Qu / gQu
            End If
            If st.Coesivo Then
                Dim su As Double = st.Su / gSu
                Dim alfa As Double
                ' The API formula is used only for driven piles and only when effective stress is
                ' positive; otherwise the alpha range is interpolated with Scala.
                If t = ModEsecPalo.infisso AndAlso sv > 0 Then
                    ' API: alfa = 0,5 psi^-0,5 (psi <= 1) o 0,5 psi^-0,25, al piu' 1
                    Dim psi As Double = su / sv
                    ' For example su = 50 and sv = 100 give psi = 0.5 and alpha = 0.5 × 0.5^−0.5 ≈
                    ' 0.71; with psi = 2 alpha ≈ 0.42.
                    alfa = Math.Min(1, If(psi <= 1, 0.5 * psi ^ -0.5, 0.5 * psi ^ -0.25))
                Else
                    ' For example a bored pile with Scala 0.5 gives 0.3 + 0.5 × 0.3 = 0.45.
                    alfa = s_alfaMin(t) + st.Scala * (s_alfaMax(t) - s_alfaMin(t))
                End If
                Return alfa * su
            End If
            Dim fi As Double = FiProgetto(st, gFi)
            Dim k0 As Double = 1 - Math.Sin(fi)
            ' K is K0 scaled by a ratio interpolated with Scala inside the type's K/K0 range.
            Dim k As Double = k0 * (s_kk0Min(t) + st.Scala * (s_kk0Max(t) - s_kk0Min(t)))
            ' Negative effective stress is clipped to 0, so the friction never turns negative.
            Return k * Math.Max(0, sv) * Math.Tan(s_deltaFi(t) * fi)
        End Function

        ''' <summary>Pressione limite di base.</summary>
        Private Shared Function PressioneBase(ByVal st As StratoPalo, ByVal sv As Double, ByVal ld As Double,
                                              ByVal gCoe As Double, ByVal gFi As Double, ByVal gSu As Double, ByVal gQu As Double) As Double
            ' Rock and cohesive layers skip the bearing-capacity factors entirely.
            If st.Tipo = TipoTerreno.Roccia Then Return 2.5 * st.Qu / gQu
            If st.Coesivo Then Return 9 * st.Su / gSu
            Dim fi As Double = FiProgetto(st, gFi)
            Dim nq, nc, ng As Double
            ' Fills nq, nc and ng by reference from the design angle in radians; ng is not used
            ' here since the pile width term is left out.
            ModSuperFond.FattoriCapacitaPortante(ModSuperFond.ModMetodo.BrinchHansen, fi, nq, nc, ng)
            Dim tf As Double = Math.Tan(fi)
            Dim sq As Double = 1 + tf
            ' For example fi = 30° and ld ≈ 33.3 give 1 + 2 × 0.577 × 0.25 × 1.541 ≈ 1.44.
            Dim dq As Double = 1 + 2 * tf * (1 - Math.Sin(fi)) ^ 2 * Math.Atan(ld)
            ' The form with fi > 0 divides by nq − 1, so zero friction takes the fixed values
            ' instead.
            Dim sc As Double = If(fi > 0, (sq * nq - 1) / (nq - 1), 1.2)
            Dim dc As Double = If(fi > 0, dq - (1 - dq) / (nc * tf), 1 + 0.4 * Math.Atan(ld))
            ' Overburden term plus cohesion term with factored c'; negative effective stress is
            ' clipped to 0.
            Return Math.Max(0, sv) * nq * sq * dq + st.Coe / gCoe * nc * sc * dc
        End Function

        ''' <summary>
        ''' Palo corto di Broms con fi, su e peso medi lungo il palo: testa libera (carico in testa)
        ''' e testa impedita di ruotare.
        ''' </summary>
        Private Shared Sub Broms(ByVal d As DatiPortaPal, ByVal zt As Double, ByVal zp As Double, ByVal gFi As Double,
                                 ByVal gSu As Double, ByVal gGt As Double, ByRef hRot As Double, ByRef hTra As Double)
            ' Vertical length between head and tip, not the axial length.
            Dim l As Double = zt - zp
            Dim dd As Double = d.PalDiametro
            Dim sKp, sG, sSu As Double, nc As Integer, ng As Integer
            Const n As Integer = 50
            For k As Integer = 0 To n - 1
                Dim zm As Double = zt - (k + 0.5) * l / n
                Dim st As StratoPalo = StratoA(d, zm)
                If st Is Nothing Then Continue For
                ' Below the water table the submerged weight Gt − FalGw is used, otherwise the dry
                ' weight, both divided by gGt.
                Dim g As Double = If(PressioneAcqua(d, zm) > 0, st.Gt - d.FalGw, st.Gd) / gGt
                If st.Coesivo OrElse st.Tipo = TipoTerreno.Roccia Then
                    ' Rock counts as cohesive with half of qu in place of su, and that value is
                    ' also divided by gSu.
                    sSu += If(st.Tipo = TipoTerreno.Roccia, 0.5 * st.Qu, st.Su) / gSu
                    nc += 1
                Else
                    Dim fi As Double = FiProgetto(st, gFi)
                    sKp += Math.Tan(Math.PI / 4 + fi / 2) ^ 2
                    sG += g
                    ng += 1
                End If
            Next
            ' The soil kind seen at more sample points decides the formula; a tie goes to the
            ' granular formula.
            If nc > ng Then
                Dim cu As Double = sSu / nc
                ' The top 1.5 diameters give no resistance in the cohesive case, so a pile shorter
                ' than that gets 0.
                Dim lu As Double = Math.Max(0, l - 1.5 * dd)
                ' testa impedita: 9 cu d (L - 1,5 d); testa libera: dall'equilibrio dei momenti
                hTra = 9 * cu * dd * lu
                ' testa libera: H = 9 cu d f, Mmax = H (1,5 d + f/2) = 2,25 cu d g^2 con g = lu - f,
                ' cioe' f^2 + (6 d + 2 lu) f - lu^2 = 0
                Dim b As Double = 6 * dd + 2 * lu
                ' Positive root of the quadratic; for example d = 0.6 and lu = 10 give b = 23.6
                ' and f ≈ 3.67.
                Dim f As Double = 0.5 * (-b + Math.Sqrt(b * b + 4 * lu * lu))
                hRot = 9 * cu * dd * Math.Max(0, f)
            ElseIf ng > 0 Then
                Dim kp As Double = sKp / ng, g As Double = sG / ng
                ' Granular case with mean Kp and mean unit weight: the restrained-head value is
                ' always three times the free-head value below.
                hTra = 1.5 * g * dd * l * l * kp
                hRot = 0.5 * g * dd * l * l * kp
            End If
        End Sub


        ''' <summary>Nome del modello nella relazione.</summary>
        Public ReadOnly Property NomeModello As String Implements Model.IModello.NomeModello
            Get
                Return "Portanza del palo"
            End Get
        End Property

        ''' <summary>Dati del palo e degli strati, portate di progetto di ogni caso (unita' interne del programma).</summary>
        Public Sub ScriviRelazione(ByVal rel As RelRelazione, ByVal ind As Model.IndicazioniRelazione) Implements Model.IModello.ScriviRelazione
            Dim d As DatiPortaPal = Dati
            Dim p As New RelEParagrafo(rel)
            ' Values are written in the program's internal units with two decimals; the pile type
            ' appears by its enum name.
            p.Inserisci(String.Format("Palo {0}: diametro {1:N2}, lunghezza {2:N2}, inclinazione {3:N2}°.", d.PalTipologia, d.PalDiametro, d.PalLunghezza, d.PalInclinazione))
            Dim ts As New RelETitolo("Strati", 2, rel)
            Dim tb As New RelETabella(rel)
            RigaTabella(tb, "Strato", "z testa", "z fondo", "gamma", "c'", "fi'", "su")
            For Each s As StratoPalo In d.Strati
                ' Only the dry unit weight and the entered Fi are listed, not Gt or any SPT
                ' estimate.
                RigaTabella(tb, s.Nome, F(s.Z0), F(s.Z1), F(s.Gd), F(s.Coe), F(s.Fi), F(s.Su))
            Next
            Dim tr As New RelETitolo("Portate di progetto", 2, rel)
            Dim tc As New RelETabella(rel)
            RigaTabella(tc, "Caso", "Qb", "Qs", "Qt compr.", "Qt traz.", "H testa libera", "H testa bloccata")
            ' Limited to the shorter of cases and results, so cases added after the last Calcola
            ' are left out instead of failing.
            For i As Integer = 0 To Math.Min(d.CasNumero, Risultati.Qb.Count) - 1
                RigaTabella(tc, d.CasNome(i), F(Risultati.PortQb(i)), F(Risultati.PortQs(i)), F(Risultati.PortQtc(i)), F(Risultati.PortQtt(i)),
                            F(Risultati.PortTrcRotaz(i)), F(Risultati.PortTrcTrasl(i)))
            Next
        End Sub

        Private Shared Function F(ByVal v As Double) As String
            ' N2 follows the current culture, so separators in the report depend on the machine's
            ' settings.
            Return v.ToString("N2")
        End Function

        ''' <summary>
        ''' Each string becomes one cell in a new row, in argument order.
        ''' </summary>
        Friend Shared Sub RigaTabella(ByVal tb As RelETabella, ByVal ParamArray celle() As String)
            Dim r As New RelTabRiga(tb)
            For Each c As String In celle
                Dim k As New RelTabCella(r)
                k.Inserisci(c)
            Next
        End Sub
    End Class

End Namespace
