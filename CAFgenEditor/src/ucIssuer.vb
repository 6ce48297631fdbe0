' Presents a picker for the issuer's role and a picker for the staff member allocated at the
' issuer's company. It writes both choices back onto a ContactType. That ContactType lives in
' cmdPickIssuer.Tag and is the state nearly every method reads, so ProjectStore must be set and
' PopulateIssuer called before staff lists are refreshed. User changes raise Dirty and
' IssuerChanged, and ApplyChangesToDOM copies the chosen role and contact onto the ContactType.
' Option Compare Text makes the role-name comparisons here case-insensitive.
Option Compare Text
Imports CAFgenConsts
Imports CaltaDor
Imports SynoNia
Imports CAFProjectStore
Public Class ucIssuer

    Public Event Dirty()
    Public Event OpenIssuerDetails()
    Public Event IssuerChanged(ByVal strType As String)

    Private m_ProjectStore As ProjectStore
    Private m_objCP As ColourPalette

    ''' <summary>
    ''' Selects which set of roles is offered and whether the role is read from IsCA or from
    ''' IssuerRole.
    ''' </summary>
    Private m_blnDesignBuild As Boolean = False
    Private m_blnDesignBuild16 As Boolean = False
    Private m_objCurrentPickControl As CAFgen_Button
    Private m_ttTip As New ToolTip

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        loadTheme(ColourPalette.GlobalPallette)

    End Sub
    <CLSCompliant(False)> Public ReadOnly Property GetIssuer() As ContactType
        Get
            ' Returns Nothing until PopulateIssuer has stored a ContactType in the Tag.
            Return cmdPickIssuer.Tag
        End Get
    End Property

    <CLSCompliant(False)> Public ReadOnly Property GetSelectedContact() As String
        Get
            Return cmdPickAllocStaff.Text
        End Get
    End Property
    Public WriteOnly Property ProjectStore() As ProjectStore
        Set(ByVal value As ProjectStore)
            m_ProjectStore = value
        End Set
    End Property
    Public Property IsDesignAndBuild() As Boolean
        Get
            Return m_blnDesignBuild
        End Get
        Set(ByVal value As Boolean)
            m_blnDesignBuild = value
            ' Repopulating rebuilds the role list for the new mode and re-derives the displayed
            ' role from the same ContactType.
            If Not cmdPickIssuer.Tag Is Nothing Then PopulateIssuer(cmdPickIssuer.Tag)
        End Set
    End Property

    Public ReadOnly Property IssuerRole() As String
        Get
            Return cmdPickIssuer.Text
        End Get
    End Property
    Private Sub MakeDirty()
        RaiseEvent Dirty()
    End Sub
    ''' <summary>
    ''' Falls back to a new default palette when none is passed, then stores it for later border
    ''' drawing and resets the edit icon to its resting image.
    ''' </summary>
    Public Sub loadTheme(Optional ByVal objCP As ColourPalette = Nothing)
        Dim objTooltip As New ToolTip()
        If objCP Is Nothing Then objCP = New ColourPalette()
        m_objCP = objCP
        Me.BackColor = objCP.CAF_Gray2
        Me.pnlMain.BackColor = objCP.CAF_Gray1
        DrawBorder(pnlMain, m_objCP.CAF_Gray4)
        pbContactsEdit.Image = ImageList1.Images(0)
    End Sub
    ''' <summary>
    ''' Maps mouse state to image index: hover shows 2, pressed shows 3, and both leave and release
    ''' return to resting image 0.
    ''' </summary>
    Private Sub DoChangeImages(ByVal pbPicture As PictureBox, ByVal enuMouseEvent As enuMouseEventType)

        With pbPicture
            Select Case enuMouseEvent
                Case enuMouseEventType.MouseEnter
                    .Image = ImageList1.Images(2)
                Case enuMouseEventType.MouseDown
                    .Image = ImageList1.Images(3)
                Case enuMouseEventType.MouseLeave, enuMouseEventType.MouseUp
                    .Image = ImageList1.Images(0)
            End Select
        End With

    End Sub
    Private Sub pbContactsEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbContactsEdit.Click
        ' Handlers run synchronously, so the staff list below is reloaded only after any edits
        ' made in response to this event.
        RaiseEvent OpenIssuerDetails()
        RefreshAllocatedStaff(cmdPickAllocStaff)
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
    ''' <summary>
    ''' The role list is rebuilt before Text is set, so the chosen role exists as an item. The Tag
    ''' is assigned before RefreshAllocatedStaff because that method reads it. Outside
    ''' design-and-build, IsCA true gives Contract Administrator, and an absent or false IsCA gives
    ''' Architect. In design-and-build, a missing IssuerRole defaults to Employer Agent.
    ''' </summary>
    <CLSCompliant(False)> Public Sub PopulateIssuer(ByVal issuer As ContactType)
        PopulatePickListWithIssuerTypes(m_blnDesignBuild)

        cmdPickIssuer.Tag = issuer
        RefreshAllocatedStaff(cmdPickAllocStaff)
        lblCompany.Text = issuer.GetCompanyName.Value

      
        If Not m_blnDesignBuild Then
            If issuer.HasIsCA AndAlso issuer.GetIsCA.Value Then
                cmdPickIssuer.Text = "Contract Administrator"
            Else
                cmdPickIssuer.Text = "Architect"
            End If
        Else
            If issuer.HasIssuerRole() Then
                cmdPickIssuer.Text = issuer.GetIssuerRole.ToString
            Else
                cmdPickIssuer.Text = STR_ROLENAME_EMPLOYER_AGENT
            End If
        End If
        If issuer.HasContactName Then cmdPickAllocStaff.Text = issuer.GetContactName.ToString
    End Sub

    ''' <summary>
    ''' Only the two pickers are disabled; the edit icon still raises OpenIssuerDetails.
    ''' </summary>
    Public Sub Lock()
        cmdPickIssuer.Enabled = False
        cmdPickAllocStaff.Enabled = False
    End Sub

    Public Sub RefreshIssuerName()
        ' Reads the name from the project store's GlobalIssuer rather than from the ContactType in
        ' the Tag.
        lblCompany.Text = m_ProjectStore.GlobalIssuer.GetCompanyName.Value
    End Sub
    ''' <summary>
    ''' Adds the issuer options to the pick list
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub PopulatePickListWithIssuerTypes(Optional ByVal blnDesignBuild As Boolean = False)
        Dim objTable As DataTable

        ' Layout is suspended while the items are cleared and re-added.
        cmdPickIssuer.SuspendLayout()
        cmdPickIssuer.Items.Clear()

        objTable = New DataTable

        With objTable.Columns

            .Add("Issuer Type")

        End With

      
        ' Contract Administrator and Architect are offered normally; design-and-build offers
        ' Employer Agent, Employer and Contractor instead.
        If Not blnDesignBuild Then
            cmdPickIssuer.Items.Add(STR_ROLENAME_CONTRACT_ADMINISTRATOR)
            cmdPickIssuer.Items.Add(STR_ROLENAME_ARCHITECT)
        Else
            cmdPickIssuer.Items.Add(STR_ROLENAME_EMPLOYER_AGENT)
            cmdPickIssuer.Items.Add(STR_ROLENAME_EMPLOYER)
            cmdPickIssuer.Items.Add(STR_ROLENAME_CONTRACTOR)
        End If
        cmdPickIssuer.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Both IsCA and IssuerRole are removed first, so exactly one of them is set afterwards. If the
    ''' role text matches no known name, both stay removed. For example, choosing Architect adds
    ''' IsCA false and leaves no IssuerRole.
    ''' </summary>
    Public Sub ApplyChangesToDOM()
        Dim objClsCAFgenData As New clsCAFgenData(Nothing, Nothing, False)
        Dim objPO As ContactType

        objClsCAFgenData.UpdateCompanyContact(cmdPickIssuer.Tag, cmdPickAllocStaff.Text)
        objPO = cmdPickIssuer.Tag
        If objPO.HasIsCA() Then objPO.RemoveIsCA()
        If objPO.HasIssuerRole Then objPO.RemoveIssuerRole()
        If cmdPickIssuer.Text = STR_ROLENAME_ARCHITECT Then
            objPO.AddIsCA(New Altova.Types.SchemaBoolean(False))
        ElseIf cmdPickIssuer.Text = STR_ROLENAME_CONTRACT_ADMINISTRATOR Then
            objPO.AddIsCA(New Altova.Types.SchemaBoolean(True))
        ElseIf cmdPickIssuer.Text = STR_ROLENAME_EMPLOYER Then
            objPO.AddIssuerRole(New Altova.Types.SchemaString(STR_ROLENAME_EMPLOYER))
        ElseIf cmdPickIssuer.Text = STR_ROLENAME_CONTRACTOR Then
            objPO.AddIssuerRole(New Altova.Types.SchemaString(STR_ROLENAME_CONTRACTOR))
        ElseIf cmdPickIssuer.Text = STR_ROLENAME_EMPLOYER_AGENT Then
            objPO.AddIssuerRole(New Altova.Types.SchemaString(STR_ROLENAME_EMPLOYER_AGENT))
        End If

    End Sub

    ''' <summary>
    ''' The change handler is detached while the list is refilled and the selection restored, so
    ''' these programmatic changes do not replace the Tag or raise Dirty. It is reattached at the
    ''' end.
    ''' </summary>
    Private Sub RefreshAllocatedStaff(ByRef sender As ComboBox)

        RemoveHandler sender.SelectedValueChanged, AddressOf cmdPicKAllocatedStaff_SelectedValueChanged
        ' The Tag must already hold a ContactType, because its GlobalID is read here before the
        ' null check below.
        PopulatePickListWithCompanyContacts( _
            TryCast(cmdPickIssuer.Tag, ContactType).GetGlobalID.ToString, _
            m_ProjectStore, _
            sender, _
            "Allocated Staff")

        If Not cmdPickIssuer.Tag Is Nothing AndAlso cmdPickIssuer.Tag.HasContactName = True Then
            ' FindStringExact returns -1 when the stored contact name is not in the list, which
            ' leaves nothing selected.
            cmdPickAllocStaff.SelectedIndex = cmdPickAllocStaff.FindStringExact(cmdPickIssuer.Tag.GetContactName.ToString)
            cmdPickAllocStaff.Tag = cmdPickIssuer.Tag.GetContactName.ToString
        End If

        AddHandler sender.SelectedValueChanged, AddressOf cmdPicKAllocatedStaff_SelectedValueChanged

    End Sub

    Private Sub cmdPickTeamMember_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmdPickIssuer.KeyPress, cmdPickAllocStaff.KeyPress
        ' Swallowing every key press stops typing, so only listed entries can be chosen.
        e.Handled = True
    End Sub

    Private Sub cmdPickAllocStaff_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPickAllocStaff.GotFocus, cmdPickIssuer.GotFocus
        ' Collapses the text highlight to the start when either picker receives focus.
        sender.Select(0, 0)
    End Sub
    Private Sub cmdPickAllocStaff_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPickAllocStaff.Validated, cmdPickIssuer.Validated
        ' Collapses the text highlight again once either picker has been validated.
        sender.Select(0, 0)
    End Sub

    ''' <summary>
    ''' Reloads the company by GlobalID and replaces the Tag with it. The chosen staff name is not
    ''' stored here; ApplyChangesToDOM reads it from the picker text.
    ''' </summary>
    Private Sub cmdPicKAllocatedStaff_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim strName As String

        strName = (CType(cmdPickIssuer.Tag, ContactType).GetGlobalID.ToString)
        cmdPickIssuer.Tag = m_ProjectStore.GetCompany(strName)
        MakeDirty()
    End Sub

    Private Sub cmdPickIssuer_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPickIssuer.SelectedValueChanged

        ' Listeners receive the role text as now shown, and the control is then marked dirty.
        RaiseEvent IssuerChanged(cmdPickIssuer.Text)
        MakeDirty()

    End Sub

    Private Sub cmdPickAllocStaff_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPickAllocStaff.DropDown

        ' Rebuilds the staff list every time it opens, so newly added contacts appear.
        RefreshAllocatedStaff(sender)

    End Sub

    Private Sub cmdPickIssuer_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPickIssuer.DropDown


      
    End Sub
End Class
