' A user control that shows and edits one nominated sub-contract (NSCType) of a contract. The
' constructor stores the project store, contract, sub-contract and palette, then fills the text
' boxes, date pickers and contractor combo, computes the certified amount, applies the theme and
' sets the currency labels. Edits only raise Dirty (and ContractorChanged for the combo); nothing
' is written to the sub-contract until the host calls ApplyChangesToDOM. The chosen contractor
' lives in the combo's Tag, which is both what gets saved and what RefreshContractor reselects
' after refilling the list. A date picker whose CustomFormat is a single space is treated as
' holding no date.
Option Compare Text
Imports SynoNia
Imports CaltaDor
Imports CAFgenConsts
Imports CAFgenConsts.modPublicValues
Imports Altova.Types
Imports CAFProjectStore
Imports CAFProjectStore.ProjectStore
Imports DataListView
Imports System.Threading
Imports System.Security.Cryptography
Imports VistaStyle
<Global.System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> Public Class ucNomSubContract
    Inherits UserControl
#Region "Declarations"
    ''' <summary>
    ''' Raised through MakeDirty whenever the works text, a monetary box, a date picker or the
    ''' contractor selection changes.
    ''' </summary>
    Public Event Dirty()
    ''' <summary>
    ''' Passes this instance so a listener holding several of these controls can tell which one
    ''' asked to be removed.
    ''' </summary>
    Public Event RemoveMe(ByVal sender As ucNomSubContract)
    ''' <summary>
    ''' Raised after the contractor combo selection changes, before Dirty.
    ''' </summary>
    Public Event ContractorChanged()

    ''' <summary>
    ''' Supplies the company list for the contractor combo and resolves a selected GlobalID back to
    ''' a company object.
    ''' </summary>
    Private m_objProjectStore As ProjectStore

    ''' <summary>
    ''' Parent contract: source of the currency, the issued forms that lock the advance payment, and
    ''' the certified totals.
    ''' </summary>
    Private m_objContract As ContractType
    ''' <summary>
    ''' The sub-contract being edited; ApplyChangesToDOM replaces its elements with the control's
    ''' values.
    ''' </summary>
    Private m_objNomSubContract As NSCType
    Private m_objCP As ColourPalette
    Private m_blnIsDemoORArchive As Boolean
#End Region
#Region "Initialisation & Deconstruction"
    <CLSCompliant(False)> _
    Public Sub New(ByVal ps As ProjectStore, ByVal objContract As ContractType, ByVal objNomSubContract As NSCType, ByVal objCP As ColourPalette, ByVal blnIsDemoOrArchive As Boolean, Optional ByVal currency As String = "")
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        m_blnIsDemoORArchive = blnIsDemoOrArchive
        ' InitializeComponent must run first so the controls that InitializeCustom fills already
        ' exist.
        InitializeCustom(ps, objContract, objNomSubContract, objCP, currency)
    End Sub

    ''' <summary>
    ''' PopulateDetails must run before RefreshContractor, because it puts the stored contractor
    ''' into the combo's Tag, which RefreshContractor then reselects once the list items exist.
    ''' </summary>
    Private Sub InitializeCustom(ByVal ps As ProjectStore, ByVal objContract As ContractType, ByVal objNSC As NSCType, ByVal objCP As ColourPalette, ByVal currency As String)
        m_objProjectStore = ps
        m_objContract = objContract
        m_objNomSubContract = objNSC
        m_objCP = objCP
        PopulateDetails()
        PopulateCurrentStatusPanel()
        RefreshContractor(cmdPickContractor)
        loadTheme(m_objCP)
        ' An empty currency argument means the symbol is taken from the contract instead.
        If currency = "" Then
            SetMonetarySymbols()
        Else
            SetMoney(currency)
        End If
    End Sub
    ''' <summary>
    ''' Disables only contractor picking and flags the remove button as issued; text boxes and date
    ''' pickers stay editable.
    ''' </summary>
    Public Sub Lock()
        cmdPickContractor.Enabled = False
        cmdRemoveThisNSC.Issued = True
    End Sub
    Private Sub MakeDirty()
        RaiseEvent Dirty()
    End Sub
#End Region
#Region "Currency"
    ''' <summary>
    ''' Each numbered property sets one symbol label; CurrencyValue sets all six at once, as
    ''' SetMoney does.
    ''' </summary>
    Friend WriteOnly Property CurrencyValue1() As String
        Set(ByVal value As String)
            lblMonetarySymbol1.Text = value
        End Set
    End Property
    Friend WriteOnly Property CurrencyValue2() As String
        Set(ByVal value As String)
            lblMonetarySymbol2.Text = value
        End Set
    End Property
    Friend WriteOnly Property CurrencyValue3() As String
        Set(ByVal value As String)
            lblMonetarySymbol3.Text = value
        End Set
    End Property
    Friend WriteOnly Property CurrencyValue4() As String
        Set(ByVal value As String)
            lblMonetarySymbol4.Text = value
        End Set
    End Property
    Friend WriteOnly Property CurrencyValue5() As String
        Set(ByVal value As String)
            lblMonetarySymbol5.Text = value
        End Set
    End Property
    Friend WriteOnly Property CurrencyValue6() As String
        Set(ByVal value As String)
            ' Label1 is the sixth monetary symbol label, set alongside lblMonetarySymbol1 to 5
            ' everywhere in this control.
            Label1.Text = value
        End Set
    End Property
    Friend WriteOnly Property CurrencyValue() As String
        Set(ByVal value As String)
            lblMonetarySymbol1.Text = value
            lblMonetarySymbol2.Text = value
            lblMonetarySymbol3.Text = value
            lblMonetarySymbol4.Text = value
            lblMonetarySymbol5.Text = value
            Label1.Text = value
        End Set
    End Property
    ''' <summary>
    ''' Uses the contract's currency symbol when the contract has one, otherwise a fixed pound sign
    ''' on all six labels.
    ''' </summary>
    Private Sub SetMonetarySymbols()
        If m_objContract.HasCurrency Then
            lblMonetarySymbol1.Text = CAFgenConsts.modPublicValues.GetCurrencySymbol(m_objContract.GetCurrency().Value)
            lblMonetarySymbol2.Text = CAFgenConsts.modPublicValues.GetCurrencySymbol(m_objContract.GetCurrency().Value)
            lblMonetarySymbol3.Text = CAFgenConsts.modPublicValues.GetCurrencySymbol(m_objContract.GetCurrency().Value)
            lblMonetarySymbol4.Text = CAFgenConsts.modPublicValues.GetCurrencySymbol(m_objContract.GetCurrency().Value)
            lblMonetarySymbol5.Text = CAFgenConsts.modPublicValues.GetCurrencySymbol(m_objContract.GetCurrency().Value)
            Label1.Text = CAFgenConsts.modPublicValues.GetCurrencySymbol(m_objContract.GetCurrency().Value)
        Else
            lblMonetarySymbol1.Text = "£"
            lblMonetarySymbol2.Text = "£"
            lblMonetarySymbol3.Text = "£"
            lblMonetarySymbol4.Text = "£"
            lblMonetarySymbol5.Text = "£"
            Label1.Text = "£"
        End If
    End Sub
    Private Sub SetMoney(ByVal currency As String)
        lblMonetarySymbol1.Text = currency
        lblMonetarySymbol2.Text = currency
        lblMonetarySymbol3.Text = currency
        lblMonetarySymbol4.Text = currency
        lblMonetarySymbol5.Text = currency
        Label1.Text = currency
    End Sub
#End Region
#Region "Theme (Private)"
    ''' <summary>
    ''' A missing palette is replaced by a new default one, and it is stored in m_objCP because the
    ''' validation handlers read their error colour from there.
    ''' </summary>
    Public Sub loadTheme(Optional ByVal objCP As ColourPalette = Nothing)
        If objCP Is Nothing Then
            objCP = New ColourPalette
        End If
        m_objCP = objCP
        BackColor = Color.White
        pnlMain.BackColor = objCP.CAF_Gray2
        lblFormHeading.ForeColor = Color.Black
        lblTitle.ForeColor = Color.Black
        modPublicValues.DrawBorder(pnlMainInner, m_objCP.CAF_Gray4)

        'Inner Panels
        pnlNSCContractConditions.BackColor = objCP.CAF_Gray1
        lblNSCContractConditionsHeader.ForeColor = Color.Black
        modPublicValues.DrawBorder(pnlNSCContractConditions, m_objCP.CAF_Gray4)

        pnlNSCCurrentStatus.BackColor = objCP.BlueBackground
        lblNominatedSubContractCurrentStatus.ForeColor = Color.Black
        modPublicValues.DrawBorder(pnlNSCCurrentStatus, m_objCP.CAF_Gray4)
    End Sub
#End Region
#Region "New NomSubContract/Sub-Contractor"
    ''' <summary>
    ''' A parsable string is shown in long "dd MMMM yyyy" form; otherwise the picker holds today's
    ''' value but a single-space format renders it blank, the marker that ApplyChangesToDOM and the
    ''' date handler treat as no date.
    ''' </summary>
    Private Sub PopulateDate(ByRef dpTarget As DateTimePicker, ByRef strSource As String)
        With dpTarget
            If IsDate(strSource) Then
                Dim dtDate As Date = Convert.ToDateTime(strSource)
                .Value = dtDate
                .CustomFormat = "dd MMMM yyyy"
            Else
                .Value = Today
                .CustomFormat = " "
            End If
        End With
    End Sub
    Private Sub PopulateDetails()

        If m_objNomSubContract.HasNSCWorks Then
            txtNSCWorks.Text = m_objNomSubContract.GetNSCWorks.ToString
        End If

        ' The reference is copied into the title, the reference label, the header and the remove
        ' caption; only lblNSCReference is read back on save.
        If m_objNomSubContract.HasReference Then
            Dim strReference As String = m_objNomSubContract.GetReference.ToString
            lblTitle.Text = strReference
            lblNSCReference.Text = strReference
            lblNSCRefHeader.Text = strReference
            cmdRemoveThisNSC.Caption = "Remove " & strReference
        End If

        ' The contractor is loaded only if it has a company name; SelectedValue takes its GlobalID
        ' string and Tag keeps the object itself.
        If m_objNomSubContract.HasNominatedSubContractor Then
            If m_objNomSubContract.GetNominatedSubContractor.HasCompanyName Then
                cmdPickContractor.SelectedValue = m_objNomSubContract.GetNominatedSubContractor.GetGlobalID.ToString
                cmdPickContractor.Tag = m_objNomSubContract.GetNominatedSubContractor
            End If
        End If

        ' Monetary boxes default to a formatted zero and are overwritten only when an amount is
        ' stored.
        txtNSCSum.Text = FormatValue(0)
        If m_objNomSubContract.HasNSCSum Then
            If m_objNomSubContract.GetNSCSum.HasAmount Then
                txtNSCSum.Text = FormatValue(m_objNomSubContract.GetNSCSum.GetAmount.value)
            End If
        End If
        txtNSCAdvancePayment.Text = FormatValue(0)
        If m_objNomSubContract.HasNSCAdvancePayment Then
            If m_objNomSubContract.GetNSCAdvancePayment.HasAmount Then
                txtNSCAdvancePayment.Text = FormatValue(m_objNomSubContract.GetNSCAdvancePayment.GetAmount.Value)
            End If
        End If


        ' A missing or unparsable stored date leaves the picker as the designer set it.
        If m_objNomSubContract.HasProgrammedStartDate AndAlso IsDate(m_objNomSubContract.GetProgrammedStartDate.ToString) Then
            PopulateDate(cmdProgrammedStart, m_objNomSubContract.GetProgrammedStartDate.ToString)
        End If
        If m_objNomSubContract.HasActualStartDate AndAlso IsDate(m_objNomSubContract.GetActualStartDate.ToString) Then
            PopulateDate(cmdActualStart, m_objNomSubContract.GetActualStartDate.ToString)
        End If
        If m_objNomSubContract.HasRevisedStartDate AndAlso IsDate(m_objNomSubContract.GetRevisedStartDate.ToString) Then
            PopulateDate(cmdRevisedStart, m_objNomSubContract.GetRevisedStartDate.ToString)
        End If
        If m_objNomSubContract.HasProgrammedCompletion AndAlso IsDate(m_objNomSubContract.GetProgrammedCompletion.ToString) Then
            PopulateDate(cmdProgrammedCompletion, m_objNomSubContract.GetProgrammedCompletion.ToString)
        End If
        If m_objNomSubContract.HasActualCompletion AndAlso IsDate(m_objNomSubContract.GetActualCompletion.ToString) Then
            PopulateDate(cmdActualCompletion, m_objNomSubContract.GetActualCompletion.ToString)
        End If
        If m_objNomSubContract.HasRevisedCompletion AndAlso IsDate(m_objNomSubContract.GetRevisedCompletion.ToString) Then
            PopulateDate(cmdRevisedCompletion, m_objNomSubContract.GetRevisedCompletion.ToString)
        End If
        ' The shared handler is attached only after the values above are set, so loading never
        ' raises Dirty; CloseUp fires whenever the user closes a picker's calendar, even if the
        ' date is unchanged.
        AddHandler cmdActualCompletion.CloseUp, AddressOf cmdActualCompletion_ValueChanged
        AddHandler cmdActualStart.CloseUp, AddressOf cmdActualCompletion_ValueChanged
        AddHandler cmdProgrammedCompletion.CloseUp, AddressOf cmdActualCompletion_ValueChanged
        AddHandler cmdProgrammedStart.CloseUp, AddressOf cmdActualCompletion_ValueChanged
        AddHandler cmdRevisedStart.CloseUp, AddressOf cmdActualCompletion_ValueChanged
        AddHandler cmdRevisedCompletion.CloseUp, AddressOf cmdActualCompletion_ValueChanged
        DoGreyOuts()
    End Sub
    ''' <summary>
    ''' Once the contract has issued forms including at least one final certificate, the advance
    ''' payment can no longer be edited.
    ''' </summary>
    Private Sub DoGreyOuts()
        'If contract has been issued then grey out elements
        If m_objContract.HasIssuedForms Then
            If m_objContract.GetIssuedForms.getDOMNode.ChildNodes.Count > 0 Then
                If m_objContract.GetIssuedForms.GetFinalCertificateCount > 0 Then
                    txtNSCAdvancePayment.Enabled = False
                End If
            End If
        End If
    End Sub

    <CLSCompliant(False)> _
    Public Property NominatedSubContract() As NSCType
        Get
            Return m_objNomSubContract
        End Get
        Set(ByVal value As NSCType)
            m_objNomSubContract = value
        End Set
    End Property
    <CLSCompliant(False)> _
    Public Property DirtyNominatedSubContractor() As ContactType
        Get
            ' Returns the pending contractor held in the combo's Tag, which may differ from the
            ' one stored in the sub-contract until a save.
            Return cmdPickContractor.Tag
        End Get
        Set(ByVal value As ContactType)
            cmdPickContractor.SelectedValue = value.GetGlobalID.ToString
            cmdPickContractor.Tag = value
        End Set

    End Property

    Public Property NomSubContractRef() As String
        Get
            Return lblNSCReference.Text
        End Get
        Set(ByVal value As String)
            lblNSCReference.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Builds a fresh clsCAFgenData over the contract on every call and asks it for the total
    ''' certified for this sub-contract's stored reference, so after a save it reflects the saved
    ''' reference.
    ''' </summary>
    Public Sub PopulateCurrentStatusPanel()
        'Loading Current Status Panel
        Dim objCAFgenData As New clsCAFgenData(m_objContract, Nothing, False)

        lblAmountCertified.Text = FormatValue(objCAFgenData.GetNSCTotalCertifiedAmount(m_objNomSubContract.GetReference.ToString))

    End Sub
#End Region
#Region "Data Save"
    ''' <summary>
    ''' Without a contractor in Tag it warns and returns False without touching the sub-contract;
    ''' strNomSubRef is used only in that message. Otherwise each element is removed if present and
    ''' added again, so the sub-contract ends with a single copy of each.
    ''' </summary>
    Public Function ApplyChangesToDOM(Optional ByVal strNomSubRef As String = "") As Boolean
        If cmdPickContractor.Tag Is Nothing Then
            MessageBox.Show("Nominated sub-contract number " & strNomSubRef & " will not be saved as it does not have a NSC name.", modPublicValues.ProductName & " - incomplete details", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        Else
            Try
                If m_objNomSubContract.HasReference Then m_objNomSubContract.RemoveReference()
                m_objNomSubContract.AddReference(New SchemaString(lblNSCReference.Text))
                If m_objNomSubContract.HasNominatedSubContractor Then m_objNomSubContract.RemoveNominatedSubContractor()
                m_objNomSubContract.AddNominatedSubContractor(cmdPickContractor.Tag)
                Dim intIndex As Integer
                ' The loop bound is evaluated once, so RemoveCompanyRole is called as many times
                ' as there were roles at the start, after which the contractor gets a single
                ' sub-contractor role.
                For intIndex = 0 To m_objNomSubContract.GetNominatedSubContractor.GetCompanyRoleCount - 1
                    m_objNomSubContract.GetNominatedSubContractor.RemoveCompanyRole()
                Next
                m_objNomSubContract.GetNominatedSubContractor.AddCompanyRole(New Role(STR_ROLENAME_SUBCONTRACTOR))
                Dim objMonetary As New MonetaryValueType
                ' The sum text is stored as typed, normally already reformatted by the LostFocus
                ' handler.
                objMonetary.AddAmount(New AmountType(txtNSCSum.Text))
                If m_objNomSubContract.HasNSCSum Then m_objNomSubContract.RemoveNSCSum()
                m_objNomSubContract.AddNSCSum(objMonetary)
                If m_objNomSubContract.HasNSCWorks Then m_objNomSubContract.RemoveNSCWorks()
                m_objNomSubContract.AddNSCWorks(New SchemaString(txtNSCWorks.Text))
                objMonetary = New MonetaryValueType
                ' This check runs after the reference, contractor, sum and works have been
                ' replaced, so a False return here leaves those elements updated.
                If txtNSCAdvancePayment.Text.StartsWith("-") Then
                    MessageBox.Show("Error saving NSC details. Please enter right advance payment.", "QUAVOVEX Contract Administrator", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    txtNSCAdvancePayment.Focus()
                    Return False
                End If
                If m_objNomSubContract.HasNSCAdvancePayment Then m_objNomSubContract.RemoveNSCAdvancePayment()
                objMonetary.AddAmount(New AmountType(txtNSCAdvancePayment.Text))
                m_objNomSubContract.AddNSCAdvancePayment(objMonetary)
                ' Each date is removed and added back only when its picker shows a date, so a
                ' blank picker clears the stored date; Value.ToString uses the current culture's
                ' date-time format.
                If m_objNomSubContract.HasProgrammedStartDate Then m_objNomSubContract.RemoveProgrammedStartDate()
                If cmdProgrammedStart.CustomFormat <> " " Then m_objNomSubContract.AddProgrammedStartDate(New SchemaString(cmdProgrammedStart.Value.ToString))
                If m_objNomSubContract.HasRevisedStartDate Then m_objNomSubContract.RemoveRevisedStartDate()
                If cmdRevisedStart.CustomFormat <> " " Then m_objNomSubContract.AddRevisedStartDate(New SchemaString(cmdRevisedStart.Value.ToString))
                If m_objNomSubContract.HasActualStartDate Then m_objNomSubContract.RemoveActualStartDate()
                If cmdActualStart.CustomFormat <> " " Then m_objNomSubContract.AddActualStartDate(New SchemaString(cmdActualStart.Value.ToString))
                If m_objNomSubContract.HasProgrammedCompletion Then m_objNomSubContract.RemoveProgrammedCompletion()
                If cmdProgrammedCompletion.CustomFormat <> " " Then m_objNomSubContract.AddProgrammedCompletion(New SchemaString(cmdProgrammedCompletion.Value.ToString))
                If m_objNomSubContract.HasRevisedCompletion Then m_objNomSubContract.RemoveRevisedCompletion()
                If cmdRevisedCompletion.CustomFormat <> " " Then m_objNomSubContract.AddRevisedCompletion(New SchemaString(cmdRevisedCompletion.Value.ToString))
                If m_objNomSubContract.HasActualCompletion Then m_objNomSubContract.RemoveActualCompletion()
                If cmdActualCompletion.CustomFormat <> " " Then m_objNomSubContract.AddActualCompletion(New SchemaString(cmdActualCompletion.Value.ToString))

                ' Refreshed because the saved reference, which the certified total is keyed on,
                ' may have changed.
                PopulateCurrentStatusPanel()

                Return True
            Catch Ex As Exception
                ' Any failure is wrapped with a context message and shown; elements replaced
                ' before the failure stay replaced.
                Call ShowExceptionMessageBox(New Exception("Error saving NSC details.", Ex))
                Return False
            End Try
        End If
    End Function

    Private Sub listItemPicked(ByVal sender As Object)
        ' ContractorChanged is raised only when the sender is the contractor combo; Dirty is
        ' raised for every sender.
        If sender Is cmdPickContractor Then RaiseEvent ContractorChanged()
        MakeDirty()
    End Sub
    Private Sub DatePicked(ByVal sender As Object)
        MakeDirty()
    End Sub
    Private Sub AllEditableTextBoxes_textChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNSCWorks.TextChanged, txtNSCSum.TextChanged
        MakeDirty()
    End Sub
    Private Sub AllEditableCheckBoxes_CheckChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MakeDirty()
    End Sub
    Private Sub AllNumericTextBoxes_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Uses late binding on sender; a non-numeric entry is reset to a formatted zero and
        ' coloured with the palette's validation error colour.
        If Not IsNumeric(sender.Text) Then
            MessageBox.Show("Please enter a numeric value", modPublicValues.ProductName, MessageBoxButtons.OK)
            sender.Text = FormatValue(0)
            sender.backcolor = m_objCP.ValidationError
        Else
            sender.backcolor = Color.White
        End If
    End Sub
    ''' <summary>
    ''' A non-numeric entry is reset to zero without raising Dirty; a numeric one is round-tripped
    ''' through Decimal to its display format and then raises Dirty.
    ''' </summary>
    Private Sub AllMonetaryTextControls_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNSCSum.LostFocus, txtNSCAdvancePayment.LostFocus
        If Not IsNumeric(sender.Text) Then
            MessageBox.Show("Please enter a numeric value", modPublicValues.ProductName, MessageBoxButtons.OK)
            sender.Text = FormatValue("0.00")
            sender.backcolor = m_objCP.ValidationError
        Else
            Dim decValue As Decimal = sender.Text
            sender.text = FormatValue(decValue)
            sender.backcolor = Color.White
            If sender Is txtNSCAdvancePayment Or sender Is txtNSCSum Then
                ' Both boxes are tested because the other one may still hold invalid text; e.g.
                ' sum 1000 and advance 1500 fails the comparison, so the advance is reset to 0.00.
                If IsNumeric(txtNSCAdvancePayment.Text) And IsNumeric(txtNSCSum.Text) Then
                    If CType(txtNSCAdvancePayment.Text, Decimal) > CType(txtNSCSum.Text, Decimal) Then
                        MessageBox.Show("Advanced Payment cannot be more then the Contract Sum.", modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        txtNSCAdvancePayment.Text = FormatValue("0.00")
                    End If
                End If
            End If
            MakeDirty()
        End If
    End Sub
    Private Sub cmdRemoveThisNSC_ButtonClicked(ByVal sender As CAFgen_Button) Handles cmdRemoveThisNSC.ButtonClicked
        RaiseEvent RemoveMe(Me)
    End Sub

    ''' <summary>
    ''' Shared CloseUp handler for all six pickers: when a programmed date closes and both
    ''' programmed dates are shown, a completion earlier than the start gives a warning only and the
    ''' dates are kept.
    ''' </summary>
    Private Sub cmdActualCompletion_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If sender Is cmdProgrammedCompletion Or sender Is cmdProgrammedStart Then
            If cmdProgrammedCompletion.CustomFormat <> " " AndAlso cmdProgrammedStart.CustomFormat <> " " Then
                If cmdProgrammedCompletion.Value < cmdProgrammedStart.Value Then
                    MessageBox.Show("The Programmed Start Date should be prior to the Programmed Completion Date.", modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
        End If
        ' Setting the long format is what turns a blank picker into one holding a date, so merely
        ' opening and closing a blank picker causes its date to be saved.
        sender.CustomFormat = "dd MMMM yyyy"
        MakeDirty()
    End Sub

    ''' <summary>
    ''' Also fires when LostFocus reformats or resets the text, so those changes raise Dirty too.
    ''' </summary>
    Private Sub txtNSCAdvancePayment_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNSCAdvancePayment.TextChanged
        MakeDirty()
    End Sub

#End Region

#Region "Contractor"
    ''' <summary>
    ''' The list is rebuilt each time it opens, so companies added to the project store since the
    ''' last opening appear.
    ''' </summary>
    Private Sub cmdPickContractor_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPickContractor.DropDown
        RefreshContractor(CType(sender, ComboBox))
    End Sub
    Private Sub RefreshContractor(ByRef sender As ComboBox)
        ' The selection handler is detached while the list is rebuilt and the Tag's company
        ' reselected, so these programmatic changes neither overwrite Tag nor raise
        ' ContractorChanged or Dirty; it is reattached at the end.
        RemoveHandler sender.SelectedValueChanged, AddressOf cmdPickContractor_SelectedValueChanged
        PopulatePickListWithCompanies(m_objProjectStore, False, sender, "Contractor Name")
        If sender.Tag IsNot Nothing Then

            sender.SelectedValue = sender.Tag.GetGlobalID.ToString

        End If
        AddHandler sender.SelectedValueChanged, AddressOf cmdPickContractor_SelectedValueChanged
    End Sub


    Private Sub cmdPickContractor_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Tag is replaced by the company looked up by the selected GlobalID; with no selection Tag
        ' keeps its previous contractor, but both events are still raised.
        If cmdPickContractor.SelectedValue IsNot Nothing Then
            cmdPickContractor.Tag = m_objProjectStore.GetCompany(cmdPickContractor.SelectedValue)
        End If
        RaiseEvent ContractorChanged()
        MakeDirty()
    End Sub
#End Region
End Class
