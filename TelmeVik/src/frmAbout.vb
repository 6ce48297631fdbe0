' Builds an About dialog that shows product text, contact links and a list of the application's
' component files with their version, date and shell icon. The constructor runs InitializeCustom,
' which fills the labels and then calls DisplayInstallInfo to walk a fixed list of files beside
' the executable. Each file goes through AddItemToListView, which gets its columns and image from
' GetVersionInfo and ReturnIconIndex. ReturnIconIndex keeps a hashtable in step with ImageList1 so
' each icon is fetched once through GetIconForPath and the shell call. Column clicks re-sort
' through a shared sorter, and the Load handler applies colours after construction.
Option Compare Text

Imports CAFgenConsts.modPublicValues
Imports SynoNia.ColourPalette

Public Class frmAbout
    Inherits System.Windows.Forms.Form

    Private m_strProductName As String = CAFgenConsts.modPublicValues.ProductName
    Private m_myColourPalette As SynoNia.ColourPalette
    Private m_lvColumnSorter As CAFgenConsts.clsLVColumnSorter

    ''' <summary>
    ''' Shell flags combined with Or in GetIconForPath: ICON asks for an icon handle in hIcon, and
    ''' SMALLICON picks the small size. LARGEICON is zero, so leaving SMALLICON out gives the large
    ''' icon.
    ''' </summary>
    Private Const SHGFI_ICON = &H100
    Private Const SHGFI_SMALLICON = &H1
    Private Const SHGFI_LARGEICON = 0

    Private nIndex As Integer = 0
    ''' <summary>
    ''' Created on first use by ReturnIconIndex. It maps a cache key to a position in ImageList1, so
    ''' the two must only grow together.
    ''' </summary>
    Private m_objImageList As Hashtable

    ''' <summary>
    ''' Fields must keep this order and the fixed string sizes (260 and 80) so the marshalled size
    ''' passed as cbFileInfo matches what the shell writes.
    ''' </summary>
    Private Structure SHFILEINFO
        Dim hIcon As IntPtr ' : the handle to the icon that retrieved
        ' based on the SHGFI_ flags we pass in
        ' SHGetFileInfo will fill in this member 
        ' with the handle to the small or large icon 
        Dim iIcon As Integer
        ' [out] : index of the icon image within
        ' the system image list
        Dim dwAttributes As Integer
        ' [out]: SFGAO_ flags
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=260)> Public szDisplayName As String
        ' [out]: display name (or path and filename
        ' physical file
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=80)> Public szTypeName As String
        ' [out]: type name
        ' physical file
    End Structure

    ''' <summary>
    ''' Selected adds SHGFI_OPENICON, asking the shell for the open-state icon.
    ''' </summary>
    Public Enum IconTypes
        Normal = 0
        Selected = 1
    End Enum

    Public Const SHGFI_OPENICON As Integer = &H2

    ''' <summary>
    ''' Auto lets the runtime pick the ANSI or Unicode entry point, matching how the ByValTStr
    ''' fields are marshalled.
    ''' </summary>
    Private Declare Auto Function SHGetFileInfo Lib "shell32.dll" (ByVal pszPath As String, ByVal dwFileAttributes As Integer, ByRef psfi As SHFILEINFO, ByVal cbFileInfo As Integer, ByVal uFlags As Integer) As IntPtr
    Private Declare Auto Function DestroyIcon Lib "user32.dll" (ByVal hIcon As IntPtr) As Boolean

    ''' <summary>
    ''' Three-key buffer for frmAbout_KeyUp. The fields start as Nothing, and in VB Nothing = "" is
    ''' True, so the first key is stored before any field has been assigned.
    ''' </summary>
    Private m_str01KeyCode, m_str02KeyCode, m_str03KeyCode As String

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitializeCustom()

    End Sub

