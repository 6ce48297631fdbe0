Option Compare Text
Option Explicit On

Imports CAFgenConsts.modPublicValues
Imports CAFgenEditor.modPublicMethods
Imports CAFProjectStore
Imports CaltaDor
Imports System.Xml
Imports SynoNia

''' <summary>
''' This class displays and handles all data on a failure to complete fixed form.
''' </summary>
''' <remarks></remarks>
Public Class frmEditorFailToComplete
	Inherits Form

 

#Region " Constructors "

	<CLSCompliant(False)>
	Public Sub New(ByVal form As FailureToCompleteNSCWorksType, ByVal formType As CAFgenConsts.modPublicValues.FormType,
				   ByVal contract As ContractType, ByVal ps As ProjectStore, ByVal objCP As ColourPalette)

		' This call is required by the Windows Form Designer.
		InitializeComponent()

		' Store form type
		m_enuFormType = formType

		m_objCP = objCP

		m_ProjectStore = ps

		' m_clsData must exist before the next three calls, since each one reads it.
		m_clsData = New clsCAFgenData(contract, ps, True)
		With m_clsData
			.Form = form
		End With
		LoadTheme(objCP)
		' This runs before SetData so the header is filled after any sub-contractor has been
		' removed from the form.
		RemoveNSCInForm()
		SetData()

	End Sub

#End Region

	Public Event Dirty()
	Public Event RemoveNSC()

#Region " Private Variables "

	Private m_clsData As clsCAFgenData
	Private m_colDirection As Collection

	Private m_enuFormType As CAFgenConsts.modPublicValues.FormType

	Private m_bIsDirty As Boolean = True					' We are dirty by default so that when 
	' we initialise the data on Me and all
	'                                                           ' the user controls Me is flagged as
	' dirty. This causes Me to just mark
	'                                                           ' an incoming recordset as dirty
	' immediately and causes the "data save"
	'                                                           ' icon to light up.

	Private m_objCP As ColourPalette

	''' <summary>
	''' This list is never shown; it only holds the items handed to the picker.
	''' </summary>
	Private m_TempList As New ListBox

	Private m_EmptyNSCBox As Boolean

#End Region

	''' <summary>
	''' Handles the closure of the form
	''' </summary>
	''' <param name="sender">The sender.</param>
	''' <param name="e">The <see cref="System.ComponentModel.CancelEventArgs" /> instance containing the event data.</param>
	''' <remarks></remarks>
	Private Sub frmEditorFailToComplete_Closing(ByVal sender As Object,
										 ByVal e As System.ComponentModel.CancelEventArgs) _
		Handles Me.Closing

		' Drops this form's reference to the shared palette.
		m_objCP = Nothing             ' Necessary for the GC to release this object

	End Sub

	''' <summary>
	''' Detaches the store's event handler from this form when it is destroyed. Hosted on a tab,
	''' the form gets no Closing.
	''' </summary>
	Private Sub frmEditorFailToComplete_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) _
		Handles Me.Disposed

		m_ProjectStore = Nothing

	End Sub

#Region "Data Manipulation Functions"


	''' <summary>
	''' Saves the form.
	''' </summary>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function SaveForm() As Boolean
		'save the data on each user control
		Dim strNSCid As String = ""
		Dim bIsPartSubContractWorks As Boolean
		Dim strPartSubContractWorksNamely As String = ""

		' "-" means no sub-contractor is chosen, and the id is saved as empty. Otherwise the text
		' before "|" is kept, so "3 | Name" gives "3".
		If UcNSCHeader1.NSCName <> "-" Then
			strNSCid = Trim$(Split(UcNSCHeader1.NSCName, "|", , CompareMethod.Text)(0))
		End If

		If UcFailureToCompBody1.IsPartSubContractWorks = True Then
			bIsPartSubContractWorks = True
			strPartSubContractWorksNamely = UcFailureToCompBody1.PartSubContractWorksNamely
		Else
			bIsPartSubContractWorks = False
			strPartSubContractWorksNamely = ""
		End If

		m_clsData.SaveFailureToCompleteNSC(strNSCid, bIsPartSubContractWorks, strPartSubContractWorksNamely)

		Return True
	End Function

	Private Sub SetData()
		'Set the contract-related data that can be set (hard coded variables)
		With UcFailureToCompBody1
			' These placeholders are overwritten from the stored form at the end of this method.
			.IsPartSubContractWorks = True
			.PartSubContractWorksNamely = "-"
		End With

		With UcPaymentHeader1
			.HeadingTop = "Certificate of"

			.Heading = "Failure to Complete"

			.lblHeadingBottom.Size = New Size(New Point(130, 48))
			.HeadingBottom = "Nominated Sub-Contractor Works"
			.IssuerName = m_clsData.GetSubcontractObjectContractor(False)
			.IssuerAdd = m_clsData.GetFormAddress(AddressType.IssuedBy, False)
			.EmployerName = m_clsData.EmployerName
			.EmployerAdd = m_clsData.GetFormAddress(AddressType.Employer, False)
			.ContractorName = m_clsData.ContractorName
			.ContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor, False)
			.WorksName = m_clsData.WorksName
			.WorksAdd = m_clsData.GetFormAddress(AddressType.Works, False)
			.ContractDate = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)
			.JobReference = m_clsData.ContractReference
			.InstructionNo = m_clsData.InstructionNo
			.IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
			.lblSerialNo.Visible = False
		End With

		Dim strFullNSCNameSeparatedFromNumber As String = m_clsData.NSCid

		' The header must hold the stored id before SetNSCDetails parses it.
		UcNSCHeader1.NSCName = strFullNSCNameSeparatedFromNumber
		SetNSCList()
		SetNSCDetails()

		With UcFailureToCompBody1
			.IsPartSubContractWorks = m_clsData.IsPartSubContractsWorks
			.PartSubContractWorksNamely = m_clsData.IsPartSubContractsNotes
		End With
	End Sub
