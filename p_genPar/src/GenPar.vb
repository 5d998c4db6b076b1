Imports System.Globalization
Imports System.IO

''' <summary>
''' Builds a program's parameter tree, copies it, and reads and writes its values in the
''' parameter file the program names (gp3_impostazioniBase). The editor works on the copy gp2_dt
''' and sets gp2_accettato to 1 when the user accepts it.
''' </summary>
Public Module GenPar

    Public gp2_dt As New parametri_database
    Public gp2_accettato As Integer = 0
    Public gp2_nomefilPar As String = ""
    ''' <summary>First line of the parameter file (the program's header).</summary>
    Public gp2_primaRiga As String = ""

    ''' <summary>Removes every menu and parameter and sets all values to 0.</summary>
    Public Sub gp3_AnnullaDatabase(ByVal pr As parametri_database)
        pr.menu0.Clear()
        pr.menu1.Clear()
        pr.voci.Clear()
        Array.Clear(pr.VuteI, 0, pr.VuteI.Length)
        Array.Clear(pr.VuteD, 0, pr.VuteD.Length)
    End Sub

    ''' <summary>Makes a a copy of da (menus, parameters and values).</summary>
    Public Sub gp3_copiaDataBase(ByVal da As parametri_database, ByRef a As parametri_database)
        If a Is Nothing Then a = New parametri_database
        If a Is da Then Exit Sub
        gp3_AnnullaDatabase(a)
        a.menu0.AddRange(da.menu0)
        a.menu1.AddRange(da.menu1)
        a.voci.AddRange(da.voci)
        Array.Copy(da.VuteI, a.VuteI, da.VuteI.Length)
        Array.Copy(da.VuteD, a.VuteD, da.VuteD.Length)
    End Sub

    ''' <summary>Adds menu men0; ritorno is 0 when it exists already.</summary>
    Public Sub gp3_inserisciMen0(ByVal pr As parametri_database, ByVal men0 As Integer, ByVal nome As String, ByRef ritorno As Integer)
        ritorno = 0
        If pr.menu0.Exists(Function(m) m.men0 = men0) Then Exit Sub
        pr.menu0.Add(New gp1_menu With {.men0 = men0, .nome = nome})
        ritorno = 1
    End Sub

    ''' <summary>Adds submenu men1 of menu men0; ritorno is 0 when men0 is missing or men1 exists.</summary>
    Public Sub gp3_inserisciMen1(ByVal pr As parametri_database, ByVal men0 As Integer, ByVal men1 As Integer, ByVal nome As String, ByVal descrizione As String, ByRef ritorno As Integer, Optional ByVal nota As String = "")
        ritorno = 0
        If Not pr.menu0.Exists(Function(m) m.men0 = men0) Then Exit Sub
        If pr.menu1.Exists(Function(m) m.men0 = men0 AndAlso m.men1 = men1) Then Exit Sub
        pr.menu1.Add(New gp1_menu With {.men0 = men0, .men1 = men1, .nome = nome, .descrizione = descrizione, .nota = nota})
        ritorno = 1
    End Sub

    ''' <summary>
    ''' Adds integer parameter indice with its default value. ritorno is 0 when the submenu is
    ''' missing, the index is out of range or already used by an integer.
    ''' </summary>
    Public Sub gp3_InserisciIntero(ByVal pr As parametri_database, ByVal men0 As Integer, ByVal men1 As Integer, ByVal indice As Integer, ByVal valore As Integer,
                                   ByVal descrizione As String, ByVal tipo As Integer, ByRef ritorno As Integer,
                                   Optional ByVal controlloMax As Integer = 0, Optional ByVal valoreMax As Integer = 0,
                                   Optional ByVal controlloMin As Integer = 0, Optional ByVal valoreMin As Integer = 0,
                                   Optional ByVal dipendeDa As Integer = -1)
        ritorno = gp4_inserisci_(pr, New gp1_voce With {.tipoDato = "I", .indice = indice, .men0 = men0, .men1 = men1, .descrizione = descrizione,
                                 .tipo = tipo, .controlloMax = controlloMax, .valoreMax = valoreMax, .controlloMin = controlloMin, .valoreMin = valoreMin, .dipendeDa = dipendeDa})
        If ritorno = 1 Then pr.VuteI(indice) = valore
    End Sub

    ''' <summary>As gp3_InserisciIntero, for a double parameter.</summary>
    Public Sub gp3_InserisciDouble(ByVal pr As parametri_database, ByVal men0 As Integer, ByVal men1 As Integer, ByVal indice As Integer, ByVal valore As Double,
                                   ByVal descrizione As String, ByRef ritorno As Integer,
                                   Optional ByVal controlloMax As Integer = 0, Optional ByVal valoreMax As Double = 0,
                                   Optional ByVal controlloMin As Integer = 0, Optional ByVal valoreMin As Double = 0,
                                   Optional ByVal dipendeDa As Integer = -1)
        ritorno = gp4_inserisci_(pr, New gp1_voce With {.tipoDato = "D", .indice = indice, .men0 = men0, .men1 = men1, .descrizione = descrizione,
                                 .controlloMax = controlloMax, .valoreMax = valoreMax, .controlloMin = controlloMin, .valoreMin = valoreMin, .dipendeDa = dipendeDa})
        If ritorno = 1 Then pr.VuteD(indice) = valore
    End Sub

    Private Function gp4_inserisci_(ByVal pr As parametri_database, ByVal voce As gp1_voce) As Integer
        If voce.indice < 0 OrElse voce.indice > parametri_database.GP1_MAXPAR Then Return 0
        If Not pr.menu1.Exists(Function(m) m.men0 = voce.men0 AndAlso m.men1 = voce.men1) Then Return 0
        If pr.voci.Exists(Function(v) v.tipoDato = voce.tipoDato AndAlso v.indice = voce.indice) Then Return 0
        pr.voci.Add(voce)
        Return 1
    End Function

    ''' <summary>Names the parameter file and the first line it is written with.</summary>
    Public Sub gp3_impostazioniBase(ByVal nomefil As String, ByVal primaRiga As String)
        gp2_nomefilPar = nomefil
        gp2_primaRiga = primaRiga
    End Sub

    ''' <summary>
    ''' Reads the values of pr's parameters from nomfil. A missing file is made with the values in
    ''' pr. numErrori counts the lines that name no parameter of pr or hold no number, and a file
    ''' that can be neither read nor made. Parameters the file lacks keep their value.
    ''' </summary>
    Public Sub gp3_leggidati(ByVal pr As parametri_database, ByVal nomfil As String, ByRef numErrori As Integer)
        Dim righe() As String
        Dim campi() As String
        Dim indice As Integer
        Dim valI As Integer
        Dim valD As Double
        Dim ritorno As Integer
        Dim k As Integer

        numErrori = 0

        If Not File.Exists(nomfil) Then
            gp3_salvadati(pr, nomfil, ritorno)
            If ritorno = 0 Then numErrori = 1
            Exit Sub
        End If

        Try
            righe = File.ReadAllLines(nomfil)
        Catch ex As Exception
            numErrori = 1
            Exit Sub
        End Try

        ' the first line is the program's header
        For k = 1 To righe.Length - 1
            ' type, index, value, then the description
            campi = righe(k).Split(New Char() {" "c, vbTab(0)}, StringSplitOptions.RemoveEmptyEntries)
            If campi.Length = 0 Then Continue For
            If campi.Length < 3 OrElse Not Integer.TryParse(campi(1), indice) Then
                numErrori += 1
                Continue For
            End If
            Dim tipoDato As String = campi(0).ToUpperInvariant()
            Dim valore As String = campi(2)
            If Not pr.voci.Exists(Function(v) v.tipoDato = tipoDato AndAlso v.indice = indice) Then
                numErrori += 1
            ElseIf tipoDato = "I" AndAlso Integer.TryParse(valore, NumberStyles.Integer, CultureInfo.InvariantCulture, valI) Then
                pr.VuteI(indice) = valI
            ElseIf tipoDato = "D" AndAlso Double.TryParse(valore, NumberStyles.Float, CultureInfo.InvariantCulture, valD) Then
                pr.VuteD(indice) = valD
            Else
                numErrori += 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes pr's values to nomfil: the first line (gp2_primaRiga), then one line per parameter:
    ''' "I" or "D", the index, the value and the description. ritorno is 0 when it can't be written.
    ''' </summary>
    Public Sub gp3_salvadati(ByVal pr As parametri_database, ByVal nomfil As String, ByRef ritorno As Integer)
        Dim voce As gp1_voce
        Dim valore As String

        ritorno = 0
        Try
            Using sw As New StreamWriter(nomfil)
                sw.WriteLine(gp2_primaRiga)
                For Each voce In pr.voci
                    If voce.tipoDato = "I" Then
                        valore = pr.VuteI(voce.indice).ToString(CultureInfo.InvariantCulture)
                    Else
                        valore = pr.VuteD(voce.indice).ToString("R", CultureInfo.InvariantCulture)
                    End If
                    sw.WriteLine(voce.tipoDato & " " & voce.indice.ToString().PadLeft(4) & " " & valore.PadRight(24) & " " & voce.descrizione)
                Next
            End Using
        Catch ex As Exception
            Exit Sub
        End Try
        ritorno = 1
    End Sub

End Module
