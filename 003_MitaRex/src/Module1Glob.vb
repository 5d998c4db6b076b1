' Builds the default settings trees for three categories (general display, calculation report and
' calculation) with Italian or English labels, and declares shared tolerance constants and enums.
' GeneraParametriGlobaliDefault maps a category name to one of three generator functions. Each
' generator creates a new PrmParametri root, adds branches and folders, and fills each folder with
' typed entries: an index, a label, a default and, for numbers, a validated range. Every label is
' chosen by a case-insensitive test of g_dp.CodiceLingua against "en", so g_dp must be set before
' any generator runs. The enums at the end give names to some of those indices.
Option Compare Text

Imports MideVan
Imports MideVan.UMis

''' <summary>
''' Members are declared at module level, so the rest of the project can reach them with or without
''' the Module1Glob qualifier; the code below uses both forms for II1001 and FO1001, and they name
''' the same constant.
''' </summary>
Module Module1Glob
#Region "Parametri globali"
    ''' <summary>
    ''' The tolerances are ordered NULLOPERRIMBALZO (1e-9) &lt; NULLO (1e-6) &lt; NULLOPERSCIVOLA
    ''' (1e-5), and NULLOPERTRAIETTORIA is exactly zero. NULLO is the default, and NULLOPERRIMBALZO
    ''' the minimum, of the same-element time entry in the calculation set. Changing either one
    ''' moves that entry's default or lower bound.
    ''' </summary>
    Public Const NULLO As Double = 0.000001
    Public Const NULLOPERSCIVOLA As Double = 0.00001
    Public Const NULLOPERRIMBALZO As Double = 0.000000001 '1 nm
    Public Const NULLOPERTRAIETTORIA As Double = 0

    ''' <summary>
    ''' II1001 (20) is also used as a parameter index: ParBoolean and ParColor 20 of the general
    ''' set, ParBoolean 20 of the report set, and eGeneraleB.MoveRaster. Changing its value moves
    ''' all of those entries together.
    ''' </summary>
    Public Const VE1001 As Integer = 200000
    Public Const VE1002 As Integer = 1200000
    Public Const VE1003 As Integer = 400000
    Public Const II1001 As Integer = 20
    Public Const II1002 As Integer = 10
    Public Const II1003 As Integer = 1000
    Public Const TE1001 As Integer = 200
    ''' <summary>
    ''' FO1001 (50) serves as ParColor index 50, the hazard-map maximum colour of the general set.
    ''' It is also the lower bound of "Maximum number of events in a path" in the calculation set,
    ''' whose range is then 50..10000 with default 2000.
    ''' </summary>
    Public Const FO1001 As Integer = 50
    Public Const ZD1001 As Integer = 150

    Public Const BA1001 As Integer = 80
    Public Const BA1002 As Integer = 30
    Public Const BA1003 As Integer = 10
    Public Const RP1001 As Integer = 80
    Public Const RP1002 As Integer = 30
    Public Const BO1001 As Integer = 30
    Public Const SC1001 As Integer = 100

    Public Const MA1001 As Integer = 5000
    Public Const OD1001 As Integer = 10

    ' selezione elementi
    Public Const SE1001 As Integer = 100
    ''' <summary>
    ''' SE1002 (500) is the minimum accepted for the parallel-calculation timeout in the calculation
    ''' set, so that entry validates 500..100000 with default 25000.
    ''' </summary>
    Public Const SE1002 As Integer = 500
    Public Const SE1003 As Integer = 100
    Public Const SE1004 As Integer = 1000

    ''' <summary>
    ''' Each call returns a freshly built tree, because every generator creates its own
    ''' PrmParametri. The category names matched here differ from the root titles the generators
    ''' pass to PrmParametri. The labels inside reflect the language in effect at the moment of the
    ''' call.
    ''' </summary>
    Friend Function GeneraParametriGlobaliDefault(ByVal nomcat As String) As PrmParametri

        ' Option Compare Text at the top of the file makes these cases match regardless of case,
        ' so "mitarex_calcolo" also selects the calculation set. Any other name, including an
        ' empty string, returns Nothing, and callers must check for it before use.
        Select Case nomcat
            ' "MitaRex" selects the general display and interface set, which holds the most
            ' entries of the three.
            Case "MitaRex"
                Return GeneraParametriGlobaliDefaultGenerali()
            ' "MitaRex_Relazione" selects the set of switches and sizes that control the
            ' calculation report.
            Case "MitaRex_Relazione"
                Return GeneraParametriGlobaliDefaultRelazione()
            ' "MitaRex_Calcolo" selects the execution limits and fault-handling options for the
            ' calculation.
            Case "MitaRex_Calcolo"
                Return GeneraParametriGlobaliDefaultCalcolo()
            Case Else
                Return Nothing
        End Select

    End Function

    ''' <summary>
    ''' Builds the root with three top-level branches, "User Interface", "Drawing" and "Model", and
    ''' nests two sub-branches under "Drawing". Each Aggiungi* call adds to whichever folder
    ''' MiaCartella holds at that moment, so moving a call moves its entry to another folder. The
    ''' first argument is an index kept separately per value type. In this set booleans use 0..23,
    ''' colours 0..51, doubles 0..5 and integers 0..8, each exactly once, even though they are
    ''' scattered across folders. A new entry can take the next free index of its type to keep each
    ''' range unbroken.
    ''' </summary>
    Friend Function GeneraParametriGlobaliDefaultGenerali() As PrmParametri

        ' Starts as Nothing but is assigned in both language branches, so it is never Nothing when
        ' branches are added.
        Dim MiaListaPar As PrmParametri = Nothing
        Dim MiaCartella As PrmParCartella

        ' String.Compare with ignoreCase True returns 0 for "en", "EN" or "En", which gives
        ' English labels. A code such as "en-GB", "it" or a null CodiceLingua gives a non-zero
        ' result, so the Italian label is used. The same test repeats before every entry in all
        ' three generators.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaListaPar = New PrmParametri("Options for IS GeoMassi")
        Else
            MiaListaPar = New PrmParametri("Opzioni IS GeoMassi")
        End If

        ' MioRamo holds the current top-level branch. It is reassigned when "Drawing" is created,
        ' and folders created after that attach there instead.
        Dim MioRamo As PrmParRamo
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MioRamo = MiaListaPar.AggiungiRamo("User Interface")
        Else
            MioRamo = MiaListaPar.AggiungiRamo("Interfaccia Utente")
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella = MioRamo.AggiungiCartella("General")
        Else
            MiaCartella = MioRamo.AggiungiCartella("Generale")
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' The default 0 picks the first option, "Automatic" or "Automatico". "Italiano" and
            ' "English" are spelled the same in both lists, so positions 1 and 2 mean the same
            ' language whichever label set is shown.
            MiaCartella.AggiungiParIndiceStringa(0, "Start language", New String() {"Automatic", "Italiano", "English"}, 0)
        Else
            MiaCartella.AggiungiParIndiceStringa(0, "Lingua all'avvio", New String() {"Automatico", "Italiano", "English"}, 0)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Boolean index 0 is the entry named by eGeneraleB.Maximized, with default True.
            MiaCartella.AggiungiParBoolean(0, "Open the main window fullscreen.", True)
        Else
            MiaCartella.AggiungiParBoolean(0, "Avvia la finestra principale a tutto schermo.", True)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Boolean 1 defaults to False, so child windows open at normal size unless the user
            ' changes it.
            MiaCartella.AggiungiParBoolean(1, "Open the child window fullscreen.", False)
        Else
            MiaCartella.AggiungiParBoolean(1, "Avvia le finestre secondarie a tutto schermo.", False)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Boolean index 2 is the entry named by eGeneraleB.LockFormResolution; it defaults to
            ' True.
            MiaCartella.AggiungiParBoolean(2, "Resize fonts when application starts.", True)
        Else
            MiaCartella.AggiungiParBoolean(2, "Ridimensiona caratteri all'avvio.", True)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Booleans 3 and 4 have opposite defaults: report settings are not directly editable
            ' by default, while calculation options are.
            MiaCartella.AggiungiParBoolean(3, "Direct editing of calculation report's settings.", False)
        Else
            MiaCartella.AggiungiParBoolean(3, "Modifica diretta dei parametri per la relazione di calcolo.", False)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParBoolean(4, "Direct editing of options for the analysis.", True)
        Else
            MiaCartella.AggiungiParBoolean(4, "Modifica diretta dei parametri per le opzioni di calcolo.", True)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Integer index 8 accepts 0..1000 with default 30, so 0 is a valid value for the delay
            ' between 3D frames.
            MiaCartella.AggiungiParIntegerConvalidaMinMax(8, "Milliseconds between frames for 3D controls.", Dimensione.SenzaDimensione, 30, 0, 1000)
        Else
            MiaCartella.AggiungiParIntegerConvalidaMinMax(8, "Millisecondi tra fotogrammi per controlli 3D.", Dimensione.SenzaDimensione, 30, 0, 1000)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' II1001 resolves to boolean index 20, the entry eGeneraleB.MoveRaster names,
            ' defaulting to False (duplicate the results file on Save As).
            MiaCartella.AggiungiParBoolean(II1001, "Save As ... rename results file instead of duplicating it.", False)
        Else
            MiaCartella.AggiungiParBoolean(II1001, "Salva con nome ... rinomina il file dei risultati invece che duplicarlo.", False)
        End If


        ' Reassigns MioRamo to the new top-level "Drawing" branch. Every folder and sub-branch up
        ' to the "Model" root branch hangs under it.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MioRamo = MiaListaPar.AggiungiRamo("Drawing")
        Else
            MioRamo = MiaListaPar.AggiungiRamo("Disegno")
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella = MioRamo.AggiungiCartella("Text")
        Else
            MiaCartella = MioRamo.AggiungiCartella("Testo")
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Double index 0 is validated to 0.1..2 with default 0.5; it carries no dimension tag.
            MiaCartella.AggiungiParDoubleConvalidaMinMax(0, "Font size factor.", Dimensione.SenzaDimensione, 0.5, 0.1, 2)
        Else
            MiaCartella.AggiungiParDoubleConvalidaMinMax(0, "Coefficiente per altezza testi.", Dimensione.SenzaDimensione, 0.5, 0.1, 2)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' The three-argument Color.FromArgb sets alpha to 255, so the default is opaque black.
            ' The four-argument calls further on pass alpha first and also use 255.
            MiaCartella.AggiungiParColor(16, "Font color.", Color.FromArgb(0, 0, 0))
        Else
            MiaCartella.AggiungiParColor(16, "Colore testo.", Color.FromArgb(0, 0, 0))
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Colours 16 and 17 are the text pair; the background defaults to WhiteSmoke.
            MiaCartella.AggiungiParColor(17, "Font background color.", Color.WhiteSmoke)
        Else
            MiaCartella.AggiungiParColor(17, "Colore sfondo.", Color.WhiteSmoke)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' The same MioRamo ("Drawing") now receives a second folder; MiaCartella points to it
            ' from here on.
            MiaCartella = MioRamo.AggiungiCartella("Lights")
        Else
            MiaCartella = MioRamo.AggiungiCartella("Luci")
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Booleans 9 and 10 appear before 5..8 in this folder. Position in the folder does not
            ' follow index order, and it is the index that other code in this module refers to.
            MiaCartella.AggiungiParBoolean(9, "Lights are on at startup.", True)
        Else
            MiaCartella.AggiungiParBoolean(9, "Luci attive all'avvio.", True)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParBoolean(10, "Fog is activated at startup.", False)
        Else
            MiaCartella.AggiungiParBoolean(10, "Nebbia attiva all'avvio.", False)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Colours 8 to 11 hold four light colours in sequence. Ambient light defaults to pure
            ' white, and the other three default to tinted whites.
            MiaCartella.AggiungiParColor(8, "Ambient light.", Color.FromArgb(255, 255, 255))
        Else
            MiaCartella.AggiungiParColor(8, "Luce Ambientale.", Color.FromArgb(255, 255, 255))
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParColor(9, "Front light.", Color.FromArgb(255, 244, 206))
        Else
            MiaCartella.AggiungiParColor(9, "Luce Frontale.", Color.FromArgb(255, 244, 206))
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParColor(10, "Lateral light.", Color.FromArgb(255, 201, 104))
        Else
            MiaCartella.AggiungiParColor(10, "Luce Laterale.", Color.FromArgb(255, 201, 104))
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParColor(11, "Vertical light.", Color.FromArgb(209, 234, 255))
        Else
            MiaCartella.AggiungiParColor(11, "Luce Verticale.", Color.FromArgb(209, 234, 255))
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Booleans 5 to 8 switch lighting per kind of object. Only the slope defaults to lit;
            ' barriers, sections and selections default to unlit.
            MiaCartella.AggiungiParBoolean(5, "Active lighting for the slope.", True)
        Else
            MiaCartella.AggiungiParBoolean(5, "Attiva luci per versante.", True)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParBoolean(6, "Active lighting for the barriers.", False)
        Else
            MiaCartella.AggiungiParBoolean(6, "Attiva luci per barriere.", False)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParBoolean(7, "Active lighting for the sections.", False)
        Else
            MiaCartella.AggiungiParBoolean(7, "Attiva luci per sezioni.", False)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParBoolean(8, "Active lighting for the selections.", False)
        Else
            MiaCartella.AggiungiParBoolean(8, "Attiva luci per selezioni.", False)
        End If

        ' MioRamo1 is a sub-branch nested inside "Drawing", created with MioRamo.AggiungiRamo
        ' rather than on the root. It is reassigned later to a second sub-branch of the same
        ' parent.
        Dim MioRamo1 As PrmParRamo
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MioRamo1 = MioRamo.AggiungiRamo("Model")
        Else
            MioRamo1 = MioRamo.AggiungiRamo("Modello")
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella = MioRamo1.AggiungiCartella("Slope")
        Else
            MiaCartella = MioRamo1.AggiungiCartella("Versante")
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Colour 0 is specified with an explicit alpha of 255 and the RGB triple 34, 84, 238.
            MiaCartella.AggiungiParColor(0, "Neutral color (data).", Color.FromArgb(255, 34, 84, 238))
        Else
            MiaCartella.AggiungiParColor(0, "Colore neutro (dati).", Color.FromArgb(255, 34, 84, 238))
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Colours 43 to 46 are the four colours that colpar.ideg1..ideg4 name, used in that
            ' order for new terrain types.
            MiaCartella.AggiungiParColor(43, "Color 1, for new terrain types.", Color.Gray)
        Else
            MiaCartella.AggiungiParColor(43, "Colore 1, per nuovi tipi terreno.", Color.Gray)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParColor(44, "Color 2, for new terrain types.", Color.LightGreen)
        Else
            MiaCartella.AggiungiParColor(44, "Colore 2, per nuovi tipi terreno.", Color.LightGreen)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParColor(45, "Color 3, for new terrain types.", Color.Orange)
        Else
            MiaCartella.AggiungiParColor(45, "Colore 3, per nuovi tipi terreno.", Color.Orange)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParColor(46, "Color 4, for new terrain types.", Color.Blue)
        Else
            MiaCartella.AggiungiParColor(46, "Colore 4, per nuovi tipi terreno.", Color.Blue)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella = MioRamo1.AggiungiCartella("Forest")
        Else
            MiaCartella = MioRamo1.AggiungiCartella("Vegetazione")
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Double index 5 is validated to 0.05..0.95 with default 0.1.
            MiaCartella.AggiungiParDoubleConvalidaMinMax(5, "Opacity level (0.0-1.0).", Dimensione.SenzaDimensione, 0.1, 0.05, 0.95)
        Else
            MiaCartella.AggiungiParDoubleConvalidaMinMax(5, "Livello di trasparenza (0.0-1.0).", Dimensione.SenzaDimensione, 0.1, 0.05, 0.95)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella = MioRamo1.AggiungiCartella("Detachment niches")
        Else
            MiaCartella = MioRamo1.AggiungiCartella("Zone di distacco")
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Double index 4 accepts a wide range of 0.01..10, with default 0.5.
            MiaCartella.AggiungiParDoubleConvalidaMinMax(4, "Size factor for drawing.", Dimensione.SenzaDimensione, 0.5, 0.01, 10)
        Else
            MiaCartella.AggiungiParDoubleConvalidaMinMax(4, "Coefficiente per scala rappresentazione.", Dimensione.SenzaDimensione, 0.5, 0.01, 10)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Colour 2 is addressed by both colpar.indacc and eGeneraleC.ZdColor. The second
            ' regular colour, index 15, is addressed by colpar.indmo and eGeneraleC.ZdColorS.
            MiaCartella.AggiungiParColor(2, "Regular color 1, for new items.", Color.FromArgb(255, 128, 255, 0))
        Else
            MiaCartella.AggiungiParColor(2, "Colore normale 1, per nuovi elementi.", Color.FromArgb(255, 128, 255, 0))
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParColor(15, "Regular color 2, for new items.", Color.FromArgb(255, 0, 204, 0))
        Else
            MiaCartella.AggiungiParColor(15, "Colore normale 2, per nuovi elementi.", Color.FromArgb(255, 0, 204, 0))
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella = MioRamo1.AggiungiCartella("Barriers")
        Else
            MiaCartella = MioRamo1.AggiungiCartella("Barriere")
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' The barrier defaults occupy colours 1, 12, 13 and 14. These are the values
            ' eGeneraleC.BaColorRes, BaColorMRes, BaColorResS and BaColorMResS give, in that
            ' order.
            MiaCartella.AggiungiParColor(1, "Barriers color (net), default for new items.", Color.FromArgb(255, 255, 0, 0))
        Else
            MiaCartella.AggiungiParColor(1, "Colore barriere (rete), per nuovi elementi.", Color.FromArgb(255, 255, 0, 0))
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParColor(12, "Barriers color (post), default for new items.", Color.FromArgb(255, 255, 128, 192))
        Else
            MiaCartella.AggiungiParColor(12, "Colore barriere (montante), per nuovi elementi.", Color.FromArgb(255, 255, 128, 192))
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParColor(13, "Barriers color (net - upper zone), default for new items.", Color.FromArgb(255, 255, 182, 193))
        Else
            MiaCartella.AggiungiParColor(13, "Colore barriere (rete - zona superiore), per nuovi elementi.", Color.FromArgb(255, 255, 182, 193))
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParColor(14, "Barriers color (post - upper zone), default for new items.", Color.FromArgb(255, 211, 211, 211))
        Else
            MiaCartella.AggiungiParColor(14, "Colore barriere (montante - zona superiore), per nuovi elementi.", Color.FromArgb(255, 211, 211, 211))
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella = MioRamo1.AggiungiCartella("Embankments and Rocktraps")
        Else
            MiaCartella = MioRamo1.AggiungiCartella("Rilevati e Fossati")
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Colours 31 and 32 separate the embankment and rocktrap outline colours, defaulting
            ' to opaque yellow and magenta.
            MiaCartella.AggiungiParColor(31, "Embankment's shape color.", Color.FromArgb(255, 255, 255, 0))
        Else
            MiaCartella.AggiungiParColor(31, "Colore ingombro rilevato.", Color.FromArgb(255, 255, 255, 0))
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParColor(32, "Rocktrap's shape color.", Color.FromArgb(255, 255, 0, 255))
        Else
            MiaCartella.AggiungiParColor(32, "Colore ingombro fossato.", Color.FromArgb(255, 255, 0, 255))
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella = MioRamo1.AggiungiCartella("Sections")
        Else
            MiaCartella = MioRamo1.AggiungiCartella("Sezioni")
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Colour 18 is the value that both eGeneraleC.BaColor and
            ' JJ.JXR.COLORI_SEZIONE_DEFAULT give, so renumbering this entry affects both names.
            MiaCartella.AggiungiParColor(18, "Sections color.", Color.LightGoldenrodYellow)
        Else
            MiaCartella.AggiungiParColor(18, "Colore sezioni.", Color.LightGoldenrodYellow)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella = MioRamo1.AggiungiCartella("Selection tools")
        Else
            MiaCartella = MioRamo1.AggiungiCartella("Strumenti di Selezione")
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Colour 7 is the only entry in the selection-tools folder.
            MiaCartella.AggiungiParColor(7, "Selections color.", Color.LightGreen)
        Else
            MiaCartella.AggiungiParColor(7, "Colore selezioni.", Color.LightGreen)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella = MioRamo1.AggiungiCartella("Highlighted or selected items")
        Else
            MiaCartella = MioRamo1.AggiungiCartella("Elementi evidenziati o selezionati")
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Colour 19 and double 1 form the highlight pair. The size is tagged
            ' Dimensione.Lunghezza and validated 1..1000 with default 10.
            MiaCartella.AggiungiParColor(19, "Item's color.", Color.Red)
        Else
            MiaCartella.AggiungiParColor(19, "Colore elemento.", Color.Red)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParDoubleConvalidaMinMax(1, "Item's size.", Dimensione.Lunghezza, 10, 1, 1000)
        Else
            MiaCartella.AggiungiParDoubleConvalidaMinMax(1, "Dimensione elemento.", Dimensione.Lunghezza, 10, 1, 1000)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella = MioRamo1.AggiungiCartella("Disabled items")
        Else
            MiaCartella = MioRamo1.AggiungiCartella("Elementi disattivi")
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Boolean 14 defaults to False, so disabled items are drawn, in colour 36 (DarkGray),
            ' unless the user turns this on.
            MiaCartella.AggiungiParBoolean(14, "Do not draw disabled items.", False)
        Else
            MiaCartella.AggiungiParBoolean(14, "Non disegnare gli elementi disattivi.", False)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParColor(36, "Item's color.", Color.DarkGray)
        Else
            MiaCartella.AggiungiParColor(36, "Colore elemento.", Color.DarkGray)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Moves MioRamo1 to a second sub-branch of "Drawing"; MioRamo is still "Drawing" here,
            ' so the two sub-branches are siblings.
            MioRamo1 = MioRamo.AggiungiRamo("Informations and results")
        Else
            MioRamo1 = MioRamo.AggiungiRamo("Informazioni e Risultati")
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella = MioRamo1.AggiungiCartella("Paths")
        Else
            MiaCartella = MioRamo1.AggiungiCartella("Traiettorie")
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Boolean 15 and colour 37 apply to disabled paths, the counterpart of boolean 14 and
            ' colour 36 for disabled items.
            MiaCartella.AggiungiParBoolean(15, "Do not draw disabled paths.", False)
        Else
            MiaCartella.AggiungiParBoolean(15, "Nascondi traiettorie disattive.", False)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParColor(37, "Color for disabled paths.", Color.WhiteSmoke)
        Else
            MiaCartella.AggiungiParColor(37, "Colore traiettorie disattive.", Color.WhiteSmoke)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Colours 3 and 4 are the minimum and maximum colours of this folder (Red and Yellow).
            ' Each results folder below has its own pair under different indices.
            MiaCartella.AggiungiParColor(3, "Color for minimum value.", Color.Red)
        Else
            MiaCartella.AggiungiParColor(3, "Colore per valore minimo.", Color.Red)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParColor(4, "Color for maximum value.", Color.Yellow)
        Else
            MiaCartella.AggiungiParColor(4, "Colore per valore massimo.", Color.Yellow)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' The motion-type colours take indices 34, 38 and 35 in display order, so their
            ' indices do not follow their position in the folder.
            MiaCartella.AggiungiParColor(34, "Color for motion type: free flying/bouncing.", Color.Red)
        Else
            MiaCartella.AggiungiParColor(34, "Colore per tipo moto: volo libero/rimbalzo.", Color.Red)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParColor(38, "Color for motion type: hindered flying.", Color.Orange)
        Else
            MiaCartella.AggiungiParColor(38, "Colore per tipo moto: volo rallentato.", Color.Orange)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParColor(35, "Color for motion type: roto-translation.", Color.Blue)
        Else
            MiaCartella.AggiungiParColor(35, "Colore per tipo moto: rototraslazione.", Color.Blue)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' This is colour index 20, the same constant used for boolean 20 above. Boolean and
            ' colour indices are counted separately, so the two entries do not collide.
            MiaCartella.AggiungiParColor(Module1Glob.II1001, "Legend's background color.", Color.WhiteSmoke)
        Else
            MiaCartella.AggiungiParColor(Module1Glob.II1001, "Colore di sfondo della legenda.", Color.WhiteSmoke)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Integer 4 limits legend entries to 2..10 (default 5), and integer 0 limits the
            ' legend image to 64..1024 pixels (default 256).
            MiaCartella.AggiungiParIntegerConvalidaMinMax(4, "Number of entries for the legend.", Dimensione.SenzaDimensione, 5, 2, 10)
        Else
            MiaCartella.AggiungiParIntegerConvalidaMinMax(4, "Numero di intervalli della legenda.", Dimensione.SenzaDimensione, 5, 2, 10)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParIntegerConvalidaMinMax(0, "Legend's image size (in pixels).", Dimensione.SenzaDimensione, 256, 64, 1024)
        Else
            MiaCartella.AggiungiParIntegerConvalidaMinMax(0, "Dimensione immagini legenda (pixel).", Dimensione.SenzaDimensione, 256, 64, 1024)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' This folder repeats the path folder's pattern with its own indices. The neutral,
            ' minimum and maximum colours are 24, 5 and 6, the legend count is integer 5, the
            ' legend background is colour 21, and the image size is integer 1. A copied block
            ' needs fresh indices of each type.
            MiaCartella = MioRamo1.AggiungiCartella("Slope - Triangles (3D)")
        Else
            MiaCartella = MioRamo1.AggiungiCartella("Versante - Triangoli (3D)")
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParColor(24, "Neutral color.", Color.WhiteSmoke)
        Else
            MiaCartella.AggiungiParColor(24, "Colore neutro.", Color.WhiteSmoke)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParColor(5, "Color for minimum.", Color.DarkBlue)
        Else
            MiaCartella.AggiungiParColor(5, "Colore per valore minimo.", Color.DarkBlue)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParColor(6, "Color for maximum.", Color.Yellow)
        Else
            MiaCartella.AggiungiParColor(6, "Colore per valore massimo.", Color.Yellow)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParIntegerConvalidaMinMax(5, "Number of entries for the legend.", Dimensione.SenzaDimensione, 5, 2, 10)
        Else
            MiaCartella.AggiungiParIntegerConvalidaMinMax(5, "Numero di intervalli della legenda.", Dimensione.SenzaDimensione, 5, 2, 10)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParColor(21, "Legend's background color.", Color.WhiteSmoke)
        Else
            MiaCartella.AggiungiParColor(21, "Colore di sfondo della legenda.", Color.WhiteSmoke)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParIntegerConvalidaMinMax(1, "Legend's image size (in pixels).", Dimensione.SenzaDimensione, 256, 64, 1024)
        Else
            MiaCartella.AggiungiParIntegerConvalidaMinMax(1, "Dimensione immagini legenda (pixel).", Dimensione.SenzaDimensione, 256, 64, 1024)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' The isoline folder uses colours 28, 25, 26 and 27 and integers 6 and 7. Integer 6
            ' allows 2..100 intervals (default 10), a wider range than the 2..10 of the legend
            ' counts.
            MiaCartella = MioRamo1.AggiungiCartella("Slope - Isolines (3D)")
        Else
            MiaCartella = MioRamo1.AggiungiCartella("Versante - Isolinee (3D)")
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParColor(28, "Neutral color.", Color.WhiteSmoke)
        Else
            MiaCartella.AggiungiParColor(28, "Colore neutro.", Color.WhiteSmoke)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParColor(25, "Color for minimum.", Color.DarkBlue)
        Else
            MiaCartella.AggiungiParColor(25, "Colore per valore minimo.", Color.DarkBlue)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParColor(26, "Color for maximum.", Color.Yellow)
        Else
            MiaCartella.AggiungiParColor(26, "Colore per valore massimo.", Color.Yellow)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParIntegerConvalidaMinMax(6, "Number of intervals.", Dimensione.SenzaDimensione, 10, 2, 100)
        Else
            MiaCartella.AggiungiParIntegerConvalidaMinMax(6, "Numero di intervalli.", Dimensione.SenzaDimensione, 10, 2, 100)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParColor(27, "Legend's background color.", Color.WhiteSmoke)
        Else
            MiaCartella.AggiungiParColor(27, "Colore di sfondo legenda.", Color.WhiteSmoke)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParIntegerConvalidaMinMax(7, "Legend's image size (in pixels).", Dimensione.SenzaDimensione, 256, 64, 1024)
        Else
            MiaCartella.AggiungiParIntegerConvalidaMinMax(7, "Dimensione immagini legenda (pixel).", Dimensione.SenzaDimensione, 256, 64, 1024)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' The 2D slope map folder mixes five booleans (11, 19, 16, 17, 12) with their colours
            ' (29, 30, 39, 33). Only terrain colours (11) default to off.
            MiaCartella = MioRamo1.AggiungiCartella("Maps (2D) - slope")
        Else
            MiaCartella = MioRamo1.AggiungiCartella("Mappe (2D) - pendio")
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParBoolean(11, "Draw terrain's colors.", False)
        Else
            MiaCartella.AggiungiParBoolean(11, "Disegna colori terreno.", False)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParColor(29, "Neutral color.", Color.WhiteSmoke)
        Else
            MiaCartella.AggiungiParColor(29, "Colore neutro.", Color.WhiteSmoke)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParBoolean(19, "Activate lights for terrain.", True)
        Else
            MiaCartella.AggiungiParBoolean(19, "Attiva illuminazione terreno.", True)
        End If


        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParBoolean(16, "Draw the contour lines.", True)
        Else
            MiaCartella.AggiungiParBoolean(16, "Disegna isoipse.", True)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParColor(30, "Color of the contour lines.", Color.DarkBlue)
        Else
            MiaCartella.AggiungiParColor(30, "Colore isoipse.", Color.DarkBlue)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParBoolean(17, "Draw triangle's edges.", True)
        Else
            MiaCartella.AggiungiParBoolean(17, "Disegna bordi triangoli.", True)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParColor(39, "Color of the triangle's edges.", Color.LightGray)
        Else
            MiaCartella.AggiungiParColor(39, "Colore bordi triangoli.", Color.LightGray)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParBoolean(12, "Draw the detachment niches.", True)
        Else
            MiaCartella.AggiungiParBoolean(12, "Disegna zone distacco.", True)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParColor(33, "Detachment niches color.", Color.Red)
        Else
            MiaCartella.AggiungiParColor(33, "Colore zone distacco.", Color.Red)
        End If


        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Unlike the other result folders, this one has no neutral colour. It holds minimum
            ' and maximum colours 41 and 42 and the edge switch and colour, boolean 18 and colour
            ' 40.
            MiaCartella = MioRamo1.AggiungiCartella("Maps (2D) - isolines")
        Else
            MiaCartella = MioRamo1.AggiungiCartella("Mappe (2D) - isolinee")
        End If


        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParColor(41, "Color for minimum.", Color.DarkBlue)
        Else
            MiaCartella.AggiungiParColor(41, "Colore per valore minimo.", Color.DarkBlue)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParColor(42, "Color for maximum.", Color.Yellow)
        Else
            MiaCartella.AggiungiParColor(42, "Colore per valore massimo.", Color.Yellow)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParBoolean(18, "Draw isolines' edges.", True)
        Else
            MiaCartella.AggiungiParBoolean(18, "Disegna bordi isolinee.", True)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParColor(40, "Color of the isolines's edges.", Color.Black)
        Else
            MiaCartella.AggiungiParColor(40, "Colore bordi isolinee.", Color.Black)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Hazard-map colours use 49 and FO1001 (50). The detachment and stopping point
            ' switches use booleans 21, 22 and 23 with colours 47, 48 and 51.
            MiaCartella = MioRamo1.AggiungiCartella("Maps (2D) - hazard map")
        Else
            MiaCartella = MioRamo1.AggiungiCartella("Mappe (2D) - zonazione")
        End If


        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParColor(49, "Color for minimum.", Color.DarkBlue)
        Else
            MiaCartella.AggiungiParColor(49, "Colore per valore minimo.", Color.DarkBlue)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParColor(FO1001, "Color for maximum.", Color.Yellow)
        Else
            MiaCartella.AggiungiParColor(FO1001, "Colore per valore massimo.", Color.Yellow)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParBoolean(21, "Draw the average detachment point.", True)
        Else
            MiaCartella.AggiungiParBoolean(21, "Disegna punto medio distacco.", True)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParColor(47, "Color of the average detachment point.", Color.Blue)
        Else
            MiaCartella.AggiungiParColor(47, "Colore punto medio distacco.", Color.Blue)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParBoolean(22, "Draw the average stopping point.", True)
        Else
            MiaCartella.AggiungiParBoolean(22, "Disegna punto medio arresto.", True)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParColor(48, "Color of the average stopping point.", Color.Blue)
        Else
            MiaCartella.AggiungiParColor(48, "Colore punto medio arresto.", Color.Blue)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParBoolean(23, "Draw the stopping points.", True)
        Else
            MiaCartella.AggiungiParBoolean(23, "Disegna punti arresto.", True)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParColor(51, "Color of the stopping points.", Color.Black)
        Else
            MiaCartella.AggiungiParColor(51, "Colore punti arresto.", Color.Black)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' This "Barriers" folder is added to the results sub-branch held by MioRamo1. It is a
            ' separate folder from the "Barriers" folder created earlier under the model
            ' sub-branch.
            MiaCartella = MioRamo1.AggiungiCartella("Barriers")
        Else
            MiaCartella = MioRamo1.AggiungiCartella("Barriere")
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParColor(22, "Histogram background color.", Color.WhiteSmoke)
        Else
            MiaCartella.AggiungiParColor(22, "Colore di sfondo degli istogrammi.", Color.WhiteSmoke)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Integers 2 and 3 bound the barrier and section histogram images to 128..2048 pixels
            ' with default 512.
            MiaCartella.AggiungiParIntegerConvalidaMinMax(2, "Histogram image size (pixels).", Dimensione.SenzaDimensione, 512, 128, 2048)
        Else
            MiaCartella.AggiungiParIntegerConvalidaMinMax(2, "Dimensione immagini degli istogrammi (pixel).", Dimensione.SenzaDimensione, 512, 128, 2048)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella = MioRamo1.AggiungiCartella("Sections")
        Else
            MiaCartella = MioRamo1.AggiungiCartella("Sezioni")
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParColor(23, "Histogram background color.", Color.WhiteSmoke)
        Else
            MiaCartella.AggiungiParColor(23, "Colore di sfondo istogrammi.", Color.WhiteSmoke)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParIntegerConvalidaMinMax(3, "Histogram image size (pixels).", Dimensione.SenzaDimensione, 512, 128, 2048)
        Else
            MiaCartella.AggiungiParIntegerConvalidaMinMax(3, "Dimensione immagini istogrammi (pixel).", Dimensione.SenzaDimensione, 512, 128, 2048)
        End If


        '-----------------------
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Adds "Model" to the root, making a third top-level branch. It has the same label as
            ' the sub-branch under "Drawing" but is a separate node.
            MioRamo1 = MiaListaPar.AggiungiRamo("Model")
        Else
            MioRamo1 = MiaListaPar.AggiungiRamo("Modello")
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella = MioRamo1.AggiungiCartella("Embankments and Rocktraps")
        Else
            MiaCartella = MioRamo1.AggiungiCartella("Rilevati e Fossati")
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Boolean 13 defaults to True. Doubles 2 and 3 follow, with the size factor validated
            ' 0.1..1 and the minimum size tagged Lunghezza and validated 1..1000 (default 25).
            MiaCartella.AggiungiParBoolean(13, "Refine the mesh to model embankments and rocktraps.", True)
        Else
            MiaCartella.AggiungiParBoolean(13, "Infittisci mesh per modellare un rilevato o un fossato.", True)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParDoubleConvalidaMinMax(2, "Size factor.", Dimensione.SenzaDimensione, 0.5, 0.1, 1)
        Else
            MiaCartella.AggiungiParDoubleConvalidaMinMax(2, "Coefficiente per dimensione.", Dimensione.SenzaDimensione, 0.5, 0.1, 1)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParDoubleConvalidaMinMax(3, "Minimum size.", Dimensione.Lunghezza, 25, 1, 1000)
        Else
            MiaCartella.AggiungiParDoubleConvalidaMinMax(3, "Dimensiona minima.", Dimensione.Lunghezza, 25, 1, 1000)
        End If

        ' The returned tree holds every entry added above; the caller gets this instance and not a
        ' shared one.
        Return MiaListaPar

    End Function

    ''' <summary>
    ''' Builds the report settings tree: one top-level branch with six folders. In this set booleans
    ''' use indices 0..33 exactly once each; integers use 0..4, doubles 0 and 1, and there is one
    ''' string and one index-string, both at 0. The Results folder receives all booleans from 6
    ''' onward that follow it, because MiaCartella is not reassigned after that folder is created.
    ''' </summary>
    Friend Function GeneraParametriGlobaliDefaultRelazione() As PrmParametri

        Dim MiaListaPar As PrmParametri = Nothing
        Dim MiaCartella As PrmParCartella

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Both branches pass the same title, and the branch name and the "Generale" folder
            ' name that follow are also the same in both languages.
            MiaListaPar = New PrmParametri("Opzioni IS GeoMassi - Relazione")
        Else
            MiaListaPar = New PrmParametri("Opzioni IS GeoMassi - Relazione")
        End If

        Dim MioRamo As PrmParRamo
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MioRamo = MiaListaPar.AggiungiRamo("Compilazione della Relazione")
        Else
            MioRamo = MiaListaPar.AggiungiRamo("Compilazione della Relazione")
        End If


        '------------
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella = MioRamo.AggiungiCartella("Generale")
        Else
            MiaCartella = MioRamo.AggiungiCartella("Generale")
        End If

        '' ATTENZIONE: corrispondenza 
        ' Id= "1" --> linguaItaliana
        ' Id= "2" --> linguaInglese

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParIndiceStringa(0, "Language", New String() {"Automatic", "Italiano", "English"}, 0)
        Else
            MiaCartella.AggiungiParIndiceStringa(0, "Lingua", New String() {"Automatico", "Italiano", "English"}, 0)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Integer 0 validates 0..2, exactly the three values of TipoRelParametri. The default
            ' 0 is TipoRelParametri.Custom.
            MiaCartella.AggiungiParIntegerConvalidaMinMax(0, "Type of report.", Dimensione.SenzaDimensione, 0, 0, 2)
        Else
            MiaCartella.AggiungiParIntegerConvalidaMinMax(0, "Tipologia di relazione.", Dimensione.SenzaDimensione, 0, 0, 2)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Integer 4 caps image size at 100..1600 pixels with default 800.
            MiaCartella.AggiungiParIntegerConvalidaMinMax(4, "Maximum pixel size of an image.", Dimensione.SenzaDimensione, 800, 100, 1600)
        Else
            MiaCartella.AggiungiParIntegerConvalidaMinMax(4, "Massima dimensione in pixel di un'immagine.", Dimensione.SenzaDimensione, 800, 100, 1600)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Double 0 has its default equal to its maximum of 16.5, so the width can only be
            ' reduced. Double 1 allows 5..24 with default 10.
            MiaCartella.AggiungiParDoubleConvalidaMinMax(0, "Maximum width of an image in cm.", Dimensione.SenzaDimensione, 16.5, 5.0, 16.5)
        Else
            MiaCartella.AggiungiParDoubleConvalidaMinMax(0, "Massima larghezza in cm di un'immagine.", Dimensione.SenzaDimensione, 16.5, 5.0, 16.5)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParDoubleConvalidaMinMax(1, "Maximum height of an image in cm.", Dimensione.SenzaDimensione, 10.0, 5.0, 24.0)
        Else
            MiaCartella.AggiungiParDoubleConvalidaMinMax(1, "Massima altezza in cm di un'immagine.", Dimensione.SenzaDimensione, 10.0, 5.0, 24.0)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Boolean 32 sits in the General folder rather than with the image switches further
            ' down, since its index and not its folder identifies it.
            MiaCartella.AggiungiParBoolean(32, "Use the current frame for 3D images.", False)
        Else
            MiaCartella.AggiungiParBoolean(32, "Utilizza l'inquadratura attuale per le immagini 3D.", False)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Integers 1, 2 and 3 are font heights validated 4..16. Paragraphs default to 12 and
            ' tables and captions to 8.
            MiaCartella.AggiungiParIntegerConvalidaMinMax(1, "Character height for paragraphs.", Dimensione.SenzaDimensione, 12, 4, 16)
        Else
            MiaCartella.AggiungiParIntegerConvalidaMinMax(1, "Altezza carattere per i paragrafi.", Dimensione.SenzaDimensione, 12, 4, 16)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParIntegerConvalidaMinMax(2, "Character height for numerical tables.", Dimensione.SenzaDimensione, 8, 4, 16)
        Else
            MiaCartella.AggiungiParIntegerConvalidaMinMax(2, "Altezza carattere per le tabelle numeriche.", Dimensione.SenzaDimensione, 8, 4, 16)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParIntegerConvalidaMinMax(3, "Character height for captions.", Dimensione.SenzaDimensione, 8, 4, 16)
        Else
            MiaCartella.AggiungiParIntegerConvalidaMinMax(3, "Altezza carattere per le didascalie.", Dimensione.SenzaDimensione, 8, 4, 16)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' String index 0 holds the font name; its default is a literal font name with no
            ' validation range.
            MiaCartella.AggiungiParString(0, "The font name to use for the report.", "Times New Roman")
        Else
            MiaCartella.AggiungiParString(0, "Nome del font da utilizzare per la relazione.", "Times New Roman")
        End If

        '-------------
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella = MioRamo.AggiungiCartella("Analysis method")
        Else
            MiaCartella = MioRamo.AggiungiCartella("Metodo di calcolo")
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Booleans 0 and 1 both default to True, so the method description and the calculation
            ' options are included unless switched off.
            MiaCartella.AggiungiParBoolean(0, "Add calculation method details.", True)
        Else
            MiaCartella.AggiungiParBoolean(0, "Inserisci dettaglio del metodo di calcolo.", True)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParBoolean(1, "Add informations about the calculation settings.", True)
        Else
            MiaCartella.AggiungiParBoolean(1, "Inserisci dettaglio delle opzioni di calcolo.", True)
        End If

        '-------------
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella = MioRamo.AggiungiCartella("Slope")
        Else
            MiaCartella = MioRamo.AggiungiCartella("Versante")
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' The slope folder uses booleans 2, 33, 3 and 10. Terrain and forest data default on,
            ' while slope geometry and its image default off.
            MiaCartella.AggiungiParBoolean(2, "Add informations about the terrain types.", True)
        Else
            MiaCartella.AggiungiParBoolean(2, "Inserisci dati dei tipi di terreno.", True)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParBoolean(33, "Add informations about the forest types.", True)
        Else
            MiaCartella.AggiungiParBoolean(33, "Inserisci dati dei tipi di foresta.", True)
        End If


        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParBoolean(3, "Add informations about the slope geometry.", False)
        Else
            MiaCartella.AggiungiParBoolean(3, "Inserisci dettaglio del profilo.", False)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParBoolean(10, "Insert an image of the slope.", False)
        Else
            MiaCartella.AggiungiParBoolean(10, "Inserisci immagine del profilo.", False)
        End If

        '-------------
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella = MioRamo.AggiungiCartella("Blocks")
        Else
            MiaCartella = MioRamo.AggiungiCartella("Massi")
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Boolean 4 is the only entry in the blocks folder.
            MiaCartella.AggiungiParBoolean(4, "Add informations about the niches of detachment.", True)
        Else
            MiaCartella.AggiungiParBoolean(4, "Inserisci dati delle zone di distacco.", True)
        End If

        '-------------
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella = MioRamo.AggiungiCartella("Protection systems")
        Else
            MiaCartella = MioRamo.AggiungiCartella("Opere di difesa")
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Boolean 5 is the only entry in the protection-systems folder.
            MiaCartella.AggiungiParBoolean(5, "Add informations about the barriers.", True)
        Else
            MiaCartella.AggiungiParBoolean(5, "Inserisci dati delle barriere.", True)
        End If

        '-------------
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella = MioRamo.AggiungiCartella("Results")
        Else
            MiaCartella = MioRamo.AggiungiCartella("Risultati")
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Booleans 6 and 14 both default to True, so the longest-path details and image appear
            ' by default.
            MiaCartella.AggiungiParBoolean(6, "Add details about the longest path.", True)
        Else
            MiaCartella.AggiungiParBoolean(6, "Inserisci dettaglio della traiettoria più lunga.", True)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParBoolean(14, "Intert the image of the longest path.", True)
        Else
            MiaCartella.AggiungiParBoolean(14, "Inserisci immagine della traiettoria più lunga.", True)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParBoolean(7, "Add informations about the paths.", True)
        Else
            MiaCartella.AggiungiParBoolean(7, "Inserisci dati delle traiettorie calcolate.", True)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Boolean 30 defaults to False: the full numeric table of all paths is left out unless
            ' requested.
            MiaCartella.AggiungiParBoolean(30, "Add the table with numeric data about all paths.", False)
        Else
            MiaCartella.AggiungiParBoolean(30, "Inserisci tabella numerica con tutte le traiettorie.", False)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParBoolean(11, "Intert the image of the paths.", False)
        Else
            MiaCartella.AggiungiParBoolean(11, "Inserisci immagine delle traiettorie calcolate.", False)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Booleans 15 and 16 add the velocity and energy graphs, both off by default.
            MiaCartella.AggiungiParBoolean(15, "Insert the graph of translational velocity.", False)
        Else
            MiaCartella.AggiungiParBoolean(15, "Inserisci immagine della velocità delle traiettorie.", False)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParBoolean(16, "Insert the graph of translational kinetic energy.", False)
        Else
            MiaCartella.AggiungiParBoolean(16, "Inserisci immagine dell'energia delle traiettorie.", False)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Boolean 17 defaults to True and is followed by 20, 21 and 22 for its histogram 3D,
            ' isolines 3D and isolines 2D images. The same pattern repeats as 18 with 23..25 and
            ' 19 with 26..28. In each group only the 2D isoline image defaults to True.
            MiaCartella.AggiungiParBoolean(17, "Insert graphs of the maximum energy on the slope.", True)
        Else
            MiaCartella.AggiungiParBoolean(17, "Inserisci immagini dell'energia massima su pendio.", True)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' II1001 supplies boolean index 20 here, the same constant as in the general set; the
            ' two categories keep separate index ranges.
            MiaCartella.AggiungiParBoolean(Module1Glob.II1001, "Maximum energy on the slope: histogram 3D.", False)
        Else
            MiaCartella.AggiungiParBoolean(Module1Glob.II1001, "Immagine energia massima su pendio: istogramma 3D.", False)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParBoolean(21, "Maximum energy on the slope: isolines 3D.", False)
        Else
            MiaCartella.AggiungiParBoolean(21, "Immagine energia massima su pendio: isolinee 3D.", False)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParBoolean(22, "Maximum energy on the slope: isolines 2D.", True)
        Else
            MiaCartella.AggiungiParBoolean(22, "Immagine energia massima su pendio: isolinee 2D.", True)
        End If


        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Boolean 18 heads the height group, with 23, 24 and 25 as its three image variants.
            MiaCartella.AggiungiParBoolean(18, "Insert graphs of the height over the slope profile.", True)
        Else
            MiaCartella.AggiungiParBoolean(18, "Inserisci immagini dell'altezza massima su pendio.", True)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParBoolean(23, "Maximum height over the slope profile: histogram 3D.", False)
        Else
            MiaCartella.AggiungiParBoolean(23, "Immagine altezza massima su pendio: istogramma 3D.", False)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParBoolean(24, "Maximum height over the slope profile: isolines 3D.", False)
        Else
            MiaCartella.AggiungiParBoolean(24, "Immagine altezza massima su pendio: isolinee 3D.", False)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParBoolean(25, "Maximum height over the slope profile: isolines 2D.", True)
        Else
            MiaCartella.AggiungiParBoolean(25, "Immagine altezza massima su pendio: isolinee 2D.", True)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Boolean 19 heads the stop-zone group, with 26, 27 and 28 as its three image
            ' variants.
            MiaCartella.AggiungiParBoolean(19, "Insert graphs of the stop zones (path endpoint).", True)
        Else
            MiaCartella.AggiungiParBoolean(19, "Inserisci immagini dei massi fermi su pendio.", True)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParBoolean(26, "Stop zones (endpoints): histogram 3D.", False)
        Else
            MiaCartella.AggiungiParBoolean(26, "Immagine massi fermi su pendio: istogramma 3D.", False)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParBoolean(27, "Stop zones (endpoints): isolines 3D.", False)
        Else
            MiaCartella.AggiungiParBoolean(27, "Immagine massi fermi su pendio: isolinee 3D.", False)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParBoolean(28, "Stop zones (endpoints): isolines 2D.", True)
        Else
            MiaCartella.AggiungiParBoolean(28, "Immagine massi fermi su pendio: isolinee 2D.", True)
        End If

        '-------------
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' No new folder is created after the divider comment, so booleans 8, 12, 9, 13, 29 and
            ' 31 are also added to the Results folder.
            MiaCartella.AggiungiParBoolean(8, "Insert data collected by barriers.", True)
        Else
            MiaCartella.AggiungiParBoolean(8, "Inserisci statistiche barriere.", True)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParBoolean(12, "Insert barrier associated graphs.", True)
        Else
            MiaCartella.AggiungiParBoolean(12, "Inserisci immagini statistiche barriere.", True)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParBoolean(9, "Insert data collected by sections.", True)
        Else
            MiaCartella.AggiungiParBoolean(9, "Inserisci statistiche sezioni.", True)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParBoolean(13, "Insert section associated graphs.", True)
        Else
            MiaCartella.AggiungiParBoolean(13, "Inserisci immagini statistiche sezioni.", True)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParBoolean(29, "Insert data collected by terrain types.", True)
        Else
            MiaCartella.AggiungiParBoolean(29, "Inserisci statistiche tipologie di terreno.", True)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Boolean 31 defaults to True, like the other statistics switches grouped at the end
            ' of the Results folder.
            MiaCartella.AggiungiParBoolean(31, "Insert data collected by the entire analysis area.", True)
        Else
            MiaCartella.AggiungiParBoolean(31, "Inserisci statistiche impatti.", True)
        End If
        '-----------------

        Return MiaListaPar

    End Function

    ''' <summary>
    ''' Builds the calculation set under a fixed root title with two top-level branches. "General"
    ''' holds the execution folder, and "Faults" holds the pit and disabled-path folders. Booleans
    ''' use 0..4, integers 0..2 and doubles 0..6. Numbering continues across both branches: the pit
    ''' entries start at integer 2 and double 2, and the disabled-path booleans start at 2.
    ''' </summary>
    Friend Function GeneraParametriGlobaliDefaultCalcolo() As PrmParametri

        Dim MiaListaPar As New PrmParametri("Opzioni IS GeoMassi - Calcolo")
        Dim MiaCartella As PrmParCartella

        Dim MioRamo1 As PrmParRamo
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MioRamo1 = MiaListaPar.AggiungiRamo("General")
        Else
            MioRamo1 = MiaListaPar.AggiungiRamo("Generale")
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella = MioRamo1.AggiungiCartella("Execution")
        Else
            MiaCartella = MioRamo1.AggiungiCartella("Esecuzione")
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Booleans 0 and 1 default to parallel execution with no timeout.
            MiaCartella.AggiungiParBoolean(0, "Enable parallel execution.", True)
        Else
            MiaCartella.AggiungiParBoolean(0, "Permetti calcolo parallelo.", True)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParBoolean(1, "Set a timeout for parallel execution.", False)
        Else
            MiaCartella.AggiungiParBoolean(1, "Utilizza timeout per calcolo parallelo.", False)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Integer 0 validates 500..100000 via SE1002; the default 25000 lies inside that
            ' range.
            MiaCartella.AggiungiParIntegerConvalidaMinMax(0, "Timeout for parallel calculation (if enabled), in milliseconds.", Dimensione.SenzaDimensione, 25000, SE1002, 100000)
        Else
            MiaCartella.AggiungiParIntegerConvalidaMinMax(0, "Timeout per calcolo parallelo (se attivo), in millisecondi.", Dimensione.SenzaDimensione, 25000, SE1002, 100000)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Double 0 spans seven orders of magnitude, 1e-11..1e-4, with default 1e-7.
            MiaCartella.AggiungiParDoubleConvalidaMinMax(0, "Numeric accuracy.", Dimensione.SenzaDimensione, 0.0000001, 0.00000000001, 0.0001)
        Else
            MiaCartella.AggiungiParDoubleConvalidaMinMax(0, "Precisione numerica.", Dimensione.SenzaDimensione, 0.0000001, 0.00000000001, 0.0001)
        End If


        ' gestione istante di calcolo

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Double 4 has default 0 equal to its minimum, so the lowest value is also the
            ' starting one. It is tagged Dimensione.Tempo.
            MiaCartella.AggiungiParDoubleConvalidaMinMax(4, "Minimum time distance for intersection with limits.", Dimensione.Tempo, 0, 0, 1)
        Else
            MiaCartella.AggiungiParDoubleConvalidaMinMax(4, "Tempo minimo per intersezione con limiti.", Dimensione.Tempo, 0, 0, 1)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Double 5 defaults to NULLO (1e-6) and accepts NULLOPERRIMBALZO (1e-9) up to 0.001.
            ' Raising NULLO above 0.001 or below 1e-9 would put the default outside its own range.
            MiaCartella.AggiungiParDoubleConvalidaMinMax(5, "Minimum time distance for intersection with same element.", Dimensione.Tempo, NULLO, NULLOPERRIMBALZO, 0.001)
        Else
            MiaCartella.AggiungiParDoubleConvalidaMinMax(5, "Tempo minimo per intersezione con lo stesso elemento.", Dimensione.Tempo, NULLO, NULLOPERRIMBALZO, 0.001)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Double 6 uses a smaller default (1e-8) and lower bound (1e-11) than double 5, with
            ' the same upper bound of 0.001.
            MiaCartella.AggiungiParDoubleConvalidaMinMax(6, "Minimum time distance for intersection with another element.", Dimensione.Tempo, 0.00000001, 0.00000000001, 0.001)
        Else
            MiaCartella.AggiungiParDoubleConvalidaMinMax(6, "Tempo minimo per intersezione con altro elemento.", Dimensione.Tempo, 0.00000001, 0.00000000001, 0.001)
        End If


        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Double 1 bounds path duration to 1..1800, tagged Dimensione.Tempo, with default 600.
            MiaCartella.AggiungiParDoubleConvalidaMinMax(1, "Maximum timespan for a path.", Dimensione.Tempo, 600, 1, 1800)
        Else
            MiaCartella.AggiungiParDoubleConvalidaMinMax(1, "Massima durata possibile per una traiettoria.", Dimensione.Tempo, 600, 1, 1800)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Integer 1 defaults to 2000 within FO1001 (50)..10000.
            MiaCartella.AggiungiParIntegerConvalidaMinMax(1, "Maximum number of events in a path.", Dimensione.SenzaDimensione, 2000, Module1Glob.FO1001, 10000)
        Else
            MiaCartella.AggiungiParIntegerConvalidaMinMax(1, "Massimo numero di eventi registrabili per una traiettoria.", Dimensione.SenzaDimensione, 2000, Module1Glob.FO1001, 10000)
        End If

        ' MioRamo2 is a second branch on the root, alongside the "General" branch held by
        ' MioRamo1.
        Dim MioRamo2 As PrmParRamo
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MioRamo2 = MiaListaPar.AggiungiRamo("Faults")
        Else
            MioRamo2 = MiaListaPar.AggiungiRamo("Anomalie")
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella = MioRamo2.AggiungiCartella("Pits")
        Else
            MiaCartella = MioRamo2.AggiungiCartella("Buche")
        End If


        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' The pit test uses integer 2 (2..10 events, default 4), double 2 (a Lunghezza of
            ' 5..50, default 20) and double 3 (a Tempo of 0.01..1, default 0.1).
            MiaCartella.AggiungiParIntegerConvalidaMinMax(2, "Number of events to be checked to define a pit.", Dimensione.SenzaDimensione, 4, 2, 10)
        Else
            MiaCartella.AggiungiParIntegerConvalidaMinMax(2, "Numero di eventi da controllare per definire una buca.", Dimensione.SenzaDimensione, 4, 2, 10)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParDoubleConvalidaMinMax(2, "Maximum distance between events to define a pit (horizontal plane).", Dimensione.Lunghezza, 20, 5, 50)
        Else
            MiaCartella.AggiungiParDoubleConvalidaMinMax(2, "Distanza massima tra gli eventi per definire una buca (piano orizzontale).", Dimensione.Lunghezza, 20, 5, 50)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParDoubleConvalidaMinMax(3, "Maximum time distance between events to define a pit.", Dimensione.Tempo, 0.1, 0.01, 1)
        Else
            MiaCartella.AggiungiParDoubleConvalidaMinMax(3, "Tempo massimo tra gli eventi per definire una buca.", Dimensione.Tempo, 0.1, 0.01, 1)
        End If


        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella = MioRamo2.AggiungiCartella("Disabled Paths")
        Else
            MiaCartella = MioRamo2.AggiungiCartella("Traiettorie disattive")
        End If


        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Booleans 2 and 3 default to True and boolean 4 to False: paths with a numeric error
            ' or leaving the lower limit are disabled by default, while those leaving a lateral
            ' limit are not.
            MiaCartella.AggiungiParBoolean(2, "Disables trajectories that contain a numeric error.", True)
        Else
            MiaCartella.AggiungiParBoolean(2, "Disattiva le traiettorie che contengono un errore di calcolo.", True)
        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParBoolean(3, "Deactivates the trajectories that go outside the field limits (lower).", True)
        Else
            MiaCartella.AggiungiParBoolean(3, "Disattiva le traiettorie che escono dal campo di analisi (limite inferiore).", True)
        End If


        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MiaCartella.AggiungiParBoolean(4, "Deactivates the trajectories that go outside the field limits (lateral).", False)
        Else
            MiaCartella.AggiungiParBoolean(4, "Disattiva le traiettorie che escono dal campo di analisi (limiti laterali).", False)
        End If


        Return MiaListaPar

    End Function

    ''' <summary>
    ''' Applies the same test as the generators but to the lc argument instead of g_dp.CodiceLingua.
    ''' For example, lin_txt_("Colore", "Color", "EN") returns "Color", while an lc of "en-US" or
    ''' "it" returns "Colore".
    ''' </summary>
    Public Function lin_txt_(ByVal str_it As String, ByVal str_en As String, ByVal lc As String) As String
        If String.Compare(lc, "en", True) = 0 Then
            Return str_en
        Else
            Return str_it
        End If
    End Function

#End Region 'Parametri globali

#Region "Enumerazioni"

    ''' <summary>
    ''' Values are numbered explicitly from 0 to 4, so each member keeps its integer value if the
    ''' order of declaration changes.
    ''' </summary>
    Friend Enum ColoreTraiettorie
        Normale = 0
        Velocita = 1
        Energia = 2
        DistanzaOrigine = 3
        TipoMoto = 4
    End Enum

    ''' <summary>
    ''' Values are numbered explicitly from 0 to 5 with no gaps.
    ''' </summary>
    Friend Enum ColoreTriangoli
        Normale = 0
        Velocita = 1
        Energia = 2
        Altezza = 3
        MassiTransitati = 4
        MassiFermi = 5
    End Enum

    Friend Enum DisegnoRisultatiVersante
        Nessuno = 0
        RisultatiTri = 1
        RisultatiIso = 2
    End Enum

    Friend Enum DisegnoVersante
        TipoTerreno = 0
        TipoForesta = 1
        Monocromatico = 2
        PerQuota = 3
    End Enum

    ''' <summary>
    ''' Each base member is a distinct power of two, so any combination can be stored in one value.
    ''' Punti = 1 Or 4 Or 2 Or 8 = 15, Polilinee = 16 Or 64 = 80, Poligoni = 32 Or 128 = 160, and
    ''' Tutto = 15 Or 80 Or 160 = 255. A single kind is tested with (value And Punto3) &lt;&gt; 0.
    ''' Renumbering a base member changes every composite built from it.
    ''' </summary>
    <Serializable()> <Flags()> Public Enum ElementiShapefile
        Nessuno = 0
        Punto2 = 1
        MultiPunto2 = 2
        Punto3 = 4
        MultiPunto3 = 8
        Polilinea2 = 16
        Poligono2 = 32
        Polilinea3 = 64
        Poligono3 = 128
        Punti = Punto2 Or Punto3 Or MultiPunto2 Or MultiPunto3
        Polilinee = Polilinea2 Or Polilinea3
        Poligoni = Poligono2 Or Poligono3
        Tutto = Punti Or Polilinee Or Poligoni
    End Enum

    ''' <summary>
    ''' Two explicitly numbered values, 0 and 1.
    ''' </summary>
    Friend Enum ModelloRimbalzo
        KtKn = 0
        CRSP = 1
    End Enum

    Friend Enum ModelloRotoScivolamento
        Scorrimento = 0
        Rotolamento = 1
    End Enum

    ''' <summary>
    ''' Nessuno = 0 is the value an unset OrigineDati field holds, since 0 is the default of any
    ''' enum variable.
    ''' </summary>
    Friend Enum OrigineDati
        Nessuno = 0
        DaASC = 1
        DaSTL = 2
        DaXYZ = 3
    End Enum

    ''' <summary>
    ''' As with OrigineDati, Nessuno = 0 is what an uninitialised variable of this type holds.
    ''' </summary>
    Friend Enum TipoAnalisiStatistica
        Nessuno = 0
        PerMasso = 1
        PerEvento = 2
    End Enum

    ''' <summary>
    ''' Entrambi = 2 is a separate value, not a combination of the other two, since this enum is not
    ''' marked with Flags.
    ''' </summary>
    Friend Enum TipoArrestoMasso
        VelocitaMin = 0
        EnergiaMin = 1
        Entrambi = 2
    End Enum

    Friend Enum TipoBarriera
        Anelastica = 0
        Elastica = 1
        Personalizzata = 2
    End Enum

    Friend Enum TipoDistacco
        Punto = 0
        Segmento = 1
    End Enum

    ''' <summary>Categorie di g_dp.ParGlo, nell'ordine dato a EstDatiProgramma.</summary>
    Friend Enum eGruppo
        Generale = 0
        Relazione = 1
        Calcolo = 2
    End Enum

    ''' <summary>Indici di ParBoolean della categoria generale (GeneraParametriGlobaliDefaultGenerali).</summary>
    Friend Enum eGeneraleB
        ''' <summary>
        ''' Maximized = 0 is the "Open the main window fullscreen" boolean, and LockFormResolution =
        ''' 2 is "Resize fonts when application starts". MoveRaster follows II1001, so it is boolean
        ''' 20, "Save As ... rename results file".
        ''' </summary>
        Maximized = 0
        LockFormResolution = 2
        MoveRaster = II1001
    End Enum

    ''' <summary>Indici di ParColor della categoria generale usati per i nuovi elementi.</summary>
    Friend Enum eGeneraleC
        ''' <summary>
        ''' ZdColor and ZdColorS are the two regular colours of the detachment-niche folder (2 and
        ''' 15). BaColor is colour 18, the Sections colour. The four BaColorRes… members are the
        ''' barrier colours 1, 12, 13 and 14.
        ''' </summary>
        ZdColor = 2
        ZdColorS = 15
        BaColor = 18
        BaColorRes = 1
        BaColorMRes = 12
        BaColorResS = 13
        BaColorMResS = 14
    End Enum

    ''' <summary>Colori dei nuovi tipi di terreno (ideg1-4) e delle nuove zone di distacco (indacc, indmo), ParColor della categoria generale.</summary>
    Friend Enum colpar
        ''' <summary>
        ''' indacc and indmo carry the same values as eGeneraleC.ZdColor and ZdColorS, so both enums
        ''' must change together if those colours are renumbered.
        ''' </summary>
        indacc = 2
        indmo = 15
        ideg1 = 43
        ideg2 = 44
        ideg3 = 45
        ideg4 = 46
    End Enum

    ''' <summary>
    ''' JJ is sealed and contains only the nested JXR enum, so it is used as a namespace for that
    ''' enum.
    ''' </summary>
    Friend NotInheritable Class JJ
        ''' <summary>Indici di ParColor della categoria generale.</summary>
        Friend Enum JXR
            ''' <summary>
            ''' This value is the same 18 that eGeneraleC.BaColor gives.
            ''' </summary>
            COLORI_SEZIONE_DEFAULT = 18
        End Enum
    End Class

    ''' <summary>
    ''' Tipologia di relazione, ParInteger(0) delle opzioni della relazione: personalizzata, estesa, ridotta.
    ''' </summary>
    Friend Enum TipoRelParametri
        ''' <summary>
        ''' The three values match the 0..2 range validated for integer 0 of the report set, whose
        ''' default 0 is Custom.
        ''' </summary>
        Custom = 0
        Default3 = 1
        Default4 = 2
    End Enum

    Friend Enum TipoSelezioneTriangolo
        ''' <summary>
        ''' Three explicitly numbered values, 0 to 2.
        ''' </summary>
        VerticiInclusi = 0
        BaricentroIncluso = 1
        AlmenoUnVertice = 2
    End Enum

    Friend Enum VerificaBarriera
        ''' <summary>
        ''' Nessuna = 0 is the value a variable of this type holds until it is assigned.
        ''' </summary>
        Nessuna = 0
        MelDaEnergia = 1
        MelDaVelocita = 2
    End Enum

#End Region 'Enumerazioni

End Module
