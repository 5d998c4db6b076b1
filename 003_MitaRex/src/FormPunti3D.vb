''' <summary>
''' A dialog that lists 3D points in a three-column numeric grid (c_pt) and offers a spinner
''' (c_nele) for a number of elements. The constructor sets up the X, Y and Z columns as length
''' values and applies the language captions. Callers fill the grid through the indexed properties,
''' ImpostaPunto or AggiungiPunto, set the spinner through ImpostaNumeroElementi, and read the
''' values back once the OK or Cancel button has set DialogResult and closed the form.
''' </summary>
Public Class FormPunti3D

#Region " Gestione form objects "

#End Region

#Region " Gestione form proprietà "
    Public Property FunzioneForm As String = String.Empty
#End Region

    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        '--------------------------------------------------
        ' Impostazione intestazioni colonne
        ' di griglia delle stringhe
        '--------------------------------------------------
        c_pt.GriImposta(0, 3, False)

        ' The three column blocks differ only in title and description, so changing the unit index
        ' or rounding for one coordinate means editing each block to keep them consistent.
        c_pt.GriTitoloColonne(0).Titolo = "X"
        c_pt.GriTitoloColonne(0).Descrizione = "Coordinata X"
        c_pt.GriTitoloColonne(0).Larghezza = 60
        c_pt.GriTitoloColonne(0).TipoDato = MideVan.CtrGriStringhe.TabTipoDato.Numero
        c_pt.GriTitoloColonne(0).TipoDatoGrandezza = MideVan.UMisGrandezza.Lunghezza
        c_pt.GriTitoloColonne(0).TipoDatoIndiceUnita = 1
        c_pt.GriTitoloColonne(0).TipoDatoOpzioniNumero.Arrotondamento = MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.PrecisoIndiceUnita '0

        c_pt.GriTitoloColonne(1).Titolo = "Y"
        c_pt.GriTitoloColonne(1).Descrizione = "Coordinata Y"
        c_pt.GriTitoloColonne(1).Larghezza = 60
        c_pt.GriTitoloColonne(1).TipoDato = MideVan.CtrGriStringhe.TabTipoDato.Numero
        c_pt.GriTitoloColonne(1).TipoDatoGrandezza = MideVan.UMisGrandezza.Lunghezza
        c_pt.GriTitoloColonne(1).TipoDatoIndiceUnita = 1
        c_pt.GriTitoloColonne(1).TipoDatoOpzioniNumero.Arrotondamento = MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.PrecisoIndiceUnita '0

        c_pt.GriTitoloColonne(2).Titolo = "Z"
        c_pt.GriTitoloColonne(2).Descrizione = "Coordinata Z"
        c_pt.GriTitoloColonne(2).Larghezza = 60
        c_pt.GriTitoloColonne(2).TipoDato = MideVan.CtrGriStringhe.TabTipoDato.Numero
        c_pt.GriTitoloColonne(2).TipoDatoGrandezza = MideVan.UMisGrandezza.Lunghezza
        c_pt.GriTitoloColonne(2).TipoDatoIndiceUnita = 1
        c_pt.GriTitoloColonne(2).TipoDatoOpzioniNumero.Arrotondamento = MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.PrecisoIndiceUnita '0

        ' With forza False, Italian captions are not reapplied, so the designer's text stays
        ' unless the language code is English.
        CtrAggiornaLingua(False)
    End Sub

#Region " Gestione Proprieta "

    '--------------------------------------------
    '   GESTIONE DELLA VISUALIZZAZIONE DI Z 
    '--------------------------------------------    
    Friend Property MostraZ() As Boolean
        Get
            ' MostraZ reads and writes the read-only flag of column 2, the Z column.
            Return c_pt.GriTitoloColonne(2).SolaLettura
        End Get
        Set(ByVal Value As Boolean)
            c_pt.GriTitoloColonne(2).SolaLettura = Value
        End Set
    End Property

    '--------------------------------------------
    '   GESTIONE NUMERO PUNTI 
    '--------------------------------------------    
    Friend Property NumeroPunti() As Integer
        Get
            ' NumeroPunti is the grid's row count, so assigning it resizes the point list
            ' directly.
            Return c_pt.GriNumRig
        End Get
        Set(ByVal Value As Integer)
            c_pt.GriNumRig = Value
        End Set
    End Property
    ''' <summary>
    ''' As the default property, frm(i) returns the X of row i. Rows are zero-based, as
    ''' AggiungiPunto's use of GriNumRig - 1 for the last row shows.
    ''' </summary>
    Default Friend Property PuntoX(ByVal ipt As Integer) As Double
        Get
            Return c_pt.GriValoreNumero(ipt, 0)
        End Get
        Set(ByVal value As Double)
            c_pt.GriValoreNumero(ipt, 0) = value
        End Set
    End Property
    Friend Property PuntoY(ByVal ipt As Integer) As Double
        Get
            Return c_pt.GriValoreNumero(ipt, 1)
        End Get
        Set(ByVal value As Double)
            c_pt.GriValoreNumero(ipt, 1) = value
        End Set
    End Property
    Friend Property PuntoZ(ByVal ipt As Integer) As Double
        Get
            Return c_pt.GriValoreNumero(ipt, 2)
        End Get
        Set(ByVal value As Double)
            c_pt.GriValoreNumero(ipt, 2) = value
        End Set
    End Property

    '--------------------------------------------
    '   GESTIONE NUMERO ELEMENTI DEL PROFILO 
    '--------------------------------------------    
    Friend Property NumeroElementi() As Integer
        Get
            ' The spinner holds a Decimal, which is converted to and from Integer here.
            Return CInt(c_nele.Value)
        End Get
        Set(ByVal Value As Integer)
            ' The value must lie within the Minimum and Maximum last set by ImpostaNumeroElementi.
            c_nele.Value = CDec(Value)
        End Set
    End Property
#End Region

#Region " Procedure e metodi "
    Friend Sub ImpostaPunto(ByVal ipt As Integer, ByVal p3d As MideVan.G3dPunto)
        c_pt.GriValoreNumero(ipt, 0) = p3d.X
        c_pt.GriValoreNumero(ipt, 1) = p3d.Y
        c_pt.GriValoreNumero(ipt, 2) = p3d.Z
    End Sub
    ''' <summary>
    ''' A single row is appended, and its index is GriNumRig - 1. For example, with 3 rows the new
    ''' point is written to row 3.
    ''' </summary>
    Friend Sub AggiungiPunto(ByVal p3d As MideVan.G3dPunto)
        c_pt.GriAggRig(1, False)
        c_pt.GriValoreNumero(c_pt.GriNumRig - 1, 0) = p3d.X
        c_pt.GriValoreNumero(c_pt.GriNumRig - 1, 1) = p3d.Y
        c_pt.GriValoreNumero(c_pt.GriNumRig - 1, 2) = p3d.Z
    End Sub

    ''' <summary>
    ''' Keeps the current label text and resets the spinner to the range 0 to 100 with value 0,
    ''' enabling or disabling both controls.
    ''' </summary>
    Friend Sub ImpostaNumeroElementi(ByVal attivo As Boolean)
        ImpostaNumeroElementi(attivo, c_nele_txt.Text, 0, 0, 100)
    End Sub
    Friend Sub ImpostaNumeroElementi(ByVal attivo As Boolean, ByVal txt As String, ByVal val As Integer, ByVal valmin As Integer, ByVal valmax As Integer)
        c_nele_txt.Enabled = attivo
        c_nele.Enabled = attivo
        c_nele_txt.Text = txt
        ' Minimum and Maximum are assigned before Value, so val is checked against the new range
        ' rather than the previous one.
        c_nele.Minimum = CDec(valmin)
        c_nele.Maximum = CDec(valmax)
        c_nele.Value = CDec(val)
    End Sub
#End Region

    Private Sub CtrAggiornaLingua(ByVal forza As Boolean)
        ' The comparison ignores case, so "EN" also selects English. Any other code keeps the
        ' Italian text, which is rewritten only when forza is True.
        If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
            CtrAggiornaLinguaEn()
        Else
            If forza Then CtrAggiornaLinguaIt()
        End If
    End Sub
    Private Sub CtrAggiornaLinguaIt()
        Label4.Text = "Selezionare dei punti sul versante con il mouse:"
        c_bt_ann.Text = "    Annulla"
        c_bt_ok.Text = "    OK"
        c_nele_txt.Text = "Definisci numero elementi:"
        Me.Text = "Scegli punti 3D"

    End Sub
    Private Sub CtrAggiornaLinguaEn()
        Label4.Text = "Click points with the mouse on the slope:"
        c_bt_ann.Text = "    Cancel"
        c_bt_ok.Text = "    OK"
        c_nele_txt.Text = "Set the number of elements:"
        Me.Text = "Choose 3D points"

    End Sub

#Region "Gestione eventi"
    ''' <summary>
    ''' Setting DialogResult before Close lets a caller that opened the form modally tell whether
    ''' the points were accepted.
    ''' </summary>
    Private Sub c_bt_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bt_ok.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub c_bt_ann_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bt_ann.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
#End Region

End Class
