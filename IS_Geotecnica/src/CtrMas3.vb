''' <summary>
''' Base dei controlli di analisi dei risultati della caduta massi: elenco degli oggetti a sinistra,
''' disegno dell'oggetto scelto e riepilogo in basso. La scelta nell'elenco genera ISDatoCambiato.
''' </summary>
Public Class CtrMas3Base : Inherits UserControl

    ''' <summary>
    ''' Raised only by the user's own choices: a new list selection, or, in CtrMas3Impatti, a
    ''' toggled method box. Selections made by code through Attivo or Elenca run with m_blocca set,
    ''' so they redraw without raising it.
    ''' </summary>
    Public Event ISDatoCambiato(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' WithEvents is needed for the Handles clause on m_lst_SelectedIndexChanged. Derived views
    ''' read and set the selection only through Attivo.
    ''' </summary>
    Protected WithEvents m_lst As New ListBox
    Protected m_img As New PictureBox
    Protected m_txt As New TextBox
    ''' <summary>
    ''' Analysis results shared by every derived view. Each MasImpostaDati stores them here and then
    ''' calls Aggiorna, which refills the list and redraws.
    ''' </summary>
    Protected m_da As GeoCadutaMassi3D.DatiAnalisi
    ''' <summary>
    ''' Language used by T. Only "en", in any letter case, gives English; every other value gives
    ''' Italian.
    ''' </summary>
    Private m_lc As String = "it"
    ''' <summary>
    ''' True while code is changing the list. The SelectedIndexChanged handler then returns at once,
    ''' so the view is not redrawn twice and ISDatoCambiato is not raised.
    ''' </summary>
    Private m_blocca As Boolean

    Public Sub New()
        m_lst.Dock = DockStyle.Left : m_lst.Width = 170 : m_lst.IntegralHeight = False
        m_txt.Dock = DockStyle.Bottom : m_txt.Height = 110 : m_txt.Multiline = True : m_txt.ReadOnly = True : m_txt.ScrollBars = ScrollBars.Vertical
        m_img.Dock = DockStyle.Fill : m_img.SizeMode = PictureBoxSizeMode.Zoom : m_img.BackColor = Color.White
        ' The order of adding fixes the docking: the last control added sits at the back and is
        ' docked first. The list therefore takes the left edge, the text box spans only the width
        ' to its right, and the picture fills what is left.
        Controls.Add(m_img) : Controls.Add(m_txt) : Controls.Add(m_lst)
    End Sub

    Public Property CodiceLingua As String
        Get
            Return m_lc
        End Get
        Set(ByVal value As String)
            ' Nothing falls back to Italian. Setting the language runs Aggiorna, so list captions
            ' and drawing are rebuilt in the new language.
            m_lc = If(value, "it")
            Aggiorna()
        End Set
    End Property

    Protected Function T(ByVal it As String, ByVal en As String) As String
        ' Example: T("Energia", "Energy") returns "Energy" when the code is "EN" or "en", and
        ' "Energia" when it is "it" or "de".
        Return If(String.Compare(m_lc, "en", True) = 0, en, it)
    End Function

    ''' <summary>Elemento scelto nell'elenco (-1 nessuno).</summary>
    Protected Property Attivo As Integer
        Get
            ' The value is -1 when nothing is selected, and always when the list is empty.
            Return m_lst.SelectedIndex
        End Get
        Set(ByVal value As Integer)
            m_blocca = True
            ' An out-of-range index, such as 5 with 3 items, clears the selection instead of
            ' throwing. The flag keeps the handler quiet, so only the Ridisegna below runs and no
            ' ISDatoCambiato is raised.
            m_lst.SelectedIndex = If(value >= 0 AndAlso value < m_lst.Items.Count, value, -1)
            m_blocca = False
            Ridisegna()
        End Set
    End Property

    Protected Sub Elenca(ByVal voci As IEnumerable(Of String))
        ' The previous index is restored after the refill when it still exists: index 2 survives
        ' if the new list has at least 3 items. Otherwise, or when nothing was selected, the first
        ' item is chosen. An empty list leaves -1.
        Dim sel As Integer = m_lst.SelectedIndex
        m_blocca = True
        ' BeginUpdate and EndUpdate stop the list box repainting for each item it receives.
        m_lst.BeginUpdate()
        m_lst.Items.Clear()
        For Each v As String In voci
            m_lst.Items.Add(v)
        Next
        m_lst.EndUpdate()
        If sel < m_lst.Items.Count Then m_lst.SelectedIndex = sel
        If m_lst.SelectedIndex < 0 AndAlso m_lst.Items.Count > 0 Then m_lst.SelectedIndex = 0
        m_blocca = False
        ' The view is redrawn even when the index is unchanged, because the data or the language
        ' behind that index may have changed.
        Ridisegna()
    End Sub

    ''' <summary>Ricostruisce elenco e disegno (dati o lingua cambiati).</summary>
    Protected Overridable Sub Aggiorna()
    End Sub

    ''' <summary>Disegna l'elemento attivo.</summary>
    Protected Overridable Sub Ridisegna()
    End Sub

    ''' <summary>
    ''' The old bitmap is disposed before it is replaced, so repeated redraws do not pile up images.
    ''' </summary>
    Protected Sub Mostra(ByVal cd As CadDisegno, ByVal testo As String)
        If m_img.Image IsNot Nothing Then m_img.Image.Dispose() : m_img.Image = Nothing
        If cd IsNot Nothing AndAlso cd.Elementi.Count > 0 Then
            Try
                ' The square side is the smaller box dimension, with a minimum of 100 px. A
                ' 640×480 box gives 480, and a box shrunk to 30 px still gives 100. A drawing with
                ' no elements shows no image.
                m_img.Image = cd.ImmagineBitmap(Math.Max(100, Math.Min(m_img.Width, m_img.Height)))
            Catch ex As Exception
                ' If rendering fails, the picture stays empty while the summary text is still
                ' updated below.
                m_img.Image = Nothing
            End Try
        End If
        m_txt.Text = testo
    End Sub

    Private Sub m_lst_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles m_lst.SelectedIndexChanged
        ' Changes made by code are ignored here. Only a user selection redraws and notifies.
        If m_blocca Then Return
        Ridisegna()
        DatoCambiato()
    End Sub

    Protected Sub DatoCambiato()
        RaiseEvent ISDatoCambiato(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' The method is Shared, so each caller passes its own T as a delegate. {6} is the newline
    ''' between summary lines, and G5 prints five significant digits.
    ''' </summary>
    Protected Shared Function Riepilogo(ByVal pa As GeoCadutaMassi3D.DatiPassaggi, ByVal t As Func(Of String, String, String)) As String
        Return String.Format(t("Massi: {0}{6}Energia max {1:G5}, 95% {2:G5}{6}Velocità max {3:G5}{6}Altezza max {4:G5}, 95% {5:G5}",
                               "Blocks: {0}{6}Energy max {1:G5}, 95% {2:G5}{6}Velocity max {3:G5}{6}Height max {4:G5}, 95% {5:G5}"),
                             pa.NumTr, pa.MaxEcin, pa.StatEtr95, pa.MaxVtr, pa.MaxHpr, pa.StatHpr95, Environment.NewLine)
    End Function

End Class

''' <summary>Traiettorie: profilo della traiettoria scelta e suoi massimi.</summary>
Public Class CtrMas3Traiettorie : Inherits CtrMas3Base

    Public Sub MasImpostaDati(ByVal da As GeoCadutaMassi3D.DatiAnalisi)
        m_da = da
        ' Elenca keeps the previously chosen trajectory when its index is still valid for the new
        ' data.
        Aggiorna()
    End Sub
    Public Sub MasAttivaTraiettoria(ByVal itr As Integer)
        ' Going through the Attivo setter redraws the view without raising ISDatoCambiato.
        Attivo = itr
    End Sub
    Public ReadOnly Property MasTraiettoriaAttiva As Integer
        Get
            Return Attivo
        End Get
    End Property

    Protected Overrides Sub Aggiorna()
        ' Without trajectory data the list is emptied. Attivo becomes -1, and Ridisegna then shows
        ' a blank picture and empty text.
        If m_da Is Nothing OrElse m_da.DatiTraiettorie Is Nothing Then Elenca({}) : Return
        ' Captions count from 1 while indices stay 0-based: the item "Traiettoria 1" is trajectory
        ' 0.
        Elenca(Enumerable.Range(0, m_da.DatiTraiettorie.NumeroTraiettorie).Select(Function(i) String.Format(T("Traiettoria {0}", "Trajectory {0}"), i + 1)))
    End Sub

    Protected Overrides Sub Ridisegna()
        If m_da Is Nothing OrElse Attivo < 0 Then Mostra(Nothing, String.Empty) : Return
        Dim cd As New CadDisegno With {.ColoreSfondo = Color.White}
        GeoCadutaMassi3DDisegnoCad.DisegnaTraiettoria(m_da, Attivo, cd, New GeoCadutaMassi3DDisegnoCad.OpzioniTraiettoria With {.CodiceLingua = CodiceLingua})
        Dim tr As GeoCadutaMassi3D.DatiTraiettoria = m_da.DatiTraiettorie.Traiettoria(Attivo)
        ' {5} is the newline. The maxima come from the analysis, and the event count and stop type
        ' come from the trajectory itself.
        Mostra(cd, String.Format(T("Eventi: {0}{5}Energia max {1:G5}{5}Velocità max {2:G5}{5}Durata {3:G5}{5}Arresto: {4}",
                                   "Events: {0}{5}Energy max {1:G5}{5}Velocity max {2:G5}{5}Duration {3:G5}{5}Stop: {4}"),
                                 tr.NumeroEventi, m_da.TraiettoriaEmax(Attivo), m_da.TraiettoriaVmax(Attivo), m_da.TempoTraiettoria(Attivo), tr.Arresto, Environment.NewLine))
    End Sub

