Namespace varGlo
''' <summary>
''' Holds the current release number as a string constant, Friend so it is visible only inside this
''' assembly; keep it in step with the build number in the note below.
''' </summary>
Module dalritec_cond
    '
    'NOTA: in settings-fenberio imposta la opzione di creazione app.config
    '      impostazione : creazione di app.config -> no
    '
    '    note  :
    '
    '           final.build=18        --> perchè ad ogni build da studio xxx+1 l'assembly viene incrementato di 1 in automatico
    '                                  quindi è inutile modificare il file "versione"  presente dentro DORRIMEX, devo fare build da
    '                                  studio al termine di ogni ...0-...9 variazione
    '           ...export.fenberio\18  --> la versione che vai a settare deve essere quella che hai scritto sopra nel file versione - piu 1
    '                                  perchè alla fine il programma che vado usare per copiare i file nella cartella, lo copio dalla
    '                                  build successiva
    '
    Friend Const RELEASE_CORRENTE As String = "18" 'non sottovalutare l'importanza di questa costante
End Module
End Namespace
