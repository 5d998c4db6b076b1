Partial Class Sollecitazioni
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.c_posizione = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.c_piano = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.c_sesOper = New System.Windows.Forms.ComboBox
        Me.c_tipver09 = New System.Windows.Forms.TextBox
        Me.c_tipver08 = New System.Windows.Forms.TextBox
        Me.c_tipver07 = New System.Windows.Forms.TextBox
        Me.c_tipver06 = New System.Windows.Forms.TextBox
        Me.c_tipver05 = New System.Windows.Forms.TextBox
        Me.c_tipver04 = New System.Windows.Forms.TextBox
        Me.c_tipver03 = New System.Windows.Forms.TextBox
        Me.c_tipver02 = New System.Windows.Forms.TextBox
        Me.c_tipver01 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.c_tipver00 = New System.Windows.Forms.TextBox
        Me.c_selCas09 = New System.Windows.Forms.CheckBox
        Me.c_selCas08 = New System.Windows.Forms.CheckBox
        Me.c_selCas07 = New System.Windows.Forms.CheckBox
        Me.c_selCas06 = New System.Windows.Forms.CheckBox
        Me.c_selCas05 = New System.Windows.Forms.CheckBox
        Me.c_selCas04 = New System.Windows.Forms.CheckBox
        Me.c_selCas03 = New System.Windows.Forms.CheckBox
        Me.c_selCas02 = New System.Windows.Forms.CheckBox
        Me.c_selCas01 = New System.Windows.Forms.CheckBox
        Me.c_des09 = New System.Windows.Forms.TextBox
        Me.c_des08 = New System.Windows.Forms.TextBox
        Me.c_des07 = New System.Windows.Forms.TextBox
        Me.c_des06 = New System.Windows.Forms.TextBox
        Me.c_des05 = New System.Windows.Forms.TextBox
        Me.c_des04 = New System.Windows.Forms.TextBox
        Me.c_des03 = New System.Windows.Forms.TextBox
        Me.c_des02 = New System.Windows.Forms.TextBox
        Me.c_des01 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.c_des00 = New System.Windows.Forms.TextBox
        Me.c_Vscroll1 = New System.Windows.Forms.VScrollBar
        Me.c_indice09 = New System.Windows.Forms.Label
        Me.c_nses09 = New System.Windows.Forms.TextBox
        Me.c_nome09 = New System.Windows.Forms.TextBox
        Me.c_indice08 = New System.Windows.Forms.Label
        Me.c_nses08 = New System.Windows.Forms.TextBox
        Me.c_nome08 = New System.Windows.Forms.TextBox
        Me.c_indice07 = New System.Windows.Forms.Label
        Me.c_nses07 = New System.Windows.Forms.TextBox
        Me.c_nome07 = New System.Windows.Forms.TextBox
        Me.c_indice06 = New System.Windows.Forms.Label
        Me.c_nses06 = New System.Windows.Forms.TextBox
        Me.c_nome06 = New System.Windows.Forms.TextBox
        Me.c_indice05 = New System.Windows.Forms.Label
        Me.c_nses05 = New System.Windows.Forms.TextBox
        Me.c_nome05 = New System.Windows.Forms.TextBox
        Me.c_indice04 = New System.Windows.Forms.Label
        Me.c_nses04 = New System.Windows.Forms.TextBox
        Me.c_nome04 = New System.Windows.Forms.TextBox
        Me.c_indice03 = New System.Windows.Forms.Label
        Me.c_nses03 = New System.Windows.Forms.TextBox
        Me.c_nome03 = New System.Windows.Forms.TextBox
        Me.c_indice02 = New System.Windows.Forms.Label
        Me.c_nses02 = New System.Windows.Forms.TextBox
        Me.c_nome02 = New System.Windows.Forms.TextBox
        Me.c_indice01 = New System.Windows.Forms.Label
        Me.c_nses01 = New System.Windows.Forms.TextBox
        Me.c_nome01 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.c_indice00 = New System.Windows.Forms.Label
        Me.c_nses00 = New System.Windows.Forms.TextBox
        Me.c_nome00 = New System.Windows.Forms.TextBox
        Me.c_selCas00 = New System.Windows.Forms.CheckBox
        Me.c_nrocas = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.c_fx00 = New System.Windows.Forms.TextBox
        Me.c_Vscroll2 = New System.Windows.Forms.VScrollBar
        Me.c_rz09 = New System.Windows.Forms.TextBox
        Me.c_rz08 = New System.Windows.Forms.TextBox
        Me.c_rz07 = New System.Windows.Forms.TextBox
        Me.c_rz06 = New System.Windows.Forms.TextBox
        Me.c_rz05 = New System.Windows.Forms.TextBox
        Me.c_rz04 = New System.Windows.Forms.TextBox
        Me.c_rz03 = New System.Windows.Forms.TextBox
        Me.c_rz02 = New System.Windows.Forms.TextBox
        Me.c_rz01 = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.c_rz00 = New System.Windows.Forms.TextBox
        Me.c_ry09 = New System.Windows.Forms.TextBox
        Me.c_ry08 = New System.Windows.Forms.TextBox
        Me.c_ry07 = New System.Windows.Forms.TextBox
        Me.c_ry06 = New System.Windows.Forms.TextBox
        Me.c_ry05 = New System.Windows.Forms.TextBox
        Me.c_ry04 = New System.Windows.Forms.TextBox
        Me.c_ry03 = New System.Windows.Forms.TextBox
        Me.c_ry02 = New System.Windows.Forms.TextBox
        Me.c_ry01 = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.c_ry00 = New System.Windows.Forms.TextBox
        Me.c_rx09 = New System.Windows.Forms.TextBox
        Me.c_rx08 = New System.Windows.Forms.TextBox
        Me.c_rx07 = New System.Windows.Forms.TextBox
        Me.c_rx06 = New System.Windows.Forms.TextBox
        Me.c_rx05 = New System.Windows.Forms.TextBox
        Me.c_rx04 = New System.Windows.Forms.TextBox
        Me.c_rx03 = New System.Windows.Forms.TextBox
        Me.c_rx02 = New System.Windows.Forms.TextBox
        Me.c_rx01 = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.c_rx00 = New System.Windows.Forms.TextBox
        Me.c_fz09 = New System.Windows.Forms.TextBox
        Me.c_fz08 = New System.Windows.Forms.TextBox
        Me.c_fz07 = New System.Windows.Forms.TextBox
        Me.c_fz06 = New System.Windows.Forms.TextBox
        Me.c_fz05 = New System.Windows.Forms.TextBox
        Me.c_fz04 = New System.Windows.Forms.TextBox
        Me.c_fz03 = New System.Windows.Forms.TextBox
        Me.c_fz02 = New System.Windows.Forms.TextBox
        Me.c_fz01 = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.c_fz00 = New System.Windows.Forms.TextBox
        Me.c_fy09 = New System.Windows.Forms.TextBox
        Me.c_fy08 = New System.Windows.Forms.TextBox
        Me.c_fy07 = New System.Windows.Forms.TextBox
        Me.c_fy06 = New System.Windows.Forms.TextBox
        Me.c_fy05 = New System.Windows.Forms.TextBox
        Me.c_fy04 = New System.Windows.Forms.TextBox
        Me.c_fy03 = New System.Windows.Forms.TextBox
        Me.c_fy02 = New System.Windows.Forms.TextBox
        Me.c_fy01 = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.c_fy00 = New System.Windows.Forms.TextBox
        Me.c_fx09 = New System.Windows.Forms.TextBox
        Me.c_fx08 = New System.Windows.Forms.TextBox
        Me.c_fx07 = New System.Windows.Forms.TextBox
        Me.c_fx06 = New System.Windows.Forms.TextBox
        Me.c_fx05 = New System.Windows.Forms.TextBox
        Me.c_fx04 = New System.Windows.Forms.TextBox
        Me.c_fx03 = New System.Windows.Forms.TextBox
        Me.c_fx02 = New System.Windows.Forms.TextBox
        Me.c_fx01 = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.c_posiz09 = New System.Windows.Forms.TextBox
        Me.c_posiz08 = New System.Windows.Forms.TextBox
        Me.c_posiz07 = New System.Windows.Forms.TextBox
        Me.c_posiz06 = New System.Windows.Forms.TextBox
        Me.c_posiz05 = New System.Windows.Forms.TextBox
        Me.c_posiz04 = New System.Windows.Forms.TextBox
        Me.c_posiz03 = New System.Windows.Forms.TextBox
        Me.c_posiz02 = New System.Windows.Forms.TextBox
        Me.c_posiz01 = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.c_posiz00 = New System.Windows.Forms.TextBox
        Me.c_piano09 = New System.Windows.Forms.TextBox
        Me.c_piano08 = New System.Windows.Forms.TextBox
        Me.c_piano07 = New System.Windows.Forms.TextBox
        Me.c_piano06 = New System.Windows.Forms.TextBox
        Me.c_piano05 = New System.Windows.Forms.TextBox
        Me.c_piano04 = New System.Windows.Forms.TextBox
        Me.c_piano03 = New System.Windows.Forms.TextBox
        Me.c_piano02 = New System.Windows.Forms.TextBox
        Me.c_piano01 = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.c_piano00 = New System.Windows.Forms.TextBox
        Me.c_sessol09 = New System.Windows.Forms.TextBox
        Me.c_nomcas09 = New System.Windows.Forms.TextBox
        Me.c_sessol08 = New System.Windows.Forms.TextBox
        Me.c_nomcas08 = New System.Windows.Forms.TextBox
        Me.c_sessol07 = New System.Windows.Forms.TextBox
        Me.c_nomcas07 = New System.Windows.Forms.TextBox
        Me.c_sessol06 = New System.Windows.Forms.TextBox
        Me.c_nomcas06 = New System.Windows.Forms.TextBox
        Me.c_sessol05 = New System.Windows.Forms.TextBox
        Me.c_nomcas05 = New System.Windows.Forms.TextBox
        Me.c_sessol04 = New System.Windows.Forms.TextBox
        Me.c_nomcas04 = New System.Windows.Forms.TextBox
        Me.c_sessol03 = New System.Windows.Forms.TextBox
        Me.c_nomcas03 = New System.Windows.Forms.TextBox
        Me.c_sessol02 = New System.Windows.Forms.TextBox
        Me.c_nomcas02 = New System.Windows.Forms.TextBox
        Me.c_sessol01 = New System.Windows.Forms.TextBox
        Me.c_nomcas01 = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.c_sessol00 = New System.Windows.Forms.TextBox
        Me.c_nomcas00 = New System.Windows.Forms.TextBox
        Me.c_possol09 = New System.Windows.Forms.Label
        Me.c_possol08 = New System.Windows.Forms.Label
        Me.c_possol07 = New System.Windows.Forms.Label
        Me.c_possol06 = New System.Windows.Forms.Label
        Me.c_possol05 = New System.Windows.Forms.Label
        Me.c_possol04 = New System.Windows.Forms.Label
        Me.c_possol03 = New System.Windows.Forms.Label
        Me.c_possol02 = New System.Windows.Forms.Label
        Me.c_possol01 = New System.Windows.Forms.Label
        Me.c_possol00 = New System.Windows.Forms.Label
        Me.c_indsol09 = New System.Windows.Forms.Label
        Me.c_indsol08 = New System.Windows.Forms.Label
        Me.c_indsol07 = New System.Windows.Forms.Label
        Me.c_indsol06 = New System.Windows.Forms.Label
        Me.c_indsol05 = New System.Windows.Forms.Label
        Me.c_indsol04 = New System.Windows.Forms.Label
        Me.c_indsol03 = New System.Windows.Forms.Label
        Me.c_indsol02 = New System.Windows.Forms.Label
        Me.c_indsol01 = New System.Windows.Forms.Label
        Me.c_indsol00 = New System.Windows.Forms.Label
        Me.c_solsel = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.c_soltot = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.c_posizione)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.c_piano)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.c_sesOper)
        Me.Panel1.Controls.Add(Me.c_tipver09)
        Me.Panel1.Controls.Add(Me.c_tipver08)
        Me.Panel1.Controls.Add(Me.c_tipver07)
        Me.Panel1.Controls.Add(Me.c_tipver06)
        Me.Panel1.Controls.Add(Me.c_tipver05)
        Me.Panel1.Controls.Add(Me.c_tipver04)
        Me.Panel1.Controls.Add(Me.c_tipver03)
        Me.Panel1.Controls.Add(Me.c_tipver02)
        Me.Panel1.Controls.Add(Me.c_tipver01)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.c_tipver00)
        Me.Panel1.Controls.Add(Me.c_selCas09)
        Me.Panel1.Controls.Add(Me.c_selCas08)
        Me.Panel1.Controls.Add(Me.c_selCas07)
        Me.Panel1.Controls.Add(Me.c_selCas06)
        Me.Panel1.Controls.Add(Me.c_selCas05)
        Me.Panel1.Controls.Add(Me.c_selCas04)
        Me.Panel1.Controls.Add(Me.c_selCas03)
        Me.Panel1.Controls.Add(Me.c_selCas02)
        Me.Panel1.Controls.Add(Me.c_selCas01)
        Me.Panel1.Controls.Add(Me.c_des09)
        Me.Panel1.Controls.Add(Me.c_des08)
        Me.Panel1.Controls.Add(Me.c_des07)
        Me.Panel1.Controls.Add(Me.c_des06)
        Me.Panel1.Controls.Add(Me.c_des05)
        Me.Panel1.Controls.Add(Me.c_des04)
        Me.Panel1.Controls.Add(Me.c_des03)
        Me.Panel1.Controls.Add(Me.c_des02)
        Me.Panel1.Controls.Add(Me.c_des01)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.c_des00)
        Me.Panel1.Controls.Add(Me.c_Vscroll1)
        Me.Panel1.Controls.Add(Me.c_indice09)
        Me.Panel1.Controls.Add(Me.c_nses09)
        Me.Panel1.Controls.Add(Me.c_nome09)
        Me.Panel1.Controls.Add(Me.c_indice08)
        Me.Panel1.Controls.Add(Me.c_nses08)
        Me.Panel1.Controls.Add(Me.c_nome08)
        Me.Panel1.Controls.Add(Me.c_indice07)
        Me.Panel1.Controls.Add(Me.c_nses07)
        Me.Panel1.Controls.Add(Me.c_nome07)
        Me.Panel1.Controls.Add(Me.c_indice06)
        Me.Panel1.Controls.Add(Me.c_nses06)
        Me.Panel1.Controls.Add(Me.c_nome06)
        Me.Panel1.Controls.Add(Me.c_indice05)
        Me.Panel1.Controls.Add(Me.c_nses05)
        Me.Panel1.Controls.Add(Me.c_nome05)
        Me.Panel1.Controls.Add(Me.c_indice04)
        Me.Panel1.Controls.Add(Me.c_nses04)
        Me.Panel1.Controls.Add(Me.c_nome04)
        Me.Panel1.Controls.Add(Me.c_indice03)
        Me.Panel1.Controls.Add(Me.c_nses03)
        Me.Panel1.Controls.Add(Me.c_nome03)
        Me.Panel1.Controls.Add(Me.c_indice02)
        Me.Panel1.Controls.Add(Me.c_nses02)
        Me.Panel1.Controls.Add(Me.c_nome02)
        Me.Panel1.Controls.Add(Me.c_indice01)
        Me.Panel1.Controls.Add(Me.c_nses01)
        Me.Panel1.Controls.Add(Me.c_nome01)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.c_indice00)
        Me.Panel1.Controls.Add(Me.c_nses00)
        Me.Panel1.Controls.Add(Me.c_nome00)
        Me.Panel1.Controls.Add(Me.c_selCas00)
        Me.Panel1.Controls.Add(Me.c_nrocas)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(6, NRORIG_SLA)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(536, 318)
        Me.Panel1.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(378, 120)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(58, 13)
        Me.Label8.TabIndex = 190
        Me.Label8.Text = "Posizione :"
        '
        'c_posizione
        '
        Me.c_posizione.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_posizione.FormattingEnabled = True
        Me.c_posizione.Location = New System.Drawing.Point(440, 116)
        Me.c_posizione.Name = "c_posizione"
        Me.c_posizione.Size = New System.Drawing.Size(74, 21)
        Me.c_posizione.TabIndex = 189
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(378, 92)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 13)
        Me.Label7.TabIndex = 188
        Me.Label7.Text = "Piano :"
        '
        'c_piano
        '
        Me.c_piano.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_piano.FormattingEnabled = True
        Me.c_piano.Location = New System.Drawing.Point(440, 88)
        Me.c_piano.Name = "c_piano"
        Me.c_piano.Size = New System.Drawing.Size(74, 21)
        Me.c_piano.TabIndex = 187
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(378, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 13)
        Me.Label3.TabIndex = 186
        Me.Label3.Text = "Sestetto :"
        '
        'c_sesOper
        '
        Me.c_sesOper.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_sesOper.FormattingEnabled = True
        Me.c_sesOper.Location = New System.Drawing.Point(440, 58)
        Me.c_sesOper.Name = "c_sesOper"
        Me.c_sesOper.Size = New System.Drawing.Size(74, 21)
        Me.c_sesOper.TabIndex = 185
        '
        'c_tipver09
        '
        Me.c_tipver09.Location = New System.Drawing.Point(254, 276)
        Me.c_tipver09.Name = "c_tipver09"
        Me.c_tipver09.ReadOnly = True
        Me.c_tipver09.Size = New System.Drawing.Size(74, 20)
        Me.c_tipver09.TabIndex = 184
        Me.c_tipver09.Text = "1234567890"
        '
        'c_tipver08
        '
        Me.c_tipver08.Location = New System.Drawing.Point(254, 252)
        Me.c_tipver08.Name = "c_tipver08"
        Me.c_tipver08.ReadOnly = True
        Me.c_tipver08.Size = New System.Drawing.Size(74, 20)
        Me.c_tipver08.TabIndex = 183
        Me.c_tipver08.Text = "1234567890"
        '
        'c_tipver07
        '
        Me.c_tipver07.Location = New System.Drawing.Point(254, 228)
        Me.c_tipver07.Name = "c_tipver07"
        Me.c_tipver07.ReadOnly = True
        Me.c_tipver07.Size = New System.Drawing.Size(74, 20)
        Me.c_tipver07.TabIndex = 182
        Me.c_tipver07.Text = "1234567890"
        '
        'c_tipver06
        '
        Me.c_tipver06.Location = New System.Drawing.Point(254, 204)
        Me.c_tipver06.Name = "c_tipver06"
        Me.c_tipver06.ReadOnly = True
        Me.c_tipver06.Size = New System.Drawing.Size(74, 20)
        Me.c_tipver06.TabIndex = 181
        Me.c_tipver06.Text = "1234567890"
        '
        'c_tipver05
        '
        Me.c_tipver05.Location = New System.Drawing.Point(254, 180)
        Me.c_tipver05.Name = "c_tipver05"
        Me.c_tipver05.ReadOnly = True
        Me.c_tipver05.Size = New System.Drawing.Size(74, 20)
        Me.c_tipver05.TabIndex = 180
        Me.c_tipver05.Text = "1234567890"
        '
        'c_tipver04
        '
        Me.c_tipver04.Location = New System.Drawing.Point(254, 156)
        Me.c_tipver04.Name = "c_tipver04"
        Me.c_tipver04.ReadOnly = True
        Me.c_tipver04.Size = New System.Drawing.Size(74, 20)
        Me.c_tipver04.TabIndex = 179
        Me.c_tipver04.Text = "1234567890"
        '
        'c_tipver03
        '
        Me.c_tipver03.Location = New System.Drawing.Point(254, 132)
        Me.c_tipver03.Name = "c_tipver03"
        Me.c_tipver03.ReadOnly = True
        Me.c_tipver03.Size = New System.Drawing.Size(74, 20)
        Me.c_tipver03.TabIndex = 178
        Me.c_tipver03.Text = "1234567890"
        '
        'c_tipver02
        '
        Me.c_tipver02.Location = New System.Drawing.Point(254, 108)
        Me.c_tipver02.Name = "c_tipver02"
        Me.c_tipver02.ReadOnly = True
        Me.c_tipver02.Size = New System.Drawing.Size(74, 20)
        Me.c_tipver02.TabIndex = 177
        Me.c_tipver02.Text = "1234567890"
        '
        'c_tipver01
        '
        Me.c_tipver01.Location = New System.Drawing.Point(254, 84)
        Me.c_tipver01.Name = "c_tipver01"
        Me.c_tipver01.ReadOnly = True
        Me.c_tipver01.Size = New System.Drawing.Size(74, 20)
        Me.c_tipver01.TabIndex = 176
        Me.c_tipver01.Text = "1234567890"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(259, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 175
        Me.Label2.Text = "TIPO VER."
        '
        'c_tipver00
        '
        Me.c_tipver00.Location = New System.Drawing.Point(254, 60)
        Me.c_tipver00.Name = "c_tipver00"
        Me.c_tipver00.ReadOnly = True
        Me.c_tipver00.Size = New System.Drawing.Size(74, 20)
        Me.c_tipver00.TabIndex = 174
        Me.c_tipver00.Text = "1234567890"
        '
        'c_selCas09
        '
        Me.c_selCas09.AutoSize = True
        Me.c_selCas09.Location = New System.Drawing.Point(8, 280)
        Me.c_selCas09.Name = "c_selCas09"
        Me.c_selCas09.Size = New System.Drawing.Size(15, 14)
        Me.c_selCas09.TabIndex = 173
        Me.c_selCas09.UseVisualStyleBackColor = True
        '
        'c_selCas08
        '
        Me.c_selCas08.AutoSize = True
        Me.c_selCas08.Location = New System.Drawing.Point(8, 256)
        Me.c_selCas08.Name = "c_selCas08"
        Me.c_selCas08.Size = New System.Drawing.Size(15, 14)
        Me.c_selCas08.TabIndex = 172
        Me.c_selCas08.UseVisualStyleBackColor = True
        '
        'c_selCas07
        '
        Me.c_selCas07.AutoSize = True
        Me.c_selCas07.Location = New System.Drawing.Point(8, 232)
        Me.c_selCas07.Name = "c_selCas07"
        Me.c_selCas07.Size = New System.Drawing.Size(15, 14)
        Me.c_selCas07.TabIndex = 171
        Me.c_selCas07.UseVisualStyleBackColor = True
        '
        'c_selCas06
        '
        Me.c_selCas06.AutoSize = True
        Me.c_selCas06.Location = New System.Drawing.Point(8, 208)
        Me.c_selCas06.Name = "c_selCas06"
        Me.c_selCas06.Size = New System.Drawing.Size(15, 14)
        Me.c_selCas06.TabIndex = 170
        Me.c_selCas06.UseVisualStyleBackColor = True
        '
        'c_selCas05
        '
        Me.c_selCas05.AutoSize = True
        Me.c_selCas05.Location = New System.Drawing.Point(8, 184)
        Me.c_selCas05.Name = "c_selCas05"
        Me.c_selCas05.Size = New System.Drawing.Size(15, 14)
        Me.c_selCas05.TabIndex = 169
        Me.c_selCas05.UseVisualStyleBackColor = True
        '
        'c_selCas04
        '
        Me.c_selCas04.AutoSize = True
        Me.c_selCas04.Location = New System.Drawing.Point(8, 160)
        Me.c_selCas04.Name = "c_selCas04"
        Me.c_selCas04.Size = New System.Drawing.Size(15, 14)
        Me.c_selCas04.TabIndex = 168
        Me.c_selCas04.UseVisualStyleBackColor = True
        '
        'c_selCas03
        '
        Me.c_selCas03.AutoSize = True
        Me.c_selCas03.Location = New System.Drawing.Point(8, 136)
        Me.c_selCas03.Name = "c_selCas03"
        Me.c_selCas03.Size = New System.Drawing.Size(15, 14)
        Me.c_selCas03.TabIndex = 167
        Me.c_selCas03.UseVisualStyleBackColor = True
        '
        'c_selCas02
        '
        Me.c_selCas02.AutoSize = True
        Me.c_selCas02.Location = New System.Drawing.Point(8, 112)
        Me.c_selCas02.Name = "c_selCas02"
        Me.c_selCas02.Size = New System.Drawing.Size(15, 14)
        Me.c_selCas02.TabIndex = 166
        Me.c_selCas02.UseVisualStyleBackColor = True
        '
        'c_selCas01
        '
        Me.c_selCas01.AutoSize = True
        Me.c_selCas01.Location = New System.Drawing.Point(8, 88)
        Me.c_selCas01.Name = "c_selCas01"
        Me.c_selCas01.Size = New System.Drawing.Size(15, 14)
        Me.c_selCas01.TabIndex = 165
        Me.c_selCas01.UseVisualStyleBackColor = True
        '
        'c_des09
        '
        Me.c_des09.Location = New System.Drawing.Point(120, 276)
        Me.c_des09.Name = "c_des09"
        Me.c_des09.ReadOnly = True
        Me.c_des09.Size = New System.Drawing.Size(132, 20)
        Me.c_des09.TabIndex = 164
        '
        'c_des08
        '
        Me.c_des08.Location = New System.Drawing.Point(120, 252)
        Me.c_des08.Name = "c_des08"
        Me.c_des08.ReadOnly = True
        Me.c_des08.Size = New System.Drawing.Size(132, 20)
        Me.c_des08.TabIndex = 163
        '
        'c_des07
        '
        Me.c_des07.Location = New System.Drawing.Point(120, 228)
        Me.c_des07.Name = "c_des07"
        Me.c_des07.ReadOnly = True
        Me.c_des07.Size = New System.Drawing.Size(132, 20)
        Me.c_des07.TabIndex = 162
        '
        'c_des06
        '
        Me.c_des06.Location = New System.Drawing.Point(120, 204)
        Me.c_des06.Name = "c_des06"
        Me.c_des06.ReadOnly = True
        Me.c_des06.Size = New System.Drawing.Size(132, 20)
        Me.c_des06.TabIndex = 161
        '
        'c_des05
        '
        Me.c_des05.Location = New System.Drawing.Point(120, 180)
        Me.c_des05.Name = "c_des05"
        Me.c_des05.ReadOnly = True
        Me.c_des05.Size = New System.Drawing.Size(132, 20)
        Me.c_des05.TabIndex = 160
        '
        'c_des04
        '
        Me.c_des04.Location = New System.Drawing.Point(120, 156)
        Me.c_des04.Name = "c_des04"
        Me.c_des04.ReadOnly = True
        Me.c_des04.Size = New System.Drawing.Size(132, 20)
        Me.c_des04.TabIndex = 159
        '
        'c_des03
        '
        Me.c_des03.Location = New System.Drawing.Point(120, 132)
        Me.c_des03.Name = "c_des03"
        Me.c_des03.ReadOnly = True
        Me.c_des03.Size = New System.Drawing.Size(132, 20)
        Me.c_des03.TabIndex = 158
        '
        'c_des02
        '
        Me.c_des02.Location = New System.Drawing.Point(120, 108)
        Me.c_des02.Name = "c_des02"
        Me.c_des02.ReadOnly = True
        Me.c_des02.Size = New System.Drawing.Size(132, 20)
        Me.c_des02.TabIndex = 157
        '
        'c_des01
        '
        Me.c_des01.Location = New System.Drawing.Point(120, 84)
        Me.c_des01.Name = "c_des01"
        Me.c_des01.ReadOnly = True
        Me.c_des01.Size = New System.Drawing.Size(132, 20)
        Me.c_des01.TabIndex = 156
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(138, 46)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 13)
        Me.Label4.TabIndex = 155
        Me.Label4.Text = "DESCRIZIONE"
        '
        'c_des00
        '
        Me.c_des00.Location = New System.Drawing.Point(120, 60)
        Me.c_des00.Name = "c_des00"
        Me.c_des00.ReadOnly = True
        Me.c_des00.Size = New System.Drawing.Size(132, 20)
        Me.c_des00.TabIndex = 154
        Me.c_des00.Text = "12345678901234567890"
        '
        'c_Vscroll1
        '
        Me.c_Vscroll1.Location = New System.Drawing.Point(332, 62)
        Me.c_Vscroll1.Name = "c_Vscroll1"
        Me.c_Vscroll1.Size = New System.Drawing.Size(18, 234)
        Me.c_Vscroll1.TabIndex = 153
        '
        'c_indice09
        '
        Me.c_indice09.AutoSize = True
        Me.c_indice09.Location = New System.Drawing.Point(28, 280)
        Me.c_indice09.Name = "c_indice09"
        Me.c_indice09.Size = New System.Drawing.Size(13, 13)
        Me.c_indice09.TabIndex = 152
        Me.c_indice09.Text = "1"
        '
        'c_nses09
        '
        Me.c_nses09.Location = New System.Drawing.Point(92, 276)
        Me.c_nses09.Name = "c_nses09"
        Me.c_nses09.ReadOnly = True
        Me.c_nses09.Size = New System.Drawing.Size(24, 20)
        Me.c_nses09.TabIndex = 151
        '
        'c_nome09
        '
        Me.c_nome09.Location = New System.Drawing.Point(50, 276)
        Me.c_nome09.Name = "c_nome09"
        Me.c_nome09.ReadOnly = True
        Me.c_nome09.Size = New System.Drawing.Size(32, 20)
        Me.c_nome09.TabIndex = 150
        '
        'c_indice08
        '
        Me.c_indice08.AutoSize = True
        Me.c_indice08.Location = New System.Drawing.Point(28, 256)
        Me.c_indice08.Name = "c_indice08"
        Me.c_indice08.Size = New System.Drawing.Size(13, 13)
        Me.c_indice08.TabIndex = 149
        Me.c_indice08.Text = "1"
        '
        'c_nses08
        '
        Me.c_nses08.Location = New System.Drawing.Point(92, 252)
        Me.c_nses08.Name = "c_nses08"
        Me.c_nses08.ReadOnly = True
        Me.c_nses08.Size = New System.Drawing.Size(24, 20)
        Me.c_nses08.TabIndex = 148
        '
        'c_nome08
        '
        Me.c_nome08.Location = New System.Drawing.Point(50, 252)
        Me.c_nome08.Name = "c_nome08"
        Me.c_nome08.ReadOnly = True
        Me.c_nome08.Size = New System.Drawing.Size(32, 20)
        Me.c_nome08.TabIndex = 147
        '
        'c_indice07
        '
        Me.c_indice07.AutoSize = True
        Me.c_indice07.Location = New System.Drawing.Point(28, 232)
        Me.c_indice07.Name = "c_indice07"
        Me.c_indice07.Size = New System.Drawing.Size(13, 13)
        Me.c_indice07.TabIndex = 146
        Me.c_indice07.Text = "1"
        '
        'c_nses07
        '
        Me.c_nses07.Location = New System.Drawing.Point(92, 228)
        Me.c_nses07.Name = "c_nses07"
        Me.c_nses07.ReadOnly = True
        Me.c_nses07.Size = New System.Drawing.Size(24, 20)
        Me.c_nses07.TabIndex = 145
        '
        'c_nome07
        '
        Me.c_nome07.Location = New System.Drawing.Point(50, 228)
        Me.c_nome07.Name = "c_nome07"
        Me.c_nome07.ReadOnly = True
        Me.c_nome07.Size = New System.Drawing.Size(32, 20)
        Me.c_nome07.TabIndex = 144
        '
        'c_indice06
        '
        Me.c_indice06.AutoSize = True
        Me.c_indice06.Location = New System.Drawing.Point(28, 208)
        Me.c_indice06.Name = "c_indice06"
        Me.c_indice06.Size = New System.Drawing.Size(13, 13)
        Me.c_indice06.TabIndex = 143
        Me.c_indice06.Text = "1"
        '
        'c_nses06
        '
        Me.c_nses06.Location = New System.Drawing.Point(92, 204)
        Me.c_nses06.Name = "c_nses06"
        Me.c_nses06.ReadOnly = True
        Me.c_nses06.Size = New System.Drawing.Size(24, 20)
        Me.c_nses06.TabIndex = 142
        '
        'c_nome06
        '
        Me.c_nome06.Location = New System.Drawing.Point(50, 204)
        Me.c_nome06.Name = "c_nome06"
        Me.c_nome06.ReadOnly = True
        Me.c_nome06.Size = New System.Drawing.Size(32, 20)
        Me.c_nome06.TabIndex = 141
        '
        'c_indice05
        '
        Me.c_indice05.AutoSize = True
        Me.c_indice05.Location = New System.Drawing.Point(28, 184)
        Me.c_indice05.Name = "c_indice05"
        Me.c_indice05.Size = New System.Drawing.Size(13, 13)
        Me.c_indice05.TabIndex = 140
        Me.c_indice05.Text = "1"
        '
        'c_nses05
        '
        Me.c_nses05.Location = New System.Drawing.Point(92, 180)
        Me.c_nses05.Name = "c_nses05"
        Me.c_nses05.ReadOnly = True
        Me.c_nses05.Size = New System.Drawing.Size(24, 20)
        Me.c_nses05.TabIndex = 139
        '
        'c_nome05
        '
        Me.c_nome05.Location = New System.Drawing.Point(50, 180)
        Me.c_nome05.Name = "c_nome05"
        Me.c_nome05.ReadOnly = True
        Me.c_nome05.Size = New System.Drawing.Size(32, 20)
        Me.c_nome05.TabIndex = 138
        '
        'c_indice04
        '
        Me.c_indice04.AutoSize = True
        Me.c_indice04.Location = New System.Drawing.Point(28, 160)
        Me.c_indice04.Name = "c_indice04"
        Me.c_indice04.Size = New System.Drawing.Size(13, 13)
        Me.c_indice04.TabIndex = 137
        Me.c_indice04.Text = "1"
        '
        'c_nses04
        '
        Me.c_nses04.Location = New System.Drawing.Point(92, 156)
        Me.c_nses04.Name = "c_nses04"
        Me.c_nses04.ReadOnly = True
        Me.c_nses04.Size = New System.Drawing.Size(24, 20)
        Me.c_nses04.TabIndex = 136
        '
        'c_nome04
        '
        Me.c_nome04.Location = New System.Drawing.Point(50, 156)
        Me.c_nome04.Name = "c_nome04"
        Me.c_nome04.ReadOnly = True
        Me.c_nome04.Size = New System.Drawing.Size(32, 20)
        Me.c_nome04.TabIndex = 135
        '
        'c_indice03
        '
        Me.c_indice03.AutoSize = True
        Me.c_indice03.Location = New System.Drawing.Point(28, 136)
        Me.c_indice03.Name = "c_indice03"
        Me.c_indice03.Size = New System.Drawing.Size(13, 13)
        Me.c_indice03.TabIndex = 134
        Me.c_indice03.Text = "1"
        '
        'c_nses03
        '
        Me.c_nses03.Location = New System.Drawing.Point(92, 132)
        Me.c_nses03.Name = "c_nses03"
        Me.c_nses03.ReadOnly = True
        Me.c_nses03.Size = New System.Drawing.Size(24, 20)
        Me.c_nses03.TabIndex = 133
        '
        'c_nome03
        '
        Me.c_nome03.Location = New System.Drawing.Point(50, 132)
        Me.c_nome03.Name = "c_nome03"
        Me.c_nome03.ReadOnly = True
        Me.c_nome03.Size = New System.Drawing.Size(32, 20)
        Me.c_nome03.TabIndex = 132
        '
        'c_indice02
        '
        Me.c_indice02.AutoSize = True
        Me.c_indice02.Location = New System.Drawing.Point(28, 112)
        Me.c_indice02.Name = "c_indice02"
        Me.c_indice02.Size = New System.Drawing.Size(13, 13)
        Me.c_indice02.TabIndex = 131
        Me.c_indice02.Text = "1"
        '
        'c_nses02
        '
        Me.c_nses02.Location = New System.Drawing.Point(92, 108)
        Me.c_nses02.Name = "c_nses02"
        Me.c_nses02.ReadOnly = True
        Me.c_nses02.Size = New System.Drawing.Size(24, 20)
        Me.c_nses02.TabIndex = 130
        '
        'c_nome02
        '
        Me.c_nome02.Location = New System.Drawing.Point(50, 108)
        Me.c_nome02.Name = "c_nome02"
        Me.c_nome02.ReadOnly = True
        Me.c_nome02.Size = New System.Drawing.Size(32, 20)
        Me.c_nome02.TabIndex = 129
        '
        'c_indice01
        '
        Me.c_indice01.AutoSize = True
        Me.c_indice01.Location = New System.Drawing.Point(28, 88)
        Me.c_indice01.Name = "c_indice01"
        Me.c_indice01.Size = New System.Drawing.Size(13, 13)
        Me.c_indice01.TabIndex = 128
        Me.c_indice01.Text = "1"
        '
        'c_nses01
        '
        Me.c_nses01.Location = New System.Drawing.Point(92, 84)
        Me.c_nses01.Name = "c_nses01"
        Me.c_nses01.ReadOnly = True
        Me.c_nses01.Size = New System.Drawing.Size(24, 20)
        Me.c_nses01.TabIndex = 127
        '
        'c_nome01
        '
        Me.c_nome01.Location = New System.Drawing.Point(50, 84)
        Me.c_nome01.Name = "c_nome01"
        Me.c_nome01.ReadOnly = True
        Me.c_nome01.Size = New System.Drawing.Size(32, 20)
        Me.c_nome01.TabIndex = 126
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(91, 46)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(28, 13)
        Me.Label10.TabIndex = 125
        Me.Label10.Text = "SES"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(45, 46)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(39, 13)
        Me.Label9.TabIndex = 124
        Me.Label9.Text = "NOME"
        '
        'c_indice00
        '
        Me.c_indice00.AutoSize = True
        Me.c_indice00.Location = New System.Drawing.Point(28, 64)
        Me.c_indice00.Name = "c_indice00"
        Me.c_indice00.Size = New System.Drawing.Size(13, 13)
        Me.c_indice00.TabIndex = 123
        Me.c_indice00.Text = "1"
        '
        'c_nses00
        '
        Me.c_nses00.Location = New System.Drawing.Point(92, 60)
        Me.c_nses00.Name = "c_nses00"
        Me.c_nses00.ReadOnly = True
        Me.c_nses00.Size = New System.Drawing.Size(24, 20)
        Me.c_nses00.TabIndex = 122
        Me.c_nses00.Text = "12"
        '
        'c_nome00
        '
        Me.c_nome00.Location = New System.Drawing.Point(50, 60)
        Me.c_nome00.Name = "c_nome00"
        Me.c_nome00.ReadOnly = True
        Me.c_nome00.Size = New System.Drawing.Size(32, 20)
        Me.c_nome00.TabIndex = 121
        Me.c_nome00.Text = "102"
        '
        'c_selCas00
        '
        Me.c_selCas00.AutoSize = True
        Me.c_selCas00.Location = New System.Drawing.Point(8, 64)
        Me.c_selCas00.Name = "c_selCas00"
        Me.c_selCas00.Size = New System.Drawing.Size(15, 14)
        Me.c_selCas00.TabIndex = 4
        Me.c_selCas00.UseVisualStyleBackColor = True
        '
        'c_nrocas
        '
        Me.c_nrocas.Location = New System.Drawing.Point(72, 12)
        Me.c_nrocas.Name = "c_nrocas"
        Me.c_nrocas.ReadOnly = True
        Me.c_nrocas.Size = New System.Drawing.Size(78, 20)
        Me.c_nrocas.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(NRORIG_SLA, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Nro Casi :"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.c_fx00)
        Me.Panel2.Controls.Add(Me.c_Vscroll2)
        Me.Panel2.Controls.Add(Me.c_rz09)
        Me.Panel2.Controls.Add(Me.c_rz08)
        Me.Panel2.Controls.Add(Me.c_rz07)
        Me.Panel2.Controls.Add(Me.c_rz06)
        Me.Panel2.Controls.Add(Me.c_rz05)
        Me.Panel2.Controls.Add(Me.c_rz04)
        Me.Panel2.Controls.Add(Me.c_rz03)
        Me.Panel2.Controls.Add(Me.c_rz02)
        Me.Panel2.Controls.Add(Me.c_rz01)
        Me.Panel2.Controls.Add(Me.Label36)
        Me.Panel2.Controls.Add(Me.c_rz00)
        Me.Panel2.Controls.Add(Me.c_ry09)
        Me.Panel2.Controls.Add(Me.c_ry08)
        Me.Panel2.Controls.Add(Me.c_ry07)
        Me.Panel2.Controls.Add(Me.c_ry06)
        Me.Panel2.Controls.Add(Me.c_ry05)
        Me.Panel2.Controls.Add(Me.c_ry04)
        Me.Panel2.Controls.Add(Me.c_ry03)
        Me.Panel2.Controls.Add(Me.c_ry02)
        Me.Panel2.Controls.Add(Me.c_ry01)
        Me.Panel2.Controls.Add(Me.Label37)
        Me.Panel2.Controls.Add(Me.c_ry00)
        Me.Panel2.Controls.Add(Me.c_rx09)
        Me.Panel2.Controls.Add(Me.c_rx08)
        Me.Panel2.Controls.Add(Me.c_rx07)
        Me.Panel2.Controls.Add(Me.c_rx06)
        Me.Panel2.Controls.Add(Me.c_rx05)
        Me.Panel2.Controls.Add(Me.c_rx04)
        Me.Panel2.Controls.Add(Me.c_rx03)
        Me.Panel2.Controls.Add(Me.c_rx02)
        Me.Panel2.Controls.Add(Me.c_rx01)
        Me.Panel2.Controls.Add(Me.Label38)
        Me.Panel2.Controls.Add(Me.c_rx00)
        Me.Panel2.Controls.Add(Me.c_fz09)
        Me.Panel2.Controls.Add(Me.c_fz08)
        Me.Panel2.Controls.Add(Me.c_fz07)
        Me.Panel2.Controls.Add(Me.c_fz06)
        Me.Panel2.Controls.Add(Me.c_fz05)
        Me.Panel2.Controls.Add(Me.c_fz04)
        Me.Panel2.Controls.Add(Me.c_fz03)
        Me.Panel2.Controls.Add(Me.c_fz02)
        Me.Panel2.Controls.Add(Me.c_fz01)
        Me.Panel2.Controls.Add(Me.Label35)
        Me.Panel2.Controls.Add(Me.c_fz00)
        Me.Panel2.Controls.Add(Me.c_fy09)
        Me.Panel2.Controls.Add(Me.c_fy08)
        Me.Panel2.Controls.Add(Me.c_fy07)
        Me.Panel2.Controls.Add(Me.c_fy06)
        Me.Panel2.Controls.Add(Me.c_fy05)
        Me.Panel2.Controls.Add(Me.c_fy04)
        Me.Panel2.Controls.Add(Me.c_fy03)
        Me.Panel2.Controls.Add(Me.c_fy02)
        Me.Panel2.Controls.Add(Me.c_fy01)
        Me.Panel2.Controls.Add(Me.Label34)
        Me.Panel2.Controls.Add(Me.c_fy00)
        Me.Panel2.Controls.Add(Me.c_fx09)
        Me.Panel2.Controls.Add(Me.c_fx08)
        Me.Panel2.Controls.Add(Me.c_fx07)
        Me.Panel2.Controls.Add(Me.c_fx06)
        Me.Panel2.Controls.Add(Me.c_fx05)
        Me.Panel2.Controls.Add(Me.c_fx04)
        Me.Panel2.Controls.Add(Me.c_fx03)
        Me.Panel2.Controls.Add(Me.c_fx02)
        Me.Panel2.Controls.Add(Me.c_fx01)
        Me.Panel2.Controls.Add(Me.Label33)
        Me.Panel2.Controls.Add(Me.c_posiz09)
        Me.Panel2.Controls.Add(Me.c_posiz08)
        Me.Panel2.Controls.Add(Me.c_posiz07)
        Me.Panel2.Controls.Add(Me.c_posiz06)
        Me.Panel2.Controls.Add(Me.c_posiz05)
        Me.Panel2.Controls.Add(Me.c_posiz04)
        Me.Panel2.Controls.Add(Me.c_posiz03)
        Me.Panel2.Controls.Add(Me.c_posiz02)
        Me.Panel2.Controls.Add(Me.c_posiz01)
        Me.Panel2.Controls.Add(Me.Label32)
        Me.Panel2.Controls.Add(Me.c_posiz00)
        Me.Panel2.Controls.Add(Me.c_piano09)
        Me.Panel2.Controls.Add(Me.c_piano08)
        Me.Panel2.Controls.Add(Me.c_piano07)
        Me.Panel2.Controls.Add(Me.c_piano06)
        Me.Panel2.Controls.Add(Me.c_piano05)
        Me.Panel2.Controls.Add(Me.c_piano04)
        Me.Panel2.Controls.Add(Me.c_piano03)
        Me.Panel2.Controls.Add(Me.c_piano02)
        Me.Panel2.Controls.Add(Me.c_piano01)
        Me.Panel2.Controls.Add(Me.Label31)
        Me.Panel2.Controls.Add(Me.c_piano00)
        Me.Panel2.Controls.Add(Me.c_sessol09)
        Me.Panel2.Controls.Add(Me.c_nomcas09)
        Me.Panel2.Controls.Add(Me.c_sessol08)
        Me.Panel2.Controls.Add(Me.c_nomcas08)
        Me.Panel2.Controls.Add(Me.c_sessol07)
        Me.Panel2.Controls.Add(Me.c_nomcas07)
        Me.Panel2.Controls.Add(Me.c_sessol06)
        Me.Panel2.Controls.Add(Me.c_nomcas06)
        Me.Panel2.Controls.Add(Me.c_sessol05)
        Me.Panel2.Controls.Add(Me.c_nomcas05)
        Me.Panel2.Controls.Add(Me.c_sessol04)
        Me.Panel2.Controls.Add(Me.c_nomcas04)
        Me.Panel2.Controls.Add(Me.c_sessol03)
        Me.Panel2.Controls.Add(Me.c_nomcas03)
        Me.Panel2.Controls.Add(Me.c_sessol02)
        Me.Panel2.Controls.Add(Me.c_nomcas02)
        Me.Panel2.Controls.Add(Me.c_sessol01)
        Me.Panel2.Controls.Add(Me.c_nomcas01)
        Me.Panel2.Controls.Add(Me.Label29)
        Me.Panel2.Controls.Add(Me.Label30)
        Me.Panel2.Controls.Add(Me.c_sessol00)
        Me.Panel2.Controls.Add(Me.c_nomcas00)
        Me.Panel2.Controls.Add(Me.c_possol09)
        Me.Panel2.Controls.Add(Me.c_possol08)
        Me.Panel2.Controls.Add(Me.c_possol07)
        Me.Panel2.Controls.Add(Me.c_possol06)
        Me.Panel2.Controls.Add(Me.c_possol05)
        Me.Panel2.Controls.Add(Me.c_possol04)
        Me.Panel2.Controls.Add(Me.c_possol03)
        Me.Panel2.Controls.Add(Me.c_possol02)
        Me.Panel2.Controls.Add(Me.c_possol01)
        Me.Panel2.Controls.Add(Me.c_possol00)
        Me.Panel2.Controls.Add(Me.c_indsol09)
        Me.Panel2.Controls.Add(Me.c_indsol08)
        Me.Panel2.Controls.Add(Me.c_indsol07)
        Me.Panel2.Controls.Add(Me.c_indsol06)
        Me.Panel2.Controls.Add(Me.c_indsol05)
        Me.Panel2.Controls.Add(Me.c_indsol04)
        Me.Panel2.Controls.Add(Me.c_indsol03)
        Me.Panel2.Controls.Add(Me.c_indsol02)
        Me.Panel2.Controls.Add(Me.c_indsol01)
        Me.Panel2.Controls.Add(Me.c_indsol00)
        Me.Panel2.Controls.Add(Me.c_solsel)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.c_soltot)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Location = New System.Drawing.Point(6, 334)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(778, 316)
        Me.Panel2.TabIndex = 3
        '
        'c_fx00
        '
        Me.c_fx00.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_fx00.Location = New System.Drawing.Point(216, 58)
        Me.c_fx00.Name = "c_fx00"
        Me.c_fx00.ReadOnly = True
        Me.c_fx00.Size = New System.Drawing.Size(86, 20)
        Me.c_fx00.TabIndex = 217
        Me.c_fx00.Text = "-1000333.22"
        Me.c_fx00.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_Vscroll2
        '
        Me.c_Vscroll2.Location = New System.Drawing.Point(750, 58)
        Me.c_Vscroll2.Name = "c_Vscroll2"
        Me.c_Vscroll2.Size = New System.Drawing.Size(18, 234)
        Me.c_Vscroll2.TabIndex = 283
        '
        'c_rz09
        '
        Me.c_rz09.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_rz09.Location = New System.Drawing.Point(656, 274)
        Me.c_rz09.Name = "c_rz09"
        Me.c_rz09.ReadOnly = True
        Me.c_rz09.Size = New System.Drawing.Size(86, 20)
        Me.c_rz09.TabIndex = 282
        Me.c_rz09.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_rz08
        '
        Me.c_rz08.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_rz08.Location = New System.Drawing.Point(656, 250)
        Me.c_rz08.Name = "c_rz08"
        Me.c_rz08.ReadOnly = True
        Me.c_rz08.Size = New System.Drawing.Size(86, 20)
        Me.c_rz08.TabIndex = 281
        Me.c_rz08.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_rz07
        '
        Me.c_rz07.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_rz07.Location = New System.Drawing.Point(656, 226)
        Me.c_rz07.Name = "c_rz07"
        Me.c_rz07.ReadOnly = True
        Me.c_rz07.Size = New System.Drawing.Size(86, 20)
        Me.c_rz07.TabIndex = 280
        Me.c_rz07.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_rz06
        '
        Me.c_rz06.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_rz06.Location = New System.Drawing.Point(656, 202)
        Me.c_rz06.Name = "c_rz06"
        Me.c_rz06.ReadOnly = True
        Me.c_rz06.Size = New System.Drawing.Size(86, 20)
        Me.c_rz06.TabIndex = 279
        Me.c_rz06.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_rz05
        '
        Me.c_rz05.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_rz05.Location = New System.Drawing.Point(656, 178)
        Me.c_rz05.Name = "c_rz05"
        Me.c_rz05.ReadOnly = True
        Me.c_rz05.Size = New System.Drawing.Size(86, 20)
        Me.c_rz05.TabIndex = 278
        Me.c_rz05.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_rz04
        '
        Me.c_rz04.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_rz04.Location = New System.Drawing.Point(656, 154)
        Me.c_rz04.Name = "c_rz04"
        Me.c_rz04.ReadOnly = True
        Me.c_rz04.Size = New System.Drawing.Size(86, 20)
        Me.c_rz04.TabIndex = 277
        Me.c_rz04.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_rz03
        '
        Me.c_rz03.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_rz03.Location = New System.Drawing.Point(656, 130)
        Me.c_rz03.Name = "c_rz03"
        Me.c_rz03.ReadOnly = True
        Me.c_rz03.Size = New System.Drawing.Size(86, 20)
        Me.c_rz03.TabIndex = 276
        Me.c_rz03.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_rz02
        '
        Me.c_rz02.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_rz02.Location = New System.Drawing.Point(656, 106)
        Me.c_rz02.Name = "c_rz02"
        Me.c_rz02.ReadOnly = True
        Me.c_rz02.Size = New System.Drawing.Size(86, 20)
        Me.c_rz02.TabIndex = 275
        Me.c_rz02.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_rz01
        '
        Me.c_rz01.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_rz01.Location = New System.Drawing.Point(656, 82)
        Me.c_rz01.Name = "c_rz01"
        Me.c_rz01.ReadOnly = True
        Me.c_rz01.Size = New System.Drawing.Size(86, 20)
        Me.c_rz01.TabIndex = 274
        Me.c_rz01.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(658, 44)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(23, 13)
        Me.Label36.TabIndex = 273
        Me.Label36.Text = "MZ"
        '
        'c_rz00
        '
        Me.c_rz00.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_rz00.Location = New System.Drawing.Point(656, 58)
        Me.c_rz00.Name = "c_rz00"
        Me.c_rz00.ReadOnly = True
        Me.c_rz00.Size = New System.Drawing.Size(86, 20)
        Me.c_rz00.TabIndex = 272
        Me.c_rz00.Text = "15000333"
        Me.c_rz00.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_ry09
        '
        Me.c_ry09.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_ry09.Location = New System.Drawing.Point(568, 274)
        Me.c_ry09.Name = "c_ry09"
        Me.c_ry09.ReadOnly = True
        Me.c_ry09.Size = New System.Drawing.Size(86, 20)
        Me.c_ry09.TabIndex = 271
        Me.c_ry09.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_ry08
        '
        Me.c_ry08.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_ry08.Location = New System.Drawing.Point(568, 250)
        Me.c_ry08.Name = "c_ry08"
        Me.c_ry08.ReadOnly = True
        Me.c_ry08.Size = New System.Drawing.Size(86, 20)
        Me.c_ry08.TabIndex = 270
        Me.c_ry08.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_ry07
        '
        Me.c_ry07.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_ry07.Location = New System.Drawing.Point(568, 226)
        Me.c_ry07.Name = "c_ry07"
        Me.c_ry07.ReadOnly = True
        Me.c_ry07.Size = New System.Drawing.Size(86, 20)
        Me.c_ry07.TabIndex = 269
        Me.c_ry07.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_ry06
        '
        Me.c_ry06.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_ry06.Location = New System.Drawing.Point(568, 202)
        Me.c_ry06.Name = "c_ry06"
        Me.c_ry06.ReadOnly = True
        Me.c_ry06.Size = New System.Drawing.Size(86, 20)
        Me.c_ry06.TabIndex = 268
        Me.c_ry06.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_ry05
        '
        Me.c_ry05.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_ry05.Location = New System.Drawing.Point(568, 178)
        Me.c_ry05.Name = "c_ry05"
        Me.c_ry05.ReadOnly = True
        Me.c_ry05.Size = New System.Drawing.Size(86, 20)
        Me.c_ry05.TabIndex = 267
        Me.c_ry05.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_ry04
        '
        Me.c_ry04.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_ry04.Location = New System.Drawing.Point(568, 154)
        Me.c_ry04.Name = "c_ry04"
        Me.c_ry04.ReadOnly = True
        Me.c_ry04.Size = New System.Drawing.Size(86, 20)
        Me.c_ry04.TabIndex = 266
        Me.c_ry04.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_ry03
        '
        Me.c_ry03.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_ry03.Location = New System.Drawing.Point(568, 130)
        Me.c_ry03.Name = "c_ry03"
        Me.c_ry03.ReadOnly = True
        Me.c_ry03.Size = New System.Drawing.Size(86, 20)
        Me.c_ry03.TabIndex = 265
        Me.c_ry03.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_ry02
        '
        Me.c_ry02.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_ry02.Location = New System.Drawing.Point(568, 106)
        Me.c_ry02.Name = "c_ry02"
        Me.c_ry02.ReadOnly = True
        Me.c_ry02.Size = New System.Drawing.Size(86, 20)
        Me.c_ry02.TabIndex = 264
        Me.c_ry02.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_ry01
        '
        Me.c_ry01.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_ry01.Location = New System.Drawing.Point(568, 82)
        Me.c_ry01.Name = "c_ry01"
        Me.c_ry01.ReadOnly = True
        Me.c_ry01.Size = New System.Drawing.Size(86, 20)
        Me.c_ry01.TabIndex = 263
        Me.c_ry01.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(570, 44)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(23, 13)
        Me.Label37.TabIndex = 262
        Me.Label37.Text = "MY"
        '
        'c_ry00
        '
        Me.c_ry00.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_ry00.Location = New System.Drawing.Point(568, 58)
        Me.c_ry00.Name = "c_ry00"
        Me.c_ry00.ReadOnly = True
        Me.c_ry00.Size = New System.Drawing.Size(86, 20)
        Me.c_ry00.TabIndex = 261
        Me.c_ry00.Text = "15000333"
        Me.c_ry00.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_rx09
        '
        Me.c_rx09.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_rx09.Location = New System.Drawing.Point(480, 274)
        Me.c_rx09.Name = "c_rx09"
        Me.c_rx09.ReadOnly = True
        Me.c_rx09.Size = New System.Drawing.Size(86, 20)
        Me.c_rx09.TabIndex = 260
        Me.c_rx09.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_rx08
        '
        Me.c_rx08.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_rx08.Location = New System.Drawing.Point(480, 250)
        Me.c_rx08.Name = "c_rx08"
        Me.c_rx08.ReadOnly = True
        Me.c_rx08.Size = New System.Drawing.Size(86, 20)
        Me.c_rx08.TabIndex = 259
        Me.c_rx08.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_rx07
        '
        Me.c_rx07.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_rx07.Location = New System.Drawing.Point(480, 226)
        Me.c_rx07.Name = "c_rx07"
        Me.c_rx07.ReadOnly = True
        Me.c_rx07.Size = New System.Drawing.Size(86, 20)
        Me.c_rx07.TabIndex = 258
        Me.c_rx07.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_rx06
        '
        Me.c_rx06.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_rx06.Location = New System.Drawing.Point(480, 202)
        Me.c_rx06.Name = "c_rx06"
        Me.c_rx06.ReadOnly = True
        Me.c_rx06.Size = New System.Drawing.Size(86, 20)
        Me.c_rx06.TabIndex = 257
        Me.c_rx06.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_rx05
        '
        Me.c_rx05.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_rx05.Location = New System.Drawing.Point(480, 178)
        Me.c_rx05.Name = "c_rx05"
        Me.c_rx05.ReadOnly = True
        Me.c_rx05.Size = New System.Drawing.Size(86, 20)
        Me.c_rx05.TabIndex = 256
        Me.c_rx05.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_rx04
        '
        Me.c_rx04.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_rx04.Location = New System.Drawing.Point(480, 154)
        Me.c_rx04.Name = "c_rx04"
        Me.c_rx04.ReadOnly = True
        Me.c_rx04.Size = New System.Drawing.Size(86, 20)
        Me.c_rx04.TabIndex = 255
        Me.c_rx04.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_rx03
        '
        Me.c_rx03.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_rx03.Location = New System.Drawing.Point(480, 130)
        Me.c_rx03.Name = "c_rx03"
        Me.c_rx03.ReadOnly = True
        Me.c_rx03.Size = New System.Drawing.Size(86, 20)
        Me.c_rx03.TabIndex = 254
        Me.c_rx03.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_rx02
        '
        Me.c_rx02.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_rx02.Location = New System.Drawing.Point(480, 106)
        Me.c_rx02.Name = "c_rx02"
        Me.c_rx02.ReadOnly = True
        Me.c_rx02.Size = New System.Drawing.Size(86, 20)
        Me.c_rx02.TabIndex = 253
        Me.c_rx02.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_rx01
        '
        Me.c_rx01.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_rx01.Location = New System.Drawing.Point(480, 82)
        Me.c_rx01.Name = "c_rx01"
        Me.c_rx01.ReadOnly = True
        Me.c_rx01.Size = New System.Drawing.Size(86, 20)
        Me.c_rx01.TabIndex = 252
        Me.c_rx01.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(482, 44)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(55, 13)
        Me.Label38.TabIndex = 251
        Me.Label38.Text = "MX (TOR)"
        '
        'c_rx00
        '
        Me.c_rx00.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_rx00.Location = New System.Drawing.Point(480, 58)
        Me.c_rx00.Name = "c_rx00"
        Me.c_rx00.ReadOnly = True
        Me.c_rx00.Size = New System.Drawing.Size(86, 20)
        Me.c_rx00.TabIndex = 250
        Me.c_rx00.Text = "15000333"
        Me.c_rx00.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_fz09
        '
        Me.c_fz09.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_fz09.Location = New System.Drawing.Point(392, 274)
        Me.c_fz09.Name = "c_fz09"
        Me.c_fz09.ReadOnly = True
        Me.c_fz09.Size = New System.Drawing.Size(86, 20)
        Me.c_fz09.TabIndex = 249
        Me.c_fz09.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_fz08
        '
        Me.c_fz08.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_fz08.Location = New System.Drawing.Point(392, 250)
        Me.c_fz08.Name = "c_fz08"
        Me.c_fz08.ReadOnly = True
        Me.c_fz08.Size = New System.Drawing.Size(86, 20)
        Me.c_fz08.TabIndex = 248
        Me.c_fz08.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_fz07
        '
        Me.c_fz07.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_fz07.Location = New System.Drawing.Point(392, 226)
        Me.c_fz07.Name = "c_fz07"
        Me.c_fz07.ReadOnly = True
        Me.c_fz07.Size = New System.Drawing.Size(86, 20)
        Me.c_fz07.TabIndex = 247
        Me.c_fz07.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_fz06
        '
        Me.c_fz06.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_fz06.Location = New System.Drawing.Point(392, 202)
        Me.c_fz06.Name = "c_fz06"
        Me.c_fz06.ReadOnly = True
        Me.c_fz06.Size = New System.Drawing.Size(86, 20)
        Me.c_fz06.TabIndex = 246
        Me.c_fz06.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_fz05
        '
        Me.c_fz05.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_fz05.Location = New System.Drawing.Point(392, 178)
        Me.c_fz05.Name = "c_fz05"
        Me.c_fz05.ReadOnly = True
        Me.c_fz05.Size = New System.Drawing.Size(86, 20)
        Me.c_fz05.TabIndex = 245
        Me.c_fz05.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_fz04
        '
        Me.c_fz04.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_fz04.Location = New System.Drawing.Point(392, 154)
        Me.c_fz04.Name = "c_fz04"
        Me.c_fz04.ReadOnly = True
        Me.c_fz04.Size = New System.Drawing.Size(86, 20)
        Me.c_fz04.TabIndex = 244
        Me.c_fz04.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_fz03
        '
        Me.c_fz03.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_fz03.Location = New System.Drawing.Point(392, 130)
        Me.c_fz03.Name = "c_fz03"
        Me.c_fz03.ReadOnly = True
        Me.c_fz03.Size = New System.Drawing.Size(86, 20)
        Me.c_fz03.TabIndex = 243
        Me.c_fz03.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_fz02
        '
        Me.c_fz02.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_fz02.Location = New System.Drawing.Point(392, 106)
        Me.c_fz02.Name = "c_fz02"
        Me.c_fz02.ReadOnly = True
        Me.c_fz02.Size = New System.Drawing.Size(86, 20)
        Me.c_fz02.TabIndex = 242
        Me.c_fz02.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_fz01
        '
        Me.c_fz01.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_fz01.Location = New System.Drawing.Point(392, 82)
        Me.c_fz01.Name = "c_fz01"
        Me.c_fz01.ReadOnly = True
        Me.c_fz01.Size = New System.Drawing.Size(86, 20)
        Me.c_fz01.TabIndex = 241
        Me.c_fz01.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(394, 44)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(21, 13)
        Me.Label35.TabIndex = 240
        Me.Label35.Text = "TZ"
        '
        'c_fz00
        '
        Me.c_fz00.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_fz00.Location = New System.Drawing.Point(392, 58)
        Me.c_fz00.Name = "c_fz00"
        Me.c_fz00.ReadOnly = True
        Me.c_fz00.Size = New System.Drawing.Size(86, 20)
        Me.c_fz00.TabIndex = 239
        Me.c_fz00.Text = "15000333"
        Me.c_fz00.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_fy09
        '
        Me.c_fy09.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_fy09.Location = New System.Drawing.Point(304, 274)
        Me.c_fy09.Name = "c_fy09"
        Me.c_fy09.ReadOnly = True
        Me.c_fy09.Size = New System.Drawing.Size(86, 20)
        Me.c_fy09.TabIndex = 238
        Me.c_fy09.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_fy08
        '
        Me.c_fy08.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_fy08.Location = New System.Drawing.Point(304, 250)
        Me.c_fy08.Name = "c_fy08"
        Me.c_fy08.ReadOnly = True
        Me.c_fy08.Size = New System.Drawing.Size(86, 20)
        Me.c_fy08.TabIndex = 237
        Me.c_fy08.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_fy07
        '
        Me.c_fy07.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_fy07.Location = New System.Drawing.Point(304, 226)
        Me.c_fy07.Name = "c_fy07"
        Me.c_fy07.ReadOnly = True
        Me.c_fy07.Size = New System.Drawing.Size(86, 20)
        Me.c_fy07.TabIndex = 236
        Me.c_fy07.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_fy06
        '
        Me.c_fy06.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_fy06.Location = New System.Drawing.Point(304, 202)
        Me.c_fy06.Name = "c_fy06"
        Me.c_fy06.ReadOnly = True
        Me.c_fy06.Size = New System.Drawing.Size(86, 20)
        Me.c_fy06.TabIndex = 235
        Me.c_fy06.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_fy05
        '
        Me.c_fy05.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_fy05.Location = New System.Drawing.Point(304, 178)
        Me.c_fy05.Name = "c_fy05"
        Me.c_fy05.ReadOnly = True
        Me.c_fy05.Size = New System.Drawing.Size(86, 20)
        Me.c_fy05.TabIndex = 234
        Me.c_fy05.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_fy04
        '
        Me.c_fy04.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_fy04.Location = New System.Drawing.Point(304, 154)
        Me.c_fy04.Name = "c_fy04"
        Me.c_fy04.ReadOnly = True
        Me.c_fy04.Size = New System.Drawing.Size(86, 20)
        Me.c_fy04.TabIndex = 233
        Me.c_fy04.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_fy03
        '
        Me.c_fy03.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_fy03.Location = New System.Drawing.Point(304, 130)
        Me.c_fy03.Name = "c_fy03"
        Me.c_fy03.ReadOnly = True
        Me.c_fy03.Size = New System.Drawing.Size(86, 20)
        Me.c_fy03.TabIndex = 232
        Me.c_fy03.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_fy02
        '
        Me.c_fy02.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_fy02.Location = New System.Drawing.Point(304, 106)
        Me.c_fy02.Name = "c_fy02"
        Me.c_fy02.ReadOnly = True
        Me.c_fy02.Size = New System.Drawing.Size(86, 20)
        Me.c_fy02.TabIndex = 231
        Me.c_fy02.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_fy01
        '
        Me.c_fy01.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_fy01.Location = New System.Drawing.Point(304, 82)
        Me.c_fy01.Name = "c_fy01"
        Me.c_fy01.ReadOnly = True
        Me.c_fy01.Size = New System.Drawing.Size(86, 20)
        Me.c_fy01.TabIndex = 230
        Me.c_fy01.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(306, 44)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(21, 13)
        Me.Label34.TabIndex = 229
        Me.Label34.Text = "TY"
        '
        'c_fy00
        '
        Me.c_fy00.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_fy00.Location = New System.Drawing.Point(304, 58)
        Me.c_fy00.Name = "c_fy00"
        Me.c_fy00.ReadOnly = True
        Me.c_fy00.Size = New System.Drawing.Size(86, 20)
        Me.c_fy00.TabIndex = 228
        Me.c_fy00.Text = "15000333"
        Me.c_fy00.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_fx09
        '
        Me.c_fx09.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_fx09.Location = New System.Drawing.Point(216, 274)
        Me.c_fx09.Name = "c_fx09"
        Me.c_fx09.ReadOnly = True
        Me.c_fx09.Size = New System.Drawing.Size(86, 20)
        Me.c_fx09.TabIndex = 227
        Me.c_fx09.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_fx08
        '
        Me.c_fx08.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_fx08.Location = New System.Drawing.Point(216, 250)
        Me.c_fx08.Name = "c_fx08"
        Me.c_fx08.ReadOnly = True
        Me.c_fx08.Size = New System.Drawing.Size(86, 20)
        Me.c_fx08.TabIndex = 226
        Me.c_fx08.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_fx07
        '
        Me.c_fx07.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_fx07.Location = New System.Drawing.Point(216, 226)
        Me.c_fx07.Name = "c_fx07"
        Me.c_fx07.ReadOnly = True
        Me.c_fx07.Size = New System.Drawing.Size(86, 20)
        Me.c_fx07.TabIndex = 225
        Me.c_fx07.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_fx06
        '
        Me.c_fx06.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_fx06.Location = New System.Drawing.Point(216, 202)
        Me.c_fx06.Name = "c_fx06"
        Me.c_fx06.ReadOnly = True
        Me.c_fx06.Size = New System.Drawing.Size(86, 20)
        Me.c_fx06.TabIndex = 224
        Me.c_fx06.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_fx05
        '
        Me.c_fx05.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_fx05.Location = New System.Drawing.Point(216, 178)
        Me.c_fx05.Name = "c_fx05"
        Me.c_fx05.ReadOnly = True
        Me.c_fx05.Size = New System.Drawing.Size(86, 20)
        Me.c_fx05.TabIndex = 223
        Me.c_fx05.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_fx04
        '
        Me.c_fx04.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_fx04.Location = New System.Drawing.Point(216, 154)
        Me.c_fx04.Name = "c_fx04"
        Me.c_fx04.ReadOnly = True
        Me.c_fx04.Size = New System.Drawing.Size(86, 20)
        Me.c_fx04.TabIndex = 222
        Me.c_fx04.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_fx03
        '
        Me.c_fx03.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_fx03.Location = New System.Drawing.Point(216, 130)
        Me.c_fx03.Name = "c_fx03"
        Me.c_fx03.ReadOnly = True
        Me.c_fx03.Size = New System.Drawing.Size(86, 20)
        Me.c_fx03.TabIndex = 221
        Me.c_fx03.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_fx02
        '
        Me.c_fx02.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_fx02.Location = New System.Drawing.Point(216, 106)
        Me.c_fx02.Name = "c_fx02"
        Me.c_fx02.ReadOnly = True
        Me.c_fx02.Size = New System.Drawing.Size(86, 20)
        Me.c_fx02.TabIndex = 220
        Me.c_fx02.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c_fx01
        '
        Me.c_fx01.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_fx01.Location = New System.Drawing.Point(216, 82)
        Me.c_fx01.Name = "c_fx01"
        Me.c_fx01.ReadOnly = True
        Me.c_fx01.Size = New System.Drawing.Size(86, 20)
        Me.c_fx01.TabIndex = 219
        Me.c_fx01.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(218, 44)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(31, 13)
        Me.Label33.TabIndex = 218
        Me.Label33.Text = "NOR"
        '
        'c_posiz09
        '
        Me.c_posiz09.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_posiz09.Location = New System.Drawing.Point(176, 274)
        Me.c_posiz09.Name = "c_posiz09"
        Me.c_posiz09.ReadOnly = True
        Me.c_posiz09.Size = New System.Drawing.Size(24, 20)
        Me.c_posiz09.TabIndex = 216
        '
        'c_posiz08
        '
        Me.c_posiz08.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_posiz08.Location = New System.Drawing.Point(176, 250)
        Me.c_posiz08.Name = "c_posiz08"
        Me.c_posiz08.ReadOnly = True
        Me.c_posiz08.Size = New System.Drawing.Size(24, 20)
        Me.c_posiz08.TabIndex = 215
        '
        'c_posiz07
        '
        Me.c_posiz07.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_posiz07.Location = New System.Drawing.Point(176, 226)
        Me.c_posiz07.Name = "c_posiz07"
        Me.c_posiz07.ReadOnly = True
        Me.c_posiz07.Size = New System.Drawing.Size(24, 20)
        Me.c_posiz07.TabIndex = 214
        '
        'c_posiz06
        '
        Me.c_posiz06.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_posiz06.Location = New System.Drawing.Point(176, 202)
        Me.c_posiz06.Name = "c_posiz06"
        Me.c_posiz06.ReadOnly = True
        Me.c_posiz06.Size = New System.Drawing.Size(24, 20)
        Me.c_posiz06.TabIndex = 213
        '
        'c_posiz05
        '
        Me.c_posiz05.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_posiz05.Location = New System.Drawing.Point(176, 178)
        Me.c_posiz05.Name = "c_posiz05"
        Me.c_posiz05.ReadOnly = True
        Me.c_posiz05.Size = New System.Drawing.Size(24, 20)
        Me.c_posiz05.TabIndex = 212
        '
        'c_posiz04
        '
        Me.c_posiz04.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_posiz04.Location = New System.Drawing.Point(176, 154)
        Me.c_posiz04.Name = "c_posiz04"
        Me.c_posiz04.ReadOnly = True
        Me.c_posiz04.Size = New System.Drawing.Size(24, 20)
        Me.c_posiz04.TabIndex = 211
        '
        'c_posiz03
        '
        Me.c_posiz03.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_posiz03.Location = New System.Drawing.Point(176, 130)
        Me.c_posiz03.Name = "c_posiz03"
        Me.c_posiz03.ReadOnly = True
        Me.c_posiz03.Size = New System.Drawing.Size(24, 20)
        Me.c_posiz03.TabIndex = 210
        '
        'c_posiz02
        '
        Me.c_posiz02.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_posiz02.Location = New System.Drawing.Point(176, 106)
        Me.c_posiz02.Name = "c_posiz02"
        Me.c_posiz02.ReadOnly = True
        Me.c_posiz02.Size = New System.Drawing.Size(24, 20)
        Me.c_posiz02.TabIndex = 209
        '
        'c_posiz01
        '
        Me.c_posiz01.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_posiz01.Location = New System.Drawing.Point(176, 82)
        Me.c_posiz01.Name = "c_posiz01"
        Me.c_posiz01.ReadOnly = True
        Me.c_posiz01.Size = New System.Drawing.Size(24, 20)
        Me.c_posiz01.TabIndex = 208
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(170, 44)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(42, 13)
        Me.Label32.TabIndex = 207
        Me.Label32.Text = "POSIZ."
        '
        'c_posiz00
        '
        Me.c_posiz00.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_posiz00.Location = New System.Drawing.Point(176, 58)
        Me.c_posiz00.Name = "c_posiz00"
        Me.c_posiz00.ReadOnly = True
        Me.c_posiz00.Size = New System.Drawing.Size(24, 20)
        Me.c_posiz00.TabIndex = 206
        Me.c_posiz00.Text = "INT"
        '
        'c_piano09
        '
        Me.c_piano09.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_piano09.Location = New System.Drawing.Point(134, 274)
        Me.c_piano09.Name = "c_piano09"
        Me.c_piano09.ReadOnly = True
        Me.c_piano09.Size = New System.Drawing.Size(24, 20)
        Me.c_piano09.TabIndex = 205
        '
        'c_piano08
        '
        Me.c_piano08.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_piano08.Location = New System.Drawing.Point(134, 250)
        Me.c_piano08.Name = "c_piano08"
        Me.c_piano08.ReadOnly = True
        Me.c_piano08.Size = New System.Drawing.Size(24, 20)
        Me.c_piano08.TabIndex = 204
        '
        'c_piano07
        '
        Me.c_piano07.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_piano07.Location = New System.Drawing.Point(134, 226)
        Me.c_piano07.Name = "c_piano07"
        Me.c_piano07.ReadOnly = True
        Me.c_piano07.Size = New System.Drawing.Size(24, 20)
        Me.c_piano07.TabIndex = 203
        '
        'c_piano06
        '
        Me.c_piano06.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_piano06.Location = New System.Drawing.Point(134, 202)
        Me.c_piano06.Name = "c_piano06"
        Me.c_piano06.ReadOnly = True
        Me.c_piano06.Size = New System.Drawing.Size(24, 20)
        Me.c_piano06.TabIndex = 202
        '
        'c_piano05
        '
        Me.c_piano05.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_piano05.Location = New System.Drawing.Point(134, 178)
        Me.c_piano05.Name = "c_piano05"
        Me.c_piano05.ReadOnly = True
        Me.c_piano05.Size = New System.Drawing.Size(24, 20)
        Me.c_piano05.TabIndex = 201
        '
        'c_piano04
        '
        Me.c_piano04.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_piano04.Location = New System.Drawing.Point(134, 154)
        Me.c_piano04.Name = "c_piano04"
        Me.c_piano04.ReadOnly = True
        Me.c_piano04.Size = New System.Drawing.Size(24, 20)
        Me.c_piano04.TabIndex = 200
        '
        'c_piano03
        '
        Me.c_piano03.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_piano03.Location = New System.Drawing.Point(134, 130)
        Me.c_piano03.Name = "c_piano03"
        Me.c_piano03.ReadOnly = True
        Me.c_piano03.Size = New System.Drawing.Size(24, 20)
        Me.c_piano03.TabIndex = 199
        '
        'c_piano02
        '
        Me.c_piano02.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_piano02.Location = New System.Drawing.Point(134, 106)
        Me.c_piano02.Name = "c_piano02"
        Me.c_piano02.ReadOnly = True
        Me.c_piano02.Size = New System.Drawing.Size(24, 20)
        Me.c_piano02.TabIndex = 198
        '
        'c_piano01
        '
        Me.c_piano01.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_piano01.Location = New System.Drawing.Point(134, 82)
        Me.c_piano01.Name = "c_piano01"
        Me.c_piano01.ReadOnly = True
        Me.c_piano01.Size = New System.Drawing.Size(24, 20)
        Me.c_piano01.TabIndex = 197
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(128, 44)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(40, 13)
        Me.Label31.TabIndex = 196
        Me.Label31.Text = "PIANO"
        '
        'c_piano00
        '
        Me.c_piano00.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_piano00.Location = New System.Drawing.Point(134, 58)
        Me.c_piano00.Name = "c_piano00"
        Me.c_piano00.ReadOnly = True
        Me.c_piano00.Size = New System.Drawing.Size(24, 20)
        Me.c_piano00.TabIndex = 195
        Me.c_piano00.Text = "12"
        '
        'c_sessol09
        '
        Me.c_sessol09.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_sessol09.Location = New System.Drawing.Point(98, 274)
        Me.c_sessol09.Name = "c_sessol09"
        Me.c_sessol09.ReadOnly = True
        Me.c_sessol09.Size = New System.Drawing.Size(24, 20)
        Me.c_sessol09.TabIndex = 194
        '
        'c_nomcas09
        '
        Me.c_nomcas09.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nomcas09.Location = New System.Drawing.Point(56, 274)
        Me.c_nomcas09.Name = "c_nomcas09"
        Me.c_nomcas09.ReadOnly = True
        Me.c_nomcas09.Size = New System.Drawing.Size(32, 20)
        Me.c_nomcas09.TabIndex = 193
        '
        'c_sessol08
        '
        Me.c_sessol08.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_sessol08.Location = New System.Drawing.Point(98, 250)
        Me.c_sessol08.Name = "c_sessol08"
        Me.c_sessol08.ReadOnly = True
        Me.c_sessol08.Size = New System.Drawing.Size(24, 20)
        Me.c_sessol08.TabIndex = 192
        '
        'c_nomcas08
        '
        Me.c_nomcas08.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nomcas08.Location = New System.Drawing.Point(56, 250)
        Me.c_nomcas08.Name = "c_nomcas08"
        Me.c_nomcas08.ReadOnly = True
        Me.c_nomcas08.Size = New System.Drawing.Size(32, 20)
        Me.c_nomcas08.TabIndex = 191
        '
        'c_sessol07
        '
        Me.c_sessol07.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_sessol07.Location = New System.Drawing.Point(98, 226)
        Me.c_sessol07.Name = "c_sessol07"
        Me.c_sessol07.ReadOnly = True
        Me.c_sessol07.Size = New System.Drawing.Size(24, 20)
        Me.c_sessol07.TabIndex = 190
        '
        'c_nomcas07
        '
        Me.c_nomcas07.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nomcas07.Location = New System.Drawing.Point(56, 226)
        Me.c_nomcas07.Name = "c_nomcas07"
        Me.c_nomcas07.ReadOnly = True
        Me.c_nomcas07.Size = New System.Drawing.Size(32, 20)
        Me.c_nomcas07.TabIndex = 189
        '
        'c_sessol06
        '
        Me.c_sessol06.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_sessol06.Location = New System.Drawing.Point(98, 202)
        Me.c_sessol06.Name = "c_sessol06"
        Me.c_sessol06.ReadOnly = True
        Me.c_sessol06.Size = New System.Drawing.Size(24, 20)
        Me.c_sessol06.TabIndex = 188
        '
        'c_nomcas06
        '
        Me.c_nomcas06.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nomcas06.Location = New System.Drawing.Point(56, 202)
        Me.c_nomcas06.Name = "c_nomcas06"
        Me.c_nomcas06.ReadOnly = True
        Me.c_nomcas06.Size = New System.Drawing.Size(32, 20)
        Me.c_nomcas06.TabIndex = 187
        '
        'c_sessol05
        '
        Me.c_sessol05.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_sessol05.Location = New System.Drawing.Point(98, 178)
        Me.c_sessol05.Name = "c_sessol05"
        Me.c_sessol05.ReadOnly = True
        Me.c_sessol05.Size = New System.Drawing.Size(24, 20)
        Me.c_sessol05.TabIndex = 186
        '
        'c_nomcas05
        '
        Me.c_nomcas05.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nomcas05.Location = New System.Drawing.Point(56, 178)
        Me.c_nomcas05.Name = "c_nomcas05"
        Me.c_nomcas05.ReadOnly = True
        Me.c_nomcas05.Size = New System.Drawing.Size(32, 20)
        Me.c_nomcas05.TabIndex = 185
        '
        'c_sessol04
        '
        Me.c_sessol04.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_sessol04.Location = New System.Drawing.Point(98, 154)
        Me.c_sessol04.Name = "c_sessol04"
        Me.c_sessol04.ReadOnly = True
        Me.c_sessol04.Size = New System.Drawing.Size(24, 20)
        Me.c_sessol04.TabIndex = 184
        '
        'c_nomcas04
        '
        Me.c_nomcas04.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nomcas04.Location = New System.Drawing.Point(56, 154)
        Me.c_nomcas04.Name = "c_nomcas04"
        Me.c_nomcas04.ReadOnly = True
        Me.c_nomcas04.Size = New System.Drawing.Size(32, 20)
        Me.c_nomcas04.TabIndex = 183
        '
        'c_sessol03
        '
        Me.c_sessol03.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_sessol03.Location = New System.Drawing.Point(98, 130)
        Me.c_sessol03.Name = "c_sessol03"
        Me.c_sessol03.ReadOnly = True
        Me.c_sessol03.Size = New System.Drawing.Size(24, 20)
        Me.c_sessol03.TabIndex = 182
        '
        'c_nomcas03
        '
        Me.c_nomcas03.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nomcas03.Location = New System.Drawing.Point(56, 130)
        Me.c_nomcas03.Name = "c_nomcas03"
        Me.c_nomcas03.ReadOnly = True
        Me.c_nomcas03.Size = New System.Drawing.Size(32, 20)
        Me.c_nomcas03.TabIndex = 181
        '
        'c_sessol02
        '
        Me.c_sessol02.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_sessol02.Location = New System.Drawing.Point(98, 106)
        Me.c_sessol02.Name = "c_sessol02"
        Me.c_sessol02.ReadOnly = True
        Me.c_sessol02.Size = New System.Drawing.Size(24, 20)
        Me.c_sessol02.TabIndex = 180
        '
        'c_nomcas02
        '
        Me.c_nomcas02.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nomcas02.Location = New System.Drawing.Point(56, 106)
        Me.c_nomcas02.Name = "c_nomcas02"
        Me.c_nomcas02.ReadOnly = True
        Me.c_nomcas02.Size = New System.Drawing.Size(32, 20)
        Me.c_nomcas02.TabIndex = 179
        '
        'c_sessol01
        '
        Me.c_sessol01.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_sessol01.Location = New System.Drawing.Point(98, 82)
        Me.c_sessol01.Name = "c_sessol01"
        Me.c_sessol01.ReadOnly = True
        Me.c_sessol01.Size = New System.Drawing.Size(24, 20)
        Me.c_sessol01.TabIndex = 178
        '
        'c_nomcas01
        '
        Me.c_nomcas01.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nomcas01.Location = New System.Drawing.Point(56, 82)
        Me.c_nomcas01.Name = "c_nomcas01"
        Me.c_nomcas01.ReadOnly = True
        Me.c_nomcas01.Size = New System.Drawing.Size(32, 20)
        Me.c_nomcas01.TabIndex = 177
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(96, 44)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(28, 13)
        Me.Label29.TabIndex = 176
        Me.Label29.Text = "SES"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(51, 44)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(36, 13)
        Me.Label30.TabIndex = 175
        Me.Label30.Text = "CASO"
        '
        'c_sessol00
        '
        Me.c_sessol00.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_sessol00.Location = New System.Drawing.Point(98, 58)
        Me.c_sessol00.Name = "c_sessol00"
        Me.c_sessol00.ReadOnly = True
        Me.c_sessol00.Size = New System.Drawing.Size(24, 20)
        Me.c_sessol00.TabIndex = 174
        Me.c_sessol00.Text = "12"
        '
        'c_nomcas00
        '
        Me.c_nomcas00.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_nomcas00.Location = New System.Drawing.Point(56, 58)
        Me.c_nomcas00.Name = "c_nomcas00"
        Me.c_nomcas00.ReadOnly = True
        Me.c_nomcas00.Size = New System.Drawing.Size(32, 20)
        Me.c_nomcas00.TabIndex = 173
        Me.c_nomcas00.Text = "102"
        '
        'c_possol09
        '
        Me.c_possol09.AutoSize = True
        Me.c_possol09.Location = New System.Drawing.Point(34, 278)
        Me.c_possol09.Name = "c_possol09"
        Me.c_possol09.Size = New System.Drawing.Size(13, 13)
        Me.c_possol09.TabIndex = 172
        Me.c_possol09.Text = "1"
        '
        'c_possol08
        '
        Me.c_possol08.AutoSize = True
        Me.c_possol08.Location = New System.Drawing.Point(34, 254)
        Me.c_possol08.Name = "c_possol08"
        Me.c_possol08.Size = New System.Drawing.Size(13, 13)
        Me.c_possol08.TabIndex = 171
        Me.c_possol08.Text = "1"
        '
        'c_possol07
        '
        Me.c_possol07.AutoSize = True
        Me.c_possol07.Location = New System.Drawing.Point(34, 230)
        Me.c_possol07.Name = "c_possol07"
        Me.c_possol07.Size = New System.Drawing.Size(13, 13)
        Me.c_possol07.TabIndex = 170
        Me.c_possol07.Text = "1"
        '
        'c_possol06
        '
        Me.c_possol06.AutoSize = True
        Me.c_possol06.Location = New System.Drawing.Point(34, 206)
        Me.c_possol06.Name = "c_possol06"
        Me.c_possol06.Size = New System.Drawing.Size(13, 13)
        Me.c_possol06.TabIndex = 169
        Me.c_possol06.Text = "1"
        '
        'c_possol05
        '
        Me.c_possol05.AutoSize = True
        Me.c_possol05.Location = New System.Drawing.Point(34, 182)
        Me.c_possol05.Name = "c_possol05"
        Me.c_possol05.Size = New System.Drawing.Size(13, 13)
        Me.c_possol05.TabIndex = 168
        Me.c_possol05.Text = "1"
        '
        'c_possol04
        '
        Me.c_possol04.AutoSize = True
        Me.c_possol04.Location = New System.Drawing.Point(34, 158)
        Me.c_possol04.Name = "c_possol04"
        Me.c_possol04.Size = New System.Drawing.Size(13, 13)
        Me.c_possol04.TabIndex = 167
        Me.c_possol04.Text = "1"
        '
        'c_possol03
        '
        Me.c_possol03.AutoSize = True
        Me.c_possol03.Location = New System.Drawing.Point(34, 134)
        Me.c_possol03.Name = "c_possol03"
        Me.c_possol03.Size = New System.Drawing.Size(13, 13)
        Me.c_possol03.TabIndex = 166
        Me.c_possol03.Text = "1"
        '
        'c_possol02
        '
        Me.c_possol02.AutoSize = True
        Me.c_possol02.Location = New System.Drawing.Point(34, 110)
        Me.c_possol02.Name = "c_possol02"
        Me.c_possol02.Size = New System.Drawing.Size(13, 13)
        Me.c_possol02.TabIndex = 165
        Me.c_possol02.Text = "1"
        '
        'c_possol01
        '
        Me.c_possol01.AutoSize = True
        Me.c_possol01.Location = New System.Drawing.Point(34, 86)
        Me.c_possol01.Name = "c_possol01"
        Me.c_possol01.Size = New System.Drawing.Size(13, 13)
        Me.c_possol01.TabIndex = 164
        Me.c_possol01.Text = "1"
        '
        'c_possol00
        '
        Me.c_possol00.AutoSize = True
        Me.c_possol00.Location = New System.Drawing.Point(34, 62)
        Me.c_possol00.Name = "c_possol00"
        Me.c_possol00.Size = New System.Drawing.Size(13, 13)
        Me.c_possol00.TabIndex = 163
        Me.c_possol00.Text = "1"
        '
        'c_indsol09
        '
        Me.c_indsol09.AutoSize = True
        Me.c_indsol09.Location = New System.Drawing.Point(NRORIG_SLA, 278)
        Me.c_indsol09.Name = "c_indsol09"
        Me.c_indsol09.Size = New System.Drawing.Size(13, 13)
        Me.c_indsol09.TabIndex = 162
        Me.c_indsol09.Text = "1"
        '
        'c_indsol08
        '
        Me.c_indsol08.AutoSize = True
        Me.c_indsol08.Location = New System.Drawing.Point(NRORIG_SLA, 254)
        Me.c_indsol08.Name = "c_indsol08"
        Me.c_indsol08.Size = New System.Drawing.Size(13, 13)
        Me.c_indsol08.TabIndex = 161
        Me.c_indsol08.Text = "1"
        '
        'c_indsol07
        '
        Me.c_indsol07.AutoSize = True
        Me.c_indsol07.Location = New System.Drawing.Point(NRORIG_SLA, 230)
        Me.c_indsol07.Name = "c_indsol07"
        Me.c_indsol07.Size = New System.Drawing.Size(13, 13)
        Me.c_indsol07.TabIndex = 160
        Me.c_indsol07.Text = "1"
        '
        'c_indsol06
        '
        Me.c_indsol06.AutoSize = True
        Me.c_indsol06.Location = New System.Drawing.Point(NRORIG_SLA, 206)
        Me.c_indsol06.Name = "c_indsol06"
        Me.c_indsol06.Size = New System.Drawing.Size(13, 13)
        Me.c_indsol06.TabIndex = 159
        Me.c_indsol06.Text = "1"
        '
        'c_indsol05
        '
        Me.c_indsol05.AutoSize = True
        Me.c_indsol05.Location = New System.Drawing.Point(NRORIG_SLA, 182)
        Me.c_indsol05.Name = "c_indsol05"
        Me.c_indsol05.Size = New System.Drawing.Size(13, 13)
        Me.c_indsol05.TabIndex = 158
        Me.c_indsol05.Text = "1"
        '
        'c_indsol04
        '
        Me.c_indsol04.AutoSize = True
        Me.c_indsol04.Location = New System.Drawing.Point(NRORIG_SLA, 158)
        Me.c_indsol04.Name = "c_indsol04"
        Me.c_indsol04.Size = New System.Drawing.Size(13, 13)
        Me.c_indsol04.TabIndex = 157
        Me.c_indsol04.Text = "1"
        '
        'c_indsol03
        '
        Me.c_indsol03.AutoSize = True
        Me.c_indsol03.Location = New System.Drawing.Point(NRORIG_SLA, 134)
        Me.c_indsol03.Name = "c_indsol03"
        Me.c_indsol03.Size = New System.Drawing.Size(13, 13)
        Me.c_indsol03.TabIndex = 156
        Me.c_indsol03.Text = "1"
        '
        'c_indsol02
        '
        Me.c_indsol02.AutoSize = True
        Me.c_indsol02.Location = New System.Drawing.Point(NRORIG_SLA, 110)
        Me.c_indsol02.Name = "c_indsol02"
        Me.c_indsol02.Size = New System.Drawing.Size(13, 13)
        Me.c_indsol02.TabIndex = 155
        Me.c_indsol02.Text = "1"
        '
        'c_indsol01
        '
        Me.c_indsol01.AutoSize = True
        Me.c_indsol01.Location = New System.Drawing.Point(NRORIG_SLA, 86)
        Me.c_indsol01.Name = "c_indsol01"
        Me.c_indsol01.Size = New System.Drawing.Size(13, 13)
        Me.c_indsol01.TabIndex = 154
        Me.c_indsol01.Text = "1"
        '
        'c_indsol00
        '
        Me.c_indsol00.AutoSize = True
        Me.c_indsol00.Location = New System.Drawing.Point(NRORIG_SLA, 62)
        Me.c_indsol00.Name = "c_indsol00"
        Me.c_indsol00.Size = New System.Drawing.Size(13, 13)
        Me.c_indsol00.TabIndex = 153
        Me.c_indsol00.Text = "1"
        '
        'c_solsel
        '
        Me.c_solsel.Location = New System.Drawing.Point(230, 12)
        Me.c_solsel.Name = "c_solsel"
        Me.c_solsel.ReadOnly = True
        Me.c_solsel.Size = New System.Drawing.Size(40, 20)
        Me.c_solsel.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(146, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(82, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Nro Soll.Selez. :"
        '
        'c_soltot
        '
        Me.c_soltot.Location = New System.Drawing.Point(90, 12)
        Me.c_soltot.Name = "c_soltot"
        Me.c_soltot.ReadOnly = True
        Me.c_soltot.Size = New System.Drawing.Size(40, 20)
        Me.c_soltot.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(79, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Nro Soll.Totali :"
        '
        'Sollecitazioni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(790, 658)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "Sollecitazioni"
        Me.Text = "Sollecitazioni"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
