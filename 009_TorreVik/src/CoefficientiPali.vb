' Edits the pile resistance partial factors and the two correlation factors held in shared NOR_
' globals, using two grids and two numeric fields whose layout depends on NOR_nor. The constructor
' builds the grids (CtrImposta), fills them from the globals (CtrAggiorna) and only then clears
' m_DisattivaEvento, so the initial fill is not written back. After that each edit flows one way:
' a Changing handler bounds the typed value, a Changed handler copies the cell into its global,
' and a paste writes several globals at once before the grid is refilled from them. Under EC every
' cell has its own global; otherwise only the R3 columns do and the others show a fixed 1.
Imports MideVan

''' <summary>
''' Vertical grid columns run pile type by combination: under EC 0-3 are driven R1-R4, 4-7 bored
''' R1-R4 and 8-11 CFA R1-R4; otherwise 0-2, 3-5 and 6-8 hold R1-R3 for the same three types. Rows
''' 0, 1 and 2 are base, shaft in compression and shaft in tension, matching the _b, _sc and _st
''' globals. The titles, the column setup, the fill and the handlers all rely on this same mapping.
''' </summary>
Public Class CoefficientiPali

#Region "Dichiarazioni"

    ''' <summary>
    ''' Starts True so that cell and field events raised while the designer controls are built and
    ''' first filled are ignored. It is cleared once the form is ready, and set again only around
    ''' CtrAggiorna after a paste. While it is True the grid handlers return at once, leaving
    ''' ConsentiModifica at whatever value the event arguments carried in.
    ''' </summary>
    Private m_DisattivaEvento As Boolean = True

#End Region

