' Implements a notice panel for extending completion time, where the reader picks either the whole
' Works or a numbered section and sets an expiry date. Related controls are grouped into
' collections so that modUIMethods.FormatSection can style each group from its radio state and the
' issued flag. LoadTheme stores that flag, and RadioCheckChanged reuses it later, so LoadTheme
' should run before the radios change. The isMW setter rewrites the clause labels and shows or
' hides the middle panel according to the form type. Edits are reported to the host through the
' Dirty and CheckChanged events, and section button clicks through SectionClicked.
Option Compare Text

Imports CAFgenConsts.modPublicValues

Public Class ucExtensionOfTime16

#Region "Member Variables"

    ''' <summary>
    ''' Holds the expiry date picker, which is always formatted as active (the first argument is
    ''' True), whatever the radio state.
    ''' </summary>
    Private m_fsAlwaysEditable As New Collection
    Private m_fsReasons As New Collection
    Private m_fsSection As New Collection
    Private m_fsWorks As New Collection
    Private m_blnIsMW As Boolean
    ''' <summary>
    ''' Set only by LoadTheme, and read again whenever a radio changes, so that restyling keeps the
    ''' issued look.
    ''' </summary>
    Private m_blnIsIssued As Boolean
#End Region

    Friend Event SectionClicked(ByVal button As SynoNia.CAFgen_Button)
    Friend Event Dirty()
    Friend Event CheckChanged()

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call

        'Collections for field text formatting
        m_fsAlwaysEditable.Add(item:=Me.txtfldExpiryDate)

        ' Each group pairs a label with its radio button, so the whole group is styled as one
        ' unit.
        With m_fsWorks
            .Add(Me.Label4)
            .Add(Me.rdbWorks)
        End With
        With m_fsSection
            .Add(Me.Label1)
            .Add(Me.rdbSection)
            .Add(Me.txtFldSectionNum)
            .Add(Me.Label3)
        End With

    End Sub

#Region "Properties"

    'Expiry Date - Extension of time commencing
    Friend Property ExtensionDate() As String
        Get
            Return txtfldExpiryDate.Text
        End Get
        Set(ByVal value As String)

            ' With Option Compare Text in effect, this comparison ignores case. A single-space
            ' format shows the picker as blank, but Value must still hold a real date, so Today is
            ' stored.
            If value = "-" Or value = "" Then
                txtfldExpiryDate.CustomFormat = " "
                txtfldExpiryDate.Value = Today
            Else
                txtfldExpiryDate.CustomFormat = "dd MMMM yyyy"
                ' CDate parses using the current culture and throws on text it cannot read as a
                ' date, such as "soon".
                txtfldExpiryDate.Value = CDate(value)
            End If

        End Set
    End Property

    'The section relevant to the extension
    Friend Property SectionNum() As String
        Get
            Return txtFldSectionNum.Caption
        End Get
        Set(ByVal value As String)
            txtFldSectionNum.Caption = value
        End Set
    End Property

    'Is the extension relevant to the Works or a particular section of the Works
    Friend Property WorksTicked() As Boolean
        Get
            Return rdbWorks.Checked
        End Get
        Set(ByVal value As Boolean)
            rdbWorks.Checked = value
        End Set
    End Property
    Friend Property SectionTicked() As Boolean
        Get
            Return rdbSection.Checked
        End Get
        Set(ByVal value As Boolean)
            rdbSection.Checked = value
        End Set
    End Property

    'As of 01.08.2012, the revision of the Form
    Private mbln_is2011Revision As Boolean = False
    WriteOnly Property is2011Revision() As Boolean
        Set(ByVal value As Boolean)
            mbln_is2011Revision = value
        End Set
    End Property

    ''' <summary>
    ''' The getter ignores formType. In the setter, MW forms hide the middle panel, while non-MW
    ''' forms relabel it only for the DB16 type.
    ''' </summary>
    Public Property isMW(ByVal formType As CAFgenConsts.modPublicValues.FormType) As Boolean
        Get
            Return m_blnIsMW
        End Get
        Set(ByVal value As Boolean)
            m_blnIsMW = value

            If value Then
                '**MW
                Select Case formType 'Reason (if any)
                    Case FormType.AdjustmentToCompletionDateMW16, FormType.AdjustmentToCompletionDateMWSCOT16, FormType.AdjustmentToCompletionDateMWD16, FormType.AdjustmentToCompletionDateMWDSCOT16
                        'All 3 Forms

                End Select

                Me.lblClauseLine2.Text = "I/we hereby give notice that the time for completion of the Works"
                pnlMiddle.Visible = False

            Else
                '**DB
                If formType = FormType.AdjustmentToCompletionDateDB16 Then
                    Me.lblExtensionLine1.Text = "is extended beyond the Completion Date of"
                    Me.lblExtensionLine2.Text = "as to expire on"
                    pnlMiddle.Visible = True
                End If
                Me.lblClauseLine2.Text = "I/we hereby give notice that the time for completion of"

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

#End Region

    ''' <summary>
    ''' Must run before radio changes are expected to restyle correctly, because it is what records
    ''' the issued flag.
    ''' </summary>
    Friend Sub LoadTheme(ByVal isIssued As Boolean)
        m_blnIsIssued = isIssued
        modUIMethods.FormatSection(rdbWorks.Checked, m_fsWorks, m_blnIsIssued, False, False)
        modUIMethods.FormatSection(rdbSection.Checked, m_fsSection, m_blnIsIssued, True, False)
        modUIMethods.FormatSection(True, m_fsAlwaysEditable, m_blnIsIssued, True, False)
        modUIMethods.FormatSection(True, m_fsReasons, m_blnIsIssued, False, False)
        ' Once the notice is issued, the expiry date can no longer be changed.
        txtfldExpiryDate.Enabled = Not m_blnIsIssued
    End Sub

    Private Sub SetFontStyle(ByVal txtBox As TextBox, ByVal Style As System.Drawing.FontStyle)
        txtBox.Font = New Font("Arial", 9.0F, Style, GraphicsUnit.Point, CType(0, Byte))
    End Sub
    ''' <summary>
    ''' Both radios share this handler. Reformatting happens first, then CheckChanged is raised
    ''' before Dirty.
    ''' </summary>
    Private Sub RadioCheckChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbWorks.CheckedChanged, rdbSection.CheckedChanged
        modUIMethods.FormatSection(rdbWorks.Checked, m_fsWorks, m_blnIsIssued, False, False)
        modUIMethods.FormatSection(rdbSection.Checked, m_fsSection, m_blnIsIssued, True, False)
        RaiseEvent CheckChanged()
        RaiseEvent Dirty()
    End Sub
    ''' <summary>
    ''' Forwards the section field's button to the host, which decides how to respond to it.
    ''' </summary>
    Private Sub txtFldSectionNum_Click(ByVal button As SynoNia.CAFgen_Button) Handles txtFldSectionNum.ButtonClicked
        RaiseEvent SectionClicked(button)
    End Sub
    Private Sub rtfReason_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent Dirty()
    End Sub
    Public Function DoSpellCheck() As Boolean

    End Function
    ''' <summary>
    ''' Picking a date from the dropdown replaces the blank single-space format, so the chosen date
    ''' becomes visible and the control is marked dirty.
    ''' </summary>
    Private Sub txtfldExpiryDate_CloseUp(sender As Object, e As EventArgs) Handles txtfldExpiryDate.CloseUp
        'Again, Custom Format is set due to the use of a blank date
        txtfldExpiryDate.CustomFormat = "dd MMMM yyyy"
        RaiseEvent Dirty()
    End Sub

    Private Sub pnlBottom_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlBottom.Paint

    End Sub
End Class
