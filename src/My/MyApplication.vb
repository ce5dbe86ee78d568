Imports System.IO

Namespace My
    Partial Friend Class MyApplication
        ''' <summary>
        ''' Every exception routed here shows a message box, then its ex.ToString() text goes to a
        ''' timestamped file under ERRORLOG; WriteAllText replaces an existing file, so two errors
        ''' in the same second keep only the later one.
        ''' </summary>
        Private Sub ShowDebugOutput(ByVal ex As Exception)
            System.Windows.Forms.MessageBox.Show(
                String.Format("ERROR: {0}, {1} Please check the log file.", ex.Message, Environment.NewLine),
                "ERROR", Windows.Forms.MessageBoxButtons.OK,
                Windows.Forms.MessageBoxIcon.Error)

            ' The path is relative to the current working directory, not the executable's folder.
            Dim logFileDirectory As String = Path.Combine(Directory.GetCurrentDirectory(), "ERRORLOG")
            If Not Directory.Exists(logFileDirectory) Then
                Directory.CreateDirectory(logFileDirectory)
            End If

            Dim logFileName As String = Path.Combine(logFileDirectory, DateTime.Now.ToString("yyyyMMdd_HHmmss") & ".log")
            File.WriteAllText(logFileName, ex.ToString())
        End Sub
        ''' <summary>
        ''' Registering both handlers at startup sends AppDomain and Windows Forms thread exceptions
        ''' to ShowDebugOutput too.
        ''' </summary>
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Global.Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf AppDomain_UnhandledException
            AddHandler System.Windows.Forms.Application.ThreadException, AddressOf app_ThreadException
        End Sub

        ''' <summary>
        ''' Matches app_ThreadException's signature so the handler can be marshaled through Invoke.
        ''' </summary>
        Private Delegate Sub SafeApplicationThreadException(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
        Private Sub app_ThreadException(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
            ' Off the UI thread, the handler re-invokes itself on MainForm's thread, where
            ' InvokeRequired is False and the Else branch reports the error.
            If MainForm.InvokeRequired Then
                MainForm.Invoke(New SafeApplicationThreadException(AddressOf app_ThreadException), New Object() {sender, e})
            Else
                ShowDebugOutput(e.Exception)
            End If
        End Sub

        Private Sub AppDomain_UnhandledException(ByVal sender As Object, ByVal e As UnhandledExceptionEventArgs)
            ' ExceptionObject is typed Object, so CType throws InvalidCastException if a
            ' non-Exception object was thrown.
            ShowDebugOutput(CType(e.ExceptionObject, Exception))
        End Sub

        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            ShowDebugOutput(e.Exception)
        End Sub


    End Class
End Namespace
