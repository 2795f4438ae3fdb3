Partial Class PrintDialog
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cmbInstalledPrinters As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtNumberOfCards As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cmdCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdDone As Infragistics.Win.Misc.UltraButton
    Friend WithEvents txtStartCard As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(PrintDialog))
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.cmbInstalledPrinters = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox
        Me.txtStartCard = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel
        Me.txtNumberOfCards = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.cmdCancel = New Infragistics.Win.Misc.UltraButton
        Me.cmdDone = New Infragistics.Win.Misc.UltraButton
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.cmbInstalledPrinters, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        CType(Me.txtStartCard, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNumberOfCards, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraGroupBox1
        '
        Appearance2.AlphaLevel = CType(128, Short)
        Appearance2.BackColor = System.Drawing.Color.White
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UltraGroupBox1.Appearance = Appearance2
        Me.UltraGroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox1.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Rounded
        Me.UltraGroupBox1.Controls.Add(Me.cmbInstalledPrinters)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel1)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(280, 64)
        Me.UltraGroupBox1.SupportThemes = False
        Me.UltraGroupBox1.TabIndex = 1
        '
        'cmbInstalledPrinters
        '
        Me.cmbInstalledPrinters.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.cmbInstalledPrinters.Location = New System.Drawing.Point(8, 32)
        Me.cmbInstalledPrinters.Name = "cmbInstalledPrinters"
        Me.cmbInstalledPrinters.Size = New System.Drawing.Size(264, 22)
        Me.cmbInstalledPrinters.TabIndex = 26
        '
        'UltraLabel1
        '
        Appearance3.FontData.BoldAsString = "True"
        Appearance3.FontData.Name = "Trebuchet MS"
        Appearance3.ForeColor = System.Drawing.Color.MediumBlue
        Appearance3.TextHAlign = Infragistics.Win.HAlign.Left
        Appearance3.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel1.Appearance = Appearance3
        Me.UltraLabel1.BackColor = System.Drawing.Color.Khaki
        Me.UltraLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.UltraLabel1.Location = New System.Drawing.Point(8, 8)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(264, 16)
        Me.UltraLabel1.TabIndex = 0
        Me.UltraLabel1.Text = "Printer"
        '
        'UltraGroupBox2
        '
        Appearance4.AlphaLevel = CType(128, Short)
        Appearance4.BackColor = System.Drawing.Color.White
        Appearance4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UltraGroupBox2.Appearance = Appearance4
        Me.UltraGroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox2.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Rounded
        Me.UltraGroupBox2.Controls.Add(Me.txtStartCard)
        Me.UltraGroupBox2.Controls.Add(Me.UltraLabel3)
        Me.UltraGroupBox2.Controls.Add(Me.UltraLabel4)
        Me.UltraGroupBox2.Controls.Add(Me.txtNumberOfCards)
        Me.UltraGroupBox2.Controls.Add(Me.UltraLabel2)
        Me.UltraGroupBox2.Location = New System.Drawing.Point(8, 80)
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.Size = New System.Drawing.Size(280, 64)
        Me.UltraGroupBox2.SupportThemes = False
        Me.UltraGroupBox2.TabIndex = 2
        '
        'txtStartCard
        '
        Me.txtStartCard.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtStartCard.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.txtStartCard.Location = New System.Drawing.Point(232, 32)
        Me.txtStartCard.MaskClipMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.Raw
        Me.txtStartCard.MaskDisplayMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.Raw
        Me.txtStartCard.MaxValue = 25
        Me.txtStartCard.MinValue = 1
        Me.txtStartCard.Name = "txtStartCard"
        Me.txtStartCard.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtStartCard.Size = New System.Drawing.Size(40, 22)
        Me.txtStartCard.TabIndex = 25
        Me.txtStartCard.Value = 1
        '
        'UltraLabel3
        '
        Me.UltraLabel3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance5.TextHAlign = Infragistics.Win.HAlign.Right
        Appearance5.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel3.Appearance = Appearance5
        Me.UltraLabel3.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel3.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel3.Location = New System.Drawing.Point(160, 32)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(64, 23)
        Me.UltraLabel3.TabIndex = 24
        Me.UltraLabel3.Text = "Start Card"
        '
        'UltraLabel4
        '
        Me.UltraLabel4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance6.TextHAlign = Infragistics.Win.HAlign.Right
        Appearance6.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel4.Appearance = Appearance6
        Me.UltraLabel4.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel4.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel4.Location = New System.Drawing.Point(0, 32)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(96, 23)
        Me.UltraLabel4.TabIndex = 23
        Me.UltraLabel4.Text = "Number of Cards"
        '
        'txtNumberOfCards
        '
        Me.txtNumberOfCards.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.txtNumberOfCards.Location = New System.Drawing.Point(104, 32)
        Me.txtNumberOfCards.MaskClipMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.Raw
        Me.txtNumberOfCards.MaskDisplayMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.Raw
        Me.txtNumberOfCards.MaxValue = 1000
        Me.txtNumberOfCards.MinValue = 1
        Me.txtNumberOfCards.Name = "txtNumberOfCards"
        Me.txtNumberOfCards.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtNumberOfCards.Size = New System.Drawing.Size(40, 22)
        Me.txtNumberOfCards.TabIndex = 8
        Me.txtNumberOfCards.Value = 1
        '
        'UltraLabel2
        '
        Appearance7.FontData.BoldAsString = "True"
        Appearance7.FontData.Name = "Trebuchet MS"
        Appearance7.ForeColor = System.Drawing.Color.MediumBlue
        Appearance7.TextHAlign = Infragistics.Win.HAlign.Left
        Appearance7.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel2.Appearance = Appearance7
        Me.UltraLabel2.BackColor = System.Drawing.Color.Khaki
        Me.UltraLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.UltraLabel2.Location = New System.Drawing.Point(8, 8)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(264, 16)
        Me.UltraLabel2.TabIndex = 0
        Me.UltraLabel2.Text = "Number of Cards and Start Card"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(208, 152)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdDone
        '
        Me.cmdDone.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdDone.Location = New System.Drawing.Point(128, 152)
        Me.cmdDone.Name = "cmdDone"
        Me.cmdDone.TabIndex = 3
        Me.cmdDone.Text = "Done"
        '
        'PrintDialog
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(292, 182)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdDone)
        Me.Controls.Add(Me.UltraGroupBox2)
        Me.Controls.Add(Me.UltraGroupBox1)
        Me.Name = "PrintDialog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print"
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        CType(Me.cmbInstalledPrinters, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        CType(Me.txtStartCard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNumberOfCards, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
