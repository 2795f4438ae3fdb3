''' <summary>
''' ShowDialog returns OK from Send or Enter, Cancel from Cancel.
''' </summary>
Public Class UnhandledErrorDialog

#Region "Constructor"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

End Class
