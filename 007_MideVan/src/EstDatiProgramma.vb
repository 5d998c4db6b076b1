Imports System.IO

''' <summary>
''' Dati e servizi di un programma: lingua, titolo, cartelle, protezione, parametri globali e
''' locali, unita' di misura, e le procedure comuni per nuovo/apri/salva/esci, relazione, manuali,
''' informazioni e moduli esterni. Un programma la crea in Sub Main e chiama AvvioProgramma.
''' </summary>
Partial Public Class EstDatiProgramma

  Private ReadOnly m_dirbase As String
  Private ReadOnly m_prot As Est.LivelloProtezione
  Private ReadOnly m_titolo As String
  Private ReadOnly m_prefisso As String
  Private ReadOnly m_est As String
  Private ReadOnly m_estbin As String
  Private ReadOnly m_release As String
  Private ReadOnly m_moduli As MideVan03.Chiave.IndiceModulo()
  Private ReadOnly m_chiave As String
  Private ReadOnly m_gen_glo As App.GeneraParametriDefault
  Private ReadOnly m_cat_glo As String()
  Private ReadOnly m_gen_loc As App.GeneraParametriDefault
  Private ReadOnly m_cat_loc As String()

  Private m_cl As String
  Private m_demo As Boolean
  Private m_cmd As String = String.Empty
  Private m_dirpro As String = String.Empty
  Private m_dircus As String = String.Empty
  Private m_dirlav As String = String.Empty
  Private m_dirman As String = String.Empty
  Private m_par_glo As PrmParametri() = New PrmParametri() {}
  Private m_par_loc As PrmParametri() = New PrmParametri() {}
  Private ReadOnly m_um As New UMisConvenzioni
  Private m_nomefile As String
  Private m_modificati As Boolean

  ''' <summary>
  ''' Crea i dati del programma.
  ''' </summary>
  ''' <param name="dirbase">Cartella dei dati del programma; vuota per quella dell'utente.</param>
  ''' <param name="protezione">Livello di protezione.</param>
  ''' <param name="titolo">Titolo del programma.</param>
  ''' <param name="prefisso">Prefisso dei file proposti (nuovo lavoro, manuale).</param>
  ''' <param name="estfile">Estensione dei file di lavoro, senza punto.</param>
  ''' <param name="estfilebin">Estensione dei file di lavoro binari, senza punto; vuota se non ci sono.</param>
  ''' <param name="release">Versione del programma.</param>
  ''' <param name="moduli">Moduli della licenza a cui il programma appartiene.</param>
  ''' <param name="chiave">Chiave di installazione.</param>
  ''' <param name="gen_glo">Crea i parametri globali predefiniti di una categoria.</param>
  ''' <param name="cat_glo">Categorie dei parametri globali.</param>
  ''' <param name="gen_loc">Crea i parametri locali predefiniti di una categoria, o Nothing.</param>
  ''' <param name="cat_loc">Categorie dei parametri locali, o Nothing.</param>
  Public Sub New(ByVal dirbase As String, ByVal protezione As Est.LivelloProtezione, ByVal titolo As String,
                 ByVal prefisso As String, ByVal estfile As String, ByVal estfilebin As String, ByVal release As String,
                 ByVal moduli As MideVan03.Chiave.IndiceModulo(), ByVal chiave As String,
                 ByVal gen_glo As App.GeneraParametriDefault, ByVal cat_glo As String(),
                 ByVal gen_loc As App.GeneraParametriDefault, ByVal cat_loc As String())
    m_dirbase = If(dirbase, String.Empty)
    m_prot = protezione
    m_titolo = If(titolo, String.Empty)
    m_prefisso = If(prefisso, String.Empty)
    m_est = If(estfile, String.Empty)
    m_estbin = If(estfilebin, String.Empty)
    m_release = If(release, String.Empty)
    m_moduli = If(moduli, New MideVan03.Chiave.IndiceModulo() {})
    m_chiave = chiave
    m_gen_glo = gen_glo
    m_cat_glo = If(cat_glo, New String() {})
    m_gen_loc = gen_loc
    m_cat_loc = If(cat_loc, New String() {})
    m_cl = If(String.Compare(Globalization.CultureInfo.CurrentUICulture.TwoLetterISOLanguageName, "it", True) = 0 _
              OrElse Globalization.CultureInfo.CurrentUICulture.TwoLetterISOLanguageName = "iv", "it", "en")
    m_nomefile = NomeNuovoFile()
  End Sub

  ''' <summary>
  ''' Come il costruttore completo, per un programma senza file di lavoro binari.
  ''' </summary>
  Public Sub New(ByVal dirbase As String, ByVal protezione As Est.LivelloProtezione, ByVal titolo As String,
                 ByVal prefisso As String, ByVal estfile As String, ByVal release As String,
                 ByVal moduli As MideVan03.Chiave.IndiceModulo(), ByVal chiave As String,
                 ByVal gen_glo As App.GeneraParametriDefault, ByVal cat_glo As String(),
                 ByVal gen_loc As App.GeneraParametriDefault, ByVal cat_loc As String())
    Me.New(dirbase, protezione, titolo, prefisso, estfile, String.Empty, release, moduli, chiave, gen_glo, cat_glo, gen_loc, cat_loc)
  End Sub

