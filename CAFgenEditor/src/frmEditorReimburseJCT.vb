Option Compare Text

Imports CAFgenConsts
Imports CAFgenConsts.modPublicValues
Imports CaltaDor
Imports SynoNia

Public Class frmEditorReimburseJCT

#Region "Inteface Objects and Methods"

  Public Event Dirty()
  Public Event RemoveNSC()
  Private m_objCaltaDor As CaltaDor.CaltaDorType
  Private m_clsData As clsCAFgenData
  Private m_colItem As New Collection
  Private m_objCP As ColourPalette
  Private m_objCurrentActivatedItem As ReimbursementItem
  Private m_enuFormType As modPublicValues.FormType
  Private m_strExistingNSC() As String
  Private m_strAllContractors() As String
  'note: if there is a null value in the form a text on the pdf export should quickly inform 
  'the editor.
  Private m_blnHasNullValues As Boolean

  'pick list member variables
  Private m_lbxContractorList As ListBox
  Private m_blnEmptyList As Boolean

  <CLSCompliant(False)> _
  Public Sub New(ByVal form As StatementOfReimbursementType, _
                             ByVal formType As modPublicValues.FormType, _
                             ByVal contract As ContractType, _
                             ByVal ps As CAFProjectStore.ProjectStore, _
                             ByVal objCP As ColourPalette)

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    m_objCP = objCP

    m_ProjectStore = ps
    'Store the type of the form
    m_enuFormType = formType

    m_clsData = New clsCAFgenData(contract, ps, True)
    m_clsData.Form = form

    ' m_colItem is still empty here, so only the header is themed. The rows take the palette when
    ' they are created.
    LoadTheme(m_objCP)
    ' NSC removal runs before SetData so the rows are built from the updated form data.
    RemoveNSCInForm()
    SetData()
    ' The height is computed after SetData, so every row is already in m_colItem.
    pnlMain.Height = CalculateMainHeight()

  End Sub

  Private WithEvents m_ProjectStore As CAFProjectStore.ProjectStore
  Private Sub m_ProjectStore_CompanyDetailsChanged(ByVal strCompanyID As String, ByVal company As CaltaDor.ContactType) Handles m_ProjectStore.CompanyDetailsChanged
    ' Issued forms keep the company details they were issued with.
    If IsReadOnly = False Then
      UpdateCompaniesOnInterface()
    End If
  End Sub

  Public ReadOnly Property Title() As String
    Get
      Return m_clsData.DraftNo.ToString & ". " & m_clsData.FormDescription.ToString
    End Get
  End Property

  Public ReadOnly Property IsReadOnly() As Boolean
    Get
      Return m_clsData.IsFormIssued
    End Get
  End Property

  Public ReadOnly Property Form() As Object
    Get
      'Return the form data object to the control container
      Return m_clsData.Form
    End Get
  End Property

  Public ReadOnly Property TotalAdvancePayment() As Decimal
    Get
      ' This returns the last computed total without recalculating.
      Return ucReimburseTotal.AdvancePayment
    End Get
  End Property

  Public ReadOnly Property TotalCumulativeReimbursement() As Decimal
    Get
      ' Reading this property recalculates and updates the total row as a side effect.
      Return GetCumulativeReimbursement()
    End Get
  End Property

  Friend ReadOnly Property HasNullValues() As Boolean

    Get
      Return m_blnHasNullValues
    End Get

  End Property
#End Region

