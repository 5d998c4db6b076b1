' Draws stirrups, bar circles and bar labels into a graphic database, shows data for an object
' picked in a drawing window, formats style rows, and runs the open, design and verify steps for
' the column. Each drawn item carries a pipe-delimited tag string such as
' "|descri=...|finestra=SX|", which funzioneinfodirett later reads back to choose its message. The
' disattivaclick flag is set to 1 while code changes combo selections or check boxes, and
' attivaCampo returns at once while it is set. The selections in astaCor_c, campoCor_c and
' staffaPzz_c define the current bar, field and stirrup piece. Every drawing routine stops as soon
' as a call returns ritorno = 0.
Imports System.Drawing.Drawing2D
Imports VarBan

Partial Class Principale

    Inherits System.Windows.Forms.Form

#Region "Componenti disegno pianta e sezione"
#End Region

    ''' <summary>
    ''' Keeps str1 up to and including the first "(", then adds Str(str2) and a space, then the rest
    ''' from the first ")" onward. For example, "Passo (10) cm" has "(" at 7 and ")" at 10, so
    ''' Left(7) gives "Passo (" and Right(13 - 10 + 1 = 4) gives ") cm".
    ''' </summary>
    Public Sub SostituisciTestoTraParentesi(ByRef str1 As String, ByVal str2 As String)

        Dim primoPunto As Integer
        Dim ultimoPunto As Integer

        primoPunto = InStr(str1, "(")

        ultimoPunto = InStr(str1, ")")

        'Testo non correttamente formato
        If primoPunto = 0 Or ultimoPunto <= primoPunto Then
            ' str1 is left unchanged when there is no "(" or when the first ")" comes at or before
            ' it.
            Exit Sub
        End If

        'Costruisce nuovo testo
        str1 = Strings.Left(str1, primoPunto) & Str(str2) & " " & _
            Strings.Right(str1, str1.Length - ultimoPunto + 1)


    End Sub

    ''' <summary>
    ''' For each piece of the stirrup type chosen by pi2_punStT, draws each pair of consecutive
    ''' vertices as a line or an arc. Coordinates are multiplied by moltC and then shifted by spoZ
    ''' and spoY. When colstf is -1, the current piece (staffaPezzocor_) gets colour pr1.VuteI(4)
    ''' and the other pieces get VuteI(85); any other colstf is used for every piece.
    ''' </summary>
    Public Sub disegnoStaffe(ByVal dg1 As dbGrafico_cond, ByVal punast As Integer, ByVal puncam As Integer, ByRef ritorno As Integer, Optional ByVal spoZ As Double = 0, _
                     Optional ByVal spoY As Double = 0, Optional ByVal moltC As Double = 1, Optional ByVal colstf As Integer = -1)

        Dim stt As Integer
        Dim cdi As String
        Dim cdiPzz As String
        Dim ipz As Integer
        Dim ive As Integer
        Dim col As Integer
        Dim raggio As Double

        stt = pi2_punStT(punast, puncam)

        ' -1 means no stirrup type exists for this bar and field, so nothing is drawn.
        If stt = -1 Then Exit Sub

        cdi = "|descri=lineastaffa|" & _
                    "punstt=" & stt & "|"

        ' The SX tag is written only when dg1 is the very object lonDis_c; every other target is
        ' tagged DX. funzioneinfodirett and the selection code read these tags back.
        If dg1 Is lonDis_c Then
            cdi = cdi & "finestra=SX|"
        Else
            cdi = cdi & "finestra=DX|"
        End If

        col = colstf

        'Disegno le staffe pezzo per pezzo
        For ipz = 0 To fT1(stt).nroPzz - 1

            ' Works on a fresh copy for each piece, so cdi keeps only the base tags whatever
            ' aggiungi_info does to its argument, and punpzz values never pile up across pieces.
            Dim cdiV As String = cdi
            cdiPzz = VarieBanali.aggiungi_info(cdiV, "punpzz=" & ipz, 1, 0, 1)

            'Colore staffe di base
            If colstf = -1 Then
                If ipz = staffaPezzocor_() Then
                    col = pr1.VuteI(4)
                Else
                    col = pr1.VuteI(85)
                End If
            End If

            ' The upper bound is nroVeS - 2 because each step uses vertex ive and ive + 1. A piece
            ' with n vertices therefore gives n - 1 segments.
            For ive = 0 To fT1(stt).nroVeS(ipz) - 2

                ' When pr1.VuteI(9) is 1, the piece diameter from staffe is passed with every
                ' segment; otherwise 0 is passed.
                If pr1.VuteI(9) = 1 Then
                    raggio = staffe.stf_pezzo_diametro_(punast, puncam, ipz)
                Else
                    raggio = 0
                End If

                'Disegno segmento retto
                If fT1(stt).raggioNullo_(ipz, ive) = 1 Then

                    dg1.aggiungiLinea _
                   (fT1(stt).Zstf(ipz, ive) * moltC + spoZ, _
                   fT1(stt).Ystf(ipz, ive) * moltC + spoY, _
                   fT1(stt).Zstf(ipz, ive + 1) * moltC + spoZ, _
                   fT1(stt).Ystf(ipz, ive + 1) * moltC + spoY, _
                   col, raggio, cdiPzz, 0, 0, ritorno, DashStyle.Solid, "DB grafico")

                    If ritorno = 0 Then
                        ' A failed insert ends the whole drawing, not just the current piece.
                        Exit Sub
                    End If
                Else

                    Dim coumXX As Double
                    Dim coumYY As Double
                    Dim angi As Double
                    Dim angf As Double

                    ' The arc centre and the start and end angles are found in the unscaled
                    ' stirrup coordinates. So only the centre is scaled and shifted below, and the
                    ' radius is scaled on its own.
                    v2d.op_vett_piani_cond.arco_per_due_punti_e_raggio _
                    (fT1(stt).Zstf(ipz, ive), _
                    fT1(stt).Ystf(ipz, ive), _
                    fT1(stt).Zstf(ipz, ive + 1), _
                    fT1(stt).Ystf(ipz, ive + 1), _
                    fT1(stt).Rstf(ipz, ive), _
                    coumXX, coumYY, angi, angf, 1)

                    ' Math.Abs is taken because Rstf is stored with a sign, and the radius passed
                    ' must be positive after scaling.
                    dg1.aggiungiArco(coumXX * moltC + spoZ, _
                                         coumYY * moltC + spoY, _
                                         Math.Abs(fT1(stt).Rstf(ipz, ive) * moltC), _
                                         col, raggio, angi, angf, _
                                         cdiPzz, 0, 0, ritorno)

                    If ritorno = 0 Then
                        Exit Sub
                    End If
                End If

            Next
        Next

    End Sub

    ''' <summary>
    ''' Draws one full circle (0 to 2π) for each bar of section punast. Each circle is centred at
    ''' the scaled and shifted bar position, with radius Dfer/2 × moltC. Any negative colfer means
    ''' the default colour pr1.VuteI(2). The asta tag records astacor_(), the selected bar, not
    ''' punast.
    ''' </summary>
    Public Sub disegnoFerri(ByVal dg1 As dbGrafico_cond, _
                            ByVal punast As Integer, _
                     ByRef ritorno As Integer, _
                     Optional ByVal spoZ As Double = 0, _
                     Optional ByVal spoY As Double = 0, _
                     Optional ByVal moltC As Double = 1, _
                     Optional ByVal colfer As Integer = -1)

        Dim cdi As String
        Dim cdiV As String
        Dim cdiF As String
        Dim ife As Integer

        'Colore ferri base
        If colfer < 0 Then
            colfer = pr1.VuteI(2)
        End If

        cdi = "|descri=cerchioferro|" & _
                    "asta=" & astacor_() & "|"

        If dg1 Is lonDis_c Then
            cdi = cdi & "finestra=SX|"
        Else
            cdi = cdi & "finestra=DX|"
        End If

        For ife = 0 To fse(punast).nroFer - 1

            cdiV = cdi
            ' Each bar's tag is built from a copy of the base string: the descri field, and then
            ' "ferro=" with the zero-based bar index.
            cdiF = VarieBanali.aggiungi_info(cdiV, "|descri=cerchioferro|", 1, 0, 1)

            cdiV = cdiF
            cdiF = VarieBanali.aggiungi_info(cdiV, "ferro=" & ife, 1, 0, 1)

            'Cerchietto ferro
            dg1.aggiungiArco _
                     (fse(punast).Zfer(ife) * moltC + spoZ, _
                     fse(punast).Yfer(ife) * moltC + spoY, _
                     fse(punast).Dfer(ife) / 2 * moltC, _
                     colfer, _
                     0, _
                     0, _
                     Math.PI * 2, _
                     cdiF, 0, 0, ritorno)

            ' Stops at the first bar whose circle cannot be added.
            If ritorno = 0 Then
                Exit Sub
            End If
        Next ife

    End Sub

    ' 26/07/07
    Public Sub disegnoTestiFerri(ByVal dg1 As dbGrafico_cond, ByVal punast As Integer, ByRef ritorno As Integer)

        ' bc and hc are the character width and height of the "PIL-testoDiametroFerroDX" style, so
        ' a label of n characters takes about n × bc by hc.
        Dim bc As Double 'Base carattere
        Dim hc As Double 'Altezza carattere

        Dim axx As Integer
        Dim Axxxx As Integer
        Dim ipu As Integer
        Dim ift As Integer

        Dim testoI As String
        Dim testoF As String

        Dim distSfac As Double

        Dim va(2) As Double

        Dim xp As Double
        Dim yp As Double
        Dim zp As Double
        Dim zpX As Double
        Dim zpY As Double

        bc = dgr(1).baseCarat_(dgr(1).punslt_("PIL-testoDiametroFerroDX", 1), 0)
        hc = dgr(1).altCarat_(dgr(1).punslt_("PIL-testoDiametroFerroDX", 1), 0)

        ' Axxxx is the section outline that is searched for the edge nearest to each bar.
        Axxxx = pi2_punsez(punast) 'Rese uguali
        testoI = "|descri=testodiametroferro|" & _
                    "finestra=DX|" & _
                    "asta=" & astacor_() & "|"

        For ift = 0 To fse(punast).nroFer - 1

            ' Label is the 1-based bar number, a dash, and Dfer × 10. For example, bar index 2
            ' with Dfer 1.6 gives "3-16".
            testoF = (ift + 1) & "-" & fse(punast).Dfer(ift) * 10

            ' Half the diagonal of the label box, so the label clears the bar whatever the
            ' direction it is pushed in. With bc 0.2, 4 characters and hc 0.3: sqrt(0.8² + 0.3²)/2
            ' ≈ 0.427.
            distSfac = Math.Sqrt((bc * testoF.Length) ^ 2 + hc ^ 2) / 2


            'Distanza del ferro dalle barre

            SezioniGenerali.sg3_segmentoPiuVicino(pi3(Axxxx), _
                                                fse(punast).Zfer(ift), _
                                                fse(punast).Yfer(ift), _
                                                axx, ipu, zpX, zpY, xp)

            ' If the nearest distance xp is the distance to the segment from vertex ipu+1 to
            ' ipu+2, the label is anchored at vertex ipu+1. Otherwise the anchor stays at the zpX,
            ' zpY point returned by sg3_segmentoPiuVicino, unless the ipu = 0 test below moves it
            ' to vertex ipu.
            If Math.Abs(xp - v2d.op_vett_piani_cond.distanza_punto_segmento_ _
                        (pi3(Axxxx).Zve_(axx, ipu + 1), _
                         pi3(Axxxx).Yve_(axx, ipu + 1), _
                         pi3(Axxxx).Zve_(axx, ipu + 2), _
                         pi3(Axxxx).Yve_(axx, ipu + 2), _
                         fse(punast).Zfer(ift), _
                         fse(punast).Yfer(ift), _
                         0, 0)) < 0.0000001 Then
                zpX = pi3(Axxxx).se2_Zver(axx, ipu + 1)
                zpY = pi3(Axxxx).se2_Yver(axx, ipu + 1)
            ElseIf ipu = 0 Then
                'Torna il primo vertice!
                If Math.Abs(xp - v2d.op_vett_piani_cond.distanza_punto_segmento_ _
                                        (pi3(Axxxx).Zve_(axx, ipu - 1), _
                                         pi3(Axxxx).Yve_(axx, ipu - 1), _
                                         pi3(Axxxx).Zve_(axx, ipu), _
                                         pi3(Axxxx).Yve_(axx, ipu), _
                                         fse(punast).Zfer(ift), _
                                         fse(punast).Yfer(ift), _
                                         0, 0)) < 0.0000001 Then
                    zpX = pi3(Axxxx).se2_Zver(axx, ipu)
                    zpY = pi3(Axxxx).se2_Yver(axx, ipu)
                End If

            End If

            ' The vector va points from the anchor towards the bar centre. The label is pushed
            ' outward along it, away from the outline corner or edge.
            v2d.op_vett_piani_cond.vettore_da_segmento _
                         (zpX, zpY, _
                         fse(punast).Zfer(ift), _
                         fse(punast).Yfer(ift), _
                         va)

            ' The new length is the anchor-to-bar distance plus the bar radius plus the half
            ' diagonal, plus one more character width. This puts the label centre past the far
            ' side of the bar.
            xp = v2d.op_vett_piani_cond.modulo_vettore_(va) + _
                    fse(punast).Dfer(ift) / 2 + distSfac

            'Spostamento testo in alto
            xp = xp + bc
            v2d.op_vett_piani_cond.fissa_lunghezza_vettore(va, xp, 0)
            ' The end point is written into yp and zp. yp is then used as the horizontal text
            ' coordinate and zp as the vertical one.
            v2d.op_vett_piani_cond.puntopiuvettore(zpX, zpY, yp, zp, va)

            'Posizione testo estremita' sinistra
            yp = yp - bc * testoF.Length / 2
            ' Moves from the label centre to its bottom-left corner by half the text width and
            ' half the height, since aggiungiTesto places text from there.
            zp = zp - hc / 2

            Dim testoI2 As String = testoI
            testoI2 = VarieBanali.aggiungi_info(testoI2, "ferro=" & ift, 1, 0, 1)

            'Schifezza tecnica
            dg1.aggiungiTesto _
                (testoF, yp, zp, _
                 "PIL-testoDiametroFerroDX" _
                 , 0, testoI2, 0, 0, ritorno, -1)

            ' Stops labelling at the first failed insert; this has the same effect as leaving the
            ' Sub.
            If ritorno = 0 Then Exit For


        Next ift


    End Sub

    ''' <summary>
    ''' Makes the given bar and field current, then refreshes the stirrup panel and both windows. A
    ''' -1 argument leaves that combo as it is. Nothing happens while disattivaclick is 1 or when
    ''' the pair is already current.
    ''' </summary>
    Public Sub attivaCampo _
   (Optional ByVal punast As Integer = -1, _
    Optional ByVal puncam As Integer = -1)

        If disattivaclick = 1 Then
            Exit Sub
        End If

        If campoAttivo_(punast, puncam) = 1 Then
            Exit Sub
        End If


        ' The flag is raised around the SelectedIndex changes, so any nested call to this method
        ' returns at once instead of redrawing more than once.
        disattivaclick = 1

        If Not punast = -1 Then
            astaCor_c.SelectedIndex = punast
        End If

        If Not puncam = -1 Then
            campoCor_c.SelectedIndex = puncam
        End If

        disattivaclick = 0

        pannelloStaffe(-1, -1, -1)

        Me.disegnoFinestraDX(-1, -1, 0, 1, 0)
        Me.disegnoFinestraSX(-1, -1, 0, 0, 1)

    End Sub

    ''' <summary>
    ''' Returns 1 only when both indices match the current combo selections; -1 -1 matches only when
    ''' neither combo has a selection.
    ''' </summary>
    Public Function campoAttivo_(ByVal punast As Integer, ByVal puncam As Integer) As Integer

        If punast = astacor_() And _
           puncam = campocor_() Then
            Return 1
        Else
            Return 0
        End If

    End Function

    Public Function astacor_() As Integer

        Return astaCor_c.SelectedIndex

    End Function

    Public Function campocor_() As Integer

        Return campoCor_c.SelectedIndex

    End Function

        ''' <summary>
        ''' Returns -1 when either the bar or the field has no selection, so pi2_punStT is never
        ''' called with -1.
        ''' </summary>
        Public Function staffaTipocor_() As Integer
            If Not astacor_() = -1 And Not campocor_() = -1 Then
                Return pi2_punStT(astacor_(), campocor_())
            Else
                Return -1
            End If
        End Function

        Public Function staffaPezzocor_() As Integer
            Return staffaPzz_c.SelectedIndex
        End Function


    ''' <summary>
    ''' Finds the object under mouseMoveX/mouseMoveY in the window given by mouseDownF (0 or 1; any
    ''' other value does nothing). It reads the object's descri tag and shows a message built from
    ''' the tag and the result arrays. Then it selects and replots that object alone.
    ''' </summary>
    Public Sub funzioneinfodirett(ByVal xf As Integer, ByVal yf As Integer)
        'Finestra puntata

        Dim punfin As Integer
        Select Case mouseDownF
            Case 0
                punfin = 0
            Case 1
                punfin = 1

            Case Else
                Exit Sub

        End Select

        Dim idum As Integer
        Dim punobje As Integer
        Dim tipomsg As Integer
        Dim ritsel As Integer

        ' selezioneDiretta returns the object kind in idum (0 line, 1 arc, 2 text), its index in
        ' punobje, an offset in tipomsg, and success in ritsel.
        dgr(punfin).selezioneDiretta _
            (mouseMoveX, mouseMoveY, _
            idum, punobje, tipomsg, ritsel, 1, 0, 0)

        If ritsel = 0 Then Exit Sub

        ' The previous selection is cleared first, so the object picked here ends up as the only
        ' one highlighted.
        dgr(punfin).sp2_annulla()

        'Check tipo oggetto selezionato
        Dim oggdis As String
        If idum = 0 Then
            oggdis = dgr(punfin).deslin(punobje)
        ElseIf idum = 1 Then
            oggdis = dgr(punfin).desarc(punobje)
            dgr(punfin).sp1_nroarc = 1
            dgr(punfin).sp1_punarc(0) = punobje
        ElseIf idum = 2 Then
            oggdis = dgr(punfin).destes(punobje)
        Else
            Exit Sub
        End If

        Dim cdi As String
        Dim msg As String
        Dim punsol As Integer
        Dim mzed As Double
        Dim myed As Double
        Dim ned As Double
        Dim punast As Integer
        Dim puncas As Integer
        Dim punses As Integer
        Dim puncam As Integer
        Dim affe As Integer

        cdi = VarieBanali.stringaSenzaSpazi_(VarieBanali.estraistringadiretto_ _
                             (oggdis, "descri", "", 0, 0), 0)

        ' Slenderness-limit marks are recognised only on their vertical stroke. affe is 0 for
        ' lamlimy and 1 for lamlimz, and it picks the axis row in the sn1_ and sn0_ arrays.
        If (cdi = "lamlimy" AndAlso InStr(oggdis, "|trattoVerticale|") > 0) _
        OrElse _
            (cdi = "lamlimz" AndAlso InStr(oggdis, "|trattoVerticale|") > 0) Then
            If cdi = "lamlimy" Then
                affe = 0
            Else
                affe = 1
            End If

            punsol = Val(VarieBanali.estraistringadiretto_ _
                            (oggdis, "punsol", "", 0, 0))

            ' punsol indexes the solicitation list, and po1_punast and po1_puncas map it back to
            ' its bar and load case. Bar and sestetto numbers are shown 1-based.
            punast = po1_punast(punsol)
            puncas = po1_puncas(punsol)

            msg = "asta       = " & punast + 1
            msg = msg & vbCr & "asse       = " & asseCarattere_(affe, True)
            msg = msg & vbCr & "caso       = " & pcs_nom3d(puncas)
            msg = msg & vbCr & "sestetto   = " & po1_punses(punsol) + 1

            msg = msg & vbCr & "B          = " & Math.Round(sn1_BB(punast), 3)
            msg = msg & vbCr & "nu         = " & Math.Round(sn0_nu(punsol), 3)

            msg = msg & vbCr & "C          = " & Math.Round(sn1_CI(affe, punsol), 3)
            msg = msg & vbCr & "lambda lim = " & Math.Round(sn1_lamlim(affe, punsol), 3)
            msg = msg & vbCr & "lambda     = " & Math.Round(sn0_lambda(affe, punast), 3)

            msg_module.mg3_messaggio(msg, "SNELLEZZA LIMITE", 0, Me, "OK", "", -1, -1, _
                    -1, "CheckBox", vbCr)

        ElseIf cdi = "puntisolldi" Then
            ' These values come straight from the tag written when the point was drawn, so the
            ' message shows stored numbers, rounded to integers, not recomputed ones.
            punast = Val(VarieBanali.estraistringadiretto_ _
                            (oggdis, "punast", "", 0, 0))

            puncas = Val(VarieBanali.estraistringadiretto_ _
                            (oggdis, "puncas", "", 0, 0))

            punses = Val(VarieBanali.estraistringadiretto_ _
                            (oggdis, "punses", "", 0, 0))

            puncam = Val(VarieBanali.estraistringadiretto_ _
                            (oggdis, "puncam", "", 0, 0))

            msg = "asta       = " & punast + 1
            msg = msg & vbCr & "caso       = " & pcs_nom3d(puncas)
            msg = msg & vbCr & "sestetto   = " & punses + 1
            msg = msg & vbCr & "posizione  = " & Carpenteria.cr2_descampo_(puncam, 0)

            mzed = Math.Round(Val(VarieBanali.estraistringadiretto_ _
                            (oggdis, "mzed", "", 0, 0)))
            msg = msg & vbCr & "Mzed       = " & mzed

            myed = Math.Round(Val(VarieBanali.estraistringadiretto_ _
                            (oggdis, "myed", "", 0, 0)))
            msg = msg & vbCr & "Myed       = " & myed


            ned = Math.Round(Val(VarieBanali.estraistringadiretto_ _
                            (oggdis, "ned", "", 0, 0)))
            msg = msg & vbCr & "Ned        = " & ned


            msg_module.mg3_messaggio(msg, "DI: sollec. agenti", 0, Me, "OK", "", -1, -1, _
                    -1, "CheckBox", vbCr)

        ElseIf cdi = "lineadi" Then

            punast = Val(VarieBanali.estraistringadiretto_ _
                         (oggdis, "punast", "", 0, 0))

            puncas = Val(VarieBanali.estraistringadiretto_ _
                            (oggdis, "puncas", "", 0, 0))

            punses = Val(VarieBanali.estraistringadiretto_ _
                            (oggdis, "pundia", "", 0, 0))

            puncam = Val(VarieBanali.estraistringadiretto_ _
                            (oggdis, "punpun", "", 0, 0))


            msg = "asta       = " & punast + 1
            msg = msg & vbCr & "caso       = " & pcs_nom3d(puncas)

            ' pundia selects the diagram branch: 0 labels the axial value as Nmin, and any other
            ' value labels it as Nmax.
            If punses = 0 Then
                msg = msg & vbCr & "Nmin       = "
            Else
                msg = msg & vbCr & "Nmax       = "
            End If

            msg = msg & Math.Round(it1_Nr(puncas, punast, punses))

            ' The picked point index is punpun plus the tipomsg offset from selezioneDiretta. For
            ' example, punpun 5 with tipomsg 1 reads the moments at point 6.
            puncam = puncam + tipomsg

            myed = Math.Round(it1_Mz(puncas, punast, punses, puncam))
            msg = msg & vbCr & "Mzul       = " & myed

            myed = Math.Round(it1_My(puncas, punast, punses, puncam))
            msg = msg & vbCr & "Myul       = " & myed

            msg_module.mg3_messaggio(msg, "DIAGRAMMA INTERAZIONE", 0, Me, "OK", "", -1, -1, _
                    -1, "CheckBox", vbCr)

        Else
            ' Objects with any other descri show nothing and are not highlighted.
            Exit Sub
        End If


        ' Marks only the picked line, arc or text as selected, so sp2_plotto redraws it
        ' highlighted in the named window.
        If idum = 0 Then
            dgr(punfin).sp1_nrolin = 1
            dgr(punfin).sp1_punlin(0) = punobje
        ElseIf idum = 1 Then
            dgr(punfin).sp1_nroarc = 1
            dgr(punfin).sp1_punarc(0) = punobje
        ElseIf idum = 2 Then
            dgr(punfin).sp1_nrotes = 1
            dgr(punfin).sp1_puntes(0) = punobje
        End If

        dgr(punfin).sp2_plotto(finNome_(punfin))

    End Sub

    ''' <summary>
    ''' Works in two passes over the first nrorig rows. The first finds the widest text in each of
    ''' the first three "|" fields. The second rewrites each row with every field formatted to that
    ''' width and ending in "|". Rows "a|bb|c" and "aaa|b|cc" give widths 3, 2 and 2. Any fields
    ''' after the third are dropped, and the caller sees the changed array elements.
    ''' </summary>
    Public Sub decsriStileTestoQuoteRiduciCampi _
        (ByVal vetstr() As String, ByVal nrorig As Integer)

        Dim iv As Integer
        Dim lun1 As Integer = 0
        Dim lun2 As Integer = 0
        Dim lun3 As Integer = 0

        Dim numes As Integer
        Dim Str1 As String

        For iv = 0 To nrorig - 1
            Str1 = VarieBanali.stringaDaElenco_(vetstr(iv), 1, numes, "|")
            lun1 = Math.Max(lun1, Str1.Length)

            Str1 = VarieBanali.stringaDaElenco_(vetstr(iv), 2, numes, "|")
            lun2 = Math.Max(lun2, Str1.Length)

            Str1 = VarieBanali.stringaDaElenco_(vetstr(iv), 3, numes, "|")
            lun3 = Math.Max(lun3, Str1.Length)
        Next

        For iv = 0 To nrorig - 1

            Str1 = frm.formatta.testoformattato_ _
                (VarieBanali.stringaDaElenco_(vetstr(iv), 1, numes, "|"), lun1, 0, 1, "") & "|"

            Str1 = Str1 & frm.formatta.testoformattato_ _
                (VarieBanali.stringaDaElenco_(vetstr(iv), 2, numes, "|"), lun2, 0, 1, "") & "|"

            Str1 = Str1 & frm.formatta.testoformattato_ _
                (VarieBanali.stringaDaElenco_(vetstr(iv), 3, numes, "|"), lun3, 0, 1, "") & "|"

            vetstr(iv) = Str1
        Next iv

    End Sub

    ''' <summary>
    ''' Builds one row with three "|"-ended fields: the description, then the style name with its
    ''' source and "(etc=n)", then the 1-based category number, a dash, and the category name. These
    ''' are the three fields that decsriStileTestoQuoteRiduciCampi aligns.
    ''' </summary>
    Public Function decsrizioneStileTestoQuote _
       (ByVal pctsle As Integer, _
        ByVal dessle As String, _
        ByVal ddpsle As Integer, _
        ByVal pdpsle As Integer, _
        Optional ByVal etichetta As Integer = 0) As String

        Dim karst As String

        karst = VarieBanali.recordperfile_(dessle, "", "", "", "", 0, 20) & "|"

        Dim nosrt As String

        ' ddpsle picks the name table: 1 text styles, 2 dimension styles, 3 and 4 both
        ' gr2_sta_nome with different suffixes. Any other value is marked as local.
        If ddpsle = 1 Then
            nosrt = mdp.gr2_stt_nome(pdpsle) & " (testi)"
        ElseIf ddpsle = 2 Then
            nosrt = mdp.gr2_stq_nome(pdpsle) & " (quote)"
            ' 26/07/07
        ElseIf ddpsle = 3 Then
            nosrt = mdp.gr2_sta_nome(pdpsle) & " (testi ferri)"
            '20140804
        ElseIf ddpsle = 4 Then
            nosrt = mdp.gr2_sta_nome(pdpsle) & " (parziali ferri)"
        Else
            nosrt = "(locale)"
        End If

        nosrt = nosrt & "(etc=" & etichetta & ")"

        nosrt = VarieBanali.recordperfile_(nosrt, "", "", "", "", 0, 35)

        karst = karst & _
                nosrt & "|" & VarieBanali.recordperfile_(CStr(pctsle + 1), "", "", "", "", 0, 1) & "-" & _
                VarieBanali.recordperfile_(dbGrafico_module.dqf.nomcat(pctsle), "", "", "", "", 0, 11) & "|"

        Return karst

    End Function


'PROGETTO

    Public Sub apriFilPilastro _
        (ByVal nomout As String, _
        ByRef ritorno As Integer)

        ' If the file cannot be opened, nothing else is touched. On success, the material label,
        ' the solution presets and the missing-calculation flag are set, and each section's limits
        ' are computed. Then both windows are redrawn in full.
        aprifile(nomout, ritorno)

        If ritorno = 0 Then
            Exit Sub
        End If


        infomat_c.Text = mt1.m82_DesCls_() & " - " & _
                         mt1.m82_DesAcc_()

        Dim i1 As Integer

        setta_solpre()

        setta_calcoloAssente(gn1_calcAssente)

        For i1 = 0 To pi3_nrosez - 1
            ' ritorno is overwritten by each section, and the loop goes on whatever value it
            ' returns.
            daltedor.sezioni_varie.se3_sezione_limiti(pi3(i1), ritorno, 0)
        Next

        impostazioniInizialiPannelli()

        Me.disegnoFinestraDX(-1, -1, 1, 1, 0)
        Me.disegnoFinestraSX(-1, -1, 1, 1, 1)

    End Sub


    ''' <summary>
    ''' Runs the pre-checks, the reinforcement design, and the temporary report in that order,
    ''' stopping when any of them fails. A failed pre-check sets ritorno to 0 itself. The results
    ''' table, the stirrup panel, the optional interaction diagram and both windows are then
    ''' refreshed, and the missing-calculation flag is cleared.
    ''' </summary>
    Public Sub progettoPilastro(Optional ByRef ritorno As Integer = 1, _
                      Optional ByVal soloPassoStaffe As Integer = 0)

        If controlliVariPrimaDiVerifica_() = 0 Then
            ritorno = 0
            Exit Sub
        End If

        progettoarmature(ritorno, soloPassoStaffe)

        If ritorno = 0 Then Exit Sub

        creaRelazione(gn1_relaz_tmp, ritorno)

        If ritorno = 0 Then Exit Sub

        disattivaclick = 1
        ' When devolanciare_DolmenPlan_ returns 1, the results check box follows setting
        ' pr1.VuteI(109); otherwise it is forced on. disattivaclick keeps this change from
        ' starting other work.
        If devolanciare_DolmenPlan_() = 1 Then
            tabellaRisultati_c.Checked _
           = VarieBanali.BooleanoDaIntero_(pr1.VuteI(109))
        Else
            tabellaRisultati_c.Checked = True
        End If
        disattivaclick = 0

        pannelloStaffe(-1, -1, -1)

        ' The interaction diagram is computed only when its check box is ticked.
        If diagInt_c.Checked Then
            it2_principale(ritorno)
        End If


        Me.disegnoFinestraDX(-1, -1, 1, 1, 0)
        Me.disegnoFinestraSX(-1, -1, 1, 1, 1)

        setta_calcoloAssente(0)

    End Sub


    ''' <summary>
    ''' Unlike progettoPilastro, a failed pre-check here leaves ritorno unchanged. Earlier
    ''' verification results are cleared before verificaPilastro, so no stale values show if the run
    ''' stops midway.
    ''' </summary>
    Public Sub verificaTutto(ByRef ritorno As Integer)

        If controlliVariPrimaDiVerifica_() = 0 Then
            Exit Sub
        End If

        vg1_annulla()
        po2_Rult_annulla()

        verificaPilastro(ritorno, 1)

        If ritorno = 0 Then Exit Sub

        creaRelazione(gn1_relaz_tmp, ritorno)

        If ritorno = 0 Then Exit Sub

        pannelloStaffe(-1, -1, -1)

        Me.disegnoFinestraDX(-1, -1, 0, 1, 0)

        setta_calcoloAssente(0)

        disattivaclick = 1


        If devolanciare_DolmenPlan_() = 1 Then
            tabellaRisultati_c.Checked _
           = VarieBanali.BooleanoDaIntero_(pr1.VuteI(109))
            Me.disegnoFinestraSX(-1, -1, 1, 0, 1)
        Else

            ' If the results check box is already on, the left window is redrawn with arguments 1,
            ' 0, 1. When this code must switch the box on, it redraws with 1, 1, 1.
            If tabellaRisultati_c.Checked Then
                Me.disegnoFinestraSX(-1, -1, 1, 0, 1)
            Else
                tabellaRisultati_c.Checked = True
                Me.disegnoFinestraSX(-1, -1, 1, 1, 1)
            End If
        End If

        disattivaclick = 0

    End Sub

    ''' <summary>
    ''' Sends the current input box text and the character range pcar1 to pcar2 to the graphic
    ''' database pundgr. The database redraws the text being edited in the window chosen by punfin.
    ''' </summary>
    Public Sub aggiornaTestoInFaseDiModifica _
            (Optional ByVal pcar1 As Integer = 0, _
             Optional ByVal pcar2 As Integer = -1, _
             Optional ByVal pundgr As Integer = 0, _
             Optional ByVal punfin As Integer = 0)

        dgr(pundgr).disTestInModifica _
            (finestraDaPuntatore_(punfin), _
            datoOperativoS1Pr, _
            inptast_c.Text, _
            datoOperativoI1Pr, _
            pcar1, _
            pcar2, _
            -1, _
            1)

    End Sub

    ''' <summary>
    ''' 0 gives lonDis_c and 1 gives sezdis_c. Any other value shows an error and falls back to
    ''' lonDis_c, so callers always get a control.
    ''' </summary>
    Public Function finestraDaPuntatore_(Optional ByVal punfin As Integer = 0) As PictureBox

        If punfin = 0 Then
            Return lonDis_c
        ElseIf punfin = 1 Then
            Return sezdis_c
        Else
            MsgBox("ERRORE INTERNO - FINESTRA PUNTATA")
            Return lonDis_c
        End If

    End Function

End Class