#Region " Avvio "

  ''' <summary>
  ''' Prepara il programma: riga di comando, cartelle, licenza e parametri. Dove il livello di
  ''' protezione chiede una chiave e la chiave non e' valida, il programma parte in modo
  ''' dimostrativo (DemoAttiva). Restituisce False se il programma non puo' partire.
  ''' </summary>
  Public Function AvvioProgramma() As Boolean
    ' riga di comando, senza il nome del programma
    Dim args As String() = Environment.GetCommandLineArgs()
    Dim lst As New List(Of String)
    For i As Integer = 1 To args.Length - 1
      lst.Add(If(args(i).IndexOf(" "c) >= 0, """" & args(i) & """", args(i)))
    Next
    m_cmd = String.Join(" ", lst.ToArray())

    ' cartelle
    m_dirpro = AppDomain.CurrentDomain.BaseDirectory.TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar)
    Dim base As String = m_dirbase
    If String.IsNullOrEmpty(base) Then
      base = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), m_titolo)
    End If
    m_dircus = Path.Combine(base, "Custom")
    Try
      Directory.CreateDirectory(m_dircus)
    Catch ex As Exception
      MessageBox.Show(T("Impossibile creare la cartella ", "Cannot create the folder ") & m_dircus & Environment.NewLine & ex.Message,
                      m_titolo, MessageBoxButtons.OK, MessageBoxIcon.Error)
      Return False
    End Try
    m_dirlav = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
    If String.IsNullOrEmpty(m_dirlav) Then m_dirlav = base
    m_dirman = Path.Combine(m_dirpro, "Manuali")

    ' licenza
    If Est.ChiedeChiave(m_prot) Then
      m_demo = Not EstProtezione.ChiaveValida(m_chiave, m_moduli)
    Else
      m_demo = False
    End If

    ' parametri
    m_par_glo = CreaParametri(m_gen_glo, m_cat_glo, True)
    m_par_loc = CreaParametri(m_gen_loc, m_cat_loc, False)

    MideVan03.Direttori.titoloprog = m_titolo
    MideVan03.Direttori.inifile = m_prefisso
    MideVan03.Direttori.ddol.dirlav = m_dirlav
    MideVan03.Direttori.ddol.dirprg = m_dirpro
    MideVan03.Direttori.ddol.dircus = m_dircus

    m_nomefile = NomeNuovoFile()
    m_modificati = False
    Return True
  End Function

  Private Function CreaParametri(ByVal gen As App.GeneraParametriDefault, ByVal cat As String(), ByVal leggi As Boolean) As PrmParametri()
    Dim par(cat.Length - 1) As PrmParametri
    If gen Is Nothing Then Return par
    For i As Integer = 0 To cat.Length - 1
      par(i) = gen(cat(i))
      If leggi AndAlso par(i) IsNot Nothing AndAlso File.Exists(FileParametri(cat(i))) Then
        Try
          par(i).Leggi(FileParametri(cat(i)))
        Catch ex As Exception
          ' un file illeggibile lascia i valori predefiniti
          par(i).Reimposta()
        End Try
      End If
    Next
    Return par
  End Function

  Private Function FileParametri(ByVal cat As String) As String
    Return Path.Combine(m_dircus, cat & ".par")
  End Function

#End Region

#Region " Proprieta' "

  ''' <summary>
  ''' Codice della lingua ("it", "en").
  ''' </summary>
  Public Property CodiceLingua() As String
    Get
      Return m_cl
    End Get
    Set(ByVal value As String)
      m_cl = value
    End Set
  End Property

  Public ReadOnly Property TitoloProg() As String
    Get
      Return m_titolo
    End Get
  End Property

  Public ReadOnly Property Release() As String
    Get
      Return m_release
    End Get
  End Property

  ''' <summary>Estensione dei file di lavoro, senza punto.</summary>
  Public ReadOnly Property EstFile() As String
    Get
      Return m_est
    End Get
  End Property

  ''' <summary>Estensione dei file di lavoro binari, senza punto (vuota se non ci sono).</summary>
  Public ReadOnly Property EstFileBin() As String
    Get
      Return m_estbin
    End Get
  End Property

  Public ReadOnly Property Protezione() As Est.LivelloProtezione
    Get
      Return m_prot
    End Get
  End Property

  ''' <summary>
  ''' Vero se il programma gira in modo dimostrativo, perche' il livello di protezione chiede una
  ''' licenza che non c'e'.
  ''' </summary>
  Public ReadOnly Property DemoAttiva() As Boolean
    Get
      Return m_demo
    End Get
  End Property

  ''' <summary>
  ''' Vero se una licenza concede il modo libero. Nessuna licenza e' valida, quindi e' sempre Falso.
  ''' </summary>
  Public ReadOnly Property LiberaAttiva() As Boolean
    Get
      Return False
    End Get
  End Property

  ''' <summary>
  ''' Riga di comando, senza il nome del programma.
  ''' </summary>
  Public ReadOnly Property DatiCmd() As String
    Get
      Return m_cmd
    End Get
  End Property

  ''' <summary>Cartella del programma.</summary>
  Public ReadOnly Property DirProgra() As String
    Get
      Return m_dirpro
    End Get
  End Property

  ''' <summary>Cartella dei file personalizzati (parametri, archivi locali).</summary>
  Public ReadOnly Property DirCustom() As String
    Get
      Return m_dircus
    End Get
  End Property

  ''' <summary>Cartella di lavoro.</summary>
  Public ReadOnly Property DirLavoro() As String
    Get
      Return m_dirlav
    End Get
  End Property

  ''' <summary>Cartella dei manuali.</summary>
  Public ReadOnly Property DirManuali() As String
    Get
      Return m_dirman
    End Get
  End Property

  ''' <summary>
  ''' Cartella del lavoro corrente, o quella di lavoro per un lavoro nuovo.
  ''' </summary>
  Public ReadOnly Property CartellaFile() As String
    Get
      If Path.IsPathRooted(m_nomefile) Then Return Path.GetDirectoryName(m_nomefile)
      Return m_dirlav
    End Get
  End Property

  ''' <summary>
  ''' Unita' di misura usate per i testi dei valori.
  ''' </summary>
  Public ReadOnly Property UnitaMisura() As UMisConvenzioni
    Get
      Return m_um
    End Get
  End Property

  ''' <summary>
  ''' Parametri globali della categoria di indice i (nell'ordine dato al costruttore).
  ''' </summary>
  Public ReadOnly Property ParGlo(ByVal i As Integer) As PrmParametri
    Get
      Return m_par_glo(i)
    End Get
  End Property

  ''' <summary>
  ''' Parametri locali della categoria di indice i.
  ''' </summary>
  Public ReadOnly Property ParLoc(ByVal i As Integer) As PrmParametri
    Get
      Return m_par_loc(i)
    End Get
  End Property

  ''' <summary>
  ''' Nome del file del lavoro corrente (solo il nome per un lavoro nuovo).
  ''' </summary>
  Public Property NomeFile() As String
    Get
      Return m_nomefile
    End Get
    Set(ByVal value As String)
      m_nomefile = value
    End Set
  End Property

  ''' <summary>
  ''' Vero se i dati del lavoro sono cambiati dall'ultimo salvataggio.
  ''' </summary>
  Public Property DatiModificati() As Boolean
    Get
      Return m_modificati
    End Get
    Set(ByVal value As Boolean)
      m_modificati = value
    End Set
  End Property

  ''' <summary>
  ''' Nome proposto per un lavoro nuovo, come "mr_nuovo.mur".
  ''' </summary>
  Public Function NomeNuovoFile() As String
    Return m_prefisso & "_nuovo." & m_est
  End Function

  ''' <summary>
  ''' Testo per la barra del titolo: programma, versione, lavoro.
  ''' </summary>
  Public Function IntestazioneProgramma() As String
    Dim s As String = m_titolo & " " & m_release & " - " & Path.GetFileName(m_nomefile)
    If m_demo Then s &= T(" - versione dimostrativa", " - demo version")
    Return s
  End Function

#End Region

#Region " Parametri "

  ''' <summary>
  ''' Ricrea i parametri globali (per esempio dopo un cambio di lingua); con mantieni tiene i
  ''' valori attuali.
  ''' </summary>
  Public Sub RigeneraParametriGlobali(ByVal mantieni As Boolean, ByVal err As IErrAscoltatore)
    m_par_glo = Rigenera(m_gen_glo, m_cat_glo, m_par_glo, mantieni)
  End Sub

  ''' <summary>
  ''' Ricrea i parametri locali; con mantieni tiene i valori attuali.
  ''' </summary>
  Public Sub RigeneraParametriLocali(ByVal mantieni As Boolean, ByVal err As IErrAscoltatore)
    m_par_loc = Rigenera(m_gen_loc, m_cat_loc, m_par_loc, mantieni)
  End Sub

  Private Shared Function Rigenera(ByVal gen As App.GeneraParametriDefault, ByVal cat As String(), ByVal vecchi As PrmParametri(), ByVal mantieni As Boolean) As PrmParametri()
    If gen Is Nothing Then Return vecchi
    Dim par(cat.Length - 1) As PrmParametri
    For i As Integer = 0 To cat.Length - 1
      par(i) = gen(cat(i))
      If mantieni AndAlso par(i) IsNot Nothing AndAlso i < vecchi.Length Then par(i).Copia(vecchi(i))
    Next
    Return par
  End Function

  ''' <summary>
  ''' Salva nella cartella Custom i parametri globali della categoria di indice i, che saranno letti
  ''' al prossimo avvio. Un errore va a err, o e' rilanciato se err e' Nothing.
  ''' </summary>
  Public Sub SalvaParametriGlobali(ByVal i As Integer, ByVal err As IErrAscoltatore)
    Try
      m_par_glo(i).Salva(FileParametri(m_cat_glo(i)), m_titolo, m_release)
    Catch ex As Exception
      If err Is Nothing Then Throw
      err.Errore(ex.Message, MideVan.Err.LivelloErrore.Avviso)
    End Try
  End Sub

  ''' <summary>
  ''' Mostra i parametri globali della categoria nomcat per modificarli. Restituisce True se sono
  ''' stati accettati.
  ''' </summary>
  Public Function ApriGestioneParametriGlobali(ByVal nomcat As String, ByVal owner As IWin32Window, ByVal err As IErrAscoltatore) As Boolean
    Dim i As Integer = Array.FindIndex(m_cat_glo, Function(c) String.Compare(c, nomcat, True) = 0)
    If i < 0 OrElse m_par_glo(i) Is Nothing Then
      Dim msg As String = T("Categoria di parametri sconosciuta: ", "Unknown parameter category: ") & nomcat
      If err Is Nothing Then Throw New ArgumentException(msg)
      err.Errore(msg, MideVan.Err.LivelloErrore.Avviso)
      Return False
    End If
    Using frm As New EstFrmParametri
      frm.CodiceLingua = m_cl
      frm.InfoTitolo = m_titolo
      frm.InfoParametri = m_par_glo(i).Clone()
      If frm.ShowDialog(owner) <> DialogResult.OK Then Return False
      m_par_glo(i).Copia(frm.InfoParametri)
      If frm.InfoSalvaInCustom Then SalvaParametriGlobali(i, err)
    End Using
    Return True
  End Function

#End Region

#Region " File di lavoro "

  Private Function Filtro(ByVal bin As Boolean) As String
    Dim f As String = String.Format("{0} (*.{1})|*.{1}", m_titolo, m_est)
    If bin AndAlso m_estbin.Length > 0 Then f &= String.Format("|{0} {2} (*.{1})|*.{1}", m_titolo, m_estbin, T("binario", "binary"))
    Return f
  End Function

  ''' <summary>
  ''' Se chiedi e i dati sono cambiati, chiede se salvarli. Restituisce False se l'operazione va
  ''' annullata.
  ''' </summary>
  Private Function ChiediSalvataggio(ByVal sfd As SaveFileDialog, ByVal salva As SubStr, ByVal chiedi As Boolean, ByVal bin As Boolean) As Boolean
    If Not chiedi OrElse Not m_modificati OrElse salva Is Nothing Then Return True
    Select Case MessageBox.Show(T("Salvare le modifiche a ", "Save the changes to ") & Path.GetFileName(m_nomefile) & "?",
                                m_titolo, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
      Case DialogResult.Yes : Return ProgSalvaFile(sfd, salva, bin)
      Case DialogResult.No : Return True
      Case Else : Return False
    End Select
  End Function

  ''' <summary>
  ''' Inizia un lavoro nuovo, dopo aver chiesto se salvare quello corrente. Restituisce True se il
  ''' lavoro nuovo e' iniziato.
  ''' </summary>
  Public Function ProgNuovoFile(ByVal sfd As SaveFileDialog, ByVal salva As SubStr, ByVal chiedi As Boolean, ByVal bin As Boolean) As Boolean
    If Not ChiediSalvataggio(sfd, salva, chiedi, bin) Then Return False
    m_nomefile = NomeNuovoFile()
    m_modificati = False
    Return True
  End Function

  ''' <summary>
  ''' Apre un lavoro scelto con ofd, dopo aver chiesto se salvare quello corrente. Restituisce True
  ''' se il lavoro e' stato letto.
  ''' </summary>
  Public Function ProgApriFile(ByVal ofd As OpenFileDialog, ByVal sfd As SaveFileDialog, ByVal apri As SubStr, ByVal salva As SubStr, ByVal chiedi As Boolean, ByVal bin As Boolean) As Boolean
    If Not ChiediSalvataggio(sfd, salva, chiedi, bin) Then Return False
    ofd.Filter = Filtro(bin)
    ofd.InitialDirectory = CartellaFile
    ofd.FileName = String.Empty
    If ofd.ShowDialog() <> DialogResult.OK Then Return False
    Try
      apri(ofd.FileName)
    Catch ex As Exception
      MessageBox.Show(T("Impossibile aprire il file ", "Cannot open the file ") & ofd.FileName & Environment.NewLine & ex.Message,
                      m_titolo, MessageBoxButtons.OK, MessageBoxIcon.Error)
      Return False
    End Try
    m_nomefile = ofd.FileName
    m_modificati = False
    Return True
  End Function

  ''' <summary>
  ''' Salva il lavoro nel suo file; un lavoro nuovo chiede il nome. Restituisce True se salvato.
  ''' </summary>
  Public Function ProgSalvaFile(ByVal sfd As SaveFileDialog, ByVal salva As SubStr, ByVal bin As Boolean) As Boolean
    If Not Path.IsPathRooted(m_nomefile) Then Return ProgSalvaFileConNome(sfd, salva, bin)
    Return EseguiSalvataggio(salva, m_nomefile)
  End Function

  ''' <summary>
  ''' Salva il lavoro in un file scelto con sfd. Restituisce True se salvato.
  ''' </summary>
  Public Function ProgSalvaFileConNome(ByVal sfd As SaveFileDialog, ByVal salva As SubStr, ByVal bin As Boolean) As Boolean
    sfd.Filter = Filtro(bin)
    sfd.FilterIndex = 1
    sfd.InitialDirectory = CartellaFile
    sfd.FileName = Path.GetFileName(m_nomefile)
    If sfd.ShowDialog() <> DialogResult.OK Then Return False
    Return EseguiSalvataggio(salva, sfd.FileName)
  End Function

  Private Function EseguiSalvataggio(ByVal salva As SubStr, ByVal nomefile As String) As Boolean
    Try
      salva(nomefile)
    Catch ex As Exception
      MessageBox.Show(T("Impossibile salvare il file ", "Cannot save the file ") & nomefile & Environment.NewLine & ex.Message,
                      m_titolo, MessageBoxButtons.OK, MessageBoxIcon.Error)
      Return False
    End Try
    m_nomefile = nomefile
    m_modificati = False
    Return True
  End Function

  ''' <summary>
  ''' Alla chiusura del programma chiede se salvare il lavoro. Restituisce True se la chiusura va
  ''' annullata.
  ''' </summary>
  Public Function ProgEsciFile(ByVal sfd As SaveFileDialog, ByVal salva As SubStr, ByVal chiedi As Boolean, ByVal bin As Boolean) As Boolean
    Return Not ChiediSalvataggio(sfd, salva, chiedi, bin)
  End Function

  ''' <summary>
  ''' Crea la relazione con gen e la salva come file RTF scelto con sfd, poi la apre. Restituisce
  ''' True se salvata.
  ''' </summary>
  Public Function ProgSalvaRelazione(ByVal sfd As SaveFileDialog, ByVal gen As Rel.GeneraRelazione, ByVal sommario As Boolean, ByVal pubblicita As Boolean, ByVal testopub As String) As Boolean
    sfd.Filter = "Rich Text Format (*.rtf)|*.rtf"
    sfd.FilterIndex = 1
    sfd.InitialDirectory = CartellaFile
    sfd.FileName = Path.GetFileNameWithoutExtension(m_nomefile) & ".rtf"
    If sfd.ShowDialog() <> DialogResult.OK Then Return False
    Try
      Dim rel As RelRelazione = gen()
      If rel Is Nothing Then Return False
      rel.OpzioniScrittore.CreaSommario = sommario
      rel.OpzioniScrittore.InsPubblicita = pubblicita
      If pubblicita Then
        rel.OpzioniScrittore.Pubblicita = If(String.IsNullOrEmpty(testopub), m_titolo & " " & m_release, testopub)
      End If
      MideVan.Rel.GeneraRtf(rel, sfd.FileName, True)
    Catch ex As Exception
      MessageBox.Show(T("Impossibile creare la relazione ", "Cannot write the report ") & sfd.FileName & Environment.NewLine & ex.Message,
                      m_titolo, MessageBoxButtons.OK, MessageBoxIcon.Error)
      Return False
    End Try
    Return True
  End Function

#End Region

#Region " Manuali, informazioni, assistenza, moduli "

  ''' <summary>
  ''' Apre un manuale della cartella dei manuali; senza nome quello del programma.
  ''' </summary>
  Public Sub ApriManualePDF(Optional ByVal nome As String = Nothing)
    If String.IsNullOrEmpty(nome) Then nome = m_prefisso & If(m_cl = "en", "_manuale_en.pdf", "_manuale.pdf")
    Dim f As String = Path.Combine(m_dirman, nome)
    If Not File.Exists(f) Then
      MessageBox.Show(T("Manuale non trovato: ", "Manual not found: ") & f, m_titolo, MessageBoxButtons.OK, MessageBoxIcon.Information)
      Exit Sub
    End If
    Try
      System.Diagnostics.Process.Start(f)
    Catch ex As Exception
      MessageBox.Show(ex.Message, m_titolo, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub

  ''' <summary>
  ''' Mostra le informazioni sul programma.
  ''' </summary>
  Public Sub ApriInformazioni(ByVal descrizione As String, ByVal owner As IWin32Window)
    Dim s As String = m_titolo & Environment.NewLine & T("Versione ", "Version ") & m_release & Environment.NewLine & Environment.NewLine & descrizione
    If m_demo Then s &= Environment.NewLine & Environment.NewLine & T("Versione dimostrativa: licenza assente.", "Demo version: no licence.")
    MessageBox.Show(owner, s, T("Informazioni", "About"), MessageBoxButtons.OK, MessageBoxIcon.Information)
  End Sub

  ''' <summary>
  ''' Salva una copia del lavoro nella cartella temporanea e prepara un messaggio di posta per
  ''' l'assistenza, a cui allegarla.
  ''' </summary>
  Public Sub ApriInvioEMailPerAssistenza(ByVal owner As IWin32Window, ByVal sfd As SaveFileDialog, ByVal salva As SubStr)
    Dim corpo As String = m_titolo & " " & m_release
    If salva IsNot Nothing Then
      Dim f As String = Path.Combine(Path.GetTempPath(), Path.GetFileName(m_nomefile))
      Try
        salva(f)
        corpo &= Environment.NewLine & T("Allegare il file: ", "Attach the file: ") & f
      Catch ex As Exception
        MessageBox.Show(owner, ex.Message, m_titolo, MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try
    End If
    Try
      System.Diagnostics.Process.Start("mailto:?subject=" & Uri.EscapeDataString(T("Assistenza ", "Support ") & m_titolo) &
                                       "&body=" & Uri.EscapeDataString(corpo))
    Catch ex As Exception
      MessageBox.Show(owner, ex.Message, m_titolo, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub

  ''' <summary>
  ''' Avvia il programma exe della cartella del programma passandogli nomefile. Dove il livello di
  ''' protezione chiede una chiave, il modulo deve essere abilitato dalla licenza.
  ''' </summary>
  Public Sub AvviaModuloProtetto(ByVal exe As String, ByVal modulo As MideVan03.Chiave.IndiceModulo, ByVal nomefile As String)
    If Est.ChiedeChiave(m_prot) AndAlso Not EstProtezione.ModuloAbilitato(m_chiave, modulo) Then
      MessageBox.Show(T("Il modulo non e' abilitato dalla licenza: ", "The licence does not enable the module: ") & exe,
                      m_titolo, MessageBoxButtons.OK, MessageBoxIcon.Information)
      Exit Sub
    End If
    Dim f As String = Path.Combine(m_dirpro, exe)
    If Not File.Exists(f) Then
      MessageBox.Show(T("Programma non trovato: ", "Program not found: ") & f, m_titolo, MessageBoxButtons.OK, MessageBoxIcon.Information)
      Exit Sub
    End If
    Dim psi As New System.Diagnostics.ProcessStartInfo(f, """" & nomefile & """")
    psi.WorkingDirectory = m_dirpro
    psi.UseShellExecute = False
    Try
      System.Diagnostics.Process.Start(psi)
    Catch ex As Exception
      MessageBox.Show(ex.Message, m_titolo, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub

#End Region

  Private Function T(ByVal it As String, ByVal en As String) As String
    Return If(String.Compare(m_cl, "en", True) = 0, en, it)
  End Function

End Class
