Imports AESCore
Imports System.IO

Public Class MainForm
    ''' <summary>
    ''' Checks the selections, then encrypts or decrypts either one file (tab 0) or every file
    ''' directly inside a folder (tab 1). Each file is counted as a success or a failure, and both
    ''' counts and timestamped lists go into a LOG folder under the output folder. A failed file
    ''' never stops the loop: it is logged and the next file is tried.
    ''' </summary>
    Private Sub encfilesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles encfilesButton.Click

        ' Tab 0 needs a chosen file and tab 1 a chosen folder; with any other tab index neither is
        ' checked and the file list below stays empty.
        If encryptTab.SelectedIndex = 0 Then
            If String.IsNullOrEmpty(inputFile.SelectedString) Then
                MessageBox.Show(String.Format("No input file selected."), "NOTICE", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
        ElseIf encryptTab.SelectedIndex = 1 Then
            If String.IsNullOrEmpty(inputFolder.SelectedString) Then
                MessageBox.Show(String.Format("No input Folder selected."), "NOTICE", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
        End If

        If String.IsNullOrEmpty(outputFolder.SelectedString) Then
            MessageBox.Show(String.Format("No output Folder selected."), "NOTICE", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If


        ' Starts empty so that an unexpected tab index processes nothing and the progress bar
        ' maximum becomes 0.
        Dim filesToEncrypt() As String = New String() {}

        If encryptTab.SelectedIndex = 0 Then
            filesToEncrypt = {inputFile.SelectedString}
        ElseIf encryptTab.SelectedIndex = 1 Then
            ' Directory.GetFiles does not descend into subfolders.
            filesToEncrypt = Directory.GetFiles(inputFolder.SelectedString)
        End If

        ' The maximum counts hidden and rejected files too, but the value only advances on
        ' success, so the bar may stop short of full.
        processing.Maximum = filesToEncrypt.Length

        Dim processMode As AESUtility.Mode = IIf(isDecrypt.Checked, AESUtility.Mode.Decrypt, AESUtility.Mode.Encrypt)

        Dim inputStr As String = String.Empty
        Dim cfilecount As Integer = 0
        Dim strLogs As New Text.StringBuilder
        Dim ferrorcount As Integer = 0
        Dim ferror As New Text.StringBuilder
        Dim targetPath As String = String.Empty
        Dim encryptedFileName As String

        ' Both logs open with a START line and later close with END and a total, so each keeps the
        ' same shape whatever happens in the loop.
        strLogs.AppendLine(String.Format("{0} > {1}", DateTime.Now, "START"))
        ferror.AppendLine(String.Format("{0} > {1}", DateTime.Now, "START"))
        For Each sfile In filesToEncrypt
            Try
                ' Set first so that a failure anywhere below is logged against this file's path.
                inputStr = sfile

                ' Hidden files are skipped silently and appear in neither log nor count.
                If (File.GetAttributes(sfile) And FileAttributes.Hidden) = FileAttributes.Hidden Then
                    Continue For
                End If

                Dim sfileName As String = IO.Path.GetFileNameWithoutExtension(sfile)

                ' Later steps read the first 8 characters of the name without extension, so
                ' shorter names are rejected here before Substring could throw.
                If sfileName.Length < 8 Then
                    ferrorcount += 1
                    ferror.AppendLine(String.Format("{0} > {1}", DateTime.Now, inputStr))
                    MessageBox.Show(_firstnamechecking, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Continue For
                End If

                ' Example: 12345678OBSAREL01.CON splits into group 12345678, marker OBSAREL
                ' (characters 9 to 15) and sequence 01 (characters 16 and 17). Mid returns a
                ' shorter or empty string rather than failing on a short name, which then fails
                ' the check below.
                If sfile.ToUpper.EndsWith(".CON") Then
                    Dim filegroupNo As String = sfileName.Remove(8)
                    Dim fileManul As String = Mid(sfileName, 9, 7)
                    Dim fileseqno As String = Mid(sfileName, 16, 2)

                    If sfile.ToUpper.EndsWith(".CON") Then
                        ' A badly formed .CON name is only rejected when encrypting; decryption of
                        ' such a name goes on, and other extensions skip this check entirely.
                        If Not (IsNumeric(filegroupNo) AndAlso IsNumeric(fileseqno) AndAlso fileManul.ToUpper = "OBSAREL") Then
                            If processMode = AESUtility.Mode.Encrypt Then
                                MessageBox.Show(_errorMessage, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                ferrorcount += 1
                                ferror.AppendLine(String.Format("{0} > {1}", DateTime.Now, inputStr))
                                Continue For
                            End If
                        End If
                    End If
                End If

                ' These first 8 characters feed the cipher routines, and in the DES branch they
                ' are the source passed to GetKey.
                Dim OriFileName As String = sfileName.Substring(0, 8)

                ' Index 0 is the AES path handled in memory here; any other index hands the whole
                ' file to the DES routine along with the output folder.
                If encType.SelectedIndex = 0 Then
                    Dim processedContent() As Byte = AESUtility.FileProcess(sfile, OriFileName, processMode)
                    Dim contentHash As String = AESUtility.GetHash(processedContent)
                    ' The content is transformed before the name is checked, so a decrypt input
                    ' rejected for its name has still been read and processed.
                    If isDecrypt.Checked Then
                        If sfileName.EndsWith("_EC256") Then
                            ' Strips the last 46 characters, which include the 6-character _EC256
                            ' suffix, then re-adds the original extension; a 60-character name
                            ' keeps its first 14.
                            Dim decryptedFileName As String = sfileName.Remove(sfileName.Length - 46)
                            targetPath = IO.Path.Combine(outputFolder.SelectedString, decryptedFileName & Path.GetExtension(sfile))
                        Else
                            MessageBox.Show(_errorMessage, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            ferrorcount += 1
                            ferror.AppendLine(String.Format("{0} > {1}", DateTime.Now, inputStr))
                            Continue For
                        End If
                    Else
                        ' Example: encrypting 12345678OBSAREL01.CON writes 12345678OBSAREL01, then
                        ' the hash, then _EC256.CON into the output folder.
                        encryptedFileName = sfileName & contentHash & "_EC256" & Path.GetExtension(sfile)
                        targetPath = IO.Path.Combine(outputFolder.SelectedString, encryptedFileName)
                    End If
                    ' WriteAllBytes overwrites any file already at the target path.
                    IO.File.WriteAllBytes(targetPath, processedContent)
                Else

                    DESCrypto.DESCryptor128bit(AESUtility.GetKey(OriFileName), sfile, outputFolder.SelectedString, isDecrypt.Checked)
                End If


                ' Reached only after the file was handled without an exception, so the bar and the
                ' success count move together.
                processing.Value += 1
                cfilecount += 1
                strLogs.AppendLine(String.Format("{0} > {1}", DateTime.Now, inputStr))

            Catch ex As Exception
                ' Any exception from reading, naming or writing lands here; no message is shown,
                ' only the failure log entry.
                ferrorcount += 1
                ferror.AppendLine(String.Format("{0} > {1}", DateTime.Now, inputStr))
            End Try
        Next

        strLogs.AppendLine(String.Format("{0} > {1}", DateTime.Now, "END"))
        ferror.AppendLine(String.Format("{0} > {1}", DateTime.Now, "END"))

        ' The success total counts processed files; the failure total counts every rejection and
        ' exception.
        strLogs.AppendLine(String.Format("TOTAL COUNT:{0}", cfilecount))
        ferror.AppendLine(String.Format("TOTAL COUNT:{0}", ferrorcount))

        ' The success message uses inputStr and targetPath left from the last loop pass, which for
        ' a single file are that file and its output path.
        If ferrorcount = 0 Then
            If encryptTab.SelectedIndex = 0 Then
                MessageBox.Show(String.Format("<{0}> is {1} successfully and is renamed as <{2}>.", inputStr, IIf(processMode = AESUtility.Mode.Decrypt, "decrypted", "encrypted"), targetPath), "Notice", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf encryptTab.SelectedIndex = 1 Then
                MessageBox.Show(String.Format("The folder <{0}> has been finished {1}", inputFolder.SelectedString, IIf(processMode = AESUtility.Mode.Decrypt, "decrypted", "encrypted")), "Notice", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Else
            MessageBox.Show(String.Format("Error found, Please check log."), "Notice", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' Clears the input selection after a run; the output folder is kept because the log paths
        ' below depend on it.
        If encryptTab.SelectedIndex = 0 Then
            inputFile.SelectedString = ""
            inputFile.TotalSize = 0
        ElseIf encryptTab.SelectedIndex = 1 Then
            inputFolder.SelectedString = ""
        End If

        processing.Value = 0

        ' Both logs are deleted and rewritten on each run, so they hold only the latest run's
        ' results.
        Dim successFilePath As String = Path.Combine(outputFolder.SelectedString, "LOG") & "\" & "successed.log"
        Dim ferrorPath As String = Path.Combine(outputFolder.SelectedString, "LOG") & "\" & "failed.log"

        If File.Exists(successFilePath) Then
            File.Delete(successFilePath)
        End If

        If File.Exists(ferrorPath) Then
            File.Delete(ferrorPath)
        End If

        If Not Directory.Exists(Path.Combine(outputFolder.SelectedString, "LOG")) Then
            Directory.CreateDirectory(Path.Combine(outputFolder.SelectedString, "LOG"))
        End If
        File.WriteAllText(successFilePath, strLogs.ToString)
        File.WriteAllText(ferrorPath, ferror.ToString)

    End Sub

    ''' <summary>
    ''' Shown for .CON names failing the group, marker or sequence check when encrypting, and for
    ''' decrypt inputs lacking the _EC256 suffix.
    ''' </summary>
    Private ReadOnly _errorMessage As String = "Incorrect input file name." & Environment.NewLine & _
                                              "File name should be in the following format [aaaaaaaaOBSARELbb.CON] where :" & Environment.NewLine & _
                                              "aaaaaaaa = 8 digits of Group No" & Environment.NewLine & _
                                              "bb = 2 digits of Sequence No"

    Private ReadOnly _firstnamechecking As String = String.Format("Filename must be 8 and above in length.")

    ''' <summary>
    ''' Selects the first cipher, then shows the admin controls only when CheckAdminKey accepts the
    ''' key file. Otherwise it removes the DES option and the folder tab and shrinks the form by the
    ''' admin panel's height.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        encType.SelectedIndex = 0
        Text = Text & " " & Application.ProductVersion

        Dim haskey As Boolean
        haskey = CheckAdminKey()

        If haskey Then
            adminControl.Visible = True
        Else
            ' After removal the first item is reselected, leaving a non-admin with encType index 0
            ' and tab 0 only.
            encType.Items.Remove("DES (128bit)")
            encType.SelectedIndex = 0
            encryptTab.TabPages.Remove(folderTab)
            Me.Height = Me.Height - adminControl.Height
        End If
    End Sub

    Private Sub EXITToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EXITToolStripMenuItem1.Click
        Application.Exit()
    End Sub

    Private Sub inputFolder_FolderSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles inputFolder.FolderSelected
        Dim filesList() As String
        filesList = Directory.GetFiles(inputFolder.SelectedString)
        ' Counts every file directly in the folder, including hidden ones the processing loop will
        ' skip.
        vcount.Text = filesList.Length.ToString
    End Sub

    Private Sub inputFile_FolderSelected(ByVal sender As Object, ByVal e As EventArgs) Handles inputFile.FolderSelected
        ' Example: a TotalSize of 3072 bytes gives 3, shown as 03 KB.
        vcount.Text = String.Format("{0:00} KB", inputFile.TotalSize / 1024)
    End Sub

    ''' <summary>
    ''' Writes a KeyModel carrying exactly the name and date strings CheckAdminKey compares to
    ''' admin.key beside the executable, replacing any existing file, so later launches start in
    ''' admin mode.
    ''' </summary>
    Private Sub MAKEKEYToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MAKEKEYToolStripMenuItem.Click
        Dim model As New KeyModel
        model.Name = "BRILARIA"
        model.SigDate = "2004/07/24"

        Dim outputFolder As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "admin.key")

        If File.Exists(outputFolder) Then
            File.Delete(outputFolder)
        End If
        Using fs As New FileStream(outputFolder, FileMode.Create, FileAccess.Write)
            Dim formatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
            formatter.Serialize(fs, model)
        End Using
    End Sub

    Private Sub TOPToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TOPToolStripMenuItem.Click
        ' Uses the darker color while the form is kept on top and the lighter one otherwise.
        TOPToolStripMenuItem.BackColor = IIf(TOPToolStripMenuItem.Checked = True, SystemColors.ControlDark, SystemColors.ControlLightLight)
        Me.TopMost = TOPToolStripMenuItem.Checked
    End Sub

    ''' <summary>
    ''' Returns True only when admin.key exists in the application folder, deserializes to a
    ''' KeyModel and holds the expected name and date; on success it also appends the admin mark to
    ''' the form title.
    ''' </summary>
    Private Function CheckAdminKey() As Boolean
        Dim result As Boolean

        Dim outputFolder As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "admin.key")
        Dim outputFileName As String = Path.GetFileName(outputFolder)
        If File.Exists(outputFolder) AndAlso outputFileName.Equals("admin.key") Then
            Using fs As New FileStream(outputFolder, FileMode.Open, FileAccess.Read)
                Dim formatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
                ' The binder limits deserialization to KeyModel; any other type in the file raises
                ' SerializationException, which this method does not catch.
                formatter.Binder = New KeyModelBinder()
                Dim obj As Object = formatter.Deserialize(fs)
                If TypeOf (obj) Is KeyModel Then
                    Dim model As KeyModel = obj
                    If model.Name.Equals("BRILARIA") AndAlso model.SigDate.Equals("2004/07/24") Then
                        Text = Text & " - [ADMIN MODE]"
                        result = True
                    End If
                End If
            End Using
        Else
            Return result
        End If
        Return result
    End Function

    ' Only the key model type may be read from the key file.
    Private NotInheritable Class KeyModelBinder
        Inherits System.Runtime.Serialization.SerializationBinder

        ''' <summary>
        ''' Compares only the full type name and ignores the assembly name, so a KeyModel recorded
        ''' under any assembly binds to the local type.
        ''' </summary>
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            If typeName = GetType(KeyModel).FullName Then
                Return GetType(KeyModel)
            End If
            Throw New System.Runtime.Serialization.SerializationException("Unexpected type in key file.")
        End Function
    End Class
End Class
