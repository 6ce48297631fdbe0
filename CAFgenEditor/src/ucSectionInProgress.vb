' Shows, for one contract section, whether practical completion and a revised completion date
' apply, using two Yes/No radio pairs and two date pickers. The constructor stores the contract
' and section, then Populate searches the contract's job-in-progress forms for entries whose
' section reference matches this section and fills the radios and dates from them. Radio changes
' and picker close-ups switch a picker's CustomFormat between a blank " " and "dd MMMM yyyy",
' enable or disable the pickers through DoGreyOuts, and raise Dirty through MakeDirty. Dirty is
' held back until the Load event sets m_bPopulated, so the setup done during construction raises
' no Dirty. Option Compare Text makes the section reference match in Populate case-insensitive.
Option Compare Text
'This is the UserControl that will enable users to enter section in progress details
Imports CaltaDor
Imports SynoNia

#Region " ucSectionInProgress "
Public Class ucSectionInProgress

#Region " Private Variables "
    '===================
    'PRIVATES
    '===================
    Private m_objContract As ContractType
    ''' <summary>
    ''' The section this control edits; its GetReference text is the key Populate matches against,
    ''' and the Section property returns it.
    ''' </summary>
    Private m_objSection As ContractSectionType
    Private m_objCP As ColourPalette
    ''' <summary>
    ''' Stays False until the Load event runs; MakeDirty checks it so that the CheckedChanged events
    ''' fired while Populate sets the radios in the constructor raise no Dirty.
    ''' </summary>
    Private m_bPopulated As Boolean
#End Region

#Region " UserControl Constructors - InitializeCustom "
    '==================================================
    'FUNCTION:      ucSectionInProgress.New
    'PURPOSE:       Overrides the default constuctor
    '==================================================
    <CLSCompliant(False)> _
    Public Sub New(ByVal objContract As ContractType, ByVal objSection As ContractSectionType, ByVal objCP As ColourPalette)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        InitializeCustom(objContract, objSection, objCP)
    End Sub

    '===================================================
    'FUNCTION:      InitializeCustom
    'PURPOSE:       Builds the form and its contents
    'PARAMETERS:    Contract, Section and Colour Palette
    'RETURNS:       Nada
    '===================================================
    Private Sub InitializeCustom(ByVal objContract As ContractType, ByVal objSection As ContractSectionType, ByVal objCP As ColourPalette)

        m_objContract = objContract
        m_objSection = objSection
        m_objCP = objCP

        ' Runs after all three fields are set because it reads both the contract and the section,
        ' and it runs before Load, while m_bPopulated is still False.
        Populate()

    End Sub

#End Region

#Region " Events and Delegates "
    '=============
    'EVENTS
    '=============
    Public Event Dirty()

#End Region

#Region " Public Properties and Functions "
#Region " SetMonetarySymbols "
    '========================================================
    'SUB:       SetMonetarySymbols
    'PURPOSE:   Purely for consistency between UserControls
    '========================================================
    Private Sub SetMonetarySymbols(ByVal strSymbol As String)


    End Sub
#End Region
    '==========================================================
    'PROPERTY:  Section
    'PURPOSE:   Get property for the ContractSectionType Object
    '==========================================================
    <CLSCompliant(False)> _
    Public ReadOnly Property Section() As ContractSectionType
        Get
            Return m_objSection
        End Get
    End Property
#End Region

