' Keeps the general material data of a Materiali08_dati (concrete class, steel type and their
' coefficients): it copies that data between instances, writes it as keyed records and reads it
' back from text files. Saving goes through m84_SalvaFile, which writes a first line and then the
' records from m84_SalvaDati. m84_LeggiFile passes each line to m84_LeggiDati, which matches it
' against the same keys, while m84_leggiMaterialiBase reads a separate key set. The class and
' steel type are held in memory as indices and translated to and from names by the m85_ lookups,
' which must stay in step with each other; m85_punclaDaRck_ picks a class index from a value by
' scanning the m85_rck_ table.
Imports System.IO
Imports p_calsez.VarBan.VarieBanali

Namespace materialiCA08_funzioniedati
Public Module module1
    ''' <summary>
    ''' Subtracted from each table entry in m85_punclaDaRck_, so a value a hair below an entry still
    ''' counts as reaching it.
    ''' </summary>
    Private Const NULLOLOC_generico As Double = 0.000001
    Private Const TITOLOLOC As String = "materialiCA08_funzioniedati"

    Public Const m81_fessura_w1 As Double = 0.2 'fessura con elementi dritti
    Public Const m81_fessura_w2 As Double = 0.3 'fessura con elementi dritti e barre molto ravvicinate
    Public Const m81_fessura_w3 As Double = 0.4 'fessura con elementi curvi (arconi in calcestruzzo)
    Public Const m81_fessura_MoltWm As Double = 1.7
    ''' <summary>
    ''' m85_IndiceClasse_ returns this for any unrecognised name, and m85_NomCla_ maps it back to
    ''' "Altra", so the "other" class survives a save and reload; m85_rck_ gives 0 for it.
    ''' </summary>
    Public Const m81_NROCLA As Integer = 17 'classe "Altra"
    ''' <summary>
    ''' m85_rck_ also returns this constant as the entry for class index 0.
    ''' </summary>
    Public Const m81_MOLEPS As Double = 100 'moltiplicatore epsilon_0 di calcolo al limite elastico (al posto dell'aumento di fcd per bassi eps 2/3/4/5/6)

    ''' <summary>
    ''' Copies dt1's general fields into dt2 one by one; both objects must exist, and dt2.m81_AccK
    ''' needs at least three slots because indices 0 to 2 are written. Fields not listed here keep
    ''' their values in dt2.
    ''' </summary>
    Public Sub m84_copiaDataBase(dt1 As Materiali08_dati, dt2 As Materiali08_dati)
        'copia solo i dati generali (in questa classe)
        dt2.m81_ambiente = dt1.m81_ambiente
        dt2.m81_alfa = dt1.m81_alfa
        dt2.m81_puncla = dt1.m81_puncla
        dt2.m81_ClAgammaC = dt1.m81_ClAgammaC
        dt2.m81_ClADes = dt1.m81_ClADes
        dt2.m81_ClAfck = dt1.m81_ClAfck
        dt2.m81_ClAec2 = dt1.m81_ClAec2
        dt2.m81_ClAecu = dt1.m81_ClAecu
        dt2.m81_alfacc = dt1.m81_alfacc
        dt2.m81_cmin = dt1.m81_cmin
        dt2.m81_TipAcc = dt1.m81_TipAcc
        dt2.m81_AcAgammaS = dt1.m81_AcAgammaS
        dt2.m81_AcADes = dt1.m81_AcADes
        dt2.m81_AcAfyk = dt1.m81_AcAfyk
        dt2.m81_AcAEs = dt1.m81_AcAEs
        dt2.m81_AcAEuk = dt1.m81_AcAEuk
        dt2.m81_AcAgammaS = dt1.m81_AcAgammaS
        dt2.m81_AcAomog = dt1.m81_AcAomog
        dt2.m81_AcASammTA = dt1.m81_AcASammTA
        ' m81_AccK has one slot per steel type index from m85_IndiceTipoAcciaio_: 0 for B450A, 1
        ' for B450C, 2 for any other.
        For i1 As Integer = 0 To 2
            dt2.m81_AccK(i1) = dt1.m81_AccK(i1)
        Next
    End Sub

    ''' <summary>
    ''' Reads a base-material file into dt1, one keyed record per line. Unknown keys are ignored,
    ''' and fields with no record keep their current values. Its keys differ from those of
    ''' m84_SalvaDati (for example "ACC_CA_Coefficiente_GammaS" instead of
    ''' "ALTRO_ACC_Coefficiente_GammaS"), so files written by m84_SalvaFile are read with
    ''' m84_LeggiFile. ritorno is 1 on success and 0 if opening or reading throws.
    ''' </summary>
    Public Sub m84_leggiMaterialiBase(dt1 As Materiali08_dati, nomfil As String, Optional ByRef ritorno As Integer = 1) ' dt su cui risalvare
        Dim tmpstr As String
        Dim vetnrocar(1) As Integer
        Dim tmp As String = ""
        tmpstr = ""
        ritorno = 1
        Try
            Using pf1 As New StreamReader(nomfil)
                ' The loop stops once ReadLine has returned Nothing at end of file.
                While tmp IsNot Nothing
                    tmp = pf1.ReadLine
                    ' The keys are tested in order and only the first match is applied to a line;
                    ' the class name becomes an index, and an unknown name becomes m81_NROCLA.
                    If recordfiledati(tmp, "CLS_Classe", tmpstr, vetnrocar) = 1 Then
                        dt1.m81_puncla = m85_IndiceClasse_(tmpstr)
                    ElseIf recordfiledati(tmp, "CLS_Coefficiente_GammaC", tmpstr, vetnrocar) = 1 Then
                        ' Val takes the leading number, accepts only '.' as decimal separator and
                        ' gives 0 when no number is present, so malformed text becomes 0 instead
                        ' of raising an error.
                        dt1.m81_ClAgammaC = Val(tmpstr)
                    ElseIf recordfiledati(tmp, "ALTRA_CLS_Descrizione_classe", tmpstr, vetnrocar) = 1 Then
                        dt1.m81_ClADes = tmpstr
                    ElseIf recordfiledati(tmp, "ALTRA_CLS_fck", tmpstr, vetnrocar) = 1 Then
                        dt1.m81_ClAfck = Val(tmpstr)
                    ElseIf recordfiledati(tmp, "ALTRA_CLS_Deformazione_Ec2", tmpstr, vetnrocar) = 1 Then
                        dt1.m81_ClAec2 = Val(tmpstr)
                    ElseIf recordfiledati(tmp, "ALTRA_CLS_Deformazione_Ecu", tmpstr, vetnrocar) = 1 Then
                        dt1.m81_ClAecu = Val(tmpstr)
                    ElseIf recordfiledati(tmp, "ACC_CA_Tipo", tmpstr, vetnrocar) = 1 Then
                        dt1.m81_TipAcc = m85_IndiceTipoAcciaio_(tmpstr)
                    ElseIf recordfiledati(tmp, "ACC_CA_Coefficiente_GammaS", tmpstr, vetnrocar) = 1 Then
                        dt1.m81_AcAgammaS = Val(tmpstr)
                    ElseIf recordfiledati(tmp, "ACC_CA_Rapporto_k_B450A", tmpstr, vetnrocar) = 1 Then
                        ' The B450A ratio goes to slot 0 and the B450C ratio to slot 1, matching
                        ' m85_IndiceTipoAcciaio_; "ALTRO_ACC_CA_k" fills slot 2 further down.
                        dt1.m81_AccK(0) = Val(tmpstr)
                    ElseIf recordfiledati(tmp, "ACC_CA_Rapporto_k_B450C", tmpstr, vetnrocar) = 1 Then
                        dt1.m81_AccK(1) = Val(tmpstr)
                    ElseIf recordfiledati(tmp, "ALTRO_ACC_CA_Descrizione", tmpstr, vetnrocar) = 1 Then
                        dt1.m81_AcADes = tmpstr
                    ElseIf recordfiledati(tmp, "ALTRO_ACC_CA_fyk", tmpstr, vetnrocar) = 1 Then
                        dt1.m81_AcAfyk = Val(tmpstr)
                    ElseIf recordfiledati(tmp, "ALTRO_ACC_CA_Deformazione_Euk", tmpstr, vetnrocar) = 1 Then
                        dt1.m81_AcAEuk = Val(tmpstr)
                    ElseIf recordfiledati(tmp, "ALTRO_ACC_CA_ModuloDiElasticita_E", tmpstr, vetnrocar) = 1 Then
                        dt1.m81_AcAEs = Val(tmpstr)
                    ElseIf recordfiledati(tmp, "ALTRO_ACC_CA_TensioneAmmissibile", tmpstr, vetnrocar) = 1 Then
                        dt1.m81_AcASammTA = Val(tmpstr)
                    ElseIf recordfiledati(tmp, "ALTRO_ACC_CA_k", tmpstr, vetnrocar) = 1 Then
                        dt1.m81_AccK(2) = Val(tmpstr)
                    End If
                End While
            End Using
        Catch ex As Exception
            ' Fields assigned before the exception keep their new values; only ritorno shows the
            ' failure.
            ritorno = 0
        End Try
    End Sub

    ''' <summary>
    ''' Overwrites nomfil (append is False) with primaRiga followed by the m84_SalvaDati records.
    ''' The handler covers only the opening of the writer: after On Error GoTo 0, errors while
    ''' writing go to the caller instead of L0. If opening fails, ritorno becomes 0 and a message
    ''' box names the file.
    ''' </summary>
    Public Sub m84_SalvaFile(dt1 As Materiali08_dati, nomfil As String, primaRiga As String, Optional ByRef ritorno As Integer = 1)
        ritorno = 1
        On Error GoTo L0
        ritorno = 1
        Dim myStreamWriter As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(nomfil, False)
        On Error GoTo 0
        myStreamWriter.WriteLine(primaRiga)
        m84_SalvaDati(dt1, myStreamWriter)
        myStreamWriter.Close()
        Exit Sub
L0:
        ritorno = 0
        ' Only a failed open reaches L0, so the writer is normally Nothing here and the check
        ' keeps Close from being called on it.
        If myStreamWriter IsNot Nothing Then myStreamWriter.Close()
        On Error GoTo 0
        MsgBox("File " & nomfil, MsgBoxStyle.Critical, "ERRORE DI SCRITTURA!")
    End Sub

    ''' <summary>
    ''' Writes one record per field through SalvaDatoFile, passing the value and then the key;
    ''' m84_LeggiDati recognises these keys. The class is written by name via m85_NomCla_, and
    ''' m84_LeggiDati turns it back into an index, while the steel type is written as its index. The
    ''' k values use the keys "ACC_Kappa 0" to "ACC_Kappa 2". The last two records come from dt1's
    ''' m82_ methods and have no branch in m84_LeggiDati, so they are not read back.
    ''' </summary>
    Public Sub m84_SalvaDati(dt1 As Materiali08_dati, pf1 As StreamWriter)
        Call SalvaDatoFile(pf1, CStr(dt1.m81_ambiente), "CondizioniAmbientali", "")
        Call SalvaDatoFile(pf1, CStr(dt1.m81_alfa), "Alfa_Termico", "")
        'calcestruzzo
        Call SalvaDatoFile(pf1, m85_NomCla_(dt1.m81_puncla), "CLS_nomcla", "")
        Call SalvaDatoFile(pf1, CStr(dt1.m81_ClAgammaC), "CLS_Coefficiente_GammaC", "")
        Call SalvaDatoFile(pf1, dt1.m81_ClADes, "ALTRA_CLS_Descrizione_classe", "")
        Call SalvaDatoFile(pf1, CStr(dt1.m81_ClAfck), "ALTRA_CLS_fck", "")
        Call SalvaDatoFile(pf1, CStr(dt1.m81_ClAec2), "ALTRA_CLS_Deformazione_Ec2", "")
        Call SalvaDatoFile(pf1, CStr(dt1.m81_ClAecu), "ALTRA_CLS_Deformazione_Ecu", "")
        Call SalvaDatoFile(pf1, CStr(dt1.m81_alfacc), "ALTRA_CLS_Alfa_cc", "")
        Call SalvaDatoFile(pf1, CStr(dt1.m81_cmin), "Rapporto_CCmin", "")
        'acciaio
        Call SalvaDatoFile(pf1, CStr(dt1.m81_TipAcc), "ACC_CA_Tipo", "")
        Call SalvaDatoFile(pf1, CStr(dt1.m81_AcAgammaS), "ALTRO_ACC_Coefficiente_GammaS", "")
        Call SalvaDatoFile(pf1, dt1.m81_AcADes, "ALTRO_ACC_Descrizione", "")
        Call SalvaDatoFile(pf1, CStr(dt1.m81_AcAfyk), "ALTRO_ACC_fyk", "")
        Call SalvaDatoFile(pf1, CStr(dt1.m81_AcAEs), "ALTRO_ACC_modulo_Es", "")
        Call SalvaDatoFile(pf1, CStr(dt1.m81_AccK(0)), "ACC_Kappa 0", "")
        Call SalvaDatoFile(pf1, CStr(dt1.m81_AccK(1)), "ACC_Kappa 1", "")
        Call SalvaDatoFile(pf1, CStr(dt1.m81_AccK(2)), "ACC_Kappa 2", "")
        Call SalvaDatoFile(pf1, CStr(dt1.m81_AcAEuk), "ALTRO_ACC_Euk", "")
        Call SalvaDatoFile(pf1, CStr(dt1.m81_AcAomog), "ALTRO_ACC_CoefOmogen", "")
        Call SalvaDatoFile(pf1, CStr(dt1.m81_AcASammTA), "ALTRO_ACC_SammTA", "")
        Call SalvaDatoFile(pf1, CStr(dt1.m82_fck_(-1)), "RD_CLS_fck", "")
        Call SalvaDatoFile(pf1, dt1.m82_DesCls_(), "RD_CLS_Descrizione_classe", "")
    End Sub

    ''' <summary>
    ''' Opens nomfil and passes every line to m84_LeggiDati, including the first line that
    ''' m84_SalvaFile writes; lines matching no key simply leave dt1 unchanged, because beccato is
    ''' not checked here. ritorno becomes 0 on an exception, and fields already read are kept.
    ''' </summary>
    Public Sub m84_LeggiFile(dt1 As Materiali08_dati, nomfil As String, Optional ByRef ritorno As Integer = 1)
        Dim tmp As String = ""
        ritorno = 1
        Try
            Using pf1 As New StreamReader(nomfil)
                While tmp IsNot Nothing
                    tmp = pf1.ReadLine
                    m84_LeggiDati(dt1, tmp)
                End While
            End Using
        Catch ex As Exception
            ritorno = 0
        End Try

    End Sub

    ''' <summary>
    ''' Applies one line to dt1 if it carries a known key and sets beccato to 1; otherwise dt1 is
    ''' unchanged and beccato is 0. The target field is handed to recordfiledatAssegna_ to fill,
    ''' which is why most branches have no body. The first key that matches, in the order below,
    ''' wins.
    ''' </summary>
    Public Sub m84_LeggiDati(dt1 As Materiali08_dati, riga As String, Optional ByRef beccato As Integer = 0)
        Dim nomear As String = ""
        Dim vnca(0) As Integer
        Dim punclaold As Integer

        If recordfiledatAssegna_(riga, dt1.m81_ambiente, "CondizioniAmbientali") = 1 Then
        ElseIf recordfiledatAssegna_(riga, dt1.m81_alfa, "Alfa_Termico") = 1 Then
        ElseIf recordfiledati(riga, "CLS_nomcla", nomear, vnca) = 1 Then
            ' A class name that is not recognised becomes m81_NROCLA.
            dt1.m81_puncla = m85_IndiceClasse_(nomear)
        ElseIf recordfiledatAssegna_(riga, dt1.m81_ClAgammaC, "CLS_Coefficiente_GammaC") = 1 Then
        ElseIf recordfiledatAssegna_(riga, dt1.m81_ClADes, "ALTRA_CLS_Descrizione_classe") = 1 Then
        ElseIf recordfiledatAssegna_(riga, dt1.m81_ClAfck, "ALTRA_CLS_fck") = 1 Then
        ElseIf recordfiledatAssegna_(riga, dt1.m81_ClAec2, "ALTRA_CLS_Deformazione_Ec2") = 1 Then
        ElseIf recordfiledatAssegna_(riga, dt1.m81_ClAecu, "ALTRA_CLS_Deformazione_Ecu") = 1 Then
        ElseIf recordfiledatAssegna_(riga, dt1.m81_alfacc, "ALTRA_CLS_Alfa_cc") = 1 Then
        ElseIf recordfiledatAssegna_(riga, dt1.m81_cmin, "Rapporto_CCmin") = 1 Then
        ElseIf recordfiledatAssegna_(riga, dt1.m81_TipAcc, "ACC_CA_Tipo") = 1 Then
        ElseIf recordfiledatAssegna_(riga, dt1.m81_AcAgammaS, "ALTRO_ACC_Coefficiente_GammaS") = 1 Then
        ElseIf recordfiledatAssegna_(riga, dt1.m81_AcADes, "ALTRO_ACC_Descrizione") = 1 Then
        ElseIf recordfiledatAssegna_(riga, dt1.m81_AcAfyk, "ALTRO_ACC_fyk") = 1 Then
        ElseIf recordfiledatAssegna_(riga, dt1.m81_AcAEs, "ALTRO_ACC_modulo_Es") = 1 Then
        ElseIf recordfiledati(riga, "ACC_Kappa", nomear, vnca) = 1 Then
            ' The slot is taken from vnca(0) as recordfiledati leaves it; with the three keys that
            ' m84_SalvaDati writes, it is 0, 1 or 2.
            dt1.m81_AccK(vnca(0)) = Val(nomear)
        ElseIf recordfiledatAssegna_(riga, dt1.m81_AcAEuk, "ALTRO_ACC_Euk") = 1 Then
        ElseIf recordfiledatAssegna_(riga, dt1.m81_AcAomog, "ALTRO_ACC_CoefOmogen") = 1 Then
        ElseIf recordfiledatAssegna_(riga, dt1.m81_AcASammTA, "ALTRO_ACC_SammTA") = 1 Then
        ElseIf recordfiledatAssegna_(riga, punclaold, "CLS_Classe") = 1 Then
            ' A "CLS_Classe" record holds an index in the m85_NomCl_old_ ordering; that index is
            ' turned into a name and then into the current index. Examples: 5 gives "C28/35-N08"
            ' and then 15, 7 gives "C35/45" and then 6, and anything above 15 gives "Altra" and
            ' then 17.
            dt1.m81_puncla = m85_IndiceClasse_(m85_NomCl_old_(punclaold))
        Else
            ' Leaving here keeps beccato from being set to 1 below.
            beccato = 0
            Exit Sub
        End If

        beccato = 1
    End Sub

    ''' <summary>
    ''' Returns the highest index from 0 to 14 whose m85_rck_ entry rck reaches. Trace for rck 300:
    ''' at i1 4 the value is not below 300 minus the tolerance, and at i1 5 it is below 370, so the
    ''' result is 4. A value of 320 also gives 4, anything under 150 gives 0, and 1050 or more gives
    ''' 14. Indices 15 and 16 are never returned.
    ''' </summary>
    Public Function m85_punclaDaRck_(rck As Double) As Integer
        Dim i1 As Integer
        Dim ittrov As Integer = 4

        ' Scans the ascending indices 1..14 of m85_rck_ and returns the last index whose entry rck
        ' has reached. The starting value 4 is always overwritten, because the loop runs at least once.
        For i1 = 1 To 14
            ittrov = i1
            ' Because of the tolerance, 299.9999995 counts as reaching 300.
            If rck < m85_rck_(ittrov) - NULLOLOC_generico Then
                ittrov = i1 - 1
                Exit For
            End If
        Next
        m85_punclaDaRck_ = ittrov

    End Function

    ''' <summary>
    ''' Standard names must match exactly. For indices 0 to 16 this is the inverse of m85_NomCla_,
    ''' and "Altra" maps to 17.
    ''' </summary>
    Public Function m85_IndiceClasse_(nomcla As String) As Integer
        'in nomcla la classe messa come stringa
        'in output la classe messa come numero

        If nomcla = "C8/10" Then
            m85_IndiceClasse_ = 0
        ElseIf nomcla = "C12/15" Then
            m85_IndiceClasse_ = 1
        ElseIf nomcla = "C16/20" Then
            m85_IndiceClasse_ = 2
        ElseIf nomcla = "C20/25" Then
            m85_IndiceClasse_ = 3
        ElseIf nomcla = "C25/30" Then
            m85_IndiceClasse_ = 4
        ElseIf nomcla = "C30/37" Then
            m85_IndiceClasse_ = 5
        ElseIf nomcla = "C35/45" Then
            m85_IndiceClasse_ = 6
        ElseIf nomcla = "C40/50" Then
            m85_IndiceClasse_ = 7
        ElseIf nomcla = "C45/55" Then
            m85_IndiceClasse_ = 8
        ElseIf nomcla = "C50/60" Then
            m85_IndiceClasse_ = 9
        ElseIf nomcla = "C55/67" Then
            m85_IndiceClasse_ = 10
        ElseIf nomcla = "C60/75" Then
            m85_IndiceClasse_ = 11
        ElseIf nomcla = "C70/85" Then
            m85_IndiceClasse_ = 12
        ElseIf nomcla = "C80/95" Then
            m85_IndiceClasse_ = 13
        ElseIf nomcla = "C90/105" Then
            m85_IndiceClasse_ = 14
        ElseIf InStr("C28/35-N08", nomcla) > 0 Then
            m85_IndiceClasse_ = 15
        ElseIf InStr("C32/40-N08", nomcla) > 0 Then
            m85_IndiceClasse_ = 16
        Else
            m85_IndiceClasse_ = m81_NROCLA
        End If
    End Function

    ''' <summary>
    ''' Gives the slot used for m81_TipAcc and m81_AccK; any other name, including "Altro" from
    ''' m85_NomAcc_, gives 2.
    ''' </summary>
    Public Function m85_IndiceTipoAcciaio_(nomacc As String) As Integer
        'acciaio=0 B450A
        'acciaio=1 B450C
        If nomacc = "B450A" Then
            m85_IndiceTipoAcciaio_ = 0
        ElseIf nomacc = "B450C" Then
            m85_IndiceTipoAcciaio_ = 1
        Else
            m85_IndiceTipoAcciaio_ = 2
        End If
    End Function

    ''' <summary>
    ''' Inverse of m85_IndiceClasse_; 17 (m81_NROCLA) and any other index outside 0 to 16 give
    ''' "Altra".
    ''' </summary>
    Public Function m85_NomCla_(pcla As Integer) As String
        'restituisce la stringa contenete il nome della classe richiesta
        If pcla = 0 Then
            m85_NomCla_ = "C8/10"
        ElseIf pcla = 1 Then
            m85_NomCla_ = "C12/15"
        ElseIf pcla = 2 Then
            m85_NomCla_ = "C16/20"
        ElseIf pcla = 3 Then
            m85_NomCla_ = "C20/25"
        ElseIf pcla = 4 Then
            m85_NomCla_ = "C25/30"
        ElseIf pcla = 5 Then
            m85_NomCla_ = "C30/37"
        ElseIf pcla = 6 Then
            m85_NomCla_ = "C35/45"
        ElseIf pcla = 7 Then
            m85_NomCla_ = "C40/50"
        ElseIf pcla = 8 Then
            m85_NomCla_ = "C45/55"
        ElseIf pcla = 9 Then
            m85_NomCla_ = "C50/60"
        ElseIf pcla = 10 Then
            m85_NomCla_ = "C55/67"
        ElseIf pcla = 11 Then
            m85_NomCla_ = "C60/75"
        ElseIf pcla = 12 Then
            m85_NomCla_ = "C70/85"
        ElseIf pcla = 13 Then
            m85_NomCla_ = "C80/95"
        ElseIf pcla = 14 Then
            m85_NomCla_ = "C90/105"
        ElseIf pcla = 15 Then
            m85_NomCla_ = "C28/35-N08"
        ElseIf pcla = 16 Then
            m85_NomCla_ = "C32/40-N08"
        Else
            m85_NomCla_ = "Altra"
        End If
    End Function

    ''' <summary>
    ''' Lists the same names in the index order of the "CLS_Classe" records read by m84_LeggiDati:
    ''' the N08 classes sit at 5 and 6, C30/37 is absent, and the later classes are shifted up by
    ''' one.
    ''' </summary>
    Public Function m85_NomCl_old_(pcla As Integer) As String
        'restituisce la stringa contenete il nome della classe richiesta
        If pcla = 0 Then
            m85_NomCl_old_ = "C8/10"
        ElseIf pcla = 1 Then
            m85_NomCl_old_ = "C12/15"
        ElseIf pcla = 2 Then
            m85_NomCl_old_ = "C16/20"
        ElseIf pcla = 3 Then
            m85_NomCl_old_ = "C20/25"
        ElseIf pcla = 4 Then
            m85_NomCl_old_ = "C25/30"
        ElseIf pcla = 5 Then
            m85_NomCl_old_ = "C28/35-N08"
        ElseIf pcla = 6 Then
            m85_NomCl_old_ = "C32/40-N08"
        ElseIf pcla = 7 Then
            m85_NomCl_old_ = "C35/45"
        ElseIf pcla = 8 Then
            m85_NomCl_old_ = "C40/50"
        ElseIf pcla = 9 Then
            m85_NomCl_old_ = "C45/55"
        ElseIf pcla = 10 Then
            m85_NomCl_old_ = "C50/60"
        ElseIf pcla = 11 Then
            m85_NomCl_old_ = "C55/67"
        ElseIf pcla = 12 Then
            m85_NomCl_old_ = "C60/75"
        ElseIf pcla = 13 Then
            m85_NomCl_old_ = "C70/85"
        ElseIf pcla = 14 Then
            m85_NomCl_old_ = "C80/95"
        ElseIf pcla = 15 Then
            m85_NomCl_old_ = "C90/105"
        Else
            m85_NomCl_old_ = "Altra"
        End If
    End Function

    ''' <summary>
    ''' Inverse of m85_IndiceTipoAcciaio_; any index other than 0 or 1 gives "Altro".
    ''' </summary>
    Public Function m85_NomAcc_(pacc As Integer) As String
        'restituisce la stringa contenete il nome dell'acciaio richiesto
        If pacc = 0 Then
            m85_NomAcc_ = "B450A"
        ElseIf pacc = 1 Then
            m85_NomAcc_ = "B450C"
        Else
            m85_NomAcc_ = "Altro"
        End If
    End Function

    ''' <summary>
    ''' Entries 1 to 14 rise with the index, which the scan in m85_punclaDaRck_ depends on. Entries
    ''' 15 and 16 fall outside that order and outside the scan, and any unlisted index gives 0.
    ''' </summary>
    Public Function m85_rck_(pcla As Integer) As Double
        If pcla = 0 Then
            m85_rck_ = m81_MOLEPS
        ElseIf pcla = 1 Then
            m85_rck_ = 150
        ElseIf pcla = 2 Then
            m85_rck_ = 200
        ElseIf pcla = 3 Then
            m85_rck_ = 250
        ElseIf pcla = 4 Then
            m85_rck_ = 300
        ElseIf pcla = 5 Then
            m85_rck_ = 370
        ElseIf pcla = 6 Then
            m85_rck_ = 450
        ElseIf pcla = 7 Then
            m85_rck_ = 500
        ElseIf pcla = 8 Then
            m85_rck_ = 550
        ElseIf pcla = 9 Then
            m85_rck_ = 600
        ElseIf pcla = 10 Then
            m85_rck_ = 670
        ElseIf pcla = 11 Then
            m85_rck_ = 750
        ElseIf pcla = 12 Then
            m85_rck_ = 850
        ElseIf pcla = 13 Then
            m85_rck_ = 950
        ElseIf pcla = 14 Then
            m85_rck_ = 1050
        ElseIf pcla = 15 Then
            m85_rck_ = 350
        ElseIf pcla = 16 Then
            m85_rck_ = 400
        Else
            m85_rck_ = 0
        End If
    End Function

End Module
End Namespace
