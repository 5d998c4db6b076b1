Imports System.Globalization
Imports System.IO

''' <summary>
''' Lettura di un file di lavoro scritto con AppSalvaFile: IniziaLettura (o IniziaLetturaBin),
''' LeggiValore finche' restituisce False, TerminaLettura. Si legge un file per volta.
''' </summary>
Public Module AppApriFile

  ''' <summary>
  ''' Programma e versione che hanno scritto il file.
  ''' </summary>
  Public Class InfoProgramma
    Public Programma As String = String.Empty
    Public Versione As String = String.Empty
  End Class

  ''' <summary>
  ''' Un valore letto: nome, indici e valore, leggibile come testo, numero o booleano.
  ''' </summary>
  Public Class InfoDato
    Private m_nome As String = String.Empty
    Private m_ind As Integer() = New Integer() {}
    Private m_val As Object = String.Empty

    Public ReadOnly Property Nome() As String
      Get
        Return m_nome
      End Get
    End Property

    Public ReadOnly Property Indice() As Integer()
      Get
        Return m_ind
      End Get
    End Property

    Public ReadOnly Property Valore() As String
      Get
        Return AppSalvaFile.TestoValore(m_val)
      End Get
    End Property

    Public ReadOnly Property ValoreDouble() As Double
      Get
        If TypeOf m_val Is String Then Return Double.Parse(CStr(m_val), NumberStyles.Float, CultureInfo.InvariantCulture)
        If TypeOf m_val Is Boolean Then Return If(CBool(m_val), 1.0, 0.0)
        Return CDbl(m_val)
      End Get
    End Property

    Public ReadOnly Property ValoreInteger() As Integer
      Get
        If TypeOf m_val Is String Then
          Dim i As Integer
          If Integer.TryParse(CStr(m_val), NumberStyles.Integer, CultureInfo.InvariantCulture, i) Then Return i
          Return CInt(ValoreDouble)
        End If
        If TypeOf m_val Is Boolean Then Return If(CBool(m_val), 1, 0)
        Return CInt(m_val)
      End Get
    End Property

    Public ReadOnly Property ValoreBoolean() As Boolean
      Get
        If TypeOf m_val Is String Then
          Dim b As Boolean
          If Boolean.TryParse(CStr(m_val), b) Then Return b
          Return ValoreDouble <> 0.0
        End If
        If TypeOf m_val Is Boolean Then Return CBool(m_val)
        Return CDbl(m_val) <> 0.0
      End Get
    End Property

    Friend Sub Imposta(ByVal nome As String, ByVal ind As Integer(), ByVal val As Object)
      m_nome = nome
      m_ind = ind
      m_val = val
    End Sub
  End Class

  Private m_txt As StreamReader
  Private m_bin As BinaryReader

  ''' <summary>
  ''' Apre un file di testo e ne legge l'intestazione in inf. Restituisce False, senza lasciare il
  ''' file aperto, se il file non ha l'intestazione di AppSalvaFile.
  ''' </summary>
  Public Function IniziaLettura(ByVal nomefile As String, ByVal inf As InfoProgramma) As Boolean
    TerminaLettura()
    m_txt = New StreamReader(nomefile, System.Text.Encoding.UTF8)
    Dim r1 As String = m_txt.ReadLine()
    Dim r2 As String = m_txt.ReadLine()
    If r1 Is Nothing OrElse r2 Is Nothing OrElse Not r1.StartsWith("#programma" & ControlChars.Tab) _
       OrElse Not r2.StartsWith("#versione" & ControlChars.Tab) Then
      TerminaLettura()
      Return False
    End If
    If inf IsNot Nothing Then
      inf.Programma = AppSalvaFile.Decodifica(r1.Substring(11))
      inf.Versione = AppSalvaFile.Decodifica(r2.Substring(10))
    End If
    Return True
  End Function

  ''' <summary>
  ''' Apre un file binario e ne legge l'intestazione in inf. Restituisce False se il file non e'
  ''' un file binario di AppSalvaFile.
  ''' </summary>
  Public Function IniziaLetturaBin(ByVal nomefile As String, ByVal inf As InfoProgramma) As Boolean
    TerminaLettura()
    m_bin = New BinaryReader(New FileStream(nomefile, FileMode.Open, FileAccess.Read), System.Text.Encoding.UTF8)
    Try
      If m_bin.ReadString() <> AppSalvaFile.IntestazioneBin Then
        TerminaLettura()
        Return False
      End If
      Dim prg As String = m_bin.ReadString()
      Dim ver As String = m_bin.ReadString()
      If inf IsNot Nothing Then
        inf.Programma = prg
        inf.Versione = ver
      End If
    Catch ex As EndOfStreamException
      TerminaLettura()
      Return False
    End Try
    Return True
  End Function

  ''' <summary>
  ''' Legge il valore seguente in dato. Restituisce False a fine file.
  ''' </summary>
  Public Function LeggiValore(ByVal dato As InfoDato) As Boolean
    If m_txt IsNot Nothing Then
      Do
        Dim r As String = m_txt.ReadLine()
        If r Is Nothing Then Return False
        Dim p As String() = r.Split(ControlChars.Tab)
        If p.Length < 3 Then Continue Do
        Dim ind As Integer()
        If p(1).Length = 0 Then
          ind = New Integer() {}
        Else
          ind = Array.ConvertAll(p(1).Split(","c), Function(s) Integer.Parse(s, CultureInfo.InvariantCulture))
        End If
        dato.Imposta(AppSalvaFile.Decodifica(p(0)), ind, AppSalvaFile.Decodifica(p(2)))
        Return True
      Loop
    ElseIf m_bin IsNot Nothing Then
      Dim tipo As Byte = m_bin.ReadByte()
      If tipo = AppSalvaFile.FineBin Then Return False
      Dim nome As String = m_bin.ReadString()
      Dim ind(m_bin.ReadByte() - 1) As Integer
      For i As Integer = 0 To ind.Length - 1
        ind(i) = m_bin.ReadInt32()
      Next
      Dim val As Object
      Select Case tipo
        Case AppSalvaFile.TipoDouble : val = m_bin.ReadDouble()
        Case AppSalvaFile.TipoInteger : val = m_bin.ReadInt32()
        Case AppSalvaFile.TipoBoolean : val = m_bin.ReadBoolean()
        Case Else : val = m_bin.ReadString()
      End Select
      dato.Imposta(nome, ind, val)
      Return True
    End If
    Return False
  End Function

  ''' <summary>
  ''' Chiude il file in lettura.
  ''' </summary>
  Public Sub TerminaLettura()
    If m_txt IsNot Nothing Then
      m_txt.Close()
      m_txt = Nothing
    End If
    If m_bin IsNot Nothing Then
      m_bin.Close()
      m_bin = Nothing
    End If
  End Sub

End Module
