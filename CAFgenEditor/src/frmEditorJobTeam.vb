' Edits the job team of one contract. A fixed issuer control sits above a panel of team member
' rows, one each for the employer, the contractor, each nominated subcontractor and each other
' non-critical role. The rows live in m_colTeamMemberControls, whose order is both the on-screen
' order and the save order. Every change to that list is followed by PopulateTMPanel, which
' rebuilds the panel, sets locks and resizes it. Row and issuer events are passed on to the host
' as Dirty, EditCompany and change events, and SaveForm writes the rows and then the issuer back
' into the contract's job team. Option Compare Text makes every = and <> string test here
' case-insensitive.
Option Compare Text

Imports CaltaDor
Imports SynoNia
Imports CAFgenConsts.modPublicValues
Imports CAFProjectStore

''' <summary>
''' Selects which company of the contract UpdateCompanyContact works on: the contract's issuer, or
''' the employer or contractor held in the contract conditions.
''' </summary>
Public Enum WhichContactObject
        Issuer
        Employer
        Contractor
    End Enum
Public Class frmEditorJobTeam

    ''' <summary>
    ''' Shared store handed in by the constructor and passed to every row built here; its
    ''' CompanyDetailsChanged event keeps the issuer's contact fields in step.
    ''' </summary>
    Private WithEvents m_ProjectStore As ProjectStore
    Private m_objCurrentPickControl As CAFgen_Button

    Private m_clsData As clsCAFgenData
    Private m_objContract As CaltaDor.ContractType
    ''' <summary>
    ''' Form-of-contract text read at start-up and overwritten by ContractTypeChanged.
    ''' </summary>
    Private m_strContractType As String

    ''' <summary>
    ''' One-based VB Collection of ucTeamMember rows. After InitializeCustom the first two entries
    ''' are the employer and contractor rows, and RefreshNSCs relies on that.
    ''' RefreshJobTeamIssuerEmployerAndContractor drops any row with the issuer role.
    ''' </summary>
    Private m_colTeamMemberControls As Collection
    ''' <summary>
    ''' Palette passed to the picker list and to each row's LoadTheme; it is replaced whenever
    ''' loadTheme runs.
    ''' </summary>
    Private m_objCP As ColourPalette


    Public Event Dirty()
    Public Event EditCompany(ByVal strID As String)
    Public Event SubContractorsChanged(ByVal colSubContractors As Collection)
    Public Event EandCChanged(ByVal colEandC As Collection)
    ''' <summary>
    ''' Raised once for each member written back in ApplyChangesToDOM, after that member's roles
    ''' have been reduced to its single job role.
    ''' </summary>
    <CLSCompliant(False)>
    Public Event AddJobRoleToCompany(ByVal objCompany As ContactType)
    Public Event OpenIssuerDetailsNow()
    Public Event IssuerChanged(ByVal strIssuer As String)
    ''' <summary>
    ''' Carries the new pnlMain height after each panel rebuild, for the host.
    ''' </summary>
    Public Event pnlMainHeightChange(ByVal x As Integer)
    Public Event AddNewRole()
    ''' <summary>
    ''' Passed to every ucTeamMember built here; it is set in the constructor before
    ''' InitializeCustom builds the first rows.
    ''' </summary>
    Private m_blnIsDemoOrArchive As Boolean

    Private Sub frmEditorJobTeam_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint

    End Sub

#Disable Warning IDE1006 ' Naming Styles
    Private Sub cmdClose_Click(sender As Object, e As EventArgs)
#Enable Warning IDE1006 ' Naming Styles
        Me.Close()
    End Sub

    ''' <summary>
    ''' Stores the demo/archive flag first because InitializeCustom creates rows that take it, then
    ''' builds the rows and the panel from the project's contract.
    ''' </summary>
    <CLSCompliant(False)>
    Public Sub New(ByVal ps As ProjectStore, ByVal project As ProjectType, blnIsDemoOrArchive As Boolean)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_blnIsDemoOrArchive = blnIsDemoOrArchive

        InitializeCustom(ps, project)
        RaiseEvent pnlMainHeightChange(pnlMain.Height)

    End Sub

    ''' <summary>
    ''' Adds a row for a role chosen outside this form. It creates a blank contact for that role,
    ''' wires the row's events and appends the row, so it lands at the end of both the panel and the
    ''' save order. It then rebuilds the panel, scrolls to the row and marks the editor dirty.
    ''' </summary>
    Public Sub AddTeamMemberFromMainMenu(ByVal strTeamMember As String)
        Dim objContact As ContactType = CreateNewTeamMember(strTeamMember)
        Dim objUcTM As New ucTeamMember(m_ProjectStore, objContact, m_blnIsDemoOrArchive, strTeamMember)
        AddAllHandlers(objUcTM)

        m_colTeamMemberControls.Add(objUcTM)
        PopulateTMPanel()
        ScrollControlIntoView(objUcTM)
        MakeDirty()
        objUcTM.UpdateToolTips(True)
    End Sub
