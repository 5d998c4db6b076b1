Imports System.Drawing

''' <summary>
''' Una categoria di parametri di un programma: un albero di rami e cartelle i cui parametri si
''' leggono e scrivono per tipo e indice (ParBoolean(3), ParColor(12) ...).
''' </summary>
Public Class PrmParametri

  ''' <summary>Radice dell'albero: i suoi rami sono quelli della categoria, il suo nome il titolo.</summary>
  Private ReadOnly m_radice As PrmParRamo
  Private ReadOnly m_par As New Dictionary(Of Long, PrmParametro)
  Private ReadOnly m_ord As New List(Of PrmParametro)

  Public Sub New(ByVal titolo As String)
    m_radice = New PrmParRamo(Me, titolo)
  End Sub

  Public ReadOnly Property Titolo() As String
    Get
      Return m_radice.Nome
    End Get
  End Property

  Public ReadOnly Property Rami() As IList(Of PrmParRamo)
    Get
      Return m_radice.Rami
    End Get
  End Property

  ''' <summary>
  ''' Tutti i parametri, nell'ordine in cui sono stati aggiunti.
  ''' </summary>
  Public ReadOnly Property Elenco() As IList(Of PrmParametro)
    Get
      Return m_ord.AsReadOnly()
    End Get
  End Property

  Public Function AggiungiRamo(ByVal nome As String) As PrmParRamo
    Return m_radice.AggiungiRamo(nome)
  End Function

  Private Shared Function Chiave(ByVal tipo As PrmParametro.TipoParametro, ByVal indice As Integer) As Long
    Return (CLng(tipo) << 32) Or CLng(CUInt(indice And &H7FFFFFFF))
  End Function

  Friend Sub Registra(ByVal p As PrmParametro)
    Dim k As Long = Chiave(p.Tipo, p.Indice)
    If m_par.ContainsKey(k) Then
      Throw New ArgumentException(String.Format("Parametro {0} {1} gia' presente in ""{2}"".", p.Tipo, p.Indice, Titolo))
    End If
    m_par.Add(k, p)
    m_ord.Add(p)
  End Sub

  ''' <summary>
  ''' Il parametro di tipo e indice dati.
  ''' </summary>
  Public Function Parametro(ByVal tipo As PrmParametro.TipoParametro, ByVal indice As Integer) As PrmParametro
    Dim p As PrmParametro = Nothing
    If Not m_par.TryGetValue(Chiave(tipo, indice), p) Then
      Throw New KeyNotFoundException(String.Format("Parametro {0} {1} assente in ""{2}"".", tipo, indice, Titolo))
    End If
    Return p
  End Function

  Public Function Esiste(ByVal tipo As PrmParametro.TipoParametro, ByVal indice As Integer) As Boolean
    Return m_par.ContainsKey(Chiave(tipo, indice))
  End Function

  Public Property ParBoolean(ByVal indice As Integer) As Boolean
    Get
      Return CBool(Parametro(PrmParametro.TipoParametro.Booleano, indice).Valore)
    End Get
    Set(ByVal value As Boolean)
      Parametro(PrmParametro.TipoParametro.Booleano, indice).Valore = value
    End Set
  End Property

  Public Property ParColor(ByVal indice As Integer) As Color
    Get
      Return CType(Parametro(PrmParametro.TipoParametro.Colore, indice).Valore, Color)
    End Get
    Set(ByVal value As Color)
      Parametro(PrmParametro.TipoParametro.Colore, indice).Valore = value
    End Set
  End Property

  Public Property ParInteger(ByVal indice As Integer) As Integer
    Get
      Return CInt(Parametro(PrmParametro.TipoParametro.Intero, indice).Valore)
    End Get
    Set(ByVal value As Integer)
      Parametro(PrmParametro.TipoParametro.Intero, indice).Valore = value
    End Set
  End Property

  Public Property ParDouble(ByVal indice As Integer) As Double
    Get
      Return CDbl(Parametro(PrmParametro.TipoParametro.Reale, indice).Valore)
    End Get
    Set(ByVal value As Double)
      Parametro(PrmParametro.TipoParametro.Reale, indice).Valore = value
    End Set
  End Property

  Public Property ParIndiceStringa(ByVal indice As Integer) As Integer
    Get
      Return CInt(Parametro(PrmParametro.TipoParametro.IndiceStringa, indice).Valore)
    End Get
    Set(ByVal value As Integer)
      Parametro(PrmParametro.TipoParametro.IndiceStringa, indice).Valore = value
    End Set
  End Property

  Public Property ParString(ByVal indice As Integer) As String
    Get
      Return CStr(Parametro(PrmParametro.TipoParametro.Stringa, indice).Valore)
    End Get
    Set(ByVal value As String)
      Parametro(PrmParametro.TipoParametro.Stringa, indice).Valore = value
    End Set
  End Property

  ''' <summary>
  ''' Riporta tutti i parametri al loro valore predefinito.
  ''' </summary>
  Public Sub Reimposta()
    For Each p As PrmParametro In m_ord
      p.Reimposta()
    Next
  End Sub

  ''' <summary>
  ''' Copia i valori dei parametri di ori presenti anche in questa categoria.
  ''' </summary>
  Public Sub Copia(ByVal ori As PrmParametri)
    If ori Is Nothing Then Exit Sub
    For Each p As PrmParametro In ori.m_ord
      Dim q As PrmParametro = Nothing
      If m_par.TryGetValue(Chiave(p.Tipo, p.Indice), q) Then q.Valore = p.Valore
    Next
  End Sub

  ''' <summary>
  ''' Copia indipendente, con lo stesso albero e gli stessi valori.
  ''' </summary>
  Public Function Clone() As PrmParametri
    Dim c As New PrmParametri(Titolo)
    CopiaRamo(m_radice, c.m_radice)
    c.Copia(Me)
    Return c
  End Function

  Private Shared Sub CopiaRamo(ByVal ori As PrmParRamo, ByVal dst As PrmParRamo)
    For Each r As PrmParRamo In ori.Rami
      CopiaRamo(r, dst.AggiungiRamo(r.Nome))
    Next
    For Each c As PrmParCartella In ori.Cartelle
      Dim cd As PrmParCartella = dst.AggiungiCartella(c.Nome)
      For Each p As PrmParametro In c.Parametri
        cd.Aggiungi(p.Clone())
      Next
    Next
  End Sub

  ''' <summary>
  ''' Salva i valori nel file nomefile (formato di AppSalvaFile; i colori come intero ARGB).
  ''' </summary>
  Public Sub Salva(ByVal nomefile As String, ByVal programma As String, ByVal versione As String)
    AppSalvaFile.IniziaSalvataggio(nomefile, programma, versione)
    Try
      For Each p As PrmParametro In m_ord
        Dim nome As String = p.Tipo.ToString()
        Select Case p.Tipo
          Case PrmParametro.TipoParametro.Booleano : AppSalvaFile.SalvaValore(nome, CBool(p.Valore), p.Indice)
          Case PrmParametro.TipoParametro.Colore : AppSalvaFile.SalvaValore(nome, CType(p.Valore, Color).ToArgb(), p.Indice)
          Case PrmParametro.TipoParametro.Intero, PrmParametro.TipoParametro.IndiceStringa : AppSalvaFile.SalvaValore(nome, CInt(p.Valore), p.Indice)
          Case PrmParametro.TipoParametro.Reale : AppSalvaFile.SalvaValore(nome, CDbl(p.Valore), p.Indice)
          Case Else : AppSalvaFile.SalvaValore(nome, CStr(p.Valore), p.Indice)
        End Select
      Next
    Finally
      AppSalvaFile.TerminaSalvataggio()
    End Try
  End Sub

  ''' <summary>
  ''' Legge i valori salvati con Salva. I parametri che il file non ha restano invariati, quelli
  ''' che questa categoria non ha sono ignorati. Restituisce False se il file non e' un file di
  ''' parametri.
  ''' </summary>
  Public Function Leggi(ByVal nomefile As String) As Boolean
    Dim inf As New AppApriFile.InfoProgramma
    Dim d As New AppApriFile.InfoDato
    If Not AppApriFile.IniziaLettura(nomefile, inf) Then Return False
    Try
      While AppApriFile.LeggiValore(d)
        Dim tipo As PrmParametro.TipoParametro
        If d.Indice.Length <> 1 OrElse Not [Enum].TryParse(d.Nome, tipo) Then Continue While
        Dim p As PrmParametro = Nothing
        If Not m_par.TryGetValue(Chiave(tipo, d.Indice(0)), p) Then Continue While
        Select Case tipo
          Case PrmParametro.TipoParametro.Booleano : p.Valore = d.ValoreBoolean
          Case PrmParametro.TipoParametro.Colore : p.Valore = Color.FromArgb(d.ValoreInteger)
          Case PrmParametro.TipoParametro.Intero, PrmParametro.TipoParametro.IndiceStringa : p.Valore = d.ValoreInteger
          Case PrmParametro.TipoParametro.Reale : p.Valore = d.ValoreDouble
          Case Else : p.Valore = d.Valore
        End Select
      End While
    Finally
      AppApriFile.TerminaLettura()
    End Try
    Return True
  End Function

End Class
