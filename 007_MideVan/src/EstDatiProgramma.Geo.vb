Imports System.IO

Partial Public Class EstDatiProgramma

  ' Archivi locali, nella cartella Custom, delle stratigrafie e delle prove SPT: un file XML per
  ' elemento, scritto e letto con XmlConv.

  Private Function CartellaArchivio(ByVal nome As String) As String
    Dim d As String = Path.Combine(m_dircus, nome)
    Directory.CreateDirectory(d)
    Return d
  End Function

  ''' <summary>
  ''' Chiede con dlg un file dell'archivio nome e vi esegue azione; False se non e' scelto alcun
  ''' file o se azione fallisce (l'errore e' mostrato).
  ''' </summary>
  Private Function UsaArchivio(ByVal dlg As FileDialog, ByVal nome As String, ByVal azione As Action(Of String)) As Boolean
    Using dlg
      dlg.Filter = nome & " (*.xml)|*.xml"
      dlg.InitialDirectory = CartellaArchivio(nome)
      If dlg.ShowDialog() <> DialogResult.OK Then Return False
      Try
        azione(dlg.FileName)
      Catch ex As Exception
        MessageBox.Show(ex.Message, m_titolo, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Return False
      End Try
    End Using
    Return True
  End Function

  Private Function ScegliDaArchivio(ByVal nome As String, ByVal obj As IXmlConvertibile) As Boolean
    Return UsaArchivio(New OpenFileDialog, nome, Sub(f) XmlConv.XmlFileLeggiOggetto(f, obj))
  End Function

  Private Sub AggiungiAdArchivio(ByVal nome As String, ByVal obj As IXmlConvertibile)
    UsaArchivio(New SaveFileDialog, nome, Sub(f) XmlConv.XmlFileSalvaOggetto(f, obj))
  End Sub

  ''' <summary>
  ''' Sceglie una stratigrafia dall'archivio locale; Nothing se non ne e' scelta alcuna.
  ''' </summary>
  Public Function CtlStratigrafiaScegliLocale() As CtlStratigrafia
    Dim s As New CtlStratigrafia
    If Not ScegliDaArchivio("Stratigrafie", s) Then Return Nothing
    Return s
  End Function

  ''' <summary>
  ''' Aggiunge una stratigrafia all'archivio locale.
  ''' </summary>
  Public Sub CtlStratigrafiaAggiungiLocale(ByVal s As CtlStratigrafia)
    AggiungiAdArchivio("Stratigrafie", s)
  End Sub

  ''' <summary>
  ''' Sceglie una prova SPT dall'archivio locale; Nothing se non ne e' scelta alcuna.
  ''' </summary>
  Public Function CtlProvaSptScegliLocale() As CtlProvaSpt
    Dim p As New CtlProvaSpt
    If Not ScegliDaArchivio("ProveSPT", p) Then Return Nothing
    Return p
  End Function

  ''' <summary>
  ''' Interpretazione dello strato indStrato del sondaggio: mostra, per ogni prova SPT con letture
  ''' nello strato, il numero medio di colpi e la stima del parametro chiesto, fi (Peck, Hanson e
  ''' Thornburn: 27,1 + 0,3 N - 0,00054 N^2 gradi) o la coesione non drenata (Stroud: 4,5 N kPa,
  ''' qui in daN/cm^2).
  ''' </summary>
  Public Sub ApriIntStrato(ByVal owner As IWin32Window, ByVal par As Geo.Parametro, ByVal son As GeoStrPiana2d.DatiSondaggio,
                           ByVal indStrato As Integer, ByVal spt() As IGeoProvaSPT)
    Dim zt, zf As Double
    son.QuoteStrato(indStrato, zt, zf)
    Dim sb As New Text.StringBuilder
    sb.AppendFormat("Strato {0} ""{1}"": da {2:N2} a {3:N2}", indStrato + 1, son.Strati(indStrato).Nome, zt, zf).AppendLine()
    Dim trovate As Integer = 0
    If spt IsNot Nothing Then
      For Each p As IGeoProvaSPT In spt
        Dim n As Double = GeoProvaSPT.NMedio(p, zt, zf)
        If n < 0 Then Continue For
        trovate += 1
        If par = Geo.Parametro.Fi Then
          sb.AppendFormat("Prova ""{0}"": N medio = {1:N1}, fi = {2:N1}°", p.Nome, n, 27.1 + 0.3 * n - 0.00054 * n * n)
        Else
          sb.AppendFormat("Prova ""{0}"": N medio = {1:N1}, cu = {2:N3} daN/cm²", p.Nome, n, 0.045 * n)
        End If
        sb.AppendLine()
      Next
    End If
    If trovate = 0 Then sb.AppendLine("Nessuna prova SPT ha letture nello strato: nessuna stima.")
    MessageBox.Show(owner, sb.ToString, m_titolo, MessageBoxButtons.OK, MessageBoxIcon.Information)
  End Sub

End Class
