''' <summary>
''' Dialog that collects a 3D translation as three length fields for X, Y and Z. A caller can
''' preload the fields from a vector with ImpostaVettoreo, show the form, and after OK read the
''' offsets through the Traslazione properties, which read and write the fields directly.
''' </summary>
Public Class FormTraslaVertici3D

    Sub New()

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata InitializeComponent().
        With Me.c_dX
            ' All three fields get identical setup, so X, Y and Z are entered as lengths with the
            ' same rounding and unit index; change them together.
            .NumGrandezza = MideVan.UMisGrandezza.Lunghezza
            .NumOpzioni.Arrotondamento = 0
            .NumIndiceUnita = 1
        End With
        With Me.c_dY
            .NumGrandezza = MideVan.UMisGrandezza.Lunghezza
            .NumOpzioni.Arrotondamento = 0
            .NumIndiceUnita = 1
        End With
        With Me.c_dZ
            .NumGrandezza = MideVan.UMisGrandezza.Lunghezza
            .NumOpzioni.Arrotondamento = 0
            .NumIndiceUnita = 1
        End With
    End Sub

    Friend Property TraslazioneX() As Double
        Get
            Return c_dX.NumValore
        End Get
        Set(ByVal value As Double)
            c_dX.NumValore = value
        End Set
    End Property

    Friend Property TraslazioneY() As Double
        Get
            Return c_dY.NumValore
        End Get
        Set(ByVal value As Double)
            c_dY.NumValore = value
        End Set
    End Property

    Friend Property TraslazioneZ() As Double
        Get
            Return c_dZ.NumValore
        End Get
        Set(ByVal value As Double)
            c_dZ.NumValore = value
        End Set
    End Property

    ''' <summary>
    ''' Copies u, v and w into the X, Y and Z fields, overwriting any typed values.
    ''' </summary>
    Friend Sub ImpostaVettoreo(ByVal v3d As MideVan.G3dVettore)
        c_dX.NumValore = v3d.u
        c_dY.NumValore = v3d.v
        c_dZ.NumValore = v3d.w
    End Sub

    Private Sub c_bt_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bt_ok.Click
        ' ShowDialog returns this result, which lets the caller tell confirmed offsets from a
        ' cancelled dialog.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub c_bt_ann_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bt_ann.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
