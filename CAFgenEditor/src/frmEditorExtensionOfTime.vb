' Provides the editing form for a revision-to-completion-date (extension of time) document, with
' its contract wrapped in a clsCAFgenData instance that every read and write goes through. The
' constructor sets up that data object, applies the theme and calls SetData, which fills the
' payment header and the extension control and builds the section list. SaveForm reads the values
' back from the controls, checks them and writes them to the data object; IssueForm saves, records
' the completion dates and then issues the form. GetDirtyForm briefly swaps m_clsData for an XML
' copy so SaveForm writes into the copy. With Option Compare Text, every string "=" test here
' ignores case.
Option Compare Text

Imports System.Windows.Forms
Imports System.Xml
Imports CAFgenEditor.modPublicMethods

Public Class frmEditorExtensionOfTime

#Region " Events "

    ''' <summary>
    ''' Raised through MakeDirty whenever the extension control or a section picker reports a
    ''' change.
    ''' </summary>
    Public Event Dirty()

#End Region

#Region " Module-level Variables "

    ''' <summary>
    ''' GetDirtyForm replaces this with a copy for the length of one SaveForm call and then puts the
    ''' original back.
    ''' </summary>
    Private m_clsData As clsCAFgenData
    Private m_enuFormType As CAFgenConsts.modPublicValues.FormType

    Private m_objCP As SynoNia.ColourPalette
    Private m_isMW As Boolean

    ''' <summary>
    ''' Built by SetSectionsList only while the form is not issued, so it stays Nothing if the form
    ''' was already issued when SetData ran; sectionClicked hands it to each picker.
    ''' </summary>
    Private m_lbxSectionList As ListBox
    ''' <summary>
    ''' True when the contract has no sections and the list holds the two explanatory lines instead;
    ''' sectionClicked uses it to set the picker's empty state and width.
    ''' </summary>
    Private m_blnEmptyList As Boolean

#End Region

#Region "Constructors"

    <CLSCompliant(False)> _
    Public Sub New(ByVal form As CaltaDor.RevisionToCompletionDateType,
                   ByVal formType As CAFgenConsts.modPublicValues.FormType,
                   ByVal contract As CaltaDor.ContractType,
                   ByVal objCP As SynoNia.ColourPalette,
                   ByVal isMW As Boolean,
                                                        ByVal ps As CAFProjectStore.ProjectStore)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        m_enuFormType = formType
        m_objCP = objCP
        Me.m_isMW = isMW

        ' Assigning the WithEvents field connects m_ProjectStore_CompanyDetailsChanged to this
        ' store.
        Me.m_ProjectStore = ps

        ' GetDirtyForm builds its temporary copy with False and no project store instead.
        m_clsData = New clsCAFgenData(contract, ps, True)
        m_clsData.Form = form

        ' Must follow the data setup because LoadTheme reads m_clsData.IsFormIssued.
        Me.LoadTheme(m_objCP)

        If isMW Then
            Me.pnlMain.Height = 590
        Else
            Me.pnlMain.Height = 670
        End If

        ' Runs last so the header and extension controls already exist and are themed before
        ' values are loaded into them.
        SetData()

    End Sub

#End Region

