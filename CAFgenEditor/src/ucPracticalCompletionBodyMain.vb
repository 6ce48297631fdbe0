' Hosts the body of a practical-completion certificate editor: a user control whose properties let
' the owning document load and read the works-or-section choice, section number, completion date,
' outstanding items and defects date. The isJCT setter rewords clause labels and shows or hides
' controls according to the form type. The constructor groups related controls into collections,
' which LoadTheme and the change handlers pass to FormatSection together with the controlling
' checkbox or radio state and the issued flag saved by LoadTheme. User edits are reported to the
' owning document through the Dirty event, and clicks on the section field through SectionClicked.
' Option Compare Text makes the "=" string comparisons below case-insensitive.
Option Compare Text

Public Class ucPracticalCompletionBodyMain

#Region " Collections of sections and their fields (so that we can grey them out if they are not the chosen one) "

    ''' <summary>
    ''' Each collection holds the controls that belong to one choice, so the whole group can be
    ''' handed to FormatSection as one unit along with the state of the radio button or checkbox
    ''' that governs it.
    ''' </summary>
    Private m_fsPanelTopWorks As New Collection
    Private m_fsPanelTopSection As New Collection
    Private m_fsPanelJCTTop As New Collection
    Private m_fsPanelJCTBottom As New Collection
    Private m_fsPanelBottom As New Collection

#End Region

#Region " Private variables "

    Private m_isJCT As Boolean
    ''' <summary>
    ''' Saved by LoadTheme so the change handlers can pass the same issued flag to FormatSection
    ''' later; it stays False until LoadTheme is first called.
    ''' </summary>
    Private m_blnIsIssued As Boolean

#End Region

#Region " Constructor "

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        ' the first section
        With m_fsPanelTopWorks
            ' The item is added with no key and no before or after position, so the controls are
            ' simply appended in the order listed.
            .Add(Me.rdbWorks, Nothing, Nothing, Nothing)
            .Add(Me.lblClauseLine2c, Nothing, Nothing, Nothing)
        End With

        With m_fsPanelTopSection
            .Add(Me.rdbSection, Nothing, Nothing, Nothing)
            .Add(Me.lblSectionNum, Nothing, Nothing, Nothing)
            .Add(Me.txtFldSectionNum, Nothing, Nothing, Nothing)
            .Add(Me.lblClauseLine2d, Nothing, Nothing, Nothing)
        End With

        With m_fsPanelJCTTop
            .Add(Me.lblComplied1, Nothing, Nothing, Nothing)
            .Add(Me.lblComplied2, Nothing, Nothing, Nothing)
        End With

        With m_fsPanelJCTBottom
            .Add(Me.chkSupplied, Nothing, Nothing, Nothing)
            .Add(Me.lblSupplied1, Nothing, Nothing, Nothing)
            .Add(Me.lblSupplied2, Nothing, Nothing, Nothing)
        End With

        With m_fsPanelBottom
            .Add(Me.dtpPracticalCompletionDate, Nothing, Nothing, Nothing)
            .Add(Me.rtfOutstandingItems, Nothing, Nothing, Nothing)
            .Add(Me.pnlOutstandingItems, Nothing, Nothing, Nothing)
        End With

        ' Reading Handle makes the rich text box create its window, so the spell checker has a
        ' window to attach to from the start.
        Me.AxSpellicanCtrl1.AttachWindow(Me.rtfOutstandingItems.Handle.ToInt32)

    End Sub

#End Region

#Region " Dirty Event for main document "

    Public Event Dirty()

#End Region

#Region " Event declaration to tell the document to show the Section Chooser "

    Public Event SectionClicked(ByVal button As SynoNia.CAFgen_Button)
    Public Event SectionTabClicked(ByVal xpos As Integer, ByVal ypos As Integer)
    Public Event DateClicked(ByVal button As SynoNia.CAFgen_Button)

#End Region

#Region " Properties "

    ''' <summary>
    ''' The getter ignores both parameters and only returns the stored flag; the setter uses
    ''' formType and clauseWords to reword and rearrange the clause, so callers must pass real
    ''' values when setting.
    ''' </summary>
    Friend Property isJCT(ByVal formType As CAFgenConsts.modPublicValues.FormType, ByVal clauseWords As String) As Boolean

        Get
            Return m_isJCT
        End Get

        Set(ByVal Value As Boolean)

            m_isJCT = Value

            ' The first clause line is replaced with clauseWords on every set, whichever branch
            ' follows.
            Me.lblClauseLine1.Text = clauseWords

            If Value = True Then

                Me.pnlJCT.Visible = True
                Me.pnlIFC.Visible = False

                ' When formType is Undefined, the Works and Section radio buttons are hidden, "of
                ' the Works" is stated by lblClauseLine2d instead of lblClauseLine2c, and the
                ' supplied clause moves above the complied lines.
                If formType = CAFgenConsts.modPublicValues.FormType.Undefined OrElse _
                formType = CAFgenConsts.modPublicValues.FormType.Undefined Then

                    'make corrections to this form as this version of DOM2 has worded it differently.
                    Me.lblClauseLine2b.Text = "practical completion of "
                    Me.rdbWorks.Visible = False
                    Me.rdbSection.Visible = False
                    Me.lblClauseLine2d.Visible = True 'we want to use this label to state "of the Works".
                    Me.lblClauseLine2c.Visible = False 'we don't want "the Works" as we want to use the above label to 
                    Me.SetSuppliedClauseAtTop()
                    Me.lblSupplied2.Text = "relating to the Contractor's Designed Portion"

                    'replace Defects Liability Period with Rectification period
                    Me.lblDefectsClause.Text = Replace(Me.lblDefectsClause.Text, "Defects Liability Period", "Rectification Period")

                ElseIf formType = CAFgenConsts.modPublicValues.FormType.Undefined OrElse formType = CAFgenConsts.modPublicValues.FormType.Undefined Then

                    'make corrections to this form as this version of DOM2 has worded it differently.
                    Me.lblClauseLine2b.Text = "practical completion of "
                    Me.rdbWorks.Visible = False
                    Me.rdbSection.Visible = False
                    Me.lblClauseLine2d.Visible = False
                    Me.lblClauseLine2c.Visible = True 'we want "the Works".
                    Me.txtFldSectionNum.Visible = False
                    Me.lblSectionNum.Visible = False
                    Me.chkSupplied.Visible = False
                    Me.lblSupplied1.Visible = False
                    Me.lblSupplied2.Visible = False

                    Me.SetSuppliedClauseAtTop()

                    'replace Defects Liability Period with Rectification period
                    Me.lblDefectsClause.Text = Replace(Me.lblDefectsClause.Text, "Defects Liability Period", "Rectification Period")
                End If

            ElseIf Value = False Then

                Me.pnlJCT.Visible = False
                Me.pnlIFC.Visible = True
                ' When formType is Undefined, the section, supplied and radio controls are hidden
                ' and the defects wording is changed, but the panel choice made just above is then
                ' reversed by the nested check below.
                If formType = CAFgenConsts.modPublicValues.FormType.Undefined OrElse formType = CAFgenConsts.modPublicValues.FormType.Undefined Then

                    'make corrections to this form as this version of DOM2 has worded it differently.
                    Me.lblSectionNum.Visible = False
                    Me.lblClauseLine2b.Text = "practical completion of "
                    Me.lblClauseLine2d.Visible = False
                    Me.chkSupplied.Visible = False
                    Me.lblSupplied1.Visible = False
                    Me.lblSupplied2.Visible = False
                    Me.txtFldSectionNum.Visible = False
                    Me.rdbWorks.Visible = False
                    Me.rdbSection.Visible = False

                    Me.SetSuppliedClauseAtTop()

                    'replace Defects Liability Period with Rectification period
                    Me.lblDefectsClause.Text = Replace(Me.lblDefectsClause.Text, "Defects Liability Period", "Rectification Period")

                    If (formType = CAFgenConsts.modPublicValues.FormType.Undefined) Then

                        ' Shows the JCT panel after all, undoing the two lines at the top of this
                        ' False branch.
                        Me.pnlJCT.Visible = True
                        Me.pnlIFC.Visible = False

                    End If

                ElseIf formType = CAFgenConsts.modPublicValues.FormType.Undefined OrElse formType = CAFgenConsts.modPublicValues.FormType.Undefined Then

                    'make corrections to this form as this version of DOM2 has worded it differently.
                    Me.lblClauseLine2b.Text = "practical completion of "
                    Me.lblClauseLine2c.Visible = False ' we don't want the word "Works" for this form
                    Me.chkSupplied.Visible = False
                    Me.lblSupplied1.Visible = False
                    Me.lblSupplied2.Visible = False
                    Me.rdbWorks.Visible = False
                    Me.rdbSection.Visible = False

                    Me.SetSuppliedClauseAtTop()

                    'replace Defects Liability Period with Rectification period
                    Me.lblDefectsClause.Text = Replace(Me.lblDefectsClause.Text, "Defects Liability Period", "Rectification Period")

                    If (formType = CAFgenConsts.modPublicValues.FormType.Undefined) Then

                        Me.pnlJCT.Visible = True
                        Me.pnlIFC.Visible = False
                        ' The supplied checkbox is hidden again here because showing the JCT panel
                        ' would otherwise bring it back into view.
                        Me.chkSupplied.Visible = False

                    End If

                Else
                    ' Sets the defects wording back to the full sentence, which undoes any
                    ' "Rectification Period" replacement made by an earlier set.
                    Me.lblDefectsClause.Text = "The Defects Liability Period will therefore end"
                End If

            End If

        End Set

    End Property

    Friend Property SectionNumber() As String

        Get
            Return Me.txtFldSectionNum.Caption
        End Get

        Set(ByVal Value As String)
            Me.txtFldSectionNum.Caption = Value
        End Set

    End Property

    ''' <summary>
    ''' A caption of "" or "-" means no section has been picked. Text is not trimmed, so a caption
    ''' of a single space counts as chosen.
    ''' </summary>
    Friend ReadOnly Property IsSectionNumberChosen() As Boolean

        Get

            If Me.txtFldSectionNum.Caption = "" OrElse Me.txtFldSectionNum.Caption = "-" Then
                Return False
            Else
                Return True
            End If
        End Get

    End Property

    Friend Property DateAchieved() As String
        Get
            Return Me.dtpPracticalCompletionDate.Text
        End Get
        Set(ByVal Value As String)

            ' Blank text and "-" mean no date. Today is stored only so the picker holds a legal
            ' value, and the getter then returns the blank display text rather than "-".
            If Value = "-" Or Trim(Value) = "" Then
                Me.dtpPracticalCompletionDate.CustomFormat = " " 'this will prevent any date showing with the following line:
                Me.dtpPracticalCompletionDate.Value = Today
            Else
                Me.dtpPracticalCompletionDate.CustomFormat = "dd MMMM yyyy"
                ' CDate parses the text using the current culture and throws InvalidCastException
                ' when the text is not a date.
                Me.dtpPracticalCompletionDate.Value = CDate(Value)
            End If

        End Set
    End Property

    Friend Property OutstandingItems() As String
        Get
            Return Me.rtfOutstandingItems.Text
        End Get
        Set(ByVal Value As String)
            Me.rtfOutstandingItems.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' Write-only: the defects date is only displayed here and never read back from this control.
    ''' </summary>
    Friend WriteOnly Property DateDefects() As String
        Set(ByVal Value As String)
            Me.txtDefectsLiabilityDate.Text = Value
        End Set
    End Property

    Friend Property WorksChecked() As Boolean
        Get
            Return Me.rdbWorks.Checked
        End Get
        Set(ByVal Value As Boolean)
            Me.rdbWorks.Checked = Value
        End Set
    End Property

    Friend Property SectionChecked() As Boolean
        Get
            Return Me.rdbSection.Checked
        End Get
        Set(ByVal Value As Boolean)
            Me.rdbSection.Checked = Value
        End Set
    End Property

    Friend Property ContractorSuppliedChecked() As Boolean
        Get
            Return Me.chkSupplied.Checked
        End Get
        Set(ByVal Value As Boolean)
            Me.chkSupplied.Checked = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the same caption as SectionNumber; it is kept as a separate read-only property for
    ''' the list view.
    ''' </summary>
    Friend ReadOnly Property SelectedSection() As String
        Get
            Return Me.txtFldSectionNum.Caption 'used to update the ListView
        End Get
    End Property

#End Region

#Region " Methods "

    ''' <summary>
    ''' Call this after the checked states have been loaded, since each group is formatted from the
    ''' current state of its controlling radio button or checkbox. The bottom group is always passed
    ''' True, so it is treated as the chosen one whatever the choices above are. The date picker is
    ''' locked once the document is issued.
    ''' </summary>
    Public Sub LoadTheme(ByVal isIssued As Boolean)

        m_blnIsIssued = isIssued

        FormatSection(Me.rdbWorks.Checked, m_fsPanelTopWorks, m_blnIsIssued, False, False)
        FormatSection(Me.rdbSection.Checked, m_fsPanelTopSection, m_blnIsIssued, True, False)
        FormatSection(Me.chkSupplied.Checked, m_fsPanelJCTBottom, m_blnIsIssued, False, False)
        FormatSection(True, m_fsPanelBottom, m_blnIsIssued, True, False)

        Me.dtpPracticalCompletionDate.Enabled = Not isIssued

    End Sub

    Public Function DoSpellCheck() As Boolean

        ' The control is re-attached before every check so the spell checker works on the rich
        ' text box's current window.
        Me.AxSpellicanCtrl1.AttachWindow(Me.rtfOutstandingItems.Handle.ToInt32)
        Me.AxSpellicanCtrl1.Initialize("")
        ' The checked text is written back even when the user cancels, and the return value is the
        ' only sign of cancellation.
        Me.rtfOutstandingItems.Text = Me.AxSpellicanCtrl1.CheckSpelling(Me.rtfOutstandingItems.Text)

        If Me.AxSpellicanCtrl1.WasCancelled Then

            ' False tells the caller the user cancelled the spell check; True means it ran to the
            ' end.
            Return False

        Else

            Return True

        End If


    End Function

    ''' <summary>
    ''' Puts the supplied checkbox and its two labels on the top rows (y 14 to 32) and moves the
    ''' complied labels down to y 64 and 80, swapping the order of the two clauses. The positions
    ''' are absolute, so a layout change in the designer must be matched here.
    ''' </summary>
    Public Sub SetSuppliedClauseAtTop()

        Me.lblComplied1.Location = New System.Drawing.Point(56, 64)
        Me.lblComplied2.Location = New System.Drawing.Point(56, 80)
        Me.chkSupplied.Location = New System.Drawing.Point(32, 14)
        Me.lblSupplied1.Location = New System.Drawing.Point(56, 16)
        Me.lblSupplied2.Location = New System.Drawing.Point(56, 32)

    End Sub

