' Drives the main window's guidance panels and some of its dialogs. ShowGuidance is the entry
' point for guidance. It sets the guidance library from the contract form, then sends a form to
' ShowFormGuidance and ShowFieldGuidance, a job to ShowJobGuidance, or the whole job to the
' startup pages. The form-side methods build relative keys ("Why/..." for form guidance, "How/..."
' for field guidance) and pass them, with a title, to m_objGuidanceView. For contracts with
' revision "2011", each method replaces "05" with "11" in the contract form name itself. Option
' Compare Text makes every = and Select Case string test below case-insensitive.
Option Compare Text
Option Explicit On

Imports CaltaDor
Imports Altova.Types
Imports CAFgenConsts
Imports CAFgenConsts.modPublicValues
Imports CAFProjectStore.ProjectStore
Imports CAFgenNavigator.ucJobExplorer
Imports CAFgenNavigator.ucActiveJob
Imports System.Net.Mail
Imports CAFgenNavigator.ucActiveJobExplorer
Imports TelmeVik.clsMenuItem
Imports CAFgenEditor
Imports CAFgenNavigator
Imports Microsoft.Win32
Imports System.Security
Imports System.Windows.Forms
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Region "Private Sub"


    ''' <summary>
    ''' Does nothing when m_objGuidanceView is Nothing. isForForm wins over
    ''' isShowGuidanceForAllForms, and job guidance is the fallback. objForm is typed Object, so its
    ''' members are late-bound and resolved at run time. Any exception is caught and discarded, so
    ''' the panels keep whatever they last showed.
    ''' </summary>
    Private Sub ShowGuidance(ByVal objContract As ContractType,
     ByVal isForForm As Boolean, Optional ByVal objForm As Object = Nothing, Optional ByVal isShowGuidanceForAllForms As Boolean = False)

        Try

            If m_objGuidanceView IsNot Nothing Then

                'get the contract forms
                Dim strLongContractForm As String = objContract.GetContractForm().GetFormOfContractType().ToString()

                ' Replace changes every "05" in the name, so "DB 05" under revision "2011" becomes
                ' "DB 11".
                If objContract.HasContractRevision() AndAlso objContract.GetContractRevision.ToString() = "2011" Then
                    strLongContractForm = strLongContractForm.Replace("05", "11")
                End If

                m_objGuidanceView.setGuidanceLibraryName(strLongContractForm)

                ' This runs before the branch is chosen, so it happens for form, all-forms and job
                ' guidance alike.
                Call WriteWindowDiagIntoRegistry(True)


                'if isForForm, then display the guidance for the given form; else, display the guidance for the job
                If isForForm Then

                    ' Uses the draft number when the form has one that is non-zero, and otherwise
                    ' the sequence number. For example, a draft number of 0 with sequence number 3
                    ' gives 3.
                    Dim intInstrucNo As Integer
                    If objForm.HasDraftNumber Then
                        If objForm.GetDraftNumber.Value <> 0 Then
                            intInstrucNo = objForm.GetDraftNumber.Value
                        Else
                            intInstrucNo = objForm.GetSeqNumber.Value
                        End If
                    Else
                        intInstrucNo = objForm.GetSeqNumber.Value

                    End If

                    Dim enFormType As CAFgenConsts.modPublicValues.FormType = GetFormType(objForm.GetForm.GetFormCode.ToString())


                    ' Both calls take the active project's contract rather than objContract. Form
                    ' guidance is shown before field guidance, and each call rebuilds the library
                    ' name and title on its own.
                    ShowFormGuidance(m_objActiveProject.GetContract(), objForm, enFormType, intInstrucNo)

                    ShowFieldGuidance(m_objActiveProject.GetContract(), objForm, enFormType, intInstrucNo)

                ElseIf isShowGuidanceForAllForms = True Then

                    ShowGuidanceForAllFormsInJob(objContract)

                Else
                    ShowJobGuidance("")
                End If


            End If

        Catch ex As Exception

        End Try


    End Sub


    ''' <summary>
    ''' Reads the contract type and revision from the editor's job details tab rather than from a
    ''' contract object, so it follows what is selected there. The title is the job title, a space
    ''' and the contract type.
    ''' </summary>
    Private Sub ShowJobGuidance(Optional strWhichTabDefaultIsJobDetails As String = "")


        Dim strFormTitle As String = ""
        Dim strFormNameForHelpSet As String = ""
        Dim strHelpPathTwo As String = ""

        Dim strContractType As String = String.Empty


        strContractType = m_frmEditorTab.JobDetails.SelectedFullContractType


        Dim strContactRevision As String = m_frmEditorTab.JobDetails.SelectedContractRevision

        If strContactRevision = "2011" Then
            'change 05 forms to 11 forms
            strContractType = strContractType.Replace("05", "11")
        End If


        strFormTitle = m_frmEditorTab.JobDetails.JobTitle + " " + strContractType


        ' Listed 05, 11 and 16 forms get the "Why/" and "How/" layout. Any other contract type
        ' falls to Case Else, which uses the flat keys "JobDetails" and "JobDetailsEd".
        Select Case strContractType

            Case "DB 05", "IC 05", "ICD 05", "SBC 05", "MW 05", "MWD 05", "MWD/SCOT 05", "MW/SCOT 05", "SBC/SCOT 05", "DB 11", "IC 11", "ICD 11", "SBC 11", "MW 11", "MWD 11", "MWD/SCOT 11", "MW/SCOT 11", "SBC/SCOT 11", "DB 16", "IC 16", "ICD 16", "SBC 16", "MW 16", "MWD 16", "MWD/SCOT 16", "MW/SCOT 16", "SBC/SCOT 16"

                Dim strCFA_Form_Contractor_employer_Foldername As String

                ' Only DB forms get an issuer folder prefix. For example, DB 11 with a contractor
                ' issuer and tab "Team" gives "Contractor forms/Why/JobTeam" and "Contractor
                ' forms/How/JobTeamEd".
                If strContractType = "DB 05" Or strContractType = "DB 11" Or strContractType = "DB 16" Then

                    'contractor / employer forms guidance folder
                    strCFA_Form_Contractor_employer_Foldername = GetDB05GuidanceFolder()

                Else
                    strCFA_Form_Contractor_employer_Foldername = ""


                End If


                If strContactRevision = "2011" Then
                    strContractType = strContractType.Replace("05", "11")
                End If


                strFormNameForHelpSet = "Why/"
                strHelpPathTwo = "How/"

                Dim strTab_short_name As String = ""

                If strWhichTabDefaultIsJobDetails <> "" Then

                    ' A tab name outside these three cases leaves strTab_short_name empty, so the
                    ' keys become "Why/" and "How/Ed" after any folder prefix.
                    Select Case strWhichTabDefaultIsJobDetails
                        Case "Job Details"
                            strTab_short_name = "JobDetails"
                        Case "Team"
                            strTab_short_name = "JobTeam"
                        Case "Sectional Completion"
                            strTab_short_name = "JobSectionCompletion"
                    End Select

                    ''show job guidance html
                    m_objGuidanceView.DisplayFormGuidance(strFormTitle, strCFA_Form_Contractor_employer_Foldername + strFormNameForHelpSet + strTab_short_name)


                    'show field guidance hmtl
                    m_objGuidanceView.DisplayFieldGuidance(strFormTitle, strCFA_Form_Contractor_employer_Foldername + strHelpPathTwo + strTab_short_name + "Ed")
                Else

                    ''show job guidance html
                    m_objGuidanceView.DisplayFormGuidance(strFormTitle, strCFA_Form_Contractor_employer_Foldername + strFormNameForHelpSet + "JobDetails")


                    'show field guidance hmtl
                    m_objGuidanceView.DisplayFieldGuidance(strFormTitle, strCFA_Form_Contractor_employer_Foldername + strHelpPathTwo + "JobDetailsEd")

                End If


            Case Else

                'show job guidance html
                m_objGuidanceView.DisplayFormGuidance(strFormTitle, "JobDetails")


                'show field guidance hmtl
                m_objGuidanceView.DisplayFieldGuidance(strFormTitle, "JobDetailsEd")


        End Select
    End Sub

    ''' <summary>
    ''' Shows the generic startup pages in both panels, tied to no contract. It does nothing when no
    ''' guidance view exists.
    ''' </summary>
    Private Sub ShowGuidanceForAllJobs()

        If m_objGuidanceView IsNot Nothing Then
            m_objGuidanceView.ShowFormStartupPage()
            m_objGuidanceView.ShowFieldStartupPage()

        End If


    End Sub

    ''' <summary>
    ''' Passes the contract form name, after the 2011 rewrite, to both startup-page calls.
    ''' m_objGuidanceView is not checked here; ShowGuidance calls this inside its own check.
    ''' </summary>
    Private Sub ShowGuidanceForAllFormsInJob(ByVal objContract As ContractType)

        Dim strContractType As String = objContract.GetContractForm().GetFormOfContractType().ToString()

        If objContract.HasContractRevision AndAlso objContract.GetContractRevision.ToString() = "2011" Then
            'change 05 forms to 11 forms
            strContractType = strContractType.Replace("05", "11")
        End If


        Dim strFormTitle As String = objContract.GetWorks().GetCompanyName().ToString() + " " + strContractType

        m_objGuidanceView.ShowFormStartupPageForJob(strContractType)
        m_objGuidanceView.ShowFieldStartupPageForJob(strContractType)


    End Sub

    ''' <summary>
    ''' With no form, shows "HelpHome" under the contract form name. Otherwise it takes the form's
    ''' title from its DOM node, turns it into a key with GetFormGuidanceKey, and titles the panel
    ''' with the form title plus the short form code.
    ''' </summary>
    Private Sub ShowFormGuidance(ByVal objContract As ContractType, _
     ByVal objForm As Object, ByVal enFormType As CAFgenConsts.modPublicValues.FormType, ByVal intInstrucNo As integer)

        Try
            Dim strContractFormType As String
            Dim strFormTitleFromDOM As String
            Dim strLongContractForm As String
            Dim strGuidanceKey As String

            ' get the contract forms
            strLongContractForm = objContract.GetContractForm().GetFormOfContractType().ToString()

            If objContract.HasContractRevision() AndAlso objContract.GetContractRevision.ToString() = "2011" Then
                'change 05 forms to 11 forms
                strLongContractForm = strLongContractForm.Replace("05", "11")
            End If


            If objForm Is Nothing Then

                'show home page
                m_objGuidanceView.DisplayFormGuidance(strLongContractForm, "HelpHome")

            Else

                'get form title 
                strFormTitleFromDOM = GetFormTitleFromObjectModel(objContract, objForm, intInstrucNo, enFormType)


                ' GetFormTitleFromObjectModel returns Nothing only when reading the node throws,
                ' and in that case nothing is displayed.
                If strFormTitleFromDOM IsNot Nothing Then


                    strGuidanceKey = GetFormGuidanceKey(strFormTitleFromDOM, strLongContractForm, objForm.GetForm.getFormCode.ToString())

                    ' On an exception, GetFormGuidanceKey returns an empty string rather than
                    ' Nothing, and an empty string passes this test.
                    If strGuidanceKey IsNot Nothing Then

                        ' The short form code is built from the contract form after the 2011
                        ' rewrite, as in ShowFieldGuidance.
                        strContractFormType = objForm.getForm.GetFormTitle().ToString() + " " + GetShortFormCode(strLongContractForm, objForm.getForm.GetFormCode().ToString())

                        'show formguidance html
                        m_objGuidanceView.DisplayFormGuidance(strContractFormType, strGuidanceKey)

                    End If

                End If
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Follows the same steps as ShowFormGuidance, but gets its key from GetFieldGuidanceKey and
    ''' writes to the field guidance panel.
    ''' </summary>
    Private Sub ShowFieldGuidance(ByVal objContract As ContractType, _
     ByVal objForm As Object, ByVal enFormType As CAFgenConsts.modPublicValues.FormType, ByVal intInstrucNo As Integer)

        Try

            Dim strContractFormType As String
            Dim strFormTitleFromDOM As String
            Dim strLongContractForm As String
            Dim strGuidanceKey As String

            'get the contract forms
            strLongContractForm = objContract.GetContractForm().GetFormOfContractType().ToString()


            If objContract.HasContractRevision() AndAlso objContract.GetContractRevision.ToString() = "2011" Then
                'change 05 forms to 11 forms
                strLongContractForm = strLongContractForm.Replace("05", "11")
            End If

            If objForm Is Nothing Then

                ' show home page
                m_objGuidanceView.DisplayFieldGuidance(strLongContractForm, "HelpHome")

            Else

                'get form title
                strFormTitleFromDOM = GetFormTitleFromObjectModel(objContract, objForm, intInstrucNo, enFormType)


                ' Nothing from the title lookup means reading the DOM node failed, so the field
                ' panel is left unchanged.
                If strFormTitleFromDOM IsNot Nothing Then

                    strGuidanceKey = GetFieldGuidanceKey(strFormTitleFromDOM, strLongContractForm, objForm.GetForm.getFormCode.ToString())

                    ' As in ShowFormGuidance, an empty key from a failed lookup still gets past
                    ' this check.
                    If strGuidanceKey IsNot Nothing Then

                        Dim strContractForm As String
                        strContractForm = objContract.GetContractForm().GetFormOfContractType().ToString()


                        If objContract.HasContractRevision() AndAlso objContract.GetContractRevision.ToString() = "2011" Then
                            'change 05 forms to 11 forms
                            strContractForm = strContractForm.Replace("05", "11")
                        End If

                        strContractFormType = objForm.getForm.GetFormTitle().ToString() + " " + GetShortFormCode(strContractForm, objForm.getForm.GetFormCode.ToString())


                        'show field guidance html
                        m_objGuidanceView.DisplayFieldGuidance(strContractFormType, strGuidanceKey)


                    End If

                End If

            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' The result is the name of objForm's DOM node. It is an empty string when objForm is Nothing,
    ''' and Nothing when any step throws, which lets callers tell these two cases apart.
    ''' </summary>
    Private Function GetFormTitleFromObjectModel( _
     ByVal objContract As CaltaDor.ContractType, _
     ByVal objForm As Object, _
     ByVal intInstructionNo As Integer, _
     ByVal enFormType As CAFgenConsts.modPublicValues.FormType _
     ) As String


        Try

            Dim strFormTitleFromDOM As String = ""


            If objForm IsNot Nothing Then
                strFormTitleFromDOM = objForm.getDOMNode.name.ToString


            End If

            Return strFormTitleFromDOM

        Catch ex As Exception
            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' Each Has check guards the Get that follows it, so no missing part of the chain is read. A
    ''' role equal to STR_ROLENAME_CONTRACTOR gives "Contractor forms/", and any other role gives
    ''' "Employer forms/". A missing project, contract, issuer or role gives "", which leaves keys
    ''' unprefixed.
    ''' </summary>
    Private Function GetDB05GuidanceFolder() As String


        Dim strGuidanceFolderName As String

        If Not m_objActiveProject Is Nothing AndAlso m_objActiveProject.HasContract() AndAlso m_objActiveProject.GetContract().HasIssuer AndAlso m_objActiveProject.GetContract().GetIssuer().HasIssuerRole() Then


            If m_objActiveProject.GetContract().GetIssuer().GetIssuerRole().Value = STR_ROLENAME_CONTRACTOR Then
                strGuidanceFolderName = "Contractor forms/"

            Else

                strGuidanceFolderName = "Employer forms/"
            End If

        Else

            strGuidanceFolderName = ""

        End If


        Return strGuidanceFolderName

    End Function



    ''' <summary>
    ''' Spaces are stripped from the title before it goes into the key. For example, the title
    ''' "Payment Notice" on a DB 05 contract with a contractor issuer gives "Contractor
    ''' forms/Why/Administration forms/PaymentNotice". On an unlisted form it gives
    ''' "Events/PaymentNotice/" followed by the short form code.
    ''' </summary>
    Private Function GetFormGuidanceKey( _
     ByVal strTitle As String, _
     ByVal strContractForm As String, _
     ByVal strLongFormCode As String _
    ) As String

        Try

            Dim strActiveContractForm As String = m_objActiveProject.GetContract().GetContractForm().GetFormOfContractType().ToString()

            ' The branch is chosen from the active project's contract form as stored, without the
            ' 2011 rewrite, so both 05 and 11 names are listed. strContractForm is only used in
            ' the Events branch.
            If strActiveContractForm = "DB 05" OrElse strActiveContractForm = "DB 11" OrElse strActiveContractForm = "DB 16" Then

                Return GetDB05GuidanceFolder() + "Why/Administration forms/" + strTitle.Replace(" ", "")

            ElseIf strActiveContractForm = "IC 05" OrElse strActiveContractForm = "ICD 05" OrElse strActiveContractForm = "SBC 05" OrElse strActiveContractForm = "MW 05" OrElse strActiveContractForm = "MWD 05" OrElse strActiveContractForm = "MWD/SCOT 05" OrElse strActiveContractForm = "MW/SCOT 05" OrElse strActiveContractForm = "SBC/SCOT 05" OrElse strActiveContractForm = "IC 11" OrElse strActiveContractForm = "ICD 11" OrElse strActiveContractForm = "SBC 11" OrElse strActiveContractForm = "MW 11" OrElse strActiveContractForm = "MWD 11" OrElse strActiveContractForm = "MWD/SCOT 11" OrElse strActiveContractForm = "MW/SCOT 11" OrElse strActiveContractForm = "SBC/SCOT 11" OrElse strActiveContractForm = "MW 16" OrElse strActiveContractForm = "MWD 16" OrElse strActiveContractForm = "IC 16" OrElse strActiveContractForm = "ICD 16" OrElse strActiveContractForm = "SBC 16" OrElse strActiveContractForm = "MW/SCOT 16" OrElse strActiveContractForm = "MWD/SCOT 16" OrElse strActiveContractForm = "SBC/SCOT 16" Then

                Return "Why/Administration forms/" + strTitle.Replace(" ", "")

            Else

                Return "Events/" + strTitle.Replace(" ", "") + "/" + GetShortFormCode(strContractForm, strLongFormCode)

            End If

        Catch ex As Exception

            ' Any failure, such as having no active project, yields an empty key, and the caller
            ' still displays it.
            Return ""

        End Try

    End Function

    ''' <summary>
    ''' Works like GetFormGuidanceKey, but uses "How/" instead of "Why/". In the Events branch it
    ''' returns "Events/&lt;title&gt;/Fields/&lt;short code&gt;Ed", so "Payment Notice" becomes
    ''' "Events/PaymentNotice/Fields/" plus the short code plus "Ed". The branch comes from the
    ''' active project's stored contract form, as in GetFormGuidanceKey.
    ''' </summary>
    Private Function GetFieldGuidanceKey( _
     ByVal strTitle As String, _
     ByVal strContractForm As String, _
     ByVal strLongFormCode As String _
    ) As String

        Try

            Dim strActiveContractForm As String = m_objActiveProject.GetContract().GetContractForm().GetFormOfContractType().ToString()


            If strActiveContractForm = "DB 05" OrElse strActiveContractForm = "DB 11" OrElse strActiveContractForm = "DB 16" Then

                Return GetDB05GuidanceFolder() + "How/Administration forms/" + strTitle.Replace(" ", "")

            ElseIf strActiveContractForm = "IC 05" OrElse strActiveContractForm = "ICD 05" OrElse strActiveContractForm = "SBC 05" OrElse strActiveContractForm = "MW 05" OrElse strActiveContractForm = "MWD 05" OrElse strActiveContractForm = "MWD/SCOT 05" OrElse strActiveContractForm = "MW/SCOT 05" OrElse strActiveContractForm = "SBC/SCOT 05" OrElse strActiveContractForm = "IC 11" OrElse strActiveContractForm = "ICD 11" OrElse strActiveContractForm = "SBC 11" OrElse strActiveContractForm = "MW 11" OrElse strActiveContractForm = "MWD 11" OrElse strActiveContractForm = "MWD/SCOT 11" OrElse strActiveContractForm = "MW/SCOT 11" OrElse strActiveContractForm = "SBC/SCOT 11" OrElse strActiveContractForm = "MW 16" OrElse strActiveContractForm = "MWD 16" OrElse strActiveContractForm = "IC 16" OrElse strActiveContractForm = "ICD 16" OrElse strActiveContractForm = "SBC 16" OrElse strActiveContractForm = "MW/SCOT 16" OrElse strActiveContractForm = "MWD/SCOT 16" OrElse strActiveContractForm = "SBC/SCOT 16" Then

                Return "How/Administration forms/" + strTitle.Replace(" ", "")

            Else

                Return "Events/" + strTitle.Replace(" ", "") + "/Fields/" + GetShortFormCode(strContractForm, strLongFormCode) + "Ed"

            End If


        Catch ex As Exception

            ' On an exception the key is empty, matching GetFormGuidanceKey.
            Return ""

        End Try

    End Function

    ''' <summary>
    ''' The dialog starts with the current data source and address book locations. After OK, each
    ''' value is applied only if it changed, so re-confirming the same location does not call
    ''' ChangeDataSource. Cancel changes nothing.
    ''' </summary>
    Private Sub ShowChangeDataSourceLocationDialog()

        Dim frmChangeDataSource As New frmChangeDataSource
        frmChangeDataSource.DataSourceLocation = DataSourceLocation
        frmChangeDataSource.NBSAddressBookLocation = g_strQUAVOVEXAddressBookLocation

        If frmChangeDataSource.ShowDialog = Windows.Forms.DialogResult.OK Then
            If DataSourceLocation <> frmChangeDataSource.DataSourceLocation Then
                ChangeDataSource(frmChangeDataSource.DataSourceLocation)
            End If

            ' The new address book location is stored in the global, and a message box is shown;
            ' the contacts themselves are not reloaded here.
            If g_strQUAVOVEXAddressBookLocation <> frmChangeDataSource.NBSAddressBookLocation Then
                g_strQUAVOVEXAddressBookLocation = frmChangeDataSource.NBSAddressBookLocation

                'update contacts here!
                MsgBox("Refresh contacts in here")

            End If
        End If

        frmChangeDataSource = Nothing

    End Sub

    ''' <summary>
    ''' The handlers let the open dialog call UpdateCompany and ChangeDataSource while it is still
    ''' showing, before OK or Cancel.
    ''' </summary>
    Private Sub ShowOptionsDialog()

        'always reload the issuer object in case a new issuer is added
        Dim frmOptions As New frmOptions(ProjectStore, m_objActiveProject)
        AddHandler frmOptions.UpdateIssuer, AddressOf UpdateCompany
        AddHandler frmOptions.ChangeDataStore, AddressOf ChangeDataSource
        With frmOptions

            .DisplayToolbar = g_bIsToolBarVisible
            .DisplayStatusBar = g_bIsStatusBarVisible

            If .ShowDialog = Windows.Forms.DialogResult.OK Then

                If .DisplayToolbar = True Then
                    g_bIsToolBarVisible = True
                Else
                    g_bIsToolBarVisible = False
                End If

                ' The status bar setting takes effect at once through stbMain2. The toolbar
                ' setting only updates g_bIsToolBarVisible here.
                If .DisplayStatusBar = True Then
                    g_bIsStatusBarVisible = True
                    stbMain2.Visible = True
                Else
                    g_bIsStatusBarVisible = False
                    stbMain2.Visible = False
                End If

            Else
                RemoveHandler frmOptions.UpdateIssuer, AddressOf UpdateCompany
                RemoveHandler frmOptions.ChangeDataStore, AddressOf ChangeDataSource
            End If

        End With

        ' Removing a handler that is no longer attached has no effect, so both paths end here with
        ' no handlers attached before the dialog is disposed.
        RemoveHandler frmOptions.UpdateIssuer, AddressOf UpdateCompany
        RemoveHandler frmOptions.ChangeDataStore, AddressOf ChangeDataSource
        frmOptions.Dispose()

    End Sub

    ''' <summary>
    ''' When a filter type is selected, the active job's form list is refilled with only that type,
    ''' and the window title is set to show the job reference and title. Forms are then shown in
    ''' every case. If the job details editor is open, forms are shown only after CloseEditor
    ''' succeeds. If another editor is open, ShowForms(False) is used. With no editor open,
    ''' ShowForms(True) is used.
    ''' </summary>
    Public Sub FilterFormType()

        If UcActiveJobExplorer1.FilterFormsType IsNot Nothing Then

            'show only those forms with the selected type
            UcActiveJob1.Populate(m_strSelectedJobID, m_objActiveProject, UcActiveJobExplorer1.FilterFormsType)

            Me.Text = "Forms - " + UcJobExplorer1.SelectedJobRef + " " + UcJobExplorer1.SelectedJobTitle + " - " + "NBS Contract Administrator"
        End If


        If IsEditorOpen() Then

            If IsEditorJobDetails() Then
                If CloseEditor(True, False, False) Then
                    ShowForms(True)
                End If
            Else
                ShowForms(False)
            End If
        Else
            ShowForms(True)
        End If

    End Sub

#End Region

End Class
