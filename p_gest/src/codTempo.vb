Namespace gest

    ''' <summary>
    ''' STAND-IN for the maker's time-limited password protection (its check and its launch
    ''' token), which is not part of this repository. It makes no token and lets nothing pass:
    ''' the check always refuses.
    ''' </summary>
    Public Module codTempo

        ''' <summary>Password check of program codice at the given release: always 0 (refused).</summary>
        Public Function idt_controllo_(ByVal release As Integer, ByVal codice As Integer, ByVal DatiCnd As String) As Integer
            Return 0
        End Function

        ''' <summary>Token (IDT) for a module to be launched: none is made, so it is empty.</summary>
        Public Function idt_tempo_(ByVal release As Integer) As String
            Return ""
        End Function

    End Module

End Namespace
