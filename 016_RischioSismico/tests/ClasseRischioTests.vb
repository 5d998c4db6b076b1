Imports System.IO
Imports System.Windows.Forms
Imports p_gest.gest
Imports RischioSismico
Imports Xunit

' The module state of the program is shared: its tests run one after another in this class.
Public Class ClasseRischioTests
    Implements IDisposable

    Private ReadOnly lavoro As String = Path.Combine(Path.GetTempPath(), "rs1_" & Guid.NewGuid().ToString("N"))
    Private ReadOnly messaggi As New List(Of String)

    Public Sub New()
        Directory.CreateDirectory(lavoro)
        Gestionale.ge2_dir.dirlav = lavoro
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(lavoro, True)
    End Sub

    ' The job's struttur.str (host stand-in), with the line of tag cambiaTag given the value nuovoValore.
    Private Sub ScriviStruttura(Optional cambiaTag As String = "", Optional nuovoValore As String = "")
        Dim righe As String() = File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "esempio", "struttur.str"))
        For i As Integer = 0 To righe.Length - 1
            If cambiaTag <> "" AndAlso righe(i).EndsWith("[" & cambiaTag & "]") Then righe(i) = nuovoValore & " [" & cambiaTag & "]"
        Next
        File.WriteAllLines(Path.Combine(lavoro, "struttur.str"), righe)
    End Sub

    ' What Form1_Load does after the key check: read struttur.str, check the data, compute, fill the
    ' form. Message boxes are answered and their titles kept.
    Private Function EseguiDopoControlloChiave() As RS1_00_principale
        Dim frm As New RS1_00_principale
        Using chiudi As New Timer With {.Interval = 200}
            AddHandler chiudi.Tick, Sub()
                                        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                            If f IsNot frm Then
                                                messaggi.Add(f.Text)
                                                f.Close()
                                            End If
                                        Next
                                    End Sub
            chiudi.Start()
            frm.RS1_10_AssegnaDaStr3d()
            SB1_10_controlloDati_rischioSismicoConv()
            If SB1_34_DatiSalvatiConv <> 0 Then
                SB1_10_Calcoli_rischioSismicoConv()
                frm.RS1_10_pnn_aggiorna()
            End If
        End Using
        Return frm
    End Function

    <Fact>
    Public Sub LavoroConDatiPrimaEDopoDaClassiPamIsv()
        ScriviStruttura()
        Using frm = EseguiDopoControlloChiave()
            Assert.Empty(messaggi)
            Assert.Equal(2, SB1_34_DatiSalvatiConv)
            ' by hand: lambda pre 0.1, 0.0835, 1/20, 1/100, 0.0049, 0 and losses 0, 7, 15, 50, 80, 100 %
            Assert.Equal(0.05775 + 0.3685 + 1.3 + 0.3315 + 0.49, SB1_34_PAM_pre, 6)
            ' post: 0.1, 0.0334, 1/50, 1/475, 0.49/475, 0
            Assert.Equal(0.2331 + 0.1474 + 0.01789474 * 32.5 + 0.00107368 * 65 + 0.10315789, SB1_34_PAM_post, 5)
            Assert.Equal(56.0, SB1_34_ISV_pre, 6)          ' 0.14 / 0.25
            Assert.Equal(100.0, SB1_34_ISV_post, 6)        ' 0.25 / 0.25
            Assert.Equal({"D", "C", "D"}, {frm.Tb_ClassePamPre.Text, frm.Tb_ClasseIsvPre.Text, frm.Tb_ClasseRisPre.Text})
            Assert.Equal({"B", "A", "B"}, {frm.Tb_ClassePamPost.Text, frm.Tb_ClasseIsvPost.Text, frm.Tb_ClasseRisPost.Text})
            Assert.Equal(Drawing.Color.Yellow, frm.Tb_ClasseRisPre.BackColor)
            Assert.Equal("475", frm.Tb_TrSlvDom.Text)
        End Using
    End Sub

    <Fact>
    Public Sub DatiNonSalvatiLimitanoOFermanoLaClassificazione()
        ' post-intervention not saved: only the pre class
        ScriviStruttura("VitaNominale_PostIntervento", "-1")
        Using frm = EseguiDopoControlloChiave()
            Assert.Equal(1, SB1_34_DatiSalvatiConv)
            Assert.Equal("D", frm.Tb_ClasseRisPre.Text)
            Assert.Equal({"--", "--"}, {frm.Tb_ClasseRisPost.Text, frm.Tb_TrSlvPost.Text})
        End Using
        Assert.Equal({"CLASSIFICAZIONE RISCHIO SISMICO"}, messaggi)

        ' pre-intervention not verified: class G before the intervention
        messaggi.Clear()
        ScriviStruttura("VerificatoPreIntervento", "0")
        Using frm = EseguiDopoControlloChiave()
            Assert.Equal(2, SB1_34_DatiSalvatiConv)
            Assert.Equal({"G", "--"}, {frm.Tb_ClasseRisPre.Text, frm.Tb_ClassePamPre.Text})
            Assert.Equal("B", frm.Tb_ClasseRisPost.Text)
        End Using
        Assert.Empty(messaggi)

        ' demand not saved: no class at all
        messaggi.Clear()
        ScriviStruttura("VitaNominale_Domanda", "0")
        Using frm = EseguiDopoControlloChiave()
            Assert.Equal(0, SB1_34_DatiSalvatiConv)
        End Using
        Assert.Equal({"CLASSIFICAZIONE RISCHIO SISMICO"}, messaggi)
    End Sub

    <Fact>
    Public Sub LimitiDelleClassi()
        ' PAM (%): each band holds its upper bound; 7.5 is G
        Dim pam As Double() = {0.5, 0.51, 1.0, 1.5, 2.5, 3.5, 4.5, 7.49, 7.5}
        Assert.Equal({"A+", "A", "A", "B", "C", "D", "E", "F", "G"}, pam.Select(Function(v) SB1_10_ClassePAM_(v, 0)))
        ' IS-V (%): each band holds its upper bound; above 100 is A+, 15 and below F
        Dim isv As Double() = {15, 15.1, 30, 45, 60, 80, 100, 100.1}
        Assert.Equal({"F", "E", "E", "D", "C", "B", "A", "A+"}, isv.Select(Function(v) SB1_10_ClasseISV_(v, 0)))
        Assert.Equal("NC", SB1_10_ClasseISV_(Double.NaN, 0))
        Assert.Equal(-1, SB1_34_classeISVint(0))
    End Sub

End Class
