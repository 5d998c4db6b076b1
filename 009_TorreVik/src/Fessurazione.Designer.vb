<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fessurazione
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Fessurazione))
        Me.c_limf = New MideVan.CtrGriStringhe()
        Me.Conferma = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.c_lt_k1 = New MideVan.CtrNumero()
        Me.c_lt_k2 = New MideVan.CtrNumero()
        Me.c_lt_k3 = New MideVan.CtrNumero()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'c_limf
        '
        Me.c_limf.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.c_limf.AutoScroll = True
        Me.c_limf.AutoScrollMinSize = New System.Drawing.Size(41, 21)
        Me.c_limf.BackColor = System.Drawing.SystemColors.Window
        Me.c_limf.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_limf.ForeColor = System.Drawing.SystemColors.WindowText
        Me.c_limf.GriAttivaCSV = True
        Me.c_limf.GriBloccaIntestazione = True
        Me.c_limf.Location = New System.Drawing.Point(12, 124)
        Me.c_limf.Name = "c_limf"
        Me.c_limf.Size = New System.Drawing.Size(582, 108)
        Me.c_limf.TabIndex = 98
        '
        'Conferma
        '
        Me.Conferma.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Conferma.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Conferma.Image = CType(resources.GetObject("Conferma.Image"), System.Drawing.Image)
        Me.Conferma.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Conferma.Location = New System.Drawing.Point(511, 239)
        Me.Conferma.Name = "Conferma"
        Me.Conferma.Size = New System.Drawing.Size(83, 25)
        Me.Conferma.TabIndex = 97
        Me.Conferma.Text = "      Chiudi"
        Me.Conferma.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 102)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(145, 13)
        Me.Label1.TabIndex = 99
        Me.Label1.Text = "Limiti di apertura delle fessure"
        '
        'c_lt_k1
        '
        Me.c_lt_k1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_lt_k1.BackColor = System.Drawing.Color.Transparent
        Me.c_lt_k1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_lt_k1.ForeColor = System.Drawing.Color.Black
        Me.c_lt_k1.Location = New System.Drawing.Point(56, 26)
        Me.c_lt_k1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_lt_k1.Name = "c_lt_k1"
        Me.c_lt_k1.NumGrandezza = New MideVan.UMisGrandezza("", CType(0, MideVan.UMis.Dimensione), CType(0, MideVan.UMis.TipoDimensione), 1.0R)
        Me.c_lt_k1.Size = New System.Drawing.Size(58, 20)
        Me.c_lt_k1.TabIndex = 124
        '
        'c_lt_k2
        '
        Me.c_lt_k2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_lt_k2.BackColor = System.Drawing.Color.Transparent
        Me.c_lt_k2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_lt_k2.ForeColor = System.Drawing.Color.Black
        Me.c_lt_k2.Location = New System.Drawing.Point(163, 26)
        Me.c_lt_k2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_lt_k2.Name = "c_lt_k2"
        Me.c_lt_k2.NumGrandezza = New MideVan.UMisGrandezza("", CType(0, MideVan.UMis.Dimensione), CType(0, MideVan.UMis.TipoDimensione), 1.0R)
        Me.c_lt_k2.Size = New System.Drawing.Size(58, 20)
        Me.c_lt_k2.TabIndex = 125
        '
        'c_lt_k3
        '
        Me.c_lt_k3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_lt_k3.BackColor = System.Drawing.Color.Transparent
        Me.c_lt_k3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_lt_k3.ForeColor = System.Drawing.Color.Black
        Me.c_lt_k3.Location = New System.Drawing.Point(56, 72)
        Me.c_lt_k3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.c_lt_k3.Name = "c_lt_k3"
        Me.c_lt_k3.NumGrandezza = New MideVan.UMisGrandezza("", CType(0, MideVan.UMis.Dimensione), CType(0, MideVan.UMis.TipoDimensione), 1.0R)
        Me.c_lt_k3.Size = New System.Drawing.Size(58, 20)
        Me.c_lt_k3.TabIndex = 126
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(382, 13)
        Me.Label2.TabIndex = 127
        Me.Label2.Text = "Tensione massima di compressione del calcestruzzo nelle condizioni di esercizio"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(266, 13)
        Me.Label3.TabIndex = 128
        Me.Label3.Text = "Tensione massima dell’acciaio in condizioni di esercizio"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(25, 29)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(22, 13)
        Me.Label4.TabIndex = 129
        Me.Label4.Text = "k1:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(135, 29)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(22, 13)
        Me.Label5.TabIndex = 130
        Me.Label5.Text = "k2:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(25, 76)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(22, 13)
        Me.Label6.TabIndex = 131
        Me.Label6.Text = "k3:"
        '
        'Fessurazione
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(602, 272)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.c_lt_k3)
        Me.Controls.Add(Me.c_lt_k2)
        Me.Controls.Add(Me.c_lt_k1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.c_limf)
        Me.Controls.Add(Me.Conferma)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fessurazione"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Verifica delle tensioni e Fessurazione"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents c_limf As MideVan.CtrGriStringhe
    Friend WithEvents Conferma As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents c_lt_k1 As MideVan.CtrNumero
    Friend WithEvents c_lt_k2 As MideVan.CtrNumero
    Friend WithEvents c_lt_k3 As MideVan.CtrNumero
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
