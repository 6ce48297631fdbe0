' Lets the user choose, for each kind of certificate report, whether it prints automatically. On
' load, each of six list views is cleared and given one row for its report; the row is ticked,
' blue and underlined when GetPrintMode returns PrintAuto, and two further lists are hidden. Apply
' and OK copy each row's tick into StateImageIndex and pass the six lists, each paired with its
' report identifier, to SetViewCertificateState. OK then closes the dialog while Apply leaves it
' open. Cancel closes without applying, so ticks changed since the last Apply are not passed on.
Imports CAFgenConsts.modPublicValues
Imports CaltaDor
Imports CAFProjectStore

Public Class frmReportConfig

#Region "Private members"
    Private m_objContract As ContractType
#End Region

#Region "Constructors"
    Public Sub New(ByVal contract As ContractType)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_objContract = contract

    End Sub

#End Region

#Region "Button handlers"
    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click

        ' False applies the current ticks but keeps the dialog open for further changes.
        ApplyConfigurations(False)

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        ' DialogResult is set before Close so that a caller using ShowDialog receives Cancel;
        ' nothing is applied.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

        Me.Close()

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' True makes ApplyConfigurations close the dialog at its end, after the ticks have been
        ' handed over.
        ApplyConfigurations(True)

        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' The six loops are identical, and each list holds only the single row built in frmLoad, so
    ''' each loop body runs once.
    ''' </summary>
    Private Sub ApplyConfigurations(ByVal closeForm As Boolean)

        Dim item As ListViewItem
        Dim blnNewState As Boolean

        'lstInterimIFC80
        For Each item In lstInterimIFC80.Items
            ' The check state is copied into StateImageIndex, 1 for checked and 0 for not. frmLoad
            ' ticks each row again from the saved print mode.
            item.StateImageIndex = IIf(item.Checked, 1, 0)
        Next

        'lstInterimIFC84
        For Each item In lstInterimIFC84.Items
            item.StateImageIndex = IIf(item.Checked, 1, 0)
        Next

        'lstInterimIFC98
        For Each item In lstInterimIFC98.Items
            item.StateImageIndex = IIf(item.Checked, 1, 0)
        Next

        'lstPayless
        For Each item In lstPayless.Items
            item.StateImageIndex = IIf(item.Checked, 1, 0)
        Next

        'lstFinal
        For Each item In lstFinal.Items
            item.StateImageIndex = IIf(item.Checked, 1, 0)
        Next

        'lstLatent
        For Each item In lstLatent.Items
            item.StateImageIndex = IIf(item.Checked, 1, 0)
        Next

        ' Each list is passed next to the same identifier that frmLoad stored in its row's Tag.
        ' The pairs must stay matched: lstPayless with PaylessIFC05, lstFinal with FinalIFC05,
        ' lstLatent with LatentIFC98.
        SetViewCertificateState(lstInterimIFC80, InterimIFC80, lstInterimIFC84, InterimIFC84, lstInterimIFC98, InterimIFC98, lstPayless, PaylessIFC05, lstFinal, FinalIFC05, lstLatent, LatentIFC98)

        ' Only OK passes True; Apply passes False and the dialog stays open.
        If closeForm = True Then Me.Close()

    End Sub

#End Region

