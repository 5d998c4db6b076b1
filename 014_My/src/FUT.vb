''' <summary>
''' Funzioni operative del pilastro avviate con attivaFunzioneOperativaPr (valori di
''' funattOperativaPr).
''' </summary>
Public Enum FUT
    infoDuttil_ft = 14 'info sul calcolo della duttilita' in zona critica
End Enum
