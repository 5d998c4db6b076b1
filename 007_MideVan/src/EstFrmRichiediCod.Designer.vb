<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EstFrmRichiediCod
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
    Me.c_riccod = New MideVan.EstCtrRichiediCod
    Me.SuspendLayout()
    '
    'c_riccod
    '
    Me.c_riccod.Dock = System.Windows.Forms.DockStyle.Fill
    Me.c_riccod.InfoTitolo = Nothing
    Me.c_riccod.Location = New System.Drawing.Point(0, 0)
    Me.c_riccod.Name = "c_riccod"
    Me.c_riccod.Size = New System.Drawing.Size(640, 304)
    Me.c_riccod.TabIndex = 0
    '
    'EstFrmRichiediCod
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(640, 304)
    Me.Controls.Add(Me.c_riccod)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "EstFrmRichiediCod"
    Me.ShowInTaskbar = False
    Me.Text = "Richiesta codice attivazione"
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents c_riccod As MideVan.EstCtrRichiediCod
End Class
