<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ComboBoxLtype = New System.Windows.Forms.ComboBox()
        Me.txtLayerU = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtFarbe = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.rbNull = New System.Windows.Forms.RadioButton()
        Me.rbLayer = New System.Windows.Forms.RadioButton()
        Me.rbKeine2D = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtLayerAtr = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.txtHoehe = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkExport = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ComboBoxSymLtype = New System.Windows.Forms.ComboBox()
        Me.txtSymLayer = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtSymFarbe = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.rbSymNull = New System.Windows.Forms.RadioButton()
        Me.rbSymLayer = New System.Windows.Forms.RadioButton()
        Me.rbSymKeine = New System.Windows.Forms.RadioButton()
        Me.chkBlockNew = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.cmdSearchViewer = New System.Windows.Forms.Button()
        Me.txtViewer = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(255, 565)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(72, 28)
        Me.cmdOK.TabIndex = 2
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ComboBoxLtype)
        Me.GroupBox1.Controls.Add(Me.txtLayerU)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtFarbe)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.rbNull)
        Me.GroupBox1.Controls.Add(Me.rbLayer)
        Me.GroupBox1.Controls.Add(Me.rbKeine2D)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 117)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(543, 157)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Einstellungen für unsichtbare 2D-Kanten"
        '
        'ComboBoxLtype
        '
        Me.ComboBoxLtype.FormattingEnabled = True
        Me.ComboBoxLtype.Location = New System.Drawing.Point(346, 116)
        Me.ComboBoxLtype.Name = "ComboBoxLtype"
        Me.ComboBoxLtype.Size = New System.Drawing.Size(173, 21)
        Me.ComboBoxLtype.TabIndex = 11
        '
        'txtLayerU
        '
        Me.txtLayerU.Location = New System.Drawing.Point(346, 57)
        Me.txtLayerU.Name = "txtLayerU"
        Me.txtLayerU.Size = New System.Drawing.Size(173, 20)
        Me.txtLayerU.TabIndex = 10
        Me.txtLayerU.Text = "0"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(307, 60)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(33, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Layer"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(128, 120)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(133, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "(256 steht für VONLAYER)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(296, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Linientyp"
        '
        'txtFarbe
        '
        Me.txtFarbe.Location = New System.Drawing.Point(85, 117)
        Me.txtFarbe.Name = "txtFarbe"
        Me.txtFarbe.Size = New System.Drawing.Size(37, 20)
        Me.txtFarbe.TabIndex = 5
        Me.txtFarbe.Text = "256"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(45, 120)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Farbe"
        '
        'rbNull
        '
        Me.rbNull.AutoSize = True
        Me.rbNull.Location = New System.Drawing.Point(16, 89)
        Me.rbNull.Name = "rbNull"
        Me.rbNull.Size = New System.Drawing.Size(270, 17)
        Me.rbNull.TabIndex = 3
        Me.rbNull.TabStop = True
        Me.rbNull.Text = "Auf Layer 0 mit eigener Farbe und Linientyp ablegen"
        Me.rbNull.UseVisualStyleBackColor = True
        '
        'rbLayer
        '
        Me.rbLayer.AutoSize = True
        Me.rbLayer.Location = New System.Drawing.Point(16, 58)
        Me.rbLayer.Name = "rbLayer"
        Me.rbLayer.Size = New System.Drawing.Size(257, 17)
        Me.rbLayer.TabIndex = 1
        Me.rbLayer.TabStop = True
        Me.rbLayer.Text = "Unsichtbare Kanten auf folgenden Layer ablegen"
        Me.rbLayer.UseVisualStyleBackColor = True
        '
        'rbKeine2D
        '
        Me.rbKeine2D.AutoSize = True
        Me.rbKeine2D.Checked = True
        Me.rbKeine2D.Location = New System.Drawing.Point(16, 29)
        Me.rbKeine2D.Name = "rbKeine2D"
        Me.rbKeine2D.Size = New System.Drawing.Size(193, 17)
        Me.rbKeine2D.TabIndex = 0
        Me.rbKeine2D.TabStop = True
        Me.rbKeine2D.Text = "Unsichtbare Kanten nicht darstellen"
        Me.rbKeine2D.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtLayerAtr)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.CheckBox1)
        Me.GroupBox2.Controls.Add(Me.txtHoehe)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(543, 99)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Einstellungen für Block-Attribute"
        '
        'txtLayerAtr
        '
        Me.txtLayerAtr.Location = New System.Drawing.Point(347, 60)
        Me.txtLayerAtr.Name = "txtLayerAtr"
        Me.txtLayerAtr.Size = New System.Drawing.Size(172, 20)
        Me.txtLayerAtr.TabIndex = 6
        Me.txtLayerAtr.Text = "0"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(308, 63)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Layer"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(19, 63)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(194, 17)
        Me.CheckBox1.TabIndex = 4
        Me.CheckBox1.Text = "Attribute auf eigenen Layer ablegen"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'txtHoehe
        '
        Me.txtHoehe.Location = New System.Drawing.Point(162, 22)
        Me.txtHoehe.Name = "txtHoehe"
        Me.txtHoehe.Size = New System.Drawing.Size(45, 20)
        Me.txtHoehe.TabIndex = 3
        Me.txtHoehe.Text = "90"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(135, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Texthöhe für Blockattribute"
        '
        'chkExport
        '
        Me.chkExport.AutoSize = True
        Me.chkExport.Location = New System.Drawing.Point(32, 496)
        Me.chkExport.Name = "chkExport"
        Me.chkExport.Size = New System.Drawing.Size(295, 17)
        Me.chkExport.TabIndex = 5
        Me.chkExport.Text = "Blockgeometrie zusätzlich in eine DWG-Datei exportieren"
        Me.chkExport.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ComboBoxSymLtype)
        Me.GroupBox3.Controls.Add(Me.txtSymLayer)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.txtSymFarbe)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.rbSymNull)
        Me.GroupBox3.Controls.Add(Me.rbSymLayer)
        Me.GroupBox3.Controls.Add(Me.rbSymKeine)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 280)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(543, 144)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Einstellungen für 2D-Symbolik"
        '
        'ComboBoxSymLtype
        '
        Me.ComboBoxSymLtype.FormattingEnabled = True
        Me.ComboBoxSymLtype.Location = New System.Drawing.Point(350, 111)
        Me.ComboBoxSymLtype.Name = "ComboBoxSymLtype"
        Me.ComboBoxSymLtype.Size = New System.Drawing.Size(173, 21)
        Me.ComboBoxSymLtype.TabIndex = 21
        '
        'txtSymLayer
        '
        Me.txtSymLayer.Location = New System.Drawing.Point(350, 52)
        Me.txtSymLayer.Name = "txtSymLayer"
        Me.txtSymLayer.Size = New System.Drawing.Size(173, 20)
        Me.txtSymLayer.TabIndex = 20
        Me.txtSymLayer.Text = "0"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(311, 55)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(33, 13)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Layer"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(132, 115)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(133, 13)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "(256 steht für VONLAYER)"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(300, 115)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(49, 13)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Linientyp"
        '
        'txtSymFarbe
        '
        Me.txtSymFarbe.Location = New System.Drawing.Point(89, 112)
        Me.txtSymFarbe.Name = "txtSymFarbe"
        Me.txtSymFarbe.Size = New System.Drawing.Size(37, 20)
        Me.txtSymFarbe.TabIndex = 16
        Me.txtSymFarbe.Text = "256"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(49, 115)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(34, 13)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "Farbe"
        '
        'rbSymNull
        '
        Me.rbSymNull.AutoSize = True
        Me.rbSymNull.Location = New System.Drawing.Point(20, 84)
        Me.rbSymNull.Name = "rbSymNull"
        Me.rbSymNull.Size = New System.Drawing.Size(270, 17)
        Me.rbSymNull.TabIndex = 14
        Me.rbSymNull.TabStop = True
        Me.rbSymNull.Text = "Auf Layer 0 mit eigener Farbe und Linientyp ablegen"
        Me.rbSymNull.UseVisualStyleBackColor = True
        '
        'rbSymLayer
        '
        Me.rbSymLayer.AutoSize = True
        Me.rbSymLayer.Location = New System.Drawing.Point(20, 53)
        Me.rbSymLayer.Name = "rbSymLayer"
        Me.rbSymLayer.Size = New System.Drawing.Size(205, 17)
        Me.rbSymLayer.TabIndex = 13
        Me.rbSymLayer.TabStop = True
        Me.rbSymLayer.Text = "Symbolik auf folgenden Layer ablegen"
        Me.rbSymLayer.UseVisualStyleBackColor = True
        '
        'rbSymKeine
        '
        Me.rbSymKeine.AutoSize = True
        Me.rbSymKeine.Checked = True
        Me.rbSymKeine.Location = New System.Drawing.Point(20, 24)
        Me.rbSymKeine.Name = "rbSymKeine"
        Me.rbSymKeine.Size = New System.Drawing.Size(141, 17)
        Me.rbSymKeine.TabIndex = 12
        Me.rbSymKeine.TabStop = True
        Me.rbSymKeine.Text = "Symbolik nicht darstellen"
        Me.rbSymKeine.UseVisualStyleBackColor = True
        '
        'chkBlockNew
        '
        Me.chkBlockNew.AutoSize = True
        Me.chkBlockNew.Location = New System.Drawing.Point(32, 528)
        Me.chkBlockNew.Name = "chkBlockNew"
        Me.chkBlockNew.Size = New System.Drawing.Size(185, 17)
        Me.chkBlockNew.TabIndex = 7
        Me.chkBlockNew.Text = "Blöcke in AutoCAD neu erzeugen"
        Me.chkBlockNew.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cmdSearchViewer)
        Me.GroupBox4.Controls.Add(Me.txtViewer)
        Me.GroupBox4.Location = New System.Drawing.Point(10, 439)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(544, 43)
        Me.GroupBox4.TabIndex = 8
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "DWF-Viewer"
        '
        'cmdSearchViewer
        '
        Me.cmdSearchViewer.Location = New System.Drawing.Point(465, 15)
        Me.cmdSearchViewer.Name = "cmdSearchViewer"
        Me.cmdSearchViewer.Size = New System.Drawing.Size(60, 21)
        Me.cmdSearchViewer.TabIndex = 1
        Me.cmdSearchViewer.Text = "suchen"
        Me.cmdSearchViewer.UseVisualStyleBackColor = True
        '
        'txtViewer
        '
        Me.txtViewer.Location = New System.Drawing.Point(21, 16)
        Me.txtViewer.Name = "txtViewer"
        Me.txtViewer.Size = New System.Drawing.Size(438, 20)
        Me.txtViewer.TabIndex = 0
        Me.txtViewer.Text = "c:\program files\autodesk\autodesk design review\designreview.exe"
        '
        'frmSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(567, 606)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.chkBlockNew)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.chkExport)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdOK)
        Me.Name = "frmSettings"
        Me.Text = "Allgemeine Einstellungen"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbLayer As System.Windows.Forms.RadioButton
    Friend WithEvents rbKeine2D As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtFarbe As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rbNull As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtHoehe As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents txtLayerU As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxLtype As System.Windows.Forms.ComboBox
    Friend WithEvents txtLayerAtr As System.Windows.Forms.TextBox
    Friend WithEvents chkExport As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBoxSymLtype As System.Windows.Forms.ComboBox
    Friend WithEvents txtSymLayer As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtSymFarbe As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents rbSymNull As System.Windows.Forms.RadioButton
    Friend WithEvents rbSymLayer As System.Windows.Forms.RadioButton
    Friend WithEvents rbSymKeine As System.Windows.Forms.RadioButton
    Friend WithEvents chkBlockNew As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSearchViewer As System.Windows.Forms.Button
    Friend WithEvents txtViewer As System.Windows.Forms.TextBox
End Class
