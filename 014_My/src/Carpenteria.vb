Module Carpenteria

    ''' Subroutine per l'aggiustamento del campo di staffe centrale in base a quello disponibile
    ''' nella zona libera longitudinale effettiva
    ''' punast = numero asta nella trave
    ''' luncen = lunghezza disponibile campo di staffe centrale

    Public Sub cr2_modificaCampoStaffeCentrale(punast As Integer, luncen As Double)
        If luncen >= cr2_lunLiberaAsta_(punast) Then
            pi2_luncri(punast, 0) = 0
            pi2_luncri(punast, 1) = 0
        Else
            Dim dist = luncen - cr2_lunCampoAsta_(punast, 1)
            pi2_luncri(punast, 0) -= dist / 2
            pi2_luncri(punast, 1) -= dist / 2
            cr2_aggiustaCampoStaffe(punast)
        End If
    End Sub
    ''' Subroutine di aggiustamento del campo di staffe sugli estremi

    ''' Subroutine di aggiustamento del campo di staffe sugli estremi
    ''' punast = numero asta nella trave

    Public Sub cr2_aggiustaCampoStaffe(punast As Integer)
        ' CInt rounds to whole units, with halves going to even.
        pi2_luncri(punast, 0) = CInt(pi2_luncri(punast, 0))
        pi2_luncri(punast, 1) = CInt(pi2_luncri(punast, 1))
        ' Negative end lengths, for example after a large shrink, are clamped to zero.
        pi2_luncri(punast, 0) = Math.Max(pi2_luncri(punast, 0), 0)
        pi2_luncri(punast, 1) = Math.Max(pi2_luncri(punast, 1), 0)
        ' An end zone longer than a third of the free length, plus 1 of tolerance, is dropped to
        ' zero rather than capped. Example: free 300 gives a limit of 101.
        If pi2_luncri(punast, 0) > cr2_lunLiberaAsta_(punast) / 3 + 1 Then pi2_luncri(punast, 0) = 0
        If pi2_luncri(punast, 1) > cr2_lunLiberaAsta_(punast) / 3 + 1 Then pi2_luncri(punast, 1) = 0
    End Sub
    ''' Punto campo di staffatura piastra

    ''' Punto campo di staffatura piastra
    ''' punast = numero asta nella trave
    ''' puncam = punto campo di staffatura desiderato

    Public Function cr2_pcstf_(punast As Integer, puncam As Integer) As Integer
        ' The central field is always kept. An end field shorter than 1 is redirected to the
        ' central field.
        If puncam <> 1 AndAlso cr2_lunCampoAsta_(punast, puncam) < 1 Then
            Return 1
        Else
            Return puncam
        End If
    End Function
    '' Quota Z minima piastra (punto piastra)


    '' Quota Z minima piastra (punto piastra)
    Public Function cr2_zminpli_() As Double
        ' The plate spans pi2_laZpli in Z, centred at pi2_dzpli. Example: width 40 and offset 5
        ' give -15..25.
        Return -pi2_laZpli / 2 + pi2_dzpli
    End Function
    '' Quota Z massima piastra (punto piastra)

    Public Function cr2_zmaxpli_() As Double
        Return +pi2_laZpli / 2 + pi2_dzpli
    End Function
    '' Indica le facce saldate o meno (1/0) qualunque sia l'orientamento della trave
    '' Definizione dell'orientamento:
    '' -------------------
    '' |                 |
    '' |                 |
    '' |                 |
    '' |     S           | F
    '' |                 |
    '' |                 |
    '' |                 |
    '' -------------------
    '' sx, dx, su, gi = identificatori delle facce che possono essere =0 o =1


    '' Indica le facce saldate o meno (1/0) qualunque sia l'orientamento della trave

    Public Sub cr2_facciaAnco(ByRef sx As Integer, ByRef dx As Integer, ByRef su As Integer, ByRef gi As Integer)

        If pi2_punanc = 1 Then
            sx = 0
            dx = 1
            su = 0
            gi = 1

        ElseIf pi2_punanc = 2 Then
            sx = 1
            dx = 0
            su = 0
            gi = 1

        ElseIf pi2_punanc = 3 Then
            sx = 1
            dx = 0
            su = 1
            gi = 0

        ElseIf pi2_punanc = 4 Then
            sx = 0
            dx = 1
            su = 1
            gi = 0

        ElseIf pi2_punanc = 5 Then
            sx = 1
            dx = 1
            su = 0
            gi = 1

        ElseIf pi2_punanc = 6 Then
            sx = 1
            dx = 0
            su = 1
            gi = 1

        ElseIf pi2_punanc = 7 Then
            sx = 1
            dx = 1
            su = 1
            gi = 0

        ElseIf pi2_punanc = 8 Then
            sx = 0
            dx = 1
            su = 1
            gi = 1

        Else
            sx = 1
            dx = 1
            su = 1
            gi = 1

        End If
    End Sub
    '' Quota Z dell'anco della trave (asta)

    '' Quota Z dell'anco della trave (asta)
    '' punast = numero asta nella trave

    Public Function cr2_Zanco_(punast As Integer) As Double

        ' The Z groups (1,4,8 at zmin; 2,3,6 at zmax) match those in cr2_Zasta_ and cr2_Zbase_.
        ' Other values use the section axis.
        If pi2_punanc = 1 Or pi2_punanc = 4 Or pi2_punanc = 8 Then

            Return cr2_Zbase_(punast, pi3(pi2_punsez(punast)).zmin_)
        ElseIf pi2_punanc = 2 Or pi2_punanc = 3 Or pi2_punanc = 6 Then

            Return cr2_Zbase_(punast, pi3(pi2_punsez(punast)).zmax_)
        Else

            Return cr2_Zbase_(punast, 0)
        End If

    End Function
    '' Quota Y dell'anco della trave (asta)

    '' Quota Y dell'anco della trave (asta)
    '' punast = numero asta nella trave

    Public Function cr2_Yanco_(punast As Integer) As Double

        ' The Y groups (3,4,7 at ymin; 1,2,5 at ymax) match those in cr2_Yasta_ and cr2_Ybase_.
        If pi2_punanc = 3 Or pi2_punanc = 4 Or pi2_punanc = 7 Then

            Return cr2_Ybase_(punast, pi3(pi2_punsez(punast)).ymin_)
        ElseIf pi2_punanc = 1 Or pi2_punanc = 2 Or pi2_punanc = 5 Then

            Return cr2_Ybase_(punast, pi3(pi2_punsez(punast)).ymax_)
        Else

            Return cr2_Ybase_(punast, 0)
        End If

    End Function
    '' Quota Z dell'asse della trave (asta)

    '' Quota Z dell'asse della trave (asta)
    '' punast = numero asta nella trave
    '' Zbas = quota membratura dell'asse del pilastro 


    Public Function cr2_Zasta_(punast As Integer, Optional Zbas As Double = 0) As Double

        ' This is the exact inverse of cr2_Zbase_, so cr2_Zasta_(p, cr2_Zbase_(p, z)) = z. Value 0
        ' uses the per-member offsets pi2_DZanc.
        If pi2_punanc = 1 Or pi2_punanc = 4 Or pi2_punanc = 8 Then
            Return Zbas - (pi3(pi2_punsez(0)).zmin_ - pi3(pi2_punsez(punast)).zmin_)
        ElseIf pi2_punanc = 2 Or pi2_punanc = 3 Or pi2_punanc = 6 Then
            Return Zbas - (pi3(pi2_punsez(0)).zmax_ - pi3(pi2_punsez(punast)).zmax_)
        ElseIf pi2_punanc = 0 Then
            Return Zbas - pi2_DZanc(punast)
        End If

        ' Values 5, 7 and any value outside 0..8 apply no Z shift.
        Return Zbas

    End Function
    '' Quota Y dell'asse della trave (asta)

    '' Quota Y dell'asse della trave (asta)
    '' punast = numero asta nella trave
    '' Ybas = quota membratura dell'asse della trave

    Public Function cr2_Yasta_(punast As Integer, Optional Ybas As Double = 0) As Double

        If pi2_punanc = 3 Or pi2_punanc = 4 Or pi2_punanc = 7 Then
            Return Ybas - (pi3(pi2_punsez(0)).ymin_ - pi3(pi2_punsez(punast)).ymin_)
        ElseIf pi2_punanc = 1 Or pi2_punanc = 2 Or pi2_punanc = 5 Then
            Return Ybas - (pi3(pi2_punsez(0)).ymax_ - pi3(pi2_punsez(punast)).ymax_)
        ElseIf pi2_punanc = 0 Then
            Return Ybas - pi2_DYanc(punast)
        End If

        ' Values 6, 8 and any value outside 0..8 apply no Y shift.
        Return Ybas

    End Function
    ''' Quota Z qualsiasi della trave (asta)


    ''' Quota Z qualsiasi della trave (asta)
    ''' punast = numero asta nella trave
    ''' Zasta = quota membratura dell'asse della trave

    Public Function cr2_Zbase_(punast As Integer, Optional Zasta As Double = 0) As Double

        ' Moves a member-local Z into the frame of member 0's section. Example: member 0 zmin -30
        ' and member zmin -20 give a shift of -10.
        If pi2_punanc = 1 Or pi2_punanc = 4 Or pi2_punanc = 8 Then
            Return Zasta + (pi3(pi2_punsez(0)).zmin_ - pi3(pi2_punsez(punast)).zmin_)
        ElseIf pi2_punanc = 2 Or pi2_punanc = 3 Or pi2_punanc = 6 Then
            Return Zasta + (pi3(pi2_punsez(0)).zmax_ - pi3(pi2_punsez(punast)).zmax_)
        ElseIf pi2_punanc = 0 Then
            Return Zasta + pi2_DZanc(punast)
        End If

        Return Zasta

    End Function
    ''' Quota Y qualsiasi della trave (asta)


    ''' Quota Y qualsiasi della trave (asta)
    ''' punast = numero asta nella trave
    ''' Yasta = quota membratura dell'asse della trave

    Public Function cr2_Ybase_(punast As Integer, Optional Yasta As Double = 0) As Double

        If pi2_punanc = 3 Or pi2_punanc = 4 Or pi2_punanc = 7 Then
            Return Yasta + (pi3(pi2_punsez(0)).ymin_ - pi3(pi2_punsez(punast)).ymin_)
        ElseIf pi2_punanc = 1 Or pi2_punanc = 2 Or pi2_punanc = 5 Then
            Return Yasta + (pi3(pi2_punsez(0)).ymax_ - pi3(pi2_punsez(punast)).ymax_)
        ElseIf pi2_punanc = 0 Then
            Return Yasta + pi2_DYanc(punast)
        End If

        Return Yasta

    End Function
    ''' Quota Z minima di base (punto punast) in configurazione base


    ''' Quota Z minima di base (punto punast) in configurazione base

    Public Function cr2_ZminBase_(punast As Integer) As Double

        Return cr2_Zbase_(punast, pi3(pi2_punsez(punast)).zmin_)

    End Function
    ''' Quota Z massima di base (punto punast) in configurazione base


    ''' Quota Z massima di base (punto punast) in configurazione base

    Public Function cr2_ZmaxBase_(punast As Integer) As Double

        Return cr2_Zbase_(punast, pi3(pi2_punsez(punast)).zmax_)

    End Function
    '' Coordinata x minima asta netta

    Public Function cr2_xminastaNet_(punast As Integer) As Double

        ' A punast of -1 means the node before member 0. It uses member 0, then steps back by the
        ' plate or floor-band thickness. The reassignment is local to this call.
        Dim prpo1 As Integer
        If punast = -1 Then
            prpo1 = -1
            punast = 0
        Else
            prpo1 = 0
        End If

        Dim ritorno = cr2_xminastaFilo_(punast)
        ' The start offset is pi2_dxpli on member 0 when a plate is present, otherwise pi2_dxtra
        ' at the start node.
        If punast = 0 And pi2_prepli = 1 Then
            ritorno += pi2_dxpli
        Else
            ritorno += pi2_dxtra(punast)
        End If

        If prpo1 = -1 Then
            If pi2_prepli = 1 Then 'nodo iniziale trave con piastra
                ritorno -= pi2_spepli
            Else                 'nodo iniziale su sezione trave
                If pi2_psetra(0) <> -1 Then
                    ritorno -= pi3(pi2_psetra(0)).ying_
                End If
            End If
        End If

        Return ritorno

    End Function


    ''' <summary>
    ''' Thickness at a node: the plate at node 0 when present, otherwise the floor-band section, or
    ''' 0 when none is set (-1).
    ''' </summary>
    Public Function cr2_spessoreMarcapiano_(nodo As Integer) As Double

        If nodo = 0 And pi2_prepli = 1 Then     'nodo iniziale trave con piastra
            Return pi2_spepli
        Else
            If pi2_psetra(nodo) = -1 Then
                Return 0
            Else
                Return pi3(pi2_psetra(nodo)).ying_
            End If
        End If

    End Function
    '' Coordinata x massima asta netta

    Public Function cr2_xmaxastaNet_(punast As Integer) As Double


        ' For -1, this returns the same value as the minimum, so the free length of that node is
        ' 0.
        If punast = -1 Then

            Return cr2_xminastaNet_(punast)

        Else

            Dim sp As Double

            ' The end node is punast+1, so pi2_psetra and pi2_dxtra must hold an entry for node
            ' pi2_nroast.
            If pi2_psetra(punast + 1) >= 0 Then
                sp = pi3(pi2_psetra(punast + 1)).ying_     'spessore marcapiano
            Else
                sp = 0
            End If

            sp = cr2_xmaxastaFilo_(punast) - sp + pi2_dxtra(punast + 1)
            Return sp

        End If


    End Function
    '' Coordinata x media asta netta

    Public Function cr2_xmediaAsta_(punast As Integer) As Double

        Return (cr2_xmaxastaNet_(punast) + cr2_xminastaNet_(punast)) / 2

    End Function
    '' Lunghezza libera effettiva

    Public Function cr2_lunLiberaAsta_(punast As Integer) As Double

        ' Example: net start 10 and net end 290 give a free length of 280.
        Return cr2_xmaxastaNet_(punast) - cr2_xminastaNet_(punast)

    End Function
    '' Lunghezza asta per gerarchia

    Public Function cr2_lunGerarchiaAsta_(punast As Integer) As Double

        ' A nonzero pi2_lp_man selects the length entered in pi2_lp_ger.
        If pi2_lp_man(punast) = 0 Then
            Return cr2_lunLiberaAsta_(punast)
        Else
            Return pi2_lp_ger(punast)
        End If

    End Function
    '' Funzione lunghezza della membratura

    Public Function cr2_lunMembratura_() As Double
        Dim i As Integer
        Dim L As Double

        L = 0
        For i = 0 To pi2_nroast - 1

            L = L + pi2_lunast(i)

        Next i

        Return L

    End Function
    ''' Lunghezza massima del campo di staffatura richiesto nell'asta

    ''' Lunghezza massima del campo di staffatura richiesto nell'asta
    ''' punast = numero asta nella trave
    ''' puncam = punto campo di staffatura desiderato

    Public Function cr2_lunCampoAsta_(punast As Integer, puncam As Integer) As Double

        ' Field 0 is the lower end and field 2 the upper end. Any other value is the central
        ' remainder. Example: free 280 with ends 50/60 gives 170.
        If puncam = 0 Then
            Return pi2_luncri(punast, 0)
        ElseIf puncam = 2 Then
            Return pi2_luncri(punast, 1)
        Else
            Return cr2_lunLiberaAsta_(punast) - pi2_luncri(punast, 0) - pi2_luncri(punast, 1)
        End If

    End Function
    '' Descrizione info campo staffatura

    '' Descrizione info campo staffatura
    '' puncam = numero intero punto campo
    '' ridotto=1 mostra descrizione ridotta 

    Public Function cr2_descampo_(puncam As Integer, Optional ridotto As Integer = 0) As String

        ' Any nonzero ridotto gives the short form. Any puncam other than 0 or 1 reads as the
        ' upper field.
        If ridotto = 0 Then
            If puncam = 0 Then
                Return "inf"
            ElseIf puncam = 1 Then
                Return "cen"
            Else
                Return "sup"
            End If
        Else
            If puncam = 0 Then
                Return "I"
            ElseIf puncam = 1 Then
                Return "C"
            Else
                Return "S"
            End If
        End If

    End Function
    '' coordinate minima campo di staffature x

    '' coordinate minima campo di staffature x
    '' punast numero asta trave
    '' puncam punto campo

    Public Function cr2_xminCampo_(punast As Integer, puncam As Integer) As Double

        ' The three fields are contiguous: 0 is net min to critical min, 1 is critical min to
        ' critical max, 2 is critical max to net max.
        If puncam = 0 Then
            Return cr2_xminastaNet_(punast)
        ElseIf puncam = 1 Then
            Return cr2_xminastaCri_(punast)
        Else
            Return cr2_xmaxastaCri_(punast)
        End If
    End Function
    '' coordinate massima campo di staffature x

    '' coordinate massima campo di staffature x
    '' punast numero asta trave
    '' puncam punto campo

    Public Function cr2_xmaxCampo_(punast As Integer, puncam As Integer) As Double

        If puncam = 0 Then
            Return cr2_xminastaCri_(punast)
        ElseIf puncam = 1 Then
            Return cr2_xmaxastaCri_(punast)
        Else
            Return cr2_xmaxastaNet_(punast)
        End If
    End Function
    '' Coordinata x minima asta critica

    '' Coordinata x minima asta critica

    Public Function cr2_xminastaCri_(punast As Integer) As Double
        cr2_xminastaCri_ = cr2_xminastaNet_(punast) + pi2_luncri(punast, 0)
    End Function
    '' Coordinata x massima asta critica

    '' Coordinata x massima asta critica

    Public Function cr2_xmaxastaCri_(punast As Integer) As Double

        cr2_xmaxastaCri_ = cr2_xmaxastaNet_(punast) - pi2_luncri(punast, 1)

    End Function
    '' Coordinata x massima asta filo

    '' Coordinata x massima asta filo

    Public Function cr2_xmaxastaFilo_(ByVal punast As Integer) As Double
        ' Cumulative length of members 0..punast. A punast of -1 gives 0, so member 0 starts at 0.
        ' Example: lengths 300, 280 give member 1 the range 300..580.
        Dim i As Integer
        Dim xas As Double

        xas = 0
        For i = 0 To punast

            xas = xas + pi2_lunast(i)

        Next i

        Return xas

    End Function
    '' Coordinata x minima asta Filo

    '' Coordinata x minima asta Filo

    Public Function cr2_xminastaFilo_(ByVal punast As Integer) As Double

        Return cr2_xmaxastaFilo_(punast - 1)


    End Function
    '' Quota minima zbaseminima trave

    '' Quota minima zbaseminima trave

    Public Function cr2_zminpil_() As Double
        ' Member 0 is read before the loop, so at least one member is assumed.
        Dim i As Integer
        Dim zmin As Double

        zmin = cr2_ZminBase_(0)
        For i = 1 To pi2_nroast - 1

            zmin = Math.Min(cr2_ZminBase_(i), zmin)

        Next i

        Return zmin

    End Function
    '' Quota massima zbasemassima trave

    '' Quota massima zbasemassima trave

    Public Function cr2_zmaxpil_() As Double
        Dim i As Integer
        Dim zmin As Double

        zmin = cr2_ZmaxBase_(0)
        For i = 1 To pi2_nroast - 1

            zmin = Math.Max(cr2_ZmaxBase_(i), zmin)

        Next i
        cr2_zmaxpil_ = zmin

    End Function
    '' Spessore massimo sezioni aste lungo asse Z

    '' Spessore massimo sezioni aste lungo asse Z

    Public Function cr2_spessoreMaxSezioniAsteZ_() As Double
        Dim k1 As Integer
        Dim maxspez As Double

        maxspez = pi3(pi2_punsez(0)).zing_
        For k1 = 1 To pi2_nroast - 1

            maxspez = Math.Max(pi3(pi2_punsez(k1)).zing_, maxspez)

        Next k1

        cr2_spessoreMaxSezioniAsteZ_ = maxspez

    End Function
    '' Spessore massimo sezioni aste lungo asse Y

    '' Spessore massimo sezioni aste lungo asse Y

    Public Function cr2_spessoreMaxSezioniAsteY_() As Double
        Dim k1 As Integer
        Dim maxspez As Double

        maxspez = pi3(pi2_punsez(0)).ying_
        For k1 = 1 To pi2_nroast - 1

            maxspez = Math.Max(pi3(pi2_punsez(k1)).ying_, maxspez)

        Next k1

        cr2_spessoreMaxSezioniAsteY_ = maxspez

    End Function
    ' Restituisce 1 se sezione dell'asta successiva ha stesso numero

    Public Function cr2_pianoEgualeAsuccessivo_(punast As Integer) As Integer

        'cerca se sezione dell'asta successiva ha la stessa geometria di quella corrente
        If punast = pi2_nroast - 1 Then Return 1
        ' Same section with anchoring 0 still differs if the manual offsets differ by 1e-7 or
        ' more. With other anchorings, the same section implies the same position.
        If pi2_punsez(punast) <> pi2_punsez(punast + 1) Then Return 0
        If pi2_punanc = 0 Then
            If Math.Abs(pi2_DZanc(punast + 1) - pi2_DZanc(punast)) < 0.0000001 And
               Math.Abs(pi2_DYanc(punast + 1) - pi2_DYanc(punast)) < 0.0000001 Then
                Return 1
            Else
                Return 0
            End If
        Else
            Return 1
        End If

    End Function


End Module
