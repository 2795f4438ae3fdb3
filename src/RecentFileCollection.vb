Imports Infragistics.Win.UltraWinToolbars
Public Class RecentFileCollection

  Private RecentFilesPopup As PopupMenuTool
  Private RecentFileButtonTools(GlobalDefinitions.RECENT_FILES_COUNT - 1) As ToolBase
  Private recentFiles(GlobalDefinitions.RECENT_FILES_COUNT - 1) As String

  ''' <summary>
  ''' The popup starts empty. RefreshRecentFilesPopup must be called to show the loaded files.
  ''' </summary>
  Public Sub New(ByVal toolbarManager As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager)

    'load recent files
    Load()

    'create popup menu
    RecentFilesPopup = New PopupMenuTool("Recent Files")
    RecentFilesPopup.SharedProps.Caption = "Recent Files"

    'add it to the toolbars
    toolbarManager.Tools.Add(RecentFilesPopup)

    'Find the file tool and add this popup to it
    Dim ft As PopupMenuTool = toolbarManager.Tools("File")
    ft.Tools.Add(RecentFilesPopup)

    'add a separator
    ft.Tools("Recent Files").InstanceProps.IsFirstInGroup = True
    ' Exit is added after the popup so it sits below Recent Files, with a separator above each.
    ft.Tools.Add(toolbarManager.Tools("Exit"))
    ft.Tools("Exit").InstanceProps.IsFirstInGroup = True

  End Sub

  Private Sub Load()

    Dim i As Integer
    For i = 0 To GlobalDefinitions.RECENT_FILES_COUNT - 1
      ' An empty string marks an unused slot, and the refresh skips it.
      recentFiles(i) = theXmlSettings.GetSetting("BRITEREX Business Card Creator", _
                                                "Application Settings", _
                                                "recentfile" & i.ToString, _
                                                "")
    Next i

  End Sub

  Public Sub AddRecentFile(ByVal FileNameWithPath As String, _
                           ByVal toolbarManager As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager)

    'add recent file
    If recentFiles(0).ToLower = FileNameWithPath.ToLower Then
      'file is already at start of list
      Exit Sub
    End If

    'check if file is in the list on a lower item
    Dim i As Integer
    For i = 1 To GlobalDefinitions.RECENT_FILES_COUNT - 1
      ' Matching ignores case. If the file is found in slot 3, slots 0-2 shift into 1-3 over the
      ' old copy, and slots 4-7 stay as they are.
      If recentFiles(i).ToLower = FileNameWithPath.ToLower Then
        'found file in list at lower item
        'move all those files down one
        Array.Copy(recentFiles, 0, recentFiles, 1, i)
        'put this one at the beginning
        recentFiles(0) = FileNameWithPath
        'save files and refresh popup menu
        For j As Integer = 0 To GlobalDefinitions.RECENT_FILES_COUNT - 1
          theXmlSettings.SaveSetting("BRITEREX Business Card Creator", _
                                    "Application Settings", _
                                    "recentfile" & j.ToString, _
                                    recentFiles(j))
        Next j
        RefreshRecentFilesPopup(toolbarManager)
        Exit Sub
      End If
    Next i

    ' Array.Copy handles the overlap, so slots 0-6 move to 1-7 and the oldest entry in slot 7 is
    ' dropped.
    Array.Copy(recentFiles, 0, recentFiles, 1, recentFiles.GetLength(0) - 1)
    recentFiles(0) = FileNameWithPath

    'save files
    For i = 0 To GlobalDefinitions.RECENT_FILES_COUNT - 1
      theXmlSettings.SaveSetting("BRITEREX Business Card Creator", _
                                "Application Settings", _
                                "recentfile" & i.ToString, _
                                recentFiles(i))
    Next i

    'refresh popup menu
    RefreshRecentFilesPopup(toolbarManager)

  End Sub

  Public Sub RefreshRecentFilesPopup(ByVal toolbarManager As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager)

    'clear sub tool list
    RecentFilesPopup.Tools.Clear()

    Dim i As Integer
    Dim bt As ButtonTool
    'first clear out all the possible button tools
    For i = 0 To GlobalDefinitions.RECENT_FILES_COUNT - 1
      ' The same "recentfile" keys are created again below, so the old buttons are taken out of
      ' the manager first.
      If toolbarManager.Tools.Contains(RecentFileButtonTools(i)) Then
        toolbarManager.Tools.Remove(RecentFileButtonTools(i))
      End If
    Next i

    'then loop through creating the tools that we want and populating the popup collection
    'and toolbar collection.
    For i = 0 To GlobalDefinitions.RECENT_FILES_COUNT - 1
      If recentFiles(i) <> "" Then
        bt = New ButtonTool("recentfile" & i.ToString)
        bt.SharedProps.Caption = recentFiles(i)
        RecentFileButtonTools(i) = bt
        toolbarManager.Tools.Add(bt)
        RecentFilesPopup.Tools.Add(toolbarManager.Tools("recentfile" & i.ToString))
      End If
    Next i

  End Sub

End Class
