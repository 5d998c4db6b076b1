Partial Class Principale
    Inherits System.Windows.Forms.Form

    Friend WithEvents test_c As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip


    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer

    Friend WithEvents lonDis_c As System.Windows.Forms.PictureBox
    Friend WithEvents sezdis_c As System.Windows.Forms.PictureBox
    Friend WithEvents PanStaffe_c As System.Windows.Forms.Panel
    Friend WithEvents PanGen_c As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PanDatiPil_c As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents VisualizzaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OttimizzaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomInToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomOutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpostaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RidisegnaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrecedenteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents azione_c As System.Windows.Forms.ToolStripLabel
    Friend WithEvents PanelBasso As System.Windows.Forms.Panel
    Friend WithEvents coordinate_c As System.Windows.Forms.Label
    Friend WithEvents informa_c As System.Windows.Forms.Label
    Friend WithEvents aiuto_c As System.Windows.Forms.Label
    Friend WithEvents m_ferri As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_fer_insPerPunti As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InterrompiComandoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents inptast_c As System.Windows.Forms.TextBox
    Friend WithEvents m_fer_insPerStrati As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImpostazioniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SistemaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InfoDisegnoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lonlab_c As System.Windows.Forms.Label
    Friend WithEvents sezlab_c As System.Windows.Forms.Label
    Friend WithEvents ParametriToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaterialiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_gestFont As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PanVis_c As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents visver_c As System.Windows.Forms.CheckBox
    Friend WithEvents CaratteritipoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CarpenterieToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_sezioni As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_aggAsta As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_modificaAsta As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportaDa3DToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FinestreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SollecitazioniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_editaFer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_DisponiFerriEsplosi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_macro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents coprnetto_c As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents coprferri_c As System.Windows.Forms.CheckBox
    Friend WithEvents coprstaffe_c As System.Windows.Forms.CheckBox
    Friend WithEvents m_schemi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_inserDefaults As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_inserSelezione As System.Windows.Forms.ToolStripMenuItem


End Class
