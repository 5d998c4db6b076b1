'
'  Tipi di trappola (aggancio del puntatore) del disegno
'
Public Enum CadTipoTrappola
   EleNodi
   ElePuntiMedi
   EleVicino
   EleIntersezione
   ElePerpendicolare
   Griglia
   GrigliaIntEle
   GrigliaIntCos
   GrigliaIntPro
   Ortogonale
   OrtogonaleIntEle
   OrtogonaleIntGri
   CosNodi
   CosVicino
   CosIntersezione
   CosPerpendicolare
   ProIntersezione
   ProPerpendicolare
   '  altri nomi con cui i programmi chiamano gli stessi valori
   VerticeVicino = EleNodi
End Enum
