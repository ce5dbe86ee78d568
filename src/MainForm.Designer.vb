<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.Menu = New System.Windows.Forms.MenuStrip()
        Me.EXITToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MAKEKEYToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TOPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Status = New System.Windows.Forms.StatusStrip()
        Me.lcount = New System.Windows.Forms.ToolStripStatusLabel()
        Me.vcount = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.processing = New System.Windows.Forms.ToolStripProgressBar()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.inputFile = New GarbeNor.DropBrowsFolder()
        Me.encryptTab = New System.Windows.Forms.TabControl()
        Me.filesTab = New System.Windows.Forms.TabPage()
        Me.folderTab = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.inputFolder = New GarbeNor.DropBrowsFolder()
        Me.encfilesButton = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.encType = New System.Windows.Forms.ComboBox()
        Me.isDecrypt = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.outputFolder = New GarbeNor.DropBrowsFolder()
        Me.adminControl = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Menu.SuspendLayout()
        Me.Status.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.encryptTab.SuspendLayout()
        Me.filesTab.SuspendLayout()
        Me.folderTab.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.adminControl.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'Menu
        '
        Me.Menu.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EXITToolStripMenuItem1, Me.MAKEKEYToolStripMenuItem, Me.TOPToolStripMenuItem})
        Me.Menu.Location = New System.Drawing.Point(0, 0)
        Me.Menu.Name = "Menu"
        Me.Menu.Padding = New System.Windows.Forms.Padding(7, 2, 0, 2)
        Me.Menu.Size = New System.Drawing.Size(595, 24)
        Me.Menu.TabIndex = 0
        Me.Menu.Text = "MenuStrip1"
        '
        'EXITToolStripMenuItem1
        '
        Me.EXITToolStripMenuItem1.Name = "EXITToolStripMenuItem1"
        Me.EXITToolStripMenuItem1.Size = New System.Drawing.Size(42, 20)
        Me.EXITToolStripMenuItem1.Text = "&EXIT"
        '
        'MAKEKEYToolStripMenuItem
        '
        Me.MAKEKEYToolStripMenuItem.Name = "MAKEKEYToolStripMenuItem"
        Me.MAKEKEYToolStripMenuItem.Size = New System.Drawing.Size(74, 20)
        Me.MAKEKEYToolStripMenuItem.Text = "MAKE KEY"
        Me.MAKEKEYToolStripMenuItem.Visible = False
        '
        'TOPToolStripMenuItem
        '
        Me.TOPToolStripMenuItem.CheckOnClick = True
        Me.TOPToolStripMenuItem.Name = "TOPToolStripMenuItem"
        Me.TOPToolStripMenuItem.Size = New System.Drawing.Size(63, 20)
        Me.TOPToolStripMenuItem.Text = "ON TOP"
        '
        'Status
        '
        Me.Status.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lcount, Me.vcount, Me.ToolStripStatusLabel1, Me.processing})
        Me.Status.Location = New System.Drawing.Point(0, 390)
        Me.Status.Name = "Status"
        Me.Status.Padding = New System.Windows.Forms.Padding(1, 0, 16, 0)
        Me.Status.Size = New System.Drawing.Size(595, 22)
        Me.Status.SizingGrip = False
        Me.Status.TabIndex = 5
        Me.Status.Text = "StatusStrip1"
        '
        'lcount
        '
        Me.lcount.Name = "lcount"
        Me.lcount.Size = New System.Drawing.Size(51, 17)
        Me.lcount.Text = "File Size:"
        '
        'vcount
        '
        Me.vcount.Name = "vcount"
        Me.vcount.Size = New System.Drawing.Size(12, 17)
        Me.vcount.Text = "-"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(515, 17)
        Me.ToolStripStatusLabel1.Spring = True
        '
        'processing
        '
        Me.processing.Name = "processing"
        Me.processing.Size = New System.Drawing.Size(100, 16)
        Me.processing.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.processing.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.inputFile)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox3.Location = New System.Drawing.Point(3, 4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(581, 100)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "SOURCE FILE"
        '
        'inputFile
        '
        Me.inputFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.inputFile.IsInput = True
        Me.inputFile.Location = New System.Drawing.Point(3, 18)
        Me.inputFile.Name = "inputFile"
        Me.inputFile.SelectedString = Nothing
        Me.inputFile.Size = New System.Drawing.Size(575, 79)
        Me.inputFile.TabIndex = 2
        Me.inputFile.TotalSize = CType(0, Long)
        '
        'encryptTab
        '
        Me.encryptTab.Controls.Add(Me.filesTab)
        Me.encryptTab.Controls.Add(Me.folderTab)
        Me.encryptTab.Dock = System.Windows.Forms.DockStyle.Top
        Me.encryptTab.Location = New System.Drawing.Point(0, 24)
        Me.encryptTab.Name = "encryptTab"
        Me.encryptTab.SelectedIndex = 0
        Me.encryptTab.Size = New System.Drawing.Size(595, 152)
        Me.encryptTab.TabIndex = 7
        '
        'filesTab
        '
        Me.filesTab.Controls.Add(Me.GroupBox3)
        Me.filesTab.Location = New System.Drawing.Point(4, 25)
        Me.filesTab.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.filesTab.Name = "filesTab"
        Me.filesTab.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.filesTab.Size = New System.Drawing.Size(587, 123)
        Me.filesTab.TabIndex = 0
        Me.filesTab.Text = "ENCRYPT ONE FILE"
        Me.filesTab.UseVisualStyleBackColor = True
        '
        'folderTab
        '
        Me.folderTab.Controls.Add(Me.GroupBox1)
        Me.folderTab.Location = New System.Drawing.Point(4, 25)
        Me.folderTab.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.folderTab.Name = "folderTab"
        Me.folderTab.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.folderTab.Size = New System.Drawing.Size(587, 123)
        Me.folderTab.TabIndex = 1
        Me.folderTab.Text = "ENCRYPT FILES IN FOLDER"
        Me.folderTab.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.inputFolder)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(3, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(581, 100)
        Me.GroupBox1.TabIndex = 12
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "SOURCE FOLDER"
        '
        'inputFolder
        '
        Me.inputFolder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.inputFolder.IsInput = False
        Me.inputFolder.Location = New System.Drawing.Point(3, 18)
        Me.inputFolder.Name = "inputFolder"
        Me.inputFolder.SelectedString = Nothing
        Me.inputFolder.Size = New System.Drawing.Size(575, 79)
        Me.inputFolder.TabIndex = 0
        Me.inputFolder.TotalSize = CType(0, Long)
        '
        'encfilesButton
        '
        Me.encfilesButton.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.encfilesButton.Font = New System.Drawing.Font("Microsoft YaHei", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.encfilesButton.Location = New System.Drawing.Point(0, 333)
        Me.encfilesButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.encfilesButton.Name = "encfilesButton"
        Me.encfilesButton.Size = New System.Drawing.Size(595, 57)
        Me.encfilesButton.TabIndex = 1
        Me.encfilesButton.Text = "PROCESS"
        Me.encfilesButton.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.encType)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Location = New System.Drawing.Point(300, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(292, 44)
        Me.GroupBox4.TabIndex = 12
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "ENCRYPTION TYPE"
        Me.GroupBox4.Visible = False
        '
        'encType
        '
        Me.encType.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.encType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.encType.FormattingEnabled = True
        Me.encType.Items.AddRange(New Object() {"AES (256bit)", "DES (128bit)"})
        Me.encType.Location = New System.Drawing.Point(3, 17)
        Me.encType.Name = "encType"
        Me.encType.Size = New System.Drawing.Size(286, 24)
        Me.encType.TabIndex = 0
        '
        'isDecrypt
        '
        Me.isDecrypt.AutoSize = True
        Me.isDecrypt.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.isDecrypt.Location = New System.Drawing.Point(3, 21)
        Me.isDecrypt.Name = "isDecrypt"
        Me.isDecrypt.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.isDecrypt.Size = New System.Drawing.Size(285, 20)
        Me.isDecrypt.TabIndex = 13
        Me.isDecrypt.TabStop = False
        Me.isDecrypt.Text = "DECRYPT"
        Me.isDecrypt.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.outputFolder)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox2.Location = New System.Drawing.Point(0, 176)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(595, 100)
        Me.GroupBox2.TabIndex = 14
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "OUTPUT FOLDER"
        '
        'outputFolder
        '
        Me.outputFolder.Dock = System.Windows.Forms.DockStyle.Top
        Me.outputFolder.IsInput = False
        Me.outputFolder.Location = New System.Drawing.Point(3, 18)
        Me.outputFolder.Name = "outputFolder"
        Me.outputFolder.SelectedString = Nothing
        Me.outputFolder.Size = New System.Drawing.Size(589, 67)
        Me.outputFolder.TabIndex = 0
        Me.outputFolder.TotalSize = CType(0, Long)
        '
        'adminControl
        '
        Me.adminControl.ColumnCount = 2
        Me.adminControl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.adminControl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.adminControl.Controls.Add(Me.GroupBox5, 0, 0)
        Me.adminControl.Controls.Add(Me.GroupBox4, 1, 0)
        Me.adminControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.adminControl.Location = New System.Drawing.Point(0, 276)
        Me.adminControl.Name = "adminControl"
        Me.adminControl.RowCount = 1
        Me.adminControl.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.adminControl.Size = New System.Drawing.Size(595, 50)
        Me.adminControl.TabIndex = 15
        Me.adminControl.Visible = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.isDecrypt)
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox5.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(291, 44)
        Me.GroupBox5.TabIndex = 16
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "PROCESS TYPE"
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(595, 412)
        Me.Controls.Add(Me.adminControl)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.encfilesButton)
        Me.Controls.Add(Me.encryptTab)
        Me.Controls.Add(Me.Status)
        Me.Controls.Add(Me.Menu)
        Me.Font = New System.Drawing.Font("Microsoft YaHei", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.Menu
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.Name = "MainForm"
        Me.Text = "GarbeNor"
        Me.Menu.ResumeLayout(False)
        Me.Menu.PerformLayout()
        Me.Status.ResumeLayout(False)
        Me.Status.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.encryptTab.ResumeLayout(False)
        Me.filesTab.ResumeLayout(False)
        Me.folderTab.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.adminControl.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Menu As System.Windows.Forms.MenuStrip
    Friend WithEvents Status As System.Windows.Forms.StatusStrip
    Friend WithEvents lcount As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents vcount As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents encryptTab As System.Windows.Forms.TabControl
    Friend WithEvents filesTab As System.Windows.Forms.TabPage
    Friend WithEvents folderTab As System.Windows.Forms.TabPage
    Friend WithEvents encfilesButton As System.Windows.Forms.Button
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents processing As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents encType As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents inputFolder As GarbeNor.DropBrowsFolder
    Friend WithEvents EXITToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents isDecrypt As System.Windows.Forms.CheckBox
    Friend WithEvents inputFile As GarbeNor.DropBrowsFolder
    Friend WithEvents MAKEKEYToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TOPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents outputFolder As GarbeNor.DropBrowsFolder
    Friend WithEvents adminControl As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox

End Class
