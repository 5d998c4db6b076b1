' Writes the plain-text verification report for a reinforced concrete column to a file, and keeps
' the numbered warning messages that report rows can raise. creaRelazione runs the whole report:
' it clears the message flags, writes the header, materials, load cases, sections and members,
' then the check tables, passing each row to a relaz* routine that formats one member. When a
' check fails, a row routine calls rl2_attivamessaggio, which sets a shared flag and appends the
' message number to the row. At the end, rl2_aggiungimessaggi prints the text of every flagged
' message and sets rl1_verificato. Small helpers convert the three serviceability combinations and
' the two bending axes between indices, labels and keys.
Option Strict Off
Option Explicit On

Imports System.IO

Partial Module Module1

    ''' <summary>
    ''' Slot of message 10 in rl4_messag; rl2_messaggiInizializza fills that slot through this
    ''' constant, while every other slot uses a literal index.
    ''' </summary>
    Public Const DIM025 As Integer = 10

    ' Messaggi dati

    Public Sub creaRelazione(nomfil As String, Optional ByRef ritorno As Integer = 1)

        ' ritorno is written only after the results check. With no solutions the routine warns and
        ' returns without touching it, so a caller's variable keeps its old value. It becomes 1
        ' once writing starts and 0 if any exception occurs while the file is written.
        Dim ta As Integer
        Dim sig As Integer
        Dim a As Integer

        ' aste first builds the member-name list for the header, then is reused as the line buffer
        ' for every material and stress line.
        Dim aste As String = ""

        ' Controllo presenza risultati
        If po1_nrosol = 0 Then
            MsgBox("Risultati non presenti.", MsgBoxStyle.Exclamation, p_gest.gest.Gestionale.ge2_TITOLOPROG)
            Exit Sub
        End If
        ritorno = 1

        ' Clearing flags left by an earlier report means only checks failing in this run reach the
        ' closing message list. It clears only up to rl4_nromsg, so rl2_messaggiInizializza must
        ' already have run.
        rl2_messaggiAnnulla()

        Try

            ' Apertura file
            Using sw As New StreamWriter(nomfil)

                sw.WriteLine(frm.formatta.testoformattato_("VERIFICA PILASTRO IN CEMENTO ARMATO", 80, 1, 0, ""))

                ' Intestazione
                sw.WriteLine()
                sw.WriteLine("Nome pilastro      : " & p3d.despil & "  (ID=" & p3d.ID_ele & ")")

                ' The first name has no separator; later names are joined with "; " where ataBas
                ' is 1 and with "-" otherwise. Example: names P1, P2, P3 with ataBas(1)=0 and
                ' ataBas(2)=1 give "P1-P2; P3". With nroate 0 the list stays empty.
                For ta = 0 To p3d.nroate - 1
                    If ta = 0 Then
                        aste = p3d.nomata(ta)
                    Else
                        If p3d.ataBas(ta) = 1 Then
                            aste &= "; " & p3d.nomata(ta)
                        Else
                            aste &= "-" & p3d.nomata(ta)
                        End If
                    End If
                Next ta

                sw.WriteLine("Aste               : " & aste)
                sw.WriteLine("Metodo di verifica : stati limite - NTC18 (q=" & p3d.qsism & " ; muphi=" & Math.Round(p3d.muphi, 2) & ") ->")
                ' The ductility class is printed only when nr1_zonasismica is 1: duttilita 0
                ' prints low with hierarchy, 1 prints high, and any other value prints low without
                ' hierarchy.
                If nr1_zonasismica = 1 Then
                    If nr1_duttilita = 0 Then
                        sw.WriteLine("Duttilita'         : bassa con gerarchia.")
                    ElseIf nr1_duttilita = 1 Then
                        sw.WriteLine("Duttilita'         : alta.")
                    Else
                        sw.WriteLine("Duttilita'         : bassa senza gerarchia.")
                    End If
                Else
                    sw.WriteLine("Duttilita'         : non prevista.")
                End If

                sw.WriteLine("Unita' di misura   : cm; daN; daN/cm; daNcm; daN/cm2; deform. %; 1/r " & Chr(137) & "(permille)")
                sw.WriteLine("Unita' particolari : fessure [Wk]:mm - ferri:mm e cm2 - sezioni:cm e derivate.")

                ' The two cover values are printed as stored, without rounding.
                sw.WriteLine("Copriferri (assi)  : longitudinali= " & pr1.VuteD(24) & " ; staffe= " & pr1.VuteD(23))

                ' The flag value 1 selects the wording where the additional moment N*ei is added
                ' on top of the minimum; any other value prints the single Max(e0;ei) rule.
                If pr1.VuteI(110) = 1 Then
                    sw.WriteLine("Imperfezioni       : M minimo = N * e0 ; M aggiunto = N * ei")
                Else
                    sw.WriteLine("Imperfezioni       : M minimo = N * Max(e0;ei)")
                End If

                If nr1_metInstabilita = 0 Then
                    sw.WriteLine("Instabilita'       : snellezza limite [EC2 5.8.3.1]")
                ElseIf nr1_metInstabilita = 1 Then
                    sw.WriteLine("Instabilita'       : rigidezza nominale [EC2 5.8.7]; fief=" & sn0_FiEff)
                Else
                    sw.WriteLine("Instabilita'       : curvatura nominale [EC2 5.8.8]; c=10 nbal=0.4 fief=" & sn0_FiEff)
                End If

                ' The required-ductility line is skipped when VuteD(115) is within 1e-7 of 1, so a
                ' multiplier of exactly 1, or 1 with rounding noise, is not reported.
                If Math.Abs(pr1.VuteD(115) - 1) > 0.0000001 Then
                    ' Duttilita richiesta
                    sw.WriteLine("Duttilita'richiesta: (7.4.29) coefficiente moltiplicatore = " & pr1.VuteD(115))
                End If

                ' Materiali
                sw.WriteLine()
                sw.WriteLine(frm.formatta.testoformattato_("MATERIALI", 80, 1, 0, ""))
                sw.WriteLine()
                aste = "CLS    : "
                aste &= mt1.m82_DesCls_()
                aste &= "; Rck=" & Math.Round(mt1.m82_rck_(-1), 1)
                aste &= "; fck=" & Math.Round(mt1.m82_fck_(-1), 1)
                aste &= "; fctk=" & Math.Round(mt1.m82_fctk_(), 2)
                aste &= "; fctm=" & Math.Round(mt1.m82_fctm_(), 2)
                aste &= "; Ecm=" & Math.Round(mt1.m82_ecm_(), 0) & ";"
                sw.WriteLine(aste)

                ' Continuation lines start with nine spaces so they line up under the text that
                ' follows "CLS    : ".
                aste = "         "
                aste &= "gc=" & mt1.m82_gammac_()
                aste &= "; fcd=" & Math.Round(mt1.m82_fcd_(), 1)
                aste &= "; fbd=" & Math.Round(mt1.m82_fbd_(), 2)
                aste &= "; fctd=" & Math.Round(mt1.m82_fctd_(), 2)
                ' Ultimate strains are multiplied by 100 to match the "deform. %" unit in the
                ' header; for example, 0.0035 prints as 0.35%.
                aste &= "; Ecu=" & mt1.m82_ecu_() * 100 & "%"
                sw.WriteLine(aste)
                aste = "ACCIAIO: "
                aste &= mt1.m82_DesAcc_()
                aste &= "; ftk=" & Math.Round(mt1.m82_ftk_(), 1)
                aste &= "; fyk=" & Math.Round(mt1.m82_fyk_(), 1)
                aste &= "; Es=" & Math.Round(mt1.m82_esacc_(), 0) & ";"
                sw.WriteLine(aste)
                aste = "         "
                aste &= "gs=" & mt1.m82_gsacc_()
                aste &= "; fyd=" & Math.Round(mt1.m82_fyd_(), 1)
                aste &= "; ftd=" & Math.Round(mt1.m82_ftd_(), 1)
                aste &= "; fud=" & Math.Round(mt1.m82_fud_(), 1)
                aste &= "; Eud=" & mt1.m82_eudacc_() * 100 & "%"
                sw.WriteLine(aste)

                sw.WriteLine()
                sw.WriteLine(frm.formatta.testoformattato_("TENSIONI MASSIME IN ESERCIZIO", 80, 1, 0, ""))
                sw.WriteLine()
                aste = "GRUPPO : "
                aste &= mt1.m82_AmbienDes_() & "."
                sw.WriteLine(aste)
                aste = "CLS    : "
                aste &= "Scls(rara)=" & Math.Round(mt1.m82_SammClsRara_(), 1)
                aste &= "; Scls(quasi permanente)=" & Math.Round(mt1.m82_SammClsQp_(), 1)
                aste &= "; fbd(esercizio)=" & Math.Round(mt1.m82_fbdese_(), 2)
                sw.WriteLine(aste)
                aste = "ACCIAIO: "
                aste &= "Sacc(rara)=" & Math.Round(mt1.m82_SammAccRara_(), 1)
                aste &= "; Coeff.Omogeneizzazione=" & Math.Round(mt1.m82_omog_(), 2)
                sw.WriteLine(aste)

                ' This cracking-limits line, the FESSURAZIONE section and the extra St cls column
                ' in the serviceability tables all appear only when VuteI(111) is 1.
                If pr1.VuteI(111) = 1 Then
                    aste = "FESSURE: Wdmax(fre.)=" & Math.Round(mt1.m82_WdFrequenteMax_(), 3)
                    aste &= "; Wdmax(q.p.)=" & Math.Round(mt1.m82_WdQPMax_(), 3)
                    aste &= "; St(aper.fess.)=" & Math.Round(mt1.m82_stff_(), 2) & " [4.1.2.2.4]."
                    sw.WriteLine(aste)
                End If

                ' Casi di carico
                sw.WriteLine()
                sw.WriteLine(frm.formatta.testoformattato_("CASI DI CARICO", 80, 1, 0, ""))
                sw.WriteLine()
                sw.WriteLine("Nome|   Descrizione       |Tipo          |Ses|")
                ' Each load case adds one row through relazDescrizioneCaso; the "<-" line closes
                ' the table.
                For ta = 0 To pcs_nrocas - 1
                    relazDescrizioneCaso(sw, ta)
                Next ta
                sw.WriteLine("<-")

                ' Sezioni utilizzate
                sw.WriteLine(frm.formatta.testoformattato_("SEZIONI UTILIZZATE", 80, 1, 0, ""))
                sw.WriteLine()

                ' A section is described only if sg7_sezioneUtilizzata_ reports it as used for
                ' index ta with second argument 0.
                For ta = 0 To pi3_nrosez - 1
                    If SezioniGenerali.sg7_sezioneUtilizzata_(ta, 0) Then
                        relazDescrizioneSezione(sw, ta)
                    End If
                Next ta

                ' Descrizione aste
                sw.WriteLine()
                sw.WriteLine(frm.formatta.testoformattato_("DESCRIZIONE ASTE E ARMATURA LONGITUDINALE", 80, 1, 0, ""))
                sw.WriteLine()
                sw.WriteLine("As Se|e0z |e0y |eiz |eiy |Lassi Lnet  Lcr.I Lcr.S| Af    % arm                 |")

                For ta = 0 To pi2_nroast - 1
                    relazDescrizioneAsta(sw, ta)
                Next ta

                ' The hierarchy block is written only when nr2_gerarchiaSI_ returns 1. The same
                ' test later selects the shear header that carries the hierarchy VEd column.
                If nr2_gerarchiaSI_() = 1 Then

                    ' Gerarchia
                    sw.WriteLine()
                    sw.WriteLine(frm.formatta.testoformattato_("GERARCHIA DELLE RESISTENZE", 80, 1, 0, ""))
                    sw.WriteLine()
                    sw.WriteLine("MOMENTI ULTIMI MINIMI (CASI SISMICI):")
                    sw.WriteLine("Asta  | caso   Myu- min | caso   Myu+ min | caso   Mzu- min | caso   Mzu+ min |")
                    For ta = 0 To pi2_nroast - 1
                        ' Step 2 visits only sig 0 and 2, so the minimum and full ultimate-moment
                        ' tables cover the two end fields of each member. The bending, shear and
                        ' serviceability loops further down visit 0, 1 and 2.
                        For sig = 0 To 2 Step 2
                            relazMomUltimiCampoMin(sw, ta, sig)
                        Next sig
                    Next ta
                    sw.WriteLine()

                    'Stampa momenti
                    If My.Forms.Principale.relMultEst_c.Checked Then
                        sw.WriteLine("MOMENTI ULTIMI COMPLETI (CASI SISMICI):")
                        sw.WriteLine("Asta  | caso |  Myu-     |  Myu+     |  Mzu-     |  Mzu+     |")
                        For ta = 0 To pi2_nroast - 1
                            For sig = 0 To 2 Step 2
                                relazMomUltimiCampoTot(sw, ta, sig)
                            Next sig
                        Next ta
                        sw.WriteLine()
                    End If

                    ' nr1_muCima other than 0 only changes the heading, noting a zero ultimate
                    ' moment at the top of the last member; the rows come from relazTagliGerAsta
                    ' either way.
                    If nr1_muCima = 0 Then
                        sw.WriteLine("TAGLI GERARCHIA:")
                    Else
                        sw.WriteLine("TAGLI GERARCHIA (M ultimo in testa all'ultima asta=0) :")
                    End If

                    sw.WriteLine("As| Lp  | caso   VEyd-   | caso   VEyd+   | caso   VEzd-   | caso   VEzd+   |")
                    For ta = 0 To pi2_nroast - 1
                        relazTagliGerAsta(sw, ta)
                    Next ta

                End If

                sw.WriteLine()
                sw.WriteLine(frm.formatta.testoformattato_("VERIFICHE ALLO STATO LIMITE ULTIMO", 80, 1, 0, ""))
                sw.WriteLine()

                ' The two flags give four heading variants; when both return 1 the heading names
                ' both effects.
                If attivaimperfezioni_(-1) = 1 And attivaSecondOrdine_(-1) = 1 Then
                    sw.WriteLine("PRESSO-FLESSIONE (inclusi imperfezioni e second'ordine):")
                ElseIf attivaimperfezioni_(-1) = 1 Then
                    sw.WriteLine("PRESSO-FLESSIONE (incluse le imperfezioni):")
                ElseIf attivaSecondOrdine_(-1) = 1 Then
                    sw.WriteLine("PRESSO-FLESSIONE (incluso second'ordine):")
                Else
                    sw.WriteLine("PRESSO-FLESSIONE:")
                End If

                sw.WriteLine("Asta Caso |  NEd   |  MEyd        |  MEzd        |E cls| Scls |E acc| Sacc |VE|")

                For ta = 0 To pi2_nroast - 1
                    For sig = 0 To 2
                        relazFlessioneCampo(sw, ta, sig)
                    Next sig
                Next ta

                ' The stability method uses the same selector as the header description: 0 gives
                ' limit slenderness, 1 gives nominal stiffness, and any other value gives nominal
                ' curvature.
                If nr1_metInstabilita = 0 Then
                    ' Snellezze limite
                    For a = 0 To 1
                        sw.WriteLine()
                        ' Each instability table is repeated for a=0 (Y) and a=1 (Z). The
                        ' lower-case axis letter from asseCarattere_ with False builds column
                        ' names such as "MEyd inf".
                        sw.WriteLine("SNELLEZZA LIMITE " & asseCarattere_(a, True) & " [EC2 5.8.3.1]:")
                        sw.WriteLine("Asta Caso |  NEd    |ME" & asseCarattere_(a, False) & "d inf|ME" & asseCarattere_(a, False) & "d sup| l0  |  A |  B |  C | nu  |L lim|Lambd|VE|")

                        For ta = 0 To pi2_nroast - 1
                            relazSnellezzaAsta(sw, ta, a)
                        Next ta
                    Next a

                ElseIf nr1_metInstabilita = 1 Then
                    ' Rigidezza nominale
                    For a = 0 To 1
                        sw.WriteLine()
                        sw.WriteLine("INSTABILITA' - RIGIDEZZA NOMINALE " & asseCarattere_(a, True) & " [EC2 5.8.7]:")
                        sw.WriteLine("Asta| Caso |   NB    | l0  |  Jn    |Jcls/Jn|  Mcal   |  M0Ed   |  MEd    | nu |")

                        For ta = 0 To pi2_nroast - 1
                            relazRigidezzaNominale(sw, ta, a)
                        Next ta
                    Next a
                Else
                    ' Curvatura nominale
                    For a = 0 To 1
                        sw.WriteLine()
                        sw.WriteLine("INSTABILITA' - CURVATURA NOMINALE " & asseCarattere_(a, True) & " [EC2 5.8.8]:")
                        sw.WriteLine("Asta| Caso | d  | l0  | Kfi | Kr  | 1/r | e2  |  Mcal  |  M0Ed  |  MEd    | nu |")

                        For ta = 0 To pi2_nroast - 1
                            relazCurvaturaNominale(sw, ta, a)
                        Next ta
                    Next a


                End If

                For a = 0 To 1

                    sw.WriteLine()
                    sw.WriteLine("TAGLIO " & asseCarattere_(a, True) & ":")

                    ' The shear tables repeat for both axes; each member gets rows for fields 0, 1
                    ' and 2.
                    If nr2_gerarchiaSI_() = 1 Then
                        sw.WriteLine("Asta| Caso | VEd    VEd ger. | VRd      VRsd     VRcd   | Asw | s  |ctgT|VE|")
                    Else
                        sw.WriteLine("Asta| Caso | VEd    | VRd      VRsd     VRcd   | Asw | s  |ctgT|VE|")
                    End If
                    For ta = 0 To pi2_nroast - 1
                        For sig = 0 To 2
                            relazTaglioCampo(sw, ta, sig, a)
                        Next sig
                    Next ta

                Next a

                ' Zona sismica
                If nr1_zonasismica = 1 Then
                    ' The axial-load limit table appears only when nr1_zonasismica is 1; the
                    ' percentage in its heading comes from nr2_moltSigmaMaxCompSLU_(-1).
                    sw.WriteLine()
                    sw.WriteLine("NEd LIMITE (NEd < Nmax , Nmax=" & nr2_moltSigmaMaxCompSLU_(-1) & "% di Ncls ; Ncls=fcd*Ac) [7.4.4.2.2.1]:")
                    sw.WriteLine("Asta  | Caso |  NEd     |  Nmax    |  Ncls    |% Ncls|VE|")

                    For ta = 0 To pi2_nroast - 1
                        relazNmaxAsta(sw, ta)
                    Next ta

                End If

                ' Fessurazione
                If pr1.VuteI(111) = 1 Then

                    sw.WriteLine()
                    sw.WriteLine(frm.formatta.testoformattato_("FESSURAZIONE", 80, 1, 0, ""))
                    sw.WriteLine()
                    sw.WriteLine("    |ferri         | Sacc massime consentite  |")

                    sw.WriteLine("Asta|distanza  | Ø | rare   |freq.   | q.p.   |")

                    For ta = 0 To pi2_nroast - 1
                        relazFessurazione(sw, ta)
                    Next ta

                End If

                sw.WriteLine()
                sw.WriteLine(frm.formatta.testoformattato_("VERIFICHE ALLO STATO LIMITE DI ESERCIZIO", 80, 1, 0, ""))

                ' Index a runs over the three serviceability combinations. esercizioDescrizine_
                ' gives the upper-case table title, and esercizioTipo_ gives the key ("rara",
                ' "freq", "qperm") passed to the row routine.
                For a = 0 To 2

                    sw.WriteLine()
                    sw.WriteLine(esercizioDescrizine_(a, True) & ":")

                    If pr1.VuteI(111) = 0 Then
                        sw.WriteLine("Asta| Caso |  NEd     |  MEyd    |  MEzd    | Scls | Sacc  |VE|")
                    Else
                        sw.WriteLine("Asta| Caso |  NEd     |  MEyd    |  MEzd    | Scls | Sacc  |St cls|VE|")
                    End If

                    For ta = 0 To pi2_nroast - 1
                        For sig = 0 To 2
                            relazEsercizioCampo(sw, ta, sig, esercizioTipo_(a))
                        Next sig
                    Next ta
                Next a

                ' Stampa messaggi
                rl2_aggiungimessaggi(sw)

                sw.Close()

            End Using


        Catch ex As Exception
            ' Any exception raised while opening or writing the file lands here. The user sees the
            ' file name and the exception text, and ritorno is set to 0.
            MsgBox("Errore in scrittura del file " & nomfil & vbCr & "Messaggio: " & ex.Message, MsgBoxStyle.Exclamation, p_gest.gest.Gestionale.ge2_TITOLOPROG)
            ritorno = 0
        End Try

    End Sub

    ''' <summary>
    ''' Appends the message number to the row and raises its flag. Str puts a leading space before a
    ''' non-negative number, so "...NO|" becomes "...NO| 13". The flag makes rl2_aggiungimessaggi
    ''' print that message's text at the end.
    ''' </summary>
    Public Sub rl2_attivamessaggio(ByRef riga As String, punmsg As Integer)

        riga &= Str(punmsg)
        rl1_msgatt(punmsg) = True

    End Sub


    ''' <summary>
    ''' Fills slots 1 to 15, leaves slot 0 unused and sets rl4_nromsg to 15. rl2_messaggiAnnulla and
    ''' rl2_aggiungimessaggi loop from 1 to rl4_nromsg, so they do nothing until this has run.
    ''' </summary>
    Public Sub rl2_messaggiInizializza()
        rl4_messag(1) = "1) Verifica presso-flessionale a SLU non soddisfatta [4.1.2.3.4.2]."
        rl4_messag(2) = "2) Dimensione minima della sezione trasversale non sufficiente [7.4.6.1.2]."
        rl4_messag(3) = "3) Armatura longitudinale insufficiente [7.4.6.2.2]."
        rl4_messag(4) = "4) Armatura longitudinale eccessiva [7.4.6.2.2]."
        rl4_messag(5) = "5) Armatura longitudinale insufficiente [4.1.6.1.2]."
        rl4_messag(6) = "6) Armatura longitudinale eccessiva [4.1.6.1.2]."
        rl4_messag(7) = "7) Verifica a taglio non soddisfatta [4.1.2.1.3.2]."
        rl4_messag(8) = "8) Lunghezza zona critica inferiore insufficiente [7.4.6.1.2]."
        rl4_messag(9) = "9) Lunghezza zona critica superiore insufficiente [7.4.6.1.2]."
        rl4_messag(DIM025) = "10) Passo staffe insufficiente [4.1.6.1.2]."
        rl4_messag(11) = "11) Passo staffe insufficiente [7.4.6.2.2]."
        rl4_messag(12) = "12) Sollecitazione di sola compressione eccessiva [7.4.4.2.2.1]."
        rl4_messag(13) = "13) Snellezza eccessiva [4.1.2.1.7.2]."
        rl4_messag(14) = "14) Tensione in esercizio eccessiva [4.1.2.2.5]."
        rl4_messag(15) = "15) Verifica a fessurazione: tensione di trazione nel CLS eccessiva  [tabelle C4.1.II e C4.1.III]."

        rl4_nromsg = 15
    End Sub

    ''' <summary>
    ''' Only flags 1 through rl4_nromsg are cleared; slot 0 is left as it is.
    ''' </summary>
    Public Sub rl2_messaggiAnnulla()
        Dim a As Integer
        For a = 1 To rl4_nromsg
            rl1_msgatt(a) = False
        Next a
    End Sub

    ''' <summary>
    ''' rl1_verificato starts at 1, and the first raised flag found sets it to 0 and ends the scan.
    ''' With no flag raised, the routine returns before writing, so the report has no MESSAGGI
    ''' section. Otherwise it writes the heading and then each flagged message in numeric order.
    ''' </summary>
    Public Sub rl2_aggiungimessaggi(pf1 As System.IO.StreamWriter)

        Dim nonverif As Boolean
        Dim a As Integer

        ' Nessun msg
        rl1_verificato = 1
        nonverif = False
        For a = 1 To rl4_nromsg
            If rl1_msgatt(a) Then
                nonverif = True
                rl1_verificato = 0
                Exit For
            End If
        Next a
        If nonverif = False Then Exit Sub

        pf1.WriteLine()
        pf1.WriteLine(frm.formatta.testoformattato_("MESSAGGI", 80, 1, 0, ""))
        pf1.WriteLine()

        For a = 1 To rl4_nromsg
            If rl1_msgatt(a) Then pf1.WriteLine(rl4_messag(a))
        Next a

    End Sub

    ''' <summary>
    ''' Index 0 gives RARE, 1 gives FREQUENTI, and any other value gives QUASI PERMANENTI; the title
    ''' is lower-cased when maiuscolo is False.
    ''' </summary>
    Public Function esercizioDescrizine_(punese As Integer, Optional maiuscolo As Boolean = True) As String

        If punese = 0 Then
            esercizioDescrizine_ = "RARE"
        ElseIf punese = 1 Then
            esercizioDescrizine_ = "FREQUENTI"
        Else
            esercizioDescrizine_ = "QUASI PERMANENTI"
        End If
        If Not (maiuscolo) Then esercizioDescrizine_ = LCase(esercizioDescrizine_)

    End Function

    ''' <summary>
    ''' Uses the same index mapping as esercizioDescrizine_, but returns the short key that the
    ''' serviceability row routine receives.
    ''' </summary>
    Public Function esercizioTipo_(punese As Integer) As String

        If punese = 0 Then
            esercizioTipo_ = "rara"
        ElseIf punese = 1 Then
            esercizioTipo_ = "freq"
        Else
            esercizioTipo_ = "qperm"
        End If

    End Function

    ''' <summary>
    ''' Reverses esercizioTipo_, so esercizioPunver_(esercizioTipo_(n)) returns n for 0, 1 and 2.
    ''' Any unknown key, including one in different case, maps to 2.
    ''' </summary>
    Public Function esercizioPunver_(tver As String) As Integer

        If tver = "rara" Then
            esercizioPunver_ = 0
        ElseIf tver = "freq" Then
            esercizioPunver_ = 1
        Else
            esercizioPunver_ = 2
        End If
    End Function

    ''' <summary>
    ''' Index 0 gives "Y" and every other index gives "Z"; the letter is lower-cased when maiuscolo
    ''' is False.
    ''' </summary>
    Public Function asseCarattere_(punass As Integer, Optional maiuscolo As Boolean = True) As String
        If punass = 0 Then
            asseCarattere_ = "Y"
        Else
            asseCarattere_ = "Z"
        End If
        If Not (maiuscolo) Then asseCarattere_ = LCase(asseCarattere_)

    End Function

#Region "relazioni - snellezza"

    ''' <summary>
    ''' Writes one row of the limit-slenderness table for member punast about axis punass.
    ''' sn1_punsol_ picks the governing solution; when it returns -1, the row holds only the member
    ''' number and a note.
    ''' </summary>
    Public Sub relazSnellezzaAsta(pf1 As System.IO.StreamWriter, punast As Integer, punass As Integer)

        Dim punsol As Integer
        Dim stringa As String

        Dim NMIN As Double
        Dim M1 As Double
        Dim M2 As Double

        ' Ricerca sollecitazione
        punsol = sn1_punsol_(punass, punast, -1)

        stringa = frm.formatta.formatta2_(punast + 1, "(FD_03)(NP_1)(SC_|)", 1)

        If punsol = -1 Then
            stringa &= "sollecitazioni e/o risultati assenti"
            pf1.WriteLine(stringa)
            Exit Sub
        End If

        ' The load-case name and the 1-based section number identify which solution governs the
        ' row.
        stringa &= frm.formatta.formatta2_(pcs_nom3d(po1_puncas(punsol)), "(FD_03)(NP_1)(SC_-)", 1)
        stringa &= frm.formatta.formatta2_(po1_punses(punsol) + 1, "(FD_02)(NP_1)(SC_|)", 1)

        NMIN = po2_NminPunsol_(punsol)
        ' Component punass+4 selects the moment about the requested axis. The second argument, 0
        ' or 2, gives the values printed in the "inf" and "sup" columns.
        M1 = po2_sollecDaIndice_(punsol, 0, punass + 4, 0, 0)
        M2 = po2_sollecDaIndice_(punsol, 2, punass + 4, 0, 0)

        stringa &= frm.formatta.formatta2_(NMIN, "(FD_09)(DV_01)(SC_|)", 1)
        stringa &= frm.formatta.formatta2_(M1, "(FD_08)(DV_01)(SC_|)", 1)
        stringa &= frm.formatta.formatta2_(M2, "(FD_08)(DV_01)(SC_|)", 1)
        stringa &= frm.formatta.formatta2_(lungInstAsta_(punast, punass), "(FD_05)(DV_01)(SC_|)", 1)
        ' Column A prints VuteD(89), which is the same for every member. Column B varies by member
        ' (sn1_BB), and column C varies by axis and solution (sn1_CI).
        stringa &= frm.formatta.formatta2_(pr1.VuteD(89), "(FD_04)(DV_03)(SC_|)", 1)
        stringa &= frm.formatta.formatta2_(sn1_BB(punast), "(FD_04)(DV_03)(SC_|)", 1)
        stringa &= frm.formatta.formatta2_(sn1_CI(punass, punsol), "(FD_04)(DV_03)(SC_|)", 1)
        stringa &= frm.formatta.formatta2_(sn0_nu(punsol), "(FD_05)(DV_03)(SC_|)", 1)
        stringa &= frm.formatta.formatta2_(sn1_lamlim(punass, punsol), "(FD_05)(DV_02)(SC_|)", 1)
        stringa &= frm.formatta.formatta2_(sn0_lambda(punass, punast), "(FD_05)(DV_02)(SC_|)", 1)
        ' The check passes when lambda does not exceed the limit, so equal values pass. A failing
        ' row gets "NO|" followed by the number of message 13.
        If sn0_lambda(punass, punast) > sn1_lamlim(punass, punsol) Then
            stringa &= "NO|"
            rl2_attivamessaggio(stringa, 13)
        Else
            stringa &= "SI|"
        End If

        pf1.WriteLine(stringa)

    End Sub
