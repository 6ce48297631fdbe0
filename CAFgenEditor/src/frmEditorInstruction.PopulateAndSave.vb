' Drives an editor form for one instruction document: the constructor picks the heading from the
' form type and wraps the contract, project store and form in a clsCAFgenData object, and Populate
' must then be called to fill the form. Populate runs SetData, which fills the header labels and
' money totals and calls FillItems to build one AiItem control per stored item. Each item control
' is held twice, in pnlItems.Controls and in the 1-based m_colAIItem collection. Adding, deleting
' and resizing keep those two in the same order and recompute panel heights bottom-up. SaveForm
' copies m_colAIItem in order into an sttItemType array and hands it to m_clsData.SaveAIForm.
Imports System.ComponentModel
Imports DataListView
Imports SynoNia
Imports CaltaDor
Imports System.Collections.ObjectModel
Imports CAFgenConsts.modPublicValues
Imports CAFgenConsts.clsPhrase
Imports CAFgenConsts.modXml
Imports SpiceLogic
Imports CAFgenConsts
Imports CAFgenConsts.modPublicValues.STR_MSG_TITLES
Imports CAFgenConsts.modPublicValues.STR_MSG
Imports CAFgenConsts.modPublicValues.STR_FORMNAME_SHORT
Imports CAFgenConsts.clsApplication
Imports CAFgenConsts.clsConsultant
Imports CAFProjectStore
Imports CAFgenConsts.clsUser
Imports CAFgenConsts.clsLogon
Imports Altova.AltovaXML
Imports System.Runtime.InteropServices


Partial Public Class frmEditorInstruction
    Inherits System.Windows.Forms.Form
    Implements iCAFGenEditor

#Region " constructor "

    ''' <summary>
    ''' Chooses the heading text from the form type, keeps the palette, contract and project store,
    ''' and wraps the contract and form in a new clsCAFgenData that every other member reads
    ''' through. Populate is expected next, because the wait cursor set here is only reset at the
    ''' end of Populate.
    ''' </summary>
    <System.CLSCompliant(False)>
    Public Sub New(ByRef form As ArchitectsInstructionType, ByRef formType As modPublicValues.FormType, ByRef contract As ContractType, ByRef ps As ProjectStore, ByRef objCP As ColourPalette)

        ' Stays a wait cursor until the last line of Populate, so the form looks busy from
        ' construction until its items are built.
        Me.Cursor = Cursors.WaitCursor

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Form types not matched by any Case keep whatever heading text the designer set.
        Select Case formType
            Case modPublicValues.FormType.ArchitectsInstructionJCT, modPublicValues.FormType.ArchitectsInstructionSBC05, _
                modPublicValues.FormType.ArchitectsInstructionSBCSCOT05, modPublicValues.FormType.ArchitectsInstructionIFC, _
                modPublicValues.FormType.ArchitectsInstructionIC05, modPublicValues.FormType.ArchitectsInstructionICD05, _
                modPublicValues.FormType.ArchitectsInstructionMW, modPublicValues.FormType.ArchitectsInstructionMW05, _
                modPublicValues.FormType.ArchitectsInstructionMWSCOT05, modPublicValues.FormType.ArchitectsInstructionMWD05, _
                modPublicValues.FormType.ArchitectsInstructionMWDSCOT05, modPublicValues.FormType.ArchitectsInstruction80, _
                modPublicValues.FormType.ArchitectsInstructionSBC11, modPublicValues.FormType.ArchitectsInstructionSBCSCOT11, _
                modPublicValues.FormType.ArchitectsInstructionIC11, modPublicValues.FormType.ArchitectsInstructionICD11, _
                modPublicValues.FormType.ArchitectsInstructionMW11, _
                modPublicValues.FormType.ArchitectsInstructionMWSCOT11, _
                modPublicValues.FormType.ArchitectsInstructionMWD11, _
                modPublicValues.FormType.ArchitectsInstructionMWDSCOT11

                Me.lblFormHeading.Text = modPublicValues.STR_FORMNAME_ARCHITECTS_INSTRUCTION

            Case FormType.CAInstructionJCT, FormType.CAInstructionSBC05, _
                 FormType.CAInstructionSBCSCOT05, FormType.CAInstructionIFC, _
                FormType.CAInstructionIC05, FormType.CAInstructionICD05, _
                FormType.CAInstructionMW, FormType.CAInstructionMW05, _
                FormType.CAInstructionMWSCOT05, FormType.CAInstructionMWD05, _
                FormType.CAInstructionMWDSCOT05, FormType.CAInstruction80, _
                FormType.CAInstructionSBC11, FormType.CAInstructionSBCSCOT11, _
                FormType.CAInstructionIC11, FormType.CAInstructionICD11, _
                FormType.CAInstructionMW11, _
                FormType.CAInstructionMWSCOT11, _
                FormType.CAInstructionMWD11, _
                FormType.CAInstructionMWDSCOT11

                Me.lblFormHeading.Text = modPublicValues.STR_FORMNAME_CONTRACT_ADMINISTRATORS_INSTRUCTION

            Case FormType.ACAInstructionSBC16, _
                FormType.ACAInstructionSBCSCOT16, _
                FormType.ACAInstructionIC16, _
                FormType.ACAInstructionICD16, _
                FormType.ACAInstructionMW16, _
                FormType.ACAInstructionMWSCOT16, _
                FormType.ACAInstructionMWD16, _
                FormType.ACAInstructionMWDSCOT16

                ' Every 2016 combined type shares this literal heading instead of a value from
                ' modPublicValues.
                Me.lblFormHeading.Text = "Architect's / Contract Administrator's Instruction"


            Case FormType.ArchitectsInstructionOther
                Me.lblFormHeading.Text = modPublicValues.STR_FORMNAME_INSTRUCTION_GENERIC

            ' Design-and-build types use the same generic heading as ArchitectsInstructionOther.
            Case FormType.InstructionDB05, FormType.InstructionDB11, FormType.InstructionDB16
                Me.lblFormHeading.Text = modPublicValues.STR_FORMNAME_INSTRUCTION_GENERIC

        End Select

        m_enuFormType = formType
        m_objProjectStore = ps

        m_objCP = objCP
        m_objContract = contract

        ' The data object is created before its Form is assigned, and SetData, FillItems and
        ' SaveForm all read or write through it.
        m_clsData = New clsCAFgenData(contract, ps, True)
        m_clsData.Form = form

        LoadTheme(m_objCP)

    End Sub