#End Region

	''' <summary>
	''' Sets the NSC details when the name is selected from the dropdown list. Populates the NSC address and works.
	''' </summary>
	''' <remarks></remarks>
	Private Sub SetNSCDetails()
		' The NSC name has been selected from the picklist. It comes with address and
		' works; parse out the address and place in the form before seting the works
		' and the works seat.
		' If there are entries but no NSCs are assigned, don't try to parse the details.
		If UcNSCHeader1.NSCName <> "-" Then
			'Parse the NSC name to get the NSC number
			Dim strNSCNumber As String = Trim$(Split(UcNSCHeader1.NSCName, " "c, , CompareMethod.Text)(0))
			' Only the first space-separated token is kept, so "3 | Name" gives "3". The header is
			' then rewritten as "number | name", which SaveForm later splits on "|".
			Dim NSCDetails As modPublicMethods.sttContractorType

			NSCDetails = m_clsData.GetNominatedSubContractorDetails(strNSCNumber, False)

			'show in screen the name followed by the number of NSC
			UcNSCHeader1.NSCName = strNSCNumber & " | " & NSCDetails.ContractorName
			UcNSCHeader1.NSCAddress = NSCDetails.ContractorAddress
			UcNSCWorks1.NSCWork = NSCDetails.ContractorWorks
		End If
	End Sub
	''' <summary>
	''' Works out the list of NSC names available and creates/populates the drop-down.
	''' </summary>
	''' <remarks></remarks>
	Private Sub SetNSCList()
		Try
			Dim objNSCArray() As Object
			Dim arrNSC As String()

			arrNSC = m_clsData.GetSubContractors

			' When the job has no sub-contractors, two explanatory lines fill the picker instead,
			' and m_EmptyNSCBox tells the picker to treat them as a message rather than as
			' choices.
			If arrNSC Is Nothing Then
				' Use an empty array for the time being
				ReDim arrNSC(1)

				arrNSC(0) = ("The list is empty because")
				arrNSC(1) = ("- there are no NSCs in this job.")
				m_EmptyNSCBox = True
			Else
				m_EmptyNSCBox = False
			End If

			objNSCArray = arrNSC

			With m_TempList
				.Items.Clear()

				If Not objNSCArray Is Nothing Then
					.Items.AddRange(objNSCArray)
				End If
			End With 
		Catch ex As Exception
		End Try
	End Sub

