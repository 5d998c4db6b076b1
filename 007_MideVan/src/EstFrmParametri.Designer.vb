<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EstFrmParametri
  Inherits System.Windows.Forms.Form

  'Form overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EstFrmParametri))
    Me.c_btnOK = New System.Windows.Forms.Button
    Me.c_btnCancel = New System.Windows.Forms.Button
    Me.c_reset = New System.Windows.Forms.Button
    Me.c_salcus = New System.Windows.Forms.CheckBox
    Me.c_par = New AppCtrParametri
    Me.SuspendLayout()
    '
    'c_btnOK
    '
    Me.c_btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.c_btnOK.Image = CType(resources.GetObject("c_btnOK.Image"), System.Drawing.Image)
    Me.c_btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.c_btnOK.Location = New System.Drawing.Point(8, 500)
    Me.c_btnOK.Name = "c_btnOK"
    Me.c_btnOK.Size = New System.Drawing.Size(112, 34)
    Me.c_btnOK.TabIndex = 0
    Me.c_btnOK.Text = "    Accetta ed Esci"
    Me.c_btnOK.UseVisualStyleBackColor = True
    '
    'c_btnCancel
    '
    Me.c_btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.c_btnCancel.Image = CType(resources.GetObject("c_btnCancel.Image"), System.Drawing.Image)
    Me.c_btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.c_btnCancel.Location = New System.Drawing.Point(126, 499)
    Me.c_btnCancel.Name = "c_btnCancel"
    Me.c_btnCancel.Size = New System.Drawing.Size(112, 34)
    Me.c_btnCancel.TabIndex = 1
    Me.c_btnCancel.Text = "Annulla"
    Me.c_btnCancel.UseVisualStyleBackColor = True
    '
    'c_reset
    '
    Me.c_reset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.c_reset.Image = CType(resources.GetObject("c_reset.Image"), System.Drawing.Image)
    Me.c_reset.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.c_reset.Location = New System.Drawing.Point(810, 500)
    Me.c_reset.Name = "c_reset"
    Me.c_reset.Size = New System.Drawing.Size(112, 32)
    Me.c_reset.TabIndex = 2
    Me.c_reset.Text = "Reimposta"
    Me.c_reset.UseVisualStyleBackColor = True
    '
    'c_salcus
    '
    Me.c_salcus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
          Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.c_salcus.Checked = True
    Me.c_salcus.CheckState = System.Windows.Forms.CheckState.Checked
    Me.c_salcus.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.c_salcus.Location = New System.Drawing.Point(8, 540)
    Me.c_salcus.Name = "c_salcus"
    Me.c_salcus.Size = New System.Drawing.Size(918, 16)
    Me.c_salcus.TabIndex = 3
    Me.c_salcus.Text = "Salva nella cartella ""Custom"" per i nuovi lavori ed i nuovi elementi di questo lav" & _
        "oro premendo ""Accetta ed Esci"""
    Me.c_salcus.UseVisualStyleBackColor = True
    '
    'c_par
    '
    Me.c_par.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
          Or System.Windows.Forms.AnchorStyles.Left) _
          Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.c_par.Location = New System.Drawing.Point(0, 0)
    Me.c_par.Name = "c_par"
    Me.c_par.Size = New System.Drawing.Size(934, 492)
    Me.c_par.TabIndex = 4
    '
    'EstFrmParametri
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(934, 562)
    Me.Controls.Add(Me.c_par)
    Me.Controls.Add(Me.c_salcus)
    Me.Controls.Add(Me.c_reset)
    Me.Controls.Add(Me.c_btnCancel)
    Me.Controls.Add(Me.c_btnOK)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "EstFrmParametri"
    Me.ShowInTaskbar = False
    Me.Text = "Parametri"
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents c_btnOK As System.Windows.Forms.Button
  Friend WithEvents c_btnCancel As System.Windows.Forms.Button
  Friend WithEvents c_reset As System.Windows.Forms.Button
  Friend WithEvents c_salcus As System.Windows.Forms.CheckBox
  Friend WithEvents c_par As AppCtrParametri
End Class