#End Region

#Region " m_objProjectStore handling "
    ''' <summary>
    ''' Declared WithEvents so handlers can bind to the project store, and setting it to Nothing in
    ''' the Disposed handler unbinds them.
    ''' </summary>
    Private WithEvents m_objProjectStore As ProjectStore
#End Region

#Region " properties "

    ''' <summary>
    ''' Combines the draft number and description: DraftNo 3 with description "Variation" gives "3.
    ''' Variation".
    ''' </summary>
    Public ReadOnly Property Title() As String
        Get
            With m_clsData
                Return .DraftNo.ToString & ". " & .FormDescription.ToString
            End With
        End Get
    End Property

    ''' <summary>
    ''' A form counts as read-only once it has been issued.
    ''' </summary>
    Public ReadOnly Property IsReadOnly() As Boolean
        Get
            Return m_clsData.IsFormIssued
        End Get
    End Property


    Public ReadOnly Property Form() As Object Implements iCAFGenEditor.Form
        Get
            Return m_clsData.Form
        End Get
    End Property

    Public ReadOnly Property LastAIItem() As Object
        Get
            ' Collection is 1-based, so Item(Count) is the last item; with no items this
            ' returns Nothing.
            If m_colAIItem.Count > 0 Then
                Return m_colAIItem.Item(m_colAIItem.Count)
            End If

            Return Nothing
        End Get
    End Property

#End Region

#Region " Generate Populate "

    ''' <summary>
    ''' The call order matters. SetData fills labels, totals and the item controls before ItemResize
    ''' reads pnlItems.Height. m_blnFirstCall lets SetData open the progress bar and gives
    ''' ItemResize its larger first-call padding, then ItemResize clears it.
    ''' </summary>
    Public Sub Populate()

        m_blnFirstCall = True

        SetData()
        ItemResize()
        SetCurrency()

        SetToolTips()

        PositionChecksAndFooter()
        DoCheckers()

        ' FillItems reports zero-based indexes, so its last update is the item count minus one.
        ' This final update with the full count finishes the bar: with 4 items, FillItems sends 0,
        ' 1, 2, 3 and this sends 4.
        If blnUsingProgressBar Then

            Application.DoEvents()
            RaiseEvent UpdateAIProgressBar(intTotalAIItems)

        End If

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Fills the header labels, reference and date fields and money totals, builds the item
    ''' controls, then adjusts captions, footer and terms text by form type.
    ''' </summary>
    Private Sub SetData()


        ' Drafts show a created date and the draft label. Issued forms disable the crest picture
        ' and give it a plain white background.
        If Not m_clsData.IsFormIssued Then
            lblIssueOrDraft.Text = "Created date:"
            lblDraft.Visible = True
        Else
            picCrest.Enabled = False
            picCrest.Cursor = Cursors.Default
            picCrest.BackColor = Color.White
        End If

        m_strIssuedByName = m_clsData.FormIssuedBy
        m_strIssuedByAdd = m_clsData.GetFormAddress(AddressType.IssuedBy)
        m_strEmployerName = m_clsData.EmployerName
        m_strEmployerAdd = m_clsData.GetFormAddress(AddressType.Employer)
        m_strContractorName = m_clsData.ContractorName
        m_strContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor)
        m_strWorksName = m_clsData.WorksName
        m_strWorksAdd = m_clsData.GetFormAddress(AddressType.Works)
        m_strContractDate = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)

        Dim intHScroll As Short = lblIssuedByAdd.Height + lblEmployerAdd.Height + lblContractorAdd.Height + lblWorksAdd.Height

        ' Holds the full text of each address label, in the same order as the altLabels array in
        ' pnlTopCentre_Resize: contract date first, issued-by name last. MeasureString pairs the
        ' two arrays by position, so the orders must stay in step.
        m_strOriginalText = New String() {CType(m_strContractDate, Char()), _
                                          CType(m_strWorksAdd, Char()), _
                                          CType(m_strWorksName, Char()), _
                                          CType(m_strContractorAdd, Char()), _
                                          CType(m_strContractorName, Char()), _
                                          CType(m_strEmployerAdd, Char()), _
                                          CType(m_strEmployerName, Char()), _
                                          CType(m_strIssuedByAdd, Char()), _
                                          CType(m_strIssuedByName, Char())}

        Me.lblIssuedBy.Text = m_strIssuedByName
        Me.lblIssuedByAdd.Text = m_strIssuedByAdd
        Me.lblEmployer.Text = m_strEmployerName
        Me.lblEmployerAdd.Text = m_strEmployerAdd
        Me.lblContractor.Text = m_strContractorName
        Me.lblContractorAdd.Text = m_strContractorAdd
        Me.lblWorks.Text = m_strWorksName
        Me.lblWorksAdd.Text = m_strWorksAdd
        Me.lblContractDate.Text = m_strContractDate

        ' Adds the heights of five caption labels, a fixed 10 and the nine value labels, then
        ' pnlTop gets 35 more. With every label 15 high, that is 5×15 + 10 + 9×15 = 220, so pnlTop
        ' becomes 255.
        Dim intY As Integer = Label27.Height + Label28.Height + Label5.Height + Label20.Height + Label21.Height + 10 + _
            lblIssuedBy.Height + _
            lblIssuedByAdd.Height + _
            lblEmployer.Height + _
            lblEmployerAdd.Height + _
            lblContractor.Height + _
            lblContractorAdd.Height + _
            lblWorks.Height + _
            lblWorksAdd.Height + _
            lblContractDate.Height
        pnlTop.Height = 35 + intY

        ' Moves each caption label down to the Y of the value label it describes, so captions and
        ' values stay on the same row.
        Me.Label7.Location = New System.Drawing.Point(Me.Label7.Location.X, Me.lblIssuedBy.Location.Y)
        Me.Label8.Location = New System.Drawing.Point(Me.Label8.Location.X, Me.lblIssuedByAdd.Location.Y)
        Me.Label10.Location = New System.Drawing.Point(Me.Label10.Location.X, Me.lblEmployer.Location.Y)
        Me.Label9.Location = New System.Drawing.Point(Me.Label9.Location.X, Me.lblEmployerAdd.Location.Y)
        Me.Label12.Location = New System.Drawing.Point(Me.Label12.Location.X, Me.lblContractor.Location.Y)
        Me.Label11.Location = New System.Drawing.Point(Me.Label11.Location.X, Me.lblContractorAdd.Location.Y)
        Me.Label14.Location = New System.Drawing.Point(Me.Label14.Location.X, Me.lblWorks.Location.Y)
        Me.Label13.Location = New System.Drawing.Point(Me.Label13.Location.X, Me.lblWorksAdd.Location.Y)
        Me.Label16.Location = New System.Drawing.Point(Me.Label16.Location.X, Me.lblContractDate.Location.Y)

        Me.lblJobRef.Text = m_clsData.ContractReference
        ' A draft has no instruction number yet, so a dash is shown until the form is issued.
        If Not m_clsData.IsFormIssued Then
            Me.lblInstruction.Text = "-"
        Else
            Me.lblInstruction.Text = m_clsData.InstructionNo
        End If
        Me.lblDraftNo.Text = CStr(m_clsData.DraftNo)
        Me.lblIssueDate.Text = m_clsData.GetIssueOrCreationDate(clsCAFgenData.DateType.LongDate)

        ' Index 0 is selected when the form has costing and index 1 otherwise.
        If m_clsData.HasCosting Then
            cmbCosts.SelectedIndex = 0
        Else
            cmbCosts.SelectedIndex = 1
        End If

        intTotalAIItems = m_clsData.GetAIItemCount

        ' The progress bar is shown only on the first call and only when there are items.
        ' blnUsingProgressBar then gates the updates in FillItems and Populate.
        If intTotalAIItems > 0 AndAlso m_blnFirstCall = True Then
            RaiseEvent ShowAIProgressBar(intTotalAIItems)
            blnUsingProgressBar = True
        End If

        ' The totals chain as follows. With contract sum 100,000, previous instructions 5,000,
        ' additions 2,000 and omissions 500, the subtotal is 105,000, this instruction is 1,500
        ' and the adjusted total is 106,500.
        Dim decTotalAdd As Decimal = m_clsData.GetTotalAdditionsInForm()
        Me.txtFldTotalAdd.Text = modPublicValues.FormatValue(decTotalAdd)

        Dim decTotalOmit As Decimal = m_clsData.GetTotalOmissionsInForm
        Me.txtFldTotalOmit.Text = modPublicValues.FormatValue(decTotalOmit)

        Dim decContractSum As Decimal = m_clsData.ContractSum
        Me.txtFldContractSum.Text = modPublicValues.FormatValue(decContractSum)

        Dim decPreviousValue As Decimal = m_clsData.GetAITotalPreviousValue
        Me.txtFldPreviousIns.Text = modPublicValues.FormatValue(decPreviousValue)

        ' The subtotal covers the contract sum plus earlier instructions only. This instruction's
        ' net change is added separately below.
        Dim decSubtotal As Decimal = decContractSum + decPreviousValue
        Me.txtFldSubTotal.Text = modPublicValues.FormatValue(decSubtotal)

        Dim decThisInstruction As Decimal = decTotalAdd - decTotalOmit
        Me.txtFldThisIns.Text = modPublicValues.FormatValue(decThisInstruction)

        Dim decAdjustedTotal As Decimal = decContractSum + decPreviousValue + decThisInstruction
        Me.txtFldAdjusted.Text = modPublicValues.FormatValue(decAdjustedTotal)

        ' Builds the item controls after the totals have been written, so a progress bar opened
        ' above is updated while the items load.
        FillItems()

        ' Adjusts captions, footer text and the contract-sum caption for each family of form
        ' types. The currency prefix comes from m_clsData.GetCurrency.
        Select Case m_enuFormType

            Case modPublicValues.FormType.CAInstructionIC05, modPublicValues.FormType.CAInstructionICD05, _
                modPublicValues.FormType.CAInstructionMW05, modPublicValues.FormType.CAInstructionMWSCOT05, _
                modPublicValues.FormType.CAInstructionMWD05, modPublicValues.FormType.CAInstructionMWDSCOT05, _
                modPublicValues.FormType.CAInstructionIC11, _
                modPublicValues.FormType.CAInstructionICD11, _
                modPublicValues.FormType.CAInstructionMW11, _
                modPublicValues.FormType.CAInstructionMWSCOT11, _
                modPublicValues.FormType.CAInstructionMWD11, _
                modPublicValues.FormType.CAInstructionMWDSCOT11, _
                modPublicValues.FormType.ArchitectsInstructionIC05, _
                modPublicValues.FormType.ArchitectsInstructionICD05, _
                modPublicValues.FormType.ArchitectsInstructionMW05, _
                modPublicValues.FormType.ArchitectsInstructionMWSCOT05, _
                modPublicValues.FormType.ArchitectsInstructionMWD05, _
                modPublicValues.FormType.ArchitectsInstructionMWDSCOT05, _
                modPublicValues.FormType.ArchitectsInstructionIC11, _
                modPublicValues.FormType.ArchitectsInstructionICD11, _
                modPublicValues.FormType.ArchitectsInstructionMW11, _
                modPublicValues.FormType.ArchitectsInstructionMWSCOT11, _
                modPublicValues.FormType.ArchitectsInstructionMWD11, _
                modPublicValues.FormType.ArchitectsInstructionMWDSCOT11

                Me.txtContractSum.Text = m_clsData.GetCurrency & "  Amount of Contract Sum/Tender Price "

            ' For the 2016 combined types and the design-and-build types, the subtotal label and
            ' the contract date row are hidden. These types also get their own signing note and a
            ' terms sentence built below.
            Case modPublicValues.FormType.ACAInstructionSBC16, modPublicValues.FormType.ACAInstructionSBCSCOT16, _
                modPublicValues.FormType.ACAInstructionIC16, _
                modPublicValues.FormType.ACAInstructionICD16, _
                modPublicValues.FormType.ACAInstructionMW16, _
                modPublicValues.FormType.ACAInstructionMWSCOT16, _
                modPublicValues.FormType.ACAInstructionMWD16, _
                modPublicValues.FormType.ACAInstructionMWDSCOT16, _
                modPublicValues.FormType.InstructionDB05, _
                modPublicValues.FormType.InstructionDB11, _
                 modPublicValues.FormType.InstructionDB16

                Me.txtContractSum.Text = m_clsData.GetCurrency & "  Amount of Contract Sum/Tender Price "
                lblSubtotal.Visible = False
                Me.Label32.Text = "To be signed and dated by or for the issuer named above"
                txtFooterNote.Text = "For SBC / IC/ ICD / MW / MWD Contracts"
                txtRiba.Text = "© RIBA Publishing 2017"

                Label16.Visible = False 'Dated
                lblContractDate.Visible = False 'the actual date

                ' The terms text is built as "Under the terms of the ", then a contract code
                ' passed through modPublicMethods.FixedWidth with width 20, then "Building
                ' contract dated " and the long contract date. ACAInstructionSBCSCOT16 adds no
                ' code, so its text runs straight into "Building contract dated".
                Dim strTerms As String = "Under the terms of the "

                Select Case m_enuFormType

                    Case modPublicValues.FormType.ACAInstructionSBC16
                        strTerms &= modPublicMethods.FixedWidth("SBC", 20)

                    Case modPublicValues.FormType.ACAInstructionIC16
                        strTerms &= modPublicMethods.FixedWidth("IC", 20)

                    Case modPublicValues.FormType.ACAInstructionICD16
                        strTerms &= modPublicMethods.FixedWidth("ICD", 20)

                    Case modPublicValues.FormType.ACAInstructionMW16
                        strTerms &= modPublicMethods.FixedWidth("MW", 20)

                    Case modPublicValues.FormType.ACAInstructionMWD16
                        strTerms &= modPublicMethods.FixedWidth("MWD", 20)

                    Case modPublicValues.FormType.ACAInstructionMWSCOT16
                        strTerms &= modPublicMethods.FixedWidth("MW/SCOT", 20)

                    Case modPublicValues.FormType.ACAInstructionMWDSCOT16
                        strTerms &= modPublicMethods.FixedWidth("MWD/SCOT", 20)

                    ' Design-and-build types relabel the captions. txtFooterNote is assigned twice
                    ' here, and the later empty assignment is what remains.
                    Case modPublicValues.FormType.InstructionDB05, modPublicValues.FormType.InstructionDB11, modPublicValues.FormType.InstructionDB16
                        strTerms &= modPublicMethods.FixedWidth("DB", 20)
                        txtFooterNote.Text = "For DB16 Contracts"

                        Label7.Text = "Employer's Agent"
                        Label10.Text = "From Employer"
                        Label12.Text = "To Contractor"
                        txtFooterNote.Text = ""
                        txtContractSum.Text = m_clsData.GetCurrency & "  Amount of Contract Sum/Tender Price "
                    Case modPublicValues.FormType.ACAInstructionSBCSCOT16
                        'do nothing

                End Select


                strTerms = strTerms & "Building contract dated " & m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)
                lblTerms.Text = strTerms

            ' The generic type hides the distribution panel, relabels the address captions for an
            ' employer's agent and uses a fixed terms sentence with no contract date.
            Case modPublicValues.FormType.ArchitectsInstructionOther

                Me.pnlDistribution.Visible = False


                Me.Label7.Text = "Employer's Agent"
                Me.Label10.Text = "From Employer"
                Me.Label12.Text = "To Contractor"

                Me.Label32.Text = "To be signed by or for the Employer."

                txtFooterNote.Text = ""

                Me.txtContractSum.Text = m_clsData.GetCurrency & "  Amount of Contract Sum/Tender Price "

                With lblTerms
                    .Text = "Under the terms of the above-mentioned Contract, the following instruction is issued:"
                End With

            ' The older contract types keep the designer's captions, footer and terms text
            ' unchanged.
            Case modPublicValues.FormType.CAInstructionJCT, modPublicValues.FormType.CAInstructionSBC05, modPublicValues.FormType.CAInstructionSBCSCOT05, modPublicValues.FormType.CAInstructionIFC, _
                modPublicValues.FormType.CAInstructionMW, modPublicValues.FormType.CAInstruction80, modPublicValues.FormType.CAInstructionSBC11, modPublicValues.FormType.CAInstructionSBCSCOT11, _
                modPublicValues.FormType.ArchitectsInstructionJCT, modPublicValues.FormType.ArchitectsInstructionSBC05, modPublicValues.FormType.ArchitectsInstructionSBCSCOT05, modPublicValues.FormType.ArchitectsInstructionIFC, _
                modPublicValues.FormType.ArchitectsInstructionMW, modPublicValues.FormType.ArchitectsInstruction80, modPublicValues.FormType.ArchitectsInstructionSBC11, modPublicValues.FormType.ArchitectsInstructionSBCSCOT11

                'do nothing

        End Select


    End Sub

