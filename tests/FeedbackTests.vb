Imports System.Linq
Imports System.Net
Imports System.Threading
Imports System.Windows.Forms
Imports BusinessCardVersion3
Imports FogBugzServer

''' <summary>
''' Send Feedback and the unhandled-error report, against the stand-in report server on a free
''' loopback port; the program's HTTP goes through it as a proxy, as the program's config
''' (src/App.config) does, so the URLs in the code stay as written.
''' </summary>
Public Class FeedbackTests
    Implements IDisposable

    ''' <summary>
    ''' The report server appends each report it receives to this temp file, and the tests read the
    ''' file back to see what arrived.
    ''' </summary>
    Private ReadOnly _reports As String = Path.GetTempFileName()
    Private ReadOnly _server As New ReportServer(_reports)
    ''' <summary>
    ''' The process-wide default proxy is kept here so Dispose can put it back after the constructor
    ''' replaces it.
    ''' </summary>
    Private ReadOnly _proxy As IWebProxy = WebRequest.DefaultWebProxy

    Public Sub New()
        ' Port 0 lets the OS pick a free port, and Port reports it afterwards, so the proxy URL
        ' can only be built after Start.
        _server.Start(0)
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & _server.Port)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The proxy is restored before the server stops, so later code does not go on routing
        ' through a closed port.
        WebRequest.DefaultWebProxy = _proxy
        _server.Stop()
        File.Delete(_reports)
    End Sub

    Private Shared Function Find(ByVal form As Form, ByVal name As String) As Control
        Return form.Controls.Find(name, True)(0)
    End Function

    Private Shared Function SendFeedback(ByVal email As String) As FeedbackForm
        Dim form As New FeedbackForm()
        form.Show()
        Find(form, "txtFeedback").Text = "Love the templates"
        Find(form, "txtEmail").Text = email
        ' PerformClick runs the button's Click handler on this thread, so the status label has
        ' been set by the time the form is returned.
        CType(Find(form, "btnSubmit"), IButtonControl).PerformClick()
        Return form
    End Function

    <Fact>
    Public Sub FeedbackReachesTheServerWithTheAddressOrThePlaceholder()
        ' An empty address makes the form send a placeholder address instead, which the assertion
        ' at 181 looks for.
        For Each email As String In {"ann@example.org", ""}
            Using form As FeedbackForm = SendFeedback(email)
                Assert.Equal("BRITEREX Software has received your feedback. Thank you.", Find(form, "lblStatus").Text)
                Assert.False(Find(form, "btnSubmit").Visible)
            End Using
        Next
        Dim reports As String = File.ReadAllText(_reports)
        ' Splitting on the marker gives one more piece than it has occurrences, so Length - 1
        ' counts the reports. The two submissions must give exactly 2.
        Assert.Equal(2, reports.Split({"Description: Love the templates"}, StringSplitOptions.None).Length - 1)
        Assert.Contains("Email: ann@example.org", reports)
        Assert.Contains("Email: noemail@feedback.example", reports)
    End Sub

    <Fact>
    Public Sub WithoutTheServerTheFormSaysSoAndSubmitStays()
        ' With the server stopped, the proxy port refuses connections, so the send fails.
        _server.Stop()
        Using form As FeedbackForm = SendFeedback("")
            Assert.StartsWith("Unable to send feedback", Find(form, "lblStatus").Text)
            Assert.True(Find(form, "btnSubmit").Visible)
        End Using
    End Sub

    ''' <summary>
    ''' Runs the handler, pressing the named button (or Enter) on the error dialog. It runs on a
    ''' thread of its own, so the handler's Application.Exit ends only that thread's message loop.
    ''' </summary>
    Private Shared Sub HandleError(ByVal ex As Exception, ByVal button As String)
        Dim uiThread As New Thread(
            Sub()
                ' A Forms timer ticks on the thread whose message loop runs, here the error
                ' dialog's modal loop. It polls every 50 ms until that dialog is open.
                Dim timer As New System.Windows.Forms.Timer With {.Interval = 50}
                AddHandler timer.Tick,
                    Sub()
                        Dim dialog As Form = Application.OpenForms.OfType(Of UnhandledErrorDialog)().FirstOrDefault()
                        If dialog Is Nothing Then Return
                        ' The timer is stopped before the press so a later tick cannot press a
                        ' second time.
                        timer.Stop()
                        If button = "Enter" Then dialog.AcceptButton.PerformClick() Else CType(Find(dialog, button), IButtonControl).PerformClick()
                    End Sub
                timer.Start()
                ' The handler shows the dialog and returns only after it is answered, so the timer
                ' must already be running.
                Call New ThreadExceptionHandler().Application_ThreadException(Nothing, New ThreadExceptionEventArgs(ex))
                timer.Dispose()
            End Sub)
        ' A background thread cannot keep the test process alive if the dialog is never answered;
        ' Join gives up after 30 seconds.
        uiThread.IsBackground = True
        uiThread.Start()
        Assert.True(uiThread.Join(30000), "the error dialog was not answered")
    End Sub

    <Fact>
    Public Sub AnUnhandledErrorIsReportedWithItsStackOnlyWhenTheUserSendsIt()
        ' The exception is really thrown and caught so that its stack trace names this test
        ' method, which the report must contain at 232.
        Dim ex As Exception = Nothing
        Try
            Throw New InvalidOperationException("card lost")
        Catch thrown As Exception
            ex = thrown
        End Try

        ' Cancelling sends nothing, so the report file stays empty.
        HandleError(ex, "cmdCancel")
        Assert.Equal("", File.ReadAllText(_reports))

        ' Enter presses the dialog's AcceptButton, which sends the report.
        HandleError(ex, "Enter")
        Dim reports As String = File.ReadAllText(_reports)
        Assert.Contains("Description: System.InvalidOperationException: card lost", reports)
        Assert.Contains(NameOf(AnUnhandledErrorIsReportedWithItsStackOnlyWhenTheUserSendsIt), reports)
    End Sub

End Class
