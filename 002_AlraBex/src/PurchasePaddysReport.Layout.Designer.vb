' Designer part of PurchasePaddysReport: InitializeComponent creates, places and captions the controls
' that the other parts declare (Dispose, components and Sub New stand in PurchasePaddysReport.vb).
Partial Class PurchasePaddysReport

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.new_inv = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.rNo = New System.Windows.Forms.ComboBox()
        Me.downMemo = New System.Windows.Forms.Button()
        Me.upMemo = New System.Windows.Forms.Button()
        Me.cnew = New System.Windows.Forms.Button()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.rdat = New System.Windows.Forms.DateTimePicker()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.rBuy = New System.Windows.Forms.ComboBox()
        Me.creaSunCr = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rAdd = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tno = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.vFare = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.vno = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.rrem = New System.Windows.Forms.TextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TRq = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.NTb = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.KHq = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.BGq = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.NetQ = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ckg = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.cinw1 = New System.Windows.Forms.TextBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.BagTy = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cun = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ctr = New System.Windows.Forms.TextBox()
        Me.rd11 = New System.Windows.Forms.RadioButton()
        Me.rd22 = New System.Windows.Forms.RadioButton()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.rShEx = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.rShExQt = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.rShExRat = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.rShExAmt = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.moisRat = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.moisAmt = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.OtherLess = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.co = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.exp_excel = New System.Windows.Forms.Button()
        Me.dgSum = New System.Windows.Forms.Button()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.dp1 = New System.Windows.Forms.DateTimePicker()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.dp2 = New System.Windows.Forms.DateTimePicker()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.cNam1 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.rNo1 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.rNo2 = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.totSeller = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.totPeri = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.btnsave = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.totalB = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.totalQ = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.totalAmt = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.totalR = New System.Windows.Forms.TextBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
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
        Me.Label26 = New System.Windows.Forms.Label()
        Me.OtherAmt = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.gamt = New System.Windows.Forms.TextBox()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.new_inv)
        Me.Panel2.Controls.Add(Me.Button9)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.BackColor = System.Drawing.Color.Cyan
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1150, 32)
        Me.Panel2.TabIndex = 0
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(10, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "Paddy Purchase Report"
        '
        'new_inv
        '
        Me.new_inv.Location = New System.Drawing.Point(900, 4)
        Me.new_inv.Name = "new_inv"
        Me.new_inv.Size = New System.Drawing.Size(110, 24)
        Me.new_inv.TabIndex = 2
        Me.new_inv.Text = "Refresh"
        Me.new_inv.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(1020, 4)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(90, 24)
        Me.Button9.TabIndex = 3
        Me.Button9.Text = "Close"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(10, 43)
        Me.Label20.Name = "Label20"
        Me.Label20.TabIndex = 4
        Me.Label20.Text = "Receipt No:"
        '
        'rNo
        '
        Me.rNo.Location = New System.Drawing.Point(100, 40)
        Me.rNo.Name = "rNo"
        Me.rNo.Size = New System.Drawing.Size(70, 21)
        Me.rNo.TabIndex = 5
        '
        'downMemo
        '
        Me.downMemo.Location = New System.Drawing.Point(175, 39)
        Me.downMemo.Name = "downMemo"
        Me.downMemo.Size = New System.Drawing.Size(24, 23)
        Me.downMemo.TabIndex = 6
        Me.downMemo.Text = "<"
        Me.downMemo.UseVisualStyleBackColor = True
        '
        'upMemo
        '
        Me.upMemo.Location = New System.Drawing.Point(201, 39)
        Me.upMemo.Name = "upMemo"
        Me.upMemo.Size = New System.Drawing.Size(24, 23)
        Me.upMemo.TabIndex = 7
        Me.upMemo.Text = ">"
        Me.upMemo.UseVisualStyleBackColor = True
        '
        'cnew
        '
        Me.cnew.Location = New System.Drawing.Point(232, 38)
        Me.cnew.Name = "cnew"
        Me.cnew.Size = New System.Drawing.Size(100, 26)
        Me.cnew.TabIndex = 8
        Me.cnew.Text = "New Receipt"
        Me.cnew.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(10, 71)
        Me.Label21.Name = "Label21"
        Me.Label21.TabIndex = 9
        Me.Label21.Text = "Receipt Date:"
        '
        'rdat
        '
        Me.rdat.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.rdat.Location = New System.Drawing.Point(100, 68)
        Me.rdat.Name = "rdat"
        Me.rdat.Size = New System.Drawing.Size(100, 20)
        Me.rdat.TabIndex = 10
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(10, 99)
        Me.Label38.Name = "Label38"
        Me.Label38.TabIndex = 11
        Me.Label38.Text = "Seller Name :"
        '
        'rBuy
        '
        Me.rBuy.Location = New System.Drawing.Point(100, 96)
        Me.rBuy.Name = "rBuy"
        Me.rBuy.Size = New System.Drawing.Size(170, 21)
        Me.rBuy.TabIndex = 12
        '
        'creaSunCr
        '
        Me.creaSunCr.Location = New System.Drawing.Point(275, 94)
        Me.creaSunCr.Name = "creaSunCr"
        Me.creaSunCr.Size = New System.Drawing.Size(125, 26)
        Me.creaSunCr.TabIndex = 13
        Me.creaSunCr.Text = "Create Seller Ledger"
        Me.creaSunCr.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 127)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Address :"
        '
        'rAdd
        '
        Me.rAdd.Location = New System.Drawing.Point(100, 124)
        Me.rAdd.Name = "rAdd"
        Me.rAdd.Size = New System.Drawing.Size(300, 20)
        Me.rAdd.TabIndex = 15
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(415, 43)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "Vehicle No."
        '
        'tno
        '
        Me.tno.Location = New System.Drawing.Point(495, 40)
        Me.tno.Name = "tno"
        Me.tno.Size = New System.Drawing.Size(110, 21)
        Me.tno.TabIndex = 17
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(415, 71)
        Me.Label24.Name = "Label24"
        Me.Label24.TabIndex = 18
        Me.Label24.Text = "Vehicle Fare :"
        '
        'vFare
        '
        Me.vFare.Location = New System.Drawing.Point(495, 68)
        Me.vFare.Name = "vFare"
        Me.vFare.Size = New System.Drawing.Size(80, 20)
        Me.vFare.TabIndex = 19
        Me.vFare.Text = "0"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(415, 99)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "Voucher No."
        '
        'vno
        '
        Me.vno.Location = New System.Drawing.Point(495, 96)
        Me.vno.Name = "vno"
        Me.vno.Size = New System.Drawing.Size(80, 21)
        Me.vno.TabIndex = 21
        Me.vno.Text = "0"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(415, 127)
        Me.Label33.Name = "Label33"
        Me.Label33.TabIndex = 22
        Me.Label33.Text = "Remark :"
        '
        'rrem
        '
        Me.rrem.Location = New System.Drawing.Point(495, 124)
        Me.rrem.Name = "rrem"
        Me.rrem.Size = New System.Drawing.Size(185, 20)
        Me.rrem.TabIndex = 23
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label32)
        Me.Panel4.Controls.Add(Me.TRq)
        Me.Panel4.Controls.Add(Me.Label39)
        Me.Panel4.Controls.Add(Me.NTb)
        Me.Panel4.Controls.Add(Me.Label35)
        Me.Panel4.Controls.Add(Me.KHq)
        Me.Panel4.Controls.Add(Me.Label36)
        Me.Panel4.Controls.Add(Me.BGq)
        Me.Panel4.Controls.Add(Me.Label49)
        Me.Panel4.Controls.Add(Me.NetQ)
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Controls.Add(Me.ckg)
        Me.Panel4.Controls.Add(Me.Label31)
        Me.Panel4.Controls.Add(Me.cinw1)
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Location = New System.Drawing.Point(690, 38)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(460, 108)
        Me.Panel4.TabIndex = 24
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(5, 5)
        Me.Label32.Name = "Label32"
        Me.Label32.TabIndex = 25
        Me.Label32.Text = "T.R. Qty in Qtl."
        '
        'TRq
        '
        Me.TRq.Location = New System.Drawing.Point(5, 23)
        Me.TRq.Name = "TRq"
        Me.TRq.Size = New System.Drawing.Size(100, 20)
        Me.TRq.TabIndex = 26
        Me.TRq.Text = "0"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(118, 5)
        Me.Label39.Name = "Label39"
        Me.Label39.TabIndex = 27
        Me.Label39.Text = "Total Bags"
        '
        'NTb
        '
        Me.NTb.Location = New System.Drawing.Point(118, 23)
        Me.NTb.Name = "NTb"
        Me.NTb.Size = New System.Drawing.Size(100, 20)
        Me.NTb.TabIndex = 28
        Me.NTb.Text = "0"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(231, 5)
        Me.Label35.Name = "Label35"
        Me.Label35.TabIndex = 29
        Me.Label35.Text = "Khad Less in Qtl."
        '
        'KHq
        '
        Me.KHq.Location = New System.Drawing.Point(231, 23)
        Me.KHq.Name = "KHq"
        Me.KHq.Size = New System.Drawing.Size(100, 20)
        Me.KHq.TabIndex = 30
        Me.KHq.Text = "0"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(344, 5)
        Me.Label36.Name = "Label36"
        Me.Label36.TabIndex = 31
        Me.Label36.Text = "Bag Less in Qtl."
        '
        'BGq
        '
        Me.BGq.Location = New System.Drawing.Point(344, 23)
        Me.BGq.Name = "BGq"
        Me.BGq.Size = New System.Drawing.Size(100, 20)
        Me.BGq.TabIndex = 32
        Me.BGq.Text = "0"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(5, 55)
        Me.Label49.Name = "Label49"
        Me.Label49.TabIndex = 33
        Me.Label49.Text = "Net Qty in Qtl."
        '
        'NetQ
        '
        Me.NetQ.Location = New System.Drawing.Point(5, 73)
        Me.NetQ.Name = "NetQ"
        Me.NetQ.Size = New System.Drawing.Size(100, 20)
        Me.NetQ.TabIndex = 34
        Me.NetQ.Text = "0"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(118, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 35
        Me.Label2.Text = "Qtl. per Bag"
        '
        'ckg
        '
        Me.ckg.Location = New System.Drawing.Point(118, 73)
        Me.ckg.Name = "ckg"
        Me.ckg.Size = New System.Drawing.Size(100, 20)
        Me.ckg.TabIndex = 36
        Me.ckg.Text = "0"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(231, 55)
        Me.Label31.Name = "Label31"
        Me.Label31.TabIndex = 37
        Me.Label31.Text = "In Weight"
        '
        'cinw1
        '
        Me.cinw1.Location = New System.Drawing.Point(231, 73)
        Me.cinw1.Name = "cinw1"
        Me.cinw1.Size = New System.Drawing.Size(100, 20)
        Me.cinw1.TabIndex = 38
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Label40)
        Me.Panel6.Controls.Add(Me.BagTy)
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Location = New System.Drawing.Point(10, 152)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(150, 50)
        Me.Panel6.TabIndex = 39
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(5, 5)
        Me.Label40.Name = "Label40"
        Me.Label40.TabIndex = 40
        Me.Label40.Text = "Bag Type :"
        '
        'BagTy
        '
        Me.BagTy.Location = New System.Drawing.Point(5, 23)
        Me.BagTy.Name = "BagTy"
        Me.BagTy.Size = New System.Drawing.Size(135, 21)
        Me.BagTy.TabIndex = 41
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(170, 155)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 42
        Me.Label4.Text = "Unload Charge"
        '
        'cun
        '
        Me.cun.Location = New System.Drawing.Point(170, 175)
        Me.cun.Name = "cun"
        Me.cun.Size = New System.Drawing.Size(70, 20)
        Me.cun.TabIndex = 43
        Me.cun.Text = "0"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(250, 155)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 44
        Me.Label6.Text = "T.R. Charge"
        '
        'ctr
        '
        Me.ctr.Location = New System.Drawing.Point(250, 175)
        Me.ctr.Name = "ctr"
        Me.ctr.Size = New System.Drawing.Size(70, 20)
        Me.ctr.TabIndex = 45
        Me.ctr.Text = "0"
        '
        'rd11
        '
        Me.rd11.AutoSize = True
        Me.rd11.Location = New System.Drawing.Point(330, 153)
        Me.rd11.Name = "rd11"
        Me.rd11.Size = New System.Drawing.Size(80, 20)
        Me.rd11.TabIndex = 46
        Me.rd11.Text = "Shortage"
        Me.rd11.UseVisualStyleBackColor = True
        '
        'rd22
        '
        Me.rd22.AutoSize = True
        Me.rd22.Location = New System.Drawing.Point(330, 176)
        Me.rd22.Name = "rd22"
        Me.rd22.Size = New System.Drawing.Size(80, 20)
        Me.rd22.TabIndex = 47
        Me.rd22.Text = "Excess"
        Me.rd22.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(415, 155)
        Me.Label22.Name = "Label22"
        Me.Label22.TabIndex = 48
        Me.Label22.Text = "Short / Excess"
        '
        'rShEx
        '
        Me.rShEx.Location = New System.Drawing.Point(415, 175)
        Me.rShEx.Name = "rShEx"
        Me.rShEx.Size = New System.Drawing.Size(80, 20)
        Me.rShEx.TabIndex = 49
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(505, 155)
        Me.Label23.Name = "Label23"
        Me.Label23.TabIndex = 50
        Me.Label23.Text = "Qty in Qtl."
        '
        'rShExQt
        '
        Me.rShExQt.Location = New System.Drawing.Point(505, 175)
        Me.rShExQt.Name = "rShExQt"
        Me.rShExQt.Size = New System.Drawing.Size(65, 20)
        Me.rShExQt.TabIndex = 51
        Me.rShExQt.Text = "0"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(580, 155)
        Me.Label27.Name = "Label27"
        Me.Label27.TabIndex = 52
        Me.Label27.Text = "Rate"
        '
        'rShExRat
        '
        Me.rShExRat.Location = New System.Drawing.Point(580, 175)
        Me.rShExRat.Name = "rShExRat"
        Me.rShExRat.Size = New System.Drawing.Size(65, 20)
        Me.rShExRat.TabIndex = 53
        Me.rShExRat.Text = "0"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(655, 155)
        Me.Label30.Name = "Label30"
        Me.Label30.TabIndex = 54
        Me.Label30.Text = "Amount"
        '
        'rShExAmt
        '
        Me.rShExAmt.Location = New System.Drawing.Point(655, 175)
        Me.rShExAmt.Name = "rShExAmt"
        Me.rShExAmt.Size = New System.Drawing.Size(75, 20)
        Me.rShExAmt.TabIndex = 55
        Me.rShExAmt.Text = "0"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(740, 155)
        Me.Label25.Name = "Label25"
        Me.Label25.TabIndex = 56
        Me.Label25.Text = "Moisture Rate"
        '
        'moisRat
        '
        Me.moisRat.Location = New System.Drawing.Point(740, 175)
        Me.moisRat.Name = "moisRat"
        Me.moisRat.Size = New System.Drawing.Size(75, 20)
        Me.moisRat.TabIndex = 57
        Me.moisRat.Text = "0"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(825, 155)
        Me.Label28.Name = "Label28"
        Me.Label28.TabIndex = 58
        Me.Label28.Text = "Moisture Amt."
        '
        'moisAmt
        '
        Me.moisAmt.Location = New System.Drawing.Point(825, 175)
        Me.moisAmt.Name = "moisAmt"
        Me.moisAmt.Size = New System.Drawing.Size(75, 20)
        Me.moisAmt.TabIndex = 59
        Me.moisAmt.Text = "0"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(910, 155)
        Me.Label29.Name = "Label29"
        Me.Label29.TabIndex = 60
        Me.Label29.Text = "Other Less"
        '
        'OtherLess
        '
        Me.OtherLess.Location = New System.Drawing.Point(910, 175)
        Me.OtherLess.Name = "OtherLess"
        Me.OtherLess.Size = New System.Drawing.Size(150, 20)
        Me.OtherLess.TabIndex = 61
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(10, 213)
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 62
        Me.Label14.Text = "Item List"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(95, 213)
        Me.Label54.Name = "Label54"
        Me.Label54.TabIndex = 63
        Me.Label54.Text = "No. of  Items listed:"
        '
        'co
        '
        Me.co.AutoSize = True
        Me.co.Location = New System.Drawing.Point(210, 213)
        Me.co.Name = "co"
        Me.co.TabIndex = 64
        Me.co.Text = "0"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(330, 207)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(130, 26)
        Me.Button2.TabIndex = 65
        Me.Button2.Text = "Show All Receipt"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'exp_excel
        '
        Me.exp_excel.Location = New System.Drawing.Point(465, 207)
        Me.exp_excel.Name = "exp_excel"
        Me.exp_excel.Size = New System.Drawing.Size(120, 26)
        Me.exp_excel.TabIndex = 66
        Me.exp_excel.Text = "Export to Excel"
        Me.exp_excel.UseVisualStyleBackColor = True
        '
        'dgSum
        '
        Me.dgSum.Location = New System.Drawing.Point(590, 207)
        Me.dgSum.Name = "dgSum"
        Me.dgSum.Size = New System.Drawing.Size(140, 26)
        Me.dgSum.TabIndex = 67
        Me.dgSum.Text = "Sum of Selected Trans."
        Me.dgSum.UseVisualStyleBackColor = True
        '
        'dg1
        '
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Location = New System.Drawing.Point(10, 238)
        Me.dg1.Name = "dg1"
        Me.dg1.Size = New System.Drawing.Size(720, 300)
        Me.dg1.TabIndex = 68
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label17)
        Me.Panel3.Controls.Add(Me.dp1)
        Me.Panel3.Controls.Add(Me.Label18)
        Me.Panel3.Controls.Add(Me.dp2)
        Me.Panel3.Controls.Add(Me.Label53)
        Me.Panel3.Controls.Add(Me.cNam1)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.rNo1)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.rNo2)
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Controls.Add(Me.totSeller)
        Me.Panel3.Controls.Add(Me.Button5)
        Me.Panel3.Controls.Add(Me.Button7)
        Me.Panel3.Controls.Add(Me.Button14)
        Me.Panel3.Controls.Add(Me.totPeri)
        Me.Panel3.Controls.Add(Me.Button13)
        Me.Panel3.Controls.Add(Me.Button3)
        Me.Panel3.Controls.Add(Me.Button8)
        Me.Panel3.Controls.Add(Me.Button4)
        Me.Panel3.Controls.Add(Me.Button6)
        Me.Panel3.Controls.Add(Me.Button12)
        Me.Panel3.Controls.Add(Me.Button11)
        Me.Panel3.Controls.Add(Me.btnsave)
        Me.Panel3.Controls.Add(Me.Button20)
        Me.Panel3.Controls.Add(Me.Button10)
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Location = New System.Drawing.Point(740, 207)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(410, 372)
        Me.Panel3.TabIndex = 69
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(5, 9)
        Me.Label17.Name = "Label17"
        Me.Label17.TabIndex = 70
        Me.Label17.Text = "Start Date:"
        '
        'dp1
        '
        Me.dp1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dp1.Location = New System.Drawing.Point(75, 6)
        Me.dp1.Name = "dp1"
        Me.dp1.Size = New System.Drawing.Size(100, 20)
        Me.dp1.TabIndex = 71
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(200, 9)
        Me.Label18.Name = "Label18"
        Me.Label18.TabIndex = 72
        Me.Label18.Text = "End Date:"
        '
        'dp2
        '
        Me.dp2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dp2.Location = New System.Drawing.Point(265, 6)
        Me.dp2.Name = "dp2"
        Me.dp2.Size = New System.Drawing.Size(100, 20)
        Me.dp2.TabIndex = 73
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(5, 37)
        Me.Label53.Name = "Label53"
        Me.Label53.TabIndex = 74
        Me.Label53.Text = "Paddy :"
        '
        'cNam1
        '
        Me.cNam1.Location = New System.Drawing.Point(75, 34)
        Me.cNam1.Name = "cNam1"
        Me.cNam1.Size = New System.Drawing.Size(180, 21)
        Me.cNam1.TabIndex = 75
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(5, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 76
        Me.Label3.Text = "Start Receipt No:"
        '
        'rNo1
        '
        Me.rNo1.Location = New System.Drawing.Point(110, 62)
        Me.rNo1.Name = "rNo1"
        Me.rNo1.Size = New System.Drawing.Size(70, 21)
        Me.rNo1.TabIndex = 77
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(200, 65)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 78
        Me.Label5.Text = "End Receipt No:"
        '
        'rNo2
        '
        Me.rNo2.Location = New System.Drawing.Point(300, 62)
        Me.rNo2.Name = "rNo2"
        Me.rNo2.Size = New System.Drawing.Size(70, 21)
        Me.rNo2.TabIndex = 79
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(5, 92)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(128, 40)
        Me.Button1.TabIndex = 80
        Me.Button1.Text = "Selected Seller" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in the Period"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'totSeller
        '
        Me.totSeller.Location = New System.Drawing.Point(138, 92)
        Me.totSeller.Name = "totSeller"
        Me.totSeller.Size = New System.Drawing.Size(128, 40)
        Me.totSeller.TabIndex = 81
        Me.totSeller.Text = "Seller Statement" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in the Period"
        Me.totSeller.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(271, 92)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(128, 40)
        Me.Button5.TabIndex = 82
        Me.Button5.Text = "Seller && Paddy" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in the Period"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(5, 138)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(128, 40)
        Me.Button7.TabIndex = 83
        Me.Button7.Text = "Selected Paddy" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in the Period"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(138, 138)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(128, 40)
        Me.Button14.TabIndex = 84
        Me.Button14.Text = "Selected Vehicle" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in the Period"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'totPeri
        '
        Me.totPeri.Location = New System.Drawing.Point(271, 138)
        Me.totPeri.Name = "totPeri"
        Me.totPeri.Size = New System.Drawing.Size(128, 40)
        Me.totPeri.TabIndex = 85
        Me.totPeri.Text = "ALL Purchase" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in the Period"
        Me.totPeri.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(5, 184)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(128, 40)
        Me.Button13.TabIndex = 86
        Me.Button13.Text = "ALL Purchase Amount" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in the Period"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(138, 184)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(128, 40)
        Me.Button3.TabIndex = 87
        Me.Button3.Text = "Commodity-Wise" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Detail Report"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(271, 184)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(128, 40)
        Me.Button8.TabIndex = 88
        Me.Button8.Text = "Paddy-Wise" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Summary Report"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(5, 230)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(128, 40)
        Me.Button4.TabIndex = 89
        Me.Button4.Text = "Daywise Purchase" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Summary"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(138, 230)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(128, 40)
        Me.Button6.TabIndex = 90
        Me.Button6.Text = "Payments to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Paddy Suppliers"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(271, 230)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(128, 40)
        Me.Button12.TabIndex = 91
        Me.Button12.Text = "Paddy Party Dues" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in the Period"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(5, 276)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(128, 40)
        Me.Button11.TabIndex = 92
        Me.Button11.Text = "Paddy-Wise" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Rice Yield"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'btnsave
        '
        Me.btnsave.Location = New System.Drawing.Point(138, 276)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(128, 40)
        Me.btnsave.TabIndex = 93
        Me.btnsave.Text = "Calculate" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Rice Qty"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(271, 276)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(128, 40)
        Me.Button20.TabIndex = 94
        Me.Button20.Text = "Save PDF"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(5, 322)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(128, 40)
        Me.Button10.TabIndex = 95
        Me.Button10.Text = "Print Receipt ALL"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(10, 548)
        Me.Label19.Name = "Label19"
        Me.Label19.TabIndex = 96
        Me.Label19.Text = "TOTAL :"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(70, 548)
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 97
        Me.Label13.Text = "Bags :"
        '
        'totalB
        '
        Me.totalB.Location = New System.Drawing.Point(115, 545)
        Me.totalB.Name = "totalB"
        Me.totalB.Size = New System.Drawing.Size(65, 20)
        Me.totalB.TabIndex = 98
        Me.totalB.Text = "0"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(190, 548)
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 99
        Me.Label11.Text = "Quantity in Qtl.:"
        '
        'totalQ
        '
        Me.totalQ.Location = New System.Drawing.Point(290, 545)
        Me.totalQ.Name = "totalQ"
        Me.totalQ.Size = New System.Drawing.Size(80, 20)
        Me.totalQ.TabIndex = 100
        Me.totalQ.Text = "0"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(385, 548)
        Me.Label55.Name = "Label55"
        Me.Label55.TabIndex = 101
        Me.Label55.Text = "Total Amount :"
        '
        'totalAmt
        '
        Me.totalAmt.Location = New System.Drawing.Point(475, 545)
        Me.totalAmt.Name = "totalAmt"
        Me.totalAmt.Size = New System.Drawing.Size(100, 20)
        Me.totalAmt.TabIndex = 102
        Me.totalAmt.Text = "0"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(590, 548)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 103
        Me.Label7.Text = "Rice Qty :"
        '
        'totalR
        '
        Me.totalR.Location = New System.Drawing.Point(655, 545)
        Me.totalR.Name = "totalR"
        Me.totalR.Size = New System.Drawing.Size(75, 20)
        Me.totalR.TabIndex = 104
        Me.totalR.Text = "0"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Label45)
        Me.Panel5.Controls.Add(Me.gqty)
        Me.Panel5.Controls.Add(Me.Label52)
        Me.Panel5.Controls.Add(Me.pamt)
        Me.Panel5.Controls.Add(Me.Label46)
        Me.Panel5.Controls.Add(Me.uCh)
        Me.Panel5.Controls.Add(Me.Label50)
        Me.Panel5.Controls.Add(Me.kExp)
        Me.Panel5.Controls.Add(Me.Label51)
        Me.Panel5.Controls.Add(Me.adv)
        Me.Panel5.Controls.Add(Me.Label26)
        Me.Panel5.Controls.Add(Me.OtherAmt)
        Me.Panel5.Controls.Add(Me.Label15)
        Me.Panel5.Controls.Add(Me.gamt)
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Location = New System.Drawing.Point(10, 575)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(720, 52)
        Me.Panel5.TabIndex = 105
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(5, 5)
        Me.Label45.Name = "Label45"
        Me.Label45.TabIndex = 106
        Me.Label45.Text = "Total Qty in Qtl."
        '
        'gqty
        '
        Me.gqty.Location = New System.Drawing.Point(5, 24)
        Me.gqty.Name = "gqty"
        Me.gqty.Size = New System.Drawing.Size(95, 20)
        Me.gqty.TabIndex = 107
        Me.gqty.Text = "0"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(107, 5)
        Me.Label52.Name = "Label52"
        Me.Label52.TabIndex = 108
        Me.Label52.Text = "Paddy Amount"
        '
        'pamt
        '
        Me.pamt.Location = New System.Drawing.Point(107, 24)
        Me.pamt.Name = "pamt"
        Me.pamt.Size = New System.Drawing.Size(95, 20)
        Me.pamt.TabIndex = 109
        Me.pamt.Text = "0"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(209, 5)
        Me.Label46.Name = "Label46"
        Me.Label46.TabIndex = 110
        Me.Label46.Text = "Bag Charge (+)"
        '
        'uCh
        '
        Me.uCh.Location = New System.Drawing.Point(209, 24)
        Me.uCh.Name = "uCh"
        Me.uCh.Size = New System.Drawing.Size(95, 20)
        Me.uCh.TabIndex = 111
        Me.uCh.Text = "0"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(311, 5)
        Me.Label50.Name = "Label50"
        Me.Label50.TabIndex = 112
        Me.Label50.Text = "Khoraki Exp. (+)"
        '
        'kExp
        '
        Me.kExp.Location = New System.Drawing.Point(311, 24)
        Me.kExp.Name = "kExp"
        Me.kExp.Size = New System.Drawing.Size(95, 20)
        Me.kExp.TabIndex = 113
        Me.kExp.Text = "0"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(413, 5)
        Me.Label51.Name = "Label51"
        Me.Label51.TabIndex = 114
        Me.Label51.Text = "Advance (-)"
        '
        'adv
        '
        Me.adv.Location = New System.Drawing.Point(413, 24)
        Me.adv.Name = "adv"
        Me.adv.Size = New System.Drawing.Size(95, 20)
        Me.adv.TabIndex = 115
        Me.adv.Text = "0"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(515, 5)
        Me.Label26.Name = "Label26"
        Me.Label26.TabIndex = 116
        Me.Label26.Text = "Other Amount (-)"
        '
        'OtherAmt
        '
        Me.OtherAmt.Location = New System.Drawing.Point(515, 24)
        Me.OtherAmt.Name = "OtherAmt"
        Me.OtherAmt.Size = New System.Drawing.Size(95, 20)
        Me.OtherAmt.TabIndex = 117
        Me.OtherAmt.Text = "0"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(617, 5)
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 118
        Me.Label15.Text = "Net Amount :"
        '
        'gamt
        '
        Me.gamt.Location = New System.Drawing.Point(617, 24)
        Me.gamt.Name = "gamt"
        Me.gamt.Size = New System.Drawing.Size(95, 20)
        Me.gamt.TabIndex = 119
        Me.gamt.Text = "0"
        '
        'PurchasePaddysReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1160, 640)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.rNo)
        Me.Controls.Add(Me.downMemo)
        Me.Controls.Add(Me.upMemo)
        Me.Controls.Add(Me.cnew)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.rdat)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.rBuy)
        Me.Controls.Add(Me.creaSunCr)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.rAdd)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.tno)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.vFare)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.vno)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.rrem)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cun)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ctr)
        Me.Controls.Add(Me.rd11)
        Me.Controls.Add(Me.rd22)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.rShEx)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.rShExQt)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.rShExRat)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.rShExAmt)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.moisRat)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.moisAmt)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.OtherLess)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label54)
        Me.Controls.Add(Me.co)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.exp_excel)
        Me.Controls.Add(Me.dgSum)
        Me.Controls.Add(Me.dg1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.totalB)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.totalQ)
        Me.Controls.Add(Me.Label55)
        Me.Controls.Add(Me.totalAmt)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.totalR)
        Me.Controls.Add(Me.Panel5)
        Me.Name = "PurchasePaddysReport"
        Me.Text = "Paddy Purchase Report"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
