' Lets the user browse images as thumbnails, starting in the premium backgrounds folder under the
' startup path, and exposes the chosen path through SelectedFile. Selection changes update that
' path without closing; a double-click also sets DialogResult to OK and closes the dialog.
Imports SkySoftware.FolderViewControl
Imports SkySoftware.FileViewControl
Public Class BackgroundChooserDialog

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Stays an empty string until a file is selected, and keeps the last selected path even if the
    ''' dialog closes without OK.
    ''' </summary>
    Private _selectedFile As String = ""
    Public Property SelectedFile() As String
        Get
            Return Me._selectedFile
        End Get
        Set(ByVal Value As String)
            Me._selectedFile = Value
        End Set
    End Property
    Private Sub BackgroundChooserDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.folderViewer.SelectNode(Application.StartupPath & "\backgrounds\premium\", Nothing, True)
        Me.fileViewer.ViewStyle = SkySoftware.FileViewControl.ViewStyles.Thumbnails
        Me.fileViewer.FilePattern = "*.BMP;*.JPG;*.GIF;*.PNG"

        Dim tooltipInfo As New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo()
        tooltipInfo.ToolTipText = "These are just a few of the backgrounds that are found in the full version. Order now to receive over 200 backgrounds that you can use to make great looking Business Cards in a few minutes."
        tooltipManager.SetUltraToolTip(Me.folderViewer, tooltipInfo)

    End Sub

    Private Sub fileViewer_AfterSelectionChange(ByVal sender As System.Object, ByVal e As SkySoftware.FileViewControl.FileViewEventArgs) Handles fileViewer.AfterSelectionChange
        SelectedFile = e.Item.Path
    End Sub

    Private Sub fileViewer_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fileViewer.DoubleClick
        ' DoubleClick carries plain EventArgs, so the path comes from the first selected item.
        SelectedFile = fileViewer.FirstSelectedItem.Path
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

 
End Class
