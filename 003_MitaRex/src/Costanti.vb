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