#Region " Private Methods "
    '=====================================================
    'SUB:           LoadTheme
    'PURPOSE:       Loads the user control's GUI Theme
    '=====================================================
    Private Sub LoadTheme()
        Me.Panel1.BackColor = Color.White

    End Sub

    '=============================================================
    'SUB:       DatePicked
    'PURPOSE:   Deals with a user having chosen a date
    'PARAMETERS; Sender
    '=========================================================
    Private Sub DatePicked(ByVal sender As Object)

        'Do the greyouts
        DoGreyOuts()

        'Make Dirty
        MakeDirty()

    End Sub


    '=========================================
    'SUB:       DoGreyOuts
    'PURPOSE:   Does the greying out of stuff
    '=========================================
    Private Sub DoGreyOuts()

        ' A picker is enabled only when its No button is not checked; a disabled picker also gets
        ' the format " ", which shows blank text instead of a date.
        If radPCNo.Checked = False Then
            Me.dpPracticalCompletiondate.Enabled = True
        Else
            Me.dpPracticalCompletiondate.Enabled = False
            Me.dpPracticalCompletiondate.CustomFormat = " "
        End If

        ' Repaints the panel so the changed enabled state and blanked text are drawn at once.
        Me.Panel1.Refresh()

        If Me.radCDNo.Checked = False Then
            Me.dpCompletionDate.Enabled = True
        Else
            Me.dpCompletionDate.Enabled = False
            Me.dpCompletionDate.CustomFormat = " "
        End If

        Me.Panel1.Refresh()

    End Sub

    '=========================================
    'SUB:       MakeDirty
    'PURPOSE:   Raises a dirty event
    '=========================================
    Private Sub MakeDirty()

        ' Before Load this drops the event, so only changes made after the control has loaded mark
        ' it dirty.
        If m_bPopulated = True Then
            RaiseEvent Dirty()
        End If

    End Sub

    '=======================================
    'SUB:           Populate
    'PURPOSE:       Populates the usercontrol
    '               - To be used when editing
    '=======================================
    Private Sub Populate()

        ' The same counter and limit are reused for the practical-completion loop and the
        ' completion-date loop.
        Dim intCounter As Integer           'This is used for counting...oh yah!
        Dim intLimit As Integer

        'Update the section reference number
        Me.lblSectionRef.Text = m_objSection.GetReference.ToString

        'Set the practical completion to no
        Me.radPCNo.Checked = True
        ' No is set first so the picker stays blank unless a matching certificate below switches
        ' to Yes.
        Me.dpPracticalCompletiondate.CustomFormat = " "

        'Does the certificate have any practical completion information?
        If m_objContract.HasJobInProgressForms = True Then

            ' With a count of 0 the limit is -1 and the loop body never runs; with 3 certificates
            ' the indices run 0 to 2.
            intLimit = m_objContract.GetJobInProgressForms.GetCertificateOfPracticalCompletionCount - 1
            For intCounter = 0 To intLimit

                ' Each optional part is tested with its Has check before its Get is called, and a
                ' certificate missing any part is skipped.
                If m_objContract.GetJobInProgressForms.GetCertificateOfPracticalCompletionAt(intCounter).HasPracticalComp = True Then

                    If m_objContract.GetJobInProgressForms.GetCertificateOfPracticalCompletionAt(intCounter).GetPracticalComp.HasSection = True Then

                        If m_objContract.GetJobInProgressForms.GetCertificateOfPracticalCompletionAt(intCounter).GetPracticalComp.GetSection.HassectionRef = True Then

                            ' Both references are compared as strings, and with Option Compare
                            ' Text a reference "s1" matches "S1".
                            If m_objContract.GetJobInProgressForms.GetCertificateOfPracticalCompletionAt(intCounter).GetPracticalComp.GetSection.GetsectionRef.ToString = m_objSection.GetReference.ToString Then

                                ' Checking Yes fires radPC_CheckedChanged, which clears No and
                                ' sets the date format. If several certificates match, each is
                                ' applied in turn, so the last match with a date sets the picker.
                                Me.radPCYes.Checked = True

                                If m_objContract.GetJobInProgressForms.GetCertificateOfPracticalCompletionAt(intCounter).GetPracticalComp.HasDateAcheived = True Then

                                    PopulateDate(Me.dpPracticalCompletiondate, m_objContract.GetJobInProgressForms.GetCertificateOfPracticalCompletionAt(intCounter).GetPracticalComp.GetDateAcheived.ToString)

                                End If

                            End If
                        End If
                    End If
                End If
            Next
        End If

        'Set the completion date to no
        Me.radCDNo.Checked = True
        Me.dpCompletionDate.CustomFormat = " "

        'Does the certificate have any completion date information?
        If m_objContract.HasJobInProgressForms = True Then

            ' Same scan as above over the completion-date revisions, which carry the section
            ' directly rather than through a nested part.
            intLimit = m_objContract.GetJobInProgressForms.GetRevisionToCompletionDateCount - 1
            For intCounter = 0 To intLimit

                If m_objContract.GetJobInProgressForms.GetRevisionToCompletionDateAt(intCounter).HasSection = True Then

                    If m_objContract.GetJobInProgressForms.GetRevisionToCompletionDateAt(intCounter).GetSection.HassectionRef = True Then

                        If m_objContract.GetJobInProgressForms.GetRevisionToCompletionDateAt(intCounter).GetSection.GetsectionRef.ToString = m_objSection.GetReference.ToString Then

                            ' Fires radCD_CheckedChanged, which unchecks No and switches the
                            ' picker to the full-month date format.
                            Me.radCDYes.Checked = True

                            If m_objContract.GetJobInProgressForms.GetRevisionToCompletionDateAt(intCounter).HasNewCompDate = True Then

                                PopulateDate(Me.dpCompletionDate, m_objContract.GetJobInProgressForms.GetRevisionToCompletionDateAt(intCounter).GetNewCompDate.ToString)

                            End If
                        End If
                    End If
                End If
            Next
        End If

    End Sub

    '======================================================
    'EVENT:         ucSectionInProgress_Load
    'PURPOSE:       Deals with the usercontrol being loaded
    '======================================================
    Private Sub ucSectionInProgress_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Load the control theme 
        Call Me.LoadTheme()

        ' From here on, user changes to the radios or pickers raise Dirty.
        m_bPopulated = True

    End Sub


    Private Sub radCD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radCDYes.CheckedChanged, radCDNo.CheckedChanged

        ' Both buttons of the pair send this event on every change, one turning on and one turning
        ' off; only the one now checked adjusts the pair. Checked is read late-bound because
        ' sender is typed as Object.
        If sender.checked = True Then

            If sender Is Me.radCDYes Then
                Me.radCDYes.Checked = True
                Me.radCDNo.Checked = False
                ' Yes shows the stored date as a two-digit day, the full month name and a
                ' four-digit year.
                Me.dpCompletionDate.CustomFormat = "dd MMMM yyyy"
            End If

            If sender Is Me.radCDNo Then
                Me.radCDYes.Checked = False
                Me.radCDNo.Checked = True
                Me.dpCompletionDate.CustomFormat = " "
            End If

        End If

        ' These run for both events of a change, so a single click can raise Dirty twice.
        Me.DoGreyOuts()

        Me.MakeDirty()

    End Sub

    ''' <summary>
    ''' Same handling as radCD_CheckedChanged, applied to the practical-completion pair and its
    ''' picker.
    ''' </summary>
    Private Sub radPC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radPCYes.CheckedChanged, radPCNo.CheckedChanged

        If sender.checked = True Then

            If sender Is Me.radPCYes Then
                Me.radPCYes.Checked = True
                Me.radPCNo.Checked = False
                Me.dpPracticalCompletiondate.CustomFormat = "dd MMMM yyyy"
            End If

            If sender Is Me.radPCNo Then
                Me.radPCYes.Checked = False
                Me.radPCNo.Checked = True
                Me.dpPracticalCompletiondate.CustomFormat = " "
            End If

        End If

        Me.DoGreyOuts()

        Me.MakeDirty()

    End Sub

    ''' <summary>
    ''' One handler serves both pickers; closing a drop-down restores the date format on the sender,
    ''' so a picker blanked with " " shows the picked date, and the control is marked dirty.
    ''' </summary>
    Private Sub dpCompletionDate_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dpPracticalCompletiondate.CloseUp, dpCompletionDate.CloseUp

        sender.CustomFormat = "dd MMMM yyyy"
        MakeDirty()

    End Sub
#End Region

End Class
#End Region
