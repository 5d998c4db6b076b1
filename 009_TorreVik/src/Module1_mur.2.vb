Imports System.Reflection
Imports MideVan.EstDati
Imports MideVan03
Partial Module Module1_mur
    Sub Main()
        Dim c As String
        Dim pModuliAppartenenti() As MideVan03.Chiave.IndiceModulo = {MideVan03.Chiave.IndiceModulo.Muri}
        Dim ParametriDefault As New MideVan.App.GeneraParametriDefault(AddressOf CreaParametriDefault)
        Dim lPrmNomiCategorie() As String = {"Generali", "Relazione"}
        ' The program works in daN and cm: its boxes and texts take and give values in those units.
        MideVan.UMis.SistemaValori = MideVan.UMis.SistemaUnitàMisura.Tecnico
        g_dp = New MideVan.EstDatiProgramma("", MideVan.Est.LivelloProtezione.Nessuno, "IS Muri", "mr", "mur", "", "19", pModuliAppartenenti, "0001", ParametriDefault, lPrmNomiCategorie, Nothing, Nothing)
        ' Nothing is opened when startup fails.
        If g_dp.AvvioProgramma = False Then Exit Sub
        ' Saved before the Select so a language change can be detected.
        c = g_dp.CodiceLingua
        ' Any index other than 1 or 2 keeps the language already set.
        Select Case g_dp.ParGlo(0).ParIndiceStringa(1)
            Case 1
                g_dp.CodiceLingua = "it"
            Case 2
                g_dp.CodiceLingua = "en"
        End Select
        ' Case-insensitive comparison, so a mere case difference does not trigger the rebuild of
        ' global and local parameters.
        If String.Compare(c, g_dp.CodiceLingua, True) <> 0 Then
            g_dp.RigeneraParametriGLobali(True, Nothing)
            g_dp.RigeneraParametriLocali(True, Nothing)
        End If
        'Creazione automatica di file di import
        Call FileImportaAvvioProgramma()
        System.Windows.Forms.Application.EnableVisualStyles()
        System.Windows.Forms.Application.DoEvents()
        ' the values the form's controls are given at their creation redraw the wall
        ResetDatabase()
        g_fp = New Principale
        System.Windows.Forms.Application.Run(g_fp)
    End Sub
#Region "PARAMETRI DEFAULT"
    Public Function CreaParametriDefault(ByVal nomcat As String) As MideVan.PrmParametri
        Select Case nomcat
            Case "Generali"
                Return CreaParametriDefault_Generali()
            Case "Relazione"
                Return CreaParametriDefault_Relazione()
        End Select
        ' Any category name outside lPrmNomiCategorie gets Nothing.
        Return Nothing
    End Function
#End Region 'PARAMETRI DEFAULT

End Module
