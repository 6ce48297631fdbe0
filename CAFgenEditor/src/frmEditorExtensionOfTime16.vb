' Edits a notification of adjustment of completion date. The constructor wraps the given form and
' contract in a clsCAFgenData, applies the theme and panel height, then SetData fills the header
' and extension-of-time user controls. SaveForm checks the section and dates before writing them
' back. IssueForm saves, asks for a reason, records the completion dates and issues the form, and
' PrepareToIssue asks for confirmation first. GetDirtyForm briefly swaps m_clsData for a copy
' built from cloned XML. Option Compare Text makes the string = tests below, such as section
' matching, ignore case.
Option Compare Text
Option Explicit On

Imports CAFgenConsts.modPublicValues

Imports CaltaDor

''' <summary>
''' This form is used to input values into an Extension of time form required under clause 2.30. 
''' </summary>
Public Class frmEditorExtensionOfTime16
    Inherits System.Windows.Forms.Form
#Region "Constructor"
    ''' <summary>
    ''' Stores the inputs, builds the data wrapper, then themes and fills the controls.
    ''' </summary>
    <CLSCompliant(False)> _
    Public Sub New(ByVal form As RevisionToCompletionDateType, _
                   ByVal formType As CAFgenConsts.modPublicValues.FormType, _
                   ByVal contract As ContractType, _
                   ByVal objCP As SynoNia.ColourPalette, _
                   ByVal isMW As Boolean, _
                   ByVal ps As CAFProjectStore.ProjectStore)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        m_enuFormType = formType
        Me.m_objCP = objCP
        Me.m_isMW = isMW
        Me.m_ProjectStore = ps
        ' Must come before LoadTheme and SetData, because both read m_clsData and would fail on
        ' Nothing.
        m_clsData = New clsCAFgenData(contract, ps, True)
        m_clsData.Form = form
        Me.LoadTheme(Me.m_objCP)
        ' The panel is made shorter when isMW is set.
        If isMW = True Then
            Me.pnlMain.Height = 590
        Else
            Me.pnlMain.Height = 670
        End If
        ' Runs last, so the controls are filled only after the data and theme are ready.
        SetData()
    End Sub
#End Region
#Region "Fields"
    Private m_clsData As clsCAFgenData
    Private m_enuFormType As CAFgenConsts.modPublicValues.FormType
    Private m_objCP As SynoNia.ColourPalette
    Private m_isMW As Boolean
    ''' <summary>
    ''' Built by SetSectionsList only while the form is not issued, and handed to the section picker
    ''' in sectionClicked.
    ''' </summary>
    Private m_lbxSectionList As ListBox
    ''' <summary>
    ''' True when the section list holds only the placeholder message lines, so the picker shows
    ''' them as an empty box.
    ''' </summary>
    Private m_blnEmptyList As Boolean
#End Region
#Region "Properties"
  
    ''' <summary>
    ''' Declared WithEvents so m_ProjectStore_CompanyDetailsChanged is hooked; setting it to Nothing
    ''' in the Disposed handler unhooks it.
    ''' </summary>
    Private WithEvents m_ProjectStore As CAFProjectStore.ProjectStore

    Public ReadOnly Property Title() As String
        Get
            ' For example, draft 3 with description "Extension" gives "3. Extension".
            Return m_clsData.DraftNo.ToString & ". " & m_clsData.FormDescription.ToString
        End Get
    End Property
    Public ReadOnly Property IsReadOnly() As Boolean
        Get
            Return m_clsData.IsFormIssued
        End Get
    End Property
    Public ReadOnly Property Form() As Object
        Get
            Return m_clsData.Form
        End Get
    End Property
#End Region
#Region "EventHandlers"
    ' Event raised when the form's data is changed.
    Public Event Dirty()
