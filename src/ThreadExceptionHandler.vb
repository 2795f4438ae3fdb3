''' <summary>
''' Handles unhandled UI-thread exceptions by showing an error dialog and, if the user answers OK,
''' submitting a bug report that carries the exception along with fixed project, area and account
''' values. ShowUnhandledErrorDialog returns Cancel on every path, so the handler then exits the
''' application. If showing the dialog or submitting the report throws, a plain fatal-error message
''' box appears, and the Finally block exits the application even if that box fails.
''' </summary>
Public Class ThreadExceptionHandler

    Public Sub New()
    End Sub

    Public Sub Application_ThreadException(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
        Try
            Dim result As DialogResult = ShowUnhandledErrorDialog(e.Exception)
            If result = DialogResult.Cancel Then
                Application.Exit()
            End If
        Catch ex As Exception
            Try
                MessageBox.Show("Fatal Error.", "Fatal Error", MessageBoxButtons.OK)
            Finally
                Application.Exit()
            End Try
        End Try
    End Sub

    Private Function ShowUnhandledErrorDialog(ByVal ex As Exception) As DialogResult
        Dim strArea, strEmail As String
        Dim blnForceNewBug As Boolean
        Dim strProject As String
        Dim dlgError As New UnhandledErrorDialog
        Dim strUrl As String = "http://bugs.example/scoutSubmit.asp"
        Dim strUserName As String = "Support Account"
        strProject = "Sample Business Card Creator"
        strArea = "Bugs"
        strEmail = "bugreports@bugs.example"
        blnForceNewBug = False
        If dlgError.ShowDialog() = DialogResult.OK Then
            FogBugz.BugReport.Submit(strUrl, strUserName, strProject, strArea, strEmail, blnForceNewBug, ex, True, "{0}.{1}.{2}.{3}", True)
        End If
        Return DialogResult.Cancel
    End Function

End Class
