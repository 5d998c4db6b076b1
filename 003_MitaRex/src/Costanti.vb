Option Compare Text

''' <summary>
''' Indici e valori predefiniti letti da Disegni.vb e Relazione.vb: categorie delle opzioni globali
''' (g_dp.ParGlo), scelte della tipologia di relazione e della lingua, dimensioni predefinite di
''' caratteri e immagini della relazione (le stesse dei tipi "Estesa" e "Ridotta" di RelazioneGlob).
''' </summary>
Module Costanti

    ''' <summary>Categorie di g_dp.ParGlo, nell'ordine di Sub Main: MitaRex, MitaRex_Relazione, MitaRex_Calcolo.</summary>
    Friend Enum Pgl As Integer
        R0 = 0
    End Enum

    Friend Enum ID As Integer
        GLO = 1
    End Enum

    ''' <summary>Scelte di ParInteger(0) (tipologia di relazione) e di ParIndiceStringa(0) (lingua) della relazione.</summary>
    Friend Enum sotID As Integer
        OPZ_RIM_LIN = TipoRelParametri.Custom
        OPZ_RIMSTD_LIN = TipoRelParametri.Default3
        OPZ_RIMSTD_LET = TipoRelParametri.Default4
        LING_APPL = 0
        LING_US = 2
    End Enum

    Friend NotInheritable Class Fis
        ''' <summary>Accelerazione di gravità normale [m/s²].</summary>
        Friend Const gn As Double = 9.80665
    End Class

    ''' <summary>Opzioni generali (ParBoolean di ParGlo(0)) lette dalle finestre dei risultati.</summary>
    Friend Enum enum_ParGeo As Integer
        PxTuttaLaSchermata = 1
        PxScalare125 = 2
    End Enum

    Friend NotInheritable Class ParametriGenerali
        ''' <summary>Indici di ParBoolean di ParGlo(0): luci della vista 3D per versante, barriere, sezioni, selezioni; elementi disattivi non disegnati.</summary>
        Friend Enum NumeroParametriBooleani As Integer
            lucdis_ver = 5
            lucdis_bar = 6
            lucdis_sez = 7
            lucdis_sel = 8
            disegna_dis = 14
        End Enum
    End Class

    ''' <summary>Energia di un masso: cinetica da velocita' [cm/s], come la danno le traiettorie, e massa [kg].</summary>
    Friend NotInheritable Class NEnergia
        Friend Enum Tipo
            Cinetica
        End Enum
        Private ReadOnly m_j As Double
        Friend Sub New(ByVal v As Double, ByVal m As Double, ByVal t As Tipo)
            m_j = 0.5 * m * (v / 100.0) ^ 2
        End Sub
        Friend ReadOnly Property Kilojoule As Double
            Get
                Return m_j / 1000.0
            End Get
        End Property
    End Class

    Friend Const DIM_IMM_480 As Integer = 480
    Friend Const DIM_IMM_320 As Integer = 320
    Friend Const LARG_IMM_LIN As Double = 16.5
    Friend Const ALT_IMM_LIN As Double = 10.0
    Friend Const LARG_IMM_LET As Double = 16.5
    Friend Const ALT_IMM_LET As Double = 5.0
    Friend Const DIM_PAR_MEDIO As Integer = 12
    Friend Const DIM_PAR_PICCOLO As Integer = 10
    Friend Const DIM_TAB_MEDIO As Integer = 8
    Friend Const DIM_IMM_MEDIO As Integer = 8
    Friend Const STILE_PARAGRAFO As String = "MideVan Paragrafo"
    Friend Const STILE_TABELLA As String = "MideVan Tabella"
    Friend Const STILE_IMMAGINE As String = "MideVan Immagine"

End Module
