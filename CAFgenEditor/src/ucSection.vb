Option Compare Text
Imports CaltaDor
Imports CAFgenConsts.modPublicValues

''' <summary>
''' One section of a sectional-completion contract in frmEditorSectionalComp: its reference,
''' description, value, date of possession, programmed completion, damages and defects period, with
''' the revised and actual completion dates shown as its current status. ApplyChangesToDOM writes
''' the fields into Section; a section with no description is refused.
''' </summary>
Public Class ucSection
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Dirty is raised only through MakeDirty, so it fires for user edits after construction and
    ''' never while the constructor loads the section into the fields.
    ''' </summary>
    Public Event Dirty()
    ''' <summary>
    ''' The control passes itself to the owner and removes nothing itself; taking the section out of
    ''' the contract and the control off the form is left to whoever handles this event.
    ''' </summary>
    Public Event RemoveMe(ByVal ucSec As ucSection)

    Private m_objProjectStore As CAFProjectStore.ProjectStore
    Private m_objContract As ContractType
    ''' <summary>
    ''' The section is edited in place: ApplyChangesToDOM removes and re-adds its child elements
    ''' rather than building a new section.
    ''' </summary>
    Private m_objSection As ContractSectionType
    Private m_objCP As SynoNia.ColourPalette
    ''' <summary>
    ''' Stays False until the end of New, so the TextChanged events that PopulateFields causes by
    ''' setting text do not raise Dirty.
    ''' </summary>
    Private m_bPopulated As Boolean

    Private lblRef As New Label
    Private txtDescription As New TextBox
    Private lblCurrency As New Label
    Private txtValue As New TextBox
    Private dpPossession As New DateTimePicker
    Private dpProgrammed As New DateTimePicker
    Private txtDamages As New TextBox
    Private cboDamagesPeriod As New ComboBox
    Private txtDefects As New TextBox
    Private cboDefectsPeriod As New ComboBox
    Private lblStatus As New Label
    ''' <summary>
    ''' Declared WithEvents so btnRemove_Click can use a Handles clause; the other controls get
    ''' their handlers through AddHandler in BuildControls.
    ''' </summary>
    Private WithEvents btnRemove As New Button

    <CLSCompliant(False)>
    Public Sub New(ByVal ps As CAFProjectStore.ProjectStore, ByVal objContract As ContractType, ByVal objSection As ContractSectionType, ByVal objCP As SynoNia.ColourPalette)
        m_objProjectStore = ps
        m_objContract = objContract
        m_objSection = objSection
        m_objCP = objCP
        ' BuildControls must run first: it blanks both date pickers and attaches the handlers, and
        ' PopulateFields then fills in values and dates over those defaults.
        BuildControls()
        PopulateFields()
        PopulateCurrentStatusPanel()
        LoadTheme(objCP)
        ' Set last, after the theme, so every change made while loading is ignored by MakeDirty.
        m_bPopulated = True
    End Sub

    Private Sub BuildControls()
        ' Rows are 24 pixels apart from y = 4, giving rows at 4, 28, 52 and 76 and the status row
        ' at 100, which with its 22-pixel button fits inside the 132-pixel height.
        Me.Size = New Size(560, 132)
        Dim y As Integer = 4
        AddRow("Section", lblRef, y, 60) : lblRef.Width = 60
        txtDescription.SetBounds(200, y, 350, 20) : Controls.Add(txtDescription)
        y += 24
        ' The 14-pixel currency label sits at 130 to 144, just before the value box at 150.
        AddRow("Value of section", lblCurrency, y, 14)
        txtValue.SetBounds(150, y, 120, 20) : Controls.Add(txtValue)
        y += 24
        AddRow("Date of possession", dpPossession, y, 150)
        ' The second column starts at x = 280, so the picker lands at 406 and ends at 556, inside
        ' the 560-pixel width.
        AddRow("Completion date", dpProgrammed, y, 150, 280)
        y += 24
        AddRow("Liquidated damages", txtDamages, y, 80)
        cboDamagesPeriod.SetBounds(220, y, 80, 20) : Controls.Add(cboDamagesPeriod)
        AddRow("Defects period", txtDefects, y, 40, 310)
        cboDefectsPeriod.SetBounds(460, y, 90, 20) : Controls.Add(cboDefectsPeriod)
        y += 24
        lblStatus.SetBounds(4, y, 460, 20) : Controls.Add(lblStatus)
        btnRemove.Text = "Remove"
        btnRemove.SetBounds(480, y, 70, 22) : Controls.Add(btnRemove)

        For Each dp As DateTimePicker In New DateTimePicker() {dpPossession, dpProgrammed}
            dp.Format = DateTimePickerFormat.Custom
            ' A single space shows an empty picker and stands for "no date"; ApplyChangesToDOM
            ' tests for this same " " to decide whether to write a date, so both places must use
            ' the same marker.
            dp.CustomFormat = " "
            ' CloseUp fires when the drop-down calendar closes, and DatePicked then makes the
            ' picked date visible.
            AddHandler dp.CloseUp, AddressOf DatePicked
        Next
        ' The damages default is a singular period (per day) and the defects default a plural one
        ' (months), so each box gets the matching list.
        PopulatePickListWithSingularTimePeriods(cboDamagesPeriod)
        PopulatePickListWithPluralTimePeriods(cboDefectsPeriod)
        ' TextChanged covers typing and list choices; the date pickers report changes through
        ' CloseUp instead.
        For Each c As Control In New Control() {txtDescription, txtValue, txtDamages, txtDefects, cboDamagesPeriod, cboDefectsPeriod}
            AddHandler c.TextChanged, AddressOf FieldChanged
        Next
        ' Only the two money boxes are reformatted when focus leaves; the defects count is left as
        ' typed.
        AddHandler txtValue.LostFocus, AddressOf AmountLostFocus
        AddHandler txtDamages.LostFocus, AddressOf AmountLostFocus
    End Sub

    ''' <summary>
    ''' The caption is 120 wide at x and sits 3 pixels lower to line up with the 20-pixel control,
    ''' which starts 126 to the right; for example, x = 280 puts the control at 406.
    ''' </summary>
    Private Sub AddRow(ByVal strCaption As String, ByVal ctl As Control, ByVal y As Integer, ByVal intWidth As Integer, Optional ByVal x As Integer = 4)
        Dim lbl As New Label
        lbl.Text = strCaption
        lbl.SetBounds(x, y + 3, 120, 18)
        Controls.Add(lbl)
        ctl.SetBounds(x + 126, y, intWidth, 20)
        Controls.Add(ctl)
    End Sub

    Private Sub PopulateFields()
        With m_objSection
            lblRef.Text = SectionRef
            If .HasDescription Then txtDescription.Text = .GetDescription.ToString
            ' Defaults are written first and then overwritten, so a section without a value shows
            ' 0; likewise damages default to 0 per day and defects to 6 months.
            txtValue.Text = FormatValue(0D)
            If .HasSectionValue AndAlso .GetSectionValue.HasAmount Then txtValue.Text = FormatValue(.GetSectionValue.GetAmount.Value)
            ' SetDate only shows a date it can parse; otherwise the picker stays blank, and
            ' ApplyChangesToDOM then drops that date from the section.
            If .HasPossessionDate Then SetDate(dpPossession, .GetPossessionDate.ToString)
            If .HasProgrammedCompletion Then SetDate(dpProgrammed, .GetProgrammedCompletion.ToString)
            txtDamages.Text = FormatValue(0D)
            cboDamagesPeriod.Text = STR_TIMEPERIOD_SING_DAY
            If .HasDamages Then
                ' The amount is read through its string form, matching ApplyChangesToDOM, which
                ' writes it as CStr of a Decimal.
                If .GetDamages.HasAmount Then txtDamages.Text = FormatValue(CDec(.GetDamages.GetAmount.ToString))
                If .GetDamages.HasTimePeriod Then cboDamagesPeriod.Text = .GetDamages.GetTimePeriod.ToString
            End If
            txtDefects.Text = "6"
            cboDefectsPeriod.Text = STR_TIMEPERIOD_PLUR_MONTHS
            If .HasDefects Then
                ' The defects count is shown as stored, without FormatValue.
                If .GetDefects.HasAmount Then txtDefects.Text = .GetDefects.GetAmount.ToString
                If .GetDefects.HasTimePeriod Then cboDefectsPeriod.Text = .GetDefects.GetTimePeriod.ToString
            End If
        End With
    End Sub

    Private Shared Sub SetDate(ByVal dp As DateTimePicker, ByVal strDate As String)
        ' Both the value and the visible format are set only when IsDate accepts the text;
        ' otherwise the picker keeps its " " blank marker.
        If IsDate(strDate) Then
            dp.Value = CDate(strDate)
            dp.CustomFormat = "dd MMMM yyyy"
        End If
    End Sub

    <CLSCompliant(False)>
    Public ReadOnly Property Section() As ContractSectionType
        Get
            Return m_objSection
        End Get
    End Property

    Public ReadOnly Property SectionRef() As String
        Get
            If m_objSection.HasReference Then Return m_objSection.GetReference.ToString
            ' A section without a reference gives an empty string, which is what the reference
            ' label then shows.
            Return ""
        End Get
    End Property

    ''' <summary>The currency symbol shown beside the section's value.</summary>
    Public Property CurrencyValue1() As String
        Get
            Return lblCurrency.Text
        End Get
        Set(ByVal value As String)
            ' Only the first character is kept, so "XYZ" shows as "X"; Nothing or "" clears the
            ' label.
            lblCurrency.Text = If(String.IsNullOrEmpty(value), "", value.Substring(0, 1))
        End Set
    End Property

    ''' <summary>Shows the revised and actual completion dates the section's forms have recorded.</summary>
    Public Sub PopulateCurrentStatusPanel()
        Dim strRevised As String = If(m_objSection.HasRevisedCompletion, m_objSection.GetRevisedCompletion.ToString, "")
        Dim strActual As String = If(m_objSection.HasActualCompletion, m_objSection.GetActualCompletion.ToString, "")
        ' A missing or empty date is shown as "-".
        lblStatus.Text = "Revised completion: " & If(strRevised = "", "-", strRevised) & "    Actual completion: " & If(strActual = "", "-", strActual)
    End Sub

    ''' <summary>Writes the fields into Section; False (nothing written) when it has no description.</summary>
    Public Function ApplyChangesToDOM() As Boolean
        ' The check comes before any removal, so a refused section is left exactly as it was; text
        ' of only spaces counts as empty, but accepted text is saved untrimmed.
        If txtDescription.Text.Trim = "" Then Return False
        With m_objSection
            ' Each element is removed before it is added, so the section ends with exactly one of
            ' each that is written.
            If .HasDescription Then .RemoveDescription()
            .AddDescription(New Altova.Types.SchemaString(txtDescription.Text))
            If .HasSectionValue Then .RemoveSectionValue()
            Dim objValue As New MonetaryValueType
            ' Text that IsNumeric rejects is saved as 0; for example, "abc" becomes 0.
            objValue.AddAmount(New Altova.Types.SchemaDecimal(CDec(If(IsNumeric(txtValue.Text), txtValue.Text, "0"))))
            .AddSectionValue(objValue)
            If .HasPossessionDate Then .RemovePossessionDate()
            ' The date is written in the current culture's short date form, and a picker still
            ' showing the " " marker leaves the element out.
            If dpPossession.CustomFormat <> " " Then .AddPossessionDate(New Altova.Types.SchemaString(dpPossession.Value.ToShortDateString))
            If .HasProgrammedCompletion Then .RemoveProgrammedCompletion()
            If dpProgrammed.CustomFormat <> " " Then .AddProgrammedCompletion(New Altova.Types.SchemaString(dpProgrammed.Value.ToShortDateString))
            If .HasDamages Then .RemoveDamages()
            Dim objDamages As New DamagesType
            ' The round trip through CDec and CStr normalises the text; for example, "1,000.50" is
            ' saved as "1000.5" under a culture that uses commas for grouping.
            objDamages.AddAmount(New AmountType(CStr(CDec(If(IsNumeric(txtDamages.Text), txtDamages.Text, "0")))))
            ' The period is saved as the combo text, whether chosen from the list or typed.
            objDamages.AddTimePeriod(New TimePeriodType(cboDamagesPeriod.Text))
            .AddDamages(objDamages)
            If .HasDefects Then .RemoveDefects()
            Dim objDefects As New DamagesType
            ' A numeric defects count is saved as typed, such as "6"; anything else becomes "0".
            objDefects.AddAmount(New AmountType(If(IsNumeric(txtDefects.Text), txtDefects.Text, "0")))
            objDefects.AddTimePeriod(New TimePeriodType(cboDefectsPeriod.Text))
            .AddDefects(objDefects)
        End With
        Return True
    End Function

    ''' <summary>Once forms are issued the section's terms are fixed.</summary>
    Public Sub Lock()
        ' The defects fields are left enabled here; LockDefects disables them separately.
        For Each c As Control In New Control() {txtDescription, txtValue, dpPossession, dpProgrammed, txtDamages, cboDamagesPeriod, btnRemove}
            c.Enabled = False
        Next
    End Sub

    ''' <summary>After practical completion or partial possession the defects period is fixed too.</summary>
    Public Sub LockDefects()
        txtDefects.Enabled = False
        cboDefectsPeriod.Enabled = False
    End Sub

    <CLSCompliant(False)>
    Public Sub LoadTheme(Optional ByVal objCP As SynoNia.ColourPalette = Nothing)
        ' With no palette given, a new default ColourPalette is used and kept for the error colour
        ' in AmountLostFocus.
        If objCP Is Nothing Then objCP = New SynoNia.ColourPalette()
        m_objCP = objCP
        btnRemove.BackColor = objCP.ButtonColour
    End Sub

    Private Sub MakeDirty()
        If m_bPopulated Then RaiseEvent Dirty()
    End Sub

    Private Sub FieldChanged(ByVal sender As Object, ByVal e As EventArgs)
        MakeDirty()
    End Sub

    Private Sub DatePicked(ByVal sender As Object, ByVal e As EventArgs)
        ' Once a date is picked, the picker stays visible, so the date is saved; nothing in this
        ' control returns a picker to blank.
        CType(sender, DateTimePicker).CustomFormat = "dd MMMM yyyy"
        MakeDirty()
    End Sub

    ''' <summary>A money field is shown formatted; text that is no number becomes 0 in the error colour.</summary>
    Private Sub AmountLostFocus(ByVal sender As Object, ByVal e As EventArgs)
        ' This handler is attached only to txtValue and txtDamages, so the sender is always a
        ' TextBox.
        Dim txt As TextBox = CType(sender, TextBox)
        If IsNumeric(txt.Text) Then
            ' Rewriting the text raises TextChanged, so a reformatted amount also marks the
            ' control dirty.
            txt.Text = FormatValue(CDec(txt.Text))
            txt.BackColor = Color.White
        Else
            ' Invalid text is replaced with a formatted 0 and left in the palette's validation
            ' error colour until a numeric value is entered.
            txt.Text = FormatValue(0D)
            txt.BackColor = m_objCP.ValidationError
        End If
    End Sub

    Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRemove.Click
        RaiseEvent RemoveMe(Me)
    End Sub

End Class
