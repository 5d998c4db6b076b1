Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports MideVan
Imports MitaRex
Imports Xunit

''' <summary>Finestra principale e finestre di dialogo, usate come le usa l'utente.</summary>
Partial Public Class LavoroTests

  Private Shared Sub Clic(ByVal frm As Form, ByVal nome As String)
    frm.GetType().GetMethod(nome, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, {Nothing, EventArgs.Empty})
  End Sub

  ''' <summary>Conferma col suo bottone predefinito la finestra modale aperta (la domanda "Salvare le modifiche?").</summary>
  Private Shared Sub ConfermaDialogo(ByVal sender As Object, ByVal e As EventArgs)
    For Each f As Form In Application.OpenForms
      If f.Modal AndAlso f.AcceptButton IsNot Nothing Then f.AcceptButton.PerformClick() : Return
    Next
  End Sub

  ''' <summary>Uscita con modifiche non salvate, risposta Si': il lavoro e' scritto nel suo file.</summary>
  <Fact>
  Public Sub Uscita_SalvaLeModifiche()
    Dim nf As String = Path.Combine(m_dir, "uscita.gms")
    Module1.g_dp.NomeFile = nf
    Module1.g_db.zd2_di_nro(0) = 7
    Using prc As New Principale
      AddHandler Application.Idle, AddressOf ConfermaDialogo
      Try
        Assert.False(CBool(GetType(Principale).GetMethod("ProgEsciFile", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(prc, Nothing)))
      Finally
        RemoveHandler Application.Idle, AddressOf ConfermaDialogo
      End Try
    End Using
    Module1.g_db = New DBGeoMassi : Module1.g_db.db3_db_reset()
    ApriSalvaGlob.file_apri(nf)
    Assert.Equal(7, Module1.g_db.zd2_di_nro(0))
  End Sub

  ''' <summary>Tolta l'unica zona di distacco e aggiunta una nuova, la sua casella "attiva" si puo' spuntare.</summary>
  <Fact>
  Public Sub ZoneDiDistacco_EliminaEAggiungi_AttivaAbilitata()
    Using prc As New Principale
      Clic(prc, "c_ma_eli_Click")
      Assert.Equal(0, Module1.g_db.zd2_nro)
      Clic(prc, "c_ma_agg_Click")
      Assert.Equal(1, Module1.g_db.zd2_nro)
      Assert.True(prc.c_ma_att.Enabled)
    End Using
  End Sub

  ''' <summary>
  ''' Coefficienti dei rilevati e delle barriere, campi dello shapefile: un valore cambiato e la
  ''' finestra chiusa dalla barra del titolo (non con OK) lasciano il progetto com'era.
  ''' </summary>
  <Fact>
  Public Sub Dialoghi_ChiusiDalTitolo_LascianoIDati()
    Dim db As DBGeoMassi = Module1.g_db
    Dim fsr As Double = db.rp2_fs_grt, fsb As Double = db.ba2_fsb_dp(0), ncene As String = db.es2_shp_ncene
    Using f As New DlgFsRilevati
      ChiudiDalTitolo(f, Sub() f.c_rpa_fs_grt.NumValore = fsr + 0.5)
    End Using
    Using f As New DlgFsBarriere
      ChiudiDalTitolo(f, Sub() f.c_bar_fs_grt.NumValore = fsb + 0.5)
    End Using
    Using f As New DlgEsportaShp
      ChiudiDalTitolo(f, Sub() f.c_ncene.Text = "X")
    End Using
    Assert.Equal(fsr, db.rp2_fs_grt)
    Assert.Equal(fsb, db.ba2_fsb_dp(0))
    Assert.Equal(ncene, db.es2_shp_ncene)
  End Sub

  ''' <summary>Dati > terreno ASC con la scelta del file annullata: la zona di distacco resta.</summary>
  <Fact>
  Public Sub ImportaTerreno_SceltaAnnullata_LasciaLeZone()
    Dim h As EventHandler = Nothing
    h = Sub(s, e)
          For Each f As Form In Application.OpenForms
            If f.Modal Then RemoveHandler Application.Idle, h : f.Close() : Return
          Next
        End Sub
    Using prc As New Principale
      AddHandler Application.Idle, h
      prc.ProgImportaAsc()
    End Using
    Assert.Equal(1, Module1.g_db.zd2_nro)
  End Sub

  ''' <summary>Apre la finestra come il menu, vi fa la modifica e la chiude come il bottone di chiusura del titolo.</summary>
  Private Shared Sub ChiudiDalTitolo(ByVal f As Form, ByVal modifica As Action)
    Dim h As EventHandler = Nothing
    h = Sub(s, e)
          RemoveHandler Application.Idle, h
          modifica()
          f.Close()
        End Sub
    AddHandler Application.Idle, h
    Assert.Equal(DialogResult.Cancel, f.ShowDialog())
  End Sub

  ''' <summary>
  ''' Opzioni della relazione, tipo Estesa: "copia da Ridotta" porta al tipo personalizzato coi
  ''' valori della Ridotta (senza opzioni di calcolo).
  ''' </summary>
  <Fact>
  Public Sub OpzioniRelazione_CopiaDaRidotta()
    Module1.g_dp.ParGlo(1).ParInteger(0) = Module1Glob.TipoRelParametri.Default3
    Using f As New DlgOpzioniRelazione
      Assert.True(f.c_b1.Checked)
      Clic(f, "c_i0_2_copia_Click")
      Assert.True(f.c_i0_0.Checked)
      Assert.False(f.c_b1.Checked)
    End Using
  End Sub

End Class
