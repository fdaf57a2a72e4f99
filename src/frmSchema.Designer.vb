Partial Public Class frmSchema
    Inherits System.Windows.Forms.Form

    ' Dispose, components and the control fields are declared in frmSchema.vb.

    Public Sub New()
        ' Dieser Aufruf ist erforderlich.
        InitializeComponent()

        ' Fill the combo box with the schema names from xmlMySchemas.xml.
        refreshSchemaList()
    End Sub

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        ' Fixed tree: root with the branches activities (0), documents (1), processes (2) and
        ' cockpit maps (3). Every fixed branch is tagged "X", which the click handler skips; the
        ' three cockpit maps are fixed nodes tagged path1 to path3.
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Aktivitäten", 3, 3)
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Dokumente", 2, 2)
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Prozesse", 0, 0)
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cockpit der Ausführung", 2, 1)
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cockpit des Dokumente", 2, 1)
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cockpit des Projektorganisation", 2, 1)
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cockpits", 2, 2, New System.Windows.Forms.TreeNode() {TreeNode5, TreeNode6, TreeNode7})
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Aktuelles Schema", 1, 1, New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode8})
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblSelectSchema = New System.Windows.Forms.Label()
        Me.cboSelectSchema = New System.Windows.Forms.ComboBox()
        Me.btnSaveAs = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Apply = New System.Windows.Forms.Button()
        Me.lblGuideText = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ofdPath = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblSelectSchema)
        Me.GroupBox1.Controls.Add(Me.cboSelectSchema)
        Me.GroupBox1.Controls.Add(Me.btnSaveAs)
        Me.GroupBox1.Controls.Add(Me.btnDelete)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(616, 56)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Schema auswählen"
        '
        'lblSelectSchema
        '
        Me.lblSelectSchema.AutoSize = True
        Me.lblSelectSchema.Location = New System.Drawing.Point(10, 24)
        Me.lblSelectSchema.Name = "lblSelectSchema"
        Me.lblSelectSchema.Size = New System.Drawing.Size(49, 13)
        Me.lblSelectSchema.TabIndex = 0
        Me.lblSelectSchema.Text = "Schema:"
        '
        'cboSelectSchema
        '
        Me.cboSelectSchema.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSelectSchema.FormattingEnabled = True
        Me.cboSelectSchema.Location = New System.Drawing.Point(70, 20)
        Me.cboSelectSchema.Name = "cboSelectSchema"
        Me.cboSelectSchema.Size = New System.Drawing.Size(300, 21)
        Me.cboSelectSchema.TabIndex = 1
        '
        'btnSaveAs
        '
        Me.btnSaveAs.Enabled = False
        Me.btnSaveAs.Location = New System.Drawing.Point(384, 19)
        Me.btnSaveAs.Name = "btnSaveAs"
        Me.btnSaveAs.Size = New System.Drawing.Size(115, 23)
        Me.btnSaveAs.TabIndex = 2
        Me.btnSaveAs.Text = "Speichern unter..."
        Me.btnSaveAs.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Enabled = False
        Me.btnDelete.Location = New System.Drawing.Point(505, 19)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(100, 23)
        Me.btnDelete.TabIndex = 3
        Me.btnDelete.Text = "Löschen"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TreeView1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 76)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(260, 340)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Schemainhalt"
        '
        'TreeView1
        '
        Me.TreeView1.Enabled = False
        Me.TreeView1.HideSelection = False
        Me.TreeView1.ImageIndex = 1
        Me.TreeView1.ImageList = Me.ImageList1
        Me.TreeView1.Location = New System.Drawing.Point(8, 19)
        Me.TreeView1.Name = "TreeView1"
        TreeNode1.ImageIndex = 3
        TreeNode1.Name = "NodeActivities"
        TreeNode1.SelectedImageIndex = 3
        TreeNode1.Tag = "X"
        TreeNode1.Text = "Aktivitäten"
        TreeNode2.ImageIndex = 2
        TreeNode2.Name = "NodeDocuments"
        TreeNode2.SelectedImageIndex = 2
        TreeNode2.Tag = "X"
        TreeNode2.Text = "Dokumente"
        TreeNode3.ImageIndex = 0
        TreeNode3.Name = "NodeProcesses"
        TreeNode3.SelectedImageIndex = 0
        TreeNode3.Tag = "X"
        TreeNode3.Text = "Prozesse"
        TreeNode5.Name = "NodePath1"
        TreeNode5.Tag = "path1"
        TreeNode6.Name = "NodePath2"
        TreeNode6.Tag = "path2"
        TreeNode7.Name = "NodePath3"
        TreeNode7.Tag = "path3"
        TreeNode8.Name = "NodeCockpits"
        TreeNode8.Tag = "X"
        TreeNode4.ImageIndex = 1
        TreeNode4.Name = "NodeRoot"
        TreeNode4.SelectedImageIndex = 1
        TreeNode4.Tag = "X"
        TreeNode4.Text = "Aktuelles Schema"
        Me.TreeView1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode4})
        Me.TreeView1.SelectedImageIndex = 1
        Me.TreeView1.Size = New System.Drawing.Size(244, 313)
        Me.TreeView1.TabIndex = 0
        '
        'ImageList1
        '
        ' Image positions used by the code: 0 process, 1 selected node, 2 document, 3 activity.
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.TextBox1)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.TextBox2)
        Me.GroupBox3.Controls.Add(Me.Button3)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.TextBox3)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.TextBox4)
        Me.GroupBox3.Controls.Add(Me.Apply)
        Me.GroupBox3.Location = New System.Drawing.Point(280, 76)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(348, 340)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Eintrag"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Name:"
        '
        'TextBox1
        '
        Me.TextBox1.Enabled = False
        Me.TextBox1.Location = New System.Drawing.Point(10, 38)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(328, 20)
        Me.TextBox1.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Pfad:"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(10, 80)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(296, 20)
        Me.TextBox2.TabIndex = 3
        '
        'Button3
        '
        Me.Button3.Enabled = False
        Me.Button3.Location = New System.Drawing.Point(312, 79)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(26, 22)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "..."
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 106)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "OGC-Leitfaden:"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(10, 122)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(328, 20)
        Me.TextBox3.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 148)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(97, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Eigener Leitfaden:"
        '
        'TextBox4
        '
        Me.TextBox4.Enabled = False
        Me.TextBox4.Location = New System.Drawing.Point(10, 164)
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox4.Size = New System.Drawing.Size(328, 136)
        Me.TextBox4.TabIndex = 8
        '
        'Apply
        '
        Me.Apply.Enabled = False
        Me.Apply.Location = New System.Drawing.Point(228, 308)
        Me.Apply.Name = "Apply"
        Me.Apply.Size = New System.Drawing.Size(110, 23)
        Me.Apply.TabIndex = 9
        Me.Apply.Text = "Übernehmen"
        Me.Apply.UseVisualStyleBackColor = True
        '
        'lblGuideText
        '
        Me.lblGuideText.Location = New System.Drawing.Point(12, 424)
        Me.lblGuideText.Name = "lblGuideText"
        Me.lblGuideText.Size = New System.Drawing.Size(510, 30)
        Me.lblGuideText.TabIndex = 3
        Me.lblGuideText.Text = "Wählen Sie ein Schema und klicken Sie einen Eintrag an. Ein Doppelklick in den Baum gibt den Eintrag zum Bearbeiten frei (nicht beim Vorgabeschema Default)."
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(540, 428)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(88, 25)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "Schließen"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ofdPath
        '
        Me.ofdPath.Filter = "Dokumente (*.doc;*.docx;*.xls;*.xlsx;*.mmap)|*.doc;*.docx;*.xls;*.xlsx;*.mmap|Alle Dateien (*.*)|*.*"
        Me.ofdPath.Title = "Datei für den Eintrag auswählen"
        '
        'frmSchema
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(640, 466)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.lblGuideText)
        Me.Controls.Add(Me.Button2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSchema"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Meine Schematas"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
