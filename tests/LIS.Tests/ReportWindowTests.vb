''' <summary>
''' Opens the report window on one seeded borrowing and checks that the data set it fills holds that
''' borrowing with the member's and the book's names. It also checks that every DataField of the
''' LISDATASET data set in the embedded report definition names a column of that table.
''' </summary>
Public Class ReportWindowTests
    <Fact>
    Public Sub TheWindowHoldsEachBorrowingWithItsMemberBookAndDatesForTheReport()
        TestDatabase.Reset(1, "Dune", "Herbert")
        TestDatabase.Execute("INSERT INTO MEMBERINFO VALUES (@p0, @p1, @p2, @p3)", 10, "Ann", 5551234567L, "Oslo")
        TestDatabase.Execute("INSERT INTO RETURNSTATUS VALUES (@p0, @p1, @p2, @p3)", 10, 1, #12/1/2026#, #12/14/2026#)

        Dim window = Global.LIS.My.MyProject.Forms.YAOI_YURI_LIBRARY_REPORT
        window.Show()
        Try
            Dim borrowing = Assert.Single(window.LISDataSet3.RETURNSTATUS)
            Assert.Equal((10, 1, #12/1/2026#, #12/14/2026#, "Ann", "Dune"),
                         (borrowing.MEMBERID, borrowing.BOOKID, borrowing.DATEOFBORROW, borrowing.DATEOFRETURN, borrowing.MEMBERNAME, borrowing.BOOKNAME))

            ' Reads the same embedded resource that the viewer is set to show, from the
            ' application's assembly.
            Using report = GetType(YAOI_YURI_LIBRARY_REPORT).Assembly.GetManifestResourceStream(window.ReportViewer1.LocalReport.ReportEmbeddedResource)
                Dim dataSet = XDocument.Load(report).Descendants().Single(Function(e) e.Name.LocalName = "DataSet" AndAlso CStr(e.Attribute("Name")) = "LISDATASET")
                Dim fields = dataSet.Descendants().Where(Function(e) e.Name.LocalName = "DataField").Select(Function(e) e.Value).ToList()
                Assert.NotEmpty(fields)
                Assert.All(fields, Sub(field) Assert.True(window.LISDataSet3.RETURNSTATUS.Columns.Contains(field), field))
            End Using
        Finally
            ' Closing in Finally keeps a failed assertion from leaving the window open for later
            ' tests.
            window.Close()
        End Try
    End Sub
End Class
