<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SchemiInseriscii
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SchemiInseriscii))
        Me.Button1 = New System.Windows.Forms.Button
        Me.btn_datiGen_annulla = New System.Windows.Forms.Button
        Me.c_lstsch = New System.Windows.Forms.ListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lb_attenzione = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.lb_spieg = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.c_cprf = New MideVan.CtrNumero
        Me.Label33 = New System.Windows.Forms.Label
        Me.c_schins_0 = New System.Windows.Forms.RadioButton
        Me.c_schins_1 = New System.Windows.Forms.RadioButton
        Me.c_schins_2 = New System.Windows.Forms.RadioButton
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Button1.Location = New System.Drawing.Point(386, 224)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(83, 25)
        Me.Button1.TabIndex = 62
        Me.Button1.Text = "      Conferma"
        Me.ToolTip1.SetToolTip(Me.Button1, "Applica lo schema selezionato e chiudi")
        Me.Button1.UseVisualStyleBackColor = False
        '
        'btn_datiGen_annulla
        '
        Me.btn_datiGen_annulla.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_datiGen_annulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_datiGen_annulla.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_datiGen_annulla.Image = CType(resources.GetObject("btn_datiGen_annulla.Image"), System.Drawing.Image)
        Me.btn_datiGen_annulla.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btn_datiGen_annulla.Location = New System.Drawing.Point(386, 249)
        Me.btn_datiGen_annulla.Name = "btn_datiGen_annulla"
        Me.btn_datiGen_annulla.Size = New System.Drawing.Size(83, 25)
        Me.btn_datiGen_annulla.TabIndex = 162
        Me.btn_datiGen_annulla.Text = "     Annulla"
        Me.btn_datiGen_annulla.UseVisualStyleBackColor = False
        '
        'c_lstsch
        '
        Me.c_lstsch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.c_lstsch.FormattingEnabled = True
        Me.c_lstsch.ItemHeight = 14
        Me.c_lstsch.Location = New System.Drawing.Point(8, 40)
        Me.c_lstsch.Name = "c_lstsch"
        Me.c_lstsch.Size = New System.Drawing.Size(464, 170)
        Me.c_lstsch.TabIndex = 163
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(8, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(464, 32)
        Me.Label1.TabIndex = 165
        Me.Label1.Text = "Selezionare il tipo di ""schema ferri predefiniti"" più adatto al lavoro corrente (i" & _
            "ndicati con [v] " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "gli schemi applicabil" & _
            "i e con [x] quelli non applicabili)."
        '
        'lb_attenzione
        '
        Me.lb_attenzione.BackColor = System.Drawing.Color.Ivory
        Me.lb_attenzione.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lb_attenzione.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_attenzione.ForeColor = System.Drawing.Color.Red
        Me.lb_attenzione.Image = CType(resources.GetObject("lb_attenzione.Image"), System.Drawing.Image)
        Me.lb_attenzione.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lb_attenzione.Location = New System.Drawing.Point(40, 237)
        Me.lb_attenzione.Name = "lb_attenzione"
        Me.lb_attenzione.Size = New System.Drawing.Size(219, 28)
        Me.lb_attenzione.TabIndex = 166
        Me.lb_attenzione.Text = "ATTENZIONE schema selezionato non adatto" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "alla configurazio" & _
            "ne Muri/Conci/Fondazione!" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lb_attenzione.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lb_attenzione.Visible = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Button2.Location = New System.Drawing.Point(266, 240)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(25, 25)
        Me.Button2.TabIndex = 167
        Me.ToolTip1.SetToolTip(Me.Button2, "Visualizza messaggi idoneità schema")
        Me.Button2.UseVisualStyleBackColor = False
        '
        'lb_spieg
        '
        Me.lb_spieg.BackColor = System.Drawing.Color.White
        Me.lb_spieg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb_spieg.Location = New System.Drawing.Point(478, 40)
        Me.lb_spieg.Name = "lb_spieg"
        Me.lb_spieg.Size = New System.Drawing.Size(209, 184)
        Me.lb_spieg.TabIndex = 168
        Me.lb_spieg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Location = New System.Drawing.Point(478, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(209, 32)
        Me.Label2.TabIndex = 169
        Me.Label2.Text = "Dettagli idoneità dello Schema Ferri :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Button3.Location = New System.Drawing.Point(8, 238)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(25, 25)
        Me.Button3.TabIndex = 170
        Me.ToolTip1.SetToolTip(Me.Button3, "Reset Schemi Ferri")
        Me.Button3.UseVisualStyleBackColor = False
        '
        'c_cprf
        '
        Me.c_cprf.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_cprf.ForeColor = System.Drawing.Color.Black
        Me.c_cprf.Location = New System.Drawing.Point(308, 247)
        Me.c_cprf.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_cprf.Name = "c_cprf"
        Me.c_cprf.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Distanza, MideVan.UMis.TipoDimensione.normale, 1)
        Me.c_cprf.NumSegnala = MideVan.CtrNumero.NumTipoSegnalazione.Errore
        Me.c_cprf.Size = New System.Drawing.Size(64, 20)
        Me.c_cprf.TabIndex = 171
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(309, 233)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(62, 14)
        Me.Label33.TabIndex = 172
        Me.Label33.Text = "Copriferro :"
        '
        'c_schins_0
        '
        Me.c_schins_0.AutoSize = True
        Me.c_schins_0.Checked = True
        Me.c_schins_0.Location = New System.Drawing.Point(8, 216)
        Me.c_schins_0.Name = "c_schins_0"
        Me.c_schins_0.Size = New System.Drawing.Size(49, 18)
        Me.c_schins_0.TabIndex = 174
        Me.c_schins_0.TabStop = True
        Me.c_schins_0.Text = "Tutto"
        Me.c_schins_0.UseVisualStyleBackColor = True
        '
        'c_schins_1
        '
        Me.c_schins_1.AutoSize = True
        Me.c_schins_1.Location = New System.Drawing.Point(75, 216)
        Me.c_schins_1.Name = "c_schins_1"
        Me.c_schins_1.Size = New System.Drawing.Size(52, 18)
        Me.c_schins_1.TabIndex = 175
        Me.c_schins_1.Text = "Fusto"
        Me.c_schins_1.UseVisualStyleBackColor = True
        '
        'c_schins_2
        '
        Me.c_schins_2.AutoSize = True
        Me.c_schins_2.Location = New System.Drawing.Point(145, 216)
        Me.c_schins_2.Name = "c_schins_2"
        Me.c_schins_2.Size = New System.Drawing.Size(81, 18)
        Me.c_schins_2.TabIndex = 176
        Me.c_schins_2.Text = "Fondazione"
        Me.c_schins_2.UseVisualStyleBackColor = True
        '
        'SchemiInseriscii
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(693, 274)
        Me.ControlBox = False
        Me.Controls.Add(Me.c_schins_2)
        Me.Controls.Add(Me.c_schins_1)
        Me.Controls.Add(Me.c_schins_0)
        Me.Controls.Add(Me.c_cprf)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lb_spieg)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.lb_attenzione)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.c_lstsch)
        Me.Controls.Add(Me.btn_datiGen_annulla)
        Me.Controls.Add(Me.Button1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SchemiInseriscii"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Schema Ferri"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btn_datiGen_annulla As System.Windows.Forms.Button
    Friend WithEvents c_lstsch As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lb_attenzione As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents lb_spieg As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents c_cprf As MideVan.CtrNumero
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents c_schins_0 As System.Windows.Forms.RadioButton
    Friend WithEvents c_schins_1 As System.Windows.Forms.RadioButton
    Friend WithEvents c_schins_2 As System.Windows.Forms.RadioButton
End Class
