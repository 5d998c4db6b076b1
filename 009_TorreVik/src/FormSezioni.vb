' Designer-side part of a Windows Forms form: it declares the form's labels and six
' MideVan.CtrNumero fields as WithEvents members, adds four private state fields, and overrides
' Dispose so the designer's component container is released before the base form is torn down.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormSezioni
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose call and only if the designer
        ' created it; during finalization (disposing False) it is left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal runs in every case, after the container, so the form's own resources are
        ' still released.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label25 As System.Windows.Forms.Label
    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the partial class bind to these controls'
    ''' events.
    ''' </summary>
    Friend WithEvents c_tdosi_g As MideVan.CtrNumero
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents c_tdosi_f As MideVan.CtrNumero
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents c_tdosi_e As MideVan.CtrNumero
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents c_tdosi_d As MideVan.CtrNumero
    Friend WithEvents c_tdosi_c As MideVan.CtrNumero
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents c_tdosi_b As MideVan.CtrNumero
    Friend WithEvents c_tdosi_a As MideVan.CtrNumero

    Private m_DisattivaEvento As Boolean
    Private m_wsold As Windows.Forms.FormWindowState
    Private m_psez As Integer
    Private m_prc As Principale

End Class
