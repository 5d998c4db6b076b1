' Declares the controls of the Windows Forms form Principale, in the designer-generated half of
' its partial class, together with a small group of working fields that keep values between event
' handlers. Every control field is declared WithEvents, so handlers written elsewhere in the class
' can bind to it with Handles clauses. The controls mix standard System.Windows.Forms types with
' types from the imported MideVan namespace. The fields are only declared here; nothing in this
' part creates or arranges them, so each stays Nothing until other code of the class assigns it.
Imports MideVan
Imports G2D = MideVan.trasforma2Dn
Imports G3D = MideVan.trasforma3Dn

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Principale
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A Handles clause can only name a WithEvents field. Assigning a new object to one of these
    ''' fields unhooks its handlers from the old object and hooks them to the new one, and setting
    ''' the field to Nothing unhooks them without raising an error.
    ''' </summary>
    Private WithEvents CtrGri_profValle As MideVan.CtrGriStringhe
    Private WithEvents CtrGri_profMonte As MideVan.CtrGriStringhe
    Private WithEvents CtrMiniCad2 As MideVan.CtrMiniCad
    Private WithEvents CtrGriStringhe3 As MideVan.CtrGriStringhe
    Private WithEvents CtrGriStringhe4 As MideVan.CtrGriStringhe
    Private WithEvents CtrPancolonna_terreno As MideVan.CtrPanColonna
    Private WithEvents CtrPanTendinaTer_profili As MideVan.CtrPanTendina
    Private WithEvents CtrPanTendinaTer_strati As MideVan.CtrPanTendina
    Private WithEvents CtrPanTendinaTer_falda As MideVan.CtrPanTendina
    Private WithEvents CtrPanTendinaTer_terreni As MideVan.CtrPanTendina
    ''' <summary>
    ''' Friend fields can be reached from any code in the same assembly, while the Private ones
    ''' above and below can be reached only from inside Principale. Changing the access level of a
    ''' control can therefore break outside code that uses it.
    ''' </summary>
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents cmb_comando_ancoraggio As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents c_ter_qu As MideVan.CtrNumero
    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents p_str_tipo_libero As System.Windows.Forms.Panel
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents cmb_str_libera As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_str_libero_ter As System.Windows.Forms.ComboBox
    Friend WithEvents c_str_libero_im As MideVan.CtrNumero
    Friend WithEvents txt_str_libero_descr As System.Windows.Forms.TextBox
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents Button47 As System.Windows.Forms.Button
    Friend WithEvents Button48 As System.Windows.Forms.Button
    Friend WithEvents c_str_libero_h As MideVan.CtrNumero
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents pb_ter As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' ToolStripMenuItem and ToolStripComboBox items are not Control objects, but declaring them
    ''' WithEvents still lets menu click and selection handlers bind to them through Handles.
    ''' </summary>
    Friend WithEvents TerrenoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents CtrPanTendinaTer_zone As MideVan.CtrPanTendina
    Friend WithEvents cmb_str_zona2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_str_zona1 As System.Windows.Forms.ComboBox
    Friend WithEvents cb_str_zona2 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_str_zona1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Private WithEvents CtrPancolonna_carichi As MideVan.CtrPanColonna
    Private WithEvents CtrPanTendinaCar_Punt As MideVan.CtrPanTendina
    Private WithEvents CtrPanTendinaCar_Testa As MideVan.CtrPanTendina
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents c_fld_hv As MideVan.CtrNumero
    Friend WithEvents Label110 As System.Windows.Forms.Label
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents c_fld_hi As MideVan.CtrNumero
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents c_fld_hm As MideVan.CtrNumero
    Friend WithEvents p_falda As System.Windows.Forms.Panel
    Friend WithEvents bt_TcarP_elim As System.Windows.Forms.Button
    Friend WithEvents bt_TcarP_agg As System.Windows.Forms.Button
    Friend WithEvents cmb_TcarP_listacarichi As System.Windows.Forms.ComboBox
    Friend WithEvents gb_TcarP As System.Windows.Forms.GroupBox
    Friend WithEvents cb_TcarP_attiva As System.Windows.Forms.CheckBox
    Friend WithEvents cb_fld_grd As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' This field has the same WithEvents binding as the controls, so handlers for events of the
    ''' MideVan.AppCodaComandi type can also use Handles on it.
    ''' </summary>
    Friend WithEvents c_cmd_coda As MideVan.AppCodaComandi
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents txt_TcarP_descr As System.Windows.Forms.TextBox
    Friend WithEvents Label187 As System.Windows.Forms.Label
    Friend WithEvents c_TcarP_X As MideVan.CtrNumero
    Friend WithEvents Label188 As System.Windows.Forms.Label
    Friend WithEvents c_TcarP_Z As MideVan.CtrNumero
    Friend WithEvents Label182 As System.Windows.Forms.Label
    Friend WithEvents Label189 As System.Windows.Forms.Label
    Friend WithEvents c_TcarP_sollN As MideVan.CtrNumero
    Friend WithEvents Label191 As System.Windows.Forms.Label
    Friend WithEvents bt_TcarN_elim As System.Windows.Forms.Button
    Friend WithEvents bt_TcarN_agg As System.Windows.Forms.Button
    Friend WithEvents cmb_TcarN_listacarichi As System.Windows.Forms.ComboBox
    Friend WithEvents gb_TcarN As System.Windows.Forms.GroupBox
    Friend WithEvents Label193 As System.Windows.Forms.Label
    Friend WithEvents cmb_TcarN_tipo As System.Windows.Forms.ComboBox
    Friend WithEvents Label194 As System.Windows.Forms.Label
    ''' <summary>
    ''' From here on several controls are Private, so only code inside this form class can touch
    ''' them. Their handlers still bind the same way as those of the Friend fields.
    ''' </summary>
    Private WithEvents l_TcarN_Nm As System.Windows.Forms.Label
    Private WithEvents c_TcarN_sollNm As MideVan.CtrNumero
    Private WithEvents Panel25 As System.Windows.Forms.Panel
    Private WithEvents Panel7 As System.Windows.Forms.Panel
    Private WithEvents cmb_TcarN_tipologia As System.Windows.Forms.ComboBox
    Private WithEvents cmb_TcarP_tipologia As System.Windows.Forms.ComboBox
    Private WithEvents rb_opz_Ka As System.Windows.Forms.RadioButton
    Private WithEvents rb_opz_K0 As System.Windows.Forms.RadioButton
    Private WithEvents CtrGri_spt As MideVan.CtrGriStringhe
    Private WithEvents CtrGriStringhe1 As MideVan.CtrGriStringhe
    Private WithEvents CtrTendinaMuro_Rivestimento As MideVan.CtrPanTendina
    Private WithEvents CtrPanTendinaCar_opz As MideVan.CtrPanTendina
    Private WithEvents CtrPanTendinaCar_StruPun As MideVan.CtrPanTendina
    Private WithEvents Panel23 As System.Windows.Forms.Panel
    Private WithEvents CtrPanColonna_opz As MideVan.CtrPanColonna
    Private WithEvents CtrPanTendina_opz1 As MideVan.CtrPanTendina
    Private WithEvents CtrPanTendina_opz2 As MideVan.CtrPanTendina
    Private WithEvents CtrPanTendina_opz3 As MideVan.CtrPanTendina
    Private WithEvents CtrPanTendina_opz4 As MideVan.CtrPanTendina
    Private WithEvents CtrPanTendina_opz5 As MideVan.CtrPanTendina
    Private WithEvents CtrPanTendina_opz6 As MideVan.CtrPanTendina
    Friend WithEvents cb_opzcal_verfes_fu As System.Windows.Forms.CheckBox
    Friend WithEvents cb_opzcal_verfes_ap As System.Windows.Forms.CheckBox
    Friend WithEvents cb_opzcal_verfes_fo As System.Windows.Forms.CheckBox
    Private WithEvents CtrPanTendina_opz7 As MideVan.CtrPanTendina
    Friend WithEvents Panel20 As System.Windows.Forms.Panel
    Private WithEvents CtrPanTendina_opz8 As MideVan.CtrPanTendina
    Friend WithEvents Panel44 As System.Windows.Forms.Panel
    Private WithEvents CtrPanTendina_opz9 As MideVan.CtrPanTendina
    Friend WithEvents Panel47 As System.Windows.Forms.Panel
    Private WithEvents CtrPanTendina_opz10 As MideVan.CtrPanTendina
    Friend WithEvents Panel50 As System.Windows.Forms.Panel
    Friend WithEvents cb_opzcal_verstg_cmp As System.Windows.Forms.ComboBox
    Friend WithEvents cb_opzcal_verstg_iam As System.Windows.Forms.CheckBox
    Friend WithEvents cb_opzcal_verstg_crp As System.Windows.Forms.CheckBox
    Friend WithEvents cb_opzcal_verstg_crt As System.Windows.Forms.CheckBox
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents cb_opzcal_verrib_cti As System.Windows.Forms.ComboBox
    Friend WithEvents Label183 As System.Windows.Forms.Label
    Friend WithEvents cb_opzcal_pali_mod As System.Windows.Forms.ComboBox
    Friend WithEvents Label178 As System.Windows.Forms.Label
    Friend WithEvents cb_opzcal_pali_rtr As System.Windows.Forms.ComboBox
    Friend WithEvents Label177 As System.Windows.Forms.Label
    Friend WithEvents cb_opzcal_pali_qst As System.Windows.Forms.ComboBox
    Friend WithEvents cb_opzCal_sism_aim As System.Windows.Forms.CheckBox
    Friend WithEvents cb_opzCal_sism_aic As System.Windows.Forms.CheckBox
    Friend WithEvents cb_opzCal_sism_smb As System.Windows.Forms.CheckBox
    Friend WithEvents cb_opzCal_sism_sml As System.Windows.Forms.CheckBox
    Friend WithEvents cb_opzCal_ruosis As System.Windows.Forms.CheckBox
    Friend WithEvents cb_opzcal_vermom_0cm As System.Windows.Forms.CheckBox
    Friend WithEvents cb_opzcal_vermom_0cv As System.Windows.Forms.CheckBox
    Friend WithEvents cb_opzcal_vermom_0fs As System.Windows.Forms.CheckBox
    Friend WithEvents Label205 As System.Windows.Forms.Label
    Friend WithEvents cmb_tercap_ind As System.Windows.Forms.ComboBox
    Friend WithEvents cb_tercap_att As System.Windows.Forms.CheckBox
    Friend WithEvents Dolmen3DToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_stb_lin_fr As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Menu_Ferro is written without a namespace, so it is found through the Imports above or in
    ''' the project's own namespace. Its handlers receive no events until an instance is assigned to
    ''' this field.
    ''' </summary>
    Friend WithEvents of_Menu_Ferro As Menu_Ferro

#Region "Variabili"
    ''' <summary>
    ''' None of these fields has an initializer. Numeric fields start at 0, and String fields and
    ''' reference-typed fields start as Nothing. A structure-typed field starts with every member at
    ''' its default value. Handlers that read them before any write see these defaults.
    ''' </summary>
    Private f_funatt As NumeroFunzione
    Private f_indat As Integer
    ''' <summary>
    ''' Declaring two names after one As gives both the type Double. The same holds for the paired
    ''' Integer fields on the next line.
    ''' </summary>
    Private f_d0, f_d1 As Double
    Private f_i0, f_i1 As Integer
    ''' <summary>
    ''' This String starts as Nothing, not as an empty string, so code reading it before any
    ''' assignment has to allow for Nothing.
    ''' </summary>
    Private f_str As String
    ''' <summary>
    ''' These two G2dPunto fields and the value and name beside them are class-level, so they keep
    ''' their contents from one event handler call to the next. Only code in this class can change
    ''' them.
    ''' </summary>
    Private f_pt As G2dPunto
    Private f_q_p As G2dPunto
    Private f_q_val As Double
    Private f_q_nom As String
    Private f_icon As Integer

    ''' <summary>
    ''' Dim at class level declares a Private field, so these five fields have the same access as
    ''' the Private fields above. Like the others, they start at 0.
    ''' </summary>
    Dim f_modfer_punfor As Integer
    Dim f_modfer_v1 As Integer
    Dim f_modfer_v2 As Integer
    ''' <summary>
    ''' The two Double fields keep the decimal precision of Double, while the three Integer fields
    ''' above them truncate any fractional value that is assigned to them with an explicit
    ''' conversion.
    ''' </summary>
    Dim f_modfer_xt As Double
    Dim f_modfer_yt As Double
#End Region

End Class
