Imports System.IO

Partial Public Class EstDatiProgramma

  ''' <summary>
  ''' Salva il disegno dis come file DXF scelto con sfd. Restituisce True se salvato.
  ''' </summary>
  Public Function ProgSalvaDXF(ByVal sfd As SaveFileDialog, ByVal dis As ICadDisegno, ByVal opz As Cad.OpzEsportaDxf) As Boolean
    sfd.Filter = "AutoCAD DXF (*.dxf)|*.dxf"
    sfd.FilterIndex = 1
    sfd.InitialDirectory = CartellaFile
    sfd.FileName = Path.GetFileNameWithoutExtension(m_nomefile) & ".dxf"
    If sfd.ShowDialog() <> DialogResult.OK Then Return False
    Try
      Using tw As New StreamWriter(sfd.FileName)
        dis.ScriviDxf(tw, opz)
      End Using
    Catch ex As Exception
      MessageBox.Show(T("Impossibile salvare il file ", "Cannot save the file ") & sfd.FileName & Environment.NewLine & ex.Message,
                      m_titolo, MessageBoxButtons.OK, MessageBoxIcon.Error)
      Return False
    End Try
    Return True
  End Function

  ''' <summary>
  ''' Salva come file DXF il disegno mostrato dal controllo cad.
  ''' </summary>
  Public Function ProgSalvaDXF(ByVal sfd As SaveFileDialog, ByVal cad As CtrMiniCad, ByVal opz As Cad.OpzEsportaDxf) As Boolean
    Return ProgSalvaDXF(sfd, cad.CadDisegno, opz)
  End Function

  ''' <summary>
  ''' Legge con lettore un file DXF scelto con ofd. Restituisce True se letto.
  ''' </summary>
  Public Function ProgApriDXF(ByVal ofd As OpenFileDialog, ByVal lettore As DXFLettoreGeometria, ByVal chiedi As Boolean) As Boolean
    ofd.Filter = "AutoCAD DXF (*.dxf)|*.dxf"
    ofd.FilterIndex = 1
    ofd.InitialDirectory = CartellaFile
    ofd.FileName = String.Empty
    If ofd.ShowDialog() <> DialogResult.OK Then Return False
    Try
      Using sr As New StreamReader(ofd.FileName)
        lettore.Leggi(sr)
      End Using
    Catch ex As Exception
      MessageBox.Show(T("Impossibile aprire il file ", "Cannot open the file ") & ofd.FileName & Environment.NewLine & ex.Message,
                      m_titolo, MessageBoxButtons.OK, MessageBoxIcon.Error)
      Return False
    End Try
    Return True
  End Function

End Class
