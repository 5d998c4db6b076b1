''' <summary>
''' Modulo per la gestione delle tabelle
''' </summary>
Friend Module modulo_gestTabelle

    'costanti dichiarazioni variabili
    Friend Const TITOLOTBL As String = "GESTIONE TABELLE"
    ''' <summary>
    ''' VB arrays declared with these constants as upper bound get one extra slot; for example,
    ''' titCol(TB1002) has indices 0 to 12. The checks compare against the constant itself, so that
    ''' last slot is never reached by a valid column or row.
    ''' </summary>
    Friend Const TB1001 As Integer = 400 '*** massimo numero di righe inseribili
    Friend Const TB1002 As Integer = 12 '*** massimo numero di colonne inseribili
    Friend Const TB1003 As Integer = 10 '*** max numero variabili intere
    Friend Const TB1004 As Integer = 2 '*** max numero variabili booleane
    Friend Const TB1005 As Integer = 20 '*** max numero variabili stringa
    ''' <summary>
    ''' TB1006 to TB1008 are the total slots shared by all columns of one storage type, and each
    ''' column takes nrorig of them. With 400 rows, only three integer or boolean columns fit (3 x
    ''' 400 = 1200), and only one text column.
    ''' </summary>
    Friend Const TB1006 As Integer = 1200 '*** numero massimo di variabili dichiarabili (intere)
    Friend Const TB1007 As Integer = 1200 '*** numero massimo di variabili dichiarabili (double)
    Friend Const TB1008 As Integer = 400 '*** numero massimo di variabili dichiarabili (string)

    'variabile di classe gestione tabelle
    Friend tll As datiTabella = New datiTabella

End Module


''' <summary>
''' classe di dichiarazione della tabella
''' </summary>
Class datiTabella

    ''' <summary>
    ''' numero di righe della tabella
    ''' </summary>
    ''' <remarks></remarks>
    Public nrorig As Integer = 0

    ''' <summary>
    ''' numero di colonne della tabella
    ''' </summary>
    ''' <remarks></remarks>
    Public nroCol As Integer = 0

    ''' <summary>
    ''' vettore contenente i dati interi
    ''' </summary>
    ''' <remarks></remarks>
    Public datTaI(TB1006) As Integer
    ''' <summary>
    ''' vettore contenente i dati double
    ''' </summary>
    ''' <remarks></remarks>
    Public datTaD(TB1007) As Double
    ''' <summary>
    ''' vettore contenente i dati stringa
    ''' </summary>
    ''' <remarks></remarks>
    Public datTaS(TB1008) As String

    ''' <summary>
    ''' tipo variabile impostato per la costruzione della tabella
    ''' </summary>
    ''' <remarks></remarks>
    Public tipo(TB1002) As Integer
    ''' <summary>
    ''' titolo associato alla colonna
    ''' </summary>
    ''' <remarks></remarks>
    Public titCol(TB1002) As String
    ''' <summary>
    ''' unita misura associata alla variabile
    ''' </summary>
    ''' <remarks></remarks>
    Public uniCol(TB1002) As String
    ''' <summary>
    ''' descrizione associata alla variabile da visualizzare in fillo
    ''' </summary>
    ''' <remarks></remarks>
    Public desCol(TB1002) As String
    ''' <summary>
    ''' larghezza colonna
    ''' </summary>
    ''' <remarks></remarks>
    Public larCol(TB1002) As Integer
    ''' <summary>
    ''' testo eventualmente da inserire nel caso di checkbox
    ''' </summary>
    ''' <remarks></remarks>
    Public tesCel(TB1002) As String
    ''' <summary>
    ''' blocco della riga (1 riga bloccata)
    ''' </summary>
    ''' <remarks></remarks>
    Public rigLet(TB1001) As Integer
    ''' <summary>
    ''' condizionatà della scrittura in cella (da utilizzare nella scrittura di dati condizionati)
    ''' 0 nessun condizionamento 
    ''' x valore (verde)
    ''' 100+x case interi il valore (verde) a
    ''' 200+x case interi no valore (verde) a x 
    ''' </summary>
    ''' <remarks></remarks>
    Public colLet(TB1002) As Integer
    ''' <summary>
    ''' attivazione dei limiti nella colonna
    ''' </summary>
    ''' <remarks></remarks>
    Public appLimt(TB1002) As Integer
    ''' <summary>
    ''' minimo intero applicabile
    ''' </summary>
    ''' <remarks></remarks>
    Public minimoI(TB1002) As Integer
    ''' <summary>
    ''' massimo intero applicabile
    ''' </summary>
    ''' <remarks></remarks>
    Public massimI(TB1002) As Integer
    ''' <summary>
    ''' minimo double applicabile
    ''' </summary>
    ''' <remarks></remarks>
    Public minimoD(TB1002) As Double
    ''' <summary>
    ''' massimo double applicabile
    ''' </summary>
    ''' <remarks></remarks>
    Public massimD(TB1002) As Double

    ''' <summary>
    ''' titolo form
    ''' </summary>
    ''' <remarks></remarks>
    Public titoloForm As String = "gestione tabelle"

    ''' <summary>
    ''' menu libero
    ''' 1 abilitato inserimento aggiunta o cancellazione
    ''' 0 disabilitato l'inserimento, aggiunta e cancellazione
    ''' </summary>
    ''' <remarks></remarks>
    Public menuLibero As Integer = 0

    ''' <summary>
    ''' numero di righe della tabella visualizzata (numero fisso)
    ''' </summary>
    ''' <remarks></remarks>
    Public righePannello As Integer = 4

    ''' <summary>
    ''' visualizzazione tasto salva come custom
    ''' 1 attiva
    ''' </summary>
    ''' <remarks></remarks>
    Public attivaSalCus As Integer = 1


    ''' <summary>
    ''' testo visualizzato al suo posto
    ''' </summary>
    ''' <remarks></remarks>
    Public testoSalvaCus As String
    ''' <summary>
    ''' testo tasto ok
    ''' </summary>
    ''' <remarks></remarks>
    Public testoTastoOk As String
    ''' <summary>
    ''' testo tasto annulla
    ''' </summary>
    ''' <remarks></remarks>
    Public testoTastoAnnulla As String
    ''' <summary>
    ''' testo tasto applica
    ''' </summary>
    ''' <remarks></remarks>
    Public testoTastoApplica As String
    ''' <summary>
    ''' testo tasto reset impostazioni
    ''' </summary>
    ''' <remarks></remarks>
    Public testoTastoReimposta As String

    ''' <summary>
    ''' salvataggio bottone custom
    ''' </summary>
    ''' <remarks></remarks>
    Public salvaCustom As Integer = 0

    ''' <summary>
    ''' variabile per la definizione dell'uscita dalla form
    ''' 0 uscita eseguita inaspettatamente
    ''' 1 uscita avvenuta con tasto annulla
    ''' 2 uscita avvenuta con la pressione del tasto ok
    ''' </summary>
    ''' <remarks></remarks>
    Public flagChiusura As Integer = 0

    ''' <summary>
    ''' posizione iniziale form riferita da top
    ''' </summary>
    ''' <remarks></remarks>
    Public posiz_top As Integer = 0
    ''' <summary>
    ''' posizione iniziale form riferita da left
    ''' </summary>
    ''' <remarks></remarks>
    Public posiz_left As Integer = 0

    ''' <summary>
    ''' puntatori a blocchi all'interno del vettore dati
    ''' </summary>
    ''' <remarks></remarks>
    Public punBlo(TB1002) As Integer
    ''' <summary>
    ''' puntatore a contatori all'interno dell'array che contiene i titoli della tabella
    ''' vert generalmente gli interi avranno puntatore tcall e quelli  rlegati getbool avranno puntatori tcalb
    ''' </summary>
    ''' <remarks></remarks>
    Public punCtr(TB1002) As Integer
    ''' <summary>
    ''' vettore che contiene i puntatori a colonna relativamente a ciascuna colonna dei contatori per true o false
    ''' </summary>
    ''' <remarks></remarks>
    Public tb_punCoT(TB1002) As Integer
    ''' <summary>
    ''' vettore che contiene puntatori a colonna per i contatori interi
    ''' </summary>
    ''' <remarks></remarks>
    Public cb_punCoT(TB1002) As Integer

    ''' <summary>
    ''' numero di blocchi definiti nella tabella di valori interi
    ''' </summary>
    ''' <remarks></remarks>
    Public nroBlI As Integer
    ''' <summary>
    ''' numero di blocchi definiti nella tabella di valori double
    ''' </summary>
    ''' <remarks></remarks>
    Public nroBlD As Integer
    ''' <summary>
    ''' numero di blocchi definiti nella tabella di valori stringa
    ''' </summary>
    ''' <remarks></remarks>
    Public nroBlS As Integer

    ''' <summary>
    ''' This is the first setup step: it fixes the column and row counts and marks every column as
    ''' undefined. rd2_definisciColonna must then run for each column, and rd3_assegnazionePuntatori
    ''' must run before any value is stored or read. ritorno is 1 on success and 0 when the column
    ''' count is outside 1..TB1002 or the row count exceeds TB1001; in that case nothing else is changed.
    ''' </summary>
    Public Sub rd1_impostazioniBase(ByRef ritorno As Integer, Optional ByVal rd_titoloForm As String = "gestone tabelle", Optional ByVal rd_menuLibero As Integer = 0,
                                    Optional ByVal rd_numeroRighe As Integer = 0, Optional ByVal rd_numeroColonne As Integer = 0, Optional ByVal rd_righeVisualizzate As Integer = 3,
                                                                          Optional ByVal rd_tastoSalvaCustom As Integer = 0,
                                                                          Optional ByVal rd_testoTastoOk As String = "OK", Optional ByVal rd_testoTastoAnnulla As String = "Annulla",
                                                                          Optional ByVal rd_testoTastoApplica As String = "", Optional ByVal rd_testoTastoReimposta As String = "",
                                                                          Optional ByVal rd_testoSalvaCus As String = "Salva in custom per i nuovi lavori e per i nuovi oggeti del lavoro corrente.",
                                                                          Optional ByVal rd_posiz_top As Integer = 200, Optional ByVal rd_posiz_left As Integer = 500)
        ''' <summary>
        ''' impostazioni iniziali
        ''' </summary>
        ''' <param name="ritorno">forma lanciata stabilisce un flag value
        ''' 1 spupazzatura ricevuta
        ''' 0 impostazioni non corrette </param>
        ''' <param name="rd_titoloForm">puntatore a carattere che definisce il titolo della form</param>
        ''' <param name="rd_menuLibero">definisce la possibilita di inserire nuove righe nella tabella
        ''' 1 abilita inssrimento nuove righe</param>
        ''' <param name="rd_numeroRighe">primo valore del numero di righe iniziali del form (minimo 1)
        ''' </param>
        ''' <param name="rd_numeroColonne">numero di colonne necessario secondo digitazione (1 minimo , 12 massimo)
        ''' </param>
        ''' <param name="rd_righeVisualizzate">numero delle righe visualizzate nel pannello della tabella
        ''' si consigliano un minimo di 3 ed un massimo di 5</param>
        ''' <param name="rd_tastoSalvaCustom"> visualizzazioni del tasto di default del tasto salva come costom</param>
        ''' <param name="rd_testoTastoOk">pulsante tasto ok</param>
        ''' <param name="rd_testoTastoAnnulla">pulsante tasto annulla</param>
        ''' <param name="rd_testoTastoApplica">pulsante tasto applica</param>
        ''' <param name="rd_testoTastoReimposta">pulsante tasto irownh</param>
        ''' <param name="rd_testoSalvaCus">estensione del testo visualizzato al posto del tasto custom</param>
        ''' <param name="rd_posiz_top">posizione form dal top (lunghezza riferita da bordo monitor)</param>
        ''' <param name="rd_posiz_left">posizione form dal left (lunghezza riferita da bordo monitor)</param>
        ''' <remarks></remarks>

        'valore di uscita
        ritorno = 1

        'verifica che il numero di colonne inserito sia ammissibile
        If rd_numeroColonne < 1 Then
            MsgBox("Numero di colonne inaccettabile.", MsgBoxStyle.Exclamation, TITOLOTBL)
            ritorno = 0
            Exit Sub
        End If

        'verifica che il numero di colonne inserito sia ammissibile
        If rd_numeroColonne > TB1002 Then
            MsgBox("Si e' raggiunto il numero massimo di colonne inseribili.", MsgBoxStyle.Exclamation, TITOLOTBL)
            ritorno = 0
            Exit Sub
        End If

        'verifica che il numero di righe inserito sia ammissibile
        If rd_numeroRighe > TB1001 Then
            MsgBox("Si e' raggiunto il numero massimo di righe inseribili.", MsgBoxStyle.Exclamation, TITOLOTBL)
            ritorno = 0
            Exit Sub
        End If

        'trasferimento del titolo della form
        titoloForm = rd_titoloForm

        'stabilisce se la definizione delle righe è consentita oppure no
        menuLibero = rd_menuLibero

        'creazione dello schema generale della tabella
        nrorig = rd_numeroRighe
        ' nroCol bounds every later column pointer, since rd2_definisciColonna rejects any pointer
        ' at or above it.
        nroCol = rd_numeroColonne

        'definizione del numero di righe visualizzate nella tabella
        righePannello = rd_righeVisualizzate

        'definizione del tasto salva cuotom
        attivaSalCus = rd_tastoSalvaCustom

        'definizione del testo al posto del tasto custom
        testoSalvaCus = rd_testoSalvaCus

        'definizione del testo da assegnare al tasto ok
        testoTastoOk = rd_testoTastoOk

        'definizione tasto annulla
        testoTastoAnnulla = rd_testoTastoAnnulla

        'definizione tasto applica
        testoTastoApplica = rd_testoTastoApplica

        'definizione tasto reimposta impostazioni
        testoTastoReimposta = rd_testoTastoReimposta

        'definizione locazione form
        posiz_top = rd_posiz_top
        posiz_left = rd_posiz_left

        'assegnazione dei vari sistemi
        For ks1 As Integer = 0 To nroCol - 1
            ' -1 marks a column as not yet defined, and rd3_assegnazionePuntatori rejects the
            ' table while any column still holds it.
            tipo(ks1) = -1
        Next

        'attivazione delle righe
        For ks1 As Integer = 0 To nrorig - 1
            ' Row locks are cleared only for the initial rows.
            rigLet(ks1) = 0
        Next

    End Sub

    ''' <summary>
    ''' This marks one row position as locked. rigLet is indexed by position, and aggiungiRiga and
    ''' eliminaRiga do not shift it, so a lock stays on the position rather than following the row.
    ''' For that reason locking is refused while menuLibero = 1.
    ''' </summary>
    Public Sub rd2_bloccariga(ByVal rd_punrig As Integer)
        ''' <summary>
        ''' definisce dei blocchi di riga come non modificabili
        ''' </summary>
        ''' <param name="rd_punrig">puntatore a riga da bloccare</param>
        ''' <remarks></remarks>
        ''' 
        'le righe possono essere bloccate solo se non è amessa la possibilità 
        'di inserirle dall'untente
        If menuLibero = 1 Then
            MsgBox("Non e' possibile bloccare una riga quando il numero di righe e' libero!", MsgBoxStyle.Exclamation, TITOLOTBL)
            Exit Sub
        End If

        'definusce ilc blocco di riga avente puntatore punriga come definitivamente bloccato
        rigLet(rd_punrig) = 1

    End Sub

    ''' <summary>
    ''' Stores the settings of one column, and the pointer must lie in 0..nroCol - 1, so
    ''' rd1_impostazioniBase has to run first. Type codes are 0, 1, 2 for integers, 3 for a boolean
    ''' stored as an integer, 11 for reals and 21 for text. Any other code leaves the column without
    ''' a data block in rd3_assegnazionePuntatori.
    ''' </summary>
    Public Sub rd2_definisciColonna(ByVal rd_puncol As Integer, ByRef ritorno As Integer, Optional ByVal rd_titoloColonna As String = "tcol", Optional ByVal rd_unitaColonna As String = "", Optional ByVal rd_descrizioneColonna As String = "descrizione colonna",
                                    Optional rd_tipoColonna As Integer = 0, Optional ByVal rd_larghezzaColonnaTextBox As Integer = 50,
                                                                  Optional ByVal rd_testoCheckBox As String = "",
                                                                  Optional ByVal rd_soloLettura As Integer = 0,
                                                                  Optional ByVal rd_applicaLimiti As Integer = 0,
                                                                  Optional ByVal rd_minimoIntero As Integer = 0, Optional ByVal rd_massimoIntero As Integer = 10,
                                                                  Optional ByVal rd_minimoDouble As Double = 0.0, Optional ByVal rd_massimoDouble As Double = 10.0)
        ''' <summary>
        ''' definizione delle caratteristiche della colonna
        ''' @puncol puntatore alla colonna
        ''' @titolocolonna titolo della colonna
        ''' @unitacolonna unita misura
        ''' @rd_descrizioneColonna descrizione della colonna visualizzata a mano a mano come titolo della cella
        ''' @tipocolonna tipo della colonna
        ''' 0, 1, 2 numeri interi, 3 booleani (checkbox), 11 numeri reali, 21 stringhe
        ''' @larginzaColonnaTextBox larghezza in carattri del campo textbox
        ''' @testoCheckBox testo appiccicato al checkbox
        ''' @lettura sola lettura della cella
        ''' </summary>
        ''' <remarks></remarks>

        'selezione della colonna virtuale
        ritorno = 1
        If rd_puncol < 0 Or rd_puncol > nroCol - 1 Then
            ritorno = 0
            MsgBox("Puntatore a colonna non accettabile.", MsgBoxStyle.Exclamation, "ERRORE")
            Exit Sub
        End If

        'assegnazione titolocolonna alla posizione 
        titCol(rd_puncol) = rd_titoloColonna

        'definizione della scritta associata all'unita di misura
        uniCol(rd_puncol) = rd_unitaColonna

        'definizione della variabile descrizione associata al campo formato fillo
        desCol(rd_puncol) = rd_descrizioneColonna

        'definizione tipo della variabile da impostare nella colonna 
        tipo(rd_puncol) = rd_tipoColonna

        'definizione della larghezza di ciascuna colonna
        larCol(rd_puncol) = rd_larghezzaColonnaTextBox

        'definizione del testo da associare a quello della checkbox
        tesCel(rd_puncol) = rd_testoCheckBox

        ' The read-only codes are: 0 editable, 1 always read-only, 100 + x read-only when integer
        ' column x in the same row is non-zero, and 200 + x read-only when it is zero. Conditional
        ' codes are validated only in rd3_assegnazionePuntatori.
        colLet(rd_puncol) = rd_soloLettura

        'definizione dell'abilitazione iole  lmimitazioni
        appLimt(rd_puncol) = rd_applicaLimiti

        'definizione dell'estremo inferiore impostabile se il limite è abilitabile
        minimoI(rd_puncol) = rd_minimoIntero

        'definizione dell'estremo superiore impostable se il limite è abilitato 
        massimI(rd_puncol) = rd_massimoIntero
        'definizione dell'estremo inferiore impostabile se il limite è abilitabile
        minimoD(rd_puncol) = rd_minimoDouble

        'definizione dell'estremo superiore impostable se il limite è abilitato 
        massimD(rd_puncol) = rd_massimoDouble

    End Sub

    ''' <summary>
    ''' Integer overload, which accepts integer and boolean columns (types 0 to 3). VB picks the
    ''' overload from the argument's static type, so an Integer passed for a real column lands here
    ''' and is rejected. On a type mismatch a message is shown and nothing is stored. The index
    ''' comes from punvet_, so rd3_assegnazionePuntatori must have run first.
    ''' </summary>
    Public Sub rd4_assegnaVariabile(ByVal punrig As Integer, ByVal puncol As Integer, ByVal variabile As Integer)
        ''' <summary>
        ''' assegnazione della variabile vari in tabella
        ''' </summary>
        ''' <param name="punrig">puntatore a riga</param>
        ''' <param name="puncol">puntatore a colonna</param>
        ''' <param name="variabile">variabile </param>
        ''' <remarks></remarks>

        'assegnazione della variabile intera all'interno della tabella
        If Not (tipo(puncol) = 0 Or tipo(puncol) = 1 Or tipo(puncol) = 2 Or tipo(puncol) = 3) Then
            MsgBox("Definizione colonna non corrispondente con il dato.", MsgBoxStyle.Exclamation, TITOLOTBL)
            Exit Sub
        End If

        datTaI(punvet_(puncol, punrig)) = variabile

    End Sub

    ''' <summary>
    ''' Real overload, for type 11 only. Pass a Double, for example 1.0 rather than 1, or the
    ''' Integer overload is chosen.
    ''' </summary>
    Public Sub rd4_assegnaVariabile(ByVal punrig As Integer, ByVal puncol As Integer, ByVal variabile As Double)
        ''' <summary>
        ''' assegnazione della variabile vari in tabella
        ''' </summary>
        ''' <param name="punrig">puntatore a riga</param>
        ''' <param name="puncol">puntatore a colonna</param>
        ''' <param name="variabile">variabile </param>
        ''' <remarks></remarks>

        'assegnazione della variabile reale all'interno della tabella
        If tipo(puncol) <> 11 Then
            MsgBox("Definizione colonna non corrispondente con il dato.", MsgBoxStyle.Exclamation, TITOLOTBL)
            Exit Sub
        End If

        datTaD(punvet_(puncol, punrig)) = variabile

    End Sub

    ''' <summary>
    ''' Text overload, for type 21 only.
    ''' </summary>
    Public Sub rd4_assegnaVariabile(ByVal punrig As Integer, ByVal puncol As Integer, ByVal variabile As String)
        ''' <summary>
        ''' assegnazione della variabile vari in tabella
        ''' </summary>
        ''' <param name="punrig">puntatore a riga</param>
        ''' <param name="puncol">puntatore a colonna</param>
        ''' <param name="variabile">variabile </param>
        ''' <remarks></remarks>

        'assegnazione della variabile stringa all'interno della tabella
        If tipo(puncol) <> 21 Then
            MsgBox("Definizione colonna non corrispondente con il dato.", MsgBoxStyle.Exclamation, TITOLOTBL)
            Exit Sub
        End If

        datTaS(punvet_(puncol, punrig)) = variabile

    End Sub

    ''' <summary>
    ''' The reading overloads mirror the assignment ones. On a type mismatch, the ByRef argument
    ''' keeps the value the caller passed in.
    ''' </summary>
    Public Sub rd5_leggiVariabile(ByVal punrig As Integer, ByVal puncol As Integer, ByRef variabile As Integer)
        ''' <summary>
        ''' legge la variabile variabile interna
        ''' </summary>
        ''' <param name="punrig">puntatore a riga</param>
        ''' <param name="puncol">puntatore a colonna</param>
        ''' <param name="variabile">variabile </param>
        ''' <remarks></remarks>

        'verifica del tipo della colonna
        If Not (tipo(puncol) = 0 Or tipo(puncol) = 1 Or tipo(puncol) = 2 Or tipo(puncol) = 3) Then
            MsgBox("Definizione colonna non corrispondente con il dato.", MsgBoxStyle.Exclamation, TITOLOTBL)
            Exit Sub
        End If

        'assegnazione della variabile intera da tabella
        variabile = datTaI(punvet_(puncol, punrig))

    End Sub

    Public Sub rd5_leggiVariabile(ByVal punrig As Integer, ByVal puncol As Integer, ByRef variabile As Double)
        ''' <summary>
        ''' legge la variabile variabile interna
        ''' </summary>
        ''' <param name="punrig">puntatore a riga</param>
        ''' <param name="puncol">puntatore a colonna</param>
        ''' <param name="variabile">variabile </param>
        ''' <remarks></remarks>

        'verifica del tipo della colonna
        If tipo(puncol) <> 11 Then
            MsgBox("Definizione colonna non corrispondente con il dato.", MsgBoxStyle.Exclamation, TITOLOTBL)
            Exit Sub
        End If

        'assegnazione della variabile reale da tabella
        variabile = datTaD(punvet_(puncol, punrig))

    End Sub

    Public Sub rd5_leggiVariabile(ByVal punrig As Integer, ByVal puncol As Integer, ByRef variabile As String)
        ''' <summary>
        ''' legge la variabile variabile interna
        ''' </summary>
        ''' <param name="punrig">puntatore a riga</param>
        ''' <param name="puncol">puntatore a colonna</param>
        ''' <param name="variabile">variabile </param>
        ''' <remarks></remarks>

        'verifica del tipo della colonna
        If tipo(puncol) <> 21 Then
            MsgBox("Definizione colonna non corrispondente con il dato.", MsgBoxStyle.Exclamation, TITOLOTBL)
            Exit Sub
        End If

        'assegnazione della variabile stringa da tabella
        variabile = datTaS(punvet_(puncol, punrig))

    End Sub

    ''' <summary>
    ''' Builds the column-to-storage mapping after all columns are defined; it has to run again
    ''' whenever a column type changes. Each typed array is split into one block per column of that
    ''' type, in column order, and integer and boolean columns share datTaI. punCtr numbers boolean
    ''' columns separately from all others. For example, types 0, 11, 3, 21 give punBlo = 0, 0, 1,
    ''' 0, punCtr = 0, 1, 0, 2, tb_punCoT = 0, 1, 3 and cb_punCoT = 2. ritorno is 0 on failure, and
    ''' the mapping may then be only partly rebuilt.
    ''' </summary>
    Public Sub rd3_assegnazionePuntatori(ByRef ritorno As Integer)
        ''' <summary>
        ''' assegnazione dei puntatori all'interno della scheda
        ''' </summary>
        ''' <remarks></remarks>

        'definizione dei puntatori 
        Dim ks As Integer
        Dim punCt_b As Integer
        Dim punCt_t As Integer

        'azzeramento dei vari contatori
        punCt_t = 0
        punCt_b = 0
        ritorno = 1

        'definizione del contatore
        nroBlI = 0
        nroBlD = 0
        nroBlS = 0

        'azzeramento del vettore che specifica la posizione dei contatori relativi all'interno delle
        'tabelle
        For ks = 0 To TB1002 - 1
            ' -1 marks a counter slot that no column uses.
            tb_punCoT(ks) = -1

        Next

        ' Every entry of cb_punCoT is reset, since the number of boolean columns is not limited
        ' here.
        For ks = 0 To TB1002
            cb_punCoT(ks) = -1

        Next

        'creazione dei puntatori
        For ks = 0 To nroCol - 1

            'verificadelle condizioni nelle quali sia possibile utilizzare la cella
            'non in lettura se si riferisce ad un campo intero non attivo
            Dim condLetInteriTrue As Integer
            ' A code 100 + x or 200 + x must refer to a column stored as integers. A reference to
            ' a real, text or still undefined column, which colTipoVariabile_ reports as 1 or 2,
            ' sets the flag.
            If colLet(ks) >= 100 And colLet(ks) < 200 Then
                'trasformo la condizione nella valurtazione assoluta del riferimento
                If colTipoVariabile_(colLet(ks) - 100) = 0 Then
                    condLetInteriTrue = 0
                Else
                    condLetInteriTrue = 1
                End If
            Else
                condLetInteriTrue = 0
            End If
            Dim condLetInteriFalse As Integer
            If colLet(ks) >= 200 And colLet(ks) < 300 Then
                'trasformo la condizione nella valurtazione assoluta del riferimento
                If colTipoVariabile_(colLet(ks) - 200) = 0 Then
                    condLetInteriFalse = 0
                Else
                    condLetInteriFalse = 1
                End If
            Else
                condLetInteriFalse = 0
            End If

            ' Or on two 0/1 integers gives a non-zero result when either check failed.
            If (condLetInteriTrue Or condLetInteriFalse) <> 0 Then
                ritorno = 0
                MsgBox("La colonna " & ks & " e' in lettura condizionata e fa riferimento ad una colonna NON di tipo interi.", MsgBoxStyle.Exclamation, "ERRORE")
                Exit Sub
            End If

            ' Block counters are reset at the start of every run, so the partial counts left by
            ' this exit do not carry over.
            If tipo(ks) = -1 Then
                'colonna non definita
                ritorno = 0
                MsgBox("Colonna non definita.", MsgBoxStyle.Exclamation, "ERRORE")
                Exit Sub

            ElseIf tipo(ks) = 0 Or tipo(ks) = 1 Or tipo(ks) = 2 Then
                'valore intero con o senza segno
                nroBlI += 1
                punBlo(ks) = nroBlI - 1
                'intero appartenente alla tabella
                punCt_t += 1
                punCtr(ks) = punCt_t - 1
                'posizione
                tb_punCoT(punCt_t - 1) = ks

            ElseIf tipo(ks) = 3 Then
                'booleano o intero
                nroBlI += 1
                punBlo(ks) = nroBlI - 1
                'intero appartenente alla tabella
                punCt_b += 1

                'definizione del puntatore del contatore
                punCtr(ks) = punCt_b - 1
                'posizione
                cb_punCoT(punCt_b - 1) = ks

            ElseIf tipo(ks) = 11 Then
                'double
                nroBlD += 1
                punBlo(ks) = nroBlD - 1
                'intero appartenente alla tabella
                punCt_t += 1
                punCtr(ks) = punCt_t - 1
                'posizione
                tb_punCoT(punCt_t - 1) = ks

            ElseIf tipo(ks) = 21 Then
                'string appartenente alla tabella
                nroBlS += 1
                punBlo(ks) = nroBlS - 1
                'intero appartenente alla tabella
                punCt_t += 1
                punCtr(ks) = punCt_t - 1
                'posizione
                tb_punCoT(punCt_t - 1) = ks

            End If
        Next

        'verifica che le impostazioni siano ottimali

        'blocchi interi 
        If nroBlI * nrorig > TB1006 Then
            ' Each block holds nrorig values, so an array needs blocks x rows slots. For example,
            ' four integer columns with 301 rows need 1204 slots, which is more than 1200.
            MsgBox("E' stato superato il numero massimo di dati (interi).", MsgBoxStyle.Exclamation, TITOLOTBL)
            ritorno = 0
            Exit Sub
        End If

        If nroBlD * nrorig > TB1007 Then
            MsgBox("E' stato superato il numero massimo di dati (double).", MsgBoxStyle.Exclamation, TITOLOTBL)
            ritorno = 0
            Exit Sub
        End If

        If nroBlS * nrorig > TB1008 Then
            MsgBox("E' stato superato il numero massimo di dati (string).", MsgBoxStyle.Exclamation, TITOLOTBL)
            ritorno = 0
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Inserts a row just after punrig, and the new row starts as a copy of row punrig. ritorno is
    ''' 0, with the table untouched, when the pointer is out of range or any capacity would be
    ''' exceeded. The work is done in two passes: first every block is widened to the new stride,
    ''' then rows are shifted inside each column.
    ''' </summary>
    Public Sub aggiungiRiga(Optional ByVal punrig As Integer = -1, Optional ByRef ritorno As Integer = 1)
        ''' <summary>
        ''' mette a disposizione una nuova riga aggiungendola appena sotto alla riga specificata
        ''' </summary>
        ''' <param name="punrig">puntatore a riga  definito come default pari a -1 in modo da porre la riga alla fine</param>
        ''' <remarks></remarks>

        Dim j As Integer
        Dim i As Integer
        Dim pu1 As Integer
        Dim pu2 As Integer

        ritorno = 1

        'definizione della posizione della nuova riga alla fine della tabella
        If punrig = -1 Then
            ' -1 means after the last row, so the new row is appended.
            punrig = nrorig - 1
        End If

        'se la tabella non contiene righe viene inserita la riga se questo è permesso 
        If nrorig = 0 Then
            ' An empty table has no stored values to move, so the count is raised without the
            ' range and capacity checks.
            nrorig += 1
            Exit Sub
        End If

        'sistemi di verifica
        If punrig < 0 OrElse punrig > nrorig - 1 Then
            ritorno = 0
            Exit Sub
        End If

        If nrorig >= TB1001 Then
            ritorno = 0
            MsgBox("E' stato raggiunto il numero massimo di righe", MsgBoxStyle.Exclamation, TITOLOTBL)
            Exit Sub
        End If

        ' Capacity is checked against the row count after the insertion.
        If (nrorig + 1) * nroBlI > TB1006 Then
            ritorno = 0
            MsgBox("E' stato raggiunto il numero massimo di dati inseribili (interi)", MsgBoxStyle.Exclamation, TITOLOTBL)
            Exit Sub
        End If

        If (nrorig + 1) * nroBlD > TB1007 Then
            ritorno = 0
            MsgBox("E' stato raggiunto il numero massimo di dati inseribili (double)", MsgBoxStyle.Exclamation, TITOLOTBL)
            Exit Sub
        End If

        If (nrorig + 1) * nroBlS > TB1008 Then
            ritorno = 0
            MsgBox("E' stato raggiunto il numero massimo di dati inseribili (string)", MsgBoxStyle.Exclamation, TITOLOTBL)
            Exit Sub
        End If

        'movimento dei dati avanti di una unita da tutti i vettori
        For i = nroBlI - 1 To 1 Step -1

            ' Blocks move from stride nrorig to nrorig + 1, so block i shifts up by i slots.
            ' Walking blocks and rows from the top down reads each value before it is overwritten.
            ' Block 0 starts at 0 either way and is skipped. For example, with 3 rows, block 2
            ' moves from 6..8 to 8..10.
            For j = nrorig - 1 To 0 Step -1
                pu2 = i * nrorig + j
                pu1 = i * (nrorig + 1) + j
                datTaI(pu1) = datTaI(pu2)
            Next

        Next

        For i = nroBlD - 1 To 1 Step -1

            For j = nrorig - 1 To 0 Step -1
                pu2 = i * nrorig + j
                pu1 = i * (nrorig + 1) + j
                datTaD(pu1) = datTaD(pu2)
            Next

        Next

        For i = nroBlS - 1 To 1 Step -1

            For j = nrorig - 1 To 0 Step -1
                pu2 = i * nrorig + j
                pu1 = i * (nrorig + 1) + j
                datTaS(pu1) = datTaS(pu2)
            Next

        Next

        'incremento turno successivo della riga
        nrorig += 1

        'fillaggio dell'ultima riga spostan
        For i = 0 To nroCol - 1

            ' With nrorig already raised, punvet_(i) gives the new block start. Rows after punrig
            ' move down one, from the bottom up, so row punrig + 1 ends up holding a copy of row
            ' punrig.
            For j = nrorig - 1 To punrig + 1 Step -1

                ' punvet_(i) + j is the same index as punvet_(i, j), and boolean columns go
                ' through the integer array.
                If tipo(i) = 0 Or tipo(i) = 1 Or tipo(i) = 2 Or tipo(i) = 3 Then datTaI(punvet_(i) + j) = datTaI(punvet_(i) + j - 1)

                If tipo(i) = 11 Then datTaD(punvet_(i) + j) = datTaD(punvet_(i) + j - 1)

                If tipo(i) = 21 Then datTaS(punvet_(i) + j) = datTaS(punvet_(i) + j - 1)

            Next
        Next

    End Sub

    ''' <summary>
    ''' Removes row punrig (the last row by default) and closes the gap. ritorno is 0 when the table
    ''' is empty or the pointer is out of range. The order matters: the shift inside each column
    ''' uses the old stride through punvet_, then blocks are compacted, and only then is nrorig
    ''' lowered.
    ''' </summary>
    Public Sub eliminaRiga(Optional ByVal punrig As Integer = -1, Optional ByRef ritorno As Integer = 1)
        ''' <summary>
        ''' elimina una riga dall'elenco senza cambiare le dimensioni della riga
        ''' </summary>
        ''' <param name="punrig">puntatore a riga eliminata</param>
        ''' <remarks></remarks>

        Dim i As Integer 'riga
        Dim j As Integer 'colonna
        Dim pa1 As Integer 'n2
        Dim pa2 As Integer 'n1
        ritorno = 1

        'l'ultima riga dell'array si elimina con un visible false
        If punrig = -1 Then
            punrig = nrorig - 1
        End If

        'verifica del puntatore a riga
        If nrorig < 1 OrElse punrig < 0 OrElse punrig > nrorig - 1 Then
            ritorno = 0
            Exit Sub
        End If


        'movimento dei dati indietro di una unita da tutte le colonne
        For i = 0 To nroCol - 1
            If tipo(i) = 0 Or tipo(i) = 1 Or tipo(i) = 2 Or tipo(i) = 3 Then
                ' For the last row this loop runs zero times, and the old last slot is dropped by
                ' the compaction below.
                For j = punrig To nrorig - 2 'in case di un'ultima riga caso correttamente risolto
                    datTaI(punvet_(i) + j) = datTaI(punvet_(i) + j + 1)
                Next
            End If

            If tipo(i) = 11 Then
                For j = punrig To nrorig - 2 'in case di un'ultima riga caso correttamente risolto
                    datTaD(punvet_(i) + j) = datTaD(punvet_(i) + j + 1)
                Next
            End If

            If tipo(i) = 21 Then
                For j = punrig To nrorig - 2 'in case di un'ultima riga caso correttamente risolto
                    datTaS(punvet_(i) + j) = datTaS(punvet_(i) + j + 1)
                Next
            End If
        Next

        'spostamento delle righe all'interno del vettore
        For i = 1 To nroBlI - 1

            ' Blocks move down to stride nrorig - 1, block i by i slots, so walking upward reads
            ' each value before it is overwritten; block 0 already starts at 0. For example, with
            ' 4 rows, block 1 moves from 4..6 to 3..5, and its old last slot 7 is dropped.
            For j = 0 To nrorig - 2
                pa1 = i * nrorig + j
                pa2 = i * (nrorig - 1) + j
                datTaI(pa2) = datTaI(pa1)
            Next
        Next

        For i = 1 To nroBlD - 1

            For j = 0 To nrorig - 2
                pa1 = i * nrorig + j
                pa2 = i * (nrorig - 1) + j
                datTaD(pa2) = datTaD(pa1)
            Next
        Next

        For i = 1 To nroBlS - 1

            For j = 0 To nrorig - 2
                pa1 = i * nrorig + j
                pa2 = i * (nrorig - 1) + j
                datTaS(pa2) = datTaS(pa1)
            Next
        Next

        'cancella l'ultima riga e la fa scomparire
        nrorig -= 1

    End Sub

    ''' <summary>
    ''' Maps a column type to its storage array: 0 for datTaI, 1 for datTaD, and 2 for everything
    ''' else, including text and undefined (-1) columns.
    ''' </summary>
    Public Function colTipoVariabile_(ByVal pcd As Integer) As Integer
        ''' <summary>
        ''' resitusce la valutazione della tipolo gia di variabile assegnata
        ''' </summary>
        ''' <param name="pcd">puntatore a tabella</param>
        ''' <returns>0 dati interi 1 dati Double 2 dati stringa</returns>
        ''' <remarks></remarks>

        If tipo(pcd) = 0 Or tipo(pcd) = 1 Or tipo(pcd) = 2 Or tipo(pcd) = 3 Then
            Return 0
        ElseIf tipo(pcd) = 11 Then
            Return 1
        Else
            Return 2
        End If

    End Function

    ''' <summary>
    ''' Returns 1 when the column code is 1 or the row is locked. Codes 100 + x and 200 + x read
    ''' integer column x in the same row; for example, code 103 locks the cell when column 3 holds a
    ''' non-zero value, and code 203 locks it when column 3 holds 0. Any other code, 0 included,
    ''' leaves the cell editable.
    ''' </summary>
    Public Function cellaSoloLettura_(ByVal prd As Integer, ByVal pcd As Integer) As Integer
        ''' <summary>
        ''' determina la possibilità di utilizzo della cella a seconda della condizione richiesta
        ''' </summary>
        ''' <param name="prd">puntatore a riga</param>
        ''' <param name="pcd">puntatore a colonna</param>
        ''' <returns>la risposta è formata da un valore booleano 
        ''' 1 cella bloccata
        ''' 0 cella non bloccata</returns>
        ''' <remarks></remarks>

        'valutazione del blocco della colonna o della riga
        If colLet(pcd) = 1 Or rigLet(prd) = 1 Then
            Return 1
        End If

        'valutazione dello stato condizionato della colonna in funzione della collononna di riferimento
        If colLet(pcd) >= 100 And colLet(pcd) < 200 Then

            'valutazione della condizione comune quella positiva 
            If datTaI(punvet_(colLet(pcd) - 100, prd)) <> 0 Then
                Return 1
            End If


        ElseIf colLet(pcd) >= 200 And colLet(pcd) < 300 AndAlso datTaI(punvet_(colLet(pcd) - 200, prd)) = 0 Then

            'valutazione della condizione negativa 
            Return 1

        End If

        'in tutti gli altri casi di condizione utilizzabilittà 
        Return 0


    End Function
    ''' <summary>
    ''' Each typed array stores columns as consecutive blocks of nrorig rows, so cell (column, row)
    ''' sits at punBlo(column) x nrorig + row. For example, with 5 rows, row 3 of integer block 2 is
    ''' datTaI(13). The row must be below nrorig, otherwise the index falls into the next block.
    ''' Called with only the column, it returns the block start.
    ''' </summary>
    Public Function punvet_(ByVal puncoD As Integer, Optional ByVal punriD As Integer = 0) As Integer
        ''' <summary>
        ''' definisce la funzione che collega riga e colonna al rispettivo puntatore all'interno del vettore coordinate
        ''' </summary>
        ''' <param name="puncoD">puntatore a colonna</param>
        ''' <param name="punriD">puntatore a riga</param>
        ''' <returns>il risultato è un puntatore a vettore dato</returns>
        ''' <remarks></remarks>
        Return punBlo(puncoD) * nrorig + punriD
    End Function


End Class
