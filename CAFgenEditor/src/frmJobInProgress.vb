' Shows and edits the job-in-progress settings of one contract in a tabbed dialog. Totals come
' from a data helper built on the contract. Two yes/no date pairs are read from the contract's
' job-in-progress forms. One user control is stacked per nominated subcontract and per contract
' section. A list view gives each contract form's starting number. The caller builds the form with
' a project store, contract and colour palette, then calls Populate, which selects the first tab,
' themes, fills and greys out the controls. m_bPopulated keeps the Dirty event silent until
' Populate has finished, so only user edits raise it.
Option Compare Text
Option Explicit On
Public Class frmJobInProgress
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' InitializeCustom must run after InitializeComponent because it attaches the sorter to
    ''' lvFormNumbering, which InitializeComponent creates.
    ''' </summary>
    <CLSCompliant(False)> _
    Public Sub New(ByVal ps As CAFProjectStore.ProjectStore, ByVal objContract As CaltaDor.ContractType, ByVal objCP As SynoNia.ColourPalette)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitializeCustom(ps, objContract, objCP)
    End Sub

#End Region

#Region " Member Variables "

    Private m_objProjectStore As CAFProjectStore.ProjectStore
    Private m_objContract As CaltaDor.ContractType
    Private m_objCP As SynoNia.ColourPalette
    Private m_bDirty As Boolean
    ''' <summary>
    ''' False until Populate completes; MakeDirty reads it so that changes made while the controls
    ''' are being filled do not raise Dirty.
    ''' </summary>
    Private m_bPopulated As Boolean
    ''' <summary>
    ''' Shared with lvFormNumbering as its ListViewItemSorter, so Sortlist only has to set the
    ''' column and order and call Sort.
    ''' </summary>
    Private m_lvColumnSorter As CAFgenConsts.clsLVColumnSorter
    ''' <summary>
    ''' Contract revision that was in force when the form-number list was last built;
    ''' PopulateDetails compares it with the current revision to decide whether to rebuild the list.
    ''' </summary>
    Private m_strContractRevision As String = String.Empty
