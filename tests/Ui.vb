Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the tests' form work on one thread with a message loop, as the program runs it, in a
''' working folder of its own that holds C:\Temp. Every modal box or dialog that the code opens
''' there is closed, and its text handed back.
''' </summary>
Module Ui

    Public Const SelectionFile As String = "C:/Temp/TelrovoSelection.txt"
    ''' <summary>The copy of the AutoCAD macro that the code looks for in its lowercase c:\Temp.</summary>
    Public Const TempDvbCopy As String = "c:/Temp/TelrovoAcadImport_64.dvb"
    Public ReadOnly AppPath As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)
    ''' <summary>What the code, the CAD stand-ins included, wrote to standard output in the last Messages call.</summary>
    Public Output As String
    ''' <summary>The file that the next file dialog opens; while it is Nothing, a file dialog is cancelled.</summary>
    Public FileToOpen As String

    Private invoker As Control
    Private shown As New List(Of String)

    ReadOnly Property Main As MainForm
        Get
            Return Global.MisaVio.My.MyProject.Forms.MainForm
        End Get
    End Property

    ReadOnly Property Settings As frmSettings
        Get
            Return Global.MisaVio.My.MyProject.Forms.frmSettings
        End Get
    End Property

    ''' <summary>Runs action on the form thread and returns the texts of the dialogs it opened.</summary>
    Function Messages(ByVal action As Action) As List(Of String)
        If invoker Is Nothing Then
            StartFormThread()
        End If
        Dim console = System.Console.Out
        Dim written As New IO.StringWriter
        shown = New List(Of String)
        System.Console.SetOut(written)
        Try
            invoker.Invoke(action)
        Finally
            System.Console.SetOut(console)
            Output = written.ToString()
        End Try
        Return shown
    End Function

    ''' <summary>
    ''' Closes the program's forms, removes what earlier tests left beside it, in C:\Temp and in c:\Temp,
    ''' no CAD program runs, and the main form starts as the program starts it. Returns the start's messages.
    ''' </summary>
    Function StartProgram() As List(Of String)
        Environment.SetEnvironmentVariable("RUNNING_PROGIDS", Nothing)
        IO.File.Delete(SelectionFile)
        IO.File.Delete(TempDvbCopy)
        For Each folder In {"PIC", "DWF"}
            If IO.Directory.Exists(IO.Path.Combine(AppPath, folder)) Then
                IO.Directory.Delete(IO.Path.Combine(AppPath, folder), True)
            End If
        Next
        For Each leftover In IO.Directory.GetFiles(AppPath, "*.dwf").Concat(IO.Directory.GetFiles(AppPath, "*.dvb"))
            IO.File.Delete(leftover)
        Next
        Return Messages(Sub()
                            With Global.MisaVio.My.MyProject.Forms
                                .MainForm = Nothing
                                .frmSettings = Nothing
                                .frmHelp = Nothing
                                .frmHilfe = Nothing
                                .MainForm.Show()
                            End With
                        End Sub)
    End Function

    ''' <summary>Writes an empty file at a path below the program's folder, given with "/".</summary>
    Sub PutBesideProgram(ByVal relativePath As String)
        Dim path = IO.Path.Combine(AppPath, relativePath)
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(path))
        IO.File.WriteAllText(path, "")
    End Sub

    Private Sub StartFormThread()
        Environment.CurrentDirectory = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "MisaVio.Tests." & Process.GetCurrentProcess().Id)).FullName
        IO.Directory.CreateDirectory("C:/Temp")
        IO.Directory.CreateDirectory("c:/Temp")
        Dim ready As New ManualResetEvent(False)
        Dim formThread As New Thread(
            Sub()
                invoker = New Control()
                invoker.CreateControl()
                Dim closer As New Windows.Forms.Timer With {.Interval = 50, .Enabled = True}
                AddHandler closer.Tick, AddressOf CloseDialogs
                ready.Set()
                Application.Run()
            End Sub)
        formThread.SetApartmentState(ApartmentState.STA)
        formThread.IsBackground = True
        formThread.Start()
        ready.WaitOne()
    End Sub

    Private Sub CloseDialogs(ByVal sender As Object, ByVal e As EventArgs)
        For Each dialog In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList()
            Dim text = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            shown.Add(If(text Is Nothing, dialog.Text, CStr(text.GetValue(dialog))))
            Dim openButton = dialog.Controls.OfType(Of Button)().FirstOrDefault(Function(button) button.Text = "Open")
            If FileToOpen IsNot Nothing AndAlso openButton IsNot Nothing Then
                dialog.Controls.OfType(Of ComboBox)().First(Function(box) box.DropDownStyle = ComboBoxStyle.DropDown).Text = FileToOpen
                FileToOpen = Nothing
                openButton.PerformClick()
            Else
                dialog.Close()
            End If
        Next
    End Sub

End Module
