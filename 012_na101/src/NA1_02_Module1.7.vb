' Links a 3D frame model (NA1_32_str3d) to the joint data in NA1_32_sol(db1) and in the NA1_31_*
' globals. NA1_50_importa_controllivari_3d checks that every imported node and member name exists
' and that the members meet at the expected nodes. NA1_50_nomenodosuperiore_3d_ finds the node at
' the top of the optional vertical connector member, and NA1_50_VersoriSistemaLocale_NA101 repeats
' that choice when it builds each node's local axes. NA1_50_inseriscisollecitazione_da_asta uses
' those axes to turn a member's end forces into the node's solution arrays. Other routines flag
' the ULS load cases, propose default plate, weld and bolt sizes from the section data, and load
' the purlin and beam profiles that the size routine reads.
Imports p_gest.gest
Imports p_leggi3D.LegStr
Imports p_leggi3D.LegAst
Imports p_leggi3D.LegNod
Imports p_leggi3D.LegCas
Imports p_leggi3D.LegOri
Imports p_leggi3D.LegNer
Imports System.Runtime.InteropServices

Partial Module NA1_02_Module1

#Region "Routines per importazione azioni in copertura da calcolo 3d"

    ''' <summary>
    ''' Looks for a member that rises from nomnod to within one degree of vertical. If one is found,
    ''' it returns that member's name and its upper node. Otherwise the outputs stay -1 and nomnod.
    ''' ritorno is always 1.
    ''' </summary>
    Public Sub NA1_50_aste_da_nodo3d_raccordo(ByVal nomnod As Integer, ByRef nomrac_3d As Integer, ByRef nomnodsup_3d As Integer, ByRef ritorno As Integer)

        ritorno = 1

        nomrac_3d = -1
        nomnodsup_3d = nomnod

        Dim i As Integer = 0
        Dim anod, bnod As Integer
        Dim inclinaz As Double

        For i = 0 To NA1_32_str3d.m3d_nroast - 1

            ' Member slots whose name is 0 are skipped.
            If NA1_32_str3d.m3d_nomast(i) = 0 Then Continue For

            anod = NA1_32_str3d.asta_nomeprimonodo_da_punast_(i)
            bnod = NA1_32_str3d.asta_nomesecondonodo_da_punast_(i)

            ' The member must touch nomnod at its lower end: either nomnod is the first node and
            ' the second end has the higher z, or the reverse.
            If (anod = nomnod And NA1_32_str3d.m3d_z(NA1_32_str3d.m3d_punco2(i)) > NA1_32_str3d.m3d_z(NA1_32_str3d.m3d_punco1(i))) Or _
                (bnod = nomnod And NA1_32_str3d.m3d_z(NA1_32_str3d.m3d_punco1(i)) > NA1_32_str3d.m3d_z(NA1_32_str3d.m3d_punco2(i))) Then

                inclinaz = NA1_32_str3d.astaInclinazione_(i)

                ' The test accepts inclinations near ±π/2 within π/180. For example, 1.56 rad
                ' differs by 0.0108 from 1.5708 and is accepted, while 1.55 rad differs by 0.0208
                ' and is rejected.
                If Math.Abs(Math.Abs(inclinaz) - Math.PI / 2) < Math.PI / 180 Then

                    nomrac_3d = NA1_32_str3d.m3d_nomast(i)

                    ' The upper node is whichever end is not nomnod. The first matching member
                    ' ends the search, so any later matches are ignored.
                    If anod = nomnod Then
                        nomnodsup_3d = bnod
                        Exit For
                    Else
                        nomnodsup_3d = anod
                        Exit For
                    End If
                End If

            End If
        Next

    End Sub
    ''' <summary>
    ''' Fills t in place with the unit axis of member nomast, oriented so that it points away from
    ''' node nomnod. t must already have three elements.
    ''' </summary>
    Public Sub NA1_50_versore_asta_uscente_da_nodo_dato(ByVal nomast As Integer, ByVal nomnod As Integer, ByVal t() As Double)

        Dim punast As Integer = NA1_32_str3d.punAstaDaNome_(nomast)

        ' Only the first local vector is requested, with orientation angle 0, so the other outputs
        ' are passed as Nothing.
        NA1_32_str3d.VersoriSistemaLocaleAsta(punast, 0, t, Nothing, Nothing)

        ' se versore uscente anzichè entrante, inverti
        If NA1_32_str3d.nomeNodoDaPunCor_(NA1_32_str3d.m3d_punco2(punast), 1) = nomnod Then
            ' The axis runs from the first end to the second. When nomnod is the second end, the
            ' vector is reversed so that it leaves the node.
            v3d.VettoriSpazio_cond.InvertiVersoVettoreSpazio(t)
        End If

    End Sub
    ''' <summary>
    ''' Returns 1 when the second end is strictly higher than the first, and 0 otherwise, including
    ''' when both ends are at the same height.
    ''' </summary>
    Public Function NA1_50_str3d_asta_secondonodoinalto_da_punast_(ByVal punast As Integer, Optional ByVal astainvertita As Integer = 0) As Integer

        Dim z1 As Double = NA1_32_str3d.m3d_z(NA1_32_str3d.m3d_punco1(punast))
        Dim z2 As Double = NA1_32_str3d.m3d_z(NA1_32_str3d.m3d_punco2(punast))

        ' With astainvertita = 1 the two heights are swapped first, so the ends are read in
        ' reverse order.
        If astainvertita = 1 Then
            VarBan.VarieBanali.scambio(z1, z2)
        End If

        If z1 < z2 Then
            Return 1
        Else
            Return 0
        End If

    End Function
    ''' <summary>
    ''' Returns 1 only for section names that start with "P_" and contain one of the names in
    ''' NA1_31_profili_nome; otherwise it returns 0.
    ''' </summary>
    Public Function NA1_50_tipo_sezione_profilo_a_I_(ByVal tiposez As String) As Integer

        If Left(tiposez, 2) = "P_" Then
            Dim i As Integer = 0
            For i = 0 To NA1_31_profili_numero - 1

                ' InStr is 1-based and gives 0 when the text is absent, so any positive value
                ' means the listed name occurs somewhere in tiposez.
                If InStr(tiposez, NA1_31_profili_nome(i)) > 0 Then
                    Return 1
                End If
            Next
        End If

        Return 0

    End Function
    ''' <summary>
    ''' Checks the imported 3D references for every node of solution db1. It stops at the first
    ''' problem, sets ritorno = 0 and shows a message naming the node. If every check passes,
    ''' ritorno stays 1.
    ''' </summary>
    Public Sub NA1_50_importa_controllivari_3d(ByVal db1 As Integer, ByRef ritorno As Integer)

        ritorno = 1
        Dim messaggio As String

        ' With no nodes there is nothing to check, so the import is refused at once.
        If NA1_32_sol(db1).nronod_3d = 0 Then
            ritorno = 0
            MsgBox("Nodi da importare assenti.", MsgBoxStyle.Critical, "IMPORTAZIONE DATI DA 3D")
            Exit Sub
        End If

        Dim i As Integer

        ' On any failure, i still indexes the failing node when control reaches ERRORE, so the
        ' message can name that node.
        For i = 0 To NA1_32_sol(db1).nronod_3d - 1

            If NA1_32_str3d.nodo_nomeesistente_(NA1_32_sol(db1).nomnod_3d(i)) = 0 Then
                messaggio = "Nome nodo non accettabile."
                GoTo ERRORE
            End If

            If NA1_32_str3d.asta_nomeesistente_(NA1_32_sol(db1).nomarc_3d(i)) = 0 Then
                messaggio = "Nome arcareccio non accettabile : " & NA1_32_sol(db1).nomarc_3d(i)
                GoTo ERRORE
            End If
            If NA1_32_sol(db1).sbalzo_3d = 1 Then
                If NA1_32_str3d.asta_nomeesistente_(NA1_32_sol(db1).nomsba_3d(i)) = 0 Then
                    messaggio = "Nome sbalzo non accettabile : " & NA1_32_sol(db1).nomsba_3d(i)
                    GoTo ERRORE
                End If
            End If
            If NA1_32_sol(db1).raccor_3d = 1 Then
                If NA1_32_str3d.asta_nomeesistente_(NA1_32_sol(db1).nomrac_3d(i)) = 0 Then
                    messaggio = "Nome raccordo non accettabile : " & NA1_32_sol(db1).nomrac_3d(i)
                    GoTo ERRORE
                End If
            End If

            ' A side beam name of -1 means there is no beam on that side, so its checks are
            ' skipped.
            If NA1_32_sol(db1).nomtrvSX_3d(i) <> -1 Then
                If NA1_32_str3d.asta_nomeesistente_(NA1_32_sol(db1).nomtrvSX_3d(i)) = 0 Then
                    messaggio = "Nome trave SX non accettabile : " & NA1_32_sol(db1).nomtrvSX_3d(i)
                    GoTo ERRORE
                End If
            End If

            If NA1_32_sol(db1).nomtrvDX_3d(i) <> -1 Then
                If NA1_32_str3d.asta_nomeesistente_(NA1_32_sol(db1).nomtrvDX_3d(i)) = 0 Then
                    messaggio = "Nome trave DX non accettabile : " & NA1_32_sol(db1).nomtrvDX_3d(i)
                    GoTo ERRORE
                End If
            End If

            ' The connector's base end is picked by the sign of its inclination: the first node
            ' when the inclination is positive, otherwise the second. That end must be the
            ' imported base node.
            If NA1_32_sol(db1).raccor_3d = 1 Then
                Dim punast_rac As Integer = NA1_32_str3d.punAstaDaNome_(NA1_32_sol(db1).nomrac_3d(i))
                Dim primonodo_rac As Integer
                If NA1_32_str3d.astaInclinazione_(punast_rac) > 0 Then
                    primonodo_rac = NA1_32_str3d.asta_nomeprimonodo_da_punast_(punast_rac)
                Else
                    primonodo_rac = NA1_32_str3d.asta_nomesecondonodo_da_punast_(punast_rac)
                End If
                If primonodo_rac <> NA1_32_sol(db1).nomnod_3d(i) Then
                    messaggio = "Nome asta di raccordo non coerente con nodo base: " & primonodo_rac
                    GoTo ERRORE
                End If
            End If

            ' The purlin and the cantilever must meet the upper node. That is the top of the
            ' connector, or the base node itself when connectors are off. The side beams, by
            ' contrast, must meet the base node.
            Dim nomnodsup As Integer = NA1_50_nomenodosuperiore_3d_(db1, i)

            Dim primonodo_arc As Integer = NA1_32_str3d.asta_nomeprimonodo_da_nome_(NA1_32_sol(db1).nomarc_3d(i))
            Dim secondonodo_arc As Integer = NA1_32_str3d.asta_nomesecondonodo_da_nome_(NA1_32_sol(db1).nomarc_3d(i))
            If primonodo_arc <> nomnodsup And secondonodo_arc <> nomnodsup Then
                messaggio = "Nome asta arcareccio non coerente con nodo base."
                GoTo ERRORE
            End If

            If NA1_32_sol(db1).sbalzo_3d = 1 Then
                Dim primonodo_sba As Integer = NA1_32_str3d.asta_nomeprimonodo_da_nome_(NA1_32_sol(db1).nomsba_3d(i))
                Dim secondonodo_sba As Integer = NA1_32_str3d.asta_nomesecondonodo_da_nome_(NA1_32_sol(db1).nomsba_3d(i))
                If primonodo_sba <> nomnodsup And secondonodo_sba <> nomnodsup Then
                    messaggio = "Nome asta sbalzo non coerente con nodo base."
                    GoTo ERRORE
                End If
            End If

            If NA1_32_sol(db1).nomtrvSX_3d(i) <> -1 Then
                Dim primonodo_trvSX As Integer = NA1_32_str3d.asta_nomeprimonodo_da_nome_(NA1_32_sol(db1).nomtrvSX_3d(i))
                Dim secondonodo_trvSX As Integer = NA1_32_str3d.asta_nomesecondonodo_da_nome_(NA1_32_sol(db1).nomtrvSX_3d(i))
                If primonodo_trvSX <> NA1_32_sol(db1).nomnod_3d(i) And secondonodo_trvSX <> NA1_32_sol(db1).nomnod_3d(i) Then
                    messaggio = "Nome asta trave SX non coerente con nodo base."
                    GoTo ERRORE
                End If
            End If

            If NA1_32_sol(db1).nomtrvDX_3d(i) <> -1 Then
                Dim primonodo_trvDX As Integer = NA1_32_str3d.asta_nomeprimonodo_da_nome_(NA1_32_sol(db1).nomtrvDX_3d(i))
                Dim secondonodo_trvDX As Integer = NA1_32_str3d.asta_nomesecondonodo_da_nome_(NA1_32_sol(db1).nomtrvDX_3d(i))
                If primonodo_trvDX <> NA1_32_sol(db1).nomnod_3d(i) And secondonodo_trvDX <> NA1_32_sol(db1).nomnod_3d(i) Then
                    messaggio = "Nome asta trave DX non coerente con nodo base."
                    GoTo ERRORE
                End If
            End If

        Next

        ' The success path leaves ritorno at 1 and skips the error block.
        Exit Sub