#Region " Private Functions "

	''' <summary>
	''' Loads the theme.
	''' </summary>
	''' <param name="objCP">The object cp.</param>
	''' <remarks></remarks>
	Public Sub LoadTheme(Optional ByVal objCP As ColourPalette = Nothing)
		Dim bIsIssued As Boolean

		If objCP Is Nothing Then
			objCP = New ColourPalette
		End If

		With objCP

			m_objCP = objCP

			Me.BackColor = .CAF_Dark

			' The issued state is passed to each control; IssueForm passes True once the form is
			' issued.
			bIsIssued = m_clsData.IsFormIssued

			'Remove the date from Payment Header
			With UcPaymentHeader1
				' This certificate has no valuation or final date, serial number or draft label,
				' so those header fields are hidden.
				.dpFinalDate.Visible = False
				.lblSerialNumLabel.Visible = False
				.txtFinalDate.Visible = False
				.lblSerialNo.Visible = False
				.txtValuationDate.Visible = False
				.dpValuationDate.Visible = False
				.lblDraft.Visible = False
			End With
			' Make sure all items are refreshed and updated
			UcNSCHeader1.LoadTheme(bIsIssued, objCP, True, True)

			UcNSCWorks1.LoadTheme(bIsIssued, objCP)
			UcFailureToCompBody1.LoadTheme(bIsIssued, objCP)

		End With
	End Sub

	Private Sub MakeDirty()
		RaiseEvent Dirty()
	End Sub

	''' <summary>
	''' Issues the form.
	''' </summary>
	''' <remarks></remarks>
	Private Sub IssueForm()

		Dim strReasonForIssue As String = ShowIssueReasonInputBox(m_objCP)

		' CInt throws if InstructionNo is not numeric.
		m_clsData.IssueForm(m_enuFormType, CInt(m_clsData.InstructionNo), Nothing, strReasonForIssue, "")

		' Saving after issuing writes the current sub-contractor and part-works values into the
		' form that was just issued.
		SaveForm()


		'Assign issue number to interface
		UcPaymentHeader1.lblInstructionNo.Text = m_clsData.InstructionNo

		'Assign date of issue to interface
		UcPaymentHeader1.IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)

		' Remove dropdown button from NSC header control
		UcNSCHeader1.LoadTheme(True, m_objCP, False, False)

		UcNSCWorks1.LoadTheme(True, m_objCP)
		UcPaymentHeader1.LoadTheme(True, m_objCP)
		UcFailureToCompBody1.LoadTheme(True, m_objCP)

	End Sub

#End Region


	''' <summary>
	''' Processes request to prepare to issue form.
	''' </summary>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function PrepareToIssue() As Boolean

		Dim strExtraText As String = ""

		' Adds an extra warning when this would be the first issued form in the contract.
		If Not m_clsData.IsIssuedFormsExistInContract() Then strExtraText = WARNING_FIRST_ISSUED_FORM

		If MessageBox.Show(modPublicMethods.WARNING_ISSUE & strExtraText & vbCrLf & "Do you want to continue?" _
						   , CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Warning,
						   MessageBoxDefaultButton.Button1) _
			= DialogResult.Yes Then

			IssueForm()
			' If the user answers No, the function returns the default False and nothing is
			' issued.
			Return True
		End If
	End Function

#Region "Reading fixed forms Functions"


	''' <summary>
	''' Gets the dirty form.
	''' </summary>
	''' <returns></returns>
	''' <remarks></remarks>
	<CLSCompliant(False)>
	Public Function GetDirtyForm() As FailureToCompleteNSCWorksType
		' YES, IT'S UGLY. BOTH MUST BE SAVED B4 GETTING IT
		'save the data on each user control so that the form in question is returned with latest changes
		'the original code was altered slightly to do so.

		Dim clsCurrentData As clsCAFgenData = m_clsData
		' The form is cloned through an XML round trip so that SaveForm below writes into a copy,
		' and the live contract and form stay unchanged. The copy's data object is built with no
		' project store.
		Dim tempForm As FailureToCompleteNSCWorksType

		With m_clsData
			Dim xmlDoc As XmlDocument = New XmlDocument
			Dim tempContractDOM As String = CType(.Contract.getDOMNode, XmlElement).OuterXml
			xmlDoc.LoadXml(tempContractDOM)
			Dim tempContract As ContractType = New ContractType(xmlDoc)

			Dim xmlDoc2 As XmlDocument = New XmlDocument
			Dim tempFormDOM As String = CType(.Form.GetDOMNode, XmlElement).OuterXml
			xmlDoc2.LoadXml(tempFormDOM)
			tempForm = New FailureToCompleteNSCWorksType(xmlDoc2)

			m_clsData = New clsCAFgenData(tempContract, Nothing, False)

			With m_clsData
				.Form = tempForm
			End With
		End With

		With m_clsData

			' An issued form is returned as stored; only unissued forms take the current screen
			' values.
			If Not .IsFormIssued Then
				SaveForm()
			End If

		End With

		' The original data object must be restored before returning, because every other member
		' reads m_clsData.
		m_clsData = clsCurrentData

		Return tempForm
	End Function

#End Region

#Region " Interface event handlers "

	''' <summary>
	''' Handles data from Form Header Selected Event.
	''' </summary>
	''' <remarks></remarks>
	Private Sub UcNSCHeader1_ShowNSCList(ByVal button As CAFgen_Button) _
		Handles UcNSCHeader1.ShowNSCList
		' The object to return the selection to and the number of array elements to be
		' returned. This will be set up according to the sender of the event by the
		' handling Sub.
		Dim arrSelection As New Collection
		arrSelection.Add(0)
		arrSelection.Add(1)

		' Every click builds a new picker and attaches these handlers to that picker only.
		Dim theList As New ucPickerList(m_objCP, button, ucPickerList.LType.ListPicker, False, m_TempList, Not m_EmptyNSCBox)

		theList.UsesSplitNSCString("|", arrSelection) = True
		theList.EmptyBox = m_EmptyNSCBox

		theList.AutoSizeHeight(10)

		If m_EmptyNSCBox Then
			theList.AutoSizeWidth(1)
		Else
			theList.AutoSizeWidth(0)
		End If

		' Set up event handler to get the info
		theList.ShowPickList(Me.pnlMain, theList,
							 button, ucPickerList.ButtonAnchor.TopLeft)
		AddHandler theList.SetNSCDetails, AddressOf SetNSCDetails

		AddHandler theList.Dirty, AddressOf MakeDirty


	End Sub

#End Region

#Region "User Control Event Handlers"

	Private Sub UserControlDirty() Handles UcFailureToCompBody1.Dirty
		MakeDirty()
	End Sub

	''' <summary>
	''' Runs automatic spell check on the rav
	''' </summary>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function DoSpellCheck() As Boolean

		Return UcFailureToCompBody1.DoSpellCheck()

	End Function

	Friend Sub RemoveNSCInForm()
		' Issued forms are never changed. RemoveNSC is raised only when the data layer reports
		' that it removed something.
		If Not m_clsData.IsFormIssued Then
			If m_clsData.RemoveNSCInForm Then
				RaiseEvent RemoveNSC()
			End If
		End If
	End Sub

