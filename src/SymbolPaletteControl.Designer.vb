Partial Class SymbolPaletteControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(SymbolPaletteControl))
		Me.gbxSymbolToolbox = New Infragistics.Win.Misc.UltraGroupBox
		Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
		Me.ebrSymbols = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
		CType(Me.gbxSymbolToolbox, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.gbxSymbolToolbox.SuspendLayout()
		CType(Me.ebrSymbols, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'gbxSymbolToolbox
		'
		Me.gbxSymbolToolbox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
						Or System.Windows.Forms.AnchorStyles.Left) _
						Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
		Appearance1.AlphaLevel = CType(128, Short)
		Appearance1.BackColor = System.Drawing.Color.White
		Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
		Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
		Me.gbxSymbolToolbox.Appearance = Appearance1
		Me.gbxSymbolToolbox.BackColor = System.Drawing.Color.Transparent
		Me.gbxSymbolToolbox.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.ShellBorder
		Me.gbxSymbolToolbox.Controls.Add(Me.ebrSymbols)
		Me.gbxSymbolToolbox.Controls.Add(Me.UltraLabel1)
		Me.gbxSymbolToolbox.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.gbxSymbolToolbox.Location = New System.Drawing.Point(0, 0)
		Me.gbxSymbolToolbox.Name = "gbxSymbolToolbox"
		Me.gbxSymbolToolbox.Size = New System.Drawing.Size(224, 464)
		Me.gbxSymbolToolbox.SupportThemes = False
		Me.gbxSymbolToolbox.TabIndex = 3
		'
		'UltraLabel1
		'
		Me.UltraLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
						Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Appearance2.BorderColor = System.Drawing.Color.DimGray
		Appearance2.FontData.Name = "Trebuchet MS"
		Appearance2.ForeColor = System.Drawing.Color.Black
		Appearance2.TextHAlign = Infragistics.Win.HAlign.Left
		Appearance2.TextVAlign = Infragistics.Win.VAlign.Middle
		Me.UltraLabel1.Appearance = Appearance2
		Me.UltraLabel1.BackColor = System.Drawing.Color.Transparent
		Me.UltraLabel1.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Dashed
		Me.UltraLabel1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.UltraLabel1.Location = New System.Drawing.Point(56, 8)
		Me.UltraLabel1.Name = "UltraLabel1"
		Me.UltraLabel1.Padding = New System.Drawing.Size(4, 4)
		Me.UltraLabel1.Size = New System.Drawing.Size(104, 64)
		Me.UltraLabel1.TabIndex = 1
		Me.UltraLabel1.Text = "Double Click or Drag and Drop a shape onto the business card."
		'
		'ebrSymbols
		'
		Me.ebrSymbols.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
						Or System.Windows.Forms.AnchorStyles.Left) _
						Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
		Appearance3.BackColor = System.Drawing.Color.Gainsboro
		Appearance3.BackColor2 = System.Drawing.Color.Gainsboro
		Appearance3.FontData.Name = "Trebuchet MS"
		Me.ebrSymbols.Appearance = Appearance3
		Me.ebrSymbols.ColumnCount = 2
		Me.ebrSymbols.ColumnSpacing = 0
		Me.ebrSymbols.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ebrSymbols.GroupSettings.AllowDrag = Infragistics.Win.DefaultableBoolean.[False]
		Me.ebrSymbols.GroupSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.[False]
		Me.ebrSymbols.GroupSettings.AllowItemDrop = Infragistics.Win.DefaultableBoolean.[False]
		Me.ebrSymbols.GroupSettings.AllowItemUncheck = Infragistics.Win.DefaultableBoolean.[False]
		Me.ebrSymbols.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.WindowsXP
		Me.ebrSymbols.GroupSpacing = 0
		Me.ebrSymbols.ImageSizeLarge = New System.Drawing.Size(48, 48)
		Appearance4.BackColor = System.Drawing.Color.LightSteelBlue
		Appearance4.BackColor2 = System.Drawing.Color.SteelBlue
		Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
		Me.ebrSymbols.ItemSettings.AppearancesLarge.ActiveAppearance = Appearance4
		Appearance5.BackColor = System.Drawing.Color.Gainsboro
		Appearance5.BackColor2 = System.Drawing.Color.Gainsboro
		Appearance5.FontData.Name = "Trebuchet MS"
		Appearance5.ForeColor = System.Drawing.Color.Black
		Me.ebrSymbols.ItemSettings.AppearancesLarge.Appearance = Appearance5
		Me.ebrSymbols.Location = New System.Drawing.Point(8, 80)
		Me.ebrSymbols.Margins.Bottom = 0
		Me.ebrSymbols.Margins.Left = 0
		Me.ebrSymbols.Margins.Right = 0
		Me.ebrSymbols.Margins.Top = 0
		Me.ebrSymbols.Name = "ebrSymbols"
		Me.ebrSymbols.Size = New System.Drawing.Size(208, 376)
		Me.ebrSymbols.TabIndex = 3
		'
		'SymbolPaletteControl
		'
		Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
		Me.Controls.Add(Me.gbxSymbolToolbox)
		Me.Name = "SymbolPaletteControl"
		Me.Size = New System.Drawing.Size(224, 464)
		CType(Me.gbxSymbolToolbox, System.ComponentModel.ISupportInitialize).EndInit()
		Me.gbxSymbolToolbox.ResumeLayout(False)
		CType(Me.ebrSymbols, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub

    Friend WithEvents ebrSymbols As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents gbxSymbolToolbox As Infragistics.Win.Misc.UltraGroupBox

End Class
