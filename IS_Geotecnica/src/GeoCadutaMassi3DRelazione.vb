''' <summary>
''' Paragrafi e tabelle della relazione sui risultati della caduta massi: statistiche di barriere,
''' sezioni e gruppi di terreno, verifica delle barriere e dei rilevati all'impatto.
''' I valori sono nelle unità dei dati dell'analisi, le energie in J; le verifiche d'impatto hanno
''' diametro e velocità in m e m/s (DatiAnalisi.UnitaLunghezza).
''' </summary>
Public NotInheritable Class GeoCadutaMassi3DRelazione

    ''' <summary>
    ''' The constructor is private, so the class is used only through its shared methods.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' These options carry the report that every paragraph and table is created on, together with
    ''' the language used for labels.
    ''' </summary>
    Public Class OpzRelazione
        Public Relazione As RelRelazione
        Public CodiceLingua As String = "it"
        Public UMConvenzioni As New UMisConvenzioni
        Public UMSistema As New UMisSistema
        Public PixelImmagini As Integer = 400
        Public Sub New(ByVal rel As RelRelazione)
            Relazione = rel
        End Sub
        ''' <summary>
        ''' The English text is returned only when CodiceLingua equals "en", ignoring case;
        ''' otherwise the Italian text is returned.
        ''' </summary>
        Friend Function T(ByVal it As String, ByVal en As String) As String
            Return If(String.Compare(CodiceLingua, "en", True) = 0, en, it)
        End Function
    End Class

    ''' <summary>
    ''' The paragraph is created on opz.Relazione and then filled with testo.
    ''' </summary>
    Private Shared Sub Paragrafo(ByVal opz As OpzRelazione, ByVal testo As String)
        Dim prg As New RelEParagrafo(opz.Relazione)
        prg.Inserisci(testo)
    End Sub

    ''' <summary>
    ''' The method builds one row on tb with one cell per string, in argument order.
    ''' </summary>
    Private Shared Sub Riga(ByVal tb As RelETabella, ByVal ParamArray celle() As String)
        Dim rg As New RelTabRiga(tb)
        For Each c As String In celle
            Dim cl As New RelTabCella(rg)
            cl.Inserisci(c)
        Next
    End Sub

    ''' <summary>
    ''' Values are written with five significant digits in the current culture. For example, 1234567
    ''' gives 1.2346E+06 and 0.95 stays 0.95.
    ''' </summary>
    Private Shared Function F(ByVal v As Double) As String
        Return v.ToString("G5")
    End Function

    Private Shared Function Intestazione(ByVal opz As OpzRelazione, ByVal prima As String) As RelETabella
        Dim tb As New RelETabella(opz.Relazione)
        ' The seven columns after the first follow the cell order written by RigaPassaggi.
        Riga(tb, prima, opz.T("N. massi", "N. blocks"), "Emax", "E95", "Vmax", "V95", "Hmax", "H95")
        Return tb
    End Function

    Private Shared Sub RigaPassaggi(ByVal tb As RelETabella, ByVal nome As String, ByVal pa As GeoCadutaMassi3D.DatiPassaggi)
        ' The columns are: count of blocks, maximum energy, 95th-percentile energy, then the same
        ' pair for velocity and for height.
        Riga(tb, nome, pa.NumTr.ToString(), F(pa.MaxEcin), F(pa.StatEtr95), F(pa.MaxVtr), F(pa.StatVel95), F(pa.MaxHpr), F(pa.StatHpr95))
    End Sub

    Private Shared Sub Dettaglio(ByVal opz As OpzRelazione, ByVal pa As GeoCadutaMassi3D.DatiPassaggi)
        Dim tb As New RelETabella(opz.Relazione)
        ' The empty first cell sits above the quantity names of the rows below.
        Riga(tb, "", opz.T("Minimo", "Minimum"), opz.T("Media", "Mean"), opz.T("Massimo", "Maximum"), opz.T("Frattile 95%", "95th percentile"))
        For Each c In {New KeyValuePair(Of String, GeoCadutaMassi3D.DatiStatistica)(opz.T("Energia", "Energy"), pa.StatEtr),
                       New KeyValuePair(Of String, GeoCadutaMassi3D.DatiStatistica)(opz.T("Velocità", "Velocity"), pa.StatVel),
                       New KeyValuePair(Of String, GeoCadutaMassi3D.DatiStatistica)(opz.T("Altezza", "Height"), pa.StatHpr)}
            ' Each quantity row takes the minimum, mean and maximum from the position indices and
            ' the 95 % value from Percentile.
            Dim ip = c.Value.IndiciPosizione
            Riga(tb, c.Key, F(ip.Minimo), F(ip.MediaAritmetica), F(ip.Massimo), F(c.Value.Percentile(0.95)))
        Next
    End Sub

    Public Shared Sub RelazioneStatisticaBarriere(ByVal opz As OpzRelazione, ByVal da As GeoCadutaMassi3D.DatiAnalisi)
        If da Is Nothing OrElse da.DatiBarriere Is Nothing Then Return
        Dim tb As RelETabella = Intestazione(opz, opz.T("Barriera", "Barrier"))
        ' Barriers are numbered from 1 in the first column, in data order.
        For i As Integer = 0 To da.DatiBarriere.NumeroBarriere - 1
            RigaPassaggi(tb, (i + 1).ToString(), da.DatiBarriere.Barriera(i))
        Next
    End Sub

    Public Shared Sub RelazioneStatisticaBarriera(ByVal opz As OpzRelazione, ByVal da As GeoCadutaMassi3D.DatiAnalisi, ByVal ibar As Integer)
        ' There is no null check, so da.DatiBarriere must exist and ibar must be a valid index.
        Paragrafo(opz, String.Format(opz.T("Massi intercettati: {0}.", "Blocks intercepted: {0}."), da.DatiBarriere.NumCo(ibar)))
        Dettaglio(opz, da.DatiBarriere.Barriera(ibar))
    End Sub

    ''' <summary>
    ''' Energia e altezza di progetto per la barriera ibar: velocità e altezza al frattile 95 %
    ''' amplificate da GammaTr·GammaDp, massa di progetto m·GammaVol·GammaGamma; le richieste alla
    ''' barriera sono l'energia per GammaE e l'altezza per GammaH.
    ''' </summary>
    Public Shared Sub RelazioneVerificaBarriera(ByVal opz As OpzRelazione, ByVal da As GeoCadutaMassi3D.DatiAnalisi, ByVal ibar As Integer, ByVal fs As GeoCadutaMassi3D.FsBarriere)
        Dim pa As GeoCadutaMassi3D.DatiPassaggi = da.DatiBarriere.Barriera(ibar)
        ' A barrier with no passages gets no table at all.
        If pa.NumTr = 0 Then Return
        Dim massa As Double = 0.0
        ' The mass is the largest among the trajectories that stopped at a barrier whose last
        ' event has IndiceA equal to ibar. If none did, it stays 0, so the design mass and energy
        ' are 0.
        For i As Integer = 0 To da.DatiTraiettorie.NumeroTraiettorie - 1
            Dim tr As GeoCadutaMassi3D.DatiTraiettoria = da.DatiTraiettorie.Traiettoria(i)
            If tr.Arresto = GeoCadutaMassi3D.TipoArresto.Barriera AndAlso tr.Evento(tr.NumeroEventi - 1).IndiceA = ibar Then massa = Math.Max(massa, tr.Masso.Massa)
        Next
        ' For example, StatVel95 = 20 with gf = 1.2 gives vd = 24. A mass of 1000 with GammaVol
        ' 1.1 and GammaGamma 1 gives md = 1100. With UnitaLunghezza = 1, ed = 0.5·1100·24² =
        ' 316800.
        Dim gf As Double = fs.GammaTr * fs.GammaDp
        Dim md As Double = massa * fs.GammaVol * fs.GammaGamma
        Dim vd As Double = pa.StatVel95 * gf
        ' Only the velocity is converted by UnitaLunghezza, so the energy comes out in J, while vd
        ' and hd in the table stay in analysis units.
        Dim ed As Double = 0.5 * md * (vd * da.UnitaLunghezza) ^ 2
        Dim hd As Double = pa.StatHpr95 * gf
        Dim tb As New RelETabella(opz.Relazione)
        Riga(tb, opz.T("Massa di progetto", "Design mass"), F(md))
        Riga(tb, opz.T("Velocità di progetto", "Design velocity"), F(vd))
        Riga(tb, opz.T("Energia di progetto", "Design energy"), F(ed))
        Riga(tb, opz.T("Energia richiesta alla barriera", "Energy required of the barrier"), F(ed * fs.GammaE))
        Riga(tb, opz.T("Altezza di progetto", "Design height"), F(hd))
        Riga(tb, opz.T("Altezza richiesta alla barriera", "Height required of the barrier"), F(hd * fs.GammaH))
    End Sub

    Public Shared Sub RelazioneStatisticaSezioni(ByVal opz As OpzRelazione, ByVal da As GeoCadutaMassi3D.DatiAnalisi)
        ' Without section data nothing is written; otherwise there is one row per section,
        ' numbered from 1.
        If da Is Nothing OrElse da.DatiSezioni Is Nothing Then Return
        Dim tb As RelETabella = Intestazione(opz, opz.T("Sezione", "Section"))
        For i As Integer = 0 To da.DatiSezioni.NumeroSezioni - 1
            RigaPassaggi(tb, (i + 1).ToString(), da.DatiSezioni.Sezione(i))
        Next
    End Sub

    Public Shared Sub RelazioneStatisticaSezione(ByVal opz As OpzRelazione, ByVal da As GeoCadutaMassi3D.DatiAnalisi, ByVal isez As Integer)
        Paragrafo(opz, String.Format(opz.T("Massi transitati: {0}.", "Blocks passed: {0}."), da.DatiSezioni.Sezione(isez).NumTr))
        Dettaglio(opz, da.DatiSezioni.Sezione(isez))
    End Sub

    ''' <summary>Tabella dei gruppi di terreno (tutti se terreni è Nothing).</summary>
    Public Shared Sub RelazioneStatisticaGruppiTerreno(ByVal opz As OpzRelazione, ByVal da As GeoCadutaMassi3D.DatiAnalisi, ByVal terreni As IEnumerable(Of Integer))
        If da Is Nothing OrElse da.DatiTriangoli Is Nothing Then Return
        Dim tb As RelETabella = Intestazione(opz, opz.T("Terreno", "Terrain"))
        ' When terreni is Nothing, all groups are listed in order. Out-of-range indices are
        ' skipped, and repeated indices give repeated rows.
        Dim lista As IEnumerable(Of Integer) = If(terreni, Enumerable.Range(0, da.DatiTriangoli.NumeroGruppiTerreno))
        For Each i As Integer In lista
            If i < 0 OrElse i >= da.DatiTriangoli.NumeroGruppiTerreno Then Continue For
            Dim g As GeoCadutaMassi3D.DatiPassaggi = da.DatiTriangoli.GruppoTerreno(i)
            ' A group is labelled by its name, or by its 1-based number when the name is empty.
            RigaPassaggi(tb, If(String.IsNullOrEmpty(g.Nome), (i + 1).ToString(), g.Nome), g)
        Next
    End Sub

    Public Shared Sub RelazioneStatisticaGruppoTerreno(ByVal opz As OpzRelazione, ByVal da As GeoCadutaMassi3D.DatiAnalisi, ByVal iter As Integer)
        ' There is no range check, so iter must be a valid group index of da.DatiTriangoli.
        Dim g As GeoCadutaMassi3D.DatiPassaggi = da.DatiTriangoli.GruppoTerreno(iter)
        Paragrafo(opz, String.Format(opz.T("Massi transitati: {0}; massi fermati: {1}.", "Blocks passed: {0}; blocks stopped: {1}."), g.NumTr, g.NumFe))
        Dettaglio(opz, g)
    End Sub

    ''' <summary>
    ''' Verifica all'impatto del terreno iter (rilevato): per l'urto di energia massima su quel
    ''' terreno, massa di progetto m·GammaVol·GammaGamma e velocità v·GammaTr·GammaDp, penetrazione
    ''' e forza con i metodi attivi; la penetrazione di progetto è moltiplicata per GammaR.
    ''' </summary>
    Public Shared Sub RelazioneVerificaImpatti(ByVal opz As OpzRelazione, ByVal da As GeoCadutaMassi3D.DatiAnalisi, ByVal iter As Integer, ByVal fs As GeoCadutaMassi3D.FsImpatti,
                                               ByVal kt As GeoImpattiMassi.DatiKarTerreno, ByVal kc As GeoImpattiMassi.DatiKarCls, ByVal bt As GeoImpattiMassi.DatiBerezanTerreno,
                                               ByVal yt As GeoImpattiMassi.DatiYoungTerreno, ByVal yr As GeoImpattiMassi.DatiYoungRoccia, ByVal yc As GeoImpattiMassi.DatiYoungCls)
        If da Is Nothing OrElse da.DatiTraiettorie Is Nothing Then Return
        Dim tb As RelETabella = Nothing
        ' A one-cell line becomes a paragraph. The header line, marked by Nothing in its first
        ' cell, starts a new table and gets the "Method" label; the following lines are added to
        ' that table. This relies on VerificaImpatti emitting the header before the method rows.
        For Each l As String() In VerificaImpatti(opz.CodiceLingua, da, iter, fs, kt, kc, bt, yt, yr, yc)
            If l.Length = 1 Then
                Paragrafo(opz, l(0))
            Else
                If l(0) Is Nothing Then tb = New RelETabella(opz.Relazione) : l(0) = opz.T("Metodo", "Method")
                Riga(tb, l)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Righe della verifica d'impatto: una riga di una cella è un paragrafo, le altre sono righe
    ''' della tabella dei metodi (l'intestazione ha Nothing nella prima cella).
    ''' </summary>
    Friend Shared Function VerificaImpatti(ByVal lc As String, ByVal da As GeoCadutaMassi3D.DatiAnalisi, ByVal iter As Integer, ByVal fs As GeoCadutaMassi3D.FsImpatti,
                                           ByVal kt As GeoImpattiMassi.DatiKarTerreno, ByVal kc As GeoImpattiMassi.DatiKarCls, ByVal bt As GeoImpattiMassi.DatiBerezanTerreno,
                                           ByVal yt As GeoImpattiMassi.DatiYoungTerreno, ByVal yr As GeoImpattiMassi.DatiYoungRoccia, ByVal yc As GeoImpattiMassi.DatiYoungCls) As List(Of String())
        ' This local T applies the same language rule as OpzRelazione.T, but uses the lc
        ' parameter.
        Dim T As Func(Of String, String, String) = Function(it, en) If(String.Compare(lc, "en", True) = 0, en, it)
        Dim righe As New List(Of String())
        ' emax starts at −1, so the first qualifying event with a non-negative energy replaces it.
        Dim emax As Double = -1.0, ev As GeoCadutaMassi3D.DatiEvento = Nothing, ms As GeoCadutaMassi3D.DatiMasso = Nothing
        For i As Integer = 0 To da.DatiTraiettorie.NumeroTraiettorie - 1
            Dim tr As GeoCadutaMassi3D.DatiTraiettoria = da.DatiTraiettorie.Traiettoria(i)
            For j As Integer = 0 To tr.NumeroEventi - 1
                Dim e As GeoCadutaMassi3D.DatiEvento = tr.Evento(j)
                ' Only triangle events with Moto0 equal to Volo are considered.
                If e.Tipo <> GeoCadutaMassi3D.TipoEvento.Triangolo OrElse e.Moto0 <> GeoCadutaMassi3D.TipoMoto.Volo Then Continue For
                ' The event's triangle must have an entry in TerrenoTriangolo that equals iter; a
                ' missing table or a bad index skips the event.
                If e.IndiceA < 0 OrElse da.TerrenoTriangolo Is Nothing OrElse e.IndiceA >= da.TerrenoTriangolo.Length OrElse da.TerrenoTriangolo(e.IndiceA) <> iter Then Continue For
                ' The comparison is strict, so among events of equal energy the first one found is
                ' kept, together with the block of its trajectory.
                If e.EnergiaTr0 > emax Then emax = e.EnergiaTr0 : ev = e : ms = tr.Masso
            Next
        Next
        ' When no event qualifies, the result is a single paragraph and no table.
        If ev Is Nothing Then
            righe.Add({T("Nessun impatto sul terreno.", "No impact on the terrain.")})
            Return righe
        End If
        ' The mass stays in analysis units. The velocity and diameter are converted by
        ' UnitaLunghezza, and the velocity is also amplified by GammaTr·GammaDp.
        Dim md As Double = ms.Massa * fs.GammaVol * fs.GammaGamma
        Dim vd As Double = ev.Velocita0.Modulo * da.UnitaLunghezza * fs.GammaTr * fs.GammaDp
        Dim dm As Double = ms.Diametro * da.UnitaLunghezza
        righe.Add({String.Format(T("Impatto più gravoso: massa di progetto {0}, velocità di progetto {1}, diametro {2}.",
                                   "Worst impact: design mass {0}, design velocity {1}, diameter {2}."), F(md), F(vd), F(dm))})
        ' Nothing in the first cell marks this as the header for RelazioneVerificaImpatti.
        righe.Add({Nothing, T("Penetrazione", "Penetration"), T("Penetrazione di progetto", "Design penetration"), T("Forza", "Force")})
        Dim metodi As New List(Of KeyValuePair(Of String, GeoImpattiMassi.DatiImpatto))
        ' The methods are added in a fixed order. Nothing or inactive ones are skipped; if none is
        ' active, the table has only its header.
        If kt IsNot Nothing AndAlso kt.Attivo Then metodi.Add(New KeyValuePair(Of String, GeoImpattiMassi.DatiImpatto)(T("Kar, terreno", "Kar, soil"), kt.Calcola(md, dm, vd)))
        If kc IsNot Nothing AndAlso kc.Attivo Then metodi.Add(New KeyValuePair(Of String, GeoImpattiMassi.DatiImpatto)(T("Kar, calcestruzzo", "Kar, concrete"), kc.Calcola(md, dm, vd)))
        If bt IsNot Nothing AndAlso bt.Attivo Then metodi.Add(New KeyValuePair(Of String, GeoImpattiMassi.DatiImpatto)(T("Berezantzev, terreno", "Berezantzev, soil"), bt.Calcola(md, dm, vd)))
        If yt IsNot Nothing AndAlso yt.Attivo Then metodi.Add(New KeyValuePair(Of String, GeoImpattiMassi.DatiImpatto)(T("Young, terreno", "Young, soil"), yt.Calcola(md, dm, vd)))
        If yr IsNot Nothing AndAlso yr.Attivo Then metodi.Add(New KeyValuePair(Of String, GeoImpattiMassi.DatiImpatto)(T("Young, roccia", "Young, rock"), yr.Calcola(md, dm, vd)))
        If yc IsNot Nothing AndAlso yc.Attivo Then metodi.Add(New KeyValuePair(Of String, GeoImpattiMassi.DatiImpatto)(T("Young, calcestruzzo", "Young, concrete"), yc.Calcola(md, dm, vd)))
        For Each m In metodi
            ' GammaR multiplies only the penetration; the force is reported as Calcola returned
            ' it.
            righe.Add({m.Key, F(m.Value.Penetrazione), F(m.Value.Penetrazione * fs.GammaR), F(m.Value.Forza)})
        Next
        Return righe
    End Function

End Class
