Partial Class AboutForm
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

    Friend WithEvents llbBRITEREXSoftware As System.Windows.Forms.LinkLabel
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblVersion As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents cmdDone As Infragistics.Win.Misc.UltraButton
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(AboutForm))
        Me.llbBRITEREXSoftware = New System.Windows.Forms.LinkLabel
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.lblVersion = New Infragistics.Win.Misc.UltraLabel
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.cmdDone = New Infragistics.Win.Misc.UltraButton
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'llbBRITEREXSoftware
        '
        Me.llbBRITEREXSoftware.BackColor = System.Drawing.Color.Transparent
        Me.llbBRITEREXSoftware.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.llbBRITEREXSoftware.Location = New System.Drawing.Point(0, 80)
        Me.llbBRITEREXSoftware.Name = "llbBRITEREXSoftware"
        Me.llbBRITEREXSoftware.Size = New System.Drawing.Size(248, 23)
        Me.llbBRITEREXSoftware.TabIndex = 5
        Me.llbBRITEREXSoftware.TabStop = True
        Me.llbBRITEREXSoftware.Text = "http://www.cardcreator.example"
        Me.llbBRITEREXSoftware.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UltraLabel1
        '
        Appearance1.TextHAlign = Infragistics.Win.HAlign.Center
        Appearance1.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel1.Appearance = Appearance1
        Me.UltraLabel1.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.UltraLabel1.Location = New System.Drawing.Point(0, 8)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(248, 23)
        Me.UltraLabel1.TabIndex = 6
        Me.UltraLabel1.Text = "BRITEREX Business Card Creator"
        '
        'lblVersion
        '
        Appearance2.TextHAlign = Infragistics.Win.HAlign.Center
        Appearance2.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.lblVersion.Appearance = Appearance2
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.lblVersion.Location = New System.Drawing.Point(8, 32)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(240, 23)
        Me.lblVersion.TabIndex = 7
        '
        'UltraGroupBox1
        '
        Appearance3.BackColor = System.Drawing.Color.White
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UltraGroupBox1.Appearance = Appearance3
        Me.UltraGroupBox1.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.SoftEtched
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel1)
        Me.UltraGroupBox1.Controls.Add(Me.lblVersion)
        Me.UltraGroupBox1.Controls.Add(Me.llbBRITEREXSoftware)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(248, 110)
        Me.UltraGroupBox1.SupportThemes = False
        Me.UltraGroupBox1.TabIndex = 8
        '
        'cmdDone
        '
        Me.cmdDone.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdDone.Location = New System.Drawing.Point(8, 120)
        Me.cmdDone.Name = "cmdDone"
        Me.cmdDone.Size = New System.Drawing.Size(248, 23)
        Me.cmdDone.TabIndex = 9
        Me.cmdDone.Text = "Done"
        '
        'AboutForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(264, 150)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdDone)
        Me.Controls.Add(Me.UltraGroupBox1)
        Me.Name = "AboutForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About BRITEREX Business Card Creator"
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
