' The array and list-view sorters the import screen, the job activity report and the form lists use.
Imports System.Windows.Forms

Public Class SorterTests

    ''' <summary>
    ''' Carries only the two fields the import sort types compare: Title for jobs and CompanyName
    ''' for contacts.
    ''' </summary>
    Private Class Listing
        Public Title As String
        Public CompanyName As String
    End Class

    ''' <summary>
    ''' Wraps the given elements in an AI root element and builds an ArchitectsInstructionType over
    ''' it, giving a form whose SeqNumber and DraftNumber the comparer reads.
    ''' </summary>
    Private Shared Function Form(strXml As String) As CaltaDor.ArchitectsInstructionType
        Dim doc As New System.Xml.XmlDocument()
        doc.LoadXml("<AI>" & strXml & "</AI>")
        Return New CaltaDor.ArchitectsInstructionType(doc.DocumentElement)
    End Function

    <Fact>
    Public Sub Comparer_SortsListingsByNameAndFormsByNumber()
        ' The mixed case checks that the comparison ignores case, since an ordinal comparison
        ' would put "C" before "b".
        Dim arrJobs() As Object = {New Listing With {.Title = "b"}, New Listing With {.Title = "C"}, New Listing With {.Title = "A"}}
        Array.Sort(arrJobs, New clsComparer(SortType.ImportJobTitleAlpha))
        Assert.Equal({"A", "b", "C"}, arrJobs.Select(Function(o) CType(o, Listing).Title).ToArray())

        Dim arrContacts() As Object = {New Listing With {.CompanyName = "zeta"}, New Listing With {.CompanyName = "Alpha"}}
        Array.Sort(arrContacts, New clsComparer(SortType.ImportContactTitleAlpha))
        Assert.Equal("Alpha", CType(arrContacts(0), Listing).CompanyName)

        ' Sequence numbers must compare as numbers: a text comparison would give 10, 2, 7 instead
        ' of 2, 7, 10.
        Dim arrForms() As Object = {Form("<SeqNumber>10</SeqNumber>"), Form("<SeqNumber>2</SeqNumber>"), Form("<SeqNumber>7</SeqNumber>")}
        Array.Sort(arrForms, New clsComparer(SortType.SequenceNumber))
        Assert.Equal({2L, 7L, 10L}, arrForms.Select(Function(o) CLng(o.GetSeqNumber.Value)).ToArray())

        ' A draft without a draft number sorts first.
        Dim arrDrafts() As Object = {Form("<SeqNumber>1</SeqNumber><DraftNumber>3</DraftNumber>"), Form("<SeqNumber>5</SeqNumber>"), Form("<SeqNumber>2</SeqNumber><DraftNumber>1</DraftNumber>")}
        Array.Sort(arrDrafts, New clsComparer(SortType.DraftNumber))
        ' The form without a DraftNumber (seq 5) comes first, then draft 1 (seq 2), then draft 3
        ' (seq 1), so the order follows the draft number and not the sequence number.
        Assert.Equal({5L, 2L, 1L}, arrDrafts.Select(Function(o) CLng(o.GetSeqNumber.Value)).ToArray())
    End Sub

    <Fact>
    Public Sub LVColumnSorter_OrdersRowsByColumnTextBothWays()
        Dim arrRows() As ListViewItem = {New ListViewItem({"1", "beta"}), New ListViewItem({"2", "Alpha"}), New ListViewItem({"3", "gamma"})}
        ' Column 1 is the second subitem, the name. A case-insensitive ascending order gives
        ' Alpha, beta, gamma, which is rows 2, 1, 3.
        Dim objSorter As New clsLVColumnSorter With {.SortColumn = 1, .Order = SortOrder.Ascending}
        Array.Sort(arrRows, objSorter)
        Assert.Equal({"2", "1", "3"}, arrRows.Select(Function(r) r.Text).ToArray())
        objSorter.Order = SortOrder.Descending
        ' The same sorter with its order flipped reverses the rows to gamma, beta, Alpha.
        Array.Sort(arrRows, objSorter)
        Assert.Equal({"3", "1", "2"}, arrRows.Select(Function(r) r.Text).ToArray())
    End Sub

End Class
