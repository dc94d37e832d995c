''' <summary>
''' Validates the settings dialog's entries and writes them to a fixed-path key=value text file that
''' starts with a bracketed section header. The file is then read elsewhere. The OK handler checks
''' the attribute text height, then both colour numbers. The first failure shows a message in the
''' language chosen by MainForm.strLanguage and leaves the form open. Only when all checks pass does
''' it write the file and hide the form. The viewer-search button only fills txtViewer, whose text
''' the OK handler later writes as the Viewer entry.
''' </summary>
Public Class frmSettings

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim iFarbe As Integer
        Dim dHoehe As Double

        ' Each check returns before any file is written, so a bad entry never leaves a
        ' half-written settings file.
        Try
            ' CDbl follows the current culture, so text that cannot be parsed throws and lands in
            ' the Catch. That path shows the same message as a zero or negative height.
            dHoehe = CDbl(txtHoehe.Text)
            If dHoehe <= 0 Then
                If MainForm.strLanguage = "ENGLISH" Then
                    MsgBox("Error: wrong textheight ")
                Else
                    MsgBox("Fehler: falsche Texthöhen-Angabe für Attribute ")
                End If
                Return
            End If
        Catch ex As Exception
            If MainForm.strLanguage = "ENGLISH" Then
                MsgBox("Error: wrong textheight ")
            Else
                MsgBox("Fehler: falsche Texthöhen-Angabe für Attribute ")
            End If
            Return
        End Try
        Try
            ' Accepts 1 through 256 inclusive. For example, "0" or "257" gets the message, and
            ' "abc" throws into the Catch with the same text.
            iFarbe = CInt(txtFarbe.Text)
            If iFarbe < 1 Or iFarbe > 256 Then
                If MainForm.strLanguage = "ENGLISH" Then
                    MsgBox("Error: only color numbers between 1 and 256 allowed !")
                Else
                    MsgBox("Fehler: die Farbangabe muß zwischen 1 und 256 liegen !")
                End If
                Return
            End If
        Catch ex As Exception
            If MainForm.strLanguage = "ENGLISH" Then
                MsgBox("Error: only color numbers between 1 and 256 allowed !")
            Else
                MsgBox("Fehler: die Farbangabe muß zwischen 1 und 256 liegen !")
            End If
            Return
        End Try
        Try
            ' The symbolic colour is checked even when rbSymNull is not selected, so an invalid
            ' value here blocks OK in every case.
            iFarbe = CInt(txtSymFarbe.Text)
            If iFarbe < 1 Or iFarbe > 256 Then
                If MainForm.strLanguage = "ENGLISH" Then
                    MsgBox("Error: only color numbers between 1 and 256 allowed !")
                Else
                    MsgBox("Fehler: die Farbangabe muß zwischen 1 und 256 liegen !")
                End If
                Return
            End If
        Catch ex As Exception
            If MainForm.strLanguage = "ENGLISH" Then
                MsgBox("Error: only color numbers between 1 and 256 allowed !")
            Else
                MsgBox("Fehler: die Farbangabe muß zwischen 1 und 256 liegen !")
            End If
            Return
        End Try
        Try
            ' FileMode.Create overwrites any existing file. Code page 1252 stores characters such
            ' as umlauts as single bytes.
            Dim myFile = New System.IO.FileStream("C:\Temp\TelrovoSelection.txt", IO.FileMode.Create)
            Dim myWriter = New System.IO.StreamWriter(myFile, System.Text.Encoding.GetEncoding(1252))
            Dim Dezimal As String
            myWriter.WriteLine("[Selektierte Komponente des Telrovo-CadCreators]")
            ' InFile is written only when the toolbar box holds text, so readers must allow the
            ' key to be missing.
            If MainForm.ToolStripTextBox1.Text <> "" Then
                myWriter.WriteLine("InFile=" & MainForm.ToolStripTextBox1.Text)
            End If
            myWriter.WriteLine("AppPath=" & My.Application.Info.DirectoryPath)
            If dHoehe > 0 Then
                myWriter.WriteLine("AtrHeight=" & dHoehe)
            Else
                myWriter.WriteLine("AtrHeight=90")
            End If
            If CheckBox1.Checked Then
                myWriter.WriteLine("LayerAtribute=" & txtLayerAtr.Text)
            End If
            ' If neither radio button is checked, no Invisible2D keys are written. The null-layer
            ' choice writes layer 0 plus the colour and the selected line type.
            If rbLayer.Checked Then
                myWriter.WriteLine("LayerInvisible2D=" & txtLayerU.Text)
            End If
            If rbNull.Checked Then
                myWriter.WriteLine("LayerInvisible2D=0")
                myWriter.WriteLine("ColorInvisible2D=" & txtFarbe.Text)
                myWriter.WriteLine("LtypeInvisible2D=" & ComboBoxLtype.SelectedItem)
            End If
            If rbSymLayer.Checked Then
                myWriter.WriteLine("LayerSymbolic2D=" & txtSymLayer.Text)
            End If
            If rbSymNull.Checked Then
                myWriter.WriteLine("LayerSymbolic2D=0")
                myWriter.WriteLine("ColorSymbolic2D=" & txtSymFarbe.Text)
                myWriter.WriteLine("LtypeSymbolic2D=" & ComboBoxSymLtype.SelectedItem)
            End If
            ' BlockExport is always present as True or False, while BlockCreateNew appears only
            ' when checked.
            If chkExport.Checked Then
                myWriter.WriteLine("BlockExport=True")
            Else
                myWriter.WriteLine("BlockExport=False")
            End If
            If chkBlockNew.Checked Then
                myWriter.WriteLine("BlockCreateNew=True")
            End If
            myWriter.WriteLine("Viewer=" & txtViewer.Text)
            ' Takes the current culture's decimal separator from a formatted 1.1 ("1,1" gives ",",
            ' "1.1" gives "."), matching how AtrHeight was written above, e.g. 2.5 as "2,5".
            Dezimal = Mid(Format(1.1, "0.0"), 2, 1)
            myWriter.WriteLine("Dezimaltrennzeichen=" & Dezimal)
            myWriter.Close()
        Catch ex As Exception
            If MainForm.strLanguage = "ENGLISH" Then
                MsgBox("Error: can't write the file c:\temp\TelrovoSelection.txt !")
            Else
                MsgBox("Fehler: kann die Datei c:\temp\TelrovoSelection.txt nicht schreiben !")
            End If
        End Try
        ' Hide keeps the form instance and its entries for the next time it is shown. It runs even
        ' after the write-error message.
        Me.Hide()
    End Sub

    Private Sub cmdSearchViewer_Click(sender As System.Object, e As System.EventArgs) Handles cmdSearchViewer.Click
        ' FilterIndex is 1-based, so 2 preselects the exe filter. Cancelling the dialog leaves
        ' txtViewer unchanged.
        Dim OpenFileDialog1 As New OpenFileDialog
        OpenFileDialog1.ShowReadOnly = True
        OpenFileDialog1.ReadOnlyChecked = False
        OpenFileDialog1.InitialDirectory = "C:\"
        OpenFileDialog1.Filter = "All files (*.*)|*.*|exe files (*.exe)|*.exe"
        OpenFileDialog1.FilterIndex = 2
        OpenFileDialog1.RestoreDirectory = False
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtViewer.Text = OpenFileDialog1.FileName
        End If
    End Sub

End Class
