' Declares the controls and private state of a Windows Forms dialog class marked as
' designer-generated; only fields appear here, with no methods. Option Compare Text makes the =,
' <>, <, > and Like string comparisons written in this file ignore case, using the current
' culture's text order. The WithEvents control fields group by a shared name stem: a TextBox, a
' caption Label with suffix _txt, and often a MideVan.CtrNumero with suffix _coe. The private
' fields use the same stems under the prefixes a2d, zd, ba and rp, where many String fields are
' paired with a Double of the same name plus _c.
Option Compare Text

Imports MideVan

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class DlgImportaShp
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Being WithEvents, this field can be named in Handles clauses; assigning a different control
    ''' to it moves those handlers from the old instance to the new one.
    ''' </summary>
    Friend WithEvents c_tab1_rpappter As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The _coe CtrNumero fields from here through c_tab1_bahi_coe have no TextBox or Label of the
    ''' same stem declared here, unlike the zdivx0, zdidvx0, zdivy0 and zdidvy0 groups below.
    ''' </summary>
    Friend WithEvents c_tab1_zddid_coe As MideVan.CtrNumero
    Friend WithEvents c_tab1_zdt_coe As MideVan.CtrNumero
    Friend WithEvents c_tab1_zdr_coe As MideVan.CtrNumero
    Friend WithEvents c_tab1_zddipv_coe As MideVan.CtrNumero
    Friend WithEvents c_tab1_zdddid_coe As MideVan.CtrNumero
    Friend WithEvents c_tab1_rpfda_coe As MideVan.CtrNumero
    Friend WithEvents c_tab1_rpflb_coe As MideVan.CtrNumero
    Friend WithEvents c_tab1_rpfht_coe As MideVan.CtrNumero
    Friend WithEvents c_tab1_rprda_coe As MideVan.CtrNumero
    Friend WithEvents c_tab1_rprls_coe As MideVan.CtrNumero
    Friend WithEvents c_tab1_rprht_coe As MideVan.CtrNumero
    Friend WithEvents c_tab1_bahi_coe As MideVan.CtrNumero
    ''' <summary>
    ''' The rpinv caption and box share a stem with the String field im2_shp_rp_inv, which has no _c
    ''' Double twin.
    ''' </summary>
    Friend WithEvents c_tab1_rpinv_txt As System.Windows.Forms.Label
    Friend WithEvents c_tab1_rpinv As System.Windows.Forms.TextBox
    Friend WithEvents c_tab1_rpusaims As System.Windows.Forms.CheckBox
    Friend WithEvents c_tab1pan4_top As System.Windows.Forms.Panel
    Friend WithEvents c_tab1pan1_top As System.Windows.Forms.Panel
    Friend WithEvents c_tab1pan2_top As System.Windows.Forms.Panel
    Friend WithEvents c_tab1pan3_top As System.Windows.Forms.Panel
    ''' <summary>
    ''' Each of the stems zdidvy0, zdivy0, zdidvx0 and zdivx0 gets a full triple: a CtrNumero
    ''' (_coe), a caption Label (_txt) and a TextBox.
    ''' </summary>
    Friend WithEvents c_tab1_zdidvy0_coe As MideVan.CtrNumero
    Friend WithEvents c_tab1_zdivy0_coe As MideVan.CtrNumero
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents c_tab1_zdidvy0_txt As System.Windows.Forms.Label
    Friend WithEvents c_tab1_zdidvy0 As System.Windows.Forms.TextBox
    Friend WithEvents c_tab1_zdivy0_txt As System.Windows.Forms.Label
    Friend WithEvents c_tab1_zdivy0 As System.Windows.Forms.TextBox
    Friend WithEvents c_tab1_zdidvx0_coe As MideVan.CtrNumero
    Friend WithEvents c_tab1_zdivx0_coe As MideVan.CtrNumero
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents c_tab1_zdidvx0_txt As System.Windows.Forms.Label
    Friend WithEvents c_tab1_zdidvx0 As System.Windows.Forms.TextBox
    Friend WithEvents c_tab1_zdivx0_txt As System.Windows.Forms.Label
    Friend WithEvents c_tab1_zdivx0 As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents c_tab1_bamel_txt As System.Windows.Forms.Label
    Friend WithEvents c_tab1_bamel As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents c_tab1_basel_txt As System.Windows.Forms.Label
    Friend WithEvents c_tab1_basel As System.Windows.Forms.TextBox
    ''' <summary>
    ''' This CtrNumero sits beside the zdproz CheckBox, matching the field pair im2_shp_zd_proz
    ''' (Boolean) and im2_shp_zd_prozdz (Double).
    ''' </summary>
    Friend WithEvents c_tab1_zdproz_dz As MideVan.CtrNumero
    Friend WithEvents c_tab1_zdproz As System.Windows.Forms.CheckBox
    Friend WithEvents c_tab1_bacamcod As System.Windows.Forms.TextBox
    Friend WithEvents c_tab1_bacamcod_txt As System.Windows.Forms.Label
    Friend WithEvents c_tab1_a2dsvusel As System.Windows.Forms.CheckBox

