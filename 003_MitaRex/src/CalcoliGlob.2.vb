Option Compare Text

Partial Module CalcoliGlob

    ''' <summary>
    ''' Esegue l'analisi delle traiettorie del progetto db e ne mette i risultati in ri.cm2_da: il
    ''' motore riceve terreni, foreste, versante, zone di distacco, opzioni, i moduli delle barriere
    ''' (uno per ogni tratto tra due montanti, nell'ordine di ba3_indice_modulo_; quelli delle
    ''' barriere disattivate senza triangoli) e le sezioni di controllo. Le lunghezze sono in cm,
    ''' quindi la gravita' e' gn in cm/s² e l'unita' di lunghezza 0.01 m (energie in J).
    ''' Le opzioni di calcolo (durata e numero di eventi massimi
    ''' di una traiettoria, buche, traiettorie uscite dal versante disattivate) vengono dalla
    ''' categoria MitaRex_Calcolo. Se manca l'adiacenza della mesh (ve2_adi diverso da 0) la
    ''' calcola qui: per ogni lato di ogni triangolo, il triangolo oltre il lato e il suo lato.
    ''' </summary>
    Friend Sub calcola_traiettorie(ByVal db As DBGeoMassi, ByVal ri As DBRisultati, ByVal ies As MideVan.IMsgEsecuzione)
        Const gn As Double = 9.80665 * 100.0
        Dim cm3d As New MideVan.GeoCadutaMassi3D
        Dim opc As MideVan.PrmParametri = g_dp.ParGlo(Module1Glob.eGruppo.Calcolo)

        If db.ve2_adi <> 0 Then
            Dim lati As New Dictionary(Of Long, Integer)
            For il As Integer = 0 To db.ve2_nind - 1
                Dim ia As Integer, v0 As Long = db.ve2_ind(il), v1 As Long = db.ve2_ind(il - il Mod 3 + (il + 1) Mod 3)
                Dim lato As Long = Math.Min(v0, v1) * Module1Glob.VE1001 + Math.Max(v0, v1)
                If lati.TryGetValue(lato, ia) Then
                    db.ve3_adi_tri(il \ 3, il Mod 3, ia \ 3) : db.ve3_adi_lat(il \ 3, il Mod 3, ia Mod 3)
                    db.ve3_adi_tri(ia \ 3, ia Mod 3, il \ 3) : db.ve3_adi_lat(ia \ 3, ia Mod 3, il Mod 3)
                Else
                    lati.Add(lato, il)
                    db.ve3_adi_tri(il \ 3, il Mod 3, -1) : db.ve3_adi_lat(il \ 3, il Mod 3, -1)
                End If
            Next
            db.ve2_adi = 0
        End If

        ImpostaTerreni(db, cm3d)
        ImpostaForeste(db, cm3d)
        ImpostaProfilo(db, cm3d.Profilo)
        ImpostaPuntiDisgaggio(db, cm3d, gn)
        ImpostaOpzioniDistacchi(db, cm3d.Opzioni)
        cm3d.Opzioni.Gravita = gn
        cm3d.Opzioni.UnitaLunghezza = 0.01
        cm3d.Opzioni.TempoMassimo = opc.ParDouble(1)
        cm3d.Opzioni.EventiMassimi = opc.ParInteger(1)
        cm3d.Opzioni.EventiBuca = opc.ParInteger(2)
        cm3d.Opzioni.DistanzaBuca = opc.ParDouble(2)
        cm3d.Opzioni.TempoBuca = opc.ParDouble(3)
        cm3d.Opzioni.DisattivaFuoriVersante = opc.ParBoolean(3)

        cm3d.SvuotaBarriere()
        For ib As Integer = 0 To db.ba2_nro - 1
            For ip As Integer = 0 To db.ba2_npt(ib) - 2
                Dim vx() As Double = Nothing, vy() As Double = Nothing, vz() As Double = Nothing
                Dim ind() As Integer = Nothing
                Dim zon() As MideVan.GeoCadutaMassi3D.ZonaBarriera = Nothing
                If Not db.ba2_att(ib) OrElse Not db.ba3_tri_barriera_(ib, ip, True, vx, vy, vz, ind, zon) Then
                    vx = New Double() {} : vy = vx : vz = vx : ind = New Integer() {} : zon = Nothing
                End If
                cm3d.AggiungiBarriera(db.ba3_nome_barriera_(ib), vx, vy, vz, ind, zon)
            Next
        Next

        cm3d.SvuotaSezioni()
        For isz As Integer = 0 To db.sc2_nro - 1
            cm3d.AggiungiSezione(db.sc2_desc(isz), New MideVan.G3dPunto(db.sc2_x0(isz), db.sc2_y0(isz), 0.0),
                                 New MideVan.G3dPunto(db.sc2_x1(isz), db.sc2_y1(isz), 0.0))
        Next

        ri.cm2_da = cm3d.Calcola(ies)
    End Sub

End Module
