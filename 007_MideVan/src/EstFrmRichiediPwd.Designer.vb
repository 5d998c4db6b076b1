<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
  Partial Class EstFrmRichiediPwd
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Costruttore DEFAULT
  ''' </summary>
  Public Sub New()
    MyBase.New()

    'Questa chiamata è richiesta dalla finestra di progettazione.
    InitializeComponent()

  End Sub

  'Form overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub

  'Richiesta da Progettazione Windows Form
  Private components As System.ComponentModel.IContainer

  'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
  'Può essere modificata in Progettazione Windows Form.  
  'Non modificarla mediante l'editor del codice.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.c_ricpwd = New MideVan.EstCtrRichiediPwd
    Me.SuspendLayout()
    '
    'c_ricpwd
    '
    Me.c_ricpwd.Dock = System.Windows.Forms.DockStyle.Fill
    Me.c_ricpwd.InfoTitolo = Nothing
    Me.c_ricpwd.Location = New System.Drawing.Point(0, 0)
    Me.c_ricpwd.Name = "c_ricpwd"
    Me.c_ricpwd.Size = New System.Drawing.Size(346, 176)
    Me.c_ricpwd.TabIndex = 0
    '
    'EstFrmRichiediPwd
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(346, 176)
    Me.Controls.Add(Me.c_ricpwd)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "EstFrmRichiediPwd"
    Me.ShowInTaskbar = False
    Me.Text = "Richiesta password"
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents c_ricpwd As MideVan.EstCtrRichiediPwd
End Class
