Imports System.IO
Imports VarBan.VarieBanali
Imports p_leggi3D
Imports profili.legProf_cond
Imports daltedor

Module imporSezio_cond
    Public Const IMS001 As Integer = 20
    Public Const IMS002 As Integer = 100

    Private TITOLOLOC As String = "IMPORTA SEZIONI"


    '    ***************************************************************************
    'iz4_SezioniUtenteEsistenza : Totale record sezione utente
    '             |
    '             | At modulo imporSezio_cond di libreria p_impo
    '             |
    '    ***************************************************************************
    Public Sub iz4_SezioniUtenteEsistenza( _
                             ByVal nomfil As String, _
                             ByRef nroSez As Integer, _
                             Optional ByRef ritorno As Integer = 1)

        ' Parametri in uscita : variabili integer
        '                       1 - Ritorno con valore 1 se operazione andata OK 
        '                           oppure
        '                           ritornato assegnato a valori diversi da 1 
        '                           se operazione fallita.

        ' Parametri di ritorno
        '                       2 - numero di sezioni utente (record) trovate
        '                           nel file nomfil.

        Dim fin As StreamReader

        Dim linea As String


        ritorno = 1
        nroSez = 0

        ' A missing file is not a failure: ritorno stays 1 and nroSez stays 0.
        If Dir(nomfil) = "" Then Exit Sub

        Try

            fin = New StreamReader(nomfil)

            linea = fin.ReadLine
            ' Only the header line is read; the count is whatever it states.
            nroSez = Valore_(linea, " ")

            fin.Close()


        Catch ex As Exception

            ' Failure is silent here, ritorno 0 with no message; the caller must report it.
            ritorno = 0
            If Not fin Is Nothing Then
                fin.Close()
            End If

        End Try

    End Sub


    '    ***************************************************************************
    'iz4_SezioniSezio3DEsistenza : Totale record sezione utente
    '             |
    '             | At modulo imporSezio_cond di libreria p_impo
    '             |
    '    ***************************************************************************
    Public Sub iz4_SezioniSezio3DEsistenza( _
                             ByVal nomfil As String, _
                             ByRef nroSez As Integer, _
                             Optional ByRef ritorno As Integer = 1)

        ' Parametri in uscita : variabili integer
        '                       1 - Ritorno con valore 1 se operazione andata OK 
        '                           oppure
        '                           ritornato assegnato a valori diversi da 1 
        '                           se operazione fallita.

        ' Parametri di ritorno
        '                       2 - numero di sezioni utente (record) trovate
        '                           nel file nomfil.

        Dim fin As StreamReader

        Dim linea As String


        ritorno = 1
        nroSez = 0

        ' As above, a missing file returns ritorno 1 with zero sections.
        If Dir(nomfil) = "" Then Exit Sub

        Try

            fin = New StreamReader(nomfil)

            linea = fin.ReadLine
            nroSez = Valore_(linea, " ")

            fin.Close()


        Catch ex As Exception

            ritorno = 0
            If Not fin Is Nothing Then
                fin.Close()
            End If

        End Try

    End Sub
    '    ***************************************************************************
    'iz4_SezioniAste3DEsistenza : Totale record sezione utente
    '             |
    '             | At modulo imporSezio_cond di libreria p_impo
    '             |
    '    ***************************************************************************
    Public Sub iz4_SezioniAste3DEsistenza( _
                             ByVal dlav As String, _
                             ByRef nroSez As Integer, _
                             Optional ByRef ritorno As Integer = 1)

        ' Parametri in uscita : variabili integer
        '                       1 - Ritorno con valore 1 se operazione andata OK 
        '                           oppure
        '                           ritornato assegnato a valori diversi da 1 
        '                           se operazione fallita.

        ' Parametri di ritorno
        '                       2 - numero di sezioni utente (record) trovate
        '                           nel file nomfil.
        Dim nroLet(0) As Integer
        Dim NomLet(0) As String
        ritorno = 1
        nroSez = 0


        ' Without struttur.str the count is zero and ritorno stays 1.
        If Dir(dlav & "\struttur.str") = "" Then Exit Sub

        ' The one-element arrays only fill the parameter list; only nroSez and ritorno are used.
        LeggiElemStr_cond.LeggiStrParziale(dlav, nroSez, nroLet, NomLet, "(ASTE_NUMERO)", ritorno)


    End Sub
    '    ***************************************************************************
    'iz4_SezioniProfilarioEsistenza : Totale record sezione Profilario
    '             |
    '             | At modulo imporSezio_cond di libreria p_impo
    '             |
    '    ***************************************************************************
    Public Sub iz4_SezioniProfilarioEsistenza( _
                             ByVal dCus As String, _
                             ByRef nroSez As Integer, _
                             Optional ByRef ritorno As Integer = 1)

        ' Parametri in uscita : variabili integer
        '                       1 - Ritorno con valore 1 se operazione andata OK 
        '                           oppure
        '                           ritornato assegnato a valori diversi da 1 
        '                           se operazione fallita.

        ' Parametri di ritorno
        '                       2 - numero di sezioni profilario (record) trovate
        '                           nel file nomfil.

        Dim ProfiliNomi(0 To 0) As String

        ritorno = 1
        nroSez = 0

        ' ProfiliNomi is a one-element placeholder; only nroSez and ritorno are used afterwards.
        leggiNomiProfili(dCus & "\prof_pro", nroSez, ProfiliNomi, "", 1, ritorno)

    End Sub

    '    ***************************************************************************
    'iz4_SezioniUtenteElenco : Elenco record sezione utente
    '             |
    '             | At modulo imporSezio_cond di libreria p_impo
    '             |
    '    ***************************************************************************
    Public Sub iz4_SezioniUtenteElenco( _
                             ByVal nomfil As String, _
                             ByRef nroSez As Integer, _
                             ByVal nomSez() As String, _
                             Optional ByRef ritorno As Integer = 1)

        ' Parametri in uscita : variabili integer
        '                       1 - Ritorno con valore 1 se operazione andata OK 
        '                           oppure
        '                           ritornato assegnato a valori diversi da 1 
        '                           se operazione fallita.

        ' Parametri di ritorno
        '                       2 - numero di sezioni di utente (record) trovate
        '                           nel file nomfil.

        ' Parametri di ritorno / I / O
        '                       3 - nome vettore nomsez che contiene tutti i
        '                           nomi di sezione leggibile dal file nomfil


        Dim i, j, k, n, nplin As Integer
        Dim fin As StreamReader

        Dim linea As String

        ritorno = 1
        nroSez = 0

        If Dir(nomfil) = "" Then Exit Sub

        Try
            fin = New StreamReader(nomfil)


            'prendo il numero delle sezioni presenti nel database
            linea = fin.ReadLine
            nroSez = Valore_(linea, " ")

            'scrivo il nome delle sezioni nel vettore di stringhe nomsez()
            For i = 0 To nroSez - 1
                ' Record layout: name line, one skipped line, contour count, then for each contour
                ' a vertex count and that many vertex lines. After that come three lines whose
                ' third is a count n, n groups of four lines, and two closing lines. This sequence
                ' must match the one in iz4_SezioniUtenteLeggi line for line, or every later name
                ' comes from the wrong line. nomSez must already hold at least as many elements as
                ' the header count.
                nomSez(i) = Trim(fin.ReadLine)
                linea = fin.ReadLine
                linea = fin.ReadLine
                n = Valore_(linea, " ")
                For j = 0 To n - 1
                    linea = fin.ReadLine
                    nplin = Valore_(linea, " ")
                    For k = 0 To nplin - 1
                        linea = fin.ReadLine
                    Next k
                Next j

                linea = fin.ReadLine
                linea = fin.ReadLine
                linea = fin.ReadLine
                n = Valore_(linea, " ")
                For j = 0 To n - 1
                    linea = fin.ReadLine
                    linea = fin.ReadLine
                    linea = fin.ReadLine
                    linea = fin.ReadLine
                Next j
                linea = fin.ReadLine
                linea = fin.ReadLine
            Next i

            fin.Close()

        Catch ex As Exception

            ritorno = 0
            If Not fin Is Nothing Then
                fin.Close()
            End If
            ' Listing failures are reported to the user as well as through ritorno.
            MsgBox("nome file : " & nomfil & vbCr & _
                   "Try: " & ex.Message, MsgBoxStyle.Exclamation, "ERRORE IN LETTURA FILE")
        End Try


    End Sub
    '    ***************************************************************************
    'iz4_SezioniSezio3DElenco : Elenco record sezione associate agli elementi 3D.
    '             |
    '             | At modulo imporSezio_cond di libreria p_impo
    '             |
    '    ***************************************************************************
    Public Sub iz4_SezioniSezio3DElenco( _
                             ByVal dlav As String, _
                             ByRef nroSez As Integer, _
                             ByVal nomSez() As String, _
                             Optional ByRef ritorno As Integer = 1)

        ' Parametri in uscita : variabili integer
        '                       1 - Ritorno con valore 1 se operazione andata OK 
        '                           oppure
        '                           ritornato assegnato a valori diversi da 1 
        '                           se operazione fallita.

        ' Parametri di ritorno
        '                       2 - numero di sezioni di utente (record) trovate
        '                           nel file nomfil.

        ' Parametri di ritorno / I / O
        '                       3 - nome vettore nomsez che contiene tutti i
        '                           nomi di sezione leggibile dal file nomfil

        ritorno = 1
        nroSez = 0

        Dim i As Integer

        ' Without the sezioni_ file the list is empty and ritorno stays 1.
        If Dir(dlav & "\sezioni_") = "" Then Exit Sub

        ' Leggi il numero delle sezioni
        Dim lesez3 As New LegSez
        lesez3.legsez(dlav, ritorno)
        If ritorno = 0 Then Exit Sub
        nroSez = lesez3.numero_sez

        'scrivo il nome delle sezioni nel vettore di stringhe nomsez()
        For i = 0 To nroSez - 1
            nomSez(i) = "S" & lesez3.nome_sez(i)
            ' Builds a fixed 7-character code column before the description. Example: nome_sez 12
            ' with an R section d0=50, d1=30 gives "S12     (R 50X30)". Names longer than 7
            ' characters make Space's count negative.
            nomSez(i) += Space(7 - Len(nomSez(i))) + " (" + iz4_sezio3Ddescrizione_(lesez3, i) + ")"
        Next i


    End Sub

    '    *****************************************************************
    '     iz4_SezioniAste3DElenco :   Elenco record sezioni in associazione
    '            |                    agli elementi-asta del modello 3D.                 
    '            |                                   
    '    *****************************************************************
    Public Sub iz4_SezioniAste3DElenco( _
                        ByVal dLav As String, _
                        ByRef nroSez As Integer, _
                        ByVal nomSez() As String, _
                        Optional ByRef ritorno As Integer = 1)


        ' Parametri ritornati : Integer ( modulo e routine )
        '                      1 - nroSez  -> numero delle sezioni contenute nella ditta
        '                                     dalla quale leggere l'archivio sezione.
        '                      2 - nomSez  -> Vettore contenente il nome di ogni 
        '                                     singola sezione, la stringa di descrizione
        '                                     e il tipo

        Dim nrolet(0) As Integer
        Dim nomd As String
        Dim nome As Integer
        Dim codseq As Integer
        Dim i As Integer
        nomd = ""
        ' Each entry is expected as key=value pairs separated by "|", with keys "nome" and
        ' "sezione".
        LeggiElemStr_cond.LeggiStrParziale(dLav, nroSez, nrolet, nomSez, "(ASTE_INFO)", ritorno)
        If ritorno = 0 Then Exit Sub

        For i = 0 To nroSez - 1
            estraistringadatesto_(nomSez(i), "nome", nomd, "=", "|", 0)
            nome = Val(nomd)
            estraistringadatesto_(nomSez(i), "sezione", nomd, "=", "|", 0)
            codseq = Val(nomd)
            nomSez(i) = nome
            ' Zero-padding the element number to six digits makes text order follow numeric order.
            ' Example: nome 42, sezione 3 gives "000042 3". Element numbers longer than six digits
            ' make StrDup's count negative, which it rejects.
            nomSez(i) = StrDup(6 - Len(nomSez(i)), "0") & _
                            nome & " " & _
                            codseq

        Next

        ordinavettore(nroSez, nomSez)
        For i = 0 To nroSez - 1
            nome = Valore_(nomSez(i), " ")
            codseq = Valore_(nomSez(i), " ")
            nomSez(i) = "A" & nome
            ' Section indices are zero-based in the model and shown one-based. Example: "000042 3"
            ' becomes "A42    S4". The number must fit in the 7-character column, because Space
            ' rejects a negative count.
            nomSez(i) += Space(7 - Len(nomSez(i))) + "S" & (codseq + 1)

        Next

    End Sub
    '    *****************************************************************
    '     iz4_SezioniProfilarioElenco :   Elenco record sezioni nell'archivio
    '            |                        profilario.
    '            |
    '    *****************************************************************
    Public Sub iz4_SezioniProfilarioElenco( _
                ByVal dCus As String, _
                ByRef nroSez As Integer, _
                ByVal nomSez() As String, _
                Optional ByRef ritorno As Integer = 1)


        leggiNomiProfili(dCus & "\prof_pro", nroSez, nomSez, "", 0, ritorno)
        If ritorno = 0 Then Exit Sub

    End Sub

    '    *****************************************************************
    '     iz4_SezioniProfilarioLeggi :   Legge un record dal database profilario
    '            |                       
    '            |                       
    '            |
    '    *****************************************************************
    Public Sub iz4_SezioniProfilarioLeggi( _
                             ByVal nomfil As String, _
                             ByVal ds1 As sezioni_database, _
                             ByVal sezcer As String, _
                             Optional ByRef ritorno As Integer = 1)

        ' Parametri in uscita : variabili integer
        '                       1 - Ritorno con valore 1 se operazione andata OK 
        '                           oppure
        '                           ritornato assegnato a valori diversi da 1 
        '                           se operazione fallita.

        ' Parametri in uscita : file di testo
        '                       2 - file di testo che contiene tutte le sezioni
        '                           che saranno lette dal programma.

        ' Parametri in ingresso 
        '                       3 - sezcer , il nome della sezione che sia ha
        '                                    intenzione di acquisire. 
        '                       4 - viene fornito il nome della sezione da
        '                           leggere attraverso il dato in input 3
        '                           Nel caso il nome cercato dovesse venir
        '                           pero intercattato in precedenza, le routine 
        '                           riscriveranno su questo parametro il nuovo
        '                           nome trovato.

        ' Parametri in uscita : elementi della classe di sezioni

        If Len(sezcer) > 1 Then
            ' sezcer is ByVal, so the stripped name stays local and the caller's string keeps its
            ' "P_".
            If Left$(sezcer, 2) = "P_" Then sezcer = Right$(sezcer, Len(sezcer) - 2)
        End If

        'legge profilo dal file.pro
        importaProfilo(nomfil, sezcer, ds1.se2_nroCon, ds1.se2_NroVer, ds1.se2_Zver, ds1.se2_Yver, ds1.se2_Rver, ritorno)

        If ritorno = 0 Then Exit Sub

        ds1.se2_tipo = sezcer
        ' se2_tipo holds the bare name and the description restores the prefix. Example: "P_ABC"
        ' gives tipo "ABC" and descr "P_ABC". On failure both fields are left as they were.
        ds1.se2_descr = "P_" & ds1.se2_tipo

    End Sub
    Public Sub iz4_SezioniUtenteLeggi( _
                       ByVal nomfil As String, _
                       ByVal ds1 As sezioni_database, _
                       ByRef sezcer As String, _
                       Optional ByRef ritorno As Integer = 1)

        ' Parametri in uscita : variabili integer
        '                       1 - Ritorno con valore 1 se operazione andata OK 
        '                           oppure
        '                           ritornato assegnato a valori diversi da 1 
        '                           se operazione fallita.

        ' Parametri in uscita : file di testo
        '                       2 - file di testo che contiene tutte le sezioni
        '                           che saranno lette dal programma.

        ' Parametri in ingresso 
        '                       3 - sezcer , il nome della sezione che sia ha
        '                                    intenzione di acquisire. 
        '                       4 - viene fornito il nome della sezione da
        '                           leggere attraverso il dato in input 3
        '                           Nel caso il nome cercato dovesse venir
        '                           pero intercattato in precedenza, le routine 
        '                           riscriveranno su questo parametro il nuovo
        '                           nome trovato.

        ' Parametri in uscita : elementi della classe di sezioni

        Dim fin As StreamReader
        Dim linea As String

        Dim i, j, k, n As Integer

        ritorno = 1
        Try

            ' There is no existence check here, so a missing file ends in the Catch with message
            ' ME001 and ritorno 0.
            fin = New StreamReader(nomfil)

            linea = fin.ReadLine
            n = Valore_(linea, " ")

            For i = 0 To n - 1

                ' Each record is loaded into ds1 before its name is tested, so ds1 is overwritten
                ' on every pass. When nothing matches, ds1 keeps the last record of the file while
                ' ritorno is 0. ds1's arrays must fit the contours and vertices of every record
                ' read, not only the one sought. An overflow ends in the Catch.
                ds1.se2_tipo = Trim$(fin.ReadLine)

                linea = fin.ReadLine
                linea = fin.ReadLine
                ds1.se2_nroCon = Valore_(linea, " ")
                For j = 0 To ds1.se2_nroCon - 1
                    linea = fin.ReadLine
                    ds1.se2_NroVer(j) = Valore_(linea, " ")
                    For k = 0 To ds1.se2_NroVer(j) - 1
                        linea = fin.ReadLine
                        ' Each call is expected to take the next field of the same line, so the
                        ' order z, y, radius must follow the file.
                        ds1.se2_Zver(j, k) = Valore_(linea, " ")
                        ds1.se2_Yver(j, k) = Valore_(linea, " ")

                        ds1.se2_Rver(j, k) = Val(Valore_(linea, " "))
                    Next k
                Next j

                ' Names are compared exactly as trimmed from the file. iz4_SezioniSezio3DLeggi
                ' passes the full type with its "U_" or "G_" prefix, so records in sezio_ut must
                ' carry that prefix to be found.
                If ds1.se2_tipo = sezcer Then
                    fin.Close()
                    GoTo impoUtente1
                End If


                linea = fin.ReadLine
                linea = fin.ReadLine
                linea = fin.ReadLine
                ' The For bound on i was fixed when the loop started, so reusing n here for the
                ' group count does not change how many records are scanned.
                n = Valore_(linea, " ")
                For j = 0 To n - 1
                    linea = fin.ReadLine
                    linea = fin.ReadLine
                    linea = fin.ReadLine
                    linea = fin.ReadLine
                Next j
                linea = fin.ReadLine
                linea = fin.ReadLine
            Next i

            fin.Close()
            ritorno = 0
            MsgBox("Sezione utente non trovata.", MsgBoxStyle.Exclamation, _
                   TITOLOLOC)
            Exit Sub

        Catch ex As Exception

            ritorno = 0
            If Not fin Is Nothing Then
                fin.Close()
            End If
            MsgBox("nome file : " & nomfil & vbCr & _
                   "Try: " & ex.Message, MsgBoxStyle.Exclamation, "ERRORE IN LETTURA FILE (ME001)")
            Exit Sub
        End Try

