' Backs the job-details editor form with properties that expose the job's contract type, revision
' and status flags, and with setup routines that load a project's contract into the form's panels
' and controls. InitializeCustom takes the project store and project, fills each panel, and only
' then sets m_bPopulated. That flag gates the Dirty event, so control changes made while loading
' or rebinding are not reported as edits. Later callers push employer, contractor, issuer-role and
' output-location changes back into the form through the public Refresh and Set methods.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports CaltaDor
Imports CAFProjectStore
Imports CAFgenConsts
Imports CAFgenConsts.modPublicValues
Imports SynoNia
Imports VistaStyle

Partial Public Class frmEditorJobDetails
    Inherits System.Windows.Forms.Form

        <CLSCompliant(False)> Public Event Save As SaveEventHandler

        ''' <summary>
        ''' Assigned in InitializeCustom; WithEvents lets Handles clauses elsewhere in the class
        ''' bind to the store's events.
        ''' </summary>
        Private WithEvents m_objProjectStore As CAFProjectStore.ProjectStore


        <CLSCompliant(False)> Public ReadOnly Property Contract() As ContractType
            Get
                Return m_objContract
            End Get
        End Property
        Public ReadOnly Property IsReadOnly() As Boolean
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property CanHaveNSC() As Boolean
            Get
                Return m_bCanHaveNSC
            End Get
        End Property

        Public ReadOnly Property CanHaveSectional() As Boolean
            Get
                Return m_bCanHaveSectional
            End Get
        End Property

        Public ReadOnly Property JobTitle() As String
            Get
                Return txtWorksShortDesc.Text.Trim
            End Get
        End Property

        Public ReadOnly Property JobType() As String
            Get
                Return _JobType
            End Get
        End Property

        Public Property SelectedFullContractType() As String
            Get
                Return mstrFullContractType
            End Get
            Set(ByVal value As String)
                mstrFullContractType = value
            End Set
        End Property
        ''' <summary>
        ''' Replace removes every occurrence of each suffix, so "DB 16" gives "DB" and "DB 05" gives
        ''' "DB".
        ''' </summary>
        Public ReadOnly Property SelectedShortenedContractType() As String
            Get
                Return mstrFullContractType.Replace(" 05", "").Replace(" 16", "")
            End Get
        End Property

        ''' <summary>
        ''' Contains is an ordinal substring test that Option Compare Text does not affect, so "05"
        ''' anywhere in the type string counts.
        ''' </summary>
        Public ReadOnly Property Is05Contract() As Boolean
            Get
                Return mstrFullContractType.Contains("05")
            End Get
        End Property


        Public ReadOnly Property Is16Contract() As Boolean
            Get
                Return mstrFullContractType.Contains("16")
            End Get
        End Property


        Public Property SelectedContractRevision() As String
            Get
                Dim strResult As String = String.Empty
                ' ToString on a Nothing SelectedValue throws, and the fallback below catches that
                ' case.
                Try
                    strResult = cboContractRevision.SelectedValue.ToString
                Catch ex As Exception
                    strResult = "2009"  'Do this because the form might not be fully populated (but I know this value exists)
                End Try
                Return strResult
            End Get
            Set(ByVal value As String)
                ' A null or empty revision is coerced to "2009", the key that the combo displays
                ' as "2005".
                If String.IsNullOrEmpty(value) Then
                    value = "2009"
                End If
                cboContractRevision.SelectedValue = value
            End Set
        End Property

        ''' <summary>
        ''' Builds a key-to-display map where key "2009" is shown as "2005". If exactly one revision
        ''' is available, the list is padded to all three in the order 2016, 2011, 2009. For
        ''' example, {"2011"} goes to Case Else and yields 2016, 2011, 2009/2005. If several are
        ''' available, each key is added once. The dictionary's Add throws on a repeated key.
        ''' </summary>
        Private Sub PopulateContractRevisions(ByVal AvailableContractRevisions As Dictionary(Of String, ContractFormType))
            'Check the contract conditions - better only have one! 
            Dim bSavePopulate As Boolean = (m_bPopulated)
            ' Clearing the flag means handlers that test m_bPopulated, such as MakeDirty, ignore
            ' the rebinding. The saved value is restored at the end rather than forced to True, so
            ' a call made before InitializeCustom finishes leaves the form unpopulated.
            m_bPopulated = False
            Dim objSelectedItems As New Dictionary(Of String, String)

            'SelectedValueChanged triggers events so need to stop them being fired or it causes a problem. don't remove this
            cboContractRevision.DataSource = Nothing    'don't want the UI to update until we finished changing the GUI
            ' Items.Clear throws while a DataSource is set, so the unbinding above must come
            ' first.
            cboContractRevision.Items.Clear()

            For Each kvp As KeyValuePair(Of String, ContractFormType) In AvailableContractRevisions
                Select Case kvp.Key
                    Case "2009"
                        If AvailableContractRevisions.Count = 1 Then
                            objSelectedItems.Add("2016", "2016")
                            objSelectedItems.Add("2011", "2011")
                            objSelectedItems.Add("2009", "2005")
                        Else
                            objSelectedItems.Add("2009", "2005")
                        End If

                    Case "2016"
                        If AvailableContractRevisions.Count = 1 Then
                            objSelectedItems.Add(kvp.Key, kvp.Key)
                            objSelectedItems.Add("2011", "2011")
                            objSelectedItems.Add("2009", "2005")
                        Else
                            objSelectedItems.Add(kvp.Key, kvp.Key)
                        End If
                    Case Else
                        If AvailableContractRevisions.Count = 1 Then
                            objSelectedItems.Add("2016", "2016")
                            objSelectedItems.Add(kvp.Key, kvp.Key)
                            objSelectedItems.Add("2009", "2005")
                        Else
                            objSelectedItems.Add(kvp.Key, kvp.Key)
                        End If
                End Select
            Next kvp

            'Now populate the control
            cboContractRevision.DataSource = New BindingSource(objSelectedItems, Nothing)     'don't mess with the order of these two lines because first will fire an updating event on the control added to the form
            cboContractRevision.DisplayMember = "Value"
            cboContractRevision.ValueMember = "Key"

            m_bPopulated = bSavePopulate
        End Sub

        ''' <summary>
        ''' The order matters. The panels are filled while m_bPopulated is still False, so their
        ''' TextChanged events do not raise Dirty. The flag is then set before SetCurrency and
        ''' DoGreyOuts run, and MakeDirtyForSure at the end raises Dirty exactly once.
        ''' </summary>
        Private Sub InitializeCustom(ByVal objPS As ProjectStore, ByVal objProject As ProjectType)
            m_objProjectStore = objPS
            m_objProject = objProject
            m_objContract = objProject.GetContract

            ' The window caption is the company name from the contract's works section.
            Me.Text = m_objContract.GetWorks.GetCompanyName.ToString

            m_objCP = ColourPalette.GlobalPallette

            Call PopulateJobDetailsPanel()
            Call PopulateWorksPanel()
            Call PopulateContractConditionsPanel()
            Call PopulateCurrentStatusPanel()

            ' The job-in-progress form is created only when the contract's flag is set.
            If m_objContract.GetIsJobInProgress.Value Then
                Call CreateJobInProgressForm()
            End If

            m_bPopulated = True

            Call SetCurrency()
            DoGreyOuts(False)

            ' An empty contract reference marks the job as new, and its base path comes from the
            ' project's output directory if one exists.
            If m_objContract.GetReference.ToString = "" Then
                Me.IsNew = True
                If m_objProject.HasOutputDirectory Then
                    m_strBlankPath = m_objProject.GetOutputDirectory.ToString
                End If
            End If

            ' Gives the save button initial focus.
            cmdSave.Select()
            cmdSave.Focus()

            Me.DockPadding.All = 0

            Me.Dock = DockStyle.Fill
            'Dock the window to the parent (as here above) to get the box central
            Me.StartPosition = FormStartPosition.CenterScreen

            loadTheme(m_objCP)

            ' The flag is True by now, so this always raises Dirty, marking a freshly opened job
            ' as changed.
            MakeDirtyForSure()
        End Sub

        Public Property IsNew() As Boolean
            Get
                Return m_bWeAreNew
            End Get
            Set(ByVal value As Boolean)
                m_bWeAreNew = value
            End Set
        End Property


        Public Property IsDummyJob() As Boolean
            Get
                Return _IsDummyJob
            End Get
            Set(ByVal value As Boolean)
                _IsDummyJob = value
            End Set
        End Property

        Public Property IsArchivedJob() As Boolean
            Get
                Return _IsArchivedJob
            End Get
            Set(ByVal value As Boolean)
                _IsArchivedJob = value
            End Set
        End Property


        Public Property IsConvertedJob() As Boolean
            Get
                Return _IsConvertedJob
            End Get
            Set(ByVal value As Boolean)
                _IsConvertedJob = value
            End Set
        End Property

        Public Property IsJobInProgress() As Boolean
            Get
                Return _IsJobInProgress
            End Get
            Set(ByVal value As Boolean)
                _IsJobInProgress = value
            End Set
        End Property

        ''' <summary>
        ''' Wired to edits on the job's text fields, combos and radio buttons. The m_bPopulated
        ''' check keeps programmatic loading from reporting changes.
        ''' </summary>
        Private Sub MakeDirty() Handles cboPickDamagesPeriod.SelectedValueChanged, cboPickDefectsPeriod.SelectedValueChanged,
            rdbPeriodic.CheckedChanged, rdbStaged.CheckedChanged, txtAdvancePayment.TextChanged, txtContractSum.TextChanged,
            txtDefectsPeriod.TextChanged, txtFullRetention.TextChanged, txtHalfRetention.TextChanged, txtOther.TextChanged,
            txtPeriodFinalPayment.TextChanged, txtRateofDamages.TextChanged, txtVATRate.TextChanged, txtWorksAddr1.TextChanged,
            txtWorksAddr2.TextChanged, txtWorksAddr3.TextChanged, txtWorksAddr4.TextChanged, txtWorksDesc.TextChanged,
            txtWorksPostCode.TextChanged, txtWorksShortDesc.TextChanged, txtWorksAddr5.TextChanged, txtEmail.TextChanged
            If m_bPopulated = True Then
                RaiseEvent Dirty()
            End If
        End Sub

        ''' <summary>
        ''' Same gate as MakeDirty but tied to no control event, so it is called explicitly where a
        ''' change must be signalled.
        ''' </summary>
        Private Sub MakeDirtyForSure()
            If m_bPopulated = True Then
                RaiseEvent Dirty()
            End If
        End Sub

        Public Sub ShowCloseButton()
            ' Scrolls the close button into view before selecting it, since the form may be
            ' scrolled.
            Me.ScrollControlIntoView(cmdClose)
            cmdClose.Select()
        End Sub

        Private Sub RaiseEandCChangedEvent(ByVal colEmployerAndContractor As Collection)
            RaiseEvent JobTeamChangedEvent(colEmployerAndContractor)
        End Sub

        ''' <summary>
        ''' The collection is keyed by role-name constants. The picker's SelectedValue gets the
        ''' contact's global ID string, and Tag keeps the contact object itself. Any exception is
        ''' swallowed, so a failure part-way can leave one picker updated and the other not.
        ''' </summary>
        Public Sub RefreshEmployerandContractor(ByVal colEandC As Collection)
            Try
                If Not colEandC Is Nothing Then
                    If colEandC.Contains(STR_ROLENAME_EMPLOYER) Then
                        cmdPickEmployer.SelectedValue = TryCast(colEandC.Item(STR_ROLENAME_EMPLOYER), ContactType).GetGlobalID.ToString
                        cmdPickEmployer.Tag = colEandC.Item(STR_ROLENAME_EMPLOYER)
                    End If
                    If colEandC.Contains(STR_ROLENAME_CONTRACTOR) Then
                        cmdPickContractor.SelectedValue = TryCast(colEandC.Item(STR_ROLENAME_CONTRACTOR), ContactType).GetGlobalID.ToString
                        cmdPickContractor.Tag = colEandC.Item(STR_ROLENAME_CONTRACTOR)
                    End If
                End If
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Runs only for "DB 05" and "DB 16", compared case-insensitively under Option Compare
        ''' Text. When the stored role already equals the argument it returns early, so neither the
        ''' team reset nor FilterCAF fires. Otherwise the existing role is removed before the new
        ''' one is added, leaving a single role. The DB job team is then rebuilt and FilterCAF is
        ''' raised with the full type and current revision.
        ''' </summary>
        Public Sub RefreshIssuerRole(ByRef vstrIssuerRole As String)
            'This Sub is used in the DB contracts to enable the issuer role to be set 
            'as either Employer or Contractor - ie as Adjudicator  

            If SelectedFullContractType = "DB 05" Or SelectedFullContractType = "DB 16" Then
                If m_objContract.GetIssuer.HasIssuerRole AndAlso m_objContract.GetIssuer.GetIssuerRole.ToString = vstrIssuerRole Then Exit Sub
                If m_objContract.GetIssuer.HasIssuerRole Then m_objContract.GetIssuer.RemoveIssuerRole()
                m_objContract.GetIssuer.AddIssuerRole(New Altova.Types.SchemaString(vstrIssuerRole))

                Call SetDB05JobTeam()
                RaiseEvent FilterCAF(SelectedFullContractType, SelectedContractRevision)
            End If
        End Sub

        ''' <summary>
        ''' Keeps the base folder for later use and shows it joined with the sanitised job
        ''' reference. For example, base "Jobs" and reference "J1" give "Jobs\J1".
        ''' </summary>
        Public Sub SetProjectOutputLocation(ByVal strlocation As String)
            m_strBlankPath = strlocation
            Me.txtOutputLocation.Text = System.IO.Path.Combine(m_strBlankPath, ReplaceIllegalFileName(Me.txtJobRef.Text))
        End Sub

        ''' <summary>
        ''' An empty source leaves the picker untouched. A parseable date sets the value and shows a
        ''' two-digit day, full month name and four-digit year. Otherwise the value falls back to
        ''' today and the single-space format makes the picker appear blank, so a blank picker can
        ''' still hold today's value.
        ''' </summary>
        Private Sub PopulateDate(ByRef dpTarget As DateTimePicker, ByRef strSource As String)
            If Not strSource = "" Then
                With dpTarget
                    If IsDate(strSource) Then

                        Dim dtTemp As DateTime = Convert.ToDateTime(strSource)
                        .Value = dtTemp
                        .CustomFormat = "dd MMMM yyyy"
                    Else
                        .Value = Today
                        .CustomFormat = " "
                    End If
                End With
            End If
        End Sub

    End Class
