''' <summary>
''' A dialog that collects up to three length values, X, Y and Z, applied to the vertices inside a
''' cylindrical selection, either as a translation or as absolute coordinates. Each axis checkbox
''' doubles as its label and turns its numeric field on or off. The caller prepares the wording with
''' ImpostaPerTraslazione or ImpostaPerCoordinate and can preload the fields with ImpostaPunto or
''' ImpostaVettore. After an OK result it reads AttivoX/Y/Z and ValoreX/Y/Z. The constructor applies
''' the language first, and both Imposta methods then write Italian labels, so calling them replaces
''' any English texts.
''' </summary>
Public Class FormCoordinateVertici3D

#Region "Interfaccia Runtime"
    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' All three fields are set up the same way: a length quantity, the NessunoWFis rounding
        ' method and unit index 1. This keeps ValoreX, ValoreY and ValoreZ in the same units.
        c_dX.NumGrandezza = MideVan.UMisGrandezza.Lunghezza
        c_dX.NumOpzioni.Arrotondamento = MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.NessunoWFis
        c_dX.NumIndiceUnita = 1

        c_dY.NumGrandezza = MideVan.UMisGrandezza.Lunghezza
        c_dY.NumOpzioni.Arrotondamento = MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.NessunoWFis
        c_dY.NumIndiceUnita = 1

        c_dZ.NumGrandezza = MideVan.UMisGrandezza.Lunghezza
        c_dZ.NumOpzioni.Arrotondamento = MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.NessunoWFis
        c_dZ.NumIndiceUnita = 1

        ' With False, the Italian texts already on the form stay as they are, and only English
        ' overwrites them.
        CtrAggiornaLingua(False)
    End Sub

#Region "Proprieta"

    Friend Property Descrizione() As String
        Get
            Return c_des.Text
        End Get
        Set(ByVal value As String)
            c_des.Text = value
        End Set
    End Property

    Friend Property DescrizioneX() As String
        Get
            Return c_des_x.Text
        End Get
        Set(ByVal value As String)
            c_des_x.Text = value
        End Set
    End Property


    Friend Property DescrizioneY() As String
        Get
            Return c_des_y.Text
        End Get
        Set(ByVal value As String)
            c_des_y.Text = value
        End Set
    End Property


    Friend Property DescrizioneZ() As String
        Get
            Return c_des_z.Text
        End Get
        Set(ByVal value As String)
            c_des_z.Text = value
        End Set
    End Property


    ''' <summary>
    ''' The checkbox state also drives whether c_dX is enabled, through c_des_x_CheckedChanged.
    ''' </summary>
    Friend Property AttivoX() As Boolean
        Get
            Return c_des_x.Checked
        End Get
        Set(ByVal value As Boolean)
            c_des_x.Checked = value
        End Set
    End Property


    Friend Property AttivoY() As Boolean
        Get
            Return c_des_y.Checked
        End Get
        Set(ByVal value As Boolean)
            c_des_y.Checked = value
        End Set
    End Property


    Friend Property AttivoZ() As Boolean
        Get
            Return c_des_z.Checked
        End Get
        Set(ByVal value As Boolean)
            c_des_z.Checked = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the field value whatever AttivoX is, so an inactive axis still reports its last
    ''' value.
    ''' </summary>
    Friend Property ValoreX() As Double
        Get
            Return c_dX.NumValore
        End Get
        Set(ByVal value As Double)
            c_dX.NumValore = value
        End Set
    End Property


    Friend Property ValoreY() As Double
        Get
            Return c_dY.NumValore
        End Get
        Set(ByVal value As Double)
            c_dY.NumValore = value
        End Set
    End Property


    Friend Property ValoreZ() As Double
        Get
            Return c_dZ.NumValore
        End Get
        Set(ByVal value As Double)
            c_dZ.NumValore = value
        End Set
    End Property
