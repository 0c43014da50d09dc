' Checks that member rows, including phone numbers too large for 32 bits such as 9876543210123,
' make the round trip through the MEMBERINFO adapter's Fill, Update and GetData.
Imports LIS.LISDataSetTableAdapters

Public Class MemberRegisterTests
    <Fact>
    Public Sub UpdateWritesTheAddedEditedAndDeletedMembersWithTheir64BitPhoneNumbers()
        TestDatabase.Reset()
        TestDatabase.Execute("INSERT INTO MEMBERINFO VALUES (@p0, @p1, @p2, @p3)", 1, "Ann", 5551234567L, "Oslo")
        TestDatabase.Execute("INSERT INTO MEMBERINFO VALUES (@p0, @p1, @p2, @p3)", 2, "Bo", 5557654321L, "Turku")
        Dim adapter As New MEMBERINFOTableAdapter()
        Dim data As New LISDataSet()
        Assert.Equal(2, adapter.Fill(data.MEMBERINFO))
        Assert.Equal(5551234567L, data.MEMBERINFO.FindByMEMBERID(1).PHONENUMBER)

        ' The arguments are place, id, name, then phone, as the expected "3 Cai 98765432101
        ' Bergen" shows.
        data.MEMBERINFO.AddMEMBERINFORow("Bergen", 3, "Cai", 98765432101L)
        data.MEMBERINFO.FindByMEMBERID(1).PHONENUMBER = 9876543210123L
        data.MEMBERINFO.FindByMEMBERID(2).Delete()
        Assert.Equal(3, adapter.Update(data))

        Assert.Equal({"1 Ann 9876543210123 Oslo", "3 Cai 98765432101 Bergen"},
                     adapter.GetData().OrderBy(Function(m) m.MEMBERID).Select(Function(m) m.MEMBERID & " " & m.MEMBERNAME & " " & m.PHONENUMBER & " " & m.PLACE))
    End Sub
End Class
