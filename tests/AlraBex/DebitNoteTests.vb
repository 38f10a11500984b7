' Job tests of DebitNote (A22-A24): save a note, show a ledger for a period, delete a note.
Imports Xunit
Imports AlraBex

Public Class DebitNoteTests
    ''' <summary>
    ''' Mirrors the credit-note helper on the other side: Ram Traders goes into pSup (the debit
    ''' ledger) and rBuy keeps its default. The remark is "undercharged".
    ''' </summary>
    Private Shared Function Note(h As Harness, amount As String, day As Date) As DebitNote
        Dim f = h.Open(New DebitNote)
        f.pSup.Text = "Ram Traders"
        f.adjAmt.Text = amount
        f.rema.Text = "undercharged"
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
            ' L4 gets the Dr row naming the party, with the 250 in the second column. Ledger 12
            ' gets the Cr row naming "Debit Note A/c", with the 250 in the first column.
            Assert.Equal({"1|05-05-2025|Dr|Ram Traders|Debit Note|0|250|undercharged"}, h.Rows("select * from L4"))
            Assert.Equal({"1|05-05-2025|Cr|Debit Note A/c|Debit Note|250|0|undercharged"}, h.Rows("select * from L12"))
            Assert.Equal({"Successfully Save."}, h.Messages)
            ' After the save, the note is listed and totc sums its 250.
            Assert.Equal({"1", "250"}, {f.co.Text, f.totc.Text})
            Assert.Equal(ConnectionState.Closed, AlraBex.Module1.cn.State)
        End Using
    End Sub

    <Fact>
    Public Sub SaveRefusesAnEmptyAmountOrAnUnknownLedger()
        Using h As New Harness
            h.Ledger(12, "Ram Traders", "Sundry Debtors", "Cuttack")
            Dim f = Note(h, "", New Date(2025, 5, 5))
            f.adjAmt.Text = "100" : f.rBuy.Text = "Nobody"
            h.Click(f.Button2)
            ' "Debit Note A/c" is accepted as a credit ledger, so the third save gets past the
            ' credit check and fails only on the unknown debit ledger.
            f.rBuy.Text = "Debit Note A/c" : f.pSup.Text = "Nobody"
            h.Click(f.Button2)
            Assert.Equal({"Amount is Empty.", "Invalid Credit Ledger.", "Invalid Debit Ledger."}, h.Messages)
            Assert.Equal(0, h.Query("select * from Voucher").Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub DisplayListsTheCreditLedgerOfThePeriodOnly()
        Using h As New Harness
            h.Execute("insert into L4 values(1,'30-04-2025','Dr','A','Debit Note',0,10,'')")
            h.Execute("insert into L4 values(2,'01-05-2025','Dr','B','Debit Note',0,20,'')")
            ' The display lists the L4 rows dated 01-05 and 31-05 and sums their second amount
            ' column into totc: 20 + 30 = 50.
            h.Execute("insert into L4 values(3,'31-05-2025','Dr','C','Debit Note',0,30,'')")
            h.Execute("insert into L4 values(4,'01-06-2025','Dr','D','Debit Note',0,40,'')")
            Dim f = h.Open(New DebitNote)
            f.dp1.Value = New Date(2025, 5, 1) : f.dp2.Value = New Date(2025, 5, 31)
            h.Click(f.disp)
            Assert.Equal("2", f.co.Text)
            Assert.Equal({"2", "3"}, f.dg1.Rows.Cast(Of DataGridViewRow).Take(2).Select(Function(r) r.Cells(0).Value.ToString()))
            Assert.Equal("50", f.totc.Text)
            ' For a debit note the party check is on rBuy, the reverse of the credit note.
            f.rBuy.Text = "Nobody"
            h.Click(f.disp)
            Assert.Equal({"Invalid Party Ledger."}, h.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteRemovesBothLedgerRowsAndTheVoucher()
        Using h As New Harness
            h.Ledger(12, "Ram Traders", "Sundry Debtors", "Cuttack")
            Dim f = Note(h, "250", New Date(2025, 5, 5))
            ' pSup is cleared so the row click is seen restoring the party, the credit ledger, the
            ' amount and the voucher number.
            f.pSup.Text = ""
            h.ClickCell(f.dg1, 0, 0)
            Assert.Equal({"1", "Ram Traders", "Debit Note A/c", "250"}, {f.vno.Text, f.pSup.Text, f.rBuy.Text, f.adjAmt.Text})
            h.Click(f.dele)
            Assert.Contains("Successfully Deleted.", h.Messages)
            For Each table In {"Voucher", "L4", "L12"}
                Assert.Equal(0, h.Query("select * from " & table).Rows.Count)
            Next
        End Using
    End Sub
End Class
