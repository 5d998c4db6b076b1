Namespace profili
''' <summary>
''' Classe per la memorizzazione dei profili generati
''' </summary>
''' <remarks></remarks>
Friend Class datiProfilo

    ''' <summary>
    ''' Nome del profilo inserito
    ''' </summary>
    ''' <remarks></remarks>
    Public Nome As String

    ''' <summary>
    ''' Spessore delle ali
    ''' </summary>
    ''' <remarks></remarks>
    Public h As Double

    ''' <summary>
    ''' Spessore dell'anima
    ''' </summary>
    ''' <remarks></remarks>
    Public b As Double

    ''' <summary>
    ''' Altezza del profilo
    ''' </summary>
    ''' <remarks></remarks>
    Public a As Double

    ''' <summary>
    ''' Lunghezza globale dell'ala
    ''' </summary>
    ''' <remarks></remarks>
    Public e As Double

    ''' <summary>
    ''' Ascissa del centro di taglio
    ''' </summary>
    ''' <remarks></remarks>
    Public ex As Double

    ''' <summary>
    ''' Ordinata del centro di taglio
    ''' </summary>
    ''' <remarks></remarks>
    Public ey As Double

    ''' <summary>
    ''' Raggio di piegatura mediano
    ''' </summary>
    ''' <remarks></remarks>
    Public R As Double

    ''' <summary>
    ''' Raggio di piegatura esterno
    ''' </summary>
    ''' <remarks></remarks>
    Public r1 As Double

    ''' <summary>
    ''' Area del profilo
    ''' </summary>
    ''' <remarks></remarks>
    Public Area As Double

    ''' <summary>
    ''' Momento di inerzia rispetto all'asse z
    ''' </summary>
    ''' <remarks></remarks>
    Public Iz As Double

    ''' <summary>
    ''' Momento di inerzia rispetto all'asse y 
    ''' </summary>
    ''' <remarks></remarks>
    Public Iy As Double

    ''' <summary>
    ''' Momento di inerzia torsionale
    ''' </summary>
    ''' <remarks></remarks>
    Public It As Double

    ''' <summary>
    ''' Colore della cella
    ''' </summary>
    ''' <remarks></remarks>
    Public Tw As String

    ''' <summary>
    ''' Subroutine di annullamento delle caratteristiche del profilo (mettendole a zero)
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub AnnullaCarattProfilo()
        'annullamento delle dimensioni geometriche
        b = 0
        h = 0
        a = 0
        e = 0
        ex = 0
        ey = 0
        R = 0
        r1 = 0
        ' The geometric dimensions, Tw, Area, Iz, Iy and It are all cleared.
        Area = 0
        Iz = 0
        Iy = 0
        It = 0
        Tw = ""
    End Sub

    ''' <summary>
    ''' Subroutine per il passaggio di neutro fra differenti sistemi di unita del progetto
    ''' </summary>
    ''' <param name="moltiplcatorelunghezze"></param>
    ''' <remarks></remarks>
    Public Sub Convertiunita(ByVal moltiplcatorelunghezze As Double)
        'Moltiplicatori per convertire le caratteristiche fisiche delle sezioni per il profilario selezionato
        h *= moltiplcatorelunghezze
        ' Every length field is scaled by the same factor, so a multiplier of 10 turns b = 4 into
        ' 40. Calling the routine twice applies the factor twice, so it must run once per change
        ' of unit system.
        b *= moltiplcatorelunghezze
        e *= moltiplcatorelunghezze
        a *= moltiplcatorelunghezze
        R *= moltiplcatorelunghezze
        r1 *= moltiplcatorelunghezze
        ex *= moltiplcatorelunghezze
        ey *= moltiplcatorelunghezze
        ' Area and the inertia terms are multiplied by 1, so they keep their values whatever
        ' multiplier is passed.
        Area *= 1
        Iz *= 1
        Iy *= 1
        It *= 1
    End Sub
End Class
End Namespace
