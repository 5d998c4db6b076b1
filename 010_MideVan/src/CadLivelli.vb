''' <summary>
''' Livelli (layer) di un disegno. Il livello 0, "0", esiste sempre. Ogni elemento appartiene al
''' livello attivo quando e' stato aggiunto.
''' </summary>
<Serializable()> Public Class CadLivelli

   ''' <summary>
   ''' A layer's name and its four flags, all of which start true, so a new layer is visible,
   ''' readable, selectable and snapping.
   ''' </summary>
   <Serializable()> Public Class Livello
      Public Nome As String
      Public Visibile As Boolean = True
      '  considerato dalla ricerca delle informazioni
      Public Leggibile As Boolean = True
      Public Selezionabile As Boolean = True
      '  i suoi punti agganciano il puntatore
      Public Intrappolabile As Boolean = True
      Public Sub New(ByVal nome As String)
         Me.Nome = nome
      End Sub
   End Class

   ''' <summary>
   ''' Only Svuota empties this list, and it re-adds layer "0" straight away, so the list is never
   ''' left empty and "0" keeps index 0.
   ''' </summary>
   Private m_liv As New List(Of Livello)
   ''' <summary>
   ''' Index of the active layer; it stays in range because Attiva(Integer) checks bounds and Crea
   ''' only yields an index it found or just appended.
   ''' </summary>
   Private m_att As Integer

   Public Sub New()
      Svuota()
   End Sub

   Public Sub Svuota()
      m_liv.Clear()
      ' Re-adding "0" after the clear and resetting the active index to it restores the state a
      ' new instance starts in.
      m_liv.Add(New Livello("0"))
      m_att = 0
   End Sub

   Public ReadOnly Property Numero As Integer
      Get
         Return m_liv.Count
      End Get
   End Property
   Default Public ReadOnly Property Item(ByVal ind As Integer) As Livello
      Get
         Return m_liv(ind)
      End Get
   End Property
   Public ReadOnly Property IndiceAttivo As Integer
      Get
         Return m_att
      End Get
   End Property

   Public Function IndiceDi(ByVal nome As String) As Integer
      ' Names match without regard to case, so "Muro" and "MURO" are the same layer; the result is
      ' -1 when no layer matches.
      Return m_liv.FindIndex(Function(l) String.Equals(l.Nome, nome, StringComparison.OrdinalIgnoreCase))
   End Function
   Public Function Contiene(ByVal nome As String) As Boolean
      Return IndiceDi(nome) >= 0
   End Function

   '  Crea il livello (se non c'e') e, se richiesto, lo rende attivo; restituisce il suo indice
   Public Function Crea(ByVal nome As String, Optional ByVal attiva As Boolean = False) As Integer
      ' If "Muro" already sits at index 2, Crea("muro") returns 2 without adding anything, and the
      ' stored name keeps its original casing.
      Dim i As Integer = IndiceDi(nome)
      If i < 0 Then
         m_liv.Add(New Livello(nome))
         i = m_liv.Count - 1
      End If
      If attiva Then m_att = i
      Return i
   End Function

   '  Rende attivo il livello, creandolo se non c'e'
   Public Sub Attiva(ByVal nome As String)
      m_att = Crea(nome)
   End Sub
   Public Sub Attiva(ByVal ind As Integer)
      ' An index outside 0 to Numero-1 is ignored and the active layer stays as it was.
      If ind >= 0 AndAlso ind < m_liv.Count Then m_att = ind
   End Sub

   Private Function Liv(ByVal nome As String) As Livello
      ' Going through Crea means even a read, such as StatoVisibile("x"), appends layer "x" when
      ' it is missing, though it does not make it active.
      Return m_liv(Crea(nome))
   End Function
   Public Property StatoVisibile(ByVal nome As String) As Boolean
      Get
         Return Liv(nome).Visibile
      End Get
      Set(ByVal value As Boolean)
         Liv(nome).Visibile = value
      End Set
   End Property
   Public Property StatoLeggibile(ByVal nome As String) As Boolean
      Get
         Return Liv(nome).Leggibile
      End Get
      Set(ByVal value As Boolean)
         Liv(nome).Leggibile = value
      End Set
   End Property
   Public Property StatoSelezionabile(ByVal nome As String) As Boolean
      Get
         Return Liv(nome).Selezionabile
      End Get
      Set(ByVal value As Boolean)
         Liv(nome).Selezionabile = value
      End Set
   End Property
   Public Property StatoIntrappolabile(ByVal nome As String) As Boolean
      Get
         Return Liv(nome).Intrappolabile
      End Get
      Set(ByVal value As Boolean)
         Liv(nome).Intrappolabile = value
      End Set
   End Property
End Class
