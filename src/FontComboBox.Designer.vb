Partial Class FontComboBox
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents cmbFontNames As System.Windows.Forms.ComboBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmbFontNames = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'cmbFontNames
        '
        Me.cmbFontNames.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmbFontNames.Location = New System.Drawing.Point(0, 0)
        Me.cmbFontNames.Name = "cmbFontNames"
        Me.cmbFontNames.Size = New System.Drawing.Size(376, 21)
        Me.cmbFontNames.TabIndex = 0
        '
        'FontComboBox
        '
        Me.Controls.Add(Me.cmbFontNames)
        Me.Name = "FontComboBox"
        Me.Size = New System.Drawing.Size(376, 24)
        Me.ResumeLayout(False)

    End Sub

End Class
