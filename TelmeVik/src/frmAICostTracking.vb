' Shows the active project's instruction forms in a master grid, with each form's items in a
' detail grid, so the user can edit the items' cost figures and pass the changes to the host form
' through events. The constructor points the embedded browser at AI.htm. When that page finishes
' loading, the handler captures its spnTitle element and calls Populate, which binds the dataset
' and uses that element to turn HTML titles and descriptions into plain text. Save walks the forms
' that have modified items, raises UpdateCostTracking once for each such form, then accepts the
' changes and restores the selection and expanded groups. Option Compare Text makes the string
' comparisons with = below case-insensitive, including the "Draft" status test and the FormRef and
' Number matches.
Option Compare Text

Imports System.ComponentModel
Imports CAFProjectStore.AICostTracking
Imports CAFgenConsts.modPublicValues

Public Class frmAICostTracking
    ''' <summary>
    ''' Column names for reading item rows by name in Save; each must match a column of the Items
    ''' table.
    ''' </summary>
    Private Const STR_NUMBER As String = "Number"
    Private Const STR_TYPE As String = "Type"
    Private Const STR_TITLE As String = "Title"
    Private Const STR_TITLE_HTML As String = "TitleHTML"
    Private Const STR_DESC As String = "Description"
    Private Const STR_DESC_HTML As String = "DescriptionHTML"
    Private Const STR_ADDITION As String = "Addition"
    Private Const STR_OMISSION As String = "Omission"
    Private Const STR_OMIT_ESTIMATED As String = "OmitEstimated"
    Private Const STR_OMIT_CLAIMED As String = "OmitClaimed"
    Private Const STR_OMIT_AGREED As String = "OmitAgreed"
    Private Const STR_ADD_ESTIMATED As String = "AddEstimated"
    Private Const STR_ADD_CLAIMED As String = "AddClaimed"
    Private Const STR_ADD_AGREED As String = "AddAgreed"

    Private m_objActiveProject As CaltaDor.ProjectType
    Private m_objProjectStore As CAFProjectStore.ProjectStore
    ''' <summary>
    ''' Element of the loaded AI.htm page, used as a scratch buffer for HTML-to-text conversion; it
    ''' stays Nothing until DocumentCompleted fires, so Populate must not run before then.
    ''' </summary>
    Private m_spnTitle As HtmlElement

    'Holds dataset for AI Forms in project with AI Items in this project
    Private m_dsCostTracking As CAFProjectStore.AICostTracking

    'Form Ref from selected node in NavigroAI
    Private m_strSelectedFormID As String

    ''' <summary>
    ''' Raised once per form that has at least one modified item, and carries every item of that
    ''' form, not just the edited ones.
    ''' </summary>
    Public Event UpdateCostTracking(ByVal items As sttItemType(), ByVal formNo As String, ByVal formCode As String)
    Public Event RunReport()

    <CLSCompliant(False)> Public Sub New(ByVal objActiveProject As CaltaDor.ProjectType, ByVal objPS As CAFProjectStore.ProjectStore, Optional ByVal strSelectedFormID As String = "")
        MyBase.New()

        ' Set before InitializeComponent, so the key is in place when the grid controls are built.
        Xceed.Grid.Licenser.LicenseKey = "<XCEED_GRID_LICENSE_KEY>"

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        'We need to set the icon here. The icon is not working from resources.
        '  when I place to designer
        Me.Icon = GetFormIcon()

        m_objActiveProject = objActiveProject

        m_objProjectStore = objPS

        m_strSelectedFormID = strSelectedFormID
        ' The heading is built once, at construction, from the works company name of the active
        ' project's contract.
        Me.lblHeading.Text = "Use the table below to manage cost tracking for all your Contract Administrators/Architects Instructions' items on job: " & objActiveProject.GetContract.GetWorks.GetCompanyName.ToString & "."

        Dim strAddress As String
        strAddress = GlobalResourcesPath
        ' Navigation is asynchronous, so the grid is filled later, from DocumentCompleted; the
        ' file name is appended directly, so GlobalResourcesPath has to end with a path separator.
        Me.wbCostTracking.Navigate(strAddress & "AI.htm")

    End Sub

    Private Sub Populate()
        'Fill AICostTracking dataset
        Try
            GridControl1.BeginInit()

            ' Replaces any earlier dataset, so a repeated Populate discards unsaved edits.
            m_dsCostTracking = m_objProjectStore.GetArchitectsFormsInProject(m_objActiveProject)

            'Bind AI form Grid table to current dataset
            GridControl1.DataSource = m_dsCostTracking
            GridControl1.DataMember = "Projects_and_Forms"

            'Bind detail AI Items table to current dataset
            Me.detailGridTemplate1.DataSource = m_dsCostTracking
            ' The detail template binds through the relation path, so each form row shows only its
            ' own items.
            Me.detailGridTemplate1.DataMember = "Projects_and_Forms.Projects_and_FormsItems"

            'We need to convert html text to string
            For Each rowAICostTrackingItems As CAFProjectStore.AICostTracking.ItemsRow In m_dsCostTracking.Items.Rows
                ' Only the displayed Title and Description are overwritten with plain text; Save
                ' reads the TitleHTML and DescriptionHTML columns, so the host still gets the
                ' markup.
                rowAICostTrackingItems.Title = GetTextInHTML(rowAICostTrackingItems.Title, m_spnTitle)
                rowAICostTrackingItems.Description = GetTextInHTML(rowAICostTrackingItems.Description, m_spnTitle)
            Next

            'Accept any changes we have because of conversion of html->text
            m_dsCostTracking.AcceptChanges()
            GridControl1.EndInit()
            ' When the form was opened from a selected node, that form's group starts expanded.
            If m_strSelectedFormID <> "" Then
                SetExpandedGrid(m_strSelectedFormID)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Puts the markup into the span and reads it back as InnerText, so the browser's parser strips
    ''' tags and decodes entities; for example "&lt;b&gt;Wall&lt;/b&gt; &amp;amp; roof" comes back
    ''' as "Wall &amp; roof".
    ''' </summary>
    Private Function GetTextInHTML(ByVal strHTML As String, ByVal spnTitle As HtmlElement) As String
        spnTitle.InnerHtml = strHTML
        Return spnTitle.InnerText
    End Function

    Private Sub AxWebBrowser1_DocumentComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles wbCostTracking.DocumentCompleted
        Dim wbDoc As HtmlDocument = wbCostTracking.Document
        ' If the page has no spnTitle element, the first conversion in Populate throws and its
        ' handler shows the message.
        m_spnTitle = wbDoc.GetElementById("spnTitle")

        'We have to wait for AI Costing untill the control finishes loading
        Populate()
    End Sub

    ''' <summary>
    ''' Counts only item rows in the Modified state; added or deleted items and changes to form rows
    ''' do not count. Before Populate has run, the dataset is Nothing and the result is False.
    ''' </summary>
    Private Function GetIsChanged() As Boolean
        If Not m_dsCostTracking Is Nothing Then
            For Each rowAICostTracking As CAFProjectStore.AICostTracking.Projects_and_FormsRow In m_dsCostTracking.Projects_and_Forms.Rows
                For Each rowAICostingItems As CAFProjectStore.AICostTracking.ItemsRow In rowAICostTracking.GetChildRows("Projects_and_FormsItems")
                    If rowAICostingItems.RowState = DataRowState.Modified Then
                        Return True
                    End If
                Next
            Next
        End If
        Return False
    End Function

    ''' <summary>
    ''' Same test as the overload above, limited to one form's items; Save uses it to skip forms
    ''' that have no edits.
    ''' </summary>
    Private Function GetIsChanged(ByVal rowAI As CAFProjectStore.AICostTracking.Projects_and_FormsRow) As Boolean
        For Each rowItems As CAFProjectStore.AICostTracking.ItemsRow In rowAI.GetChildRows("Projects_and_FormsItems")
            If rowItems.RowState = DataRowState.Modified Then
                Return True
            End If
        Next
        Return False
    End Function


    ''' <summary>
    ''' Commits the cell being edited, so that its value reaches the dataset and marks the row
    ''' Modified before it is checked or saved; without this, the last typed value would be missed.
    ''' </summary>
    Private Sub SetEndEdit()
        If Not GridControl1.CurrentRow Is Nothing Then
            DirectCast(GridControl1.CurrentRow, Xceed.Grid.DataRow).EndEdit()
        End If
    End Sub

    Private Sub Save()
        Try
            Dim sttItems() As CAFgenConsts.modPublicValues.sttItemType
            Dim sttItemsCounter As Integer

            'Save in QUAVOVEX.Actions table and raise event
            For Each rowAICostTracking As CAFProjectStore.AICostTracking.Projects_and_FormsRow In m_dsCostTracking.Projects_and_Forms.Rows
                ' Forms without modified items raise no event.
                If GetIsChanged(rowAICostTracking) Then
                    For Each rowAICostingItems As CAFProjectStore.AICostTracking.ItemsRow In rowAICostTracking.GetChildRows("Projects_and_FormsItems")
                        'Copy infor to Cost Tracking elements
                        ReDim Preserve sttItems(sttItemsCounter)
                        With sttItems(sttItemsCounter)
                            .Number = CStr(rowAICostingItems(STR_NUMBER))
                            ' IIf evaluates both branches and returns Object, so a DBNull becomes
                            ' Nothing and CDec turns it into 0; for example, an empty Addition is
                            ' sent as 0D.
                            .Addition = CDec(IIf(IsDBNull(rowAICostingItems(STR_ADDITION)), Nothing, rowAICostingItems(STR_ADDITION)))
                            .Omission = CDec(IIf(IsDBNull(rowAICostingItems(STR_OMISSION)), Nothing, rowAICostingItems(STR_OMISSION)))
                            .Type = CStr(rowAICostingItems(STR_TYPE))
                            ' Title and Description are taken from the HTML columns, not from the
                            ' plain text shown in the grid.
                            .Title = CStr(IIf(IsDBNull(rowAICostingItems(STR_TITLE_HTML)), Nothing, rowAICostingItems(STR_TITLE_HTML)))
                            .Description = CStr(IIf(IsDBNull(rowAICostingItems(STR_DESC_HTML)), Nothing, rowAICostingItems(STR_DESC_HTML)))

                            'Money items
                            .OmitEstimate = CStr(IIf(IsDBNull(rowAICostingItems(STR_OMIT_ESTIMATED)), Nothing, rowAICostingItems(STR_OMIT_ESTIMATED)))
                            .OmitClaimed = CStr(IIf(IsDBNull(rowAICostingItems(STR_OMIT_CLAIMED)), Nothing, rowAICostingItems(STR_OMIT_CLAIMED)))
                            .OmitAgreed = CStr(IIf(IsDBNull(rowAICostingItems(STR_OMIT_AGREED)), Nothing, rowAICostingItems(STR_OMIT_AGREED)))
                            .AddEstimate = CStr(IIf(IsDBNull(rowAICostingItems(STR_ADD_ESTIMATED)), Nothing, rowAICostingItems(STR_ADD_ESTIMATED)))
                            .AddClaimed = CStr(IIf(IsDBNull(rowAICostingItems(STR_ADD_CLAIMED)), Nothing, rowAICostingItems(STR_ADD_CLAIMED)))
                            .AddAgreed = CStr(IIf(IsDBNull(rowAICostingItems(STR_ADD_AGREED)), Nothing, rowAICostingItems(STR_ADD_AGREED)))

                            'If form is in Draft state
                            If rowAICostTracking.FormStatus = "Draft" Then
                                .Addition = CDec(.AddEstimate)
                                .Omission = CDec(.OmitEstimate)
                            End If
                        End With
                        sttItemsCounter = sttItemsCounter + 1
                    Next

                    Dim strFormNo As String
                    strFormNo = CStr(rowAICostTracking.FormNo)
                    ' After the event, the array and counter are reset so that the next form's
                    ' items start at index 0.
                    RaiseEvent UpdateCostTracking(sttItems, strFormNo, rowAICostTracking.FormCode)

                    sttItems = Nothing
                    sttItemsCounter = 0
                End If
            Next

            'We need the following code to save state 'grouping' expanded grid ant selected AI after we save 
            '  changes. When main QUAVOVEX form (CAF main) is loading new data we loose selection
            '  Widouts it user will expand grid each time. It is a big annoyance.

            'Set AI current form in project that user selected
            Dim strAIFormRef As String
            Dim strAIItemNumber As String
            strAIFormRef = ""
            strAIItemNumber = ""
            ' Captured before AcceptChanges, while the grid still holds the user's current item.
            GetCurrentRow(strAIFormRef, strAIItemNumber)

            'Get Array of top level forms, expanded in grid
            Dim strAIFormRefToExpand() As String = Nothing
            ' The loop above accepts nothing, so HasChanges is still True when items were edited;
            ' the expanded groups are recorded and restored only in that case.
            If m_dsCostTracking.HasChanges Then
                strAIFormRefToExpand = GetExpandedGrid()
                ' Marks every row Unchanged, so GetIsChanged returns False afterwards and closing
                ' does not ask again.
                m_dsCostTracking.AcceptChanges()
            End If

            ' The item number starts as an empty string, so SelectForm usually runs even with no
            ' current item; it then matches nothing.
            If Not strAIItemNumber Is Nothing Then
                SelectForm(strAIFormRef, strAIItemNumber)
            End If

            If Not strAIFormRefToExpand Is Nothing Then
                SetExpandedGrid(strAIFormRefToExpand)

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub GetCurrentRow(ByRef strFormRef As String, ByRef strItemNumber As String)
        Dim row As Xceed.Grid.DataRow
        row = Me.GridControl1.CurrentRow
        ' No current row, or a PictureRow, leaves both values at "", so the later selection
        ' matches no item.
        If Not row Is Nothing AndAlso Not TypeOf row Is CAFgenNavigator.PictureRow Then
            strFormRef = CStr(row.Cells("FormRef").Value)
            strItemNumber = CStr(row.Cells("Number").Value)
        End If
    End Sub

    ''' <summary>
    ''' Returns the FormRef of each master row whose first detail grid is expanded, or Nothing when
    ''' none is; for example, with three forms and the first and third open, it returns {ref1,
    ''' ref3}.
    ''' </summary>
    Private Function GetExpandedGrid() As String()
        Dim intRowCount As Integer
        Dim aTempAllRows() As String = Nothing

        For Each row As Xceed.Grid.DataRow In GridControl1.DataRows
            If Not row.DetailGrids(0).Collapsed Then
                ReDim Preserve aTempAllRows(intRowCount)
                aTempAllRows(intRowCount) = CStr(row.Cells("FormRef").Value)
                intRowCount = intRowCount + 1
            End If
        Next
        Return aTempAllRows
    End Function

    ''' <summary>
    ''' Only expands rows and never collapses them; each ref is checked against every master row.
    ''' </summary>
    Private Sub SetExpandedGrid(ByVal strAIFormRefToExpand() As String)
        'Check all top level Grid rows if they are refered in arry and expand it
        Dim indx As Integer
        For indx = 0 To strAIFormRefToExpand.Length - 1
            For Each row As Xceed.Grid.DataRow In Me.GridControl1.DataRows
                If row.Cells("FormRef").Value = strAIFormRefToExpand(indx) Then
                    row.DetailGrids(0).Expand()
                End If
            Next

        Next
    End Sub

    ''' <summary>
    ''' Single-ref form, used by Populate for the form chosen when the editor was opened.
    ''' </summary>
    Private Sub SetExpandedGrid(ByVal strAIFormRefToExpand As String)
        For Each row As Xceed.Grid.DataRow In Me.GridControl1.DataRows
            If row.Cells("FormRef").Value = strAIFormRefToExpand Then
                row.DetailGrids(0).Expand()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Finds the item by form ref and item number, makes it current and the only selected row, and
    ''' scrolls to it. Exit For leaves only the item loop; any exception is swallowed, so a failed
    ''' selection leaves the grid unchanged.
    ''' </summary>
    Public Sub SelectForm(ByVal strFormRef As String, ByVal strItemNumber As String)
        Try
            For Each rowForm As Xceed.Grid.DataRow In Me.GridControl1.DataRows
                If rowForm.Cells("FormRef").Value = strFormRef Then
                    For Each rowItem As Xceed.Grid.DataRow In rowForm.DetailGrids(0).DataRows
                        If rowItem.Cells("Number").Value = strItemNumber Then
                            ' The parent group is expanded first so that the row can be shown once
                            ' it is current.
                            rowItem.ParentGrid.Expand()
                            Me.GridControl1.CurrentRow = rowItem
                            Me.GridControl1.CurrentRow.BringIntoView()
                            Me.GridControl1.SelectedRows.Clear()
                            Me.GridControl1.SelectedRows.Add(Me.GridControl1.CurrentRow)
                            Exit For
                        End If
                    Next
                End If
            Next
        Catch ex As Exception
        End Try

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        'If we are canceling changes need to reject all changes because we are using this dataset 
        '  for saving changes in QUAVOVEX.Actions table later. We could end up saving unwanted changes
        If Not m_dsCostTracking Is Nothing Then
            ' After the rejection no item is Modified, so the Closing handler closes without
            ' prompting.
            m_dsCostTracking.RejectChanges()
        End If

        ' Runs the Closing handler, which finds nothing Modified after the rejection above.
        Me.Close()
    End Sub

    Private Sub cmdApply_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdApply.Click
        SetEndEdit()
        ' Save accepts the changes, so Apply can be used repeatedly and each click sends only
        ' forms edited since the last one.
        Save()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        SetEndEdit()
        ' After Save accepts the changes, the Closing handler finds nothing Modified and does not
        ' prompt.
        Save()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Applies the shared palette: button colours, column-header backgrounds, grey text for item
    ''' number, title and description, and separate backgrounds for the omission and addition money
    ''' cells.
    ''' </summary>
    Private Sub loadTheme()
        'now paint cells with corresping colors
        Me.cmdReport.BackColor = SynoNia.ColourPalette.GlobalPallette.ButtonColour
        Me.cmdOK.BackColor = SynoNia.ColourPalette.GlobalPallette.ButtonColour
        Me.cmdCancel.BackColor = SynoNia.ColourPalette.GlobalPallette.ButtonColour
        Me.cmdApply.BackColor = SynoNia.ColourPalette.GlobalPallette.ButtonColour

        Me.ColumnManagerRow1.BackColor = SynoNia.ColourPalette.GlobalPallette.CAF_Gray2
        Me.ColumnManagerRow2.BackColor = SynoNia.ColourPalette.GlobalPallette.CAF_Gray2

        Me.celldataRowTemplate2Number.ForeColor = SynoNia.ColourPalette.GlobalPallette.CAF_Gray4
        Me.celldataRowTemplate2Title.ForeColor = SynoNia.ColourPalette.GlobalPallette.CAF_Gray4
        Me.celldataRowTemplate2Description.ForeColor = SynoNia.ColourPalette.GlobalPallette.CAF_Gray4

        Me.cellValueRow1OmitEstimated.BackColor = SynoNia.ColourPalette.GlobalPallette.BlueBackground
        Me.cellValueRow1OmitClaimed.BackColor = SynoNia.ColourPalette.GlobalPallette.BlueBackground
        Me.cellValueRow1OmitAgreed.BackColor = SynoNia.ColourPalette.GlobalPallette.BlueBackground

        Me.cellValueRow1AddEstimated.BackColor = SynoNia.ColourPalette.GlobalPallette.CAF_Gray1
        Me.cellValueRow1AddClaimed.BackColor = SynoNia.ColourPalette.GlobalPallette.CAF_Gray1
        Me.cellValueRow1AddAgreed.BackColor = SynoNia.ColourPalette.GlobalPallette.CAF_Gray1
        ' Lets the user move between cells of item rows.
        Me.dataRowTemplate2.AllowCellNavigation = True
    End Sub

    ''' <summary>
    ''' Master rows are built from a PictureRow template; GetCurrentRow ignores rows of that type.
    ''' </summary>
    Private Sub frmAICostTracking_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Just to ensure we have a template row ;)
        GridControl1.DataRowTemplate = New CAFgenNavigator.PictureRow()
        'Load theme
        loadTheme()

    End Sub

    Private Sub frmAICostTracking_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        SetEndEdit()
        ' A Cancel answer neither saves nor rejects: the form stays open with the edits in the dataset.
        If GetIsChanged() Then
            Dim myResponse As DialogResult
            myResponse = MessageBox.Show("Save changes to Cost Tracking editor?", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If myResponse = DialogResult.Yes Then
                ' If Save fails, it shows the message and the form still closes.
                Save()
            ElseIf myResponse = DialogResult.No Then
                m_dsCostTracking.RejectChanges()
            Else
                e.Cancel = True
            End If
        End If
    End Sub

    'This will allow user to emty Budget values if needed - bug #12914
    Private Sub celldataRowTemplate2OmitEstimated_LeavingEdit(ByVal sender As Object, ByVal e As Xceed.Grid.LeavingEditEventArgs) Handles cellColumnManagerRow2OmitEstimated.LeavingEdit
        ' All six money-column handlers pass their event arguments to SetEmpty.
        SetEmpty(e)
    End Sub

    Private Sub cellColumnManagerRow2OmitClaimed_LeavingEdit(ByVal sender As Object, ByVal e As Xceed.Grid.LeavingEditEventArgs) Handles cellColumnManagerRow2OmitClaimed.LeavingEdit
        SetEmpty(e)
    End Sub

    Private Sub cellColumnManagerRow2OmitAgreed_LeavingEdit(ByVal sender As Object, ByVal e As Xceed.Grid.LeavingEditEventArgs) Handles cellColumnManagerRow2OmitAgreed.LeavingEdit
        SetEmpty(e)
    End Sub

    Private Sub cellColumnManagerRow2AddEstimated_LeavingEdit(ByVal sender As Object, ByVal e As Xceed.Grid.LeavingEditEventArgs) Handles cellColumnManagerRow2AddEstimated.LeavingEdit
        SetEmpty(e)
    End Sub

    Private Sub cellColumnManagerRow2AddClaimed_LeavingEdit1(ByVal sender As Object, ByVal e As Xceed.Grid.LeavingEditEventArgs) Handles cellColumnManagerRow2AddClaimed.LeavingEdit
        SetEmpty(e)
    End Sub
    Private Sub cellColumnManagerRow2AddAgreed_LeavingEdit1(ByVal sender As Object, ByVal e As Xceed.Grid.LeavingEditEventArgs) Handles cellColumnManagerRow2AddAgreed.LeavingEdit
        SetEmpty(e)
    End Sub

    ''' <summary>
    ''' Turns an erased entry, blank or DBNull, into Nothing so the money cell can be left empty.
    ''' OrElse stops DBNull from reaching the comparison with "".
    ''' </summary>
    Private Sub SetEmpty(ByVal e As Xceed.Grid.LeavingEditEventArgs)
        If IsDBNull(e.NewValue) OrElse e.NewValue = "" Then
            e.NewValue = Nothing
        End If
    End Sub

    'Create report on cost tracking #13215
    Private Sub cmdReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReport.Click
        ' Yes saves and then runs the report; No runs it without saving or rejecting, so the edits
        ' stay pending; Cancel does nothing.
        Dim myResponse As DialogResult
        SetEndEdit()
        If GetIsChanged() Then
            myResponse = MessageBox.Show("Save changes to the Cost Tracking editor before generating the Job Cost Tracking Report?", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If myResponse = DialogResult.Yes Then
                Save()
                RaiseEvent RunReport()
            ElseIf myResponse = DialogResult.No Then
                RaiseEvent RunReport()
            End If
        Else
            RaiseEvent RunReport()
        End If
    End Sub

    Private Sub lnkCostTrackingHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCostTrackingHelp.LinkClicked
        ' Opens the cost tracking help page, with this form as owner.
        ShowHelp(Me, "CAhelp_costtracking.htm")
    End Sub

End Class
