' A user control for a making-good-defects form with three checkbox-led panels (full works,
' section of works, partial possession) and a completion date picker. The constructor groups each
' panel's controls into a collection so that LoadTheme and the checkbox handlers can restyle a
' whole panel with one modUIMethods.FormatSection call. That call depends on the panel's checkbox,
' the issued flag and the DB05 flag. Properties pass values to and from the child controls, child
' arrow clicks are raised again as this control's own events, and edits raise Dirty. Option
' Compare Text makes string tests such as Value = "-" case-insensitive.
Option Compare Text
Imports CAFgenConsts
Public Class ucMakingGoodDefects16
#Region "classlevel variables"

    ''' <summary>
    ''' Each collection holds the controls of one panel, so the panel is formatted as a unit
    ''' whenever its checkbox or the issued state changes.
    ''' </summary>
    Private m_fsTopPanel As New Collection
    Private m_fsMiddlePanel As New Collection
    Private m_fsBottomPanel As New Collection
    Private m_fsAllOthers As New Collection
    ''' <summary>
    ''' Nothing assigned to a Boolean gives False, so the flag starts as False.
    ''' </summary>
    Private m_blnIsJCT As Boolean = Nothing

#End Region

#Region "class events"

    ''' <summary>
    ''' Raised only by txtFldCompletionDate_Clicked, which passes the clicked button on unchanged.
    ''' </summary>
    Public Event dpClicked(ByVal button As SynoNia.CAFgen_Button)
    Public Event TopWorksNumberClicked(ByVal button As SynoNia.CAFgen_Button)
    Public Event MiddleWorksNumberClicked(ByVal button As SynoNia.CAFgen_Button)
    Public Event BottomWorksNumberClicked(ByVal button As SynoNia.CAFgen_Button)
    Public Event SectionNumberClicked(ByVal button As SynoNia.CAFgen_Button)
    ''' <summary>
    ''' Raised when any of the three checkboxes toggles, when the date picker closes up, and when
    ''' UcPartialPossession reports its own Dirty.
    ''' </summary>
    Public Event Dirty()

#End Region

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        With m_fsTopPanel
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
            .Add(Me.lblPartialWorks2)
            .Add(Me.UcPartialPossession)
        End With

        ' The date picker sits apart from the three panels because LoadTheme always formats it as
        ' active and with the fourth argument set to True.
        m_fsAllOthers.Add(txtFldCompletionDate)

    End Sub

#End Region

#Region "properties"

#Region "full works"
    Friend Property FullWorksChecked() As Boolean
        Get
            Return Me.chkFullWorks.Checked
        End Get
        Set(ByVal Value As Boolean)
            Me.chkFullWorks.Checked = Value
        End Set
    End Property

    Friend Property FullWorksNumber() As String
        Get
            Return Me.ucFullWorks.Number
        End Get
        Set(ByVal Value As String)
            Me.ucFullWorks.Number = Value
        End Set
    End Property

    Friend Property FullWorksDate() As String
        Get
            Return Me.ucFullWorks.Dated
        End Get
        Set(ByVal Value As String)
            Me.ucFullWorks.Dated = Value
        End Set
    End Property
#End Region

