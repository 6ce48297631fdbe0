Option Compare Text
Option Explicit On
Imports Microsoft.VisualBasic.ControlChars
Imports System.Security
Imports CAFgenConsts.modPublicValues
Imports CAFProjectStore.clsProjectStore
Imports CaltaDor

Partial Public Class frmEditorJobDetails
    Inherits System.Windows.Forms.Form

    'Join variables to add forms.

#Region "Join Code Library"

    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' Creates a form library to be added to contract details object from info
    ''' entered in the  Job In Progress form.
    ''' </summary>
    ''' <returns>The built form library</returns>
    ''' <remarks>
    '''  1) The new forms for the form of contract
    '''  2) The Architect's Instruction updates
    '''  3) The Interim Certificate updates
    '''  4) Revision to Completion Date form updates
    '''  5) Has Cert of Practical Completion
    '''  6) The Statement of Reimbursement
    '''  7) The Statement of Retention
    '''  
    '''  NOTE: that the payments are not handled through FormLib they are added to
    '''  the PartVContractType
    ''' </remarks>
    ''' ----------------------------------------------------------------------------
    Private Function BuildJIPFormLib() As CaltaDor.FormLibType

        ' Any exception in the build is swallowed and the method returns Nothing, so callers must
        ' treat Nothing as failure. Examples are CDec on an empty or non-numeric text box, or a
        ' control of another type in either panel. Changes already written to m_objContract or to
        ' section objects before the failure stay in place.
        Try
            Dim i As Integer
            Dim j As Integer

            'Create the FormLibType for the JIP info
            Dim objFormLib As CaltaDor.FormLibType = New CaltaDor.FormLibType

            'Create payment, reimbursement and retention items
            Dim objPayment As CaltaDor.PaymentType
            Dim objReimbursement As CaltaDor.ReimbursementType
            Dim objRetention As CaltaDor.RetentionType

            'Create form descriptor items
            Dim objFormDescriptor As FormDescriptor = Nothing

            Dim objItem As CaltaDor.ItemType

            'Create monetary values
            Dim objMonetaryValue As CaltaDor.MonetaryValueType

            Dim objPrac As CaltaDor.PracCompType
            Dim objSection As CaltaDor.SectionType
            Dim decAmount As Decimal

            Dim objNSC As ucNSCInProgress
            Dim objSection2 As ucSectionInProgress
            'BUILD THE FORMLIB IN THE CORRECT ORDER
            With m_frmNew

                'WHATEVER DIFFERENCES EXIST MUST BE HANDLED
                'IN THE ORDER OF WHERE THEY WOULD BE IN THE CONTRACT DOCUMENTS

                '1) All forms other than the Schedule	------------------------------------------------------------------------
                For i = 0 To .lvFormNumbering.Items.Count - 1
                    ' Rows numbered "1" are skipped here, and the forms inserted on demand below
                    ' all use number 1. CInt on a non-numeric row text throws and ends the build.
                    If .lvFormNumbering.Items(i).Text <> "1" Then
                        InsertJIPForm(objFormLib, CType(.lvFormNumbering.Items(i).Tag, FormDescriptor), CInt(.lvFormNumbering.Items(i).Text))
                    End If
                Next

                '2) The Architects Instruction------------------------------------------------------------------------------
                If CDec(.txtTotEstAdditions.Text) <> 0 Or CDec(.txtTotEstOmmissions.Text) <> 0 Then

                    'First, has an Architect's Instruction already been included in the contract
                    If objFormLib.HasArchitectsInstruction = False Then

                        'No so first check to see if it is part of the contract and if not add the default form

                        For i = 0 To Me.m_objContract.GetContractForm.GetFormCount() - 1
                            ' Or evaluates every comparison, and with Option Compare Text the
                            ' title match is case-insensitive. The loop only overwrites
                            ' objFormDescriptor on a match. With no match, the value left by an
                            ' earlier step, or Nothing, is what gets inserted.
                            If CAFgenConsts.modPublicValues.STR_FORMNAME_ARCHITECTS_INSTRUCTION = Me.m_objContract.GetContractForm.GetFormAt(i).GetFormTitle.ToString Or
                                    CAFgenConsts.modPublicValues.STR_FORMNAME_INSTRUCTION_GENERIC = Me.m_objContract.GetContractForm.GetFormAt(i).GetFormTitle.ToString Or
                                    CAFgenConsts.modPublicValues.STR_FORMNAME_ACA_INSTRUCTION = Me.m_objContract.GetContractForm.GetFormAt(i).GetFormTitle.ToString Then
                                objFormDescriptor = Me.m_objContract.GetContractForm.GetFormAt(i)
                                Exit For
                            End If
                        Next

                        'Now add the form to the FormLibType
                        InsertJIPForm(objFormLib, objFormDescriptor, 1)

                    End If

                    ' One item carries both the addition and the omission totals, even when one of
                    ' them is zero.
                    objItem = New ItemType

                    'There were changes to the contract sum create the EstAddition item type
                    objMonetaryValue = New MonetaryValueType
                    objMonetaryValue.AddAmount(New Altova.Types.SchemaDecimal(CStr(.txtTotEstAdditions.Text)))
                    objItem.AddAddition(objMonetaryValue)

                    'There were changes to the contract sum create the EstOmmission item type
                    objMonetaryValue = New MonetaryValueType
                    objMonetaryValue.AddAmount(New Altova.Types.SchemaDecimal(CStr(.txtTotEstOmmissions.Text)))
                    objItem.AddOmission(objMonetaryValue)

                    'Add the item type to the Architect's Instruction
                    objFormLib.GetArchitectsInstruction.AddItems(objItem)

                    'Add the adjusted Contract Sum to the Architect's Instruction
                    objMonetaryValue = New MonetaryValueType()

                    ' The adjusted contract sum is the contract sum plus estimated additions minus
                    ' estimated omissions. For example, 250000 + 12000 - 4500 = 257500. Decimal
                    ' keeps this currency arithmetic exact.
                    decAmount = Me.m_objContract.GetContractConditions.GetContractSum.GetAmount().Value + CDec(.txtTotEstAdditions.Text) - CDec(.txtTotEstOmmissions.Text)
                    objMonetaryValue.AddAmount(New Altova.Types.SchemaDecimal(decAmount.ToString))

                    objFormLib.GetArchitectsInstruction.AddAdjustedContractSum(objMonetaryValue)

                End If

                '3) Interim Payment-----------------------------------------------------------------------------------------
                If CDec(.txtAmountCertToDate.Text) <> 0 Then

                    'Add the Interim Payment form
                    If objFormLib.HasInterimCertificate = False Then

                        'No so first check to see if it is part of the contract and if not add the default form
                        For i = 0 To Me.m_objContract.GetContractForm.GetFormCount() - 1
                            ' Any of these six payment-form titles counts as the interim
                            ' certificate for this contract.
                            If CAFgenConsts.modPublicValues.STR_FORMNAME_INTERIM_CERTIFICATE = Me.m_objContract.GetContractForm.GetFormAt(i).GetFormTitle.ToString Or
                                        CAFgenConsts.modPublicValues.STR_FORMNAME_INTERIM_PAYMENT = Me.m_objContract.GetContractForm.GetFormAt(i).GetFormTitle.ToString Or
                                        CAFgenConsts.modPublicValues.STR_FORMNAME_PROGRESS_PAYMENT = Me.m_objContract.GetContractForm.GetFormAt(i).GetFormTitle.ToString Or
                                        CAFgenConsts.modPublicValues.STR_FORMNAME_INTERIM_CERTIFICATE_SHORT = Me.m_objContract.GetContractForm.GetFormAt(i).GetFormTitle.ToString Or
                                        CAFgenConsts.modPublicValues.STR_FORMNAME_STAGE_PAYMENT_CERTIFICATE_GENERIC = Me.m_objContract.GetContractForm.GetFormAt(i).GetFormTitle.ToString Or
                                        CAFgenConsts.modPublicValues.STR_FORMNAME_PAYMENT_NOTICE = Me.m_objContract.GetContractForm.GetFormAt(i).GetFormTitle.ToString Then

                                objFormDescriptor = Me.m_objContract.GetContractForm.GetFormAt(i)
                                Exit For
                            End If
                        Next

                        'Now add the form to the FormLibType
                        InsertJIPForm(objFormLib, objFormDescriptor, 1)

                    End If

                    'Has Amount Certified To date so create the payment
                    objPayment = New PaymentType

                    'Add the net payment
                    objMonetaryValue = New MonetaryValueType
                    objMonetaryValue.AddAmount(New Altova.Types.SchemaDecimal(CStr(.txtAmountCertToDate.Text)))
                    objPayment.AddNetPayment(objMonetaryValue)

                    'Add the Previous Cert Amount as 0
                    objMonetaryValue = New MonetaryValueType
                    ' For a job taken over in progress, the whole amount certified to date is this
                    ' payment's net amount, set against a previous certified amount of zero. For
                    ' example, 80000 certified to date gives a net of 80000 and a previous amount
                    ' of 0.
                    objMonetaryValue.AddAmount(New Altova.Types.SchemaDecimal(CDec(0)))
                    objPayment.AddPrevCertAmount(objMonetaryValue)

                    'Add the payment to the contract formlib
                    objFormLib.GetInterimCertificate.AddPayment(objPayment)

                End If

                '4) Revision to Completion Date-----------------------------------------------------------------------------
                If m_frmNew.radCDYes.Checked Then

                    ' The form is only inserted when none exists yet. Its completion date is
                    ' replaced below either way.
                    If objFormLib.HasRevisionToCompletionDate = False Then
                        ' For a contract form of type "OTHER" no contract form is searched. A
                        ' generic descriptor is built instead, with a fresh GUID as its reference.
                        If Me.m_objContract.GetContractForm.GetFormOfContractType.ToString = "OTHER" Then
                            objFormDescriptor = New CaltaDor.FormDescriptor
                            objFormDescriptor.AddFormCode(New Altova.Types.SchemaString(CAFgenConsts.modPublicValues.STR_FORMCODE_REVISION_TO_COMPLETION_DATE_GENERIC))
                            objFormDescriptor.AddFormTitle(New Altova.Types.SchemaString(CAFgenConsts.modPublicValues.STR_FORMNAME_REVISION_TO_COMPLETION_DATE))
                            objFormDescriptor.AddFormRef(New Altova.Types.SchemaString(CAFgenConsts.modPublicValues.GetGuid()))
                        Else
                            'No so first check to see if it is part of the contract and if not add the default form
                            For i = 0 To Me.m_objContract.GetContractForm.GetFormCount() - 1
                                If CAFgenConsts.modPublicValues.STR_FORMNAME_REVISION_TO_COMPLETION_DATE = Me.m_objContract.GetContractForm.GetFormAt(i).GetFormTitle.ToString Or
                                        CAFgenConsts.modPublicValues.STR_FORMNAME_EXTENSION_OF_TIME = Me.m_objContract.GetContractForm.GetFormAt(i).GetFormTitle.ToString Or
                                        CAFgenConsts.modPublicValues.STR_FORMNAME_ADJUSTMENT_TO_COMPLETION_DATE = Me.m_objContract.GetContractForm.GetFormAt(i).GetFormTitle.ToString Then

                                    objFormDescriptor = Me.m_objContract.GetContractForm.GetFormAt(i)
                                    Exit For
                                End If
                            Next

                        End If

                        'Now add the form to the FormLibType
                        InsertJIPForm(objFormLib, objFormDescriptor, 1)

                    End If

                    ' Any existing new completion date is removed first, so the form ends up with
                    ' exactly one.
                    If objFormLib.GetRevisionToCompletionDate().HasNewCompDate Then
                        objFormLib.GetRevisionToCompletionDate().RemoveNewCompDate()
                    End If

                    ' A CustomFormat of a single space is how the picker is shown blank, meaning
                    ' no date was chosen, so today's date is written instead. The branches give
                    ' different text. CStr of the Date uses the current culture's short date, with
                    ' the time if it is not midnight. ToLongDateString uses the culture's long
                    ' date.
                    If m_frmNew.dpCompletionDate.CustomFormat <> " " Then
                        'Add the NewDate
                        objFormLib.GetRevisionToCompletionDate().AddNewCompDate(New Altova.Types.SchemaString(CStr(m_frmNew.dpCompletionDate.Value)))
                    Else
                        objFormLib.GetRevisionToCompletionDate().AddNewCompDate(New Altova.Types.SchemaString(Now.ToLongDateString().ToString))
                    End If

                    ' This writes the revised completion date into the contract conditions as well
                    ' as the form library. Building the library therefore changes m_objContract as
                    ' a side effect.
                    If m_frmNew.dpCompletionDate.CustomFormat <> " " Then
                        ' The contract conditions keep a single revised completion date, so the
                        ' old one is removed before the new one is added.
                        If m_objContract.GetContractConditions.HasRevisedCompletionDate Then
                            m_objContract.GetContractConditions.RemoveRevisedCompletionDate()
                        End If

                        'Add the NewDate
                        m_objContract.GetContractConditions.AddRevisedCompletionDate(New Altova.Types.SchemaString(CStr(m_frmNew.dpCompletionDate.Value)))
                    Else
                        If m_objContract.GetContractConditions.HasRevisedCompletionDate Then
                            m_objContract.GetContractConditions.RemoveRevisedCompletionDate()
                        End If
                        'Add the NewDate
                        m_objContract.GetContractConditions.AddRevisedCompletionDate(New Altova.Types.SchemaString(Now.ToLongDateString().ToString))
                    End If

                End If

                '5) Has Cert of Practical Completion----------------------------------------------------------------------------------
                If m_frmNew.radPCYes.Checked Then
                    ' The certificate form is only inserted if the library lacks one. The
                    ' practical completion entry itself is always replaced below.
                    If objFormLib.HasCertificateOfPracticalCompletion = False Then

                        'First check to see if it is part of the contract and if not add the default form
                        For i = 0 To Me.m_objContract.GetContractForm.GetFormCount() - 1
                            If CAFgenConsts.modPublicValues.STR_FORMNAME_PRACTICAL_COMPLETION = Me.m_objContract.GetContractForm.GetFormAt(i).GetFormTitle.ToString Or
                                CAFgenConsts.modPublicValues.STR_FORMNAME_COMPLETION_CERTIFICATE_GENERIC = Me.m_objContract.GetContractForm.GetFormAt(i).GetFormTitle.ToString Then
                                objFormDescriptor = Me.m_objContract.GetContractForm.GetFormAt(i)
                                Exit For
                            End If
                        Next

                        'Now add the form to the FormLibType
                        InsertJIPForm(objFormLib, objFormDescriptor, 1)

                    End If

                    'Add the PracticalComp
                    objPrac = New PracCompType

                    ' The main contract's practical completion is marked IsSection False with no
                    ' section reference. Section entries below use True plus the section
                    ' reference.
                    objSection = New CaltaDor.SectionType
                    objSection.AddIsSection(New Altova.Types.SchemaBoolean(False))
                    objPrac.AddSection(objSection)

                    If m_frmNew.dpPracticalCompletiondate.CustomFormat <> " " Then
                        objPrac.AddDateAcheived(New Altova.Types.SchemaString(CStr(m_frmNew.dpPracticalCompletiondate.Value)))
                    Else
                        objPrac.AddDateAcheived(New Altova.Types.SchemaString(Now.ToLongDateString().ToString))
                    End If

                    'Because the Practical Completion is always greater than 0 we
                    'need to remove the old one and add a new one.
                    If objFormLib.GetCertificateOfPracticalCompletion().HasPracticalComp Then
                        objFormLib.GetCertificateOfPracticalCompletion.RemovePracticalComp()
                    End If

                    'Add the Practical Completion to the contract formlib
                    objFormLib.GetCertificateOfPracticalCompletion.AddPracticalComp(objPrac)

                End If

                '6) The Reimbursement Statement------------------------------------------------------------------------------
                If CDec(.txtTotReimbursementAdvPayment.Text) <> 0 Then

                    If objFormLib.HasStatementOfReimbursement = False Then
                        ' Same "OTHER" rule as for the revision to completion date. The generic
                        ' reimbursement descriptor gets its own new GUID.
                        If Me.m_objContract.GetContractForm.GetFormOfContractType.ToString = "OTHER" Then
                            objFormDescriptor = New CaltaDor.FormDescriptor
                            objFormDescriptor.AddFormCode(New Altova.Types.SchemaString(CAFgenConsts.modPublicValues.STR_FORMCODE_REIMBURSEMENT_GENERIC))
                            objFormDescriptor.AddFormTitle(New Altova.Types.SchemaString(CAFgenConsts.modPublicValues.STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT))
                            objFormDescriptor.AddFormRef(New Altova.Types.SchemaString(CAFgenConsts.modPublicValues.GetGuid()))
                        Else
                            'First check to see if it is part of the contract and if not add the default form
                            For i = 0 To Me.m_objContract.GetContractForm.GetFormCount() - 1
                                If CAFgenConsts.modPublicValues.STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT = Me.m_objContract.GetContractForm.GetFormAt(i).GetFormTitle.ToString Then
                                    objFormDescriptor = Me.m_objContract.GetContractForm.GetFormAt(i)
                                    Exit For
                                End If
                            Next
                        End If


                        'Now add the form to the FormLibType
                        InsertJIPForm(objFormLib, objFormDescriptor, 1)

                    End If

                    'Add the reimbursement
                    objReimbursement = New CaltaDor.ReimbursementType()

                    objMonetaryValue = New CaltaDor.MonetaryValueType()
                    objMonetaryValue.AddAmount(New Altova.Types.SchemaDecimal(CStr(.txtTotReimbursementAdvPayment.Text)))
                    objReimbursement.AddThisReimbursement(objMonetaryValue)
                    ' "Main" marks the main contract's entry. NSC entries use the reference shown
                    ' in lblNSCRef instead.
                    objReimbursement.AddContractID(New Altova.Types.SchemaString("Main"))

                    'Add the Reimbursement to the contract formlib
                    objFormLib.GetStatementOfReimbursement.AddReimbursement(objReimbursement)

                End If

                'For every NSC On the Screen

                For i = 0 To .pnlNSCsControls.Controls.Count - 1

                    ' Every control in pnlNSCsControls must be a ucNSCInProgress, or the cast
                    ' throws.
                    objNSC = CType(.pnlNSCsControls.Controls.Item(i), CAFgenEditor.ucNSCInProgress)

                    '6) The Reimbursement Statement for a NSC---------------------------------------------------------
                    If CDec(objNSC.txtTotReimbursementAdvPayment.Text) <> 0 Then

                        ' Once a statement of reimbursement exists, whether added for the main
                        ' contract or an earlier NSC, later NSCs add entries to it instead of
                        ' inserting another form.
                        If objFormLib.HasStatementOfReimbursement = False Then

                            'First check to see if it is part of the contract and if not add the default form
                            For j = 0 To Me.m_objContract.GetContractForm.GetFormCount() - 1
                                If CAFgenConsts.modPublicValues.STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT = Me.m_objContract.GetContractForm.GetFormAt(j).GetFormTitle.ToString Or
                                        CAFgenConsts.modPublicValues.STR_FORMNAME_RECORD_OF_REIMBURSEMENT = Me.m_objContract.GetContractForm.GetFormAt(j).GetFormTitle.ToString Then

                                    objFormDescriptor = Me.m_objContract.GetContractForm.GetFormAt(j)
                                    Exit For
                                End If
                            Next

                            'Now add the form to the FormLibType
                            InsertJIPForm(objFormLib, objFormDescriptor, 1)

                        End If

                        'Add the reimbursement
                        objReimbursement = New CaltaDor.ReimbursementType()

                        objMonetaryValue = New CaltaDor.MonetaryValueType()
                        objMonetaryValue.AddAmount(New Altova.Types.SchemaDecimal(CStr(objNSC.txtTotReimbursementAdvPayment.Text)))
                        objReimbursement.AddThisReimbursement(objMonetaryValue)
                        objReimbursement.AddContractID(New Altova.Types.SchemaString(objNSC.lblNSCRef.Text))

                        'Add the Reimbursement to the contract formlib
                        objFormLib.GetStatementOfReimbursement.AddReimbursement(objReimbursement)

                    End If

                    '7) The Statement of Retention for NSC------------------------------------------------------------------
                    If CDec(objNSC.txtAmountCertToDate.Text) <> 0 Then

                        If objFormLib.HasStatementOfRetention = False Then
                            'First check to see if it is part of the contract and if not add the default form
                            For j = 0 To Me.m_objContract.GetContractForm.GetFormCount() - 1
                                If CAFgenConsts.modPublicValues.STR_FORMNAME_STATEMENT_OF_RETENTION = Me.m_objContract.GetContractForm.GetFormAt(j).GetFormTitle.ToString Or
                                    CAFgenConsts.modPublicValues.STR_FORMNAME_STATEMENT_OF_DEDUCTIONS_GENERIC = Me.m_objContract.GetContractForm.GetFormAt(j).GetFormTitle.ToString Then
                                    objFormDescriptor = Me.m_objContract.GetContractForm.GetFormAt(j)
                                    Exit For
                                End If
                            Next

                            'Now add the form to the FormLibType
                            InsertJIPForm(objFormLib, objFormDescriptor, 1)

                        End If

                        'Add the retention
                        objRetention = New CaltaDor.RetentionType

                        objMonetaryValue = New CaltaDor.MonetaryValueType
                        ' The NSC's amount certified to date is recorded as the retention balance
                        ' due for that NSC.
                        objMonetaryValue.AddAmount(New Altova.Types.SchemaDecimal(CStr(objNSC.txtAmountCertToDate.Text)))
                        objRetention.AddBalDue(objMonetaryValue)
                        objRetention.AddContractID(New Altova.Types.SchemaString(objNSC.lblNSCRef.Text))

                        'Add the retention to the contract formlib
                        objFormLib.GetStatementOfRetention.AddRetention(objRetention)

                    End If

                Next

                'For every Section on the screen
                For i = 0 To .pnlSectionsControls.Controls.Count - 1

                    ' Every control in pnlSectionsControls must be a ucSectionInProgress, or the
                    ' cast throws.
                    objSection2 = CType(.pnlSectionsControls.Controls.Item(i), CAFgenEditor.ucSectionInProgress)

                    '4) Revision to Completion Date---------------------------------------------------------
                    If objSection2.radCDYes.Checked Then

                        ' Unlike the main contract, there is no check for an existing RTCD form
                        ' here. A form is inserted for every section marked with a revised date,
                        ' and the section is then attached to the last entry.
                        If Me.m_objContract.GetContractForm.GetFormOfContractType.ToString = "OTHER" Then
                            objFormDescriptor = New CaltaDor.FormDescriptor
                            objFormDescriptor.AddFormCode(New Altova.Types.SchemaString(CAFgenConsts.modPublicValues.STR_FORMCODE_REVISION_TO_COMPLETION_DATE_GENERIC))
                            objFormDescriptor.AddFormTitle(New Altova.Types.SchemaString(CAFgenConsts.modPublicValues.STR_FORMNAME_REVISION_TO_COMPLETION_DATE))
                            objFormDescriptor.AddFormRef(New Altova.Types.SchemaString(CAFgenConsts.modPublicValues.GetGuid()))
                        Else
                            'No so first check to see if it is part of the contract and if not add the default form
                            For j = 0 To Me.m_objContract.GetContractForm.GetFormCount() - 1
                                If CAFgenConsts.modPublicValues.STR_FORMNAME_REVISION_TO_COMPLETION_DATE = Me.m_objContract.GetContractForm.GetFormAt(j).GetFormTitle.ToString Or
                                        CAFgenConsts.modPublicValues.STR_FORMNAME_EXTENSION_OF_TIME = Me.m_objContract.GetContractForm.GetFormAt(j).GetFormTitle.ToString Or
                                        CAFgenConsts.modPublicValues.STR_FORMNAME_ADJUSTMENT_TO_COMPLETION_DATE = Me.m_objContract.GetContractForm.GetFormAt(j).GetFormTitle.ToString Then
                                    objFormDescriptor = Me.m_objContract.GetContractForm.GetFormAt(j)
                                    Exit For
                                End If
                            Next

                        End If


                        'Now add the form to the FormLibType
                        InsertJIPForm(objFormLib, objFormDescriptor, 1)

                        'Add the Section (if only a section has changed)
                        objSection = New CaltaDor.SectionType
                        objSection.AddIsSection(New Altova.Types.SchemaBoolean(True))
                        objSection.AddsectionRef(New Altova.Types.SchemaString(objSection2.lblSectionRef.Text))

                        'Add the Section to the last RTCD form added
                        objFormLib.GetRevisionToCompletionDateAt(objFormLib.GetRevisionToCompletionDateCount() - 1).AddSection(objSection)

                        ' The new completion date goes on the same last RTCD entry that received
                        ' the section above.
                        If objSection2.dpCompletionDate.CustomFormat <> " " Then
                            'Add the NewDate
                            objFormLib.GetRevisionToCompletionDateAt(objFormLib.GetRevisionToCompletionDateCount() - 1).AddNewCompDate(New Altova.Types.SchemaString(CStr(objSection2.dpCompletionDate.Value)))
                        Else
                            objFormLib.GetRevisionToCompletionDateAt(objFormLib.GetRevisionToCompletionDateCount() - 1).AddNewCompDate(New Altova.Types.SchemaString(Now.ToLongDateString().ToString))
                        End If

                        'WAS BEING ADDED TO PARTIII
                        If objSection2.dpCompletionDate.CustomFormat <> " " Then
                            'Add the NewDate
                            If objSection2.Section.HasRevisedCompletion Then
                                objSection2.Section.RemoveRevisedCompletion()
                            End If
                            ' This writes onto the Section object held by the control, outside the
                            ' form library being built.
                            objSection2.Section.AddRevisedCompletion(New Altova.Types.SchemaString(CStr(objSection2.dpCompletionDate.Value)))
                        Else
                            If objSection2.Section.HasRevisedCompletion Then
                                objSection2.Section.RemoveRevisedCompletion()
                            End If
                            'Add the NewDate
                            objSection2.Section.AddRevisedCompletion(New Altova.Types.SchemaString(Now.ToLongDateString().ToString))
                        End If

                    End If

                    '5) Has Cert of Practical Completion----------------------------------------------------------------------------------
                    If objSection2.radPCYes.Checked Then

                        'First check to see if it is part of the contract and if not add the default form
                        For j = 0 To Me.m_objContract.GetContractForm.GetFormCount() - 1
                            ' OrElse stops at the first matching title. The result is the same as
                            ' Or, since these comparisons have no side effects.
                            If CAFgenConsts.modPublicValues.STR_FORMNAME_PRACTICAL_COMPLETION = Me.m_objContract.GetContractForm.GetFormAt(j).GetFormTitle.ToString OrElse
                                CAFgenConsts.modPublicValues.STR_FORMNAME_COMPLETION_CERTIFICATE_GENERIC = Me.m_objContract.GetContractForm.GetFormAt(j).GetFormTitle.ToString Then
                                objFormDescriptor = Me.m_objContract.GetContractForm.GetFormAt(j)
                                Exit For
                            End If
                        Next

                        'Now add the form to the FormLibType
                        InsertJIPForm(objFormLib, objFormDescriptor, 1)

                        'Add the PracticalComp
                        objPrac = New PracCompType

                        If objSection2.dpPracticalCompletiondate.CustomFormat <> " " Then
                            objPrac.AddDateAcheived(New Altova.Types.SchemaString(CStr(objSection2.dpPracticalCompletiondate.Value)))
                        Else
                            If objSection2.Section.HasProgrammedCompletion Then
                                objSection2.Section.RemoveProgrammedCompletion()
                            End If

                            objPrac.AddDateAcheived(New Altova.Types.SchemaString(Now.ToLongDateString().ToString))
                        End If

                        ' A fresh SectionType is needed here, because the one built for the
                        ' revised date above may already be attached to an RTCD entry.
                        objSection = New CaltaDor.SectionType

                        'Add the Section (if only a section has changed)
                        objSection.AddIsSection(New Altova.Types.SchemaBoolean(True))

                        'Add the Section reference
                        objSection.AddsectionRef(New Altova.Types.SchemaString(objSection2.lblSectionRef.Text))

                        objPrac.AddSection(objSection)

                        'Add the Practical Completion to the last certificate form added
                        objFormLib.GetCertificateOfPracticalCompletionAt(objFormLib.GetCertificateOfPracticalCompletionCount() - 1).AddPracticalComp(objPrac)

                    End If

                Next

            End With

            'Return the formlib
            Return objFormLib

        Catch excArgs As Exception

            'Return Nothing
            Return Nothing

        End Try

    End Function

    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' Adds a formentry object to the formvariations in the JIP form entry library
    ''' </summary>
    ''' <param name="objForm">FormLib object</param>
    ''' <param name="objFormDesc">Formdescriptor to add a copy of to the new Formlib</param>
    ''' <param name="intNumber">Number of the Form</param>
    ''' ----------------------------------------------------------------------------
    Private Function BuildForm(ByVal objForm As Object, ByVal objFormDesc As FormDescriptor, ByVal intNumber As Integer) As Object

        ' objForm is typed Object, so AddIsConvertedForm, AddForm and AddSeqNumber are late-bound
        ' and resolved at run time. The argument must expose all three members, or the call throws
        ' and Nothing is returned.
        Try
            'Dimension a new form descriptor
            Dim objNewFormDesc As FormDescriptor = New FormDescriptor()

            'Add the form code
            objNewFormDesc.AddFormCode(New Altova.Types.SchemaString(objFormDesc.GetFormCode.ToString))

            'Add the form name (title)
            objNewFormDesc.AddFormTitle(New Altova.Types.SchemaString(objFormDesc.GetFormTitle.ToString))

            'Add the form ref
            objNewFormDesc.AddFormRef(New Altova.Types.SchemaString(objFormDesc.GetFormRef.ToString))

            ' Every entry built here is marked as not converted.
            objForm.AddIsConvertedForm(New Altova.Types.SchemaBoolean(False))

            'Add the new form descriptor
            objForm.AddForm(objNewFormDesc)

            ' SeqNumber is the form number widened to Long. Forms inserted on demand always pass
            ' 1.
            objForm.AddSeqNumber(New Altova.Types.SchemaLong(CLng(intNumber)))

            'Return the formentry
            Return objForm

        Catch excArgs As Exception

            'Return nothing
            Return Nothing

        End Try


    End Function

#End Region

End Class
