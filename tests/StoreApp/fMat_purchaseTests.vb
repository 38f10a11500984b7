Imports System.IO
Imports Xunit
Imports StoreApp

''' <summary>
''' The tests open the form in its posting layout. They check the challan, item, quality-check and
''' posting steps against the mat_* and stock tables.
''' </summary>
Public Class fMat_purchaseTests
    ' Opens the form as MainMenu's Button62_Click does: the Material Posting view.
    Private Shared Function OpenPosting(h As Harness) As fMat_purchase
        ' In this layout only the posting button stays enabled and the challan buttons are hidden.
        ' Tests that need the hidden buttons raise OnClick on them directly.
        Dim x As New fMat_purchase
        x.Text = "Material Posting"
        x.WindowState = FormWindowState.Maximized
        x.challan_tit.Text = "Material Posting"
        x.pur_gb1.Enabled = False
        x.challan_save.Visible = False
        x.challan_upda.Visible = False
        x.challan_del.Visible = False
        x.challan_new.Visible = False
        x.post_gb.Enabled = False
        x.post_bt.Enabled = True
        Return h.Open(x)
    End Function

    ' Challan C1 (inward 1) from Steel Co with two items: ISMB 100x50 of 1.5 and ISA 50x50 of 1.0.
    Private Shared Sub SeedChallan(h As Harness)
        ' The challan's Total_Wt of 2.5 equals the item weights 1.5 + 1.0, so loading C1 gives no
        ' weight warning. The challan's Inward_No is 1.
        h.Execute("insert into mat_challan values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)", "C1", "05-12-2026", "NA", "Self Purchase", "NA", "NA", "INV1", "Steel Co", "Cuttack", 1, "05-12-2026", 2.5, 0, "NA", "", 0, "")
        ' The first eleven item columns match the later queries: challan, job "0", section, qty,
        ' length, width, challan weight, weighment, inward number, date and spec.
        h.Execute("insert into mat_challan_item values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)", "C1", "0", "ISMB", 2, 6000, 0, 1.5, 1.5, 1, "05-12-2026", "100x50", "0", "", "", "0", "", "")
        h.Execute("insert into mat_challan_item values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)", "C1", "0", "ISA", 1, 6000, 0, 1.0, 1.0, 1, "05-12-2026", "50x50", "0", "", "", "0", "", "")
    End Sub


    <Fact>
    Public Sub LoadListsChallansJobsCheckersAndTheNextInwardNo()
        Using h As New Harness
            SeedChallan(h)
            h.Execute("insert into master_job values(?)", "J7")
            h.Execute("insert into qchecker values(?,?,?,?)", "Q1", "4321", "Mohan", "98000")
            h.Execute("insert into ruser values(?,?,?)", "u1", "", "")
            ' uuid is set before opening, so the load records the form's activity in that user's
            ' ruser row.
            StoreApp.Module1.uuid = "u1"
            Dim f = OpenPosting(h)
            Assert.Equal({"C1"}, f.cno.Items.Cast(Of Object).Select(Function(v) v.ToString()))
            Assert.Equal({"J7"}, f.jid_1.Items.Cast(Of Object).Select(Function(v) v.ToString()))
            ' A leading "0" entry comes before the checker IDs.
            Assert.Equal({"0", "Q1"}, f.qid.Items.Cast(Of Object).Select(Function(v) v.ToString()))
            ' The proposed inward number is one above the highest saved value of 1, so it is 2.
            Assert.Equal("2", f.inw_no.Text)
            Assert.Equal("Material Purchase", h.Query("select activityList from ruser").Rows(0)(0))
        End Using
    End Sub

    <Fact>
    Public Sub SaveUpdateAndDeleteAChallanThenNewAndUpdateAmount()
        Using h As New Harness
            Dim f = OpenPosting(h)
            f.cno.Text = "C9"
            f.sp.Checked = True
            f.inn.Text = "INV9"
            f.sn.Text = "Steel Co"
            ' Fields the test leaves alone are saved as NA. Both dates come from DateTimePicker1,
            ' Inward_No is 1 on an empty table, and Total_Wt starts at 0.
            h.Raise(f.challan_save, "OnClick")
            Assert.Contains("Save Master Data Successfully.", h.Messages)
            Assert.Equal({"C9|" & f.DateTimePicker1.Text & "|NA|Self Purchase|NA|NA|INV9|Steel Co|NA|1|" & f.DateTimePicker1.Text & "|0"},
                         h.Rows("select challan_no,receive_date,excise_info,issue_type,receive_from,receive_address,invoice_no,supplier_name,supplier_address,Inward_No,inward_date,Total_Wt from mat_challan"))
            ' Saving the master enables the item group.
            Assert.True(f.pur_gb1.Enabled)
            f.ei.Text = "late"
            h.Raise(f.challan_upda, "OnClick")
            Assert.Equal("late", h.Query("select excise_info from mat_challan").Rows(0)(0))
            ' all_Inw stores the bill amount and the billDate value in the saved challan.
            f.billAmt.Text = "1500"
            h.Click(f.all_Inw)
            Assert.Equal({"1500|" & f.billDate.Text}, h.Rows("select Bill_Amt,Bill_Date from mat_challan"))
            ' C9 has no posted sections, so challan_del removes it.
            h.Raise(f.challan_del, "OnClick")
            Assert.Contains("All Challan Data have been Deleted", h.Messages)
            Assert.Empty(h.Query("select * from mat_challan").Rows)
            f.cno.Text = "C9"
            h.Click(f.r)
            Assert.Equal({"", "1"}, {f.cno.Text, f.inw_no.Text})
        End Using
    End Sub

    <Fact>
    Public Sub ChallanRulesRefuseADuplicateAndAPostedChallan()
        Using h As New Harness
            SeedChallan(h)
            ' A mat_posting row for C1 marks its ISMB section as posted.
            h.Execute("insert into mat_posting values(?,?,?,?,?,?,?,?)", "C1", "0", "ISMB", "WS1", 1.5, 1, "05-12-2026", "100x50")
            Dim f = OpenPosting(h)
            f.cno.Text = "C1"
            ' Saving C1 again is refused as a duplicate. The delete is refused because sections
            ' are posted, so the row remains.
            h.Raise(f.challan_save, "OnClick")
            Assert.Contains(h.Messages, Function(m) m.StartsWith(" Duplicate Data or Not Properly Entered / Challan already exist."))
            h.Raise(f.challan_del, "OnClick")
            Assert.Contains(h.Messages, Function(m) m.StartsWith("Challan Sections have been posted"))
            Assert.Equal(1, h.Query("select * from mat_challan").Rows.Count)
            ' C2 has no challan row, so all_Inw refuses the bill.
            f.cno.Text = "C2"
            f.billAmt.Text = "10"
            h.Click(f.all_Inw)
            Assert.Contains("Invalid Challan No or Inward No.", h.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub LoadAChallanByNumberOrInwardNumber()
        Using h As New Harness
            SeedChallan(h)
            Dim f = OpenPosting(h)
            ' Choosing C1 fills the master fields and both item lines. Both weight boxes show 1.5
            ' + 1.0 = 2.500 with three decimals.
            f.cno.SelectedItem = "C1"
            Assert.Equal({"05-12-2026", "INV1", "Steel Co", "1", "2.500", "2.500"}, {f.rd.Text, f.inn.Text, f.sn.Text, f.inw_no.Text, f.twei.Text, f.tchWt.Text})
            Assert.True(f.sp.Checked)
            Assert.Equal(2, f.dg1.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
            h.Click(f.r)
            ' enabl unlocks inw_no so that a challan can be found by inward number. Index 0 is
            ' inward 1, which is C1.
            h.Click(f.enabl)
            Assert.True(f.inw_no.Enabled)
            f.inw_no.SelectedIndex = 0
            Assert.Equal({"C1", "Cuttack", "2.500"}, {f.cno.Text, f.sa.Text, f.twei.Text})
            ' No message appears, because the challan weight and the item weights agree.
            Assert.Empty(h.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub LoadWarnsWhenTheChallanWeightDiffersFromItsItems()
        Using h As New Harness
            SeedChallan(h)
            ' Total_Wt is raised to 3 while the items still add up to 2.5, so loading warns and
            ' shows both figures.
            h.Execute("update mat_challan set Total_Wt=3")
            Dim f = OpenPosting(h)
            f.cno.SelectedItem = "C1"
            Assert.Contains(" Total Weight in challan=3, in Mat-purchase=2.500. Check the challan.", h.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub PoLinkLoadsThePoDateAndItsItems()
        Using h As New Harness
            ' There are two POs, and only PO 5 has items. po_no holds Long values, so the test
            ' selects 5L.
            h.Execute("insert into Material_PO_Master values(?,?,?)", 5, "ME/PO", "01-12-2026")
            h.Execute("insert into Material_PO_Master values(?,?,?)", 6, "ME/PO", "02-12-2026")
            h.Execute("insert into Material_PO_item values(?,?,?,?,?,?,?)", 5, "0", "ISMB", "100x50", 2, 6000, 1.5)
            h.Execute("insert into Material_PO_item values(?,?,?,?,?,?,?)", 5, "0", "ISA", "50x50", 1, 6000, 2.25)
            Dim f = OpenPosting(h)
            h.Click(f.Button8)
            f.po_no.SelectedItem = 5L
            ' PO 5 gives weight 1.5 + 2.25 = 3.75, without padding, and 2 lines. PO 6 has no items
            ' and is refused.
            Assert.Equal({"01-12-2026", "3.75", "2"}, {f.po_dat.Text, f.twei.Text, f.co.Text})
            f.po_no.SelectedItem = 6L
            Assert.Contains("Material PO  Details Not Created.", h.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub ItemsFindWeightSaveAndDelete()
        Using h As New Harness
            SeedChallan(h)
            ' ISMC exists only in the material table. Its third column, 7.14, is the value shown
            ' in pauni.
            h.Execute("insert into material values(?,?,?)", "ISMC", "75x40", 7.14)
            Dim f = OpenPosting(h)
            f.cno.SelectedItem = "C1"
            h.Click(f.all_Inw)
            Assert.True(f.pur_gb1.Enabled)
            h.Raise(f.sec_1, "OnClick")
            f.sec_1.SelectedItem = "ISMC"
            Assert.Equal({"75x40", "7.14"}, {f.spe_1.Text, f.pauni.Text})
            f.qnt_1.Text = "2"
            f.len_1.Text = "6000"
            ' Button9 works out 2 × 6000 × 7.14 = 85680, divided by 1000000 gives 0.08568, shown
            ' as 0.086 in both weight boxes.
            h.Click(f.Button9)
            Assert.Equal({"0.086", "0.086"}, {f.chw_1.Text, f.wei_1.Text})
            ' bsave_1 saves the line under the loaded challan's job, inward number and date. It
            ' adds the weight to the challan: 2.5 + 0.086 = 2.586 on screen and in Total_Wt.
            h.Click(f.bsave_1)
            Assert.Equal({"C1|0|ISMC|2|6000|0|0.086|0.086|1|05-12-2026|75x40"},
                         h.Rows("select challan_no,job_id,mat_id,qty,length,width,challan_wt,weighment,Inward_No,inward_date,spec from mat_challan_item where mat_id='ISMC'"))
            Assert.Equal("2.586", f.twei.Text)
            Assert.Equal(2.586, CDbl(h.Query("select Total_Wt from mat_challan").Rows(0)(0)))
            ' Clicking row 0 loads ISMB into the entry boxes. delete_item then removes it and
            ' subtracts 1.5: 2.586 − 1.5 = 1.086.
            h.ClickCell(f.dg1, 0, 0)
            Assert.Equal({"ISMB", "100x50"}, {f.sec_1.Text, f.spe_1.Text})
            h.Click(f.delete_item)
            Assert.Equal({"ISA", "ISMC"}, h.Rows("select mat_id from mat_challan_item order by mat_id"))
            Assert.Equal("1.086", f.twei.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ItemRulesRefuseAnEmptyWeighmentAndAPostedItem()
        Using h As New Harness
            SeedChallan(h)
            h.Execute("insert into mat_posting values(?,?,?,?,?,?,?,?)", "C1", "0", "ISMB", "WS1", 1.5, 1, "05-12-2026", "100x50")
            Dim f = OpenPosting(h)
            f.cno.SelectedItem = "C1"
            h.Click(f.all_Inw)
            ' ISMC is typed without running Button9, so the weighment is empty and the save is
            ' refused.
            f.sec_1.Text = "ISMC"
            h.Click(f.bsave_1)
            Assert.Contains("Weighment is empty.", h.Messages)
            ' ISMB has a mat_posting row, so the delete is refused and both item lines stay.
            h.ClickCell(f.dg1, 0, 0)
            h.Click(f.delete_item)
            Assert.Contains("Material is already Posted. It can not be modified/deleted.", h.Messages)
            Assert.Equal(2, h.Query("select * from mat_challan_item").Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub QcCodeFillsTheCheckerAndTcQcUpdatesTheItem()
        Using h As New Harness
            SeedChallan(h)
            h.Execute("insert into qchecker values(?,?,?,?)", "Q1", "4321", "Mohan", "98000")
            ' A second challan, C2, with no items, checks that loading still works after a code
            ' lookup.
            h.Execute("insert into mat_challan values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)", "C2", "20-11-2026", "NA", "Self Purchase", "NA", "NA", "INV2", "Iron Ltd", "Puri", 2, "20-11-2026", 0, 0, "NA", "", 0, "")
            Dim f = OpenPosting(h)
            f.cno.SelectedItem = "C1"
            h.Click(f.all_Inw)
            ' This cell picks the ISA line, as the queries below show: only ISA gets the QC
            ' values, and ISMB keeps tcno "0".
            h.ClickCell(f.dg1, 0, 1)
            f.tcno.Text = "TC5"
            f.tcrem.Text = "ok"
            ' Choosing a checker asks for a security code in an InputBox. The timer types 4321,
            ' which matches Q1's code, so the checker's name and phone are filled in.
            Using AnswerInputBox("4321")
                f.qid.SelectedItem = "Q1"
            End Using
            Assert.Equal({"Mohan", "98000"}, {f.qna.Text, f.qph.Text})
            ' updatQC writes the certificate number, its date, the remark, the checker and the QC
            ' date into the selected line only.
            h.Click(f.updatQC)
            Assert.Equal({"TC5|" & f.tcdat.Text & "|ok|Q1|" & f.qdate.Text}, h.Rows("select tcno,tcdate,tcrem,qcid,qcdate from mat_challan_item where mat_id='ISA'"))
            Assert.Equal({"0"}, h.Rows("select tcno from mat_challan_item where mat_id='ISMB'"))
            ' A challan still loads after a QC code was looked up.
            f.cno.SelectedItem = "C2"
            Assert.Equal("INV2", f.inn.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AWrongQcCodeIsRefusedAndNoCheckerIsSaved()
        Using h As New Harness
            SeedChallan(h)
            h.Execute("insert into qchecker values(?,?,?,?)", "Q1", "4321", "Mohan", "98000")
            Dim f = OpenPosting(h)
            f.cno.SelectedItem = "C1"
            h.Click(f.all_Inw)
            h.ClickCell(f.dg1, 0, 1)
            ' A wrong code is refused and the checker boxes stay empty, so updatQC leaves qcid at
            ' "0".
            Using AnswerInputBox("1111")
                f.qid.SelectedItem = "Q1"
            End Using
            Assert.Contains("Invalid Security Code. Try with another.", h.Messages)
            Assert.Equal({"", ""}, {f.qna.Text, f.qph.Text})
            h.Click(f.updatQC)
            Assert.Equal({"0"}, h.Rows("select qcid from mat_challan_item where mat_id='ISA'"))
        End Using
    End Sub

    <Fact>
    Public Sub PostingSavesEachSectionAndPostEndUpdatesStock()
        Using h As New Harness
            SeedChallan(h)
            ' WS1 is in workshop so it can be chosen in wsh_1. WS2 is typed in later.
            h.Execute("insert into workshop values(?)", "WS1")
            Dim f = OpenPosting(h)
            f.cno.SelectedItem = "C1"
            ' post_bt enables the posting group for the loaded challan.
            h.Click(f.post_bt)
            Assert.True(f.post_gb.Enabled)
            ' finishing before anything is posted tells the weight still to post
            h.Raise(f.post_end, "OnClick")
            ' Before anything is posted, the remaining weight is the whole 2.5.
            Assert.Contains(" Posting Not Completed. Remaining Weight=2.5. Post Now or Cancel for Fresh Posting. ", h.Messages)
            Assert.Equal({"ISA", "ISMB"}, f.sec.Items.Cast(Of Object).Select(Function(v) v.ToString()).OrderBy(Function(v) v))
            f.sec.SelectedItem = "ISMB"
            ' Choosing ISMB shows its spec and its 1.500 still to post.
            Assert.Equal({"100x50", "1.500"}, {f.spe.Text, f.wei.Text})
            h.Raise(f.wsh_1, "OnClick")
            f.wsh_1.SelectedItem = "WS1"
            f.wei.Text = "1"
            ' Posting 1 of ISMB's 1.5 leaves 0.5 and locks sec, so the rest of that section must
            ' be posted next.
            h.Click(f.save)
            Assert.Equal({"0.5", "False"}, {f.wei.Text, f.sec.Enabled.ToString()})
            f.wsh_1.Text = "WS2"
            ' The remaining 0.5 of ISMB goes to WS2. ISA's 1.0 is still unposted, so the message
            ' reports 1.
            h.Click(f.save)
            Assert.Contains(" Posting Not Completed. Remaining Weight=1. Post Now or Cancel for Fresh Posting. ", h.Messages)
            f.sec.SelectedItem = "ISA"
            f.wsh_1.Text = "WS1"
            ' Posting ISA's full 1 completes the challan, and the postings reach mat_posting.
            ' Stock gains weight × 1000 per section and workshop, so WS1 gets 1000 + 1000 = 2000
            ' and WS2 gets 500.
            h.Click(f.save)
            Assert.Equal({"C1|0|ISA|WS1|1|1|50x50", "C1|0|ISMB|WS1|1|1|100x50", "C1|0|ISMB|WS2|0.5|1|100x50"},
                         h.Rows("select challan_no,job_id,mat_id,location_id,weight,Inward_No,spec from mat_posting order by mat_id,location_id"))
            Assert.Equal({"WS1|ISA|50x50|1000", "WS1|ISMB|100x50|1000", "WS2|ISMB|100x50|500"}, h.Rows("select * from stock_mat order by sec,work_shop"))
            Assert.Equal({"WS1|2000", "WS2|500"}, h.Rows("select * from stock_work order by work_shop"))
            Assert.True(f.pur_gb1.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub PostingRefusesTooMuchWeightAndCancelDropsTheUnsavedPosting()
        Using h As New Harness
            SeedChallan(h)
            Dim f = OpenPosting(h)
            f.cno.SelectedItem = "C1"
            h.Click(f.post_bt)
            f.sec.SelectedItem = "ISMB"
            f.wsh_1.Text = "WS1"
            f.wei.Text = "2"
            ' 2 is more than ISMB's 1.5 and is refused. The later 1 is kept only in
            ' mat_posting_tmp.
            h.Click(f.save)
            Assert.Contains(" Weight is higher than original weight. Re-Enter weight.", h.Messages)
            f.wei.Text = "1"
            h.Click(f.save)
            Assert.Equal(1, h.Query("select * from mat_posting_tmp").Rows.Count)
            ' Button4 drops the temporary row and clears cno. Nothing reaches mat_posting or
            ' stock_mat.
            h.Click(f.Button4)
            Assert.Contains(h.Messages, Function(m) m.StartsWith("Stock is not Updated."))
            Assert.Empty(h.Query("select * from mat_posting_tmp").Rows)
            Assert.Empty(h.Query("select * from mat_posting").Rows)
            Assert.Empty(h.Query("select * from stock_mat").Rows)
            Assert.Equal("", f.cno.Text)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteAllPostedSectionsTakesThemOutOfStock()
        Using h As New Harness
            SeedChallan(h)
            ' Both sections of C1 are posted to WS1, with stock of 2000 and 1000, totalling 3000.
            h.Execute("insert into mat_posting values(?,?,?,?,?,?,?,?)", "C1", "0", "ISMB", "WS1", 1.5, 1, "05-12-2026", "100x50")
            h.Execute("insert into mat_posting values(?,?,?,?,?,?,?,?)", "C1", "0", "ISA", "WS1", 1.0, 1, "05-12-2026", "50x50")
            h.Execute("insert into stock_mat values(?,?,?,?)", "WS1", "ISMB", "100x50", 2000)
            h.Execute("insert into stock_mat values(?,?,?,?)", "WS1", "ISA", "50x50", 1000)
            h.Execute("insert into stock_work values(?,?)", "WS1", 3000)
            Dim f = OpenPosting(h)
            f.cno.SelectedItem = "C1"
            ' Button6 takes each posted weight × 1000 out of stock: ISMB 2000 − 1500 = 500, ISA
            ' 1000 − 1000 = 0, workshop 3000 − 2500 = 500. It also deletes the postings.
            h.Click(f.Button6)
            Assert.Contains("Posting Data Successfully Deleted from stock. ", h.Messages)
            Assert.Equal({"WS1|ISA|50x50|0", "WS1|ISMB|100x50|500"}, h.Rows("select * from stock_mat order by sec"))
            Assert.Equal({"WS1|500"}, h.Rows("select * from stock_work"))
            Assert.Empty(h.Query("select * from mat_posting").Rows)
        End Using
    End Sub

    <Fact>
    Public Sub GridReportsOfChallansSectionsSuppliersAndWorkshops()
        Using h As New Harness
            SeedChallan(h)
            ' C2 is dated the month before and has one ISMB line of 2.0. Only C1 has a posting.
            h.Execute("insert into mat_challan values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)", "C2", "20-11-2026", "NA", "Self Purchase", "NA", "NA", "INV2", "Iron Ltd", "Puri", 2, "20-11-2026", 2.0, 0, "NA", "", 0, "")
            h.Execute("insert into mat_challan_item values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)", "C2", "0", "ISMB", 1, 6000, 0, 2.0, 2.0, 2, "20-11-2026", "100x50", "0", "", "", "0", "", "")
            h.Execute("insert into mat_posting values(?,?,?,?,?,?,?,?)", "C1", "0", "ISMB", "WS1", 1.5, 1, "05-12-2026", "100x50")
            Dim f = OpenPosting(h)
            ' Button7 lists both challans: 2.5 + 2.0 = 4.500.
            h.Click(f.Button7)
            Assert.Equal({"2", "4.500"}, {f.co.Text, f.twei.Text})
            f.dat1.Value = New Date(2026, 12, 1)
            f.dat2.Value = New Date(2026, 12, 31)
            ' The period holds C1 only.
            h.Click(f.Period)
            Assert.Equal({"1", "2.500"}, {f.co.Text, f.twei.Text})
            f.sn.Text = "Steel Co"
            ' repo_supl gives C1's two item lines, with 2.500 in both weight boxes.
            h.Click(f.repo_supl)
            Assert.Equal({"2", "2.500", "2.500"}, {f.co.Text, f.twei.Text, f.tchWt.Text})
            ' Button2 lists all three item lines: 1.5 + 1.0 + 2.0 = 4.5.
            h.Click(f.Button2)
            Assert.Equal({"3", "4.500"}, {f.co.Text, f.twei.Text})
            f.sec_1.Text = "ISMB"
            f.spe_1.Text = "100x50"
            ' showSec keeps the ISMB 100x50 lines: 1.5 + 2.0 = 3.5.
            h.Click(f.showSec)
            Assert.Equal({"2", "3.500"}, {f.co.Text, f.twei.Text})
            f.wsh.Text = "WS1"
            ' showWsh lists the WS1 postings, which is C1's ISMB at 1.5.
            h.Click(f.showWsh)
            Assert.Equal({"1", "1.500"}, {f.co.Text, f.twei.Text})
            f.cno.Text = "C1"
            ' Button1 is reached through Controls by name. It lists C1's one posting, while C2 has
            ' none and gets a message.
            h.Click(CType(f.Controls("Button1"), Button))
            Assert.Equal("1", f.co.Text)
            f.cno.Text = "C2"
            h.Click(CType(f.Controls("Button1"), Button))
            Assert.Contains("No Posting Items.", h.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub ExcelExportWritesTheGridToReport1Xls()
        Using h As New Harness
            SeedChallan(h)
            Dim f = OpenPosting(h)
            f.cno.SelectedItem = "C1"
            ' excelCon writes the grid as tab-separated text to report1.xls: one heading line plus
            ' one line per item line, 3 in all.
            h.Click(f.excelCon)
            Assert.Contains("You can find the file report1.xls", h.Messages)
            Dim lines = File.ReadAllLines("report1.xls")
            Assert.Equal(3, lines.Length)
            Assert.StartsWith("challan_no	job_id	mat_id	qty	length	width	challan_wt	weighment", lines(0))
            Assert.StartsWith("C1	0	ISMB	2	6000	0	1.5	1.5	1	05-12-2026	100x50", lines(1))
        End Using
    End Sub

    ' Answers the InputBox (a plain Form with a TextBox and OK) the way a user types an answer.
    Private Shared Function AnswerInputBox(text As String) As Timer
        ' On each 50 ms tick, the timer fills the only TextBox of each visible plain Form and
        ' clicks its accept button. The exact-type check skips the application's own forms. The
        ' caller's Using disposes the timer once the selection that opened the box returns.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each o In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType() Is GetType(Form) AndAlso x.Visible).ToList()
                                   o.Controls.OfType(Of TextBox).Single().Text = text
                                   CType(o.AcceptButton, Button).PerformClick()
                               Next
                           End Sub
        t.Start()
        Return t
    End Function
End Class
