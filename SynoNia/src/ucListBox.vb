Imports System
Imports System.IO
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms

Imports CAFgenConsts.modPublicValues

''' <summary>
''' A ListView that edits the copy count in column 3 through one TextBox laid over the selected row.
''' Dirty is raised when that text changes or a row is ticked. Once issued, ticks are ignored and
''' the editor no longer opens.
''' </summary>
Public Class ucListBox
Inherits ListView

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        m_ActivatedBox.activeBox = New TextBox
        m_ActivatedBox.activeBox.Visible = False
        ' The editor is a child of the list, so its Location is in list client coordinates and it
        ' does not follow the rows when they scroll. It stays hidden until a row is activated.
        Me.Controls.Add(m_ActivatedBox.activeBox)
    End Sub
    ' EVENTS
    Public Event Dirty()
    ' The constants to represent the message numbers for the various
    ' messages to handle.
    Private Enum WindowMessages
        WM_HSCROLL = &H114      ' Sent when a horizontal scrollbar is scrolled.
        WM_NOTIFY = &H4E        ' Sent by controls to communicate with their parent.
        WM_VSCROLL = &H115      ' Sent when an vertical scrollbar is scrolled.
    End Enum

    ' The enumeration for the direction of the scroll. You can
    ' form these values however you see fit.
    Public Enum ScrollDirection
        Horizontal
        Vertical
    End Enum

    ' The constants to represent the message numbers for the
    ' notifications that a Header control can send.
    Private Enum HeaderNotifications
        HDN_FIRST = -300        ' Header control notifications.
        HDN_BEGINTRACK = -326   ' When the user clicks on the divider and starts moving it.
        HDN_ENDTRACK = -327     ' When the user releases the mouse and is done resizing.
        HDN_DIVIDERDBLCLICK = -325
        HDN_ITEMCHANGING = -320 ' When the header item is changed.
    End Enum

    ' The structure to represent an NMHDR (notifications). You
    ' could spend much time determining which is the right LParam
    ' structure, such as NMHDR, NM_LISTVIEW, NM_TREEVIEWS, etc. I
    ' like to simply define the NMHDR's fields as the first three
    ' fields of any NM_ structure. There are other fields these
    ' values can represent. To see these structures fully and
    ' what the payload is for the notifications, you will want to
    ' take a look in the commctrl.h file in the Visual C/C++ 4.0
    ' include directory.
    Private Structure NMHDR
        Friend hWndFrom As IntPtr ' The Window handle of the control sending this notification.
        Friend idfrom As IntPtr   ' The resource ID of the listview.
        Friend code As Int32     ' The notification number sent.
    End Structure
    Dim m_ActivatedBox As ActivatedBox
    Private m_blnNewItemClicked As Boolean
    Private m_blnIssued As Boolean
    Private m_blnDontRaiseEvent As Boolean
    ' variables
    Private m_blnIsLoaded As Boolean

#End Region

    Public Sub RemoveAnyTextBox()
        If Not m_ActivatedBox.activeBox Is Nothing Then
            TextBoxLostFocus(m_ActivatedBox.activeBox, New System.EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Scrolling or resizing a column moves the cells under the fixed editor, so these messages
    ''' commit and hide it. If the base handler throws, the message is dropped and the editor is
    ''' left as it is.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        Try
            MyBase.WndProc(m)
        Catch ex As Exception
            Return
        End Try

        Select Case m.Msg
            Case WindowMessages.WM_HSCROLL
                DeactivateOldItem()
            Case WindowMessages.WM_VSCROLL
                DeactivateOldItem()
            Case WindowMessages.WM_NOTIFY
                ' Only the leading NMHDR fields are read, which every notification shares. The
                ' code field tells the header notifications apart.
                Dim hdr As NMHDR = CType(m.GetLParam(GetType(NMHDR)), NMHDR)
                ' HDN_ITEMCHANGING arrives while a column divider is dragged, so a width used to
                ' place the editor is about to change.
                If hdr.code = HeaderNotifications.HDN_ITEMCHANGING Then
                    DeactivateOldItem()
                End If
        End Select
    End Sub

    Private Sub lvDistributionList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.SelectedIndexChanged

        ' Once issued, selecting a row no longer opens the editor.
        If m_blnIssued = False Then
            If (SelectedItems.Count) > 0 Then
                ActivateItem()
            End If
        End If

    End Sub

    Private Sub ActivateItem()

        Dim selRect As System.Drawing.Rectangle
        Dim colWidth As Integer
        Dim i As Integer

        m_blnNewItemClicked = True

        ' The editor's left edge is the row's X plus the widths of columns 0 to 2. With widths
        ' 120, 90 and 150 and X = 0, it lands at 360, over column 3.
        selRect = SelectedItems.Item(0).Bounds
        colWidth = 0

        For i = 0 To 2
            colWidth = colWidth + Columns(i).Width
        Next

        m_ActivatedBox.activeBox.BorderStyle = BorderStyle.FixedSingle

        m_ActivatedBox.activeBox.Location = New Point(colWidth + selRect.X, selRect.Y)
        ' set autosize
        m_ActivatedBox.activeBox.AutoSize = False

        m_ActivatedBox.activeBox.Width = Columns(3).Width + 1

        ' set the height of the text box
        m_ActivatedBox.activeBox.Height = 16

        ' set the maximum size of the text box
        m_ActivatedBox.activeBox.MaxLength = 2

        ' if the activeBox textbox is widible then
        ' it is still selected. Deselect it.
        If m_ActivatedBox.activeBox Is Nothing = False Then
            ' This commits and hides the previous row's edit. It has to run before selItem is
            ' replaced below, or the old text would be written to the new row.
            DeactivateOldItem()
        Else
            m_blnNewItemClicked = False
        End If

        m_ActivatedBox.selItem = SelectedItems.Item(0)

        ' Loading the cell's current text must not count as a user change, so Dirty is held off
        ' around this assignment.
        m_blnDontRaiseEvent = True

        m_ActivatedBox.activeBox.Text = m_ActivatedBox.selItem.SubItems(3).Text

        m_blnDontRaiseEvent = False

        m_ActivatedBox.activeBox.Visible = True
        ' Added again once shown: Mono stacks a child shown in a ListView under the list's own item
        ' area, and adding it puts it on top, as on Windows, so a click on the copies reaches it.
        Me.Controls.Remove(m_ActivatedBox.activeBox)
        Me.Controls.Add(m_ActivatedBox.activeBox)
        RemoveHandler m_ActivatedBox.activeBox.TextChanged, AddressOf TextBox_TextChanged
        RemoveHandler m_ActivatedBox.activeBox.LostFocus, AddressOf TextBoxLostFocus
        AddHandler m_ActivatedBox.activeBox.TextChanged, AddressOf TextBox_TextChanged
        AddHandler m_ActivatedBox.activeBox.LostFocus, AddressOf TextBoxLostFocus
        ' Ticks only raise Dirty after this flag is set, so check states applied before the first
        ' edit do not mark the list changed.
        m_blnIsLoaded = True


    End Sub

    Private Sub TextBoxLostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' The cell's current text is the fallback: rejected input is reset to it and a warning
            ' is shown. The box is hidden either way.
            If Me.ValidateValue(m_ActivatedBox.activeBox, m_ActivatedBox.selItem.SubItems(3).Text) = True Then
                m_ActivatedBox.selItem.SubItems(3).Text = m_ActivatedBox.activeBox.Text
            End If
            m_ActivatedBox.activeBox.Visible = False
            m_blnNewItemClicked = False
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DeactivateOldItem()
        ' Any exception is swallowed, so the calling message handling carries on.
        Try
            ' if the activeBox textbox is widible then
            ' it is still selected. Deselect it.
            If m_ActivatedBox.activeBox.Visible = True Then
                If Me.ValidateValue(m_ActivatedBox.activeBox, m_ActivatedBox.selItem.SubItems(3).Text) = True Then
                    m_ActivatedBox.selItem.SubItems(3).Text = m_ActivatedBox.activeBox.Text
                End If
                m_ActivatedBox.activeBox.Visible = False
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub TextBox_TextChanged(ByVal sender As System.Object, ByVal ev As System.EventArgs)
        If m_blnDontRaiseEvent = False Then
            RaiseEvent Dirty()
        End If
    End Sub

    ''' <summary>
    ''' ItemCheck is raised before the check state changes, and it is counted as a change at that
    ''' point.
    ''' </summary>
    Private Sub ucListBox_ItemCheck(ByVal sender As System.Object, ByVal ev As System.Windows.Forms.ItemCheckEventArgs) Handles Me.ItemCheck
        If m_blnIssued = False And m_blnIsLoaded = True Then
            RaiseEvent Dirty()
        End If
    End Sub

    ''' <summary>
    ''' The getters return False or an empty string for an index out of range instead of throwing.
    ''' Sub-items are 1 role, 2 company, 3 copies and 4 attention.
    ''' </summary>
    Public Function GetSend(ByVal Item As Integer) As Boolean
        Try
            GetSend = Items(Item).Checked
        Catch ex As Exception
            GetSend = False
        End Try
    End Function
    Public Function GetRole(ByVal item As Integer) As String

        Try
            GetRole = Me.Items(item).SubItems(1).Text
        Catch ex As Exception
            GetRole = ""
        End Try

    End Function
    Public Function GetCompany(ByVal item As Integer) As String

        Try
            GetCompany = Me.Items(item).SubItems(2).Text
        Catch ex As Exception
            GetCompany = ""
        End Try

    End Function
    Public Function GetCopy(ByVal item As Integer) As String

        Try
            GetCopy = Me.Items(item).SubItems(3).Text
        Catch ex As Exception
            GetCopy = ""
        End Try

    End Function
    Public Function GetAttention(ByVal item As Integer) As String

        Try
            GetAttention = Me.Items(item).SubItems(4).Text
        Catch ex As Exception
            GetAttention = ""
        End Try

    End Function
    ''' <summary>
    ''' Rounds to a whole number with thousands separators: 1234.6 gives "1,235" and 7 gives "7".
    ''' </summary>
    Private Function FormatValue(ByVal value As Decimal) As String
        FormatValue = Format(value, "#,##0")

    End Function
    ' This sub will initialise the themeing for the control
    ' This needs to be run once the data has been loaded
    ' The flag will indicate if the issue is in an el/pr state
    ' If it is it will convert the senddoc boxes into check boxes
    Public Sub LoadTheme(ByVal blnIsIssued As Boolean)
        Dim iItem As ListViewItem
        m_blnIssued = blnIsIssued
        ' We need to make sure the send is a checkbox for the el issue
        ' how do I do that?
        '   set the imagelist
        '   go through each item in the list
        '       set the image value to the correct image
        If blnIsIssued = True Then
            Me.SmallImageList = Me.ImageList1
            For Each iItem In Me.Items
                If iItem.Checked = True Then
                    iItem.ImageIndex = 0
                Else
                    iItem.ImageIndex = 1
                End If
            Next
            Me.CheckBoxes = False
        End If

    End Sub
    ' This function takes a parameter of a textbox containing the value to beb checked
    ' oldvalue which is used to reset the textbox if invalis info is entered
    Private Function ValidateValue(ByVal textbox As System.Windows.Forms.TextBox, ByVal oldValue As String) As Boolean
        ' Function to ensure that the value in the text box is a number and
        ' is not negative

        Try
            ' Test to see if value is valid
            If IsNumeric(textbox.Text) = True Then
                ' A value passes when it is numeric and converts to a non-negative whole number.
                ' The box text is then replaced with its formatted form, so "05" is stored as "5".
                ' If any step throws, the result is False.
                If CInt(textbox.Text) >= 0 Then
                    textbox.Text = FormatValue(CDec(textbox.Text))
                    Return True
                End If
            End If

            ' Rejected input puts the old text back and selects it for retyping.
            textbox.Text = oldValue
            textbox.SelectAll()
            textbox.Focus()

            MessageBox.Show("Please enter a numeric value (0-99).", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        Catch ex As Exception
        End Try

    End Function
    # Region " Types "

    ''' <summary>
    ''' A structure held in a field, so setting activeBox or selItem on m_ActivatedBox changes the
    ''' field itself.
    ''' </summary>
    Private Structure ActivatedBox
        Friend activeBox As System.Windows.Forms.TextBox
        Friend selItem As System.Windows.Forms.ListViewItem
    End Structure

#End Region

End Class
