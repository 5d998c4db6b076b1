''' <summary>
''' Reads the load cases of a structure from the text file combinaz.tot in dirlav. For each case it
''' stores the name, description, extra info and dead-load multiplier and, unless told not to, the
''' sextet count read from the case's binary result file. legcas first calls PunfilePP_ on
''' struttur.str to find which condition holds "PP_", then matches that condition against each
''' case's sources. casoSluSismico_ later reads the stored extra info. Every failure of legcas
''' leaves nrocas_cas and ritorno at 0.
''' </summary>
Public Class LegCas
    Private TITOLOMSG As String = "LEGGI CASI DI CARICO DA 3D"
    ''' <summary>
    ''' The arrays run from 0 to 100, and legcas rejects a count above 100.
    ''' </summary>
    Public Const LECAS001 As Integer = 100
    Public nrocas_cas As Integer  ' numero di casi di carico
    Public nomcas_cas(LECAS001) As Integer  ' nome caso di carico
    Public nroses_cas(LECAS001) As Integer  ' numero di sestetti per caso di carico
    Public descas_cas(LECAS001) As String  ' descrizione caso di carico
    Public infagg_cas(LECAS001) As String  ' informazioni aggiuntive nella descrizione
    Public mol_pp_cas(LECAS001) As Double  ' moltiplicatore del peso proprio utilizzato nella combinazione
    ''' <summary>
    ''' legcas leaves this unchanged when combinaz.tot has no [Approccio] line; the same holds for
    ''' dataCalcolo_cas and [dataCalcolo].
    ''' </summary>
    Public approccio_cas As Integer = 2 ' compreso tra 1 e 9
    Public dataCalcolo_cas As String = ""

    ''' <summary>
    ''' Reads the Int32 at byte offset 8 and divides it by divisore with integer division. A result
    ''' below 1, a missing file or any exception gives ritorno 0 and nroses 0. For example, a stored
    ''' 12 with divisore 2 gives 6, while a stored 1 with divisore 2 gives 0 and fails.
    ''' </summary>
    Public Sub lcc_leggisestetti(ByRef nomebin As String, ByRef nroses As Integer, Optional ByRef divisore As Integer = 1, Optional ByRef ritorno As Integer = 1)

        ritorno = 1

        Try
            Using fs As New System.IO.FileStream(nomebin, System.IO.FileMode.Open, System.IO.FileAccess.Read)

            Using rb As New System.IO.BinaryReader(fs)

            rb.ReadBytes(8)
            nroses = rb.ReadInt32
            nroses = nroses \ divisore
            rb.Close() : fs.Close()
            If nroses < 1 Then GoTo errore
            End Using
            End Using
        Catch ex As Exception
            GoTo errore
        End Try
        Exit Sub
