Imports MideVan
Imports MideVan.WGui

Imports MideVanExtra
Imports MideVan.WDelegateError
Imports MideVan.G2d

Imports MideVan.TIPO_CALC
Imports MideVan.TIPO_RISULT
Imports MideVan.FileNam
Imports MideVan.UltimiFiles
Imports MideVan_Norme.Norme

Partial Public Class Principale
    Inherits System.Windows.Forms.Form

    'Flag per determinare che attributo associare ai controlli 'CtrTxbEdit'
    'aumentati dopo la versione 55
    'Solo per questi controlli si può determinare facilmente in 
    'cambiamento degli attributi
    Public m_icon As Integer = 0
    '-----------
    Public m_eventoff As Boolean = True ' i_e

    Private bk_nomefile As New SDaVetStringhe
    Private bk_nomefile_xRedo As New SDaVetStringhe

    Private WithEvents of_Menu_Vis As Menu_Vis
    Private WithEvents of_RiassVer As RiassVer
    Private WithEvents of_Vista3D As Vista3D
    Private WithEvents of_Menu_terreno As Menu_terreno

    ''' <summary>
    ''' Order matters: designer controls must exist before fonts are scaled, the combo is hooked up
    ''' and language texts are applied, or the later steps would act on missing controls or be
    ''' overwritten.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent so every control it scales already exists.
        WGui.ScalaFontDpi(Me, 96)
        ' The DrawItem handler below is only raised when DrawMode is not Normal. OwnerDrawFixed
        ' gives every item the same height, and the handler must paint each one.
        cmb_casosel.ComboBox.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        AddHandler cmb_casosel.ComboBox.DrawItem, AddressOf WinCtr.ris_drawitem
        ' The match ignores case, so "EN" or "Fr" also switch. Any other code, Italian included,
        ' keeps the designer texts. This runs last so the translated texts are not replaced by
        ' InitializeComponent.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            AggiornaLinguaEn()
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            AggiornaLinguaFr()
        End If
    End Sub

#Region "Private Add"

    Private f_pun As New G2dInsPunti

    'pag. pannello oggetto ferro
    Private f_modfer_punfor_P As Integer = -1

#End Region

End Class
