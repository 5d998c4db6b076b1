Imports Microsoft.Xna.Framework

''' <summary>
''' Trasformazione di un elemento della scena: scala, rotazione e traslazione (in quest'ordine).
''' </summary>
Public MustInherit Class XnaTrasformazione

    ''' <summary>
    ''' Dati di una trasformazione: scala sui tre assi, rotazioni attorno a x, y, z (radianti,
    ''' applicate in quest'ordine) e traslazione.
    ''' </summary>
    Public Class DatiSrt
        Public Property Scala As Vector3 = Vector3.One
        Public Property Rotazione As Vector3 = Vector3.Zero
        Public Property Traslazione As Vector3 = Vector3.Zero

        Public Sub ImpostaScala(ByVal sx As Double, ByVal sy As Double, ByVal sz As Double)
            Scala = New Vector3(CSng(sx), CSng(sy), CSng(sz))
        End Sub

        Public Sub ImpostaRotazione(ByVal rx As Double, ByVal ry As Double, ByVal rz As Double)
            Rotazione = New Vector3(CSng(rx), CSng(ry), CSng(rz))
        End Sub

        Public Sub ImpostaTraslazione(ByVal x As Double, ByVal y As Double, ByVal z As Double)
            Traslazione = New Vector3(CSng(x), CSng(y), CSng(z))
        End Sub

        ''' <summary>Il punto p trasformato.</summary>
        Friend Function Applica(ByVal p As Vector3) As Vector3
            Dim q As Vector3 = p * Scala
            Dim c, s As Double
            Dim y, z, x As Double
            ' attorno a x
            c = Math.Cos(Rotazione.X) : s = Math.Sin(Rotazione.X)
            y = q.Y * c - q.Z * s : z = q.Y * s + q.Z * c
            q = New Vector3(q.X, CSng(y), CSng(z))
            ' attorno a y
            c = Math.Cos(Rotazione.Y) : s = Math.Sin(Rotazione.Y)
            x = q.X * c + q.Z * s : z = -q.X * s + q.Z * c
            q = New Vector3(CSng(x), q.Y, CSng(z))
            ' attorno a z
            c = Math.Cos(Rotazione.Z) : s = Math.Sin(Rotazione.Z)
            x = q.X * c - q.Y * s : y = q.X * s + q.Y * c
            q = New Vector3(CSng(x), CSng(y), q.Z)
            Return q + Traslazione
        End Function
    End Class

    ''' <summary>Dati della trasformazione all'istante t (dt dal fotogramma precedente).</summary>
    Friend MustOverride Function Dati(ByVal t As Double, ByVal dt As Double) As DatiSrt

    Friend Overridable ReadOnly Property Animata As Boolean
        Get
            Return False
        End Get
    End Property

End Class

''' <summary>
''' Trasformazione fissa.
''' </summary>
Public Class XnaTrFissa
    Inherits XnaTrasformazione

    Private ReadOnly m_dati As New DatiSrt

    Public Sub ImpostaScala(ByVal sx As Double, ByVal sy As Double, ByVal sz As Double)
        m_dati.ImpostaScala(sx, sy, sz)
    End Sub

    Public Sub ImpostaTraslazione(ByVal x As Double, ByVal y As Double, ByVal z As Double)
        m_dati.ImpostaTraslazione(x, y, z)
    End Sub

    Friend Overrides Function Dati(ByVal t As Double, ByVal dt As Double) As DatiSrt
        Return m_dati
    End Function

End Class

''' <summary>
''' Trasformazione animata: a ogni fotogramma Animazione(t, dt, dati) imposta i dati.
''' </summary>
Public Class XnaTrAnimata
    Inherits XnaTrasformazione

    Public Property Animazione As Action(Of Double, Double, DatiSrt)

    Friend Overrides Function Dati(ByVal t As Double, ByVal dt As Double) As DatiSrt
        Dim d As New DatiSrt
        If (Animazione IsNot Nothing) Then Animazione.Invoke(t, dt, d)
        Return d
    End Function

    Friend Overrides ReadOnly Property Animata As Boolean
        Get
            Return True
        End Get
    End Property

End Class