#Disable Warning IDE1006 ' Naming Styles
    ''' <summary>
    ''' Opens the role picker under the Add Member button. cmdAddRole stays disabled while the
    ''' picker is open and is enabled again by pickerClosed or listItemPicked.
    ''' </summary>
    Private Sub cmdPickNewMember_ButtonClicked(sender As CAFgen_Button) Handles cmdPickNewMember.ButtonClicked
#Enable Warning IDE1006 ' Naming Styles
        m_objCurrentPickControl = cmdPickNewMember
        cmdAddRole.Enabled = False
        Dim objPicker As New ucPickerList(m_objCP, sender, ucPickerList.LType.ListPicker, True, Nothing, True)
        ' Only non-critical roles are offered, the same test InitializeCustom uses to choose which
        ' stored job team members get their own rows.
        objPicker.PopulatePickListWithNonCriticalRoles(m_ProjectStore)
        objPicker.ShowPickList(pnlMain.Parent, objPicker, sender, ucPickerList.ButtonAnchor.BottomLeft)
        AddHandler objPicker.ItemPicked, AddressOf listItemPicked
        AddHandler objPicker.Closed, AddressOf pickerClosed
    End Sub

    ''' <summary>
    ''' Nothing changes here; the new role is left to whatever handles AddNewRole.
    ''' </summary>
    Private Sub AddRole()
        RaiseEvent AddNewRole()
    End Sub

    ''' <summary>
    ''' Pairs with the disable in cmdPickNewMember_ButtonClicked.
    ''' </summary>
    Private Sub pickerClosed()
        cmdAddRole.Enabled = True
    End Sub

    ''' <summary>
    ''' Handles a pick. The chosen role is read from the button's Tag, the caption is set back to
    ''' Add Member, and a row for that role is appended in the same way as in
    ''' AddTeamMemberFromMainMenu.
    ''' </summary>
    Private Sub listItemPicked(sender As Object)
        If sender Is cmdPickNewMember Then
            ' sender is typed Object, so caption is resolved late bound at run time.
            sender.caption = "Add Member"
            Dim objTeamMember As ContactType = CreateNewTeamMember(cmdPickNewMember.Tag.Value.ToString)
            Dim objUcTM As New ucTeamMember(m_ProjectStore, objTeamMember, m_blnIsDemoOrArchive, cmdPickNewMember.Tag.Value.ToString)
            AddAllHandlers(objUcTM)

            m_colTeamMemberControls.Add(objUcTM)
            PopulateTMPanel()
            ScrollControlIntoView(objUcTM)
            MakeDirty()
            objUcTM.UpdateToolTips(True)
        End If

        cmdAddRole.Enabled = True
        MakeDirty()
        ' Keeps the Add Member panel directly below the rows even when no row was added.
        pnlAddMember.Location = New Point(0, pnlTeamMemberControls.Location.Y + pnlTeamMemberControls.Height)
    End Sub

    Private Sub frmEditorJobTeam_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' The host disposes the editor without closing it, so the shared project store is released here.
        m_ProjectStore = Nothing
    End Sub

    ''' <summary>
    ''' Any company change in the store, whatever its ID, re-syncs the issuer's contact fields from
    ''' the contact currently selected in the issuer control.
    ''' </summary>
    Private Sub m_ProjectStore_CompanyDetailsChanged(ByVal strCompanyID As String, ByVal company As ContactType) Handles m_ProjectStore.CompanyDetailsChanged
        UpdateCompanyContact(WhichContactObject.Issuer, UcIssuer1.GetSelectedContact)
    End Sub

    ''' <summary>
    ''' Copies one named contact's details up to the company's own contact fields. Name, title,
    ''' email and position are each removed first and added back only if the matched contact has
    ''' them, so a field missing on the contact ends up missing on the company. Example: for a
    ''' company with contacts A and B, strName B makes B's fields replace the old ones and returns
    ''' True. strName C clears all four fields and returns False.
    ''' </summary>
    Private Function UpdateCompanyContact(ByVal whichContactType As WhichContactObject, ByVal strName As String) As Boolean
        Try

            Dim blnFound As Boolean = False
            Dim i As Integer
            Dim objCompany As ContactType = Nothing

            If whichContactType = WhichContactObject.Issuer Then
                ' With no issuer on the contract, objCompany stays Nothing and the loop below
                ' throws. The message box is then shown and the function returns False.
                If m_objContract.HasIssuer Then objCompany = m_objContract.GetIssuer
            ElseIf whichContactType = WhichContactObject.Employer Then
                objCompany = m_objContract.GetContractConditions.GetEmployer
            ElseIf whichContactType = WhichContactObject.Contractor Then
                objCompany = m_objContract.GetContractConditions.GetContractor
            End If

            For i = 0 To objCompany.GetContactCount - 1
                ' The name match follows Option Compare Text, so case is ignored; only the first
                ' match is used.
                If objCompany.GetContactAt(i).GetContactName.ToString = strName Then
                    If objCompany.HasContactName Then objCompany.RemoveContactName()
                    If objCompany.GetContactAt(i).HasContactName Then objCompany.AddContactName(New Altova.Types.SchemaString(objCompany.GetContactAt(i).GetContactName.ToString))

                    If objCompany.HasContactTitle Then objCompany.RemoveContactTitle()
                    If objCompany.GetContactAt(i).HasContactTitle Then objCompany.AddContactTitle(New Altova.Types.SchemaString(objCompany.GetContactAt(i).GetContactTitle.ToString))

                    If objCompany.HasContactEmailAddress Then objCompany.RemoveContactEmailAddress()
                    If objCompany.GetContactAt(i).HasContactEmailAddress Then objCompany.AddContactEmailAddress(New Altova.Types.SchemaString(objCompany.GetContactAt(i).GetContactEmailAddress.ToString))

                    If objCompany.HasContactPosition Then objCompany.RemoveContactPosition()
                    If objCompany.GetContactAt(i).HasContactPosition Then objCompany.AddContactPosition(New Altova.Types.SchemaString(objCompany.GetContactAt(i).GetContactPosition.ToString))

                    blnFound = True
                    Exit For
                End If
            Next
            If Not blnFound Then
                With objCompany
                    .RemoveContactName()
                    .RemoveContactTitle()
                    .RemoveContactEmailAddress()
                    .RemoveContactPosition()
                    Return False
                End With
            Else
                Return True
            End If
        Catch ex As Exception
            ShowExceptionMessageBox(ex)
        End Try
    End Function

    Private Sub RaiseEditCompanyEvent(ByVal strID As String)
        RaiseEvent EditCompany(strID)
    End Sub

    ''' <summary>
    ''' Replaces every subcontractor row with new rows built from colNSCs. It needs at least two
    ''' rows already present, because entries 1 and 2 are copied without a count test. Example: rows
    ''' [Employer, Contractor, Sub X, Architect] and two NSCs give [Employer, Contractor, NSC1,
    ''' NSC2, Architect]. Nothing entries in colNSCs are skipped.
    ''' </summary>
    Public Sub RefreshNSCs(ByVal colNSCs As Collection)

        'NOTE:  The Qa Issuer and Designer have to be first and second in the collection.

        Dim i, j As Integer

        Dim objUcTM As ucTeamMember
        Dim colNewTMs As New Collection

        For i = 1 To 2
            colNewTMs.Add(m_colTeamMemberControls(i))
        Next i

        For i = 1 To colNSCs.Count
            If Not colNSCs(i) Is Nothing Then
                objUcTM = New ucTeamMember(m_ProjectStore, colNSCs(i), m_blnIsDemoOrArchive, STR_ROLENAME_SUBCONTRACTOR)
                AddAllHandlers(objUcTM)
                colNewTMs.Add(objUcTM)
            End If
        Next

        ' add back all the non NSC contractors
        For j = 3 To m_colTeamMemberControls.Count
            ' From the third row on, old subcontractor rows are dropped, and every other row keeps
            ' its relative order after the new subcontractor rows.
            If m_colTeamMemberControls(j).JobRole <> STR_ROLENAME_SUBCONTRACTOR Then
                colNewTMs.Add(m_colTeamMemberControls(j))
            End If
        Next

        ' The list is swapped in whole, so the rows built above appear only after the
        ' PopulateTMPanel call below.
        m_colTeamMemberControls = colNewTMs

        PopulateTMPanel()

    End Sub

    ''' <summary>
    ''' Takes a collection keyed by role name and rebuilds the list. Employer and contractor rows
    ''' are replaced by fresh rows for the supplied contacts, issuer-role rows are dropped, and all
    ''' other rows keep their place. On an empty list it first adds the employer and then the
    ''' contractor, which is how those two become entries 1 and 2.
    ''' </summary>
    Public Sub RefreshJobTeamIssuerEmployerAndContractor(ByVal colIssuerEmployerAndContractor As Collection)

        'NOTE:  The Qa Issuer and Designer have to be first and second in the collection.


        Dim i As Integer
        Dim objUcTM As ucTeamMember = Nothing
        Dim colNewTMs As New Collection
        Try

            ' Collection.Contains tests keys, so the issuer name is refreshed only when the caller
            ' keyed an entry with the issuer role name.
            If colIssuerEmployerAndContractor.Contains(STR_ROLENAME_ISSUER) Then
                UcIssuer1.RefreshIssuerName()
            End If
            If m_colTeamMemberControls.Count = 0 Then
                If colIssuerEmployerAndContractor.Contains(STR_ROLENAME_EMPLOYER) Then
                    objUcTM = New ucTeamMember(m_ProjectStore, colIssuerEmployerAndContractor(STR_ROLENAME_EMPLOYER), m_blnIsDemoOrArchive, STR_ROLENAME_EMPLOYER)
                    AddAllHandlers(objUcTM)
                    m_colTeamMemberControls.Add(objUcTM)
                End If

                If colIssuerEmployerAndContractor.Contains(STR_ROLENAME_CONTRACTOR) Then
                    objUcTM = New ucTeamMember(m_ProjectStore, colIssuerEmployerAndContractor(STR_ROLENAME_CONTRACTOR), m_blnIsDemoOrArchive, STR_ROLENAME_CONTRACTOR)
                    AddAllHandlers(objUcTM)
                    m_colTeamMemberControls.Add(objUcTM)
                End If
            End If

            For i = 1 To m_colTeamMemberControls.Count
                If m_colTeamMemberControls(i).JobRole = STR_ROLENAME_EMPLOYER Then
                    If colIssuerEmployerAndContractor.Contains(STR_ROLENAME_EMPLOYER) Then
                        objUcTM = New ucTeamMember(m_ProjectStore, colIssuerEmployerAndContractor(STR_ROLENAME_EMPLOYER), m_blnIsDemoOrArchive, STR_ROLENAME_EMPLOYER)
                        AddAllHandlers(objUcTM)
                        colNewTMs.Add(objUcTM)
                    Else
                        colNewTMs.Add(m_colTeamMemberControls(i))
                    End If
                ElseIf m_colTeamMemberControls(i).JobRole = STR_ROLENAME_CONTRACTOR Then
                    If colIssuerEmployerAndContractor.Contains(STR_ROLENAME_CONTRACTOR) Then
                        objUcTM = New ucTeamMember(m_ProjectStore, colIssuerEmployerAndContractor(STR_ROLENAME_CONTRACTOR), m_blnIsDemoOrArchive, STR_ROLENAME_CONTRACTOR)
                        AddAllHandlers(objUcTM)
                        colNewTMs.Add(objUcTM)
                    Else
                        colNewTMs.Add(m_colTeamMemberControls(i))
                    End If
                ElseIf m_colTeamMemberControls(i).JobRole <> STR_ROLENAME_ISSUER Then
                    colNewTMs.Add(m_colTeamMemberControls(i))
                End If
            Next
            m_colTeamMemberControls = colNewTMs

            PopulateTMPanel()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Always returns True; errors from the write are reported inside ApplyChangesToDOM and are not
    ''' passed back.
    ''' </summary>
    Public Function SaveForm() As Boolean
        Me.ApplyChangesToDOM()
        Return True
    End Function

    Private Sub RaiseSubContractorsChangedEvent()
        Dim colSubContractors As Collection = GetCollectionOfDirtySubContractors()
        RaiseEvent SubContractorsChanged(colSubContractors)
    End Sub

    Private Sub RaiseEandCChangedEvent()
        Dim colEandC As Collection = GetCollectionOfDirtyEandC()
        RaiseEvent EandCChanged(colEandC)
    End Sub

    ''' <summary>
    ''' Writes the editor back to the contract. It empties the job team, adds each row's contact in
    ''' list order, and appends the issuer last. A row is written only when it has a DirtyTeamMember
    ''' with a GlobalID. Each written contact has all its company roles replaced by the row's
    ''' JobRole, so it ends with exactly one role.
    ''' </summary>
    Private Sub ApplyChangesToDOM()

        Try

            Dim i, j As Integer
            Dim objContact As ContactType

            ' The upper bound is read once, so RemoveTeamMember runs once per existing member.
            ' Example: 3 members give 3 calls and an empty job team.
            For i = 1 To m_objContract.GetJobTeam.GetTeamMemberCount
                m_objContract.GetJobTeam.RemoveTeamMember()
            Next

            For i = 1 To m_colTeamMemberControls.Count
                m_colTeamMemberControls(i).ApplyChangesToDOM()
                objContact = m_colTeamMemberControls(i).DirtyTeamMember

                If Not objContact Is Nothing Then
                    If objContact.HasGlobalID Then
                        For j = 0 To objContact.GetCompanyRoleCount - 1
                            objContact.RemoveCompanyRole()
                        Next j

                        objContact.AddCompanyRole(New CaltaDor.Role(m_colTeamMemberControls(i).JobRole))

                        m_objContract.GetJobTeam.AddTeamMember(objContact)
                        RaiseEvent AddJobRoleToCompany(objContact)
                    End If
                End If
            Next

            ' The issuer control commits its own edits before its contact is appended, so the
            ' issuer ends up as the last member written.
            UcIssuer1.ApplyChangesToDOM()
            m_objContract.GetJobTeam.AddTeamMember(UcIssuer1.GetIssuer)

        Catch ex As Exception
            ' Wraps the error with the method name and shows it; the job team may be left partly
            ' rebuilt.
            ShowExceptionMessageBox(New Exception("Error in frmEditorJobTeam.ApplyChangesToDOM", ex))
        End Try

    End Sub

    ''' <summary>
    ''' Stacks a row below the existing ones, using the child count before the add as its slot.
    ''' Example: with two rows of height 40 already present, the new row gets Top 80 and the panel
    ''' height becomes 120. pnlAddMember then moves to just below the panel.
    ''' </summary>
    Public Sub AddTeamMemberControl(ByVal ucTM As ucTeamMember)
        Dim x As Integer = pnlTeamMemberControls.Controls.Count
        pnlTeamMemberControls.Controls.Add(ucTM)
        ucTM.Left = UcIssuer1.Left
        ucTM.Top = x * ucTM.Height
        x = pnlTeamMemberControls.Controls.Count
        pnlTeamMemberControls.Height = x * ucTM.Height
        pnlAddMember.Location = New Point(0, pnlTeamMemberControls.Location.Y + pnlTeamMemberControls.Height)
    End Sub

    ''' <summary>
    ''' Rebuilds the panel from the collection. For "DB 05" and "DB 16" the issuer-role row is
    ''' locked. Every other row is unlocked, and the locks set by DoGreyOuts are then applied
    ''' again.
    ''' </summary>
    Public Sub PopulateTMPanel()

        ' Rebuilds the panel from the list in order. Clear only detaches the controls, so the same
        ' row objects are added again and keep their state and handlers. On other forms of
        ' contract, issuer-role rows are neither locked nor unlocked here.
        pnlTeamMemberControls.SuspendLayout()
        pnlTeamMemberControls.Controls.Clear()

        Dim i As Integer

        For i = 1 To m_colTeamMemberControls.Count
            AddTeamMemberControl(m_colTeamMemberControls(i))

            ' These comparisons follow Option Compare Text, so "db 05" also matches.
            If m_colTeamMemberControls(i).JobRole = UcIssuer1.IssuerRole Then
                If m_objContract.GetContractForm.GetFormOfContractType.Value = "DB 05" Then
                    If m_colTeamMemberControls(i).JobRole = UcIssuer1.IssuerRole Then
                        m_colTeamMemberControls(i).Lock()
                    End If
                End If
                If m_objContract.GetContractForm.GetFormOfContractType.Value = "DB 16" Then
                    If m_colTeamMemberControls(i).JobRole = UcIssuer1.IssuerRole Then
                        m_colTeamMemberControls(i).Lock()
                    End If
                End If
            Else
                If Not m_colTeamMemberControls(i) Is Nothing Then
                    m_colTeamMemberControls(i).Unlock()
                End If

            End If
        Next

        ' Runs after the unlocks above, so the form-based locks are the ones left in force.
        DoGreyOuts()

        pnlTeamMemberControls.ResumeLayout()
        ' The height is recomputed at a fixed 40 per row, overriding the height
        ' AddTeamMemberControl set from the row height, and pnlMain adds a fixed 190. Example: 5
        ' rows give 200 and 390.
        pnlTeamMemberControls.Height = m_colTeamMemberControls.Count * 40
        pnlMain.Height = pnlTeamMemberControls.Height + 190

        RaiseEvent pnlMainHeightChange(pnlMain.Height)

    End Sub

    ''' <summary>
    ''' Each row must be wired exactly once; a second call attaches the handlers again, and each
    ''' event would then be handled twice.
    ''' </summary>
    Public Sub AddAllHandlers(ByVal ucTM As ucTeamMember)
        'Wire up the events for a ucTeamMember
        AddHandler ucTM.Dirty, AddressOf MakeDirty
        AddHandler ucTM.EditCompany, AddressOf RaiseEditCompanyEvent
        AddHandler ucTM.SubContractorChanged, AddressOf RaiseSubContractorsChangedEvent
        AddHandler ucTM.EandCChanged, AddressOf RaiseEandCChangedEvent
        AddHandler ucTM.RemoveMe, AddressOf DeleteTeamMember
    End Sub

    ''' <summary>
    ''' Builds the first row list in a fixed order. The employer and contractor come first, from the
    ''' contract conditions or as new blank contacts. Nominated subcontractors follow, then stored
    ''' job team members whose roles are not critical. Only after the rows exist does it apply the
    ''' theme, lay out the panel, fill the issuer control and apply locks.
    ''' </summary>
    Private Sub InitializeCustom(ByVal ps As ProjectStore, ByVal proj As ProjectType)

        Dim i As Integer

        Dim blnHasEmployer As Boolean = False
        Dim blnHasContractor As Boolean = False
        Dim objNewContact As ContactType

        m_ProjectStore = ps

        m_objContract = proj.GetContract()
        m_objCP = ColourPalette.GlobalPallette


        m_colTeamMemberControls = New Collection
        Dim colNSCs As New Collection

        m_clsData = New clsCAFgenData(proj.GetContract, ps, True)

        m_strContractType = m_objContract.GetContractForm.GetFormOfContractType.ToString

        Dim colIssuerDesignerEmployerContractor As New Collection

        'Create a new employer if employer is not there
        If m_objContract.HasContractConditions Then
            ' The employer and contractor are keyed by role name so that
            ' RefreshJobTeamIssuerEmployerAndContractor can find them with Contains.
            If m_objContract.GetContractConditions.HasEmployer Then
                colIssuerDesignerEmployerContractor.Add(m_objContract.GetContractConditions.GetEmployer, STR_ROLENAME_EMPLOYER)
                blnHasEmployer = True
            End If
        End If
        If Not blnHasEmployer Then
            objNewContact = CreateNewTeamMember(STR_ROLENAME_EMPLOYER)
            colIssuerDesignerEmployerContractor.Add(objNewContact, STR_ROLENAME_EMPLOYER)
        End If


        'Create a new contractor if contractor is not there
        If m_objContract.HasContractConditions Then
            If m_objContract.GetContractConditions.HasContractor Then
                colIssuerDesignerEmployerContractor.Add(m_objContract.GetContractConditions.GetContractor, STR_ROLENAME_CONTRACTOR)
                blnHasContractor = True
            End If
        End If
        If Not blnHasContractor Then
            objNewContact = CreateNewTeamMember(STR_ROLENAME_CONTRACTOR)
            colIssuerDesignerEmployerContractor.Add(objNewContact, STR_ROLENAME_CONTRACTOR)
        End If

        ' The list is still empty here, so this call adds the employer and contractor rows as
        ' entries 1 and 2, which RefreshNSCs needs.
        RefreshJobTeamIssuerEmployerAndContractor(colIssuerDesignerEmployerContractor)

        Dim colJobTeamNSCs As New Collection
        For i = 0 To m_objContract.GetNominatedSubContractCount - 1
            If m_objContract.GetNominatedSubContractAt(i).HasNominatedSubContractor Then
                colJobTeamNSCs.Add(m_objContract.GetNominatedSubContractAt(i).GetNominatedSubContractor)
            End If
        Next i

        ' Skipped when there are no nominated subcontractors, so RefreshNSCs is not called for a
        ' contract without them.
        If colJobTeamNSCs.Count > 0 Then
            RefreshNSCs(colJobTeamNSCs)
        End If

        If m_objContract.HasJobTeam Then
            For i = 0 To m_objContract.GetJobTeam.GetTeamMemberCount - 1
                With m_objContract.GetJobTeam
                    If Not IsRoleJobCritical(.GetTeamMemberAt(i).GetCompanyRole.ToString) Then
                        Dim objTeamMember As New ucTeamMember(ps, .GetTeamMemberAt(i), m_blnIsDemoOrArchive, Nothing)
                        AddAllHandlers(objTeamMember)
                        m_colTeamMemberControls.Add(objTeamMember)
                    End If
                End With
            Next
        End If

        ' Applies the theme to the rows before PopulateTMPanel lays them out; the rebuild replaces
        ' the pnlAddMember position set here.
        loadTheme(m_objCP)

        PopulateTMPanel()

        UcIssuer1.ProjectStore = m_ProjectStore

        If m_objContract.GetContractForm.GetFormOfContractType.Value = "DB 05" Then
            UcIssuer1.IsDesignAndBuild = True
        End If
        If m_objContract.GetContractForm.GetFormOfContractType.Value = "DB 16" Then
            UcIssuer1.IsDesignAndBuild = True
        End If

        Dim blnIssuerSet As Boolean
        blnIssuerSet = False
        ' When the contract has no job team the bound is -1, so the loop runs zero times and
        ' GetJobTeam is not called. The first member whose role reads Issuer, in any case, fills
        ' the issuer control.
        For j As Int16 = 0 To If(m_objContract.HasJobTeam, m_objContract.GetJobTeam.GetTeamMemberCount, 0) - 1

            If m_objContract.GetJobTeam.GetTeamMemberAt(j).GetCompanyRole.Value = "Issuer" Then
                UcIssuer1.PopulateIssuer(m_objContract.GetJobTeam.GetTeamMemberAt(j))
                blnIssuerSet = True
                Exit For
            End If
        Next

        ' With no stored issuer, the store's global issuer is shown instead.
        If Not blnIssuerSet Then
            If m_objContract.GetContractForm.GetFormOfContractType.Value = "DB 05" Then
                UcIssuer1.IsDesignAndBuild = True
            End If
            If m_objContract.GetContractForm.GetFormOfContractType.Value = "DB 16" Then
                UcIssuer1.IsDesignAndBuild = True
            End If
            UcIssuer1.PopulateIssuer(m_ProjectStore.GlobalIssuer)
        End If

        ' Applies the locks again now that the issuer control is filled; PopulateTMPanel above ran
        ' before it was.
        DoGreyOuts()

    End Sub

    Private Sub OpenIssuerDetails()
        RaiseEvent OpenIssuerDetailsNow()
    End Sub

    ''' <summary>
    ''' Locks rows once forms exist for the contract, and a forms element with no child nodes counts
    ''' as none. With draft forms present, and on DB 05 only, the issuer control is locked, as are
    ''' any job-critical rows with the issuer role. With issued forms present, the issuer control is
    ''' locked on DB 05, and every job-critical row is locked on any form of contract.
    ''' </summary>
    Private Sub DoGreyOuts()
        ' If form of contract = Design and build then lock issuer etc.

        If Not m_objContract Is Nothing Then
            Dim i As Integer

            If m_objContract.HasDraftForms Then
                If m_objContract.GetDraftForms.getDOMNode.ChildNodes.Count > 0 Then
                    If m_objContract.GetContractForm.GetFormOfContractType.Value = "DB 05" Then
                        UcIssuer1.Lock()
                        For i = 1 To m_colTeamMemberControls.Count
                            If IsRoleJobCritical(m_colTeamMemberControls(i).JobRole) Then
                                If m_colTeamMemberControls(i).JobRole = UcIssuer1.IssuerRole Then
                                    m_colTeamMemberControls(i).Lock()
                                End If

                            End If
                        Next
                    End If
                End If
            End If

            If m_objContract.HasIssuedForms Then
                If m_objContract.GetIssuedForms.getDOMNode.ChildNodes.Count > 0 Then
                    If m_objContract.GetContractForm.GetFormOfContractType.Value = "DB 05" Then
                        UcIssuer1.Lock()
                    End If
                    For i = 1 To m_colTeamMemberControls.Count
                        If IsRoleJobCritical(m_colTeamMemberControls(i).JobRole) Then
                            m_colTeamMemberControls(i).Lock()
                        End If
                    Next

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' A missing palette is replaced by a new default ColourPalette, which also becomes m_objCP.
    ''' The list test lets this run before the rows exist.
    ''' </summary>
    Public Sub loadTheme(Optional ByVal objCP As ColourPalette = Nothing)

        If objCP Is Nothing Then
            objCP = New ColourPalette
        End If

        m_objCP = objCP

        Dim i As Integer

        If m_colTeamMemberControls IsNot Nothing Then

            For i = 1 To m_colTeamMemberControls.Count
                m_colTeamMemberControls(i).LoadTheme(m_objCP)
            Next

        End If

        pnlAddMember.Location = New Point(0, pnlTeamMemberControls.Location.Y + pnlTeamMemberControls.Height)

    End Sub

    ''' <summary>
    ''' Row Dirty events and the issuer's Dirty event all end up here, so the host sees a single
    ''' Dirty event for the editor.
    ''' </summary>
    Public Sub MakeDirty()
        RaiseEvent Dirty()
    End Sub

    ''' <summary>
    ''' The DB test uses String.Contains, which is ordinal and case-sensitive, unlike the = tests
    ''' that Option Compare Text governs. So "db 05" would not set design-and-build here.
    ''' r_strContractType is only read.
    ''' </summary>
    Public Sub ContractTypeChanged(ByRef r_strContractType As String)
        If r_strContractType.Contains("DB") Then
            UcIssuer1.IsDesignAndBuild = True

            If m_objContract.HasIssuer AndAlso m_objContract.GetIssuer.HasIssuerRole Then
                m_objContract.GetIssuer.GetIssuerRole.Value.ToString()
            End If
        Else
            UcIssuer1.IsDesignAndBuild = False
        End If
        m_strContractType = r_strContractType
    End Sub

    ''' <summary>
    ''' Collects the dirty employer and contractor contacts keyed by role name. Keys must be unique,
    ''' so two dirty employer rows or two dirty contractor rows would make Add throw an
    ''' ArgumentException.
    ''' </summary>
    Private Function GetCollectionOfDirtyEandC() As Collection
        Dim colDirtyEandC As New Collection
        Dim i As Integer
        For i = 1 To m_colTeamMemberControls.Count
            If Not m_colTeamMemberControls(i).DirtyTeamMember Is Nothing Then
                If m_colTeamMemberControls(i).JobRole = STR_ROLENAME_EMPLOYER Then
                    colDirtyEandC.Add(m_colTeamMemberControls(i).DirtyTeamMember, STR_ROLENAME_EMPLOYER)
                ElseIf m_colTeamMemberControls(i).JobRole = STR_ROLENAME_CONTRACTOR Then
                    colDirtyEandC.Add(m_colTeamMemberControls(i).DirtyTeamMember, STR_ROLENAME_CONTRACTOR)
                End If
            End If
        Next
        Return colDirtyEandC
    End Function

    ''' <summary>
    ''' Collects dirty subcontractor contacts without keys and in row order, so any number are
    ''' allowed; rows with no DirtyTeamMember are left out.
    ''' </summary>
    Private Function GetCollectionOfDirtySubContractors() As Collection
        Dim colDirtySubContractors As New Collection
        Dim i As Integer
        For i = 1 To m_colTeamMemberControls.Count
            If Not m_colTeamMemberControls(i).DirtyTeamMember Is Nothing Then
                If m_colTeamMemberControls(i).JobRole = STR_ROLENAME_SUBCONTRACTOR Then
                    colDirtySubContractors.Add(m_colTeamMemberControls(i).DirtyTeamMember)
                End If
            End If
        Next
        Return colDirtySubContractors
    End Function

    ''' <summary>
    ''' Removes the first row whose id, as text, equals strID. When none matches, nothing changes
    ''' and no Dirty event is raised.
    ''' </summary>
    Private Sub DeleteTeamMember(ByVal strID As String)
        Dim i As Integer
        With m_colTeamMemberControls
            For i = 1 To .Count
                If CStr(m_colTeamMemberControls(i).id) = strID Then

                    Dim objRemoved As ucTeamMember = m_colTeamMemberControls(i)
                    ' The Exit Sub below is needed because the loop bound was read before the
                    ' removal; carrying on would index past the shortened list.
                    m_colTeamMemberControls.Remove(i)
                    PopulateTMPanel()
                    ' Dispose is queued on the message loop because this handler runs inside the
                    ' row's own RemoveMe event; the row is already off the panel.
                    Me.BeginInvoke(New Action(AddressOf objRemoved.Dispose))
                    MakeDirty()
                    Exit Sub
                End If
            Next
        End With
    End Sub

#Disable Warning IDE1006 ' Naming Styles
    Private Sub UcIssuer1_Dirty() Handles UcIssuer1.Dirty
#Enable Warning IDE1006 ' Naming Styles
        MakeDirty()
    End Sub

#Disable Warning IDE1006 ' Naming Styles
    ''' <summary>
    ''' The issuer role may have changed, so the panel is rebuilt to redo the issuer-role locks
    ''' before the host is told. On design-and-build contracts the employer and contractor set is
    ''' sent again too.
    ''' </summary>
    Private Sub UcIssuer1_IssuerChanged(ByVal strType As String) Handles UcIssuer1.IssuerChanged
#Enable Warning IDE1006 ' Naming Styles
        PopulateTMPanel()
        RaiseEvent IssuerChanged(strType)

        If UcIssuer1.IsDesignAndBuild Then
            RaiseEandCChangedEvent()
        End If
    End Sub

#Disable Warning IDE1006 ' Naming Styles
    Private Sub UcIssuer1_OpenIssuerDetails() Handles UcIssuer1.OpenIssuerDetails
#Enable Warning IDE1006 ' Naming Styles
        OpenIssuerDetails()
    End Sub

#Disable Warning IDE1006 ' Naming Styles
    Private Sub cmdAddRole_Click(sender As Object, e As EventArgs) Handles cmdAddRole.Click
#Enable Warning IDE1006 ' Naming Styles
        AddRole()
    End Sub

End Class