End Class

''' <summary>Barriere: curva cumulata delle energie d'impatto della barriera scelta.</summary>
Public Class CtrMas3Barriere : Inherits CtrMas3Base

    Public Sub MasImpostaDati(ByVal da As GeoCadutaMassi3D.DatiAnalisi)
        m_da = da
        Aggiorna()
    End Sub
    Public Sub MasAttivaBarriera(ByVal ibar As Integer)
        Attivo = ibar
    End Sub
    Public ReadOnly Property MasBarrieraAttiva As Integer
        Get
            Return Attivo
        End Get
    End Property

    Protected Overrides Sub Aggiorna()
        If m_da Is Nothing OrElse m_da.DatiBarriere Is Nothing Then Elenca({}) : Return
        Elenca(Enumerable.Range(0, m_da.DatiBarriere.NumeroBarriere).Select(Function(i) String.Format(T("Barriera {0}", "Barrier {0}"), i + 1)))
    End Sub

    Protected Overrides Sub Ridisegna()
        If m_da Is Nothing OrElse Attivo < 0 Then Mostra(Nothing, String.Empty) : Return
        Dim cd As New CadDisegno With {.ColoreSfondo = Color.White}
        GeoCadutaMassi3DDisegnoCad.DisegnaGraficoBarriera(m_da, Attivo, cd, New GeoCadutaMassi3DDisegnoCad.OpzioniBarriera With {.CodiceLingua = CodiceLingua})
        ' The summary text is built from the chosen barrier's passage statistics, while the chart
        ' shows its cumulative impact energies.
        Mostra(cd, Riepilogo(m_da.DatiBarriere.Barriera(Attivo), AddressOf T))
    End Sub

End Class

''' <summary>Sezioni: curva cumulata delle energie di passaggio della sezione scelta.</summary>
Public Class CtrMas3Sezioni : Inherits CtrMas3Base

    Public Sub MasImpostaDati(ByVal da As GeoCadutaMassi3D.DatiAnalisi)
        m_da = da
        Aggiorna()
    End Sub
    Public Sub MasAttivaSezione(ByVal isez As Integer)
        Attivo = isez
    End Sub
    Public ReadOnly Property MasSezioneAttiva As Integer
        Get
            Return Attivo
        End Get
    End Property

    Protected Overrides Sub Aggiorna()
        If m_da Is Nothing OrElse m_da.DatiSezioni Is Nothing Then Elenca({}) : Return
        Elenca(Enumerable.Range(0, m_da.DatiSezioni.NumeroSezioni).Select(Function(i) String.Format(T("Sezione {0}", "Section {0}"), i + 1)))
    End Sub

    Protected Overrides Sub Ridisegna()
        If m_da Is Nothing OrElse Attivo < 0 Then Mostra(Nothing, String.Empty) : Return
        Dim cd As New CadDisegno With {.ColoreSfondo = Color.White}
        GeoCadutaMassi3DDisegnoCad.DisegnaGraficoSezione(m_da, Attivo, cd, New GeoCadutaMassi3DDisegnoCad.OpzioniSezione With {.CodiceLingua = CodiceLingua})
        ' The chosen section is handled like a barrier: its passage statistics are summarised
        ' below its chart.
        Mostra(cd, Riepilogo(m_da.DatiSezioni.Sezione(Attivo), AddressOf T))
    End Sub

