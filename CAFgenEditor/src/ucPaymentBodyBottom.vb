' A WinForms user control for the bottom of a payment body, showing the net amount, the amount in
' words and a currency label through Friend properties that write straight into child controls.
' LoadTheme switches backgrounds and the words font between an issued look and a palette-driven
' look. WeAreStagePayment reveals two sales-tax notes, and setting is2016 restyles fonts. The
' members share no state beyond the child controls.
Imports System.Windows.Forms


Public Class ucPaymentBodyBottom

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "Public Properties"
    ''' <summary>
    ''' Reads and writes the text box directly, so the getter returns whatever text is shown, not a
    ''' parsed number.
    ''' </summary>
    Friend Property NetAmount() As String
        Get
            NetAmount = Me.txtFldNetAmount.Text
        End Get
        Set(ByVal Value As String)
            Me.txtFldNetAmount.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' The caller supplies the wording; nothing here converts the net amount into words.
    ''' </summary>
    Friend WriteOnly Property AmountInWords() As String
        Set(ByVal Value As String)
            Me.txtNetAmountInWords.Text = Value
        End Set
    End Property

    Friend WriteOnly Property CurrencyValue1() As String
        Set(ByVal Value As String)
            Me.lblPoundBodyBottom1.Text = Value
        End Set
    End Property
#End Region

#Region "Public Methods"
    ''' <summary>
    ''' When issued is True, backgrounds are white and the words are underlined. When it is False,
    ''' the blue background comes from objCP, which only this branch reads.
    ''' </summary>
    Friend Sub LoadTheme(ByVal issued As Boolean, ByVal objCP As SynoNia.ColourPalette)

        If issued Then

            txtNetAmountInWords.BackColor = Color.White
            txtNetAmountInWords.Font = New Font("Arial", 10, FontStyle.Underline, GraphicsUnit.Point, CType(0, Byte))
            txtFldNetAmount.BackColor = Color.White

            txtNetAmountInWords.BackColor = Color.White


        Else

            txtFldNetAmount.BackColor = objCP.BlueBackground
            txtNetAmountInWords.Font = New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            txtNetAmountInWords.BackColor = objCP.BlueBackground

        End If

    End Sub

#End Region

    Private Sub pnlLeft_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlLeft.Paint

    End Sub

    ''' <summary>
    ''' Shows the two notes with fixed text, and resizes and repositions them so they fit.
    ''' </summary>
    Public Sub WeAreStagePayment()
        TextBox19.Visible = True
        TextBox19.Text = "All amounts are exclusive of VAT or other relevant sales tax."
        TextBox19.Size = New Size(136, 29)
        Label6.Visible = True
        Label6.Text = "The employer shall in addition pay the amount of relevant sales tax properly chargeable."
        Label6.Location = New Point(0, 85)
    End Sub

    ''' <summary>
    ''' The assigned value is never read, so setting True or False applies the same fonts.
    ''' </summary>
    Public WriteOnly Property is2016() As Boolean
        Set(ByVal value As Boolean)
            lblNetAmount.Font = New Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            TextBox9.Font = New Font("Arial", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            TextBox1.Font = New Font("Arial", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            TextBox12.Font = New Font("Arial", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            txtAmountDue.Font = New Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            TextBox19.Font = New Font("Roboto Cn", 7.5, FontStyle.Italic, GraphicsUnit.Point, CType(0, Byte))
            Label6.Font = New Font("Roboto Cn", 7.5, FontStyle.Italic, GraphicsUnit.Point, CType(0, Byte))
            lblInWords.Font = New Font("Arial", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        End Set
    End Property
End Class
