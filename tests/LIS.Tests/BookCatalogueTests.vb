' Tests the generated BOOKINFO table adapter against the database. Each test starts from the two
' books that the constructor's Reset call should leave, and compares lists built by Listed, which
' sorts by BOOKID so that row order does not matter. The tests cover three things: writing added,
' edited and deleted rows in one Update; optimistic concurrency when another adapter changed the
' rows first; and a duplicate BOOKID. A fourth test shows how ClearBeforeFill decides whether Fill
' keeps rows that were deleted elsewhere.
Imports LIS.LISDataSetTableAdapters

Public Class BookCatalogueTests
    Private ReadOnly adapter As New BOOKINFOTableAdapter()

    Public Sub New()
        TestDatabase.Reset(1, "Dune", "Herbert", 2, "Emma", "Austen")
    End Sub

    Private Shared Function Listed(books As LISDataSet.BOOKINFODataTable) As String()
        Return books.OrderBy(Function(b) b.BOOKID).Select(Function(b) b.BOOKID & " " & b.BOOKNAME & " " & b.AUTHOR).ToArray()
    End Function

    <Fact>
    Public Sub UpdateWritesTheAddedEditedAndDeletedBooksThatFillAndGetDataList()
        Dim books As New LISDataSet.BOOKINFODataTable()
        Assert.Equal(2, adapter.Fill(books))
        Assert.Equal({"1 Dune Herbert", "2 Emma Austen"}, Listed(books))

        ' The arguments are author, id, then name, as the expected "3 War and Peace Tolstoy"
        ' shows.
        books.AddBOOKINFORow("Tolstoy", 3, "War and Peace")
        Dim dune = books.FindByBOOKID(1)
        dune.BOOKID = 10
        dune.BOOKNAME = "Dune Messiah"
        books.FindByBOOKID(2).Delete()
        ' One row added, one edited and one deleted, so Update reports 3.
        Assert.Equal(3, adapter.Update(books))

        Assert.Equal({"3 War and Peace Tolstoy", "10 Dune Messiah Herbert"}, Listed(adapter.GetData()))
    End Sub

    <Fact>
    Public Sub AnEditOrDeleteOfABookThatAnotherAdapterChangedEndsInConcurrencyException()
        Dim mine = adapter.GetData()
        Dim otherAdapter As New BOOKINFOTableAdapter()
        Dim theirs = otherAdapter.GetData()
        theirs.FindByBOOKID(1).AUTHOR = "F. Herbert"
        theirs.FindByBOOKID(2).BOOKNAME = "Persuasion"
        Assert.Equal(2, otherAdapter.Update(theirs))

        Dim dune = mine.FindByBOOKID(1)
        dune.BOOKNAME = "Dune Messiah"
        ' A data adapter throws DBConcurrencyException when a command affects no rows. That is
        ' expected here, because mine still holds the values read before otherAdapter changed both
        ' books.
        Assert.Throws(Of DBConcurrencyException)(Function() adapter.Update(dune))
        Dim emma = mine.FindByBOOKID(2)
        emma.Delete()
        Assert.Throws(Of DBConcurrencyException)(Function() adapter.Update(New DataRow() {emma}))

        Assert.Equal({"1 Dune F. Herbert", "2 Persuasion Austen"}, Listed(adapter.GetData()))
    End Sub

    <Fact>
    Public Sub ASecondBookWithAnExistingBookIdEndsInSqlException()
        Dim books As New LISDataSet.BOOKINFODataTable()
        books.AddBOOKINFORow("Someone", 1, "Another Book")

        Assert.Throws(Of SqlException)(Function() adapter.Update(books))
        Assert.Equal({"1 Dune Herbert", "2 Emma Austen"}, Listed(adapter.GetData()))
    End Sub

    <Fact>
    Public Sub FillReplacesTheRowsOnlyWhileClearBeforeFillIsSet()
        Dim books As New LISDataSet.BOOKINFODataTable()
        adapter.Fill(books)
        TestDatabase.Execute("DELETE FROM BOOKINFO WHERE BOOKID = @p0", 2)
        TestDatabase.Execute("UPDATE BOOKINFO SET AUTHOR = @p0 WHERE BOOKID = @p1", "F. Herbert", 1)

        adapter.ClearBeforeFill = False
        ' With ClearBeforeFill off, Fill merges by key: row 1 takes the new author, row 2 stays
        ' though it is gone from the database, and the count is the one row read.
        Assert.Equal(1, adapter.Fill(books))
        Assert.Equal({"1 Dune F. Herbert", "2 Emma Austen"}, Listed(books))

        adapter.ClearBeforeFill = True
        adapter.Fill(books)
        Assert.Equal({"1 Dune F. Herbert"}, Listed(books))
    End Sub
End Class