#Region "Variabili private"

    ''' <summary>
    ''' Until they are assigned, the Double fields here hold 0, the Boolean fields hold False, and
    ''' the String fields hold Nothing.
    ''' </summary>
    Private im2_shp_csc As Double
    Private im2_shp_a2d_desc As String
    Private im2_shp_a2d_svusel As Boolean

    ''' <summary>
    ''' The a2d String fields mostly come in pairs, with one name carrying an extra d (rt/drt,
    ''' rn/drn, de/dde, mu/dmu); sr has no partner.
    ''' </summary>
    Private im2_shp_a2d_impter As Boolean
    Private im2_shp_a2d_svuter As Boolean
    Private im2_shp_a2d_rt As String
    Private im2_shp_a2d_drt As String
    Private im2_shp_a2d_rn As String
    Private im2_shp_a2d_drn As String
    Private im2_shp_a2d_de As String
    Private im2_shp_a2d_dde As String
    Private im2_shp_a2d_mu As String
    Private im2_shp_a2d_dmu As String
    Private im2_shp_a2d_sr As String

    Private im2_shp_zd_desc As String
    Private im2_shp_zd_proz As Boolean
    Private im2_shp_zd_prozdz As Double
    Private im2_shp_zd_cod As String

    Private im2_shp_zd_impdat As Boolean
    Private im2_shp_zd_svudat As Boolean

    Private im2_shp_zd_att As String
    Private im2_shp_zd_tip As String

    ''' <summary>
    ''' From here, each zd String stem has a Double twin with suffix _c, except di_nro, which has
    ''' none.
    ''' </summary>
    Private im2_shp_zd_r As String
    Private im2_shp_zd_r_c As Double
    Private im2_shp_zd_t As String
    Private im2_shp_zd_t_c As Double
    Private im2_shp_zd_di_nro As String
    Private im2_shp_zd_di_d As String
    Private im2_shp_zd_di_d_c As Double
    Private im2_shp_zd_di_dd As String
    Private im2_shp_zd_di_dd_c As Double
    Private im2_shp_zd_di_vx0 As String
    Private im2_shp_zd_di_vx0_c As Double
    Private im2_shp_zd_di_dvx0 As String
    Private im2_shp_zd_di_dvx0_c As Double
    Private im2_shp_zd_di_vy0 As String
    Private im2_shp_zd_di_vy0_c As Double
    Private im2_shp_zd_di_dvy0 As String
    Private im2_shp_zd_di_dvy0_c As Double
    Private im2_shp_zd_di_pv As String
    Private im2_shp_zd_di_pv_c As Double

    ''' <summary>
    ''' In the ba group, only hi has a _c Double twin; ib, sel and mel are strings only.
    ''' </summary>
    Private im2_shp_ba_desc As String
    Private im2_shp_ba_cod As String
    Private im2_shp_ba_impdat As Boolean
    Private im2_shp_ba_svudat As Boolean

    Private im2_shp_ba_att As String

    Private im2_shp_ba_hi As String
    Private im2_shp_ba_hi_c As Double
    Private im2_shp_ba_ib As String
    Private im2_shp_ba_sel As String
    Private im2_shp_ba_mel As String

    Private im2_shp_rp_desc As String
    Private im2_shp_rp_proz As Boolean
    Private im2_shp_rp_impdat As Boolean
    Private im2_shp_rp_svudat As Boolean

    Private im2_shp_rp_inv As String

    ''' <summary>
    ''' The six stems with _c twins (rht, rls, rda, fht, flb, fda) are the same six that have rp
    ''' _coe CtrNumero controls above; ri0, ri1, fi0, fi1, rnt and fnt have neither.
    ''' </summary>
    Private im2_shp_rp_rht As String
    Private im2_shp_rp_rht_c As Double
    Private im2_shp_rp_rls As String
    Private im2_shp_rp_rls_c As Double
    Private im2_shp_rp_ri0 As String
    Private im2_shp_rp_ri1 As String
    Private im2_shp_rp_rda As String
    Private im2_shp_rp_rda_c As Double
    Private im2_shp_rp_fht As String
    Private im2_shp_rp_fht_c As Double
    Private im2_shp_rp_flb As String
    Private im2_shp_rp_flb_c As Double
    Private im2_shp_rp_fi0 As String
    Private im2_shp_rp_fi1 As String
    Private im2_shp_rp_fda As String
    Private im2_shp_rp_fda_c As Double
    Private im2_shp_rp_rnt As String
    Private im2_shp_rp_fnt As String
    ''' <summary>
    ''' These two Booleans share their stems with the CheckBoxes c_tab1_rpappter and
    ''' c_tab1_rpusaims.
    ''' </summary>
    Private im2_shp_rp_appter As Boolean
    Private im2_shp_rp_usaims As Boolean

    ''' <summary>
    ''' This is the only Integer field here. Under the default checked arithmetic, going past
    ''' 2,147,483,647 raises an OverflowException rather than wrapping.
    ''' </summary>
    Private im2_shp_rp_nroims As Integer

    'richieste

#End Region

End Class
