' Implements a dialog where the user enters or receives a 3D point as X, Y and Z coordinates, plus
' an optional Z elevation applied only while its checkbox is ticked. The constructor configures
' the four numeric length inputs the same way and then applies the interface language. The caller
' can preload values through the Friend properties or ImpostaPunto, hide the Z entry with MostraZ,
' show the form, and read the values back after checking DialogResult. Option Compare Text makes
' string comparisons case-insensitive, so the language test also matches "EN".
Option Compare Text
Public Class FormPunto3D

    Public Property FunzioneForm As String = String.Empty
    Public Sub New()

        ' La chiamata è richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

        ' unità di misura
        ' coordinata x
        c_pX.NumGrandezza = MideVan.UMisGrandezza.Lunghezza
        c_pX.NumOpzioni.Arrotondamento = MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Decimale
        c_pX.NumIndiceUnita = 1
        ' coordinata y
        c_pY.NumGrandezza = MideVan.UMisGrandezza.Lunghezza
        c_pY.NumOpzioni.Arrotondamento = MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Decimale
        c_pY.NumIndiceUnita = 1
        ' coordinata z
        c_pZ.NumGrandezza = MideVan.UMisGrandezza.Lunghezza
        c_pZ.NumOpzioni.Arrotondamento = MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Decimale
        c_pZ.NumIndiceUnita = 1
        ' delta z
        c_dZ.NumGrandezza = MideVan.UMisGrandezza.Lunghezza
        c_dZ.NumOpzioni.Arrotondamento = MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Decimale
        c_dZ.NumIndiceUnita = 1
        ' Initial sync is needed because CheckedChanged fires only on a later change, so without
        ' it the delta field could start enabled while unchecked.
        c_dZ.Enabled = c_dZ_usa.Checked

        ' Passing False skips the Italian branch, leaving the designer texts in place unless the
        ' language code is "en".
        CtrAggiornaLingua(False)
    End Sub

    ''' <summary>
    ''' Setting False hides the Z label, Z input, delta checkbox and delta field together. The
    ''' getter only reports c_pZ.Visible, which WinForms reports as False while the form itself is
    ''' not yet shown.
    ''' </summary>
    Friend Property MostraZ() As Boolean
        Get
            Return c_pZ.Visible
        End Get
        Set(ByVal value As Boolean)
            Label3.Visible = value
            c_pZ.Visible = value
            c_dZ_usa.Visible = value
            c_dZ.Visible = value
        End Set
    End Property

    Friend Property PuntoX() As Double
        Get
            Return c_pX.NumValore
        End Get
        Set(ByVal value As Double)
            c_pX.NumValore = value
        End Set
    End Property
    Friend Property PuntoY() As Double
        Get
            Return c_pY.NumValore
        End Get
        Set(ByVal value As Double)
            c_pY.NumValore = value
        End Set
    End Property
    Friend Property PuntoZ() As Double
        Get
            Return c_pZ.NumValore
        End Get
        Set(ByVal value As Double)
            c_pZ.NumValore = value
        End Set
    End Property
    Friend Property DeltaZ() As Double
        Get
            Return c_dZ.NumValore
        End Get
        Set(ByVal value As Double)
            c_dZ.NumValore = value
        End Set
    End Property
    ''' <summary>
    ''' Setting this raises CheckedChanged when the value differs, which also enables or disables
    ''' the delta field.
    ''' </summary>
    Friend Property DeltaZAttivo() As Boolean
        Get
            Return c_dZ_usa.Checked
        End Get
        Set(ByVal value As Boolean)
            c_dZ_usa.Checked = value
        End Set
    End Property

    ''' <summary>
    ''' Only the three coordinates are copied, while the delta Z value and its checkbox keep their
    ''' current state.
    ''' </summary>
    Friend Sub ImpostaPunto(ByVal p3d As MideVan.G3dPunto)
        c_pX.NumValore = p3d.x
        c_pY.NumValore = p3d.y
        c_pZ.NumValore = p3d.z

    End Sub
#Region "lingua"
    ''' <summary>
    ''' English is applied whenever the code is "en", whatever the value of forza. Italian is
    ''' applied only when forced.
    ''' </summary>
    Private Sub CtrAggiornaLingua(ByVal forza As Boolean)
        If g_dp.CodiceLingua = "en" Then
            CtrAggiornaLinguaEn()
        Else
            If forza Then
                CtrAggiornaLinguaIt()
            End If
        End If
    End Sub
    Private Sub CtrAggiornaLinguaIt()
        ' traduce il testo nella lingua italiana

        Label4.Text = "Selezionare un punto sul versante con il mouse:"
        c_dZ_usa.Text = "Applica un'elevazione Z:"
        Label3.Text = "Coordinata Z:"
        Label2.Text = "Coordinata Y:"
        Label1.Text = "Coordinata X:"

        c_bt_ann.Text = "    Annulla"
        c_bt_ok.Text = "    OK"

        Text = "Scegli punto 3D"
    End Sub
    Private Sub CtrAggiornaLinguaEn()
        ' traduce il testo nella lingua inglese

        Label4.Text = "Click a point with the mouse on the slope:"
        c_dZ_usa.Text = "Apply an elevation along Z:"
        Label3.Text = "Coordinate Z:"
        Label2.Text = "Coordinate Y:"
        Label1.Text = "Coordinate X:"

        c_bt_ann.Text = "    Cancel"
        c_bt_ok.Text = "    OK"

        Me.Text = "Choose a 3D point"
    End Sub
#End Region
    Private Sub c_dZ_usa_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_dZ_usa.CheckedChanged
        c_dZ.Enabled = c_dZ_usa.Checked
    End Sub

    Private Sub c_bt_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bt_ok.Click
        ' DialogResult is set before Close so that a ShowDialog caller receives OK rather than
        ' Cancel.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub c_bt_ann_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bt_ann.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
