' Builds the full parameter tree, with its top menus, submenus and typed parameters and their
' defaults, through a fixed sequence of gp3_ calls on pr1. GenparRiempi first calls
' gp3_AnnullaDatabase and then walks six top menus in order. For each one it creates the menu,
' then its submenus, then the parameters under the most recently created submenu. Every insert
' reports through the shared ByRef ritorno, and a zero stops the routine at once. Only a run in
' which no insert returns zero goes on to write the reserved settings file and then call
' gp3_leggidati.
Option Strict Off
Option Explicit On
Imports pr_import.moduloPrin
Imports PerGiu_Module
Imports VariabiliGlobali
Imports Microsoft.VisualBasic
Imports System.IO.File
Imports System.IO.Directory
Imports System.IO
Imports System.Drawing.Color
Imports System.Environment
Imports System.Drawing
Imports fasiComm.modPrinc
Imports commonCode.genT9
Imports TelerikimportNewTum.gestTelerik
Imports calsez
Imports Pilastro.diskTables
Imports Pilastro.diskSolai
Imports p_genPar
Imports p_gest
Imports varie
Imports p_calsez
Imports pr_Utili.utiliAster
Imports pChiave
Imports VarBan
Imports perDiskTable

Partial Module Module1
    ''' <summary>
    ''' On success ritorno holds whatever the last insert left in it, because the two final calls do
    ''' not take it. On any failure it returns 0 and everything after the failing insert is skipped,
    ''' including the settings file and gp3_leggidati. The literal parameter ids in this routine
    ''' never repeat, so a new parameter needs an id not already listed here. The DIM025, DIM019 and
    ''' DIM023 constants are also used as ids.
    ''' </summary>
    Sub GenparRiempi(ByRef ritorno As Integer)

        Dim id_tipoPar As Integer
        Dim num_errore As Integer

        Dim iMenuPadre As Integer
        Dim id_menu As Integer
        Dim ii_oo As Integer
        ' This is the first call, before any menu or parameter insert, so everything inserted
        ' below follows it on the same pr1.
        Call gp3_AnnullaDatabase(pr1)
        ' menu Dolmen
        iMenuPadre = 0
        id_menu = 0
        ' gp3_inserisciMen0 takes no id_menu. id_menu is still reset to 0 just before it, so that
        ' the first gp3_inserisciMen1 of each top menu gets submenu 0.
        Call gp3_inserisciMen0(pr1, iMenuPadre, "Generale", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        ' The last string argument of gp3_inserisciMen1 is extra text for the submenu. It is empty
        ' here and non-empty later under the calculation menu.
        Call gp3_inserisciMen1(pr1, iMenuPadre, id_menu, "Generali", "Parametri generali", ritorno, "")
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 88
        ' In gp3_InserisciIntero, the argument after the label is a code. Values of 0 or 1 paired
        ' with code 3 appear throughout as on/off-style defaults, like this one with default 1.
        Call gp3_InserisciIntero(pr1, iMenuPadre, id_menu, id_tipoPar, 1, "Impostazioni DolmenPlan (rieseguire in caso di modifica).", 3, ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 109
        Call gp3_InserisciIntero(pr1, iMenuPadre, id_menu, id_tipoPar, 1, "Inserisci le tabelle risultati nei disegni automatici per DolmenPlan", 3, ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        ' menu generale del disegno
        id_menu = 1
        ' A second submenu under top menu 0, so id_menu moves from 0 to 1 while iMenuPadre stays
        ' 0.
        Call gp3_inserisciMen1(pr1, iMenuPadre, id_menu, "Disegno", "Disegno su tutte le finestre", ritorno, "")
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 1
        ' The four trailing arguments are 1, 20, 1, 1, and the default 8 lies between 20 and 1.
        ' The same flag-and-value pairing shows up on a few Double parameters further down.
        Call gp3_InserisciIntero(pr1, iMenuPadre, id_menu, id_tipoPar, 8, "raggio trappola", 0, ritorno, 1, 20, 1, 1)
        If ritorno = 0 Then
            Exit Sub
        End If
        ' Top menu 1. Its single submenu starts again at id_menu 0, so submenu numbers are local
        ' to each top menu.
        iMenuPadre = 1
        id_menu = 0
        Call gp3_inserisciMen0(pr1, iMenuPadre, "Disegno finestra di destra", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        Call gp3_inserisciMen1(pr1, iMenuPadre, id_menu, "Generali", "Parametri generali", ritorno, "")
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 11
        ' The default scale here is 2.0. The left-window menu below uses 50.0 for its own scale
        ' parameter under a different id.
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, id_tipoPar, 2.0#, "scala disegno", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 0
        ' ColInteroDaWin_ turns a System.Drawing.Color into the Integer value stored by the
        ' parameter. Every colour passed this way uses code 1.
        Call gp3_InserisciIntero(pr1, iMenuPadre, id_menu, id_tipoPar, ColInteroDaWin_(System.Drawing.Color.Red), "colore sezione", 1, ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 2
        ' A raw integer default passed with the same code 1 as the ColInteroDaWin_ colours. The
        ' same literal is reused at ids 42 and 44.
        Call gp3_InserisciIntero(pr1, iMenuPadre, id_menu, id_tipoPar, 65280, "Ferri longitudinali", 1, ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 4
        ' Ids 4 and 85 both hold stirrup colours. They differ only by the label wording, active
        ' piece versus plain.
        Call gp3_InserisciIntero(pr1, iMenuPadre, id_menu, id_tipoPar, ColInteroDaWin_(System.Drawing.Color.White), "Staffe (pezzo attivo)", 1, ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 85
        Call gp3_InserisciIntero(pr1, iMenuPadre, id_menu, id_tipoPar, ColInteroDaWin_(System.Drawing.Color.YellowGreen), "Staffe", 1, ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        iMenuPadre = 2
        id_menu = 0
        ' Top menu 2 holds the left-window drawing settings. It has three submenus: general,
        ' carpentry and longitudinal bars, plus stirrups.
        Call gp3_inserisciMen0(pr1, iMenuPadre, "Disegno finestra di sinistra", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        Call gp3_inserisciMen1(pr1, iMenuPadre, id_menu, "Generali", "Parametri generali", ritorno, "")
        If ritorno = 0 Then
            Exit Sub
        End If
        ' The id comes from the constant DIM025 instead of a literal. Its value must stay clear of
        ' the literal ids used in this routine.
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, DIM025, 50.0#, "scala disegno (influisce sui testi e le quote)", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        ' Called with a bare literal id 9 instead of through id_tipoPar. The effect is the same,
        ' because id_tipoPar is only a holder for the id argument.
        Call gp3_InserisciIntero(pr1, iMenuPadre, id_menu, 9, 0, "disegno staffe con spessore", 3, ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        Call gp3_InserisciIntero(pr1, iMenuPadre, id_menu, 13, ColInteroDaWin_(System.Drawing.Color.Gray), "colore assi", 1, ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 12
        ' Ids 12 and 86 are two vertical dimension-line offsets in cm, 20 and 40 by default. The
        ' labels place the second one relative to the total dimensions.
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, id_tipoPar, 20.0#, "distanza quote verticali parziali - carpenteria [cm]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, 86, 40.0#, "distanza quote verticali parziali - quote verticali totali [cm]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 15
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, id_tipoPar, 50.0#, "distanza carpenteria-ferri esplosi [cm]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 49
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, id_tipoPar, 50.0#, "distanza orizzontale blocchi disegno (delta Z) [cm]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 50
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, id_tipoPar, 150.0#, "largezza disegno singolo diagramma [cm]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        ' Another constant id, DIM019. It is used here for a 50 cm spacing between diagrams.
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, DIM019, 50.0#, "interspazio tra i diagrammi [cm]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 95
        ' Id 95 is the on/off parameter that the next two north-arrow parameters point back to.
        Call gp3_InserisciIntero(pr1, iMenuPadre, id_menu, id_tipoPar, 1, "nord geografico: disegno", 3, ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 96
        ' The fifth trailing argument links this parameter to an earlier one: id_tipoPar - 1 = 96
        ' - 1 = 95, the code-3 parameter just above. The four leading zeros fill the bound-style
        ' slots without values.
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, id_tipoPar, 50.0#, "nord geografico: dimensione [cm]", ritorno, 0, 0.0#, 0, 0.0#, id_tipoPar - 1)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 97
        ' The same link computed differently: id_tipoPar - 2 = 97 - 2 = 95. Parameters 96 and 97
        ' therefore both point to 95.
        Call gp3_InserisciIntero(pr1, iMenuPadre, id_menu, id_tipoPar, ColInteroDaWin_(System.Drawing.Color.White), "nord geografico: colore", 1, ritorno, 0, 0, 0, 0, id_tipoPar - 2)
        If ritorno = 0 Then
            Exit Sub
        End If

        id_menu = 1
        ' id_menu 1 under top menu 2. The carpentry colours that follow use code 2 with small
        ' integer defaults (1, 2 or 4), unlike the code-1 colours built from System.Drawing.Color.
        Call gp3_inserisciMen1(pr1, iMenuPadre, id_menu, "Carpenteria", "Carpenteria", ritorno, "")
        If ritorno = 0 Then
            Exit Sub
        End If
        Call gp3_InserisciIntero(pr1, iMenuPadre, id_menu, 5, 2, "colore marcapiano", 2, ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        ' A Double parameter (id 87) placed between the code-2 integer colours. Type is set by
        ' which insert routine is called, not by position.
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, 87, 80.0#, "lunghezza segmento marcapiano", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        Call gp3_InserisciIntero(pr1, iMenuPadre, id_menu, 6, 4, "asta - colore zona critica", 2, ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        Call gp3_InserisciIntero(pr1, iMenuPadre, id_menu, 3, 1, "asta - colore zona intermedia", 2, ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        Call gp3_InserisciIntero(pr1, iMenuPadre, id_menu, 7, 2, "carpenteria plinto", 2, ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        ' Ids 35, 36 and 37 use code 1 with ColInteroDaWin_ values (red, gray, white) in the same
        ' submenu as the code-2 entries above.
        Call gp3_InserisciIntero(pr1, iMenuPadre, id_menu, 35, ColInteroDaWin_(System.Drawing.Color.Red), "fili fissi - sezione superiore", 1, ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        Call gp3_InserisciIntero(pr1, iMenuPadre, id_menu, 36, ColInteroDaWin_(System.Drawing.Color.Gray), "fili fissi - sezione inferiore", 1, ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        Call gp3_InserisciIntero(pr1, iMenuPadre, id_menu, 37, ColInteroDaWin_(System.Drawing.Color.White), "fili fissi - crocetta filo fisso", 1, ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        Call gp3_InserisciIntero(pr1, iMenuPadre, id_menu, 104, ColInteroDaWin_(System.Drawing.Color.Red), "sezione tipo: colore contorno", 1, ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_menu = 2
        ' Submenu 2 holds drawing settings for longitudinal bars. Defaults with code 2 here use
        ' the value 7.
        Call gp3_inserisciMen1(pr1, iMenuPadre, id_menu, "Ferri longitudinali", "Ferri long.", ritorno, "")
        If ritorno = 0 Then
            Exit Sub
        End If
        Call gp3_InserisciIntero(pr1, iMenuPadre, id_menu, 47, 7, "Disegno in sezione.", 2, ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        Call gp3_InserisciIntero(pr1, iMenuPadre, id_menu, 42, 65280, "Disegno esplosi.", 1, ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        ' A Double thickness of 0.5 mm for exploded bars. Id 45 in the stirrup submenu has the
        ' identical default.
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, 43, 0.5, "Disegno esplosi: spessore [mm].", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        ' Id 99 is a code-3 entry with default 1. The colour at id 100 links back to it through
        ' its last argument.
        Call gp3_InserisciIntero(pr1, iMenuPadre, id_menu, 99, 1, "Catene ferri: disegno linea di separazione", 3, ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        ' Id 100 links back to 99 in the same way as the north-arrow entries link to 95. Its four
        ' leading zeros leave the bound-style slots empty.
        Call gp3_InserisciIntero(pr1, iMenuPadre, id_menu, 100, 16711680, "Catene ferri: colore linea di separazione", 1, ritorno, 0, 0, 0, 0, 99)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_menu = 3
        Call gp3_inserisciMen1(pr1, iMenuPadre, id_menu, "Staffe", "Staffe", ritorno, "")
        If ritorno = 0 Then
            Exit Sub
        End If
        ' The first stirrup entry is a Double length threshold in cm (id 14), before the code-2
        ' integers 46 and 48.
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, 14, 15.0#, "Quote parziali staffe esplose: lunghezza limite per il disegno [cm]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        Call gp3_InserisciIntero(pr1, iMenuPadre, id_menu, 46, 7, "Disegno dentro sezione.", 2, ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        Call gp3_InserisciIntero(pr1, iMenuPadre, id_menu, 48, 7, "Disegno in profilo longitudinale.", 2, ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        Call gp3_InserisciIntero(pr1, iMenuPadre, id_menu, 44, 65280, "Disegno esplosi.", 1, ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, 45, 0.5, "Disegno esplosi: spessore [mm].", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        ' Id 112 is a code-3 entry with default 1, labelled as the option active at program start.
        Call gp3_InserisciIntero(pr1, iMenuPadre, id_menu, 112, 1, "Disegno esplosi - pezzi-staffe accorpati : opzione attiva all'avvio del programma.", 3, ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        ' le figlie del menu "Armature"
        iMenuPadre = 3
        id_menu = 0
        ' Top menu 3 holds reinforcement data. It has five submenus (0 to 4): covers, schemes,
        ' longitudinal diameters, stirrup diameters and bar development.
        Call gp3_inserisciMen0(pr1, iMenuPadre, "Armature", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        Call gp3_inserisciMen1(pr1, iMenuPadre, id_menu, "Copriferri", "Copriferri", ritorno, "")
        If ritorno = 0 Then
            Exit Sub
        End If
        ' Three covers in cm: 2.0, 2.5 and 3.5. Per the labels, they are the net cover, the cover
        ' to stirrup axis and the cover to longitudinal axis.
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, 22, 2.0#, "Copriferro netto [cm]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, 23, 2.5, "Copriferro asse-staffe [cm]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, 24, 3.5, "Copriferro asse-longitudinali [cm]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_menu = 1
        Call gp3_inserisciMen1(pr1, iMenuPadre, id_menu, "Schemi ferri", "Schemi", ritorno, "")
        If ritorno = 0 Then
            Exit Sub
        End If
        ' Ids 25 and 26 are integer parameters with code 0 and defaults 1 and 2. Code 0 is also
        ' used for the trap radius and for the instability method selector.
        Call gp3_InserisciIntero(pr1, iMenuPadre, id_menu, 25, 1, "sezioni rettamgolari", 0, ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        Call gp3_InserisciIntero(pr1, iMenuPadre, id_menu, 26, 2, "sezioni circolari", 0, ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        ' Paired limits for high and low ductility per the labels: 15 cm at id 101 and 20 cm at id
        ' 102.
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, 101, 15.0#, "distanza barre fissate : [cm] (SIS ZCR CDA)[7.4.6.2.2]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, 102, 20.0#, "distanza barre fissate : [cm] (SIS ZCR CDB)[7.4.6.2.2]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        ' Called without the Call keyword, which Visual Basic allows. The ritorno check that
        ' follows works the same way.
        gp3_InserisciIntero(pr1, iMenuPadre, id_menu, 107, 0, "applica regole 'barre fissate' anche per il campo centrale", 3, ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        ' The integer literal 33 widens to Double. The trailing 1, 45.0 sets one flag-and-value
        ' pair above the default, as 45 > 33.
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, 103, 33, "limite per accorpamento zone critiche : [% di L netta-asta] (SIS ZCR)", ritorno, 1, 45.0#)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_menu = 2
        Call gp3_inserisciMen1(pr1, iMenuPadre, id_menu, "Ferri longitudinali", "Ferri Long.", ritorno, "")
        If ritorno = 0 Then
            Exit Sub
        End If
        ' Diameters 1 to 3 use ids 16, 17 and 18 (14, 16 and 20 mm). The fourth uses id 80 through
        ' ii_oo.
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, 16, 14.0#, "diametro 1 [mm]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, 17, 16.0#, "diametro 2 [mm]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, 18, 20.0#, "diametro 3 [mm]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        ' ii_oo serves only as an id holder, like id_tipoPar.
        ii_oo = 80
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, ii_oo, 12.0#, "diametro 4 (ferri di pelle) [mm]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If

        id_menu = 3
        Call gp3_inserisciMen1(pr1, iMenuPadre, id_menu, "Staffe", "Staffe", ritorno, "")
        If ritorno = 0 Then
            Exit Sub
        End If
        ' Stirrup diameters use ids 19, 20 and 21 (8, 10 and 12 mm). Id 84 is a closing-hook
        ' length in cm rather than a diameter.
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, 19, 8.0#, "diametro 1 [mm]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, 20, 10.0#, "diametro 2 [mm]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, 21, 12.0#, "diametro 3 [mm]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        ii_oo = 84
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, ii_oo, 5.0#, "lunghezza trattini di chiusura staffe [cm]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 98
        ' Id 98 is a code-3 entry with default 0, so it starts off unlike most code-3 entries
        ' above.
        Call gp3_InserisciIntero(pr1, iMenuPadre, id_menu, id_tipoPar, 0, "Non inserire le staffe all'interno del nodo.", 3, ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        ' sviluppo ferri longitudinali
        id_menu = 4
        ' Submenu 4 holds bar-development lengths. Most of them come in pairs: one value in cm and
        ' the next in units of d, per the labels.
        Call gp3_inserisciMen1(pr1, iMenuPadre, id_menu, "Sviluppo ferri longitudinali", "Sviluppo ferri", ritorno, "")
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 108
        Call gp3_InserisciIntero(pr1, iMenuPadre, id_menu, id_tipoPar, 0, "Ferri in fondazione: estendi fino al primo impalcato.", 3, ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 27
        ' Ids 27 and 28 form a pair: 50 cm and 40 d for the horizontal leg of foundation bars.
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, id_tipoPar, 50.0#, "Ferri in fondazione: lunghezza tratto orizzontale [cm]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 28
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, id_tipoPar, 40.0#, "Ferri in fondazione: lunghezza tratto orizzontale [d]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 29
        ' Ids 29 and 30 give the lap length as 80 cm and 60 d.
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, id_tipoPar, 80.0#, "Lunghezza riprese [cm]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 30
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, id_tipoPar, 60.0#, "Lunghezza riprese [d]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 31
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, id_tipoPar, 50.0#, "Ferri piegati : lunghezza tratto orizzontale superiore [cm]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 32
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, id_tipoPar, 40.0#, "Ferri piegati : lunghezza tratto orizzontale inferiore [d]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 38
        ' Ids 38/39 and 40/41 follow the same cm-then-d pattern, with defaults 50 and 60.
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, id_tipoPar, 50.0#, "Spezzoni dritti per cambio sezione : lunghezza immorsamento inferiore [cm]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 39
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, id_tipoPar, 60.0#, "Spezzoni dritti per cambio sezione : lunghezza immorsamento inferiore [d]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 40
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, id_tipoPar, 50.0#, "Ferri piegati : lunghezza tratto orizzontale inferiore [cm]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 41
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, id_tipoPar, 60.0#, "Ferri piegati : lunghezza tratto orizzontale inferiore [d]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 34
        ' Id 34 is a rounding step for total bar length: 10 cm.
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, id_tipoPar, 10.0#, "Arrotondamento lunghezza totale ferri [cm]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 105
        Call gp3_InserisciIntero(pr1, iMenuPadre, id_menu, id_tipoPar, 0, "Ferri passanti: riduci la sezione del copriferro asse-staffe.", 3, ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        ' 3D
        iMenuPadre = 4
        id_menu = 0
        ' Top menu 4 holds 3D import settings under one general submenu.
        Call gp3_inserisciMen0(pr1, iMenuPadre, "Dati 3D", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        Call gp3_inserisciMen1(pr1, iMenuPadre, id_menu, "Generali", "Generali", ritorno, "")
        If ritorno = 0 Then
            Exit Sub
        End If
        ' The integer 10 widens to the Double default, an angle limit in degrees per the label.
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, 33, 10, "Inclinazione massima travi intersecanti la pilastrata [gradi sessadecimali].", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        Call gp3_InserisciIntero(pr1, iMenuPadre, id_menu, 78, 1, "Considera 'NON BASE' le aste all'interno di una mesh.", 3, ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        ' Id 79 links to 78 through its last argument: the length threshold belongs with the
        ' code-3 entry just above.
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, 79, 200.0#, "Considera 'NON BASE' le aste di lunghezza minore di ... [cm].", ritorno, 0, 0.0#, 0, 0.0#, 78)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 116
        ' Id 116 is the highest literal id in this routine. The label says the 50 cm value stays
        ' the default when the 3D model offers nothing to take it from.
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, id_tipoPar, 50.0#, "Spessore di default della fondazione. Rimane il predefinito se nel 3D non esiste un plinto, una trave o una piastra [cm].", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If

        ' CALCOLO
        iMenuPadre = 5
        id_menu = 0
        ' Top menu 5 holds calculation settings. It has six submenus (0 to 5), and several of them
        ' carry help text in the last gp3_inserisciMen1 argument.
        Call gp3_inserisciMen0(pr1, iMenuPadre, "Calcolo", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        Call gp3_inserisciMen1(pr1, iMenuPadre, id_menu, "Generali", "Generali", ritorno, "")
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 52
        ' Ids 52, 53 and 54 are axial-load limits as percentages: 55, 65 and 100. Per the labels,
        ' these apply to high ductility, low ductility and no seismic action.
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, id_tipoPar, 55.0#, "SLU - alta duttilita' : N limite [% di Nmax solo CLS] [7.4.4.2.2.1]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 53
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, id_tipoPar, 65.0#, "SLU - bassa duttilita': N limite [% di Nmax solo CLS] [7.4.4.2.2.1]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 54
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, id_tipoPar, 100.0#, "SLU - NO sisma: N limite [% di Nmax solo CLS] [NO norma]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 55
        ' Ids 55 and 56 are the shear gammaRd factors: 1.3 for high ductility and 1.1 for low.
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, id_tipoPar, 1.3, "TAGLIO - alta  duttilita' : gammaRd [7.4.4.2.1]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 56
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, id_tipoPar, 1.1, "TAGLIO - bassa duttilita' : gammaRd [7.4.4.2.1]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 82
        ' Id 82 has default 1. Id 83 links back to it through its final argument.
        Call gp3_InserisciIntero(pr1, iMenuPadre, id_menu, id_tipoPar, 1, "TAGLIO aste tozze: limita VEd gerarchia a VEd elastico.", 3, ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 83
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, id_tipoPar, 3.0#, "TAGLIO aste tozze: rapporto max <altezza netta asta/dimensione sezione> per essere tali.", ritorno, 0, 0.0#, 0, 0.0#, 82)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 111
        ' Id 111 starts at 0, so the check named in the label is off by default.
        Call gp3_InserisciIntero(pr1, iMenuPadre, id_menu, id_tipoPar, 0, "FESSURAZIONE: attiva verifica (solo verifica - secondo tabelle C4.1.II e C4.1.III).", 3, ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 115
        ' Two flag-and-value pairs: 1, 1.0 and 1, 0.5. The default 1.0 sits at the first value and
        ' above the second. This matches the order seen on the trap radius, where 8 lies between
        ' 20 and 1.
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, id_tipoPar, 1.0#, "Verifica di duttilita' - formula (7.4.29) - moltiplicatore della duttilita' richiesta (parte destra della disuguaglianza).", ritorno, 1, 1.0#, 1, 0.5)
        If ritorno = 0 Then
            Exit Sub
        End If


        id_menu = 1
        ' The help text here explains the SIS abbreviation used in the labels of this submenu and
        ' the ones after it.
        Call gp3_inserisciMen1(pr1, iMenuPadre, id_menu, "Carpenteria", "Carpenteria", ritorno, "SIMBOLI: SIS=solo per zone sismiche.")
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 81
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, id_tipoPar, 25.0#, "Dimensione minima lato: [cm] (SIS)[7.4.6.1.2]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If

        id_menu = 2
        ' The help text defines SIS, ZCR, CDA, CDB and s, which the stirrup labels below use.
        Call gp3_inserisciMen1(pr1, iMenuPadre, id_menu, "Staffe", "Staffe", ritorno, "SIMBOLI: SIS=solo per zone sismiche; ZCR= solo per zone critiche; CDA= alta duttilita'; CDB= bassa duttilita'; s= passo staffe")
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 63
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, id_tipoPar, 1.0#, "lcr: moltipl. altezza sezione (SIS ZCR)[7.4.6.1.2]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 64
        ' 0.1666 and, at id 66, 0.3333 are truncated decimals rather than exact fractions. Any
        ' code comparing against 1/6 or 1/3 sees these stored values.
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, id_tipoPar, 0.1666, "lcr: moltipl. altezza libera asta (SIS ZCR)[7.4.6.1.2]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 65
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, id_tipoPar, 45.0#, "lcr: [cm](SIS ZCR)[7.4.6.1.2]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 66
        ' Ids 66 to 73 come in high/low ductility pairs: 0.3333/0.5, 6/8 and 12.5/17.5 cm. The ids
        ' jump from 69 to 72.
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, id_tipoPar, 0.3333, "s : moltipl. lato minore sezione (SIS ZCR CDA)[7.4.6.2.2]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 67
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, id_tipoPar, 0.5, "s : moltipl. lato minore sezione (SIS ZCR CDB)[7.4.6.2.2]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 68
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, id_tipoPar, 6.0#, "s : moltipl. diametro longitudinali (SIS ZCR CDA)[7.4.6.2.2]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 69
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, id_tipoPar, 8.0#, "s : moltipl. diametro longitudinali (SIS ZCR CDB)[7.4.6.2.2]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 72
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, id_tipoPar, 12.5, "s : [cm] (SIS ZCR CDA)[7.4.6.2.2]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 73
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, id_tipoPar, 17.5, "s : [cm] (SIS ZCR CDB)[7.4.6.2.2]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 113
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, id_tipoPar, 0.08, "rapporto limite di omegawd [7.4.6.2.2]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 75
        ' Ids 75 and 76 are the non-seismic spacing limits: 12 times the bar diameter and 25 cm.
        ' Id 77 is a minimum spacing of 5 cm.
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, id_tipoPar, 12.0#, "s : moltipl. diametro longitudinali [4.1.6.1.2]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 76
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, id_tipoPar, 25.0#, "s : [cm] [4.1.6.1.2]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        id_tipoPar = 77
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, id_tipoPar, 5.0#, "s minimo in progetto: [cm]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If

        id_menu = 3
        Call gp3_inserisciMen1(pr1, iMenuPadre, id_menu, "Ferri longitudinali", "Ferri Long.", ritorno, "")
        If ritorno = 0 Then
            Exit Sub
        End If
        ' Ids 58, 59 and 62 are plain coefficients (0.1, 0.003 and 0.04), while ids 60 and DIM023
        ' below are percentages. Per the labels, the minimum 0.003 equals 0.3 percent and the
        ' maximum 0.04 equals 4 percent.
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, 58, 0.1, "Armatura minima : coefficiente di 0.10*NEd/fyd  [4.1.6.1.2]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, 59, 0.003, "Armatura minima : coefficiente di 0.003*Ac [4.1.6.1.2]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, 62, 0.04, "Armatura massima: coefficiente di 0.04*Ac [4.1.6.1.2]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If

        id_tipoPar = 60
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, id_tipoPar, 1.0#, "Armatura minima  (zone sismiche): ro [% di Ac] [7.4.6.2.2]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If

        ' A third constant id, DIM023, paired here with the 4 percent seismic maximum.
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, DIM023, 4.0#, "Armatura massima (zone sismiche): ro [% di Ac] [7.4.6.2.2]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If

        id_tipoPar = 106
        ' A default of 0.0 for the user reinforcement ratio.
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, id_tipoPar, 0.0#, "Armatura utente (solo progetto): ro [% di Ac] [NO norma]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If

        id_menu = 4
        ' The help text names the standard referred to by the bracketed EC2 clauses in this
        ' submenu.
        Call gp3_inserisciMen1(pr1, iMenuPadre, id_menu, "Instabilita' pilastri", "Instabilita'", ritorno, "EC2: UNI EN 1992-1-1 (corretta 6 aprile 2006)")
        If ritorno = 0 Then
            Exit Sub
        End If
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, 57, 1.0#, "Moltiplicatore lung.asta per ottenere l0 (valore predefinito per la prima scheda di instabilita') [4.1.2.1.7.2] [EC2 5.8.3.2]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        ' One flag-and-value pair, 1 and 1.0, lies above the default 0.7.
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, 89, 0.7, "Metodo lambda limite: coefficiente A  [EC2 5.8.3.1]", ritorno, 1, 1.0#)
        If ritorno = 0 Then
            Exit Sub
        End If
        ' Code 0 with default 0. The label lists the allowed values 0, 1 and 2.
        Call gp3_InserisciIntero(pr1, iMenuPadre, id_menu, 90, 0, "Metodo predefinito [EC2 5.8]: 0=snellezza limite; 1=rigidezza nominale; 2=curvatura nominale.", 0, ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, 93, 3.0#, "Coeff. efficace di viscosita fief [EC2 5.8.4].", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If

        id_menu = 5
        ' The help text joins two lines with vbCrLf. It defines e0 and ei, which are used in the
        ' labels below.
        Call gp3_inserisciMen1(pr1, iMenuPadre, id_menu, "Imperfezioni geometriche", "Imperfezioni", ritorno, "e0 = eccentricita' accidentale per difetto di sezione" & vbCrLf & "ei = eccentricita' accidentale per difetto di rettilineita'")
        If ritorno = 0 Then
            Exit Sub
        End If
        ' Ids 114 and 94 are denominators (200 and 300) expressing fractions of a length, per the
        ' labels. Id 92 is a fixed 2 cm.
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, 114, 200.0#, "e0 [frazione della lungh. libera di inflessione] [4.1.2.3.4.2]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, 92, 2.0#, "e0 [cm] [4.1.2.3.4.2]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        Call gp3_InserisciDouble(pr1, iMenuPadre, id_menu, 94, 300.0#, "ei [frazione dell' altezza piano] [4.1.2.3.9.3]", ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        ' Id 110 is the last inserted parameter. Its code-3 default 0 selects the behaviour that
        ' the label describes as unchecked.
        Call gp3_InserisciIntero(pr1, iMenuPadre, id_menu, 110, 0, "Somma sempre <ei>. Se spuntato viene controllato il valore minimo <e0> e in seconda battuta viene comunque sommato <ei>. Se non spuntato sia <e0> che <ei> vengono considerati valori minimi da applicare all'occorrenza.", 3, ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If
        ' creazione file impostazioni riservato al gestionale
        Call gp3_impostazioniBase(p_gest.gest.Gestionale.ge2_dir.dirCus & "\" & p_gest.gest.Gestionale.ge2_INIFILE & "_parame.tx1", vg4_salvaFilePrimaRiga_("parametri_pilastro", "non_presente", 0.0))
        ' This runs last, after the whole tree and the settings file exist. num_errore receives
        ' its result and is not read again in this routine.
        Call gp3_leggidati(pr1, gp2_nomefilPar, num_errore)
    End Sub
End Module