impoUtente1:

        ' Reached only through the GoTo on a match; the not-found and error paths leave se2_descr
        ' untouched.
        ds1.se2_descr = ds1.se2_tipo

    End Sub

    '************************************************************************************
    'iz4_SezioniSezio3DLeggi :
    '                        |
    '                        | Lettura dell'archivio 3D per la sezione n-riga del 
    '                        | database in cui il nome della sezione e' num.
    '************************************************************************************
    '
    Public Sub iz4_SezioniSezio3DLeggi( _
                             ByVal dlav As String, _
                             ByVal dcus As String, _
                             ByVal ds1 As sezioni_database, _
                             ByVal punsez As Integer, _
                             ByRef ritorno As Integer)


        ' Parametri ritornati, Integer ( ritornati dalla specifica funzione )
        '                      1 - ritorno 

        ' Leggi il numero delle sezioni
        Dim lesez3 As New LegSez
        ' The whole sezioni_ archive is read on every call; punsez must index a section inside it.
        lesez3.legsez(dlav, ritorno)
        ' The prefix picks the source. "U_" reads the job's own sezio_ut, "G_" reads the one in
        ' dcus, and "P_" reads the profile catalogue. Any other type is built from its dimensions.
        If ritorno = 0 Then Exit Sub

        ' Verifica se il tipo e' del profilario
        If Left$(lesez3.tipo_sez(punsez), 2) = "U_" Then
            ' ...letto dal sezio_ut locale
            iz4_SezioniUtenteLeggi(dlav & "\sezio_ut", _
                   ds1, _
                   lesez3.tipo_sez(punsez), _
                   ritorno)
            If ritorno = 0 Then Exit Sub

        ElseIf Left$(lesez3.tipo_sez(punsez), 2) = "G_" Then
            '    ...letto dal sezio_ut di ditta
            iz4_SezioniUtenteLeggi(dcus & "\sezio_ut", _
                   ds1, _
                   lesez3.tipo_sez(punsez), _
                   ritorno)
            If ritorno = 0 Then Exit Sub

        ElseIf Left$(lesez3.tipo_sez(punsez), 2) = "P_" Then
            ' ...letto dall'archivio sezione del profilario
            iz4_SezioniProfilarioLeggi(dcus & "\prof_pro", _
                   ds1, _
                   lesez3.tipo_sez(punsez), _
                   ritorno)
            If ritorno = 0 Then Exit Sub

        Else
            'provvede a decodificare la sezione in una di contorni e fori
            iz4_Sezio3Decodifica(lesez3, punsez, ds1, ritorno)
            If ritorno = 0 Then Exit Sub

        End If


    End Sub
    Public Function iz4_sezio3Ddescrizione_(ByVal s3d1 As LegSez, ByVal punsez As Integer) As String

        ' Shows d0 then d1, the extents along Y and Z. Example: d0=50, d1=30 gives "R 50X30".
        If s3d1.tipo_sez(punsez) = "R" Then
            iz4_sezio3Ddescrizione_ = "R " & s3d1.dimens_sez(punsez, 0) & "X" & _
                                             s3d1.dimens_sez(punsez, 1)


        ElseIf s3d1.tipo_sez(punsez) = "B" Then
            ' Order is d1/d5/d3 X d0/d2/d4, the same dimensions used for the box's outer size and
            ' walls in iz4_Sezio3Decodifica.
            Return "B " & s3d1.dimens_sez(punsez, 1) & "/" & s3d1.dimens_sez(punsez, 5) & "/" & s3d1.dimens_sez(punsez, 3) & _
                                    "X" & s3d1.dimens_sez(punsez, 0) & "/" & s3d1.dimens_sez(punsez, 2) & "/" & s3d1.dimens_sez(punsez, 4)


        ElseIf s3d1.tipo_sez(punsez) = "T" Then
            ' Order is d1/d3 X d0/d2: flange width and web width, then overall depth and flange
            ' thickness.
            Return "T " & s3d1.dimens_sez(punsez, 1) & "/" & s3d1.dimens_sez(punsez, 3) & "X" & s3d1.dimens_sez(punsez, 0) & "/" & s3d1.dimens_sez(punsez, 2)


        Else
            ' Types without a format are shown as their bare type letter or name.
            Return s3d1.tipo_sez(punsez)
        End If


    End Function

    '************************************************************************************
    'iz4_Sezio3Decodifica :
    '                             |
    '                             | Tale routine decodifica una sezione formata dall'insieme
    '                             | dle tipo base e dalle quote numeriche in un dominio 2D 
    '************************************************************************************
    '
    Public Sub iz4_Sezio3Decodifica( _
                             ByVal s3d1 As LegSez, _
                             ByVal punsez As Integer, _
                             ByVal ds1 As sezioni_database, _
                             ByRef ritorno As Integer)


        ' Parametri ritornati, Integer ( ritornati dalla specifica funzione )
        '                      1 - ritorno 


        ritorno = 1
        ' One contour unless the shape sets more; only B and H set two.
        ds1.se2_nroCon = 1

        Dim i As Integer
        Dim j As Integer
        ' Radii are cleared first because ds1 may still hold radii from an earlier read.
        ' Straight-edged shapes below never set them and would otherwise inherit fillets.
        For i = 0 To UBound(ds1.se2_Rver, 1)
            For j = 0 To UBound(ds1.se2_Rver, 2)
                ds1.se2_Rver(i, j) = 0
            Next j
        Next i

        If s3d1.tipo_sez(punsez) = "R" Then
            ' -------------------------------------
            '               RETTANGOLO       
            ' -------------------------------------
            ds1.se2_tipo = "RETTANGOLARE"

            ds1.se2_NroVer(0) = 4

            ' Polygons are centred on Z=0 and stand on Y=0, with d1 along Z and d0 along Y.
            ' Example: d0=50, d1=30 gives (-15,50), (15,50), (15,0), (-15,0).
            ds1.se2_Zver(0, 0) = -s3d1.dimens_sez(punsez, 1) / 2
            ds1.se2_Yver(0, 0) = s3d1.dimens_sez(punsez, 0)

            ds1.se2_Zver(0, 1) = s3d1.dimens_sez(punsez, 1) / 2
            ds1.se2_Yver(0, 1) = s3d1.dimens_sez(punsez, 0)

            ds1.se2_Zver(0, 2) = s3d1.dimens_sez(punsez, 1) / 2
            ds1.se2_Yver(0, 2) = 0

            ds1.se2_Zver(0, 3) = -s3d1.dimens_sez(punsez, 1) / 2
            ds1.se2_Yver(0, 3) = 0


        ElseIf s3d1.tipo_sez(punsez) = "B" Then
            ' -------------------------------------
            '        A CASSONE  
            ' -------------------------------------
            ds1.se2_tipo = "a CASSONE"

            ' The outer box plus one hole: d5 and d3 are the side walls at -Z and +Z, and d2 and
            ' d4 are the top and bottom walls.
            ds1.se2_nroCon = 2
            ds1.se2_NroVer(0) = 4
            ds1.se2_NroVer(1) = 4

            ds1.se2_Zver(0, 0) = -s3d1.dimens_sez(punsez, 1) / 2
            ds1.se2_Yver(0, 0) = s3d1.dimens_sez(punsez, 0)

            ds1.se2_Zver(0, 1) = s3d1.dimens_sez(punsez, 1) / 2
            ds1.se2_Yver(0, 1) = s3d1.dimens_sez(punsez, 0)

            ds1.se2_Zver(0, 2) = s3d1.dimens_sez(punsez, 1) / 2
            ds1.se2_Yver(0, 2) = 0

            ds1.se2_Zver(0, 3) = -s3d1.dimens_sez(punsez, 1) / 2
            ds1.se2_Yver(0, 3) = 0



            ' The hole is listed the opposite way round from the outer ring: top left, bottom
            ' left, bottom right, top right. That is why the indices are filled as 0, 3, 2, 1.
            ' Example: d0=200, d1=100, d2=d4=10, d3=d5=8 gives (-42,190), (-42,10), (42,10),
            ' (42,190).
            ds1.se2_Zver(1, 0) = -s3d1.dimens_sez(punsez, 1) / 2 + s3d1.dimens_sez(punsez, 5)
            ds1.se2_Yver(1, 0) = s3d1.dimens_sez(punsez, 0) - s3d1.dimens_sez(punsez, 2)

            ds1.se2_Zver(1, 3) = s3d1.dimens_sez(punsez, 1) / 2 - s3d1.dimens_sez(punsez, 3)
            ds1.se2_Yver(1, 3) = s3d1.dimens_sez(punsez, 0) - s3d1.dimens_sez(punsez, 2)

            ds1.se2_Zver(1, 2) = s3d1.dimens_sez(punsez, 1) / 2 - s3d1.dimens_sez(punsez, 3)
            ds1.se2_Yver(1, 2) = s3d1.dimens_sez(punsez, 4)


            ds1.se2_Zver(1, 1) = -s3d1.dimens_sez(punsez, 1) / 2 + s3d1.dimens_sez(punsez, 5)
            ds1.se2_Yver(1, 1) = s3d1.dimens_sez(punsez, 4)


        ElseIf s3d1.tipo_sez(punsez) = "T" Then
            ' -------------------------------------
            '         A  T 
            ' -------------------------------------
            ds1.se2_tipo = "a T"

            ' The flange spans d1 with thickness d2, and the centred web is d3 wide. Example:
            ' d0=400, d1=300, d2=50, d3=100 gives (-150,400), (150,400), (150,350), (50,350),
            ' (50,0), (-50,0), (-50,350), (-150,350).
            ds1.se2_NroVer(0) = 8

            ds1.se2_Zver(0, 0) = -s3d1.dimens_sez(punsez, 1) / 2
            ds1.se2_Yver(0, 0) = s3d1.dimens_sez(punsez, 0)

            ds1.se2_Zver(0, 1) = s3d1.dimens_sez(punsez, 1) / 2
            ds1.se2_Yver(0, 1) = s3d1.dimens_sez(punsez, 0)

            ds1.se2_Zver(0, 2) = s3d1.dimens_sez(punsez, 1) / 2
            ds1.se2_Yver(0, 2) = s3d1.dimens_sez(punsez, 0) - s3d1.dimens_sez(punsez, 2)

            ds1.se2_Zver(0, 3) = s3d1.dimens_sez(punsez, 3) / 2
            ds1.se2_Yver(0, 3) = s3d1.dimens_sez(punsez, 0) - s3d1.dimens_sez(punsez, 2)

            ds1.se2_Zver(0, 4) = s3d1.dimens_sez(punsez, 3) / 2
            ds1.se2_Yver(0, 4) = 0

            ds1.se2_Zver(0, 5) = -s3d1.dimens_sez(punsez, 3) / 2
            ds1.se2_Yver(0, 5) = 0

            ds1.se2_Zver(0, 6) = -s3d1.dimens_sez(punsez, 3) / 2
            ds1.se2_Yver(0, 6) = s3d1.dimens_sez(punsez, 0) - s3d1.dimens_sez(punsez, 2)

            ds1.se2_Zver(0, 7) = -s3d1.dimens_sez(punsez, 1) / 2
            ds1.se2_Yver(0, 7) = s3d1.dimens_sez(punsez, 0) - s3d1.dimens_sez(punsez, 2)

        ElseIf s3d1.tipo_sez(punsez) = "I" Then
            ' -------------------------------------
            '         A  I o H 
            ' -------------------------------------
            ds1.se2_tipo = "a I"

            ' d1 is the top flange width, d3 the top flange thickness, d4 the web thickness, d5
            ' the bottom flange thickness and d2 the bottom flange width.
            ds1.se2_NroVer(0) = 12
            ds1.se2_Zver(0, 0) = -s3d1.dimens_sez(punsez, 1) / 2
            ds1.se2_Yver(0, 0) = s3d1.dimens_sez(punsez, 0)

            ds1.se2_Zver(0, 1) = s3d1.dimens_sez(punsez, 1) / 2
            ds1.se2_Yver(0, 1) = s3d1.dimens_sez(punsez, 0)

            ds1.se2_Zver(0, 2) = s3d1.dimens_sez(punsez, 1) / 2
            ds1.se2_Yver(0, 2) = s3d1.dimens_sez(punsez, 0) - s3d1.dimens_sez(punsez, 3)

            ds1.se2_Zver(0, 3) = s3d1.dimens_sez(punsez, 4) / 2
            ds1.se2_Yver(0, 3) = s3d1.dimens_sez(punsez, 0) - s3d1.dimens_sez(punsez, 3)

            ds1.se2_Zver(0, 4) = s3d1.dimens_sez(punsez, 4) / 2
            ds1.se2_Yver(0, 4) = s3d1.dimens_sez(punsez, 5)

            ds1.se2_Zver(0, 5) = s3d1.dimens_sez(punsez, 2) / 2
            ds1.se2_Yver(0, 5) = s3d1.dimens_sez(punsez, 5)

            ds1.se2_Zver(0, 6) = s3d1.dimens_sez(punsez, 2) / 2
            ds1.se2_Yver(0, 6) = 0

            ' Vertices 7 to 11 mirror 6 back to 2 across Z=0, so they must be written after those.
            ' Example: d0=300, d1=d2=150, d3=d5=10, d4=7 gives (-75,300), (75,300), (75,290),
            ' (3.5,290), (3.5,10), (75,10), (75,0), then (-75,0), (-75,10), (-3.5,10), (-3.5,290),
            ' (-75,290).
            ds1.se2_Zver(0, 7) = -ds1.se2_Zver(0, 6)
            ds1.se2_Yver(0, 7) = ds1.se2_Yver(0, 6)

            ds1.se2_Zver(0, 8) = -ds1.se2_Zver(0, 5)
            ds1.se2_Yver(0, 8) = ds1.se2_Yver(0, 5)

            ds1.se2_Zver(0, 9) = -ds1.se2_Zver(0, 4)
            ds1.se2_Yver(0, 9) = ds1.se2_Yver(0, 4)

            ds1.se2_Zver(0, 10) = -ds1.se2_Zver(0, 3)
            ds1.se2_Yver(0, 10) = ds1.se2_Yver(0, 3)


            ds1.se2_Zver(0, 11) = -ds1.se2_Zver(0, 2)
            ds1.se2_Yver(0, 11) = ds1.se2_Yver(0, 2)

        ElseIf s3d1.tipo_sez(punsez) = "O" Then
            ' -------------------------------------
            '       CIRCOLARE
            ' -------------------------------------
            ds1.se2_tipo = "CIRCOLARE"

            ds1.se2_NroVer(0) = 4
            ' Circular shapes are centred on the origin, unlike the polygons, which sit on Y=0.
            ' Four quadrant points each carry radius d1/2. Example: d1=200 gives (0,100), (100,0),
            ' (0,-100), (-100,0), all with radius 100.
            ds1.se2_Zver(0, 0) = 0
            ds1.se2_Yver(0, 0) = s3d1.dimens_sez(punsez, 1) / 2
            ds1.se2_Rver(0, 0) = s3d1.dimens_sez(punsez, 1) / 2  'in caso di raccordi

            ds1.se2_Zver(0, 1) = s3d1.dimens_sez(punsez, 1) / 2
            ds1.se2_Yver(0, 1) = 0
            ds1.se2_Rver(0, 1) = s3d1.dimens_sez(punsez, 1) / 2

            ds1.se2_Zver(0, 2) = 0
            ds1.se2_Yver(0, 2) = -s3d1.dimens_sez(punsez, 1) / 2
            ds1.se2_Rver(0, 2) = s3d1.dimens_sez(punsez, 1) / 2

            ds1.se2_Zver(0, 3) = -s3d1.dimens_sez(punsez, 1) / 2
            ds1.se2_Yver(0, 3) = 0
            ds1.se2_Rver(0, 3) = s3d1.dimens_sez(punsez, 1) / 2

        ElseIf s3d1.tipo_sez(punsez) = "H" Then
            ' -------------------------------------
            '       TUBO CAVO 
            ' -------------------------------------
            ds1.se2_tipo = "TUBO CAVO"

            ' Two contours: an outer ring of diameter d1 and an inner ring of diameter d0.
            ds1.se2_nroCon = 2
            ds1.se2_NroVer(0) = 4
            ds1.se2_Zver(0, 0) = 0
            ds1.se2_Yver(0, 0) = s3d1.dimens_sez(punsez, 1) / 2
            ds1.se2_Rver(0, 0) = s3d1.dimens_sez(punsez, 1) / 2  'in caso di raccordi

            ds1.se2_Zver(0, 1) = s3d1.dimens_sez(punsez, 1) / 2
            ds1.se2_Yver(0, 1) = 0
            ds1.se2_Rver(0, 1) = s3d1.dimens_sez(punsez, 1) / 2

            ds1.se2_Zver(0, 2) = 0
            ds1.se2_Yver(0, 2) = -s3d1.dimens_sez(punsez, 1) / 2
            ds1.se2_Rver(0, 2) = s3d1.dimens_sez(punsez, 1) / 2

            ds1.se2_Zver(0, 3) = -s3d1.dimens_sez(punsez, 1) / 2
            ds1.se2_Yver(0, 3) = 0
            ds1.se2_Rver(0, 3) = s3d1.dimens_sez(punsez, 1) / 2


            ds1.se2_NroVer(1) = 4
            ds1.se2_Zver(1, 0) = 0
            ds1.se2_Yver(1, 0) = s3d1.dimens_sez(punsez, 0) / 2
            ' Inner ring of the tube: d0 is its diameter. It runs top, left, bottom, right,
            ' opposite to the outer ring, and carries negative radii. Example: d1=200, d0=180
            ' gives outer radius 100 and inner radius -90.
            ds1.se2_Rver(1, 0) = -s3d1.dimens_sez(punsez, 0) / 2

            ds1.se2_Zver(1, 3) = s3d1.dimens_sez(punsez, 0) / 2
            ds1.se2_Yver(1, 3) = 0
            ds1.se2_Rver(1, 3) = -s3d1.dimens_sez(punsez, 0) / 2

            ds1.se2_Zver(1, 2) = 0
            ds1.se2_Yver(1, 2) = -s3d1.dimens_sez(punsez, 0) / 2
            ds1.se2_Rver(1, 2) = -s3d1.dimens_sez(punsez, 0) / 2

            ds1.se2_Zver(1, 1) = -s3d1.dimens_sez(punsez, 0) / 2
            ds1.se2_Yver(1, 1) = 0
            ds1.se2_Rver(1, 1) = -s3d1.dimens_sez(punsez, 0) / 2


        ElseIf s3d1.tipo_sez(punsez) = "L" Then
            ' -------------------------------------
            '         A L 
            ' -------------------------------------

            If s3d1.dimens_sez(punsez, 2) < 0.0000001 Or s3d1.dimens_sez(punsez, 3) < 0.0000001 Then

                ' A leg thickness at or below 1e-7 is rejected here. ds1 already has one contour
                ' and zeroed radii, but its vertices keep their previous values.
                ritorno = 0

                MsgBox("Parametri nulli per sezione a L.", MsgBoxStyle.Critical, "DECODIFICA SEZIONE 3D")
                Exit Sub

            End If

            ' A leg of thickness d3 runs up the -Z side and a leg of thickness d2 runs along the
            ' bottom.
            ds1.se2_NroVer(0) = 6

            ds1.se2_Zver(0, 0) = -s3d1.dimens_sez(punsez, 1) / 2
            ds1.se2_Yver(0, 0) = s3d1.dimens_sez(punsez, 0)

            ds1.se2_Zver(0, 1) = -s3d1.dimens_sez(punsez, 1) / 2 + s3d1.dimens_sez(punsez, 3)
            ds1.se2_Yver(0, 1) = s3d1.dimens_sez(punsez, 0)

            ds1.se2_Zver(0, 2) = -s3d1.dimens_sez(punsez, 1) / 2 + s3d1.dimens_sez(punsez, 3)
            ds1.se2_Yver(0, 2) = s3d1.dimens_sez(punsez, 2)

            ds1.se2_Zver(0, 3) = s3d1.dimens_sez(punsez, 1) / 2
            ds1.se2_Yver(0, 3) = s3d1.dimens_sez(punsez, 2)

            ds1.se2_Zver(0, 4) = s3d1.dimens_sez(punsez, 1) / 2
            ds1.se2_Yver(0, 4) = 0

            ds1.se2_Zver(0, 5) = -s3d1.dimens_sez(punsez, 1) / 2
            ds1.se2_Yver(0, 5) = 0

            ds1.se2_Zver(0, 6) = 0
            ds1.se2_Yver(0, 6) = 0

            ds1.se2_tipo = "a L (1)" '(1) indica anche se si tratta di append

        ElseIf s3d1.tipo_sez(punsez) = "C" Then
            ' -------------------------------------
            '        A  C 
            ' -------------------------------------
            ds1.se2_tipo = "a C"

            ' The web of thickness d5 is on the -Z side, the top flange is d2 thick and the bottom
            ' flange d4 thick; the shape opens towards +Z.
            ds1.se2_NroVer(0) = 8

            ds1.se2_Zver(0, 0) = -s3d1.dimens_sez(punsez, 1) / 2
            ds1.se2_Yver(0, 0) = s3d1.dimens_sez(punsez, 0)

            ds1.se2_Zver(0, 1) = s3d1.dimens_sez(punsez, 1) / 2
            ds1.se2_Yver(0, 1) = s3d1.dimens_sez(punsez, 0)

            ds1.se2_Zver(0, 2) = s3d1.dimens_sez(punsez, 1) / 2
            ds1.se2_Yver(0, 2) = s3d1.dimens_sez(punsez, 0) - s3d1.dimens_sez(punsez, 2)

            ds1.se2_Zver(0, 3) = -s3d1.dimens_sez(punsez, 1) / 2 + s3d1.dimens_sez(punsez, 5)
            ds1.se2_Yver(0, 3) = s3d1.dimens_sez(punsez, 0) - s3d1.dimens_sez(punsez, 2)

            ds1.se2_Zver(0, 4) = -s3d1.dimens_sez(punsez, 1) / 2 + s3d1.dimens_sez(punsez, 5)
            ds1.se2_Yver(0, 4) = s3d1.dimens_sez(punsez, 4)

            ds1.se2_Zver(0, 5) = s3d1.dimens_sez(punsez, 1) / 2
            ds1.se2_Yver(0, 5) = s3d1.dimens_sez(punsez, 4)


            ds1.se2_Zver(0, 6) = s3d1.dimens_sez(punsez, 1) / 2
            ds1.se2_Yver(0, 6) = 0

            ds1.se2_Zver(0, 7) = -s3d1.dimens_sez(punsez, 1) / 2
            ds1.se2_Yver(0, 7) = 0


        Else
            ' -------------------------------------
            '         tratto manualmente  
            ' -------------------------------------
            MsgBox("Sezione tipo " & s3d1.tipo_sez(punsez) & " non processabile.", _
               MsgBoxStyle.Critical, "DECODIFICA SEZIONE 3D")
            ' An unknown type only clears the radii and leaves the rest of ds1 as it was.
            ritorno = 0
            Exit Sub
        End If

    End Sub


End Module
