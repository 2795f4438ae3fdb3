Imports Infragistics.Win.UltraWinToolTip

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SaveAsGraphicDialog
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ostGraphicType As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cmdChooseFilename As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdDone As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents txtFileName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents tooltipManager As Infragistics.Win.UltraWinToolTip.UltraToolTipManager
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraGroupBox3 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel7 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cmbResolutions As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UltraLabel6 As Infragistics.Win.Misc.UltraLabel
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraOptionSetItem10 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim UltraOptionSetItem11 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim UltraOptionSetItem12 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim UltraOptionSetItem13 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim UltraOptionSetItem14 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraListItem7 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim UltraListItem8 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim UltraListItem9 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim UltraListItem10 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(SaveAsGraphicDialog))
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel
        Me.ostGraphicType = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.cmdChooseFilename = New Infragistics.Win.Misc.UltraButton
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.txtFileName = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.cmdDone = New Infragistics.Win.Misc.UltraButton
        Me.cmdCancel = New Infragistics.Win.Misc.UltraButton
        Me.tooltipManager = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraGroupBox3 = New Infragistics.Win.Misc.UltraGroupBox
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel
        Me.cmbResolutions = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.ostGraphicType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFileName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox3.SuspendLayout()
        CType(Me.cmbResolutions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraGroupBox1
        '
        Appearance2.AlphaLevel = CType(128, Short)
        Appearance2.BackColor = System.Drawing.Color.White
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.HorizontalBump
        Me.UltraGroupBox1.Appearance = Appearance2
        Me.UltraGroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox1.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedSolid
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel3)
        Me.UltraGroupBox1.Controls.Add(Me.ostGraphicType)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel1)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(280, 128)
        Me.UltraGroupBox1.SupportThemes = False
        Me.UltraGroupBox1.TabIndex = 0
        '
        'UltraLabel3
        '
        Appearance3.FontData.Name = "Trebuchet MS"
        Appearance3.ForeColor = System.Drawing.Color.DarkBlue
        Appearance3.TextHAlign = Infragistics.Win.HAlign.Center
        Appearance3.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel3.Appearance = Appearance3
        Me.UltraLabel3.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Etched
        Me.UltraLabel3.Location = New System.Drawing.Point(8, 32)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(264, 16)
        Me.UltraLabel3.TabIndex = 2
        Me.UltraLabel3.Text = "BRITEREX recommends .BMP"
        '
        'ostGraphicType
        '
        Appearance4.FontData.Name = "Trebuchet MS"
        Me.ostGraphicType.Appearance = Appearance4
        Me.ostGraphicType.BorderStyle = Infragistics.Win.UIElementBorderStyle.Etched
        Me.ostGraphicType.CheckedIndex = 0
        Me.ostGraphicType.ItemAppearance = Appearance8
        Me.ostGraphicType.ItemOrigin = New System.Drawing.Point(4, 4)
        UltraOptionSetItem10.DataValue = "Bitmap (.BMP)"
        UltraOptionSetItem11.DataValue = "PNG (.PNG)"
        UltraOptionSetItem12.DataValue = "JPEG (.JPG)"
        UltraOptionSetItem13.DataValue = "TIFF (.TIF)"
        UltraOptionSetItem14.DataValue = "MetaFile (.EMF)"
        Me.ostGraphicType.Items.Add(UltraOptionSetItem10)
        Me.ostGraphicType.Items.Add(UltraOptionSetItem11)
        Me.ostGraphicType.Items.Add(UltraOptionSetItem12)
        Me.ostGraphicType.Items.Add(UltraOptionSetItem13)
        Me.ostGraphicType.Items.Add(UltraOptionSetItem14)
        Me.ostGraphicType.ItemSpacingHorizontal = 60
        Me.ostGraphicType.ItemSpacingVertical = 4
        Me.ostGraphicType.Location = New System.Drawing.Point(8, 56)
        Me.ostGraphicType.Name = "ostGraphicType"
        Me.ostGraphicType.Size = New System.Drawing.Size(264, 64)
        Me.ostGraphicType.TabIndex = 1
        Me.ostGraphicType.Text = "Bitmap (.BMP)"
        '
        'UltraLabel1
        '
        Appearance5.FontData.BoldAsString = "True"
        Appearance5.FontData.Name = "Trebuchet MS"
        Appearance5.ForeColor = System.Drawing.Color.MediumBlue
        Appearance5.TextHAlign = Infragistics.Win.HAlign.Left
        Appearance5.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel1.Appearance = Appearance5
        Me.UltraLabel1.BackColor = System.Drawing.Color.Khaki
        Me.UltraLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.UltraLabel1.Location = New System.Drawing.Point(16, 8)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(256, 16)
        Me.UltraLabel1.TabIndex = 0
        Me.UltraLabel1.Text = "Step 1 - Select Type"
        '
        'cmdChooseFilename
        '
        Me.cmdChooseFilename.Location = New System.Drawing.Point(8, 32)
        Me.cmdChooseFilename.Name = "cmdChooseFilename"
        Me.cmdChooseFilename.Size = New System.Drawing.Size(264, 23)
        Me.cmdChooseFilename.TabIndex = 4
        Me.cmdChooseFilename.Text = "Select Filename"
        '
        'UltraLabel2
        '
        Appearance6.FontData.Name = "Trebuchet MS"
        Appearance6.TextHAlign = Infragistics.Win.HAlign.Right
        Appearance6.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel2.Appearance = Appearance6
        Me.UltraLabel2.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel2.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.UltraLabel2.Location = New System.Drawing.Point(16, 80)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(52, 24)
        Me.UltraLabel2.TabIndex = 3
        Me.UltraLabel2.Text = "Selected Filename"
        Me.UltraLabel2.Visible = False
        '
        'txtFileName
        '
        Me.txtFileName.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.txtFileName.Enabled = False
        Me.txtFileName.Location = New System.Drawing.Point(80, 64)
        Me.txtFileName.Multiline = True
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.ReadOnly = True
        Me.txtFileName.Size = New System.Drawing.Size(192, 56)
        Me.txtFileName.TabIndex = 2
        Me.txtFileName.Visible = False
        '
        'cmdDone
        '
        Me.cmdDone.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdDone.Enabled = False
        Me.cmdDone.Location = New System.Drawing.Point(128, 376)
        Me.cmdDone.Name = "cmdDone"
        Me.cmdDone.TabIndex = 1
        Me.cmdDone.Text = "Done"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(208, 376)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "Cancel"
        '
        'tooltipManager
        '
        Me.tooltipManager.AutoPopDelay = 20000
        Me.tooltipManager.InitialDelay = 0
        '
        'UltraGroupBox2
        '
        Appearance10.AlphaLevel = CType(128, Short)
        Appearance10.BackColor = System.Drawing.Color.White
        Appearance10.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Appearance10.BackGradientStyle = Infragistics.Win.GradientStyle.HorizontalBump
        Me.UltraGroupBox2.Appearance = Appearance10
        Me.UltraGroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox2.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedSolid
        Me.UltraGroupBox2.Controls.Add(Me.UltraLabel5)
        Me.UltraGroupBox2.Controls.Add(Me.cmdChooseFilename)
        Me.UltraGroupBox2.Controls.Add(Me.UltraLabel2)
        Me.UltraGroupBox2.Controls.Add(Me.txtFileName)
        Me.UltraGroupBox2.Location = New System.Drawing.Point(8, 240)
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.Size = New System.Drawing.Size(280, 128)
        Me.UltraGroupBox2.SupportThemes = False
        Me.UltraGroupBox2.TabIndex = 5
        '
        'UltraLabel5
        '
        Appearance11.FontData.BoldAsString = "True"
        Appearance11.FontData.Name = "Trebuchet MS"
        Appearance11.ForeColor = System.Drawing.Color.MediumBlue
        Appearance11.TextHAlign = Infragistics.Win.HAlign.Left
        Appearance11.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel5.Appearance = Appearance11
        Me.UltraLabel5.BackColor = System.Drawing.Color.Khaki
        Me.UltraLabel5.Location = New System.Drawing.Point(16, 8)
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.Size = New System.Drawing.Size(256, 16)
        Me.UltraLabel5.TabIndex = 0
        Me.UltraLabel5.Text = "Step 3 - Select Filename"
        '
        'UltraGroupBox3
        '
        Appearance12.AlphaLevel = CType(128, Short)
        Appearance12.BackColor = System.Drawing.Color.White
        Appearance12.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Appearance12.BackGradientStyle = Infragistics.Win.GradientStyle.HorizontalBump
        Me.UltraGroupBox3.Appearance = Appearance12
        Me.UltraGroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox3.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedSolid
        Me.UltraGroupBox3.Controls.Add(Me.UltraLabel6)
        Me.UltraGroupBox3.Controls.Add(Me.cmbResolutions)
        Me.UltraGroupBox3.Controls.Add(Me.UltraLabel7)
        Me.UltraGroupBox3.Controls.Add(Me.UltraLabel4)
        Me.UltraGroupBox3.Location = New System.Drawing.Point(8, 144)
        Me.UltraGroupBox3.Name = "UltraGroupBox3"
        Me.UltraGroupBox3.Size = New System.Drawing.Size(280, 88)
        Me.UltraGroupBox3.SupportThemes = False
        Me.UltraGroupBox3.TabIndex = 6
        '
        'UltraLabel6
        '
        Appearance13.FontData.Name = "Trebuchet MS"
        Appearance13.TextHAlign = Infragistics.Win.HAlign.Right
        Appearance13.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel6.Appearance = Appearance13
        Me.UltraLabel6.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel6.Location = New System.Drawing.Point(160, 56)
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.Size = New System.Drawing.Size(24, 24)
        Me.UltraLabel6.TabIndex = 6
        Me.UltraLabel6.Text = "DPI"
        Me.UltraLabel6.Visible = False
        '
        'cmbResolutions
        '
        UltraListItem7.DataValue = "96"
        UltraListItem7.DisplayText = "96"
        UltraListItem8.DataValue = "300"
        UltraListItem8.DisplayText = "300"
        UltraListItem9.DataValue = "600"
        UltraListItem9.DisplayText = "600"
        UltraListItem10.DataValue = "1200"
        UltraListItem10.DisplayText = "1200"
        Me.cmbResolutions.Items.Add(UltraListItem7)
        Me.cmbResolutions.Items.Add(UltraListItem8)
        Me.cmbResolutions.Items.Add(UltraListItem9)
        Me.cmbResolutions.Items.Add(UltraListItem10)
        Me.cmbResolutions.Location = New System.Drawing.Point(96, 56)
        Me.cmbResolutions.Name = "cmbResolutions"
        Me.cmbResolutions.Size = New System.Drawing.Size(56, 21)
        Me.cmbResolutions.TabIndex = 5
        Me.cmbResolutions.Text = "300"
        '
        'UltraLabel7
        '
        Appearance14.FontData.Name = "Trebuchet MS"
        Appearance14.ForeColor = System.Drawing.Color.DarkBlue
        Appearance14.TextHAlign = Infragistics.Win.HAlign.Center
        Appearance14.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel7.Appearance = Appearance14
        Me.UltraLabel7.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Etched
        Me.UltraLabel7.Location = New System.Drawing.Point(8, 32)
        Me.UltraLabel7.Name = "UltraLabel7"
        Me.UltraLabel7.Size = New System.Drawing.Size(264, 16)
        Me.UltraLabel7.TabIndex = 4
        Me.UltraLabel7.Text = "BRITEREX recommends 300"
        '
        'UltraLabel4
        '
        Appearance7.FontData.BoldAsString = "True"
        Appearance7.FontData.Name = "Trebuchet MS"
        Appearance7.ForeColor = System.Drawing.Color.MediumBlue
        Appearance7.TextHAlign = Infragistics.Win.HAlign.Left
        Appearance7.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel4.Appearance = Appearance7
        Me.UltraLabel4.BackColor = System.Drawing.Color.Khaki
        Me.UltraLabel4.Location = New System.Drawing.Point(16, 8)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(256, 16)
        Me.UltraLabel4.TabIndex = 0
        Me.UltraLabel4.Text = "Step 2 - Select Resolution"
        '
        'SaveAsGraphicDialog
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(296, 406)
        Me.ControlBox = False
        Me.Controls.Add(Me.UltraGroupBox3)
        Me.Controls.Add(Me.UltraGroupBox2)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdDone)
        Me.Controls.Add(Me.UltraGroupBox1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SaveAsGraphicDialog"
        Me.Text = "Save as Graphic"
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        CType(Me.ostGraphicType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFileName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox3.ResumeLayout(False)
        CType(Me.cmbResolutions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
