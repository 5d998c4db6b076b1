Imports System.ComponentModel

''' <summary>
''' Informazioni su un comando (passate a un altro comando che deve decidere se sospenderlo).
''' </summary>
Public Interface IAppCmdInformazioni
   ReadOnly Property Nome As String
End Interface

''' <summary>
''' Informazioni sulla coda dei comandi (passate ai comandi mentre verificano i dati inseriti).
''' </summary>
Public Interface IAppInfoComandi
   ReadOnly Property Numero As Integer
   Function Comando(ByVal i As Integer) As IAppCmdInformazioni
End Interface

''' <summary>
''' Base dei comandi interattivi: il comando chiede dati (clic, movimenti del mouse, testo) con la
''' sua richiesta; quando li ha tutti si conclude e la coda lo esegue con OnEsegui.
''' </summary>
Public MustInherit Class AppComando
   Implements IAppCmdInformazioni

   Friend m_coda As AppCodaComandi
   Private ReadOnly m_rip As Boolean

   Protected Sub New(ByVal ripeti As Boolean)
      m_rip = ripeti
   End Sub

   Public MustOverride ReadOnly Property Nome As String Implements IAppCmdInformazioni.Nome

   '  Esegue il comando; restituisce un messaggio d'errore o la stringa vuota
   Protected MustOverride Function OnEsegui() As String
   Friend Function Esegui() As String
      Return OnEsegui()
   End Function

   '  Dopo l'esecuzione il comando ricomincia
   Public ReadOnly Property Ripeti As Boolean
      Get
         Return m_rip
      End Get
   End Property

   '  Il comando puo' partire sospendendo quello in corso (info)
   Public Overridable Function PuoSospendere(ByVal info As IAppCmdInformazioni) As Boolean
      Return False
   End Function
   '  Il comando in corso puo' essere sospeso dal comando info
   Public Overridable Function PuoEssereSospeso(ByVal info As IAppCmdInformazioni) As Boolean
      Return True
   End Function

   '  Richiesta mostrata all'utente per il dato atteso
   Public Overridable ReadOnly Property Richiesta As String
      Get
         Return String.Empty
      End Get
   End Property

   '  Avvio del comando: quello senza dati da chiedere si conclude subito
   Protected Friend Overridable Sub Inizia()
      Concludi()
   End Sub
   Protected Friend Overridable Sub MouseClick(ByVal e As CtrMiniCad.ISCadMouseEventArgs)
   End Sub
   Protected Friend Overridable Sub MouseMove(ByVal e As CtrMiniCad.ISCadMouseEventArgs)
   End Sub
   '  Testo inserito dall'utente; False se non e' accettato
   Protected Friend Overridable Function TestoInserito(ByVal testo As String) As Boolean
      Return False
   End Function
   '  Il comando e' annullato: deve lasciare le cose come le ha trovate
   Protected Friend Overridable Sub Annulla()
   End Sub
   '  Il comando puo' essere chiuso (eseguito) con i dati che ha
   Protected Friend Overridable ReadOnly Property PuoChiudere As Boolean
      Get
         Return False
      End Get
   End Property

   '  Il comando ha tutti i dati: la coda lo esegue
   Protected Sub Concludi()
      If m_coda IsNot Nothing Then m_coda.Esegui(Me)
   End Sub
   '  La richiesta e' cambiata
   Protected Sub AggiornaRichiesta()
      If m_coda IsNot Nothing Then m_coda.SegnalaRichiesta()
   End Sub

   '  Divide il testo nelle parti separate da virgola, punto e virgola o spazi
   Protected Shared Function Separa(ByVal testo As String) As String()
      Return testo.Split(New Char() {","c, ";"c, " "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
   End Function
End Class

''' <summary>
''' Comando che chiede un testo: VerificaTesto lo controlla e, se lo accetta, il comando si esegue.
''' </summary>
Public MustInherit Class AppComandoTesto
   Inherits AppComando

   Protected Sub New(ByVal ripeti As Boolean)
      MyBase.New(ripeti)
   End Sub
   Protected MustOverride ReadOnly Property RichiestaTesto As String
   Protected MustOverride Function VerificaTesto(ByVal txtint As String, ByVal txtsep() As String, ByVal info As IAppInfoComandi) As Boolean

   Public Overrides ReadOnly Property Richiesta As String
      Get
         Return RichiestaTesto
      End Get
   End Property
   Protected Friend Overrides Sub Inizia()
      AggiornaRichiesta()
   End Sub
   Protected Friend Overrides Function TestoInserito(ByVal testo As String) As Boolean
      Dim t As String = If(testo, String.Empty).Trim()
      If Not VerificaTesto(t, Separa(t), m_coda) Then Return False
      Concludi()
      Return True
   End Function
End Class

''' <summary>
''' Comando che chiede un punto sul disegno (clic, agganciato dalla trappola, o testo "x, y").
''' </summary>
Public MustInherit Class AppComandoPuntoMinicad
   Inherits AppComando

   Protected ReadOnly m_cad As CtrMiniCad
   Private ReadOnly m_tes As Boolean
   Private m_p As G2dPunto

   '  testo: il punto si puo' anche scrivere
   Protected Sub New(ByVal cad As CtrMiniCad, ByVal ripeti As Boolean, ByVal testo As Boolean)
      MyBase.New(ripeti)
      m_cad = cad
      m_tes = testo
   End Sub
   Protected ReadOnly Property PuntoReale As G2dPunto
      Get
         Return m_p
      End Get
   End Property
   Public Overrides ReadOnly Property Richiesta As String
      Get
         Return "Indicare il punto."
      End Get
   End Property
   Protected Overridable Function TrasformaPuntoDaMouse(ByVal p As G2dPunto) As G2dPunto
      Return p
   End Function
   Protected Friend Overrides Sub Inizia()
      AggiornaRichiesta()
   End Sub
   Protected Friend Overrides Sub MouseClick(ByVal e As CtrMiniCad.ISCadMouseEventArgs)
      If e.Button <> MouseButtons.Left AndAlso e.Button <> MouseButtons.None Then Return
      m_p = TrasformaPuntoDaMouse(e.TrappolaPuntoReale)
      Concludi()
   End Sub
   Protected Friend Overrides Function TestoInserito(ByVal testo As String) As Boolean
      Dim v() As String = Separa(If(testo, String.Empty))
      Dim x, y As Double
      If Not m_tes OrElse v.Length <> 2 OrElse Not Double.TryParse(v(0), x) OrElse Not Double.TryParse(v(1), y) Then Return False
      m_p = New G2dPunto(x, y)
      Concludi()
      Return True
   End Function
End Class

''' <summary>
''' Comando che chiede due punti (inizio e fine di un segmento), con la linea elastica facoltativa.
''' </summary>
Public MustInherit Class AppComandoSegmentoMinicad
   Inherits AppComando

   Protected ReadOnly m_cad As CtrMiniCad
   Private ReadOnly m_lin As Boolean
   Private ReadOnly m_tes As Boolean
   Private m_np As Integer
   Private m_p0, m_p1 As G2dPunto

   '  linea: mostra la linea dal primo punto al mouse; testo: i punti si possono anche scrivere
   Protected Sub New(ByVal cad As CtrMiniCad, ByVal ripeti As Boolean, ByVal linea As Boolean, ByVal testo As Boolean)
      MyBase.New(ripeti)
      m_cad = cad
      m_lin = linea
      m_tes = testo
   End Sub
   Protected ReadOnly Property PuntoRealeIni As G2dPunto
      Get
         Return m_p0
      End Get
   End Property
   Protected ReadOnly Property PuntoRealeFin As G2dPunto
      Get
         Return m_p1
      End Get
   End Property
   Public Overrides ReadOnly Property Richiesta As String
      Get
         Return If(m_np = 0, "Indicare il punto iniziale.", "Indicare il punto finale.")
      End Get
   End Property
   Protected Overridable Function TrasformaPuntoDaMouse(ByVal p As G2dPunto) As G2dPunto
      Return p
   End Function
   Protected Friend Overrides Sub Inizia()
      m_np = 0
      AggiornaRichiesta()
   End Sub
   Private Sub Punto(ByVal p As G2dPunto)
      If m_np = 0 Then
         m_p0 = p
         m_np = 1
         If m_cad IsNot Nothing Then m_cad.CadTrappolaPuntoChiave = p
         AggiornaRichiesta()
      Else
         m_p1 = p
         m_np = 2
         If m_cad IsNot Nothing Then m_cad.CadFormRidisegna()
         Concludi()
      End If
   End Sub
   Protected Friend Overrides Sub MouseClick(ByVal e As CtrMiniCad.ISCadMouseEventArgs)
      If e.Button <> MouseButtons.Left AndAlso e.Button <> MouseButtons.None Then Return
      Punto(TrasformaPuntoDaMouse(e.TrappolaPuntoReale))
   End Sub
   Protected Friend Overrides Sub MouseMove(ByVal e As CtrMiniCad.ISCadMouseEventArgs)
      If Not m_lin OrElse m_np <> 1 OrElse m_cad Is Nothing Then Return
      m_cad.CadFormRidisegna()
      m_cad.CadFormLinea(m_cad.CadPuntoFormDaReale(m_p0), m_cad.CadPuntoFormDaReale(TrasformaPuntoDaMouse(e.TrappolaPuntoReale)), Pens.Magenta)
   End Sub
   Protected Friend Overrides Function TestoInserito(ByVal testo As String) As Boolean
      Dim v() As String = Separa(If(testo, String.Empty))
      Dim x, y As Double
      If Not m_tes OrElse v.Length <> 2 OrElse Not Double.TryParse(v(0), x) OrElse Not Double.TryParse(v(1), y) Then Return False
      Punto(New G2dPunto(x, y))
      Return True
   End Function
   Protected Friend Overrides Sub Annulla()
      If m_cad IsNot Nothing Then m_cad.CadFormRidisegna()
   End Sub
End Class

''' <summary>
''' Comandi standard della vista di un CtrMiniCad e dello spostamento dei nodi.
''' </summary>
Public NotInheritable Class AppComandiStandard

   '  Adatta la vista al disegno
   Public Class CadOttimizza
      Inherits AppComando
      Private ReadOnly m_cad As CtrMiniCad
      Public Sub New(ByVal cad As CtrMiniCad)
         MyBase.New(False)
         m_cad = cad
      End Sub
      Public Overrides ReadOnly Property Nome As String
         Get
            Return "Adatta la vista"
         End Get
      End Property
      Public Overrides Function PuoSospendere(ByVal info As IAppCmdInformazioni) As Boolean
         Return True
      End Function
      Protected Overrides Function OnEsegui() As String
         m_cad.CadVistaOttimizza()
         Return String.Empty
      End Function
   End Class

   '  Ingrandisce (o rimpicciolisce) la vista attorno al centro
   Public Class CadZoomIn
      Inherits AppComando
      Protected ReadOnly m_cad As CtrMiniCad
      Protected m_fat As Double = 2.0
      Public Sub New(ByVal cad As CtrMiniCad)
         MyBase.New(False)
         m_cad = cad
      End Sub
      Public Overrides ReadOnly Property Nome As String
         Get
            Return "Ingrandisci"
         End Get
      End Property
      Public Overrides Function PuoSospendere(ByVal info As IAppCmdInformazioni) As Boolean
         Return True
      End Function
      Protected Overrides Function OnEsegui() As String
         m_cad.CadVistaScala(m_cad.ClientSize.Width \ 2, m_cad.ClientSize.Height \ 2, m_cad.CadZoom * m_fat)
         Return String.Empty
      End Function
   End Class
   Public Class CadZoomOut
      Inherits CadZoomIn
      Public Sub New(ByVal cad As CtrMiniCad)
         MyBase.New(cad)
         m_fat = 0.5
      End Sub
      Public Overrides ReadOnly Property Nome As String
         Get
            Return "Rimpicciolisci"
         End Get
      End Property
   End Class

   '  Centra la vista sul punto indicato
   Public Class CadCentra
      Inherits AppComandoPuntoMinicad
      Public Sub New(ByVal cad As CtrMiniCad)
         MyBase.New(cad, False, True)
      End Sub
      Public Overrides ReadOnly Property Nome As String
         Get
            Return "Centra la vista"
         End Get
      End Property
      Public Overrides Function PuoSospendere(ByVal info As IAppCmdInformazioni) As Boolean
         Return True
      End Function
      Protected Overrides Function OnEsegui() As String
         m_cad.CadVistaCentra(PuntoReale)
         Return String.Empty
      End Function
   End Class

   '  Trasla la vista dal primo al secondo punto indicato
   Public Class CadPan
      Inherits AppComandoSegmentoMinicad
      Public Sub New(ByVal cad As CtrMiniCad)
         MyBase.New(cad, False, True, False)
      End Sub
      Public Overrides ReadOnly Property Nome As String
         Get
            Return "Sposta la vista"
         End Get
      End Property
      Public Overrides Function PuoSospendere(ByVal info As IAppCmdInformazioni) As Boolean
         Return True
      End Function
      Protected Overrides Function OnEsegui() As String
         Dim a As Point = m_cad.CadPuntoFormDaReale(PuntoRealeIni)
         Dim b As Point = m_cad.CadPuntoFormDaReale(PuntoRealeFin)
         m_cad.CadVistaTrasla(b.X - a.X, b.Y - a.Y)
         Return String.Empty
      End Function
   End Class

   '  Sposta i nodi bloccati (CtrMiniCad.CadNodiBlocca) seguendo il mouse dal punto (x, y) al clic
   Public Class CadSpostaNodi
      Inherits AppComando
      Private ReadOnly m_cad As CtrMiniCad
      Private ReadOnly m_p0 As G2dPunto
      Private m_pos As List(Of G2dPunto)
      Private m_d As G2dVettore
      Public Sub New(ByVal cad As CtrMiniCad, ByVal x As Double, ByVal y As Double)
         MyBase.New(False)
         m_cad = cad
         m_p0 = New G2dPunto(x, y)
      End Sub
      Public Overrides ReadOnly Property Nome As String
         Get
            Return "Sposta nodi"
         End Get
      End Property
      Public Overrides ReadOnly Property Richiesta As String
         Get
            Return "Indicare la nuova posizione."
         End Get
      End Property
      Protected Friend Overrides Sub Inizia()
         m_pos = m_cad.NodiBloccatiPosizioni()
         m_d = G2dVettore.Zero
         m_cad.CadTrappolaPuntoChiave = m_p0
         AggiornaRichiesta()
      End Sub
      Protected Friend Overrides Sub MouseMove(ByVal e As CtrMiniCad.ISCadMouseEventArgs)
         m_d = e.TrappolaPuntoReale - m_p0
         m_cad.NodiBloccatiImposta(m_pos, m_d, False)
      End Sub
      Protected Friend Overrides Sub MouseClick(ByVal e As CtrMiniCad.ISCadMouseEventArgs)
         If e.Button <> MouseButtons.Left AndAlso e.Button <> MouseButtons.None Then Return
         m_d = e.TrappolaPuntoReale - m_p0
         Concludi()
      End Sub
      Protected Friend Overrides Sub Annulla()
         m_cad.NodiBloccatiImposta(m_pos, G2dVettore.Zero, True)
      End Sub
      Protected Overrides Function OnEsegui() As String
         m_cad.NodiBloccatiImposta(m_pos, m_d, True)
         Return String.Empty
      End Function
   End Class
End Class

''' <summary>
''' Coda dei comandi: il comando in cima riceve i dati (clic, movimenti, tasti); un nuovo comando
''' sospende quello in corso se entrambi lo consentono e la coda non e' piena, altrimenti lo chiude.
''' </summary>
Public Class AppCodaComandi
   Inherits Component
   Implements IAppInfoComandi

   Public Class AppComandoEventArgs
      Inherits EventArgs
      Public ReadOnly Comando As AppComando
      '  messaggio d'errore dell'esecuzione (vuoto se riuscita)
      Public ReadOnly Messaggio As String
      Public ReadOnly Annullato As Boolean
      Public Sub New(ByVal cmd As AppComando, ByVal msg As String, ByVal annullato As Boolean)
         Comando = cmd : Messaggio = msg : Me.Annullato = annullato
      End Sub
   End Class
   Public Class AppRichiestaEventArgs
      Inherits EventArgs
      Public ReadOnly Titolo As String
      Public ReadOnly Testo As String
      Public Sub New(ByVal titolo As String, ByVal testo As String)
         Me.Titolo = titolo : Me.Testo = testo
      End Sub
   End Class

   Public Event IsCmdEseguito(ByVal sender As Object, ByVal e As AppComandoEventArgs)
   Public Event IsCmdRichiesta(ByVal sender As Object, ByVal e As AppRichiestaEventArgs)

   Private ReadOnly m_cmd As New List(Of AppComando)
   Private m_max As Integer = 1

   Public Sub New()
   End Sub
   Public Sub New(ByVal container As IContainer)
      MyClass.New()
      If container IsNot Nothing Then container.Add(Me)
   End Sub

   '  Numero massimo di comandi nella coda (uno in corso e quelli sospesi)
   <DefaultValue(1)> Public Property NumeroMax As Integer
      Get
         Return m_max
      End Get
      Set(ByVal value As Integer)
         m_max = Math.Max(value, 1)
      End Set
   End Property
   <Browsable(False)> Public ReadOnly Property Numero As Integer Implements IAppInfoComandi.Numero
      Get
         Return m_cmd.Count
      End Get
   End Property
   Public Function Comando(ByVal i As Integer) As IAppCmdInformazioni Implements IAppInfoComandi.Comando
      Return m_cmd(i)
   End Function
   Private ReadOnly Property Cima As AppComando
      Get
         Return If(m_cmd.Count > 0, m_cmd(m_cmd.Count - 1), Nothing)
      End Get
   End Property

   Public Function Avvia(ByVal cmd As AppComando) As Boolean
      Dim c As AppComando = Cima
      If c IsNot Nothing AndAlso Not (m_cmd.Count < m_max AndAlso cmd.PuoSospendere(c) AndAlso c.PuoEssereSospeso(cmd)) Then
         ChiudiOAnnulla(True)
      End If
      cmd.m_coda = Me
      m_cmd.Add(cmd)
      cmd.Inizia()
      Return True
   End Function

   '  Esegue il comando concluso, lo toglie dalla coda e riprende quello sospeso (o lo ripete)
   Friend Sub Esegui(ByVal cmd As AppComando)
      Dim msg As String = cmd.Esegui()
      m_cmd.Remove(cmd)
      RaiseEvent IsCmdEseguito(Me, New AppComandoEventArgs(cmd, msg, False))
      If cmd.Ripeti AndAlso String.IsNullOrEmpty(msg) Then
         m_cmd.Add(cmd)
         cmd.Inizia()
      Else
         SegnalaRichiesta()
      End If
   End Sub

   Friend Sub SegnalaRichiesta()
      Dim c As AppComando = Cima
      If c Is Nothing Then
         RaiseEvent IsCmdRichiesta(Me, New AppRichiestaEventArgs(String.Empty, String.Empty))
      Else
         RaiseEvent IsCmdRichiesta(Me, New AppRichiestaEventArgs(c.Nome, c.Richiesta))
      End If
   End Sub

   '  Chiude il comando in cima se ha i dati per farlo, altrimenti lo annulla
   Public Sub ChiudiOAnnulla(ByVal segnala As Boolean)
      Dim c As AppComando = Cima
      If c Is Nothing Then Return
      If c.PuoChiudere Then
         Esegui(c)
         Return
      End If
      c.Annulla()
      m_cmd.Remove(c)
      If segnala Then RaiseEvent IsCmdEseguito(Me, New AppComandoEventArgs(c, String.Empty, True))
      SegnalaRichiesta()
   End Sub
   Public Sub AnnullaTutto(ByVal segnala As Boolean)
      While m_cmd.Count > 0
         Dim c As AppComando = Cima
         c.Annulla()
         m_cmd.Remove(c)
         If segnala Then RaiseEvent IsCmdEseguito(Me, New AppComandoEventArgs(c, String.Empty, True))
      End While
      SegnalaRichiesta()
   End Sub

   '
   '  Dati dall'interfaccia, passati al comando in cima
   '
   Public Sub DatiCadMouseClick(ByVal sender As Object, ByVal e As CtrMiniCad.ISCadMouseEventArgs)
      Dim c As AppComando = Cima
      If c IsNot Nothing Then c.MouseClick(e)
   End Sub
   Public Sub DatiCadMouseMove(ByVal sender As Object, ByVal e As CtrMiniCad.ISCadMouseEventArgs)
      Dim c As AppComando = Cima
      If c IsNot Nothing Then c.MouseMove(e)
   End Sub
   '  Invio passa il testo al comando, Esc chiude o annulla il comando
   Public Function DatiKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs, ByVal testo As String) As Boolean
      Dim c As AppComando = Cima
      If c Is Nothing Then Return False
      Select Case e.KeyCode
         Case Keys.Enter
            Return c.TestoInserito(testo)
         Case Keys.Escape
            ChiudiOAnnulla(True)
            Return True
      End Select
      Return False
   End Function
End Class
