' Edits the practical-completion details: a section tick with its section number, an NSC health
' tick, and a completion date. Each tick box heads a control collection that FormatSection
' restyles whenever the tick changes or LoadTheme runs, using the issued flag LoadTheme stores.
' User edits reach the host through Dirty, and section-number button clicks are forwarded through
' ChooseSection.
Option Compare Text

Imports SynoNia

Public Class ucPracticalCompletion
    ''' <summary>
    ''' Holds chkSection itself plus its labels and number field, so they are restyled as one group.
    ''' </summary>
    Private m_fsSection As New Collection
    Private m_fsNSC As New Collection
    Private m_fsOthersOnForm As New Collection

    Public Sub New()
        InitializeComponent()
        With m_fsSection
            .Add(chkSection)
            .Add(Label1)
            .Add(txtFldSectionNum)
            .Add(Label2)
        End With
        With m_fsNSC
            .Add(chkNSCHealth)
            .Add(Label3)
            .Add(Label4)
        End With

        ' LoadTheme styles this group with a fixed True state rather than any tick.
        m_fsOthersOnForm.Add(txtFldDate)
    End Sub

    Friend Event Dirty()
    Friend Event ChooseDate(button As CAFgen_Button)
    Friend Event ChooseSection(button As CAFgen_Button)

    Friend Property SectionTicked() As Boolean
        Get
            Return chkSection.Checked
        End Get
        Set(ByVal value As Boolean)
            chkSection.Checked = value
        End Set
    End Property
    Friend Property NSCHealthChecked() As Boolean
        Get
            Return chkNSCHealth.Checked
        End Get
        Set(ByVal value As Boolean)
            chkNSCHealth.Checked = value
        End Set
    End Property
    ''' <summary>
    ''' Getter returns an empty string while the picker shows blank, else the picker value,
    ''' formatted by the current culture.
    ''' </summary>
    Friend Property CompletionDate() As String
        Get
            ' A single-space CustomFormat marks "no date", because the picker always holds some
            ' date; otherwise the value goes through CStr in the current culture.
            If txtFldDate.CustomFormat = " " Then Return String.Empty
            Return CStr(txtFldDate.Value)
        End Get
        Set(ByVal value As String)
            ' "-" or empty blanks the picker, and Today is loaded only because the picker needs a
            ' value. Any other text goes through CDate, which throws if it cannot be parsed.
            If value = "-" Or value = "" Then
                txtFldDate.CustomFormat = " "
                txtFldDate.Value = Today
            Else
                txtFldDate.CustomFormat = "dd MMMM yyyy"
                txtFldDate.Value = CDate(value)
            End If
        End Set
    End Property
    Friend Property SectionNum() As String
        Get
            Return txtFldSectionNum.Caption
        End Get
        Set(ByVal value As String)
            txtFldSectionNum.Caption = value
        End Set
    End Property

    Dim m_blnIsIssued As Boolean
    Dim m_objCP As New ColourPalette
    Friend Sub LoadTheme(ByVal isIssued As Boolean, Optional ByVal objCP As ColourPalette = Nothing)
        m_blnIsIssued = isIssued
        FormatSection(chkSection.Checked, m_fsSection, m_blnIsIssued, True, False)
        FormatSection(chkNSCHealth.Checked, m_fsNSC, m_blnIsIssued, True, False)
        FormatSection(True, m_fsOthersOnForm, m_blnIsIssued, True, False)
        ' Once issued, no date can be picked.
        txtFldDate.Enabled = Not m_blnIsIssued


    End Sub

    Private Sub SetFontStyle(ByVal txtBox As TextBox, ByVal Style As FontStyle)
        txtBox.Font = New Font("Times New Roman", 10, Style, GraphicsUnit.Point, CType(0, Byte))
    End Sub

    Private Sub AnyEditableControl_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent Dirty()
    End Sub

    ''' <summary>
    ''' Also handles chkNSCHealth, so toggling that box runs this and NSCCheckedChanged, raising
    ''' Dirty twice.
    ''' </summary>
    Private Sub SectionCheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSection.CheckedChanged, chkNSCHealth.CheckedChanged
        If chkSection.Checked = False Then
            ' "-" is the placeholder for no section number.
            txtFldSectionNum.Caption = "-"
        End If
        FormatSection(chkSection.Checked, m_fsSection, m_blnIsIssued, True, False)
        RaiseEvent Dirty()
    End Sub
    Private Sub NSCCheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkNSCHealth.CheckedChanged
        FormatSection(chkNSCHealth.Checked, m_fsNSC, m_blnIsIssued, True, False)
        RaiseEvent Dirty()
    End Sub


    Private Sub txtFldSectionNum_Click(button As CAFgen_Button) Handles txtFldSectionNum.ButtonClicked
        RaiseEvent ChooseSection(button)
    End Sub

    Private Sub txtFldDate_CloseUp(sender As Object, e As EventArgs) Handles txtFldDate.CloseUp
        ' Switching to the real format ends the blank state, so CompletionDate returns the picked
        ' date afterwards.
        txtFldDate.CustomFormat = "dd MMMM yyyy"
        RaiseEvent Dirty()
    End Sub
End Class
