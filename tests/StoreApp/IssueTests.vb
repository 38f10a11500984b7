Imports Xunit
Imports StoreApp

Public Class IssueTests
    <Fact>
    Public Sub SaveMasterWritesTheIssueHeader()
        Using h As New Harness
            Dim f = h.Open(New Issue)
            Assert.Equal("1", f.cno.Text)
            f.sit.Text = "Site A"
            f.iBy.Text = "Ramesh"
            f.tno.Text = "OD-02-1234"
            h.Click(f.saveMast)
            Dim rows = h.Query("select * from Issue_Master")
            Assert.Equal(1, rows.Rows.Count)
            Assert.Equal({"1", f.cdat.Text, "Site A", "Ramesh", "OD-02-1234"}, rows.Rows(0).ItemArray.Take(5).Select(Function(v) v.ToString()))
            Assert.Contains("Successful.", h.Messages)
        End Using
    End Sub
End Class
