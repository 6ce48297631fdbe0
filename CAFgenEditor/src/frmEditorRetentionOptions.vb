' A retention-options dialog offers a manual retention amount or one calculated from constructor
' inputs, and reports the choice through SetRetentionAmount when OK is clicked. Each constructor
' sets an upper bound that the manual box is validated against when it loses focus. LoadTheme is
' meant to follow construction: for an issued contract it locks the choice controls and hides
' Cancel, and it sets the currency labels from the contract. For an issued contract OK raises no
' event, so the caller's amount stays unchanged.
Option Explicit On

Imports System.Runtime.InteropServices

Public Class frmEditorRetentionOptions

    '!--- Private instance variable relating to the Contract object model document ---!
    Private m_objContract As CaltaDor.ContractType
    Private m_bIsIssued As Boolean
    ''' <summary>
    ''' Upper limit for the manual entry, set differently by each constructor.
    ''' </summary>
    Private m_decTotalSubjectedRetention As Decimal

    ''' <summary>
    ''' Raised only from OK, and only when the contract is not issued.
    ''' </summary>
    Public Event SetRetentionAmount(ByVal isManual As Boolean, ByVal retentionAmount As Decimal)

    <CLSCompliant(False)>
    Public Sub New(ByVal contract As CaltaDor.ContractType)

        m_objContract = contract
        ' The following call is required by the Windows Form Designer.
        InitializeComponent()
        ' With no retention figures supplied, the manual entry is effectively unbounded.
        m_decTotalSubjectedRetention = Decimal.MaxValue

    End Sub

    Private Sub txtCalculated_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCalculated.LostFocus

        If Not modPublicMethods.ValidatePositiveValue(txtCalculated) Then
            txtCalculated.SelectAll()
            txtCalculated.Focus()
        End If

    End Sub

    Private Sub txtManual_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtManual.LostFocus

        ' Unlike the calculated box, the manual box is limited by the subjected-retention total,
        ' e.g. 1500 when full is 1000 and half is 500.
        If Not modPublicMethods.ValidatePositiveValue(txtManual, Me.m_decTotalSubjectedRetention) Then
            txtManual.SelectAll()
            txtManual.Focus()
        End If

    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        If Not m_bIsIssued Then
            If radManual.Checked Then
                ' The amount sent comes from whichever box the selected radio button points to.
                RaiseEvent SetRetentionAmount(True, CDec(txtManual.Text))
            Else
                RaiseEvent SetRetentionAmount(False, CDec(txtCalculated.Text))
            End If
        End If

    End Sub

    <CLSCompliant(False)>
    Public Sub New(ByVal contract As CaltaDor.ContractType, ByVal isIssued As Boolean, ByVal isManual As Boolean, ByVal valueCurrent As Decimal,
                        ByVal fullRetention As Decimal, ByVal halfRetention As Decimal, ByVal fullPercentage As Decimal, halfPercentage As Decimal)

        m_objContract = contract
        ' The following call is required by the Windows Form Designer.
        InitializeComponent()
        m_bIsIssued = isIssued
        radManual.Checked = isManual
        ' The manual amount may not exceed the combined full and half retention.
        m_decTotalSubjectedRetention = fullRetention + halfRetention

        If isManual Then
            txtManual.Text = CAFgenConsts.modPublicValues.FormatValue(valueCurrent)
        End If

        '!--- The value to be displayed in the calculated box is retentionAmount ---!
        Dim decCalculated As Decimal = (fullRetention * (fullPercentage / 100)) +
            halfRetention * (halfPercentage / 100)
        ' Worked example: full 1000 at 5% plus half 500 at 2.5% gives 50 + 12.5 = 62.5.
        txtCalculated.Text = CAFgenConsts.modPublicValues.FormatValue(decCalculated)

    End Sub

    <CLSCompliant(False)>
    Public Sub New(ByVal contract As CaltaDor.ContractType, ByVal isIssued As Boolean, ByVal isManual As Boolean, ByVal valueCurrent As Decimal,
                        ByVal grossValuation As Decimal, ByVal payablePercentage As Single)

        m_objContract = contract
        ' The following call is required by the Windows Form Designer.
        InitializeComponent()
        m_bIsIssued = isIssued
        radManual.Checked = isManual
        ' Here the bound is the gross valuation itself.
        m_decTotalSubjectedRetention = grossValuation

        If isManual Then
            txtManual.Text = CAFgenConsts.modPublicValues.FormatValue(valueCurrent)
        End If

        '!--- The value to be displayed in the calculated box is retentionAmount ---!
        Dim decCalculated As Decimal = grossValuation * CDec(payablePercentage / 100)
        ' The percentage is divided as a Single and then converted to Decimal, e.g. 20000 at 95%
        ' gives 19000.
        txtCalculated.Text = CAFgenConsts.modPublicValues.FormatValue(decCalculated)

    End Sub

    ''' <summary>
    ''' isIssued is passed again here rather than read from m_bIsIssued, so callers should pass the
    ''' same flag given to the constructor.
    ''' </summary>
    Friend Sub LoadTheme(ByVal isIssued As Boolean, Optional ByVal objCP As SynoNia.ColourPalette = Nothing)

        '!---- Initialise form appearance ----!
        If isIssued Then
            radManual.Enabled = False
            radCalculated.Enabled = False
            txtManual.Enabled = False
            btnCancel.Visible = False
        End If

        Me.SetCurrency()

    End Sub

    Private Sub radManual_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radManual.CheckedChanged

        If radManual.Checked Then
            txtManual.Enabled = True
            ' The box is focused and its text selected so that typing replaces the current value
            ' straight away.
            txtManual.Focus()
            txtManual.SelectAll()
        End If

    End Sub

    '!--- Set the form to display the contract currency ---!
    Private Sub SetCurrency()

        ' Both labels show the contract's currency symbol, falling back to the pound sign when the
        ' contract has none.
        If m_objContract.HasCurrency Then
            Me.lblPoundGroup1.Text = CAFgenConsts.modPublicValues.GetCurrencySymbol(m_objContract.GetCurrency.Value)
            Me.lblPoundGroup2.Text = CAFgenConsts.modPublicValues.GetCurrencySymbol(m_objContract.GetCurrency.Value)
        Else
            Me.lblPoundGroup1.Text = "£"
            Me.lblPoundGroup2.Text = "£"
        End If

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

    End Sub

End Class
