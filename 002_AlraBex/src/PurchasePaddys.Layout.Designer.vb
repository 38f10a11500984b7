' Designer part of PurchasePaddys (paddy purchase receipt): InitializeComponent creates, places and
' captions the controls the other parts declare; New, Dispose and components are in PurchasePaddys.vb.
Partial Class PurchasePaddys

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.new_inv = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.rNo = New System.Windows.Forms.ComboBox()
        Me.downMemo = New System.Windows.Forms.Button()
        Me.upMemo = New System.Windows.Forms.Button()
        Me.cnew = New System.Windows.Forms.Button()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.rdat = New System.Windows.Forms.DateTimePicker()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.vno = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.rBuy = New System.Windows.Forms.ComboBox()
        Me.creaSunCr = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rAdd = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tno = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.rrem = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.BagTy = New System.Windows.Forms.ComboBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.NTb = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.bagI = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TRq = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.KHq = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.BGq = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.NetQ = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.ckg = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TARq = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.TARb = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cinw1 = New System.Windows.Forms.TextBox()
        Me.saveMaster = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cNam = New System.Windows.Forms.ComboBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.TyNa = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbag = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cqt = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.mPer = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.mQty = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.lpq = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.lessq = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.NTq = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.crat = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.camt = New System.Windows.Forms.TextBox()
        Me.bsave_1 = New System.Windows.Forms.Button()
        Me.delete_item = New System.Windows.Forms.Button()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.totalB = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.totalQ = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.totalAmt = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.co = New System.Windows.Forms.Label()
        Me.dgSum = New System.Windows.Forms.Button()
        Me.exp_excel = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.rd11 = New System.Windows.Forms.RadioButton()
        Me.rd22 = New System.Windows.Forms.RadioButton()
        Me.rShEx = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.rShExQt = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.rShExRat = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.rShExAmt = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.moisRat = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.moisAmt = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.vFare = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cun = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ctr = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.gqty = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.pamt = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.uCh = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.kExp = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.adv = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.OtherAmt = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.OtherLess = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.gamt = New System.Windows.Forms.TextBox()
        Me.finalS = New System.Windows.Forms.Button()
        Me.updat = New System.Windows.Forms.Button()
        Me.dele = New System.Windows.Forms.Button()
        Me.printPur = New System.Windows.Forms.Button()
        Me.newPrint = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.dp1 = New System.Windows.Forms.DateTimePicker()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.dp2 = New System.Windows.Forms.DateTimePicker()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.cNam1 = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.totPeri = New System.Windows.Forms.Button()
        Me.totSeller = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.Panel4.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label31)
        Me.Panel4.Controls.Add(Me.new_inv)
        Me.Panel4.Controls.Add(Me.Button9)
        Me.Panel4.Location = New System.Drawing.Point(4, 2)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1152, 34)
        Me.Panel4.TabIndex = 0
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(8, 6)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(300, 20)
        Me.Label31.TabIndex = 1
        Me.Label31.Text = "PADDY PURCHASE RECEIPT"
        '
        'new_inv
        '
        Me.new_inv.Location = New System.Drawing.Point(972, 4)
        Me.new_inv.Name = "new_inv"
        Me.new_inv.Size = New System.Drawing.Size(80, 24)
        Me.new_inv.TabIndex = 2
        Me.new_inv.Text = "New"
        Me.new_inv.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(1060, 4)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(80, 24)
        Me.Button9.TabIndex = 3
        Me.Button9.Text = "Close"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.Label20)
        Me.Panel6.Controls.Add(Me.rNo)
        Me.Panel6.Controls.Add(Me.downMemo)
        Me.Panel6.Controls.Add(Me.upMemo)
        Me.Panel6.Controls.Add(Me.cnew)
        Me.Panel6.Controls.Add(Me.Label38)
        Me.Panel6.Controls.Add(Me.rdat)
        Me.Panel6.Controls.Add(Me.Label9)
        Me.Panel6.Controls.Add(Me.vno)
        Me.Panel6.Controls.Add(Me.Label21)
        Me.Panel6.Controls.Add(Me.rBuy)
        Me.Panel6.Controls.Add(Me.creaSunCr)
        Me.Panel6.Controls.Add(Me.Label1)
        Me.Panel6.Controls.Add(Me.rAdd)
        Me.Panel6.Controls.Add(Me.Label10)
        Me.Panel6.Controls.Add(Me.tno)
        Me.Panel6.Controls.Add(Me.Label33)
        Me.Panel6.Controls.Add(Me.rrem)
        Me.Panel6.Controls.Add(Me.Label40)
        Me.Panel6.Controls.Add(Me.BagTy)
        Me.Panel6.Location = New System.Drawing.Point(4, 40)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1152, 62)
        Me.Panel6.TabIndex = 4
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(8, 8)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(78, 13)
        Me.Label20.TabIndex = 5
        Me.Label20.Text = "Receipt No :"
        '
        'rNo
        '
        Me.rNo.FormattingEnabled = True
        Me.rNo.Location = New System.Drawing.Point(89, 4)
        Me.rNo.Name = "rNo"
        Me.rNo.Size = New System.Drawing.Size(80, 21)
        Me.rNo.TabIndex = 6
        '
        'downMemo
        '
        Me.downMemo.Location = New System.Drawing.Point(179, 4)
        Me.downMemo.Name = "downMemo"
        Me.downMemo.Size = New System.Drawing.Size(28, 24)
        Me.downMemo.TabIndex = 7
        Me.downMemo.Text = "<"
        Me.downMemo.UseVisualStyleBackColor = True
        '
        'upMemo
        '
        Me.upMemo.Location = New System.Drawing.Point(217, 4)
        Me.upMemo.Name = "upMemo"
        Me.upMemo.Size = New System.Drawing.Size(28, 24)
        Me.upMemo.TabIndex = 8
        Me.upMemo.Text = ">"
        Me.upMemo.UseVisualStyleBackColor = True
        '
        'cnew
        '
        Me.cnew.Location = New System.Drawing.Point(255, 4)
        Me.cnew.Name = "cnew"
        Me.cnew.Size = New System.Drawing.Size(70, 24)
        Me.cnew.TabIndex = 9
        Me.cnew.Text = "New No."
        Me.cnew.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(335, 8)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(41, 13)
        Me.Label38.TabIndex = 10
        Me.Label38.Text = "Date :"
        '
        'rdat
        '
        Me.rdat.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.rdat.Location = New System.Drawing.Point(379, 4)
        Me.rdat.Name = "rdat"
        Me.rdat.Size = New System.Drawing.Size(95, 20)
        Me.rdat.TabIndex = 11
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(484, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(78, 13)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "Voucher No :"
        '
        'vno
        '
        Me.vno.FormattingEnabled = True
        Me.vno.Location = New System.Drawing.Point(565, 4)
        Me.vno.Name = "vno"
        Me.vno.Size = New System.Drawing.Size(70, 21)
        Me.vno.TabIndex = 13
        Me.vno.Text = "0"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(645, 8)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(84, 13)
        Me.Label21.TabIndex = 14
        Me.Label21.Text = "Seller Name :"
        '
        'rBuy
        '
        Me.rBuy.FormattingEnabled = True
        Me.rBuy.Location = New System.Drawing.Point(732, 4)
        Me.rBuy.Name = "rBuy"
        Me.rBuy.Size = New System.Drawing.Size(220, 21)
        Me.rBuy.TabIndex = 15
        '
        'creaSunCr
        '
        Me.creaSunCr.Location = New System.Drawing.Point(962, 4)
        Me.creaSunCr.Name = "creaSunCr"
        Me.creaSunCr.Size = New System.Drawing.Size(140, 24)
        Me.creaSunCr.TabIndex = 16
        Me.creaSunCr.Text = "Create Seller Ledger"
        Me.creaSunCr.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Address :"
        '
        'rAdd
        '
        Me.rAdd.Location = New System.Drawing.Point(70, 32)
        Me.rAdd.Name = "rAdd"
        Me.rAdd.Size = New System.Drawing.Size(220, 20)
        Me.rAdd.TabIndex = 18
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(300, 36)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(78, 13)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Vehicle No :"
        '
        'tno
        '
        Me.tno.FormattingEnabled = True
        Me.tno.Location = New System.Drawing.Point(381, 32)
        Me.tno.Name = "tno"
        Me.tno.Size = New System.Drawing.Size(110, 21)
        Me.tno.TabIndex = 20
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(501, 36)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(53, 13)
        Me.Label33.TabIndex = 21
        Me.Label33.Text = "Remark :"
        '
        'rrem
        '
        Me.rrem.Location = New System.Drawing.Point(557, 32)
        Me.rrem.Name = "rrem"
        Me.rrem.Size = New System.Drawing.Size(200, 20)
        Me.rrem.TabIndex = 22
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(767, 36)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(66, 13)
        Me.Label40.TabIndex = 23
        Me.Label40.Text = "Bag Type :"
        '
        'BagTy
        '
        Me.BagTy.FormattingEnabled = True
        Me.BagTy.Location = New System.Drawing.Point(836, 32)
        Me.BagTy.Name = "BagTy"
        Me.BagTy.Size = New System.Drawing.Size(110, 21)
        Me.BagTy.TabIndex = 24
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Label39)
        Me.Panel5.Controls.Add(Me.NTb)
        Me.Panel5.Controls.Add(Me.Label42)
        Me.Panel5.Controls.Add(Me.bagI)
        Me.Panel5.Controls.Add(Me.Label32)
        Me.Panel5.Controls.Add(Me.TRq)
        Me.Panel5.Controls.Add(Me.Label35)
        Me.Panel5.Controls.Add(Me.KHq)
        Me.Panel5.Controls.Add(Me.Label36)
        Me.Panel5.Controls.Add(Me.BGq)
        Me.Panel5.Controls.Add(Me.Label49)
        Me.Panel5.Controls.Add(Me.NetQ)
        Me.Panel5.Controls.Add(Me.Label41)
        Me.Panel5.Controls.Add(Me.ckg)
        Me.Panel5.Controls.Add(Me.Label37)
        Me.Panel5.Controls.Add(Me.TARq)
        Me.Panel5.Controls.Add(Me.Label44)
        Me.Panel5.Controls.Add(Me.TARb)
        Me.Panel5.Controls.Add(Me.Label7)
        Me.Panel5.Controls.Add(Me.cinw1)
        Me.Panel5.Controls.Add(Me.saveMaster)
        Me.Panel5.Location = New System.Drawing.Point(4, 106)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1152, 62)
        Me.Panel5.TabIndex = 25
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(8, 8)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(78, 13)
        Me.Label39.TabIndex = 26
        Me.Label39.Text = "Total Bags :"
        '
        'NTb
        '
        Me.NTb.Location = New System.Drawing.Point(89, 4)
        Me.NTb.Name = "NTb"
        Me.NTb.Size = New System.Drawing.Size(60, 20)
        Me.NTb.TabIndex = 27
        Me.NTb.Text = "0"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(159, 8)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(78, 13)
        Me.Label42.TabIndex = 28
        Me.Label42.Text = "Empty Bags :"
        '
        'bagI
        '
        Me.bagI.Location = New System.Drawing.Point(240, 4)
        Me.bagI.Name = "bagI"
        Me.bagI.Size = New System.Drawing.Size(60, 20)
        Me.bagI.TabIndex = 29
        Me.bagI.Text = "0"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(310, 8)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(103, 13)
        Me.Label32.TabIndex = 30
        Me.Label32.Text = "T.R. Qty (Qtl) :"
        '
        'TRq
        '
        Me.TRq.Location = New System.Drawing.Point(416, 4)
        Me.TRq.Name = "TRq"
        Me.TRq.Size = New System.Drawing.Size(70, 20)
        Me.TRq.TabIndex = 31
        Me.TRq.Text = "0"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(496, 8)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(109, 13)
        Me.Label35.TabIndex = 32
        Me.Label35.Text = "Khad Less (Qtl) :"
        '
        'KHq
        '
        Me.KHq.Location = New System.Drawing.Point(608, 4)
        Me.KHq.Name = "KHq"
        Me.KHq.Size = New System.Drawing.Size(70, 20)
        Me.KHq.TabIndex = 33
        Me.KHq.Text = "0"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(688, 8)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(103, 13)
        Me.Label36.TabIndex = 34
        Me.Label36.Text = "Bag Less (Qtl) :"
        '
        'BGq
        '
        Me.BGq.Location = New System.Drawing.Point(794, 4)
        Me.BGq.Name = "BGq"
        Me.BGq.Size = New System.Drawing.Size(70, 20)
        Me.BGq.TabIndex = 35
        Me.BGq.Text = "0"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(874, 8)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(97, 13)
        Me.Label49.TabIndex = 36
        Me.Label49.Text = "Net Qty (Qtl) :"
        '
        'NetQ
        '
        Me.NetQ.Location = New System.Drawing.Point(974, 4)
        Me.NetQ.Name = "NetQ"
        Me.NetQ.Size = New System.Drawing.Size(70, 20)
        Me.NetQ.TabIndex = 37
        Me.NetQ.Text = "0"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(8, 36)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(84, 13)
        Me.Label41.TabIndex = 38
        Me.Label41.Text = "Qtl per Bag :"
        '
        'ckg
        '
        Me.ckg.Location = New System.Drawing.Point(95, 32)
        Me.ckg.Name = "ckg"
        Me.ckg.Size = New System.Drawing.Size(70, 20)
        Me.ckg.TabIndex = 39
        Me.ckg.Text = "0"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(175, 36)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(66, 13)
        Me.Label37.TabIndex = 40
        Me.Label37.Text = "Tare Qty :"
        '
        'TARq
        '
        Me.TARq.AutoSize = True
        Me.TARq.Location = New System.Drawing.Point(244, 32)
        Me.TARq.Name = "TARq"
        Me.TARq.Size = New System.Drawing.Size(10, 13)
        Me.TARq.TabIndex = 41
        Me.TARq.Text = "0"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(264, 36)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(72, 13)
        Me.Label44.TabIndex = 42
        Me.Label44.Text = "Tare Bags :"
        '
        'TARb
        '
        Me.TARb.AutoSize = True
        Me.TARb.Location = New System.Drawing.Point(339, 32)
        Me.TARb.Name = "TARb"
        Me.TARb.Size = New System.Drawing.Size(10, 13)
        Me.TARb.TabIndex = 43
        Me.TARb.Text = "0"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(359, 36)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(78, 13)
        Me.Label7.TabIndex = 44
        Me.Label7.Text = "Inward Wt. :"
        '
        'cinw1
        '
        Me.cinw1.Location = New System.Drawing.Point(440, 32)
        Me.cinw1.Name = "cinw1"
        Me.cinw1.Size = New System.Drawing.Size(70, 20)
        Me.cinw1.TabIndex = 45
        '
        'saveMaster
        '
        Me.saveMaster.Location = New System.Drawing.Point(520, 32)
        Me.saveMaster.Name = "saveMaster"
        Me.saveMaster.Size = New System.Drawing.Size(110, 24)
        Me.saveMaster.TabIndex = 46
        Me.saveMaster.Text = "Save Receipt"
        Me.saveMaster.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.cNam)
        Me.Panel1.Controls.Add(Me.Label58)
        Me.Panel1.Controls.Add(Me.TyNa)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.cbag)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.cqt)
        Me.Panel1.Controls.Add(Me.Label43)
        Me.Panel1.Controls.Add(Me.mPer)
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Controls.Add(Me.mQty)
        Me.Panel1.Controls.Add(Me.Label47)
        Me.Panel1.Controls.Add(Me.lpq)
        Me.Panel1.Controls.Add(Me.Label48)
        Me.Panel1.Controls.Add(Me.lessq)
        Me.Panel1.Controls.Add(Me.Label34)
        Me.Panel1.Controls.Add(Me.NTq)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.crat)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.camt)
        Me.Panel1.Controls.Add(Me.bsave_1)
        Me.Panel1.Controls.Add(Me.delete_item)
        Me.Panel1.Location = New System.Drawing.Point(4, 172)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1152, 62)
        Me.Panel1.TabIndex = 47
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 13)
        Me.Label5.TabIndex = 48
        Me.Label5.Text = "Paddy :"
        '
        'cNam
        '
        Me.cNam.FormattingEnabled = True
        Me.cNam.Location = New System.Drawing.Point(58, 4)
        Me.cNam.Name = "cNam"
        Me.cNam.Size = New System.Drawing.Size(170, 21)
        Me.cNam.TabIndex = 49
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(238, 8)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(84, 13)
        Me.Label58.TabIndex = 50
        Me.Label58.Text = "Under-Paddy :"
        '
        'TyNa
        '
        Me.TyNa.FormattingEnabled = True
        Me.TyNa.Location = New System.Drawing.Point(325, 4)
        Me.TyNa.Name = "TyNa"
        Me.TyNa.Size = New System.Drawing.Size(150, 21)
        Me.TyNa.TabIndex = 51
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(485, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 52
        Me.Label2.Text = "Bags :"
        '
        'cbag
        '
        Me.cbag.Location = New System.Drawing.Point(529, 4)
        Me.cbag.Name = "cbag"
        Me.cbag.Size = New System.Drawing.Size(55, 20)
        Me.cbag.TabIndex = 53
        Me.cbag.Text = "0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(594, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 13)
        Me.Label3.TabIndex = 54
        Me.Label3.Text = "Qty (Qtl) :"
        '
        'cqt
        '
        Me.cqt.Location = New System.Drawing.Point(669, 4)
        Me.cqt.Name = "cqt"
        Me.cqt.Size = New System.Drawing.Size(70, 20)
        Me.cqt.TabIndex = 55
        Me.cqt.Text = "0"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(749, 8)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(66, 13)
        Me.Label43.TabIndex = 56
        Me.Label43.Text = "Moist. % :"
        '
        'mPer
        '
        Me.mPer.Location = New System.Drawing.Point(818, 4)
        Me.mPer.Name = "mPer"
        Me.mPer.Size = New System.Drawing.Size(50, 20)
        Me.mPer.TabIndex = 57
        Me.mPer.Text = "0"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(878, 8)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(78, 13)
        Me.Label26.TabIndex = 58
        Me.Label26.Text = "Moist. Qty :"
        '
        'mQty
        '
        Me.mQty.Location = New System.Drawing.Point(959, 4)
        Me.mQty.Name = "mQty"
        Me.mQty.Size = New System.Drawing.Size(60, 20)
        Me.mQty.TabIndex = 59
        Me.mQty.Text = "0"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(8, 36)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(90, 13)
        Me.Label47.TabIndex = 60
        Me.Label47.Text = "Less per Qtl :"
        '
        'lpq
        '
        Me.lpq.Location = New System.Drawing.Point(101, 32)
        Me.lpq.Name = "lpq"
        Me.lpq.Size = New System.Drawing.Size(50, 20)
        Me.lpq.TabIndex = 61
        Me.lpq.Text = "0"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(161, 36)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(66, 13)
        Me.Label48.TabIndex = 62
        Me.Label48.Text = "Less Qty :"
        '
        'lessq
        '
        Me.lessq.Location = New System.Drawing.Point(230, 32)
        Me.lessq.Name = "lessq"
        Me.lessq.Size = New System.Drawing.Size(60, 20)
        Me.lessq.TabIndex = 63
        Me.lessq.Text = "0"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(300, 36)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(97, 13)
        Me.Label34.TabIndex = 64
        Me.Label34.Text = "Net Qty (Qtl) :"
        '
        'NTq
        '
        Me.NTq.Location = New System.Drawing.Point(400, 32)
        Me.NTq.Name = "NTq"
        Me.NTq.Size = New System.Drawing.Size(70, 20)
        Me.NTq.TabIndex = 65
        Me.NTq.Text = "0"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(480, 36)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(78, 13)
        Me.Label8.TabIndex = 66
        Me.Label8.Text = "Rate / Qtl :"
        '
        'crat
        '
        Me.crat.Location = New System.Drawing.Point(561, 32)
        Me.crat.Name = "crat"
        Me.crat.Size = New System.Drawing.Size(70, 20)
        Me.crat.TabIndex = 67
        Me.crat.Text = "0"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(641, 36)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(53, 13)
        Me.Label16.TabIndex = 68
        Me.Label16.Text = "Amount :"
        '
        'camt
        '
        Me.camt.Location = New System.Drawing.Point(697, 32)
        Me.camt.Name = "camt"
        Me.camt.Size = New System.Drawing.Size(90, 20)
        Me.camt.TabIndex = 69
        Me.camt.Text = "0"
        '
        'bsave_1
        '
        Me.bsave_1.Location = New System.Drawing.Point(797, 32)
        Me.bsave_1.Name = "bsave_1"
        Me.bsave_1.Size = New System.Drawing.Size(90, 24)
        Me.bsave_1.TabIndex = 70
        Me.bsave_1.Text = "Save Item"
        Me.bsave_1.UseVisualStyleBackColor = True
        '
        'delete_item
        '
        Me.delete_item.Location = New System.Drawing.Point(897, 32)
        Me.delete_item.Name = "delete_item"
        Me.delete_item.Size = New System.Drawing.Size(90, 24)
        Me.delete_item.TabIndex = 71
        Me.delete_item.Text = "Delete Item"
        Me.delete_item.UseVisualStyleBackColor = True
        '
        'dg1
        '
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Location = New System.Drawing.Point(4, 238)
        Me.dg1.Name = "dg1"
        Me.dg1.Size = New System.Drawing.Size(1152, 195)
        Me.dg1.TabIndex = 72
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(4, 441)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(47, 13)
        Me.Label14.TabIndex = 73
        Me.Label14.Text = "TOTAL :"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(61, 441)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(41, 13)
        Me.Label13.TabIndex = 74
        Me.Label13.Text = "Bags :"
        '
        'totalB
        '
        Me.totalB.Location = New System.Drawing.Point(105, 437)
        Me.totalB.Name = "totalB"
        Me.totalB.Size = New System.Drawing.Size(70, 20)
        Me.totalB.TabIndex = 75
        Me.totalB.Text = "0"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(185, 441)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 13)
        Me.Label12.TabIndex = 76
        Me.Label12.Text = "Qty :"
        '
        'totalQ
        '
        Me.totalQ.Location = New System.Drawing.Point(223, 437)
        Me.totalQ.Name = "totalQ"
        Me.totalQ.Size = New System.Drawing.Size(90, 20)
        Me.totalQ.TabIndex = 77
        Me.totalQ.Text = "0"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(323, 441)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(53, 13)
        Me.Label55.TabIndex = 78
        Me.Label55.Text = "Amount :"
        '
        'totalAmt
        '
        Me.totalAmt.Location = New System.Drawing.Point(379, 437)
        Me.totalAmt.Name = "totalAmt"
        Me.totalAmt.Size = New System.Drawing.Size(100, 20)
        Me.totalAmt.TabIndex = 79
        Me.totalAmt.Text = "0"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(489, 441)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(134, 13)
        Me.Label54.TabIndex = 80
        Me.Label54.Text = "No. of Items listed :"
        '
        'co
        '
        Me.co.AutoSize = True
        Me.co.Location = New System.Drawing.Point(626, 437)
        Me.co.Name = "co"
        Me.co.Size = New System.Drawing.Size(10, 13)
        Me.co.TabIndex = 81
        Me.co.Text = "0"
        '
        'dgSum
        '
        Me.dgSum.Location = New System.Drawing.Point(646, 437)
        Me.dgSum.Name = "dgSum"
        Me.dgSum.Size = New System.Drawing.Size(140, 24)
        Me.dgSum.TabIndex = 82
        Me.dgSum.Text = "Sum of Selected Cells"
        Me.dgSum.UseVisualStyleBackColor = True
        '
        'exp_excel
        '
        Me.exp_excel.Location = New System.Drawing.Point(796, 437)
        Me.exp_excel.Name = "exp_excel"
        Me.exp_excel.Size = New System.Drawing.Size(110, 24)
        Me.exp_excel.TabIndex = 83
        Me.exp_excel.Text = "Export to Excel"
        Me.exp_excel.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.rd11)
        Me.Panel2.Controls.Add(Me.rd22)
        Me.Panel2.Controls.Add(Me.rShEx)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.rShExQt)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.rShExRat)
        Me.Panel2.Controls.Add(Me.Label27)
        Me.Panel2.Controls.Add(Me.rShExAmt)
        Me.Panel2.Controls.Add(Me.Label28)
        Me.Panel2.Controls.Add(Me.moisRat)
        Me.Panel2.Controls.Add(Me.Label25)
        Me.Panel2.Controls.Add(Me.moisAmt)
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Controls.Add(Me.vFare)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.cun)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.ctr)
        Me.Panel2.Location = New System.Drawing.Point(4, 467)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(350, 146)
        Me.Panel2.TabIndex = 84
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(8, 8)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(103, 13)
        Me.Label19.TabIndex = 85
        Me.Label19.Text = "Short / Excess :"
        '
        'rd11
        '
        Me.rd11.AutoSize = True
        Me.rd11.Location = New System.Drawing.Point(121, 6)
        Me.rd11.Name = "rd11"
        Me.rd11.Size = New System.Drawing.Size(53, 17)
        Me.rd11.TabIndex = 86
        Me.rd11.Text = "Short"
        Me.rd11.UseVisualStyleBackColor = True
        '
        'rd22
        '
        Me.rd22.AutoSize = True
        Me.rd22.Location = New System.Drawing.Point(184, 6)
        Me.rd22.Name = "rd22"
        Me.rd22.Size = New System.Drawing.Size(59, 17)
        Me.rd22.TabIndex = 87
        Me.rd22.Text = "Excess"
        Me.rd22.UseVisualStyleBackColor = True
        '
        'rShEx
        '
        Me.rShEx.Location = New System.Drawing.Point(253, 4)
        Me.rShEx.Name = "rShEx"
        Me.rShEx.Size = New System.Drawing.Size(80, 20)
        Me.rShEx.TabIndex = 88
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(8, 36)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(35, 13)
        Me.Label22.TabIndex = 89
        Me.Label22.Text = "Qty :"
        '
        'rShExQt
        '
        Me.rShExQt.Location = New System.Drawing.Point(46, 32)
        Me.rShExQt.Name = "rShExQt"
        Me.rShExQt.Size = New System.Drawing.Size(50, 20)
        Me.rShExQt.TabIndex = 90
        Me.rShExQt.Text = "0"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(106, 36)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(41, 13)
        Me.Label23.TabIndex = 91
        Me.Label23.Text = "Rate :"
        '
        'rShExRat
        '
        Me.rShExRat.Location = New System.Drawing.Point(150, 32)
        Me.rShExRat.Name = "rShExRat"
        Me.rShExRat.Size = New System.Drawing.Size(50, 20)
        Me.rShExRat.TabIndex = 92
        Me.rShExRat.Text = "0"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(210, 36)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(53, 13)
        Me.Label27.TabIndex = 93
        Me.Label27.Text = "Amount :"
        '
        'rShExAmt
        '
        Me.rShExAmt.Location = New System.Drawing.Point(266, 32)
        Me.rShExAmt.Name = "rShExAmt"
        Me.rShExAmt.Size = New System.Drawing.Size(70, 20)
        Me.rShExAmt.TabIndex = 94
        Me.rShExAmt.Text = "0"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(8, 64)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(84, 13)
        Me.Label28.TabIndex = 95
        Me.Label28.Text = "Moist. Rate :"
        '
        'moisRat
        '
        Me.moisRat.Location = New System.Drawing.Point(95, 60)
        Me.moisRat.Name = "moisRat"
        Me.moisRat.Size = New System.Drawing.Size(60, 20)
        Me.moisRat.TabIndex = 96
        Me.moisRat.Text = "0"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(165, 64)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(97, 13)
        Me.Label25.TabIndex = 97
        Me.Label25.Text = "Moist. Amount :"
        '
        'moisAmt
        '
        Me.moisAmt.Location = New System.Drawing.Point(265, 60)
        Me.moisAmt.Name = "moisAmt"
        Me.moisAmt.Size = New System.Drawing.Size(70, 20)
        Me.moisAmt.TabIndex = 98
        Me.moisAmt.Text = "0"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(8, 92)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(90, 13)
        Me.Label24.TabIndex = 99
        Me.Label24.Text = "Vehicle Fare :"
        '
        'vFare
        '
        Me.vFare.Location = New System.Drawing.Point(101, 88)
        Me.vFare.Name = "vFare"
        Me.vFare.Size = New System.Drawing.Size(50, 20)
        Me.vFare.TabIndex = 100
        Me.vFare.Text = "0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(161, 92)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 13)
        Me.Label4.TabIndex = 101
        Me.Label4.Text = "Unloading :"
        '
        'cun
        '
        Me.cun.Location = New System.Drawing.Point(236, 88)
        Me.cun.Name = "cun"
        Me.cun.Size = New System.Drawing.Size(50, 20)
        Me.cun.TabIndex = 102
        Me.cun.Text = "0"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 120)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 13)
        Me.Label6.TabIndex = 103
        Me.Label6.Text = "Transport :"
        '
        'ctr
        '
        Me.ctr.Location = New System.Drawing.Point(83, 116)
        Me.ctr.Name = "ctr"
        Me.ctr.Size = New System.Drawing.Size(50, 20)
        Me.ctr.TabIndex = 104
        Me.ctr.Text = "0"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(360, 475)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(97, 13)
        Me.Label45.TabIndex = 105
        Me.Label45.Text = "Total Net Qty :"
        '
        'gqty
        '
        Me.gqty.Location = New System.Drawing.Point(473, 471)
        Me.gqty.Name = "gqty"
        Me.gqty.Size = New System.Drawing.Size(60, 20)
        Me.gqty.TabIndex = 106
        Me.gqty.Text = "0"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(543, 475)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(90, 13)
        Me.Label52.TabIndex = 107
        Me.Label52.Text = "Paddy Amount :"
        '
        'pamt
        '
        Me.pamt.Location = New System.Drawing.Point(656, 471)
        Me.pamt.Name = "pamt"
        Me.pamt.Size = New System.Drawing.Size(60, 20)
        Me.pamt.TabIndex = 108
        Me.pamt.Text = "0"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(360, 503)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(103, 13)
        Me.Label46.TabIndex = 109
        Me.Label46.Text = "Bag Charge (+) :"
        '
        'uCh
        '
        Me.uCh.Location = New System.Drawing.Point(473, 499)
        Me.uCh.Name = "uCh"
        Me.uCh.Size = New System.Drawing.Size(60, 20)
        Me.uCh.TabIndex = 110
        Me.uCh.Text = "0"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(543, 503)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(109, 13)
        Me.Label50.TabIndex = 111
        Me.Label50.Text = "Khoraki Exp (+) :"
        '
        'kExp
        '
        Me.kExp.Location = New System.Drawing.Point(656, 499)
        Me.kExp.Name = "kExp"
        Me.kExp.Size = New System.Drawing.Size(60, 20)
        Me.kExp.TabIndex = 112
        Me.kExp.Text = "0"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(360, 531)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(84, 13)
        Me.Label51.TabIndex = 113
        Me.Label51.Text = "Advance (-) :"
        '
        'adv
        '
        Me.adv.Location = New System.Drawing.Point(473, 527)
        Me.adv.Name = "adv"
        Me.adv.Size = New System.Drawing.Size(60, 20)
        Me.adv.TabIndex = 114
        Me.adv.Text = "0"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(543, 531)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(97, 13)
        Me.Label29.TabIndex = 115
        Me.Label29.Text = "Other Amt (-) :"
        '
        'OtherAmt
        '
        Me.OtherAmt.Location = New System.Drawing.Point(656, 527)
        Me.OtherAmt.Name = "OtherAmt"
        Me.OtherAmt.Size = New System.Drawing.Size(60, 20)
        Me.OtherAmt.TabIndex = 116
        Me.OtherAmt.Text = "0"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(360, 559)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(103, 13)
        Me.Label30.TabIndex = 117
        Me.Label30.Text = "Other Less For :"
        '
        'OtherLess
        '
        Me.OtherLess.Location = New System.Drawing.Point(473, 555)
        Me.OtherLess.Name = "OtherLess"
        Me.OtherLess.Size = New System.Drawing.Size(60, 20)
        Me.OtherLess.TabIndex = 118
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(543, 559)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(78, 13)
        Me.Label15.TabIndex = 119
        Me.Label15.Text = "Net Amount :"
        '
        'gamt
        '
        Me.gamt.Location = New System.Drawing.Point(656, 555)
        Me.gamt.Name = "gamt"
        Me.gamt.Size = New System.Drawing.Size(60, 20)
        Me.gamt.TabIndex = 120
        Me.gamt.Text = "0"
        '
        'finalS
        '
        Me.finalS.Location = New System.Drawing.Point(360, 583)
        Me.finalS.Name = "finalS"
        Me.finalS.Size = New System.Drawing.Size(100, 24)
        Me.finalS.TabIndex = 121
        Me.finalS.Text = "Final Save"
        Me.finalS.UseVisualStyleBackColor = True
        '
        'updat
        '
        Me.updat.Location = New System.Drawing.Point(470, 583)
        Me.updat.Name = "updat"
        Me.updat.Size = New System.Drawing.Size(100, 24)
        Me.updat.TabIndex = 122
        Me.updat.Text = "Update"
        Me.updat.UseVisualStyleBackColor = True
        '
        'dele
        '
        Me.dele.Location = New System.Drawing.Point(580, 583)
        Me.dele.Name = "dele"
        Me.dele.Size = New System.Drawing.Size(100, 24)
        Me.dele.TabIndex = 123
        Me.dele.Text = "Delete"
        Me.dele.UseVisualStyleBackColor = True
        '
        'printPur
        '
        Me.printPur.Location = New System.Drawing.Point(360, 611)
        Me.printPur.Name = "printPur"
        Me.printPur.Size = New System.Drawing.Size(100, 24)
        Me.printPur.TabIndex = 124
        Me.printPur.Text = "Print"
        Me.printPur.UseVisualStyleBackColor = True
        '
        'newPrint
        '
        Me.newPrint.Location = New System.Drawing.Point(470, 611)
        Me.newPrint.Name = "newPrint"
        Me.newPrint.Size = New System.Drawing.Size(100, 24)
        Me.newPrint.TabIndex = 125
        Me.newPrint.Text = "Print Memo"
        Me.newPrint.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.Label17)
        Me.Panel3.Controls.Add(Me.dp1)
        Me.Panel3.Controls.Add(Me.Label18)
        Me.Panel3.Controls.Add(Me.dp2)
        Me.Panel3.Controls.Add(Me.Label53)
        Me.Panel3.Controls.Add(Me.cNam1)
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Controls.Add(Me.Button5)
        Me.Panel3.Controls.Add(Me.Button7)
        Me.Panel3.Controls.Add(Me.totPeri)
        Me.Panel3.Controls.Add(Me.totSeller)
        Me.Panel3.Controls.Add(Me.Button2)
        Me.Panel3.Controls.Add(Me.Button3)
        Me.Panel3.Controls.Add(Me.Button4)
        Me.Panel3.Controls.Add(Me.Button6)
        Me.Panel3.Controls.Add(Me.Button12)
        Me.Panel3.Controls.Add(Me.Button16)
        Me.Panel3.Location = New System.Drawing.Point(736, 467)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(420, 174)
        Me.Panel3.TabIndex = 126
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(8, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(66, 13)
        Me.Label11.TabIndex = 127
        Me.Label11.Text = "Reports ::"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(84, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(41, 13)
        Me.Label17.TabIndex = 128
        Me.Label17.Text = "From :"
        '
        'dp1
        '
        Me.dp1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dp1.Location = New System.Drawing.Point(128, 4)
        Me.dp1.Name = "dp1"
        Me.dp1.Size = New System.Drawing.Size(95, 20)
        Me.dp1.TabIndex = 129
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(233, 8)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(28, 13)
        Me.Label18.TabIndex = 130
        Me.Label18.Text = "To :"
        '
        'dp2
        '
        Me.dp2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dp2.Location = New System.Drawing.Point(264, 4)
        Me.dp2.Name = "dp2"
        Me.dp2.Size = New System.Drawing.Size(95, 20)
        Me.dp2.TabIndex = 131
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(8, 36)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(47, 13)
        Me.Label53.TabIndex = 132
        Me.Label53.Text = "Paddy :"
        '
        'cNam1
        '
        Me.cNam1.FormattingEnabled = True
        Me.cNam1.Location = New System.Drawing.Point(58, 32)
        Me.cNam1.Name = "cNam1"
        Me.cNam1.Size = New System.Drawing.Size(170, 21)
        Me.cNam1.TabIndex = 133
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(8, 60)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(128, 24)
        Me.Button1.TabIndex = 134
        Me.Button1.Text = "Seller Receipts"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(146, 60)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(128, 24)
        Me.Button5.TabIndex = 135
        Me.Button5.Text = "Seller's Paddy"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(284, 60)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(128, 24)
        Me.Button7.TabIndex = 136
        Me.Button7.Text = "Paddy Purchases"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'totPeri
        '
        Me.totPeri.Location = New System.Drawing.Point(8, 88)
        Me.totPeri.Name = "totPeri"
        Me.totPeri.Size = New System.Drawing.Size(128, 24)
        Me.totPeri.TabIndex = 137
        Me.totPeri.Text = "All Purchase Detail"
        Me.totPeri.UseVisualStyleBackColor = True
        '
        'totSeller
        '
        Me.totSeller.Location = New System.Drawing.Point(146, 88)
        Me.totSeller.Name = "totSeller"
        Me.totSeller.Size = New System.Drawing.Size(128, 24)
        Me.totSeller.TabIndex = 138
        Me.totSeller.Text = "Seller Statement"
        Me.totSeller.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(284, 88)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(128, 24)
        Me.Button2.TabIndex = 139
        Me.Button2.Text = "Show All Receipts"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(8, 116)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(128, 24)
        Me.Button3.TabIndex = 140
        Me.Button3.Text = "Commodity Detail"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(146, 116)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(128, 24)
        Me.Button4.TabIndex = 141
        Me.Button4.Text = "Daywise Summary"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(284, 116)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(128, 24)
        Me.Button6.TabIndex = 142
        Me.Button6.Text = "Supplier Payments"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(8, 144)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(128, 24)
        Me.Button12.TabIndex = 143
        Me.Button12.Text = "Dues to Paddy Party"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(146, 144)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(128, 24)
        Me.Button16.TabIndex = 144
        Me.Button16.Text = "Purchase Report"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'PrintDocument1
        '
        '
        'PurchasePaddys
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1160, 645)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.dg1)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.totalB)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.totalQ)
        Me.Controls.Add(Me.Label55)
        Me.Controls.Add(Me.totalAmt)
        Me.Controls.Add(Me.Label54)
        Me.Controls.Add(Me.co)
        Me.Controls.Add(Me.dgSum)
        Me.Controls.Add(Me.exp_excel)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.gqty)
        Me.Controls.Add(Me.Label52)
        Me.Controls.Add(Me.pamt)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.uCh)
        Me.Controls.Add(Me.Label50)
        Me.Controls.Add(Me.kExp)
        Me.Controls.Add(Me.Label51)
        Me.Controls.Add(Me.adv)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.OtherAmt)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.OtherLess)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.gamt)
        Me.Controls.Add(Me.finalS)
        Me.Controls.Add(Me.updat)
        Me.Controls.Add(Me.dele)
        Me.Controls.Add(Me.printPur)
        Me.Controls.Add(Me.newPrint)
        Me.Controls.Add(Me.Panel3)
        Me.Name = "PurchasePaddys"
        Me.Text = "Paddy Purchase Receipt"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
