Imports System.Text.RegularExpressions

Public Class MainFormTests
    Private ReadOnly content As Byte() = Enumerable.Range(0, 3000).Select(Function(i) CByte(i Mod 251)).ToArray()

    <Fact>
    Sub StartsInUserModeWithoutAdminKey()
        ' This form is never shown, so its Height stays at the designer value; the comparison
        ' below shows that the displayed form shrank by exactly adminControl's height.
        Dim designed As New MainForm
        Using form As MainForm = OpenForm()
            Assert.Equal("GarbeNor 1.0.0", form.Text)
            Assert.Equal({"ENCRYPT ONE FILE"}, form.encryptTab.TabPages.Cast(Of TabPage).Select(Function(t) t.Text))
            Assert.Equal({"AES (256bit)"}, form.encType.Items.Cast(Of String))
            Assert.Equal(designed.Height - form.adminControl.Height, form.Height)
            Assert.False(form.MAKEKEYToolStripMenuItem.Visible)
        End Using
    End Sub

    <Fact>
    Sub EncryptsOneFileAndLogsIt()
        Dim sourcePath As String = NewFile("document1.txt", content), output As String = NewFolder()
        Using form As MainForm = OpenForm()
            Dim shown As List(Of String) = Process(form, sourcePath, output)
            Dim written As String = Directory.GetFiles(output).Single()
            ' The output name is the source stem, then the 40 hex characters, then _EC256, then
            ' the original extension.
            Assert.Matches("^document1[0-9A-F]{40}_EC256\.txt$", Path.GetFileName(written))
            Assert.Equal({String.Format("Notice: <{0}> is encrypted successfully and is renamed as <{1}>.", sourcePath, written)}, shown)
            Assert.Equal("", form.inputFile.SelectedString)
            ' Decrypting with "document", the first eight characters of the stem, shows that the
            ' key is derived from those characters.
            Assert.Equal(content, AESUtility.FileProcess(written, "document", AESUtility.Mode.Decrypt))
            ' successed.log brackets each run with START and END, lists each source as "> path",
            ' and ends with the count. failed.log is written as well, with count 0.
            Assert.Matches("START\r?\n.*> " & Regex.Escape(sourcePath) & "\r?\n.*END\r?\nTOTAL COUNT:1", File.ReadAllText(Path.Combine(output, "LOG", "successed.log")))
            Assert.EndsWith("TOTAL COUNT:0" & Environment.NewLine, FailedLog(output))
        End Using
    End Sub

    <Fact>
    Sub RefusesMissingBoxesAndShortNames()
        Dim output As String = NewFolder(), shortPath As String = NewFile("short.txt", content)
        Using form As MainForm = OpenForm()
            ' A missing input or output gives only one notice and no log summary box.
            Assert.Equal({"NOTICE: No input file selected."}, Process(form, Nothing, output))
            Assert.Equal({"NOTICE: No output Folder selected."}, Process(form, shortPath, ""))
            ' "short" has five characters, under the eight required, so the name error is followed
            ' by the summary notice and the path is logged as failed.
            Assert.Equal({"ERROR: Filename must be 8 and above in length.", "Notice: Error found, Please check log."}, Process(form, shortPath, output))
            Assert.Contains("> " & shortPath, FailedLog(output))
            ' The refused file leaves nothing in the output folder except the LOG folder.
            Assert.Equal({"LOG"}, Directory.GetFileSystemEntries(output).Select(AddressOf Path.GetFileName))
        End Using
    End Sub

    <Fact>
    Sub EncryptsOnlyConFilesNamedAsAsked()
        Dim output As String = NewFolder()
        Using form As MainForm = OpenForm()
            ' The .CON name with digits in its first eight places is accepted. The one with X in
            ' the eighth place is refused, and the output still holds only the first file.
            Process(form, NewFile("12345678OBSAREL01.CON", content), output)
            Assert.Matches("^12345678OBSAREL01[0-9A-F]{40}_EC256\.CON$", Path.GetFileName(Directory.GetFiles(output).Single()))

            Dim wrongPath As String = NewFile("1234567XOBSAREL01.CON", content)
            Dim shown As List(Of String) = Process(form, wrongPath, output)
            Assert.StartsWith("ERROR: Incorrect input file name.", shown.First())
            Assert.Contains("> " & wrongPath, FailedLog(output))
            Assert.Single(Directory.GetFiles(output))
        End Using
    End Sub
End Class
