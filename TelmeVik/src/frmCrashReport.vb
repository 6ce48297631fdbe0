' Builds a plain-text crash report while the form is being constructed, then lets the user either
' open it or email it. The constructor stores the exception and optional key/value pairs, fixes a
' timestamped temp file path, and assembles the whole report in memory. The report holds the
' exception, extra pairs, product and file-version data, and WMI operating system and computer
' data. The view link and the send button both write that text to the temp file first, then hand
' the file to the shell or to the email helper. Option Compare Text makes string comparisons such
' as the UserName check case-insensitive.
Option Compare Text
Imports System.ComponentModel
Imports System.IO
Imports System.Management
Imports CAFgenConsts
Public Class frmCrashReport

#Region "Declarations"

    ''' <summary>
    ''' The exception being reported; it must not be Nothing, because CreateErrorReport reads its
    ''' Message and StackTrace directly.
    ''' </summary>
    Dim m_objException As Exception
    Dim m_intUpdateNumber As Integer
    ''' <summary>
    ''' Report text built once in the constructor; later writes to disk reuse this snapshot rather
    ''' than gathering system data again.
    ''' </summary>
    Private m_strErrorReport As String
    Private m_strTempReportFile As String
    ''' <summary>
    ''' Optional caller-supplied pairs; Nothing or an empty dictionary leaves the Additional
    ''' Information section out entirely.
    ''' </summary>
    Private m_objAdditionalInfo As Dictionary(Of String, String)

#End Region

#Region "Constructor"

    ''' <summary>
    ''' InitializeComponent must run first, since InitialiseCustom reads the designer text of the
    ''' labels.
    ''' </summary>
    Public Sub New(ByVal objEx As Exception, ByVal intUpdateNumber As Integer, ByVal objAdditionalInfo As Dictionary(Of String, String))
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.
        InitialiseCustom(objEx, intUpdateNumber, objAdditionalInfo)
    End Sub

#End Region

