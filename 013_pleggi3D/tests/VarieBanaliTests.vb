Imports System.IO
Imports p_leggi3D.VarBan
Imports Xunit

Public Class VarieBanaliTests

    <Fact>
    Public Sub ValoreStaccaUnValoreAllaVolta()
        Dim riga As String = "   12  0.5" & vbTab & "SLU  resto della riga"
        ' Valore_ returns the first token and removes it from riga, so "resto della riga" is what
        ' is left after three calls.
        Assert.Equal("12", VarieBanali.Valore_(riga, " "))
        ' With the default separator the tab also ends a token, so the next call starts at "SLU".
        Assert.Equal("0.5", VarieBanali.Valore_(riga))
        Assert.Equal("SLU", VarieBanali.Valore_(riga, " "))
        Assert.Equal("resto della riga", Trim(riga))
        Dim elenco As String = "a, b,,c"
        Assert.Equal("a", VarieBanali.Valore_(elenco, ","))
        Assert.Equal("b", VarieBanali.Valore_(elenco, ","))
        ' Between two adjacent commas the value is "", and once the list is used up the result is
        ' "" as well.
        Assert.Equal("", VarieBanali.Valore_(elenco, ","))
        Assert.Equal("c", VarieBanali.Valore_(elenco, ","))
        Assert.Equal("", VarieBanali.Valore_(elenco, ","))
        Dim nulla As String = Nothing
        Assert.Equal("", VarieBanali.Valore_(nulla))
    End Sub

    <Fact>
    Public Sub RecordSalvatiERiletti()
        Dim sw As New StringWriter()
        Dim fcd(2, 1) As Double
        VarieBanali.SalvaDatoFile(sw, 3, "nroast", "")
        ' Str(2) gives " 2", so the record name is "fcd_ast 2 1".
        VarieBanali.SalvaDatoFile(sw, 1.25, "fcd_ast" & Str(2) & Str(1), "")
        VarieBanali.SalvaDatoFile(sw, "Trave | piano 1", "Descrizione 4", "")
        ' Splitting on both CRLF and LF and dropping empty entries keeps one entry per record, in
        ' the order the records were saved.
        Dim righe() As String = sw.ToString.Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
        Dim nroast As Integer = 0
        Dim descr As String = ""
        Assert.Equal(1, VarieBanali.recordfiledatAssegna_(righe(0), nroast, "nroast"))
        Assert.Equal(3, nroast)
        ' The prefix "nroas" does not match "nroast", so nothing is assigned.
        Assert.Equal(0, VarieBanali.recordfiledatAssegna_(righe(0), nroast, "nroas"))
        ' nome senza indici e variabile vettore: l'elemento e' scelto dagli indici del record
        Assert.Equal(1, VarieBanali.recordfiledatAssegna_(righe(1), fcd, "fcd_ast"))
        Assert.Equal(1.25, fcd(2, 1))
        ' nome con indici: vale solo il record con gli stessi indici
        Assert.Equal(0, VarieBanali.recordfiledatAssegna_(righe(2), descr, "Descrizione 3"))
        Assert.Equal(1, VarieBanali.recordfiledatAssegna_(righe(2), descr, "Descrizione 4"))
        Assert.Equal("Trave | piano 1", descr)
        Dim valore As String = ""
        Dim indici(0) As Integer
        Assert.Equal(1, VarieBanali.recordfiledati(righe(1), "fcd_ast", valore, indici))
        ' indici was declared with one element and comes back holding the record's two indices.
        Assert.Equal({2, 1}, indici)
        Assert.Equal(0, VarieBanali.recordfiledati(Nothing, "fcd_ast", valore, indici))
    End Sub

    <Fact>
    Public Sub CampiDelleDescrizioni()
        Dim info As String = ""
        VarieBanali.aggiungi_info(info, "TIPOVER=SLU", 1, 0, 1)
        VarieBanali.aggiungi_info(info, "contenuto=(SISMAXP)", 1, 0, 1)
        VarieBanali.aggiungi_info(info, "TIPOVER=SLE", 1, 0, 1)
        ' The second TIPOVER replaces the first in place instead of being added again.
        Assert.Equal("|TIPOVER=SLE|contenuto=(SISMAXP)|", info)
        Assert.Equal("(SISMAXP)", VarieBanali.estraistringadiretto_(info, "contenuto", "", 0, 0))
        Dim valstr As String = ""
        Assert.Equal(1, VarieBanali.estraistringadatesto_("[RELEASE=4.01][oggetto=trave]", "RELEASE", valstr, "=", "[]", 0))
        Assert.Equal("4.01", valstr)
        ' "noRELEASE" does not count as the key "RELEASE", so the result is 0.
        Assert.Equal(0, VarieBanali.estraistringadatesto_("|noRELEASE=1|", "RELEASE", valstr, "=", "|", 0))
    End Sub
End Class
