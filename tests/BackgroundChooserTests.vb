Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Linq
Imports System.Windows.Forms
Imports BusinessCardVersion3

Public Class BackgroundChooserTests

    <Fact>
    Public Sub TheFileViewListsOnlyPicturesAndTheChosenOneIsReturned()
        ' The test writes a text file into the premium backgrounds folder under the start-up path,
        ' so the view has to choose files by picture type rather than list the folder whole; the
        ' three pictures are expected to be there already.
        Dim folder As String = Path.Combine(Application.StartupPath, "backgrounds", "premium")
        Dim notes As String = Path.Combine(folder, "notes.txt")
        File.WriteAllText(notes, "not a picture")
        Try
            Using dialog As New BackgroundChooserDialog()
                dialog.Show()
                Dim files As ListView = CType(dialog.Controls.Find("fileViewer", True)(0), ListView)
                ' Items are compared in order, so the view must list the pictures sorted by name,
                ' with notes.txt left out.
                Assert.Equal({"Blue.jpg", "Sand.png", "Slate.gif"}, files.Items.Cast(Of ListViewItem)().Select(Function(item) item.Text))

                ' Selecting the second item is enough to set SelectedFile to that file's full
                ' path; no button is pressed.
                files.Items(1).Selected = True
                Assert.Equal(Path.Combine(folder, "Sand.png"), dialog.SelectedFile)
            End Using
        Finally
            ' Deleted in Finally, so a failed assertion does not leave the text file in the folder
            ' for the next run.
            File.Delete(notes)
        End Try
    End Sub


    <Fact>
    Public Sub APictureOutsideThePremiumFolderIsChosenThroughTheFolderTreeAsTheCardsBackground()
        ' A random folder under the temp path lies outside the premium folder, so the picture can
        ' only be reached through the folder tree.
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Using gradient As New Bitmap(20, 10)
            ' An all-orange 20 x 10 picture, so its size and any inner pixel identify it when it
            ' comes back as the background.
            Graphics.FromImage(gradient).Clear(Color.Orange)
            gradient.Save(Path.Combine(folder, "Gradient.png"), ImageFormat.Png)
        End Using
        Dim background As Image = Nothing, failure As Exception = Nothing
        ' The dialog runs on a thread of its own: its message loop must be one that no earlier test has asked to
        ' quit (Application.Exit in the error handler).
        Dim chooser As New Threading.Thread(
            Sub()
                Using form As New Form()
                    Dim properties As New PropertiesControl()
                    form.Controls.Add(properties)
                    form.Show()
                    ' The chosen picture comes back only through the panel's CardPropertyChanged
                    ' event, so the handler stores it for the asserts made after the thread ends.
                    AddHandler properties.CardPropertyChanged, Sub(s, e) background = e.CardProperties.BackgroundImage
                    ' PerformClick on the set-background button below blocks while the dialog is
                    ' open, so this timer, ticking every 100 ms inside that loop, is what finds
                    ' the visible dialog and drives it.
                    Using timer As New Timer With {.Interval = 100}
                        AddHandler timer.Tick,
                            Sub()
                                Dim dialog As BackgroundChooserDialog = Application.OpenForms.OfType(Of BackgroundChooserDialog)().FirstOrDefault(Function(f) f.Visible)
                                If dialog Is Nothing Then Return
                                ' Stopped before acting, so a later tick cannot drive the same
                                ' dialog a second time while these steps run.
                                timer.Stop()
                                Try
                                    ' Up to the root of the folder tree, then down into the folder, as a user opens it.
                                    Dim tree As TreeView = CType(dialog.Controls.Find("folderViewer", True)(0), TreeView)
                                    Dim node As TreeNode = tree.Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = "/")
                                    ' Each part of the path between slashes names a child node
                                    ' under the root "/", and each node is expanded first so that
                                    ' its children exist to be found.
                                    For Each name As String In folder.Split({"/"c}, StringSplitOptions.RemoveEmptyEntries)
                                        node.Expand()
                                        node = node.Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = name)
                                    Next
                                    tree.SelectedNode = node
                                    CType(dialog.Controls.Find("fileViewer", True)(0), ListView).Items.Cast(Of ListViewItem)().Single(Function(item) item.Text = "Gradient.png").Selected = True
                                    ' cmdDone closes the dialog, so the blocked PerformClick
                                    ' returns and the thread can end.
                                    CType(dialog.Controls.Find("cmdDone", True)(0), Button).PerformClick()
                                Catch ex As Exception
                                    ' The failure is kept and the dialog closed, so the thread
                                    ' ends and the test rethrows the failure instead of waiting
                                    ' out the timeout.
                                    failure = ex
                                    dialog.Close()
                                End Try
                            End Sub
                        timer.Start()
                        CType(properties.Controls.Find("cmdSetCardBackground", True)(0), Button).PerformClick()
                    End Using
                End Using
            End Sub)
        ' Windows Forms dialogs need a single-threaded apartment; as a background thread, a hung
        ' dialog cannot keep the test process alive.
        chooser.SetApartmentState(Threading.ApartmentState.STA)
        chooser.IsBackground = True
        Try
            chooser.Start()
            ' Join waits up to 30 seconds and returns False if the thread has not ended by then.
            Assert.True(chooser.Join(30000), "the background chooser was not answered")
            If failure IsNot Nothing Then Throw New Exception("choosing the picture failed", failure)
            Assert.Equal(New Size(20, 10), background.Size)
            Assert.Equal(Color.Orange.ToArgb(), CType(background, Bitmap).GetPixel(5, 5).ToArgb())
        Finally
            ' The recursive delete removes Gradient.png together with its folder.
            Directory.Delete(folder, True)
        End Try
    End Sub

End Class
