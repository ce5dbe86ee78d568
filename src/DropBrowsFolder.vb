' A user control for picking a file (when IsInput is true) or a folder (when it is false), either
' through a browse dialog or by dragging onto the panel or the text box. Both routes put the
' chosen path into folderPath and SelectedString, store the file's byte length in TotalSize when
' in file mode, and then raise FolderSelected. Set IsInput before the control loads so the prompt
' text matches the mode. While a drag hovers, pathDrop is recoloured.
Imports System.IO


Public Class DropBrowsFolder

	' Fires whenever a new folder is selected
	Public Event FolderSelected(ByVal sender As Object, ByVal e As EventArgs)

	' The path to the folder that was selected
	Private _selectedStringValue As String
	''' <summary>
	''' Picks file mode (True) or folder mode (False). The browse handler, DropFolder and Load all
	''' read it.
	''' </summary>
	Private _IsInput As Boolean

	''' <summary>
	''' Byte length of the last chosen file. Choosing a folder or clicking Clear leaves it
	''' unchanged.
	''' </summary>
	Private _TotalSize As Long

    Public Property SelectedString() As String
        Get
            Return _selectedStringValue
        End Get
        Set(ByVal value As String)
            _selectedStringValue = value
            ' The setter also writes to the text box, so the handlers that set folderPath.Text
            ' just before this write the same value twice.
            folderPath.Text = value
        End Set
    End Property

    Public Property IsInput() As Boolean
        Get
            Return _IsInput
        End Get
        Set(ByVal value As Boolean)
            _IsInput = value
        End Set
    End Property

    Public Property TotalSize() As Long
        Get
            Return _TotalSize
        End Get
        Set(ByVal value As Long)
            _TotalSize = value
        End Set
    End Property

	Private Sub foderSelector_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles foderSelector.Click
		If IsInput Then
			Using fBrowse As New OpenFileDialog
				If fBrowse.ShowDialog = Windows.Forms.DialogResult.OK Then
					folderPath.Text = fBrowse.FileName
                    ' The file size in bytes; for example, a 2048-byte file sets TotalSize to
                    ' 2048.
                    TotalSize = (New FileInfo(fBrowse.FileName)).Length
                    Me.SelectedString = Me.folderPath.Text
                    RaiseEvent FolderSelected(Me, New EventArgs())
				End If
			End Using
		Else
            Using fBrowse As New FolderBrowserDialog
                fBrowse.RootFolder = Environment.SpecialFolder.MyComputer
                If fBrowse.ShowDialog = Windows.Forms.DialogResult.OK Then
                    folderPath.Text = fBrowse.SelectedPath
                    Me.SelectedString = Me.folderPath.Text
                    RaiseEvent FolderSelected(Me, New EventArgs())
                End If
            End Using
        End If
	End Sub
    Private Sub DropFolder(ByVal e As DragEventArgs)
        ' Only the first dropped path is used, and any further items are ignored.
        Dim folder() As String = e.Data.GetData(DataFormats.FileDrop)
        If IsInput Then
            ' A drop is silently ignored unless the first path fits the mode, so dropping a folder
            ' onto a file-mode control does nothing.
            If Not File.Exists(folder(0)) Then Return
            TotalSize = (New FileInfo(folder(0))).Length
        Else
            If Not Directory.Exists(folder(0)) Then Return
        End If
        folderPath.Text = folder(0)
        Me.SelectedString = Me.folderPath.Text
        RaiseEvent FolderSelected(Me, New EventArgs())
    End Sub

    Private Sub TableLayoutPanel1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TableLayoutPanel1.DragEnter
        Me.pathDrop.ForeColor = SystemColors.HotTrack
        ' Only file-drop data is accepted. Anything else shows the no-drop cursor, and DropFolder
        ' is not reached.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        Else : e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub TableLayoutPanel1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TableLayoutPanel1.DragDrop
        Me.DropFolder(e)
        ' Resets the hover colour that DragEnter set, because the drag is now over.
        Me.pathDrop.ForeColor = SystemColors.ControlDark
    End Sub

    Private Sub DropBrowsFolder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This runs once at load, so changing IsInput later does not update the prompt.
        If IsInput Then
            Me.pathDrop.Text = "Drop a file here or Browse a file"
        Else
            Me.pathDrop.Text = "Drop a folder here or Browse a folder"
        End If
    End Sub

    Private Sub TableLayoutPanel1_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TableLayoutPanel1.DragLeave
        Me.pathDrop.ForeColor = SystemColors.ControlDark
    End Sub

    Private Sub Clear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Clear.Click
        Me.folderPath.Text = String.Empty
        ' Clearing does not raise FolderSelected and does not reset TotalSize.
        Me.SelectedString = String.Empty
    End Sub

    Private Sub folderPath_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles folderPath.DragDrop
        Me.DropFolder(e)
        Me.pathDrop.ForeColor = SystemColors.ControlDark
    End Sub

    Private Sub folderPath_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles folderPath.DragEnter
        Me.pathDrop.ForeColor = SystemColors.HotTrack
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        Else : e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub folderPath_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles folderPath.DragLeave
        Me.pathDrop.ForeColor = SystemColors.ControlDark
    End Sub
End Class
