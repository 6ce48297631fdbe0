' Edits one company record in a Windows form. On load it copies the company's name, email, notes,
' roles, postal and form addresses, and for an issuer its issuer settings, into controls, and
' loads the company's contacts into a DataTable bound to a grid. Saving through ApplyChangesToDOM
' writes the controls back into the same company object by removing and re-adding each element,
' rebuilds the contact list from the table, and then raises UpdateCompany. A dirty flag is set by
' control events only after Load has finished; it drives an asterisk on the caption and the save
' prompt when the form closes. Option Compare Text makes the = and <> string comparisons in this
' file case-insensitive.
Option Compare Text

Imports System.Xml
Imports CAFgenConsts.modPublicValues

Public Class frmEditorCompany

    ''' <summary>
    ''' Raised by AddRole just before the role list is rebuilt from the project store. Handlers run
    ''' synchronously, so any role forms they change are picked up by that rebuild.
    ''' </summary>
    Public Event ShowAddRole()

    ''' <summary>
    ''' Source of the role list: PopulateRoles reads its GetRoleForms table and uses the ID column
    ''' as each role name.
    ''' </summary>
    Private m_objProjectStore As CAFProjectStore.ProjectStore

    ''' <summary>
    ''' The company being edited. Load reads from it, SaveCompany and SaveCompanyContacts write back
    ''' into this same object, and UpdateCompany passes it out after a save.
    ''' </summary>
    Private m_objCompany As CaltaDor.ContactType
    Private m_dstCAFgenCompanyContacts As DataSet
    Private m_colSubItems As Collection

    ''' <summary>
    ''' Declared WithEvents so m_tblTable_ColumnChanging can give edited rows a GlobalID and mark
    ''' the form dirty. It stays Nothing when there is no company, and ApplyChangesToDOM and the
    ''' Resize handler both check for that.
    ''' </summary>
    Private WithEvents m_tblTable As DataTable
    Private m_objCP As SynoNia.ColourPalette

    ''' <summary>
    ''' True when the company is the report issuer. It shows the issuer controls on load and makes
    ''' SaveCompany write IsCA, the issuer role and the crest flag, which are otherwise left
    ''' untouched.
    ''' </summary>
    Private m_bIssuer As Boolean = False
    ''' <summary>
    ''' Set only at the end of Load, so the events that controls raise while the form is being
    ''' filled do not mark it dirty.
    ''' </summary>
    Private m_bLoaded As Boolean = False
    ''' <summary>
    ''' Read by DoClose to decide whether to ask about saving. MakeClean clears it after a save.
    ''' </summary>
    Private m_bDirty As Boolean = False
    ''' <summary>
    ''' Set by DoClose when the user answers Cancel; the Closing handler copies it into e.Cancel.
    ''' </summary>
    Private m_bCancelClose As Boolean = False

#Region "HelpVariables"
    '#####################################################################
    'To Display the Help Contents-
    '
    Public Enum CustomHelpType
        NewCompany
        EditCompany
    End Enum
    ''' <summary>
    ''' Chooses which help topic cmdHelp_Click opens.
    ''' </summary>
    Private m_helpType As CustomHelpType

#End Region

#Region "public Properties"

    <CLSCompliant(False)> _
    Public ReadOnly Property Company() As CaltaDor.ContactType
        Get
            Company = m_objCompany
        End Get
    End Property


    ' Properties for Help navigation
    Property HelpType() As CustomHelpType
        Get
            Return m_helpType
        End Get
        Set(ByVal Value As CustomHelpType)
            m_helpType = Value
        End Set
    End Property

#End Region


#Region "Events"
    ''' <summary>
    ''' Raised at the end of a successful ApplyChangesToDOM, carrying the updated company object.
    ''' </summary>
    <CLSCompliant(False)> _
    Public Event UpdateCompany(ByVal company As CaltaDor.ContactType)
#End Region

#Region "Constructor"
    ' company - CaltaDor.ContactType, a company for the form to
    ' operate on.
    ' bIssuer - This company is the issuer of this report.
    <CLSCompliant(False)> _
    Public Sub New(ByVal ps As CAFProjectStore.ProjectStore, ByVal company As CaltaDor.ContactType, ByVal bIssuer As Boolean, ByVal objCP As SynoNia.ColourPalette)

        ' Only stores the arguments here. The controls are filled from the company later, in the
        ' Load handler.
        Me.InitializeComponent()

        Me.m_objProjectStore = ps

        Me.m_objCompany = company
        Me.m_bIssuer = bIssuer
        Me.m_objCP = objCP

    End Sub
#End Region

