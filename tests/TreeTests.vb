''' <summary>Tree selection (TreeView1_AfterSelect) and the File menu.</summary>
Public Class TreeTests

    Private Shared Sub PutPicture(ByVal name As String)
        ' StartProgram deletes the PIC folder, so each test begins with no pictures and only those
        ' put here exist.
        IO.Directory.CreateDirectory(IO.Path.Combine(AppPath, "PIC"))
        ' A 2x2 JPEG is enough for the PictureBox to load a real image from the file.
        Using picture As New Bitmap(2, 2)
            picture.Save(IO.Path.Combine(AppPath, "PIC", name), Imaging.ImageFormat.Jpeg)
        End Using
    End Sub

    Private Shared Sub AssertPlaceholder()
        ' The placeholder state: no ImageLocation, the InitialImage shown, and CenterImage instead
        ' of Zoom.
        Assert.Null(Main.PictureBox1.ImageLocation)
        Assert.Same(Main.PictureBox1.InitialImage, Main.PictureBox1.Image)
        Assert.Equal(PictureBoxSizeMode.CenterImage, Main.PictureBox1.SizeMode)
    End Sub

    Private Shared Sub AssertPicture(ByVal name As String)
        ' The location is built with "\" separators, so the expected path is joined the same way.
        Assert.Equal(AppPath & "\PIC\" & name, Main.PictureBox1.ImageLocation)
        Assert.Equal(PictureBoxSizeMode.Zoom, Main.PictureBox1.SizeMode)
    End Sub

    ''' <summary>
    ''' Selects the node as a click does, waits until the picture that it asked for has loaded, since
    ''' Mono's PictureBox starts no second load while one runs, then runs check.
    ''' </summary>
    Private Shared Sub Choose(ByVal node As Func(Of TreeNode), ByVal check As Action)
        ' The event is set by the LoadCompleted handler on the form thread; the wait happens on
        ' the test thread outside Messages, because waiting inside would block the thread that has
        ' to raise the event.
        Dim loaded As New Threading.ManualResetEventSlim(False)
        Dim onLoaded As ComponentModel.AsyncCompletedEventHandler = Sub(sender, e) loaded.Set()
        Messages(Sub()
                     AddHandler Main.PictureBox1.LoadCompleted, onLoaded
                     Main.TreeView1.SelectedNode = node()
                     ' With no ImageLocation no load starts and LoadCompleted never fires, so the
                     ' event is set at once to avoid waiting the full timeout.
                     If Main.PictureBox1.ImageLocation Is Nothing Then loaded.Set()
                 End Sub)
        ' After 10 seconds Wait gives up and check still runs, so a load that never completes
        ' shows as a failing assert.
        loaded.Wait(10000)
        Messages(Sub()
                     ' Removing the handler keeps earlier handlers from piling up on the
                     ' PictureBox across calls.
                     RemoveHandler Main.PictureBox1.LoadCompleted, onLoaded
                     check()
                 End Sub)
    End Sub

    <Fact>
    Sub SelectingANodeShowsItsPictureAndText()
        StartProgram()
        PutPicture("b_GA_1.jpg")
        Dim top = Function() Main.TreeView1.Nodes(0)
        Dim part = Function() top().Nodes(0).Nodes(0).Nodes(0)
        ' The level-one group shows the picture named in its tooltip, b_GA_1.jpg, and Label2 reads
        ' "<>".
        Choose(Function() top().Nodes(0), Sub()
                                             AssertPicture("b_GA_1.jpg")
                                             Assert.Equal("<>", Main.Label2.Text)
                                         End Sub)
        ' The top node has no picture name, so the placeholder returns after a picture was shown.
        Choose(top, AddressOf AssertPlaceholder)
        ' With no picture file for the part or its family, the part falls back to its group's
        ' picture, and Label2 joins family and size with " - ".
        Choose(part, Sub()
                         AssertPicture("b_GA_1.jpg")
                         Assert.Equal("Anschlussgehäuse - DN 50", Main.Label2.Text)
                     End Sub)
        ' The second group's picture file does not exist, so the placeholder is shown.
        Choose(Function() top().Nodes(1), AddressOf AssertPlaceholder)
        PutPicture("b_GA_1_10.jpg")
        ' Once the family's own picture exists, the part shows it instead of the group's.
        Choose(part, Sub() AssertPicture("b_GA_1_10.jpg"))
        ' For the family node Label2 shows only the family text.
        Choose(Function() part().Parent, Sub() Assert.Equal("Anschlussgehäuse", Main.Label2.Text))
    End Sub

    <Fact>
    Sub FileCloseEmptiesTheTreeAndThePathBox()
        StartProgram()
        Messages(Sub()
                     Main.CloseToolStripMenuItem.PerformClick()
                     Assert.Equal(0, Main.TreeView1.Nodes.Count)
                     Assert.Equal("", Main.ToolStripTextBox1.Text)
                 End Sub)
    End Sub

    <Fact>
    Sub FileOpenLoadsTheChosenCatalogueAndSurvivesFilesWithoutTopEntry()
        StartProgram()
        ' GetFullPath resolves against the working folder that StartFormThread created for this
        ' test process.
        Dim withoutTop = IO.Path.GetFullPath("without-top.xml")
        ' An e100 line with no top entry before it is expected to end in a box starting with
        ' "Fehler: ".
        IO.File.WriteAllText(withoutTop, "<e100 ID=""GA.1"">;1;0;Gehäuse;" & vbCrLf)
        FileToOpen = withoutTop
        ' The file dialog's own title is collected first, so the error is checked as the last
        ' text.
        Assert.StartsWith("Fehler: ", Messages(Sub() Main.OpenToolStripMenuItem.PerformClick()).Last())
        IO.File.WriteAllText(withoutTop, "")
        FileToOpen = withoutTop
        ' An empty file raises no error beyond the dialog's "Open" title and leaves the tree with
        ' no nodes.
        Assert.Equal({"Open"}, Messages(Sub() Main.OpenToolStripMenuItem.PerformClick()))
        Messages(Sub() Assert.Equal(0, Main.TreeView1.Nodes.Count))
        Dim catalogue = IO.Path.Combine(AppPath, "CAD", "CAD_DATABASE.xml")
        ' CloseDialogs resets FileToOpen to Nothing after each use, so it is set again before
        ' every Open.
        FileToOpen = catalogue
        Assert.Equal({"Open"}, Messages(Sub() Main.OpenToolStripMenuItem.PerformClick()))
        Messages(Sub()
                     Assert.Equal(catalogue, Main.ToolStripTextBox1.Text)
                     Assert.Same(Main.TreeView1.Nodes(0), Main.TreeView1.SelectedNode)
                     ' Only a tree whose update ended shows the nodes.
                     Assert.True(Main.TreeView1.Nodes(0).Nodes(1).IsVisible)
                 End Sub)
    End Sub

    <Fact>
    Sub FileOpenCancelledSaysSoAndKeepsTheTree()
        StartProgram()
        ' FileToOpen is Nothing here, so CloseDialogs cancels the dialog; the last box reports the
        ' cancel and the tree keeps its single top node.
        Assert.Equal("Kein XML-File gewählt ! ", Messages(Sub() Main.OpenToolStripMenuItem.PerformClick()).Last())
        Messages(Sub() Assert.Equal(1, Main.TreeView1.Nodes.Count))
    End Sub

    <Fact>
    Sub FileCancelAndExitCloseTheMainWindow()
        ' Both the menu's Cancel item and the cmdStop button are expected to close and dispose the
        ' main window.
        For Each clickClose As Action(Of MainForm) In {Sub(window As MainForm) window.CancelToolStripMenuItem.PerformClick(),
                                                       Sub(window As MainForm) window.cmdStop.PerformClick()}
            StartProgram()
            Messages(Sub()
                         ' The window is kept in a local, because reading Main after the close
                         ' would hand back a new default instance instead of the disposed one.
                         Dim window = Main
                         clickClose(window)
                         Assert.True(window.IsDisposed)
                     End Sub)
        Next
    End Sub

End Class
