''' <summary>
''' Procedura che riceve un nome di file (salvataggio o apertura di un lavoro).
''' </summary>
Public Delegate Sub SubStr(ByVal s As String)

''' <summary>
''' Servizi comuni ai programmi.
''' </summary>
Public Module App

  ''' <summary>
  ''' Versione della libreria dei programmi.
  ''' </summary>
  Public Const VersioneIS As String = "1.0"

  ''' <summary>
  ''' Chiave di installazione passata dai programmi il cui livello di protezione non chiede chiavi:
  ''' vuota, perche' non e' mai verificata.
  ''' </summary>
  Public Const DirettiveCompresse As String = ""

  ''' <summary>
  ''' Funzione del programma che crea i parametri predefiniti della categoria nomcat, o Nothing se
  ''' la categoria non e' sua.
  ''' </summary>
  Public Delegate Function GeneraParametriDefault(ByVal nomcat As String) As PrmParametri

  ''' <summary>
  ''' Telefono e dominio internet del produttore, per la riga pubblicitaria delle relazioni della
  ''' versione dimostrativa. I recapiti del produttore non sono in questo codice: restano vuoti.
  ''' </summary>
  Public Const TelefonoOmnia As String = ""
  Public Const DominioOmnia As String = ""

  ''' <summary>
  ''' Logo del produttore da disegnare quando il lavoro non ne indica uno: un'immagine vuota, che il
  ''' chiamante libera.
  ''' </summary>
  Public Function LogoOmnia() As Image
    Return New Bitmap(16, 16)
  End Function

  ''' <summary>
  ''' Logo della relazione quando il lavoro non ne indica uno: un'immagine vuota, che il chiamante
  ''' libera.
  ''' </summary>
  Public Function LogoCalrara() As Image
    Return New Bitmap(16, 16)
  End Function

  ''' <summary>
  ''' Scrive la relazione come documento RTF in nomefile e, con apri, la apre.
  ''' </summary>
  Public Sub RelGeneraRtf(ByVal relazione As RelRelazione, ByVal nomefile As String, ByVal apri As Boolean)
    MideVan.Rel.GeneraRtf(relazione, nomefile, apri)
  End Sub

  ''' <summary>
  ''' Mostra la relazione nel controllo wb: la scrive come pagina HTML in un file temporaneo (uno
  ''' per controllo, riscritto a ogni chiamata) e vi naviga.
  ''' </summary>
  Public Sub RelApriWebCtr(ByVal relazione As RelRelazione, ByVal wb As WebBrowser)
    Dim nf As String = IO.Path.Combine(IO.Path.GetTempPath(), String.Format("rel_{0}_{1}.html", Process.GetCurrentProcess().Id, wb.GetHashCode()))
    MideVan.Rel.GeneraHtml(relazione, nf)
    wb.Navigate(New Uri(nf))
  End Sub

  ''' <summary>
  ''' Avvia la calcolatrice del sistema; False se nessuna si avvia.
  ''' </summary>
  Public Function AvviaCalcolatrice() As Boolean
    Dim nomi As String()
    If Environment.OSVersion.Platform = PlatformID.Unix Then
      nomi = New String() {"gnome-calculator", "kcalc", "xcalc"}
    Else
      nomi = New String() {"calc.exe"}
    End If
    For Each n As String In nomi
      Try
        System.Diagnostics.Process.Start(n)
        Return True
      Catch ex As Exception
      End Try
    Next
    Return False
  End Function

End Module
