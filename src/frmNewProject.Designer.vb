<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewProject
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewProject))
        Me.lblProjectPrefixName = New System.Windows.Forms.Label()
        Me.lblProjectManager = New System.Windows.Forms.Label()
        Me.lblProjectSaveLocation = New System.Windows.Forms.Label()
        Me.lblProjectType = New System.Windows.Forms.Label()
        Me.lblPlannedStartDate = New System.Windows.Forms.Label()
        Me.lblPlannedEndDate = New System.Windows.Forms.Label()
        Me.btnCreateProject = New System.Windows.Forms.Button()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.txtProjectPrefixName = New System.Windows.Forms.TextBox()
        Me.txtProjectManager = New System.Windows.Forms.TextBox()
        Me.txtProjectSaveLocation = New System.Windows.Forms.TextBox()
        Me.dtpPlannedEndDate = New System.Windows.Forms.DateTimePicker()
        Me.dtpPlannedStartDate = New System.Windows.Forms.DateTimePicker()
        Me.cboProjectType = New System.Windows.Forms.ComboBox()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.lblChooseSchema = New System.Windows.Forms.Label()
        Me.cboProjectSchema = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtProjectDescription = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnFolder = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblProjectPrefixName
        '
        Me.lblProjectPrefixName.AutoSize = True
        Me.lblProjectPrefixName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProjectPrefixName.Location = New System.Drawing.Point(18, 50)
        Me.lblProjectPrefixName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblProjectPrefixName.Name = "lblProjectPrefixName"
        Me.lblProjectPrefixName.Size = New System.Drawing.Size(102, 13)
        Me.lblProjectPrefixName.TabIndex = 0
        Me.lblProjectPrefixName.Text = "Projektprefix/-name:"
        '
        'lblProjectManager
        '
        Me.lblProjectManager.AutoSize = True
        Me.lblProjectManager.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProjectManager.Location = New System.Drawing.Point(18, 74)
        Me.lblProjectManager.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblProjectManager.Name = "lblProjectManager"
        Me.lblProjectManager.Size = New System.Drawing.Size(84, 13)
        Me.lblProjectManager.TabIndex = 1
        Me.lblProjectManager.Text = "Projektmanager:"
        '
        'lblProjectSaveLocation
        '
        Me.lblProjectSaveLocation.AutoSize = True
        Me.lblProjectSaveLocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProjectSaveLocation.Location = New System.Drawing.Point(18, 144)
        Me.lblProjectSaveLocation.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblProjectSaveLocation.Name = "lblProjectSaveLocation"
        Me.lblProjectSaveLocation.Size = New System.Drawing.Size(130, 13)
        Me.lblProjectSaveLocation.TabIndex = 2
        Me.lblProjectSaveLocation.Text = "Speicherort für Ihr Projekt:"
        '
        'lblProjectType
        '
        Me.lblProjectType.AutoSize = True
        Me.lblProjectType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProjectType.Location = New System.Drawing.Point(18, 216)
        Me.lblProjectType.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblProjectType.Name = "lblProjectType"
        Me.lblProjectType.Size = New System.Drawing.Size(57, 13)
        Me.lblProjectType.TabIndex = 3
        Me.lblProjectType.Text = "Projekttyp:"
        '
        'lblPlannedStartDate
        '
        Me.lblPlannedStartDate.AutoSize = True
        Me.lblPlannedStartDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlannedStartDate.Location = New System.Drawing.Point(18, 169)
        Me.lblPlannedStartDate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPlannedStartDate.Name = "lblPlannedStartDate"
        Me.lblPlannedStartDate.Size = New System.Drawing.Size(112, 13)
        Me.lblPlannedStartDate.TabIndex = 4
        Me.lblPlannedStartDate.Text = "Geplantes Startdatum:"
        '
        'lblPlannedEndDate
        '
        Me.lblPlannedEndDate.AutoSize = True
        Me.lblPlannedEndDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlannedEndDate.Location = New System.Drawing.Point(18, 194)
        Me.lblPlannedEndDate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPlannedEndDate.Name = "lblPlannedEndDate"
        Me.lblPlannedEndDate.Size = New System.Drawing.Size(109, 13)
        Me.lblPlannedEndDate.TabIndex = 5
        Me.lblPlannedEndDate.Text = "Geplantes Enddatum:"
        '
        'btnCreateProject
        '
        Me.btnCreateProject.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnCreateProject.Enabled = False
        Me.btnCreateProject.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCreateProject.Location = New System.Drawing.Point(361, 261)
        Me.btnCreateProject.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnCreateProject.Name = "btnCreateProject"
        Me.btnCreateProject.Size = New System.Drawing.Size(105, 25)
        Me.btnCreateProject.TabIndex = 0
        Me.btnCreateProject.Text = "Projekt anlegen"
        Me.btnCreateProject.UseVisualStyleBackColor = True
        '
        'Cancel
        '
        Me.Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel.Location = New System.Drawing.Point(288, 261)
        Me.Cancel.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(65, 25)
        Me.Cancel.TabIndex = 1
        Me.Cancel.Text = "Abbruch"
        Me.Cancel.UseVisualStyleBackColor = True
        '
        'txtProjectPrefixName
        '
        Me.txtProjectPrefixName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProjectPrefixName.Location = New System.Drawing.Point(157, 47)
        Me.txtProjectPrefixName.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtProjectPrefixName.Name = "txtProjectPrefixName"
        Me.txtProjectPrefixName.Size = New System.Drawing.Size(299, 20)
        Me.txtProjectPrefixName.TabIndex = 1
        '
        'txtProjectManager
        '
        Me.txtProjectManager.Enabled = False
        Me.txtProjectManager.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProjectManager.Location = New System.Drawing.Point(157, 71)
        Me.txtProjectManager.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtProjectManager.Name = "txtProjectManager"
        Me.txtProjectManager.Size = New System.Drawing.Size(299, 20)
        Me.txtProjectManager.TabIndex = 2
        '
        'txtProjectSaveLocation
        '
        Me.txtProjectSaveLocation.Enabled = False
        Me.txtProjectSaveLocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProjectSaveLocation.Location = New System.Drawing.Point(156, 141)
        Me.txtProjectSaveLocation.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtProjectSaveLocation.Name = "txtProjectSaveLocation"
        Me.txtProjectSaveLocation.Size = New System.Drawing.Size(273, 20)
        Me.txtProjectSaveLocation.TabIndex = 4
        Me.txtProjectSaveLocation.Text = "Auswählen durch Klicken"
        '
        'dtpPlannedEndDate
        '
        Me.dtpPlannedEndDate.Enabled = False
        Me.dtpPlannedEndDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpPlannedEndDate.Location = New System.Drawing.Point(157, 190)
        Me.dtpPlannedEndDate.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.dtpPlannedEndDate.Name = "dtpPlannedEndDate"
        Me.dtpPlannedEndDate.ShowCheckBox = True
        Me.dtpPlannedEndDate.Size = New System.Drawing.Size(173, 20)
        Me.dtpPlannedEndDate.TabIndex = 6
        '
        'dtpPlannedStartDate
        '
        Me.dtpPlannedStartDate.Enabled = False
        Me.dtpPlannedStartDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpPlannedStartDate.Location = New System.Drawing.Point(156, 166)
        Me.dtpPlannedStartDate.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.dtpPlannedStartDate.Name = "dtpPlannedStartDate"
        Me.dtpPlannedStartDate.ShowCheckBox = True
        Me.dtpPlannedStartDate.Size = New System.Drawing.Size(173, 20)
        Me.dtpPlannedStartDate.TabIndex = 5
        '
        'cboProjectType
        '
        Me.cboProjectType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboProjectType.FormattingEnabled = True
        Me.cboProjectType.Items.AddRange(New Object() {"Lokal (Projekt befindet sich auf einem lokalen Laufwerk)", "Remote (Projekt befindet sich auf einem Netzwerk-Laufwerk)"})
        Me.cboProjectType.Location = New System.Drawing.Point(156, 213)
        Me.cboProjectType.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cboProjectType.Name = "cboProjectType"
        Me.cboProjectType.Size = New System.Drawing.Size(300, 21)
        Me.cboProjectType.TabIndex = 7
        Me.cboProjectType.Text = "bitte wählen"
        '
        'lblChooseSchema
        '
        Me.lblChooseSchema.AutoSize = True
        Me.lblChooseSchema.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChooseSchema.Location = New System.Drawing.Point(18, 23)
        Me.lblChooseSchema.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblChooseSchema.Name = "lblChooseSchema"
        Me.lblChooseSchema.Size = New System.Drawing.Size(134, 13)
        Me.lblChooseSchema.TabIndex = 15
        Me.lblChooseSchema.Text = "Wähle Projektschema aus:"
        '
        'cboProjectSchema
        '
        Me.cboProjectSchema.AutoCompleteCustomSource.AddRange(New String() {"Default"})
        Me.cboProjectSchema.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboProjectSchema.FormattingEnabled = True
        Me.cboProjectSchema.Location = New System.Drawing.Point(157, 21)
        Me.cboProjectSchema.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cboProjectSchema.Name = "cboProjectSchema"
        Me.cboProjectSchema.Size = New System.Drawing.Size(299, 21)
        Me.cboProjectSchema.Sorted = True
        Me.cboProjectSchema.TabIndex = 0
        Me.cboProjectSchema.Text = "Vorgabe"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 98)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Projektbeschreibung:"
        '
        'txtProjectDescription
        '
        Me.txtProjectDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProjectDescription.Location = New System.Drawing.Point(157, 98)
        Me.txtProjectDescription.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtProjectDescription.Multiline = True
        Me.txtProjectDescription.Name = "txtProjectDescription"
        Me.txtProjectDescription.Size = New System.Drawing.Size(298, 38)
        Me.txtProjectDescription.TabIndex = 3
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnFolder)
        Me.GroupBox1.Controls.Add(Me.cboProjectSchema)
        Me.GroupBox1.Controls.Add(Me.txtProjectDescription)
        Me.GroupBox1.Controls.Add(Me.lblProjectPrefixName)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lblProjectManager)
        Me.GroupBox1.Controls.Add(Me.lblProjectSaveLocation)
        Me.GroupBox1.Controls.Add(Me.lblChooseSchema)
        Me.GroupBox1.Controls.Add(Me.lblProjectType)
        Me.GroupBox1.Controls.Add(Me.cboProjectType)
        Me.GroupBox1.Controls.Add(Me.lblPlannedStartDate)
        Me.GroupBox1.Controls.Add(Me.dtpPlannedStartDate)
        Me.GroupBox1.Controls.Add(Me.lblPlannedEndDate)
        Me.GroupBox1.Controls.Add(Me.dtpPlannedEndDate)
        Me.GroupBox1.Controls.Add(Me.txtProjectPrefixName)
        Me.GroupBox1.Controls.Add(Me.txtProjectSaveLocation)
        Me.GroupBox1.Controls.Add(Me.txtProjectManager)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(11, 10)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GroupBox1.Size = New System.Drawing.Size(466, 245)
        Me.GroupBox1.TabIndex = 19
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Projektdetails"
        '
        'btnFolder
        '
        Me.btnFolder.FlatAppearance.BorderSize = 0
        Me.btnFolder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFolder.Image = My.Resources.Resources.Save_USB
        Me.btnFolder.Location = New System.Drawing.Point(429, 138)
        Me.btnFolder.Name = "btnFolder"
        Me.btnFolder.Size = New System.Drawing.Size(24, 24)
        Me.btnFolder.TabIndex = 19
        Me.btnFolder.UseVisualStyleBackColor = True
        '
        'frmNewProject
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(492, 291)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.btnCreateProject)
        Me.Font = New System.Drawing.Font("Arial Rounded MT Bold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNewProject"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Neues Projekt"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblProjectPrefixName As System.Windows.Forms.Label
    Friend WithEvents lblProjectManager As System.Windows.Forms.Label
    Friend WithEvents lblProjectSaveLocation As System.Windows.Forms.Label
    Friend WithEvents lblProjectType As System.Windows.Forms.Label
    Friend WithEvents lblPlannedStartDate As System.Windows.Forms.Label
    Friend WithEvents lblPlannedEndDate As System.Windows.Forms.Label
    Friend WithEvents btnCreateProject As System.Windows.Forms.Button
    Friend WithEvents Cancel As System.Windows.Forms.Button
    Friend WithEvents txtProjectPrefixName As System.Windows.Forms.TextBox
    Friend WithEvents txtProjectManager As System.Windows.Forms.TextBox
    Friend WithEvents txtProjectSaveLocation As System.Windows.Forms.TextBox
    Friend WithEvents dtpPlannedEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpPlannedStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cboProjectType As System.Windows.Forms.ComboBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents lblChooseSchema As Label
    Friend WithEvents cboProjectSchema As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txtProjectDescription As TextBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents btnFolder As Button
End Class