#Region "Form handlers"
    Private Sub frmReportConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Load hands over to frmLoad, which rebuilds every list from the saved print modes when
        ' the form loads.
        frmLoad()
    End Sub
    Private Sub frmLoad()

        Dim reportSummaryInterimItem As ListViewItem
        Dim reportInterimIFC02Item As ListViewItem
        Dim reportInterimIFC80Item As ListViewItem
        Dim reportInterimIFC84Item As ListViewItem
        Dim reportInterimIFC98Item As ListViewItem
        Dim reportPaylessItem As ListViewItem
        Dim reportFinalItem As ListViewItem
        Dim reportLatentItem As ListViewItem

        ' Each list is cleared before its row is added, so running frmLoad again does not
        ' duplicate rows. A row is ticked only when its print mode is PrintAuto. Auto rows are
        ' blue and underlined, and the rest are black in the same 9-point font.
        lstInterimIFC80.Items.Clear()

        reportInterimIFC80Item = lstInterimIFC80.Items.Add(GetInterimIFC80ReportName)
        reportInterimIFC80Item.SubItems.Add(GetReportDescription(InterimIFC80))
        reportInterimIFC80Item.Checked = (GetPrintMode(InterimIFC80) = PrintMode.PrintAuto)
        reportInterimIFC80Item.Tag = InterimIFC80
        If (GetPrintMode(InterimIFC80) = PrintMode.PrintAuto) Then
            reportInterimIFC80Item.ForeColor = Color.Blue
            reportInterimIFC80Item.Font = New Font("Segoe UI Mono", 9.0, FontStyle.Underline)
        Else
            reportInterimIFC80Item.ForeColor = Color.Black
            reportInterimIFC80Item.Font = New Font("Segoe UI Mono", 9.0)
        End If

        lstInterimIFC84.Items.Clear()

        reportInterimIFC84Item = lstInterimIFC84.Items.Add(GetInterimIFC84ReportName)
        reportInterimIFC84Item.SubItems.Add(GetReportDescription(InterimIFC84))
        reportInterimIFC84Item.Checked = (GetPrintMode(InterimIFC84) = PrintMode.PrintAuto)
        reportInterimIFC84Item.Tag = InterimIFC84
        If (GetPrintMode(InterimIFC84) = PrintMode.PrintAuto) Then
            reportInterimIFC84Item.ForeColor = Color.Blue
            reportInterimIFC84Item.Font = New Font("Segoe UI Mono", 9.0, FontStyle.Underline)
        Else
            reportInterimIFC84Item.ForeColor = Color.Black
            reportInterimIFC84Item.Font = New Font("Segoe UI Mono", 9.0)
        End If

        lstInterimIFC98.Items.Clear()

        reportInterimIFC98Item = lstInterimIFC98.Items.Add(GetInterimIFC98ReportName)
        reportInterimIFC98Item.SubItems.Add(GetReportDescription(InterimIFC98))
        reportInterimIFC98Item.Checked = (GetPrintMode(InterimIFC98) = PrintMode.PrintAuto)
        reportInterimIFC98Item.Tag = InterimIFC98
        If (GetPrintMode(InterimIFC98) = PrintMode.PrintAuto) Then
            reportInterimIFC98Item.ForeColor = Color.Blue
            reportInterimIFC98Item.Font = New Font("Segoe UI Mono", 9.0, FontStyle.Underline)
        Else
            reportInterimIFC98Item.ForeColor = Color.Black
            reportInterimIFC98Item.Font = New Font("Segoe UI Mono", 9.0)
        End If

        lstPayless.Items.Clear()

        reportPaylessItem = lstPayless.Items.Add(GetPaylessIFC05ReportName)
        reportPaylessItem.SubItems.Add(GetReportDescription(PaylessIFC05))
        reportPaylessItem.Checked = (GetPrintMode(PaylessIFC05) = PrintMode.PrintAuto)
        reportPaylessItem.Tag = PaylessIFC05
        If (GetPrintMode(PaylessIFC05) = PrintMode.PrintAuto) Then
            reportPaylessItem.ForeColor = Color.Blue
            reportPaylessItem.Font = New Font("Segoe UI Mono", 9.0, FontStyle.Underline)
        Else
            reportPaylessItem.ForeColor = Color.Black
            reportPaylessItem.Font = New Font("Segoe UI Mono", 9.0)
        End If

        lstFinal.Items.Clear()

        reportFinalItem = lstFinal.Items.Add(GetFinalIFC05ReportName)
        reportFinalItem.SubItems.Add(GetReportDescription(FinalIFC05))
        reportFinalItem.Checked = (GetPrintMode(FinalIFC05) = PrintMode.PrintAuto)
        reportFinalItem.Tag = FinalIFC05
        If (GetPrintMode(FinalIFC05) = PrintMode.PrintAuto) Then
            reportFinalItem.ForeColor = Color.Blue
            reportFinalItem.Font = New Font("Segoe UI Mono", 9.0, FontStyle.Underline)
        Else
            reportFinalItem.ForeColor = Color.Black
            reportFinalItem.Font = New Font("Segoe UI Mono", 9.0)
        End If

        lstLatent.Items.Clear()

        reportLatentItem = lstLatent.Items.Add(GetLatentIFC98ReportName)
        reportLatentItem.SubItems.Add(GetReportDescription(LatentIFC98))
        reportLatentItem.Checked = (GetPrintMode(LatentIFC98) = PrintMode.PrintAuto)
        reportLatentItem.Tag = LatentIFC98
        If (GetPrintMode(LatentIFC98) = PrintMode.PrintAuto) Then
            reportLatentItem.ForeColor = Color.Blue
            reportLatentItem.Font = New Font("Segoe UI Mono", 9.0, FontStyle.Underline)
        Else
            reportLatentItem.ForeColor = Color.Black
            reportLatentItem.Font = New Font("Segoe UI Mono", 9.0)
        End If

        ' lstInterimSummary and lstInterimIFC02 get no rows and are hidden, so only the six lists
        ' above take part in Apply and OK.
        lstInterimSummary.Visible = False
        lstInterimIFC02.Visible = False

    End Sub
#End Region


End Class
