' Designer part of the AlraBex MainMenu: the menu strip, the financial-year label l1 and the buttons
' that Mainmenu.vb, MainMenu.PartyBalances.vb and MainMenu.DueStatements.vb handle, in a plain grid of group boxes.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainMenu

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.COMPANYToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VoucherToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaleJournalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PaddyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RiceOthersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArrivalReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeliveryOrderHandleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StockToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MemoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdviceListEntryOrEditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BankBookToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdviseListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DayBookToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DailySheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DailySheetToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CashToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BankToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OutstandingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BillsReceivableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BillsPayableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UserHandleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SupportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataBackupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EXITToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.l1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.Button32 = New System.Windows.Forms.Button()
        Me.Button33 = New System.Windows.Forms.Button()
        Me.Button34 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.Button46 = New System.Windows.Forms.Button()
        Me.Button48 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button49 = New System.Windows.Forms.Button()
        Me.Button52 = New System.Windows.Forms.Button()
        Me.Button54 = New System.Windows.Forms.Button()
        Me.Button55 = New System.Windows.Forms.Button()
        Me.Button61 = New System.Windows.Forms.Button()
        Me.Button62 = New System.Windows.Forms.Button()
        Me.Button63 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button30 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button59 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.Button29 = New System.Windows.Forms.Button()
        Me.Button27 = New System.Windows.Forms.Button()
        Me.Button28 = New System.Windows.Forms.Button()
        Me.Button37 = New System.Windows.Forms.Button()
        Me.Button38 = New System.Windows.Forms.Button()
        Me.Button47 = New System.Windows.Forms.Button()
        Me.Button65 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Button31 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button67 = New System.Windows.Forms.Button()
        Me.Button35 = New System.Windows.Forms.Button()
        Me.Button43 = New System.Windows.Forms.Button()
        Me.Button64 = New System.Windows.Forms.Button()
        Me.Button66 = New System.Windows.Forms.Button()
        Me.Button42 = New System.Windows.Forms.Button()
        Me.Button58 = New System.Windows.Forms.Button()
        Me.Button41 = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button71 = New System.Windows.Forms.Button()
        Me.Button45 = New System.Windows.Forms.Button()
        Me.Button50 = New System.Windows.Forms.Button()
        Me.Button56 = New System.Windows.Forms.Button()
        Me.Button70 = New System.Windows.Forms.Button()
        Me.Button68 = New System.Windows.Forms.Button()
        Me.Button103 = New System.Windows.Forms.Button()
        Me.Button104 = New System.Windows.Forms.Button()
        Me.Button51 = New System.Windows.Forms.Button()
        Me.Button39 = New System.Windows.Forms.Button()
        Me.Button53 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button74 = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button69 = New System.Windows.Forms.Button()
        Me.Button72 = New System.Windows.Forms.Button()
        Me.Button73 = New System.Windows.Forms.Button()
        Me.Button44 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button57 = New System.Windows.Forms.Button()
        Me.Button36 = New System.Windows.Forms.Button()
        Me.Button40 = New System.Windows.Forms.Button()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.COMPANYToolStripMenuItem, Me.DOToolStripMenuItem, Me.MemoToolStripMenuItem, Me.DailySheetToolStripMenuItem, Me.OutstandingToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.EXITToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1147, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'COMPANYToolStripMenuItem
        '
        Me.COMPANYToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VoucherToolStripMenuItem, Me.SaleJournalToolStripMenuItem, Me.PurchaseToolStripMenuItem})
        Me.COMPANYToolStripMenuItem.Name = "COMPANYToolStripMenuItem"
        Me.COMPANYToolStripMenuItem.Text = "Entry"
        '
        'VoucherToolStripMenuItem
        '
        Me.VoucherToolStripMenuItem.Name = "VoucherToolStripMenuItem"
        Me.VoucherToolStripMenuItem.Text = "Ledger"
        '
        'SaleJournalToolStripMenuItem
        '
        Me.SaleJournalToolStripMenuItem.Name = "SaleJournalToolStripMenuItem"
        Me.SaleJournalToolStripMenuItem.Text = "Sale Journal"
        '
        'PurchaseToolStripMenuItem
        '
        Me.PurchaseToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PaddyToolStripMenuItem, Me.RiceOthersToolStripMenuItem})
        Me.PurchaseToolStripMenuItem.Name = "PurchaseToolStripMenuItem"
        Me.PurchaseToolStripMenuItem.Text = "Purchase"
        '
        'PaddyToolStripMenuItem
        '
        Me.PaddyToolStripMenuItem.Name = "PaddyToolStripMenuItem"
        Me.PaddyToolStripMenuItem.Text = "Paddy"
        '
        'RiceOthersToolStripMenuItem
        '
        Me.RiceOthersToolStripMenuItem.Name = "RiceOthersToolStripMenuItem"
        Me.RiceOthersToolStripMenuItem.Text = "Rice && Others"
        '
        'DOToolStripMenuItem
        '
        Me.DOToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArrivalReportToolStripMenuItem, Me.DeliveryOrderHandleToolStripMenuItem, Me.StockToolStripMenuItem})
        Me.DOToolStripMenuItem.Name = "DOToolStripMenuItem"
        Me.DOToolStripMenuItem.Text = "Reports"
        '
        'ArrivalReportToolStripMenuItem
        '
        Me.ArrivalReportToolStripMenuItem.Name = "ArrivalReportToolStripMenuItem"
        Me.ArrivalReportToolStripMenuItem.Text = "Profit && Loss A/c"
        '
        'DeliveryOrderHandleToolStripMenuItem
        '
        Me.DeliveryOrderHandleToolStripMenuItem.Name = "DeliveryOrderHandleToolStripMenuItem"
        Me.DeliveryOrderHandleToolStripMenuItem.Text = "Balance Sheet"
        '
        'StockToolStripMenuItem
        '
        Me.StockToolStripMenuItem.Name = "StockToolStripMenuItem"
        Me.StockToolStripMenuItem.Text = "Stock"
        '
        'MemoToolStripMenuItem
        '
        Me.MemoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AdviceListEntryOrEditToolStripMenuItem, Me.BankBookToolStripMenuItem, Me.AdviseListToolStripMenuItem, Me.DayBookToolStripMenuItem})
        Me.MemoToolStripMenuItem.Name = "MemoToolStripMenuItem"
        Me.MemoToolStripMenuItem.Text = "Account Books"
        '
        'AdviceListEntryOrEditToolStripMenuItem
        '
        Me.AdviceListEntryOrEditToolStripMenuItem.Name = "AdviceListEntryOrEditToolStripMenuItem"
        Me.AdviceListEntryOrEditToolStripMenuItem.Text = "Ledger"
        '
        'BankBookToolStripMenuItem
        '
        Me.BankBookToolStripMenuItem.Name = "BankBookToolStripMenuItem"
        Me.BankBookToolStripMenuItem.Text = "Bank Book"
        '
        'AdviseListToolStripMenuItem
        '
        Me.AdviseListToolStripMenuItem.Name = "AdviseListToolStripMenuItem"
        Me.AdviseListToolStripMenuItem.Text = "Cash Book"
        '
        'DayBookToolStripMenuItem
        '
        Me.DayBookToolStripMenuItem.Name = "DayBookToolStripMenuItem"
        Me.DayBookToolStripMenuItem.Text = "Day Book"
        '
        'DailySheetToolStripMenuItem
        '
        Me.DailySheetToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DailySheetToolStripMenuItem1, Me.CashToolStripMenuItem, Me.BankToolStripMenuItem})
        Me.DailySheetToolStripMenuItem.Name = "DailySheetToolStripMenuItem"
        Me.DailySheetToolStripMenuItem.Text = "Daily Sheet"
        '
        'DailySheetToolStripMenuItem1
        '
        Me.DailySheetToolStripMenuItem1.Name = "DailySheetToolStripMenuItem1"
        Me.DailySheetToolStripMenuItem1.Text = "Daily Sheet"
        '
        'CashToolStripMenuItem
        '
        Me.CashToolStripMenuItem.Name = "CashToolStripMenuItem"
        Me.CashToolStripMenuItem.Text = "Cash"
        '
        'BankToolStripMenuItem
        '
        Me.BankToolStripMenuItem.Name = "BankToolStripMenuItem"
        Me.BankToolStripMenuItem.Text = "Bank"
        '
        'OutstandingToolStripMenuItem
        '
        Me.OutstandingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BillsReceivableToolStripMenuItem, Me.BillsPayableToolStripMenuItem})
        Me.OutstandingToolStripMenuItem.Name = "OutstandingToolStripMenuItem"
        Me.OutstandingToolStripMenuItem.Text = "Outstanding"
        '
        'BillsReceivableToolStripMenuItem
        '
        Me.BillsReceivableToolStripMenuItem.Name = "BillsReceivableToolStripMenuItem"
        Me.BillsReceivableToolStripMenuItem.Text = "Bills Receivable"
        '
        'BillsPayableToolStripMenuItem
        '
        Me.BillsPayableToolStripMenuItem.Name = "BillsPayableToolStripMenuItem"
        Me.BillsPayableToolStripMenuItem.Text = "Bills Payable"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UserHandleToolStripMenuItem, Me.SupportToolStripMenuItem, Me.DataBackupToolStripMenuItem, Me.RefreshToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        '
        'UserHandleToolStripMenuItem
        '
        Me.UserHandleToolStripMenuItem.Name = "UserHandleToolStripMenuItem"
        Me.UserHandleToolStripMenuItem.Text = "&User Handle"
        '
        'SupportToolStripMenuItem
        '
        Me.SupportToolStripMenuItem.Name = "SupportToolStripMenuItem"
        Me.SupportToolStripMenuItem.Text = "&Support"
        '
        'DataBackupToolStripMenuItem
        '
        Me.DataBackupToolStripMenuItem.Name = "DataBackupToolStripMenuItem"
        Me.DataBackupToolStripMenuItem.Text = "&Data Backup"
        '
        'RefreshToolStripMenuItem
        '
        Me.RefreshToolStripMenuItem.Name = "RefreshToolStripMenuItem"
        Me.RefreshToolStripMenuItem.Text = "Refresh"
        '
        'EXITToolStripMenuItem1
        '
        Me.EXITToolStripMenuItem1.Name = "EXITToolStripMenuItem1"
        Me.EXITToolStripMenuItem1.Text = "E&xit"
        '
        'l1
        '
        Me.l1.AutoSize = True
        Me.l1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l1.Location = New System.Drawing.Point(12, 32)
        Me.l1.Name = "l1"
        Me.l1.Size = New System.Drawing.Size(124, 20)
        Me.l1.TabIndex = 1
        Me.l1.Text = "Financial Year"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button24)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Button5)
        Me.GroupBox1.Controls.Add(Me.Button9)
        Me.GroupBox1.Controls.Add(Me.Button15)
        Me.GroupBox1.Controls.Add(Me.Button12)
        Me.GroupBox1.Controls.Add(Me.Button23)
        Me.GroupBox1.Controls.Add(Me.Button32)
        Me.GroupBox1.Controls.Add(Me.Button33)
        Me.GroupBox1.Controls.Add(Me.Button34)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Button17)
        Me.GroupBox1.Controls.Add(Me.Button14)
        Me.GroupBox1.Controls.Add(Me.Button6)
        Me.GroupBox1.Controls.Add(Me.Button22)
        Me.GroupBox1.Controls.Add(Me.Button16)
        Me.GroupBox1.Controls.Add(Me.Button13)
        Me.GroupBox1.Controls.Add(Me.Button7)
        Me.GroupBox1.Controls.Add(Me.Button25)
        Me.GroupBox1.Controls.Add(Me.Button46)
        Me.GroupBox1.Controls.Add(Me.Button48)
        Me.GroupBox1.Controls.Add(Me.Button11)
        Me.GroupBox1.Controls.Add(Me.Button49)
        Me.GroupBox1.Controls.Add(Me.Button52)
        Me.GroupBox1.Controls.Add(Me.Button54)
        Me.GroupBox1.Controls.Add(Me.Button55)
        Me.GroupBox1.Controls.Add(Me.Button61)
        Me.GroupBox1.Controls.Add(Me.Button62)
        Me.GroupBox1.Controls.Add(Me.Button63)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 60)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1123, 174)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Expenses"
        '
        'Button24
        '
        Me.Button24.Location = New System.Drawing.Point(8, 18)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(134, 34)
        Me.Button24.TabIndex = 0
        Me.Button24.Text = "Internet Expenses"
        Me.Button24.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(147, 18)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(134, 34)
        Me.Button3.TabIndex = 1
        Me.Button3.Text = "Vehicle Fare && Travelling"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(286, 18)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(134, 34)
        Me.Button5.TabIndex = 2
        Me.Button5.Text = "Mill Expenses"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(425, 18)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(134, 34)
        Me.Button9.TabIndex = 3
        Me.Button9.Text = "Audit && Accounting Expenses"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(564, 18)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(134, 34)
        Me.Button15.TabIndex = 4
        Me.Button15.Text = "Donation"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(703, 18)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(134, 34)
        Me.Button12.TabIndex = 5
        Me.Button12.Text = "News Paper && Magazine"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button23
        '
        Me.Button23.Location = New System.Drawing.Point(842, 18)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(134, 34)
        Me.Button23.TabIndex = 6
        Me.Button23.Text = "Miscellaneous Expenses"
        Me.Button23.UseVisualStyleBackColor = True
        '
        'Button32
        '
        Me.Button32.Location = New System.Drawing.Point(981, 18)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(134, 34)
        Me.Button32.TabIndex = 7
        Me.Button32.Text = "Phone Expenses"
        Me.Button32.UseVisualStyleBackColor = True
        '
        'Button33
        '
        Me.Button33.Location = New System.Drawing.Point(8, 56)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(134, 34)
        Me.Button33.TabIndex = 8
        Me.Button33.Text = "Courier && Post Expenses"
        Me.Button33.UseVisualStyleBackColor = True
        '
        'Button34
        '
        Me.Button34.Location = New System.Drawing.Point(147, 56)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(134, 34)
        Me.Button34.TabIndex = 9
        Me.Button34.Text = "Fual Expenses"
        Me.Button34.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(286, 56)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(134, 34)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "Salary, Wages, Bonus && Advance"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(425, 56)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(134, 34)
        Me.Button17.TabIndex = 11
        Me.Button17.Text = "Mess Expenses"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(564, 56)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(134, 34)
        Me.Button14.TabIndex = 12
        Me.Button14.Text = "Refreshment Expenses"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(703, 56)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(134, 34)
        Me.Button6.TabIndex = 13
        Me.Button6.Text = "Printing && Stationery"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button22
        '
        Me.Button22.Location = New System.Drawing.Point(842, 56)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(134, 34)
        Me.Button22.TabIndex = 14
        Me.Button22.Text = "Electric Expenses"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(981, 56)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(134, 34)
        Me.Button16.TabIndex = 15
        Me.Button16.Text = "Staff Walfare"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(8, 94)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(134, 34)
        Me.Button13.TabIndex = 16
        Me.Button13.Text = "Mill Repairs && Maintanence"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(147, 94)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(134, 34)
        Me.Button7.TabIndex = 17
        Me.Button7.Text = "Insurance && Pollution Exp."
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button25
        '
        Me.Button25.Location = New System.Drawing.Point(286, 94)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(134, 34)
        Me.Button25.TabIndex = 18
        Me.Button25.Text = "Mill Labour Work"
        Me.Button25.UseVisualStyleBackColor = True
        '
        'Button46
        '
        Me.Button46.Location = New System.Drawing.Point(425, 94)
        Me.Button46.Name = "Button46"
        Me.Button46.Size = New System.Drawing.Size(134, 34)
        Me.Button46.TabIndex = 19
        Me.Button46.Text = "Mill Bag Repair"
        Me.Button46.UseVisualStyleBackColor = True
        '
        'Button48
        '
        Me.Button48.Location = New System.Drawing.Point(564, 94)
        Me.Button48.Name = "Button48"
        Me.Button48.Size = New System.Drawing.Size(134, 34)
        Me.Button48.TabIndex = 20
        Me.Button48.Text = "OT && Extra Labour Expense"
        Me.Button48.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(703, 94)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(134, 34)
        Me.Button11.TabIndex = 21
        Me.Button11.Text = "Electricity Duty"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button49
        '
        Me.Button49.Location = New System.Drawing.Point(842, 94)
        Me.Button49.Name = "Button49"
        Me.Button49.Size = New System.Drawing.Size(134, 34)
        Me.Button49.TabIndex = 22
        Me.Button49.Text = "EPF Expenses"
        Me.Button49.UseVisualStyleBackColor = True
        '
        'Button52
        '
        Me.Button52.Location = New System.Drawing.Point(981, 94)
        Me.Button52.Name = "Button52"
        Me.Button52.Size = New System.Drawing.Size(134, 34)
        Me.Button52.TabIndex = 23
        Me.Button52.Text = "Mutia Expenses"
        Me.Button52.UseVisualStyleBackColor = True
        '
        'Button54
        '
        Me.Button54.Location = New System.Drawing.Point(8, 132)
        Me.Button54.Name = "Button54"
        Me.Button54.Size = New System.Drawing.Size(134, 34)
        Me.Button54.TabIndex = 24
        Me.Button54.Text = "Electrical Installation A/C"
        Me.Button54.UseVisualStyleBackColor = True
        '
        'Button55
        '
        Me.Button55.Location = New System.Drawing.Point(147, 132)
        Me.Button55.Name = "Button55"
        Me.Button55.Size = New System.Drawing.Size(134, 34)
        Me.Button55.TabIndex = 25
        Me.Button55.Text = "Office Expenses"
        Me.Button55.UseVisualStyleBackColor = True
        '
        'Button61
        '
        Me.Button61.Location = New System.Drawing.Point(286, 132)
        Me.Button61.Name = "Button61"
        Me.Button61.Size = New System.Drawing.Size(134, 34)
        Me.Button61.TabIndex = 26
        Me.Button61.Text = "Weight and Equipment"
        Me.Button61.UseVisualStyleBackColor = True
        '
        'Button62
        '
        Me.Button62.Location = New System.Drawing.Point(425, 132)
        Me.Button62.Name = "Button62"
        Me.Button62.Size = New System.Drawing.Size(134, 34)
        Me.Button62.TabIndex = 27
        Me.Button62.Text = "Tax && Licence"
        Me.Button62.UseVisualStyleBackColor = True
        '
        'Button63
        '
        Me.Button63.Location = New System.Drawing.Point(564, 132)
        Me.Button63.Name = "Button63"
        Me.Button63.Size = New System.Drawing.Size(134, 34)
        Me.Button63.TabIndex = 28
        Me.Button63.Text = "Bank Charges && Interest"
        Me.Button63.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button30)
        Me.GroupBox2.Controls.Add(Me.Button8)
        Me.GroupBox2.Controls.Add(Me.Button59)
        Me.GroupBox2.Controls.Add(Me.Button10)
        Me.GroupBox2.Controls.Add(Me.Button26)
        Me.GroupBox2.Controls.Add(Me.Button29)
        Me.GroupBox2.Controls.Add(Me.Button27)
        Me.GroupBox2.Controls.Add(Me.Button28)
        Me.GroupBox2.Controls.Add(Me.Button37)
        Me.GroupBox2.Controls.Add(Me.Button38)
        Me.GroupBox2.Controls.Add(Me.Button47)
        Me.GroupBox2.Controls.Add(Me.Button65)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 240)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1123, 98)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Payments && Adjustments"
        '
        'Button30
        '
        Me.Button30.Location = New System.Drawing.Point(8, 18)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(134, 34)
        Me.Button30.TabIndex = 0
        Me.Button30.Text = "Loan Installment && Loan Interest"
        Me.Button30.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(147, 18)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(134, 34)
        Me.Button8.TabIndex = 1
        Me.Button8.Text = "Cash Discount Receive"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button59
        '
        Me.Button59.Location = New System.Drawing.Point(286, 18)
        Me.Button59.Name = "Button59"
        Me.Button59.Size = New System.Drawing.Size(134, 34)
        Me.Button59.TabIndex = 2
        Me.Button59.Text = "Cash Discount Payment"
        Me.Button59.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(425, 18)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(134, 34)
        Me.Button10.TabIndex = 3
        Me.Button10.Text = "Depreciation W/o"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button26
        '
        Me.Button26.Location = New System.Drawing.Point(564, 18)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(134, 34)
        Me.Button26.TabIndex = 4
        Me.Button26.Text = "Advance && Security Deposits"
        Me.Button26.UseVisualStyleBackColor = True
        '
        'Button29
        '
        Me.Button29.Location = New System.Drawing.Point(703, 18)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(134, 34)
        Me.Button29.TabIndex = 5
        Me.Button29.Text = "I.T.Advance"
        Me.Button29.UseVisualStyleBackColor = True
        '
        'Button27
        '
        Me.Button27.Location = New System.Drawing.Point(842, 18)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(134, 34)
        Me.Button27.TabIndex = 6
        Me.Button27.Text = "Drawings"
        Me.Button27.UseVisualStyleBackColor = True
        '
        'Button28
        '
        Me.Button28.Location = New System.Drawing.Point(981, 18)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(134, 34)
        Me.Button28.TabIndex = 7
        Me.Button28.Text = "T.D.S."
        Me.Button28.UseVisualStyleBackColor = True
        '
        'Button37
        '
        Me.Button37.Location = New System.Drawing.Point(8, 56)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(134, 34)
        Me.Button37.TabIndex = 8
        Me.Button37.Text = "Payment for Sundry Creditors"
        Me.Button37.UseVisualStyleBackColor = True
        '
        'Button38
        '
        Me.Button38.Location = New System.Drawing.Point(147, 56)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(134, 34)
        Me.Button38.TabIndex = 9
        Me.Button38.Text = "Payment for Advance && Deposits"
        Me.Button38.UseVisualStyleBackColor = True
        '
        'Button47
        '
        Me.Button47.Location = New System.Drawing.Point(286, 56)
        Me.Button47.Name = "Button47"
        Me.Button47.Size = New System.Drawing.Size(134, 34)
        Me.Button47.TabIndex = 10
        Me.Button47.Text = "Payment To Party"
        Me.Button47.UseVisualStyleBackColor = True
        '
        'Button65
        '
        Me.Button65.Location = New System.Drawing.Point(425, 56)
        Me.Button65.Name = "Button65"
        Me.Button65.Size = New System.Drawing.Size(134, 34)
        Me.Button65.TabIndex = 11
        Me.Button65.Text = "Draw Expenses"
        Me.Button65.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Button31)
        Me.GroupBox3.Controls.Add(Me.Button18)
        Me.GroupBox3.Controls.Add(Me.Button67)
        Me.GroupBox3.Controls.Add(Me.Button35)
        Me.GroupBox3.Controls.Add(Me.Button43)
        Me.GroupBox3.Controls.Add(Me.Button64)
        Me.GroupBox3.Controls.Add(Me.Button66)
        Me.GroupBox3.Controls.Add(Me.Button42)
        Me.GroupBox3.Controls.Add(Me.Button58)
        Me.GroupBox3.Controls.Add(Me.Button41)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 344)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1123, 98)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Receipts && Bank"
        '
        'Button31
        '
        Me.Button31.Location = New System.Drawing.Point(8, 18)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(134, 34)
        Me.Button31.TabIndex = 0
        Me.Button31.Text = "Cash Receive"
        Me.Button31.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(147, 18)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(134, 34)
        Me.Button18.TabIndex = 1
        Me.Button18.Text = "Cash Receive from Weigh Bridge"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button67
        '
        Me.Button67.Location = New System.Drawing.Point(286, 18)
        Me.Button67.Name = "Button67"
        Me.Button67.Size = New System.Drawing.Size(134, 34)
        Me.Button67.TabIndex = 2
        Me.Button67.Text = "Cash Receive from Mill Owner A/c"
        Me.Button67.UseVisualStyleBackColor = True
        '
        'Button35
        '
        Me.Button35.Location = New System.Drawing.Point(425, 18)
        Me.Button35.Name = "Button35"
        Me.Button35.Size = New System.Drawing.Size(134, 34)
        Me.Button35.TabIndex = 3
        Me.Button35.Text = "Others Indirect Incomes"
        Me.Button35.UseVisualStyleBackColor = True
        '
        'Button43
        '
        Me.Button43.Location = New System.Drawing.Point(564, 18)
        Me.Button43.Name = "Button43"
        Me.Button43.Size = New System.Drawing.Size(134, 34)
        Me.Button43.TabIndex = 4
        Me.Button43.Text = "Bank Deposit"
        Me.Button43.UseVisualStyleBackColor = True
        '
        'Button64
        '
        Me.Button64.Location = New System.Drawing.Point(703, 18)
        Me.Button64.Name = "Button64"
        Me.Button64.Size = New System.Drawing.Size(134, 34)
        Me.Button64.TabIndex = 5
        Me.Button64.Text = "Bank Deposit (Cash)"
        Me.Button64.UseVisualStyleBackColor = True
        '
        'Button66
        '
        Me.Button66.Location = New System.Drawing.Point(842, 18)
        Me.Button66.Name = "Button66"
        Me.Button66.Size = New System.Drawing.Size(134, 34)
        Me.Button66.TabIndex = 6
        Me.Button66.Text = "Bank Deposit from Mill Owner A/c"
        Me.Button66.UseVisualStyleBackColor = True
        '
        'Button42
        '
        Me.Button42.Location = New System.Drawing.Point(981, 18)
        Me.Button42.Name = "Button42"
        Me.Button42.Size = New System.Drawing.Size(134, 34)
        Me.Button42.TabIndex = 7
        Me.Button42.Text = "Cash Withdrawal"
        Me.Button42.UseVisualStyleBackColor = True
        '
        'Button58
        '
        Me.Button58.Location = New System.Drawing.Point(8, 56)
        Me.Button58.Name = "Button58"
        Me.Button58.Size = New System.Drawing.Size(134, 34)
        Me.Button58.TabIndex = 8
        Me.Button58.Text = "Bank To Bank Transfer"
        Me.Button58.UseVisualStyleBackColor = True
        '
        'Button41
        '
        Me.Button41.Location = New System.Drawing.Point(147, 56)
        Me.Button41.Name = "Button41"
        Me.Button41.Size = New System.Drawing.Size(134, 34)
        Me.Button41.TabIndex = 9
        Me.Button41.Text = "Bank Account Handle"
        Me.Button41.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Button19)
        Me.GroupBox4.Controls.Add(Me.Button71)
        Me.GroupBox4.Controls.Add(Me.Button45)
        Me.GroupBox4.Controls.Add(Me.Button50)
        Me.GroupBox4.Controls.Add(Me.Button56)
        Me.GroupBox4.Controls.Add(Me.Button70)
        Me.GroupBox4.Controls.Add(Me.Button68)
        Me.GroupBox4.Controls.Add(Me.Button103)
        Me.GroupBox4.Controls.Add(Me.Button104)
        Me.GroupBox4.Controls.Add(Me.Button51)
        Me.GroupBox4.Controls.Add(Me.Button39)
        Me.GroupBox4.Controls.Add(Me.Button53)
        Me.GroupBox4.Controls.Add(Me.Button20)
        Me.GroupBox4.Controls.Add(Me.Button74)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 448)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1123, 98)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Purchase, Sale && Mill"
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(8, 18)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(134, 34)
        Me.Button19.TabIndex = 0
        Me.Button19.Text = "Paddy Purchase"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button71
        '
        Me.Button71.Location = New System.Drawing.Point(147, 18)
        Me.Button71.Name = "Button71"
        Me.Button71.Size = New System.Drawing.Size(134, 34)
        Me.Button71.TabIndex = 1
        Me.Button71.Text = "Paddy Purchase Return"
        Me.Button71.UseVisualStyleBackColor = True
        '
        'Button45
        '
        Me.Button45.Location = New System.Drawing.Point(286, 18)
        Me.Button45.Name = "Button45"
        Me.Button45.Size = New System.Drawing.Size(134, 34)
        Me.Button45.TabIndex = 2
        Me.Button45.Text = "Purchase Rice"
        Me.Button45.UseVisualStyleBackColor = True
        '
        'Button50
        '
        Me.Button50.Location = New System.Drawing.Point(425, 18)
        Me.Button50.Name = "Button50"
        Me.Button50.Size = New System.Drawing.Size(134, 34)
        Me.Button50.TabIndex = 3
        Me.Button50.Text = "CMR Paddy Purchase"
        Me.Button50.UseVisualStyleBackColor = True
        '
        'Button56
        '
        Me.Button56.Location = New System.Drawing.Point(564, 18)
        Me.Button56.Name = "Button56"
        Me.Button56.Size = New System.Drawing.Size(134, 34)
        Me.Button56.TabIndex = 4
        Me.Button56.Text = "Sale Others"
        Me.Button56.UseVisualStyleBackColor = True
        '
        'Button70
        '
        Me.Button70.Location = New System.Drawing.Point(703, 18)
        Me.Button70.Name = "Button70"
        Me.Button70.Size = New System.Drawing.Size(134, 34)
        Me.Button70.TabIndex = 5
        Me.Button70.Text = "Sale Others Return"
        Me.Button70.UseVisualStyleBackColor = True
        '
        'Button68
        '
        Me.Button68.Location = New System.Drawing.Point(842, 18)
        Me.Button68.Name = "Button68"
        Me.Button68.Size = New System.Drawing.Size(134, 34)
        Me.Button68.TabIndex = 6
        Me.Button68.Text = "Sale Others Comp"
        Me.Button68.UseVisualStyleBackColor = True
        '
        'Button103
        '
        Me.Button103.Location = New System.Drawing.Point(981, 18)
        Me.Button103.Name = "Button103"
        Me.Button103.Size = New System.Drawing.Size(134, 34)
        Me.Button103.TabIndex = 7
        Me.Button103.Text = "Credit Note"
        Me.Button103.UseVisualStyleBackColor = True
        '
        'Button104
        '
        Me.Button104.Location = New System.Drawing.Point(8, 56)
        Me.Button104.Name = "Button104"
        Me.Button104.Size = New System.Drawing.Size(134, 34)
        Me.Button104.TabIndex = 8
        Me.Button104.Text = "Debit Note"
        Me.Button104.UseVisualStyleBackColor = True
        '
        'Button51
        '
        Me.Button51.Location = New System.Drawing.Point(147, 56)
        Me.Button51.Name = "Button51"
        Me.Button51.Size = New System.Drawing.Size(134, 34)
        Me.Button51.TabIndex = 9
        Me.Button51.Text = "Mill Work"
        Me.Button51.UseVisualStyleBackColor = True
        '
        'Button39
        '
        Me.Button39.Location = New System.Drawing.Point(286, 56)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(134, 34)
        Me.Button39.TabIndex = 10
        Me.Button39.Text = "Milling Process"
        Me.Button39.UseVisualStyleBackColor = True
        '
        'Button53
        '
        Me.Button53.Location = New System.Drawing.Point(425, 56)
        Me.Button53.Name = "Button53"
        Me.Button53.Size = New System.Drawing.Size(134, 34)
        Me.Button53.TabIndex = 11
        Me.Button53.Text = "Gate Pass Today"
        Me.Button53.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(564, 56)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(134, 34)
        Me.Button20.TabIndex = 12
        Me.Button20.Text = "Bag Handle"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button74
        '
        Me.Button74.Location = New System.Drawing.Point(703, 56)
        Me.Button74.Name = "Button74"
        Me.Button74.Size = New System.Drawing.Size(134, 34)
        Me.Button74.TabIndex = 13
        Me.Button74.Text = "Vehicle : Income && Expense"
        Me.Button74.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Button4)
        Me.GroupBox5.Controls.Add(Me.Button2)
        Me.GroupBox5.Controls.Add(Me.Button69)
        Me.GroupBox5.Controls.Add(Me.Button72)
        Me.GroupBox5.Controls.Add(Me.Button73)
        Me.GroupBox5.Controls.Add(Me.Button44)
        Me.GroupBox5.Controls.Add(Me.Button21)
        Me.GroupBox5.Controls.Add(Me.Button57)
        Me.GroupBox5.Controls.Add(Me.Button36)
        Me.GroupBox5.Controls.Add(Me.Button40)
        Me.GroupBox5.Location = New System.Drawing.Point(12, 552)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(1123, 98)
        Me.GroupBox5.TabIndex = 6
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Books, Statements && Others"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(8, 18)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(134, 34)
        Me.Button4.TabIndex = 0
        Me.Button4.Text = "Daily Sheet"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(147, 18)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(134, 34)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Stock Register"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button69
        '
        Me.Button69.Location = New System.Drawing.Point(286, 18)
        Me.Button69.Name = "Button69"
        Me.Button69.Size = New System.Drawing.Size(134, 34)
        Me.Button69.TabIndex = 2
        Me.Button69.Text = "Debit / Credit of All Parties"
        Me.Button69.UseVisualStyleBackColor = True
        '
        'Button72
        '
        Me.Button72.Location = New System.Drawing.Point(425, 18)
        Me.Button72.Name = "Button72"
        Me.Button72.Size = New System.Drawing.Size(134, 34)
        Me.Button72.TabIndex = 3
        Me.Button72.Text = "Receivables Statement"
        Me.Button72.UseVisualStyleBackColor = True
        '
        'Button73
        '
        Me.Button73.Location = New System.Drawing.Point(564, 18)
        Me.Button73.Name = "Button73"
        Me.Button73.Size = New System.Drawing.Size(134, 34)
        Me.Button73.TabIndex = 4
        Me.Button73.Text = "Payables Statement"
        Me.Button73.UseVisualStyleBackColor = True
        '
        'Button44
        '
        Me.Button44.Location = New System.Drawing.Point(703, 18)
        Me.Button44.Name = "Button44"
        Me.Button44.Size = New System.Drawing.Size(134, 34)
        Me.Button44.TabIndex = 5
        Me.Button44.Text = "Set Opening"
        Me.Button44.UseVisualStyleBackColor = True
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(842, 18)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(134, 34)
        Me.Button21.TabIndex = 6
        Me.Button21.Text = "Loan Entry"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Button57
        '
        Me.Button57.Location = New System.Drawing.Point(981, 18)
        Me.Button57.Name = "Button57"
        Me.Button57.Size = New System.Drawing.Size(134, 34)
        Me.Button57.TabIndex = 7
        Me.Button57.Text = "Store"
        Me.Button57.UseVisualStyleBackColor = True
        '
        'Button36
        '
        Me.Button36.Location = New System.Drawing.Point(8, 56)
        Me.Button36.Name = "Button36"
        Me.Button36.Size = New System.Drawing.Size(134, 34)
        Me.Button36.TabIndex = 8
        Me.Button36.Text = "Button36"
        Me.Button36.UseVisualStyleBackColor = True
        '
        'Button40
        '
        Me.Button40.Location = New System.Drawing.Point(147, 56)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(134, 34)
        Me.Button40.TabIndex = 9
        Me.Button40.Text = "Button40"
        Me.Button40.UseVisualStyleBackColor = True
        '
        'MainMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1147, 662)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.l1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "MainMenu"
        Me.Text = "Accounts"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents COMPANYToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VoucherToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaleJournalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PurchaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PaddyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RiceOthersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DOToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArrivalReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeliveryOrderHandleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StockToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MemoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdviceListEntryOrEditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BankBookToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdviseListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DayBookToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DailySheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CashToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BankToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UserHandleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SupportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataBackupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RefreshToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EXITToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents Button32 As System.Windows.Forms.Button
    Friend WithEvents Button33 As System.Windows.Forms.Button
    Friend WithEvents Button34 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents Button46 As System.Windows.Forms.Button
    Friend WithEvents Button48 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button49 As System.Windows.Forms.Button
    Friend WithEvents Button52 As System.Windows.Forms.Button
    Friend WithEvents Button54 As System.Windows.Forms.Button
    Friend WithEvents Button55 As System.Windows.Forms.Button
    Friend WithEvents Button61 As System.Windows.Forms.Button
    Friend WithEvents Button62 As System.Windows.Forms.Button
    Friend WithEvents Button63 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button59 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents Button29 As System.Windows.Forms.Button
    Friend WithEvents Button27 As System.Windows.Forms.Button
    Friend WithEvents Button28 As System.Windows.Forms.Button
    Friend WithEvents Button37 As System.Windows.Forms.Button
    Friend WithEvents Button38 As System.Windows.Forms.Button
    Friend WithEvents Button47 As System.Windows.Forms.Button
    Friend WithEvents Button65 As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Button31 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button67 As System.Windows.Forms.Button
    Friend WithEvents Button35 As System.Windows.Forms.Button
    Friend WithEvents Button43 As System.Windows.Forms.Button
    Friend WithEvents Button64 As System.Windows.Forms.Button
    Friend WithEvents Button66 As System.Windows.Forms.Button
    Friend WithEvents Button42 As System.Windows.Forms.Button
    Friend WithEvents Button58 As System.Windows.Forms.Button
    Friend WithEvents Button41 As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button45 As System.Windows.Forms.Button
    Friend WithEvents Button50 As System.Windows.Forms.Button
    Friend WithEvents Button56 As System.Windows.Forms.Button
    Friend WithEvents Button68 As System.Windows.Forms.Button
    Friend WithEvents Button51 As System.Windows.Forms.Button
    Friend WithEvents Button39 As System.Windows.Forms.Button
    Friend WithEvents Button53 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button44 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button57 As System.Windows.Forms.Button
    Friend WithEvents Button36 As System.Windows.Forms.Button
    Friend WithEvents Button40 As System.Windows.Forms.Button
End Class
