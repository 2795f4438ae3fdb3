''' <summary>
''' The evaluation notice shown modally at start-up, before the Business Card Wizard. It only
''' informs: the one button closes it.
''' </summary>
Public Class BuyNowDialog

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

End Class
