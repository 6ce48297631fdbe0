Option Compare Text

Imports SynoNia
Imports CAFgenConsts
Imports CaltaDor
Imports CAFProjectStore

Public Class frmEditorDistributionList

    <System.CLSCompliant(False)>
    Public Sub New(ByVal form As Object, ByVal contract As ContractType, ByVal ps As ProjectStore, ByVal objCP As ColourPalette)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Form must be set before IsFormIssued or the distribution list is read.
        m_clsData = New clsCAFgenData(contract, ps, True)
        m_clsData.Form = form

        Dim blnIssuedForm As Boolean = m_clsData.IsFormIssued
        SetData()

        ' An issued form gets the locked theme, so its list is read-only.
        lvDistributionList.LoadTheme(blnIssuedForm)

    End Sub

    Public Event Dirty()

    Private m_clsData As clsCAFgenData

    Public Sub LoadTheme(ByVal objCP As ColourPalette)
        'Just to fit in with the structure of the other dynamic form editors, this sub exists.
        'However, the form is always themed the same, as a spreadsheet.
    End Sub

    Private Sub SetData()
        Dim arrDistributionList As sttDistribution() = m_clsData.GetDistributionList

        If Not arrDistributionList Is Nothing Then
            For i As Integer = 0 To arrDistributionList.GetUpperBound(0)
                With arrDistributionList(i)
                    ' "Issuer" is shown as "File Copy" and turned back in SaveForm, so both
                    ' mappings must change together.
                    If .Role = "Issuer" Then .Role = "File Copy"
                    AddNewRow(.IsSend, .Role, .CompanyName, CStr(.HowMany), .ContactName)
                End With
            Next
        End If
    End Sub

    Private Sub AddNewRow(ByVal blnSend As Boolean, ByVal strRole As String, ByVal strCompany As String, ByVal strCopy As String, ByVal strAttentionOf As String)
        'Now add a line.
        Dim lvItem As New System.Windows.Forms.ListViewItem("")
        ' Without this the bold Role font would be replaced by the item's own style.
        lvItem.UseItemStyleForSubItems = False

        Dim lvsiRole As New ListViewItem.ListViewSubItem(lvItem, strRole, Color.Black, Color.White, _
                                                         New Font("Arial", 8.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte)))

        Dim lvsiCompany As New ListViewItem.ListViewSubItem(lvItem, strCompany, Color.Black, Color.White, _
                                                         New Font("Arial", 8.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte)))

        Dim lvsiCopy As New ListViewItem.ListViewSubItem(lvItem, strCopy, Color.Black, Color.White, _
                                                         New Font("Arial", 8.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte)))

        Dim lvsiAttentionOf As New ListViewItem.ListViewSubItem(lvItem, strAttentionOf, Color.Black, Color.White, _
                                                         New Font("Arial", 8.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte)))

        'add each one to the item
        lvItem.SubItems.Add(lvsiRole)
        lvItem.SubItems.Add(lvsiCompany)
        lvItem.SubItems.Add(lvsiCopy)
        lvItem.SubItems.Add(lvsiAttentionOf)

        lvItem.Checked = blnSend

        lvDistributionList.Items.Add(lvItem)

    End Sub

    Private Sub MakeDirty()
        RaiseEvent Dirty()
    End Sub

    ''' <summary>
    ''' Edits in the list are passed on as this form's Dirty event.
    ''' </summary>
    Private Sub CopyNumbersChanged() Handles lvDistributionList.Dirty
        MakeDirty()
    End Sub

    Private Sub DrawBorder()
        Dim objCP As New ColourPalette

        Dim objGraphics As Graphics = pnlMain.CreateGraphics()

        'Give us a little bit of space to draw the border
        pnlMain.DockPadding.Left = 1
        ' One pixel of padding keeps the docked list from covering the border line.
        pnlMain.DockPadding.Top = 1
        pnlMain.DockPadding.Right = 1
        pnlMain.DockPadding.Bottom = 1

        Dim objPenLine As New Pen(objCP.CAF_Gray4, 1)
        ' DrawRectangle covers width + 1 pixels, so a 580-wide panel needs a width of 579 to stay
        ' inside it.
        Dim objBorder As Rectangle = New Rectangle(0, 0, pnlMain.Width - 1, pnlMain.Height - 1)

        objGraphics.DrawRectangle(objPenLine, objBorder)
        objPenLine.Dispose()
        objGraphics.Dispose()

    End Sub

    Private Sub pnlMain_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlMain.Paint
        DrawBorder()
    End Sub

    Public Function GetDirtyForm() As Object
        'clone both the account context and the form
        'add the changes to the clone

        Dim objClonedForm As Object
        Dim objOriginalAccountContext As clsCAFgenData
        Dim objClonedAccountContext As clsCAFgenData

        'clone the account data context.
        Dim domClonedXMLchildContractDoc As New System.Xml.XmlDocument
        Dim domClonedXMLchildFormDoc As New System.Xml.XmlDocument
        Dim strClonedAccountContextXML As String
        Dim strClonedFormXML As String

        objOriginalAccountContext = m_clsData 'back up the original

        ' SaveForm writes through m_clsData, so the clone must be swapped in before the call and
        ' the original put back after it; the form passed to the constructor is left as it was.
        strClonedAccountContextXML = CType(m_clsData.Contract.getDOMNode(), System.Xml.XmlElement).OuterXml
        domClonedXMLchildContractDoc.LoadXml(strClonedAccountContextXML)
        Dim ccClonedContract As New ContractType(domClonedXMLchildContractDoc)


        'clone the form
        strClonedFormXML = CType(m_clsData.Form.GetDOMNode(), System.Xml.XmlElement).OuterXml
        domClonedXMLchildFormDoc.LoadXml(strClonedFormXML)
        objClonedForm = New FormType(domClonedXMLchildFormDoc)

        'create the temporarily cloned account context
        objClonedAccountContext = New clsCAFgenData(ccClonedContract, Nothing, False)
        ' The cloned context has no ProjectStore, so only the cloned form and contract take the
        ' saved list.
        objClonedAccountContext.Form = objClonedForm


        'replace the current account context objects with the temporarily changed ones
        m_clsData = objClonedAccountContext
        Try
            'save the changes to the form
            SaveForm()
        Finally
            'replace the global account context with the uncloned (original) version
            m_clsData = objOriginalAccountContext
        End Try
        Return objClonedForm
    End Function

    Public Function SaveForm() As Boolean
        Dim arrDistributionList() As sttDistribution
        Dim x As Integer

        For x = 0 To lvDistributionList.Items.Count - 1
            Dim blnSend As Boolean = lvDistributionList.GetSend(x)
            Dim strRole As String = lvDistributionList.GetRole(x)
            Dim strCompany As String = lvDistributionList.GetCompany(x)
            ' A blank or non-numeric copy cell makes CInt throw here, before anything is saved.
            Dim intCopy As Integer = CInt(lvDistributionList.GetCopy(x))
            Dim strAttentionOf As String = lvDistributionList.GetAttention(x)

            ' Grows the array by one per row. With no rows it stays Nothing, and Nothing is what
            ' gets saved.
            ReDim Preserve arrDistributionList(x)
            With arrDistributionList(x)
                .IsSend = blnSend
                ' Must stay the reverse of the mapping in SetData. Option Compare Text makes this
                ' match case-insensitively.
                If strRole = "File Copy" Then strRole = "Issuer"
                .Role = strRole
                .CompanyName = strCompany
                .HowMany = intCopy
                .ContactName = strAttentionOf
            End With
        Next x
        m_clsData.SaveDistributionList(arrDistributionList)
        Return True
    End Function

    Public Sub IssueForm()
        ' The list is saved first, then locked.
        SaveForm()
        lvDistributionList.LoadTheme(True)
    End Sub

    Public Sub RemoveAnyTextBox()
        'Ensure that if an ucListBox.Value has been clicked on and a textbox has been SELECTED, the text box is removed
        Try
            lvDistributionList.RemoveAnyTextBox()
        Catch ex As System.Exception
            'do nowt
        End Try
    End Sub

End Class
