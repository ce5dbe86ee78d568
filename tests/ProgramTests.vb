Imports System.Reflection
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary

Public Class ProgramTests
    <Fact>
    Sub OnTopFollowsTheMenuCheck()
        Using form As MainForm = OpenForm()
            ' Each click flips TopMost and swaps the item's back color, so a second click restores
            ' both.
            form.TOPToolStripMenuItem.PerformClick()
            Assert.True(form.TopMost)
            Assert.Equal(SystemColors.ControlDark, form.TOPToolStripMenuItem.BackColor)
            form.TOPToolStripMenuItem.PerformClick()
            Assert.False(form.TopMost)
            Assert.Equal(SystemColors.ControlLightLight, form.TOPToolStripMenuItem.BackColor)
        End Using
    End Sub

    <Fact>
    Sub ExitClosesTheProgram()
        ' Not wrapped in Using, because the exit item closes the form itself.
        Dim form As MainForm = OpenForm()
        form.EXITToolStripMenuItem1.PerformClick()
        Application.DoEvents() ' takes the quit message, so later message boxes wait again
        Assert.DoesNotContain(form, Application.OpenForms.OfType(Of Form)())
    End Sub

    <Fact>
    Sub KeyFileReadsOnlyTheKeyModel()
        ' KeyModelBinder is a non-public nested type, created through its non-public constructor.
        ' read serializes without the binder and attaches it only for Deserialize, so the binder
        ' alone decides what is read back: KeyModel passes and a List throws.
        Dim binder = CType(Activator.CreateInstance(GetType(MainForm).GetNestedType("KeyModelBinder", BindingFlags.NonPublic), True), SerializationBinder)
        Dim read = Function(value As Object)
                       Using stream As New MemoryStream
                           Dim formatter As New BinaryFormatter
                           formatter.Serialize(stream, value)
                           stream.Position = 0
                           formatter.Binder = binder
                           Return formatter.Deserialize(stream)
                       End Using
                   End Function
        Assert.Equal("other", CType(read(New KeyModel With {.Name = "other"}), KeyModel).Name)
        Assert.Throws(Of SerializationException)(Function() read(New List(Of String)))
    End Sub

    <Fact>
    Sub ErrorReportShowsAndLogsTheException()
        Dim folder As String = NewFolder(), before As String = Directory.GetCurrentDirectory()
        Dim application = Activator.CreateInstance(GetType(MainForm).Assembly.GetType("GarbeNor.My.MyApplication"))
        Dim report As MethodInfo = application.GetType().GetMethod("ShowDebugOutput", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' ERRORLOG is created relative to the current directory, which is process-wide, so Finally
        ' restores it even when an assertion fails.
        Directory.SetCurrentDirectory(folder)
        Try
            Dim shown As List(Of String) = Boxes(Sub() report.Invoke(application, {New InvalidOperationException("broken job")}))
            ' The box caption is "ERROR", and its text begins with "ERROR: " followed by the
            ' exception message.
            Assert.StartsWith("ERROR: ERROR: broken job", shown.Single())
            Dim log As String = Directory.GetFiles(Path.Combine(folder, "ERRORLOG")).Single()
            ' The log name is eight digits, an underscore, six digits and .log.
            Assert.Matches("\d{8}_\d{6}\.log$", log)
            Assert.Contains("System.InvalidOperationException: broken job", File.ReadAllText(log))
        Finally
            Directory.SetCurrentDirectory(before)
        End Try
    End Sub

    <Fact>
    Sub DistinctKeepsTheFirstOfEachInOrder()
        ' The first occurrence of each value keeps its place: 3, 1, 3, 2, 1 gives 3, 1, 2.
        Assert.Equal({3, 1, 2}, Extension.Distinct({3, 1, 3, 2, 1}))
    End Sub
End Class
