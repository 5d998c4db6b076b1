''' <summary>
''' Opens the NTC08 settings dialog on the data of a new job (the stand-in g_db) and, once the
''' dialog is closed, prints the stored settings: OK writes the edited values back, Annulla keeps them.
''' </summary>
Module Esempio
    Sub Main()
        Application.EnableVisualStyles()
        Stampa("prima")
        Dim esito As DialogResult
        Using dlg As New DlgNormaN08
            esito = dlg.ShowDialog()
        End Using
        Console.WriteLine("Esito: " & esito.ToString)
        Stampa("dopo")
    End Sub

    Private Sub Stampa(quando As String)
        With g_db
            Console.WriteLine(String.Format("{0}: ambiente {1}, classe cls {2}, gamma c {3}, eps cs {4}, fi {5}, acciaio {6}, cavi {7}, fptk {8}, c inf {9}, c sup {10}",
                quando, .nr2_N08_ambiente(0), p_calsez.materialiCA08_funzioniedati.module1.m85_NomCla_(.nr2_N08_ClT_Classe(0)),
                .nr2_N08_ClT_Gammac(0), .pe2_epsCS(0), .pe2_fiFluage(0), .nr2_N08_Fer_Tipo(0),
                CType(.nr2_N08_Cav_Tipo(0), TipoCavi_N08), .nr2_N08_Cav_fptk(0), .nr2_N08_coprinf(0), .nr2_N08_coprsup(0)))
        End With
    End Sub
End Module
