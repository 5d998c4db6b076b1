''' <summary>
''' Services of the programs for the calculation models (Model.IModello).
''' </summary>
Public Module AppMod

  ''' <summary>
  ''' Writes the report of the model alone (its data and results) as an RTF file in the temporary
  ''' folder and opens it in the program the system has for RTF files; if none opens it, says
  ''' where the file is.
  ''' </summary>
  Public Sub ModelCreaRelazioneAutonoma(ByVal mdl As Model.IModello, ByVal ind As Model.IndicazioniRelazione)
    Dim rel As New RelRelazione
    Dim ti As New RelETitolo(mdl.NomeModello, 1, rel)
    mdl.ScriviRelazione(rel, If(ind, New Model.IndicazioniRelazione))
    Dim nf As String = IO.Path.Combine(IO.Path.GetTempPath(), String.Format("{0}_{1:yyyyMMdd_HHmmss_fff}.rtf", mdl.NomeModello.Replace(" "c, "_"c), DateTime.Now))
    MideVan.Rel.GeneraRtf(rel, nf, False)
    Try
      Process.Start(nf)
    Catch ex As Exception
      MessageBox.Show(String.Format("Relazione scritta in ""{0}"".", nf), mdl.NomeModello, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Try
  End Sub

End Module
