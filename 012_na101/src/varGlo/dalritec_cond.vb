' Holds the current release identifier as a global string constant.
Namespace varGlo
Module dalritec_cond
    Friend Const RELEASE_CORRENTE As String = "18"
End Module
End Namespace
