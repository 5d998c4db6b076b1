Imports System.Drawing
Imports System.Globalization

''' <summary>
''' Un parametro: tipo, indice nel suo tipo, descrizione, valore, valore predefinito ed eventuali
''' limiti o voci.
''' </summary>
Public Class PrmParametro

  ''' <summary>
  ''' Tipo di parametro. Ogni tipo ha la sua serie di indici in un PrmParametri.
  ''' </summary>
  Public Enum TipoParametro
    ''' <summary>
    ''' The type is shifted into the upper 32 bits of the key that PrmParametri builds, so each type
    ''' has its own index series and Booleano 0 and Colore 0 can coexist. Salva writes the member
    ''' name through ToString and Leggi parses it back with Enum.TryParse, so renaming a member
    ''' makes values in files already saved be skipped on reading.
    ''' </summary>
    Booleano
    Colore
    Intero
    Reale
    IndiceStringa
    Stringa
  End Enum

  ''' <summary>
  ''' Tipo and Indice form the key under which the owning PrmParametri registers and finds this
  ''' parameter, and Tipo picks the conversion in the Valore setter.
  ''' </summary>
  Public ReadOnly Tipo As TipoParametro
  Public ReadOnly Indice As Integer
  Public ReadOnly Descrizione As String
  ''' <summary>
  ''' Only the Intero and Reale factories of PrmParCartella pass a caller's value here; all the
  ''' others pass UMis.Dimensione.Nessuna.
  ''' </summary>
  Public ReadOnly Dimensione As UMis.Dimensione
  ''' <summary>
  ''' Kept as the factory boxed it (Boolean, Color, Integer, Double or String) and never passed
  ''' through the Valore setter, since the constructor, Reimposta and Clone assign it straight to
  ''' m_val.
  ''' </summary>
  Public ReadOnly Predefinito As Object
  ''' <summary>Limite inferiore, o Nothing.</summary>
  Public ReadOnly Minimo As Nullable(Of Double)
  ''' <summary>Limite superiore, o Nothing.</summary>
  Public ReadOnly Massimo As Nullable(Of Double)
  ''' <summary>Voci di un parametro IndiceStringa.</summary>
  Public ReadOnly Voci As String()
  ''' <summary>
  ''' Through Valore it always holds the CLR type matching Tipo; the constructor, Reimposta and
  ''' Clone write it directly.
  ''' </summary>
  Private m_val As Object

  ''' <summary>
  ''' Friend: parameters are built by the PrmParCartella factories, which then register them through
  ''' Aggiungi.
  ''' </summary>
  Friend Sub New(ByVal tipo As TipoParametro, ByVal indice As Integer, ByVal descrizione As String, ByVal dimensione As UMis.Dimensione,
                 ByVal predefinito As Object, ByVal minimo As Nullable(Of Double), ByVal massimo As Nullable(Of Double), ByVal voci As String())
    Me.Tipo = tipo
    Me.Indice = indice
    Me.Descrizione = descrizione
    Me.Dimensione = dimensione
    Me.Predefinito = predefinito
    Me.Minimo = minimo
    Me.Massimo = massimo
    Me.Voci = voci
    m_val = predefinito
  End Sub

  ''' <summary>
  ''' Valore attuale.
  ''' </summary>
  Public Property Valore() As Object
    Get
      Return m_val
    End Get
    Set(ByVal value As Object)
      ' Converting here lets a caller assign, say, a boxed Integer to a Reale and still have the
      ' CDbl in PrmParametri read a Double. CInt rounds half to even, so assigning 2.5 to an
      ' Intero stores 2 and 3.5 stores 4. A value that cannot be converted throws and leaves m_val
      ' unchanged.
      Select Case Tipo
        Case TipoParametro.Booleano : m_val = CBool(value)
        ' This is an unboxing cast, so only a Color is accepted; Leggi turns the saved ARGB
        ' integer into a Color before assigning it.
        Case TipoParametro.Colore : m_val = CType(value, Color)
        Case TipoParametro.Intero, TipoParametro.IndiceStringa : m_val = CInt(value)
        Case TipoParametro.Reale : m_val = CDbl(value)
        Case Else : m_val = CStr(value)
      End Select
    End Set
  End Property

  ''' <summary>
  ''' Vero se v rispetta i limiti del parametro (per IndiceStringa: se e' l'indice di una voce).
  ''' </summary>
  Public Function Convalida(ByVal v As Object) As Boolean
    ' Only checks and stores nothing; Booleano, Colore and Stringa always pass. The Valore setter
    ' does not call it, so a range check has to happen before assigning.
    Select Case Tipo
      Case TipoParametro.Intero, TipoParametro.Reale
        ' Intero values are compared as Double with the Double limits: with limits 0.1 and 2.0, v
        ' = 5 gives False. A non-numeric string throws here instead of returning False.
        Dim d As Double = CDbl(v)
        ' The limits are inclusive: a value equal to Minimo or Massimo passes.
        If Minimo.HasValue AndAlso d < Minimo.Value Then Return False
        If Massimo.HasValue AndAlso d > Massimo.Value Then Return False
      Case TipoParametro.IndiceStringa
        Dim i As Integer = CInt(v)
        ' With three voci only 0, 1 and 2 pass; with Voci Nothing any index passes.
        If Voci IsNot Nothing AndAlso (i < 0 OrElse i >= Voci.Length) Then Return False
    End Select
    Return True
  End Function

  ''' <summary>
  ''' Riporta il valore a quello predefinito.
  ''' </summary>
  Public Sub Reimposta()
    m_val = Predefinito
  End Sub

  ''' <summary>
  ''' The copy is not registered anywhere; CopiaRamo hands it to Aggiungi on the new category, which
  ''' registers it there. The Voci array is the same instance as the source's.
  ''' </summary>
  Friend Function Clone() As PrmParametro
    Dim p As New PrmParametro(Tipo, Indice, Descrizione, Dimensione, Predefinito, Minimo, Massimo, Voci)
    ' Copies the current value without conversion, since it already has the type matching Tipo.
    p.m_val = m_val
    Return p
  End Function

