Imports System.Reflection

' WinForms under Mono wants one UI thread.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives MainForm as a user does: fills its boxes, presses PROCESS and closes each message box.
''' </summary>
Friend Module FormDriver
    Function NewFolder() As String
        ' GetRandomFileName gives each call its own folder under the temp path, so tests never
        ' share input or output.
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    Function NewFile(name As String, bytes As Byte()) As String
        Dim filePath As String = Path.Combine(NewFolder(), name)
        File.WriteAllBytes(filePath, bytes)
        Return filePath
    End Function

    Function OpenForm() As MainForm
        Dim form As New MainForm
        ' Show runs the form's load logic, such as removing the admin controls when there is no
        ' admin.key; callers dispose the form.
        form.Show()
        Return form
    End Function

    ' Runs the action; returns "caption: text" of each message box it shows.
    Function Boxes(action As Action) As List(Of String)
        Dim shown As New List(Of String)
        ' Reaches the non-public MessageBoxForm type and its msgbox_text field through reflection;
        ' if the runtime lacks them, GetNestedType returns Nothing and the chained call throws.
        Dim textField As FieldInfo = GetType(MessageBox).GetNestedType("MessageBoxForm", BindingFlags.NonPublic).GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' MessageBox.Show blocks in a modal loop that still dispatches the timer's ticks on the UI
        ' thread, so every 20 ms the tick records and closes any open box and lets the action
        ' return.
        Using closer As New Timer With {.Interval = 20}
            AddHandler closer.Tick, Sub()
                                        ' ToList copies the matches first, because closing a box
                                        ' changes Application.OpenForms while it is being
                                        ' enumerated.
                                        For Each box In Application.OpenForms.OfType(Of Form)().Where(Function(f) f.GetType() Is textField.DeclaringType).ToList()
                                            shown.Add(box.Text & ": " & CStr(textField.GetValue(box)))
                                            box.Close()
                                        Next
                                    End Sub
            closer.Start()
            action()
        End Using
        Return shown
    End Function

    Function Process(form As MainForm, source As String, output As String) As List(Of String)
        ' Nothing or "" may be passed to leave a box empty and check the form's missing-selection
        ' notices.
        form.inputFile.SelectedString = source
        form.outputFolder.SelectedString = output
        Return Boxes(AddressOf form.encfilesButton.PerformClick)
    End Function

    Function FailedLog(output As String) As String
        ' The failed log lives in a LOG subfolder of the chosen output folder.
        Return File.ReadAllText(Path.Combine(output, "LOG", "failed.log"))
    End Function
End Module