errore:
        ritorno = 0 : nroses = 0
    End Sub
    ''' <summary>
    ''' Returns the 0-based position of the first condition whose identifier line contains "PP_" in
    ''' the [condizioni] section of nomstr. It returns -1 when there is no match, and a read error
    ''' also sets ritorno to 0.
    ''' </summary>
    Public Function PunfilePP_(ByVal nomstr As String, Optional ByRef ritorno As Integer = 1) As Integer
        Dim i, j As Integer
        Dim stringa As String
        ritorno = 1
        Dim posPP As Integer = -1
        Try '          condizioni di carico in STR
            Using sr As New System.IO.StreamReader(nomstr)
                stringa = sr.ReadLine
                Do Until stringa Is Nothing
                    If InStr(stringa, "[condizioni]") > 0 Then
                        j = VarBan.VarieBanali.Valore_(stringa) ' numero totale delle condizioni
                        ' Each condition spans two lines, name then identifier, so i counts
                        ' conditions rather than lines.
                        For i = 0 To j - 1 ' per ciascuna condizione
                            stringa = sr.ReadLine ' nome della condizione
                            stringa = sr.ReadLine ' numero dell' identificativo della condizione
                            If InStr(stringa, "PP_") > 0 Then
                                posPP = i     ' posizione/numero della condizione
                                sr.Close() : GoTo fine
                            End If
                        Next
                    End If
                    stringa = sr.ReadLine
                Loop
                sr.Close()
            End Using

        Catch EX As Exception
            ritorno = 0
        End Try
fine:
        Return posPP
    End Function

    ''' <summary>
    ''' Each case in combinaz.tot is laid out as: a name line, a description, a skipped line, extra
    ''' info, a source count with three lines per source, then a combination count with two lines
    ''' per combination.
    ''' </summary>
    Public Sub legcas(ByVal dirlav As String, Optional ByRef opzioni As String = "", Optional ByRef ritorno As Integer = 1)
        Dim i, j, nord, k As Integer
        Dim riga As String
        Dim tipoVer As String = ""
        ritorno = 1
        'leggo se tra i casi di carico esiste "PP_"
        Dim posPP As Integer = PunfilePP_(dirlav + "\struttur.str")
        ' posPP is -1 when struttur.str has no "PP_" condition or cannot be read.
        Try
            Using sr As New System.IO.StreamReader(dirlav & "\combinaz.tot")
                riga = sr.ReadLine
                nrocas_cas = VarBan.VarieBanali.Valore_(riga)
                If nrocas_cas > UBound(nomcas_cas) Then
                    sr.Close() : GoTo superato
                End If
                For j = 0 To nrocas_cas - 1
                    ' The multiplier defaults to 1 and keeps that value when none of the case's
                    ' sources is the "PP_" condition.
                    mol_pp_cas(j) = 1

                    riga = sr.ReadLine
                    ' The sign of the name is dropped, so -5 and 5 both give case 5.
                    nomcas_cas(j) = Math.Abs(CInt(VarBan.VarieBanali.Valore_(riga)))
                    descas_cas(j) = sr.ReadLine
                    riga = sr.ReadLine
                    infagg_cas(j) = sr.ReadLine
                    ' An extra-info line without tipover (checked in lower case) is treated as the
                    ' old format and aborts the whole read.
                    If VarBan.VarieBanali.estraistringadatesto_(LCase(infagg_cas(j)), "tipover", tipoVer) = 0 Then
                        sr.Close() : GoTo deprecato
                    End If
                    riga = sr.ReadLine
                    nord = VarBan.VarieBanali.Valore_(riga)
                    For k = 0 To nord - 1
                        riga = sr.ReadLine ' numero della sorgente utilizzata nella combinazione
                        i = CInt(riga)
                        riga = sr.ReadLine ' moltiplicatore della sorgente utilizzata
                        ' Source numbers are 1-based while posPP is 0-based. A "PP_" condition
                        ' third in struttur.str has posPP 2 and matches source 3; with posPP -1
                        ' the test compares against 0.
                        If i = posPP + 1 Then
                            ' non deve haver segno in quanto può essere utile conoscere il verso della sollecitazione.
                            mol_pp_cas(j) = CDbl(riga)   ' moltiplicatore del peso proprio utilizzato nella combinazione
                        End If
                        riga = sr.ReadLine ' informazione aggiuntiva della combinazione
                    Next
                    riga = sr.ReadLine ' numero di combinazioni
                    nord = VarBan.VarieBanali.Valore_(riga)
                    For k = 1 To nord
                        riga = sr.ReadLine
                        riga = sr.ReadLine
                    Next
                    If InStr(1, opzioni, "(NONUMEROSESTETTI)") = 0 Then
                        ' The astec file is tried first with divisor 1, then gus4c and gus3c with
                        ' divisor 2. The first positive count is kept, and if all give 0 the read
                        ' aborts through nodefinito.
                        utl.Utili_private.ComponiNomeFileBin(dirlav, "astec", nomcas_cas(j), riga)
                        lcc_leggisestetti(riga, nroses_cas(j), 1, 0)
                        If nroses_cas(j) = 0 Then
                            utl.Utili_private.ComponiNomeFileBin(dirlav, "gus4c", nomcas_cas(j), riga)
                            lcc_leggisestetti(riga, nroses_cas(j), 2, 0)
                        End If
                        If nroses_cas(j) = 0 Then
                            utl.Utili_private.ComponiNomeFileBin(dirlav, "gus3c", nomcas_cas(j), riga)
                            lcc_leggisestetti(riga, nroses_cas(j), 2, 0)
                        End If
                        If nroses_cas(j) = 0 Then sr.Close() : GoTo nodefinito
                    Else
                        nroses_cas(j) = 0 ' nomcas_cas() già letto
                    End If
                Next
                ' Lines after the last case are scanned for the [Approccio] and [dataCalcolo]
                ' keys, in any order.
                riga = sr.ReadLine
                Do Until riga Is Nothing
                    If InStr(riga, "[Approccio]") > 0 Then
                        approccio_cas = CInt(Val(VarBan.VarieBanali.Valore_(riga)))
                    ElseIf InStr(riga, "[dataCalcolo]") > 0 Then
                        dataCalcolo_cas = VarBan.VarieBanali.Valore_(riga)
                    End If
                    riga = sr.ReadLine
                Loop
                sr.Close()
            End Using
        Catch ex As Exception
            ' A non-numeric source number or multiplier also ends here, through CInt or CDbl.
            nrocas_cas = 0 : ritorno = 0
            ' Every error message is suppressed when opzioni contains (NOMESSAGGI).
            If InStr(1, opzioni, "(NOMESSAGGI)") = 0 Then MsgBox("Errore in lettura del file COMBINAZ.TOT (casi di carico)." & vbCr & "Possibile causa: casi di carico non definiti." & vbCr & "Try: " & ex.Message, vbInformation, TITOLOMSG)
        End Try
        Exit Sub