#Region " Properties "

    Private WithEvents m_ProjectStore As CAFProjectStore.ProjectStore

    Public ReadOnly Property Title As String
        Get
            ' With DraftNo 3 this gives "3. " followed by the form description.
            Return m_clsData.DraftNo.ToString & ". " & m_clsData.FormDescription.ToString
        End Get
    End Property

    ''' <summary>
    ''' An issued form is treated as read-only; company detail changes are not copied onto it.
    ''' </summary>
    Public ReadOnly Property IsReadOnly As Boolean
        Get
            Return Me.m_clsData.IsFormIssued
        End Get
    End Property

    Public ReadOnly Property Form() As Object
        Get
            Return Me.m_clsData.Form
        End Get
    End Property

#End Region

#Region " Methods "

    Private Sub SetData()

        With Me.UcPaymentHeader1
            'pass flag to payment header for 2011 version
            .is2011Revision = (m_clsData.FormVersion = "2011")

            .IssuerName = m_clsData.Issuer(False)
            .IssuerAdd = m_clsData.GetFormAddress(CAFgenConsts.modPublicValues.AddressType.IssuedBy, False)
            .EmployerName = m_clsData.EmployerName
            .EmployerAdd = m_clsData.GetFormAddress(CAFgenConsts.modPublicValues.AddressType.Employer, False)
            .ContractorName = m_clsData.ContractorName
            .ContractorAdd = m_clsData.GetFormAddress(CAFgenConsts.modPublicValues.AddressType.Contractor, False)
            .WorksName = m_clsData.WorksName
            .WorksAdd = m_clsData.GetFormAddress(CAFgenConsts.modPublicValues.AddressType.Works, False)
            .ContractDate = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)
            .JobReference = m_clsData.ContractReference
            .InstructionNo = m_clsData.InstructionNo
            .IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
            .CertificateText = ":Notification no"
            .dpFinalDate.Visible = False

            'hide controls that are (n/a) on the ext of time form
            .lblSerialNumLabel.Visible = False
            .txtFinalDate.Visible = False
            .lblSerialNo.Visible = False
            .txtValuationDate.Visible = False
            .dpValuationDate.Visible = False
        End With

        With Me.UcExtensionOfTime1
            'pass flag to extofTimeform for 2011 version
            .is2011Revision = (m_clsData.FormVersion = "2011")
            ' Section buttons are shown only for non-MW forms, and their tick state and section
            ' number come from the saved data.
            .isMW(m_enuFormType) = m_isMW
            ' Only non-MW forms carry a works or section choice, so MW forms skip setting the tick
            ' state.
            If .isMW(m_enuFormType) = False Then
                If m_clsData.IsSection Then
                    .WorksTicked = False
                    .SectionTicked = True
                    .SectionNum = m_clsData.SectionNo
                Else
                    .WorksTicked = True
                    .SectionTicked = False
                    ' "-" stands for no section chosen; SaveForm, IssueForm and SetCompletionDate
                    ' all test for it.
                    .SectionNum = "-"
                End If
            End If

            Dim strReasons As String = m_clsData.Reasons
            .Reasons = strReasons
        End With

        ' The section picker is only needed while the form can still be edited.
        If Not m_clsData.IsFormIssued Then
            Me.SetSectionsList()
        End If

        'set the extension date separately as it is not visible
        'in dates mode and therefore has no picker
        Me.UcExtensionOfTime1.ExtensionDate = m_clsData.NewCompletionDate

        ' Must come after the tick state and section number are set, because SetCompletionDate
        ' reads them.
        SetCompletionDate()

    End Sub

    Private Sub SetSectionsList()

        m_lbxSectionList = New ListBox
        Try

            Dim sectionList() As String
            sectionList = m_clsData.GetContractSections

            ' A contract without sections gets a two-line message instead of a list, and the empty
            ' flag is set for the picker.
            If sectionList Is Nothing Then
                ReDim sectionList(1)
                sectionList(0) = "The list is empty because"
                sectionList(1) = "- there are no Contract Sections in this job."
                m_blnEmptyList = True
            Else
                m_blnEmptyList = False
            End If

            'add the list items to the listbox
            Dim newItems As Object()
            ' A String array converts to an Object array through array covariance, so AddRange can
            ' take it directly.
            newItems = sectionList

            With m_lbxSectionList
                .Items.Clear()
                If Not newItems Is Nothing Then
                    .Items.AddRange(newItems)

                    'select the section specified on the form in the list box
                    Dim strSection As String
                    strSection = m_clsData.SectionNo
                    Dim i As Integer
                    For i = 0 To sectionList.GetUpperBound(0)
                        ' An item is taken to be a section number followed by "|" and more text.
                        ' The trimmed part before the first "|" is compared with the saved
                        ' section, so "2 | Phase two" matches section "2". A line with no "|" is
                        ' compared whole.
                        If Trim(Split(sectionList(i), "|", -1, CompareMethod.Text)(0)) = strSection Then
                            .SelectedItem = sectionList(i)
                            Exit For
                        End If
                    Next
                End If
            End With
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Fetches the previous completion date that the control shows. MW forms always use the
    ''' job-level date. Non-MW forms use the job date when Works is ticked and reset the section
    ''' number to "-"; otherwise they use the date of the chosen section. Called from SetData, from
    ''' tick changes and after a section is picked.
    ''' </summary>
    Private Sub SetCompletionDate()

        If m_isMW Then

            UcExtensionOfTime1.PreviousCompletionDate = m_clsData.GetPreviousCompletionDate(False, "")
        Else
            If UcExtensionOfTime1.WorksTicked Then
                UcExtensionOfTime1.SectionNum = "-"
                UcExtensionOfTime1.PreviousCompletionDate = m_clsData.GetPreviousCompletionDate(False, "")
            Else
                Dim strText As String = UcExtensionOfTime1.SectionNum
                UcExtensionOfTime1.PreviousCompletionDate = m_clsData.GetPreviousCompletionDate(True, strText)
            End If
        End If


    End Sub

    Private Sub frmEditorExtensionOfTime_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Drops this form's reference to the palette when it closes.
        Me.m_objCP = Nothing
    End Sub

    'save form returns TRUE if form saved successfully
    'return false if there is a problem saving form
    Public Function SaveForm() As Boolean

        ' All values come back as strings, and "-" means nothing was chosen.
        Dim strExtensionDate As String = UcExtensionOfTime1.ExtensionDate
        Dim strReasons As String = UcExtensionOfTime1.Reasons
        Dim blnSectionTicked As Boolean = UcExtensionOfTime1.SectionTicked
        Dim strSectionNum As String = UcExtensionOfTime1.SectionNum

        ' Set by any failed check; every check still runs, so the user can see several messages in
        ' turn.
        Dim blnCond As Boolean


        If blnSectionTicked AndAlso (strSectionNum = "-") Then
            MessageBox.Show("You have not chosen a section number.", _
                      CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, _
                      MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            blnCond = True
        End If

        If strExtensionDate = "-" Then
            MessageBox.Show("You have not chosen an extension date.", _
                      CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, _
                      MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            blnCond = True
        End If

        Dim strOriginalExtensionDate As String
        ' The new date is compared with the section's completion date when Section is ticked, and
        ' with the job's completion date otherwise.
        If blnSectionTicked Then
            'test for extdate earlier than completion date
            'if FALSE then completion date is earlier than ext date
            'so put out message and do not save
            strOriginalExtensionDate = m_clsData.GetCompletionDate(True, strSectionNum)
            ' The earlier AndAlso terms stop CDate from being reached for a missing, blank or "-"
            ' value. An extension date equal to the original date, for example both on the same
            ' day, passes "<=" and is rejected.
            If (Not strExtensionDate Is Nothing) AndAlso _
            (strExtensionDate.Trim <> "") AndAlso _
            (strExtensionDate.Trim <> "-") AndAlso _
            (strOriginalExtensionDate <> "-") AndAlso _
            (CDate(strExtensionDate) <= CDate(strOriginalExtensionDate)) Then
                MessageBox.Show("The extension date should never be earlier than, or on the same day as, " & vbCrLf & _
                    "the original completion date or previous revised completion date.", _
                    CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, _
                        MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)

                blnCond = True
            End If
        Else
            'test for extdate earlier than completion date
            'if FALSE then completion date is earlier than ext date
            'so put out message and do not save
            strOriginalExtensionDate = m_clsData.GetCompletionDate(False, "")
            If (Not strExtensionDate Is Nothing) AndAlso _
            (strExtensionDate.Trim <> "") AndAlso _
            (strExtensionDate.Trim <> "-") AndAlso _
            (strOriginalExtensionDate <> "-") AndAlso _
            (CDate(strExtensionDate) <= CDate(strOriginalExtensionDate)) Then
                MessageBox.Show("The extension date should never be earlier than, or on the same day as, " & vbCrLf & _
                    "the original completion date or previous revised completion date.", _
                    CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, _
                        MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)

                blnCond = True
            End If
        End If


        ' On a failed check the form is still saved, but with an empty extension date, so the
        ' reasons and section choice are written while the date is left out; the caller gets
        ' False.
        If blnCond Then
            m_clsData.SaveExtensionOfTimeForm("", blnSectionTicked, strSectionNum, strReasons, m_isMW)
            SaveForm = False
        Else
            m_clsData.SaveExtensionOfTimeForm(strExtensionDate, blnSectionTicked, strSectionNum, strReasons, m_isMW)
            SaveForm = True
        End If

    End Function

    ''' <summary>
    ''' Uses a default palette when none is given; both child controls switch to their issued look
    ''' when the form has been issued.
    ''' </summary>
    Public Sub LoadTheme(Optional ByVal objCP As SynoNia.ColourPalette = Nothing)

        If objCP Is Nothing Then objCP = New SynoNia.ColourPalette

        Me.m_objCP = objCP

        Dim blnFormIssued As Boolean = Me.m_clsData.IsFormIssued

        Me.UcExtensionOfTime1.LoadTheme(blnFormIssued)
        Me.UcPaymentHeader1.LoadTheme(blnFormIssued, objCP)

        Me.pnlMain.BackColor = objCP.BlueBackground

    End Sub

    Private Sub MakeDirty()
        RaiseEvent Dirty()
    End Sub


    ''' <summary>
    ''' Order matters. The form is saved first, then the user gives an issue reason. The previous
    ''' completion date is recorded so that later register updates do not re-stamp it, and the job
    ''' or section revised date is set. Only then is the form issued, and the header and control are
    ''' re-themed as issued. A missing section number stops the process before anything is saved.
    ''' </summary>
    Private Function IssueForm() As Boolean

        Dim strCompletionDate As String = UcExtensionOfTime1.ExtensionDate
        Dim strOriginalCompletionDate As String = UcExtensionOfTime1.PreviousCompletionDate
        Dim strSectionNum As String = UcExtensionOfTime1.SectionNum
        If UcExtensionOfTime1.SectionTicked AndAlso strSectionNum = "-" Then
            MessageBox.Show("You have not chosen a section number.", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            IssueForm = False
        Else
            ' A False result from SaveForm means its checks failed and the user has already been
            ' told; nothing is issued.
            If Me.SaveForm() Then

                Dim strIssueText As String = modPublicMethods.ShowIssueReasonInputBox(Me.m_objCP)

                'changed to save the original completion date so that when the cert register is 
                'updated the completion date on the smoothed extension of time form is not re-stamped.
                Me.m_clsData.SetExtensionOfTimeOriginalCompletionDate(strOriginalCompletionDate)

                If Me.UcExtensionOfTime1.WorksTicked Then
                    Me.m_clsData.SetCompletionDateRevisedOfJob(strCompletionDate)
                Else
                    Me.m_clsData.SetCompletionDateRevisedOfSection(strSectionNum, strCompletionDate)
                End If


                ' The instruction number is converted with CInt, so it has to hold a whole number.
                Me.m_clsData.IssueForm(m_enuFormType, CInt(Me.m_clsData.InstructionNo), Nothing, strIssueText, "")

                Me.UcPaymentHeader1.IssueDate = Me.m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
                Me.UcPaymentHeader1.LoadTheme(True, Me.m_objCP)
                Me.UcExtensionOfTime1.LoadTheme(True)

                Return True
            Else
                Return False
            End If
        End If

    End Function

    Public Function PrepareToIssue() As Boolean

        ' When the user answers No, the function reaches its end without a Return and so yields
        ' the Boolean default, False.
        Dim strMessage As String = ""
        'If we haven't issued the form then test to see if other forms are issued
        'If no other forms in contract are issued then show an additional warning about this being 
        'the first issued form in the contract and that the pd3a number will be allocated on issue.
        If Not (m_clsData.IsIssuedFormsExistInContract) Then
            ' When no form in the contract has been issued yet, the extra first-issue warning is
            ' added to the confirmation text.
            strMessage = WARNING_FIRST_ISSUED_FORM
        End If

        If MessageBox.Show(WARNING_ISSUE & strMessage & vbCrLf & "Do you want to continue?", _
                CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, _
                MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) _
                = DialogResult.Yes Then
            If IssueForm() Then
                Return True
            Else
                Return False
            End If
        End If

    End Function

    ''' <summary>
    ''' Returns a copy of the form holding the unsaved edits and leaves the real form untouched. The
    ''' contract and the form are each rebuilt from their XML, which gives separate objects.
    ''' m_clsData is pointed at the copy so SaveForm writes the control values into it, and is then
    ''' restored. SaveForm's checks can still show messages here. An issued form is returned without
    ''' changes.
    ''' </summary>
    <CLSCompliant(False)> _
    Public Function GetDirtyForm() As CaltaDor.RevisionToCompletionDateType

        Dim dom As New XmlDocument
        Dim domForm As New XmlDocument
        Dim oldMainData As clsCAFgenData = m_clsData

        dom.LoadXml(CType(m_clsData.Contract.getDOMNode, System.Xml.XmlElement).OuterXml)
        Dim cont As New CaltaDor.ContractType(dom)

        domForm.LoadXml(CType(m_clsData.Form.GetDOMNode, System.Xml.XmlElement).OuterXml)
        Dim newForm As New CaltaDor.RevisionToCompletionDateType(domForm)

        ' No project store is passed, so the copy is built apart from the live store.
        Dim clsd As New clsCAFgenData(cont, Nothing, False)
        clsd.Form = newForm
        m_clsData = clsd
        If Not m_clsData.IsFormIssued Then SaveForm()

        m_clsData = oldMainData

        Return newForm

    End Function

    Public Function DoSpellCheck() As Boolean
        Return Me.UcExtensionOfTime1.DoSpellCheck
    End Function

