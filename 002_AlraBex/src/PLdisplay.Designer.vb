Partial Class PLdisplay
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.exp_excel = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.co = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.dp2 = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.dp1 = New System.Windows.Forms.DateTimePicker()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.eCloseSto = New System.Windows.Forms.TextBox()
        Me.eGroPro = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.LiabShow = New System.Windows.Forms.Button()
        Me.SalRemo = New System.Windows.Forms.Button()
        Me.SalAdd = New System.Windows.Forms.Button()
        Me.dg3 = New System.Windows.Forms.DataGridView()
        Me.salAmt = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.salAc = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.LoanShow = New System.Windows.Forms.Button()
        Me.CostRemo = New System.Windows.Forms.Button()
        Me.CostAdd = New System.Windows.Forms.Button()
        Me.dg2 = New System.Windows.Forms.DataGridView()
        Me.costAmt = New System.Windows.Forms.TextBox()
        Me.costAc = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ePur = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.eOpenSto = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.updat = New System.Windows.Forms.Button()
        Me.BalSheet = New System.Windows.Forms.Button()
        Me.weerepo = New System.Windows.Forms.Button()
        Me.ti = New System.Windows.Forms.Label()
        Me.dgSum = New System.Windows.Forms.Button()
        Me.remov = New System.Windows.Forms.Button()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.totD = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.lna = New System.Windows.Forms.TextBox()
        Me.co2 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.reset = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.DepoShow = New System.Windows.Forms.Button()
        Me.ExpRemo = New System.Windows.Forms.Button()
        Me.ExpAdd = New System.Windows.Forms.Button()
        Me.dg4 = New System.Windows.Forms.DataGridView()
        Me.expAmt = New System.Windows.Forms.TextBox()
        Me.expAc = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.fdInt = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.baniCh = New System.Windows.Forms.TextBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.BankShow = New System.Windows.Forms.Button()
        Me.BankRemo = New System.Windows.Forms.Button()
        Me.BankAdd = New System.Windows.Forms.Button()
        Me.dg5 = New System.Windows.Forms.DataGridView()
        Me.BankAmt = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.BankAc = New System.Windows.Forms.ComboBox()
        Me.SDAmt = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.CloseAmt = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.creNote = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.bagNote = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.dp22 = New System.Windows.Forms.DateTimePicker()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.dp11 = New System.Windows.Forms.DateTimePicker()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Button7 = New System.Windows.Forms.Button()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.dg3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.dg4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        CType(Me.dg5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'exp_excel
        '
        Me.exp_excel.BackColor = System.Drawing.Color.Yellow
        Me.exp_excel.ForeColor = System.Drawing.Color.Red
        Me.exp_excel.Location = New System.Drawing.Point(775, 315)
        Me.exp_excel.Margin = New System.Windows.Forms.Padding(4)
        Me.exp_excel.Name = "exp_excel"
        Me.exp_excel.Size = New System.Drawing.Size(101, 24)
        Me.exp_excel.TabIndex = 301
        Me.exp_excel.Text = "Export to Excel"
        Me.exp_excel.UseVisualStyleBackColor = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(707, 0)
        Me.Button9.Margin = New System.Windows.Forms.Padding(4)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(75, 29)
        Me.Button9.TabIndex = 299
        Me.Button9.Text = "Close"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'co
        '
        Me.co.AutoSize = True
        Me.co.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.co.ForeColor = System.Drawing.Color.Red
        Me.co.Location = New System.Drawing.Point(558, 324)
        Me.co.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.co.Name = "co"
        Me.co.Size = New System.Drawing.Size(39, 13)
        Me.co.TabIndex = 292
        Me.co.Text = "count"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(470, 324)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(80, 13)
        Me.Label40.TabIndex = 291
        Me.Label40.Text = "No. of Items:"
        '
        'dg1
        '
        Me.dg1.BackgroundColor = System.Drawing.Color.Silver
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Location = New System.Drawing.Point(12, 346)
        Me.dg1.Margin = New System.Windows.Forms.Padding(4)
        Me.dg1.Name = "dg1"
        Me.dg1.Size = New System.Drawing.Size(1215, 386)
        Me.dg1.TabIndex = 290
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(15, 8)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(148, 20)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Profit && Loss A/c "
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.BackColor = System.Drawing.Color.Cyan
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Button9)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1280, 36)
        Me.Panel1.TabIndex = 284
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(626, 0)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(73, 30)
        Me.Button1.TabIndex = 300
        Me.Button1.Text = "Refresh"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Gray
        Me.Panel3.Controls.Add(Me.dp2)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.dp1)
        Me.Panel3.Location = New System.Drawing.Point(260, 43)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(220, 66)
        Me.Panel3.TabIndex = 318
        '
        'dp2
        '
        Me.dp2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dp2.Location = New System.Drawing.Point(90, 37)
        Me.dp2.Name = "dp2"
        Me.dp2.Size = New System.Drawing.Size(95, 20)
        Me.dp2.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(16, 13)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 13)
        Me.Label6.TabIndex = 77
        Me.Label6.Text = "Start Date:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(16, 39)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 13)
        Me.Label8.TabIndex = 77
        Me.Label8.Text = "End Date:"
        '
        'dp1
        '
        Me.dp1.Enabled = False
        Me.dp1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dp1.Location = New System.Drawing.Point(90, 9)
        Me.dp1.Name = "dp1"
        Me.dp1.Size = New System.Drawing.Size(95, 20)
        Me.dp1.TabIndex = 9
        Me.dp1.Value = New Date(2025, 4, 1, 0, 0, 0, 0)
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label24)
        Me.Panel4.Controls.Add(Me.eCloseSto)
        Me.Panel4.Controls.Add(Me.eGroPro)
        Me.Panel4.Controls.Add(Me.Label23)
        Me.Panel4.Controls.Add(Me.Label9)
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Controls.Add(Me.Panel2)
        Me.Panel4.Controls.Add(Me.ePur)
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Controls.Add(Me.Label17)
        Me.Panel4.Controls.Add(Me.eOpenSto)
        Me.Panel4.Location = New System.Drawing.Point(12, 116)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(602, 189)
        Me.Panel4.TabIndex = 307
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Arial", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(300, 40)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(167, 18)
        Me.Label24.TabIndex = 1633
        Me.Label24.Text = "Closing Stock (Paddy) "
        '
        'eCloseSto
        '
        Me.eCloseSto.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.eCloseSto.Location = New System.Drawing.Point(475, 37)
        Me.eCloseSto.Name = "eCloseSto"
        Me.eCloseSto.Size = New System.Drawing.Size(99, 22)
        Me.eCloseSto.TabIndex = 1634
        Me.eCloseSto.Text = "0"
        '
        'eGroPro
        '
        Me.eGroPro.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.eGroPro.Location = New System.Drawing.Point(475, 71)
        Me.eGroPro.Name = "eGroPro"
        Me.eGroPro.Size = New System.Drawing.Size(99, 22)
        Me.eGroPro.TabIndex = 1632
        Me.eGroPro.Text = "0"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Arial", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(302, 71)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(102, 18)
        Me.Label23.TabIndex = 1631
        Me.Label23.Text = "Gross Profit :"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(12, 5)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(138, 22)
        Me.Label9.TabIndex = 1629
        Me.Label9.Text = "-: Expenses :-"
        Me.Label9.Visible = False
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Cyan
        Me.Panel5.Controls.Add(Me.LiabShow)
        Me.Panel5.Controls.Add(Me.SalRemo)
        Me.Panel5.Controls.Add(Me.SalAdd)
        Me.Panel5.Controls.Add(Me.dg3)
        Me.Panel5.Controls.Add(Me.salAmt)
        Me.Panel5.Controls.Add(Me.Label4)
        Me.Panel5.Controls.Add(Me.Label5)
        Me.Panel5.Controls.Add(Me.Label7)
        Me.Panel5.Controls.Add(Me.salAc)
        Me.Panel5.Location = New System.Drawing.Point(6, 150)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(595, 38)
        Me.Panel5.TabIndex = 1628
        Me.Panel5.Visible = False
        '
        'LiabShow
        '
        Me.LiabShow.BackColor = System.Drawing.Color.Yellow
        Me.LiabShow.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LiabShow.Location = New System.Drawing.Point(199, 99)
        Me.LiabShow.Name = "LiabShow"
        Me.LiabShow.Size = New System.Drawing.Size(75, 32)
        Me.LiabShow.TabIndex = 1627
        Me.LiabShow.Text = "Show"
        Me.LiabShow.UseVisualStyleBackColor = False
        '
        'SalRemo
        '
        Me.SalRemo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SalRemo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SalRemo.Location = New System.Drawing.Point(110, 99)
        Me.SalRemo.Name = "SalRemo"
        Me.SalRemo.Size = New System.Drawing.Size(75, 32)
        Me.SalRemo.TabIndex = 1626
        Me.SalRemo.Text = "Remove"
        Me.SalRemo.UseVisualStyleBackColor = False
        '
        'SalAdd
        '
        Me.SalAdd.BackColor = System.Drawing.Color.Lime
        Me.SalAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SalAdd.Location = New System.Drawing.Point(19, 99)
        Me.SalAdd.Name = "SalAdd"
        Me.SalAdd.Size = New System.Drawing.Size(75, 32)
        Me.SalAdd.TabIndex = 1625
        Me.SalAdd.Text = "Add"
        Me.SalAdd.UseVisualStyleBackColor = False
        '
        'dg3
        '
        Me.dg3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg3.Location = New System.Drawing.Point(323, 12)
        Me.dg3.Name = "dg3"
        Me.dg3.Size = New System.Drawing.Size(262, 20)
        Me.dg3.TabIndex = 1624
        '
        'salAmt
        '
        Me.salAmt.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.salAmt.Location = New System.Drawing.Point(124, 66)
        Me.salAmt.Name = "salAmt"
        Me.salAmt.Size = New System.Drawing.Size(120, 22)
        Me.salAmt.TabIndex = 1623
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(7, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 18)
        Me.Label4.TabIndex = 1618
        Me.Label4.Text = "Partner Salary ::"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(7, 42)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(102, 16)
        Me.Label5.TabIndex = 1621
        Me.Label5.Text = "Ledger Name :"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 69)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(110, 16)
        Me.Label7.TabIndex = 1622
        Me.Label7.Text = "Salary Amount :"
        '
        'salAc
        '
        Me.salAc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.salAc.FormatString = "N0"
        Me.salAc.FormattingEnabled = True
        Me.salAc.Location = New System.Drawing.Point(110, 39)
        Me.salAc.Name = "salAc"
        Me.salAc.Size = New System.Drawing.Size(198, 21)
        Me.salAc.TabIndex = 1620
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.LoanShow)
        Me.Panel2.Controls.Add(Me.CostRemo)
        Me.Panel2.Controls.Add(Me.CostAdd)
        Me.Panel2.Controls.Add(Me.dg2)
        Me.Panel2.Controls.Add(Me.costAmt)
        Me.Panel2.Controls.Add(Me.costAc)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Location = New System.Drawing.Point(6, 104)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(595, 37)
        Me.Panel2.TabIndex = 1626
        Me.Panel2.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(8, 72)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(114, 16)
        Me.Label18.TabIndex = 1630
        Me.Label18.Text = "Ledger Amount :"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(10, 43)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(102, 16)
        Me.Label13.TabIndex = 1628
        Me.Label13.Text = "Ledger Name :"
        '
        'LoanShow
        '
        Me.LoanShow.BackColor = System.Drawing.Color.Yellow
        Me.LoanShow.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoanShow.Location = New System.Drawing.Point(199, 100)
        Me.LoanShow.Name = "LoanShow"
        Me.LoanShow.Size = New System.Drawing.Size(75, 32)
        Me.LoanShow.TabIndex = 1627
        Me.LoanShow.Text = "Show"
        Me.LoanShow.UseVisualStyleBackColor = False
        '
        'CostRemo
        '
        Me.CostRemo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CostRemo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CostRemo.Location = New System.Drawing.Point(101, 100)
        Me.CostRemo.Name = "CostRemo"
        Me.CostRemo.Size = New System.Drawing.Size(75, 32)
        Me.CostRemo.TabIndex = 1626
        Me.CostRemo.Text = "Remove"
        Me.CostRemo.UseVisualStyleBackColor = False
        '
        'CostAdd
        '
        Me.CostAdd.BackColor = System.Drawing.Color.Lime
        Me.CostAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CostAdd.Location = New System.Drawing.Point(10, 100)
        Me.CostAdd.Name = "CostAdd"
        Me.CostAdd.Size = New System.Drawing.Size(75, 32)
        Me.CostAdd.TabIndex = 1625
        Me.CostAdd.Text = "Add"
        Me.CostAdd.UseVisualStyleBackColor = False
        '
        'dg2
        '
        Me.dg2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg2.Location = New System.Drawing.Point(323, 12)
        Me.dg2.Name = "dg2"
        Me.dg2.Size = New System.Drawing.Size(262, 21)
        Me.dg2.TabIndex = 1624
        '
        'costAmt
        '
        Me.costAmt.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.costAmt.Location = New System.Drawing.Point(127, 69)
        Me.costAmt.Name = "costAmt"
        Me.costAmt.Size = New System.Drawing.Size(117, 22)
        Me.costAmt.TabIndex = 1623
        '
        'costAc
        '
        Me.costAc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.costAc.FormatString = "N0"
        Me.costAc.FormattingEnabled = True
        Me.costAc.Location = New System.Drawing.Point(127, 40)
        Me.costAc.Name = "costAc"
        Me.costAc.Size = New System.Drawing.Size(171, 21)
        Me.costAc.TabIndex = 1620
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(9, 12)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(153, 18)
        Me.Label15.TabIndex = 1618
        Me.Label15.Text = "Cost of Production ::"
        '
        'ePur
        '
        Me.ePur.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ePur.Location = New System.Drawing.Point(182, 71)
        Me.ePur.Name = "ePur"
        Me.ePur.Size = New System.Drawing.Size(98, 22)
        Me.ePur.TabIndex = 1625
        Me.ePur.Text = "0"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(29, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 18)
        Me.Label2.TabIndex = 1624
        Me.Label2.Text = "Purchase :"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(27, 40)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(121, 18)
        Me.Label17.TabIndex = 1616
        Me.Label17.Text = "Opening Stock :"
        '
        'eOpenSto
        '
        Me.eOpenSto.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.eOpenSto.Location = New System.Drawing.Point(182, 37)
        Me.eOpenSto.Name = "eOpenSto"
        Me.eOpenSto.Size = New System.Drawing.Size(98, 22)
        Me.eOpenSto.TabIndex = 1617
        Me.eOpenSto.Text = "0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 18)
        Me.Label1.TabIndex = 1618
        Me.Label1.Text = "Expenses ::"
        '
        'updat
        '
        Me.updat.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.updat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updat.Location = New System.Drawing.Point(480, 76)
        Me.updat.Name = "updat"
        Me.updat.Size = New System.Drawing.Size(72, 52)
        Me.updat.TabIndex = 1630
        Me.updat.Text = "Ledger Update"
        Me.updat.UseVisualStyleBackColor = False
        Me.updat.Visible = False
        '
        'BalSheet
        '
        Me.BalSheet.BackColor = System.Drawing.Color.Yellow
        Me.BalSheet.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BalSheet.Location = New System.Drawing.Point(122, 358)
        Me.BalSheet.Margin = New System.Windows.Forms.Padding(4)
        Me.BalSheet.Name = "BalSheet"
        Me.BalSheet.Size = New System.Drawing.Size(92, 56)
        Me.BalSheet.TabIndex = 325
        Me.BalSheet.Text = "Save and Print PL A/c"
        Me.BalSheet.UseVisualStyleBackColor = False
        Me.BalSheet.Visible = False
        '
        'weerepo
        '
        Me.weerepo.BackColor = System.Drawing.Color.White
        Me.weerepo.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.weerepo.Location = New System.Drawing.Point(218, 360)
        Me.weerepo.Margin = New System.Windows.Forms.Padding(4)
        Me.weerepo.Name = "weerepo"
        Me.weerepo.Size = New System.Drawing.Size(61, 53)
        Me.weerepo.TabIndex = 324
        Me.weerepo.Text = "Print" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " PL A/c" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.weerepo.UseVisualStyleBackColor = False
        Me.weerepo.Visible = False
        '
        'ti
        '
        Me.ti.AutoSize = True
        Me.ti.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ti.Location = New System.Drawing.Point(22, 322)
        Me.ti.Name = "ti"
        Me.ti.Size = New System.Drawing.Size(25, 16)
        Me.ti.TabIndex = 1343
        Me.ti.Text = "PL"
        '
        'dgSum
        '
        Me.dgSum.BackColor = System.Drawing.Color.Yellow
        Me.dgSum.Location = New System.Drawing.Point(625, 315)
        Me.dgSum.Name = "dgSum"
        Me.dgSum.Size = New System.Drawing.Size(133, 24)
        Me.dgSum.TabIndex = 1381
        Me.dgSum.Text = "Sum of Selected Cell"
        Me.dgSum.UseVisualStyleBackColor = False
        '
        'remov
        '
        Me.remov.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.remov.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.remov.Location = New System.Drawing.Point(329, 76)
        Me.remov.Name = "remov"
        Me.remov.Size = New System.Drawing.Size(75, 51)
        Me.remov.TabIndex = 1382
        Me.remov.Text = "Remove  PL A/c" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.remov.UseVisualStyleBackColor = False
        Me.remov.Visible = False
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.Panel8)
        Me.Panel6.Controls.Add(Me.Label25)
        Me.Panel6.Controls.Add(Me.fdInt)
        Me.Panel6.Controls.Add(Me.Label10)
        Me.Panel6.Controls.Add(Me.Label22)
        Me.Panel6.Controls.Add(Me.baniCh)
        Me.Panel6.Controls.Add(Me.Panel7)
        Me.Panel6.Controls.Add(Me.SDAmt)
        Me.Panel6.Controls.Add(Me.Label20)
        Me.Panel6.Controls.Add(Me.Label21)
        Me.Panel6.Controls.Add(Me.CloseAmt)
        Me.Panel6.Location = New System.Drawing.Point(615, 116)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(660, 195)
        Me.Panel6.TabIndex = 1383
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel8.Controls.Add(Me.totD)
        Me.Panel8.Controls.Add(Me.Label26)
        Me.Panel8.Controls.Add(Me.lna)
        Me.Panel8.Controls.Add(Me.co2)
        Me.Panel8.Controls.Add(Me.Label59)
        Me.Panel8.Controls.Add(Me.reset)
        Me.Panel8.Controls.Add(Me.Label16)
        Me.Panel8.Controls.Add(Me.Label19)
        Me.Panel8.Controls.Add(Me.DepoShow)
        Me.Panel8.Controls.Add(Me.updat)
        Me.Panel8.Controls.Add(Me.remov)
        Me.Panel8.Controls.Add(Me.ExpRemo)
        Me.Panel8.Controls.Add(Me.ExpAdd)
        Me.Panel8.Controls.Add(Me.dg4)
        Me.Panel8.Controls.Add(Me.expAmt)
        Me.Panel8.Controls.Add(Me.Label1)
        Me.Panel8.Controls.Add(Me.expAc)
        Me.Panel8.Location = New System.Drawing.Point(4, 5)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(653, 186)
        Me.Panel8.TabIndex = 1626
        '
        'totD
        '
        Me.totD.AutoSize = True
        Me.totD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.totD.ForeColor = System.Drawing.Color.Black
        Me.totD.Location = New System.Drawing.Point(203, 8)
        Me.totD.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.totD.Name = "totD"
        Me.totD.Size = New System.Drawing.Size(15, 15)
        Me.totD.TabIndex = 1796
        Me.totD.Text = "0"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(9, 139)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(98, 15)
        Me.Label26.TabIndex = 1785
        Me.Label26.Text = "Head Ledger.:"
        '
        'lna
        '
        Me.lna.Location = New System.Drawing.Point(12, 157)
        Me.lna.Name = "lna"
        Me.lna.Size = New System.Drawing.Size(154, 20)
        Me.lna.TabIndex = 1784
        '
        'co2
        '
        Me.co2.AutoSize = True
        Me.co2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.co2.ForeColor = System.Drawing.Color.Red
        Me.co2.Location = New System.Drawing.Point(162, 8)
        Me.co2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.co2.Name = "co2"
        Me.co2.Size = New System.Drawing.Size(42, 15)
        Me.co2.TabIndex = 1631
        Me.co2.Text = "count"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(105, 9)
        Me.Label59.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(58, 13)
        Me.Label59.TabIndex = 1630
        Me.Label59.Text = "Records:"
        '
        'reset
        '
        Me.reset.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.reset.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.reset.Location = New System.Drawing.Point(410, 78)
        Me.reset.Name = "reset"
        Me.reset.Size = New System.Drawing.Size(65, 50)
        Me.reset.TabIndex = 1384
        Me.reset.Text = "Reset  PL A/c"
        Me.reset.UseVisualStyleBackColor = False
        Me.reset.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(7, 44)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(119, 16)
        Me.Label16.TabIndex = 1628
        Me.Label16.Text = "Expense Ledger :"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(9, 91)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(114, 16)
        Me.Label19.TabIndex = 1629
        Me.Label19.Text = "Ledger Amount :"
        '
        'DepoShow
        '
        Me.DepoShow.BackColor = System.Drawing.Color.Yellow
        Me.DepoShow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DepoShow.Location = New System.Drawing.Point(172, 123)
        Me.DepoShow.Name = "DepoShow"
        Me.DepoShow.Size = New System.Drawing.Size(57, 27)
        Me.DepoShow.TabIndex = 1627
        Me.DepoShow.Text = "Show"
        Me.DepoShow.UseVisualStyleBackColor = False
        '
        'ExpRemo
        '
        Me.ExpRemo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ExpRemo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExpRemo.Location = New System.Drawing.Point(172, 156)
        Me.ExpRemo.Name = "ExpRemo"
        Me.ExpRemo.Size = New System.Drawing.Size(57, 25)
        Me.ExpRemo.TabIndex = 1626
        Me.ExpRemo.Text = "Remove"
        Me.ExpRemo.UseVisualStyleBackColor = False
        '
        'ExpAdd
        '
        Me.ExpAdd.BackColor = System.Drawing.Color.Lime
        Me.ExpAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExpAdd.Location = New System.Drawing.Point(171, 90)
        Me.ExpAdd.Name = "ExpAdd"
        Me.ExpAdd.Size = New System.Drawing.Size(57, 27)
        Me.ExpAdd.TabIndex = 1625
        Me.ExpAdd.Text = "Add"
        Me.ExpAdd.UseVisualStyleBackColor = False
        '
        'dg4
        '
        Me.dg4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg4.Location = New System.Drawing.Point(233, 32)
        Me.dg4.Name = "dg4"
        Me.dg4.Size = New System.Drawing.Size(414, 136)
        Me.dg4.TabIndex = 1624
        '
        'expAmt
        '
        Me.expAmt.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.expAmt.Location = New System.Drawing.Point(12, 110)
        Me.expAmt.Name = "expAmt"
        Me.expAmt.Size = New System.Drawing.Size(129, 22)
        Me.expAmt.TabIndex = 1623
        '
        'expAc
        '
        Me.expAc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.expAc.FormatString = "N0"
        Me.expAc.FormattingEnabled = True
        Me.expAc.Location = New System.Drawing.Point(10, 63)
        Me.expAc.Name = "expAc"
        Me.expAc.Size = New System.Drawing.Size(189, 21)
        Me.expAc.TabIndex = 1620
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Arial", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(337, 74)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(109, 18)
        Me.Label25.TabIndex = 1632
        Me.Label25.Text = "F. D.  Interest :"
        '
        'fdInt
        '
        Me.fdInt.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fdInt.Location = New System.Drawing.Point(504, 73)
        Me.fdInt.Name = "fdInt"
        Me.fdInt.Size = New System.Drawing.Size(77, 22)
        Me.fdInt.TabIndex = 1633
        Me.fdInt.Text = "0"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(12, 7)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(125, 22)
        Me.Label10.TabIndex = 1629
        Me.Label10.Text = "-: Incomes :-"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Arial", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(337, 42)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(112, 18)
        Me.Label22.TabIndex = 1630
        Me.Label22.Text = "Bani Charges :"
        '
        'baniCh
        '
        Me.baniCh.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.baniCh.Location = New System.Drawing.Point(504, 41)
        Me.baniCh.Name = "baniCh"
        Me.baniCh.Size = New System.Drawing.Size(77, 22)
        Me.baniCh.TabIndex = 1631
        Me.baniCh.Text = "0"
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Cyan
        Me.Panel7.Controls.Add(Me.BankShow)
        Me.Panel7.Controls.Add(Me.BankRemo)
        Me.Panel7.Controls.Add(Me.BankAdd)
        Me.Panel7.Controls.Add(Me.dg5)
        Me.Panel7.Controls.Add(Me.BankAmt)
        Me.Panel7.Controls.Add(Me.Label11)
        Me.Panel7.Controls.Add(Me.Label12)
        Me.Panel7.Controls.Add(Me.Label14)
        Me.Panel7.Controls.Add(Me.BankAc)
        Me.Panel7.Location = New System.Drawing.Point(6, 138)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(653, 38)
        Me.Panel7.TabIndex = 1628
        Me.Panel7.Visible = False
        '
        'BankShow
        '
        Me.BankShow.BackColor = System.Drawing.Color.Yellow
        Me.BankShow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BankShow.Location = New System.Drawing.Point(172, 99)
        Me.BankShow.Name = "BankShow"
        Me.BankShow.Size = New System.Drawing.Size(75, 32)
        Me.BankShow.TabIndex = 1627
        Me.BankShow.Text = "Show"
        Me.BankShow.UseVisualStyleBackColor = False
        '
        'BankRemo
        '
        Me.BankRemo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.BankRemo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BankRemo.Location = New System.Drawing.Point(91, 99)
        Me.BankRemo.Name = "BankRemo"
        Me.BankRemo.Size = New System.Drawing.Size(75, 32)
        Me.BankRemo.TabIndex = 1626
        Me.BankRemo.Text = "Remove"
        Me.BankRemo.UseVisualStyleBackColor = False
        '
        'BankAdd
        '
        Me.BankAdd.BackColor = System.Drawing.Color.Lime
        Me.BankAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BankAdd.Location = New System.Drawing.Point(10, 99)
        Me.BankAdd.Name = "BankAdd"
        Me.BankAdd.Size = New System.Drawing.Size(75, 32)
        Me.BankAdd.TabIndex = 1625
        Me.BankAdd.Text = "Add"
        Me.BankAdd.UseVisualStyleBackColor = False
        '
        'dg5
        '
        Me.dg5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg5.Location = New System.Drawing.Point(320, 12)
        Me.dg5.Name = "dg5"
        Me.dg5.Size = New System.Drawing.Size(265, 119)
        Me.dg5.TabIndex = 1624
        '
        'BankAmt
        '
        Me.BankAmt.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BankAmt.Location = New System.Drawing.Point(111, 69)
        Me.BankAmt.Name = "BankAmt"
        Me.BankAmt.Size = New System.Drawing.Size(129, 22)
        Me.BankAmt.TabIndex = 1623
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(9, 12)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(240, 18)
        Me.Label11.TabIndex = 1618
        Me.Label11.Text = "Cash At Bank for Balance Sheet::"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(7, 42)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(97, 16)
        Me.Label12.TabIndex = 1621
        Me.Label12.Text = "Bank Ledger :"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(7, 71)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(65, 16)
        Me.Label14.TabIndex = 1622
        Me.Label14.Text = "Amount :"
        '
        'BankAc
        '
        Me.BankAc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BankAc.FormatString = "N0"
        Me.BankAc.FormattingEnabled = True
        Me.BankAc.Location = New System.Drawing.Point(109, 39)
        Me.BankAc.Name = "BankAc"
        Me.BankAc.Size = New System.Drawing.Size(205, 21)
        Me.BankAc.TabIndex = 1620
        '
        'SDAmt
        '
        Me.SDAmt.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SDAmt.Location = New System.Drawing.Point(237, 41)
        Me.SDAmt.Name = "SDAmt"
        Me.SDAmt.Size = New System.Drawing.Size(77, 22)
        Me.SDAmt.TabIndex = 1625
        Me.SDAmt.Text = "0"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Arial", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(25, 43)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(96, 18)
        Me.Label20.TabIndex = 1624
        Me.Label20.Text = "Sales (ALL) :"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Arial", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(24, 75)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(210, 18)
        Me.Label21.TabIndex = 1616
        Me.Label21.Text = "Closing Stock Except Paddy:"
        Me.Label21.Visible = False
        '
        'CloseAmt
        '
        Me.CloseAmt.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseAmt.Location = New System.Drawing.Point(237, 72)
        Me.CloseAmt.Name = "CloseAmt"
        Me.CloseAmt.Size = New System.Drawing.Size(77, 22)
        Me.CloseAmt.TabIndex = 1617
        Me.CloseAmt.Text = "0"
        Me.CloseAmt.Visible = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.White
        Me.Label27.Location = New System.Drawing.Point(17, 44)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(94, 30)
        Me.Label27.TabIndex = 1632
        Me.Label27.Text = "Excess Amt. kept" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in Paddy Party"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'creNote
        '
        Me.creNote.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.creNote.Location = New System.Drawing.Point(16, 82)
        Me.creNote.Name = "creNote"
        Me.creNote.Size = New System.Drawing.Size(95, 21)
        Me.creNote.TabIndex = 1631
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.White
        Me.Label28.Location = New System.Drawing.Point(126, 43)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(94, 30)
        Me.Label28.TabIndex = 1634
        Me.Label28.Text = "Excess Amt. kept" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " in Bag Party"
        '
        'bagNote
        '
        Me.bagNote.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bagNote.Location = New System.Drawing.Point(129, 82)
        Me.bagNote.Name = "bagNote"
        Me.bagNote.Size = New System.Drawing.Size(91, 21)
        Me.bagNote.TabIndex = 1633
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Yellow
        Me.Button2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(505, 50)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(92, 56)
        Me.Button2.TabIndex = 1635
        Me.Button2.Text = "Save and Print PL A/c"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Cyan
        Me.Button3.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(797, 49)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(87, 56)
        Me.Button3.TabIndex = 1636
        Me.Button3.Text = "One-Page Summary" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Cash && Bank"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Cyan
        Me.Button4.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(1048, 48)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(92, 56)
        Me.Button4.TabIndex = 1637
        Me.Button4.Text = "Ledger Based" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Cash && Bank"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Cyan
        Me.Button5.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(893, 49)
        Me.Button5.Margin = New System.Windows.Forms.Padding(4)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(70, 56)
        Me.Button5.TabIndex = 1638
        Me.Button5.Text = "One-Page Summary" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Cash"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Cyan
        Me.Button6.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(972, 48)
        Me.Button6.Margin = New System.Windows.Forms.Padding(4)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(68, 56)
        Me.Button6.TabIndex = 1639
        Me.Button6.Text = "One-Page Summary" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Bank"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'dp22
        '
        Me.dp22.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dp22.Location = New System.Drawing.Point(698, 81)
        Me.dp22.Name = "dp22"
        Me.dp22.Size = New System.Drawing.Size(85, 20)
        Me.dp22.TabIndex = 1641
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Transparent
        Me.Label29.Location = New System.Drawing.Point(629, 59)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(69, 13)
        Me.Label29.TabIndex = 1642
        Me.Label29.Text = "Start Date:"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Transparent
        Me.Label30.Location = New System.Drawing.Point(634, 83)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(64, 13)
        Me.Label30.TabIndex = 1643
        Me.Label30.Text = "End Date:"
        '
        'dp11
        '
        Me.dp11.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dp11.Location = New System.Drawing.Point(698, 55)
        Me.dp11.Name = "dp11"
        Me.dp11.Size = New System.Drawing.Size(85, 20)
        Me.dp11.TabIndex = 1640
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.White
        Me.Panel9.Location = New System.Drawing.Point(604, 38)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(10, 76)
        Me.Panel9.TabIndex = 1644
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Cyan
        Me.Button7.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(1148, 48)
        Me.Button7.Margin = New System.Windows.Forms.Padding(4)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(92, 56)
        Me.Button7.TabIndex = 1645
        Me.Button7.Text = "Ledger Based" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Cash"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'PLdisplay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1280, 745)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.dp22)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.dp11)
        Me.Controls.Add(Me.BalSheet)
        Me.Controls.Add(Me.weerepo)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.bagNote)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.creNote)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.dgSum)
        Me.Controls.Add(Me.ti)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.exp_excel)
        Me.Controls.Add(Me.co)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.dg1)
        Me.Controls.Add(Me.Panel1)
        Me.MaximizeBox = False
        Me.Name = "PLdisplay"
        Me.Text = "Profit && Loss A/c"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.dg3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.dg4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.dg5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
