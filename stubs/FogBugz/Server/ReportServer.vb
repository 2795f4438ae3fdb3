' Stands in for the FogBugz report server (scoutSubmit.asp) that FeedbackForm and
' ThreadExceptionHandler post to. It listens on 127.0.0.1 only and takes proxy-style requests
' (absolute URL in the request line), so the program's fixed URLs reach it when its HTTP goes
' through the proxy http://127.0.0.1:PORT (src/App.config names it). Each report is appended with all its fields to a file.
' Usage: mono FogBugzServer.exe PORT [REPORTFILE]   (REPORTFILE defaults to reports.txt beside it)
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Namespace FogBugzServer

    Public Module Program
        Public Sub Main(ByVal args As String())
            Dim port As Integer = If(args.Length > 0, CInt(args(0)), 8765)
            Dim file As String = If(args.Length > 1, args(1), _
                Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "reports.txt"))
            Dim server As New ReportServer(file)
            server.Start(port)
            Console.WriteLine("Report server on http://127.0.0.1:{0}/, reports kept in {1}", server.Port, file)
            Thread.Sleep(Timeout.Infinite)
        End Sub
    End Module

    Public Class ReportServer
        Private ReadOnly _file As String
        Private _listener As TcpListener

        Public Sub New(ByVal reportFile As String)
            _file = reportFile
        End Sub

        ''' <summary>The port listened on (after Start; port 0 picks a free one).</summary>
        Public ReadOnly Property Port() As Integer
            Get
                Return CType(_listener.LocalEndpoint, IPEndPoint).Port
            End Get
        End Property

        Public Sub Start(ByVal port As Integer)
            _listener = New TcpListener(IPAddress.Loopback, port)
            _listener.Start()
            Dim loopThread As New Thread(AddressOf AcceptLoop)
            loopThread.IsBackground = True
            loopThread.Start()
        End Sub

        Public Sub [Stop]()
            _listener.Stop()
        End Sub

        Private Sub AcceptLoop()
            Do
                Dim client As TcpClient
                Try
                    client = _listener.AcceptTcpClient()
                Catch ex As Exception
                    Return ' stopped
                End Try
                Try
                    Using client
                        Answer(client.GetStream())
                    End Using
                Catch ex As Exception
                    Console.Error.WriteLine("Request failed: " & ex.Message)
                End Try
            Loop
        End Sub

        Private Sub Answer(ByVal stream As NetworkStream)
            ' Request line and headers, up to the blank line.
            Dim head As New MemoryStream()
            Do Until head.Length >= 4 AndAlso Encoding.ASCII.GetString(head.ToArray(), CInt(head.Length) - 4, 4) = vbCrLf & vbCrLf
                Dim b As Integer = stream.ReadByte()
                If b < 0 Then Return
                head.WriteByte(CByte(b))
            Loop
            Dim lines As String() = Encoding.ASCII.GetString(head.ToArray()).Split(New String() {vbCrLf}, StringSplitOptions.None)
            Dim requestLine As String() = lines(0).Split(" "c)
            Dim length As Integer = 0
            For Each line As String In lines
                Dim colon As Integer = line.IndexOf(":"c)
                If colon < 0 Then Continue For
                Dim name As String = line.Substring(0, colon).Trim().ToLowerInvariant()
                Dim value As String = line.Substring(colon + 1).Trim()
                If name = "content-length" Then length = CInt(value)
                If name = "expect" AndAlso value.ToLowerInvariant() = "100-continue" Then
                    Dim goOn As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 100 Continue" & vbCrLf & vbCrLf)
                    stream.Write(goOn, 0, goOn.Length)
                End If
            Next
            Dim body(length - 1) As Byte
            Dim read As Integer = 0
            Do While read < length
                Dim n As Integer = stream.Read(body, read, length - read)
                If n = 0 Then Exit Do
                read += n
            Loop

            Dim fields As New List(Of KeyValuePair(Of String, String))
            For Each pair As String In Encoding.UTF8.GetString(body, 0, read).Split("&"c)
                If pair = "" Then Continue For
                Dim parts As String() = pair.Split(New Char() {"="c}, 2)
                fields.Add(New KeyValuePair(Of String, String)(Decode(parts(0)), If(parts.Length > 1, Decode(parts(1)), "")))
            Next

            Dim reply As String
            ' Every report that has a Description is just appended to the file, with ForceNewBug
            ' and ScoutDefaultMessage kept as plain fields. The FogBugz server differs: it adds a
            ' report to an open case with the same description unless ForceNewBug is set, and
            ' answers with that case's message or else with ScoutDefaultMessage.
            If requestLine(0) <> "POST" OrElse Not fields.Exists(Function(f) f.Key = "Description" AndAlso f.Value <> "") Then
                reply = "<Error>A report is a POST with a Description.</Error>"
            Else
                Dim report As New StringBuilder()
                report.AppendLine("=== " & DateTime.UtcNow.ToString("u") & " " & lines(0))
                For Each field As KeyValuePair(Of String, String) In fields
                    ' Continuation lines of a value are indented so each field stays readable.
                    report.AppendLine(field.Key & ": " & field.Value.Replace(vbCrLf, vbLf).Replace(vbLf, vbLf & "    "))
                Next
                SyncLock Me
                    File.AppendAllText(_file, report.ToString(), New UTF8Encoding(False))
                End SyncLock
                reply = "<Success>Thank you. Your report has been received.</Success>"
            End If
            Dim content As Byte() = Encoding.UTF8.GetBytes("<?xml version=""1.0""?>" & reply)
            Dim header As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & _
                "Content-Type: text/xml; charset=utf-8" & vbCrLf & _
                "Content-Length: " & content.Length & vbCrLf & _
                "Connection: close" & vbCrLf & vbCrLf)
            stream.Write(header, 0, header.Length)
            stream.Write(content, 0, content.Length)
        End Sub

        Private Shared Function Decode(ByVal s As String) As String
            Return Uri.UnescapeDataString(s.Replace("+", " "))
        End Function
    End Class

End Namespace
