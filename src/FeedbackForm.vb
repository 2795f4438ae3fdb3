' A Windows form that sends the user's typed feedback to a remote bug-report endpoint and shows
' the outcome in a status label. The submit handler fills fixed report fields, sends them with the
' typed text, then switches the form into a finished state, while the cancel button simply closes
' the form.
Imports System.ComponentModel

Public Class FeedbackForm
    Inherits System.Windows.Forms.Form


    Public Sub New()
        MyBase.New()

        '
        ' Required for Windows Form Designer support
        '
        InitializeComponent()

    End Sub 'New


    Private Sub btnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit.Click
        Dim strURL As String
        Dim strContactName As String
        Dim strProjectName As String
        Dim strShortDescr As String
        Dim strEmail As String
        Dim strNormalText As String
        Dim bLongDescr As Boolean

        strURL = "http://www.feedback.example/scoutSubmit.asp"
        strContactName = "Jordan Lee" ''Must be 20 chars or less!
        strProjectName = "BRITEREX Business Card Creator"
        strShortDescr = "Feedback"

        strEmail = txtEmail.Text

        strNormalText = "BRITEREX Software has received your feedback. Thank you."

        '// Long description is disabled
        bLongDescr = False
        Me.Cursor = Cursors.WaitCursor
        Try
            ' An empty email box is replaced by a fixed placeholder address, so the submit call
            ' always receives an address.
            If txtEmail.Text = "" Then
                lblStatus.Text = FogBugz.BugReport.Submit(strURL, _
                                  strContactName, _
                                  strProjectName, _
                                  strShortDescr, _
                                  "noemail@feedback.example", _
                                  bLongDescr, _
                                  txtFeedback.Text, _
                                  "" _
                                  )
            Else
                lblStatus.Text = FogBugz.BugReport.Submit(strURL, _
                          strContactName, _
                          strProjectName, _
                          strShortDescr, _
                          strEmail, _
                          bLongDescr, _
                          txtFeedback.Text, _
                          "" _
                          )
            End If

            ' This overwrites the text returned by the submit call, so on success the user only
            ' ever sees the fixed thank-you message.
            lblStatus.Text = strNormalText
            lblStatus.ForeColor = Color.Black
            btnCancel.Text = "Done"
            ' Hiding Submit and relabelling Cancel as Done blocks a second submission, and the
            ' Done button still just closes the form.
            btnSubmit.Visible = False
        Catch
            lblStatus.ForeColor = Color.OrangeRed
            lblStatus.Text = "Unable to send feedback to BRITEREX Software. Please check your internet connection and try again."
        End Try
        ' The cursor is reset after both the success and failure paths, since the catch block does
        ' not rethrow.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
