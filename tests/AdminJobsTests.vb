''' <summary>
''' Decrypt, folder and DES run behind the admin check: each form loads with no admin.key and the
''' test itself sets the admin controls.
''' </summary>
Public Class AdminJobsTests
    ''' <summary>
    ''' 5000 bytes is not a multiple of the 16-byte AES block, so padding is exercised; Mod 253
    ''' keeps every value below 256 so CByte cannot overflow.
    ''' </summary>
    Private ReadOnly content As Byte() = Enumerable.Range(0, 5000).Select(Function(i) CByte(i Mod 253)).ToArray()

    ''' <summary>
    ''' Encrypts a fresh document1.txt into a new empty folder and returns the one file written;
    ''' Single fails the test if encryption wrote none or several. It must run while the form is
    ''' still in encrypt mode.
    ''' </summary>
    Private Function Encrypted(form As MainForm) As String
        Dim output As String = NewFolder()
        Process(form, NewFile("document1.txt", content), output)
        Return Directory.GetFiles(output).Single()
    End Function

    ''' <summary>
    ''' Decryption restores the plain name document1.txt, with no hash or suffix, and the exact
    ''' original bytes.
    ''' </summary>
    <Fact>
    Sub DecryptsToTheOriginalNameAndBytes()
        Dim output As String = NewFolder()
        Using form As MainForm = OpenForm()
            Dim encryptedPath As String = Encrypted(form)
            form.isDecrypt.Checked = True
            Dim shown As List(Of String) = Process(form, encryptedPath, output)
            Dim written As String = Path.Combine(output, "document1.txt")
            Assert.Equal({String.Format("Notice: <{0}> is decrypted successfully and is renamed as <{1}>.", encryptedPath, written)}, shown)
            Assert.Equal(content, File.ReadAllBytes(written))
        End Using
    End Sub

    ''' <summary>
    ''' Both copies hold valid ciphertext. The renamed copy fails the name check before decrypting,
    ''' while the X copy passes it but derives a different key from its changed name.
    ''' </summary>
    <Fact>
    Sub DecryptRefusesRenamedFilesAndOtherKeys()
        Dim output As String = NewFolder()
        Using form As MainForm = OpenForm()
            Dim encryptedPath As String = Encrypted(form)
            Dim renamed As String = Path.Combine(Path.GetDirectoryName(encryptedPath), "document1renamed.txt")
            Dim otherKey As String = Path.Combine(Path.GetDirectoryName(encryptedPath), "X" & Path.GetFileName(encryptedPath).Substring(1))
            File.Copy(encryptedPath, renamed)
            File.Copy(encryptedPath, otherKey)
            form.isDecrypt.Checked = True

            ' Both failures are appended to the same failed.log in the output folder, each as a
            ' line ending in "> " and the source path.
            Assert.StartsWith("ERROR: Incorrect input file name.", Process(form, renamed, output).First())
            Assert.Contains("> " & renamed, FailedLog(output))
            Assert.Equal({"Notice: Error found, Please check log."}, Process(form, otherKey, output))
            Assert.Contains("> " & otherKey, FailedLog(output))
            ' Neither refusal leaves a decrypted file behind in the output folder.
            Assert.Empty(Directory.GetFiles(output))
        End Using
    End Sub

    ''' <summary>
    ''' The folder tab is not on the form without admin.key, so the test adds it. The file starting
    ''' with a dot is skipped, and the first nine characters of each output name are its source
    ''' stem.
    ''' </summary>
    <Fact>
    Sub EncryptsEveryVisibleFileInAFolder()
        Dim sourceFolder As String = NewFolder(), output As String = NewFolder()
        For Each name In {"document1.txt", "document2.txt", ".hiddenfile.txt"}
            File.WriteAllBytes(Path.Combine(sourceFolder, name), content)
        Next
        Using form As MainForm = OpenForm()
            form.encryptTab.TabPages.Add(form.folderTab)
            form.encryptTab.SelectedTab = form.folderTab
            form.inputFolder.SelectedString = sourceFolder
            ' No single input file is given, because the folder tab reads its source from
            ' inputFolder.
            Dim shown As List(Of String) = Process(form, Nothing, output)
            Assert.Equal({String.Format("Notice: The folder <{0}> has been finished encrypted", sourceFolder)}, shown)
            Assert.Equal({"document1", "document2"}, Directory.GetFiles(output).Select(Function(f) Path.GetFileName(f).Substring(0, 9)).OrderBy(Function(n) n))
        End Using
    End Sub

    <Fact>
    Sub DesKeepsTheNameAndDecryptsBack()
        Dim sourcePath As String = NewFile("document1.txt", content), encryptedFolder As String = NewFolder(), output As String = NewFolder()
        Using form As MainForm = OpenForm()
            ' Without admin.key encType holds only the AES entry, so the DES entry is added by
            ' hand and index 1 selects it.
            form.encType.Items.Add("DES (128bit)")
            form.encType.SelectedIndex = 1
            Process(form, sourcePath, encryptedFolder)
            ' DES output keeps the source name unchanged, with no hash or suffix.
            Dim encryptedPath As String = Path.Combine(encryptedFolder, "document1.txt")
            Assert.NotEqual(content, File.ReadAllBytes(encryptedPath))

            ' Its own folder as output fails and keeps the source.
            Assert.Equal({"Notice: Error found, Please check log."}, Process(form, sourcePath, Path.GetDirectoryName(sourcePath)))
            Assert.Equal(content, File.ReadAllBytes(sourcePath))

            form.isDecrypt.Checked = True
            Process(form, encryptedPath, output)
            Assert.Equal(content, File.ReadAllBytes(Path.Combine(output, "document1.txt")))

            ' Another key fails, and leaves neither file open.
            Dim otherKey As String = Path.Combine(encryptedFolder, "Xocument1.txt")
            File.Copy(encryptedPath, otherKey)
            Assert.Equal({"Notice: Error found, Please check log."}, Process(form, otherKey, output))
            ' FileMode.Open also requires that the failed run left Xocument1.txt in the output
            ' folder; opening with FileShare.None throws if any handle on either file is still
            ' held.
            For Each name In {otherKey, Path.Combine(output, "Xocument1.txt")}
                File.Open(name, FileMode.Open, FileAccess.ReadWrite, FileShare.None).Close()
            Next
        End Using
    End Sub
End Class
