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
End Enum