#Region "Set Data and fill reimbursement items"

  Private Sub SetData()
    'Add the heading from the document to the top of the editor

      If m_enuFormType = modPublicValues.FormType.ReimbursementDB05 OrElse m_enuFormType = modPublicValues.FormType.ReimbursementDB11 Then
          With UcMiniHeader1
              .HeadingTop = "Record of"
              .Heading = "Reimbursement of advance Payment"
              .HeadingBottom = "JCT DB 2005"
              .IsDB05 = True
              .IssuerName() = m_clsData(False)
              .IssuerAdd() = m_clsData.GetFormAddress(AddressType.IssuedBy, False)

              .WorksName() = m_clsData.WorksName()
              .WorksAdd() = m_clsData.GetFormAddress(AddressType.Works, False)
              .JobReference() = m_clsData.ContractReference()
              .InstructionNo() = m_clsData.InterimCertificateNo
              .IssueDate() = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
             
          End With
      Else
          With UcMiniHeader1
              .IssuerName() = m_clsData(False)
              .IssuerAdd() = m_clsData.GetFormAddress(AddressType.IssuedBy, False)

              .WorksName() = m_clsData.WorksName()
              .WorksAdd() = m_clsData.GetFormAddress(AddressType.Works, False)
              .JobReference() = m_clsData.ContractReference()
              .InstructionNo() = m_clsData.InterimCertificateNo
              .IssueDate() = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)

          End With
      End If

    ' Get contractors for form
    m_strAllContractors = m_clsData.GetSubContractors

    'Fill the reimbursement items with data
    FillItems()

    'Recalulate the sum at the bottom of the page so it is visable to the user
    RecalculateSum()

  End Sub

  ''' <summary>
  ''' Fill the refund sums etc with data from the form
  ''' </summary>
  ''' <remarks></remarks>
  Private Sub FillItems()

    'Find controls that are not reimbursement items
    Dim i As Integer
    Dim strContractID As String
    Dim strContractorName As String
    Dim strContractorWork As String

    Dim arrUnChangableControls() As Control = Nothing
    Dim ucrReimburseItem As SynoNia.ReimbursementItem

    Dim IsIssued As Boolean

    'remove the reimbursement items and store the unchangable controls in the editor (labels etc)
    Dim j As Integer
    ' The fixed controls (header panel, main card, sub-contractor label) are set aside and added
    ' back after the contractor rows. Added last, they dock above every row.
    For i = 0 To Me.pnlMiddle.Controls.Count - 1
      ReDim Preserve arrUnChangableControls(j)
      arrUnChangableControls(j) = Me.pnlMiddle.Controls(i)
      j += 1
    Next
    pnlMiddle.Controls.Clear()

    Dim REIM As modPublicMethods.sttReimbursementType()
    Dim NoOfNSC As Integer
    Dim advancePayment As Decimal
    Dim previousReimbursement As Decimal
    Dim thisReimbursement As Decimal
    Dim isInPreviousStatement As Boolean
    'Fill From Data
    IsIssued = m_clsData.IsFormIssued

    REIM = m_clsData.GetReimburseDetails(Nothing)

    'if retrieve data first time  
    Dim PrevItem As modPublicMethods.sttReimbursementType()
    ' Nothing means this form has no saved reimbursement details yet, so rows are seeded from
    ' previous statements. On an issued form REIM stays Nothing and the main card is hidden.
    If REIM Is Nothing Then
      'get Previous Items 
      PrevItem = m_clsData.GetPreviousReimbursementItems

      'if there are no previous items start with the main contractor only
      If Not IsIssued Then
        If PrevItem Is Nothing Then
          ReDim REIM(0)

          REIM(0).AdvancePayment = m_clsData.AdvancePaymentMainContractor(Nothing)
          REIM(0).PreviousReimbursement = m_clsData.GetTotalReimbursementOfAdvancePaymentForJIP("Main")
          REIM(0).ContratorID = "Main"
          REIM(0).ContractorName = "Main Contractor"
        Else
          For i = 0 To PrevItem.GetUpperBound(0)
            ReDim Preserve REIM(i)
            REIM(i).ContratorID = PrevItem(i).ContratorID
            REIM(i).ContractorName = PrevItem(i).ContractorName
            REIM(i).ContractorWorks = PrevItem(i).ContractorWorks
            REIM(i).AdvancePayment = PrevItem(i).AdvancePayment
            REIM(i).PreviousReimbursement = PrevItem(i).PreviousReimbursement
            ' Rows carried from a previous statement are marked so the picker will not offer to
            ' clear or replace them.
            REIM(i).IsInPreviousStatement = True
          Next
        End If
      End If

      If Not PrevItem Is Nothing Then
        ' Same count as for saved details, using the rows carried over from previous statements.
        NoOfNSC = m_clsData.GetNSCCount + 1 - PrevItem.Length
      Else
        NoOfNSC = m_clsData.GetNSCCount()
      End If
    Else
      ' REIM includes the main contractor row, hence the +1. With 4 NSCs and REIM holding Main
      ' plus 2 sub-contractors, 4 + 1 - 3 = 2 blank rows are added. A result of zero or less adds
      ' no blank rows.
      NoOfNSC = m_clsData.GetNSCCount + 1 - REIM.Length
    End If

    ' Add Items To Statement
    If Not IsIssued And NoOfNSC > 0 Then
      lblSub.Visible = True

      For i = 0 To NoOfNSC - 1
        ucrReimburseItem = New SynoNia.ReimbursementItem()
        ucrReimburseItem.Dock = DockStyle.Top
        ucrReimburseItem.LoadTheme(IsIssued, m_objCP)
        Me.pnlMiddle.Controls.Add(ucrReimburseItem)

        AddToMemberCollection(ucrReimburseItem)
        ' Blank rows stay deactivated until a sub-contractor is picked for them.
        ucrReimburseItem.DeactivateItem()
      Next
    End If

    If REIM Is Nothing = False Then

      ' Get existing NSC information
      For i = 0 To REIM.GetUpperBound(0)
        ReDim Preserve m_strExistingNSC(i)
        m_strExistingNSC(i) = REIM(i).ContratorID
      Next i

      'loop through array of contractor informatio and either add as an
      'existing sub-contractor or as the main contractor
      For i = REIM.Length - 1 To 0 Step -1

        ' Items dock to the top, and a control added later docks above those added earlier.
        ' Walking REIM backwards therefore shows REIM in its stored order, above the blank rows
        ' added earlier.
        With REIM(i)
          strContractID = .ContratorID
          strContractorName = .ContractorName
          strContractorWork = .ContractorWorks
          advancePayment = .AdvancePayment
          previousReimbursement = .PreviousReimbursement
          thisReimbursement = .ThisReimbursement
          isInPreviousStatement = .IsInPreviousStatement
          ' This is overwritten on every pass, so only the flag of REIM(0), the last row
          ' processed, is kept.
          m_blnHasNullValues = .HasNullValues
        End With
        ' Option Compare Text makes this and the other string comparisons in this file
        ' case-insensitive, so "main" also matches.
        If REIM(i).ContratorID = "Main" Then
          'main contractor
          With ucReimburseMain
            .ContractorId = "Main"
            .ContractorName = "Main Contractor"
            .DescriptionBold = True
            .AdvancePayment = advancePayment
            .PreviousReimbursement = previousReimbursement
            .ThisReimbursement = thisReimbursement
            ' Cumulative is previous plus this certificate, e.g. 1,000.00 + 250.00 = 1,250.00.
            .CumulativeReimbursement = .PreviousReimbursement + .ThisReimbursement
            .LoadTheme(IsIssued, m_objCP)
          End With
          ' The main card joins the collection so it gets the recalculation, dirty and activation
          ' handlers and is rethemed by LoadTheme.
          AddToMemberCollection(ucReimburseMain)
        Else
          lblSub.Visible = True
          ucrReimburseItem = New SynoNia.ReimbursementItem(strContractID, strContractorName, strContractorWork, advancePayment, previousReimbursement, _
                                                 thisReimbursement, IsIssued, m_objCP, isInPreviousStatement)

          ucrReimburseItem.Dock = DockStyle.Top

          'add contractor items in reverse to ensure that everything lines up correctly
          Me.pnlMiddle.Controls.Add(ucrReimburseItem)
          AddToMemberCollection(ucrReimburseItem)
          ucrReimburseItem.ActivateItem()
        End If
      Next

    Else
      'if the form data is not there don't show the main card
      ucReimburseMain.Visible = False
    End If

    ' add main items to form
    For i = 0 To arrUnChangableControls.Length - 1
      Me.pnlMiddle.Controls.Add(arrUnChangableControls(i))
    Next

    'Fill the items of the bottom group
    With ucReimburseTotal
      .ContractorId = "Total"
      .ContractorName = "Total"

      .DescriptionBold = True

      ' Total Card Color
      .LoadTheme(True, Nothing)
    End With
  End Sub

  Public Function SaveForm() As Boolean

    Dim i As Integer
    Dim j As Integer
    Dim ucrReimburseItem As SynoNia.ReimbursementItem
    Dim arrReimbursementItem() As modPublicMethods.sttReimbursementType = Nothing

    'a hack to force lost focus on reimbursment item texts
    UcMiniHeader1.Focus()

    ' The highest index docks at the top, so walking down from it saves rows in on-screen order,
    ' main contractor first. Blank rows are saved too, with empty ids.
    For i = Me.pnlMiddle.Controls.Count - 1 To 0 Step -1
      If TypeOf Me.pnlMiddle.Controls(i) Is SynoNia.ReimbursementItem Then

        ReDim Preserve arrReimbursementItem(j)
        ucrReimburseItem = Me.pnlMiddle.Controls(i)

        With arrReimbursementItem(j)
          .ContratorID = ucrReimburseItem.ContractorId
          .ContractorName = ucrReimburseItem.ContractorName
          .ContractorWorks = ucrReimburseItem.ContractorWorks
          .AdvancePayment = ucrReimburseItem.AdvancePayment
          .PreviousReimbursement = ucrReimburseItem.PreviousReimbursement
          .ThisReimbursement = ucrReimburseItem.ThisReimbursement
        End With

        j += 1
      End If
    Next

    ' If no item was found the array is still Nothing when passed on.
    m_clsData.SaveReimbursementForm(arrReimbursementItem)
    Return True
  End Function

  ''' <summary>
  ''' Recalulates the refund and omiss summations and consequently the totals.
  ''' </summary>
  ''' <remarks></remarks>
  Private Sub LostFocusOnAdd()
    RecalculateSum()
  End Sub

  Private Sub LostFocusOnOmit()
    RecalculateSum()
  End Sub

  Private Sub AddToMemberCollection(ByVal objItem As SynoNia.ReimbursementItem)
    Try
      If m_colItem Is Nothing Then
        m_colItem = New Collection
      End If
      m_colItem.Add(objItem)
      AddHandler objItem.LostFocusOnTextBox, AddressOf RecalculateSum
      AddHandler objItem.ShowSubContractorList, AddressOf ShowSubContractorList
      AddHandler objItem.Dirty, AddressOf MakeDirty
      AddHandler objItem.Activated, AddressOf SetItemActivated

    Catch ex As Exception

    End Try

  End Sub

  Private Sub MakeDirty()
    RaiseEvent Dirty()
  End Sub