#Region "Procedure generali Form"

    ''' <summary>
    ''' Order matters: the controls must exist before CtrImposta configures and fills them, and the
    ''' flag must stay True through that fill so the Changed handlers do not copy the loaded values
    ''' straight back into the globals.
    ''' </summary>
    Public Sub New()

        ' Chiamata richiesta dalla finestra di progettazione
        InitializeComponent()
        WGui.ScalaFontDpi(Me, 96)

        ' Aggiungere le eventuali istruzioni di inizializzazione poste dopo la chiamata a InitializeComponent()

        CtrImposta()

        ' From here on, cell edits reach the globals. AggiornaLingua below only rewrites captions
        ' and titles, not cell values.
        m_DisattivaEvento = False

        ' Aggiorna i contenuti all'attuale lingua
        AggiornaLingua(False)

    End Sub

    ''' <summary>
    ''' Sets the form caption, the button text, every grid column and row title and the two field
    ''' labels for the language in g_dp.CodiceLingua. Grid titles and labels are rewritten on every
    ''' call, whatever forza is. The caption and button get English or French text whenever that
    ''' language is set, but the Italian text only when forza is True; with forza False and any
    ''' other code they keep their current text. Callers switching back to Italian at run time
    ''' should therefore pass True.
    ''' </summary>
    Public Sub AggiornaLingua(ByVal forza As Boolean)

        ' The third argument of String.Compare makes the match case-insensitive, so "EN" or "En"
        ' select English too; any code other than en or fr falls through to the Italian branches
        ' below.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            AggiornaLinguaEn()
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            AggiornaLinguaFr()
        ElseIf forza Then
            ' Reached only for a code that is neither en nor fr and only when forza is True.
            AggiornaLinguaIt()
        End If


        ' The EC layout has twelve columns, four combinations for each of the three pile types;
        ' the titles must line up with the column indexes used by CtrAggiorna and the Changed and
        ' paste handlers.
        If NOR_nor = NormativaUsata.EC Then

            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                c_gamma_RV.GriTitoloColonne(0).Titolo = "driven R1"
                c_gamma_RV.GriTitoloColonne(0).Descrizione = "R1, Driven"
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                c_gamma_RV.GriTitoloColonne(0).Titolo = "battu R1"
                c_gamma_RV.GriTitoloColonne(0).Descrizione = "R1, Battu"
            Else
                c_gamma_RV.GriTitoloColonne(0).Titolo = "infisso R1"
                c_gamma_RV.GriTitoloColonne(0).Descrizione = "R1, Infisso"
            End If

            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                c_gamma_RV.GriTitoloColonne(1).Titolo = "driven R2"
                c_gamma_RV.GriTitoloColonne(1).Descrizione = "R2, Driven"
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                c_gamma_RV.GriTitoloColonne(1).Titolo = "battu R2"
                c_gamma_RV.GriTitoloColonne(1).Descrizione = "R2, Battu"
            Else
                c_gamma_RV.GriTitoloColonne(1).Titolo = "infisso R2"
                c_gamma_RV.GriTitoloColonne(1).Descrizione = "R2, Infisso"
            End If

            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                c_gamma_RV.GriTitoloColonne(2).Titolo = "driven R3"
                c_gamma_RV.GriTitoloColonne(2).Descrizione = "R3, Driven"
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                c_gamma_RV.GriTitoloColonne(2).Titolo = "battu R3"
                c_gamma_RV.GriTitoloColonne(2).Descrizione = "R3, Battu"
            Else
                c_gamma_RV.GriTitoloColonne(2).Titolo = "infisso R3"
                c_gamma_RV.GriTitoloColonne(2).Descrizione = "R3, Infisso"
            End If

            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                c_gamma_RV.GriTitoloColonne(3).Titolo = "driven R4"
                c_gamma_RV.GriTitoloColonne(3).Descrizione = "R4, Driven"
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                c_gamma_RV.GriTitoloColonne(3).Titolo = "battu R4"
                c_gamma_RV.GriTitoloColonne(3).Descrizione = "R4, Battu"
            Else
                c_gamma_RV.GriTitoloColonne(3).Titolo = "infisso R4"
                c_gamma_RV.GriTitoloColonne(3).Descrizione = "R4, Infisso"
            End If

            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                ' Bored piles start at index 4 under EC, right after the four driven columns.
                c_gamma_RV.GriTitoloColonne(4).Titolo = "bored R1"
                c_gamma_RV.GriTitoloColonne(4).Descrizione = "R1, Bored"
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                c_gamma_RV.GriTitoloColonne(4).Titolo = "foré R1"
                c_gamma_RV.GriTitoloColonne(4).Descrizione = "R1, Foré"
            Else
                c_gamma_RV.GriTitoloColonne(4).Titolo = "trivellato R1"
                c_gamma_RV.GriTitoloColonne(4).Descrizione = "R1, Trivellato"
            End If

            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                c_gamma_RV.GriTitoloColonne(5).Titolo = "bored R2"
                c_gamma_RV.GriTitoloColonne(5).Descrizione = "R2, Bored"
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                c_gamma_RV.GriTitoloColonne(5).Titolo = "foré R2"
                c_gamma_RV.GriTitoloColonne(5).Descrizione = "R2, Foré"
            Else
                c_gamma_RV.GriTitoloColonne(5).Titolo = "trivellato R2"
                c_gamma_RV.GriTitoloColonne(5).Descrizione = "R2, Trivellato"
            End If

            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                c_gamma_RV.GriTitoloColonne(6).Titolo = "bored R3"
                c_gamma_RV.GriTitoloColonne(6).Descrizione = "R3, Bored"
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                c_gamma_RV.GriTitoloColonne(6).Titolo = "foré R3"
                c_gamma_RV.GriTitoloColonne(6).Descrizione = "R3, Foré"
            Else
                c_gamma_RV.GriTitoloColonne(6).Titolo = "trivellato R3"
                c_gamma_RV.GriTitoloColonne(6).Descrizione = "R3, Trivellato"
            End If

            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                c_gamma_RV.GriTitoloColonne(7).Titolo = "bored R4"
                c_gamma_RV.GriTitoloColonne(7).Descrizione = "R4, Bored"
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                c_gamma_RV.GriTitoloColonne(7).Titolo = "foré R4"
                c_gamma_RV.GriTitoloColonne(7).Descrizione = "R4, Foré"
            Else
                c_gamma_RV.GriTitoloColonne(7).Titolo = "trivellato R4"
                c_gamma_RV.GriTitoloColonne(7).Descrizione = "R4, Trivellato"
            End If

            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                ' CFA piles take indexes 8 to 11 under EC; the French title and description use a
                ' different abbreviation from the English one.
                c_gamma_RV.GriTitoloColonne(8).Titolo = "cfa R1"
                c_gamma_RV.GriTitoloColonne(8).Descrizione = "R1, Continuous flight auger"
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                c_gamma_RV.GriTitoloColonne(8).Titolo = "pcs R1"
                c_gamma_RV.GriTitoloColonne(8).Descrizione = "R1, Vissé tarière creuse"
            Else
                c_gamma_RV.GriTitoloColonne(8).Titolo = "elica R1"
                c_gamma_RV.GriTitoloColonne(8).Descrizione = "R1, Elica continua"
            End If

            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                c_gamma_RV.GriTitoloColonne(9).Titolo = "cfa R2"
                c_gamma_RV.GriTitoloColonne(9).Descrizione = "R2, Continuous flight auger"
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                c_gamma_RV.GriTitoloColonne(9).Titolo = "pcs R2"
                c_gamma_RV.GriTitoloColonne(9).Descrizione = "R2, Vissé tarière creuse"
            Else
                c_gamma_RV.GriTitoloColonne(9).Titolo = "elica R2"
                c_gamma_RV.GriTitoloColonne(9).Descrizione = "R2, Elica continua"
            End If

            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                c_gamma_RV.GriTitoloColonne(10).Titolo = "cfa R3"
                c_gamma_RV.GriTitoloColonne(10).Descrizione = "R3, Continuous flight auger"
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                c_gamma_RV.GriTitoloColonne(10).Titolo = "pcs R3"
                c_gamma_RV.GriTitoloColonne(10).Descrizione = "R3, Vissé tarière creuse"
            Else
                c_gamma_RV.GriTitoloColonne(10).Titolo = "elica R3"
                c_gamma_RV.GriTitoloColonne(10).Descrizione = "R3, Elica continua"
            End If

            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                c_gamma_RV.GriTitoloColonne(11).Titolo = "cfa R4"
                c_gamma_RV.GriTitoloColonne(11).Descrizione = "R4, Continuous flight auger"
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                c_gamma_RV.GriTitoloColonne(11).Titolo = "pcs R4"
                c_gamma_RV.GriTitoloColonne(11).Descrizione = "R4, Vissé tarière creuse"
            Else
                c_gamma_RV.GriTitoloColonne(11).Titolo = "elica R4"
                c_gamma_RV.GriTitoloColonne(11).Descrizione = "R4, Elica continua"
            End If

        Else

            ' The other standard shows only R1 to R3 for each pile type, so the same three types
            ' occupy indexes 0-2, 3-5 and 6-8 and the indexes shift compared with EC.
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                c_gamma_RV.GriTitoloColonne(0).Titolo = "driven R1"
                c_gamma_RV.GriTitoloColonne(0).Descrizione = "R1, Driven"
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                c_gamma_RV.GriTitoloColonne(0).Titolo = "battu R1"
                c_gamma_RV.GriTitoloColonne(0).Descrizione = "R1, Battu"
            Else
                c_gamma_RV.GriTitoloColonne(0).Titolo = "infisso R1"
                c_gamma_RV.GriTitoloColonne(0).Descrizione = "R1, Infisso"
            End If

            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                c_gamma_RV.GriTitoloColonne(1).Titolo = "driven R2"
                c_gamma_RV.GriTitoloColonne(1).Descrizione = "R2, Driven"
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                c_gamma_RV.GriTitoloColonne(1).Titolo = "battu R2"
                c_gamma_RV.GriTitoloColonne(1).Descrizione = "R2, Battu"
            Else
                c_gamma_RV.GriTitoloColonne(1).Titolo = "infisso R2"
                c_gamma_RV.GriTitoloColonne(1).Descrizione = "R2, Infisso"
            End If

            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                c_gamma_RV.GriTitoloColonne(2).Titolo = "driven R3"
                c_gamma_RV.GriTitoloColonne(2).Descrizione = "R3, Driven"
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                c_gamma_RV.GriTitoloColonne(2).Titolo = "battu R3"
                c_gamma_RV.GriTitoloColonne(2).Descrizione = "R3, Battu"
            Else
                c_gamma_RV.GriTitoloColonne(2).Titolo = "infisso R3"
                c_gamma_RV.GriTitoloColonne(2).Descrizione = "R3, Infisso"
            End If

            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                ' Index 3 here is bored R1, whereas under EC index 3 is driven R4; code that reads
                ' cells by index has to check NOR_nor first.
                c_gamma_RV.GriTitoloColonne(3).Titolo = "bored R1"
                c_gamma_RV.GriTitoloColonne(3).Descrizione = "R1, Bored"
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                c_gamma_RV.GriTitoloColonne(3).Titolo = "foré R1"
                c_gamma_RV.GriTitoloColonne(3).Descrizione = "R1, Foré"
            Else
                c_gamma_RV.GriTitoloColonne(3).Titolo = "trivellato R1"
                c_gamma_RV.GriTitoloColonne(3).Descrizione = "R1, Trivellato"
            End If

            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                c_gamma_RV.GriTitoloColonne(4).Titolo = "bored R2"
                c_gamma_RV.GriTitoloColonne(4).Descrizione = "R2, Bored"
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                c_gamma_RV.GriTitoloColonne(4).Titolo = "foré R2"
                c_gamma_RV.GriTitoloColonne(4).Descrizione = "R2, Foré"
            Else
                c_gamma_RV.GriTitoloColonne(4).Titolo = "trivellato R2"
                c_gamma_RV.GriTitoloColonne(4).Descrizione = "R2, Trivellato"
            End If

            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                c_gamma_RV.GriTitoloColonne(5).Titolo = "bored R3"
                c_gamma_RV.GriTitoloColonne(5).Descrizione = "R3, Bored"
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                c_gamma_RV.GriTitoloColonne(5).Titolo = "foré R3"
                c_gamma_RV.GriTitoloColonne(5).Descrizione = "R3, Foré"
            Else
                c_gamma_RV.GriTitoloColonne(5).Titolo = "trivellato R3"
                c_gamma_RV.GriTitoloColonne(5).Descrizione = "R3, Trivellato"
            End If

            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                ' CFA starts at index 6 in this layout, so its R3 column is index 8, the last
                ' column of the nine.
                c_gamma_RV.GriTitoloColonne(6).Titolo = "cfa R1"
                c_gamma_RV.GriTitoloColonne(6).Descrizione = "R1, Continuous flight auger"
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                c_gamma_RV.GriTitoloColonne(6).Titolo = "pcs R1"
                c_gamma_RV.GriTitoloColonne(6).Descrizione = "R1, Vissé tarière creuse"
            Else
                c_gamma_RV.GriTitoloColonne(6).Titolo = "elica R1"
                c_gamma_RV.GriTitoloColonne(6).Descrizione = "R1, Elica continua"
            End If

            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                c_gamma_RV.GriTitoloColonne(7).Titolo = "cfa R2"
                c_gamma_RV.GriTitoloColonne(7).Descrizione = "R2, Continuous flight auger"
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                c_gamma_RV.GriTitoloColonne(7).Titolo = "pcs R2"
                c_gamma_RV.GriTitoloColonne(7).Descrizione = "R2, Vissé tarière creuse"
            Else
                c_gamma_RV.GriTitoloColonne(7).Titolo = "elica R2"
                c_gamma_RV.GriTitoloColonne(7).Descrizione = "R2, Elica continua"
            End If

            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                c_gamma_RV.GriTitoloColonne(8).Titolo = "cfa R3"
                c_gamma_RV.GriTitoloColonne(8).Descrizione = "R3, Continuous flight auger"
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                c_gamma_RV.GriTitoloColonne(8).Titolo = "pcs R3"
                c_gamma_RV.GriTitoloColonne(8).Descrizione = "R3, Vissé tarière creuse"
            Else
                c_gamma_RV.GriTitoloColonne(8).Titolo = "elica R3"
                c_gamma_RV.GriTitoloColonne(8).Descrizione = "R3, Elica continua"
            End If

        End If

        ' Row titles are shared by both layouts since every pile type has the same three
        ' resistances; the description simply repeats the title.
        c_gamma_RV.GriTitoloRighe(0).Titolo = lin_txt_("Base", "Base", "Pointe", g_dp.CodiceLingua)
        c_gamma_RV.GriTitoloRighe(0).Descrizione = c_gamma_RV.GriTitoloRighe(0).Titolo

        ' Row 1 corresponds to the _sc globals, which CtrAggiorna writes into row 1 of each
        ' column.
        c_gamma_RV.GriTitoloRighe(1).Titolo = lin_txt_("Fusto, compressione", "Shaft (compression)", "Latéral (compression)", g_dp.CodiceLingua)
        c_gamma_RV.GriTitoloRighe(1).Descrizione = c_gamma_RV.GriTitoloRighe(1).Titolo

        ' Row 2 corresponds to the _st globals.
        c_gamma_RV.GriTitoloRighe(2).Titolo = lin_txt_("Fusto, trazione", "Shaft (tension)", "Latéral (traction)", g_dp.CodiceLingua)
        c_gamma_RV.GriTitoloRighe(2).Descrizione = c_gamma_RV.GriTitoloRighe(2).Titolo


        ' The horizontal grid has one column per combination, four under EC and three otherwise,
        ' with the same caption in every language.
        If NOR_nor = NormativaUsata.EC Then

            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                c_gamma_RH.GriTitoloColonne(0).Titolo = "R1"
                c_gamma_RH.GriTitoloColonne(0).Descrizione = "R1"
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                c_gamma_RH.GriTitoloColonne(0).Titolo = "R1"
                c_gamma_RH.GriTitoloColonne(0).Descrizione = "R1"
            Else
                c_gamma_RH.GriTitoloColonne(0).Titolo = "R1"
                c_gamma_RH.GriTitoloColonne(0).Descrizione = "R1"
            End If

            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                c_gamma_RH.GriTitoloColonne(1).Titolo = "R2"
                c_gamma_RH.GriTitoloColonne(1).Descrizione = "R2"
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                c_gamma_RH.GriTitoloColonne(1).Titolo = "R2"
                c_gamma_RH.GriTitoloColonne(1).Descrizione = "R2"
            Else
                c_gamma_RH.GriTitoloColonne(1).Titolo = "R2"
                c_gamma_RH.GriTitoloColonne(1).Descrizione = "R2"
            End If

            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                c_gamma_RH.GriTitoloColonne(2).Titolo = "R3"
                c_gamma_RH.GriTitoloColonne(2).Descrizione = "R3"
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                c_gamma_RH.GriTitoloColonne(2).Titolo = "R3"
                c_gamma_RH.GriTitoloColonne(2).Descrizione = "R3"
            Else
                c_gamma_RH.GriTitoloColonne(2).Titolo = "R3"
                c_gamma_RH.GriTitoloColonne(2).Descrizione = "R3"
            End If

            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                c_gamma_RH.GriTitoloColonne(3).Titolo = "R4"
                c_gamma_RH.GriTitoloColonne(3).Descrizione = "R4"
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                c_gamma_RH.GriTitoloColonne(3).Titolo = "R4"
                c_gamma_RH.GriTitoloColonne(3).Descrizione = "R4"
            Else
                c_gamma_RH.GriTitoloColonne(3).Titolo = "R4"
                c_gamma_RH.GriTitoloColonne(3).Descrizione = "R4"
            End If

        Else

            ' Only R1 to R3 exist here; of these, only index 2 is tied to a global.
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                c_gamma_RH.GriTitoloColonne(0).Titolo = "R1"
                c_gamma_RH.GriTitoloColonne(0).Descrizione = "R1"
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                c_gamma_RH.GriTitoloColonne(0).Titolo = "R1"
                c_gamma_RH.GriTitoloColonne(0).Descrizione = "R1"
            Else
                c_gamma_RH.GriTitoloColonne(0).Titolo = "R1"
                c_gamma_RH.GriTitoloColonne(0).Descrizione = "R1"
            End If

            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                c_gamma_RH.GriTitoloColonne(1).Titolo = "R2"
                c_gamma_RH.GriTitoloColonne(1).Descrizione = "R2"
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                c_gamma_RH.GriTitoloColonne(1).Titolo = "R2"
                c_gamma_RH.GriTitoloColonne(1).Descrizione = "R2"
            Else
                c_gamma_RH.GriTitoloColonne(1).Titolo = "R2"
                c_gamma_RH.GriTitoloColonne(1).Descrizione = "R2"
            End If

            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                c_gamma_RH.GriTitoloColonne(2).Titolo = "R3"
                c_gamma_RH.GriTitoloColonne(2).Descrizione = "R3"
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                c_gamma_RH.GriTitoloColonne(2).Titolo = "R3"
                c_gamma_RH.GriTitoloColonne(2).Descrizione = "R3"
            Else
                c_gamma_RH.GriTitoloColonne(2).Titolo = "R3"
                c_gamma_RH.GriTitoloColonne(2).Descrizione = "R3"
            End If

        End If

        ' The single row of the horizontal grid holds the transverse resistance factor, matching
        ' the _pa_tr globals.
        c_gamma_RH.GriTitoloRighe(0).Titolo = lin_txt_("Trasversale", "Transversal", "Horizontal", g_dp.CodiceLingua)
        c_gamma_RH.GriTitoloRighe(0).Descrizione = c_gamma_RH.GriTitoloRighe(0).Titolo


        ' The doubled quotes inside each literal yield one quote character, so the label shows the
        ' factor name in quotes followed by a colon.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            c_csi3_txt.Text = "Correlation factor ""csi 3"":"
            c_csi4_txt.Text = "Correlation factor ""csi 4"":"
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            c_csi3_txt.Text = "Correlation factor ""csi 3"":"
            c_csi4_txt.Text = "Correlation factor ""csi 4"":"
        Else
            c_csi3_txt.Text = "Coefficiente di correlazione ""csi 3"":"
            c_csi4_txt.Text = "Coefficiente di correlazione ""csi 4"":"
        End If

    End Sub

    ''' <summary>
    ''' Italian captions for the button and the window; AggiornaLingua calls this only when forza is
    ''' True.
    ''' </summary>
    Private Sub AggiornaLinguaIt()
        Conferma.Text = "      Chiudi"
        Me.Text = "Coefficienti portate Pali"
    End Sub

    ''' <summary>
    ''' English captions, applied whenever the language code is en.
    ''' </summary>
    Private Sub AggiornaLinguaEn()
        Conferma.Text = "      Close"
        Me.Text = "Partial factors for Piles"
    End Sub

    ''' <summary>
    ''' French captions, applied whenever the language code is fr.
    ''' </summary>
    Private Sub AggiornaLinguaFr()
        Conferma.Text = "      Fermer"
        Me.Text = "Facteurs de corrélation pour les pieux"
    End Sub

    ''' <summary>
    ''' Sizes and types both grids and the two numeric fields for the current standard, then fills
    ''' them. It reads NOR_nor once per grid, so a change of standard afterwards needs this method
    ''' and AggiornaLingua to run again before the grids match the new layout.
    ''' </summary>
    Private Sub CtrImposta()

        If NOR_nor = NormativaUsata.EC Then
            ' The 12 here matches the twelve columns configured below and titled in
            ' AggiornaLingua; the row count is set later by CtrAggiorna through GriNumRig.
            c_gamma_RV.GriImposta(0, 12, False)
            c_gamma_RV.GriTitoloColLar = 150
            c_gamma_RV.GriTitoloColonne(0).Larghezza = 70
            ' Numeric columns with no physical quantity let GriValoreNumero read each cell as a
            ' plain number, which is what the Changing handler bounds and the Changed handler
            ' stores.
            c_gamma_RV.GriTitoloColonne(0).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            c_gamma_RV.GriTitoloColonne(0).TipoDatoGrandezza = UMisGrandezza.Nessuna
            c_gamma_RV.GriTitoloColonne(0).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Intelligente
            c_gamma_RV.GriTitoloColonne(1).Larghezza = 70
            c_gamma_RV.GriTitoloColonne(1).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            c_gamma_RV.GriTitoloColonne(1).TipoDatoGrandezza = UMisGrandezza.Nessuna
            c_gamma_RV.GriTitoloColonne(1).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Intelligente
            c_gamma_RV.GriTitoloColonne(2).Larghezza = 70
            c_gamma_RV.GriTitoloColonne(2).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            c_gamma_RV.GriTitoloColonne(2).TipoDatoGrandezza = UMisGrandezza.Nessuna
            c_gamma_RV.GriTitoloColonne(2).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Intelligente
            c_gamma_RV.GriTitoloColonne(3).Larghezza = 70
            c_gamma_RV.GriTitoloColonne(3).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            c_gamma_RV.GriTitoloColonne(3).TipoDatoGrandezza = UMisGrandezza.Nessuna
            c_gamma_RV.GriTitoloColonne(3).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Intelligente
            c_gamma_RV.GriTitoloColonne(4).Larghezza = 70
            c_gamma_RV.GriTitoloColonne(4).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            c_gamma_RV.GriTitoloColonne(4).TipoDatoGrandezza = UMisGrandezza.Nessuna
            c_gamma_RV.GriTitoloColonne(4).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Intelligente
            c_gamma_RV.GriTitoloColonne(5).Larghezza = 70
            c_gamma_RV.GriTitoloColonne(5).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            c_gamma_RV.GriTitoloColonne(5).TipoDatoGrandezza = UMisGrandezza.Nessuna
            c_gamma_RV.GriTitoloColonne(5).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Intelligente
            c_gamma_RV.GriTitoloColonne(6).Larghezza = 70
            c_gamma_RV.GriTitoloColonne(6).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            c_gamma_RV.GriTitoloColonne(6).TipoDatoGrandezza = UMisGrandezza.Nessuna
            c_gamma_RV.GriTitoloColonne(6).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Intelligente
            c_gamma_RV.GriTitoloColonne(7).Larghezza = 70
            c_gamma_RV.GriTitoloColonne(7).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            c_gamma_RV.GriTitoloColonne(7).TipoDatoGrandezza = UMisGrandezza.Nessuna
            c_gamma_RV.GriTitoloColonne(7).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Intelligente
            c_gamma_RV.GriTitoloColonne(8).Larghezza = 70
            c_gamma_RV.GriTitoloColonne(8).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            c_gamma_RV.GriTitoloColonne(8).TipoDatoGrandezza = UMisGrandezza.Nessuna
            c_gamma_RV.GriTitoloColonne(8).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Intelligente
            c_gamma_RV.GriTitoloColonne(9).Larghezza = 70
            c_gamma_RV.GriTitoloColonne(9).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            c_gamma_RV.GriTitoloColonne(9).TipoDatoGrandezza = UMisGrandezza.Nessuna
            c_gamma_RV.GriTitoloColonne(9).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Intelligente
            c_gamma_RV.GriTitoloColonne(10).Larghezza = 70
            c_gamma_RV.GriTitoloColonne(10).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            c_gamma_RV.GriTitoloColonne(10).TipoDatoGrandezza = UMisGrandezza.Nessuna
            c_gamma_RV.GriTitoloColonne(10).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Intelligente
            c_gamma_RV.GriTitoloColonne(11).Larghezza = 70
            c_gamma_RV.GriTitoloColonne(11).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            c_gamma_RV.GriTitoloColonne(11).TipoDatoGrandezza = UMisGrandezza.Nessuna
            c_gamma_RV.GriTitoloColonne(11).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Intelligente
        Else
            ' Nine columns for the three pile types by R1 to R3. Every column except 2, 5 and 8 is
            ' made read-only, because only the R3 columns are backed by globals; the rest show a
            ' fixed 1.
            c_gamma_RV.GriImposta(0, 9, False)
            c_gamma_RV.GriTitoloColLar = 150
            c_gamma_RV.GriTitoloColonne(0).Larghezza = 70
            c_gamma_RV.GriTitoloColonne(0).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            c_gamma_RV.GriTitoloColonne(0).TipoDatoGrandezza = UMisGrandezza.Nessuna
            c_gamma_RV.GriTitoloColonne(0).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Intelligente
            ' Column 0 (driven R1) is read-only; a cell here has nowhere to be stored.
            c_gamma_RV.GriTitoloColonne(0).SolaLettura = True
            c_gamma_RV.GriTitoloColonne(1).Larghezza = 70
            c_gamma_RV.GriTitoloColonne(1).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            c_gamma_RV.GriTitoloColonne(1).TipoDatoGrandezza = UMisGrandezza.Nessuna
            c_gamma_RV.GriTitoloColonne(1).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Intelligente
            c_gamma_RV.GriTitoloColonne(1).SolaLettura = True
            ' Column 2 (driven R3) is left editable, and likewise 5 and 8 below, since these are
            ' the only columns the Changed handler maps to globals in this layout.
            c_gamma_RV.GriTitoloColonne(2).Larghezza = 70
            c_gamma_RV.GriTitoloColonne(2).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            c_gamma_RV.GriTitoloColonne(2).TipoDatoGrandezza = UMisGrandezza.Nessuna
            c_gamma_RV.GriTitoloColonne(2).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Intelligente
            c_gamma_RV.GriTitoloColonne(3).Larghezza = 70
            c_gamma_RV.GriTitoloColonne(3).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            c_gamma_RV.GriTitoloColonne(3).TipoDatoGrandezza = UMisGrandezza.Nessuna
            c_gamma_RV.GriTitoloColonne(3).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Intelligente
            c_gamma_RV.GriTitoloColonne(3).SolaLettura = True
            c_gamma_RV.GriTitoloColonne(4).Larghezza = 70
            c_gamma_RV.GriTitoloColonne(4).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            c_gamma_RV.GriTitoloColonne(4).TipoDatoGrandezza = UMisGrandezza.Nessuna
            c_gamma_RV.GriTitoloColonne(4).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Intelligente
            c_gamma_RV.GriTitoloColonne(4).SolaLettura = True
            c_gamma_RV.GriTitoloColonne(5).Larghezza = 70
            c_gamma_RV.GriTitoloColonne(5).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            c_gamma_RV.GriTitoloColonne(5).TipoDatoGrandezza = UMisGrandezza.Nessuna
            c_gamma_RV.GriTitoloColonne(5).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Intelligente
            c_gamma_RV.GriTitoloColonne(6).Larghezza = 70
            c_gamma_RV.GriTitoloColonne(6).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            c_gamma_RV.GriTitoloColonne(6).TipoDatoGrandezza = UMisGrandezza.Nessuna
            c_gamma_RV.GriTitoloColonne(6).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Intelligente
            c_gamma_RV.GriTitoloColonne(6).SolaLettura = True
            c_gamma_RV.GriTitoloColonne(7).Larghezza = 70
            c_gamma_RV.GriTitoloColonne(7).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            c_gamma_RV.GriTitoloColonne(7).TipoDatoGrandezza = UMisGrandezza.Nessuna
            c_gamma_RV.GriTitoloColonne(7).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Intelligente
            c_gamma_RV.GriTitoloColonne(7).SolaLettura = True
            c_gamma_RV.GriTitoloColonne(8).Larghezza = 70
            c_gamma_RV.GriTitoloColonne(8).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            c_gamma_RV.GriTitoloColonne(8).TipoDatoGrandezza = UMisGrandezza.Nessuna
            c_gamma_RV.GriTitoloColonne(8).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Intelligente
        End If

        If NOR_nor = NormativaUsata.EC Then
            ' Four columns, R1 to R4, all editable, one global each.
            c_gamma_RH.GriImposta(0, 4, False)
            c_gamma_RH.GriTitoloColLar = 150
            c_gamma_RH.GriTitoloColonne(0).Larghezza = 70
            c_gamma_RH.GriTitoloColonne(0).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            c_gamma_RH.GriTitoloColonne(0).TipoDatoGrandezza = UMisGrandezza.Nessuna
            c_gamma_RH.GriTitoloColonne(0).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Intelligente
            c_gamma_RH.GriTitoloColonne(1).Larghezza = 70
            c_gamma_RH.GriTitoloColonne(1).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            c_gamma_RH.GriTitoloColonne(1).TipoDatoGrandezza = UMisGrandezza.Nessuna
            c_gamma_RH.GriTitoloColonne(1).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Intelligente
            c_gamma_RH.GriTitoloColonne(2).Larghezza = 70
            c_gamma_RH.GriTitoloColonne(2).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            c_gamma_RH.GriTitoloColonne(2).TipoDatoGrandezza = UMisGrandezza.Nessuna
            c_gamma_RH.GriTitoloColonne(2).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Intelligente
            c_gamma_RH.GriTitoloColonne(3).Larghezza = 70
            c_gamma_RH.GriTitoloColonne(3).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            c_gamma_RH.GriTitoloColonne(3).TipoDatoGrandezza = UMisGrandezza.Nessuna
            c_gamma_RH.GriTitoloColonne(3).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Intelligente
        Else
            ' Three columns with 0 and 1 read-only; only column 2 (R3) is editable and stored.
            c_gamma_RH.GriImposta(0, 3, False)
            c_gamma_RH.GriTitoloColLar = 150
            c_gamma_RH.GriTitoloColonne(0).Larghezza = 70
            c_gamma_RH.GriTitoloColonne(0).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            c_gamma_RH.GriTitoloColonne(0).TipoDatoGrandezza = UMisGrandezza.Nessuna
            c_gamma_RH.GriTitoloColonne(0).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Intelligente
            c_gamma_RH.GriTitoloColonne(0).SolaLettura = True
            c_gamma_RH.GriTitoloColonne(1).Larghezza = 70
            c_gamma_RH.GriTitoloColonne(1).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            c_gamma_RH.GriTitoloColonne(1).TipoDatoGrandezza = UMisGrandezza.Nessuna
            c_gamma_RH.GriTitoloColonne(1).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Intelligente
            c_gamma_RH.GriTitoloColonne(1).SolaLettura = True
            c_gamma_RH.GriTitoloColonne(2).Larghezza = 70
            c_gamma_RH.GriTitoloColonne(2).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            c_gamma_RH.GriTitoloColonne(2).TipoDatoGrandezza = UMisGrandezza.Nessuna
            c_gamma_RH.GriTitoloColonne(2).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Intelligente
        End If

        ' Both correlation factors are dimensionless numbers with unit factor 1, so NumValore
        ' holds the value as the user types it.
        c_csi3.NumGrandezza = New UMisGrandezza("", UMis.Dimensione.Adimen, UMis.TipoDimensione.Altro, 1)
        c_csi3.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Intelligente
        c_csi4.NumGrandezza = New UMisGrandezza("", UMis.Dimensione.Adimen, UMis.TipoDimensione.Altro, 1)
        c_csi4.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Intelligente


        ' The grid structure must exist before values are written, so the fill comes last; during
        ' construction this still runs with m_DisattivaEvento True.
        CtrAggiorna()

    End Sub

    ''' <summary>
    ''' Copies every global into its cell, and writes 1 into the cells that have no global under the
    ''' non-EC layout. It is used both for the first fill and to resynchronise the grids after a
    ''' paste, so any value shown afterwards is the one actually stored. Callers must disable events
    ''' around it once the form is live.
    ''' </summary>
    Private Sub CtrAggiorna()

        If NOR_nor = NormativaUsata.EC Then
            ' Rows must exist before GriValoreNumero writes into them; three rows map to base,
            ' shaft compression and shaft tension.
            c_gamma_RV.GriNumRig = 3

            ' Indexes are (row, column), so each block below fills one column top to bottom: _b in
            ' row 0, _sc in row 1, _st in row 2.
            c_gamma_RV.GriValoreNumero(0, 0) = NOR_EC_R1_pain_b
            c_gamma_RV.GriValoreNumero(1, 0) = NOR_EC_R1_pain_sc
            c_gamma_RV.GriValoreNumero(2, 0) = NOR_EC_R1_pain_st

            c_gamma_RV.GriValoreNumero(0, 1) = NOR_EC_R2_pain_b
            c_gamma_RV.GriValoreNumero(1, 1) = NOR_EC_R2_pain_sc
            c_gamma_RV.GriValoreNumero(2, 1) = NOR_EC_R2_pain_st

            c_gamma_RV.GriValoreNumero(0, 2) = NOR_EC_R3_pain_b
            c_gamma_RV.GriValoreNumero(1, 2) = NOR_EC_R3_pain_sc
            c_gamma_RV.GriValoreNumero(2, 2) = NOR_EC_R3_pain_st

            c_gamma_RV.GriValoreNumero(0, 3) = NOR_EC_R4_pain_b
            c_gamma_RV.GriValoreNumero(1, 3) = NOR_EC_R4_pain_sc
            c_gamma_RV.GriValoreNumero(2, 3) = NOR_EC_R4_pain_st

            ' Column 4 starts the bored group; the globals switch from the pain to the patr suffix
            ' here, and the Changed and paste handlers use the same switch.
            c_gamma_RV.GriValoreNumero(0, 4) = NOR_EC_R1_patr_b
            c_gamma_RV.GriValoreNumero(1, 4) = NOR_EC_R1_patr_sc
            c_gamma_RV.GriValoreNumero(2, 4) = NOR_EC_R1_patr_st

            c_gamma_RV.GriValoreNumero(0, 5) = NOR_EC_R2_patr_b
            c_gamma_RV.GriValoreNumero(1, 5) = NOR_EC_R2_patr_sc
            c_gamma_RV.GriValoreNumero(2, 5) = NOR_EC_R2_patr_st

            c_gamma_RV.GriValoreNumero(0, 6) = NOR_EC_R3_patr_b
            c_gamma_RV.GriValoreNumero(1, 6) = NOR_EC_R3_patr_sc
            c_gamma_RV.GriValoreNumero(2, 6) = NOR_EC_R3_patr_st

            c_gamma_RV.GriValoreNumero(0, 7) = NOR_EC_R4_patr_b
            c_gamma_RV.GriValoreNumero(1, 7) = NOR_EC_R4_patr_sc
            c_gamma_RV.GriValoreNumero(2, 7) = NOR_EC_R4_patr_st

            ' Column 8 starts the CFA group, whose globals carry the paec suffix.
            c_gamma_RV.GriValoreNumero(0, 8) = NOR_EC_R1_paec_b
            c_gamma_RV.GriValoreNumero(1, 8) = NOR_EC_R1_paec_sc
            c_gamma_RV.GriValoreNumero(2, 8) = NOR_EC_R1_paec_st

            c_gamma_RV.GriValoreNumero(0, 9) = NOR_EC_R2_paec_b
            c_gamma_RV.GriValoreNumero(1, 9) = NOR_EC_R2_paec_sc
            c_gamma_RV.GriValoreNumero(2, 9) = NOR_EC_R2_paec_st

            c_gamma_RV.GriValoreNumero(0, 10) = NOR_EC_R3_paec_b
            c_gamma_RV.GriValoreNumero(1, 10) = NOR_EC_R3_paec_sc
            c_gamma_RV.GriValoreNumero(2, 10) = NOR_EC_R3_paec_st

            c_gamma_RV.GriValoreNumero(0, 11) = NOR_EC_R4_paec_b
            c_gamma_RV.GriValoreNumero(1, 11) = NOR_EC_R4_paec_sc
            c_gamma_RV.GriValoreNumero(2, 11) = NOR_EC_R4_paec_st
        Else
            ' Same three rows; only the column count differs from the EC case.
            c_gamma_RV.GriNumRig = 3

            ' Columns without a global show a constant 1. These cells are read-only, and after a
            ' paste CtrAggiorna puts the 1 back whatever was pasted there.
            c_gamma_RV.GriValoreNumero(0, 0) = 1
            c_gamma_RV.GriValoreNumero(1, 0) = 1
            c_gamma_RV.GriValoreNumero(2, 0) = 1

            c_gamma_RV.GriValoreNumero(0, 1) = 1
            c_gamma_RV.GriValoreNumero(1, 1) = 1
            c_gamma_RV.GriValoreNumero(2, 1) = 1

            ' Column 2 is driven R3, the first column backed by an NTC global.
            c_gamma_RV.GriValoreNumero(0, 2) = NOR_NTC_R3_pain_b
            c_gamma_RV.GriValoreNumero(1, 2) = NOR_NTC_R3_pain_sc
            c_gamma_RV.GriValoreNumero(2, 2) = NOR_NTC_R3_pain_st

            c_gamma_RV.GriValoreNumero(0, 3) = 1
            c_gamma_RV.GriValoreNumero(1, 3) = 1
            c_gamma_RV.GriValoreNumero(2, 3) = 1

            c_gamma_RV.GriValoreNumero(0, 4) = 1
            c_gamma_RV.GriValoreNumero(1, 4) = 1
            c_gamma_RV.GriValoreNumero(2, 4) = 1

            c_gamma_RV.GriValoreNumero(0, 5) = NOR_NTC_R3_patr_b
            c_gamma_RV.GriValoreNumero(1, 5) = NOR_NTC_R3_patr_sc
            c_gamma_RV.GriValoreNumero(2, 5) = NOR_NTC_R3_patr_st

            c_gamma_RV.GriValoreNumero(0, 6) = 1
            c_gamma_RV.GriValoreNumero(1, 6) = 1
            c_gamma_RV.GriValoreNumero(2, 6) = 1

            c_gamma_RV.GriValoreNumero(0, 7) = 1
            c_gamma_RV.GriValoreNumero(1, 7) = 1
            c_gamma_RV.GriValoreNumero(2, 7) = 1

            c_gamma_RV.GriValoreNumero(0, 8) = NOR_NTC_R3_paec_b
            c_gamma_RV.GriValoreNumero(1, 8) = NOR_NTC_R3_paec_sc
            c_gamma_RV.GriValoreNumero(2, 8) = NOR_NTC_R3_paec_st

        End If

        If NOR_nor = NormativaUsata.EC Then
            ' One row holding the transverse factor for each combination.
            c_gamma_RH.GriNumRig = 1

            c_gamma_RH.GriValoreNumero(0, 0) = NOR_EC_R1_pa_tr
            c_gamma_RH.GriValoreNumero(0, 1) = NOR_EC_R2_pa_tr
            c_gamma_RH.GriValoreNumero(0, 2) = NOR_EC_R3_pa_tr
            c_gamma_RH.GriValoreNumero(0, 3) = NOR_EC_R4_pa_tr
        Else
            c_gamma_RH.GriNumRig = 1

            ' Columns 0 and 1 are fixed at 1, column 2 takes the stored R3 value.
            c_gamma_RH.GriValoreNumero(0, 0) = 1
            c_gamma_RH.GriValoreNumero(0, 1) = 1
            c_gamma_RH.GriValoreNumero(0, 2) = NOR_NTC_R3_pa_tr
        End If

        ' The correlation factors keep separate globals per standard, so switching NOR_nor shows a
        ' different pair without losing the other.
        If NOR_nor = NormativaUsata.EC Then
            c_csi3.NumValore = NOR_EC_csi3_pa
            c_csi4.NumValore = NOR_EC_csi4_pa
        Else
            c_csi3.NumValore = NOR_NTC_csi3_pa
            c_csi4.NumValore = NOR_NTC_csi4_pa
        End If

    End Sub

    ''' <summary>
    ''' Bounds a typed vertical-grid value to the range above 0 up to and including 10: 1.15 and 10
    ''' are accepted, while 0, -1 and 10.01 are refused. The refusal is set first and only lifted
    ''' once both checks pass, so any early exit leaves the edit rejected.
    ''' </summary>
    Private Sub c_gamma_RV_ISGriTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrGriStringhe.ISGriTextChangingEventArgs) Handles c_gamma_RV.ISGriTextChanging

        ' While the flag is set the handler does not touch ConsentiModifica at all, so
        ' programmatic writes go through unchecked.
        If m_DisattivaEvento = True Then Exit Sub

        e.ConsentiModifica = False

        ' Zero is rejected as well as negatives, so a factor can never be set to 0 by typing.
        If e.ValoreNumeroNuovo <= 0 Then Exit Sub
        If e.ValoreNumeroNuovo > 10 Then Exit Sub

        e.ConsentiModifica = True

    End Sub

    ''' <summary>
    ''' Copies the edited cell into the global chosen by column and row, using the same layout as
    ''' CtrAggiorna. Rows outside 0 to 2 and unmapped columns match no case and change nothing.
    ''' Since this runs on every accepted edit, the globals are always current and Conferma has
    ''' nothing left to save.
    ''' </summary>
    Private Sub c_gamma_RV_ISGriTextChanged(ByVal sender As Object, ByVal e As MideVan.CtrGriStringhe.ISGriIndexEventArgs) Handles c_gamma_RV.ISGriTextChanged

        If m_DisattivaEvento = True Then Exit Sub

        ' The mapping is chosen by NOR_nor at the time of the edit, so it must match the layout
        ' CtrImposta built.
        If NOR_nor = NormativaUsata.EC Then

            ' Column picks the pile type and combination, row picks base, shaft compression or
            ' shaft tension; for example column 6, row 1 stores NOR_EC_R3_patr_sc.
            Select Case e.ICol
                Case 0
                    Select Case e.IRig
                        Case 0 : NOR_EC_R1_pain_b = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                        Case 1 : NOR_EC_R1_pain_sc = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                        Case 2 : NOR_EC_R1_pain_st = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                    End Select
                Case 1
                    Select Case e.IRig
                        Case 0 : NOR_EC_R2_pain_b = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                        Case 1 : NOR_EC_R2_pain_sc = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                        Case 2 : NOR_EC_R2_pain_st = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                    End Select
                Case 2
                    Select Case e.IRig
                        Case 0 : NOR_EC_R3_pain_b = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                        Case 1 : NOR_EC_R3_pain_sc = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                        Case 2 : NOR_EC_R3_pain_st = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                    End Select
                Case 3
                    Select Case e.IRig
                        Case 0 : NOR_EC_R4_pain_b = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                        Case 1 : NOR_EC_R4_pain_sc = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                        Case 2 : NOR_EC_R4_pain_st = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                    End Select
                Case 4
                    Select Case e.IRig
                        Case 0 : NOR_EC_R1_patr_b = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                        Case 1 : NOR_EC_R1_patr_sc = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                        Case 2 : NOR_EC_R1_patr_st = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                    End Select
                Case 5
                    Select Case e.IRig
                        Case 0 : NOR_EC_R2_patr_b = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                        Case 1 : NOR_EC_R2_patr_sc = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                        Case 2 : NOR_EC_R2_patr_st = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                    End Select
                Case 6
                    Select Case e.IRig
                        Case 0 : NOR_EC_R3_patr_b = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                        Case 1 : NOR_EC_R3_patr_sc = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                        Case 2 : NOR_EC_R3_patr_st = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                    End Select
                Case 7
                    Select Case e.IRig
                        Case 0 : NOR_EC_R4_patr_b = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                        Case 1 : NOR_EC_R4_patr_sc = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                        Case 2 : NOR_EC_R4_patr_st = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                    End Select
                Case 8
                    Select Case e.IRig
                        Case 0 : NOR_EC_R1_paec_b = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                        Case 1 : NOR_EC_R1_paec_sc = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                        Case 2 : NOR_EC_R1_paec_st = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                    End Select
                Case 9
                    Select Case e.IRig
                        Case 0 : NOR_EC_R2_paec_b = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                        Case 1 : NOR_EC_R2_paec_sc = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                        Case 2 : NOR_EC_R2_paec_st = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                    End Select
                Case 10
                    Select Case e.IRig
                        Case 0 : NOR_EC_R3_paec_b = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                        Case 1 : NOR_EC_R3_paec_sc = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                        Case 2 : NOR_EC_R3_paec_st = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                    End Select
                Case 11
                    Select Case e.IRig
                        Case 0 : NOR_EC_R4_paec_b = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                        Case 1 : NOR_EC_R4_paec_sc = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                        Case 2 : NOR_EC_R4_paec_st = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                    End Select
            End Select

        Else

            ' Columns 0 and 1, 3 and 4, 6 and 7 have empty cases: those cells are read-only and
            ' have no global, so only 2, 5 and 8 store anything.
            Select Case e.ICol
                Case 0
                Case 1
                Case 2
                    Select Case e.IRig
                        Case 0 : NOR_NTC_R3_pain_b = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                        Case 1 : NOR_NTC_R3_pain_sc = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                        Case 2 : NOR_NTC_R3_pain_st = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                    End Select
                Case 3
                Case 4
                Case 5
                    Select Case e.IRig
                        Case 0 : NOR_NTC_R3_patr_b = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                        Case 1 : NOR_NTC_R3_patr_sc = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                        Case 2 : NOR_NTC_R3_patr_st = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                    End Select
                Case 6
                Case 7
                Case 8
                    Select Case e.IRig
                        Case 0 : NOR_NTC_R3_paec_b = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                        Case 1 : NOR_NTC_R3_paec_sc = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                        Case 2 : NOR_NTC_R3_paec_st = c_gamma_RV.GriValoreNumero(e.IRig, e.ICol)
                    End Select
            End Select

        End If

    End Sub

    ''' <summary>
    ''' Handles a whole-grid paste. A paste whose stored values fall outside the range allowed for
    ''' typed cells (above 0, at most 10) is ignored whole. The grid is then reloaded from the globals.
    ''' </summary>
    Private Sub c_gamma_RV_pm_ISGriPaste(ByVal sender As Object, ByVal e As MideVan.CtrGriStringhe.ISGriClipboardEventArgs) Handles c_gamma_RV.ISGriPaste

        ' The pasted block must match the whole grid, three rows by 12 or 9 columns; any other
        ' size is ignored without changing a global.
        If e.NumRig <> c_gamma_RV.GriNumRig Then Exit Sub
        If e.NumCol <> c_gamma_RV.GriNumCol Then Exit Sub

        ' Same range as typed cells. Under NTC only the stored R3 columns (2, 5, 8) are checked.
        Dim valore As Double
        For iCol As Integer = 0 To e.NumCol - 1
            ' Under NTC a column is checked only when iCol Mod 3 is 2: columns 2, 5 and 8 give
            ' remainder 2, while for example column 4 gives 1 and is skipped, so values pasted
            ' into read-only columns are never checked or stored.
            If NOR_nor <> NormativaUsata.EC AndAlso iCol Mod 3 <> 2 Then Continue For
            For iRig As Integer = 0 To e.NumRig - 1
                ' Only values that parse are range-checked here. A cell that does not parse passes
                ' this loop and instead makes Double.Parse below throw, which stops the remaining
                ' assignments while leaving the earlier ones stored.
                If Double.TryParse(CStr(e.Matrice.GetValue(iRig, iCol)), valore) AndAlso (valore <= 0 OrElse valore > 10) Then Exit Sub
            Next
        Next


        If NOR_nor = NormativaUsata.EC Then

            With e.Matrice

                ' Assignments run in column order, so a failure partway through leaves the columns
                ' before it updated and the rest unchanged.
                Try
                    NOR_EC_R1_pain_b = Double.Parse(.GetValue(0, 0))
                    NOR_EC_R1_pain_sc = Double.Parse(.GetValue(1, 0))
                    NOR_EC_R1_pain_st = Double.Parse(.GetValue(2, 0))

                    NOR_EC_R2_pain_b = Double.Parse(.GetValue(0, 1))
                    NOR_EC_R2_pain_sc = Double.Parse(.GetValue(1, 1))
                    NOR_EC_R2_pain_st = Double.Parse(.GetValue(2, 1))

                    NOR_EC_R3_pain_b = Double.Parse(.GetValue(0, 2))
                    NOR_EC_R3_pain_sc = Double.Parse(.GetValue(1, 2))
                    NOR_EC_R3_pain_st = Double.Parse(.GetValue(2, 2))

                    NOR_EC_R4_pain_b = Double.Parse(.GetValue(0, 3))
                    NOR_EC_R4_pain_sc = Double.Parse(.GetValue(1, 3))
                    NOR_EC_R4_pain_st = Double.Parse(.GetValue(2, 3))

                    NOR_EC_R1_patr_b = Double.Parse(.GetValue(0, 4))
                    NOR_EC_R1_patr_sc = Double.Parse(.GetValue(1, 4))
                    NOR_EC_R1_patr_st = Double.Parse(.GetValue(2, 4))

                    NOR_EC_R2_patr_b = Double.Parse(.GetValue(0, 5))
                    NOR_EC_R2_patr_sc = Double.Parse(.GetValue(1, 5))
                    NOR_EC_R2_patr_st = Double.Parse(.GetValue(2, 5))

                    NOR_EC_R3_patr_b = Double.Parse(.GetValue(0, 6))
                    NOR_EC_R3_patr_sc = Double.Parse(.GetValue(1, 6))
                    NOR_EC_R3_patr_st = Double.Parse(.GetValue(2, 6))

                    NOR_EC_R4_patr_b = Double.Parse(.GetValue(0, 7))
                    NOR_EC_R4_patr_sc = Double.Parse(.GetValue(1, 7))
                    NOR_EC_R4_patr_st = Double.Parse(.GetValue(2, 7))

                    NOR_EC_R1_paec_b = Double.Parse(.GetValue(0, 8))
                    NOR_EC_R1_paec_sc = Double.Parse(.GetValue(1, 8))
                    NOR_EC_R1_paec_st = Double.Parse(.GetValue(2, 8))

                    NOR_EC_R2_paec_b = Double.Parse(.GetValue(0, 9))
                    NOR_EC_R2_paec_sc = Double.Parse(.GetValue(1, 9))
                    NOR_EC_R2_paec_st = Double.Parse(.GetValue(2, 9))

                    NOR_EC_R3_paec_b = Double.Parse(.GetValue(0, 10))
                    NOR_EC_R3_paec_sc = Double.Parse(.GetValue(1, 10))
                    NOR_EC_R3_paec_st = Double.Parse(.GetValue(2, 10))

                    NOR_EC_R4_paec_b = Double.Parse(.GetValue(0, 11))
                    NOR_EC_R4_paec_sc = Double.Parse(.GetValue(1, 11))
                    NOR_EC_R4_paec_st = Double.Parse(.GetValue(2, 11))

                Catch ex As Exception

                End Try

            End With

        Else

            ' Only the three R3 columns are read; the other six columns of the pasted block are
            ' discarded.
            With e.Matrice

                Try

                    NOR_NTC_R3_pain_b = Double.Parse(.GetValue(0, 2))
                    NOR_NTC_R3_pain_sc = Double.Parse(.GetValue(1, 2))
                    NOR_NTC_R3_pain_st = Double.Parse(.GetValue(2, 2))

                    NOR_NTC_R3_patr_b = Double.Parse(.GetValue(0, 5))
                    NOR_NTC_R3_patr_sc = Double.Parse(.GetValue(1, 5))
                    NOR_NTC_R3_patr_st = Double.Parse(.GetValue(2, 5))

                    NOR_NTC_R3_paec_b = Double.Parse(.GetValue(0, 8))
                    NOR_NTC_R3_paec_sc = Double.Parse(.GetValue(1, 8))
                    NOR_NTC_R3_paec_st = Double.Parse(.GetValue(2, 8))

                Catch ex As Exception

                End Try

            End With

        End If


        ' Refilling with the flag set keeps the Changed handler from copying each cell back; the
        ' refresh makes the grid show exactly what was stored, including the fixed 1s and any
        ' values left unchanged by a failed parse.
        m_DisattivaEvento = True
        CtrAggiorna()
        m_DisattivaEvento = False


    End Sub

    ''' <summary>
    ''' Same bounds as the vertical grid: a typed transverse factor must be above 0 and at most 10,
    ''' so 1.3 is accepted and 0 or 12 refused.
    ''' </summary>
    Private Sub c_gamma_RH_ISGriTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrGriStringhe.ISGriTextChangingEventArgs) Handles c_gamma_RH.ISGriTextChanging

        If m_DisattivaEvento = True Then Exit Sub

        e.ConsentiModifica = False

        If e.ValoreNumeroNuovo <= 0 Then Exit Sub
        If e.ValoreNumeroNuovo > 10 Then Exit Sub

        e.ConsentiModifica = True

    End Sub

    ''' <summary>
    ''' Copies an edited transverse factor into its global by column; only row 0 exists, so the
    ''' inner selects match row 0 alone.
    ''' </summary>
    Private Sub c_gamma_RH_ISGriTextChanged(ByVal sender As Object, ByVal e As MideVan.CtrGriStringhe.ISGriIndexEventArgs) Handles c_gamma_RH.ISGriTextChanged

        If m_DisattivaEvento = True Then Exit Sub

        If NOR_nor = NormativaUsata.EC Then

            Select Case e.ICol
                Case 0
                    Select Case e.IRig
                        Case 0 : NOR_EC_R1_pa_tr = c_gamma_RH.GriValoreNumero(e.IRig, e.ICol)
                    End Select
                Case 1
                    Select Case e.IRig
                        Case 0 : NOR_EC_R2_pa_tr = c_gamma_RH.GriValoreNumero(e.IRig, e.ICol)
                    End Select
                Case 2
                    Select Case e.IRig
                        Case 0 : NOR_EC_R3_pa_tr = c_gamma_RH.GriValoreNumero(e.IRig, e.ICol)
                    End Select
                Case 3
                    Select Case e.IRig
                        Case 0 : NOR_EC_R4_pa_tr = c_gamma_RH.GriValoreNumero(e.IRig, e.ICol)
                    End Select
            End Select

        Else

            ' Only column 2 is stored under NTC, because columns 0 and 1 are read-only and show a
            ' fixed 1.
            Select Case e.ICol
                Case 0
                Case 1
                Case 2
                    Select Case e.IRig
                        Case 0 : NOR_NTC_R3_pa_tr = c_gamma_RH.GriValoreNumero(e.IRig, e.ICol)
                    End Select
            End Select

        End If

    End Sub

    ''' <summary>
    ''' The paste must be exactly 1 row by 4 (EC) or 3 (NTC) columns. As in the vertical grid, a
    ''' paste with a stored value outside the typed range is ignored whole, and parse failures
    ''' leave earlier cells stored, and the error is swallowed.
    ''' </summary>
    Private Sub c_gamma_RH_pm_ISGriPaste(ByVal sender As Object, ByVal e As MideVan.CtrGriStringhe.ISGriClipboardEventArgs) Handles c_gamma_RH.ISGriPaste

        ' The block must be exactly one row with the same column count as the grid.
        If e.NumRig <> c_gamma_RH.GriNumRig Then Exit Sub
        If e.NumCol <> c_gamma_RH.GriNumCol Then Exit Sub

        ' Same range as typed cells. Under NTC only the stored R3 column (2) is checked.
        Dim valore As Double
        For iCol As Integer = 0 To e.NumCol - 1
            ' Under NTC only column 2 is checked, since it is the only column read below.
            If NOR_nor <> NormativaUsata.EC AndAlso iCol <> 2 Then Continue For
            If Double.TryParse(CStr(e.Matrice.GetValue(0, iCol)), valore) AndAlso (valore <= 0 OrElse valore > 10) Then Exit Sub
        Next


        If NOR_nor = NormativaUsata.EC Then

            With e.Matrice

                Try

                    ' Assigned in column order, so a parse failure in column 2 keeps R1 and R2 but
                    ' leaves R3 and R4 unchanged.
                    NOR_EC_R1_pa_tr = Double.Parse(.GetValue(0, 0))
                    NOR_EC_R2_pa_tr = Double.Parse(.GetValue(0, 1))
                    NOR_EC_R3_pa_tr = Double.Parse(.GetValue(0, 2))
                    NOR_EC_R4_pa_tr = Double.Parse(.GetValue(0, 3))

                Catch ex As Exception

                End Try

            End With

        Else

            With e.Matrice

                Try

                    NOR_NTC_R3_pa_tr = Double.Parse(.GetValue(0, 2))

                Catch ex As Exception

                End Try

            End With

        End If


        ' Refill with events disabled so the grid shows the stored values, including the fixed 1s
        ' in read-only NTC columns.
        m_DisattivaEvento = True
        CtrAggiorna()
        m_DisattivaEvento = False


    End Sub

    ''' <summary>
    ''' This handler is wired to both c_csi3 and c_csi4. It accepts zero and refuses
    ''' negatives, so -0.1 is refused.
    ''' </summary>
    Private Sub c_csi_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_csi3.ISNumTextChanging, c_csi4.ISNumTextChanging

        ' Acceptance is the default here, the reverse of the grid handlers, and there is no upper
        ' limit; 0 and 25 are both accepted. Unlike the grid handlers it does not consult
        ' m_DisattivaEvento.
        e.ConsentiModifica = True

        If e.ValoreNuovo < 0 Then e.ConsentiModifica = False

    End Sub

    ''' <summary>
    ''' Stores the new value under the current standard. It does not check m_DisattivaEvento, so if
    ''' the control raises this event when CtrAggiorna assigns NumValore, the value written back is
    ''' the one just read from the same global.
    ''' </summary>
    Private Sub c_csi3_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_csi3.ISNumTextChanged

        If NOR_nor = NormativaUsata.EC Then
            NOR_EC_csi3_pa = c_csi3.NumValore
        Else
            NOR_NTC_csi3_pa = c_csi3.NumValore
        End If

    End Sub

    ''' <summary>
    ''' Same as the csi 3 handler, for the csi 4 field and its pair of globals.
    ''' </summary>
    Private Sub c_csi4_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_csi4.ISNumTextChanged

        If NOR_nor = NormativaUsata.EC Then
            NOR_EC_csi4_pa = c_csi4.NumValore
        Else
            NOR_NTC_csi4_pa = c_csi4.NumValore
        End If

    End Sub

    ''' <summary>
    ''' Only closes the form: every accepted edit has already been written to the globals, so there
    ''' is no separate commit and no step that restores earlier values.
    ''' </summary>
    Private Sub Conferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Conferma.Click
        Me.Close()
    End Sub

#End Region

End Class
