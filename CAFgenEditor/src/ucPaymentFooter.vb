''' <summary>
''' Footer showing the VAT rate, VAT amount, VAT-plus-net total and two currency labels, all set by
''' the host through write-only properties; LoadTheme then colours the amount boxes by issued state.
''' </summary>
Public Class ucPaymentFooter
	Inherits System.Windows.Forms.UserControl

	<CLSCompliant(False)> _
	Public Sub New()
		InitializeComponent()
		' Runs after the designer setup, so its white background replaces any colour the designer
		' assigned.
		InitialiseCustom()
	End Sub

	Private Sub InitialiseCustom()
        Dim objCP As SynoNia.ColourPalette = New SynoNia.ColourPalette

		Me.BackColor = Color.White

	End Sub

	Friend WriteOnly Property VAT() As Decimal
		Set(ByVal value As Decimal)
			' The same rate appears in two text boxes; CStr formats it using the current culture.
			txtFldVAT.Text = CStr(value)
			txtFldVAT2.Text = CStr(value)
		End Set
	End Property

	Friend WriteOnly Property VATAmount() As String
		Set(ByVal value As String)
			txtFldVATAmout.Text = value
		End Set
	End Property

	Friend WriteOnly Property VATPlusNetAmount() As String
		Set(ByVal value As String)
			txtFldVATPlusNetAmount.Text = value
		End Set
	End Property

	Friend WriteOnly Property CurrencyValue1() As String
		Set(ByVal value As String)
			lblPoundFooter1.Text = value
		End Set
	End Property

	Friend WriteOnly Property CurrencyValue2() As String
		Set(ByVal value As String)
			lblPoundFooter2.Text = value
		End Set
	End Property

	Public Sub LoadTheme(ByVal issued As Boolean, ByVal objCP As SynoNia.ColourPalette)

		' Issued documents get white amount boxes, otherwise the palette's blue background; the
		' control itself stays white either way.
		If issued = True Then
			txtFldVATAmout.BackColor = Color.White
			txtFldVATPlusNetAmount.BackColor = Color.White
			Me.BackColor = Color.White
		Else
			txtFldVATAmout.BackColor = objCP.BlueBackground
			txtFldVATPlusNetAmount.BackColor = objCP.BlueBackground
			Me.BackColor = Color.White
		End If
	End Sub

End Class
