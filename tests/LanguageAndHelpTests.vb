''' <summary>The Sprache menu's languages and the Hilfe menu's two help windows.</summary>
Public Class LanguageAndHelpTests

    Private Shared Sub SelectTopNodeAndPlace()
        Main.TreeView1.SelectedNode = Main.TreeView1.Nodes(0)
        Main.cmd3D.PerformClick()
    End Sub

    <Fact>
    Sub EnglishRelabelsTheFormsAndMessagesAndDeutschTurnsThemBack()
        StartProgram()
        Assert.Equal({"Attention: no unique part selected !" & vbCr & vbCr & "You must select a node of the lowest level of the tree (dimensions) !"},
                     Messages(Sub()
                                  Main.EnglishToolStripMenuItem.PerformClick()
                                  Assert.Equal({"Language", "File", "Help", "Settings", "Export geometry"},
                                               {Main.ToolStripMenuItem1.Text, Main.FileToolStripMenuItem.Text, Main.HelpToolStripMenuItem.Text, Main.cmdSettings.Text, Main.GroupBox1.Text})
                                  Assert.Equal({"Settings", "Textheight for block attributes", "browse"},
                                               {Settings.Text, Settings.Label1.Text, Settings.cmdSearchViewer.Text})
                                  SelectTopNodeAndPlace()
                              End Sub))
        Assert.Equal({"Achtung:  es wurde kein eindeutiges Teil ausgewählt !" & vbCr & vbCr & "Dazu muß im Baum immer ein Knoten der untersten Ebene (Abmessungen) gewählt werden !"},
                     Messages(Sub()
                                  Main.DeutschToolStripMenuItem.PerformClick()
                                  Assert.Equal({"Sprache", "Datei", "Hilfe", "Einstellungen", "Geometrie exportieren"},
                                               {Main.ToolStripMenuItem1.Text, Main.FileToolStripMenuItem.Text, Main.HelpToolStripMenuItem.Text, Main.cmdSettings.Text, Main.GroupBox1.Text})
                                  Assert.Equal({"Allgemeine Einstellungen", "Texthöhe für Blockattribute", "suchen"},
                                               {Settings.Text, Settings.Label1.Text, Settings.cmdSearchViewer.Text})
                                  SelectTopNodeAndPlace()
                              End Sub))
    End Sub

    <Fact>
    Sub HelpShowsTheHelpWindowOfTheLanguageAndOkHidesIt()
        StartProgram()
        Messages(Sub()
                     Dim hilfe = Global.MisaVio.My.MyProject.Forms.frmHilfe
                     Main.HelpToolStripMenuItem.PerformClick()
                     Assert.True(hilfe.Visible)
                     Assert.Equal("MisaVio V1.0.1, (c) Telrovo Komponenten, Juli 2013", hilfe.lstHelp.Items(1))
                     Dim rows = hilfe.lstHelp.Items.Count
                     hilfe.Button1.PerformClick()
                     Assert.False(hilfe.Visible)
                     Main.HelpToolStripMenuItem.PerformClick()
                     Assert.True(hilfe.Visible)
                     Assert.Equal(rows, hilfe.lstHelp.Items.Count)

                     Dim help = Global.MisaVio.My.MyProject.Forms.frmHelp
                     Main.EnglishToolStripMenuItem.PerformClick()
                     Main.HelpToolStripMenuItem.PerformClick()
                     Assert.True(help.Visible)
                     Assert.Equal("MisaVio V1.0.1, (c) Telrovo Komponenten,  July 2013 ", help.lstHelp.Items(0))
                     help.Button1.PerformClick()
                     Assert.False(help.Visible)
                 End Sub)
    End Sub

End Class