End Class

''' <summary>Mappe: versante in pianta con le isolinee della grandezza scelta.</summary>
Public Class CtrMas3Mappe : Inherits CtrMas3Base

    ''' <summary>
    ''' The order matches the seven captions built in Aggiorna, so the list index picks the isoline
    ''' class.
    ''' </summary>
    Private ReadOnly m_cls() As GeoCadutaMassi3DDisegnoCad.ClasseIsolinea = {
        GeoCadutaMassi3DDisegnoCad.ClasseIsolinea.E, GeoCadutaMassi3DDisegnoCad.ClasseIsolinea.V, GeoCadutaMassi3DDisegnoCad.ClasseIsolinea.H,
        GeoCadutaMassi3DDisegnoCad.ClasseIsolinea.N, GeoCadutaMassi3DDisegnoCad.ClasseIsolinea.F,
        GeoCadutaMassi3DDisegnoCad.ClasseIsolinea.ZonazioneRotolamento, GeoCadutaMassi3DDisegnoCad.ClasseIsolinea.ZonazioneDeposito}
    Private m_dpr As GeoCadutaMassi3D.DatiProfilo
    Private m_dte As List(Of GeoCadutaMassi3D.DatiTerreno)
    Private m_dpd As List(Of GeoCadutaMassi3D.DatiPuntoDisgaggio)

    ''' <summary>
    ''' These option objects persist across redraws, so settings made by the caller are kept.
    ''' Ridisegna overwrites only TipoGrafico.
    ''' </summary>
    Public ReadOnly Property MasOpzioniDisegnoProfilo As New GeoCadutaMassi3DDisegnoCad.OpzioniProfilo
    Public ReadOnly Property MasOpzioniDisegnoIsolinee As New GeoCadutaMassi3DDisegnoCad.OpzioniIsolinee

    Public Sub MasImpostaDati(ByVal dpr As GeoCadutaMassi3D.DatiProfilo, ByVal dte As List(Of GeoCadutaMassi3D.DatiTerreno), ByVal dpd As List(Of GeoCadutaMassi3D.DatiPuntoDisgaggio), ByVal da As GeoCadutaMassi3D.DatiAnalisi)
        m_dpr = dpr : m_dte = dte : m_dpd = dpd : m_da = da
        Aggiorna()
    End Sub

    Protected Overrides Sub Aggiorna()
        ' The list is the same whatever the data. Because Elenca keeps the index, switching the
        ' language keeps the chosen quantity.
        Elenca({T("Energia", "Energy"), T("Velocità", "Velocity"), T("Altezza", "Height"), T("Massi transitati", "Blocks passed"),
                T("Massi fermati", "Blocks stopped"), T("Zone di transito", "Transit zones"), T("Zone d'arresto", "Stop zones")})
    End Sub

    Protected Overrides Sub Ridisegna()
        ' Nothing is drawn without a slope mesh, even when analysis results exist.
        If m_dpr Is Nothing OrElse m_dpr.NumeroTriangoli = 0 OrElse Attivo < 0 Then Mostra(Nothing, String.Empty) : Return
        Dim r As G2dRett = G2dRett.Nullo
        For i As Integer = 0 To m_dpr.NumeroVertici - 1
            ' The plan bounding rectangle of all vertices is computed once and passed to both the
            ' slope map and the isolines, so the two drawings line up.
            r.Includi(New G2dPunto(m_dpr.Vertice(i).x, m_dpr.Vertice(i).y))
        Next
        Dim cd As New CadDisegno With {.ColoreSfondo = Color.White}
        GeoCadutaMassi3DDisegnoCad.DisegnaMappaVersante(m_dpr, m_dte, m_dpd, m_da, cd, r, MasOpzioniDisegnoProfilo)
        ' The class must be set before DisegnaMappaIsolinee reads the options.
        MasOpzioniDisegnoIsolinee.TipoGrafico = m_cls(Attivo)
        If m_da IsNot Nothing Then GeoCadutaMassi3DDisegnoCad.DisegnaMappaIsolinee(m_da, cd, r, MasOpzioniDisegnoIsolinee)
        ' Reports how many isoline levels exist for the chosen quantity. It is 0 when there are no
        ' analysis or triangle results.
        Dim lv As Integer = If(m_da IsNot Nothing AndAlso m_da.DatiTriangoli IsNot Nothing, GeoCadutaMassi3DDisegnoCad.Livelli(m_da.DatiTriangoli, m_cls(Attivo)).Count, 0)
        Mostra(cd, String.Format(T("Triangoli: {0}; livelli: {1}", "Triangles: {0}; levels: {1}"), m_dpr.NumeroTriangoli, lv))
    End Sub

End Class

''' <summary>Zone di distacco e d'arresto: punti d'arresto, punti medi e zone d'arresto.</summary>
Public Class CtrMas3Distacco : Inherits CtrMas3Base

    Public ReadOnly Property MasOpzioniDisegnoProfilo As New GeoCadutaMassi3DDisegnoCad.OpzioniProfilo
    Public ReadOnly Property MasOpzioniDisegnoZonazione As New GeoCadutaMassi3DDisegnoCad.OpzioniZonazione

    Public Sub MasImpostaDati(ByVal da As GeoCadutaMassi3D.DatiAnalisi)
        m_da = da
        Aggiorna()
    End Sub

    Protected Overrides Sub Aggiorna()
        If m_da Is Nothing OrElse m_da.DatiTraiettorie Is Nothing Then Elenca({}) : Return
        ' A single fixed item: the zoning map always covers all blocks.
        Elenca({T("Tutti i massi", "All blocks")})
    End Sub

    Protected Overrides Sub Ridisegna()
        ' Attivo is not used here, because the only item shows the whole zoning.
        If m_da Is Nothing OrElse m_da.DatiTraiettorie Is Nothing Then Mostra(Nothing, String.Empty) : Return
        Dim cd As New CadDisegno With {.ColoreSfondo = Color.White}
        GeoCadutaMassi3DDisegnoCad.DisegnaMappaZonazione(m_da, cd, MasOpzioniDisegnoZonazione)
        ' Only trajectories stopped at zero velocity are counted. Blocks that left the slope, hit
        ' a barrier, or reached the time or event limit are excluded.
        Dim nf As Integer = Enumerable.Range(0, m_da.DatiTraiettorie.NumeroTraiettorie).Count(Function(i) m_da.DatiTraiettorie.Traiettoria(i).Arresto = GeoCadutaMassi3D.TipoArresto.VelocitaNulla)
        Mostra(cd, String.Format(T("Massi: {0}; fermati sul versante: {1}", "Blocks: {0}; stopped on the slope: {1}"), m_da.DatiTraiettorie.NumeroTraiettorie, nf))
    End Sub