#End Region
#Region "Methods"
    'Builds the form
    Private Sub SetData()

        ' Fills the shared header control with the issuer, employer, contractor and works details
        ' from the contract data.
        With Me.UcPaymentHeader1
            .is2011Revision = True
            .HeadingTop = "Notification of"
            .Heading = "Adjustment of Completion Date"
            .HeadingBottom = ""

            .IssuerName = m_clsData.GetFormFrom(False)
            .IssuerAdd = m_clsData.GetFormAddress(AddressType.IssuedBy, False)
            .EmployerName = m_clsData.EmployerName()
            .EmployerAdd = m_clsData.GetFormAddress(AddressType.Employer, False)
            .ContractorName = m_clsData.ContractorName()
            .ContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor, False)
            .WorksName = m_clsData.WorksName()
            .WorksAdd = m_clsData.GetFormAddress(AddressType.Works, False)
            .JobReference = m_clsData.ContractReference()
            .InstructionNo = m_clsData.InstructionNo
            .IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
            .CertificateText = ":Notification no"

            ' These header controls are not used by this notification, so they are hidden.
            .dpFinalDate.Visible = False
            .lblSerialNumLabel.Visible = False
            .txtFinalDate.Visible = False
            .lblSerialNo.Visible = False
            .txtValuationDate.Visible = False
            .dpValuationDate.Visible = False
            .lblFinalPayment2011.Visible = False
            .lblIssueDateLabel.Visible = False

        End With

        With Me.UcExtensionOfTime1

            .is2011Revision = True
            ' isMW is set per form type.
            .isMW(m_enuFormType) = m_isMW

            ' For MW neither tick is set, and SetCompletionDate then always uses the job-level
            ' date.
            If Not m_isMW Then
                If m_clsData.IsSection Then
                    .WorksTicked = False
                    .SectionTicked = True
                    .SectionNum = m_clsData.SectionNo
                Else
                    .WorksTicked = True
                    .SectionTicked = False
                    ' "-" stands for no section chosen; SaveForm and IssueForm test for it.
                    .SectionNum = "-"
                End If
            End If

            Dim clauseText As String
            clauseText = m_clsData.GetClauseWords(Me.m_enuFormType, False, m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate))
            .lblClause.Text = clauseText

        End With

        ' Issued forms are read-only, so the picker list is only needed while editing.
        If m_clsData.IsFormIssued = False Then
            SetSectionsList()
        End If
        Me.UcExtensionOfTime1.ExtensionDate = m_clsData.NewCompletionDate

        ' If job is a project, set completion date   
        SetCompletionDate()
    End Sub
    ''' <summary>
    ''' Fills m_lbxSectionList from the contract sections and preselects the form's current section.
    ''' When there are no sections, two message lines take their place.
    ''' </summary>
    Private Sub SetSectionsList()
        m_lbxSectionList = New ListBox
        Try
            Dim SectionArray As String()
            Dim obj As Object()
            Dim i As Integer

            SectionArray = m_clsData.GetContractSections()
            If SectionArray Is Nothing Then
                ReDim SectionArray(1)
                SectionArray(0) = "The list is empty because"
                SectionArray(1) = "- there are no Contract Sections in this job."
                m_blnEmptyList = True
            Else
                m_blnEmptyList = False
            End If
            ' Assigning the String array to Object() relies on array covariance, so AddRange can
            ' take it directly.
            obj = SectionArray

            m_lbxSectionList.Items.Clear()
            If obj IsNot Nothing Then
                m_lbxSectionList.Items.AddRange(obj)

                'Select the item in the sections list that matches the form's section.
                Dim strTempSelectedSection As String
                strTempSelectedSection = m_clsData.SectionNo
                ' Each entry is pipe-separated and starts with the section number. For example, "2
                ' | Phase two" splits and trims to "2", which matches a SectionNo of "2". Only the
                ' first match is selected. Placeholder lines contain no pipe, so Split returns the
                ' whole line, which will not equal a section number.
                For i = 0 To SectionArray.GetUpperBound(0)
                    If Trim(Split(SectionArray(i), "|")(0)) = strTempSelectedSection Then
                        m_lbxSectionList.SelectedItem = SectionArray(i)
                        Exit For
                    End If
                Next

            End If

        Catch ex As Exception
        End Try

    End Sub
    'Sets the completion date.
    Private Sub SetCompletionDate()
        ' Sets the previous completion date shown on the control. It is called from SetData, when
        ' Works or Section is toggled, and when the picker raises SetNSCDetails. MW forms and
        ' Works-ticked forms use the job date. Otherwise the date comes from the section now in
        ' SectionNum.
        If m_isMW = True Then
            Me.UcExtensionOfTime1.PreviousCompletionDate = m_clsData.GetPreviousCompletionDate(False, "")
        Else
            If Me.UcExtensionOfTime1.WorksTicked Then
                ' Resets the section to the "-" sentinel so a section picked earlier is not kept
                ' for a whole-works notice.
                Me.UcExtensionOfTime1.SectionNum = "-"
                Me.UcExtensionOfTime1.PreviousCompletionDate = m_clsData.GetPreviousCompletionDate(False, "")
            Else
                Dim strSection As String
                strSection = Me.UcExtensionOfTime1.SectionNum
                Me.UcExtensionOfTime1.PreviousCompletionDate = m_clsData.GetPreviousCompletionDate(True, strSection)
            End If
        End If
    End Sub
    'Releases the colour palette when the form closes.
    Private Sub frmEditorExtensionOfTime16_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        m_objCP = Nothing
    End Sub
    'Releases the project store events when the form is destroyed; hosted on a tab, it gets no Closing.
    Private Sub frmEditorExtensionOfTime16_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        m_ProjectStore = Nothing
    End Sub
    ' Saves the form.
    Public Function SaveForm() As Boolean
        'returns true if saved
        'returns false if not saved

        Dim strReasons As String = String.Empty

        ' The checks set blnFail instead of returning, so every failed check shows its own message
        ' before the save is refused.
        Dim strExtensionDate As String
        Dim isSection As Boolean
        Dim sectionNum As String
        Dim blnFail As Boolean
        With Me.UcExtensionOfTime1
            strExtensionDate = .ExtensionDate
            isSection = .SectionTicked
            sectionNum = .SectionNum
        End With
        ' A ticked Section with the "-" sentinel means no section was picked.
        If isSection = True AndAlso sectionNum = "-" Then
            MessageBox.Show("You have not chosen a section number.", CAFgenConsts.modPublicValues.ProductName, _
                        MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            blnFail = True
        End If
        ' "-" is the control's value when no extension date is set.
        If strExtensionDate = "-" Then
            MessageBox.Show("You have not chosen an extension date.", CAFgenConsts.modPublicValues.ProductName, _
                        MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            blnFail = True
        End If
        Dim strCompletionDate As String
        ' Both branches apply the same date rule; they differ only in whether the completion date
        ' is looked up for the chosen section or for the whole job.
        If isSection Then
            strCompletionDate = m_clsData.GetCompletionDate(isSection, sectionNum)
            If Not strExtensionDate Is Nothing AndAlso Trim(strExtensionDate) <> "-" Then
                If Not strExtensionDate.Trim = "" AndAlso Not strExtensionDate.Trim = "-" AndAlso Not strCompletionDate = "-" Then
                    ' The new date must be strictly later. For example, if the extension and
                    ' completion dates fall on the same day, the <= test is true and the save
                    ' fails. Dates that are blank or "-" are skipped above, so CDate only sees
                    ' real values.
                    If CDate(strExtensionDate) <= CDate(strCompletionDate) Then
                        MessageBox.Show("The extension date should never be earlier than, or on the same day as, " & vbNewLine & _
                                                "the original completion date or previous revised completion date.", CAFgenConsts.modPublicValues.ProductName, _
                                        MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                        blnFail = True
                    End If
                End If
            End If
        Else
            strCompletionDate = m_clsData.GetCompletionDate(isSection, "")
            If Not strExtensionDate Is Nothing AndAlso Trim(strExtensionDate) <> "-" Then
                If Not strExtensionDate.Trim = "" AndAlso Not strExtensionDate.Trim = "-" AndAlso Not strCompletionDate = "-" Then
                    If CDate(strExtensionDate) <= CDate(strCompletionDate) Then
                        MessageBox.Show("The extension date should never be earlier than, or on the same day as, " & vbNewLine & _
                                                "the original completion date or previous revised completion date.", CAFgenConsts.modPublicValues.ProductName, _
                                        MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                        blnFail = True
                    End If
                End If
            End If
        End If

        ' On failure the other fields are still written, but with an empty extension date, and
        ' False is returned.
        If blnFail Then
            m_clsData.SaveExtensionOfTimeForm("", isSection, sectionNum, strReasons, m_isMW)
            Return False
        End If

        ' strReasons is still the empty string here; no reason text is collected by SaveForm.
        m_clsData.SaveExtensionOfTimeForm(strExtensionDate, isSection, sectionNum, strReasons, m_isMW)

        Return True

    End Function
    ' Loads the global theme set in the MainMDI form.
    Public Overloads Sub LoadTheme(Optional ByVal objCP As SynoNia.ColourPalette = Nothing)

        ' Falls back to a default palette when none is passed, so the caller's palette is
        ' optional.
        If objCP Is Nothing Then
            objCP = New SynoNia.ColourPalette
        End If
        Me.m_objCP = objCP

        ' Issued forms are themed as issued by both user controls.
        Dim fIssued As Boolean = m_clsData.IsFormIssued

        Me.UcExtensionOfTime1.LoadTheme(fIssued)
        Me.UcPaymentHeader1.LoadTheme(fIssued, objCP)
        Me.pnlMain.BackColor = objCP.BlueBackground
    End Sub
    ' Raises the event Dirty. This event is raised when ucExtensionOfTime.Dirty is raised.
    Private Sub MakeDirty()
        RaiseEvent Dirty()
    End Sub
    ''' <summary>
    ''' Issues the form. The control values are read before SaveForm runs, so the dates recorded are
    ''' the ones on screen.
    ''' </summary>
    Private Function IssueForm() As Boolean

        Dim strCurrentDate As String
        Dim strIssueReason As String
        Dim strPreviousCompletionDate As String
        Dim isSection As Boolean
        Dim sectionNum As String

        With Me.UcExtensionOfTime1
            strCurrentDate = .ExtensionDate
            strPreviousCompletionDate = .PreviousCompletionDate()
            isSection = .SectionTicked
            sectionNum = .SectionNum
        End With
        ' Returns before any save or message from SaveForm when no section is chosen.
        If isSection = True AndAlso sectionNum = "-" Then
            MessageBox.Show("You have not chosen a section number.", CAFgenConsts.modPublicValues.ProductName, _
                        MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Return False
        End If

        ' SaveForm shows its own warnings, so a False result needs no further message here.
        If SaveForm() Then
            strIssueReason = ShowIssueReasonInputBox(m_objCP)
            ' The previous completion date is kept as the original, then the new date becomes the
            ' revised completion date of the job or of the chosen section.
            m_clsData.SetExtensionOfTimeOriginalCompletionDate(strPreviousCompletionDate)
            If UcExtensionOfTime1.WorksTicked Then
                m_clsData.SetCompletionDateRevisedOfJob(strCurrentDate)
            Else
                m_clsData.SetCompletionDateRevisedOfSection(sectionNum, strCurrentDate)
            End If
            m_clsData.IssueForm(m_enuFormType, m_clsData.InstructionNo, Nothing, strIssueReason, "")
            ' After issue, the header shows the new issue date and both controls are re-themed as
            ' issued.
            UcPaymentHeader1.IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
            UcPaymentHeader1.LoadTheme(True, m_objCP)
            UcExtensionOfTime1.LoadTheme(True)

            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Asks for confirmation, then issues. Returns True only when the user answers Yes and
    ''' IssueForm succeeds.
    ''' </summary>
    Public Function PrepareToIssue() As Boolean
        'returns true if issued
        'returns false if not issued

        Dim strWarning As String = ""
        ' The first issued form in a contract gets an extra warning added to the standard one.
        If m_clsData.IsIssuedFormsExistInContract = False Then
            strWarning = WARNING_FIRST_ISSUED_FORM
        End If

        If MessageBox.Show(WARNING_ISSUE & strWarning & vbNewLine & "Do you want to continue?", _
               CAFgenConsts.modPublicValues.ProductName, _
               MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            If IssueForm() Then
                Return True
            Else
                Return False
            End If
        End If
        Return False
    End Function
    ' Creates a dirty copy of the form.
    <CLSCompliant(False)> _
    Public Function GetDirtyForm() As CaltaDor.RevisionToCompletionDateType
        ' Returns a copy of the form holding the current, unsaved screen values, leaving the live
        ' form data untouched.
        Dim clsDirtyData As clsCAFgenData, clsOriginalData As clsCAFgenData
        Dim xmlDoc As New Xml.XmlDocument
        Dim xmlDirtyDoc As New Xml.XmlDocument

        clsOriginalData = m_clsData
        ' The contract and form are cloned through their XML, so edits to the copy cannot reach
        ' the originals.
        xmlDoc.LoadXml(CType(m_clsData.Contract.getDOMNode, Xml.XmlElement).OuterXml)
        Dim contract As New CaltaDor.ContractType(xmlDoc)

        xmlDirtyDoc.LoadXml(CType(m_clsData.Form.GetDOMNode, Xml.XmlElement).OuterXml)
        Dim ep As New RevisionToCompletionDateType(xmlDirtyDoc)

        clsDirtyData = New clsCAFgenData(contract, Nothing, False)
        clsDirtyData.Form = ep

        ' Swaps in the copy so SaveForm writes the screen values into it, then restores the
        ' original wrapper.
        m_clsData = clsDirtyData
        ' An issued copy is returned as cloned, with no screen values written.
        If m_clsData.IsFormIssued = False Then
            Me.SaveForm()
        End If
        m_clsData = clsOriginalData

        Return ep

    End Function
    Public Function DoSpellCheck() As Boolean
        Return Me.UcExtensionOfTime1.DoSpellCheck
    End Function
#End Region

    ' Handles the ucExtensionOfTime SectionClicked event and shows the section picker list.
    Public Sub sectionClicked(ByVal button As SynoNia.CAFgen_Button) Handles UcExtensionOfTime1.SectionClicked
        ' Shows a picker over the section list. Sort key 0 is the first pipe field, the section
        ' number.
        Dim sortKeyIndicies As Collection
        sortKeyIndicies = New Collection
        sortKeyIndicies.Add(0)
        ' Build picker list.
        Dim ucPickerList As ucPickerList = New ucPickerList(m_objCP, button, _
                                                            CAFgenEditor.ucPickerList.LType.ListPicker, False, Me.m_lbxSectionList, Not m_blnEmptyList)
        ucPickerList.UsesSplitNSCString("|", sortKeyIndicies) = True
        ucPickerList.EmptyBox = m_blnEmptyList
        ucPickerList.AutoSizeHeight(10)
        ' The placeholder text gets a different width setting than a real section list.
        If m_blnEmptyList Then
            ucPickerList.AutoSizeWidth(1)
        Else
            ucPickerList.AutoSizeWidth(0) 'set default percentage change if called with no vals.
        End If

        ucPickerList.ShowPickList(Me.pnlMain, ucPickerList, button, ucPickerList.ButtonAnchor.BottomLeft)

        ' Handle SetNSCDetails event.
        AddHandler ucPickerList.SetNSCDetails, AddressOf SetCompletionDate
        ' Handle Dirty event.
        AddHandler ucPickerList.Dirty, AddressOf MakeDirty

    End Sub
    ' Handles the ucExtensionOfTime Checkchanged event. This handler runs when the radio buttons "Works" or "SectionNumber" change.
    Private Sub UcExtensionOfTime1_CheckChanged() Handles UcExtensionOfTime1.CheckChanged
        Me.SetCompletionDate()
    End Sub
    ' Handles the ucExtensionOfTime Dirty event in order to raise the frmEditorExtensionOfTime Dirty event.

    Private Sub UcExtensionOfTime1_Dirty() Handles UcExtensionOfTime1.Dirty
        Me.MakeDirty()
    End Sub
    ''' <summary>
    ''' Refreshes only the issuer, employer and contractor details; the works name and address are
    ''' left as they are.
    ''' </summary>
    Public Sub UpdateCompaniesOnInterface()
        With Me.UcPaymentHeader1
            .IssuerName = m_clsData.GetFormFrom()
            .IssuerAdd = m_clsData.GetFormAddress(AddressType.IssuedBy, False)
            .EmployerName = m_clsData.EmployerName()
            .EmployerAdd = m_clsData.GetFormAddress(AddressType.Employer, False)
            .ContractorName = m_clsData.ContractorName()
            .ContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor, False)
        End With
    End Sub
    Private Sub m_ProjectStore_CompanyDetailsChanged(ByVal strCompanyID As String, ByVal company As ContactType) Handles m_ProjectStore.CompanyDetailsChanged
        ' Issued forms keep the company details they were issued with.
        If Not IsReadOnly Then
            UpdateCompaniesOnInterface()
        End If
    End Sub
End Class
