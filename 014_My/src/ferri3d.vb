Imports VarBan

''' <summary>
''' Bar vertices are stored flat. Bar k owns entries puncpv(k) to puncpv(k)+nroVer(k)-1 of Xfer,
''' Yfer and Zfer.
''' </summary>
Public Class ferri3D
    ''basta un oggetto statico

    '' strutture dati gestione ferri
    Public nrofer As Integer
    ''numero di ferri

    '' numero di vertici del ferro
    Public nroVer(2500) As Integer
    ''coordinata z 
    Public Zfer(7500) As Double
    ''coordinata y 
    Public Yfer(7500) As Double
    ''coordinata x 
    Public Xfer(7500) As Double
    ''diametro del ferro
    Public Dfer(2500) As Double
    ''puntatore punto 1° vertice -1
    Public puncpv(2500) As Integer
    ''numero asta della trave
    Public punast(2500) As Integer
    ''tipo ferro (1=longitudinale, 2=staffa, 3=Beton)
    Public tipo(2500) As Integer
    ''puntatore ferro della sezione standard
    Public punFSe(2500) As Integer
    ''' <summary>
    ''' From here on, each field's description follows the field instead of preceding it.
    ''' </summary>
    Public punCat(2500) As Integer
    'numero di catena del ferro
    Public Zesplo(2500) As Double
    'quota asse zz staffa esplosa con segno
    Public nroCaT As Integer
    ' numero catene nello schema totale
    Public punf1T(500) As Integer
    ' puntatore primo ferro della catena
    Public punf2T(500) As Integer
    ' puntatore ultimo ferro della catena
    Public nroBaT(500) As Integer
    ' numero di baricentri tratti
    Public punPaT(500) As Integer
    ' puntatore al numero della trave
    Public zminET(500) As Double
    ' quota minima catena
    Public zmaxET(500) As Double
    ' quota massima catena

    Public Function numcatpadri_() As Integer
        'ritorna il numero di catene con almeno un baricentro

        Dim i1, cont As Integer
        ' Counts chains in the shared f3d instance, not in this object.
        cont = 0
        For i1 = 0 To f3d.nroCaT - 1
            If f3d.nroBaT(i1) > 0 Then
                cont = cont + 1
            End If
        Next i1
        Return cont

    End Function
    ''' Punto coordinate

    ''' Punto coordinate
    ''' punfer = puntatore ferro
    ''' punver = puntatore vertice

    Public Function puncor_(punfer As Integer, punver As Integer) As Integer
        ' Example: puncpv 12 and vertex 2 give index 14.
        Return puncpv(punfer) + punver
    End Function
    ''' Coordinata x minima del ferro

    ''' Coordinata x minima del ferro
    ''' punfer = puntatore ferro

    Public Function Xmin_(punfer As Integer) As Double
        Dim i1 As Integer
        Dim minimo As Double

        ' Requires at least one vertex. A single-vertex bar returns that vertex.
        minimo = Xfer(puncor_(punfer, 0))
        For i1 = 1 To nroVer(punfer) - 1
            minimo = Math.Min(minimo, Xfer(puncor_(punfer, i1)))
        Next i1
        Return minimo

    End Function
    ''' Coordinata z minima del ferro

    ''' Coordinata z minima del ferro
    ''' punfer = puntatore ferro

    Public Function Zmin_(punfer As Integer) As Double
        Dim i1 As Integer
        Dim minimo As Double

        minimo = Zfer(puncor_(punfer, 0))
        For i1 = 1 To nroVer(punfer) - 1
            minimo = Math.Min(minimo, Zfer(puncor_(punfer, i1)))
        Next i1
        Return minimo

    End Function
    ''' Coordinata z minima della base pilastro del ferro

    ''' Coordinata z minima della base pilastro del ferro
    ''' punfer = puntatore ferro

    Public Function Zbasemin_(punfer As Integer) As Double
        Dim i1 As Integer
        Dim minimo As Double

        minimo = Zfer(puncor_(punfer, 0))
        For i1 = 1 To nroVer(punfer) - 1
            minimo = Math.Min(minimo, Zfer(puncor_(punfer, i1)))
        Next i1
        ' The base shift is constant per member, so taking the minimum before shifting gives the
        ' same result as shifting first.
        Return cr2_Zbase_(f3d.punast(punfer), minimo)

    End Function
    ''' Coordinata z massima del ferro

    ''' Coordinata z massima del ferro
    ''' punfer = puntatore ferro

    Public Function Zmax_(punfer As Integer) As Double
        Dim i1 As Integer
        Dim minimo As Double

        minimo = Zfer(puncor_(punfer, 0))
        For i1 = 1 To nroVer(punfer) - 1
            minimo = Math.Max(minimo, Zfer(puncor_(punfer, i1)))
        Next i1
        Return minimo

    End Function
    ''' Coordinata z massima della base pilastro del ferro

    ''' Coordinata z massima della base pilastro del ferro
    ''' punfer = puntatore ferro

    Public Function Zbasemax_(punfer As Integer) As Double
        Dim i1 As Integer
        Dim minimo As Double

        minimo = Zfer(puncor_(punfer, 0))
        For i1 = 1 To nroVer(punfer) - 1
            minimo = Math.Max(minimo, Zfer(puncor_(punfer, i1)))
        Next i1
        Return cr2_Zbase_(f3d.punast(punfer), minimo)

    End Function
    ''' Restituisce la coordinata X del punto posizionale del ferro

    ''' Restituisce la coordinata X del punto posizionale del ferro
    ''' punfer = puntatore ferro
    ''' punver = puntatore vertice

    Public Function xastaver_(punfer As Integer, punver As Integer) As Double
        ' Reads the coordinates of the shared f3d instance, not this object's arrays.
        Return f3d.Xfer(f3d.puncor_(punfer, punver))
    End Function
    ''' Restituisce la coordinata Y del punto posizionale del ferro

    ''' Restituisce la coordinata Y del punto posizionale del ferro
    ''' punfer = puntatore ferro
    ''' punver = puntatore vertice

    Public Function yastaver_(punfer As Integer, punver As Integer) As Double
        Return f3d.Yfer(f3d.puncor_(punfer, punver))
    End Function
    ''' Restituisce la coordinata Z del punto posizionale del ferro

    ''' Restituisce la coordinata Z del punto posizionale del ferro
    ''' punfer = puntatore ferro
    ''' punver = puntatore vertice

    Public Function zastaver_(punfer As Integer, punver As Integer) As Double
        Return f3d.Zfer(f3d.puncor_(punfer, punver))
    End Function
    ''' Restituisce la coordinata Z del punto riportato alla base del ferro

    ''' Restituisce la coordinata Z del punto riportato alla base del ferro
    ''' punfer = puntatore ferro
    ''' punver = puntatore vertice

    Public Function zbasever_(punfer As Integer, punver As Integer) As Double
        Return cr2_Zbase_(f3d.punast(punfer), Zfer(puncor_(punfer, punver)))
    End Function
    ''' Restituisce la coordinata Y del punto riportato alla base del ferro

    ''' Restituisce la coordinata Y del punto riportato alla base del ferro
    ''' punfer = puntatore ferro
    ''' punver = puntatore vertice

    Public Function ybasever_(punfer As Integer, punver As Integer) As Double
        Return cr2_Ybase_(f3d.punast(punfer), Yfer(puncor_(punfer, punver)))
    End Function
    ''' Restituisce le coordinate Z del riferimento ferro sezione

    ''' Restituisce le coordinate Z del riferimento ferro sezione
    ''' punfer = puntatore ferro

    Public Function zastafse_(punfer As Integer) As Double
        ' The section bar list is chosen by the bar's member number. punFSe indexes into that
        ' list.
        Return fse(f3d.punast(punfer)).Zfer(f3d.punFSe(punfer))
    End Function
    ''' Restituisce le coordinate Y del riferimento ferro sezione

    ''' Restituisce le coordinate Y del riferimento ferro sezione
    ''' punfer = puntatore ferro

    Public Function yastafse_(punfer As Integer) As Double
        Return fse(f3d.punast(punfer)).Yfer(f3d.punFSe(punfer))
    End Function
    ''' Restituisce le coordinate Z del riferimento ferro sezione

    ''' Restituisce le coordinate Z del riferimento ferro sezione
    ''' punfer = puntatore ferro

    Public Function zbasefse_(punfer As Integer) As Double
        Return cr2_Zbase_(f3d.punast(punfer), zastafse_(punfer))
    End Function
    ''' Restituisce le coordinate Y del riferimento ferro sezione

    ''' Restituisce le coordinate Y del riferimento ferro sezione
    ''' punfer = puntatore ferro

    Public Function ybasefse_(punfer As Integer) As Double
        Return cr2_Ybase_(f3d.punast(punfer), yastafse_(punfer))
    End Function
    ''' altezza max e min del ferro lungo Z

    ''' altezza max e min del ferro lungo Z
    ''' punfer = puntatore ferro

    Public Function Zing_(punfer As Integer) As Double
        Return Zmax_(punfer) - Zmin_(punfer)
    End Function
    ''' Puntatore del tratto con lunghezza massima

    ''' Puntatore del tratto con lunghezza massima
    ''' punfer = puntatore ferro 

    Public Function puntLu_(punfer As Integer) As Integer
        Dim i1 As Integer
        Dim punmlt As Integer
        Dim L, Lmax As Double

        ' Ties keep the earlier segment. With fewer than two vertices the loop is empty and 0 is
        ' returned.
        For i1 = 0 To nroVer(punfer) - 2

            L = luntra_(punfer, i1)
            If i1 = 0 OrElse Lmax < L Then
                Lmax = L
                punmlt = i1
            End If

        Next i1

        Return punmlt

    End Function
    ''' lunghezza totale del ferro

    ''' lunghezza totale del ferro
    ''' punfer = puntatore ferro

    Public Function lunfer_(punfer As Integer) As Double
        Dim i1 As Integer
        Dim L As Double

        L = 0
        ' A single-vertex bar has length 0.
        For i1 = 0 To nroVer(punfer) - 2

            L = L + luntra_(punfer, i1)

        Next i1

        Return L

    End Function
    ''' lunghezza tratto del ferro

    ''' lunghezza tratto del ferro
    ''' punfer = puntatore ferro
    ''' punver = puntatore vertice

    Public Function luntra_(punfer As Integer, punver As Integer) As Double
        ' punver must be at most nroVer-2, because the segment ends at the next vertex.
        Return VarieBanali.lunghezza_segmento_spazio_(Xfer(puncor_(punfer, punver)), Yfer(puncor_(punfer, punver)), Zfer(puncor_(punfer, punver)), Xfer(puncor_(punfer, punver + 1)), Yfer(puncor_(punfer, punver + 1)), Zfer(puncor_(punfer, punver + 1)))
    End Function
    ''' inclinazione in radianti dal piano YZ del tratto

    ''' inclinazione in radianti dal piano YZ del tratto
    ''' punfer = puntatore ferro
    ''' punver = puntatore vertice

    Public Function inctra_(punfer As Integer, punver As Integer) As Double
        ' The angle to the YZ plane is atan(|dx| / YZ projection), in 0..π/2. Example: dx 3 and
        ' projection 4 give about 0.6435.
        Dim inc, prun As Double

        prun = VarieBanali.lunghezza_segmento_piano_(Yfer(puncor_(punfer, punver)), Zfer(puncor_(punfer, punver)), Yfer(puncor_(punfer, punver + 1)), Zfer(puncor_(punfer, punver + 1)))
        ' A purely longitudinal or zero-length segment returns π/2, which avoids dividing by zero.
        If prun < 0.0000001 Then
            Return Math.PI / 2
        End If
        inc = Math.Abs(Xfer(puncor_(punfer, punver)) - Xfer(puncor_(punfer, punver + 1)))
        inc = Math.Atan(inc / prun)

        Return inc

    End Function
    ''' trova il numero dei ferri appartenenti alla catena

    ''' trova il numero dei ferri appartenenti alla catena
    ''' puncat = numero catena

    Public Function nrofeT_(puncat As Integer) As Integer
        ' A chain's bars are contiguous and the bounds are inclusive. Example: bars 10..14 give 5.
        Return f3d.punf2T(puncat) - f3d.punf1T(puncat) + 1
    End Function

End Class
