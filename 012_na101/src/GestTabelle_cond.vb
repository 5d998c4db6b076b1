' Declares the designer-side half of a Windows Forms dialog: input text boxes and check boxes,
' action buttons, link-label headings, a menu strip with its items, a panel, and integer constants
' and fields. Each control field is Friend WithEvents, so handlers in the other part of this
' partial class can attach with Handles clauses. Option Strict Off permits late binding and
' implicit narrowing conversions in this file.
Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class GestTabelle_cond
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes these controls reachable from any code in the same assembly. Assigning a new
    ''' control to a WithEvents field moves its Handles-bound handlers to that new instance.
    ''' </summary>
    Friend WithEvents c_tb1003 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1002 As System.Windows.Forms.TextBox
    Friend WithEvents c_tb1001 As System.Windows.Forms.TextBox
    Friend WithEvents c_cb1001 As System.Windows.Forms.CheckBox
    Friend WithEvents c_cb1000 As System.Windows.Forms.CheckBox
    Friend WithEvents c_indice10 As System.Windows.Forms.Label
    Friend WithEvents c_tb1000 As System.Windows.Forms.TextBox
    Friend WithEvents c_reimposta As System.Windows.Forms.Button
    Friend WithEvents c_salva As System.Windows.Forms.CheckBox
    Friend WithEvents c_ok As System.Windows.Forms.Button
    Friend WithEvents c_annulla As System.Windows.Forms.Button
    ''' <summary>
    ''' A LinkLabel raises LinkClicked as well as Click.
    ''' </summary>
    Friend WithEvents c_tit00 As System.Windows.Forms.LinkLabel
    Friend WithEvents c_tit01 As System.Windows.Forms.LinkLabel
    Friend WithEvents c_tit03 As System.Windows.Forms.LinkLabel
    Friend WithEvents c_tit02 As System.Windows.Forms.LinkLabel
    Friend WithEvents c_tit07 As System.Windows.Forms.LinkLabel
    Friend WithEvents c_tit06 As System.Windows.Forms.LinkLabel
    Friend WithEvents c_tit05 As System.Windows.Forms.LinkLabel
    Friend WithEvents c_tit04 As System.Windows.Forms.LinkLabel
    Friend WithEvents c_tcb01 As System.Windows.Forms.LinkLabel
    Friend WithEvents c_tcb00 As System.Windows.Forms.LinkLabel
    Friend WithEvents c_tit09 As System.Windows.Forms.LinkLabel
    Friend WithEvents c_tit08 As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' Each menu entry is its own field, so each can carry its own Click handler.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_eliUlt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_eliSel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_aggCod As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_aggInt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents c_nrorig As System.Windows.Forms.Label
    Friend WithEvents azione_c As System.Windows.Forms.Label
    Friend WithEvents c_interrComando As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_egucol As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_applica As System.Windows.Forms.Button

    ' variabili locali Form ridimensionabile
    Const TB2_MARGFORM_DX As Integer = 13
    ''' <summary>
    ''' A class-level Const with no access modifier is Private, and its value is fixed at compile
    ''' time.
    ''' </summary>
    Const TB2_MARGFORM_INF As Integer = 35
    Const TB2_SPAZCOLONNE As Integer = 5
    Const TB2_SPAZTASTI As Integer = 6

    ''' <summary>
    ''' Class-level Dim declares Private instance fields. Each Integer starts at zero in every new
    ''' form instance until code assigns it.
    ''' </summary>
    Dim tb2_disattClickLoc As Integer
    Dim tb2_disattivaResize As Integer
    Dim tb2_largPanel1 As Integer
    Dim tb2_spazioFormSup As Integer
    Dim tb2_spazioFormInf As Integer
    Dim tb2_spazioPanel1Sup As Integer
    Dim tb2_spazioPanel1Inf As Integer
    Dim tb2_funattOperativa As Integer

End Class
