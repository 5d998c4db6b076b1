''' <summary>
''' This is a fixed-size catalogue of text styles, font categories and dimension types. Styles and
''' types refer to a category by its index in nomcat.
''' </summary>
Class dbquofon
    'classe che gestisce il database per i font e per le quote
    'in una certa scala.

    '(la cartella dei campioni in cui passare le stesse definizioni usate 
    'è la stessa e cioè SM 518-sm=sistema di misura senza sottomultipli
    '518=calattea-a0 = scala originale università
    'questa classe ha perciò anche funzioni per cambiare il file originale della caltta-a0
    ' a seconda dell'esigenza di stampa. 


    'classe per gestire i tipi di caratteri ed il tipo di 
    'quota che è in uso in un disegno.
    'i tipi di quota ed i tipi di carattere sono 
    'catalogati in file aventi lo stesso nome disegno ma con .DBF
    'Quindi le aree specifichbe potranno definire il tipo di quota e 
    'il tipo di carattere tramite il nome che la Classe ricerca 
    'nei rispettivi file. 
    Private Const DBF001 = 20 'massimo numero dei caratteri
    Private Const DBF002 = 5 'massimo.. categorie di carattterew 
    Private Const DBF003 = 10 'massimo...quote.
    Const TITOLOLOC$ = "DB quote font"

    'Per il nome predefinito se non viene passato direttamente viene assunto questo:
    'NomeDisegnoCorrente=NomeDisegno attivo in Dolmen


    '------definizione delle variabili pubbliche della classe    
    Public nroslt% = 0          ' numero di carateri
    ''' <summary>
    ''' Arrays sized DBF001 have 21 slots, but aggiungiStileTesto fills only indices 0 to 19.
    ''' </summary>
    Public pctslt%(DBF001)       'puntatore alla categoria di font 
    'pctslt(1)=1    'quindi pctslt(i)=1 è come riferirsi a nomcat(1) sarà quindi 
    'courier new
    Public altslt#(DBF001)     'altezza
    Public colslt%(DBF001)    'colore (0-15)
    Public desslt$(DBF001)       'descrizione (facoltativa)
    Public grsslt(DBF001) As Boolean        'grassetto (facoltativo)
    Public ddpslt%(DBF001) ' definizione 
    'della dimensione dei puntini Le sequenze dovranno essere 
    'chiaramente omogenee in sezione ma differenti fra diverse scale ma in ogni caso 
    'mai maggiori di 200um nella scala di stampa con formato A0del disegno corrente.
    Public etcslt%(DBF001) 'BARE
    '-1:indefinita
    '0: erased (doro del dolmen)
    '1: scrittura vettoriale
    '2: scrittura vettoriale no Sc. disegno
    '3: scrittura vettoriale 
    '4: scrittura su memoria linee
    '5: scrittura su mem. linee e tratti (no doro dolmen)
    Public pdpslt%(DBF001) 'pdp=Potmezz 
    '-1:indefinita
    '0: falso
    '1= vero.
    '2= vero;False
    '3=False:Vero
    '4=False;False
    '5=mono
    'La sequenze dei puntini di pdp  sarà da definiriosi chiaramente allo stesso modo 
    'di ddpslt. nelle defnizioni di ccinequote

    ' VARIABILI PER IL DB QUOTA
    Public nrocat% = 0        'numero dei tipi di categoria di font   
    Public nomcat$(DBF002)       'nome della categoria di stile del font
    Public DxOcat%(DBF002)        'offsetX Trasferimento punto
    Public DyOcat%(DBF002)        'OffsetY
    Public DxCcat%(DBF002)        'legato a TrasferimentoX
    Public RiCcat%(DBF002)       'testo
    Public RaCcat%(DBF002)       '   "




    ' VARIABILI PER IL DB QUOTA
    Public nroslq% = 0       ' numero dei tipi di quota
    ''' <summary>
    ''' This holds an index into nomcat as returned by puncat_, like pctslt.
    ''' </summary>
    Public pctslq%(DBF003)       'puntatore alla categoria di font
    Public altslq#(DBF003)      'altezza     quota
    Public cotslq%(DBF003)       'colori quota
    Public copslq%(DBF003)       'colore puntini
    Public dipslq#(DBF003)       'Diametro puntini quota
    Public ditslq#(DBF003)       'distanza tratti
    Public decslq%(DBF003)       'decimale cifra di quota (facolativo)
    Public desslq$(DBF003)       'descrizione (facoltativa)
    Public ddpslq%(DBF003)                'definizione dimensione dei puntini di tratto 
    Public pdpslq%(DBF003)                'definizione potmezza della quota(DefPotmezz) (facOltativa)

    '----- costruttore
    Public Sub New()
        'da questa classe in ogni progetto dovranno essere definiti
        'i diversi tipi di quote adatto per la scala 
        ' db quote
        'geo        txt       1:2
        'geo        txt       1:5
        'geo        txt cottar simbolotarget
        Const titologeneraleloc = "Foglio geometra"
        ' After construction only one category exists, at index 0. Lookups must match "courier
        ' new" or fall back to that same index.
        nrocat = 1
        nomcat(nrocat - 1) = "courier new"
        DxOcat(nrocat - 1) = -23
        DyOcat(nrocat - 1) = -73
        DxCcat(nrocat - 1) = -15
        RiCcat(nrocat - 1) = 83
        RaCcat(nrocat - 1) = 101
    End Sub

    '----------- funzioni

    Public Function puncat_(ByVal nome As String, Optional ByRef ritorno As Integer = 1) As Integer
        '   Legge i valori di nome del tipo di font e restituisce il valore dell'array
        '   che contiene il valore cercato

        Dim i As Integer
        For i = 0 To nrocat - 1
            ' The comparison ignores case and surrounding spaces. A Nothing name raises an
            ' exception on Trim.
            If LCase(nomcat(i).Trim) = LCase(nome.Trim) Then
                Return (i)
            End If
        Next
        ' After the message, index 0 is returned, so the caller still gets an existing category.
        MsgBox("puntatore al carattere non trovato.", MsgBoxStyle.Exclamation, TITOLOLOC)
        Return (0)
    End Function
    '-----------SUB 
    Public Sub aggiungiStileTesto(ByVal nome As String, _
                                  ByVal alt As Double, _
                                  Optional ByVal col As Integer = 16777215, _
                                  Optional ByVal descr As String = "non_definita", _
                                  Optional ByVal grassetto As Boolean = False, _
                                  Optional ByVal fdpl As Integer = 0, _
                                  Optional ByVal pdpl As Integer = 0, _
                                  Optional ByVal etic As Integer = 0, _
                                  Optional ByRef ritorno As Integer = 1)
        ritorno = 1
        ' nroslt counts stored styles. At 20 the add is refused and ritorno is set to 0.
        If nroslt >= DBF001 Then
            ritorno = 0
            MsgBox("E' stato raggiunto il numero massimo di font.", MsgBoxStyle.Critical, TITOLOLOC)
            Exit Sub
        End If
        pctslt(nroslt) = puncat_(nome, ritorno)
        If ritorno = 0 Then Exit Sub
        altslt(nroslt) = alt
        colslt(nroslt) = col
        desslt(nroslt) = descr
        grsslt(nroslt) = grassetto
        ddpslt(nroslt) = fdpl
        pdpslt(nroslt) = pdpl
        etcslt(nroslt) = etic
        ' The count grows only after every field is written, so nroslt is always the next free
        ' slot.
        nroslt = nroslt + 1

    End Sub


    ''' <summary>
    ''' The parameter nomcat hides the field array of the same name in this method. puncat_ still
    ''' searches the field.
    ''' </summary>
    Public Sub aggiungiTipoQuota(ByVal nomcat As String, _
                                 ByVal alttes As Double, _
                                 Optional ByVal coltes As Integer = -1, _
                                 Optional ByVal colpal As Integer = -1, _
                                 Optional ByVal diapal As Double = 1.5, _
                                 Optional ByVal distes As Double = 1, _
                                 Optional ByVal decim As Integer = 1, _
                                 Optional ByVal descr As String = "non_definita", _
                                 Optional ByVal fdpl As Integer = 0, _
                                 Optional ByVal pdpl As Integer = 0, _
                                 Optional ByRef ritorno As Integer = 1)
        'per una leggera compatibilit… colpos<>-1 (rispetto ad A110131) ora il colore 
        'pu• essere definito sia come in A110131 sia con valori interi.
        ' -1 = pari a undodolmen(1) e undodolmen(2) ripettivamente colore testo e palline quota.
        ritorno = 1
        ' The limit of 10 dimension types is checked before any colour or category work.
        If nroslq >= DBF003 Then
            ritorno = 0
            MsgBox("E' stato raggiunto il numero massimo di quotr.", MsgBoxStyle.Critical, TITOLOLOC)
            Exit Sub
        End If
        If coltes = -1 Then coltes = VarBan.VarieBanDrawing.ColInteroDaDolmen_(1)
        If colpal = -1 Then colpal = VarBan.VarieBanDrawing.ColInteroDaDolmen_(2)

        pctslq(nroslq) = puncat_(nomcat, ritorno)
        If ritorno = 0 Then Exit Sub
        altslq(nroslq) = alttes
        cotslq(nroslq) = coltes
        copslq(nroslq) = colpal
        dipslq(nroslq) = diapal
        ditslq(nroslq) = distes
        decslq(nroslq) = decim
        desslq(nroslq) = descr
        ddpslq(nroslq) = fdpl
        pdpslq(nroslq) = pdpl
        nroslq = nroslq + 1

    End Sub

End Class
