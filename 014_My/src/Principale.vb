<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class Principale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The DesignerGenerated attribute marks this as designer output. The Windows Forms designer
    ''' rewrites these declarations whenever the form is edited in it, so hand changes made here can
    ''' be lost.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents m_gestFonQuote As ToolStripMenuItem
    Friend WithEvents instCurNomin_c As RadioButton
    Friend WithEvents m_infoRapportoInstabilita As ToolStripMenuItem
    Friend WithEvents pezzistaffeaccorpati_c As CheckBox
    Friend WithEvents c_muphi As TextBox
    Friend WithEvents Label41 As Label

    '3=... l'associazione utente avviene mediante clic su pulsante toolstrip
    '4=... l'associazione utente avviene mediante clic su pulsante command
    '5=... l'associazione utente avviene mediante clic massimizzazione
    '6=... l'associazione utente avviene mediante clic elemento contextmenu

    ''' <summary>
    ''' These start at 0.0. A read made before the first assignment returns 0 instead of failing, so
    ''' a missing assignment shows up as wrong coordinates rather than as an exception.
    ''' </summary>
    Dim z1OpePr As Double
    Dim y1OpePr As Double

    ''' <summary>
    ''' Integer flags, not Boolean. Without Option Strict, assigning a Boolean such as e.Shift
    ''' stores True as -1, not 1. Tests on these fields should compare against 0 rather than 1.
    ''' </summary>
    Dim tastoShift As Integer
    Dim tastoCtrl As Integer
    Dim mouseMoveF As Integer
    ''' <summary>
    ''' Integer, like the X and Y that MouseEventArgs supplies. mouseMovRX and mouseMovRY below are
    ''' Double, so values stored there are not limited to whole pixels.
    ''' </summary>
    Dim mouseMoveX As Integer
    Dim mouseMoveY As Integer
    Dim mouseMovRX As Double
    Dim mouseMovRY As Double
    ''' <summary>
    ''' All four start at 0. A handler that reads them before any mouse-down has stored values gets
    ''' 0 rather than stale or missing data.
    ''' </summary>
    Dim mouseDownF As Integer
    Dim mouseDownT As Integer
    Dim mouseDownX As Integer
    Dim mouseDownY As Integer
    ''' <summary>
    ''' Reference field that is Nothing until assigned. Any code using it, for example after a
    ''' context menu item is clicked, has to allow for it still being Nothing if no origin was
    ''' recorded.
    ''' </summary>
    Dim cms1_origine As Control
    ''' <summary>
    ''' Starts as Nothing. If it is used to restore or compare a text box's previous text, the first
    ''' comparison happens against Nothing, and VB's = operator treats that as an empty string.
    ''' </summary>
    Dim tbox_testoPrec As String

End Class
