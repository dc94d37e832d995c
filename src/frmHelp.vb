''' <summary>
''' Shows a fixed, read-only help text in a list box, one row per line of text. The load handler
''' clears the list and fills it once when the form first loads. The wired button only hides the
''' form, so the same instance keeps its filled list and can be shown again.
''' </summary>
Public Class frmHelp
    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Runs when the form first loads, not on each later Show of a hidden instance, so the rows
    ''' built here persist through every hide and show cycle for as long as the instance lives.
    ''' </summary>
    Private Sub frmHelp_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Clearing first means the list holds only the rows added below, even if items were placed
        ' in it at design time, so no text appears twice.
        lstHelp.Items.Clear()

        ' Each Add call produces exactly one list row, and rows appear in the order they are
        ' added, so the sequence of calls below is the page layout.
        lstHelp.Items.Add("MisaVio V1.0.1, (c) Telrovo Komponenten,  July 2013 ")
        ' A row of underscores serves as a horizontal rule under the title, because a list box
        ' offers no other text formatting.
        lstHelp.Items.Add("______________________________________________________________________________________________________ ")
        ' Rows holding only spaces show as blank lines and separate the sections. The trailing
        ' spaces on other rows have no visible effect.
        lstHelp.Items.Add(" ")
        lstHelp.Items.Add("The following preconditions and steps are required for inserting product geometries of the  ")
        lstHelp.Items.Add("Telrovo-Komponenten Division into AutoCAD using the MisaVio program: ")
        lstHelp.Items.Add(" ")
        lstHelp.Items.Add("Prerequisites: ")
        lstHelp.Items.Add("-------------------- ")
        lstHelp.Items.Add(" ")
        ' The leading spaces and dash mark an indented bullet item. A list box neither wraps nor
        ' styles text, so all indentation comes from literal spaces.
        lstHelp.Items.Add("  -    Our product layout program Kompaus 4 (from Version 4.26 upwards) must be installed on the user's computer. ")
        lstHelp.Items.Add("  -    Presently, AutoCAD versions 2006, 2007, 2008 and 2009 are supported. ")
        ' This sentence is too long for one row, so it continues on the next Add with extra
        ' indent. The two calls must stay adjacent and in this order, or the sentence breaks
        ' apart.
        lstHelp.Items.Add("  -    AutoCAD 2006 users have to install the Microsoft software .NET Framework 2.0 before they can use ")
        lstHelp.Items.Add("       MisaVio (can be downloaded at any time free of cost from the Microsoft Homepage). ")
        lstHelp.Items.Add(" ")
        lstHelp.Items.Add(" ")
        lstHelp.Items.Add("Operations: ")
        lstHelp.Items.Add("------------------ ")
        lstHelp.Items.Add(" ")
        lstHelp.Items.Add("  1.   Start AutoCAD and open the desired drawing. ")
        lstHelp.Items.Add("  2.   Start Kompaus 4 and select the desired element (after sizing, if required). ")
        lstHelp.Items.Add("  3.   Select 'Insert in AutoCAD' either by using the right-hand mouse button or from the 'file' pull-down menue.")
        lstHelp.Items.Add("  4.   Kompaus 4 generates a XML-file with the data of the selected element and starts the MisaVio. ")
        ' Numbered steps that run past one row continue on an indented row below. The step numbers
        ' are literal text, so inserting or removing a step means renumbering the later rows by
        ' hand.
        lstHelp.Items.Add("  5.   The MisaVio reads the XML-file and offers the parts preselected under Kompaus in a tree structure for")
        lstHelp.Items.Add("        final selection. Now the user has to identify a specific product, i.e. a knot on the lowest tree level must be identified.")
        lstHelp.Items.Add("  6.   After having set or reviewed the settings (see below) use the corresponding button, e.g. 3D or 2D-TOP, ")
        lstHelp.Items.Add("        to call up the desired CAD geometry or its view.  ")
        lstHelp.Items.Add("  7.   The MisaVio generates an AutoCAD block and offers it for insertion in the open drawing. ")
        lstHelp.Items.Add("        After entering of an insertion point and rotation angle, the block is placed onto the current layer. ")
        lstHelp.Items.Add("  8.   With a DWF viewer on the user's computer (see settings) and the element's DWF file being saved either in the ")
        lstHelp.Items.Add("        MisaVio.exe directory or in the DWF subdirectory the viewer button can be used to generate a preview of the file.")
        lstHelp.Items.Add(" ")
        lstHelp.Items.Add(" ")
        lstHelp.Items.Add("Language: ")
        lstHelp.Items.Add("----------------- ")
        lstHelp.Items.Add(" ")
        lstHelp.Items.Add("  Use the pull-down menue 'language' to switch between the dialogue languages German and English. ")
        lstHelp.Items.Add(" ")
        lstHelp.Items.Add(" ")
        lstHelp.Items.Add("Settings: ")
        lstHelp.Items.Add("------------- ")
        lstHelp.Items.Add(" ")
        lstHelp.Items.Add("  The user can influence the geometry to be generated in AutoCAD with the help of the 'settings' button.  ")
        lstHelp.Items.Add("  A dialogue window is opened allowing the following settings: ")
        lstHelp.Items.Add(" ")
        lstHelp.Items.Add("  -  Text height for MANUFACTURER and TYPE block attributes  ")
        lstHelp.Items.Add(" ")
        lstHelp.Items.Add("  -  Block attribute layer (Default = Layer 0) ")
        lstHelp.Items.Add(" ")
        ' Sub-options sit one level deeper under their parent bullet through a larger run of
        ' leading spaces, with the same dash marker.
        lstHelp.Items.Add("  -  Representation of invisible edges in 2D views ")
        lstHelp.Items.Add("        -  no representation ")
        lstHelp.Items.Add("        -  representation on specific layer ")
        lstHelp.Items.Add("        -  representation on layer 0 with intrinsic colour and line type ")
        lstHelp.Items.Add(" ")
        lstHelp.Items.Add("  -  Representation of 2D symbols (if any) ")
        lstHelp.Items.Add("        -  no representation ")
        lstHelp.Items.Add("        -  representation on specific layer ")
        lstHelp.Items.Add("        -  representation on layer 0 with intrinsic colour and line type ")
        lstHelp.Items.Add(" ")
        lstHelp.Items.Add("  -  The generated block geometry can additionally be exported to an external DWG file. ")
        lstHelp.Items.Add("     The DWG files are saved in the DWG subdirectory of the correspondent directory with the MisaVio.exe file.")
        lstHelp.Items.Add("      If such DWG directory does not exist, the files are saved directly in the application directory. ")

        ' This spacer row holds two spaces and renders the same as the single-space blank rows.
        lstHelp.Items.Add("  ")

        lstHelp.Items.Add("  -  If the block representation shall be changed later, e.g. the layer for invisible 2D edges, a checkbox  ")
        lstHelp.Items.Add("     can be activated to make AutoCAD ignore already existing internal blocks and generate such blocks anew ")
        lstHelp.Items.Add("     (or redefine such blocks). ")
        lstHelp.Items.Add(" ")
        lstHelp.Items.Add("  -  If the user system includes a DWF viewer, such viewer can be entered here with corresponding path. ")
        lstHelp.Items.Add("     The viewer button can then be used to display existing DWF files pertaining to the elements. ")
        lstHelp.Items.Add("     The DWF files are searched in the application directory (that means in the directory with the  ")
        lstHelp.Items.Add("     MisaVio.exe file) and in the DWF subdirectory. ")
        lstHelp.Items.Add("  ")
        lstHelp.Items.Add("  ")
        lstHelp.Items.Add("Remarks: ")
        lstHelp.Items.Add("--------------- ")
        lstHelp.Items.Add(" ")
        lstHelp.Items.Add("  -  Layers are generatd as required. ")
        lstHelp.Items.Add("  -  Only those line types can be selected which are actually loaded for the opened drawing. ")
        lstHelp.Items.Add("  -  If the checkbox for DWG file generation is activated, blocks of already existing external DWG files are ")
        lstHelp.Items.Add("     inserted preferably, i.e. new blocks are generated only in cases where applicable blocks do not exist. ")
        lstHelp.Items.Add("  -  If the MisaVio is started without prior product selection in the Kompaus programme, all  ")
        lstHelp.Items.Add("     products currently available as CAD geometry are offered for selection by opening the Cad_Database.xml  ")
        lstHelp.Items.Add("     file via the 'file' pull-down menue.  ")
        lstHelp.Items.Add("  -  There should be no open dialogue in Autocad when inserting a component")
        lstHelp.Items.Add("  -  There should be no open command in Autocad when inserting a component, for example PAN or 3DORBIT")
        lstHelp.Items.Add(" ")
        ' The closing notice rows are the last items in the list, after a single blank separator
        ' row.
        lstHelp.Items.Add("  AutoCAD ®, DWG ™ and DWF ™ are proprietary brands, trademarks or file formats of Autodesk ® Inc., USA ")
        lstHelp.Items.Add("  Microsoft .NET Framework is a copyrighted product of Microsoft ® Corporation, USA ")
    End Sub

    ''' <summary>
    ''' Hides the form instead of closing it, so the form is not disposed. The caller can show the
    ''' same instance again with its list already filled, and the load handler does not run a second
    ''' time.
    ''' </summary>
    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Hide()
    End Sub
End Class
