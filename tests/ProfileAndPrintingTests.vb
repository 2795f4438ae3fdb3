Imports System.Collections.Generic
Imports System.Linq
Imports System.Windows.Forms
Imports BusinessCardVersion3
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinTree

Public Class ProfileAndPrintingTests

    ''' <summary>
    ''' Searches every descendant (the True argument) and takes the first match, so a missing name
    ''' throws IndexOutOfRangeException and a control of another type throws InvalidCastException.
    ''' </summary>
    Private Shared Function Find(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
        Return DirectCast(parent.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>
    ''' Walks depth-first and yields each control before its own descendants; the parent itself is
    ''' never yielded. The dialog-answering timer below uses it to reach buttons and combo boxes
    ''' nested inside a file dialog.
    ''' </summary>
    Private Shared Iterator Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        For Each child As Control In parent.Controls
            Yield child
            For Each c As Control In AllControls(child)
                Yield c
            Next
        Next
    End Function

    ''' <summary>A manager with the File menu and its Exit item, as the main window has them.</summary>
    Private Shared Function NewMenuManager(ByVal form As Form) As UltraToolbarsManager
        Dim manager As New UltraToolbarsManager()
        manager.Tools.Add(New PopupMenuTool("File"))
        manager.Tools.Add(New ButtonTool("Exit"))
        ' The File popup is placed on the main menu bar by taking the instance registered in
        ' manager.Tools, so RecentFileCollection later finds and edits that same File menu by key.
        Dim menuBar As New UltraToolbar("MainMenu") With {.IsMainMenuBar = True}
        manager.Toolbars.AddRange(New UltraToolbar() {menuBar})
        menuBar.Tools.Add(manager.Tools("File"))
        ' Docking the manager within the form ties its toolbars to that form; the Using block
        ' disposes the form at the end.
        manager.DockWithinContainer = form
        Return manager
    End Function

    ''' <summary>
    ''' Reads the "Recent Files" popup that RecentFileCollection is expected to add, and throws if
    ''' that key is absent. CaptionResolved is the caption as displayed.
    ''' </summary>
    Private Shared Function RecentCaptions(ByVal manager As UltraToolbarsManager) As String()
        Dim captions As New List(Of String)
        For Each tool As ToolBase In DirectCast(manager.Tools("Recent Files"), PopupMenuTool).Tools
            captions.Add(tool.CaptionResolved)
        Next
        Return captions.ToArray()
    End Function

    <Fact>
    Public Sub RecentFilesKeepTheLastEightNewestFirst()
        Using form As New Form()
            Dim manager As UltraToolbarsManager = NewMenuManager(form)
            Dim recent As New RecentFileCollection(manager)
            ' Nine paths go into eight slots. The oldest, card1, must drop out, and the newest is
            ' listed first.
            For i As Integer = 1 To 9
                recent.AddRecentFile("/cards/card" & i & ".abc", manager)
            Next
            Assert.Equal(New String() {"/cards/card9.abc", "/cards/card8.abc", "/cards/card7.abc", "/cards/card6.abc", "/cards/card5.abc", "/cards/card4.abc", "/cards/card3.abc", "/cards/card2.abc"}, RecentCaptions(manager))

            ' Re-adding card4 in different letter case removes the old entry and puts the new
            ' spelling on top. The expected list therefore treats paths case-insensitively, and
            ' its length stays at eight without losing another entry.
            recent.AddRecentFile("/cards/CARD4.abc", manager)
            Assert.Equal(New String() {"/cards/CARD4.abc", "/cards/card9.abc", "/cards/card8.abc", "/cards/card7.abc", "/cards/card6.abc", "/cards/card5.abc", "/cards/card3.abc", "/cards/card2.abc"}, RecentCaptions(manager))

            ' The File menu holds the popup, then Exit; a later start reads the same list back.
            Dim fileMenu As PopupMenuTool = DirectCast(manager.Tools("File"), PopupMenuTool)
            ' Tool keys come back in menu order, so the popup must be inserted ahead of Exit
            ' rather than appended after it.
            Assert.Equal(New String() {"Recent Files", "Exit"}, (From t As ToolBase In fileMenu.Tools Select t.Key).ToArray())
            Using nextForm As New Form()
                Dim nextManager As UltraToolbarsManager = NewMenuManager(nextForm)
                Dim nextRecent As New RecentFileCollection(nextManager)
                ' The second collection starts empty on a new manager. The lists can only match if
                ' the first collection stored its entries where a fresh instance reads them back.
                nextRecent.RefreshRecentFilesPopup(nextManager)
                Assert.Equal(RecentCaptions(manager), RecentCaptions(nextManager))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ASavedProfileIsReopenedWithItsEditedValue()
        ' The temp path is fixed, so the file is deleted before and after the run; File.Exists
        ' then reflects only this run's save.
        Dim profile As String = Path.Combine(Path.GetTempPath(), "designer-test.abcp")
        File.Delete(profile)
        ' The edit and Save Profile run on a thread of their own: the file dialog needs a message loop
        ' that no earlier test has asked to quit (Application.Exit in the error handler).
        Dim saver As New Threading.Thread(
            Sub()
                Using form As New Form(), info As New PersonalInformationControl()
                    form.Controls.Add(info)
                    form.Show()
                    Dim tree As UltraTree = Find(Of UltraTree)(info, "tvwPersonalInformation")
                    ' The first child of the first root node holds the first-name value. BeginEdit
                    ' puts an in-place TextBox among the tree's controls, and the visible one is
                    ' that editor.
                    Dim firstName As UltraTreeNode = tree.Nodes(0).Nodes(0)
                    firstName.BeginEdit()
                    Dim editor As TextBox = tree.Controls.OfType(Of TextBox)().First(Function(t) t.Visible)
                    editor.Text = "Jane"

                    ' Save Profile: the file dialog gets the file name and is confirmed (again, until it closes).
                    Dim timer As New Timer With {.Interval = 200}
                    ' Ticks run on the saver thread's message loop while the modal dialog is open.
                    ' Each tick looks for a visible form other than the host that has a button
                    ' captioned Save once "&" accelerators are stripped. It types the path into
                    ' the dialog's editable combo box and clicks Save. This repeats every 200 ms
                    ' until no such form remains, covering a dialog that is not ready at the first
                    ' tick.
                    AddHandler timer.Tick, Sub()
                                               For Each dialog As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                                   Dim all As Control() = AllControls(dialog).ToArray()
                                                   Dim save As Button = all.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Save")
                                                   If dialog Is form OrElse Not dialog.Visible OrElse save Is Nothing Then Continue For
                                                   all.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = profile
                                                   save.PerformClick()
                                               Next
                                           End Sub
                    timer.Start()
                    ' PerformClick stays inside the modal dialog until the timer answers it; the
                    ' timer is disposed only after it returns.
                    Find(Of Button)(info, "cmdSaveProfile").PerformClick()
                    timer.Dispose()
                End Using
            End Sub)
        ' Common file dialogs need an STA thread. Making it a background thread keeps a hung
        ' dialog from holding the process open, and the 30-second Join bounds the wait.
        saver.SetApartmentState(Threading.ApartmentState.STA)
        saver.IsBackground = True
        saver.Start()
        Assert.True(saver.Join(30000), "the file dialog was not answered")
        Assert.True(File.Exists(profile))

        ' The next start reopens the last profile.
        Using form As New Form(), info As New PersonalInformationControl()
            form.Controls.Add(info)
            form.Show()
            Dim tree As UltraTree = Find(Of UltraTree)(info, "tvwPersonalInformation")
            ' A new control instance loads the saved profile. The edited first field comes back as
            ' edited, and the untouched second field keeps its default caption.
            Assert.Equal("Jane", tree.Nodes(0).Nodes(0).Text)
            Assert.Equal("Last Name", tree.Nodes(0).Nodes(1).Text)
        End Using
        File.Delete(profile)
    End Sub

    <Fact>
    Public Sub PrintDialogStartsWithAFullSheetFromTheFirstCard()
        Dim layouts As New PredefinedPageLayouts()
        layouts.Load()
        Dim layout As PageLayout = layouts.GetPageLayoutByManufacturerNameAndSKU("Avery", "8371")
        Using dlg As New PrintDialog()
            Dim shownCards As Integer, shownStart As Integer
            ' Shown fires once the dialog has set its own values, so they are read there. Clicking
            ' Done then closes the dialog and lets ShowDialog return.
            AddHandler dlg.Shown, Sub()
                                      shownCards = dlg.NumberOfCards
                                      shownStart = dlg.StartCard
                                      Find(Of Button)(dlg, "cmdDone").PerformClick()
                                  End Sub
            ' A value left from an earlier use is replaced.
            Find(Of Control)(dlg, "txtStartCard").Text = "4"
            dlg.ShowDialog(layout)
            ' The card count is one full sheet: cards across times cards down, which is 10 for
            ' this layout.
            Assert.Equal(layout.NumberAcross * layout.NumberDown, shownCards)
            Assert.Equal(10, shownCards)
            Assert.Equal(1, shownStart)
            Assert.Equal(DialogResult.OK, dlg.DialogResult)
        End Using
    End Sub

End Class