#End Region

#Region " Calculate Height Of Instructions Panel "

    ''' <summary>
    ''' Sets pnlItems to a base of 100 plus every item's height plus 30. Three items of height 120
    ''' give 100 + 360 + 30 = 490. With no collection yet, the panel keeps its current height.
    ''' </summary>
    Private Sub CalculateItemsPanelHeight()

        If Not m_colAIItem Is Nothing Then
            Dim intcount As Integer = m_colAIItem.Count
            Dim intHeight As Integer = 100

            For Each item As SynoNia.AiItem In m_colAIItem
                intHeight += item.Height
            Next
            pnlItems.Height = intHeight + 30
        End If
    End Sub
#End Region

#Region " fillItems "

    ''' <summary>
    ''' Creates one AiItem control per stored item, docked to the bottom of pnlItems and added to
    ''' m_colAIItem in the same order. If there are no stored items, one blank placeholder item is
    ''' created instead. Layout is suspended while the controls are added and resumed after the
    ''' panel height is recalculated.
    ''' </summary>
    Private Sub FillItems()

        Me.SuspendLayout()
        pnlItems.SuspendLayout()

        ' GetAIItemCount minus one is the last zero-based index. With no items it is -1, so the
        ' loop is skipped and the placeholder branch runs.
        Dim intCount1 As Integer = m_clsData.GetAIItemCount - 1

        ' The collection is created only once and then reused, so later calls append to the same
        ' collection.
        If m_colAIItem Is Nothing Then m_colAIItem = New Collection

        Dim strItemNo As String
        Dim strInstructionType As String
        Dim strItemTitle As String
        Dim strItemDescription As String
        Dim decItemOmission As Decimal
        Dim decItemAddition As Decimal
        Dim ctlDDLV As SynoNia.AiItem
        ' property changed to accept data table
        Dim dataTableDDLV As DataTable

        ' The item-type table is fetched once and the same table is passed to every item control
        ' built in the loop.
        dataTableDDLV = Me.m_objProjectStore.GetInstructionItemTypes

        For intCount As Integer = 0 To intCount1
            strItemNo = m_clsData.AIItemNumber(intCount)
            strInstructionType = m_clsData.AIInstructionType(intCount)
            strItemTitle = m_clsData.AIItemTitle(intCount).Trim
            strItemDescription = m_clsData.AIItemDescription(intCount)
            decItemOmission = m_clsData.GetAIOmissionItem(intCount)
            decItemAddition = m_clsData.GetAIAdditionItem(intCount)

            ctlDDLV = New SynoNia.AiItem(strItemNo, _
                                strInstructionType, _
                                strItemTitle, _
                                strItemDescription, _
                                decItemOmission, _
                                decItemAddition, _
                                dataTableDDLV, _
                                m_clsData.IsFormIssued, False)

            ctlDDLV.Dock = DockStyle.Bottom

            Me.pnlItems.Controls.Add(ctlDDLV)

            AddToMemberCollection(ctlDDLV)

            ' Pumps pending window messages so the progress bar can repaint between items. Other
            ' queued events are also handled at this point.
            Application.DoEvents()

            If blnUsingProgressBar Then
                RaiseEvent UpdateAIProgressBar(intCount)
            End If


        Next

        ' The placeholder uses default Title and Description text, zero amounts and a final
        ' argument of True. Controls built from stored data pass False.
        If intCount1 < 0 Then

            ctlDDLV = New SynoNia.AiItem("", _
                                Nothing, _
                                "Title", _
                                "Description", _
                                "0.00", _
                                "0.00", _
                                dataTableDDLV, _
                                m_clsData.IsFormIssued, True)

            ctlDDLV.Dock = DockStyle.Bottom

            Me.pnlItems.Controls.Add(ctlDDLV)

            Application.DoEvents()

            AddToMemberCollection(ctlDDLV)

        End If

        Application.DoEvents()
        ' Runs after every control is added, so the height sum includes all items.
        CalculateItemsPanelHeight()

        pnlItems.ResumeLayout()
        Me.ResumeLayout()
    End Sub

