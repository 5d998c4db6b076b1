<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Menu_terreno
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Menu_terreno))
        Me.Label89 = New System.Windows.Forms.Label()
        Me.c_ter_prfV_trasl_z = New MideVan.CtrNumero()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.c_ter_prfV_trasl_x = New MideVan.CtrNumero()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.c_ter_prfM_trasl_z = New MideVan.CtrNumero()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.c_ter_prfM_trasl_x = New MideVan.CtrNumero()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.bt_tr_v_meno = New System.Windows.Forms.Button()
        Me.bt_tr_v_piu = New System.Windows.Forms.Button()
        Me.bt_tr_m_meno = New System.Windows.Forms.Button()
        Me.bt_tr_m_piu = New System.Windows.Forms.Button()
        Me.lng_tr_M = New MideVan.CtrNumero()
        Me.lng_tr_V = New MideVan.CtrNumero()
        Me.cb_tr_V = New System.Windows.Forms.ComboBox()
        Me.inc_tr_V = New MideVan.CtrNumero()
        Me.cb_tr_M = New System.Windows.Forms.ComboBox()
        Me.inc_tr_M = New MideVan.CtrNumero()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CtrNumero2 = New MideVan.CtrNumero()
        Me.CtrNumero3 = New MideVan.CtrNumero()
        Me.lb_M = New System.Windows.Forms.Label()
        Me.lb_V = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel5.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.BackColor = System.Drawing.Color.Transparent
        Me.Label89.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.Location = New System.Drawing.Point(33, 166)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(22, 14)
        Me.Label89.TabIndex = 110
        Me.Label89.Text = "z ="
        '
        'c_ter_prfV_trasl_z
        '
        Me.c_ter_prfV_trasl_z.BackColor = System.Drawing.Color.Transparent
        Me.c_ter_prfV_trasl_z.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_ter_prfV_trasl_z.ForeColor = System.Drawing.Color.Black
        Me.c_ter_prfV_trasl_z.Location = New System.Drawing.Point(57, 163)
        Me.c_ter_prfV_trasl_z.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_ter_prfV_trasl_z.Name = "c_ter_prfV_trasl_z"
        Me.c_ter_prfV_trasl_z.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        Me.c_ter_prfV_trasl_z.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Sintassi_e_Range_Ammissibile
        Me.c_ter_prfV_trasl_z.Size = New System.Drawing.Size(48, 20)
        Me.c_ter_prfV_trasl_z.TabIndex = 109
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.BackColor = System.Drawing.Color.Transparent
        Me.Label90.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.Location = New System.Drawing.Point(33, 138)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(22, 14)
        Me.Label90.TabIndex = 108
        Me.Label90.Text = "x ="
        '
        'c_ter_prfV_trasl_x
        '
        Me.c_ter_prfV_trasl_x.BackColor = System.Drawing.Color.Transparent
        Me.c_ter_prfV_trasl_x.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_ter_prfV_trasl_x.ForeColor = System.Drawing.Color.Black
        Me.c_ter_prfV_trasl_x.Location = New System.Drawing.Point(57, 138)
        Me.c_ter_prfV_trasl_x.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_ter_prfV_trasl_x.Name = "c_ter_prfV_trasl_x"
        Me.c_ter_prfV_trasl_x.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        Me.c_ter_prfV_trasl_x.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Sintassi_e_Range_Ammissibile
        Me.c_ter_prfV_trasl_x.Size = New System.Drawing.Size(48, 20)
        Me.c_ter_prfV_trasl_x.TabIndex = 107
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.BackColor = System.Drawing.Color.Transparent
        Me.Label87.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.Location = New System.Drawing.Point(33, 85)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(22, 14)
        Me.Label87.TabIndex = 104
        Me.Label87.Text = "z ="
        '
        'c_ter_prfM_trasl_z
        '
        Me.c_ter_prfM_trasl_z.BackColor = System.Drawing.Color.Transparent
        Me.c_ter_prfM_trasl_z.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_ter_prfM_trasl_z.ForeColor = System.Drawing.Color.Black
        Me.c_ter_prfM_trasl_z.Location = New System.Drawing.Point(57, 82)
        Me.c_ter_prfM_trasl_z.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_ter_prfM_trasl_z.Name = "c_ter_prfM_trasl_z"
        Me.c_ter_prfM_trasl_z.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        Me.c_ter_prfM_trasl_z.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Sintassi_e_Range_Ammissibile
        Me.c_ter_prfM_trasl_z.Size = New System.Drawing.Size(48, 20)
        Me.c_ter_prfM_trasl_z.TabIndex = 103
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.BackColor = System.Drawing.Color.Transparent
        Me.Label86.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.Location = New System.Drawing.Point(33, 59)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(22, 14)
        Me.Label86.TabIndex = 102
        Me.Label86.Text = "x ="
        '
        'c_ter_prfM_trasl_x
        '
        Me.c_ter_prfM_trasl_x.BackColor = System.Drawing.Color.Transparent
        Me.c_ter_prfM_trasl_x.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_ter_prfM_trasl_x.ForeColor = System.Drawing.Color.Black
        Me.c_ter_prfM_trasl_x.Location = New System.Drawing.Point(57, 56)
        Me.c_ter_prfM_trasl_x.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_ter_prfM_trasl_x.Name = "c_ter_prfM_trasl_x"
        Me.c_ter_prfM_trasl_x.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        Me.c_ter_prfM_trasl_x.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Sintassi_e_Range_Ammissibile
        Me.c_ter_prfM_trasl_x.Size = New System.Drawing.Size(48, 20)
        Me.c_ter_prfM_trasl_x.TabIndex = 101
        '
        'Label91
        '
        Me.Label91.BackColor = System.Drawing.Color.Transparent
        Me.Label91.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.Location = New System.Drawing.Point(8, 118)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(159, 14)
        Me.Label91.TabIndex = 111
        Me.Label91.Text = "trasla il profilo di VALLE di:"
        Me.Label91.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label88
        '
        Me.Label88.BackColor = System.Drawing.Color.Transparent
        Me.Label88.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.Location = New System.Drawing.Point(5, 36)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(162, 14)
        Me.Label88.TabIndex = 105
        Me.Label88.Text = "trasla il profilo di MONTE di:"
        Me.Label88.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Panel6)
        Me.Panel5.Controls.Add(Me.Panel7)
        Me.Panel5.Controls.Add(Me.Panel8)
        Me.Panel5.Controls.Add(Me.Panel9)
        Me.Panel5.Controls.Add(Me.Panel3)
        Me.Panel5.Controls.Add(Me.Panel4)
        Me.Panel5.Controls.Add(Me.Panel2)
        Me.Panel5.Controls.Add(Me.Panel1)
        Me.Panel5.Controls.Add(Me.Label53)
        Me.Panel5.Controls.Add(Me.Label88)
        Me.Panel5.Controls.Add(Me.Label89)
        Me.Panel5.Controls.Add(Me.Label91)
        Me.Panel5.Controls.Add(Me.c_ter_prfV_trasl_z)
        Me.Panel5.Controls.Add(Me.c_ter_prfM_trasl_x)
        Me.Panel5.Controls.Add(Me.Label90)
        Me.Panel5.Controls.Add(Me.Label86)
        Me.Panel5.Controls.Add(Me.c_ter_prfV_trasl_x)
        Me.Panel5.Controls.Add(Me.c_ter_prfM_trasl_z)
        Me.Panel5.Controls.Add(Me.Label87)
        Me.Panel5.Location = New System.Drawing.Point(6, 7)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(172, 201)
        Me.Panel5.TabIndex = 113
        '
        'Panel6
        '
        Me.Panel6.BackgroundImage = CType(resources.GetObject("Panel6.BackgroundImage"), System.Drawing.Image)
        Me.Panel6.Location = New System.Drawing.Point(106, 174)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(16, 16)
        Me.Panel6.TabIndex = 121
        '
        'Panel7
        '
        Me.Panel7.BackgroundImage = CType(resources.GetObject("Panel7.BackgroundImage"), System.Drawing.Image)
        Me.Panel7.Location = New System.Drawing.Point(106, 159)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(16, 16)
        Me.Panel7.TabIndex = 120
        '
        'Panel8
        '
        Me.Panel8.BackgroundImage = CType(resources.GetObject("Panel8.BackgroundImage"), System.Drawing.Image)
        Me.Panel8.Location = New System.Drawing.Point(107, 140)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(16, 16)
        Me.Panel8.TabIndex = 119
        '
        'Panel9
        '
        Me.Panel9.BackgroundImage = CType(resources.GetObject("Panel9.BackgroundImage"), System.Drawing.Image)
        Me.Panel9.Location = New System.Drawing.Point(122, 140)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(16, 16)
        Me.Panel9.TabIndex = 118
        '
        'Panel3
        '
        Me.Panel3.BackgroundImage = CType(resources.GetObject("Panel3.BackgroundImage"), System.Drawing.Image)
        Me.Panel3.Location = New System.Drawing.Point(106, 93)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(16, 16)
        Me.Panel3.TabIndex = 117
        '
        'Panel4
        '
        Me.Panel4.BackgroundImage = CType(resources.GetObject("Panel4.BackgroundImage"), System.Drawing.Image)
        Me.Panel4.Location = New System.Drawing.Point(106, 78)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(16, 16)
        Me.Panel4.TabIndex = 116
        '
        'Panel2
        '
        Me.Panel2.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
        Me.Panel2.Location = New System.Drawing.Point(107, 59)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(16, 16)
        Me.Panel2.TabIndex = 115
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.Location = New System.Drawing.Point(122, 59)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(16, 16)
        Me.Panel1.TabIndex = 114
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label53.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label53.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label53.Location = New System.Drawing.Point(37, 9)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(97, 18)
        Me.Label53.TabIndex = 1
        Me.Label53.Text = "- Traslazioni -"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.bt_tr_v_meno)
        Me.Panel10.Controls.Add(Me.bt_tr_v_piu)
        Me.Panel10.Controls.Add(Me.bt_tr_m_meno)
        Me.Panel10.Controls.Add(Me.bt_tr_m_piu)
        Me.Panel10.Controls.Add(Me.lng_tr_M)
        Me.Panel10.Controls.Add(Me.lng_tr_V)
        Me.Panel10.Controls.Add(Me.cb_tr_V)
        Me.Panel10.Controls.Add(Me.inc_tr_V)
        Me.Panel10.Controls.Add(Me.cb_tr_M)
        Me.Panel10.Controls.Add(Me.inc_tr_M)
        Me.Panel10.Controls.Add(Me.Label3)
        Me.Panel10.Controls.Add(Me.Panel13)
        Me.Panel10.Controls.Add(Me.Panel18)
        Me.Panel10.Controls.Add(Me.Label1)
        Me.Panel10.Controls.Add(Me.CtrNumero2)
        Me.Panel10.Controls.Add(Me.CtrNumero3)
        Me.Panel10.Controls.Add(Me.lb_M)
        Me.Panel10.Controls.Add(Me.lb_V)
        Me.Panel10.Controls.Add(Me.Label5)
        Me.Panel10.Controls.Add(Me.Label2)
        Me.Panel10.Controls.Add(Me.Label4)
        Me.Panel10.Controls.Add(Me.Label8)
        Me.Panel10.Controls.Add(Me.Label9)
        Me.Panel10.Location = New System.Drawing.Point(184, 7)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(249, 201)
        Me.Panel10.TabIndex = 114
        '
        'bt_tr_v_meno
        '
        Me.bt_tr_v_meno.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_tr_v_meno.Image = CType(resources.GetObject("bt_tr_v_meno.Image"), System.Drawing.Image)
        Me.bt_tr_v_meno.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.bt_tr_v_meno.Location = New System.Drawing.Point(207, 173)
        Me.bt_tr_v_meno.Name = "bt_tr_v_meno"
        Me.bt_tr_v_meno.Size = New System.Drawing.Size(25, 25)
        Me.bt_tr_v_meno.TabIndex = 138
        Me.ToolTip1.SetToolTip(Me.bt_tr_v_meno, "elimina tratto verso valle")
        Me.bt_tr_v_meno.UseVisualStyleBackColor = False
        '
        'bt_tr_v_piu
        '
        Me.bt_tr_v_piu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.bt_tr_v_piu.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_tr_v_piu.Image = CType(resources.GetObject("bt_tr_v_piu.Image"), System.Drawing.Image)
        Me.bt_tr_v_piu.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.bt_tr_v_piu.Location = New System.Drawing.Point(182, 173)
        Me.bt_tr_v_piu.Name = "bt_tr_v_piu"
        Me.bt_tr_v_piu.Size = New System.Drawing.Size(25, 25)
        Me.bt_tr_v_piu.TabIndex = 137
        Me.ToolTip1.SetToolTip(Me.bt_tr_v_piu, "aggiungi tratto verso valle")
        Me.bt_tr_v_piu.UseVisualStyleBackColor = False
        '
        'bt_tr_m_meno
        '
        Me.bt_tr_m_meno.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_tr_m_meno.Image = CType(resources.GetObject("bt_tr_m_meno.Image"), System.Drawing.Image)
        Me.bt_tr_m_meno.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.bt_tr_m_meno.Location = New System.Drawing.Point(207, 148)
        Me.bt_tr_m_meno.Name = "bt_tr_m_meno"
        Me.bt_tr_m_meno.Size = New System.Drawing.Size(25, 25)
        Me.bt_tr_m_meno.TabIndex = 136
        Me.ToolTip1.SetToolTip(Me.bt_tr_m_meno, "elimina tratto verso monte")
        Me.bt_tr_m_meno.UseVisualStyleBackColor = False
        '
        'bt_tr_m_piu
        '
        Me.bt_tr_m_piu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.bt_tr_m_piu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.bt_tr_m_piu.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_tr_m_piu.Image = CType(resources.GetObject("bt_tr_m_piu.Image"), System.Drawing.Image)
        Me.bt_tr_m_piu.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.bt_tr_m_piu.Location = New System.Drawing.Point(182, 148)
        Me.bt_tr_m_piu.Name = "bt_tr_m_piu"
        Me.bt_tr_m_piu.Size = New System.Drawing.Size(25, 25)
        Me.bt_tr_m_piu.TabIndex = 135
        Me.ToolTip1.SetToolTip(Me.bt_tr_m_piu, "aggiungi tratto verso monte")
        Me.bt_tr_m_piu.UseVisualStyleBackColor = False
        '
        'lng_tr_M
        '
        Me.lng_tr_M.BackColor = System.Drawing.Color.Transparent
        Me.lng_tr_M.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lng_tr_M.ForeColor = System.Drawing.Color.Black
        Me.lng_tr_M.Location = New System.Drawing.Point(116, 151)
        Me.lng_tr_M.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lng_tr_M.Name = "lng_tr_M"
        Me.lng_tr_M.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        Me.lng_tr_M.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Sintassi_e_Range_Ammissibile
        Me.lng_tr_M.Size = New System.Drawing.Size(63, 20)
        Me.lng_tr_M.TabIndex = 132
        '
        'lng_tr_V
        '
        Me.lng_tr_V.BackColor = System.Drawing.Color.Transparent
        Me.lng_tr_V.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lng_tr_V.ForeColor = System.Drawing.Color.Black
        Me.lng_tr_V.Location = New System.Drawing.Point(116, 175)
        Me.lng_tr_V.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lng_tr_V.Name = "lng_tr_V"
        Me.lng_tr_V.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        Me.lng_tr_V.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Sintassi_e_Range_Ammissibile
        Me.lng_tr_V.Size = New System.Drawing.Size(63, 20)
        Me.lng_tr_V.TabIndex = 133
        '
        'cb_tr_V
        '
        Me.cb_tr_V.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_tr_V.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_tr_V.FormattingEnabled = True
        Me.cb_tr_V.Location = New System.Drawing.Point(29, 175)
        Me.cb_tr_V.Name = "cb_tr_V"
        Me.cb_tr_V.Size = New System.Drawing.Size(40, 20)
        Me.cb_tr_V.TabIndex = 127
        '
        'inc_tr_V
        '
        Me.inc_tr_V.BackColor = System.Drawing.Color.Transparent
        Me.inc_tr_V.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inc_tr_V.ForeColor = System.Drawing.Color.Black
        Me.inc_tr_V.Location = New System.Drawing.Point(68, 175)
        Me.inc_tr_V.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.inc_tr_V.Name = "inc_tr_V"
        Me.inc_tr_V.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        Me.inc_tr_V.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Sintassi_e_Range_Ammissibile
        Me.inc_tr_V.Size = New System.Drawing.Size(48, 20)
        Me.inc_tr_V.TabIndex = 125
        '
        'cb_tr_M
        '
        Me.cb_tr_M.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_tr_M.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_tr_M.FormattingEnabled = True
        Me.cb_tr_M.Location = New System.Drawing.Point(29, 151)
        Me.cb_tr_M.Name = "cb_tr_M"
        Me.cb_tr_M.Size = New System.Drawing.Size(40, 20)
        Me.cb_tr_M.TabIndex = 123
        '
        'inc_tr_M
        '
        Me.inc_tr_M.BackColor = System.Drawing.Color.Transparent
        Me.inc_tr_M.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inc_tr_M.ForeColor = System.Drawing.Color.Black
        Me.inc_tr_M.Location = New System.Drawing.Point(68, 151)
        Me.inc_tr_M.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.inc_tr_M.Name = "inc_tr_M"
        Me.inc_tr_M.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        Me.inc_tr_M.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Sintassi_e_Range_Ammissibile
        Me.inc_tr_M.Size = New System.Drawing.Size(48, 20)
        Me.inc_tr_M.TabIndex = 121
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(33, 121)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(181, 14)
        Me.Label3.TabIndex = 120
        Me.Label3.Text = "inclinazioni e lunghezze singoli tratti:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel13
        '
        Me.Panel13.BackgroundImage = CType(resources.GetObject("Panel13.BackgroundImage"), System.Drawing.Image)
        Me.Panel13.Location = New System.Drawing.Point(142, 94)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(16, 16)
        Me.Panel13.TabIndex = 119
        '
        'Panel18
        '
        Me.Panel18.BackgroundImage = CType(resources.GetObject("Panel18.BackgroundImage"), System.Drawing.Image)
        Me.Panel18.Location = New System.Drawing.Point(142, 55)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(16, 16)
        Me.Panel18.TabIndex = 114
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label1.Location = New System.Drawing.Point(36, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(175, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "- Rotazioni e lunghezze-"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CtrNumero2
        '
        Me.CtrNumero2.BackColor = System.Drawing.Color.Transparent
        Me.CtrNumero2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrNumero2.ForeColor = System.Drawing.Color.Black
        Me.CtrNumero2.Location = New System.Drawing.Point(92, 53)
        Me.CtrNumero2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CtrNumero2.Name = "CtrNumero2"
        Me.CtrNumero2.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        Me.CtrNumero2.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Sintassi_e_Range_Ammissibile
        Me.CtrNumero2.Size = New System.Drawing.Size(48, 20)
        Me.CtrNumero2.TabIndex = 101
        '
        'CtrNumero3
        '
        Me.CtrNumero3.BackColor = System.Drawing.Color.Transparent
        Me.CtrNumero3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrNumero3.ForeColor = System.Drawing.Color.Black
        Me.CtrNumero3.Location = New System.Drawing.Point(92, 92)
        Me.CtrNumero3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CtrNumero3.Name = "CtrNumero3"
        Me.CtrNumero3.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Generica, 1.0R)
        Me.CtrNumero3.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Sintassi_e_Range_Ammissibile
        Me.CtrNumero3.Size = New System.Drawing.Size(48, 20)
        Me.CtrNumero3.TabIndex = 107
        '
        'lb_M
        '
        Me.lb_M.BackColor = System.Drawing.Color.Transparent
        Me.lb_M.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_M.Location = New System.Drawing.Point(15, 151)
        Me.lb_M.Name = "lb_M"
        Me.lb_M.Size = New System.Drawing.Size(15, 20)
        Me.lb_M.TabIndex = 129
        Me.lb_M.Text = "M"
        Me.lb_M.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb_V
        '
        Me.lb_V.BackColor = System.Drawing.Color.Transparent
        Me.lb_V.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_V.Location = New System.Drawing.Point(15, 175)
        Me.lb_V.Name = "lb_V"
        Me.lb_V.Size = New System.Drawing.Size(15, 20)
        Me.lb_V.TabIndex = 130
        Me.lb_V.Text = "V"
        Me.lb_V.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(29, 138)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 12)
        Me.Label5.TabIndex = 124
        Me.Label5.Text = "tratto:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(56, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(135, 14)
        Me.Label2.TabIndex = 105
        Me.Label2.Text = "ruota il profilo di MONTE di:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(56, 77)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(133, 14)
        Me.Label4.TabIndex = 111
        Me.Label4.Text = "ruota il profilo di VALLE di:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(64, 138)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 12)
        Me.Label8.TabIndex = 131
        Me.Label8.Text = "inclinazione:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(120, 139)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 12)
        Me.Label9.TabIndex = 134
        Me.Label9.Text = "lunghezza:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Menu_terreno
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(439, 212)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.Panel5)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Menu_terreno"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Profili del Terreno"
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents c_ter_prfV_trasl_z As MideVan.CtrNumero
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents c_ter_prfV_trasl_x As MideVan.CtrNumero
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents c_ter_prfM_trasl_z As MideVan.CtrNumero
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents c_ter_prfM_trasl_x As MideVan.CtrNumero
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Panel18 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CtrNumero2 As MideVan.CtrNumero
    Friend WithEvents CtrNumero3 As MideVan.CtrNumero
    Friend WithEvents cb_tr_M As System.Windows.Forms.ComboBox
    Friend WithEvents inc_tr_M As MideVan.CtrNumero
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cb_tr_V As System.Windows.Forms.ComboBox
    Friend WithEvents inc_tr_V As MideVan.CtrNumero
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lb_M As System.Windows.Forms.Label
    Friend WithEvents lb_V As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lng_tr_M As MideVan.CtrNumero
    Friend WithEvents lng_tr_V As MideVan.CtrNumero
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents bt_tr_m_meno As System.Windows.Forms.Button
    Friend WithEvents bt_tr_m_piu As System.Windows.Forms.Button
    Friend WithEvents bt_tr_v_meno As System.Windows.Forms.Button
    Friend WithEvents bt_tr_v_piu As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
