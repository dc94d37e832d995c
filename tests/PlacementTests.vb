''' <summary>
''' The placement buttons and Place Part write the selection file and have the running CAD program,
''' a stand-in here, run the import macro.
''' </summary>
Public Class PlacementTests

    ''' <summary>With the programs in runningProgIds running, selects a part and runs clickPlacement, and returns the messages.</summary>
    Private Shared Function Place(ByVal runningProgIds As String, ByVal clickPlacement As Action) As List(Of String)
        ' RunningObjects.GetObject reads this variable on each call and treats only the ProgIds
        ' listed in it, split at ";", as running; with Nothing no ProgId matches and GetObject
        ' raises error 429.
        Environment.SetEnvironmentVariable("RUNNING_PROGIDS", runningProgIds)
        Return Messages(Sub()
                            ' Four levels down is the lowest one, a single size such as "DN 50" of
                            ' the first family, block GAK_050; only nodes of this level count as a
                            ' part for the placement buttons.
                            Main.TreeView1.SelectedNode = Main.TreeView1.Nodes(0).Nodes(0).Nodes(0).Nodes(0)
                            clickPlacement()
                        End Sub)
    End Function

    Private Shared Function SelectionFileLines() As String()
        ' The selection file is read as code page 1252, so its umlauts, as in "Anschlussgehäuse",
        ' compare equal to the expected strings.
        Return IO.File.ReadAllLines(SelectionFile, Text.Encoding.GetEncoding(1252))
    End Function

    <Fact>
    Sub PlacingAViewWithAutoCadWritesTheSelectionAndRunsTheMacro()
        StartProgram()
        ' AcadApplication.LoadDVB opens the path and throws when the file is missing, so the macro
        ' file has to exist beside the program before RunMacro can be reached.
        PutBesideProgram("TelrovoAcadImport_64.dvb")
        Assert.Empty(Place("AutoCAD.Application", Sub()
                                                      ' Each settings control set here shows up as a line
                                                      ' of the selection file below: txtHoehe as
                                                      ' AtrHeight, txtLayerAtr as LayerAtribute, txtLayerU
                                                      ' as LayerInvisible2D because rbLayer is chosen,
                                                      ' chkExport as BlockExport and txtViewer as Viewer.
                                                      Settings.txtHoehe.Text = "45"
                                                      Settings.CheckBox1.Checked = True
                                                      Settings.txtLayerAtr.Text = "ATTRIBUTE"
                                                      Settings.rbLayer.Checked = True
                                                      Settings.txtLayerU.Text = "HIDDEN"
                                                      Settings.chkExport.Checked = True
                                                      Settings.txtViewer.Text = "viewer"
                                                      Main.cmdFront.PerformClick()
                                                  End Sub))
        ' Format(1.1, "0.0") yields "1.1" or "1,1" by the current culture, and Mid(..., 2, 1)
        ' takes its second character, so the last expected line holds under either decimal
        ' separator.
        Assert.Equal({"[Selektierte Komponente des Telrovo-CadCreators]",
                      "InFile=" & AppPath & "\CAD\CAD_DATABASE.xml",
                      "AppPath=" & AppPath,
                      "Name=Anschlussgehäuse",
                      "Size=DN 50",
                      "View=2D-FRONT",
                      "Block=GAK_050",
                      "AtrHeight=45",
                      "LayerAtribute=ATTRIBUTE",
                      "LayerInvisible2D=HIDDEN",
                      "BlockExport=True",
                      "Viewer=viewer",
                      "Dezimaltrennzeichen=" & Mid(Format(1.1, "0.0"), 2, 1)}, SelectionFileLines())
        ' Output holds what RunMacro wrote during the last Messages call; the loaded path is
        ' AppPath joined with "\", which shows the file beside the program was used.
        Assert.Equal("RunMacro Modul1.Start from " & AppPath & "\TelrovoAcadImport_64.dvb" & Environment.NewLine, Output)
    End Sub

    <Fact>
    Sub PlacingWithoutTheDvbFileSaysTheMacroCannotRun()
        StartProgram()
        ' StartProgram removed every .dvb file beside the program and the c:\Temp copy, so LoadDVB
        ' throws; the error is the last box, and because RunMacro never runs, Output stays empty.
        Assert.Equal("Fehler: Kann DVB-Datei nicht ausführen !", Place("AutoCAD.Application", Sub() Main.cmdTop.PerformClick()).Last())
        Assert.Equal("", Output)
    End Sub

    <Fact>
    Sub PlacingWithTheDvbFileOnlyInTempRunsTheMacroFromThere()
        StartProgram()
        ' Only the copy in lowercase c:\Temp exists, so the path in Output proves that this folder
        ' is the place tried when nothing lies beside the program.
        IO.File.WriteAllText(TempDvbCopy, "")
        Assert.Empty(Place("AutoCAD.Application", Sub() Main.cmd3D.PerformClick()))
        Assert.Equal("RunMacro Modul1.Start from c:\Temp\TelrovoAcadImport_64.dvb" & Environment.NewLine, Output)
    End Sub

    <Fact>
    Sub PlacingWithMicroStationSendsTheMacroKeyin()
        StartProgram()
        ' With the MicroStation ProgId the macro goes out as a key-in, which
        ' CadInputQueue.SendKeyin writes to standard output; no DVB file is needed for this path.
        Assert.Empty(Place("MicrostationDGN.Application", Sub() Main.cmdBack.PerformClick()))
        Assert.Contains("View=2D-BACK", SelectionFileLines())
        Assert.Equal("VBA RUN [TelrovoMSImport]Modul1.Start" & Environment.NewLine, Output)
    End Sub

    <Fact>
    Sub PlacingWithNoCadProgramSaysSoAndWritesNothing()
        StartProgram()
        ' Place(Nothing, ...) clears RUNNING_PROGIDS, so GetObject raises 429 for every ProgId;
        ' exactly one box and no selection file show that the check comes before any writing.
        Assert.Equal({"AutoCAD oder Microstation muss gestartet und eine Zeichnung geöffnet sein !"},
                     Place(Nothing, Sub() Main.cmd3D.PerformClick()))
        Assert.False(IO.File.Exists(SelectionFile))
    End Sub

    <Fact>
    Sub PlacingRefusesANodeThatIsNoPartAndATextHeightThatIsNoNumber()
        StartProgram()
        Const NoPart = "Achtung:  es wurde kein eindeutiges Teil ausgewählt !" & vbCr & vbCr & "Dazu muß im Baum immer ein Knoten der untersten Ebene (Abmessungen) gewählt werden !"
        Assert.Equal({NoPart}, Messages(Sub()
                                            ' Nodes(0).Nodes(0) is a level-two group, not a part;
                                            ' the box appears although no ProgId is set, so the
                                            ' node is checked before any CAD program is looked
                                            ' for.
                                            Main.TreeView1.SelectedNode = Main.TreeView1.Nodes(0).Nodes(0)
                                            Main.cmdLeft.PerformClick()
                                        End Sub))
        Assert.Equal({"Falsche Texthöhen-Angabe für Attribute im Einstellungsdialog"},
                     Place("AutoCAD.Application", Sub()
                                                      ' "hoch" is no number, so the height check refuses
                                                      ' it and, as the assert after the click shows, the
                                                      ' selection file is never written.
                                                      Settings.txtHoehe.Text = "hoch"
                                                      Main.cmdRight.PerformClick()
                                                  End Sub))
        Assert.False(IO.File.Exists(SelectionFile))
        Assert.Equal({NoPart}, Messages(Sub()
                                            Main.TreeView1.SelectedNode = Main.TreeView1.Nodes(0)
                                            ' After Close the tree is empty and no node is
                                            ' selected; cmd3D must still answer with the same
                                            ' no-part box.
                                            Main.CloseToolStripMenuItem.PerformClick()
                                            Main.cmd3D.PerformClick()
                                        End Sub))
    End Sub

    <Fact>
    Sub PlacePartPlacesTheSelectedPartIn3D()
        StartProgram()
        PutBesideProgram("TelrovoAcadImport_64.dvb")
        ' Place Part is expected to write the 3D view, as cmd3D does.
        Assert.Empty(Place("AutoCAD.Application", Sub() Main.PlacePartToolStripMenuItem.PerformClick()))
        Assert.Contains("View=3D", SelectionFileLines())
        Assert.StartsWith("RunMacro Modul1.Start", Output)
    End Sub

    <Fact>
    Sub SettingsWithAutoCadListTheDrawingsLineTypes()
        StartProgram()
        ' Set directly instead of through Place, since opening the settings needs no selected
        ' part.
        Environment.SetEnvironmentVariable("RUNNING_PROGIDS", "AutoCAD.Application")
        ' The Settings button reads the line types of ActiveDocument from the running program and
        ' raises no box.
        Assert.Empty(Messages(Sub() Main.cmdSettings.PerformClick()))
        Messages(Sub()
                     For Each lineTypes In {Settings.ComboBoxLtype, Settings.ComboBoxSymLtype}
                         ' AcadDocument holds ByBlock, ByLayer and Continuous; both combo boxes
                         ' are expected to list only the last two, with Continuous selected.
                         Assert.Equal({"ByLayer", "Continuous"}, lineTypes.Items.Cast(Of String)())
                         Assert.Equal("Continuous", lineTypes.SelectedItem)
                     Next
                 End Sub)
    End Sub

End Class
