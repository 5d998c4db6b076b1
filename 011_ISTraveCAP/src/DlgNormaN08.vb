Imports MideVan

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgNormaN08
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control sits in a WithEvents field. Assigning a new instance unhooks every
    ''' Handles-bound method from the old control and hooks it to the new one, so handlers always
    ''' follow the object currently stored in the field. Renaming a field means changing every
    ''' reference to that name in all partial parts of the class.
    ''' </summary>
    Private WithEvents c_bt_canc As System.Windows.Forms.Button
    ''' <summary>
    ''' Clicking a Button on a form shown with ShowDialog closes the form and returns that value to
    ''' the caller when the button's DialogResult property is anything but None. The field type
    ''' decides none of this, so c_bt_ok and c_bt_canc differ only through their property values and
    ''' the handlers bound to them, not through their declarations.
    ''' </summary>
    Private WithEvents c_bt_ok As System.Windows.Forms.Button
    ''' <summary>
    ''' A GroupBox is a container: controls placed in it are its children, so moving, hiding or
    ''' disabling the group moves, hides or disables all of them at once. Setting Enabled to False
    ''' on a group blocks input to every box inside it while each child's own Enabled value stays as
    ''' it was, and re-enabling the group restores them.
    ''' </summary>
    Private WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Private WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Declaration order has no effect on the form: Label3 comes before Label2 and Label1 here, yet
    ''' screen position, tab order and the container a control sits in come from its properties and
    ''' its parent, not from where its field appears. Reordering these lines changes nothing
    ''' visible.
    ''' </summary>
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents Label7 As System.Windows.Forms.Label
    Private WithEvents Label8 As System.Windows.Forms.Label
    Private WithEvents Label11 As System.Windows.Forms.Label
    Private WithEvents Label13 As System.Windows.Forms.Label
    Private WithEvents Label14 As System.Windows.Forms.Label
    ''' <summary>
    ''' The shared suffix with the TextBox c_cls_EseRaraComp_Sc is the only link between this Label
    ''' and that box. The declarations do not tie them, so renaming one leaves the other untouched,
    ''' and both must be kept in step by hand.
    ''' </summary>
    Private WithEvents c_labelcls_EseRaraComp_Sc As System.Windows.Forms.Label
    ''' <summary>
    ''' Visual Basic identifiers are case-insensitive, so this lower-case name already takes up
    ''' Label54: no other member of the class, in any partial part, may be declared as Label54.
    ''' </summary>
    Private WithEvents label54 As System.Windows.Forms.Label
    Private WithEvents c_labelcls_EseQPComp_Sc As System.Windows.Forms.Label
    ''' <summary>
    ''' Setting Checked from code raises CheckedChanged just as a user click does, but only when the
    ''' value actually changes: assigning True to a box that is already True raises nothing. Any
    ''' handler bound to this or another CheckBox here therefore also runs while values are loaded
    ''' from code, not just on user input.
    ''' </summary>
    Private WithEvents c_clstra_SpeMin5cm As System.Windows.Forms.CheckBox
    Private WithEvents c_labelcls_InizComp_Sc As System.Windows.Forms.Label
    Private WithEvents Label20 As System.Windows.Forms.Label
    Private WithEvents Label15 As System.Windows.Forms.Label
    Private WithEvents Label16 As System.Windows.Forms.Label
    Private WithEvents Label17 As System.Windows.Forms.Label
    Private WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Private WithEvents Label25 As System.Windows.Forms.Label
    Private WithEvents Label27 As System.Windows.Forms.Label
    ''' <summary>
    ''' This Label and the TextBox c_cav_fyk share the fyk suffix but are independent controls;
    ''' changing the box's Text leaves the Label's text as it is unless code copies it across.
    ''' </summary>
    Private WithEvents c_labelcav_fyk As System.Windows.Forms.Label
    Private WithEvents c_cav_incl As System.Windows.Forms.CheckBox
    Private WithEvents Label9 As System.Windows.Forms.Label
    Private WithEvents Label10 As System.Windows.Forms.Label
    Private WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Private WithEvents Label35 As System.Windows.Forms.Label
    ''' <summary>
    ''' SelectedIndex is -1 while no item is chosen, and SelectedItem is then Nothing, so code that
    ''' reads this box must handle that case before using the choice. Setting SelectedIndex from
    ''' code raises SelectedIndexChanged in the same way a choice made by the user does.
    ''' </summary>
    Private WithEvents c_perditeCome As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' A type from the imported MideVan namespace. Unlike CtrNumero1 it is Private, so only this
    ''' class can reach it.
    ''' </summary>
    Private WithEvents c_CtrGriPerdite As MideVan.CtrGriStringhe
    ''' <summary>
    ''' A ToolTip is a component, not a child control. Tip text is attached per control through this
    ''' one object, and a single instance serves the whole form.
    ''' </summary>
    Private WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Private WithEvents c_clstra_Ecome As System.Windows.Forms.CheckBox
    Private WithEvents Label43 As System.Windows.Forms.Label
    Private WithEvents c_fer_nute As System.Windows.Forms.CheckBox
    Private WithEvents Label44 As System.Windows.Forms.Label
    ''' <summary>
    ''' labelN breaks the Label-plus-number pattern of its neighbours but is the same plain Label
    ''' type, so the user cannot edit it and it cannot receive focus.
    ''' </summary>
    Private WithEvents labelN As System.Windows.Forms.Label
    Private WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents Label34 As System.Windows.Forms.Label
    Private WithEvents Label33 As System.Windows.Forms.Label
    ''' <summary>
    ''' With ThreeState left at its default of False, a CheckBox's CheckState holds only Checked or
    ''' Unchecked, so the Boolean Checked describes it fully; if ThreeState is turned on,
    ''' Indeterminate also reads as Checked = True.
    ''' </summary>
    Private WithEvents c_rckvariabile As System.Windows.Forms.CheckBox
    Private WithEvents c_clstra_EtaglioCome As System.Windows.Forms.CheckBox
    Private WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Private WithEvents Label45 As System.Windows.Forms.Label
    Private WithEvents Label46 As System.Windows.Forms.Label
    Private WithEvents Label47 As System.Windows.Forms.Label
    Private WithEvents c_labelcls_InizCom1_Sc As System.Windows.Forms.Label
    Private WithEvents c_labelClG_EseQPComp_Sc As System.Windows.Forms.Label
    Private WithEvents c_labelClG_EseRaraComp_Sc As System.Windows.Forms.Label
    Private WithEvents Label50 As System.Windows.Forms.Label
    Private WithEvents Label48 As System.Windows.Forms.Label
    Private WithEvents Label49 As System.Windows.Forms.Label
    Private WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A TextBox exposes its content only as a String in Text. Any number entered here, or in the
    ''' other TextBox fields, reaches a calculation only after an explicit conversion. That
    ''' conversion fails on text that is not a valid number in the culture it uses.
    ''' </summary>
    Private WithEvents c_clstra_rck As System.Windows.Forms.TextBox
    ''' <summary>
    ''' TextChanged fires on every keystroke, so a handler on this or any TextBox here sees text
    ''' while it is being typed: entering -3 passes through -, which is not a number. Any conversion
    ''' tied to that event has to cope with such partial input instead of assuming a finished value.
    ''' </summary>
    Private WithEvents c_freq_wd As System.Windows.Forms.TextBox
    Private WithEvents c_labelfreq_wd As System.Windows.Forms.Label
    Private WithEvents c_cls_fesFreqTraz_Sc As System.Windows.Forms.TextBox
    Private WithEvents c_labelcls_fesFreqTraz_Sc As System.Windows.Forms.Label
    Private WithEvents c_QP_wd As System.Windows.Forms.TextBox
    Private WithEvents c_labelQP_wd As System.Windows.Forms.Label
    Private WithEvents c_cls_fesQPTraz_Sc As System.Windows.Forms.TextBox
    Private WithEvents c_labelcls_fesQPTraz_Sc As System.Windows.Forms.Label
    Private WithEvents c_parzializzazione As System.Windows.Forms.CheckBox
    Private WithEvents c_clstra_gc As System.Windows.Forms.TextBox
    Private WithEvents c_clstra_fck As System.Windows.Forms.TextBox
    Private WithEvents c_clstra_fctm As System.Windows.Forms.TextBox
    Private WithEvents c_clstra_fcd As System.Windows.Forms.TextBox
    Private WithEvents c_clstra_fcm As System.Windows.Forms.TextBox
    ''' <summary>
    ''' These names form two matching sets: c_clstra_Ecome with c_clstra_Eauto and c_clstra_Eute,
    ''' and c_clstra_EtaglioCome with c_clstra_EtaglioAuto and c_clstra_EtaglioUte, each a CheckBox
    ''' plus two TextBoxes. Nothing in the declarations joins them; any link between a box's state
    ''' and the two fields comes from code in the class.
    ''' </summary>
    Private WithEvents c_clstra_Eauto As System.Windows.Forms.TextBox
    Private WithEvents c_clstra_Eute As System.Windows.Forms.TextBox
    Private WithEvents c_cls_EseQPComp_Sc As System.Windows.Forms.TextBox
    Private WithEvents c_cls_EseRaraComp_Sc As System.Windows.Forms.TextBox
    Private WithEvents c_cls_InizCom1_Sc As System.Windows.Forms.TextBox
    Private WithEvents c_rckmol As System.Windows.Forms.TextBox
    Private WithEvents c_clstra_EtaglioAuto As System.Windows.Forms.TextBox
    Private WithEvents c_cls_InizComp_Sc As System.Windows.Forms.TextBox
    Private WithEvents c_clstra_EtaglioUte As System.Windows.Forms.TextBox
    Private WithEvents c_fer_fyk As System.Windows.Forms.TextBox
    Private WithEvents c_fer_gs As System.Windows.Forms.TextBox
    Private WithEvents c_fer_ftk As System.Windows.Forms.TextBox
    Private WithEvents c_fer_k As System.Windows.Forms.TextBox
    Private WithEvents Label51 As System.Windows.Forms.Label
    Private WithEvents c_fer_fyd As System.Windows.Forms.TextBox
    Private WithEvents c_fer_fud As System.Windows.Forms.TextBox
    Private WithEvents Label52 As System.Windows.Forms.Label
    Private WithEvents c_fer_eud As System.Windows.Forms.TextBox
    Private WithEvents c_fer_eyd As System.Windows.Forms.TextBox
    Private WithEvents Label56 As System.Windows.Forms.Label
    Private WithEvents Label57 As System.Windows.Forms.Label
    Private WithEvents Label53 As System.Windows.Forms.Label
    Private WithEvents Label55 As System.Windows.Forms.Label
    ''' <summary>
    ''' Three TextBoxes end in _E: c_fer_E, c_clsget_E and c_cav_E. Each keeps its own Text, so a
    ''' value typed in one is never seen by the others unless code copies it.
    ''' </summary>
    Private WithEvents c_fer_E As System.Windows.Forms.TextBox
    Private WithEvents c_fer_euk As System.Windows.Forms.TextBox
    Private WithEvents Label58 As System.Windows.Forms.Label
    Private WithEvents Label59 As System.Windows.Forms.Label
    Private WithEvents c_fer_omogen As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Despite the c_ prefix it shares with the input fields, c_NOB450A is a Label: it displays
    ''' text but cannot be edited by the user, so any value it shows arrives through its Text
    ''' property.
    ''' </summary>
    Private WithEvents c_NOB450A As System.Windows.Forms.Label
    Private WithEvents c_clsget_rck As System.Windows.Forms.TextBox
    Private WithEvents c_clsget_E As System.Windows.Forms.TextBox
    ''' <summary>
    ''' c_ClG_EseRaraComp_Sc and c_cls_EseRaraComp_Sc differ in letters and not only in case, so
    ''' they are two separate members; the same holds for the ClG and cls forms of EseQPComp_Sc.
    ''' </summary>
    Private WithEvents c_ClG_EseRaraComp_Sc As System.Windows.Forms.TextBox
    Private WithEvents c_ClG_EseQPComp_Sc As System.Windows.Forms.TextBox
    Private WithEvents c_cav_gs As System.Windows.Forms.TextBox
    Private WithEvents c_cav_fptk As System.Windows.Forms.TextBox
    Private WithEvents c_cav_fyk As System.Windows.Forms.TextBox
    Private WithEvents Label60 As System.Windows.Forms.Label
    Private WithEvents c_cav_fyd As System.Windows.Forms.TextBox
    Private WithEvents c_fer_ftd As System.Windows.Forms.TextBox
    Private WithEvents Label61 As System.Windows.Forms.Label
    Private WithEvents c_cav_E As System.Windows.Forms.TextBox
    Private WithEvents Label62 As System.Windows.Forms.Label
    Private WithEvents Label26 As System.Windows.Forms.Label
    Private WithEvents Label63 As System.Windows.Forms.Label
    Private WithEvents c_cav_euk As System.Windows.Forms.TextBox
    Private WithEvents c_cav_ftd As System.Windows.Forms.TextBox
    Private WithEvents Label18 As System.Windows.Forms.Label
    Private WithEvents c_cav_eud As System.Windows.Forms.TextBox
    Private WithEvents Label21 As System.Windows.Forms.Label
    Private WithEvents Label22 As System.Windows.Forms.Label
    Private WithEvents Label64 As System.Windows.Forms.Label
    Private WithEvents Label65 As System.Windows.Forms.Label
    Private WithEvents c_cav_fud As System.Windows.Forms.TextBox
    Private WithEvents Label66 As System.Windows.Forms.Label
    Private WithEvents Label67 As System.Windows.Forms.Label
    Private WithEvents c_cav_eyd As System.Windows.Forms.TextBox
    Private WithEvents Label69 As System.Windows.Forms.Label
    Private WithEvents Label70 As System.Windows.Forms.Label
    Private WithEvents c_fer_sRa As System.Windows.Forms.TextBox
    Private WithEvents Label68 As System.Windows.Forms.Label
    Private WithEvents Label71 As System.Windows.Forms.Label
    Private WithEvents Label72 As System.Windows.Forms.Label
    Private WithEvents c_cav_sRa As System.Windows.Forms.TextBox
    Private WithEvents Label73 As System.Windows.Forms.Label
    Private WithEvents Label74 As System.Windows.Forms.Label
    Private WithEvents Label75 As System.Windows.Forms.Label
    Private WithEvents Label76 As System.Windows.Forms.Label
    Private WithEvents c_cav_ssi As System.Windows.Forms.TextBox
    Private WithEvents c_cav_svr As System.Windows.Forms.TextBox
    Private WithEvents Label77 As System.Windows.Forms.Label
    Private WithEvents Label80 As System.Windows.Forms.Label
    Private WithEvents Label79 As System.Windows.Forms.Label
    Private WithEvents c_cav_ssm As System.Windows.Forms.TextBox
    Private WithEvents Label19 As System.Windows.Forms.Label
    Private WithEvents Label78 As System.Windows.Forms.Label
    Private WithEvents c_coprinf As System.Windows.Forms.TextBox
    Private WithEvents c_coprsup As System.Windows.Forms.TextBox
    Private WithEvents Label24 As System.Windows.Forms.Label
    ''' <summary>
    ''' A TextBox keeps the text last entered even while hidden, disabled or ReadOnly, so switching
    ''' a box off does not clear what code will get when it reads Text.
    ''' </summary>
    Private WithEvents c_fiFluage As System.Windows.Forms.TextBox
    Private WithEvents Label30 As System.Windows.Forms.Label
    Private WithEvents Label31 As System.Windows.Forms.Label
    Private WithEvents Label28 As System.Windows.Forms.Label
    Private WithEvents Label29 As System.Windows.Forms.Label
    Private WithEvents c_epsCS As System.Windows.Forms.TextBox
    Private WithEvents c_cadRilas As System.Windows.Forms.TextBox
    Private WithEvents Label32 As System.Windows.Forms.Label
    Private WithEvents Label81 As System.Windows.Forms.Label
    Private WithEvents Label82 As System.Windows.Forms.Label
    Private WithEvents Label83 As System.Windows.Forms.Label
    Private WithEvents Label23 As System.Windows.Forms.Label
    Private WithEvents Label36 As System.Windows.Forms.Label
    Private WithEvents c_ro1000_cl1 As System.Windows.Forms.TextBox
    Private WithEvents Label39 As System.Windows.Forms.Label
    Private WithEvents Label38 As System.Windows.Forms.Label
    Private WithEvents Label37 As System.Windows.Forms.Label
    Private WithEvents c_clstra_ecu As System.Windows.Forms.TextBox
    Private WithEvents Label42 As System.Windows.Forms.Label
    Private WithEvents Label84 As System.Windows.Forms.Label
    Private WithEvents c_clstra_ec2 As System.Windows.Forms.TextBox
    Private WithEvents Label40 As System.Windows.Forms.Label
    Private WithEvents Label41 As System.Windows.Forms.Label
    Private WithEvents Label86 As System.Windows.Forms.Label
    Private WithEvents Label85 As System.Windows.Forms.Label
    ''' <summary>
    ''' With the default DropDown style a ComboBox also accepts typed text, so Text can hold a value
    ''' matching no item while SelectedIndex stays -1; only DropDownList limits the box to its
    ''' items. c_clsget_classe, declared two lines below, behaves the same way.
    ''' </summary>
    Private WithEvents c_clstra_classe As System.Windows.Forms.ComboBox
    Private WithEvents Label87 As System.Windows.Forms.Label
    Private WithEvents c_clsget_classe As System.Windows.Forms.ComboBox
    Private WithEvents c_cls_fesInizRareTraz_Sc As System.Windows.Forms.TextBox
    Private WithEvents c_labelcls_fesInizRareTraz_Sc As System.Windows.Forms.Label
    Private WithEvents c_cls_fesRareTraz_Sc As System.Windows.Forms.TextBox
    Private WithEvents c_labelcls_fesRareTraz_Sc As System.Windows.Forms.Label
    Private WithEvents c_cav_csi As System.Windows.Forms.TextBox
    Private WithEvents Label90 As System.Windows.Forms.Label
    Private WithEvents Label89 As System.Windows.Forms.Label
    Private WithEvents c_clstra_stff As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Controls inside a GroupBox have it as Parent and appear in its Controls collection; moving a
    ''' box to another group changes those, not the field, so the field still reaches the control
    ''' wherever it sits.
    ''' </summary>
    Private WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Private WithEvents Label91 As System.Windows.Forms.Label
    Private WithEvents Label92 As System.Windows.Forms.Label
    Private WithEvents Label93 As System.Windows.Forms.Label
    Private WithEvents Label94 As System.Windows.Forms.Label
    Private WithEvents c_cav_moltDc As System.Windows.Forms.TextBox
    Private WithEvents Label96 As System.Windows.Forms.Label
    Private WithEvents Label95 As System.Windows.Forms.Label
    Private WithEvents Label97 As System.Windows.Forms.Label
    ''' <summary>
    ''' Generic designer names like TextBox1 to TextBox4 carry no link to what the boxes hold. Only
    ''' the code that reads them shows their meaning.
    ''' </summary>
    Private WithEvents TextBox1 As System.Windows.Forms.TextBox
    Private WithEvents Label98 As System.Windows.Forms.Label
    ''' <summary>
    ''' TextBox2 is declared after TextBox4, and TextBox3 before both; as with the labels, the
    ''' numbers say nothing about screen order or about which box is read first.
    ''' </summary>
    Private WithEvents TextBox3 As System.Windows.Forms.TextBox
    Private WithEvents Label100 As System.Windows.Forms.Label
    Private WithEvents TextBox4 As System.Windows.Forms.TextBox
    Private WithEvents Label101 As System.Windows.Forms.Label
    Private WithEvents TextBox2 As System.Windows.Forms.TextBox
    Private WithEvents Label99 As System.Windows.Forms.Label
    Private WithEvents c_cav_usaSvr As System.Windows.Forms.CheckBox
    Private WithEvents c_classecavi2 As System.Windows.Forms.CheckBox
    Private WithEvents c_ro1000_cl2 As System.Windows.Forms.TextBox
    Private WithEvents Label102 As System.Windows.Forms.Label
    Private WithEvents c_attivaRiduzEC2 As System.Windows.Forms.CheckBox
    Private WithEvents c_ril_coefRid As System.Windows.Forms.TextBox
    Private WithEvents Label103 As System.Windows.Forms.Label
    Private WithEvents Label104 As System.Windows.Forms.Label
    Private WithEvents c_clstra_fctd As System.Windows.Forms.TextBox
    Private WithEvents Label106 As System.Windows.Forms.Label
    Private WithEvents c_clstra_fctk As System.Windows.Forms.TextBox
    Private WithEvents Label105 As System.Windows.Forms.Label
    Private WithEvents Label107 As System.Windows.Forms.Label
    Private WithEvents c_anc_automatico As System.Windows.Forms.CheckBox
    Private WithEvents Label108 As System.Windows.Forms.Label
    Private WithEvents c_anc_lpt0 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Unlike c_bt_ok and c_bt_canc this Button has no c_ prefix, but it is still a Private
    ''' WithEvents field, so its Click can be handled inside the class by a Handles clause naming
    ''' it.
    ''' </summary>
    Private WithEvents aiuto_tabClassi_c As System.Windows.Forms.Button
    Private WithEvents Label114 As System.Windows.Forms.Label
    Private WithEvents c_anc_fbpt As System.Windows.Forms.TextBox
    Private WithEvents c_anc_fbpd As System.Windows.Forms.TextBox
    Private WithEvents c_anc_lbpd As System.Windows.Forms.TextBox
    Private WithEvents Label110 As System.Windows.Forms.Label
    Private WithEvents Label109 As System.Windows.Forms.Label
    Private WithEvents Label116 As System.Windows.Forms.Label
    Private WithEvents c_anc_lpt2 As System.Windows.Forms.TextBox
    Private WithEvents Label115 As System.Windows.Forms.Label
    Private WithEvents c_anc_lpt1 As System.Windows.Forms.TextBox
    Private WithEvents c_clsget_fctk As System.Windows.Forms.TextBox
    Private WithEvents Label113 As System.Windows.Forms.Label
    Private WithEvents c_clsget_fctd As System.Windows.Forms.TextBox
    Private WithEvents Label112 As System.Windows.Forms.Label
    Private WithEvents c_clsget_fcd As System.Windows.Forms.TextBox
    Private WithEvents Label111 As System.Windows.Forms.Label
    Private WithEvents c_clsget_fck As System.Windows.Forms.TextBox
    Private WithEvents Label88 As System.Windows.Forms.Label
    Private WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Private WithEvents Label123 As System.Windows.Forms.Label
    Private WithEvents Label122 As System.Windows.Forms.Label
    Private WithEvents Label121 As System.Windows.Forms.Label
    Private WithEvents Label118 As System.Windows.Forms.Label
    ''' <summary>
    ''' The tb_ and ck_ prefixes on the fields from here on match their declared TextBox and
    ''' CheckBox types, while earlier fields use c_ for TextBoxes, CheckBoxes, Labels and ComboBoxes
    ''' alike.
    ''' </summary>
    Private WithEvents tb_tg2_Mz_trasl_tetavar As System.Windows.Forms.TextBox
    Private WithEvents Label124 As System.Windows.Forms.Label
    Private WithEvents ck_tg2_tetavariabile As System.Windows.Forms.CheckBox
    Private WithEvents tb_tg2_scabrezza_mu As System.Windows.Forms.TextBox
    Private WithEvents Label117 As System.Windows.Forms.Label
    Private WithEvents tb_tg2_scabrezza_c As System.Windows.Forms.TextBox
    Private WithEvents Label119 As System.Windows.Forms.Label
    Private WithEvents tb_tg2_Mz_trasl_tetafis As System.Windows.Forms.TextBox
    Private WithEvents Label120 As System.Windows.Forms.Label
    ''' <summary>
    ''' Every control field here is Private, so no other form can reach these boxes directly; any
    ''' value entered in them leaves the class only through its own members.
    ''' </summary>
    Private WithEvents tb_tg2_tetamax As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Class-level Const without a modifier is Private in Visual Basic, so only this class sees it.
    ''' Its value is fixed when compiled and copied into each place that uses it. It is typed
    ''' Double, so arithmetic with it is done in Double even when the other operand is an Integer:
    ''' for example 3 * MOLEPS gives 300.0, not the Integer 300.
    ''' </summary>
    Const MOLEPS As Double = 100
    ''' <summary>
    ''' Starts False, as every Boolean field does until assigned. Being Private, only code inside
    ''' this class can change it.
    ''' </summary>
    Private m_DisattivaEvento As Boolean

End Class
