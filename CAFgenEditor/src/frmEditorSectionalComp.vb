' Lets the user edit a contract's list of sections, with one ucSection control for each section.
' The controls are kept in a 1-based Collection, which is the list the panel is rebuilt from
' whenever a section is added or removed. Each child's Dirty and RemoveMe events are routed back
' here, so edits surface as this form's Dirty event. Every relayout reports the new height through
' pnlMainHeightChange. SaveForm writes the sections back by clearing the contract's sections and
' re-adding one per control, in collection order.
Option Compare Text
Imports CaltaDor
Imports CAFgenConsts

Public Class frmEditorSectionalComp


#Region "Class Level variables"
    Private m_objProjectStore As CAFProjectStore.ProjectStore
    Private m_objContract As CaltaDor.ContractType
    ''' <summary>
    ''' Ordered list of ucSection controls (1-based). Display order, save order and new section
    ''' numbers are all taken from it.
    ''' </summary>
    Private m_colSectionControls As Collection
    Private m_objCP As SynoNia.ColourPalette
    ''' <summary>
    ''' Currency symbol handed to newly added section controls. It falls back to "£" when the
    ''' contract carries no currency.
    ''' </summary>
    Private m_strCurrency As String = ""
    Private m_strCOntractType As String = ""
#End Region
#Region "Events"
    Public Event Dirty()
    ''' <summary>
    ''' Carries pnlMain's new height after each relayout, so a host container can resize to fit.
    ''' </summary>
    Public Event pnlMainHeightChange(ByVal x As Integer)
#End Region
#Region "Instancing Constructors"
    <CLSCompliant(False)>
    Public Sub New(ByVal ps As CAFProjectStore.ProjectStore, ByVal objContract As CaltaDor.ContractType, ByVal objCP As SynoNia.ColourPalette)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitializeCustom(ps, objContract, objCP)
    End Sub

#End Region

    ''' <summary>
    ''' Repeats the currency lookup done in InitializeCustom, resetting m_strCurrency from the
    ''' contract when the form loads.
    ''' </summary>
    Private Sub frmEditorSectionalComp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If m_objContract.HasCurrency Then
            m_strCurrency = modPublicValues.GetCurrencySymbol(m_objContract.GetCurrency().Value)
        Else
            m_strCurrency = "£"
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


        Me.Close()
    End Sub

    ''' <summary>
    ''' Both radio buttons share this handler. Yes unlocks the add button (Issued = False) and No
    ''' locks it. Choosing No leaves existing section controls in place.
    ''' </summary>
    Private Sub radUseSectionsOrNot_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radNoSection.CheckedChanged, radYesSection.CheckedChanged
        If radYesSection.Checked = True Then
            radNoSection.Checked = False
            cmdAddSection.Issued = False
        End If
        If radNoSection.Checked = True Then
            radYesSection.Checked = False
            cmdAddSection.Issued = True
        End If

        pnlTop.Refresh()
    End Sub

    Private Sub cmdAddSection_ButtonClicked(sender As SynoNia.CAFgen_Button) Handles cmdAddSection.ButtonClicked

        ' The new section is numbered one above the highest numeric reference already in use.
        Dim objSec As CaltaDor.ContractSectionType = CreateNewSection()
        Dim ucSec As New ucSection(m_objProjectStore, m_objContract, objSec, m_objCP)

        ' Set before the control is added, so it shows the form's current symbol from the start.
        ucSec.CurrencyValue1 = m_strCurrency

        AddAllHandlers(ucSec)
        m_colSectionControls.Add(ucSec)
        PopulateSectionPanel()
        ' Runs after PopulateSectionPanel, because the control must already be in the panel to be
        ' scrolled to.
        Me.ScrollControlIntoView(ucSec)
        MakeDirty()

    End Sub

    Public Sub CurrencyChanged(ByVal Currency As String)

        ' The full string is kept here, matching what section controls receive.
        m_strCurrency = Currency

        Dim con As ucSection
        ' The loop variable is typed ucSection, so this relies on the panel holding only section
        ' controls, as PopulateSectionPanel ensures.
        For Each con In Me.pnlSecControls.Controls
            con.CurrencyValue1 = Currency
        Next
    End Sub
    Public Sub PopulateCurrentStatusPanel()

        Dim i As Integer
        For i = 1 To m_colSectionControls.Count
            m_colSectionControls(i).PopulateCurrentStatusPanel()
        Next
    End Sub
    Private Sub AddAllHandlers(ByVal ucSec As ucSection)
        AddHandler ucSec.Dirty, AddressOf MakeDirty
        AddHandler ucSec.RemoveMe, AddressOf RemoveSectionControl
    End Sub
    Public Function SaveForm() As Boolean
        Dim blnRetVal As Boolean


        blnRetVal = ApplyChangesToDOM()


        Return blnRetVal
    End Function


    ''' <summary>
    ''' Rebuilds the contract's sections from the controls. A control that fails its own
    ''' ApplyChangesToDOM is reported and makes the result False. The loop still continues, so valid
    ''' sections after it are saved.
    ''' </summary>
    Private Function ApplyChangesToDOM() As Boolean
        Dim blnSuccess As Boolean = True
        Dim i As Integer
        Dim blnOK As Boolean = True

        Try

            'first clear any previous entries
            For i = 0 To m_objContract.GetContractSectionCount() - 1
                m_objContract.RemoveContractSection()
            Next

            ' When the contract does not support sections, the clear above still happens, so any
            ' sections are dropped and the result is True.
            If Not modPublicValues.DoesContractSupportSections(m_objContract) Then
                Return True
            End If

            For i = 1 To m_colSectionControls.Count
                If m_colSectionControls(i).ApplyChangesToDOM() = True Then
                    m_objContract.AddContractSection(m_colSectionControls(i).Section)
                    blnSuccess = blnSuccess And blnOK
                Else
                    blnSuccess = False
                    MessageBox.Show("Section number " & (m_colSectionControls(i).SectionRef) & " does not have a Section description.", modPublicValues.ProductName & " - incomplete details", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

            Next

        Catch ex As Exception
            modPublicValues.ShowExceptionMessageBox(New Exception("frmEditorSectionalComp.ApplyChangesToDOM:", ex))
            blnSuccess = False
        End Try
        Return blnSuccess
    End Function
    ''' <summary>
    ''' Non-numeric references are skipped, and with no controls the result is "1". For example,
    ''' refs "1", "3" and "A" give "4". CInt rounds numeric strings such as "2.7" to 3.
    ''' </summary>
    Private Function GetUniqueSectionID() As String
        'Loop over our sections and find the max numeric value (they should all be numeric) then
        'add one to the max supplied and we have a new one.

        Try
            Dim intMaxNo As Integer = 0
            Dim intTest As Integer
            Dim i As Integer
            For i = 1 To m_colSectionControls.Count
                If IsNumeric(m_colSectionControls(i).SectionRef) = True Then
                    intTest = CInt(m_colSectionControls(i).SectionRef)
                    If intMaxNo < intTest Then
                        intMaxNo = intTest
                    End If
                End If
            Next

            Return CStr(intMaxNo + 1)

        Catch ex As Exception
            ' Any conversion failure, such as a value too large for Integer, yields Nothing as the
            ' reference.
            Return Nothing
        End Try


    End Function

    Private Function CreateNewSection() As CaltaDor.ContractSectionType

        Dim objNewSec As New CaltaDor.ContractSectionType()
        Dim strRef As String = GetUniqueSectionID()
        objNewSec.AddReference(New Altova.Types.SchemaString(strRef))
        Return objNewSec
    End Function

    ''' <summary>
    ''' Stacks controls vertically by assuming every control has the same height. For example, with
    ''' two controls already present and a height of 200, the new one gets Top 400 and the panel
    ''' becomes 600 tall. The pnlMain height set here is overwritten at the end of
    ''' PopulateSectionPanel.
    ''' </summary>
    Private Sub AddSectionControl(ByVal ucSec As ucSection)

        Dim intCount As Integer = pnlSecControls.Controls.Count
        pnlSecControls.Controls.Add(ucSec)
        ucSec.Left = 0
        ucSec.Top = (intCount * ucSec.Height)
        intCount = pnlSecControls.Controls.Count()

        pnlSecControls.Height = intCount * ucSec.Height
        pnlMain.Height = pnlSecControls.Height + 64
        RaiseEvent pnlMainHeightChange(pnlMain.Height)
    End Sub

    ''' <summary>
    ''' Removes the control by reference, relays out the rest, then detaches its handlers before
    ''' disposing it.
    ''' </summary>
    Private Sub RemoveSectionControl(ByVal ucSec As ucSection)

        Dim i As Integer
        For i = 1 To m_colSectionControls.Count
            If m_colSectionControls(i) Is ucSec Then
                m_colSectionControls.Remove(i)
                Exit For
            End If
        Next
        PopulateSectionPanel()
        RemoveHandler ucSec.Dirty, AddressOf MakeDirty
        RemoveHandler ucSec.RemoveMe, AddressOf RemoveSectionControl
        ucSec.Dispose()
        MakeDirty()
    End Sub

    Private Sub PopulateSectionPanel()


        Dim i As Integer
        pnlSecControls.SuspendLayout()
        ' Clear detaches the controls without disposing them, so they can be re-added from the
        ' collection.
        pnlSecControls.Controls.Clear()

        For i = 1 To m_colSectionControls.Count
            AddSectionControl(m_colSectionControls(i))
        Next
        ' With no controls, AddSectionControl never runs, so the panel height must be reset here.
        If m_colSectionControls.Count = 0 Then pnlSecControls.Height = 0
        pnlSecControls.ResumeLayout()

        ' This height event fires after the per-control events raised by AddSectionControl.
        pnlMain.Height = pnlSecControls.Height + pnlTop.Height + 10
        RaiseEvent pnlMainHeightChange(pnlMain.Height)

    End Sub

    ''' <summary>
    ''' Builds one control per existing section, in the contract's index order, before laying them
    ''' out and theming them.
    ''' </summary>
    Private Sub InitializeCustom(ByVal ps As CAFProjectStore.ProjectStore, ByVal objContract As CaltaDor.ContractType, ByVal objCP As SynoNia.ColourPalette)


        m_objContract = objContract
        m_objProjectStore = ps
        m_objCP = objCP
        Dim i As Integer
        Dim j As Integer
        Dim objSec As ContractSectionType
        Dim ucSec As ucSection
        m_colSectionControls = New Collection

        j = m_objContract.GetContractSectionCount() - 1
        For i = 0 To j
            objSec = m_objContract.GetContractSectionAt(i)
            ucSec = New ucSection(m_objProjectStore, m_objContract, objSec, m_objCP)
            AddAllHandlers(ucSec)
            m_colSectionControls.Add(ucSec)
        Next

        PopulateSectionPanel()

        ' j is -1 when the contract has no sections. Checking a radio fires
        ' radUseSectionsOrNot_CheckedChanged, which sets the add button's state. DoGreyOuts runs
        ' afterwards so its locks take precedence.
        If j = -1 Then
            radNoSection.Checked = True
        Else
            radYesSection.Checked = True
        End If
        loadTheme(m_objCP)
        If m_objContract.HasCurrency Then
            m_strCurrency = modPublicValues.GetCurrencySymbol(m_objContract.GetCurrency().Value)
        Else
            m_strCurrency = "£"
        End If

        DoGreyOuts()

    End Sub

    ''' <summary>
    ''' Once the issued-forms node has any child, every section control is locked. A certificate of
    ''' practical completion or a partial possession also locks defects, and a final certificate
    ''' locks the add button.
    ''' </summary>
    Private Sub DoGreyOuts()

        If m_objContract Is Nothing Then
            Exit Sub
        End If

        If m_objContract.HasDraftForms Then
            Dim Count As Integer = m_objContract.GetDraftForms().getDOMNode().ChildNodes.Count
        End If
        'If any form has been issued then lock all
        If m_objContract.HasIssuedForms Then

            Dim Count As Integer = m_objContract.GetIssuedForms().getDOMNode().ChildNodes.Count
            If Count > 0 Then
                Dim i As Integer
                For i = 1 To m_colSectionControls.Count
                    m_colSectionControls(i).Lock()
                    'If there is a CPC or Partial possession then lock defects
                    If m_objContract.GetIssuedForms.GetCertificateOfPracticalCompletionCount > 0 Or
                        m_objContract.GetIssuedForms.GetPartialPossessionByEmployerCount > 0 Then
                        m_colSectionControls(i).LockDefects()
                    End If

                Next

                'If final cert issued the LOCK the add section button
                If m_objContract.GetIssuedForms.GetFinalCertificateCount > 0 Then
                    cmdAddSection.Issued = True
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Without a palette, a default one is used. The collection check covers calls made before
    ''' InitializeCustom has created it.
    ''' </summary>
    Public Sub loadTheme(Optional objCP As SynoNia.ColourPalette = Nothing)

        If objCP Is Nothing Then objCP = New SynoNia.ColourPalette()
        m_objCP = objCP
        Dim i As Integer
        cmdAddSection.BackColor = objCP.ButtonColour
        If m_colSectionControls IsNot Nothing Then
            For i = 1 To m_colSectionControls.Count
                m_colSectionControls(i).LoadTheme(m_objCP)
            Next
        End If
    End Sub


    ''' <summary>
    ''' Shared handler for child Dirty events and this form's own changes.
    ''' </summary>
    Private Sub MakeDirty()
        RaiseEvent Dirty()
    End Sub
End Class
