Imports Microsoft.Win32
Imports Infragistics.Win.Misc
Public Class AboutForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub AboutForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim ver As System.Version = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version
        Me.lblVersion.Text = ver.ToString()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llbBRITEREXSoftware.LinkClicked
        ' The designer's link text repeats this address, so update both together.
        System.Diagnostics.Process.Start("xdg-open", "http://www.cardcreator.example")
    End Sub


End Class