#Region "Methods"

    ''' <summary>
    ''' Button colours come from the palette passed to the constructor; the form, grid background
    ''' and toolbar are set to white.
    ''' </summary>
    Private Sub LoadTheme()
        Me.BackColor = Color.White
        dgdContacts.BackgroundColor = Color.White
        cmdSave.BackColor = m_objCP.ButtonColour
        cmdSaveClose.BackColor = m_objCP.ButtonColour
        cmdClose.BackColor = m_objCP.ButtonColour
        cmdHelp.BackColor = m_objCP.ButtonColour
        pnlToolbar.BackColor = Color.White
    End Sub


    Private Sub listItemPicked(ByVal sender As Object)
        MakeDirty()
    End Sub

    ''' <summary>
    ''' Fills the two issuer combo boxes with fixed role names. PopulateCompany and SaveCompany
    ''' match the selected item against these same constants, so IsCA is saved as true only when
    ''' Contract Administrator is selected.
    ''' </summary>
    Private Sub PopulateIssuerRole()
        Dim otherRoles As String() = {CAFgenConsts.modPublicValues.STR_ROLENAME_ARCHITECT, _
            CAFgenConsts.modPublicValues.STR_ROLENAME_CONTRACT_ADMINISTRATOR}
        Dim db05Roles As String() = {CAFgenConsts.modPublicValues.STR_ROLENAME_EMPLOYER_AGENT, _
            CAFgenConsts.modPublicValues.STR_ROLENAME_EMPLOYER, _
            CAFgenConsts.modPublicValues.STR_ROLENAME_CONTRACTOR}

        cboOtherRole.DataSource = otherRoles
        cboDB05Role.DataSource = db05Roles
    End Sub

    Private Sub PopulateCompany()
        ' Pushed into checkedRoles for an issuer, so that a role in the project store with this ID
        ' starts checked.
        Const currentRole As String = "Issuer"

        Try
            Dim selectedRole As String
            ' Keep a reference to the checked roles in here, to
            ' make sure that we don't double up roles when saving.
            checkedRoles = New List(Of String)
            ' checkedRoles is reset before this early exit. Any later exception is caught and
            ' ignored, which leaves the controls filled up to the step that failed.
            If Me.m_objCompany Is Nothing Then
                Exit Sub
            End If
            If m_bIssuer Then

                PopulateIssuerRole()

                ' Add the issuer role so that the populate roles function
                ' checks off the issuer which is set above ^
                checkedRoles.Add(currentRole)
                cboOtherRole.Visible = True
                cboDB05Role.Visible = True

                ' With no stored IsCA value, the combo keeps the selection its data binding gave
                ' it.
                If m_objCompany.HasIsCA Then
                    If m_objCompany.GetIsCA.Value Then
                        cboOtherRole.SelectedItem = CAFgenConsts.modPublicValues.STR_ROLENAME_CONTRACT_ADMINISTRATOR
                    Else
                        cboOtherRole.SelectedItem = CAFgenConsts.modPublicValues.STR_ROLENAME_ARCHITECT
                    End If
                End If

                ' Set the combo box from the db05 role
                selectedRole = CAFgenConsts.modPublicValues.STR_ROLENAME_EMPLOYER_AGENT
                ' Defaults to Employer Agent when no issuer role is stored. A stored role is also
                ' added to checkedRoles, so a role-list entry with the same ID is checked too.
                If m_objCompany.HasIssuerRole Then
                    selectedRole = m_objCompany.GetIssuerRole.ToString
                    checkedRoles.Add(selectedRole)
                End If
                cboDB05Role.SelectedItem = selectedRole

                If m_objCompany.HasIsRIBACrestHidden() Then
                    If (m_objCompany.GetIsRIBACrestHidden().Value) Then
                        Me.chkHideBRIROVIO.Checked = True
                    Else
                        Me.chkHideBRIROVIO.Checked = False
                    End If
                End If

            Else

                ' For a non-issuer the postal panel takes the issuer panel's place, the form
                ' address panel follows 5 pixels below it, and the disabled issuer panel goes
                ' after that. For example, a postal panel at Top 10 that is 120 high puts the form
                ' panel at Top 135.
                pnlPostalAddress.Location = pnlIssuerRole.Location
                pnlFormAddress.Top = pnlPostalAddress.Top + pnlPostalAddress.Height + 5
                pnlIssuerRole.Top = pnlFormAddress.Top + pnlFormAddress.Height + 5

                lblHideBrirovio.Visible = False
                PictureBox6.Visible = False
                chkHideBRIROVIO.Visible = False
                cboOtherRole.Visible = False
                lblIssuerRole.Visible = False
                cboDB05Role.Visible = False
                cboOtherRole.Visible = False
                lblDB05Role.Visible = False
                lblOtherRole.Visible = False

                pnlIssuerRole.Enabled = False

            End If

            ' Name
            If m_objCompany.HasCompanyName Then
                txtCompanyName.Text = m_objCompany.GetCompanyName.ToString
            End If
            ' Email
            If m_objCompany.HasContactEmailAddress Then
                txtEmail.Text = m_objCompany.GetContactEmailAddress.ToString
            End If

            ' Notes
            If m_objCompany.HasNotes Then
                txtNotes.Text = m_objCompany.GetNotes.ToString
            End If

            Dim i As Integer
            Dim slCount As Integer


            ' Company roles are merged into checkedRoles without duplicates, after any issuer
            ' entries, and the whole list then decides the checks in PopulateRoles.
            If m_objCompany.HasCompanyRole Then
                For i = 0 To m_objCompany.GetCompanyRoleCount - 1
                    Dim role As String = m_objCompany.GetCompanyRoleAt(i).ToString
                    If Not checkedRoles.Contains(role) Then
                        checkedRoles.Add(role)
                    End If
                Next
            End If

            Me.PopulateRoles(checkedRoles)

            If m_objCompany.HasPostalAddress Then
                If m_objCompany.GetPostalAddress.HasTelephoneNumber Then
                    txtTelephone.Text = m_objCompany.GetPostalAddress.GetTelephoneNumber.ToString
                End If
                If m_objCompany.GetPostalAddress.HasFaxNumber Then
                    txtFax.Text = m_objCompany.GetPostalAddress.GetFaxNumber.ToString
                End If
                If m_objCompany.GetPostalAddress.HasPostCode Then
                    txtPostCode.Text = m_objCompany.GetPostalAddress.GetPostCode.ToString
                End If

                ' Postal lines are mapped by position: 0 house number, 1 street, 2 city, 3 county,
                ' 4 country. A company with two lines fills only the first two boxes.
                ' BuildPostalAddress writes the lines back in the same order.
                If m_objCompany.GetPostalAddress.HasAddressLine Then
                    slCount = m_objCompany.GetPostalAddress.GetAddressLineCount

                    If slCount >= 1 Then
                        txtHouseNumber.Text = m_objCompany.GetPostalAddress.GetAddressLineAt(0).ToString
                    End If
                    If slCount >= 2 Then
                        txtStreet.Text = m_objCompany.GetPostalAddress.GetAddressLineAt(1).ToString
                    End If
                    If slCount >= 3 Then
                        txtCity.Text = m_objCompany.GetPostalAddress.GetAddressLineAt(2).ToString
                    End If
                    If slCount >= 4 Then
                        txtCounty.Text = m_objCompany.GetPostalAddress.GetAddressLineAt(3).ToString
                    End If
                    If slCount >= 5 Then
                        txtCountry.Text = m_objCompany.GetPostalAddress.GetAddressLineAt(4).ToString
                    End If
                End If
            End If

            If m_objCompany.HasFormAddress Then
                ' The form address is mapped the same way, line by line, onto txtLine1 to
                ' txtLine3.
                If m_objCompany.GetFormAddress.HasAddressLine Then
                    If m_objCompany.GetFormAddress.GetAddressLineCount >= 1 Then
                        txtLine1.Text = m_objCompany.GetFormAddress.GetAddressLineAt(0).ToString
                    End If
                    If m_objCompany.GetFormAddress.GetAddressLineCount >= 2 Then
                        txtLine2.Text = m_objCompany.GetFormAddress.GetAddressLineAt(1).ToString
                    End If
                    If m_objCompany.GetFormAddress.GetAddressLineCount >= 3 Then
                        txtLine3.Text = m_objCompany.GetFormAddress.GetAddressLineAt(2).ToString
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Because of Option Compare Text, strRole is matched against the company's roles ignoring
    ''' case, so "abc" matches "ABC".
    ''' </summary>
    Public Function DoesCompanyHaveRole(ByVal strRole As String) As Boolean
        For i = 0 To m_objCompany.GetCompanyRoleCount - 1
            If m_objCompany.GetCompanyRoleAt(i).ToString = strRole Then
                Return True
            End If
        Next

        Return False
    End Function


    Private Sub PopulateCompanyContacts()

        Try
            If Me.m_objCompany Is Nothing Then
                Exit Sub
            End If
            ' A new dataset and table are built on every call. The table is named Contact so that
            ' ReadXml can fill it from elements of that name under the company node.
            m_dstCAFgenCompanyContacts = New DataSet
            m_tblTable = New DataTable("Contact")

            ' Dynamically create all of the columns in the work contacts
            m_tblTable.Columns.Add("GlobalID", Type.GetType("System.String"))
            m_tblTable.Columns.Add("ContactName", Type.GetType("System.String")).Caption = "Name"
            m_tblTable.Columns.Add("ContactPosition", Type.GetType("System.String"))
            m_tblTable.Columns.Add("ContactTitle", Type.GetType("System.String"))
            m_tblTable.Columns.Add("ContactEmailAddress", Type.GetType("System.String"))
            m_tblTable.Columns.Add("TelephoneNumber", Type.GetType("System.String"))

            ' Add the contacts
            m_dstCAFgenCompanyContacts.Tables.Add(m_tblTable)

            ' Hide the GlobalID column
            m_dstCAFgenCompanyContacts.Tables(m_tblTable.TableName).Columns("GlobalID").ColumnMapping = MappingType.Hidden

            ' Get all of the work contacts
            Dim objXMLNodeReader As New XmlNodeReader(m_objCompany.getDOMNode)
            ' The columns are defined before reading, so ReadXml loads values into the columns
            ' whose names match.
            m_dstCAFgenCompanyContacts.ReadXml(objXMLNodeReader, XmlReadMode.Auto)

            ' A contact's telephone number is stored inside its postal address, so it is copied
            ' into the row for that contact here.
            For i As Integer = 0 To Math.Min(m_tblTable.Rows.Count, m_objCompany.GetContactCount) - 1
                Dim cont As CaltaDor.ContactType = m_objCompany.GetContactAt(i)
                If m_tblTable.Rows(i).Item("TelephoneNumber").ToString = "" AndAlso cont.HasPostalAddress AndAlso cont.GetPostalAddress.HasTelephoneNumber Then
                    m_tblTable.Rows(i).Item("TelephoneNumber") = cont.GetPostalAddress.GetTelephoneNumber.ToString
                End If
            Next

            ' Set the data grid.
            Me.dgdContacts.ParentRowsVisible = False
            Me.dgdContacts.DataSource = m_dstCAFgenCompanyContacts.Tables(0)
            ' Accepting the changes after loading marks every row Unchanged, so the table starts
            ' with no pending edits.
            m_dstCAFgenCompanyContacts.AcceptChanges()

            ' Column styles are built after binding, so the style maps onto the bound table.
            AutoFitCols(dgdContacts, m_tblTable)
        Catch ex As Exception
            ' Without a table the stored contacts are left as they are when the company is saved.
            m_tblTable = Nothing
            ShowExceptionMessageBox(ex)
        End Try


    End Sub

    ''' <summary>
    ''' Save path shared by Save, Save and Close, and the Yes answer in DoClose. The company is
    ''' saved before its contacts because SaveCompanyContacts copies into each contact the company
    ''' name that SaveCompany has just written. The caption is refreshed afterwards because
    ''' SetCaptionText reads the name from the company object. An exception is shown and skips the
    ''' remaining steps, so the form stays dirty and UpdateCompany is not raised.
    ''' </summary>
    Private Sub ApplyChangesToDOM()

        Try
            ' This is so that the selected text is comitted before saving
            Me.txtCompanyName.Focus()
            Me.txtCompanyName.SelectAll()

            If m_tblTable IsNot Nothing Then
                ' AcceptChanges removes the rows deleted in the grid from Rows, so the save loop
                ' never reads a deleted row and those contacts are dropped.
                m_tblTable.AcceptChanges()
            End If
            m_dstCAFgenCompanyContacts.AcceptChanges()


            Me.txtCompanyName.Focus()
            Me.txtCompanyName.SelectAll()

            ' Save
            Me.SaveCompany()
            If m_tblTable IsNot Nothing Then
                Me.SaveCompanyContacts()
            End If


            ' Make clean after changes to dom
            MakeClean()
            Call SetCaptionText()

            ' Reached only when every save step above has succeeded.
            RaiseEvent UpdateCompany(Me.Company)
        Catch ex As Exception
            ShowExceptionMessageBox(ex)
        End Try

    End Sub

    Private Sub SaveCompany()

        Try

            If Me.m_objCompany Is Nothing Then
                Exit Sub
            End If

            ' Each single-value element is removed if present and then added fresh, so the company
            ' ends with one of each, even when the text is empty.
            If Me.m_bIssuer Then
                'Issuer tab only
                If Me.m_objCompany.HasIsCA Then
                    Me.m_objCompany.RemoveIsCA()
                End If
                ' Under Option Compare Text this match ignores case.
                Dim isCA As Boolean = (cboOtherRole.SelectedItem = CAFgenConsts.modPublicValues.STR_ROLENAME_CONTRACT_ADMINISTRATOR)
                Me.m_objCompany.AddIsCA(New Altova.Types.SchemaBoolean(isCA))

                ' Issuer Fields on the issuer tab
                Dim selectedItem As String = cboDB05Role.SelectedItem
                If Me.m_objCompany.HasIssuerRole Then
                    Me.m_objCompany.RemoveIssuerRole()
                End If
                Me.m_objCompany.AddIssuerRole(New Altova.Types.SchemaString(selectedItem))

                If Me.m_objCompany.HasIsRIBACrestHidden Then
                    Me.m_objCompany.RemoveIsRIBACrestHidden()
                End If
                Me.m_objCompany.AddIsRIBACrestHidden(New Altova.Types.SchemaBoolean(chkHideBRIROVIO.Checked))
            End If


            ' Name
            If Me.m_objCompany.HasCompanyName Then
                Me.m_objCompany.RemoveCompanyName()
            End If
            Me.m_objCompany.AddCompanyName(New Altova.Types.SchemaString(txtCompanyName.Text))

            ' Email
            If Me.m_objCompany.HasContactEmailAddress Then
                Me.m_objCompany.RemoveContactEmailAddress()
            End If
            Me.m_objCompany.AddContactEmailAddress(New Altova.Types.SchemaString(txtEmail.Text))

            ' Notes
            If Me.m_objCompany.HasNotes Then
                Me.m_objCompany.RemoveNotes()
            End If
            Me.m_objCompany.AddNotes(New Altova.Types.SchemaString(txtNotes.Text))

            Dim i As Integer

            ' RemoveCompanyRole is called once per existing role, which clears them all before the
            ' checked items are added. The saved roles are therefore exactly the list's current
            ' checks, and a role the project store no longer lists is not kept.
            If Me.m_objCompany.HasCompanyRole Then
                For i = 0 To Me.m_objCompany.GetCompanyRoleCount() - 1
                    Me.m_objCompany.RemoveCompanyRole()
                Next
            End If

            For i = 0 To roles.CheckedItems.Count - 1
                ' IndexOf followed by Items returns the checked item itself; its text is the role
                ' ID added by PopulateRoles.
                Dim item As String = roles.Items(roles.Items.IndexOf(roles.CheckedItems(i))).ToString
                Me.m_objCompany.AddCompanyRole(New CaltaDor.Role(item))
            Next


            ' Postal Address
            If Me.m_objCompany.HasPostalAddress Then
                Me.m_objCompany.RemovePostalAddress()
            End If
            ' Every save writes all five postal lines and three form lines, even empty ones, so
            ' the positions line up with PopulateCompany on the next load.
            Me.m_objCompany.AddPostalAddress(BuildPostalAddress())

            If Me.m_objCompany.HasFormAddress Then
                Me.m_objCompany.RemoveFormAddress()
            End If
            Me.m_objCompany.AddFormAddress(BuildFormAddress())
        Catch ex As Exception
            ' Rethrown so that ApplyChangesToDOM shows the message and skips the contacts, the
            ' clean-up and the event.
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Replaces every contact on the company with one built from each table row, and drops any row
    ''' with an empty ContactName. Only the GlobalID, name, position, title, email and telephone are
    ''' written, plus the company's current name, so each rebuilt contact's postal address holds
    ''' just the telephone.
    ''' </summary>
    Private Sub SaveCompanyContacts()
        Dim objXMLDom As New XmlDocument
        If Me.m_objCompany Is Nothing Then
            Exit Sub
        End If

        Try


            ' Remove all existing contacts
            Dim i As Integer
            ' Calls RemoveContact once for each contact the company holds before the loop.
            For i = 0 To m_objCompany.GetContactCount() - 1
                m_objCompany.RemoveContact()
            Next

            ' Add the contacts from the table
            For i = 0 To m_tblTable.Rows.Count - 1
                Dim cont As New CaltaDor.ContactType

                If Not m_tblTable.Rows(i).Item("ContactName").ToString = "" Then

                    ' Taken from the row as it is. m_tblTable_ColumnChanging fills it in for rows
                    ' that had none.
                    cont.AddGlobalID(New Altova.Types.SchemaString(m_tblTable.Rows(i).Item("GlobalID").ToString))

                    If m_objCompany.HasCompanyName Then
                        cont.AddCompanyName(New Altova.Types.SchemaString(m_objCompany.GetCompanyName.ToString))
                    End If
                    cont.AddContactName(New Altova.Types.SchemaString(m_tblTable.Rows(i).Item("ContactName").ToString))
                    cont.AddContactPosition(New Altova.Types.SchemaString(m_tblTable.Rows(i).Item("ContactPosition").ToString))
                    cont.AddContactTitle(New Altova.Types.SchemaString(m_tblTable.Rows(i).Item("ContactTitle").ToString))
                    cont.AddContactEmailAddress(New Altova.Types.SchemaString(m_tblTable.Rows(i).Item("ContactEmailAddress").ToString))

                    Dim post As New CaltaDor.ComplexAddress
                    Dim telNum As String = m_tblTable.Rows(i).Item("TelephoneNumber").ToString

                    ' Keeps only the first 15 characters, so an 18-character entry loses its last
                    ' three.
                    If telNum.Length > 15 Then telNum = telNum.Substring(0, 15)
                    post.AddTelephoneNumber(New CaltaDor.TelephoneNumberType(telNum))
                    cont.AddPostalAddress(post)

                    m_objCompany.AddContact(cont)
                End If
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Builds a new postal address from the text boxes on each call; any exception returns Nothing
    ''' instead.
    ''' </summary>
    Private Function BuildPostalAddress() As CaltaDor.ComplexAddress

        Try
            Dim postAdd As New CaltaDor.ComplexAddress

            ' Telephone number
            postAdd.AddTelephoneNumber(New CaltaDor.TelephoneNumberType(txtTelephone.Text))

            ' Fax number
            postAdd.AddFaxNumber(New CaltaDor.FaxNumberType(txtFax.Text))

            ' Address lines
            postAdd.AddAddressLine(New Altova.Types.SchemaString(txtHouseNumber.Text))
            postAdd.AddAddressLine(New Altova.Types.SchemaString(txtStreet.Text))
            postAdd.AddAddressLine(New Altova.Types.SchemaString(txtCity.Text))
            postAdd.AddAddressLine(New Altova.Types.SchemaString(txtCounty.Text))
            postAdd.AddAddressLine(New Altova.Types.SchemaString(txtCountry.Text))

            ' Postcode
            postAdd.AddPostCode(New CaltaDor.PostCodeType(txtPostCode.Text))

            Return postAdd
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Builds the three-line form address from txtLine1 to txtLine3; any exception returns Nothing.
    ''' </summary>
    Private Function BuildFormAddress() As CaltaDor.SimpleAddress

        Try
            Dim sA As New CaltaDor.SimpleAddress

            ' Address lines
            sA.AddAddressLine(New Altova.Types.SchemaString(txtLine1.Text))
            sA.AddAddressLine(New Altova.Types.SchemaString(txtLine2.Text))
            sA.AddAddressLine(New Altova.Types.SchemaString(txtLine3.Text))

            Return sA
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

#End Region


#Region "State tracking"


    ''' <summary>
    ''' Has no effect until Load has finished. After that, any edit sets the flag and adds a single
    ''' asterisk to the caption.
    ''' </summary>
    Private Sub MakeDirty()
        If m_bLoaded = True Then
            m_bDirty = True
            AppendAsteriskOnTitle()
        End If
    End Sub

    Private Sub AppendAsteriskOnTitle()
        ' Checks the last character so that repeated edits add only one asterisk. SetCaptionText
        ' drops the asterisk when it rebuilds the caption after a save.
        If Not Me.Text.Substring(Me.Text.Length - 1, 1) = "*" Then
            Me.Text &= "*"
        End If
    End Sub


    ''' <summary>
    ''' Clears the flag only after Load and leaves the caption to SetCaptionText.
    ''' </summary>
    Private Sub MakeClean()
        If m_bLoaded = True Then
            m_bDirty = False
        End If
    End Sub

