''' <summary>
''' Shows a fixed block of German usage instructions as rows of a list box. The whole text is built
''' in the Load handler, with one Add call for each visible row. The button only hides the window.
''' Because Hide keeps the form instance alive, showing the same instance again reuses the filled
''' list without running Load a second time, while a new instance of the form repeats the whole
''' fill.
''' </summary>
Public Class frmHilfetest


    ''' <summary>
    ''' Hides instead of closing, so the form is not disposed and the caller can show this same
    ''' instance again with its list intact.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Runs before the form is first displayed, so the list is complete when the user first sees
    ''' it. The order of the Add calls is the order of the rows on screen, so new help text must be
    ''' added at the matching position among the calls.
    ''' </summary>
    Private Sub frmHilfetest_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Clearing first keeps the list from holding two copies of the text if Load runs again on
        ' the same list box. It also drops any items set in the designer.
        lstHelp.Items.Clear()
        ' A single-space item appears as an empty row and gives vertical spacing. Every spacer in
        ' the list is added this way.
        lstHelp.Items.Add(" ")
        lstHelp.Items.Add("MisaVio V1.0, (c) Telrovo Komponenten,  beltatia GmbH,  März 2008")
        ' A list box shows plain strings without formatting, so rows of underscores and, further
        ' down, hyphens stand in for rules beneath headings.
        lstHelp.Items.Add("______________________________________________________________________________________________________")
        lstHelp.Items.Add(" ")
        ' A list box item does not wrap, so each paragraph is split by hand across several Add
        ' calls. A sentence that runs onto the next row continues in the next string, so changing
        ' the wording may require moving text between neighbouring calls.
        lstHelp.Items.Add("Um Produktgeometrien der beltatia GmbH, Geschäftsbereich Telrovo-Komponenten, mit dem Programm MisaVio in")
        lstHelp.Items.Add("AutoCAD einfügen zu können, sind folgende Voraussetzungen und Vorgehensweisen erforderlich :")
        lstHelp.Items.Add(" ")
        lstHelp.Items.Add("Voraussetzungen:")
        lstHelp.Items.Add("----------------------------")
        lstHelp.Items.Add(" ")
        ' Bullet rows start with spaces and a hyphen. Continuation rows of a bullet, such as the
        ' second row of the third bullet below, use extra leading spaces so their text sits under
        ' the bullet text.
        lstHelp.Items.Add("  -    Das Auslegungs-Programm Kompaus 4 von Telrovo-Komponenten muss auf dem Rechner des Anwenders installiert sein.")
        lstHelp.Items.Add("  -    Aktuell werden die AutoCAD-Versionen 2006, 2007 und 2008 unterstützt.")
        lstHelp.Items.Add("  -    Anwender von AutoCAD 2006 müssen vor Nutzung des MisaVios die Software .NET Framework 2.0  von")
        lstHelp.Items.Add("       Microsoft installieren (diese kann jederzeit kostenfrei von der Microsoft-Homepage heruntergeladen werden).")
        lstHelp.Items.Add(" ")
        lstHelp.Items.Add(" ")
        lstHelp.Items.Add("Vorgehensweise:")
        lstHelp.Items.Add("--------------------------")
        lstHelp.Items.Add(" ")
        ' Numbered steps follow the same scheme: the number, a period and spaces on the first row,
        ' and wider indentation on each continuation row.
        lstHelp.Items.Add("  1.   AutoCAD muss gestartet und die gewünschte Ziel-Zeichnung geöffnet sein.")
        lstHelp.Items.Add("  2.   Start des Programmes Kompaus 4 und Vorauswahl der gewünschten Komponente (ggfs. nach vorheriger Auslegung).")
        lstHelp.Items.Add("  3.   Entweder über die rechte Maustaste oder über das Abrollmenü Datei den Menüpunkt Einfügen in AutoCAD wählen.")
        lstHelp.Items.Add("  4.   Kompaus 4 erzeugt einen XML-File mit den Beschreibungsdaten der ausgewählten Komponente und startet den MisaVio.")
        lstHelp.Items.Add("  5.   Der MisaVio liest diesen XML-File und bietet die in Kompaus vorausgewählten Teile in einer Baum-Struktur zur ")
        lstHelp.Items.Add("        Endauswahl an. Der Anwender muss nun genau eine spezifische Produktausprägung identifizieren, d.h. es ist ein Knoten auf ")
        lstHelp.Items.Add("        der untersten Strukturebene des Baumes zu identifizieren.")
        lstHelp.Items.Add("  6.   Nach Festlegung oder Überprüfung der Einstellungen (siehe unten) wird über den entsprechenden Button, z.B. 3D oder 2D-TOP, ")
        lstHelp.Items.Add("        die gewünschte CAD-Geometrie oder deren Ansicht angefordert. ")
        lstHelp.Items.Add("  7.   Der MisaVio erzeugt einen AutoCAD-Block und bietet diesen dann zum Einfügen in der aktuellen Zeichnung an.")
        lstHelp.Items.Add("        Nach Angabe eines Einfügepunktes und eines Drehwinkels wird der Block auf dem aktuellen Layer abgelegt.")
        lstHelp.Items.Add("  8.   Wenn auf dem Rechner des Anwenders ein DWF-Viewer installiert ist (siehe Einstellungen) und die DWF-Datei dieses Teiles ")
        lstHelp.Items.Add("        entweder im Verzeichnis der Datei MisaVio.exe oder im Unterverzeichnis DWF vorliegt, kann diese Datei zur ")
        lstHelp.Items.Add("        Voransicht über den Viewer-Button angezeigt werden.")
        lstHelp.Items.Add(" ")
        lstHelp.Items.Add(" ")
        ' Each section follows one pattern: a heading row, a rule row of hyphens, and a blank row.
        ' The body comes next, followed by two blank rows before the next heading.
        lstHelp.Items.Add("Sprachwahl:")
        lstHelp.Items.Add("--------------------")
        lstHelp.Items.Add(" ")
        lstHelp.Items.Add("  Über das Abrollmenü Sprache kann man zwischen den Dialogsprachen Deutsch und Englisch umschalten.")
        lstHelp.Items.Add(" ")
        lstHelp.Items.Add(" ")
        lstHelp.Items.Add("Einstellmöglichkeiten:")
        lstHelp.Items.Add("---------------------------------")
        lstHelp.Items.Add(" ")
        lstHelp.Items.Add("  Über den Button Einstellungen kann der Anwender die in AutoCAD zu erzeugende Geometrie beeinflussen. ")
        lstHelp.Items.Add("  Es wird ein weiteres Dialogfenster geöffnet in dem man folgendes festlegen kann:")
        lstHelp.Items.Add(" ")
        ' Each option row is followed by a blank row, which separates the options more widely than
        ' the bullets in the earlier sections.
        lstHelp.Items.Add("  -  Texthöhe für die Blockattribute HERSTELLER und TYP ")
        lstHelp.Items.Add(" ")
        lstHelp.Items.Add("  -  Layer für die Blockattribute (Default wäre der Layer 0)")
        lstHelp.Items.Add(" ")
        lstHelp.Items.Add("  -  Darstellung der unsichtbaren Kanten in den 2D-Ansichten")
        ' Deeper indentation marks a second list level under the preceding hyphen row. Both option
        ' groups repeat the same three choices row for row.
        lstHelp.Items.Add("        -  gar nicht darstellen")
        lstHelp.Items.Add("        -  auf einem bestimmten Layer darstellen")
        lstHelp.Items.Add("        -  auf Layer 0 mit eigener Farbe und eigenem Linientyp darstellen")
        lstHelp.Items.Add(" ")
        lstHelp.Items.Add("  -  Darstellung der 2D-Symbolik (falls vorhanden)")
        lstHelp.Items.Add("        -  gar nicht darstellen")
        lstHelp.Items.Add("        -  auf einem bestimmten Layer darstellen")
        lstHelp.Items.Add("        -  auf Layer 0 mit eigener Farbe und eigenem Linientyp darstellen")
        lstHelp.Items.Add(" ")
        lstHelp.Items.Add("  -  Die erzeugte Blockgeometrie kann zusätzlich in eine externe DWG-Datei exportiert werden.")
        lstHelp.Items.Add("     Die DWG-Dateien werden im Unterverzeichnis DWG des Verzeichnisses in dem sich die Datei MisaVio.exe befindet")
        lstHelp.Items.Add("     abgelegt. Sollte das DWG-Verzeichnis nicht existieren, werden die Dateien direkt im Verzeichnis dieser Anwendung abgelegt.")
        lstHelp.Items.Add(" ")
        lstHelp.Items.Add("  -  Wenn die Blockdarstellung nachträglich geändert werden soll, z.B. der Layer für unsichtbare 2D-Kanten, kann")
        lstHelp.Items.Add("     AutoCAD über einen Schalter aufgefordert werden, bereits vorhandene interne Blöcke zu ignorieren und die Blöcke neu zu ")
        lstHelp.Items.Add("     erzeugen (bzw. zu redefinieren).")
        lstHelp.Items.Add(" ")
        lstHelp.Items.Add("  -  Wenn das Anwendersystem über einen DWF-Viewer verfügt, kann dieser hier vorgegeben werden.")
        lstHelp.Items.Add("     Über den Viewer-Button können dann vorhandene DWF-Dateien zu den Komponenten angezeigt werden.")
        lstHelp.Items.Add("     Die DWF-Dateien werden dabei im Verzeichnis dieser Anwendung (also im Verzeichnis der Datei MisaVio.exe) und ")
        lstHelp.Items.Add("     im Unterverzeichnis DWF gesucht.")
        lstHelp.Items.Add(" ")
        lstHelp.Items.Add(" ")
        ' This is the last section before the closing notices. Its bullets are single items apart
        ' from the wrapped continuation rows.
        lstHelp.Items.Add("Hinweise:")
        lstHelp.Items.Add("--------------")
        lstHelp.Items.Add(" ")
        lstHelp.Items.Add("  -  Geforderte Layer werden bei Bedarf erzeugt.")
        lstHelp.Items.Add("  -  Es stehen nur die Linientypen zur Wahl, die in der aktuellen Zeichnung tatsächlich geladen sind.")
        lstHelp.Items.Add("  -  Wenn der Schalter zum Erzeugen von DWG-Dateien gesetzt ist, werden bevorzugt bereits vorhandene externe DWG-Dateien")
        lstHelp.Items.Add("     als Block eingefügt, d.h. hier werden dann keine neuen Blöcke generiert.")
        lstHelp.Items.Add("  -  Wenn der MisaVio ohne vorherige Produktauswahl durch das Programm Kompaus gestartet wird, werden durch ")
        lstHelp.Items.Add("     Öffnen der Datei 'cad_database.xml' über das Abrollmenü 'Datei' alle derzeit als CAD-Geometrie verfügbaren Produkte")
        lstHelp.Items.Add("     zur Auswahl bereitgestellt.")
        lstHelp.Items.Add("  -  bei der Einfügung der Komponenten darf im AutoCAD-Fenster kein Dialogfenster aktiv sein !")
        lstHelp.Items.Add("  -  bei der Einfügung der Komponenten darf im AutoCAD-Fenster kein Befehle aktiv sein (wie z.B. PAN oder 3DORBIT) !")
        lstHelp.Items.Add(" ")
        ' Notice rows close the list, and the final blank item leaves one empty row after them.
        ' Any new section belongs before these two rows.
        lstHelp.Items.Add("  AutoCAD ®, DWG ™ und DWF ™ sind geschützte Marken, Warenzeichen, Produkte oder Datenformate der Autodesk ® Inc., USA")
        lstHelp.Items.Add("  Microsoft .NET Framework ist ein urheberrechtl. geschütztes Produkt der Microsoft ® Corporation, USA")
        lstHelp.Items.Add(" ")

    End Sub
End Class
