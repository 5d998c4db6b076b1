Imports System.Math
Imports MideVan

Partial Public Class Principale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' (re)imposta i controlli all'attivazione di Principale
    ''' (da richiamare in NuovoProgetto e CaricaProgetto)
    ''' </summary>
    Private Sub CtrImposta()
        ' attiva A CALDO :-)
        c_dirx_3d.BackColor = SystemColors.Window
        ' Pivot and mouse-wheel modes are reapplied on every call, so each new or loaded project
        ' starts with the pivot on the clicked cell and the wheel zooming.
        c_dirx_3d.XnaModoPivotEventi = CtrMiniXna.ModoPivotEventi.CasellaCliccata
        c_dirx_3d.XnaModoRotellaMouse = CtrMiniXna.ModoRotellaMouse.Zoom
        ' The keyboard value is reset to 300 on each call, so a change made to it while one
        ' project is open does not carry into the next new or loaded project.
        c_dirx_3d.XnaVtrTastiera = 300
        ' non ricalcola dimensioni livelli griglia ad ogni aggiunta elemento
        c_dirx_3d.XnaCalcolaDimensioniAuto = False
        ' With both automatic options off, adding elements to c_dirx_3d neither recomputes grid
        ' level sizes nor reorders the elements.
        c_dirx_3d.XnaRiordinaElementiAuto = False

        ' limita le dimensioni dei pannelli se aperti
        ' (effettivo solo per certe versioni di Xna31gl)
        c_ten0_dis.PanAperto = False
        ' Both panels are set closed on every call. Each new or loaded project therefore starts
        ' with neither c_ten0_dis nor c_ten1_dat open, whatever the user left open before.
        c_ten1_dat.PanAperto = False

        ' The slope add, delete and empty buttons start disabled on every call, whatever state the
        ' previous project left them in.
        c_vver_agg.Enabled = False
        c_vver_eli.Enabled = False
        c_vver_svu.Enabled = False

        ' The three block controls are disabled when the demo flag is set, but this method never
        ' sets them back to enabled when the flag is clear.
        If g_dp.DemoAttiva Then
            ' These three controls are the only ones in this method whose state depends on
            ' g_dp.DemoAttiva. Every other setting below is applied the same way whether the flag
            ' is set or not.
            c_ma_num.Enabled = False
            c_ma_Di.Enabled = False
            c_ma_Di_sdv.Enabled = False
        End If

        ' IMPOSTAZIONI CONTROLLI
        ' Controlli numerici

        ' visualizzatori e oggetti associati
        ' disegno - posizione
        c_odis_pos_px.NumGrandezza = UMisGrandezza.Lunghezza
        ' Most numeric fields in this method get the same three settings in this order: the
        ' quantity, this rounding method, then a unit index. The rounding method is the same for
        ' every field and column in the method, while the quantity and the unit index vary.
        c_odis_pos_px.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        ' Unit index 1 is the length index used by the coordinate grids of the slope, barrier
        ' points, RPA points, sampling sections, markers and 2D routes and walls. The block
        ' positions and the 2D profile points use it too.
        c_odis_pos_px.NumIndiceUnita = 1
        ' The nine drawing-position fields are display-only. Each is a length with unit index 1
        ' and the same rounding method, so they read consistently with the slope coordinates.
        c_odis_pos_px.NumReadOnly = True
        ' The p fields cover X, Y and Z, while the two groups that follow use u, v and w suffixes.
        ' All nine fields get identical settings, so changing the unit index of only one group
        ' would make the groups read in different units.
        c_odis_pos_py.NumGrandezza = UMisGrandezza.Lunghezza
        c_odis_pos_py.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_odis_pos_py.NumIndiceUnita = 1
        c_odis_pos_py.NumReadOnly = True
        c_odis_pos_pz.NumGrandezza = UMisGrandezza.Lunghezza
        c_odis_pos_pz.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_odis_pos_pz.NumIndiceUnita = 1
        c_odis_pos_pz.NumReadOnly = True
        c_odis_pos_ou.NumGrandezza = UMisGrandezza.Lunghezza
        c_odis_pos_ou.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_odis_pos_ou.NumIndiceUnita = 1
        c_odis_pos_ou.NumReadOnly = True
        c_odis_pos_ov.NumGrandezza = UMisGrandezza.Lunghezza
        c_odis_pos_ov.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_odis_pos_ov.NumIndiceUnita = 1
        c_odis_pos_ov.NumReadOnly = True
        c_odis_pos_ow.NumGrandezza = UMisGrandezza.Lunghezza
        c_odis_pos_ow.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_odis_pos_ow.NumIndiceUnita = 1
        c_odis_pos_ow.NumReadOnly = True
        c_odis_pos_du.NumGrandezza = UMisGrandezza.Lunghezza
        c_odis_pos_du.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_odis_pos_du.NumIndiceUnita = 1
        c_odis_pos_du.NumReadOnly = True
        c_odis_pos_dv.NumGrandezza = UMisGrandezza.Lunghezza
        c_odis_pos_dv.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_odis_pos_dv.NumIndiceUnita = 1
        c_odis_pos_dv.NumReadOnly = True
        c_odis_pos_dw.NumGrandezza = UMisGrandezza.Lunghezza
        c_odis_pos_dw.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_odis_pos_dw.NumIndiceUnita = 1
        c_odis_pos_dw.NumReadOnly = True

        ' Controlli-stringa - GriglieTesto
        ' parametri statici (possono essere sovrascritti runtime)
        ' pagina Terreni
        c_tter.GriImposta(0, 9, False)
        ' Texts are picked by g_dp.CodiceLingua at call time, so each call rewrites titles and
        ' descriptions in the current language.
        c_tter.GriTitoloColonne(0).Titolo = lin_txt_("descrizione" _
                                            , "description" _
                                            , g_dp.CodiceLingua)
        ' Each column gets a short Titolo and a longer Descrizione. Both come from lin_txt_, so
        ' the wording follows the current language.
        c_tter.GriTitoloColonne(0).Descrizione = lin_txt_("descrizione del tipo terreno" _
                                            , "terrain type description" _
                                            , g_dp.CodiceLingua)
        ' Column 0 is plain text, so it gets neither a quantity nor rounding options. Each numeric
        ' column from 1 to 7 gets both.
        c_tter.GriTitoloColonne(0).TipoDato = CtrGriStringhe.TabTipoDato.Testo
        c_tter.GriTitoloColonne(0).Larghezza = 120
        c_tter.GriTitoloColonne(0).ColSfondo = Color.LightCyan
        ' Symbols such as Rn, Sdv, Rt, Delta and S stay untranslated; only their descriptions go
        ' through lin_txt_.
        c_tter.GriTitoloColonne(1).Titolo = "Rn"
        ' A doubled quotation mark inside a Visual Basic string literal yields one literal quote,
        ' so the Italian description shows normale between quotes. The Sdv and Rt descriptions
        ' below use the same device.
        c_tter.GriTitoloColonne(1).Descrizione = lin_txt_("coeff. di restituzione ""normale""" _
                                            , "normal coefficient of restitution" _
                                            , g_dp.CodiceLingua)
        ' Columns 1 to 7 are all numeric and share one rounding method. They differ only in title,
        ' description, quantity and width.
        c_tter.GriTitoloColonne(1).TipoDato = CtrGriStringhe.TabTipoDato.Numero
        c_tter.GriTitoloColonne(1).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        ' Rn and its standard deviation have no quantity, so these columns are shown without unit
        ' conversion.
        c_tter.GriTitoloColonne(1).TipoDatoGrandezza = UMisGrandezza.Nessuna
        ' Widths on this page are 120 for the description and 30 each for Rn, its Sdv, Rt and its
        ' Sdv. Delta, its Sdv and S take 40 each, and the colour takes 25. That gives 120 + 4 × 30
        ' + 3 × 40 + 25 = 385 for the nine columns.
        c_tter.GriTitoloColonne(1).Larghezza = 30
        c_tter.GriTitoloColonne(1).ColSfondo = Color.LightCyan
        ' The title Sdv is used by columns 2, 4 and 6. Only their descriptions say which value
        ' each deviation belongs to, so the column index, not the title, identifies each one.
        c_tter.GriTitoloColonne(2).Titolo = "Sdv"
        c_tter.GriTitoloColonne(2).Descrizione = lin_txt_("""deviazione standard"" di Rn" _
                                            , "standard deviation for Rn" _
                                            , g_dp.CodiceLingua)
        c_tter.GriTitoloColonne(2).TipoDato = CtrGriStringhe.TabTipoDato.Numero
        c_tter.GriTitoloColonne(2).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_tter.GriTitoloColonne(2).TipoDatoGrandezza = UMisGrandezza.Nessuna
        c_tter.GriTitoloColonne(2).Larghezza = 30
        c_tter.GriTitoloColonne(2).ColSfondo = Color.LightCyan
        c_tter.GriTitoloColonne(3).Titolo = "Rt"
        c_tter.GriTitoloColonne(3).Descrizione = lin_txt_("coeff. di restituzione ""tangenziale""" _
                                            , "tangential coefficient of restitution" _
                                            , g_dp.CodiceLingua)
        c_tter.GriTitoloColonne(3).TipoDato = CtrGriStringhe.TabTipoDato.Numero
        c_tter.GriTitoloColonne(3).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        ' Rt and its standard deviation likewise carry no quantity.
        c_tter.GriTitoloColonne(3).TipoDatoGrandezza = UMisGrandezza.Nessuna
        c_tter.GriTitoloColonne(3).Larghezza = 30
        c_tter.GriTitoloColonne(3).ColSfondo = Color.LightCyan
        c_tter.GriTitoloColonne(4).Titolo = "Sdv"
        c_tter.GriTitoloColonne(4).Descrizione = lin_txt_("""deviazione standard"" di Rt" _
                                            , "standard deviation for Rt" _
                                            , g_dp.CodiceLingua)
        c_tter.GriTitoloColonne(4).TipoDato = CtrGriStringhe.TabTipoDato.Numero
        c_tter.GriTitoloColonne(4).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_tter.GriTitoloColonne(4).TipoDatoGrandezza = UMisGrandezza.Nessuna
        c_tter.GriTitoloColonne(4).Larghezza = 30
        c_tter.GriTitoloColonne(4).ColSfondo = Color.LightCyan
        ' Delta is the first column on this page with a quantity; columns 1 to 4 have none. It and
        ' column 6 are therefore the only ones here shown in the plane-angle unit.
        c_tter.GriTitoloColonne(5).Titolo = "Delta"
        c_tter.GriTitoloColonne(5).Descrizione = lin_txt_("angolo di attrito" _
                                            , "friction angle" _
                                            , g_dp.CodiceLingua)
        c_tter.GriTitoloColonne(5).TipoDato = CtrGriStringhe.TabTipoDato.Numero
        c_tter.GriTitoloColonne(5).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_tter.GriTitoloColonne(5).TipoDatoGrandezza = UMisGrandezza.AngoloPiano
        c_tter.GriTitoloColonne(5).Larghezza = 40
        c_tter.GriTitoloColonne(5).ColSfondo = Color.LightCyan
        c_tter.GriTitoloColonne(6).Titolo = "Sdv"
        c_tter.GriTitoloColonne(6).Descrizione = lin_txt_("""deviazione standard"" di Delta" _
                                            , "standard deviation for Delta" _
                                            , g_dp.CodiceLingua)
        c_tter.GriTitoloColonne(6).TipoDato = CtrGriStringhe.TabTipoDato.Numero
        c_tter.GriTitoloColonne(6).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        ' The deviation of Delta uses the same angle quantity as Delta, so a value and its spread
        ' are always shown in the same angle unit.
        c_tter.GriTitoloColonne(6).TipoDatoGrandezza = UMisGrandezza.AngoloPiano
        c_tter.GriTitoloColonne(6).Larghezza = 40
        c_tter.GriTitoloColonne(6).ColSfondo = Color.LightCyan
        c_tter.GriTitoloColonne(7).Titolo = "S"
        c_tter.GriTitoloColonne(7).Descrizione = lin_txt_("rugosità (altezza massima delle asperità sulla linea media)" _
                                            , "slope roughness" _
                                            , g_dp.CodiceLingua)
        c_tter.GriTitoloColonne(7).TipoDato = CtrGriStringhe.TabTipoDato.Numero
        c_tter.GriTitoloColonne(7).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        ' Roughness S is a length, unlike the coefficients beside it, so it follows the length
        ' unit and not the angle or dimensionless settings.
        c_tter.GriTitoloColonne(7).TipoDatoGrandezza = UMisGrandezza.Lunghezza
        c_tter.GriTitoloColonne(7).Larghezza = 40
        c_tter.GriTitoloColonne(7).ColSfondo = Color.LightCyan
        ' Column 8 keeps the short title col in both languages. Only its description is
        ' translated.
        c_tter.GriTitoloColonne(8).Titolo = "col"
        c_tter.GriTitoloColonne(8).Descrizione = lin_txt_("colore del tipo terreno (doppio click per cambiare)" _
                                            , "terrain type color (double click to change)" _
                                            , g_dp.CodiceLingua)
        ' The colour column gets no quantity and no rounding options, since its cells hold a
        ' colour rather than a number.
        c_tter.GriTitoloColonne(8).TipoDato = CtrGriStringhe.TabTipoDato.Colore

        c_tter.GriTitoloColonne(8).Larghezza = 25
        c_tter.GriTitoloColonne(8).ColSfondo = Color.LightCyan

        ' pagina Versante
        c_vver.GriImposta(0, 3, False)
        ' X, Y and Z keep single-letter titles in both languages. Only their descriptions pass
        ' through lin_txt_.
        c_vver.GriTitoloColonne(0).Titolo = "X"
        c_vver.GriTitoloColonne(0).Descrizione = lin_txt_("coordinata X del punto del versante" _
                                            , "X coordinate" _
                                            , g_dp.CodiceLingua)
        c_vver.GriTitoloColonne(0).TipoDatoGrandezza = UMisGrandezza.Lunghezza
        c_vver.GriTitoloColonne(0).TipoDato = CtrGriStringhe.TabTipoDato.Numero
        c_vver.GriTitoloColonne(0).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        ' All three slope coordinates use unit index 1, as do the block positions c_ma_x0 to
        ' c_ma_z1. A block start or end position can therefore be read against the slope points in
        ' the same unit.
        c_vver.GriTitoloColonne(0).TipoDatoIndiceUnita = 1
        ' Each slope column is 80 wide, so the three take 240 in all.
        c_vver.GriTitoloColonne(0).Larghezza = 80
        c_vver.GriTitoloColonne(0).ColSfondo = Color.LightCyan
        c_vver.GriTitoloColonne(1).Titolo = "Y"
        c_vver.GriTitoloColonne(1).Descrizione = lin_txt_("coordinata Y del punto del versante" _
                                            , "Y coordinate" _
                                             , g_dp.CodiceLingua)
        c_vver.GriTitoloColonne(1).TipoDatoGrandezza = UMisGrandezza.Lunghezza
        c_vver.GriTitoloColonne(1).TipoDato = CtrGriStringhe.TabTipoDato.Numero
        c_vver.GriTitoloColonne(1).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_vver.GriTitoloColonne(1).TipoDatoIndiceUnita = 1
        c_vver.GriTitoloColonne(1).Larghezza = 80
        c_vver.GriTitoloColonne(1).ColSfondo = Color.LightCyan
        c_vver.GriTitoloColonne(2).Titolo = "Z"
        c_vver.GriTitoloColonne(2).Descrizione = lin_txt_("coordinata Z del punto del versante" _
                                            , "Z coordinate" _
                                             , g_dp.CodiceLingua)
        c_vver.GriTitoloColonne(2).TipoDatoGrandezza = UMisGrandezza.Lunghezza
        c_vver.GriTitoloColonne(2).TipoDato = CtrGriStringhe.TabTipoDato.Numero
        c_vver.GriTitoloColonne(2).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_vver.GriTitoloColonne(2).TipoDatoIndiceUnita = 1
        c_vver.GriTitoloColonne(2).Larghezza = 80
        c_vver.GriTitoloColonne(2).ColSfondo = Color.LightCyan

        ' pagina Barriere
        c_bar_sel.NumGrandezza = UMisGrandezza.Energia
        c_bar_sel.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_bar_sel.NumIndiceUnita = 1
        c_bar_mel.NumGrandezza = UMisGrandezza.Energia
        c_bar_mel.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_bar_mel.NumIndiceUnita = 1
        ' c_bar_cem, c_bar_cs0 and c_bar_cs1 have no quantity and unit index 0, so they show plain
        ' numbers.
        c_bar_cem.NumGrandezza = UMisGrandezza.Nessuna
        c_bar_cem.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_bar_cem.NumIndiceUnita = 0
        ' The range is fixed to 0 through 100 on every call.
        c_bar_pzs.Minimum = 0
        c_bar_pzs.Maximum = 100
        c_bar_cs0.NumGrandezza = UMisGrandezza.Nessuna
        c_bar_cs0.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_bar_cs0.NumIndiceUnita = 0
        c_bar_cs1.NumGrandezza = UMisGrandezza.Nessuna
        c_bar_cs1.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_bar_cs1.NumIndiceUnita = 0
        ' This length and the angle below use unit index 0, while the barrier point grid uses
        ' index 1 for its lengths. The two may therefore show lengths in different units.
        c_bar_lm.NumGrandezza = UMisGrandezza.Lunghezza
        c_bar_lm.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_bar_lm.NumIndiceUnita = 0
        ' The angle c_bar_ib uses unit index 0, like the length above. The terrain page angles,
        ' Delta and its Sdv, set no unit index at all.
        c_bar_ib.NumGrandezza = UMisGrandezza.AngoloPiano
        c_bar_ib.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_bar_ib.NumIndiceUnita = 0

        ' The list is rebuilt only when it does not hold exactly three items. On later calls for a
        ' new or loaded project, the three items are just relabelled in the current language, so
        ' the user's choice is kept instead of going back to 0. Keep the order of the Add calls
        ' equal to the order of the Items(i) assignments, or a rebuilt list and a relabelled one
        ' would show different texts at the same index.
        If c_bar_veri.Items.Count <> 3 Then
            ' BeginUpdate and EndUpdate bracket the clear and the three adds, so the list is
            ' redrawn once at the end rather than after each change.
            c_bar_veri.BeginUpdate()
            ' Clearing first makes the count exactly three whatever it was before. A list holding
            ' two or five items, for example, ends with three, and the next call takes the relabel
            ' branch.
            c_bar_veri.Items.Clear()
            ' The Add order fixes what each index means: 0 is None, 1 is MEL using energy and 2 is
            ' MEL using speed.
            c_bar_veri.Items.Add(lin_txt_("Nessuna", "None", _
                                           g_dp.CodiceLingua))
            c_bar_veri.Items.Add(lin_txt_("MEL, da energia", _
                                          "MEL, using energy", _
                                          g_dp.CodiceLingua))
            c_bar_veri.Items.Add(lin_txt_("MEL, da velocità", _
                                          "MEL, using speed", _
                                          g_dp.CodiceLingua))
            c_bar_veri.EndUpdate()
            ' The index is set only on a rebuild and after EndUpdate. Assigning SelectedIndex
            ' raises SelectedIndexChanged when the index changes, so any handler of this list runs
            ' here, before the lists further down are filled.
            c_bar_veri.SelectedIndex = 0
        Else
            ' Relabelling writes by position and assumes the three items are the ones added in the
            ' branch above. Any three other items held by the list would be overwritten one by one
            ' with these texts.
            c_bar_veri.Items(0) = lin_txt_("Nessuna", "None", _
                                            g_dp.CodiceLingua)
            c_bar_veri.Items(1) = lin_txt_("MEL, da energia", _
                                           "MEL, using energy", _
                                           g_dp.CodiceLingua)
            c_bar_veri.Items(2) = lin_txt_("MEL, da velocità", _
                                           "MEL, using speed", _
                                           g_dp.CodiceLingua)
        End If

        ' controlli disattivi di default
        c_bar_tipo_1.Enabled = False
        c_bar_tipo_2.Enabled = False
        ' Rn, Rt and De each come with a deviation control. These are the same pairs as the
        ' terrain columns Rn, Rt and Delta with their Sdv columns.
        c_bar_Rn.Enabled = False
        c_bar_Rn_sdv.Enabled = False
        c_bar_Rt.Enabled = False
        c_bar_Rt_sdv.Enabled = False
        c_bar_De.Enabled = False
        c_bar_De_sdv.Enabled = False

        ' There are three columns, 0 to 2. X, Y and H share OrdineBase -2 and unit index 1. Keep
        ' them in step so the three columns format the same way.
        c_bar_pt.GriImposta(0, 3, False)
        ' This is the title column width for this grid; c_bar_mod below sets its own value.
        c_bar_pt.GriTitoloColLar = 30
        ' Each row gives a post base by X and Y and the post height by H, as the descriptions
        ' state.
        c_bar_pt.GriTitoloColonne(0).Titolo = "X"
        c_bar_pt.GriTitoloColonne(0).Descrizione = lin_txt_("coordinata X base montante" _
                                    , "endpoint's X coordinate" _
                                    , g_dp.CodiceLingua)
        c_bar_pt.GriTitoloColonne(0).TipoDatoGrandezza = UMisGrandezza.Lunghezza
        c_bar_pt.GriTitoloColonne(0).TipoDato = CtrGriStringhe.TabTipoDato.Numero
        c_bar_pt.GriTitoloColonne(0).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_bar_pt.GriTitoloColonne(0).TipoDatoOpzioniNumero.OrdineBase = -2
        c_bar_pt.GriTitoloColonne(0).TipoDatoIndiceUnita = 1
        ' Each point column is 80 wide, the same width as the slope coordinate columns.
        c_bar_pt.GriTitoloColonne(0).Larghezza = 80
        c_bar_pt.GriTitoloColonne(0).ColSfondo = Color.LightCyan

        c_bar_pt.GriTitoloColonne(1).Titolo = "Y"
        c_bar_pt.GriTitoloColonne(1).Descrizione = lin_txt_("coordinata Y base montante" _
                                    , "endpoint's Y coordinate" _
                                    , g_dp.CodiceLingua)
        c_bar_pt.GriTitoloColonne(1).TipoDatoGrandezza = UMisGrandezza.Lunghezza
        c_bar_pt.GriTitoloColonne(1).TipoDato = CtrGriStringhe.TabTipoDato.Numero
        c_bar_pt.GriTitoloColonne(1).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_bar_pt.GriTitoloColonne(1).TipoDatoOpzioniNumero.OrdineBase = -2
        c_bar_pt.GriTitoloColonne(1).TipoDatoIndiceUnita = 1
        c_bar_pt.GriTitoloColonne(1).Larghezza = 80
        c_bar_pt.GriTitoloColonne(1).ColSfondo = Color.LightCyan

        ' Column 2 holds a height, not a Z coordinate, but it is formatted exactly like X and Y,
        ' with the same quantity, OrdineBase and unit index.
        c_bar_pt.GriTitoloColonne(2).Titolo = "H"
        c_bar_pt.GriTitoloColonne(2).Descrizione = lin_txt_("altezza montante" _
                                    , "height" _
                                    , g_dp.CodiceLingua)
        c_bar_pt.GriTitoloColonne(2).TipoDatoGrandezza = UMisGrandezza.Lunghezza
        c_bar_pt.GriTitoloColonne(2).TipoDato = CtrGriStringhe.TabTipoDato.Numero
        c_bar_pt.GriTitoloColonne(2).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_bar_pt.GriTitoloColonne(2).TipoDatoOpzioniNumero.OrdineBase = -2
        c_bar_pt.GriTitoloColonne(2).TipoDatoIndiceUnita = 1
        c_bar_pt.GriTitoloColonne(2).Larghezza = 80
        c_bar_pt.GriTitoloColonne(2).ColSfondo = Color.LightCyan

        ' There are two columns, 0 and 1, each shown with two decimals.
        c_bar_mod.GriImposta(0, 2, False)
        c_bar_mod.GriTitoloColLar = 40

        ' L and Lxy share quantity, rounding, OrdineBase, two decimals, unit index 1 and width
        ' 120. They differ only in title, description and whether they are read-only.
        c_bar_mod.GriTitoloColonne(0).Titolo = "L"
        c_bar_mod.GriTitoloColonne(0).Descrizione = lin_txt_("larghezza modulo" _
                                     , "module width" _
                                     , g_dp.CodiceLingua)
        ' L cannot be edited in the grid, while Lxy in the next column accepts input.
        c_bar_mod.GriTitoloColonne(0).SolaLettura = True
        c_bar_mod.GriTitoloColonne(0).TipoDatoGrandezza = UMisGrandezza.Lunghezza
        c_bar_mod.GriTitoloColonne(0).TipoDato = CtrGriStringhe.TabTipoDato.Numero
        c_bar_mod.GriTitoloColonne(0).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_bar_mod.GriTitoloColonne(0).TipoDatoOpzioniNumero.OrdineBase = -2
        ' No other column or numeric field in this method sets Decimali. These two columns are
        ' therefore the only ones fixed at two decimals here.
        c_bar_mod.GriTitoloColonne(0).TipoDatoOpzioniNumero.Decimali = 2
        c_bar_mod.GriTitoloColonne(0).TipoDatoIndiceUnita = 1
        c_bar_mod.GriTitoloColonne(0).Larghezza = 120
        c_bar_mod.GriTitoloColonne(0).ColSfondo = Color.LightCyan

        c_bar_mod.GriTitoloColonne(1).Titolo = "Lxy"
        ' Lxy is set editable explicitly rather than left to whatever the column held before this
        ' call.
        c_bar_mod.GriTitoloColonne(1).SolaLettura = False
        c_bar_mod.GriTitoloColonne(1).Descrizione = lin_txt_("larghezza modulo su piano XY" _
                                                             , "module width on XY plane" _
                                                             , g_dp.CodiceLingua)
        c_bar_mod.GriTitoloColonne(1).TipoDatoGrandezza = UMisGrandezza.Lunghezza
        c_bar_mod.GriTitoloColonne(1).TipoDato = CtrGriStringhe.TabTipoDato.Numero
        c_bar_mod.GriTitoloColonne(1).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_bar_mod.GriTitoloColonne(1).TipoDatoOpzioniNumero.OrdineBase = -2
        c_bar_mod.GriTitoloColonne(1).TipoDatoOpzioniNumero.Decimali = 2
        c_bar_mod.GriTitoloColonne(1).TipoDatoIndiceUnita = 1
        c_bar_mod.GriTitoloColonne(1).Larghezza = 120
        c_bar_mod.GriTitoloColonne(1).ColSfondo = Color.LightCyan

        ' Unlike the other lists, this one is cleared and refilled on every call, so its selection
        ' always returns to index 1, the second item added, even when the same project is set up
        ' again. Here SelectedIndex is assigned before EndUpdate.
        c_bar_dir.BeginUpdate()
        c_bar_dir.Items.Clear()
        ' The Add order gives index 0 to the first post, 1 to the center and 2 to the last post.
        ' The SelectedIndex of 1 below therefore picks the center.
        c_bar_dir.Items.Add( _
                lin_txt_("Montante iniziale", "First post", _
                         g_dp.CodiceLingua))
        c_bar_dir.Items.Add( _
                lin_txt_("Mezzeria", "Center", _
                         g_dp.CodiceLingua))
        c_bar_dir.Items.Add( _
               lin_txt_("Montante finale", "Last post", _
                        g_dp.CodiceLingua))
        c_bar_dir.SelectedIndex = 1
        c_bar_dir.EndUpdate()

        ' pagina Materiali
        ' posizioni RPA (salvate in memoria come m0 m1...)
        c_rpa_rht.NumGrandezza = UMisGrandezza.Lunghezza
        c_rpa_rht.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_rpa_rht.NumIndiceUnita = 0
        c_rpa_rda.NumGrandezza = UMisGrandezza.Lunghezza
        c_rpa_rda.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_rpa_rda.NumIndiceUnita = 0
        c_rpa_rls.NumGrandezza = UMisGrandezza.Lunghezza
        c_rpa_rls.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_rpa_rls.NumIndiceUnita = 0
        ' ri0 and ri1 are plane angles. The r group ends with these two, after its three lengths
        ' rht, rda and rls.
        c_rpa_ri0.NumGrandezza = UMisGrandezza.AngoloPiano
        c_rpa_ri0.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_rpa_ri0.NumIndiceUnita = 0
        c_rpa_ri1.NumGrandezza = UMisGrandezza.AngoloPiano
        c_rpa_ri1.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_rpa_ri1.NumIndiceUnita = 0

        ' The f group mirrors the r group, with three lengths followed by two angles, all at unit
        ' index 0. Its third length is flb where the r group has rls.
        c_rpa_fht.NumGrandezza = UMisGrandezza.Lunghezza
        c_rpa_fht.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_rpa_fht.NumIndiceUnita = 0
        c_rpa_fda.NumGrandezza = UMisGrandezza.Lunghezza
        c_rpa_fda.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_rpa_fda.NumIndiceUnita = 0
        c_rpa_flb.NumGrandezza = UMisGrandezza.Lunghezza
        c_rpa_flb.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_rpa_flb.NumIndiceUnita = 0
        c_rpa_fi0.NumGrandezza = UMisGrandezza.AngoloPiano
        c_rpa_fi0.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_rpa_fi0.NumIndiceUnita = 0
        c_rpa_fi1.NumGrandezza = UMisGrandezza.AngoloPiano
        c_rpa_fi1.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_rpa_fi1.NumIndiceUnita = 0
        ' punti
        c_rpa_pt.GriImposta(0, 3, False)
        c_rpa_pt.GriTitoloColonne(0).Titolo = "X"
        c_rpa_pt.GriTitoloColonne(0).Descrizione = lin_txt_("coordinata X" _
                                    , "X coordinate" _
                                            , g_dp.CodiceLingua)
        c_rpa_pt.GriTitoloColonne(0).TipoDatoGrandezza = UMisGrandezza.Lunghezza
        c_rpa_pt.GriTitoloColonne(0).TipoDato = CtrGriStringhe.TabTipoDato.Numero
        c_rpa_pt.GriTitoloColonne(0).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_rpa_pt.GriTitoloColonne(0).TipoDatoOpzioniNumero.OrdineBase = -2
        c_rpa_pt.GriTitoloColonne(0).TipoDatoIndiceUnita = 1
        ' At 50, these columns are narrower than the 80 used by the slope and barrier point grids.
        c_rpa_pt.GriTitoloColonne(0).Larghezza = 50
        c_rpa_pt.GriTitoloColonne(0).ColSfondo = Color.LightCyan

        c_rpa_pt.GriTitoloColonne(1).Titolo = "Y"
        c_rpa_pt.GriTitoloColonne(1).Descrizione = lin_txt_("coordinata Y" _
                                    , "Y coordinate" _
                                            , g_dp.CodiceLingua)
        c_rpa_pt.GriTitoloColonne(1).TipoDatoGrandezza = UMisGrandezza.Lunghezza
        c_rpa_pt.GriTitoloColonne(1).TipoDato = CtrGriStringhe.TabTipoDato.Numero
        c_rpa_pt.GriTitoloColonne(1).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_rpa_pt.GriTitoloColonne(1).TipoDatoOpzioniNumero.OrdineBase = -2
        c_rpa_pt.GriTitoloColonne(1).TipoDatoIndiceUnita = 1
        c_rpa_pt.GriTitoloColonne(1).Larghezza = 50
        c_rpa_pt.GriTitoloColonne(1).ColSfondo = Color.LightCyan

        c_rpa_pt.GriTitoloColonne(2).Titolo = "Z"
        c_rpa_pt.GriTitoloColonne(2).Descrizione = lin_txt_("coordinata Z" _
                                    , "Z coordinate" _
                                            , g_dp.CodiceLingua)
        c_rpa_pt.GriTitoloColonne(2).TipoDatoGrandezza = UMisGrandezza.Lunghezza
        c_rpa_pt.GriTitoloColonne(2).TipoDato = CtrGriStringhe.TabTipoDato.Numero
        c_rpa_pt.GriTitoloColonne(2).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_rpa_pt.GriTitoloColonne(2).TipoDatoOpzioniNumero.OrdineBase = -2
        c_rpa_pt.GriTitoloColonne(2).TipoDatoIndiceUnita = 1
        c_rpa_pt.GriTitoloColonne(2).Larghezza = 50
        c_rpa_pt.GriTitoloColonne(2).ColSfondo = Color.LightCyan

        ' MASSI
        ' posizione m0
        c_ma_x0.NumGrandezza = UMisGrandezza.Lunghezza
        c_ma_x0.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_ma_x0.NumIndiceUnita = 1
        c_ma_y0.NumGrandezza = UMisGrandezza.Lunghezza
        c_ma_y0.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_ma_y0.NumIndiceUnita = 1
        c_ma_z0.NumGrandezza = UMisGrandezza.Lunghezza
        c_ma_z0.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_ma_z0.NumIndiceUnita = 1
        ' posizione m1
        c_ma_x1.NumGrandezza = UMisGrandezza.Lunghezza
        c_ma_x1.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_ma_x1.NumIndiceUnita = 1
        c_ma_y1.NumGrandezza = UMisGrandezza.Lunghezza
        c_ma_y1.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_ma_y1.NumIndiceUnita = 1
        c_ma_z1.NumGrandezza = UMisGrandezza.Lunghezza
        c_ma_z1.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_ma_z1.NumIndiceUnita = 1
        ' velocità m0
        c_ma_Vx.NumGrandezza = UMisGrandezza.Velocita
        c_ma_Vx.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_ma_Vx.NumIndiceUnita = 2
        c_ma_Vy.NumGrandezza = UMisGrandezza.Velocita
        c_ma_Vy.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_ma_Vy.NumIndiceUnita = 2
        c_ma_Vz.NumGrandezza = UMisGrandezza.Velocita
        c_ma_Vz.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_ma_Vz.NumIndiceUnita = 2
        ' Each deviation field takes the same quantity and unit index as its velocity. Vx and
        ' Vx_sdv, for example, are always shown in one unit.
        c_ma_Vx_sdv.NumGrandezza = UMisGrandezza.Velocita
        c_ma_Vx_sdv.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_ma_Vx_sdv.NumIndiceUnita = 2
        c_ma_Vy_sdv.NumGrandezza = UMisGrandezza.Velocita
        c_ma_Vy_sdv.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_ma_Vy_sdv.NumIndiceUnita = 2
        c_ma_Vz_sdv.NumGrandezza = UMisGrandezza.Velocita
        c_ma_Vz_sdv.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_ma_Vz_sdv.NumIndiceUnita = 2

        ' OUTPUT - PAGINA CRITERI MASSO
        ' pannello impatti
        c_oc_scivXtem.NumGrandezza = UMisGrandezza.Tempo
        c_oc_scivXtem.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_oc_scivXtem.NumIndiceUnita = 0
        c_oc_scivXdis.NumGrandezza = UMisGrandezza.Nessuna
        c_oc_scivXdis.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_oc_scivXdis.NumIndiceUnita = 2
        c_oc_scivXvel.NumGrandezza = UMisGrandezza.Velocita
        c_oc_scivXvel.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_oc_scivXvel.NumIndiceUnita = 2
        c_oc_stopXvel_val.NumGrandezza = UMisGrandezza.Velocita
        c_oc_stopXvel_val.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_oc_stopXvel_val.NumIndiceUnita = 2
        c_oc_stopXen_val.NumGrandezza = UMisGrandezza.Nessuna
        c_oc_stopXen_val.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari


        ' Output DISEGNO
        Try
            ' Both branches assign four values, and the Catch swallows any exception from reading
            ' ParBoolean(9) or from an assignment. A failure leaves the sliders as they were,
            ' except for any values already set on earlier lines of the same branch. With the flag
            ' set, the sliders take 18, 80, 39 and 96; without it, only the ambient one is used,
            ' at 100, and the other three drop to 0.
            If g_dp.ParGlo(0).ParBoolean(9) Then
                c_odis_luc_amb.Value = 18
                c_odis_luc_fro.Value = 80
                c_odis_luc_lat.Value = 39
                c_odis_luc_ver.Value = 96

            Else
                c_odis_luc_amb.Value = 100
                c_odis_luc_fro.Value = 0
                c_odis_luc_lat.Value = 0
                c_odis_luc_ver.Value = 0
            End If
        Catch ex As Exception

        End Try

        ' This read of ParGlo(0) is outside the Try above, so an exception here is not caught and
        ' ends the method with every control further down left unconfigured.
        c_odis_neb_att.Checked = g_dp.ParGlo(0).ParBoolean(10)

        ' This uses the same rule as c_bar_veri: the three items are rebuilt only when the count
        ' differs, otherwise relabelled so the current choice survives.
        If c_odis_vertipo.Items.Count <> 3 Then
            c_odis_vertipo.BeginUpdate()
            c_odis_vertipo.Items.Clear()
            ' The Add order fixes what each index means: 0 is terrain types, 1 is monochromatic
            ' and 2 is colour by level. The relabel branch below writes the same texts at the same
            ' positions, and a rebuild selects terrain types.
            c_odis_vertipo.Items.Add( _
                    lin_txt_(("Tipi di terreno"), _
                             ("Terrain types"), _
                             g_dp.CodiceLingua))
            c_odis_vertipo.Items.Add( _
                    lin_txt_(("Monocromatico (colore neutro)"), _
                             ("Monochromatic (neutral color)"), _
                             g_dp.CodiceLingua))
            c_odis_vertipo.Items.Add( _
                    lin_txt_(("Colore per quota"), _
                             ("Color by level"), _
                             g_dp.CodiceLingua))
            c_odis_vertipo.EndUpdate()
            c_odis_vertipo.SelectedIndex = 0
        Else
            c_odis_vertipo.Items(0) = lin_txt_(("Tipi di terreno"), _
                                               ("Terrain types"), _
                                               g_dp.CodiceLingua)
            c_odis_vertipo.Items(1) = lin_txt_(("Monocromatico (colore neutro)"), _
                                               ("Monochromatic (neutral color)"), _
                                               g_dp.CodiceLingua)
            c_odis_vertipo.Items(2) = lin_txt_(("Colore per quota"), _
                                               ("Color by level"), _
                                               g_dp.CodiceLingua)
        End If

        ' This is the same three-item rule again; a rebuild starts on index 0.
        If c_od_dpro.Items.Count <> 3 Then
            c_od_dpro.BeginUpdate()
            c_od_dpro.Items.Clear()
            ' Index 0 is None, 1 is histograms and 2 is contour lines, so a rebuilt list starts on
            ' None.
            c_od_dpro.Items.Add( _
                    lin_txt_(("Nessuno"), _
                             ("None"), _
                             g_dp.CodiceLingua))
            c_od_dpro.Items.Add( _
                    lin_txt_(("Istogrammi"), _
                             ("Histograms"), _
                             g_dp.CodiceLingua))
            c_od_dpro.Items.Add( _
                    lin_txt_(("Isolinee"), _
                             ("Contour lines"), _
                             g_dp.CodiceLingua))
            c_od_dpro.EndUpdate()
            c_od_dpro.SelectedIndex = 0
        Else
            c_od_dpro.Items(0) = lin_txt_(("Nessuno"), _
                                           ("None"), _
                                           g_dp.CodiceLingua)
            c_od_dpro.Items(1) = lin_txt_(("Istogrammi"), _
                                           ("Histograms"), _
                                           g_dp.CodiceLingua)
            c_od_dpro.Items(2) = lin_txt_(("Isolinee"), _
                                           ("Contour lines"), _
                                           g_dp.CodiceLingua)
        End If

        ' This follows the same rebuild-or-relabel rule as the lists above, but with four items.
        ' This list and c_odis_sezgra hold the same four entries, but a rebuild selects index 1
        ' here and index 0 there.
        If c_odis_bargra.Items.Count <> 4 Then
            c_odis_bargra.BeginUpdate()
            c_odis_bargra.Items.Clear()
            ' Index 0 is None, 1 is Energy, 2 is Speed and 3 is Impact height. These are the same
            ' positions the relabel branch writes.
            c_odis_bargra.Items.Add( _
                    lin_txt_(("Nessuno"), _
                             ("None"), _
                             g_dp.CodiceLingua))
            c_odis_bargra.Items.Add( _
                    lin_txt_(("Energia"), _
                             ("Energy"), _
                             g_dp.CodiceLingua))
            c_odis_bargra.Items.Add( _
                    lin_txt_(("Velocità"), _
                             ("Speed"), _
                             g_dp.CodiceLingua))
            c_odis_bargra.Items.Add( _
                    lin_txt_(("Altezza impatto"), _
                             ("Impact height"), _
                             g_dp.CodiceLingua))
            c_odis_bargra.EndUpdate()
            ' Index 1 is Energy, so a rebuilt list starts on the energy entry, while a rebuilt
            ' c_odis_sezgra starts on None.
            c_odis_bargra.SelectedIndex = 1
        Else
            c_odis_bargra.Items(0) = lin_txt_(("Nessuno"), _
                                              ("None"), _
                                              g_dp.CodiceLingua)
            c_odis_bargra.Items(1) = lin_txt_(("Energia"), _
                                              ("Energy"), _
                                              g_dp.CodiceLingua)
            c_odis_bargra.Items(2) = lin_txt_(("Velocità"), _
                                              ("Speed"), _
                                              g_dp.CodiceLingua)
            c_odis_bargra.Items(3) = lin_txt_(("Altezza impatto"), _
                                              ("Impact height"), _
                                              g_dp.CodiceLingua)
        End If

        ' There are four items, and on a rebuild index 0 is selected. Keep the entries in step
        ' with c_odis_bargra, whose Add and Items(i) order is the same.
        If c_odis_sezgra.Items.Count <> 4 Then
            c_odis_sezgra.BeginUpdate()
            c_odis_sezgra.Items.Clear()
            c_odis_sezgra.Items.Add( _
                    lin_txt_(("Nessuno"), _
                             ("None"), _
                             g_dp.CodiceLingua))
            c_odis_sezgra.Items.Add( _
                    lin_txt_(("Energia"), _
                             ("Energy"), _
                             g_dp.CodiceLingua))
            c_odis_sezgra.Items.Add( _
                    lin_txt_(("Velocità"), _
                             ("Speed"), _
                             g_dp.CodiceLingua))
            c_odis_sezgra.Items.Add( _
                    lin_txt_(("Altezza impatto"), _
                             ("Impact height"), _
                             g_dp.CodiceLingua))
            c_odis_sezgra.EndUpdate()
            ' Index 0 is None, so a rebuilt list starts on the None entry rather than on one of
            ' the three quantities.
            c_odis_sezgra.SelectedIndex = 0
        Else
            c_odis_sezgra.Items(0) = lin_txt_(("Nessuno"), _
                                              ("None"), _
                                              g_dp.CodiceLingua)
            c_odis_sezgra.Items(1) = lin_txt_(("Energia"), _
                                              ("Energy"), _
                                              g_dp.CodiceLingua)
            c_odis_sezgra.Items(2) = lin_txt_(("Velocità"), _
                                              ("Speed"), _
                                              g_dp.CodiceLingua)
            c_odis_sezgra.Items(3) = lin_txt_(("Altezza impatto"), _
                                              ("Impact height"), _
                                              g_dp.CodiceLingua)
        End If


        ' AREE di CAMPIONAMENTO
        c_seca.GriImposta(0, 5, False)
        c_seca.GriTitoloColonne(0).Titolo = "desc"
        c_seca.GriTitoloColonne(0).Descrizione = lin_txt_("descrizione della sezione di campionamento" _
                                            , "description of sampling section" _
                                            , g_dp.CodiceLingua)
        ' The description column is text, so, like the terrain description, it gets no quantity,
        ' rounding method or unit index.
        c_seca.GriTitoloColonne(0).TipoDato = CtrGriStringhe.TabTipoDato.Testo
        c_seca.GriTitoloColonne(0).Larghezza = 80
        c_seca.GriTitoloColonne(0).ColSfondo = Color.LightCyan

        c_seca.GriTitoloColonne(1).Titolo = "X0"
        c_seca.GriTitoloColonne(1).Descrizione = lin_txt_("coordinata X0 della sezione di campionamento" _
                                            , "X0 coordinate" _
                                            , g_dp.CodiceLingua)
        c_seca.GriTitoloColonne(1).TipoDatoGrandezza = UMisGrandezza.Lunghezza
        c_seca.GriTitoloColonne(1).TipoDato = CtrGriStringhe.TabTipoDato.Numero
        c_seca.GriTitoloColonne(1).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_seca.GriTitoloColonne(1).TipoDatoIndiceUnita = 1
        c_seca.GriTitoloColonne(1).Larghezza = 60
        c_seca.GriTitoloColonne(1).ColSfondo = Color.LightCyan

        c_seca.GriTitoloColonne(2).Titolo = "Y0"
        c_seca.GriTitoloColonne(2).Descrizione = lin_txt_("coordinata Y0 della sezione di campionamento" _
                                            , "Y0 coordinate" _
                                            , g_dp.CodiceLingua)
        c_seca.GriTitoloColonne(2).TipoDatoGrandezza = UMisGrandezza.Lunghezza
        c_seca.GriTitoloColonne(2).TipoDato = CtrGriStringhe.TabTipoDato.Numero
        c_seca.GriTitoloColonne(2).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_seca.GriTitoloColonne(2).TipoDatoIndiceUnita = 1
        c_seca.GriTitoloColonne(2).Larghezza = 60
        c_seca.GriTitoloColonne(2).ColSfondo = Color.LightCyan

        c_seca.GriTitoloColonne(3).Titolo = "X1"
        c_seca.GriTitoloColonne(3).Descrizione = lin_txt_("coordinata X1 della sezione di campionamento" _
                                            , "X1 coordinate" _
                                            , g_dp.CodiceLingua)
        c_seca.GriTitoloColonne(3).TipoDatoGrandezza = UMisGrandezza.Lunghezza
        c_seca.GriTitoloColonne(3).TipoDato = CtrGriStringhe.TabTipoDato.Numero
        c_seca.GriTitoloColonne(3).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_seca.GriTitoloColonne(3).TipoDatoIndiceUnita = 1
        c_seca.GriTitoloColonne(3).Larghezza = 60
        c_seca.GriTitoloColonne(3).ColSfondo = Color.LightCyan

        c_seca.GriTitoloColonne(4).Titolo = "Y1"
        c_seca.GriTitoloColonne(4).Descrizione = lin_txt_("coordinata Y1 della sezione di campionamento" _
                                            , "Y1 coordinate" _
                                            , g_dp.CodiceLingua)
        c_seca.GriTitoloColonne(4).TipoDatoGrandezza = UMisGrandezza.Lunghezza
        c_seca.GriTitoloColonne(4).TipoDato = CtrGriStringhe.TabTipoDato.Numero
        c_seca.GriTitoloColonne(4).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_seca.GriTitoloColonne(4).TipoDatoIndiceUnita = 1
        c_seca.GriTitoloColonne(4).Larghezza = 60
        c_seca.GriTitoloColonne(4).ColSfondo = Color.LightCyan


        ' impostazioni OMETTI
        c_boe.GriImposta(0, 4, False)
        c_boe.GriTitoloColonne(0).Titolo = "X"
        c_boe.GriTitoloColonne(0).Descrizione = lin_txt_("coordinata X dell'ometto", "X coordinate", _
                                                         g_dp.CodiceLingua)
        c_boe.GriTitoloColonne(0).TipoDatoGrandezza = UMisGrandezza.Lunghezza
        c_boe.GriTitoloColonne(0).TipoDato = CtrGriStringhe.TabTipoDato.Numero
        c_boe.GriTitoloColonne(0).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_boe.GriTitoloColonne(0).TipoDatoIndiceUnita = 1
        c_boe.GriTitoloColonne(0).Larghezza = 60
        c_boe.GriTitoloColonne(0).ColSfondo = Color.LightCyan

        c_boe.GriTitoloColonne(1).Titolo = "Y"
        c_boe.GriTitoloColonne(1).Descrizione = lin_txt_("coordinata Y dell'ometto", "Y coordinate", _
                                                         g_dp.CodiceLingua)
        c_boe.GriTitoloColonne(1).TipoDatoGrandezza = UMisGrandezza.Lunghezza
        c_boe.GriTitoloColonne(1).TipoDato = CtrGriStringhe.TabTipoDato.Numero
        c_boe.GriTitoloColonne(1).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_boe.GriTitoloColonne(1).TipoDatoIndiceUnita = 1
        c_boe.GriTitoloColonne(1).Larghezza = 60
        c_boe.GriTitoloColonne(1).ColSfondo = Color.LightCyan

        c_boe.GriTitoloColonne(2).Titolo = "H"
        c_boe.GriTitoloColonne(2).Descrizione = lin_txt_("altezza dell'ometto", "height", _
                                                         g_dp.CodiceLingua)
        c_boe.GriTitoloColonne(2).TipoDatoGrandezza = UMisGrandezza.Lunghezza
        c_boe.GriTitoloColonne(2).TipoDato = CtrGriStringhe.TabTipoDato.Numero
        c_boe.GriTitoloColonne(2).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_boe.GriTitoloColonne(2).TipoDatoIndiceUnita = 1
        c_boe.GriTitoloColonne(2).Larghezza = 60
        c_boe.GriTitoloColonne(2).ColSfondo = Color.LightCyan

        ' Unlike the coordinate columns, this title is translated. Column 3 is a drop-down whose
        ' entries are set just below according to the language.
        c_boe.GriTitoloColonne(3).Titolo = lin_txt_("Allineamento", _
                                                    "Alignment", _
                                                    g_dp.CodiceLingua)
        c_boe.GriTitoloColonne(3).Descrizione = lin_txt_("allineamento del testo", _
                                                         "text alignment", _
                                                         g_dp.CodiceLingua)
        ' Column 3 sets a width but no ColSfondo, unlike columns 0 to 2, which are LightCyan.
        c_boe.GriTitoloColonne(3).Larghezza = 100
        ' This is the only StringaElenco column in the method and the only one given a
        ' TipoDatoElenco array, which is chosen just below by language.
        c_boe.GriTitoloColonne(3).TipoDato = CtrGriStringhe.TabTipoDato.StringaElenco
        ' The comparison ignores case, so "EN" also selects the English list; any other language
        ' code selects the Italian list.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Both arrays hold the same three alignments in the same order. Keep them parallel so
            ' a given position in the list stands for the same alignment in either language.
            c_boe.GriTitoloColonne(3).TipoDatoElenco = New String() {"Center", _
                                                                     "Left", _
                                                                     "Right"}
        Else
            c_boe.GriTitoloColonne(3).TipoDatoElenco = New String() {"Centrato", _
                                                                     "Sinistra", _
                                                                     "Destra"}
        End If


        ' CONTROLLI PROFILI 2D
        ' punto di partenza
        c_p2d_x0.NumGrandezza = UMisGrandezza.Lunghezza
        c_p2d_x0.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_p2d_x0.NumIndiceUnita = 1
        c_p2d_y0.NumGrandezza = UMisGrandezza.Lunghezza
        c_p2d_y0.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_p2d_y0.NumIndiceUnita = 1
        ' punto di arrivo
        c_p2d_x1.NumGrandezza = UMisGrandezza.Lunghezza
        c_p2d_x1.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_p2d_x1.NumIndiceUnita = 1
        c_p2d_y1.NumGrandezza = UMisGrandezza.Lunghezza
        c_p2d_y1.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_p2d_y1.NumIndiceUnita = 1

        ' ROTTE SCIVOLAMENTO
        c_s2d.GriImposta(0, 2, False)
        c_s2d.GriTitoloColonne(0).Titolo = "X"
        c_s2d.GriTitoloColonne(0).Descrizione = lin_txt_("Coordinata X", _
                                                         "X coordinate", _
                                                         g_dp.CodiceLingua)
        c_s2d.GriTitoloColonne(0).Larghezza = 60
        c_s2d.GriTitoloColonne(0).TipoDato = CtrGriStringhe.TabTipoDato.Numero
        c_s2d.GriTitoloColonne(0).TipoDatoGrandezza = UMisGrandezza.Lunghezza
        c_s2d.GriTitoloColonne(0).TipoDatoIndiceUnita = 1
        c_s2d.GriTitoloColonne(0).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari

        c_s2d.GriTitoloColonne(1).Titolo = "Y"
        c_s2d.GriTitoloColonne(1).Descrizione = lin_txt_("Coordinata Y", _
                                                         "Y coordinate", _
                                                         g_dp.CodiceLingua)
        c_s2d.GriTitoloColonne(1).Larghezza = 60
        c_s2d.GriTitoloColonne(1).TipoDato = CtrGriStringhe.TabTipoDato.Numero
        c_s2d.GriTitoloColonne(1).TipoDatoGrandezza = UMisGrandezza.Lunghezza
        c_s2d.GriTitoloColonne(1).TipoDatoIndiceUnita = 1

        c_s2d.GriTitoloColonne(1).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari

        ' PARETI
        c_c2d.GriImposta(0, 2, False)
        c_c2d.GriTitoloColonne(0).Titolo = "X"
        c_c2d.GriTitoloColonne(0).Descrizione = lin_txt_("Coordinata X", _
                                                         "X coordinate", _
                                                         g_dp.CodiceLingua)
        c_c2d.GriTitoloColonne(0).Larghezza = 60
        c_c2d.GriTitoloColonne(0).TipoDato = CtrGriStringhe.TabTipoDato.Numero
        c_c2d.GriTitoloColonne(0).TipoDatoGrandezza = UMisGrandezza.Lunghezza
        c_c2d.GriTitoloColonne(0).TipoDatoIndiceUnita = 1
        c_c2d.GriTitoloColonne(0).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari

        c_c2d.GriTitoloColonne(1).Titolo = "Y"
        c_c2d.GriTitoloColonne(1).Descrizione = lin_txt_("Coordinata Y", _
                                                         "Y coordinate", _
                                                         g_dp.CodiceLingua)
        c_c2d.GriTitoloColonne(1).Larghezza = 60
        c_c2d.GriTitoloColonne(1).TipoDato = CtrGriStringhe.TabTipoDato.Numero
        c_c2d.GriTitoloColonne(1).TipoDatoGrandezza = UMisGrandezza.Lunghezza
        c_c2d.GriTitoloColonne(1).TipoDatoIndiceUnita = 1

        c_c2d.GriTitoloColonne(1).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari

        ' Parameters for Omnia_ISCond03's GeoMassiCDM2.cls
        c_oc_rnv_k.NumGrandezza = UMisGrandezza.Velocita
        c_oc_rnv_k.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_oc_rnv_k.NumIndiceUnita = 2
        ' This mass field is the only Massa quantity in the method, and it uses unit index 0.
        c_oc_rnm_k.NumGrandezza = UMisGrandezza.Massa
        c_oc_rnm_k.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.con5DopoPariDispari
        c_oc_rnm_k.NumIndiceUnita = 0

    End Sub


End Class
