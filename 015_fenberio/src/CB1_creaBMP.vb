''' <summary>
''' Preview of a bitmap made by CB1_modulo: the picture is the background of Pn_anteprima.
''' </summary>
Public Class CB1_creaBMP

End Class
