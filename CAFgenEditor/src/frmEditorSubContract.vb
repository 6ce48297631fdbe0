Option Compare Text

Imports CAFgenConsts.modPublicValues
Imports CaltaDor
Imports SynoNia
Imports CAFProjectStore
Public Partial Class frmEditorSubContract

    '---------------------------------------------------------------------------------------
    ' Indicates whether this is an archived project or a demo
    ' - required by modMTX_NSC. Cannot use the FormOwner to get this as the owner owner of
    ' a Nominted Sub-Contract will be the parent NSC form.
    Private m_blnIsDemoOrArchive As Boolean

    '------------------------------------------------------------------------------------------------
    ' Nominated Sub Contractors
    '------------------------------------------------------------------------------------------------
    Public Event Dirty()
    Public Event SubContractorsChanged(ByVal colSubContractors As Collection)
    Private m_objProjectStore As ProjectStore
    Private m_objContract As ContractType
    ''' <summary>
    ''' This 1-based collection sets the row order, and pnlNSCControls is always rebuilt from it.
    ''' Adding, removing and saving all go through this collection, not through the panel.
    ''' </summary>
    Private m_colNSCControls As Collection
    Private m_objCP As ColourPalette

    '------------------------------------------------------------------------------------------------
    ' Currency
    '------------------------------------------------------------------------------------------------
    Private m_strCurrency As String = ""

    '------------------------------------------------------------------------------------------------
    ' Arises to allow the parent form to the load this form's Top manually, e.g. for a
    ' relayout and screen refresh
    '------------------------------------------------------------------------------------------------
    Public Event pnlMainHeightChange(ByVal x As Integer)

    '---------------------------------------------------------------------------------------
    ' Constructor to allow data pass
    '---------------------------------------------------------------------------------------
    <CLSCompliant(False)> _
    Public Sub New(ByVal ps As ProjectStore, ByVal objContract As ContractType, ByVal objCP As ColourPalette, ByVal blnIsDemoOrArchive As Boolean)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' - see member declaration for comment
        m_blnIsDemoOrArchive = blnIsDemoOrArchive

        ' Add any initialization after the InitializeComponent() call.
        InitializeCustom(ps, objContract, objCP)

    End Sub

    Private Sub frmEditorSubContract_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '------------------------------------------------------------------------------------------------
        ' Get currency if specified
        '------------------------------------------------------------------------------------------------
        If m_objContract.HasCurrency Then

            ' Load runs after the constructor, so rows built in InitializeCustom were given an
            ' empty currency. Only rows added later, or a call to CurrencyChanged, receive this
            ' value. "£" is used when the contract names no currency.
            m_strCurrency = GetCurrencySymbol(m_objContract.GetCurrency.Value)

        Else

            m_strCurrency = "£"

        End If

    End Sub

    Private Sub frmEditorSubContract_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        DrawShadow(Me)
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub

    Private Sub radUseNSCsOrNot_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles radYesNSC.CheckedChanged, radNoNSC.CheckedChanged

        ' Both radios share this handler. "No" sets cmdAddNSC.Issued and "Yes" clears it, and
        ' pnlTop is repainted so the button shows its new state.
        If radYesNSC.Checked Then

            radNoNSC.Checked = False
            cmdAddNSC.Issued = False

        End If

        If radNoNSC.Checked Then

            radYesNSC.Checked = False
            cmdAddNSC.Issued = True

        End If

        pnlTop.Refresh()

    End Sub

    Public Sub CurrencyChanged(ByVal currency As String)
        Dim ucNSC As ucNomSubContract

        m_strCurrency = currency
        ' Every control in pnlNSCControls is treated as a ucNomSubContract, so nothing else may be
        ' placed in that panel.
        For Each ucNSC In pnlNSCControls.Controls
            ucNSC.CurrencyValue = currency
        Next ucNSC

    End Sub

    Private Sub cmdAddNSC_ButtonClicked(ByVal sender As CAFgen_Button) Handles cmdAddNSC.ButtonClicked
        Dim objNSC As NSCType
        Dim ucNSC As ucNomSubContract

        ' The ID is taken from the rows that exist before this one is added.
        objNSC = CreateNewNSC()

        If objNSC Is Nothing Then
            Exit Sub
        End If

        ucNSC = New ucNomSubContract(m_objProjectStore, m_objContract, objNSC, m_objCP, m_blnIsDemoOrArchive, m_strCurrency)

        Call AddAllHandlers(ucNSC)

        m_colNSCControls.Add(ucNSC)

        Call RaiseSubContractorsChangedEvent()

        ' The row must be on the panel before ScrollControlIntoView can reach it.
        Call PopulateNSCPanel()

        Call ScrollControlIntoView(ucNSC)

        Call MakeDirty()

        ' - added for autoscroll to work
        RaiseEvent pnlMainHeightChange(pnlMain.Height)

    End Sub

    '--------------------------------------------------------------------------------
    ' Get the NSCs to populate the 'Current status of award' panel because it
    ' hasn't been done when the Draft Forms have been collected.
    '--------------------------------------------------------------------------------
    Public Sub PopulateCurrentStatusPanel()
        Dim iNSC As Integer
        Dim i_Total As Integer

        i_Total = m_colNSCControls.Count

        For iNSC = 1 To i_Total

            m_colNSCControls.Item(iNSC).PopulateCurrentStatusPanel()

        Next

    End Sub

    ''' <summary>
    ''' Errors inside ApplyChangesToDOM are shown to the user there, and this function returns True
    ''' whatever happened.
    ''' </summary>
    Public Function SaveForm() As Boolean

        Call ApplyChangesToDOM()
        SaveForm = True

    End Function

    Private Sub RaiseSubContractorsChangedEvent()
        Dim colSubContractors As Collection

        colSubContractors = GetCollectionOfDirtySubContractors()
        RaiseEvent SubContractorsChanged(colSubContractors)

    End Sub

    '--------------------------------------------------------------------------------
    ' Return collection of contractors.
    '--------------------------------------------------------------------------------
    Private Function GetCollectionOfDirtySubContractors() As Collection

        Dim col As New Collection
        Dim iNSC As Integer
        Dim i_Total As Integer

        i_Total = m_colNSCControls.Count
        For iNSC = 1 To i_Total

            ' Rows with no dirty sub-contractor are skipped, so positions in the result need not
            ' match row positions.
            If m_colNSCControls.Item(iNSC).DirtyNominatedSubContractor IsNot Nothing Then
                col.Add(m_colNSCControls.Item(iNSC).DirtyNominatedSubContractor)
            End If

        Next

        GetCollectionOfDirtySubContractors = col

    End Function

    Public Sub RefreshNSCs(ByVal colNSCs As Collection)
        Dim iNSC As Integer
        Dim i_Total As Integer

        i_Total = m_colNSCControls.Count()

        For iNSC = 1 To i_Total

            ' Items are paired with the rows by position, starting at 1, so colNSCs needs at least
            ' as many items as there are rows.
            m_colNSCControls.Item(iNSC).DirtyNominatedSubContractor = colNSCs.Item(iNSC)

        Next

    End Sub

    Private Sub ApplyChangesToDOM()
        Dim iNSC As Integer

        Try

            ' The count is read once before removing, because each RemoveNominatedSubContract call
            ' drops one entry and the DOM count shrinks as the loop runs. The loop therefore
            ' empties the contract of all nominated sub-contracts before any are written back.
            Dim iMax As Integer = m_objContract.GetNominatedSubContractCount() - 1

            For index As Integer = 0 To iMax

                m_objContract.RemoveNominatedSubContract()  ' added 13 Sep 06 to fix null value in NSC editor file
            Next

            ' This check comes after the clearing loop, so a contract without NSC support is saved
            ' with no nominated sub-contracts at all.
            If Not DoesContractSupportNSCs(m_objContract) Then
                Return
            End If

            ' Rows are written back in collection order. A row whose ApplyChangesToDOM returns
            ' True, or that it refused but that has its NSC name, has its NominatedSubContract
            ' appended to the contract, so only a row with no NSC name is dropped.
            For iNSC = 1 To m_colNSCControls.Count

                'Update reference
                If m_colNSCControls.Item(iNSC).ApplyChangesToDOM(m_colNSCControls.Item(iNSC).NomSubContractRef) = True Or m_colNSCControls.Item(iNSC).DirtyNominatedSubContractor IsNot Nothing Then
                    ' If true, this NSC is kept so add it to the DOM
                    m_objContract.AddNominatedSubContract(m_colNSCControls.Item(iNSC).NominatedSubContract)
                End If

            Next

        Catch objException As Exception

            Call ShowExceptionMessageBox(objException)

        End Try

    End Sub

    '--------------------------------------------------------------------------------
    ' Return unique NSCID e.g. c001, c002
    '--------------------------------------------------------------------------------
    Private Function GetUniqueNSCID() As String
        Dim strNSCID As String
        Dim strNSCRef As String = ""
        Dim strPrefix As String = ""
        Dim iDigits, iTotal, iIDNum, iCount As Integer

        Try

            '--------------------------------------------------------------------------------
            ' Loop through all existing NSCs and find the highest number
            '--------------------------------------------------------------------------------
            iIDNum = 0

            ' The new number is one more than the highest three-digit suffix among the current
            ' rows. For example, suffixes 001 and 007 give 008, and no rows at all give 001. A
            ' suffix that is no number is skipped.
            iTotal = m_colNSCControls.Count
            ' Iterate to find highest id number
            For iCount = 1 To iTotal

                strNSCRef = m_colNSCControls.Item(iCount).NomSubContractRef()

                ' A reference shorter than three characters, or whose last three are no number, plays
                ' no part in finding the highest number.
                If strNSCRef.Length < 3 OrElse Not IsNumeric(strNSCRef.Substring(strNSCRef.Length - 3, 3)) Then Continue For

                ' Jobs converted from Pro 2 using the PDB get sub-contractor IDs truncated to maximus 10 digits to
                ' remove possible duplicates, e.g. ABC123456789 and ABC123456789B both end up as ABC1234568, realising
                ' a duplicate. - need the LAST part for this to work in badly identified subs here too!
                If m_objContract.GetIsConvertedJob().Value Then

                    ' For converted jobs, references of five characters or fewer play no part in
                    ' finding the highest number.
                    If strNSCRef.Length > 5 Then

                        If iIDNum < CInt(strNSCRef.Substring(strNSCRef.Length - 3, 3)) Then

                            iIDNum = CInt(strNSCRef.Substring(strNSCRef.Length - 3, 3))

                        End If

                    End If

                Else

                    If iIDNum < CInt(strNSCRef.Substring(strNSCRef.Length - 3, 3)) Then

                        iIDNum = CInt(strNSCRef.Substring(strNSCRef.Length - 3, 3))

                    End If
                End If

            Next iCount

            ' Increment id number
            iIDNum += 1

            '--------------------------------------------------------------------------------
            '  Make a number string like "999" (the number in the ID)
            '--------------------------------------------------------------------------------
            iDigits = 3 - CStr(iIDNum).Length

            For iCount = 1 To iDigits

                strPrefix = "0" & strPrefix

            Next iCount

            '--------------------------------------------------------------------------------
            ' Append id num to the prefix the prefix with the incremented id num
            '--------------------------------------------------------------------------------
            strNSCID = STR_NSC_PREFIX & strPrefix & CStr(iIDNum)

            Return strNSCID

        Catch objException As Exception

            Call ShowExceptionMessageBox(objException)
            Return Nothing

        End Try

    End Function

    '--------------------------------------------------------------------------------
    ' Combine events
    '--------------------------------------------------------------------------------
    Private Sub AddAllHandlers(ByVal ucNSC As ucNomSubContract)

        AddHandler ucNSC.Dirty, AddressOf MakeDirty
        AddHandler ucNSC.RemoveMe, AddressOf RemoveNSCControl
        AddHandler ucNSC.ContractorChanged, AddressOf RaiseSubContractorsChangedEvent

    End Sub

    Private Function CreateNewNSC() As NSCType
        Dim objNSC As New NSCType
        Dim strID As String = GetUniqueNSCID()

        If strID Is Nothing Then
            Return Nothing
        End If

        objNSC.AddReference(New Altova.Types.SchemaString(strID))

        Return objNSC

    End Function

    '--------------------------------------------------------------------------------
    ' Add ucNSC to the bottom of pnlNSCControls and resize the panels.
    '--------------------------------------------------------------------------------
    Private Sub AddNSCControl(ByVal ucNSC As ucNomSubContract)
        Dim vAdd As Integer

        vAdd = pnlNSCControls.Controls.Count()
        pnlNSCControls.Controls.Add(ucNSC)

        ucNSC.Left = 0

        ' Rows are stacked by their index times the row height, which assumes every
        ' ucNomSubContract is the same height. For example, the third of three rows 100 high sits
        ' at Top 200, the panel becomes 300 high and pnlMain becomes 364. The extra 64 matches the
        ' height of pnlTop.
        ucNSC.Top = (vAdd) * (ucNSC.Height)
        vAdd = pnlNSCControls.Controls.Count()
        pnlNSCControls.Height = (vAdd) * (ucNSC.Height)
        pnlNSCControls.Width = ucNSC.Width
        pnlMain.Height = ((vAdd) * (ucNSC.Height)) + 64

        ' - added for autoscroll to work
        RaiseEvent pnlMainHeightChange(pnlMain.Height)

    End Sub

    '--------------------------------------------------------------------------------
    ' Remove and destroy an ucNSC
    '--------------------------------------------------------------------------------
    Private Sub RemoveNSCControl(ByVal ucNSC As ucNomSubContract)
        Dim iNSC As Integer
        Dim i_Total As Integer
        Dim controlcount As Integer

        i_Total = m_colNSCControls.Count

        For iNSC = 1 To i_Total

            ' Rows are matched by reference. Exit For is needed because the collection is 1-based
            ' and shrinks on Remove, so later indexes would shift or run past the end.
            If m_colNSCControls.Item(iNSC) Is ucNSC Then

                m_colNSCControls.Remove(iNSC)
                RemoveHandler ucNSC.Dirty, AddressOf MakeDirty
                RemoveHandler ucNSC.RemoveMe, AddressOf RemoveNSCControl
                RemoveHandler ucNSC.ContractorChanged, AddressOf RaiseSubContractorsChangedEvent
                Exit For

            End If

        Next

        '--------------------------------------------------------------------------------
        ' PopulateNSCPanel 'removes and destroys the ucNSC from pnlMain - not required. Destruction
        ' does, however, cause difficulty with referencing the protected form level enumerator when 
        ' altering referenced control or titles, so PopulateNSCPanel is called as below
        '--------------------------------------------------------------------------------
        Call PopulateNSCPanel()
        ' The change event follows the rebuild, so listeners see the list with the row already
        ' removed.
        Call RaiseSubContractorsChangedEvent()

        '--------------------------------------------------------------------------------
        ' Resize the pnlMain control based on the new number of controls
        '--------------------------------------------------------------------------------
        controlcount = pnlNSCControls.Controls.Count
        MakeDirty()
        ' The removed control's Height stands in for the row height here, which again relies on
        ' all rows being the same height.
        pnlMain.Height = (controlcount * (ucNSC.Height)) + 64

        ' - added for autoscroll to work
        RaiseEvent pnlMainHeightChange(pnlMain.Height)

        ' Disposed once the row's own event handling has returned
        Me.BeginInvoke(New MethodInvoker(AddressOf ucNSC.Dispose))

    End Sub

    '--------------------------------------------------------------------------------
    ' Clear out pnlNSCControls and repopulate from m_colNSCControls collection.
    '--------------------------------------------------------------------------------
    Private Sub PopulateNSCPanel()
        Dim iNSC As Integer
        Dim i_Total As Integer

        pnlNSCControls.SuspendLayout()

        ' Controls.Clear only detaches the rows and does not dispose them. The same instances from
        ' m_colNSCControls are added back, which keeps their handlers and state.
        pnlNSCControls.Controls.Clear()

        i_Total = m_colNSCControls.Count

        For iNSC = 1 To i_Total

            m_colNSCControls.Item(iNSC).suspendlayout()
            AddNSCControl(m_colNSCControls.Item(iNSC))
            m_colNSCControls.Item(iNSC).resumelayout()

        Next

        pnlNSCControls.ResumeLayout()

    End Sub

    '--------------------------------------------------------------------------------
    ' NSC specific construction tasks - 
    '--------------------------------------------------------------------------------
    Private Sub InitializeCustom(ByVal ps As ProjectStore, ByVal objContract As ContractType, ByVal objCP As ColourPalette)
        Dim iMax As Integer
        Dim ucNSC As ucNomSubContract

        '--------------------------------------------------------------------------------
        ' Note any passed top level objects
        '--------------------------------------------------------------------------------
        m_objContract = objContract
        m_objProjectStore = ps
        m_objCP = objCP

        '--------------------------------------------------------------------------------
        ' Set application references to local NSC object
        '--------------------------------------------------------------------------------
        m_colNSCControls = New Collection

        ' iMax is -1 when the contract has no nominated sub-contracts. The radio buttons below
        ' depend on this value.
        iMax = m_objContract.GetNominatedSubContractCount() - 1

        For index As Integer = 0 To iMax

            ucNSC = New ucNomSubContract(m_objProjectStore, m_objContract, m_objContract.GetNominatedSubContractAt(index), m_objCP, m_blnIsDemoOrArchive, "")

            '--------------------------------------------------------------------------------
            ' Combine events
            '--------------------------------------------------------------------------------
            Call AddAllHandlers(ucNSC)

            '--------------------------------------------------------------------------------
            ' Add NSC to the collection
            '--------------------------------------------------------------------------------
            m_colNSCControls.Add(ucNSC)

        Next

        '--------------------------------------------------------------------------------
        ' Populate the Form with the Controls - then set the radio buttons.
        ' NOTE: RADIO BUTTON SETTING EVENT CHANGE HANDLER IS CODE BEHIND IN THIS FORM...
        '       - SEE General MTX in frmEdtiorActiveNSC
        '--------------------------------------------------------------------------------
        Call PopulateNSCPanel()

        ' The radios are set only after the panel is filled. Setting Checked fires
        ' radUseNSCsOrNot_CheckedChanged, which sets cmdAddNSC.Issued.
        If iMax = -1 Then

            radNoNSC.Checked = True

        Else

            radYesNSC.Checked = True

        End If

        Call loadTheme(m_objCP)

        ' This runs last so that its lock on cmdAddNSC is not overwritten by the radio handler
        ' firing above.
        Call DoGreyOuts()

    End Sub

    Private Sub DoGreyOuts()

        If m_objContract IsNot Nothing Then

            If (m_objContract.HasDraftForms = True) Then
                Dim i_DraftFormCount As Integer = m_objContract.GetDraftForms.getDOMNode.ChildNodes.Count
            End If

            If m_objContract.HasIssuedForms Then

                Dim i_IssuedFormCount As Integer = m_objContract.GetIssuedForms.getDOMNode.ChildNodes.Count

                ' Once any form has been issued, every row is locked. The add button is blocked
                ' only when there is also a final certificate.
                If i_IssuedFormCount > 0 Then

                    For i As Integer = 1 To m_colNSCControls.Count
                        m_colNSCControls.Item(i).Lock()
                    Next

                    If m_objContract.GetIssuedForms.GetFinalCertificateCount > 0 Then
                        cmdAddNSC.Issued = True
                    End If

                End If

            End If

        End If

    End Sub

    Public Sub loadTheme(Optional ByVal objCP As ColourPalette = Nothing)

        ' With no palette given, a default ColourPalette is used and also kept for later calls.
        If objCP Is Nothing Then
            objCP = New ColourPalette
        End If

        m_objCP = objCP

        pnlMain.BackColor = objCP.CAF_Gray2
        pnlToolBar.BackColor = objCP.CAF_Dark
        pnlTop.BackColor = objCP.CAF_Gray1
        cmdAddNSC.BackColor = objCP.CAF_Gray1

        ' The rows exist only after InitializeCustom has filled this collection, so it can be
        ' Nothing on earlier calls.
        If m_colNSCControls IsNot Nothing Then

            For i As Integer = 1 To m_colNSCControls.Count()

                m_colNSCControls.Item(i).LoadTheme(m_objCP)

            Next

        End If

    End Sub

    Private Sub MakeDirty()
        RaiseEvent Dirty()
    End Sub

End Class
