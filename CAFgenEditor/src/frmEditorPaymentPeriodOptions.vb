' Dialog for editing the number of days allowed for paying a certificate. The caller sets IsMW,
' then CertificateType, which picks the article used in the prompt and a contract default of 14 or
' 28 days. Shown copies FinalPaymentAmount into the text box, LostFocus resets bad entries to the
' default, and OK asks for confirmation of any change away from both the current value and the
' default before storing the trimmed text for the caller to read.
Option Compare Text

Imports CAFgenConsts

Public Class frmEditorPaymentPeriodOptions

    Private m_defaultContractValue As Integer
    ''' <summary>
    ''' Days held as text; only the setter and the OK handler write it.
    ''' </summary>
    Private m_Value As String
    Private mCertificateType As String
    Private m_IsMW As Boolean

    <CLSCompliant(False)> _
    Public Sub New()
        InitializeComponent()
    End Sub

    Public Property FinalPaymentAmount() As String
        Get
            FinalPaymentAmount = m_Value


        End Get
        Set(ByVal Value As String)
            m_Value = Value
        End Set
    End Property

    Public WriteOnly Property DefaultValueForContract() As Integer
        Set(ByVal Value As Integer)
            m_defaultContractValue = Value
        End Set
    End Property

    Public WriteOnly Property IsMW() As Boolean
        Set(ByVal Value As Boolean)
            m_IsMW = Value
        End Set
    End Property

    Public WriteOnly Property CertificateType() As String
        Set(ByVal value As String)

            ' Reads m_IsMW, so IsMW must be set first, and an empty value makes Substring throw.
            ' For example "Interim" gives "an Interim" and 14 days, while "Final" without MW gives
            ' "a Final" and 28.
            Select Case value.Substring(0, 1).ToUpper
                Case "A", "E", "I", "O", "U"
                    mCertificateType = String.Format("an {0}", value)

                    DefaultValueForContract = 14

                Case Else
                    mCertificateType = String.Format("a {0}", value)

                    If m_IsMW Then
                        'MW do not have final payment
                        DefaultValueForContract = 14
                    Else
                        DefaultValueForContract = 28
                    End If


            End Select
        End Set
    End Property

#Region "Events"

    Private Sub txtPeriodFinalPayment_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPeriodFinalPayment.LostFocus
        ' Allows whole numbers from 0 to 99. An entry such as 12.5 passes the range check because
        ' Int truncates it to 12, then fails the decimal check below and is reset. A range reset
        ' writes the default, which has no dot, so only one message shows.
        If IsNumeric(sender.text) Then
            If Int(sender.text) < 0 _
            Or Int(sender.text) > 99 _
            Then
                MessageBox.Show("Period of final payment of payment certificates must be a numeric value between 0 and 99.", modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                sender.Text = m_defaultContractValue
            End If

            If sender.text.contains(".") Then
                MessageBox.Show("Period of final payment of payment certificates must be a numeric value without decimals.", modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                sender.Text = m_defaultContractValue
            End If
        Else
            sender.Text = _FormatValue(m_defaultContractValue)
            MessageBox.Show("Please enter a numeric value.", modPublicValues.ProductName, MessageBoxButtons.OK)
        End If
    End Sub

    ''' <summary>
    ''' Formats with no decimal places, so 14 becomes "14".
    ''' </summary>
    Private Function _FormatValue(ByVal value As Decimal) As String

        Return Format(value, "#0")

    End Function

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        'It is useless to display the following message box if the text does not change.
        If m_Value <> Me.txtPeriodFinalPayment.Text.Trim _
            AndAlso Me.txtPeriodFinalPayment.Text.Trim <> m_defaultContractValue.ToString Then
            ' Under Option Compare Text these comparisons ignore case. With m_Value "28", a
            ' default of 28 and "30" typed, the prompt appears, and Cancel puts "28" back so
            ' m_Value stays 28.
            If MessageBox.Show(String.Format( _
                                 "The contract states that the time period for payment of {0} is {1} days from the due date.{2}{2}This value should therefore only be amended if the contract conditions have been amended with the consent of both parties.", _
                                 mCertificateType, m_defaultContractValue, Environment.NewLine), _
                                 modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) _
            <> Windows.Forms.DialogResult.OK Then
                Me.txtPeriodFinalPayment.Text = m_defaultContractValue
            End If
        End If

        m_Value = Me.txtPeriodFinalPayment.Text.Trim

    End Sub

    ''' <summary>
    ''' Since only OK writes m_Value, FinalPaymentAmount still returns the caller's value after
    ''' Cancel.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        'This routine seems to have no function.
    End Sub

    Private Sub frmEditorPaymentPeriodOptions_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The value must be set before the form is shown, because it is copied here only once.
        Me.txtPeriodFinalPayment.Text = m_Value
        Me.txtPeriodFinalPayment.Focus()
    End Sub

#End Region


End Class
