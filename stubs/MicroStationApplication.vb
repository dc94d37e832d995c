Imports System.Runtime.InteropServices

''' <summary>
''' Plain stand-in for a running MicroStation, so that MainForm's calls run off Windows: its key-in
''' queue writes each key-in to standard output.
''' </summary>
<ProgId("MicrostationDGN.Application")>
Public Class MicroStationApplication

    Public ReadOnly Property Caption As String = "MicroStation"

    Public ReadOnly Property CadInputQueue As New CadInputQueue

End Class

Public Class CadInputQueue

    Public Sub SendKeyin(ByVal keyin As String)
        Console.WriteLine(keyin)
    End Sub

End Class
