' Writes two integer values to a named file in the custom directory and reads them back by key
' name, with saving and reading each following a start, values, end sequence.
Partial Module SalvaApri

    Public Sub SalvaInCustom(ByVal nomefile As String)
        ' The path is the custom directory, a backslash, then the given file name.
        MideVan.AppSalvaFile.IniziaSalvataggio(g_dp.DirCustom & "\" & nomefile, "torrevik", g_dp.Release)
        MideVan.AppSalvaFile.SalvaValore("TRF1_ptAncrg_M", TRF1_ptAncrg_M)
        MideVan.AppSalvaFile.SalvaValore("TRF1_ptAncrg_V", TRF1_ptAncrg_V)
        MideVan.AppSalvaFile.TerminaSalvataggio()
    End Sub

    Public Sub ApriDaCustom(ByVal nomefile As String)
        Dim inf_prog As New MideVan.AppApriFile.InfoProgramma
        Dim inf As New MideVan.AppApriFile.InfoDato
        MideVan.AppApriFile.IniziaLettura(g_dp.DirCustom & "\" & nomefile, inf_prog)

        ' Loops until LeggiValore returns False. Unrecognised names are skipped, and keys absent
        ' from the file leave the current values unchanged.
        While MideVan.AppApriFile.LeggiValore(inf)
            Select Case inf.Nome
                Case "TRF1_ptAncrg_M" : TRF1_ptAncrg_M = inf.ValoreInteger
                Case "TRF1_ptAncrg_V" : TRF1_ptAncrg_V = inf.ValoreInteger
            End Select
        End While

        MideVan.AppApriFile.TerminaLettura()
    End Sub

End Module
