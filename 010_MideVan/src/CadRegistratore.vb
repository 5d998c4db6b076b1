''' <summary>
''' Annota in coordinate reali le primitive tracciate durante un'esportazione (vedi CadTela).
''' </summary>
Friend NotInheritable Class CadRegistratore

   ''' <summary>
   ''' Kind of a recorded primitive; it decides which fields of Primitiva carry data.
   ''' </summary>
   Friend Enum TipoPrimitiva
      Linee
      Area
      Cerchio
      Arco
      Testo
   End Enum

   ''' <summary>
   ''' Linee uses Punti and Chiusa; Area uses Punti; Cerchio uses Punti(0) as centre and Raggio;
   ''' Arco adds Angolo0 and Angolo1; Testo uses Punti(0) as base point, Altezza, Angolo0 and Testo.
   ''' </summary>
   Friend Class Primitiva
      Friend Tipo As TipoPrimitiva
      Friend Livello As String
      Friend Colore As Color
      Friend Punti As G2dPunto()
      Friend Chiusa As Boolean
      Friend Raggio As Double
      Friend Angolo0, Angolo1 As Double   '  radianti per gli archi, gradi per i testi (Angolo0)
      Friend Altezza As Double
      Friend Testo As String
   End Class

   ''' <summary>
   ''' Primitives in the order they were traced.
   ''' </summary>
   Friend ReadOnly Primitive As New List(Of Primitiva)
   ''' <summary>
   ''' When false, calls to Area record nothing, while every other kind is still kept.
   ''' </summary>
   Friend ReadOnly Retini As Boolean
   ''' <summary>
   ''' Layer name stamped on each new primitive; changing it affects only primitives recorded
   ''' afterwards.
   ''' </summary>
   Friend Livello As String = "0"

   Friend Sub New(ByVal retini As Boolean)
      Me.Retini = retini
   End Sub

   Private Function Nuova(ByVal t As TipoPrimitiva, ByVal col As Color) As Primitiva
      ' The primitive is already in the list before the caller fills in its geometry.
      Dim p As New Primitiva With {.Tipo = t, .Livello = Livello, .Colore = col}
      Primitive.Add(p)
      Return p
   End Function
   Friend Sub Linee(ByVal pts() As G2dPunto, ByVal chiusa As Boolean, ByVal col As Color)
      Dim p As Primitiva = Nuova(TipoPrimitiva.Linee, col)
      ' The caller's array object is the one stored, since arrays are reference types.
      p.Punti = pts : p.Chiusa = chiusa
   End Sub
   Friend Sub Area(ByVal pts() As G2dPunto, ByVal col As Color)
      If Not Retini Then Return
      Nuova(TipoPrimitiva.Area, col).Punti = pts
   End Sub
   Friend Sub Cerchio(ByVal c As G2dPunto, ByVal r As Double, ByVal col As Color)
      Dim p As Primitiva = Nuova(TipoPrimitiva.Cerchio, col)
      p.Punti = {c} : p.Raggio = r
   End Sub
   Friend Sub Arco(ByVal c As G2dPunto, ByVal r As Double, ByVal a0 As Double, ByVal a1 As Double, ByVal col As Color)
      Dim p As Primitiva = Nuova(TipoPrimitiva.Arco, col)
      p.Punti = {c} : p.Raggio = r : p.Angolo0 = a0 : p.Angolo1 = a1
   End Sub
   Friend Sub Testo(ByVal pb As G2dPunto, ByVal h As Double, ByVal ang As Double, ByVal s As String, ByVal col As Color)
      ' Null or empty strings leave no primitive at all.
      If String.IsNullOrEmpty(s) Then Return
      Dim p As Primitiva = Nuova(TipoPrimitiva.Testo, col)
      p.Punti = {pb} : p.Altezza = h : p.Angolo0 = ang : p.Testo = s
   End Sub
End Class
