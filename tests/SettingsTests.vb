''' <summary>Settings > OK (frmSettings.cmdOK_Click) and reading the settings back at the Settings button.</summary>
Public Class SettingsTests

    <Fact>
    Sub OkWritesTheChosenSettingsAndTheSettingsButtonReadsThemBack()
        StartProgram()
        ' Filling the form and clicking OK are separate Messages calls, so the second one collects
        ' only the boxes that OK raises.
        Messages(Sub()
                     Main.cmdSettings.PerformClick()
                     Settings.txtHoehe.Text = "45"
                     Settings.CheckBox1.Checked = True
                     Settings.txtLayerAtr.Text = "ATTRIBUTE"
                     ' rbNull together with txtFarbe "7" is expected to give LayerInvisible2D=0,
                     ' ColorInvisible2D=7 and an empty LtypeInvisible2D; rbSymLayer makes
                     ' txtSymLayer the LayerSymbolic2D value.
                     Settings.rbNull.Checked = True
                     Settings.txtFarbe.Text = "7"
                     Settings.rbSymLayer.Checked = True
                     Settings.txtSymLayer.Text = "SYMBOL"
                     Settings.chkExport.Checked = True
                     Settings.chkBlockNew.Checked = True
                     Settings.txtViewer.Text = "viewer"
                 End Sub)
        Assert.Empty(Messages(Sub()
                                  Settings.cmdOK.PerformClick()
                                  Assert.False(Settings.Visible)
                              End Sub))
        ' OK writes the settings into the same selection file that placement uses, but without the
        ' Name, Size, View and Block lines of a selected part.
        Assert.Equal({"[Selektierte Komponente des Telrovo-CadCreators]",
                      "InFile=" & AppPath & "\CAD\CAD_DATABASE.xml",
                      "AppPath=" & AppPath,
                      "AtrHeight=45",
                      "LayerAtribute=ATTRIBUTE",
                      "LayerInvisible2D=0",
                      "ColorInvisible2D=7",
                      "LtypeInvisible2D=",
                      "LayerSymbolic2D=SYMBOL",
                      "BlockExport=True",
                      "BlockCreateNew=True",
                      "Viewer=viewer",
                      "Dezimaltrennzeichen=" & Mid(Format(1.1, "0.0"), 2, 1)},
                     IO.File.ReadAllLines(SelectionFile, Text.Encoding.GetEncoding(1252)))

        Messages(Sub()
                     ' Clearing the default instance makes the next access build a new
                     ' frmSettings, so the values asserted below can only come from reading the
                     ' file back, not from the old form's controls.
                     Global.MisaVio.My.MyProject.Forms.frmSettings = Nothing
                     Main.cmdSettings.PerformClick()
                     Assert.Equal("45", Settings.txtHoehe.Text)
                     Assert.True(Settings.CheckBox1.Checked)
                     Assert.Equal("ATTRIBUTE", Settings.txtLayerAtr.Text)
                     Assert.True(Settings.rbNull.Checked)
                     Assert.Equal("7", Settings.txtFarbe.Text)
                     Assert.True(Settings.rbSymLayer.Checked)
                     Assert.Equal("SYMBOL", Settings.txtSymLayer.Text)
                     Assert.True(Settings.chkExport.Checked)
                     Assert.True(Settings.chkBlockNew.Checked)
                     Assert.Equal("viewer", Settings.txtViewer.Text)
                 End Sub)
    End Sub

    <Fact>
    Sub OkRefusesAWrongHeightOrColourAndKeepsTheFormOpen()
        Const WrongHeight = "Fehler: falsche Texthöhen-Angabe für Attribute "
        Const WrongColour = "Fehler: die Farbangabe muß zwischen 1 und 256 liegen !"
        ' Each tuple holds a function that returns the text box, read only after StartProgram has
        ' built a new form, the entry, and the expected box text; "0" is refused like a
        ' non-number, "257" lies outside 1 to 256, and txtSymFarbe shares txtFarbe's message.
        For Each wrongEntry In {(Function() Settings.txtHoehe, "0", WrongHeight),
                                (Function() Settings.txtHoehe, "hoch", WrongHeight),
                                (Function() Settings.txtFarbe, "257", WrongColour),
                                (Function() Settings.txtSymFarbe, "rot", WrongColour)}
            ' StartProgram deletes the selection file and resets the forms for each entry, so
            ' every wrong entry is checked on its own.
            StartProgram()
            Messages(Sub() Main.cmdSettings.PerformClick())
            Assert.Equal({wrongEntry.Item3}, Messages(Sub()
                                                          wrongEntry.Item1().Text = wrongEntry.Item2
                                                          Settings.cmdOK.PerformClick()
                                                          ' The form still being visible shows that OK stopped
                                                          ' at the check and did not close it.
                                                          Assert.True(Settings.Visible)
                                                      End Sub))
            Assert.False(IO.File.Exists(SelectionFile))
        Next
    End Sub

End Class