#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Stores the three objects that the other methods read. The palette must be set before
    ''' Populate, because the tab and theme methods read ButtonColour from it.
    ''' </summary>
    Private Sub InitializeCustom(ByVal ps As CAFProjectStore.ProjectStore, ByVal objContract As CaltaDor.ContractType, ByVal objCP As SynoNia.ColourPalette)

        'save project object
        m_objProjectStore = ps
        'save the contract object
        m_objContract = objContract
        'Save Colour Palette
        m_objCP = objCP

        'initialize column sorter.
        m_lvColumnSorter = New CAFgenConsts.clsLVColumnSorter

        'assign column sorter to the listview
        lvFormNumbering.ListViewItemSorter = m_lvColumnSorter
    End Sub

    'Function: Sortlist
    'Purpose: Sorts the listview by column '1'
    'Accepts: lvListView - the listview on the active form
    Private Sub Sortlist(ByVal lvListView As System.Windows.Forms.ListView)

        'perform sort
        m_lvColumnSorter.SortColumn = 1
        ' Column 1 is the form-title sub-item added in PopulateDetails, so the list is ordered
        ' alphabetically by title, not by the number in column 0.
        m_lvColumnSorter.Order = SortOrder.Ascending
        lvListView.Sort()
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Check and populate all the details around job in progress.
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Sub PopulateDetails()

        ' Every step is inside one Try. An exception part-way through shows its message and leaves
        ' the later sections (NSCs, sections, form numbering) unfilled for this call.
        Try
            Dim i As Integer
            Dim max As Integer
            Dim objListItem As ListViewItem
            Dim ucNSCInProgress As ucNSCInProgress
            Dim ucSectionInProgress As ucSectionInProgress
            Dim bRefreshFormNumbers As Boolean
            Dim objData As clsCAFgenData

            'Instantiate data class for this contract object
            objData = New clsCAFgenData(m_objContract, Nothing, False)

            'Populate total estimated additions and ommissions
            txtTotEstAdditions.Text = CAFgenConsts.modPublicValues.FormatValue(objData.GetTotalItemsForJIP("Addition"))
            ' The strings "Addition" and "Omission" are passed straight to the data helper as item
            ' categories; the same helper gives the certified amount and reimbursement for "Main".
            txtTotEstOmmissions.Text = CAFgenConsts.modPublicValues.FormatValue(objData.GetTotalItemsForJIP("Omission"))

            'populate amount certificates to date
            txtAmountCertToDate.Text = CAFgenConsts.modPublicValues.FormatValue(objData.GetPreviousCertifiedAmountJIP("Main"))

            'populate revised contract sum
            lblRevisedEstContractSum.Text = CAFgenConsts.modPublicValues.FormatValue(objData.CalculateAdjustedContractSumInContract())

            'populate the reimbursement of advance payment
            txtTotReimbursementAdvPayment.Text = CAFgenConsts.modPublicValues.FormatValue(objData.GetTotalReimbursementOfAdvancePaymentForJIP(("Main")))

            '"HAVE CERTIFICATES BEEN ISSUED" SECTION
            radPCNo.Checked = True
            ' A single-space custom format makes the date picker show blank until a date is loaded
            ' or picked; radPC_CheckedChanged switches it to "dd MMMM yyyy".
            dpPracticalCompletiondate.CustomFormat = " "

            If m_objContract.HasJobInProgressForms() Then

                If m_objContract.GetJobInProgressForms().HasCertificateOfPracticalCompletion Then

                    ' The loop does not exit on a match, so when several qualifying certificates
                    ' have a date, the last one in the list sets the picker.
                    For i = 0 To m_objContract.GetJobInProgressForms().GetCertificateOfPracticalCompletionCount - 1
                        If m_objContract.GetJobInProgressForms().GetCertificateOfPracticalCompletionAt(i).HasPracticalComp = True Then

                            ' Only certificates for the whole contract count: those with no
                            ' section, or whose section is flagged as not being a section. `Not x
                            ' = True` parses as Not (x = True), and AndAlso keeps GetSection from
                            ' being called when there is no section.
                            If Not m_objContract.GetJobInProgressForms().GetCertificateOfPracticalCompletionAt(i).GetPracticalComp().HasSection = True Or _
                            (m_objContract.GetJobInProgressForms().GetCertificateOfPracticalCompletionAt(i).GetPracticalComp.HasSection() AndAlso _
                             m_objContract.GetJobInProgressForms().GetCertificateOfPracticalCompletionAt(i).GetPracticalComp.GetSection.GetIsSection.Value = False) Then

                                If m_objContract.GetJobInProgressForms().GetCertificateOfPracticalCompletionAt(i).GetPracticalComp().HasDateAcheived = True Then
                                    ' Checking Yes first runs radPC_CheckedChanged, which sets the
                                    ' visible date format, so the date written on the next line is
                                    ' displayed rather than blank.
                                    radPCYes.Checked = True
                                    modPublicMethods.PopulateDate(dpPracticalCompletiondate, m_objContract.GetJobInProgressForms().GetCertificateOfPracticalCompletionAt(i).GetPracticalComp().GetDateAcheived().ToString)
                                End If

                            End If

                        End If
                    Next
                End If

            End If


            'SECTION "HAS A REVISED COMPLETION DATE BEEN SET?"
            radCDNo.Checked = True
            dpCompletionDate.CustomFormat = " "

            If m_objContract.HasJobInProgressForms() Then

                If m_objContract.GetJobInProgressForms().HasRevisionToCompletionDate Then

                    ' Same rule as the practical-completion loop: whole-contract revisions only,
                    ' and the last one with a new completion date wins.
                    For i = 0 To m_objContract.GetJobInProgressForms().GetRevisionToCompletionDateCount - 1
                        If Not m_objContract.GetJobInProgressForms().GetRevisionToCompletionDateAt(i).HasSection() = True Or _
                            (m_objContract.GetJobInProgressForms().GetRevisionToCompletionDateAt(i).HasSection AndAlso _
                            m_objContract.GetJobInProgressForms().GetRevisionToCompletionDateAt(i).GetSection.GetIsSection.Value = False) Then

                            If m_objContract.GetJobInProgressForms().GetRevisionToCompletionDateAt(i).HasNewCompDate() = True Then
                                radCDYes.Checked = True
                                modPublicMethods.PopulateDate(dpCompletionDate, m_objContract.GetJobInProgressForms().GetRevisionToCompletionDateAt(i).GetNewCompDate().ToString)
                            End If

                        End If
                    Next
                End If

            End If

            '"NOMINATED SUBCONTRACT" SECTION
            'Empty all controls from the placeholder
            For i = pnlNSCsControls.Controls.Count - 1 To 0 Step -1
                ' Disposing a child removes it from the Controls collection, so the loop runs from
                ' the end to keep the remaining indices valid; Clear then guarantees the panel is
                ' empty.
                pnlNSCsControls.Controls(i).Dispose()
            Next
            pnlNSCsControls.Controls.Clear()

            'Add a NSC in progress form for each NSC element
            max = m_objContract.GetNominatedSubContractCount - 1

            For i = 0 To max
                ucNSCInProgress = New ucNSCInProgress(m_objContract, _
                                                        m_objContract.GetNominatedSubContractAt(i), _
                                                        SynoNia.ColourPalette.GlobalPallette)
                ' Controls are stacked vertically by index; with a control height of 40, the third
                ' subcontract (i = 2) is placed at Top 80.
                ucNSCInProgress.Top = i * ucNSCInProgress.Height
                ' Edits inside each subcontract control are relayed through MakeDirty, so they
                ' raise this form's Dirty event only after population.
                AddHandler ucNSCInProgress.Dirty, AddressOf Me.MakeDirty
                pnlNSCsControls.Controls.Add(ucNSCInProgress)
            Next

            'hide section labels if no controls are present
            If max <= -1 Then lblNSCs.Visible = False

            '"SECTION" SECTION
            'Empty all controls from the placeholder
            For i = pnlSectionsControls.Controls.Count - 1 To 0 Step -1
                pnlSectionsControls.Controls(i).Dispose()
            Next
            pnlSectionsControls.Controls.Clear()
            ' max is -1 when the contract has no sections, so the loop below adds nothing and the
            ' section tab label is hidden.
            max = m_objContract.GetContractSectionCount - 1

            For i = 0 To max
                ucSectionInProgress = New ucSectionInProgress(m_objContract, _
                                                        m_objContract.GetContractSectionAt(i), _
                                                        SynoNia.ColourPalette.GlobalPallette)
                ' Uses the same vertical stacking rule as the subcontract controls, one control
                ' height per section.
                ucSectionInProgress.Top = i * ucSectionInProgress.Height
                AddHandler ucSectionInProgress.Dirty, AddressOf Me.MakeDirty
                pnlSectionsControls.Controls.Add(ucSectionInProgress)
            Next

            'hide section labels if no controls are present
            If max <= -1 Then lblSections.Visible = False

            '"FORM NUMBERING" SECTION

            'First check if the form numbering needs to be reset.
            'now define contract revision code
            Dim strContractRevision As String = String.Empty
            If Not m_objContract Is Nothing AndAlso _
                   m_objContract.HasContractRevision Then

                strContractRevision = m_objContract.GetContractRevision.Value
            End If

            ' The list is rebuilt only when it has never been built (Tag is Nothing), the
            ' form-of-contract type differs from the one stored in Tag, or the revision differs
            ' from m_strContractRevision. Otherwise the existing rows, including any numbers the
            ' user edited, are kept.
            bRefreshFormNumbers = False
            If Not lvFormNumbering.Tag Is Nothing Then
                ' Tag is typed Object, so GetFormOfContractType is resolved by late binding at run
                ' time. Option Compare Text makes the string comparison case-insensitive.
                If m_objContract.GetContractForm().GetFormOfContractType().ToString <> lvFormNumbering.Tag.GetFormOfContractType().ToString Then
                    bRefreshFormNumbers = True
                End If
                ' This check runs even when the type check has already set the flag, so the stored
                ' revision is always brought up to date.
                If strContractRevision <> m_strContractRevision Then
                    m_strContractRevision = strContractRevision
                    bRefreshFormNumbers = True
                End If

            Else
                ' First build: the revision is recorded so that the next Populate can detect a
                ' change.
                m_strContractRevision = strContractRevision
                bRefreshFormNumbers = True
            End If

            If bRefreshFormNumbers Then

                lvFormNumbering.Items.Clear()
                max = m_objContract.GetContractForm().GetFormCount - 1

                For i = 0 To max
                    ' Column 0 holds the recorded start number for the form, or 1 when none is
                    ' recorded. Tag keeps the form descriptor that MatchDependentFormNumbers
                    ' reads.
                    objListItem = New ListViewItem(CStr(GetJIPNumber(m_objContract.GetContractForm.GetFormAt(i))))
                    objListItem.Tag = m_objContract.GetContractForm.GetFormAt(i)

                    Dim strFormTitle As String = m_objContract.GetContractForm.GetFormAt(i).GetFormTitle.ToString

                    ' For revision "2011" contracts the progress-payment form is listed under the
                    ' short interim-certificate title; all other titles are shown as stored.
                    If strFormTitle = CAFgenConsts.modPublicValues.STR_FORMNAME_PROGRESS_PAYMENT AndAlso strContractRevision = "2011" Then
                        strFormTitle = CAFgenConsts.modPublicValues.STR_FORMNAME_INTERIM_CERTIFICATE_SHORT
                    End If

                    objListItem.SubItems.Add(strFormTitle)

                    lvFormNumbering.Items.Add(objListItem)
                Next

                ' Remembers which contract form the rows were built from, for the rebuild test on
                ' the next Populate.
                lvFormNumbering.Tag = m_objContract.GetContractForm()


                'Sort list only when changed
                Sortlist(lvFormNumbering)
            End If

        Catch ex As Exception
            ' Errors are reported to the user rather than rethrown, so Populate carries on to
            ' grey-outs and the title.
            MessageBox.Show(ex.Message, CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Gets the job in progress start number recorded for a form.
    ''' </summary>
    ''' <returns>Integer</returns>
    ''' -----------------------------------------------------------------------------
    Private Function GetJIPNumber(ByVal objFormDesc As CaltaDor.FormDescriptor) As Integer

        ' Called once per listed form, and each call reloads the job-in-progress node's XML into a
        ' new XmlDocument. Each child of the root is matched on the FormCode attribute of its Form
        ' child. The first match returns the integer in its SeqNumber child.
        Try
            Dim i As Integer
            Dim xmlDoc As System.Xml.XmlDocument
            Dim intBasejipNum As Integer

            xmlDoc = New System.Xml.XmlDocument
            intBasejipNum = 1

            ' With no job-in-progress forms there is nothing to look up, so every form starts at
            ' 1.
            If Not m_objContract.HasJobInProgressForms Then Return intBasejipNum

            xmlDoc.LoadXml(m_objContract.GetJobInProgressForms.getDOMNode().OuterXml)

            For i = 0 To xmlDoc.DocumentElement.ChildNodes.Count - 1
                If CAFgenConsts.modPublicValues.GetXMLAttributeValue(CAFgenConsts.modPublicValues.GetXMLChildNode(xmlDoc.DocumentElement.ChildNodes(i), "Form"), "FormCode").ToString = objFormDesc.GetFormCode.ToString Then
                    ' CInt rounds non-integer text (for example "2.5" gives 2). Text that is not
                    ' numeric throws, which the Catch below turns into 1.
                    Return CInt(CAFgenConsts.modPublicValues.GetXMLChildNode(xmlDoc.DocumentElement.ChildNodes(i), "SeqNumber").InnerText)
                End If
            Next

            Return intBasejipNum
        Catch ex As Exception
            ' Any failure while reading the XML falls back to the default start number 1, so one
            ' bad entry does not stop the list from being built.
            Return 1
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Greys out controls.
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Sub DoGreyOuts()

        'Reimbursement field
        'Note: this field is greyed out if the contract is of type MW-80, MW-98, MW-05 or MWD-05
        If CAFgenConsts.modPublicValues.IsContractMW80(m_objContract) _
                Or CAFgenConsts.modPublicValues.IsContractMW98(m_objContract) _
                Or CAFgenConsts.modPublicValues.IsContractMW05(m_objContract) _
                Or CAFgenConsts.modPublicValues.IsContractMWD05(m_objContract) Then

            ' The reimbursement-of-advance-payment total is editable for every other contract type
            ' tested here.
            txtTotReimbursementAdvPayment.Enabled = False
        Else
            txtTotReimbursementAdvPayment.Enabled = True
        End If

        'Have Certificates been issued after the practical completion?
        'Result: if it has, this field is greyed out
        If Not radPCNo.Checked Then
            ' The completion date can be edited only while No is not selected. Choosing No also
            ' blanks the picker again.
            dpPracticalCompletiondate.Enabled = True
        Else
            dpPracticalCompletiondate.Enabled = False
            dpPracticalCompletiondate.CustomFormat = " "
        End If
        ' Refreshing the panel raises its Paint event, which redraws the tab effect after the
        ' enabled states change.
        pnlCurrentStatus.Refresh()


        'Have revised completion dates been set after the completion date?
        'Result: if it has, the 'Has revised completion been set' field is greyed out
        If Not radCDNo.Checked Then
            dpCompletionDate.Enabled = True
        Else
            dpCompletionDate.Enabled = False
            dpCompletionDate.CustomFormat = " "
        End If
        pnlCurrentStatus.Refresh()

    End Sub

    Private Sub LoadTheme()
        ' Only the OK button is themed here; the tab labels get their colours in the Setup...Panel
        ' methods.
        cmdOK.BackColor = m_objCP.ButtonColour
    End Sub

#End Region

#Region " Public Declarations "

    ''' <summary>
    ''' Raised to the owner when the user changes something on the form or in one of its nested
    ''' controls.
    ''' </summary>
    Public Event Dirty()

    Private Sub MakeDirty()
        ' Calls made during Populate (including the CheckedChanged handlers fired by
        ' PopulateDetails) are dropped here.
        If m_bPopulated Then RaiseEvent Dirty()
    End Sub

#End Region

#Region " Public Properties "

    <CLSCompliant(False)> _
    Public WriteOnly Property Contract() As CaltaDor.ContractType
        Set(ByVal Value As CaltaDor.ContractType)
            ' Replaces the contract only. Controls keep showing the old data until Populate is
            ' called again, and the list view is rebuilt only if the form type or revision
            ' differs.
            m_objContract = Value
        End Set
    End Property

#End Region

#Region " Public Methods "

    ''' <summary>
    ''' Order matters. The flag is cleared first so that programmatic changes stay silent.
    ''' PopulateDetails must run before DoGreyOuts, because the grey-outs read the radio buttons it
    ''' sets. The flag is set only at the end.
    ''' </summary>
    Public Sub Populate()
        'Populates the form
        m_bPopulated = False

        'Select the current status panel by default
        SetupCurrentStatusPanel()

        'Load theme for consistency
        LoadTheme()

        'set monetary amounts
        SetMonetarySymbols()

        'Populate the interface with data
        PopulateDetails()

        'Set Greyouts
        DoGreyOuts()

        'set dialogue title
        Me.Text = "Job in progress setup - '" & _
                m_objContract.GetWorks.GetCompanyName.ToString & "'"

        ' From here on, user changes raise Dirty.
        m_bPopulated = True
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>Refreshes the grey-outs and flags the form as changed after a date is picked.
    ''' </summary>
    ''' 
    ''' <param name="sender">Indicates the sending object.</param>
    ''' -----------------------------------------------------------------------------
    Private Sub DatePicked(ByVal sender As System.Object)

        ' Grey-outs are recomputed before Dirty is raised, so listeners see the form in its final
        ' enabled state.
        DoGreyOuts()
        MakeDirty()
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' sets all monetary amount symbols according to currency settings.
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Sub SetMonetarySymbols()
        ' Every symbol label uses the contract's currency when it has one; otherwise they default
        ' to the pound sign.
        If m_objContract.HasCurrency Then
            lblMonetarySymbol1.Text = CAFgenConsts.modPublicValues.GetCurrencySymbol(m_objContract.GetCurrency().Value)
            lblMonetarySymbol2.Text = CAFgenConsts.modPublicValues.GetCurrencySymbol(m_objContract.GetCurrency().Value)
            lblMonetarySymbol3.Text = CAFgenConsts.modPublicValues.GetCurrencySymbol(m_objContract.GetCurrency().Value)
            lblMonetarySymbol4.Text = CAFgenConsts.modPublicValues.GetCurrencySymbol(m_objContract.GetCurrency().Value)
            lblMonetarySymbol5.Text = CAFgenConsts.modPublicValues.GetCurrencySymbol(m_objContract.GetCurrency().Value)
        Else
            lblMonetarySymbol1.Text = "£"
            lblMonetarySymbol2.Text = "£"
            lblMonetarySymbol3.Text = "£"
            lblMonetarySymbol4.Text = "£"
            lblMonetarySymbol5.Text = "£"
        End If

    End Sub

    ''' <summary>
    ''' Keeps related forms on the same starting number when the user renumbers one row. An interim
    ''' certificate or payment form updates the retention, reimbursement and deductions statements.
    ''' A reimbursement form updates the interim certificates and retention statements. A retention
    ''' or deductions form updates the interim certificates, reimbursement statements and stage
    ''' payment. Only the Text of other list rows changes; the edited row is updated by the ListView
    ''' after the event.
    ''' </summary>
    Private Sub MatchDependentFormNumbers(ByVal objChangedTag As CaltaDor.FormDescriptor, _
                                            ByVal intNewNumber As Integer)

        Dim i As Integer
        Dim strFormCode As String

        strFormCode = objChangedTag.GetFormCode.ToString
        ' Option Compare Text makes these code comparisons, and the Select Case below,
        ' case-insensitive.
        If strFormCode = CAFgenConsts.modPublicValues.STR_FORMCODE_INTERIM_CERTIFICATE_JCT80 _
                OrElse strFormCode = CAFgenConsts.modPublicValues.STR_FORMCODE_INTERIM_CERTIFICATE_JCT98 _
                OrElse strFormCode = CAFgenConsts.modPublicValues.STR_FORMCODE_INTERIM_CERTIFICATE_SBC05 _
                OrElse strFormCode = CAFgenConsts.modPublicValues.STR_FORMCODE_INTERIM_CERTIFICATE_SBCSCOT05 _
                OrElse strFormCode = CAFgenConsts.modPublicValues.STR_FORMCODE_INTERIM_PAYMENT_IFC84 _
                OrElse strFormCode = CAFgenConsts.modPublicValues.STR_FORMCODE_INTERIM_PAYMENT_IFC98 _
                OrElse strFormCode = CAFgenConsts.modPublicValues.STR_FORMCODE_INTERIM_CERTIFICATE_IC05 _
                OrElse strFormCode = CAFgenConsts.modPublicValues.STR_FORMCODE_INTERIM_CERTIFICATE_ICD05 _
                OrElse strFormCode = CAFgenConsts.modPublicValues.STR_FORMCODE_STAGE_PAYMENT_CERTIFICATE_GENERIC _
                OrElse strFormCode = CAFgenConsts.modPublicValues.STR_FORMCODE_INTERIM_PAYMENT_DB05 Then

            For i = 0 To lvFormNumbering.Items.Count - 1
                ' Tag holds the FormDescriptor stored in PopulateDetails. The call is late-bound,
                ' so the lower-case name still resolves.
                Select Case lvFormNumbering.Items(i).Tag.getformcode.ToString
                    Case CAFgenConsts.modPublicValues.STR_FORMCODE_STATEMENT_OF_RETENTION_JCT80 _
                            , CAFgenConsts.modPublicValues.STR_FORMCODE_STATEMENT_OF_RETENTION_JCT98 _
                            , CAFgenConsts.modPublicValues.STR_FORMCODE_STATEMENT_OF_RETENTION_SBC05 _
                            , CAFgenConsts.modPublicValues.STR_FORMCODE_STATEMENT_OF_RETENTION_SBCSCOT05 _
                            , CAFgenConsts.modPublicValues.STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_JCT98 _
                            , CAFgenConsts.modPublicValues.STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBC05 _
                            , CAFgenConsts.modPublicValues.STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBCSCOT05 _
                            , CAFgenConsts.modPublicValues.STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IFC98 _
                            , CAFgenConsts.modPublicValues.STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IC05 _
                            , CAFgenConsts.modPublicValues.STR_FORMCODE_RECORD_OF_REIMBURSEMENT_ICD05 _
                            , CAFgenConsts.modPublicValues.STR_FORMCODE_STATEMENT_OF_DEDUCTIONS_GENERIC

                        ' For example, renumbering the JCT98 interim certificate to 5 sets the
                        ' JCT98 statement of retention row, if listed, to "5".
                        lvFormNumbering.Items(i).Text = CStr(intNewNumber)
                End Select
            Next

        ElseIf strFormCode = CAFgenConsts.modPublicValues.STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_JCT98 _
                OrElse strFormCode = CAFgenConsts.modPublicValues.STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBC05 _
                OrElse strFormCode = CAFgenConsts.modPublicValues.STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBCSCOT05 _
                OrElse strFormCode = CAFgenConsts.modPublicValues.STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IFC98 _
                OrElse strFormCode = CAFgenConsts.modPublicValues.STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IC05 _
                OrElse strFormCode = CAFgenConsts.modPublicValues.STR_FORMCODE_RECORD_OF_REIMBURSEMENT_ICD05 _
                OrElse strFormCode = CAFgenConsts.modPublicValues.STR_FORMCODE_RECORD_OF_REIMBURSEMENT_DB05 _
                OrElse strFormCode = CAFgenConsts.modPublicValues.STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_DB16 Then

            For i = 0 To lvFormNumbering.Items.Count - 1
                Select Case lvFormNumbering.Items(i).Tag.getformcode.ToString
                    Case CAFgenConsts.modPublicValues.STR_FORMCODE_INTERIM_CERTIFICATE_JCT80 _
                            , CAFgenConsts.modPublicValues.STR_FORMCODE_INTERIM_CERTIFICATE_JCT98 _
                            , CAFgenConsts.modPublicValues.STR_FORMCODE_INTERIM_CERTIFICATE_SBC05 _
                            , CAFgenConsts.modPublicValues.STR_FORMCODE_INTERIM_PAYMENT_IFC84 _
                            , CAFgenConsts.modPublicValues.STR_FORMCODE_INTERIM_PAYMENT_IFC98 _
                            , CAFgenConsts.modPublicValues.STR_FORMCODE_INTERIM_CERTIFICATE_IC05 _
                            , CAFgenConsts.modPublicValues.STR_FORMCODE_INTERIM_CERTIFICATE_ICD05 _
                            , CAFgenConsts.modPublicValues.STR_FORMCODE_STATEMENT_OF_RETENTION_JCT80 _
                            , CAFgenConsts.modPublicValues.STR_FORMCODE_STATEMENT_OF_RETENTION_JCT98 _
                            , CAFgenConsts.modPublicValues.STR_FORMCODE_STATEMENT_OF_RETENTION_SBC05

                        ' Sets the matching interim-certificate and retention rows to the number
                        ' just entered on the reimbursement form.
                        lvFormNumbering.Items(i).Text = CStr(intNewNumber)
                End Select
            Next

        ElseIf strFormCode = CAFgenConsts.modPublicValues.STR_FORMCODE_STATEMENT_OF_RETENTION_JCT80 _
                OrElse strFormCode = CAFgenConsts.modPublicValues.STR_FORMCODE_STATEMENT_OF_RETENTION_JCT98 _
                OrElse strFormCode = CAFgenConsts.modPublicValues.STR_FORMCODE_STATEMENT_OF_RETENTION_SBC05 _
                OrElse strFormCode = CAFgenConsts.modPublicValues.STR_FORMCODE_STATEMENT_OF_RETENTION_SBCSCOT05 _
                OrElse strFormCode = CAFgenConsts.modPublicValues.STR_FORMCODE_STATEMENT_OF_DEDUCTIONS_GENERIC _
                OrElse strFormCode = CAFgenConsts.modPublicValues.STR_FORMCODE_STATEMENT_OF_RETENTION_DB05 Then


            For i = 0 To lvFormNumbering.Items.Count - 1
                Select Case lvFormNumbering.Items(i).Tag.getformcode.ToString
                    Case CAFgenConsts.modPublicValues.STR_FORMCODE_INTERIM_CERTIFICATE_JCT80 _
                            , CAFgenConsts.modPublicValues.STR_FORMCODE_INTERIM_CERTIFICATE_JCT98 _
                            , CAFgenConsts.modPublicValues.STR_FORMCODE_INTERIM_CERTIFICATE_SBC05 _
                            , CAFgenConsts.modPublicValues.STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_JCT98 _
                            , CAFgenConsts.modPublicValues.STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBC05 _
                            , CAFgenConsts.modPublicValues.STR_FORMCODE_STAGE_PAYMENT_CERTIFICATE_GENERIC

                        ' Sets the matching interim-certificate, reimbursement and stage-payment
                        ' rows to the number just entered on the retention or deductions form.
                        lvFormNumbering.Items(i).Text = CStr(intNewNumber)
                End Select
            Next


        End If

    End Sub
#End Region

#Region " Private Events "

    ''' <summary>
    ''' Nothing happens on Load; the controls are filled only when the caller invokes Populate.
    ''' </summary>
    Private Sub frmJobInProgress_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub pnlCurrentStatus_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlCurrentStatus.Paint
        ' Each panel's Paint redraws the tab effect joining the panel to its label, so it survives
        ' repaints and the Refresh calls in DoGreyOuts.
        CAFgenConsts.modPublicValues.CreateTabEffect(pnlCurrentStatus, lblCurrentStatus)
    End Sub

    Private Sub pnlNSCs_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlNSCs.Paint
        CAFgenConsts.modPublicValues.CreateTabEffect(pnlNSCs, lblNSCs)
    End Sub

    Private Sub pnlSections_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlSections.Paint
        CAFgenConsts.modPublicValues.CreateTabEffect(pnlSections, lblSections)
    End Sub

    Private Sub pnlFormNumbering_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlFormNumbering.Paint
        CAFgenConsts.modPublicValues.CreateTabEffect(pnlFormNumbering, lblFormNumbering)
    End Sub


    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Triggers the event for current status selection.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' -----------------------------------------------------------------------------
    Private Sub lblCurrentStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCurrentStatus.Click
        'Select properties panel
        SetupCurrentStatusPanel()
    End Sub

    ''' <summary>
    ''' The tab panels share one area. BringToFront shows the chosen one, white marks its label as
    ''' active, and the other labels revert to the palette's button colour.
    ''' </summary>
    Private Sub SetupCurrentStatusPanel()
        'Brings the panel to the front, thereby making it active
        pnlCurrentStatus.BringToFront()

        'force active colour on currently selected property section
        lblCurrentStatus.BackColor = System.Drawing.Color.White

        'revert all other selections to default button colours
        lblNSCs.BackColor = m_objCP.ButtonColour
        lblSections.BackColor = m_objCP.ButtonColour
        lblFormNumbering.BackColor = m_objCP.ButtonColour
    End Sub

    Private Sub lblNSCs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblNSCs.Click
        'Select NSCs
        SetupNSCPanel()
    End Sub

    ''' <summary>
    ''' Shows the nominated-subcontract panel, using the same active/inactive colouring as the
    ''' current-status tab.
    ''' </summary>
    Private Sub SetupNSCPanel()
        'Brings the panel to the front, thereby making it active
        pnlNSCs.BringToFront()

        'force active colour on currently selected property section
        lblNSCs.BackColor = System.Drawing.Color.White

        'revert all other selections to default button colours
        lblCurrentStatus.BackColor = m_objCP.ButtonColour
        lblSections.BackColor = m_objCP.ButtonColour
        lblFormNumbering.BackColor = m_objCP.ButtonColour
    End Sub

    Private Sub lblSections_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSections.Click

        SetupSectionPanel()
    End Sub


    ''' <summary>
    ''' Shows the contract-section panel, with the same tab colouring rule.
    ''' </summary>
    Private Sub SetupSectionPanel()
        'Brings the panel to the front, thereby making it active
        pnlSections.BringToFront()

        'force active colour on currently selected property section
        lblSections.BackColor = System.Drawing.Color.White

        'revert all other selections to default button colours
        lblCurrentStatus.BackColor = m_objCP.ButtonColour
        lblNSCs.BackColor = m_objCP.ButtonColour
        lblFormNumbering.BackColor = m_objCP.ButtonColour
    End Sub


    Private Sub lblFormNumbering_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblFormNumbering.Click

        SetupFormNumberingPanel()
    End Sub

    ''' <summary>
    ''' Shows the form-numbering panel, with the same tab colouring rule.
    ''' </summary>
    Private Sub SetupFormNumberingPanel()
        'Brings the panel to the front, thereby making it active
        pnlFormNumbering.BringToFront()

        'force active colour on currently selected property section
        lblFormNumbering.BackColor = System.Drawing.Color.White

        'revert all other selections to default button colours
        lblCurrentStatus.BackColor = m_objCP.ButtonColour
        lblNSCs.BackColor = m_objCP.ButtonColour
        lblSections.BackColor = m_objCP.ButtonColour

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <param name="sender">Indicates the sending object.</param>
    ''' <param name="e">Event arguments.</param>
    ''' -----------------------------------------------------------------------------
    Private Sub radCD_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radCDYes.CheckedChanged, radCDNo.CheckedChanged
        'Ensure that only one radio button can be checked at a time
        If sender.checked = True Then
            ' Both buttons' CheckedChanged events arrive here. Only the button becoming checked
            ' changes state; setting Checked to its current value raises no further event. The
            ' date format shows or blanks the picker to match the choice.
            If sender Is radCDYes Then
                radCDYes.Checked = True
                radCDNo.Checked = False
                dpCompletionDate.CustomFormat = "dd MMMM yyyy"
            End If
            If sender Is radCDNo Then
                radCDYes.Checked = False
                radCDNo.Checked = True
                dpCompletionDate.CustomFormat = " "
            End If
        End If
        ' Runs on every event, including the one for the button being unchecked, so a switch calls
        ' DoGreyOuts and MakeDirty twice.
        DoGreyOuts()
        MakeDirty()

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <param name="sender">Indicates the sending object.</param>
    ''' <param name="e">Event arguments.</param>
    ''' -----------------------------------------------------------------------------
    Private Sub radPC_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radPCYes.CheckedChanged, radPCNo.CheckedChanged
        'Ensure that only one radio button can be checked at a time
        If sender.checked = True Then
            ' Same handling as the completion-date pair, applied to the practical-completion date
            ' picker.
            If sender Is radPCYes Then
                radPCYes.Checked = True
                radPCNo.Checked = False
                dpPracticalCompletiondate.CustomFormat = "dd MMMM yyyy"
            End If
            If sender Is radPCNo Then
                radPCYes.Checked = False
                radPCNo.Checked = True
                dpPracticalCompletiondate.CustomFormat = " "
            End If
        End If
        DoGreyOuts()
        MakeDirty()

    End Sub

    ''' <summary>
    ''' Validates and reformats one of the four money boxes when focus leaves it. Text that is not
    ''' numeric is reset to a formatted zero and highlighted, and the handler exits without
    ''' grey-outs or Dirty. Valid text is reformatted and unhighlighted.
    ''' </summary>
    Private Sub AllMonetaryTextBoxes_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                    Handles txtTotReimbursementAdvPayment.LostFocus, txtTotEstOmmissions.LostFocus _
                                        , txtTotEstAdditions.LostFocus, txtAmountCertToDate.LostFocus
        ' Stays 0 when the contract records no main-contractor advance payment amount, so any
        ' positive reimbursement then exceeds the limit.
        Dim mdecContractPrice As Decimal
        'Validate that the value entered into the textbox is a number
        If Not IsNumeric(sender.Text) Then
            'If not, display an error to the user
            MessageBox.Show("Please enter a numeric value", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK)
            'Set the text back to the last valid entry or to default value
            sender.Text = CAFgenConsts.modPublicValues.FormatValue(CDec("0.00"))
            'highlight textbox
            sender.backcolor = m_objCP.ValidationError
            ' Returning here leaves the box marked with the validation colour until a valid value
            ' is entered.
            Exit Sub
        Else
            'Format the text in the textbox according to accountancy standards.
            'Get the value stored in the textbox and pass it to the format value function.
            Dim decEntry As Decimal = sender.Text
            ' The formatted value replaces what was typed, so later reads of the text see the
            ' standard money format.
            sender.Text = (CAFgenConsts.modPublicValues.FormatValue(decEntry))
            'unhighlight textbox
            sender.backcolor = (Color.White)
        End If

        'check whether the Reimbursement value is higher than the Advance Payment made
        If m_objContract.GetContractConditions.HasMainContractorAdvancePayment AndAlso _
                        m_objContract.GetContractConditions.GetMainContractorAdvancePayment.HasAmount Then


            ' The limit is the advance payment amount, taken from its string form.
            mdecContractPrice = CType(m_objContract.GetContractConditions.GetMainContractorAdvancePayment.GetAmount.Value.ToString, Decimal)
        End If

        ' Only the reimbursement box is checked against the limit. For example, with an advance of
        ' 1000, an entry of 1500 is reset to 0.00.
        If sender Is txtTotReimbursementAdvPayment AndAlso IsNumeric(txtTotReimbursementAdvPayment.Text) _
                         AndAlso CDec(txtTotReimbursementAdvPayment.Text) > mdecContractPrice Then
            'If advance reimbursement is higher, 
            MessageBox.Show("Reimbursement cannot be more than the Advance Payment.", _
                            CAFgenConsts.modPublicValues.ProductName, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)

            txtTotReimbursementAdvPayment.Text = (CAFgenConsts.modPublicValues.FormatValue(CDec("0.00")))

        End If

        'Set Greyouts
        DoGreyOuts()
        ' Raised for every valid edit, even when the formatted value equals the previous one.
        MakeDirty()

    End Sub

    ''' <summary>
    ''' Accepts only whole numbers from 1 to 998 as a form's start number. e.Label is Nothing when
    ''' the user leaves the text unchanged, which fails IsNumeric and cancels the edit.
    ''' </summary>
    Private Sub lvFormNumbering_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles lvFormNumbering.AfterLabelEdit
        'Validate that label entry is a number
        If IsNumeric(e.Label) Then
            Dim intValue As Integer
            'Validate that label entry is a number that is within range
            Try
                ' Values too large for an Integer throw here, and the edit is cancelled rather
                ' than reported.
                intValue = CInt(e.Label)
            Catch ex As Exception
                e.CancelEdit = True
                Exit Sub
            End Try
            ' The bounds are exclusive: 0 and 999 are both rejected.
            If (intValue > 0 And intValue < 999) Then

                ' e.Item is the row index, and its Tag is the FormDescriptor of the form being
                ' renumbered.
                MatchDependentFormNumbers(sender.items(e.item).tag, CInt(e.Label))

                MakeDirty()
            Else
                e.CancelEdit = True
            End If
        Else
            e.CancelEdit = True
        End If
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Moving focus to the button first makes any money box being edited lose focus, so its
        ' validation and formatting run before the form closes.
        Me.cmdOK.Focus()
        Me.Close()
    End Sub

    Private Sub dpCompletionDate_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dpPracticalCompletiondate.CloseUp, dpCompletionDate.CloseUp
        ' After the dropdown closes, both pickers switch from the blank format to showing the
        ' date, and the change is signalled as Dirty.
        sender.CustomFormat = "dd MMMM yyyy"
        MakeDirty()
    End Sub


#End Region

End Class
