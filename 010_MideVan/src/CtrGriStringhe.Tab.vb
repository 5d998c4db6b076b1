Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing

Partial Public Class CtrGriStringhe

  ''' <summary>Range and step of the numbers of a column.</summary>
  <Serializable()> Public Class OpzDecimale
    ''' <summary>
    ''' All four values are read-only and set only by the constructor, so an instance never changes
    ''' once built.
    ''' </summary>
    Private ReadOnly m_dec As Integer
    Private ReadOnly m_min As Decimal
    Private ReadOnly m_max As Decimal
    Private ReadOnly m_inc As Decimal

    Public Sub New()
      ' Defaults are no decimals, the whole Decimal range and a step of 1.
      Me.New(0, Decimal.MinValue, Decimal.MaxValue, 1D)
    End Sub

    Public Sub New(ByVal decimali As Integer, ByVal minimo As Decimal, ByVal massimo As Decimal, ByVal incremento As Decimal)
      m_dec = decimali
      m_min = minimo
      m_max = massimo
      m_inc = incremento
    End Sub

    Public ReadOnly Property Decimali() As Integer
      Get
        Return m_dec
      End Get
    End Property

    ''' <summary>Smallest number a cell takes.</summary>
    Public ReadOnly Property Minimo() As Decimal
      Get
        Return m_min
      End Get
    End Property

    ''' <summary>Largest number a cell takes.</summary>
    Public ReadOnly Property Massimo() As Decimal
      Get
        Return m_max
      End Get
    End Property

    Public ReadOnly Property Incremento() As Decimal
      Get
        Return m_inc
      End Get
    End Property

    Friend Function Contiene(ByVal v As Double) As Boolean
      ' Both bounds are inclusive and compared as Double.
      Return v >= CDbl(m_min) AndAlso v <= CDbl(m_max)
    End Function
  End Class

  ''' <summary>A column: its title and the kind of its values.</summary>
  Public Class TabColonna
    ''' <summary>
    ''' Set by TabColonne when the column is inserted and cleared when it is removed; while it is
    ''' Nothing, the setters only store their value.
    ''' </summary>
    Friend m_gri As CtrGriStringhe
    Private m_tit As String
    Private m_des As String
    Private m_cte As Color
    Private m_csf As Color
    Private m_lar As Integer
    Private m_lmi As Integer
    Private m_sol As Boolean
    Private m_nas As Boolean
    Private m_blo As Boolean
    Private m_tip As TabTipoDato
    Private m_ele As String()
    Private m_gra As UMisGrandezza
    Private m_iun As Integer
    Private m_opz As UMis.OpzTestoNumero
    Private m_iel As Integer
    Private m_odc As OpzDecimale

    Public Sub New()
      Me.New(String.Empty, String.Empty, SystemColors.ControlText, SystemColors.Window, 60, 20, False, False, False, TabTipoDato.Numero,
             New String() {}, UMisGrandezza.Nessuna, 0, New UMis.OpzTestoNumero, 0, New OpzDecimale)
    End Sub

    Public Sub New(ByVal titolo As String, ByVal descrizione As String, ByVal colTesto As Color, ByVal colSfondo As Color,
                   ByVal larghezza As Integer, ByVal larghezzaMin As Integer, ByVal solaLettura As Boolean, ByVal nascosta As Boolean,
                   ByVal bloccata As Boolean, ByVal tipoDato As TabTipoDato, ByVal tipoDatoElenco As String(),
                   ByVal tipoDatoGrandezza As UMisGrandezza, ByVal tipoDatoIndiceUnita As Integer,
                   ByVal tipoDatoOpzioniNumero As UMis.OpzTestoNumero, ByVal tipoDatoIndiceElenco As Integer,
                   ByVal tipoDatoOpzioniDecimale As OpzDecimale)
      m_tit = titolo
      m_des = descrizione
      m_cte = colTesto
      m_csf = colSfondo
      m_lar = larghezza
      m_lmi = larghezzaMin
      m_sol = solaLettura
      m_nas = nascosta
      m_blo = bloccata
      m_tip = tipoDato
      m_ele = tipoDatoElenco
      ' A Nothing quantity, number option or decimal option is replaced by a default, but a
      ' Nothing list array is stored as given.
      m_gra = If(tipoDatoGrandezza, UMisGrandezza.Nessuna)
      m_iun = tipoDatoIndiceUnita
      m_opz = If(tipoDatoOpzioniNumero, New UMis.OpzTestoNumero)
      m_iel = tipoDatoIndiceElenco
      m_odc = If(tipoDatoOpzioniDecimale, New OpzDecimale)
    End Sub

    Private Sub Applica()
      ' Pushes the column's current values to its grid so the change shows.
      If m_gri IsNot Nothing Then m_gri.ApplicaColonna(Me)
    End Sub

    Public Property Titolo() As String
      Get
        Return m_tit
      End Get
      Set(ByVal value As String)
        m_tit = value
        Applica()
      End Set
    End Property

    ''' <summary>Text shown when the mouse rests on the title.</summary>
    Public Property Descrizione() As String
      Get
        Return m_des
      End Get
      Set(ByVal value As String)
        m_des = value
        Applica()
      End Set
    End Property

    Public Property ColTesto() As Color
      Get
        Return m_cte
      End Get
      Set(ByVal value As Color)
        m_cte = value
        Applica()
      End Set
    End Property

    Public Property ColSfondo() As Color
      Get
        Return m_csf
      End Get
      Set(ByVal value As Color)
        m_csf = value
        Applica()
      End Set
    End Property

    Public Property Larghezza() As Integer
      Get
        Return m_lar
      End Get
      Set(ByVal value As Integer)
        m_lar = value
        Applica()
      End Set
    End Property

    Public Property LarghezzaMin() As Integer
      Get
        Return m_lmi
      End Get
      Set(ByVal value As Integer)
        m_lmi = value
        Applica()
      End Set
    End Property

    Public Property SolaLettura() As Boolean
      Get
        Return m_sol
      End Get
      Set(ByVal value As Boolean)
        ' Stores only, without calling Applica, so the grid is not told at once;
        ' TipoDatoIndiceElenco and TipoDatoOpzioniDecimale behave the same way.
        m_sol = value
      End Set
    End Property

    Public Property Nascosta() As Boolean
      Get
        Return m_nas
      End Get
      Set(ByVal value As Boolean)
        m_nas = value
        Applica()
      End Set
    End Property

    ''' <summary>The column stays in view when the grid scrolls sideways.</summary>
    Public Property Bloccata() As Boolean
      Get
        Return m_blo
      End Get
      Set(ByVal value As Boolean)
        m_blo = value
        Applica()
      End Set
    End Property

    ''' <summary>Kind of the values; changing it empties the column.</summary>
    Public Property TipoDato() As TabTipoDato
      Get
        Return m_tip
      End Get
      Set(ByVal value As TabTipoDato)
        ' Setting the same kind again does nothing; a new kind calls ColonnaRifatta instead of
        ' ApplicaColonna.
        If value = m_tip Then Return
        m_tip = value
        If m_gri IsNot Nothing Then m_gri.ColonnaRifatta(Me)
      End Set
    End Property

    ''' <summary>Strings of a list column.</summary>
    Public Property TipoDatoElenco() As String()
      Get
        Return m_ele
      End Get
      Set(ByVal value As String())
        m_ele = value
        Applica()
      End Set
    End Property

    ''' <summary>Quantity of the numbers of the column.</summary>
    Public Property TipoDatoGrandezza() As UMisGrandezza
      Get
        Return m_gra
      End Get
      Set(ByVal value As UMisGrandezza)
        m_gra = If(value, UMisGrandezza.Nessuna)
        Applica()
      End Set
    End Property

    ''' <summary>Index of the unit the numbers are written in.</summary>
    Public Property TipoDatoIndiceUnita() As Integer
      Get
        Return m_iun
      End Get
      Set(ByVal value As Integer)
        m_iun = value
        Applica()
      End Set
    End Property

    Public Property TipoDatoOpzioniNumero() As UMis.OpzTestoNumero
      Get
        Return m_opz
      End Get
      Set(ByVal value As UMis.OpzTestoNumero)
        m_opz = If(value, New UMis.OpzTestoNumero)
        Applica()
      End Set
    End Property

    ''' <summary>Index of the string a new row of a list column starts with.</summary>
    Public Property TipoDatoIndiceElenco() As Integer
      Get
        Return m_iel
      End Get
      Set(ByVal value As Integer)
        m_iel = value
      End Set
    End Property

    Public Property TipoDatoOpzioniDecimale() As OpzDecimale
      Get
        Return m_odc
      End Get
      Set(ByVal value As OpzDecimale)
        m_odc = If(value, New OpzDecimale)
      End Set
    End Property
  End Class

  ''' <summary>A row: its title and the colours of its cells.</summary>
  Public Class TabRiga
    ''' <summary>
    ''' Linked and unlinked by TabRighe in the same way as TabColonna.m_gri.
    ''' </summary>
    Friend m_gri As CtrGriStringhe
    Private m_tit As String
    Private m_des As String
    Private m_cte As Color
    Private m_csf As Color
    Private m_alt As Integer
    Private m_sol As Boolean
    Private m_ucc As Boolean
    Private m_csc As Color
    Private m_css As Color

    Public Sub New(ByVal titolo As String, ByVal descrizione As String)
      ' Uses system colours, a height of 20 and no cell colours.
      Me.New(titolo, descrizione, SystemColors.ControlText, SystemColors.Control, 20, False, False, SystemColors.Window, SystemColors.Highlight)
    End Sub

    Public Sub New(ByVal titolo As String, ByVal descrizione As String, ByVal colTesto As Color, ByVal colSfondo As Color,
                   ByVal altezza As Integer, ByVal solaLettura As Boolean, ByVal usaColoriCelle As Boolean,
                   ByVal colSfondoCelle As Color, ByVal colSelezioneCelle As Color)
      m_tit = titolo
      m_des = descrizione
      m_cte = colTesto
      m_csf = colSfondo
      m_alt = altezza
      m_sol = solaLettura
      m_ucc = usaColoriCelle
      m_csc = colSfondoCelle
      m_css = colSelezioneCelle
    End Sub

    Private Sub Applica()
      If m_gri IsNot Nothing Then m_gri.ApplicaRiga(Me)
    End Sub

    Public Property Titolo() As String
      Get
        Return m_tit
      End Get
      Set(ByVal value As String)
        m_tit = value
        Applica()
      End Set
    End Property

    ''' <summary>Text shown when the mouse rests on the title.</summary>
    Public Property Descrizione() As String
      Get
        Return m_des
      End Get
      Set(ByVal value As String)
        ' Stores only; the grid is not notified.
        m_des = value
      End Set
    End Property

    ''' <summary>
    ''' ColTesto, ColSfondo and Altezza are fixed at construction.
    ''' </summary>
    Public ReadOnly Property ColTesto() As Color
      Get
        Return m_cte
      End Get
    End Property

    Public ReadOnly Property ColSfondo() As Color
      Get
        Return m_csf
      End Get
    End Property

    Public ReadOnly Property Altezza() As Integer
      Get
        Return m_alt
      End Get
    End Property

    Public Property SolaLettura() As Boolean
      Get
        Return m_sol
      End Get
      Set(ByVal value As Boolean)
        m_sol = value
      End Set
    End Property

    ''' <summary>The cells of the row take ColSfondoCelle instead of the colour of their column.</summary>
    Public Property UsaColoriCelle() As Boolean
      Get
        Return m_ucc
      End Get
      Set(ByVal value As Boolean)
        m_ucc = value
        Applica()
      End Set
    End Property

    Public Property ColSfondoCelle() As Color
      Get
        Return m_csc
      End Get
      Set(ByVal value As Color)
        m_csc = value
        Applica()
      End Set
    End Property

    Public Property ColSelezioneCelle() As Color
      Get
        Return m_css
      End Get
      Set(ByVal value As Color)
        m_css = value
        Applica()
      End Set
    End Property
  End Class

  ''' <summary>The columns of a grid; adding or taking one changes the grid.</summary>
  Public Class TabColonne
    Inherits Collection(Of TabColonna)

    Private ReadOnly m_gri As CtrGriStringhe

    Friend Sub New(ByVal gri As CtrGriStringhe)
      m_gri = gri
    End Sub

    Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As TabColonna)
      ' The base insert comes first, so the column is already in the collection at index when the
      ' grid is notified.
      MyBase.InsertItem(index, item)
      item.m_gri = m_gri
      m_gri.ColonnaAggiunta(index, item)
    End Sub

    Protected Overrides Sub RemoveItem(ByVal index As Integer)
      ' The link is cleared before the base removal because, afterwards, index would name the next
      ' column.
      Me(index).m_gri = Nothing
      MyBase.RemoveItem(index)
      m_gri.ColonnaTolta(index)
    End Sub

    Protected Overrides Sub ClearItems()
      ' Removing one column at a time from the end gives the grid a ColonnaTolta call for each
      ' column, with an index that is valid when it is made.
      While Count > 0
        RemoveItem(Count - 1)
      End While
    End Sub

    Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As TabColonna)
      ' Replacing a column reaches the grid as a removal followed by an insertion at the same
      ' index.
      RemoveItem(index)
      InsertItem(index, item)
    End Sub
  End Class

  ''' <summary>The rows of a grid; adding or taking one changes the grid.</summary>
  Public Class TabRighe
    Inherits Collection(Of TabRiga)

    Private ReadOnly m_gri As CtrGriStringhe

    Friend Sub New(ByVal gri As CtrGriStringhe)
      m_gri = gri
    End Sub

    Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As TabRiga)
      MyBase.InsertItem(index, item)
      item.m_gri = m_gri
      m_gri.RigaAggiunta(index)
    End Sub

    Protected Overrides Sub RemoveItem(ByVal index As Integer)
      Me(index).m_gri = Nothing
      MyBase.RemoveItem(index)
      m_gri.RigaTolta(index)
    End Sub

    Protected Overrides Sub ClearItems()
      ' Unlike columns, clearing rows sends the grid a single RigheTolte call rather than one
      ' RigaTolta per row.
      MyBase.ClearItems()
      m_gri.RigheTolte()
    End Sub

    Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As TabRiga)
      ' A row is replaced in place: the old row is unlinked, the new one linked, and the grid only
      ' reapplies the new row.
      Me(index).m_gri = Nothing
      MyBase.SetItem(index, item)
      item.m_gri = m_gri
      m_gri.ApplicaRiga(item)
    End Sub
  End Class
End Class
