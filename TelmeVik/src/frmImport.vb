Option Compare Text
Option Explicit On 

Imports CAFgenConsts.modPublicValues
Imports SynoNia.ColourPalette
Imports CAFgenData

''' <summary>
''' Dialog that lists the jobs and companies held in the old database at g_strImportLocation and
''' imports them into the ProjectStore given to the constructor. Each list or import opens its own
''' connection to the old database and drops it again when finished.
''' </summary>
Public Class frmImport
    Inherits System.Windows.Forms.Form

#Region " Class Variables "
    ''' <summary>
    ''' Set by the Cancel button and read only at the top of each loop pass, so the job or company
    ''' already in progress always finishes before the user is asked to stop. Cleared when an
    ''' import starts and when the user answers No.
    ''' </summary>
    Private m_bCancelImport As Boolean = False 'Caters to user cancelling an import
    Private m_objProjectStore As CAFProjectStore.ProjectStore 'The ProjectStore object reference
    Private m_objNewCAFTabDBConnection As clsDatabaseConnection 'Connection to our ProjectStore
    ''' <summary>
    ''' Replaced with a new object by every OpenOldCAFgenDB call. Callers disconnect it and set it
    ''' to Nothing when they finish, but only when the open succeeded.
    ''' </summary>
    Private m_objOldCAFTabDBConnection As clsDatabaseConnection 'connection to CAFTab.mdb
    Private m_myColourPalette As SynoNia.ColourPalette  'used for colour theme
#End Region

#Region " Events "
    ''' <summary>
    ''' Raised only after a converted job is checked in with state Saved. projectType is 2 for a
    ''' demo job, 1 for an archived job and 0 otherwise.
    ''' </summary>
    Public Event RefreshBuilder(ByVal projectID As String, ByVal projectType As Integer)
    ''' <summary>
    ''' Raised for each company in an imported job whose old ID is not yet in the global list, so
    ''' the handler can add it.
    ''' </summary>
    <CLSCompliant(False)> Public Event AddCompanyToGlobalList(ByVal objCompany As CaltaDor.ContactType)
#End Region

#Region " Public Procedures "
    Public Sub New(ByVal ps As CAFProjectStore.ProjectStore)
        MyBase.New()
        InitializeComponent()
        ' Used for duplicate checks, GlobalIssuer and check-in. The progress panel stays hidden
        ' until an import starts.
        m_objProjectStore = ps
        pnlProgress.Visible = False
    End Sub
#End Region