#End Region

#Region "Recalculate the totals"

  ''' <summary>
  ''' Each item first refreshes its own cumulative value, then every column is summed into the total
  ''' row. For example, main 500 + 300 and one sub-contractor 200 + 100 give a cumulative total of
  ''' 1,100.
  ''' </summary>
  Public Sub RecalculateSum()
    'Sums all the contractor reimburse amounts and passes the values to the main contractor and total rows
    Dim i As Integer
    Dim reimburseItem As SynoNia.ReimbursementItem
    Dim prevReimburse As Decimal
    Dim thisReimburse As Decimal
    Dim cummReimburse As Decimal
    Dim advancePayment As Decimal

    For i = Me.pnlMiddle.Controls.Count - 1 To 0 Step -1
      If TypeOf (Me.pnlMiddle.Controls(i)) Is SynoNia.ReimbursementItem Then
        reimburseItem = Me.pnlMiddle.Controls(i)
        'if we are not totalling up the bottom total row
        If reimburseItem.Name <> "ucReimburseTotal" Then
          reimburseItem.RecalculateSum()
        End If
        With reimburseItem
          advancePayment += .AdvancePayment
          prevReimburse += .PreviousReimbursement
          thisReimburse += .ThisReimbursement
          cummReimburse += .CumulativeReimbursement
        End With
      End If
    Next
    With ucReimburseTotal
      .AdvancePayment = advancePayment
      .PreviousReimbursement = prevReimburse
      .ThisReimbursement = thisReimburse
      .CumulativeReimbursement = cummReimburse
    End With
  End Sub

  Public Sub IssueForm(Optional ByRef strIssueDate As String = "")
    Me.UcMiniHeader1.IssueDate = strIssueDate

    ' The form is marked issued first and then saved. The retheme that follows shows the read-only
    ' state.
    m_clsData.IssueForm(m_enuFormType, CInt(m_clsData.InstructionNo), Nothing, "", strIssueDate)
    SaveForm()
    LoadTheme(m_objCP)
  End Sub


#End Region

#Region "List Item"

  ''' <summary>
  ''' Process a button press on the new contractor button to create the required listbox
  ''' </summary>
  ''' <remarks></remarks>
  Private Sub ShowSubContractorList(ByVal button As SynoNia.CAFgen_Button)
    Dim objValue As Collection

    SetSubContractorList()
    objValue = New Collection
    objValue.Add(1)

    Dim objPicker As New ucPickerList(m_objCP, button, ucPickerList.LType.ListPicker, False, _
                                      m_lbxContractorList, Not m_blnEmptyList)
    'set the values for the picker
    objPicker("|", objValue) = True
    objPicker.EmptyBox = m_blnEmptyList
    objPicker.NeedValidation = True
 
    objPicker.AutoSizeHeight(10)
    objPicker.AutoSizeWidth(1)
    objPicker.ShowPickList(Me.pnlMain, objPicker, button, ucPickerList.ButtonAnchor.TopLeft)

    'add event handlers for the picker
    AddHandler objPicker.ValidateItem, AddressOf UpdateSubContractorDetails
    AddHandler objPicker.Dirty, AddressOf MakeDirty

  End Sub

  Private Sub SetSubContractorList()
    Dim listItems() As String = Nothing
    Dim i As Integer
    ' Populate the listbox with the names and details of reimbursable sub-contractors
    m_lbxContractorList = New ListBox
  
    ' A row from a previous statement gets no entries at all, which makes the list below fall back
    ' to the explanatory message.
    If Me.m_objCurrentActivatedItem.IsInPreviousStatement = False Then

      ReDim Preserve listItems(i)
      ' This text must match the check in UpdateSubContractorDetails exactly (case aside).
      listItems(i) = "<clear this item>"
      i += 1
    End If


    For Each strContractor As String In m_strAllContractors
      If Me.m_objCurrentActivatedItem.IsInPreviousStatement = False Then

        ReDim Preserve listItems(i)
        listItems(i) = strContractor
      End If
      i += 1
    Next
   

    If listItems Is Nothing Then
      ReDim listItems(2)
      listItems(0) = "This item cannot be deleted or moved"
      listItems(1) = "because it has appeared in previous"
      listItems(2) = "statements."
      m_blnEmptyList = True
    Else
      m_blnEmptyList = False
    End If

    Dim items() As Object = listItems
    m_lbxContractorList.Items.Clear()
    m_lbxContractorList.Items.AddRange(items)

    'highlight this item
    m_lbxContractorList.SelectedItem = Me.m_objCurrentActivatedItem.ContractorId & " | " & _
                                       Me.m_objCurrentActivatedItem.ContractorName & " | " & _
                                       Me.m_objCurrentActivatedItem.ContractorWorks

  End Sub

#End Region

  <CLSCompliant(False)> _
  Public Function GetDirtyForm() As StatementOfReimbursementType
    'Save the current state of the loaded form and then restore it to the 
    'root document

    Dim origClsData As clsCAFgenData = m_clsData
    ' The contract and form are copied through their XML into new objects. SaveForm then writes
    ' into the copy while m_clsData points at it, and the editor's own data is restored
    ' afterwards. The returned form carries the current editor values without changing the loaded
    ' document.
    Dim doc As New System.Xml.XmlDocument
    Dim docForm As New System.Xml.XmlDocument
    Dim strDocNode As String
    Dim strFormNode As String

    strDocNode = CType(m_clsData.Contract.getDOMNode, System.Xml.XmlElement).OuterXml()
    doc.LoadXml(strDocNode)
    Dim contract As New CaltaDor.ContractType(doc)
    strFormNode = CType(m_clsData.Form.GetDOMNode(), System.Xml.XmlElement).OuterXml()
    docForm.LoadXml(strFormNode)
    Dim form As New CaltaDor.StatementOfReimbursementType(docForm)
    Dim dirtyClsData As New clsCAFgenData(contract, Nothing, False)
    dirtyClsData.Form = form

    m_clsData = dirtyClsData
    'save the form if it has not been issued, so editor data not xprted
    If Not m_clsData.IsFormIssued Then
      SaveForm()
    End If

    m_clsData = origClsData

    Return form
  End Function

  Private Sub SetItemActivated(ByVal reimbursementItem As SynoNia.ReimbursementItem)

    m_objCurrentActivatedItem = reimbursementItem

  End Sub

  ''' <summary>
  ''' Inserts the contractor into or removes it from the list of existing items, recalculating the array
  ''' of names
  ''' </summary>
  ''' <param name="contractorToInsertOrRemove"></param>
  ''' <remarks></remarks>
  Private Sub InsertRemoveSubContractors(ByVal insert As Boolean, ByVal contractorToInsertOrRemove As String)
    Dim existingItems() As String = Nothing
    Dim i As Integer
    If insert Then

      If Not m_strExistingNSC Is Nothing Then
        ' New ids are appended after the last existing entry.
        i = m_strExistingNSC.GetUpperBound(0) + 1
      End If

      ReDim Preserve m_strExistingNSC(i)
      m_strExistingNSC(i) = contractorToInsertOrRemove

    Else
      ' Every occurrence of the id is removed. When none remain, m_strExistingNSC becomes Nothing.
      For j As Integer = 0 To m_strExistingNSC.GetUpperBound(0)

        If m_strExistingNSC(j) <> contractorToInsertOrRemove Then
          ReDim Preserve existingItems(i)
          existingItems(i) = m_strExistingNSC(j)
          i += 1
        End If

      Next

      m_strExistingNSC = existingItems

    End If
  End Sub

  Private Sub UpdateSubContractorDetails(ByVal strSelectedItem As String)
    Dim previousContractorID As String = m_objCurrentActivatedItem.ContractorId

    If strSelectedItem = "<clear this item>" Then
      'clear all values
      With Me.m_objCurrentActivatedItem
        .ContractorId = ""
        .ContractorName = ""
        .ContractorWorks = ""
        .AdvancePayment = 0
        .PreviousReimbursement = 0
        .ThisReimbursement = 0
        .CumulativeReimbursement = 0
      End With

      'remove all previous NSC details
      If previousContractorID <> "" Then
        InsertRemoveSubContractors(False, previousContractorID)
      End If

      m_objCurrentActivatedItem.DeactivateItem()

      'update form
      RecalculateSum()

    Else

      Dim strContract As String() = Split(strSelectedItem, "|")
      Dim strId As String = Trim(strContract(0))
      Dim strName As String = Trim(strContract(1))
      Dim strWorks As String = Trim(strContract(2))
      Dim bln_ContractorAlreadyListed As Boolean
      'if the selected item is NOT already in the editor
      If strId <> previousContractorID Then

        ' m_strExistingNSC holds every id shown, including "Main", so a contractor can occupy only
        ' one row.
        If Not m_strExistingNSC Is Nothing Then
          For i As Integer = 0 To m_strExistingNSC.GetUpperBound(0)
            If m_strExistingNSC(i) = strId Then
              bln_ContractorAlreadyListed = True
              MessageBox.Show("This sub-contractor " & strId & " is already listed on the editor." & vbNewLine & _
                              "Please choose the '<clear this item>' option to remove that sub-contractor item first.", modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
              Exit Sub
            End If
          Next
        End If
        If Not bln_ContractorAlreadyListed Then

          With Me.m_objCurrentActivatedItem
            .ContractorId = strId
            .ContractorName = strName
            .ContractorWorks = strWorks
            .AdvancePayment = m_clsData.GetNSCAdvancePayment(strId)
            .PreviousReimbursement = m_clsData.GetPreviousReimbursement(False, Nothing, False, strId)
            .ThisReimbursement = 0
            ' This certificate starts at zero, so cumulative equals previous.
            .CumulativeReimbursement = .PreviousReimbursement
          End With

          ' The replaced id is dropped before the new one is recorded, so the old contractor can
          ' be picked again for another row.
          If previousContractorID <> "" Then
            InsertRemoveSubContractors(False, previousContractorID)
          End If

          InsertRemoveSubContractors(True, strId)

          m_objCurrentActivatedItem.ActivateItem()
          'update form
          RecalculateSum()

        End If
      End If
     
    End If
    Dim objPickList As New ucPickerList
    objPickList.DisposeAll()
    objPickList.InstanceCheckerDispose()
  End Sub

#Region " Calculations "
  ''' <summary>
  ''' Fixed heights plus one height per sub-contractor row. With the designer sizes and two 56-pixel
  ''' rows this gives 180 + 48 + 23 + 56 + 56 + 112 + 20 = 495. The main and total cards are left
  ''' out of the loop because they are already counted.
  ''' </summary>
  Public Function CalculateMainHeight() As Integer
    Dim intTotal As Integer = 0
    Dim uciItem As SynoNia.ReimbursementItem
    intTotal += Me.pnlTop.Height

    intTotal += Me.pnlMiddleTop.Height
    intTotal += Me.lblSub.Height
    intTotal += Me.ucReimburseMain.Height
    intTotal += Me.pnlBottom.Height

    For Each uciItem In Me.m_colItem
      If uciItem.ContractorId <> "Main" And uciItem.ContractorId <> "Total" Then
        intTotal += uciItem.Height
      End If
    Next

    Return intTotal + 20
  End Function

