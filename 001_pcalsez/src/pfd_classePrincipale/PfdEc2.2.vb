Option Strict Off
Option Explicit On

Namespace pfd_classePrincipale
Partial Public Class PfdEc2
    ''' <summary>
    ''' annulladef = 1 starts from zero strains and 0 from the current defoeq_ec2. With 2 it starts
    ''' from the current values and, on failure, resets to zero and retries once; annulladef becomes
    ''' 1, so there is no second retry.
    ''' </summary>
    Public Sub Ec2_calcolodeformazioni(Optional annulladef% = 1)
        '
        'Calcola, risolvendo un sistema non lineare, le deformazioni nella
        'sezione affinchè sia in equilibrio con le azioni di calcolo 
        'fornite. Il calcolo avviene con il metodo di Newton-Raphson.
        '
        Dim squilibrato As Integer
        Dim defoeq_ec2_Prec(3) As Double
        Dim SollAgenti_(3) As Double
        Dim i As Integer
        Dim iteraz As Double
        Dim EsistonoDefImpAree As Integer

        If annulladef = 1 Then Ec2_annulladeformazioni()

        ' Keeps the starting strains so step 2 can restart from the same point after step 1 fails.
7:      matrBan.MatrBanali.copiaVettore(defoeq_ec2, defoeq_ec2_Prec, 0, -1)
        errore_ec2 = 0
        If tolsol_ec2(1) < EC2_NulloGenerico Or tolsol_ec2(2) < _
                                EC2_NulloGenerico Or tolsol_ec2(3) < EC2_NulloGenerico Then
            MsgBox("Errore grave sulle tolleranze in Ec2_calcolodeformazioni!", vbCritical)
            errore_ec2 = 99
            Exit Sub
        End If

        EsistonoDefImpAree = Ec2_EsistonoDefImpAree_()

        ' First evaluation, with imposed strains off and moments about the origin. It also sets
        ' the centroid needed when npnt_ec2 = 0. A zero reacting area returns squilibrato = 0 and
        ' ends with errore_ec2 = 4.
        Ec2_calcoloreazioni(squilibrato, 0.0#, 0)
        If squilibrato = 0 Then Exit Sub

        '102: sollecitazioni rispetto al baricentro del cls
        '      SollAgenti_()
        '
        If npnt_ec2 = 1 Then
            ' Moves the applied moments to the axis origin: M' = M - N*e. With Mz = 100, N = 50
            ' and ysn_ec2 = 0.2, Mz' = 90. Only npnt_ec2 = 1 or 0 shift them; any other value
            ' keeps them about the origin.
            SollAgenti_(1) = solage_ec2(1) - solage_ec2(3) * ysn_ec2
            SollAgenti_(2) = solage_ec2(2) - solage_ec2(3) * zsn_ec2
        ElseIf npnt_ec2 = 0 Then
            SollAgenti_(1) = solage_ec2(1) - solage_ec2(3) * ybcls_ec2
            SollAgenti_(2) = solage_ec2(2) - solage_ec2(3) * zbcls_ec2
        End If
        SollAgenti_(3) = solage_ec2(3)

        If tipoflex_ec2 = 1 Then SollAgenti_(2) = 0
        '
        '1. DEFORMAZIONI NON IMPOSTE: si impone deformazione nulla alla partenza dell'iterazione
        '          iteraz=0
        '          squilibrato=1
        '          do while squilibrato=1
        '              calcolare le deformazioni e le reazioni per il sistema
        '              se l'equilibrio disostegnato è basso
        '          enddo
        '
        '2. DEFORMAZIONI IMPOSTE: la congruenza con le deform.impos è superiore a quella
        '                         con le deformaz.nulle
        '          --step 1 
        '          iteraz=0
        '          squilibrato=1
        '          do while squilibrato=1
        '              calcolare le deformazioni e le reazioni per il sistema
        '              se l'equilibrio disostegnato è basso
        '          --step 2
        '          se il primo ha dato errore
        '              iteraz=0
        '              squilibrato=1
        '              do while squilibrato=1
        '                  calcolare le deformazioni e le reazioni per il sistema
        '                  se l'equilibrio disostegnato è basso
        '
        '1.
        If EsistonoDefImpAree = 0 Then
            Ec2_CalcoloDefIterazioni(SollAgenti_, 1.0#)
        Else
            '2.
            Ec2_CalcoloDefIterazioni(SollAgenti_, 1.0#)   'step 1
            ' Ramps the imposed strains by 0, 0.1, ..., 1.0, each solve starting from the previous
            ' strains. The first failing step stops the ramp and keeps its error code.
            If errore_ec2 <> 0 Then                'step 2
                matrBan.MatrBanali.copiaVettore(defoeq_ec2_Prec, defoeq_ec2, 0, -1)
                For i = 0 To 10
                    iteraz = i * 0.1
                    Ec2_CalcoloDefIterazioni(SollAgenti_, iteraz)
                    If errore_ec2 <> 0 Then Exit For
                Next
            End If
        End If

        If errore_ec2 = 0 Then Exit Sub
        If annulladef = 2 Then
            annulladef = 1
            Ec2_annulladeformazioni()
            GoTo 7
        End If

        If msgerr_ec2 = 1 Then Ec2_CalcoloDefMsgErr()
    End Sub

    Private Sub Ec2_CalcoloDefMsgErr()
        If errore_ec2 = 3 Then
            MsgBox("Sistema divergente!", vbExclamation, "EC2 CALCOLO DEFORMAZIONI")
        ElseIf errore_ec2 = 2 Then
            MsgBox("Jacobiana singolare!", vbExclamation, "EC2 CALCOLO DEFORMAZIONI")
        ElseIf errore_ec2 = 1 Then
            MsgBox("Convergenza non raggiunta!", vbExclamation, "EC2 CALCOLO DEFORMAZIONI")
        End If
    End Sub

    ''' <summary>
    ''' The convergence test reads solrea_ec2 from the previous evaluation. The first pass therefore
    ''' always takes a step, using the Jacobian left by the caller's evaluation.
    ''' </summary>
    Private Sub Ec2_CalcoloDefIterazioni(ByVal solageori#(), ByVal MolIma#)
        Dim iteraz%
        Dim jacobianainversa#(3, 3)
        Dim solreagrezz#(3)
        Dim solreav2#(3)
        Dim k%
        Dim solinteraz%

        errore_ec2 = 0
        iteraz = 0
        Do While iteraz <= EC2_MAXITERAZIONI - 1
            If iteraz > 0 Then
                solinteraz = 1
                For k = 1 To 3
                    If Math.Abs(solageori(k) - solrea_ec2(k)) > tolsol_ec2(k) Then
                        solinteraz = -1
                        Exit For
                    End If
                Next k
                'solinteraz=-1 --> per ogni sollecitazione: delta(sollecit.rea-sollage)>toll
                '                  in almeno una sollecitaz.
                'solinteraz=1 --> per ogni sollecitaz.: delta(sollecit.rea-sollage)<toll
                If solinteraz > -1 Then Exit Do
            End If

            If Math.Abs(defoeq_ec2(1)) > 99999999.0# Or Math.Abs(defoeq_ec2(2)) > _
                    99999999.0# Or Math.Abs(defoeq_ec2(3)) > 99999999.0# Then
                errore_ec2 = 3
                Exit Sub
            End If

            If matrBan.MatrBanali.inversa3_(jacobiana, jacobianainversa, 1) = 0 Then
                errore_ec2 = 2
                Exit Sub
            End If

            solreagrezz(1) = solrea_ec2(1) - solageori(1)
            solreagrezz(2) = solrea_ec2(2) - solageori(2)
            solreagrezz(3) = solrea_ec2(3) - solageori(3)
            ' Moments in solrea_ec2 carry the opposite sign of the Jacobian rows, so their
            ' residuals are negated before the step.
            solreagrezz(1) = -solreagrezz(1)
            solreagrezz(2) = -solreagrezz(2)
            matrBan.MatrBanali.matricepervettore(jacobianainversa, solreagrezz, solreav2, 1, -1, -1)
            v3d.VettoriSpazio_cond.sottrazione(defoeq_ec2, solreav2, defoeq_ec2, 1)

            ' GestisciNpnt = 0 keeps the reactions about the origin, matching solageori.
            Ec2_calcoloreazioni(0, MolIma, 0)

            iteraz = iteraz + 1
        Loop

        ' Running out of iterations leaves iteraz at 100 and sets errore_ec2 = 1.
        If iteraz > EC2_MAXITERAZIONI - 1 Then
            errore_ec2 = 1
            Exit Sub
        End If

    End Sub

End Class
End Namespace
