Imports System.IO
Imports MideVan
Imports TorreVik
Imports Xunit

''' <summary>
''' Il programma come lo avvia Sub Main (livello di protezione Nessuno), una volta per tutte le prove,
''' con la cartella dei lavori (quella personale dell'utente) in una cartella temporanea; ogni prova
''' parte dal muro di un lavoro nuovo: fusto di 300 su fondazione di 300 x 60, terreno orizzontale a
''' fi 30 e gamma 0.0018 daN/cm3.
''' </summary>
Friend Module Programma

    Friend ReadOnly m_dir As String = Path.Combine(Path.GetTempPath(), "torrevik_" & Guid.NewGuid().ToString("N"))

    Friend Sub Avvio()
        If g_dp Is Nothing Then
            UMis.SistemaValori = UMis.SistemaUnitàMisura.Tecnico
            Directory.CreateDirectory(m_dir)
            g_dp = New EstDatiProgramma(m_dir, Est.LivelloProtezione.Nessuno, "IS Muri", "mr", "mur", "", "19",
                                        New MideVan03.Chiave.IndiceModulo() {MideVan03.Chiave.IndiceModulo.Muri}, "0001",
                                        New App.GeneraParametriDefault(AddressOf CreaParametriDefault), New String() {"Generali", "Relazione"}, Nothing, Nothing)
            Assert.True(g_dp.AvvioProgramma())
            GetType(EstDatiProgramma).GetField("m_dirlav", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(g_dp, m_dir)
        End If
        ResetDatabase()
        AggiornaGeometriaMuro()
        AggiornaTerrenoProfili()
    End Sub

    ''' <summary>La finestra principale del lavoro nuovo, aperta senza il benvenuto.</summary>
    Friend Function FinestraPrincipale() As Principale
        Avvio()
        File.WriteAllText(Path.Combine(g_dp.DirCustom, "st_MC.txt"), "")
        Dim p As New Principale
        p.Show()
        Return p
    End Function

    ''' <summary>Il calcolo (Calcolo > Avvio analisi) del muro, con la spinta attiva.</summary>
    Friend Sub Calcola()
        FEM_temp_AttrMT = 0
        FEM_temp_ka = True
        Dim ritorno As Integer
        FemLocale.fe3_CalcolaFem(True, ritorno)
        Assert.Equal(1, ritorno)
    End Sub

End Module
