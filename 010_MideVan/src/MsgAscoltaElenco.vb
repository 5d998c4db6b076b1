''' <summary>
''' Ascoltatore che raccoglie in un elenco i messaggi e gli errori ricevuti, da leggere dopo il
''' lavoro (Numero, Messaggio(i)).
''' </summary>
Public Class MsgAscoltaElenco
  Implements IMsgAscoltatore, IErrAscoltatore

  ''' <summary>Un messaggio ricevuto.</summary>
  Public Class Voce
    Public ReadOnly Property Testo As String
    Public ReadOnly Property Tipo As Msg.TipoMessaggio

    Public Sub New(ByVal testo As String, ByVal tipo As Msg.TipoMessaggio)
      Me.Testo = testo
      Me.Tipo = tipo
    End Sub
  End Class

  Private ReadOnly m_voci As New List(Of Voce)

  Public ReadOnly Property Numero As Integer
    Get
      Return m_voci.Count
    End Get
  End Property

  Public ReadOnly Property Messaggio(ByVal i As Integer) As Voce
    Get
      Return m_voci(i)
    End Get
  End Property

  Public Sub Svuota()
    m_voci.Clear()
  End Sub

  Private Sub Ascolta(ByVal testo As String, ByVal tipo As Msg.TipoMessaggio) Implements IMsgAscoltatore.Messaggio
    m_voci.Add(New Voce(testo, tipo))
  End Sub

  '  un errore bloccante e' un messaggio d'errore, un avviso un messaggio d'attenzione
  Private Sub Errore(ByVal testo As String, ByVal livello As Err.LivelloErrore) Implements IErrAscoltatore.Errore
    m_voci.Add(New Voce(testo, If(livello = Err.LivelloErrore.Bloccante, Msg.TipoMessaggio.Errore, Msg.TipoMessaggio.Attenzione)))
  End Sub

End Class
