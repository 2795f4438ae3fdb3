<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PersonalInformationControl
    Inherits System.Windows.Forms.UserControl

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents tvwPersonalInformation As Infragistics.Win.UltraWinTree.UltraTree
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cmdSaveProfile As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdLoadProfile As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTreeColumnSet1 As Infragistics.Win.UltraWinTree.UltraTreeColumnSet = New Infragistics.Win.UltraWinTree.UltraTreeColumnSet
        Dim Override1 As Infragistics.Win.UltraWinTree.Override = New Infragistics.Win.UltraWinTree.Override
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.tvwPersonalInformation = New Infragistics.Win.UltraWinTree.UltraTree
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.cmdSaveProfile = New Infragistics.Win.Misc.UltraButton
        Me.cmdLoadProfile = New Infragistics.Win.Misc.UltraButton
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
        CType(Me.tvwPersonalInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tvwPersonalInformation
        '
        Me.tvwPersonalInformation.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance1.AlphaLevel = CType(255, Short)
        Appearance1.BackColor = System.Drawing.Color.White
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance1.BorderAlpha = Infragistics.Win.Alpha.Transparent
        Me.tvwPersonalInformation.Appearance = Appearance1
        Me.tvwPersonalInformation.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.tvwPersonalInformation.ColumnSettings.AllowColMoving = Infragistics.Win.Layout.GridBagLayoutAllowMoving.None
        Me.tvwPersonalInformation.ColumnSettings.AllowSorting = Infragistics.Win.DefaultableBoolean.[False]
        Me.tvwPersonalInformation.ColumnSettings.AutoFitColumns = Infragistics.Win.UltraWinTree.AutoFitColumns.None
        Me.tvwPersonalInformation.ColumnSettings.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        Me.tvwPersonalInformation.ColumnSettings.ColumnAutoSizeMode = Infragistics.Win.UltraWinTree.ColumnAutoSizeMode.VisibleNodes
        UltraTreeColumnSet1.ColumnAutoSizeMode = Infragistics.Win.UltraWinTree.ColumnAutoSizeMode.AllNodes
        Me.tvwPersonalInformation.ColumnSettings.RootColumnSet = UltraTreeColumnSet1
        Me.tvwPersonalInformation.Location = New System.Drawing.Point(0, 96)
        Me.tvwPersonalInformation.Name = "tvwPersonalInformation"
        Me.tvwPersonalInformation.NodeConnectorColor = System.Drawing.Color.Black
        Override1.ShowExpansionIndicator = Infragistics.Win.UltraWinTree.ShowExpansionIndicator.CheckOnExpand
        Me.tvwPersonalInformation.Override = Override1
        Me.tvwPersonalInformation.Size = New System.Drawing.Size(248, 336)
        Me.tvwPersonalInformation.TabIndex = 0
        '
        'UltraLabel1
        '
        Appearance2.BorderColor = System.Drawing.Color.DimGray
        Appearance2.FontData.Name = "Trebuchet MS"
        Appearance2.ForeColor = System.Drawing.Color.Black
        Appearance2.TextHAlign = Infragistics.Win.HAlign.Left
        Appearance2.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel1.Appearance = Appearance2
        Me.UltraLabel1.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel1.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Dashed
        Me.UltraLabel1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(8, 0)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Padding = New System.Drawing.Size(4, 4)
        Me.UltraLabel1.Size = New System.Drawing.Size(104, 88)
        Me.UltraLabel1.TabIndex = 2
        Me.UltraLabel1.Text = "Double Click or Drag and Drop text from the left column (Detail Column)."
        '
        'cmdSaveProfile
        '
        Me.cmdSaveProfile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSaveProfile.Location = New System.Drawing.Point(168, 440)
        Me.cmdSaveProfile.Name = "cmdSaveProfile"
        Me.cmdSaveProfile.TabIndex = 3
        Me.cmdSaveProfile.Text = "Save Profile"
        '
        'cmdLoadProfile
        '
        Me.cmdLoadProfile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdLoadProfile.Location = New System.Drawing.Point(8, 440)
        Me.cmdLoadProfile.Name = "cmdLoadProfile"
        Me.cmdLoadProfile.Size = New System.Drawing.Size(80, 23)
        Me.cmdLoadProfile.TabIndex = 4
        Me.cmdLoadProfile.Text = "Open Profile"
        '
        'UltraLabel2
        '
        Me.UltraLabel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance3.BorderColor = System.Drawing.Color.DimGray
        Appearance3.FontData.Name = "Trebuchet MS"
        Appearance3.ForeColor = System.Drawing.Color.Black
        Appearance3.TextHAlign = Infragistics.Win.HAlign.Left
        Appearance3.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel2.Appearance = Appearance3
        Me.UltraLabel2.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel2.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Dashed
        Me.UltraLabel2.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel2.Location = New System.Drawing.Point(136, 0)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Padding = New System.Drawing.Size(4, 4)
        Me.UltraLabel2.Size = New System.Drawing.Size(104, 88)
        Me.UltraLabel2.TabIndex = 5
        Me.UltraLabel2.Text = "Type your information in the right column (Value Column)."
        '
        'PersonalInformationControl
        '
        Me.Controls.Add(Me.UltraLabel2)
        Me.Controls.Add(Me.cmdLoadProfile)
        Me.Controls.Add(Me.cmdSaveProfile)
        Me.Controls.Add(Me.UltraLabel1)
        Me.Controls.Add(Me.tvwPersonalInformation)
        Me.Name = "PersonalInformationControl"
        Me.Size = New System.Drawing.Size(248, 472)
        CType(Me.tvwPersonalInformation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
