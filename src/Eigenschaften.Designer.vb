<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Eigenschaften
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Eigenschaften))
        Me.VertexName = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label2 = New System.Windows.Forms.Label
        Me.VertexReibung = New System.Windows.Forms.NumericUpDown
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.CNAT_NoCollision = New System.Windows.Forms.CheckBox
        Me.CNAT_MultiAttach = New System.Windows.Forms.CheckBox
        Me.CNAT_Center = New System.Windows.Forms.CheckBox
        Me.CNAT_Bottom = New System.Windows.Forms.CheckBox
        Me.CNAT_Top = New System.Windows.Forms.CheckBox
        Me.CNAT_Right = New System.Windows.Forms.CheckBox
        Me.CNAT_Left = New System.Windows.Forms.CheckBox
        Me.Bitmaskenausgabe = New System.Windows.Forms.CheckBox
        Me.Ausgabe = New System.Windows.Forms.TextBox
        Me.OK = New System.Windows.Forms.Button
        Me.Abbrechen = New System.Windows.Forms.Button
        CType(Me.VertexReibung, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'VertexName
        '
        Me.VertexName.Location = New System.Drawing.Point(80, 6)
        Me.VertexName.Name = "VertexName"
        Me.VertexName.Size = New System.Drawing.Size(135, 20)
        Me.VertexName.TabIndex = 0
        Me.VertexName.Text = "Vertex: X"
        Me.ToolTip1.SetToolTip(Me.VertexName, "Der Name dient rein der Übersicht. Er wird von Clonk später nicht verwertet und k" & _
                "ann im Normalfall belassen werden." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Name:"
        Me.ToolTip1.SetToolTip(Me.Label1, "Der Name dient rein der Übersicht. Er wird von Clonk später nicht verwertet und k" & _
                "ann im Normalfall belassen werden.")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Reibung:"
        Me.ToolTip1.SetToolTip(Me.Label2, "Je höher die Reibung desto schneller wird das Objekt langsamer wenn es an dem Kol" & _
                "lisionspunkt mit Material kollidiert." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Vergleichswerte:" & Global.Microsoft.VisualBasic.ChrW( _
                13) & Global.Microsoft.VisualBasic.ChrW(10) & "Clonk: 300 / 100" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Stein: 20" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Loore: 10 (Sie ""Rollt"")")
        '
        'VertexReibung
        '
        Me.VertexReibung.Location = New System.Drawing.Point(80, 36)
        Me.VertexReibung.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.VertexReibung.Name = "VertexReibung"
        Me.VertexReibung.Size = New System.Drawing.Size(135, 20)
        Me.VertexReibung.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.VertexReibung, "Je höher die Reibung desto schneller wird das Objekt langsamer wenn es an dem Kol" & _
                "lisionspunkt mit Material kollidiert." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.VertexReibung.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CNAT_NoCollision)
        Me.GroupBox1.Controls.Add(Me.CNAT_MultiAttach)
        Me.GroupBox1.Controls.Add(Me.CNAT_Center)
        Me.GroupBox1.Controls.Add(Me.CNAT_Bottom)
        Me.GroupBox1.Controls.Add(Me.CNAT_Top)
        Me.GroupBox1.Controls.Add(Me.CNAT_Right)
        Me.GroupBox1.Controls.Add(Me.CNAT_Left)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 62)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 178)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "CNAT - Contact Attachment"
        Me.ToolTip1.SetToolTip(Me.GroupBox1, "Am besten guckt man zur erklärung in der Clonk Dokumentation nach (Suchwort: CNAT" & _
                ")")
        '
        'CNAT_NoCollision
        '
        Me.CNAT_NoCollision.AutoSize = True
        Me.CNAT_NoCollision.Location = New System.Drawing.Point(6, 157)
        Me.CNAT_NoCollision.Name = "CNAT_NoCollision"
        Me.CNAT_NoCollision.Size = New System.Drawing.Size(113, 17)
        Me.CNAT_NoCollision.TabIndex = 6
        Me.CNAT_NoCollision.Text = "CNAT_NoCollision"
        Me.CNAT_NoCollision.UseVisualStyleBackColor = True
        '
        'CNAT_MultiAttach
        '
        Me.CNAT_MultiAttach.AutoSize = True
        Me.CNAT_MultiAttach.Location = New System.Drawing.Point(6, 134)
        Me.CNAT_MultiAttach.Name = "CNAT_MultiAttach"
        Me.CNAT_MultiAttach.Size = New System.Drawing.Size(114, 17)
        Me.CNAT_MultiAttach.TabIndex = 5
        Me.CNAT_MultiAttach.Text = "CNAT_MultiAttach"
        Me.CNAT_MultiAttach.UseVisualStyleBackColor = True
        '
        'CNAT_Center
        '
        Me.CNAT_Center.AutoSize = True
        Me.CNAT_Center.Location = New System.Drawing.Point(6, 111)
        Me.CNAT_Center.Name = "CNAT_Center"
        Me.CNAT_Center.Size = New System.Drawing.Size(92, 17)
        Me.CNAT_Center.TabIndex = 4
        Me.CNAT_Center.Text = "CNAT_Center"
        Me.CNAT_Center.UseVisualStyleBackColor = True
        '
        'CNAT_Bottom
        '
        Me.CNAT_Bottom.AutoSize = True
        Me.CNAT_Bottom.Location = New System.Drawing.Point(6, 88)
        Me.CNAT_Bottom.Name = "CNAT_Bottom"
        Me.CNAT_Bottom.Size = New System.Drawing.Size(94, 17)
        Me.CNAT_Bottom.TabIndex = 3
        Me.CNAT_Bottom.Text = "CNAT_Bottom"
        Me.CNAT_Bottom.UseVisualStyleBackColor = True
        '
        'CNAT_Top
        '
        Me.CNAT_Top.AutoSize = True
        Me.CNAT_Top.Location = New System.Drawing.Point(6, 65)
        Me.CNAT_Top.Name = "CNAT_Top"
        Me.CNAT_Top.Size = New System.Drawing.Size(80, 17)
        Me.CNAT_Top.TabIndex = 2
        Me.CNAT_Top.Text = "CNAT_Top"
        Me.CNAT_Top.UseVisualStyleBackColor = True
        '
        'CNAT_Right
        '
        Me.CNAT_Right.AutoSize = True
        Me.CNAT_Right.Location = New System.Drawing.Point(6, 42)
        Me.CNAT_Right.Name = "CNAT_Right"
        Me.CNAT_Right.Size = New System.Drawing.Size(86, 17)
        Me.CNAT_Right.TabIndex = 1
        Me.CNAT_Right.Text = "CNAT_Right"
        Me.CNAT_Right.UseVisualStyleBackColor = True
        '
        'CNAT_Left
        '
        Me.CNAT_Left.AutoSize = True
        Me.CNAT_Left.Location = New System.Drawing.Point(6, 19)
        Me.CNAT_Left.Name = "CNAT_Left"
        Me.CNAT_Left.Size = New System.Drawing.Size(79, 17)
        Me.CNAT_Left.TabIndex = 0
        Me.CNAT_Left.Text = "CNAT_Left"
        Me.CNAT_Left.UseVisualStyleBackColor = True
        '
        'Bitmaskenausgabe
        '
        Me.Bitmaskenausgabe.AutoSize = True
        Me.Bitmaskenausgabe.Location = New System.Drawing.Point(15, 246)
        Me.Bitmaskenausgabe.Name = "Bitmaskenausgabe"
        Me.Bitmaskenausgabe.Size = New System.Drawing.Size(125, 17)
        Me.Bitmaskenausgabe.TabIndex = 5
        Me.Bitmaskenausgabe.Text = "Ausgabe in Bitmaske"
        Me.ToolTip1.SetToolTip(Me.Bitmaskenausgabe, "Die Ausgabe in einer Bitmaske ist kürzer und wird von allen alten versionen von Cl" & _
                "onk unterstützt." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Allerdings ist sie weniger leicht zu übersetzen als die DW" & _
                "ORD ausgabe.")
        Me.Bitmaskenausgabe.UseVisualStyleBackColor = True
        '
        'Ausgabe
        '
        Me.Ausgabe.Location = New System.Drawing.Point(15, 269)
        Me.Ausgabe.Name = "Ausgabe"
        Me.Ausgabe.ReadOnly = True
        Me.Ausgabe.Size = New System.Drawing.Size(139, 20)
        Me.Ausgabe.TabIndex = 7
        Me.Ausgabe.Text = "0"
        Me.ToolTip1.SetToolTip(Me.Ausgabe, "Hier kann der CNAT wert der oben angegeben wurde rauskopiert werden, falls man nu" & _
                "r eine einzelnen Punkt bearbeiten will oder so.")
        '
        'OK
        '
        Me.OK.Location = New System.Drawing.Point(140, 295)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(75, 23)
        Me.OK.TabIndex = 6
        Me.OK.Text = "OK"
        Me.OK.UseVisualStyleBackColor = True
        '
        'Abbrechen
        '
        Me.Abbrechen.Location = New System.Drawing.Point(12, 295)
        Me.Abbrechen.Name = "Abbrechen"
        Me.Abbrechen.Size = New System.Drawing.Size(75, 23)
        Me.Abbrechen.TabIndex = 8
        Me.Abbrechen.Text = "Abbrechen"
        Me.Abbrechen.UseVisualStyleBackColor = True
        '
        'Eigenschaften
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(227, 325)
        Me.ControlBox = False
        Me.Controls.Add(Me.Abbrechen)
        Me.Controls.Add(Me.Ausgabe)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.Bitmaskenausgabe)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.VertexReibung)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.VertexName)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Eigenschaften"
        Me.Text = "Eigenschaften"
        CType(Me.VertexReibung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents VertexName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents VertexReibung As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CNAT_NoCollision As System.Windows.Forms.CheckBox
    Friend WithEvents CNAT_MultiAttach As System.Windows.Forms.CheckBox
    Friend WithEvents CNAT_Center As System.Windows.Forms.CheckBox
    Friend WithEvents CNAT_Bottom As System.Windows.Forms.CheckBox
    Friend WithEvents CNAT_Top As System.Windows.Forms.CheckBox
    Friend WithEvents CNAT_Right As System.Windows.Forms.CheckBox
    Friend WithEvents CNAT_Left As System.Windows.Forms.CheckBox
    Friend WithEvents Bitmaskenausgabe As System.Windows.Forms.CheckBox
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents Ausgabe As System.Windows.Forms.TextBox
    Friend WithEvents Abbrechen As System.Windows.Forms.Button
End Class
