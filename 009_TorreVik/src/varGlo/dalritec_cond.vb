' Holds RELEASE_CORRENTE, the string "19", visible throughout the assembly.
Namespace varGlo
Module dalritec_cond
    Friend Const RELEASE_CORRENTE As String = "19"
End Module
End Namespace
