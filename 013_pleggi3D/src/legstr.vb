' Loads a structural model from a line-oriented text file in a working directory into public
' parallel arrays, then answers lookup and geometry queries over them. legstr must run first. It
' reads points, nodes, members and shells in a fixed order and skips counted blocks it does not
' keep. It then scans a free-form tail of tagged sections for travate, pilastrate, macroshells,
' levels and seismic data. Afterwards it fills member envelopes from the Ingombri file and
' spectrum values from c3_spettri_rel.tmp. Nodes, members and shells refer to points by index into
' m3d_x/m3d_y/m3d_z, while their names are separate integers matched by linear search; travate and
' pilastrate each hold an offset and a count into one shared pool of member names, m3d_conast.
Imports p_leggi3D.VarBan
Imports p_leggi3D.v3d

''' <summary>
''' All model data lives in public fields, so callers read the arrays directly after legstr has
''' filled them. The lookup and geometry members below assume legstr has already run on the same
''' instance. They also assume the counts m3d_nronod, m3d_nroast, m3d_nrogus, m3d_trvnro and
''' m3d_pilnro bound the valid slots.
''' </summary>
Public Class LegStr

    ' 12/09/2018 valori minimi per ridurre lo zoom carpenteria su griglia quadrata
    Private Const NULLOLOC_generico = 0.0000001
    Private Const NULLOLOC_geometria = 0.0000001
    ''' <summary>
    ''' Caption used by the message boxes that legstr raises for a rejected layout and for read
    ''' exceptions.
    ''' </summary>
    Private TITOLOMSG As String = "LEGGI STRUTTUR - PRINCIPALE"
    '
    '
    'parametri massimi
    Public Const M3D001 = 32000 'numero max di coordinate
    Public Const M3D002 = 10000 ' numero max di nodi, anche se l'indice del vettore varia fra 0 e 10000
    Public Const M3D003 = 32000 ' numero max di linee (1 di costruzione)
    Public Const M3D004 = 12000 ' numero max di aste
    Public Const M3D005 = 200   ' numero max di coefficenti di combinazione
    Public Const M3D006 = 400   ' numero max di solai
    Public Const M3D007 = 500   ' numero max di travate
    Public Const M3D008 = 500   ' numero max di pilastrate
    Public Const M3D009 = 32000 '. I gusci
    Public Const M3D010 = 100   ' numero di macrogusci
    Public Const M3D011 = 12000 ' numero max di gusci elementari (aree)
    Public Const M3D012 = 1000  ' N° nodi master
    Public Const M3D013 = 51    ' N° livelli
    '
    Public m3d_release As String
    ''' <summary>
    ''' Count of points. m3d_x, m3d_y and m3d_z are filled at indices 0 to m3d_nco-1, and nodes,
    ''' members and shells store indices into these three arrays rather than coordinates.
    ''' </summary>
    Public m3d_nco As Integer
    Public m3d_x(M3D001) As Double
    Public m3d_y(M3D001) As Double
    Public m3d_z(M3D001) As Double
    ''' <summary>
    ''' Extents of the model, computed in legstr only from points whose three coordinates all have
    ''' magnitude below 5000; if no point qualifies they keep their earlier values.
    ''' </summary>
    Public m3d_xmax As Double
    Public m3d_ymax As Double
    Public m3d_zmax As Double
    Public m3d_xmin As Double
    Public m3d_ymin As Double
    Public m3d_zmin As Double
    '
    'NODI
    Public m3d_nronod As Integer
    ''' <summary>
    ''' Node data, parallel by index 0 to m3d_nronod-1. The name in m3d_nomnod is a separate number
    ''' from both the slot index and the coordinate index held in m3d_punnod.
    ''' </summary>
    Public m3d_nomnod(M3D002) As Integer
    Public m3d_colnod(M3D002) As Integer
    Public m3d_tipnod(M3D002) As Integer
    Public m3d_vinnod(M3D002) As Integer
    ''' <summary>
    ''' Coordinate index of each node; PunNodoDaPunCor_ and the asta_nome* functions search this
    ''' array to get from a member endpoint back to a node.
    ''' </summary>
    Public m3d_punnod(M3D002) As Integer
    Public m3d_pundeN(M3D002) As Integer ' N° nodo "de"
    '
    'ASTE
    Public m3d_nroast As Integer
    ''' <summary>
    ''' Member data, parallel by index 0 to m3d_nroast-1 and sized by M3D003. A slot whose
    ''' m3d_nomast is 0 or less is still read from the file, but it is skipped when numbering
    ''' m3d_posast and when reading Ingombri.
    ''' </summary>
    Public m3d_nomast(M3D003) As Integer
    ''' <summary>
    ''' Progressive position counted only over members with a positive name; see the numbering step
    ''' inside the member loop of legstr.
    ''' </summary>
    Public m3d_posast(M3D003) As Integer
    Public m3d_punsez(M3D003) As Integer
    Public m3d_punsvi(M3D003) As Integer
    Public m3d_punori(M3D003) As Integer
    Public m3d_colast(M3D003) As Integer
    Public m3d_linast(M3D003) As Integer
    ''' <summary>
    ''' Coordinate indices of the two member endpoints, used directly to index m3d_x/m3d_y/m3d_z by
    ''' the length, inclination and local-axis helpers.
    ''' </summary>
    Public m3d_punco1(M3D003) As Integer
    Public m3d_punco2(M3D003) As Integer
    Public m3d_punins(M3D003) As Integer
    Public m3d_punrig(M3D003) As Integer
    Public m3d_pundes(M3D003) As Integer
    ''' <summary>
    ''' Per-member envelope end points read from the Ingombri file, or set to zero when that file
    ''' cannot be read.
    ''' </summary>
    Public m3d_x1_ing(M3D003) As Double
    Public m3d_y1_ing(M3D003) As Double
    Public m3d_z1_ing(M3D003) As Double
    Public m3d_x2_ing(M3D003) As Double
    Public m3d_y2_ing(M3D003) As Double
    Public m3d_z2_ing(M3D003) As Double
    '
    'GUSCI
    Public m3d_nrogus As Integer
    Public m3d_nomgus(M3D011) As Integer
    Public m3d_punspe(M3D011) As Integer
    Public m3d_colgus(M3D011) As Integer
    Public m3d_tragus(M3D011) As Integer
    Public m3d_spostZ(M3D011) As Double
    ''' <summary>
    ''' Four coordinate indices per shell, with the first subscript from 0 to 3. versoreguscio*
    ''' build the local axes from vertices 0, 1 and 2, and punveGuscioDaPuncor_ searches all four.
    ''' </summary>
    Public m3d_pcogus(3, M3D011) As Integer
    '
    'COEFFICIENTI COMBINAZIONE
    Public m3d_nrocon As Integer
    ''' <summary>
    ''' Combination coefficients come as pairs of lines: a description line kept whole, then a line
    ''' holding the coefficient, a second field and a type.
    ''' </summary>
    Public m3d_descon(M3D005) As String
    Public m3d_coecon(M3D005) As Double
    Public m3d_tipcon(M3D005) As String
    '
    'SOLAI
    Public m3d_nrosol As Integer
    Public m3d_nomsol(M3D006) As Integer
    Public m3d_dessol(M3D006) As String
    '
    'CARICHI SOLAI
    Public m3d_nrocso As Integer
    ''' <summary>
    ''' Slab load records, bounded by the literal 1000 rather than by an M3D constant; legstr checks
    ''' m3d_nrocso against UBound(m3d_nsocso).
    ''' </summary>
    Public m3d_nsocso(1000) As Integer
    Public m3d_pcscso(1000) As Integer
    Public m3d_pcocso(1000) As Integer
    '
    'TRAVI
    Public m3d_trvnro As Integer
    ''' <summary>
    ''' Travata records. m3d_trvppa is the start offset and m3d_trvnra the count of this travata's
    ''' member names inside the shared m3d_conast pool.
    ''' </summary>
    Public m3d_trvid(M3D007) As Integer
    Public m3d_trvdes(M3D007) As String
    Public m3d_trvpri(M3D007) As Integer
    Public m3d_trvnra(M3D007) As Integer
    Public m3d_trvppa(M3D007) As Integer
    '
    'PILASTRI
    Public m3d_pilnro As Integer
    Public m3d_pilid(M3D008) As Integer ' codice pilastrata
    Public m3d_pildes(M3D008) As String ' nome pilastrata
    Public m3d_pilpri(M3D008) As Integer
    Public m3d_pilnra(M3D008) As Integer
    Public m3d_pilppa(M3D008) As Integer
    '
    ' COMUNE PER PILASTRI E TRAVI
    Public m3d_connas As Integer
    ''' <summary>
    ''' Shared pool of member names for travate and pilastrate, with m3d_connas as its fill level.
    ''' Whichever tag appears first in the file occupies the lower offsets.
    ''' </summary>
    Public m3d_conast(M3D003) As Integer


    ''' <summary>
    ''' Macroshell records. m3d_mguppg and m3d_mgunrg give an offset and a count into the m3d_gumnom
    ''' pool of shell names, whose fill level is m3d_gumnro.
    ''' </summary>
    Public m3d_mgunro As Integer
    Public m3d_mguid(M3D010) As Integer
    Public m3d_mgudes(M3D010) As String
    ''' <summary>
    ''' Three rows of three values per macroshell, stored as (macroshell, row, column) in the order
    ''' they are read, one row per line.
    ''' </summary>
    Public m3d_mguSUt(M3D010, 2, 2) As Double
    Public m3d_mgunrg(M3D010) As Integer
    Public m3d_mguppg(M3D010) As Integer
    Public m3d_gumnro As Integer
    Public m3d_gumnom(M3D011) As Integer
    '
    Public m3d_liv_numero As Integer
    ''' <summary>
    ''' Level table from the [livelli] section, one row per level: height, tolerance and two integer
    ''' flags. Indices 0 to m3d_liv_numero-1 are valid.
    ''' </summary>
    Public m3d_liv_quota(M3D013) As Double
    Public m3d_liv_tolleranza(M3D013) As Double
    Public m3d_liv_rigido(M3D013) As Integer
    Public m3d_liv_spostamenti(M3D013) As Integer
    '
    ' dati sismici ntc2018
    Public m3d_s8_suolo As Char
    ''' <summary>
    ''' Filled in strict line order from the [ntc2018_dati_sismica] section; when that tag is absent
    ''' they keep their earlier values.
    ''' </summary>
    Public m3d_s8_ST As Double
    Public m3d_s8_localita As String
    ''' <summary>
    ''' These keep "(null)" or 0 until recordfiledatAssegna_ finds a matching record in the tagged
    ''' tail of the structure file.
    ''' </summary>
    Public m3d_s8_Regione As String = "(null)"
    Public m3d_s8_Provincia As String = "(null)"
    Public m3d_s8_Comune As String = "(null)"
    Public m3d_s8_ZonaSismica As String = "(null)"
    Public m3d_s8_StrutturaEsistente As Integer = 0
    Public m3d_s8_latitudine As Double
    Public m3d_s8_longitudine As Double
    '
    Public m3d_s8_VN As Double
    Public m3d_s8_coeffUso As Double
    Public m3d_s8_PVRprogetto As Double
    Public m3d_s8_csi As Double
    Public m3d_s8_PVResercizio As Double
    '
    Public m3d_s8_VR As Double
    Public m3d_s8_TRslv As Double
    Public m3d_s8_SSori As Double
    '
    Public m3d_s8_tipoQ As Integer
    Public m3d_s8_tipQ0 As Integer
    Public m3d_s8_tipoAlfa As Integer
    Public m3d_s8_tipoKr As Integer
    Public m3d_s8_duttilita As Integer
    '
    Public m3d_s8_qVer As Double
    Public m3d_s8_qOri As Double
    Public m3d_s8_muphi As Double
    Public m3d_s8_alfU_alf1 As Double
    Public m3d_s8_KR As Double
    '
    Public m3d_s8_Kw As Double
    Public m3d_s8_regPianta As Integer

    Public m3d_s8_datiSufficienti As Integer
    '
    Public m3d_s8_ag_progetto As Double
    Public m3d_s8_F0_progetto As Double
    Public m3d_s8_TcStella_progetto As Double
    '
    Public m3d_s8_statica_lambda As Double
    Public m3d_s8_statica_flagSd As Integer ' se è disponibile la varibile dell'oggetto m3d_s8_statica_Sd, cioè lo spostamento elastico massimo senza fattore di struttura q
    'negativo se non disponibile - positivo se disponibile
    'e' il dato relativo allo stato limite di danno SLD!!  
    Public m3d_s8_statica_Sd As Double
    Public m3d_s8_statica_flagT1 As Integer
    Public m3d_s8_statica_T1 As Double
    Public m3d_s8_C1_statica As Double
    Public m3d_s8_H_statica As Double

    'DATI RELAZIONE SISMICA
    ' segnalo SLATO qui i valori con riferimento a qhor e qver delle spettri con fattori di struttura assegnati.
    ' con qhor e qver=1 si avrebbero gli spetri "elastici" sotto la soglia di danneggiamento
    Public m3d_srel_qOrizzontale As Double = -1
    Public m3d_srel_rapportoEsercizioProgetto_Ori As Double = -1
    Public m3d_srel_ag_ProgettoOri As Double = -1
    Public m3d_srel_F_ProgettoOri As Double = -1
    Public m3d_srel_TcStella_ProgettoOri As Double = -1
    Public m3d_srel_Tb_ProgettoOri As Double = -1
    Public m3d_srel_Tc_ProgettoOri As Double = -1
    Public m3d_srel_Td_ProgettoOri As Double = -1
    Public m3d_srel_ag_EsercizioOri As Double = -1
    Public m3d_srel_F_EsercizioOri As Double = -1
    Public m3d_srel_TcStella_EsercizioOri As Double = -1
    Public m3d_srel_Tb_EsercizioOri As Double = -1
    Public m3d_srel_Tc_EsercizioOri As Double = -1
    Public m3d_srel_Td_EsercizioOri As Double = -1
    '
    Public m3d_srel_qVerticale As Double = -1
    Public m3d_srel_rapportoEsercizioProgetto_Vert As Double = -1
    Public m3d_srel_ag_ProgettoVert As Double = -1
    Public m3d_srel_F_ProgettoVert As Double = -1
    Public m3d_srel_TcStella_ProgettoVert As Double = -1
    Public m3d_srel_Tb_ProgettoVert As Double = -1
    Public m3d_srel_Tc_ProgettoVert As Double = -1
    Public m3d_srel_Td_ProgettoVert As Double = -1
    Public m3d_srel_ag_EsercizioVert As Double = -1
    Public m3d_srel_F_EsercizioVert As Double = -1
    Public m3d_srel_TcStella_EsercizioVert As Double = -1
    Public m3d_srel_Tb_EsercizioVert As Double = -1
    Public m3d_srel_Tc_EsercizioVert As Double = -1
    Public m3d_srel_Td_EsercizioVert As Double = -1

    ' Sisma base e niente base
    Public m3d_sbn_VitaNominale_Domanda As Integer
    Public m3d_sbn_TR_SLV_Domanda As Double
    Public m3d_sbn_ag_SLV_Domanda As Double
    Public m3d_sbn_S_SLV_Domanda As Double
    Public m3d_sbn_TR_SLD_Domanda As Double
    Public m3d_sbn_ag_SLD_Domanda As Double
    Public m3d_sbn_S_SLD_Domanda As Double

    Public m3d_sbn_VitaNominale_PreIntervento As Integer
    Public m3d_sbn_VerificatoPreIntervento As Integer
    Public m3d_sbn_TR_SLV_PreIntervento As Double
    Public m3d_sbn_ag_SLV_PreIntervento As Double
    Public m3d_sbn_S_SLV_PreIntervento As Double
    Public m3d_sbn_TR_SLD_PreIntervento As Double
    Public m3d_sbn_ag_SLD_PreIntervento As Double
    Public m3d_sbn_S_SLD_PreIntervento As Double


    Public m3d_sbn_VitaNominale_PostIntervento As Integer
    Public m3d_sbn_TR_SLV_PostIntervento As Double
    Public m3d_sbn_ag_SLV_PostIntervento As Double
    Public m3d_sbn_S_SLV_PostIntervento As Double
    Public m3d_sbn_TR_SLD_PostIntervento As Double
    Public m3d_sbn_ag_SLD_PostIntervento As Double
    Public m3d_sbn_S_SLD_PostIntervento As Double
    '
    Public Sub legstr(ByVal dirlav As String,
                        Optional ByVal nomfil As String = "struttur.str",
                        Optional ByRef ritorno As Integer = 1,
                        Optional ByVal visualizzaerrore As Integer = 1,
                        Optional ByVal peranteprima As Integer = 0)
        '
        ' peranteprima=1 gestisce compatibilita con dati anteprima strumax salvati da super3d. del 2009..?
        Dim i, j, ik As Integer
        ' Reads the structure file dirlav\nomfil into the fields above. ritorno ends as 0 when the
        ' layout is rejected, a count exceeds its array, or an exception occurs. visualizzaerrore
        ' equal to 1 shows exception text and is also passed to controlloDimMax_. peranteprima
        ' equal to 1 accepts a first line lacking "release" as the older preview layout.
        Dim k As Integer
        '
        Dim snl As String
        '
        ritorno = 1
        '
        ' VIENE LETTO IL FILE STRUTTUR.STR
        Try
            ' The path is built as dirlav, a backslash and nomfil. Using closes the reader on
            ' every way out of the block, including Exit Sub, Exit Try and exceptions.
            Using head As System.IO.StreamReader = New System.IO.StreamReader(dirlav & "\" & nomfil)
                snl = head.ReadLine()
                ' The first line is searched for "release" regardless of case. Its presence
                ' selects the current layout, in which the point count sits on the next line.
                i = InStr(LCase(snl), "release")
                If i > 0 Then
                    ' The version is the text before the word, minus the one character just before
                    ' it. For "4.01 release", InStr gives 6 and Left(snl, 4) yields "4.01".
                    m3d_release = Trim(Left(snl, i - 2))
                    '        numero di primo DO LOOP USATO POI PIU' SOTTO
                    snl = head.ReadLine()
                    m3d_nco = Valore_(snl, " ")
                Else
                    ' verifica se è il vecchio formato STRU3D dell'anteprima STRUMAX
                    If peranteprima = 1 Then
                        ' Older preview layout: there is no release line, so the first line
                        ' already holds the point count. The version "0.0" makes Val(m3d_release)
                        ' 0, which ends reading after the member section.
                        m3d_release = "0.0"
                        '        numero di primo DO LOOP USATO POI PIU' SOTTO
                        m3d_nco = Valore_(snl, " ")
                    Else
                        ' This message appears whatever visualizzaerrore says, then control jumps
                        ' to noncorretta, where ritorno becomes 0.
                        MsgBox("Rilevata release precedente alla 4.01 :" & vbCr &
                            "occorre aprire e risalvare la struttura dall'AMBIENTE GRAFICO (DOL3D).",
                                                                          vbExclamation Or vbOKOnly, TITOLOMSG)
                        GoTo noncorretta
                    End If
                End If
                '
                If controlloDimMax_(m3d_nco, UBound(m3d_x),
                                           "legstr - " & commentoriga_(snl),
                                           visualizzaerrore) <> 0 Then
                    ' k records whether a point has yet seeded the extents; it is reused further
                    ' down as the counter for m3d_posast.
                    k = 0
                    ' One point per line, as x, y, z. Repeated Valore_ calls on the same line are
                    ' expected to yield successive fields, so the order of these calls must follow
                    ' the column order of the file.
                    For i = 0 To m3d_nco - 1
                        snl = head.ReadLine()
                        m3d_x(i) = Valore_(snl, " ")
                        m3d_y(i) = Valore_(snl, " ")
                        m3d_z(i) = Valore_(snl, " ")
                        '
                        ' calcola i massimi e i minimi delle coordinate
                        If Math.Abs(m3d_x(i)) < 5000 And
                       Math.Abs(m3d_y(i)) < 5000 And
                       Math.Abs(m3d_z(i)) < 5000 Then
                            'prima volta
                            If k = 0 Then
                                ' The first point inside the range seeds all six extents, so the
                                ' comparisons start from a real point rather than zero. Example:
                                ' points (6000,0,0) then (1,2,3) leave the first out and start
                                ' both max and min at (1,2,3).
                                k = 1
                                m3d_xmax = m3d_x(i)
                                m3d_ymax = m3d_y(i)
                                m3d_zmax = m3d_z(i)
                                m3d_xmin = m3d_x(i)
                                m3d_ymin = m3d_y(i)
                                m3d_zmin = m3d_z(i)
                            End If
                            If m3d_xmax < m3d_x(i) Then m3d_xmax = m3d_x(i)
                            If m3d_ymax < m3d_y(i) Then m3d_ymax = m3d_y(i)
                            If m3d_zmax < m3d_z(i) Then m3d_zmax = m3d_z(i)
                            If m3d_xmin > m3d_x(i) Then m3d_xmin = m3d_x(i)
                            If m3d_ymin > m3d_y(i) Then m3d_ymin = m3d_y(i)
                            If m3d_zmin > m3d_z(i) Then m3d_zmin = m3d_z(i)
                        End If
                    Next
                    '

                    snl = head.ReadLine()
                    ' Node count line. If controlloDimMax_ returns 0 for it, every nested block
                    ' below is skipped and control falls to noncorretta.
                    m3d_nronod = Valore_(snl, " ")
                    If controlloDimMax_(m3d_nronod, UBound(m3d_punnod),
                                        "legstr - " & commentoriga_(snl),
                                        visualizzaerrore) <> 0 Then
                        ' Each node takes two lines. The first holds the coordinate index,
                        ' m3d_tipnod and m3d_colnod; the second holds the name, m3d_vinnod and
                        ' m3d_pundeN.
                        For i = 0 To m3d_nronod - 1
                            snl = head.ReadLine()
                            m3d_punnod(i) = Valore_(snl, " ")
                            m3d_tipnod(i) = Valore_(snl, " ")
                            m3d_colnod(i) = Valore_(snl, " ")
                            snl = head.ReadLine()
                            m3d_nomnod(i) = Valore_(snl, " ")
                            m3d_vinnod(i) = Valore_(snl, " ")
                            ' Passing the field through Val turns text that does not start with a
                            ' number into 0.
                            m3d_pundeN(i) = Val(Valore_(snl, " "))
                        Next i
                        '
                        'LETTURA DATI DI COSTRUZIONE
                        snl = head.ReadLine()
                        ' The loop below reads every slot, including those named 0, so the file
                        ' must list exactly this many two-line member records.
                        m3d_nroast = Valore_(snl, " ")
                        ' The limit checked here is M3D003, through UBound(m3d_punco1).
                        If controlloDimMax_(m3d_nroast, UBound(m3d_punco1),
                                            "legstr - " & commentoriga_(snl),
                                            visualizzaerrore) <> 0 Then


                            '
                            ' "posast" e' il numero progressivo delle aste "efficaci" visto che non è detto che le linee
                            ' di costruzione siano in un numero compreso tra 1 e m3d_nroast
                            k = 0
                            For i = 0 To m3d_nroast - 1

                                ' First line: the two endpoint coordinate indices, m3d_linast and
                                ' m3d_colast. Second line: the name, then six more fields, the
                                ' last passed through Val.
                                snl = head.ReadLine()
                                m3d_punco1(i) = Valore_(snl, " ")
                                m3d_punco2(i) = Valore_(snl, " ")
                                m3d_linast(i) = Valore_(snl, " ")
                                m3d_colast(i) = Valore_(snl, " ")
                                snl = head.ReadLine()
                                m3d_nomast(i) = Valore_(snl, " ")
                                m3d_punsez(i) = Valore_(snl, " ")
                                m3d_punsvi(i) = Valore_(snl, " ")
                                m3d_punori(i) = Valore_(snl, " ")
                                m3d_punins(i) = Valore_(snl, " ")
                                m3d_punrig(i) = Valore_(snl, " ")
                                m3d_pundes(i) = Val(Valore_(snl, " "))
                                '
                                ' posast
                                If m3d_nomast(i) > 0 Then
                                    ' Example: names 5, 0, 7 give m3d_posast 0 to the first slot
                                    ' and 1 to the third; the zero-named slot gets no new value.
                                    k = k + 1
                                    m3d_posast(i) = k - 1
                                End If
                            Next i
                            '
                            If Val(m3d_release) = 0 Then
                                ' With version 0, reading stops after the members. Shells, the
                                ' tagged tail, Ingombri and the spectrum file are not read, and
                                ' ritorno stays 1.
                                head.Close()
                                Exit Sub
                            End If
                            '
                            'LETTURA DATI DI CARICO
                            snl = head.ReadLine()
                            ' Shell records take two lines each. The first holds four vertex
                            ' coordinate indices; the second holds m3d_tragus, the name,
                            ' m3d_punspe, m3d_spostZ and m3d_colgus.
                            m3d_nrogus = Valore_(snl, " ")
                            If controlloDimMax_(m3d_nrogus, UBound(m3d_tragus),
                                                "legstr - " & commentoriga_(snl),
                                                visualizzaerrore) <> 0 Then
                                For i = 0 To m3d_nrogus - 1
                                    snl = head.ReadLine()
                                    m3d_pcogus(0, i) = Valore_(snl, " ")
                                    m3d_pcogus(1, i) = Valore_(snl, " ")
                                    m3d_pcogus(2, i) = Valore_(snl, " ")
                                    m3d_pcogus(3, i) = Valore_(snl, " ")
                                    snl = head.ReadLine()
                                    m3d_tragus(i) = Valore_(snl, " ")
                                    m3d_nomgus(i) = Valore_(snl, " ")
                                    m3d_punspe(i) = Valore_(snl, " ")
                                    m3d_spostZ(i) = Valore_(snl, " ")
                                    m3d_colgus(i) = Valore_(snl, " ")
                                Next i

                                ' - coefficienti_combinazione
                                snl = head.ReadLine()
                                ' Each of these three blocks is a count line followed by that many
                                ' lines. They are read and dropped only to keep the reader aligned
                                ' with the section that follows.
                                j = Valore_(snl, " ")  '
                                For ik = 0 To j - 1
                                    snl = head.ReadLine()
                                Next
                                ' - casi_di_Carico
                                snl = head.ReadLine()
                                j = Valore_(snl, " ")  '
                                For i = 0 To j - 1
                                    snl = head.ReadLine()
                                Next i
                                ' - carichi_distribuiti
                                snl = head.ReadLine()
                                j = Valore_(snl, " ")  '
                                For i = 0 To j - 1
                                    snl = head.ReadLine()
                                Next i
                                ' The stored combination coefficients come after the three dropped
                                ' blocks, checked against UBound(m3d_coecon).
                                snl = head.ReadLine()
                                m3d_nrocon = Valore_(snl, " ")
                                If controlloDimMax_(m3d_nrocon, UBound(m3d_coecon),
                                                    "legstr - " & commentoriga_(snl),
                                                    visualizzaerrore) <> 0 Then
                                    For i = 0 To m3d_nrocon - 1
                                        ' Read as raw text, so spaces inside the description are
                                        ' kept; the numbers follow on the next line.
                                        m3d_descon(i) = head.ReadLine()
                                        snl = head.ReadLine()
                                        m3d_coecon(i) = Valore_(snl, " ")
                                        ' The second field lands in ik and is not stored; reading
                                        ' it is what lets the next call reach the type field.
                                        ik = Valore_(snl, " ")
                                        m3d_tipcon(i) = Trim(Valore_(snl, " "))
                                    Next i


                                    '        - combinazioni_statiche
                                    snl = head.ReadLine()
                                    ' Four named blocks and one unnamed block are dropped the same
                                    ' way. Their order in the file must stay as read here, or
                                    ' every later field shifts.
                                    j = Valore_(snl, " ")  '
                                    For i = 0 To j - 1
                                        snl = head.ReadLine()
                                    Next i
                                    '        - combinazioni_dinamiche
                                    snl = head.ReadLine()
                                    j = Valore_(snl, " ")  '
                                    For i = 0 To j - 1
                                        snl = head.ReadLine()
                                    Next i
                                    '        - combinazioni_edilizie
                                    snl = head.ReadLine()
                                    j = Valore_(snl, " ")  '
                                    For i = 0 To j - 1
                                        snl = head.ReadLine()
                                    Next i
                                    '        - combinazioni_pushover
                                    snl = head.ReadLine()
                                    j = Valore_(snl, " ")  '
                                    For i = 0 To j - 1
                                        snl = head.ReadLine()
                                    Next i
                                    '
                                    snl = head.ReadLine()
                                    j = Valore_(snl, " ")  '
                                    For i = 0 To j - 1
                                        snl = head.ReadLine()
                                    Next i
                                    '
                                    'LETTURA DATI DI PLASTICITA'
                                    '        - Righe fisse
                                    snl = head.ReadLine()
                                    ' Six fixed lines are consumed without parsing; their number
                                    ' is set by the layout, not by a count line.
                                    snl = head.ReadLine()
                                    snl = head.ReadLine()
                                    snl = head.ReadLine()
                                    snl = head.ReadLine()
                                    snl = head.ReadLine()
                                    '
                                    '        - quote di zone
                                    '
                                    snl = head.ReadLine()
                                    ' Zone heights and antiheights are counted blocks, dropped
                                    ' line by line.
                                    j = Valore_(snl, " ")  '
                                    For i = 0 To j - 1
                                        snl = head.ReadLine()
                                    Next i
                                    '        - Antiquote di zone
                                    snl = head.ReadLine()
                                    j = Valore_(snl, " ")  '
                                    For i = 0 To j - 1
                                        snl = head.ReadLine()
                                    Next i
                                    '
                                    'LETTURA DATI SOLAIO
                                    '        - nro estensioni solaio
                                    snl = head.ReadLine()
                                    ' Slab extensions take three lines each: the name, the
                                    ' description kept verbatim, and a third line that is read and
                                    ' dropped.
                                    m3d_nrosol = Valore_(snl, " ")
                                    If controlloDimMax_(m3d_nrosol, UBound(m3d_nomsol),
                                                        "legstr - " & commentoriga_(snl),
                                                        visualizzaerrore) <> 0 Then
                                        For i = 0 To m3d_nrosol - 1
                                            snl = head.ReadLine()
                                            m3d_nomsol(i) = Valore_(snl, " ")
                                            m3d_dessol(i) = head.ReadLine()
                                            snl = head.ReadLine()
                                        Next i
                                        '        - gruppi di variazione solaio
                                        snl = head.ReadLine()
                                        ' Variation groups and intersection zones are counted
                                        ' blocks that are dropped.
                                        j = Valore_(snl, " ")  '
                                        For i = 0 To j - 1
                                            snl = head.ReadLine()
                                        Next i
                                        '        - zone di intersezione solaio
                                        snl = head.ReadLine()
                                        j = Valore_(snl, " ")  '
                                        For i = 0 To j - 1
                                            snl = head.ReadLine()
                                        Next i
                                        '        - carichi sul solaio
                                        snl = head.ReadLine()
                                        ' Slab loads take one line each, with three integer
                                        ' fields.
                                        m3d_nrocso = Valore_(snl, " ")
                                        If controlloDimMax_(m3d_nrocso, UBound(m3d_nsocso),
                                                            "legstr - " & commentoriga_(snl),
                                                            visualizzaerrore) <> 0 Then
                                            For i = 0 To m3d_nrocso - 1
                                                snl = head.ReadLine()
                                                m3d_nsocso(i) = Valore_(snl, " ")
                                                m3d_pcscso(i) = Valore_(snl, " ")
                                                m3d_pcocso(i) = Valore_(snl, " ")
                                            Next i
                                            ' These pool counters are zeroed before the tagged
                                            ' tail because travate, pilastrate and macroshells
                                            ' append at m3d_connas and m3d_gumnro. Without the
                                            ' reset, a second call would continue from the old
                                            ' fill level.
                                            m3d_trvnro = 0
                                            m3d_pilnro = 0
                                            m3d_connas = 0
                                            m3d_gumnro = 0
                                            snl = head.ReadLine()
                                            ' Free-form tail: each remaining line is tested for a
                                            ' tag and unrecognised lines are ignored, until
                                            ' ReadLine returns Nothing at end of file. Tags may
                                            ' come in any order, and a section's count is read
                                            ' from its tag line.
                                            Do While Not snl Is Nothing
                                                If InStr(snl, "[travi]") > 0 Then
                                                    m3d_trvnro = Valore_(snl, " ")
                                                    For i = 0 To m3d_trvnro - 1
                                                        snl = head.ReadLine()
                                                        m3d_trvid(i) = Valore_(snl, " ")
                                                        m3d_trvdes(i) = Valore_(snl, " ")
                                                        ' m3d_trvpri comes from Val of snl after two Valore_
                                                        ' calls, so it depends on what those calls leave in
                                                        ' snl.
                                                        m3d_trvpri(i) = Val(snl)
                                                        snl = head.ReadLine()
                                                        m3d_trvnra(i) = Valore_(snl, " ")
                                                        ' The travata's slice starts at the current fill
                                                        ' level of the pool. Example: with m3d_connas at 4,
                                                        ' a travata of three members gets m3d_trvppa 4 and
                                                        ' names at m3d_conast 4 to 6, leaving m3d_connas at
                                                        ' 7.
                                                        m3d_trvppa(i) = m3d_connas
                                                        For j = 0 To m3d_trvnra(i) - 1
                                                            m3d_connas = m3d_connas + 1
                                                            snl = head.ReadLine()
                                                            m3d_conast(m3d_connas - 1) = Valore_(snl, " ")
                                                        Next j
                                                        ' Five trailing lines per travata are consumed
                                                        ' without parsing, to reach the next record.
                                                        snl = head.ReadLine()
                                                        snl = head.ReadLine()
                                                        snl = head.ReadLine()
                                                        snl = head.ReadLine()
                                                        snl = head.ReadLine()
                                                    Next i
                                                ElseIf InStr(snl, "[pilastri]") > 0 Then
                                                    ' Pilastrate use the same record shape as travate
                                                    ' but end with two trailing lines, and they append
                                                    ' to the same m3d_conast pool.
                                                    m3d_pilnro = Valore_(snl, " ")
                                                    For i = 0 To m3d_pilnro - 1
                                                        snl = head.ReadLine()
                                                        m3d_pilid(i) = Valore_(snl, " ") ' m3d_pilid e m3d_trvid hanno lo stesso uso
                                                        m3d_pildes(i) = Valore_(snl, " ")
                                                        m3d_pilpri(i) = Val(snl)
                                                        snl = head.ReadLine()
                                                        m3d_pilnra(i) = Valore_(snl, " ")
                                                        m3d_pilppa(i) = m3d_connas
                                                        For j = 0 To m3d_pilnra(i) - 1
                                                            m3d_connas = m3d_connas + 1
                                                            snl = head.ReadLine()
                                                            m3d_conast(m3d_connas - 1) = Valore_(snl, " ")
                                                        Next j
                                                        snl = head.ReadLine()
                                                        snl = head.ReadLine()
                                                    Next
                                                ElseIf InStr(snl, "[macrogusci]") > 0 Then
                                                    m3d_mgunro = Valore_(snl, " ")
                                                    For i = 0 To m3d_mgunro - 1
                                                        snl = head.ReadLine()
                                                        m3d_mguid(i) = Valore_(snl, " ")
                                                        ' The description is whatever remains on the line
                                                        ' after the id, trimmed.
                                                        m3d_mgudes(i) = Trim(snl)
                                                        For j = 0 To 2
                                                            snl = head.ReadLine()
                                                            ' Each of the three rows is one line holding three
                                                            ' values.
                                                            m3d_mguSUt(i, j, 0) = Valore_(snl, " ")
                                                            m3d_mguSUt(i, j, 1) = Valore_(snl, " ")
                                                            m3d_mguSUt(i, j, 2) = Valore_(snl, " ")
                                                        Next j
                                                        snl = head.ReadLine()
                                                        m3d_mgunrg(i) = Valore_(snl, " ")
                                                        ' Same offset-and-count scheme as the travate, over
                                                        ' the m3d_gumnom pool: the slice runs from
                                                        ' m3d_mguppg(i) to m3d_mguppg(i)+m3d_mgunrg(i)-1.
                                                        m3d_mguppg(i) = m3d_gumnro
                                                        For j = 0 To m3d_mgunrg(i) - 1
                                                            m3d_gumnro = m3d_gumnro + 1
                                                            snl = head.ReadLine()
                                                            m3d_gumnom(m3d_gumnro - 1) = Valore_(snl, " ")
                                                        Next j
                                                    Next i
                                                ElseIf InStr(stringaSenzaSpazi_(snl, 0), "[livelli]") > 0 Then
                                                    'levelsx=quote   tolleranza  rigido    p_vincolo
                                                    'livelli=51
                                                    'tolleranza globale = 0.150000
                                                    'rigidita' fondazioni  = 0.000000
                                                    'numliv= 51
                                                    '-1000000000.000000  0.150000 0 5
                                                    '     28.700001  0.150000 0 3
                                                    '     32.700001  0.150000 0 3
                                                    m3d_liv_numero = Valore_(snl, " ")
                                                    ' Each level is one line holding the height,
                                                    ' tolerance and two integers, read in that order.
                                                    For i = 0 To m3d_liv_numero - 1
                                                        snl = head.ReadLine()
                                                        m3d_liv_quota(i) = Valore_(snl, " ")
                                                        m3d_liv_tolleranza(i) = Valore_(snl, " ")
                                                        m3d_liv_rigido(i) = Valore_(snl, " ")
                                                        m3d_liv_spostamenti(i) = Valore_(snl, " ")
                                                    Next i
                                                ElseIf InStr(stringaSenzaSpazi_(snl, 0), "[ntc2018_dati_sismica]") > 0 Then
                                                    'i dati sismici usati nel piede delle schede
                                                    m3d_s8_suolo = Valore_(snl, " ")
                                                    ' After the tag line, which carries m3d_s8_suolo and
                                                    ' m3d_s8_ST, come thirteen lines in fixed order.
                                                    ' Each assignment must match the position and column
                                                    ' of its field.
                                                    m3d_s8_ST = Valore_(snl, " ")
                                                    snl = head.ReadLine()
                                                    m3d_s8_localita = Trim(snl)
                                                    '6367 prova aggiunta latitudine longitudine
                                                    snl = head.ReadLine()
                                                    m3d_s8_latitudine = Valore_(snl, " ")
                                                    m3d_s8_longitudine = Valore_(snl, " ")
                                                    ' vn, coeff uso e vrprogetto
                                                    snl = head.ReadLine()
                                                    m3d_s8_VN = Valore_(snl, " ")
                                                    m3d_s8_coeffUso = Valore_(snl, " ")
                                                    m3d_s8_PVRprogetto = Valore_(snl, " ")
                                                    m3d_s8_csi = Valore_(snl, " ")
                                                    m3d_s8_PVResercizio = Valore_(snl, " ")
                                                    snl = head.ReadLine()
                                                    m3d_s8_VR = Valore_(snl, " ")
                                                    m3d_s8_TRslv = Valore_(snl, " ")
                                                    m3d_s8_SSori = Valore_(snl, " ")
                                                    snl = head.ReadLine()
                                                    m3d_s8_tipoQ = Valore_(snl, " ")
                                                    m3d_s8_tipQ0 = Valore_(snl, " ")
                                                    m3d_s8_tipoAlfa = Valore_(snl, " ")
                                                    m3d_s8_tipoKr = Valore_(snl, " ")
                                                    m3d_s8_duttilita = Valore_(snl, " ")
                                                    ' m3d_s8_muphi is not on this line; it is set from a
                                                    ' separate Dutt_muphi record in the tagged tail.
                                                    snl = head.ReadLine()
                                                    m3d_s8_qVer = Valore_(snl, " ")
                                                    m3d_s8_qOri = Valore_(snl, " ")
                                                    m3d_s8_alfU_alf1 = Valore_(snl, " ")
                                                    m3d_s8_KR = Valore_(snl, " ")
                                                    snl = head.ReadLine()
                                                    m3d_s8_Kw = Valore_(snl, " ")
                                                    m3d_s8_regPianta = Valore_(snl, " ")
                                                    snl = head.ReadLine()
                                                    m3d_s8_datiSufficienti = Valore_(snl, " ")
                                                    snl = head.ReadLine()
                                                    m3d_s8_ag_progetto = Valore_(snl, " ")
                                                    m3d_s8_F0_progetto = Valore_(snl, " ")
                                                    m3d_s8_TcStella_progetto = Valore_(snl, " ")
                                                    snl = head.ReadLine()
                                                    m3d_s8_statica_lambda = Valore_(snl, " ")
                                                    snl = head.ReadLine()
                                                    m3d_s8_statica_flagSd = Valore_(snl, " ")
                                                    m3d_s8_statica_flagT1 = Valore_(snl, " ")
                                                    snl = head.ReadLine()
                                                    m3d_s8_statica_Sd = Valore_(snl, " ")
                                                    m3d_s8_statica_T1 = Valore_(snl, " ")
                                                    'rev290806
                                                    snl = head.ReadLine()
                                                    m3d_s8_C1_statica = Valore_(snl, " ")
                                                    m3d_s8_H_statica = Valore_(snl, " ")
                                                    '
                                                ElseIf InStr(stringaSenzaSpazi_(snl, 0), LCase("[VitaNominale_Domanda]")) > 0 Then
                                                    ' The tag is lowercased before InStr, which compares
                                                    ' case-sensitively by default. These matches
                                                    ' therefore rely on stringaSenzaSpazi_ yielding
                                                    ' lowercase text.
                                                    m3d_sbn_VitaNominale_Domanda = Valore_(snl, " ")
                                                ElseIf InStr(stringaSenzaSpazi_(snl, 0), LCase("[TR_SLV_Domanda]")) > 0 Then
                                                    m3d_sbn_TR_SLV_Domanda = Valore_(snl, " ")
                                                ElseIf InStr(stringaSenzaSpazi_(snl, 0), LCase("[ag_SLV_Domanda]")) > 0 Then
                                                    m3d_sbn_ag_SLV_Domanda = Valore_(snl, " ")
                                                ElseIf InStr(stringaSenzaSpazi_(snl, 0), LCase("[S_SLV_Domanda]")) > 0 Then
                                                    m3d_sbn_S_SLV_Domanda = Valore_(snl, " ")

                                                ElseIf InStr(stringaSenzaSpazi_(snl, 0), LCase("[TR_SLD_Domanda]")) > 0 Then
                                                    m3d_sbn_TR_SLD_Domanda = Valore_(snl, " ")
                                                ElseIf InStr(stringaSenzaSpazi_(snl, 0), LCase("[ag_SLD_Domanda]")) > 0 Then
                                                    m3d_sbn_ag_SLD_Domanda = Valore_(snl, " ")
                                                ElseIf InStr(stringaSenzaSpazi_(snl, 0), LCase("[S_SLD_Domanda]")) > 0 Then
                                                    m3d_sbn_S_SLD_Domanda = Valore_(snl, " ")

                                                ElseIf InStr(stringaSenzaSpazi_(snl, 0), LCase("[VitaNominale_PreIntervento]")) > 0 Then
                                                    m3d_sbn_VitaNominale_PreIntervento = Valore_(snl, " ")
                                                ElseIf InStr(stringaSenzaSpazi_(snl, 0), LCase("[VerificatoPreIntervento]")) > 0 Then
                                                    m3d_sbn_VerificatoPreIntervento = Valore_(snl, " ")

                                                ElseIf InStr(stringaSenzaSpazi_(snl, 0), LCase("[TR_SLV_PreIntervento]")) > 0 Then
                                                    m3d_sbn_TR_SLV_PreIntervento = Valore_(snl, " ")
                                                ElseIf InStr(stringaSenzaSpazi_(snl, 0), LCase("[ag_SLV_PreIntervento]")) > 0 Then
                                                    m3d_sbn_ag_SLV_PreIntervento = Valore_(snl, " ")
                                                ElseIf InStr(stringaSenzaSpazi_(snl, 0), LCase("[S_SLV_PreIntervento]")) > 0 Then
                                                    m3d_sbn_S_SLV_PreIntervento = Valore_(snl, " ")
                                                ElseIf InStr(stringaSenzaSpazi_(snl, 0), LCase("[TR_SLD_PreIntervento]")) > 0 Then
                                                    m3d_sbn_TR_SLD_PreIntervento = Valore_(snl, " ")
                                                ElseIf InStr(stringaSenzaSpazi_(snl, 0), LCase("[ag_SLD_PreIntervento]")) > 0 Then
                                                    m3d_sbn_ag_SLD_PreIntervento = Valore_(snl, " ")
                                                ElseIf InStr(stringaSenzaSpazi_(snl, 0), LCase("[S_SLD_PreIntervento]")) > 0 Then
                                                    m3d_sbn_S_SLD_PreIntervento = Valore_(snl, " ")
                                                    'PostIntervento

                                                ElseIf InStr(stringaSenzaSpazi_(snl, 0), LCase("[VitaNominale_PostIntervento]")) > 0 Then
                                                    m3d_sbn_VitaNominale_PostIntervento = Valore_(snl, " ")
                                                ElseIf InStr(stringaSenzaSpazi_(snl, 0), LCase("[TR_SLV_PostIntervento]")) > 0 Then
                                                    m3d_sbn_TR_SLV_PostIntervento = Valore_(snl, " ")
                                                ElseIf InStr(stringaSenzaSpazi_(snl, 0), LCase("[ag_SLV_PostIntervento]")) > 0 Then
                                                    m3d_sbn_ag_SLV_PostIntervento = Valore_(snl, " ")
                                                ElseIf InStr(stringaSenzaSpazi_(snl, 0), LCase("[S_SLV_PostIntervento]")) > 0 Then
                                                    m3d_sbn_S_SLV_PostIntervento = Valore_(snl, " ")
                                                ElseIf InStr(stringaSenzaSpazi_(snl, 0), LCase("[TR_SLD_PostIntervento]")) > 0 Then
                                                    m3d_sbn_TR_SLD_PostIntervento = Valore_(snl, " ")
                                                ElseIf InStr(stringaSenzaSpazi_(snl, 0), LCase("[ag_SLD_PostIntervento]")) > 0 Then
                                                    m3d_sbn_ag_SLD_PostIntervento = Valore_(snl, " ")
                                                ElseIf InStr(stringaSenzaSpazi_(snl, 0), LCase("[S_SLD_PostIntervento]")) > 0 Then
                                                    m3d_sbn_S_SLD_PostIntervento = Valore_(snl, " ")

                                                ElseIf recordfiledatAssegna_(snl, m3d_s8_Regione, "Regione") = 1 Then
                                                ElseIf recordfiledatAssegna_(snl, m3d_s8_Provincia, "Provincia") = 1 Then
                                                ElseIf recordfiledatAssegna_(snl, m3d_s8_Comune, "Comune") = 1 Then
                                                ElseIf recordfiledatAssegna_(snl, m3d_s8_ZonaSismica, "ZonaSismica") = 1 Then
                                                ElseIf recordfiledatAssegna_(snl, m3d_s8_StrutturaEsistente, "StrutturaEsistente") = 1 Then

                                                ElseIf recordfiledatAssegna_(snl, m3d_s8_muphi, "Dutt_muphi") = 1 Then

                                                End If
                                                ' The next line is read at the bottom of the loop.
                                                ' After a tag block has consumed its own lines, the
                                                ' first line after it is tested as a possible tag.
                                                snl = head.ReadLine()
                                            Loop
                                            ' Exit Try leaves the Using block and jumps past
                                            ' noncorretta, so ritorno stays 1 before the Ingombri
                                            ' and spectrum reads.
                                            head.Close()
                                            Exit Try
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
noncorretta:
                ' Reached when the layout is rejected or a count check fails. ritorno becomes 0,
                ' but execution still continues to the Ingombri and spectrum reads below.
                head.Close()
                ritorno = 0
            End Using ' head
        Catch err As Exception
            ' Any exception while reading sets ritorno to 0 and returns without reading Ingombri
            ' or the spectrum file; the message appears only when visualizzaerrore is 1.
            If visualizzaerrore = 1 Then
                MsgBox("Errore in lettura del file STRUTTUR.STR" & vbCr & "Try: " & err.Message, vbExclamation Or vbOKOnly, TITOLOMSG)
            End If
            ritorno = 0
            Exit Sub
        End Try
        '
        'lettura degli ingombri
        Try
            ' Ingombri holds two lines per member with a positive name, in member order: start x y
            ' z, then end x y z. Members named 0 or less have no lines and keep their previous
            ' values.
            Using head As System.IO.StreamReader = New System.IO.StreamReader(dirlav & "\Ingombri")
                For i = 0 To m3d_nroast - 1
                    If m3d_nomast(i) > 0 Then
                        snl = head.ReadLine()
                        m3d_x1_ing(i) = Valore_(snl, " ")
                        m3d_y1_ing(i) = Valore_(snl, " ")
                        m3d_z1_ing(i) = Valore_(snl, " ")
                        snl = head.ReadLine()
                        m3d_x2_ing(i) = Valore_(snl, " ")
                        m3d_y2_ing(i) = Valore_(snl, " ")
                        m3d_z2_ing(i) = Valore_(snl, " ")
                    End If
                Next i
                head.Close()
            End Using 'head
        Catch err As Exception
            ' Any failure, a missing file included, zeroes the envelopes of all m3d_nroast slots,
            ' including values read before the error.
            For i = 0 To m3d_nroast - 1
                m3d_x1_ing(i) = 0
                m3d_y1_ing(i) = 0
                m3d_z1_ing(i) = 0
                m3d_x2_ing(i) = 0
                m3d_y2_ing(i) = 0
                m3d_z2_ing(i) = 0
            Next i
        End Try

        Try
            ' The spectrum file is optional. Its exceptions are caught and ignored, leaving the
            ' m3d_srel fields at whatever they held.
            Using head As System.IO.StreamReader = New System.IO.StreamReader(dirlav & "\c3_spettri_rel.tmp")
                snl = head.ReadLine()
                Do While Not snl Is Nothing
                    ' Each line is offered to recordfiledatAssegna_ with one key after another.
                    ' The branch bodies are empty because the only work is the call, and a return
                    ' of 1 ends the chain for that line; lines matching no key are ignored.
                    If recordfiledatAssegna_(snl, m3d_srel_qOrizzontale, "qOrizzontale") = 1 Then
                    ElseIf recordfiledatAssegna_(snl, m3d_srel_rapportoEsercizioProgetto_Ori, "rapportoEsercizioProgetto_Ori") = 1 Then
                    ElseIf recordfiledatAssegna_(snl, m3d_srel_ag_ProgettoOri, "ag_ProgettoOri") = 1 Then
                    ElseIf recordfiledatAssegna_(snl, m3d_srel_F_ProgettoOri, "F_ProgettoOri") = 1 Then
                    ElseIf recordfiledatAssegna_(snl, m3d_srel_TcStella_ProgettoOri, "Tc*_ProgettoOri") = 1 Then
                    ElseIf recordfiledatAssegna_(snl, m3d_srel_Tb_ProgettoOri, "Tb_ProgettoOri") = 1 Then
                    ElseIf recordfiledatAssegna_(snl, m3d_srel_Tc_ProgettoOri, "Tc_ProgettoOri") = 1 Then
                    ElseIf recordfiledatAssegna_(snl, m3d_srel_Td_ProgettoOri, "Td_ProgettoOri") = 1 Then
                        'Esercizio
                    ElseIf recordfiledatAssegna_(snl, m3d_srel_ag_EsercizioOri, "ag_EsercizioOri") = 1 Then
                    ElseIf recordfiledatAssegna_(snl, m3d_srel_F_EsercizioOri, "F_EsercizioOri") = 1 Then
                    ElseIf recordfiledatAssegna_(snl, m3d_srel_TcStella_EsercizioOri, "Tc*_EsercizioOri") = 1 Then
                    ElseIf recordfiledatAssegna_(snl, m3d_srel_Tb_EsercizioOri, "Tb_EsercizioOri") = 1 Then
                    ElseIf recordfiledatAssegna_(snl, m3d_srel_Tc_EsercizioOri, "Tc_EsercizioOri") = 1 Then
                    ElseIf recordfiledatAssegna_(snl, m3d_srel_Td_EsercizioOri, "Td_EsercizioOri") = 1 Then

                    ElseIf recordfiledatAssegna_(snl, m3d_srel_qVerticale, "qVerticale") = 1 Then
                    ElseIf recordfiledatAssegna_(snl, m3d_srel_rapportoEsercizioProgetto_Vert, "rapportoEsercizioProgetto_Vert") = 1 Then
                    ElseIf recordfiledatAssegna_(snl, m3d_srel_ag_ProgettoVert, "ag_ProgettoVert") = 1 Then
                    ElseIf recordfiledatAssegna_(snl, m3d_srel_F_ProgettoVert, "F_ProgettoVert") = 1 Then
                    ElseIf recordfiledatAssegna_(snl, m3d_srel_TcStella_ProgettoVert, "Tc*_ProgettoVert") = 1 Then
                    ElseIf recordfiledatAssegna_(snl, m3d_srel_Tb_ProgettoVert, "Tb_ProgettoVert") = 1 Then
                    ElseIf recordfiledatAssegna_(snl, m3d_srel_Tc_ProgettoVert, "Tc_ProgettoVert") = 1 Then
                    ElseIf recordfiledatAssegna_(snl, m3d_srel_Td_ProgettoVert, "Td_ProgettoVert") = 1 Then
                        'Esercizio
                    ElseIf recordfiledatAssegna_(snl, m3d_srel_ag_EsercizioVert, "ag_EsercizioVert") = 1 Then
                    ElseIf recordfiledatAssegna_(snl, m3d_srel_F_EsercizioVert, "F_EsercizioVert") = 1 Then
                    ElseIf recordfiledatAssegna_(snl, m3d_srel_TcStella_EsercizioVert, "Tc*_EsercizioVert") = 1 Then
                    ElseIf recordfiledatAssegna_(snl, m3d_srel_Tb_EsercizioVert, "Tb_EsercizioVert") = 1 Then
                    ElseIf recordfiledatAssegna_(snl, m3d_srel_Tc_EsercizioVert, "Tc_EsercizioVert") = 1 Then
                    ElseIf recordfiledatAssegna_(snl, m3d_srel_Td_EsercizioVert, "Td_EsercizioVert") = 1 Then
                    End If
                    snl = head.ReadLine()
                Loop
                head.Close()
            End Using ' head
        Catch exciEs As Exception
        End Try

    End Sub


    '24/01/07
    '*****************************************************************************************
    '*****************************************************************************************
    Public Function nodo_nomeesistente_(ByVal nomnodo As Integer) As Integer
        Dim k As Integer
        ' Names below 1 return 0 without a search. Otherwise a linear scan over slots 0 to
        ' m3d_nronod-1 returns 1 on the first match, else 0.
        If nomnodo < 1 Then
            nodo_nomeesistente_ = 0
            Exit Function
        Else

            For k = 0 To m3d_nronod - 1
                If m3d_nomnod(k) = nomnodo Then
                    nodo_nomeesistente_ = 1
                    Exit Function
                End If
            Next k
            nodo_nomeesistente_ = 0
        End If
    End Function
    ''' <summary>
    ''' Linear search from a node name to its slot index: the first slot carrying that name wins,
    ''' and -1 means no match.
    ''' </summary>
    Public Function punNodoDaNome_(ByVal nomnod As Integer) As Integer
        Dim i As Integer
        For i = 0 To m3d_nronod - 1
            If nomnod = m3d_nomnod(i) Then
                punNodoDaNome_ = i
                Exit Function
            End If
        Next i
        punNodoDaNome_ = -1 ' segnale codice errore
    End Function
    ''' <summary>
    ''' Maps a coordinate index to the node slot whose m3d_punnod equals it. A miss returns 0, which
    ''' is also a valid slot, so callers must test ritorno (0 on a miss, 1 on a hit) rather than the
    ''' result.
    ''' </summary>
    Public Function PunNodoDaPunCor_(ByVal PunCor As Integer,
                                     Optional ByRef ritorno As Integer = 1) As Integer
        Dim i As Integer
        '
        ritorno = 1
        For i = 0 To m3d_nronod - 1
            If PunCor = m3d_punnod(i) Then
                PunNodoDaPunCor_ = i
                Exit Function
            End If
        Next i
        ritorno = 0
        PunNodoDaPunCor_ = 0
        Exit Function
    End Function
    ''' <summary>
    ''' On a miss PunNodoDaPunCor_ returns slot 0, so the result is then the name of node 0, and
    ''' only ritorno reveals the miss.
    ''' </summary>
    Public Function nomeNodoDaPunCor_(ByVal PunCor As Integer,
                                      Optional ByRef ritorno As Integer = 1) As Integer
        Dim iat As Integer
        iat = PunNodoDaPunCor_(PunCor, ritorno)
        nomeNodoDaPunCor_ = m3d_nomnod(iat)
    End Function
    ''' <summary>
    ''' punast is a member slot index, not a name. The function returns the name of the node whose
    ''' coordinate index equals the member's first endpoint, or -1 when no node sits on that point.
    ''' </summary>
    Public Function asta_nomeprimonodo_da_punast_(ByVal punast As Integer) As Integer
        'ATTENZIONE !!!! IL NOME DEL PRIMO NODO DELL'ASTA NON DEVE ESSERE CONFUSO CON IL "PUNTATORE" (PUNCO1), NONOSTANTE CHE
        'SIANO SPESSO UGUALI....
        Dim jvn As Integer
        For jvn = 0 To m3d_nronod - 1
            If m3d_punnod(jvn) = m3d_punco1(punast) Then
                asta_nomeprimonodo_da_punast_ = m3d_nomnod(jvn)
                Exit Function
            End If
        Next jvn
        asta_nomeprimonodo_da_punast_ = -1 ' segnale errore
    End Function
    Public Function asta_nomeprimonodo_da_nome_(ByVal nomeasta As Integer) As Integer
        'ATTENZIONE !!!! IL NOME DEL PRIMO NODO DELL'ASTA NON DEVE ESSERE CONFUSO CON IL "PUNTATORE" (PUNCO1), NONOSTANTE CHE
        'SIANO SPESSO UGUALI....
        If nomeasta < 1 Then
            asta_nomeprimonodo_da_nome_ = -1
            Exit Function
        End If
        ' The name is first resolved to a slot by punAstaDaNome_. It must exist, because that
        ' call's -1 miss value is passed on as a slot index.
        asta_nomeprimonodo_da_nome_ = asta_nomeprimonodo_da_punast_(punAstaDaNome_(nomeasta))
    End Function
    ''' <summary>
    ''' Same search as the first-node version, matched against m3d_punco2.
    ''' </summary>
    Public Function asta_nomesecondonodo_da_punast_(ByVal punast As Integer) As Integer
        'ATTENZIONE !!!! IL NOME DEL SECONDO NODO DELL'ASTA NON DEVE ESSERE CONFUSO CON IL "PUNTATORE" (PUNCO2), NONOSTANTE CHE
        'SIANO SPESSO UGUALI....
        Dim jvn As Integer
        For jvn = 0 To m3d_nronod - 1
            If m3d_punnod(jvn) = m3d_punco2(punast) Then
                asta_nomesecondonodo_da_punast_ = m3d_nomnod(jvn)
                Exit Function
            End If
        Next jvn
        asta_nomesecondonodo_da_punast_ = -1 ' segnale errore
    End Function
    Public Function asta_nomesecondonodo_da_nome_(ByVal nomeasta As Integer) As Integer
        'ATTENZIONE !!!! IL NOME DEL SECONDO NODO DELL'ASTA NON DEVE ESSERE CONFUSO CON IL "PUNTATORE" (PUNCO2), NONOSTANTE CHE
        'SIANO SPESSO UGUALI....
        If nomeasta < 1 Then
            asta_nomesecondonodo_da_nome_ = -1
            Exit Function
        End If
        ' Same two-step lookup; the member name must exist for the slot index to be valid.
        asta_nomesecondonodo_da_nome_ = asta_nomesecondonodo_da_punast_(punAstaDaNome_(nomeasta))
    End Function
    ''' <summary>
    ''' Returns 1 when some member slot carries this name, 0 otherwise. Names below 1 return 0
    ''' without a scan, so zero-named slots never match.
    ''' </summary>
    Public Function asta_nomeesistente_(ByVal nomast As Integer) As Integer
        Dim iast As Integer
        If nomast < 1 Then
            asta_nomeesistente_ = 0
            Exit Function
        Else
            For iast = 0 To m3d_nroast - 1
                If m3d_nomast(iast) = nomast Then
                    asta_nomeesistente_ = 1
                    Exit Function
                End If
            Next iast
            asta_nomeesistente_ = 0
        End If
    End Function
    ''' <summary>
    ''' Builds the vector between the two endpoints with vettore_da_segmento and returns what
    ''' inclinazione_vettore_ computes from it.
    ''' </summary>
    Public Function astaInclinazione_(ByVal punast As Integer) As Double
        Dim vector(2) As Double
        vettore_da_segmento(m3d_x(m3d_punco1(punast)), m3d_y(m3d_punco1(punast)), m3d_z(m3d_punco1(punast)),
                            m3d_x(m3d_punco2(punast)), m3d_y(m3d_punco2(punast)), m3d_z(m3d_punco2(punast)),
                            vector)
        astaInclinazione_ = inclinazione_vettore_(vector)
    End Function
    ''' <summary>
    ''' Euclidean distance between the two endpoints. Example: (0,0,0) and (3,4,12) give
    ''' sqrt(9+16+144) = 13.
    ''' </summary>
    Public Function astaLunghezza_(ByVal punast As Integer) As Double
        Dim ris As Double
        ris = Math.Sqrt(Math.Pow(m3d_x(m3d_punco1(punast)) - m3d_x(m3d_punco2(punast)), 2) _
        + Math.Pow(m3d_y(m3d_punco1(punast)) - m3d_y(m3d_punco2(punast)), 2) _
        + Math.Pow(m3d_z(m3d_punco1(punast)) - m3d_z(m3d_punco2(punast)), 2))
        Return ris
    End Function
    ''' <summary>
    ''' Same distance with the z difference dropped: the pair (0,0,0), (3,4,12) gives 5, and a
    ''' vertical member gives 0.
    ''' </summary>
    Public Function astaProiezioneXY_(ByVal punast As Integer) As Double
        Dim ris As Double
        ris = Math.Sqrt(Math.Pow(m3d_x(m3d_punco1(punast)) - m3d_x(m3d_punco2(punast)), 2) _
        + Math.Pow(m3d_y(m3d_punco1(punast)) - m3d_y(m3d_punco2(punast)), 2))
        Return ris
    End Function
    '
    Public Function astaVerticale_(ByVal punast As Integer) As Integer
        ' The endpoint coordinates are copied into two three-element arrays because
        ' cad3d_astaVerticale_ takes points as arrays; its result is returned unchanged.
        Dim a(2), b(2) As Double
        a(0) = m3d_x(m3d_punco1(punast))
        a(1) = m3d_y(m3d_punco1(punast))
        a(2) = m3d_z(m3d_punco1(punast))
        b(0) = m3d_x(m3d_punco2(punast))
        b(1) = m3d_y(m3d_punco2(punast))
        b(2) = m3d_z(m3d_punco2(punast))
        Return cad3d_astaVerticale_(a, b)
    End Function
    '
    Public Function punAstaDaNome_(ByVal nomast As Integer) As Integer
        ' Linear search from member name to slot index. The first match wins and -1 means absent;
        ' a request for 0 matches the first zero-named slot.
        Dim iast As Integer
        For iast = 0 To m3d_nroast - 1
            If nomast = m3d_nomast(iast) Then
                punAstaDaNome_ = iast
                Exit Function
            End If
        Next iast
        punAstaDaNome_ = -1 ' segnale errore
    End Function
    '
    Public Function punGuscioDaNome_(ByVal nomgus As Integer) As Integer
        ' Same search over shell names in slots 0 to m3d_nrogus-1, returning -1 when absent.
        Dim iguscio As Integer
        For iguscio = 0 To m3d_nrogus - 1
            If nomgus = m3d_nomgus(iguscio) Then
                punGuscioDaNome_ = iguscio
                Exit Function
            End If
        Next iguscio
        punGuscioDaNome_ = -1 ' segnale errore
    End Function
    '
    Public Function asta_lunghezzaElConti_di_appartenenza_(ByVal nomast As Integer) As Double
        'SE L'ASTA appartiene ad una travata, restituisce la somma delle aste della travata
        'SE FA PARTE di una pilastrata, restituisce la lunghezza della pilastrata
        'altrimenti la lunghezza dell'asta
        Dim isx As Integer
        '
        isx = travataAsta_(nomast)
        ' Travate are checked first, so a member listed in both a travata and a pilastrata gets
        ' the travata length. Failing both, it gets its own length. Example: members of length 3
        ' and 4 in one travata give 7 for either member.
        If isx >= 0 Then
            asta_lunghezzaElConti_di_appartenenza_ = travataLunghezza_(isx)
            Exit Function
        End If
        isx = pilastrataAsta_(nomast)
        If isx >= 0 Then
            asta_lunghezzaElConti_di_appartenenza_ = pilastrataLunghezza_(isx)
            Exit Function
        End If
        asta_lunghezzaElConti_di_appartenenza_ = astaLunghezza_(punAstaDaNome_(nomast))
    End Function
    ''' <summary>
    ''' Computes a member's three local unit axes through cad3d_versoriSistemaLocalAsta, from its
    ''' endpoints and the orientation angle orientam. Each output array is optional and is filled
    ''' only when supplied.
    ''' </summary>
    Public Sub VersoriSistemaLocaleAsta(ByVal Punast As Integer,
                                     Optional ByVal orientam As Double = 0,
                                     Optional ByVal versX() As Double = Nothing,
                                     Optional ByVal versY() As Double = Nothing,
                                     Optional ByVal versZ() As Double = Nothing)

        Dim ux(2), uy(2), uz(2) As Double
        '
        Dim ps(2), ns(2) As Double
        With Me
            ps(0) = .m3d_x(.m3d_punco1(Punast))
            ps(1) = .m3d_y(.m3d_punco1(Punast))
            ps(2) = .m3d_z(.m3d_punco1(Punast))
            ns(0) = .m3d_x(.m3d_punco2(Punast))
            ns(1) = .m3d_y(.m3d_punco2(Punast))
            ns(2) = .m3d_z(.m3d_punco2(Punast))
        End With
        cad3d_versoriSistemaLocalAsta(ps, ns, orientam, ux, uy, uz)
        ' Arrays are reference types, so even though versX is passed ByVal, whatever Copia writes
        ' into it is seen by the caller.
        If versX IsNot Nothing Then
            Copia(ux, versX, 0)
        End If
        If versY IsNot Nothing Then
            Copia(uy, versY, 0)
        End If
        If versZ IsNot Nothing Then
            Copia(uz, versZ, 0)
        End If
    End Sub
    ''' <summary>
    ''' Unit vector along the edge from vertex 0 to vertex 1 of the shell; the caller passes an
    ''' allocated three-element array to receive it.
    ''' </summary>
    Public Sub versoreguscioX(ByVal pungus As Integer, ByVal u() As Double)
        versore_da_segmento(m3d_x(m3d_pcogus(0, pungus)), m3d_y(m3d_pcogus(0, pungus)), m3d_z(m3d_pcogus(0, pungus)), m3d_x(m3d_pcogus(1, pungus)), m3d_y(m3d_pcogus(1, pungus)), m3d_z(m3d_pcogus(1, pungus)), u)
    End Sub
    ''' <summary>
    ''' Local y is the cross product of z then x, which keeps x, y, z right-handed. Because x lies
    ''' in the shell plane and z is its unit normal, the result is already unit length. Example:
    ''' vertices (0,0,0), (1,0,0), (0,1,0) give x (1,0,0), z (0,0,1) and y (0,1,0).
    ''' </summary>
    Public Sub versoreguscioY(ByVal pungus As Integer, ByVal v() As Double)
        Dim vv(2), w(2) As Double
        versoreguscioX(pungus, vv)
        versoreguscioZ(pungus, w)
        ProdottoVettoriale(w, vv, v, 0)
    End Sub
    ''' <summary>
    ''' Normal of the shell plane: the cross product of edge 0→1 and edge 0→2, normalised in place
    ''' by VersoreDaVettore. The fourth vertex plays no part.
    ''' </summary>
    Public Sub versoreguscioZ(ByVal pungus As Integer, ByVal w() As Double)
        Dim v(2), u(2) As Double
        vettore_da_segmento(m3d_x(m3d_pcogus(0, pungus)), m3d_y(m3d_pcogus(0, pungus)), m3d_z(m3d_pcogus(0, pungus)), m3d_x(m3d_pcogus(1, pungus)), m3d_y(m3d_pcogus(1, pungus)), m3d_z(m3d_pcogus(1, pungus)), u)
        vettore_da_segmento(m3d_x(m3d_pcogus(0, pungus)), m3d_y(m3d_pcogus(0, pungus)), m3d_z(m3d_pcogus(0, pungus)), m3d_x(m3d_pcogus(2, pungus)), m3d_y(m3d_pcogus(2, pungus)), m3d_z(m3d_pcogus(2, pungus)), v)
        ProdottoVettoriale(u, v, w, 0)
        VersoreDaVettore(w)
    End Sub

    ''' <summary>
    ''' Inclination of the shell's unit normal, as computed by inclinazione_vettore_.
    ''' </summary>
    Public Function inclinazioguscioZ_(ByVal pungus As Integer) As Double
        Dim a(2) As Double
        versoreguscioZ(pungus, a)
        inclinazioguscioZ_ = inclinazione_vettore_(a)
    End Function

    ''' <summary>
    ''' Returns the first shell slot whose four vertex indices include both endpoint coordinate
    ''' indices of member slot punast, or -1. The two endpoints need only be vertices of the shell,
    ''' not adjacent ones.
    ''' </summary>
    Public Function pungusDaLatoSuAsta_(ByVal punast As Integer) As Integer
        'restituisce il primo guscio che ha almeno un lato sull'asta punast
        Dim ik As Integer
        For ik = 0 To m3d_nrogus - 1
            If punveGuscioDaPuncor_(ik, m3d_punco1(punast)) <> -1 AndAlso
               punveGuscioDaPuncor_(ik, m3d_punco2(punast)) <> -1 Then
                pungusDaLatoSuAsta_ = ik
                Exit Function
            End If
        Next
        pungusDaLatoSuAsta_ = -1
    End Function
    ''' <summary>
    ''' Returns the vertex slot, 0 to 3, that holds coordinate index puncor in shell pungus; the
    ''' lowest slot wins if the index repeats, and -1 means none.
    ''' </summary>
    Public Function punveGuscioDaPuncor_(ByVal pungus As Integer, ByVal puncor As Integer) As Integer
        'si vede se il vertice (1 2 3 o 4) di un determinato elemento corrisponde
        'al punto di coordinate puncor, se SI, lo restituisce
        Dim ik As Integer
        For ik = 0 To 3
            If puncor = m3d_pcogus(ik, pungus) Then
                punveGuscioDaPuncor_ = ik
                Exit Function
            End If
        Next
        punveGuscioDaPuncor_ = -1 'codice errore
    End Function
    ' per eliminare la variabile "colonna(puntatorepilastri,k).tipolA"
    '-------------------------------------------------------------------------------------------------------
    '
    ' restituisce il puntatore della prima pilastrata che contiene l'asta nomast, -1 se nessuna
    Public Function pilastrataAsta_(nomast As Integer) As Integer
        ' Scans each pilastrata's slice of m3d_conast, from m3d_pilppa(j) to
        ' m3d_pilppa(j)+m3d_pilnra(j)-1. It returns the first pilastrata listing the name, or -1.
        Dim conast As Integer
        Dim j, k As Integer
        pilastrataAsta_ = -1
        For j = 0 To m3d_pilnro - 1
            For k = m3d_pilppa(j) To m3d_pilnra(j) + m3d_pilppa(j) - 1 ' "PUNTATORE PER ASTE"
                conast = m3d_conast(k)
                If nomast = conast Then
                    pilastrataAsta_ = j
                    ' The jump leaves both loops at once, so the first match is the one kept.
                    GoTo 77
                End If
            Next
        Next
77:     Return pilastrataAsta_
        '
    End Function
    ''' <summary>
    ''' Sums the lengths of the members in the pilastrata's slice, resolving each stored name to a
    ''' slot with punAstaDaNome_; an empty slice gives 0.
    ''' </summary>
    Public Function pilastrataLunghezza_(punpil As Integer) As Double
        Dim i As Integer
        pilastrataLunghezza_ = 0
        For i = m3d_pilppa(punpil) To m3d_pilnra(punpil) + m3d_pilppa(punpil) - 1
            pilastrataLunghezza_ = pilastrataLunghezza_ + astaLunghezza_(punAstaDaNome_(m3d_conast(i)))
        Next i
    End Function
    '
    '-------------------------------------------------------------------------------------------------------
    '
    ' restituisce il puntatore della prima travata che contiene l'asta nomast, -1 se nessuna
    Public Function travataAsta_(nomast As Integer) As Integer
        ' Same slice scan as pilastrataAsta_, over the travata offsets and counts.
        Dim conast As Integer
        Dim j, k As Integer
        travataAsta_ = -1
        For j = 0 To m3d_trvnro - 1
            For k = m3d_trvppa(j) To m3d_trvnra(j) + m3d_trvppa(j) - 1 ' "PUNTATORE PER ASTE"
                conast = m3d_conast(k)
                If nomast = conast Then
                    travataAsta_ = j
                    GoTo 77
                End If
            Next
        Next
77:     Return travataAsta_
        '
    End Function
    ''' <summary>
    ''' Total length of the travata's members, using the same summation as pilastrataLunghezza_.
    ''' </summary>
    Public Function travataLunghezza_(puntrv As Integer) As Double
        Dim i As Integer
        travataLunghezza_ = 0
        For i = m3d_trvppa(puntrv) To m3d_trvnra(puntrv) + m3d_trvppa(puntrv) - 1
            travataLunghezza_ = travataLunghezza_ + astaLunghezza_(punAstaDaNome_(m3d_conast(i)))
        Next i
    End Function
    '
    Public Function coordnataLineaCostruzione_(ByVal punCor As Integer) As Integer
        '
        If Math.Abs(m3d_x(punCor)) > 9000 Or
           Math.Abs(m3d_y(punCor)) > 9000 Or
           Math.Abs(m3d_z(punCor)) > 9000 Then
            ' Returns 1 when any coordinate of the point has magnitude above 9000. Such points are
            ' also outside the 5000 limit used for the extents in legstr; points between 5000 and
            ' 9000 are left out of the extents but return 0 here.
            Return 1
        Else
            Return 0
        End If
        '
    End Function
    ''' <summary>
    ''' Returns 1 when the slot's m3d_colast equals 10, else 0; punLin is a slot index into the
    ''' member arrays.
    ''' </summary>
    Public Function lineaDiCostruzione_(punLin As Integer) As Integer
        If m3d_colast(punLin) = 10 Then
            Return 1
        Else
            Return 0
        End If

    End Function
End Class
