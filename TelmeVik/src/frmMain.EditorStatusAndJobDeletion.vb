' Holds the main form's editor-status checks, the job and form deletion flows, and the filter that
' tells the CAF control whether the issuer acts as CA. Everything works off the shared fields
' m_frmEditorTab, m_objActiveProject, m_strSelectedJobID and m_ActiveFormTitle. Both deletions
' call CloseEditor first, which blocks them when the editor refuses to close. After that they call
' ProjectStore to delete and rebuild the grids and toolbar state. Option Compare Text makes every
' string "=" here case-insensitive, including the contract-type and form-title matches.
Option Compare Text

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Progress Window:


#Region "Status"
    ''' <summary>
    ''' True whenever an editor reference is held, even if that editor is hidden.
    ''' </summary>
    Public Function IsEditorOpen() As Boolean
        If Not m_frmEditorTab Is Nothing Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function IsProgressBarActive() As Boolean
        ' A progress form that exists but is hidden counts as inactive.
        If (Not m_frmProgress Is Nothing AndAlso m_frmProgress.Visible) Then
            Return True
        End If
        Return False
    End Function

    Private Function IsEditorJobDetails() As Boolean
        If Not m_frmEditorTab Is Nothing Then
            If m_frmEditorTab.IsThisAJobEditor() Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns True when no editor is open, so callers can go on. It returns False only when
    ''' DoClose refuses. In that case the title fields are left untouched.
    ''' </summary>
    Private Function CloseEditor(ByVal blnKeepActiveProjectCheckedOut As Boolean, ByVal blnDeleting As Boolean, Optional ByVal blnAddingForm As Boolean = False) As Boolean
        Dim blnRet As Boolean = True
        If Not m_frmEditorTab Is Nothing Then
            blnRet = m_frmEditorTab.DoClose(blnKeepActiveProjectCheckedOut, blnDeleting, blnAddingForm)
            If blnRet = False Then
                ' The close was refused, so the grid goes back to the active project's job so that
                ' selection and editor agree.
                UcJobExplorer1.SelectJobInGrid(m_objActiveProject.GetProjectID.ToString)
                Return False
            End If

            Try
                ' The editor reference is checked again after DoClose. Any failure while switching
                ' panels is swallowed, so it cannot turn a successful close into a failure.
                If Not m_frmEditorTab Is Nothing AndAlso m_frmEditorTab.IsThisAJobEditor Then
                    JobExpVisible(True)
                    ShowPanels()
                    ActiveJobExplorerVisible(False)
                Else
                    JobExpVisible(False)
                    ShowPanels()
                    ActiveJobExplorerVisible(True)
                End If

            Catch ex As Exception
            End Try
        Else
            blnRet = True
        End If

        ' The active-title fields are cleared and toolbar greyouts reset whether or not an editor
        ' was open.
        m_ActiveFormTitle = ""
        UcActiveJob1.ActiveFormTitle = ""
        UcJobExplorer1.ActiveJobTitle = ""
        UcJobExplorer1.DoToolBarGreyouts("")
        Return blnRet

    End Function

#End Region

    Public Sub Clear()
        m_strSelectedJobID = ""
    End Sub

#Region "Job Deletion"

    ''' <summary>
    ''' Works on m_strSelectedJobID. When blnQuiet is True the confirmation is skipped, but the
    ''' message box is still built.
    ''' </summary>
    Private Sub DeleteJob(Optional ByVal blnQuiet As Boolean = False)
        ' If there is a job selected then it will be deleted and the next job selected if there is one
        Dim objMessageBox As frmMessageBox

        UcJobExplorer1.SelectNextJob("")
        Try
            If CloseEditor(False, False) = False Then Exit Sub
            ' If the selected job is not the active project, that project's checkout is released
            ' before deleting.
            If Not m_objActiveProject Is Nothing AndAlso Not m_strSelectedJobID = m_objActiveProject.GetProjectID.ToString Then
                UndoCheckoutProject(False)
            End If
            Dim strJobTitle As String = UcJobExplorer1.SelectedJobTitle
            ' An empty title (or any case variant of "") becomes "undefined job" in the prompt.
            If strJobTitle = "" Then strJobTitle = "undefined job"
            Dim strLongMessage As String = "Deleting " & strJobTitle & ", will also delete all its associated draft and issued forms. " & _
                                            "Once deleted, you will NOT be able to retrieve this information. " & _
                                            "PDFs of issued forms will not be deleted."
            objMessageBox = New frmMessageBox(CAFgenConsts.modPublicValues.ProductName, "Warning", strLongMessage, "Are you sure you want to delete " & _
                            strJobTitle & "?", "More about deleting jobs", _
            "CAhelp_jobDelete.htm", frmMessageBox.CustomMessageType.OkCancel, frmMessageBox.CustomIconType.WarningIcon, 678, 175)

            If blnQuiet Then
                'DR 20096
                SetActiveProject(False)
                ProjectStore.DeleteJob(m_strSelectedJobID)
                UndoCheckoutProject(False) 'DR 20796
                ' After deletion the next job is selected. If there is none, the selected ID is
                ' cleared, so it never points at a deleted job.
                If (UcJobExplorer1.SelectNextJob("") = False) Then
                    Clear()
                End If
            Else
                If objMessageBox.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    'DR 20096
                    SetActiveProject(False)

                    ProjectStore.DeleteJob(m_strSelectedJobID)
                    UndoCheckoutProject(False) 'DR 20796

                    If (UcJobExplorer1.SelectNextJob("") = False) Then
                        Clear()
                    End If
                End If
            End If
            ' The job list and greyouts are refreshed even when the user pressed Cancel.
            ShowAllJobs() 'SDR22687
            DoToolBarGreyOuts()

        Catch exExcept As Exception
            ' Any failure releases the checkout before the error is shown.
            Call UndoCheckoutProject(False)
            CAFgenConsts.modPublicValues.ShowExceptionMessageBox(exExcept)
        End Try
    End Sub


    Private Function DeleteForm(ByVal blnDeleting As Boolean) As Boolean
        Try
            ' The editor is closed only when it shows the selected form. Titles match in the form
            ' "No. Title", e.g. 3 and "Valuation" give "3. Valuation".
            If m_ActiveFormTitle = UcActiveJob1.SelectedFormNo & ". " & UcActiveJob1.SelectedFormTitle Then
                If CloseEditor(True, blnDeleting) = False Then
                    Return False
                End If
            End If

            If DeleteWithPaymentPackageLogic() Then
                ' The save happens before the contract-condition reads below, so a False return
                ' from that block still leaves the form deleted.
                SaveProject(IsEditorJobDetails, True, False, False) ' this code commits the deletion of the form          ' DR20562
            Else
                Return False
            End If

            Dim blnNomSubs As Boolean = False
            Dim blnSecComp As Boolean = False

            Try
                ' The two flags choose which columns LoadMiddleGrid shows. A missing condition
                ' throws and ends the method with False and no refresh.
                If m_objActiveProject.GetContract.GetContractConditions.GetNominatedSubContractorsAllowed.Value Then
                    blnNomSubs = True
                End If
                If m_objActiveProject.GetContract.GetContractConditions.GetSectionalCompletionAllowed.Value Then
                    blnSecComp = True
                End If
            Catch exc As Exception
                Dim dummy = exc.Message
                Return False
            End Try

            UcActiveJobExplorer1.LoadMiddleGrid(blnSecComp, blnNomSubs)
            Dim ActiveJobStartPointFormRef As String = UcActiveJob1.NextFormRef
            ' An empty NextFormRef leaves the selection as it is.
            If Not String.IsNullOrEmpty(ActiveJobStartPointFormRef) Then
                UcActiveJob1.SelectForm(ActiveJobStartPointFormRef)
            End If

            DoFilter()
            DoGreyOuts()

        Catch exexcept As Exception
            UndoCheckoutProject(False)
            CAFgenConsts.modPublicValues.ShowExceptionMessageBox(exexcept)
            Return False
        End Try
        Return True
    End Function

#End Region

    Private Function isDB(ByVal strContractType As String) As Boolean
        ' Only these two contract types count as DB, in any letter case.
        Return (strContractType = "DB 05" Or strContractType = "DB 16")
    End Function

    ''' <summary>
    ''' Non-DB contracts use the project issuer's IsCA with no role. DB contracts pass the project
    ''' issuer's role but the global issuer's IsCA. If neither branch applies, the global IsCA is
    ''' used with no role, and only for a non-empty contract type.
    ''' </summary>
    Private Sub SetArchitect_or_CAInCAF(ByVal strContractType As String, ByVal vstrContractRev As String)
        If Not isDB(strContractType) Then
            If Not m_objActiveProject Is Nothing Then
                If m_objActiveProject.GetContract.GetIssuer.HasIsCA Then
                    UcCAF1.Filter(strContractType, m_objActiveProject.GetContract.GetIssuer.GetIsCA.Value, "", vstrContractRev)
                    Exit Sub
                End If
            End If
        Else
            If m_objActiveProject.GetContract.GetIssuer.HasIssuerRole Then
                Dim strOrgRole As String = m_objActiveProject.GetContract.GetIssuer.GetIssuerRole.Value
                UcCAF1.Filter(strContractType, ProjectStore.GlobalIssuer.GetIsCA.Value, strOrgRole, vstrContractRev)
                Exit Sub
            End If
        End If

        If Not String.IsNullOrEmpty(strContractType) Then
            UcCAF1.Filter(strContractType, ProjectStore.GlobalIssuer.GetIsCA.Value, "", vstrContractRev)
        End If
    End Sub

End Class
