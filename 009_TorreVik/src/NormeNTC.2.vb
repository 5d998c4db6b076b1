' Builds a form that scales its fonts for DPI and shows its text in the language chosen by the
' current language code, with events flagged off until construction finishes.
Partial Public Class NormeNTC
    Inherits System.Windows.Forms.Form

    Dim aperto As Boolean = False
    ''' <summary>
    ''' Starts True and is cleared only at the end of the constructor, so it marks the construction
    ''' phase.
    ''' </summary>
    Dim b_eventoff As Boolean = True

    Public Sub New()
        InitializeComponent()
        MideVan.WGui.ScalaFontDpi(Me, 96)
        ' Passing False leaves the text set by InitializeComponent unless the code is en or fr.
        Me.AggiornaLingua(False)
        Me.b_eventoff = False
    End Sub

    Public Sub AggiornaLingua(ByVal forza As Boolean)

        ' The comparison ignores case, so "EN" also selects English.
        If (String.Compare(Module1_mur.g_dp.CodiceLingua, "en", True) = 0) Then
            AggiornaLinguaEn()
        ElseIf (String.Compare(Module1_mur.g_dp.CodiceLingua, "fr", True) = 0) Then
            AggiornaLinguaFr()
        ElseIf forza Then
            AggiornaLinguaIt()
        End If
    End Sub

End Class
