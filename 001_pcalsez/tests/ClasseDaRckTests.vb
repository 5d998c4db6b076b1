Imports p_calsez.materialiCA08_funzioniedati
Imports Xunit

Public Class ClasseDaRckTests

    <Fact>
    Public Sub ClasseDaRck()
        ' Rck [daN/cm2] della tabella crescente 1..14: 320 raggiunge 300 (C25/30), 1050 e oltre
        ' raggiungono 1050 (C90/105); 15 e 16 sono le classi N08 di Rck 350 e 400.
        Assert.Equal(4, module1.m85_punclaDaRck_(320))
        Assert.Equal(14, module1.m85_punclaDaRck_(1050))
        Assert.Equal("C90/105", module1.m85_NomCla_(module1.m85_punclaDaRck_(1200)))
    End Sub
End Class
