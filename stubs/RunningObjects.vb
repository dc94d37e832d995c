''' <summary>
''' Stand-in for Visual Basic's GetObject off Windows, where there is no running-object table: the
''' ProgIds listed in the environment variable RUNNING_PROGIDS (separated by ";") count as running
''' programs. For one of them it returns what CreateObject returns, for any other it raises error
''' 429 as the runtime does.
''' </summary>
Module RunningObjects

    Public Function GetObject(Optional PathName As String = Nothing, Optional [Class] As String = Nothing) As Object
        If Array.IndexOf(Split(Environ("RUNNING_PROGIDS"), ";"), [Class]) < 0 Then
            Err.Raise(429)
        End If
        Return CreateObject([Class])
    End Function

End Module
