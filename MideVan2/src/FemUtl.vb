Namespace FemUtl

    ''' <summary>Costruzione e caricamento del modello fem2d: nodi, aste, incognite, molle e carichi.</summary>
    Public Module Utili

        ''' <summary>Distanza sotto la quale due nodi coincidono.</summary>
        Private Const TolleranzaNodi As Double = 0.0001

        ''' <summary>Svuota il modello: nodi, aste, incognite, molle, carichi e soluzione.</summary>
        Public Sub ResettaTutto(ByVal f As fem2d)
            f.fem_nnod = 0
            f.fem_nast = 0
            f.fem_ninc = 0
            f.fem_mol_nro = 0
            Array.Clear(f.fem_nod, 0, f.fem_nod.Length)
            Array.Clear(f.fem_InfoNod, 0, f.fem_InfoNod.Length)
            Array.Clear(f.fem_ast, 0, f.fem_ast.Length)
            Array.Clear(f.fem_minc, 0, f.fem_minc.Length)
            Array.Clear(f.fem_lamimp, 0, f.fem_lamimp.Length)
            Array.Clear(f.fem_InfoAst, 0, f.fem_InfoAst.Length)
            Array.Clear(f.fem_InfoInc, 0, f.fem_InfoInc.Length)
            Array.Clear(f.fem_X, 0, f.fem_X.Length)
            ResettaCarichiAgenti(f)
        End Sub

        ''' <summary>Azzera i carichi concentrati sulle incognite e i carichi distribuiti sulle aste.</summary>
        Public Sub ResettaCarichiAgenti(ByVal f As fem2d)
            Array.Clear(f.fem_car, 0, f.fem_car.Length)
            Array.Clear(f.fem_qort1, 0, f.fem_qort1.Length)
            Array.Clear(f.fem_qpar1, 0, f.fem_qpar1.Length)
            Array.Clear(f.fem_qort2, 0, f.fem_qort2.Length)
            Array.Clear(f.fem_qpar2, 0, f.fem_qpar2.Length)
        End Sub

        ''' <summary>
        ''' Aggiunge un nodo e ne restituisce l'indice. Con controllo = 1 un nodo gia' presente nella
        ''' stessa posizione viene restituito al posto di crearne uno nuovo (con le sue informazioni).
        ''' </summary>
        Public Function AggiungiNodo_(ByVal f As fem2d, ByVal x As Double, ByVal y As Double, ByVal info As String,
                                     ByVal controllo As Integer) As Integer
            If controllo = 1 Then
                For i As Integer = 1 To f.fem_nnod
                    If Math.Abs(f.fem_nod(i, 0) - x) < TolleranzaNodi AndAlso Math.Abs(f.fem_nod(i, 1) - y) < TolleranzaNodi Then
                        Return i
                    End If
                Next
            End If
            f.SpazioNodo(f.fem_nnod + 1)
            f.fem_nnod += 1
            f.fem_nod(f.fem_nnod, 0) = x
            f.fem_nod(f.fem_nnod, 1) = y
            f.fem_InfoNod(f.fem_nnod) = info
            Return f.fem_nnod
        End Function

        ''' <summary>Scambia posizione e informazioni dei nodi i e j, e i riferimenti delle aste gia' create.</summary>
        Public Sub ScambiaNodo(ByVal f As fem2d, ByVal i As Integer, ByVal j As Integer)
            For k As Integer = 0 To 1
                Dim t As Double = f.fem_nod(i, k)
                f.fem_nod(i, k) = f.fem_nod(j, k)
                f.fem_nod(j, k) = t
            Next
            Dim s As String = f.fem_InfoNod(i)
            f.fem_InfoNod(i) = f.fem_InfoNod(j)
            f.fem_InfoNod(j) = s
            For a As Integer = 1 To f.fem_nast
                For k As Integer = 0 To 1
                    If f.fem_ast(a, k) = i Then
                        f.fem_ast(a, k) = j
                    ElseIf f.fem_ast(a, k) = j Then
                        f.fem_ast(a, k) = i
                    End If
                Next
            Next
        End Sub

        ''' <summary>
        ''' Aggiunge l'asta dal nodo n1 al nodo n2 con inerzia J, area A e modulo elastico E.
        ''' ritorno = 0 se i nodi non esistono o coincidono.
        ''' </summary>
        Public Sub AggiungiAsta(ByVal f As fem2d, ByVal n1 As Integer, ByVal n2 As Integer, ByVal J As Double, ByVal A As Double,
                                ByVal E As Double, ByRef ritorno As Integer, ByVal info As String)
            If n1 < 1 OrElse n2 < 1 OrElse n1 > f.fem_nnod OrElse n2 > f.fem_nnod OrElse n1 = n2 Then
                ritorno = 0
                Return
            End If
            ritorno = 1
            f.SpazioAsta(f.fem_nast + 1)
            f.fem_nast += 1
            Dim ia As Integer = f.fem_nast
            f.fem_ast(ia, 0) = n1
            f.fem_ast(ia, 1) = n2
            For k As Integer = 1 To 6
                f.fem_minc(ia, k) = 0
            Next
            f.fem_J(ia) = J
            f.fem_A(ia) = A
            f.fem_E(ia) = E
            f.fem_lamimp(ia) = 0
            f.fem_qort1(ia) = 0 : f.fem_qpar1(ia) = 0 : f.fem_qort2(ia) = 0 : f.fem_qpar2(ia) = 0
            Dim dx As Double = f.fem_nod(n2, 0) - f.fem_nod(n1, 0)
            Dim dy As Double = f.fem_nod(n2, 1) - f.fem_nod(n1, 1)
            f.fem_last(ia) = Math.Sqrt(dx * dx + dy * dy)
            f.fem_InfoAst(ia) = info
        End Sub

        ''' <summary>Aggiunge un'incognita (indice fem_ninc); ritorno = 1.</summary>
        Public Sub AggiungiIncognita(ByVal f As fem2d, ByRef ritorno As Integer, ByVal info As String)
            f.SpazioIncognita(f.fem_ninc + 1)
            f.fem_ninc += 1
            f.fem_InfoInc(f.fem_ninc) = info
            f.fem_car(f.fem_ninc) = 0
            f.fem_X(f.fem_ninc) = 0
            ritorno = 1
        End Sub

        ''' <summary>
        ''' Aggiunge una molla di rigidezza k sull'incognita inc (indice fem_mol_nro), con spostamento
        ''' impresso alla sua base.
        ''' </summary>
        Public Sub aggiungi_molla_(ByVal f As fem2d, ByVal inc As Integer, ByVal k As Double, ByVal spostamento As Double)
            f.SpazioMolla(f.fem_mol_nro + 1)
            f.fem_mol_nro += 1
            f.fem_mol_inc(f.fem_mol_nro) = inc
            f.fem_mol_val(f.fem_mol_nro) = k
            f.fem_mol_spo(f.fem_mol_nro) = spostamento
        End Sub

        ''' <summary>Somma il carico valore (forza, o momento orario) sull'incognita inc.</summary>
        Public Sub AggiungiCaricoConcentratoSuIncognita(ByVal f As fem2d, ByVal inc As Integer, ByVal valore As Double)
            f.fem_car(inc) += valore
        End Sub

        ''' <summary>Carico distribuito orizzontale (positivo verso x crescenti), lineare da q1 a q2, per unita' di lunghezza dell'asta.</summary>
        Public Sub AggiungiCaricoAstaOrizzontaleGlobale(ByVal f As fem2d, ByVal ast As Integer, ByVal q1 As Double, ByVal q2 As Double)
            AggiungiCaricoGlobale(f, ast, q1, 0, q2, 0)
        End Sub

        ''' <summary>Carico distribuito verticale (positivo verso il basso), lineare da q1 a q2, per unita' di lunghezza dell'asta.</summary>
        Public Sub AggiungiCaricoAstaVerticaleGlobale(ByVal f As fem2d, ByVal ast As Integer, ByVal q1 As Double, ByVal q2 As Double)
            AggiungiCaricoGlobale(f, ast, 0, -q1, 0, -q2)
        End Sub

        ''' <summary>Carico distribuito ortogonale all'asta (verso come fem_qort), lineare da q1 a q2.</summary>
        Public Sub AggiungiCaricoAstaOrtogonaleLocale(ByVal f As fem2d, ByVal ast As Integer, ByVal q1 As Double, ByVal q2 As Double)
            f.fem_qort1(ast) += q1
            f.fem_qort2(ast) += q2
        End Sub

        ''' <summary>Scompone un carico di componenti globali (x, y verso l'alto) in parallelo e ortogonale all'asta.</summary>
        Private Sub AggiungiCaricoGlobale(ByVal f As fem2d, ByVal ast As Integer, ByVal gx1 As Double, ByVal gy1 As Double,
                                          ByVal gx2 As Double, ByVal gy2 As Double)
            Dim dx As Double = f.fem_nod(f.fem_ast(ast, 1), 0) - f.fem_nod(f.fem_ast(ast, 0), 0)
            Dim dy As Double = f.fem_nod(f.fem_ast(ast, 1), 1) - f.fem_nod(f.fem_ast(ast, 0), 1)
            Dim L As Double = Math.Sqrt(dx * dx + dy * dy)
            Dim c As Double = dx / L, s As Double = dy / L
            f.fem_qpar1(ast) += gx1 * c + gy1 * s
            f.fem_qpar2(ast) += gx2 * c + gy2 * s
            f.fem_qort1(ast) += gx1 * s - gy1 * c
            f.fem_qort2(ast) += gx2 * s - gy2 * c
        End Sub

        ''' <summary>Descrizione del nodo: indice, coordinate, informazioni; righe separate da sep.</summary>
        Public Function InfoNodo_(ByVal f As fem2d, ByVal nodo As Integer, ByVal sep As String) As String
            Return "Nodo " & nodo & sep &
                   "x = " & f.fem_nod(nodo, 0) & "  y = " & f.fem_nod(nodo, 1) & sep &
                   f.fem_InfoNod(nodo)
        End Function

        ''' <summary>Descrizione dell'asta: indice, nodi, lunghezza, caratteristiche, informazioni; righe separate da sep.</summary>
        Public Function InfoAsta_(ByVal f As fem2d, ByVal ast As Integer, ByVal sep As String) As String
            Return "Asta " & ast & "  (" & f.fem_ast(ast, 0) & " - " & f.fem_ast(ast, 1) & ")" & sep &
                   "L = " & f.fem_last(ast) & sep &
                   "A = " & f.fem_A(ast) & "  J = " & f.fem_J(ast) & "  E = " & f.fem_E(ast) & sep &
                   f.fem_InfoAst(ast)
        End Function

    End Module

End Namespace
