Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO
Imports System.Linq

Namespace VarBan
''' <summary>
''' Funzioni banali comuni a tutti i moduli: estrazione di valori da righe di testo, record dei
''' file dati, stringhe a lunghezza fissa, piccola geometria piana e spaziale.
''' Un file e' compilato in ogni progetto che lo usa, nel suo spazio dei nomi &lt;radice&gt;.VarBan.
''' Record dei file dati (SalvaDatoFile, recordfiledati, recordfiledatAssegna_, recordSeccoDaFile):
'''     nome [indice1 [indice2 ...]] = valore
''' Righe di impostazione (impostazionesufile_): chiave, separatore, valore.
''' </summary>
Public Module VarieBanali

    Public Const XUOK As Integer = 1    'esito positivo
    Public Const XUKO As Integer = 0    'esito negativo
    Public Const GX_SI As Integer = 1
    Public Const GX_NO As Integer = 0

    Private Const TITOLOMSG As String = "VARIE BANALI"
    Private Const SEPREC As String = "="      'separatore fra nome e valore nei record dei file dati

#Region "Valori da stringhe"
    '------------------------------------------------------------------------------
    Public Function Valore_(ByRef stringa As String, Optional ByVal separatore As String = " ") As String
        'restituisce il primo valore di stringa (fino al separatore) e lo toglie da stringa
        Dim i As Integer
        If stringa Is Nothing Then stringa = "" : Return ""
        If separatore = "" Then separatore = " "
        stringa = stringa.Replace(vbTab, " ")
        If separatore = " " Then stringa = stringa.TrimStart(" "c)
        i = InStr(stringa, separatore)
        If i = 0 Then
            Valore_ = Trim(stringa)
            stringa = ""
        Else
            Valore_ = Trim(Left(stringa, i - 1))
            stringa = Mid(stringa, i + separatore.Length)
        End If
    End Function

    Public Function ValoreDaTestoDati_(ByVal testo As String, ByVal indice As Integer, ByRef numero As Integer,
                                       Optional ByVal separatore As String = ",", Optional ByVal opz As Integer = 0) As String
        'restituisce il valore di posto indice (da 0) dell'elenco testo; numero = quantita' dei valori
        'i separatori dentro parentesi tonde non dividono (argomenti di funzioni annidate)
        Dim valori As New List(Of String)
        Dim livello, i As Integer
        Dim corrente As String = ""
        If testo Is Nothing Then testo = ""
        For i = 1 To Len(testo)
            Dim c As String = Mid(testo, i, 1)
            If c = "(" Then livello += 1
            If c = ")" Then livello -= 1
            If livello = 0 AndAlso c = separatore Then
                valori.Add(Trim(corrente)) : corrente = ""
            Else
                corrente &= c
            End If
        Next
        If Trim(corrente) <> "" OrElse valori.Count > 0 Then valori.Add(Trim(corrente))
        numero = valori.Count
        If indice < 0 OrElse indice >= valori.Count Then Return ""
        Return valori(indice)
    End Function

    Public Function stringaDaElenco_(ByVal elenco As String, ByVal posizione As Integer, ByRef numero As Integer,
                                     Optional ByVal separatore As String = "|") As String
        'restituisce l'elemento posizione (da 1) dell'elenco; numero = quantita' degli elementi, 0 se posizione e' fuori elenco
        Dim parti As New List(Of String)(Split(If(elenco, ""), separatore))
        If parti.Count > 0 AndAlso parti(0) = "" AndAlso Left(If(elenco, ""), Len(separatore)) = separatore Then parti.RemoveAt(0)
        If parti.Count > 0 AndAlso parti(parti.Count - 1) = "" Then parti.RemoveAt(parti.Count - 1)
        If posizione < 1 OrElse posizione > parti.Count Then numero = 0 : Return ""
        numero = parti.Count
        Return parti(posizione - 1)
    End Function

    Public Function estraistringadatesto_(ByVal testo As String, ByVal chiave As String, ByRef valore As String,
                                          Optional ByVal uguale As String = "=", Optional ByVal separatori As String = "|",
                                          Optional ByVal opz As Integer = 0) As Integer
        'cerca in testo il campo chiave=valore delimitato da uno dei caratteri di separatori
        'restituisce 1 se trovato (valore assegnato), 0 altrimenti; opz=1 distingue maiuscole e minuscole
        Dim inizio, fine, i As Integer
        Dim confronto As CompareMethod = If(opz = 1, CompareMethod.Binary, CompareMethod.Text)
        If testo Is Nothing OrElse chiave Is Nothing OrElse chiave = "" Then Return 0
        If separatori = "" Then separatori = "|"
        inizio = 1
        Do
            i = InStr(inizio, testo, chiave & uguale, confronto)
            If i = 0 Then
                'un campo uguale a chiave, senza valore, e' presente con valore vuoto
                For Each campo As String In testo.Split(separatori.ToCharArray())
                    If String.Compare(Trim(campo), chiave, confronto = CompareMethod.Text) = 0 Then valore = "" : Return 1
                Next
                Return 0
            End If
            If i = 1 OrElse InStr(separatori, Mid(testo, i - 1, 1)) > 0 OrElse Mid(testo, i - 1, 1) = " " Then Exit Do
            inizio = i + 1
        Loop
        i = i + Len(chiave) + Len(uguale)
        fine = i
        Do While fine <= Len(testo) AndAlso InStr(separatori, Mid(testo, fine, 1)) = 0
            fine += 1
        Loop
        valore = Mid(testo, i, fine - i)
        Return 1
    End Function

    Public Function estraistringadiretto_(ByVal testo As String, ByVal chiave As String,
                                          Optional ByVal separatori As String = "",
                                          Optional ByVal opz As Integer = 0,
                                          Optional ByVal finoInFondo As Integer = 0) As String
        'come estraistringadatesto_ ma restituisce direttamente il valore ("" se assente)
        'finoInFondo=1: il valore puo' contenere separatori e finisce prima del campo seguente (|chiave=) o del separatore finale
        Dim valore As String = ""
        Dim i As Integer
        If separatori = "" Then separatori = "|"
        If finoInFondo = 1 Then
            If testo Is Nothing Then Return ""
            i = InStr(1, testo, chiave & "=", If(opz = 1, CompareMethod.Binary, CompareMethod.Text))
            If i = 0 Then Return ""
            valore = Mid(testo, i + Len(chiave) + 1)
            For i = 1 To Len(valore)
                If InStr(separatori, Mid(valore, i, 1)) > 0 AndAlso System.Text.RegularExpressions.Regex.IsMatch(Mid(valore, i + 1), "^\s*(\w+=|$)") Then Return Left(valore, i - 1)
            Next
            Return valore
        End If
        If estraistringadatesto_(testo, chiave, valore, "=", separatori, opz) = 1 Then Return valore
        Return ""
    End Function

    Public Function campostringapresente_(ByVal testo As String, ByVal campi As String) As Integer
        'restituisce 1 se ogni campo |...| di campi e' presente fra i campi di testo
        Dim t As String = "|" & If(testo, "") & "|"
        For Each campo As String In Split(If(campi, ""), "|")
            If campo <> "" AndAlso InStr(t, "|" & campo & "|", CompareMethod.Text) = 0 Then Return 0
        Next
        Return 1
    End Function

    Public Function aggiungi_info(ByRef info As String, ByVal dato As String,
                                  Optional ByVal sostituisci As Integer = 1,
                                  Optional ByVal maiuscole As Integer = 0,
                                  Optional ByVal chiudi As Integer = 1) As String
        'aggiunge il campo dato (chiave=valore) a info, nella forma |campo1|campo2|
        'sostituisci=1: un campo con la stessa chiave gia' presente viene sostituito
        'maiuscole=1: la chiave e' confrontata distinguendo maiuscole e minuscole
        'chiudi=1: info termina con il separatore
        Dim campi As New List(Of String)
        Dim chiave As String
        Dim i, k As Integer
        For Each c As String In Split(If(info, ""), "|")
            If c <> "" Then campi.Add(c)
        Next
        k = -1
        i = InStr(dato, "=")
        If sostituisci = 1 AndAlso i > 0 Then
            chiave = Left(dato, i)
            For i = 0 To campi.Count - 1
                If String.Compare(Left(campi(i), Len(chiave)), chiave, maiuscole <> 1) = 0 Then k = i : Exit For
            Next
        End If
        If k >= 0 Then campi(k) = dato Else If dato <> "" Then campi.Add(dato)
        info = "|" & String.Join("|", campi.ToArray)
        If chiudi = 1 AndAlso campi.Count > 0 Then info &= "|"
        Return info
    End Function

    Public Function commentoriga_(ByVal riga As String) As String
        'restituisce il commento della riga (il testo dopo l'apice, altrimenti la riga stessa)
        Dim i As Integer
        If riga Is Nothing Then Return ""
        i = InStr(riga, "'")
        If i > 0 Then Return Trim(Mid(riga, i + 1))
        Return Trim(riga)
    End Function

    Public Function stringaSenzaSpazi_(ByVal stringa As String, Optional ByVal mantieniMaiuscole As Integer = 0) As String
        'restituisce stringa senza spazi e tabulazioni, in minuscolo (se mantieniMaiuscole=0)
        If stringa Is Nothing Then Return ""
        stringa = stringa.Replace(" ", "").Replace(vbTab, "")
        If mantieniMaiuscole = 0 Then stringa = LCase(stringa)
        Return stringa
    End Function

    Public Function StringaLungFissa_(ByVal valore As Object, ByVal lunghezza As Integer, Optional ByVal allineamento As Integer = 0) As String
        'restituisce valore come testo di lunghezza esatta (troncato o completato con spazi)
        'allineamento: 0 = a sinistra, -1 = a destra, 1 = centrato
        Dim t As String = testoDaValore_(valore)
        If lunghezza <= 0 Then Return ""
        If t.Length >= lunghezza Then Return t.Substring(0, lunghezza)
        If allineamento < 0 Then Return t.PadLeft(lunghezza)
        If allineamento > 0 Then Return t.PadLeft((lunghezza + t.Length) \ 2).PadRight(lunghezza)
        Return t.PadRight(lunghezza)
    End Function

    Public Function recordperfile_(Optional ByVal v1 As Object = "", Optional ByVal v2 As Object = "", Optional ByVal v3 As Object = "",
                                   Optional ByVal v4 As Object = "", Optional ByVal v5 As Object = "",
                                   Optional ByVal allineamento As Integer = 0, Optional ByVal lunghezza As Integer = 20) As String
        'compone un record di valori in colonne larghe lunghezza (i valori vuoti sono omessi);
        'un valore piu' lungo della colonna e' scritto intero e seguito da uno spazio
        Dim record As String = ""
        For Each v As Object In New Object() {v1, v2, v3, v4, v5}
            Dim t As String = testoDaValore_(v)
            If t = "" Then Continue For
            If t.Length >= lunghezza Then
                record &= t & " "
            ElseIf allineamento = 0 Then
                record &= t.PadRight(lunghezza)
            Else
                record &= t.PadLeft(lunghezza)
            End If
        Next
        Return record
    End Function

    Public Sub sostituisci_stringa(ByRef testo As String, ByVal cerca As String, ByVal sostituto As String,
                                   Optional ByRef conteggio As Integer = 0, Optional ByRef posizione As Integer = 0,
                                   Optional ByVal ignoraMaiuscole As Integer = 0, Optional ByVal ripeti As Integer = 0)
        'sostituisce in testo le ricorrenze di cerca con sostituto
        'conteggio = numero di sostituzioni, posizione = posizione della prima (0 se nessuna)
        'ignoraMaiuscole=1: confronto senza distinzione; ripeti=1: ripete finche' cerca non e' piu' presente
        Dim i, inizio As Integer
        Dim confronto As CompareMethod = If(ignoraMaiuscole = 1, CompareMethod.Text, CompareMethod.Binary)
        conteggio = 0 : posizione = 0
        If testo Is Nothing OrElse cerca Is Nothing OrElse cerca = "" Then Exit Sub
        If sostituto Is Nothing Then sostituto = ""
        Dim trovate As Integer
        Do
            inizio = 1
            trovate = 0
            Do
                i = InStr(inizio, testo, cerca, confronto)
                If i = 0 Then Exit Do
                testo = Left(testo, i - 1) & sostituto & Mid(testo, i + Len(cerca))
                If posizione = 0 Then posizione = i
                trovate += 1
                inizio = i + Len(sostituto)
            Loop
            conteggio += trovate
        Loop While ripeti = 1 AndAlso trovate > 0 AndAlso InStr(1, sostituto, cerca, confronto) = 0 AndAlso InStr(1, testo, cerca, confronto) > 0
    End Sub

    Public Function ultimaricorrenza_(ByVal testo As String, ByVal cerca As String) As Integer
        'posizione (da 1) dell'ultima ricorrenza di cerca in testo, 0 se assente
        If testo Is Nothing OrElse cerca = "" Then Return 0
        Return InStrRev(testo, cerca)
    End Function

    Public Function nomefilesenzapath_(ByVal nomfil As String) As String
        'restituisce il nome del file senza la path e senza l'estensione
        Return nomebase_(nomfil.Substring(Math.Max(nomfil.LastIndexOf("\"c), nomfil.LastIndexOf("/"c)) + 1))
    End Function

    Public Function nomebase_(ByVal nomfil As String, Optional ByVal opz As Integer = 0) As String
        'restituisce il nome del file (con la path) senza l'estensione
        Dim punto As Integer = nomfil.LastIndexOf("."c)
        If punto > Math.Max(nomfil.LastIndexOf("\"c), nomfil.LastIndexOf("/"c)) Then Return nomfil.Substring(0, punto)
        Return nomfil
    End Function

    Public Function dataSalvataggio_() As String
        'data e ora correnti, per i file salvati: anno_mese_giorno_ore_minuti, come la legge la relazione
        Return Now.ToString("yyyy_MM_dd_HH_mm", CultureInfo.InvariantCulture)
    End Function

    Private Function testoDaValore_(ByVal valore As Object) As String
        'testo di un valore; i numeri col punto decimale
        If valore Is Nothing Then Return ""
        If TypeOf valore Is Double OrElse TypeOf valore Is Single OrElse TypeOf valore Is Decimal Then
            Return Convert.ToString(valore, CultureInfo.InvariantCulture)
        End If
        Return CStr(valore)
    End Function

    Private Function valoreDaTesto_(ByVal testo As String, ByVal tipo As Type) As Object
        'converte il testo letto da file nel tipo della variabile che lo riceve
        If tipo Is Nothing OrElse tipo Is GetType(String) OrElse tipo Is GetType(Object) Then Return testo
        If tipo Is GetType(Boolean) Then Return (LCase(Trim(testo)) = "true" OrElse Val(testo) <> 0)
        If tipo Is GetType(Double) Then Return Val(testo)
        If tipo Is GetType(Single) Then Return CSng(Val(testo))
        If tipo Is GetType(Date) Then Return CDate(testo)
        Return Convert.ChangeType(Math.Round(Val(testo)), tipo, CultureInfo.InvariantCulture)
    End Function
#End Region

#Region "Record dei file dati"
    '------------------------------------------------------------------------------
    Public Sub SalvaDatoFile(ByVal pf As TextWriter, ByVal valore As Object, ByVal nome As String, Optional ByVal formato As String = "")
        'scrive il record "nome = valore"; formato (se dato) per i valori numerici
        Dim t As String
        If formato <> "" AndAlso IsNumeric(valore) Then
            t = CDbl(valore).ToString(formato, CultureInfo.InvariantCulture)
        Else
            t = testoDaValore_(valore)
        End If
        pf.WriteLine(nomeRecord_(nome) & " " & SEPREC & " " & t)
    End Sub

    Private Function nomeRecord_(ByVal nome As String) As String
        'nome del record con gli indici separati da un solo spazio
        Return String.Join(" ", Split(Trim(If(nome, "")).Replace(vbTab, " "), " ").Where(Function(p) p <> "").ToArray)
    End Function

    Private Function divideRecord_(ByVal riga As String, ByRef nome As String, ByRef indici As List(Of Integer), ByRef valore As String) As Boolean
        'divide un record in nome, indici e valore
        Dim i As Integer
        If riga Is Nothing Then Return False
        i = InStr(riga, SEPREC)
        If i = 0 Then Return False
        Dim parti() As String = nomeRecord_(Left(riga, i - 1)).Split(" "c)
        If parti(0) = "" Then Return False
        nome = parti(0)
        indici = New List(Of Integer)
        For k As Integer = 1 To parti.Length - 1
            If Not IsNumeric(parti(k)) Then Return False
            indici.Add(CInt(parti(k)))
        Next
        valore = Trim(Mid(riga, i + 1))
        Return True
    End Function

    Public Function recordfiledati(ByVal riga As String, ByVal nome As String, ByRef valore As String, ByRef indici() As Integer) As Integer
        'se riga e' un record di nome "nome", restituisce 1 con il valore e gli indici che seguono il nome
        Dim n As String = "", v As String = ""
        Dim ind As List(Of Integer) = Nothing
        If Not divideRecord_(riga, n, ind, v) OrElse String.Compare(n, Trim(nome), True) <> 0 Then Return 0
        If indici Is Nothing OrElse indici.Length < ind.Count Then ReDim Preserve indici(Math.Max(ind.Count - 1, 0))
        For k As Integer = 0 To ind.Count - 1
            indici(k) = ind(k)
        Next
        valore = v
        Return 1
    End Function

    Public Function recordfiledatAssegna_(ByVal riga As String, ByRef variabile As Object, ByVal nome As String) As Integer
        'se riga e' il record nome (con gli stessi indici) assegna il valore a variabile e restituisce 1
        'se variabile e' un vettore e nome e' senza indici, il valore va nell'elemento degli indici del record
        Dim n As String = "", v As String = ""
        Dim ind As List(Of Integer) = Nothing
        If Not divideRecord_(riga, n, ind, v) Then Return 0
        Dim cercato() As String = nomeRecord_(nome).Split(" "c)
        If String.Compare(n, cercato(0), True) <> 0 Then Return 0
        If cercato.Length = 1 AndAlso TypeOf variabile Is Array Then
            Dim vet As Array = DirectCast(variabile, Array)
            If vet.Rank <> ind.Count Then Return 0
            vet.SetValue(valoreDaTesto_(v, vet.GetType.GetElementType), ind.ToArray)
            Return 1
        End If
        If cercato.Length <> ind.Count + 1 Then Return 0
        For k As Integer = 1 To cercato.Length - 1
            If Val(cercato(k)) <> ind(k - 1) Then Return 0
        Next
        variabile = valoreDaTesto_(v, If(variabile Is Nothing, Nothing, variabile.GetType))
        Return 1
    End Function

    Public Sub recordSeccoDaFile(ByVal nomfil As String, ByRef valore As String, ByVal nome As String,
                                 Optional ByRef trovato As Boolean = False, Optional ByRef ritorno As Integer = 1)
        'cerca nel file il record nome e ne restituisce il valore; ritorno = 1 se trovato
        Dim riga As String
        Dim indici(0) As Integer
        trovato = False : ritorno = 0
        Try
            Using pf As New StreamReader(nomfil)
                riga = pf.ReadLine
                Do While riga IsNot Nothing
                    If recordfiledati(riga, nome, valore, indici) = 1 Then trovato = True : ritorno = 1 : Exit Do
                    riga = pf.ReadLine
                Loop
            End Using
        Catch ex As Exception
            ritorno = 0
        End Try
    End Sub

    Public Function impostazionesufile_(ByVal nomfil As String, ByVal chiave As String, ByRef valore As String,
                                        Optional ByVal recordDefault As String = "", Optional ByVal aggiungi As Integer = 0,
                                        Optional ByVal separatore As String = " ") As Integer
        'legge da un file di impostazioni (righe "chiave<separatore>valore") il valore di chiave: restituisce 1 se trovato
        'se manca e aggiungi=1, il record di default viene aggiunto al file e il suo valore restituito
        Dim riga, t As String
        If separatore = "" Then separatore = " "
        Try
            If File.Exists(nomfil) Then
                For Each riga In File.ReadAllLines(nomfil)
                    t = riga
                    If String.Compare(Valore_(t, separatore), chiave, True) = 0 Then valore = Trim(t) : Return 1
                Next
            End If
            If aggiungi = 1 AndAlso recordDefault <> "" Then
                File.AppendAllText(nomfil, recordDefault & vbCrLf)
                t = recordDefault
                Valore_(t, separatore)
                valore = Trim(t)
                Return 1
            End If
        Catch ex As Exception
        End Try
        Return 0
    End Function

    Public Function controlloDimMax_(ByVal valore As Integer, ByVal massimo As Integer, ByVal descrizione As String,
                                     Optional ByVal visualizza As Integer = 1) As Integer
        'restituisce 1 se valore non supera massimo, altrimenti 0 (con messaggio se visualizza=1)
        If valore <= massimo Then Return 1
        If visualizza = 1 Then
            MsgBox("Superato il dimensionamento massimo (" & massimo & "): " & descrizione & " = " & valore, MsgBoxStyle.Exclamation, TITOLOMSG)
        End If
        Return 0
    End Function

    Public Function incrIndice_(ByRef indice As Integer, ByVal massimo As Integer, ByVal descrizione As String,
                                Optional ByVal visualizza As Integer = 1, Optional ByVal opz As Integer = 0) As Integer
        'incrementa indice di 1 se non supera massimo: restituisce 1, altrimenti 0 (indice invariato)
        If controlloDimMax_(indice + 1, massimo, descrizione, visualizza) = 0 Then Return 0
        indice += 1
        Return 1
    End Function
#End Region

#Region "Logiche"
    '------------------------------------------------------------------------------
    Public Function BooleanoDaIntero_(ByVal valore As Integer) As Boolean
        Return valore <> 0
    End Function

    Public Function InteroDaBooleano_(ByVal valore As Boolean) As Integer
        Return If(valore, 1, 0)
    End Function

    Public Function invertiScelta(ByVal scelta As Boolean) As Boolean
        Return Not scelta
    End Function

    Public Function invertiScelta(ByVal scelta As Integer) As Integer
        'scambia 0 e 1 (ogni valore diverso da 0 diventa 0)
        Return If(scelta = 0, 1, 0)
    End Function

    Public Function bln_tuttovero_(ByVal ParamArray valori() As Boolean) As Boolean
        Return valori.All(Function(v) v)
    End Function

    Public Function bln_almenoUnoVero_(ByVal ParamArray valori() As Boolean) As Boolean
        Return valori.Any(Function(v) v)
    End Function

    Public Sub assegnaconcontrollo(ByRef variabile As Object, ByVal valore As Object, ByRef variata As Integer)
        'assegna valore a variabile; se il valore cambia, variata = 1
        If CStr(variabile) <> CStr(valore) Then
            variabile = valore
            variata = 1
        End If
    End Sub

    Public Function formcaricato_(ByVal nomeform As String) As Integer
        'restituisce 1 se e' aperta una form di nome nomeform
        For Each f As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms
            If String.Compare(f.Name, nomeform, True) = 0 Then Return 1
        Next
        Return 0
    End Function

    Public Sub pausa_processo(ByVal millisecondi As Integer)
        Threading.Thread.Sleep(millisecondi)
    End Sub
#End Region

#Region "Numeri e vettori"
    '------------------------------------------------------------------------------
    Public Sub scambio(Of T)(ByRef a As T, ByRef b As T)
        Dim c As T = a
        a = b
        b = c
    End Sub

    Public Sub ordino_crescente(Of T As IComparable)(ByRef a As T, ByRef b As T)
        'mette in a il minore e in b il maggiore
        If a.CompareTo(b) > 0 Then scambio(a, b)
    End Sub

    Public Sub ordinavettore(ByVal numero As Integer, ByVal vettore As Array)
        'ordina in senso crescente i primi numero elementi di vettore
        If numero > 1 Then Array.Sort(vettore, 0, numero)
    End Sub

    Public Sub eliminaDoppiVettore(ByRef numero As Integer, ByVal vettore() As Double, ByVal tolleranza As Double)
        'toglie dai primi numero elementi i valori che distano meno di tolleranza da uno precedente
        Dim i, j, n As Integer
        n = 0
        For i = 0 To numero - 1
            For j = 0 To n - 1
                If Math.Abs(vettore(i) - vettore(j)) < tolleranza Then Exit For
            Next
            If j = n Then vettore(n) = vettore(i) : n += 1
        Next
        numero = n
    End Sub

    Public Function minimo_(ByVal ParamArray valori() As Double) As Double
        Return valori.Min
    End Function

    Public Function massimo_(ByVal ParamArray valori() As Double) As Double
        Return valori.Max
    End Function

    Public Function numerodispari_(ByVal numero As Integer) As Integer
        'restituisce 1 se numero e' dispari, 0 se pari
        Return If(numero Mod 2 <> 0, 1, 0)
    End Function

    Public Function punverCiclico_(ByVal punver As Integer, ByVal nrover As Integer) As Integer
        'indice del vertice di un contorno chiuso di nrover vertici (-1 -> nrover-1, nrover -> 0)
        Return ((punver Mod nrover) + nrover) Mod nrover
    End Function

    Public Function arrotondaintervallo_(ByVal intervallo As Double, ByVal divisioni As Integer, Optional ByRef ritorno As Integer = 1) As Double
        'passo "tondo" (1, 2, 5 per una potenza di 10) per dividere intervallo in circa divisioni parti
        Dim passo, potenza As Double
        ritorno = 1
        If intervallo <= 0 OrElse divisioni < 1 Then ritorno = 0 : Return 0
        passo = intervallo / divisioni
        potenza = 10 ^ Math.Floor(Math.Log10(passo))
        For Each m As Double In {1.0, 2.0, 5.0, 10.0}
            If m * potenza >= passo * (1 - 0.000001) Then Return m * potenza
        Next
        Return 10 * potenza
    End Function

    Public Function interpola_valore_linearmente_(ByVal xa As Double, ByVal xb As Double, ByVal ya As Double, ByVal yb As Double,
                                                  ByVal x As Double, Optional ByVal tolleranza As Double = 0.000001) As Double
        'valore in x della retta per (xa, ya) e (xb, yb)
        If Math.Abs(xb - xa) < tolleranza Then Return ya
        Return ya + (yb - ya) * (x - xa) / (xb - xa)
    End Function

    Public Function valoreInternoIntervallo_(ByVal estremo1 As Double, ByVal estremo2 As Double, ByVal valore As Double) As Integer
        'restituisce 1 se valore e' compreso fra i due estremi (inclusi)
        If valore >= Math.Min(estremo1, estremo2) AndAlso valore <= Math.Max(estremo1, estremo2) Then Return 1
        Return 0
    End Function
#End Region

#Region "Geometria"
    '------------------------------------------------------------------------------
    Public Function areaCerchio_(ByVal diametro As Double) As Double
        Return Math.PI * diametro * diametro / 4.0
    End Function

    Public Function cotan_(ByVal angolo As Double, Optional ByVal tolleranza As Double = 0.000000000000001, Optional ByVal opz As Integer = 1) As Double
        'cotangente; con seno nullo restituisce cos/tolleranza (opz=1) o 0
        Dim s As Double = Math.Sin(angolo)
        If Math.Abs(s) < tolleranza Then Return If(opz = 1, Math.Cos(angolo) / tolleranza, 0.0)
        Return Math.Cos(angolo) / s
    End Function

    Public Function angoloDaGradiARad_(ByVal gradi As Double) As Double
        Return gradi * Math.PI / 180.0
    End Function

    Public Function angoloDaRadAGradi_(ByVal radianti As Double) As Double
        Return radianti * 180.0 / Math.PI
    End Function

    Public Function determin3_(ByVal m(,) As Double) As Double
        'determinante di una matrice 3x3 (indici da 0)
        Return m(0, 0) * (m(1, 1) * m(2, 2) - m(1, 2) * m(2, 1)) _
             - m(0, 1) * (m(1, 0) * m(2, 2) - m(1, 2) * m(2, 0)) _
             + m(0, 2) * (m(1, 0) * m(2, 1) - m(1, 1) * m(2, 0))
    End Function

    Public Function lunghezza_segmento_piano_(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double) As Double
        Return Math.Sqrt((x2 - x1) ^ 2 + (y2 - y1) ^ 2)
    End Function

    Public Function lunghezza_segmento_spazio_(ByVal x1 As Double, ByVal y1 As Double, ByVal z1 As Double,
                                               ByVal x2 As Double, ByVal y2 As Double, ByVal z2 As Double) As Double
        Return Math.Sqrt((x2 - x1) ^ 2 + (y2 - y1) ^ 2 + (z2 - z1) ^ 2)
    End Function

    Public Function lunghezza_segmento_spazio_(ByVal p1() As Double, ByVal p2() As Double) As Double
        Return lunghezza_segmento_spazio_(p1(0), p1(1), p1(2), p2(0), p2(1), p2(2))
    End Function

    Public Sub punto_medio_piano(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double,
                                 ByRef xm As Double, ByRef ym As Double)
        xm = (x1 + x2) / 2.0
        ym = (y1 + y2) / 2.0
    End Sub

    Public Sub punto_medio_spazio(ByVal p1() As Double, ByVal p2() As Double, ByVal pm() As Double)
        For i As Integer = 0 To 2
            pm(i) = (p1(i) + p2(i)) / 2.0
        Next
    End Sub

    Public Function triangolo_raggio_cerchio_circoscritto_da_lati_(ByVal a As Double, ByVal b As Double, ByVal c As Double) As Double
        'raggio del cerchio circoscritto R = abc / (4 area); 0 per triangolo degenere
        Dim s As Double = (a + b + c) / 2.0
        Dim q As Double = s * (s - a) * (s - b) * (s - c)
        If q <= 0 Then Return 0
        Return a * b * c / (4.0 * Math.Sqrt(q))
    End Function

    Public Function RegionMember_(ByVal xp As Double, ByVal yp As Double, ByVal nrover As Integer,
                                  ByVal xv() As Double, ByVal yv() As Double, Optional ByVal tolleranza As Double = 0.000001) As Integer
        'posizione del punto rispetto al poligono di vertici 1..nrover: 0 = esterno, 1 = interno, 2 = sul bordo
        Dim i, j As Integer
        Dim dentro As Boolean = False
        For i = 1 To nrover
            j = If(i = nrover, 1, i + 1)
            Dim lato As Double = lunghezza_segmento_piano_(xv(i), yv(i), xv(j), yv(j))
            If Math.Abs(lunghezza_segmento_piano_(xv(i), yv(i), xp, yp) + lunghezza_segmento_piano_(xp, yp, xv(j), yv(j)) - lato) <= tolleranza Then Return 2
            If (yv(i) > yp) <> (yv(j) > yp) Then
                If xp < (xv(j) - xv(i)) * (yp - yv(i)) / (yv(j) - yv(i)) + xv(i) Then dentro = Not dentro
            End If
        Next
        Return If(dentro, 1, 0)
    End Function
#End Region

End Module
End Namespace