#End Region

#Region "Load Theme"

  Public Sub LoadTheme(Optional ByVal objCP As ColourPalette = Nothing)
    'If no item is passed then assume a new instance will be created and no return object
    Dim blnIsIssued As Boolean

    ' Without a palette a new default ColourPalette is used and kept for later calls.
    If objCP Is Nothing Then
      objCP = New ColourPalette
    End If
    m_objCP = objCP

    blnIsIssued = m_clsData.IsFormIssued()
    With UcMiniHeader1
      .LoadTheme(blnIsIssued, m_objCP)

      .IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)

    End With

    If m_colItem Is Nothing = False Then
      For Each uciItem As SynoNia.ReimbursementItem In Me.m_colItem
        uciItem.LoadTheme(blnIsIssued, objCP)
      Next
    End If

  End Sub

  ''' <summary>
  ''' Informs the clsData class to remove any NSC where UR is TRUE (should be restricted to
  ''' removal from form data).
  ''' </summary>
  ''' <remarks></remarks>
  Friend Sub RemoveNSCInForm()

    ' NSCs are removed only from forms not yet issued. RemoveNSC is raised only when something was
    ' removed.
    If Not m_clsData.IsFormIssued Then
      If m_clsData.RemoveNSCInForm Then
        RaiseEvent RemoveNSC()
      End If
    End If

  End Sub

#End Region

#Region "Cleanup"

  Private Sub frmEditorReimburseJCT_Closing(ByVal sender As Object, _
                                            ByVal e As System.ComponentModel.CancelEventArgs) _
    Handles Me.Closing
    m_clsData = Nothing
    m_colItem = Nothing

    m_objCP = Nothing
    m_objCurrentActivatedItem = Nothing
    m_enuFormType = Nothing
    m_strExistingNSC = Nothing
  End Sub

  Private Sub frmEditorReimburseJCT_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
    ' The host disposes the editor without closing it, so the shared project store is released here.
    m_ProjectStore = Nothing
  End Sub

#End Region

  Private Function GetCumulativeReimbursement() As Decimal
    RecalculateSum()
    Return ucReimburseTotal.CumulativeReimbursement
  End Function
#Region "Move to clsCAFGendata:"
  Public Sub UpdateCompaniesOnInterface()
    With UcMiniHeader1
      .IssuerName = m_clsData(False)
      .IssuerAdd = m_clsData.GetFormAddress(AddressType.IssuedBy, False)
    End With
  End Sub
#End Region

End Class
