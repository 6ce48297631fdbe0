' User control that shows interim payment details and passes user actions up to its parent. Most
' values are pushed in through write-only properties, while button clicks and edits go out only as
' the ShowList and Dirty events.
Imports SynoNia


Public Class ucNSCBody

    Friend Event ShowList(ByVal button As CAFgen_Button)
    Friend Event Dirty()


#Region "Sub properties to return to parent object"

    ''' <summary>
    ''' Write-only, so the parent can fill the text box but must track the value itself.
    ''' </summary>
    Friend WriteOnly Property NSCInterimPayment() As String
        Set(ByVal value As String)
            txtFldInterimPayment.Text = value
        End Set
    End Property

    Friend Property NSCInterimCertificateNo() As String
        Get
            Return lblFldInterimCertNo.Text
        End Get
        Set(ByVal value As String)
            lblFldInterimCertNo.Text = value
        End Set
    End Property

    Friend WriteOnly Property NSCDated() As String
        Set(ByVal value As String)
            lblFldDate.Text = value
        End Set
    End Property

    ''' <summary>
    ''' The caption of txtFldIsInterim can be both set and read back.
    ''' </summary>
    Friend Property NSCInterimListItem() As String
        Get
            Return txtFldIsInterim.Caption
        End Get
        Set(ByVal value As String)
            txtFldIsInterim.Caption = value
        End Set
    End Property

    ''' <summary>
    ''' Property for the "£" symbol prefix.
    ''' </summary>
    Friend WriteOnly Property CurrencyValue1() As String
        Set(ByVal value As String)
            lblPoundPanel1.Text = value
        End Set
    End Property
#End Region


    Friend Sub LoadTheme(ByVal isIssued As Boolean, Optional ByVal objCP As ColourPalette = Nothing)

        ' A missing palette is replaced with a new ColourPalette, so objCP is never Nothing after
        ' this line.
        If objCP Is Nothing Then objCP = New ColourPalette

        txtFldIsInterim.Issued = isIssued

    End Sub


#Region "Private Event Wrappers"

    Private Sub txtFldIsInterim_Click(ByVal button As CAFgen_Button) Handles txtFldIsInterim.ButtonClicked
        ' Forwards the clicked button unchanged, leaving the parent to decide which list to show.
        RaiseEvent ShowList(button)
    End Sub

#End Region

#Region "AnyEditableControl_TextChanged"
    Private Sub AnyEditableControl_TextChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs)
        ' Raised for any sender, so the parent learns only that something changed, not what.
        RaiseEvent Dirty()
    End Sub
#End Region

End Class
