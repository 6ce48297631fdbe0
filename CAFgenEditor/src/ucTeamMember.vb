Option Compare Text
Imports CAFgenConsts.modPublicValues
Imports SynoNia
Imports CaltaDor
Imports CAFgenEditor.modPublicMethods
Imports CAFProjectStore

Public Class ucTeamMember
#Region "     Events"
    Public Event RemoveMe(ByVal strID As String)
    Public Event Dirty()
    Public Event EditCompany(ByVal strID As String)
    Public Event SubContractorChanged()
    Public Event EandCChanged()
#End Region
#Region "     Variables"
    Private m_ProjectStore As ProjectStore
    Private m_strJobRole As String
    Private m_objCP As ColourPalette
    Private m_TM As ContactType

    'Used to keep track of the CAFgen_Button that the mouse is over on the title bar. This
    'information needs to be stored for the mouseleave event. On the mouseleave event, the system is 
    'fist unable to determine which CAFgen_Button the mouse is moving away. Note: The systems
    'sends a ucTabArea_MouseEvent event once the leave event is called by the system.
    Private m_objCurrentDateControl As CAFgen_Button
    Private m_objCurrentPickControl As CAFgen_Button
    'Used to make sure that the user controls cannot be changed if the current job is a demo of an archive
    Private m_blnIsDemoORArchive As Boolean
    Private m_ttTip As New Windows.Forms.ToolTip
    Private m_strID As String
#End Region
    <CLSCompliant(False)> _
    Public Sub New(ps As ProjectStore, objTM As ContactType, blnIsDemoOrArchive As Boolean, Optional strRoleName As String = Nothing)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' This must be assigned before InitializeCustom, because RefreshTM passes it to the
        ' company pick list.
        m_blnIsDemoORArchive = blnIsDemoOrArchive
        InitializeCustom(objTM, ps, strRoleName)
    End Sub
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
#Region "     Properties"
    Public ReadOnly Property ID As String
        Get
            Return m_strID
        End Get
    End Property
    ''' <summary>
    ''' The setter discards its value, so the getter always returns the same one-character string.
    ''' </summary>
    Public Property Currency As String
        Get
            Const strCurrency As String = "" & ChrW(163) & ""
            Return strCurrency
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    <CLSCompliant(False)> _
    Public Property DirtyTeamMember As ContactType
        Get
            Return cmdPickTeamMember.Tag
        End Get
        Set(value As ContactType)
            ' Setting SelectedValue can run the change handler, which replaces Tag with the
            ' store's copy. Tag is therefore assigned afterwards so that the passed object wins.
            ' value must not be Nothing.
            cmdPickTeamMember.SelectedValue = value.GetGlobalID().ToString
            cmdPickTeamMember.Tag = value
        End Set
    End Property
    Public ReadOnly Property JobRole As String
        Get
            Return m_strJobRole
        End Get
    End Property
#End Region
#Region "     Methods (Private)"
    ''' <summary>
    ''' Field order matters. m_ProjectStore and m_TM must be set before RefreshTM reads them, and
    ''' m_objCP before loadTheme, which uses the field rather than its argument. ID stays Nothing
    ''' until the last line, and it is never set when the parameterless constructor is used.
    ''' </summary>
    Private Sub InitializeCustom(ByVal objTM As ContactType, ByVal ps As ProjectStore, Optional ByVal strRoleName As String = Nothing)
        m_objCP = ColourPalette.GlobalPallette
        m_ProjectStore = ps
        m_TM = objTM
        If strRoleName Is Nothing Then
            m_strJobRole = objTM.GetCompanyRole.ToString
        Else
            m_strJobRole = strRoleName
        End If
        ' Doubling & keeps the label from treating it as an access-key prefix. IsProtectFromDelete
        ' compares this label text, so the three protected role names must stay free of &.
        lblRole.Text = Replace(m_strJobRole, "&", "&&")
        RefreshTM(cmdPickTeamMember)
        loadTheme(m_objCP)
        m_strID = CAFgenConsts.modPublicValues.GetGuid
    End Sub
    ''' <summary>
    ''' Call this sub to call the dirty event on the control with the purpose of forcing the tooltips to update
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MakeDirty()
        RaiseEvent Dirty()
    End Sub
