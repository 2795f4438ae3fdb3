<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class ChangePageLayoutDialog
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

    Friend WithEvents UltraTabControl1 As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents ostOrientation As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents UltraLabel8 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblPrinterType As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel7 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cmbCardStocks As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents lblDescription As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cmbManufacturers As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel9 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel10 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cmbCustomLayoutNames As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cmdDone As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ostCustomOrientation As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents lblCustomDescription As Infragistics.Win.Misc.UltraLabel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ChangePageLayoutDialog))
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.ostOrientation = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.UltraLabel8 = New Infragistics.Win.Misc.UltraLabel
        Me.lblPrinterType = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel
        Me.cmbCardStocks = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.lblDescription = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel
        Me.cmbManufacturers = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.ostCustomOrientation = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.lblCustomDescription = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel9 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel10 = New Infragistics.Win.Misc.UltraLabel
        Me.cmbCustomLayoutNames = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UltraTabControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.cmdDone = New Infragistics.Win.Misc.UltraButton
        Me.cmdCancel = New Infragistics.Win.Misc.UltraButton
        Me.UltraTabPageControl1.SuspendLayout()
        CType(Me.ostOrientation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbCardStocks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbManufacturers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl2.SuspendLayout()
        CType(Me.ostCustomOrientation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbCustomLayoutNames, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.ostOrientation)
        Me.UltraTabPageControl1.Controls.Add(Me.UltraLabel8)
        Me.UltraTabPageControl1.Controls.Add(Me.lblPrinterType)
        Me.UltraTabPageControl1.Controls.Add(Me.UltraLabel7)
        Me.UltraTabPageControl1.Controls.Add(Me.cmbCardStocks)
        Me.UltraTabPageControl1.Controls.Add(Me.lblDescription)
        Me.UltraTabPageControl1.Controls.Add(Me.UltraLabel2)
        Me.UltraTabPageControl1.Controls.Add(Me.UltraLabel4)
        Me.UltraTabPageControl1.Controls.Add(Me.cmbManufacturers)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(2, 24)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(532, 103)
        '
        'ostOrientation
        '
        Appearance7.FontData.Name = "Trebuchet MS"
        Me.ostOrientation.Appearance = Appearance7
        Me.ostOrientation.BackColor = System.Drawing.Color.Transparent
        Me.ostOrientation.BorderStyle = Infragistics.Win.UIElementBorderStyle.RaisedSoft
        Me.ostOrientation.CheckedIndex = 0
        Me.ostOrientation.ItemAppearance = Appearance8
        Me.ostOrientation.ItemOrigin = New System.Drawing.Point(4, 4)
        ValueListItem1.DataValue = "Default Item"
        ValueListItem1.DisplayText = "Horizontal"
        ValueListItem2.DataValue = "ValueListItem1"
        ValueListItem2.DisplayText = "Vertical"
        Me.ostOrientation.Items.Add(ValueListItem1)
        Me.ostOrientation.Items.Add(ValueListItem2)
        Me.ostOrientation.ItemSpacingHorizontal = 90
        Me.ostOrientation.Location = New System.Drawing.Point(288, 72)
        Me.ostOrientation.Name = "ostOrientation"
        Me.ostOrientation.Size = New System.Drawing.Size(240, 24)
        Me.ostOrientation.TabIndex = 49
        Me.ostOrientation.Text = "Horizontal"
        '
        'UltraLabel8
        '
        Appearance1.TextHAlign = Infragistics.Win.HAlign.Right
        Appearance1.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel8.Appearance = Appearance1
        Me.UltraLabel8.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel8.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel8.Location = New System.Drawing.Point(208, 72)
        Me.UltraLabel8.Name = "UltraLabel8"
        Me.UltraLabel8.Size = New System.Drawing.Size(72, 23)
        Me.UltraLabel8.TabIndex = 48
        Me.UltraLabel8.Text = "Orientation"
        '
        'lblPrinterType
        '
        Appearance2.TextHAlign = Infragistics.Win.HAlign.Left
        Appearance2.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.lblPrinterType.Appearance = Appearance2
        Me.lblPrinterType.BackColor = System.Drawing.Color.Transparent
        Me.lblPrinterType.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrinterType.Location = New System.Drawing.Point(96, 72)
        Me.lblPrinterType.Name = "lblPrinterType"
        Me.lblPrinterType.Size = New System.Drawing.Size(98, 23)
        Me.lblPrinterType.TabIndex = 47
        '
        'UltraLabel7
        '
        Appearance3.TextHAlign = Infragistics.Win.HAlign.Right
        Appearance3.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel7.Appearance = Appearance3
        Me.UltraLabel7.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel7.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel7.Location = New System.Drawing.Point(40, 72)
        Me.UltraLabel7.Name = "UltraLabel7"
        Me.UltraLabel7.Size = New System.Drawing.Size(48, 23)
        Me.UltraLabel7.TabIndex = 46
        Me.UltraLabel7.Text = "Printer"
        '
        'cmbCardStocks
        '
        Me.cmbCardStocks.AutoComplete = True
        Me.cmbCardStocks.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.cmbCardStocks.Location = New System.Drawing.Point(240, 8)
        Me.cmbCardStocks.Name = "cmbCardStocks"
        Me.cmbCardStocks.NullText = "Choose Product Code"
        Me.cmbCardStocks.Size = New System.Drawing.Size(288, 22)
        Me.cmbCardStocks.TabIndex = 34
        '
        'lblDescription
        '
        Appearance4.TextHAlign = Infragistics.Win.HAlign.Left
        Appearance4.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.lblDescription.Appearance = Appearance4
        Me.lblDescription.BackColor = System.Drawing.Color.Transparent
        Me.lblDescription.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescription.Location = New System.Drawing.Point(96, 40)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(432, 23)
        Me.lblDescription.TabIndex = 37
        '
        'UltraLabel2
        '
        Appearance5.TextHAlign = Infragistics.Win.HAlign.Right
        Appearance5.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel2.Appearance = Appearance5
        Me.UltraLabel2.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel2.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel2.Location = New System.Drawing.Point(16, 40)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(72, 23)
        Me.UltraLabel2.TabIndex = 36
        Me.UltraLabel2.Text = "Description"
        '
        'UltraLabel4
        '
        Appearance6.TextHAlign = Infragistics.Win.HAlign.Right
        Appearance6.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel4.Appearance = Appearance6
        Me.UltraLabel4.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel4.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel4.Location = New System.Drawing.Point(8, 8)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(80, 23)
        Me.UltraLabel4.TabIndex = 35
        Me.UltraLabel4.Text = "Manufacturer"
        '
        'cmbManufacturers
        '
        Me.cmbManufacturers.AutoComplete = True
        Me.cmbManufacturers.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.cmbManufacturers.Location = New System.Drawing.Point(96, 8)
        Me.cmbManufacturers.Name = "cmbManufacturers"
        Me.cmbManufacturers.NullText = "Choose Manufacturer"
        Me.cmbManufacturers.Size = New System.Drawing.Size(136, 22)
        Me.cmbManufacturers.TabIndex = 33
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.ostCustomOrientation)
        Me.UltraTabPageControl2.Controls.Add(Me.UltraLabel1)
        Me.UltraTabPageControl2.Controls.Add(Me.lblCustomDescription)
        Me.UltraTabPageControl2.Controls.Add(Me.UltraLabel9)
        Me.UltraTabPageControl2.Controls.Add(Me.UltraLabel10)
        Me.UltraTabPageControl2.Controls.Add(Me.cmbCustomLayoutNames)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(532, 103)
        '
        'ostCustomOrientation
        '
        Appearance9.FontData.Name = "Trebuchet MS"
        Me.ostCustomOrientation.Appearance = Appearance9
        Me.ostCustomOrientation.BackColor = System.Drawing.Color.Transparent
        Me.ostCustomOrientation.BorderStyle = Infragistics.Win.UIElementBorderStyle.RaisedSoft
        Me.ostCustomOrientation.CheckedIndex = 0
        Me.ostCustomOrientation.ItemAppearance = Appearance10
        Me.ostCustomOrientation.ItemOrigin = New System.Drawing.Point(4, 4)
        ValueListItem3.DataValue = "Default Item"
        ValueListItem3.DisplayText = "Horizontal"
        ValueListItem4.DataValue = "ValueListItem1"
        ValueListItem4.DisplayText = "Vertical"
        Me.ostCustomOrientation.Items.Add(ValueListItem3)
        Me.ostCustomOrientation.Items.Add(ValueListItem4)
        Me.ostCustomOrientation.ItemSpacingHorizontal = 90
        Me.ostCustomOrientation.Location = New System.Drawing.Point(88, 72)
        Me.ostCustomOrientation.Name = "ostCustomOrientation"
        Me.ostCustomOrientation.Size = New System.Drawing.Size(240, 24)
        Me.ostCustomOrientation.TabIndex = 58
        Me.ostCustomOrientation.Text = "Horizontal"
        '
        'UltraLabel1
        '
        Appearance11.TextHAlign = Infragistics.Win.HAlign.Right
        Appearance11.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel1.Appearance = Appearance11
        Me.UltraLabel1.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(16, 72)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(72, 23)
        Me.UltraLabel1.TabIndex = 57
        Me.UltraLabel1.Text = "Orientation"
        '
        'lblCustomDescription
        '
        Appearance12.TextHAlign = Infragistics.Win.HAlign.Left
        Appearance12.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.lblCustomDescription.Appearance = Appearance12
        Me.lblCustomDescription.BackColor = System.Drawing.Color.Transparent
        Me.lblCustomDescription.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustomDescription.Location = New System.Drawing.Point(96, 40)
        Me.lblCustomDescription.Name = "lblCustomDescription"
        Me.lblCustomDescription.Size = New System.Drawing.Size(432, 23)
        Me.lblCustomDescription.TabIndex = 54
        '
        'UltraLabel9
        '
        Appearance13.TextHAlign = Infragistics.Win.HAlign.Right
        Appearance13.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel9.Appearance = Appearance13
        Me.UltraLabel9.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel9.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel9.Location = New System.Drawing.Point(16, 40)
        Me.UltraLabel9.Name = "UltraLabel9"
        Me.UltraLabel9.Size = New System.Drawing.Size(72, 23)
        Me.UltraLabel9.TabIndex = 53
        Me.UltraLabel9.Text = "Description"
        '
        'UltraLabel10
        '
        Appearance14.TextHAlign = Infragistics.Win.HAlign.Right
        Appearance14.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel10.Appearance = Appearance14
        Me.UltraLabel10.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel10.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel10.Location = New System.Drawing.Point(8, 8)
        Me.UltraLabel10.Name = "UltraLabel10"
        Me.UltraLabel10.Size = New System.Drawing.Size(80, 23)
        Me.UltraLabel10.TabIndex = 52
        Me.UltraLabel10.Text = "Custom Layout Name"
        '
        'cmbCustomLayoutNames
        '
        Me.cmbCustomLayoutNames.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.cmbCustomLayoutNames.Location = New System.Drawing.Point(88, 8)
        Me.cmbCustomLayoutNames.Name = "cmbCustomLayoutNames"
        Me.cmbCustomLayoutNames.NullText = "Choose Custom Layout"
        Me.cmbCustomLayoutNames.Size = New System.Drawing.Size(240, 22)
        Me.cmbCustomLayoutNames.TabIndex = 50
        '
        'UltraTabControl1
        '
        appearance15.BackColor = System.Drawing.Color.White
        appearance15.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UltraTabControl1.ClientAreaAppearance = appearance15
        Me.UltraTabControl1.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl2)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl1)
        Me.UltraTabControl1.Location = New System.Drawing.Point(8, 8)
        Me.UltraTabControl1.Name = "UltraTabControl1"
        Me.UltraTabControl1.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.UltraTabControl1.Size = New System.Drawing.Size(536, 129)
        Me.UltraTabControl1.TabIndex = 1
        UltraTab1.TabPage = Me.UltraTabPageControl1
        UltraTab1.Text = "Standard Layout"
        UltraTab2.TabPage = Me.UltraTabPageControl2
        UltraTab2.Text = "Custom Layout"
        Me.UltraTabControl1.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2})
        Me.UltraTabControl1.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.Standard
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(532, 103)
        '
        'cmdDone
        '
        Me.cmdDone.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdDone.Enabled = False
        Me.cmdDone.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.cmdDone.Location = New System.Drawing.Point(424, 144)
        Me.cmdDone.Name = "cmdDone"
        Me.cmdDone.Size = New System.Drawing.Size(56, 23)
        Me.cmdDone.TabIndex = 20
        Me.cmdDone.Text = "Done"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.cmdCancel.Location = New System.Drawing.Point(488, 144)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(56, 23)
        Me.cmdCancel.TabIndex = 21
        Me.cmdCancel.Text = "Cancel"
        '
        'ChangePageLayoutDialog
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(552, 174)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdDone)
        Me.Controls.Add(Me.UltraTabControl1)
        Me.Name = "ChangePageLayoutDialog"
        Me.Text = "Change Card Layout"
        Me.UltraTabPageControl1.ResumeLayout(False)
        CType(Me.ostOrientation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbCardStocks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbManufacturers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl2.ResumeLayout(False)
        CType(Me.ostCustomOrientation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbCustomLayoutNames, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
