Partial Class GestTabelle_cond
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.c_tb0000 = New System.Windows.Forms.TextBox
        Me.c_indice00 = New System.Windows.Forms.Label
        Me.c_uni00 = New System.Windows.Forms.Label
        Me.c_cb0000 = New System.Windows.Forms.CheckBox
        Me.c_cb0001 = New System.Windows.Forms.CheckBox
        Me.c_uni01 = New System.Windows.Forms.Label
        Me.c_tb0001 = New System.Windows.Forms.TextBox
        Me.c_uni03 = New System.Windows.Forms.Label
        Me.c_tb0003 = New System.Windows.Forms.TextBox
        Me.c_uni02 = New System.Windows.Forms.Label
        Me.c_tb0002 = New System.Windows.Forms.TextBox
        Me.c_uni07 = New System.Windows.Forms.Label
        Me.c_tb0007 = New System.Windows.Forms.TextBox
        Me.c_uni06 = New System.Windows.Forms.Label
        Me.c_tb0006 = New System.Windows.Forms.TextBox
        Me.c_uni05 = New System.Windows.Forms.Label
        Me.c_tb0005 = New System.Windows.Forms.TextBox
        Me.c_uni04 = New System.Windows.Forms.Label
        Me.c_tb0004 = New System.Windows.Forms.TextBox
        Me.c_uni09 = New System.Windows.Forms.Label
        Me.c_tb0009 = New System.Windows.Forms.TextBox
        Me.c_uni08 = New System.Windows.Forms.Label
        Me.c_tb0008 = New System.Windows.Forms.TextBox
        Me.VScrollBar1 = New System.Windows.Forms.VScrollBar
        Me.c_tb0109 = New System.Windows.Forms.TextBox
        Me.c_tb0108 = New System.Windows.Forms.TextBox
        Me.c_tb0107 = New System.Windows.Forms.TextBox
        Me.c_tb0106 = New System.Windows.Forms.TextBox
        Me.c_tb0105 = New System.Windows.Forms.TextBox
        Me.c_tb0104 = New System.Windows.Forms.TextBox
        Me.c_tb0103 = New System.Windows.Forms.TextBox
        Me.c_tb0102 = New System.Windows.Forms.TextBox
        Me.c_tb0101 = New System.Windows.Forms.TextBox
        Me.c_cb0101 = New System.Windows.Forms.CheckBox
        Me.c_cb0100 = New System.Windows.Forms.CheckBox
        Me.c_indice01 = New System.Windows.Forms.Label
        Me.c_tb0100 = New System.Windows.Forms.TextBox
        Me.c_tb0309 = New System.Windows.Forms.TextBox
        Me.c_tb0308 = New System.Windows.Forms.TextBox
        Me.c_tb0307 = New System.Windows.Forms.TextBox
        Me.c_tb0306 = New System.Windows.Forms.TextBox
        Me.c_tb0305 = New System.Windows.Forms.TextBox
        Me.c_tb0304 = New System.Windows.Forms.TextBox
        Me.c_tb0303 = New System.Windows.Forms.TextBox
        Me.c_tb0302 = New System.Windows.Forms.TextBox
        Me.c_tb0301 = New System.Windows.Forms.TextBox
        Me.c_cb0301 = New System.Windows.Forms.CheckBox
        Me.c_cb0300 = New System.Windows.Forms.CheckBox
        Me.c_indice03 = New System.Windows.Forms.Label
        Me.c_tb0300 = New System.Windows.Forms.TextBox
        Me.c_tb0209 = New System.Windows.Forms.TextBox
        Me.c_tb0208 = New System.Windows.Forms.TextBox
        Me.c_tb0207 = New System.Windows.Forms.TextBox
        Me.c_tb0206 = New System.Windows.Forms.TextBox
        Me.c_tb0205 = New System.Windows.Forms.TextBox
        Me.c_tb0204 = New System.Windows.Forms.TextBox
        Me.c_tb0203 = New System.Windows.Forms.TextBox
        Me.c_tb0202 = New System.Windows.Forms.TextBox
        Me.c_tb0201 = New System.Windows.Forms.TextBox
        Me.c_cb0201 = New System.Windows.Forms.CheckBox
        Me.c_cb0200 = New System.Windows.Forms.CheckBox
        Me.c_indice02 = New System.Windows.Forms.Label
        Me.c_tb0200 = New System.Windows.Forms.TextBox
        Me.c_tb0709 = New System.Windows.Forms.TextBox
        Me.c_tb0708 = New System.Windows.Forms.TextBox
        Me.c_tb0707 = New System.Windows.Forms.TextBox
        Me.c_tb0706 = New System.Windows.Forms.TextBox
        Me.c_tb0705 = New System.Windows.Forms.TextBox
        Me.c_tb0704 = New System.Windows.Forms.TextBox
        Me.c_tb0703 = New System.Windows.Forms.TextBox
        Me.c_tb0702 = New System.Windows.Forms.TextBox
        Me.c_tb0701 = New System.Windows.Forms.TextBox
        Me.c_cb0701 = New System.Windows.Forms.CheckBox
        Me.c_cb0700 = New System.Windows.Forms.CheckBox
        Me.c_indice07 = New System.Windows.Forms.Label
        Me.c_tb0700 = New System.Windows.Forms.TextBox
        Me.c_tb0609 = New System.Windows.Forms.TextBox
        Me.c_tb0608 = New System.Windows.Forms.TextBox
        Me.c_tb0607 = New System.Windows.Forms.TextBox
        Me.c_tb0606 = New System.Windows.Forms.TextBox
        Me.c_tb0605 = New System.Windows.Forms.TextBox
        Me.c_tb0604 = New System.Windows.Forms.TextBox
        Me.c_tb0603 = New System.Windows.Forms.TextBox
        Me.c_tb0602 = New System.Windows.Forms.TextBox
        Me.c_tb0601 = New System.Windows.Forms.TextBox
        Me.c_cb0601 = New System.Windows.Forms.CheckBox
        Me.c_cb0600 = New System.Windows.Forms.CheckBox
        Me.c_indice06 = New System.Windows.Forms.Label
        Me.c_tb0600 = New System.Windows.Forms.TextBox
        Me.c_tb0509 = New System.Windows.Forms.TextBox
        Me.c_tb0508 = New System.Windows.Forms.TextBox
        Me.c_tb0507 = New System.Windows.Forms.TextBox
        Me.c_tb0506 = New System.Windows.Forms.TextBox
        Me.c_tb0505 = New System.Windows.Forms.TextBox
        Me.c_tb0504 = New System.Windows.Forms.TextBox
        Me.c_tb0503 = New System.Windows.Forms.TextBox
        Me.c_tb0502 = New System.Windows.Forms.TextBox
        Me.c_tb0501 = New System.Windows.Forms.TextBox
        Me.c_cb0501 = New System.Windows.Forms.CheckBox
        Me.c_cb0500 = New System.Windows.Forms.CheckBox
        Me.c_indice05 = New System.Windows.Forms.Label
        Me.c_tb0500 = New System.Windows.Forms.TextBox
        Me.c_tb0409 = New System.Windows.Forms.TextBox
        Me.c_tb0408 = New System.Windows.Forms.TextBox
        Me.c_tb0407 = New System.Windows.Forms.TextBox
        Me.c_tb0406 = New System.Windows.Forms.TextBox
        Me.c_tb0405 = New System.Windows.Forms.TextBox
        Me.c_tb0404 = New System.Windows.Forms.TextBox
        Me.c_tb0403 = New System.Windows.Forms.TextBox
        Me.c_tb0402 = New System.Windows.Forms.TextBox
        Me.c_tb0401 = New System.Windows.Forms.TextBox
        Me.c_cb0401 = New System.Windows.Forms.CheckBox
        Me.c_cb0400 = New System.Windows.Forms.CheckBox
        Me.c_indice04 = New System.Windows.Forms.Label
        Me.c_tb0400 = New System.Windows.Forms.TextBox
        Me.c_tb0909 = New System.Windows.Forms.TextBox
        Me.c_tb0908 = New System.Windows.Forms.TextBox
        Me.c_tb0907 = New System.Windows.Forms.TextBox
        Me.c_tb0906 = New System.Windows.Forms.TextBox
        Me.c_tb0905 = New System.Windows.Forms.TextBox
        Me.c_tb0904 = New System.Windows.Forms.TextBox
        Me.c_tb0903 = New System.Windows.Forms.TextBox
        Me.c_tb0902 = New System.Windows.Forms.TextBox
        Me.c_tb0901 = New System.Windows.Forms.TextBox
        Me.c_cb0901 = New System.Windows.Forms.CheckBox
        Me.c_cb0900 = New System.Windows.Forms.CheckBox
        Me.c_indice09 = New System.Windows.Forms.Label
        Me.c_tb0900 = New System.Windows.Forms.TextBox
        Me.c_tb0809 = New System.Windows.Forms.TextBox
        Me.c_tb0808 = New System.Windows.Forms.TextBox
        Me.c_tb0807 = New System.Windows.Forms.TextBox
        Me.c_tb0806 = New System.Windows.Forms.TextBox
        Me.c_tb0805 = New System.Windows.Forms.TextBox
        Me.c_tb0804 = New System.Windows.Forms.TextBox
        Me.c_tb0803 = New System.Windows.Forms.TextBox
        Me.c_tb0802 = New System.Windows.Forms.TextBox
        Me.c_tb0801 = New System.Windows.Forms.TextBox
        Me.c_cb0801 = New System.Windows.Forms.CheckBox
        Me.c_cb0800 = New System.Windows.Forms.CheckBox
        Me.c_indice08 = New System.Windows.Forms.Label
        Me.c_tb0800 = New System.Windows.Forms.TextBox
        Me.c_tb1909 = New System.Windows.Forms.TextBox
        Me.c_tb1908 = New System.Windows.Forms.TextBox
        Me.c_tb1907 = New System.Windows.Forms.TextBox
        Me.c_tb1906 = New System.Windows.Forms.TextBox
        Me.c_tb1905 = New System.Windows.Forms.TextBox
        Me.c_tb1904 = New System.Windows.Forms.TextBox
        Me.c_tb1903 = New System.Windows.Forms.TextBox
        Me.c_tb1902 = New System.Windows.Forms.TextBox
        Me.c_tb1901 = New System.Windows.Forms.TextBox
        Me.c_cb1901 = New System.Windows.Forms.CheckBox
        Me.c_cb1900 = New System.Windows.Forms.CheckBox
        Me.c_indice19 = New System.Windows.Forms.Label
        Me.c_tb1900 = New System.Windows.Forms.TextBox
        Me.c_tb1809 = New System.Windows.Forms.TextBox
        Me.c_tb1808 = New System.Windows.Forms.TextBox
        Me.c_tb1807 = New System.Windows.Forms.TextBox
        Me.c_tb1806 = New System.Windows.Forms.TextBox
        Me.c_tb1805 = New System.Windows.Forms.TextBox
        Me.c_tb1804 = New System.Windows.Forms.TextBox
        Me.c_tb1803 = New System.Windows.Forms.TextBox
        Me.c_tb1802 = New System.Windows.Forms.TextBox
        Me.c_tb1801 = New System.Windows.Forms.TextBox
        Me.c_cb1801 = New System.Windows.Forms.CheckBox
        Me.c_cb1800 = New System.Windows.Forms.CheckBox
        Me.c_indice18 = New System.Windows.Forms.Label
        Me.c_tb1800 = New System.Windows.Forms.TextBox
        Me.c_tb1709 = New System.Windows.Forms.TextBox
        Me.c_tb1708 = New System.Windows.Forms.TextBox
        Me.c_tb1707 = New System.Windows.Forms.TextBox
        Me.c_tb1706 = New System.Windows.Forms.TextBox
        Me.c_tb1705 = New System.Windows.Forms.TextBox
        Me.c_tb1704 = New System.Windows.Forms.TextBox
        Me.c_tb1703 = New System.Windows.Forms.TextBox
        Me.c_tb1702 = New System.Windows.Forms.TextBox
        Me.c_tb1701 = New System.Windows.Forms.TextBox
        Me.c_cb1701 = New System.Windows.Forms.CheckBox
        Me.c_cb1700 = New System.Windows.Forms.CheckBox
        Me.c_indice17 = New System.Windows.Forms.Label
        Me.c_tb1700 = New System.Windows.Forms.TextBox
        Me.c_tb1609 = New System.Windows.Forms.TextBox
        Me.c_tb1608 = New System.Windows.Forms.TextBox
        Me.c_tb1607 = New System.Windows.Forms.TextBox
        Me.c_tb1606 = New System.Windows.Forms.TextBox
        Me.c_tb1605 = New System.Windows.Forms.TextBox
        Me.c_tb1604 = New System.Windows.Forms.TextBox
        Me.c_tb1603 = New System.Windows.Forms.TextBox
        Me.c_tb1602 = New System.Windows.Forms.TextBox
        Me.c_tb1601 = New System.Windows.Forms.TextBox
        Me.c_cb1601 = New System.Windows.Forms.CheckBox
        Me.c_cb1600 = New System.Windows.Forms.CheckBox
        Me.c_indice16 = New System.Windows.Forms.Label
        Me.c_tb1600 = New System.Windows.Forms.TextBox
        Me.c_tb1509 = New System.Windows.Forms.TextBox
        Me.c_tb1508 = New System.Windows.Forms.TextBox
        Me.c_tb1507 = New System.Windows.Forms.TextBox
        Me.c_tb1506 = New System.Windows.Forms.TextBox
        Me.c_tb1505 = New System.Windows.Forms.TextBox
        Me.c_tb1504 = New System.Windows.Forms.TextBox
        Me.c_tb1503 = New System.Windows.Forms.TextBox
        Me.c_tb1502 = New System.Windows.Forms.TextBox
        Me.c_tb1501 = New System.Windows.Forms.TextBox
        Me.c_cb1501 = New System.Windows.Forms.CheckBox
        Me.c_cb1500 = New System.Windows.Forms.CheckBox
        Me.c_indice15 = New System.Windows.Forms.Label
        Me.c_tb1500 = New System.Windows.Forms.TextBox
        Me.c_tb1409 = New System.Windows.Forms.TextBox
        Me.c_tb1408 = New System.Windows.Forms.TextBox
        Me.c_tb1407 = New System.Windows.Forms.TextBox
        Me.c_tb1406 = New System.Windows.Forms.TextBox
        Me.c_tb1405 = New System.Windows.Forms.TextBox
        Me.c_tb1404 = New System.Windows.Forms.TextBox
        Me.c_tb1403 = New System.Windows.Forms.TextBox
        Me.c_tb1402 = New System.Windows.Forms.TextBox
        Me.c_tb1401 = New System.Windows.Forms.TextBox
        Me.c_cb1401 = New System.Windows.Forms.CheckBox
        Me.c_cb1400 = New System.Windows.Forms.CheckBox
        Me.c_indice14 = New System.Windows.Forms.Label
        Me.c_tb1400 = New System.Windows.Forms.TextBox
        Me.c_tb1309 = New System.Windows.Forms.TextBox
        Me.c_tb1308 = New System.Windows.Forms.TextBox
        Me.c_tb1307 = New System.Windows.Forms.TextBox
        Me.c_tb1306 = New System.Windows.Forms.TextBox
        Me.c_tb1305 = New System.Windows.Forms.TextBox
        Me.c_tb1304 = New System.Windows.Forms.TextBox
        Me.c_tb1303 = New System.Windows.Forms.TextBox
        Me.c_tb1302 = New System.Windows.Forms.TextBox
        Me.c_tb1301 = New System.Windows.Forms.TextBox
        Me.c_cb1301 = New System.Windows.Forms.CheckBox
        Me.c_cb1300 = New System.Windows.Forms.CheckBox
        Me.c_indice13 = New System.Windows.Forms.Label
        Me.c_tb1300 = New System.Windows.Forms.TextBox
        Me.c_tb1209 = New System.Windows.Forms.TextBox
        Me.c_tb1208 = New System.Windows.Forms.TextBox
        Me.c_tb1207 = New System.Windows.Forms.TextBox
        Me.c_tb1206 = New System.Windows.Forms.TextBox
        Me.c_tb1205 = New System.Windows.Forms.TextBox
        Me.c_tb1204 = New System.Windows.Forms.TextBox
        Me.c_tb1203 = New System.Windows.Forms.TextBox
        Me.c_tb1202 = New System.Windows.Forms.TextBox
        Me.c_tb1201 = New System.Windows.Forms.TextBox
        Me.c_cb1201 = New System.Windows.Forms.CheckBox
        Me.c_cb1200 = New System.Windows.Forms.CheckBox
        Me.c_indice12 = New System.Windows.Forms.Label
        Me.c_tb1200 = New System.Windows.Forms.TextBox
        Me.c_tb1109 = New System.Windows.Forms.TextBox
        Me.c_tb1108 = New System.Windows.Forms.TextBox
        Me.c_tb1107 = New System.Windows.Forms.TextBox
        Me.c_tb1106 = New System.Windows.Forms.TextBox
        Me.c_tb1105 = New System.Windows.Forms.TextBox
        Me.c_tb1104 = New System.Windows.Forms.TextBox
        Me.c_tb1103 = New System.Windows.Forms.TextBox
        Me.c_tb1102 = New System.Windows.Forms.TextBox
        Me.c_tb1101 = New System.Windows.Forms.TextBox
        Me.c_cb1101 = New System.Windows.Forms.CheckBox
        Me.c_cb1100 = New System.Windows.Forms.CheckBox
        Me.c_indice11 = New System.Windows.Forms.Label
        Me.c_tb1100 = New System.Windows.Forms.TextBox
        Me.c_tb1009 = New System.Windows.Forms.TextBox
        Me.c_tb1008 = New System.Windows.Forms.TextBox
        Me.c_tb1007 = New System.Windows.Forms.TextBox
        Me.c_tb1006 = New System.Windows.Forms.TextBox
        Me.c_tb1005 = New System.Windows.Forms.TextBox
        Me.c_tb1004 = New System.Windows.Forms.TextBox
        Me.c_tb1003 = New System.Windows.Forms.TextBox
        Me.c_tb1002 = New System.Windows.Forms.TextBox
        Me.c_tb1001 = New System.Windows.Forms.TextBox
        Me.c_cb1001 = New System.Windows.Forms.CheckBox
        Me.c_cb1000 = New System.Windows.Forms.CheckBox
        Me.c_indice10 = New System.Windows.Forms.Label
        Me.c_tb1000 = New System.Windows.Forms.TextBox
        Me.c_reimposta = New System.Windows.Forms.Button
        Me.c_salva = New System.Windows.Forms.CheckBox
        Me.c_ok = New System.Windows.Forms.Button
        Me.c_annulla = New System.Windows.Forms.Button
        Me.c_tit00 = New System.Windows.Forms.LinkLabel
        Me.c_tit01 = New System.Windows.Forms.LinkLabel
        Me.c_tit03 = New System.Windows.Forms.LinkLabel
        Me.c_tit02 = New System.Windows.Forms.LinkLabel
        Me.c_tit07 = New System.Windows.Forms.LinkLabel
        Me.c_tit06 = New System.Windows.Forms.LinkLabel
        Me.c_tit05 = New System.Windows.Forms.LinkLabel
        Me.c_tit04 = New System.Windows.Forms.LinkLabel
        Me.c_tcb01 = New System.Windows.Forms.LinkLabel
        Me.c_tcb00 = New System.Windows.Forms.LinkLabel
        Me.c_tit09 = New System.Windows.Forms.LinkLabel
        Me.c_tit08 = New System.Windows.Forms.LinkLabel
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.MToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.c_eliUlt = New System.Windows.Forms.ToolStripMenuItem
        Me.c_eliSel = New System.Windows.Forms.ToolStripMenuItem
        Me.c_aggCod = New System.Windows.Forms.ToolStripMenuItem
        Me.c_aggInt = New System.Windows.Forms.ToolStripMenuItem
        Me.c_egucol = New System.Windows.Forms.ToolStripMenuItem
        Me.c_interrComando = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.c_nrorig = New System.Windows.Forms.Label
        Me.azione_c = New System.Windows.Forms.Label
        Me.c_applica = New System.Windows.Forms.Button
        Me.MenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'c_tb0000
        '
        Me.c_tb0000.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0000.Location = New System.Drawing.Point(38, 40)
        Me.c_tb0000.Name = "c_tb0000"
        Me.c_tb0000.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0000.TabIndex = 0
        '
        'c_indice00
        '
        Me.c_indice00.AutoSize = True
        Me.c_indice00.Location = New System.Drawing.Point(6, 43)
        Me.c_indice00.Name = "c_indice00"
        Me.c_indice00.Size = New System.Drawing.Size(13, 13)
        Me.c_indice00.TabIndex = 2
        Me.c_indice00.Text = "1"
        '
        'c_uni00
        '
        Me.c_uni00.AutoSize = True
        Me.c_uni00.Location = New System.Drawing.Point(5, 20)
        Me.c_uni00.Name = "c_uni00"
        Me.c_uni00.Size = New System.Drawing.Size(39, 13)
        Me.c_uni00.TabIndex = 4
        Me.c_uni00.Text = "Label3"
        '
        'c_cb0000
        '
        Me.c_cb0000.AutoSize = True
        Me.c_cb0000.Location = New System.Drawing.Point(572, 42)
        Me.c_cb0000.Name = "c_cb0000"
        Me.c_cb0000.Size = New System.Drawing.Size(81, 17)
        Me.c_cb0000.TabIndex = 31
        Me.c_cb0000.Text = "CheckBox1"
        Me.c_cb0000.UseVisualStyleBackColor = True
        '
        'c_cb0001
        '
        Me.c_cb0001.AutoSize = True
        Me.c_cb0001.Location = New System.Drawing.Point(660, 42)
        Me.c_cb0001.Name = "c_cb0001"
        Me.c_cb0001.Size = New System.Drawing.Size(81, 17)
        Me.c_cb0001.TabIndex = 34
        Me.c_cb0001.Text = "CheckBox2"
        Me.c_cb0001.UseVisualStyleBackColor = True
        '
        'c_uni01
        '
        Me.c_uni01.AutoSize = True
        Me.c_uni01.Location = New System.Drawing.Point(94, 20)
        Me.c_uni01.Name = "c_uni01"
        Me.c_uni01.Size = New System.Drawing.Size(39, 13)
        Me.c_uni01.TabIndex = 39
        Me.c_uni01.Text = "Label4"
        '
        'c_tb0001
        '
        Me.c_tb0001.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0001.Location = New System.Drawing.Point(92, 40)
        Me.c_tb0001.Name = "c_tb0001"
        Me.c_tb0001.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0001.TabIndex = 37
        '
        'c_uni03
        '
        Me.c_uni03.AutoSize = True
        Me.c_uni03.Location = New System.Drawing.Point(198, 20)
        Me.c_uni03.Name = "c_uni03"
        Me.c_uni03.Size = New System.Drawing.Size(39, 13)
        Me.c_uni03.TabIndex = 45
        Me.c_uni03.Text = "Label6"
        '
        'c_tb0003
        '
        Me.c_tb0003.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0003.Location = New System.Drawing.Point(196, 40)
        Me.c_tb0003.Name = "c_tb0003"
        Me.c_tb0003.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0003.TabIndex = 43
        '
        'c_uni02
        '
        Me.c_uni02.AutoSize = True
        Me.c_uni02.Location = New System.Drawing.Point(146, 20)
        Me.c_uni02.Name = "c_uni02"
        Me.c_uni02.Size = New System.Drawing.Size(39, 13)
        Me.c_uni02.TabIndex = 42
        Me.c_uni02.Text = "Label8"
        '
        'c_tb0002
        '
        Me.c_tb0002.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0002.Location = New System.Drawing.Point(144, 40)
        Me.c_tb0002.Name = "c_tb0002"
        Me.c_tb0002.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0002.TabIndex = 40
        '
        'c_uni07
        '
        Me.c_uni07.AutoSize = True
        Me.c_uni07.Location = New System.Drawing.Point(406, 20)
        Me.c_uni07.Name = "c_uni07"
        Me.c_uni07.Size = New System.Drawing.Size(45, 13)
        Me.c_uni07.TabIndex = 57
        Me.c_uni07.Text = "Label10"
        '
        'c_tb0007
        '
        Me.c_tb0007.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0007.Location = New System.Drawing.Point(404, 40)
        Me.c_tb0007.Name = "c_tb0007"
        Me.c_tb0007.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0007.TabIndex = 55
        '
        'c_uni06
        '
        Me.c_uni06.AutoSize = True
        Me.c_uni06.Location = New System.Drawing.Point(354, 20)
        Me.c_uni06.Name = "c_uni06"
        Me.c_uni06.Size = New System.Drawing.Size(45, 13)
        Me.c_uni06.TabIndex = 54
        Me.c_uni06.Text = "Label12"
        '
        'c_tb0006
        '
        Me.c_tb0006.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0006.Location = New System.Drawing.Point(352, 40)
        Me.c_tb0006.Name = "c_tb0006"
        Me.c_tb0006.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0006.TabIndex = 52
        '
        'c_uni05
        '
        Me.c_uni05.AutoSize = True
        Me.c_uni05.Location = New System.Drawing.Point(302, 20)
        Me.c_uni05.Name = "c_uni05"
        Me.c_uni05.Size = New System.Drawing.Size(45, 13)
        Me.c_uni05.TabIndex = 51
        Me.c_uni05.Text = "Label14"
        '
        'c_tb0005
        '
        Me.c_tb0005.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0005.Location = New System.Drawing.Point(300, 40)
        Me.c_tb0005.Name = "c_tb0005"
        Me.c_tb0005.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0005.TabIndex = 49
        '
        'c_uni04
        '
        Me.c_uni04.AutoSize = True
        Me.c_uni04.Location = New System.Drawing.Point(250, 20)
        Me.c_uni04.Name = "c_uni04"
        Me.c_uni04.Size = New System.Drawing.Size(45, 13)
        Me.c_uni04.TabIndex = 48
        Me.c_uni04.Text = "Label16"
        '
        'c_tb0004
        '
        Me.c_tb0004.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0004.Location = New System.Drawing.Point(248, 40)
        Me.c_tb0004.Name = "c_tb0004"
        Me.c_tb0004.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0004.TabIndex = 46
        '
        'c_uni09
        '
        Me.c_uni09.AutoSize = True
        Me.c_uni09.Location = New System.Drawing.Point(510, 20)
        Me.c_uni09.Name = "c_uni09"
        Me.c_uni09.Size = New System.Drawing.Size(45, 13)
        Me.c_uni09.TabIndex = 63
        Me.c_uni09.Text = "Label18"
        '
        'c_tb0009
        '
        Me.c_tb0009.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0009.Location = New System.Drawing.Point(508, 40)
        Me.c_tb0009.Name = "c_tb0009"
        Me.c_tb0009.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0009.TabIndex = 61
        '
        'c_uni08
        '
        Me.c_uni08.AutoSize = True
        Me.c_uni08.Location = New System.Drawing.Point(458, 20)
        Me.c_uni08.Name = "c_uni08"
        Me.c_uni08.Size = New System.Drawing.Size(45, 13)
        Me.c_uni08.TabIndex = 60
        Me.c_uni08.Text = "Label20"
        '
        'c_tb0008
        '
        Me.c_tb0008.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0008.Location = New System.Drawing.Point(456, 40)
        Me.c_tb0008.Name = "c_tb0008"
        Me.c_tb0008.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0008.TabIndex = 58
        '
        'VScrollBar1
        '
        Me.VScrollBar1.LargeChange = 1
        Me.VScrollBar1.Location = New System.Drawing.Point(750, 7)
        Me.VScrollBar1.Name = "VScrollBar1"
        Me.VScrollBar1.Size = New System.Drawing.Size(20, 508)
        Me.VScrollBar1.TabIndex = 64
        '
        'c_tb0109
        '
        Me.c_tb0109.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0109.Location = New System.Drawing.Point(508, 64)
        Me.c_tb0109.Name = "c_tb0109"
        Me.c_tb0109.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0109.TabIndex = 77
        '
        'c_tb0108
        '
        Me.c_tb0108.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0108.Location = New System.Drawing.Point(456, 64)
        Me.c_tb0108.Name = "c_tb0108"
        Me.c_tb0108.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0108.TabIndex = 76
        '
        'c_tb0107
        '
        Me.c_tb0107.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0107.Location = New System.Drawing.Point(404, 64)
        Me.c_tb0107.Name = "c_tb0107"
        Me.c_tb0107.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0107.TabIndex = 75
        '
        'c_tb0106
        '
        Me.c_tb0106.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0106.Location = New System.Drawing.Point(352, 64)
        Me.c_tb0106.Name = "c_tb0106"
        Me.c_tb0106.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0106.TabIndex = 74
        '
        'c_tb0105
        '
        Me.c_tb0105.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0105.Location = New System.Drawing.Point(300, 64)
        Me.c_tb0105.Name = "c_tb0105"
        Me.c_tb0105.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0105.TabIndex = 73
        '
        'c_tb0104
        '
        Me.c_tb0104.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0104.Location = New System.Drawing.Point(248, 64)
        Me.c_tb0104.Name = "c_tb0104"
        Me.c_tb0104.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0104.TabIndex = 72
        '
        'c_tb0103
        '
        Me.c_tb0103.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0103.Location = New System.Drawing.Point(196, 64)
        Me.c_tb0103.Name = "c_tb0103"
        Me.c_tb0103.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0103.TabIndex = 71
        '
        'c_tb0102
        '
        Me.c_tb0102.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0102.Location = New System.Drawing.Point(144, 64)
        Me.c_tb0102.Name = "c_tb0102"
        Me.c_tb0102.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0102.TabIndex = 70
        '
        'c_tb0101
        '
        Me.c_tb0101.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0101.Location = New System.Drawing.Point(92, 64)
        Me.c_tb0101.Name = "c_tb0101"
        Me.c_tb0101.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0101.TabIndex = 69
        '
        'c_cb0101
        '
        Me.c_cb0101.AutoSize = True
        Me.c_cb0101.Location = New System.Drawing.Point(660, 66)
        Me.c_cb0101.Name = "c_cb0101"
        Me.c_cb0101.Size = New System.Drawing.Size(81, 17)
        Me.c_cb0101.TabIndex = 68
        Me.c_cb0101.Text = "CheckBox3"
        Me.c_cb0101.UseVisualStyleBackColor = True
        '
        'c_cb0100
        '
        Me.c_cb0100.AutoSize = True
        Me.c_cb0100.Location = New System.Drawing.Point(572, 66)
        Me.c_cb0100.Name = "c_cb0100"
        Me.c_cb0100.Size = New System.Drawing.Size(81, 17)
        Me.c_cb0100.TabIndex = 67
        Me.c_cb0100.Text = "CheckBox4"
        Me.c_cb0100.UseVisualStyleBackColor = True
        '
        'c_indice01
        '
        Me.c_indice01.AutoSize = True
        Me.c_indice01.Location = New System.Drawing.Point(6, 67)
        Me.c_indice01.Name = "c_indice01"
        Me.c_indice01.Size = New System.Drawing.Size(25, 13)
        Me.c_indice01.TabIndex = 66
        Me.c_indice01.Text = "124"
        '
        'c_tb0100
        '
        Me.c_tb0100.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0100.Location = New System.Drawing.Point(38, 64)
        Me.c_tb0100.Name = "c_tb0100"
        Me.c_tb0100.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0100.TabIndex = 65
        '
        'c_tb0309
        '
        Me.c_tb0309.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0309.Location = New System.Drawing.Point(508, 112)
        Me.c_tb0309.Name = "c_tb0309"
        Me.c_tb0309.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0309.TabIndex = 103
        '
        'c_tb0308
        '
        Me.c_tb0308.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0308.Location = New System.Drawing.Point(456, 112)
        Me.c_tb0308.Name = "c_tb0308"
        Me.c_tb0308.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0308.TabIndex = 102
        '
        'c_tb0307
        '
        Me.c_tb0307.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0307.Location = New System.Drawing.Point(404, 112)
        Me.c_tb0307.Name = "c_tb0307"
        Me.c_tb0307.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0307.TabIndex = 101
        '
        'c_tb0306
        '
        Me.c_tb0306.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0306.Location = New System.Drawing.Point(352, 112)
        Me.c_tb0306.Name = "c_tb0306"
        Me.c_tb0306.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0306.TabIndex = 100
        '
        'c_tb0305
        '
        Me.c_tb0305.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0305.Location = New System.Drawing.Point(300, 112)
        Me.c_tb0305.Name = "c_tb0305"
        Me.c_tb0305.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0305.TabIndex = 99
        '
        'c_tb0304
        '
        Me.c_tb0304.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0304.Location = New System.Drawing.Point(248, 112)
        Me.c_tb0304.Name = "c_tb0304"
        Me.c_tb0304.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0304.TabIndex = 98
        '
        'c_tb0303
        '
        Me.c_tb0303.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0303.Location = New System.Drawing.Point(196, 112)
        Me.c_tb0303.Name = "c_tb0303"
        Me.c_tb0303.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0303.TabIndex = 97
        '
        'c_tb0302
        '
        Me.c_tb0302.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0302.Location = New System.Drawing.Point(144, 112)
        Me.c_tb0302.Name = "c_tb0302"
        Me.c_tb0302.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0302.TabIndex = 96
        '
        'c_tb0301
        '
        Me.c_tb0301.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0301.Location = New System.Drawing.Point(92, 112)
        Me.c_tb0301.Name = "c_tb0301"
        Me.c_tb0301.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0301.TabIndex = 95
        '
        'c_cb0301
        '
        Me.c_cb0301.AutoSize = True
        Me.c_cb0301.Location = New System.Drawing.Point(660, 114)
        Me.c_cb0301.Name = "c_cb0301"
        Me.c_cb0301.Size = New System.Drawing.Size(81, 17)
        Me.c_cb0301.TabIndex = 94
        Me.c_cb0301.Text = "CheckBox5"
        Me.c_cb0301.UseVisualStyleBackColor = True
        '
        'c_cb0300
        '
        Me.c_cb0300.AutoSize = True
        Me.c_cb0300.Location = New System.Drawing.Point(572, 114)
        Me.c_cb0300.Name = "c_cb0300"
        Me.c_cb0300.Size = New System.Drawing.Size(81, 17)
        Me.c_cb0300.TabIndex = 93
        Me.c_cb0300.Text = "CheckBox6"
        Me.c_cb0300.UseVisualStyleBackColor = True
        '
        'c_indice03
        '
        Me.c_indice03.AutoSize = True
        Me.c_indice03.Location = New System.Drawing.Point(6, 115)
        Me.c_indice03.Name = "c_indice03"
        Me.c_indice03.Size = New System.Drawing.Size(25, 13)
        Me.c_indice03.TabIndex = 92
        Me.c_indice03.Text = "124"
        '
        'c_tb0300
        '
        Me.c_tb0300.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0300.Location = New System.Drawing.Point(38, 112)
        Me.c_tb0300.Name = "c_tb0300"
        Me.c_tb0300.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0300.TabIndex = 91
        '
        'c_tb0209
        '
        Me.c_tb0209.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0209.Location = New System.Drawing.Point(508, 88)
        Me.c_tb0209.Name = "c_tb0209"
        Me.c_tb0209.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0209.TabIndex = 90
        '
        'c_tb0208
        '
        Me.c_tb0208.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0208.Location = New System.Drawing.Point(456, 88)
        Me.c_tb0208.Name = "c_tb0208"
        Me.c_tb0208.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0208.TabIndex = 89
        '
        'c_tb0207
        '
        Me.c_tb0207.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0207.Location = New System.Drawing.Point(404, 88)
        Me.c_tb0207.Name = "c_tb0207"
        Me.c_tb0207.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0207.TabIndex = 88
        '
        'c_tb0206
        '
        Me.c_tb0206.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0206.Location = New System.Drawing.Point(352, 88)
        Me.c_tb0206.Name = "c_tb0206"
        Me.c_tb0206.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0206.TabIndex = 87
        '
        'c_tb0205
        '
        Me.c_tb0205.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0205.Location = New System.Drawing.Point(300, 88)
        Me.c_tb0205.Name = "c_tb0205"
        Me.c_tb0205.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0205.TabIndex = 86
        '
        'c_tb0204
        '
        Me.c_tb0204.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0204.Location = New System.Drawing.Point(248, 88)
        Me.c_tb0204.Name = "c_tb0204"
        Me.c_tb0204.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0204.TabIndex = 85
        '
        'c_tb0203
        '
        Me.c_tb0203.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0203.Location = New System.Drawing.Point(196, 88)
        Me.c_tb0203.Name = "c_tb0203"
        Me.c_tb0203.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0203.TabIndex = 84
        '
        'c_tb0202
        '
        Me.c_tb0202.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0202.Location = New System.Drawing.Point(144, 88)
        Me.c_tb0202.Name = "c_tb0202"
        Me.c_tb0202.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0202.TabIndex = 83
        '
        'c_tb0201
        '
        Me.c_tb0201.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0201.Location = New System.Drawing.Point(92, 88)
        Me.c_tb0201.Name = "c_tb0201"
        Me.c_tb0201.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0201.TabIndex = 82
        '
        'c_cb0201
        '
        Me.c_cb0201.AutoSize = True
        Me.c_cb0201.Location = New System.Drawing.Point(660, 90)
        Me.c_cb0201.Name = "c_cb0201"
        Me.c_cb0201.Size = New System.Drawing.Size(81, 17)
        Me.c_cb0201.TabIndex = 81
        Me.c_cb0201.Text = "CheckBox7"
        Me.c_cb0201.UseVisualStyleBackColor = True
        '
        'c_cb0200
        '
        Me.c_cb0200.AutoSize = True
        Me.c_cb0200.Location = New System.Drawing.Point(572, 90)
        Me.c_cb0200.Name = "c_cb0200"
        Me.c_cb0200.Size = New System.Drawing.Size(81, 17)
        Me.c_cb0200.TabIndex = 80
        Me.c_cb0200.Text = "CheckBox8"
        Me.c_cb0200.UseVisualStyleBackColor = True
        '
        'c_indice02
        '
        Me.c_indice02.AutoSize = True
        Me.c_indice02.Location = New System.Drawing.Point(6, 91)
        Me.c_indice02.Name = "c_indice02"
        Me.c_indice02.Size = New System.Drawing.Size(25, 13)
        Me.c_indice02.TabIndex = 79
        Me.c_indice02.Text = "124"
        '
        'c_tb0200
        '
        Me.c_tb0200.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0200.Location = New System.Drawing.Point(38, 88)
        Me.c_tb0200.Name = "c_tb0200"
        Me.c_tb0200.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0200.TabIndex = 78
        '
        'c_tb0709
        '
        Me.c_tb0709.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0709.Location = New System.Drawing.Point(508, 208)
        Me.c_tb0709.Name = "c_tb0709"
        Me.c_tb0709.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0709.TabIndex = 155
        '
        'c_tb0708
        '
        Me.c_tb0708.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0708.Location = New System.Drawing.Point(456, 208)
        Me.c_tb0708.Name = "c_tb0708"
        Me.c_tb0708.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0708.TabIndex = 154
        '
        'c_tb0707
        '
        Me.c_tb0707.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0707.Location = New System.Drawing.Point(404, 208)
        Me.c_tb0707.Name = "c_tb0707"
        Me.c_tb0707.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0707.TabIndex = 153
        '
        'c_tb0706
        '
        Me.c_tb0706.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0706.Location = New System.Drawing.Point(352, 208)
        Me.c_tb0706.Name = "c_tb0706"
        Me.c_tb0706.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0706.TabIndex = 152
        '
        'c_tb0705
        '
        Me.c_tb0705.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0705.Location = New System.Drawing.Point(300, 208)
        Me.c_tb0705.Name = "c_tb0705"
        Me.c_tb0705.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0705.TabIndex = 151
        '
        'c_tb0704
        '
        Me.c_tb0704.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0704.Location = New System.Drawing.Point(248, 208)
        Me.c_tb0704.Name = "c_tb0704"
        Me.c_tb0704.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0704.TabIndex = 150
        '
        'c_tb0703
        '
        Me.c_tb0703.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0703.Location = New System.Drawing.Point(196, 208)
        Me.c_tb0703.Name = "c_tb0703"
        Me.c_tb0703.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0703.TabIndex = 149
        '
        'c_tb0702
        '
        Me.c_tb0702.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0702.Location = New System.Drawing.Point(144, 208)
        Me.c_tb0702.Name = "c_tb0702"
        Me.c_tb0702.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0702.TabIndex = 148
        '
        'c_tb0701
        '
        Me.c_tb0701.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0701.Location = New System.Drawing.Point(92, 208)
        Me.c_tb0701.Name = "c_tb0701"
        Me.c_tb0701.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0701.TabIndex = 147
        '
        'c_cb0701
        '
        Me.c_cb0701.AutoSize = True
        Me.c_cb0701.Location = New System.Drawing.Point(660, 210)
        Me.c_cb0701.Name = "c_cb0701"
        Me.c_cb0701.Size = New System.Drawing.Size(81, 17)
        Me.c_cb0701.TabIndex = 146
        Me.c_cb0701.Text = "CheckBox9"
        Me.c_cb0701.UseVisualStyleBackColor = True
        '
        'c_cb0700
        '
        Me.c_cb0700.AutoSize = True
        Me.c_cb0700.Location = New System.Drawing.Point(572, 210)
        Me.c_cb0700.Name = "c_cb0700"
        Me.c_cb0700.Size = New System.Drawing.Size(87, 17)
        Me.c_cb0700.TabIndex = 145
        Me.c_cb0700.Text = "CheckBox10"
        Me.c_cb0700.UseVisualStyleBackColor = True
        '
        'c_indice07
        '
        Me.c_indice07.AutoSize = True
        Me.c_indice07.Location = New System.Drawing.Point(6, 211)
        Me.c_indice07.Name = "c_indice07"
        Me.c_indice07.Size = New System.Drawing.Size(25, 13)
        Me.c_indice07.TabIndex = 144
        Me.c_indice07.Text = "124"
        '
        'c_tb0700
        '
        Me.c_tb0700.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0700.Location = New System.Drawing.Point(38, 208)
        Me.c_tb0700.Name = "c_tb0700"
        Me.c_tb0700.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0700.TabIndex = 143
        '
        'c_tb0609
        '
        Me.c_tb0609.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0609.Location = New System.Drawing.Point(508, 184)
        Me.c_tb0609.Name = "c_tb0609"
        Me.c_tb0609.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0609.TabIndex = 142
        '
        'c_tb0608
        '
        Me.c_tb0608.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0608.Location = New System.Drawing.Point(456, 184)
        Me.c_tb0608.Name = "c_tb0608"
        Me.c_tb0608.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0608.TabIndex = 141
        '
        'c_tb0607
        '
        Me.c_tb0607.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0607.Location = New System.Drawing.Point(404, 184)
        Me.c_tb0607.Name = "c_tb0607"
        Me.c_tb0607.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0607.TabIndex = 140
        '
        'c_tb0606
        '
        Me.c_tb0606.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0606.Location = New System.Drawing.Point(352, 184)
        Me.c_tb0606.Name = "c_tb0606"
        Me.c_tb0606.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0606.TabIndex = 139
        '
        'c_tb0605
        '
        Me.c_tb0605.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0605.Location = New System.Drawing.Point(300, 184)
        Me.c_tb0605.Name = "c_tb0605"
        Me.c_tb0605.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0605.TabIndex = 138
        '
        'c_tb0604
        '
        Me.c_tb0604.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0604.Location = New System.Drawing.Point(248, 184)
        Me.c_tb0604.Name = "c_tb0604"
        Me.c_tb0604.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0604.TabIndex = 137
        '
        'c_tb0603
        '
        Me.c_tb0603.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0603.Location = New System.Drawing.Point(196, 184)
        Me.c_tb0603.Name = "c_tb0603"
        Me.c_tb0603.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0603.TabIndex = 136
        '
        'c_tb0602
        '
        Me.c_tb0602.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0602.Location = New System.Drawing.Point(144, 184)
        Me.c_tb0602.Name = "c_tb0602"
        Me.c_tb0602.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0602.TabIndex = 135
        '
        'c_tb0601
        '
        Me.c_tb0601.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0601.Location = New System.Drawing.Point(92, 184)
        Me.c_tb0601.Name = "c_tb0601"
        Me.c_tb0601.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0601.TabIndex = 134
        '
        'c_cb0601
        '
        Me.c_cb0601.AutoSize = True
        Me.c_cb0601.Location = New System.Drawing.Point(660, 186)
        Me.c_cb0601.Name = "c_cb0601"
        Me.c_cb0601.Size = New System.Drawing.Size(87, 17)
        Me.c_cb0601.TabIndex = 133
        Me.c_cb0601.Text = "CheckBox11"
        Me.c_cb0601.UseVisualStyleBackColor = True
        '
        'c_cb0600
        '
        Me.c_cb0600.AutoSize = True
        Me.c_cb0600.Location = New System.Drawing.Point(572, 186)
        Me.c_cb0600.Name = "c_cb0600"
        Me.c_cb0600.Size = New System.Drawing.Size(87, 17)
        Me.c_cb0600.TabIndex = 132
        Me.c_cb0600.Text = "CheckBox12"
        Me.c_cb0600.UseVisualStyleBackColor = True
        '
        'c_indice06
        '
        Me.c_indice06.AutoSize = True
        Me.c_indice06.Location = New System.Drawing.Point(6, 187)
        Me.c_indice06.Name = "c_indice06"
        Me.c_indice06.Size = New System.Drawing.Size(25, 13)
        Me.c_indice06.TabIndex = 131
        Me.c_indice06.Text = "124"
        '
        'c_tb0600
        '
        Me.c_tb0600.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0600.Location = New System.Drawing.Point(38, 184)
        Me.c_tb0600.Name = "c_tb0600"
        Me.c_tb0600.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0600.TabIndex = 130
        '
        'c_tb0509
        '
        Me.c_tb0509.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0509.Location = New System.Drawing.Point(508, 160)
        Me.c_tb0509.Name = "c_tb0509"
        Me.c_tb0509.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0509.TabIndex = 129
        '
        'c_tb0508
        '
        Me.c_tb0508.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0508.Location = New System.Drawing.Point(456, 160)
        Me.c_tb0508.Name = "c_tb0508"
        Me.c_tb0508.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0508.TabIndex = 128
        '
        'c_tb0507
        '
        Me.c_tb0507.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0507.Location = New System.Drawing.Point(404, 160)
        Me.c_tb0507.Name = "c_tb0507"
        Me.c_tb0507.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0507.TabIndex = 127
        '
        'c_tb0506
        '
        Me.c_tb0506.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0506.Location = New System.Drawing.Point(352, 160)
        Me.c_tb0506.Name = "c_tb0506"
        Me.c_tb0506.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0506.TabIndex = 126
        '
        'c_tb0505
        '
        Me.c_tb0505.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0505.Location = New System.Drawing.Point(300, 160)
        Me.c_tb0505.Name = "c_tb0505"
        Me.c_tb0505.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0505.TabIndex = 125
        '
        'c_tb0504
        '
        Me.c_tb0504.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0504.Location = New System.Drawing.Point(248, 160)
        Me.c_tb0504.Name = "c_tb0504"
        Me.c_tb0504.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0504.TabIndex = 124
        '
        'c_tb0503
        '
        Me.c_tb0503.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0503.Location = New System.Drawing.Point(196, 160)
        Me.c_tb0503.Name = "c_tb0503"
        Me.c_tb0503.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0503.TabIndex = 123
        '
        'c_tb0502
        '
        Me.c_tb0502.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0502.Location = New System.Drawing.Point(144, 160)
        Me.c_tb0502.Name = "c_tb0502"
        Me.c_tb0502.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0502.TabIndex = 122
        '
        'c_tb0501
        '
        Me.c_tb0501.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0501.Location = New System.Drawing.Point(92, 160)
        Me.c_tb0501.Name = "c_tb0501"
        Me.c_tb0501.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0501.TabIndex = 121
        '
        'c_cb0501
        '
        Me.c_cb0501.AutoSize = True
        Me.c_cb0501.Location = New System.Drawing.Point(660, 162)
        Me.c_cb0501.Name = "c_cb0501"
        Me.c_cb0501.Size = New System.Drawing.Size(87, 17)
        Me.c_cb0501.TabIndex = 120
        Me.c_cb0501.Text = "CheckBox13"
        Me.c_cb0501.UseVisualStyleBackColor = True
        '
        'c_cb0500
        '
        Me.c_cb0500.AutoSize = True
        Me.c_cb0500.Location = New System.Drawing.Point(572, 162)
        Me.c_cb0500.Name = "c_cb0500"
        Me.c_cb0500.Size = New System.Drawing.Size(87, 17)
        Me.c_cb0500.TabIndex = 119
        Me.c_cb0500.Text = "CheckBox14"
        Me.c_cb0500.UseVisualStyleBackColor = True
        '
        'c_indice05
        '
        Me.c_indice05.AutoSize = True
        Me.c_indice05.Location = New System.Drawing.Point(6, 163)
        Me.c_indice05.Name = "c_indice05"
        Me.c_indice05.Size = New System.Drawing.Size(25, 13)
        Me.c_indice05.TabIndex = 118
        Me.c_indice05.Text = "124"
        '
        'c_tb0500
        '
        Me.c_tb0500.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0500.Location = New System.Drawing.Point(38, 160)
        Me.c_tb0500.Name = "c_tb0500"
        Me.c_tb0500.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0500.TabIndex = 117
        '
        'c_tb0409
        '
        Me.c_tb0409.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0409.Location = New System.Drawing.Point(508, 136)
        Me.c_tb0409.Name = "c_tb0409"
        Me.c_tb0409.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0409.TabIndex = 116
        '
        'c_tb0408
        '
        Me.c_tb0408.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0408.Location = New System.Drawing.Point(456, 136)
        Me.c_tb0408.Name = "c_tb0408"
        Me.c_tb0408.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0408.TabIndex = 115
        '
        'c_tb0407
        '
        Me.c_tb0407.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0407.Location = New System.Drawing.Point(404, 136)
        Me.c_tb0407.Name = "c_tb0407"
        Me.c_tb0407.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0407.TabIndex = 114
        '
        'c_tb0406
        '
        Me.c_tb0406.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0406.Location = New System.Drawing.Point(352, 136)
        Me.c_tb0406.Name = "c_tb0406"
        Me.c_tb0406.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0406.TabIndex = 113
        '
        'c_tb0405
        '
        Me.c_tb0405.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0405.Location = New System.Drawing.Point(300, 136)
        Me.c_tb0405.Name = "c_tb0405"
        Me.c_tb0405.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0405.TabIndex = 112
        '
        'c_tb0404
        '
        Me.c_tb0404.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0404.Location = New System.Drawing.Point(248, 136)
        Me.c_tb0404.Name = "c_tb0404"
        Me.c_tb0404.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0404.TabIndex = 111
        '
        'c_tb0403
        '
        Me.c_tb0403.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0403.Location = New System.Drawing.Point(196, 136)
        Me.c_tb0403.Name = "c_tb0403"
        Me.c_tb0403.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0403.TabIndex = 110
        '
        'c_tb0402
        '
        Me.c_tb0402.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0402.Location = New System.Drawing.Point(144, 136)
        Me.c_tb0402.Name = "c_tb0402"
        Me.c_tb0402.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0402.TabIndex = 109
        '
        'c_tb0401
        '
        Me.c_tb0401.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0401.Location = New System.Drawing.Point(92, 136)
        Me.c_tb0401.Name = "c_tb0401"
        Me.c_tb0401.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0401.TabIndex = 108
        '
        'c_cb0401
        '
        Me.c_cb0401.AutoSize = True
        Me.c_cb0401.Location = New System.Drawing.Point(660, 138)
        Me.c_cb0401.Name = "c_cb0401"
        Me.c_cb0401.Size = New System.Drawing.Size(87, 17)
        Me.c_cb0401.TabIndex = 107
        Me.c_cb0401.Text = "CheckBox15"
        Me.c_cb0401.UseVisualStyleBackColor = True
        '
        'c_cb0400
        '
        Me.c_cb0400.AutoSize = True
        Me.c_cb0400.Location = New System.Drawing.Point(572, 138)
        Me.c_cb0400.Name = "c_cb0400"
        Me.c_cb0400.Size = New System.Drawing.Size(87, 17)
        Me.c_cb0400.TabIndex = 106
        Me.c_cb0400.Text = "CheckBox16"
        Me.c_cb0400.UseVisualStyleBackColor = True
        '
        'c_indice04
        '
        Me.c_indice04.AutoSize = True
        Me.c_indice04.Location = New System.Drawing.Point(6, 139)
        Me.c_indice04.Name = "c_indice04"
        Me.c_indice04.Size = New System.Drawing.Size(25, 13)
        Me.c_indice04.TabIndex = 105
        Me.c_indice04.Text = "124"
        '
        'c_tb0400
        '
        Me.c_tb0400.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0400.Location = New System.Drawing.Point(38, 136)
        Me.c_tb0400.Name = "c_tb0400"
        Me.c_tb0400.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0400.TabIndex = 104
        '
        'c_tb0909
        '
        Me.c_tb0909.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0909.Location = New System.Drawing.Point(508, 256)
        Me.c_tb0909.Name = "c_tb0909"
        Me.c_tb0909.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0909.TabIndex = 181
        '
        'c_tb0908
        '
        Me.c_tb0908.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0908.Location = New System.Drawing.Point(456, 256)
        Me.c_tb0908.Name = "c_tb0908"
        Me.c_tb0908.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0908.TabIndex = 180
        '
        'c_tb0907
        '
        Me.c_tb0907.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0907.Location = New System.Drawing.Point(404, 256)
        Me.c_tb0907.Name = "c_tb0907"
        Me.c_tb0907.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0907.TabIndex = 179
        '
        'c_tb0906
        '
        Me.c_tb0906.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0906.Location = New System.Drawing.Point(352, 256)
        Me.c_tb0906.Name = "c_tb0906"
        Me.c_tb0906.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0906.TabIndex = 178
        '
        'c_tb0905
        '
        Me.c_tb0905.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0905.Location = New System.Drawing.Point(300, 256)
        Me.c_tb0905.Name = "c_tb0905"
        Me.c_tb0905.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0905.TabIndex = 177
        '
        'c_tb0904
        '
        Me.c_tb0904.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0904.Location = New System.Drawing.Point(248, 256)
        Me.c_tb0904.Name = "c_tb0904"
        Me.c_tb0904.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0904.TabIndex = 176
        '
        'c_tb0903
        '
        Me.c_tb0903.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0903.Location = New System.Drawing.Point(196, 256)
        Me.c_tb0903.Name = "c_tb0903"
        Me.c_tb0903.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0903.TabIndex = 175
        '
        'c_tb0902
        '
        Me.c_tb0902.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0902.Location = New System.Drawing.Point(144, 256)
        Me.c_tb0902.Name = "c_tb0902"
        Me.c_tb0902.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0902.TabIndex = 174
        '
        'c_tb0901
        '
        Me.c_tb0901.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0901.Location = New System.Drawing.Point(92, 256)
        Me.c_tb0901.Name = "c_tb0901"
        Me.c_tb0901.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0901.TabIndex = 173
        '
        'c_cb0901
        '
        Me.c_cb0901.AutoSize = True
        Me.c_cb0901.Location = New System.Drawing.Point(660, 258)
        Me.c_cb0901.Name = "c_cb0901"
        Me.c_cb0901.Size = New System.Drawing.Size(87, 17)
        Me.c_cb0901.TabIndex = 172
        Me.c_cb0901.Text = "CheckBox17"
        Me.c_cb0901.UseVisualStyleBackColor = True
        '
        'c_cb0900
        '
        Me.c_cb0900.AutoSize = True
        Me.c_cb0900.Location = New System.Drawing.Point(572, 258)
        Me.c_cb0900.Name = "c_cb0900"
        Me.c_cb0900.Size = New System.Drawing.Size(87, 17)
        Me.c_cb0900.TabIndex = 171
        Me.c_cb0900.Text = "CheckBox18"
        Me.c_cb0900.UseVisualStyleBackColor = True
        '
        'c_indice09
        '
        Me.c_indice09.AutoSize = True
        Me.c_indice09.Location = New System.Drawing.Point(6, 259)
        Me.c_indice09.Name = "c_indice09"
        Me.c_indice09.Size = New System.Drawing.Size(25, 13)
        Me.c_indice09.TabIndex = 170
        Me.c_indice09.Text = "124"
        '
        'c_tb0900
        '
        Me.c_tb0900.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0900.Location = New System.Drawing.Point(38, 256)
        Me.c_tb0900.Name = "c_tb0900"
        Me.c_tb0900.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0900.TabIndex = 169
        '
        'c_tb0809
        '
        Me.c_tb0809.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0809.Location = New System.Drawing.Point(508, 232)
        Me.c_tb0809.Name = "c_tb0809"
        Me.c_tb0809.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0809.TabIndex = 168
        '
        'c_tb0808
        '
        Me.c_tb0808.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0808.Location = New System.Drawing.Point(456, 232)
        Me.c_tb0808.Name = "c_tb0808"
        Me.c_tb0808.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0808.TabIndex = 167
        '
        'c_tb0807
        '
        Me.c_tb0807.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0807.Location = New System.Drawing.Point(404, 232)
        Me.c_tb0807.Name = "c_tb0807"
        Me.c_tb0807.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0807.TabIndex = 166
        '
        'c_tb0806
        '
        Me.c_tb0806.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0806.Location = New System.Drawing.Point(352, 232)
        Me.c_tb0806.Name = "c_tb0806"
        Me.c_tb0806.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0806.TabIndex = 165
        '
        'c_tb0805
        '
        Me.c_tb0805.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0805.Location = New System.Drawing.Point(300, 232)
        Me.c_tb0805.Name = "c_tb0805"
        Me.c_tb0805.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0805.TabIndex = 164
        '
        'c_tb0804
        '
        Me.c_tb0804.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0804.Location = New System.Drawing.Point(248, 232)
        Me.c_tb0804.Name = "c_tb0804"
        Me.c_tb0804.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0804.TabIndex = 163
        '
        'c_tb0803
        '
        Me.c_tb0803.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0803.Location = New System.Drawing.Point(196, 232)
        Me.c_tb0803.Name = "c_tb0803"
        Me.c_tb0803.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0803.TabIndex = 162
        '
        'c_tb0802
        '
        Me.c_tb0802.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0802.Location = New System.Drawing.Point(144, 232)
        Me.c_tb0802.Name = "c_tb0802"
        Me.c_tb0802.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0802.TabIndex = 161
        '
        'c_tb0801
        '
        Me.c_tb0801.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0801.Location = New System.Drawing.Point(92, 232)
        Me.c_tb0801.Name = "c_tb0801"
        Me.c_tb0801.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0801.TabIndex = 160
        '
        'c_cb0801
        '
        Me.c_cb0801.AutoSize = True
        Me.c_cb0801.Location = New System.Drawing.Point(660, 234)
        Me.c_cb0801.Name = "c_cb0801"
        Me.c_cb0801.Size = New System.Drawing.Size(87, 17)
        Me.c_cb0801.TabIndex = 159
        Me.c_cb0801.Text = "CheckBox19"
        Me.c_cb0801.UseVisualStyleBackColor = True
        '
        'c_cb0800
        '
        Me.c_cb0800.AutoSize = True
        Me.c_cb0800.Location = New System.Drawing.Point(572, 234)
        Me.c_cb0800.Name = "c_cb0800"
        Me.c_cb0800.Size = New System.Drawing.Size(87, 17)
        Me.c_cb0800.TabIndex = 158
        Me.c_cb0800.Text = "CheckBox20"
        Me.c_cb0800.UseVisualStyleBackColor = True
        '
        'c_indice08
        '
        Me.c_indice08.AutoSize = True
        Me.c_indice08.Location = New System.Drawing.Point(6, 235)
        Me.c_indice08.Name = "c_indice08"
        Me.c_indice08.Size = New System.Drawing.Size(25, 13)
        Me.c_indice08.TabIndex = 157
        Me.c_indice08.Text = "124"
        '
        'c_tb0800
        '
        Me.c_tb0800.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb0800.Location = New System.Drawing.Point(38, 232)
        Me.c_tb0800.Name = "c_tb0800"
        Me.c_tb0800.Size = New System.Drawing.Size(48, 20)
        Me.c_tb0800.TabIndex = 156
        '
        'c_tb1909
        '
        Me.c_tb1909.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1909.Location = New System.Drawing.Point(508, 496)
        Me.c_tb1909.Name = "c_tb1909"
        Me.c_tb1909.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1909.TabIndex = 311
        '
        'c_tb1908
        '
        Me.c_tb1908.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1908.Location = New System.Drawing.Point(456, 496)
        Me.c_tb1908.Name = "c_tb1908"
        Me.c_tb1908.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1908.TabIndex = 310
        '
        'c_tb1907
        '
        Me.c_tb1907.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1907.Location = New System.Drawing.Point(404, 496)
        Me.c_tb1907.Name = "c_tb1907"
        Me.c_tb1907.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1907.TabIndex = 309
        '
        'c_tb1906
        '
        Me.c_tb1906.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1906.Location = New System.Drawing.Point(352, 496)
        Me.c_tb1906.Name = "c_tb1906"
        Me.c_tb1906.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1906.TabIndex = 308
        '
        'c_tb1905
        '
        Me.c_tb1905.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1905.Location = New System.Drawing.Point(300, 496)
        Me.c_tb1905.Name = "c_tb1905"
        Me.c_tb1905.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1905.TabIndex = 307
        '
        'c_tb1904
        '
        Me.c_tb1904.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1904.Location = New System.Drawing.Point(248, 496)
        Me.c_tb1904.Name = "c_tb1904"
        Me.c_tb1904.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1904.TabIndex = 306
        '
        'c_tb1903
        '
        Me.c_tb1903.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1903.Location = New System.Drawing.Point(196, 496)
        Me.c_tb1903.Name = "c_tb1903"
        Me.c_tb1903.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1903.TabIndex = 305
        '
        'c_tb1902
        '
        Me.c_tb1902.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1902.Location = New System.Drawing.Point(144, 496)
        Me.c_tb1902.Name = "c_tb1902"
        Me.c_tb1902.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1902.TabIndex = 304
        '
        'c_tb1901
        '
        Me.c_tb1901.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1901.Location = New System.Drawing.Point(92, 496)
        Me.c_tb1901.Name = "c_tb1901"
        Me.c_tb1901.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1901.TabIndex = 303
        '
        'c_cb1901
        '
        Me.c_cb1901.AutoSize = True
        Me.c_cb1901.Location = New System.Drawing.Point(660, 498)
        Me.c_cb1901.Name = "c_cb1901"
        Me.c_cb1901.Size = New System.Drawing.Size(87, 17)
        Me.c_cb1901.TabIndex = 302
        Me.c_cb1901.Text = "CheckBox21"
        Me.c_cb1901.UseVisualStyleBackColor = True
        '
        'c_cb1900
        '
        Me.c_cb1900.AutoSize = True
        Me.c_cb1900.Location = New System.Drawing.Point(572, 498)
        Me.c_cb1900.Name = "c_cb1900"
        Me.c_cb1900.Size = New System.Drawing.Size(87, 17)
        Me.c_cb1900.TabIndex = 301
        Me.c_cb1900.Text = "CheckBox22"
        Me.c_cb1900.UseVisualStyleBackColor = True
        '
        'c_indice19
        '
        Me.c_indice19.AutoSize = True
        Me.c_indice19.Location = New System.Drawing.Point(6, 499)
        Me.c_indice19.Name = "c_indice19"
        Me.c_indice19.Size = New System.Drawing.Size(25, 13)
        Me.c_indice19.TabIndex = 300
        Me.c_indice19.Text = "124"
        '
        'c_tb1900
        '
        Me.c_tb1900.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1900.Location = New System.Drawing.Point(38, 496)
        Me.c_tb1900.Name = "c_tb1900"
        Me.c_tb1900.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1900.TabIndex = 299
        '
        'c_tb1809
        '
        Me.c_tb1809.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1809.Location = New System.Drawing.Point(508, 472)
        Me.c_tb1809.Name = "c_tb1809"
        Me.c_tb1809.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1809.TabIndex = 298
        '
        'c_tb1808
        '
        Me.c_tb1808.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1808.Location = New System.Drawing.Point(456, 472)
        Me.c_tb1808.Name = "c_tb1808"
        Me.c_tb1808.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1808.TabIndex = 297
        '
        'c_tb1807
        '
        Me.c_tb1807.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1807.Location = New System.Drawing.Point(404, 472)
        Me.c_tb1807.Name = "c_tb1807"
        Me.c_tb1807.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1807.TabIndex = 296
        '
        'c_tb1806
        '
        Me.c_tb1806.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1806.Location = New System.Drawing.Point(352, 472)
        Me.c_tb1806.Name = "c_tb1806"
        Me.c_tb1806.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1806.TabIndex = 295
        '
        'c_tb1805
        '
        Me.c_tb1805.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1805.Location = New System.Drawing.Point(300, 472)
        Me.c_tb1805.Name = "c_tb1805"
        Me.c_tb1805.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1805.TabIndex = 294
        '
        'c_tb1804
        '
        Me.c_tb1804.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1804.Location = New System.Drawing.Point(248, 472)
        Me.c_tb1804.Name = "c_tb1804"
        Me.c_tb1804.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1804.TabIndex = 293
        '
        'c_tb1803
        '
        Me.c_tb1803.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1803.Location = New System.Drawing.Point(196, 472)
        Me.c_tb1803.Name = "c_tb1803"
        Me.c_tb1803.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1803.TabIndex = 292
        '
        'c_tb1802
        '
        Me.c_tb1802.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1802.Location = New System.Drawing.Point(144, 472)
        Me.c_tb1802.Name = "c_tb1802"
        Me.c_tb1802.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1802.TabIndex = 291
        '
        'c_tb1801
        '
        Me.c_tb1801.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1801.Location = New System.Drawing.Point(92, 472)
        Me.c_tb1801.Name = "c_tb1801"
        Me.c_tb1801.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1801.TabIndex = 290
        '
        'c_cb1801
        '
        Me.c_cb1801.AutoSize = True
        Me.c_cb1801.Location = New System.Drawing.Point(660, 474)
        Me.c_cb1801.Name = "c_cb1801"
        Me.c_cb1801.Size = New System.Drawing.Size(87, 17)
        Me.c_cb1801.TabIndex = 289
        Me.c_cb1801.Text = "CheckBox23"
        Me.c_cb1801.UseVisualStyleBackColor = True
        '
        'c_cb1800
        '
        Me.c_cb1800.AutoSize = True
        Me.c_cb1800.Location = New System.Drawing.Point(572, 474)
        Me.c_cb1800.Name = "c_cb1800"
        Me.c_cb1800.Size = New System.Drawing.Size(87, 17)
        Me.c_cb1800.TabIndex = 288
        Me.c_cb1800.Text = "CheckBox24"
        Me.c_cb1800.UseVisualStyleBackColor = True
        '
        'c_indice18
        '
        Me.c_indice18.AutoSize = True
        Me.c_indice18.Location = New System.Drawing.Point(6, 475)
        Me.c_indice18.Name = "c_indice18"
        Me.c_indice18.Size = New System.Drawing.Size(25, 13)
        Me.c_indice18.TabIndex = 287
        Me.c_indice18.Text = "124"
        '
        'c_tb1800
        '
        Me.c_tb1800.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1800.Location = New System.Drawing.Point(38, 472)
        Me.c_tb1800.Name = "c_tb1800"
        Me.c_tb1800.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1800.TabIndex = 286
        '
        'c_tb1709
        '
        Me.c_tb1709.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1709.Location = New System.Drawing.Point(508, 448)
        Me.c_tb1709.Name = "c_tb1709"
        Me.c_tb1709.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1709.TabIndex = 285
        '
        'c_tb1708
        '
        Me.c_tb1708.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1708.Location = New System.Drawing.Point(456, 448)
        Me.c_tb1708.Name = "c_tb1708"
        Me.c_tb1708.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1708.TabIndex = 284
        '
        'c_tb1707
        '
        Me.c_tb1707.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1707.Location = New System.Drawing.Point(404, 448)
        Me.c_tb1707.Name = "c_tb1707"
        Me.c_tb1707.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1707.TabIndex = 283
        '
        'c_tb1706
        '
        Me.c_tb1706.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1706.Location = New System.Drawing.Point(352, 448)
        Me.c_tb1706.Name = "c_tb1706"
        Me.c_tb1706.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1706.TabIndex = 282
        '
        'c_tb1705
        '
        Me.c_tb1705.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1705.Location = New System.Drawing.Point(300, 448)
        Me.c_tb1705.Name = "c_tb1705"
        Me.c_tb1705.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1705.TabIndex = 281
        '
        'c_tb1704
        '
        Me.c_tb1704.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1704.Location = New System.Drawing.Point(248, 448)
        Me.c_tb1704.Name = "c_tb1704"
        Me.c_tb1704.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1704.TabIndex = 280
        '
        'c_tb1703
        '
        Me.c_tb1703.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1703.Location = New System.Drawing.Point(196, 448)
        Me.c_tb1703.Name = "c_tb1703"
        Me.c_tb1703.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1703.TabIndex = 279
        '
        'c_tb1702
        '
        Me.c_tb1702.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1702.Location = New System.Drawing.Point(144, 448)
        Me.c_tb1702.Name = "c_tb1702"
        Me.c_tb1702.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1702.TabIndex = 278
        '
        'c_tb1701
        '
        Me.c_tb1701.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1701.Location = New System.Drawing.Point(92, 448)
        Me.c_tb1701.Name = "c_tb1701"
        Me.c_tb1701.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1701.TabIndex = 277
        '
        'c_cb1701
        '
        Me.c_cb1701.AutoSize = True
        Me.c_cb1701.Location = New System.Drawing.Point(660, 450)
        Me.c_cb1701.Name = "c_cb1701"
        Me.c_cb1701.Size = New System.Drawing.Size(87, 17)
        Me.c_cb1701.TabIndex = 276
        Me.c_cb1701.Text = "CheckBox25"
        Me.c_cb1701.UseVisualStyleBackColor = True
        '
        'c_cb1700
        '
        Me.c_cb1700.AutoSize = True
        Me.c_cb1700.Location = New System.Drawing.Point(572, 450)
        Me.c_cb1700.Name = "c_cb1700"
        Me.c_cb1700.Size = New System.Drawing.Size(87, 17)
        Me.c_cb1700.TabIndex = 275
        Me.c_cb1700.Text = "CheckBox26"
        Me.c_cb1700.UseVisualStyleBackColor = True
        '
        'c_indice17
        '
        Me.c_indice17.AutoSize = True
        Me.c_indice17.Location = New System.Drawing.Point(6, 451)
        Me.c_indice17.Name = "c_indice17"
        Me.c_indice17.Size = New System.Drawing.Size(25, 13)
        Me.c_indice17.TabIndex = 274
        Me.c_indice17.Text = "124"
        '
        'c_tb1700
        '
        Me.c_tb1700.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1700.Location = New System.Drawing.Point(38, 448)
        Me.c_tb1700.Name = "c_tb1700"
        Me.c_tb1700.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1700.TabIndex = 273
        '
        'c_tb1609
        '
        Me.c_tb1609.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1609.Location = New System.Drawing.Point(508, 424)
        Me.c_tb1609.Name = "c_tb1609"
        Me.c_tb1609.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1609.TabIndex = 272
        '
        'c_tb1608
        '
        Me.c_tb1608.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1608.Location = New System.Drawing.Point(456, 424)
        Me.c_tb1608.Name = "c_tb1608"
        Me.c_tb1608.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1608.TabIndex = 271
        '
        'c_tb1607
        '
        Me.c_tb1607.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1607.Location = New System.Drawing.Point(404, 424)
        Me.c_tb1607.Name = "c_tb1607"
        Me.c_tb1607.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1607.TabIndex = 270
        '
        'c_tb1606
        '
        Me.c_tb1606.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1606.Location = New System.Drawing.Point(352, 424)
        Me.c_tb1606.Name = "c_tb1606"
        Me.c_tb1606.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1606.TabIndex = 269
        '
        'c_tb1605
        '
        Me.c_tb1605.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1605.Location = New System.Drawing.Point(300, 424)
        Me.c_tb1605.Name = "c_tb1605"
        Me.c_tb1605.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1605.TabIndex = 268
        '
        'c_tb1604
        '
        Me.c_tb1604.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1604.Location = New System.Drawing.Point(248, 424)
        Me.c_tb1604.Name = "c_tb1604"
        Me.c_tb1604.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1604.TabIndex = 267
        '
        'c_tb1603
        '
        Me.c_tb1603.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1603.Location = New System.Drawing.Point(196, 424)
        Me.c_tb1603.Name = "c_tb1603"
        Me.c_tb1603.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1603.TabIndex = 266
        '
        'c_tb1602
        '
        Me.c_tb1602.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1602.Location = New System.Drawing.Point(144, 424)
        Me.c_tb1602.Name = "c_tb1602"
        Me.c_tb1602.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1602.TabIndex = 265
        '
        'c_tb1601
        '
        Me.c_tb1601.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1601.Location = New System.Drawing.Point(92, 424)
        Me.c_tb1601.Name = "c_tb1601"
        Me.c_tb1601.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1601.TabIndex = 264
        '
        'c_cb1601
        '
        Me.c_cb1601.AutoSize = True
        Me.c_cb1601.Location = New System.Drawing.Point(660, 426)
        Me.c_cb1601.Name = "c_cb1601"
        Me.c_cb1601.Size = New System.Drawing.Size(87, 17)
        Me.c_cb1601.TabIndex = 263
        Me.c_cb1601.Text = "CheckBox27"
        Me.c_cb1601.UseVisualStyleBackColor = True
        '
        'c_cb1600
        '
        Me.c_cb1600.AutoSize = True
        Me.c_cb1600.Location = New System.Drawing.Point(572, 426)
        Me.c_cb1600.Name = "c_cb1600"
        Me.c_cb1600.Size = New System.Drawing.Size(87, 17)
        Me.c_cb1600.TabIndex = 262
        Me.c_cb1600.Text = "CheckBox28"
        Me.c_cb1600.UseVisualStyleBackColor = True
        '
        'c_indice16
        '
        Me.c_indice16.AutoSize = True
        Me.c_indice16.Location = New System.Drawing.Point(6, 427)
        Me.c_indice16.Name = "c_indice16"
        Me.c_indice16.Size = New System.Drawing.Size(25, 13)
        Me.c_indice16.TabIndex = 261
        Me.c_indice16.Text = "124"
        '
        'c_tb1600
        '
        Me.c_tb1600.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1600.Location = New System.Drawing.Point(38, 424)
        Me.c_tb1600.Name = "c_tb1600"
        Me.c_tb1600.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1600.TabIndex = 260
        '
        'c_tb1509
        '
        Me.c_tb1509.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1509.Location = New System.Drawing.Point(508, 400)
        Me.c_tb1509.Name = "c_tb1509"
        Me.c_tb1509.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1509.TabIndex = 259
        '
        'c_tb1508
        '
        Me.c_tb1508.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1508.Location = New System.Drawing.Point(456, 400)
        Me.c_tb1508.Name = "c_tb1508"
        Me.c_tb1508.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1508.TabIndex = 258
        '
        'c_tb1507
        '
        Me.c_tb1507.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1507.Location = New System.Drawing.Point(404, 400)
        Me.c_tb1507.Name = "c_tb1507"
        Me.c_tb1507.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1507.TabIndex = 257
        '
        'c_tb1506
        '
        Me.c_tb1506.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1506.Location = New System.Drawing.Point(352, 400)
        Me.c_tb1506.Name = "c_tb1506"
        Me.c_tb1506.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1506.TabIndex = 256
        '
        'c_tb1505
        '
        Me.c_tb1505.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1505.Location = New System.Drawing.Point(300, 400)
        Me.c_tb1505.Name = "c_tb1505"
        Me.c_tb1505.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1505.TabIndex = 255
        '
        'c_tb1504
        '
        Me.c_tb1504.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1504.Location = New System.Drawing.Point(248, 400)
        Me.c_tb1504.Name = "c_tb1504"
        Me.c_tb1504.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1504.TabIndex = 254
        '
        'c_tb1503
        '
        Me.c_tb1503.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1503.Location = New System.Drawing.Point(196, 400)
        Me.c_tb1503.Name = "c_tb1503"
        Me.c_tb1503.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1503.TabIndex = 253
        '
        'c_tb1502
        '
        Me.c_tb1502.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1502.Location = New System.Drawing.Point(144, 400)
        Me.c_tb1502.Name = "c_tb1502"
        Me.c_tb1502.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1502.TabIndex = 252
        '
        'c_tb1501
        '
        Me.c_tb1501.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1501.Location = New System.Drawing.Point(92, 400)
        Me.c_tb1501.Name = "c_tb1501"
        Me.c_tb1501.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1501.TabIndex = 251
        '
        'c_cb1501
        '
        Me.c_cb1501.AutoSize = True
        Me.c_cb1501.Location = New System.Drawing.Point(660, 402)
        Me.c_cb1501.Name = "c_cb1501"
        Me.c_cb1501.Size = New System.Drawing.Size(87, 17)
        Me.c_cb1501.TabIndex = 250
        Me.c_cb1501.Text = "CheckBox29"
        Me.c_cb1501.UseVisualStyleBackColor = True
        '
        'c_cb1500
        '
        Me.c_cb1500.AutoSize = True
        Me.c_cb1500.Location = New System.Drawing.Point(572, 402)
        Me.c_cb1500.Name = "c_cb1500"
        Me.c_cb1500.Size = New System.Drawing.Size(87, 17)
        Me.c_cb1500.TabIndex = 249
        Me.c_cb1500.Text = "CheckBox30"
        Me.c_cb1500.UseVisualStyleBackColor = True
        '
        'c_indice15
        '
        Me.c_indice15.AutoSize = True
        Me.c_indice15.Location = New System.Drawing.Point(6, 403)
        Me.c_indice15.Name = "c_indice15"
        Me.c_indice15.Size = New System.Drawing.Size(25, 13)
        Me.c_indice15.TabIndex = 248
        Me.c_indice15.Text = "124"
        '
        'c_tb1500
        '
        Me.c_tb1500.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1500.Location = New System.Drawing.Point(38, 400)
        Me.c_tb1500.Name = "c_tb1500"
        Me.c_tb1500.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1500.TabIndex = 247
        '
        'c_tb1409
        '
        Me.c_tb1409.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1409.Location = New System.Drawing.Point(508, 376)
        Me.c_tb1409.Name = "c_tb1409"
        Me.c_tb1409.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1409.TabIndex = 246
        '
        'c_tb1408
        '
        Me.c_tb1408.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1408.Location = New System.Drawing.Point(456, 376)
        Me.c_tb1408.Name = "c_tb1408"
        Me.c_tb1408.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1408.TabIndex = 245
        '
        'c_tb1407
        '
        Me.c_tb1407.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1407.Location = New System.Drawing.Point(404, 376)
        Me.c_tb1407.Name = "c_tb1407"
        Me.c_tb1407.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1407.TabIndex = 244
        '
        'c_tb1406
        '
        Me.c_tb1406.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1406.Location = New System.Drawing.Point(352, 376)
        Me.c_tb1406.Name = "c_tb1406"
        Me.c_tb1406.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1406.TabIndex = 243
        '
        'c_tb1405
        '
        Me.c_tb1405.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1405.Location = New System.Drawing.Point(300, 376)
        Me.c_tb1405.Name = "c_tb1405"
        Me.c_tb1405.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1405.TabIndex = 242
        '
        'c_tb1404
        '
        Me.c_tb1404.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1404.Location = New System.Drawing.Point(248, 376)
        Me.c_tb1404.Name = "c_tb1404"
        Me.c_tb1404.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1404.TabIndex = 241
        '
        'c_tb1403
        '
        Me.c_tb1403.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1403.Location = New System.Drawing.Point(196, 376)
        Me.c_tb1403.Name = "c_tb1403"
        Me.c_tb1403.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1403.TabIndex = 240
        '
        'c_tb1402
        '
        Me.c_tb1402.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1402.Location = New System.Drawing.Point(144, 376)
        Me.c_tb1402.Name = "c_tb1402"
        Me.c_tb1402.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1402.TabIndex = 239
        '
        'c_tb1401
        '
        Me.c_tb1401.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1401.Location = New System.Drawing.Point(92, 376)
        Me.c_tb1401.Name = "c_tb1401"
        Me.c_tb1401.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1401.TabIndex = 238
        '
        'c_cb1401
        '
        Me.c_cb1401.AutoSize = True
        Me.c_cb1401.Location = New System.Drawing.Point(660, 378)
        Me.c_cb1401.Name = "c_cb1401"
        Me.c_cb1401.Size = New System.Drawing.Size(87, 17)
        Me.c_cb1401.TabIndex = 237
        Me.c_cb1401.Text = "CheckBox31"
        Me.c_cb1401.UseVisualStyleBackColor = True
        '
        'c_cb1400
        '
        Me.c_cb1400.AutoSize = True
        Me.c_cb1400.Location = New System.Drawing.Point(572, 378)
        Me.c_cb1400.Name = "c_cb1400"
        Me.c_cb1400.Size = New System.Drawing.Size(87, 17)
        Me.c_cb1400.TabIndex = 236
        Me.c_cb1400.Text = "CheckBox32"
        Me.c_cb1400.UseVisualStyleBackColor = True
        '
        'c_indice14
        '
        Me.c_indice14.AutoSize = True
        Me.c_indice14.Location = New System.Drawing.Point(6, 379)
        Me.c_indice14.Name = "c_indice14"
        Me.c_indice14.Size = New System.Drawing.Size(25, 13)
        Me.c_indice14.TabIndex = 235
        Me.c_indice14.Text = "124"
        '
        'c_tb1400
        '
        Me.c_tb1400.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1400.Location = New System.Drawing.Point(38, 376)
        Me.c_tb1400.Name = "c_tb1400"
        Me.c_tb1400.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1400.TabIndex = 234
        '
        'c_tb1309
        '
        Me.c_tb1309.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1309.Location = New System.Drawing.Point(508, 352)
        Me.c_tb1309.Name = "c_tb1309"
        Me.c_tb1309.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1309.TabIndex = 233
        '
        'c_tb1308
        '
        Me.c_tb1308.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1308.Location = New System.Drawing.Point(456, 352)
        Me.c_tb1308.Name = "c_tb1308"
        Me.c_tb1308.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1308.TabIndex = 232
        '
        'c_tb1307
        '
        Me.c_tb1307.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1307.Location = New System.Drawing.Point(404, 352)
        Me.c_tb1307.Name = "c_tb1307"
        Me.c_tb1307.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1307.TabIndex = 231
        '
        'c_tb1306
        '
        Me.c_tb1306.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1306.Location = New System.Drawing.Point(352, 352)
        Me.c_tb1306.Name = "c_tb1306"
        Me.c_tb1306.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1306.TabIndex = 230
        '
        'c_tb1305
        '
        Me.c_tb1305.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1305.Location = New System.Drawing.Point(300, 352)
        Me.c_tb1305.Name = "c_tb1305"
        Me.c_tb1305.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1305.TabIndex = 229
        '
        'c_tb1304
        '
        Me.c_tb1304.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1304.Location = New System.Drawing.Point(248, 352)
        Me.c_tb1304.Name = "c_tb1304"
        Me.c_tb1304.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1304.TabIndex = 228
        '
        'c_tb1303
        '
        Me.c_tb1303.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1303.Location = New System.Drawing.Point(196, 352)
        Me.c_tb1303.Name = "c_tb1303"
        Me.c_tb1303.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1303.TabIndex = 227
        '
        'c_tb1302
        '
        Me.c_tb1302.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1302.Location = New System.Drawing.Point(144, 352)
        Me.c_tb1302.Name = "c_tb1302"
        Me.c_tb1302.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1302.TabIndex = 226
        '
        'c_tb1301
        '
        Me.c_tb1301.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1301.Location = New System.Drawing.Point(92, 352)
        Me.c_tb1301.Name = "c_tb1301"
        Me.c_tb1301.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1301.TabIndex = 225
        '
        'c_cb1301
        '
        Me.c_cb1301.AutoSize = True
        Me.c_cb1301.Location = New System.Drawing.Point(660, 354)
        Me.c_cb1301.Name = "c_cb1301"
        Me.c_cb1301.Size = New System.Drawing.Size(87, 17)
        Me.c_cb1301.TabIndex = 224
        Me.c_cb1301.Text = "CheckBox33"
        Me.c_cb1301.UseVisualStyleBackColor = True
        '
        'c_cb1300
        '
        Me.c_cb1300.AutoSize = True
        Me.c_cb1300.Location = New System.Drawing.Point(572, 354)
        Me.c_cb1300.Name = "c_cb1300"
        Me.c_cb1300.Size = New System.Drawing.Size(87, 17)
        Me.c_cb1300.TabIndex = 223
        Me.c_cb1300.Text = "CheckBox34"
        Me.c_cb1300.UseVisualStyleBackColor = True
        '
        'c_indice13
        '
        Me.c_indice13.AutoSize = True
        Me.c_indice13.Location = New System.Drawing.Point(6, 355)
        Me.c_indice13.Name = "c_indice13"
        Me.c_indice13.Size = New System.Drawing.Size(25, 13)
        Me.c_indice13.TabIndex = 222
        Me.c_indice13.Text = "124"
        '
        'c_tb1300
        '
        Me.c_tb1300.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1300.Location = New System.Drawing.Point(38, 352)
        Me.c_tb1300.Name = "c_tb1300"
        Me.c_tb1300.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1300.TabIndex = 221
        '
        'c_tb1209
        '
        Me.c_tb1209.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1209.Location = New System.Drawing.Point(508, 328)
        Me.c_tb1209.Name = "c_tb1209"
        Me.c_tb1209.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1209.TabIndex = 220
        '
        'c_tb1208
        '
        Me.c_tb1208.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1208.Location = New System.Drawing.Point(456, 328)
        Me.c_tb1208.Name = "c_tb1208"
        Me.c_tb1208.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1208.TabIndex = 219
        '
        'c_tb1207
        '
        Me.c_tb1207.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1207.Location = New System.Drawing.Point(404, 328)
        Me.c_tb1207.Name = "c_tb1207"
        Me.c_tb1207.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1207.TabIndex = 218
        '
        'c_tb1206
        '
        Me.c_tb1206.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1206.Location = New System.Drawing.Point(352, 328)
        Me.c_tb1206.Name = "c_tb1206"
        Me.c_tb1206.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1206.TabIndex = 217
        '
        'c_tb1205
        '
        Me.c_tb1205.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1205.Location = New System.Drawing.Point(300, 328)
        Me.c_tb1205.Name = "c_tb1205"
        Me.c_tb1205.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1205.TabIndex = 216
        '
        'c_tb1204
        '
        Me.c_tb1204.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1204.Location = New System.Drawing.Point(248, 328)
        Me.c_tb1204.Name = "c_tb1204"
        Me.c_tb1204.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1204.TabIndex = 215
        '
        'c_tb1203
        '
        Me.c_tb1203.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1203.Location = New System.Drawing.Point(196, 328)
        Me.c_tb1203.Name = "c_tb1203"
        Me.c_tb1203.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1203.TabIndex = 214
        '
        'c_tb1202
        '
        Me.c_tb1202.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1202.Location = New System.Drawing.Point(144, 328)
        Me.c_tb1202.Name = "c_tb1202"
        Me.c_tb1202.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1202.TabIndex = 213
        '
        'c_tb1201
        '
        Me.c_tb1201.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1201.Location = New System.Drawing.Point(92, 328)
        Me.c_tb1201.Name = "c_tb1201"
        Me.c_tb1201.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1201.TabIndex = 212
        '
        'c_cb1201
        '
        Me.c_cb1201.AutoSize = True
        Me.c_cb1201.Location = New System.Drawing.Point(660, 330)
        Me.c_cb1201.Name = "c_cb1201"
        Me.c_cb1201.Size = New System.Drawing.Size(87, 17)
        Me.c_cb1201.TabIndex = 211
        Me.c_cb1201.Text = "CheckBox35"
        Me.c_cb1201.UseVisualStyleBackColor = True
        '
        'c_cb1200
        '
        Me.c_cb1200.AutoSize = True
        Me.c_cb1200.Location = New System.Drawing.Point(572, 330)
        Me.c_cb1200.Name = "c_cb1200"
        Me.c_cb1200.Size = New System.Drawing.Size(87, 17)
        Me.c_cb1200.TabIndex = 210
        Me.c_cb1200.Text = "CheckBox36"
        Me.c_cb1200.UseVisualStyleBackColor = True
        '
        'c_indice12
        '
        Me.c_indice12.AutoSize = True
        Me.c_indice12.Location = New System.Drawing.Point(6, 331)
        Me.c_indice12.Name = "c_indice12"
        Me.c_indice12.Size = New System.Drawing.Size(25, 13)
        Me.c_indice12.TabIndex = 209
        Me.c_indice12.Text = "124"
        '
        'c_tb1200
        '
        Me.c_tb1200.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1200.Location = New System.Drawing.Point(38, 328)
        Me.c_tb1200.Name = "c_tb1200"
        Me.c_tb1200.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1200.TabIndex = 208
        '
        'c_tb1109
        '
        Me.c_tb1109.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1109.Location = New System.Drawing.Point(508, 304)
        Me.c_tb1109.Name = "c_tb1109"
        Me.c_tb1109.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1109.TabIndex = 207
        '
        'c_tb1108
        '
        Me.c_tb1108.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1108.Location = New System.Drawing.Point(456, 304)
        Me.c_tb1108.Name = "c_tb1108"
        Me.c_tb1108.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1108.TabIndex = 206
        '
        'c_tb1107
        '
        Me.c_tb1107.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1107.Location = New System.Drawing.Point(404, 304)
        Me.c_tb1107.Name = "c_tb1107"
        Me.c_tb1107.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1107.TabIndex = 205
        '
        'c_tb1106
        '
        Me.c_tb1106.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1106.Location = New System.Drawing.Point(352, 304)
        Me.c_tb1106.Name = "c_tb1106"
        Me.c_tb1106.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1106.TabIndex = 204
        '
        'c_tb1105
        '
        Me.c_tb1105.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1105.Location = New System.Drawing.Point(300, 304)
        Me.c_tb1105.Name = "c_tb1105"
        Me.c_tb1105.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1105.TabIndex = 203
        '
        'c_tb1104
        '
        Me.c_tb1104.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1104.Location = New System.Drawing.Point(248, 304)
        Me.c_tb1104.Name = "c_tb1104"
        Me.c_tb1104.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1104.TabIndex = 202
        '
        'c_tb1103
        '
        Me.c_tb1103.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1103.Location = New System.Drawing.Point(196, 304)
        Me.c_tb1103.Name = "c_tb1103"
        Me.c_tb1103.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1103.TabIndex = 201
        '
        'c_tb1102
        '
        Me.c_tb1102.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1102.Location = New System.Drawing.Point(144, 304)
        Me.c_tb1102.Name = "c_tb1102"
        Me.c_tb1102.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1102.TabIndex = 200
        '
        'c_tb1101
        '
        Me.c_tb1101.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1101.Location = New System.Drawing.Point(92, 304)
        Me.c_tb1101.Name = "c_tb1101"
        Me.c_tb1101.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1101.TabIndex = 199
        '
        'c_cb1101
        '
        Me.c_cb1101.AutoSize = True
        Me.c_cb1101.Location = New System.Drawing.Point(660, 306)
        Me.c_cb1101.Name = "c_cb1101"
        Me.c_cb1101.Size = New System.Drawing.Size(87, 17)
        Me.c_cb1101.TabIndex = 198
        Me.c_cb1101.Text = "CheckBox37"
        Me.c_cb1101.UseVisualStyleBackColor = True
        '
        'c_cb1100
        '
        Me.c_cb1100.AutoSize = True
        Me.c_cb1100.Location = New System.Drawing.Point(572, 306)
        Me.c_cb1100.Name = "c_cb1100"
        Me.c_cb1100.Size = New System.Drawing.Size(87, 17)
        Me.c_cb1100.TabIndex = 197
        Me.c_cb1100.Text = "CheckBox38"
        Me.c_cb1100.UseVisualStyleBackColor = True
        '
        'c_indice11
        '
        Me.c_indice11.AutoSize = True
        Me.c_indice11.Location = New System.Drawing.Point(6, 307)
        Me.c_indice11.Name = "c_indice11"
        Me.c_indice11.Size = New System.Drawing.Size(25, 13)
        Me.c_indice11.TabIndex = 196
        Me.c_indice11.Text = "124"
        '
        'c_tb1100
        '
        Me.c_tb1100.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1100.Location = New System.Drawing.Point(38, 304)
        Me.c_tb1100.Name = "c_tb1100"
        Me.c_tb1100.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1100.TabIndex = 195
        '
        'c_tb1009
        '
        Me.c_tb1009.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1009.Location = New System.Drawing.Point(508, 280)
        Me.c_tb1009.Name = "c_tb1009"
        Me.c_tb1009.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1009.TabIndex = 194
        '
        'c_tb1008
        '
        Me.c_tb1008.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1008.Location = New System.Drawing.Point(456, 280)
        Me.c_tb1008.Name = "c_tb1008"
        Me.c_tb1008.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1008.TabIndex = 193
        '
        'c_tb1007
        '
        Me.c_tb1007.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1007.Location = New System.Drawing.Point(404, 280)
        Me.c_tb1007.Name = "c_tb1007"
        Me.c_tb1007.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1007.TabIndex = 192
        '
        'c_tb1006
        '
        Me.c_tb1006.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1006.Location = New System.Drawing.Point(352, 280)
        Me.c_tb1006.Name = "c_tb1006"
        Me.c_tb1006.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1006.TabIndex = 191
        '
        'c_tb1005
        '
        Me.c_tb1005.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1005.Location = New System.Drawing.Point(300, 280)
        Me.c_tb1005.Name = "c_tb1005"
        Me.c_tb1005.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1005.TabIndex = 190
        '
        'c_tb1004
        '
        Me.c_tb1004.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1004.Location = New System.Drawing.Point(248, 280)
        Me.c_tb1004.Name = "c_tb1004"
        Me.c_tb1004.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1004.TabIndex = 189
        '
        'c_tb1003
        '
        Me.c_tb1003.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1003.Location = New System.Drawing.Point(196, 280)
        Me.c_tb1003.Name = "c_tb1003"
        Me.c_tb1003.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1003.TabIndex = 188
        '
        'c_tb1002
        '
        Me.c_tb1002.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1002.Location = New System.Drawing.Point(144, 280)
        Me.c_tb1002.Name = "c_tb1002"
        Me.c_tb1002.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1002.TabIndex = 187
        '
        'c_tb1001
        '
        Me.c_tb1001.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1001.Location = New System.Drawing.Point(92, 280)
        Me.c_tb1001.Name = "c_tb1001"
        Me.c_tb1001.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1001.TabIndex = 186
        '
        'c_cb1001
        '
        Me.c_cb1001.AutoSize = True
        Me.c_cb1001.Location = New System.Drawing.Point(660, 282)
        Me.c_cb1001.Name = "c_cb1001"
        Me.c_cb1001.Size = New System.Drawing.Size(87, 17)
        Me.c_cb1001.TabIndex = 185
        Me.c_cb1001.Text = "CheckBox39"
        Me.c_cb1001.UseVisualStyleBackColor = True
        '
        'c_cb1000
        '
        Me.c_cb1000.AutoSize = True
        Me.c_cb1000.Location = New System.Drawing.Point(572, 282)
        Me.c_cb1000.Name = "c_cb1000"
        Me.c_cb1000.Size = New System.Drawing.Size(87, 17)
        Me.c_cb1000.TabIndex = 184
        Me.c_cb1000.Text = "CheckBox40"
        Me.c_cb1000.UseVisualStyleBackColor = True
        '
        'c_indice10
        '
        Me.c_indice10.AutoSize = True
        Me.c_indice10.Location = New System.Drawing.Point(6, 283)
        Me.c_indice10.Name = "c_indice10"
        Me.c_indice10.Size = New System.Drawing.Size(25, 13)
        Me.c_indice10.TabIndex = 183
        Me.c_indice10.Text = "124"
        '
        'c_tb1000
        '
        Me.c_tb1000.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_tb1000.Location = New System.Drawing.Point(38, 280)
        Me.c_tb1000.Name = "c_tb1000"
        Me.c_tb1000.Size = New System.Drawing.Size(48, 20)
        Me.c_tb1000.TabIndex = 182
        '
        'c_reimposta
        '
        Me.c_reimposta.Location = New System.Drawing.Point(292, 549)
        Me.c_reimposta.Name = "c_reimposta"
        Me.c_reimposta.Size = New System.Drawing.Size(64, 27)
        Me.c_reimposta.TabIndex = 315
        Me.c_reimposta.Text = "Reset"
        Me.c_reimposta.UseVisualStyleBackColor = True
        '
        'c_salva
        '
        Me.c_salva.AutoSize = True
        Me.c_salva.Checked = True
        Me.c_salva.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_salva.Location = New System.Drawing.Point(6, 577)
        Me.c_salva.Name = "c_salva"
        Me.c_salva.Size = New System.Drawing.Size(368, 17)
        Me.c_salva.TabIndex = 314
        Me.c_salva.Text = "Salva in custom per i nuovi lavori e per i nuovi oggeti del lavoro corrente."
        Me.c_salva.UseVisualStyleBackColor = True
        '
        'c_ok
        '
        Me.c_ok.ForeColor = System.Drawing.SystemColors.ControlText
        Me.c_ok.Location = New System.Drawing.Point(6, 549)
        Me.c_ok.Name = "c_ok"
        Me.c_ok.Size = New System.Drawing.Size(64, 27)
        Me.c_ok.TabIndex = 313
        Me.c_ok.Text = "OK"
        Me.c_ok.UseVisualStyleBackColor = True
        '
        'c_annulla
        '
        Me.c_annulla.Location = New System.Drawing.Point(72, 549)
        Me.c_annulla.Name = "c_annulla"
        Me.c_annulla.Size = New System.Drawing.Size(64, 27)
        Me.c_annulla.TabIndex = 312
        Me.c_annulla.Text = "Annulla"
        Me.c_annulla.UseVisualStyleBackColor = True
        '
        'c_tit00
        '
        Me.c_tit00.AutoSize = True
        Me.c_tit00.Location = New System.Drawing.Point(5, 4)
        Me.c_tit00.Name = "c_tit00"
        Me.c_tit00.Size = New System.Drawing.Size(39, 13)
        Me.c_tit00.TabIndex = 316
        Me.c_tit00.TabStop = True
        Me.c_tit00.Text = "LinkL1"
        '
        'c_tit01
        '
        Me.c_tit01.AutoSize = True
        Me.c_tit01.Location = New System.Drawing.Point(94, 4)
        Me.c_tit01.Name = "c_tit01"
        Me.c_tit01.Size = New System.Drawing.Size(39, 13)
        Me.c_tit01.TabIndex = 317
        Me.c_tit01.TabStop = True
        Me.c_tit01.Text = "LinkL1"
        '
        'c_tit03
        '
        Me.c_tit03.AutoSize = True
        Me.c_tit03.Location = New System.Drawing.Point(196, 4)
        Me.c_tit03.Name = "c_tit03"
        Me.c_tit03.Size = New System.Drawing.Size(39, 13)
        Me.c_tit03.TabIndex = 319
        Me.c_tit03.TabStop = True
        Me.c_tit03.Text = "LinkL1"
        '
        'c_tit02
        '
        Me.c_tit02.AutoSize = True
        Me.c_tit02.Location = New System.Drawing.Point(144, 4)
        Me.c_tit02.Name = "c_tit02"
        Me.c_tit02.Size = New System.Drawing.Size(39, 13)
        Me.c_tit02.TabIndex = 318
        Me.c_tit02.TabStop = True
        Me.c_tit02.Text = "LinkL1"
        '
        'c_tit07
        '
        Me.c_tit07.AutoSize = True
        Me.c_tit07.Location = New System.Drawing.Point(404, 4)
        Me.c_tit07.Name = "c_tit07"
        Me.c_tit07.Size = New System.Drawing.Size(39, 13)
        Me.c_tit07.TabIndex = 323
        Me.c_tit07.TabStop = True
        Me.c_tit07.Text = "LinkL1"
        '
        'c_tit06
        '
        Me.c_tit06.AutoSize = True
        Me.c_tit06.Location = New System.Drawing.Point(352, 4)
        Me.c_tit06.Name = "c_tit06"
        Me.c_tit06.Size = New System.Drawing.Size(39, 13)
        Me.c_tit06.TabIndex = 322
        Me.c_tit06.TabStop = True
        Me.c_tit06.Text = "LinkL1"
        '
        'c_tit05
        '
        Me.c_tit05.AutoSize = True
        Me.c_tit05.Location = New System.Drawing.Point(302, 4)
        Me.c_tit05.Name = "c_tit05"
        Me.c_tit05.Size = New System.Drawing.Size(39, 13)
        Me.c_tit05.TabIndex = 321
        Me.c_tit05.TabStop = True
        Me.c_tit05.Text = "LinkL1"
        '
        'c_tit04
        '
        Me.c_tit04.AutoSize = True
        Me.c_tit04.Location = New System.Drawing.Point(250, 4)
        Me.c_tit04.Name = "c_tit04"
        Me.c_tit04.Size = New System.Drawing.Size(39, 13)
        Me.c_tit04.TabIndex = 320
        Me.c_tit04.TabStop = True
        Me.c_tit04.Text = "LinkL1"
        '
        'c_tcb01
        '
        Me.c_tcb01.AutoSize = True
        Me.c_tcb01.Location = New System.Drawing.Point(662, 4)
        Me.c_tcb01.Name = "c_tcb01"
        Me.c_tcb01.Size = New System.Drawing.Size(39, 13)
        Me.c_tcb01.TabIndex = 327
        Me.c_tcb01.TabStop = True
        Me.c_tcb01.Text = "LinkL1"
        '
        'c_tcb00
        '
        Me.c_tcb00.AutoSize = True
        Me.c_tcb00.Location = New System.Drawing.Point(570, 4)
        Me.c_tcb00.Name = "c_tcb00"
        Me.c_tcb00.Size = New System.Drawing.Size(39, 13)
        Me.c_tcb00.TabIndex = 326
        Me.c_tcb00.TabStop = True
        Me.c_tcb00.Text = "LinkL1"
        '
        'c_tit09
        '
        Me.c_tit09.AutoSize = True
        Me.c_tit09.Location = New System.Drawing.Point(508, 4)
        Me.c_tit09.Name = "c_tit09"
        Me.c_tit09.Size = New System.Drawing.Size(39, 13)
        Me.c_tit09.TabIndex = 325
        Me.c_tit09.TabStop = True
        Me.c_tit09.Text = "LinkL1"
        '
        'c_tit08
        '
        Me.c_tit08.AutoSize = True
        Me.c_tit08.Location = New System.Drawing.Point(456, 4)
        Me.c_tit08.Name = "c_tit08"
        Me.c_tit08.Size = New System.Drawing.Size(39, 13)
        Me.c_tit08.TabIndex = 324
        Me.c_tit08.TabStop = True
        Me.c_tit08.Text = "LinkL1"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MenuStrip1.Size = New System.Drawing.Size(42, 24)
        Me.MenuStrip1.TabIndex = 328
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'MToolStripMenuItem
        '
        Me.MToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c_eliUlt, Me.c_eliSel, Me.c_aggCod, Me.c_aggInt, Me.c_egucol, Me.c_interrComando})
        Me.MToolStripMenuItem.Name = "MToolStripMenuItem"
        Me.MToolStripMenuItem.Size = New System.Drawing.Size(30, 20)
        Me.MToolStripMenuItem.Text = "&M"
        '
        'c_eliUlt
        '
        Me.c_eliUlt.Name = "c_eliUlt"
        Me.c_eliUlt.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.c_eliUlt.Size = New System.Drawing.Size(249, 22)
        Me.c_eliUlt.Text = "&Elimina ultima riga"
        '
        'c_eliSel
        '
        Me.c_eliSel.Name = "c_eliSel"
        Me.c_eliSel.Size = New System.Drawing.Size(249, 22)
        Me.c_eliSel.Text = "Elimina &riga selezionata"
        '
        'c_aggCod
        '
        Me.c_aggCod.Name = "c_aggCod"
        Me.c_aggCod.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.c_aggCod.Size = New System.Drawing.Size(249, 22)
        Me.c_aggCod.Text = "&Aggiungi riga in coda"
        '
        'c_aggInt
        '
        Me.c_aggInt.Name = "c_aggInt"
        Me.c_aggInt.Size = New System.Drawing.Size(249, 22)
        Me.c_aggInt.Text = "Aggiungi riga &intermedia"
        '
        'c_egucol
        '
        Me.c_egucol.Name = "c_egucol"
        Me.c_egucol.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.c_egucol.Size = New System.Drawing.Size(249, 22)
        Me.c_egucol.Text = "&Eguaglia valori colonna"
        '
        'c_interrComando
        '
        Me.c_interrComando.Name = "c_interrComando"
        Me.c_interrComando.Size = New System.Drawing.Size(249, 22)
        Me.c_interrComando.Text = "Interrompi comando"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.c_nrorig)
        Me.Panel1.Controls.Add(Me.VScrollBar1)
        Me.Panel1.Controls.Add(Me.c_tit00)
        Me.Panel1.Controls.Add(Me.c_tit09)
        Me.Panel1.Controls.Add(Me.c_tcb01)
        Me.Panel1.Controls.Add(Me.c_tit08)
        Me.Panel1.Controls.Add(Me.c_cb0500)
        Me.Panel1.Controls.Add(Me.c_tit07)
        Me.Panel1.Controls.Add(Me.c_uni00)
        Me.Panel1.Controls.Add(Me.c_indice19)
        Me.Panel1.Controls.Add(Me.c_tcb00)
        Me.Panel1.Controls.Add(Me.c_tb1900)
        Me.Panel1.Controls.Add(Me.c_tit06)
        Me.Panel1.Controls.Add(Me.c_indice18)
        Me.Panel1.Controls.Add(Me.c_cb0000)
        Me.Panel1.Controls.Add(Me.c_tb1800)
        Me.Panel1.Controls.Add(Me.c_tit05)
        Me.Panel1.Controls.Add(Me.c_indice17)
        Me.Panel1.Controls.Add(Me.c_cb0001)
        Me.Panel1.Controls.Add(Me.c_tb1700)
        Me.Panel1.Controls.Add(Me.c_tit04)
        Me.Panel1.Controls.Add(Me.c_indice16)
        Me.Panel1.Controls.Add(Me.c_cb0100)
        Me.Panel1.Controls.Add(Me.c_tb1600)
        Me.Panel1.Controls.Add(Me.c_tit03)
        Me.Panel1.Controls.Add(Me.c_indice15)
        Me.Panel1.Controls.Add(Me.c_cb0101)
        Me.Panel1.Controls.Add(Me.c_tb1500)
        Me.Panel1.Controls.Add(Me.c_tit02)
        Me.Panel1.Controls.Add(Me.c_indice14)
        Me.Panel1.Controls.Add(Me.c_cb0200)
        Me.Panel1.Controls.Add(Me.c_tb1400)
        Me.Panel1.Controls.Add(Me.c_tit01)
        Me.Panel1.Controls.Add(Me.c_indice13)
        Me.Panel1.Controls.Add(Me.c_cb0201)
        Me.Panel1.Controls.Add(Me.c_tb1300)
        Me.Panel1.Controls.Add(Me.c_cb0300)
        Me.Panel1.Controls.Add(Me.c_indice12)
        Me.Panel1.Controls.Add(Me.c_cb0301)
        Me.Panel1.Controls.Add(Me.c_tb1200)
        Me.Panel1.Controls.Add(Me.c_cb0400)
        Me.Panel1.Controls.Add(Me.c_indice11)
        Me.Panel1.Controls.Add(Me.c_cb0401)
        Me.Panel1.Controls.Add(Me.c_tb1100)
        Me.Panel1.Controls.Add(Me.c_cb0501)
        Me.Panel1.Controls.Add(Me.c_indice10)
        Me.Panel1.Controls.Add(Me.c_tb1909)
        Me.Panel1.Controls.Add(Me.c_tb1000)
        Me.Panel1.Controls.Add(Me.c_cb0600)
        Me.Panel1.Controls.Add(Me.c_indice09)
        Me.Panel1.Controls.Add(Me.c_tb1908)
        Me.Panel1.Controls.Add(Me.c_tb0900)
        Me.Panel1.Controls.Add(Me.c_cb0601)
        Me.Panel1.Controls.Add(Me.c_indice08)
        Me.Panel1.Controls.Add(Me.c_tb1907)
        Me.Panel1.Controls.Add(Me.c_tb0800)
        Me.Panel1.Controls.Add(Me.c_cb0700)
        Me.Panel1.Controls.Add(Me.c_indice07)
        Me.Panel1.Controls.Add(Me.c_tb1906)
        Me.Panel1.Controls.Add(Me.c_tb0700)
        Me.Panel1.Controls.Add(Me.c_cb0701)
        Me.Panel1.Controls.Add(Me.c_indice06)
        Me.Panel1.Controls.Add(Me.c_tb1905)
        Me.Panel1.Controls.Add(Me.c_tb0600)
        Me.Panel1.Controls.Add(Me.c_cb0800)
        Me.Panel1.Controls.Add(Me.c_indice05)
        Me.Panel1.Controls.Add(Me.c_tb1904)
        Me.Panel1.Controls.Add(Me.c_tb0500)
        Me.Panel1.Controls.Add(Me.c_cb0801)
        Me.Panel1.Controls.Add(Me.c_indice04)
        Me.Panel1.Controls.Add(Me.c_tb1903)
        Me.Panel1.Controls.Add(Me.c_tb0400)
        Me.Panel1.Controls.Add(Me.c_cb0900)
        Me.Panel1.Controls.Add(Me.c_indice03)
        Me.Panel1.Controls.Add(Me.c_tb1902)
        Me.Panel1.Controls.Add(Me.c_tb0300)
        Me.Panel1.Controls.Add(Me.c_cb0901)
        Me.Panel1.Controls.Add(Me.c_indice02)
        Me.Panel1.Controls.Add(Me.c_tb1901)
        Me.Panel1.Controls.Add(Me.c_tb0200)
        Me.Panel1.Controls.Add(Me.c_cb1000)
        Me.Panel1.Controls.Add(Me.c_indice01)
        Me.Panel1.Controls.Add(Me.c_cb1001)
        Me.Panel1.Controls.Add(Me.c_tb0100)
        Me.Panel1.Controls.Add(Me.c_cb1100)
        Me.Panel1.Controls.Add(Me.c_indice00)
        Me.Panel1.Controls.Add(Me.c_tb1809)
        Me.Panel1.Controls.Add(Me.c_tb0000)
        Me.Panel1.Controls.Add(Me.c_cb1101)
        Me.Panel1.Controls.Add(Me.c_tb1808)
        Me.Panel1.Controls.Add(Me.c_cb1200)
        Me.Panel1.Controls.Add(Me.c_tb1807)
        Me.Panel1.Controls.Add(Me.c_cb1901)
        Me.Panel1.Controls.Add(Me.c_tb1806)
        Me.Panel1.Controls.Add(Me.c_cb1201)
        Me.Panel1.Controls.Add(Me.c_tb1805)
        Me.Panel1.Controls.Add(Me.c_cb1900)
        Me.Panel1.Controls.Add(Me.c_tb1804)
        Me.Panel1.Controls.Add(Me.c_cb1300)
        Me.Panel1.Controls.Add(Me.c_tb1803)
        Me.Panel1.Controls.Add(Me.c_cb1301)
        Me.Panel1.Controls.Add(Me.c_tb1802)
        Me.Panel1.Controls.Add(Me.c_cb1400)
        Me.Panel1.Controls.Add(Me.c_tb1801)
        Me.Panel1.Controls.Add(Me.c_cb1401)
        Me.Panel1.Controls.Add(Me.c_cb1500)
        Me.Panel1.Controls.Add(Me.c_cb1501)
        Me.Panel1.Controls.Add(Me.c_tb1709)
        Me.Panel1.Controls.Add(Me.c_cb1600)
        Me.Panel1.Controls.Add(Me.c_tb1708)
        Me.Panel1.Controls.Add(Me.c_cb1601)
        Me.Panel1.Controls.Add(Me.c_tb1707)
        Me.Panel1.Controls.Add(Me.c_cb1700)
        Me.Panel1.Controls.Add(Me.c_tb1706)
        Me.Panel1.Controls.Add(Me.c_cb1701)
        Me.Panel1.Controls.Add(Me.c_tb1705)
        Me.Panel1.Controls.Add(Me.c_cb1800)
        Me.Panel1.Controls.Add(Me.c_tb1704)
        Me.Panel1.Controls.Add(Me.c_cb1801)
        Me.Panel1.Controls.Add(Me.c_tb1703)
        Me.Panel1.Controls.Add(Me.c_tb0001)
        Me.Panel1.Controls.Add(Me.c_tb1702)
        Me.Panel1.Controls.Add(Me.c_uni01)
        Me.Panel1.Controls.Add(Me.c_tb1701)
        Me.Panel1.Controls.Add(Me.c_tb0002)
        Me.Panel1.Controls.Add(Me.c_uni02)
        Me.Panel1.Controls.Add(Me.c_tb0003)
        Me.Panel1.Controls.Add(Me.c_tb1609)
        Me.Panel1.Controls.Add(Me.c_uni03)
        Me.Panel1.Controls.Add(Me.c_tb1608)
        Me.Panel1.Controls.Add(Me.c_tb0004)
        Me.Panel1.Controls.Add(Me.c_tb1607)
        Me.Panel1.Controls.Add(Me.c_uni04)
        Me.Panel1.Controls.Add(Me.c_tb1606)
        Me.Panel1.Controls.Add(Me.c_tb0005)
        Me.Panel1.Controls.Add(Me.c_tb1605)
        Me.Panel1.Controls.Add(Me.c_uni05)
        Me.Panel1.Controls.Add(Me.c_tb1604)
        Me.Panel1.Controls.Add(Me.c_tb0006)
        Me.Panel1.Controls.Add(Me.c_tb1603)
        Me.Panel1.Controls.Add(Me.c_uni06)
        Me.Panel1.Controls.Add(Me.c_tb1602)
        Me.Panel1.Controls.Add(Me.c_tb0007)
        Me.Panel1.Controls.Add(Me.c_tb1601)
        Me.Panel1.Controls.Add(Me.c_uni07)
        Me.Panel1.Controls.Add(Me.c_tb0008)
        Me.Panel1.Controls.Add(Me.c_uni08)
        Me.Panel1.Controls.Add(Me.c_tb1509)
        Me.Panel1.Controls.Add(Me.c_tb0009)
        Me.Panel1.Controls.Add(Me.c_tb1508)
        Me.Panel1.Controls.Add(Me.c_uni09)
        Me.Panel1.Controls.Add(Me.c_tb1507)
        Me.Panel1.Controls.Add(Me.c_tb0101)
        Me.Panel1.Controls.Add(Me.c_tb1506)
        Me.Panel1.Controls.Add(Me.c_tb0102)
        Me.Panel1.Controls.Add(Me.c_tb1505)
        Me.Panel1.Controls.Add(Me.c_tb0103)
        Me.Panel1.Controls.Add(Me.c_tb1504)
        Me.Panel1.Controls.Add(Me.c_tb0104)
        Me.Panel1.Controls.Add(Me.c_tb1503)
        Me.Panel1.Controls.Add(Me.c_tb0105)
        Me.Panel1.Controls.Add(Me.c_tb1502)
        Me.Panel1.Controls.Add(Me.c_tb0106)
        Me.Panel1.Controls.Add(Me.c_tb1501)
        Me.Panel1.Controls.Add(Me.c_tb0107)
        Me.Panel1.Controls.Add(Me.c_tb0108)
        Me.Panel1.Controls.Add(Me.c_tb0109)
        Me.Panel1.Controls.Add(Me.c_tb1409)
        Me.Panel1.Controls.Add(Me.c_tb0201)
        Me.Panel1.Controls.Add(Me.c_tb1408)
        Me.Panel1.Controls.Add(Me.c_tb0202)
        Me.Panel1.Controls.Add(Me.c_tb1407)
        Me.Panel1.Controls.Add(Me.c_tb0203)
        Me.Panel1.Controls.Add(Me.c_tb1406)
        Me.Panel1.Controls.Add(Me.c_tb0204)
        Me.Panel1.Controls.Add(Me.c_tb1405)
        Me.Panel1.Controls.Add(Me.c_tb0205)
        Me.Panel1.Controls.Add(Me.c_tb1404)
        Me.Panel1.Controls.Add(Me.c_tb0206)
        Me.Panel1.Controls.Add(Me.c_tb1403)
        Me.Panel1.Controls.Add(Me.c_tb0207)
        Me.Panel1.Controls.Add(Me.c_tb1402)
        Me.Panel1.Controls.Add(Me.c_tb0208)
        Me.Panel1.Controls.Add(Me.c_tb1401)
        Me.Panel1.Controls.Add(Me.c_tb0209)
        Me.Panel1.Controls.Add(Me.c_tb0301)
        Me.Panel1.Controls.Add(Me.c_tb0302)
        Me.Panel1.Controls.Add(Me.c_tb1309)
        Me.Panel1.Controls.Add(Me.c_tb0303)
        Me.Panel1.Controls.Add(Me.c_tb1308)
        Me.Panel1.Controls.Add(Me.c_tb0304)
        Me.Panel1.Controls.Add(Me.c_tb1307)
        Me.Panel1.Controls.Add(Me.c_tb0305)
        Me.Panel1.Controls.Add(Me.c_tb1306)
        Me.Panel1.Controls.Add(Me.c_tb0306)
        Me.Panel1.Controls.Add(Me.c_tb1305)
        Me.Panel1.Controls.Add(Me.c_tb0307)
        Me.Panel1.Controls.Add(Me.c_tb1304)
        Me.Panel1.Controls.Add(Me.c_tb0308)
        Me.Panel1.Controls.Add(Me.c_tb1303)
        Me.Panel1.Controls.Add(Me.c_tb0309)
        Me.Panel1.Controls.Add(Me.c_tb1302)
        Me.Panel1.Controls.Add(Me.c_tb0401)
        Me.Panel1.Controls.Add(Me.c_tb1301)
        Me.Panel1.Controls.Add(Me.c_tb0402)
        Me.Panel1.Controls.Add(Me.c_tb0403)
        Me.Panel1.Controls.Add(Me.c_tb0404)
        Me.Panel1.Controls.Add(Me.c_tb1209)
        Me.Panel1.Controls.Add(Me.c_tb0405)
        Me.Panel1.Controls.Add(Me.c_tb1208)
        Me.Panel1.Controls.Add(Me.c_tb0406)
        Me.Panel1.Controls.Add(Me.c_tb1207)
        Me.Panel1.Controls.Add(Me.c_tb0407)
        Me.Panel1.Controls.Add(Me.c_tb1206)
        Me.Panel1.Controls.Add(Me.c_tb0408)
        Me.Panel1.Controls.Add(Me.c_tb1205)
        Me.Panel1.Controls.Add(Me.c_tb0409)
        Me.Panel1.Controls.Add(Me.c_tb1204)
        Me.Panel1.Controls.Add(Me.c_tb0501)
        Me.Panel1.Controls.Add(Me.c_tb1203)
        Me.Panel1.Controls.Add(Me.c_tb0502)
        Me.Panel1.Controls.Add(Me.c_tb1202)
        Me.Panel1.Controls.Add(Me.c_tb0503)
        Me.Panel1.Controls.Add(Me.c_tb1201)
        Me.Panel1.Controls.Add(Me.c_tb0504)
        Me.Panel1.Controls.Add(Me.c_tb0505)
        Me.Panel1.Controls.Add(Me.c_tb0506)
        Me.Panel1.Controls.Add(Me.c_tb1109)
        Me.Panel1.Controls.Add(Me.c_tb0507)
        Me.Panel1.Controls.Add(Me.c_tb1108)
        Me.Panel1.Controls.Add(Me.c_tb0508)
        Me.Panel1.Controls.Add(Me.c_tb1107)
        Me.Panel1.Controls.Add(Me.c_tb0509)
        Me.Panel1.Controls.Add(Me.c_tb1106)
        Me.Panel1.Controls.Add(Me.c_tb0601)
        Me.Panel1.Controls.Add(Me.c_tb1105)
        Me.Panel1.Controls.Add(Me.c_tb0602)
        Me.Panel1.Controls.Add(Me.c_tb1104)
        Me.Panel1.Controls.Add(Me.c_tb0603)
        Me.Panel1.Controls.Add(Me.c_tb1103)
        Me.Panel1.Controls.Add(Me.c_tb0604)
        Me.Panel1.Controls.Add(Me.c_tb1102)
        Me.Panel1.Controls.Add(Me.c_tb0605)
        Me.Panel1.Controls.Add(Me.c_tb1101)
        Me.Panel1.Controls.Add(Me.c_tb0606)
        Me.Panel1.Controls.Add(Me.c_tb0607)
        Me.Panel1.Controls.Add(Me.c_tb0608)
        Me.Panel1.Controls.Add(Me.c_tb1009)
        Me.Panel1.Controls.Add(Me.c_tb0609)
        Me.Panel1.Controls.Add(Me.c_tb1008)
        Me.Panel1.Controls.Add(Me.c_tb0701)
        Me.Panel1.Controls.Add(Me.c_tb1007)
        Me.Panel1.Controls.Add(Me.c_tb0702)
        Me.Panel1.Controls.Add(Me.c_tb1006)
        Me.Panel1.Controls.Add(Me.c_tb0703)
        Me.Panel1.Controls.Add(Me.c_tb1005)
        Me.Panel1.Controls.Add(Me.c_tb0704)
        Me.Panel1.Controls.Add(Me.c_tb1004)
        Me.Panel1.Controls.Add(Me.c_tb0705)
        Me.Panel1.Controls.Add(Me.c_tb1003)
        Me.Panel1.Controls.Add(Me.c_tb0706)
        Me.Panel1.Controls.Add(Me.c_tb1002)
        Me.Panel1.Controls.Add(Me.c_tb0707)
        Me.Panel1.Controls.Add(Me.c_tb1001)
        Me.Panel1.Controls.Add(Me.c_tb0708)
        Me.Panel1.Controls.Add(Me.c_tb0709)
        Me.Panel1.Controls.Add(Me.c_tb0801)
        Me.Panel1.Controls.Add(Me.c_tb0909)
        Me.Panel1.Controls.Add(Me.c_tb0802)
        Me.Panel1.Controls.Add(Me.c_tb0908)
        Me.Panel1.Controls.Add(Me.c_tb0803)
        Me.Panel1.Controls.Add(Me.c_tb0907)
        Me.Panel1.Controls.Add(Me.c_tb0804)
        Me.Panel1.Controls.Add(Me.c_tb0906)
        Me.Panel1.Controls.Add(Me.c_tb0805)
        Me.Panel1.Controls.Add(Me.c_tb0905)
        Me.Panel1.Controls.Add(Me.c_tb0806)
        Me.Panel1.Controls.Add(Me.c_tb0904)
        Me.Panel1.Controls.Add(Me.c_tb0807)
        Me.Panel1.Controls.Add(Me.c_tb0903)
        Me.Panel1.Controls.Add(Me.c_tb0808)
        Me.Panel1.Controls.Add(Me.c_tb0902)
        Me.Panel1.Controls.Add(Me.c_tb0809)
        Me.Panel1.Controls.Add(Me.c_tb0901)
        Me.Panel1.Location = New System.Drawing.Point(6, 22)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(778, 521)
        Me.Panel1.TabIndex = 329
        '
        'c_nrorig
        '
        Me.c_nrorig.AutoSize = True
        Me.c_nrorig.Location = New System.Drawing.Point(6, 7)
        Me.c_nrorig.Name = "c_nrorig"
        Me.c_nrorig.Size = New System.Drawing.Size(13, 13)
        Me.c_nrorig.TabIndex = 328
        Me.c_nrorig.Text = "1"
        '
        'azione_c
        '
        Me.azione_c.AutoSize = True
        Me.azione_c.Location = New System.Drawing.Point(43, 6)
        Me.azione_c.Name = "azione_c"
        Me.azione_c.Size = New System.Drawing.Size(107, 13)
        Me.azione_c.TabIndex = 330
        Me.azione_c.Text = "Inserisci un comando"
        '
        'c_applica
        '
        Me.c_applica.Location = New System.Drawing.Point(138, 550)
        Me.c_applica.Name = "c_applica"
        Me.c_applica.Size = New System.Drawing.Size(64, 27)
        Me.c_applica.TabIndex = 331
        Me.c_applica.Text = "Applica"
        Me.c_applica.UseVisualStyleBackColor = True
        '
        'GestTabelle_cond
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(788, 595)
        Me.Controls.Add(Me.c_applica)
        Me.Controls.Add(Me.azione_c)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.c_reimposta)
        Me.Controls.Add(Me.c_salva)
        Me.Controls.Add(Me.c_ok)
        Me.Controls.Add(Me.c_annulla)
        Me.Controls.Add(Me.MenuStrip1)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "GestTabelle"
        Me.Text = "GestTabelle"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