nodefinito:
        nrocas_cas = 0 : ritorno = 0
        If InStr(1, opzioni, "(NOMESSAGGI)") = 0 Then MsgBox("Errore in lettura dei casi di carico (nome caso=" & nomcas_cas(j) & " - numero di sestetti=0)." & vbCr & "Possibile causa: casi di carico non calcolati.", vbInformation, TITOLOMSG)
        Exit Sub
deprecato:
        nrocas_cas = 0 : ritorno = 0
        If InStr(1, opzioni, "(NOMESSAGGI)") = 0 Then MsgBox("Errore in lettura dei casi di carico: formato file obsoleto." & vbCr & "Aprire e risalvare i casi di carico.", vbInformation, TITOLOMSG)
        Exit Sub
superato:
        nrocas_cas = 0 : ritorno = 0
        If InStr(1, opzioni, "(NOMESSAGGI)") = 0 Then MsgBox("E' stato superato il dimensionamento massimo per i casi di carico, il numero massimo ammesso e' : " & Str(UBound(nomcas_cas)) & ".", MsgBoxStyle.Exclamation, TITOLOMSG)
    End Sub

    ''' <summary>
    ''' Returns 1 only when case puncas has a TIPOVER value starting with SLU and a contenuto value
    ''' containing (SISMA; otherwise it returns 0. puncas indexes the arrays filled by legcas.
    ''' </summary>
    Public Function casoSluSismico_(ByVal puncas As Integer) As Integer
        Dim valore As String
        valore = VarBan.VarieBanali.estraistringadiretto_(infagg_cas(puncas), "TIPOVER", , 0)
        If Len(valore) > 2 Then
            If Left(valore, 3) = "SLU" Then
                valore = VarBan.VarieBanali.estraistringadiretto_(infagg_cas(puncas), "contenuto", , 0)
                If InStr(valore, "(SISMA") > 0 Then
                    Return 1
                End If
            End If
        End If
        Return 0
    End Function
End Class
