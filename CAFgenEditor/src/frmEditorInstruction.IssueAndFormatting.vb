' Implements the instruction editor's item handling, cost totals, issuing and text formatting.
' Each item control placed in pnlItems is also kept in m_colAIItem. Active items have their events
' routed to handlers here, which re-raise form-level events, track the activated item for the
' formatting commands, and mark every item dirty or clean. RecalculateSum derives the cost fields
' from visible items. PrepareToIssue validates, asks for confirmation, then saves and issues
' through m_clsData, while GetDirtyForm saves into a temporary clone. The rest keeps labels,
' footer text and panel highlighting in step with m_clsData and m_enuFormType.
Option Compare Text
Option Explicit On

Imports System.Collections.ObjectModel
Imports System.Dynamic
Imports System.Xml
Imports CafGenEditor.modGeneralFunctions
Imports CafGenEditor.modPublicMethods
Imports CaltaDor
Imports SynoNia
Imports SynoNia.modUIConstants
Imports CAFgenConsts.modPublicValues
Imports SynoNia.modUIMethods
Imports Config = CAFgenConsts.modPublicValues.XMLConfig
Imports Altova.Types

Partial Public Class frmEditorInstruction
    Inherits Form

#Region "Public Enums, Events and Properties"

#End Region

#Region "Private Variables"

#Region "Look and Feel"
#End Region

#End Region