#End Region

#Region " Event handlers "

    ''' <summary>
    ''' Handles both radio buttons, so a change to either one reformats both the Works group and the
    ''' Section group and marks the document dirty.
    ''' </summary>
    Private Sub rdbWorks_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbWorks.CheckedChanged, rdbSection.CheckedChanged

        FormatSection(Me.rdbWorks.Checked, m_fsPanelTopWorks, m_blnIsIssued, False, False)
        FormatSection(Me.rdbSection.Checked, m_fsPanelTopSection, m_blnIsIssued, True, False)
        RaiseEvent Dirty()

    End Sub

    Private Sub chkSupplied_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSupplied.CheckedChanged
        ' Only the bottom JCT group depends on the supplied checkbox; the top JCT group is not
        ' reformatted here.
        FormatSection(Me.chkSupplied.Checked, m_fsPanelJCTBottom, m_blnIsIssued, False, False)
        RaiseEvent Dirty()

    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only if it is wired to an event elsewhere; it passes the
    ''' button on for the document to handle.
    ''' </summary>
    Private Sub txtPracticalCompletionDate_Clicked(ByVal button As SynoNia.CAFgen_Button)
        RaiseEvent DateClicked(button)
    End Sub

    Private Sub rtfOutstandingItems_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtfOutstandingItems.TextChanged
        RaiseEvent Dirty()
    End Sub

    ''' <summary>
    ''' Passes the clicked button up so the document can open its section chooser and then set
    ''' SectionNumber.
    ''' </summary>
    Private Sub txtFldSectionNum_Clicked(ByVal button As SynoNia.CAFgen_Button) Handles txtFldSectionNum.ButtonClicked
        RaiseEvent SectionClicked(button)
    End Sub

    ''' <summary>
    ''' The blank " " format stays until the drop-down closes, which shows the picked value in full
    ''' and marks the document dirty. Tabbing through the picker leaves it blank.
    ''' </summary>
    Private Sub txtPracticalCompletionDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpPracticalCompletionDate.CloseUp
        'Set the custom format back to the default format.
        Me.dtpPracticalCompletionDate.CustomFormat = "dd MMMM yyyy"
        RaiseEvent Dirty()
    End Sub

#End Region

End Class
