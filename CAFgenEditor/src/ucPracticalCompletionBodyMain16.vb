Option Compare Text

Imports CAFgenConsts

Public Class ucPracticalCompletionBodyMain16
#Region "Interface"
    ' Control is dirty
    Event Dirty()
    'Works or section clicked
    Event SectionClicked(ByVal button As SynoNia.CAFgen_Button)
    'Event used to send mouse latest mouse position back to calling form
    Event SectionTabClicked(ByVal xpos As Integer, ByVal ypos As Integer)
    'Date Clicked
    Event DateClicked(ByVal button As SynoNia.CAFgen_Button)
#End Region
#Region "Member Variables"
    ' Panel based formatting
    Private m_fsPanelTopWorks As New Collection
    ''' <summary>
    ''' Controls that are formatted together when the section option changes.
    ''' </summary>
    Private m_fsPanelTopSection As New Collection
    Private m_fsPanelJCTTop As New Collection
    Private m_fsPanelJCTBottom As New Collection
    ''' <summary>
    ''' Passed with True in LoadTheme so the date picker is formatted even though no check handler
    ''' has run yet.
    ''' </summary>
    Private m_fsPanelBottom As New Collection
    'Does the user control use JCT form type?
    Private m_isJCT As Boolean
    ' The form is issued
    Private m_blnIsIssued As Boolean
#End Region
#Region "Constructor"
    ''' <summary>
    ''' The groups are filled after InitializeComponent because the controls do not exist before it
    ''' runs.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        With m_fsPanelTopWorks
            .Add(rdbWorks)
            .Add(lblClauseLine2c)
        End With

        With m_fsPanelTopSection
            .Add(rdbSection)
            .Add(lblSectionNum)
            .Add(txtFldSectionNum)
            .Add(lblClauseLine2d)
        End With

        With m_fsPanelJCTTop
            .Add(lblComplied1)
            .Add(lblComplied2)
        End With

        With m_fsPanelJCTBottom
            .Add(chkSupplied)
            .Add(lblSupplied1)
            .Add(lblSupplied2)
        End With

        m_fsPanelBottom.Add(dtpPracticalCompletionDate)

    End Sub
