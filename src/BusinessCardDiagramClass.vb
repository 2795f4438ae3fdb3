''' <summary>
''' The diagram control of the card designer. Its Model is a BusinessCardModelClass, so the card's
''' page layout is saved and loaded with the card.
''' </summary>
Public Class BusinessCardDiagramClass
	Inherits Syncfusion.Windows.Forms.Diagram.Controls.Diagram

	Public Sub New()
		MyBase.New()

		Me.Model = New BusinessCardModelClass
	End Sub

End Class
