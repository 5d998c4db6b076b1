''' <summary>
''' Opzioni della relazione di calcolo: i parametri della categoria "Relazione" nell'editor dei
''' parametri; con OK passano ai parametri del programma e, se richiesto, alla cartella custom.
''' </summary>
Public Class OpzioniRelazione
    Inherits MideVan.EstFrmParametri

    Private Const CategoriaRelazione As Integer = 1

    Public Sub New()
        MyBase.New()
        Me.CodiceLingua = g_dp.CodiceLingua
        Me.InfoTitolo = g_dp.TitoloProg
        Me.InfoParametri = g_dp.ParGlo(CategoriaRelazione).Clone()
    End Sub

    Protected Overrides Sub OnFormClosed(e As FormClosedEventArgs)
        If Me.DialogResult = DialogResult.OK Then
            g_dp.ParGlo(CategoriaRelazione).Copia(Me.InfoParametri)
            If Me.InfoSalvaInCustom Then g_dp.SalvaParametriGlobali(CategoriaRelazione, Nothing)
        End If
        MyBase.OnFormClosed(e)
    End Sub
End Class
