' Shows an ActiveReports report in a viewer and adds an Export toolbar button that sends the
' report to clsExport as a PDF. The full constructor binds the viewer to the report's document,
' runs the report, and stores the path, name, title, distribution flag and XML reference for a
' later export. The Load handler adds the button, and the ToolClick handler matches it by its Id.
Imports System.IO
Imports DataDynamics.ActiveReports

Public Class frmPreview

  Private WithEvents m_report As ActiveReport
  Dim m_objContainer As New Toolbar.PlaceHolder
  Dim m_strFilePath As String
  Dim m_strFileName As String
  Dim m_strFormTitle As String
  Dim m_blnIsDistributionList As Boolean
  Dim m_xmlFormRef As String

  Public Sub New()
    MyBase.New()
    InitializeComponent()
  End Sub

  Public Sub New(ByVal report As ActiveReport, filePath As String, fileName As String, formTitle As String, blnIsDistribution As Boolean, Optional ByVal xmlFormRef As String = "")
    MyBase.New()
    InitializeComponent()
    m_report = report
    ' The viewer is bound to the report's document before Run, so it shows the pages Run produces.
    Viewer1.Document = m_report.Document
    m_report.Run()
    m_strFilePath = filePath
    m_strFileName = fileName
    m_strFormTitle = formTitle
    m_blnIsDistributionList = blnIsDistribution
    m_xmlFormRef = xmlFormRef
  End Sub

  Private Sub frmPreview_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    Dim Sep As New Toolbar.Separator
    Dim button As New Toolbar.Button

    'tool bar
    Me.Viewer1.Toolbar.Tools.Add(Sep)

    button.Caption = "&Export..."
    button.ToolTip = "Export document to different file formats"

    button.ImageIndex = 2

    button.ButtonStyle = Toolbar.ButtonStyle.TextAndIcon
    ' Viewer1_ToolClick recognises the button only by this Id, so both values must change
    ' together.
    button.Id = 5001
    Me.Viewer1.Toolbar.Tools.Add(button)

  End Sub

  Private Sub Viewer1_ToolClick(ByVal sender As Object, ByVal e As DataDynamics.ActiveReports.Toolbar.ToolClickEventArgs) Handles Viewer1.ToolClick
    If e.Tool.Id = 5001 Then
      ShowExportDialogBox()
    End If
  End Sub

  Private Sub ShowExportDialogBox()
    Dim objExport As New clsExport

    ' A folder that no longer exists is passed to the export as an empty path.
    If Not Directory.Exists(m_strFilePath) Then
      m_strFilePath = ""
    End If

    objExport.Export(clsExport.ExportType.PDF, _
                     m_strFilePath, m_strFileName, m_strFormTitle, _
                     m_blnIsDistributionList, True, m_xmlFormRef, m_report)


  End Sub
End Class
