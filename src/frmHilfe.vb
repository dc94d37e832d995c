' Shows a fixed German-language help text for the application in a list box and lets the user
' dismiss it. When the form first loads, its Load handler empties lstHelp and adds the text line
' by line. Each Add becomes one display row, so the strings themselves fix all wrapping and
' indentation rather than the control. Dismissing goes through Button1, whose handler hides the
' form instead of closing it, so the same instance can be shown again with its list already
' filled.
Option Strict On
Option Explicit On

Public Class frmHilfe

    Private Sub Button1_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs)


        Me.Hide()   'diese Form nur verstecken

    End Sub

    ''' <summary>
    ''' Load fires once per form instance. Hiding and re-showing the form therefore keeps the list
    ''' as built here and does not run this code again.
    ''' </summary>
    Private Sub frmHilfe_Load(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) _
                              Handles MyBase.Load

        ' Emptying first means the list ends up holding exactly the rows added below, in order,
        ' whatever it held before.
        Me.lstHelp.Items.Clear()

        ' Spacer rows are a single space character, and each Add appends one row at the end. The
        ' order of these calls is the order the user reads.
        Me.lstHelp.Items.Add(" ")
        ' This title row names the program, its owner and its release, and the row of underscores
        ' below it acts as a horizontal rule.
        Me.lstHelp.Items.Add("MisaVio V1.0.1, (c) Telrovo Komponenten, Juli 2013")
        Me.lstHelp.Items.Add("______________________________________________________________________________________________________")
        Me.lstHelp.Items.Add(" ")
        Me.lstHelp.Items.Add("Um Produktgeometrien des Geschäftsbereiches Telrovo-Komponenten mit dem Programm MisaVio in")
        Me.lstHelp.Items.Add("AutoCAD einfügen zu können, sind folgende Voraussetzungen erforderlich und es ist wie folgt vorzugehen:")
        Me.lstHelp.Items.Add(" ")
        ' This is the prerequisites section: the required companion program, the supported CAD
        ' versions and a framework install step. Every section header here is followed by a dashed
        ' row and a spacer row.
        Me.lstHelp.Items.Add("Voraussetzungen:")
        Me.lstHelp.Items.Add("----------------------------")
        Me.lstHelp.Items.Add(" ")
        Me.lstHelp.Items.Add("  -    Das Auslegungs-Programm Kompaus 4 (ab Version 4.26) muss auf dem Rechner des Anwenders installiert sein.")
        Me.lstHelp.Items.Add("  -    Aktuell werden die AutoCAD-Versionen 2006, 2007, 2008 und 2009 unterstützt.")
        Me.lstHelp.Items.Add("  -    Anwender von AutoCAD 2006 müssen vor Nutzung des MisaVios die Software .NET Framework 2.0  von")
        Me.lstHelp.Items.Add("       Microsoft installieren (diese kann jederzeit kostenfrei von der Microsoft-Homepage heruntergeladen werden).")
        Me.lstHelp.Items.Add(" ")
        Me.lstHelp.Items.Add(" ")
        ' These are the numbered steps. A long step is split over several Add calls, and its
        ' continuation rows start with extra spaces so they line up under the step text. Keep that
        ' indentation when editing or inserting a step, because the list box will not wrap or
        ' indent on its own.
        Me.lstHelp.Items.Add("Vorgehensweise:")
        Me.lstHelp.Items.Add("--------------------------")
        Me.lstHelp.Items.Add(" ")
        Me.lstHelp.Items.Add("  1.   AutoCAD muss gestartet und die gewünschte Ziel-Zeichnung geöffnet sein.")
        Me.lstHelp.Items.Add("  2.   Start des Programmes Kompaus 4 und Vorauswahl der gewünschten Komponente (ggfs. nach vorheriger Auslegung).")
        Me.lstHelp.Items.Add("  3.   Entweder über die rechte Maustaste oder über das Abrollmenü Datei den Menüpunkt Einfügen in AutoCAD wählen.")
        Me.lstHelp.Items.Add("  4.   Kompaus 4 erzeugt einen XML-File mit den Beschreibungsdaten der ausgewählten Komponente und startet den MisaVio.")
        Me.lstHelp.Items.Add("  5.   Der MisaVio liest diesen XML-File und bietet die in Kompaus vorausgewählten Teile in einer Baum-Struktur zur ")
        Me.lstHelp.Items.Add("        Endauswahl an. Der Anwender muss nun genau eine spezifische Produktausprägung identifizieren, d.h. es ist ein Knoten auf ")
        Me.lstHelp.Items.Add("        der untersten Strukturebene des Baumes zu identifizieren.")
        Me.lstHelp.Items.Add("  6.   Nach Festlegung oder Überprüfung der Einstellungen (siehe unten) wird über den entsprechenden Button, z.B. 3D oder 2D-TOP, ")
        Me.lstHelp.Items.Add("        die gewünschte CAD-Geometrie oder deren Ansicht angefordert. ")
        ' Step seven states that a block is built and offered for insertion at a chosen point and
        ' rotation angle. Step eight below covers the optional viewer preview and where preview
        ' files are looked for.
        Me.lstHelp.Items.Add("  7.   Der MisaVio erzeugt einen AutoCAD-Block und bietet diesen dann zum Einfügen in der aktuellen Zeichnung an.")
        Me.lstHelp.Items.Add("        Nach Angabe eines Einfügepunktes und eines Drehwinkels wird der Block auf dem aktuellen Layer abgelegt.")
        Me.lstHelp.Items.Add("  8.   Wenn auf dem Rechner des Anwenders ein DWF-Viewer installiert ist (siehe Einstellungen) und die DWF-Datei dieses Teiles ")
        Me.lstHelp.Items.Add("        entweder im Verzeichnis der Datei MisaVio.exe oder im Unterverzeichnis DWF vorliegt, kann diese Datei zur ")
        Me.lstHelp.Items.Add("        Voransicht über den Viewer-Button angezeigt werden.")
        Me.lstHelp.Items.Add(" ")
        Me.lstHelp.Items.Add(" ")
        ' This handler adds the same German literals every time, and nothing here reads a language
        ' setting.
        Me.lstHelp.Items.Add("Sprachwahl:")
        Me.lstHelp.Items.Add("--------------------")
        Me.lstHelp.Items.Add(" ")
        Me.lstHelp.Items.Add("  Über das Abrollmenü Sprache kann man zwischen den Dialogsprachen Deutsch und Englisch umschalten.")
        Me.lstHelp.Items.Add(" ")
        Me.lstHelp.Items.Add(" ")
        ' This section describes the separate settings dialog: attribute text height and layer,
        ' and how hidden edges and 2D symbols are drawn. The three choices under each of those two
        ' options sit one indentation level deeper. The section also covers drawing-file export,
        ' forced block redefinition and the preview viewer.
        Me.lstHelp.Items.Add("Einstellmöglichkeiten:")
        Me.lstHelp.Items.Add("---------------------------------")
        Me.lstHelp.Items.Add(" ")
        Me.lstHelp.Items.Add("  Über den Button Einstellungen kann der Anwender die in AutoCAD zu erzeugende Geometrie beeinflussen. ")
        Me.lstHelp.Items.Add("  Es wird ein weiteres Dialogfenster geöffnet in dem man folgendes festlegen kann:")
        Me.lstHelp.Items.Add(" ")
        Me.lstHelp.Items.Add("  -  Texthöhe für die Blockattribute HERSTELLER und TYP ")
        Me.lstHelp.Items.Add(" ")
        Me.lstHelp.Items.Add("  -  Layer für die Blockattribute (Default wäre der Layer 0)")
        Me.lstHelp.Items.Add(" ")
        Me.lstHelp.Items.Add("  -  Darstellung der unsichtbaren Kanten in den 2D-Ansichten")
        Me.lstHelp.Items.Add("        -  gar nicht darstellen")
        Me.lstHelp.Items.Add("        -  auf einem bestimmten Layer darstellen")
        Me.lstHelp.Items.Add("        -  auf Layer 0 mit eigener Farbe und eigenem Linientyp darstellen")
        Me.lstHelp.Items.Add(" ")
        Me.lstHelp.Items.Add("  -  Darstellung der 2D-Symbolik (falls vorhanden)")
        Me.lstHelp.Items.Add("        -  gar nicht darstellen")
        Me.lstHelp.Items.Add("        -  auf einem bestimmten Layer darstellen")
        Me.lstHelp.Items.Add("        -  auf Layer 0 mit eigener Farbe und eigenem Linientyp darstellen")
        Me.lstHelp.Items.Add(" ")
        Me.lstHelp.Items.Add("  -  Die erzeugte Blockgeometrie kann zusätzlich in eine externe DWG-Datei exportiert werden.")
        Me.lstHelp.Items.Add("     Die DWG-Dateien werden im Unterverzeichnis DWG des Verzeichnisses in dem sich die Datei MisaVio.exe befindet")
        Me.lstHelp.Items.Add("     abgelegt. Sollte das DWG-Verzeichnis nicht existieren, werden die Dateien direkt im Verzeichnis dieser Anwendung abgelegt.")
        Me.lstHelp.Items.Add(" ")
        Me.lstHelp.Items.Add("  -  Wenn die Blockdarstellung nachträglich geändert werden soll, z.B. der Layer für unsichtbare 2D-Kanten, kann")
        Me.lstHelp.Items.Add("     AutoCAD über einen Schalter aufgefordert werden, bereits vorhandene interne Blöcke zu ignorieren und die Blöcke neu zu ")
        Me.lstHelp.Items.Add("     erzeugen (bzw. zu redefinieren).")
        Me.lstHelp.Items.Add(" ")
        Me.lstHelp.Items.Add("  -  Wenn das Anwendersystem über einen DWF-Viewer verfügt, kann dieser hier vorgegeben werden.")
        Me.lstHelp.Items.Add("     Über den Viewer-Button können dann vorhandene DWF-Dateien zu den Komponenten angezeigt werden.")
        Me.lstHelp.Items.Add("     Die DWF-Dateien werden dabei im Verzeichnis dieser Anwendung (also im Verzeichnis der Datei MisaVio.exe) und ")
        Me.lstHelp.Items.Add("     im Unterverzeichnis DWF gesucht.")
        Me.lstHelp.Items.Add(" ")
        Me.lstHelp.Items.Add(" ")
        ' These are general usage notes: layers created on demand, linetype choices limited to
        ' those loaded, a preference for existing exported files, and opening a catalogue file
        ' when no product was preselected. The trademark rows and a closing spacer follow.
        Me.lstHelp.Items.Add("Hinweise:")
        Me.lstHelp.Items.Add("--------------")
        Me.lstHelp.Items.Add(" ")
        Me.lstHelp.Items.Add("  -  Geforderte Layer werden bei Bedarf erzeugt.")
        Me.lstHelp.Items.Add("  -  Es stehen nur die Linientypen zur Wahl, die in der aktuellen Zeichnung tatsächlich geladen sind.")
        Me.lstHelp.Items.Add("  -  Wenn der Schalter zum Erzeugen von DWG-Dateien gesetzt ist, werden bevorzugt bereits vorhandene externe DWG-Dateien")
        Me.lstHelp.Items.Add("     als Block eingefügt, d.h. hier werden dann keine neuen Blöcke generiert.")
        Me.lstHelp.Items.Add("  -  Wenn der MisaVio ohne vorherige Produktauswahl durch das Programm Kompaus gestartet wird, werden durch ")
        Me.lstHelp.Items.Add("     Öffnen der Datei 'cad_database.xml' über das Abrollmenü 'Datei' alle derzeit als CAD-Geometrie verfügbaren Produkte")
        Me.lstHelp.Items.Add("     zur Auswahl bereitgestellt.")
        Me.lstHelp.Items.Add("  -  bei der Einfügung der Komponenten darf im AutoCAD-Fenster kein Dialogfenster aktiv sein !")
        Me.lstHelp.Items.Add("  -  bei der Einfügung der Komponenten darf im AutoCAD-Fenster kein Befehle aktiv sein (wie z.B. PAN oder 3DORBIT) !")
        Me.lstHelp.Items.Add(" ")
        Me.lstHelp.Items.Add("  AutoCAD ®, DWG ™ und DWF ™ sind geschützte Marken, Warenzeichen, Produkte oder Datenformate der Autodesk ® Inc., USA")
        Me.lstHelp.Items.Add("  Microsoft .NET Framework ist ein urheberrechtl. geschütztes Produkt der Microsoft ® Corporation, USA")
        Me.lstHelp.Items.Add(" ")
    End Sub

    ''' <summary>
    ''' Hiding rather than closing keeps this instance and its filled list alive for the next Show.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Hide()   'diese Form nur verstecken

    End Sub
End Class