#Region "Private Functions and Subs"

    ''' <summary>
    ''' Places the pending m_objItem both on the items panel and in m_colAIItem, creating the
    ''' collection on first use, then sets RelFinished. Any exception is swallowed, so steps that
    ''' already ran stay done, and RelFinished is left unset when a step fails.
    ''' </summary>
    Private Sub AddToMemberCollectionAsync()
        Try
            Me.pnlItems.Controls.Add(Me.m_objItem)

            ' Lazy creation lets the first item added also create the collection that
            ' DirtyAllItems and DoSpellCheck later walk.
            If m_colAIItem Is Nothing Then m_colAIItem = New Collection
            m_colAIItem.Add(Me.m_objItem)

            ' Inactive items get no handlers here, unlike AddActiveItemEvents, so they never
            ' report dirtiness, resizing or activation back to the form.
            AddInactiveItemEvents(Me.m_objItem)
            RelFinished = True
        Catch
            ' Do nothing
        End Try
    End Sub
    ''' <summary>
    ''' Intentionally receives an item without wiring anything, keeping inactive items passive.
    ''' </summary>
    Private Sub AddInactiveItemEvents(ByVal objItem As SynoNia.AiItem)
    End Sub

    ''' <summary>
    ''' Routes every interactive event of one item to the form's handlers. AddHandler does not check
    ''' for duplicates, so calling this twice for the same item makes each handler run twice per
    ''' event.
    ''' </summary>
    Private Sub AddActiveItemEvents(ByVal objItem As SynoNia.AiItem)
        Try
            AddHandler objItem.LostFocusOnAdd, AddressOf LostFocusOnAdd
            AddHandler objItem.LostFocusOnOmit, AddressOf LostFocusOnOmit
            'Wire up the show instructional items event so that
            'when the AI gets infront of an 'instructional item'
            'the form (via the parent object) pops up (or hides it).
            AddHandler objItem.ShowInstructionTypeList, AddressOf ShowInstructionTypeList

            'Events used for sizing etc. Inactive items don't need these.
            'Essentially all manner of events to show, hide, make dirty
            AddHandler objItem.Dirty, AddressOf MakeDirty
            AddHandler objItem.Activated, AddressOf SetItemActivated
            AddHandler objItem.MakeClean, AddressOf MakeClean
            ' Lets an item's size change recompute the panel height so the items stack without
            ' overlap.
            AddHandler objItem.ResizeItemsPanel, AddressOf CalculateItemsPanelHeight
            AddHandler objItem.FilterBullets, AddressOf FilterBulletsInPastedText
            AddHandler objItem.HighlightFormatButtons, AddressOf DoHighlightFormatButtons
            AddHandler objItem.ThingResized, AddressOf ItemResize

            ' Item-level shortcut events are forwarded through small Raise* wrappers so the parent
            ' of this form sees them as its own events.
            AddHandler objItem.PrintPreviewContractSumOnly, AddressOf RaisePrintPreviewContractSumOnly

            're-raise specific parent class events
            AddHandler objItem.SaveForm, AddressOf RaiseSaveFormEvent
            ' Any exception from wiring is swallowed, which can leave an item with only some of
            ' its handlers attached.
            AddHandler objItem.PrintForm, AddressOf RaisePrintFormEvent
        Catch
            'Nothing much can be done here.
        End Try

    End Sub

    ''' <summary>
    ''' The form-level Clean event is raised only on request, but every item's IsDirty is reset
    ''' either way, so callers can clean silently after a save they started themselves.
    ''' </summary>
    Public Sub MakeClean(ByVal blnRaiseevent As Boolean)
        'Clean all items
        If blnRaiseevent = True Then
            RaiseEvent Clean()
        End If
        DirtyAllItems(False)
    End Sub

    ''' <summary>
    ''' Any single item turning dirty marks the whole form and every item dirty, not just the item
    ''' that changed.
    ''' </summary>
    Private Sub MakeDirty()
        'Dirty all items
        RaiseEvent Dirty()
        DirtyAllItems(True)
    End Sub

    ''' <summary>
    ''' Walks m_colAIItem rather than the panel, so it reaches items kept in the collection even if
    ''' hidden. It expects the collection to exist, because For Each over Nothing raises a
    ''' NullReferenceException.
    ''' </summary>
    Private Sub DirtyAllItems(ByVal blnIsDirty As Boolean)
        'Dirty or clean all items
        For Each objItem As SynoNia.AiItem In m_colAIItem
            objItem.IsDirty = blnIsDirty
        Next
    End Sub

    ''' <summary>
    ''' Re-raises an item's contract-sum-only print preview request as this form's own event.
    ''' </summary>
    Private Sub RaisePrintPreviewContractSumOnly()
        RaiseEvent PrintPreviewContractSumOnly()
    End Sub

    ''' <summary>
    ''' Turns an item's save shortcut into SaveFormViaShortcut for the hosting window to handle.
    ''' </summary>
    Private Sub RaiseSaveFormEvent()
        RaiseEvent SaveFormViaShortcut()
    End Sub

    ''' <summary>
    ''' Turns an item's print shortcut into PrintFormViaShortcut for the hosting window to handle.
    ''' </summary>
    Private Sub RaisePrintFormEvent()
        RaiseEvent PrintFormViaShortcut()
    End Sub

    ''' <summary>
    ''' Only the most recently activated item is remembered. It is not cleared here, so formatting
    ''' keeps targeting it until another item activates.
    ''' </summary>
    Private Sub SetItemActivated(ByVal activatedAI As SynoNia.AiItem)
        m_objCurrentActivatedAI = activatedAI
    End Sub

    ''' <summary>
    ''' A missing palette falls back to a new default ColourPalette. The palette is stored in
    ''' m_objCP because DisableAllAIItems and the issue-reason input box reuse it.
    ''' </summary>
    Public Sub LoadTheme(Optional ByVal objCP As ColourPalette = Nothing)
        If objCP Is Nothing Then objCP = New ColourPalette
        m_objCP = objCP

        ' The form background is a fixed mid grey rather than a palette colour, so only the draft
        ' label follows the theme here.
        Me.BackColor = Color.FromArgb(CType(128, Byte), CType(128, Byte), CType(128, Byte))
        Me.lblDraft.ForeColor = objCP.CAF_Gray4

        Dim intLoop As Integer = pnlItems.Controls.Count - 1

    End Sub

    ''' <summary>
    ''' Sums omissions and additions over visible AiItem controls only, skipping other panel
    ''' controls and hidden items. For example, omissions 100 and 50 with additions 300 give This
    ''' Instruction 300 - 150 = 150. With a contract sum of 1000 and previous instructions of 200,
    ''' the adjusted total is 1000 + 200 + 150 = 1350.
    ''' </summary>
    Private Sub RecalculateSum()
        Dim I As Integer
        Dim objItem As SynoNia.AiItem
        Dim decRunningOmitTotal As Decimal
        Dim decRunningAddTotal As Decimal
        Dim decThisIns As Decimal

        ' The loop runs backwards, which does not change the totals since addition is
        ' order-independent.
        For I = Me.pnlItems.Controls.Count - 1 To 0 Step -1
            If TypeOf Me.pnlItems.Controls.Item(I) Is SynoNia.AiItem Then
                If Me.pnlItems.Controls.Item(I).Visible = True Then
                    objItem = CType(Me.pnlItems.Controls.Item(I), SynoNia.AiItem)
                    decRunningOmitTotal = decRunningOmitTotal + objItem.ItemOmission
                    decRunningAddTotal = decRunningAddTotal + objItem.ItemAddition
                End If
            End If
        Next

        Me.txtFldTotalOmit.Text = FormatValue(decRunningOmitTotal)
        Me.txtFldTotalAdd.Text = FormatValue(decRunningAddTotal)

        ' Omissions reduce the instruction's value, so the net is additions minus omissions and
        ' can be negative.
        decThisIns = decRunningAddTotal - decRunningOmitTotal
        Me.txtFldThisIns.Text = FormatValue(decThisIns)

        ' The contract sum and previous total are read back from their text boxes, so CDec raises
        ' an exception if either box holds text that is not a number.
        Me.txtFldAdjusted.Text = FormatValue(CDec(Me.txtFldContractSum.Text) + CDec(Me.txtFldPreviousIns.Text) + decThisIns)

    End Sub

    ''' <summary>
    ''' Saves first so the issued record matches what is on screen, then asks for a reason and
    ''' issues under the current draft number.
    ''' </summary>
    Private Sub IssueForm()
        'Get the nbr of this instruction, if it exists
        Dim intNumber As Integer
        Dim strReason As String

        'Before issuing the form, always save it first
        SaveForm()
        ' The reason box is themed with m_objCP, so LoadTheme should have run before issuing.
        strReason = ShowIssueReasonInputBox(m_objCP)

        'Call clsCAFgenData issue method and get the issue nbr
        intNumber = m_clsData.DraftNo
        ' The draft number is read just before the call, so the issue uses whatever number the
        ' data object holds after SaveForm.
        m_clsData.IssueForm(m_enuFormType, intNumber, m_objProjectStore, strReason)

    End Sub

#End Region

#Region "Public Interface"
    ''' <summary>
    ''' Reapplies the theme with a true flag to each AiItem on the panel. Controls are indexed from
    ''' zero, unlike m_colAIItem.
    ''' </summary>
    Private Sub DisableAllAIItems()
        For I = 0 To Me.pnlItems.Controls.Count - 1
            If TypeOf Me.pnlItems.Controls.Item(I) Is SynoNia.AiItem Then
                CType(Me.pnlItems.Controls.Item(I), SynoNia.AiItem).LoadTheme(True, m_objCP)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the item's type combo from the first column of each row of GetInstructionItemTypes,
    ''' with "None" always first. If the combo had text, the matching entry is reselected, and an
    ''' unmatched text leaves "None" selected at index 0. An empty combo instead gets a grey italic
    ''' prompt inserted ahead of "None".
    ''' </summary>
    Private Sub ShowInstructionTypeList(ByRef r_cmbType As ComboBox)
        'PURPOSE: According to the type of instruction (AI or QS) it may contain 
        ' it populates the Formtype combolist.
        ' i.e. QS can issue Cost substitution insurtuctions

        Dim rstLocal As DataTable
        Dim strInitialChoice As String
        Dim I As Integer
        Dim objType As ComboBox

        rstLocal = m_objProjectStore.GetInstructionItemTypes
        ' The current text is captured before Items.Clear, because clearing would lose it.
        strInitialChoice = r_cmbType.Text.ToString
        objType = r_cmbType

        With objType
            .Items.Clear()
            .Items.Add("None")
            ' Selecting "None" before the matching loop is the fallback when the earlier text no
            ' longer appears among the loaded types.
            .SelectedIndex = 0
            For Each rowItem As DataRow In rstLocal.Rows
                .Items.Add(rowItem.Item(0))
            Next
            ' Any non-empty earlier text, "None" included, goes to the matching loop, and only an
            ' empty text gets the prompt. For example, text matching the third loaded type selects
            ' index 3, because "None" occupies index 0.
            If strInitialChoice <> "" OrElse strInitialChoice = "None" Then
                For I = 0 To .Items.Count - 1
                    If strInitialChoice = .Items(I).ToString Then
                        .SelectedIndex = I
                        Exit For
                    End If
                Next
            Else
                ' Inserting at index 0 pushes "None" to index 1, so in this case a selected index
                ' of 0 means the prompt, not "None".
                .Items.Insert(0, "Type (for Cost Tracking Report)")
                .ForeColor = Color.Gray
                .SelectedIndex = 0
                .Font = New Font(.Font, FontStyle.Italic)
            End If
        End With

    End Sub

    ''' <summary>
    ''' Returns True only when the form validates, the user confirms and IssueForm has run. A
    ''' validation failure returns False after showing the error. When the user answers No, the
    ''' function ends without a Return, so the Boolean default of False comes back.
    ''' </summary>
    Public Function PrepareToIssue() As Boolean
        Dim strError As String = ""

        If ValidateForm(strError) Then
            Dim message As String = ""

            'Check if adapters (JCT) were issued. Only JCT form has adapters
            If Not m_clsData.IsIssuedFormsExistInContract Then
                message = WARNING_FIRST_ISSUED_FORM
            End If

            'Issue required! Get permission from the user
            If MessageBox.Show(WARNING_ISSUE + message + vbCrLf + "Do you want to continue?", CAFgenConsts.modPublicValues.ProductName,
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                               MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                'Issue now
                IssueForm()
                Return True
            End If
        Else
            'Form is not valid
            MessageBox.Show(strError, CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If

    End Function

    ''' <summary>
    ''' Returns a copy of the on-screen instruction with the current edits saved into it, leaving
    ''' the loaded contract and form objects unchanged. It does this by swapping m_clsData for a
    ''' clone so that SaveForm writes into the clone. The clone is used only to read properties, as
    ''' the comment below states.
    ''' </summary>
    <CLSCompliant(False)>
    Public Function GetDirtyForm() As ArchitectsInstructionType
        ''' PURPOSE: When called it returns the ArchitectInstructionType (DOM class) 
        ''' associated to the selected Instruction.
        ''' The clone is ment to replicate the object that contains all the information of the form on screen.
        ''' The clone is being used by other classes ONLY to extract certain properties (ex: IssueNumber, NotesSigned).

        Dim objArchitectInstrCloned As ArchitectsInstructionType
        Dim objNewData As clsCAFgenData
        Dim objDataCurrent As clsCAFgenData
        Dim docContractForm As Xml.XmlDocument = New Xml.XmlDocument()
        Dim docArchitectInstr As Xml.XmlDocument = New Xml.XmlDocument()
        Dim objContractType As ContractType
        Dim strXMLContract As String
        Dim strXMLArchitectInstr As String

        ''Get the current clsCAFgenData (that is the current selected Architect Instruction on screen)
        objDataCurrent = m_clsData

        ''Clone the selected contract. The original must be left unchanged
        strXMLContract = CType(m_clsData.Contract.getDOMNode(), XmlElement).OuterXml
        docContractForm.LoadXml(strXMLContract)
        objContractType = New ContractType(docContractForm)

        ''Clone the selected Architect Instruction. The original must be left unchanged
        strXMLArchitectInstr = CType(m_clsData.Form.GetDOMNode, XmlElement).OuterXml
        docArchitectInstr.LoadXml(strXMLArchitectInstr)
        objArchitectInstrCloned = New ArchitectsInstructionType(docArchitectInstr)

        ''Create a new clsCAFgenData that has the cloned values instead of the original ones
        objNewData = New clsCAFgenData(objContractType)
        objNewData.Form = objArchitectInstrCloned

        ''Assign the new object to the clsCAFgenData variable
        m_clsData = objNewData

        ' An issued form is not saved into the clone, so the copy then reflects the stored form as
        ' cloned.
        If Not m_clsData.IsFormIssued Then
            SaveForm()
        End If

        ''Assign back the initial clsCAFgenData object to avoid modification of the original object
        m_clsData = objDataCurrent
        Return objArchitectInstrCloned
    End Function

    ''' <summary>
    ''' Resets every wait cursor first so any spell-check dialog is usable. It then checks items in
    ''' m_colAIItem order and returns False at the first item whose check fails, or True once the
    ''' last item passes. A missing or empty collection returns the Boolean default, False.
    ''' </summary>
    Public Function DoSpellCheck() As Boolean

        Me.UseWaitCursor = False
        Me.Cursor = Cursors.Default
        Application.UseWaitCursor = False
        pnlMain.UseWaitCursor = False

        Dim i As Integer

        If m_colAIItem Is Nothing Then Exit Function

        ' Collection indexes start at 1, so the loop runs from 1 to Count inclusive.
        For i = 1 To m_colAIItem.Count
            If m_colAIItem.Item(i).doSpellCheck = False Then
                DoSpellCheck = False
                Exit Function
            ElseIf i = m_colAIItem.Count Then
                DoSpellCheck = True
                Exit Function
            End If
        Next

    End Function

#End Region

    Private Sub chkIncludeCost_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' Issued forms keep the company details they were issued with, so store changes refresh the
    ''' labels only while the form is still a draft.
    ''' </summary>
    Private Sub m_objProjectStore_CompanyDetailsChanged(ByVal strCompanyID As String, ByVal company As CaltaDor.ContactType) Handles m_objProjectStore.CompanyDetailsChanged
        If m_clsData.IsFormIssued Then
            Return
        End If

        UpdateCompaniesOnInterface()
    End Sub

    ''' <summary>
    ''' Re-reads the issued-by, employer, contractor and works names and addresses, plus the
    ''' contract date, from m_clsData into the m_str* fields and the labels.
    ''' </summary>
    Private Sub UpdateCompaniesOnInterface()
        m_strIssuedByName = m_clsData.Item(False)
        m_strIssuedByAdd = m_clsData.GetFormAddress(AddressType.IssuedBy, False)
        m_strEmployerName = m_clsData.EmployerName
        m_strEmployerAdd = m_clsData.GetFormAddress(AddressType.Employer, False)
        m_strContractorName = m_clsData.ContractorName
        m_strContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor, False)
        m_strWorksName = m_clsData.WorksName
        m_strWorksAdd = m_clsData.GetFormAddress(AddressType.Works, False)
        m_strContractDate = m_clsData.ContractDate

        'cache nonempty name ,address and dates
        Dim strCachedData(8) As String
        strCachedData(0) = New String(m_strContractDate)
        strCachedData(1) = New String(m_strWorksAdd)
        strCachedData(2) = New String(m_strWorksName)
        strCachedData(3) = New String(m_strContractorAdd)
        strCachedData(4) = New String(m_strContractorName)
        strCachedData(5) = New String(m_strEmployerAdd)
        strCachedData(6) = New String(m_strEmployerName)
        strCachedData(7) = New String(m_strIssuedByAdd)
        strCachedData(8) = New String(m_strIssuedByName)

        ' The snapshot replaces the whole m_strOriginalText array rather than updating it in
        ' place.
        m_strOriginalText = strCachedData

        'update the interface
        lblIssuedBy.Text = m_strIssuedByName
        lblIssuedByAdd.Text = m_strIssuedByAdd
        lblEmployer.Text = m_strEmployerName
        lblEmployerAdd.Text = m_strEmployerAdd
        lblContractor.Text = m_strContractorName
        lblContractorAdd.Text = m_strContractorAdd
        lblWorks.Text = m_strWorksName
        lblWorksAdd.Text = m_strWorksAdd

    End Sub

#Region "Text Formatting"
    ''' <summary>
    ''' Like the other commands in this region, this forwards to the last activated item and does
    ''' nothing when no item has been activated yet.
    ''' </summary>
    Public Sub SetBold()
        If m_objCurrentActivatedAI IsNot Nothing Then
            m_objCurrentActivatedAI.SetBold()
        End If
    End Sub

    Public Sub SetItalic()
        If m_objCurrentActivatedAI IsNot Nothing Then
            m_objCurrentActivatedAI.SetItalic()
        End If
    End Sub

    Public Sub SetUnderline()
        If m_objCurrentActivatedAI IsNot Nothing Then
            m_objCurrentActivatedAI.SetUnderline()
        End If
    End Sub

    Public Sub DoCut()
        If m_objCurrentActivatedAI IsNot Nothing Then
            m_objCurrentActivatedAI.DoCut()
        End If
    End Sub

    Public Sub DoCopy()
        If m_objCurrentActivatedAI IsNot Nothing Then
            m_objCurrentActivatedAI.DoCopy()
        End If
    End Sub

    Public Sub DoPaste()
        If m_objCurrentActivatedAI IsNot Nothing Then
            m_objCurrentActivatedAI.DoPaste()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Both parameters are ByRef, so m_clsData.FilterBullets can rewrite the pasted text and its
    ''' type, and the item raising the event receives the changed values.
    ''' </summary>
    Private Sub FilterBulletsInPastedText(ByRef strClipboardText As String, ByRef strType As String)
        m_clsData.FilterBullets(strClipboardText, strType)
    End Sub

    ''' <summary>
    ''' Loads the logo, then prefixes each cost label with the contract's currency string from
    ''' m_clsData.
    ''' </summary>
    Private Sub SetCurrency()
        LoadLogo()
        lblOmit.Text = (m_clsData.GetCurrency + " omit")
        lblAdd.Text = (m_clsData.GetCurrency + " add")
        txtPreviousIns.Text = (m_clsData.GetCurrency + " Approximate value of previous issued Instructions ")
        txtSubTotal.Text = (m_clsData.GetCurrency + " Sub-total")
        txtThisIns.Text = (m_clsData.GetCurrency + " Approximate value of this Instruction  ")
        txtAdjustedTotal.Text = (m_clsData.GetCurrency + " Approximate adjusted total")
    End Sub

    ''' <summary>
    ''' A new ToolTip is created on each call, so calling this again adds another tooltip component
    ''' to the same controls.
    ''' </summary>
    Private Sub SetToolTips()
        Dim toolTip1 As New ToolTip
        toolTip1.ShowAlways = True
        toolTip1.Active = True
        toolTip1.SetToolTip(Me.lblApproxCosts, "Show cost tracking")
        toolTip1.SetToolTip(Me.picCrest, "Click here to change form logo")
        toolTip1.SetToolTip(Me.pnlDistribution, "Distribution list")
    End Sub

    Private Sub pbxAddItem_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles pbxAddItem.Click
        AddAIItem()
    End Sub

    ''' <summary>
    ''' Deleting an item changes the form, so MakeDirty follows to raise Dirty and mark the
    ''' remaining items.
    ''' </summary>
    Private Sub pbxDeleteItem_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles pbxDeleteItem.Click
        DeleteAIItem()
        MakeDirty()
    End Sub

    Private Sub pbxAddItem_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxAddItem.MouseDown

    End Sub

    Private Sub pbxAddItem_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxAddItem.MouseHover
    End Sub

    Private Sub pbxAddItem_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxAddItem.MouseLeave

    End Sub

    Private Sub pbxAddItem_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxAddItem.MouseUp

    End Sub

    Private Sub pbxDeleteItem_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxDeleteItem.MouseDown

    End Sub

    Private Sub pbxDeleteItem_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxDeleteItem.MouseHover
    End Sub

    ''' <summary>
    ''' Repaints the main panel immediately instead of waiting for the next paint cycle.
    ''' </summary>
    Private Sub Refresher()
        Me.pnlMain.Refresh()
    End Sub

    ''' <summary>
    ''' Only the first entry turns costing on. Every other index, including -1 when nothing is
    ''' selected, turns it off.
    ''' </summary>
    Private Sub cmbCosts_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCosts.SelectedIndexChanged
        If cmbCosts.SelectedIndex = 0 Then
            m_clsData.HasCosting = True
        Else
            m_clsData.HasCosting = False
        End If

    End Sub

    Private Sub pnlDistribution_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlDistribution.MouseEnter
        HighlightMe(True, pnlDistribution)
    End Sub
    ''' <summary>
    ''' Restores the plain white background when the pointer leaves the distribution panel.
    ''' </summary>
    Private Sub pnlDistribution_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlDistribution.MouseLeave
        HighlightMe(False, pnlDistribution)
    End Sub

    ''' <summary>
    ''' Paints the control's background either with the toolstrip-style gradient (highlight) or
    ''' solid white. The gradient is drawn left to right into a bitmap of the control's size, then
    ''' rotated 90 degrees so it runs top to bottom. Stretch layout scales the rotated,
    ''' dimension-swapped bitmap back over the control. The control needs non-zero width and height,
    ''' since Bitmap rejects zero dimensions.
    ''' </summary>
    Private Sub HighlightMe(ByVal blnHighlight As Boolean, ByVal control As Control)
        Dim c1, c2 As Color
        Dim gradientBrush As Drawing2D.LinearGradientBrush

        If blnHighlight Then
            ' A temporary ToolStrip is created only to read the professional renderer's colour
            ' table, and it is disposed once both colours are read.
            Dim ts As New ToolStrip

            With CType(ts.Renderer, ToolStripProfessionalRenderer)
                c1 = .ColorTable.ToolStripGradientMiddle
                c2 = .ColorTable.ToolStripGradientBegin
            End With
            ts.Dispose()
        Else
            ' With both ends white, the same drawing path yields a solid white fill.
            c1 = Color.White
            c2 = c1
        End If

        gradientBrush = New System.Drawing.Drawing2D.LinearGradientBrush(New Point(0, 0),
                                                                         New Point(control.Width, 0),
                                                                         c1, c2)

        Dim rect1 As Rectangle
        Dim bitmap As New Bitmap(control.Width, control.Height)

        rect1 = New Rectangle(0, 0, control.Width, control.Height)
        Dim g As Graphics = Graphics.FromImage(bitmap)
        g.FillRectangle(gradientBrush, rect1)
        g.Dispose()
        gradientBrush.Dispose()
        ' The previous background is released only after the new bitmap is assigned, so the
        ' control never points at a disposed image.
        Dim oldImage As Image = control.BackgroundImage
        control.BackgroundImage = bitmap
        If oldImage IsNot Nothing Then oldImage.Dispose()
        With control
            ' Rotation turns the horizontal gradient vertical, since the brush itself was set from
            ' (0,0) to (Width,0).
            .BackgroundImage.RotateFlip(RotateFlipType.Rotate90FlipNone)
            .BackgroundImageLayout = ImageLayout.Stretch
        End With

    End Sub

    ''' <summary>
    ''' Clicking the distribution panel asks the host, through SwitchToDistribution, to show the
    ''' distribution view.
    ''' </summary>
    Private Sub pnlDistribution_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlDistribution.Click
        RaiseEvent SwitchToDistribution()
    End Sub
    Private Sub PositionChecksAndFooter()

        Dim strVersion As String = m_clsData.FormVersion()
        ''' Rearrange footer text positions according to the form version


        Select Case m_enuFormType

            ' 809A forms
            Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionJCT
                Me.txtFooterNote.Text = "F809A     for JCT 98"
            Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionSBC05, CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionSBC11, CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionSBCSCOT05, CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionSBCSCOT11
                If strVersion <> "2011" Then
                    ' Left aligned for this version
                    If m_enuFormType = CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionSBCSCOT05 OrElse m_enuFormType = CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionSBCSCOT11 Then
                        Me.txtFooterNote.Text = "F809A     for SBC/SCOT 05"
                        Me.txtRiba.Text = "© BRIROVIO Enterprises Ltd 2007"
                    Else
                        Me.txtFooterNote.Text = "F509A     for SBC 05"
                        Me.txtRiba.Text = "© BRIROVIO Enterprises Ltd 2006"
                    End If
                Else
                    If m_enuFormType = CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionSBCSCOT05 OrElse m_enuFormType = CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionSBCSCOT11 Then
                        Me.txtFooterNote.Text = "          for SBC/SCOT   "
                    Else
                        Me.txtFooterNote.Text = "          for SBC   "
                    End If
                End If
                Me.chkSubContractors.Visible = False
                Me.chkSupervisor.Location = New Point(87, 69)
                Me.chkEmpty3.Visible = True

            Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionOther
                ' The "other" form type takes its footer name from the generic contract name of
                ' the loaded contract, so m_objContract must be set before this runs.
                Me.txtFooterNote.Text = "G509A     for " & m_objContract.GetContractForm().GetGenericContractName().ToString

                Me.txtRiba.Text = "© BRIROVIO Enterprises Ltd 2006"
                Me.chkSubContractors.Visible = False
                Me.chkSupervisor.Location = New Point(87, 69)
                Me.chkEmpty3.Visible = True
            Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionIFC
                Me.txtFooterNote.Text = "F809B     for IFC 98"

                ' 809C forms 
            Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionMW
                Me.txtFooterNote.Text = "F809C     for MW 98"
            Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionMW05, CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionMW11
                If strVersion <> "2011" Then
                    ' Left aligned for this version
                    Me.txtFooterNote.Text = "F509C     for MW 05"
                    Me.txtRiba.Text = "© BRIROVIO Enterprises Ltd 2006"
                Else
                    Me.txtFooterNote.Text = "          for MW   "
                End If
                Me.chkSubContractors.Visible = False
                Me.chkSupervisor.Location = New Point(87, 69)
                Me.chkEmpty3.Visible = True
            Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionMWD05, CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionMWD11
                If strVersion <> "2011" Then
                    ' Left aligned for this version
                    Me.txtFooterNote.Text = "F509C     for MWD 05"
                    Me.txtRiba.Text = "© BRIROVIO Enterprises Ltd 2006"
                Else
                    Me.txtFooterNote.Text = "          for MWD  "
                End If
                Me.chkSubContractors.Visible = False
                Me.chkSupervisor.Location = New Point(87, 69)
                Me.chkEmpty3.Visible = True
            Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionMWSCOT05, CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionMWSCOT11
                If strVersion <> "2011" Then
                    ' Left aligned for this version
                    Me.txtFooterNote.Text = "F809C     for MW/SCOT 05"
                    Me.txtRiba.Text = "© BRIROVIO Enterprises Ltd 2007"
                Else
                    Me.txtFooterNote.Text = "          for MW/SCOT "
                End If
                Me.chkSubContractors.Visible = False
                Me.chkSupervisor.Location = New Point(87, 69)
                Me.chkEmpty3.Visible = True
            Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionMWDSCOT05, CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionMWDSCOT11
                If strVersion <> "2011" Then
                    ' Left aligned for this version
                    Me.txtFooterNote.Text = "F809C     for MWD/SCOT 05"
                    Me.txtRiba.Text = "© BRIROVIO Enterprises Ltd 2007"
                Else
                    Me.txtFooterNote.Text = "          for MWD/SCOT "
                End If

                Me.chkSubContractors.Visible = False
                Me.chkSupervisor.Location = New Point(87, 69)
                Me.chkEmpty3.Visible = True

                ' 809B forms
            Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionIC05, CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionIC11
                If strVersion <> "2011" Then
                    ' Left aligned for this version
                    Me.txtFooterNote.Text = "F509B     for IC 05"
                    Me.txtRiba.Text = "© BRIROVIO Enterprises Ltd 2006"
                Else
                    Me.txtFooterNote.Text = "          for IC "
                End If
                Me.chkSubContractors.Visible = False
                Me.chkSupervisor.Location = New Point(87, 69)
                Me.chkEmpty3.Visible = True
            Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionICD05, CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionICD11
                If strVersion <> "2011" Then
                    ' Left aligned for this version
                    Me.txtFooterNote.Text = "F509B     for ICD 05"
                    Me.txtRiba.Text = "© BRIROVIO Enterprises Ltd 2006"
                Else
                    Me.txtFooterNote.Text = "          for ICD "
                End If
                Me.chkSubContractors.Visible = False
                Me.chkSupervisor.Location = New Point(87, 69)
                Me.chkEmpty3.Visible = True

                ' 821X forms
            Case CAFgenConsts.modPublicValues.FormType.CAInstructionJCT
                Me.txtFooterNote.Text = "F821A     for JCT 98"
            Case CAFgenConsts.modPublicValues.FormType.CAInstructionIFC
                Me.txtFooterNote.Text = "F821B     for IFC 98"

            Case CAFgenConsts.modPublicValues.FormType.CAInstructionMW
                Me.txtFooterNote.Text = "F821C     for MW 98"
            Case CAFgenConsts.modPublicValues.FormType.CAInstructionMW05, CAFgenConsts.modPublicValues.FormType.CAInstructionMW11
                If strVersion <> "2011" Then
                    Me.txtFooterNote.Text = "F521C     for MW 05"
                    Me.txtRiba.Text = "© BRIROVIO Enterprises Ltd 2006"
                Else
                    Me.txtFooterNote.Text = "          for MW   "
                End If
                Me.chkSubContractors.Visible = False
                Me.chkSupervisor.Location = New Point(87, 69)
                Me.chkEmpty3.Visible = True
            Case CAFgenConsts.modPublicValues.FormType.CAInstructionMWD05, CAFgenConsts.modPublicValues.FormType.CAInstructionMWD11
                If strVersion <> "2011" Then
                    Me.txtFooterNote.Text = "F521C     for MWD 05"
                    Me.txtRiba.Text = "© BRIROVIO Enterprises Ltd 2006"
                Else
                    Me.txtFooterNote.Text = "          for MWD   "
                End If
                Me.chkSubContractors.Visible = False
                Me.chkSupervisor.Location = New Point(87, 69)
                Me.chkEmpty3.Visible = True

            Case CAFgenConsts.modPublicValues.FormType.CAInstructionMWSCOT05, CAFgenConsts.modPublicValues.FormType.CAInstructionMWSCOT11
                If strVersion <> "2011" Then
                    Me.txtFooterNote.Text = "F821C     for MW/SCOT 05"
                    Me.txtRiba.Text = "© BRIROVIO Enterprises Ltd 2006"
                Else
                    Me.txtFooterNote.Text = "          for MW/SCOT   "
                End If
                Me.chkSubContractors.Visible = False
                Me.chkSupervisor.Location = New Point(87, 69)
                Me.chkEmpty3.Visible = True

            Case CAFgenConsts.modPublicValues.FormType.CAInstructionMWDSCOT05, CAFgenConsts.modPublicValues.FormType.CAInstructionMWDSCOT11
                If strVersion <> "2011" Then
                    Me.txtFooterNote.Text = "F821C     for MWD/SCOT 05"
                    Me.txtRiba.Text = "© BRIROVIO Enterprises Ltd 2006"
                Else
                    Me.txtFooterNote.Text = "          for MWD/SCOT   "
                End If
                Me.chkSubContractors.Visible = False
                Me.chkSupervisor.Location = New Point(87, 69)
                Me.chkEmpty3.Visible = True

                ' 521X forms
            Case CAFgenConsts.modPublicValues.FormType.CAInstructionIC05, CAFgenConsts.modPublicValues.FormType.CAInstructionIC11
                If strVersion <> "2011" Then
                    Me.txtFooterNote.Text = "F521B     for IC 05"
                    Me.txtRiba.Text = "© BRIROVIO Enterprises Ltd 2006"
                Else
                    Me.txtFooterNote.Text = "          for IC   "
                End If
                Me.chkSubContractors.Visible = False
                Me.chkSupervisor.Location = New Point(87, 69)
                Me.chkEmpty3.Visible = True
            Case CAFgenConsts.modPublicValues.FormType.CAInstructionICD05, CAFgenConsts.modPublicValues.FormType.CAInstructionICD11
                If strVersion <> "2011" Then
                    Me.txtFooterNote.Text = "F521B     for ICD 05"
                    Me.txtRiba.Text = "© BRIROVIO Enterprises Ltd 2006"
                Else
                    Me.txtFooterNote.Text = "          for ICD   "
                End If
                Me.chkSubContractors.Visible = False
                Me.chkSupervisor.Location = New Point(87, 69)
                Me.chkEmpty3.Visible = True

            Case CAFgenConsts.modPublicValues.FormType.CAInstructionSBC05, CAFgenConsts.modPublicValues.FormType.CAInstructionSBC11, CAFgenConsts.modPublicValues.FormType.CAInstructionSBCSCOT05, CAFgenConsts.modPublicValues.FormType.CAInstructionSBCSCOT11
                If strVersion <> "2011" Then
                    If m_enuFormType = CAFgenConsts.modPublicValues.FormType.CAInstructionSBCSCOT05 OrElse m_enuFormType = CAFgenConsts.modPublicValues.FormType.CAInstructionSBCSCOT11 Then
                        Me.txtFooterNote.Text = "F821A     for SBC/SCOT 05"
                        Me.txtRiba.Text = "© BRIROVIO Enterprises Ltd 2007"
                    Else
                        Me.txtFooterNote.Text = "F521A     for SBC 05"
                        Me.txtRiba.Text = "© BRIROVIO Enterprises Ltd 2006"
                    End If
                Else
                    If m_enuFormType = CAFgenConsts.modPublicValues.FormType.CAInstructionSBCSCOT05 OrElse m_enuFormType = CAFgenConsts.modPublicValues.FormType.CAInstructionSBCSCOT11 Then
                        Me.txtFooterNote.Text = "          for SBC/SCOT "
                    Else
                        Me.txtFooterNote.Text = "          for SBC "
                    End If
                End If
                Me.chkSubContractors.Visible = False
                Me.chkSupervisor.Location = New Point(87, 69)
                Me.chkEmpty3.Visible = True
            Case CAFgenConsts.modPublicValues.FormType.InstructionDB05, CAFgenConsts.modPublicValues.FormType.InstructionDB11 ' Novation
                If strVersion <> "2011" Then
                    Me.txtFooterNote.Text = "              DB 05"
                    Me.txtRiba.Text = "© BRIROVIO Enterprises Ltd 2009"
                Else
                    Me.txtFooterNote.Text = "          for DB "
                End If

            Case CAFgenConsts.modPublicValues.FormType.ACAInstructionSBC16, CAFgenConsts.modPublicValues.FormType.ACAInstructionSBCSCOT16 ' PPC
                Me.txtFooterNote.Text = "for SBC   "
            Case CAFgenConsts.modPublicValues.FormType.ACAInstructionIC16, CAFgenConsts.modPublicValues.FormType.ACAInstructionICD16 ' PPC
                Me.txtFooterNote.Text = "for IC/ICD   "

            Case CAFgenConsts.modPublicValues.FormType.ACAInstructionMW16, CAFgenConsts.modPublicValues.FormType.ACAInstructionMWSCOT16, CAFgenConsts.modPublicValues.FormType.ACAInstructionMWD16, CAFgenConsts.modPublicValues.FormType.ACAInstructionMWDSCOT16 ' PPC
                Me.txtFooterNote.Text = "for MW/MWD   "
            Case CAFgenConsts.modPublicValues.FormType.InstructionDB16 ' PPC
                Me.txtFooterNote.Text = "for DB    "

        End Select

        If strVersion = "2011" Then
            Me.txtRiba.Text = "© BRIROVIO Enterprises Ltd 2011"
        End If

        If strVersion = "2016" Then
            Me.txtRiba.Text = "© BRIROVIO Publishing 2017"
        End If

    End Sub

#Region "Events"
    'Forward any item events on
#End Region
End Class
