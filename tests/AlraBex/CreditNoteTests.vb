' Job tests of CreditNote (A22-A24): save a note, show a ledger for a period, delete a note.
Imports Xunit
Imports AlraBex

Public Class CreditNoteTests
    ''' <summary>
    ''' Opens a new form and saves a note from Ram Traders with the given amount and date, a
    ''' Sale-Return remark and a May display period. It leaves pSup at its default.
    ''' </summary>
    Private Shared Function Note(h As Harness, amount As String, day As Date) As CreditNote
        Dim f = h.Open(New CreditNote)
        f.rBuy.Text = "Ram Traders"
        f.adjAmt.Text = amount
        f.rema.Text = "Sale-Return"
        f.rdat.Value = day
        f.dp1.Value = New Date(2025, 5, 1) : f.dp2.Value = New Date(2025, 5, 31)
        h.Click(f.Button2)
        Return f
    End Function


    <Fact>
    Public Sub SaveWritesTheVoucherAndBothLedgers()
        Using h As New Harness
            h.Ledger(12, "Ram Traders", "Sundry Debtors", "Cuttack")
            Dim f = Note(h, "250", New Date(2025, 5, 5))
            Assert.Equal({"1|05-05-2025"}, h.Rows("select * from Voucher"))
            ' Ledger 12 (Ram Traders) gets the Dr side, naming "Credit Note A/c", with the 250 in
            ' the second amount column.
            Assert.Equal({"1|05-05-2025|Dr|Credit Note A/c|Credit Note|0|250|Sale-Return"}, h.Rows("select * from L12"))
            ' L5, the default debit ledger's table, gets the Cr side naming the party, with the
            ' 250 in the first column.
            Assert.Equal({"1|05-05-2025|Cr|Ram Traders|Credit Note|250|0|Sale-Return"}, h.Rows("select * from L5"))
            Assert.Equal({"Successfully Save."}, h.Messages)
            Assert.Equal("1", f.co.Text)
            ' The save leaves the shared connection closed.
            Assert.Equal(ConnectionState.Closed, AlraBex.Module1.cn.State)
        End Using
    End Sub

    <Fact>
    Public Sub SaveRefusesAnEmptyAmountOrAnUnknownLedger()
        Using h As New Harness
            h.Ledger(12, "Ram Traders", "Sundry Debtors", "Cuttack")
            ' An amount of "0" is refused as empty, just like a blank amount.
            Dim f = Note(h, "0", New Date(2025, 5, 5))
            f.adjAmt.Text = "100" : f.rBuy.Text = "Nobody"
            h.Click(f.Button2)
            ' With a valid credit ledger restored, an unknown pSup is reported as the debit
            ' ledger. Each refusal adds exactly one message, and no voucher is written.
            f.rBuy.Text = "Ram Traders" : f.pSup.Text = "Nobody"
            h.Click(f.Button2)
            Assert.Equal({"Amount is Empty.", "Invalid Credit Ledger.", "Invalid Debit Ledger."}, h.Messages)
            Assert.Equal(0, h.Query("select * from Voucher").Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub DisplayListsTheDebitLedgerOfThePeriodOnly()
        Using h As New Harness
            h.Execute("insert into L5 values(1,'30-04-2025','Cr','A','Credit Note',10,0,'')")
            h.Execute("insert into L5 values(2,'01-05-2025','Cr','B','Credit Note',20,0,'')")
            ' Both period ends are inclusive: 01-05 and 31-05 are listed, while 30-04 and 01-06
            ' fall outside. The total is 20 + 30 = 50 from the first amount column.
            h.Execute("insert into L5 values(3,'31-05-2025','Cr','C','Credit Note',30,0,'')")
            h.Execute("insert into L5 values(4,'01-06-2025','Cr','D','Credit Note',40,0,'')")
            Dim f = h.Open(New CreditNote)
            f.dp1.Value = New Date(2025, 5, 1) : f.dp2.Value = New Date(2025, 5, 31)
            h.Click(f.disp)
            Assert.Equal("2", f.co.Text)
            Assert.Equal({"2", "3"}, f.dg1.Rows.Cast(Of DataGridViewRow).Take(2).Select(Function(r) r.Cells(0).Value.ToString()))
            Assert.Equal("50", f.totD.Text)
            ' An unknown pSup makes the display report an invalid party ledger. That is the only
            ' message, because the earlier display raised none.
            f.pSup.Text = "Nobody"
            h.Click(f.disp)
            Assert.Equal({"Invalid Party Ledger."}, h.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteRemovesBothLedgerRowsAndTheVoucher()
        Using h As New Harness
            h.Ledger(12, "Ram Traders", "Sundry Debtors", "Cuttack")
            Dim f = Note(h, "250", New Date(2025, 5, 5))
            ' rBuy is cleared first so the assertion proves that the row click refills it from the
            ' grid.
            f.rBuy.Text = ""
            h.ClickCell(f.dg1, 0, 0)
            Assert.Equal({"1", "Ram Traders", "250"}, {f.vno.Text, f.rBuy.Text, f.adjAmt.Text})
            h.Click(f.dele)
            Assert.Contains("Successfully Deleted.", h.Messages)
            For Each table In {"Voucher", "L5", "L12"}
                Assert.Equal(0, h.Query("select * from " & table).Rows.Count)
            Next
        End Using
    End Sub
End Class