#End Region
#Region "     Methods (Public)"
    ''' <summary>
    ''' Draws the border with m_objCP, so it fails if called before InitializeCustom has set the
    ''' palette.
    ''' </summary>
    Public Sub loadTheme(Optional ByVal objCP As ColourPalette = Nothing)
        Dim ttToolTip As New ToolTip
        CAFgenConsts.modPublicValues.DrawBorder(pnlMain, m_objCP.CAF_Gray4)
    End Sub
    ''' <summary>
    ''' Updates changes in this control to the appropriate object in the Data and DOM
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ApplyChangesToDOM()
        ' Writes both pickers' Tag objects, so it reflects the last company and staff choices held
        ' in Tag.
        Dim objData As New clsCAFgenData(Nothing, Nothing, False)
        objData.UpdateCompanyContact(cmdPickTeamMember.Tag, cmdPickAllocStaff.Tag)

    End Sub

    ''' <summary>
    ''' Only the company picker is disabled, and the staff picker and image boxes stay usable.
    ''' </summary>
    Public Sub Lock()
        Me.cmdPickTeamMember.Enabled = False
    End Sub
    Public Sub UnLock()
        Me.cmdPickTeamMember.Enabled = True
    End Sub
    ''' <summary>
    ''' Handles the mouse events of the pictureboxes. The enuMouseEventType is passed to this sub to detemine how the images will be changed.
    ''' When the cmdPickTeamMember is set to 'Team Memeber", this sub handles NOTHING.
    ''' </summary>
    ''' <param name="pbPicture">The picturebox to processed.</param>
    ''' <param name="enuMouseEvent">What type of mouse event is being handled (enter, leave, down, up)</param>
    ''' <remarks></remarks>
    Private Sub DoChangeImages(pbPicture As PictureBox, enuMouseEvent As enuMouseEventType)
        Dim lst As ImageList = Nothing
        Dim strPictureName As String = pbPicture.Name

        ' When the picker text is "Team Member", only the delete box changes image.
        If cmdPickTeamMember.Text <> "Team Member" Then
            If strPictureName = "pbContactsEdit" Then
                lst = ImageList1
            Else
                lst = ImageList2
            End If
        ElseIf cmdPickTeamMember.Text = "Team Member" Then
            If strPictureName = "pbContactsDelete" Then
                lst = ImageList2
            End If
        Else
            lst = Nothing
        End If

        If Not lst Is Nothing Then
            With pbPicture
                Select Case enuMouseEvent
                    Case enuMouseEventType.MouseEnter
                        If IsProtectFromDelete(strPictureName) Then
                            .Image = lst.Images(1)
                        Else
                            .Image = lst.Images(2)
                        End If

                    Case enuMouseEventType.MouseLeave, enuMouseEventType.MouseUp
                        If IsProtectFromDelete(strPictureName) Then
                            .Image = lst.Images(1)
                        Else
                            .Image = lst.Images(0)
                        End If

                    Case enuMouseEventType.MouseDown
                        If IsProtectFromDelete(strPictureName) Then
                            .Image = lst.Images(1)
                        Else
                            .Image = lst.Images(3)
                        End If
                End Select
            End With
        End If
    End Sub
    ''' <summary>
    ''' Modifies the tooltips is called when the dom is changed in this control to indicated
    ''' the appropriate text
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub UpdateToolTips(Optional ByVal blnForceUpdate As Boolean = False)
        ' Sets the images and tooltips from the current picker text. blnForceUpdate only matters
        ' when that text is "Team Member".
        Dim ttNewTip As New ToolTip
        Dim strRole As String
        Dim strCompany As String

        If cmdPickTeamMember.Text <> "Team Member" Then
            strRole = cmdPickTeamMember.Text
            strCompany = cmdPickAllocStaff.SelectedValue

            pbContactsEdit.Image = ImageList1.Images(0)
            ttToolTip.SetToolTip(pbContactsEdit, "Edit " & strRole)
            'Looks like the intention was to call the IsProtectedFromDelete sub but it was not calling the correct one
            'the value in this if statement was "Employer,Contractor or Sub-Contractor"
            If IsProtectFromDelete("pbContactsDelete") Then
                pbContactsDelete.Image = ImageList2.Images(1)
                ttToolTip.SetToolTip(pbContactsDelete, "You cannot delete the " & lblRole.Text & " from the job team")
            Else
                pbContactsDelete.Image = ImageList2.Images(0)
                ttToolTip.SetToolTip(pbContactsDelete, "Delete " & strRole & " from job team")
            End If

        Else
            pbContactsEdit.Image = ImageList1.Images(1)
            pbContactsDelete.Image = ImageList2.Images(1)
        End If

        ' For control captions that can be user selected, the next line retieves the selected item from the control
        ' and then retrieves the appropriate information from the Data layer.
        If cmdPickTeamMember.Text = "Team Member" Then
            If blnForceUpdate = True Then
                pbContactsDelete.Image = ImageList2.Images(0)
                pbContactsDelete.Refresh()
                ttToolTip.SetToolTip(pbContactsDelete, "Delete")
            End If
        End If

    End Sub
    ''' <summary>
    ''' This will be substituted for an object string that is unique to each pickable object 
    ''' </summary>
    ''' <param name="strPictureBoxName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsProtectFromDelete(ByVal strPictureBoxName As String) As Boolean
        If strPictureBoxName = "pbContactsDelete" AndAlso (lblRole.Text = "Employer" _
        Or lblRole.Text = "Contractor" _
        Or lblRole.Text = "Sub-Contractor") Then
            Return True
        Else
            Return False
        End If
    End Function
#End Region
#Region "     Event Handling"
    Private Sub pbContactsEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbContactsEdit.Click
        ' Tag is an Object, so hasglobalID is resolved at run time. Edit is offered only for a
        ' company that has a global ID.
        If Not cmdPickTeamMember.Tag Is Nothing Then
            If cmdPickTeamMember.Tag.hasglobalID = True Then
                RaiseEvent EditCompany(cmdPickTeamMember.SelectedValue)
                ' The list is reloaded because the edited company's details may have changed.
                RefreshTM(cmdPickTeamMember)
            End If
        End If
    End Sub
    Private Sub pbContactsEdit_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbContactsEdit.MouseEnter
        DoChangeImages(pbContactsEdit, enuMouseEventType.MouseEnter)
    End Sub
    Private Sub pbContactsEdit_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbContactsEdit.MouseLeave
        DoChangeImages(pbContactsEdit, enuMouseEventType.MouseLeave)
    End Sub
    Private Sub pbContactsEdit_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbContactsEdit.MouseUp
        DoChangeImages(pbContactsEdit, enuMouseEventType.MouseUp)
    End Sub
    Private Sub pbContactsEdit_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbContactsEdit.MouseDown
        DoChangeImages(pbContactsEdit, enuMouseEventType.MouseDown)
    End Sub
    Private Sub ucTeamMember_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        UpdateToolTips()
    End Sub
    Private Sub pbContactsDelete_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbContactsDelete.MouseEnter
        DoChangeImages(pbContactsDelete, enuMouseEventType.MouseEnter)
    End Sub
    Private Sub pbContactsDelete_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbContactsDelete.MouseLeave
        DoChangeImages(pbContactsDelete, enuMouseEventType.MouseLeave)
    End Sub
    Private Sub pbContactsDelete_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbContactsDelete.MouseUp
        DoChangeImages(pbContactsDelete, enuMouseEventType.MouseUp)
    End Sub
    Private Sub pbContactsDelete_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbContactsDelete.MouseDown
        DoChangeImages(pbContactsDelete, enuMouseEventType.MouseDown)
    End Sub
    Private Sub pbContactsDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbContactsDelete.Click
        ' The same protection rule as the image code applies, so protected roles never raise
        ' RemoveMe.
        If IsProtectFromDelete("pbContactsDelete") = False Then
            RaiseEvent RemoveMe(ID)
            RefreshTM(cmdPickTeamMember)
        End If
    End Sub
    Private Sub cmdPickTeamMember_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPickTeamMember.DropDown
    End Sub
    ''' <summary>
    ''' Detaches the change handler while the list is refilled and preselected, so loading the saved
    ''' company does not write to the job data or raise events. This method is the only place that
    ''' attaches the handler, so selection changes are ignored until it has run once.
    ''' </summary>
    Private Sub RefreshTM(ByRef sender As VistaStyle.ToolTipComboBox)
        RemoveHandler sender.SelectedValueChanged, AddressOf cmdPickTeamMember_SelectedValueChanged
        modPublicMethods.PopulatePickListWithCompanies(m_ProjectStore, m_blnIsDemoORArchive, sender, "Team Member")
        If Not m_TM Is Nothing Then
            If m_TM.HasCompanyName Then
                cmdPickTeamMember.SelectedValue = m_TM.GetGlobalID.ToString
                cmdPickTeamMember.Tag = m_TM
                If cmdPickTeamMember.SelectedValue Is Nothing Then
                    cmdPickAllocStaff.Enabled = False
                    pbContactsEdit.Enabled = False
                Else
                    RefreshAllocatedStaff(cmdPickAllocStaff)
                End If
            Else
                cmdPickAllocStaff.Enabled = False
                pbContactsEdit.Enabled = False
            End If
        End If
        AddHandler sender.SelectedValueChanged, AddressOf cmdPickTeamMember_SelectedValueChanged
    End Sub
    Private Sub cmdPickTeamMember_SelectedValueChanged(sender As Object, e As System.EventArgs)
        If Not cmdPickTeamMember.SelectedValue Is Nothing Then
            cmdPickTeamMember.Tag = m_ProjectStore.GetCompany(cmdPickTeamMember.SelectedValue)
            m_TM = m_ProjectStore.GetCompany(cmdPickTeamMember.SelectedValue)
            If sender Is cmdPickTeamMember Then
                RefreshAllocatedStaff(cmdPickAllocStaff) ' empties and refills the company contact list whenever the company changes
                cmdPickAllocStaff.Enabled = True
                pbContactsEdit.Enabled = True

            End If

        End If

        'If the role if subcontractor then update the company and delete the agents
        Dim objData As New clsCAFgenData(Nothing, Nothing, False)
        If m_strJobRole = STR_ROLENAME_SUBCONTRACTOR Then
            objData.UpdateCompanyContact(cmdPickTeamMember.Tag, cmdPickAllocStaff.Tag)
            'OnSubContractorChanged gives the dom access to the data object
            '   this is done to prevent circular calls. The dom is called by many
            '   and if the dom then waits for the datacontroller then you can
            '   generate a circular call.
            RaiseEvent SubContractorChanged()

        End If
        If m_strJobRole = STR_ROLENAME_EMPLOYER Or m_strJobRole = STR_ROLENAME_CONTRACTOR Then
            objData.UpdateCompanyContact(cmdPickTeamMember.Tag, cmdPickAllocStaff.Tag)
            'OnSubContractorChanged gives the dom access to the data object
            '   this is done to prevent circular calls. The dom is called by many
            '   and if the dom then waits for the datacontroller then you can
            '   generate a circular call.
            RaiseEvent EandCChanged()
        End If
        MakeDirty()
        UpdateToolTips()
    End Sub
    Private Sub cmdPicKAllocatedStaff_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Items(-1) throws, so this handler relies on a staff entry being selected. Tag holds the
        ' list item itself, whereas RefreshAllocatedStaff stores SelectedValue.
        cmdPickAllocStaff.Tag = cmdPickAllocStaff.Items(cmdPickAllocStaff.SelectedIndex)

        Dim objData As New clsCAFgenData(Nothing, Nothing, False)
        If m_strJobRole = STR_ROLENAME_SUBCONTRACTOR Then
            objData.UpdateCompanyContact(cmdPickTeamMember.Tag, cmdPickAllocStaff.Tag)
            'OnSubContractorChanged gives the dom access to the data object
            '   this is done to prevent circular calls. The dom is called by many
            '   and if the dom then waits for the datacontroller then you can
            '   generate a circular call.
            RaiseEvent SubContractorChanged()

        End If
        If m_strJobRole = STR_ROLENAME_EMPLOYER Or m_strJobRole = STR_ROLENAME_CONTRACTOR Then
            objData.UpdateCompanyContact(cmdPickTeamMember.Tag, cmdPickAllocStaff.Tag)
            'OnSubContractorChanged gives the dom access to the data object
            '   this is done to prevent circular calls. The dom is called by many
            '   and if the dom then waits for the datacontroller then you can
            '   generate a circular call.
            RaiseEvent EandCChanged()
        End If
        MakeDirty()
        UpdateToolTips()
    End Sub
    ''' <summary>
    ''' Same detach-refill-reattach pattern as RefreshTM. The staff handler is attached only here,
    ''' so staff choices made before the first company refresh raise nothing.
    ''' </summary>
    Private Sub RefreshAllocatedStaff(ByRef sender As System.Windows.Forms.ComboBox)
        RemoveHandler sender.SelectedValueChanged, AddressOf cmdPicKAllocatedStaff_SelectedValueChanged
        modPublicMethods.PopulatePickListWithCompanyContacts(cmdPickTeamMember.SelectedValue, m_ProjectStore, sender, "Allocated Staff")
        If Not m_TM Is Nothing Then
            Dim strDOMNodeOuterXML As String = m_TM.getDOMNode.OuterXml.ToString
            ' The first unqualified ContactName element in document order decides the preselected
            ' staff member. Control characters are stripped first so that XDocument.Parse accepts
            ' the node text.
            Dim xeContactName = (From xel In XDocument.Parse(ReplaceProblemCharacters(strDOMNodeOuterXML)).Descendants(XName.Get("ContactName", "")) Select xel).FirstOrDefault
            If Not xeContactName Is Nothing Then
                ' A ContactName directly under a Contact element is not used for preselection.
                If Not xeContactName.Parent.Name = "Contact" Then
                    Dim strContact As String = xeContactName.Value.ToString
                    ' FindStringExact returns -1 when the name is not in the list, and setting -1
                    ' leaves nothing selected.
                    cmdPickAllocStaff.SelectedIndex = cmdPickAllocStaff.FindStringExact(strContact)
                    cmdPickAllocStaff.Tag = cmdPickAllocStaff.SelectedValue
                End If
            End If
        End If
        AddHandler sender.SelectedValueChanged, AddressOf cmdPicKAllocatedStaff_SelectedValueChanged
    End Sub
    ''' <summary>
    ''' Remove any charaters in xml strings that are not supported by xmlh 
    ''' </summary>
    ''' <param name="strXML"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReplaceProblemCharacters(ByRef strXML As String) As String
        For i As Integer = 1 To 31
            strXML = strXML.Replace(Chr(i), "")
        Next
        strXML = strXML.Replace("&#x1E;", "")
        strXML = strXML.Replace(Chr(255), "")

        Return strXML
    End Function

    Private Sub cmdPickTeamMember_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmdPickAllocStaff.KeyPress, cmdPickTeamMember.KeyPress
        ' Discarding every key press means both pickers can change only through the drop-down
        ' list.
        e.Handled = True
    End Sub
    Private Sub cmdPickAllocStaff_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPickAllocStaff.GotFocus, cmdPickTeamMember.GotFocus
        ' sender is late-bound, and Select(0, 0) clears any highlighted text in the combo.
        sender.Select(0, 0)
    End Sub
    Private Sub cmdPickAllocStaff_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPickAllocStaff.Validated, cmdPickTeamMember.Validated
        sender.Select(0, 0)
    End Sub
#End Region

End Class
