Imports System.Globalization
Imports System.IO
Imports System.Text

''' <summary>
''' Scambio di dati con il programma 3D della struttura: le schede dei carichi sui gusci.
''' </summary>
''' <remarks>
''' Le schede stanno nel file di testo "carichigusci" della cartella del lavoro, una riga per
''' scheda, campi separati da tabulazione, numeri col punto decimale:
''' <c>nome  tipo  asse  riferimento  n  dato(0) ... dato(n-1)  descrizione</c>
''' con tipo 0 uniforme, 1 lineare; asse 0 X, 1 Y, 2 Z; riferimento 0 locale, 1 assoluto.
''' Un carico lineare lungo l'asse ha quattro dati: quota iniziale, quota finale, pressione alla
''' quota iniziale, pressione alla quota finale. Le righe vuote e quelle che iniziano con ";"
''' sono ignorate. Un file che manca vale come nessuna scheda.
''' </remarks>
Public NotInheritable Class EstDolmen

  Private Sub New()
  End Sub

  Public Const NomeFileCarichiGusci As String = "carichigusci"

  Public Enum TipoCaricoGusci
    Uniforme = 0
    Lineare = 1
  End Enum

  Public Enum IndiceAsseCarichi
    X = 0
    Y = 1
    Z = 2
  End Enum

  Public Enum TipoRiferimentoCarichi
    Locale = 0
    Assoluto = 1
  End Enum

  ''' <summary>Una scheda di carico sui gusci.</summary>
  Public Class SchedaCaricoGusci
    Public Property Nome As Integer
    Public Property TipoCarico As TipoCaricoGusci = TipoCaricoGusci.Uniforme
    Public Property Asse As IndiceAsseCarichi = IndiceAsseCarichi.Z
    Public Property Riferimento As TipoRiferimentoCarichi = TipoRiferimentoCarichi.Assoluto
    Public Property Descrizione As String = String.Empty
    Private m_dati As Double() = New Double(3) {}

    ''' <summary>Dato i: uniforme, dato(0) e' la pressione; lineare, vedi la nota della classe.</summary>
    Public Property Dato(ByVal i As Integer) As Double
      Get
        Return m_dati(i)
      End Get
      Set(ByVal value As Double)
        m_dati(i) = value
      End Set
    End Property

    Friend ReadOnly Property NumeroDati As Integer
      Get
        Return If(TipoCarico = TipoCaricoGusci.Lineare, 4, 1)
      End Get
    End Property
  End Class

  ''' <summary>
  ''' Vero se il programma exe (p.es. "dol3d.exe") e' in esecuzione. dirProgra e' la cartella da
  ''' cui e' avviato: quando il percorso del processo e' leggibile deve stare in essa.
  ''' </summary>
  Public Shared Function DolmenAttivo(ByVal exe As String, ByVal dirProgra As String) As Boolean
    Dim nome As String = Path.GetFileNameWithoutExtension(exe)
    For Each p As Process In Process.GetProcessesByName(nome)
      Try
        Dim f As String = p.MainModule.FileName
        If String.IsNullOrEmpty(dirProgra) OrElse String.Compare(Path.GetFullPath(Path.GetDirectoryName(f)).TrimEnd(Path.DirectorySeparatorChar),
                                                                Path.GetFullPath(dirProgra).TrimEnd(Path.DirectorySeparatorChar), True) = 0 Then Return True
      Catch ex As Exception
        Return True
      End Try
    Next
    Return False
  End Function

  ''' <summary>
  ''' La stringa come il programma 3D accetta i nomi: lettere accentate senza accento, caratteri
  ''' che non sono lettere, cifre o " _-.,()/+" sostituiti da "_", spazi ai lati tolti.
  ''' </summary>
  Public Shared Function StringaPerNomeDolmen(ByVal s As String) As String
    If s Is Nothing Then Return String.Empty
    Dim sb As New StringBuilder
    For Each c As Char In s.Normalize(NormalizationForm.FormD)
      If CharUnicodeInfo.GetUnicodeCategory(c) = UnicodeCategory.NonSpacingMark Then Continue For
      If (c < ChrW(128) AndAlso Char.IsLetterOrDigit(c)) OrElse " _-.,()/+".IndexOf(c) >= 0 Then
        sb.Append(c)
      Else
        sb.Append("_"c)
      End If
    Next
    Return sb.ToString.Trim()
  End Function

  ''' <summary>
  ''' Le schede del file dei carichi della cartella dirLavoro; gli errori di lettura vanno ad asc
  ''' (titolo e' il nome del programma, per i messaggi) e danno le schede lette fino a li'.
  ''' </summary>
  Public Shared Function LeggiSchedeCaricoGusci(ByVal dirLavoro As String, ByVal titolo As String, ByVal asc As IMsgAscoltatore) As SchedaCaricoGusci()
    Dim lista As New List(Of SchedaCaricoGusci)
    Dim nf As String = Path.Combine(dirLavoro, NomeFileCarichiGusci)
    If Not File.Exists(nf) Then Return lista.ToArray
    Dim nr As Integer = 0
    Try
      For Each riga As String In File.ReadAllLines(nf, Encoding.UTF8)
        nr += 1
        If riga.Trim().Length = 0 OrElse riga.TrimStart().StartsWith(";") Then Continue For
        Dim c() As String = riga.Split(ControlChars.Tab)
        Dim sc As New SchedaCaricoGusci
        sc.Nome = Integer.Parse(c(0), CultureInfo.InvariantCulture)
        sc.TipoCarico = CType(Integer.Parse(c(1), CultureInfo.InvariantCulture), TipoCaricoGusci)
        sc.Asse = CType(Integer.Parse(c(2), CultureInfo.InvariantCulture), IndiceAsseCarichi)
        sc.Riferimento = CType(Integer.Parse(c(3), CultureInfo.InvariantCulture), TipoRiferimentoCarichi)
        Dim n As Integer = Integer.Parse(c(4), CultureInfo.InvariantCulture)
        If n <> sc.NumeroDati OrElse c.Length <> 6 + n Then Throw New FormatException("numero di dati errato")
        For i As Integer = 0 To n - 1
          sc.Dato(i) = Double.Parse(c(5 + i), CultureInfo.InvariantCulture)
        Next
        sc.Descrizione = c(5 + n)
        lista.Add(sc)
      Next
    Catch ex As Exception
      If asc IsNot Nothing Then asc.Messaggio(String.Format("{0}: file ""{1}"", riga {2}: {3}", titolo, nf, nr, ex.Message), Msg.TipoMessaggio.Errore)
    End Try
    Return lista.ToArray
  End Function

  ''' <summary>
  ''' Riscrive il file dei carichi della cartella dirLavoro con le schede date; gli errori vanno ad asc.
  ''' </summary>
  Public Shared Sub ScriviSchedeCaricoGusci(ByVal dirLavoro As String, ByVal schede As IEnumerable(Of SchedaCaricoGusci), ByVal titolo As String, ByVal asc As IMsgAscoltatore)
    Dim nf As String = Path.Combine(dirLavoro, NomeFileCarichiGusci)
    Try
      Dim sb As New StringBuilder
      For Each sc As SchedaCaricoGusci In schede
        sb.Append(sc.Nome.ToString(CultureInfo.InvariantCulture)).Append(ControlChars.Tab)
        sb.Append(CInt(sc.TipoCarico)).Append(ControlChars.Tab).Append(CInt(sc.Asse)).Append(ControlChars.Tab)
        sb.Append(CInt(sc.Riferimento)).Append(ControlChars.Tab).Append(sc.NumeroDati)
        For i As Integer = 0 To sc.NumeroDati - 1
          sb.Append(ControlChars.Tab).Append(sc.Dato(i).ToString("R", CultureInfo.InvariantCulture))
        Next
        sb.Append(ControlChars.Tab).Append(StringaPerNomeDolmen(sc.Descrizione)).Append(vbCrLf)
      Next
      File.WriteAllText(nf, sb.ToString, New UTF8Encoding(False))
    Catch ex As Exception
      If asc IsNot Nothing Then asc.Messaggio(String.Format("{0}: impossibile scrivere ""{1}"": {2}", titolo, nf, ex.Message), Msg.TipoMessaggio.Errore)
    End Try
  End Sub

End Class
