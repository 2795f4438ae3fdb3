Partial Public Class StartupWizardDialog
    Inherits System.Windows.Forms.Form

    'Overrides dispose to clean up the component list.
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
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraLabel6 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtFileName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents cmdOpenFile As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdDone As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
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
    Friend WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraGroupBox3 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents CustomPageLayoutControl As BusinessCardVersion3.CustomPageLayoutControl
    Friend WithEvents TemplatesViewerControl As BusinessCardVersion3.TemplatesViewerControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(StartupWizardDialog))
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraGroupBox3 = New Infragistics.Win.Misc.UltraGroupBox
        Me.cmdOpenFile = New Infragistics.Win.Misc.UltraButton
        Me.txtFileName = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox
        Me.TemplatesViewerControl = New BusinessCardVersion3.TemplatesViewerControl
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.ostOrientation = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.UltraLabel8 = New Infragistics.Win.Misc.UltraLabel
        Me.lblPrinterType = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel
        Me.cmbCardStocks = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.lblDescription = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel
        Me.cmbManufacturers = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.CustomPageLayoutControl = New BusinessCardVersion3.CustomPageLayoutControl
        Me.UltraTabControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.cmdCancel = New Infragistics.Win.Misc.UltraButton
        Me.cmdDone = New Infragistics.Win.Misc.UltraButton
        Me.UltraTabPageControl1.SuspendLayout()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox3.SuspendLayout()
        CType(Me.txtFileName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.ostOrientation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbCardStocks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbManufacturers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl2.SuspendLayout()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.UltraGroupBox3)
        Me.UltraTabPageControl1.Controls.Add(Me.UltraGroupBox2)
        Me.UltraTabPageControl1.Controls.Add(Me.UltraGroupBox1)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(2, 24)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(556, 534)
        '
        'UltraGroupBox3
        '
        Appearance1.AlphaLevel = CType(128, Short)
        Appearance1.BackColor = System.Drawing.Color.White
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UltraGroupBox3.Appearance = Appearance1
        Me.UltraGroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox3.BorderStyle = CType(11, Infragistics.Win.Misc.GroupBoxBorderStyle)
        Me.UltraGroupBox3.Controls.Add(Me.cmdOpenFile)
        Me.UltraGroupBox3.Controls.Add(Me.txtFileName)
        Me.UltraGroupBox3.Controls.Add(Me.UltraLabel6)
        Me.UltraGroupBox3.Location = New System.Drawing.Point(8, 424)
        Me.UltraGroupBox3.Name = "UltraGroupBox3"
        Me.UltraGroupBox3.Size = New System.Drawing.Size(544, 104)
        Me.UltraGroupBox3.SupportThemes = False
        Me.UltraGroupBox3.TabIndex = 51
        '
        'cmdOpenFile
        '
        Me.cmdOpenFile.Location = New System.Drawing.Point(16, 40)
        Me.cmdOpenFile.Name = "cmdOpenFile"
        Me.cmdOpenFile.Size = New System.Drawing.Size(520, 23)
        Me.cmdOpenFile.TabIndex = 45
        Me.cmdOpenFile.Text = "Choose Filename"
        '
        'txtFileName
        '
        Me.txtFileName.Location = New System.Drawing.Point(16, 72)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.ReadOnly = True
        Me.txtFileName.Size = New System.Drawing.Size(520, 21)
        Me.txtFileName.TabIndex = 44
        Me.txtFileName.Visible = False
        '
        'UltraLabel6
        '
        Appearance2.ForeColor = System.Drawing.Color.MediumBlue
        Appearance2.TextHAlign = Infragistics.Win.HAlign.Left
        Appearance2.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel6.Appearance = Appearance2
        Me.UltraLabel6.BackColor = System.Drawing.Color.Khaki
        Me.UltraLabel6.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Bold)
        Me.UltraLabel6.Location = New System.Drawing.Point(16, 8)
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.Size = New System.Drawing.Size(520, 24)
        Me.UltraLabel6.TabIndex = 42
        Me.UltraLabel6.Text = "Option 3 - Open a previously saved business card"
        '
        'UltraGroupBox2
        '
        Appearance3.AlphaLevel = CType(128, Short)
        Appearance3.BackColor = System.Drawing.Color.White
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UltraGroupBox2.Appearance = Appearance3
        Me.UltraGroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox2.BorderStyle = CType(11, Infragistics.Win.Misc.GroupBoxBorderStyle)
        Me.UltraGroupBox2.Controls.Add(Me.TemplatesViewerControl)
        Me.UltraGroupBox2.Controls.Add(Me.UltraLabel3)
        Me.UltraGroupBox2.Location = New System.Drawing.Point(6, 144)
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.Size = New System.Drawing.Size(544, 272)
        Me.UltraGroupBox2.SupportThemes = False
        Me.UltraGroupBox2.TabIndex = 50
        '
        'TemplatesViewerControl
        '
        Me.TemplatesViewerControl.BackColor = System.Drawing.SystemColors.Control
        Me.TemplatesViewerControl.BackgroundImage = CType(resources.GetObject("TemplatesViewerControl.BackgroundImage"), System.Drawing.Image)
        Me.TemplatesViewerControl.Location = New System.Drawing.Point(8, 40)
        Me.TemplatesViewerControl.Name = "TemplatesViewerControl"
        Me.TemplatesViewerControl.Size = New System.Drawing.Size(520, 224)
        Me.TemplatesViewerControl.TabIndex = 39
        '
        'UltraLabel3
        '
        Appearance4.ForeColor = System.Drawing.Color.MediumBlue
        Appearance4.TextHAlign = Infragistics.Win.HAlign.Left
        Appearance4.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel3.Appearance = Appearance4
        Me.UltraLabel3.BackColor = System.Drawing.Color.Khaki
        Me.UltraLabel3.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Bold)
        Me.UltraLabel3.Location = New System.Drawing.Point(8, 8)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(528, 24)
        Me.UltraLabel3.TabIndex = 38
        Me.UltraLabel3.Text = "Option 2 - Create a business card based on a template"
        '
        'UltraGroupBox1
        '
        Appearance5.AlphaLevel = CType(128, Short)
        Appearance5.BackColor = System.Drawing.Color.White
        Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UltraGroupBox1.Appearance = Appearance5
        Me.UltraGroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox1.BorderStyle = CType(11, Infragistics.Win.Misc.GroupBoxBorderStyle)
        Me.UltraGroupBox1.Controls.Add(Me.ostOrientation)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel8)
        Me.UltraGroupBox1.Controls.Add(Me.lblPrinterType)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel7)
        Me.UltraGroupBox1.Controls.Add(Me.cmbCardStocks)
        Me.UltraGroupBox1.Controls.Add(Me.lblDescription)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel2)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel4)
        Me.UltraGroupBox1.Controls.Add(Me.cmbManufacturers)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel1)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(8, 0)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(544, 136)
        Me.UltraGroupBox1.SupportThemes = False
        Me.UltraGroupBox1.TabIndex = 49
        '
        'ostOrientation
        '
        Appearance6.FontData.Name = "Trebuchet MS"
        Me.ostOrientation.Appearance = Appearance6
        Me.ostOrientation.BackColor = System.Drawing.Color.Transparent
        Me.ostOrientation.BorderStyle = CType(8, Infragistics.Win.UIElementBorderStyle)
        Me.ostOrientation.ItemAppearance = Appearance7
        Me.ostOrientation.ItemOrigin = New System.Drawing.Point(4, 4)
        ValueListItem1.DataValue = "Default Item"
        ValueListItem1.DisplayText = "Horizontal"
        ValueListItem2.DataValue = "ValueListItem1"
        ValueListItem2.DisplayText = "Vertical"
        Me.ostOrientation.Items.Add(ValueListItem1)
        Me.ostOrientation.Items.Add(ValueListItem2)
        Me.ostOrientation.ItemSpacingHorizontal = 90
        Me.ostOrientation.Location = New System.Drawing.Point(288, 104)
        Me.ostOrientation.Name = "ostOrientation"
        Me.ostOrientation.Size = New System.Drawing.Size(248, 24)
        Me.ostOrientation.TabIndex = 59
        '
        'UltraLabel8
        '
        Appearance8.TextHAlign = Infragistics.Win.HAlign.Right
        Appearance8.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel8.Appearance = Appearance8
        Me.UltraLabel8.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel8.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel8.Location = New System.Drawing.Point(208, 104)
        Me.UltraLabel8.Name = "UltraLabel8"
        Me.UltraLabel8.Size = New System.Drawing.Size(72, 23)
        Me.UltraLabel8.TabIndex = 58
        Me.UltraLabel8.Text = "Orientation"
        '
        'lblPrinterType
        '
        Appearance9.TextHAlign = Infragistics.Win.HAlign.Left
        Appearance9.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.lblPrinterType.Appearance = Appearance9
        Me.lblPrinterType.BackColor = System.Drawing.Color.Transparent
        Me.lblPrinterType.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrinterType.Location = New System.Drawing.Point(96, 104)
        Me.lblPrinterType.Name = "lblPrinterType"
        Me.lblPrinterType.Size = New System.Drawing.Size(98, 23)
        Me.lblPrinterType.TabIndex = 57
        '
        'UltraLabel7
        '
        Appearance10.TextHAlign = Infragistics.Win.HAlign.Right
        Appearance10.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel7.Appearance = Appearance10
        Me.UltraLabel7.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel7.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel7.Location = New System.Drawing.Point(40, 104)
        Me.UltraLabel7.Name = "UltraLabel7"
        Me.UltraLabel7.Size = New System.Drawing.Size(48, 23)
        Me.UltraLabel7.TabIndex = 56
        Me.UltraLabel7.Text = "Printer"
        '
        'cmbCardStocks
        '
        Me.cmbCardStocks.AutoComplete = True
        Me.cmbCardStocks.Enabled = False
        Me.cmbCardStocks.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.cmbCardStocks.Location = New System.Drawing.Point(240, 40)
        Me.cmbCardStocks.Name = "cmbCardStocks"
        Me.cmbCardStocks.NullText = "Select Product Code"
        Me.cmbCardStocks.Size = New System.Drawing.Size(296, 22)
        Me.cmbCardStocks.TabIndex = 52
        '
        'lblDescription
        '
        Appearance11.TextHAlign = Infragistics.Win.HAlign.Left
        Appearance11.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.lblDescription.Appearance = Appearance11
        Me.lblDescription.BackColor = System.Drawing.Color.Transparent
        Me.lblDescription.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescription.Location = New System.Drawing.Point(96, 72)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(440, 23)
        Me.lblDescription.TabIndex = 55
        '
        'UltraLabel2
        '
        Appearance12.TextHAlign = Infragistics.Win.HAlign.Right
        Appearance12.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel2.Appearance = Appearance12
        Me.UltraLabel2.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel2.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel2.Location = New System.Drawing.Point(16, 72)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(72, 23)
        Me.UltraLabel2.TabIndex = 54
        Me.UltraLabel2.Text = "Description"
        '
        'UltraLabel4
        '
        Appearance13.TextHAlign = Infragistics.Win.HAlign.Right
        Appearance13.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel4.Appearance = Appearance13
        Me.UltraLabel4.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel4.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel4.Location = New System.Drawing.Point(8, 40)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(80, 23)
        Me.UltraLabel4.TabIndex = 53
        Me.UltraLabel4.Text = "Manufacturer"
        '
        'cmbManufacturers
        '
        Me.cmbManufacturers.AutoComplete = True
        Me.cmbManufacturers.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.cmbManufacturers.Location = New System.Drawing.Point(96, 40)
        Me.cmbManufacturers.Name = "cmbManufacturers"
        Me.cmbManufacturers.NullText = "Select Manufacturer"
        Me.cmbManufacturers.Size = New System.Drawing.Size(136, 22)
        Me.cmbManufacturers.TabIndex = 51
        '
        'UltraLabel1
        '
        Appearance14.ForeColor = System.Drawing.Color.MediumBlue
        Appearance14.TextHAlign = Infragistics.Win.HAlign.Left
        Appearance14.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel1.Appearance = Appearance14
        Me.UltraLabel1.BackColor = System.Drawing.Color.Khaki
        Me.UltraLabel1.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Bold)
        Me.UltraLabel1.Location = New System.Drawing.Point(8, 8)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(528, 24)
        Me.UltraLabel1.TabIndex = 50
        Me.UltraLabel1.Text = "Option 1 - Create a blank business card based on standard Card Stock"
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.CustomPageLayoutControl)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(556, 534)
        '
        'CustomPageLayoutControl
        '
        Me.CustomPageLayoutControl.BackgroundImage = CType(resources.GetObject("CustomPageLayoutControl.BackgroundImage"), System.Drawing.Image)
        Me.CustomPageLayoutControl.Location = New System.Drawing.Point(64, 56)
        Me.CustomPageLayoutControl.Name = "CustomPageLayoutControl"
        Me.CustomPageLayoutControl.Size = New System.Drawing.Size(432, 400)
        Me.CustomPageLayoutControl.TabIndex = 0
        '
        'UltraTabControl1
        '
        Appearance15.BackColor = System.Drawing.Color.White
        Appearance15.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UltraTabControl1.ClientAreaAppearance = Appearance15
        Me.UltraTabControl1.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl2)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl1)
        Me.UltraTabControl1.Location = New System.Drawing.Point(8, 16)
        Me.UltraTabControl1.Name = "UltraTabControl1"
        Me.UltraTabControl1.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.UltraTabControl1.Size = New System.Drawing.Size(560, 560)
        Me.UltraTabControl1.TabIndex = 0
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
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(556, 534)
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(512, 584)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(56, 23)
        Me.cmdCancel.TabIndex = 46
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdDone
        '
        Me.cmdDone.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdDone.Enabled = False
        Me.cmdDone.Location = New System.Drawing.Point(448, 584)
        Me.cmdDone.Name = "cmdDone"
        Me.cmdDone.Size = New System.Drawing.Size(56, 23)
        Me.cmdDone.TabIndex = 47
        Me.cmdDone.Text = "Done"
        '
        'StartupWizardDialog
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(578, 616)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdDone)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.UltraTabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "StartupWizardDialog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Business Card Wizard"
        Me.UltraTabPageControl1.ResumeLayout(False)
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox3.ResumeLayout(False)
        CType(Me.txtFileName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        CType(Me.ostOrientation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbCardStocks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbManufacturers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl2.ResumeLayout(False)
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
