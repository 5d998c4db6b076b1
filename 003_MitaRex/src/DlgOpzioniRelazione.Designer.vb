<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgOpzioniRelazione
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgOpzioniRelazione))
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.c_i0_0_reset = New System.Windows.Forms.Button()
        Me.c_i0_2_copia = New System.Windows.Forms.Button()
        Me.c_i0_1_copia = New System.Windows.Forms.Button()
        Me.c_i0_2 = New System.Windows.Forms.RadioButton()
        Me.c_i0_1 = New System.Windows.Forms.RadioButton()
        Me.c_i0_0 = New System.Windows.Forms.RadioButton()
        Me.c_bt_canc = New System.Windows.Forms.Button()
        Me.c_bt_ok = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.c_b32 = New System.Windows.Forms.CheckBox()
        Me.c_d3 = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.c_d2 = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.c_s0 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.c_d1 = New System.Windows.Forms.NumericUpDown()
        Me.c_d0 = New System.Windows.Forms.NumericUpDown()
        Me.c_i3 = New System.Windows.Forms.NumericUpDown()
        Me.c_i2 = New System.Windows.Forms.NumericUpDown()
        Me.c_i1 = New System.Windows.Forms.NumericUpDown()
        Me.c_i4 = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.c_b1 = New System.Windows.Forms.CheckBox()
        Me.c_b0 = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.c_b10 = New System.Windows.Forms.CheckBox()
        Me.c_b3 = New System.Windows.Forms.CheckBox()
        Me.c_b2 = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.c_b4 = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.c_b5 = New System.Windows.Forms.CheckBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.c_b31 = New System.Windows.Forms.CheckBox()
        Me.c_b30 = New System.Windows.Forms.CheckBox()
        Me.c_b29 = New System.Windows.Forms.CheckBox()
        Me.c_b28 = New System.Windows.Forms.CheckBox()
        Me.c_b27 = New System.Windows.Forms.CheckBox()
        Me.c_b26 = New System.Windows.Forms.CheckBox()
        Me.c_b25 = New System.Windows.Forms.CheckBox()
        Me.c_b24 = New System.Windows.Forms.CheckBox()
        Me.c_b23 = New System.Windows.Forms.CheckBox()
        Me.c_b22 = New System.Windows.Forms.CheckBox()
        Me.c_b21 = New System.Windows.Forms.CheckBox()
        Me.c_b20 = New System.Windows.Forms.CheckBox()
        Me.c_b18 = New System.Windows.Forms.CheckBox()
        Me.c_b19 = New System.Windows.Forms.CheckBox()
        Me.c_b17 = New System.Windows.Forms.CheckBox()
        Me.c_b16 = New System.Windows.Forms.CheckBox()
        Me.c_b15 = New System.Windows.Forms.CheckBox()
        Me.c_b14 = New System.Windows.Forms.CheckBox()
        Me.c_b13 = New System.Windows.Forms.CheckBox()
        Me.c_b12 = New System.Windows.Forms.CheckBox()
        Me.c_b11 = New System.Windows.Forms.CheckBox()
        Me.c_b9 = New System.Windows.Forms.CheckBox()
        Me.c_b8 = New System.Windows.Forms.CheckBox()
        Me.c_b7 = New System.Windows.Forms.CheckBox()
        Me.c_b6 = New System.Windows.Forms.CheckBox()
        Me.c_tip = New System.Windows.Forms.ToolTip(Me.components)
        Me.c_is0 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.c_d3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_d2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_d1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_d0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_i3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_i2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_i1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_i4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.c_i0_0_reset)
        Me.GroupBox9.Controls.Add(Me.c_i0_2_copia)
        Me.GroupBox9.Controls.Add(Me.c_i0_1_copia)
        Me.GroupBox9.Controls.Add(Me.c_i0_2)
        Me.GroupBox9.Controls.Add(Me.c_i0_1)
        Me.GroupBox9.Controls.Add(Me.c_i0_0)
        Me.GroupBox9.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(612, 49)
        Me.GroupBox9.TabIndex = 9
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Scelta del tipo di relazione"
        '
        'c_i0_0_reset
        '
        Me.c_i0_0_reset.Image = CType(resources.GetObject("c_i0_0_reset.Image"), System.Drawing.Image)
        Me.c_i0_0_reset.Location = New System.Drawing.Point(6, 16)
        Me.c_i0_0_reset.Name = "c_i0_0_reset"
        Me.c_i0_0_reset.Size = New System.Drawing.Size(23, 23)
        Me.c_i0_0_reset.TabIndex = 5
        Me.c_i0_0_reset.UseVisualStyleBackColor = True
        '
        'c_i0_2_copia
        '
        Me.c_i0_2_copia.Image = CType(resources.GetObject("c_i0_2_copia.Image"), System.Drawing.Image)
        Me.c_i0_2_copia.Location = New System.Drawing.Point(460, 16)
        Me.c_i0_2_copia.Name = "c_i0_2_copia"
        Me.c_i0_2_copia.Size = New System.Drawing.Size(23, 23)
        Me.c_i0_2_copia.TabIndex = 4
        Me.c_i0_2_copia.UseVisualStyleBackColor = True
        '
        'c_i0_1_copia
        '
        Me.c_i0_1_copia.Image = CType(resources.GetObject("c_i0_1_copia.Image"), System.Drawing.Image)
        Me.c_i0_1_copia.Location = New System.Drawing.Point(226, 16)
        Me.c_i0_1_copia.Name = "c_i0_1_copia"
        Me.c_i0_1_copia.Size = New System.Drawing.Size(23, 23)
        Me.c_i0_1_copia.TabIndex = 3
        Me.c_i0_1_copia.UseVisualStyleBackColor = True
        '
        'c_i0_2
        '
        Me.c_i0_2.AutoSize = True
        Me.c_i0_2.Location = New System.Drawing.Point(489, 19)
        Me.c_i0_2.Name = "c_i0_2"
        Me.c_i0_2.Size = New System.Drawing.Size(117, 17)
        Me.c_i0_2.TabIndex = 2
        Me.c_i0_2.Text = "Ridotta (predefinita)"
        Me.c_i0_2.UseVisualStyleBackColor = True
        '
        'c_i0_1
        '
        Me.c_i0_1.AutoSize = True
        Me.c_i0_1.Location = New System.Drawing.Point(255, 19)
        Me.c_i0_1.Name = "c_i0_1"
        Me.c_i0_1.Size = New System.Drawing.Size(115, 17)
        Me.c_i0_1.TabIndex = 1
        Me.c_i0_1.Text = "Estesa (predefinita)"
        Me.c_i0_1.UseVisualStyleBackColor = True
        '
        'c_i0_0
        '
        Me.c_i0_0.AutoSize = True
        Me.c_i0_0.Checked = True
        Me.c_i0_0.Location = New System.Drawing.Point(35, 19)
        Me.c_i0_0.Name = "c_i0_0"
        Me.c_i0_0.Size = New System.Drawing.Size(93, 17)
        Me.c_i0_0.TabIndex = 0
        Me.c_i0_0.TabStop = True
        Me.c_i0_0.Text = "Personalizzata"
        Me.c_i0_0.UseVisualStyleBackColor = True
        '
        'c_bt_canc
        '
        Me.c_bt_canc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bt_canc.Image = CType(resources.GetObject("c_bt_canc.Image"), System.Drawing.Image)
        Me.c_bt_canc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_canc.Location = New System.Drawing.Point(551, 584)
        Me.c_bt_canc.Name = "c_bt_canc"
        Me.c_bt_canc.Size = New System.Drawing.Size(75, 23)
        Me.c_bt_canc.TabIndex = 12
        Me.c_bt_canc.Text = "    Annulla"
        Me.c_bt_canc.UseVisualStyleBackColor = True
        '
        'c_bt_ok
        '
        Me.c_bt_ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_bt_ok.Image = CType(resources.GetObject("c_bt_ok.Image"), System.Drawing.Image)
        Me.c_bt_ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_bt_ok.Location = New System.Drawing.Point(470, 584)
        Me.c_bt_ok.Name = "c_bt_ok"
        Me.c_bt_ok.Size = New System.Drawing.Size(75, 23)
        Me.c_bt_ok.TabIndex = 11
        Me.c_bt_ok.Text = "OK"
        Me.c_bt_ok.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.c_b32)
        Me.GroupBox1.Controls.Add(Me.c_d3)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.c_d2)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.c_s0)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.c_d1)
        Me.GroupBox1.Controls.Add(Me.c_d0)
        Me.GroupBox1.Controls.Add(Me.c_i3)
        Me.GroupBox1.Controls.Add(Me.c_i2)
        Me.GroupBox1.Controls.Add(Me.c_i1)
        Me.GroupBox1.Controls.Add(Me.c_i4)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 67)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(303, 281)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Generale"
        '
        'c_b32
        '
        Me.c_b32.AutoSize = True
        Me.c_b32.Location = New System.Drawing.Point(6, 97)
        Me.c_b32.Name = "c_b32"
        Me.c_b32.Size = New System.Drawing.Size(249, 17)
        Me.c_b32.TabIndex = 25
        Me.c_b32.Text = "Utilizza l'inquadratura attuale per le immagini 3D"
        Me.c_b32.UseVisualStyleBackColor = True
        '
        'c_d3
        '
        Me.c_d3.DecimalPlaces = 1
        Me.c_d3.Location = New System.Drawing.Point(234, 253)
        Me.c_d3.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.c_d3.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.c_d3.Name = "c_d3"
        Me.c_d3.Size = New System.Drawing.Size(63, 20)
        Me.c_d3.TabIndex = 21
        Me.c_d3.Value = New Decimal(New Integer() {10, 0, 0, 65536})
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 256)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(195, 13)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "Coefficiente di scala per linee diagrammi"
        '
        'c_d2
        '
        Me.c_d2.DecimalPlaces = 1
        Me.c_d2.Location = New System.Drawing.Point(234, 227)
        Me.c_d2.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.c_d2.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.c_d2.Name = "c_d2"
        Me.c_d2.Size = New System.Drawing.Size(63, 20)
        Me.c_d2.TabIndex = 19
        Me.c_d2.Value = New Decimal(New Integer() {10, 0, 0, 65536})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 230)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(200, 13)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Coefficiente di scala per i testi nei disegni"
        '
        'c_s0
        '
        Me.c_s0.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.c_s0.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.c_s0.FormattingEnabled = True
        Me.c_s0.Location = New System.Drawing.Point(95, 200)
        Me.c_s0.Name = "c_s0"
        Me.c_s0.Size = New System.Drawing.Size(202, 21)
        Me.c_s0.TabIndex = 19
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 203)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(73, 13)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Tipo carattere"
        '
        'c_d1
        '
        Me.c_d1.DecimalPlaces = 1
        Me.c_d1.Location = New System.Drawing.Point(234, 71)
        Me.c_d1.Maximum = New Decimal(New Integer() {240, 0, 0, 65536})
        Me.c_d1.Minimum = New Decimal(New Integer() {50, 0, 0, 65536})
        Me.c_d1.Name = "c_d1"
        Me.c_d1.Size = New System.Drawing.Size(63, 20)
        Me.c_d1.TabIndex = 17
        Me.c_d1.Value = New Decimal(New Integer() {100, 0, 0, 65536})
        '
        'c_d0
        '
        Me.c_d0.DecimalPlaces = 1
        Me.c_d0.Location = New System.Drawing.Point(234, 45)
        Me.c_d0.Maximum = New Decimal(New Integer() {165, 0, 0, 65536})
        Me.c_d0.Minimum = New Decimal(New Integer() {50, 0, 0, 65536})
        Me.c_d0.Name = "c_d0"
        Me.c_d0.Size = New System.Drawing.Size(63, 20)
        Me.c_d0.TabIndex = 16
        Me.c_d0.Value = New Decimal(New Integer() {165, 0, 0, 65536})
        '
        'c_i3
        '
        Me.c_i3.Location = New System.Drawing.Point(234, 172)
        Me.c_i3.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.c_i3.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.c_i3.Name = "c_i3"
        Me.c_i3.Size = New System.Drawing.Size(63, 20)
        Me.c_i3.TabIndex = 15
        Me.c_i3.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'c_i2
        '
        Me.c_i2.Location = New System.Drawing.Point(234, 146)
        Me.c_i2.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.c_i2.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.c_i2.Name = "c_i2"
        Me.c_i2.Size = New System.Drawing.Size(63, 20)
        Me.c_i2.TabIndex = 14
        Me.c_i2.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'c_i1
        '
        Me.c_i1.Location = New System.Drawing.Point(234, 120)
        Me.c_i1.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.c_i1.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.c_i1.Name = "c_i1"
        Me.c_i1.Size = New System.Drawing.Size(63, 20)
        Me.c_i1.TabIndex = 13
        Me.c_i1.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'c_i4
        '
        Me.c_i4.Location = New System.Drawing.Point(234, 19)
        Me.c_i4.Maximum = New Decimal(New Integer() {1600, 0, 0, 0})
        Me.c_i4.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.c_i4.Name = "c_i4"
        Me.c_i4.Size = New System.Drawing.Size(63, 20)
        Me.c_i4.TabIndex = 12
        Me.c_i4.Value = New Decimal(New Integer() {800, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 174)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(165, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Altezza carattere per le didascalie"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 148)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(201, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Altezza carattere per le tabelle numeriche"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 122)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(153, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Altezza carattere per i paragrafi"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(184, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Massima altezza in cm di un'immagine"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(196, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Massima larghezza in cm di un'immagine"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(211, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Massima dimensione in pixel di un'immagine"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.c_b1)
        Me.GroupBox2.Controls.Add(Me.c_b0)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 354)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(303, 64)
        Me.GroupBox2.TabIndex = 14
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Calcolo"
        '
        'c_b1
        '
        Me.c_b1.AutoSize = True
        Me.c_b1.Location = New System.Drawing.Point(8, 42)
        Me.c_b1.Name = "c_b1"
        Me.c_b1.Size = New System.Drawing.Size(191, 17)
        Me.c_b1.TabIndex = 1
        Me.c_b1.Text = "Inserisci dettaglio opzioni di calcolo"
        Me.c_b1.UseVisualStyleBackColor = True
        '
        'c_b0
        '
        Me.c_b0.AutoSize = True
        Me.c_b0.Location = New System.Drawing.Point(8, 19)
        Me.c_b0.Name = "c_b0"
        Me.c_b0.Size = New System.Drawing.Size(206, 17)
        Me.c_b0.TabIndex = 0
        Me.c_b0.Text = "Inserisci descrizione metodo di calcolo"
        Me.c_b0.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.c_b10)
        Me.GroupBox3.Controls.Add(Me.c_b3)
        Me.GroupBox3.Controls.Add(Me.c_b2)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 424)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(303, 91)
        Me.GroupBox3.TabIndex = 15
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Versante"
        '
        'c_b10
        '
        Me.c_b10.AutoSize = True
        Me.c_b10.Location = New System.Drawing.Point(20, 65)
        Me.c_b10.Name = "c_b10"
        Me.c_b10.Size = New System.Drawing.Size(159, 17)
        Me.c_b10.TabIndex = 2
        Me.c_b10.Text = "Inserisci immagine del profilo"
        Me.c_b10.UseVisualStyleBackColor = True
        '
        'c_b3
        '
        Me.c_b3.AutoSize = True
        Me.c_b3.Location = New System.Drawing.Point(8, 42)
        Me.c_b3.Name = "c_b3"
        Me.c_b3.Size = New System.Drawing.Size(132, 17)
        Me.c_b3.TabIndex = 1
        Me.c_b3.Text = "Inserisci dati del profilo"
        Me.c_b3.UseVisualStyleBackColor = True
        '
        'c_b2
        '
        Me.c_b2.AutoSize = True
        Me.c_b2.Location = New System.Drawing.Point(8, 19)
        Me.c_b2.Name = "c_b2"
        Me.c_b2.Size = New System.Drawing.Size(164, 17)
        Me.c_b2.TabIndex = 0
        Me.c_b2.Text = "Inserisci dati dei tipi di terreno"
        Me.c_b2.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.c_b4)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 521)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(303, 42)
        Me.GroupBox4.TabIndex = 16
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Massi"
        '
        'c_b4
        '
        Me.c_b4.AutoSize = True
        Me.c_b4.Location = New System.Drawing.Point(8, 19)
        Me.c_b4.Name = "c_b4"
        Me.c_b4.Size = New System.Drawing.Size(189, 17)
        Me.c_b4.TabIndex = 0
        Me.c_b4.Text = "Inserisci dati delle zone di distacco"
        Me.c_b4.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.c_b5)
        Me.GroupBox5.Location = New System.Drawing.Point(12, 569)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(303, 42)
        Me.GroupBox5.TabIndex = 17
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Opere di difesa"
        '
        'c_b5
        '
        Me.c_b5.AutoSize = True
        Me.c_b5.Location = New System.Drawing.Point(8, 19)
        Me.c_b5.Name = "c_b5"
        Me.c_b5.Size = New System.Drawing.Size(147, 17)
        Me.c_b5.TabIndex = 0
        Me.c_b5.Text = "Inserisci dati delle barriere"
        Me.c_b5.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.c_b31)
        Me.GroupBox6.Controls.Add(Me.c_b30)
        Me.GroupBox6.Controls.Add(Me.c_b29)
        Me.GroupBox6.Controls.Add(Me.c_b28)
        Me.GroupBox6.Controls.Add(Me.c_b27)
        Me.GroupBox6.Controls.Add(Me.c_b26)
        Me.GroupBox6.Controls.Add(Me.c_b25)
        Me.GroupBox6.Controls.Add(Me.c_b24)
        Me.GroupBox6.Controls.Add(Me.c_b23)
        Me.GroupBox6.Controls.Add(Me.c_b22)
        Me.GroupBox6.Controls.Add(Me.c_b21)
        Me.GroupBox6.Controls.Add(Me.c_b20)
        Me.GroupBox6.Controls.Add(Me.c_b18)
        Me.GroupBox6.Controls.Add(Me.c_b19)
        Me.GroupBox6.Controls.Add(Me.c_b17)
        Me.GroupBox6.Controls.Add(Me.c_b16)
        Me.GroupBox6.Controls.Add(Me.c_b15)
        Me.GroupBox6.Controls.Add(Me.c_b14)
        Me.GroupBox6.Controls.Add(Me.c_b13)
        Me.GroupBox6.Controls.Add(Me.c_b12)
        Me.GroupBox6.Controls.Add(Me.c_b11)
        Me.GroupBox6.Controls.Add(Me.c_b9)
        Me.GroupBox6.Controls.Add(Me.c_b8)
        Me.GroupBox6.Controls.Add(Me.c_b7)
        Me.GroupBox6.Controls.Add(Me.c_b6)
        Me.GroupBox6.Location = New System.Drawing.Point(321, 67)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(303, 457)
        Me.GroupBox6.TabIndex = 18
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Risultati"
        '
        'c_b31
        '
        Me.c_b31.AutoSize = True
        Me.c_b31.Location = New System.Drawing.Point(8, 433)
        Me.c_b31.Name = "c_b31"
        Me.c_b31.Size = New System.Drawing.Size(147, 17)
        Me.c_b31.TabIndex = 24
        Me.c_b31.Text = "Inserisci statistiche impatti"
        Me.c_b31.UseVisualStyleBackColor = True
        '
        'c_b30
        '
        Me.c_b30.AutoSize = True
        Me.c_b30.Location = New System.Drawing.Point(20, 88)
        Me.c_b30.Name = "c_b30"
        Me.c_b30.Size = New System.Drawing.Size(246, 17)
        Me.c_b30.TabIndex = 23
        Me.c_b30.Text = "Inserisci tabella numerica con tutte le traiettorie"
        Me.c_b30.UseVisualStyleBackColor = True
        '
        'c_b29
        '
        Me.c_b29.AutoSize = True
        Me.c_b29.Location = New System.Drawing.Point(8, 410)
        Me.c_b29.Name = "c_b29"
        Me.c_b29.Size = New System.Drawing.Size(203, 17)
        Me.c_b29.TabIndex = 22
        Me.c_b29.Text = "Inserisci statistiche tipologie di terreno"
        Me.c_b29.UseVisualStyleBackColor = True
        '
        'c_b28
        '
        Me.c_b28.AutoSize = True
        Me.c_b28.Location = New System.Drawing.Point(189, 295)
        Me.c_b28.Name = "c_b28"
        Me.c_b28.Size = New System.Drawing.Size(62, 17)
        Me.c_b28.TabIndex = 21
        Me.c_b28.Text = "Isol. 2D"
        Me.c_tip.SetToolTip(Me.c_b28, "Immagine n° massi fermi su pendio: isolinee 2D.")
        Me.c_b28.UseVisualStyleBackColor = True
        '
        'c_b27
        '
        Me.c_b27.AutoSize = True
        Me.c_b27.Location = New System.Drawing.Point(109, 295)
        Me.c_b27.Name = "c_b27"
        Me.c_b27.Size = New System.Drawing.Size(62, 17)
        Me.c_b27.TabIndex = 20
        Me.c_b27.Text = "Isol. 3D"
        Me.c_tip.SetToolTip(Me.c_b27, "Immagine n° massi fermi su pendio: isolinee 3D.")
        Me.c_b27.UseVisualStyleBackColor = True
        '
        'c_b26
        '
        Me.c_b26.AutoSize = True
        Me.c_b26.Location = New System.Drawing.Point(32, 295)
        Me.c_b26.Name = "c_b26"
        Me.c_b26.Size = New System.Drawing.Size(63, 17)
        Me.c_b26.TabIndex = 19
        Me.c_b26.Text = "Isto. 3D"
        Me.c_tip.SetToolTip(Me.c_b26, "Immagine n° massi fermi su pendio: istogramma 3D.")
        Me.c_b26.UseVisualStyleBackColor = True
        '
        'c_b25
        '
        Me.c_b25.AutoSize = True
        Me.c_b25.Location = New System.Drawing.Point(189, 249)
        Me.c_b25.Name = "c_b25"
        Me.c_b25.Size = New System.Drawing.Size(62, 17)
        Me.c_b25.TabIndex = 18
        Me.c_b25.Text = "Isol. 2D"
        Me.c_tip.SetToolTip(Me.c_b25, "Immagine altezza massima su pendio: isolinee 2D.")
        Me.c_b25.UseVisualStyleBackColor = True
        '
        'c_b24
        '
        Me.c_b24.AutoSize = True
        Me.c_b24.Location = New System.Drawing.Point(109, 249)
        Me.c_b24.Name = "c_b24"
        Me.c_b24.Size = New System.Drawing.Size(62, 17)
        Me.c_b24.TabIndex = 17
        Me.c_b24.Text = "Isol. 3D"
        Me.c_tip.SetToolTip(Me.c_b24, "Immagine altezza massima su pendio: isolinee 3D.")
        Me.c_b24.UseVisualStyleBackColor = True
        '
        'c_b23
        '
        Me.c_b23.AutoSize = True
        Me.c_b23.Location = New System.Drawing.Point(32, 249)
        Me.c_b23.Name = "c_b23"
        Me.c_b23.Size = New System.Drawing.Size(63, 17)
        Me.c_b23.TabIndex = 16
        Me.c_b23.Text = "Isto. 3D"
        Me.c_tip.SetToolTip(Me.c_b23, "Immagine altezza massima su pendio: istogramma 3D.")
        Me.c_b23.UseVisualStyleBackColor = True
        '
        'c_b22
        '
        Me.c_b22.AutoSize = True
        Me.c_b22.Location = New System.Drawing.Point(189, 203)
        Me.c_b22.Name = "c_b22"
        Me.c_b22.Size = New System.Drawing.Size(62, 17)
        Me.c_b22.TabIndex = 15
        Me.c_b22.Text = "Isol. 2D"
        Me.c_tip.SetToolTip(Me.c_b22, "Immagine energia massima su pendio: isolinee 2D.")
        Me.c_b22.UseVisualStyleBackColor = True
        '
        'c_b21
        '
        Me.c_b21.AutoSize = True
        Me.c_b21.Location = New System.Drawing.Point(109, 203)
        Me.c_b21.Name = "c_b21"
        Me.c_b21.Size = New System.Drawing.Size(62, 17)
        Me.c_b21.TabIndex = 14
        Me.c_b21.Text = "Isol. 3D"
        Me.c_tip.SetToolTip(Me.c_b21, "Immagine energia massima su pendio: isolinee 3D.")
        Me.c_b21.UseVisualStyleBackColor = True
        '
        'c_b20
        '
        Me.c_b20.AutoSize = True
        Me.c_b20.Location = New System.Drawing.Point(32, 203)
        Me.c_b20.Name = "c_b20"
        Me.c_b20.Size = New System.Drawing.Size(63, 17)
        Me.c_b20.TabIndex = 13
        Me.c_b20.Text = "Isto. 3D"
        Me.c_tip.SetToolTip(Me.c_b20, "Immagine energia massima su pendio: istogramma 3D.")
        Me.c_b20.UseVisualStyleBackColor = True
        '
        'c_b18
        '
        Me.c_b18.AutoSize = True
        Me.c_b18.Location = New System.Drawing.Point(20, 226)
        Me.c_b18.Name = "c_b18"
        Me.c_b18.Size = New System.Drawing.Size(253, 17)
        Me.c_b18.TabIndex = 12
        Me.c_b18.Text = "Inserisci immagini dell'altezza massima su pendio"
        Me.c_b18.UseVisualStyleBackColor = True
        '
        'c_b19
        '
        Me.c_b19.AutoSize = True
        Me.c_b19.Location = New System.Drawing.Point(20, 272)
        Me.c_b19.Name = "c_b19"
        Me.c_b19.Size = New System.Drawing.Size(227, 17)
        Me.c_b19.TabIndex = 11
        Me.c_b19.Text = "Inserisci immagini dei massi fermi su pendio"
        Me.c_b19.UseVisualStyleBackColor = True
        '
        'c_b17
        '
        Me.c_b17.AutoSize = True
        Me.c_b17.Location = New System.Drawing.Point(20, 180)
        Me.c_b17.Name = "c_b17"
        Me.c_b17.Size = New System.Drawing.Size(255, 17)
        Me.c_b17.TabIndex = 10
        Me.c_b17.Text = "Inserisci immagini dell'energia massima su pendio"
        Me.c_b17.UseVisualStyleBackColor = True
        '
        'c_b16
        '
        Me.c_b16.AutoSize = True
        Me.c_b16.Location = New System.Drawing.Point(20, 157)
        Me.c_b16.Name = "c_b16"
        Me.c_b16.Size = New System.Drawing.Size(238, 17)
        Me.c_b16.TabIndex = 9
        Me.c_b16.Text = "Inserisci immagine dell'energia delle traiettorie"
        Me.c_b16.UseVisualStyleBackColor = True
        '
        'c_b15
        '
        Me.c_b15.AutoSize = True
        Me.c_b15.Location = New System.Drawing.Point(20, 134)
        Me.c_b15.Name = "c_b15"
        Me.c_b15.Size = New System.Drawing.Size(247, 17)
        Me.c_b15.TabIndex = 8
        Me.c_b15.Text = "Inserisci immagine della velocità delle traiettorie"
        Me.c_b15.UseVisualStyleBackColor = True
        '
        'c_b14
        '
        Me.c_b14.AutoSize = True
        Me.c_b14.Location = New System.Drawing.Point(20, 42)
        Me.c_b14.Name = "c_b14"
        Me.c_b14.Size = New System.Drawing.Size(182, 17)
        Me.c_b14.TabIndex = 7
        Me.c_b14.Text = "Inserisci immagine della traiettoria"
        Me.c_b14.UseVisualStyleBackColor = True
        '
        'c_b13
        '
        Me.c_b13.AutoSize = True
        Me.c_b13.Location = New System.Drawing.Point(20, 387)
        Me.c_b13.Name = "c_b13"
        Me.c_b13.Size = New System.Drawing.Size(157, 17)
        Me.c_b13.TabIndex = 6
        Me.c_b13.Text = "Inserisci immagini statistiche"
        Me.c_b13.UseVisualStyleBackColor = True
        '
        'c_b12
        '
        Me.c_b12.AutoSize = True
        Me.c_b12.Location = New System.Drawing.Point(20, 341)
        Me.c_b12.Name = "c_b12"
        Me.c_b12.Size = New System.Drawing.Size(157, 17)
        Me.c_b12.TabIndex = 5
        Me.c_b12.Text = "Inserisci immagini statistiche"
        Me.c_b12.UseVisualStyleBackColor = True
        '
        'c_b11
        '
        Me.c_b11.AutoSize = True
        Me.c_b11.Location = New System.Drawing.Point(20, 111)
        Me.c_b11.Name = "c_b11"
        Me.c_b11.Size = New System.Drawing.Size(182, 17)
        Me.c_b11.TabIndex = 4
        Me.c_b11.Text = "Inserisci immagine delle traiettorie"
        Me.c_b11.UseVisualStyleBackColor = True
        '
        'c_b9
        '
        Me.c_b9.AutoSize = True
        Me.c_b9.Location = New System.Drawing.Point(8, 364)
        Me.c_b9.Name = "c_b9"
        Me.c_b9.Size = New System.Drawing.Size(149, 17)
        Me.c_b9.TabIndex = 3
        Me.c_b9.Text = "Inserisci statistiche sezioni"
        Me.c_b9.UseVisualStyleBackColor = True
        '
        'c_b8
        '
        Me.c_b8.AutoSize = True
        Me.c_b8.Location = New System.Drawing.Point(8, 318)
        Me.c_b8.Name = "c_b8"
        Me.c_b8.Size = New System.Drawing.Size(152, 17)
        Me.c_b8.TabIndex = 2
        Me.c_b8.Text = "Inserisci statistiche barriere"
        Me.c_b8.UseVisualStyleBackColor = True
        '
        'c_b7
        '
        Me.c_b7.AutoSize = True
        Me.c_b7.Location = New System.Drawing.Point(8, 65)
        Me.c_b7.Name = "c_b7"
        Me.c_b7.Size = New System.Drawing.Size(201, 17)
        Me.c_b7.TabIndex = 1
        Me.c_b7.Text = "Inserisci dati delle traiettorie calcolate"
        Me.c_b7.UseVisualStyleBackColor = True
        '
        'c_b6
        '
        Me.c_b6.AutoSize = True
        Me.c_b6.Location = New System.Drawing.Point(8, 19)
        Me.c_b6.Name = "c_b6"
        Me.c_b6.Size = New System.Drawing.Size(224, 17)
        Me.c_b6.TabIndex = 0
        Me.c_b6.Text = "Inserisci dettaglio della traiettoria più lunga"
        Me.c_b6.UseVisualStyleBackColor = True
        '
        'c_is0
        '
        Me.c_is0.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.c_is0.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.c_is0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_is0.FormattingEnabled = True
        Me.c_is0.Location = New System.Drawing.Point(323, 543)
        Me.c_is0.Name = "c_is0"
        Me.c_is0.Size = New System.Drawing.Size(301, 21)
        Me.c_is0.TabIndex = 23
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(321, 527)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(39, 13)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Lingua"
        '
        'DlgOpzioniRelazione
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(638, 619)
        Me.Controls.Add(Me.c_is0)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.c_bt_canc)
        Me.Controls.Add(Me.c_bt_ok)
        Me.Controls.Add(Me.GroupBox9)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgOpzioniRelazione"
        Me.ShowInTaskbar = False
        Me.Text = "Opzioni Relazione"
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.c_d3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_d2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_d1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_d0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_i3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_i2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_i1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_i4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents c_i0_0_reset As System.Windows.Forms.Button
    Friend WithEvents c_i0_2_copia As System.Windows.Forms.Button
    Friend WithEvents c_i0_1_copia As System.Windows.Forms.Button
    Friend WithEvents c_i0_2 As System.Windows.Forms.RadioButton
    Friend WithEvents c_i0_1 As System.Windows.Forms.RadioButton
    Friend WithEvents c_i0_0 As System.Windows.Forms.RadioButton
    Friend WithEvents c_bt_canc As System.Windows.Forms.Button
    Friend WithEvents c_bt_ok As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents c_d3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents c_d2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents c_s0 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents c_d1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents c_d0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents c_i3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents c_i2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents c_i1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents c_i4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents c_b0 As System.Windows.Forms.CheckBox
    Friend WithEvents c_b1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents c_b3 As System.Windows.Forms.CheckBox
    Friend WithEvents c_b2 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents c_b4 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents c_b5 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents c_b7 As System.Windows.Forms.CheckBox
    Friend WithEvents c_b6 As System.Windows.Forms.CheckBox
    Friend WithEvents c_b8 As System.Windows.Forms.CheckBox
    Friend WithEvents c_b9 As System.Windows.Forms.CheckBox
    Friend WithEvents c_b10 As System.Windows.Forms.CheckBox
    Friend WithEvents c_b13 As System.Windows.Forms.CheckBox
    Friend WithEvents c_b12 As System.Windows.Forms.CheckBox
    Friend WithEvents c_b11 As System.Windows.Forms.CheckBox
    Friend WithEvents c_b14 As System.Windows.Forms.CheckBox
    Friend WithEvents c_b19 As System.Windows.Forms.CheckBox
    Friend WithEvents c_b17 As System.Windows.Forms.CheckBox
    Friend WithEvents c_b16 As System.Windows.Forms.CheckBox
    Friend WithEvents c_b15 As System.Windows.Forms.CheckBox
    Friend WithEvents c_b18 As System.Windows.Forms.CheckBox
    Friend WithEvents c_b22 As System.Windows.Forms.CheckBox
    Friend WithEvents c_b21 As System.Windows.Forms.CheckBox
    Friend WithEvents c_b20 As System.Windows.Forms.CheckBox
    Friend WithEvents c_tip As System.Windows.Forms.ToolTip
    Friend WithEvents c_b28 As System.Windows.Forms.CheckBox
    Friend WithEvents c_b27 As System.Windows.Forms.CheckBox
    Friend WithEvents c_b26 As System.Windows.Forms.CheckBox
    Friend WithEvents c_b25 As System.Windows.Forms.CheckBox
    Friend WithEvents c_b24 As System.Windows.Forms.CheckBox
    Friend WithEvents c_b23 As System.Windows.Forms.CheckBox
    Friend WithEvents c_b29 As System.Windows.Forms.CheckBox
    Friend WithEvents c_b30 As System.Windows.Forms.CheckBox
    Friend WithEvents c_b31 As System.Windows.Forms.CheckBox
    Friend WithEvents c_is0 As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents c_b32 As System.Windows.Forms.CheckBox
End Class