End Class

''' <summary>
''' Rilevati: per il terreno scelto, verifica all'impatto più gravoso con i metodi attivi
''' (caselle a destra dell'elenco); cambiare un metodo genera ISDatoCambiato.
''' </summary>
Public Class CtrMas3Impatti : Inherits CtrMas3Base

    Private m_ter As List(Of GeoCadutaMassi3D.DatiTerreno)
    ''' <summary>
    ''' Terrain indices to list. List item i refers to m_ids(i), which need not be a valid index
    ''' into m_ter.
    ''' </summary>
    Private m_ids As List(Of Integer)
    Private WithEvents m_met As New CheckedListBox
    ''' <summary>
    ''' Separate from the base class's flag. It silences ItemCheck while Aggiorna refills the method
    ''' boxes.
    ''' </summary>
    Private m_blocca As Boolean

    Public Property MasDatiImpattiKarTerreno As GeoImpattiMassi.DatiKarTerreno
    Public Property MasDatiImpattiKarCls As GeoImpattiMassi.DatiKarCls
    Public Property MasDatiImpattiBerezanTerreno As GeoImpattiMassi.DatiBerezanTerreno
    Public Property MasDatiImpattiYoungTerreno As GeoImpattiMassi.DatiYoungTerreno
    Public Property MasDatiImpattiYoungRoccia As GeoImpattiMassi.DatiYoungRoccia
    Public Property MasDatiImpattiYoungCls As GeoImpattiMassi.DatiYoungCls

    Public Sub New()
        m_met.Dock = DockStyle.Right : m_met.Width = 170 : m_met.CheckOnClick = True : m_met.IntegralHeight = False
        Controls.Add(m_met)
        m_met.BringToFront()
        m_img.Visible = False
        m_txt.Dock = DockStyle.Fill
        ' After the two BringToFront calls the text box is in front of the z-order and so is
        ' docked last. It fills the space between the list on the left and the method boxes on the
        ' right. The hidden picture takes no space.
        m_txt.BringToFront()
    End Sub

    Public Sub MasImpostaDati(ByVal ter As List(Of GeoCadutaMassi3D.DatiTerreno), ByVal ids As List(Of Integer), ByVal da As GeoCadutaMassi3D.DatiAnalisi,
                              ByVal kt As GeoImpattiMassi.DatiKarTerreno, ByVal kc As GeoImpattiMassi.DatiKarCls, ByVal bt As GeoImpattiMassi.DatiBerezanTerreno,
                              ByVal yt As GeoImpattiMassi.DatiYoungTerreno, ByVal yr As GeoImpattiMassi.DatiYoungRoccia, ByVal yc As GeoImpattiMassi.DatiYoungCls)
        m_ter = ter : m_ids = ids : m_da = da
        MasDatiImpattiKarTerreno = kt : MasDatiImpattiKarCls = kc : MasDatiImpattiBerezanTerreno = bt
        MasDatiImpattiYoungTerreno = yt : MasDatiImpattiYoungRoccia = yr : MasDatiImpattiYoungCls = yc
        Aggiorna()
    End Sub

    Private Function Attivi() As Boolean()
        ' The order matches the captions in Aggiorna and the Select Case indices in
        ' m_met_ItemCheck. Data that is Nothing counts as an inactive method.
        Return {MasDatiImpattiKarTerreno IsNot Nothing AndAlso MasDatiImpattiKarTerreno.Attivo, MasDatiImpattiKarCls IsNot Nothing AndAlso MasDatiImpattiKarCls.Attivo,
                MasDatiImpattiBerezanTerreno IsNot Nothing AndAlso MasDatiImpattiBerezanTerreno.Attivo, MasDatiImpattiYoungTerreno IsNot Nothing AndAlso MasDatiImpattiYoungTerreno.Attivo,
                MasDatiImpattiYoungRoccia IsNot Nothing AndAlso MasDatiImpattiYoungRoccia.Attivo, MasDatiImpattiYoungCls IsNot Nothing AndAlso MasDatiImpattiYoungCls.Attivo}
    End Function

    Protected Overrides Sub Aggiorna()
        ' The boxes are refilled with the flag set, so adding checked items does not write back
        ' into the method data.
        m_blocca = True
        m_met.Items.Clear()
        Dim att() As Boolean = Attivi()
        Dim nomi() As String = {"Kar " & T("terreno", "soil"), "Kar " & T("calcestruzzo", "concrete"), "Berezantzev " & T("terreno", "soil"),
                                "Young " & T("terreno", "soil"), "Young " & T("roccia", "rock"), "Young " & T("calcestruzzo", "concrete")}
        For i As Integer = 0 To nomi.Length - 1
            m_met.Items.Add(nomi(i), att(i))
        Next
        m_blocca = False
        If m_ids Is Nothing Then Elenca({}) : Return
        ' An index valid in m_ter shows that terrain's name. Any other index shows its 1-based
        ' number: 4 becomes "5".
        Elenca(m_ids.Select(Function(i) If(m_ter IsNot Nothing AndAlso i >= 0 AndAlso i < m_ter.Count, m_ter(i).Nome, (i + 1).ToString())))
    End Sub

    Protected Overrides Sub Ridisegna()
        If m_da Is Nothing OrElse m_ids Is Nothing OrElse Attivo < 0 Then Mostra(Nothing, String.Empty) : Return
        ' The check runs for the chosen terrain with default safety factors and the current method
        ' data, so toggling a method changes the result.
        Dim righe As List(Of String()) = GeoCadutaMassi3DRelazione.VerificaImpatti(CodiceLingua, m_da, m_ids(Attivo), New GeoCadutaMassi3D.FsImpatti, MasDatiImpattiKarTerreno, MasDatiImpattiKarCls,
                                                                                   MasDatiImpattiBerezanTerreno, MasDatiImpattiYoungTerreno, MasDatiImpattiYoungRoccia, MasDatiImpattiYoungCls)
        ' Cells are joined by tabs and rows by newlines. A Nothing cell shows the
        ' "Metodo"/"Method" caption.
        Mostra(Nothing, String.Join(Environment.NewLine, righe.Select(Function(r) String.Join(ControlChars.Tab, r.Select(Function(c) If(c, T("Metodo", "Method")))))))
    End Sub

    Private Sub m_met_ItemCheck(ByVal sender As Object, ByVal e As ItemCheckEventArgs) Handles m_met.ItemCheck
        If m_blocca Then Return
        ' NewValue is the state the box will have after the click, not its current state.
        Dim v As Boolean = (e.NewValue = CheckState.Checked)
        Select Case e.Index
            Case 0 : If MasDatiImpattiKarTerreno IsNot Nothing Then MasDatiImpattiKarTerreno.Attivo = v
            Case 1 : If MasDatiImpattiKarCls IsNot Nothing Then MasDatiImpattiKarCls.Attivo = v
            Case 2 : If MasDatiImpattiBerezanTerreno IsNot Nothing Then MasDatiImpattiBerezanTerreno.Attivo = v
            Case 3 : If MasDatiImpattiYoungTerreno IsNot Nothing Then MasDatiImpattiYoungTerreno.Attivo = v
            Case 4 : If MasDatiImpattiYoungRoccia IsNot Nothing Then MasDatiImpattiYoungRoccia.Attivo = v
            Case 5 : If MasDatiImpattiYoungCls IsNot Nothing Then MasDatiImpattiYoungCls.Attivo = v
        End Select
        ' ItemCheck arriva prima che la casella cambi: ridisegno e avviso dopo il cambio
        BeginInvoke(New MethodInvoker(Sub()
                                          Ridisegna()
                                          DatoCambiato()
                                      End Sub))
    End Sub

End Class
