Imports p_leggi3D
''' <summary>
''' Variabili globali del programma: riga di comando, parametri di compilazione, stato dei click e
''' struttura letta dal 3D (struttur.str) con i dati del rischio sismico.
''' </summary>
Module RS1_02_Module1

    Public parprote As Integer
    Public pardebug As Integer

    Public DatiCnd As String

    Public RS1_34_disattivaclick As Integer = 1

    'struttura 3D
    Public RS1_32_str3d As New LegStr

End Module
