Imports System.Linq
Imports System.Threading
Imports System.Windows.Forms
Imports BusinessCardVersion3
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinTree
Imports Syncfusion.Windows.Forms.Diagram

''' <summary>
''' The main window as MainModule runs it: Application.Run on a thread of its own, the evaluation
''' notice closed, the wizard answered with Avery 5371, then the menus and toolbars used as a user
''' does. Dialogs (file dialogs, message boxes) are answered from a timer on the window's thread.
''' </summary>
Public Class MainFormTests

    Private Const Title As String = "BRITEREX Business Card Creator - "

    Private Shared Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    Private Shared Function Find(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
        Return DirectCast(parent.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>Presses the button with this caption (message boxes, file dialogs).</summary>
    Private Shared Sub Press(ByVal dialog As Form, ByVal caption As String)
        AllControls(dialog).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = caption).PerformClick()
    End Sub

    ''' <summary>Types the file name into a file dialog and confirms it.</summary>
    Private Shared Sub ChooseFile(ByVal dialog As Form, ByVal file As String, ByVal caption As String)
        AllControls(dialog).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
        Press(dialog, caption)
    End Sub

    ''' <summary>The menu item under the menu path, e.g. "File", "Save As".</summary>
    Private Shared Function MenuItem(ByVal form As MainForm, ByVal ParamArray path() As String) As ToolStripMenuItem
        Dim items As ToolStripItemCollection = form.MainMenuStrip.Items
        Dim item As ToolStripMenuItem = Nothing
        For Each name As String In path
            If item IsNot Nothing Then item.ShowDropDown() : item.HideDropDown() ' a menu is filled as it opens
            item = items.OfType(Of ToolStripMenuItem)().First(Function(i) i.Text.Replace("&", "").Replace("...", "") = name)
            items = item.DropDownItems
        Next
        Return item
    End Function

    Private Shared Function Designer(ByVal form As MainForm) As BusinessCardDesigner
        Return Find(Of BusinessCardDesigner)(form, "BusinessCardDesigner")
    End Function

    Private Shared Function Selection(ByVal form As MainForm) As NodeCollection
        Return Find(Of BusinessCardDiagramClass)(form, "businessCardDiagram").SelectionList
    End Function

    ''' <summary>
    ''' Runs the window; each step runs once on its thread after the wizard, one per timer tick.
    ''' Any other dialog that opens is handed to answer (by its caption). The window is then closed
    ''' without the unsaved-changes question, unless a step already closed it.
    ''' </summary>
    Private Shared Sub RunMainForm(ByVal answer As Action(Of Form), ByVal ParamArray steps() As Action(Of MainForm))
        Dim failure As Exception = Nothing
        ' The wizard lists the Templates folder beside the program, with or without templates in it.
        Directory.CreateDirectory(Path.Combine(Application.StartupPath, "Templates"))
        Dim ui As New Thread(
            Sub()
                Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", "true")
                Dim form As New MainForm()
                ' Two timers: a timer does not tick again while its own handler waits in a dialog.
                Dim answers As New System.Windows.Forms.Timer With {.Interval = 100}
                Dim stepper As New System.Windows.Forms.Timer With {.Interval = 100}
                Dim nextStep As Integer = 0, started As Boolean = False
                AddHandler answers.Tick,
                    Sub()
                        For Each dialog As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                            If dialog Is form OrElse Not dialog.Visible Then Continue For
                            If TypeOf dialog Is BuyNowDialog Then
                                Find(Of Button)(dialog, "cmdDone").PerformClick()
                            ElseIf TypeOf dialog Is StartupWizardDialog Then
                                Find(Of UltraComboEditor)(dialog, "cmbManufacturers").Text = "Avery"
                                Find(Of UltraComboEditor)(dialog, "cmbCardStocks").Text = "5371 - Laser Business Cards, White"
                                Find(Of Button)(dialog, "cmdDone").PerformClick()
                            Else
                                Try
                                    answer(dialog)
                                Catch ex As Exception
                                    If failure Is Nothing Then failure = New Exception("dialog " & dialog.Text, ex)
                                    dialog.Close()
                                End Try
                            End If
                            Return
                        Next
                    End Sub
                AddHandler stepper.Tick,
                    Sub()
                        If Not started OrElse Application.OpenForms.Count > 1 Then Return
                        Try
                            If failure Is Nothing AndAlso nextStep < steps.Length Then
                                nextStep += 1
                                steps(nextStep - 1)(form)
                            Else
                                stepper.Stop()
                                Designer(form).SetModifiedFlag(False)
                                form.Close()
                            End If
                        Catch ex As Exception
                            failure = ex
                        End Try
                    End Sub
                ' Shown comes once Load (notice, wizard, settings) is over.
                AddHandler form.Shown, Sub() started = True
                answers.Start()
                stepper.Start()
                Application.Run(form)
                answers.Dispose()
                stepper.Dispose()
            End Sub)
        ui.SetApartmentState(ApartmentState.STA)
        ui.IsBackground = True
        ui.Start()
        Assert.True(ui.Join(120000), "the main window did not close")
        If failure IsNot Nothing Then Throw New Exception("step failed", failure)
    End Sub

    Private Shared Sub Unexpected(ByVal dialog As Form)
        Throw New Exception("unexpected dialog")
    End Sub

    <Fact>
    Public Sub NewSaveAsAndOpenRoundTripACardIntoTheRecentFilesAndTheTitle()
        Dim file As String = Path.Combine(Path.GetTempPath(), "mainform-test.abc")
        IO.File.Delete(file)
        Dim asked As New List(Of String)
        RunMainForm(
            Sub(dialog)
                If dialog.Text = "Save Changes" Then asked.Add(dialog.Text) : Press(dialog, "Yes") : Return
                ChooseFile(dialog, file, If(AllControls(dialog).OfType(Of Button)().Any(Function(b) b.Text.Replace("&", "") = "Save"), "Save", "Open"))
            End Sub,
            Sub(form)
                MenuItem(form, "File", "New").PerformClick()
                Designer(form).InsertTextNodeAtCenter(New UltraTreeNode("", "Jane Doe"))
                MenuItem(form, "File", "Save As").PerformClick()
                Assert.True(IO.File.Exists(file))
                Assert.Equal(Title & file, form.Text)
            End Sub,
            Sub(form)
                MenuItem(form, "File", "New").PerformClick()
                Designer(form).InsertTextNodeAtCenter(New UltraTreeNode("", "Someone Else"))
                MenuItem(form, "File", "Open").PerformClick()
                Dim nodes As NodeCollection = Find(Of BusinessCardDiagramClass)(form, "businessCardDiagram").Model.Nodes
                Assert.Equal({"Jane Doe"}, nodes.OfType(Of TextNode)().Select(Function(t) t.Text).ToArray())
                Assert.Equal(1, nodes.Count)
                Assert.Equal(Title & file, form.Text)
                Dim recent As ToolStripMenuItem = MenuItem(form, "File", "Recent Files")
                recent.ShowDropDown()
                Assert.Equal(file, recent.DropDownItems(0).Text)
                recent.HideDropDown()
            End Sub)
        Assert.Equal({"Save Changes"}, asked.ToArray())
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub TheLayoutToolbarSetsTheDesignersLayoutAndThePrintingLimits()
        RunMainForm(
            AddressOf Unexpected,
            Sub(form)
                Dim bar As ToolStrip = Find(Of ToolStrip)(form, "tbrPageLayout")
                Dim combos As ToolStripComboBox() = bar.Items.OfType(Of ToolStripComboBox)().ToArray()
                Dim change As ToolStripItem = bar.Items.Cast(Of ToolStripItem)().First(Function(i) i.Text = "Change Card Layout")
                combos(0).SelectedIndex = combos(0).Items.Cast(Of Object)().ToList().FindIndex(Function(i) i.ToString() = "Avery")
                combos(1).SelectedIndex = combos(1).Items.Cast(Of Object)().ToList().FindIndex(Function(i) i.ToString().StartsWith("8869 "))
                Assert.True(change.Enabled)
                change.PerformClick()

                Dim layout As PageLayout = Designer(form).CurrentPageLayout
                Assert.Equal("8869", layout.ProductSKU)
                Assert.Equal(8, layout.NumberAcross * layout.NumberDown)
                Assert.Equal(8, Find(Of UltraNumericEditor)(form, "txtStartCard").MaxValue)
                Assert.Equal(8, Find(Of UltraNumericEditor)(form, "txtNumberOfCards").Value)
            End Sub)
    End Sub

    <Fact>
    Public Sub MenusFollowNoneOneOrSeveralSelectedNodes()
        Dim enabled As Func(Of MainForm, String, Boolean) =
            Function(form, item) If(item = "Delete", MenuItem(form, "Edit", item), MenuItem(form, "Format", item)).Enabled
        RunMainForm(
            AddressOf Unexpected,
            Sub(form)
                Designer(form).InsertTextNodeAtCenter(New UltraTreeNode("", "One"))
                Designer(form).InsertTextNodeAtCenter(New UltraTreeNode("", "Two"))
                Dim all As INode() = Find(Of BusinessCardDiagramClass)(form, "businessCardDiagram").Model.Nodes.Cast(Of INode)().ToArray()

                Selection(form).Clear()
                Assert.False(MenuItem(form, "Format").Enabled)
                Assert.False(MenuItem(form, "Tools").Enabled)
                Assert.False(enabled(form, "Delete"))

                Selection(form).Add(all(0))
                Assert.True(MenuItem(form, "Format").Enabled)
                Assert.True(MenuItem(form, "Tools", "Rotate Left").Enabled)
                Assert.True(enabled(form, "Bring to Front"))
                Assert.False(enabled(form, "Align Lefts"))
                Assert.False(enabled(form, "Same Size"))

                MenuItem(form, "Edit", "Select All").PerformClick()
                Assert.Equal(2, Selection(form).Count)
                Assert.True(enabled(form, "Align Lefts"))
                Assert.True(enabled(form, "Same Size"))
                Assert.True(enabled(form, "Delete"))
            End Sub)
    End Sub

    <Fact>
    Public Sub ClosingWithUnsavedChangesAsksAndNoKeepsTheWindow()
        Dim asked As Integer = 0
        RunMainForm(
            Sub(dialog)
                Assert.Equal("Quit without saving?", dialog.Text)
                asked += 1
                Press(dialog, "No")
            End Sub,
            Sub(form)
                Designer(form).InsertTextNodeAtCenter(New UltraTreeNode("", "Unsaved"))
                form.Close()
                Assert.Equal(1, asked)
                Assert.True(form.Visible)
                Assert.False(form.IsDisposed)
            End Sub)
    End Sub

End Class