End Class

''' <summary>
''' Una cartella di parametri, foglia dell'albero di un PrmParametri.
''' </summary>
Public Class PrmParCartella

  ''' <summary>
  ''' The owning category: every Aggiungi registers there, so a type and index already used anywhere
  ''' in the tree is refused.
  ''' </summary>
  Private ReadOnly m_prm As PrmParametri
  Private ReadOnly m_nome As String
  Private ReadOnly m_lst As New List(Of PrmParametro)

  Friend Sub New(ByVal prm As PrmParametri, ByVal nome As String)
    m_prm = prm
    m_nome = nome
  End Sub

  Public ReadOnly Property Nome() As String
    Get
      Return m_nome
    End Get
  End Property

  ''' <summary>
  ''' Parametri della cartella, nell'ordine in cui sono stati aggiunti.
  ''' </summary>
  Public ReadOnly Property Parametri() As IList(Of PrmParametro)
    Get
      Return m_lst.AsReadOnly()
    End Get
  End Property

  Friend Sub Aggiungi(ByVal p As PrmParametro)
    ' Registering first means a duplicate throws ArgumentException before the list is touched,
    ' keeping folder and category consistent.
    m_prm.Registra(p)
    m_lst.Add(p)
  End Sub

  Public Sub AggiungiParBoolean(ByVal indice As Integer, ByVal descrizione As String, ByVal predefinito As Boolean)
    Aggiungi(New PrmParametro(PrmParametro.TipoParametro.Booleano, indice, descrizione, UMis.Dimensione.Nessuna, predefinito, Nothing, Nothing, Nothing))
  End Sub

  Public Sub AggiungiParColor(ByVal indice As Integer, ByVal descrizione As String, ByVal predefinito As Color)
    Aggiungi(New PrmParametro(PrmParametro.TipoParametro.Colore, indice, descrizione, UMis.Dimensione.Nessuna, predefinito, Nothing, Nothing, Nothing))
  End Sub

  Public Sub AggiungiParString(ByVal indice As Integer, ByVal descrizione As String, ByVal predefinito As String)
    Aggiungi(New PrmParametro(PrmParametro.TipoParametro.Stringa, indice, descrizione, UMis.Dimensione.Nessuna, predefinito, Nothing, Nothing, Nothing))
  End Sub

  ''' <summary>
  ''' Neither predefinito nor later values are checked against voci here; only Convalida does that.
  ''' </summary>
  Public Sub AggiungiParIndiceStringa(ByVal indice As Integer, ByVal descrizione As String, ByVal voci As String(), ByVal predefinito As Integer)
    Aggiungi(New PrmParametro(PrmParametro.TipoParametro.IndiceStringa, indice, descrizione, UMis.Dimensione.Nessuna, predefinito, Nothing, Nothing, voci))
  End Sub

  Public Sub AggiungiParInteger(ByVal indice As Integer, ByVal descrizione As String, ByVal dimensione As UMis.Dimensione, ByVal predefinito As Integer)
    Aggiungi(New PrmParametro(PrmParametro.TipoParametro.Intero, indice, descrizione, dimensione, predefinito, Nothing, Nothing, Nothing))
  End Sub

  ''' <summary>
  ''' The Integer limits widen to Nullable(Of Double); predefinito is not checked against them.
  ''' </summary>
  Public Sub AggiungiParIntegerConvalidaMinMax(ByVal indice As Integer, ByVal descrizione As String, ByVal dimensione As UMis.Dimensione, ByVal predefinito As Integer, ByVal minimo As Integer, ByVal massimo As Integer)
    Aggiungi(New PrmParametro(PrmParametro.TipoParametro.Intero, indice, descrizione, dimensione, predefinito, minimo, massimo, Nothing))
  End Sub

  Public Sub AggiungiParDouble(ByVal indice As Integer, ByVal descrizione As String, ByVal dimensione As UMis.Dimensione, ByVal predefinito As Double)
    Aggiungi(New PrmParametro(PrmParametro.TipoParametro.Reale, indice, descrizione, dimensione, predefinito, Nothing, Nothing, Nothing))
  End Sub

  ''' <summary>
  ''' Massimo stays Nothing, so Convalida enforces only the lower bound.
  ''' </summary>
  Public Sub AggiungiParDoubleConvalidaMin(ByVal indice As Integer, ByVal descrizione As String, ByVal dimensione As UMis.Dimensione, ByVal predefinito As Double, ByVal minimo As Double)
    Aggiungi(New PrmParametro(PrmParametro.TipoParametro.Reale, indice, descrizione, dimensione, predefinito, minimo, Nothing, Nothing))
  End Sub

  Public Sub AggiungiParDoubleConvalidaMinMax(ByVal indice As Integer, ByVal descrizione As String, ByVal dimensione As UMis.Dimensione, ByVal predefinito As Double, ByVal minimo As Double, ByVal massimo As Double)
    Aggiungi(New PrmParametro(PrmParametro.TipoParametro.Reale, indice, descrizione, dimensione, predefinito, minimo, massimo, Nothing))
  End Sub

End Class

''' <summary>
''' Un ramo dell'albero dei parametri: contiene rami e cartelle.
''' </summary>
Public Class PrmParRamo

  ''' <summary>
  ''' Passed on to every child branch and folder so that the whole tree registers in one category.
  ''' </summary>
  Private ReadOnly m_prm As PrmParametri
  Private ReadOnly m_nome As String
  Private ReadOnly m_rami As New List(Of PrmParRamo)
  Private ReadOnly m_car As New List(Of PrmParCartella)

  Friend Sub New(ByVal prm As PrmParametri, ByVal nome As String)
    m_prm = prm
    m_nome = nome
  End Sub

  Public ReadOnly Property Nome() As String
    Get
      Return m_nome
    End Get
  End Property

  Public ReadOnly Property Rami() As IList(Of PrmParRamo)
    Get
      Return m_rami.AsReadOnly()
    End Get
  End Property

  Public ReadOnly Property Cartelle() As IList(Of PrmParCartella)
    Get
      Return m_car.AsReadOnly()
    End Get
  End Property

  ''' <summary>
  ''' Names are not checked: two branches with the same name may coexist.
  ''' </summary>
  Public Function AggiungiRamo(ByVal nome As String) As PrmParRamo
    Dim r As New PrmParRamo(m_prm, nome)
    m_rami.Add(r)
    Return r
  End Function

  Public Function AggiungiCartella(ByVal nome As String) As PrmParCartella
    Dim c As New PrmParCartella(m_prm, nome)
    m_car.Add(c)
    Return c
  End Function

End Class
