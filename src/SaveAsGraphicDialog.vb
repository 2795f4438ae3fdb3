' Lets the user pick an image format, a resolution and a target file for saving a graphic. The
' checked option in ostGraphicType maps to an ImageFormat, and that format picks the file-type
' filter of the save dialog. Choosing a file there fills txtFileName and enables cmdDone. Callers
' then read SelectedImageFormat, Filename and Resolution.
Imports Infragistics.Win.UltraWinToolTip

Public Class SaveAsGraphicDialog
    Public Property SelectedImageFormat() As System.Drawing.Imaging.ImageFormat
        Get
            ' Option order matters: indexes 0 to 4 map to Bmp, Png, Jpeg, Tiff and Emf, and any
            ' other index, such as none checked, falls out of the Select and returns Nothing.
            Select Case Me.ostGraphicType.CheckedIndex
                Case 0
                    Return System.Drawing.Imaging.ImageFormat.Bmp

                Case 1
                    Return System.Drawing.Imaging.ImageFormat.Png

                Case 2
                    Return System.Drawing.Imaging.ImageFormat.Jpeg


                Case 3
                    Return System.Drawing.Imaging.ImageFormat.Tiff


                Case 4
                    Return System.Drawing.Imaging.ImageFormat.Emf

            End Select
        End Get
        Set(ByVal value As System.Drawing.Imaging.ImageFormat)

        End Set
    End Property

    Public Property Filename() As String
        Get
            Return Me.txtFileName.Text
        End Get
        Set(ByVal value As String)
            Me.txtFileName.Text = value
        End Set
    End Property

    Private Sub ostGraphicType_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ostGraphicType.ValueChanged
        ' Picking a format unlocks filename entry, but in this class only a confirmed file choice
        ' in cmdChooseFilename_Click enables cmdDone.
        Me.txtFileName.Enabled = True
        Me.cmdChooseFilename.Enabled = True
    End Sub

    Private Sub cmdChooseFilename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChooseFilename.Click
        Dim filenameDlg As New SaveFileDialog()
        ' At most one of these checks matches, and if SelectedImageFormat is Nothing no filter is
        ' set.
        If Me.SelectedImageFormat Is System.Drawing.Imaging.ImageFormat.Bmp Then
            filenameDlg.Filter = "Bitmap (*.bmp)|*.bmp"
        End If

        If Me.SelectedImageFormat Is System.Drawing.Imaging.ImageFormat.Png Then
            filenameDlg.Filter = "PNG (*.png)|*.png"
        End If

        If Me.SelectedImageFormat Is System.Drawing.Imaging.ImageFormat.Jpeg Then
            filenameDlg.Filter = "JPEG (*.jpg)|*.jpg"
        End If

        If Me.SelectedImageFormat Is System.Drawing.Imaging.ImageFormat.Tiff Then
            filenameDlg.Filter = "TIFF (*.tif)|*.tif"
        End If

        If Me.SelectedImageFormat Is System.Drawing.Imaging.ImageFormat.Emf Then
            filenameDlg.Filter = "Metafile (*.emf)|*.emf"
        End If

        ' Only an OK result reveals the filename field, copies the chosen path and enables
        ' cmdDone. Cancelling changes nothing.
        If filenameDlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Me.UltraLabel2.Visible = True
            Me.txtFileName.Visible = True
            Me.txtFileName.Text = filenameDlg.FileName
            Me.cmdDone.Enabled = True
        End If
    End Sub

    Private Sub SaveAsGraphicDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim tooltipInfo As UltraToolTipInfo = New UltraToolTipInfo
        tooltipInfo.ToolTipText = "You are using the Evaluation Version. The image created using this feature will be watermarked. Please consider purchasing our software to remove all feature and time limitations."
        ' The tooltip is attached to cmdDone once, when the form loads.
        Me.tooltipManager.SetUltraToolTip(Me.cmdDone, tooltipInfo)
    End Sub

    Public Property Resolution() As Integer
        Get
            ' The combo text goes through CInt, so it must hold a number; for example, "300" gives
            ' 300.
            Return CInt(Me.cmbResolutions.Text)
        End Get
        Set(ByVal Value As Integer)

        End Set
    End Property
End Class
