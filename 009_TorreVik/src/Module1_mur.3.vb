' Builds the default configuration tree for the wall module: one collection of named branches and
' folders holding numbered parameters. Each parameter has a label, a default and, for some, bounds
' or a list of choices. Every label is written three times, and g_dp.CodiceLingua picks which text
' is stored; the parameter numbers, kinds and defaults are identical in all three branches.
' Control runs straight down a single function. The variables holding the current branch,
' sub-branch and folder decide where each later call lands, so moving a block changes the nesting
' of the tree. Apart from g_dp.CodiceLingua, the function reads no stored values; it only builds
' and returns the collection.
Option Compare Text

Imports MideVan
Imports MideVan.PrgFunzioni
Imports MideVan.OggettoEST
Imports MideVan.UMis
Imports MideVan.PrgMat
Imports MideVan.PrgSteel
Imports MideVan.UtilFEM
Imports IS_Esterni.c_s_FEM
Imports IS_Esterni
Imports MideVan.UtilTecn

Partial Module Module1_mur


#Region "Parametri configurazione"

    ''' <summary>
    ''' Returns a new collection filled with factory defaults on each call. The number passed first
    ''' to each AggiungiPar call is what stays constant across the three language branches. Within
    ''' each kind of parameter (double, boolean, color, string choice) every number used here is
    ''' different, so a new parameter should take a number its kind does not yet use. There are
    ''' gaps: doubles skip 6 and 19, and booleans use only 0, 1, 2, 11, 14 and 20.
    ''' </summary>
    Private Function CreaParametriDefault_Generali() As PrmParametri

        ' Holds the folder that the following AggiungiPar calls fill. It is reassigned at the
        ' start of each section, so a call placed after the wrong reassignment lands in the wrong
        ' folder.
        Dim cartella As PrmParCartella

        '' The collection (to be returned)
        Dim Collezione As PrmParametri

        ' Under Option Compare Text this string comparison ignores case, so "EN" or "Fr" also
        ' match. Any code other than en or fr falls to the Italian Else branch. The same three-way
        ' test is repeated before every block below, so all labels added by one call come from one
        ' language.
        If g_dp.CodiceLingua = "en" Then
            Collezione = New PrmParametri("Options for Walls")
        ElseIf g_dp.CodiceLingua = "fr" Then
            Collezione = New PrmParametri("Options pour les murs")
        Else
            Collezione = New PrmParametri("Opzioni Muri")
        End If

        ' Holds the current top-level branch. Folders are added to whichever branch was assigned
        ' here last, which is why the Soil, Loads and Charts folders further down end up inside
        ' the Drawing branch.
        Dim ramo As PrmParRamo

        'User Interface
        If g_dp.CodiceLingua = "en" Then
            ' The branch is created first and its first folder is created on the branch just
            ' returned, so the two assignments must stay in this order.
            ramo = Collezione.AggiungiRamo("User Interface")
            cartella = ramo.AggiungiCartella("General")
        ElseIf g_dp.CodiceLingua = "fr" Then
            ramo = Collezione.AggiungiRamo("Interface utilisateur")
            cartella = ramo.AggiungiCartella("Général")
        Else
            ramo = Collezione.AggiungiRamo("Interfaccia Utente")
            cartella = ramo.AggiungiCartella("Generale")
        End If
        '
        Dim sottoRamo As PrmParRamo
        If g_dp.CodiceLingua = "en" Then
            ' The choices are a string array, and the last argument is the position of the default
            ' in it: 0 preselects "Automatic" (Automatico in the Italian branch). The three
            ' language names are left untranslated in every branch. The other string-choice
            ' numbers in this file are 3 and 5, so 1 is unique for its kind.
            cartella.AggiungiParIndiceStringa(1, "Start language", New String() {"Automatic", "Italiano", "English", "Français"}, 0)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParIndiceStringa(1, "Langue de départ", New String() {"Automatic", "Italiano", "English", "Français"}, 0)
        Else
            cartella.AggiungiParIndiceStringa(1, "Lingua all'avvio", New String() {"Automatico", "Italiano", "English", "Français"}, 0)
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            ' Number 14 is used here for a boolean and also appears below as a double and as a
            ' color. The numbers are kept distinct only within one kind of parameter.
            cartella.AggiungiParBoolean(14, "Allow parallel processing.", True)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParBoolean(14, "Autoriser le traitement en parallèle.", True)
        Else
            cartella.AggiungiParBoolean(14, "Permetti calcolo parallelo.", True)
        End If


        'Disegno
        If g_dp.CodiceLingua = "en" Then
            ' ramo now points to the Drawing branch. Until the Design branch is assigned, every
            ' ramo.AggiungiCartella call nests here.
            ramo = Collezione.AggiungiRamo("Drawing")
            cartella = ramo.AggiungiCartella("Sections")
        ElseIf g_dp.CodiceLingua = "fr" Then
            ramo = Collezione.AggiungiRamo("Dessin")
            cartella = ramo.AggiungiCartella("Sections")
        Else
            ramo = Collezione.AggiungiRamo("Disegno")
            cartella = ramo.AggiungiCartella("Sezioni")
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            ' The ConvalidaMin variant takes a default (0.04) followed by a lower bound (0.001).
            ' Dimensione.Nessuna marks a pure number, unlike the values tagged
            ' Dimensione.Lunghezza further down.
            cartella.AggiungiParDoubleConvalidaMin(0, "Dimension's text font heigth factor.", Dimensione.Nessuna, 0.04, 0.001)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParDoubleConvalidaMin(0, "Facteur de hauteur de la police du texte des cotes.", Dimensione.Nessuna, 0.04, 0.001)
        Else
            cartella.AggiungiParDoubleConvalidaMin(0, "Coefficiente per dimensione testi quote.", Dimensione.Nessuna, 0.04, 0.001)
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            ' Same pattern with default 0.06 and floor 0.002. The property text factor therefore
            ' starts at 1.5 times the dimension text factor (0.06 / 0.04), and its floor is twice
            ' as high (0.002 / 0.001).
            cartella.AggiungiParDoubleConvalidaMin(1, "Properties's text font heigth factor.", Dimensione.Nessuna, 0.06, 0.002)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParDoubleConvalidaMin(1, "Facteur de hauteur de la police du texte.", Dimensione.Nessuna, 0.06, 0.002)
        Else
            cartella.AggiungiParDoubleConvalidaMin(1, "Coefficiente per dimensione testi proprietà.", Dimensione.Nessuna, 0.06, 0.002)
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            ' This folder also holds a double numbered 0 and a color numbered 0. That is possible
            ' because the numbers only need to differ within one kind.
            cartella.AggiungiParBoolean(0, "Arrange dimensions' text.", True)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParBoolean(0, "Adapter le texte des cotes.", True)
        Else
            cartella.AggiungiParBoolean(0, "Adatta testi quote.", True)
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            cartella.AggiungiParBoolean(1, "Display vertices' indices.", False)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParBoolean(1, "Afficher les index des sommets.", False)
        Else
            cartella.AggiungiParBoolean(1, "Disegna la numerazione dei vertici.", False)
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            ' Named System.Drawing colors such as AliceBlue are fully opaque defaults.
            cartella.AggiungiParColor(0, "Color of the sections.", Color.AliceBlue)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParColor(0, "Couleur des sections.", Color.AliceBlue)
        Else
            cartella.AggiungiParColor(0, "Colore sezioni.", Color.AliceBlue)
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            ' FromArgb takes alpha first, so 255 makes the color opaque; red 206, green 255 and
            ' blue 206 give a pale green. The property text color below starts from the same
            ' value.
            cartella.AggiungiParColor(1, "Color of the text in sections' list.", Color.FromArgb(255, 206, 255, 206))
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParColor(1, "Couleur du texte dans la liste des sections.", Color.FromArgb(255, 206, 255, 206))
        Else
            cartella.AggiungiParColor(1, "Colore testi in liste sezioni.", Color.FromArgb(255, 206, 255, 206))
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            cartella.AggiungiParColor(2, "Color of the texts for properties.", Color.FromArgb(255, 206, 255, 206))
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParColor(2, "Couleur des textes pour les propriétés.", Color.FromArgb(255, 206, 255, 206))
        Else
            cartella.AggiungiParColor(2, "Colore testi proprietà.", Color.FromArgb(255, 206, 255, 206))
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            ' Color 3 closes the run 0 to 3 used by the Sections folder; colors 4 to 6 are
            ' assigned later, in the reinforcement Graphics folder.
            cartella.AggiungiParColor(3, "Color for additional informations.", Color.Red)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParColor(3, "Couleur pour informations supplémentaires.", Color.Red)
        Else
            cartella.AggiungiParColor(3, "Colore per indicazioni e infomazioni aggiuntive.", Color.Red)
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            ' Booleans 0, 1 and 2 all live in this Sections folder. The other boolean numbers (11,
            ' 14, 20) are spread over other folders.
            cartella.AggiungiParBoolean(2, "Automatically center sections.", True)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParBoolean(2, "Centrer automatiquement les sections.", True)
        Else
            cartella.AggiungiParBoolean(2, "Centra le sezioni automaticamente.", True)
        End If

        'Terreno
        If g_dp.CodiceLingua = "en" Then
            ' ramo still points to Drawing, so Soil becomes a sibling folder of Sections, not a
            ' new branch.
            cartella = ramo.AggiungiCartella("Soil")
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella = ramo.AggiungiCartella("Sol")
        Else
            cartella = ramo.AggiungiCartella("Terreno")
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            ' Back soil and front soil get distinct opaque defaults (255,204,153 and 120,255,120),
            ' numbered 7 and 8.
            cartella.AggiungiParColor(7, "Color of back soil.", Color.FromArgb(255, 255, 204, 153))
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParColor(7, "Couleur du sol, arrière.", Color.FromArgb(255, 255, 204, 153))
        Else
            cartella.AggiungiParColor(7, "Colore terreno di monte.", Color.FromArgb(255, 255, 204, 153))
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            cartella.AggiungiParColor(8, "Color of front soil.", Color.FromArgb(255, 120, 255, 120))
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParColor(8, "Couleur du sol, avant.", Color.FromArgb(255, 120, 255, 120))
        Else
            cartella.AggiungiParColor(8, "Colore terreno di valle.", Color.FromArgb(255, 120, 255, 120))
        End If

        'Carichi
        If g_dp.CodiceLingua = "en" Then
            ' Another sibling folder under Drawing. cartella is replaced, so the Soil folder
            ' receives nothing more.
            cartella = ramo.AggiungiCartella("Loads")
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella = ramo.AggiungiCartella("Charges")
        Else
            cartella = ramo.AggiungiCartella("Carichi")
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            ' AggiungiParDouble takes only a default, here 1.0, with no bounds, unlike the
            ' Convalida variants used for the text factors.
            cartella.AggiungiParDouble(16, "Graphic scale.", Dimensione.Nessuna, 1.0)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParDouble(16, "Échelle graphique.", Dimensione.Nessuna, 1.0)
        Else
            cartella.AggiungiParDouble(16, "Scala carichi.", Dimensione.Nessuna, 1.0)
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            ' Boolean 20 defaults to False, so labels start out not arranged in a column.
            cartella.AggiungiParBoolean(20, "Labels in column", False)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParBoolean(20, "Étiquettes en colonne", False)
        Else
            cartella.AggiungiParBoolean(20, "Etichette in colonna", False)
        End If

        'Grafici
        If g_dp.CodiceLingua = "en" Then
            cartella = ramo.AggiungiCartella("Charts")
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella = ramo.AggiungiCartella("Graphiques")
        Else
            cartella = ramo.AggiungiCartella("Grafici")
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            ' The two text heights, 0.4 for the monitor and 0.6 for the report, are unitless like
            ' the factors in Sections. Only the frame margin below is tagged as a length.
            cartella.AggiungiParDouble(17, "Text heigth - monitor", Dimensione.Nessuna, 0.4)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParDouble(17, "Hauteur du texte - moniteur", Dimensione.Nessuna, 0.4)
        Else
            cartella.AggiungiParDouble(17, "Altezze testi - a monitor", Dimensione.Nessuna, 0.4)
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            cartella.AggiungiParDouble(18, "Text heigth - report", Dimensione.Nessuna, 0.6)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParDouble(18, "Hauteur du texte - rapport", Dimensione.Nessuna, 0.6)
        Else
            cartella.AggiungiParDouble(18, "Altezze testi - in relazione", Dimensione.Nessuna, 0.6)
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            ' Dimensione.Lunghezza tags the default 20.0 as a length. The unit it is measured in
            ' is not set in this function.
            cartella.AggiungiParDouble(4, "Chart frame margin.", Dimensione.Lunghezza, 20.0)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParDouble(4, "Marge du cadre des graphiques.", Dimensione.Lunghezza, 20.0)
        Else
            cartella.AggiungiParDouble(4, "Margine del riquadro dei grafici.", Dimensione.Lunghezza, 20.0)
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            ' Fill and line colors come in pairs with consecutive numbers, and the fill always
            ' takes the lower one. The Charts folder uses every color number from 9 to 26, but not
            ' in the order the pairs appear here.
            cartella.AggiungiParColor(9, "Color for bending sf (fill)", Color.FromArgb(255, 230, 230, 230))
            cartella.AggiungiParColor(10, "Color for bending sf (line)", Color.DarkGray)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParColor(9, "Couleur pour cs flexion (repliement)", Color.FromArgb(255, 230, 230, 230))
            cartella.AggiungiParColor(10, "Couleur pour cs flexion (lignes)", Color.DarkGray)
        Else
            cartella.AggiungiParColor(9, "Colore fs flessione (riempimento)", Color.FromArgb(255, 230, 230, 230))
            cartella.AggiungiParColor(10, "Colore fs flessione (bordo)", Color.DarkGray)
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            ' The shear pair takes 23 and 24 even though it sits between the bending pair (9, 10)
            ' and the moment pair (11, 12). Color numbers therefore do not follow the order in
            ' which the parameters are added.
            cartella.AggiungiParColor(23, "Color shear sf (fill)", Color.FromArgb(255, 230, 230, 230))
            cartella.AggiungiParColor(24, "Color shear sf (line)", Color.DarkGray)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParColor(23, "Couleur pour cs tranchant (repliement)", Color.FromArgb(255, 230, 230, 230))
            cartella.AggiungiParColor(24, "Couleur pour cs tranchant (lignes)", Color.DarkGray)
        Else
            cartella.AggiungiParColor(23, "Colore fs taglio (riempimento)", Color.FromArgb(255, 230, 230, 230))
            cartella.AggiungiParColor(24, "Colore fs taglio (bordo)", Color.DarkGray)
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            ' Stress uses DarkGray for both fill and line. Bending and shear above use a light
            ' gray fill (230,230,230) with a DarkGray line.
            cartella.AggiungiParColor(25, "Color stress sf (fill)", Color.DarkGray)
            cartella.AggiungiParColor(26, "Color stress sf (line)", Color.DarkGray)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParColor(25, "Couleur pour cs contraintes (repliement)", Color.DarkGray)
            cartella.AggiungiParColor(26, "Couleur pour cs contraintes (lignes)", Color.DarkGray)
        Else
            cartella.AggiungiParColor(25, "Colore fs tensioni (riempimento)", Color.DarkGray)
            cartella.AggiungiParColor(26, "Colore fs tensioni (bordo)", Color.DarkGray)
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            ' From here to axial force, each pair uses one color for both fill and line.
            cartella.AggiungiParColor(11, "Color bending (fill)", Color.DarkViolet)
            cartella.AggiungiParColor(12, "Color bending (line)", Color.DarkViolet)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParColor(11, "Couleur pour flexion (repliement)", Color.DarkViolet)
            cartella.AggiungiParColor(12, "Couleur pour flexion (lignes)", Color.DarkViolet)
        Else
            cartella.AggiungiParColor(11, "Colore momento (riempimento)", Color.DarkViolet)
            cartella.AggiungiParColor(12, "Colore momento (bordo)", Color.DarkViolet)
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            cartella.AggiungiParColor(13, "Colore shear (fill)", Color.FromArgb(255, 192, 23, 90))
            cartella.AggiungiParColor(14, "Colore shear (line)", Color.FromArgb(255, 192, 23, 90))
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParColor(13, "Couleur pour tranchant (repliement)", Color.FromArgb(255, 192, 23, 90))
            cartella.AggiungiParColor(14, "Couleur pour tranchant (lignes)", Color.FromArgb(255, 192, 23, 90))
        Else
            cartella.AggiungiParColor(13, "Colore taglio (riempimento)", Color.FromArgb(255, 192, 23, 90))
            cartella.AggiungiParColor(14, "Colore taglio (bordo)", Color.FromArgb(255, 192, 23, 90))
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            cartella.AggiungiParColor(15, "Color axial force (fill)", Color.FromArgb(255, 250, 200, 50))
            cartella.AggiungiParColor(16, "Color axial force (line)", Color.FromArgb(255, 250, 200, 50))
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParColor(15, "Couleur effort normal (repliement)", Color.FromArgb(255, 250, 200, 50))
            cartella.AggiungiParColor(16, "Couleur effort normal (lignes)", Color.FromArgb(255, 250, 200, 50))
        Else
            cartella.AggiungiParColor(15, "Colore sforzo normale (riempimento)", Color.FromArgb(255, 250, 200, 50))
            cartella.AggiungiParColor(16, "Colore sforzo normale (bordo)", Color.FromArgb(255, 250, 200, 50))
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            ' Forces, pressures and seepage use a different line color from their fill, e.g. a Red
            ' line over an OrangeRed fill.
            cartella.AggiungiParColor(17, "Color forces (fill)", Color.OrangeRed)
            cartella.AggiungiParColor(18, "Color forces (line)", Color.Red)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParColor(17, "Couleur forces (repliement)", Color.OrangeRed)
            cartella.AggiungiParColor(18, "Couleur forces (lignes)", Color.Red)
        Else
            cartella.AggiungiParColor(17, "Colore forze (riempimento)", Color.OrangeRed)
            cartella.AggiungiParColor(18, "Colore forze (bordo)", Color.Red)
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            cartella.AggiungiParColor(19, "Color pressures (fill)", Color.LightGreen)
            cartella.AggiungiParColor(20, "Color pressures (line)", Color.Green)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParColor(19, "Couleur pressions (repliement)", Color.LightGreen)
            cartella.AggiungiParColor(20, "Couleur pressions (lignes)", Color.Green)
        Else
            cartella.AggiungiParColor(19, "Colore pressioni (riempimento)", Color.LightGreen)
            cartella.AggiungiParColor(20, "Colore pressioni (bordo)", Color.Green)
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            ' The seepage fill is an opaque blue (0,140,198) with a Blue line. Numbers 21 and 22
            ' are the last of the 9 to 26 color run in this folder.
            cartella.AggiungiParColor(21, "Color hydraulic seepage forces (fill)", Color.FromArgb(255, 0, 140, 198))
            cartella.AggiungiParColor(22, "Color hydraulic seepage forces (line)", Color.Blue)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParColor(21, "Couleur sous-pression hydrostatique (repliement)", Color.FromArgb(255, 0, 140, 198))
            cartella.AggiungiParColor(22, "Couleur sous-pression hydrostatique (lignes)", Color.Blue)
        Else
            cartella.AggiungiParColor(21, "Colore sottopressioni idrauliche (riempimento)", Color.FromArgb(255, 0, 140, 198))
            cartella.AggiungiParColor(22, "Colore sottopressioni idrauliche (bordo)", Color.Blue)
        End If

        'Armature
        If g_dp.CodiceLingua = "en" Then
            ' The sub-branch is added under ramo, which still points to Drawing. sottoRamo
            ' receives the next three folders while ramo itself is left unchanged.
            sottoRamo = ramo.AggiungiRamo("Reinforcements")
        ElseIf g_dp.CodiceLingua = "fr" Then
            sottoRamo = ramo.AggiungiRamo("Armatures")
        Else
            sottoRamo = ramo.AggiungiRamo("Armatura")
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            ' From here cartella comes from sottoRamo, so Exploded view, Graphics and Dimensions
            ' sit one level deeper than Soil, Loads and Charts.
            cartella = sottoRamo.AggiungiCartella("Exploded view")
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella = sottoRamo.AggiungiCartella("Vue éclatée")
        Else
            cartella = sottoRamo.AggiungiCartella("Esplosi")
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            ' Doubled quotes inside the VB literal become single quote marks in the label, giving
            ' Distance "Wall" - "Exploded elements".
            cartella.AggiungiParDouble(5, "Distance ""Wall"" - ""Exploded elements"".", Dimensione.Lunghezza, 100.0)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParDouble(5, "Distance ""Mur"" - ""parties explosé"".", Dimensione.Lunghezza, 100.0)
        Else
            cartella.AggiungiParDouble(5, "Distanza ""Muro"" - ""Esplosi"".", Dimensione.Lunghezza, 100.0)
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            ' Stem and footing values come in pairs. The spacing between groups is 50.0 for the
            ' stem and 30.0 for the footing (numbers 2 and 3). The spacing between bars within a
            ' group is 5.0 for both (numbers 10 and 11).
            cartella.AggiungiParDouble(2, "Distance between groups (stem).", Dimensione.Lunghezza, 50.0)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParDouble(2, "Distance entre les groupes (voile).", Dimensione.Lunghezza, 50.0)
        Else
            cartella.AggiungiParDouble(2, "Distanza tra i gruppi (muro).", Dimensione.Lunghezza, 50.0)
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            cartella.AggiungiParDouble(10, "Distance between bars of the same group (stem).", Dimensione.Lunghezza, 5.0)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParDouble(10, "Distance entre les barres du même groupe (voile).", Dimensione.Lunghezza, 5.0)
        Else
            cartella.AggiungiParDouble(10, "Distanza tra i ferri dello stesso gruppo (muro).", Dimensione.Lunghezza, 5.0)
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            cartella.AggiungiParDouble(3, "Distance between groups (footing).", Dimensione.Lunghezza, 30.0)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParDouble(3, "Distance entre les groupes (semelle).", Dimensione.Lunghezza, 30.0)
        Else
            cartella.AggiungiParDouble(3, "Distanza tra i gruppi (fondazione).", Dimensione.Lunghezza, 30.0)
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            cartella.AggiungiParDouble(11, "Distance between bars of the same group (footing).", Dimensione.Lunghezza, 5.0)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParDouble(11, "Distance entre les barres du même groupe (semelle).", Dimensione.Lunghezza, 5.0)
        Else
            cartella.AggiungiParDouble(11, "Distanza tra i ferri dello stesso gruppo (fondazione).", Dimensione.Lunghezza, 5.0)
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            ' A second folder under the reinforcement sub-branch, replacing Exploded view as the
            ' target of the calls that follow.
            cartella = sottoRamo.AggiungiCartella("Graphics")
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella = sottoRamo.AggiungiCartella("Graphique")
        Else
            cartella = sottoRamo.AggiungiCartella("Grafica")
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            ' Color numbers 4 to 6 fill the gap between the Sections colors (0 to 3) and the Soil
            ' colors (7, 8).
            cartella.AggiungiParColor(4, "Color for Exploded elements.", Color.Lime)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParColor(4, "Couleur pour les éléments éclatés.", Color.Lime)
        Else
            cartella.AggiungiParColor(4, "Colore Esplosi.", Color.Lime)
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            cartella.AggiungiParColor(5, "Color Bars.", Color.Violet)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParColor(5, "Couleur pour les Barres.", Color.Violet)
        Else
            cartella.AggiungiParColor(5, "Colore Ferri.", Color.Violet)
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            cartella.AggiungiParColor(6, "Color for selected Bars.", Color.Red)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParColor(6, "Couleur pour les barres sélectionnées.", Color.Red)
        Else
            cartella.AggiungiParColor(6, "Colore Ferri selezionati.", Color.Red)
        End If

        'Quote
        If g_dp.CodiceLingua = "en" Then
            ' Still under sottoRamo: this is the third and last folder of the reinforcement
            ' sub-branch.
            cartella = sottoRamo.AggiungiCartella("Dimensions")
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella = sottoRamo.AggiungiCartella("Cotes")
        Else
            cartella = sottoRamo.AggiungiCartella("Quote")
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            ' Bar text heights are tagged as lengths with default 5.0. The text factors and chart
            ' text heights above are unitless.
            cartella.AggiungiParDouble(7, "Heigth of bars' dimensions text.", Dimensione.Lunghezza, 5.0)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParDouble(7, "Hauteur du texte des cotes des barres.", Dimensione.Lunghezza, 5.0)
        Else
            cartella.AggiungiParDouble(7, "Altezza testo quote ferri.", Dimensione.Lunghezza, 5.0)
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            cartella.AggiungiParDouble(9, "Heigth of bars' title text.", Dimensione.Lunghezza, 5.0)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParDouble(9, "Hauteur du texte du titre des barres.", Dimensione.Lunghezza, 5.0)
        Else
            cartella.AggiungiParDouble(9, "Altezza testo Titolo ferri.", Dimensione.Lunghezza, 5.0)
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            ' Number 8 is added after number 9, so within a folder the order of numbers carries no
            ' meaning.
            cartella.AggiungiParDouble(8, "Distance Title shape - bar.", Dimensione.Lunghezza, 10.0)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParDouble(8, "Distance Titre de forme - barre.", Dimensione.Lunghezza, 10.0)
        Else
            cartella.AggiungiParDouble(8, "Distanza Titolo forma - ferro.", Dimensione.Lunghezza, 10.0)
        End If

        'Progetto
        If g_dp.CodiceLingua = "en" Then
            ' ramo is reassigned to the Design branch, which ends the Drawing branch. sottoRamo is
            ' not used again in this function.
            ramo = Collezione.AggiungiRamo("Design")
            cartella = ramo.AggiungiCartella("Diameters")
        ElseIf g_dp.CodiceLingua = "fr" Then
            ramo = Collezione.AggiungiRamo("Conception")
            cartella = ramo.AggiungiCartella("Diamètres")
        Else
            ramo = Collezione.AggiungiRamo("Progetto")
            cartella = ramo.AggiungiCartella("Diametri")
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            ' The diameters are unitless doubles whose unit exists only in the label text ([mm]).
            ' They are not tagged as lengths like the spacings in the reinforcement folders.
            cartella.AggiungiParDouble(12, "Skin bars [mm].", Dimensione.Nessuna, 12.0)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParDouble(12, "Barres de peau [mm].", Dimensione.Nessuna, 12.0)
        Else
            cartella.AggiungiParDouble(12, "Ferri di pelle [mm].", Dimensione.Nessuna, 12.0)
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            ' The three strength-bar diameters rise 14, 18, 22 under numbers 13 to 15, above the
            ' 12.0 skin bar under number 12.
            cartella.AggiungiParDouble(13, "Strength bars (1) [mm].", Dimensione.Nessuna, 14.0)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParDouble(13, "Barres de force (1) [mm].", Dimensione.Nessuna, 14.0)
        Else
            cartella.AggiungiParDouble(13, "Ferri di forza (1) [mm].", Dimensione.Nessuna, 14.0)
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            cartella.AggiungiParDouble(14, "Strength bars (2) [mm].", Dimensione.Nessuna, 18.0)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParDouble(14, "Barres de forces (2) [mm].", Dimensione.Nessuna, 18.0)
        Else
            cartella.AggiungiParDouble(14, "Ferri di forza (2) [mm].", Dimensione.Nessuna, 18.0)
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            cartella.AggiungiParDouble(15, "Strength bars (3) [mm].", Dimensione.Nessuna, 22.0)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParDouble(15, "Barres de force (3) [mm].", Dimensione.Nessuna, 22.0)
        Else
            cartella.AggiungiParDouble(15, "Ferri di forza (3) [mm].", Dimensione.Nessuna, 22.0)
        End If

        'Pali
        If g_dp.CodiceLingua = "en" Then
            ' Piles is a sibling of Diameters inside the Design branch, because ramo has not
            ' changed.
            cartella = ramo.AggiungiCartella("Piles")
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella = ramo.AggiungiCartella("Pieux")
        Else
            cartella = ramo.AggiungiCartella("Pali")
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            ' The choice list has two entries, so the valid indexes are 0 and 1. The default 0
            ' preselects the first entry, None.
            cartella.AggiungiParIndiceStringa(3, "Soil-pile-slab interaction", New String() {"None", "Bearing resistance"}, 0)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParIndiceStringa(3, "Interaction sol-pieu-semelle", New String() {"Aucune", "Portance"}, 0)
        Else
            cartella.AggiungiParIndiceStringa(3, "Interazione terreno-pali-fondazione", New String() {"Nessuna", "Resistenza verticale"}, 0)
        End If

        'Ancoraggi
        If g_dp.CodiceLingua = "en" Then
            ' Anchorages is the third folder of the Design branch.
            cartella = ramo.AggiungiCartella("Anchorages")
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella = ramo.AggiungiCartella("Ancrages")
        Else
            cartella = ramo.AggiungiCartella("Ancoraggi")
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            ' The MinMax variant adds an upper bound after the lower one: default 30.0 within 0.0
            ' to 100.0, a percentage range.
            cartella.AggiungiParDoubleConvalidaMinMax(22, "Percentage of deformable bonded length, pretensioned anchors", Dimensione.Nessuna, 30.0, 0.0, 100.0)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParDoubleConvalidaMinMax(22, "Pourcentage de longueur scellée déformable, tirants précontraints", Dimensione.Nessuna, 30.0, 0.0, 100.0)
        Else
            cartella.AggiungiParDoubleConvalidaMinMax(22, "Percentuale del tratto ancorato considerata deformabile, per tiranti attivi", Dimensione.Nessuna, 30.0, 0.0, 100.0)
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            ' Passive anchors use the same 0 to 100 range but a higher default, 80.0 against 30.0
            ' for pretensioned anchors.
            cartella.AggiungiParDoubleConvalidaMinMax(23, "Percentage of deformable bonded length, passive anchors", Dimensione.Nessuna, 80.0, 0.0, 100.0)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParDoubleConvalidaMinMax(23, "Pourcentage de longueur scellée déformable, tirants passives", Dimensione.Nessuna, 80.0, 0.0, 100.0)
        Else
            cartella.AggiungiParDoubleConvalidaMinMax(23, "Percentuale del tratto ancorato considerata deformabile, per tiranti passivi", Dimensione.Nessuna, 80.0, 0.0, 100.0)
        End If


        'Calcolo
        If g_dp.CodiceLingua = "en" Then
            ' Computation is the last top-level branch. Only the French branch names its first
            ' folder MEF; the other two use FEM.
            ramo = Collezione.AggiungiRamo("Computation")
            cartella = ramo.AggiungiCartella("FEM")
        ElseIf g_dp.CodiceLingua = "fr" Then
            ramo = Collezione.AggiungiRamo("Calcul")
            cartella = ramo.AggiungiCartella("MEF")
        Else
            ramo = Collezione.AggiungiRamo("Calcolo")
            cartella = ramo.AggiungiCartella("FEM")
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            ' The node spacings are unitless doubles with floor 1.0. Stem and piles default to
            ' 20.0 and the footing to half that, 10.0. Their numbers (20, 21, 24) surround the
            ' anchorage numbers 22 and 23.
            cartella.AggiungiParDoubleConvalidaMin(20, "Maximum spacing between nodes, stem", Dimensione.Nessuna, 20.0, 1.0)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParDoubleConvalidaMin(20, "Espacement maximum entre les nœuds, voile", Dimensione.Nessuna, 20.0, 1.0)
        Else
            cartella.AggiungiParDoubleConvalidaMin(20, "Passo massimo dei nodi, in elevazione", Dimensione.Nessuna, 20.0, 1.0)
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            cartella.AggiungiParDoubleConvalidaMin(21, "Maximum spacing between nodes, footing", Dimensione.Nessuna, 10.0, 1.0)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParDoubleConvalidaMin(21, "Espacement maximum entre les nœuds, semelle", Dimensione.Nessuna, 10.0, 1.0)
        Else
            cartella.AggiungiParDoubleConvalidaMin(21, "Passo massimo dei nodi, in fondazione", Dimensione.Nessuna, 10.0, 1.0)
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            cartella.AggiungiParDoubleConvalidaMin(24, "Maximum spacing between nodes, piles", Dimensione.Nessuna, 20.0, 1.0)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParDoubleConvalidaMin(24, "Espacement maximum entre les nœuds, pieux", Dimensione.Nessuna, 20.0, 1.0)
        Else
            cartella.AggiungiParDoubleConvalidaMin(24, "Passo massimo dei nodi, pali", Dimensione.Nessuna, 20.0, 1.0)
        End If

        'Spinte
        If g_dp.CodiceLingua = "en" Then
            ' Pressures is a sibling of the FEM folder inside Computation, because ramo has not
            ' changed.
            cartella = ramo.AggiungiCartella("Pressures")
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella = ramo.AggiungiCartella("Pression")
        Else
            cartella = ramo.AggiungiCartella("Spinte")
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            ' Boolean 11 defaults to False, so negative horizontal pressures are left as computed
            ' unless the user changes it.
            cartella.AggiungiParBoolean(11, "Override negative horizontal pressures.", False)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParBoolean(11, "Ignorer les pressions horizontales négatives.", False)
        Else
            cartella.AggiungiParBoolean(11, "Annulla pressioni orizzontali negative.", False)
        End If
        '
        If g_dp.CodiceLingua = "en" Then
            ' The default index 1 preselects the second choice, "Account for average pitch". The
            ' other choice lists in this function default to their first entry.
            cartella.AggiungiParIndiceStringa(5, "k0 method", New String() {"Simple", "Account for average pitch"}, 1)
        ElseIf g_dp.CodiceLingua = "fr" Then
            cartella.AggiungiParIndiceStringa(5, "Méthode k0", New String() {"Simple", "Prendre en compte la pente moyenne"}, 1)
        Else
            ' The Italian array must keep the same order as the other two branches, because only
            ' the position, here 1, is the default.
            cartella.AggiungiParIndiceStringa(5, "Metodo k0", New String() {"Semplice", "Considera inclinazione media"}, 1)
        End If
        '
        Return Collezione

    End Function

#End Region

End Module
