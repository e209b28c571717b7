<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.Hauptmenu = New System.Windows.Forms.MenuStrip
        Me.DataAct = New System.Windows.Forms.ToolStripMenuItem
        Me.LoadData = New System.Windows.Forms.ToolStripMenuItem
        Me.Save = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveUnder = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.LoadPic = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.BeendenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HilfeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LoadDef = New System.Windows.Forms.ToolStripMenuItem
        Me.VTexListe = New System.Windows.Forms.ListBox
        Me.Neu = New System.Windows.Forms.Button
        Me.Delete = New System.Windows.Forms.Button
        Me.Pref = New System.Windows.Forms.Button
        Me.KollisionspunkteBox = New System.Windows.Forms.GroupBox
        Me.PicContainer = New System.Windows.Forms.Panel
        Me.MainPic = New System.Windows.Forms.Panel
        Me.SecondPicContainer = New System.Windows.Forms.Panel
        Me.SecondPic = New System.Windows.Forms.Panel
        Me.Modus = New System.Windows.Forms.ComboBox
        Me.ModusBox = New System.Windows.Forms.GroupBox
        Me.DragTimer = New System.Windows.Forms.Timer(Me.components)
        Me.InfoBoard = New System.Windows.Forms.StatusStrip
        Me.PosInfo = New System.Windows.Forms.ToolStripStatusLabel
        Me.ZoomBox = New System.Windows.Forms.GroupBox
        Me.Zoom = New System.Windows.Forms.TrackBar
        Me.ScrollPanel = New System.Windows.Forms.Panel
        Me.ShowInDefcore = New System.Windows.Forms.CheckBox
        Me.Ausgabe = New System.Windows.Forms.RichTextBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Offset1 = New VertexManagerv.Offset
        Me.Skalierer = New VertexManagerv.Scaler
        Me.Hauptmenu.SuspendLayout()
        Me.KollisionspunkteBox.SuspendLayout()
        Me.PicContainer.SuspendLayout()
        Me.MainPic.SuspendLayout()
        Me.SecondPicContainer.SuspendLayout()
        Me.ModusBox.SuspendLayout()
        Me.InfoBoard.SuspendLayout()
        Me.ZoomBox.SuspendLayout()
        CType(Me.Zoom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ScrollPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Hauptmenu
        '
        Me.Hauptmenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DataAct, Me.HilfeToolStripMenuItem, Me.LoadDef})
        Me.Hauptmenu.Location = New System.Drawing.Point(0, 0)
        Me.Hauptmenu.Name = "Hauptmenu"
        Me.Hauptmenu.Size = New System.Drawing.Size(462, 24)
        Me.Hauptmenu.TabIndex = 0
        Me.Hauptmenu.Text = "Hauptmenü"
        '
        'DataAct
        '
        Me.DataAct.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoadData, Me.Save, Me.SaveUnder, Me.ToolStripSeparator1, Me.LoadPic, Me.ToolStripSeparator2, Me.BeendenToolStripMenuItem})
        Me.DataAct.Name = "DataAct"
        Me.DataAct.Size = New System.Drawing.Size(48, 20)
        Me.DataAct.Text = "Datei"
        '
        'LoadData
        '
        Me.LoadData.Name = "LoadData"
        Me.LoadData.Size = New System.Drawing.Size(172, 22)
        Me.LoadData.Text = "Laden"
        Me.LoadData.ToolTipText = "Läd eine Vertex Manager File ("".vmf"")"
        '
        'Save
        '
        Me.Save.Enabled = False
        Me.Save.Name = "Save"
        Me.Save.Size = New System.Drawing.Size(172, 22)
        Me.Save.Text = "Speichern"
        Me.Save.ToolTipText = resources.GetString("Save.ToolTipText")
        '
        'SaveUnder
        '
        Me.SaveUnder.Enabled = False
        Me.SaveUnder.Name = "SaveUnder"
        Me.SaveUnder.Size = New System.Drawing.Size(172, 22)
        Me.SaveUnder.Text = "Speichern Unter"
        Me.SaveUnder.ToolTipText = resources.GetString("SaveUnder.ToolTipText")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(169, 6)
        '
        'LoadPic
        '
        Me.LoadPic.Name = "LoadPic"
        Me.LoadPic.Size = New System.Drawing.Size(172, 22)
        Me.LoadPic.Text = "Bild Laden"
        Me.LoadPic.ToolTipText = "Läd ein Bild."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(169, 6)
        '
        'BeendenToolStripMenuItem
        '
        Me.BeendenToolStripMenuItem.Name = "BeendenToolStripMenuItem"
        Me.BeendenToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.BeendenToolStripMenuItem.Text = "Beenden"
        Me.BeendenToolStripMenuItem.ToolTipText = "Beendet das Programm"
        '
        'HilfeToolStripMenuItem
        '
        Me.HilfeToolStripMenuItem.Name = "HilfeToolStripMenuItem"
        Me.HilfeToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.HilfeToolStripMenuItem.Text = "Info"
        Me.HilfeToolStripMenuItem.ToolTipText = "Liefert informationen über den Vertexmanager"
        '
        'LoadDef
        '
        Me.LoadDef.Enabled = False
        Me.LoadDef.Name = "LoadDef"
        Me.LoadDef.Size = New System.Drawing.Size(115, 20)
        Me.LoadDef.Text = "Defcore Anzeigen"
        Me.LoadDef.ToolTipText = "Zeigt alle Ergebnisse auf einmal." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'VTexListe
        '
        Me.VTexListe.FormattingEnabled = True
        Me.VTexListe.Location = New System.Drawing.Point(97, 19)
        Me.VTexListe.Name = "VTexListe"
        Me.VTexListe.Size = New System.Drawing.Size(78, 82)
        Me.VTexListe.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.VTexListe, "Hier kannst du einen Kollisionspunkt auswählen. Ist noch keiner vorhanden musst d" & _
                "u bei Neuer Vertex einen erstellen.")
        '
        'Neu
        '
        Me.Neu.Location = New System.Drawing.Point(6, 19)
        Me.Neu.Name = "Neu"
        Me.Neu.Size = New System.Drawing.Size(85, 23)
        Me.Neu.TabIndex = 2
        Me.Neu.Text = "Neuer Vertex"
        Me.ToolTip1.SetToolTip(Me.Neu, "Erstellt einen neuen Kollisionspunkt an der stelle 0;0")
        Me.Neu.UseVisualStyleBackColor = True
        '
        'Delete
        '
        Me.Delete.Location = New System.Drawing.Point(6, 48)
        Me.Delete.Name = "Delete"
        Me.Delete.Size = New System.Drawing.Size(85, 23)
        Me.Delete.TabIndex = 3
        Me.Delete.Text = "Löschen"
        Me.ToolTip1.SetToolTip(Me.Delete, "Löscht den in der Liste angewählten Kollisionspunkt.")
        Me.Delete.UseVisualStyleBackColor = True
        '
        'Pref
        '
        Me.Pref.Location = New System.Drawing.Point(6, 77)
        Me.Pref.Name = "Pref"
        Me.Pref.Size = New System.Drawing.Size(85, 23)
        Me.Pref.TabIndex = 4
        Me.Pref.Text = "Eigenschaft"
        Me.ToolTip1.SetToolTip(Me.Pref, "Öffnet das Eigenschaften Fenster des in der Liste ausgewählten Kollisionspunktes." & _
                "")
        Me.Pref.UseVisualStyleBackColor = True
        '
        'KollisionspunkteBox
        '
        Me.KollisionspunkteBox.Controls.Add(Me.Neu)
        Me.KollisionspunkteBox.Controls.Add(Me.Pref)
        Me.KollisionspunkteBox.Controls.Add(Me.VTexListe)
        Me.KollisionspunkteBox.Controls.Add(Me.Delete)
        Me.KollisionspunkteBox.Enabled = False
        Me.KollisionspunkteBox.Location = New System.Drawing.Point(12, 27)
        Me.KollisionspunkteBox.Name = "KollisionspunkteBox"
        Me.KollisionspunkteBox.Size = New System.Drawing.Size(183, 107)
        Me.KollisionspunkteBox.TabIndex = 5
        Me.KollisionspunkteBox.TabStop = False
        Me.KollisionspunkteBox.Text = "Kollisionspunkte - Vertex"
        '
        'PicContainer
        '
        Me.PicContainer.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.PicContainer.Controls.Add(Me.MainPic)
        Me.PicContainer.Location = New System.Drawing.Point(0, 0)
        Me.PicContainer.Name = "PicContainer"
        Me.PicContainer.Size = New System.Drawing.Size(0, 0)
        Me.PicContainer.TabIndex = 7
        '
        'MainPic
        '
        Me.MainPic.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.MainPic.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MainPic.Controls.Add(Me.SecondPicContainer)
        Me.MainPic.Controls.Add(Me.Offset1)
        Me.MainPic.Location = New System.Drawing.Point(0, 0)
        Me.MainPic.Name = "MainPic"
        Me.MainPic.Size = New System.Drawing.Size(86, 113)
        Me.MainPic.TabIndex = 1
        '
        'SecondPicContainer
        '
        Me.SecondPicContainer.BackColor = System.Drawing.Color.Transparent
        Me.SecondPicContainer.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.SecondPicContainer.Controls.Add(Me.SecondPic)
        Me.SecondPicContainer.Cursor = System.Windows.Forms.Cursors.Default
        Me.SecondPicContainer.Location = New System.Drawing.Point(39, 16)
        Me.SecondPicContainer.Name = "SecondPicContainer"
        Me.SecondPicContainer.Size = New System.Drawing.Size(43, 63)
        Me.SecondPicContainer.TabIndex = 1
        '
        'SecondPic
        '
        Me.SecondPic.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.SecondPic.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.SecondPic.Location = New System.Drawing.Point(0, 0)
        Me.SecondPic.Name = "SecondPic"
        Me.SecondPic.Size = New System.Drawing.Size(24, 39)
        Me.SecondPic.TabIndex = 0
        '
        'Modus
        '
        Me.Modus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Modus.FormattingEnabled = True
        Me.Modus.Items.AddRange(New Object() {"Vertex/Offset", "Picture", "SolidMask Auswählen", "SolidMask", "Entrance", "Collection", "TopFace Auswählen", "TopFace"})
        Me.Modus.Location = New System.Drawing.Point(6, 16)
        Me.Modus.Name = "Modus"
        Me.Modus.Size = New System.Drawing.Size(169, 21)
        Me.Modus.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.Modus, resources.GetString("Modus.ToolTip"))
        '
        'ModusBox
        '
        Me.ModusBox.Controls.Add(Me.Modus)
        Me.ModusBox.Enabled = False
        Me.ModusBox.Location = New System.Drawing.Point(12, 140)
        Me.ModusBox.Name = "ModusBox"
        Me.ModusBox.Size = New System.Drawing.Size(183, 43)
        Me.ModusBox.TabIndex = 9
        Me.ModusBox.TabStop = False
        Me.ModusBox.Text = "Modus"
        '
        'DragTimer
        '
        Me.DragTimer.Interval = 10
        '
        'InfoBoard
        '
        Me.InfoBoard.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PosInfo})
        Me.InfoBoard.Location = New System.Drawing.Point(0, 446)
        Me.InfoBoard.Name = "InfoBoard"
        Me.InfoBoard.Size = New System.Drawing.Size(462, 22)
        Me.InfoBoard.TabIndex = 10
        Me.InfoBoard.Text = "StatusStrip1"
        '
        'PosInfo
        '
        Me.PosInfo.Name = "PosInfo"
        Me.PosInfo.Size = New System.Drawing.Size(50, 17)
        Me.PosInfo.Text = "X: _ Y: _"
        '
        'ZoomBox
        '
        Me.ZoomBox.Controls.Add(Me.Zoom)
        Me.ZoomBox.Enabled = False
        Me.ZoomBox.Location = New System.Drawing.Point(201, 140)
        Me.ZoomBox.Name = "ZoomBox"
        Me.ZoomBox.Size = New System.Drawing.Size(249, 66)
        Me.ZoomBox.TabIndex = 6
        Me.ZoomBox.TabStop = False
        Me.ZoomBox.Text = "Zoom"
        '
        'Zoom
        '
        Me.Zoom.Location = New System.Drawing.Point(6, 15)
        Me.Zoom.Minimum = 1
        Me.Zoom.Name = "Zoom"
        Me.Zoom.Size = New System.Drawing.Size(234, 45)
        Me.Zoom.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.Zoom, "Durch verändern dieses Balkens ist es möglich die Darstellungsgröße zu verändern " & _
                "um besser arbeiten zu können. Es hat keine Auswirkungen auf das Ergebnis.")
        Me.Zoom.Value = 1
        '
        'ScrollPanel
        '
        Me.ScrollPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ScrollPanel.Controls.Add(Me.PicContainer)
        Me.ScrollPanel.Controls.Add(Me.Skalierer)
        Me.ScrollPanel.Enabled = False
        Me.ScrollPanel.Location = New System.Drawing.Point(0, 212)
        Me.ScrollPanel.Name = "ScrollPanel"
        Me.ScrollPanel.Size = New System.Drawing.Size(462, 234)
        Me.ScrollPanel.TabIndex = 11
        '
        'ShowInDefcore
        '
        Me.ShowInDefcore.AutoSize = True
        Me.ShowInDefcore.Checked = True
        Me.ShowInDefcore.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ShowInDefcore.Enabled = False
        Me.ShowInDefcore.Location = New System.Drawing.Point(18, 189)
        Me.ShowInDefcore.Name = "ShowInDefcore"
        Me.ShowInDefcore.Size = New System.Drawing.Size(50, 17)
        Me.ShowInDefcore.TabIndex = 12
        Me.ShowInDefcore.Text = "Aktiv"
        Me.ToolTip1.SetToolTip(Me.ShowInDefcore, "Gilt für jeden Modus einzeln." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Bestimmt ob das Ergebnis des Modus " & _
                "bei ""Defcore Anzeigen"" angezeigt wird")
        Me.ShowInDefcore.UseVisualStyleBackColor = True
        '
        'Ausgabe
        '
        Me.Ausgabe.Location = New System.Drawing.Point(201, 27)
        Me.Ausgabe.Name = "Ausgabe"
        Me.Ausgabe.ReadOnly = True
        Me.Ausgabe.Size = New System.Drawing.Size(249, 107)
        Me.Ausgabe.TabIndex = 14
        Me.Ausgabe.Text = ""
        Me.ToolTip1.SetToolTip(Me.Ausgabe, "Hier sind die Ergebnisse über den Aktuellen Modus.")
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "Hilfe"
        '
        'Offset1
        '
        Me.Offset1.BackColor = System.Drawing.Color.Transparent
        Me.Offset1.BackgroundImage = CType(resources.GetObject("Offset1.BackgroundImage"), System.Drawing.Image)
        Me.Offset1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Offset1.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.Offset1.Location = New System.Drawing.Point(3, 34)
        Me.Offset1.Name = "Offset1"
        Me.Offset1.Size = New System.Drawing.Size(30, 30)
        Me.Offset1.TabIndex = 0
        '
        'Skalierer
        '
        Me.Skalierer.BackColor = System.Drawing.Color.Transparent
        Me.Skalierer.BackgroundImage = CType(resources.GetObject("Skalierer.BackgroundImage"), System.Drawing.Image)
        Me.Skalierer.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Skalierer.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.Skalierer.Location = New System.Drawing.Point(0, 0)
        Me.Skalierer.Name = "Skalierer"
        Me.Skalierer.Size = New System.Drawing.Size(30, 30)
        Me.Skalierer.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.Skalierer, "Durch Drag'n'Drop hier kann die Bildgröße verändert werden. Das Ergebnis ist abhä" & _
                "ngig vom Modus.")
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(462, 468)
        Me.Controls.Add(Me.Ausgabe)
        Me.Controls.Add(Me.ShowInDefcore)
        Me.Controls.Add(Me.ScrollPanel)
        Me.Controls.Add(Me.InfoBoard)
        Me.Controls.Add(Me.ModusBox)
        Me.Controls.Add(Me.ZoomBox)
        Me.Controls.Add(Me.KollisionspunkteBox)
        Me.Controls.Add(Me.Hauptmenu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.Hauptmenu
        Me.MinimumSize = New System.Drawing.Size(470, 470)
        Me.Name = "Main"
        Me.Text = "Vertex Manager"
        Me.Hauptmenu.ResumeLayout(False)
        Me.Hauptmenu.PerformLayout()
        Me.KollisionspunkteBox.ResumeLayout(False)
        Me.PicContainer.ResumeLayout(False)
        Me.MainPic.ResumeLayout(False)
        Me.SecondPicContainer.ResumeLayout(False)
        Me.ModusBox.ResumeLayout(False)
        Me.InfoBoard.ResumeLayout(False)
        Me.InfoBoard.PerformLayout()
        Me.ZoomBox.ResumeLayout(False)
        Me.ZoomBox.PerformLayout()
        CType(Me.Zoom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ScrollPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Hauptmenu As System.Windows.Forms.MenuStrip
    Friend WithEvents HilfeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VTexListe As System.Windows.Forms.ListBox
    Friend WithEvents Neu As System.Windows.Forms.Button
    Friend WithEvents Delete As System.Windows.Forms.Button
    Friend WithEvents Pref As System.Windows.Forms.Button
    Friend WithEvents KollisionspunkteBox As System.Windows.Forms.GroupBox
    Friend WithEvents PicContainer As System.Windows.Forms.Panel
    Friend WithEvents Modus As System.Windows.Forms.ComboBox
    Friend WithEvents ModusBox As System.Windows.Forms.GroupBox
    Friend WithEvents DataAct As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Save As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveUnder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LoadPic As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BeendenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DragTimer As System.Windows.Forms.Timer
    Friend WithEvents InfoBoard As System.Windows.Forms.StatusStrip
    Friend WithEvents PosInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ZoomBox As System.Windows.Forms.GroupBox
    Friend WithEvents Zoom As System.Windows.Forms.TrackBar
    Friend WithEvents ScrollPanel As System.Windows.Forms.Panel
    Friend WithEvents Offset1 As VertexManagerv.Offset
    Friend WithEvents Skalierer As VertexManagerv.Scaler
    Friend WithEvents MainPic As System.Windows.Forms.Panel
    Friend WithEvents SecondPicContainer As System.Windows.Forms.Panel
    Friend WithEvents SecondPic As System.Windows.Forms.Panel
    Friend WithEvents ShowInDefcore As System.Windows.Forms.CheckBox
    Friend WithEvents LoadDef As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ausgabe As System.Windows.Forms.RichTextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
