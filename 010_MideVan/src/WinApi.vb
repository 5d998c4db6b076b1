'
'  Funzioni di sistema usate dai controlli, scritte con le sole classi .NET (nessuna chiamata diretta
'  al sistema operativo, cosi' che girino anche fuori da Windows).
'
Namespace WinApi
   Public Module WinApiFunzioni
      '  Sospende o riprende il ridisegno di un controllo
      Public Sub SospendiRidisegno(ByVal ctr As System.Windows.Forms.Control, ByVal sospendi As Boolean)
         If sospendi Then
            ctr.SuspendLayout()
         Else
            ctr.ResumeLayout(True)
            ctr.Invalidate(True)
         End If
      End Sub
   End Module
End Namespace
