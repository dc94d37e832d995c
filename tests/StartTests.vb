''' <summary>The start: MainForm, loaded as the program loads it, reads the catalogue it finds.</summary>
Public Class StartTests

    ' The test host's own command line reaches MainForm_Load as the catalogue parameter.
    Private ReadOnly hostParameterMessage As String = "XML-File in Parameter1 not found: " & Command()

    <Fact>
    Sub StartFillsTheTreeFromTheCatalogueBesideTheProgram()
        ' Held open here for reading only, the catalogue can be read but not written, as a
        ' write-protected one.
        Using reader As New IO.FileStream(IO.Path.Combine(AppPath, "CAD", "CAD_DATABASE.xml"), IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
            Assert.Equal({hostParameterMessage}, StartProgram())
        End Using
        Messages(Sub()
                     ' A second e100 restarts its e110 children and a second e110 its e700 children;
                     ' dots in an ID become "_"; the umlauts come from the code page 1252 file.
                     Assert.Equal(
                         "Telrovo-Komponenten|" & vbCrLf &
                         "  Gehäuse|b_GA_1.jpg" & vbCrLf &
                         "    Anschlussgehäuse|b_GA_1_10.jpg" & vbCrLf &
                         "      DN 50|GAK_050|menu" & vbCrLf &
                         "      DN 80|GAK_080|menu" & vbCrLf &
                         "    Flanschgehäuse|b_GA_1_20.jpg" & vbCrLf &
                         "      DN 100|GAF_100|menu" & vbCrLf &
                         "  Klappen|b_KL_2.jpg" & vbCrLf &
                         "    Rückschlagklappen|b_KL_2_10.jpg" & vbCrLf &
                         "      DN 50|RSK_050|menu" & vbCrLf &
                         "      DN 65|RSK_065|menu" & vbCrLf,
                         Outline(Main.TreeView1.Nodes))
                     Assert.True(Main.TreeView1.Nodes(0).IsExpanded)
                     Assert.Same(Main.TreeView1.Nodes(0), Main.TreeView1.SelectedNode)
                     Assert.Equal(AppPath & "\CAD\CAD_DATABASE.xml", Main.ToolStripTextBox1.Text)
                 End Sub)
    End Sub

    <Fact>
    Sub StartWithoutCatalogueSaysSoAndLeavesTheTreeEmpty()
        Dim catalogueFolder = IO.Path.Combine(AppPath, "CAD")
        IO.Directory.Move(catalogueFolder, catalogueFolder & ".away")
        Try
            Assert.Equal({hostParameterMessage, "XML-File CAD_DATABASE.XML not found !"}, StartProgram())
            Messages(Sub() Assert.Equal(0, Main.TreeView1.Nodes.Count))
        Finally
            IO.Directory.Move(catalogueFolder & ".away", catalogueFolder)
        End Try
    End Sub

    Private Shared Function Outline(ByVal nodes As TreeNodeCollection) As String
        Dim lines As New Text.StringBuilder
        For Each node As TreeNode In nodes
            lines.Append(New String(" "c, node.Level * 2) & node.Text & "|" & node.ToolTipText)
            lines.Append(If(node.ContextMenuStrip Is Main.ContextMenuStrip1, "|menu", "") & vbCrLf)
            lines.Append(Outline(node.Nodes))
        Next
        Return lines.ToString()
    End Function

End Class
