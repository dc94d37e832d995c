' A Windows Forms window that reads a semicolon-separated catalogue file into a four-level tree,
' previews the selected entry as a picture or a DWF drawing, and hands the chosen part to a
' running CAD program. MainForm_Load and the Open menu both pass a file stream to
' InitializeTreeView, which builds the e010, e100, e110 and e700 levels and stores picture names
' and block names in node tooltips. The view buttons call insertAcadBlock. It needs a level-3 node
' (CheckTreeNode), attaches to a CAD program (ConnectToAutocad), writes the selection and the
' frmSettings values as key=value lines to a file under C:\Temp, and then starts the import macro
' (StarteDVB). readLastSelectFile parses that same file back into frmSettings, so the keys written
' and the keys parsed must stay in step. strLanguage picks English or German for every message,
' and errorLevel carries failures from the connect and macro steps back to insertAcadBlock.
Imports System.IO
Imports System.Environment
Imports System.Runtime.InteropServices


Public Class MainForm

    ''' <summary>
    ''' ANSI entry point, used by Button1_Click to open the found DWF file with the viewer program
    ''' chosen in the settings.
    ''' </summary>
    Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As IntPtr, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
    Private Declare Function GetDesktopWindow Lib "user32" Alias "GetDesktopWindow" () As Long
    Private Shared defaultPath As String

    Public Declare Function GetUserName Lib "advapi32.dll" Alias "GetUserNameA" (ByVal lpBuffer As String, ByRef nSize As Integer) As Integer

    ''' <summary>
    ''' Late-bound COM application object found by ConnectToAutocad; StarteDVB reads its Caption and
    ''' loads and runs the macro through it.
    ''' </summary>
    Private AcadApp As Object
    ''' <summary>
    ''' Late-bound application object set by ConnectToMicrostation; when isMicrostationRunning is
    ''' True, StarteDVB uses it instead of AcadApp.
    ''' </summary>
    Private MsApp As Object


    ''' <summary>
    ''' Active document of AcadApp, whose line types cmdSettings_Click reads. ConnectToMicrostation
    ''' never sets it.
    ''' </summary>
    Private ThisDrawing As Object
    ''' <summary>
    ''' CheckTreeNode fills str700, str110 and strBname from the selected level-3 node's text, its
    ''' parent's text and its tooltip; insertAcadBlock writes them as Size, Name and Block.
    ''' </summary>
    Private str700 As String
    Private str110 As String
    Private strBname As String
    ''' <summary>
    ''' Status shared by the connect and macro steps: 0 means go on, 1 means no CAD program was
    ''' found, and 3 means the macro could not be started. insertAcadBlock skips its later steps
    ''' unless it is 0.
    ''' </summary>
    Private errorLevel As Integer
    Private flagCheckSysvar As Boolean
    Private strUsers1 As String
    Private strUsers2 As String
    Private strUsers3 As String
    Private strUsers4 As String
    Private strUsers5 As String
    Private dblUserR1 As Double

    'Globale Variablen
    Public dblTextHoehe As Double
    ''' <summary>
    ''' "ENGLISH" switches every message to English; any other value, "DEUTSCH" by default, gives
    ''' German.
    ''' </summary>
    Public strLanguage As String
    ''' <summary>
    ''' Picture folder below the program folder, set by InitializeTreeView and tried first by
    ''' TreeView1_AfterSelect.
    ''' </summary>
    Public strPicturePath As String
    ''' <summary>
    ''' Picture folder below the installation path, tried when a picture is missing from
    ''' strPicturePath.
    ''' </summary>
    Public strPicturePath2 As String
    ''' <summary>
    ''' Installation path from the registry without a trailing backslash, or the program folder when
    ''' the key cannot be read.
    ''' </summary>
    Public strKompausPath As String
    Public strAppPath As String
    ''' <summary>
    ''' Catalogue file named on the command line, emptied by MainForm_Load when that file does not
    ''' exist.
    ''' </summary>
    Public strXMLFile As String
    ''' <summary>
    ''' Set to True only by ConnectToMicrostation, and reset to False at the start of each
    ''' ConnectToAutocad.
    ''' </summary>
    Public isMicrostationRunning As Boolean
    ''' <summary>
    ''' SWP_FLAGS is 2 Or 1, which is 3, with both flags set together.
    ''' </summary>
    Private Const SWP_NOMOVE = 2
    Private Const SWP_NOSIZE = 1
    Private Const SWP_FLAGS = SWP_NOMOVE Or SWP_NOSIZE
    Private Const HWND_NOTOPMOST = -2
    Private Const HWND_TOP = 0

    ''' <summary>
    ''' With a Nothing class name, FindWindow matches any top-level window whose title equals
    ''' lpWindowName exactly, and it returns a zero handle when none does.
    ''' </summary>
    Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" (<MarshalAs(UnmanagedType.LPStr)> ByVal lpClassName As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpWindowName As String) As IntPtr
    Private Declare Function SetWindowPos Lib "user32" Alias "SetWindowPos" (ByVal hWnd As IntPtr, ByVal hWndInsertAfter As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Boolean
    Public Declare Function SetActiveWindow Lib "user32" Alias "SetActiveWindow" (ByVal hWnd As IntPtr) As IntPtr

    ''' <summary>
    ''' Returns True only for an existing file. An empty name returns False without touching the
    ''' file system, and a directory path also gives False, because FileInfo.Exists is False for
    ''' directories.
    ''' </summary>
    Private Function CheckForFile(ByVal strName As String) As Boolean
        'Prüfen ob eine Datei existiert
        Dim fileToCheck As System.IO.FileInfo
        CheckForFile = False
        If strName <> "" Then
            fileToCheck = New System.IO.FileInfo(strName)
            If fileToCheck.Exists Then
                CheckForFile = True
            End If
        End If
    End Function

    Private Sub GetUser()
        Dim lngLen As Integer
        Dim strUser As String
        Dim username As String

        lngLen = 25
        username = New String(Chr(32), lngLen)
        lngLen = GetUserName(username, 25)

        strUser = Mid(username, 1, InStr(username, Chr(0)) - 1)
        strPicturePath = "c:\userdata\" & strUser & "\My documents\Kompaus 4.0\PIC\"

    End Sub

    ''' <summary>
    ''' The picture is reset before the dialog opens. The tree is cleared only once a file has been
    ''' chosen, so cancelling keeps the loaded catalogue. A parse error shows a message but leaves
    ''' in the tree the nodes read before the failing line.
    ''' </summary>
    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        Dim fs As System.IO.FileStream

        PictureBox1.ImageLocation = Nothing
        PictureBox1.Image = PictureBox1.InitialImage
        PictureBox1.SizeMode = PictureBoxSizeMode.CenterImage

        fs = OpenFile()
        If (IsNothing(fs)) Then
            If strLanguage = "ENGLISH" Then
                MsgBox("No XML-File choosen ! ")
            Else
                MsgBox("Kein XML-File gewählt ! ")
            End If
            Exit Sub
        End If

        TreeView1.Nodes.Clear()

        Try
            InitializeTreeView(fs)
        Catch ex As Exception
            If strLanguage = "ENGLISH" Then
                MsgBox("Error: " + ex.Message)
            Else
                MsgBox("Fehler: " + ex.Message)
            End If
        End Try
        fs.Close()

        ' FileStream.Name can still be read after Close. The path shown here is later written as
        ' InFile by insertAcadBlock.
        ToolStripTextBox1.Text = fs.Name

    End Sub

    ''' <summary>
    ''' Cuts the text up to and including the first ";" once per count. Example:
    ''' "&lt;e010&gt;;a;b;Name;" with a count of 3 gives "a;b;Name;", then "b;Name;", then "Name;".
    ''' With fewer semicolons than the count, the extra passes change nothing.
    ''' </summary>
    Private Function RemoveSemikolon(ByVal inLine As String, ByVal semikolonCount As Integer) As String
        Dim i As Integer
        Dim x As Integer

        For i = 1 To semikolonCount
            x = InStr(inLine, ";")
            If x > 0 Then
                inLine = Mid(inLine, x + 1)
            End If
        Next
        Return inLine
    End Function

    ''' <summary>
    ''' Strips every trailing ";", so "Name;;" becomes "Name". A text made only of semicolons ends
    ''' as "" through the length check.
    ''' </summary>
    Private Function RemoveLastSemikolon(ByVal inLine As String) As String
        While inLine.Substring(inLine.Length - 1) = ";"
            inLine = Mid(inLine, 1, inLine.Length - 1)
            If inLine.Length = 0 Then
                Exit While
            End If
        End While

        Return inLine
    End Function

    ''' <summary>
    ''' Returns the text after the last ";", or the whole text when it has none. Example:
    ''' "&lt;e700&gt;;X;Y;Z" gives "Z".
    ''' </summary>
    Private Function RemoveAllSemikolon(ByVal inLine As String) As String
        Dim x As Integer
        x = InStr(inLine, ";")
        While x > 0
            inLine = Mid(inLine, x + 1)
            x = InStr(inLine, ";")
        End While

        Return inLine
    End Function


    ''' <summary>
    ''' Builds the tree from tag names alone. Each e010 line adds a root, each e100 line a child of
    ''' the newest root, each e110 line a child of the newest e100 node, and each e700 line a child
    ''' of the newest e110 node. The four counters hold the index of the newest node per level, and
    ''' adding a parent resets its child counter to -1. A child line that comes before any parent
    ''' therefore indexes -1 and throws to the caller, whose handler shows the error.
    ''' </summary>
    Private Sub InitializeTreeView(ByVal fs As System.IO.FileStream)
        Dim e110Node As TreeNode
        Dim e100Node As TreeNode
        Dim e700Node As TreeNode

        Dim m As Integer
        Dim helpstring As String
        Dim blockName As String


        Dim e010Counter As Integer
        Dim e100Counter As Integer
        Dim e110Counter As Integer
        Dim e700Counter As Integer
        Dim x As Integer

        Dim inLine As String

        Dim tagName As String
        Dim nodeName As String

        e010Counter = -1
        e100Counter = -1
        e110Counter = -1
        e700Counter = -1

        ' Both folders depend on strKompausPath and strAppPath, which MainForm_Load sets before
        ' its first call here.
        strPicturePath2 = strKompausPath & "\PIC\"
        strPicturePath = strAppPath & "\PIC\"

        ' BeginUpdate stops the tree from repainting for each added node. The Finally block pairs
        ' it with EndUpdate even when a line throws.
        TreeView1.BeginUpdate()

        Dim sr As New StreamReader(fs, System.Text.Encoding.GetEncoding(1252))
        Try
            Do
                inLine = sr.ReadLine

                ' ReadLine returns Nothing at end of file and InStr on Nothing gives 0, so that
                ' last pass adds nothing before the loop test ends it.
                If InStr(inLine, "<") Then
                    ' Only the five characters from the first "<" are compared, so any tag that
                    ' starts with "<e700" selects the e700 case.
                    tagName = Mid(inLine, InStr(inLine, "<"), 5)
                    Select Case tagName
                        ' e720 lines match a case with no statements, so they add nothing.
                        Case "<e720"
                        Case "<e700"
                            '<e700>;ID=EXAKT/GA/GAK-GE.Farbe=152/V2A
                            helpstring = RemoveSemikolon(inLine, 2)
                            helpstring = RemoveLastSemikolon(helpstring)
                            x = InStr(helpstring, ";")
                            If x > 0 Then
                                helpstring = Mid(helpstring, 1, x - 1)
                            End If
                            e700Node = TreeView1.Nodes(e010Counter).Nodes(e100Counter).Nodes(e110Counter).Nodes.Add(helpstring)
                            helpstring = RemoveLastSemikolon(inLine)
                            helpstring = RemoveAllSemikolon(helpstring)
                            If helpstring <> "" Then
                                e700Node.ToolTipText = helpstring
                            End If
                            ' The counter is advanced after Add, so it equals the new node's
                            ' index, and the context menu is attached through that index.
                            e700Counter = e700Counter + 1
                            TreeView1.Nodes(e010Counter).Nodes(e100Counter).Nodes(e110Counter).Nodes(e700Counter).ContextMenuStrip = Me.ContextMenuStrip1

                        Case "<e110"
                            ' The node text is everything after the third ";" without trailing
                            ' semicolons, so any later fields stay part of the text.
                            helpstring = RemoveSemikolon(inLine, 3)
                            helpstring = RemoveLastSemikolon(helpstring)
                            e110Node = TreeView1.Nodes(e010Counter).Nodes(e100Counter).Nodes.Add(helpstring)
                            '   <e110>tte/Tür/Türtypen/Sperrholztüren;ID=HOR/LU/TU/Type-OS
                            blockName = ""
                            ' Mid from x+4 skips "ID=" and the one character after it, and
                            ' Mid(...,1,x-2) drops the character before ">" along with ">".
                            ' Example: a line ending in ID="A.B"> gives "A.B", its dots become
                            ' "_", and the tooltip is "b_A_B.jpg". Without a following ">", the
                            ' rest of the line is kept whole.
                            x = InStr(inLine, "ID=")
                            If x > 0 Then
                                blockName = Mid(inLine, x + 4)
                                x = InStr(blockName, ">")
                                If x > 0 Then
                                    blockName = Mid(blockName, 1, x - 2)
                                End If

                                nodeName = ""
                                ' Each "." is replaced by "_", one character at a time.
                                For m = 1 To Len(blockName)
                                    If Mid(blockName, m, 1) = "." Then
                                        nodeName = nodeName & "_"
                                    Else
                                        nodeName = nodeName & Mid(blockName, m, 1)
                                    End If
                                Next
                                If nodeName <> "" Then
                                    e110Node.ToolTipText = "b_" & nodeName & ".jpg"
                                End If
                            End If
                            e110Counter = e110Counter + 1
                            ' This makes the next e700 line index from 0 under the new e110 node.
                            e700Counter = -1
                        Case "<e100"
                            ' Same text, ID and tooltip rules as the e110 case, one level higher.
                            helpstring = RemoveSemikolon(inLine, 3)
                            helpstring = RemoveLastSemikolon(helpstring)
                            e100Node = TreeView1.Nodes(e010Counter).Nodes.Add(helpstring)
                            blockName = ""
                            x = InStr(inLine, "ID=")
                            If x > 0 Then
                                blockName = Mid(inLine, x + 4)
                                x = InStr(blockName, ">")
                                If x > 0 Then
                                    blockName = Mid(blockName, 1, x - 2)
                                End If

                                nodeName = ""
                                For m = 1 To Len(blockName)
                                    If Mid(blockName, m, 1) = "." Then
                                        nodeName = nodeName & "_"
                                    Else
                                        nodeName = nodeName & Mid(blockName, m, 1)
                                    End If
                                Next
                                If nodeName <> "" Then
                                    e100Node.ToolTipText = "b_" & nodeName & ".jpg"
                                End If
                            End If
                            e100Counter = e100Counter + 1
                            ' This makes the next e110 line index from 0 under the new e100 node.
                            e110Counter = -1
                        Case "<e010"
                            ' e010 nodes get no tooltip, and TreeView1_AfterSelect shows no
                            ' picture for level 0 in any case.
                            helpstring = RemoveSemikolon(inLine, 3)
                            helpstring = RemoveLastSemikolon(helpstring)
                            TreeView1.Nodes.Add(helpstring)
                            e010Counter = e010Counter + 1
                            e100Counter = -1
                    End Select
                End If


            Loop Until inLine Is Nothing
            sr.Close()
        Finally
            If Not sr Is Nothing Then
                sr.Dispose()
            End If
            TreeView1.EndUpdate()
        End Try

        ' Without an e010 line the tree stays empty, and TopNode is Nothing.
        If Not TreeView1.TopNode Is Nothing Then
            TreeView1.TopNode.Expand()
            TreeView1.SelectedNode = TreeView1.TopNode
        End If

    End Sub

    ''' <summary>
    ''' Returns an open stream for the chosen file, or Nothing when the dialog is cancelled. While
    ''' the read-only box stays checked, OFD.OpenFile opens the file read-only. Unchecking the box
    ''' opens it for reading and writing instead.
    ''' </summary>
    Private Function OpenFile() As System.IO.FileStream
        Dim OFD As New OpenFileDialog

        OFD.ShowReadOnly = True
        OFD.ReadOnlyChecked = True
        OFD.InitialDirectory = strAppPath
        OFD.Filter = "All files (*.*)|*.*|xml files (*.xml)|*.xml"
        ' FilterIndex is 1-based, so 2 preselects the "*.xml" filter.
        OFD.FilterIndex = 2
        ' With RestoreDirectory set to False, the dialog leaves the process's current directory at
        ' the folder of the chosen file.
        OFD.RestoreDirectory = False


        If OFD.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If OFD.ReadOnlyChecked Then
                Return OFD.OpenFile()
            Else
                Return New System.IO.FileStream(OFD.FileName, IO.FileMode.Open, IO.FileAccess.ReadWrite)
            End If
        Else : Return Nothing
        End If

    End Function

    Private Sub CancelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub cmdStop_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStop.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The order matters. The language is set first so that later messages use it, then the
    ''' installation path, then the catalogue, and last the saved settings.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim parameterParts() As String
        Dim strParameter As String
        Dim regKey As Microsoft.Win32.RegistryKey
        Dim regPath As String
        Dim strFile As String
        Dim fs As System.IO.FileStream

        strAppPath = My.Application.Info.DirectoryPath
        strParameter = Command()
        ' The command line is split at ",". Part 0 is the catalogue path and part 1 the language.
        ' Microsoft.VisualBasic.Split returns one empty element for an empty command line, so
        ' parameterParts(0) always exists.
        parameterParts = Split(strParameter, ",", -1)
        strXMLFile = parameterParts(0)
        If strXMLFile <> "" Then
            ' Surrounding quotes are removed one at a time, so "C:\x\cat.xml" in quotes becomes
            ' C:\x\cat.xml.
            If Microsoft.VisualBasic.Left(strXMLFile, 1) = """" Then strXMLFile = Mid(strXMLFile, 2)
            If Microsoft.VisualBasic.Right(strXMLFile, 1) = """" Then strXMLFile = Mid(strXMLFile, 1, Len(strXMLFile) - 1)
            If CheckForFile(strXMLFile) = False Then
                MsgBox("XML-File in Parameter1 not found: " & strXMLFile)
                strXMLFile = ""
            End If
        End If

        strLanguage = "DEUTSCH"
        ' Example: the argument , "E" gives part 1 as a blank followed by "E" in quotes. The
        ' blank, the leading quote and the trailing quote are cut in turn, leaving E, which
        ' switches to English. Any other value keeps German.
        If UBound(parameterParts) > 0 Then
            If parameterParts(1) <> "" Then
                If Microsoft.VisualBasic.Left(parameterParts(1), 1) = " " Then parameterParts(1) = Mid(parameterParts(1), 2)
                If Microsoft.VisualBasic.Left(parameterParts(1), 1) = """" Then parameterParts(1) = Mid(parameterParts(1), 2)
                If Microsoft.VisualBasic.Right(parameterParts(1), 1) = """" Then parameterParts(1) = Mid(parameterParts(1), 1, Len(parameterParts(1)) - 1)
            End If

            If parameterParts(1) = "E" Or parameterParts(1) = " E" Or parameterParts(1) = "e" Or parameterParts(1) = " e" Then
                SetEnglishLanguage()
            End If
        End If
        Try
            ' get the path  

            regPath = "SOFTWARE\Kompaus4"
            ' OpenSubKey returns Nothing when the key is missing, so regKey.Name throws and the
            ' Catch falls back to the program folder. When the key exists without InstallPath,
            ' GetValue returns the default text given as its third argument.
            regKey = My.Computer.Registry.CurrentUser.OpenSubKey(regPath)
            strKompausPath = My.Computer.Registry.GetValue(regKey.Name, "InstallPath", "Kein Eintrag")

        Catch ex As Exception
            strKompausPath = strAppPath
        End Try

        ' The trailing "\" is removed because every later use appends "\CAD\..." or "\PIC\".
        If Microsoft.VisualBasic.Right(strKompausPath, 1) = "\" Then
            strKompausPath = Mid(strKompausPath, 1, Len(strKompausPath) - 1)
        End If

        errorLevel = 0
        Try
            ' Lookup order: the command-line file, or app\CAD\CAD_DATABASE.xml when none was
            ' given; then app\CAD_DATABASE.xml, install\CAD\CAD_DATABASE.xml and
            ' C:\Temp\CAD_DATABASE.xml. The first existing file wins. A missing command-line file
            ' was emptied above, so that case also starts at the default.
            If strXMLFile <> "" Then
                strFile = strXMLFile
            Else
                strFile = strAppPath & "\CAD\CAD_DATABASE.xml"
            End If

            Dim flagFound As Boolean = False

            If CheckForFile(strFile) Then
                flagFound = True
            End If
            If Not flagFound Then
                strFile = strAppPath & "\CAD_DATABASE.xml"
                If CheckForFile(strFile) Then
                    flagFound = True
                End If
            End If
            If Not flagFound Then
                strFile = strKompausPath & "\CAD\CAD_DATABASE.xml"
                If CheckForFile(strFile) Then
                    flagFound = True
                End If
            End If
            If Not flagFound Then
                strFile = "c:\Temp\CAD_DATABASE.xml"
                If CheckForFile(strFile) Then
                    flagFound = True
                End If
            End If
            If flagFound Then
                ' The catalogue is only read, so a write-protected file loads too.
                fs = New System.IO.FileStream(strFile, IO.FileMode.Open, IO.FileAccess.Read)
                ToolStripTextBox1.Text = strFile

                InitializeTreeView(fs)
                fs.Close()
            Else
                MsgBox("XML-File CAD_DATABASE.XML not found !")
            End If
        Catch ex As Exception
            If strLanguage = "ENGLISH" Then
                MsgBox("Error: " + ex.Message)
            Else
                MsgBox("Fehler: " + ex.Message)
            End If
        End Try

        ' Restores frmSettings from the selection file of the last placed part, whether or not a
        ' catalogue was loaded.
        readLastSelectFile()

    End Sub

    ''' <summary>
    ''' GetObject with an empty path attaches to a running instance of the ProgID and throws when
    ''' none runs. Reading ActiveDocument also throws when no drawing is open, so an instance
    ''' without a drawing counts as not found. Versioned ProgIDs from .21 down to .18 are tried,
    ''' then the version-independent one, and only after all of them ConnectToMicrostation.
    ''' </summary>
    Private Sub ConnectToAutocad()
        errorLevel = 0
        Dim flagAcad As Boolean = False

        ' Cleared first, so a flag left from an earlier MsApp connection does not make StarteDVB
        ' ignore a newly found AcadApp.
        isMicrostationRunning = False
        Try
            AcadApp = GetObject(, "AutoCAD.Application.21")
            ThisDrawing = AcadApp.ActiveDocument
            flagAcad = True
        Catch ex As Exception
            flagAcad = False
        End Try

        ' Each further attempt runs only when every attempt before it failed, so the first
        ' version that connects is kept.
        If flagAcad = False Then
            Try
                AcadApp = GetObject(, "AutoCAD.Application.20")
                ThisDrawing = AcadApp.ActiveDocument
                flagAcad = True
            Catch ex As Exception
                flagAcad = False
            End Try
        End If

        If flagAcad = False Then
            Try
                AcadApp = GetObject(, "AutoCAD.Application.19")
                ThisDrawing = AcadApp.ActiveDocument
                flagAcad = True
            Catch ex As Exception
                flagAcad = False
            End Try
        End If

        If flagAcad = False Then
            Try
                AcadApp = GetObject(, "AutoCAD.Application.18")
                ThisDrawing = AcadApp.ActiveDocument
                flagAcad = True
            Catch ex As Exception
                flagAcad = False
            End Try
        End If

        If flagAcad = False Then
            Try
                AcadApp = GetObject(, "AutoCAD.Application")
                ThisDrawing = AcadApp.ActiveDocument
                flagAcad = True
            Catch ex As Exception
                flagAcad = False
            End Try
        End If

        If flagAcad = False Then
            ConnectToMicrostation()
        End If

    End Sub

    Private Sub ConnectToAutocadOrig()
        errorLevel = 0
        Try
            isMicrostationRunning = False
            AcadApp = GetObject(, "AutoCAD.Application.19")
            ThisDrawing = AcadApp.ActiveDocument

        Catch ex As Exception
            Try
                AcadApp = GetObject(, "AutoCAD.Application.18")
                ThisDrawing = AcadApp.ActiveDocument

            Catch
                Try
                    AcadApp = GetObject(, "AutoCAD.Application.17")
                    ThisDrawing = AcadApp.ActiveDocument

                Catch
                    '' Try Microstation
                    ConnectToMicrostation()

                End Try
            End Try
        End Try
    End Sub
    ''' <summary>
    ''' On success it sets isMicrostationRunning, which makes StarteDVB use MsApp. On failure,
    ''' errorLevel 1 makes insertAcadBlock skip the file and the macro; the message is shown here,
    ''' so callers add none.
    ''' </summary>
    Private Sub ConnectToMicrostation()
        errorLevel = 0
        Try
            MsApp = GetObject(, "MicrostationDGN.Application")
            isMicrostationRunning = True
        Catch ex As Exception
            errorLevel = 1
            If strLanguage = "ENGLISH" Then
                MessageBox.Show("AutoCAD or Microstation must exist and a drawing should be open !")
            Else
                MessageBox.Show("AutoCAD oder Microstation muss gestartet und eine Zeichnung geöffnet sein !")
            End If
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Both branches find the program window by its caption, activate it and raise it, then start
    ''' the import macro. On the MsApp path this is a key-in command; on the AcadApp path a macro
    ''' project file is loaded and Modul1.Start is run. A failure shows the exception text and sets
    ''' errorLevel 3.
    ''' </summary>
    Private Sub StarteDVB()
        Dim hwnd As IntPtr
        Dim windowName As String
        Dim className As String

        'Acad dominant schalten um DVB Fenster zum Schluß im Vordergrund zu sehen 
        If isMicrostationRunning Then
            className = vbNullString
            windowName = MsApp.Caption
            hwnd = FindWindow(className, windowName)
            SetActiveWindow(hwnd)
            '"MIcrostation active geht  nicht zuverlässig"
            ' Microstation auch immer weit oben stellen !
            className = vbNullString
            windowName = MsApp.Caption
            hwnd = FindWindow(className, windowName)
            ' HWND_TOP raises the window to the top. SWP_FLAGS keeps its position and size, so all
            ' 0 coordinates are ignored.
            SetWindowPos(hwnd, HWND_TOP, 0, 0, 0, 0, SWP_FLAGS)
            Try
                MsApp.CadInputQueue.SendKeyin("VBA RUN [TelrovoMSImport]Modul1.Start")
            Catch ex As Exception
                errorLevel = 3
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try

        Else
            className = vbNullString
            windowName = AcadApp.Caption
            hwnd = FindWindow(className, windowName)
            SetActiveWindow(hwnd)
            'MIcrostation active geht  nicht zuverlässig
            ' Acad auch immer weit oben stellen !
            className = vbNullString
            windowName = AcadApp.Caption
            hwnd = FindWindow(className, windowName)
            SetWindowPos(hwnd, HWND_TOP, 0, 0, 0, 0, SWP_FLAGS)
            Try
                ' The 64-bit file is chosen by the bitness of the operating system, not by the
                ' bitness of this process or of the CAD program.
                If Environment.Is64BitOperatingSystem Then
                    AcadApp.LoadDVB(strAppPath & "\TelrovoAcadImport_64.dvb")
                Else
                    AcadApp.LoadDVB(strAppPath & "\TelrovoAcadImport.dvb")
                End If
                AcadApp.RunMacro ("Modul1.Start")
            Catch ex As Exception
                ' When loading or running from the program folder throws, the same two files are
                ' tried again under C:\Temp.
                Try
                    If Environment.Is64BitOperatingSystem Then
                        AcadApp.LoadDVB("c:\Temp\TelrovoAcadImport_64.dvb")
                    Else
                        AcadApp.LoadDVB("c:\Temp\TelrovoAcadImport.dvb")
                    End If
                    AcadApp.RunMacro ("Modul1.Start")

                Catch ex1 As Exception
                    errorLevel = 3
                    MessageBox.Show(ex1.Message)
                    Exit Sub
                End Try
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Only level-3 nodes, the e700 entries, identify a part. With no node selected, as after
    ''' File > Close, no part is selected either.
    ''' </summary>
    Public Function CheckTreeNode() As Boolean

        ' The three fields change only on success. After a failed check they keep the previous
        ' selection, but insertAcadBlock exits before using them.
        If Not TreeView1.SelectedNode Is Nothing AndAlso TreeView1.SelectedNode.Level = 3 Then
            str700 = TreeView1.SelectedNode.Text
            strBname = TreeView1.SelectedNode.ToolTipText
            str110 = TreeView1.SelectedNode.Parent.Text
            Return True
        Else
            If strLanguage = "ENGLISH" Then
                MsgBox("Attention: no unique part selected !" & vbCr & vbCr & "You must select a node of the lowest level of the tree (dimensions) !")
            Else
                MsgBox("Achtung:  es wurde kein eindeutiges Teil ausgewählt !" & vbCr & vbCr & "Dazu muß im Baum immer ein Knoten der untersten Ebene (Abmessungen) gewählt werden !")
            End If
            Return False
        End If

    End Function

    ''' <summary>
    ''' strOrientation is written as View: "3D" or one of the six 2D view names passed by the
    ''' buttons. The steps run in a fixed order: node check, connect, height parse, selection file,
    ''' macro. Each step exits early on failure.
    ''' </summary>
    Private Sub insertAcadBlock(ByVal strOrientation As String)
        Dim fs As FileStream
        Dim sw As StreamWriter
        Dim dezimalSeperator As String

        If Not CheckTreeNode() Then
            Exit Sub
        End If
        ConnectToAutocad()

        Try
            ' CDbl parses with the current culture and keeps a fractional height, as the settings
            ' dialog does.
            dblTextHoehe = CDbl(frmSettings.txtHoehe.Text)
        Catch ex As Exception
            If strLanguage = "ENGLISH" Then
                MsgBox("Wrong textheight for attributes in settings found")
            Else
                MsgBox("Falsche Texthöhen-Angabe für Attribute im Einstellungsdialog")
            End If
            Exit Sub
        End Try

        ' errorLevel is still 1 here when neither CAD program was found, so no file is written.
        If errorLevel = 0 Then
            Try
                ' FileMode.Create overwrites the previous selection, which readLastSelectFile
                ' reads back later. The directory must already exist, as the message in the Catch
                ' says.
                fs = New FileStream("C:\Temp\TelrovoSelection.txt", FileMode.Create)
                sw = New StreamWriter(fs, System.Text.Encoding.GetEncoding(1252))
                sw.WriteLine("[Selektierte Komponente des Telrovo-CadCreators]")
                If ToolStripTextBox1.Text <> "" Then
                    sw.WriteLine("InFile=" & ToolStripTextBox1.Text)
                End If
                sw.WriteLine("AppPath=" & strAppPath)
                sw.WriteLine("Name=" & str110)
                sw.WriteLine("Size=" & str700)
                sw.WriteLine("View=" & strOrientation)
                sw.WriteLine("Block=" & strBname)
                ' A height of 0 or less is written as 90.
                If dblTextHoehe > 0 Then
                    sw.WriteLine("AtrHeight=" & dblTextHoehe)
                Else
                    sw.WriteLine("AtrHeight=90")
                End If

                ' Each key written here must match a prefix parsed in readLastSelectFile.
                If frmSettings.CheckBox1.Checked Then
                    sw.WriteLine("LayerAtribute=" & frmSettings.txtLayerAtr.Text)
                End If

                ' When rbKeine2D or rbSymKeine is chosen, none of that group's keys is written,
                ' and readLastSelectFile falls back to those buttons when the keys are missing.
                If frmSettings.rbLayer.Checked Then
                    sw.WriteLine("LayerInvisible2D=" & frmSettings.txtLayerU.Text)
                End If
                If frmSettings.rbNull.Checked Then
                    sw.WriteLine("LayerInvisible2D=0")
                    sw.WriteLine("ColorInvisible2D=" & frmSettings.txtFarbe.Text)
                    sw.WriteLine("LtypeInvisible2D=" & frmSettings.ComboBoxLtype.SelectedItem)
                End If
                If frmSettings.rbSymLayer.Checked Then
                    sw.WriteLine("LayerSymbolic2D=" & frmSettings.txtSymLayer.Text)
                End If
                If frmSettings.rbSymNull.Checked Then
                    sw.WriteLine("LayerSymbolic2D=0")
                    sw.WriteLine("ColorSymbolic2D=" & frmSettings.txtSymFarbe.Text)
                    sw.WriteLine("LtypeSymbolic2D=" & frmSettings.ComboBoxSymLtype.SelectedItem)
                End If
                ' BlockExport is always written, but BlockCreateNew only when True. The reader
                ' resets both to False and sets them only on the "=True" form.
                If frmSettings.chkExport.Checked Then
                    sw.WriteLine("BlockExport=True")
                Else
                    sw.WriteLine("BlockExport=False")

                End If
                If frmSettings.chkBlockNew.Checked Then
                    sw.WriteLine("BlockCreateNew=True")
                End If

                'Viewer eintragen
                sw.WriteLine("Viewer=" & frmSettings.txtViewer.Text)

                'Dezimal-Trennzeichen eintragen
                dezimalSeperator = Mid(Format(1.1, "0.0"), 2, 1)
                ' dezimalSeperator is the second character of 1.1 formatted in the current
                ' culture: "1.1" gives "." and "1,1" gives ",". AtrHeight above was converted in
                ' the same culture, so this line records which separator it uses.
                sw.WriteLine("Dezimaltrennzeichen=" & dezimalSeperator)

                sw.Close()
            Catch ex As Exception
                If strLanguage = "ENGLISH" Then
                    MsgBox("Error: can't write file c:\temp\TelrovoSelection.txt !" & System.Environment.NewLine & "Please create directory 'c:\temp' if missing ")
                Else
                    MsgBox("Fehler: die Datei c:\temp\TelrovoSelection.txt kann nicht erstellt werden !" & System.Environment.NewLine & System.Environment.NewLine & "Bitte prüfen sie, ob das Verzeichnis 'c:\temp' existiert !")
                End If
                Exit Sub
            End Try
        End If

        If errorLevel = 0 Then
            Try
                'MainForm call DVB fom AutoCAd or Microstation
                StarteDVB()
                ' errorLevel 3 from StarteDVB, which has already shown its own message, gets this
                ' second, generic message and is reset to 0.
                If errorLevel = 3 Then
                    errorLevel = 0
                    If strLanguage = "ENGLISH" Then
                        MsgBox("Error: Can't start the DVB file !")
                    Else
                        MsgBox("Fehler: Kann DVB-Datei nicht ausführen !")
                    End If
                End If
            Catch ex As Exception
                If strLanguage = "ENGLISH" Then
                    MsgBox("Error: Can't start the DVB file !")
                Else
                    MsgBox("Fehler: Kann DVB-Datei nicht ausführen !")
                End If
            End Try

        End If

    End Sub

    Private Sub cmd3D_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd3D.Click
        insertAcadBlock("3D")
    End Sub

    Private Sub PlacePartToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlacePartToolStripMenuItem.Click
        insertAcadBlock("3D")
    End Sub

    ''' <summary>
    ''' The preview is chosen by level. Level 0 never shows one; level 1 uses its own tooltip; level
    ''' 2 uses its own, else its parent's. Level 3 skips its own tooltip, which holds the block
    ''' name, and uses its parent's, else its grandparent's. When no file exists, the default image
    ''' is shown again.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect

        Dim flagError As Boolean = False
        ' "<>" stays for levels 0 and 1, which set no label text.
        Label2.Text = "<>"
        Dim picturePath As String = ""

        If TreeView1.SelectedNode.Level = 0 Then
            flagError = True
        End If
        If TreeView1.SelectedNode.Level = 1 Then
            If TreeView1.SelectedNode.ToolTipText <> "" Then
                picturePath = TreeView1.SelectedNode.ToolTipText
                ' Example: tooltip "b_A_B.jpg" is tried as strPicturePath & "b_A_B.jpg" and, if it
                ' is missing there, as strPicturePath2 & "b_A_B.jpg". That second path is checked
                ' again before it is shown.
                If CheckForFile(strPicturePath & picturePath) Then
                    picturePath = strPicturePath & picturePath
                Else
                    picturePath = strPicturePath2 & picturePath
                End If

                If CheckForFile(picturePath) Then
                    PictureBox1.ImageLocation = picturePath
                    PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
                Else
                    flagError = True
                End If

            Else
                flagError = True
            End If
        End If
        If TreeView1.SelectedNode.Level = 2 Then
            Label2.Text = TreeView1.SelectedNode.Text
            picturePath = TreeView1.SelectedNode.ToolTipText
            If picturePath = "" Then
                picturePath = TreeView1.SelectedNode.Parent.ToolTipText
            End If
            If picturePath <> "" Then
                If CheckForFile(strPicturePath & picturePath) Then
                    picturePath = strPicturePath & picturePath
                Else
                    picturePath = strPicturePath2 & picturePath
                End If
                If CheckForFile(picturePath) Then
                    PictureBox1.ImageLocation = picturePath
                    PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
                Else
                    'Bild des 1.Knoten verwenden
                    picturePath = TreeView1.SelectedNode.Parent.ToolTipText
                    If picturePath <> "" Then
                        If CheckForFile(strPicturePath & picturePath) Then
                            picturePath = strPicturePath & picturePath
                        Else
                            picturePath = strPicturePath2 & picturePath
                        End If
                        If CheckForFile(picturePath) Then
                            PictureBox1.ImageLocation = picturePath
                            PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
                        Else
                            flagError = True
                        End If
                    Else
                        flagError = True
                    End If
                End If
            Else
                flagError = True
            End If
        End If
        If TreeView1.SelectedNode.Level = 3 Then
            Label2.Text = TreeView1.SelectedNode.Parent.Text & " - " & TreeView1.SelectedNode.Text
            picturePath = TreeView1.SelectedNode.Parent.ToolTipText
            If picturePath = "" Then
                picturePath = TreeView1.SelectedNode.Parent.Parent.ToolTipText
            End If
            If picturePath <> "" Then
                If CheckForFile(strPicturePath & picturePath) Then
                    picturePath = strPicturePath & picturePath
                Else
                    picturePath = strPicturePath2 & picturePath
                End If
                If CheckForFile(picturePath) Then
                    PictureBox1.ImageLocation = picturePath
                    PictureBox1.SizeMode = PictureBoxSizeMode.Zoom

                Else
                    'Bild des 2.Knoten verwenden
                    picturePath = TreeView1.SelectedNode.Parent.ToolTipText
                    If picturePath <> "" Then
                        If CheckForFile(strPicturePath & picturePath) Then
                            picturePath = strPicturePath & picturePath
                        Else
                            picturePath = strPicturePath2 & picturePath
                        End If
                        If CheckForFile(picturePath) Then
                            PictureBox1.ImageLocation = picturePath
                            PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
                        Else
                            'Bild des 1.Knoten verwenden
                            picturePath = TreeView1.SelectedNode.Parent.Parent.ToolTipText
                            If picturePath <> "" Then
                                If CheckForFile(strPicturePath & picturePath) Then
                                    picturePath = strPicturePath & picturePath
                                Else
                                    picturePath = strPicturePath2 & picturePath
                                End If
                                If CheckForFile(picturePath) Then
                                    PictureBox1.ImageLocation = picturePath
                                    PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
                                Else
                                    flagError = True
                                End If
                            Else
                                flagError = True
                            End If
                        End If
                    Else
                        flagError = True
                    End If
                End If
            Else
                flagError = True
            End If
        End If

        ' ImageLocation is cleared before Image is set, so InitialImage replaces the last loaded
        ' picture.
        If flagError Then
            PictureBox1.ImageLocation = Nothing
            PictureBox1.Image = PictureBox1.InitialImage
            PictureBox1.SizeMode = PictureBoxSizeMode.CenterImage
        End If

    End Sub

    ''' <summary>
    ''' Parses the selection file written by insertAcadBlock back into frmSettings. The defaults are
    ''' applied only after the file has opened, so without the file the Catch leaves frmSettings as
    ''' it was. With the file, each key not found stays off, or at 90 for the height. Every line is
    ''' tested against every prefix by its first characters.
    ''' </summary>
    Private Sub readLastSelectFile()
        Dim sr As StreamReader
        Dim sline As String

        Try
            sr = New StreamReader("C:\Temp\TelrovoSelection.txt", System.Text.Encoding.GetEncoding(1252))

            frmSettings.CheckBox1.Checked = False

            frmSettings.chkExport.Checked = False
            frmSettings.chkBlockNew.Checked = False

            frmSettings.rbKeine2D.Checked = True
            frmSettings.rbSymKeine.Checked = True

            frmSettings.txtHoehe.Text = "90"

            Do
                ' At end of file sline is Nothing, and no prefix comparison matches on that last
                ' pass.
                sline = sr.ReadLine

                If Mid(sline, 1, 10) = "AtrHeight=" Then
                    frmSettings.txtHoehe.Text = Mid(sline, 11)
                End If

                If Mid(sline, 1, 14) = "LayerAtribute=" Then
                    frmSettings.txtLayerAtr.Text = Mid(sline, 15)
                    frmSettings.CheckBox1.Checked = True
                End If

                'ACAD Settings
                If Mid(sline, 1, 17) = "LayerInvisible2D=" Then
                    frmSettings.txtLayerU.Text = Mid(sline, 18)
                    frmSettings.rbLayer.Checked = True
                End If
                ' insertAcadBlock writes LayerInvisible2D=0 before the two rbNull keys. For such a
                ' file, txtLayerU therefore gets "0" and rbLayer is checked, and the lines after
                ' it set rbNull last.
                If Mid(sline, 1, 17) = "ColorInvisible2D=" Then
                    frmSettings.txtFarbe.Text = Mid(sline, 18)
                    frmSettings.rbNull.Checked = True
                End If
                If Mid(sline, 1, 17) = "LtypeInvisible2D=" Then
                    frmSettings.ComboBoxLtype.SelectedItem = Mid(sline, 18)
                    frmSettings.rbNull.Checked = True
                    Err.Clear()
                End If

                'Microstation Settings
                If Mid(sline, 1, 16) = "LayerSymbolic2D=" Then
                    frmSettings.txtSymLayer.Text = Mid(sline, 17)
                    frmSettings.rbSymLayer.Checked = True
                End If
                If Mid(sline, 1, 16) = "ColorSymbolic2D=" Then
                    frmSettings.txtSymFarbe.Text = Mid(sline, 17)
                    frmSettings.rbSymNull.Checked = True
                End If
                If Mid(sline, 1, 16) = "LtypeSymbolic2D=" Then
                    frmSettings.ComboBoxSymLtype.SelectedItem = Mid(sline, 17)
                    frmSettings.rbSymNull.Checked = True
                    Err.Clear()
                End If

                ' Only the exact "=True" forms match; "BlockExport=False" leaves the reset value.
                If Mid(sline, 1, 16) = "BlockExport=True" Then
                    frmSettings.chkExport.Checked = True
                End If
                If Mid(sline, 1, 19) = "BlockCreateNew=True" Then
                    frmSettings.chkBlockNew.Checked = True
                End If

                If Mid(sline, 1, 7) = "Viewer=" Then
                    frmSettings.txtViewer.Text = Mid(sline, 8)
                End If


            Loop Until sline Is Nothing
            sr.Close()

        Catch
            'mach nix
        End Try
    End Sub


    ''' <summary>
    ''' It connects first so the line-type lists can be filled from the open drawing.
    ''' readLastSelectFile runs after that so saved line-type names can be selected in the refilled
    ''' lists. Without ThisDrawing, both lists stay empty.
    ''' </summary>
    Private Sub cmdSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSettings.Click
        Dim objLtype As Object

        ConnectToAutocad()

        frmSettings.ComboBoxLtype.Items.Clear()
        frmSettings.ComboBoxSymLtype.Items.Clear()
        If Not IsNothing(ThisDrawing) Then


            Try

                For Each objLtype In ThisDrawing.linetypes
                    If objLtype.name <> "ByBlock" Then
                        frmSettings.ComboBoxLtype.Items.Add(objLtype.name)
                        frmSettings.ComboBoxSymLtype.Items.Add(objLtype.name)
                    End If
                Next objLtype
                ' Index 1 preselects the second line type. With fewer than two entries this
                ' throws, and the empty Catch keeps the lists as filled.
                frmSettings.ComboBoxLtype.SelectedIndex = 1
                frmSettings.ComboBoxSymLtype.SelectedIndex = 1
            Catch ex As Exception

            End Try
        End If

        readLastSelectFile()

        frmSettings.Show()

    End Sub

    ''' <summary>
    ''' This leaves no node selected, which CheckTreeNode and Button1_Click check for. With the text
    ''' empty, insertAcadBlock writes no InFile line.
    ''' </summary>
    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        TreeView1.Nodes.Clear()
        ToolStripTextBox1.Text = ""
    End Sub

    ''' <summary>
    ''' The six view buttons differ only in the View value they pass on.
    ''' </summary>
    Private Sub cmdTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTop.Click
        insertAcadBlock("2D-TOP")
    End Sub

    Private Sub cmdBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBottom.Click
        insertAcadBlock("2D-BOTTOM")
    End Sub

    Private Sub cmdFront_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFront.Click
        insertAcadBlock("2D-FRONT")
    End Sub

    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.Click
        insertAcadBlock("2D-BACK")
    End Sub

    Private Sub cmdLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLeft.Click
        insertAcadBlock("2D-LEFT")
    End Sub

    Private Sub cmdRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRight.Click
        insertAcadBlock("2D-RIGHT")
    End Sub

    ''' <summary>
    ''' Sets German texts on this form and on frmSettings. Messages follow strLanguage, which is set
    ''' last.
    ''' </summary>
    Private Sub DeutschToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeutschToolStripMenuItem.Click
        ToolStripMenuItem1.Text = "Sprache"
        FileToolStripMenuItem.Text = "Datei"
        HelpToolStripMenuItem.Text = "Hilfe"
        cmdSettings.Text = "Einstellungen"
        GroupBox1.Text = "Geometrie exportieren"

        With frmSettings
            .Text = "Allgemeine Einstellungen"
            .GroupBox2.Text = "Einstellungen für Block-Attribute"
            .Label1.Text = "Texthöhe für Blockattribute"
            .CheckBox1.Text = "Attribute auf eigenen Layer ablegen"
            .GroupBox1.Text = "Einstellungen für unsichtbare 2D Kanten"
            .rbKeine2D.Text = "Unsichtbare Kanten nicht darstellen"
            .rbLayer.Text = "Unsichtbare Kanten auf folgenden Layer ablegen"
            .rbNull.Text = "Auf Layer 0 mit eigener Farbe und Linientyp ablegen"
            .Label2.Text = "Farbe"
            .Label3.Text = "Linientyp"
            .Label4.Text = "(256 steht für VONLAYER)"
            .GroupBox3.Text = "Einstellungen für 2D-Symbolik"
            .rbSymKeine.Text = "Symbolik Kanten nicht darstellen"
            .rbSymLayer.Text = "Symbolik auf folgenden Layer ablegen"
            .rbSymNull.Text = "Auf Layer 0 mit eigener Farbe und Linientyp ablegen"
            .Label10.Text = "Farbe"
            .Label9.Text = "Linientyp"
            .Label8.Text = "(256 steht für VONLAYER)"
            .chkExport.Text = "Blockgeometrie zusätzlich in eine DWG-Datei exportieren"
            .chkBlockNew.Text = "Blöcke in AutoCAD neu erzeugen"
            .cmdSearchViewer.Text = "suchen"
        End With

        strLanguage = "DEUTSCH"

    End Sub
    ''' <summary>
    ''' English counterpart of DeutschToolStripMenuItem_Click, also called by MainForm_Load for the
    ''' "E" argument.
    ''' </summary>
    Private Sub SetEnglishLanguage()
        ToolStripMenuItem1.Text = "Language"
        FileToolStripMenuItem.Text = "File"
        HelpToolStripMenuItem.Text = "Help"
        cmdSettings.Text = "Settings"
        GroupBox1.Text = "Export geometry"
        With frmSettings
            .Text = "Settings"
            .GroupBox2.Text = "Settings for block attributes"
            .Label1.Text = "Textheight for block attributes"
            .CheckBox1.Text = "Attributes on separate layer"
            .GroupBox1.Text = "Settings for hidden 2D objects"
            .rbKeine2D.Text = "Suppress hidden objects"
            .rbLayer.Text = "Draw hidden objects on separate layer"
            .rbNull.Text = "Draw on layer 0 with local color and linetype"
            .Label2.Text = "Color"
            .Label3.Text = "Linetype"
            .Label4.Text = "(256 for BYLAYER)"
            .GroupBox3.Text = "Settings for 2D symbolic"
            .rbSymKeine.Text = "Suppress symblic"
            .rbSymLayer.Text = "Draw symbolic on separate layer"
            .rbSymNull.Text = "Draw symbolic on layer 0 with local color and linetype"
            .Label10.Text = "Color"
            .Label9.Text = "Linetype"
            .Label8.Text = "(256 for BYLAYER)"
            .chkExport.Text = "Export block geometry to DWG file"
            .chkBlockNew.Text = "Redefine blocks in AutoCAD"
            .cmdSearchViewer.Text = "browse"
        End With

        strLanguage = "ENGLISH"
    End Sub

    Private Sub EnglishToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnglishToolStripMenuItem.Click
        SetEnglishLanguage()
    End Sub

    ''' <summary>
    ''' Opens a DWF drawing of the selected node in the viewer program from the settings. The file
    ''' name comes from the node's tooltip and, for level 3, also from the parent's text, with every
    ''' "." replaced by "_". Levels 0 and 1 never start the viewer.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim hwnd As Long
        Dim selNode As String
        Dim selNodeParent As String
        Dim i As Integer
        Dim checkAvailableFile As Boolean
        Dim viewerFileName As String
        Dim dwfFileName As String


        ' After File > Close no node is selected, and there is nothing to view.
        If TreeView1.SelectedNode Is Nothing Then
            If strLanguage = "ENGLISH" Then
                MsgBox("Attention: no unique part in the tree selected !")
            Else
                MsgBox("Achtung:  es wurde kein eindeutiges Teil im Baum ausgewählt !")
            End If
            Exit Sub
        End If

        ' A top node has no parent; the level check below reports it.
        selNode = TreeView1.SelectedNode.ToolTipText
        If TreeView1.SelectedNode.Level > 0 Then selNodeParent = TreeView1.SelectedNode.Parent.Text

        ' Example: "A.B.C" becomes "A_B_C", one dot per pass.
        i = InStr(selNode, ".")
        While i > 0
            selNode = Mid(selNode, 1, i - 1) & "_" & Mid(selNode, i + 1)
            i = InStr(selNode, ".")
        End While

        ' For a top node selNodeParent stays Nothing; InStr on Nothing gives 0, so the loop does
        ' not run.
        i = InStr(selNodeParent, ".")
        While i > 0
            selNodeParent = Mid(selNodeParent, 1, i - 1) & "_" & Mid(selNodeParent, i + 1)
            i = InStr(selNodeParent, ".")
        End While


        hwnd = GetDesktopWindow()
        dwfFileName = "c:\temp\dummy.dwf"
        viewerFileName = frmSettings.txtViewer.Text

        ' An empty or nonexistent viewer path ends here with a message, before any DWF lookup.
        If viewerFileName = "" Then
            checkAvailableFile = False
        Else
            checkAvailableFile = CheckForFile(viewerFileName)
            If checkAvailableFile Then

            Else
                checkAvailableFile = False
            End If
        End If
        If Not (checkAvailableFile) Then
            If strLanguage = "ENGLISH" Then

                MsgBox("Viewer program not found !" & vbCr & vbCr & "Please enter viewer path under SETTINGS ! ")
            Else
                MsgBox("Viewer-Programm nicht gefunden !" & vbCr & vbCr & "Bitte unter EINSTELLUNGEN den Viewer-Pfad eintragen !")
            End If
            Exit Sub
        End If


        ' Lookup order: app\DWF\node, app\DWF\parent, app\node, app\parent, each with ".dwf"; the
        ' first that exists wins. If none exists, dwfFileName keeps its starting value under
        ' c:\temp, and the check below decides on that file.
        If TreeView1.SelectedNode.Level = 3 Then
            ' 3. Ebene 
            checkAvailableFile = False
            If CheckForFile(strAppPath & "\DWF\" & selNode & ".dwf") Then
                checkAvailableFile = True
                dwfFileName = strAppPath & "\DWF\" & selNode & ".dwf"
            End If
            If checkAvailableFile = False Then
                If CheckForFile(strAppPath & "\DWF\" & selNodeParent & ".dwf") Then
                    checkAvailableFile = True
                    dwfFileName = strAppPath & "\DWF\" & selNodeParent & ".dwf"
                End If
            End If
            If checkAvailableFile = False Then
                If CheckForFile(strAppPath & "\" & selNode & ".dwf") Then
                    checkAvailableFile = True
                    dwfFileName = strAppPath & "\" & selNode & ".dwf"
                End If
            End If
            If checkAvailableFile = False Then
                If CheckForFile(strAppPath & "\" & selNodeParent & ".dwf") Then
                    checkAvailableFile = True
                    dwfFileName = strAppPath & "\" & selNodeParent & ".dwf"
                End If
            End If
            If CheckForFile(dwfFileName) Then
                ' The viewer program is opened with the DWF path, quoted for blanks in it, as its
                ' parameter; 1 shows the window normally.
                ShellExecute(0, "Open", viewerFileName, """" & dwfFileName & """", "", 1)
            Else
                If strLanguage = "ENGLISH" Then
                    MsgBox("No DWF-File found ! " & dwfFileName)
                Else
                    MsgBox("Kein DWF-File gefunden ! " & dwfFileName)
                End If
            End If
        End If
        ' Level 2 tries only the node's own name, first in app\DWF and then in the program folder.
        ' Its tooltip is a picture name, so "b_A_B.jpg" is looked for as "b_A_B_jpg.dwf".
        If TreeView1.SelectedNode.Level = 2 Then
            ' 2. Ebene 
            checkAvailableFile = False
            If CheckForFile(strAppPath & "\DWF\" & selNode & ".dwf") Then
                checkAvailableFile = True
                dwfFileName = strAppPath & "\DWF\" & selNode & ".dwf"
            End If
            If checkAvailableFile = False Then
                If CheckForFile(strAppPath & "\" & selNode & ".dwf") Then
                    checkAvailableFile = True
                    dwfFileName = strAppPath & "\" & selNode & ".dwf"
                End If
            End If
            If CheckForFile(dwfFileName) Then
                ShellExecute(0, "Open", viewerFileName, """" & dwfFileName & """", "", 1)
            Else
                If strLanguage = "ENGLISH" Then
                    MsgBox("No DWF-File found ! ")
                Else
                    MsgBox("Kein DWF-File gefunden ! ")
                End If
            End If
        End If
        ' Levels 0 and 1 reach only this message, after the viewer check above has passed.
        If TreeView1.SelectedNode.Level = 0 Or TreeView1.SelectedNode.Level = 1 Then
            If strLanguage = "ENGLISH" Then
                MsgBox("Attention: no unique part in the tree selected !")
            Else
                MsgBox("Achtung:  es wurde kein eindeutiges Teil im Baum ausgewählt !")
            End If
        End If


    End Sub

    ''' <summary>
    ''' strLanguage picks the English or the German help form.
    ''' </summary>
    Private Sub HelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.Click
        If strLanguage = "ENGLISH" Then
            frmHelp.Show()
        Else
            frmHilfe.Show()
        End If
    End Sub

End Class