#Region " Private Procedures "
    Private Sub SetProgressInfoText(ByVal strInfoText As String)
        lblProgressInfo.Text = strInfoText
    End Sub

    Private Sub SetProgressBarValue(ByVal intValue As Integer)
        ' DoEvents lets the bar repaint and lets a Cancel click reach cmdCancel_Click while an
        ' import loop is running on the UI thread.
        UcProgressBar1.Value = intValue
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Imports every company in lvCompanies, not just the selected ones. Duplicates are found by
    ''' old database ID, not by name. OK on the duplicate prompt skips that company only, while
    ''' Cancel ends the loop and no further companies are imported.
    ''' </summary>
    Private Sub DoImportContacts()
        Dim ocDomType As CaltaDor.CaltaDorType
        Dim objOldContact As CAFgenData.modConvert.OldDBCompanyListing
        Dim objCurrentContact As CAFgenData.modConvert.OldDBCompanyListing
        Dim blnOKtoConvertCurrentContact As Boolean
        Dim strGlobalID As String
        Dim objCandidate As CaltaDor.ContactType
        Dim objConvertedCompany As CaltaDor.ContactType
        Dim strTxt As String
        Dim i As Integer
        Dim intRowCount As Integer

        'Display progress panel only if we can do something
        If lvCompanies.Items.Count <> 0 Then
            pnlProgress.Visible = True
            Me.Cursor = Cursors.WaitCursor
            pnlProgress.Cursor = Cursors.Default
        End If

        If OpenOldCAFgenDB() Then
            ' Last index. An empty list gives -1, so the loop does not run and the completion
            ' message still shows.
            intRowCount = lvCompanies.Items.Count - 1
            m_bCancelImport = False

            For i = 0 To intRowCount
                If m_bCancelImport Then
                    'ask if they really want to stop
                    If MessageBox.Show("Stop import?", Me.ProductName, _
                                MessageBoxButtons.YesNo, _
                                MessageBoxIcon.Question) = DialogResult.Yes Then
                        m_bCancelImport = True
                        Exit For
                    Else
                        m_bCancelImport = False
                    End If
                End If

                objCurrentContact = CType(lvCompanies.Items(i).Tag, CAFgenData.modConvert.OldDBCompanyListing)
                strTxt = objCurrentContact.CompanyName
                SetProgressInfoText("Importing " & strTxt)
                ' Percent done, counting the current item. With 3 companies: CInt(33.33) = 33,
                ' CInt(66.67) = 67, then 100.
                SetProgressBarValue(CInt((100 / (intRowCount + 1)) * (i + 1)))

                objOldContact = CType(lvCompanies.Items(i).Tag, CAFgenData.modConvert.OldDBCompanyListing)

                'Now convert current contact
                ocDomType = CAFgenData.modConvert.ImportOldContactToDom(m_objOldCAFTabDBConnection, CType(lvCompanies.Items(i).Tag, CAFgenData.modConvert.OldDBCompanyListing))

                ' No company means the old record could not be converted. The user is warned and
                ' the loop moves on to the next one.
                If ocDomType.HasCompany Then
                    blnOKtoConvertCurrentContact = True

                    'is this company already imported?
                    strGlobalID = ocDomType.GetCompany.GetOldCAFgenID.ToString
                    objCandidate = m_objProjectStore.DoesCompanyExistInGlobal(strGlobalID)

                    If Not objCandidate Is Nothing Then
                        Select Case MessageBox.Show(CAFgenConsts.modPublicValues.ProductName & " detects that a company with the name '" & ocDomType.GetCompany.GetCompanyName.ToString & "' has already been converted from CAFgen.", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel)
                            Case DialogResult.OK
                                blnOKtoConvertCurrentContact = False
                            Case DialogResult.Cancel
                                'get the hell outta here!
                                Exit For
                        End Select
                    End If

                    If blnOKtoConvertCurrentContact Then

                        ' What gets stored is the result of SetCompanyVCardDetails, not the raw
                        ' converted company.
                        objConvertedCompany = CAFgenData.modDatabase.SetCompanyVCardDetails(m_objNewCAFTabDBConnection, ocDomType.GetCompany)
                        m_objProjectStore.UpdateCompany(objConvertedCompany, False)
                    End If
                Else
                    MessageBox.Show("Your existing CAFgen data for " & objOldContact.CompanyName & " could not be exported from the old database.", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If     'end if CAFgenData.modConvert.ImportOldDBToDOM 

            Next

            m_objOldCAFTabDBConnection.Disconnect()
            m_objOldCAFTabDBConnection = Nothing

            ' After any run that reached the database, Close returns OK instead of the designer's
            ' Cancel.
            cmdClose.DialogResult = DialogResult.OK

            If m_bCancelImport Then
                MessageBox.Show("Import cancelled.", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Import complete.", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If     'end if we connected OK to the OLD database

        'refresh GUI
        pnlProgress.Visible = False
        Me.Cursor = Cursors.Default
        'close progress panel
    End Sub

    ''' <summary>
    ''' Method iterates through each 'major' contact (employer, contractor, nsc) and checks a company with 
    ''' the same $OldCAFgenID exists in the converted company list. If so, the $OldDBCompanyListing 
    ''' item is replaced with the imported user data contained in the converted company list.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AddConvertedJobCompaniesToGlobalList(ByVal objCaltaDor As CaltaDor.CaltaDorType)
        Dim i, intCount As Integer
        Dim objEmployer, objContractor, objNSC, objCandidate, objTeamMember As CaltaDor.ContactType
        Dim strGlobalID As String

        'check employer
        If objCaltaDor.GetProject.GetContract.GetContractConditions.HasEmployer Then
            objEmployer = objCaltaDor.GetProject.GetContract.GetContractConditions.GetEmployer
            strGlobalID = objEmployer.GetOldCAFgenID.ToString
            objCandidate = m_objProjectStore.DoesCompanyExistInGlobal(strGlobalID)

            ' A match means the company was converted before. The job's own copy is swapped for
            ' the global one so the job refers to the existing company rather than a duplicate.
            If Not objCandidate Is Nothing Then
                'this is a company converted from IRC - we've already detected it
                objCaltaDor.GetProject.GetContract.GetContractConditions.RemoveEmployer()
                objCaltaDor.GetProject.GetContract.GetContractConditions.AddEmployer(objCandidate)


            Else
                'Lets add this new converted company to the global list
                RaiseEvent AddCompanyToGlobalList(objEmployer)

            End If


        End If

        'check contractor
        If objCaltaDor.GetProject.GetContract.GetContractConditions.HasContractor Then
            objContractor = objCaltaDor.GetProject.GetContract.GetContractConditions.GetContractor
            strGlobalID = objContractor.GetOldCAFgenID.ToString
            objCandidate = m_objProjectStore.DoesCompanyExistInGlobal(strGlobalID)

            If Not objCandidate Is Nothing Then
                'this is a company converted from IRC - we've already detected it
                objCaltaDor.GetProject.GetContract.GetContractConditions.RemoveContractor()
                objCaltaDor.GetProject.GetContract.GetContractConditions.AddContractor(objCandidate)


            Else
                'Lets add this new converted company to the global list
                RaiseEvent AddCompanyToGlobalList(objContractor)
            End If


        End If

        'check nominated sub contractors
        If objCaltaDor.GetProject.GetContract.HasNominatedSubContract Then
            ' Last index. Nominated subcontracts without a subcontractor are passed over.
            intCount = objCaltaDor.GetProject.GetContract.GetNominatedSubContractCount - 1

            For i = 0 To intCount
                'Is this NSC listed as a nominated sub contractor for work?
                If objCaltaDor.GetProject.GetContract.GetNominatedSubContractAt(i).HasNominatedSubContractor Then
                    objNSC = objCaltaDor.GetProject.GetContract.GetNominatedSubContractAt(i).GetNominatedSubContractor
                    strGlobalID = objNSC.GetOldCAFgenID.ToString
                    objCandidate = m_objProjectStore.DoesCompanyExistInGlobal(strGlobalID)

                    If Not objCandidate Is Nothing Then
                        'this is a company converted from IRC - we've already detected it
                        objCaltaDor.GetProject.GetContract.GetNominatedSubContractAt(i).RemoveNominatedSubContractor()
                        objCaltaDor.GetProject.GetContract.GetNominatedSubContractAt(i).AddNominatedSubContractor(objCandidate)


                    Else
                        'Lets add this new converted company to the global list
                        RaiseEvent AddCompanyToGlobalList(objNSC)
                    End If
                End If
            Next
        End If

        'check team members - we only want to set up the globals list for companies here
        If objCaltaDor.GetProject.GetContract.HasJobTeam Then
            intCount = objCaltaDor.GetProject.GetContract.GetJobTeam.GetTeamMemberCount - 1

            For i = 0 To intCount
                objTeamMember = objCaltaDor.GetProject.GetContract.GetJobTeam.GetTeamMemberAt(i)

                ' Team members without an old ID are left as they are and never raised as new
                ' companies.
                If objTeamMember.HasOldCAFgenID Then
                    strGlobalID = objTeamMember.GetOldCAFgenID.ToString
                    objCandidate = m_objProjectStore.DoesCompanyExistInGlobal(strGlobalID)

                    If Not objCandidate Is Nothing Then
                        'this is a company converted from IRC - we've already detected it
                        objCaltaDor.GetProject.GetContract.GetJobTeam.RemoveTeamMemberAt(i)
                        objCaltaDor.GetProject.GetContract.GetJobTeam.InsertTeamMemberAt(objCandidate, i)

                    Else
                        'Lets add this new converted company to the global list
                        RaiseEvent AddCompanyToGlobalList(objTeamMember)
                    End If
                End If

            Next


        End If


    End Sub

    Private Sub SetupJobsPanel()
        lblJobsBlurb.Text = "This tool allows you to import your existing CAFgen jobs into the new " & CAFgenConsts.modPublicValues.ProductName & _
        " data store." & vbCrLf & vbCrLf & "Select a job from this database which you wish to import, then click 'Import'."
        ' pnlJobs and pnlCompanies sit at the same location, so BringToFront decides which one
        ' shows. The white label marks the active tab.
        pnlJobs.BringToFront()
        lblJobs.BackColor = Color.White
        lblCompanies.BackColor = GlobalPallette.CAF_Light

    End Sub

    Private Sub SetupContactsPanel()
        lblContactsBlurb.Text = "This tool allows you to import your existing CAFgen companies into the new " & CAFgenConsts.modPublicValues.ProductName & _
        " data store." & vbCrLf & "It is recommended that you convert your companies before you convert any jobs." & vbCrLf & vbCrLf & "Click the 'Import all companies' button below to begin the process."
        pnlCompanies.BringToFront()
        lblJobs.BackColor = GlobalPallette.CAF_Light
        lblCompanies.BackColor = Color.White

    End Sub

    ''' <summary>
    ''' Method displays the amend fields dialog to complete the form of contract fields that either have incorrect
    ''' lengths or have never been entered in CAFgen
    ''' </summary>
    ''' <param name="objContract"></param>
    ''' <remarks></remarks>
    Private Sub ShowAmendFieldsDialog(ByVal objContract As CaltaDor.ContractType)

        Dim d As DialogResult
        Dim dlgAmend As New frmAmendFields(objContract)

        ' The result is read, but OK and any other result carry on the same way.
        d = dlgAmend.ShowDialog()

        If d = DialogResult.OK Then
        End If

    End Sub

    Private Sub PopulateJobList()
        Dim blnIsRelease As Boolean
        Dim objJobList As Collection
        Dim objTmp As CAFgenData.modConvert.OldDBJobListing
        Dim lvLI As ListViewItem
        Dim intCount As Integer

        blnIsRelease = CAFgenConsts.modPublicValues.IsRelease

        lvPickJobs.Items.Clear()

        ' With no location the list stays cleared, and no connection or error message is
        ' attempted.
        If modPublicValues.g_strImportLocation = "" Then
            Exit Sub
        End If

        If OpenOldCAFgenDB() Then


            ' Sorted by title (txSortByTitle), although the first column shows the reference.
            objJobList = CAFgenData.modConvert.GetOldJobListing(m_objOldCAFTabDBConnection)

            'Sort collection items alphabetically by calling their corresponding data in array
            SortOldJobsByAlpha(objJobList)

            ' Collection indexes start at 1.
            For intCount = 1 To objJobList.Count
                objTmp = CType(objJobList(intCount), CAFgenData.modConvert.OldDBJobListing)

                lvLI = lvPickJobs.Items.Add(objTmp.Reference)
                lvLI.SubItems.Add(objTmp.Title)
                lvLI.Tag = objTmp

            Next

            lvPickJobs.Refresh()
            'refresh the control on the screen

            m_objOldCAFTabDBConnection.Disconnect()
            m_objOldCAFTabDBConnection = Nothing

        End If     'end if we connected OK to the OLD database
    End Sub

    Private Sub PopulateContactList()
        Dim objJobList As Collection
        Dim objTmp As CAFgenData.modConvert.OldDBCompanyListing
        Dim lvLI As ListViewItem
        Dim intCount As Integer

        lvCompanies.Items.Clear()

        If modPublicValues.g_strImportLocation = "" Then
            Exit Sub
        End If

        If OpenOldCAFgenDB() Then

            objJobList = CAFgenData.modConvert.GetOldContactsListing(m_objOldCAFTabDBConnection)

            'Sort collection items alphabetically by calling their corresponding data in array
            SortOldContactsByAlpha(objJobList)

            For intCount = 1 To objJobList.Count
                objTmp = CType(objJobList(intCount), CAFgenData.modConvert.OldDBCompanyListing)

                lvLI = lvCompanies.Items.Add(objTmp.CompanyName)
                lvLI.Tag = objTmp
            Next

            lvCompanies.Refresh()
            'refresh the control on the screen

            m_objOldCAFTabDBConnection.Disconnect()
            m_objOldCAFTabDBConnection = Nothing

        End If     'end if we connected OK to the OLD database
    End Sub

    ''' <summary>
    ''' Any failure in the sort is swallowed. colTemp is only assigned as the last step, so on
    ''' failure the list keeps the order the old database returned.
    ''' </summary>
    Private Sub SortOldContactsByAlpha(ByRef colTemp As Collection)
        Try

            Dim valueArray As Object = CAFgenConsts.modPublicValues.CollectionToArray(colTemp)
            Dim arrayComparer As CAFgenConsts.clsComparer

            ' Contacts use the txSortException mode, while jobs use txSortByTitle.
            arrayComparer = New CAFgenConsts.clsComparer(CAFgenConsts.modPublicValues.SortType.ImportContactTitleAlpha)

            ' sort using arrayComparer object
            Array.Sort(CType(valueArray, Array), arrayComparer)

            'transfer $valueArray array back into our temp collection
            colTemp = CAFgenConsts.modPublicValues.ArrayToCollection(colTemp, CType(valueArray, Array))


        Catch ex As Exception
            'shhh
        End Try
    End Sub

    Private Sub SortOldJobsByAlpha(ByRef colTemp As Collection)
        Try

            Dim valueArray As Object = CAFgenConsts.modPublicValues.CollectionToArray(colTemp)
            Dim arrayComparer As CAFgenConsts.clsComparer

            arrayComparer = New CAFgenConsts.clsComparer(CAFgenConsts.modPublicValues.SortType.ImportJobTitleAlpha)

            ' sort using arrayComparer object
            Array.Sort(CType(valueArray, Array), arrayComparer)

            'transfer $valueArray array back into our temp collection
            colTemp = CAFgenConsts.modPublicValues.ArrayToCollection(colTemp, CType(valueArray, Array))


        Catch ex As Exception
            'shhh
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when the connection reports itself open. A closed connection shows a
    ''' message naming txtSource.Text, which holds the same path as g_strImportLocation after load
    ''' or browse. An exception returns False with no message.
    ''' </summary>
    Private Function OpenOldCAFgenDB() As Boolean
        Dim strConnectionString As String

        Try

            ' The Jet 4.0 OLE DB provider reads .mdb files and is only available to 32-bit
            ' processes.
            strConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
                                    modPublicValues.g_strImportLocation & _
                                    ";Jet OLEDB:Database Password=;Persist Security Info=True;"

            m_objOldCAFTabDBConnection = New clsDatabaseConnection
            m_objOldCAFTabDBConnection.ConnectionString = strConnectionString


            m_objOldCAFTabDBConnection.Connect()

            If m_objOldCAFTabDBConnection.ConnectionState <> CAFgenData.clsDatabaseConnection.dbConnectionState.dbConnectionOpen Then
                MessageBox.Show("Could not open database at: '" & txtSource.Text & "'. Please ensure this database is not in use.", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub loadTheme()
        'setup the theme colours
        pnlMain.BackColor = GlobalPallette.CAF_Gray1
        pnlJobs.BackColor = Color.White
        pnlCompanies.BackColor = Color.White
        UcProgressBar1.ProgressBarColor = GlobalPallette.CAF_Dark
        cmdChooseSource.BackColor = GlobalPallette.CAF_Light
        cmdImportAllContacts.BackColor = GlobalPallette.CAF_Light
        cmdImportSelectedJobs.BackColor = GlobalPallette.CAF_Light
        cmdCancel.BackColor = GlobalPallette.CAF_Light
        cmdClose.BackColor = GlobalPallette.CAF_Light
        lblJobsBlurb.BackColor = Color.White
        lblContactsBlurb.BackColor = Color.White
    End Sub

#End Region

#Region " Control Event Handlers "
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Only raises the flag. The import loop asks for confirmation before it stops.
        m_bCancelImport = True
    End Sub

    Private Sub pnlProgress_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlProgress.MouseEnter
        ' Keeps the normal pointer over the progress panel while the form shows the wait cursor,
        ' so Cancel still looks clickable.
        pnlProgress.Cursor = Cursors.Default
    End Sub
    Private Sub frmConvert_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor

        txtSource.Text = modPublicValues.g_strImportLocation

        loadTheme()

        ' Both lists are filled on load. The companies tab is shown first, and job import stays
        ' disabled until a job is selected.
        PopulateJobList()
        PopulateContactList()
        cmdImportSelectedJobs.Enabled = False
        cmdImportAllContacts.Enabled = True
        SetupContactsPanel()

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdChooseSource_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdChooseSource.Click
        Dim s As String
        s = txtSource.Text

        ' Only a confirmed browse changes the path. It is stored globally, so later opens here and
        ' DoImportJobs called from elsewhere use it.
        If CAFgenData.modDatabase.BrowseToOldDatasource(s) Then
            txtSource.Text = s

            modPublicValues.g_strImportLocation = s

            PopulateJobList()
            PopulateContactList()
        End If
    End Sub

    Private Sub cmdImport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdImportSelectedJobs.Click
        DoImportJobs()
    End Sub

    ''' <summary>
    ''' Method launches the import procedure with the values set for $g_strImportLocation
    ''' </summary>
    ''' <remarks>This procedure is also called from frmMain</remarks>
    Public Sub DoImportJobs()

        Dim blnOKtoConvertCurrentJob As Boolean
        Dim objOldJob As CAFgenData.modConvert.OldDBJobListing
        Dim objCurrentJob As CAFgenData.modConvert.OldDBJobListing
        Dim objCaltaDor As CaltaDor.CaltaDorType = Nothing
        Dim strTxt As String
        Dim strCAFDirectory As String
        Dim i As Integer
        Dim intRowCount As Integer
        ' Holds the projectType value for RefreshBuilder, a ProjectStore.JobType.
        Dim intProjectType As Integer

        'Display progress panel only if we can do something
        If lvPickJobs.SelectedItems.Count <> 0 Then
            pnlProgress.Visible = True
            Me.Cursor = Cursors.WaitCursor
            pnlProgress.Cursor = Cursors.Default
        End If

        If OpenOldCAFgenDB() Then
            intRowCount = lvPickJobs.SelectedItems.Count - 1
            m_bCancelImport = False

            For i = 0 To intRowCount
                If m_bCancelImport Then
                    'ask if they really want to stop
                    If MessageBox.Show("Stop import?", Me.ProductName, _
                                MessageBoxButtons.YesNo, _
                                MessageBoxIcon.Question) = DialogResult.Yes Then
                        m_bCancelImport = True
                        Exit For
                    Else
                        m_bCancelImport = False
                    End If
                End If

                objCurrentJob = CType(lvPickJobs.SelectedItems(i).Tag, CAFgenData.modConvert.OldDBJobListing)
                strTxt = objCurrentJob.Title
                SetProgressInfoText("Importing " & strTxt)
                SetProgressBarValue(CInt((100 / (intRowCount + 1)) * (i + 1)))

                objOldJob = CType(lvPickJobs.SelectedItems(i).Tag, CAFgenData.modConvert.OldDBJobListing)

                'Now convert current job
                objCaltaDor = Nothing

                Try
                    ' The last argument is set by ImportOldJobToDOM. When it comes back False, the
                    ' job is reported as having an invalid contract form.
                    objCaltaDor = CAFgenData.modConvert.ImportOldJobToDOM(m_objOldCAFTabDBConnection, m_objProjectStore, CType(lvPickJobs.SelectedItems(i).Tag, CAFgenData.modConvert.OldDBJobListing), blnOKtoConvertCurrentJob)

                Catch ex As Exception
                    ShowExceptionMessageBox(ex)
                End Try

                ' False goes to the invalid contract form message. True with no DOM goes to the
                ' could-not-export message.
                If blnOKtoConvertCurrentJob Then
                    If Not objCaltaDor Is Nothing Then
                        'add our custom xml elements
                        objCaltaDor.GetProject.GetContract.AddIsConvertedJob(New Altova.Types.SchemaBoolean(True))
                        objCaltaDor.GetProject.GetContract.AddIsJobInProgress(New Altova.Types.SchemaBoolean(False))
                        objCaltaDor.GetProject.GetContract.AddIsArchivedJob(New Altova.Types.SchemaBoolean(False))
                        ' The output path is built from the contract reference through
                        ' GetUniqueOutputPath.
                        objCaltaDor.GetProject.AddOutputDirectory(New Altova.Types.SchemaString(GetUniqueOutputPath(objCaltaDor.GetProject.GetContract.GetReference.ToString)))

                        'create an output directory for this job
                        strCAFDirectory = IO.Path.Combine(objCaltaDor.GetProject.GetOutputDirectory.ToString, STR_DIRECTORY_CAF)

                        ' CreateDirectory also creates the job's output directory above
                        ' STR_DIRECTORY_CAF when that is missing.
                        If Not IO.Directory.Exists(strCAFDirectory) Then
                            IO.Directory.CreateDirectory(strCAFDirectory)
                        End If

                        objCaltaDor.GetProject.GetContract.AddLastEdited(New Altova.Types.SchemaDateTime(Now.ToLongTimeString))

                        'convert global issuer stuff to issuer (just old date)
                        CheckIfIssuerExist(objCaltaDor)

                        ' The amend dialog is shown only for supported forms that have at least
                        ' one issued form and no final certificate.
                        If IsSupportedContractForm(objCaltaDor.GetProject.GetContract.GetContractForm.GetFormOfContractType.ToString) Then
                            'Several fields on CAFgen Tab forms need to be amended before we can import them into
                            'the data store as minimum lengths and character restrictions have been revised in the 
                            'form amendments for SFA and MFX 1st November 06

                            'First validate fields against minimum lengths.
                            If objCaltaDor.GetProject.GetContract.HasIssuedForms Then
                                ' HasIssuedForms can be true while the element holds no child
                                ' forms, so the child nodes are counted as well.
                                If objCaltaDor.GetProject.GetContract.GetIssuedForms.getDOMNode.ChildNodes.Count > 0 Then
                                    If Not objCaltaDor.GetProject.GetContract.GetIssuedForms.HasFinalCertificate Then
                                        ShowAmendFieldsDialog(objCaltaDor.GetProject.GetContract)
                                    End If
                                End If
                            End If
                        End If

                        'Import new job only if new job is valid

                        Try
                            Dim pType As CaltaDor.ProjectType = objCaltaDor.GetProject
                            ' Must run before check-in so that the saved project refers to the
                            ' global companies instead of fresh copies.
                            AddConvertedJobCompaniesToGlobalList(objCaltaDor)

                            ' The demo flag takes precedence over the archived flag.
                            If pType.GetContract.GetIsDemoJob.Value Then
                                intProjectType = CAFProjectStore.ProjectStore.JobType.Demo
                            Else
                                If pType.GetContract.GetIsArchivedJob.Value Then
                                    intProjectType = CAFProjectStore.ProjectStore.JobType.Archive
                                Else
                                    intProjectType = CAFProjectStore.ProjectStore.JobType.Normal
                                End If
                            End If

                            ' Any state other than Saved is not reported to the user and raises no
                            ' event.
                            If Me.m_objProjectStore.CheckInProject(pType, False, True, Nothing) = CAFProjectStore.ProjectStore.SaveProjectState.Success Then RaiseEvent RefreshBuilder(pType.GetProjectID.ToString, intProjectType)

                        Catch ex As Exception
                            ShowExceptionMessageBox(ex)
                        End Try

                    Else
                        MessageBox.Show("Your existing CAFgen data for " & objOldJob.Title & " could not be exported from the old database.", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                Else
                    'can't import this CAFgen project - form is out of range
                    MessageBox.Show("The job " & objOldJob.Title & " has an invalid Contract Form." & "To use this job in " & CAFgenConsts.modPublicValues.ProductName & ", you must edit the relevant details in CAFgen, then re-import.", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If     'end if CAFgenData.modConvert.ImportOldDBToDOM 

            Next

            m_objOldCAFTabDBConnection.Disconnect()
            m_objOldCAFTabDBConnection = Nothing

            ' Set the same way as after a company import.
            cmdClose.DialogResult = DialogResult.OK

            If m_bCancelImport Then
                MessageBox.Show("Import cancelled.", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

            Else
                MessageBox.Show("Import complete.", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If     'end if we connected OK to the OLD database
        'refresh GUI
        pnlProgress.Hide()
        Me.Cursor = Cursors.Default
        'close progress panel
    End Sub

    Private Sub cmdImportAllContacts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdImportAllContacts.Click
        DoImportContacts()
    End Sub

    Private Sub lvPickJobs_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvPickJobs.SelectedIndexChanged
        If lvPickJobs.SelectedItems.Count > 0 Then
            cmdImportSelectedJobs.Enabled = True
        Else
            cmdImportSelectedJobs.Enabled = False
        End If
    End Sub

    Private Sub lblCompanies_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCompanies.Click
        SetupContactsPanel()
    End Sub

    Private Sub lblJobs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblJobs.Click
        SetupJobsPanel()
    End Sub

    Private Sub pnlCompanies_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlCompanies.Paint
        CreateTabEffect(pnlCompanies, lblCompanies)
    End Sub

    Private Sub pnlJobs_paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlJobs.Paint
        CreateTabEffect(pnlJobs, lblJobs)
    End Sub

    ''' <summary>
    ''' Adds the store's GlobalIssuer to the team when no member has the issuer role. A job with no
    ''' team at all gets no issuer.
    ''' </summary>
    Private Sub CheckIfIssuerExist(ByVal objCaltaDor As CaltaDor.CaltaDorType)
        Dim c As Integer
        Dim intCount As Integer
        Dim objContract As CaltaDor.ContractType
        Dim strTxt As String
        Dim blnHasCurrentIssuer As Boolean

        objContract = objCaltaDor.GetProject.GetContract

        'Add issuer as a team member, if required
        If objContract.HasJobTeam Then
            intCount = objContract.GetJobTeam.GetTeamMemberCount() - 1

            For c = 0 To intCount
                strTxt = objContract.GetJobTeam.GetTeamMemberAt(c).GetCompanyRole.ToString

                ' Option Compare Text makes this match case-insensitive.
                If strTxt = STR_ROLENAME_ISSUER Then
                    blnHasCurrentIssuer = True
                End If
            Next

            If blnHasCurrentIssuer = False Then
                'add global issuer to the team. We've moved to 1 contract issuer per job now
                objContract.GetJobTeam.AddTeamMember(m_objProjectStore.GlobalIssuer)
            End If
        End If
    End Sub

    Private Sub lnkAddressHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddressHelp.LinkClicked
        ShowHelp(Me, "CAhelp_toolsImport.htm")
    End Sub
#End Region

End Class
