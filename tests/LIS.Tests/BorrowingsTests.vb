' Tests the RETURNSTATUS adapter, which gives each borrowing with its book's name and author. It
' also tests the keys that tie borrowings to books. The constructor adds member 10 with two
' borrowings: book 1, borrowed on a date, and book 2, with no borrow date.
Imports LIS.LISDataSetTableAdapters

Public Class BorrowingsTests
    Public Sub New()
        TestDatabase.Reset(1, "Dune", "Herbert", 2, "Emma", "Austen")
        TestDatabase.Execute("INSERT INTO MEMBERINFO VALUES (@p0, @p1, @p2, @p3)", 10, "Ann", 5551234567L, "Oslo")
        TestDatabase.Execute("INSERT INTO RETURNSTATUS VALUES (@p0, @p1, @p2, @p3)", 10, 1, #12/1/2026#, Nothing)
        TestDatabase.Execute("INSERT INTO RETURNSTATUS VALUES (@p0, @p1, @p2, @p3)", 10, 2, Nothing, Nothing)
    End Sub

    <Fact>
    Public Sub FillAndGetDataGiveEachBorrowingWithItsBooksNameAuthorAndBorrowDate()
        Dim adapter As New RETURNSTATUSTableAdapter()
        Dim data As New LISDataSet()
        Assert.Equal(2, adapter.Fill(data.RETURNSTATUS))

        Dim dune = data.RETURNSTATUS.Single(Function(r) r.BOOKID = 1)
        Assert.Equal((10, "Dune", "Herbert", #12/1/2026#), (dune.MEMBERID, dune.BOOKNAME, dune.AUTHOR, dune.DATEOFBORROW))
        Assert.True(data.RETURNSTATUS.Single(Function(r) r.BOOKID = 2).IsDATEOFBORROWNull())
        Assert.Equal({1, 2}, adapter.GetData().Select(Function(r) r.BOOKID).OrderBy(Function(id) id))
    End Sub

    <Fact>
    Public Sub ABorrowedBookCannotBeDeletedNorABookBorrowedThatIsNotInTheCatalogue()
        Dim books As New BOOKINFOTableAdapter()
        Dim catalogue = books.GetData()
        catalogue.FindByBOOKID(1).Delete()
        ' Book 1 still has a borrowing, so the database refuses to delete it.
        Assert.Throws(Of SqlException)(Function() books.Update(catalogue))

        ' Book 99 is not in the catalogue.
        Assert.Throws(Of SqlException)(Function() TestDatabase.Execute("INSERT INTO RETURNSTATUS VALUES (@p0, @p1, @p2, @p3)", 10, 99, #12/1/2026#, Nothing))
        ' The refused delete left both books in place.
        Assert.Equal(2, books.GetData().Count)
    End Sub
End Class