#Region "Methods"

    Private Sub InitialiseCustom(ByVal objEx As Exception, ByVal intUpdateNumber As Integer, ByVal objAdditionalinfo As Dictionary(Of String, String))
        Dim strTitle As String = CAFgenConsts.modPublicValues.ProductName
        Me.Text = strTitle
        ' The designer texts of these labels act as format templates whose {0} receives the
        ' product name, so a stray brace in that text would raise a FormatException.
        Me.lblInfo1.Text = String.Format(Me.lblInfo1.Text, strTitle)
        Me.lblInfo3.Text = String.Format(Me.lblInfo3.Text, strTitle)
        m_objException = objEx
        m_intUpdateNumber = intUpdateNumber
        ' Spaces in the product name become underscores, so "My App" yields "My_App". The
        ' ddMMyy_HHmmss stamp has one-second resolution, so two reports created in the same second
        ' share one file name.
        m_strTempReportFile = String.Format("{0}{1}_{2}_error_report_{3}.txt", Path.GetTempPath, CAFgenConsts.modPublicValues.ProductName.Replace(" ", "_"), CAFgenConsts.modPublicValues.GetProductVersion, Now.ToString("ddMMyy_HHmmss"))
        m_objAdditionalInfo = objAdditionalinfo
        ' Runs last because it reads every field assigned above.
        CreateErrorReport()

    End Sub


    Private Sub pnlTitle_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlTitle.Paint
        ' First make Straight Underline effect
        Dim iX As Integer
        ' The line is drawn two pixels above the panel's bottom edge across its full width, giving
        ' the title an underline.
        iX = pnlTitle.Height - 2
        e.Graphics.DrawLine(New Pen(SystemColors.ControlDark), 0, iX, pnlTitle.Width, iX)
    End Sub

    ''' <summary>
    ''' Sections always appear in this order: exception, inner exception, additional information,
    ''' application information, then OS and computer information.
    ''' </summary>
    Private Sub CreateErrorReport()
        Dim sb As New Text.StringBuilder
        Dim sw As New StringWriter(sb)

        With sw
            .WriteLine("Exception")
            .WriteLine("=========")
            .WriteLine(m_objException.Message)
            ' Write rather than WriteLine is used because the stack trace text supplies its own
            ' line breaks; the two WriteLine calls that follow end it and add a blank separator
            ' line.
            .Write(m_objException.StackTrace)
            .WriteLine()
            .WriteLine()

            ' Only the first inner exception is reported; deeper levels of the chain are not
            ' walked.
            If Not (m_objException.InnerException Is Nothing) Then
                .WriteLine("Inner Exception")
                .WriteLine("===============")
                .WriteLine(m_objException.InnerException.Message)
                .Write(m_objException.InnerException.StackTrace)
            End If

            .Write(GetAdditionalInfo)

            .Write(GetProductInformation)

            .Write(GetComputerInformation)

        End With
        sw.Flush()
        sw.Close()

        Me.m_strErrorReport = sb.ToString
    End Sub

    ''' <summary>
    ''' Shell execution opens a document path such as the report's .txt in the viewer associated
    ''' with it. Returns True when Start does not throw and False otherwise. A warning box is shown
    ''' on failure unless bShowErrorMessage is False.
    ''' </summary>
    Function LaunchExternalApp(ByVal path As String, Optional ByVal bShowErrorMessage As Boolean = True, Optional ByRef objException As Exception = Nothing) As Boolean

        Dim objProcess As New Process
        Try
            objProcess.StartInfo.FileName = path
            objProcess.StartInfo.UseShellExecute = True
            objProcess.StartInfo.CreateNoWindow = False
            objProcess.Start()
            Return True
        Catch ex As Exception
            ' The caught exception is copied back through objException only when the caller passed
            ' in a non-Nothing value.
            If objException IsNot Nothing Then
                objException = ex
            End If
            If bShowErrorMessage Then
                MessageBox.Show(ex.Message, CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Return False
        End Try

    End Function


    Private Function GetAdditionalInfo() As String

        Dim sb As New Text.StringBuilder

        ' For Nothing or an empty dictionary the result is an empty string, so no header is
        ' written.
        If Me.m_objAdditionalInfo IsNot Nothing AndAlso Me.m_objAdditionalInfo.Count > 0 Then
            sb.Append("Additional Information" & vbCrLf)
            sb.Append("======================" & vbCrLf)

            For Each strKey As String In Me.m_objAdditionalInfo.Keys
                ' Each pair becomes a "key: value" line, in the dictionary's enumeration order.
                sb.Append(strKey & ": " & Me.m_objAdditionalInfo(strKey) & vbCrLf)
            Next

            sb.Append(vbCrLf)
        End If

        Return sb.ToString

    End Function

    ''' <summary>
    ''' Queries two WMI classes and writes each property as a "Name: value;" line under its own
    ''' heading.
    ''' </summary>
    Private Function GetComputerInformation() As String

        Dim propertyData As PropertyData
        Dim name As String
        Dim wmiOsInfo As ManagementObjectSearcher
        Dim obj As ManagementObject
        Dim e As Exception
        Dim sb As New Text.StringBuilder

        '---------------------------------------------------------------------------------------------
        sb.Append("OS Information" & vbCrLf)
        sb.Append("==============" & vbCrLf)

        wmiOsInfo = New ManagementObjectSearcher("SELECT * FROM Win32_OperatingSystem")

        Try
        For Each obj In wmiOsInfo.Get()
            For Each propertyData In obj.Properties
                Try
                    ' Convert.ToString turns a null value into an empty string, so an empty OS
                    ' property still appears as "Name: ;". The per-property Try keeps one failing
                    ' property from dropping the rest.
                    sb.Append(propertyData.Name & ": " & Convert.ToString(propertyData.Value).TrimEnd & ";" & vbCrLf)
                Catch exp As Exception

                End Try

            Next
        Next
        Catch exWmi As NotImplementedException ' no WMI on this system: the OS as the runtime reports it
            ' Falls back to a single line carrying the runtime's own OS version string.
            sb.Append("Caption: " & Environment.OSVersion.VersionString & ";" & vbCrLf)
        End Try

        sb.Append(vbCrLf)

        '---------------------------------------------------------------------------------------------
        sb.Append("Computer Information" & vbCrLf)
        sb.Append("====================" & vbCrLf)

        ' Get the computer system settings
        wmiOsInfo = New ManagementObjectSearcher("SELECT * FROM Win32_ComputerSystem")

        Try
        For Each obj In wmiOsInfo.Get()
            For Each propertyData In obj.Properties
                Try
                    ' A null property value throws here and is caught below, so empty computer
                    ' properties are skipped, unlike in the OS section. Each element of a string
                    ' array is trimmed and followed by ", ", and the trailing separator is trimmed
                    ' before ";" is appended.
                    If propertyData.Value.GetType Is GetType(String()) Then
                        name = propertyData.Name & ": "
                        For Each str As String In propertyData.Value
                            name &= str.TrimEnd & ", "
                        Next
                        name = name.TrimEnd(", ") & ";"
                        sb.Append(name & vbCrLf)
                    ElseIf propertyData.Name = "UserName" Then
                        'ignore - we don't want user name info
                    Else
                        sb.Append(propertyData.Name & ": " & Convert.ToString(propertyData.Value).TrimEnd & ";" & vbCrLf)
                    End If
                Catch e
                    'skip
                End Try
            Next
        Next
        Catch exWmi As NotImplementedException ' no WMI on this system: the computer as the runtime reports it
            ' Falls back to the machine name the runtime reports.
            sb.Append("Name: " & Environment.MachineName & ";" & vbCrLf)
        End Try

        Return sb.ToString
    End Function

    ''' <summary>
    ''' Lists product details, then versions of every .dll and .exe beside the executable plus two
    ''' named system files.
    ''' </summary>
    Function GetProductInformation() As String

        Dim sb As New Text.StringBuilder
        Dim dlls As ArrayList
        Dim system32 As String
        Dim file As String

        system32 = System.Environment.GetFolderPath(Environment.SpecialFolder.System)

        dlls = New ArrayList

        With sb
            .Append("Application Information" + vbCrLf)
            .Append("=======================" + vbCrLf)
            .Append("Product Name: " + CAFgenConsts.modPublicValues.ProductName + vbCrLf)
            .Append("Product Version: " + CAFgenConsts.modPublicValues.GetProductVersion + vbCrLf)
            .Append("HelpFileLocation: " + CAFgenConsts.modPublicValues.GlobalResourcesPath)
            .Append(vbCrLf)
            .Append(vbCrLf)

            ' GetFiles returns full paths, so each line names the complete file location.
            dlls.AddRange(Directory.GetFiles(Path.GetDirectoryName(Application.ExecutablePath), "*.dll"))
            dlls.AddRange(Directory.GetFiles(Path.GetDirectoryName(Application.ExecutablePath), "*.exe"))
            ' These two entries are added whether or not the files exist; a missing file throws in
            ' the loop below and is skipped.
            dlls.Add(system32 & "\dwStg.dll")
            dlls.Add(system32 & "\NBSOPProt.dll")

            .Append("DLL information" + vbCrLf)
            .Append("===============" + vbCrLf)

            For Each file In dlls
                Try
                    .Append(file + ": " + FileVersionInfo.GetVersionInfo(file).ProductVersion.Replace(", ", ".") + vbCrLf)
                Catch e As Exception
                    'DO NOTHING - file isn't here
                End Try
            Next

            .Append(vbCrLf)
        End With

        Return sb.ToString

    End Function


    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click

        Try
            Me.Cursor = Cursors.WaitCursor

            ' The file must exist on disk before it can be attached.
            WriteReportToDisk()

            Dim email As New clsEmail

            email.AddRecipientTo("crash.reports@company.example")
            email.AddAttachment(m_strTempReportFile)

            ' The subject carries the product name and version, and the body names the attached
            ' file.
            email.SendMailPopup(String.Format("{0} {1} error report", CAFgenConsts.modPublicValues.ProductName, CAFgenConsts.modPublicValues.GetProductVersion), String.Format("The file {0} is attached and ready to send with this message.", Path.GetFileName(m_strTempReportFile)))

            Me.Close()

            Me.DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception
            MessageBox.Show("Could not send email using the default email client.", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            MessageBox.Show(ex.Message)
            MessageBox.Show(ex.StackTrace)
            Me.Close()
        Finally
            ' Restores the cursor whether or not sending succeeded.
            Me.Cursor = Cursors.Default
            Me.Close()
        End Try

    End Sub

    Private Sub llViewData_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llViewData.LinkClicked
        Try
            Me.Cursor = Cursors.WaitCursor
            WriteReportToDisk()

            ' Failures are already reported by LaunchExternalApp's own message box, since
            ' bShowErrorMessage defaults to True.
            LaunchExternalApp(m_strTempReportFile)

        Catch ex As Exception
            MessageBox.Show(String.Format("Error displaying crash report."), CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The file is written only if it does not already exist. Viewing and then sending therefore
    ''' share one file, and a second call does nothing. Either way the content is the snapshot taken
    ''' in the constructor.
    ''' </summary>
    Private Sub WriteReportToDisk()
        Dim swReport As StreamWriter = Nothing

        Try
            If Not (File.Exists(Me.m_strTempReportFile)) Then
                swReport = New StreamWriter(m_strTempReportFile, False)
                swReport.Write(m_strErrorReport)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error creating crash report."), CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Flush and Close run only when the writer was actually opened, so an existing file or
            ' a failed open does not call them.
            If (swReport IsNot Nothing) Then
                swReport.Flush()
                swReport.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' All setup happens in the constructor, so this handler adds nothing.
    ''' </summary>
    Private Sub frmCrashReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

#End Region


End Class
