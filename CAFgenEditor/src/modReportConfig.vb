''' <summary>
''' Report configuration (frmReportConfig): the certificate reports it lists, their names and
''' descriptions, and whether each prints on its own (PrintAuto). The choice is a user option, kept
''' beside the others under clsRegistry.REGLOC_SETTINGS as "PrintAuto" + the report's key.
''' </summary>
Friend Module modReportConfig

    Friend Enum PrintMode
        PrintManual
        PrintAuto
    End Enum

    Friend Const InterimIFC80 As String = "InterimIFC80"
    Friend Const InterimIFC84 As String = "InterimIFC84"
    Friend Const InterimIFC98 As String = "InterimIFC98"
    Friend Const PaylessIFC05 As String = "PaylessIFC05"
    Friend Const FinalIFC05 As String = "FinalIFC05"
    Friend Const LatentIFC98 As String = "LatentIFC98"

    Friend Function GetInterimIFC80ReportName() As String
        Return "Interim IFC 80"
    End Function
    Friend Function GetInterimIFC84ReportName() As String
        Return "Interim IFC 84"
    End Function
    Friend Function GetInterimIFC98ReportName() As String
        Return "Interim IFC 98"
    End Function
    Friend Function GetPaylessIFC05ReportName() As String
        Return "Payless IFC 05"
    End Function
    Friend Function GetFinalIFC05ReportName() As String
        Return "Final IFC 05"
    End Function
    Friend Function GetLatentIFC98ReportName() As String
        Return "Latent IFC 98"
    End Function

    Friend Function GetReportDescription(ByVal strReport As String) As String
        Select Case strReport
            Case InterimIFC80, InterimIFC84, InterimIFC98 : Return "Interim certificate"
            Case PaylessIFC05 : Return "Payless notice"
            Case FinalIFC05 : Return "Final certificate"
            Case LatentIFC98 : Return "Latent defects certificate"
        End Select
        Return ""
    End Function

    Friend Function GetPrintMode(ByVal strReport As String) As PrintMode
        If clsRegistry.ReadRegistry(clsRegistry.REGLOC_SETTINGS, "PrintAuto" & strReport) = "True" Then Return PrintMode.PrintAuto
        Return PrintMode.PrintManual
    End Function

    ''' <summary>Pairs of (list, report key): a report whose row is ticked prints on its own.</summary>
    Friend Sub SetViewCertificateState(ByVal ParamArray listsAndReports() As Object)
        For i As Integer = 0 To listsAndReports.Length - 2 Step 2
            Dim blnAuto As Boolean = False
            For Each item As ListViewItem In CType(listsAndReports(i), ListView).Items
                blnAuto = blnAuto OrElse item.Checked
            Next
            clsRegistry.WriteRegistry(clsRegistry.REGLOC_SETTINGS, "PrintAuto" & CStr(listsAndReports(i + 1)), blnAuto.ToString())
        Next
    End Sub

End Module
