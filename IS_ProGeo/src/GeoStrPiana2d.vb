''' <summary>Prova SPT vista dai calcoli: letture di quota e numero di colpi.</summary>
Public Interface IGeoProvaSPT
    ReadOnly Property Nome As String
    ReadOnly Property NumeroDati As Integer
    ReadOnly Property Z(ByVal i As Integer) As Double
    ReadOnly Property N(ByVal i As Integer) As Double
End Interface

''' <summary>Prova SPT copiata dal suo controllo.</summary>
Public Class GeoProvaSPT
    Implements IGeoProvaSPT

    Private m_nome As String = String.Empty
    Private m_z As Double() = New Double() {}
    Private m_n As Double() = New Double() {}

    Public Sub CopiaDatiDaCtl(ByVal ctl As CtlProvaSpt)
        m_nome = ctl.Nome
        ReDim m_z(ctl.SptNumero - 1)
        ReDim m_n(ctl.SptNumero - 1)
        For i As Integer = 0 To ctl.SptNumero - 1
            m_z(i) = ctl.Dato(i).z
            m_n(i) = ctl.Dato(i).Nspt
        Next
    End Sub

    Public ReadOnly Property Nome As String Implements IGeoProvaSPT.Nome
        Get
            Return m_nome
        End Get
    End Property

    Public ReadOnly Property NumeroDati As Integer Implements IGeoProvaSPT.NumeroDati
        Get
            Return m_z.Length
        End Get
    End Property

    Public ReadOnly Property Z(ByVal i As Integer) As Double Implements IGeoProvaSPT.Z
        Get
            Return m_z(i)
        End Get
    End Property

    Public ReadOnly Property N(ByVal i As Integer) As Double Implements IGeoProvaSPT.N
        Get
            Return m_n(i)
        End Get
    End Property

    ''' <summary>Media dei colpi letti fra le quote zSup e zInf; -1 se nessuna lettura vi cade.</summary>
    Public Shared Function NMedio(ByVal spt As IGeoProvaSPT, ByVal zSup As Double, ByVal zInf As Double) As Double
        Dim s As Double = 0
        Dim k As Integer = 0
        For i As Integer = 0 To spt.NumeroDati - 1
            If spt.Z(i) <= zSup AndAlso spt.Z(i) >= zInf Then
                s += spt.N(i)
                k += 1
            End If
        Next
        If k = 0 Then Return -1
        Return s / k
    End Function

End Class

''' <summary>
''' Stratigrafia a strati piani orizzontali nel piano: la stessa colonna di strati vale per ogni
''' ascissa.
''' </summary>
Public Class GeoStrPiana2d

    ''' <summary>Colonna di strati letta in un sondaggio verticale.</summary>
    Public Class DatiSondaggio
        Public Property Z0 As Double
        Public ReadOnly Property Strati As New List(Of CtlStratigrafia.DatiStrato)
        Public ReadOnly Property QuoteFalde As New List(Of Double)

        ''' <summary>Quote di testa e di fondo dello strato i.</summary>
        Public Sub QuoteStrato(ByVal i As Integer, ByRef zTesta As Double, ByRef zFondo As Double)
            zTesta = Z0
            For k As Integer = 0 To i - 1
                zTesta -= Strati(k).Altezza
            Next
            zFondo = zTesta - Strati(i).Altezza
        End Sub
    End Class

    Private m_son As New DatiSondaggio

    ''' <summary>Copia strati e falde dal controllo.</summary>
    Public Sub CopiaDatiDaCtl(ByVal ctl As CtlStratigrafia)
        m_son = New DatiSondaggio With {.Z0 = ctl.z0}
        For i As Integer = 0 To ctl.StrNumero - 1
            m_son.Strati.Add(ctl.Strato(i).Clone())
        Next
        For i As Integer = 0 To ctl.FalNumero - 1
            m_son.QuoteFalde.Add(ctl.Falda(i).z0)
        Next
    End Sub

    ''' <summary>La colonna di strati (uguale a ogni ascissa).</summary>
    Public Function SondaggioVerticale() As DatiSondaggio
        Return m_son
    End Function

End Class
