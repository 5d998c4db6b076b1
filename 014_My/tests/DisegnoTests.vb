Imports Xunit

''' <summary>
''' Disegno, tipi quota e schede d'instabilita' sul programma avviato da PilastroTests (stessa
''' classe, per avviarlo una volta sola e non in parallelo).
''' </summary>
Partial Public Class PilastroTests

    <Fact>
    Public Sub TipiQuotaRestanoAlloroPostoDopoLoScorrimento()
        Avvio()
        Dim prima(dqf.nroslq - 1) As String
        For k As Integer = 0 To dqf.nroslq - 1
            prima(k) = dqf.desslq(k)
        Next
        Assert.True(dqf.nroslq > 5)
        Using f As New gestTipQuo
            f.salva_c.Checked = False
            f.Show()
            ' pannello scorso: le righe mostrano i tipi 4..8 (0-based 3..7)
            f.riempiPannelloTipQuo(3)
            ' descrizione della seconda riga cambiata, poi confermata l'altezza della prima
            f.cdescri_(1).Text = "nuova"
            f.TbValuta(f.caltezza_(0))
            Assert.Equal("nuova", f.cdescri_(1).Text)
            f.ok_c.PerformClick()
        End Using
        Assert.Equal("nuova", dqf.desslq(4))
        dqf.desslq(4) = prima(4)
        For k As Integer = 0 To dqf.nroslq - 1
            Assert.Equal(prima(k), dqf.desslq(k))
        Next
    End Sub

    <Fact>
    Public Sub StiliTestoRestanoSeIlPannelloNonLiMostra()
        ' piu' stili delle quattro righe: il pannello resta vuoto e OK non li cambia
        Avvio()
        Assert.True(dqf.nroslt > 4)
        Dim alt(dqf.nroslt - 1) As Double, des(dqf.nroslt - 1) As String
        Array.Copy(dqf.altslt, alt, dqf.nroslt)
        Array.Copy(dqf.desslt, des, dqf.nroslt)
        Using ChiudeMessaggi()
            Using f As New gestFont
                f.salva_c.Checked = False
                f.Show()
                f.ok_c.PerformClick()
            End Using
        End Using
        For k As Integer = 0 To dqf.nroslt - 1
            Assert.Equal(alt(k), dqf.altslt(k))
            Assert.Equal(des(k), dqf.desslt(k))
        Next
    End Sub

    <Fact>
    Public Sub SchedaInstabilitaNonSiAggiornaAMetaConUnaCasellaVuota()
        Avvio()
        infoperformModale0 = 0
        Dim beta As Double = insh1_beta(0, 0)
        Using f As New gestInsMod
            f.Show()
            f.betay_c.Text = CStr(beta + 1)
            f.lastassz.Text = ""
            Assert.ThrowsAny(Of Exception)(Sub() f.ok_c.PerformClick())
        End Using
        Assert.Equal(beta, insh1_beta(0, 0))
        Assert.Equal(0, infoperformModale1)
    End Sub

    <Fact>
    Public Sub RettangoloDelTestoAQuattroVertici()
        Dim ritorno As Integer = 1
        Dim xr(4), yr(4) As Double
        Dim x0, y0, x1, y1, x2, y2, x3, y3 As Double

        PilastroDiProva(-15000)
        Pr.progettoPilastro(ritorno)
        Assert.Equal(1, ritorno)
        Dim k As Integer = Array.FindIndex(dgr(0).strtes, Function(s) Not String.IsNullOrEmpty(s))
        dgr(0).rettangoloTesto(k, xr, yr)
        dgr(0).rettangoloTesto(k, x0, y0, x1, y1, x2, y2, x3, y3)
        Assert.Equal({xr(0), yr(0), xr(2), yr(2)}, {x0, y0, x2, y2})
    End Sub

End Class