#End Region
#Region "Properties"
    ''' <summary>
    ''' The getter ignores both arguments. The setter also writes clauseWords into the main label.
    ''' Apart from the two panels, controls are only hidden here and never shown again, so a second
    ''' call with another form type keeps whatever the first call hid.
    ''' </summary>
    Friend Property isJCT(ByVal formTypeValue As modPublicValues.FormType, ByVal clauseWords As String) As Boolean
        Get
            Return Me.m_isJCT
        End Get
        Set(ByVal value As Boolean)
            'Store set value
            Me.m_isJCT = value

            'set clauseWords as main label, fed to this method as argument
            modPublicMethods.SetLabelText(lblClauseLine1, clauseWords)

            'If JCT Form
            If m_isJCT = True Then
                'make JCT panel visible
                pnlJCT.Visible = True
                'make IFC panel invisible
                pnlIFC.Visible = False

                'set appropriate text
                If formTypeValue = FormType.Undefined OrElse formTypeValue = FormType.Undefined Then
                    'set appropriate text
                    lblClauseLine2b.Text = "practical completion of "
                    ' Sub-contract forms drop the works/section choice but keep the section field
                    ' and its trailing "of the Works".
                    rdbWorks.Visible = False
                    rdbSection.Visible = False
                    lblClauseLine2d.Visible = True
                    lblClauseLine2c.Visible = False
                    SetSuppliedClauseAtTop()
                    'for sub-contracts
                    lblSupplied2.Text = "relating to the Contractor's Designed Portion"

                ElseIf formTypeValue = FormType.Undefined Or formTypeValue = FormType.Undefined _
                    Or formTypeValue = FormType.Undefined Or formTypeValue = FormType.Undefined Then
                    'set appropriate text
                    lblClauseLine2b.Text = "practical completion of "
                    ' These forms certify the whole Works only, so the section controls and the
                    ' supplied clause are hidden.
                    rdbWorks.Visible = False
                    rdbSection.Visible = False
                    lblClauseLine2d.Visible = False
                    lblClauseLine2c.Visible = True
                    txtFldSectionNum.Visible = False
                    lblSectionNum.Visible = False
                    chkSupplied.Visible = False
                    lblSupplied1.Visible = False
                    lblSupplied2.Visible = False
                    SetSuppliedClauseAtTop()
                    'for ordinary contracts
                End If
            Else
                'make JCT panel invisible
                pnlJCT.Visible = False
                'make IFC panel visible
                pnlIFC.Visible = True

                ' These forms show no section field and no works/section choice.
                If formTypeValue = FormType.Undefined OrElse formTypeValue = FormType.Undefined Then
                    'set appropriate text
                    lblSectionNum.Visible = False
                    lblClauseLine2b.Text = "practical completion of "
                    lblClauseLine2d.Visible = False
                    chkSupplied.Visible = False
                    lblSupplied1.Visible = False
                    lblSupplied2.Visible = False
                    txtFldSectionNum.Visible = False
                    rdbWorks.Visible = False
                    rdbSection.Visible = False
                    SetSuppliedClauseAtTop()

                    If formTypeValue = FormType.Undefined Then
                        'make JCT panel visible
                        pnlJCT.Visible = True
                        pnlIFC.Visible = False
                    End If

                ElseIf formTypeValue = FormType.Undefined OrElse formTypeValue = FormType.Undefined Then

                    'set appropriate text
                    lblClauseLine2b.Text = "practical completion of "
                    lblClauseLine2c.Visible = False
                    chkSupplied.Visible = False
                    lblSupplied1.Visible = False
                    lblSupplied2.Visible = False
                    rdbWorks.Visible = False
                    rdbSection.Visible = False
                    SetSuppliedClauseAtTop()

                    If formTypeValue = FormType.Undefined Then
                        'make JCT panel visible
                        pnlJCT.Visible = True
                        'make IFC panel invisible
                        pnlIFC.Visible = False
                        chkSupplied.Visible = False
                    End If


                End If
            End If
        End Set
    End Property

    'The number of the section TC generates a letter for
    Friend Property SectionNumber() As String
        Get
            ' Returns the same caption as SelectedSection.
            Return txtFldSectionNum.Caption
        End Get
        Set(ByVal value As String)
            txtFldSectionNum.Caption = value
        End Set
    End Property

    'Has the user not selected the section number from the Projectstore GUI yet?
    Friend ReadOnly Property IsSectionNumberChosen() As Boolean
        Get
            ' "" and "-" both count as no section chosen, matching the "-" used for a missing
            ' date.
            If txtFldSectionNum.Caption <> "" AndAlso txtFldSectionNum.Caption <> "-" Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    '-----------------------------------------------------------------------------------------------------------------
    ' NAME:         DateAchieved
    ' PURPOSE:      Return or set whether the DateAchieved has a date or is null. Dates return a string. Check the value 
    '               before inserting a null.
    ' PARAMETERS:   
    '               Required:   
    '               Optional:
    ' RETURNS:      True,False,Null
    ' ERROR SET:    no
    '-----------------------------------------------------------------------------------------------------------------
    ' Returns a blank string if dtpPracticalCompletionDate.CustomFormat is blank
    Friend Property DateAchieved() As String
        Get

            'NOTE: placing a space in the CutomFormat property renders the dtp blank, otherwise, it is filled with the current date

            If dtpPracticalCompletionDate.CustomFormat = " " Then
                'Return an empty string
                Return String.Empty
            End If

            ' Gives the long date, e.g. 26 April 2017 becomes "26 April 2017". A CustomFormat of a
            ' single space is the only marker for "no date".
            Return dtpPracticalCompletionDate.Value.ToString("dd MMMM yyyy")
        End Get
        Set(ByVal value As String)
            ' "-" and "" both mean no date. Value is reset to Today so a later pick starts from
            ' the current date, not a stale one.
            If value = "-" Or value = "" Then
                'Clean dtpPracticalCompletionDate by setting to blank value
                dtpPracticalCompletionDate.CustomFormat = " "
                'Initialise date
                dtpPracticalCompletionDate.Value = Today
            Else
                dtpPracticalCompletionDate.CustomFormat = "dd MMMM yyyy"
                ' The string is parsed as a date, so it must be in a form the current culture can
                ' read.
                dtpPracticalCompletionDate.Value = CDate(value)
            End If
        End Set
    End Property

    Friend Property WorksChecked() As Boolean
        Get
            Return rdbWorks.Checked
        End Get
        Set(ByVal value As Boolean)
            rdbWorks.Checked = value
        End Set
    End Property

    Friend Property SectionChecked() As Boolean
        Get
            Return rdbSection.Checked
        End Get
        Set(ByVal value As Boolean)
            rdbSection.Checked = value
        End Set
    End Property

    Friend Property ContractorSuppliedChecked() As Boolean
        Get
            Return chkSupplied.Checked
        End Get
        Set(ByVal value As Boolean)
            chkSupplied.Checked = value
        End Set
    End Property

    Friend ReadOnly Property SelectedSection() As String
        Get
            Return txtFldSectionNum.Caption
        End Get
    End Property
#End Region
#Region "Methods"
    Public Sub LoadTheme(ByVal isIssued As Boolean)
        ' Stored so the CheckedChanged handlers format with the same issued state. It stays False
        ' until LoadTheme is called.
        m_blnIsIssued = isIssued
        FormatSection(rdbWorks.Checked, m_fsPanelTopWorks, m_blnIsIssued, False, False)
        FormatSection(rdbSection.Checked, m_fsPanelTopSection, m_blnIsIssued, True, False)
        FormatSection(chkSupplied.Checked, m_fsPanelJCTBottom, m_blnIsIssued, False, False)
        'Initially the check handlers are not called so things like the title bar colour and date picker are not set.
        'This line fixes those issues.
        FormatSection(True, m_fsPanelBottom, m_blnIsIssued, True, False)
        ' An issued form's date can no longer be changed.
        dtpPracticalCompletionDate.Enabled = Not isIssued
    End Sub

    ''' <summary>
    ''' Swaps the order of the two clauses in pnlJCT. The supplied lines move to the top (y 14 to
    ''' 32) and the complied lines move below them (y 64 to 80). Nothing in this class moves them
    ''' back.
    ''' </summary>
    Public Sub SetSuppliedClauseAtTop()
        ' set supplied clause at top to match JCT forms
        lblComplied1.Location = New Drawing.Point(56, 64)
        lblComplied2.Location = New Drawing.Point(56, 80)
        chkSupplied.Location = New Drawing.Point(32, 14)
        lblSupplied1.Location = New Drawing.Point(56, 16)
        lblSupplied2.Location = New Drawing.Point(56, 32)
    End Sub
