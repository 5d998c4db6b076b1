' Holds per-piece arrays of coordinates and values, indexed by piece and vertex, with helpers that
' test Rstf values against a 1e-7 tolerance and pick Y or Z coordinates by an axis flag.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Public Class pilStaffeTipo
    Public nroPzz As Integer
    Public man_attivo As Integer
    Public man_braY As Integer
    Public man_braZ As Integer
    Public Dstf(100) As Double
    Public tipPez(100) As String
    Public nroVeS(100) As Integer
    Public Zstf(100, 50) As Double
    Public Ystf(100, 50) As Double
    Public Rstf(100, 50) As Double
    Public Function raggiTuttiNulli_() As Integer
        Dim punpzz As Integer
        Dim punver As Integer
        For punpzz = 0 To nroPzz - 1
            ' Only the first nroVeS-1 vertices of each piece are checked, and with nroPzz 0 the
            ' function returns 1.
            For punver = 0 To nroVeS(punpzz) - 2
                If raggioNullo_(punpzz, punver) = 0 Then Return 0
            Next punver
        Next punpzz
        Return 1
    End Function
    Public Function raggioNullo_(ByVal punPzz As Integer, ByVal punVeS As Integer) As Integer
        If Math.Abs(Rstf(punPzz, punVeS)) < 0.0000001 Then
            Return 1
        Else
            Return 0
        End If
    End Function
    Public Function corVer_(ByVal punass As Integer, ByVal punpzz As Integer, ByVal punver As Integer) As Double
        ' Axis 0 selects Ystf; any other value selects Zstf.
        If punass = 0 Then
            corVer_ = Ystf(punpzz, punver)
        Else
            corVer_ = Zstf(punpzz, punver)
        End If
    End Function

End Class
