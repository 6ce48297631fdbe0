' Provides the extension-of-time part of a notice form: a user control that holds the reasons
' text, the extended expiry date, the previous completion date and a Works-or-Section choice, and
' exposes them to its host through properties. The host sets is2011Revision, then isMW with a form
' type to choose the clause wording and layout, and calls LoadTheme to record whether the form is
' issued. Groups of controls built in the constructor are handed together to
' modUIMethods.FormatSection whenever the issued state or a radio choice changes. Edits raise
' Dirty, radio changes also raise CheckChanged, and the section field's button click is passed on
' as SectionClicked. Option Compare Text makes string comparisons in this file, such as the
' ExtensionDate checks, case-insensitive.
Option Compare Text

Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System
Imports System.Data.OleDb
Imports CAFgenConsts.modPublicValues
Imports CaltaDor

Public Class ucExtensionOfTime

    ''' <summary>
    ''' Controls that are formatted with True regardless of the radio choices; only the expiry date
    ''' picker is added.
    ''' </summary>
    Private m_fsAlwaysEditable As New Collection
    Private m_fsReasons As New Collection
    ''' <summary>
    ''' Section-number group, formatted by rdbSection's checked state and passed with the extra True
    ''' argument, unlike the Works group.
    ''' </summary>
    Private m_fsSection As New Collection
    Private m_fsWorks As New Collection
    ''' <summary>
    ''' Stored by the isMW setter; the getter returns it without regard to its form type argument.
    ''' </summary>
    Private m_blnIsMW As Boolean
    ''' <summary>
    ''' Set only by LoadTheme and read again by RadioCheckChanged, so radio changes before LoadTheme
    ''' has run pass False.
    ''' </summary>
    Private m_blnIsIssued As Boolean

    Friend Event SectionClicked(ByVal button As SynoNia.CAFgen_Button)

    Friend Event Dirty()

    Friend Event CheckChanged()

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_fsAlwaysEditable.Add(txtfldExpiryDate)

        With m_fsWorks

            .Add(Label4) ' the Works
            .Add(rdbWorks)
        End With

        With m_fsSection

            .Add(Label1) ' Section no.
            .Add(rdbSection)
            .Add(txtFldSectionNum)
            .Add(Label3) ' of the Works
        End With

        With m_fsReasons

            .Add(Label2) ' for the following reasons
            .Add(rtfReason)
            .Add(pnlReasons)
        End With

        ' Hooks the spell-check control to the reasons box's window handle; DoSpellCheck attaches
        ' again before each check.
        AxSpellicanCtrl1.AttachWindow(Me.rtfReason.Handle.ToInt32)
    End Sub

    Friend Property Reasons() As String
        Get

            Return rtfReason.Text
        End Get
        Set(ByVal Value As String)

            rtfReason.Text = Value
        End Set
    End Property

    Friend Property ExtensionDate() As String
        Get

            Return txtfldExpiryDate.Text
        End Get
        Set(ByVal Value As String)

            ' A dash or empty value shows a blank: the single-space format hides the date while
            ' the picker still holds Today, because a picker cannot hold no value. Any other value
            ' goes through CDate, which throws if the text cannot be read as a date, and is then
            ' shown as two-digit day, full month name and four-digit year.
            If Value = "-" Or Value = "" Then
                txtfldExpiryDate.CustomFormat = " "
                txtfldExpiryDate.Value = Today
            Else
                txtfldExpiryDate.CustomFormat = "dd MMMM yyyy"
                txtfldExpiryDate.Value = CDate(Value)
            End If

        End Set

    End Property

    Friend Property SectionNum() As String
        Get

            Return txtFldSectionNum.Caption
        End Get
        Set(ByVal Value As String)

            txtFldSectionNum.Caption = Value
        End Set
    End Property

    Friend Property WorksTicked() As Boolean
        Get

            Return rdbWorks.Checked
        End Get
        Set(ByVal Value As Boolean)

            rdbWorks.Checked = Value
        End Set
    End Property

    Friend Property SectionTicked() As Boolean
        Get

            Return rdbSection.Checked
        End Get
        Set(ByVal Value As Boolean)

            rdbSection.Checked = Value
        End Set
    End Property

    ' 2011 changes to wording on Extension of Time form
    Private mbln_is2011Revision As Boolean = False
    ''' <summary>
    ''' Write-only, and read only inside the isMW setter, so it must be set before isMW or the
    ''' numbered-clause wording is used.
    ''' </summary>
    Public WriteOnly Property is2011Revision() As Boolean
        Set(ByVal value As Boolean)
            mbln_is2011Revision = value
        End Set
    End Property

    ''' <summary>
    ''' The formType argument is used only by the setter; the getter ignores it and returns the last
    ''' value set.
    ''' </summary>
    Public Property isMW(ByVal formType As CAFgenConsts.modPublicValues.FormType) As Boolean
        Get

            Return m_blnIsMW
        End Get
        Set(ByVal Value As Boolean)

            m_blnIsMW = Value

            ' Places the date box 14 pixels right of Label5's auto-sized width, with Label6 under
            ' it and 10 pixels to its left; e.g. Label5 at Left 20 with Width 60 puts txtFldDate
            ' at X 94 and Label6 at X 84. The IC branch below moves both again.
            Label5.AutoSize = True
            txtFldDate.Location = New Point(Label5.Left + Label5.Width + 14, Label5.Location.Y)
            Label6.Location = New Point(txtFldDate.Location.X - 10, txtFldDate.Location.Y + txtFldDate.Height)

            If Value = True Then

                If formType = FormType.ExtensionOfTimeMW05 OrElse formType = FormType.ExtensionOfTimeMWSCOT05 OrElse formType = FormType.ExtensionOfTimeMW11 OrElse formType = FormType.ExtensionOfTimeMWSCOT11 Then
                    If mbln_is2011Revision Then
                        lblClauseLine1.Text = "Under the terms of the above-mentioned Contract,"
                    Else
                        lblClauseLine1.Text = "Under clause 2.7 of the above-mentioned Contract,"
                    End If
                    lblExtensionLine1.Text = "is extended beyond the Date for Completion stated in the Contract or any"
                ElseIf formType = FormType.ExtensionOfTimeMWD05 OrElse formType = FormType.ExtensionOfTimeMWDSCOT05 OrElse formType = FormType.ExtensionOfTimeMWD11 OrElse formType = FormType.ExtensionOfTimeMWDSCOT11 Then
                    If mbln_is2011Revision Then
                        lblClauseLine1.Text = "Under the terms of the above-mentioned Contract,"
                    Else
                        lblClauseLine1.Text = "Under clause 2.8 of the above-mentioned Contract,"
                    End If
                    lblExtensionLine1.Text = "is extended beyond the Date for Completion stated in the Contract or any"
                Else
                    ' the next line replaces CA form 2-5 with the 2010 Works Ord form
                    ' force use of new clause 
                    If mbln_is2011Revision Then
                        lblClauseLine1.Text = "Under the terms of the above-mentioned Contract,"
                    Else
                        lblClauseLine1.Text = "Under clause 2.2 of the above-mentioned Contract,"
                    End If
                    lblExtensionLine1.Text = "is extended beyond the date for completion stated in the Agreement or any"
                End If

                lblClauseLine2.Text = "I/we hereby give notice that the time for completion of the Works"
                lblExtensionLine2.Text = "later date previously fixed so as to expire on"

                ' MW wording fits on the two clause lines and two extension lines, so the middle
                ' panel is hidden.
                pnlMiddle.Visible = False

            Else
                'XT MNT
                If formType = FormType.ExtensionOfTimeIC05 Or formType = FormType.ExtensionOfTimeICD05 Or formType = FormType.ExtensionOfTimeIC11 Or formType = FormType.ExtensionOfTimeICD11 Then
                    If mbln_is2011Revision Then
                        lblClauseLine1.Text = "Under the terms of the above-mentioned Contract,"
                    Else
                        lblClauseLine1.Text = "Under clause 2.19.1 of the above-mentioned Contract,"
                    End If

                    lblExtensionLine1.AutoSize = True
                    lblExtensionLine1.Text = "is extended beyond the Completion Date of"
                    lblExtensionLine2.Text = "as to expire on"

                    pnlMiddle.Visible = True
                    Label5.Visible = False
                    txtFldDate.Location = New System.Drawing.Point(lblExtensionLine1.Left + lblExtensionLine1.Width + 14, 8)
                    Label6.Location = New System.Drawing.Point(txtFldDate.Location.X - 10, 24)

                Else
                    If mbln_is2011Revision Then
                        lblClauseLine1.Text = "Under the terms of the above-mentioned Contract,"
                    Else
                        lblClauseLine1.Text = "Under clause 2.3 of the above-mentioned Contract,"
                    End If
                End If
                lblClauseLine2.Text = "I/we hereby give notice that the time for completion of"

            End If

            ' Runs after both branches, so for the two revision-to-completion-date types these
            ' texts override whatever was set above, whatever Value is; layout and panel
            ' visibility are not changed here.
            If formType = FormType.RevisionToCompletionDateDB05 OrElse formType = FormType.RevisionToCompletionDateDB11 Then
                lblClauseLine1.Text = "Under the terms of the above-mentioned Contract,"
                lblClauseLine2.Text = "notice is given that the Completion Date for "
                lblExtensionLine1.Text = "is extended beyond the Date for Completion stated in the Contract or any"
            End If
        End Set
    End Property

    Friend Property PreviousCompletionDate() As String
        Get
            Return txtFldDate.Text
        End Get
        Set(ByVal Value As String)
            txtFldDate.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' Records the issued state and reformats every group: Works and Section follow their radio
    ''' buttons, while the always-editable and reasons groups are passed True. The expiry picker is
    ''' then disabled once the form is issued.
    ''' </summary>
    Friend Sub LoadTheme(ByVal isIssued As Boolean)

        m_blnIsIssued = isIssued

        ' Works radio box
        Call modUIMethods.FormatSection(rdbWorks.Checked, m_fsWorks, m_blnIsIssued)

        ' Section radio box
        Call modUIMethods.FormatSection(rdbSection.Checked, m_fsSection, m_blnIsIssued, True)

        ' Always editable
        Call modUIMethods.FormatSection(True, m_fsAlwaysEditable, m_blnIsIssued, True)

        ' Reasons
        Call modUIMethods.FormatSection(True, m_fsReasons, m_blnIsIssued)

        txtfldExpiryDate.Enabled = Not m_blnIsIssued

    End Sub

    ''' <summary>
    ''' Replaces the box's font with 10-point Times New Roman in the given style, keeping no other
    ''' font settings.
    ''' </summary>
    Private Sub SetFontStyle(ByVal txtBox As TextBox, ByVal Style As System.Drawing.FontStyle)

        txtBox.Font = New Drawing.Font("Times New Roman", 10, Style, GraphicsUnit.Point, CType(0, Byte))

    End Sub

    ''' <summary>
    ''' Handles both radio buttons, reformatting both groups with the issued state stored by
    ''' LoadTheme, then raising CheckChanged before Dirty so CheckChanged handlers run first.
    ''' </summary>
    Private Sub RadioCheckChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbSection.CheckedChanged, rdbWorks.CheckedChanged

        Call modUIMethods.FormatSection(rdbWorks.Checked, m_fsWorks, m_blnIsIssued)

        Call modUIMethods.FormatSection(rdbSection.Checked, m_fsSection, m_blnIsIssued, True)

        RaiseEvent CheckChanged()

        RaiseEvent Dirty()
    End Sub

    ''' <summary>
    ''' Forwards the section field's button click to the host unchanged.
    ''' </summary>
    Private Sub txtFldSectionNum_Click(ByVal button As SynoNia.CAFgen_Button) Handles txtFldSectionNum.ButtonClicked

        RaiseEvent SectionClicked(button)

    End Sub

    ''' <summary>
    ''' Any change to the reasons text, including one made through the Reasons property or the spell
    ''' check, marks the form dirty.
    ''' </summary>
    Private Sub rtfReason_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtfReason.TextChanged

        RaiseEvent Dirty()

    End Sub

    Public Function DoSpellCheck() As Boolean

        ' Attaches again in case the reasons box's window handle has been recreated since
        ' construction.
        Me.AxSpellicanCtrl1.AttachWindow(Me.rtfReason.Handle.ToInt32)
        Me.AxSpellicanCtrl1.Visible = True
        Me.AxSpellicanCtrl1.Initialize("")
        ' The returned text replaces the reasons even when the check is cancelled; the result is
        ' False for a cancelled check and True otherwise.
        Me.rtfReason.Text = AxSpellicanCtrl1.CheckSpelling(rtfReason.Text)

        If AxSpellicanCtrl1.WasCancelled Then
            Return False
        Else
            Return True
        End If

    End Function


    Private Sub txtfldExpiryDate_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfldExpiryDate.CloseUp
        ' Picking from the drop-down switches a blank picker to the full date display and marks
        ' the form dirty.
        txtfldExpiryDate.CustomFormat = "dd MMMM yyyy"
        RaiseEvent Dirty()
    End Sub

End Class
