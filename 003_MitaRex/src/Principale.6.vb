Imports System.Windows.Forms
Imports MideVan
Imports Microsoft
Partial Public Class Principale
    Inherits System.Windows.Forms.Form

#Region "CONTROLLO PAGINA"

    ''' <summary>
    ''' Gestisce l aggiornamento dei controlli in sincronizzazione con i comandi del programma
    ''' </summary>
    Private Sub CtrAggiorna(Optional ByVal ownf As System.Windows.Forms.Form = Nothing)
        '' Aggiorna i controlli del programma 
        Me.Text = g_dp.IntestazioneProgramma()
        ' Each selection is read just before its own refresh, after the earlier panels have
        ' already been refreshed.
        Me.CtrAggiornaTter(Me.c_tter.GriSelRig)
        Me.CtrAggiornaVVer()
        ' SelectedIndex is -1 when the combo box has no selection, and that value is passed on
        ' unchanged.
        Me.CtrAggiornaMas(Me.c_maz.SelectedIndex)
        Me.CtrAggiornaBar(Me.c_bar.SelectedIndex)
        Me.CtrAggiornaRpa(Me.c_rpa.SelectedIndex)
        Me.CtrAggiornaOpzCal()
        Me.CtrAggiornaOpzDis()
        Me.CtrAggiornaBoe(Me.c_boe.GriSelRig)
        Me.CtrAggiornaSezioni(Me.c_seca.GriSelRig)
        Me.CtrAggiornaSel()
        Me.CtrAggiornaOF(ownf)
    End Sub

    ''' <summary>
    ''' Gestisce l aggiornamento dei controlli se ce stato un cambio di lingua
    ''' </summary>
    Private Sub CtrAggiornaLingua()
        ' The comparison ignores case, so "EN" or "En" also select English; any other code,
        ' including an empty one, falls back to Italian.
        If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
            ' The indicator copies its image and text from the matching menu item, so it always
            ' mirrors that item.
            Me.c_status_lin.Image = Me.c_status_lin_en.Image
            Me.c_status_lin.Text = Me.c_status_lin_en.Text
        Else
            Me.c_status_lin.Image = Me.c_status_lin_it.Image
            Me.c_status_lin.Text = Me.c_status_lin_it.Text
        End If
        If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
            Me.CtrAggiornaLinguaEn()
        Else
            Me.CtrAggiornaLinguaIt()
        End If

    End Sub

#End Region ' REGION CONTROLLO PAGINA


End Class
