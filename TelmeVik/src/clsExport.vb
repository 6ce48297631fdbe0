' Exports an ActiveReports document to a PDF or Excel file and then offers to open the result.
' Export builds a target path, then either re-runs the report or asks the user for a path through
' a save dialog. It picks a renderer from the file extension, writes the file, and stamps metadata
' from JobData.xml into it when a form reference is given. The shared global g_colFileName
' collects exported names across calls, so a distribution-list run can list and open them all
' before the collection is emptied. Option Compare Text makes the Select Case extension match
' ignore case.
Option Compare Text

Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document
Imports DataDynamics.ActiveReports.Export
Imports CAFgenConsts
Imports TelmeVik.modPublicValues
Imports System.IO
Imports System.Runtime.InteropServices.Marshal 'used release com component
Imports MetadataMaker

Public Class clsExport
    Private WithEvents m_frmPreview As frmPreview
    Private WithEvents m_report As ActiveReport

    ''' <summary>
    ''' Export only checks for Excel when the extension is not recognised, so PDF_XLS, RTF and Text
    ''' all fall back to PDF.
    ''' </summary>
    Public Enum ExportType

        PDF = 0
        RTF = 1
        Text = 2
        Excel = 3
        PDF_XLS = 4 'either pdf or xls

    End Enum

    ''' <summary>
    ''' A new 1-based Collection is built on every access, holding the five report titles that may
    ''' also be saved as an Excel workbook.
    ''' </summary>
    Public ReadOnly Property GetActiveReportForPDFXLSExport() As Microsoft.VisualBasic.Collection

        Get
            GetActiveReportForPDFXLSExport = New Microsoft.VisualBasic.Collection
            GetActiveReportForPDFXLSExport.Add(STR_JOB_COST_TRACKING_REPORT)
            GetActiveReportForPDFXLSExport.Add(STR_JOB_INSTRUCTIONS_REPORT)
            GetActiveReportForPDFXLSExport.Add(STR_JOB_ACTIVITY_REPORT)
            GetActiveReportForPDFXLSExport.Add(STR_JOB_VALUATION_REPORT)
            GetActiveReportForPDFXLSExport.Add(STR_JOB_FINANCIAL_REPORT)
        End Get

    End Property


    ''' <summary>
    ''' The filePath and fileName arguments give the default target. The report document must
    ''' already exist, or must be runnable when IsFromPrintPreview is False. Any exception empties
    ''' g_colFileName before it is rethrown.
    ''' </summary>
    Friend Sub Export(ByVal exportType As ExportType, ByVal filePath As String, ByVal fileName As String, _
                                    ByVal formTitle As String, ByVal IsDistributionList As Boolean, _
                                    ByVal IsFromPrintPreview As Boolean, ByVal xmlFormRef As String, _
                                    Optional ByVal reportFromPreview As ActiveReport = Nothing) ' Throws Exception


        Dim _render As Object
        Dim _process As New Diagnostics.Process
        Dim _fileDlg As New SaveFileDialog

        Dim _tmpFilePath As String
        Dim i As Integer
        Dim iNumberofFilesSaved As Integer
        Dim sSaved As String = ""
        Dim sFileList As String = ""
        Dim strFileExtension As String = ""
        Dim strFullPath As String = ""

        Try
            '**************************************************************************** 
            'Determine the full path of the exported document
            '****************************************************************************



            'TFS 14688, and TFS 14713
            If filePath = "" Then
                ' An empty or Nothing filePath leaves the bare fileName as the target, so it
                ' resolves against the current directory.
                _tmpFilePath = fileName
            Else
                strFullPath = System.IO.Path.Combine(filePath, STR_DIRECTORY_CAF)

                ' For example, filePath "C:\Jobs" with fileName "a.pdf" gives "C:\Jobs\" plus the
                ' STR_DIRECTORY_CAF folder plus "\a.pdf".
                _tmpFilePath = System.IO.Path.Combine(strFullPath, fileName)

            End If


            ' Running the report again rebuilds reportFromPreview.Document, which is exported
            ' below. This branch therefore needs a non-null report argument.
            If IsFromPrintPreview = False Then
                'Run the report so that it gets the data (again) when it runs. That way if you select PDF,
                'you getthe latest data - even if you changed the data and re-ran the report when the preview 
                'window is opened
                reportFromPreview.Run()
            Else
                'Ask the user where to save the report.
                'Reports in the PDF/XLS list may also be saved as an Excel workbook.
                Dim collGetActiveReportForPDFXLSExport As Collection
                collGetActiveReportForPDFXLSExport = GetActiveReportForPDFXLSExport
                Dim intRptCount As Integer = collGetActiveReportForPDFXLSExport.Count
                Dim boolIsTo_PDF_XLS_Requested As Boolean = False
                For i = 1 To intRptCount
                    ' String.Compare is case-sensitive and is not affected by Option Compare Text,
                    ' so the title must match a listed name exactly to offer XLS.
                    If String.Compare(formTitle, collGetActiveReportForPDFXLSExport.Item(i)) = 0 Then
                        _fileDlg.Filter = "Portable Document Format(*.pdf)|*.pdf| Excel Workbook(*.xls)|*.xls"
                        boolIsTo_PDF_XLS_Requested = True
                        Exit For
                    End If
                Next
                If Not boolIsTo_PDF_XLS_Requested Then
                    _fileDlg.Filter = "Portable Document Format(*.pdf)|*.pdf"
                Else
                    boolIsTo_PDF_XLS_Requested = False
                End If

                _fileDlg.Title = "Export To..."
                ' The dialog opens with the computed default path already filled in.
                _fileDlg.FileName = _tmpFilePath

                Dim dlgResult As System.Windows.Forms.DialogResult = _
                    _fileDlg.ShowDialog()
                ' Cancelling or returning an empty name leaves without writing a file and without
                ' touching g_colFileName.
                If dlgResult = DialogResult.OK Then
                    _tmpFilePath = _fileDlg.FileName
                Else
                    Exit Sub
                End If
                If _tmpFilePath = "" Then
                    Exit Sub
                End If
            End If
            ' The extension is taken without its dot, so "report.PDF" gives "PDF" and "report"
            ' gives "", which drops to Case Else.
            strFileExtension = (New System.IO.FileInfo(_tmpFilePath).Extension).Replace(".", "")
            Select Case strFileExtension
                Case "pdf"
                    _render = New DataDynamics.ActiveReports.Export.Pdf.PdfExport
                Case "xls"
                    _render = New DataDynamics.ActiveReports.Export.Xls.XlsExport
                    ' _render is typed Object, so these Excel options are set through late
                    ' binding.
                    _render.UseCellMerging = True
                    _render.RemoveVerticalSpace = True
                Case Else
                    ' Any other or missing extension falls back to the requested export type.
                    If exportType = clsExport.ExportType.Excel Then
                        _render = New DataDynamics.ActiveReports.Export.Xls.XlsExport
                    Else
                        _render = New DataDynamics.ActiveReports.Export.Pdf.PdfExport
                    End If
            End Select

            'Export the report to the chosen file type
            _render.Export(reportFromPreview.Document, _tmpFilePath)

            'Job data used for the document metadata
            Dim strXMLOutputFileName_JOB_DATA As String = System.IO.Path.Combine(filePath, "JobData.xml")

            ' Metadata is written only when a form reference is given and JobData.xml sits
            ' directly in filePath, not in the CAF subfolder. A failed write only warns the user,
            ' and the exported file stays on disk.
            If xmlFormRef <> "" Then
                If System.IO.File.Exists(strXMLOutputFileName_JOB_DATA) Then

                    Dim objCAMetadataCompiler As New clsCAMetadataCompiler
                    'Update the metadata attributes using the new data from the event. Do not validate the XML against the schema
                    'Don't update the data because this had already been done to the JobData.xml manually.
                    'needs CA_XMLForm, strXMLOutputFileName_JOB_DATA, _tmpFilePath
                    If Not objCAMetadataCompiler.AssignMetadataToForm(xmlFormRef, strXMLOutputFileName_JOB_DATA, _tmpFilePath, objDdd:=Nothing) Then
                        MessageBox.Show("Writing the metadata into the PDF was unsuccessful." & vbNewLine, ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                    End If
                End If
            End If


            If Not IsFromPrintPreview Then
                ' The name is added before the prompt, so the distribution-list message below
                ' includes this file as well as those collected by earlier calls.
                g_colFileName.Add(fileName)
                'TFS 14713 Open exported file

                If IsDistributionList Then

                    sSaved = "The certificate(s)"
                    sSaved = sSaved & " and its accompanying transmittal sheet" & " has been "
                    sSaved = sSaved & "exported to " & strFileExtension & " files."

                    ' iNumberofFilesSaved is only set on this branch. Otherwise it stays 0, and
                    ' the removal loop below removes nothing.
                    iNumberofFilesSaved = g_colFileName.Count

                    For i = 1 To iNumberofFilesSaved
                        sFileList = sFileList & CStr(i) & ". " & g_colFileName.Item(i) & vbCrLf
                    Next

                    If MessageBox.Show(sSaved & _
                                       vbCrLf & vbCrLf & _
                                       "File location: " & vbCrLf & _
                                        strFullPath & vbCrLf & vbCrLf & _
                                        "File names: " & vbCrLf & _
                                        sFileList & vbCrLf & vbCrLf & _
                                        "Do you want to open the saved files?" _
                                        , ProductName, MessageBoxButtons.YesNo, _
                                        MessageBoxIcon.Question, _
                        MessageBoxDefaultButton.Button1) = DialogResult.Yes Then

                        Try
                            _process.EnableRaisingEvents = False
                            For i = 1 To iNumberofFilesSaved
                                ' Each file is opened from strFullPath with the same Process
                                ' object, which launches it through the file's associated
                                ' application. An error stops the remaining files from opening.
                                _process.StartInfo.FileName = System.IO.Path.Combine(strFullPath, CStr(g_colFileName.Item(i)))
                                _process.Start()
                            Next
                        Catch ex As Exception
                            MessageBox.Show("Open file operation unsuccessful." & vbNewLine & ex.Message & _
                            "." & vbCrLf & vbCrLf & "You may need to install Adobe Reader before this file can be opened. Please see the help file for more information.", ProductName, MessageBoxButtons.OK, _
                               MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                        End Try

                    End If

                End If

                ' Removing item 1 repeatedly deletes the first iNumberofFilesSaved entries. With
                ' three names it removes three times, which empties the list for the next
                ' distribution run. Names added outside a distribution list stay until a later
                ' distribution export or an error clears them.
                For i = 1 To iNumberofFilesSaved
                    g_colFileName.Remove(1)
                Next

            Else
                ' On the dialog path the message shows the fileName argument, while the file
                ' opened below is the path the user chose.
                If IsDistributionList Then
                    sSaved = "The transmittal sheet" & " has been "
                    sSaved = sSaved & "exported to a " & strFileExtension & " file."
                Else
                    sSaved = "The " & formTitle & " has been "
                    sSaved = sSaved & "exported to a " & strFileExtension & " file."
                End If


                If MessageBox.Show(sSaved & _
                                    vbCrLf & vbCrLf & _
                                    "File location: " & vbCrLf & _
                                    strFullPath & vbCrLf & vbCrLf & _
                                    "File name: " & vbCrLf & _
                                    fileName & vbCrLf & vbCrLf & _
                                    "Do you want to open the saved file?" _
                                    , ProductName, MessageBoxButtons.YesNo, _
                                    MessageBoxIcon.Question, _
                    MessageBoxDefaultButton.Button1) = DialogResult.Yes Then

                    Try
                        _process.EnableRaisingEvents = False
                        ' _tmpFilePath holds the path actually written, including any folder or
                        ' name changed in the dialog.
                        _process.StartInfo.FileName = _tmpFilePath
                        _process.Start()
                    Catch ex As Exception
                        MessageBox.Show("Open file operation unsuccessful." & vbNewLine & ex.Message & _
                         "." & vbCrLf & vbCrLf & "You may need to install Adobe Reader before this file can be opened. Please see the help file for more information.", ProductName, MessageBoxButtons.OK, _
                            MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                    End Try

                End If
            End If
        Catch ex As Exception

            ' Any failure empties the shared collection, so a later export does not list names
            ' from an aborted run. The original exception is then passed on to the caller.
            iNumberofFilesSaved = g_colFileName.Count
            For i = 1 To iNumberofFilesSaved
                g_colFileName.Remove(1)
            Next
            Throw ex
        End Try
    End Sub

End Class
