Imports System.IO
Imports System.Windows.Forms
Imports MideVan
Imports Xunit

''' <summary>
''' Runs a task in the progress dialog and checks what the dialog writes to its text log.
''' </summary>
Public Class FrmMsgEsecuzioneBgtTests

  ''' <summary>
  ''' Shows the dialog modally with the given start function and returns the lines of the log file.
  ''' The temporary file is deleted even when the run fails.
  ''' </summary>
  Private Shared Function Esegui(ByVal fun As FrmMsgEsecuzioneBgt.FunzioneAvvio) As String()
    Dim nlog As String = Path.GetTempFileName
    Try
      Using frm As New FrmMsgEsecuzioneBgt
        frm.MsgOpzioniChiusura = FrmMsgEsecuzioneBgt.OpzioniChiusura.NessunComando
        frm.MsgFunzioneAvvio = fun
        frm.MsgMostraMessaggi = True
        frm.MsgFileLogTxt = nlog
        ' closes a window left open, so that a fault fails the test instead of stopping it
        Using tmr As New Timer With {.Interval = 20000}
          ' After 20 seconds the timer closes the dialog if it is still open.
          AddHandler tmr.Tick, Sub() frm.Close()
          tmr.Start()
          frm.ShowDialog()
        End Using
      End Using
      ' The log is read only after the form has been disposed.
      Return File.ReadAllLines(nlog)
    Finally
      File.Delete(nlog)
    End Try
  End Function

  <Fact>
  Public Sub Compito_MessaggiEdErrori_NelLogInOrdine()
    Dim righe As String() = Esegui(Sub(ies)
                                     ies.MsgAscoltatore.Messaggio("avvio", Msg.TipoMessaggio.Info)
                                     ies.MsgAscoltatore.Messaggio("passo 1", Msg.TipoMessaggio.Passo)
                                     ' An error at warning level is still logged, prefixed with
                                     ' "ERRORE: ", after the messages in the order they were sent.
                                     ies.ErrAscoltatore.Errore("dato mancante", Err.LivelloErrore.Avviso)
                                   End Sub)
    Assert.Equal({"avvio", "passo 1", "ERRORE: dato mancante"}, righe)
  End Sub

  <Fact>
  Public Sub Compito_Eccezione_RiportataEFinestraChiusa()
    Dim righe As String() = Esegui(Sub(ies)
                                     ies.MsgAscoltatore.Messaggio("avvio", Msg.TipoMessaggio.Info)
                                     ' The exception's message is logged with the same prefix as a
                                     ' reported error.
                                     Throw New InvalidOperationException("calcolo interrotto")
                                   End Sub)
    Assert.Equal({"avvio", "ERRORE: calcolo interrotto"}, righe)
  End Sub
End Class
