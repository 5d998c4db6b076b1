' Starts the program and supplies the default option trees it needs. Main sets the unit system and
' builds g_dp from the three category names in ll and a delegate to GeneraParametriGlobaliDefault.
' It then lets g_dp start up, applies the stored start language, checks for the XNA libraries,
' prepares the model and results stores and runs the main form. The dispatcher hands each category
' name to one of three builders, which assemble branches, folders and typed parameters and pick
' their labels from g_dp.CodiceLingua. The three module fields are state shared across the
' program, and every builder needs g_dp to be assigned first.
Imports MideVan.Mat
Imports MideVan
Imports MideVan.App
Imports MideVan.Grafica.DXF
Imports MideVan.PrmDB
Imports MideVan.Log
Imports MideVan.Def

''' <summary>
''' Holds the globals, the entry point and the default builders
''' for the three global option categories (tolerances, limits and enums stand in Module1Glob).
''' </summary>
Module Module1
#Region "Gestione del programma"
    ''' <summary>
    ''' Assigned once in Main and never reassigned in this module. Each default builder reads its
    ''' CodiceLingua to choose label text, so no builder may run before this field holds the object.
    ''' </summary>
    Friend g_dp As EstDatiProgramma
    ''' <summary>
    ''' Stays Nothing if Main returns early at the startup check or the library check. It is created
    ''' and reset only after both checks pass.
    ''' </summary>
    Friend g_db As DBGeoMassi = Nothing
    ''' <summary>
    ''' Also stays Nothing on an early return from Main. It is created after g_db and prepared with
    ''' db3_db_azzera rather than db3_db_reset.
    ''' </summary>
    Friend g_ri As DBRisultati = Nothing

    ''' <summary>
    ''' The order of steps matters. The unit system is fixed before g_dp is built. g_dp must exist
    ''' before startup and the language switch read it. Both stores are filled before the main form
    ''' opens. Each failed check returns from Main before any form is shown.
    ''' </summary>
    Sub Main()
        ' Declared with upper bound 0, so the array holds exactly one module index. It is set just
        ' below and passed to the EstDatiProgramma constructor.
        Dim lid(0) As MideVan03.Chiave.IndiceModulo
        Dim ll As String()
        ' The program-data object calls this delegate to request a category's defaults by name. It
        ' points at the dispatcher near the end of the module.
        Dim gfg As GeneraParametriDefault = AddressOf GeneraParametriGlobaliDefault

        lid(0) = MideVan03.Chiave.IndiceModulo.IS_Ge_Massi

        ' These are the category names for which defaults get requested. Each one must match a
        ' Case in GeneraParametriGlobaliDefault; otherwise the dispatcher returns Nothing for it.
        ll = New String() {"MitaRex", "MitaRex_Relazione", "MitaRex_Calcolo"}
        ' The program works in cm, kg, s and J: its boxes, grids and texts take and give values in those units.
        UMis.SistemaValori = UMis.SistemaUnitàMisura.Tecnico
        ' Created only after UMis.SistemaValori is set. Passing gfg together with ll links the
        ' three category names to the builders below.
        g_dp = New EstDatiProgramma("", Est.LivelloProtezione.Premium, "IS GeoMassi", "gm", "gms", "17", lid, "YOUR_INSTALL_KEY", gfg, ll, Nothing, Nothing)

        ' A False result from startup ends Main here, before the library check, either store or
        ' any window exists.
        If g_dp.AvvioProgramma() = False Then
            Exit Sub
        End If

        ' modifica l'indice della lingua, se necessario
        Dim s_p As String = g_dp.CodiceLingua
        ' Reads string-index parameter 0 of ParGlo(0). Cases 1 and 2 match positions 1 and 2
        ' ("Italiano", "English") of the start-language list built in
        ' GeneraParametriGlobaliDefaultGenerali. Position 0, "Automatic", matches no case, so the
        ' code chosen during startup is kept.
        Select Case g_dp.ParGlo(0).ParIndiceStringa(0)
            Case 1
                ' Stored value 1 selects Italian labels from here on.
                g_dp.CodiceLingua = "it"
            Case 2
                ' Stored value 2 selects the "en" branches in every builder.
                g_dp.CodiceLingua = "en"
        End Select
        ' The comparison ignores case and uses the code saved before the Select. Example: the old
        ' code is "it" and the stored value is 2. CodiceLingua becomes "en", Compare returns
        ' nonzero, and both sets are rebuilt. An old code of "IT" followed by value 1 gives "it",
        ' which compares equal, so nothing is regenerated.
        If String.Compare(s_p, g_dp.CodiceLingua, True) <> 0 Then
            ' The builders read CodiceLingua each time they run. Regenerating the global and then
            ' the local parameters makes their labels follow the new language code.
            g_dp.RigeneraParametriGLobali(True, Nothing)
            g_dp.RigeneraParametriLocali(True, Nothing)
        End If

        ' Starts as False, so a test that throws leaves the flag unset and leads to the warning
        ' path.
        Dim b_xna_ok As Boolean = False
        Try
            b_xna_ok = EstXna.TestXnaV4()
        Catch ex As Exception
            ' Any exception from the test counts as a missing library. Startup then goes through
            ' the same warning and exit instead of letting the exception propagate.
            b_xna_ok = False
        End Try
        If b_xna_ok = False Then
            Dim sNote As String
            ' The warning reports the missing graphics libraries and asks whether to download
            ' them. The text is built line by line with a line break between the statement and the
            ' question.
            sNote = "Questo programma necessita delle librerie ""DirectX 9"" e ""XNA 4"" di Microsoft."
            sNote += Environment.NewLine
            sNote += "Si desidera scaricarle dal sito ufficiale?"
            ' Only a Yes answer tries to open the download page. No, or closing the box, goes
            ' straight to the exit below.
            If MessageBox.Show(sNote, "Librerie mancanti", MessageBoxButtons.YesNo,
                               MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                Try
                    ' A web address is used as FileName, so the shell opens the page with the
                    ' default handler instead of running a program.
                    Dim p As New System.Diagnostics.Process
                    p.StartInfo.FileName = "https://www.microsoft.com/en-us/download/details.aspx?id=27598"
                    ' Any failure to launch the page is swallowed. The program still exits right
                    ' after.
                    p.Start()
                Catch ex As Exception

                End Try
            End If
            ' Main returns whether or not the page opened, so the main form never starts without
            ' the libraries.
            Exit Sub
        End If

        ' The model store is created only after both startup checks succeed.
        g_db = New DBGeoMassi
        ' The store is reset before use, so the demo values below, and anything the user enters
        ' later, start from the state db3_db_reset sets up.
        g_db.db3_db_reset()
        ' In demo mode only entry 0 of the zd2_ arrays is filled, matching zd2_nro = 1. It is
        ' enabled, described as "Zona 1", and given the values assigned below.
        If g_dp.DemoAttiva Then
            g_db.zd2_nro = 1
            g_db.zd2_att(0) = True
            g_db.zd2_desc(0) = "Zona 1"
            ' The value comes from the module-level constant SC1001 rather than a literal.
            g_db.zd2_di_nro(0) = SC1001
            g_db.zd2_di_d(0) = 40
            g_db.zd2_di_d_sdev(0) = 0
            g_db.zd2_di_velx_sdev(0) = 100
            g_db.zd2_di_vely(0) = -800
            ' The three Math.Min calls cap zd2_nro, ba2_nro and rp2_nro at 1. A count of 0 stays 0
            ' and any count above 1 becomes 1.
            g_db.zd2_nro = Math.Min(g_db.zd2_nro, 1)
            g_db.ba2_nro = Math.Min(g_db.ba2_nro, 1)
            g_db.rp2_nro = Math.Min(g_db.rp2_nro, 1)
        End If

        ' The results store is created and cleared after the model store is ready, so the main
        ' form opens with a freshly cleared results store.
        g_ri = New DBRisultati()
        g_ri.db3_db_azzera()

        ' This call must come before the first form is created; otherwise visual styles do not
        ' apply to that form's controls.
        Application.EnableVisualStyles()
        ' Pending window messages are handled once before the message loop starts.
        Application.DoEvents()

        ' Runs the message loop until the Principale form closes. Main then returns.
        Application.Run(New Principale)

    End Sub

#End Region

#Region "Opzioni, cartelle e rami"
    ''' <summary>
    ''' g_dp calls this through gfg with a name from ll. Each builder creates a new PrmParametri on
    ''' every call. Any other name gives Nothing, so a new category needs both an entry in ll and a
    ''' Case here.
    ''' </summary>
    Private Function GeneraParametriGlobaliDefault(nomcat As String) As PrmParametri
        Select Case nomcat
            Case "MitaRex"
                Return GeneraParametriGlobaliDefaultGenerali()
            Case "MitaRex_Relazione"
                Return GeneraParametriGlobaliDefaultRelazione()
            Case "MitaRex_Calcolo"
                Return GeneraParametriGlobaliDefaultCalcolo()
            Case Else
                Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' Builds the defaults for the "MitaRex" category. The first number of every Aggiungi call
    ''' is the parameter's index within its type. Indices are unique per type across the whole
    ''' category, not per folder. Booleans 0 to 15, colors 0 to 37 (and 43 to 46, colpar.ideg1-4),
    ''' integers 0 to 7 and doubles 0 to 4 are all taken, so the next free ones are 16, 38, 8 and 5.
    ''' Both branches of each language pair use the same index, default and bounds; keep them in
    ''' step so only the labels differ.
    ''' </summary>
    Private Function GeneraParametriGlobaliDefaultGenerali() As PrmParametri
        Dim cart As PrmParCartella
        Dim rm As PrmParRamo
        ' rmSub points at a branch nested under rm, or, near the end, at the top-level Model
        ' branch. rm keeps pointing at the Drawing branch while its sub-branches are filled.
        Dim rmSub As PrmParRamo
        Dim par As PrmParametri
        ' Every label choice in the builders compares CodiceLingua with "en", ignoring case. Any
        ' other code, including "it" or an empty code, takes the Italian branch.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            par = New PrmParametri("Options for IS GeoMassi")
        Else
            par = New PrmParametri("Opzioni IS GeoMassi")
        End If
        ' === Rami 1 =================================================================================================================================
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' AggiungiRamo returns the new branch. Later folders attach to whatever rm or rmSub
            ' holds at that moment, so reassigning either variable moves the point where new items
            ' are added.
            rm = par.AggiungiRamo("User Interface")
        Else
            rm = par.AggiungiRamo("Interfaccia Utente")
        End If
        ' === Cartelle ===
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            cart = rm.AggiungiCartella("General")
        Else
            cart = rm.AggiungiCartella("Generale")
        End If
        ' --- Parametri ----------------------------------------------------------------------------------------------------------------------
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' String-index 0 defaults to position 0, "Automatic". Main turns positions 1 and 2
            ' into "it" and "en", so the order of these three entries must stay as it is.
            cart.AggiungiParIndiceStringa(0, "Start language", {"Automatic", "Italiano", "English"}, 0)
        Else
            cart.AggiungiParIndiceStringa(0, "Lingua all'avvio", {"Automatico", "Italiano", "English"}, 0)
        End If
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Booleans 0 to 4 sit together in the General folder. Window and font behaviour
            ' default to True, True and False for the first three flags.
            cart.AggiungiParBoolean(0, "Open the main window fullscreen.", True)
            cart.AggiungiParBoolean(1, "Open the child window fullscreen.", False)
            cart.AggiungiParBoolean(2, "Resize fonts when application starts.", True)
            cart.AggiungiParBoolean(3, "Direct editing of calculation report's settings.", False)
            cart.AggiungiParBoolean(4, "Direct editing of options for the analysis.", True)
        Else
            cart.AggiungiParBoolean(0, "Avvia la finestra principale a tutto schermo.", True)
            cart.AggiungiParBoolean(1, "Avvia le finestre secondarie a tutto schermo.", False)
            cart.AggiungiParBoolean(2, "Ridimensiona caratteri all'avvio.", True)
            cart.AggiungiParBoolean(3, "Modifica diretta dei parametri per la relazione di calcolo.", False)
            cart.AggiungiParBoolean(4, "Modifica diretta dei parametri per le opzioni di calcolo.", True)
        End If
        ' === Rami ===
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' rm moves to the Drawing branch here. Every folder and sub-branch up to the top-level
            ' Model branch hangs below it.
            rm = par.AggiungiRamo("Drawing")
        Else
            rm = par.AggiungiRamo("Disegno")
        End If
        ' === Cartelle ===
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            cart = rm.AggiungiCartella("Text")
        Else
            cart = rm.AggiungiCartella("Testo")
        End If
        ' --- Parametri ----------------------------------------------------------------------------------------------------------------------
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' The numbers after the dimension read as default, minimum and maximum. Double 0
            ' defaults to 0.5 and is kept between 0.1 and 2.0. Diretta marks it as a plain factor,
            ' not a converted measure.
            cart.AggiungiParDoubleConvalidaMinMax(0, "Font size factor.", UMis.Dimensione.Diretta, 0.5, 0.1, 2.0)
            ' Three-argument FromArgb gives a fully opaque color. Colors 16 and 17 are the text
            ' foreground and background.
            cart.AggiungiParColor(16, "Font color.", System.Drawing.Color.FromArgb(0, 0, 0))
            cart.AggiungiParColor(17, "Font background color.", System.Drawing.Color.WhiteSmoke)
        Else
            cart.AggiungiParDoubleConvalidaMinMax(0, "Coefficiente per altezza testi.", UMis.Dimensione.Diretta, 0.5, 0.1, 2.0)
            cart.AggiungiParColor(16, "Colore testo.", System.Drawing.Color.FromArgb(0, 0, 0))
            cart.AggiungiParColor(17, "Colore sfondo.", System.Drawing.Color.WhiteSmoke)
        End If
        ' === Cartelle ===
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            cart = rm.AggiungiCartella("Lights")
        Else
            cart = rm.AggiungiCartella("Luci")
        End If
        ' --- Parametri ----------------------------------------------------------------------------------------------------------------------
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Call order inside a folder does not have to follow the index. Booleans 9 and 10 are
            ' added before 5 to 8 and still keep their own indices.
            cart.AggiungiParBoolean(9, "Lights are on at startup.", True)
            cart.AggiungiParBoolean(10, "Fog is activated at startup.", False)
            ' Colors 8 to 11 are the four light tints. Ambient light defaults to pure white, and
            ' the others lean warm or cool.
            cart.AggiungiParColor(8, "Ambient light.", System.Drawing.Color.FromArgb(255, 255, 255))
            cart.AggiungiParColor(9, "Front light.", System.Drawing.Color.FromArgb(255, 244, 206))
            cart.AggiungiParColor(10, "Lateral light.", System.Drawing.Color.FromArgb(255, 201, 104))
            cart.AggiungiParColor(11, "Vertical light.", System.Drawing.Color.FromArgb(209, 234, 255))
            cart.AggiungiParBoolean(5, "Active lighting for the slope.", True)
            cart.AggiungiParBoolean(6, "Active lighting for the barriers.", False)
            cart.AggiungiParBoolean(7, "Active lighting for the sections.", False)
            cart.AggiungiParBoolean(8, "Active lighting for the selections.", False)
        Else
            cart.AggiungiParBoolean(9, "Luci attive all'avvio.", True)
            cart.AggiungiParBoolean(10, "Nebbia attiva all'avvio.", False)
            cart.AggiungiParColor(8, "Luce Ambientale.", System.Drawing.Color.FromArgb(255, 255, 255))
            cart.AggiungiParColor(9, "Luce Frontale.", System.Drawing.Color.FromArgb(255, 244, 206))
            cart.AggiungiParColor(10, "Luce Laterale.", System.Drawing.Color.FromArgb(255, 201, 104))
            cart.AggiungiParColor(11, "Luce Verticale.", System.Drawing.Color.FromArgb(209, 234, 255))
            cart.AggiungiParBoolean(5, "Attiva luci per versante.", True)
            cart.AggiungiParBoolean(6, "Attiva luci per barriere.", False)
            cart.AggiungiParBoolean(7, "Attiva luci per sezioni.", False)
            cart.AggiungiParBoolean(8, "Attiva luci per selezioni.", False)
        End If
        ' === Rami ===
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' This Model branch is a child of Drawing. It is separate from the top-level Model
            ' branch added near the end, and the two hold different parameters.
            rmSub = rm.AggiungiRamo("Model")
        Else
            rmSub = rm.AggiungiRamo("Modello")
        End If
        ' === Cartelle ===
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            cart = rmSub.AggiungiCartella("Slope")
        Else
            cart = rmSub.AggiungiCartella("Versante")
        End If
        ' --- Parametri ----------------------------------------------------------------------------------------------------------------------
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Four-argument FromArgb puts alpha first. An alpha of 255 gives the same full opacity
            ' as the three-argument form.
            cart.AggiungiParColor(0, "Neutral color (data).", System.Drawing.Color.FromArgb(255, 34, 84, 238))
            cart.AggiungiParColor(43, "Color 1, for new terrain types.", System.Drawing.Color.Gray)
            cart.AggiungiParColor(44, "Color 2, for new terrain types.", System.Drawing.Color.LightGreen)
            cart.AggiungiParColor(45, "Color 3, for new terrain types.", System.Drawing.Color.Orange)
            cart.AggiungiParColor(46, "Color 4, for new terrain types.", System.Drawing.Color.Blue)
        Else
            cart.AggiungiParColor(0, "Colore neutro (dati).", System.Drawing.Color.FromArgb(255, 34, 84, 238))
            cart.AggiungiParColor(43, "Colore 1, per nuovi tipi terreno.", System.Drawing.Color.Gray)
            cart.AggiungiParColor(44, "Colore 2, per nuovi tipi terreno.", System.Drawing.Color.LightGreen)
            cart.AggiungiParColor(45, "Colore 3, per nuovi tipi terreno.", System.Drawing.Color.Orange)
            cart.AggiungiParColor(46, "Colore 4, per nuovi tipi terreno.", System.Drawing.Color.Blue)
        End If
        ' === Cartelle ===
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            cart = rmSub.AggiungiCartella("Detachment niches")
        Else
            cart = rmSub.AggiungiCartella("Zone di distacco")
        End If
        ' --- Parametri ----------------------------------------------------------------------------------------------------------------------
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Double 4 defaults to 0.5 within 0.01 to 10.0. It has the widest range of the plain
            ' factors in this builder.
            cart.AggiungiParDoubleConvalidaMinMax(4, "Size factor for drawing.", UMis.Dimensione.Diretta, 0.5, 0.01, 10.0)
        Else
            cart.AggiungiParDoubleConvalidaMinMax(4, "Coefficiente per scala rappresentazione.", UMis.Dimensione.Diretta, 0.5, 0.01, 10.0)
        End If
        ' === Cartelle ===
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            cart = rmSub.AggiungiCartella("Barriers")
        Else
            cart = rmSub.AggiungiCartella("Barriere")
        End If
        ' --- Parametri ----------------------------------------------------------------------------------------------------------------------
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Barrier colors use indices 1 and 12 to 14, all opaque. The two upper-zone colors are
            ' lighter tints of the net and post colors.
            cart.AggiungiParColor(1, "Barriers color (net), default for new items.", System.Drawing.Color.FromArgb(255, 255, 0, 0))
            cart.AggiungiParColor(12, "Barriers color (post), default for new items.", System.Drawing.Color.FromArgb(255, 255, 128, 192))
            cart.AggiungiParColor(13, "Barriers color (net - upper zone), default for new items.", System.Drawing.Color.FromArgb(255, 255, 182, 193))
            cart.AggiungiParColor(14, "Barriers color (post - upper zone), default for new items.", System.Drawing.Color.FromArgb(255, 211, 211, 211))
        Else
            cart.AggiungiParColor(1, "Colore barriere (rete), per nuovi elementi.", System.Drawing.Color.FromArgb(255, 255, 0, 0))
            cart.AggiungiParColor(12, "Colore barriere (montante), per nuovi elementi.", System.Drawing.Color.FromArgb(255, 255, 128, 192))
            cart.AggiungiParColor(13, "Colore barriere (rete - zona superiore), per nuovi elementi.", System.Drawing.Color.FromArgb(255, 255, 182, 193))
            cart.AggiungiParColor(14, "Colore barriere (montante - zona superiore), per nuovi elementi.", System.Drawing.Color.FromArgb(255, 211, 211, 211))
        End If
        ' === Cartelle ===
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            cart = rmSub.AggiungiCartella("Embankments and Rocktraps")
        Else
            cart = rmSub.AggiungiCartella("Rilevati e Fossati")
        End If
        ' --- Parametri ----------------------------------------------------------------------------------------------------------------------
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Colors 31 and 32 are opaque yellow and magenta.
            cart.AggiungiParColor(31, "Embankment's shape color.", System.Drawing.Color.FromArgb(255, 255, 255, 0))
            cart.AggiungiParColor(32, "Rocktrap's shape color.", System.Drawing.Color.FromArgb(255, 255, 0, 255))
        Else
            cart.AggiungiParColor(31, "Colore ingombro rilevato.", System.Drawing.Color.FromArgb(255, 255, 255, 0))
            cart.AggiungiParColor(32, "Colore ingombro fossato.", System.Drawing.Color.FromArgb(255, 255, 0, 255))
        End If
        ' === Cartelle ===
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            cart = rmSub.AggiungiCartella("Sections")
        Else
            cart = rmSub.AggiungiCartella("Sezioni")
        End If
        ' --- Parametri ----------------------------------------------------------------------------------------------------------------------
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Color 18 belongs to this folder. A same-named Sections folder under the results
            ' sub-branch uses other indices.
            cart.AggiungiParColor(18, "Sections color.", System.Drawing.Color.LightGoldenrodYellow)
        Else
            cart.AggiungiParColor(18, "Colore sezioni.", System.Drawing.Color.LightGoldenrodYellow)
        End If
        ' === Cartelle ===
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            cart = rmSub.AggiungiCartella("Selection tools")
        Else
            cart = rmSub.AggiungiCartella("Strumenti di Selezione")
        End If
        ' --- Parametri ----------------------------------------------------------------------------------------------------------------------
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            cart.AggiungiParColor(7, "Selections color.", System.Drawing.Color.LightGreen)
        Else
            cart.AggiungiParColor(7, "Colore selezioni.", System.Drawing.Color.LightGreen)
        End If
        ' === Cartelle ===
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            cart = rmSub.AggiungiCartella("Highlighted or selected items")
        Else
            cart = rmSub.AggiungiCartella("Elementi evidenziati o selezionati")
        End If
        ' --- Parametri ----------------------------------------------------------------------------------------------------------------------
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            cart.AggiungiParColor(19, "Item's color.", System.Drawing.Color.Red)
            ' Double 1 is marked DiMisura, unlike the plain factors. Its default of 10.0 is kept
            ' between 1.0 and 1000.0.
            cart.AggiungiParDoubleConvalidaMinMax(1, "Item's size.", UMis.Dimensione.DiMisura, 10.0, 1.0, 1000.0)
        Else
            cart.AggiungiParColor(19, "Colore elemento.", System.Drawing.Color.Red)
            cart.AggiungiParDoubleConvalidaMinMax(1, "Dimensione elemento.", UMis.Dimensione.DiMisura, 10.0, 1.0, 1000.0)
        End If
        ' === Cartelle ===
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            cart = rmSub.AggiungiCartella("Disabled items")
        Else
            cart = rmSub.AggiungiCartella("Elementi disattivi")
        End If
        ' --- Parametri ----------------------------------------------------------------------------------------------------------------------
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Boolean 14 defaults to False, so disabled items are drawn, in color 36, unless the
            ' user changes it.
            cart.AggiungiParBoolean(14, "Do not draw disabled items.", False)
            cart.AggiungiParColor(36, "Item's color.", System.Drawing.Color.DarkGray)
        Else
            cart.AggiungiParBoolean(14, "Non disegnare gli elementi disattivi.", False)
            cart.AggiungiParColor(36, "Colore elemento.", System.Drawing.Color.DarkGray)
        End If
        ' === Rami ===
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' rmSub is reassigned to a second sub-branch of Drawing. Folders added from here on no
            ' longer go under the Model sub-branch.
            rmSub = rm.AggiungiRamo("Informations and results")
        Else
            rmSub = rm.AggiungiRamo("Informazioni e Risultati")
        End If
        ' === Cartelle ===
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            cart = rmSub.AggiungiCartella("Paths")
        Else
            cart = rmSub.AggiungiCartella("Traiettorie")
        End If
        ' --- Parametri ----------------------------------------------------------------------------------------------------------------------
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Boolean 15 and color 37 cover disabled paths, just as boolean 14 and color 36 cover
            ' disabled items.
            cart.AggiungiParBoolean(15, "Do not draw disabled paths.", False)
            cart.AggiungiParColor(37, "Color for disabled paths.", System.Drawing.Color.WhiteSmoke)
            cart.AggiungiParColor(2, "Regular color 1, for new items.", System.Drawing.Color.FromArgb(255, 128, 255, 0))
            cart.AggiungiParColor(15, "Regular color 2, for new items.", System.Drawing.Color.FromArgb(255, 0, 204, 0))
            cart.AggiungiParColor(3, "Color for minimum value.", System.Drawing.Color.Red)
            cart.AggiungiParColor(4, "Color for maximum value.", System.Drawing.Color.Yellow)
            cart.AggiungiParColor(34, "Color for motion type: flying/bouncing.", System.Drawing.Color.Red)
            cart.AggiungiParColor(35, "Color for motion type: roto-translation.", System.Drawing.Color.Blue)
            cart.AggiungiParColor(20, "Legend's background color.", System.Drawing.Color.WhiteSmoke)
            ' Integer 4 defaults to 5 legend entries within 2 to 10. Integer 0 gives a 256-pixel
            ' legend image within 64 to 1024.
            cart.AggiungiParIntegerConvalidaMinMax(4, "Number of entries for the legend.", UMis.Dimensione.Diretta, 5, 2, 10)
            cart.AggiungiParIntegerConvalidaMinMax(0, "Legend's image size (in pixels).", UMis.Dimensione.Diretta, 256, 64, 1024)
        Else
            cart.AggiungiParBoolean(15, "Nascondi traiettorie disattive.", False)
            cart.AggiungiParColor(37, "Colore traiettorie disattive.", System.Drawing.Color.WhiteSmoke)
            cart.AggiungiParColor(2, "Colore normale 1, per nuovi elementi.", System.Drawing.Color.FromArgb(255, 128, 255, 0))
            cart.AggiungiParColor(15, "Colore normale 2, per nuovi elementi.", System.Drawing.Color.FromArgb(255, 0, 204, 0))
            cart.AggiungiParColor(3, "Colore per valore minimo.", System.Drawing.Color.Red)
            cart.AggiungiParColor(4, "Colore per valore massimo.", System.Drawing.Color.Yellow)
            cart.AggiungiParColor(34, "Colore per tipo moto: volo/salto.", System.Drawing.Color.Red)
            cart.AggiungiParColor(35, "Colore per tipo moto: rototraslazione.", System.Drawing.Color.Blue)
            cart.AggiungiParColor(20, "Colore di sfondo della legenda.", System.Drawing.Color.WhiteSmoke)
            cart.AggiungiParIntegerConvalidaMinMax(4, "Numero di intervalli della legenda.", UMis.Dimensione.Diretta, 5, 2, 10)
            cart.AggiungiParIntegerConvalidaMinMax(0, "Dimensione immagini legenda (pixel).", UMis.Dimensione.Diretta, 256, 64, 1024)
        End If
        ' === Cartelle ===
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Branch and folder labels switch by language exactly like parameter labels, so both
            ' spellings name the same folder.
            cart = rmSub.AggiungiCartella("Slope - Triangles (3D)")
        Else
            cart = rmSub.AggiungiCartella("Versante - Triangoli (3D)")
        End If
        ' --- Parametri ----------------------------------------------------------------------------------------------------------------------
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            cart.AggiungiParColor(24, "Neutral color.", System.Drawing.Color.WhiteSmoke)
            cart.AggiungiParColor(5, "Color for minimum.", System.Drawing.Color.DarkBlue)
            cart.AggiungiParColor(6, "Color for maximum.", System.Drawing.Color.Yellow)
            ' Integer 5 has the same default and bounds as integer 4, but a separate index. The
            ' paths legend and the triangles legend are therefore set independently.
            cart.AggiungiParIntegerConvalidaMinMax(5, "Number of entries for the legend.", UMis.Dimensione.Diretta, 5, 2, 10)
            cart.AggiungiParColor(21, "Legend's background color.", System.Drawing.Color.WhiteSmoke)
            cart.AggiungiParIntegerConvalidaMinMax(1, "Legend's image size (in pixels).", UMis.Dimensione.Diretta, 256, 64, 1024)
        Else
            cart.AggiungiParColor(24, "Colore neutro.", System.Drawing.Color.WhiteSmoke)
            cart.AggiungiParColor(5, "Colore per valore minimo.", System.Drawing.Color.DarkBlue)
            cart.AggiungiParColor(6, "Colore per valore massimo.", System.Drawing.Color.Yellow)
            cart.AggiungiParIntegerConvalidaMinMax(5, "Numero di intervalli della legenda.", UMis.Dimensione.Diretta, 5, 2, 10)
            cart.AggiungiParColor(21, "Colore di sfondo della legenda.", System.Drawing.Color.WhiteSmoke)
            cart.AggiungiParIntegerConvalidaMinMax(1, "Dimensione immagini legenda (pixel).", UMis.Dimensione.Diretta, 256, 64, 1024)
        End If
        ' === Cartelle ===
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            cart = rmSub.AggiungiCartella("Slope - Isolines (3D)")
        Else
            cart = rmSub.AggiungiCartella("Versante - Isolinee (3D)")
        End If
        ' --- Parametri ----------------------------------------------------------------------------------------------------------------------
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            cart.AggiungiParColor(28, "Neutral color.", System.Drawing.Color.WhiteSmoke)
            cart.AggiungiParColor(25, "Color for minimum.", System.Drawing.Color.DarkBlue)
            cart.AggiungiParColor(26, "Color for maximum.", System.Drawing.Color.Yellow)
            ' Integer 6 defaults to 10 intervals with a lower bound of 2. Its upper bound is the
            ' module constant SC1001, not a literal.
            cart.AggiungiParIntegerConvalidaMinMax(6, "Number of intervals.", UMis.Dimensione.Diretta, 10, 2, SC1001)
            cart.AggiungiParColor(27, "Legend's background color.", System.Drawing.Color.WhiteSmoke)
            cart.AggiungiParIntegerConvalidaMinMax(7, "Legend's image size (in pixels).", UMis.Dimensione.Diretta, 256, 64, 1024)
        Else
            cart.AggiungiParColor(28, "Colore neutro.", System.Drawing.Color.WhiteSmoke)
            cart.AggiungiParColor(25, "Colore per valore minimo.", System.Drawing.Color.DarkBlue)
            cart.AggiungiParColor(26, "Colore per valore massimo.", System.Drawing.Color.Yellow)
            cart.AggiungiParIntegerConvalidaMinMax(6, "Numero di intervalli.", UMis.Dimensione.Diretta, 10, 2, SC1001)
            cart.AggiungiParColor(27, "Colore di sfondo legenda.", System.Drawing.Color.WhiteSmoke)
            cart.AggiungiParIntegerConvalidaMinMax(7, "Dimensione immagini legenda (pixel).", UMis.Dimensione.Diretta, 256, 64, 1024)
        End If
        ' === Cartelle ===
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            cart = rmSub.AggiungiCartella("Maps (2D)")
        Else
            cart = rmSub.AggiungiCartella("Mappe (2D)")
        End If
        ' --- Parametri ----------------------------------------------------------------------------------------------------------------------
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Boolean 11 defaults to False and boolean 12 to True. The 2D maps therefore show the
            ' detachment niches, in color 33, but not terrain colors, unless the user changes
            ' these.
            cart.AggiungiParBoolean(11, "Draw terrain's colors.", False)
            cart.AggiungiParColor(29, "Neutral color.", System.Drawing.Color.WhiteSmoke)
            cart.AggiungiParColor(30, "Color of the contour lines.", System.Drawing.Color.DarkBlue)
            cart.AggiungiParBoolean(12, "Draw the detachment niches.", True)
            cart.AggiungiParColor(33, "Detechment niches color.", System.Drawing.Color.Red)
        Else
            cart.AggiungiParBoolean(11, "Disegna colori terreno.", False)
            cart.AggiungiParColor(29, "Colore neutro.", System.Drawing.Color.WhiteSmoke)
            cart.AggiungiParColor(30, "Colore isoipse.", System.Drawing.Color.DarkBlue)
            cart.AggiungiParBoolean(12, "Disegna punti distacco.", True)
            cart.AggiungiParColor(33, "Colore punti distacco.", System.Drawing.Color.Red)
        End If
        ' === Cartelle ===
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' A second Barriers folder under the results sub-branch. Color 22 and integer 2 do not
            ' clash with the model folder of the same name.
            cart = rmSub.AggiungiCartella("Barriers")
        Else
            cart = rmSub.AggiungiCartella("Barriere")
        End If
        ' --- Parametri ----------------------------------------------------------------------------------------------------------------------
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            cart.AggiungiParColor(22, "Histogram background color.", System.Drawing.Color.WhiteSmoke)
            ' Integer 2 defaults to 512 pixels within 128 to 2048, double the legend image bounds.
            cart.AggiungiParIntegerConvalidaMinMax(2, "Histogram image size (pixels).", UMis.Dimensione.Diretta, 512, 128, 2048)
        Else
            cart.AggiungiParColor(22, "Colore di sfondo degli istogrammi.", System.Drawing.Color.WhiteSmoke)
            cart.AggiungiParIntegerConvalidaMinMax(2, "Dimensione immagini degli istogrammi (pixel).", UMis.Dimensione.Diretta, 512, 128, 2048)
        End If
        ' === Cartelle ===
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            cart = rmSub.AggiungiCartella("Sections")
        Else
            cart = rmSub.AggiungiCartella("Sezioni")
        End If
        ' --- Parametri ----------------------------------------------------------------------------------------------------------------------
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Color 23 and integer 3 repeat the barrier histogram defaults for sections under
            ' their own indices.
            cart.AggiungiParColor(23, "Histogram background color.", System.Drawing.Color.WhiteSmoke)
            cart.AggiungiParIntegerConvalidaMinMax(3, "Histogram image size (pixels).", UMis.Dimensione.Diretta, 512, 128, 2048)
        Else
            cart.AggiungiParColor(23, "Colore di sfondo istogrammi.", System.Drawing.Color.WhiteSmoke)
            cart.AggiungiParIntegerConvalidaMinMax(3, "Dimensione immagini istogrammi (pixel).", UMis.Dimensione.Diretta, 512, 128, 2048)
        End If
        ' === Rami ===
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Added to par, not rm, so this Model branch is a third top-level branch beside User
            ' Interface and Drawing.
            rmSub = par.AggiungiRamo("Model")
        Else
            rmSub = par.AggiungiRamo("Modello")
        End If
        ' === Cartelle ===
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            cart = rmSub.AggiungiCartella("Embankments and Rocktraps")
        Else
            cart = rmSub.AggiungiCartella("Rilevati e Fossati")
        End If
        ' --- Parametri ----------------------------------------------------------------------------------------------------------------------
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Boolean 13 turns on mesh refinement. Double 2, a factor from 0.1 to 1.0, and double
            ' 3, a DiMisura size of 25 within 1.0 to 1000.0, sit beside it.
            cart.AggiungiParBoolean(13, "Refine the mesh to model embankments and rocktraps.", True)
            cart.AggiungiParDoubleConvalidaMinMax(2, "Size factor.", UMis.Dimensione.Diretta, 0.5, 0.1, 1.0)
            cart.AggiungiParDoubleConvalidaMinMax(3, "Minimum size.", UMis.Dimensione.DiMisura, 25, 1.0, 1000.0)
        Else
            cart.AggiungiParBoolean(13, "Infittisci mesh per modellare un rilevato o un fossato.", True)
            cart.AggiungiParDoubleConvalidaMinMax(2, "Coefficiente per dimensione.", UMis.Dimensione.Diretta, 0.5, 0.1, 1.0)
            cart.AggiungiParDoubleConvalidaMinMax(3, "Dimensiona minima.", UMis.Dimensione.DiMisura, 25, 1.0, 1000.0)
        End If

        ' The returned tree has three top-level branches, and every index of every type appears
        ' only once across them.
        Return par
    End Function

    ''' <summary>
    ''' Builds the "MitaRex_Relazione" defaults. Booleans 0 to 32 are all taken, spread over the
    ''' folders out of numeric order, so a new one starts at 33. Integers 0 to 4, doubles 0 and 1,
    ''' string 0 and string-index 0 are also taken.
    ''' </summary>
    Private Function GeneraParametriGlobaliDefaultRelazione() As PrmParametri
        Dim cart As PrmParCartella
        Dim rm As PrmParRamo
        Dim par As PrmParametri
        ' The title, the first branch and the General folder use the same Italian text in both
        ' branches, so those names stay fixed whatever the language. The later folder and
        ' parameter labels do switch.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            par = New PrmParametri("Opzioni IS GeoMassi - Relazione")
        Else
            par = New PrmParametri("Opzioni IS GeoMassi - Relazione")
        End If
        ' === Rami 1 =================================================================================================================================
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            rm = par.AggiungiRamo("Compilazione della Relazione")
        Else
            rm = par.AggiungiRamo("Compilazione della Relazione")
        End If
        ' === Cartelle ===
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            cart = rm.AggiungiCartella("Generale")
        Else
            cart = rm.AggiungiCartella("Generale")
        End If
        ' --- Parametri ----------------------------------------------------------------------------------------------------------------------
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Indices are counted per category. String-index 0 here is a separate value from the
            ' start-language entry in the general options.
            cart.AggiungiParIndiceStringa(0, "Language", {"Automatic", "Italiano", "English"}, 0)
        Else
            cart.AggiungiParIndiceStringa(0, "Lingua", {"Automatico", "Italiano", "English"}, 0)
        End If
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Integer 0 selects the report type from 0 to 2 and defaults to 0.
            cart.AggiungiParIntegerConvalidaMinMax(0, "Type of report.", UMis.Dimensione.Diretta, 0, 0, 2)
            ' Integer 4 defaults to 800 with an upper bound of 1600. Its lower bound is the module
            ' constant SC1001.
            cart.AggiungiParIntegerConvalidaMinMax(4, "Maximum pixel size of an image.", UMis.Dimensione.Diretta, 800, SC1001, 1600)
            ' Double 0 defaults to its maximum of 16.5, with a minimum of 5. Double 1 defaults to
            ' 10.0 within 5 to 24.0.
            cart.AggiungiParDoubleConvalidaMinMax(0, "Maximum width of an image in cm.", UMis.Dimensione.Diretta, 16.5, 5, 16.5)
            cart.AggiungiParDoubleConvalidaMinMax(1, "Maximum height of an image in cm.", UMis.Dimensione.Diretta, 10.0, 5, 24.0)
            ' Boolean 32, the highest boolean index in this category, sits in General rather than
            ' with the other image flags.
            cart.AggiungiParBoolean(32, "Use the current frame for 3D images.", False)
            ' Integers 1 to 3 share the bounds 4 to 16. Paragraphs default to 12, and tables and
            ' captions to 8.
            cart.AggiungiParIntegerConvalidaMinMax(1, "Character height for paragraphs.", UMis.Dimensione.Diretta, 12, 4, 16)
            cart.AggiungiParIntegerConvalidaMinMax(2, "Character height for numerical tables.", UMis.Dimensione.Diretta, 8, 4, 16)
            cart.AggiungiParIntegerConvalidaMinMax(3, "Character height for captions.", UMis.Dimensione.Diretta, 8, 4, 16)
            ' String 0 holds the report font name. Its default is a font family name passed as
            ' plain text.
            cart.AggiungiParString(0, "The font name to use for the report.", "Times New Roman")
        Else
            cart.AggiungiParIntegerConvalidaMinMax(0, "Tipologia di relazione.", UMis.Dimensione.Diretta, 0, 0, 2)
            cart.AggiungiParIntegerConvalidaMinMax(4, "Massima dimensione in pixel di un'immagine.", UMis.Dimensione.Diretta, 800, SC1001, 1600)
            cart.AggiungiParDoubleConvalidaMinMax(0, "Massima larghezza in cm di un'immagine.", UMis.Dimensione.Diretta, 16.5, 5, 16.5)
            cart.AggiungiParDoubleConvalidaMinMax(1, "Massima altezza in cm di un'immagine.", UMis.Dimensione.Diretta, 10.0, 5, 24.0)
            cart.AggiungiParBoolean(32, "Utilizza l'inquadratura attuale per le immagini 3D.", False)
            cart.AggiungiParIntegerConvalidaMinMax(1, "Altezza carattere per i paragrafi.", UMis.Dimensione.Diretta, 12, 4, 16)
            cart.AggiungiParIntegerConvalidaMinMax(2, "Altezza carattere per le tabelle numeriche.", UMis.Dimensione.Diretta, 8, 4, 16)
            cart.AggiungiParIntegerConvalidaMinMax(3, "Altezza carattere per le didascalie.", UMis.Dimensione.Diretta, 8, 4, 16)
            cart.AggiungiParString(0, "Nome del font da utilizzare per la relazione.", "Times New Roman")
        End If
        ' === Cartelle ===
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            cart = rm.AggiungiCartella("Analysis method")
        Else
            cart = rm.AggiungiCartella("Metodo di calcolo")
        End If
        ' --- Parametri ----------------------------------------------------------------------------------------------------------------------
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Booleans 0 and 1 both default to True, so method and settings details are included
            ' by default.
            cart.AggiungiParBoolean(0, "Add calculation method details.", True)
            cart.AggiungiParBoolean(1, "Add informations about the calculation settings.", True)
        Else
            cart.AggiungiParBoolean(0, "Inserisci dettaglio del metodo di calcolo.", True)
            cart.AggiungiParBoolean(1, "Inserisci dettaglio delle opzioni di calcolo.", True)
        End If
        ' === Cartelle ===
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            cart = rm.AggiungiCartella("Slope")
        Else
            cart = rm.AggiungiCartella("Versante")
        End If
        ' --- Parametri ----------------------------------------------------------------------------------------------------------------------
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Only the terrain-type data, boolean 2, is on by default here. The slope geometry and
            ' slope image flags, 3 and 10, default to False.
            cart.AggiungiParBoolean(2, "Add informations about the terrain types.", True)
            cart.AggiungiParBoolean(3, "Add informations about the slope geometry.", False)
            cart.AggiungiParBoolean(10, "Insert an image of the slope.", False)
        Else
            cart.AggiungiParBoolean(2, "Inserisci dati dei tipi di terreno.", True)
            cart.AggiungiParBoolean(3, "Inserisci dettaglio del profilo.", False)
            cart.AggiungiParBoolean(10, "Inserisci immagine del profilo.", False)
        End If
        ' === Cartelle ===
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            cart = rm.AggiungiCartella("Blocks")
        Else
            cart = rm.AggiungiCartella("Massi")
        End If
        ' --- Parametri ----------------------------------------------------------------------------------------------------------------------
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Boolean 4 is the only parameter in this folder and defaults to True.
            cart.AggiungiParBoolean(4, "Add informations about the niches of detachment.", True)
        Else
            cart.AggiungiParBoolean(4, "Inserisci dati delle zone di distacco.", True)
        End If
        ' === Cartelle ===
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            cart = rm.AggiungiCartella("Protection systems")
        Else
            cart = rm.AggiungiCartella("Opere di difesa")
        End If
        ' --- Parametri ----------------------------------------------------------------------------------------------------------------------
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Boolean 5 is likewise alone in its folder and defaults to True.
            cart.AggiungiParBoolean(5, "Add informations about the barriers.", True)
        Else
            cart.AggiungiParBoolean(5, "Inserisci dati delle barriere.", True)
        End If
        ' === Cartelle ===
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            cart = rm.AggiungiCartella("Results")
        Else
            cart = rm.AggiungiCartella("Risultati")
        End If
        ' --- Parametri ----------------------------------------------------------------------------------------------------------------------
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Most report booleans live in this folder, grouped by topic rather than by index.
            ' Heading flags 17, 18 and 19 are each followed by three image variants: 20 to 22, 23
            ' to 25 and 26 to 28. Only the 2D isoline variant of each group defaults to True.
            cart.AggiungiParBoolean(6, "Add details about the longest path.", True)
            cart.AggiungiParBoolean(14, "Intert the image of the longest path.", True)
            cart.AggiungiParBoolean(7, "Add informations about the paths.", True)
            cart.AggiungiParBoolean(30, "Add the table with numeric data about all paths.", False)
            cart.AggiungiParBoolean(11, "Intert the image of the paths.", False)
            cart.AggiungiParBoolean(15, "Insert the graph of translational velocity.", False)
            cart.AggiungiParBoolean(16, "Insert the graph of translational kinetic energy.", False)
            cart.AggiungiParBoolean(17, "Insert graphs of the maximum energy on the slope.", True)
            cart.AggiungiParBoolean(20, "Maximum energy on the slope: histogram 3D.", False)
            cart.AggiungiParBoolean(21, "Maximum energy on the slope: isolines 3D.", False)
            cart.AggiungiParBoolean(22, "Maximum energy on the slope: isolines 2D.", True)
            cart.AggiungiParBoolean(18, "Insert graphs of the height over the slope profile.", True)
            cart.AggiungiParBoolean(23, "Maximum height over the slope profile: histogram 3D.", False)
            cart.AggiungiParBoolean(24, "Maximum height over the slope profile: isolines 3D.", False)
            cart.AggiungiParBoolean(25, "Maximum height over the slope profile: isolines 2D.", True)
            cart.AggiungiParBoolean(19, "Insert graphs of the stop zones (path endpoint).", True)
            cart.AggiungiParBoolean(26, "Stop zones (endpoints): histogram 3D.", False)
            cart.AggiungiParBoolean(27, "Stop zones (endpoints): isolines 3D.", False)
            cart.AggiungiParBoolean(28, "Stop zones (endpoints): isolines 2D.", True)
            ' Barriers use 8 for data and 12 for graphs. Sections use 9 and 13 the same way. All
            ' four default to True.
            cart.AggiungiParBoolean(8, "Insert data collected by barriers.", True)
            cart.AggiungiParBoolean(12, "Insert barrier associated graphs.", True)
            cart.AggiungiParBoolean(9, "Insert data collected by sections.", True)
            cart.AggiungiParBoolean(13, "Insert section associated graphs.", True)
            ' Booleans 29 and 31 close the folder. Both default to True.
            cart.AggiungiParBoolean(29, "Insert data collected by terrain types.", True)
            cart.AggiungiParBoolean(31, "Insert data collected by the entire analysis area.", True)
        Else
            cart.AggiungiParBoolean(6, "Inserisci dettaglio della traiettoria più lunga.", True)
            cart.AggiungiParBoolean(14, "Inserisci immagine della traiettoria più lunga.", True)
            cart.AggiungiParBoolean(7, "Inserisci dati delle traiettorie calcolate.", True)
            cart.AggiungiParBoolean(30, "Inserisci tabella numerica con tutte le traiettorie.", False)
            cart.AggiungiParBoolean(11, "Inserisci immagine delle traiettorie calcolate.", False)
            cart.AggiungiParBoolean(15, "Inserisci immagine della velocità delle traiettorie.", False)
            cart.AggiungiParBoolean(16, "Inserisci immagine dell'energia delle traiettorie.", False)
            cart.AggiungiParBoolean(17, "Inserisci immagini dell'energia massima su pendio.", True)
            cart.AggiungiParBoolean(20, "Immagine energia massima su pendio: istogramma 3D.", False)
            cart.AggiungiParBoolean(21, "Immagine energia massima su pendio: isolinee 3D.", False)
            cart.AggiungiParBoolean(22, "Immagine energia massima su pendio: isolinee 2D.", True)
            cart.AggiungiParBoolean(18, "Inserisci immagini dell'altezza massima su pendio.", True)
            cart.AggiungiParBoolean(23, "Immagine altezza massima su pendio: istogramma 3D.", False)
            cart.AggiungiParBoolean(24, "Immagine altezza massima su pendio: isolinee 3D.", False)
            cart.AggiungiParBoolean(25, "Immagine altezza massima su pendio: isolinee 2D.", True)
            cart.AggiungiParBoolean(19, "Inserisci immagini dei massi fermi su pendio.", True)
            cart.AggiungiParBoolean(26, "Immagine massi fermi su pendio: istogramma 3D.", False)
            cart.AggiungiParBoolean(27, "Immagine massi fermi su pendio: isolinee 3D.", False)
            cart.AggiungiParBoolean(28, "Immagine massi fermi su pendio: isolinee 2D.", True)
            cart.AggiungiParBoolean(8, "Inserisci statistiche barriere.", True)
            cart.AggiungiParBoolean(12, "Inserisci immagini statistiche barriere.", True)
            cart.AggiungiParBoolean(9, "Inserisci statistiche sezioni.", True)
            cart.AggiungiParBoolean(13, "Inserisci immagini statistiche sezioni.", True)
            cart.AggiungiParBoolean(29, "Inserisci statistiche tipologie di terreno.", True)
            cart.AggiungiParBoolean(31, "Inserisci statistiche impatti.", True)
        End If

        ' The returned tree has a single top-level branch holding six folders.
        Return par
    End Function

    ''' <summary>
    ''' Builds the "MitaRex_Calcolo" defaults. The title of par is not switched by language;
    ''' only the labels below are. Booleans 0 to 3, integers 0 to 2 and doubles 0 to 3 are taken.
    ''' </summary>
    Private Function GeneraParametriGlobaliDefaultCalcolo() As PrmParametri
        Dim par As New PrmParametri("Opzioni IS GeoMassi - Calcolo")
        ' === Rami 1 =================================================================================================================================
        Dim rm As PrmParRamo
        Dim cart As PrmParCartella
        ' The same "en" test as in the other builders picks the branch, folder and parameter
        ' labels.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            rm = par.AggiungiRamo("General")
        Else
            rm = par.AggiungiRamo("Generale")
        End If
        ' === Cartelle ===
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            cart = rm.AggiungiCartella("Execution")
        Else
            cart = rm.AggiungiCartella("Esecuzione")
        End If
        ' --- Parametri ----------------------------------------------------------------------------------------------------------------------
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Parallel execution defaults to on and its timeout to off. Integer 0 is the timeout
            ' the label ties to boolean 1: 25000 ms within 500 to 100000.
            cart.AggiungiParBoolean(0, "Enable parallel execution.", True)
            cart.AggiungiParBoolean(1, "Set a timeout for parallel execution.", False)
            cart.AggiungiParIntegerConvalidaMinMax(0, "Timeout for parallel calculation (if enabled), in milliseconds.", UMis.Dimensione.Diretta, 25000, 500, 100000)
            ' Double 0 defaults to 0.0000001. Both of its bounds come from module-level constants
            ' rather than literals.
            cart.AggiungiParDoubleConvalidaMinMax(0, "Numeric accuracy.", UMis.Dimensione.Diretta, 0.0000001, NULLOPERRIMBALZO, NULLOPERSCIVOLA)
            ' Double 1 is a DaTempo value. With the unit system set in Main it reads in seconds,
            ' so 600 s, kept between 1 and 1800.
            cart.AggiungiParDoubleConvalidaMinMax(1, "Maximum timespan for a path.", UMis.Dimensione.DaTempo, 600, 1, 1800)
            ' Integer 1 defaults to 2000 events within 50 to 10000.
            cart.AggiungiParIntegerConvalidaMinMax(1, "Maximum number of events in a path.", UMis.Dimensione.Diretta, 2000, 50, 10000)
        Else
            cart.AggiungiParBoolean(0, "Permetti calcolo parallelo.", True)
            cart.AggiungiParBoolean(1, "Utilizza timeout per calcolo parallelo.", False)
            cart.AggiungiParIntegerConvalidaMinMax(0, "Timeout per calcolo parallelo (se attivo), in millisecondi.", UMis.Dimensione.Diretta, 25000, 500, 100000)
            cart.AggiungiParDoubleConvalidaMinMax(0, "Precisione numerica.", UMis.Dimensione.Diretta, 0.0000001, NULLOPERRIMBALZO, NULLOPERSCIVOLA)
            cart.AggiungiParDoubleConvalidaMinMax(1, "Massima durata possibile per una traiettoria.", UMis.Dimensione.DaTempo, 600, 1, 1800)
            cart.AggiungiParIntegerConvalidaMinMax(1, "Massimo numero di eventi registrabili per una traiettoria.", UMis.Dimensione.Diretta, 2000, 50, 10000)
        End If
        ' === Rami ===
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' rm is reassigned, so the two folders below go under the second top-level branch, not
            ' under General.
            rm = par.AggiungiRamo("Faults")
        Else
            rm = par.AggiungiRamo("Anomalie")
        End If
        ' === Cartelle ===
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            cart = rm.AggiungiCartella("Pits")
        Else
            cart = rm.AggiungiCartella("Buche")
        End If
        ' --- Parametri ----------------------------------------------------------------------------------------------------------------------
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' A pit is judged from integer 2 events, default 4 within 2 to 10. Double 2 is a
            ' DiMisura distance of 20.0 within 5.0 to 50.0. Double 3 is a DaTempo gap of 0.1
            ' within 0.01 to 1.0.
            cart.AggiungiParIntegerConvalidaMinMax(2, "Number of events to be checked to define a pit.", UMis.Dimensione.Diretta, 4, 2, 10)
            cart.AggiungiParDoubleConvalidaMinMax(2, "Maximum distance between events to define a pit (horizontal plane).", UMis.Dimensione.DiMisura, 20.0, 5.0, 50.0)
            cart.AggiungiParDoubleConvalidaMinMax(3, "Maximum time distance between events to define a pit.", UMis.Dimensione.DaTempo, 0.1, 0.01, 1.0)
        Else
            cart.AggiungiParIntegerConvalidaMinMax(2, "Numero di eventi da controllare per definire una buca.", UMis.Dimensione.Diretta, 4, 2, 10)
            cart.AggiungiParDoubleConvalidaMinMax(2, "Distanza massima tra gli eventi per definire una buca (piano orizzontale).", UMis.Dimensione.DiMisura, 20.0, 5.0, 50.0)
            cart.AggiungiParDoubleConvalidaMinMax(3, "Tempo massimo tra gli eventi per definire una buca.", UMis.Dimensione.DaTempo, 0.1, 0.01, 1.0)
        End If
        ' === Cartelle ===
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            cart = rm.AggiungiCartella("Disabled Paths")
        Else
            cart = rm.AggiungiCartella("Traiettorie disattive")
        End If
        ' --- Parametri ----------------------------------------------------------------------------------------------------------------------
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Booleans 2 and 3 both default to True. Paths with a numeric error, or that leave the
            ' analysis area, are therefore disabled by default.
            cart.AggiungiParBoolean(2, "Disables trajectories that contain a numeric error.", True)
            cart.AggiungiParBoolean(3, "Deactivates the trajectories that go outside the field limits.", True)
        Else
            cart.AggiungiParBoolean(2, "Disattiva le traiettorie che contengono un errore di calcolo.", True)
            cart.AggiungiParBoolean(3, "Disattiva le traiettorie che escono dal campo di analisi.", True)
        End If

        ' The returned tree has two top-level branches and four folders.
        Return par
    End Function

#End Region

End Module
