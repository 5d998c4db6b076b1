' Menu actions of the main form: exporting the 2D slope model to DXF, editing the 3D slope
' (assigning soil types, moving, setting or scaling vertices, deleting triangles and vertices),
' opening the analysis, export and option dialogs, and managing the owned floating forms. Most
' editing actions follow the same order: check that selection polygon 0 has at least three
' vertices, make the selection cylinder visible, show a modal dialog, and, on OK, read the polygon
' as counter-clockwise and pass it to a g_db routine. After editing, the action clears the isoipse
' when vertices changed and then refreshes and redraws. Every refresh runs with m_DisattivaEvento
' raised, and the export and option handlers exit early while that flag is set, so a refresh
' cannot re-enter them. The long deletions run through FrmMsgEsecuzioneBgt, and g_db, g_dp and
' g_ri are the shared model, program services and results.
Imports MideVan

Partial Public Class Principale
    Inherits System.Windows.Forms.Form

#Region "Progetto"
    'esporta DXF 2D
    Friend Sub ProgEsportaDxf2D(ByVal dapia As Boolean)
        Dim o_opz As Cad.OpzEsportaDxf
        Dim o_cad As CadDisegno
        Dim m_geo As GeoStabilitaPendioStrisce

        ' Any exception while building the model, drawing it or saving is caught here and only
        ' reported in a message box, so the caller never sees it.
        Try
            'opzioni esportazione dxf
            o_opz = New Cad.OpzEsportaDxf
            ' EsportaRetini is switched off, so retini are left out of the written DXF file.
            o_opz.EsportaRetini = False

            'crea cad
            o_cad = New CadDisegno
            ' All drawing goes onto a single layer, "Disegno", which is created and made
            ' trappable, selectable and readable before DisegnaStabilitaPendio draws into this
            ' CadDisegno.
            o_cad.Livelli.Crea("Disegno", True)
            o_cad.Livelli.StatoIntrappolabile("Disegno") = True
            o_cad.Livelli.StatoSelezionabile("Disegno") = True
            o_cad.Livelli.StatoLeggibile("Disegno") = True

            'crea modello
            m_geo = ImportaEsporta.CreaModelloPendio2D(g_db, dapia, False)

            'disegna
            Disegni.DisegnaStabilitaPendio(o_cad, m_geo, Nothing, True, False, False, False, False, MideVan.Geo.MCalPendioEquLimite.Nessuno)

            'salva
            g_dp.ProgSalvaDXF(c_salvafile, o_cad, o_opz)
        Catch ex As Exception
            ' The language test is a case-insensitive comparison of CodiceLingua with "en". Any
            ' other code, including an empty one, gets the Italian text, and every message in this
            ' file follows the same rule.
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Unable to save the file." & Environment.NewLine & ex.Message, g_dp.TitoloProg, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            Else
                MessageBox.Show("Impossibile salvare il file." & Environment.NewLine & ex.Message, g_dp.TitoloProg, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    'assegna terreno per quota
    Friend Sub ProgAssegnaTerrenoPerQuota()
        Dim o_for As FormTerrenoQuote3D
        Dim z0 As Double
        Dim z1 As Double

        'crea form
        o_for = New FormTerrenoQuote3D

        'legge estensione z versante
        z0 = 0
        ' Both bounds start at 0 and ve3_z_minmax fills them with the slope's z extent, which
        ' becomes the dialog's default range.
        z1 = 0
        g_db.ve3_z_minmax(z0, z1)
        o_for.Quota0 = z0
        o_for.Quota1 = z1

        'legge e scrive tipo terreno selezionato
        If c_tter.GriSelRig >= 0 Then
            ' GriSelRig is negative when no row of the soil-type grid is selected; the dialog then
            ' keeps its own default index instead of the grid's row.
            o_for.IndiceTipiTerreno = c_tter.GriSelRig
        End If

        'imposta tipo selezione triangoli
        o_for.TipoAssegnazione = TipoSelezioneTriangolo.BaricentroIncluso

        'mostra form
        If o_for.ShowDialog = DialogResult.OK Then
            'svuota attiva selezionati
            g_db.ve3_assegna_terreno_per_z(o_for.Quota0, o_for.Quota1, o_for.IndiceTipiTerreno, o_for.TipoAssegnazione)

            'aggiorna e disegna
            m_DisattivaEvento = True
            ' The refresh and redraw happen with m_DisattivaEvento raised, so control changes made
            ' while repopulating the form are not handled as user actions.
            CtrAggiorna(Nothing)
            CtrDisegnaCad3D(False)
            m_DisattivaEvento = False
        End If
    End Sub

    'assegna terreno per selezione
    Friend Sub ProgAssegnaTerrenoPerSelezione()
        Dim o_for As FormTerrenoSelezione3D
        Dim m_pol As G2dPoligono

        'controlla numero punti poligono selezione
        If g_db.se2_a2d_nve(0) < 3 Then
            ' se2_a2d_nve(0) is the vertex count of selection polygon 0. With fewer than 3
            ' vertices it cannot enclose an area, so the user is warned and the method returns
            ' before any dialog opens.
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Please define a cylinder with a polygonal section having at least 3 points.", g_dp.TitoloProg, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
            Else
                MessageBox.Show("Definire un cilindro di selezione a base poligonale con almeno 3 punti.", g_dp.TitoloProg, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
            End If
            Exit Sub
        End If

        'se non attivo mostra cilindro
        If Not c_c2d_dis.Checked Then
            ' The checkbox is ticked with the flag raised so its usual event handling is skipped.
            ' The 3D view is then redrawn directly, so the selection cylinder is visible while the
            ' user fills in the dialog.
            m_DisattivaEvento = True
            c_c2d_dis.Checked = True
            m_DisattivaEvento = False
            CtrDisegnaCad3D(False)
        End If

        'crea form
        o_for = New FormTerrenoSelezione3D

        'legge e scrive tipo terreno selezionato
        If c_tter.GriSelRig >= 0 Then
            o_for.IndiceTipiTerreno = c_tter.GriSelRig
        End If

        'imposta tipo selezione triangoli
        o_for.TipoAssegnazione = TipoSelezioneTriangolo.BaricentroIncluso

        'mostra form
        If o_for.ShowDialog = DialogResult.OK Then
            'legge poligono
            m_pol = g_db.se3_a2d_poligono2d_(0)
            ' The polygon is set counter-clockwise before it is used for the assignment, whatever
            ' order the user entered its vertices in.
            m_pol.Antiorario = True

            'svuota attiva selezionati
            g_db.ve3_assegna_terreno_per_poligono(m_pol, o_for.IndiceTipiTerreno, o_for.TipoAssegnazione)

            'aggiorna e disegna
            m_DisattivaEvento = True
            CtrAggiorna(Nothing)
            CtrDisegnaCad3D(False)
            m_DisattivaEvento = False
        End If
    End Sub

    'modifica triangolo
    Friend Sub ProgEditaTriangolo()
        'controla esistenza versante
        If g_db.ve2_nro < 3 OrElse g_db.ve2_nind < 3 Then
            ' The slope counts as missing when either ve2_nro or ve2_nind is below 3, for example
            ' 2 vertices or 0 indices; the triangle editor is then not opened.
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Cannot edit triangles. The slope is not defined.", g_dp.TitoloProg, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            Else
                MessageBox.Show("Impossibile modificare i triangoli. Fronte non definito.", g_dp.TitoloProg, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            End If
            Exit Sub
        End If

        'sceglie triangolo
        OFApriEditaTriangolo3D()
    End Sub

    'traslazione vertici
    Friend Sub ProgTraslaVerticiPerSelezione()
        ' Moves the vertices inside the selection polygon by an offset chosen per axis.
        Dim o_for As FormCoordinateVertici3D
        Dim m_pol As G2dPoligono
        Dim m_x As Double
        Dim m_y As Double
        Dim m_z As Double

        'controlla numero punti poligono selezione
        If g_db.se2_a2d_nve(0) < 3 Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Please define a cylinder with a polygonal section having at least 3 points.", g_dp.TitoloProg, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
            Else
                MessageBox.Show("Definire un cilindro di selezione a base poligonale con almeno 3 punti.", g_dp.TitoloProg, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
            End If
            Exit Sub
        End If

        'se non attivo mostra cilindro
        If Not c_c2d_dis.Checked Then
            m_DisattivaEvento = True
            c_c2d_dis.Checked = True
            m_DisattivaEvento = False
            CtrDisegnaCad3D(False)
        End If

        'crea form
        o_for = New FormCoordinateVertici3D

        'imposta coordinate
        o_for.ImpostaPerTraslazione()

        'mostra form
        If o_for.ShowDialog = DialogResult.OK Then
            'legge poligono
            m_pol = g_db.se3_a2d_poligono2d_(0)
            m_pol.Antiorario = True

            'traslazione coordinate
            m_x = If(o_for.AttivoX, o_for.ValoreX, 0)
            m_y = If(o_for.AttivoY, o_for.ValoreY, 0)
            m_z = If(o_for.AttivoZ, o_for.ValoreZ, 0)

            'traslazione valori vertici selezionati
            g_db.ve3_trasla_vertici_per_poligono(m_pol, m_x, m_y, m_z)

            'svuota isoipse
            g_db.db3_svuota_isoipse()

            'aggiorna e disegna
            m_DisattivaEvento = True
            ' The isoipse were cleared just above because vertex positions changed; the refresh
            ' and redraw then show the edited slope.
            CtrAggiorna(Nothing)
            CtrDisegnaCad3D(False)
            m_DisattivaEvento = False
        End If
    End Sub

    'assegna valori per selezione
    Friend Sub ProgAssegnaVerticiPerSelezione()
        Dim o_for As FormCoordinateVertici3D
        Dim m_pol As G2dPoligono
        ' Nullable values let an axis carry no value at all, which is different from the zero
        ' offset used when translating.
        Dim m_x As Double?
        Dim m_y As Double?
        Dim m_z As Double?

        'controlla numero punti poligono selezione
        If g_db.se2_a2d_nve(0) < 3 Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Please define a cylinder with a polygonal section having at least 3 points.", g_dp.TitoloProg, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
            Else
                MessageBox.Show("Definire un cilindro di selezione a base poligonale con almeno 3 punti.", g_dp.TitoloProg, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
            End If
            Exit Sub
        End If

        'se non attivo mostra cilindro
        If Not c_c2d_dis.Checked Then
            m_DisattivaEvento = True
            c_c2d_dis.Checked = True
            m_DisattivaEvento = False
            CtrDisegnaCad3D(False)
        End If

        'crea form
        o_for = New FormCoordinateVertici3D

        'imposta coordinate
        o_for.ImpostaPerCoordinate()

        'mostra form
        If o_for.ShowDialog = DialogResult.OK Then
            'legge poligono
            m_pol = g_db.se3_a2d_poligono2d_(0)
            m_pol.Antiorario = True

            'assegnazione coordinate
            m_x = Nothing
            If o_for.AttivoX Then m_x = o_for.ValoreX
            m_y = Nothing
            If o_for.AttivoY Then m_y = o_for.ValoreY
            m_z = Nothing
            If o_for.AttivoZ Then m_z = o_for.ValoreZ

            'assegna valori vertici selezionati
            g_db.ve3_assegna_vertici_per_poligono(m_pol, m_x, m_y, m_z)

            'svuota isoipse
            g_db.db3_svuota_isoipse()

            'aggiorna e disegna
            m_DisattivaEvento = True
            CtrAggiorna(Nothing)
            CtrDisegnaCad3D(False)
            m_DisattivaEvento = False
        End If
    End Sub

    'elimina triangoli per selezione
    Friend Sub ProgEliminaTriangoliPerSelezione()
        Dim o_for As FormEliminaSelezione3D
        Dim m_pol As G2dPoligono
        Dim m_fun As PrxEliminaTriangoliPoligono
        Dim o_msg As FrmMsgEsecuzioneBgt

        'controlla numero punti poligono selezione
        If g_db.se2_a2d_nve(0) < 3 Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Please define a cylinder with a polygonal section having at least 3 points.", g_dp.TitoloProg, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
            Else
                MessageBox.Show("Definire un cilindro di selezione a base poligonale con almeno 3 punti.", g_dp.TitoloProg, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
            End If
            Exit Sub
        End If

        'se non attivo mostra cilindro
        If Not c_c2d_dis.Checked Then
            m_DisattivaEvento = True
            c_c2d_dis.Checked = True
            m_DisattivaEvento = False
            CtrDisegnaCad3D(False)
        End If

        'crea form
        o_for = New FormEliminaSelezione3D
        ' The dialog opens with SelezionaInterni set to False and barycentre-based selection.
        ' Whatever the user then chooses is handed unchanged to PrxEliminaTriangoliPoligono.
        o_for.SelezionaInterni = False
        o_for.TipoAssegnazione = TipoSelezioneTriangolo.BaricentroIncluso

        'mostra form
        If o_for.ShowDialog = DialogResult.OK Then
            'legge poligono
            m_pol = g_db.se3_a2d_poligono2d_(0)
            m_pol.Antiorario = True

            'crea funzione
            m_fun = New PrxEliminaTriangoliPoligono(g_db, m_pol, o_for.SelezionaInterni, o_for.TipoAssegnazione)

            'funzione in background
            Try
                ' The deletion runs from FrmMsgEsecuzioneBgt, shown modally and on top with
                ' m_fun.Esegui as its start function. The user cannot close it, and it ends with a
                ' final message.
                o_msg = New FrmMsgEsecuzioneBgt
                o_msg.MsgOpzioniChiusura = FrmMsgEsecuzioneBgt.OpzioniChiusura.NonChiudibileConMsgFinale
                o_msg.MsgFunzioneAvvio = New FrmMsgEsecuzioneBgt.FunzioneAvvio(AddressOf m_fun.Esegui)
                o_msg.MsgMostraMessaggi = True
                CType(o_msg, Form).TopMost = True
                CType(o_msg, Form).BringToFront()
                ' Exceptions while setting up or showing the progress window are swallowed, and
                ' the isoipse clearing and refresh below still run.
                CType(o_msg, Form).ShowDialog(Me)
            Catch ex As Exception
            End Try

            'svuota isoipse
            g_db.db3_svuota_isoipse()

            'disegna
            m_DisattivaEvento = True
            CtrAggiorna(Nothing)
            CtrDisegnaCad3D(False)
            m_DisattivaEvento = False
        End If
    End Sub

    'elimina vertici per quota minima
    Friend Sub ProgEliminaVerticiPerZmin()
        ' Deletes every vertex and triangle below a z level that the user enters in metres.
        Dim o_for As FormTesto
        Dim m_min As Double
        Dim m_max As Double
        Dim m_fun As PrxEliminaVerticiPerZmin
        Dim o_msg As FrmMsgEsecuzioneBgt

        'crea form
        o_for = New FormTesto
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            o_for.Descrizione = "Remove all vertices and triangles with a Z-level lower than the one indicated, in [m]?"
            ' The colon joins two statements on one line, so the prompt gets a line break followed
            ' by the duration warning.
            o_for.Descrizione += Environment.NewLine : o_for.Descrizione += "Warning: this may take a few minutes."
        Else
            o_for.Descrizione = "Elimina tutti i vertici ed i triangoli con un quota Z inferiore a quella indicata, in [m]?"
            o_for.Descrizione += Environment.NewLine : o_for.Descrizione += "Attenzione: l'operazione potrebbe richiedere alcuni minuti."
        End If

        'legge estensione z versante
        m_min = 0
        m_max = 0
        g_db.ve3_z_minmax(m_min, m_max)
        ' The dialog works in metres, as its prompt says, while g_db z values are 100 times
        ' larger. For example, a minimum of 12345 is shown as "123.45", and entering 120 passes
        ' 12000 to PrxEliminaVerticiPerZmin.
        o_for.Testo = String.Format("{0:N2}", m_min / 100.0#)

        'mostra form
        If o_for.ShowDialog = DialogResult.OK Then
            'legge valore
            If Double.TryParse(o_for.Testo, m_min) Then
                'converte valore
                m_min = m_min * 100.0#

                'crea funzione
                m_fun = New PrxEliminaVerticiPerZmin(g_db, m_min)

                'funzione in background
                Try
                    ' The run follows the same background pattern as the triangle deletion. It is
                    ' only reached when the text parses as a Double; otherwise OK does nothing and
                    ' shows no message.
                    o_msg = New FrmMsgEsecuzioneBgt
                    o_msg.MsgOpzioniChiusura = FrmMsgEsecuzioneBgt.OpzioniChiusura.NonChiudibileConMsgFinale
                    o_msg.MsgFunzioneAvvio = New FrmMsgEsecuzioneBgt.FunzioneAvvio(AddressOf m_fun.Esegui)
                    o_msg.MsgMostraMessaggi = True
                    CType(o_msg, Form).TopMost = True
                    CType(o_msg, Form).BringToFront()
                    CType(o_msg, Form).ShowDialog(Me)
                Catch ex As Exception
                End Try

                'svuota isoipse
                g_db.db3_svuota_isoipse()

                'disegna
                m_DisattivaEvento = True
                ' The refresh happens after the background window closes, so the view shows the
                ' slope as the deletion left it.
                CtrAggiorna(Nothing)
                CtrDisegnaCad3D(False)
                m_DisattivaEvento = False
            End If
        End If
    End Sub

    'scala vertici
    Friend Sub ProgScalaVertici()
        Dim f As FormTesto
        Dim m_sca As Double

        'crea form
        f = New FormTesto
        ' The text starts at 1, so accepting the dialog unchanged scales by 1.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            f.Descrizione = "Scale all the coordinates of the slope's vertices by the given factor?"
        Else
            f.Descrizione = "Moltiplica tutte le coordinate dei vertici del versante per il coefficente indicato?"
        End If

        'imposta valore precedente
        f.Testo = String.Format("{0}", 1.0R)

        'mostra finestra
        If f.ShowDialog() = System.Windows.Forms.DialogResult.OK AndAlso Double.TryParse(f.Testo, m_sca) Then
            'controllo scala
            If m_sca <= 0 Then
                'avviso
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    ' A factor of 0 or below is rejected with a warning and nothing changes.
                    ' Cancel or text that does not parse as a Double skips everything silently.
                    MessageBox.Show("The scale factor is negative or nil.", g_dp.TitoloProg, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
                Else
                    MessageBox.Show("Coefficiente di scala negativo o nullo.", g_dp.TitoloProg, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
                End If

                'esce senza fare nulla
                Exit Sub
            End If

            'moltiplica le coordinate del versante
            g_db.ve3_scala_vertici(m_sca)

            'svuota isoipse
            g_db.db3_svuota_isoipse()

            'disegna
            m_DisattivaEvento = True
            ' After ve3_scala_vertici multiplies the coordinates and the isoipse are cleared, the
            ' form is refreshed from the scaled slope.
            CtrAggiorna(Nothing)
            CtrDisegnaCad3D(False)
            m_DisattivaEvento = False
        End If
    End Sub
#End Region

#Region "Analisi"
    'calcolo fattore di sicurezza barriere
    Friend Sub ProgFsBarriere()
        ' Errors from creating or showing the barrier dialog are reported; either way, the form is
        ' refreshed afterwards.
        Dim f As DlgFsBarriere

        'finestra fs barriere
        Try
            f = New DlgFsBarriere
            f.ShowDialog(Me)
        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
        End Try

        'aggiorna
        m_DisattivaEvento = True
        ' The refresh runs whether or not the dialog opened, so any values the dialog changed are
        ' shown.
        CtrAggiorna(Nothing)
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False
    End Sub

    'calcolo fattore di sicurezza rilevati
    Friend Sub ProgFsRilevati()
        Dim f As DlgFsRilevati

        'finestra fs rilevati
        Try
            ' The embankment dialog follows the same pattern as the barrier one: errors are
            ' reported and the refresh always follows.
            f = New DlgFsRilevati
            f.ShowDialog(Me)
        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
        End Try

        'aggiorna
        m_DisattivaEvento = True
        CtrAggiorna(Nothing)
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False
    End Sub

    'esegue calcolo analisi
    Friend Sub ProgEseguiCalcolo()
        'aggiorna errori e flags
        CtrEseguiCalcolo()

        'aggiorna
        m_DisattivaEvento = True
        ' CtrEseguiCalcolo runs first so that the refresh shows the new results and flags.
        CtrAggiorna(Nothing)
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False
    End Sub
#End Region

#Region "Stampa - Esporta"
    'esportazione shapefile
    Private Sub ProgEsportaShapefile()
        ' The handler is ignored while a refresh is in progress.
        If m_DisattivaEvento Then Exit Sub

        ' A g_ri.cm2_da of Nothing is taken to mean that no results exist, so there is nothing to
        ' export.
        If g_ri.cm2_da Is Nothing Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Results not calculated.", g_dp.TitoloProg, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            Else
                MessageBox.Show("Risultati non calcolati.", g_dp.TitoloProg, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            End If
            Exit Sub
        End If

        'seleziona tipo export
        Try
            Dim f As New DlgEsportaShp
            ' Cancel stops the export. If creating or showing the dialog throws, the error is
            ' reported but the save below still runs.
            If f.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then Exit Sub
        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
        End Try

        'salva
        Try
            ' All shapefiles are written from the model and the results through the c_salvafile
            ' dialog, and any failure is shown to the user.
            ImportaEsporta.SalvaFileShpMulti(g_db, g_ri, c_salvafile)
        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    'salvataggio relazione
    Private Sub ProgSalvaRelazione()
        If m_DisattivaEvento Then Exit Sub
        ' The 3D images are captured before the report is produced through the rel_crea callback,
        ' and they are released afterwards.
        Relazione.rel_img_salva_3d(Me)
        g_dp.ProgSalvaRelazione(c_salvafile, AddressOf Relazione.rel_crea, False, g_dp.DemoAttiva, String.Empty)
        Relazione.rel_img_svuota_3d()
    End Sub
#End Region

#Region "Opzioni"
    'impostazioni
    Private Sub ProgOpzioni()
        If m_DisattivaEvento Then Exit Sub

        'form opzioni dipendeza
        Try
            ' Opens the global parameter manager under the "MitaRex" key; the form is refreshed
            ' afterwards whether or not it succeeded.
            g_dp.ApriGestioneParametriGlobali("MitaRex", Me, c_msg_box)
        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
        End Try

        'aggiornamento
        m_DisattivaEvento = True
        CtrAggiorna(Nothing)
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False
    End Sub

    'impostazioni relazione
    Private Sub ProgOpzioniRelazione()
        Dim f As DlgOpzioniRelazione

        If m_DisattivaEvento Then Exit Sub
        Try
            ' ParBoolean(3) chooses between the global parameter manager and DlgOpzioniRelazione.
            ' When the manager returns False, Exit Try leaves early, but the refresh below still
            ' runs.
            If g_dp.ParGlo(0).ParBoolean(3) Then
                If Not g_dp.ApriGestioneParametriGlobali("MitaRex_Relazione", Me, c_msg_box) Then Exit Try
            Else
                f = New DlgOpzioniRelazione
                f.ShowDialog(Me)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
        End Try

        'aggiornamento
        m_DisattivaEvento = True
        CtrAggiorna(Nothing)
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False
    End Sub

    'impostazioni calcolo
    Private Sub ProgOpzioniCalcolo()
        If m_DisattivaEvento Then Exit Sub
        Try
            ' When ParBoolean(4) is False no window opens at all, yet the refresh below still
            ' takes place.
            If g_dp.ParGlo(0).ParBoolean(4) Then
                If Not g_dp.ApriGestioneParametriGlobali("MitaRex_Calcolo", Me, c_msg_box) Then Exit Try
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
        End Try

        'aggiornamento
        m_DisattivaEvento = True
        CtrAggiorna(Nothing)
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False
    End Sub

    'opzioni disegno direzioni X e Z
    Private Sub ProgOpzioniDirX()
        ' DlgDxInfo receives this form through FormPrincipale. Unlike the other option handlers,
        ' no refresh follows.
        Dim f As DlgDxInfo

        If m_DisattivaEvento Then Exit Sub
        Try
            f = New DlgDxInfo
            f.FormPrincipale = Me
            f.ShowDialog(Me)
        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "Form"
    'aggiorna
    Friend Sub OFAggiorna(ByVal ownf As System.Windows.Forms.Form)
        ' Entry point for other forms: passes their owner form to CtrAggiorna and redraws, with
        ' events suppressed for the duration.
        m_DisattivaEvento = True
        CtrAggiorna(ownf)
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False
    End Sub

    'chiusura tutti form
    Private Sub OFChiudiTutti()
        ' Closes each floating form that currently exists, so only one of them is open at a time.
        If Not m_of_pu3 Is Nothing Then m_of_pu3.Close()
        If Not m_of_pm3 Is Nothing Then m_of_pm3.Close()
        If Not m_of_tp3 Is Nothing Then m_of_tp3.Close()

        If Not m_of_tra Is Nothing Then m_of_tra.Close()
        If Not m_of_bar Is Nothing Then m_of_bar.Close()
        If Not m_of_imp Is Nothing Then m_of_imp.Close()
        If Not m_of_sez Is Nothing Then m_of_sez.Close()
        If Not m_of_pro Is Nothing Then m_of_pro.Close()
        If Not m_of_map Is Nothing Then m_of_map.Close()
    End Sub

    'scelta punto3D
    Private Sub OFApriSceltaPunto3D(ByVal ff As String, ByVal mosz As Boolean, ByVal dz As Double, ByVal p0 As G3dPunto)
        ' A new FormPunto3D is built only when none exists. In that case the other floating forms
        ' are closed first and the new form is made owned by this one. An existing form is reused
        ' as it is, and ff, mosz, dz and p0 are not applied to it.
        If m_of_pu3 Is Nothing Then
            OFChiudiTutti()
            m_of_pu3 = New FormPunto3D
            m_of_pu3.FunzioneForm = ff
            m_of_pu3.MostraZ = mosz
            ' The Z offset is switched on only when Z is shown and dz is positive. For example, dz
            ' = 0 leaves DeltaZAttivo at the form's default.
            If mosz AndAlso dz > 0.0# Then m_of_pu3.DeltaZAttivo = True : m_of_pu3.DeltaZ = dz
            m_of_pu3.ImpostaPunto(p0)
            Me.AddOwnedForm(m_of_pu3)
        End If
        ' The temporary 3D drawing is cleared before the point form is shown and brought to the
        ' front.
        CtrDisegnaCad3DTempCancella()
        m_of_pu3.Show()
        m_of_pu3.BringToFront()
    End Sub
#End Region

End Class
