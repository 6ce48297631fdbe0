''' <summary>
''' Shows the NSC name and address and passes header activity up to the owning form as events: a
''' button click on the name field becomes ShowNSCList, and edited text becomes Dirty. LoadTheme
''' sets whether the draft label shows and the name field's Issued state.
''' </summary>
Public Class ucNSCHeader

	Friend Event ShowNSCList(ByVal button As SynoNia.CAFgen_Button)
	Friend Event Dirty()

	Friend Property NSCName() As String
		Get
			Return lblFldNSC.Caption
		End Get
		Set(ByVal Value As String)
			lblFldNSC.Elipses = False
			lblFldNSC.Caption = Value
		End Set
	End Property

	Friend WriteOnly Property NSCAddress() As String
		Set(ByVal Value As String)
			lblFldNSCAddress.Text = Value
		End Set
	End Property

	Friend Sub LoadTheme(ByVal isIssued As Boolean, Optional ByVal objCP As SynoNia.ColourPalette = Nothing, Optional ByVal isShowArrow As Boolean = False, Optional ByVal isForceHideDraft As Boolean = False)
		' A caller that passes no palette gets a new default one.
		If objCP Is Nothing Then
			objCP = New SynoNia.ColourPalette
		End If


		If isIssued = False Then
			lblDraft.Visible = True
			lblDraft.ForeColor = objCP.CAF_Gray4
			' For a draft, Issued is the inverse of isShowArrow, so isShowArrow True gives Issued
			' False.
			If isShowArrow = True Then
				lblFldNSC.Issued = False
			Else
				lblFldNSC.Issued = True
			End If
		Else
			lblFldNSC.Issued = isIssued
			lblDraft.Visible = False
		End If


		' This must stay after the block above, because it overrides any draft visibility set
		' there.
		If isForceHideDraft = True Then
			lblDraft.Visible = False
		End If
	End Sub

	Private Sub button_Click(ByVal button As SynoNia.CAFgen_Button) Handles lblFldNSC.ButtonClicked
		RaiseEvent ShowNSCList(button)
	End Sub

	Private Sub AnyEditibleText_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
		RaiseEvent Dirty()
	End Sub
End Class
