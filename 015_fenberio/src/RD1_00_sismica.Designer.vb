<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RD1_00_sismica
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form. 
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RD1_00_sismica))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Bt_Chiudi_sis = New System.Windows.Forms.Button()
        Me.Bt_Annulla_sis = New System.Windows.Forms.Button()
        Me.Bt_SalvaChiu_sis = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Ck_Spostamenti_sis = New System.Windows.Forms.CheckBox()
        Me.Lb_generazione_sis = New System.Windows.Forms.Label()
        Me.Pb_generazione_sis = New System.Windows.Forms.PictureBox()
        Me.Ck_ImmEllis_Pia_sis = New System.Windows.Forms.CheckBox()
        Me.Pb_ImmEllis_Pia1_sis = New System.Windows.Forms.PictureBox()
        Me.Ck_Ellisse_sis = New System.Windows.Forms.CheckBox()
        Me.Ck_ImmEllis_Ass_sis = New System.Windows.Forms.CheckBox()
        Me.Pb_ImmEllis_Ass_sis = New System.Windows.Forms.PictureBox()
        Me.Ck_ImmSpettroV_sis = New System.Windows.Forms.CheckBox()
        Me.Pb_ImmSpettroV_sis = New System.Windows.Forms.PictureBox()
        Me.Bt_aggiorna_sis = New System.Windows.Forms.Button()
        Me.Bt_SalvaVis_sis = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Ck_ImmSpettroO_sis = New System.Windows.Forms.CheckBox()
        Me.Pb_ImmSpettroO_sis = New System.Windows.Forms.PictureBox()
        Me.Lb_titolo_cap = New System.Windows.Forms.Label()
        Me.Rt_sismica = New System.Windows.Forms.RichTextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel2.SuspendLayout()
        CType(Me.Pb_generazione_sis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_ImmEllis_Pia1_sis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_ImmEllis_Ass_sis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_ImmSpettroV_sis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_ImmSpettroO_sis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.SystemColors.Info
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Bt_Chiudi_sis)
        Me.Panel2.Controls.Add(Me.Bt_Annulla_sis)
        Me.Panel2.Controls.Add(Me.Bt_SalvaChiu_sis)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Ck_Spostamenti_sis)
        Me.Panel2.Controls.Add(Me.Lb_generazione_sis)
        Me.Panel2.Controls.Add(Me.Pb_generazione_sis)
        Me.Panel2.Controls.Add(Me.Ck_ImmEllis_Pia_sis)
        Me.Panel2.Controls.Add(Me.Pb_ImmEllis_Pia1_sis)
        Me.Panel2.Controls.Add(Me.Ck_Ellisse_sis)
        Me.Panel2.Controls.Add(Me.Ck_ImmEllis_Ass_sis)
        Me.Panel2.Controls.Add(Me.Pb_ImmEllis_Ass_sis)
        Me.Panel2.Controls.Add(Me.Ck_ImmSpettroV_sis)
        Me.Panel2.Controls.Add(Me.Pb_ImmSpettroV_sis)
        Me.Panel2.Controls.Add(Me.Bt_aggiorna_sis)
        Me.Panel2.Controls.Add(Me.Bt_SalvaVis_sis)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Ck_ImmSpettroO_sis)
        Me.Panel2.Controls.Add(Me.Pb_ImmSpettroO_sis)
        Me.Panel2.Controls.Add(Me.Lb_titolo_cap)
        Me.Panel2.Location = New System.Drawing.Point(2, 1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(335, 659)
        Me.Panel2.TabIndex = 7
        '
        'Bt_Chiudi_sis
        '
        Me.Bt_Chiudi_sis.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_Chiudi_sis.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_Chiudi_sis.ForeColor = System.Drawing.Color.Black
        Me.Bt_Chiudi_sis.Image = CType(resources.GetObject("Bt_Chiudi_sis.Image"), System.Drawing.Image)
        Me.Bt_Chiudi_sis.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_Chiudi_sis.Location = New System.Drawing.Point(152, 604)
        Me.Bt_Chiudi_sis.Name = "Bt_Chiudi_sis"
        Me.Bt_Chiudi_sis.Size = New System.Drawing.Size(70, 25)
        Me.Bt_Chiudi_sis.TabIndex = 9
        Me.Bt_Chiudi_sis.Text = "Chiudi"
        Me.Bt_Chiudi_sis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Bt_Chiudi_sis.UseVisualStyleBackColor = True
        '
        'Bt_Annulla_sis
        '
        Me.Bt_Annulla_sis.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_Annulla_sis.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_Annulla_sis.ForeColor = System.Drawing.Color.Black
        Me.Bt_Annulla_sis.Image = CType(resources.GetObject("Bt_Annulla_sis.Image"), System.Drawing.Image)
        Me.Bt_Annulla_sis.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_Annulla_sis.Location = New System.Drawing.Point(228, 605)
        Me.Bt_Annulla_sis.Name = "Bt_Annulla_sis"
        Me.Bt_Annulla_sis.Size = New System.Drawing.Size(80, 25)
        Me.Bt_Annulla_sis.TabIndex = 10
        Me.Bt_Annulla_sis.Text = "Annulla"
        Me.Bt_Annulla_sis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Bt_Annulla_sis.UseVisualStyleBackColor = True
        '
        'Bt_SalvaChiu_sis
        '
        Me.Bt_SalvaChiu_sis.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_SalvaChiu_sis.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_SalvaChiu_sis.ForeColor = System.Drawing.Color.Black
        Me.Bt_SalvaChiu_sis.Image = CType(resources.GetObject("Bt_SalvaChiu_sis.Image"), System.Drawing.Image)
        Me.Bt_SalvaChiu_sis.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_SalvaChiu_sis.Location = New System.Drawing.Point(24, 604)
        Me.Bt_SalvaChiu_sis.Name = "Bt_SalvaChiu_sis"
        Me.Bt_SalvaChiu_sis.Size = New System.Drawing.Size(125, 25)
        Me.Bt_SalvaChiu_sis.TabIndex = 8
        Me.Bt_SalvaChiu_sis.Text = "Salva e Chiudi"
        Me.Bt_SalvaChiu_sis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Bt_SalvaChiu_sis.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(24, 145)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(134, 14)
        Me.Label4.TabIndex = 129
        Me.Label4.Text = "3 - Metodo di analisi"
        '
        'Ck_Spostamenti_sis
        '
        Me.Ck_Spostamenti_sis.AutoSize = True
        Me.Ck_Spostamenti_sis.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_Spostamenti_sis.Location = New System.Drawing.Point(7, 408)
        Me.Ck_Spostamenti_sis.Name = "Ck_Spostamenti_sis"
        Me.Ck_Spostamenti_sis.Size = New System.Drawing.Size(170, 18)
        Me.Ck_Spostamenti_sis.TabIndex = 5
        Me.Ck_Spostamenti_sis.Text = "6 - Spostamenti sismici"
        Me.Ck_Spostamenti_sis.UseVisualStyleBackColor = True
        '
        'Lb_generazione_sis
        '
        Me.Lb_generazione_sis.AutoSize = True
        Me.Lb_generazione_sis.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb_generazione_sis.ForeColor = System.Drawing.Color.ForestGreen
        Me.Lb_generazione_sis.Location = New System.Drawing.Point(93, 495)
        Me.Lb_generazione_sis.Name = "Lb_generazione_sis"
        Me.Lb_generazione_sis.Size = New System.Drawing.Size(196, 14)
        Me.Lb_generazione_sis.TabIndex = 127
        Me.Lb_generazione_sis.Text = "Sto generando la relazione..."
        Me.Lb_generazione_sis.Visible = False
        '
        'Pb_generazione_sis
        '
        Me.Pb_generazione_sis.Image = CType(resources.GetObject("Pb_generazione_sis.Image"), System.Drawing.Image)
        Me.Pb_generazione_sis.Location = New System.Drawing.Point(55, 485)
        Me.Pb_generazione_sis.Name = "Pb_generazione_sis"
        Me.Pb_generazione_sis.Size = New System.Drawing.Size(32, 32)
        Me.Pb_generazione_sis.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_generazione_sis.TabIndex = 126
        Me.Pb_generazione_sis.TabStop = False
        Me.Pb_generazione_sis.Visible = False
        '
        'Ck_ImmEllis_Pia_sis
        '
        Me.Ck_ImmEllis_Pia_sis.AutoSize = True
        Me.Ck_ImmEllis_Pia_sis.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_ImmEllis_Pia_sis.Location = New System.Drawing.Point(37, 360)
        Me.Ck_ImmEllis_Pia_sis.Name = "Ck_ImmEllis_Pia_sis"
        Me.Ck_ImmEllis_Pia_sis.Size = New System.Drawing.Size(230, 17)
        Me.Ck_ImmEllis_Pia_sis.TabIndex = 4
        Me.Ck_ImmEllis_Pia_sis.Text = "Imm. ellisse delle rigidezze - pianta"
        Me.Ck_ImmEllis_Pia_sis.UseVisualStyleBackColor = True
        '
        'Pb_ImmEllis_Pia1_sis
        '
        Me.Pb_ImmEllis_Pia1_sis.BackColor = System.Drawing.Color.White
        Me.Pb_ImmEllis_Pia1_sis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_ImmEllis_Pia1_sis.Image = CType(resources.GetObject("Pb_ImmEllis_Pia1_sis.Image"), System.Drawing.Image)
        Me.Pb_ImmEllis_Pia1_sis.Location = New System.Drawing.Point(299, 361)
        Me.Pb_ImmEllis_Pia1_sis.Name = "Pb_ImmEllis_Pia1_sis"
        Me.Pb_ImmEllis_Pia1_sis.Size = New System.Drawing.Size(16, 16)
        Me.Pb_ImmEllis_Pia1_sis.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_ImmEllis_Pia1_sis.TabIndex = 95
        Me.Pb_ImmEllis_Pia1_sis.TabStop = False
        '
        'Ck_Ellisse_sis
        '
        Me.Ck_Ellisse_sis.AutoSize = True
        Me.Ck_Ellisse_sis.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_Ellisse_sis.Location = New System.Drawing.Point(7, 309)
        Me.Ck_Ellisse_sis.Name = "Ck_Ellisse_sis"
        Me.Ck_Ellisse_sis.Size = New System.Drawing.Size(181, 18)
        Me.Ck_Ellisse_sis.TabIndex = 2
        Me.Ck_Ellisse_sis.Text = "5 - Ellisse delle rigidezze"
        Me.Ck_Ellisse_sis.UseVisualStyleBackColor = True
        '
        'Ck_ImmEllis_Ass_sis
        '
        Me.Ck_ImmEllis_Ass_sis.AutoSize = True
        Me.Ck_ImmEllis_Ass_sis.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_ImmEllis_Ass_sis.Location = New System.Drawing.Point(37, 338)
        Me.Ck_ImmEllis_Ass_sis.Name = "Ck_ImmEllis_Ass_sis"
        Me.Ck_ImmEllis_Ass_sis.Size = New System.Drawing.Size(241, 17)
        Me.Ck_ImmEllis_Ass_sis.TabIndex = 3
        Me.Ck_ImmEllis_Ass_sis.Text = "Imm. ellisse rigidezze - assonometria"
        Me.Ck_ImmEllis_Ass_sis.UseVisualStyleBackColor = True
        '
        'Pb_ImmEllis_Ass_sis
        '
        Me.Pb_ImmEllis_Ass_sis.BackColor = System.Drawing.Color.White
        Me.Pb_ImmEllis_Ass_sis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_ImmEllis_Ass_sis.Image = CType(resources.GetObject("Pb_ImmEllis_Ass_sis.Image"), System.Drawing.Image)
        Me.Pb_ImmEllis_Ass_sis.Location = New System.Drawing.Point(299, 338)
        Me.Pb_ImmEllis_Ass_sis.Name = "Pb_ImmEllis_Ass_sis"
        Me.Pb_ImmEllis_Ass_sis.Size = New System.Drawing.Size(16, 16)
        Me.Pb_ImmEllis_Ass_sis.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_ImmEllis_Ass_sis.TabIndex = 91
        Me.Pb_ImmEllis_Ass_sis.TabStop = False
        '
        'Ck_ImmSpettroV_sis
        '
        Me.Ck_ImmSpettroV_sis.AutoSize = True
        Me.Ck_ImmSpettroV_sis.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_ImmSpettroV_sis.Location = New System.Drawing.Point(37, 251)
        Me.Ck_ImmSpettroV_sis.Name = "Ck_ImmSpettroV_sis"
        Me.Ck_ImmSpettroV_sis.Size = New System.Drawing.Size(173, 17)
        Me.Ck_ImmSpettroV_sis.TabIndex = 1
        Me.Ck_ImmSpettroV_sis.Text = "Immagine spettri verticali"
        Me.Ck_ImmSpettroV_sis.UseVisualStyleBackColor = True
        '
        'Pb_ImmSpettroV_sis
        '
        Me.Pb_ImmSpettroV_sis.BackColor = System.Drawing.Color.White
        Me.Pb_ImmSpettroV_sis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_ImmSpettroV_sis.Image = CType(resources.GetObject("Pb_ImmSpettroV_sis.Image"), System.Drawing.Image)
        Me.Pb_ImmSpettroV_sis.Location = New System.Drawing.Point(224, 252)
        Me.Pb_ImmSpettroV_sis.Name = "Pb_ImmSpettroV_sis"
        Me.Pb_ImmSpettroV_sis.Size = New System.Drawing.Size(16, 16)
        Me.Pb_ImmSpettroV_sis.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_ImmSpettroV_sis.TabIndex = 88
        Me.Pb_ImmSpettroV_sis.TabStop = False
        '
        'Bt_aggiorna_sis
        '
        Me.Bt_aggiorna_sis.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_aggiorna_sis.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_aggiorna_sis.ForeColor = System.Drawing.Color.Black
        Me.Bt_aggiorna_sis.Image = CType(resources.GetObject("Bt_aggiorna_sis.Image"), System.Drawing.Image)
        Me.Bt_aggiorna_sis.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_aggiorna_sis.Location = New System.Drawing.Point(8, 573)
        Me.Bt_aggiorna_sis.Name = "Bt_aggiorna_sis"
        Me.Bt_aggiorna_sis.Size = New System.Drawing.Size(160, 25)
        Me.Bt_aggiorna_sis.TabIndex = 6
        Me.Bt_aggiorna_sis.Text = "Aggiorna anteprima"
        Me.Bt_aggiorna_sis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Bt_aggiorna_sis.UseVisualStyleBackColor = True
        '
        'Bt_SalvaVis_sis
        '
        Me.Bt_SalvaVis_sis.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bt_SalvaVis_sis.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_SalvaVis_sis.ForeColor = System.Drawing.Color.Black
        Me.Bt_SalvaVis_sis.Image = CType(resources.GetObject("Bt_SalvaVis_sis.Image"), System.Drawing.Image)
        Me.Bt_SalvaVis_sis.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_SalvaVis_sis.Location = New System.Drawing.Point(174, 573)
        Me.Bt_SalvaVis_sis.Name = "Bt_SalvaVis_sis"
        Me.Bt_SalvaVis_sis.Size = New System.Drawing.Size(150, 25)
        Me.Bt_SalvaVis_sis.TabIndex = 7
        Me.Bt_SalvaVis_sis.Text = "Salva e Visualizza"
        Me.Bt_SalvaVis_sis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Bt_SalvaVis_sis.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(24, 197)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(144, 14)
        Me.Label3.TabIndex = 50
        Me.Label3.Text = "4 - Spettri di progetto"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(24, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(137, 14)
        Me.Label2.TabIndex = 49
        Me.Label2.Text = "1 - Classe di duttilità"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(24, 101)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(221, 14)
        Me.Label1.TabIndex = 48
        Me.Label1.Text = "2 - Valutazione dell'azione sismica"
        '
        'Ck_ImmSpettroO_sis
        '
        Me.Ck_ImmSpettroO_sis.AutoSize = True
        Me.Ck_ImmSpettroO_sis.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck_ImmSpettroO_sis.Location = New System.Drawing.Point(37, 223)
        Me.Ck_ImmSpettroO_sis.Name = "Ck_ImmSpettroO_sis"
        Me.Ck_ImmSpettroO_sis.Size = New System.Drawing.Size(186, 17)
        Me.Ck_ImmSpettroO_sis.TabIndex = 0
        Me.Ck_ImmSpettroO_sis.Text = "Immagine spettri orizzontali"
        Me.Ck_ImmSpettroO_sis.UseVisualStyleBackColor = True
        '
        'Pb_ImmSpettroO_sis
        '
        Me.Pb_ImmSpettroO_sis.BackColor = System.Drawing.Color.White
        Me.Pb_ImmSpettroO_sis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pb_ImmSpettroO_sis.Image = CType(resources.GetObject("Pb_ImmSpettroO_sis.Image"), System.Drawing.Image)
        Me.Pb_ImmSpettroO_sis.Location = New System.Drawing.Point(224, 224)
        Me.Pb_ImmSpettroO_sis.Name = "Pb_ImmSpettroO_sis"
        Me.Pb_ImmSpettroO_sis.Size = New System.Drawing.Size(16, 16)
        Me.Pb_ImmSpettroO_sis.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pb_ImmSpettroO_sis.TabIndex = 19
        Me.Pb_ImmSpettroO_sis.TabStop = False
        '
        'Lb_titolo_cap
        '
        Me.Lb_titolo_cap.AutoSize = True
        Me.Lb_titolo_cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb_titolo_cap.Location = New System.Drawing.Point(90, 12)
        Me.Lb_titolo_cap.Name = "Lb_titolo_cap"
        Me.Lb_titolo_cap.Size = New System.Drawing.Size(153, 20)
        Me.Lb_titolo_cap.TabIndex = 13
        Me.Lb_titolo_cap.Text = "Relazione sismica"
        '
        'Rt_sismica
        '
        Me.Rt_sismica.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Rt_sismica.BackColor = System.Drawing.Color.GhostWhite
        Me.Rt_sismica.Location = New System.Drawing.Point(340, 0)
        Me.Rt_sismica.Name = "Rt_sismica"
        Me.Rt_sismica.ReadOnly = True
        Me.Rt_sismica.Size = New System.Drawing.Size(641, 659)
        Me.Rt_sismica.TabIndex = 8
        Me.Rt_sismica.Text = ""
        '
        'RD1_00_sismica
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.Rt_sismica)
        Me.Controls.Add(Me.Panel2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "RD1_00_sismica"
        Me.Text = "RELAZIONE SISMICA"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.Pb_generazione_sis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_ImmEllis_Pia1_sis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_ImmEllis_Ass_sis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_ImmSpettroV_sis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_ImmSpettroO_sis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Lb_titolo_cap As System.Windows.Forms.Label
    Friend WithEvents Rt_sismica As System.Windows.Forms.RichTextBox
    Friend WithEvents Ck_ImmSpettroO_sis As System.Windows.Forms.CheckBox
    Friend WithEvents Pb_ImmSpettroO_sis As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Bt_aggiorna_sis As System.Windows.Forms.Button
    Friend WithEvents Bt_SalvaVis_sis As System.Windows.Forms.Button
    Friend WithEvents Ck_ImmSpettroV_sis As System.Windows.Forms.CheckBox
    Friend WithEvents Pb_ImmSpettroV_sis As System.Windows.Forms.PictureBox
    Friend WithEvents Ck_Ellisse_sis As System.Windows.Forms.CheckBox
    Friend WithEvents Ck_ImmEllis_Ass_sis As System.Windows.Forms.CheckBox
    Friend WithEvents Pb_ImmEllis_Ass_sis As System.Windows.Forms.PictureBox
    Friend WithEvents Ck_ImmEllis_Pia_sis As System.Windows.Forms.CheckBox
    Friend WithEvents Pb_ImmEllis_Pia1_sis As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Lb_generazione_sis As System.Windows.Forms.Label
    Friend WithEvents Pb_generazione_sis As System.Windows.Forms.PictureBox
    Friend WithEvents Ck_Spostamenti_sis As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Bt_Chiudi_sis As System.Windows.Forms.Button
    Friend WithEvents Bt_Annulla_sis As System.Windows.Forms.Button
    Friend WithEvents Bt_SalvaChiu_sis As System.Windows.Forms.Button
End Class
