Imports System.IO

Partial Public Class EstDatiProgramma

  ' Archivi locali, nella cartella Custom, delle stratigrafie e delle prove SPT: un file XML per
  ' elemento, scritto e letto con XmlConv.

  Private Function CartellaArchivio(ByVal nome As String) As String
    Dim d As String = Path.Combine(m_dircus, nome)
    Directory.CreateDirectory(d)
    Return d
  End Function

  Private Function ScegliDaArchivio(ByVal nome As String, ByVal obj As IXmlConvertibile) As Boolean
    Using ofd As New OpenFileDialog
      ofd.Filter = nome & " (*.xml)|*.xml"
      ofd.InitialDirectory = CartellaArchivio(nome)
      If ofd.ShowDialog() <> DialogResult.OK Then Return False
      Try
        XmlConv.XmlFileLeggiOggetto(ofd.FileName, obj)
      Catch ex As Exception
        MessageBox.Show(ex.Message, m_titolo, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Return False
      End Try
    End Using
    Return True
  End Function

  Private Sub AggiungiAdArchivio(ByVal nome As String, ByVal obj As IXmlConvertibile)
    Using sfd As New SaveFileDialog
      sfd.Filter = nome & " (*.xml)|*.xml"
      sfd.InitialDirectory = CartellaArchivio(nome)
      If sfd.ShowDialog() <> DialogResult.OK Then Exit Sub
      Try
        XmlConv.XmlFileSalvaOggetto(sfd.FileName, obj)
      Catch ex As Exception
        MessageBox.Show(ex.Message, m_titolo, MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try
    End Using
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

End Class