#End Region

#Region " Paint Events "
    'Override the paint events to draw the tops
    Private Sub pnlSubtotal_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlSubtotal.Paint
        Dim objGraphics As Graphics = e.Graphics
        ' The pen is disposed by Using. The rectangle is inset one pixel on the left and shrunk by
        ' 2 in width and 1 in height, so the whole border falls inside the panel's client area.
        Using objPen As New Pen(m_objCP.CAF_Gray4, 1)
            With pnlSubtotal
                objGraphics.DrawRectangle(objPen, 1, 0, .Width - 2, .Height - 1)
            End With
        End Using
    End Sub
#End Region

#Region " Resize Events "

    ''' <summary>
    ''' Only the palette reference is released here.
    ''' </summary>
    Private Sub frmEditorInstruction_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        m_objCP = Nothing

    End Sub

    ' Hosted on a tab the form gets no Closing, so the project store events are released when it
    ' is destroyed.
    Private Sub frmEditorInstruction_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

        m_objProjectStore = Nothing

    End Sub


    ''' <summary>
    ''' Re-runs MeasureString on the address labels with their full original texts whenever the
    ''' centre panel changes size.
    ''' </summary>
    Private Sub pnlTopCentre_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlTopCentre.Resize

        Dim altLabels() As Label = {lblContractDate, _
                                    lblWorksAdd, _
                                    lblWorks, _
                                    lblContractorAdd, _
                                    lblContractor, _
                                    lblEmployerAdd, _
                                    lblEmployer, _
                                    lblIssuedByAdd, _
                                    lblIssuedBy}

        ' m_strOriginalText is Nothing until SetData has run, and a Resize can arrive before that,
        ' for example during layout in InitializeComponent.
        If (m_strOriginalText IsNot Nothing) Then MeasureString(altLabels, m_strOriginalText)


    End Sub


#End Region

#Region " Validation "

    ''' <summary>
    ''' Checks each item's addition and omission for numeric text and for a limit of 9,999,999.99.
    ''' Each item starts a new message with the header line, and any problems are appended to it.
    ''' The first invalid item adds a closing line and stops the loop. A valid item clears the
    ''' message, so a valid form returns True with an empty message. An item with an addition of
    ''' 12,000,000 returns False with the header, the addition-limit sentence and the closing line.
    ''' </summary>
    Public Function ValidateForm(ByRef strMessage As String) As Boolean

        Dim blnValid As Boolean = True

        For Each item As SynoNia.AiItem In m_colAIItem

            strMessage = String.Format("This form needs to be corrected before it can be issued.{0}{0}", Environment.NewLine)

            If Not IsNumeric(item.sItemAddition) Then
                blnValid = False
                strMessage += "The addition amount must be a numeric value."
            End If

            If Not IsNumeric(item.sItemOmission) Then
                blnValid = False
                strMessage += "The omit amount must be a numeric value."
            End If

            If CDbl(item.ItemAddition) > 9999999.99 Then
                blnValid = False
                strMessage += "The addition amount must be less than £10,000,000.00."
            End If
            If CDbl(item.ItemOmission) > 9999999.99 Then
                blnValid = False
                strMessage += "The omit amount must be less than £10,000,000.00."
            End If

            If Not blnValid Then

                strMessage += String.Format("{0}{0}Please correct this error in the selected AI and try again.", Environment.NewLine, item.ItemNumber)
                Exit For
            Else
                strMessage = String.Empty
            End If

        Next

        Return blnValid

    End Function

