Imports SynoNia.ColourPalette
Imports CAFgenConsts.modPublicValues
Imports CAFgenEditor
Imports CaltaDor
Imports Altova.Types

Public Class frmAmendFields

    ' This form is to be loaded when a job already has issued contract admin forms ... but some 
    ' Fields exist in CAFgen (which maybe weren't locked in CAFgen), so we take them and give 
    ' the user the opportunity to change them before they're locked.  NOTE: there are anomalies
    ' anomalies in locking in CAFgen ... but NBS is my preferred option to use in preference
    ' to CAFgen.  This form needs to hook into all key input fields on the '98 over 5M and 2005
    ' 
    Private m_objContract As ContractType

    ' So basically we're going to show in this form:
    ' Job Details panel
    '       - Advance Payment
    '       - Full Retention
    '       - Half Retention
    '       - Contract Dated
    ' NSC panel
    '       - Adv. Payment per NSC
    ' Sectional Panel requires some thought about what might have been
    ' changed in CAFgen.


    '##ModelId=3C2256D901E2
    Private m_StrJobTitle As String

    '##ModelId=3A263BD60290
    <CLSCompliant(False)> _
        Public Sub New(ByVal objContract As ContractType)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call
        InitializeCustom(objContract)

    End Sub

    '##ModelId=3C2256D901E6
    Private Sub InitializeCustom(ByVal objContract As ContractType)

        m_objContract = objContract
        ' Without works there is no company name, and the job title is left unset.
        If m_objContract.HasWorks Then
            m_StrJobTitle = m_objContract.GetWorks.GetCompanyName.ToString
        End If

    End Sub

    '##ModelId=3C2256D901E5
    Private Sub loadTheme()

        BackColor = GlobalPallette.CAF_Gray1

        pnlJobDets.BackColor = Color.White
        pnlNSC.BackColor = Color.White
        pnlSectional.BackColor = Color.White

        cmdOK.BackColor = GlobalPallette.ButtonColour
        cmdCancel.BackColor = GlobalPallette.ButtonColour

    End Sub

    '##ModelId=3C2256D901E4
    Private Sub SetupJobDetsPanel()
        ' All three panels share the same location and size, so BringToFront decides which one
        ' shows. The white label marks the active tab.
        pnlJobDets.BringToFront()
        lblJobDets.BackColor = Color.White
        lblNSC.BackColor = GlobalPallette.ButtonColour
        lblSections.BackColor = GlobalPallette.ButtonColour
    End Sub

    '##ModelId=3C2256D901D8
    Private Sub SetupNSCPanel()
        pnlNSC.BringToFront()
        lblJobDets.BackColor = GlobalPallette.BlueBackground
        lblNSC.BackColor = Color.White
        lblSections.BackColor = GlobalPallette.BlueBackground
    End Sub

    '##ModelId=3C2256D901D6
    Private Sub SetupSectionsPanel()
        pnlSectional.BringToFront()
        lblJobDets.BackColor = GlobalPallette.BlueBackground
        lblNSC.BackColor = GlobalPallette.BlueBackground
        lblSections.BackColor = Color.White
    End Sub


    '##ModelId=3C2256D901DB
    Private Sub PopulateDetails()

        ' Main contractor Advance Payment
        txtAdvancePayment.Text = FormatValue("0")
        ' A missing advance payment shows as zero. Because ApplyChangesToDOM always adds one,
        ' pressing OK will then write a zero amount.
        If m_objContract.GetContractConditions.HasMainContractorAdvancePayment Then
            txtAdvancePayment.Text = FormatValue(CType(m_objContract.GetContractConditions.GetMainContractorAdvancePayment.GetAmount.ToString, Decimal))
        End If

        txtFullRet.Text = FormatValue("0")
        If m_objContract.GetContractConditions.HasFullRetentionPercentage Then
            txtFullRet.Text = FormatValue(CType(m_objContract.GetContractConditions.GetFullRetentionPercentage.ToString, Decimal))
        End If

        ' Retention post practical completion
        txtHalfRet.Text = FormatValue("0")
        If m_objContract.GetContractConditions.HasHalfRetention Then
            txtHalfRet.Text = FormatValue(CType(m_objContract.GetContractConditions.GetHalfRetention.ToString, Decimal))
        End If

        ' Nominated Subcontract Control(s)
        ' Create the same number of NSC Amend field usercontrols as there are NSCs on the form.  
        ' They simply need Advance Payment, and started / completion dates to be filled out.
        Dim clsNSC As ucNSCAmendFields
        Dim i As Integer

        ' Clearing first means calling this again rebuilds the list instead of stacking duplicate
        ' controls.
        pnlNSCControls.Controls.Clear()
        For i = 0 To m_objContract.GetNominatedSubContractCount - 1
            clsNSC = New ucNSCAmendFields(m_objContract, m_objContract.GetNominatedSubContractAt(i), GlobalPallette)
            ' The controls are stacked one below another by their height; with a height of 40, the
            ' third control (i = 2) sits at Top = 80.
            clsNSC.Top = i * clsNSC.Height
            AddHandler clsNSC.Dirty, AddressOf MakeDirty
            pnlNSCControls.Controls.Add(clsNSC)
        Next

    End Sub

    '##ModelId=3C2256D901B5
    Private Sub Datepicked(ByVal sender As Object)
        MakeDirty()
    End Sub

    '##ModelId=3C2256D901B4
    Private Sub MakeDirty()

    End Sub

    '##ModelId=3C2256D901A7
    Private Sub ApplyChangesToDOM()

        ' Makes changes to the DOM to reflect what's been selected.  We will not handle checking
        ' for dirtyness etc, in here ... that is handled when the form is saved and dirtiness flags 
        ' were set by the load handlers.
        Try

            ' Main Contractor's Advance Payment
            Dim clsM As New MonetaryValueType
            ' The box text is parsed here as a decimal, so it has to stay numeric. The LostFocus
            ' handler puts a formatted value back in place of anything that isn't.
            clsM.AddAmount(New Altova.Types.SchemaDecimal(txtAdvancePayment.Text))
            Dim clsFullRet As New FullRetentionPercentageType(txtFullRet.Text)
            Dim clsHalfRet As New HalfRetentionType(txtHalfRet.Text)

            If m_objContract.GetContractConditions.HasMainContractorAdvancePayment Then
                ' The old element is removed before a new one is added, so the contract keeps a
                ' single advance payment. The amount is rewritten on every OK, even when it is
                ' unchanged or zero.
                m_objContract.GetContractConditions.RemoveMainContractorAdvancePayment()
            End If

            m_objContract.GetContractConditions.AddMainContractorAdvancePayment(clsM)

            If m_objContract.GetContractConditions.HasFullRetentionPercentage Then _
                m_objContract.GetContractConditions.RemoveFullRetentionPercentage()
            m_objContract.GetContractConditions.AddFullRetentionPercentage(clsFullRet)

            If m_objContract.GetContractConditions.HasHalfRetention Then _
                m_objContract.GetContractConditions.RemoveHalfRetention()
            m_objContract.GetContractConditions.AddHalfRetention(clsHalfRet)

            ' Nominated Subcontractors.  Advance Payments.
            Dim clsNSC As ucNSCAmendFields
            Dim i As Integer

            ' Control i is paired with nominated subcontract i by index, so pnlNSCControls must
            ' hold only ucNSCAmendFields controls, in the order PopulateDetails added them.
            For i = 0 To pnlNSCControls.Controls.Count - 1

                clsNSC = CType(pnlNSCControls.Controls(i), ucNSCAmendFields)

                ' Only a numeric entry above zero replaces a subcontractor's advance payment. A
                ' zero, blank or non-numeric entry leaves whatever the contract already holds.
                If IsNumeric(clsNSC.txtAdvancePayment.Text) AndAlso CType(clsNSC.txtAdvancePayment.Text, Decimal) > 0 Then

                    clsM = New MonetaryValueType
                    clsM.AddAmount(New Altova.Types.SchemaDecimal(clsNSC.txtAdvancePayment.Text))

                    If m_objContract.HasNominatedSubContract Then
                        If m_objContract.GetNominatedSubContractAt(i).HasNSCAdvancePayment Then
                            m_objContract.GetNominatedSubContractAt(i).RemoveNSCAdvancePayment()
                        End If
                    End If

                    m_objContract.GetNominatedSubContractAt(i).AddNSCAdvancePayment(clsM)

                End If

            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message, CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK)
            Me.DialogResult = DialogResult.None
        End Try

    End Sub

    '##ModelId=3C2256D90185
    Private Sub DoGreyOuts()

        ' Greys out controls on the form to prevent data from being entered that shouldn't be.  Simples

        If IsContractMW80(m_objContract) = True Or IsContractMW98(m_objContract) = True Then

            ' The disabled box still holds the value loaded by PopulateDetails, and
            ' ApplyChangesToDOM still writes that value back.
            txtAdvancePayment.Enabled = False

        End If

    End Sub

    '##ModelId=3C2256D9010C
    Private Sub cmdContractDated_ButtonClicked(ByVal sender As SynoNia.CAFgen_Button) Handles cmdContractDated.ButtonClicked

        Dim clsPick As New ucPickerList(GlobalPallette, sender, ucPickerList.LType.DatePicker, True, Nothing, True)
        clsPick.AutoSizeHeight(10)
        clsPick.ShowPickList(pnlMain, clsPick, sender, ucPickerList.ButtonAnchor.TopRight)
        AddHandler clsPick.DatePicked, AddressOf Datepicked

    End Sub

    '##ModelId=3C2256D900FB
    Private Sub frmOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        loadTheme()

        Call DoGreyOuts()

        SetupJobDetsPanel()

        Text = "Amend Locked Fields"
        ' If the contract has no works, m_StrJobTitle is Nothing here and the blurb shows an empty
        ' pair of quotes.
        lblBlurb.Text = "The Job '" & m_StrJobTitle & "' has issued contract administration forms. This means that certain fields will be locked within " & CAFgenConsts.modPublicValues.ProductName & ", that may not have been locked in CAFgen." & vbNewLine & vbNewLine & "Below you have the opportunity to change these fields. Please note that these changes will not affect previously issued forms on this job, only draft forms." & vbNewLine & vbNewLine & "Clicking OK will accept these changes and lock these fields permanently." & vbNewLine & vbNewLine & "Clicking Cancel will discard any changes and lock these fields permanently."

        ' The boxes are filled only after the theme and grey-outs are applied, so every one starts
        ' with a formatted value before the user can edit it.
        PopulateDetails()

    End Sub

    '##ModelId=3C2256D900FA
    Private Sub lblJobDets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblJobDets.Click
        SetupJobDetsPanel()
    End Sub

    '##ModelId=3C2256D900EB
    Private Sub lblNSC_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblNSC.Click
        SetupNSCPanel()
    End Sub

    '##ModelId=3C2256D900E9
    Private Sub lblSections_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSections.Click
        SetupSectionsPanel()
    End Sub

    '##ModelId=3C2256D900E8
    Private Sub pnlJobDets_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlJobDets.Paint
        CreateTabEffect(pnlJobDets, lblJobDets)
    End Sub

    '##ModelId=3C2256D900DA
    Private Sub pnlNSC_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlNSC.Paint
        CreateTabEffect(pnlNSC, lblNSC)
    End Sub

    '##ModelId=3C2256D900D9
    Private Sub pnlSectional_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlSectional.Paint
        CreateTabEffect(pnlSectional, lblSections)
    End Sub

    '##ModelId=3C2256D900D8
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' The designer gives cmdOK a DialogResult of OK, so the form closes once this handler
        ' returns, unless ApplyChangesToDOM fails. Cancel never calls ApplyChangesToDOM, so the
        ' contract is left untouched.
        ApplyChangesToDOM()
    End Sub

    '##ModelId=3C2256D900CB
    Private Sub txtAdvancePayment_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAdvancePayment.LostFocus, txtFullRet.LostFocus, txtHalfRet.LostFocus

        ' One handler serves all three boxes, and sender is late bound to reach Text and
        ' BackColor. A non-numeric entry is reset to zero and marked with the validation colour.
        If IsNumeric(sender.Text) = False Then
            MessageBox.Show("Please enter a numeric value", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK)
            sender.Text = FormatValue("0.00")
            sender.backcolor = GlobalPallette.ValidationError
            Exit Sub
        End If

        ' This implicit string-to-Decimal conversion relies on the IsNumeric check above.
        Dim dcVal As Decimal = sender.text
        sender.text = FormatValue(dcVal)
        sender.backcolor = Color.White

    End Sub

End Class
