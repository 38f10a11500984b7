' Jobs of StoreApp's MainMenu (S1-S4). MainMenu is created but never shown, since its Load ends the process at the
' expiry notice (StartTests runs that path); its buttons and menu items are clicked through their events.
Imports Xunit
Imports StoreApp

Public Class MainMenuTests
    <Fact>
    Public Sub LoginSetsTheUserFromPasswordAndRefusesAWrongPassword()
        Using h As New Harness
            ' The PASSWORD row supplies the user id, full name, password and user type that a
            ' login must match.
            h.Execute("insert into PASSWORD values(?,?,?,?,?)", "ravi", "Ravi Kumar", "secret", "admin", "")
            Dim f = h.Open(New login)
            f.uid.Text = "ravi"
            f.pas.Text = "guess"
            ' A wrong password shows one message and leaves the login form open.
            h.Click(f.loginBt)
            Assert.Equal({"Wrong User Id or Password."}, h.Messages)
            Assert.True(f.Visible)
            f.pas.Text = "secret"
            h.Click(f.loginBt)
            ' A correct login copies the id, name and type into Module1 and closes the login form.
            Assert.Equal({"ravi", "Ravi Kumar", "admin"}, {StoreApp.Module1.uuid, StoreApp.Module1.uuname, StoreApp.Module1.utype})
            Assert.Empty(h.OpenForms(Of login)())
        End Using
    End Sub

    <Fact>
    Public Sub ButtonsAndMenusOpenTheirForms()
        Using h As New Harness
            Dim m As New MainMenu
            Dim modal As New List(Of String)
            ' Forms opened with ShowDialog would block Raise until closed. This timer closes every
            ' visible modal form other than a message box and records its type name, so each click
            ' returns.
            Dim closer As New Timer With {.Interval = 50}
            AddHandler closer.Tick, Sub()
                                        For Each d In h.OpenForms(Of Form)().Where(Function(x) x.Modal AndAlso x.Visible AndAlso x.GetType().Name <> "MessageBoxForm")
                                            modal.Add(d.GetType().Name)
                                            d.Close()
                                        Next
                                    End Sub
            closer.Start()
            h.Raise(m.BtView, "OnClick")
            ' The first click on BtView toggles it, leaving its text ending in "˄".
            Assert.EndsWith("˄", m.BtView.Text)
            Dim opens = {(m.Button19, "Issue"), (m.Button45, "Shortage"), (m.Bt5, "StockRegNew"), (m.Button32, "PurchaseRice"),
                         (m.Button14, "Material_PO"), (m.Button1, "PurchaseReturn"), (m.Button59, "IssueRetu"), (m.Button2, "ShortageDamage"),
                         (m.Button44, "SetOpening"), (m.Button57, "SiteToSiteTransfer"), (m.Bt6, "PurchaseReturnReport"), (m.Bt7, "IssueReportRetu"),
                         (CObj(m.UserHandleToolStripMenuItem), "userHandle"), (m.SupportToolStripMenuItem, "Developer"), (m.DataBackupToolStripMenuItem, "backup"),
                         (m.VoucherToolStripMenuItem, "LedgerEntry"), (m.AdviceListEntryOrEditToolStripMenuItem, "LedgerEntry"), (m.CheckAppToolStripMenuItem, "ApproveCheck")}
            ' Counts the open forms of a type plus the modal ones already closed. LedgerEntry is
            ' opened by two menu items, so each click must raise the count by exactly one rather
            ' than just make the form present.
            Dim seen = Function(name As String) h.OpenForms(Of Form)().Select(Function(x) x.GetType().Name).Concat(modal).Where(Function(x) x = name).Count()
            For Each o In opens
                Dim before = seen(o.Item2)
                h.Raise(o.Item1, "OnClick")
                Assert.True(seen(o.Item2) = before + 1, o.Item1.Name & " did not open " & o.Item2)
            Next
            closer.Stop()
        End Using
    End Sub

    <Fact>
    Public Sub SaveSettingEmptiesPassword1()
        Using h As New Harness
            h.Execute("insert into PASSWORD1 values(?,?,?,?)", "ravi", "Ravi Kumar", "secret", "admin")
            ' Setting the user type to admin before the click is part of the setup for the save.
            StoreApp.Module1.utype = "admin"
            h.Raise(New MainMenu().SaveSettingToolStripMenuItem, "OnClick")
            Assert.Empty(h.Query("select * from PASSWORD1").Rows)
            ' The save must empty PASSWORD1 and confirm with one message.
            Assert.Equal({"Successfully Save Setting."}, h.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub MaterialPostingButtonOpensThePostingView()
        Using h As New Harness
            Dim m As New MainMenu
            Assert.Equal("Material Posting", m.Button62.Text)
            h.Raise(m.Button62, "OnClick")
            Dim x = h.OpenForms(Of fMat_purchase)().Single()
            Assert.Equal({"Material Posting", "Material Posting"}, {x.Text, x.challan_tit.Text})
            ' The button opens fMat_purchase for posting only: the entry group is disabled, the
            ' challan buttons are hidden and only post_bt stays enabled.
            Assert.False(x.pur_gb1.Enabled)
            Assert.False(x.challan_save.Visible Or x.challan_upda.Visible Or x.challan_del.Visible Or x.challan_new.Visible)
            Assert.True(x.post_bt.Enabled)
        End Using
    End Sub
End Class
