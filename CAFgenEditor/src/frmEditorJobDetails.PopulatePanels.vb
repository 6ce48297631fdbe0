' Loads one contract's stored data into the job-details editor panels and keeps a few contract
' fields in step with what the user picks. The contract-conditions, job-details and works panels
' each read optional elements from m_objContract or m_objProjectStore and fill controls, keeping a
' default wherever an element is absent. The current-status panel fills its labels from values
' clsCAFgenData computes, and the job-in-progress button saves the job before opening the dialog
' that CreateJobInProgressForm built. Option Compare Text makes every string "=" here
' case-insensitive, including the "Issuer", "OTHER" and contact-name matches.
Option Compare Text

Imports CAFgenConsts.modPublicValues
Imports CaltaDor
Imports SynoNia
Imports CAFProjectStore
Imports VistaStyle

Partial Public Class frmEditorJobDetails
    Inherits Form

#Region "Member Variables"

#End Region

#Region "Controls"

#End Region

#Region "Contract Conditions Panel"

    ''' <summary>
    ''' Control defaults are set first and only replaced when the matching element is present, so a
    ''' missing element leaves its default showing. Picks, dates and amounts go into controls only;
    ''' nothing is written back to the contract here.
    ''' </summary>
    Private Sub PopulateContractConditionsPanel()
        Try
            Dim dtTimeFound As Date = Nothing
            Dim objDamages As DamagesType
            'set default values
            txtVATRate.Text = INT_VAT_RATE
            txtPeriodFinalPayment.Text = INT_PERIOD_FINALPAYMENT_PAYMENTCERTS
            ' The flag starts True to match the default period above and is only changed further
            ' down when the contract stores a period of its own.
            m_bPrevPeriodFinalPaymentForPaymentCertsWarningNeeded = True

            'populate list boxes
            PopulatePickListWithPluralTimePeriods(cboPickDefectsPeriod)
            PopulatePickListWithSingularTimePeriods(cboPickDamagesPeriod)
            RefreshContractor(cmdPickContractor)
            RefreshEmployer(cmdPickEmployer)

            'set defaults in case not in XML
            cboPickDamagesPeriod.Text = STR_TIMEPERIOD_SING_DAY
            ' This "6" survives only when the contract has no contract conditions at all, because
            ' the HasContractConditions branch resets the box to a formatted 0 before reading
            ' Defects.
            txtDefectsPeriod.Text = "6"
            cboPickDefectsPeriod.Text = STR_TIMEPERIOD_PLUR_MONTHS

            If m_objContract.HasContractConditions Then
                UpdateToolTips()

                'sectional completion
                If m_objContract.GetContractConditions.HasSectionalCompletionAllowed AndAlso
                        m_objContract.GetContractConditions.GetSectionalCompletionAllowed.Value Then
                    ' Only ever raised here, never lowered, so a True left over from an earlier
                    ' population stays True for a contract without sectional completion.
                    m_bCanHaveSectional = True
                End If


                'vat
                If m_objContract.GetContractConditions.HasVATAltProvs AndAlso
                        m_objContract.GetContractConditions.GetVATAltProvs.Value Then
                    chkVATAltProv.Checked = True
                End If
                If m_objContract.GetContractConditions.HasVATRate Then
                    txtVATRate.Text = m_objContract.GetContractConditions.GetVATRate.ToString
                End If

                If m_objContract.GetContractConditions.HasNominatedSubContractorsAllowed AndAlso
                        m_objContract.GetContractConditions.GetNominatedSubContractorsAllowed.Value Then
                    ' Like m_bCanHaveSectional, this is only set True here; a contract without the
                    ' element leaves the earlier value unchanged.
                    m_bCanHaveNSC = True
                End If

                If m_objContract.GetContractConditions.HasDated Then
                    PopulateDate(cmdContractDated, m_objContract.GetContractConditions.GetDated().ToString)
                End If
                If m_objContract.GetContractConditions.HasBaseDate Then
                    PopulateDate(cmdBaseDate, m_objContract.GetContractConditions.GetBaseDate.ToString)
                End If
                If m_objContract.GetContractConditions.HasPossessionDate Then
                    PopulateDate(cmdDateOfPossession, m_objContract.GetContractConditions.GetPossessionDate.ToString)
                End If
                If m_objContract.GetContractConditions.HasOriginalCompletionDate Then
                    PopulateDate(cmdOrigCompletionDate, m_objContract.GetContractConditions.GetOriginalCompletionDate.ToString)
                End If
                If m_objContract.GetContractConditions.HasCommissionedDate Then
                    PopulateDate(cmdCommissionDate, m_objContract.GetContractConditions.GetCommissionedDate.ToString)
                End If

                'set default so doesn't look blank
                txtContractSum.Text = FormatValue(0)
                If m_objContract.GetContractConditions.HasContractSum AndAlso
                        m_objContract.GetContractConditions.GetContractSum.HasAmount Then
                    ' The amount is turned into text and then parsed by CDec before FormatValue
                    ' receives it.
                    txtContractSum.Text = FormatValue(CDec(m_objContract.GetContractConditions.GetContractSum.GetAmount.ToString))
                End If

                txtDefectsPeriod.Text = FormatIntValue(0)
                If m_objContract.GetContractConditions.HasDefects AndAlso
                        m_objContract.GetContractConditions.GetDefects.HasAmount Then
                    ' The defects amount and its time period are replaced together and only when
                    ' an amount exists. Without one, the period pick keeps the plural-months
                    ' default set earlier.
                    txtDefectsPeriod.Text = FormatIntValue(m_objContract.GetContractConditions.GetDefects.GetAmount.Value)
                    cboPickDefectsPeriod.Text = m_objContract.GetContractConditions.GetDefects.GetTimePeriod.ToString
                End If

                txtRateofDamages.Text = FormatValue(0)
                If m_objContract.GetContractConditions.HasDamages Then
                    objDamages = m_objContract.GetContractConditions.GetDamages
                    If objDamages.HasAmount Then
                        txtRateofDamages.Text = FormatValue(CDec(objDamages.GetAmount.ToString))
                        cboPickDamagesPeriod.Text = objDamages.GetTimePeriod.ToString
                    End If
                End If

                txtAdvancePayment.Text = FormatValue(0)
                If m_objContract.GetContractConditions.HasMainContractorAdvancePayment AndAlso
                        m_objContract.GetContractConditions.GetMainContractorAdvancePayment.HasAmount Then
                    txtAdvancePayment.Text = FormatValue(CDec(m_objContract.GetContractConditions.GetMainContractorAdvancePayment.GetAmount.ToString))
                End If

                ' PopulateCurrentStatusPanel also writes this label with its own computed sum, so
                ' the text that ends up showing comes from whichever of the two runs last.
                lblRevisedEstimatedContractSum.Text = FormatValue(0)
                If m_objContract.GetContractConditions.HasAnticipatedValue Then
                    lblRevisedEstimatedContractSum.Text = FormatValue(CDec(m_objContract.GetContractConditions.GetAnticipatedValue.GetAmount.ToString))
                End If

                If m_objContract.GetContractConditions.HasPeriodFinalDateOfPayment Then
                    txtPeriodFinalPayment.Text = m_objContract.GetContractConditions.GetPeriodFinalDateOfPayment.ToString
                    ' Worked case: if the stored period equals
                    ' INT_PERIOD_FINALPAYMENT_PAYMENTCERTS the flag stays True; any other number,
                    ' such as one higher, sets it False.
                    If CDbl(txtPeriodFinalPayment.Text) = INT_PERIOD_FINALPAYMENT_PAYMENTCERTS Then
                        m_bPrevPeriodFinalPaymentForPaymentCertsWarningNeeded = True
                    Else
                        m_bPrevPeriodFinalPaymentForPaymentCertsWarningNeeded = False
                    End If
                End If

                If m_objContract.GetContractConditions.HasFullRetentionPercentage Then
                    txtFullRetention.Text = m_objContract.GetContractConditions.GetFullRetentionPercentage.ToString
                End If

                If m_objContract.GetContractConditions.HasHalfRetention Then
                    txtHalfRetention.Text = m_objContract.GetContractConditions.GetHalfRetention.ToString
                End If
                If m_objContract.GetContractConditions.HasRetentionBond Then
                    chkRetentionBond.Checked = m_objContract.GetContractConditions.GetRetentionBond.Value
                    ' A retention bond takes the place of retention, so both percentages are
                    ' forced to "0" and locked. Clearing the bond unlocks them but leaves the
                    ' zeros in place.
                    If chkRetentionBond.Checked Then
                        txtFullRetention.Text = "0"
                        txtFullRetention.Enabled = False
                        txtHalfRetention.Text = "0"
                        txtHalfRetention.Enabled = False
                    Else
                        txtFullRetention.Enabled = True
                        txtHalfRetention.Enabled = True
                    End If
                Else
                    chkRetentionBond.Checked = False
                    txtFullRetention.Enabled = True
                    txtHalfRetention.Enabled = True
                End If

                ' The periodic and staged choices stay hidden unless the contract records
                ' IsPeriodic. When they are shown, the staged button is always the opposite of the
                ' periodic one.
                If m_objContract.GetContractConditions.HasIsPeriodic Then
                    lblPeriodic.Visible = True
                    rdbPeriodic.Visible = True
                    lblStagePayments.Visible = True
                    rdbStaged.Visible = True
                    rdbPeriodic.Checked = m_objContract.GetContractConditions.GetIsPeriodic.Value
                    rdbStaged.Checked = Not rdbPeriodic.Checked
                End If

            End If

            ' Because the handler is attached only after population, the employer and contractor
            ' values set above by RefreshEmployer and RefreshContractor do not raise it.
            AddHandler cmdPickEmployer.SelectedValueChanged, AddressOf cmdPickContractor_SelectedValueChanged
        Catch ex As Exception
            ShowExceptionMessageBox(ex)
        End Try
    End Sub

#End Region

#Region "Show Dialog For Creating JIP Form"

    ''' <summary>
    ''' True while the job in progress dialog saves the job before it opens: a new job saved then
    ''' keeps its editor (frmEditorTab.SaveJob), so the dialog's amounts are saved into it on OK.
    ''' </summary>
    Friend SavingForJobInProgress As Boolean

    ''' <summary>
    ''' Builds the job-in-progress dialog from the same project store, contract and colour palette
    ''' as this form. Its Dirty event goes to MakeDirty, so edits in the dialog mark this editor as
    ''' changed. ShowJobInProgressDialog reuses m_frmNew, so this must run before the button is
    ''' used.
    ''' </summary>
    Private Sub CreateJobInProgressForm()
        Me.m_frmNew = New frmJobInProgress(Me.m_objProjectStore, Me.m_objContract, Me.m_objCP)
        AddHandler m_frmNew.Dirty, AddressOf MakeDirty
        frmEditorTab.JoinCloseUp(m_frmNew)
        Me.m_frmNew.Populate()
    End Sub

    ''' <summary>
    ''' Steps run in a fixed order: refuse if draft forms exist, ask for confirmation, validate,
    ''' check the two dates, save, refresh the dialog, show it, then save again on OK. Any failed
    ''' step exits before the job is saved.
    ''' </summary>
    Private Sub ShowJobInProgressDialog() Handles cmdJobInProgress.Click
        Try
            'Display an error if there is an IA101 form in draft
            If m_objContract.HasIssuedForms Then
                ' Draft forms are only looked for when the contract has issued forms; zero child
                ' nodes under the drafts element means there is nothing to block.
                If m_objContract.GetDraftForms.getDOMNode.ChildNodes.Count = 0 Then
                    'No draft forms
                Else
                    'Draft forms present
                    MessageBox.Show(m_objContract.GetWorks.GetCompanyName.ToString & " contains draft contract administration forms." & vbCrLf & "To edit the job in progress details, you must delete any draft contract administration forms", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ' The greying of controls is done before leaving, so the form stays usable
                    ' while the drafts remain.
                    DoGreyOuts(False)
                    Exit Sub
                End If
            End If

            If MessageBox.Show("Editing the job in progress details will save the changes you have made to this job. Continue?", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel) = DialogResult.OK Then
                Dim strErrMsg As String = ""
                If ValidateData(strErrMsg) Then
                    'Check that there isn't any clash in of the original completion date with the contract dated. If this is not removed the contract does not write to XML as valid data.
                    If Not cmdOrigCompletionDate.CustomFormat = " " And Not cmdContractDated.CustomFormat = " " Then
                        If cmdOrigCompletionDate.Value < cmdContractDated.Value Then
                            MessageBox.Show("The Contract Date must be prior to the Original Completion Date", "QUAVOVEX Contract Administrator", MessageBoxButtons.OK)
                            Exit Sub
                        End If
                    End If

                    SavingForJobInProgress = True
                    RaiseEvent SaveMe()
                    SavingForJobInProgress = False

                    ' The contract is handed over again and the dialog repopulated so it shows the
                    ' job as just saved, not as it was when CreateJobInProgressForm ran.
                    Me.m_frmNew.Contract = m_objContract
                    Me.m_frmNew.Populate()
                    ' Only OK saves a second time to keep the dialog's changes. Cancel leaves the
                    ' job as saved by the first SaveMe.
                    If m_frmNew.ShowDialog = DialogResult.OK Then
                        'Use changes made in Dialog Form
                        RaiseEvent SaveMe()
                    End If
                Else
                    MessageBox.Show(strErrMsg, "QUAVOVEX Contract Administrator")
                End If
            End If
        Catch ex As Exception
            ShowExceptionMessageBox(ex)
        End Try
    End Sub

#End Region

#Region "Job Details Panel"

    ''' <summary>
    ''' Fills the currency, logo, contract form, revision and job-type controls, plus the output
    ''' folder. Unlike the other panels it can change the model: a missing currency or output
    ''' directory is written into the contract or project.
    ''' </summary>
    Private Sub PopulateJobDetailsPanel()
        Try
            PopulatePickListWithCurrency(cboCurrency)
            PopulatePickListWithLogoOptions()
            PopulatePickListWithContractForms(m_objProjectStore)
            If m_objContract.HasCurrency Then
                cboCurrency.Text = GetCurrencySymbol(m_objContract.GetCurrency().Value) & " " & GetCurrencyName(m_objContract.GetCurrency().Value)
            Else
                ' With no stored currency, the project store's default currency is added to the
                ' contract, so later reads of GetCurrency find a value.
                Dim strDefault As String = m_objProjectStore.GetDefaultCurrency()
                Dim objEnum As New CaltaDor.CurrencyEnum(strDefault)
                m_objContract.AddCurrency(objEnum)
                cboCurrency.Text = GetCurrencySymbol(m_objContract.GetCurrency().Value) & " " & GetCurrencyName(m_objContract.GetCurrency().Value)
            End If
            Dim objIssuer As ContactType

            ' The loop stops at the first team member whose role matches "Issuer" in any case. For
            ' a team of zero the range is 0 To -1 and the loop body never runs.
            For iCounter As Int16 = 0 To CShort(m_objContract.GetJobTeam.GetTeamMemberCount - 1)
                If m_objContract.GetJobTeam.GetTeamMemberAt(iCounter).GetCompanyRole().Value = "Issuer" Then
                    objIssuer = m_objContract.GetJobTeam.GetTeamMemberAt(iCounter)
                    Exit For
                End If
            Next

            ' The contract's own issuer settings take precedence. Only when the contract has no
            ' custom-logo element is the project store's GlobalIssuer used, and with neither
            ' present the RIBA crest is chosen.
            If m_objContract.GetIssuer.HasIsCustomLogo Then
                If m_objContract.GetIssuer.GetIsCustomLogo.GetValue.Value Then
                    cboLogoOption.Text = "Custom logo"
                    txtLogoLocation.Visible = True
                    cmdFormLogoPath.Visible = True
                    txtLogoLocation.Text = m_objContract.GetIssuer.GetIsCustomLogo.GetFileLocation.Value

                Else
                    ' When no custom logo is set, the crest shows unless the issuer explicitly
                    ' marks it hidden; a missing hidden element counts as showing the crest.
                    If m_objContract.GetIssuer.HasIsRIBACrestHidden AndAlso m_objContract.GetIssuer.GetIsRIBACrestHidden.Value Then
                        cboLogoOption.Text = "None"
                    Else
                        cboLogoOption.Text = "RIBA crest"
                    End If
                    txtLogoLocation.Visible = False
                    cmdFormLogoPath.Visible = False
                End If
            Else
                If m_objProjectStore.GlobalIssuer.HasIsCustomLogo Then
                    If m_objProjectStore.GlobalIssuer.GetIsCustomLogo.GetValue.Value Then
                        cboLogoOption.Text = "Custom logo"
                        cmdFormLogoPath.Visible = True
                        txtLogoLocation.Visible = True
                        txtLogoLocation.Text = m_objProjectStore.GlobalIssuer.GetIsCustomLogo.GetFileLocation.Value
                    Else
                        If m_objProjectStore.GlobalIssuer.HasIsRIBACrestHidden AndAlso m_objProjectStore.GlobalIssuer.GetIsRIBACrestHidden.Value Then
                            cboLogoOption.Text = "None"
                        Else
                            cboLogoOption.Text = "RIBA crest"
                        End If
                        txtLogoLocation.Visible = False
                        cmdFormLogoPath.Visible = False
                    End If
                Else
                    cboLogoOption.Text = "RIBA crest"
                    cmdFormLogoPath.Visible = False
                End If
            End If

            If m_objContract.GetWorks.HasCompanyName Then
                txtWorksShortDesc.Text = m_objContract.GetWorks.GetCompanyName().ToString
            End If
            txtJobRef.Text = m_objContract.GetReference.ToString

            ' The key is the revision text and the value is the contract form. It is passed to
            ' PopulateContractRevisions for 05 and 16 contracts.
            Dim dicRevisions As New Dictionary(Of String, CaltaDor.ContractFormType)
            If m_objContract.HasContractRevision Then
                dicRevisions.Add(m_objContract.GetContractRevision.ToString(), m_objContract.GetContractForm)
            End If

            ' contract type in a contract form is mandatory no need for ncessary checking
            If m_objContract.HasContractForm Then
                If m_objContract.GetContractForm.HasFormOfContractType Then
                    SelectedFullContractType = m_objContract.GetContractForm.GetFormOfContractType().ToString()
                    ' The pick list is searched by the shortened name derived after the full type
                    ' is assigned. When it is not found, a clsComboItem is added and selected so
                    ' an unlisted form still displays.
                    cmdPickContractForm.SelectedIndex = cmdPickContractForm.FindStringExact(SelectedShortenedContractType)
                    '' If the contract revision is not included inside the list just create the item and selected
                    If cmdPickContractForm.SelectedIndex = -1 Then
                        cmdPickContractForm.Items.Add(New clsComboItem(SelectedShortenedContractType, m_objContract.GetContractForm))
                        cmdPickContractForm.SelectedIndex = cmdPickContractForm.FindStringExact(SelectedShortenedContractType)
                    End If
                End If

                If Is05Contract Then
                    ' A 05 contract with no stored revision gets a single "2009" entry, so its
                    ' revision list is never empty.
                    If dicRevisions.Count = 0 Then dicRevisions.Add("2009", m_objContract.GetContractForm)
                End If

                ' Only 05 and 16 contracts show a revision choice. Any other form clears the
                ' selected revision and hides the combo behind the other controls.
                If Is05Contract = True Or Is16Contract = True Then
                    PopulateContractRevisions(dicRevisions)
                    If m_objContract.HasContractRevision Then
                        SelectedContractRevision = m_objContract.GetContractRevision.ToString()
                    Else
                        SelectedContractRevision = ""
                    End If
                Else
                    'OGCGOV
                    SelectedContractRevision = ""
                    cboContractRevision.Visible = False
                    cboContractRevision.SendToBack()
                End If
            End If

            ' Each later job kind overwrites _JobType, so the last flag that is True wins. An
            ' archived job that is also in progress ends up labelled "(Job in Progress)".
            If m_objContract.GetIsDemoJob.Value Then
                Me.IsDummyJob = True
                _JobType = "(Demo Job)"
            Else
                Me.IsDummyJob = False
            End If


            If m_objContract.HasIsArchivedJob Then
                If m_objContract.GetIsArchivedJob.Value = True Then
                    Me.IsArchivedJob = True
                    _JobType = "(Archived Job)"
                Else
                    Me.IsArchivedJob = False
                End If
            End If

            If m_objContract.HasIsConvertedJob Then
                If m_objContract.GetIsConvertedJob.Value = True Then
                    Me.IsConvertedJob = True
                    _JobType = "(Converted Job)"
                Else
                    Me.IsConvertedJob = False
                End If
            End If

            ' When the element is absent, the job-in-progress button keeps whatever state it had;
            ' it is only shown for a True value and only hidden for a False one.
            If m_objContract.HasIsJobInProgress Then
                If m_objContract.GetIsJobInProgress.Value Then
                    Me.IsJobInProgress = True
                    cmdJobInProgress.Enabled = True
                    cmdJobInProgress.Visible = True
                    _JobType = "(Job in Progress)"
                Else
                    Me.IsJobInProgress = False
                    cmdJobInProgress.Visible = False
                End If
            End If

            If m_objContract.GetContractForm().HasGenericContractName Then
                txtOther.Text = m_objContract.GetContractForm().GetGenericContractName.Value.ToString()
            End If

            ' Either branch writes the directory back through AddOutputDirectory, so after this
            ' the project holds a value, taken from the store default when none was saved.
            If m_objProject.HasOutputDirectory Then
                Dim strval As String = m_objProject.GetOutputDirectory().ToString()
                txtOutputLocation.Text = strval
                m_objProject.AddOutputDirectory(New Altova.Types.SchemaString(strval))
            Else
                Dim strval As String = m_objProjectStore.GetDefaultOutputDirectory()
                txtOutputLocation.Text = strval
                m_objProject.AddOutputDirectory(New Altova.Types.SchemaString(strval))
            End If

            ' The match ignores case because of Option Compare Text. The free-text box is only
            ' made visible here and never hidden, so it depends on its designer default.
            If cmdPickContractForm.Text = "OTHER" Then
                lblOther.Visible = True
                txtOther.Visible = True
            End If
        Catch ex As Exception
            ShowExceptionMessageBox(ex)
        End Try
    End Sub

#End Region

#Region "Update Company & Contact Info Panel"

    ''' <summary>
    ''' Copies the chosen entry's name, title, email and position from the contact's list into the
    ''' contact's own current fields. Each old field is removed first, so a field the chosen entry
    ''' lacks ends up cleared rather than kept from the previous selection. Returns True on a match
    ''' and False otherwise; the catch path falls through and also yields False.
    ''' </summary>
    Private Function UpdateCompanyContact(whichContactType As WhichContactObject, strName As String) As Boolean
        'Function to update the XML once a contact has been selected from the comboboxes
        Try
            Dim objContact As ContactType = Nothing
            If whichContactType = WhichContactObject.Issuer Then
                objContact = m_objContract.GetIssuer

                ' For an issuer the contract does not have, the function returns before the list
                ' search; Nothing in a Boolean function gives False.
                If m_objContract.HasIssuer = False Then
                    Return Nothing
                End If
            ElseIf whichContactType = WhichContactObject.Employer Then
                objContact = m_objContract.GetContractConditions.GetEmployer
            ElseIf whichContactType = WhichContactObject.Contractor Then
                objContact = m_objContract.GetContractConditions.GetContractor
            End If

            Dim found As Boolean
            With objContact
                For iCounter = 0 To .GetContactCount - 1
                    ' Only the first entry whose name matches strName, in any case, is used; later
                    ' duplicates are ignored.
                    If .GetContactAt(iCounter).GetContactName().ToString() = strName Then
                        If .HasContactName Then
                            .RemoveContactName()
                        End If
                        If .GetContactAt(iCounter).HasContactName Then
                            .AddContactName(New Altova.Types.SchemaString(.GetContactAt(iCounter).GetContactName().ToString()))
                        End If

                        If .HasContactTitle Then
                            .RemoveContactTitle()
                        End If
                        If .GetContactAt(iCounter).HasContactTitle Then
                            .AddContactTitle(New Altova.Types.SchemaString(.GetContactAt(iCounter).GetContactTitle().ToString()))
                        End If

                        If .HasContactEmailAddress Then
                            .RemoveContactEmailAddress()
                        End If
                        If .GetContactAt(iCounter).HasContactEmailAddress Then
                            .AddContactEmailAddress(New Altova.Types.SchemaString(.GetContactAt(iCounter).GetContactEmailAddress().ToString()))
                        End If

                        If .HasContactPosition Then
                            .RemoveContactPosition()
                        End If
                        If .GetContactAt(iCounter).HasContactPosition Then
                            .AddContactPosition(New Altova.Types.SchemaString(.GetContactAt(iCounter).GetContactPosition().ToString()))
                        End If
                        found = True
                        Exit For
                    End If
                Next
            End With
            ' With no match, all four current fields are removed, so a name missing from the list
            ' leaves the contact blank.
            If found = False Then
                With objContact
                    .RemoveContactName()
                    .RemoveContactTitle()
                    .RemoveContactEmailAddress()
                    .RemoveContactPosition()
                End With
                Return False
            End If
            Return True
        Catch ex As Exception
            ShowExceptionMessageBox(ex)
        End Try
    End Function

    ''' <summary>
    ''' Builds clsCAFgenData for the contract and reads its totals. Additions and omissions count
    ''' issued forms only, so draft forms do not change these figures.
    ''' </summary>
    Public Sub PopulateCurrentStatusPanel()
        Try
            'Get the values using the CAFgenData class and reutrning it as a formatted string.
            Dim objCAFgenData As New clsCAFgenData(m_objContract, Nothing, False)
            lblAdditions.Text = FormatValue(objCAFgenData.GetTotalAdditionsInContract(clsCAFgenData.IncludeIssueOrDraft.IssueOnly))
            lblOmissions.Text = FormatValue(objCAFgenData.GetTotalOmissionsInContract(clsCAFgenData.IncludeIssueOrDraft.IssueOnly))
            ' This replaces the anticipated value that PopulateContractConditionsPanel placed in
            ' the same label.
            lblRevisedEstimatedContractSum.Text = FormatValue(objCAFgenData.CalculateAdjustedContractSumInContract())
            lblAmountCertified.Text = FormatValue(objCAFgenData.GetTotalCertifiedAmountInJob())
            lblDefectsLiabilityEnd.Text = GetDefectsLiabilityEndDate(m_objContract, "", False)
            lblExtendedCompletionDate.Text = objCAFgenData.GetCompletionDateRevisedOfJob(clsCAFgenData.DateType.LongDate)
            ' The advance-payment total is converted with CDec before FormatValue receives it.
            lblAdvancePayment.Text = FormatValue(CDec(GetTotalAdvancePayment(m_objContract)))
        Catch ex As Exception
            ShowExceptionMessageBox(ex)
        End Try
    End Sub

#End Region

#Region "Works Panel"

    ''' <summary>
    ''' Each box is filled only when its element and every parent element exist. Any exception is
    ''' caught without a message, leaving the boxes not yet reached as they were.
    ''' </summary>
    Private Sub PopulateWorksPanel()
        Try
            If m_objContract.HasWorks Then
                If m_objContract.GetWorks().HasNotes Then
                    txtWorksDesc.Text = m_objContract.GetWorks().GetNotes().ToString()
                End If

                If m_objContract.GetWorks().HasPostalAddress Then
                    If m_objContract.GetWorks.GetPostalAddress.HasPostCode Then
                        txtWorksPostCode.Text = m_objContract.GetWorks.GetPostalAddress.GetPostCode().ToString()
                    End If
                    If m_objContract.GetWorks.GetPostalAddress.HasTelephoneNumber Then
                        txtWorksPhoneNo.Text = m_objContract.GetWorks.GetPostalAddress.GetTelephoneNumber().ToString()
                    End If
                    If m_objContract.GetWorks.GetPostalAddress.HasFaxNumber Then
                        txtWorksFaxNo.Text = m_objContract.GetWorks.GetPostalAddress.GetFaxNumber().ToString()
                    End If

                    ' The works email is read inside the postal-address check, so a job with an
                    ' email but no postal address shows no email.
                    If m_objContract.GetWorks.HasContactEmailAddress Then
                        txtEmail.Text = (m_objContract.GetWorks.GetContactEmailAddress().ToString())
                    End If

                    ' Up to five address lines fill the five boxes in order, and each count test
                    ' guards its own index. A sixth line or more is not shown.
                    If m_objContract.GetWorks.GetPostalAddress.HasAddressLine Then
                        txtWorksAddr1.Text = m_objContract.GetWorks.GetPostalAddress.GetAddressLineAt(0).ToString()
                        If m_objContract.GetWorks.GetPostalAddress.GetAddressLineCount() >= 2 Then
                            txtWorksAddr2.Text = m_objContract.GetWorks.GetPostalAddress.GetAddressLineAt(1).ToString()
                        End If
                        If m_objContract.GetWorks.GetPostalAddress.GetAddressLineCount() >= 3 Then
                            txtWorksAddr3.Text = m_objContract.GetWorks.GetPostalAddress.GetAddressLineAt(2).ToString()
                        End If
                        If m_objContract.GetWorks.GetPostalAddress.GetAddressLineCount() >= 4 Then
                            txtWorksAddr4.Text = m_objContract.GetWorks.GetPostalAddress.GetAddressLineAt(3).ToString()
                        End If
                        If m_objContract.GetWorks.GetPostalAddress.GetAddressLineCount() >= 5 Then
                            txtWorksAddr5.Text = m_objContract.GetWorks.GetPostalAddress.GetAddressLineAt(4).ToString()
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Change Colour Theme"

    ''' <summary>
    ''' Recolours the toolbar and status panel. With no palette passed it falls back to m_objCP, the
    ''' palette this form already holds.
    ''' </summary>
    Public Sub loadTheme(Optional objCP As ColourPalette = Nothing)
        If objCP Is Nothing Then objCP = m_objCP
        pnlToolBar.BackColor = objCP.ButtonColour
        pnlCurrentStatus.BackColor = objCP.BlueBackground
    End Sub
#End Region

End Class
