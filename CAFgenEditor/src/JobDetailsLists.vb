Option Compare Text
Imports CaltaDor
Imports CAFgenConsts.modPublicValues

''' <summary>
''' The job details editor's delegate types and the members its other files call that no file held:
''' the employer/contractor and contract-form pick lists, the logo options, and the 05/16 and
''' design-and-build details.
''' </summary>
Partial Public Class frmEditorJobDetails

    Public Delegate Sub SaveEventHandler()
    Public Delegate Sub WindowStateChangedEventHandler(ByVal fws As FormWindowState)
    Public Delegate Sub RefreshBuilderEventHandler(ByVal projectID As String, ByVal projectType As Integer)
    Public Delegate Sub DirtyEventHandler()
    Public Delegate Sub JobTeamChangedEventEventHandler(ByVal colEmployerAndContractor As Collection)
    Public Delegate Sub ToggleNSCsEventHandler()
    Public Delegate Sub EditCompanyEventHandler(ByVal strCompanyID As String)
    Public Delegate Sub SaveMeEventHandler()
    Public Delegate Sub FilterCAFEventHandler(ByVal strContractType As String, ByVal strContractRev As String)
    Public Delegate Sub CurrencyChangedEventHandler(ByVal strCurrency As String)
    Public Delegate Sub ContractChangedEventHandler()
    Public Delegate Sub SetActiveJobEventHandler()

    ''' <summary>Fills the employer list from the address book and reselects the contract's employer.</summary>
    Private Sub RefreshEmployer(ByVal cbo As VistaStyle.ToolTipComboBox)
        Dim objEmployer As ContactType = Nothing
        If m_objContract.HasContractConditions AndAlso m_objContract.GetContractConditions.HasEmployer Then objEmployer = m_objContract.GetContractConditions.GetEmployer
        RefreshCompanyList(cbo, "Employer Name", objEmployer)
    End Sub

    ''' <summary>Fills the contractor list from the address book and reselects the contract's contractor.</summary>
    Private Sub RefreshContractor(ByVal cbo As VistaStyle.ToolTipComboBox)
        Dim objContractor As ContactType = Nothing
        If m_objContract.HasContractConditions AndAlso m_objContract.GetContractConditions.HasContractor Then objContractor = m_objContract.GetContractConditions.GetContractor
        RefreshCompanyList(cbo, "Contractor Name", objContractor)
    End Sub

    Private Sub RefreshCompanyList(ByVal cbo As VistaStyle.ToolTipComboBox, ByVal strPlaceholder As String, ByVal objChosen As ContactType)
        ' Refilling the list is not an edit: the flag keeps MakeDirty quiet meanwhile.
        Dim bSavePopulated As Boolean = m_bPopulated
        m_bPopulated = False
        ' The company picked on screen (Tag) stays chosen over the one stored in the contract.
        If TypeOf cbo.Tag Is ContactType Then objChosen = CType(cbo.Tag, ContactType)
        PopulatePickListWithCompanies(m_objProjectStore, m_blnIsDemoOrArchive, cbo, strPlaceholder)
        If objChosen IsNot Nothing AndAlso objChosen.HasGlobalID Then
            cbo.SelectedValue = objChosen.GetGlobalID.ToString
            cbo.Tag = objChosen
        End If
        m_bPopulated = bSavePopulated
    End Sub

    Private Sub PopulatePickListWithLogoOptions()
        cboLogoOption.Items.Clear()
        cboLogoOption.Items.AddRange(New Object() {"None", "RIBA crest", "Custom logo"})
    End Sub

    ''' <summary>
    ''' One item per form of contract without its edition (" 05", " 16"): Text is the short name
    ''' and Tag a dictionary of the contract forms by revision key ("2009" and "2011" for an 05
    ''' edition, "2016" for a 16 one; a form with no edition stands under every key). The first
    ''' item (Tag Nothing) means no form chosen.
    ''' </summary>
    Private Sub PopulatePickListWithContractForms(ByVal ps As CAFProjectStore.ProjectStore)
        Dim dicItems As New Dictionary(Of String, Dictionary(Of String, ContractFormType))
        For Each row As DataRow In ps.GetContractForms().Rows
            Dim strID As String = CStr(row.Item("ID"))
            Dim strShort As String = strID.Replace(" 05", "").Replace(" 16", "")
            If Not dicItems.ContainsKey(strShort) Then dicItems.Add(strShort, New Dictionary(Of String, ContractFormType))
            Dim dicRevs As Dictionary(Of String, ContractFormType) = dicItems(strShort)
            Dim objForm As ContractFormType = ps.ContractForm(strID)
            Dim strKeys() As String
            If strID.Contains("05") Then
                strKeys = New String() {"2009", "2011"}
            ElseIf strID.Contains("16") Then
                strKeys = New String() {"2016"}
            Else
                strKeys = New String() {"2009", "2011", "2016"}
            End If
            For Each strKey As String In strKeys
                dicRevs(strKey) = objForm
            Next
        Next
        cmdPickContractForm.Items.Clear()
        cmdPickContractForm.Items.Add(New clsComboItem("", Nothing))
        For Each kvp As KeyValuePair(Of String, Dictionary(Of String, ContractFormType)) In dicItems
            cmdPickContractForm.Items.Add(New clsComboItem(kvp.Key, kvp.Value))
        Next
        cmdPickContractForm.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' 05 and 16 editions hold a retention bond in place of the VAT alternative provisions, and
    ''' design-and-build and SBC ones pay by stages or periodically.
    ''' </summary>
    Private Sub Set05Details()
        If Is05Contract OrElse Is16Contract Then
            ShowRetentionBond()
        Else
            HideRetentionBond()
        End If
        Dim bStages As Boolean = (Is05Contract OrElse Is16Contract) AndAlso
            (SelectedShortenedContractType = "DB" OrElse SelectedShortenedContractType.StartsWith("SBC"))
        lblPeriodic.Visible = bStages
        rdbPeriodic.Visible = bStages
        lblStagePayments.Visible = bStages
        rdbStaged.Visible = bStages
        If bStages AndAlso Not rdbStaged.Checked Then rdbPeriodic.Checked = True
    End Sub

    ''' <summary>
    ''' In design-and-build the issuer acts for the employer or the contractor: the job team is told
    ''' the issuer, employer and contractor again so it shows the issuer's new role.
    ''' </summary>
    Private Sub SetDB05JobTeam()
        Dim col As New Collection
        If m_objContract.HasIssuer Then col.Add(m_objContract.GetIssuer, STR_ROLENAME_ISSUER)
        If TypeOf cmdPickEmployer.Tag Is ContactType Then col.Add(cmdPickEmployer.Tag, STR_ROLENAME_EMPLOYER)
        If TypeOf cmdPickContractor.Tag Is ContactType Then col.Add(cmdPickContractor.Tag, STR_ROLENAME_CONTRACTOR)
        RaiseEandCChangedEvent(col)
    End Sub

End Class
