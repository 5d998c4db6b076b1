Imports System.IO

Namespace gest

    ''' <summary>
    ''' The folders of the suite, all derived from the root folder (diroot) named on the command
    ''' line: settings (dirimp, holding dolmen.ini), programs (dirpro), custom files (dirCus),
    ''' temporary files (dirTem), manuals (dirMan), help (dirHel) and the job folder (dirlav).
    ''' </summary>
    Public Class ge1_cartelle
        Public diroot As String = ""
        Public dirimp As String = ""
        Public dirpro As String = ""
        Public dirCus As String = ""
        Public dirTem As String = ""
        Public dirMan As String = ""
        Public dirHel As String = ""
        Public dirlav As String = ""
    End Class

    ''' <summary>
    ''' Data every module of the suite shares: program title and code, its folders and the values
    ''' the launching program passed on the command line.
    ''' </summary>
    Public Module Gestionale

        Public ge2_dir As New ge1_cartelle

        ''' <summary>Program code; it names the program's own files (code_parame.tx1, ...).</summary>
        Public ge2_INIFILE As String = ""
        Public ge2_TITOLOPROG As String = ""

        ''' <summary>Values of the command line: key ID (IDC), IDM and the caller (dachi).</summary>
        Public ge5_idce As String = ""
        Public ge5_idmi As String = ""
        Public ge5_dachi As String = ""

        ' key of dolmen.ini naming the job folder (absolute, or relative to diroot)
        Private Const GE1_CHIAVE_LAVORO As String = "MENU.lavoro"

        ''' <summary>
        ''' Sets the program title and code. Returns 0 when no code is given, as the program's
        ''' files are named after it; 1 otherwise.
        ''' </summary>
        Public Function ge3_DefinisciGenerali(ByVal titolo As String, ByVal codice As String, ByVal release As String) As Integer
            If Trim(codice) = "" Then Return 0
            ge2_TITOLOPROG = titolo
            ge2_INIFILE = Trim(codice)
            Return 1
        End Function

        ''' <summary>
        ''' Reads the command line "|key=value|key=value|" as the launching module builds it:
        ''' diroot, IDC, IDM and dachi. A key not given leaves its value empty.
        ''' </summary>
        Public Sub ge4_DatiDaRigaComando(ByVal DatiCnd As String)
            Dim valore As String

            valore = ge4_valore_(DatiCnd, "diroot")
            If valore <> "" Then ge2_dir.diroot = valore
            ge5_idce = ge4_valore_(DatiCnd, "IDC")
            ge5_idmi = ge4_valore_(DatiCnd, "IDM")
            ge5_dachi = ge4_valore_(DatiCnd, "dachi")
        End Sub

        ''' <summary>
        ''' Value of key chiave (case ignored) in a "|key=value|" command line; "" when absent.
        ''' Quotes around a segment are dropped.
        ''' </summary>
        Private Function ge4_valore_(ByVal DatiCnd As String, ByVal chiave As String) As String
            Dim segmento As String
            Dim posuguale As Integer

            If DatiCnd Is Nothing Then Return ""
            For Each segmento In DatiCnd.Split("|"c)
                segmento = Trim(segmento.Replace("""", ""))
                posuguale = segmento.IndexOf("="c)
                If posuguale > 0 AndAlso String.Equals(Trim(segmento.Substring(0, posuguale)), chiave, StringComparison.OrdinalIgnoreCase) Then
                    Return Trim(segmento.Substring(posuguale + 1))
                End If
            Next
            Return ""
        End Function

        ''' <summary>
        ''' Sets the folders from the root folder: the diroot of the command line, else the
        ''' GESDIR environment variable. The job folder is the MENU.lavoro entry of dolmen.ini in
        ''' the root. The root, the custom folder and the job folder must exist; the temporary
        ''' folder is made when missing. ritorno is 1 when all is in place, else 0 (with a message
        ''' when visualizzaerrore is 1).
        ''' </summary>
        Public Sub ge3_DefinisciCartelleDefault(ByVal DatiCnd As String, ByRef ritorno As Integer, Optional ByVal visualizzaerrore As Integer = 1)
            Dim diroot As String
            Dim lavoro As String
            Dim mancante As String = ""

            ritorno = 0

            diroot = ge4_valore_(DatiCnd, "diroot")
            If diroot = "" Then diroot = Trim(Environment.GetEnvironmentVariable("GESDIR") & "")
            If diroot = "" Then
                ge3_errore_("Cartella principale non indicata (diroot).", visualizzaerrore)
                Exit Sub
            End If
            diroot = ge3_percorso_(diroot).TrimEnd(Path.DirectorySeparatorChar)

            With ge2_dir
                .diroot = diroot
                .dirimp = diroot
                .dirpro = diroot
                .dirCus = Path.Combine(diroot, "custom")
                .dirTem = Path.Combine(diroot, "temp")
                .dirMan = Path.Combine(diroot, "manuali")
                .dirHel = Path.Combine(diroot, "help")
                .dirlav = ""

                lavoro = ge3_voceIni_(Path.Combine(.dirimp, "dolmen.ini"), GE1_CHIAVE_LAVORO)
                If lavoro <> "" Then .dirlav = Path.Combine(diroot, ge3_percorso_(lavoro)).TrimEnd(Path.DirectorySeparatorChar)

                If Not Directory.Exists(.diroot) Then
                    mancante = .diroot
                ElseIf Not Directory.Exists(.dirCus) Then
                    mancante = .dirCus
                ElseIf .dirlav = "" Then
                    mancante = GE1_CHIAVE_LAVORO & " (" & Path.Combine(.dirimp, "dolmen.ini") & ")"
                ElseIf Not Directory.Exists(.dirlav) Then
                    mancante = .dirlav
                End If
                If mancante <> "" Then
                    ge3_errore_("Cartella non trovata: " & mancante, visualizzaerrore)
                    Exit Sub
                End If

                Try
                    Directory.CreateDirectory(.dirTem)
                Catch ex As Exception
                    ge3_errore_("Cartella non creata: " & .dirTem & vbCr & ex.Message, visualizzaerrore)
                    Exit Sub
                End Try
            End With

            ritorno = 1
        End Sub

        ''' <summary>
        ''' Window title: program title, job folder and, when given, the file in use; an asterisk
        ''' marks unsaved changes.
        ''' </summary>
        Public Function ge3_intestazioneprogramma_(ByVal dirlav As String, Optional ByVal nomefile As String = "", Optional ByVal modificato As Boolean = False) As String
            Dim testo As String

            testo = ge2_TITOLOPROG & " - [" & dirlav & "]"
            If nomefile <> "" Then testo = testo & " " & nomefile
            If modificato Then testo = testo & " *"
            Return testo
        End Function

        ' a path as written by the host (either separator) in this system's form
        Private Function ge3_percorso_(ByVal percorso As String) As String
            Return percorso.Replace("\"c, Path.DirectorySeparatorChar).Replace("/"c, Path.DirectorySeparatorChar)
        End Function

        ' value of a "key   value" line of a settings file; "" when the file or the key is missing
        Private Function ge3_voceIni_(ByVal nomfil As String, ByVal chiave As String) As String
            Dim riga As String
            Dim posspazio As Integer

            If Not File.Exists(nomfil) Then Return ""
            For Each riga In File.ReadAllLines(nomfil)
                riga = Trim(riga.Replace(vbTab, " "))
                posspazio = riga.IndexOf(" "c)
                If posspazio > 0 AndAlso String.Equals(riga.Substring(0, posspazio), chiave, StringComparison.OrdinalIgnoreCase) Then
                    Return Trim(riga.Substring(posspazio + 1))
                End If
            Next
            Return ""
        End Function

        Private Sub ge3_errore_(ByVal testo As String, ByVal visualizzaerrore As Integer)
            If visualizzaerrore = 1 Then MsgBox(testo, MsgBoxStyle.Exclamation, ge2_TITOLOPROG)
        End Sub

    End Module

End Namespace
