Option Compare Text
Option Strict Off
Option Explicit On
Imports System.Reflection
Imports CAFgenConsts.modPublicValues
Imports CAFgenConsts
Imports CAFgenNavigator
Imports CAFgenEditor
Imports SynoNia
Imports CaltaDor
Imports CAFgenData

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Member Variables"


#End Region

    ''' <summary>
    ''' Recall the last issued form.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RecallForm(Optional ByVal blnOpenFormAfterRecall As Boolean = True)
        Try

            ' This checks out the contract. Every failure below must undo the checkout, which the
            ' Catch block does.
            SetActiveProject(True)
            Dim objNextSeqForm As Object
            Dim strFormCode As String = "", strSeqNo As String = "", strFormTitle As String = ""
            GetLastIssuedForm(strFormCode, strSeqNo)
            Dim eFormType As CAFgenConsts.modPublicValues.FormType = GetFormType(strFormCode)
            ' If strSeqNo is empty or not numeric, CInt throws. The outer handler then undoes the
            ' checkout and shows the error.
            objNextSeqForm = TelmeVik.modPublicMethods.FindAForm(m_objActiveProject.GetContract(), eFormType, CInt(strSeqNo))
            Dim strPreviewCaption As String = "Preview Last Issued Form"
            Dim bPreviewEditor As Boolean

            ' When a form editor already shows this same form, matched by its form reference, the
            ' recall is applied to it without asking.
            If IsEditorOpen() AndAlso Not m_frmEditorTab.IsThisAJobEditor() Then
                If m_frmEditorTab.Form.GetForm().GetFormRef().ToString() = objNextSeqForm.GetForm().GetFormRef().ToString() Then
                    RecallLastIssuedFormCheckDraftAndComplete(objNextSeqForm, eFormType, True)
                    bPreviewEditor = True
                Else
                    bPreviewEditor = False
                End If
            Else
                bPreviewEditor = False
            End If

            If Not bPreviewEditor Then
                ' For example, sequence number "3" and title "Valuation" give "3. Valuation".
                strFormTitle = strSeqNo & ". " & objNextSeqForm.GetForm().GetFormTitle().ToString()
                If MessageBox.Show("Would you like to preview the last issued form: " & strFormTitle & " in the editor?", strPreviewCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    ' If CloseEditor returns False, nothing is opened. The draft logic event below
                    ' still runs.
                    If (CloseEditor(True, False, False)) Then
                        If Not OpenFormEditorTab(objNextSeqForm) Then
                            ' The editor could not be opened, so the checkout is released. Exit
                            ' Sub also skips the draft logic event below.
                            UndoCheckoutProject(False)
                            MessageBox.Show("Could not open form for editing", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK)
                            DropShield()
                            Exit Sub
                        Else
                            ShowForms(False)
                            RefreshEditorAfterRecall(objNextSeqForm, False)
                        End If
                    End If
                Else
                    ' Choosing No recalls the form without opening it in the editor, then
                    ' refreshes the job images.
                    RecallLastIssuedFormCheckDraftAndComplete(objNextSeqForm, eFormType, blnOpenFormAfterRecall)
                    UcActiveJob1.LoadImages()
                    RefreshEditorAfterRecall(objNextSeqForm, False)
                End If
            End If

            ' This runs after every path except the failed editor open above.
            UcCAF1.RaisePerformDraftLogicEvent()
        Catch ex As Exception
            Call UndoCheckoutProject(False)
            ShowExceptionMessageBox(ex)
        End Try
    End Sub

    Private Sub UcActiveJob1_EditForm(ByVal projID As String, ByVal enFormType As CAFgenConsts.modPublicValues.FormType, ByVal intSeqNo As Integer) Handles UcActiveJob1.EditForm
        OpenFormEditor(projID, enFormType, intSeqNo)
    End Sub

    Private Sub UcActiveJob1_PrintPreview(ByVal projID As String, ByVal enFormType As CAFgenConsts.modPublicValues.FormType, ByVal intSeqNo As Integer) Handles UcActiveJob1.PrintPreview
        Try
            ' This checks out the contract before the form is looked up. Any failure undoes the
            ' checkout.
            SetActiveProject(True)
            Dim objNextSeqForm As Object
            objNextSeqForm = TelmeVik.modPublicMethods.FindAForm(m_objActiveProject.GetContract(), enFormType, intSeqNo)
            RunReport(enFormType, objNextSeqForm, False, False, False, False, False, False)
        Catch ex As Exception
            UndoCheckoutProject(False)
            ShowExceptionMessageBox(New Exception("Error while trying to print preview form from ucActiveJob", ex))
        End Try
    End Sub

#Region "Add Form Into Job"

    ''' <summary>
    ''' The user has clicked the button to add the form in ucActiveForm to the job
    ''' </summary>
    ''' <param name="objWrapper"></param>
    ''' <remarks></remarks>
    Private Sub AddFormIntoJob(ByVal objWrapper As clsNavWrapper)
        Try
            'AR9 - CLOSE ANY EDITOR THAT HAS AN UNSAVED DRAFT ON IT
            If CloseEditor(True, False, True) = False Then Exit Sub

            'AR10 - CHECKOUT THE CONTRACT
            SetActiveProject(True)

            'AR11 - UPDATE THE FORM OF CONTRACT WRAPPER
            objWrapper.FormOfContractType = UcJobExplorer1.SelectedFormOfContractType

            Dim bShowForms As Boolean = True

            'CREATE AN INSTANCE OF THE FORM AND POPULATE FORM NO IN THE DOM
            'AR12
            If Not (InsertCAFIntoActiveJob(objWrapper, False, bShowForms)) Then
                ' ShowForms(True) is skipped when the insert was refused because job details were
                ' incomplete.
                If bShowForms = True Then ShowForms(True)
                Exit Sub
            End If

            'AR13 - DISPLAY NEW FORM TITLE
            If UcActiveJob1.SelectedFormNo <> 0 Then
                ' For example, form number 5 with title "Interim Certificate" gives "5. Interim
                ' Certificate".
                m_ActiveFormTitle = UcActiveJob1.SelectedFormNo.ToString & ". " & UcActiveJob1.SelectedFormTitle
                UcActiveJob1.ActiveFormTitle = m_ActiveFormTitle

                'Carry out any Greying Out
                DoGreyOuts()

            End If
            ' The active job is repopulated whether or not a form number was set, so the new form
            ' shows in the list.
            UcActiveJob1.Populate(m_strSelectedJobID, m_objActiveProject, CStr(UcActiveJobExplorer1.FilterFormsType))

            'AR14, AR15 - POPULATE TREEVIEW AND ANY DISPLAY SELECTED FORM
            Dim bNominatedSubContractorsAllowed As Boolean = False
            Dim bSectionalCompletionAllowed As Boolean = False
            ' Missing contract conditions are ignored. Both flags then stay False, so the middle
            ' grid loads without sectional completion or nominated sub-contractor entries. A flag
            ' that cannot be read keeps its False default.
            Try
                If m_objActiveProject.GetContract().GetContractConditions().GetNominatedSubContractorsAllowed().Value Then bNominatedSubContractorsAllowed = True
            Catch ex As Exception
                Dim strError As String = ex.Message
            End Try
            Try
                If m_objActiveProject.GetContract().GetContractConditions().GetSectionalCompletionAllowed().Value Then bSectionalCompletionAllowed = True

            Catch ex As Exception
                Dim strError As String = ex.Message
            End Try
            UcActiveJobExplorer1.LoadMiddleGrid(bSectionalCompletionAllowed, bNominatedSubContractorsAllowed)
            UcActiveJobExplorer1.ResizeGrids()
            ShowForms(False)
            If UcActiveJobExplorer1.FilterFormsType IsNot Nothing Then
                'FStory139369-CAF3-0079-Display forms based on section selected form MRU
                FilterFormType()
                ' FilterFormsType is not Nothing here, so it converts to the form type string used
                ' for highlighting.
                UcActiveJobExplorer1.HighlightCertainForm(CType(UcActiveJobExplorer1.FilterFormsType, String))
            Else
                UcActiveJobExplorer1.HighlightAllForms()
            End If

        Catch ex As Exception
            Call UndoCheckoutProject(False)
            Call ShowExceptionMessageBox(ex)
        End Try
    End Sub

    Private Sub UcActiveJob1_AddFormIntoJob(ByVal objWrapper As clsNavWrapper) Handles UcActiveJob1.AddFormIntoJob
        AddFormIntoJob(objWrapper)
    End Sub

    Public Function InsertCAFIntoActiveJob(ByVal objNavWrapper As clsNavWrapper, Optional ByVal bAutomatedInsert As Boolean = False, Optional ByRef blnShowForms As Boolean = True) As Boolean
        'Insert A Form of Contract Administration

        Dim strMsg As String = ""

        'FStory75314 -CAF3- 012 - Check if notification type forms
        If IsPastableCAF(objNavWrapper, strMsg, bAutomatedInsert) = False Then
            MessageBox.Show(strMsg, CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        ''' Is contract form selected 
        If CheckContractForm(objNavWrapper.FormCode) = False Then
            'FStory107979 - CAF3081 - Shows warning if contract form is selected
            MessageBox.Show("This form cannot be added to " & m_objActiveProject.GetContract().GetWorks().GetCompanyName().ToString() & ", as it is of the wrong contract type.", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        ElseIf CheckJobForCompleteness(strMsg) = False Then
            'If the following data is missing do not allow forms insert
            '- Employer
            '- Contractor
            '- Contract Sum
            '- Liquidated Damage
            'FStory103323 - CAF3 - 089- show message if the data is missing
            If MessageBox.Show(strMsg, CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK Then
                HideBottomPanel()
                EditJobDetails(True, False)
            End If
            ' Job details editing has already been opened. This tells AddFormIntoJob not to call
            ' ShowForms(True) over it.
            blnShowForms = False
            Return False
        End If

        ' If the draft warning is not accepted, nothing is inserted and False is returned.
        If PerformDraftLogic(objNavWrapper, False, "") Then
            'If accept the warning then insert form else no action
            Return InsertWithPaymentPackageLogic(objNavWrapper)
        End If

        Return False

    End Function

    ''' <summary>
    ''' checks if form is a pastable form
    ''' </summary>
    ''' <param name="objWrapper">The form code of the selected CAForm</param>
    ''' <param name="strMessage">Output variable to hold appropriate error message</param>
    ''' <returns>Boolean flag</returns>
    '''<history>
    ''' 15.11.2012 - FStory75314 -CAF3 -012 - Added check for Notification forms
    '''</history>
    Private Function IsPastableCAF(ByVal objWrapper As clsNavWrapper, ByRef strMessage As String, Optional ByVal bAutomatedInsert As Boolean = False) As Boolean
        Dim strFormCode As String = objWrapper.FormCode
        Select Case strFormCode
            ' Notification forms are refused for manual inserts. An automated insert returns True
            ' here, before the final certificate check below, so it never reaches that check.
            Case STR_FORMCODE_NOTIFICATION_TO_NSC_OF_AMOUNT_INCLUDED_JCT80, STR_FORMCODE_NOTIFICATION_TO_NSC_OF_AMOUNT_INCLUDED_JCT98
                If bAutomatedInsert = True Then
                    Return True
                End If
                strMessage = "Notification to Nominated Sub-Contractor forms can not be inserted into the active job." + ControlChars.NewLine + _
                        "They are automatically generated when an Interim Certificate, including payment due to one or more Nominated Sub-Contractor, is issued."
                Return False
        End Select

        Dim blnPastable As Boolean

        ' Check if a final cert had been created
        If Me.m_objActiveProject.GetContract().HasIssuedForms() Then

            If Me.m_objActiveProject.GetContract().GetIssuedForms().HasFinalCertificate() Then
                blnPastable = False
            Else
                blnPastable = True
            End If
        Else
            blnPastable = True
        End If

        If Not blnPastable Then
            Dim strJobName As String = Me.m_objActiveProject.GetContract().GetWorks().GetCompanyName().ToString()
            'No job name.
            If strJobName = "" Then
                strJobName = Me.m_objActiveProject.GetContract().GetReference().ToString()
            End If
            strMessage = "A final certificate has been issued for '" & strJobName & "'." + ControlChars.NewLine + _
            "You can no longer add contract administration forms to this job."
        End If
        Return blnPastable

    End Function
    Private Function CheckContractForm(ByVal strFormCode As String) As Boolean

        ' Any failure while reading the contract form is treated as a wrong contract type, so the
        ' insert is refused rather than raising.
        Try

            Dim intCount As Integer = Me.m_objActiveProject.GetContract().GetContractForm().GetFormCount()
            Dim intIndex As Integer

            For intIndex = 0 To intCount - 1

                ' Option Compare Text makes this comparison case-insensitive. The form code
                ' matches whatever its casing.
                If Me.m_objActiveProject.GetContract().GetContractForm().GetFormAt(intIndex).GetFormCode().ToString() = strFormCode Then
                    Return True
                End If

            Next

            Return False

        Catch ex As Exception
            Return False

        End Try

    End Function


#End Region

End Class
