<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DropBrowsFolder
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub
	

	Private components As System.ComponentModel.IContainer
  	
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Me.foderSelector = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.folderPath = New System.Windows.Forms.TextBox()
        Me.Clear = New System.Windows.Forms.Button()
        Me.pathDrop = New System.Windows.Forms.Label()
        Me.pathPanelDrop = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pathPanelDrop.SuspendLayout()
        Me.SuspendLayout()
        '
        'foderSelector
        '
        Me.foderSelector.Dock = System.Windows.Forms.DockStyle.Right
        Me.foderSelector.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.foderSelector.Location = New System.Drawing.Point(351, 0)
        Me.foderSelector.Name = "foderSelector"
        Me.foderSelector.Size = New System.Drawing.Size(116, 21)
        Me.foderSelector.TabIndex = 0
        Me.foderSelector.Text = "&Browse.."
        Me.foderSelector.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AllowDrop = True
        Me.TableLayoutPanel1.BackColor = System.Drawing.SystemColors.Info
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.folderPath, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.pathPanelDrop, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 55.17241!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 44.82759!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(473, 58)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.AllowDrop = True
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(475, 60)
        Me.Panel2.TabIndex = 2
        '
        'folderPath
        '
        Me.folderPath.AllowDrop = True
        Me.folderPath.BackColor = System.Drawing.SystemColors.Info
        Me.folderPath.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.folderPath.Dock = System.Windows.Forms.DockStyle.Fill
        Me.folderPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.folderPath.Location = New System.Drawing.Point(3, 3)
        Me.folderPath.Multiline = True
        Me.folderPath.Name = "folderPath"
        Me.folderPath.ReadOnly = True
        Me.folderPath.Size = New System.Drawing.Size(467, 25)
        Me.folderPath.TabIndex = 0
        '
        'Clear
        '
        Me.Clear.BackColor = System.Drawing.SystemColors.Window
        Me.Clear.Dock = System.Windows.Forms.DockStyle.Right
        Me.Clear.Location = New System.Drawing.Point(298, 0)
        Me.Clear.Name = "Clear"
        Me.Clear.Size = New System.Drawing.Size(53, 21)
        Me.Clear.TabIndex = 2
        Me.Clear.Text = "CLEAR"
        Me.Clear.UseVisualStyleBackColor = False
        '
        'pathDrop
        '
        Me.pathDrop.AllowDrop = True
        Me.pathDrop.AutoSize = True
        Me.pathDrop.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pathDrop.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.pathDrop.Location = New System.Drawing.Point(0, 8)
        Me.pathDrop.Name = "pathDrop"
        Me.pathDrop.Size = New System.Drawing.Size(24, 13)
        Me.pathDrop.TabIndex = 0
        Me.pathDrop.Text = "test"
        Me.pathDrop.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pathPanelDrop
        '
        Me.pathPanelDrop.AllowDrop = True
        Me.pathPanelDrop.BackColor = System.Drawing.SystemColors.Info
        Me.pathPanelDrop.Controls.Add(Me.pathDrop)
        Me.pathPanelDrop.Controls.Add(Me.Clear)
        Me.pathPanelDrop.Controls.Add(Me.foderSelector)
        Me.pathPanelDrop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pathPanelDrop.Location = New System.Drawing.Point(3, 34)
        Me.pathPanelDrop.Name = "pathPanelDrop"
        Me.pathPanelDrop.Size = New System.Drawing.Size(467, 21)
        Me.pathPanelDrop.TabIndex = 1
        '
        'DropBrowsFolder
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.Panel2)
        Me.Name = "DropBrowsFolder"
        Me.Size = New System.Drawing.Size(475, 60)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.pathPanelDrop.ResumeLayout(False)
        Me.pathPanelDrop.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region
    Friend WithEvents foderSelector As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel

    Friend WithEvents folderPath As TextBox
    Friend WithEvents pathPanelDrop As Panel
    Friend WithEvents pathDrop As Label
    Friend WithEvents Clear As Button
End Class
