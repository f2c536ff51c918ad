''' <summary>
''' Declares one parameterless procedure with an empty body, so calling it performs no work.
''' </summary>
Module PryOld
    Sub PryoutOld()

    End Sub

End Module