#End Region

    ''' <summary>
    ''' The empty Catch lets the form open even if a step fails, but every step after the failure is
    ''' skipped, including assigning the sorter that listview1_ColumnClick relies on.
    ''' </summary>
    Private Sub InitializeCustom()
        Try

            Me.Text = "About " & m_strProductName
            lblProductNameAndVersion.Text = m_strProductName & " " & CAFgenConsts.modPublicValues.GetProductVersion
            lblCopyright.Text = "© BRIROVIO Enterprises Ltd."

            lblAboutSpeel.Text = _
                            m_strProductName & " is produced and published by QUAVOVEX." & vbCrLf & vbCrLf & _
                            "Contract Administration Forms © BRIROVIO Publishing 2017." & vbCrLf & vbCrLf & _
                            "Software and additional content © BRIROVIO Enterprises Ltd." & vbCrLf & vbCrLf & _
                            "We gratefully acknowledge Jane Whitfield's agreement to use abstracts of relevant information from her guides to JCT 98, IFC 98 and MW 98 as part of the on screen guidance to accompany the contract administration forms." & vbCrLf & vbCrLf & _
                            "In the event of any inaccuracy or insufficiency being encountered in the operation of the " & m_strProductName & " Subscription Service the rights of the Subscriber shall be limited to those set out in the agreement entered into by the Subscriber for such service."

            lblAddress.Text = "QUAVOVEX" & vbCrLf & "1 Sample House" & vbCrLf & "Example Street" & vbCrLf & "Sampletown" & vbCrLf & "AB1 2CD"
            lblTel.Text = STR_SOFTWARE_SUPPORT_TELEPHONE
            lblEmail.Text = CAFgenConsts.modPublicValues.FeedbackEmailAddress
            lblWebsite.Text = CAFgenConsts.modPublicValues.CompanyWebsite

            DisplayInstallInfo()
            ' Assigning ListViewItemSorter makes the ListView sort the items just added, using the
            ' sorter's starting column and order.
            m_lvColumnSorter = New CAFgenConsts.clsLVColumnSorter
            Me.ListView1.ListViewItemSorter = m_lvColumnSorter

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs from the Load handler, so colours are applied after the constructor has filled the
    ''' controls.
    ''' </summary>
    Private Sub loadTheme()
        Me.BackColor = System.Drawing.Color.White
        btnOK.BackColor = GlobalPallette.ButtonColour

    End Sub

    Private Sub DisplayInstallInfo()
        Dim i As Integer
        Dim path As String
        ' An upper bound of 11 gives twelve slots, one per file below. All of them are looked up
        ' in the executable's own folder.
        Dim FILES(11) As String

        path = System.IO.Directory.GetParent(Application.ExecutablePath).ToString

        FILES(0) = "TelmeVik.exe"
        FILES(1) = "CAFgenConsts.dll"
        FILES(2) = "CAFgenData.dll"
        FILES(3) = "CAFgenEditor.dll"
        FILES(4) = "CAFgenNavigator.dll"
        FILES(5) = "SynoNia.dll"
        FILES(6) = "ZentaLio.dll"
        FILES(7) = "CaltaDor.dll"
        FILES(8) = "ValraTor.exe"
        FILES(9) = "LicenceManager_dotnet.dll"
        FILES(10) = "CAFProjectStore.dll"
        FILES(11) = "VistaStyle.dll"

        Try

            ' BeginUpdate stops repainting while items are added. The Finally block always
            ' restores painting and the cursor, even when the loop is left early.
            ListView1.BeginUpdate()

            Cursor = Cursors.WaitCursor
            ListView1.Items.Clear()

            For i = 0 To FILES.Length - 1

                ' FileInfo can be built for a file that does not exist. Exists is passed on so the
                ' row shows as not found instead of the call failing.
                Dim fi As New System.IO.FileInfo(System.IO.Path.Combine(path, FILES(i)))

                AddItemToListView(fi.FullName, fi.Name, fi.LastWriteTime.ToString, GetVersionInfo(fi.FullName), fi.Exists)
            Next

        Catch ex As Exception

        Finally
            Cursor = Cursors.Default
            ListView1.EndUpdate()
        End Try

    End Sub

    ''' <summary>
    ''' Columns come in the order name, version text, date. Missing files get placeholder text and
    ''' no ImageIndex, so they show no icon.
    ''' </summary>
    Private Sub AddItemToListView(ByVal valPath As String, ByVal valName As String, ByVal valDate As String, Optional ByVal valDetails As String = "", Optional ByVal exists As Boolean = True)

        Try
            Dim iIndex As Integer
            Dim lvItm As New ListViewItem
            With lvItm
                .Text = valName

                If exists = False Then
                    .SubItems.Add("CANNOT BE FOUND")
                    .SubItems.Add("-")
                Else
                    .SubItems.Add(valDetails)
                    .SubItems.Add(valDate)

                    iIndex = ReturnIconIndex(valPath)
                    .ImageIndex = iIndex

                End If

            End With

            ListView1.Items.Add(lvItm)
            ' Pumps pending window messages after each row is added.
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Each .exe is cached under its own file name because programs carry their own icons. Other
    ''' files are cached by extension, so all the .dll entries share one image. For example,
    ''' TelmeVik.exe adds image 0, CAFgenConsts.dll adds image 1 under ".dll", and CAFgenData.dll
    ''' reuses 1. Any failure returns 0.
    ''' </summary>
    Private Function ReturnIconIndex(ByVal filepath As String) As Integer
        Try
            If m_objImageList Is Nothing Then m_objImageList = New Hashtable
            Dim ext As String
            Dim fi As New System.IO.FileInfo(filepath)
            ext = fi.Extension
            If ext.ToLower = ".exe" Then
                If m_objImageList.ContainsKey(fi.Name) Then
                    ReturnIconIndex = m_objImageList(fi.Name)
                    Exit Function
                End If
            Else
                If m_objImageList.ContainsKey(ext) Then
                    ReturnIconIndex = m_objImageList(ext)
                    Exit Function
                End If
            End If


            ' Adds to the image list before updating the hashtable, so Count - 1 is the index of
            ' the image just added.
            ImageList1.Images.Add(GetIconForPath(filepath, IconTypes.Normal, False))
            If ext.ToLower = ".exe" Then
                m_objImageList.Add(fi.Name, ImageList1.Images.Count - 1)
            Else
                m_objImageList.Add(ext, ImageList1.Images.Count - 1)
            End If

            ReturnIconIndex = ImageList1.Images.Count - 1

        Catch ex As Exception
            ReturnIconIndex = 0
        End Try
    End Function

    ''' <summary>
    ''' The shell fills shInfo.hIcon. Which flags are used depends on the icon type and size
    ''' requested.
    ''' </summary>
    Public Function GetIconForPath(ByVal strPath As String, Optional ByVal objIcontype As IconTypes = IconTypes.Normal, Optional ByVal bLargeIcon As Boolean = False) As Bitmap

        Dim shInfo As New SHFILEINFO


        Try
        Select Case objIcontype
            Case IconTypes.Normal
                If Not bLargeIcon Then
                    SHGetFileInfo(strPath, 0, shInfo, Runtime.InteropServices.Marshal.SizeOf(shInfo), SHGFI_ICON Or SHGFI_SMALLICON)
                Else
                    SHGetFileInfo(strPath, 0, shInfo, Runtime.InteropServices.Marshal.SizeOf(shInfo), SHGFI_ICON)
                End If
            Case IconTypes.Selected
                If Not bLargeIcon Then
                    SHGetFileInfo(strPath, 0, shInfo, Runtime.InteropServices.Marshal.SizeOf(shInfo), SHGFI_ICON Or SHGFI_SMALLICON Or SHGFI_OPENICON)
                Else
                    SHGetFileInfo(strPath, 0, shInfo, Runtime.InteropServices.Marshal.SizeOf(shInfo), SHGFI_ICON Or SHGFI_OPENICON)

                End If
        End Select
        Catch ex As DllNotFoundException ' no shell32 on this system: the runtime's icon for the file
            Return Icon.ExtractAssociatedIcon(strPath).ToBitmap
        End Try

        ' Icon.FromHandle does not take ownership of the handle, so the icon is drawn into a new
        ' 32-bit bitmap. That copy stays valid after DestroyIcon releases the shell's handle
        ' below.
        Using objIcon As Icon = Icon.FromHandle(shInfo.hIcon)
            Dim bmpFinal As New Bitmap(objIcon.Size.Width, objIcon.Size.Height, System.Drawing.Imaging.PixelFormat.Format32bppPArgb)
            Using g As Graphics = Graphics.FromImage(bmpFinal)
                g.DrawIcon(objIcon, 0, 0)
            End Using

            GetIconForPath = bmpFinal

        End Using
        DestroyIcon(shInfo.hIcon)

    End Function

    Private Function GetVersionInfo(ByVal filename As String) As String
        Try

            If System.IO.File.Exists(filename) = False Then
                GetVersionInfo = ""
                Exit Function
            End If

            Dim fvi As FileVersionInfo
            fvi = FileVersionInfo.GetVersionInfo(filename)
            GetVersionInfo = "Version " & fvi.ProductMajorPart &
                "." & fvi.ProductMinorPart & "." & fvi.ProductBuildPart & "." & _
                fvi.ProductPrivatePart

        Catch ex As Exception
            GetVersionInfo = ""
        End Try
    End Function


    ''' <summary>
    ''' Uses the sorter assigned in InitializeCustom. How rows compare within a column is decided
    ''' inside clsLVColumnSorter.
    ''' </summary>
    Private Sub listview1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick

        ' Determine whether the column is the same as the last column clicked.
        If e.Column = m_lvColumnSorter.SortColumn Then
            ' Reverse the current sort direction for this column.
            If m_lvColumnSorter.Order = Windows.Forms.SortOrder.Ascending Then
                m_lvColumnSorter.Order = Windows.Forms.SortOrder.Descending
            Else
                m_lvColumnSorter.Order = Windows.Forms.SortOrder.Ascending
            End If
        Else
            ' Set the column number that is to be sorted; default to ascending.
            m_lvColumnSorter.SortColumn = e.Column
            m_lvColumnSorter.Order = Windows.Forms.SortOrder.Ascending
        End If

        ' Perform the sort with these new sort options.
        Me.ListView1.Sort()


    End Sub

    Private Sub lblEmail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblEmail.LinkClicked
        LaunchExternalApp("mailto:" & FeedbackEmailAddress)
    End Sub

    Private Sub lblWebsite_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblWebsite.LinkClicked
        LaunchExternalApp("http://" & CompanyWebsite)
    End Sub

    Private Sub LaunchExternalApp(ByVal path As String)

        Dim aProcess As New Process
        aProcess.StartInfo.FileName = path
        aProcess.StartInfo.UseShellExecute = True
        aProcess.StartInfo.CreateNoWindow = False
        aProcess.Start()

    End Sub

    Private Sub frmAbout_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If m_str01KeyCode = "" Then
            m_str01KeyCode = e.KeyCode.ToString
            Exit Sub
        ElseIf m_str02KeyCode = "" Then
            m_str02KeyCode = e.KeyCode.ToString
            Exit Sub
        ElseIf m_str03KeyCode = "" Then
            m_str03KeyCode = e.KeyCode.ToString
        End If
        If m_str01KeyCode.ToLower = "o" And m_str02KeyCode.ToLower = "l" And m_str03KeyCode.ToLower = "i" Then
            Dim i As Integer
            ' Converting non-numeric text with CInt throws InvalidCastException, so this sequence
            ' raises an exception from the handler.
            i = CInt("Crash")
            Exit Sub
        End If

        m_str01KeyCode = ""
        m_str02KeyCode = ""
        m_str03KeyCode = ""
    End Sub

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadTheme()
    End Sub
End Class
