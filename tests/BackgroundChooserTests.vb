Imports System.Linq
Imports System.Windows.Forms
Imports BusinessCardVersion3

Public Class BackgroundChooserTests

    <Fact>
    Public Sub TheFileViewListsOnlyPicturesAndTheChosenOneIsReturned()
        Dim folder As String = Path.Combine(Application.StartupPath, "backgrounds", "premium")
        Dim notes As String = Path.Combine(folder, "notes.txt")
        File.WriteAllText(notes, "not a picture")
        Try
            Using dialog As New BackgroundChooserDialog()
                dialog.Show()
                Dim files As ListView = CType(dialog.Controls.Find("fileViewer", True)(0), ListView)
                Assert.Equal({"Blue.jpg", "Sand.png", "Slate.gif"}, files.Items.Cast(Of ListViewItem)().Select(Function(item) item.Text))

                files.Items(1).Selected = True
                Assert.Equal(Path.Combine(folder, "Sand.png"), dialog.SelectedFile)
            End Using
        Finally
            File.Delete(notes)
        End Try
    End Sub

End Class
