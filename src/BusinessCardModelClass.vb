Imports Syncfusion.Windows.Forms.Diagram

''' <summary>
''' The card's diagram model. Besides the nodes, styles and background it keeps the card stock the
''' card was designed for (manufacturer and product SKU) and its orientation, so that a saved card
''' reopens on the same page layout.
''' </summary>
<Serializable()> Public Class BusinessCardModelClass
	Inherits Syncfusion.Windows.Forms.Diagram.Model

	Private _manufacturerName As String
	Private _productSKU As String
	Private _orientation As PageLayout.OrientationValue

	Public Sub New()
		MyBase.New()
	End Sub

	Public Property ManufacturerName() As String
		Get
			Return _manufacturerName
		End Get
		Set(ByVal Value As String)
			_manufacturerName = Value
		End Set
	End Property

	Public Property ProductSKU() As String
		Get
			Return _productSKU
		End Get
		Set(ByVal Value As String)
			_productSKU = Value
		End Set
	End Property

	Public Property Orientation() As PageLayout.OrientationValue
		Get
			Return _orientation
		End Get
		Set(ByVal Value As PageLayout.OrientationValue)
			_orientation = Value
		End Set
	End Property

End Class
