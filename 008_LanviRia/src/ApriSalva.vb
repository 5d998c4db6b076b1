' Saves and restores a fixed set of settings of a DBGeoMassiMultiShp object to and from a file, as
' named key/value entries. Each routine picks a binary or a text format by comparing the file's
' extension with g_dp.EstFileBin, then moves values between a start call and an end call on the
' MideVan save and open helpers. The one-argument overloads act on the global g_dbms. Each key
' written by file_salva must match a Case label in file_apri, and Option Compare Text makes those
' Select Case matches ignore letter case.
Option Compare Text

Imports System.Windows.Forms
Imports IS_Geotecnica
Imports IS_MideVanBase

Module ApriSalva

''' <summary>
''' Saves the global g_dbms, so callers need not pass the object.
''' </summary>
Friend Sub file_salva(ByVal nomefile As String)
    file_salva(nomefile, g_dbms)
End Sub

Friend Sub file_salva(ByVal nomefile As String, dbms As DBGeoMassiMultiShp)
    Dim ext As String = IO.Path.GetExtension(nomefile)
    ' GetExtension returns the extension with its leading dot, hence the "." prefix: with
    ' EstFileBin "bin", "x.bin" takes the binary path, while any other extension, or none, takes
    ' the text path.
    If String.Compare("." + g_dp.EstFileBin, ext) = 0 Then
        MideVan.AppSalvaFile.IniziaSalvataggioBin(nomefile, g_dp.TitoloProg, g_dp.Release)
    Else
        MideVan.AppSalvaFile.IniziaSalvataggio(nomefile, g_dp.TitoloProg, g_dp.Release)
    End If

    MideVan.AppSalvaFile.SalvaValore("gr2_nfgrc", dbms.gr2_nfgrc)
    MideVan.AppSalvaFile.SalvaValore("gr2_flcha", dbms.gr2_flcha)
    MideVan.AppSalvaFile.SalvaValore("gr2_flsco", dbms.gr2_flsco)

    ' The enum is stored as an integer and turned back into TipoLavoro with CType when the file is
    ' read.
    MideVan.AppSalvaFile.SalvaValore("tl2_tlsel", CInt(dbms.tl2_tlsel))
    MideVan.AppSalvaFile.SalvaValore("tl2_01_nfori", dbms.tl2_01_nfori)
    MideVan.AppSalvaFile.SalvaValore("tl2_02_nfori", dbms.tl2_02_nfori)
    MideVan.AppSalvaFile.SalvaValore("tl2_02_outfol", dbms.tl2_02_outfol)
    MideVan.AppSalvaFile.SalvaValore("tl2_02_sacom", dbms.tl2_02_sacom)
    MideVan.AppSalvaFile.SalvaValore("tl2_02_sazdi", dbms.tl2_02_sazdi)
    MideVan.AppSalvaFile.SalvaValore("tl2_02_sazdo", dbms.tl2_02_sazdo)
    MideVan.AppSalvaFile.SalvaValore("tl2_02_saric", dbms.tl2_02_saric)
    MideVan.AppSalvaFile.SalvaValore("tl2_02_sariz", dbms.tl2_02_sariz)
    MideVan.AppSalvaFile.SalvaValore("tl2_02_sfsav", dbms.tl2_02_sfsav)
    MideVan.AppSalvaFile.SalvaValore("tl2_02_sfsnf", dbms.tl2_02_sfsnf)
    MideVan.AppSalvaFile.SalvaValore("tl2_02_resav", dbms.tl2_02_resav)
    MideVan.AppSalvaFile.SalvaValore("tl2_02_resnf", dbms.tl2_02_resnf)
    MideVan.AppSalvaFile.SalvaValore("tl2_02_imsav", dbms.tl2_02_imsav)
    MideVan.AppSalvaFile.SalvaValore("tl2_02_imsnf", dbms.tl2_02_imsnf)
    MideVan.AppSalvaFile.SalvaValore("tl2_02_imnpx", dbms.tl2_02_imnpx)

    ' Ends the save begun above, so it must come after every SalvaValore call.
    MideVan.AppSalvaFile.TerminaSalvataggio()
End Sub

''' <summary>
''' Reads into the global g_dbms.
''' </summary>
Friend Sub file_apri(ByVal nomefile As String)
    file_apri(nomefile, g_dbms)
End Sub

Friend Sub file_apri(ByVal nomefile As String, dbms As DBGeoMassiMultiShp)
    Dim pi As New MideVan.AppApriFile.InfoProgramma
    Dim id As New MideVan.AppApriFile.InfoDato

    Dim ext As String = IO.Path.GetExtension(nomefile)
    If String.Compare("." + g_dp.EstFileBin, ext) = 0 Then
        MideVan.AppApriFile.IniziaLetturaBin(nomefile, pi)
    Else
        MideVan.AppApriFile.IniziaLettura(nomefile, pi)
    End If
    ' Reads entries until LeggiValore returns False. Unknown keys fall through the Select Case and
    ' are skipped, and a setting missing from the file keeps its current value in dbms.
    While MideVan.AppApriFile.LeggiValore(id)

        Select Case id.Nome
            Case "gr2_nfgrc" : dbms.gr2_nfgrc = id.Valore
            Case "gr2_flcha" : dbms.gr2_flcha = id.ValoreBoolean
            Case "gr2_flsco" : dbms.gr2_flsco = id.ValoreBoolean

            Case "tl2_tlsel" : dbms.tl2_tlsel = CType(id.ValoreInteger, TipoLavoro)
            Case "tl2_01_nfori" : dbms.tl2_01_nfori = id.Valore
            Case "tl2_02_nfori" : dbms.tl2_02_nfori = id.Valore
            Case "tl2_02_outfol" : dbms.tl2_02_outfol = id.Valore
            Case "tl2_02_sacom" : dbms.tl2_02_sacom = id.ValoreBoolean
            Case "tl2_02_sazdi" : dbms.tl2_02_sazdi = id.ValoreBoolean
            Case "tl2_02_sazdo" : dbms.tl2_02_sazdo = id.ValoreInteger
            Case "tl2_02_saric" : dbms.tl2_02_saric = id.ValoreBoolean
            Case "tl2_02_sariz" : dbms.tl2_02_sariz = id.ValoreBoolean
            Case "tl2_02_sfsav" : dbms.tl2_02_sfsav = id.ValoreBoolean
            Case "tl2_02_sfsnf" : dbms.tl2_02_sfsnf = id.Valore
            Case "tl2_02_resav" : dbms.tl2_02_resav = id.ValoreBoolean
            Case "tl2_02_resnf" : dbms.tl2_02_resnf = id.Valore
            Case "tl2_02_imsav" : dbms.tl2_02_imsav = id.ValoreBoolean
            Case "tl2_02_imsnf" : dbms.tl2_02_imsnf = id.Valore
            Case "tl2_02_imnpx" : dbms.tl2_02_imnpx = id.ValoreInteger

        End Select
    End While
    ' Ends the reading begun by IniziaLettura or IniziaLetturaBin.
    MideVan.AppApriFile.TerminaLettura()
End Sub

End Module
