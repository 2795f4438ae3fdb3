<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CardPropertiesControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents pbxCardBackground As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents cmdClearCardBackground As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdSetCardBackground As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdSetPageLayout As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblProductCode As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblDescription As Infragistics.Win.Misc.UltraLabel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(CardPropertiesControl))
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.lblDescription = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.lblProductCode = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel
        Me.cmdSetPageLayout = New Infragistics.Win.Misc.UltraButton
        Me.cmdSetCardBackground = New Infragistics.Win.Misc.UltraButton
        Me.cmdClearCardBackground = New Infragistics.Win.Misc.UltraButton
        Me.pbxCardBackground = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraGroupBox1
        '
        Appearance1.AlphaLevel = CType(128, Short)
        Appearance1.BackColor = System.Drawing.Color.White
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UltraGroupBox1.Appearance = Appearance1
        Me.UltraGroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox1.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedRaisedInner
        Me.UltraGroupBox1.Controls.Add(Me.lblDescription)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel1)
        Me.UltraGroupBox1.Controls.Add(Me.lblProductCode)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel4)
        Me.UltraGroupBox1.Controls.Add(Me.cmdSetPageLayout)
        Me.UltraGroupBox1.Controls.Add(Me.cmdSetCardBackground)
        Me.UltraGroupBox1.Controls.Add(Me.cmdClearCardBackground)
        Me.UltraGroupBox1.Controls.Add(Me.pbxCardBackground)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(304, 200)
        Me.UltraGroupBox1.SupportThemes = False
        Me.UltraGroupBox1.TabIndex = 0
        '
        'lblDescription
        '
        Appearance2.TextHAlign = Infragistics.Win.HAlign.Left
        Appearance2.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.lblDescription.Appearance = Appearance2
        Me.lblDescription.BackColor = System.Drawing.Color.Transparent
        Me.lblDescription.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescription.Location = New System.Drawing.Point(104, 56)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(184, 56)
        Me.lblDescription.TabIndex = 40
        '
        'UltraLabel1
        '
        Appearance3.TextHAlign = Infragistics.Win.HAlign.Right
        Appearance3.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel1.Appearance = Appearance3
        Me.UltraLabel1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(16, 72)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(80, 23)
        Me.UltraLabel1.TabIndex = 39
        Me.UltraLabel1.Text = "Description"
        '
        'lblProductCode
        '
        Appearance4.TextHAlign = Infragistics.Win.HAlign.Left
        Appearance4.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.lblProductCode.Appearance = Appearance4
        Me.lblProductCode.BackColor = System.Drawing.Color.Transparent
        Me.lblProductCode.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductCode.Location = New System.Drawing.Point(104, 32)
        Me.lblProductCode.Name = "lblProductCode"
        Me.lblProductCode.Size = New System.Drawing.Size(184, 23)
        Me.lblProductCode.TabIndex = 38
        '
        'UltraLabel4
        '
        Appearance5.TextHAlign = Infragistics.Win.HAlign.Right
        Appearance5.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel4.Appearance = Appearance5
        Me.UltraLabel4.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel4.Location = New System.Drawing.Point(16, 32)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(80, 23)
        Me.UltraLabel4.TabIndex = 8
        Me.UltraLabel4.Text = "Product Code"
        '
        'cmdSetPageLayout
        '
        Appearance6.AlphaLevel = CType(255, Short)
        Appearance6.FontData.Name = "Trebuchet MS"
        Me.cmdSetPageLayout.Appearance = Appearance6
        Me.cmdSetPageLayout.Location = New System.Drawing.Point(8, 8)
        Me.cmdSetPageLayout.Name = "cmdSetPageLayout"
        Me.cmdSetPageLayout.Size = New System.Drawing.Size(288, 23)
        Me.cmdSetPageLayout.TabIndex = 4
        Me.cmdSetPageLayout.Text = "Change Card Layout"
        '
        'cmdSetCardBackground
        '
        Appearance7.AlphaLevel = CType(255, Short)
        Appearance7.FontData.Name = "Trebuchet MS"
        Me.cmdSetCardBackground.Appearance = Appearance7
        Me.cmdSetCardBackground.Location = New System.Drawing.Point(144, 120)
        Me.cmdSetCardBackground.Name = "cmdSetCardBackground"
        Me.cmdSetCardBackground.Size = New System.Drawing.Size(152, 23)
        Me.cmdSetCardBackground.TabIndex = 3
        Me.cmdSetCardBackground.Text = "Set Card Background"
        '
        'cmdClearCardBackground
        '
        Appearance8.AlphaLevel = CType(255, Short)
        Appearance8.FontData.Name = "Trebuchet MS"
        Me.cmdClearCardBackground.Appearance = Appearance8
        Me.cmdClearCardBackground.Location = New System.Drawing.Point(144, 168)
        Me.cmdClearCardBackground.Name = "cmdClearCardBackground"
        Me.cmdClearCardBackground.Size = New System.Drawing.Size(152, 23)
        Me.cmdClearCardBackground.TabIndex = 2
        Me.cmdClearCardBackground.Text = "No Background Image"
        '
        'pbxCardBackground
        '
        Me.pbxCardBackground.BorderShadowColor = System.Drawing.Color.Empty
        Me.pbxCardBackground.Image = CType(resources.GetObject("pbxCardBackground.Image"), Object)
        Me.pbxCardBackground.Location = New System.Drawing.Point(16, 128)
        Me.pbxCardBackground.Name = "pbxCardBackground"
        Me.pbxCardBackground.Size = New System.Drawing.Size(105, 60)
        Me.pbxCardBackground.TabIndex = 1
        '
        'CardPropertiesControl
        '
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.Controls.Add(Me.UltraGroupBox1)
        Me.Name = "CardPropertiesControl"
        Me.Size = New System.Drawing.Size(304, 200)
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
