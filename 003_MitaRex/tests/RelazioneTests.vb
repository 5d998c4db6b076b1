Imports System.IO
Imports System.Text.RegularExpressions
Imports MideVan
Imports MitaRex
Imports Xunit

''' <summary>Relazione di calcolo e controllo del modello prima dell'analisi.</summary>
Partial Public Class LavoroTests

  ''' <summary>
  ''' Masso lanciato da 5 m sopra un piano a (3, 4, -12) m/s, cioe' 13 m/s: in volo urta il secondo
  ''' modulo della barriera (montanti a x 1, 4 e 9 m, y 6.3 m), che lo ferma dopo 0.25 s a
  ''' x 5.95 m e z 5 - 12 * 0.25 - 9.80665 * 0.25² / 2 = 1.69 m.
  ''' </summary>
  <Fact>
  Public Sub Relazione_TraiettoriaPiuLunga_QuotaVelocitaBarriera()
    Dim db As DBGeoMassi = MassoSulPiano()
    db.zd2_di_velx(0) = 300 : db.zd2_di_vely(0) = 400 : db.zd2_di_velz(0) = -1200
    db.ba3_aggiungi_barriera() : db.ba2_npt(0) = 0
    db.ba3_aggiungi_punto(0, 100, 630) : db.ba3_aggiungi_punto(0, 400, 630) : db.ba3_aggiungi_punto(0, 900, 630)
    CalcoliGlob.calcola_traiettorie(db, Module1.g_ri, Nothing)
    ' il programma lavora in cm, kg, s e J, come imposta Sub Main; la relazione in m e km/h
    UMis.SistemaValori = UMis.SistemaUnitàMisura.Tecnico
    Try
      Dim nrel As String = Path.Combine(m_dir, "relazione.rtf")
      MideVan.Rel.GeneraRtf(Relazione.rel_crea(), nrel, False)
      Dim testo As String = File.ReadAllText(nrel)
      Dim f As Func(Of Double, String) = Function(v) v.ToString("F2")
      Assert.Contains(String.Format("x= {0}\line y= {1}\line z= {2}\line dz= - \cell", f(5.2), f(5.3), f(5.0)), testo)
      ' Vu = 13 m/s = 46.8 km/h
      Assert.Contains(String.Format("{0}\line x: {1}\line y: {2}\line z: {3}\cell", f(46.8), f(10.8), f(14.4), f(-43.2)), testo)
      Assert.Contains(String.Format("x= {0}\line y= {1}\line z= {2}\line dz= {3}\cell", f(5.95), f(6.3), f(1.69), f(3.31)), testo)
      ' l'urto e' sul modulo 2, della barriera 1
      Assert.Equal("Barriera 1", Regex.Match(testo, "Barriera\\cell\s*\\pard\\plain\\s2\\intbl\\f0\\fs16 (.*?)\\cell").Groups(1).Value)
    Finally
      UMis.SistemaValori = UMis.SistemaUnitàMisura.Internazionale
    End Try
  End Sub

  <Fact>
  Public Sub ControlloModello_MontanteDiAltezzaNegativa()
    Dim db As DBGeoMassi = MassoSulPiano()
    db.ba3_aggiungi_barriera()
    db.ba2_hi(0, 1) = -50
    Assert.Equal("Errore: barriera Barriera 1 - A, montante 2, h negativo." & Environment.NewLine, CalcoliGlob.controllo_modello_(db, "it"))
  End Sub

End Class
