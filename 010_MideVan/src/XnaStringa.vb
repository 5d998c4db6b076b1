''' <summary>
''' Testo di un elemento della scena, fisso o animato.
''' </summary>
Public MustInherit Class XnaStringa

    ''' <summary>Il testo all'istante t (dt dal fotogramma precedente).</summary>
    Friend MustOverride Function Valore(ByVal t As Double, ByVal dt As Double) As String

    Friend Overridable ReadOnly Property Animata As Boolean
        Get
            Return False
        End Get
    End Property

End Class

''' <summary>Testo fisso.</summary>
Public Class XnaStrFissa
    Inherits XnaStringa

    Private ReadOnly m_testo As String

    Public Sub New(ByVal testo As String)
        m_testo = If(testo, String.Empty)
    End Sub

    Friend Overrides Function Valore(ByVal t As Double, ByVal dt As Double) As String
        Return m_testo
    End Function

End Class

''' <summary>Testo animato: a ogni fotogramma vale Animazione(t, dt).</summary>
Public Class XnaStrAnimata
    Inherits XnaStringa

    Public Property Animazione As Func(Of Double, Double, String)

    Friend Overrides Function Valore(ByVal t As Double, ByVal dt As Double) As String
        If (Animazione Is Nothing) Then Return String.Empty
        Return Animazione.Invoke(t, dt)
    End Function

    Friend Overrides ReadOnly Property Animata As Boolean
        Get
            Return True
        End Get
    End Property

End Class
