<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class NA1_00_principale
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents SistemaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_sistInfoDisegno As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents m_interrompiComando As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_fine As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ts_manuale As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts_tutorial As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts_info_contatti As System.Windows.Forms.ToolStripButton
    Friend WithEvents Bt_crea_rel As System.Windows.Forms.Button
    Friend WithEvents m_vis_schema As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_vis_3D As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_vis_assi As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' This constant is Private to the class because no access modifier is given. It has the same
    ''' value, 0.0000001, as the constant below, but the two are independent: changing one leaves
    ''' every use of the other unchanged.
    ''' </summary>
    Const NULLOLOC_generico As Double = 0.0000001
    Const NULLOLOC_geometria As Double = 0.0000001
    'gestione input da tastiera
    'gestione modi elementari di funzionamento di PR
    'gestione del sistema di informazioni sui comandi
    ''' <summary>
    ''' This field starts at 0.0 when the form is constructed.
    ''' </summary>
    Dim INF0_informatempo As Double
    ''' <summary>
    ''' This constant is typed Double, so arithmetic with INF0_informatempo stays in Double without
    ''' an Integer conversion.
    ''' </summary>
    Const INF0_INFORMASTEP As Double = 5
    'gestione mouse
    'USATO PER TENER SOTTO CONTROLLO IL MOUSE MOVE
    ''' <summary>
    ''' These are Integer rather than Boolean. A Boolean stored here becomes -1 for True and 0 for
    ''' False, so a test written against 1 will not match True.
    ''' </summary>
    Dim tastoShift As Integer
    Dim tastoCtrl As Integer
    ''' <summary>
    ''' These are Integer fields. Under Option Strict Off, a Double assigned here is rounded half to
    ''' even, so 2.5 becomes 2 and 3.5 becomes 4. Values that must keep their fraction belong in the
    ''' Double pair below.
    ''' </summary>
    Dim mouseMoveX As Integer
    Dim mouseMoveY As Integer
    ''' <summary>
    ''' These are Double fields, unlike the Integer pair above, so they keep fractional values.
    ''' </summary>
    Dim mouseMovRX As Double
    Dim mouseMovRY As Double
    'USATO PER TENER SOTTO CONTROLLO IL MOUSE DOWN UP
    Dim mouseDownT As Integer
    ''' <summary>
    ''' Like the other Integer fields, these start at 0, so a read before their first assignment
    ''' gives the point (0, 0).
    ''' </summary>
    Dim mouseDownX As Integer
    Dim mouseDownY As Integer
    'gestione comando di CMS
    Dim cms1_origine As Windows.Forms.Control
    'gestione informazioni su altezza
    Dim h_Profili As Integer
    ''' <summary>
    ''' All seven of these are Integer and start at 0, so a read before assignment gives 0.
    ''' </summary>
    Dim h_Fazzoletti As Integer
    Dim h_Piastra As Integer
    Dim h_Nervature As Integer
    Dim h_Bulloni As Integer
    Dim h_Saldature As Integer
    Dim h_Sollec As Integer
End Class
