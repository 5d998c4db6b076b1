Imports System.IO
Imports p_gest.gest
Imports Xunit

Public Class GestionaleTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a fresh instance for each test, so each test works in its own temporary root,
    ''' which Dispose deletes with all its contents.
    ''' </summary>
    Private ReadOnly radice As String = Path.Combine(Path.GetTempPath(), "p_gest_" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(radice, "custom"))
        Directory.CreateDirectory(Path.Combine(radice, "lavori", "esempio"))
        ' The MENU.lavoro entry names the folder made just above, relative to the root, and the
        ' first test expects that folder as dirlav.
        File.WriteAllLines(Path.Combine(radice, "dolmen.ini"), {"MENU.editor          ", "MENU.lavoro          lavori\esempio"})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(radice, True)
    End Sub

    <Fact>
    Public Sub LaunchStringSetsFieldsAndFolders()
        Dim ritorno As Integer
        ' as the launching module builds it, with a key ID
        Dim DatiCnd As String = "|diroot=" & radice & "|IDC=ABCDEF123456|RCO=18|IDM=M01|IDT=|dachi=dol3d|"

        Assert.Equal(1, Gestionale.ge3_DefinisciGenerali("PILASTRO", "PI", "18"))
        Gestionale.ge4_DatiDaRigaComando(DatiCnd)
        Gestionale.ge3_DefinisciCartelleDefault(DatiCnd, ritorno, 0)

        Assert.Equal(1, ritorno)
        Assert.Equal("ABCDEF123456", Gestionale.ge5_idce)
        Assert.Equal("M01", Gestionale.ge5_idmi)
        Assert.Equal("dol3d", Gestionale.ge5_dachi)
        Assert.Equal(radice, Gestionale.ge2_dir.diroot)
        Assert.Equal(Path.Combine(radice, "lavori", "esempio"), Gestionale.ge2_dir.dirlav)
        Assert.Equal(Path.Combine(radice, "custom"), Gestionale.ge2_dir.dirCus)
        ' The constructor makes no such folder, so the call itself must create it or find it.
        Assert.True(Directory.Exists(Gestionale.ge2_dir.dirTem))
        Assert.Equal("PI", Gestionale.ge2_INIFILE)

        ' the host's own launch passes no key ID
        Gestionale.ge4_DatiDaRigaComando("|diroot=" & radice & "|dachi=dol3d|")
        ' A string without IDC must leave the key ID empty rather than keep the one parsed above.
        Assert.Equal(0, Gestionale.ge5_idce.Length)
    End Sub

    <Fact>
    Public Sub MissingFolderGivesZero()
        ' Starting at 1 shows that a 0 comes from the call.
        Dim ritorno As Integer = 1

        ' Without the work folder named in dolmen.ini, the call must report 0.
        Directory.Delete(Path.Combine(radice, "lavori", "esempio"))
        Gestionale.ge3_DefinisciCartelleDefault("|diroot=" & radice & "|dachi=dol3d|", ritorno, 0)
        Assert.Equal(0, ritorno)

        ritorno = 1
        ' A root that does not exist must also report 0.
        Gestionale.ge3_DefinisciCartelleDefault("|diroot=" & Path.Combine(radice, "manca") & "|", ritorno, 0)
        Assert.Equal(0, ritorno)
    End Sub

End Class