#Region "Section works"
    Friend Property SectionWorksChecked() As Boolean
        Get
            Return Me.chkSection.Checked
        End Get
        Set(ByVal Value As Boolean)
            Me.chkSection.Checked = Value
        End Set
    End Property

    Friend Property SectionWorksNumber() As String
        Get
            Return Me.ucSectionOfWorks.Number
        End Get
        Set(ByVal Value As String)
            Me.ucSectionOfWorks.Number = Value
        End Set
    End Property

    Friend Property SectionWorksDate() As String
        Get
            Return Me.ucSectionOfWorks.Dated
        End Get
        Set(ByVal Value As String)
            Me.ucSectionOfWorks.Dated = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the Caption of txtFldPayment, not its Text.
    ''' </summary>
    Friend Property SectionNumber() As String
        Get
            Return Me.txtFldPayment.Caption
        End Get
        Set(ByVal Value As String)
            Me.txtFldPayment.Caption = Value
        End Set
    End Property

#End Region

#Region "Partial Works"
    Friend Property PartialWorksChecked() As Boolean
        Get
            Return Me.chkPartial.Checked
        End Get
        Set(ByVal Value As Boolean)
            Me.chkPartial.Checked = Value
        End Set
    End Property

    Friend Property PartialWorksNumber() As String
        Get
            Return Me.UcPartialPossession.Number
        End Get
        Set(ByVal Value As String)
            Me.UcPartialPossession.Number = Value
        End Set
    End Property

    Friend Property PartialWorksDate() As String
        Get
            Return Me.UcPartialPossession.Dated
        End Get
        Set(ByVal Value As String)
            Me.UcPartialPossession.Dated = Value
        End Set
    End Property

#End Region

#Region "Bottom works"
    Friend Property CompletionDate() As String
        Get
            ' Returns the picker's displayed text, so the result follows the current CustomFormat:
            ' after a blank format it is the blank text, not Today's date.
            CompletionDate = Me.txtFldCompletionDate.Text
        End Get
        Set(ByVal Value As String)
            ' "-" or "" means no date. The picker cannot hold an empty value, so it is set to
            ' Today and hidden behind a one-space format. Any other text goes through CDate, which
            ' throws if the text cannot be read as a date.
            If (Value = "-" Or Value = "") Then
                Me.txtFldCompletionDate.CustomFormat = " "
                Me.txtFldCompletionDate.Value = Today()
            Else
                Me.txtFldCompletionDate.CustomFormat = "dd MMMM yyyy"
                Me.txtFldCompletionDate.Value = CDate(Value)
            End If
        End Set
    End Property

#End Region


    Public Property isDB05() As Boolean
        Get
            isDB05 = Nothing
        End Get
        Set(ByVal Value As Boolean)
            ' The stored flag is read only inside this class, by LoadTheme and the three checkbox
            ' handlers.
            m_blnISDB05 = Value
        End Set
    End Property
    Private m_blnISDB05 As Boolean = False
    ''' <summary>
    ''' Default indexed property. Get ignores both arguments and returns the stored flag. Set also
    ''' writes clauseWords and the fixed certificate wording into the clause labels.
    ''' </summary>
    Default Public Property isJCT(ByVal formType As CAFgenConsts.modPublicValues.FormType, ByVal clauseWords As String) As Boolean
        Get
            Return (m_blnIsJCT)
        End Get
        Set(ByVal Value As Boolean)
            m_blnIsJCT = Value
            Me.lblClause.Text = clauseWords
            Me.lblClauseLine2.Text = "I/we hereby certify that the Contractor's obligation to make good any"
            Me.lblClauseLineSoD.Text = "defects, shrinkages or other faults which have appeared during the Rectification Period and been notified to the Contractor"

            ' The DB05, DB11 and DB16 making-good forms use "Statement" wording and "was
            ' discharged on". Every other form type gets "Certificate" wording and the opinion
            ' phrasing.
            If formType <> CAFgenConsts.modPublicValues.FormType.MakingGoodDefectDB05 AndAlso formType <> CAFgenConsts.modPublicValues.FormType.MakingGoodDefectDB11 AndAlso formType <> CAFgenConsts.modPublicValues.FormType.MakingGoodDefectDB16 Then
                Me.lblWorksCheckBoxLabel.Text = "the Works referred to in the Practical Completion Certificate"
                Me.lblPracticalCompletion.Text = "Section Completion Certificate"
                Me.lblPartialWorks2.Text = "Notice of Partial Possession by the Employer"
                Me.txtCompletedLbl.Text = "have in my/our opinion been discharged on"
            Else
                Me.lblPracticalCompletion.Text = "Section Completion Statement"
                Me.lblWorksCheckBoxLabel.Text = "the Works referred to in the Practical Completion Statement"
                Me.lblPartialWorks2.Text = "Contractors Statement of Partial Possession by the Employer"
                Me.txtCompletedLbl.Text = "was discharged on"
            End If
            ' The panel is shown on every assignment, whether Value is True or False.
            Me.pnlJCT.Visible = True
        End Set
    End Property

#End Region

    Private m_blnIsIssued As Boolean
    ''' <summary>
    ''' Stores the issued flag for later checkbox toggles, then formats each panel by its own
    ''' checkbox state. Set isDB05 before calling this, because its value is passed through here.
    ''' </summary>
    Friend Sub LoadTheme(ByVal isIssued As Boolean)
        m_blnIsIssued = isIssued
        modUIMethods.FormatSection(Me.chkFullWorks.Checked, m_fsTopPanel, m_blnIsIssued, False, m_blnISDB05)
        modUIMethods.FormatSection(Me.chkSection.Checked, m_fsMiddlePanel, m_blnIsIssued, False, m_blnISDB05)
        modUIMethods.FormatSection(Me.chkPartial.Checked, m_fsBottomPanel, m_blnIsIssued, False, m_blnISDB05)
        modUIMethods.FormatSection(True, m_fsAllOthers, m_blnIsIssued, True, m_blnISDB05)
        ' An issued form's completion date cannot be changed.
        Me.txtFldCompletionDate.Enabled = Not (m_blnIsIssued)
    End Sub


#Region "methods"

    Private Sub SetFontStyle(ByVal txtBox As TextBox, ByVal Style As Drawing.FontStyle)
        ' Replaces the whole font with Arial 9.75 point in the given style, using character set 0.
        txtBox.Font = New Drawing.Font("Arial", 9.75, Style, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub

#End Region

    Private Sub txtFldCompletionDate_Clicked(ByVal button As SynoNia.CAFgen_Button)
        RaiseEvent dpClicked(button)
    End Sub

    ''' <summary>
    ''' Uses the issued flag from the last LoadTheme call, which is False if LoadTheme has not run
    ''' yet. The section is formatted first and the host is told of the change after.
    ''' </summary>
    Private Sub chkFullWorks_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFullWorks.CheckedChanged
        FormatSection(Me.chkFullWorks.Checked, m_fsTopPanel, m_blnIsIssued, False, m_blnISDB05)
        RaiseEvent Dirty()
    End Sub

    ''' <summary>
    ''' Same pattern as the full works checkbox, applied to the middle panel.
    ''' </summary>
    Private Sub chkSection_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSection.CheckedChanged
        FormatSection(Me.chkSection.Checked, m_fsMiddlePanel, m_blnIsIssued, False, m_blnISDB05)
        RaiseEvent Dirty()
    End Sub

    ''' <summary>
    ''' Same pattern, applied to the partial possession panel.
    ''' </summary>
    Private Sub chkPartial_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPartial.CheckedChanged
        FormatSection(Me.chkPartial.Checked, m_fsBottomPanel, m_blnIsIssued, False, m_blnISDB05)
        RaiseEvent Dirty()
    End Sub


    ''' <summary>
    ''' Arrow clicks are only passed on, so the host decides what each one does.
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


    ''' <summary>
    ''' Here the source event is txtFldPayment.ButtonClicked, not an ArrowClicked event.
    ''' </summary>
    Friend Sub SectionNumberArrowClicked(ByVal button As SynoNia.CAFgen_Button) Handles txtFldPayment.ButtonClicked
        RaiseEvent SectionNumberClicked(button)
    End Sub


    Private Sub txtFldCompletionDate_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFldCompletionDate.CloseUp
        ' Restores the visible date format after the CompletionDate setter blanked it, so a date
        ' the user picks is shown.
        Me.txtFldCompletionDate.CustomFormat = "dd MMMM yyyy"
        RaiseEvent Dirty()
    End Sub

    ''' <summary>
    ''' Changes inside the partial possession control mark this control dirty as well.
    ''' </summary>
    Private Sub UcPartialPossession_Dirty() Handles UcPartialPossession.Dirty
        RaiseEvent Dirty()
    End Sub
End Class