#End Region

#Region "relazione calcolo curvatura nominale"
    ''' <summary>
    ''' Writes one row of the nominal-curvature table. po2_epsRapportoMaxAsta_ fills indsig and pcs
    ''' through its by-reference arguments for "slu", and pcs of -1 means there is no result. Its
    ''' return value, stored in c1, is overwritten before use.
    ''' </summary>
    Public Sub relazCurvaturaNominale(pf1 As System.IO.StreamWriter, punast As Integer, punass As Integer)
        Dim pcs As Integer

        Dim stringa As String
        Dim indsig As Integer
        Dim c1 As Double


        'Ricerca CASO condizionante per snellezza
        c1 = po2_epsRapportoMaxAsta_(punast, indsig, pcs, "slu")

        ' The row starts with the member number and the field label that cr2_descampo_ gives for
        ' indsig.
        stringa = frm.formatta.formatta2_(punast + 1, "(FD_02)(NP_1)", 1) & " " & Carpenteria.cr2_descampo_(indsig, 1) & "|"

        If pcs = -1 Then
            stringa &= "sollecitazioni e/o risultati assenti"
            pf1.WriteLine(stringa)
            Exit Sub
        End If

        stringa &= frm.formatta.formatta2_(pcs_nom3d(po1_puncas(pcs)), "(FD_03)(NP_1)(SC_-)", 1)
        stringa &= frm.formatta.formatta2_(po1_punses(pcs) + 1, "(FD_02)(NP_1)(SC_|)", 1)
        stringa &= frm.formatta.formatta2_(sn3_d(punass, punast), "(FD_04)(DV_01)(SC_|)", 1)
        stringa &= frm.formatta.formatta2_(lungInstAsta_(punast, punass), "(FD_05)(DV_01)(SC_|)", 1)
        stringa &= frm.formatta.formatta2_(sn3_Kfi(punass, punast), "(FD_05)(DV_03)(SC_|)", 1)
        stringa &= frm.formatta.formatta2_(sn3_Kr(punass, pcs), "(FD_05)(DV_03)(SC_|)", 1)
        ' Curvature is multiplied by 1000 to match the per-mille unit for 1/r given in the report
        ' header.
        stringa &= frm.formatta.formatta2_(sn3_1suerre(punass, pcs) * 1000, "(FD_05)(DV_04)(SC_|)", 1)
        stringa &= frm.formatta.formatta2_(sn3_e2(punass, pcs), "(FD_05)(DV_02)(SC_|)", 1)
        ' c1 is reused for three moments about the axis at the governing field. The last two
        ' arguments, (0,0), (1,0) and (1,1), fill the Mcal, M0Ed and MEd columns in header order.
        c1 = po2_sollecDaIndice_(pcs, indsig, 4 + punass, 0, 0)
        stringa &= frm.formatta.formatta2_(c1, "(FD_08)(DV_00)(SC_|)", 1)
        c1 = po2_sollecDaIndice_(pcs, indsig, 4 + punass, 1, 0)
        stringa &= frm.formatta.formatta2_(c1, "(FD_08)(DV_00)(SC_|)", 1)
        c1 = po2_sollecDaIndice_(pcs, indsig, 4 + punass, 1, 1)
        stringa &= frm.formatta.formatta2_(c1, "(FD_09)(DV_00)(SC_|)", 1)
        stringa &= frm.formatta.formatta2_(sn0_nu(pcs), "(FD_04)(DV_03)(SC_|)", 1)

        pf1.WriteLine(stringa)


    End Sub

#End Region


End Module
