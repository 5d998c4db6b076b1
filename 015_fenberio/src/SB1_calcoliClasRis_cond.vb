''' <summary>
''' Computes a seismic risk class for a pre-intervention and a post-intervention scenario against a
''' demand scenario, keeping inputs and results in public module fields.
''' SB1_10_controlloDati_rischioSismicoConv checks the vitaNom fields for the unsaved marker -1 and
''' records in SB1_34_DatiSalvatiConv which scenarios are usable. SB1_10_Calcoli_rischioSismicoConv
''' turns return periods into exceedance rates, integrates them against fixed percentage steps to
''' get PAM, and takes capacity over demand PGA as ISV. It passes both to the class functions, which
''' write integer classes into arrays indexed 0 for pre and 1 for post, and the worse integer
''' becomes the risk class.
''' </summary>
Module SB1_calcoliClasRis_cond
    ''' <summary>
    ''' When 0, the calculation overrides the computed pre-intervention class with G (7).
    ''' </summary>
    Public SB1_34_PreVerificato As Integer
    Public SB1_34_PAM_pre, SB1_34_PAM_post, SB1_34_ISV_pre, SB1_34_ISV_post As Double
    ''' <summary>
    ''' A value of -1 marks a scenario as not saved; for the demand scenario 0 is also rejected.
    ''' </summary>
    Public SB1_34_vitaNom_pre, SB1_34_vitaNom_post, SB1_34_vitaNom_dom As Integer
    ''' <summary>
    ''' Only index 3 of the PGA arrays enters the ISV formula; SB1_34_CRperc is rewritten with fixed
    ''' steps on every calculation run.
    ''' </summary>
    Public SB1_34_PGAc_pre(5), SB1_34_PGAc_post(5), SB1_34_PGAd(5), SB1_34_CRperc(5) As Double
    ''' <summary>
    ''' Stays -1 until checked; then 0 means no classification is possible, 1 only the
    ''' pre-intervention class, 2 both classes.
    ''' </summary>
    Public SB1_34_DatiSalvatiConv As Integer = -1
    ''' <summary>
    ''' Return periods; only indices 2 and 3 are read, each inverted into an exceedance rate.
    ''' </summary>
    Public SB1_34_TrC_pre(4), SB1_34_TrC_post(4), SB1_34_Tr_dom(4) As Double
    Public SB1_34_lambda_pre(5), SB1_34_lambda_post(5), SB1_34_lambda_dom(5) As Double
    ''' <summary>
    ''' Index 0 is pre-intervention, 1 post-intervention; SB1_10_ClassePAM_ and SB1_10_ClasseISV_
    ''' write them through their stato argument.
    ''' </summary>
    Public SB1_34_classePAMint(1), SB1_34_classeISVint(1) As Integer
    Public SB1_34_classeRischio(1) As String
    ''' <summary>
    ''' Numeric form of the class, 0 for A+ up to 7 for G, so a larger value means higher risk.
    ''' </summary>
    Public SB1_34_classeRischioInt(1) As Integer
    '------------------------------------------------------------------------------------------------------------
    '****Determinazione della classe di rischio conv
    '******inizio******************************************************************************************************
    '------------------------------------------------------------------------------------------------------------
    '------err ' ex SB1_10_controlloDati_conv: controllo utilizzabilità dei dati
    Public Sub SB1_10_controlloDati_rischioSismicoConv()
        'stato dom
        If SB1_34_vitaNom_dom = -1 Or SB1_34_vitaNom_dom = 0 Then 'NOTA non si sa mai che alla fine la vita possa essere 0
            ' A missing demand scenario stops the check before the pre and post scenarios are
            ' examined.
            MsgBox("I dati nello scenario di domanda non sono stati salvati! La classe di rischio non può essere determinata!", MsgBoxStyle.Exclamation, "CLASSIFICAZIONE RISCHIO SISMICO")
            SB1_34_DatiSalvatiConv = 0
            Exit Sub
        End If
        'stato pre
        If SB1_34_vitaNom_pre = -1 Then
            MsgBox("I dati nello scenario pre-intervento non sono stati salvati! La classe di rischio non può essere determinata!", MsgBoxStyle.Exclamation, "CLASSIFICAZIONE RISCHIO SISMICO")
            SB1_34_DatiSalvatiConv = 0
            Exit Sub
        End If
        'stato post
        If SB1_34_vitaNom_post = -1 Then
            ' A missing post-intervention scenario is not fatal: status 1 keeps the
            ' pre-intervention result and marks the post class with -1.
            MsgBox("I dati nello scenario post-intervento non sono stati salvati! Verrà determinata solo la classe di rischio pre-intervento!", MsgBoxStyle.Exclamation, "CLASSIFICAZIONE RISCHIO SISMICO")
            SB1_34_DatiSalvatiConv = 1
            SB1_34_classeRischioInt(1) = -1
        Else
            SB1_34_DatiSalvatiConv = 2
        End If
    End Sub


    ''' <summary>
    ''' Reads the return periods, PGA values and SB1_34_PreVerificato and fills the lambda, PAM, ISV
    ''' and class fields; it does not consult SB1_34_DatiSalvatiConv, so post-intervention values
    ''' are computed either way.
    ''' </summary>
    Public Sub SB1_10_Calcoli_rischioSismicoConv()
        Dim integrale As Double
        Dim ss As String

        '*****TMP mettiamo l'array dei CR al posto di turno
        SB1_34_PAM_pre = 0
        SB1_34_PAM_post = 0
        SB1_34_CRperc(0) = 0
        SB1_34_CRperc(1) = 7
        SB1_34_CRperc(2) = 15
        SB1_34_CRperc(3) = 50
        SB1_34_CRperc(4) = 80
        SB1_34_CRperc(5) = 100
        '*****TMP

        'calcolo dei valori di lambda# per sslu presupponendo che siano non nulli 
        'es - se il tempo di ritorno dello SLC è 1000 allora il valore del rateo di eccedenze lambdaSLC è 1/1000 etc.
        '--------------------------------
        'per lo STATO LIMITE CRITICO
        For ii = 2 To 3 'calcolo su 2 statolimite 
            ' With Tr = 5 the rate is 0.2, which the cap below cuts to 0.1; a return period of 0
            ' gives an infinite rate rather than an error, since the division is in Double.
            SB1_34_lambda_pre(ii) = 1 / SB1_34_TrC_pre(ii)
            SB1_34_lambda_post(ii) = 1 / SB1_34_TrC_post(ii)
            SB1_34_lambda_dom(ii) = 1 / SB1_34_Tr_dom(ii)
        Next
        'tronco su 0.1 il valore di lambda di SLC
        If SB1_34_lambda_pre(2) > 0.1 Then SB1_34_lambda_pre(2) = 0.1
        ' Only pre and post index 2 are capped; the demand rate at index 2 keeps its raw value.
        If SB1_34_lambda_post(2) > 0.1 Then SB1_34_lambda_post(2) = 0.1
        'calcolo dei valori di lambda# per sslu nulli
        SB1_34_lambda_pre(0) = 0.1
        ' Derived points: with Tr = 500 and 1000, lambda(2) = 0.002 and lambda(3) = 0.001, so
        ' index 1 becomes min(0.1, 0.00334) = 0.00334 and index 4 becomes 0.00049.
        SB1_34_lambda_pre(1) = Math.Min(0.1, 1.67 * SB1_34_lambda_pre(2))
        SB1_34_lambda_pre(4) = 0.49 * SB1_34_lambda_pre(3)
        SB1_34_lambda_pre(5) = 0

        SB1_34_lambda_post(0) = 0.1
        SB1_34_lambda_post(1) = Math.Min(0.1, 1.67 * SB1_34_lambda_post(2))
        SB1_34_lambda_post(4) = 0.49 * SB1_34_lambda_post(3)
        SB1_34_lambda_post(5) = 0

        ' The demand rates are filled the same way but are not used by the PAM or ISV steps below.
        SB1_34_lambda_dom(0) = 0.1
        SB1_34_lambda_dom(1) = Math.Min(0.1, 1.67 * SB1_34_lambda_dom(2))
        SB1_34_lambda_dom(4) = 0.49 * SB1_34_lambda_dom(3)
        SB1_34_lambda_dom(5) = 0


        '------------------------------------------------------------------------------------------------------------
        '****Determinazione del PAM
        '------------------------------------------------------------------------------------------------------------
        integrale = 0
        ' Trapezoid rule over the rate axis: each step adds the rate gap times the mean of two
        ' neighbouring percentages, and integrale is reassigned each pass, not summed. With the
        ' rates above: 0.09666*3.5 + 0.00134*11 + 0.001*32.5 + 0.00051*65 = 0.4187.
        For ii = 1 To 4
            integrale = (Math.Abs(SB1_34_lambda_pre(ii) - SB1_34_lambda_pre(ii - 1)) * (SB1_34_CRperc(ii) + SB1_34_CRperc(ii - 1))) / 2
            SB1_34_PAM_pre = SB1_34_PAM_pre + integrale
        Next
        ' The tail from lambda(4) down to zero is added as a rectangle at 100 percent: 0.00049*100
        ' = 0.049, giving PAM 0.4677, class A+.
        SB1_34_PAM_pre = SB1_34_PAM_pre + SB1_34_lambda_pre(4) * SB1_34_CRperc(5)

        integrale = 0
        For ii = 1 To 4
            integrale = (Math.Abs(SB1_34_lambda_post(ii) - SB1_34_lambda_post(ii - 1)) * (SB1_34_CRperc(ii) + SB1_34_CRperc(ii - 1))) / 2
            SB1_34_PAM_post = SB1_34_PAM_post + integrale
        Next
        SB1_34_PAM_post = SB1_34_PAM_post + SB1_34_lambda_post(4) * SB1_34_CRperc(5)
        '------------------------------------------------------------------------------------------------------------
        '****Determinazione del ISV
        '------------------------------------------------------------------------------------------------------------
        SB1_34_ISV_pre = SB1_34_PGAc_pre(3) / SB1_34_PGAd(3) * 100
        SB1_34_ISV_post = SB1_34_PGAc_post(3) / SB1_34_PGAd(3) * 100
        '------------------------------------------------------------------------------------------------------------
        '****Determinazione della classe 
        '------------------------------------------------------------------------------------------------------------
        'classePAM
        ss = SB1_10_ClassePAM_(SB1_34_PAM_pre, 0)
        ss = SB1_10_ClassePAM_(SB1_34_PAM_post, 1)
        'classeISV
        ss = SB1_10_ClasseISV_(SB1_34_ISV_pre, 0)
        ss = SB1_10_ClasseISV_(SB1_34_ISV_post, 1)
        'classeRischio
        For ii = 0 To 1
            ' A larger integer means higher risk, so the worse of the two indices wins; e.g. PAM
            ' A+ (0) and ISV C (3) give C.
            If SB1_34_classePAMint(ii) >= SB1_34_classeISVint(ii) Then
                SB1_34_classeRischio(ii) = SB1_10_daNumAlettera_(SB1_34_classePAMint(ii))
                SB1_34_classeRischioInt(ii) = SB1_34_classePAMint(ii)
            Else
                SB1_34_classeRischio(ii) = SB1_10_daNumAlettera_(SB1_34_classeISVint(ii))
                SB1_34_classeRischioInt(ii) = SB1_34_classeISVint(ii)
            End If
        Next

        'Se la verifica PRE non è stata effettuata si possono definire solo degli intervalli e quindi la classe risulta qualitativa
        'quindi si ottribuisce la classe G (rischio massimo pre intervento)
        If SB1_34_PreVerificato = 0 Then
            SB1_34_classeRischio(0) = "G"
            SB1_34_classeRischioInt(0) = 7
        End If

    End Sub

    'ex SB1_10_daNumAlettera_: trova la lettera della classe a partire dal numero
    Public Function SB1_10_daNumAlettera_(ByVal indice As Integer) As String
        ' Any value outside 0 to 7, including -1 from an unclassifiable index, maps to NC.
        Select Case indice
            Case 0
                SB1_10_daNumAlettera_ = "A+"
            Case 1
                SB1_10_daNumAlettera_ = "A"
            Case 2
                SB1_10_daNumAlettera_ = "B"
            Case 3
                SB1_10_daNumAlettera_ = "C"
            Case 4
                SB1_10_daNumAlettera_ = "D"
            Case 5
                SB1_10_daNumAlettera_ = "E"
            Case 6
                SB1_10_daNumAlettera_ = "F"
            Case 7
                SB1_10_daNumAlettera_ = "G"
            Case Else
                SB1_10_daNumAlettera_ = "NC"
        End Select
    End Function
    'ex SB1_10_ClassePAM_: calcola e restituisce la classe di rischio in funzione del valore del PAM e ritorna la stringa
    Public Function SB1_10_ClassePAM_(ByVal indicePAM As Double, ByVal stato As Integer) As String

        ' Bands are tested from the highest; at exactly 7.5 the first test wins, so 7.5 is G,
        ' while 4.5 falls in E and 1.0 in A. Example: 3.0 gives D (4).
        If indicePAM >= 7.5 Then
            SB1_10_ClassePAM_ = "G"
            SB1_34_classePAMint(stato) = 7
        ElseIf indicePAM > 4.5 And indicePAM <= 7.5 Then
            SB1_10_ClassePAM_ = "F"
            SB1_34_classePAMint(stato) = 6
        ElseIf indicePAM > 3.5 And indicePAM <= 4.5 Then
            SB1_10_ClassePAM_ = "E"
            SB1_34_classePAMint(stato) = 5
        ElseIf indicePAM > 2.5 And indicePAM <= 3.5 Then
            SB1_10_ClassePAM_ = "D"
            SB1_34_classePAMint(stato) = 4
        ElseIf indicePAM > 1.5 And indicePAM <= 2.5 Then
            SB1_10_ClassePAM_ = "C"
            SB1_34_classePAMint(stato) = 3
        ElseIf indicePAM > 1 And indicePAM <= 1.5 Then
            SB1_10_ClassePAM_ = "B"
            SB1_34_classePAMint(stato) = 2
        ElseIf indicePAM > 0.5 And indicePAM <= 1 Then
            SB1_10_ClassePAM_ = "A"
            SB1_34_classePAMint(stato) = 1
        ElseIf indicePAM <= 0.5 Then
            SB1_10_ClassePAM_ = "A+"
            SB1_34_classePAMint(stato) = 0
        Else
            SB1_10_ClassePAM_ = "NC"
            SB1_34_classePAMint(stato) = -1
        End If

    End Function

    'ex SB1_10_ClasseISV_: calcola e restituisce la classe di rischio in funzione del valore di ISV e ritorna la stringa
    Public Function SB1_10_ClasseISV_(ByVal indiceISV As Double, ByVal stato As Integer) As String
        ' Unlike PAM, a higher ISV means lower risk and the scale stops at F; e.g. 70 gives B (2),
        ' 15 gives F and anything above 100 gives A+.
        If indiceISV <= 15 Then
            SB1_10_ClasseISV_ = "F"
            SB1_34_classeISVint(stato) = 6
        ElseIf indiceISV > 15 And indiceISV <= 30 Then
            SB1_10_ClasseISV_ = "E"
            SB1_34_classeISVint(stato) = 5
        ElseIf indiceISV > 30 And indiceISV <= 45 Then
            SB1_10_ClasseISV_ = "D"
            SB1_34_classeISVint(stato) = 4
        ElseIf indiceISV > 45 And indiceISV <= 60 Then
            SB1_10_ClasseISV_ = "C"
            SB1_34_classeISVint(stato) = 3
        ElseIf indiceISV > 60 And indiceISV <= 80 Then
            SB1_10_ClasseISV_ = "B"
            SB1_34_classeISVint(stato) = 2
        ElseIf indiceISV > 80 And indiceISV <= 100 Then
            SB1_10_ClasseISV_ = "A"
            SB1_34_classeISVint(stato) = 1
        ElseIf indiceISV > 100 Then
            SB1_10_ClasseISV_ = "A+"
            SB1_34_classeISVint(stato) = 0
        Else
            ' Reached only for NaN, since the bands above cover every other number.
            SB1_10_ClasseISV_ = "NC"
            SB1_34_classeISVint(stato) = -1
        End If

    End Function

    '-----------------------------------------------------------------------------------------------------------
    '''''fine modulo: SB1.calcoli
    '-----------------------------------------------------------------------------------------------------------
    '-----------------------------------------------------------------------------------------------------------
End Module
