' Stand-in for is_pdm.exe, the suite's maintenance-plan program ("Piano di manutenzione") that the
' report (015) starts from the host's program folder. That program is not part of this code: the
' stand-in only shows that it was started and from which folder; it writes no plan.
Imports System.Windows.Forms

Module PianoManutenzione

  Function Main() As Integer
    MessageBox.Show("Programma del piano di manutenzione non disponibile." & vbCrLf & vbCrLf &
                    "Avviato da: " & Application.StartupPath, "PIANO DI MANUTENZIONE",
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
    Return 0
  End Function

End Module
