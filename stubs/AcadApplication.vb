Imports System.IO
Imports System.Runtime.InteropServices

''' <summary>
''' Plain stand-in for a running AutoCAD, so that MainForm's calls run off Windows: an open drawing
''' with three line types, LoadDVB that fails when no file is there, as AutoCAD does (it opens the
''' file, since Mono's File.Exists misses relative paths written with "\"), and RunMacro,
''' which reports the macro and the DVB file it came from on standard output.
''' </summary>
<ProgId("AutoCAD.Application")>
Public Class AcadApplication

    Private loadedDVB As String

    Public ReadOnly Property Caption As String = "AutoCAD"

    Public ReadOnly Property ActiveDocument As New AcadDocument

    Public Sub LoadDVB(ByVal path As String)
        File.OpenRead(path).Dispose()
        loadedDVB = path
    End Sub

    Public Sub RunMacro(ByVal name As String)
        Console.WriteLine("RunMacro " & name & " from " & loadedDVB)
    End Sub

End Class

Public Class AcadDocument

    Public ReadOnly Property Linetypes As New List(Of AcadLinetype) From {
        New AcadLinetype With {.Name = "ByBlock"},
        New AcadLinetype With {.Name = "ByLayer"},
        New AcadLinetype With {.Name = "Continuous"}}

End Class

Public Class AcadLinetype

    Public Property Name As String

End Class
