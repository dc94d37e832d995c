''' <summary>The Viewer button (Button1_Click) starts the viewer from the settings with the node's DWF file.</summary>
Public Class ViewerTests

    ''' <summary>
    ''' Resolved in the per-process working folder, so tests of different runs do not share the
    ''' file.
    ''' </summary>
    Private ReadOnly viewerOutput As String = IO.Path.GetFullPath("viewer.out")

    ''' <summary>Names a viewer, a script that writes the file it was given, in the settings form.</summary>
    Private Function SetViewer() As String
        Dim viewer = IO.Path.GetFullPath("viewer.sh")
        ' The script writes its first argument to viewerOutput, so the test sees exactly the path
        ' the viewer was started with; it needs /bin/sh and the execute bit set by chmod.
        IO.File.WriteAllText(viewer, "#!/bin/sh" & vbLf & "echo ""$1"" > " & viewerOutput & vbLf)
        Process.Start("chmod", "+x " & viewer).WaitForExit()
        ' Deleted so that an output left by an earlier test cannot pass for this one.
        IO.File.Delete(viewerOutput)
        Messages(Sub() Settings.txtViewer.Text = viewer)
        Return viewer
    End Function

    ''' <summary>Clicks Viewer for the node and returns the file that the viewer was started with.</summary>
    Private Function ViewedFile(ByVal node As Func(Of TreeNode)) As String
        ' Deleted before every click, so only the file written by this start is read.
        IO.File.Delete(viewerOutput)
        Assert.Empty(Messages(Sub()
                                  Main.TreeView1.SelectedNode = node()
                                  Main.Button1.PerformClick()
                              End Sub))
        Dim waited = Stopwatch.StartNew()
        ' The viewer runs as its own process, so the file is polled every 50 ms for up to 10
        ' seconds, until it exists and is no longer empty, since it can be created before echo
        ' writes its line.
        While (Not IO.File.Exists(viewerOutput) OrElse IO.File.ReadAllText(viewerOutput) = "") AndAlso waited.ElapsedMilliseconds < 10000
            Threading.Thread.Sleep(50)
        End While
        ' TrimEnd drops the line end that echo appends.
        Return IO.File.ReadAllText(viewerOutput).TrimEnd()
    End Function

    Private Shared Function Part() As TreeNode
        Return Main.TreeView1.Nodes(0).Nodes(0).Nodes(0).Nodes(0)
    End Function

    <Fact>
    Sub ViewerOpensThePartsDwfFile()
        StartProgram()
        SetViewer()
        PutBesideProgram("DWF/GAK_050.dwf")
        Assert.Equal(AppPath & "/DWF/GAK_050.dwf", ViewedFile(AddressOf Part))
        ' Starting the viewer leaves the main window visible.
        Messages(Sub() Assert.True(Main.Visible))
        ' Installed in a folder whose name has a blank, the viewer still gets the whole path.
        Dim programFolder = IO.Path.GetFullPath("Telrovo CAD")
        IO.Directory.CreateDirectory(programFolder & "/DWF")
        IO.File.WriteAllText(programFolder & "/DWF/GAK_050.dwf", "")
        ' strAppPath is the folder the viewer lookup starts from; one with a blank checks that the
        ' whole path reaches the script as its single first argument.
        Messages(Sub() Main.strAppPath = programFolder)
        Assert.Equal(programFolder & "/DWF/GAK_050.dwf", ViewedFile(AddressOf Part))
    End Sub

    <Fact>
    Sub ViewerSearchesDwfFolderThenProgramFolderForThePartThenItsParent()
        StartProgram()
        SetViewer()
        PutBesideProgram("DWF/Anschlussgehäuse.dwf")
        PutBesideProgram("GAK_050.dwf")
        PutBesideProgram("Anschlussgehäuse.dwf")
        ' DWF/GAK_050.dwf is missing, so the family's file in the DWF folder wins over both files
        ' beside the program; each delete below exposes the next one in that order.
        Assert.Equal(AppPath & "/DWF/Anschlussgehäuse.dwf", ViewedFile(AddressOf Part))
        IO.File.Delete(IO.Path.Combine(AppPath, "DWF/Anschlussgehäuse.dwf"))
        Assert.Equal(AppPath & "/GAK_050.dwf", ViewedFile(AddressOf Part))
        IO.File.Delete(IO.Path.Combine(AppPath, "GAK_050.dwf"))
        Assert.Equal(AppPath & "/Anschlussgehäuse.dwf", ViewedFile(AddressOf Part))
    End Sub

    <Fact>
    Sub ViewerOpensALevelTwoNodeByItsPictureName()
        StartProgram()
        SetViewer()
        PutBesideProgram("DWF/b_GA_1_10_jpg.dwf")
        ' The level-two node's picture name, b_GA_1_10.jpg, is expected with its dot turned into
        ' "_" as the DWF file name.
        Assert.Equal(AppPath & "/DWF/b_GA_1_10_jpg.dwf", ViewedFile(Function() Part().Parent))
    End Sub

    <Fact>
    Sub ViewerReportsAMissingViewerAMissingDwfFileAndNoPart()
        StartProgram()
        Assert.Equal({"Viewer-Programm nicht gefunden !" & vbCr & vbCr & "Bitte unter EINSTELLUNGEN den Viewer-Pfad eintragen !"},
                     Messages(Sub()
                                  ' A viewer path that does not exist gives the viewer-not-found
                                  ' box before any DWF file is looked for.
                                  Settings.txtViewer.Text = IO.Path.GetFullPath("no-viewer")
                                  Main.TreeView1.SelectedNode = Part()
                                  Main.Button1.PerformClick()
                              End Sub))
        SetViewer()
        ' With the viewer present but no DWF file, the box names the last path it ends with, and
        ' the viewer is never started, so no output file appears.
        Assert.Equal({"Kein DWF-File gefunden ! c:\temp\dummy.dwf"}, Messages(Sub() Main.Button1.PerformClick()))
        Assert.False(IO.File.Exists(viewerOutput))
        Const NoPart = "Achtung:  es wurde kein eindeutiges Teil im Baum ausgewählt !"
        ' The top node and, after Close, an empty tree both count as no part and give the same
        ' box.
        Assert.Equal({NoPart}, Messages(Sub()
                                            Main.TreeView1.SelectedNode = Main.TreeView1.Nodes(0)
                                            Main.Button1.PerformClick()
                                        End Sub))
        Assert.Equal({NoPart}, Messages(Sub()
                                            Main.CloseToolStripMenuItem.PerformClick()
                                            Main.Button1.PerformClick()
                                        End Sub))
    End Sub

End Class
