' A Windows Forms editor for a partial-possession notice. The constructor wraps the contract and
' form in a clsCAFgenData, applies the colour theme, and then SetData fills the header and
' partial-possession controls. Edits in those controls or in the date picker raise Dirty. SaveForm
' copies the part of works and the possession date back into the data object. PrepareToIssue asks
' for confirmation before IssueForm records the issue and re-themes the controls as issued.
' GetDirtyForm returns a detached copy of the form with the pending edits applied, and company
' changes in the project store refresh the header until the form is issued.
Option Compare Text

Imports SynoNia

Public Class frmEditorPartialPossession

    ''' <summary>
    ''' Raised through MakeDirty, both from the partial-possession control's Dirty event and from
    ''' any date picker opened by PossessionDate_Clicked.
    ''' </summary>
    Public Event Dirty()

    ''' <summary>
    ''' Normally wraps the live contract and form. GetDirtyForm points it briefly at a detached copy
    ''' and then restores it.
    ''' </summary>
    Private m_clsData As clsCAFgenData
    Private m_enuFormType As CAFgenConsts.modPublicValues.FormType
    Private m_objCP As ColourPalette
    Private m_isJCT As Boolean

    <CLSCompliant(False)> _
    Public Sub New(ByVal form As CaltaDor.PartialPossessionByEmployerType, ByVal formType As CAFgenConsts.modPublicValues.FormType, _
                                                  ByVal contract As CaltaDor.ContractType, ByVal objCP As ColourPalette, ByVal isJCT As Boolean, ByVal ps As CAFProjectStore.ProjectStore)

        InitializeComponent()

        m_enuFormType = formType
        m_objCP = objCP
        m_ProjectStore = ps
        ' m_clsData must be assigned before LoadTheme and SetData, because both read it.
        m_clsData = New clsCAFgenData(contract, ps, True)
        m_clsData.Form = form
        m_isJCT = isJCT

        LoadTheme(m_objCP)
        SetData()

    End Sub

    ''' <summary>
    ''' Declared WithEvents so that CompanyDetailsChanged reaches this form. Setting it to Nothing
    ''' in Disposed removes that handler.
    ''' </summary>
    Private WithEvents m_ProjectStore As CAFProjectStore.ProjectStore

    Public ReadOnly Property Title() As String
        Get
            ' Joins the draft number and the description, so draft 3 with description "Notice"
            ' gives "3. Notice".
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

    Private Sub SetData()

        ' The DB05 and DB11 types set the header headings and party labels explicitly. Every other
        ' type keeps the control's own labels and changes only the top heading and the number
        ' label for the 2011 version. Under Option Compare Text, the "2011" comparisons ignore
        ' case.
        If m_enuFormType = CAFgenConsts.modPublicValues.FormType.PartialPossessionDB05 OrElse m_enuFormType = CAFgenConsts.modPublicValues.FormType.PartialPossessionDB11 Then

            With UcPaymentHeader1
                'the payment header
                .HeadingTop = "Notice of "
                .Heading = "Partial Possession"
                .HeadingBottom = "JCT DB 2005"
                ' For the 2011 version this replaces the bottom heading that was just set, so a
                ' DB11 form reads "DB" rather than "JCT DB 2005".
                If m_clsData.FormVersion = "2011" Then .HeadingBottom = "DB"

                .lblEmployerLabel.Text = "To Employer"
                .lblIssuerLabel.Text = "Employer's Agent"
                .lblContractorLabel.Text = "From Contractor"

                .lblCertificateNumberLabel.Text = ":Notice number"

                .IssuerName = m_clsData.IssuerName
                .IssuerAdd = m_clsData.IssuerAdd
                .EmployerName = m_clsData.EmployerName
                .EmployerAdd = m_clsData.EmployerAdd
                .ContractorName = m_clsData.ContractorName
                .ContractorAdd = m_clsData.ContractorAdd
                .WorksName = m_clsData.WorksName
                .WorksAdd = m_clsData.WorksAdd
                .ContractDate = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)
                .JobReference = m_clsData.ContractReference
                .InstructionNo = m_clsData.InstructionNo
                .IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
                ' The serial number, final date and valuation date fields are hidden because a
                ' possession notice has no use for them.
                .lblSerialNo.Visible = False

                .dpFinalDate.Visible = False
                .lblSerialNumLabel.Visible = False
                .txtFinalDate.Visible = False
                .lblSerialNo.Visible = False

                .txtValuationDate.Visible = False
                .dpValuationDate.Visible = False

            End With

            With UcPartialPossession1
                .PartOfWorks = m_clsData.PartOfWorks
                .PossessionDate = m_clsData.PossessionDate

                ' This test repeats the branch condition, so DB05 and DB11 always receive
                ' PartialDefectsLiabilityDate.
                If m_enuFormType = CAFgenConsts.modPublicValues.FormType.PartialPossessionDB05 OrElse m_enuFormType = CAFgenConsts.modPublicValues.FormType.PartialPossessionDB11 Then
                    .DateDefects = m_clsData.PartialDefectsLiabilityDate
                End If
                ' Gives the control the revision flag that SetData also uses to pick the header
                ' text.
                .is2011Revision = (m_clsData.FormVersion = "2011")
                .IsJCT(m_enuFormType) = m_isJCT
            End With

        Else

            With UcPaymentHeader1
                If m_clsData.FormVersion = "2011" Then
                    .HeadingTop = "Notice of "
                    .lblCertificateNumberLabel.Text = ":Notice number"
                End If

                .IssuerName = m_clsData.IssuerName
                .IssuerAdd = m_clsData.IssuerAdd
                .EmployerName = m_clsData.EmployerName
                .EmployerAdd = m_clsData.EmployerAdd
                .ContractorName = m_clsData.ContractorName
                .ContractorAdd = m_clsData.ContractorAdd
                .WorksName = m_clsData.WorksName
                .WorksAdd = m_clsData.WorksAdd
                .ContractDate = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)
                .JobReference = m_clsData.ContractReference
                .InstructionNo = m_clsData.InstructionNo
                .IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)

                .lblSerialNo.Visible = False

                .dpFinalDate.Visible = False
                .lblSerialNumLabel.Visible = False
                .txtFinalDate.Visible = False
                .lblSerialNo.Visible = False

                .txtValuationDate.Visible = False
                .dpValuationDate.Visible = False

            End With

            With UcPartialPossession1
                .PartOfWorks = m_clsData.PartOfWorks
                .PossessionDate = m_clsData.PossessionDate

                ' Only the six types in this outer test set DateDefects. They all pass the inner
                ' test as well, so they show PeriodDefectsLiability. The IC, ICD and IFC types
                ' fail the outer test, so their defects field is left as the control set it.
                If m_enuFormType = CAFgenConsts.modPublicValues.FormType.PartialPossessionJCT OrElse m_enuFormType = CAFgenConsts.modPublicValues.FormType.PartialPossessionJCT80 OrElse m_enuFormType = CAFgenConsts.modPublicValues.FormType.PartialPossessionSBC05 OrElse m_enuFormType = CAFgenConsts.modPublicValues.FormType.PartialPossessionSBCSCOT05 OrElse m_enuFormType = CAFgenConsts.modPublicValues.FormType.PartialPossessionSBC11 OrElse m_enuFormType = CAFgenConsts.modPublicValues.FormType.PartialPossessionSBCSCOT11 Then
                    If m_enuFormType = CAFgenConsts.modPublicValues.FormType.PartialPossessionJCT OrElse m_enuFormType = CAFgenConsts.modPublicValues.FormType.PartialPossessionJCT80 OrElse m_enuFormType = CAFgenConsts.modPublicValues.FormType.PartialPossessionSBC05 OrElse m_enuFormType = CAFgenConsts.modPublicValues.FormType.PartialPossessionSBCSCOT05 OrElse m_enuFormType = CAFgenConsts.modPublicValues.FormType.PartialPossessionSBC11 OrElse m_enuFormType = CAFgenConsts.modPublicValues.FormType.PartialPossessionSBCSCOT11 OrElse _
                    m_enuFormType = CAFgenConsts.modPublicValues.FormType.PartialPossessionIC05 OrElse m_enuFormType = CAFgenConsts.modPublicValues.FormType.PartialPossessionICD05 OrElse _
                    m_enuFormType = CAFgenConsts.modPublicValues.FormType.PartialPossessionIC11 OrElse m_enuFormType = CAFgenConsts.modPublicValues.FormType.PartialPossessionICD11 OrElse _
                    m_enuFormType = CAFgenConsts.modPublicValues.FormType.PartialPossessionIFC Then
                        .DateDefects = m_clsData.PeriodDefectsLiability
                    Else
                        .DateDefects = m_clsData.PartialDefectsLiabilityDate
                    End If
                End If
                .is2011Revision = (m_clsData.FormVersion = "2011")
                .IsJCT(m_enuFormType) = m_isJCT
            End With

        End If


    End Sub

    ''' <summary>
    ''' Drops the palette reference when the form closes. Any later LoadTheme call made with Nothing
    ''' would build a new palette.
    ''' </summary>
    Private Sub frmEditorPartialPossession_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyClass.Closing
        m_objCP = Nothing
    End Sub

    Private Sub frmEditorPartialPossession_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyClass.Disposed
        ' Detaches from the shared project store so it no longer calls into this form.
        m_ProjectStore = Nothing
    End Sub

    ''' <summary>
    ''' Persists only the part of works and the possession date. The defects field shown on screen
    ''' is not written back. The function always returns True.
    ''' </summary>
    Public Function SaveForm() As Boolean
        Dim partOfWorks, possessionDate As String

        With UcPartialPossession1
            partOfWorks = .PartOfWorks
            possessionDate = .PossessionDate
        End With

        m_clsData.SavePartialPossession(partOfWorks, possessionDate)

        Return True

    End Function

    Public Function DoSpellCheck() As Boolean

        Return UcPartialPossession1.DoSpellCheck

    End Function

    ''' <summary>
    ''' With no palette passed in, a default ColourPalette is created and stored. The issued flag
    ''' lets each control choose editable or read-only styling.
    ''' </summary>
    Public Sub LoadTheme(Optional ByVal objCP As ColourPalette = Nothing)
        Dim isIssued As Boolean = m_clsData.IsFormIssued

        If objCP Is Nothing Then
            objCP = New ColourPalette
        End If
        m_objCP = objCP

        UcPaymentHeader1.LoadTheme(isIssued, m_objCP)
        UcPartialPossession1.LoadTheme(isIssued)
    End Sub

    Private Sub MakeDirty()
        RaiseEvent Dirty()
    End Sub

    ''' <summary>
    ''' Issues the form and then saves the current edits into it. The theme is then forced to the
    ''' issued style, and the issue date and defects date are reloaded from the data object.
    ''' </summary>
    Private Sub IssueForm()
        Dim reason As String = ShowIssueReasonInputBox(m_objCP)
        Dim instructionNo As Integer = CInt(m_clsData.InstructionNo)

        ' Records the issue with the prompted reason, the instruction number, Nothing and an empty
        ' string as the remaining arguments.
        m_clsData.IssueForm(m_enuFormType, instructionNo, Nothing, reason, "")
        Call SaveForm()
        Call LoadTheme(m_objCP)

        With Me.UcPaymentHeader1
            .LoadTheme(True, m_objCP)
            .IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
        End With

        With Me.UcPartialPossession1
            .LoadTheme(True)
            ' Once issued, the defects field shows PartialDefectsLiabilityDate for every form
            ' type, including types that showed PeriodDefectsLiability before the issue.
            .DateDefects = m_clsData.PartialDefectsLiabilityDate
        End With
    End Sub

    Public Function PrepareToIssue() As Boolean
        Dim strMsg As String = ""
        Dim blnOKToIssue As Boolean

        ' The first-issued-form warning is added to the message only when the contract has no
        ' issued forms yet.
        If m_clsData.IsIssuedFormsExistInContract = False Then
            strMsg = WARNING_FIRST_ISSUED_FORM
        End If

        ' The message reads WARNING_ISSUE, then the optional first-form warning, then a new line
        ' and the question. Answering No returns False and leaves the form unissued.
        If MessageBox.Show(WARNING_ISSUE & strMsg & vbNewLine & "Do you want to continue?", _
                           CAFgenConsts.modPublicValues.ProductName, _
           MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then

            Call IssueForm()
            blnOKToIssue = True
        End If

        Return blnOKToIssue
    End Function

    ''' <summary>
    ''' Serialises the contract and the form to XML and parses them into new objects, so the copy
    ''' shares nothing with the live data. A clsCAFgenData built on the copy with no project store
    ''' then receives the current edits through SaveForm.
    ''' </summary>
    <CLSCompliant(False)> _
    Public Function GetDirtyForm() As CaltaDor.PartialPossessionByEmployerType

        Dim docContract As New System.Xml.XmlDocument
        Dim docForm As New System.Xml.XmlDocument

        Dim X As clsCAFgenData = m_clsData
        Dim strContract As String = CType(m_clsData.Contract.getDOMNode, System.Xml.XmlElement).OuterXml
        docContract.LoadXml(strContract)
        Dim dirtyContract As New CaltaDor.ContractType(docContract)

        Dim strForm As String = CType(m_clsData.Form.GetDOMNode, System.Xml.XmlElement).OuterXml
        docForm.LoadXml(strForm)
        Dim dirtyForm As New CaltaDor.PartialPossessionByEmployerType(docForm)

        Dim Y As New clsCAFgenData(dirtyContract, Nothing, False)
        Y.Form = dirtyForm

        ' SaveForm always writes to m_clsData, so it is pointed at the copy to make the save land
        ' there instead of in the live form.
        Me.m_clsData = Y
        ' An issued copy is returned unchanged, because the edits belong to a form that can no
        ' longer change.
        If m_clsData.IsFormIssued = False Then
            SaveForm()
        End If

        ' Restores the live data object so that later saves and issues act on the real form again.
        Me.m_clsData = X


        Return dirtyForm

    End Function

    Private Sub anyDirtyUserControl() Handles UcPartialPossession1.Dirty
        MakeDirty()
    End Sub

    Public Sub UpdateCompaniesOnInterface()
        With UcPaymentHeader1
            .IssuerName = m_clsData.IssuerName
            .IssuerAdd = m_clsData.IssuerAdd
            .EmployerName = m_clsData.EmployerName
            .EmployerAdd = m_clsData.EmployerAdd
            .ContractorName = m_clsData.ContractorName
            .ContractorAdd = m_clsData.ContractorAdd
        End With
    End Sub

    ''' <summary>
    ''' Only an unissued form refreshes its party names. An issued notice keeps the names it was
    ''' issued with.
    ''' </summary>
    Private Sub m_ProjectStore_CompanyDetailsChanged(strCompanyID As String, company As CaltaDor.ContactType) Handles m_ProjectStore.CompanyDetailsChanged
        If Me.IsReadOnly = False Then UpdateCompaniesOnInterface()
    End Sub

    ''' <summary>
    ''' Each click builds a new date picker anchored at the top-left of the clicked button inside
    ''' pnlMain. The picker's Dirty event is routed to MakeDirty, so a date chosen there marks the
    ''' form as changed.
    ''' </summary>
    Private Sub PossessionDate_Clicked(button As SynoNia.CAFgen_Button) Handles UcPartialPossession1.DateClicked
        Dim list As ucPickerList = New ucPickerList(m_objCP, button, ucPickerList.LType.DatePicker, False, Nothing, True)
        list.ShowPickList(Me.pnlMain, list, button, ucPickerList.ButtonAnchor.TopLeft)
        AddHandler list.Dirty, AddressOf MakeDirty
    End Sub


End Class
