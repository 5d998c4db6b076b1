Imports System.IO
Imports System.Windows.Forms
Imports p_leggi3D
Imports Xunit

''' <summary>
''' Tests in the same xUnit collection run one after another; these tests close every open form from
''' a timer, so they must not run alongside others that show forms.
''' </summary>
<Collection("Messaggi")>
Public Class LegStrTests

    ''' <summary>Cartella di lavoro temporanea con il file struttur.str scritto dalle righe date.</summary>
    Private Shared Function CartellaConStruttura(ByVal righe() As String) As String
        ' A fresh folder under the temp path for each call, named with a GUID in "N" format, so
        ' tests never share or overwrite each other's struttur.str.
        Dim dirlav As String = Path.Combine(Path.GetTempPath(), "pleggi3D_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(dirlav)
        File.WriteAllLines(dirlav & "\struttur.str", righe)
        Return dirlav
    End Function

    ''' <summary>
    ''' The lines of a 4.01 structure file. The two coordinates differ only by 300 in the third
    ''' value, which the test expects as both m3d_zmax and the length of bar 0. The last two lines
    ''' are keyed values read into m3d_sbn_VitaNominale_Domanda and m3d_s8_Regione.
    ''' </summary>
    Private Shared ReadOnly Struttura() As String = {
        "4.01 release",
        "2 coordinate", "0 0 0", "0 0 300",
        "2 nodi", "0 0 1", "1 1 0", "1 0 1", "2 0 0",
        "1 aste", "0 1 1 1", "1 0 0 0 0 0 0",
        "0 gusci", "0 coefficienti", "0 casi", "0 carichi distribuiti",
        "1 condizioni", "Permanenti strutturali", "1.3 0 SLU",
        "0 statiche", "0 dinamiche", "0 edilizie", "0 pushover", "0 altre",
        "plasticita'", "0", "0", "0", "0", "0",
        "0 quote di zone", "0 antiquote",
        "1 solai", "5", "Solaio piano primo", "0",
        "0 gruppi", "0 intersezioni", "0 carichi solaio",
        "50 [VitaNominale_Domanda]",
        "Regione = Toscana"}

    <Fact>
    Public Sub LeggeStrutturaDelLavoro()
        Dim str3d As New LegStr()
        Dim ritorno As Integer
        str3d.legstr(CartellaConStruttura(Struttura), "struttur.str", ritorno, 0, 0)
        ' A return code of 1 means the whole file was read.
        Assert.Equal(1, ritorno)
        Assert.Equal("4.01", str3d.m3d_release)
        Assert.Equal(2, str3d.m3d_nco)
        Assert.Equal(300.0, str3d.m3d_zmax)
        Assert.Equal(2, str3d.m3d_nomnod(1))
        Assert.Equal(1, str3d.m3d_nroast)
        Assert.Equal(300.0, str3d.astaLunghezza_(0), 6)
        Assert.Equal("Permanenti strutturali", str3d.m3d_descon(0))
        Assert.Equal(1.3, str3d.m3d_coecon(0))
        Assert.Equal("SLU", str3d.m3d_tipcon(0))
        Assert.Equal("Solaio piano primo", str3d.m3d_dessol(0))
        Assert.Equal(50, str3d.m3d_sbn_VitaNominale_Domanda)
        Assert.Equal("Toscana", str3d.m3d_s8_Regione)
    End Sub

    <Fact>
    Public Sub LeggeOrientamentiConDecimali()
        Dim dirlav As String = CartellaConStruttura(Struttura)
        ' ToString uses the current culture, so the file holds whatever decimal separator the
        ' machine uses, and legori must read 22.5 back under that same culture.
        File.WriteAllLines(dirlav & "\orientam", {"2", (22.5).ToString(), "90"})
        Dim ori As New LegOri()
        Dim ritorno As Integer
        ori.legori(dirlav, ritorno)
        Assert.Equal(1, ritorno)
        Assert.Equal(2, ori.numero_ori)
        Assert.Equal(22.5, ori.angolo_ori(0))
    End Sub

    <Fact>
    Public Sub RifiutaReleasePrecedenteA401()
        ' Prima della 4.01 la prima riga non porta "release": il file va risalvato dall'ambiente grafico.
        Dim vecchia() As String = Struttura.Skip(1).ToArray
        Dim str3d As New LegStr()
        ' ritorno starts at 1, so the assertion of 0 shows that legstr itself cleared it.
        Dim ritorno As Integer = 1
        Dim messaggi As Integer = 0
        ' A Windows Forms timer ticks only while a message loop runs, such as the one of a modal
        ' message box. Each tick closes and counts every open form, so the test does not hang and
        ' can check how many messages appeared.
        Dim chiudi As New Timer With {.Interval = 100}
        AddHandler chiudi.Tick, Sub()
                                    ' The list is a copy, because closing a form changes
                                    ' Application.OpenForms during the loop.
                                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                        messaggi += 1 : f.Close()
                                    Next
                                End Sub
        chiudi.Start()
        str3d.legstr(CartellaConStruttura(vecchia), "struttur.str", ritorno, 0, 0)
        ' Stopped before the second read, so later forms are neither closed nor counted.
        chiudi.Stop()
        Assert.Equal(0, ritorno)
        Assert.Equal(1, messaggi)
        ' la stessa struttura e' accettata come anteprima del vecchio formato, fino alle aste
        str3d.legstr(CartellaConStruttura(vecchia), "struttur.str", ritorno, 0, 1)
        ' The old first line has no "release", and the version is then read as "0.0".
        Assert.Equal("0.0", str3d.m3d_release)
        Assert.Equal(1, str3d.m3d_nroast)
    End Sub
End Class
