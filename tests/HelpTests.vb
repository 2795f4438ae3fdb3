Imports System.Threading
Imports BusinessCardVersion3

Public Class HelpTests

    <Fact>
    Public Sub TheFirstStartOpensTheQuickstartOnceAndRecordsIt()
        Dim settingsFile As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "BusinessCardVersion3", "BusinessCardSettings.xml")
        ' The help viewer is a script that notes the page it is asked for.
        Dim opened As String = Path.GetTempFileName()
        Dim viewer As String = opened & ".sh"
        File.WriteAllText(viewer, "#!/bin/sh" & vbLf & "echo ""$1"" >> '" & opened & "'" & vbLf)
        Diagnostics.Process.Start("chmod", "+x " & viewer).WaitForExit()
        Dim oldViewer As String = Environment.GetEnvironmentVariable("MONO_HELP_VIEWER")
        Dim oldSettings As XMLSettings = GlobalDefinitions.TheXmlSettings
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", viewer)
        Try
            File.Delete(settingsFile)
            For Each start As Integer In {1, 2}
                ' Each start reads the settings file afresh, as a new run of the program does.
                GlobalDefinitions.TheXmlSettings = New XMLSettings(True)
                TemplatesAndDrawingTests.StartFromTemplate(Sub(form) Return)
                ' The viewer runs beside the program; give it time to note the page.
                SpinWait.SpinUntil(Function() New FileInfo(opened).Length > 0, 5000)
                Thread.Sleep(500)
                Dim pages As String() = File.ReadAllLines(opened)
                Assert.Single(pages)
                Assert.EndsWith("ABCC.chm#xchm:/Quickstart_Guide.htm", pages(0))
                Assert.Equal("no", New XMLSettings(True).GetSetting("BRITEREX Business Card Creator", "Application Settings", "showquickstart", "yes"))
            Next
        Finally
            Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", oldViewer)
            GlobalDefinitions.TheXmlSettings = oldSettings
            File.Delete(opened)
            File.Delete(viewer)
        End Try
    End Sub

End Class
