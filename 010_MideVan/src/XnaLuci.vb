Imports Microsoft.Xna.Framework

''' <summary>
''' Luci della vista 3D: ambiente, tre luci direzionali che seguono gli assi della camera, nebbia.
''' </summary>
Public Class XnaLuci
    ''' <summary>Se False la scena è disegnata con le luci predefinite.</summary>
    Public Property AttivaLuci As Boolean = True
    ''' <summary>Se True le luci impostate sono ignorate e si usano quelle predefinite.</summary>
    Public Property UsaLuciPredefinite As Boolean = True
    Public Property LuceAmbiente As Color = New Color(0.4F, 0.4F, 0.4F)
    Public ReadOnly Property LuceDirezionale0 As New XnaLuceDirezionale
    Public ReadOnly Property LuceDirezionale1 As New XnaLuceDirezionale
    Public ReadOnly Property LuceDirezionale2 As New XnaLuceDirezionale
    Public Property AttivaNebbia As Boolean
    ''' <summary>Distanza di inizio della nebbia, in frazioni della dimensione della scena.</summary>
    Public Property DistanzaNebbia As Double = 1.0R
End Class

''' <summary>
''' Luce direzionale con colore diffuso, orientata secondo un asse della camera.
''' </summary>
Public Class XnaLuceDirezionale
    Public Property Attiva As Boolean
    Public Property Diffusa As XnaBase.ColoreCangiante = New XnaBase.ColoreCangiante(Color.White)
    Public Property SeguiCamera As XnaBase.AsseCamera = XnaBase.AsseCamera.Z
End Class

''' <summary>
''' Opzioni di disegno della vista 3D.
''' </summary>
Public Class XnaOpzioniDisegno
    ''' <summary>Fattore di scala dei testi.</summary>
    Public Property ScalaTesti As Double = 1.0R
End Class
