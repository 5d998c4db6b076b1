''' <summary>
''' Dialog that asks which triangles to remove, choosing between those inside and those outside the
''' cylindrical selection, and whether a triangle counts by its barycenter or by all its vertices.
''' The caller sets and reads the choices through SelezionaInterni and TipoAssegnazione, which map
''' directly onto the radio buttons. The constructor applies English captions only when the language
''' code is "en". Changing the inside/outside choice rewords both removal options to say inside or
''' outside. OK and Cancel set DialogResult and close the form.
''' </summary>
Public Class FormEliminaSelezione3D


    Sub New()

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()


        Call CtrAggiornaLingua(False)
    End Sub

    ''' <summary>
    ''' The getter reflects only c_tsel_interni. The setter writes both buttons so they stay
    ''' opposite; for example, False checks Esterni and clears Interni, which also raises the
    ''' CheckedChanged handlers below.
    ''' </summary>
    Friend Property SelezionaInterni() As Boolean
        Get
            If c_tsel_interni.Checked Then
                Return True
            End If
            Return False

        End Get
        Set(ByVal value As Boolean)
            c_tsel_interni.Checked = value
            c_tsel_esterni.Checked = Not (value)
        End Set
    End Property

    ''' <summary>
    ''' Any state other than the barycenter option being checked reads as VerticiInclusi. Likewise,
    ''' setting any value other than BaricentroIncluso checks the all-vertices option.
    ''' </summary>
    Friend Property TipoAssegnazione() As TipoSelezioneTriangolo
        Get
            If c_tass_baric.Checked Then
                Return TipoSelezioneTriangolo.BaricentroIncluso
            End If
            Return TipoSelezioneTriangolo.VerticiInclusi
        End Get
        Set(ByVal value As TipoSelezioneTriangolo)
            If value = TipoSelezioneTriangolo.BaricentroIncluso Then
                c_tass_baric.Checked = True
            Else
                c_tass_tutti.Checked = True
            End If
        End Set
    End Property
#Region "Lingue"

    ''' <summary>
    ''' Only the code "en", compared ignoring case so "EN" also matches, replaces the captions. Any
    ''' other code leaves the designer captions unless forza requests the Italian rewrite.
    ''' </summary>
    Private Sub CtrAggiornaLingua(ByVal forza As Boolean)

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            Call CtrAggiornaLinguaEn()
        ElseIf forza Then
            'se la lingua è quella di default e incompleta (win 7 per es. vedi form1)
            Call CtrAggiornaLinguaIt()
        End If

    End Sub

    Private Sub CtrAggiornaLinguaIt()

        Label1.Text = "Elimina dal versante i triangoli attualmente interni o esterni alla selezione cilindrica."
        c_tass_baric.Text = "Elimina se il baricentro è interno"
        c_tass_tutti.Text = "Elimina se tutti i vertici sono interni"

        c_bt_ann.Text = "    Annulla"
        c_bt_ok.Text = "    OK"

        c_tsel_interni.Text = "Interni"
        GroupBox1.Text = "Elimina i triangoli:"
        c_tsel_esterni.Text = "Esterni"

        GroupBox2.Text = "Seleziona i triangoli:"

        Me.Text = "Elimina Triangoli per selezione cilindrica"

    End Sub


    Private Sub CtrAggiornaLinguaEn()

        Label1.Text = "Removes the triangles inside or outside the current cylindrical selection."
        c_tass_baric.Text = "Remove if the triangle's center is inside"
        c_tass_tutti.Text = "Remove if all the triangle's vertices are inside"

        c_bt_ann.Text = "    Cancel"
        c_bt_ok.Text = "    OK"

        c_tsel_interni.Text = "Inside"
        GroupBox1.Text = "Remove triangles that are:"
        c_tsel_esterni.Text = "Outside"

        GroupBox2.Text = "Select the triangles:"

        Me.Text = "Remove triangles by cylindrical selection"

    End Sub

#End Region
    ''' <summary>
    ''' Rewords the all-vertices option so it matches the current inside/outside choice, in the
    ''' active language.
    ''' </summary>
    Private Sub c_tsel_interni_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tsel_interni.CheckedChanged
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            If c_tsel_interni.Checked Then
                c_tass_tutti.Text = "Remove if all the triangle's vertices are inside"
            Else
                c_tass_tutti.Text = "Remove if all the triangle's vertices are outside"
            End If
        ElseIf c_tsel_interni.Checked Then
            c_tass_tutti.Text = "Elimina se tutti i vertici sono interni"
        Else
            c_tass_tutti.Text = "Elimina se tutti i vertici sono esterni"
        End If
    End Sub

    ''' <summary>
    ''' Rewords the barycenter option. It tests c_tsel_interni rather than the sender, so the result
    ''' is the same whichever button raised the event.
    ''' </summary>
    Private Sub c_tsel_esterni_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tsel_esterni.CheckedChanged
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            If c_tsel_interni.Checked Then
                c_tass_baric.Text = "Remove if the triangle's center is inside"
            Else
                c_tass_baric.Text = "Remove if the triangle's center is outside"
            End If
        ElseIf c_tsel_interni.Checked Then
            c_tass_baric.Text = "Elimina se il baricentro è interno"
        Else
            c_tass_baric.Text = "Elimina se il baricentro è esterno"
        End If
    End Sub


    Private Sub c_bt_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bt_ok.Click

        ' DialogResult is set before Close so a caller of ShowDialog gets OK back.
        DialogResult = System.Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub c_bt_ann_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bt_ann.Click
        ' Cancel returns DialogResult.Cancel, so the caller can ignore the choices.
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Close()
    End Sub
End Class
