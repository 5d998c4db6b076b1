Imports Microsoft.Xna.Framework

''' <summary>
''' Tipi di base della vista 3D (CtrMiniXna): colori, assi della camera e viste standard.
''' </summary>
Public NotInheritable Class XnaBase

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Asse della camera che una luce direzionale segue.
    ''' X: destra dello schermo, Y: alto dello schermo, Z: verso l'osservatore.
    ''' Le varianti Bidirezione illuminano allo stesso modo le due facce opposte.
    ''' </summary>
    Public Enum AsseCamera
        X
        Y
        Z
        BidirezioneX
        BidirezioneY
        BidirezioneZ
    End Enum

    ''' <summary>
    ''' Viste standard della camera (asse z verticale): ortogonali 1..6, assonometriche 9..16
    ''' (9..12 dall'alto, 13..16 dal basso, girando di 90 gradi attorno a z).
    ''' </summary>
    Public Enum VistaStandard
        Front = 1
        Side = 2
        Top = 3
        Back = 4
        SideOpposto = 5
        Bottom = 6
        Assonometria = 9
        Assonometrica = 9
        AssonometriaSO = 10
        AssonometriaNO = 11
        AssonometriaNE = 12
        AssonometriaBasso = 13
        AssonometriaBassoSO = 14
        AssonometriaBassoNO = 15
        AssonometriaBassoNE = 16
    End Enum

    ''' <summary>
    ''' Direzione di vista e alto della camera per la vista standard v.
    ''' </summary>
    Friend Shared Sub DirezioneVista(ByVal v As VistaStandard, ByRef dir As Vector3, ByRef su As Vector3)
        su = Vector3.UnitZ
        Select Case v
            Case VistaStandard.Front : dir = Vector3.UnitY
            Case VistaStandard.Side : dir = -Vector3.UnitX
            Case VistaStandard.Back : dir = -Vector3.UnitY
            Case VistaStandard.SideOpposto : dir = Vector3.UnitX
            Case VistaStandard.Top : dir = -Vector3.UnitZ : su = Vector3.UnitY
            Case VistaStandard.Bottom : dir = Vector3.UnitZ : su = Vector3.UnitY
            Case Else
                Dim k As Integer = CInt(v) - 9
                If (k < 0 OrElse k > 7) Then k = 0
                ' camera da (+x,-y) ruotata di k*90 gradi attorno a z, sopra (k<4) o sotto
                Dim ang As Double = -0.25 * Math.PI + (k Mod 4) * 0.5 * Math.PI
                Dim dz As Single = If(k < 4, -0.7F, 0.7F)
                dir = New Vector3(-CSng(Math.Cos(ang)), -CSng(Math.Sin(ang)), dz)
                dir.Normalize()
        End Select
    End Sub

    ''' <summary>
    ''' Colore che passa ciclicamente da Colore0 a Colore1 e ritorno in Periodo secondi;
    ''' con Periodo nullo (o un solo colore) resta Colore0.
    ''' </summary>
    Public Class ColoreCangiante
        Public Property Colore0 As Color
        Public Property Colore1 As Color
        Public Property Periodo As Double

        Public Sub New(ByVal c As Color)
            Me.New(c, c, 0.0R)
        End Sub

        Public Sub New(ByVal c0 As Color, ByVal c1 As Color, ByVal periodo As Double)
            Colore0 = c0
            Colore1 = c1
            Me.Periodo = periodo
        End Sub

        ''' <summary>Colore all'istante t (secondi).</summary>
        Public Function Valore(ByVal t As Double) As Color
            If (Periodo <= 0.0R) Then Return Colore0
            Dim f As Double = 0.5 * (1.0 - Math.Cos(2.0 * Math.PI * t / Periodo))
            Return Color.Lerp(Colore0, Colore1, CSng(f))
        End Function
    End Class

End Class
