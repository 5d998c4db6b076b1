'
'  Tipi e opzioni del disegno CAD (le funzioni di disegno sono in CadDisegna.vb)
'
Partial Public NotInheritable Class Cad

   '  Forma delle punte delle frecce (quote, vettori)
   Public Enum TipoPuntaFreccia
      Nessuna
      FrecciaPiena
      FrecciaVuota
      PuntaLineaAperta
      Pallino
      PallinoVuoto
      Tacca
      '  altri nomi con cui i programmi chiamano gli stessi valori
      Nulla = Nessuna
      FrecciaLSU = FrecciaPiena
      Punto = Pallino
      Rotondino = Pallino
   End Enum

   '  Forma delle tacche delle scale graduate
   Public Enum TipoTacca
      Nessuna
      Verticale
      Obliqua
   End Enum

   '  Disposizione del testo lungo una linea
   Public Enum TipoDisposizioneTesto
      Lettura       '  parallelo alla linea, sempre leggibile da sinistra a destra
      Parallelo     '  parallelo alla linea, nel suo verso
      Orizzontale   '  sempre orizzontale
   End Enum

   '  Tipo di quota: misura la distanza lungo la linea p1-p2, o solo la sua componente orizzontale o verticale
   Public Enum TipoQuota
      Lineare
      Orizzontale
      Verticale
      '  altri nomi con cui i programmi chiamano gli stessi valori
      Allineata = Lineare
      Misura = Lineare
      DirettaSopra = Lineare
      DirettaDestra = Lineare
   End Enum

   '  Adattamento del testo alla casella
   Public Enum MCAdattamento
      Nessuno                 '  testo all'altezza dello stile
      Riduci                  '  testo ridotto, se serve, per stare nella casella
      Ridimensiona            '  testo ingrandito o ridotto per riempire la casella
      DimensioniBaseAltezza   '  testo all'altezza dello stile, a capo sulla base, tagliato sull'altezza
      '  altri nomi con cui i programmi chiamano gli stessi valori
      Libero = Nessuno
      Iniziale = Nessuno
      PreservaAltezza = Nessuno
      AllineaAlTesto = Nessuno
      TestoInDimensioneFissaASP = Nessuno
      NoWrappingSforaXIncrementi = Nessuno
      CSXFSting = Nessuno
      Rimpicciolisci = Riduci
      NonRidimensionareTestoRimpicciolisciFontSpazioLinea = Riduci
      ScalaFX = Ridimensiona
      Bordi = Ridimensiona
      Stirato = Ridimensiona
      AdattaTesto = Ridimensiona
      AdattaNQuad = Ridimensiona
      ModificaLarghezza = Ridimensiona
      TestoMigliore = Ridimensiona
      CorpoCaratterePerAdattarsiMigliorAlBox = Ridimensiona
      TrasparenteRidimensionaInfChi = Ridimensiona
      SoloTaglia = DimensioniBaseAltezza
      AdattaEntrambi = Ridimensiona
      AdattaAltezza = Riduci
      AllineaTestoBoxNonRuotato = Nessuno
   End Enum

   '  Come si leggono le dimensioni (altezze, spessori) di uno stile
   Public Enum DimensioniStile
      Riferimento        '  mm sul foglio
      Assolute           '  unita' reali del disegno
      PercentualeVista   '  percentuale della dimensione della vista
      Grafica            '  pixel
      '  altri nomi con cui i programmi chiamano gli stessi valori
      Npagina = Riferimento
      Orizzontali = Riferimento
      Fisiche = Assolute
      Annotazione = Riferimento
      IndipendentiNonCostanti = Riferimento
      FattoreScalaPerScala = Assolute
   End Enum

   ''' <summary>
   ''' Opzioni passate agli elementi mentre si disegnano.
   ''' </summary>
   Public Class OpzDisegno
      '  dimensione (mm sul foglio) della vista: base per gli stili in percentuale
      Public Property DimensioneVista As Double = 100.0
      '  disegno per l'esportazione (senza evidenziazioni)
      Public Property Esportazione As Boolean = False
   End Class

   ''' <summary>
   ''' Opzioni dell'esportazione DXF.
   ''' </summary>
   Public Class OpzEsportaDxf
      '  esporta i riempimenti come HATCH (altrimenti solo i contorni)
      Public Property EsportaRetini As Boolean = True
      '  esporta i testi
      Public Property EsportaTesti As Boolean = True
      '  numero di segmenti con cui si approssimano gli archi nelle polilinee
      Public Property SegmentiArco As Integer = 36
   End Class

End Class
