''' <summary>The Sprache menu's languages and the Hilfe menu's two help windows.</summary>
Public Class LanguageAndHelpTests

    ''' <summary>
    ''' Clicks the language's menu item, checks the labels of the main and settings forms, and returns
    ''' the messages of placing the top node, which is no part.
    ''' </summary>
    Private Shared Function SwitchLanguage(ByVal languageItem As Func(Of ToolStripMenuItem), ByVal mainLabels As String(), ByVal settingsLabels As String()) As List(Of String)
        ' Messages runs the lambda on the form thread and returns the texts of the modal boxes
        ' closed while it ran, so the label checks and the click happen on the thread that owns
        ' the forms. Selecting Nodes(0), the top node, and clicking cmd3D is expected to raise
        ' only the "no unique part" box, whose wording shows which language the placement code now
        ' uses.
        Return Messages(Sub()
                            languageItem().PerformClick()
                            Assert.Equal(mainLabels, {Main.ToolStripMenuItem1.Text, Main.FileToolStripMenuItem.Text, Main.HelpToolStripMenuItem.Text, Main.cmdSettings.Text, Main.GroupBox1.Text})
                            Assert.Equal(settingsLabels, {Settings.Text, Settings.Label1.Text, Settings.cmdSearchViewer.Text})
                            Main.TreeView1.SelectedNode = Main.TreeView1.Nodes(0)
                            Main.cmd3D.PerformClick()
                        End Sub)
    End Function

    <Fact>
    Sub EnglishRelabelsTheFormsAndMessagesAndDeutschTurnsThemBack()
        ' English runs first and Deutsch second, so the second call proves that the German labels
        ' and message come back after a switch, not only after a fresh start.
        StartProgram()
        Assert.Equal({"Attention: no unique part selected !" & vbCr & vbCr & "You must select a node of the lowest level of the tree (dimensions) !"},
                     SwitchLanguage(Function() Main.EnglishToolStripMenuItem,
                                    {"Language", "File", "Help", "Settings", "Export geometry"},
                                    {"Settings", "Textheight for block attributes", "browse"}))
        Assert.Equal({"Achtung:  es wurde kein eindeutiges Teil ausgewählt !" & vbCr & vbCr & "Dazu muß im Baum immer ein Knoten der untersten Ebene (Abmessungen) gewählt werden !"},
                     SwitchLanguage(Function() Main.DeutschToolStripMenuItem,
                                    {"Sprache", "Datei", "Hilfe", "Einstellungen", "Geometrie exportieren"},
                                    {"Allgemeine Einstellungen", "Texthöhe für Blockattribute", "suchen"}))
    End Sub

    <Fact>
    Sub HelpShowsTheHelpWindowOfTheLanguageAndOkHidesIt()
        StartProgram()
        Messages(Sub()
                     ' frmHilfe and frmHelp are two separate default form instances: the asserts
                     ' show that Help opens frmHilfe while German is active and frmHelp once
                     ' English has been chosen.
                     Dim hilfe = Global.MisaVio.My.MyProject.Forms.frmHilfe
                     Main.HelpToolStripMenuItem.PerformClick()
                     Assert.True(hilfe.Visible)
                     Assert.Equal("MisaVio V1.0.1, (c) Telrovo Komponenten, Juli 2013", hilfe.lstHelp.Items(1))
                     ' The row count is kept so that showing the window a second time can be
                     ' checked not to append the help lines again.
                     Dim rows = hilfe.lstHelp.Items.Count
                     ' Button1 only hides the window, so the same default instance is shown again
                     ' by the next Help click and keeps its list.
                     hilfe.Button1.PerformClick()
                     Assert.False(hilfe.Visible)
                     Main.HelpToolStripMenuItem.PerformClick()
                     Assert.True(hilfe.Visible)
                     Assert.Equal(rows, hilfe.lstHelp.Items.Count)

                     Dim help = Global.MisaVio.My.MyProject.Forms.frmHelp
                     Main.EnglishToolStripMenuItem.PerformClick()
                     Main.HelpToolStripMenuItem.PerformClick()
                     Assert.True(help.Visible)
                     ' In the English window the first line sits at item 0, in the German one at
                     ' item 1, and its blanks are part of the expected text, so the match is
                     ' exact.
                     Assert.Equal("MisaVio V1.0.1, (c) Telrovo Komponenten,  July 2013 ", help.lstHelp.Items(0))
                     help.Button1.PerformClick()
                     Assert.False(help.Visible)
                 End Sub)
    End Sub

End Class