#End Region
#Region "Events"
    ''' <summary>
    ''' This handles both radio buttons. Switching between them raises CheckedChanged on each
    ''' button, so Dirty is raised twice per switch.
    ''' </summary>
    Private Sub rdbWorks_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbWorks.CheckedChanged, rdbSection.CheckedChanged
        ' Work subject
        FormatSection(rdbWorks.Checked, m_fsPanelTopWorks, m_blnIsIssued, False, False)
        ' Section subject
        FormatSection(rdbSection.Checked, m_fsPanelTopSection, m_blnIsIssued, True, False)
        RaiseEvent Dirty()
    End Sub

    Private Sub chkSupplied_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSupplied.CheckedChanged
        FormatSection(chkSupplied.Checked, m_fsPanelJCTBottom, m_blnIsIssued, False, False)
        RaiseEvent Dirty()
    End Sub
    Private Sub txtPracticalCompletionDate_Clicked(ByVal button As SynoNia.CAFgen_Button)
        RaiseEvent DateClicked(button)
    End Sub

    Private Sub rtfOutstandingItems_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RaiseEvent Dirty()
    End Sub

    Private Sub txtFldSectionNum_Clicked(ByVal button As SynoNia.CAFgen_Button) Handles txtFldSectionNum.ButtonClicked
        RaiseEvent SectionClicked(button)
    End Sub

    Private Sub txtPracticalCompletionDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpPracticalCompletionDate.CloseUp
        ' CloseUp switches the picker from its blank single-space format to a visible date, so
        ' DateAchieved returns a date from then on. Tabbing through the picker leaves it blank.
        dtpPracticalCompletionDate.CustomFormat = "dd MMMM yyyy"
        RaiseEvent Dirty()
    End Sub
#End Region
End Class
