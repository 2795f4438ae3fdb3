' Stands in for the FogBugz bug-report client (FogBugz.BugReport.Submit), used by FeedbackForm and
' ThreadExceptionHandler: posts a report's fields as a form to the report server's URL (the
' scoutSubmit.asp fields: ScoutUserName, ScoutProject, ScoutArea, Description, Extra, Email,
' ForceNewBug, ScoutDefaultMessage, FriendlyResponse) and returns the server's message.
Imports System.Collections.Specialized
Imports System.Net
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports System.Text
Imports System.Text.RegularExpressions

Namespace FogBugz

    Public Class BugReport

        ''' <summary>
        ''' Sends a report with the given description and extra text. Returns the server's message;
        ''' throws when the server can't be reached or refuses the report.
        ''' </summary>
        Public Shared Function Submit(ByVal url As String, ByVal userName As String, ByVal project As String, _
                                      ByVal area As String, ByVal email As String, ByVal forceNewBug As Boolean, _
                                      ByVal description As String, ByVal extra As String) As String
            Dim fields As New NameValueCollection()
            fields("ScoutUserName") = userName
            fields("ScoutProject") = project
            fields("ScoutArea") = area
            fields("Description") = description
            fields("Extra") = extra
            fields("Email") = email
            fields("ForceNewBug") = If(forceNewBug, "1", "0")
            fields("ScoutDefaultMessage") = ""
            fields("FriendlyResponse") = "0"

            Dim answer As String
            Using client As New WebClient()
                client.Encoding = Encoding.UTF8
                answer = Encoding.UTF8.GetString(client.UploadValues(url, "POST", fields))
            End Using

            Dim success As Match = Regex.Match(answer, "<Success>(.*?)</Success>", RegexOptions.Singleline)
            If success.Success Then Return success.Groups(1).Value
            Dim refusal As Match = Regex.Match(answer, "<Error>(.*?)</Error>", RegexOptions.Singleline)
            Throw New ApplicationException("The bug report was refused: " & If(refusal.Success, refusal.Groups(1).Value, answer))
        End Function

        ''' <summary>
        ''' Sends a report of an exception: its type and message (with the calling program's version
        ''' in versionFormat when addVersion) as the description, and with addStackTrace the whole
        ''' exception with its stack as the extra text.
        ''' </summary>
        <MethodImpl(MethodImplOptions.NoInlining)> _
        Public Shared Function Submit(ByVal url As String, ByVal userName As String, ByVal project As String, _
                                      ByVal area As String, ByVal email As String, ByVal forceNewBug As Boolean, _
                                      ByVal ex As Exception, ByVal addVersion As Boolean, ByVal versionFormat As String, _
                                      ByVal addStackTrace As Boolean) As String
            Dim description As String = ex.GetType().FullName & ": " & ex.Message
            If addVersion Then
                Dim v As Version = Assembly.GetCallingAssembly().GetName().Version
                description &= " (version " & String.Format(versionFormat, v.Major, v.Minor, v.Build, v.Revision) & ")"
            End If
            Dim extra As String = If(addStackTrace, ex.ToString(), description)
            Return Submit(url, userName, project, area, email, forceNewBug, description, extra)
        End Function

    End Class

End Namespace
