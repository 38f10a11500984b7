' Job tests of CashRecExpVehicle (A18-A21): lists, saving and deleting a vehicle income/expense, displays.
Imports Xunit
Imports AlraBex

Public Class CashRecExpVehicleTests
    ''' <summary>
    ''' Opens a fresh form for every call and saves one entry on it: rd11 marks income and rd22
    ''' marks expense, and the remark is always "trip". The form is returned so callers can read its
    ''' fields after the save or keep working on it.
    ''' </summary>
    Private Shared Function Entry(h As Harness, vehicle As String, category As String, income As Boolean, amount As String, day As Date) As CashRecExpVehicle
        Dim f = h.Open(New CashRecExpVehicle)
        f.dDat.Value = day
        f.tno.Text = vehicle
        f.cat.Text = category
        If income Then f.rd11.Checked = True Else f.rd22.Checked = True
        f.dAmt.Text = amount
        f.rema.Text = "trip"
        h.Click(f.save)
        Return f
    End Function


    <Fact>
    Public Sub LoadListsTheLedgersAndTheVehiclesWithEntries()
        Using h As New Harness
            h.Ledger(12, "Truck Hire", "Indirect Expenses")
            ' Vehicle OD-02-9 appears twice, so the expected vehicle list has one OD-02-9 entry.
            ' The list comes back sorted: OD-02-1 comes before OD-02-9 even though OD-02-1 was
            ' inserted second.
            h.Execute("insert into VehicleTran values(1,'05-05-2025','Dr','OD-02-9','income',100,0,'','Truck Hire')")
            h.Execute("insert into VehicleTran values(2,'06-05-2025','Dr','OD-02-1','expense',0,50,'','Truck Hire')")
            h.Execute("insert into VehicleTran values(3,'07-05-2025','Dr','OD-02-9','income',100,0,'','Truck Hire')")
            Dim f = h.Open(New CashRecExpVehicle)
            Assert.Equal({"OD-02-1", "OD-02-9"}, f.tno.Items.Cast(Of String))
            ' The category list holds the ledger created above and also "Cash", which is not
            ' created in this test.
            Assert.Contains("Truck Hire", f.cat.Items.Cast(Of String))
            Assert.Contains("Cash", f.cat.Items.Cast(Of String))
        End Using
    End Sub

    <Fact>
    Public Sub SaveWritesTheVehicleTheCashAndTheCategoryLedger()
        Using h As New Harness
            h.Ledger(12, "Truck Hire", "Indirect Expenses")
            Dim f = Entry(h, "OD-02-1234", "Truck Hire", True, "500", New Date(2025, 5, 5))
            ' Dates are stored as dd-MM-yyyy text, and the first voucher number is 1.
            Assert.Equal({"1|05-05-2025"}, h.Rows("select * from Voucher"))
            Assert.Equal({"1|05-05-2025|Dr|OD-02-1234|income|500|0|trip|Truck Hire"}, h.Rows("select * from VehicleTran"))
            ' For income, L8 gets a Cr row whose name joins the vehicle and the category with ",
            ' ". The amount sits in the first amount column.
            Assert.Equal({"1|05-05-2025|Cr|OD-02-1234, Truck Hire|Receipt|500|0|trip"}, h.Rows("select * from L8"))
            ' The category's table L12 takes the mirror Dr row: it names only the vehicle, and the
            ' 500 sits in the second amount column.
            Assert.Equal({"1|05-05-2025|Dr|OD-02-1234|Receipt|0|500|trip"}, h.Rows("select * from L12"))
            Assert.Equal("1", f.co.Text)
            Assert.Equal("500.00", f.cbal.Text)
            Assert.Empty(h.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub AnExpensePaysFromCashIntoTheCategory()
        Using h As New Harness
            h.Ledger(12, "Diesel", "Indirect Expenses")
            Entry(h, "OD-02-1234", "Diesel", False, "300", New Date(2025, 5, 5))
            ' For an expense the sides swap. L8 gets a Dr row with the 300 in the second column,
            ' and L12 gets a Cr row with it in the first.
            Assert.Equal({"1|05-05-2025|Dr|OD-02-1234, Diesel|Payment|0|300|trip"}, h.Rows("select * from L8"))
            Assert.Equal({"1|05-05-2025|Cr|OD-02-1234|Payment|300|0|trip"}, h.Rows("select * from L12"))
        End Using
    End Sub

    <Fact>
    Public Sub SaveRefusesAnUnknownLedgerAMissingTypeOrAnEmptyAmount()
        Using h As New Harness
            h.Ledger(12, "Diesel", "Indirect Expenses")
            ' Petrol has no ledger, so this first save is refused with "Petrol Invalid Ledger.".
            ' The second save has an empty amount, and the third has neither radio checked.
            Entry(h, "OD-02-1234", "Petrol", False, "300", Today)
            Dim f = Entry(h, "OD-02-1234", "Diesel", False, "", Today)
            f.rd22.Checked = False
            h.Click(f.save)
            ' The order of the messages follows the order of the three refused saves. The last
            ' message starts with a space.
            Assert.Equal({"Petrol Invalid Ledger.", "Empty Amount/Vehicle.", " Income/Expense Not Given."}, h.Messages)
            ' None of the three refused saves writes a voucher or a ledger row.
            Assert.Equal(0, h.Query("select * from Voucher").Rows.Count)
            Assert.Equal(0, h.Query("select * from L8").Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheEntryFromEveryTable()
        Using h As New Harness
            h.Ledger(12, "Truck Hire", "Indirect Expenses")
            Dim f = Entry(h, "OD-02-1234", "Truck Hire", True, "500", New Date(2025, 5, 5))
            ' Clicking the first grid row selects the saved entry, which the delete needs. The
            ' delete then clears all four tables written by the save.
            h.ClickCell(f.dg1, 0, 0)
            h.Click(f.dele)
            Assert.Contains("Successfully Deleted.", h.Messages)
            For Each table In {"Voucher", "VehicleTran", "L8", "L12"}
                Assert.Equal(0, h.Query("select * from " & table).Rows.Count)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub DisplaysListTheCashLedgerThePeriodAVehicleAndALedger()
        Using h As New Harness
            h.Ledger(12, "Truck Hire", "Indirect Expenses")
            h.Ledger(13, "Diesel", "Indirect Expenses")
            ' There are four entries on three dates in and around May: 500 and 400 income on
            ' OD-02-1, then expenses of 150 (OD-02-2, Diesel) and 100 (OD-02-1, Diesel). The last
            ' expense, dated June, falls outside the May period.
            Entry(h, "OD-02-1", "Truck Hire", True, "500", New Date(2025, 4, 30))
            Entry(h, "OD-02-1", "Truck Hire", True, "400", New Date(2025, 5, 5))
            Entry(h, "OD-02-2", "Diesel", False, "150", New Date(2025, 5, 6))
            Dim f = Entry(h, "OD-02-1", "Diesel", False, "100", New Date(2025, 6, 1))
            h.Click(f.disp)
            Assert.Equal("4", f.co.Text)
            ' After the display click the balance covers all entries: 500 + 400 - 150 - 100 =
            ' 650.00.
            Assert.Equal("650.00", f.cbal.Text)
            f.dp1.Value = New Date(2025, 5, 1) : f.dp2.Value = New Date(2025, 5, 31)
            h.Click(f.totPeri)
            ' With the period 01-05 to 31-05, only vouchers 2 (05-05) and 3 (06-05) remain. The
            ' number of rows compared is read from f.co.
            Assert.Equal({"2", "3"}, f.dg1.Rows.Cast(Of DataGridViewRow).Take(CInt(f.co.Text)).Select(Function(r) r.Cells(0).Value.ToString()))
            f.tno.Text = "OD-02-1"
            ' Button3 filters by vehicle OD-02-1 inside the same period, which leaves voucher 2
            ' only.
            h.Click(f.Button3)
            Assert.Equal("2", f.dg1.Rows(0).Cells(0).Value.ToString())
            Assert.Equal("1", f.co.Text)
            f.cat.Text = "Diesel"
            ' Button4 filters by the Diesel ledger. In May that matches only voucher 3, whose 150
            ' expense gives a total of 150.00 and a balance of -150.00.
            h.Click(f.Button4)
            Assert.Equal("3", f.dg1.Rows(0).Cells(0).Value.ToString())
            Assert.Equal({"150.00", "-150.00"}, {f.totc.Text, f.cbal.Text})
            h.ClickCell(f.dg1, 0, 0)
            ' Clicking the row loads voucher 3 back into the entry fields. This replaces the tno
            ' text set earlier with that voucher's own vehicle, OD-02-2.
            Assert.Equal({"3", "06-05-2025", "Dr", "OD-02-2", "expense", "150"}, {f.vno.Text, f.dDat.Text, f.drcr.Text, f.tno.Text, f.vty.Text, f.dAmt.Text})
        End Using
    End Sub
End Class
