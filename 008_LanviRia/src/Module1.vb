' Starts the application and hands off to the main window, which is run inside ProcessaRigaComando
' unless LIBERA mode sends control back to Main. Main prepares the unit system, program data and
' language, then creates and resets the shared databases. ProcessaRigaComando reads an optional
' "fileinp" command-line entry and presets g_dbms paths from it before opening the window.
Option Compare Text

Imports Microsoft.VisualBasic
Imports MideVan
Imports System.IO
Imports System.Windows.Forms

Module Module1
    ''' <summary>
    ''' Module-wide state set up by Main; ProcessaRigaComando writes input and output paths into
    ''' g_dbms, so it must run after g_dbms exists.
    ''' </summary>
    Public g_dp As EstDatiProgramma
    Public g_dbms As DBGeoMassiMultiShp = Nothing
    Public g_db As DBGeoMassi = Nothing
    Public g_ri As DBRisultati = Nothing

    Public Sub Main()
        Dim oldLanguage As String
        Dim code_lang As String
        '-------------------------------------------------------------------------
        'modifica 10-11-2016 - modificato nome eseguibile
        '-------------------------------------------------------------------------
        ' The program works in cm, kg, s and J: its grids, texts and report take and give values in those units.
        UMis.SistemaValori = UMis.SistemaUnitàMisura.Tecnico
        g_dp = New EstDatiProgramma(String.Empty, Est.LivelloProtezione.Nullo, "IS GeoMassi Multi Shp", "gm", "gms", "gmsb", MideVan.VersioneIS, _
                                   New MideVan03.Chiave.IndiceModulo() {MideVan03.Chiave.IndiceModulo.GeoMassiMultiShp}, DirettiveCompresse, _
                                   New App.GeneraParametriDefault(AddressOf Module1Glob.GeneraParametriGlobaliDefault), _
                                   New String() {"MitaRex", "MitaRex_Relazione", "MitaRex_Calcolo"}, Nothing, Nothing)
        If g_dp.AvvioProgramma = False Then Exit Sub
        oldLanguage = g_dp.CodiceLingua
        ' Global string index 1 selects Italian and 2 English; any other value keeps the current
        ' language.
        Select Case g_dp.ParGlo(0).ParIndiceStringa(0)
            Case 1
                g_dp.CodiceLingua = "it"
            Case 2
                g_dp.CodiceLingua = "en"
        End Select
        ' String.Compare returns 0 for equal codes, which converts to False; a change such as "it"
        ' to "en" gives a nonzero result, so parameters are regenerated in the new language.
        If String.Compare(oldLanguage, g_dp.CodiceLingua, True) Then
            g_dp.RigeneraParametriGLobali(True, Nothing)
            g_dp.RigeneraParametriLocali(True, Nothing)
        End If
        g_dbms = New DBGeoMassiMultiShp
        g_dbms.db3_db_reset()
        g_db = New DBGeoMassi()
        g_db.db3_db_reset()
        If g_dp.DemoAttiva Then
        End If
        g_ri = New DBRisultati
        g_ri.db3_db_azzera()
        ' True means the window already ran and closed inside ProcessaRigaComando; False falls
        ' through to open it here.
        If ProcessaRigaComando(g_dp) Then Exit Sub

        Application.EnableVisualStyles()
        Application.DoEvents()
        Dim frm As New Principale
        Application.Run(frm)
    End Sub

    Private Function ProcessaRigaComando(ByVal dp As EstDatiProgramma) As Boolean
        Dim res As String = String.Empty
        Dim errLocal As IErrAscoltatore = New AppMsgMessageBox()
        Dim fileinp As String = String.Empty
        If MideVan03.FunzioniBanali.EstraiStringaDaTesto(dp.DatiCmd, "fileinp", res, "=") = True Then
            fileinp = res
        End If
        If dp.LiberaAttiva Then
            errLocal.Errore("Importazione disabilitata in modalità LIBERA.", Err.LivelloErrore.Bloccante)
            Return False
        End If
        ' A missing or nonexistent file leaves the paths in g_dbms untouched.
        If Not String.IsNullOrEmpty(fileinp) AndAlso File.Exists(fileinp) Then
            g_dbms.gr2_nfgrc = fileinp
            g_dbms.tl2_01_nfori = fileinp
            g_dbms.tl2_02_nfori = fileinp
            Try
                g_dbms.tl2_02_outfol = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            Catch ex As Exception
                ' Falls back to the input file's folder if the Personal folder cannot be read.
                g_dbms.tl2_02_outfol = Path.GetDirectoryName(fileinp)
            End Try
        End If
        Try
            Application.EnableVisualStyles()
            Application.DoEvents()
            Dim frm As New Principale
            Application.Run(frm)
            ' Both outcomes return True so Main does not open a second window.
            Return True
        Catch ex As Exception
            errLocal.Errore(ex.Message, Err.LivelloErrore.Avviso)
            Return True
        End Try
    End Function

End Module
