' Holds analysis results as a GeoCadutaMassi3D.DatiAnalisi in cm2_da, saved to or loaded from a
' binary file, along with stored paths of legend and colour images for several views. Each image
' family has a pair of functions. One builds a base name from an enum value and, for bars and
' sections, an index. The other checks whether a file exists at the path stored in the matching
' field. Trajectory routines turn one block's recorded events into a 3D polyline, optionally with
' a parallel list of energies in kJ sampled at the same times.
Option Compare Text

Imports MideVan
Class DBRisultati
    '***************************************************************************
    Public cm2_da As GeoCadutaMassi3D.DatiAnalisi

    ''' <summary>
    ''' Dropping the results also blanks every image path, so no path from an earlier analysis
    ''' survives a reset.
    ''' </summary>
    Friend Sub db3_db_azzera()
        cm2_da = Nothing
        db3_db_azzera_immagini()
    End Sub
    '***************************************************************************
    '* VARIABILI
    '***************************************************************************
    Public ve2_img_nf_letr As String
    Public ve2_img_nf_lvel As String
    Public ve2_img_nf_lhpr As String
    Public ve2_img_nf_lmim As String
    Public ve2_img_nf_lmfe As String

    ''' <summary>
    ''' Paths checked by il3_esiste_immagine_legenda_, one per ColoreTriangoli value, in the same
    ''' layout as the ve2 group above checked by ve3_esiste_immagine_legenda_.
    ''' </summary>
    Public il2_img_nf_letr As String
    Public il2_img_nf_lvel As String
    Public il2_img_nf_lhpr As String
    Public il2_img_nf_lmim As String
    Public il2_img_nf_lmfe As String

    Friend Sub db3_db_azzera_immagini()
        ' Loop bounds equal the declared upper bounds, 2400 for bar images and 100 for section
        ' images, so every slot is cleared.
        For i As Integer = 0 To 2400
            ba2_img_nf_etr(i) = String.Empty
            ba2_img_nf_vtr(i) = String.Empty
            ba2_img_nf_him(i) = String.Empty
        Next
        For i As Integer = 0 To 100
            sc2_img_nf_etr(i) = String.Empty
            sc2_img_nf_vtr(i) = String.Empty
            sc2_img_nf_him(i) = String.Empty
        Next

        ve2_img_nf_letr = String.Empty
        ve2_img_nf_lvel = String.Empty
        ve2_img_nf_lhpr = String.Empty
        ve2_img_nf_lmim = String.Empty
        ve2_img_nf_lmfe = String.Empty

        il2_img_nf_letr = String.Empty
        il2_img_nf_lvel = String.Empty
        il2_img_nf_lhpr = String.Empty
        il2_img_nf_lmim = String.Empty
        il2_img_nf_lmfe = String.Empty

        ' Slots 0 and 1 are the two variants chosen by the maxtot flag in the trajectory legend
        ' functions.
        For i As Integer = 0 To 1
            tr2_img_nf_letr(i) = String.Empty
            tr2_img_nf_lvel(i) = String.Empty
            tr2_img_nf_ldor(i) = String.Empty
        Next
        tr2_img_nf_tmot = String.Empty
    End Sub

    Friend Function db3_salva_risultati_(ByVal nf As String) As Boolean
        ' With no loaded results there is nothing to save; otherwise the outcome of SalvaFileBin
        ' is passed back.
        If cm2_da Is Nothing Then Return False
        Return GeoCadutaMassi3D.SalvaFileBin(cm2_da, nf)
    End Function

    Friend Function db3_leggi_risultati_(ByVal nf As String) As Boolean
        ' A missing file also clears earlier results, so a failed load leaves no stale data in
        ' cm2_da.
        If Not System.IO.File.Exists(nf) Then
            cm2_da = Nothing
            Return False
        End If
        ' Returns True only when LeggiFileBin gives an object; the previous cm2_da is replaced in
        ' either case.
        cm2_da = GeoCadutaMassi3D.LeggiFileBin(nf)
        Return Not cm2_da Is Nothing
    End Function

    '***************************************************************************
    '* INCROCI TRIANGOLI LEGENDE
    '***************************************************************************
    Friend Function ve3_nome_immagine_legenda_(ByVal tmc As ColoreTriangoli) As String
        ' One fixed base name per colour mode; any value outside the five listed gives an empty
        ' string.
        Select Case tmc
            Case ColoreTriangoli.Energia : Return "ve_letr"
            Case ColoreTriangoli.Velocita : Return "ve_lvel"
            Case ColoreTriangoli.Altezza : Return "ve_lhpr"
            Case ColoreTriangoli.MassiTransitati : Return "ve_lmim"
            Case ColoreTriangoli.MassiFermi : Return "ve_lmfer"
        End Select
        Return String.Empty
    End Function

    Friend Function ve3_esiste_immagine_legenda_(ByVal tmc As ColoreTriangoli) As Boolean
        Select Case tmc
            ' Tests the stored full path, not the base name from ve3_nome_immagine_legenda_, so a
            ' file counts as present only once its path is in the field.
            Case ColoreTriangoli.Energia : Return System.IO.File.Exists(ve2_img_nf_letr)
            Case ColoreTriangoli.Velocita : Return System.IO.File.Exists(ve2_img_nf_lvel)
            Case ColoreTriangoli.Altezza : Return System.IO.File.Exists(ve2_img_nf_lhpr)
            Case ColoreTriangoli.MassiTransitati : Return System.IO.File.Exists(ve2_img_nf_lmim)
            Case ColoreTriangoli.MassiFermi : Return System.IO.File.Exists(ve2_img_nf_lmfe)
        End Select
        Return False
    End Function

    Friend Function il3_nome_immagine_legenda_(ByVal tmc As ColoreTriangoli) As String
        Select Case tmc
            Case ColoreTriangoli.Energia : Return "il_letr"
            Case ColoreTriangoli.Velocita : Return "il_lvel"
            Case ColoreTriangoli.Altezza : Return "il_lhpr"
            Case ColoreTriangoli.MassiTransitati : Return "il_lmim"
            Case ColoreTriangoli.MassiFermi : Return "il_lmfer"
        End Select
        Return String.Empty
    End Function

    Friend Function il3_esiste_immagine_legenda_(ByVal tmc As ColoreTriangoli) As Boolean
        Select Case tmc
            Case ColoreTriangoli.Energia : Return System.IO.File.Exists(il2_img_nf_letr)
            Case ColoreTriangoli.Velocita : Return System.IO.File.Exists(il2_img_nf_lvel)
            Case ColoreTriangoli.Altezza : Return System.IO.File.Exists(il2_img_nf_lhpr)
            Case ColoreTriangoli.MassiTransitati : Return System.IO.File.Exists(il2_img_nf_lmim)
            Case ColoreTriangoli.MassiFermi : Return System.IO.File.Exists(il2_img_nf_lmfe)
        End Select
        Return False
    End Function

    '***************************************************************************
    '* TRAIETTORIE
    '***************************************************************************
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '   CALCOLA POLILINEA CADUTA MASSI
    '   ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Friend Sub tr3_traiettoria_masso(ByVal im As Integer, ByRef pol As G3dPolilinea)
        ' Returns the polyline alone, passing the same 0.1 and 10 figures the energy overload uses
        ' as time step and sample cap.
        pol = cm2_da.LineaTraiettoria(im, 0.1, 10)
    End Sub

    Friend Sub tr3_traiettoria_masso(ByVal im As Integer, ByRef pol As G3dPolilinea, ByRef ene As SDaVetDouble)
        ' Both outputs are rebuilt from scratch and grow together, one energy per point, so index
        ' i of ene belongs to vertex i of pol.
        pol = New G3dPolilinea
        ene = New SDaVetDouble

        Dim tem As Double

        ' Walks consecutive event pairs up to the second-to-last event; fewer than two events
        ' leave both outputs empty.
        For ie As Integer = 0 To cm2_da.DatiTraiettorie.Traiettoria(im).NumeroEventi - 2
            Dim tm = cm2_da.DatiTraiettorie.Traiettoria(im).Evento(ie).Tempo
            Dim dtm = cm2_da.TempoTraiettoria(im, ie)
            ' Aims for one sample per 0.1 s of the segment's duration, rounded by CInt.
            Dim nd As Integer = CInt(dtm / 0.1)
            ' Falling or rolling segments get at least 5 samples, others at least 2, all at most
            ' 10: dtm 0.34 gives 3, raised to 5 when falling; dtm 2.0 gives 20, cut to 10.
            If cm2_da.DatiTraiettorie.Traiettoria(im).Evento(ie).Moto1 = GeoCadutaMassi3D.TipoMoto.Caduta OrElse
                                                                cm2_da.DatiTraiettorie.Traiettoria(im).Evento(ie).Moto1 = GeoCadutaMassi3D.TipoMoto.Rotolamento Then
                nd = Math.Max(nd, 5)
            Else
                nd = Math.Max(nd, 2)
            End If
            nd = Math.Min(nd, 10)
            ' Segments after the first start at sample 1, so only the first segment samples its
            ' own start time.
            Dim is0 = If(ie > 0, 1, 0)
            For is1 As Integer = is0 To nd - 1
                ' Samples are spread evenly from tm to tm+dtm inclusive, and nd is at least 2 so
                ' the divisor is never zero; nd 5 with dtm 0.4 gives steps of 0.1.
                Dim tem1 = tm + is1 * dtm / (nd - 1)
                Dim pp As G3dPunto
                Dim vv As G3dVettore
                Dim Modulo As Double
                Dim Energia As Double
                Dim Altezza As Double
                Dim NumeroTri As Integer
                ' Of the values filled for time tem1, only the position and the energy go into the
                ' outputs.
                cm2_da.PuntoSuTraiettoria(im, tem1, pp, vv, Modulo, Energia, Altezza, NumeroTri)
                pol.Aggiungi(pp)

                tem = vv.Modulo

                Dim ene1 As Double = Energia
                ene1 /= 1000 'joule->kJoule
                ene.Aggiungi(ene1)
            Next
        Next
    End Sub

    '***************************************************************************
    '*        IMMAGINI COLORI TRAIETTORIE
    '***************************************************************************

    Friend Function tr3_nome_immagine_legenda_(ByVal tmc As ColoreTraiettorie, ByVal maxtot As Boolean) As String
        ' maxtot picks one of two variants of the same legend, suffix 1 when set and 0 otherwise;
        ' TipoMoto has a single image whatever maxtot is.
        Select Case tmc
            Case ColoreTraiettorie.Energia
                If maxtot Then Return "tr2_letr1" Else Return "tr2_letr0"
            Case ColoreTraiettorie.Velocita
                If maxtot Then Return "tr_lvel1" Else Return "tr_lvel0"
            Case ColoreTraiettorie.DistanzaOrigine
                If maxtot Then Return "tr_ldor1" Else Return "tr_ldor0"
            Case ColoreTraiettorie.TipoMoto
                Return "tr_tmot"
        End Select
        Return String.Empty
    End Function

    Friend Function tr3_esiste_immagine_legenda_(ByVal tmc As ColoreTraiettorie, ByVal maxtot As Boolean) As Boolean
        Select Case tmc
            Case ColoreTraiettorie.Energia
                ' maxtot selects element 1 of the two-slot path array, otherwise element 0,
                ' matching the suffix chosen in tr3_nome_immagine_legenda_.
                If maxtot Then Return System.IO.File.Exists(tr2_img_nf_letr(1)) Else Return System.IO.File.Exists(tr2_img_nf_letr(0))
            Case ColoreTraiettorie.Velocita
                If maxtot Then Return System.IO.File.Exists(tr2_img_nf_lvel(1)) Else Return System.IO.File.Exists(tr2_img_nf_lvel(0))
            Case ColoreTraiettorie.DistanzaOrigine
                If maxtot Then Return System.IO.File.Exists(tr2_img_nf_ldor(1)) Else Return System.IO.File.Exists(tr2_img_nf_ldor(0))
            Case ColoreTraiettorie.TipoMoto
                Return System.IO.File.Exists(tr2_img_nf_tmot)
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Two slots each (upper bound 1): 0 for maxtot False, 1 for True.
    ''' </summary>
    Public tr2_img_nf_letr(1) As String
    Public tr2_img_nf_lvel(1) As String
    Public tr2_img_nf_ldor(1) As String
    Public tr2_img_nf_tmot As String
    '***************************************************************************
    '*        IMMAGINI COLORI BARRE
    '*          BA2_img_NF_ETR(ITR)
    '*          BA2_img_NF_VTR(ITR)
    '*          BA2_img_NF_HIM(ITR)
    '***************************************************************************
    Friend Function ba3_nome_immagine_modulo_(ByVal itra As Integer, ByVal damo As GeoCadutaMassi3D.DatiMoto) As String
        Select Case damo
            ' The trajectory index is appended to the base name, e.g. itra 12 with Energia gives
            ' bmo_etr12.
            Case GeoCadutaMassi3D.DatiMoto.Energia : Return String.Format("bmo_etr{0}", itra)
            Case GeoCadutaMassi3D.DatiMoto.Velocita : Return String.Format("bmo_vtr{0}", itra)
            Case GeoCadutaMassi3D.DatiMoto.Altezza : Return String.Format("bmo_him{0}", itra)
        End Select
        Return String.Empty
    End Function
    Friend Function ba3_esiste_immagine_modulo_(ByVal itra As Integer, ByVal damo As GeoCadutaMassi3D.DatiMoto) As Boolean
        Select Case damo
            ' itra indexes the bar path arrays directly, so it must lie in 0 to 2400.
            Case GeoCadutaMassi3D.DatiMoto.Energia : Return System.IO.File.Exists(ba2_img_nf_etr(itra))
            Case GeoCadutaMassi3D.DatiMoto.Velocita : Return System.IO.File.Exists(ba2_img_nf_vtr(itra))
            Case GeoCadutaMassi3D.DatiMoto.Altezza : Return System.IO.File.Exists(ba2_img_nf_him(itra))
        End Select
        Return False
    End Function

    ''' <summary>
    ''' 2401 slots per quantity, one per trajectory index.
    ''' </summary>
    Public ba2_img_nf_etr(2400) As String
    Public ba2_img_nf_vtr(2400) As String
    Public ba2_img_nf_him(2400) As String
    '***************************************************************************
    '*        IMMAGINI COLORI SEZIONI
    '*          SC2_img_NF_ETR(ISE)
    '*          SC2_img_NF_VTR(ISE)
    '*          SC2_img_NF_HIM(ISE)
    '***************************************************************************
    Friend Function sc3_nome_immagine_(ByVal isez As Integer, ByVal damo As GeoCadutaMassi3D.DatiMoto) As String
        Select Case damo
            ' The section index is appended as for bars, e.g. section 3 with Velocita gives
            ' sez_vtr3.
            Case GeoCadutaMassi3D.DatiMoto.Energia : Return String.Format("sez_etr{0}", isez)
            Case GeoCadutaMassi3D.DatiMoto.Velocita : Return String.Format("sez_vtr{0}", isez)
            Case GeoCadutaMassi3D.DatiMoto.Altezza : Return String.Format("sez_him{0}", isez)
        End Select
        Return String.Empty
    End Function
    Friend Function sc3_esiste_immagine_(ByVal isez As Integer, ByVal damo As GeoCadutaMassi3D.DatiMoto) As Boolean
        Select Case damo
            ' isez must lie in 0 to 100, the bounds of the section path arrays.
            Case GeoCadutaMassi3D.DatiMoto.Energia : Return System.IO.File.Exists(sc2_img_nf_etr(isez))
            Case GeoCadutaMassi3D.DatiMoto.Velocita : Return System.IO.File.Exists(sc2_img_nf_vtr(isez))
            Case GeoCadutaMassi3D.DatiMoto.Altezza : Return System.IO.File.Exists(sc2_img_nf_him(isez))
        End Select
        Return False
    End Function

    ''' <summary>
    ''' 101 slots per quantity, one per section index.
    ''' </summary>
    Public sc2_img_nf_etr(100) As String
    Public sc2_img_nf_vtr(100) As String
    Public sc2_img_nf_him(100) As String
End Class
