Imports System.Reflection

Public Class DropBrowsFolderTests
    ''' <summary>
    ''' Invokes the protected Control.OnDragDrop on the box's TableLayoutPanel1 through reflection,
    ''' so the drop handler runs as after a real drag but without the system drag loop; the data
    ''' carries one path in FileDrop format.
    ''' </summary>
    Private Shared Sub Drop(box As DropBrowsFolder, dropped As String)
        Dim data As New DataObject(DataFormats.FileDrop, New String() {dropped})
        GetType(Control).GetMethod("OnDragDrop", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box.TableLayoutPanel1, {New DragEventArgs(data, 0, 0, 0, DragDropEffects.All, DragDropEffects.All)})
    End Sub

    <Fact>
    Sub FileDropSetsTheSourceAndAFolderDropIsIgnored()
        ' 20480 bytes is 20 × 1024, which vcount shows as "20 KB".
        Dim sourcePath As String = NewFile("document1.txt", New Byte(20479) {})
        Using form As MainForm = OpenForm()
            Drop(form.inputFile, sourcePath)
            Assert.Equal(sourcePath, form.inputFile.SelectedString)
            Assert.Equal(20480L, form.inputFile.TotalSize)
            Assert.Equal("20 KB", form.vcount.Text)

            ' A folder dropped on the file box and a file dropped on the folder box are both
            ' ignored: the input keeps its file and the output stays Nothing.
            Drop(form.inputFile, NewFolder())
            Drop(form.outputFolder, sourcePath)
            Assert.Equal(sourcePath, form.inputFile.SelectedString)
            Assert.Null(form.outputFolder.SelectedString)
        End Using
    End Sub

    <Fact>
    Sub FolderDropShowsItsFileCount()
        Dim folder As String = NewFolder()
        File.WriteAllText(Path.Combine(folder, "a.txt"), "a")
        File.WriteAllText(Path.Combine(folder, "b.txt"), "b")
        Using form As MainForm = OpenForm()
            Drop(form.inputFolder, folder)
            Assert.Equal(folder, form.inputFolder.SelectedString)
            ' A folder drop shows its number of files in vcount instead of a size.
            Assert.Equal("2", form.vcount.Text)
        End Using
    End Sub

    <Fact>
    Sub ClearEmptiesThePathAndKeepsTheSize()
        Dim sourcePath As String = NewFile("document1.txt", New Byte(2047) {})
        Using form As MainForm = OpenForm()
            Drop(form.inputFile, sourcePath)
            ' vcount is set to "-" first, so the assertion below proves Clear leaves it alone
            ' while resetting the path to "" and keeping TotalSize.
            form.vcount.Text = "-"
            form.inputFile.Clear.PerformClick()
            Assert.Equal("", form.inputFile.SelectedString)
            Assert.Equal(2048L, form.inputFile.TotalSize)
            Assert.Equal("-", form.vcount.Text)
        End Using
    End Sub
End Class
