Imports Microsoft.Xna.Framework

''' <summary>
''' Elemento della scena che disegna un modello registrato nella vista (XnaModelloAggiungi),
''' trasformato da una XnaTrasformazione.
''' </summary>
Public Class XnaEleModello
    Inherits XnaElemento

    Private ReadOnly m_nome As String
    Private ReadOnly m_trasf As XnaTrasformazione

    ''' <summary>Colore delle facce del modello.</summary>
    Private Shared ReadOnly Colore As Color = Color.LightGray

    Public Sub New(ByVal nomeModello As String, ByVal trasf As XnaTrasformazione, Optional ByVal idRif As String = "")
        MyBase.New(idRif)
        m_nome = nomeModello
        m_trasf = trasf
    End Sub

    ''' <summary>
    ''' Called for each frame: looks the model up by name in the view and draws nothing if the name
    ''' is not registered; otherwise it transforms every vertex once with the transformation's data
    ''' at time t, then adds one light-gray triangle per index triple.
    ''' </summary>
    Friend Overrides Sub Primitive(ByVal ctr As CtrMiniXna, ByVal t As Double, ByVal dt As Double, ByVal lista As XnaPrimitive)
        Dim m As XnaModFileObj = ctr.Modello(m_nome)
        If (m Is Nothing) Then Return
        ' Without a transformation, a default-constructed DatiSrt is applied.
        Dim d As XnaTrasformazione.DatiSrt = If(m_trasf Is Nothing, New XnaTrasformazione.DatiSrt, m_trasf.Dati(t, dt))
        Dim pts As New List(Of Vector3)(m.Vertici.Count)
        For Each p As Vector3 In m.Vertici
            pts.Add(d.Applica(p))
        Next
        ' Triangle indices address pts, which keeps the order of m.Vertici.
        For Each tri As Integer() In m.Triangoli
            lista.AggiungiTriangolo(pts(tri(0)), pts(tri(1)), pts(tri(2)), Colore)
        Next
    End Sub

    Friend Overrides ReadOnly Property Animato As Boolean
        Get
            ' An element without a transformation is never animated.
            Return m_trasf IsNot Nothing AndAlso m_trasf.Animata
        End Get
    End Property

End Class
