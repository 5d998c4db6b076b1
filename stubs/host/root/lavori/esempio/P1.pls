file_pilastro
ID_Elemento = 1
dataSalvataggio = 2026_01_10_09_00
Nome_Relazione = P1.txt
RD_CLS_fck = 250
RD_CLS_Descrizione_classe = C25/30
