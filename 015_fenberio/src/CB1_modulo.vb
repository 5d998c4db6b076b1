Module CB1_modulo
    Public CB4_BMPlarghezza, CB4_BMPaltezza As Integer
    Public CB4_penna1, CB4_penna2, CB4_penna3, CB4_penna4 As Pen

    Sub CB4_ImpostazioniIniziali(ByVal larghezza As Integer, ByVal altezza As Integer, _
                                 ByVal penna1 As Pen, Optional ByVal penna2 As Pen = Nothing, _
                                 Optional ByVal penna3 As Pen = Nothing, Optional ByVal penna4 As Pen = Nothing)

        ' Optional pens passed as Nothing keep the value from an earlier call. This must run
        ' before the drawing routines, because they read the size and all four pens from here.
        CB4_BMPlarghezza = larghezza
        CB4_BMPaltezza = altezza
        CB4_penna1 = penna1
        If Not IsNothing(penna2) Then CB4_penna2 = penna2
        If Not IsNothing(penna3) Then CB4_penna3 = penna3
        If Not IsNothing(penna4) Then CB4_penna4 = penna4
    End Sub


    Sub CB4_CreaBitmapSpettro(ByVal percorso As String, ByVal T_ese() As Double, ByVal T_ela() As Double, _
                             ByVal AccEse() As Double, ByVal AccEla() As Double, ByVal tipoSpettro As Integer)

        '********************INIZIO DELLE ISTRUZIONI COMUNI AD TUTTE LE BMP**********************

        'dichiaro la variabile di tipo Bitmap
        Dim bmp As New Bitmap(CB4_BMPlarghezza, CB4_BMPaltezza)
        'dichiaro la Variabile che uso per disegnare sulla Bitmap
        Dim g As System.Drawing.Graphics
        'creo la superficie grafica sulla Bitmap
        g = System.Drawing.Graphics.FromImage(bmp)
        ' Anti-aliasing smooths the sloped curve segments and arrowheads.
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        'dichiaro i pennini coi quali disegnerò le varie linee
        Dim penna1 As New Drawing.Pen(Drawing.Color.Black, 1)
        Dim penna3 As New Drawing.Pen(Drawing.Color.Black, 3)
        '********************FINE DELLE ISTRUZIONI COMUNI AD TUTTE LE BMP**********************

        'dichiaro i vari contatori
        Dim i, incrX, incrY, pass, contMax, confronto As Integer
        'fattori di scala in pixel
        Dim fattT, fattA, fattTese, fattTela As Double

        Dim fontAsse As New Font("Arial", 10)
        Dim fontAltro As New Font("Arial", 10, FontStyle.Bold)

        '********************INIZIO DELL'IMPOSTAZIONE DELLE COSTANTI PER OGNI TABELLA**********************

        'estremo superiore dell'asse Y
        Dim asseY() As Integer = {60, 10}
        'estremo inferiore dell'asse Y
        Dim assefine1() As Integer = {60, CB4_BMPaltezza - 50}
        'punto dell'origine
        Dim punto0() As Integer = {assefine1(0), assefine1(1)}
        'punto finale dell'asse X
        Dim asseX() As Integer = {CB4_BMPlarghezza - 50, assefine1(1)}

        ' Each arrowhead arm is 7 px long at 45 degrees.
        contMax = 7
        incrY = 20
        incrX = 40

        ' These arrays hold 36 values (indices 0 to 35), so T_ela and AccEla may have at most 36
        ' entries or the loops below go out of range.
        Dim AccElaProg(35) As Double
        Dim AccApprox(35) As Double

        Dim perT As Double

        ' Both period arrays share one scale so all four curves line up on the same time axis.
        ' Example: width 600 gives an axis from 60 to 550, so 490 px; with a largest period of 4 s
        ' that is 122.5 px/s, and the factor 0.95 makes it about 116.4 px/s. An empty array makes
        ' Max throw, and a largest period of 0 makes the scale infinite.
        fattTese = (asseX(0) - punto0(0)) / T_ese.Max
        fattTela = (asseX(0) - punto0(0)) / T_ela.Max
        fattT = 0.95 * Math.Min(fattTela, fattTese)
        ' The tallest elastic value fills 90% of the axis height. Example: height 400 puts the
        ' origin at y 350, so (350 - 10) * 0.9 = 306 px for AccEla.Max.
        fattA = 0.9 * (assefine1(1) - asseY(1)) / AccEla.Max

        Dim pixEse() As Integer
        ReDim pixEse(Math.Max(T_ese.Length, T_ela.Length) - 1)
        Dim pixEla() As Integer
        ReDim pixEla(Math.Max(T_ese.Length, T_ela.Length) - 1)

        ' Only entries from index 1 are divided by RD1_34_q(tipoSpettro); entry 0 is copied
        ' unchanged, so the design curve starts at the same value as the elastic one.
        AccElaProg(0) = AccEla(0)
        For i = 1 To T_ela.Length - 1
            AccElaProg(i) = AccEla(i) / RD1_34_q(tipoSpettro)
        Next
        For i = 0 To T_ela.Length - 1
            AccApprox(i) = AccElaProg(i) * RD1_34_rapp(tipoSpettro)
        Next
        '*********************FINE DELLE ISTRUZIONI COMUNI PER OGNI TABELLA*********************************

        Dim asseY1, asseX1, asseX2 As String
        Dim AccE, AccEseBMP, AccElaBMP, AccElaProgBMP As String

        '************************INIZIO DISEGNO BMP********************************************

        g.Clear(Color.White)

        'definisco l'asse delle ordinate
        g.DrawLine(penna1, asseY(0), asseY(1), assefine1(0), assefine1(1))
        'definisco le due linee freccia della fine dell'asse delle ordinate
        g.DrawLine(penna1, asseY(0), asseY(1), asseY(0) - contMax, asseY(1) + contMax)
        g.DrawLine(penna1, asseY(0), asseY(1), asseY(0) + contMax, asseY(1) + contMax)
        'definisco l'asse delle ascisse
        g.DrawLine(penna1, punto0(0), punto0(1), asseX(0), asseX(1))
        'definisco le due linee freccia della fine dell'asse delle ascisse
        g.DrawLine(penna1, asseX(0), asseX(1), asseX(0) - contMax, asseX(1) + contMax)
        g.DrawLine(penna1, asseX(0), asseX(1), asseX(0) - contMax, asseX(1) - contMax)

        'scrivo il nome dell'asse delle ordinate
        Dim rectangle1 As New RectangleF(5, 5, incrX, incrY)
        asseY1 = "Sd(g)"
        'disegno il rettangolo per sovrascrivere al di sotto del testo
        g.FillRectangle(Brushes.White, rectangle1)
        g.DrawRectangle(Pens.White, rectangle1.X, rectangle1.Y, rectangle1.Width, rectangle1.Height)
        'disegno il testo
        g.DrawString(asseY1, fontAsse, Brushes.Black, rectangle1)

        'scrivo il nome all'estremo destro dell'asse delle ascisse
        Dim rectangle As New RectangleF(asseX(0) + 10, asseX(1) - 10, incrX, incrY)
        asseX1 = "T(s)"
        'disegno il rettangolo per sovrascrivere al di sotto del testo
        g.FillRectangle(Brushes.White, rectangle)
        g.DrawRectangle(Pens.White, rectangle.X, rectangle.Y, rectangle.Width, rectangle1.Height)
        'disegno il testo
        g.DrawString(asseX1, fontAsse, Brushes.Black, rectangle)
        '************************INIZIO DISEGNO LEGENDA************************************
        Dim rectangle3 As New RectangleF(asseX(0) - 120, asseY(1), 120, asseY(1) + 50)
        AccE = "Elastico" & vbCrLf & "Progetto" & vbCrLf & "Esercizio" & vbCrLf & "Es. approssimato"
        g.FillRectangle(Brushes.White, rectangle3)
        g.DrawRectangle(Pens.White, rectangle3.X, rectangle3.Y, rectangle3.Width, rectangle3.Height)
        g.DrawString(AccE, fontAsse, Brushes.Black, rectangle3)

        'CB4_penna1 = AccEla
        g.DrawLine(CB4_penna1, asseX(0) - 140, asseY(1) + 5, asseX(0) - 125, asseY(1) + 5)
        'CB4_penna2 = AccElaProg
        g.DrawLine(CB4_penna2, asseX(0) - 140, asseY(1) + 21, asseX(0) - 125, asseY(1) + 21)
        'CB4_penna3 = AccEse
        g.DrawLine(CB4_penna3, asseX(0) - 140, asseY(1) + 37, asseX(0) - 125, asseY(1) + 37)
        'CB4_penna4 = AccApprox
        g.DrawLine(CB4_penna4, asseX(0) - 140, asseY(1) + 53, asseX(0) - 125, asseY(1) + 53)

        '************************INIZIO DISEGNO ACCELERAZIONE ELASTICA************************************

        For i = 0 To T_ela.Length - 1
            ' Y is subtracted from the origin because bitmap rows grow downward. pixEse and pixEla
            ' are scratch buffers refilled for each curve.
            pixEse(i) = punto0(0) + T_ela(i) * fattT
            pixEla(i) = assefine1(1) - AccEla(i) * fattA
        Next
        For i = 0 To T_ela.Length - 2
            g.DrawLine(CB4_penna1, pixEse(i), pixEla(i), pixEse(i + 1), pixEla(i + 1))
        Next

        '************************INIZIO DISEGNO ACCELERAZIONE DI PROGETTO************************************
        For i = 0 To T_ela.Length - 1
            pixEse(i) = punto0(0) + T_ela(i) * fattT
            pixEla(i) = assefine1(1) - AccElaProg(i) * fattA
        Next

        For i = 0 To T_ela.Length - 2
            g.DrawLine(CB4_penna2, pixEse(i), pixEla(i), pixEse(i + 1), pixEla(i + 1))
        Next

        '************************INIZIO DISEGNO ACCELERAZIONE A T ESERCIZIO************************************

        For i = 0 To T_ese.Length - 1
            pixEse(i) = punto0(0) + T_ese(i) * fattT
            pixEla(i) = assefine1(1) - AccEse(i) * fattA
        Next
        For i = 0 To T_ese.Length - 2
            g.DrawLine(CB4_penna3, pixEse(i), pixEla(i), pixEse(i + 1), pixEla(i + 1))
        Next

        '************************INIZIO DISEGNO ACCELERAZIONE A T ESERCIZIO APPROSSIMATO************************************

        For i = 0 To T_ela.Length - 1
            pixEse(i) = punto0(0) + T_ela(i) * fattT
            pixEla(i) = assefine1(1) - AccApprox(i) * fattA
        Next
        For i = 0 To T_ela.Length - 2
            g.DrawLine(CB4_penna4, pixEse(i), pixEla(i), pixEse(i + 1), pixEla(i + 1))
        Next

        '************************INIZIO SCRITTURA SULL'ASSE DELLE ASCISSE************************************

        'scrivo i Tb, Tc e Td nella Bmp------------------------------------------------

        If tipoSpettro = 0 Then
            ' confronto picks which entry of RD1_34_Tb, RD1_34_Tc and RD1_34_Td gives the markers:
            ' index 0 when tipoSpettro is 0, index 2 otherwise.
            confronto = 0
        Else
            confronto = 2
        End If

        ' A tick is drawn every 0.1 s while below the last period. Labels go only on passes 0, 4,
        ' 9, 14 and 19, which gives 0.1, 0.5, 1.0, 1.5 and 2.0 s. Later ticks have no label. The
        ' sum drifts slightly with each step, but N1 rounds the label back to one decimal.
        perT = 0.1
        pass = 0
        While perT < T_ela.Last
            'traccio le lineette sull'asse delle ascisse
            g.DrawLine(penna1, CInt(punto0(0) + perT * fattT), asseX(1) + 5, CInt(punto0(0) + perT * fattT), asseX(1) - 5)
            If pass = 0 Or pass = 4 Or pass = 9 Or pass = 14 Or pass = 19 Then
                'scrivo i numeri sotto le lineette
                Dim RectangleT As New RectangleF(CInt(punto0(0) + perT * fattT) - 10, asseX(1) + 10, incrX, incrY)
                asseX2 = perT.ToString("N1")
                'disegno il rettangolo per sovrascrivere al di sotto del testo
                g.FillRectangle(Brushes.White, RectangleT)
                g.DrawRectangle(Pens.White, RectangleT.X, RectangleT.Y, RectangleT.Width, RectangleT.Height)
                'disegno il testo
                g.DrawString(asseX2, fontAsse, Brushes.Black, RectangleT)
            End If
            perT = perT + 0.1
            pass = pass + 1
        End While

        '*************************** TB *************************
        Dim PosB, PosC, PosD As String

        ' The TB, TC and TD markers use the 3 px pen. Their labels sit 30 px below the axis, under
        ' the numeric labels at 10 px, so the two rows do not overlap.
        g.DrawLine(penna3, CInt(punto0(0) + RD1_34_Tb(confronto) * fattT), asseX(1) + 5, CInt(punto0(0) + RD1_34_Tb(confronto) * fattT), asseX(1) - 5)
        'scrivo il nome sotto la lineetta
        Dim RectangleB As New RectangleF(CInt(punto0(0) + RD1_34_Tb(confronto) * fattT) - 8, asseX(1) + 30, incrX, incrY)
        PosB = "TB"
        'disegno il rettangolo per sovrascrivere al di sotto del testo
        g.FillRectangle(Brushes.White, RectangleB)
        g.DrawRectangle(Pens.White, RectangleB.X, RectangleB.Y, RectangleB.Width, RectangleB.Height)
        'disegno il testo
        g.DrawString(PosB, fontAltro, Brushes.Black, RectangleB)

        '**************************** TC  ************************
        g.DrawLine(penna3, CInt(punto0(0) + RD1_34_Tc(confronto) * fattT), asseX(1) + 5, CInt(punto0(0) + RD1_34_Tc(confronto) * fattT), asseX(1) - 5)
        'scrivo il nome sotto la lineetta
        Dim RectangleC As New RectangleF(CInt(punto0(0) + RD1_34_Tc(confronto) * fattT) - 8, asseX(1) + 30, incrX, incrY)
        PosC = "TC"
        'disegno il rettangolo per sovrascrivere al di sotto del testo
        g.FillRectangle(Brushes.White, RectangleC)
        g.DrawRectangle(Pens.White, RectangleC.X, RectangleC.Y, RectangleC.Width, RectangleC.Height)
        'disegno il testo
        g.DrawString(PosC, fontAltro, Brushes.Black, RectangleC)

        '******************************TD**************************************
        g.DrawLine(penna3, CInt(punto0(0) + RD1_34_Td(confronto) * fattT), asseX(1) + 5, CInt(punto0(0) + RD1_34_Td(confronto) * fattT), asseX(1) - 5)
        'scrivo il nome sotto la lineetta
        Dim RectangleD As New RectangleF(CInt(punto0(0) + RD1_34_Td(confronto) * fattT) - 8, asseX(1) + 30, incrX, incrY)
        PosD = "TD"
        'disegno il rettangolo per sovrascrivere al di sotto del testo
        g.FillRectangle(Brushes.White, RectangleD)
        g.DrawRectangle(Pens.White, RectangleD.X, RectangleD.Y, RectangleD.Width, RectangleD.Height)
        'disegno il testo
        g.DrawString(PosD, fontAltro, Brushes.Black, RectangleD)

        '************************INIZIO SCRITTURA SULL'ASSE DELLE ORDINATE************************************

        'scrivo l'accelerazione elastica
        g.DrawLine(penna1, punto0(0) - 5, CInt(assefine1(1) - AccEla(1) * fattA), punto0(0) + 5, CInt(assefine1(1) - AccEla(1) * fattA))
        Dim RectangleAccElaBMP As New RectangleF(punto0(0) - 50, CInt(assefine1(1) - AccEla(1) * fattA) - 8, incrX, incrY)
        ' The Double is turned into text by an implicit conversion, so the decimal separator
        ' follows the current culture.
        AccElaBMP = Math.Round(AccEla(1), 3)
        'disegno il rettangolo per sovrascrivere al di sotto del testo
        g.FillRectangle(Brushes.White, RectangleAccElaBMP)
        g.DrawRectangle(Pens.White, RectangleAccElaBMP.X, RectangleAccElaBMP.Y, RectangleAccElaBMP.Width, RectangleAccElaBMP.Height)
        'disegno il testo
        g.DrawString(AccElaBMP, fontAsse, Brushes.Black, RectangleAccElaBMP)

        'scrivo l'accelerazione di progetto
        g.DrawLine(penna1, punto0(0) - 5, CInt(assefine1(1) - AccElaProg(1) * fattA), punto0(0) + 5, CInt(assefine1(1) - AccElaProg(1) * fattA))
        Dim RectangleAccElaProgBMP As New RectangleF(punto0(0) - 50, CInt(assefine1(1) - AccElaProg(1) * fattA) - 8, incrX, incrY)
        AccElaProgBMP = Math.Round(AccElaProg(1), 3)
        'disegno il rettangolo per sovrascrivere al di sotto del testo
        g.FillRectangle(Brushes.White, RectangleAccElaProgBMP)
        g.DrawRectangle(Pens.White, RectangleAccElaProgBMP.X, RectangleAccElaProgBMP.Y, RectangleAccElaProgBMP.Width, RectangleAccElaProgBMP.Height)
        'disegno il testo
        g.DrawString(AccElaProgBMP, fontAsse, Brushes.Black, RectangleAccElaProgBMP)

        'scrivo l'accelerazione di esercizio
        g.DrawLine(penna1, punto0(0) - 5, CInt(assefine1(1) - AccEse(1) * fattA), punto0(0) + 5, CInt(assefine1(1) - AccEse(1) * fattA))
        Dim RectangleAccEseBMP As New RectangleF(punto0(0) - 50, CInt(assefine1(1) - AccEse(1) * fattA) - 8, incrX, incrY)
        AccEseBMP = Math.Round(AccEse(1), 3)
        'disegno il rettangolo per sovrascrivere al di sotto del testo
        g.FillRectangle(Brushes.White, RectangleAccEseBMP)
        g.DrawRectangle(Pens.White, RectangleAccEseBMP.X, RectangleAccEseBMP.Y, RectangleAccEseBMP.Width, RectangleAccEseBMP.Height)
        'disegno il testo
        g.DrawString(AccEseBMP, fontAsse, Brushes.Black, RectangleAccEseBMP)


        '************************FINE DELLE ISTRUZIONI COMUNI AD OGNI TIPO DI TABELLA**********************

        CB5_salvaBMP(bmp, percorso)
        g.Dispose()
        bmp.Dispose()
        penna1.Dispose()
        penna3.Dispose()
        fontAsse.Dispose()
        fontAltro.Dispose()

    End Sub

    Sub CB4_CreaBitmapPAM(ByVal percorso As String, ByVal lambda() As Double, _
                      ByVal CR_perc() As Double, ByVal lambdaDom() As Double, ByVal scenario As Integer)

        '********************INIZIO DELLE ISTRUZIONI COMUNI AD TUTTE LE BMP**********************
        'creo la Bitmap da disegnare
        Dim bmp As New Bitmap(CB4_BMPlarghezza, CB4_BMPaltezza)
        'dichiaro la Variabile che uso per disegnare sulla Bitmap
        Dim g As System.Drawing.Graphics
        'creo la superficie grafica sulla Bitmap
        g = System.Drawing.Graphics.FromImage(bmp)
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        'dichiaro i pennini coi quali disegnerò le varie linee
        Dim penna1 As New Drawing.Pen(Drawing.Color.Black, 1)
        Dim penna3 As New Drawing.Pen(Drawing.Color.Black, 3)
        '********************FINE DELLE ISTRUZIONI COMUNI AD TUTTE LE BMP**********************

        'dichiaro i vari contatori
        Dim cnt, incrX, incrY, contMax As Integer

        Dim fontAsse As New Font("Arial", 10)
        Dim fontAltro As New Font("Arial", 10, FontStyle.Bold)

        '********************INIZIO DELL'IMPOSTAZIONE DELLE COSTANTI PER OGNI TABELLA**********************

        'estremo superiore dell'asse Y
        Dim asseY() As Integer = {60, 30}
        'estremo inferiore dell'asse Y
        Dim assefine1() As Integer = {60, CB4_BMPaltezza - 50}
        'punto dell'origine
        Dim punto0() As Integer = {assefine1(0), assefine1(1)}
        'punto finale dell'asse X
        Dim asseX() As Integer = {CB4_BMPlarghezza - 50, assefine1(1)}

        contMax = 7
        incrY = 20
        ' The text boxes are 280 px wide so the long axis titles fit on one line.
        incrX = 280

        Dim fattX, fattY As Double

        ' Both curves use lambda's scale, so lambdaDom is drawn against the largest value of
        ' lambda. Each of lambda, CR_perc and lambdaDom must have at least six entries, because
        ' exactly points 0 to 5 are drawn.
        fattX = 0.95 * (asseX(0) - punto0(0)) / lambda.Max
        ' Y is always scaled to 0-100% of CR, with 10% headroom. Example: height 400 gives (350 -
        ' 30) * 0.9 / 100 = 2.88 px per percent.
        fattY = 0.9 * (assefine1(1) - asseY(1)) / 100

        Dim pixLambda(), pixCR() As Integer

        ReDim pixLambda(5)
        ReDim pixCR(5)


        '*********************FINE DELLE ISTRUZIONI COMUNI PER OGNI TABELLA*********************************
        '************************INIZIO DISEGNO BMP********************************************

        g.Clear(Color.White)

        'definisco l'asse delle ordinate
        g.DrawLine(penna1, asseY(0), asseY(1), assefine1(0), assefine1(1))
        'definisco le due linee freccia della fine dell'asse delle ordinate
        g.DrawLine(penna1, asseY(0), asseY(1), asseY(0) - contMax, asseY(1) + contMax)
        g.DrawLine(penna1, asseY(0), asseY(1), asseY(0) + contMax, asseY(1) + contMax)
        'definisco l'asse delle ascisse
        g.DrawLine(penna1, punto0(0), punto0(1), asseX(0), asseX(1))
        'definisco le due linee freccia della fine dell'asse delle ascisse
        g.DrawLine(penna1, asseX(0), asseX(1), asseX(0) - contMax, asseX(1) + contMax)
        g.DrawLine(penna1, asseX(0), asseX(1), asseX(0) - contMax, asseX(1) - contMax)

        'scrivo il nome dell'asse delle ordinate
        Dim rectangle1 As New RectangleF(5, 0, incrX, incrY)
        Dim scrittaY As String
        scrittaY = "Perdita economica diretta (% di CR)"
        'disegno il rettangolo per sovrascrivere al di sotto del testo
        g.FillRectangle(Brushes.White, rectangle1)
        g.DrawRectangle(Pens.White, rectangle1.X, rectangle1.Y, rectangle1.Width, rectangle1.Height)
        'disegno il testo
        g.DrawString(scrittaY, fontAsse, Brushes.Black, rectangle1)

        'scrivo il nome dell'asse delle ascisse
        Dim rectangle As New RectangleF(asseX(0) / 3, asseX(1) + 30, incrX, incrY)
        Dim scrittaX As String
        scrittaX = "Frequenza media annua di superamento"
        'disegno il rettangolo per sovrascrivere al di sotto del testo
        g.FillRectangle(Brushes.White, rectangle)
        g.DrawRectangle(Pens.White, rectangle.X, rectangle.Y, rectangle.Width, rectangle1.Height)
        'disegno il testo
        g.DrawString(scrittaX, fontAsse, Brushes.Black, rectangle)

        '************************INIZIO DISEGNO LEGENDA************************************
        Dim rectangle3 As New RectangleF(asseX(0) - 120, asseY(1), 120, asseY(1) + 50)
        Dim mettiCR As String

        ' scenario 0 labels the legend pre-intervention, and any other value labels it
        ' post-intervention.
        If scenario = 0 Then
            mettiCR = "Domanda" & vbCrLf & "Pre-intervento"
        Else
            mettiCR = "Domanda" & vbCrLf & "Post-intervento"
        End If
        g.FillRectangle(Brushes.White, rectangle3)
        g.DrawRectangle(Pens.White, rectangle3.X, rectangle3.Y, rectangle3.Width, rectangle3.Height)
        g.DrawString(mettiCR, fontAsse, Brushes.Black, rectangle3)

        ' The first swatch is the thin black pen used for the lambdaDom curve. The second is
        ' CB4_penna1, used for the scenario curve.
        g.DrawLine(penna1, asseX(0) - 140, asseY(1) + 5, asseX(0) - 125, asseY(1) + 5)
        g.DrawLine(CB4_penna1, asseX(0) - 140, asseY(1) + 21, asseX(0) - 125, asseY(1) + 21)

        '************************INIZIO DISEGNO LINEA CRp ************************************

        For cnt = 0 To 5
            pixLambda(cnt) = punto0(0) + lambda(cnt) * fattX
            pixCR(cnt) = assefine1(1) - CR_perc(cnt) * fattY
        Next
        For cnt = 0 To 4
            g.DrawLine(CB4_penna1, pixLambda(cnt), pixCR(cnt), pixLambda(cnt + 1), pixCR(cnt + 1))
        Next


        '************************INIZIO DISEGNO LINEA CRd ************************************

        For cnt = 0 To 5
            pixLambda(cnt) = punto0(0) + lambdaDom(cnt) * fattX
            pixCR(cnt) = assefine1(1) - CR_perc(cnt) * fattY
        Next

        For cnt = 0 To 4
            g.DrawLine(penna1, pixLambda(cnt), pixCR(cnt), pixLambda(cnt + 1), pixCR(cnt + 1))
        Next

        '************************INIZIO SCRITTURA SULL'ASSE DELLE ASCISSE************************************

        Dim fatt As Double
        fatt = 0.01
        cnt = 0

        ' Ticks go every 0.01 while below the first element of lambda. Labels show the value as a
        ' percent at 1%, 5%, 10%, 15% and 20%.
        While fatt < lambda.First
            'traccio le lineette sull'asse delle ascisse
            g.DrawLine(penna1, CInt(punto0(0) + fatt * fattX), asseX(1) + 5, CInt(punto0(0) + fatt * fattX), asseX(1) - 5)
            If cnt = 0 Or cnt = 4 Or cnt = 9 Or cnt = 14 Or cnt = 19 Then
                'scrivo i numeri sotto le lineette
                Dim RectangleFreq As New RectangleF(CInt(punto0(0) + fatt * fattX) - 10, asseX(1) + 10, 40, incrY)
                Dim scrivi1 As Double
                scrivi1 = fatt * 100
                Dim scrivi As String
                scrivi = scrivi1.ToString("N0") & "%"

                'disegno il rettangolo per sovrascrivere al di sotto del testo
                g.FillRectangle(Brushes.White, RectangleFreq)
                g.DrawRectangle(Pens.White, RectangleFreq.X, RectangleFreq.Y, RectangleFreq.Width, RectangleFreq.Height)
                'disegno il testo
                g.DrawString(scrivi, fontAsse, Brushes.Black, RectangleFreq)
            End If
            fatt = fatt + 0.01
            cnt = cnt + 1
        End While

        '************************INIZIO SCRITTURA SULL'ASSE DELLE ORDINATE************************************
        'scrivo le percentuali di perdita CRp

        fatt = 10
        cnt = 0
        ' Ticks go every 10% up to and including the last element of CR_perc. Labels are drawn at
        ' 10%, 50% and 100%, and at 150% or 200% only if CR_perc reaches them.
        While fatt <= CR_perc.Last
            'traccio le lineette sull'asse delle ordinate
            g.DrawLine(penna1, asseY(0) + 5, CInt(assefine1(1) - fatt * fattY), asseY(0) - 5, CInt(assefine1(1) - fatt * fattY))
            If cnt = 0 Or cnt = 4 Or cnt = 9 Or cnt = 14 Or cnt = 19 Then
                'scrivo i numeri accanto alle lineette
                Dim RectangleCR As New RectangleF(asseY(0) - 45, CInt(assefine1(1) - fatt * fattY) - 10, 40, incrY)
                Dim scrivi As String
                scrivi = fatt.ToString("N0") & "%"

                'disegno il rettangolo per sovrascrivere al di sotto del testo
                g.FillRectangle(Brushes.White, RectangleCR)
                g.DrawRectangle(Pens.White, RectangleCR.X, RectangleCR.Y, RectangleCR.Width, RectangleCR.Height)
                'disegno il testo
                g.DrawString(scrivi, fontAsse, Brushes.Black, RectangleCR)
            End If
            fatt = fatt + 10
            cnt = cnt + 1
        End While

        CB5_salvaBMP(bmp, percorso)
        g.Dispose()
        bmp.Dispose()
        penna1.Dispose()
        penna3.Dispose()
        fontAsse.Dispose()
        fontAltro.Dispose()
    End Sub

    Sub CB4_CreaBitmapScala(ByVal percorso As String, ByVal classePre As Integer, ByVal classePost As Integer, ByVal qualiDati As Integer)

        Dim pagina As New Size(300, 250)
        ' The scale picture from RD1_00_immagini.pb26_c is copied and resized to 300 x 250, so the
        ' label positions below always refer to this size.
        Dim bmp As New Bitmap(RD1_00_immagini.pb26_c.Image, pagina)

        Dim g As System.Drawing.Graphics
        'creo la superficie grafica sulla Bitmap
        g = System.Drawing.Graphics.FromImage(bmp)
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        Dim fontAltro As New Font("Arial", 10, FontStyle.Bold)

        Dim incrY, incrX As Integer
        Dim fatt, fattYclassePre, fattYclassePost As Double

        incrY = 20
        incrX = 280
        ' The height is split into eight bands, and a label's top sits 0.2 of a band below the
        ' band's top. Example: 250 / 8 = 31.25, so class 3 gives 31.25 * 3.2 = 100 px.
        fatt = bmp.Height / 8
        fattYclassePre = fatt * (0.2 + classePre)
        fattYclassePost = fatt * (0.2 + classePost)

        ' When both classes are the same, a single combined label is drawn so two texts do not
        ' overlap in one band.
        If classePre = classePost Then

            Dim rectangle3 As New RectangleF(60, fattYclassePre, incrX, incrY)
            Dim scritta As String
            scritta = "PRE e POST-intervento"
            ' A transparent brush and pen paint nothing, so the scale picture stays visible behind
            ' the text.
            g.FillRectangle(Brushes.Transparent, rectangle3)
            g.DrawRectangle(Pens.Transparent, rectangle3.X, rectangle3.Y, rectangle3.Width, rectangle3.Height)
            g.DrawString(scritta, fontAltro, Brushes.Black, rectangle3)
        Else
            Dim rectangle3 As New RectangleF(60, fattYclassePre, incrX, incrY)
            Dim scritta As String
            scritta = "PRE-intervento"
            g.FillRectangle(Brushes.Transparent, rectangle3)
            g.DrawRectangle(Pens.Transparent, rectangle3.X, rectangle3.Y, rectangle3.Width, rectangle3.Height)
            g.DrawString(scritta, fontAltro, Brushes.Black, rectangle3)
            ' The POST label is written only when qualiDati is 2. Otherwise only the PRE label
            ' appears.
            If qualiDati = 2 Then
                Dim rectangle4 As New RectangleF(60, fattYclassePost, incrX, incrY)
                Dim scritta2 As String
                scritta2 = "POST-intervento"
                g.FillRectangle(Brushes.Transparent, rectangle4)
                g.DrawRectangle(Pens.Transparent, rectangle4.X, rectangle4.Y, rectangle4.Width, rectangle4.Height)
                g.DrawString(scritta2, fontAltro, Brushes.Black, rectangle4)
            End If
        End If

        CB5_salvaBMP(bmp, percorso)
        g.Dispose()
        bmp.Dispose()
        fontAltro.Dispose()
    End Sub

    Sub CB4_BMPanteprima(ByVal percorso As String)

        CB1_creaBMP.Show()
        ' The image is copied into memory, so the file is not kept open and can be saved again.
        Dim vecchia As Image = CB1_creaBMP.Pn_anteprima.BackgroundImage
        Using fs As New IO.FileStream(percorso, IO.FileMode.Open, IO.FileAccess.Read), img As Image = Image.FromStream(fs)
            CB1_creaBMP.Pn_anteprima.BackgroundImage = New Bitmap(img)
        End Using
        If Not IsNothing(vecchia) Then vecchia.Dispose()
    End Sub
    Sub CB5_salvaBMP(ByVal bmp As Bitmap, ByVal percorso As String)

        ' Save without a format writes PNG for an in-memory bitmap, whatever extension the path
        ' has.
        bmp.Save(percorso)

    End Sub
End Module
