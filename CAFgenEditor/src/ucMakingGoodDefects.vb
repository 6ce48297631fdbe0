' Edits the making-good-of-defects part of a certificate: three checkbox sections (full works,
' section of works, partial possession), each paired with a number/date sub-control, plus one
' completion date. The constructor groups each section's controls into a collection, so LoadTheme
' and the checkbox handlers can pass a whole section to FormatSection in one call. The isJCT
' default property rewrites the label wording, swaps the visible panel and resizes the control for
' the chosen form type. Clicks on the child controls are re-raised as this control's own events,
' and edits raise Dirty for the host. Option Compare Text makes string tests such as the "-" check
' in CompletionDate case-insensitive.
Option Compare Text

Public Class ucMakingGoodDefects
    ''' <summary>
    ''' Each collection holds one section's controls, filled once in the constructor and then passed
    ''' whole to FormatSection.
    ''' </summary>
    Private m_fsTopPanel As New Collection
    Private m_fsMiddlePanel As New Collection
    Private m_fsBottomPanel As New Collection
    Private m_fsAllOthers As New Collection
    ''' <summary>
    ''' Assigning Nothing to a Boolean gives False, so the flag starts as False until isJCT is set.
    ''' </summary>
    Private m_blnIsJCT As Boolean = Nothing
    ''' <summary>
    ''' LoadTheme sets this flag, and the checkbox handlers read it later so that a re-format keeps
    ''' the same issued state.
    ''' </summary>
    Private m_blnIsIssued As Boolean
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()
        ' The checkbox, its caption label and its number/date sub-control form one group, so the
        ' group can be formatted together as the checkbox changes.
        With Me.m_fsTopPanel
            .Add(Me.chkFullWorks)
            .Add(Me.lblWorksCheckBoxLabel)
            .Add(Me.ucFullWorks)
        End With
        With m_fsMiddlePanel
            .Add(Me.chkSection)
            .Add(Me.Label2)
            .Add(Me.txtFldPayment)
            .Add(Me.Label3)
            .Add(Me.lblPracticalCompletion)
            .Add(Me.ucSectionOfWorks)
        End With
        With m_fsBottomPanel
            .Add(Me.chkPartial)
            .Add(Me.lblPartialWorks)
            .Add(Me.Label6)
            .Add(Me.UcPartialPossession)
        End With
        ' The completion date sits in no checkbox section, so LoadTheme formats it with a fixed
        ' True instead of a checkbox state.
        With Me.m_fsAllOthers
            .Add(Me.txtFldCompletionDate)
        End With
    End Sub

    Public Event dpClicked(ByVal button As SynoNia.CAFgen_Button)
    Public Event TopWorksNumberClicked(ByVal button As SynoNia.CAFgen_Button)
    Public Event MiddleWorksNumberClicked(ByVal button As SynoNia.CAFgen_Button)
    Public Event BottomWorksNumberClicked(ByVal button As SynoNia.CAFgen_Button)
    Public Event SectionNumberClicked(ByVal button As SynoNia.CAFgen_Button)
    Public Event Dirty()

    Friend Property FullWorksChecked() As Boolean
        Get
            FullWorksChecked = Me.chkFullWorks.Checked
        End Get
        Set(ByVal Value As Boolean)
            Me.chkFullWorks.Checked = Value
        End Set
    End Property
    Friend Property FullWorksNumber() As String
        Get
            FullWorksNumber = Me.ucFullWorks.Number
        End Get
        Set(ByVal Value As String)
            Me.ucFullWorks.Number = Value
        End Set
    End Property
    Friend Property FullWorksDate() As String
        Get
            FullWorksDate = Me.ucFullWorks.Dated
        End Get
        Set(ByVal Value As String)
            Me.ucFullWorks.Dated = Value
        End Set
    End Property
    Friend Property SectionWorksChecked() As Boolean
        Get
            SectionWorksChecked = Me.chkSection.Checked
        End Get
        Set(ByVal Value As Boolean)
            Me.chkSection.Checked = Value
        End Set
    End Property
    Friend Property SectionWorksNumber() As String
        Get
            SectionWorksNumber = Me.ucSectionOfWorks.Number
        End Get
        Set(ByVal Value As String)
            Me.ucSectionOfWorks.Number = Value
        End Set
    End Property
    Friend Property SectionWorksDate() As String
        Get
            SectionWorksDate = Me.ucSectionOfWorks.Dated
        End Get
        Set(ByVal Value As String)
            Me.ucSectionOfWorks.Dated = Value
        End Set
    End Property
    ''' <summary>
    ''' Reads and writes the Caption of txtFldPayment, not its Text; that control's button click is
    ''' relayed as SectionNumberClicked.
    ''' </summary>
    Friend Property SectionNumber() As String
        Get
            SectionNumber = Me.txtFldPayment.Caption
        End Get
        Set(ByVal Value As String)
            Me.txtFldPayment.Caption = Value
        End Set
    End Property
    Friend Property PartialWorksChecked() As Boolean
        Get
            PartialWorksChecked = Me.chkPartial.Checked
        End Get
        Set(ByVal Value As Boolean)
            Me.chkPartial.Checked = Value
        End Set
    End Property
    Friend Property PartialWorksNumber() As String
        Get
            PartialWorksNumber = Me.UcPartialPossession.Number
        End Get
        Set(ByVal Value As String)
            Me.UcPartialPossession.Number = Value
        End Set
    End Property
    Friend Property PartialWorksDate() As String
        Get
            PartialWorksDate = Me.UcPartialPossession.Dated
        End Get
        Set(ByVal Value As String)
            Me.UcPartialPossession.Dated = Value
        End Set
    End Property
    ''' <summary>
    ''' The getter returns the control's displayed text, so after a blank set it returns the blank
    ''' custom format rather than a formatted date.
    ''' </summary>
    Friend Property CompletionDate() As String
        Get
            CompletionDate = txtFldCompletionDate.Text
        End Get
        Set(ByVal value As String)
            ' "-" and empty both mean no date: the single-space format shows an empty box, and
            ' Today is stored only because the control needs some value.
            If value = "-" Or value = "" Then
                txtFldCompletionDate.CustomFormat = " "
                txtFldCompletionDate.Value = Today
            Else
                txtFldCompletionDate.CustomFormat = "dd MMMM yyyy"
                ' CDate throws if the string cannot be parsed as a date; a valid date is then
                ' shown as day, full month name and four-digit year.
                txtFldCompletionDate.Value = CDate(value)
            End If
        End Set
    End Property

    Private m_blnISDB05 As Boolean = False
    Public Property isDB05() As Boolean
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
            ' The stored flag is passed to FormatSection by LoadTheme and by the
            ' partial-possession checkbox handler.
            m_blnISDB05 = value
        End Set
    End Property
    ''' <summary>
    ''' Both parameters are used only by the setter; the getter returns the last flag set, ignoring
    ''' them.
    ''' </summary>
    Default Public Property isJCT(ByVal formType As CAFgenConsts.modPublicValues.FormType, ByVal clauseWords As String) As Boolean
        Get
            Return m_blnIsJCT
        End Get
        Set(ByVal lBoolean As Boolean)
            m_blnIsJCT = lBoolean
            If lBoolean = True Then
                lblClause.Text = clauseWords
                ' For the two SBC11 form types the JCT panel gets certificate wording; every other
                ' JCT form changes only the completion label.
                If formType = CAFgenConsts.modPublicValues.FormType.MakingGoodDefectSBC11 OrElse formType = CAFgenConsts.modPublicValues.FormType.MakingGoodDefectSBCSCOT11 Then
                    lblClauseLine2.Text = "I/we hereby certify that"
                    lblClauseLineSoD.Text = "and any other defect, shrinkage or fault which has appeared within the Rectification Period and has been required by an instruction to be made good"
                    lblWorksCheckBoxLabel.Text = "the Works referred to in the Practical Completion Certificate"
                    lblPracticalCompletion.Text = "Section Completion Certificate"
                    txtCompletedLbl.Text = "have in my/our opinion been made good on"
                Else
                    txtCompletedLbl.Text = "was in my/our opinion completed on"
                End If
                pnlIFC.Visible = False
                pnlJCT.Visible = True
                ' The JCT panel needs 520 height and the IFC panel 464, so the height follows
                ' whichever panel is made visible.
                Me.Height = 520
            Else
                lblClauseLine1.Text = clauseWords
                txtCompletedLbl.Text = "have in my/our opinion been made good on"
                pnlIFC.Visible = True
                pnlJCT.Visible = False
                Me.Height = 464

                If formType = CAFgenConsts.modPublicValues.FormType.MakingGoodDefectIC11 Or formType = CAFgenConsts.modPublicValues.FormType.MakingGoodDefectICD11 Then
                    Label12.Text = "I/we hereby certify that the Contractor's obligation to make good any defects, shrinkages or other faults which have been notified to the Contractor"
                    lblWorksCheckBoxLabel.Text = "the Works referred to in the Practical Completion Certificate "
                    lblPracticalCompletion.Text = "Section Completion Certificate"
                    txtCompletedLbl.Text = "Have in my/our opinion been discharged on"
                End If
            End If

            ' This block runs after the JCT/IFC branch, so for DB05 and DB11 its labels override
            ' both branches; for example a DB11 form with the flag True still ends with "was
            ' completed on ".
            If formType = CAFgenConsts.modPublicValues.FormType.MakingGoodDefectDB05 OrElse formType = CAFgenConsts.modPublicValues.FormType.MakingGoodDefectDB11 Then
                lblClauseLine1.Text = clauseWords

                ' Appends to whatever lblClause holds; when the flag is True the branch above has
                ' just set it to clauseWords.
                lblClause.Text &= " notice is given that the making good of any other defects, shrinkages or other faults specified in a schedule"
                lblClauseLine2.Text = "of defects delivered to the Contractor as an instruction"
                lblClauseLineSoD2.Text = ""
                lblClauseLineSoD.Text = "and any defects, shrinkages or fault that has appeared within the Rectification Period and has been required by an instruction to be made good"
                lblClauseLine3.Text = "relating to"
                lblWorksCheckBoxLabel.Text = "the Works referred to in the Practical Completion Statement"
                lblPracticalCompletion.Text = "Section Completion Statement"
                lblPartialWorks.Text = "the part of the Works identified in the Contractor's"
                txtCompletedLbl.Text = "was completed on "
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stores the issued flag first so that the later checkbox handlers format with the same state.
    ''' </summary>
    Friend Sub LoadTheme(ByVal isIssued As Boolean)
        Me.m_blnIsIssued = isIssued

        ' Each section is formatted from its own checkbox state, so an unticked section is handled
        ' apart from a ticked one.
        FormatSection(chkFullWorks.Checked, m_fsTopPanel, m_blnIsIssued, False, m_blnISDB05)
        FormatSection(Me.chkSection.Checked, m_fsMiddlePanel, m_blnIsIssued, False, m_blnISDB05)
        FormatSection(chkPartial.Checked, m_fsBottomPanel, m_blnIsIssued, False, m_blnISDB05)
        FormatSection(True, m_fsAllOthers, m_blnIsIssued, True, m_blnISDB05)

        ' Once issued, the completion date can no longer be picked.
        Me.txtFldCompletionDate.Enabled = Not Me.m_blnIsIssued
    End Sub

    ''' <summary>
    ''' Replaces the box's font with a new 10-point Times New Roman font in the given style and
    ''' character set 0.
    ''' </summary>
    Private Sub SetFontStyle(ByVal txtBox As System.Windows.Forms.TextBox, ByVal Style As FontStyle)
        txtBox.Font = New Font("Times New Roman", 10.0!, Style, GraphicsUnit.Point, CType(0, Byte))
    End Sub
    ''' <summary>
    ''' Relays the date control's click to the host as dpClicked.
    ''' </summary>
    Private Sub txtFldCompletionDate_Clicked(ByVal button As SynoNia.CAFgen_Button)
        RaiseEvent dpClicked(button)
    End Sub
    Private Sub chkFullWorks_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFullWorks.CheckedChanged
        ' Each checkbox handler passes different optional arguments to FormatSection, matching
        ' those LoadTheme uses for the same section only in part; it re-formats first and then
        ' raises Dirty.
        FormatSection(chkFullWorks.Checked, m_fsTopPanel, m_blnIsIssued)
        RaiseEvent Dirty()
    End Sub
    Private Sub chkSection_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSection.CheckedChanged
        FormatSection(chkSection.Checked, Me.m_fsMiddlePanel, m_blnIsIssued, True)
        RaiseEvent Dirty()
    End Sub

    Private Sub chkPartial_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPartial.CheckedChanged
        FormatSection(chkPartial.Checked, Me.m_fsBottomPanel, m_blnIsIssued, , m_blnISDB05)
        RaiseEvent Dirty()
    End Sub
    ''' <summary>
    ''' The number sub-controls only report arrow clicks, and the host handles them through these
    ''' relayed events.
    ''' </summary>
    Friend Sub TopWorksNumberArrowClicked(ByVal button As SynoNia.CAFgen_Button) Handles ucFullWorks.ArrowClicked
        RaiseEvent TopWorksNumberClicked(button)
    End Sub

    Friend Sub MiddleWorksNumberArrowClicked(ByVal button As SynoNia.CAFgen_Button) Handles ucSectionOfWorks.ArrowClicked
        RaiseEvent MiddleWorksNumberClicked(button)
    End Sub

    Friend Sub BottomWorksNumberArrowClicked(ByVal button As SynoNia.CAFgen_Button) Handles UcPartialPossession.ArrowClicked
        RaiseEvent BottomWorksNumberClicked(button)
    End Sub
    Friend Sub SectionNumberArrowClicked(ByVal button As SynoNia.CAFgen_Button) Handles txtFldPayment.ButtonClicked
        RaiseEvent SectionNumberClicked(button)
    End Sub

    ''' <summary>
    ''' Closing the picker restores the visible date format, which undoes the blank format a "-" or
    ''' empty CompletionDate set, so the picked date shows.
    ''' </summary>
    Private Sub txtFldCompletionDate_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFldCompletionDate.CloseUp
        txtFldCompletionDate.CustomFormat = "dd MMMM yyyy"
        RaiseEvent Dirty()
    End Sub

    ''' <summary>
    ''' Edits inside the partial-possession sub-control mark this control dirty as well.
    ''' </summary>
    Private Sub UcPartialPossession_Dirty() Handles UcPartialPossession.Dirty
        RaiseEvent Dirty()
    End Sub
End Class
