<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ModifAste
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ModifAste))
        Me.c_disegnoAsta = New System.Windows.Forms.PictureBox()
        Me.c_psetraS = New System.Windows.Forms.TextBox()
        Me.c_punsez = New System.Windows.Forms.TextBox()
        Me.c_psetraI = New System.Windows.Forms.TextBox()
        Me.c_dxtraS = New System.Windows.Forms.TextBox()
        Me.c_luncriS = New System.Windows.Forms.TextBox()
        Me.c_luncriI = New System.Windows.Forms.TextBox()
        Me.c_lunast = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.c_DYanc = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.c_DZanc = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.c_panc06 = New System.Windows.Forms.RadioButton()
        Me.c_panc00 = New System.Windows.Forms.RadioButton()
        Me.c_panc08 = New System.Windows.Forms.RadioButton()
        Me.c_panc07 = New System.Windows.Forms.RadioButton()
        Me.c_panc04 = New System.Windows.Forms.RadioButton()
        Me.c_panc03 = New System.Windows.Forms.RadioButton()
        Me.c_panc05 = New System.Windows.Forms.RadioButton()
        Me.c_panc01 = New System.Windows.Forms.RadioButton()
        Me.c_panc02 = New System.Windows.Forms.RadioButton()
        Me.c_disegnoSezione = New System.Windows.Forms.PictureBox()
        Me.c_nroast = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.c_dxtraI = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.c_dzpli = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.c_dypli = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.c_dxpli = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.c_spepli = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.c_laYpli = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.c_laZpli = New System.Windows.Forms.TextBox()
        Me.c_prepli = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.c_punast = New System.Windows.Forms.ComboBox()
        Me.c_chiudi = New System.Windows.Forms.Button()
        Me.c_paspiu = New System.Windows.Forms.Button()
        Me.c_pasmen = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.c_punins = New System.Windows.Forms.TextBox()
        Me.c_lp_ger = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.c_lp_man = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.c_disegnoAsta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.c_disegnoSezione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'c_disegnoAsta
        '
        Me.c_disegnoAsta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.c_disegnoAsta.Image = CType(resources.GetObject("c_disegnoAsta.Image"), System.Drawing.Image)
        Me.c_disegnoAsta.Location = New System.Drawing.Point(362, 0)
        Me.c_disegnoAsta.Name = "c_disegnoAsta"
        Me.c_disegnoAsta.Size = New System.Drawing.Size(322, 642)
        Me.c_disegnoAsta.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.c_disegnoAsta.TabIndex = 2
        Me.c_disegnoAsta.TabStop = False
        '
        'c_psetraS
        '
        Me.c_psetraS.Location = New System.Drawing.Point(630, 10)
        Me.c_psetraS.Name = "c_psetraS"
        Me.c_psetraS.Size = New System.Drawing.Size(26, 20)
        Me.c_psetraS.TabIndex = 3
        Me.c_psetraS.Text = "11"
        '
        'c_punsez
        '
        Me.c_punsez.Location = New System.Drawing.Point(558, 310)
        Me.c_punsez.Name = "c_punsez"
        Me.c_punsez.Size = New System.Drawing.Size(26, 20)
        Me.c_punsez.TabIndex = 4
        Me.c_punsez.Text = "11"
        '
        'c_psetraI
        '
        Me.c_psetraI.Location = New System.Drawing.Point(632, 606)
        Me.c_psetraI.Name = "c_psetraI"
        Me.c_psetraI.Size = New System.Drawing.Size(26, 20)
        Me.c_psetraI.TabIndex = 5
        Me.c_psetraI.Text = "11"
        '
        'c_dxtraS
        '
        Me.c_dxtraS.Location = New System.Drawing.Point(634, 96)
        Me.c_dxtraS.Name = "c_dxtraS"
        Me.c_dxtraS.Size = New System.Drawing.Size(44, 20)
        Me.c_dxtraS.TabIndex = 6
        Me.c_dxtraS.Text = "99.99"
        '
        'c_luncriS
        '
        Me.c_luncriS.Location = New System.Drawing.Point(414, 144)
        Me.c_luncriS.Name = "c_luncriS"
        Me.c_luncriS.Size = New System.Drawing.Size(44, 20)
        Me.c_luncriS.TabIndex = 7
        Me.c_luncriS.Text = "99.99"
        '
        'c_luncriI
        '
        Me.c_luncriI.Location = New System.Drawing.Point(418, 468)
        Me.c_luncriI.Name = "c_luncriI"
        Me.c_luncriI.Size = New System.Drawing.Size(44, 20)
        Me.c_luncriI.TabIndex = 8
        Me.c_luncriI.Text = "99.99"
        '
        'c_lunast
        '
        Me.c_lunast.Location = New System.Drawing.Point(366, 306)
        Me.c_lunast.Name = "c_lunast"
        Me.c_lunast.Size = New System.Drawing.Size(44, 20)
        Me.c_lunast.TabIndex = 9
        Me.c_lunast.Text = "99.99"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.c_DYanc)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.c_DZanc)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.c_panc06)
        Me.Panel1.Controls.Add(Me.c_panc00)
        Me.Panel1.Controls.Add(Me.c_panc08)
        Me.Panel1.Controls.Add(Me.c_panc07)
        Me.Panel1.Controls.Add(Me.c_panc04)
        Me.Panel1.Controls.Add(Me.c_panc03)
        Me.Panel1.Controls.Add(Me.c_panc05)
        Me.Panel1.Controls.Add(Me.c_panc01)
        Me.Panel1.Controls.Add(Me.c_panc02)
        Me.Panel1.Controls.Add(Me.c_disegnoSezione)
        Me.Panel1.Location = New System.Drawing.Point(2, 124)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(358, 352)
        Me.Panel1.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(200, 312)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "delta Y"
        '
        'c_DYanc
        '
        Me.c_DYanc.Location = New System.Drawing.Point(252, 308)
        Me.c_DYanc.Name = "c_DYanc"
        Me.c_DYanc.Size = New System.Drawing.Size(44, 20)
        Me.c_DYanc.TabIndex = 24
        Me.c_DYanc.Text = "99.99"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(48, 312)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "delta Z"
        '
        'c_DZanc
        '
        Me.c_DZanc.Location = New System.Drawing.Point(104, 308)
        Me.c_DZanc.Name = "c_DZanc"
        Me.c_DZanc.Size = New System.Drawing.Size(44, 20)
        Me.c_DZanc.TabIndex = 22
        Me.c_DZanc.Text = "99.99"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "FILI FISSI"
        '
        'c_panc06
        '
        Me.c_panc06.AutoSize = True
        Me.c_panc06.Location = New System.Drawing.Point(288, 150)
        Me.c_panc06.Name = "c_panc06"
        Me.c_panc06.Size = New System.Drawing.Size(14, 13)
        Me.c_panc06.TabIndex = 20
        Me.c_panc06.TabStop = True
        Me.c_panc06.UseVisualStyleBackColor = True
        '
        'c_panc00
        '
        Me.c_panc00.AutoSize = True
        Me.c_panc00.Location = New System.Drawing.Point(184, 150)
        Me.c_panc00.Name = "c_panc00"
        Me.c_panc00.Size = New System.Drawing.Size(14, 13)
        Me.c_panc00.TabIndex = 19
        Me.c_panc00.TabStop = True
        Me.c_panc00.UseVisualStyleBackColor = True
        '
        'c_panc08
        '
        Me.c_panc08.AutoSize = True
        Me.c_panc08.Location = New System.Drawing.Point(82, 150)
        Me.c_panc08.Name = "c_panc08"
        Me.c_panc08.Size = New System.Drawing.Size(14, 13)
        Me.c_panc08.TabIndex = 18
        Me.c_panc08.TabStop = True
        Me.c_panc08.UseVisualStyleBackColor = True
        '
        'c_panc07
        '
        Me.c_panc07.AutoSize = True
        Me.c_panc07.Location = New System.Drawing.Point(184, 282)
        Me.c_panc07.Name = "c_panc07"
        Me.c_panc07.Size = New System.Drawing.Size(14, 13)
        Me.c_panc07.TabIndex = 17
        Me.c_panc07.TabStop = True
        Me.c_panc07.UseVisualStyleBackColor = True
        '
        'c_panc04
        '
        Me.c_panc04.AutoSize = True
        Me.c_panc04.Location = New System.Drawing.Point(82, 282)
        Me.c_panc04.Name = "c_panc04"
        Me.c_panc04.Size = New System.Drawing.Size(14, 13)
        Me.c_panc04.TabIndex = 16
        Me.c_panc04.TabStop = True
        Me.c_panc04.UseVisualStyleBackColor = True
        '
        'c_panc03
        '
        Me.c_panc03.AutoSize = True
        Me.c_panc03.Location = New System.Drawing.Point(288, 282)
        Me.c_panc03.Name = "c_panc03"
        Me.c_panc03.Size = New System.Drawing.Size(14, 13)
        Me.c_panc03.TabIndex = 15
        Me.c_panc03.TabStop = True
        Me.c_panc03.UseVisualStyleBackColor = True
        '
        'c_panc05
        '
        Me.c_panc05.AutoSize = True
        Me.c_panc05.Location = New System.Drawing.Point(184, 16)
        Me.c_panc05.Name = "c_panc05"
        Me.c_panc05.Size = New System.Drawing.Size(14, 13)
        Me.c_panc05.TabIndex = 14
        Me.c_panc05.TabStop = True
        Me.c_panc05.UseVisualStyleBackColor = True
        '
        'c_panc01
        '
        Me.c_panc01.AutoSize = True
        Me.c_panc01.Location = New System.Drawing.Point(82, 16)
        Me.c_panc01.Name = "c_panc01"
        Me.c_panc01.Size = New System.Drawing.Size(14, 13)
        Me.c_panc01.TabIndex = 13
        Me.c_panc01.TabStop = True
        Me.c_panc01.UseVisualStyleBackColor = True
        '
        'c_panc02
        '
        Me.c_panc02.AutoSize = True
        Me.c_panc02.Location = New System.Drawing.Point(288, 16)
        Me.c_panc02.Name = "c_panc02"
        Me.c_panc02.Size = New System.Drawing.Size(14, 13)
        Me.c_panc02.TabIndex = 12
        Me.c_panc02.TabStop = True
        Me.c_panc02.UseVisualStyleBackColor = True
        '
        'c_disegnoSezione
        '
        Me.c_disegnoSezione.Image = CType(resources.GetObject("c_disegnoSezione.Image"), System.Drawing.Image)
        Me.c_disegnoSezione.Location = New System.Drawing.Point(96, 32)
        Me.c_disegnoSezione.Name = "c_disegnoSezione"
        Me.c_disegnoSezione.Size = New System.Drawing.Size(188, 248)
        Me.c_disegnoSezione.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.c_disegnoSezione.TabIndex = 11
        Me.c_disegnoSezione.TabStop = False
        '
        'c_nroast
        '
        Me.c_nroast.Location = New System.Drawing.Point(280, 10)
        Me.c_nroast.Name = "c_nroast"
        Me.c_nroast.ReadOnly = True
        Me.c_nroast.Size = New System.Drawing.Size(46, 20)
        Me.c_nroast.TabIndex = 13
        Me.c_nroast.Text = "99.99"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(174, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Numero aste"
        '
        'c_dxtraI
        '
        Me.c_dxtraI.Location = New System.Drawing.Point(634, 514)
        Me.c_dxtraI.Name = "c_dxtraI"
        Me.c_dxtraI.Size = New System.Drawing.Size(44, 20)
        Me.c_dxtraI.TabIndex = 15
        Me.c_dxtraI.Text = "99.99"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.c_dzpli)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.c_dypli)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.c_dxpli)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.c_spepli)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.c_laYpli)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.c_laZpli)
        Me.Panel2.Controls.Add(Me.c_prepli)
        Me.Panel2.Location = New System.Drawing.Point(2, 480)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(358, 162)
        Me.Panel2.TabIndex = 16
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(236, 118)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(40, 13)
        Me.Label11.TabIndex = 35
        Me.Label11.Text = "delta Z"
        '
        'c_dzpli
        '
        Me.c_dzpli.Location = New System.Drawing.Point(284, 116)
        Me.c_dzpli.Name = "c_dzpli"
        Me.c_dzpli.Size = New System.Drawing.Size(44, 20)
        Me.c_dzpli.TabIndex = 34
        Me.c_dzpli.Text = "99.99"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(128, 120)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 13)
        Me.Label9.TabIndex = 33
        Me.Label9.Text = "delta Y"
        '
        'c_dypli
        '
        Me.c_dypli.Location = New System.Drawing.Point(174, 116)
        Me.c_dypli.Name = "c_dypli"
        Me.c_dypli.Size = New System.Drawing.Size(44, 20)
        Me.c_dypli.TabIndex = 32
        Me.c_dypli.Text = "99.99"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(14, 120)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 13)
        Me.Label10.TabIndex = 31
        Me.Label10.Text = "delta X"
        '
        'c_dxpli
        '
        Me.c_dxpli.Location = New System.Drawing.Point(58, 116)
        Me.c_dxpli.Name = "c_dxpli"
        Me.c_dxpli.Size = New System.Drawing.Size(44, 20)
        Me.c_dxpli.TabIndex = 30
        Me.c_dxpli.Text = "99.99"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(14, 76)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(49, 13)
        Me.Label8.TabIndex = 29
        Me.Label8.Text = "spessore"
        '
        'c_spepli
        '
        Me.c_spepli.Location = New System.Drawing.Point(104, 72)
        Me.c_spepli.Name = "c_spepli"
        Me.c_spepli.Size = New System.Drawing.Size(44, 20)
        Me.c_spepli.TabIndex = 28
        Me.c_spepli.Text = "99.99"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(194, 52)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 13)
        Me.Label7.TabIndex = 27
        Me.Label7.Text = "altezza ( Y )"
        '
        'c_laYpli
        '
        Me.c_laYpli.Location = New System.Drawing.Point(284, 48)
        Me.c_laYpli.Name = "c_laYpli"
        Me.c_laYpli.Size = New System.Drawing.Size(44, 20)
        Me.c_laYpli.TabIndex = 26
        Me.c_laYpli.Text = "99.99"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 50)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(74, 13)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "larghezza ( Z )"
        '
        'c_laZpli
        '
        Me.c_laZpli.Location = New System.Drawing.Point(106, 46)
        Me.c_laZpli.Name = "c_laZpli"
        Me.c_laZpli.Size = New System.Drawing.Size(44, 20)
        Me.c_laZpli.TabIndex = 24
        Me.c_laZpli.Text = "99.99"
        '
        'c_prepli
        '
        Me.c_prepli.AutoSize = True
        Me.c_prepli.Location = New System.Drawing.Point(22, 14)
        Me.c_prepli.Name = "c_prepli"
        Me.c_prepli.Size = New System.Drawing.Size(120, 17)
        Me.c_prepli.TabIndex = 0
        Me.c_prepli.Text = "fondazione su plinto"
        Me.c_prepli.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(176, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 13)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Asta corrente"
        '
        'c_punast
        '
        Me.c_punast.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_punast.FormattingEnabled = True
        Me.c_punast.Location = New System.Drawing.Point(258, 36)
        Me.c_punast.Name = "c_punast"
        Me.c_punast.Size = New System.Drawing.Size(68, 21)
        Me.c_punast.TabIndex = 17
        '
        'c_chiudi
        '
        Me.c_chiudi.Location = New System.Drawing.Point(6, 6)
        Me.c_chiudi.Name = "c_chiudi"
        Me.c_chiudi.Size = New System.Drawing.Size(74, 34)
        Me.c_chiudi.TabIndex = 80
        Me.c_chiudi.Text = "CHIUDI"
        Me.c_chiudi.UseVisualStyleBackColor = True
        '
        'c_paspiu
        '
        Me.c_paspiu.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_paspiu.Location = New System.Drawing.Point(336, 18)
        Me.c_paspiu.Name = "c_paspiu"
        Me.c_paspiu.Size = New System.Drawing.Size(22, 28)
        Me.c_paspiu.TabIndex = 81
        Me.c_paspiu.Text = "+"
        Me.c_paspiu.UseVisualStyleBackColor = True
        '
        'c_pasmen
        '
        Me.c_pasmen.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c_pasmen.Location = New System.Drawing.Point(336, 48)
        Me.c_pasmen.Name = "c_pasmen"
        Me.c_pasmen.Size = New System.Drawing.Size(22, 28)
        Me.c_pasmen.TabIndex = 82
        Me.c_pasmen.Text = "-"
        Me.c_pasmen.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(530, 241)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(98, 13)
        Me.Label12.TabIndex = 84
        Me.Label12.Text = "Scheda instabilita' :"
        '
        'c_punins
        '
        Me.c_punins.Location = New System.Drawing.Point(630, 239)
        Me.c_punins.Name = "c_punins"
        Me.c_punins.Size = New System.Drawing.Size(26, 20)
        Me.c_punins.TabIndex = 85
        Me.c_punins.Text = "11"
        '
        'c_lp_ger
        '
        Me.c_lp_ger.Location = New System.Drawing.Point(595, 409)
        Me.c_lp_ger.Name = "c_lp_ger"
        Me.c_lp_ger.Size = New System.Drawing.Size(65, 20)
        Me.c_lp_ger.TabIndex = 87
        Me.c_lp_ger.Text = "11"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(555, 413)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(25, 13)
        Me.Label13.TabIndex = 86
        Me.Label13.Text = "Lp :"
        '
        'c_lp_man
        '
        Me.c_lp_man.AutoSize = True
        Me.c_lp_man.BackColor = System.Drawing.Color.White
        Me.c_lp_man.Location = New System.Drawing.Point(529, 388)
        Me.c_lp_man.Name = "c_lp_man"
        Me.c_lp_man.Size = New System.Drawing.Size(146, 17)
        Me.c_lp_man.TabIndex = 88
        Me.c_lp_man.Text = "Lp per gerarchia manuale"
        Me.c_lp_man.UseVisualStyleBackColor = False
        '
        'ModifAste
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(682, 664)
        Me.Controls.Add(Me.c_lp_man)
        Me.Controls.Add(Me.c_lp_ger)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.c_punins)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.c_pasmen)
        Me.Controls.Add(Me.c_paspiu)
        Me.Controls.Add(Me.c_chiudi)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.c_punast)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.c_dxtraI)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.c_nroast)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.c_lunast)
        Me.Controls.Add(Me.c_luncriI)
        Me.Controls.Add(Me.c_luncriS)
        Me.Controls.Add(Me.c_dxtraS)
        Me.Controls.Add(Me.c_psetraI)
        Me.Controls.Add(Me.c_punsez)
        Me.Controls.Add(Me.c_psetraS)
        Me.Controls.Add(Me.c_disegnoAsta)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ModifAste"
        Me.Text = "Dati asta"
        CType(Me.c_disegnoAsta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.c_disegnoSezione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents c_disegnoAsta As System.Windows.Forms.PictureBox
    Friend WithEvents c_psetraS As System.Windows.Forms.TextBox
    Friend WithEvents c_punsez As System.Windows.Forms.TextBox
    Friend WithEvents c_psetraI As System.Windows.Forms.TextBox
    Friend WithEvents c_dxtraS As System.Windows.Forms.TextBox
    Friend WithEvents c_luncriS As System.Windows.Forms.TextBox
    Friend WithEvents c_luncriI As System.Windows.Forms.TextBox
    Friend WithEvents c_lunast As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents c_disegnoSezione As System.Windows.Forms.PictureBox
    Friend WithEvents c_panc02 As System.Windows.Forms.RadioButton
    Friend WithEvents c_panc06 As System.Windows.Forms.RadioButton
    Friend WithEvents c_panc00 As System.Windows.Forms.RadioButton
    Friend WithEvents c_panc08 As System.Windows.Forms.RadioButton
    Friend WithEvents c_panc07 As System.Windows.Forms.RadioButton
    Friend WithEvents c_panc04 As System.Windows.Forms.RadioButton
    Friend WithEvents c_panc03 As System.Windows.Forms.RadioButton
    Friend WithEvents c_panc05 As System.Windows.Forms.RadioButton
    Friend WithEvents c_panc01 As System.Windows.Forms.RadioButton
    Friend WithEvents c_nroast As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents c_dxtraI As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents c_DYanc As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents c_DZanc As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents c_laYpli As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents c_laZpli As System.Windows.Forms.TextBox
    Friend WithEvents c_prepli As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents c_punast As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents c_dzpli As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents c_dypli As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents c_dxpli As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents c_spepli As System.Windows.Forms.TextBox
    Friend WithEvents c_chiudi As System.Windows.Forms.Button
    Friend WithEvents c_paspiu As System.Windows.Forms.Button
    Friend WithEvents c_pasmen As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents c_punins As System.Windows.Forms.TextBox
    Friend WithEvents c_lp_ger As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents c_lp_man As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
