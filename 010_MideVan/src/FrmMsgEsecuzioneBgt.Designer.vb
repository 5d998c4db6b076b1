<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMsgEsecuzioneBgt
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.c_lst = New System.Windows.Forms.ListBox()
        Me.c_prg = New System.Windows.Forms.ProgressBar()
        Me.c_chi = New System.Windows.Forms.Button()
        Me.c_bgw = New System.ComponentModel.BackgroundWorker()
        Me.SuspendLayout()
        '
        'c_lst
        '
        Me.c_lst.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_lst.FormattingEnabled = True
        Me.c_lst.HorizontalScrollbar = True
        Me.c_lst.IntegralHeight = False
        Me.c_lst.Location = New System.Drawing.Point(12, 12)
        Me.c_lst.Name = "c_lst"
        Me.c_lst.Size = New System.Drawing.Size(460, 200)
        Me.c_lst.TabIndex = 0
        '
        'c_prg
        '
        Me.c_prg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_prg.Location = New System.Drawing.Point(12, 222)
        Me.c_prg.MarqueeAnimationSpeed = 50
        Me.c_prg.Name = "c_prg"
        Me.c_prg.Size = New System.Drawing.Size(364, 23)
        Me.c_prg.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.c_prg.TabIndex = 1
        '
        'c_chi
        '
        Me.c_chi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_chi.Location = New System.Drawing.Point(382, 222)
        Me.c_chi.Name = "c_chi"
        Me.c_chi.Size = New System.Drawing.Size(90, 23)
        Me.c_chi.TabIndex = 2
        Me.c_chi.Text = "Chiudi"
        Me.c_chi.UseVisualStyleBackColor = True
        '
        'c_bgw
        '
        Me.c_bgw.WorkerReportsProgress = True
        '
        'FrmMsgEsecuzioneBgt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 257)
        Me.Controls.Add(Me.c_chi)
        Me.Controls.Add(Me.c_prg)
        Me.Controls.Add(Me.c_lst)
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Me.Name = "FrmMsgEsecuzioneBgt"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Esecuzione"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents c_lst As System.Windows.Forms.ListBox
    Friend WithEvents c_prg As System.Windows.Forms.ProgressBar
    Friend WithEvents c_chi As System.Windows.Forms.Button
    Friend WithEvents c_bgw As System.ComponentModel.BackgroundWorker
End Class