#End Region

	''' <summary>
	''' Updates the companies on the interface
	''' </summary>
	''' <remarks></remarks>
	Public Sub UpdateCompaniesOnInterface()

		With UcPaymentHeader1
			.IssuerName = m_clsData.GetSubcontractObjectContractor(False)
			.IssuerAdd = m_clsData.GetFormAddress(AddressType.IssuedBy, False)
			.EmployerName = m_clsData.EmployerName
			.EmployerAdd = m_clsData.GetFormAddress(AddressType.Employer, False)
			.ContractorName = m_clsData.ContractorName
			.ContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor, False)
		End With

		' Only the names and addresses are refreshed here; the works text is not rebuilt. The
		' header keeps the sub-contractor shown, saved or not, as "number | name".
		If UcNSCHeader1.NSCName <> "-" Then
			Dim strNSCName As String = Trim$(Split(UcNSCHeader1.NSCName, "|", , CompareMethod.Text)(0))

			Dim NSCDetails As modPublicMethods.sttContractorType = m_clsData.GetNominatedSubContractorDetails(strNSCName, False)

			UcNSCHeader1.NSCName = strNSCName & " | " & NSCDetails.ContractorName
			UcNSCHeader1.NSCAddress = NSCDetails.ContractorAddress
		End If
	End Sub

#Region "Properties"

	Public ReadOnly Property Title() As String
		Get
			' With a draft number of 2 and a description "X", the title is "2. X".
			Return m_clsData.DraftNo.ToString & ". " & m_clsData.FormDescription.ToString
		End Get
	End Property

	Public ReadOnly Property IsReadOnly() As Boolean
		Get
			Return m_clsData.IsFormIssued
		End Get
	End Property

	''' <summary>
	''' Gets a value indicating whether any data on the form has been modified since the <c>FormEditor</c>
	''' object was instantiated for this form.
	''' </summary>
	''' <value></value>
	''' <returns><b>True</b> if any data has been modified.</returns>
	''' <remarks>This does not note if the data has been saved, just that it has changed.</remarks>
	Public ReadOnly Property IsDirty() As Boolean
		Get
			Return m_bIsDirty
		End Get
	End Property

	''' <summary>
	''' Get the form object.
	''' </summary>
	''' <value></value>
	''' <returns>The form object.</returns>
	''' <remarks>Required by <c>ComboTabItem</c>.</remarks>
	Public ReadOnly Property Form() As Object
		Get
			Return m_clsData.Form
		End Get
	End Property

	Private WithEvents m_ProjectStore As ProjectStore
#End Region

#Region "Methods"
	''' <summary>
	''' Updates the data if the selected NSC 
	''' </summary>
	''' <param name="strCompanyID"></param>
	''' <param name="company"></param>
	''' <remarks></remarks>
	Private Sub m_ProjectStore_CompanyDetailsChanged(ByVal strCompanyID As String, ByVal company As ContactType) _
		Handles m_ProjectStore.CompanyDetailsChanged
 
		' An issued certificate keeps the company details it was issued with.
		If Not IsReadOnly Then
			' Update any company data changed
			UpdateCompaniesOnInterface()
		End If
	End Sub
#End Region

End Class
