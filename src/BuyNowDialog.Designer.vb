Partial Class BuyNowDialog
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

    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents lblPrintNotice As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblGraphicNotice As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cmdDone As Infragistics.Win.Misc.UltraButton
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.lblPrintNotice = New Infragistics.Win.Misc.UltraLabel
        Me.lblGraphicNotice = New Infragistics.Win.Misc.UltraLabel
        Me.cmdDone = New Infragistics.Win.Misc.UltraButton
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblPrintNotice
        '
        Appearance1.TextHAlign = Infragistics.Win.HAlign.Left
        Appearance1.TextVAlign = Infragistics.Win.VAlign.Top
        Me.lblPrintNotice.Appearance = Appearance1
        Me.lblPrintNotice.BackColor = System.Drawing.Color.Transparent
        Me.lblPrintNotice.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.lblPrintNotice.Location = New System.Drawing.Point(8, 8)
        Me.lblPrintNotice.Name = "lblPrintNotice"
        Me.lblPrintNotice.Size = New System.Drawing.Size(344, 48)
        Me.lblPrintNotice.TabIndex = 0
        Me.lblPrintNotice.Text = "You are using the Evaluation Version. The Business Cards printed using this feature will be watermarked. Please consider purchasing our software to remove all feature and time limitations."
        '
        'lblGraphicNotice
        '
        Appearance2.TextHAlign = Infragistics.Win.HAlign.Left
        Appearance2.TextVAlign = Infragistics.Win.VAlign.Top
        Me.lblGraphicNotice.Appearance = Appearance2
        Me.lblGraphicNotice.BackColor = System.Drawing.Color.Transparent
        Me.lblGraphicNotice.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.lblGraphicNotice.Location = New System.Drawing.Point(8, 64)
        Me.lblGraphicNotice.Name = "lblGraphicNotice"
        Me.lblGraphicNotice.Size = New System.Drawing.Size(344, 48)
        Me.lblGraphicNotice.TabIndex = 1
        Me.lblGraphicNotice.Text = "You are using the Evaluation Version. The image created using this feature will be watermarked. Please consider purchasing our software to remove all feature and time limitations."
        '
        'UltraGroupBox1
        '
        Appearance3.BackColor = System.Drawing.Color.White
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UltraGroupBox1.Appearance = Appearance3
        Me.UltraGroupBox1.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.SoftEtched
        Me.UltraGroupBox1.Controls.Add(Me.lblPrintNotice)
        Me.UltraGroupBox1.Controls.Add(Me.lblGraphicNotice)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(360, 120)
        Me.UltraGroupBox1.SupportThemes = False
        Me.UltraGroupBox1.TabIndex = 0
        '
        'cmdDone
        '
        Me.cmdDone.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdDone.Location = New System.Drawing.Point(8, 136)
        Me.cmdDone.Name = "cmdDone"
        Me.cmdDone.Size = New System.Drawing.Size(360, 23)
        Me.cmdDone.TabIndex = 1
        Me.cmdDone.Text = "OK"
        '
        'BuyNowDialog
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(376, 166)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdDone)
        Me.Controls.Add(Me.UltraGroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "BuyNowDialog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EVALUTATION VERSION - Business Cards will be watermarked."
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
