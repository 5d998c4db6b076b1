Imports Microsoft.Xna.Framework

''' <summary>
''' Elemento della scena 3D di CtrMiniXna.
''' </summary>
''' <remarks>
''' Ogni elemento consegna alla vista le sue primitive (triangoli, segmenti, testi) nelle
''' coordinate della scena, all'istante t dell'animazione.
''' </remarks>
Public MustInherit Class XnaElemento

    ''' <summary>Testo di riferimento dell'elemento (per es. "|vid=...|pid=...|sn=...|").</summary>
    Public Property IdRif As String

    Protected Sub New(ByVal idRif As String)
        Me.IdRif = If(idRif, String.Empty)
    End Sub

    ''' <summary>Aggiunge a lista le primitive dell'elemento all'istante t (dt dal fotogramma precedente).</summary>
    Friend MustOverride Sub Primitive(ByVal ctr As CtrMiniXna, ByVal t As Double, ByVal dt As Double, ByVal lista As XnaPrimitive)

    ''' <summary>True se l'elemento cambia nel tempo.</summary>
    Friend Overridable ReadOnly Property Animato As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>True se l'elemento è trasparente (disegnato dopo gli opachi).</summary>
    Friend Overridable ReadOnly Property Trasparente As Boolean
        Get
            Return False
        End Get
    End Property

End Class

''' <summary>
''' Primitive da disegnare raccolte dagli elementi della scena.
''' </summary>
Friend Class XnaPrimitive

    Friend Structure Triangolo
        Public A, B, C As Vector3
        Public Colore As Color
    End Structure

    Friend Structure Segmento
        Public A, B As Vector3
        Public Colore As Color
    End Structure

    Friend Structure Testo
        Public Punto, Vertice As Vector3
        Public Testo As String
        Public Colore, Sfondo As Color
        Public Scala As Single
        ''' <summary>Punto del riquadro del testo che sta su Punto (predefinito: centro in basso).</summary>
        Public Allineamento As G2d.Allineamento
    End Structure

    Friend ReadOnly Triangoli As New List(Of Triangolo)
    Friend ReadOnly Segmenti As New List(Of Segmento)
    Friend ReadOnly Testi As New List(Of Testo)

    ''' <summary>Immagine fissa sullo schermo (non nella scena).</summary>
    Friend Structure Immagine2D
        Public NomeFile As String
        Public AllSchermo, AllImmagine As G2d.Allineamento
        Public Dx, Dy, Larghezza, Altezza As Integer
    End Structure

    Friend ReadOnly Immagini As New List(Of Immagine2D)

    Friend Sub AggiungiTriangolo(ByVal a As Vector3, ByVal b As Vector3, ByVal c As Vector3, ByVal col As Color)
        Triangoli.Add(New Triangolo With {.A = a, .B = b, .C = c, .Colore = col})
    End Sub

    Friend Sub AggiungiSegmento(ByVal a As Vector3, ByVal b As Vector3, ByVal col As Color)
        Segmenti.Add(New Segmento With {.A = a, .B = b, .Colore = col})
    End Sub

    Friend Sub AggiungiTesto(ByVal p As Vector3, ByVal v As Vector3, ByVal s As String, ByVal col As Color, ByVal sfondo As Color, ByVal scala As Single)
        AggiungiTesto(p, v, s, col, sfondo, scala, New G2d.Allineamento(G2d.AllinOriz.Centro, G2d.AllinVert.Sotto))
    End Sub

    Friend Sub AggiungiTesto(ByVal p As Vector3, ByVal v As Vector3, ByVal s As String, ByVal col As Color, ByVal sfondo As Color, ByVal scala As Single, ByVal all As G2d.Allineamento)
        Testi.Add(New Testo With {.Punto = p, .Vertice = v, .Testo = s, .Colore = col, .Sfondo = sfondo, .Scala = scala, .Allineamento = all})
    End Sub

    ''' <summary>Punto minimo e massimo di tutte le primitive; False se non ce ne sono.</summary>
    Friend Function Limiti(ByRef pmin As Vector3, ByRef pmax As Vector3) As Boolean
        Dim pts As New List(Of Vector3)
        For Each tr As Triangolo In Triangoli
            pts.Add(tr.A) : pts.Add(tr.B) : pts.Add(tr.C)
        Next
        For Each sg As Segmento In Segmenti
            pts.Add(sg.A) : pts.Add(sg.B)
        Next
        For Each tx As Testo In Testi
            pts.Add(tx.Punto) : pts.Add(tx.Vertice)
        Next
        If (pts.Count = 0) Then Return False
        pmin = pts(0) : pmax = pts(0)
        For Each p As Vector3 In pts
            pmin = Vector3.Min(pmin, p)
            pmax = Vector3.Max(pmax, p)
        Next
        Return True
    End Function

End Class