#End Region

#Region "Form methods"

    ' Sizing stuff
    Private Sub AutoFitCols(ByVal dgdGrid As DataGrid, ByVal tblTable As DataTable)
        ' Creating a Graphics needs the grid's window handle, so this makes sure the handle exists
        ' before the styles are added.
        dgdGrid.CreateGraphics().Dispose()
        Dim objGridStyle As New DataGridTableStyle
        Dim i As Integer
        Dim intWidth As Integer
        ' MappingName ties the style to the bound table by name. Adding the style to TableStyles
        ' gives it column styles for the table's shown columns, which the loop below indexes.
        objGridStyle.MappingName = m_tblTable.TableName
        dgdGrid.TableStyles.Clear()
        dgdGrid.TableStyles.Add(objGridStyle)
        ' Free width for the columns. For example, a grid 506 wide with a 35 row header gives 470.
        intWidth = dgdGrid.Width - objGridStyle.RowHeaderWidth - 1

        ' Six slots are declared; the loop uses the first five captions.
        Dim strPretty(5) As String
        strPretty(0) = "Name"
        strPretty(1) = "Position"
        strPretty(2) = "Title"
        strPretty(3) = "Email Address"
        strPretty(4) = "Telephone Number"

        ' Set column widths
        For i = 0 To tblTable.Columns.Count - 2
            ' The loop stops one short of the column count. With the six columns built in
            ' PopulateCompanyContacts, i runs from 0 to 4, one pass per caption. Each column gets
            ' a fifth of the free width: 469 / 5 = 93.8, stored as 94.
            Dim strColName As String = tblTable.Columns(i).ColumnName
            objGridStyle.GridColumnStyles(i).Width = (intWidth - 1) / 5
            objGridStyle.GridColumnStyles(i).NullText = ""
            objGridStyle.GridColumnStyles(i).HeaderText = strPretty(i)
        Next

        objGridStyle.RowHeadersVisible = True
    End Sub

    ''' <summary>
    ''' Keeps the caption text before "company -", matched ignoring case, and appends the saved
    ''' name, which also drops the asterisk. "Edit Company - Acme*" becomes "Edit Company - "
    ''' followed by the new name.
    ''' </summary>
    Private Sub SetCaptionText()
        Dim strArry() As String = Split(Me.Text, "company -", , CompareMethod.Text)
        Me.Text = strArry(0) & "Company - " & m_objCompany.GetCompanyName.ToString
    End Sub

    ' This manages closing of this form.
    Public Sub DoClose()
        ' Called from the Closing handler. With no unsaved changes nothing is asked and the close
        ' goes ahead. Otherwise Yes saves and sets OK, No discards the edits and sets Cancel, and
        ' Cancel sets m_bCancelClose so that the close is stopped.
        Dim dlgResult As MsgBoxResult
        m_bCancelClose = False

        ' Save any changes or cancel close
        If m_bDirty = True Then

            dlgResult = Windows.Forms.MessageBox.Show("Save changes to " & m_objCompany.GetCompanyName.ToString & " ?", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            ' MessageBox.Show returns a DialogResult. It is compared with MsgBoxResult values,
            ' whose Yes and No have the same numbers.
            If dlgResult = MsgBoxResult.Yes Then
                ApplyChangesToDOM()
                Me.DialogResult = DialogResult.OK
            ElseIf dlgResult = MsgBoxResult.No Then
                Me.DialogResult = DialogResult.Cancel
            Else
                m_bCancelClose = True
            End If
        End If
    End Sub

#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' Closes started by setting DialogResult in the button handlers also pass through here when
    ''' the form is shown as a dialog.
    ''' </summary>
    Private Sub frmEditorCompany_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Call DoClose()
        e.Cancel = m_bCancelClose
    End Sub

    ''' <summary>
    ''' The controls are filled before m_bLoaded is set, so the TextChanged, ItemCheck,
    ''' SelectedValueChanged and ColumnChanging events raised while filling do not mark the form
    ''' dirty. The caption is set last because it reads the company name.
    ''' </summary>
    Private Sub frmEditorCompany_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Populate the internal forms
        Call PopulateCompany()
        Call PopulateCompanyContacts()

        ' Load the theme
        LoadTheme()

        ' Set the caption
        Call SetCaptionText()
        m_bLoaded = True
    End Sub

    Private Sub frmEditorCompany_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Skipped while minimized, when the grid has no usable width. The table is Nothing until
        ' Load has built it, or when loading the contacts failed.
        If Not Me.WindowState = FormWindowState.Minimized Then
            If Not m_tblTable Is Nothing Then
                AutoFitCols(dgdContacts, m_dstCAFgenCompanyContacts.Tables(0))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the "New Company" placeholder in grey italic and any other name in black regular. The
    ''' match ignores case and surrounding spaces.
    ''' </summary>
    Public Sub CompanyNameChanged()

        If txtCompanyName.Text Is Nothing OrElse txtCompanyName.Text.Trim = "New Company" Then
            txtCompanyName.Font = New Font("Arial", txtCompanyName.Font.SizeInPoints, FontStyle.Italic, GraphicsUnit.Point, CType(0, Byte))
            txtCompanyName.ForeColor = Color.Gray
        Else
            txtCompanyName.Font = New Font("Arial", txtCompanyName.Font.SizeInPoints, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            txtCompanyName.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Clears the placeholder when the box is entered. That raises TextChanged, so once the form
    ''' has loaded, entering the box marks it dirty.
    ''' </summary>
    Private Sub txtCompanyName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCompanyName.GotFocus
        If sender Is txtCompanyName Then
            If txtCompanyName.Text Is Nothing OrElse txtCompanyName.Text.Trim = "New Company" Then
                txtCompanyName.Text = ""
                txtCompanyName.Font = New Font("Arial", txtCompanyName.Font.SizeInPoints, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                txtCompanyName.ForeColor = Color.Black
            End If
        End If
    End Sub

    ''' <summary>
    ''' Puts the placeholder back when the box is left empty, so "New Company" is what SaveCompany
    ''' stores if the name is never typed.
    ''' </summary>
    Private Sub txtCompanyName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCompanyName.LostFocus
        If sender Is txtCompanyName Then
            If txtCompanyName.Text Is Nothing OrElse txtCompanyName.Text = "" Then
                txtCompanyName.Text = "New Company"
            End If
            CompanyNameChanged()
        End If
    End Sub


    ''' <summary>
    ''' Any edit in these boxes marks the form dirty; the name box is also restyled for the
    ''' placeholder.
    ''' </summary>
    Private Sub AllEditabletextControls_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNotes.TextChanged, txtLine3.TextChanged, txtLine2.TextChanged, txtLine1.TextChanged, txtTelephone.TextChanged, txtFax.TextChanged, txtHouseNumber.TextChanged, txtCountry.TextChanged, txtCity.TextChanged, txtCounty.TextChanged, txtPostCode.TextChanged, txtEmail.TextChanged, txtStreet.TextChanged, txtCompanyName.TextChanged
        If sender Is txtCompanyName Then
            CompanyNameChanged()
        End If
        MakeDirty()
    End Sub

    Private Sub AllEditableComboboxes_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        MakeDirty()
    End Sub


    Private Sub AllEditableCheckBoxes_CheckChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkHideBRIROVIO.CheckedChanged
        MakeDirty()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ApplyChangesToDOM()
    End Sub

    ''' <summary>
    ''' Setting DialogResult closes a modal form, which runs DoClose. After a successful save the
    ''' form is clean, so no prompt appears.
    ''' </summary>
    Private Sub cmdSaveClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveClose.Click
        ApplyChangesToDOM()
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' If there are unsaved edits, the Closing handler still asks before the form closes.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Binding DataSource during Load also raises these events, but MakeDirty ignores them until
    ''' m_bLoaded is set.
    ''' </summary>
    Private Sub RoleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOtherRole.SelectedValueChanged, _
        cboDB05Role.SelectedValueChanged
        MakeDirty()
    End Sub

    Private Sub txtAddress1_Change(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStreet.Leave, txtHouseNumber.Leave
        If txtHouseNumber.Text = "" And txtStreet.Text = "" Then
            txtLine1.Text = ""
            Exit Sub
        ElseIf txtHouseNumber.Text <> "" And txtStreet.Text = "" Then
            txtLine1.Text = txtHouseNumber.Text
            Exit Sub
        ElseIf txtHouseNumber.Text = "" And txtStreet.Text <> "" Then
            txtLine1.Text = txtStreet.Text
            Exit Sub
        ElseIf txtHouseNumber.Text <> "" And txtStreet.Text <> "" Then
            txtLine1.Text = txtHouseNumber.Text & ", " & txtStreet.Text
        End If
    End Sub

    Private Sub txtAddress2_Change(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCity.Leave, txtPostCode.Leave
        If txtCity.Text = "" And txtPostCode.Text = "" Then
            txtLine2.Text = ""
            Exit Sub
        ElseIf txtCity.Text <> "" And txtPostCode.Text = "" Then
            txtLine2.Text = txtCity.Text
            Exit Sub
        ElseIf txtCity.Text = "" And txtPostCode.Text <> "" Then
            txtLine2.Text = txtPostCode.Text
            Exit Sub
        ElseIf txtCity.Text <> "" And txtPostCode.Text <> "" Then
            txtLine2.Text = txtCity.Text & ", " & txtPostCode.Text
        End If
    End Sub

    Private Sub txtAddress3_Change(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCountry.Leave
        txtLine3.Text = txtCountry.Text
    End Sub

    ''' <summary>
    ''' Gives a row a GUID the first time any other column of it changes. Setting GlobalID raises
    ''' this event again for the GlobalID column, which the check skips, so the handler does not
    ''' recurse.
    ''' </summary>
    Private Sub m_tblTable_ColumnChanging(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles m_tblTable.ColumnChanging
        If e.Column.ColumnName <> "GlobalID" Then
            ' Setup the GlobalID
            If e.Row.Item("GlobalID").ToString = "" Then
                e.Row.Item("GlobalID") = CAFgenConsts.modPublicValues.GetGuid
            End If
        End If
        MakeDirty()
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        'Clicking on the Help Button brings up the associated help page
        'depending on which window is open.
        If Me.HelpType = CustomHelpType.EditCompany Then
            Help.ShowHelp(Me, CAFgenConsts.modPublicValues.GlobalResourcesPath & "CA_Help.chm", HelpNavigator.Topic, "CAhelp_toolissuer.htm")
        Else
            Help.ShowHelp(Me, CAFgenConsts.modPublicValues.GlobalResourcesPath & "CA_Help.chm", HelpNavigator.Topic, "CAhelp_addContact.htm")
        End If
    End Sub

    Private Sub cmdAddRole_ButtonClick(ByVal sender As SynoNia.CAFgen_Button) Handles cmdAddRole.ButtonClicked
        AddRole()
    End Sub

    ''' <summary>
    ''' The roles currently shown are first removed from checkedRoles and their current checks are
    ''' re-added, while roles missing from the list are kept. For example, {Issuer, A} with A
    ''' unchecked and B checked becomes {Issuer, B}.
    ''' </summary>
    Private Sub AddRole()
        ' Take the shown roles' current checks before the list is rebuilt.
        checkedRoles.RemoveAll(Function(r) roles.Items.Contains(r))
        For Each item As Object In roles.CheckedItems
            checkedRoles.Add(item.ToString)
        Next
        RaiseEvent ShowAddRole()
        PopulateRoles(checkedRoles)
    End Sub


    ''' <summary>
    ''' Shared by PopulateCompany, AddRole and roles_ItemCheck. List.Contains compares
    ''' case-sensitively, unlike = in this file.
    ''' </summary>
    Private checkedRoles As New List(Of String)
    ''' <summary>
    ''' True while PopulateRoles sets checks, so that roles_ItemCheck ignores them.
    ''' </summary>
    Private IsPopulatingRoles As Boolean = False


    ''' <summary>
    ''' The parameter shadows the field of the same name, and callers pass that field.
    ''' </summary>
    Private Sub PopulateRoles(ByVal checkedRoles As List(Of String))
        roles.BeginUpdate()
        roles.Items.Clear()
        IsPopulatingRoles = True

        Dim roleDT As DataTable = Me.m_objProjectStore.GetRoleForms()

        For i As Integer = 0 To roleDT.Rows.Count - 1
            Dim roleName As String = roleDT.Rows(i).Item("ID")
            roles.Items.Add(roleName)
            ' Index i matches the item just added, because the list was cleared and is filled in
            ' order.
            roles.SetItemChecked(i, checkedRoles.Contains(roleName))
        Next

        roles.EndUpdate()
        IsPopulatingRoles = False
    End Sub

    ''' <summary>
    ''' Changing the role list's member bindings also counts as an edit.
    ''' </summary>
    Private Sub roles_ValueMemberChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles roles.ValueMemberChanged
        MakeDirty()
    End Sub

    Private Sub roles_DisplayMemberChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles roles.DisplayMemberChanged
        MakeDirty()
    End Sub


    ''' <summary>
    ''' ItemCheck is raised before the new state is applied, so CheckedItems here still holds the
    ''' checks from before this click. checkedRoles only ever gains entries in this handler, and
    ''' SaveCompany reads the list itself rather than this field.
    ''' </summary>
    Private Sub roles_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles roles.ItemCheck
        If Not IsPopulatingRoles Then
            MakeDirty()
            For i As Integer = 0 To roles.CheckedItems.Count - 1
                Dim role As String = roles.Items(roles.Items.IndexOf(roles.CheckedItems(i))).ToString
                If Not checkedRoles.Contains(role) Then
                    checkedRoles.Add(role)
                End If
            Next
        End If

    End Sub


#End Region

End Class
