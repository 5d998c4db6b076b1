Imports MideVan

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Principale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Private and not WithEvents, so no Handles clause can name it. Disposing this container
    ''' disposes every component that was added to it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents c_bar_mod As MideVan.CtrGriStringhe

#Region "Variabili private"
    ''' <summary>
    ''' Defaults to False until assigned.
    ''' </summary>
    Private m_DisattivaEvento As Boolean
    ''' <summary>
    ''' Defaults to FormWindowState.Normal, the zero value of the enumeration, until assigned.
    ''' </summary>
    Private m_wsold As FormWindowState
#End Region

End Class
