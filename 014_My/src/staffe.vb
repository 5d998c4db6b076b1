Imports VarBan.VarieBanali

''' <summary>
''' Stirrup templates live in fT1 from 0 to pi2_nroStT - 1. Each bar points to one template per
''' field through pi2_punStT(bar, 0..2). Every routine that removes or shifts templates must keep
''' those pointers in step.
''' </summary>
Module staffe

    ''' <summary>
    ''' verifica se esiste una staffa tipo diversa da punStt uguale a punstt.
    ''' Le staffe non possono avere pezzi doppi; se diverse possono anche solo essere ruotate
    ''' </summary>
    ''' <param name="punStt"></param>
    ''' <returns>-1 se non esistono altre staffe</returns>
    ''' <remarks>le staffe non possono avere bracci Y (e Z) diversi</remarks>
    Public Function stf_StTesistente_(ByVal punStt As Integer) As Integer

        ' Returns the first other template that stf_StTuguali_ reports as equal, scanning from
        ' index 0.
        For i As Integer = 0 To pi2_nroStT - 1
            If i <> punStt Then
                If stf_StTuguali_(i, punStt) = 1 Then
                    Return i
                End If
            End If
        Next

        Return -1

    End Function

    ''' <summary>
    ''' verifica se due staffe sono uguali (eventualmente anche ruotate)
    ''' </summary>
    ''' <param name="pstt1">punStT 1</param>
    ''' <param name="pstt2">punStT 2</param>
    ''' <returns>1 se uguali</returns>
    ''' <remarks>le staffe non possono avere pezzi doppi; se diverse possono anche solo essere ruotate</remarks>
    Public Function stf_StTuguali_(ByVal pstt1 As Integer, ByVal pstt2 As Integer) As Integer

        'dichiarazioni
        Dim i, j As Integer
        'dichiarazione e inizializzazione
        Dim ritorno As Integer = 1

        '1. confronta numero pezzi

        If fT1(pstt1).nroPzz = fT1(pstt2).nroPzz And fT1(pstt1).man_attivo = fT1(pstt2).man_attivo Then

            ' With both templates manual, different stored leg counts make them different. Equal
            ' counts still go on to compare the geometry.
            If fT1(pstt1).man_attivo = 1 AndAlso (Not fT1(pstt1).man_braY = fT1(pstt2).man_braY Or Not fT1(pstt1).man_braZ = fT1(pstt2).man_braZ) Then
                ritorno = 0
            Else

                '2. per ogni pezzo
                For i = 0 To fT1(pstt1).nroPzz - 1

                    'confronta il numero di vertici
                    If fT1(pstt1).nroVeS(i) = fT1(pstt2).nroVeS(i) Then

                        '3. per ogni vertice
                        For j = 0 To fT1(pstt1).nroVeS(i) - 1

                            'confronta le coordinate dei vertici
                            If System.Math.Abs(fT1(pstt1).Zstf(i, j) - fT1(pstt2).Zstf(i, j)) > 0.0000001 Or System.Math.Abs(fT1(pstt1).Ystf(i, j) - fT1(pstt2).Ystf(i, j)) > 0.0000001 Or System.Math.Abs(fT1(pstt1).Rstf(i, j) - fT1(pstt2).Rstf(i, j)) > 0.0000001 Then
                                '4. esci se c'è una differenza
                                ritorno = 0
                                ' The jump leaves both loops at once. Pieces and vertices are
                                ' compared by index with a 1e-7 tolerance, so the same shape
                                ' stored from a different start vertex or piece order counts as
                                ' different.
                                GoTo fine
                            End If

                        Next 'j (3. per ogni vertice)

                    Else
                        ' A vertex count mismatch ends the piece loop with ritorno already 0.
                        ritorno = 0
                        Exit For
                    End If

                Next 'i (2. per ogni pezzo)

            End If

        Else
            '1. esci se c'è una differenza
            ritorno = 0
        End If

fine:

        Return ritorno

    End Function

    ''' <summary>
    ''' geometria staffa <br></br>
    ''' </summary>
    ''' <param name="punast">puntatore all'asta</param>
    ''' <param name="puncam">puntatore al campo</param>
    ''' <returns>l'area della staffa relativa a punAST,puncam)</returns>
    Public Function stf_AswDaPunAsse_(ByVal punast As Integer, ByVal puncam As Integer, ByVal punass As Integer) As Double

        ' Any punass other than 0 is treated as Z.
        If punass = 0 Then
            Return stf_AswY_(punast, puncam)
        Else
            Return stf_AswZ_(punast, puncam)
        End If

    End Function

    ''' <param name="punast">puntatore all'asta</param>
    ''' <param name="puncam">puntatore al campo</param>
    Public Function stf_AswZ_(ByVal punast As Integer, ByVal puncam As Integer) As Double

        Dim ppzz, punstt As Integer
        Dim asw As Double = 0

        '---------------------------------------

        ppzz = cr2_pcstf_(punast, puncam)

        ' cr2_pcstf_ maps the field to the one whose template and diameter are used. A field with
        ' no template contributes no area.
        punstt = pi2_punStT(punast, ppzz)

        If punstt = -1 Then Return 0

        ' A manual template uses its stored leg count and the field diameter. Otherwise each
        ' piece's legs are weighted by that piece's own diameter.
        If fT1(punstt).man_attivo = 1 Then
            'deve essere massimo
            asw = fT1(punstt).man_braZ * areaCerchio_(pi2_diaStC(punast, ppzz))
        Else

            For i As Integer = 0 To fT1(punstt).nroPzz - 1
                asw += stf_pezzo_nroBrZ_(pi2_punsez(punast), punstt, i) * stf_pezzo_area_(punast, ppzz, i)
            Next

        End If

        Return asw
    End Function

    ''' <param name="punast">puntatore all'asta</param>
    ''' <param name="puncam">puntatore al campo</param>
    Public Function stf_AswY_(ByVal punast As Integer, ByVal puncam As Integer) As Double

        Dim ppzz, punstt As Integer
        Dim asw As Double = 0

        '---------------------------------------

        ppzz = cr2_pcstf_(punast, puncam)

        punstt = pi2_punStT(punast, ppzz)

        If punstt = -1 Then Return 0

        If fT1(punstt).man_attivo = 1 Then
            'deve essere massimo
            asw = fT1(punstt).man_braY * areaCerchio_(pi2_diaStC(punast, ppzz))
        Else

            For i As Integer = 0 To fT1(punstt).nroPzz - 1
                asw += stf_pezzo_nroBrY_(pi2_punsez(punast), punstt, i) * stf_pezzo_area_(punast, ppzz, i)
            Next

        End If

        Return asw

    End Function

    ''' <param name="punass">0=calcolo Y, 1=calcolo Z</param>
    ''' <param name="punsez">punatore alla sezione tipo</param>
    ''' <param name="punstt">puntatore alla staffa con nrbra calcolato&gt=1 manuale=0 </param>
    ''' <param name="trascuraOpzioneManuale">se è messo a 1 tutti i bracci vengono ricalcolati automaticamente
    ''' </param>
    Public Function stf_stt_nrobra_(ByVal punass As Integer, ByVal punsez As Integer, ByVal punstt As Integer, Optional ByVal trascuraOpzioneManuale As Integer = 0) As Integer

        Dim nrbra As Integer = 0
        ' trascuraOpzioneManuale = 1 makes manual templates count their legs from geometry too.
        If fT1(punstt).man_attivo = 1 And trascuraOpzioneManuale = 0 Then
            If punass = 0 Then
                nrbra = fT1(punstt).man_braY
            Else
                nrbra = fT1(punstt).man_braZ
            End If
        Else
            For i As Integer = 0 To fT1(punstt).nroPzz - 1
                nrbra += stf_pezzo_nrobra_(punass, punsez, punstt, i)
            Next
        End If

        Return nrbra

    End Function


    ''' <summary>
    '''     conta il numero di bracci interni e tangenti ai limiti della sezione in un pezzo di staffa
    '''     (bracci tangenti '+1')
    ''' </summary>
    ''' <param name="punass">0=calcolo Y, 1=calcolo Z</param>
    ''' <param name="punsez">punatore alla sezione tipo</param>
    Public Function stf_pezzo_nrobra_(ByVal punass As Integer, ByVal punsez As Integer, ByVal punstt As Integer, ByVal punpzz As Integer) As Integer

        'dichiarazione
        Dim i, ves As Integer
        Dim zlmin, zlmax As Double
        Dim vedi, vess, ritorno As Integer

        'inizializzazione
        vedi = -1
        vess = -1
        ritorno = 0

        'zlmin e zlmax (coordinate limite)

        If punsez = -1 Then Return 0
        zlmin = pi3(punsez).coorLim_(punass, 0)
        zlmax = pi3(punsez).coorLim_(punass, 1)

        Dim cor As Double

        'controllo argomenti
        Dim controllo As Integer
        stf_stt_e_pezzo_controllaIndici(punstt, punpzz, controllo, False)

        ' The index check runs with messages off, so an invalid template or piece silently counts
        ' zero legs. So does a piece with fewer than 4 vertices.
        If (punsez = -1) OrElse controllo = 0 OrElse fT1(punstt).nroVeS(punpzz) < 4 Then Return 0

        ' The first and last vertex (the hook ends) are skipped. A vertex within twice
        ' pr1.VuteD(23) of the upper limit sets vedi, and one near the lower limit sets vess. One
        ' leg is counted each time the walk crosses from one side to the other, and the opposite
        ' marker is then cleared so the same side is not counted twice.
        For i = 1 To fT1(punstt).nroVeS(punpzz) - 2
            ' trova bracci interni a sinistra
            cor = fT1(punstt).corVer_(punass, punpzz, i)

            If zlmax - cor <= 2 * pr1.VuteD(23) Then  'zmax
                vedi = i
                If vess <> -1 Then
                    ritorno = ritorno + 1
                    vess = -1
                End If
                ' trova bracci interni a destra
            ElseIf cor - zlmin <= 2 * pr1.VuteD(23) Then  'zmin
                vess = i
                If vedi <> -1 Then
                    ritorno = ritorno + 1
                    vedi = -1
                End If
            End If  ' final if z(i)

        Next

        'gestione delle coincidenze

        i = 2
        ' For a 9-vertex closed stirrup as built by stf_pezzo_inserisciRettangolare, i = 2 and ves
        ' = 6, and those two vertices coincide where the loop closes. A crossing that wraps
        ' through that point is invisible to the linear walk above.
        ves = fT1(punstt).nroVeS(punpzz) - 3

        If lunghezza_segmento_piano_(fT1(punstt).Zstf(punpzz, i), fT1(punstt).Ystf(punpzz, i), fT1(punstt).Zstf(punpzz, ves), fT1(punstt).Ystf(punpzz, ves)) < 0.0000001 Then
            'esiste segmento coincidente il suo vertice risulterebbe contato 2 volte 
            cor = fT1(punstt).corVer_(punass, punpzz, i)

            ' The extra leg is added only when the closing point lies away from both limits and
            ' its two neighbours (i + 1 and ves - 1) sit on opposite limits. When the closing
            ' point is a corner near a limit, nothing is added.
            If Not (zlmax - cor <= 2 * pr1.VuteD(23) Or cor - zlmin <= 2 * pr1.VuteD(23)) Then   'non in zona critica
                If (zlmax - fT1(punstt).corVer_(punass, punpzz, i + 1) <= 2 * pr1.VuteD(23)) And _
                   (fT1(punstt).corVer_(punass, punpzz, ves - 1) - zlmin <= 2 * pr1.VuteD(23)) Then
                    'nodo coincidente con bracci interni a destra e sinistra
                    ritorno += 1
                ElseIf (zlmax - fT1(punstt).corVer_(punass, punpzz, ves - 1) <= 2 * pr1.VuteD(23)) And _
                       (fT1(punstt).corVer_(punass, punpzz, i + 1) - zlmin <= 2 * pr1.VuteD(23)) Then
                    'nodo coincidente con bracci interni a destra e sinistra
                    ritorno += 1
                End If
            End If

        End If

        Return ritorno

    End Function


    ''' <param name="punsez">punatore alla sezione tipo</param>
    Public Function stf_pezzo_nroBrY_(ByVal punsez As Integer, ByVal punstt As Integer, ByVal punpzz As Integer) As Integer

        Return stf_pezzo_nrobra_(0, punsez, punstt, punpzz)

    End Function

    ''' <param name="punsez">punatore alla sezione tipo</param>
    Public Function stf_pezzo_nroBrZ_(ByVal punsez As Integer, ByVal punstt As Integer, ByVal punpzz As Integer) As Integer

        Return stf_pezzo_nrobra_(1, punsez, punstt, punpzz)

    End Function

    ''' <summary>
    ''' scorre tutte le aste e reindirizza i puntatori a una staffa tUorig su una staffa pUdest
    ''' </summary>
    ''' <param name="punstTori"></param>
    ''' <param name="punstTdes"></param>
    Public Sub stf_reindirizzapuntatori(ByVal punstTori As Integer, ByVal punstTdes As Integer)

        'dichiarazioni
        Dim i, jmc As Integer

        'puntatori dell'asta

        For i = 0 To pi2_nroast - 1
            For jmc = 0 To 2
                If pi2_punStT(i, jmc) = punstTori Then pi2_punStT(i, jmc) = punstTdes
            Next
        Next

    End Sub


    ''' <summary>
    ''' le staffe dopo essere ruotate di un angolo da puntuali (il nostro caso solo ruotate)
    ''' possono diventare identiche
    ''' in tal caso eliminano il duplicato
    ''' </summary>
    Public Sub stf_eliminStTdoppie()

        ' Templates are scanned from the last one down, and each is matched only against lower
        ' indexes. Deleting i1 then shifts only templates above it, which were already checked,
        ' and the lower survivor i2 keeps its index.
        For i1 As Integer = pi2_nroStT - 1 To 1 Step -1

            Dim eliminato As Integer = 0
            For i2 As Integer = 0 To i1 - 1

                If stf_StTuguali_(i1, i2) = 1 Then
                    ' Pointers are moved to i2 before the delete, so no bar still refers to i1
                    ' when stf_eliminaStT runs.
                    stf_reindirizzapuntatori(i1, i2)
                    eliminato = 1
                    Exit For

                End If
            Next

            If eliminato = 1 Then
                stf_eliminaStT(i1)
            End If

        Next

    End Sub
    ''' <summary>
    ''' tutte le staffe-tipo automatiche che non hanno armature per cui sono indicati vengono eliminate
    ''' </summary>
    Public Sub stf_eliminStTorfane()

        'dichiarazioni
        Dim i, jmc, istt, trovato As Integer

        'cancella puntatori orfani
        'assegna puntatori a staffe non calcolate
        For i = 0 To pi2_nroast - 1
            ' Only the end fields (0 and 2) are touched. When their length is below 1 they take
            ' the central field's template, so a template used only by empty end fields becomes
            ' orphaned and is removed below.
            For jmc = 0 To 2 Step 2
                If cr2_lunCampoAsta_(i, jmc) < 1 Then
                    pi2_punStT(i, jmc) = pi2_punStT(i, 1)
                End If
            Next
        Next

        'cancella staffe orfane
        istt = 0
        ' istt is not advanced after a delete, because the next template has shifted into slot
        ' istt.
        Do While istt < pi2_nroStT

            trovato = 0
            For i = 0 To pi2_nroast - 1
                For jmc = 0 To 2
                    If pi2_punStT(i, jmc) = istt Then
                        trovato = 1
                        Exit For
                    End If
                Next

                ' Exit For above leaves only the field loop, so this check ends the bar loop as
                ' well.
                If trovato = 1 Then
                    Exit For
                End If
            Next

            If trovato = 0 Then
                stf_eliminaStT(istt)
            Else
                istt = istt + 1
            End If

        Loop

    End Sub

    ''' <param name="punstt">puntatore alla staffa-tipo</param>
    Public Sub stf_annulloraggi(ByVal punstt As Integer)

        'dichiarazioni
        Dim im, j As Integer

        For im = 0 To fT1(punstt).nroPzz - 1
            For j = 0 To fT1(punstt).nroVeS(im) - 1
                fT1(punstt).Rstf(im, j) = 0
            Next
        Next

    End Sub

    ''' <param name="punstt">staffa da eliminare</param>
    ''' <param name="punSttCoincidente">se presente punatore ad una staffa tipo uguale a punstt. Può avvenire quando la matrice
    ''' staffaTIpo non è arrivata a regime e presenta duplicati</param>
    Public Sub stf_eliminaStT(ByVal punstt As Integer, Optional ByVal punSttCoincidente As Integer = -1)

        'dichiarazioni
        Dim i, j, k As Integer

        'se non ci sono staffe-tipo

        If pi2_nroStT = 0 Or punstt < 0 Or punstt > pi2_nroStT - 1 Then Return

        'cancella detenzione e i riferimenti alla staffa pUnstt

        'aggiorna puntatori campi
        For k = 0 To pi2_nroast - 1
            For j = 0 To 2

                ' With a single template left, every pointer becomes -1 instead of being shifted.
                If pi2_nroStT = 1 Then
                    pi2_punStT(k, j) = -1
                Else
                    'identifica la staffa
                    If pi2_punStT(k, j) = punstt AndAlso punSttCoincidente <> -1 AndAlso punSttCoincidente <= pi2_nroStT - 1 Then
                        ' The redirect runs before the shift below. A target above punstt is
                        ' therefore decremented along with every other pointer and still names the
                        ' same template afterwards.
                        pi2_punStT(k, j) = punSttCoincidente
                    End If

                    'aggiorna i puntatori
                    If (pi2_punStT(k, j) > punstt) OrElse (pi2_punStT(k, j) = punstt AndAlso punstt = pi2_nroStT - 1) Then
                        ' After the redirect, pointers above punstt move down one place to follow
                        ' the shifted rows. A pointer equal to punstt is also decremented when
                        ' punstt was the last template. Otherwise it keeps its value and so refers
                        ' to whichever template slides into that slot.
                        pi2_punStT(k, j) -= 1
                    End If
                End If

            Next
        Next

        'CR1
        For i = punstt To pi2_nroStT - 2
            ' Only pieces below nroPzz and vertices below nroVeS are copied. Slots beyond those
            ' counts keep whatever they held before.
            fT1(i).man_attivo = fT1(i + 1).man_attivo
            fT1(i).man_braY = fT1(i + 1).man_braY
            fT1(i).man_braZ = fT1(i + 1).man_braZ
            fT1(i).nroPzz = fT1(i + 1).nroPzz

            For j = 0 To fT1(i).nroPzz - 1
                fT1(i).tipPez(j) = fT1(i + 1).tipPez(j)
                fT1(i).Dstf(j) = fT1(i + 1).Dstf(j)
                fT1(i).nroVeS(j) = fT1(i + 1).nroVeS(j)

                For k = 0 To fT1(i).nroVeS(j) - 1
                    fT1(i).Zstf(j, k) = fT1(i + 1).Zstf(j, k)
                    fT1(i).Ystf(j, k) = fT1(i + 1).Ystf(j, k)
                    fT1(i).Rstf(j, k) = fT1(i + 1).Rstf(j, k)
                Next

            Next

        Next

        'aggiorna argomenti quantitativi
        pi2_nroStT -= 1

    End Sub

    ''' <summary>
    ''' Aggiunge un vertice all'ultimo di numero minore di 50
    ''' </summary>
    ''' <param name="stf1">indice della staffa</param>
    ''' <param name="punPzz">indice del pezzo della staffa</param>
    ''' <param name="zver"></param>
    ''' <param name="yver"></param>
    ''' <param name="rver"></param>
    ''' <param name="ritorno"> 1 if ok
    '''                        0 se indice non consentito
    '''                       (decrementare il nroVeS per eliminare i vertici da 50 a indice in errore )</param>
    Public Sub stf_aggiungivertice(ByVal stf1 As pilStaffeTipo, ByVal punPzz As Integer, _
                           ByVal zver As Double, ByVal yver As Double, Optional ByVal rver As Double = 0, Optional ByRef ritorno As Integer = 1)

        '3. aggiungi segmento staffa
        ritorno = incrIndice_(stf1.nroVeS(punPzz), 50, "staffe (numero di vertici per pezzo)", ritorno, 0)
        If ritorno = 0 Then Exit Sub

        ' The vertex is written at the new last index, after incrIndice_ has raised nroVeS within
        ' the limit of 50.
        stf1.Zstf(punPzz, stf1.nroVeS(punPzz) - 1) = zver
        stf1.Ystf(punPzz, stf1.nroVeS(punPzz) - 1) = yver
        stf1.Rstf(punPzz, stf1.nroVeS(punPzz) - 1) = rver

    End Sub

    ''' <summary>
    ''' calcola coordinate limite delle staffe
    ''' </summary>
    ''' <param name="stf1">indice della staffa</param>
    ''' <param name="punPzz">indice del pezzo della staffa</param>
    ''' <param name="zmin"></param>
    ''' <param name="zmax"></param>
    ''' <param name="ymin"></param>
    ''' <param name="ymax"></param>
    Public Sub stf_pezzo_limiti(ByVal stf1 As pilStaffeTipo, ByVal punPzz As Integer, _
                                       Optional ByRef zmin As Double = 0, Optional ByRef zmax As Double = 0, Optional ByRef ymin As Double = 0, Optional ByRef ymax As Double = 0)

        'cerca min e max

        If stf1.nroVeS(punPzz) = 0 Then
            ' An empty piece reports all limits as 0.
            zmin = 0
            zmax = 0
            ymin = 0
            ymax = 0
            Exit Sub
        End If

        ' Starting from the last vertex includes it. The loop reads segments i to i + 1, so it
        ' stops one vertex short.
        zmin = stf1.Zstf(punPzz, stf1.nroVeS(punPzz) - 1)
        zmax = stf1.Zstf(punPzz, stf1.nroVeS(punPzz) - 1)
        ymin = stf1.Ystf(punPzz, stf1.nroVeS(punPzz) - 1)
        ymax = stf1.Ystf(punPzz, stf1.nroVeS(punPzz) - 1)

        For i As Integer = 0 To stf1.nroVeS(punPzz) - 2

            If stf1.raggioNullo_(punPzz, i) = 1 Then
                zmin = Math.Min(zmin, stf1.Zstf(punPzz, i))
                zmax = Math.Max(zmax, stf1.Zstf(punPzz, i))
                ymin = Math.Min(ymin, stf1.Ystf(punPzz, i))
                ymax = Math.Max(ymax, stf1.Ystf(punPzz, i))

            Else
                ' Arc segments widen the limits by the extent of the arc between i and i + 1.
                v2d.op_vett_piani_cond.limitiArcPerDuePunti(stf1.Zstf(punPzz, i), stf1.Ystf(punPzz, i), _
                                     stf1.Zstf(punPzz, i + 1), stf1.Ystf(punPzz, i + 1), stf1.Rstf(punPzz, i), _
                                     zmin, zmax, ymin, ymax, 1)
            End If
        Next

    End Sub

    ''' <summary>
    ''' calcolo della lunghezza totale della staffa
    ''' </summary>
    ''' <param name="stf1">indice della staffa</param>
    ''' <param name="punPzz">indice del pezzo della staffa</param>
    ''' <returns>lunghezza della staffa</returns>
    Public Function stf_pezzo_lunghezza_(ByVal stf1 As pilStaffeTipo, ByVal punPzz As Integer) As Double

        'calcolo della lunghezza della staffa
        Dim lun As Double = 0

        ' This is an open polyline: there is no segment from the last vertex back to the first.
        ' Zero or one vertex gives 0.
        For i As Integer = 0 To stf1.nroVeS(punPzz) - 2
            lun += stf_lunghezzaTratto_(stf1, punPzz, i)
        Next

        Return lun

    End Function

    ''' <summary>
    ''' calcolo della lunghezza di un tratto di staffa
    ''' </summary>
    ''' <param name="stf1">indice della staffa</param>
    ''' <param name="punPzz">indice del pezzo della staffa</param>
    ''' <param name="punTra">indice del tratto</param>
    Public Function stf_lunghezzaTratto_(ByVal stf1 As pilStaffeTipo, _
                                           ByVal punPzz As Integer, ByVal punTra As Integer) As Double

        If stf1.raggioNullo_(punPzz, punTra) = 1 Then
            Return lunghezza_segmento_piano_(stf1.Zstf(punPzz, punTra), stf1.Ystf(punPzz, punTra), _
                                               stf1.Zstf(punPzz, punTra + 1), stf1.Ystf(punPzz, punTra + 1))
        Else
            Return v2d.op_vett_piani_cond.lunghezzaArco_(stf1.Zstf(punPzz, punTra), stf1.Ystf(punPzz, punTra), _
                                    stf1.Zstf(punPzz, punTra + 1), stf1.Ystf(punPzz, punTra + 1), stf1.Rstf(punPzz, punTra))
        End If

    End Function


    ''' <summary>
    ''' calcola il numero di staffe per sezione tipo
    ''' </summary>
    ''' <param name="punszT">puntatore sezione tipo</param>
    ''' <returns>è nullo se una delle due staffe non è attiva per errore inserimente SR,SI</returns>
    Public Function stf_numeroStaffePerSezioneTipo_(ByVal punszT As Integer) As Integer

        Dim jmc As Integer  ' puntatore sez corrente
        Dim len0 As Double
        Dim nsta1 As Integer
        Dim nstf As Integer = 0

        For i As Integer = 0 To pi2_nroast - 1
            For jmc = 0 To 2
                ' Fields with a spacing below 1 are not counted.
                If pi2_punszT(i, jmc) = punszT And pi2_pasStC(i, jmc) > 0.9999999 Then
                    len0 = cr2_lunCampoAsta_(i, jmc)
                    If len0 >= 1 Then
                        ' And binds tighter than Or here. The test is jmc = 2 Or (jmc = 1 And
                        ' cr2_pcstf_(i, 2) = 1), and the floor thickness added belongs to the next
                        ' bar, i + 1.
                        If (pr1.VuteI(98) = 0 AndAlso (jmc = 2 Or jmc = 1 And cr2_pcstf_(i, 2) = 1)) Then
                            len0 += cr2_spessoreMarcapiano_(i + 1)
                        End If
                        ' This rounds up, but ignores overruns below 0.0001 of a spacing. Example:
                        ' 300/100 gives floor(3.9999) = 3, and 301/100 gives floor(4.0099) = 4.
                        nsta1 = System.Math.Floor(len0 / pi2_pasStC(i, jmc) + 0.9999)
                        nstf += nsta1
                    End If
                End If
            Next
        Next

        Return nstf

    End Function

    ''' <summary>
    ''' restituisce l'area del pezzo inclusi eventuali raggi
    ''' </summary>
    ''' <param name="punast">puntatore all'asta</param>
    ''' <param name="puncam">puntatore al campo</param>
    ''' <param name="punpez">puntatore al pezzo</param>
    ''' <returns>area totale del pezzo di staffa considerando eventuali pieghe (interne)</returns>
    Public Function stf_pezzo_area_(ByVal punast As Integer, ByVal puncam As Integer, ByVal punpez As Integer) As Double

        Return areaCerchio_(stf_pezzo_diametro_(punast, puncam, punpez))

    End Function

    ''' <summary>
    ''' restituisce il diametro del pezzo inclusi eventuali raggi
    ''' </summary>
    ''' <param name="punast">puntatore all'asta</param>
    ''' <param name="puncam">puntatore al campo</param>
    ''' <param name="punpez">puntatore al pezzo</param>
    ''' <returns>diametro del pezzo di staffa</returns>
    Public Function stf_pezzo_diametro_(ByVal punast As Integer, ByVal puncam As Integer, ByVal punpez As Integer) As Double

        Dim appo As Integer = pi2_punStT(punast, puncam)

        ' A diameter below 1e-7 means the piece takes the field diameter pi2_diaStC.
        If fT1(appo).Dstf(punpez) < 0.0000001 Then
            Return pi2_diaStC(punast, puncam)
        Else
            Return fT1(appo).Dstf(punpez)
        End If

    End Function


    ''' <summary>
    ''' aggiunge una staffa vuota.
    ''' Alla chiamata ritorno = 1, torna 0 quando la staffa non può essere aggiunta perchè 
    ''' si è raggiunta la dimensione massima dell'array.
    ''' </summary>
    ''' <param name="ritorno">1 concompletamento normale
    ''' 0 se vettore pieno</param>
    Public Sub stf_aggiungiVuota(Optional ByRef ritorno As Integer = 1)

        'aggiungi staffe vuota
        ritorno = incrIndice_(pi2_nroStT, UBound(fT1), "numero staffe-tipo", 1, 0)
        If ritorno = 0 Then Exit Sub

        fT1(pi2_nroStT - 1).man_attivo = 0  ' staffe-tipo automatica 
        fT1(pi2_nroStT - 1).nroPzz = 0   'staffa con 0 pezzi 

    End Sub

    ''' <summary>
    ''' aggiunge un pezzo vuoto alla staffa-tipo
    ''' </summary>
    ''' <param name="punstt">puntatore alla staffa</param>
    ''' <param name="ritorno">1 se tutto ok</param>
    ''' <param name="tpez">informazioni aggiuntive tipo pezzo di staffa</param>
    ''' <param name="maxPunStt">valore massimo consentito per punstt (-1 = pi2_nroStT - 1)</param>
    Public Sub stf_pezzo_aggiungiVuoto(ByVal punstt As Integer, ByRef ritorno As Integer, _
                                       Optional ByVal tpez As String = "", Optional ByVal maxPunStt As Integer = -1)

        Dim punpzz As Integer

        ' maxPunStt is passed on so callers can address a template slot not yet counted.
        stf_controllaIndice(punstt, ritorno, True, maxPunStt)
        If ritorno = 0 Then Exit Sub

        ritorno = incrIndice_(fT1(punstt).nroPzz, UBound(fT1(punstt).Dstf), "numero pezzi-staffe", 1, 0)
        If ritorno = 0 Then Exit Sub

        punpzz = fT1(punstt).nroPzz - 1
        ' The new piece gets a zero diameter, so it falls back to the field diameter until one is
        ' set.
        fT1(punstt).Dstf(punpzz) = 0
        fT1(punstt).tipPez(punpzz) = tpez
        fT1(punstt).nroVeS(punpzz) = 0

    End Sub

    ''' <summary>
    ''' elimina un pezzo della staffa-tipo
    ''' </summary>
    ''' <param name="punstt">puntatore alla staffa</param>
    ''' <param name="punpzz">puntatore al pezzo da eliminare</param>
    ''' <param name="ritorno">1 se tutto ok</param>
    Public Sub stf_pezzo_elimina(ByVal punstt As Integer, ByVal punpzz As Integer, Optional ByRef ritorno As Integer = 1)

        'dichiarazione
        Dim i, j As Integer

        'controllo argomenti
        stf_stt_e_pezzo_controllaIndici(punstt, punpzz, ritorno, True)
        If ritorno = 0 Then Exit Sub

        ' The last slot is not cleared; only nroPzz shrinks.
        For i = punpzz To fT1(punstt).nroPzz - 2
            fT1(punstt).Dstf(i) = fT1(punstt).Dstf(i + 1)
            fT1(punstt).tipPez(i) = fT1(punstt).tipPez(i + 1)
            fT1(punstt).nroVeS(i) = fT1(punstt).nroVeS(i + 1)

            For j = 0 To fT1(punstt).nroVeS(i) - 1
                fT1(punstt).Zstf(i, j) = fT1(punstt).Zstf(i + 1, j)
                fT1(punstt).Ystf(i, j) = fT1(punstt).Ystf(i + 1, j)
                fT1(punstt).Rstf(i, j) = fT1(punstt).Rstf(i + 1, j)
            Next
        Next

        fT1(punstt).nroPzz -= 1

    End Sub

    ''' <summary>
    ''' elimina i pezzi senza vertici di tutte le staffe-tipo
    ''' </summary>
    Public Sub stf_pezzo_eliminaVuoti()

        Dim i, j As Integer

        For i = 0 To pi2_nroStT - 1
            ' Pieces are scanned backwards, so a delete does not skip the piece that shifts into
            ' slot j.
            For j = fT1(i).nroPzz - 1 To 0 Step -1
                If fT1(i).nroVeS(j) = 0 Then
                    stf_pezzo_elimina(i, j, 1)
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' controlla la corretteza dell'indice restituisce errore:
    ''' se l'indice non è corretto, e fa apparire una finestra di errore.
    ''' </summary>
    ''' <param name="punstt">puntatore alla staffa</param>
    ''' <param name="ritorno">1 se tutto ok</param>
    ''' <param name="maxPunStt">(default -1) se messo a un valido allora punStt è verificato contro questo valore
    ''' altrimenti contro pi2_nroStt primaria</param>
    Public Sub stf_controllaIndice(ByVal punstt As Integer, ByRef ritorno As Integer, _
                               Optional ByVal msgerr As Boolean = True, Optional ByVal maxPunStt As Integer = -1)

        ritorno = 1

        If maxPunStt = -1 Then
            maxPunStt = pi2_nroStT - 1
        End If

        ' Only -1 and values above the bound are rejected.
        If punstt = -1 Or punstt > maxPunStt Then
            If msgerr Then
                MsgBox("Puntatore alla staffaTipo non corretto.", MsgBoxStyle.Exclamation, p_gest.gest.Gestionale.ge2_TITOLOPROG)
            End If
            ritorno = 0
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' controlla la corretteza dell'indice restituisce errore:
    ''' se l'indice non è corretto, e fa apparire una finestra di errore.
    ''' </summary>
    ''' <param name="punstt">puntatore alla staffa</param>
    ''' <param name="punpzz">puntatore al pezzo della staffa</param>
    ''' <param name="ritorno">1 se tutto ok</param>
    Public Sub stf_stt_e_pezzo_controllaIndici(ByVal punstt As Integer, ByVal punpzz As Integer, _
                               ByRef ritorno As Integer, Optional ByVal msgerr As Boolean = True)

        ' The template is always checked against pi2_nroStT - 1 here, with no wider bound.
        stf_controllaIndice(punstt, ritorno, msgerr)
        If ritorno = 0 Then Return

        If punpzz = -1 Or punpzz > fT1(punstt).nroPzz - 1 Then
            If msgerr Then
                MsgBox("Puntatore al pezzo della staffaTipo non corretto.", MsgBoxStyle.Exclamation, p_gest.gest.Gestionale.ge2_TITOLOPROG)
            End If
            ritorno = 0
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' copia staffe tipo manuali. 
    ''' alla chiamata ritorno = 1, torna 0 se la staffa tipo non può essere 
    ''' inserita perchè si è raggiunta dimensione massima array.
    ''' </summary>
    ''' <param name="punstt">staffa originale</param>
    ''' <param name="ritorno">1 concompletamento normale
    ''' 0 se vettore pieno</param>
    Public Sub stf_duplica(ByVal punstt As Integer, ByRef ritorno As Integer)


        'crea staffatipo come punstt
        stf_controllaIndice(punstt, ritorno)
        If ritorno = 0 Then Exit Sub

        ' The count is raised before copying, because stf_copia checks the destination against
        ' pi2_nroStT - 1.
        ritorno = incrIndice_(pi2_nroStT, UBound(fT1), "numero staffe-tipo", 1, 0)
        If ritorno = 0 Then Exit Sub

        'informazioni
        stf_copia(punstt, pi2_nroStT - 1, 1)

    End Sub

    ''' <summary>
    ''' copia le staffe-tipo da punOri a punDes
    ''' le staffe-tipo possono essere automatiche o no
    ''' </summary>
    ''' <param name="punori">staffa-tipo origine</param>
    ''' <param name="pundes">staffa-tipo destinazione</param>
    Public Sub stf_copia(ByVal punori As Integer, ByVal pundes As Integer, Optional ByRef ritorno As Integer = 1)

        'dichiarazioni
        Dim i, j As Integer

        'controlla indici
        stf_controllaIndice(punori, ritorno)
        If ritorno = 0 Then Exit Sub
        stf_controllaIndice(pundes, ritorno)
        If ritorno = 0 Then Exit Sub

        'informazioni generali

        fT1(pundes).man_attivo = fT1(punori).man_attivo
        fT1(pundes).man_braY = fT1(punori).man_braY
        fT1(pundes).man_braZ = fT1(punori).man_braZ
        fT1(pundes).nroPzz = fT1(punori).nroPzz

        'pezzi della staffa-tipo

        For i = 0 To fT1(pundes).nroPzz - 1
            ' Only pieces and vertices within the source counts are copied; the remaining
            ' destination slots keep their old data.
            fT1(pundes).tipPez(i) = fT1(punori).tipPez(i)
            fT1(pundes).Dstf(i) = fT1(punori).Dstf(i)
            fT1(pundes).nroVeS(i) = fT1(punori).nroVeS(i)

            'vertici
            For j = 0 To fT1(pundes).nroVeS(i) - 1
                fT1(pundes).Zstf(i, j) = fT1(punori).Zstf(i, j)
                fT1(pundes).Ystf(i, j) = fT1(punori).Ystf(i, j)
                fT1(pundes).Rstf(i, j) = fT1(punori).Rstf(i, j)
            Next

        Next

    End Sub

    ''' <summary>
    ''' inserisce delle staffe nelle zone critiche che sono state trascurate prima
    ''' </summary>
    ''' <param name="punast">punatore all'asta</param>
    ''' <param name="punver">0,1,2,3 vertici settore</param>
    ''' <param name="z1">coordinate z inizio asta</param>
    ''' <param name="y1">coordinate Y inizio asta</param>
    ''' <param name="idfe">staffa da inserire (diversa si top/bot)</param>
    ''' <param name="ritorno">0=errore</param>
    Public Sub stt_moiette_in_zone_critiche(ByVal punast As Integer, ByVal punver As Integer, ByVal z1 As Double, ByVal y1 As Double, _
                                             ByVal idfe As Integer, ByRef ritorno As Integer)

        'dichiarazione
        Dim ppzz, ppzz1, ppzz2, punstt, punsez As Integer
        Dim zverW, yverW As Double
        Dim msgid As String

        'ricerche vertici tangenti

        msgid = "|idfe=" & CStr(idfe) & "|"

        punsez = pi2_punsez(punast)
        ritorno = 1

        ' Only rectangular sections are handled; any other section returns 0.
        If pi3(punsez).se2_tipo <> "RETTANGOLARE" Then
            ritorno = 0
            Return
        End If


        ' A punver outside 0..3 leaves both coordinates at 0.
        If punver = 0 Then

            yverW = z1
            zverW = sg3_yvertCopriferro_(pi3(punsez), 0, 2, 2)

        ElseIf punver = 1 Then

            yverW = sg3_zvertCopriferro_(pi3(punsez), 0, 0, 2)
            zverW = y1

        ElseIf punver = 2 Then

            yverW = z1
            zverW = sg3_yvertCopriferro_(pi3(punsez), 0, 0, 2)

        ElseIf punver = 3 Then

            yverW = sg3_zvertCopriferro_(pi3(punsez), 0, 1, 2)
            zverW = y1

        End If

        ' The moietta goes into the template of the field selected by cr2_pcstf_(punast, 0). It
        ' goes into the field-2 template only when that is a different template, so a shared
        ' template does not get it twice.
        ppzz = cr2_pcstf_(punast, 0)
        ppzz1 = cr2_pcstf_(punast, 2)

        punstt = pi2_punStT(punast, ppzz)

        stf_pezzo_inserisciMoietta(punstt, z1, y1, yverW, zverW, ritorno, msgid)
        If ritorno = 0 Then Exit Sub

        If pi2_punStT(punast, ppzz1) <> punstt Then
            stf_pezzo_inserisciMoietta(pi2_punStT(punast, ppzz1), z1, y1, yverW, zverW, ritorno, msgid)
            If ritorno = 0 Then Exit Sub
        End If

        'lato y
        If pr1.VuteI(107) = 1 Then

            ppzz2 = cr2_pcstf_(punast, 1)

            ' With pr1.VuteI(107) = 1 the field-1 template is also extended, unless it is one of
            ' the two templates already done.
            If pi2_punStT(punast, ppzz2) <> punstt And pi2_punStT(punast, ppzz2) <> pi2_punStT(punast, ppzz1) Then
                stf_pezzo_inserisciMoietta(pi2_punStT(punast, ppzz2), z1, y1, yverW, zverW, ritorno, msgid)
                If ritorno = 0 Then Exit Sub
            End If
        End If

    End Sub

    ''' <param name="punpzz">puntatore al pezzo di armatura</param>
    Public Sub stf_pezzo_duplica(ByVal punstt As Integer, ByVal punpzz As Integer, ByRef ritorno As Integer)

        'controllo argomenti
        stf_stt_e_pezzo_controllaIndici(punstt, punpzz, ritorno)
        If ritorno = 0 Then Exit Sub


        'duplica
        ritorno = incrIndice_(fT1(punstt).nroPzz, UBound(fT1(punstt).Dstf), "numero pezzi di staffe-tipo", 1, 0)
        ' stf_pezzo_copia only accepts an existing destination, so the piece count is raised
        ' first.
        If ritorno = 0 Then Exit Sub

        'pezzo
        stf_pezzo_copia(punstt, punpzz, fT1(punstt).nroPzz - 1, 1)

    End Sub

    ''' <param name="punpz1">puntatore al pezzo 1</param>
    ''' <param name="punpz2">puntatore al pezzo 2</param>
    Public Function stf_pezzo_uguali_(ByVal punstt As Integer, ByVal punpz1 As Integer, ByVal punpz2 As Integer, _
                           Optional ByRef ritorno As Integer = 1) As Integer


        'controllo argomenti
        stf_stt_e_pezzo_controllaIndici(punstt, punpz1, ritorno)
        If ritorno = 0 Then Return 0
        stf_stt_e_pezzo_controllaIndici(punstt, punpz2, ritorno)
        If ritorno = 0 Then Return 0

        If fT1(punstt).tipPez(punpz1) <> fT1(punstt).tipPez(punpz2) Then
            Return 0
        End If

        ' Diameters are compared exactly, while coordinates and radii use a 1e-7 tolerance.
        If fT1(punstt).Dstf(punpz1) <> fT1(punstt).Dstf(punpz2) Then
            Return 0
        End If

        If fT1(punstt).nroVeS(punpz1) <> fT1(punstt).nroVeS(punpz2) Then
            Return 0
        End If

        Dim Ydif, Zdif As Double

        'calcola spostamento di origine

        Zdif = fT1(punstt).Zstf(punpz2, 0) - fT1(punstt).Zstf(punpz1, 0)
        ' Pieces are compared up to a translation, using the offset between their first vertices.
        ' Example: (0,0),(10,0) against (5,3),(15,3) gives Zdif = 5, Ydif = 3, and the pieces are
        ' equal.
        Ydif = fT1(punstt).Ystf(punpz2, 0) - fT1(punstt).Ystf(punpz1, 0)

        For i As Integer = 0 To fT1(punstt).nroVeS(punpz1) - 1

            If Math.Abs(fT1(punstt).Rstf(punpz1, i) - fT1(punstt).Rstf(punpz2, i)) > 0.0000001 Then
                Return 0
            End If

            If Math.Abs(fT1(punstt).Zstf(punpz1, i) + Zdif - fT1(punstt).Zstf(punpz2, i)) > 0.0000001 Then
                Return 0
            End If

            If Math.Abs(fT1(punstt).Ystf(punpz1, i) + Ydif - fT1(punstt).Ystf(punpz2, i)) > 0.0000001 Then
                Return 0
            End If

        Next

        'uguali
        Return 1

    End Function

    ''' <summary>
    ''' copia un singolo pezzo di staffa all'interno della stessa staffa-tipo
    ''' </summary>
    ''' <param name="punori">pezzo origine</param>
    ''' <param name="pundes">pezzo destinazione</param>
    Public Sub stf_pezzo_copia(ByVal punstt As Integer, ByVal punori As Integer, ByVal pundes As Integer, _
                               Optional ByRef ritorno As Integer = 1)

        'dichiarazione
        Dim i As Integer

        'controllo argomenti
        stf_stt_e_pezzo_controllaIndici(punstt, punori, ritorno)
        If ritorno = 0 Then Exit Sub
        stf_stt_e_pezzo_controllaIndici(punstt, pundes, ritorno)
        If ritorno = 0 Then Exit Sub


        'inizializzazione
        fT1(punstt).tipPez(pundes) = fT1(punstt).tipPez(punori)
        fT1(punstt).Dstf(pundes) = fT1(punstt).Dstf(punori)
        fT1(punstt).nroVeS(pundes) = fT1(punstt).nroVeS(punori)

        For i = 0 To fT1(punstt).nroVeS(pundes) - 1
            fT1(punstt).Zstf(pundes, i) = fT1(punstt).Zstf(punori, i)
            fT1(punstt).Ystf(pundes, i) = fT1(punstt).Ystf(punori, i)
            fT1(punstt).Rstf(pundes, i) = fT1(punstt).Rstf(punori, i)
        Next

    End Sub

    ''' <summary>
    ''' restituisce la distanza tra il bordo delle staffe e il lato lungo della sezione rettangolare
    ''' Negli appunti non rimane traccia di tanto spazio in più dovuto alla raggio di curvatura della marca piano.
    ''' Si noti ad es. come le aste vengano troncate al solo copriferro
    '''  --> VutD(24)-VutD(23)
    ''' </summary>
    Public Function stf_coprifLongMenoStaffa_() As Double

        Return pr1.VuteD(24) - pr1.VuteD(23)

    End Function

    Public Sub stf_pezzo_inserisciRettangolare(ByVal punstt As Integer, _
                                             ByVal z1 As Double, ByVal y1 As Double, ByVal z2 As Double, ByVal y2 As Double, _
                                              Optional ByRef ritorno As Integer = 1)

        'staffe interne e marca piano esterno a vutd23

        Dim dvzig, dpzz, dpyy As Double
        Dim punpzz As Integer

        Dim vtx(1), vtv(1), vtv2(1) As Double
        Dim dpunt(1) As Double
        Dim punzien, puntyen As Double

        ' dvzig is the component along each axis of a 45° hook of length pr1.VuteD(84). Example:
        ' VuteD(84) = 10 gives dvzig ≈ 7.07 and a diagonal of 10.
        dvzig = pr1.VuteD(84) / Math.Sqrt(2)    '       1. dimensione staffa bordo
        dpzz = Math.Abs(z1 - z2)    '       3. lunghezza verde in zien
        ' Each side grows by stf_coprifLongMenoStaffa_() at both ends. Vertex 2a therefore sits
        ' that distance outside (z1, y1) along both directions.
        dpzz += 2 * stf_coprifLongMenoStaffa_()
        dpyy = Math.Abs(y1 - y2)    '       4. lunghezza verde in yien
        dpyy += 2 * stf_coprifLongMenoStaffa_()

        'verifica z puntatore a staffe
        stf_controllaIndice(punstt, ritorno, True, pi2_nroStT)
        If ritorno = 0 Then Exit Sub

        'vettore fra le coordinate

        v2d.op_vett_piani_cond.vettore_da_segmento(z1, y1, z2, y1, vtx)

        'vettore perpendicolare
        v2d.op_vett_piani_cond.vettoreortogonale(vtx, vtv)

        ' vtx follows only z (from (z1, y1) to (z2, y1)). vtv is flipped when the z and y
        ' differences have opposite signs; when either difference is zero it is not flipped.
        If (y2 - y1) * (z2 - z1) < 0 Then v2d.op_vett_piani_cond.invertiversovettore(vtv)

        'parto dall'interno foro
        v2d.op_vett_piani_cond.copia_vettore_e_fissa_lunghezza(vtx, dpunt, pr1.VuteD(84) + dvzig - stf_coprifLongMenoStaffa_(), 1)

        v2d.op_vett_piani_cond.puntopiuvettore(z1, y1, punzien, puntyen, dpunt) ':  pronto per disegno staffa

        v2d.op_vett_piani_cond.copia_vettore_e_fissa_lunghezza(vtv, dpunt, dvzig - stf_coprifLongMenoStaffa_(), 1)
        v2d.op_vett_piani_cond.puntopiuvettore(punzien, puntyen, punzien, puntyen, dpunt)


        'inserimento staffa
        stf_pezzo_aggiungiVuoto(punstt, ritorno, "|tipo=rettangolare|", pi2_nroStT)
        If ritorno = 0 Then Exit Sub

        punpzz = fT1(punstt).nroPzz - 1

        '1. vertice
        stf_aggiungivertice(fT1(punstt), punpzz, punzien, puntyen, 0, 1)

        'segna sinistro pezzo staffa
        v2d.op_vett_piani_cond.copia_vettore_e_fissa_lunghezza(vtx, dpunt, -dvzig, 1)
        v2d.op_vett_piani_cond.puntopiuvettore(punzien, puntyen, punzien, puntyen, dpunt)

        'vertice 1a
        v2d.op_vett_piani_cond.copia_vettore_e_fissa_lunghezza(vtv, dpunt, -dvzig, 1)
        v2d.op_vett_piani_cond.puntopiuvettore(punzien, puntyen, punzien, puntyen, dpunt)

        stf_aggiungivertice(fT1(punstt), punpzz, punzien, puntyen, 0, 1)

        'vertice 2a
        v2d.op_vett_piani_cond.copia_vettore_e_fissa_lunghezza(vtx, dpunt, -pr1.VuteD(84), 1)
        v2d.op_vett_piani_cond.puntopiuvettore(punzien, puntyen, punzien, puntyen, dpunt)

        stf_aggiungivertice(fT1(punstt), punpzz, punzien, puntyen, 0, 1)

        'vertice 3a
        v2d.op_vett_piani_cond.copia_vettore_e_fissa_lunghezza(vtv, dpunt, dpyy, 1)
        ' 2a→3a→4a→5a→6a walks the full dpzz × dpyy rectangle, so 6a falls back on 2a. That is the
        ' coincident pair (indexes 2 and 6) that stf_pezzo_nrobra_ handles.
        v2d.op_vett_piani_cond.puntopiuvettore(punzien, puntyen, punzien, puntyen, dpunt)

        stf_aggiungivertice(fT1(punstt), punpzz, punzien, puntyen, 0, 1)

        'vertice 4a
        v2d.op_vett_piani_cond.copia_vettore_e_fissa_lunghezza(vtx, dpunt, dpzz, 1)
        v2d.op_vett_piani_cond.puntopiuvettore(punzien, puntyen, punzien, puntyen, dpunt)

        stf_aggiungivertice(fT1(punstt), punpzz, punzien, puntyen, 0, 1)


        'vertice 5a
        v2d.op_vett_piani_cond.copia_vettore_e_fissa_lunghezza(vtv, dpunt, -dpyy, 1)
        v2d.op_vett_piani_cond.puntopiuvettore(punzien, puntyen, punzien, puntyen, dpunt)

        stf_aggiungivertice(fT1(punstt), punpzz, punzien, puntyen, 0, 1)

        'vertice 6a
        v2d.op_vett_piani_cond.copia_vettore_e_fissa_lunghezza(vtx, dpunt, -dpzz, 1)
        v2d.op_vett_piani_cond.puntopiuvettore(punzien, puntyen, punzien, puntyen, dpunt)

        stf_aggiungivertice(fT1(punstt), punpzz, punzien, puntyen, 0, 1)

        'vertice 7a
        v2d.op_vett_piani_cond.copia_vettore_e_fissa_lunghezza(vtv, dpunt, pr1.VuteD(84), 1)
        v2d.op_vett_piani_cond.puntopiuvettore(punzien, puntyen, punzien, puntyen, dpunt)

        ' 7a runs VuteD(84) along vtv from the corner and 8a adds the second 45° hook. The piece
        ' ends with 9 vertices.
        stf_aggiungivertice(fT1(punstt), punpzz, punzien, puntyen, 0, 1)

        'vertice 8a (ultimo vertice angolo)
        v2d.op_vett_piani_cond.copia_vettore_e_fissa_lunghezza(vtx, dpunt, dvzig, 1)
        v2d.op_vett_piani_cond.puntopiuvettore(punzien, puntyen, punzien, puntyen, dpunt)

        v2d.op_vett_piani_cond.copia_vettore_e_fissa_lunghezza(vtv, dpunt, dvzig, 1)
        v2d.op_vett_piani_cond.puntopiuvettore(punzien, puntyen, punzien, puntyen, dpunt)

        stf_aggiungivertice(fT1(punstt), punpzz, punzien, puntyen, 0, 1)


    End Sub

    ''' <param name="tpez">informazioni aggiuntive tipo pezzo di staffa </param>
    Public Sub stf_pezzo_inserisciMoietta(ByVal punstt As Integer, _
                                             ByVal z1 As Double, ByVal y1 As Double, ByVal z2 As Double, ByVal y2 As Double, _
                                              Optional ByRef ritorno As Integer = 1, Optional ByVal tpez As String = "")


        'staffe interne e marca piano esterno a vutd23

        Dim ivc As Double
        Dim punpzz As Integer

        Dim vtx(1), vtv(1) As Double
        Dim dpunt(1) As Double
        Dim punzien, puntyen As Double

        'verifica z puntatore a staffe
        stf_controllaIndice(punstt, ritorno, True)
        If ritorno = 0 Then Exit Sub

        'gestione info

        'altezza verde[mm] in YIEN()= D(84)+dist-marca piano
        aggiungi_info(tpez, "|tipo=moietta|", 1, 0, 1)

        'vettore fra le coordinate
        v2d.op_vett_piani_cond.vettore_da_segmento(z1, y1, z2, y2, vtx)

        'vettore perpendicolare
        v2d.op_vett_piani_cond.vettoreortogonale(vtx, vtv)

        v2d.op_vett_piani_cond.copia_vettore_e_fissa_lunghezza(vtx, dpunt, -stf_coprifLongMenoStaffa_(), 1)
        v2d.op_vett_piani_cond.puntopiuvettore(z1, y1, punzien, puntyen, dpunt)

        ' The piece is centred on the segment, half of VuteD(84) to each side. Its ends are U
        ' hooks of depth VuteD(84). Six vertices in all.
        v2d.op_vett_piani_cond.copia_vettore_e_fissa_lunghezza(vtv, dpunt, pr1.VuteD(84) / 2, 1)
        v2d.op_vett_piani_cond.puntopiuvettore(punzien, puntyen, punzien, puntyen, dpunt) ':  pronto per disegno staffa

        v2d.op_vett_piani_cond.copia_vettore_e_fissa_lunghezza(vtx, dpunt, pr1.VuteD(84), 1)
        v2d.op_vett_piani_cond.puntopiuvettore(punzien, puntyen, punzien, puntyen, dpunt)

        ' The geometry is computed before the piece is added, so a full piece array leaves the
        ' template untouched.
        stf_pezzo_aggiungiVuoto(punstt, ritorno, tpez, -1)
        If ritorno = 0 Then Exit Sub

        punpzz = fT1(punstt).nroPzz - 1

        '1. vertice
        stf_aggiungivertice(fT1(punstt), punpzz, punzien, puntyen, 0, 1)

        '2. segna sinistro pezzo staffa

        v2d.op_vett_piani_cond.copia_vettore_e_fissa_lunghezza(vtx, dpunt, -pr1.VuteD(84), 1)
        v2d.op_vett_piani_cond.puntopiuvettore(punzien, puntyen, punzien, puntyen, dpunt)

        stf_aggiungivertice(fT1(punstt), punpzz, punzien, puntyen, 0, 1)
        '3
        v2d.op_vett_piani_cond.copia_vettore_e_fissa_lunghezza(vtv, dpunt, -pr1.VuteD(84), 1)
        v2d.op_vett_piani_cond.puntopiuvettore(punzien, puntyen, punzien, puntyen, dpunt)

        stf_aggiungivertice(fT1(punstt), punpzz, punzien, puntyen, 0, 1)
        '4
        ivc = v2d.op_vett_piani_cond.modulo_vettore_(vtx) + 2 * stf_coprifLongMenoStaffa_()
        v2d.op_vett_piani_cond.copia_vettore_e_fissa_lunghezza(vtx, dpunt, ivc, 1)


        v2d.op_vett_piani_cond.puntopiuvettore(punzien, puntyen, punzien, puntyen, dpunt)

        stf_aggiungivertice(fT1(punstt), punpzz, punzien, puntyen, 0, 1)

        '5
        v2d.op_vett_piani_cond.copia_vettore_e_fissa_lunghezza(vtv, dpunt, pr1.VuteD(84), 1)
        v2d.op_vett_piani_cond.puntopiuvettore(punzien, puntyen, punzien, puntyen, dpunt)

        stf_aggiungivertice(fT1(punstt), punpzz, punzien, puntyen, 0, 1)

        '6
        v2d.op_vett_piani_cond.copia_vettore_e_fissa_lunghezza(vtx, dpunt, -pr1.VuteD(84), 1)
        v2d.op_vett_piani_cond.puntopiuvettore(punzien, puntyen, punzien, puntyen, dpunt)

        stf_aggiungivertice(fT1(punstt), punpzz, punzien, puntyen, 0, 1)

    End Sub

    ''' <summary>
    ''' Produce le staffe tipo solo per la semicampata dovuta al primo traverso
    ''' Può essere fatta su un pilastro reale oppure su un pseudopilastro da definire 
    ''' sulla base di appogg_su_pilastro
    ''' </summary>
    ''' <param name="punsez">puntatore alla sezione rettangolare</param>
    ''' <param name="punstT">se non ci sono staffet ATTIVE ESEMPIO SI-SR allora punstT=-1
    '''  esiste una staffa monopezzo di puntatore punstt stT 
    ''' ritorna =0 se non c'è punstt oppure non ha staffe monopezzo
    ''' </param>
    ''' <param name="ritorno">1 ok
    ''' 0 errore vettore pieno</param>
    ''' <remarks>solo i bracci V1-V2 e v1-v4, senza estensioni su v0-V3 quindi e' una moiette magistrale</remarks>
    Public Sub stf_creaStTdaSezioneRettangolare(ByVal punsez As Integer, Optional ByVal punstT As Integer = -1, Optional ByRef ritorno As Integer = 1)

        ' punstt e' la staffa base

        If punstT = -1 Then
            'aggiunge all'ultima
            ritorno = incrIndice_(pi2_nroStT, UBound(fT1), "numero staffe-tipo", 1, 0)
            If ritorno = 0 Then Exit Sub

            'la inserisce a valle dell'ultima
            punstT = pi2_nroStT - 1

        End If

        ' correggo staffe

        fT1(punstT).man_attivo = 0
        ' When punstT is given, that template is overwritten with exactly these two pieces.
        fT1(punstT).nroPzz = 2   '2 pezzi
        fT1(punstT).tipPez(0) = ""   ' nessun tipo
        fT1(punstT).nroVeS(0) = 9
        fT1(punstT).Dstf(0) = 0
        'staffa inferiore
        fT1(punstT).Zstf(0, 0) = (pi3(punsez).se2_Zver(0, 1) - pr1.VuteD(23) - 5 - 5 / Math.Sqrt(2))
        ' The inset signs assume section vertex 1 has the largest z and y, vertex 2 the largest z
        ' and smallest y, vertex 3 the smallest of both, and vertex 0 the smallest z and largest
        ' y.
        fT1(punstT).Ystf(0, 0) = (pi3(punsez).se2_Yver(0, 1) - pr1.VuteD(23) - 5 / Math.Sqrt(2))
        fT1(punstT).Zstf(0, 1) = pi3(punsez).se2_Zver(0, 1) - pr1.VuteD(23) - 5
        fT1(punstT).Ystf(0, 1) = pi3(punsez).se2_Yver(0, 1) - pr1.VuteD(23)
        fT1(punstT).Zstf(0, 2) = pi3(punsez).se2_Zver(0, 1) - pr1.VuteD(23)
        fT1(punstT).Ystf(0, 2) = pi3(punsez).se2_Yver(0, 1) - pr1.VuteD(23)
        fT1(punstT).Zstf(0, 3) = pi3(punsez).se2_Zver(0, 2) - pr1.VuteD(23)
        fT1(punstT).Ystf(0, 3) = (pi3(punsez).se2_Yver(0, 2) + pr1.VuteD(23))
        fT1(punstT).Zstf(0, 4) = (pi3(punsez).se2_Zver(0, 3) + pr1.VuteD(23))
        fT1(punstT).Ystf(0, 4) = (pi3(punsez).se2_Yver(0, 3) + pr1.VuteD(23))
        fT1(punstT).Zstf(0, 5) = (pi3(punsez).se2_Zver(0, 0) + pr1.VuteD(23))
        fT1(punstT).Ystf(0, 5) = (pi3(punsez).se2_Yver(0, 0) - pr1.VuteD(23))
        ' Vertex 6 repeats vertex 2, which closes the loop in the layout stf_pezzo_nrobra_
        ' expects. The 5 and 5/√2 offsets form the two hooks.
        fT1(punstT).Zstf(0, 6) = (pi3(punsez).se2_Zver(0, 1) - pr1.VuteD(23))
        fT1(punstT).Ystf(0, 6) = (pi3(punsez).se2_Yver(0, 1) - pr1.VuteD(23))
        fT1(punstT).Zstf(0, 7) = (pi3(punsez).se2_Zver(0, 1) - pr1.VuteD(23))
        fT1(punstT).Ystf(0, 7) = (pi3(punsez).se2_Yver(0, 1) - pr1.VuteD(23) - 5)
        fT1(punstT).Zstf(0, 8) = (pi3(punsez).se2_Zver(0, 1) - pr1.VuteD(23) - 5 / Math.Sqrt(2))
        fT1(punstT).Ystf(0, 8) = (pi3(punsez).se2_Yver(0, 1) - pr1.VuteD(23) - 5 - 5 / Math.Sqrt(2))

        fT1(punstT).tipPez(1) = ""   'nessun tipo
        fT1(punstT).nroVeS(1) = 6
        ' A non-zero diameter is stored here, so stf_pezzo_diametro_ returns 1 for this tie and
        ' not the field diameter.
        fT1(punstT).Dstf(1) = 1
        ' inserisce staffa interna
        fT1(punstT).Zstf(1, 0) = pi3(punsez).se2_Zver(0, 0) + pr1.VuteD(23) + 5
        ' The tie crosses at mid-height of the section and is 5 wide (±2.5).
        fT1(punstT).Ystf(1, 0) = (pi3(punsez).se2_Yver(0, 0) + pi3(punsez).se2_Yver(0, 3)) / 2 + 2.5
        fT1(punstT).Zstf(1, 1) = pi3(punsez).se2_Zver(0, 0) + pr1.VuteD(23)
        fT1(punstT).Ystf(1, 1) = (pi3(punsez).se2_Yver(0, 0) + pi3(punsez).se2_Yver(0, 3)) / 2 + 2.5
        fT1(punstT).Zstf(1, 2) = fT1(punstT).Zstf(1, 1)
        fT1(punstT).Ystf(1, 2) = fT1(punstT).Ystf(1, 1) - 5
        fT1(punstT).Zstf(1, 3) = pi3(punsez).se2_Zver(0, 1) - pr1.VuteD(23)
        fT1(punstT).Ystf(1, 3) = fT1(punstT).Ystf(1, 2)
        fT1(punstT).Zstf(1, 4) = fT1(punstT).Zstf(1, 3)
        fT1(punstT).Ystf(1, 4) = fT1(punstT).Ystf(1, 3) + 5
        fT1(punstT).Zstf(1, 5) = fT1(punstT).Zstf(1, 3) - 5
        fT1(punstT).Ystf(1, 5) = fT1(punstT).Ystf(1, 3) + 5

        ' Radii are never set above, so every stored segment is made straight here.
        stf_annulloraggi(punstT)

    End Sub

    ''' <summary>
    ''' Stampa il numero del vertice
    ''' </summary>
    Public Sub stf_disegnoVerticiPezzoStaffa(ByVal dg1 As dbGrafico_cond, ByVal punstt As Integer, ByVal punpzz As Integer)

        Dim bt1, ht1 As Double
        Dim i, j, ver_mon As Integer
        Dim ramax, zsta, ysta, yIn As Double
        Dim ritorno As Integer
        Dim puntor As Integer
        Dim vetto(1), vets(1), rav(1) As Double

        Dim p111(2), y111(2) As Double

        bt1 = dg1.baseCarat_(dg1.punslt_("PIL-vertici", 1), 0)
        ht1 = dg1.altCarat_(dg1.punslt_("PIL-vertici", 1), 0)
        yIn = bt1 / 4

        If punstt = -1 Or punpzz = -1 Then Exit Sub

        For i = 0 To fT1(punstt).nroVeS(punpzz) - 1

            ' A vertex that coincides with an earlier one is not labelled again, so the closing
            ' point of a loop gets one number.
            ver_mon = 0
            For j = 0 To i - 1

                If lunghezza_segmento_piano_(fT1(punstt).Zstf(punpzz, i), fT1(punstt).Ystf(punpzz, i), fT1(punstt).Zstf(punpzz, j), fT1(punstt).Ystf(punpzz, j)) < 0.0000001 Then
                    'vertice doppio
                    ver_mon = 1
                    Exit For
                End If
            Next

            If ver_mon <> 1 Then

                ' The label width is one character width per digit. Example: label "12" reserves 2
                ' × bt1.
                ramax = bt1 * Len(CStr(i + 1))

                p111(0) = fT1(punstt).Zstf(punpzz, punverCiclico_(i - 1, fT1(punstt).nroVeS(punpzz)))
                y111(0) = fT1(punstt).Ystf(punpzz, punverCiclico_(i - 1, fT1(punstt).nroVeS(punpzz)))

                p111(1) = fT1(punstt).Zstf(punpzz, punverCiclico_(i, fT1(punstt).nroVeS(punpzz)))
                y111(1) = fT1(punstt).Ystf(punpzz, punverCiclico_(i, fT1(punstt).nroVeS(punpzz)))

                p111(2) = fT1(punstt).Zstf(punpzz, punverCiclico_(i + 1, fT1(punstt).nroVeS(punpzz)))
                y111(2) = fT1(punstt).Ystf(punpzz, punverCiclico_(i + 1, fT1(punstt).nroVeS(punpzz)))

                ' Both unit vectors point into the vertex from its neighbours, so their sum points
                ' outward. For an angle above π it is reversed so the label stays outside.
                v2d.op_vett_piani_cond.versore_da_segmento(p111(0), y111(0), p111(1), y111(1), vetto)
                v2d.op_vett_piani_cond.versore_da_segmento(p111(2), y111(2), p111(1), y111(1), vets)

                'stampa esternamente
                v2d.op_vett_piani_cond.somma_vettori(vetto, vets, rav)

                zsta = v2d.op_vett_piani_cond.angolo_travettori_(vetto, vets)
                If zsta > Math.PI Then v2d.op_vett_piani_cond.invertiversovettore(rav)

                puntor = v2d.op_vett_piani_cond.quadranteVettore_(rav)

                ' The quadrant picks the text offset. Labels on the left shift by the full label
                ' width and labels below by the text height, with a gap of a quarter character
                ' width.
                If puntor = 1 Then
                    zsta = yIn
                    ysta = yIn
                ElseIf puntor = 2 Then
                    zsta = -ramax - yIn
                    ysta = yIn
                ElseIf puntor = 3 Then
                    zsta = -ramax - yIn
                    ysta = -ht1 - yIn
                Else
                    zsta = yIn
                    ysta = -ht1 - yIn
                End If

                dg1.aggiungiTesto(CStr(i + 1), p111(1) + zsta, y111(1) + ysta, "PIL-vertici", 0, "non_presente", 0, 0, ritorno, -1)
                If ritorno = 0 Then Exit Sub

            End If

        Next

    End Sub

End Module
