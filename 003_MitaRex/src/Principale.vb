' Declares a Windows Forms form's designer fields: a component container and one control.
Imports MideVan

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Principale
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to this control's events.
    ''' </summary>
    Friend WithEvents c_bar_mod As MideVan.CtrGriStringhe


End Class
