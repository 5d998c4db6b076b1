''' <summary>
''' Procedura che riceve un nome di file (salvataggio o apertura di un lavoro).
''' </summary>
Public Delegate Sub SubStr(ByVal s As String)

''' <summary>
''' Servizi comuni ai programmi.
''' </summary>
Public Module App

  ''' <summary>
  ''' Versione della libreria dei programmi.
  ''' </summary>
  Public Const VersioneIS As String = "1.0"

  ''' <summary>
  ''' Funzione del programma che crea i parametri predefiniti della categoria nomcat, o Nothing se
  ''' la categoria non e' sua.
  ''' </summary>
  Public Delegate Function GeneraParametriDefault(ByVal nomcat As String) As PrmParametri

  ''' <summary>
  ''' Avvia la calcolatrice del sistema.
  ''' </summary>
  Public Sub AvviaCalcolatrice()
    Dim nomi As String()
    If Environment.OSVersion.Platform = PlatformID.Unix Then
      nomi = New String() {"gnome-calculator", "kcalc", "xcalc"}
    Else
      nomi = New String() {"calc.exe"}
    End If
    For Each n As String In nomi
      Try
        System.Diagnostics.Process.Start(n)
        Return
      Catch ex As Exception
      End Try
    Next
    System.Windows.Forms.MessageBox.Show("Calcolatrice non disponibile.", "Calcolatrice",
                                         System.Windows.Forms.MessageBoxButtons.OK,
                                         System.Windows.Forms.MessageBoxIcon.Information)
  End Sub

End Module