ERRORE:
        ritorno = 0
        ' The failing node's name is put in front of the specific reason.
        messaggio = "Nome nodo: " & NA1_32_sol(db1).nomnod_3d(i) & vbCrLf & messaggio
        MsgBox(messaggio, MsgBoxStyle.Critical, "IMPORTAZIONE DATI DA 3D")

    End Sub
    ''' <summary>
    ''' Returns the top node for entry punnod. With connectors on, this is the connector end
    ''' opposite the base node, or the base node itself when the connector name is not found (-1).
    ''' With connectors off, it is always the base node.
    ''' </summary>
    Public Function NA1_50_nomenodosuperiore_3d_(ByVal db1 As Integer, ByVal punnod As Integer) As Integer

        If NA1_32_sol(db1).raccor_3d = 1 Then
            Dim punastrac As Integer = NA1_32_str3d.punAstaDaNome_(NA1_32_sol(db1).nomrac_3d(punnod))
            If punastrac = -1 Then
                Return NA1_32_sol(db1).nomnod_3d(punnod)
            ElseIf NA1_32_str3d.nomeNodoDaPunCor_(NA1_32_str3d.m3d_punco2(punastrac), 1) = NA1_32_sol(db1).nomnod_3d(punnod) Then
                Return NA1_32_str3d.nomeNodoDaPunCor_(NA1_32_str3d.m3d_punco1(punastrac), 1)
            Else
                Return NA1_32_str3d.nomeNodoDaPunCor_(NA1_32_str3d.m3d_punco2(punastrac), 1)
            End If
        Else
            Return NA1_32_sol(db1).nomnod_3d(punnod)
        End If

    End Function
    ''' <summary>
    ''' Takes one member's end forces for load case punses at the end that touches node punnod. It
    ''' turns them into the node's local axes and writes them into row punsol of NA1_32_sol(db1),
    ''' either replacing the row or adding to it.
    ''' </summary>
    Public Sub NA1_50_inseriscisollecitazione_da_asta(ByVal db1 As Integer, ByVal sas As p_leggi3D.LegAst, _
                                                      ByVal punses As Integer, ByVal punnod As Integer, ByVal punsol As Integer, ByVal nomast As Integer,
                                                      ByVal sommare As Integer, _
                                                       ByRef ritorno As Integer)

        Dim punast As Integer = NA1_32_str3d.punAstaDaNome_(nomast)
        Dim nomnod As Integer = NA1_32_sol(db1).nomnod_3d(punnod)
        Dim ripeterisoluzione As Integer
        Dim posast As Integer
        Dim vsel(2) As Double
        Dim unodo(2) As Double
        Dim vnodo(2) As Double
        Dim wnodo(2) As Double
        Dim A(2) As Double
        Dim M(2) As Double
        Dim aval(2) As Double
        Dim mval(2) As Double
        Dim i As Integer

        ' verifica se il nodo è l'ultimo dell'asta ----------------------------------------------
        ripeterisoluzione = 0
        ' When the node is the member's second end, the last output position is used instead of
        ' the first.
        If NA1_32_str3d.nomeNodoDaPunCor_(NA1_32_str3d.m3d_punco2(punast), 1) = nomnod Then
            ripeterisoluzione = 1
        End If

        ' determina la combinazione da esportare ----------------------------------------------------------

        If ripeterisoluzione = 1 Then
            ' For example, nropro = 5 selects position 4.
            posast = sas.nropro - 1
        Else
            posast = 0
        End If

        ' punPosSol_ maps the nominal position to the stored result for this load case.
        posast = sas.punPosSol_(nomast, punses, posast, ritorno)

        ' If no result is found, the routine exits before any solution value is changed. Otherwise
        ' the member axes, including the orientation angle, and the node axes from
        ' NA1_50_VersoriSistemaLocale_NA101 are passed to SRF41. SRF41 also gets the offset (0, 0,
        ' deltaX·UML) and the end flag. SRF42 then turns the stored forces and moments into aval
        ' and mval.
        If ritorno = 0 Then Exit Sub

        ' calcola i versori dell'asta --------------------------------------------------------------------------

        NA1_32_str3d.VersoriSistemaLocaleAsta(punast, NA1_32_orien.angolo_ori(NA1_32_str3d.m3d_punori(punast)), vsel, A, M)

        ' versori sistema locale nodo
        NA1_50_VersoriSistemaLocale_NA101(db1, punnod, unodo, vnodo, wnodo)

        ' in asse all'asta
        SistRif_forze_cond.SRF41_imposta_riferimenti(New Double() {0, 0, NA1_50_sol_deltaX_valore_() * UML}, vsel, A, M, unodo, vnodo, wnodo, 1, ripeterisoluzione, 0)

        ' forze e momenti in asse ad asta
        SistRif_forze_cond.SRF42_forze_risultanti(New Double() {sas.forx(posast), sas.fory(posast), sas.forz(posast)}, New Double() {sas.momx(posast), sas.momy(posast), sas.momz(posast)}, aval, mval)

        ' Results are rounded to one decimal, for example 12.34 becomes 12.3. Math.Round rounds
        ' exact midpoints to even by default.
        For i = 0 To 2
            aval(i) = Math.Round(aval(i), 1)
            mval(i) = Math.Round(mval(i), 1)
        Next


        ' sommare = 0 clears the row first. Any other value adds to what is there, so several
        ' members can add up into one node row.
        If sommare = 0 Then
            NA1_32_sol(db1).Nr(punsol) = 0
            NA1_32_sol(db1).Ty(punsol) = 0
            NA1_32_sol(db1).Tz(punsol) = 0
            NA1_32_sol(db1).MomT(punsol) = 0
            NA1_32_sol(db1).MomY(punsol) = 0
            NA1_32_sol(db1).MomZ(punsol) = 0
        End If

        ' NOTA : cambio segno

        NA1_32_sol(db1).Nr(punsol) -= aval(0)
        ' Nr, MomT and MomZ take the opposite sign of the result, while Ty, Tz and MomY keep it.
        ' For example, with sommare = 0 and aval = (12.3, -4.0, 2.1), the row gets Nr = -12.3, Ty
        ' = -4.0 and Tz = 2.1.
        NA1_32_sol(db1).Ty(punsol) += aval(1)
        NA1_32_sol(db1).Tz(punsol) += aval(2)

        NA1_32_sol(db1).MomT(punsol) -= mval(0)
        NA1_32_sol(db1).MomY(punsol) += mval(1)
        NA1_32_sol(db1).MomZ(punsol) -= mval(2)

    End Sub

    ''' <summary>
    ''' Fills unodo, vnodo and wnodo in place with the node's local axes. The axes are built from
    ''' the purlin's first local vector and from which purlin end meets the upper node.
    ''' </summary>
    Public Sub NA1_50_VersoriSistemaLocale_NA101(ByVal db1 As Integer, ByVal punnod As Integer, ByVal unodo() As Double, ByVal vnodo() As Double, ByVal wnodo() As Double)

        Dim punastarc As Integer
        Dim nomnodo As Integer
        Dim nomnodoraccordo As Integer
        Dim punastrac As Integer
        Dim nodo_appart_ultimo As Integer
        Dim S(2) As Double
        Dim A(2) As Double
        Dim M(2) As Double

        ' S is the purlin's first local vector, computed with its orientation angle.
        punastarc = NA1_32_str3d.punAstaDaNome_(NA1_32_sol(db1).nomarc_3d(punnod))
        NA1_32_str3d.VersoriSistemaLocaleAsta(punastarc, NA1_32_orien.angolo_ori(NA1_32_str3d.m3d_punori(punastarc)), S, A, M)

        nomnodo = NA1_32_sol(db1).nomnod_3d(punnod)

        If NA1_32_sol(db1).raccor_3d = 1 Then
            punastrac = NA1_32_str3d.punAstaDaNome_(NA1_32_sol(db1).nomrac_3d(punnod))
            ' The upper node is chosen as in NA1_50_nomenodosuperiore_3d_, but with no check for a
            ' missing connector, so the connector name must exist here.
            If NA1_32_str3d.nomeNodoDaPunCor_(NA1_32_str3d.m3d_punco2(punastrac), 1) = nomnodo Then
                nomnodoraccordo = NA1_32_str3d.nomeNodoDaPunCor_(NA1_32_str3d.m3d_punco1(punastrac), 1)
            Else
                nomnodoraccordo = NA1_32_str3d.nomeNodoDaPunCor_(NA1_32_str3d.m3d_punco2(punastrac), 1)
            End If
        Else
            nomnodoraccordo = NA1_32_sol(db1).nomnod_3d(punnod)
        End If

        ' This records whether the upper node is the purlin's second end.
        If NA1_32_str3d.nomeNodoDaPunCor_(NA1_32_str3d.m3d_punco2(punastarc), 1) = nomnodoraccordo Then
            nodo_appart_ultimo = 1
        Else
            nodo_appart_ultimo = 0
        End If

        'per entrambi u = -z
        unodo(0) = 0
        unodo(1) = 0
        unodo(2) = -1

        'per primo nodo v = S
        vnodo(0) = S(0)
        vnodo(1) = S(1)
        ' v is the horizontal projection of S. The purlin must not be vertical, or v has zero
        ' length before it is normalized. For example, S = (0.6, 0, 0.8) gives v = (0.6, 0, 0),
        ' which normalizes to (1, 0, 0).
        vnodo(2) = 0

        'per secondo nodo v = -S

        If nodo_appart_ultimo = 1 Then
            ' S points from the first end to the second, so reversing it at the second end makes v
            ' point along the purlin, away from the node, at either end.
            v3d.VettoriSpazio_cond.InvertiVersoVettoreSpazio(vnodo)

        End If

        v3d.VettoriSpazio_cond.VersoreDaVettore(vnodo)

        ' w is built from u and v, which completes the third axis of the node frame.
        v3d.VettoriSpazio_cond.ProdottoVettoriale(unodo, vnodo, wnodo, 0)

    End Sub

    ''' <summary>
    ''' Marks load case i as active in cas_attivo_3d only when the TIPOVER value in the case's
    ''' extra-info string is "slu". Every other case is marked inactive.
    ''' </summary>
    Public Sub NA1_50_solo_casi_slu(ByVal database As Integer)

        Dim stringa As String
        Dim i As Integer

        For i = 0 To NA1_32_casi3d.nrocas_cas - 1


            stringa = NA1_32_casi3d.infagg_cas(i)
            ' Only the value stored under the TIPOVER key is kept.
            stringa = VarBan.VarieBanali.estraistringadiretto_(stringa, "TIPOVER", "", 0, 0)

            ' The comparison ignores case, so "SLU" also counts.
            If LCase(stringa) = "slu" Then
                NA1_32_sol(database).cas_attivo_3d(i) = 1
            Else
                NA1_32_sol(database).cas_attivo_3d(i) = 0
            End If

        Next

    End Sub


