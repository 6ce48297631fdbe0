Imports Xunit
Imports SynoNia

''' <summary>The item controls the 004 editors fill from a form and read back when saving.</summary>
Public Class ItemControlTests

    ''' <summary>
    ''' A single-column table named ID holds the item types. Each AiItem constructor is given it.
    ''' </summary>
    Private Shared Function Types() As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("ID")
        dt.Rows.Add("Variation")
        dt.Rows.Add("Provisional sum")
        Return dt
    End Function

    ''' <summary>
    ''' Find searches nested children. Index 0 throws if the name is missing, which fails the test.
    ''' </summary>
    Private Shared Function Find(Of T As Control)(parent As Control, name As String) As T
        Return DirectCast(parent.Controls.Find(name, True)(0), T)
    End Function

    <Fact>
    Public Sub AiItem_TakesAndGivesBackNumberTypeHtmlTitleDescriptionAndAmounts()
        Dim item As New AiItem("3", "Variation", "", "", 1234.5D, 0D, Types())
        ' The editor writes title and description as the populate timer does.
        item.ItemTitle = "<B>Wall</B> repairs"
        ' The description is set wrapped in HTML, BODY and a style attribute.
        item.ItemDescription = "<HTML><BODY style=""COLOR: black"">Rebuild the <I>north</I> wall</BODY></HTML>"

        Assert.Equal("3", item.ItemNumber)
        Assert.Equal("Variation", item.ItemType)
        Assert.Equal("<B>Wall</B> repairs", item.ItemTitle)
        Assert.Equal("Rebuild the <I>north</I> wall", item.ItemDescription)
        Assert.Equal(1234.5D, item.ItemOmission)
        ' The string form uses thousand separators and two decimals: 1234.5 becomes "1,234.50".
        Assert.Equal("1,234.50", item.sItemOmission)
        Assert.Equal(0D, item.ItemAddition)
    End Sub

    <Fact>
    Public Sub AiItem_PlaceholdersReadBackEmpty()
        ' The number "No." and a type of Nothing act as placeholders. They read back as "" and
        ' "None".
        Dim item As New AiItem("No.", Nothing, "", "", 0D, 0D, Types())
        item.ItemTitle = ""
        item.ItemDescription = ""

        Assert.Equal("", item.ItemNumber)
        Assert.Equal("None", item.ItemType)
        Assert.Equal("", item.ItemTitle)
        Assert.Equal("", item.ItemDescription)
    End Sub

    <Fact>
    Public Sub AiItem_HtmlTrimRules()
        Dim item As New AiItem("1", "Variation", "", "", 0D, 0D, Types())
        ' Leading and trailing &nbsp; inside the body are removed, and the BODY tags are kept.
        Assert.Equal("<BODY>Hi</BODY>", item.TrimHTML("<BODY>&nbsp;&nbsp;Hi&nbsp;</BODY>"))
        ' The opening body tag comes back as written, in lower case and with its attributes.
        Assert.Equal("<body style='x'>", item.GetOpenBodyTag("<html><body style='x'>Hi"))
        ' The result 3 is the length of "<p>", the index just after the opening tag.
        Assert.Equal(3, item.GetPTagEndPoint("<p>Hi</p>"))
        Assert.Equal("Hi", item.TrimHTML2("<HTML><BODY>Hi</BODY></HTML>"))
    End Sub

    <Fact>
    Public Sub AiItem_IssuedThemeLocksEditorsAndAmounts()
        ' The final True argument and LoadTheme(True) together put the item in its issued state.
        Dim item As New AiItem("1", "Variation", "", "", 0D, 0D, Types(), True)
        item.LoadTheme(True)
        Assert.False(Find(Of Control)(item, "rtfTitle").Enabled)
        Assert.False(Find(Of Control)(item, "rtfBody").Enabled)
        Assert.True(Find(Of RichTextBox)(item, "rtfOmit").ReadOnly)
        Assert.True(Find(Of RichTextBox)(item, "rtfAdd").ReadOnly)
    End Sub

    <Fact>
    Public Sub AiItem_EditedItemStaysDirtyOverRepaints()
        Dim item As New AiItem("1", "Variation", "", "", 0D, 0D, Types())
        Using f As New Form
            f.Controls.Add(item)
            f.Show()
            Application.DoEvents()
            ' The first paint happens before the handler is attached, so only MakeClean raised
            ' after the edit is counted.
            item.Refresh()
            Dim cleaned As Integer = 0
            AddHandler item.MakeClean, Sub(b) cleaned += 1
            ' An edit makes the editor dirty all its items (DirtyAllItems); the item then repaints.
            item.IsDirty = True
            item.Refresh()
            item.Refresh()
            Assert.True(item.IsDirty)
            Assert.Equal(0, cleaned)
        End Using
    End Sub

    <Fact>
    Public Sub RetentionItem_TakesValuesAndWorksOutRetentionNetAndBalance()
        ' The asserted results fit net = 10000 − 350 = 9650 and balance = 9650 − 5000 = 4650.
        Dim item As New RetentionItem("N1", "Acme Ltd", "Roofing", 0D, 0D, 0D, 0D, 0D,
                                      10000D, 6000D, 2000D, 0D, 0D, 0D, 5000D, 0D, 5.0F, 2.5F,
                                      False, New ColourPalette, False, False)
        Assert.Equal("N1", item.ContractorId)
        Assert.Equal(10000D, item.GrossValuation)
        Assert.Equal(2000D, item.NilRetention)
        Assert.Equal(350D, item.TotalRetention)
        Assert.Equal(9650D, item.NetValuation)
        Assert.Equal(4650D, item.BalanceDue)

        ' Manual retention keeps the amount entered, ignoring the percentages.
        item.IsRetentionManual = True
        ' With the manual flag set, RecalculateSum gives net 10000 − 100 = 9900.
        item.TotalRetention = 100D
        item.RecalculateSum()
        Assert.Equal(9900D, item.NetValuation)
    End Sub

    <Fact>
    Public Sub RetentionItem_LoadedWithManualRetention_KeepsTheStoredAmount()
        ' A saved row whose retention was entered by hand (RetentionAmountManual), as FillItems loads it.
        Dim item As New RetentionItem("N1", "Acme Ltd", "Roofing", 0D, 0D, 0D, 0D, 0D,
                                      10000D, 6000D, 2000D, 2000D, 100D, 9900D, 5000D, 4900D, 5.0F, 2.5F,
                                      False, New ColourPalette, False, True)
        ' The stored 100 is kept instead of the 350 worked out from percentages. Net is 10000 −
        ' 100 and balance is 9900 − 5000.
        Assert.Equal(100D, item.TotalRetention)
        Assert.Equal(9900D, item.NetValuation)
        Assert.Equal(4900D, item.BalanceDue)
    End Sub

    <Fact>
    Public Sub Reimbursements_TakeValuesAndGiveBackCumulative()
        ' The cumulative value 850 is the 600 already paid plus this reimbursement of 250.
        Dim item As New ReimbursementItem("N2", "Bolt & Co", "Steel", 1000D, 600D, 250D, False, New ColourPalette, False)
        Assert.Equal(1000D, item.AdvancePayment)
        Assert.Equal(250D, item.ThisReimbursement)
        Assert.Equal(850D, item.CumulativeReimbursement)

        ' The record takes its cumulative 850 and outstanding 150 as given. Here 150 = 1000 − 850.
        Dim rec As New ReimbursementRecord("IC-1", "01/02/2020", 1000D, 600D, 250D, 850D, 150D, True, New ColourPalette)
        Assert.Equal("IC-1", rec.CertificateNumber)
        Assert.Equal(250D, rec.ThisReimbursement)
        Assert.Equal(850D, rec.CumulativeReimbursement)
        Assert.True(rec.IsIssued)
    End Sub

    <Fact>
    Public Sub ReimbursementRecord_DraftWithNoIssueDate_KeepsItsAmounts()
        ' A draft has no issue date yet, so its certificate date comes as "".
        Dim rec As New ReimbursementRecord("2", "", 1000D, 600D, 250D, 850D, 150D, False, New ColourPalette)
        ' An empty certificate date still lets every amount load unchanged.
        Assert.Equal(1000D, rec.AdvancePayment)
        Assert.Equal(250D, rec.ThisReimbursement)
        Assert.Equal(850D, rec.CumulativeReimbursement)
        Assert.Equal(150D, rec.AmountOutstanding)
    End Sub
End Class
