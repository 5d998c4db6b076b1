' Shows a dialog with up to three labelled numeric input rows. Each row is a panel holding a
' caption label and a value control, and the constructor sets every row to length, unit index 1
' and fixed rounding. Callers configure the rows either through the per-row properties, which pass
' straight through to the controls, or through the ImpostaPerTraslazione overloads. They then show
' the form and read the values back. The two buttons set the dialog result before closing, and the
' button and window texts follow the language code read when the form is built.
Imports MideVan

Public Class FormMisura
    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

        c_lab1.Text = "X ="
        c_lab2.Text = "Y ="
        c_lab3.Text = "Z ="
        c_val1.NumGrandezza = UMisGrandezza.Lunghezza
        ' Fixed rounding is set only in the constructor, so it survives later calls to
        ' ImpostaPerTraslazione and the Grandezza properties, which do not touch the rounding
        ' options.
        c_val1.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.ArrotondaFisso
        c_val1.NumIndiceUnita = 1

        c_val2.NumGrandezza = UMisGrandezza.Lunghezza
        c_val2.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.ArrotondaFisso
        c_val2.NumIndiceUnita = 1

        c_val3.NumGrandezza = UMisGrandezza.Lunghezza
        c_val3.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.ArrotondaFisso
        c_val3.NumIndiceUnita = 1
        ' False means the Italian texts from the designer are kept unless the language is English,
        ' so only English needs to overwrite them at construction.
        CtrAggiornaLingua(False)

    End Sub

    ''' <summary>
    ''' Proprietà visibile
    ''' </summary>
    Friend Property Visibile1() As Boolean
        Get
            Return c_pan1.Visible
        End Get
        Set(ByVal value As Boolean)
            c_pan1.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' Proprietà descrizione
    ''' </summary>
    Friend Property Descrizione1() As String
        Get
            Return c_lab1.Text
        End Get
        Set(ByVal value As String)
            c_lab1.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Proprietà valore
    ''' </summary>
    Friend Property Valore1() As Double
        Get
            Return c_val1.NumValore
        End Get
        Set(ByVal value As Double)
            c_val1.NumValore = value
        End Set
    End Property

    ''' <summary>
    ''' Proprietà grandezza
    ''' </summary>
    Friend Property Grandezza1() As UMisGrandezza
        Get
            Return c_val1.NumGrandezza
        End Get
        Set(ByVal value As UMisGrandezza)
            c_val1.NumGrandezza = value
        End Set
    End Property

    ''' <summary>
    ''' Proprietà unità
    ''' </summary>
    Friend Property IndiceUnita1() As Integer
        Get
            Return c_val1.NumIndiceUnita
        End Get
        Set(ByVal value As Integer)
            c_val1.NumIndiceUnita = value
        End Set
    End Property

    ''' <summary>
    ''' Proprietà visibile
    ''' </summary>
    Friend Property Visibile2() As Boolean
        Get
            Return c_pan2.Visible
        End Get
        Set(ByVal value As Boolean)
            c_pan2.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' Proprietà descrizione
    ''' </summary>
    Friend Property Descrizione2() As String
        Get
            Return c_lab2.Text
        End Get
        Set(ByVal value As String)
            c_lab2.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Proprietà valore
    ''' </summary>
    Friend Property Valore2() As Double
        Get
            Return c_val2.NumValore
        End Get
        Set(ByVal value As Double)
            c_val2.NumValore = value
        End Set
    End Property

    ''' <summary>
    ''' Proprietà grandezza
    ''' </summary>
    Friend Property Grandezza2() As UMisGrandezza
        Get
            Return c_val2.NumGrandezza
        End Get
        Set(ByVal value As UMisGrandezza)
            c_val2.NumGrandezza = value
        End Set
    End Property

    ''' <summary>
    ''' Proprietà unità
    ''' </summary>
    Friend Property IndiceUnita2() As Integer
        Get
            Return c_val2.NumIndiceUnita
        End Get
        Set(ByVal value As Integer)
            c_val2.NumIndiceUnita = value
        End Set
    End Property

    ''' <summary>
    ''' Proprietà visibile
    ''' </summary>
    Friend Property Visibile3() As Boolean
        Get
            Return c_pan3.Visible
        End Get
        Set(ByVal value As Boolean)
            c_pan3.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' Proprietà descrizione
    ''' </summary>
    Friend Property Descrizione3() As String
        Get
            Return c_lab3.Text
        End Get
        Set(ByVal value As String)
            c_lab3.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Proprietà valore
    ''' </summary>
    Friend Property Valore3() As Double
        Get
            Return c_val3.NumValore
        End Get
        Set(ByVal value As Double)
            c_val3.NumValore = value
        End Set
    End Property

    ''' <summary>
    ''' Proprietà grandezza
    ''' </summary>
    Friend Property Grandezza3() As UMisGrandezza
        Get
            Return c_val3.NumGrandezza
        End Get
        Set(ByVal value As UMisGrandezza)
            c_val3.NumGrandezza = value
        End Set
    End Property

    ''' <summary>
    ''' Proprietà unità
    ''' </summary>
    Friend Property IndiceUnita3() As Integer
        Get
            Return c_val3.NumIndiceUnita
        End Get
        Set(ByVal value As Integer)
            c_val3.NumIndiceUnita = value
        End Set
    End Property

    ''' <summary>
    ''' Imposta la form per una traslazione
    ''' </summary>
    Friend Sub ImpostaPerTraslazione(ByVal dx As Double, ByVal dy As Double)
        c_pan1.Visible = True
        c_pan2.Visible = True
        c_pan3.Visible = False

        c_lab1.Text = "X ="
        c_lab2.Text = "Y ="

        ' Resets quantity and unit on all three rows. This undoes any Grandezza or IndiceUnita
        ' changes a caller made through the properties before this call.
        c_val1.NumGrandezza = UMisGrandezza.Lunghezza
        c_val1.NumIndiceUnita = 1

        c_val2.NumGrandezza = UMisGrandezza.Lunghezza
        c_val2.NumIndiceUnita = 1

        c_val3.NumGrandezza = UMisGrandezza.Lunghezza
        c_val3.NumIndiceUnita = 1

        c_val1.NumValore = dx
        c_val2.NumValore = dy
        c_val3.NumValore = 0
    End Sub

    ''' <summary>
    ''' Imposta la form per una traslazione in tre dimensioni
    ''' </summary>
    Friend Sub ImpostaPerTraslazione(ByVal dx As Double, ByVal dy As Double, ByVal dz As Double)
        ' Unlike the two-argument overload, this makes all three rows visible and restores all
        ' three captions. It also overwrites the third value with dz.
        c_pan1.Visible = True
        c_pan2.Visible = True
        c_pan3.Visible = True

        c_lab1.Text = "X ="
        c_lab2.Text = "Y ="
        c_lab3.Text = "Z ="

        c_val1.NumGrandezza = UMisGrandezza.Lunghezza
        c_val1.NumIndiceUnita = 1

        c_val2.NumGrandezza = UMisGrandezza.Lunghezza
        c_val2.NumIndiceUnita = 1

        c_val3.NumGrandezza = UMisGrandezza.Lunghezza
        c_val3.NumIndiceUnita = 1

        c_val1.NumValore = dx
        c_val2.NumValore = dy
        c_val3.NumValore = dz
    End Sub

    ''' <summary>
    ''' Aggiorna i testi in base alla lingua
    ''' </summary>
    Private Sub CtrAggiornaLingua(ByVal forza As Boolean)
        ' The comparison ignores case, so "EN" or "En" also select English. It compares the whole
        ' string, so a code such as "en-US" falls to the other branch.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            CtrAggiornaLinguaEn()
        Else
            ' Italian texts are written only when forced, for example when switching back from
            ' English on a form whose texts were already replaced.
            If forza Then
                CtrAggiornaLinguaIt()
            End If
        End If

    End Sub

    Private Sub CtrAggiornaLinguaIt()
        ' The leading spaces are the same in both language versions, so switching language keeps
        ' the button text laid out the same way.
        c_bt_ann.Text = "    Annulla"
        c_bt_ok.Text = "    OK"
        Me.Text = "Inserisci valore"
    End Sub

    Private Sub CtrAggiornaLinguaEn()
        c_bt_ann.Text = "    Cancel"
        c_bt_ok.Text = "    OK"
        Me.Text = "Insert a value"
    End Sub

    Private Sub c_bt_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bt_ok.Click
        ' The result is set before closing so that a caller using ShowDialog receives OK and knows
        ' the values should be read.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub


    Private Sub c_bt_ann_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bt_ann.Click
        ' Cancel tells the caller to ignore the row values. Closing the window by other means
        ' leaves the result to the form's default handling.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
