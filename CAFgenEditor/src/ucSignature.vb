''' <summary>
''' A fixed signature line for the issuer, with no data or events.
''' </summary>
Public Class ucSignature

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

End Class
