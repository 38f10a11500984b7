Partial Class StockRegNew
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pur_gb1 = New System.Windows.Forms.GroupBox
        Me.StockDateWise = New System.Windows.Forms.Button
        Me.comStoDate = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.StockSiteBased = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.StockItemBased = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.StockAll = New System.Windows.Forms.Button
        Me.dp = New System.Windows.Forms.DateTimePicker
        Me.Label9 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.dp2 = New System.Windows.Forms.DateTimePicker
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.dp1 = New System.Windows.Forms.DateTimePicker
        Me.ti = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.comSto = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.cnam = New System.Windows.Forms.ComboBox
        Me.recWise2nd = New System.Windows.Forms.Button
        Me.recWise = New System.Windows.Forms.Button
        Me.God = New System.Windows.Forms.ComboBox
        Me.uni1 = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.balSumm = New System.Windows.Forms.Button
        Me.balDetail = New System.Windows.Forms.Button
        Me.balALL = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.Button12 = New System.Windows.Forms.Button
        Me.pur_gb1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pur_gb1
        '
        Me.pur_gb1.BackColor = System.Drawing.Color.Gray
        Me.pur_gb1.Controls.Add(Me.StockDateWise)
        Me.pur_gb1.Controls.Add(Me.comStoDate)
        Me.pur_gb1.Controls.Add(Me.Panel1)
        Me.pur_gb1.ForeColor = System.Drawing.Color.White
        Me.pur_gb1.Location = New System.Drawing.Point(631, 365)
        Me.pur_gb1.Name = "pur_gb1"
        Me.pur_gb1.Size = New System.Drawing.Size(663, 251)
        Me.pur_gb1.TabIndex = 1446
        Me.pur_gb1.TabStop = False
        Me.pur_gb1.Visible = False
        '
        'StockDateWise
        '
        Me.StockDateWise.BackColor = System.Drawing.Color.Lime
        Me.StockDateWise.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StockDateWise.ForeColor = System.Drawing.Color.Black
        Me.StockDateWise.Location = New System.Drawing.Point(459, 19)
        Me.StockDateWise.Name = "StockDateWise"
        Me.StockDateWise.Size = New System.Drawing.Size(170, 61)
        Me.StockDateWise.TabIndex = 2387
        Me.StockDateWise.Text = "Create Stock Registerfor DateWise Stock"
        Me.StockDateWise.UseVisualStyleBackColor = False
        '
        'comStoDate
        '
        Me.comStoDate.BackColor = System.Drawing.Color.Yellow
        Me.comStoDate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comStoDate.ForeColor = System.Drawing.Color.Black
        Me.comStoDate.Location = New System.Drawing.Point(492, 117)
        Me.comStoDate.Margin = New System.Windows.Forms.Padding(4)
        Me.comStoDate.Name = "comStoDate"
        Me.comStoDate.Size = New System.Drawing.Size(170, 61)
        Me.comStoDate.TabIndex = 1779
        Me.comStoDate.Text = "Selected ITEM && SITE" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "DateWiseStock"
        Me.comStoDate.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel1.Controls.Add(Me.StockSiteBased)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.StockItemBased)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.StockAll)
        Me.Panel1.Location = New System.Drawing.Point(38, 31)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(447, 214)
        Me.Panel1.TabIndex = 2385
        '
        'StockSiteBased
        '
        Me.StockSiteBased.BackColor = System.Drawing.Color.Lime
        Me.StockSiteBased.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StockSiteBased.ForeColor = System.Drawing.Color.Black
        Me.StockSiteBased.Location = New System.Drawing.Point(135, 74)
        Me.StockSiteBased.Name = "StockSiteBased"
        Me.StockSiteBased.Size = New System.Drawing.Size(143, 49)
        Me.StockSiteBased.TabIndex = 2387
        Me.StockSiteBased.Text = "Selected  SITE" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Create Stock Register"
        Me.StockSiteBased.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Yellow
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(285, 74)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(141, 48)
        Me.Button3.TabIndex = 2386
        Me.Button3.Text = "Site Based" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Summary" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(periodic)"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'StockItemBased
        '
        Me.StockItemBased.BackColor = System.Drawing.Color.Lime
        Me.StockItemBased.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StockItemBased.ForeColor = System.Drawing.Color.Black
        Me.StockItemBased.Location = New System.Drawing.Point(135, 9)
        Me.StockItemBased.Name = "StockItemBased"
        Me.StockItemBased.Size = New System.Drawing.Size(143, 48)
        Me.StockItemBased.TabIndex = 2381
        Me.StockItemBased.Text = "Selected  ITEM" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Create Stock Register"
        Me.StockItemBased.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Yellow
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(285, 9)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(140, 48)
        Me.Button2.TabIndex = 1775
        Me.Button2.Text = "Item Based" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Summary" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(periodic)"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'StockAll
        '
        Me.StockAll.BackColor = System.Drawing.Color.Lime
        Me.StockAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StockAll.ForeColor = System.Drawing.Color.Black
        Me.StockAll.Location = New System.Drawing.Point(135, 138)
        Me.StockAll.Name = "StockAll"
        Me.StockAll.Size = New System.Drawing.Size(143, 47)
        Me.StockAll.TabIndex = 2384
        Me.StockAll.Text = " ALL ITEM && SITE" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Create Stock Register"
        Me.StockAll.UseVisualStyleBackColor = False
        '
        'dp
        '
        Me.dp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dp.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dp.Location = New System.Drawing.Point(685, 277)
        Me.dp.Name = "dp"
        Me.dp.Size = New System.Drawing.Size(96, 21)
        Me.dp.TabIndex = 2382
        Me.dp.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial Narrow", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(681, 252)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(104, 20)
        Me.Label9.TabIndex = 2383
        Me.Label9.Text = "Stock End Date"
        Me.Label9.Visible = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Gray
        Me.Panel3.Controls.Add(Me.dp2)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.dp1)
        Me.Panel3.Location = New System.Drawing.Point(839, 149)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(277, 67)
        Me.Panel3.TabIndex = 318
        Me.Panel3.Visible = False
        '
        'dp2
        '
        Me.dp2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dp2.Location = New System.Drawing.Point(153, 38)
        Me.dp2.Name = "dp2"
        Me.dp2.Size = New System.Drawing.Size(95, 20)
        Me.dp2.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(19, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(128, 13)
        Me.Label6.TabIndex = 77
        Me.Label6.Text = "Reporting Start Date:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(84, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 13)
        Me.Label8.TabIndex = 77
        Me.Label8.Text = "End Date:"
        '
        'dp1
        '
        Me.dp1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dp1.Location = New System.Drawing.Point(153, 10)
        Me.dp1.Name = "dp1"
        Me.dp1.Size = New System.Drawing.Size(95, 20)
        Me.dp1.TabIndex = 9
        '
        'ti
        '
        Me.ti.AutoSize = True
        Me.ti.Font = New System.Drawing.Font("Arial", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ti.ForeColor = System.Drawing.Color.Transparent
        Me.ti.Location = New System.Drawing.Point(86, 8)
        Me.ti.Name = "ti"
        Me.ti.Size = New System.Drawing.Size(266, 22)
        Me.ti.TabIndex = 1431
        Me.ti.Text = "Stock Register ( Store Item )"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(681, 318)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(104, 29)
        Me.Button1.TabIndex = 302
        Me.Button1.Text = "Refresh"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'comSto
        '
        Me.comSto.BackColor = System.Drawing.Color.Lime
        Me.comSto.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comSto.Location = New System.Drawing.Point(1087, 287)
        Me.comSto.Margin = New System.Windows.Forms.Padding(4)
        Me.comSto.Name = "comSto"
        Me.comSto.Size = New System.Drawing.Size(93, 56)
        Me.comSto.TabIndex = 1778
        Me.comSto.Text = "Stock of" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " the Paddy"
        Me.comSto.UseVisualStyleBackColor = False
        Me.comSto.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(23, 103)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 16)
        Me.Label5.TabIndex = 1776
        Me.Label5.Text = "Item Name"
        '
        'cnam
        '
        Me.cnam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cnam.FormatString = "N0"
        Me.cnam.FormattingEnabled = True
        Me.cnam.Location = New System.Drawing.Point(105, 98)
        Me.cnam.Name = "cnam"
        Me.cnam.Size = New System.Drawing.Size(298, 21)
        Me.cnam.TabIndex = 1777
        '
        'recWise2nd
        '
        Me.recWise2nd.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.recWise2nd.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.recWise2nd.Location = New System.Drawing.Point(948, 284)
        Me.recWise2nd.Margin = New System.Windows.Forms.Padding(4)
        Me.recWise2nd.Name = "recWise2nd"
        Me.recWise2nd.Size = New System.Drawing.Size(131, 63)
        Me.recWise2nd.TabIndex = 1773
        Me.recWise2nd.Text = "Receipt-wise Stock" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "with Paddy"
        Me.recWise2nd.UseVisualStyleBackColor = False
        Me.recWise2nd.Visible = False
        '
        'recWise
        '
        Me.recWise.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.recWise.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.recWise.Location = New System.Drawing.Point(809, 284)
        Me.recWise.Margin = New System.Windows.Forms.Padding(4)
        Me.recWise.Name = "recWise"
        Me.recWise.Size = New System.Drawing.Size(131, 63)
        Me.recWise.TabIndex = 327
        Me.recWise.Text = "Receipt-wise Stock " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "without Paddy"
        Me.recWise.UseVisualStyleBackColor = False
        Me.recWise.Visible = False
        '
        'God
        '
        Me.God.Enabled = False
        Me.God.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.God.ForeColor = System.Drawing.Color.Black
        Me.God.FormatString = "N0"
        Me.God.FormattingEnabled = True
        Me.God.Location = New System.Drawing.Point(471, 97)
        Me.God.Name = "God"
        Me.God.Size = New System.Drawing.Size(133, 21)
        Me.God.TabIndex = 3006
        Me.God.Text = "1"
        Me.God.Visible = False
        '
        'uni1
        '
        Me.uni1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uni1.FormatString = "N0"
        Me.uni1.FormattingEnabled = True
        Me.uni1.Location = New System.Drawing.Point(105, 142)
        Me.uni1.Name = "uni1"
        Me.uni1.Size = New System.Drawing.Size(103, 24)
        Me.uni1.Sorted = True
        Me.uni1.TabIndex = 6023
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(60, 145)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(39, 16)
        Me.Label11.TabIndex = 6022
        Me.Label11.Text = "Unit:"
        '
        'Panel2
        '
        Me.Panel2.AutoSize = True
        Me.Panel2.BackColor = System.Drawing.Color.Teal
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Button4)
        Me.Panel2.Controls.Add(Me.Button5)
        Me.Panel2.Controls.Add(Me.ti)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(740, 39)
        Me.Panel2.TabIndex = 6024
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(424, 4)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(90, 29)
        Me.Button4.TabIndex = 1433
        Me.Button4.Text = "Refresh"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(513, 4)
        Me.Button5.Margin = New System.Windows.Forms.Padding(4)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(90, 29)
        Me.Button5.TabIndex = 1432
        Me.Button5.Text = "Close"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(431, 102)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 16)
        Me.Label1.TabIndex = 6005
        Me.Label1.Text = "Site"
        Me.Label1.Visible = False
        '
        'balSumm
        '
        Me.balSumm.BackColor = System.Drawing.Color.Cyan
        Me.balSumm.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.balSumm.ForeColor = System.Drawing.Color.Black
        Me.balSumm.Location = New System.Drawing.Point(494, 503)
        Me.balSumm.Margin = New System.Windows.Forms.Padding(4)
        Me.balSumm.Name = "balSumm"
        Me.balSumm.Size = New System.Drawing.Size(120, 40)
        Me.balSumm.TabIndex = 6025
        Me.balSumm.Text = "Summary Balance"
        Me.balSumm.UseVisualStyleBackColor = False
        Me.balSumm.Visible = False
        '
        'balDetail
        '
        Me.balDetail.BackColor = System.Drawing.Color.Cyan
        Me.balDetail.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.balDetail.ForeColor = System.Drawing.Color.Black
        Me.balDetail.Location = New System.Drawing.Point(105, 330)
        Me.balDetail.Margin = New System.Windows.Forms.Padding(4)
        Me.balDetail.Name = "balDetail"
        Me.balDetail.Size = New System.Drawing.Size(225, 56)
        Me.balDetail.TabIndex = 6026
        Me.balDetail.Text = "Item Day-By-Day Transaction"
        Me.balDetail.UseVisualStyleBackColor = False
        '
        'balALL
        '
        Me.balALL.BackColor = System.Drawing.Color.Cyan
        Me.balALL.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.balALL.ForeColor = System.Drawing.Color.Black
        Me.balALL.Location = New System.Drawing.Point(262, 520)
        Me.balALL.Margin = New System.Windows.Forms.Padding(4)
        Me.balALL.Name = "balALL"
        Me.balALL.Size = New System.Drawing.Size(120, 74)
        Me.balALL.TabIndex = 6027
        Me.balALL.Text = "ALL" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Stock Report" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "with Amount"
        Me.balALL.UseVisualStyleBackColor = False
        Me.balALL.Visible = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Cyan
        Me.Button6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.ForeColor = System.Drawing.Color.Black
        Me.Button6.Location = New System.Drawing.Point(494, 551)
        Me.Button6.Margin = New System.Windows.Forms.Padding(4)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(120, 40)
        Me.Button6.TabIndex = 6028
        Me.Button6.Text = "Balance at Site"
        Me.Button6.UseVisualStyleBackColor = False
        Me.Button6.Visible = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Cyan
        Me.Button7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.ForeColor = System.Drawing.Color.Black
        Me.Button7.Location = New System.Drawing.Point(669, 142)
        Me.Button7.Margin = New System.Windows.Forms.Padding(4)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(129, 74)
        Me.Button7.TabIndex = 6029
        Me.Button7.Text = "ALL" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Stock Report" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "with Site" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Detail)"
        Me.Button7.UseVisualStyleBackColor = False
        Me.Button7.Visible = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.Cyan
        Me.Button8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.ForeColor = System.Drawing.Color.Black
        Me.Button8.Location = New System.Drawing.Point(262, 480)
        Me.Button8.Margin = New System.Windows.Forms.Padding(4)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(120, 38)
        Me.Button8.TabIndex = 6030
        Me.Button8.Text = "Site based" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "with Amount"
        Me.Button8.UseVisualStyleBackColor = False
        Me.Button8.Visible = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.ForeColor = System.Drawing.Color.Black
        Me.Button9.Location = New System.Drawing.Point(471, 134)
        Me.Button9.Margin = New System.Windows.Forms.Padding(4)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(133, 42)
        Me.Button9.TabIndex = 6031
        Me.Button9.Text = "Site based Stock"
        Me.Button9.UseVisualStyleBackColor = False
        Me.Button9.Visible = False
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.ForeColor = System.Drawing.Color.Black
        Me.Button10.Location = New System.Drawing.Point(105, 480)
        Me.Button10.Margin = New System.Windows.Forms.Padding(4)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(120, 74)
        Me.Button10.TabIndex = 6032
        Me.Button10.Text = "ALLItem Details"
        Me.Button10.UseVisualStyleBackColor = False
        Me.Button10.Visible = False
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.Cyan
        Me.Button11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.ForeColor = System.Drawing.Color.Black
        Me.Button11.Location = New System.Drawing.Point(105, 248)
        Me.Button11.Margin = New System.Windows.Forms.Padding(4)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(225, 56)
        Me.Button11.TabIndex = 6033
        Me.Button11.Text = "Item Summary with Site"
        Me.Button11.UseVisualStyleBackColor = False
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.Color.Cyan
        Me.Button12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button12.ForeColor = System.Drawing.Color.Black
        Me.Button12.Location = New System.Drawing.Point(105, 187)
        Me.Button12.Margin = New System.Windows.Forms.Padding(4)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(225, 38)
        Me.Button12.TabIndex = 6034
        Me.Button12.Text = "Stock Summary"
        Me.Button12.UseVisualStyleBackColor = False
        '
        'StockRegNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkGray
        Me.ClientSize = New System.Drawing.Size(740, 646)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.dp)
        Me.Controls.Add(Me.balALL)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.balDetail)
        Me.Controls.Add(Me.balSumm)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.uni1)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.comSto)
        Me.Controls.Add(Me.God)
        Me.Controls.Add(Me.pur_gb1)
        Me.Controls.Add(Me.recWise2nd)
        Me.Controls.Add(Me.recWise)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cnam)
        Me.Name = "StockRegNew"
        Me.Text = "Stock Register ( Store Item )"
        Me.pur_gb1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