#End Region


    ''' <summary>
    ''' Predispone la form per operazioni di traslazione
    ''' </summary>
    Friend Sub ImpostaPerTraslazione()
        c_des.Text = "Trasla i vertici attualmente contenuti nella selezione cilindrica."
        ' Only Z starts active. A change to Checked reaches the field's Enabled state through the
        ' CheckedChanged handlers.
        c_des_x.Checked = False
        c_des_x.Text = "Traslazione X:"
        c_des_y.Checked = False
        c_des_y.Text = "Traslazione Y:"
        c_des_z.Checked = True
        c_des_z.Text = "Traslazione Z:"
    End Sub

    ''' <summary>
    ''' Predispone la form per attribuire coordinate ai vertici
    ''' </summary>
    Friend Sub ImpostaPerCoordinate()
        c_des.Text = "Assegna le coordinate indicate ai vertici attualmente contenuti nella selezione cilindrica."
        c_des_x.Checked = False
        c_des_x.Text = "Valore X:"
        c_des_y.Checked = False
        c_des_y.Text = "Valore Y:"
        c_des_z.Checked = True
        c_des_z.Text = "Valore Z:"
    End Sub

    ''' <summary>
    ''' Copies x, y and z into the three fields and leaves the checkboxes untouched.
    ''' </summary>
    Friend Sub ImpostaPunto(ByVal v3d As MideVan.G3dPunto)
        c_dX.NumValore = v3d.x
        c_dY.NumValore = v3d.y
        c_dZ.NumValore = v3d.z
    End Sub

    ''' <summary>
    ''' Maps the vector components u, v and w onto the X, Y and Z fields and does not change which
    ''' axes are active.
    ''' </summary>
    Friend Sub ImpostaVettore(ByVal v3d As MideVan.G3dVettore)
        c_dX.NumValore = v3d.u
        c_dY.NumValore = v3d.v
        c_dZ.NumValore = v3d.w
    End Sub

#Region "Multilingua"
    ''' <summary>
    ''' Aggiorna la lingua dei messaggi in uso
    ''' </summary>
    Private Sub CtrAggiornaLingua(ByVal forza As Boolean)
        ' The comparison ignores case, so "EN" and "en" both select English.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Inglese
            CtrAggiornaLinguaEn()
        Else
            If forza Then
                ' Italian is rewritten only when forced. It restores the translation wording,
                ' including the description, whatever mode was set before.
                CtrAggiornaLinguaIt()
            End If
            ' Caso italiano !!
        End If
    End Sub

    Private Sub CtrAggiornaLinguaIt()
        c_des.Text = "Trasla i vertici attualmente contenuti nella selezione cilindrica."
        c_bt_ann.Text = "    Annulla"
        c_bt_ok.Text = "    OK"
        c_des_x.Text = "Traslazione X:"
        c_des_y.Text = "Traslazione Y:"
        c_des_z.Text = "Traslazione Z:"
        Me.Text = "Vertici 3D"
    End Sub

    Private Sub CtrAggiornaLinguaEn()
        ' These English texts always describe translation, even if ImpostaPerCoordinate is called
        ' later, which overwrites them in Italian.
        c_des.Text = "Move the vertices actually inside the cylindrical selection."
        c_bt_ann.Text = "    Cancel"
        c_bt_ok.Text = "    OK"
        c_des_x.Text = "Translation X:"
        c_des_y.Text = "Translation Y:"
        c_des_z.Text = "Translation Z:"
        Me.Text = "Vertices 3D"
    End Sub
#End Region

#End Region

#Region "Gestione Eventi"
    Private Sub c_des_x_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_des_x.CheckedChanged
        ' Unchecking disables the field but keeps its value.
        c_dX.Enabled = c_des_x.Checked
    End Sub

    Private Sub c_des_y_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_des_y.CheckedChanged
        c_dY.Enabled = c_des_y.Checked
    End Sub

    Private Sub c_des_z_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_des_z.CheckedChanged
        c_dZ.Enabled = c_des_z.Checked
    End Sub

    Private Sub c_bt_ok_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_bt_ok.Click
        ' Sets the result before closing, so the code that called ShowDialog gets OK and can then
        ' read the properties.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub c_bt_ann_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_bt_ann.Click
        ' Cancel tells the caller to ignore the values and checkbox states.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Close()
    End Sub
#End Region

End Class
