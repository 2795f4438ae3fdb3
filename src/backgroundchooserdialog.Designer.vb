Partial Class BackgroundChooserDialog
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents folderViewer As SkySoftware.FolderViewControl.FolderView
    Friend WithEvents fileViewer As SkySoftware.FileViewControl.FileView
    Friend WithEvents ShComboBox1 As SkySoftware.ShComboBoxControl.ShComboBox
    Friend WithEvents cmdDone As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents tooltipManager As Infragistics.Win.UltraWinToolTip.UltraToolTipManager
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(BackgroundChooserDialog))
        Me.folderViewer = New SkySoftware.FolderViewControl.FolderView
        Me.fileViewer = New SkySoftware.FileViewControl.FileView
        Me.ShComboBox1 = New SkySoftware.ShComboBoxControl.ShComboBox
        Me.cmdDone = New Infragistics.Win.Misc.UltraButton
        Me.cmdCancel = New Infragistics.Win.Misc.UltraButton
        Me.tooltipManager = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        Me.SuspendLayout()
        '
        'folderViewer
        '
        Me.folderViewer.BorderStyle = SkySoftware.FolderViewControl.BorderStyles.FixedSingle
        Me.folderViewer.FileView = Me.fileViewer
        Me.folderViewer.Location = New System.Drawing.Point(8, 40)
        Me.folderViewer.Name = "folderViewer"
        Me.folderViewer.ShowContextMenus = False
        Me.folderViewer.ShowHiddenObjects = False
        Me.folderViewer.ShowSpecialFolders = False
        Me.folderViewer.ShowUIDialogs = False
        Me.folderViewer.Size = New System.Drawing.Size(416, 360)
        Me.folderViewer.TabIndex = 0
        '
        'fileViewer
        '
        Me.fileViewer.AllowColumnHeaderDragdrop = True
        Me.fileViewer.AllowDrop = True
        Me.fileViewer.AllowFileExecution = False
        Me.fileViewer.AllowItemRenaming = False
        Me.fileViewer.AllowMultipleSelection = False
        Me.fileViewer.AllowZipFolders = True
        Me.fileViewer.BorderStyle = SkySoftware.FileViewControl.BorderStyles.FixedSingle
        Me.fileViewer.Location = New System.Drawing.Point(432, 8)
        Me.fileViewer.Name = "fileViewer"
        Me.fileViewer.ShowBackgroundMenu = False
        Me.fileViewer.ShowContextMenus = False
        Me.fileViewer.ShowFolders = False
        Me.fileViewer.ShowHiddenItems = False
        Me.fileViewer.ShowSpecialFolders = False
        Me.fileViewer.ShowUIDialogs = False
        Me.fileViewer.Size = New System.Drawing.Size(432, 392)
        Me.fileViewer.TabIndex = 1
        Me.fileViewer.Text = "FileView1"
        '
        'ShComboBox1
        '
        Me.ShComboBox1.FileView = Me.fileViewer
        Me.ShComboBox1.FolderView = Me.folderViewer
        Me.ShComboBox1.Location = New System.Drawing.Point(8, 8)
        Me.ShComboBox1.Name = "ShComboBox1"
        Me.ShComboBox1.Size = New System.Drawing.Size(416, 22)
        Me.ShComboBox1.TabIndex = 2
        Me.ShComboBox1.Text = "ShComboBox1"
        '
        'cmdDone
        '
        Me.cmdDone.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdDone.Location = New System.Drawing.Point(704, 408)
        Me.cmdDone.Name = "cmdDone"
        Me.cmdDone.TabIndex = 3
        Me.cmdDone.Text = "Done"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(784, 408)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Text = "Cancel"
        '
        'BackgroundChooserDialog
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(866, 440)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdDone)
        Me.Controls.Add(Me.ShComboBox1)
        Me.Controls.Add(Me.fileViewer)
        Me.Controls.Add(Me.folderViewer)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "BackgroundChooserDialog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Choose Card Background"
        Me.ResumeLayout(False)

    End Sub

End Class
