' Builds the bill-of-quantities section of a report for the wall: a bold heading, a table of
' concrete and steel quantities for the stem, the footing and the whole wall with their costs, and
' two footnote paragraphs. It only reads module-level results (the RIS_ values and the fe_ flags),
' so those must be computed before Cap_Computo runs. Each element is created with its parent
' (report, table or row), and cells are added left to right in creation order, so the order of the
' New calls is the layout.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports MideVan
Partial Module Relazione

    ''' <summary>
    ''' Writes into rl, chooses each label's language with lc, and converts every numeric quantity
    ''' through con with the default text option held in a.
    ''' </summary>
    Sub Cap_Computo(ByVal rl As RelRelazione, ByVal lc As String, ByVal con As UMisConvenzioni)
        Dim a As UMis.OpzTesto
        ' s holds the 8-high text used for every number in the value row; ss2 is the same height,
        ' bold and italic, for the sub-headings that the optional reinforcement groups add inside
        ' a cell.
        Dim s As New RelStileTes
        Dim c As RelEParagrafo
        Dim i As RelTesto
        Dim e As RelETabella
        Dim m As RelTabRiga
        Dim g As RelTabCella
        Dim o, p, q As RelStileTes
        '
        ' stili
        s.CarAltezza = 8
        '
        ' stili
        Dim ss2 As New RelStileTes
        ss2.CarAltezza = 8
        ss2.Grassetto = True : ss2.Corsivo = True
        '
        ' stili
        o = New RelStileTes
        ' q is bold and is used for both header rows and the total-cost row; o keeps the default
        ' style for the footnotes.
        q = New RelStileTes
        q.Grassetto = True
        p = New RelStileTes
        p.Corsivo = True
        '
        Dim ss1 As New RelStileTes
        ss1.Corsivo = True
        a = UMis.OpzTesto.Predefinito
        ' A paragraph holding a single space acts as a blank line before and after the heading.
        c = New RelEParagrafo(rl) : c.Inserisci(" ")
        c = New RelEParagrafo(rl)
        i = New RelTesto(lin_txt_(" Computo metrico Calcestruzzo e Acciaio : ", " Bill of quantities (reinforcements and concrete) : ", " Calcul métrique estimatif (béton et ferraillage) : ", lc))
        i.StileCrea() : i.Stile.Grassetto = True : c.Inserisci(i)
        c = New RelEParagrafo(rl) : c.Inserisci(" ")
        e = New RelETabella(rl)
        '
        m = New RelTabRiga(e)
        ' The header row pairs its six cells: the left cell of each pair drops its right border
        ' and the right cell drops its left border. Three column groups (stem, footing, total)
        ' therefore each look like one grey cell over two columns.
        g = New RelTabCella(m)
        g.Inserisci(lin_txt_("Fusto", "Stem", "Rideau", lc), q)
        g.StileCrea() : g.Stile.RigaDes = False : g.Stile.SfoColore = Drawing.Color.LightGray
        g = New RelTabCella(m)
        g.Inserisci(" ", q)
        g.StileCrea() : g.Stile.RigaSin = False : g.Stile.SfoColore = Drawing.Color.LightGray
        g = New RelTabCella(m)
        g.Inserisci(lin_txt_("Fondazione", "Footing", "Semelle", lc), q)
        g.StileCrea() : g.Stile.RigaDes = False : g.Stile.SfoColore = Drawing.Color.LightGray
        g = New RelTabCella(m)
        g.Inserisci(" ", q)
        g.StileCrea() : g.Stile.RigaSin = False : g.Stile.SfoColore = Drawing.Color.LightGray
        g = New RelTabCella(m)
        g.Inserisci(lin_txt_("Totale", "Overall", "Total", lc), q)
        g.StileCrea() : g.Stile.RigaDes = False : g.Stile.SfoColore = Drawing.Color.LightGray
        g = New RelTabCella(m)
        g.Inserisci(" ", q)
        g.StileCrea() : g.Stile.RigaSin = False : g.Stile.SfoColore = Drawing.Color.LightGray
        '
        m = New RelTabRiga(e)
        ' The second header row repeats concrete then steel three times, so column k of each pair
        ' lines up with the group above it.
        g = New RelTabCella(m)
        g.Inserisci(lin_txt_("cls", "conc", "béton", lc), q)
        g.StileCrea() : g.Stile.SfoColore = Drawing.Color.LightGray
        g = New RelTabCella(m)
        g.Inserisci(lin_txt_("acciaio", "steel", "acier", lc), q)
        g.StileCrea() : g.Stile.SfoColore = Drawing.Color.LightGray
        g = New RelTabCella(m)
        g.Inserisci(lin_txt_("cls", "conc", "béton", lc), q)
        g.StileCrea() : g.Stile.SfoColore = Drawing.Color.LightGray
        g = New RelTabCella(m)
        g.Inserisci(lin_txt_("acciaio", "steel", "acier", lc), q)
        g.StileCrea() : g.Stile.SfoColore = Drawing.Color.LightGray
        g = New RelTabCella(m)
        g.Inserisci(lin_txt_("cls", "conc", "béton", lc), q)
        g.StileCrea() : g.Stile.SfoColore = Drawing.Color.LightGray
        g = New RelTabCella(m)
        g.Inserisci(lin_txt_("acciaio", "steel", "acier", lc), q)
        g.StileCrea() : g.Stile.SfoColore = Drawing.Color.LightGray
        '
        m = New RelTabRiga(e)
        g = New RelTabCella(m)
        g.Inserisci(lin_txt_("- vol. = ", "- vol. = ", "- vol. = ", lc))
        ' The volume is scaled by 1000^2 before conversion, so 0.5 goes in as 500000; the lengths
        ' below are scaled by 100, so 12.3 goes in as 1230.
        g.Inserisci(RIS_VolFustoMuro * 1000 ^ 2, UMisConvenzioni.Tipologia.MassaVolume, con, a, s)
        g.ACapo()
        g.Inserisci(lin_txt_("- peso = ", "- weight = ", "- poids = ", lc))
        g.Inserisci(RIS_PesFustoMuro, UMisConvenzioni.Tipologia.Peso, con, a, s)
        g = New RelTabCella(m)
        g.Inserisci(lin_txt_("- lung. = ", "- length = ", "- longueur = ", lc))
        g.Inserisci(RIS_LunFustoAcc * 100, UMisConvenzioni.Tipologia.Lunghezza, con, a, s)
        g.ACapo()
        g.Inserisci(lin_txt_("- peso = ", "- weight = ", "- poids = ", lc))
        g.Inserisci(RIS_PesFustoAcc, UMisConvenzioni.Tipologia.Peso, con, a, s)
        ' Each enabled flag appends a bold-italic title plus a length line and a weight line to
        ' the same steel cell, so that cell grows taller than the others. This includes the
        ' fe_atf_si group, whose quantities are footing values.
        If fe_stf_si Then
            g.ACapo() : g.Inserisci(lin_txt_("- Staffe:", "- Stirrups:", "- Cadres:", lc), ss2)
            g.ACapo() : g.Inserisci(lin_txt_("- lung. = ", "- length = ", "- longueur = ", lc))
            g.Inserisci(RIS_LunFustoAcc_stf * 100, UMisConvenzioni.Tipologia.Lunghezza, con, a, s)
            g.ACapo() : g.Inserisci(lin_txt_("- peso = ", "- weight = ", "- poids = ", lc))
            g.Inserisci(RIS_PesFustoAcc_stf, UMisConvenzioni.Tipologia.Peso, con, a, s)
        End If
        If fe_armT_si Then
            g.ACapo() : g.Inserisci(lin_txt_("- Arm.Oriz.: ", "- Horiz.Rebars: ", "- Barres horiz.: ", lc), ss2)
            g.ACapo() : g.Inserisci(lin_txt_("- lung. = ", "- length = ", "- longueur = ", lc))
            g.Inserisci(RIS_LunFustoAcc_trv * 100, UMisConvenzioni.Tipologia.Lunghezza, con, a, s)
            g.ACapo() : g.Inserisci(lin_txt_("- peso = ", "- weight = ", "- poids = ", lc))
            g.Inserisci(RIS_PesFustoAcc_trv, UMisConvenzioni.Tipologia.Peso, con, a, s)
        End If
        If fe_atf_si Then
            g.ACapo() : g.Inserisci(lin_txt_("- Arm. a taglio in fondazione:", "- Shear reinforcements in the footing:", "- Ferraillage transversal dans la semelle:", lc), ss2)
            g.ACapo() : g.Inserisci(lin_txt_("- lung. = ", "- length = ", "- longueur = ", lc))
            g.Inserisci(RIS_LunFondAcc_atf * 100, UMisConvenzioni.Tipologia.Lunghezza, con, a, s)
            g.ACapo() : g.Inserisci(lin_txt_("- peso = ", "- weight = ", "- poids = ", lc))
            g.Inserisci(RIS_PesFondAcc_atf, UMisConvenzioni.Tipologia.Peso, con, a, s)
        End If
        '
        g = New RelTabCella(m)
        g.Inserisci(lin_txt_("- vol. = ", "- vol. = ", "- vol. = ", lc))
        g.Inserisci(RIS_VolFondazMuro * 1000 ^ 2, UMisConvenzioni.Tipologia.MassaVolume, con, a, s)
        g.ACapo()
        g.Inserisci(lin_txt_("- peso = ", "- weight = ", "- poids = ", lc))
        g.Inserisci(RIS_PesFondazMuro, UMisConvenzioni.Tipologia.Peso, con, a, s)
        '
        g = New RelTabCella(m)
        g.Inserisci(lin_txt_("- lung. = ", "- length = ", "- longueur = ", lc))
        g.Inserisci(RIS_LunFondazAcc * 100, UMisConvenzioni.Tipologia.Lunghezza, con, a, s)
        g.ACapo()
        g.Inserisci(lin_txt_("- peso = ", "- weight = ", "- poids = ", lc))
        g.Inserisci(RIS_PesFondazAcc, UMisConvenzioni.Tipologia.Peso, con, a, s)
        '
        g = New RelTabCella(m)
        g.Inserisci(lin_txt_("- vol. = ", "- vol. = ", "- vol. = ", lc))
        g.Inserisci(RIS_VolTotaleMuro * 1000 ^ 2, UMisConvenzioni.Tipologia.MassaVolume, con, a, s)
        g.ACapo()
        g.Inserisci(lin_txt_("- peso = ", "- weight = ", "- poids = ", lc))
        ' The total concrete weight printed here is RIS_PesTotaleMuro minus RIS_PesRivestimento,
        ' so it is not the plain total.
        g.Inserisci(RIS_PesTotaleMuro - RIS_PesRivestimento, UMisConvenzioni.Tipologia.Peso, con, a, s)
        g.ACapo()
        ' The concrete cost is joined to text without rounding, so all its decimals appear, in the
        ' current culture's format.
        g.Inserisci(lin_txt_("- costo = ", "- cost = ", "- coût = ", lc) & RIS_C_t_cls & " €", s)
        '
        g = New RelTabCella(m)
        g.Inserisci(lin_txt_("- lung. = ", "- length = ", "- longueur = ", lc))
        g.Inserisci(RIS_LunTotaleAcc * 100, UMisConvenzioni.Tipologia.Lunghezza, con, a, s)
        g.ACapo()
        g.Inserisci(lin_txt_("- peso = ", "- weight = ", "- poids = ", lc))
        g.Inserisci(RIS_PesTotaleAcc, UMisConvenzioni.Tipologia.Peso, con, a, s)
        g.ACapo()
        ' The steel cost is rounded to two decimals first, for example 1234.5678 prints as
        ' 1234.57.
        g.Inserisci(lin_txt_("- costo = ", "- cost = ", "- coût = ", lc) & Math.Round(RIS_C_t_acc, 2) & " €", s)
        '
        m = New RelTabRiga(e)
        ' In the cost row the first four cells are blank and lose their left, right and bottom
        ' borders. Only the last pair, the label and the amount, shows a frame under the total
        ' column group.
        g = New RelTabCella(m)
        g.Inserisci(" ", s)
        g.StileCrea() : g.Stile.RigaSin = False : g.Stile.RigaDes = False : g.Stile.RigaInf = False
        g = New RelTabCella(m)
        g.Inserisci(" ", s)
        g.StileCrea() : g.Stile.RigaSin = False : g.Stile.RigaDes = False : g.Stile.RigaInf = False
        g = New RelTabCella(m)
        g.Inserisci(" ", s)
        g.StileCrea() : g.Stile.RigaSin = False : g.Stile.RigaDes = False : g.Stile.RigaInf = False
        g = New RelTabCella(m)
        g.Inserisci(" ", s)
        g.StileCrea() : g.Stile.RigaSin = False : g.Stile.RigaDes = False : g.Stile.RigaInf = False
        g = New RelTabCella(m)
        g.Inserisci(lin_txt_("costo Totale =", "total Price =", "coût Totale =", lc), q)
        ' The label is centred and has no right border; the amount on its right has no left border
        ' and is left-aligned, so the pair reads as one line.
        g.StileCrea() : g.Stile.RigaDes = False : g.Stile.Allineamento = RelStileCel.RelAllCella.Centro
        g = New RelTabCella(m)
        g.Inserisci(RIS_C_muro & " €", q)
        g.StileCrea() : g.Stile.RigaSin = False : g.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
        '
        c = New RelEParagrafo(rl)
        ' The unit prices are joined into a single text run between three translated fragments,
        ' and they are not rounded.
        i = New RelTesto(lin_txt_("(costi unitari: cls = ", "(unit price: conc = ", "(coûts unitaires: béton = ", lc) & RIS_C_u_cls & lin_txt_(" € a mc; acciaio = ", " € per mc; steel = ", " € par mc; acier = ", lc) & RIS_C_u_acc & lin_txt_(" € a daN)", " € per daN)", " € par daN)", lc), o)
        c.Inserisci(i)
        '
        c = New RelEParagrafo(rl)
        i = New RelTesto(lin_txt_("(Valori da intendersi a modulo di calcolo (", "(Values refer to a single module (", "(Valeurs à prévoir pour chaque module (", lc), o)
        c.Inserisci(i)
        ' The module width goes in without the *100 factor used for the other lengths. The closing
        ' "))" ends both brackets opened in the previous text.
        c.Inserisci(ESG1_intmod_val, UMisConvenzioni.Tipologia.Lunghezza, con, a, o)
        c.Inserisci("))", o)
    End Sub

End Module
