Partial Class PurchaseCMR
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.creaSunCr = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.rAdd = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.upMemo = New System.Windows.Forms.Button()
        Me.downMemo = New System.Windows.Forms.Button()
        Me.cnew = New System.Windows.Forms.Button()
        Me.rBuy = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.rNo = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.totQ = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.bsave_1 = New System.Windows.Forms.Button()
        Me.delete_item = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.camt = New System.Windows.Forms.TextBox()
        Me.crat = New System.Windows.Forms.TextBox()
        Me.lessQt = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cqt = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ckg = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbag = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cNam = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.lna = New System.Windows.Forms.ComboBox()
        Me.fadd = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.fna = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.printPur = New System.Windows.Forms.Button()
        Me.dele = New System.Windows.Forms.Button()
        Me.finalS = New System.Windows.Forms.Button()
        Me.gamt = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.updat = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tno = New System.Windows.Forms.ComboBox()
        Me.rrem = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.new_inv = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.totPeri = New System.Windows.Forms.Button()
        Me.dp2 = New System.Windows.Forms.DateTimePicker()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.dp1 = New System.Windows.Forms.DateTimePicker()
        Me.totSeller = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.vno = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.saveMaster = New System.Windows.Forms.Button()
        Me.rd3 = New System.Windows.Forms.RadioButton()
        Me.rd1 = New System.Windows.Forms.RadioButton()
        Me.rd2 = New System.Windows.Forms.RadioButton()
        Me.lnagrp = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.PanelBnk = New System.Windows.Forms.Panel()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.trd2 = New System.Windows.Forms.RadioButton()
        Me.idno = New System.Windows.Forms.ComboBox()
        Me.trd1 = New System.Windows.Forms.RadioButton()
        Me.toAcno = New System.Windows.Forms.ComboBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.toBan = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.toBal = New System.Windows.Forms.TextBox()
        Me.dche = New System.Windows.Forms.TextBox()
        Me.chDat = New System.Windows.Forms.DateTimePicker()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.co = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.totalQ = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.totalB = New System.Windows.Forms.TextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.rN = New System.Windows.Forms.RadioButton()
        Me.rB = New System.Windows.Forms.RadioButton()
        Me.dgSum = New System.Windows.Forms.Button()
        Me.exp_excel = New System.Windows.Forms.Button()
        Me.rdat = New System.Windows.Forms.DateTimePicker()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.PanelBnk.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'creaSunCr
        '
        Me.creaSunCr.BackColor = System.Drawing.Color.Cyan
        Me.creaSunCr.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.creaSunCr.Location = New System.Drawing.Point(269, 89)
        Me.creaSunCr.Name = "creaSunCr"
        Me.creaSunCr.Size = New System.Drawing.Size(96, 26)
        Me.creaSunCr.TabIndex = 2360
        Me.creaSunCr.Text = "Create Ledger"
        Me.creaSunCr.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(592, 460)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(140, 26)
        Me.Button2.TabIndex = 2354
        Me.Button2.Text = "Show All Receipt"
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button2.Visible = False
        '
        'rAdd
        '
        Me.rAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rAdd.Location = New System.Drawing.Point(99, 120)
        Me.rAdd.Multiline = True
        Me.rAdd.Name = "rAdd"
        Me.rAdd.Size = New System.Drawing.Size(266, 19)
        Me.rAdd.TabIndex = 2998
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 123)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 16)
        Me.Label1.TabIndex = 2357
        Me.Label1.Text = "Address :"
        '
        'upMemo
        '
        Me.upMemo.Location = New System.Drawing.Point(220, 35)
        Me.upMemo.Name = "upMemo"
        Me.upMemo.Size = New System.Drawing.Size(21, 23)
        Me.upMemo.TabIndex = 2356
        Me.upMemo.Text = ">"
        Me.upMemo.UseVisualStyleBackColor = True
        '
        'downMemo
        '
        Me.downMemo.Location = New System.Drawing.Point(193, 35)
        Me.downMemo.Name = "downMemo"
        Me.downMemo.Size = New System.Drawing.Size(21, 23)
        Me.downMemo.TabIndex = 2355
        Me.downMemo.Text = "<"
        Me.downMemo.UseVisualStyleBackColor = True
        '
        'cnew
        '
        Me.cnew.BackColor = System.Drawing.Color.Cyan
        Me.cnew.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cnew.Location = New System.Drawing.Point(269, 35)
        Me.cnew.Name = "cnew"
        Me.cnew.Size = New System.Drawing.Size(95, 28)
        Me.cnew.TabIndex = 2361
        Me.cnew.Text = "New Receipt"
        Me.cnew.UseVisualStyleBackColor = False
        '
        'rBuy
        '
        Me.rBuy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rBuy.FormatString = "N0"
        Me.rBuy.FormattingEnabled = True
        Me.rBuy.Location = New System.Drawing.Point(99, 93)
        Me.rBuy.Name = "rBuy"
        Me.rBuy.Size = New System.Drawing.Size(166, 21)
        Me.rBuy.Sorted = True
        Me.rBuy.TabIndex = 2997
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(14, 65)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(93, 16)
        Me.Label21.TabIndex = 2347
        Me.Label21.Text = "Receipt Date:"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(9, 94)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(92, 20)
        Me.Label38.TabIndex = 2351
        Me.Label38.Text = "Seller Name :"
        '
        'rNo
        '
        Me.rNo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rNo.FormatString = "N0"
        Me.rNo.FormattingEnabled = True
        Me.rNo.Location = New System.Drawing.Point(114, 35)
        Me.rNo.Name = "rNo"
        Me.rNo.Size = New System.Drawing.Size(61, 24)
        Me.rNo.TabIndex = 2348
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(14, 38)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(81, 16)
        Me.Label20.TabIndex = 2346
        Me.Label20.Text = "Receipt No:"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Label27)
        Me.Panel1.Controls.Add(Me.totQ)
        Me.Panel1.Controls.Add(Me.Label28)
        Me.Panel1.Controls.Add(Me.bsave_1)
        Me.Panel1.Controls.Add(Me.delete_item)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.camt)
        Me.Panel1.Controls.Add(Me.crat)
        Me.Panel1.Controls.Add(Me.lessQt)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.cqt)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.ckg)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.cbag)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.cNam)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Location = New System.Drawing.Point(13, 147)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1142, 71)
        Me.Panel1.TabIndex = 2362
        Me.Panel1.Visible = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(1053, 14)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(83, 43)
        Me.Button4.TabIndex = 5009
        Me.Button4.Text = "Update Qty && Amount"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(557, 15)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(106, 16)
        Me.Label27.TabIndex = 5017
        Me.Label27.Text = "Total Qty in Qtl."
        '
        'totQ
        '
        Me.totQ.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.totQ.Location = New System.Drawing.Point(570, 35)
        Me.totQ.Name = "totQ"
        Me.totQ.Size = New System.Drawing.Size(78, 22)
        Me.totQ.TabIndex = 1004
        Me.totQ.Text = "0"
        Me.totQ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(412, 16)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(64, 16)
        Me.Label28.TabIndex = 5009
        Me.Label28.Text = "Less Qty."
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'bsave_1
        '
        Me.bsave_1.BackColor = System.Drawing.Color.Yellow
        Me.bsave_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bsave_1.Location = New System.Drawing.Point(898, 12)
        Me.bsave_1.Name = "bsave_1"
        Me.bsave_1.Size = New System.Drawing.Size(78, 47)
        Me.bsave_1.TabIndex = 1006
        Me.bsave_1.Text = "Save Item"
        Me.bsave_1.UseVisualStyleBackColor = False
        '
        'delete_item
        '
        Me.delete_item.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.delete_item.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.delete_item.Location = New System.Drawing.Point(982, 14)
        Me.delete_item.Name = "delete_item"
        Me.delete_item.Size = New System.Drawing.Size(65, 43)
        Me.delete_item.TabIndex = 2376
        Me.delete_item.Text = " Delete Item"
        Me.delete_item.UseVisualStyleBackColor = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(671, 7)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(65, 16)
        Me.Label16.TabIndex = 2360
        Me.Label16.Text = "Amount :"
        '
        'camt
        '
        Me.camt.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.camt.Font = New System.Drawing.Font("Arial Black", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.camt.Location = New System.Drawing.Point(670, 30)
        Me.camt.Name = "camt"
        Me.camt.Size = New System.Drawing.Size(122, 29)
        Me.camt.TabIndex = 1005
        Me.camt.Text = "0"
        Me.camt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'crat
        '
        Me.crat.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.crat.Location = New System.Drawing.Point(482, 35)
        Me.crat.Name = "crat"
        Me.crat.Size = New System.Drawing.Size(70, 22)
        Me.crat.TabIndex = 1003
        Me.crat.Text = "1550"
        Me.crat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lessQt
        '
        Me.lessQt.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lessQt.Location = New System.Drawing.Point(411, 35)
        Me.lessQt.Name = "lessQt"
        Me.lessQt.Size = New System.Drawing.Size(62, 22)
        Me.lessQt.TabIndex = 1002
        Me.lessQt.Text = "0"
        Me.lessQt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(481, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(71, 16)
        Me.Label8.TabIndex = 2358
        Me.Label8.Text = "Rate / Qtl."
        '
        'cqt
        '
        Me.cqt.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cqt.Location = New System.Drawing.Point(328, 36)
        Me.cqt.Name = "cqt"
        Me.cqt.Size = New System.Drawing.Size(72, 22)
        Me.cqt.TabIndex = 1001
        Me.cqt.Text = "0"
        Me.cqt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(329, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 16)
        Me.Label3.TabIndex = 2356
        Me.Label3.Text = "Qty in Qtl."
        '
        'ckg
        '
        Me.ckg.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckg.Location = New System.Drawing.Point(244, 35)
        Me.ckg.Name = "ckg"
        Me.ckg.Size = New System.Drawing.Size(71, 22)
        Me.ckg.TabIndex = 3002
        Me.ckg.Text = "60"
        Me.ckg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ckg.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(241, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 16)
        Me.Label2.TabIndex = 2354
        Me.Label2.Text = "Kg. per Bag"
        Me.Label2.Visible = False
        '
        'cbag
        '
        Me.cbag.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbag.Location = New System.Drawing.Point(180, 35)
        Me.cbag.Name = "cbag"
        Me.cbag.Size = New System.Drawing.Size(54, 22)
        Me.cbag.TabIndex = 3001
        Me.cbag.Text = "1"
        Me.cbag.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cbag.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(189, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 16)
        Me.Label5.TabIndex = 2352
        Me.Label5.Text = "Bags"
        Me.Label5.Visible = False
        '
        'cNam
        '
        Me.cNam.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cNam.FormatString = "N0"
        Me.cNam.FormattingEnabled = True
        Me.cNam.Location = New System.Drawing.Point(8, 35)
        Me.cNam.Name = "cNam"
        Me.cNam.Size = New System.Drawing.Size(164, 23)
        Me.cNam.TabIndex = 3000
        Me.cNam.Text = "CMRPADDY"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(19, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(129, 16)
        Me.Label7.TabIndex = 2349
        Me.Label7.Text = "Commodity Name :"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(8, 34)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(139, 15)
        Me.Label32.TabIndex = 3016
        Me.Label32.Text = "To  Ledgers / Agent :"
        '
        'lna
        '
        Me.lna.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lna.FormatString = "N0"
        Me.lna.FormattingEnabled = True
        Me.lna.Location = New System.Drawing.Point(11, 56)
        Me.lna.Name = "lna"
        Me.lna.Size = New System.Drawing.Size(228, 21)
        Me.lna.TabIndex = 3017
        '
        'fadd
        '
        Me.fadd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fadd.Location = New System.Drawing.Point(393, 95)
        Me.fadd.Multiline = True
        Me.fadd.Name = "fadd"
        Me.fadd.Size = New System.Drawing.Size(209, 19)
        Me.fadd.TabIndex = 3029
        Me.fadd.Text = "NA"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(390, 76)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(116, 16)
        Me.Label6.TabIndex = 3028
        Me.Label6.Text = "Farmer Address :"
        '
        'fna
        '
        Me.fna.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fna.FormatString = "N0"
        Me.fna.FormattingEnabled = True
        Me.fna.Location = New System.Drawing.Point(393, 51)
        Me.fna.Name = "fna"
        Me.fna.Size = New System.Drawing.Size(209, 21)
        Me.fna.TabIndex = 3027
        Me.fna.Text = "NA"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(389, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 20)
        Me.Label4.TabIndex = 3026
        Me.Label4.Text = "Farmer Name :"
        '
        'printPur
        '
        Me.printPur.BackColor = System.Drawing.Color.Cyan
        Me.printPur.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.printPur.Location = New System.Drawing.Point(5, 189)
        Me.printPur.Name = "printPur"
        Me.printPur.Size = New System.Drawing.Size(142, 45)
        Me.printPur.TabIndex = 3000
        Me.printPur.Text = "Print"
        Me.printPur.UseVisualStyleBackColor = False
        Me.printPur.Visible = False
        '
        'dele
        '
        Me.dele.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dele.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dele.Location = New System.Drawing.Point(1078, 94)
        Me.dele.Name = "dele"
        Me.dele.Size = New System.Drawing.Size(70, 45)
        Me.dele.TabIndex = 5002
        Me.dele.Text = "Delete Receipt"
        Me.dele.UseVisualStyleBackColor = False
        '
        'finalS
        '
        Me.finalS.BackColor = System.Drawing.Color.Yellow
        Me.finalS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.finalS.Location = New System.Drawing.Point(1071, 244)
        Me.finalS.Name = "finalS"
        Me.finalS.Size = New System.Drawing.Size(78, 43)
        Me.finalS.TabIndex = 2367
        Me.finalS.Text = "Finalize " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Purchase"
        Me.finalS.UseVisualStyleBackColor = False
        Me.finalS.Visible = False
        '
        'gamt
        '
        Me.gamt.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.gamt.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gamt.Location = New System.Drawing.Point(921, 676)
        Me.gamt.Name = "gamt"
        Me.gamt.Size = New System.Drawing.Size(124, 25)
        Me.gamt.TabIndex = 2366
        Me.gamt.Text = "0"
        Me.gamt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(918, 652)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(139, 16)
        Me.Label15.TabIndex = 2364
        Me.Label15.Text = "Grant Total Amount :"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'updat
        '
        Me.updat.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.updat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updat.Location = New System.Drawing.Point(1006, 94)
        Me.updat.Name = "updat"
        Me.updat.Size = New System.Drawing.Size(66, 45)
        Me.updat.TabIndex = 3011
        Me.updat.Text = "Update Receipt"
        Me.updat.UseVisualStyleBackColor = False
        Me.updat.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(894, 39)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(69, 15)
        Me.Label10.TabIndex = 2377
        Me.Label10.Text = "Vehicle No."
        '
        'tno
        '
        Me.tno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tno.FormatString = "N0"
        Me.tno.FormattingEnabled = True
        Me.tno.Location = New System.Drawing.Point(892, 58)
        Me.tno.Name = "tno"
        Me.tno.Size = New System.Drawing.Size(108, 23)
        Me.tno.TabIndex = 2999
        '
        'rrem
        '
        Me.rrem.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rrem.Location = New System.Drawing.Point(1006, 51)
        Me.rrem.Multiline = True
        Me.rrem.Name = "rrem"
        Me.rrem.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.rrem.Size = New System.Drawing.Size(134, 30)
        Me.rrem.TabIndex = 2379
        Me.rrem.Visible = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(1006, 32)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(69, 16)
        Me.Label33.TabIndex = 2378
        Me.Label33.Text = "Remark : "
        Me.Label33.Visible = False
        '
        'new_inv
        '
        Me.new_inv.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.new_inv.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.new_inv.Location = New System.Drawing.Point(543, 1)
        Me.new_inv.Name = "new_inv"
        Me.new_inv.Size = New System.Drawing.Size(117, 23)
        Me.new_inv.TabIndex = 2380
        Me.new_inv.Text = "Refresh"
        Me.new_inv.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Gray
        Me.Panel3.Controls.Add(Me.Button6)
        Me.Panel3.Controls.Add(Me.totPeri)
        Me.Panel3.Controls.Add(Me.dp2)
        Me.Panel3.Controls.Add(Me.Label17)
        Me.Panel3.Controls.Add(Me.Label18)
        Me.Panel3.Controls.Add(Me.dp1)
        Me.Panel3.Controls.Add(Me.printPur)
        Me.Panel3.Location = New System.Drawing.Point(911, 244)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(154, 248)
        Me.Panel3.TabIndex = 2382
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(995, 504)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(143, 42)
        Me.Button1.TabIndex = 434
        Me.Button1.Text = "Selected Seller in the Period"
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Visible = False
        '
        'totPeri
        '
        Me.totPeri.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.totPeri.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.totPeri.Location = New System.Drawing.Point(5, 75)
        Me.totPeri.Name = "totPeri"
        Me.totPeri.Size = New System.Drawing.Size(143, 42)
        Me.totPeri.TabIndex = 433
        Me.totPeri.Text = "ALL Seller in the Period"
        Me.totPeri.UseVisualStyleBackColor = False
        '
        'dp2
        '
        Me.dp2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dp2.Location = New System.Drawing.Point(74, 48)
        Me.dp2.Name = "dp2"
        Me.dp2.Size = New System.Drawing.Size(75, 20)
        Me.dp2.TabIndex = 10
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(0, 26)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(69, 13)
        Me.Label17.TabIndex = 77
        Me.Label17.Text = "Start Date:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(5, 50)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(64, 13)
        Me.Label18.TabIndex = 77
        Me.Label18.Text = "End Date:"
        '
        'dp1
        '
        Me.dp1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dp1.Location = New System.Drawing.Point(74, 22)
        Me.dp1.Name = "dp1"
        Me.dp1.Size = New System.Drawing.Size(75, 20)
        Me.dp1.TabIndex = 9
        '
        'totSeller
        '
        Me.totSeller.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.totSeller.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.totSeller.Location = New System.Drawing.Point(590, 416)
        Me.totSeller.Name = "totSeller"
        Me.totSeller.Size = New System.Drawing.Size(143, 38)
        Me.totSeller.TabIndex = 431
        Me.totSeller.Text = "Details Purchase from the seller"
        Me.totSeller.UseVisualStyleBackColor = False
        Me.totSeller.Visible = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Lime
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(441, 415)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(133, 32)
        Me.Button3.TabIndex = 2383
        Me.Button3.Text = "New Commo."
        Me.Button3.UseVisualStyleBackColor = False
        Me.Button3.Visible = False
        '
        'vno
        '
        Me.vno.Enabled = False
        Me.vno.FormattingEnabled = True
        Me.vno.Location = New System.Drawing.Point(521, 118)
        Me.vno.Name = "vno"
        Me.vno.Size = New System.Drawing.Size(81, 21)
        Me.vno.TabIndex = 3000
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(430, 121)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(85, 16)
        Me.Label9.TabIndex = 3001
        Me.Label9.Text = "Voucher No."
        '
        'saveMaster
        '
        Me.saveMaster.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.saveMaster.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.saveMaster.Location = New System.Drawing.Point(892, 94)
        Me.saveMaster.Name = "saveMaster"
        Me.saveMaster.Size = New System.Drawing.Size(108, 47)
        Me.saveMaster.TabIndex = 3012
        Me.saveMaster.Text = "Save Receipt"
        Me.saveMaster.UseVisualStyleBackColor = False
        '
        'rd3
        '
        Me.rd3.AutoSize = True
        Me.rd3.Checked = True
        Me.rd3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rd3.Location = New System.Drawing.Point(349, 437)
        Me.rd3.Name = "rd3"
        Me.rd3.Size = New System.Drawing.Size(71, 22)
        Me.rd3.TabIndex = 3014
        Me.rd3.TabStop = True
        Me.rd3.Text = "Credit"
        Me.rd3.UseVisualStyleBackColor = True
        Me.rd3.Visible = False
        '
        'rd1
        '
        Me.rd1.AutoSize = True
        Me.rd1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rd1.Location = New System.Drawing.Point(349, 465)
        Me.rd1.Name = "rd1"
        Me.rd1.Size = New System.Drawing.Size(65, 22)
        Me.rd1.TabIndex = 3013
        Me.rd1.Text = "Cash"
        Me.rd1.UseVisualStyleBackColor = True
        Me.rd1.Visible = False
        '
        'rd2
        '
        Me.rd2.AutoSize = True
        Me.rd2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rd2.Location = New System.Drawing.Point(350, 493)
        Me.rd2.Name = "rd2"
        Me.rd2.Size = New System.Drawing.Size(88, 40)
        Me.rd2.TabIndex = 3015
        Me.rd2.Text = "Cheque " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "/ RTGS"
        Me.rd2.UseVisualStyleBackColor = True
        Me.rd2.Visible = False
        '
        'lnagrp
        '
        Me.lnagrp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnagrp.FormatString = "N0"
        Me.lnagrp.FormattingEnabled = True
        Me.lnagrp.Location = New System.Drawing.Point(193, 402)
        Me.lnagrp.Name = "lnagrp"
        Me.lnagrp.Size = New System.Drawing.Size(117, 23)
        Me.lnagrp.TabIndex = 3019
        Me.lnagrp.Text = "Cash & Bank Balances"
        Me.lnagrp.Visible = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(190, 378)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(103, 15)
        Me.Label31.TabIndex = 3018
        Me.Label31.Text = "Ledger Group :"
        Me.Label31.Visible = False
        '
        'PanelBnk
        '
        Me.PanelBnk.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanelBnk.Controls.Add(Me.Label43)
        Me.PanelBnk.Controls.Add(Me.Label34)
        Me.PanelBnk.Controls.Add(Me.trd2)
        Me.PanelBnk.Controls.Add(Me.idno)
        Me.PanelBnk.Controls.Add(Me.trd1)
        Me.PanelBnk.Controls.Add(Me.toAcno)
        Me.PanelBnk.Controls.Add(Me.Label35)
        Me.PanelBnk.Controls.Add(Me.toBan)
        Me.PanelBnk.Controls.Add(Me.Label36)
        Me.PanelBnk.Controls.Add(Me.Label37)
        Me.PanelBnk.Controls.Add(Me.Label39)
        Me.PanelBnk.Controls.Add(Me.Label40)
        Me.PanelBnk.Controls.Add(Me.toBal)
        Me.PanelBnk.Controls.Add(Me.dche)
        Me.PanelBnk.Controls.Add(Me.chDat)
        Me.PanelBnk.Location = New System.Drawing.Point(328, 273)
        Me.PanelBnk.Name = "PanelBnk"
        Me.PanelBnk.Size = New System.Drawing.Size(407, 116)
        Me.PanelBnk.TabIndex = 3021
        Me.PanelBnk.Visible = False
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(321, 63)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(82, 16)
        Me.Label43.TabIndex = 1803
        Me.Label43.Text = "Ledger No.:"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(136, 64)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(42, 16)
        Me.Label34.TabIndex = 1465
        Me.Label34.Text = "Type:"
        '
        'trd2
        '
        Me.trd2.AutoSize = True
        Me.trd2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.trd2.Location = New System.Drawing.Point(238, 63)
        Me.trd2.Name = "trd2"
        Me.trd2.Size = New System.Drawing.Size(51, 20)
        Me.trd2.TabIndex = 1464
        Me.trd2.TabStop = True
        Me.trd2.Text = "C/A"
        Me.trd2.UseVisualStyleBackColor = True
        '
        'idno
        '
        Me.idno.Enabled = False
        Me.idno.FormattingEnabled = True
        Me.idno.Location = New System.Drawing.Point(324, 85)
        Me.idno.Name = "idno"
        Me.idno.Size = New System.Drawing.Size(66, 21)
        Me.idno.TabIndex = 1528
        '
        'trd1
        '
        Me.trd1.AutoSize = True
        Me.trd1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.trd1.Location = New System.Drawing.Point(184, 63)
        Me.trd1.Name = "trd1"
        Me.trd1.Size = New System.Drawing.Size(48, 20)
        Me.trd1.TabIndex = 1463
        Me.trd1.TabStop = True
        Me.trd1.Text = "OD"
        Me.trd1.UseVisualStyleBackColor = True
        '
        'toAcno
        '
        Me.toAcno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toAcno.FormatString = "N0"
        Me.toAcno.FormattingEnabled = True
        Me.toAcno.Location = New System.Drawing.Point(184, 34)
        Me.toAcno.Name = "toAcno"
        Me.toAcno.Size = New System.Drawing.Size(129, 23)
        Me.toAcno.TabIndex = 1430
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(7, 60)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(111, 16)
        Me.Label35.TabIndex = 1527
        Me.Label35.Text = "Ref./Cheq. Date:"
        '
        'toBan
        '
        Me.toBan.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toBan.FormatString = "N0"
        Me.toBan.FormattingEnabled = True
        Me.toBan.Location = New System.Drawing.Point(184, 5)
        Me.toBan.Name = "toBan"
        Me.toBan.Size = New System.Drawing.Size(129, 23)
        Me.toBan.TabIndex = 1428
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(7, 9)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(103, 16)
        Me.Label36.TabIndex = 1526
        Me.Label36.Text = "Ref./Cheq. No.:"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(136, 8)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(44, 16)
        Me.Label37.TabIndex = 1429
        Me.Label37.Text = "Bank "
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(127, 37)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(53, 16)
        Me.Label39.TabIndex = 1431
        Me.Label39.Text = "A/c No."
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(125, 89)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(89, 16)
        Me.Label40.TabIndex = 1432
        Me.Label40.Text = "Cur. Balance"
        '
        'toBal
        '
        Me.toBal.Enabled = False
        Me.toBal.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toBal.Location = New System.Drawing.Point(220, 86)
        Me.toBal.Name = "toBal"
        Me.toBal.Size = New System.Drawing.Size(93, 22)
        Me.toBal.TabIndex = 1433
        '
        'dche
        '
        Me.dche.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dche.Location = New System.Drawing.Point(10, 26)
        Me.dche.Name = "dche"
        Me.dche.Size = New System.Drawing.Size(107, 22)
        Me.dche.TabIndex = 1483
        '
        'chDat
        '
        Me.chDat.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.chDat.Location = New System.Drawing.Point(10, 79)
        Me.chDat.Name = "chDat"
        Me.chDat.Size = New System.Drawing.Size(94, 20)
        Me.chDat.TabIndex = 1493
        '
        'dg1
        '
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Location = New System.Drawing.Point(14, 244)
        Me.dg1.Name = "dg1"
        Me.dg1.Size = New System.Drawing.Size(887, 458)
        Me.dg1.TabIndex = 3022
        '
        'co
        '
        Me.co.AutoSize = True
        Me.co.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.co.ForeColor = System.Drawing.Color.Red
        Me.co.Location = New System.Drawing.Point(271, 225)
        Me.co.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.co.Name = "co"
        Me.co.Size = New System.Drawing.Size(42, 15)
        Me.co.TabIndex = 3025
        Me.co.Text = "count"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(152, 227)
        Me.Label54.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(118, 13)
        Me.Label54.TabIndex = 3024
        Me.Label54.Text = "No. of  Items listed:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(19, 224)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(65, 16)
        Me.Label14.TabIndex = 3023
        Me.Label14.Text = "Item List"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel2
        '
        Me.Panel2.AutoSize = True
        Me.Panel2.BackColor = System.Drawing.Color.Cyan
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.Button5)
        Me.Panel2.Controls.Add(Me.new_inv)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1165, 30)
        Me.Panel2.TabIndex = 5003
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Location = New System.Drawing.Point(9, 0)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(225, 20)
        Me.Label12.TabIndex = 334
        Me.Label12.Text = "(CMR A/c) Paddy Purchase"
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(678, -1)
        Me.Button5.Margin = New System.Windows.Forms.Padding(4)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(90, 25)
        Me.Button5.TabIndex = 324
        Me.Button5.Text = "Close"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'totalQ
        '
        Me.totalQ.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.totalQ.Location = New System.Drawing.Point(921, 617)
        Me.totalQ.Name = "totalQ"
        Me.totalQ.Size = New System.Drawing.Size(80, 26)
        Me.totalQ.TabIndex = 5008
        Me.totalQ.Text = "0"
        Me.totalQ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(918, 598)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(107, 16)
        Me.Label11.TabIndex = 5007
        Me.Label11.Text = "Quantity in Qtl.:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(918, 539)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(47, 16)
        Me.Label13.TabIndex = 5006
        Me.Label13.Text = "Bags :"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(916, 517)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(58, 16)
        Me.Label19.TabIndex = 5005
        Me.Label19.Text = "TOTAL :"
        '
        'totalB
        '
        Me.totalB.Enabled = False
        Me.totalB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.totalB.Location = New System.Drawing.Point(921, 558)
        Me.totalB.Name = "totalB"
        Me.totalB.Size = New System.Drawing.Size(66, 22)
        Me.totalB.TabIndex = 5004
        Me.totalB.Text = "0"
        Me.totalB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel4.Controls.Add(Me.rN)
        Me.Panel4.Controls.Add(Me.rB)
        Me.Panel4.Controls.Add(Me.Label32)
        Me.Panel4.Controls.Add(Me.lna)
        Me.Panel4.Location = New System.Drawing.Point(613, 38)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(271, 101)
        Me.Panel4.TabIndex = 5009
        '
        'rN
        '
        Me.rN.AutoSize = True
        Me.rN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rN.Location = New System.Drawing.Point(165, 30)
        Me.rN.Name = "rN"
        Me.rN.Size = New System.Drawing.Size(92, 19)
        Me.rN.TabIndex = 3018
        Me.rN.Text = "NAFAD A/c"
        Me.rN.UseVisualStyleBackColor = True
        Me.rN.Visible = False
        '
        'rB
        '
        Me.rB.AutoSize = True
        Me.rB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rB.Location = New System.Drawing.Point(165, 6)
        Me.rB.Name = "rB"
        Me.rB.Size = New System.Drawing.Size(103, 19)
        Me.rB.TabIndex = 3017
        Me.rB.Text = "BENFED A/c"
        Me.rB.UseVisualStyleBackColor = True
        Me.rB.Visible = False
        '
        'dgSum
        '
        Me.dgSum.BackColor = System.Drawing.Color.Yellow
        Me.dgSum.Location = New System.Drawing.Point(747, 220)
        Me.dgSum.Name = "dgSum"
        Me.dgSum.Size = New System.Drawing.Size(154, 24)
        Me.dgSum.TabIndex = 5011
        Me.dgSum.Text = "Sum of Selected Trans."
        Me.dgSum.UseVisualStyleBackColor = False
        '
        'exp_excel
        '
        Me.exp_excel.BackColor = System.Drawing.Color.Yellow
        Me.exp_excel.ForeColor = System.Drawing.Color.Red
        Me.exp_excel.Location = New System.Drawing.Point(613, 220)
        Me.exp_excel.Margin = New System.Windows.Forms.Padding(4)
        Me.exp_excel.Name = "exp_excel"
        Me.exp_excel.Size = New System.Drawing.Size(131, 23)
        Me.exp_excel.TabIndex = 5010
        Me.exp_excel.Text = "Export to Excel"
        Me.exp_excel.UseVisualStyleBackColor = False
        Me.exp_excel.UseWaitCursor = True
        '
        'rdat
        '
        Me.rdat.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.rdat.Location = New System.Drawing.Point(114, 65)
        Me.rdat.Name = "rdat"
        Me.rdat.Size = New System.Drawing.Size(75, 20)
        Me.rdat.TabIndex = 5012
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.PapayaWhip
        Me.Button6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(5, 134)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(143, 42)
        Me.Button6.TabIndex = 3001
        Me.Button6.Text = "Agent Based in the Period"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'PurchaseCMR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1165, 714)
        Me.Controls.Add(Me.rd2)
        Me.Controls.Add(Me.rd3)
        Me.Controls.Add(Me.rd1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.rdat)
        Me.Controls.Add(Me.dgSum)
        Me.Controls.Add(Me.exp_excel)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.lnagrp)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.vno)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.PanelBnk)
        Me.Controls.Add(Me.fadd)
        Me.Controls.Add(Me.totalQ)
        Me.Controls.Add(Me.totSeller)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.fna)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.totalB)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.co)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.dele)
        Me.Controls.Add(Me.Label54)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.dg1)
        Me.Controls.Add(Me.finalS)
        Me.Controls.Add(Me.gamt)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.saveMaster)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.updat)
        Me.Controls.Add(Me.rrem)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.tno)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.creaSunCr)
        Me.Controls.Add(Me.rAdd)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.upMemo)
        Me.Controls.Add(Me.downMemo)
        Me.Controls.Add(Me.cnew)
        Me.Controls.Add(Me.rBuy)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.rNo)
        Me.Controls.Add(Me.Label20)
        Me.Name = "PurchaseCMR"
        Me.Text = "CMR Paddy Purchase"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.PanelBnk.ResumeLayout(False)
        Me.PanelBnk.PerformLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
