' Loads and saves two style tables, text styles and dimension styles, between the shared dqf
' object and keyed text files in the customization folder, and shows a summary of element counts
' for a graphic database. Each reader parses its whole file into dqf_tmp first. It then copies
' values into dqf only for entries whose description matches, so reading never changes dqf's
' count, descriptions or entry order. Each writer emits a header line, the count, and then one
' keyed line per field for each index of dqf. The leggi routines are the read-and-merge entry
' points, and the Secco routines only parse.
Imports p_gest

Module dbGrafico_module

	Friend dqf As New dbquofon	'font di carattere e quote in uso
	''' <summary>
	''' Both readers share dqf_tmp and it is not cleared before a read, so any field the file does
	''' not set keeps the value from an earlier read.
	''' </summary>
	Friend dqf_tmp As New dbquofon	'font di carattere e quote temporanei da confrontare		
	' - -------------------------- ------------------------------------------ -
	Function fg1_nomfilfont_() As String
		'**********************************
		'
		fg1_nomfilfont_ = gest.Gestionale.ge2_dir.dirCus & "\" & gest.Gestionale.ge2_INIFILE & "_stiliTesto.tx1"
	End Function
	' - -------------------------- ------------------------------------------ -
	Function fg1_nomfiltipquo_() As String
		'**********************************
		'
		fg1_nomfiltipquo_ = gest.Gestionale.ge2_dir.dirCus & "\" & gest.Gestionale.ge2_INIFILE & "_stiliQuota.tx1"
	End Function
	' - -------------------------- ------------------------------------------ -
	Sub fg1_leggiStiliTesto(Optional ByRef ritorno As Integer = 1)
		'********************************************************
		'
		Dim i As Integer, j As Integer

		' The parser leaves ritorno as passed and sets it to 0 only on an exception, so the merge
		' below runs only when the caller's value is nonzero, as the default 1 is.
		fg1_legStilTestoSecco(dqf_tmp, ritorno)
		If ritorno = 0 Then Exit Sub
		' For example, if dqf holds descriptions A and B and the file holds B and C, only dqf
		' entry 1 takes B's values, A keeps its own and C is dropped; Exit For makes the first
		' match in the file win, and pctslt is never copied.
		For i = 0 To dqf.nroslt - 1
			For j = 0 To dqf_tmp.nroslt - 1
				If dqf.desslt(i) = dqf_tmp.desslt(j) Then
					dqf.altslt(i) = dqf_tmp.altslt(j)
					dqf.colslt(i) = dqf_tmp.colslt(j)
					dqf.grsslt(i) = dqf_tmp.grsslt(j)
					dqf.pdpslt(i) = dqf_tmp.pdpslt(j)
					Exit For
				End If
			Next j
		Next i
	End Sub
	' - -------------------------- ------------------------------------------ -
	Sub fg1_legStilTestoSecco(ByVal qf1 As dbquofon, Optional ByRef ritorno As Integer = 1)
		'*************************************************************************************
		'
		Dim nomfilqof As String
		Dim valore As String = ""
		' ip receives the index parsed from a keyed line, and only ip(0) is used as the entry
		' position.
		Dim ip(1) As Integer

		' Reader and writer both take the path from fg1_nomfilfont_, so they always address the
		' same file.
		nomfilqof = fg1_nomfilfont_()
		Try
			Using leggiFile As New System.IO.StreamReader(nomfilqof)
				Dim LiniaDelFileLetto As String

				' Each line is tested against the keys in turn; the first test that returns 1 has
				' set valore to the line's value and ip(0) to its index, and fills that field of
				' qf1, while lines matching no key are skipped.
				Do
					LiniaDelFileLetto = leggiFile.ReadLine
					'
					If VarBan.VarieBanali.recordfiledati(LiniaDelFileLetto, "NroFont", valore, ip) = 1 Then
						' The count is stored as read and is not used to check the indexes of the
						' lines that follow.
						qf1.nroslt = Val(valore)
					ElseIf VarBan.VarieBanali.recordfiledati(LiniaDelFileLetto, "PunCarattereTipo", valore, ip) = 1 Then
						qf1.pctslt(ip(0)) = Val(valore)
					ElseIf VarBan.VarieBanali.recordfiledati(LiniaDelFileLetto, "Altezza", valore, ip) = 1 Then
						qf1.altslt(ip(0)) = Val(valore)
					ElseIf VarBan.VarieBanali.recordfiledati(LiniaDelFileLetto, "Colore", valore, ip) = 1 Then
						qf1.colslt(ip(0)) = Val(valore)
					ElseIf VarBan.VarieBanali.recordfiledati(LiniaDelFileLetto, "Descrizione", valore, ip) = 1 Then
						qf1.desslt(ip(0)) = valore
					ElseIf VarBan.VarieBanali.recordfiledati(LiniaDelFileLetto, "Grassetto", valore, ip) = 1 Then
						' Bold is saved as an integer by InteroDaBooleano_ in the writer and
						' turned back into a Boolean here.
						qf1.grsslt(ip(0)) = VarBan.VarieBanali.BooleanoDaIntero_(Val(valore))
					ElseIf VarBan.VarieBanali.recordfiledati(LiniaDelFileLetto, "PunDolmenplan", valore, ip) = 1 Then
						qf1.pdpslt(ip(0)) = Val(valore)
					End If
				Loop Until leggiFile.EndOfStream
				leggiFile.Close()
			End Using
		Catch ex As Exception
			' Any error, including a missing file, ends the read with no message and ritorno 0;
			' fields parsed before the error remain in qf1.
			ritorno = 0
		End Try
	End Sub
	' - -------------------------- ------------------------------------------ -
	Sub fg1_salvaStiliTesto(ByRef ritorno As Integer)
		'*********************************************
		'
		Dim nomefilefont As String
		Dim i As Integer

		nomefilefont = fg1_nomfilfont_()
		' Unlike the readers, the writer resets ritorno to 1, so the caller's value does not
		' matter.
		ritorno = 1
		Try
			' A StreamWriter opened on a path alone replaces any existing file.
			Using scriviFile As New System.IO.StreamWriter(nomefilefont)
				scriviFile.WriteLine(varieGest_cond.vg4_salvaFilePrimaRiga_("font_caratteri", "non_presente", 0))
				' These key names, with the index appended after a space, must stay in step with
				' the keys tested in fg1_legStilTestoSecco, or saved values will not be read back.
				VarBan.VarieBanali.SalvaDatoFile(scriviFile, dqf.nroslt, "NroFont ", "")
				' Only entries 0 to nroslt - 1 are written; with nroslt 0 the file holds just the
				' header and the count.
				For i = 0 To dqf.nroslt - 1
					VarBan.VarieBanali.SalvaDatoFile(scriviFile, dqf.pctslt(i), "PunCarattereTipo " & i, "")
					VarBan.VarieBanali.SalvaDatoFile(scriviFile, dqf.altslt(i), "Altezza " & i, "")
					VarBan.VarieBanali.SalvaDatoFile(scriviFile, dqf.colslt(i), "Colore " & i, "")
					VarBan.VarieBanali.SalvaDatoFile(scriviFile, dqf.desslt(i), "Descrizione " & i, "")
					VarBan.VarieBanali.SalvaDatoFile(scriviFile, VarBan.VarieBanali.InteroDaBooleano_(dqf.grsslt(i)), "Grassetto " & i, "")
					VarBan.VarieBanali.SalvaDatoFile(scriviFile, dqf.pdpslt(i), "PunDolmenplan " & i, "")
				Next i
				scriviFile.Close()
			End Using
		Catch ex As Exception
			' The user sees the path and the exception message, and the file may be left partly
			' written.
			MsgBox("Errore in scrittura del file " & nomefilefont & Chr(13) & _
				   "Messaggio: " & ex.Message, MsgBoxStyle.Exclamation, "DOLMENWIN")
			ritorno = 0
		End Try
	End Sub
	' - -------------------------- ------------------------------------------ -
	Sub fg1_leggiStiliQuota(Optional ByRef ritorno As Integer = 1)
		'***********************************************************
		'
		Dim i As Integer, j As Integer

		' Same flow as fg1_leggiStiliTesto: parse into dqf_tmp, stop if ritorno became 0,
		' otherwise merge by description.
		fg1_legStilQuotaSecco(dqf_tmp, ritorno)
		If ritorno = 0 Then Exit Sub
		' Entries are matched by description as for text styles; seven fields are copied, and the
		' character-type pointer pctslq is not.
		For i = 0 To dqf.nroslq - 1
			For j = 0 To dqf_tmp.nroslq - 1
				If (dqf.desslq(i) = dqf_tmp.desslq(j)) Then
					dqf.altslq(i) = dqf_tmp.altslq(j)
					dqf.cotslq(i) = dqf_tmp.cotslq(j)
					dqf.copslq(i) = dqf_tmp.copslq(j)
					dqf.dipslq(i) = dqf_tmp.dipslq(j)
					dqf.ditslq(i) = dqf_tmp.ditslq(j)
					dqf.decslq(i) = dqf_tmp.decslq(j)
					dqf.pdpslq(i) = dqf_tmp.pdpslq(j)
					Exit For
				End If
			Next j
		Next i
	End Sub
	' - -------------------------- ------------------------------------------ -
	Sub fg1_legStilQuotaSecco(ByVal qf1 As dbquofon, Optional ByRef ritorno As Integer = 1)
		'********************************************************************************
		'
		Dim nomfilqof As String
		Dim valore As String = ""
		Dim ip(1) As Integer

		nomfilqof = fg1_nomfiltipquo_()
		Try
			Using leggiFile As New System.IO.StreamReader(nomfilqof)
				Dim LiniaDelFileLetto As String

				Do
					LiniaDelFileLetto = leggiFile.ReadLine
					'
					If VarBan.VarieBanali.recordfiledati(LiniaDelFileLetto, "NroTipQuo", valore, ip) = 1 Then
						qf1.nroslq = Val(valore)
					ElseIf VarBan.VarieBanali.recordfiledati(LiniaDelFileLetto, "PunCarattereTipo", valore, ip) = 1 Then
						qf1.pctslq(ip(0)) = Val(valore)
					ElseIf VarBan.VarieBanali.recordfiledati(LiniaDelFileLetto, "AltezzaTesto", valore, ip) = 1 Then
						qf1.altslq(ip(0)) = Val(valore)
					ElseIf VarBan.VarieBanali.recordfiledati(LiniaDelFileLetto, "ColoreTesto", valore, ip) = 1 Then
						qf1.cotslq(ip(0)) = Val(valore)
					ElseIf VarBan.VarieBanali.recordfiledati(LiniaDelFileLetto, "ColoreLineePallini", valore, ip) = 1 Then
						qf1.copslq(ip(0)) = Val(valore)
					ElseIf VarBan.VarieBanali.recordfiledati(LiniaDelFileLetto, "DiametroPallini", valore, ip) = 1 Then
						qf1.dipslq(ip(0)) = Val(valore)
					ElseIf VarBan.VarieBanali.recordfiledati(LiniaDelFileLetto, "DistanzaTestoQuota", valore, ip) = 1 Then
						qf1.ditslq(ip(0)) = Val(valore)
					ElseIf VarBan.VarieBanali.recordfiledati(LiniaDelFileLetto, "Decimali", valore, ip) = 1 Then
						qf1.decslq(ip(0)) = Val(valore)
					ElseIf VarBan.VarieBanali.recordfiledati(LiniaDelFileLetto, "Descrizione", valore, ip) = 1 Then
						qf1.desslq(ip(0)) = valore
					ElseIf VarBan.VarieBanali.recordfiledati(LiniaDelFileLetto, "PunDolmenplan", valore, ip) = 1 Then
						qf1.pdpslq(ip(0)) = Val(valore)
					End If
				Loop Until leggiFile.EndOfStream
				leggiFile.Close()
			End Using
		Catch ex As Exception
			' As with text styles, a failure leaves already parsed fields in qf1 and reports only
			' through ritorno.
			ritorno = 0
		End Try
	End Sub
	' - -------------------------- ------------------------------------------ -
	Sub fg1_salvaStiliQuota(ByRef ritorno As Integer)
		'*********************************************
		'
		Dim nomefilefont As String
		Dim i As Integer

		nomefilefont = fg1_nomfiltipquo_()
		ritorno = 1
		Try
			Using scriviFile As New System.IO.StreamWriter(nomefilefont)
				' The header is built with a different first argument than the text-style file.
				scriviFile.WriteLine(varieGest_cond.vg4_salvaFilePrimaRiga_("tipi-quote", "non_presente", 0))
				' Keys written here must match those tested in fg1_legStilQuotaSecco for the
				' values to load again.
				VarBan.VarieBanali.SalvaDatoFile(scriviFile, dqf.nroslq, "NroTipQuo ", "")
				For i = 0 To dqf.nroslq - 1
					VarBan.VarieBanali.SalvaDatoFile(scriviFile, dqf.pctslq(i), "PunCarattereTipo " & i, "")
					VarBan.VarieBanali.SalvaDatoFile(scriviFile, dqf.altslq(i), "AltezzaTesto " & i, "")
					VarBan.VarieBanali.SalvaDatoFile(scriviFile, dqf.cotslq(i), "ColoreTesto " & i, "")
					VarBan.VarieBanali.SalvaDatoFile(scriviFile, dqf.copslq(i), "ColoreLineePallini " & i, "")
					VarBan.VarieBanali.SalvaDatoFile(scriviFile, dqf.dipslq(i), "DiametroPallini " & i, "")
					VarBan.VarieBanali.SalvaDatoFile(scriviFile, dqf.ditslq(i), "DistanzaTestoQuota " & i, "")
					VarBan.VarieBanali.SalvaDatoFile(scriviFile, dqf.decslq(i), "Decimali " & i, "")
					VarBan.VarieBanali.SalvaDatoFile(scriviFile, dqf.desslq(i), "Descrizione " & i, "")
					VarBan.VarieBanali.SalvaDatoFile(scriviFile, dqf.pdpslq(i), "PunDolmenplan " & i, "")
				Next i
				scriviFile.Close()
			End Using
		Catch ex As Exception
			MsgBox("Errore in scrittura del file " & nomefilefont & Chr(13) & _
				   "Messaggio: " & ex.Message, MsgBoxStyle.Exclamation, "DOLMENWIN")
			ritorno = 0
		End Try
	End Sub
	' -------------------------------------------------------------------------
	Sub fg1_infoDatabase(ByVal dg1 As dbGrafico_cond, ByVal descrizione As String)
		'*************************************************************************
		Dim mess As String = ""

		' Each line pairs a count from dg1 with the DBG value for the same element kind, and lines
		' are separated by Chr(13).
		mess = "Coordinate  : " & dg1.nrcoor & " (" & dg1.DBG001 & ")" & Chr(13) & _
			   "Linee       : " & dg1.nrolin & " (" & dg1.DBG002 & ")" & Chr(13) & _
			   "Cerchi-Archi: " & dg1.nroarc & " (" & dg1.DBG003 & ")" & Chr(13) & _
			   "Testi       : " & dg1.nrotes & " (" & dg1.DBG004 & ")" & Chr(13) & _
			   "Quote       : " & dg1.nroquo & " (" & dg1.DBG005 & ")" & Chr(13) & _
			   "Polilinee   : " & dg1.pl1_nro & " (" & dg1.DBG006 & ")" & Chr(13) & _
			   "Linee spec. : " & dg1.sp1_nrolin & " (" & dg1.DBG008 & ")" & Chr(13) & _
			   "Archi spec. : " & dg1.sp1_nroarc & " (" & dg1.DBG009 & ")" & Chr(13) & _
			   "Testi spec. : " & dg1.sp1_nrotes & " (" & dg1.DBG010 & ")" & Chr(13) & _
			   "Livelli     : " & dg1.numliv & " (" & dg1.DBG011 & ")"

		' The descrizione argument becomes the message box title.
		MsgBox(mess, MsgBoxStyle.Information, descrizione)
	End Sub
	' -------------------------------------------------------------------------
End Module
