Imports System.Globalization
Imports System.IO

''' <summary>
''' Scrittura di un file di lavoro come elenco di valori con nome. Il file di testo ha due righe di
''' intestazione ("#programma" e "#versione") e poi una riga per valore: nome, indici separati da
''' virgola e valore, divisi da tabulazioni. Il file binario contiene gli stessi dati con il loro
''' tipo. AppApriFile legge entrambi. Si scrive un file per volta.
''' </summary>
Public Module AppSalvaFile

  Friend Const IntestazioneBin As String = "MideVan.AppSalvaFile.Bin.1"
  Friend Const TipoStringa As Byte = 0
  Friend Const TipoDouble As Byte = 1
  Friend Const TipoInteger As Byte = 2
  Friend Const TipoBoolean As Byte = 3
  Friend Const FineBin As Byte = 255

  Private m_txt As StreamWriter
  Private m_bin As BinaryWriter

  ''' <summary>
  ''' Inizia il salvataggio in formato testo.
  ''' </summary>
  Public Sub IniziaSalvataggio(ByVal nomefile As String, ByVal programma As String, ByVal versione As String)
    TerminaSalvataggio()
    m_txt = New StreamWriter(nomefile, False, New System.Text.UTF8Encoding(False))
    m_txt.WriteLine("#programma" & ControlChars.Tab & Codifica(programma))
    m_txt.WriteLine("#versione" & ControlChars.Tab & Codifica(versione))
  End Sub

  ''' <summary>
  ''' Inizia il salvataggio in formato binario.
  ''' </summary>
  Public Sub IniziaSalvataggioBin(ByVal nomefile As String, ByVal programma As String, ByVal versione As String)
    TerminaSalvataggio()
    m_bin = New BinaryWriter(New FileStream(nomefile, FileMode.Create, FileAccess.Write), System.Text.Encoding.UTF8)
    m_bin.Write(IntestazioneBin)
    m_bin.Write(If(programma, String.Empty))
    m_bin.Write(If(versione, String.Empty))
  End Sub

  ''' <summary>
  ''' Chiude il file iniziato con IniziaSalvataggio o IniziaSalvataggioBin.
  ''' </summary>
  Public Sub TerminaSalvataggio()
    If m_txt IsNot Nothing Then
      m_txt.Close()
      m_txt = Nothing
    End If
    If m_bin IsNot Nothing Then
      m_bin.Write(FineBin)
      m_bin.Close()
      m_bin = Nothing
    End If
  End Sub

  Public Sub SalvaValore(ByVal nome As String, ByVal valore As String, ByVal ParamArray indice() As Integer)
    Scrivi(nome, indice, TipoStringa, If(valore, String.Empty))
  End Sub

  Public Sub SalvaValore(ByVal nome As String, ByVal valore As Double, ByVal ParamArray indice() As Integer)
    Scrivi(nome, indice, TipoDouble, valore)
  End Sub

  Public Sub SalvaValore(ByVal nome As String, ByVal valore As Integer, ByVal ParamArray indice() As Integer)
    Scrivi(nome, indice, TipoInteger, valore)
  End Sub

  Public Sub SalvaValore(ByVal nome As String, ByVal valore As Boolean, ByVal ParamArray indice() As Integer)
    Scrivi(nome, indice, TipoBoolean, valore)
  End Sub

  Private Sub Scrivi(ByVal nome As String, ByVal indice() As Integer, ByVal tipo As Byte, ByVal valore As Object)
    If indice Is Nothing Then indice = New Integer() {}
    If m_txt IsNot Nothing Then
      Dim sind As String = String.Join(",", Array.ConvertAll(indice, Function(i) i.ToString(CultureInfo.InvariantCulture)))
      m_txt.WriteLine(Codifica(nome) & ControlChars.Tab & sind & ControlChars.Tab & Codifica(TestoValore(valore)))
    ElseIf m_bin IsNot Nothing Then
      m_bin.Write(tipo)
      m_bin.Write(nome)
      m_bin.Write(CByte(indice.Length))
      For Each i As Integer In indice
        m_bin.Write(i)
      Next
      Select Case tipo
        Case TipoDouble : m_bin.Write(CDbl(valore))
        Case TipoInteger : m_bin.Write(CInt(valore))
        Case TipoBoolean : m_bin.Write(CBool(valore))
        Case Else : m_bin.Write(CStr(valore))
      End Select
    Else
      Throw New InvalidOperationException("Salvataggio non iniziato.")
    End If
  End Sub

  ''' <summary>
  ''' Testo di un valore, indipendente dalla lingua del sistema.
  ''' </summary>
  Friend Function TestoValore(ByVal valore As Object) As String
    If TypeOf valore Is Double Then Return CDbl(valore).ToString("R", CultureInfo.InvariantCulture)
    If TypeOf valore Is Integer Then Return CInt(valore).ToString(CultureInfo.InvariantCulture)
    If TypeOf valore Is Boolean Then Return If(CBool(valore), "True", "False")
    Return CStr(valore)
  End Function

  ''' <summary>
  ''' Protegge barre, tabulazioni e a capo, cosi' che ogni valore stia su una riga.
  ''' </summary>
  Friend Function Codifica(ByVal s As String) As String
    If s Is Nothing Then Return String.Empty
    Return s.Replace("\", "\\").Replace(ControlChars.Tab, "\t").Replace(ControlChars.Cr, "\r").Replace(ControlChars.Lf, "\n")
  End Function

  Friend Function Decodifica(ByVal s As String) As String
    Dim sb As New System.Text.StringBuilder(s.Length)
    Dim i As Integer = 0
    While i < s.Length
      Dim c As Char = s(i)
      If c = "\"c AndAlso i + 1 < s.Length Then
        i += 1
        Select Case s(i)
          Case "t"c : sb.Append(ControlChars.Tab)
          Case "r"c : sb.Append(ControlChars.Cr)
          Case "n"c : sb.Append(ControlChars.Lf)
          Case Else : sb.Append(s(i))
        End Select
      Else
        sb.Append(c)
      End If
      i += 1
    End While
    Return sb.ToString()
  End Function

End Module
