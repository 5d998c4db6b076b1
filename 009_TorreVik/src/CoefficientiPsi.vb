Imports MideVan
Imports MideVan.UMis

''' <summary>
''' Dialog that shows the ψ combination factors Psi0, Psi1 and Psi2 for 15 load categories in the
''' grid c_psi and lets the user edit them in place. The values live in either the NOR_EC_ fields or
''' the NOR_NTC_ fields, and NOR_nor picks the set on every read and every write. CtrAggiorna copies
''' fields into cells. The text-changed handler copies one edited cell back, and the paste handler
''' writes a whole 15 x 3 block and then refills the grid. m_DisattivaEvento is kept True around
''' every call to CtrAggiorna, so program fills never pass through the edit handlers.
''' </summary>
Public Class CoefficientiPsi

    ''' <summary>
    ''' Starts True so the handlers ignore the grid changes made while the constructor builds and
    ''' fills the grid. The constructor clears it once filling is done.
    ''' </summary>
    Private m_DisattivaEvento As Boolean = True
    ' =========================================================================================================================================
    Public Sub New()

        InitializeComponent()

        ' The designer sets AutoScaleMode to None, so Windows Forms does no automatic scaling of
        ' this form and font scaling is left to this call.
        WGui.ScalaFontDpi(Me, 96)
        ' Must run after InitializeComponent, which creates c_psi, and before the language update,
        ' which needs the rows CtrImposta creates.
        CtrImposta()

        ' Cleared only after CtrImposta has loaded the values, so the initial fill neither passes
        ' through the range check nor writes back to the NOR_ fields.
        m_DisattivaEvento = False

        ' Called after CtrImposta because the row titles address rows 0-14, which exist only once
        ' CtrAggiorna has set the row count to 15. With forza False the Italian texts are not
        ' reapplied, since the designer already sets them.
        AggiornaLingua(False)

    End Sub

    ' ----------------------------------------------------------------------------------------------------------------------------------------
    ' Aggiorna la lingua del form
    Public Sub AggiornaLingua(ByVal forza As Boolean)

        ' The language code is compared case-insensitively, and any code other than "en" or "fr"
        ' falls back to Italian.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' English captions are set on every call, whatever forza says, because the designer
            ' holds only the Italian ones.
            AggiornaLinguaEn()
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            ' French is handled like English and is applied unconditionally, both from the
            ' constructor and from later calls.
            AggiornaLinguaFr()
        Else
            ' The Italian texts are the designer defaults, so they only need setting again when
            ' forza is True, for example after the form has shown English or French texts.
            If forza Then
                ' Reached with forza True for "it" and for any unrecognised code, so a code such
                ' as "de" also gets the Italian button and form captions.
                AggiornaLinguaIt()
            End If
        End If

        ' The column headers are set on every call, including the first one from the constructor
        ' with forza False. Their descriptions therefore always follow the current code, even when
        ' the captions above were left alone.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' The short column titles are the same in every language; only the description
            ' changes.
            c_psi.GriTitoloColonne(0).Titolo = "Psi0"
            c_psi.GriTitoloColonne(0).Descrizione = "Combination factor ψ"
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            c_psi.GriTitoloColonne(0).Titolo = "Psi0"
            c_psi.GriTitoloColonne(0).Descrizione = "Coefficient ψ de combinaison"
        Else
            ' Reached for "it" and for any unrecognised code alike, mirroring the caption fallback
            ' above.
            c_psi.GriTitoloColonne(0).Titolo = "Psi0"
            c_psi.GriTitoloColonne(0).Descrizione = "Coefficiente ψ di Combinazione"
        End If

        ' The Psi1 column uses the same three-way choice as column 0; only the index and the short
        ' title change. A fourth column would need a block like this, plus matching entries in
        ' CtrImposta, CtrAggiorna and both handlers.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            c_psi.GriTitoloColonne(1).Titolo = "Psi1"
            c_psi.GriTitoloColonne(1).Descrizione = "Combination factor ψ"
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            c_psi.GriTitoloColonne(1).Titolo = "Psi1"
            c_psi.GriTitoloColonne(1).Descrizione = "Coefficient ψ de combinaison"
        Else
            c_psi.GriTitoloColonne(1).Titolo = "Psi1"
            c_psi.GriTitoloColonne(1).Descrizione = "Coefficiente ψ di Combinazione"
        End If


        ' Psi2 is the last of the three columns CtrImposta sets up, and all three share one
        ' description text per language.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            c_psi.GriTitoloColonne(2).Titolo = "Psi2"
            c_psi.GriTitoloColonne(2).Descrizione = "Combination factor ψ"
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            c_psi.GriTitoloColonne(2).Titolo = "Psi2"
            c_psi.GriTitoloColonne(2).Descrizione = "Coefficient ψ de combinaison"
        Else
            c_psi.GriTitoloColonne(2).Titolo = "Psi2"
            c_psi.GriTitoloColonne(2).Descrizione = "Coefficiente ψ di Combinazione"
        End If

        ' Row order here must match the row indices used in CtrAggiorna, the edit handler and the
        ' paste handler, so moving a row means changing all four places. The description repeats
        ' the title.
        c_psi.GriTitoloRighe(0).Titolo = lin_txt_(Tipo_CarP.variabile_Categoria_A, g_dp.CodiceLingua)
        ' Descrizione is read from Titolo after Titolo has been assigned, so the pair only stays
        ' equal if this order is kept.
        c_psi.GriTitoloRighe(0).Descrizione = c_psi.GriTitoloRighe(0).Titolo

        ' Each row title comes from lin_txt_ given a Tipo_CarP member and the language code, so no
        ' language branch is written here. The code is passed through unchanged: for a code such
        ' as "de" the row titles depend on what lin_txt_ returns, while the captions above fall
        ' back to Italian.
        c_psi.GriTitoloRighe(1).Titolo = lin_txt_(Tipo_CarP.variabile_Categoria_B, g_dp.CodiceLingua)
        c_psi.GriTitoloRighe(1).Descrizione = c_psi.GriTitoloRighe(1).Titolo

        c_psi.GriTitoloRighe(2).Titolo = lin_txt_(Tipo_CarP.variabile_Categoria_C, g_dp.CodiceLingua)
        c_psi.GriTitoloRighe(2).Descrizione = c_psi.GriTitoloRighe(2).Titolo

        c_psi.GriTitoloRighe(3).Titolo = lin_txt_(Tipo_CarP.variabile_Categoria_D, g_dp.CodiceLingua)
        c_psi.GriTitoloRighe(3).Descrizione = c_psi.GriTitoloRighe(3).Titolo

        ' Categories A-H take rows 0-7 in letter order, with one Tipo_CarP member per row.
        c_psi.GriTitoloRighe(4).Titolo = lin_txt_(Tipo_CarP.variabile_Categoria_E, g_dp.CodiceLingua)
        c_psi.GriTitoloRighe(4).Descrizione = c_psi.GriTitoloRighe(4).Titolo

        c_psi.GriTitoloRighe(5).Titolo = lin_txt_(Tipo_CarP.variabile_Categoria_F, g_dp.CodiceLingua)
        c_psi.GriTitoloRighe(5).Descrizione = c_psi.GriTitoloRighe(5).Titolo

        c_psi.GriTitoloRighe(6).Titolo = lin_txt_(Tipo_CarP.variabile_Categoria_G, g_dp.CodiceLingua)
        c_psi.GriTitoloRighe(6).Descrizione = c_psi.GriTitoloRighe(6).Titolo

        c_psi.GriTitoloRighe(7).Titolo = lin_txt_(Tipo_CarP.variabile_Categoria_H, g_dp.CodiceLingua)
        c_psi.GriTitoloRighe(7).Descrizione = c_psi.GriTitoloRighe(7).Titolo

        ' Rows 8-11 hold Vento, the two Neve rows and Variazioni_Termiche. They sit between
        ' categories A-H at rows 0-7 and the three traffic rows at 12-14, and CtrAggiorna and both
        ' handlers use these same indices.
        c_psi.GriTitoloRighe(8).Titolo = lin_txt_(Tipo_CarP.variabile_Vento, g_dp.CodiceLingua)
        c_psi.GriTitoloRighe(8).Descrizione = c_psi.GriTitoloRighe(8).Titolo

        ' Rows 9 and 10 are the two Neve entries, min_1000m before mag_1000m, the same order as
        ' the fields in CtrAggiorna and in both handlers.
        c_psi.GriTitoloRighe(9).Titolo = lin_txt_(Tipo_CarP.variabile_Neve_min_1000m, g_dp.CodiceLingua)
        c_psi.GriTitoloRighe(9).Descrizione = c_psi.GriTitoloRighe(9).Titolo

        c_psi.GriTitoloRighe(10).Titolo = lin_txt_(Tipo_CarP.variabile_Neve_mag_1000m, g_dp.CodiceLingua)
        c_psi.GriTitoloRighe(10).Descrizione = c_psi.GriTitoloRighe(10).Titolo

        c_psi.GriTitoloRighe(11).Titolo = lin_txt_(Tipo_CarP.variabile_Variazioni_Termiche, g_dp.CodiceLingua)
        c_psi.GriTitoloRighe(11).Descrizione = c_psi.GriTitoloRighe(11).Titolo

        ' Rows 12-14 are the three traffic rows. Row 14 is the last index the grid has, because
        ' CtrAggiorna sets 15 rows.
        c_psi.GriTitoloRighe(12).Titolo = lin_txt_(Tipo_CarP.variabili_da_traffico_tandem, g_dp.CodiceLingua)
        c_psi.GriTitoloRighe(12).Descrizione = c_psi.GriTitoloRighe(12).Titolo

        c_psi.GriTitoloRighe(13).Titolo = lin_txt_(Tipo_CarP.variabili_da_traffico_distribuiti, g_dp.CodiceLingua)
        c_psi.GriTitoloRighe(13).Descrizione = c_psi.GriTitoloRighe(13).Titolo

        c_psi.GriTitoloRighe(14).Titolo = lin_txt_(Tipo_CarP.variabili_da_traffico_folla, g_dp.CodiceLingua)
        c_psi.GriTitoloRighe(14).Descrizione = c_psi.GriTitoloRighe(14).Titolo

    End Sub
    ''' <summary>
    ''' Restores the Italian button and form captions. AggiornaLingua calls it only when forza is
    ''' True and the code is neither en nor fr.
    ''' </summary>
    Private Sub AggiornaLinguaIt()

        ' The leading spaces keep the caption clear of the image drawn at the left of the button.
        Conferma.Text = "      Chiudi"
        ' Me.Text is also used as the title of the paste error message boxes, so those boxes
        ' follow the language as well.
        Me.Text = "Coefficienti di Combinazione"

    End Sub
    ''' <summary>
    ''' English counterpart of AggiornaLinguaIt. AggiornaLingua calls it on every language update
    ''' when the code is en, regardless of forza.
    ''' </summary>
    Private Sub AggiornaLinguaEn()

        Conferma.Text = "      Close"
        Me.Text = "Combination factors"

    End Sub
    ''' <summary>
    ''' French counterpart, called on every update when the code is fr, regardless of forza.
    ''' </summary>
    Private Sub AggiornaLinguaFr()
        Conferma.Text = "      Fermer"
        Me.Text = "Facteurs de combinaison"
    End Sub

    ' =========================================================================================================================================
    Private Sub CtrImposta()

        ' Impostazioni iniziali
        c_psi.GriImposta(0, 3, False)
        ' The three value columns below take 3 x 70 = 210 together. None of these widths is
        ' revised when AggiornaLingua later changes the header or row texts.
        c_psi.GriTitoloColLar = 200

        ' Columns 0-2 get identical settings and hold Psi0, Psi1 and Psi2 in that order, the same
        ' indices used in CtrAggiorna and the handlers.
        c_psi.GriTitoloColonne(0).Larghezza = 70
        c_psi.GriTitoloColonne(0).TipoDato = CtrGriStringhe.TabTipoDato.nume
        ' The factors are pure numbers, so no quantity is attached to the column.
        c_psi.GriTitoloColonne(0).TipoDatoGrandezza = UMisGrandezza.Nessuna
        c_psi.GriTitoloColonne(0).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Normale

        ' Column 1, Psi1, gets the same four settings as column 0. A change to width, type or
        ' rounding has to be made in all three blocks to keep the columns alike.
        c_psi.GriTitoloColonne(1).Larghezza = 70
        c_psi.GriTitoloColonne(1).TipoDato = CtrGriStringhe.TabTipoDato.nume
        c_psi.GriTitoloColonne(1).TipoDatoGrandezza = UMisGrandezza.Nessuna
        c_psi.GriTitoloColonne(1).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Normale

        ' Column 2, Psi2, is the last column configured. The paste handler requires a pasted block
        ' to be exactly as wide as the grid.
        c_psi.GriTitoloColonne(2).Larghezza = 70
        c_psi.GriTitoloColonne(2).TipoDato = CtrGriStringhe.TabTipoDato.nume
        c_psi.GriTitoloColonne(2).TipoDatoGrandezza = UMisGrandezza.Nessuna
        c_psi.GriTitoloColonne(2).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Normale

        '--- Aggiorna schermo
        CtrAggiorna()

    End Sub

    ''' <summary>
    ''' Copies the active standard's factors into the grid. Both callers run it with
    ''' m_DisattivaEvento True, so the cell writes do not reach the edit handlers.
    ''' </summary>
    Private Sub CtrAggiorna()

        ' Both branches fill the same 15 x 3 layout; only the source fields differ, EC for the
        ' European standard and NTC for anything else.
        If NOR_nor = NormativaUsata.EC Then
            ' The row count is set before any cell is written so that rows 0-14 exist. The paste
            ' handler compares the pasted block against this count.
            c_psi.GriNumRig = 15
            ' GriValoreNumero takes (row, column): the row is the load category in the order of
            ' the row titles, and the column is the factor index. For example,
            ' NOR_EC_Psi0_Categoria_B lands in (1, 0), the same cell the text-changed handler maps
            ' back to that field.
            c_psi.GriValoreNumero(0, 0) = NOR_EC_Psi0_Categoria_A
            c_psi.GriValoreNumero(1, 0) = NOR_EC_Psi0_Categoria_B
            c_psi.GriValoreNumero(2, 0) = NOR_EC_Psi0_Categoria_C
            c_psi.GriValoreNumero(3, 0) = NOR_EC_Psi0_Categoria_D
            c_psi.GriValoreNumero(4, 0) = NOR_EC_Psi0_Categoria_E
            c_psi.GriValoreNumero(5, 0) = NOR_EC_Psi0_Categoria_F
            c_psi.GriValoreNumero(6, 0) = NOR_EC_Psi0_Categoria_G
            c_psi.GriValoreNumero(7, 0) = NOR_EC_Psi0_Categoria_H
            ' Row 8 closes the group of categories plus Vento; rows 9-14 below finish the Psi0
            ' column.
            c_psi.GriValoreNumero(8, 0) = NOR_EC_Psi0_Vento

            c_psi.GriValoreNumero(9, 0) = NOR_EC_Psi0_Neve_min_1000m
            c_psi.GriValoreNumero(10, 0) = NOR_EC_Psi0_Neve_mag_1000m
            c_psi.GriValoreNumero(11, 0) = NOR_EC_Psi0_Variazioni_Termiche
            c_psi.GriValoreNumero(12, 0) = NOR_EC_Psi0_variabili_da_traffico_tandem
            ' Rows 12-14 take the three traffic fields, which are the last rows of the 15 set
            ' above.
            c_psi.GriValoreNumero(13, 0) = NOR_EC_Psi0_variabili_da_traffico_distribuiti
            c_psi.GriValoreNumero(14, 0) = NOR_EC_Psi0_variabili_da_traffico_folla

            ' Second pass, column 1: the same 15 rows in the same order, now reading the Psi1
            ' fields.
            c_psi.GriValoreNumero(0, 1) = NOR_EC_Psi1_Categoria_A
            c_psi.GriValoreNumero(1, 1) = NOR_EC_Psi1_Categoria_B
            c_psi.GriValoreNumero(2, 1) = NOR_EC_Psi1_Categoria_C
            c_psi.GriValoreNumero(3, 1) = NOR_EC_Psi1_Categoria_D
            c_psi.GriValoreNumero(4, 1) = NOR_EC_Psi1_Categoria_E
            c_psi.GriValoreNumero(5, 1) = NOR_EC_Psi1_Categoria_F
            c_psi.GriValoreNumero(6, 1) = NOR_EC_Psi1_Categoria_G
            c_psi.GriValoreNumero(7, 1) = NOR_EC_Psi1_Categoria_H
            ' NOR_EC_Psi1_Vento lands in (8, 1). A later edit of that cell runs Case 8 under
            ' e.ICol = 1 and writes back to this same field.
            c_psi.GriValoreNumero(8, 1) = NOR_EC_Psi1_Vento

            c_psi.GriValoreNumero(9, 1) = NOR_EC_Psi1_Neve_min_1000m
            c_psi.GriValoreNumero(10, 1) = NOR_EC_Psi1_Neve_mag_1000m
            c_psi.GriValoreNumero(11, 1) = NOR_EC_Psi1_Variazioni_Termiche
            c_psi.GriValoreNumero(12, 1) = NOR_EC_Psi1_variabili_da_traffico_tandem
            c_psi.GriValoreNumero(13, 1) = NOR_EC_Psi1_variabili_da_traffico_distribuiti
            c_psi.GriValoreNumero(14, 1) = NOR_EC_Psi1_variabili_da_traffico_folla


            ' Third pass, column 2, for Psi2. Each of the 45 cells is written exactly once per
            ' call, so no cell in the 15 x 3 area keeps a value from an earlier fill.
            c_psi.GriValoreNumero(0, 2) = NOR_EC_Psi2_Categoria_A
            c_psi.GriValoreNumero(1, 2) = NOR_EC_Psi2_Categoria_B
            c_psi.GriValoreNumero(2, 2) = NOR_EC_Psi2_Categoria_C
            c_psi.GriValoreNumero(3, 2) = NOR_EC_Psi2_Categoria_D
            c_psi.GriValoreNumero(4, 2) = NOR_EC_Psi2_Categoria_E
            c_psi.GriValoreNumero(5, 2) = NOR_EC_Psi2_Categoria_F
            c_psi.GriValoreNumero(6, 2) = NOR_EC_Psi2_Categoria_G
            c_psi.GriValoreNumero(7, 2) = NOR_EC_Psi2_Categoria_H
            c_psi.GriValoreNumero(8, 2) = NOR_EC_Psi2_Vento

            c_psi.GriValoreNumero(9, 2) = NOR_EC_Psi2_Neve_min_1000m
            c_psi.GriValoreNumero(10, 2) = NOR_EC_Psi2_Neve_mag_1000m
            c_psi.GriValoreNumero(11, 2) = NOR_EC_Psi2_Variazioni_Termiche
            c_psi.GriValoreNumero(12, 2) = NOR_EC_Psi2_variabili_da_traffico_tandem
            c_psi.GriValoreNumero(13, 2) = NOR_EC_Psi2_variabili_da_traffico_distribuiti
            c_psi.GriValoreNumero(14, 2) = NOR_EC_Psi2_variabili_da_traffico_folla

        Else
            ' Kept equal to the EC branch, since the row titles and the handlers assume 15 rows
            ' whatever the standard.
            c_psi.GriNumRig = 15
            ' Rows 0-14 of column 0 take the NTC Psi0 fields in the same order as the EC Psi0
            ' fields above. A field added to one branch needs its twin in the other, or the two
            ' standards show different layouts.
            c_psi.GriValoreNumero(0, 0) = NOR_NTC_Psi0_Categoria_A
            c_psi.GriValoreNumero(1, 0) = NOR_NTC_Psi0_Categoria_B
            c_psi.GriValoreNumero(2, 0) = NOR_NTC_Psi0_Categoria_C
            c_psi.GriValoreNumero(3, 0) = NOR_NTC_Psi0_Categoria_D
            c_psi.GriValoreNumero(4, 0) = NOR_NTC_Psi0_Categoria_E
            c_psi.GriValoreNumero(5, 0) = NOR_NTC_Psi0_Categoria_F
            c_psi.GriValoreNumero(6, 0) = NOR_NTC_Psi0_Categoria_G
            c_psi.GriValoreNumero(7, 0) = NOR_NTC_Psi0_Categoria_H
            c_psi.GriValoreNumero(8, 0) = NOR_NTC_Psi0_Vento
            c_psi.GriValoreNumero(9, 0) = NOR_NTC_Psi0_Neve_min_1000m
            c_psi.GriValoreNumero(10, 0) = NOR_NTC_Psi0_Neve_mag_1000m
            c_psi.GriValoreNumero(11, 0) = NOR_NTC_Psi0_Variazioni_Termiche
            c_psi.GriValoreNumero(12, 0) = NOR_NTC_Psi0_variabili_da_traffico_tandem
            c_psi.GriValoreNumero(13, 0) = NOR_NTC_Psi0_variabili_da_traffico_distribuiti
            c_psi.GriValoreNumero(14, 0) = NOR_NTC_Psi0_variabili_da_traffico_folla

            ' Column 1 for NTC, with rows in the same order as the Psi0 pass.
            c_psi.GriValoreNumero(0, 1) = NOR_NTC_Psi1_Categoria_A
            c_psi.GriValoreNumero(1, 1) = NOR_NTC_Psi1_Categoria_B
            c_psi.GriValoreNumero(2, 1) = NOR_NTC_Psi1_Categoria_C
            c_psi.GriValoreNumero(3, 1) = NOR_NTC_Psi1_Categoria_D
            c_psi.GriValoreNumero(4, 1) = NOR_NTC_Psi1_Categoria_E
            c_psi.GriValoreNumero(5, 1) = NOR_NTC_Psi1_Categoria_F
            c_psi.GriValoreNumero(6, 1) = NOR_NTC_Psi1_Categoria_G
            c_psi.GriValoreNumero(7, 1) = NOR_NTC_Psi1_Categoria_H
            c_psi.GriValoreNumero(8, 1) = NOR_NTC_Psi1_Vento
            c_psi.GriValoreNumero(9, 1) = NOR_NTC_Psi1_Neve_min_1000m
            c_psi.GriValoreNumero(10, 1) = NOR_NTC_Psi1_Neve_mag_1000m
            c_psi.GriValoreNumero(11, 1) = NOR_NTC_Psi1_Variazioni_Termiche
            c_psi.GriValoreNumero(12, 1) = NOR_NTC_Psi1_variabili_da_traffico_tandem
            c_psi.GriValoreNumero(13, 1) = NOR_NTC_Psi1_variabili_da_traffico_distribuiti
            c_psi.GriValoreNumero(14, 1) = NOR_NTC_Psi1_variabili_da_traffico_folla

            ' Column 2 for NTC; with this pass all 45 cells are written, just as in the EC branch.
            c_psi.GriValoreNumero(0, 2) = NOR_NTC_Psi2_Categoria_A
            c_psi.GriValoreNumero(1, 2) = NOR_NTC_Psi2_Categoria_B
            c_psi.GriValoreNumero(2, 2) = NOR_NTC_Psi2_Categoria_C
            c_psi.GriValoreNumero(3, 2) = NOR_NTC_Psi2_Categoria_D
            c_psi.GriValoreNumero(4, 2) = NOR_NTC_Psi2_Categoria_E
            c_psi.GriValoreNumero(5, 2) = NOR_NTC_Psi2_Categoria_F
            c_psi.GriValoreNumero(6, 2) = NOR_NTC_Psi2_Categoria_G
            c_psi.GriValoreNumero(7, 2) = NOR_NTC_Psi2_Categoria_H
            c_psi.GriValoreNumero(8, 2) = NOR_NTC_Psi2_Vento
            c_psi.GriValoreNumero(9, 2) = NOR_NTC_Psi2_Neve_min_1000m
            c_psi.GriValoreNumero(10, 2) = NOR_NTC_Psi2_Neve_mag_1000m
            c_psi.GriValoreNumero(11, 2) = NOR_NTC_Psi2_Variazioni_Termiche
            c_psi.GriValoreNumero(12, 2) = NOR_NTC_Psi2_variabili_da_traffico_tandem
            c_psi.GriValoreNumero(13, 2) = NOR_NTC_Psi2_variabili_da_traffico_distribuiti
            c_psi.GriValoreNumero(14, 2) = NOR_NTC_Psi2_variabili_da_traffico_folla

        End If

    End Sub
    ''' <summary>
    ''' Runs before a typed value is stored, and ConsentiModifica decides whether the grid accepts
    ''' it. This range is stricter than the paste check, which also allows 0. So a factor of 0 can
    ''' enter a cell by pasting a full block, but not by typing it into one cell.
    ''' </summary>
    Private Sub c_psi_ISGriTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrGriStringhe.ISGriTextChangingEventArgs) Handles c_psi.ISGriTextChanging
        ' While events are suppressed the range test is skipped, so values loaded from the NOR_
        ' fields reach the grid even if they lie outside (0, 1].
        If m_DisattivaEvento Then Exit Sub

        ' Refused by default, so any value that fails the test below is blocked.
        e.ConsentiModifica = False
        ' Accepts values in (0, 1]: 0.7 and 1 pass, while 0, negatives and 1.2 are refused.
        If e.ValoreNumeroNuovo > 0 AndAlso e.ValoreNumeroNuovo <= 1 Then
            e.ConsentiModifica = True
        End If

    End Sub
    ''' <summary>
    ''' Runs after a cell's text has changed. The flag test keeps CtrAggiorna's fills, which write
    ''' every cell, from copying each value back onto the field it was just read from.
    ''' </summary>
    Private Sub c_psi_ISGriTextChanged(ByVal sender As Object, ByVal e As MideVan.CtrGriStringhe.ISGriIndexEventArgs) Handles c_psi.ISGriTextChanged
        ' Each accepted cell edit is written straight into the matching NOR_ field, so nothing is
        ' left to save when the form closes.
        If m_DisattivaEvento Then Exit Sub

        ' Any standard other than EC writes to the NTC fields, matching the split in CtrAggiorna.
        If NOR_nor = NormativaUsata.EC Then

            ' Rows and columns follow the same layout as CtrAggiorna and the row titles. Column 0
            ' is Psi0, 1 is Psi1, 2 is Psi2, and rows 0-14 run from category A to crowd traffic. A
            ' row or column outside these ranges is ignored.
            If e.ICol = 0 Then
                ' Psi0 column: the case index is the row, so case 8 stores into the Vento field,
                ' matching row 8 in CtrAggiorna and in the row titles.
                Select Case e.IRig
                    Case 0
                        ' The value is read back from the grid cell rather than taken from the
                        ' event arguments, so it is the value the cell holds after the change.
                        NOR_EC_Psi0_Categoria_A = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 1
                        NOR_EC_Psi0_Categoria_B = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 2
                        NOR_EC_Psi0_Categoria_C = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 3
                        NOR_EC_Psi0_Categoria_D = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 4
                        NOR_EC_Psi0_Categoria_E = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 5
                        NOR_EC_Psi0_Categoria_F = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 6
                        NOR_EC_Psi0_Categoria_G = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 7
                        NOR_EC_Psi0_Categoria_H = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 8
                        NOR_EC_Psi0_Vento = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 9
                        NOR_EC_Psi0_Neve_min_1000m = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 10
                        NOR_EC_Psi0_Neve_mag_1000m = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 11
                        NOR_EC_Psi0_Variazioni_Termiche = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 12
                        NOR_EC_Psi0_variabili_da_traffico_tandem = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 13
                        NOR_EC_Psi0_variabili_da_traffico_distribuiti = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 14
                        NOR_EC_Psi0_variabili_da_traffico_folla = c_psi.GriValoreNumero(e.IRig, e.ICol)
                End Select
            ElseIf e.ICol = 1 Then
                ' Psi1 column, with the same row-to-field order as the Psi0 block above.
                Select Case e.IRig
                    Case 0
                        NOR_EC_Psi1_Categoria_A = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 1
                        NOR_EC_Psi1_Categoria_B = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 2
                        NOR_EC_Psi1_Categoria_C = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 3
                        NOR_EC_Psi1_Categoria_D = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 4
                        NOR_EC_Psi1_Categoria_E = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 5
                        NOR_EC_Psi1_Categoria_F = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 6
                        NOR_EC_Psi1_Categoria_G = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 7
                        NOR_EC_Psi1_Categoria_H = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 8
                        NOR_EC_Psi1_Vento = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 9
                        NOR_EC_Psi1_Neve_min_1000m = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 10
                        NOR_EC_Psi1_Neve_mag_1000m = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 11
                        NOR_EC_Psi1_Variazioni_Termiche = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 12
                        NOR_EC_Psi1_variabili_da_traffico_tandem = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 13
                        NOR_EC_Psi1_variabili_da_traffico_distribuiti = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 14
                        NOR_EC_Psi1_variabili_da_traffico_folla = c_psi.GriValoreNumero(e.IRig, e.ICol)
                End Select
            ElseIf e.ICol = 2 Then
                ' Psi2 column. After this block, each of the 45 EC cells has exactly one target
                ' field.
                Select Case e.IRig
                    Case 0
                        NOR_EC_Psi2_Categoria_A = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 1
                        NOR_EC_Psi2_Categoria_B = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 2
                        NOR_EC_Psi2_Categoria_C = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 3
                        NOR_EC_Psi2_Categoria_D = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 4
                        NOR_EC_Psi2_Categoria_E = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 5
                        NOR_EC_Psi2_Categoria_F = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 6
                        NOR_EC_Psi2_Categoria_G = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 7
                        NOR_EC_Psi2_Categoria_H = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 8
                        NOR_EC_Psi2_Vento = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 9
                        NOR_EC_Psi2_Neve_min_1000m = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 10
                        NOR_EC_Psi2_Neve_mag_1000m = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 11
                        NOR_EC_Psi2_Variazioni_Termiche = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 12
                        NOR_EC_Psi2_variabili_da_traffico_tandem = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 13
                        NOR_EC_Psi2_variabili_da_traffico_distribuiti = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 14
                        NOR_EC_Psi2_variabili_da_traffico_folla = c_psi.GriValoreNumero(e.IRig, e.ICol)
                End Select
            End If
        Else

            ' The NTC branch uses the same column and row mapping as the EC branch, with NOR_NTC_
            ' fields as targets. NOR_nor is read at edit time rather than at load time, so the
            ' fields chosen are those of the standard in force when the edit happens.
            If e.ICol = 0 Then

                Select Case e.IRig
                    Case 0
                        NOR_NTC_Psi0_Categoria_A = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 1
                        NOR_NTC_Psi0_Categoria_B = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 2
                        NOR_NTC_Psi0_Categoria_C = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 3
                        NOR_NTC_Psi0_Categoria_D = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 4
                        NOR_NTC_Psi0_Categoria_E = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 5
                        NOR_NTC_Psi0_Categoria_F = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 6
                        NOR_NTC_Psi0_Categoria_G = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 7
                        NOR_NTC_Psi0_Categoria_H = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 8
                        NOR_NTC_Psi0_Vento = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 9
                        NOR_NTC_Psi0_Neve_min_1000m = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 10
                        NOR_NTC_Psi0_Neve_mag_1000m = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 11
                        NOR_NTC_Psi0_Variazioni_Termiche = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 12
                        NOR_NTC_Psi0_variabili_da_traffico_tandem = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 13
                        NOR_NTC_Psi0_variabili_da_traffico_distribuiti = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 14
                        NOR_NTC_Psi0_variabili_da_traffico_folla = c_psi.GriValoreNumero(e.IRig, e.ICol)
                End Select


            ElseIf e.ICol = 1 Then

                ' Psi1 column for NTC, rows 0-14 in title order.
                Select Case e.IRig
                    Case 0
                        NOR_NTC_Psi1_Categoria_A = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 1
                        NOR_NTC_Psi1_Categoria_B = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 2
                        NOR_NTC_Psi1_Categoria_C = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 3
                        NOR_NTC_Psi1_Categoria_D = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 4
                        NOR_NTC_Psi1_Categoria_E = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 5
                        NOR_NTC_Psi1_Categoria_F = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 6
                        NOR_NTC_Psi1_Categoria_G = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 7
                        NOR_NTC_Psi1_Categoria_H = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 8
                        NOR_NTC_Psi1_Vento = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 9
                        NOR_NTC_Psi1_Neve_min_1000m = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 10
                        NOR_NTC_Psi1_Neve_mag_1000m = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 11
                        NOR_NTC_Psi1_Variazioni_Termiche = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 12
                        NOR_NTC_Psi1_variabili_da_traffico_tandem = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 13
                        NOR_NTC_Psi1_variabili_da_traffico_distribuiti = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 14
                        NOR_NTC_Psi1_variabili_da_traffico_folla = c_psi.GriValoreNumero(e.IRig, e.ICol)
                End Select

            ElseIf e.ICol = 2 Then

                ' Psi2 column for NTC; a row index above 14 matches no case and stores nothing.
                Select Case e.IRig
                    Case 0
                        NOR_NTC_Psi2_Categoria_A = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 1
                        NOR_NTC_Psi2_Categoria_B = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 2
                        NOR_NTC_Psi2_Categoria_C = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 3
                        NOR_NTC_Psi2_Categoria_D = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 4
                        NOR_NTC_Psi2_Categoria_E = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 5
                        NOR_NTC_Psi2_Categoria_F = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 6
                        NOR_NTC_Psi2_Categoria_G = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 7
                        NOR_NTC_Psi2_Categoria_H = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 8
                        NOR_NTC_Psi2_Vento = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 9
                        NOR_NTC_Psi2_Neve_min_1000m = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 10
                        NOR_NTC_Psi2_Neve_mag_1000m = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 11
                        NOR_NTC_Psi2_Variazioni_Termiche = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 12
                        NOR_NTC_Psi2_variabili_da_traffico_tandem = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 13
                        NOR_NTC_Psi2_variabili_da_traffico_distribuiti = c_psi.GriValoreNumero(e.IRig, e.ICol)
                    Case 14
                        NOR_NTC_Psi2_variabili_da_traffico_folla = c_psi.GriValoreNumero(e.IRig, e.ICol)
                End Select
            End If
        End If

    End Sub

    ' =========================================================================================================================================
    ' Una o piu' cella sono in paste

    Private Sub c_psi_pm_ISGriPaste(ByVal sender As Object, ByVal e As MideVan.CtrGriStringhe.ISGriClipboardEventArgs) Handles c_psi.ISGriPaste
        ' Only a paste covering the whole grid is handled here, 15 rows by 3 columns as set in
        ' CtrAggiorna. Any smaller or larger block leaves the NOR_ fields untouched by this
        ' handler.
        If e.NumRig <> c_psi.GriNumRig Then Exit Sub
        ' Both counts must equal the grid's own. A 15 x 2 paste of two columns, or a single cell,
        ' returns here before any check, message or refill.
        If e.NumCol <> c_psi.GriNumCol Then Exit Sub

        ' Every pasted cell must parse and lie in [0, 1], the range of the code tables (some
        ' factors are 0); otherwise the whole block is refused and no NOR_ field is changed.
        For iRig As Integer = 0 To e.NumRig - 1
            ' Rows run in the outer loop, so the first bad cell found is the leftmost bad one in
            ' the topmost row that has one. Only that cell triggers the message.
            For iCol As Integer = 0 To e.NumCol - 1
                Dim valore As Double
                ' CStr turns the cell content into text before parsing. Text such as "n/a", or a
                ' number such as 1.5 or -0.1, fails here. Under a culture whose decimal separator
                ' is a comma, "0,7" reads as 0.7 and passes.
                If Not Double.TryParse(CStr(e.Matrice(iRig, iCol)), valore) OrElse valore < 0 OrElse valore > 1 Then
                    ' The message is picked by the same language-code test as AggiornaLingua, so
                    ' an unrecognised code gets the Italian text.
                    If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                        MsgBox("Invalid pasted values: each factor must be a number from 0 to 1.", MsgBoxStyle.Exclamation, Me.Text)
                    ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                        MsgBox("Valeurs collées non valides : chaque coefficient doit être un nombre compris entre 0 et 1.", MsgBoxStyle.Exclamation, Me.Text)
                    Else
                        MsgBox("Valori incollati non validi: ogni coefficiente deve essere un numero compreso tra 0 e 1.", MsgBoxStyle.Exclamation, Me.Text)
                    End If
                    ' Leaves before any field is written, so a rejected block changes nothing, and
                    ' the grid is not refilled either.
                    Exit Sub
                End If
            Next
        Next

        ' The block is stored into the EC or the NTC fields by the same NOR_nor test that
        ' CtrAggiorna uses. The refill at the end therefore reads back exactly the fields written
        ' here.
        If NOR_nor = NormativaUsata.EC Then
            With e.Matrice
                ' If a Parse in this block threw, the fields assigned before it would keep their
                ' new values and those after it their old ones. The empty Catch would then let the
                ' method go on to the refill, which shows that mixed state.
                Try
                    ' Cells are parsed column by column: Psi0 rows 0-14 first, then Psi1, then
                    ' Psi2. Double.Parse uses the current culture's number format, as the check
                    ' above, so every cell parses.
                    NOR_EC_Psi0_Categoria_A = Double.Parse(e.Matrice(0, 0))
                    NOR_EC_Psi0_Categoria_B = Double.Parse(e.Matrice(1, 0))
                    NOR_EC_Psi0_Categoria_C = Double.Parse(e.Matrice(2, 0))
                    NOR_EC_Psi0_Categoria_D = Double.Parse(e.Matrice(3, 0))
                    NOR_EC_Psi0_Categoria_E = Double.Parse(e.Matrice(4, 0))
                    NOR_EC_Psi0_Categoria_F = Double.Parse(e.Matrice(5, 0))
                    NOR_EC_Psi0_Categoria_G = Double.Parse(e.Matrice(6, 0))
                    NOR_EC_Psi0_Categoria_H = Double.Parse(e.Matrice(7, 0))
                    NOR_EC_Psi0_Vento = Double.Parse(e.Matrice(8, 0))
                    NOR_EC_Psi0_Neve_min_1000m = Double.Parse(e.Matrice(9, 0))
                    NOR_EC_Psi0_Neve_mag_1000m = Double.Parse(e.Matrice(10, 0))
                    NOR_EC_Psi0_Variazioni_Termiche = Double.Parse(e.Matrice(11, 0))
                    NOR_EC_Psi0_variabili_da_traffico_tandem = Double.Parse(e.Matrice(12, 0))
                    NOR_EC_Psi0_variabili_da_traffico_distribuiti = Double.Parse(e.Matrice(13, 0))
                    NOR_EC_Psi0_variabili_da_traffico_folla = Double.Parse(e.Matrice(14, 0))

                    ' Column 1 of the pasted block goes to the Psi1 fields, with rows in the order
                    ' of the row titles.
                    NOR_EC_Psi1_Categoria_A = Double.Parse(e.Matrice(0, 1))
                    NOR_EC_Psi1_Categoria_B = Double.Parse(e.Matrice(1, 1))
                    NOR_EC_Psi1_Categoria_C = Double.Parse(e.Matrice(2, 1))
                    NOR_EC_Psi1_Categoria_D = Double.Parse(e.Matrice(3, 1))
                    NOR_EC_Psi1_Categoria_E = Double.Parse(e.Matrice(4, 1))
                    NOR_EC_Psi1_Categoria_F = Double.Parse(e.Matrice(5, 1))
                    NOR_EC_Psi1_Categoria_G = Double.Parse(e.Matrice(6, 1))
                    NOR_EC_Psi1_Categoria_H = Double.Parse(e.Matrice(7, 1))
                    NOR_EC_Psi1_Vento = Double.Parse(e.Matrice(8, 1))
                    NOR_EC_Psi1_Neve_min_1000m = Double.Parse(e.Matrice(9, 1))
                    NOR_EC_Psi1_Neve_mag_1000m = Double.Parse(e.Matrice(10, 1))
                    NOR_EC_Psi1_Variazioni_Termiche = Double.Parse(e.Matrice(11, 1))
                    NOR_EC_Psi1_variabili_da_traffico_tandem = Double.Parse(e.Matrice(12, 1))
                    NOR_EC_Psi1_variabili_da_traffico_distribuiti = Double.Parse(e.Matrice(13, 1))
                    NOR_EC_Psi1_variabili_da_traffico_folla = Double.Parse(e.Matrice(14, 1))

                    ' Column 2 goes to the Psi2 fields. Cell (14, 2) is the last one read, the
                    ' bottom-right cell of the 15 x 3 grid.
                    NOR_EC_Psi2_Categoria_A = Double.Parse(e.Matrice(0, 2))
                    NOR_EC_Psi2_Categoria_B = Double.Parse(e.Matrice(1, 2))
                    NOR_EC_Psi2_Categoria_C = Double.Parse(e.Matrice(2, 2))
                    NOR_EC_Psi2_Categoria_D = Double.Parse(e.Matrice(3, 2))
                    NOR_EC_Psi2_Categoria_E = Double.Parse(e.Matrice(4, 2))
                    NOR_EC_Psi2_Categoria_F = Double.Parse(e.Matrice(5, 2))
                    NOR_EC_Psi2_Categoria_G = Double.Parse(e.Matrice(6, 2))
                    NOR_EC_Psi2_Categoria_H = Double.Parse(e.Matrice(7, 2))
                    NOR_EC_Psi2_Vento = Double.Parse(e.Matrice(8, 2))
                    NOR_EC_Psi2_Neve_min_1000m = Double.Parse(e.Matrice(9, 2))
                    NOR_EC_Psi2_Neve_mag_1000m = Double.Parse(e.Matrice(10, 2))
                    NOR_EC_Psi2_Variazioni_Termiche = Double.Parse(e.Matrice(11, 2))
                    NOR_EC_Psi2_variabili_da_traffico_tandem = Double.Parse(e.Matrice(12, 2))
                    NOR_EC_Psi2_variabili_da_traffico_distribuiti = Double.Parse(e.Matrice(13, 2))
                    NOR_EC_Psi2_variabili_da_traffico_folla = Double.Parse(e.Matrice(14, 2))
                Catch ex As Exception
                End Try
            End With

        Else
            With e.Matrice
                ' Behaves like the EC Try block if a Parse throws: the fields already assigned
                ' keep their new values and the refill still runs.
                Try
                    ' Same column-by-column order as the EC branch, applied to the NTC fields.
                    NOR_NTC_Psi0_Categoria_A = Double.Parse(e.Matrice(0, 0))
                    NOR_NTC_Psi0_Categoria_B = Double.Parse(e.Matrice(1, 0))
                    NOR_NTC_Psi0_Categoria_C = Double.Parse(e.Matrice(2, 0))
                    NOR_NTC_Psi0_Categoria_D = Double.Parse(e.Matrice(3, 0))
                    NOR_NTC_Psi0_Categoria_E = Double.Parse(e.Matrice(4, 0))
                    NOR_NTC_Psi0_Categoria_F = Double.Parse(e.Matrice(5, 0))
                    NOR_NTC_Psi0_Categoria_G = Double.Parse(e.Matrice(6, 0))
                    NOR_NTC_Psi0_Categoria_H = Double.Parse(e.Matrice(7, 0))
                    NOR_NTC_Psi0_Vento = Double.Parse(e.Matrice(8, 0))
                    NOR_NTC_Psi0_Neve_min_1000m = Double.Parse(e.Matrice(9, 0))
                    NOR_NTC_Psi0_Neve_mag_1000m = Double.Parse(e.Matrice(10, 0))
                    NOR_NTC_Psi0_Variazioni_Termiche = Double.Parse(e.Matrice(11, 0))
                    NOR_NTC_Psi0_variabili_da_traffico_tandem = Double.Parse(e.Matrice(12, 0))
                    NOR_NTC_Psi0_variabili_da_traffico_distribuiti = Double.Parse(e.Matrice(13, 0))
                    NOR_NTC_Psi0_variabili_da_traffico_folla = Double.Parse(e.Matrice(14, 0))

                    ' Column 1 of the pasted block goes to the NTC Psi1 fields.
                    NOR_NTC_Psi1_Categoria_A = Double.Parse(e.Matrice(0, 1))
                    NOR_NTC_Psi1_Categoria_B = Double.Parse(e.Matrice(1, 1))
                    NOR_NTC_Psi1_Categoria_C = Double.Parse(e.Matrice(2, 1))
                    NOR_NTC_Psi1_Categoria_D = Double.Parse(e.Matrice(3, 1))
                    NOR_NTC_Psi1_Categoria_E = Double.Parse(e.Matrice(4, 1))
                    NOR_NTC_Psi1_Categoria_F = Double.Parse(e.Matrice(5, 1))
                    NOR_NTC_Psi1_Categoria_G = Double.Parse(e.Matrice(6, 1))
                    NOR_NTC_Psi1_Categoria_H = Double.Parse(e.Matrice(7, 1))
                    NOR_NTC_Psi1_Vento = Double.Parse(e.Matrice(8, 1))
                    NOR_NTC_Psi1_Neve_min_1000m = Double.Parse(e.Matrice(9, 1))
                    NOR_NTC_Psi1_Neve_mag_1000m = Double.Parse(e.Matrice(10, 1))
                    NOR_NTC_Psi1_Variazioni_Termiche = Double.Parse(e.Matrice(11, 1))
                    NOR_NTC_Psi1_variabili_da_traffico_tandem = Double.Parse(e.Matrice(12, 1))
                    NOR_NTC_Psi1_variabili_da_traffico_distribuiti = Double.Parse(e.Matrice(13, 1))
                    NOR_NTC_Psi1_variabili_da_traffico_folla = Double.Parse(e.Matrice(14, 1))

                    ' Column 2 goes to the NTC Psi2 fields, ending with cell (14, 2).
                    NOR_NTC_Psi2_Categoria_A = Double.Parse(e.Matrice(0, 2))
                    NOR_NTC_Psi2_Categoria_B = Double.Parse(e.Matrice(1, 2))
                    NOR_NTC_Psi2_Categoria_C = Double.Parse(e.Matrice(2, 2))
                    NOR_NTC_Psi2_Categoria_D = Double.Parse(e.Matrice(3, 2))
                    NOR_NTC_Psi2_Categoria_E = Double.Parse(e.Matrice(4, 2))
                    NOR_NTC_Psi2_Categoria_F = Double.Parse(e.Matrice(5, 2))
                    NOR_NTC_Psi2_Categoria_G = Double.Parse(e.Matrice(6, 2))
                    NOR_NTC_Psi2_Categoria_H = Double.Parse(e.Matrice(7, 2))
                    NOR_NTC_Psi2_Vento = Double.Parse(e.Matrice(8, 2))
                    NOR_NTC_Psi2_Neve_min_1000m = Double.Parse(e.Matrice(9, 2))
                    NOR_NTC_Psi2_Neve_mag_1000m = Double.Parse(e.Matrice(10, 2))
                    NOR_NTC_Psi2_Variazioni_Termiche = Double.Parse(e.Matrice(11, 2))
                    NOR_NTC_Psi2_variabili_da_traffico_tandem = Double.Parse(e.Matrice(12, 2))
                    NOR_NTC_Psi2_variabili_da_traffico_distribuiti = Double.Parse(e.Matrice(13, 2))
                    NOR_NTC_Psi2_variabili_da_traffico_folla = Double.Parse(e.Matrice(14, 2))
                Catch ex As Exception
                End Try
            End With
        End If

        ' The grid is refilled from the NOR_ fields so it shows what was actually stored. Events
        ' are suppressed meanwhile, so the refill neither goes through the range check nor writes
        ' each cell back to the fields.
        m_DisattivaEvento = True
        ' Resets the row count to 15 and rewrites all 45 cells from the fields of the current
        ' standard. Each cell then shows the stored number rather than the pasted text.
        CtrAggiorna()
        ' Cleared only after the refill, so later single-cell edits are range-checked and stored
        ' again.
        m_DisattivaEvento = False

    End Sub

    ''' <summary>
    ''' Edits are already stored in the NOR_ fields as each cell changes or a full paste completes,
    ''' so closing commits nothing further and offers no way to undo them.
    ''' </summary>
    Private Sub Conferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Conferma.Click
        ' Closing is the button's only action. The NOR_ fields keep whatever edits were stored,
        ' since the form takes no copy of them when it opens.
        Me.Close()
    End Sub
End Class
