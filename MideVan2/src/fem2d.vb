''' <summary>
''' Modello piano di telaio a elementi finiti: nodi, aste (travi di Eulero-Bernoulli con rigidezza
''' assiale e flessionale), incognite, molle sulle incognite e carichi; risolve il sistema lineare
''' K X = F e restituisce spostamenti, reazioni e sollecitazioni lungo le aste.
'''
''' Numerazione da 1 (l'indice 0 non si usa). Assi globali: x orizzontale, y verticale verso l'alto.
''' Le incognite di un nodo sono, per tipo, la rotazione (positiva in senso orario), lo spostamento
''' verticale e quello orizzontale; fem_minc(asta, 1..3) sono le incognite rotazione, verticale e
''' orizzontale del nodo iniziale fem_ast(asta, 0), fem_minc(asta, 4..6) quelle del nodo finale;
''' un'incognita 0 e' un grado di liberta' bloccato.
''' Carichi distribuiti sulle aste, lineari dal nodo iniziale (1) al finale (2): fem_qpar lungo
''' l'asse dal nodo iniziale al finale, fem_qort ortogonale all'asse, positivo verso l'asse ruotato
''' di 90° in senso orario (verso il basso per un'asta da sinistra a destra).
''' Sollecitazioni: sforzo normale positivo di trazione; momento positivo se tende le fibre dalla
''' parte di fem_qort positivo; taglio = derivata del momento lungo l'asse.
''' </summary>
Public Class fem2d

    Public fem_nnod As Integer
    Public fem_nod(,) As Double
    Public fem_InfoNod() As String

    Public fem_nast As Integer
    Public fem_ast(,) As Integer
    Public fem_minc(,) As Integer
    Public fem_A() As Double
    Public fem_J() As Double
    Public fem_E() As Double
    ''' <summary>Lunghezza dell'asta.</summary>
    Public fem_last() As Double
    ''' <summary>Deformazione assiale impressa dell'asta (negativa = accorciamento, p.es. presollecitazione).</summary>
    Public fem_lamimp() As Double
    Public fem_qort1() As Double
    Public fem_qpar1() As Double
    Public fem_qort2() As Double
    Public fem_qpar2() As Double
    Public fem_InfoAst() As String

    Public fem_ninc As Integer
    Public fem_InfoInc() As String
    ''' <summary>Carico concentrato sull'incognita (forza o momento orario).</summary>
    Public fem_car() As Double
    ''' <summary>Soluzione: valore di ciascuna incognita.</summary>
    Public fem_X() As Double

    Public fem_mol_nro As Integer
    Public fem_mol_inc() As Integer
    ''' <summary>Rigidezza della molla.</summary>
    Public fem_mol_val() As Double
    ''' <summary>Spostamento impresso alla base della molla.</summary>
    Public fem_mol_spo() As Double

    ' matrice di rigidezza fattorizzata (Cholesky, parte inferiore) e primo termine non nullo di ogni riga
    Private m_L(,) As Double
    Private m_primo() As Integer
    Private m_n As Integer
    ' forze di estremita' delle aste in assi locali (dai nodi sull'asta): u1, v1, rot1, u2, v2, rot2
    Private m_fest(,) As Double

    ''' <summary>
    ''' Dimensioni iniziali degli archivi di nodi, aste, incognite e molle (crescono se serve).
    ''' Carichi e condizioni non limitano il modello: i carichi si sommano per asta e per incognita e
    ''' si risolve una condizione per volta.
    ''' </summary>
    Public Sub New(ByVal nodi As Integer, ByVal aste As Integer, ByVal incognite As Integer,
                   ByVal carichi As Integer, ByVal molle As Integer, ByVal condizioni As Integer)
        ReDim fem_nod(nodi + 1, 1), fem_InfoNod(nodi + 1)
        DimensionaAste(aste + 1)
        ReDim fem_InfoInc(incognite + 1), fem_car(incognite + 1), fem_X(incognite + 1)
        ReDim fem_mol_inc(molle + 1), fem_mol_val(molle + 1), fem_mol_spo(molle + 1)
    End Sub

    Private Sub DimensionaAste(ByVal n As Integer)
        Dim vecchio(,) As Integer = fem_ast, vecchiaM(,) As Integer = fem_minc
        ReDim fem_ast(n, 1), fem_minc(n, 6)
        If vecchio IsNot Nothing Then
            For i As Integer = 0 To vecchio.GetUpperBound(0)
                fem_ast(i, 0) = vecchio(i, 0) : fem_ast(i, 1) = vecchio(i, 1)
                For k As Integer = 0 To 6
                    fem_minc(i, k) = vecchiaM(i, k)
                Next
            Next
        End If
        ReDim Preserve fem_A(n), fem_J(n), fem_E(n), fem_last(n), fem_lamimp(n)
        ReDim Preserve fem_qort1(n), fem_qpar1(n), fem_qort2(n), fem_qpar2(n), fem_InfoAst(n)
    End Sub

    ''' <summary>Garantisce posto per il nodo n e per quello dopo.</summary>
    Friend Sub SpazioNodo(ByVal n As Integer)
        If n + 1 <= fem_InfoNod.GetUpperBound(0) Then Exit Sub
        Dim nuovo As Integer = 2 * (n + 1)
        Dim vecchio(,) As Double = fem_nod
        ReDim fem_nod(nuovo, 1)
        For i As Integer = 0 To vecchio.GetUpperBound(0)
            fem_nod(i, 0) = vecchio(i, 0) : fem_nod(i, 1) = vecchio(i, 1)
        Next
        ReDim Preserve fem_InfoNod(nuovo)
    End Sub

    Friend Sub SpazioAsta(ByVal a As Integer)
        If a + 1 > fem_InfoAst.GetUpperBound(0) Then DimensionaAste(2 * (a + 1))
    End Sub

    Friend Sub SpazioIncognita(ByVal i As Integer)
        If i + 1 <= fem_InfoInc.GetUpperBound(0) Then Exit Sub
        ReDim Preserve fem_InfoInc(2 * (i + 1)), fem_car(2 * (i + 1)), fem_X(2 * (i + 1))
    End Sub

    Friend Sub SpazioMolla(ByVal m As Integer)
        If m + 1 <= fem_mol_val.GetUpperBound(0) Then Exit Sub
        ReDim Preserve fem_mol_inc(2 * (m + 1)), fem_mol_val(2 * (m + 1)), fem_mol_spo(2 * (m + 1))
    End Sub

    ''' <summary>
    ''' Indici delle incognite dell'asta in ordine locale (orizzontale, verticale, rotazione del nodo
    ''' iniziale, poi del finale) e segni che portano la rotazione oraria a quella antioraria.
    ''' </summary>
    Private Sub IncogniteAsta(ByVal a As Integer, ByVal inc() As Integer)
        inc(0) = fem_minc(a, 3) : inc(1) = fem_minc(a, 2) : inc(2) = fem_minc(a, 1)
        inc(3) = fem_minc(a, 6) : inc(4) = fem_minc(a, 5) : inc(5) = fem_minc(a, 4)
    End Sub

    Private Shared ReadOnly Segno() As Double = {1, 1, -1, 1, 1, -1}

    Private Sub Direzione(ByVal a As Integer, ByRef c As Double, ByRef s As Double, ByRef L As Double)
        Dim dx As Double = fem_nod(fem_ast(a, 1), 0) - fem_nod(fem_ast(a, 0), 0)
        Dim dy As Double = fem_nod(fem_ast(a, 1), 1) - fem_nod(fem_ast(a, 0), 1)
        L = Math.Sqrt(dx * dx + dy * dy)
        c = dx / L : s = dy / L
    End Sub

    ''' <summary>Matrice di rigidezza della trave in assi locali (u1, v1, rot1, u2, v2, rot2; rotazioni antiorarie).</summary>
    Private Function RigidezzaLocale(ByVal a As Integer, ByVal L As Double) As Double(,)
        Dim k(5, 5) As Double
        Dim ea As Double = fem_E(a) * fem_A(a) / L
        Dim ej As Double = fem_E(a) * fem_J(a)
        k(0, 0) = ea : k(0, 3) = -ea : k(3, 0) = -ea : k(3, 3) = ea
        Dim k1 As Double = 12 * ej / L ^ 3, k2 As Double = 6 * ej / L ^ 2, k3 As Double = 4 * ej / L, k4 As Double = 2 * ej / L
        k(1, 1) = k1 : k(1, 2) = k2 : k(1, 4) = -k1 : k(1, 5) = k2
        k(2, 1) = k2 : k(2, 2) = k3 : k(2, 4) = -k2 : k(2, 5) = k4
        k(4, 1) = -k1 : k(4, 2) = -k2 : k(4, 4) = k1 : k(4, 5) = -k2
        k(5, 1) = k2 : k(5, 2) = k4 : k(5, 4) = -k2 : k(5, 5) = k3
        Return k
    End Function

    ''' <summary>Da vettore globale (x, y, rotazione antioraria) di un nodo a locale, o viceversa con inverso.</summary>
    Private Shared Sub Ruota(ByVal v() As Double, ByVal c As Double, ByVal s As Double, ByVal inverso As Boolean)
        For j As Integer = 0 To 3 Step 3
            Dim x As Double = v(j), y As Double = v(j + 1)
            If inverso Then
                v(j) = c * x - s * y : v(j + 1) = s * x + c * y
            Else
                v(j) = c * x + s * y : v(j + 1) = -s * x + c * y
            End If
        Next
    End Sub

    ''' <summary>Forze nodali equivalenti ai carichi distribuiti e alla deformazione impressa, in assi locali.</summary>
    Private Function ForzeEquivalenti(ByVal a As Integer, ByVal L As Double) As Double()
        Dim f(5) As Double
        Dim px1 As Double = fem_qpar1(a), px2 As Double = fem_qpar2(a)
        Dim py1 As Double = -fem_qort1(a), py2 As Double = -fem_qort2(a)
        Dim n0 As Double = fem_E(a) * fem_A(a) * fem_lamimp(a)
        f(0) = L * (2 * px1 + px2) / 6 - n0
        f(3) = L * (px1 + 2 * px2) / 6 + n0
        f(1) = L * (7 * py1 + 3 * py2) / 20
        f(2) = L * L * (3 * py1 + 2 * py2) / 60
        f(4) = L * (3 * py1 + 7 * py2) / 20
        f(5) = -L * L * (2 * py1 + 3 * py2) / 60
        Return f
    End Function

    ''' <summary>
    ''' Assembla la matrice di rigidezza di aste e molle e la fattorizza.
    ''' ritorno = 1 se riuscito, 0 se la struttura e' labile o un'asta non ha lunghezza.
    ''' </summary>
    Public Sub fem_risolvo_sistema_str(ByRef ritorno As Integer)
        ritorno = 1
        m_n = fem_ninc
        ReDim m_L(m_n, m_n), m_primo(m_n)
        For i As Integer = 1 To m_n
            m_primo(i) = i
        Next
        Dim inc(5) As Integer
        For a As Integer = 1 To fem_nast
            Dim c, s, L As Double
            Direzione(a, c, s, L)
            If Not L > 0 Then
                ritorno = 0
                Return
            End If
            Dim kl(,) As Double = RigidezzaLocale(a, L)
            ' K globale = T' k T, con T la rotazione di ciascun nodo
            Dim t(5, 5) As Double
            For j As Integer = 0 To 3 Step 3
                t(j, j) = c : t(j, j + 1) = s : t(j + 1, j) = -s : t(j + 1, j + 1) = c : t(j + 2, j + 2) = 1
            Next
            IncogniteAsta(a, inc)
            For p As Integer = 0 To 5
                If inc(p) = 0 Then Continue For
                For q As Integer = 0 To 5
                    If inc(q) = 0 OrElse inc(q) > inc(p) Then Continue For
                    Dim kg As Double = 0
                    For i As Integer = 0 To 5
                        If t(i, p) = 0 Then Continue For
                        For j As Integer = 0 To 5
                            kg += t(i, p) * kl(i, j) * t(j, q)
                        Next
                    Next
                    m_L(inc(p), inc(q)) += Segno(p) * Segno(q) * kg
                    m_primo(inc(p)) = Math.Min(m_primo(inc(p)), inc(q))
                Next
            Next
        Next
        For m As Integer = 1 To fem_mol_nro
            If fem_mol_inc(m) > 0 Then m_L(fem_mol_inc(m), fem_mol_inc(m)) += fem_mol_val(m)
        Next

        ' Cholesky sul profilo delle righe
        For i As Integer = 1 To m_n
            Dim diag As Double = m_L(i, i)
            For j As Integer = m_primo(i) To i
                Dim somma As Double = m_L(i, j)
                For k As Integer = Math.Max(m_primo(i), m_primo(j)) To j - 1
                    somma -= m_L(i, k) * m_L(j, k)
                Next
                If j < i Then
                    m_L(i, j) = somma / m_L(j, j)
                ElseIf somma <= 1.0E-12 * Math.Abs(diag) OrElse somma <= 0 Then
                    ritorno = 0
                    Return
                Else
                    m_L(i, i) = Math.Sqrt(somma)
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Con la matrice fattorizzata da fem_risolvo_sistema_str, forma il vettore dei carichi (concentrati,
    ''' distribuiti, deformazioni impresse, spostamenti impressi alle molle), calcola fem_X e le forze
    ''' di estremita' delle aste. ritorno = 0 se la matrice non e' stata fattorizzata.
    ''' </summary>
    Public Sub fem_risolvo_sistema_car(ByRef ritorno As Integer)
        If m_L Is Nothing OrElse m_n <> fem_ninc Then
            ritorno = 0
            Return
        End If
        ritorno = 1
        Dim f(m_n) As Double
        For i As Integer = 1 To m_n
            f(i) = fem_car(i)
        Next
        Dim inc(5) As Integer
        For a As Integer = 1 To fem_nast
            Dim c, s, L As Double
            Direzione(a, c, s, L)
            Dim fe() As Double = ForzeEquivalenti(a, L)
            Ruota(fe, c, s, True)
            IncogniteAsta(a, inc)
            For p As Integer = 0 To 5
                If inc(p) > 0 Then f(inc(p)) += Segno(p) * fe(p)
            Next
        Next
        For m As Integer = 1 To fem_mol_nro
            If fem_mol_inc(m) > 0 Then f(fem_mol_inc(m)) += fem_mol_val(m) * fem_mol_spo(m)
        Next

        ' L y = f, L' x = y
        For i As Integer = 1 To m_n
            Dim somma As Double = f(i)
            For k As Integer = m_primo(i) To i - 1
                somma -= m_L(i, k) * f(k)
            Next
            f(i) = somma / m_L(i, i)
        Next
        For i As Integer = m_n To 1 Step -1
            f(i) /= m_L(i, i)
            For k As Integer = m_primo(i) To i - 1
                f(k) -= m_L(i, k) * f(i)
            Next
        Next
        If fem_X.GetUpperBound(0) < m_n Then ReDim fem_X(m_n)
        Array.Clear(fem_X, 0, fem_X.Length)
        For i As Integer = 1 To m_n
            fem_X(i) = f(i)
        Next

        ' forze di estremita': k d - forze equivalenti, in assi locali
        ReDim m_fest(fem_nast, 5)
        For a As Integer = 1 To fem_nast
            Dim c, s, L As Double
            Direzione(a, c, s, L)
            Dim d() As Double = SpostamentiLocali(a, c, s)
            Dim kl(,) As Double = RigidezzaLocale(a, L)
            Dim fe() As Double = ForzeEquivalenti(a, L)
            For i As Integer = 0 To 5
                Dim somma As Double = -fe(i)
                For j As Integer = 0 To 5
                    somma += kl(i, j) * d(j)
                Next
                m_fest(a, i) = somma
            Next
        Next
    End Sub

    ''' <summary>Spostamenti degli estremi dell'asta in assi locali (rotazioni antiorarie).</summary>
    Private Function SpostamentiLocali(ByVal a As Integer, ByVal c As Double, ByVal s As Double) As Double()
        Dim inc(5) As Integer
        Dim d(5) As Double
        IncogniteAsta(a, inc)
        For p As Integer = 0 To 5
            If inc(p) > 0 Then d(p) = Segno(p) * fem_X(inc(p))
        Next
        Ruota(d, c, s, False)
        Return d
    End Function

    ''' <summary>Sforzo normale (positivo di trazione) alla distanza pos dal nodo iniziale dell'asta.</summary>
    Public Function fem_nor_(ByVal ast As Integer, ByVal pos As Double) As Double
        Dim x As Double = Posizione(ast, pos)
        Dim p1 As Double = fem_qpar1(ast), b As Double = (fem_qpar2(ast) - p1) / fem_last(ast)
        Return -(m_fest(ast, 0) + p1 * x + b * x * x / 2)
    End Function

    ''' <summary>Taglio alla distanza pos dal nodo iniziale dell'asta.</summary>
    Public Function fem_tag_(ByVal ast As Integer, ByVal pos As Double) As Double
        Dim x As Double = Posizione(ast, pos)
        Dim p1 As Double = -fem_qort1(ast), b As Double = (-fem_qort2(ast) - p1) / fem_last(ast)
        Return m_fest(ast, 1) + p1 * x + b * x * x / 2
    End Function

    ''' <summary>Momento flettente alla distanza pos dal nodo iniziale dell'asta.</summary>
    Public Function fem_mom_(ByVal ast As Integer, ByVal pos As Double) As Double
        Dim x As Double = Posizione(ast, pos)
        Dim p1 As Double = -fem_qort1(ast), b As Double = (-fem_qort2(ast) - p1) / fem_last(ast)
        Return -m_fest(ast, 2) + m_fest(ast, 1) * x + p1 * x * x / 2 + b * x ^ 3 / 6
    End Function

    Private Function Posizione(ByVal ast As Integer, ByVal pos As Double) As Double
        Return Math.Min(Math.Max(pos, 0), fem_last(ast))
    End Function

    ''' <summary>
    ''' Spostamento del punto dell'asta alla distanza pos dal nodo iniziale (interpolazione lineare
    ''' dell'assiale, cubica della flessione): Riferimento 1 in assi globali, altrimenti locali.
    ''' </summary>
    Public Sub fem_spostam(ByVal ast As Integer, ByVal pos As Double, ByVal Riferimento As Integer,
                           ByRef dx As Double, ByRef dy As Double)
        Dim c, s, L As Double
        Direzione(ast, c, s, L)
        Dim d() As Double = SpostamentiLocali(ast, c, s)
        Dim z As Double = Posizione(ast, pos) / L
        Dim u As Double = (1 - z) * d(0) + z * d(3)
        Dim v As Double = (1 - 3 * z ^ 2 + 2 * z ^ 3) * d(1) + (z - 2 * z ^ 2 + z ^ 3) * L * d(2) +
                          (3 * z ^ 2 - 2 * z ^ 3) * d(4) + (z ^ 3 - z ^ 2) * L * d(5)
        If Riferimento = 1 Then
            dx = c * u - s * v : dy = s * u + c * v
        Else
            dx = u : dy = v
        End If
    End Sub

    ''' <summary>
    ''' Reazioni delle molle sul nodo (forze che i vincoli esercitano sulla struttura):
    ''' reaz(1) momento (orario), reaz(2) forza verticale, reaz(3) forza orizzontale. Le incognite
    ''' sono in assi globali, quindi le reazioni lo sono per ogni Riferimento.
    ''' </summary>
    Public Sub fem_reazioni(ByVal reaz() As Double, ByVal nodo As Integer, ByVal Riferimento As Integer)
        reaz(1) = 0 : reaz(2) = 0 : reaz(3) = 0
        Dim tipo(fem_ninc) As Integer
        For a As Integer = 1 To fem_nast
            For e As Integer = 0 To 1
                If fem_ast(a, e) <> nodo Then Continue For
                For k As Integer = 1 To 3
                    If fem_minc(a, 3 * e + k) > 0 Then tipo(fem_minc(a, 3 * e + k)) = k
                Next
            Next
        Next
        For m As Integer = 1 To fem_mol_nro
            Dim i As Integer = fem_mol_inc(m)
            If i > 0 AndAlso i <= fem_ninc AndAlso tipo(i) > 0 Then
                reaz(tipo(i)) -= fem_mol_val(m) * (fem_X(i) - fem_mol_spo(m))
            End If
        Next
    End Sub

End Class
