<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DatiGenerali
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
    'Non modificarla utilizzando l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DatiGenerali))
        Me.btn_datiGen_annulla = New System.Windows.Forms.Button()
        Me.btn_datiGen_confEsci = New System.Windows.Forms.Button()
        Me.pl_datiGen_logo = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt_datiGen_descProg = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_datiGen_direttLav = New System.Windows.Forms.TextBox()
        Me.txt_datiGen_impr = New System.Windows.Forms.TextBox()
        Me.txt_datiGen_progett = New System.Windows.Forms.TextBox()
        Me.txt_datiGen_commit = New System.Windows.Forms.TextBox()
        Me.txt_datiGen_local = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.bt_datiGen_logo = New System.Windows.Forms.Button()
        Me.lab_err = New System.Windows.Forms.Label()
        Me.err_prov = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ApriFile = New System.Windows.Forms.OpenFileDialog()
        CType(Me.err_prov, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_datiGen_annulla
        '
        Me.btn_datiGen_annulla.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_datiGen_annulla.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_datiGen_annulla.Image = CType(resources.GetObject("btn_datiGen_annulla.Image"), System.Drawing.Image)
        Me.btn_datiGen_annulla.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btn_datiGen_annulla.Location = New System.Drawing.Point(372, 328)
        Me.btn_datiGen_annulla.Name = "btn_datiGen_annulla"
        Me.btn_datiGen_annulla.Size = New System.Drawing.Size(83, 25)
        Me.btn_datiGen_annulla.TabIndex = 161
        Me.btn_datiGen_annulla.Text = "     Annulla"
        Me.btn_datiGen_annulla.UseVisualStyleBackColor = False
        '
        'btn_datiGen_confEsci
        '
        Me.btn_datiGen_confEsci.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_datiGen_confEsci.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_datiGen_confEsci.Image = CType(resources.GetObject("btn_datiGen_confEsci.Image"), System.Drawing.Image)
        Me.btn_datiGen_confEsci.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btn_datiGen_confEsci.Location = New System.Drawing.Point(372, 297)
        Me.btn_datiGen_confEsci.Name = "btn_datiGen_confEsci"
        Me.btn_datiGen_confEsci.Size = New System.Drawing.Size(83, 25)
        Me.btn_datiGen_confEsci.TabIndex = 160
        Me.btn_datiGen_confEsci.Text = "      Conferma"
        Me.btn_datiGen_confEsci.UseVisualStyleBackColor = False
        '
        'pl_datiGen_logo
        '
        Me.pl_datiGen_logo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pl_datiGen_logo.Location = New System.Drawing.Point(207, 249)
        Me.pl_datiGen_logo.Name = "pl_datiGen_logo"
        Me.pl_datiGen_logo.Size = New System.Drawing.Size(96, 104)
        Me.pl_datiGen_logo.TabIndex = 159
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(12, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(189, 20)
        Me.Label7.TabIndex = 158
        Me.Label7.Text = "Descrizione Progetto :"
        '
        'txt_datiGen_descProg
        '
        Me.txt_datiGen_descProg.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_datiGen_descProg.Location = New System.Drawing.Point(207, 9)
        Me.txt_datiGen_descProg.Name = "txt_datiGen_descProg"
        Me.txt_datiGen_descProg.Size = New System.Drawing.Size(248, 23)
        Me.txt_datiGen_descProg.TabIndex = 157
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 169)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(189, 20)
        Me.Label6.TabIndex = 156
        Me.Label6.Text = "Direttore dei Lavori :"
        '
        'txt_datiGen_direttLav
        '
        Me.txt_datiGen_direttLav.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_datiGen_direttLav.Location = New System.Drawing.Point(207, 169)
        Me.txt_datiGen_direttLav.Name = "txt_datiGen_direttLav"
        Me.txt_datiGen_direttLav.Size = New System.Drawing.Size(248, 23)
        Me.txt_datiGen_direttLav.TabIndex = 155
        '
        'txt_datiGen_impr
        '
        Me.txt_datiGen_impr.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txt_datiGen_impr.Location = New System.Drawing.Point(207, 209)
        Me.txt_datiGen_impr.MaxLength = 500
        Me.txt_datiGen_impr.Multiline = True
        Me.txt_datiGen_impr.Name = "txt_datiGen_impr"
        Me.txt_datiGen_impr.Size = New System.Drawing.Size(248, 23)
        Me.txt_datiGen_impr.TabIndex = 154
        '
        'txt_datiGen_progett
        '
        Me.txt_datiGen_progett.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_datiGen_progett.Location = New System.Drawing.Point(207, 129)
        Me.txt_datiGen_progett.Name = "txt_datiGen_progett"
        Me.txt_datiGen_progett.Size = New System.Drawing.Size(248, 23)
        Me.txt_datiGen_progett.TabIndex = 151
        '
        'txt_datiGen_commit
        '
        Me.txt_datiGen_commit.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_datiGen_commit.Location = New System.Drawing.Point(207, 49)
        Me.txt_datiGen_commit.Name = "txt_datiGen_commit"
        Me.txt_datiGen_commit.Size = New System.Drawing.Size(248, 23)
        Me.txt_datiGen_commit.TabIndex = 149
        '
        'txt_datiGen_local
        '
        Me.txt_datiGen_local.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_datiGen_local.Location = New System.Drawing.Point(207, 89)
        Me.txt_datiGen_local.Name = "txt_datiGen_local"
        Me.txt_datiGen_local.Size = New System.Drawing.Size(248, 23)
        Me.txt_datiGen_local.TabIndex = 147
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 201)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(189, 24)
        Me.Label5.TabIndex = 153
        Me.Label5.Text = "Impresa :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 129)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(189, 20)
        Me.Label4.TabIndex = 152
        Me.Label4.Text = "Progettista :"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 49)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(189, 20)
        Me.Label3.TabIndex = 150
        Me.Label3.Text = "Committente :"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 89)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(189, 20)
        Me.Label1.TabIndex = 148
        Me.Label1.Text = "Località :"
        '
        'bt_datiGen_logo
        '
        Me.bt_datiGen_logo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.bt_datiGen_logo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_datiGen_logo.Location = New System.Drawing.Point(81, 249)
        Me.bt_datiGen_logo.Name = "bt_datiGen_logo"
        Me.bt_datiGen_logo.Size = New System.Drawing.Size(75, 24)
        Me.bt_datiGen_logo.TabIndex = 146
        Me.bt_datiGen_logo.Text = "Cambia"
        Me.bt_datiGen_logo.UseVisualStyleBackColor = False
        '
        'lab_err
        '
        Me.lab_err.BackColor = System.Drawing.Color.Transparent
        Me.lab_err.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_err.Location = New System.Drawing.Point(12, 249)
        Me.lab_err.Name = "lab_err"
        Me.lab_err.Size = New System.Drawing.Size(48, 20)
        Me.lab_err.TabIndex = 145
        Me.lab_err.Text = "Logo :"
        '
        'err_prov
        '
        Me.err_prov.ContainerControl = Me
        '
        'ApriFile
        '
        Me.ApriFile.FileName = "OpenFileDialog1"
        '
        'DatiGenerali
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(467, 367)
        Me.Controls.Add(Me.btn_datiGen_annulla)
        Me.Controls.Add(Me.btn_datiGen_confEsci)
        Me.Controls.Add(Me.pl_datiGen_logo)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txt_datiGen_descProg)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txt_datiGen_direttLav)
        Me.Controls.Add(Me.txt_datiGen_impr)
        Me.Controls.Add(Me.txt_datiGen_progett)
        Me.Controls.Add(Me.txt_datiGen_commit)
        Me.Controls.Add(Me.txt_datiGen_local)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.bt_datiGen_logo)
        Me.Controls.Add(Me.lab_err)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DatiGenerali"
        Me.ShowInTaskbar = False
        Me.Text = "Dati Generali"
        CType(Me.err_prov, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_datiGen_annulla As System.Windows.Forms.Button
    Friend WithEvents btn_datiGen_confEsci As System.Windows.Forms.Button
    Friend WithEvents pl_datiGen_logo As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt_datiGen_descProg As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_datiGen_direttLav As System.Windows.Forms.TextBox
    Friend WithEvents txt_datiGen_impr As System.Windows.Forms.TextBox
    Friend WithEvents txt_datiGen_progett As System.Windows.Forms.TextBox
    Friend WithEvents txt_datiGen_commit As System.Windows.Forms.TextBox
    Friend WithEvents txt_datiGen_local As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents bt_datiGen_logo As System.Windows.Forms.Button
    Friend WithEvents lab_err As System.Windows.Forms.Label
    Friend WithEvents err_prov As System.Windows.Forms.ErrorProvider
    Friend WithEvents ApriFile As System.Windows.Forms.OpenFileDialog
End Class