#End Region

#Region " Event Handlers "

    ''' <summary>
    ''' A new picker is built on each click over the shared section list. When the list is empty,
    ''' AutoSizeWidth gets 1 instead of 0. Handlers are added after the picker is shown.
    ''' SetNSCDetails refreshes the previous completion date after a pick, and Dirty marks the form
    ''' as changed.
    ''' </summary>
    Public Sub sectionClicked(ByVal button As SynoNia.CAFgen_Button) Handles UcExtensionOfTime1.SectionClicked

        Dim col As New Collection
        col.Add(0)
        Dim pickerList As New ucPickerList(Me.m_objCP, button, ucPickerList.LType.ListPicker, False, Me.m_lbxSectionList, Not Me.m_blnEmptyList)
        pickerList("|", col) = True
        pickerList.EmptyBox = m_blnEmptyList
        pickerList.AutoSizeHeight(10)
        If m_blnEmptyList Then
            pickerList.AutoSizeWidth(1)
        Else
            pickerList.AutoSizeWidth(0)
        End If
        pickerList.ShowPickList(Me.pnlMain, pickerList, button, ucPickerList.ButtonAnchor.BottomLeft)
        AddHandler pickerList.SetNSCDetails, AddressOf SetCompletionDate
        AddHandler pickerList.Dirty, AddressOf MakeDirty

    End Sub

    ''' <summary>
    ''' Switching between Works and Section changes which previous completion date applies.
    ''' </summary>
    Private Sub UcExtensionOfTime1_CheckChanged() Handles UcExtensionOfTime1.CheckChanged
        SetCompletionDate()
    End Sub

    Private Sub UcExtensionOfTime1_Dirty() Handles UcExtensionOfTime1.Dirty
        MakeDirty()
    End Sub

#End Region

#Region " Company Override "

    ''' <summary>
    ''' Updates the values on the interface
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub UpdateCompaniesOnInterface()
        ' Refreshes only the issuer, employer and contractor names and addresses; the works
        ' details are left unchanged.
        With UcPaymentHeader1
            .IssuerName = Me.m_clsData.Issuer(False)
            .IssuerAdd = Me.m_clsData.GetFormAddress(CAFgenConsts.modPublicValues.AddressType.IssuedBy, False)
            .EmployerName = Me.m_clsData.EmployerName
            .EmployerAdd = Me.m_clsData.GetFormAddress(CAFgenConsts.modPublicValues.AddressType.Employer, False)
            .ContractorName = Me.m_clsData.ContractorName
            .ContractorAdd = Me.m_clsData.GetFormAddress(CAFgenConsts.modPublicValues.AddressType.Contractor, False)
        End With
    End Sub

    Private Sub m_ProjectStore_CompanyDetailsChanged(ByVal strCompanyID As String, ByVal company As CaltaDor.ContactType) Handles m_ProjectStore.CompanyDetailsChanged
        ' Issued forms keep the company details they were issued with.
        If Not IsReadOnly Then
            UpdateCompaniesOnInterface()
        End If
    End Sub
#End Region

End Class