#End Region

#Region " Save Form "
    ''' <summary>
    ''' Recalculates the totals, then copies every item in collection order into an sttItemType
    ''' array and passes it to m_clsData.SaveAIForm. If m_colAIItem is Nothing, nothing is saved.
    ''' The function returns True in every path that finishes.
    ''' </summary>
    Public Function SaveForm() As Boolean
        'Validation

        For Each item As SynoNia.AiItem In m_colAIItem
            If Not IsNumeric(item.ItemAddition) OrElse Not IsNumeric(item.ItemOmission) OrElse CDbl(item.ItemAddition) > 9999999.99 OrElse CDbl(item.ItemOmission) > 9999999.99 Then
                'user validation
            End If
        Next


        'Recalculate Sum

        RecalculateSum()


        'Actual Save

        Dim intNumOfItems As Integer
        Dim intItem As Integer
        Dim objAIItem As SynoNia.AiItem
        Dim arrItems() As sttItemType = Nothing

        If Not m_colAIItem Is Nothing Then

            intNumOfItems = m_colAIItem.Count
            For intCount As Integer = 1 To intNumOfItems

                ' ReDim Preserve grows the array one slot at a time and keeps earlier entries.
                ' intItem counts from 0 while intCount follows the 1-based Collection, so with 3
                ' items, intCount 1..3 fill arrItems(0..2).
                ReDim Preserve arrItems(intItem)

                objAIItem = m_colAIItem.Item(intCount)

                With objAIItem
                    arrItems(intItem).Number = .ItemNumber
                    arrItems(intItem).Type = .ItemType
                    arrItems(intItem).Title = .ItemTitle
                    arrItems(intItem).Description = .ItemDescription
                    arrItems(intItem).Addition = .ItemAddition
                    arrItems(intItem).Omission = .ItemOmission
                End With

                intItem += 1

            Next

            ' If the collection exists but is empty, arrItems is still Nothing when it is passed
            ' here.
            m_clsData.SaveAIForm(arrItems)

        End If

        Return True

    End Function

#End Region

#Region " LostFocus Events "

    ''' <summary>
    ''' The add and omit lost-focus paths both recalculate the totals after an amount is edited.
    ''' </summary>
    Private Sub LostFocusOnAdd()
        RecalculateSum()
    End Sub

    Private Sub LostFocusOnOmit()
        RecalculateSum()
    End Sub

