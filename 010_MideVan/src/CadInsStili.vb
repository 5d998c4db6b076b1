''' <summary>
''' Insieme degli stili di un disegno, con una lista per tipologia. L'indice 0 di ogni lista e' lo
''' stile "Predefinito", protetto; per ogni tipologia uno stile e' attivo e lo usano gli elementi
''' aggiunti senza indicare lo stile.
''' </summary>
<Serializable()> Public Class CadInsStili
   ''' <summary>
   ''' One list per tipologia. A style's index is its position in the list.
   ''' </summary>
   Private m_lis As New Dictionary(Of CadStile.TipologiaStile, List(Of CadStile))
   ''' <summary>
   ''' The index of the active style for each tipologia. Stile falls back to it for -1 or
   ''' out-of-range indices.
   ''' </summary>
   Private m_att As New Dictionary(Of CadStile.TipologiaStile, Integer)

   '  Lo stile e' cambiato (per ridisegnare)
   <NonSerialized()> Private m_cam As EventHandler
   ''' <summary>
   ''' The handler field is NonSerialized, so subscribers are not saved with the set. After
   ''' deserialization the event has none.
   ''' </summary>
   Public Custom Event StileCambiato As EventHandler
      AddHandler(ByVal value As EventHandler)
         m_cam = CType([Delegate].Combine(m_cam, value), EventHandler)
      End AddHandler
      RemoveHandler(ByVal value As EventHandler)
         m_cam = CType([Delegate].Remove(m_cam, value), EventHandler)
      End RemoveHandler
      RaiseEvent(ByVal sender As Object, ByVal e As EventArgs)
         ' With no subscribers, raising the event does nothing.
         If m_cam IsNot Nothing Then m_cam.Invoke(sender, e)
      End RaiseEvent
   End Event

   Public Sub New()
      ' Svuota fills the set, so every tipologia has a list with its Predefinito at index 0 from
      ' the start.
      Svuota()
   End Sub

   Friend Sub SegnalaCambiamento(ByVal st As CadStile)
      ' The changed style is passed as sender.
      RaiseEvent StileCambiato(st, EventArgs.Empty)
   End Sub

   '  Elimina tutti gli stili tranne i predefiniti
   Public Sub Svuota()
      m_lis.Clear()
      m_att.Clear()
      ' There is one key per enum value. Other methods index m_lis and m_att directly and depend
      ' on every tipologia being present.
      For Each ts As CadStile.TipologiaStile In [Enum].GetValues(GetType(CadStile.TipologiaStile))
         m_lis(ts) = New List(Of CadStile)
         m_att(ts) = 0
         ' The Predefinito is created protected and, being added first, gets index 0.
         Dim s As CadStile = Crea(ts, "Predefinito", True)
         Aggiungi(s)
      Next
   End Sub

   Private Shared Function Crea(ByVal ts As CadStile.TipologiaStile, ByVal nome As String, ByVal pro As Boolean) As CadStile
      Select Case ts
         ' The index -1 marks a style not yet in any set. Aggiungi relies on this to add it
         ' without cloning.
         Case CadStile.TipologiaStile.Testo : Return New CadStileTesto(nome, -1, True, pro)
         Case CadStile.TipologiaStile.Tratteggio : Return New CadStileTratto(nome, -1, True, pro)
         Case CadStile.TipologiaStile.Retino : Return New CadStileRetino(nome, -1, True, pro)
         Case CadStile.TipologiaStile.Quota : Return New CadStileQuota(nome, -1, True, pro)
         Case CadStile.TipologiaStile.QuotaConnessa : Return New CadStileQuotaConnessa(nome, -1, True, pro)
         Case CadStile.TipologiaStile.Vettore : Return New CadStileVettore(nome, -1, True, pro)
         Case CadStile.TipologiaStile.ScalaGraduata : Return New CadStileScalaGraduata(nome, -1, True, pro)
         ' Any tipologia not listed above gets a CadStileImmagine.
         Case Else : Return New CadStileImmagine(nome, -1, True, pro)
      End Select
   End Function

   '  Aggiunge lo stile (o un suo clone se appartiene gia' a un insieme) e lo restituisce
   Public Function Aggiungi(ByVal st As CadStile) As CadStile
      Dim l As List(Of CadStile) = m_lis(st.StileTipo)
      ' An index of 0 or more means the style already belongs to a set, so a clone is added
      ' instead.
      If st.Indice >= 0 Then st = st.Clone()
      ' Assegna links the style to this set with its list position as index.
      st.Assegna(Me, l.Count)
      l.Add(st)
      Return st
   End Function

   Public Function Numero(ByVal ts As CadStile.TipologiaStile) As Integer
      Return m_lis(ts).Count
   End Function

   '  Stile di indice ind; l'indice -1 o fuori dai limiti da' lo stile attivo
   Public Function Stile(ByVal ts As CadStile.TipologiaStile, ByVal ind As Integer) As CadStile
      Dim l As List(Of CadStile) = m_lis(ts)
      ' Example: with 3 styles and active index 1, both Stile(ts, 5) and Stile(ts, -1) return
      ' l(1).
      If ind < 0 OrElse ind >= l.Count Then ind = m_att(ts)
      Return l(ind)
   End Function
   Public Function Stile(ByVal ts As CadStile.TipologiaStile, ByVal nome As String) As CadStile
      ' This returns the first style with that name, or Nothing. Names need not be unique; the
      ' overloads without a name all add styles named String.Empty.
      Return m_lis(ts).Find(Function(s) s.Nome = nome)
   End Function
   Public Function IndiceAttivo(ByVal ts As CadStile.TipologiaStile) As Integer
      Return m_att(ts)
   End Function
   Public Sub Attiva(ByVal ts As CadStile.TipologiaStile, ByVal ind As Integer)
      ' Out-of-range indices are ignored, and the active style stays as it was.
      If ind >= 0 AndAlso ind < m_lis(ts).Count Then m_att(ts) = ind
   End Sub
   Public Sub Attiva(ByVal ts As CadStile.TipologiaStile, ByVal nome As String)
      Dim s As CadStile = Stile(ts, nome)
      ' Unknown names are ignored.
      If s IsNot Nothing Then m_att(ts) = s.Indice
   End Sub

   '  Elimina gli stili non protetti; gli elementi che li usavano passano al predefinito
   Public Sub EliminaNonProtetti()
      ' ToList takes a snapshot of the keys, because m_lis(ts) is reassigned inside the loop.
      ' Doing that while enumerating the live key collection would throw.
      For Each ts In m_lis.Keys.ToList()
         Dim l As List(Of CadStile) = m_lis(ts)
         Dim nl As New List(Of CadStile)
         For Each s In l
            ' Protected styles are kept in their original order.
            If s.Protetto Then nl.Add(s)
         Next
         For i = 0 To nl.Count - 1
            ' Survivors are renumbered from 0. Indices stored in elements are not updated here; an
            ' index beyond the new count resolves to the active style.
            nl(i).Assegna(Me, i)
         Next
         m_lis(ts) = nl
         ' The active style returns to index 0, the first protected style kept.
         m_att(ts) = 0
      Next
   End Sub

   Private Function NuovoStile(ByVal ts As CadStile.TipologiaStile, ByVal nome As String, ByVal pro As Boolean) As CadStile
      Dim s As CadStile = Aggiungi(Crea(ts, nome, pro))
      ' The new style becomes the active one for its tipologia.
      m_att(ts) = s.Indice
      Return s
   End Function

   '
   '  Creazione degli stili: il nuovo stile diventa quello attivo della sua tipologia
   '
   Public Function AggiungiStileTesto(ByVal altezza As Double, ByVal nomefont As String, Optional ByVal protetto As Boolean = False, Optional ByVal grassetto As Boolean = False) As CadStileTesto
      Return AggiungiStileTesto(String.Empty, altezza, nomefont, protetto, grassetto)
   End Function
   Public Function AggiungiStileTesto(ByVal nome As String, ByVal altezza As Double, ByVal nomefont As String, Optional ByVal protetto As Boolean = False, Optional ByVal grassetto As Boolean = False) As CadStileTesto
      Dim s As CadStileTesto = CType(NuovoStile(CadStile.TipologiaStile.Testo, nome, protetto), CadStileTesto)
      ' Altezza is a Single, so the value is narrowed with CSng.
      s.Testo.Altezza = CSng(altezza)
      s.Testo.NomeFont = nomefont
      s.Testo.Grassetto = grassetto
      Return s
   End Function
   Public Function AggiungiStileTratto(ByVal spessore As Double, Optional ByVal protetto As Boolean = False) As CadStileTratto
      Return AggiungiStileTratto(String.Empty, spessore, protetto)
   End Function
   Public Function AggiungiStileTratto(ByVal nome As String, ByVal spessore As Double, Optional ByVal protetto As Boolean = False) As CadStileTratto
      Dim s As CadStileTratto = CType(NuovoStile(CadStile.TipologiaStile.Tratteggio, nome, protetto), CadStileTratto)
      s.Tratto.Spessore = CSng(spessore)
      Return s
   End Function
   Public Function AggiungiStileRetino(Optional ByVal protetto As Boolean = False) As CadStileRetino
      Return AggiungiStileRetino(String.Empty, protetto)
   End Function
   Public Function AggiungiStileRetino(ByVal nome As String, ByVal protetto As Boolean) As CadStileRetino
      Return CType(NuovoStile(CadStile.TipologiaStile.Retino, nome, protetto), CadStileRetino)
   End Function
   Public Function AggiungiStileQuota(ByVal altezza As Double, ByVal nomefont As String, Optional ByVal protetto As Boolean = False) As CadStileQuota
      ' Quota styles added here always have an empty name.
      Dim s As CadStileQuota = CType(NuovoStile(CadStile.TipologiaStile.Quota, String.Empty, protetto), CadStileQuota)
      s.Testo.Altezza = CSng(altezza)
      s.Testo.NomeFont = nomefont
      Return s
   End Function
   Public Function AggiungiStileVettore() As CadStileVettore
      ' This adds a vector style with default settings, not protected and without a name.
      Return CType(NuovoStile(CadStile.TipologiaStile.Vettore, String.Empty, False), CadStileVettore)
   End Function
   Public Function AggiungiStileVettore(ByVal altezza As Double, ByVal nomefont As String, Optional ByVal protetto As Boolean = False) As CadStileVettore
      Return AggiungiStileVettore(String.Empty, altezza, nomefont, protetto)
   End Function
   Public Function AggiungiStileVettore(ByVal nome As String, ByVal altezza As Double, ByVal nomefont As String, Optional ByVal protetto As Boolean = False) As CadStileVettore
      Dim s As CadStileVettore = CType(NuovoStile(CadStile.TipologiaStile.Vettore, nome, protetto), CadStileVettore)
      s.Testo.Altezza = CSng(altezza)
      s.Testo.NomeFont = nomefont
      Return s
   End Function

   '
   '  Attivazione, ricerca e lettura per nome o indice
   '
   Public Sub AttivaStileTesto(Optional ByVal ind As Integer = 0)
      ' The default ind = 0 activates the Predefinito.
      Attiva(CadStile.TipologiaStile.Testo, ind)
   End Sub
   Public Sub AttivaStileTesto(ByVal nome As String)
      Attiva(CadStile.TipologiaStile.Testo, nome)
   End Sub
   Public Sub AttivaStileTratto(Optional ByVal ind As Integer = 0)
      Attiva(CadStile.TipologiaStile.Tratteggio, ind)
   End Sub
   Public Sub AttivaStileTratto(ByVal nome As String)
      Attiva(CadStile.TipologiaStile.Tratteggio, nome)
   End Sub
   Public Sub AttivaStileRetino(Optional ByVal ind As Integer = 0)
      Attiva(CadStile.TipologiaStile.Retino, ind)
   End Sub
   Public Sub AttivaStileRetino(ByVal nome As String)
      Attiva(CadStile.TipologiaStile.Retino, nome)
   End Sub
   Public Sub AttivaStileVettore(Optional ByVal ind As Integer = 0)
      Attiva(CadStile.TipologiaStile.Vettore, ind)
   End Sub
   Public Sub AttivaStileQuota(Optional ByVal ind As Integer = 0)
      Attiva(CadStile.TipologiaStile.Quota, ind)
   End Sub
   Public Function ContieneStileTesto(ByVal nome As String) As Boolean
      ' The test uses the first-match name lookup, so a duplicate name still counts as found.
      Return Stile(CadStile.TipologiaStile.Testo, nome) IsNot Nothing
   End Function
   Public Function ContieneStileTratto(ByVal nome As String) As Boolean
      Return Stile(CadStile.TipologiaStile.Tratteggio, nome) IsNot Nothing
   End Function
   Public Function ContieneStileRetino(ByVal nome As String) As Boolean
      Return Stile(CadStile.TipologiaStile.Retino, nome) IsNot Nothing
   End Function
   Public Function ContieneStileVettore(ByVal nome As String) As Boolean
      Return Stile(CadStile.TipologiaStile.Vettore, nome) IsNot Nothing
   End Function
   Public Function StileTesto(ByVal nome As String) As CadStileTesto
      ' The result is Nothing when no text style has that name.
      Return CType(Stile(CadStile.TipologiaStile.Testo, nome), CadStileTesto)
   End Function
   Public Function StileTratto(ByVal nome As String) As CadStileTratto
      Return CType(Stile(CadStile.TipologiaStile.Tratteggio, nome), CadStileTratto)
   End Function
   Public Function StileRetino(ByVal nome As String) As CadStileRetino
      Return CType(Stile(CadStile.TipologiaStile.Retino, nome), CadStileRetino)
   End Function
   Public Function StileVettore(ByVal nome As String) As CadStileVettore
      Return CType(Stile(CadStile.TipologiaStile.Vettore, nome), CadStileVettore)
   End Function
End Class
