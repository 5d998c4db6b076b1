Friend Module DimensGlobali_cond
    '' Numero dei nodi
    Public Const GLO_NODI3D = 10000
    '' Numero delle aste
    Public Const GLO_ASTE3D = 10000
End Module