#End Region

    ''' <summary>
    ''' Forwards the format-button request along with the issued flag, so the listener also learns
    ''' whether the form is issued.
    ''' </summary>
    Private Sub DoHighlightFormatButtons(ByRef whecSender As WinHTMLEditor.HTMLEditor)

        RaiseEvent HighlightFormatButtons(whecSender, m_clsData.IsFormIssued)

    End Sub

#Region " Item Handling "

    ''' <summary>
    ''' Sets pnlMiddle to pnlMiddleTop's height counted twice plus pnlItems, then adds 100 on the
    ''' first call and 30 afterwards. With a top of 40 and items of 490, the first call gives 670
    ''' and later calls give 600. Any exception is caught and discarded, leaving the heights as they
    ''' were.
    ''' </summary>
    Private Sub ItemResize()

        Try
            If m_colAIItem Is Nothing Then Exit Sub

            Dim intHeight As Integer = 0

            intHeight += pnlMiddleTop.Height
            intHeight += pnlItems.Height

            If m_blnFirstCall Then
                pnlMiddle.Height = intHeight + pnlMiddleTop.Height + 100
            Else
                pnlMiddle.Height = intHeight + pnlMiddleTop.Height + 30
            End If

            ' Cleared here so only the first resize after Populate gets the larger padding.
            m_blnFirstCall = False
            AdjustPnlMainHeight()

        Catch ex As Exception
            Dim strError As String = ex.Message
            Dim strStackTraceError = ex.ToString
        End Try
    End Sub

    ''' <summary>
    ''' Sets pnlMain to 20 plus the summed heights of its six stacked panels. It then raises
    ''' pnlMainHeightChange with the new height so the host can update its scroll area.
    ''' </summary>
    Public Sub AdjustPnlMainHeight()

        Dim intHeight As Integer = 0

        pnlMain.SuspendLayout()

        intHeight = pnlTop.Height + _
            pnlMiddle.Height + _
            pnlMiddleBottom.Height + _
            pnlSum.Height + _
            pnlDistribution.Height + _
            pnlFoot.Height

        pnlMain.Height = 20 + intHeight
        RaiseEvent pnlMainHeightChange(pnlMain.Height)


        pnlMain.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Appends a blank item control, recalculates the heights from pnlItems up to pnlMain, and
    ''' tells the host to scroll to the bottom and update its item count. It then marks the form
    ''' dirty.
    ''' </summary>
    Public Sub AddAIItem()

        Me.SuspendLayout()

        Dim objPS As DataTable = m_objProjectStore.GetInstructionItemTypes

        Dim dataTableDDLV As DataTable = m_objProjectStore.GetInstructionItemTypes

        Dim ctlDDLV = New SynoNia.AiItem("", _
                            Nothing, _
                            "Title", _
                            "Description", _
                            "0.00", _
                            "0.00", _
                            dataTableDDLV, _
                            m_clsData.IsFormIssued, True)

        ctlDDLV.Dock = DockStyle.Bottom

        Me.pnlItems.Controls.Add(ctlDDLV)

        AddToMemberCollection(ctlDDLV)


        ' CalculateItemsPanelHeight must run before ItemResize, because ItemResize reads the
        ' pnlItems height set here.
        CalculateItemsPanelHeight()
        ItemResize()
        Refresher()

        RaiseEvent pnlMainHeightChange(pnlMain.Height)
        RaiseEvent ScrollToBottom()
        RaiseEvent ItemCountChanged(m_colAIItem.Count)

        MakeDirty()

        Me.ResumeLayout()

    End Sub


    ''' <summary>
    ''' Removes every selected AiItem from both pnlItems.Controls and m_colAIItem, then recalculates
    ''' totals and heights, reports the new count and marks the form dirty. A control at zero-based
    ''' index i is removed from the 1-based collection at i + 1. This relies on both holding the
    ''' items in the same order, which the add paths keep.
    ''' </summary>
    Public Sub DeleteAIItem()

        Me.SuspendLayout()

        Dim intCount As Integer
        Dim intButtonCount As Integer = Me.pnlItems.Controls.Count

        For intCount = 0 To intButtonCount - 1

            If TypeOf (Me.pnlItems.Controls.Item(intCount)) Is SynoNia.AiItem Then

                Dim ctlDDLV = CType(Me.pnlItems.Controls.Item(intCount), SynoNia.AiItem)

                If ctlDDLV.isSelected Then

                    Dim objItem = Me.pnlItems.Controls.Item(intCount)
                    Me.pnlItems.Controls.Remove(Me.pnlItems.Controls.Item(intCount))

                    ' After a removal the following controls shift down one place. Stepping
                    ' intCount back and re-reading the count makes the loop check the control that
                    ' moved into the freed slot.
                    m_colAIItem.Remove(intCount + 1)
                    intCount -= 1
                    intButtonCount = Me.pnlItems.Controls.Count

                End If

            End If
            If intCount = intButtonCount - 1 Then Exit For
        Next

        RecalculateSum()

        CalculateItemsPanelHeight()
        ItemResize()
        Refresher()

        RaiseEvent ItemCountChanged(m_colAIItem.Count)

        MakeDirty()

        Me.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Appends the item to m_colAIItem first, then attaches its event handlers through
    ''' AddActiveItemEvents. Any exception from either step is caught and ignored, so the caller
    ''' carries on.
    ''' </summary>
    Private Sub AddToMemberCollection(ByVal objItem As SynoNia.AiItem)

        Try
            m_colAIItem.Add(objItem)
            AddActiveItemEvents(objItem)
        Catch ex As Exception
        End Try

    End Sub

#End Region

#Region " Events "

    ''' <summary>
    ''' Raised by FillItems with each zero-based item index and by Populate with the total count,
    ''' both only while blnUsingProgressBar is True.
    ''' </summary>
    Public Event UpdateAIProgressBar As UpdateAIProgressBarEventHandler
#End Region

End Class
