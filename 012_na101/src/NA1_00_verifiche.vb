''' <summary>
''' Shows a results window whose height toggles between a collapsed and an expanded size. The
''' caption of the open/close button doubles as the state flag for that toggle, and every picture
''' box click runs the same toggle. Tooltips are set on load, a button reruns the main calculation
''' routine, and an info button fills two shared variables before opening a modal image dialog.
''' </summary>
Public Class NA1_00_verifiche
    Dim PAN_tasto_giu_altezza As Integer = 230 'Height della form quando il pulsante info  è in giù
    ''' <summary>
    ''' Form height while details are shown, paired with the collapsed height above.
    ''' </summary>
    Dim dimensioneestesa As Integer = 500

    Private Sub Bt_apri_chiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_apri_chiudi.Click
        cambia_altezza_verifiche()
    End Sub



    '*************************************************
    '*             cambia_altezza_verifiche            *
    '*************************************************
    Public Sub cambia_altezza_verifiche()
        ' The caption is the only state. "Nascondi dettagli" sets height 230 and caption "Mostra
        ' dettagli"; the next call sets 500 and restores "Nascondi dettagli". Any other caption,
        ' including one edited in the designer, falls to the expanding branch.
        If Bt_apri_chiudi.Text = "Nascondi dettagli" Then
            Me.Height = PAN_tasto_giu_altezza
            Bt_apri_chiudi.Text = "Mostra dettagli"

        Else
            Me.Height = dimensioneestesa
            Bt_apri_chiudi.Text = "Nascondi dettagli"
        End If
    End Sub

    '******************************************************
    '*                 imposta_canarini_verifiche         *
    '******************************************************
    Public Sub imposta_canarini_verifiche()
        'Inizializza canarini
        ToolTip1.SetToolTip(Me.Bt_apri_chiudi, "Apri e chiudi la finestra che mostra l'anteprima stringata della relazione di calcolo")
        ' Tooltips are assigned once per load, so controls added later get none unless they are
        ' added here.
        ToolTip1.SetToolTip(Me.LB_ver_bul_dadove, "Tipo di verifica sui bulloni che fornisce il fattore di sicurezza minore")
        ToolTip1.SetToolTip(Me.BT_ver_info, "Schematizzazione grafica dei possibili percorsi di rottura della flangia")

    End Sub

    Private Sub bt_ricalcola_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_ricalcola_c.Click
        Dim errRic As Integer
        ' The first argument is passed as the literal 0, and the error code comes back by
        ' reference in errRic.
        NA1_50_ver_principale(0, errRic)
        If errRic = 0 Then Exit Sub

    End Sub

    ''' <summary>
    ''' Each result picture box is wired to the same show/hide toggle as the button.
    ''' </summary>
    Private Sub PB_ver_bul_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB_ver_bul.Click
        cambia_altezza_verifiche()
    End Sub

    Private Sub PB_ver_sald_faz_inf_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB_ver_sald_faz_inf.Click
        cambia_altezza_verifiche()
    End Sub

    Private Sub PB_ver_sald_faz_sup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB_ver_sald_faz_sup.Click
        cambia_altezza_verifiche()
    End Sub

    Private Sub PB_ver_faz_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB_ver_faz.Click
        cambia_altezza_verifiche()
    End Sub

    Private Sub PB_ver_anima_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB_ver_anima.Click
        cambia_altezza_verifiche()
    End Sub

    Private Sub PB_ver_flangia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB_ver_flangia.Click
        cambia_altezza_verifiche()
    End Sub

    Private Sub NA1_00_verifiche_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        imposta_canarini_verifiche()
    End Sub

    Private Sub BT_ver_info_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_ver_info.Click
        ' Both shared values are assigned before ShowDialog, which blocks until the image form
        ' closes.
        NA1_31_form_imm_formtext = "VERIFICA FLANGIA - calcolo lunghezza efficace"
        NA1_31_form_imm_PBattivo = 4
        NA1_00_immagini.ShowDialog()
    End Sub


End Class