#End Region

    ''' <summary>
    ''' Proposes default sizes for the joint. The order of steps matters: plate thickness comes
    ''' before bolt type, bolt type before e1, e1 and weld 1 before plate width, and gusset
    ''' thickness before stiffener thickness and welds.
    ''' </summary>
    Public Sub NA1_50_proponi()

        Dim foro As Double
        Dim coord As Double


        ' PER TRAVE

        NA1_31_pia_spe = CInt(NA1_32_trv.e) ' ARROTONDAMENTO

        ' parte inferiore da calcolare
        NA1_32_bul_dati.tipo = BU1_bulloni_cond.BU4_tipopiuvicino_da_diametro_(NA1_31_pia_spe)

        ' se non è stata calcolata, ripassa per le altezze calcolate
        If NA1_32_trv.Nome.Contains("IPE") Then
            ' The plate height is the flange width b minus 20 for names containing IPE, or minus
            ' 40 for HE. A name containing neither keeps the earlier value.
            NA1_31_pia_alt = NA1_32_trv.b - 20
        ElseIf NA1_32_trv.Nome.Contains("HE") Then
            NA1_31_pia_alt = NA1_32_trv.b - 40
        End If
        ' A remainder above 0.5 is raised to the next multiple of 5. For example, 53 has remainder
        ' 3 and becomes 55, while 180 stays as it is.
        If NA1_31_pia_alt Mod 5 > 0.5 Then
            Do While NA1_31_pia_alt Mod 5 <> 0
                NA1_31_pia_alt += 1
            Loop
        ElseIf NA1_31_pia_alt Mod 2 <= 0.5 And NA1_31_pia_alt Mod 2 > 0 Then
            Do While NA1_31_pia_alt Mod 5 <> 0
                NA1_31_pia_alt -= 1
            Loop
        End If

        ' ----- FAZZOLETTO -----------------
        '''''''''''''''''''''''''''''''''''''''

        ' PER FAZZOLETTI

        NA1_31_faz_lung = CInt(2 / 3 * NA1_31_pia_alt)  ' parte anteriore
        ' For example, a plate height of 180 gives a gusset length of 120 and a gusset height of
        ' 72. That height is then capped at half the purlin height, so a 120 purlin brings it down
        ' to 60.
        NA1_31_faz_alt = 0.6 * NA1_31_faz_lung

        If NA1_31_faz_alt > 0.5 * NA1_32_arc.h Then
            ' The gusset thickness below is 10 or half the purlin web thickness a, whichever is
            ' larger. The stiffener thickness therefore always equals it.
            NA1_31_faz_alt = 0.5 * NA1_32_arc.h
        End If

        ' spessore min raccordo 10 (non era fatto per gli spessori fino a novembre 2013)
        ' maggiorazioni valgono 10% ma adotto max(maggiorazione, 10) per tenere conto di 8+2*1 della corrente normativa
        ' es : IPE 300 s=10.7 nervatura=s arc=13.5
        NA1_31_faz_spe = Math.Max(10, 0.5 * NA1_32_arc.a) ' spessore del fazzoletto - max[10, 0.5 d'anima7d]

        ' nessuna rientranza a freddo
        NA1_31_faz_rientr = 0

        ' ---- COPRIGIUNTO ----------------
        '''''''''''''''''''''''''''''''''''''

        ' PER COPRIGIUNTO TESTATA

        NA1_31_nerv_spe = Math.Max(10, NA1_31_faz_spe) ' spessore del copriciunto di trave - minimo 10 maggiore del fazzoletto

        ' ---- SALDATURA PIANI --------------------------------------
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        ' PER SALDATURA TRA PIANI

        ' LATO 1 - filo saldatura : sald_s=max(7; 2 mdie NA1_31_pia_spe=min(sp_piatto;NA1_31_faz_spetto;sp_trave(inf)))

        ' ho 0.7 perchè raggio di piega può essere 2.5 sp
        NA1_31_sald_lato1 = CInt(0.7 * Math.Min(NA1_31_pia_spe, Math.Min(NA1_31_faz_spe, NA1_32_arc.e)))

        ' Weld 1 is 0.7 times the thinnest of the plate, the gusset and the purlin flange, with a
        ' floor of 7. For example, min 8 gives CInt(5.6) = 6, which is raised to 7.
        If NA1_31_sald_lato1 < 7 Then
            NA1_31_sald_lato1 = 7
        End If

        ' LATO 2 - nervature : nervature da 10mm gradino=NA1_31_faz_spe - saldatura tra piano e nervatura
        NA1_31_sald_lato2 = CInt(0.7 * Math.Min(NA1_31_nerv_spe, Math.Min(NA1_32_trv.a, NA1_32_trv.e))) ' da applicare a SP e NV

        ' The floor of 7 applies only when the beam web is thicker than 7. Otherwise the weld
        ' takes the web thickness truncated to a whole number, and the next check caps the weld at
        ' the web thickness.
        If NA1_31_sald_lato2 < 7 Then
            If NA1_32_trv.a > 7 Then
                NA1_31_sald_lato2 = 7
            Else
                NA1_31_sald_lato2 = Int(NA1_32_trv.a)
            End If
        End If

        If NA1_31_sald_lato2 > NA1_32_trv.a Then
            NA1_31_sald_lato2 = NA1_32_trv.a
        End If

        ' PER SALDATURA TRA FAZZOLETTO E NERVATURA F prima SALDATA agli spigoli
        ' min NA1_31_faz_spetto = max(7.5 ; 12 mdie[d'anima7sp;0.5 7a])
        NA1_31_sald_s = NA1_32_trv.R   ' ipotesi che saldatura a completa penetrazione con sez. netta=NA1_31_nerv_spe


        ' -------- FORI ----------------
        ' trasportabile nel modulo ove progettati i bulloni
        ''''''''''''''''''''''''''''''''

        'Distanze minime correnti CAD 4.14 : 1.5 d4
        ' d='e1, d2,d3='e2,d5='NA1_31_bul_foro - per i fori ovali gia realizzati
        NA1_31_bul_e1 = 2 * NA1_32_bul_dati.dianom_(-1)    ' d'interasse lungo l'asta
        ' e1 is twice the nominal bolt diameter, clamped between NA1_34_bul_valmin(0) and
        ' NA1_34_bul_valmax(0). For example, an M16 bolt gives 32 if that lies within the limits.
        If NA1_31_bul_e1 > NA1_34_bul_valmax(0) Then
            NA1_31_bul_e1 = NA1_34_bul_valmax(0)
        ElseIf NA1_31_bul_e1 < NA1_34_bul_valmin(0) Then
            NA1_31_bul_e1 = NA1_34_bul_valmin(0)
        End If

        If NA1_32_trv.Nome.Contains("HE") Then
            ' HE beams get a transverse spacing of 1.5 × e1; other beams use e1.
            NA1_31_bul_e2 = 1.5 * NA1_31_bul_e1 ' interasse trasversale all'asta - così standardizzati
        Else
            NA1_31_bul_e2 = NA1_31_bul_e1
        End If
        coord = NA1_50_coord_bul_Y_(0)
        ' When twice the first bolt's Y coordinate exceeds NA1_34_bul_valmax(1), the transverse
        ' spacing is widened by a factor of 1.3.
        If 2 * coord > NA1_34_bul_valmax(1) Then
            NA1_31_bul_e2 = 1.3 * NA1_31_bul_e2
        End If

        ' The hole size is proposed only when NA1_31_bul_forauto is 0.
        If NA1_31_bul_forauto = 0 Then ' se automatici non li posso inizializzare
            foro = NA1_50_bul_foro_(1)
            NA1_31_bul_foro = foro

        End If

        ' dimensione piatto (NA1_31_pia_larg -> dimensione finale in OL, per NA1_31_pia_larg pieno -> dimensione iniziale in OL)
        '''''''''''''''''''''
        NA1_31_pia_larg = NA1_32_arc.b + 4 * NA1_31_sald_lato1 + 2 * NA1_32_bul_dati.dianom_(-1) + 2 * NA1_31_bul_e1
        ' The plate width is the purlin width plus four weld sizes, two bolt diameters and two e1
        ' spacings, then rounded like the height. For example, 100 + 28 + 32 + 64 = 224, which
        ' rounds up to 225.
        If NA1_31_pia_larg Mod 5 > 0.5 Then
            Do While NA1_31_pia_larg Mod 5 <> 0
                NA1_31_pia_larg += 1
            Loop
        ElseIf NA1_31_pia_larg Mod 2 <= 0.5 And NA1_31_pia_larg Mod 2 > 0 Then
            Do While NA1_31_pia_larg Mod 5 <> 0
                NA1_31_pia_larg -= 1
            Loop
        End If

    End Sub

#Region "LEGGI PROFILO ARCA E TRAVE CORRENTI"


    ''' <summary>
    ''' Reads the section named in NA1_32_arc.Nome from the prof_pro file in the custom directory
    ''' into NA1_32_arc. The reader sets ritorno, and 0 there means failure.
    ''' </summary>
    Public Sub NA1_50_assegna_profilo_arcareccio(Optional ByRef ritorno As Integer = 0)

        profili.legProf_cond.leggiProfilo(Gestionale.ge2_dir.dirCus & "\prof_pro", NA1_32_arc.Nome, NA1_32_arc, ritorno, 1)

        If ritorno = 0 Then
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Does the same for the beam section, reading NA1_32_trv.Nome into NA1_32_trv.
    ''' </summary>
    Public Sub NA1_50_assegna_profilo_trave(Optional ByRef ritorno As Integer = 0)

        profili.legProf_cond.leggiProfilo(Gestionale.ge2_dir.dirCus & "\prof_pro", NA1_32_trv.Nome, NA1_32_trv, ritorno, 1)

        If ritorno = 0 Then
            Exit Sub
        End If

    End Sub



#End Region


End Module
