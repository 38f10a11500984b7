Partial Class SaleOthersReport
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.crem = New System.Windows.Forms.ComboBox()
        Me.OtherLess3 = New System.Windows.Forms.ComboBox()
        Me.OtherLess2 = New System.Windows.Forms.ComboBox()
        Me.OtherLess1 = New System.Windows.Forms.ComboBox()
        Me.OtherAmt3 = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.OtherAmt2 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.PanelBnk = New System.Windows.Forms.Panel()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.dchno = New System.Windows.Forms.TextBox()
        Me.OtherAmt1 = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.cNo2 = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.cNo1 = New System.Windows.Forms.ComboBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.comm1 = New System.Windows.Forms.ComboBox()
        Me.totPeri = New System.Windows.Forms.Button()
        Me.dp2 = New System.Windows.Forms.DateTimePicker()
        Me.totSeller = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.dp1 = New System.Windows.Forms.DateTimePicker()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.cdat = New System.Windows.Forms.DateTimePicker()
        Me.rd22 = New System.Windows.Forms.RadioButton()
        Me.creaSunCr = New System.Windows.Forms.Button()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.cnew = New System.Windows.Forms.Button()
        Me.rd33 = New System.Windows.Forms.RadioButton()
        Me.rd11 = New System.Windows.Forms.RadioButton()
        Me.pur_gb1 = New System.Windows.Forms.GroupBox()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.TyNa = New System.Windows.Forms.ComboBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.lessRat = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.CGSTamt = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.CGSTrat = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.ckg = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.amt = New System.Windows.Forms.TextBox()
        Me.net = New System.Windows.Forms.TextBox()
        Me.rat = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.less = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.comm = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.qt = New System.Windows.Forms.TextBox()
        Me.bag = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.delete_item = New System.Windows.Forms.Button()
        Me.bsave_1 = New System.Windows.Forms.Button()
        Me.fAmt = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cAdd = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cBuy = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.vno = New System.Windows.Forms.ComboBox()
        Me.upMemo = New System.Windows.Forms.Button()
        Me.downMemo = New System.Windows.Forms.Button()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.tno = New System.Windows.Forms.ComboBox()
        Me.cNo = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.lna = New System.Windows.Forms.ComboBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.PanelBankto = New System.Windows.Forms.Panel()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.toBan = New System.Windows.Forms.ComboBox()
        Me.idno = New System.Windows.Forms.ComboBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.toAcno = New System.Windows.Forms.ComboBox()
        Me.rd2 = New System.Windows.Forms.RadioButton()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.rd1 = New System.Windows.Forms.RadioButton()
        Me.bal = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.toBal = New System.Windows.Forms.TextBox()
        Me.PanBran = New System.Windows.Forms.Panel()
        Me.UpdateBran = New System.Windows.Forms.Button()
        Me.foil = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.net1 = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.ffaR = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.oilR = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.oilP = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.ffa = New System.Windows.Forms.TextBox()
        Me.oil = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.brQ = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.ttax = New System.Windows.Forms.TextBox()
        Me.lnagrp = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.showAll = New System.Windows.Forms.Button()
        Me.rd44 = New System.Windows.Forms.RadioButton()
        Me.tTy = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.SAVE = New System.Windows.Forms.Button()
        Me.exp_excel = New System.Windows.Forms.Button()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.totQ = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.co = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.new_inv = New System.Windows.Forms.Button()
        Me.totB = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.dgSum = New System.Windows.Forms.Button()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.Panel11.SuspendLayout()
        Me.PanelBnk.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.pur_gb1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.PanelBankto.SuspendLayout()
        Me.PanBran.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.crem)
        Me.Panel11.Controls.Add(Me.OtherLess3)
        Me.Panel11.Controls.Add(Me.OtherLess2)
        Me.Panel11.Controls.Add(Me.OtherLess1)
        Me.Panel11.Controls.Add(Me.OtherAmt3)
        Me.Panel11.Controls.Add(Me.Label60)
        Me.Panel11.Controls.Add(Me.Label61)
        Me.Panel11.Controls.Add(Me.OtherAmt2)
        Me.Panel11.Controls.Add(Me.Label1)
        Me.Panel11.Controls.Add(Me.Label59)
        Me.Panel11.Controls.Add(Me.PanelBnk)
        Me.Panel11.Controls.Add(Me.OtherAmt1)
        Me.Panel11.Controls.Add(Me.Panel3)
        Me.Panel11.Controls.Add(Me.Label56)
        Me.Panel11.Controls.Add(Me.cdat)
        Me.Panel11.Controls.Add(Me.rd22)
        Me.Panel11.Controls.Add(Me.creaSunCr)
        Me.Panel11.Controls.Add(Me.Label57)
        Me.Panel11.Controls.Add(Me.cnew)
        Me.Panel11.Controls.Add(Me.rd33)
        Me.Panel11.Controls.Add(Me.rd11)
        Me.Panel11.Controls.Add(Me.pur_gb1)
        Me.Panel11.Controls.Add(Me.fAmt)
        Me.Panel11.Controls.Add(Me.Label15)
        Me.Panel11.Controls.Add(Me.cAdd)
        Me.Panel11.Controls.Add(Me.Label10)
        Me.Panel11.Controls.Add(Me.Label8)
        Me.Panel11.Controls.Add(Me.cBuy)
        Me.Panel11.Controls.Add(Me.Label9)
        Me.Panel11.Controls.Add(Me.vno)
        Me.Panel11.Controls.Add(Me.upMemo)
        Me.Panel11.Controls.Add(Me.downMemo)
        Me.Panel11.Controls.Add(Me.Label21)
        Me.Panel11.Controls.Add(Me.Label25)
        Me.Panel11.Controls.Add(Me.tno)
        Me.Panel11.Controls.Add(Me.cNo)
        Me.Panel11.Controls.Add(Me.Label20)
        Me.Panel11.Controls.Add(Me.Label29)
        Me.Panel11.Controls.Add(Me.lna)
        Me.Panel11.Controls.Add(Me.Label45)
        Me.Panel11.Location = New System.Drawing.Point(0, 29)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(1280, 287)
        Me.Panel11.TabIndex = 1430
        '
        'crem
        '
        Me.crem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.crem.FormatString = "N0"
        Me.crem.FormattingEnabled = True
        Me.crem.Location = New System.Drawing.Point(510, 41)
        Me.crem.Name = "crem"
        Me.crem.Size = New System.Drawing.Size(124, 23)
        Me.crem.TabIndex = 5030
        '
        'OtherLess3
        '
        Me.OtherLess3.FormattingEnabled = True
        Me.OtherLess3.Location = New System.Drawing.Point(285, 228)
        Me.OtherLess3.Name = "OtherLess3"
        Me.OtherLess3.Size = New System.Drawing.Size(178, 21)
        Me.OtherLess3.TabIndex = 5029
        Me.OtherLess3.Visible = False
        '
        'OtherLess2
        '
        Me.OtherLess2.FormattingEnabled = True
        Me.OtherLess2.Location = New System.Drawing.Point(285, 200)
        Me.OtherLess2.Name = "OtherLess2"
        Me.OtherLess2.Size = New System.Drawing.Size(180, 21)
        Me.OtherLess2.TabIndex = 5028
        '
        'OtherLess1
        '
        Me.OtherLess1.FormattingEnabled = True
        Me.OtherLess1.Location = New System.Drawing.Point(386, 171)
        Me.OtherLess1.Name = "OtherLess1"
        Me.OtherLess1.Size = New System.Drawing.Size(79, 21)
        Me.OtherLess1.TabIndex = 5027
        Me.OtherLess1.Text = "0"
        '
        'OtherAmt3
        '
        Me.OtherAmt3.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OtherAmt3.Location = New System.Drawing.Point(547, 230)
        Me.OtherAmt3.Name = "OtherAmt3"
        Me.OtherAmt3.Size = New System.Drawing.Size(77, 22)
        Me.OtherAmt3.TabIndex = 319
        Me.OtherAmt3.Text = "0"
        Me.OtherAmt3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.OtherAmt3.Visible = False
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(471, 233)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(72, 16)
        Me.Label60.TabIndex = 5026
        Me.Label60.Text = "Amount 3:"
        Me.Label60.Visible = False
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(175, 231)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(110, 16)
        Me.Label61.TabIndex = 5025
        Me.Label61.Text = "Other Charges 3"
        Me.Label61.Visible = False
        '
        'OtherAmt2
        '
        Me.OtherAmt2.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OtherAmt2.Location = New System.Drawing.Point(547, 202)
        Me.OtherAmt2.Name = "OtherAmt2"
        Me.OtherAmt2.Size = New System.Drawing.Size(77, 22)
        Me.OtherAmt2.TabIndex = 317
        Me.OtherAmt2.Text = "0"
        Me.OtherAmt2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(471, 205)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 16)
        Me.Label1.TabIndex = 5022
        Me.Label1.Text = "Amount 2:"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(175, 203)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(110, 16)
        Me.Label59.TabIndex = 5021
        Me.Label59.Text = "Other Charges 2"
        Me.Label59.Visible = False
        '
        'PanelBnk
        '
        Me.PanelBnk.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PanelBnk.Controls.Add(Me.Label32)
        Me.PanelBnk.Controls.Add(Me.Label33)
        Me.PanelBnk.Controls.Add(Me.dchno)
        Me.PanelBnk.Location = New System.Drawing.Point(8, 435)
        Me.PanelBnk.Name = "PanelBnk"
        Me.PanelBnk.Size = New System.Drawing.Size(121, 38)
        Me.PanelBnk.TabIndex = 2363
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(199, 13)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(181, 15)
        Me.Label32.TabIndex = 1526
        Me.Label32.Text = "(Cheque No, Bank Name, Date)"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(8, 11)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(193, 18)
        Me.Label33.TabIndex = 1429
        Me.Label33.Text = "Received Cheque Details:"
        '
        'dchno
        '
        Me.dchno.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dchno.Location = New System.Drawing.Point(383, 9)
        Me.dchno.Name = "dchno"
        Me.dchno.Size = New System.Drawing.Size(378, 22)
        Me.dchno.TabIndex = 1483
        '
        'OtherAmt1
        '
        Me.OtherAmt1.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OtherAmt1.Location = New System.Drawing.Point(547, 173)
        Me.OtherAmt1.Name = "OtherAmt1"
        Me.OtherAmt1.Size = New System.Drawing.Size(77, 22)
        Me.OtherAmt1.TabIndex = 315
        Me.OtherAmt1.Text = "0"
        Me.OtherAmt1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel3.Controls.Add(Me.Button25)
        Me.Panel3.Controls.Add(Me.Button24)
        Me.Panel3.Controls.Add(Me.Button23)
        Me.Panel3.Controls.Add(Me.Button22)
        Me.Panel3.Controls.Add(Me.Button21)
        Me.Panel3.Controls.Add(Me.Button20)
        Me.Panel3.Controls.Add(Me.cNo2)
        Me.Panel3.Controls.Add(Me.Label28)
        Me.Panel3.Controls.Add(Me.cNo1)
        Me.Panel3.Controls.Add(Me.Label62)
        Me.Panel3.Controls.Add(Me.Button19)
        Me.Panel3.Controls.Add(Me.Button18)
        Me.Panel3.Controls.Add(Me.Button17)
        Me.Panel3.Controls.Add(Me.Button13)
        Me.Panel3.Controls.Add(Me.Button16)
        Me.Panel3.Controls.Add(Me.Button15)
        Me.Panel3.Controls.Add(Me.Button10)
        Me.Panel3.Controls.Add(Me.Button8)
        Me.Panel3.Controls.Add(Me.Button7)
        Me.Panel3.Controls.Add(Me.Button6)
        Me.Panel3.Controls.Add(Me.Label17)
        Me.Panel3.Controls.Add(Me.comm1)
        Me.Panel3.Controls.Add(Me.totPeri)
        Me.Panel3.Controls.Add(Me.dp2)
        Me.Panel3.Controls.Add(Me.totSeller)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.dp1)
        Me.Panel3.Location = New System.Drawing.Point(650, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(617, 271)
        Me.Panel3.TabIndex = 2348
        '
        'Button21
        '
        Me.Button21.BackColor = System.Drawing.Color.Yellow
        Me.Button21.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button21.Location = New System.Drawing.Point(171, 227)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(167, 30)
        Me.Button21.TabIndex = 5039
        Me.Button21.Text = "Comm. Sale to the Buyer"
        Me.Button21.UseVisualStyleBackColor = False
        '
        'Button20
        '
        Me.Button20.BackColor = System.Drawing.Color.Lime
        Me.Button20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button20.Location = New System.Drawing.Point(10, 140)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(146, 30)
        Me.Button20.TabIndex = 5038
        Me.Button20.Text = "Save PDF"
        Me.Button20.UseVisualStyleBackColor = False
        '
        'cNo2
        '
        Me.cNo2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cNo2.FormatString = "N0"
        Me.cNo2.FormattingEnabled = True
        Me.cNo2.Location = New System.Drawing.Point(528, 201)
        Me.cNo2.Name = "cNo2"
        Me.cNo2.Size = New System.Drawing.Size(61, 24)
        Me.cNo2.TabIndex = 5037
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(406, 205)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(100, 16)
        Me.Label28.TabIndex = 5036
        Me.Label28.Text = "End Memo No:"
        '
        'cNo1
        '
        Me.cNo1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cNo1.FormatString = "N0"
        Me.cNo1.FormattingEnabled = True
        Me.cNo1.Location = New System.Drawing.Point(528, 165)
        Me.cNo1.Name = "cNo1"
        Me.cNo1.Size = New System.Drawing.Size(61, 24)
        Me.cNo1.TabIndex = 5035
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(406, 169)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(106, 16)
        Me.Label62.TabIndex = 5034
        Me.Label62.Text = "Start Memo No:"
        '
        'Button19
        '
        Me.Button19.BackColor = System.Drawing.Color.Cyan
        Me.Button19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button19.Location = New System.Drawing.Point(406, 235)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(184, 23)
        Me.Button19.TabIndex = 5033
        Me.Button19.Text = "Print Memo ALL"
        Me.Button19.UseVisualStyleBackColor = False
        '
        'Button18
        '
        Me.Button18.BackColor = System.Drawing.Color.Yellow
        Me.Button18.Font = New System.Drawing.Font("Cambria", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button18.Location = New System.Drawing.Point(11, 183)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(146, 40)
        Me.Button18.TabIndex = 5032
        Me.Button18.Text = "Sale for Remark" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in the Period" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Button18.UseVisualStyleBackColor = False
        '
        'Button17
        '
        Me.Button17.BackColor = System.Drawing.Color.Cyan
        Me.Button17.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button17.Location = New System.Drawing.Point(10, 104)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(147, 30)
        Me.Button17.TabIndex = 2358
        Me.Button17.Text = "ALL Sale Details"
        Me.Button17.UseVisualStyleBackColor = False
        '
        'Button13
        '
        Me.Button13.BackColor = System.Drawing.Color.Cyan
        Me.Button13.Font = New System.Drawing.Font("Cambria", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button13.Location = New System.Drawing.Point(301, 151)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(79, 57)
        Me.Button13.TabIndex = 2357
        Me.Button13.Text = "Commodity Credit Sale" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Detail"
        Me.Button13.UseVisualStyleBackColor = False
        '
        'Button16
        '
        Me.Button16.BackColor = System.Drawing.Color.Cyan
        Me.Button16.Font = New System.Drawing.Font("Cambria", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button16.Location = New System.Drawing.Point(222, 150)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(73, 57)
        Me.Button16.TabIndex = 2356
        Me.Button16.Text = "Commodity Cash Sale" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Detail"
        Me.Button16.UseVisualStyleBackColor = False
        '
        'Button15
        '
        Me.Button15.BackColor = System.Drawing.Color.Cyan
        Me.Button15.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button15.Location = New System.Drawing.Point(222, 46)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(158, 38)
        Me.Button15.TabIndex = 2353
        Me.Button15.Text = "Periodic Selected Commodity Sale"
        Me.Button15.UseVisualStyleBackColor = False
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button10.Font = New System.Drawing.Font("Cambria", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.Location = New System.Drawing.Point(387, 88)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(70, 55)
        Me.Button10.TabIndex = 1426
        Me.Button10.Text = "Periodic ALL Sale"
        Me.Button10.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button8.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Location = New System.Drawing.Point(385, 47)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(146, 38)
        Me.Button8.TabIndex = 1425
        Me.Button8.Text = "Periodic Cash Receive from Rice Party"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button7.Font = New System.Drawing.Font("Cambria", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(301, 87)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(79, 55)
        Me.Button7.TabIndex = 1424
        Me.Button7.Text = "Periodic Credit Sale" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Detail"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button6.Font = New System.Drawing.Font("Cambria", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(222, 87)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(73, 55)
        Me.Button6.TabIndex = 1423
        Me.Button6.Text = "Periodic Cash Sale" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Detail"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(240, 19)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(80, 15)
        Me.Label17.TabIndex = 1421
        Me.Label17.Text = "Commodity : "
        '
        'comm1
        '
        Me.comm1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comm1.FormatString = "N0"
        Me.comm1.FormattingEnabled = True
        Me.comm1.Location = New System.Drawing.Point(326, 19)
        Me.comm1.Name = "comm1"
        Me.comm1.Size = New System.Drawing.Size(205, 21)
        Me.comm1.TabIndex = 1422
        '
        'totPeri
        '
        Me.totPeri.BackColor = System.Drawing.Color.Cyan
        Me.totPeri.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.totPeri.Location = New System.Drawing.Point(10, 72)
        Me.totPeri.Name = "totPeri"
        Me.totPeri.Size = New System.Drawing.Size(147, 26)
        Me.totPeri.TabIndex = 433
        Me.totPeri.Text = "Summary Sale"
        Me.totPeri.UseVisualStyleBackColor = False
        '
        'dp2
        '
        Me.dp2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dp2.Location = New System.Drawing.Point(71, 41)
        Me.dp2.Name = "dp2"
        Me.dp2.Size = New System.Drawing.Size(85, 20)
        Me.dp2.TabIndex = 10
        '
        'totSeller
        '
        Me.totSeller.BackColor = System.Drawing.Color.Yellow
        Me.totSeller.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.totSeller.Location = New System.Drawing.Point(10, 226)
        Me.totSeller.Name = "totSeller"
        Me.totSeller.Size = New System.Drawing.Size(147, 30)
        Me.totSeller.TabIndex = 431
        Me.totSeller.Text = "Sale to the Buyer"
        Me.totSeller.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(2, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 13)
        Me.Label2.TabIndex = 77
        Me.Label2.Text = "Start Date:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(7, 43)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(64, 13)
        Me.Label16.TabIndex = 77
        Me.Label16.Text = "End Date:"
        '
        'dp1
        '
        Me.dp1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dp1.Location = New System.Drawing.Point(71, 15)
        Me.dp1.Name = "dp1"
        Me.dp1.Size = New System.Drawing.Size(85, 20)
        Me.dp1.TabIndex = 9
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(471, 176)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(72, 16)
        Me.Label56.TabIndex = 5017
        Me.Label56.Text = "Amount 1:"
        '
        'cdat
        '
        Me.cdat.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.cdat.Location = New System.Drawing.Point(199, 42)
        Me.cdat.Name = "cdat"
        Me.cdat.Size = New System.Drawing.Size(95, 20)
        Me.cdat.TabIndex = 9
        '
        'rd22
        '
        Me.rd22.AutoSize = True
        Me.rd22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rd22.Location = New System.Drawing.Point(11, 48)
        Me.rd22.Name = "rd22"
        Me.rd22.Size = New System.Drawing.Size(121, 20)
        Me.rd22.TabIndex = 2385
        Me.rd22.Text = "NEFT / RTGS"
        Me.rd22.UseVisualStyleBackColor = True
        '
        'creaSunCr
        '
        Me.creaSunCr.BackColor = System.Drawing.Color.Yellow
        Me.creaSunCr.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.creaSunCr.Location = New System.Drawing.Point(403, 72)
        Me.creaSunCr.Name = "creaSunCr"
        Me.creaSunCr.Size = New System.Drawing.Size(156, 23)
        Me.creaSunCr.TabIndex = 2380
        Me.creaSunCr.Text = "Create Buyer Ledger"
        Me.creaSunCr.UseVisualStyleBackColor = False
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(290, 173)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(92, 16)
        Me.Label57.TabIndex = 5016
        Me.Label57.Text = "Discount in %"
        '
        'cnew
        '
        Me.cnew.BackColor = System.Drawing.Color.Yellow
        Me.cnew.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cnew.Location = New System.Drawing.Point(331, 9)
        Me.cnew.Name = "cnew"
        Me.cnew.Size = New System.Drawing.Size(103, 26)
        Me.cnew.TabIndex = 246
        Me.cnew.Text = "New Memo"
        Me.cnew.UseVisualStyleBackColor = False
        '
        'rd33
        '
        Me.rd33.AutoSize = True
        Me.rd33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rd33.Location = New System.Drawing.Point(12, 81)
        Me.rd33.Name = "rd33"
        Me.rd33.Size = New System.Drawing.Size(67, 20)
        Me.rd33.TabIndex = 2371
        Me.rd33.Text = "Credit"
        Me.rd33.UseVisualStyleBackColor = True
        '
        'rd11
        '
        Me.rd11.AutoSize = True
        Me.rd11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rd11.Location = New System.Drawing.Point(12, 13)
        Me.rd11.Name = "rd11"
        Me.rd11.Size = New System.Drawing.Size(61, 20)
        Me.rd11.TabIndex = 2369
        Me.rd11.Text = "Cash"
        Me.rd11.UseVisualStyleBackColor = True
        '
        'pur_gb1
        '
        Me.pur_gb1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pur_gb1.Controls.Add(Me.Button11)
        Me.pur_gb1.Controls.Add(Me.Button5)
        Me.pur_gb1.Controls.Add(Me.TyNa)
        Me.pur_gb1.Controls.Add(Me.Label58)
        Me.pur_gb1.Controls.Add(Me.lessRat)
        Me.pur_gb1.Controls.Add(Me.Label49)
        Me.pur_gb1.Controls.Add(Me.Label47)
        Me.pur_gb1.Controls.Add(Me.Panel4)
        Me.pur_gb1.Controls.Add(Me.ckg)
        Me.pur_gb1.Controls.Add(Me.Label22)
        Me.pur_gb1.Controls.Add(Me.Button4)
        Me.pur_gb1.Controls.Add(Me.amt)
        Me.pur_gb1.Controls.Add(Me.net)
        Me.pur_gb1.Controls.Add(Me.rat)
        Me.pur_gb1.Controls.Add(Me.Label23)
        Me.pur_gb1.Controls.Add(Me.less)
        Me.pur_gb1.Controls.Add(Me.Label14)
        Me.pur_gb1.Controls.Add(Me.comm)
        Me.pur_gb1.Controls.Add(Me.Label38)
        Me.pur_gb1.Controls.Add(Me.Label19)
        Me.pur_gb1.Controls.Add(Me.qt)
        Me.pur_gb1.Controls.Add(Me.bag)
        Me.pur_gb1.Controls.Add(Me.Label5)
        Me.pur_gb1.Controls.Add(Me.Label6)
        Me.pur_gb1.Controls.Add(Me.delete_item)
        Me.pur_gb1.Controls.Add(Me.bsave_1)
        Me.pur_gb1.Location = New System.Drawing.Point(11, 132)
        Me.pur_gb1.Name = "pur_gb1"
        Me.pur_gb1.Size = New System.Drawing.Size(625, 29)
        Me.pur_gb1.TabIndex = 1444
        Me.pur_gb1.TabStop = False
        Me.pur_gb1.Visible = False
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.Lime
        Me.Button11.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.Location = New System.Drawing.Point(201, 59)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(117, 26)
        Me.Button11.TabIndex = 5028
        Me.Button11.Text = "New Bag"
        Me.Button11.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Cyan
        Me.Button5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(369, 83)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(178, 23)
        Me.Button5.TabIndex = 5027
        Me.Button5.Text = "Create Other Charge Ledger"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'TyNa
        '
        Me.TyNa.Font = New System.Drawing.Font("Cambria", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TyNa.FormatString = "N0"
        Me.TyNa.FormattingEnabled = True
        Me.TyNa.Location = New System.Drawing.Point(201, 34)
        Me.TyNa.Name = "TyNa"
        Me.TyNa.Size = New System.Drawing.Size(138, 20)
        Me.TyNa.TabIndex = 300
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(206, 13)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(74, 15)
        Me.Label58.TabIndex = 5019
        Me.Label58.Text = "Bag Name :"
        '
        'lessRat
        '
        Me.lessRat.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lessRat.Location = New System.Drawing.Point(940, 37)
        Me.lessRat.Name = "lessRat"
        Me.lessRat.Size = New System.Drawing.Size(61, 22)
        Me.lessRat.TabIndex = 310
        Me.lessRat.Text = "0"
        Me.lessRat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(944, 15)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(50, 16)
        Me.Label49.TabIndex = 3022
        Me.Label49.Text = "% Less"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(662, 16)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(57, 16)
        Me.Label47.TabIndex = 3020
        Me.Label47.Text = "Amount"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel4.Controls.Add(Me.CGSTamt)
        Me.Panel4.Controls.Add(Me.Label41)
        Me.Panel4.Controls.Add(Me.CGSTrat)
        Me.Panel4.Controls.Add(Me.Label36)
        Me.Panel4.Controls.Add(Me.Label39)
        Me.Panel4.Location = New System.Drawing.Point(754, 13)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(180, 64)
        Me.Panel4.TabIndex = 308
        '
        'CGSTamt
        '
        Me.CGSTamt.BackColor = System.Drawing.Color.White
        Me.CGSTamt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CGSTamt.Location = New System.Drawing.Point(105, 26)
        Me.CGSTamt.Name = "CGSTamt"
        Me.CGSTamt.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CGSTamt.Size = New System.Drawing.Size(66, 20)
        Me.CGSTamt.TabIndex = 309
        Me.CGSTamt.Text = "0"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(39, 7)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(58, 15)
        Me.Label41.TabIndex = 5114
        Me.Label41.Text = "Rate in %"
        '
        'CGSTrat
        '
        Me.CGSTrat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CGSTrat.Location = New System.Drawing.Point(40, 26)
        Me.CGSTrat.Name = "CGSTrat"
        Me.CGSTrat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CGSTrat.Size = New System.Drawing.Size(57, 20)
        Me.CGSTrat.TabIndex = 306
        Me.CGSTrat.Text = "0"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(123, 6)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(36, 15)
        Me.Label36.TabIndex = 5115
        Me.Label36.Text = "Amt :"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(4, 28)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(30, 15)
        Me.Label39.TabIndex = 5113
        Me.Label39.Text = "GST" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'ckg
        '
        Me.ckg.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckg.Location = New System.Drawing.Point(422, 35)
        Me.ckg.Name = "ckg"
        Me.ckg.Size = New System.Drawing.Size(71, 22)
        Me.ckg.TabIndex = 302
        Me.ckg.Text = "50"
        Me.ckg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(419, 16)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(83, 16)
        Me.Label22.TabIndex = 3003
        Me.Label22.Text = "Kg. per Bag"
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Lime
        Me.Button4.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(18, 59)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(156, 26)
        Me.Button4.TabIndex = 2384
        Me.Button4.Text = "New Commo."
        Me.Button4.UseVisualStyleBackColor = False
        '
        'amt
        '
        Me.amt.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.amt.Location = New System.Drawing.Point(658, 36)
        Me.amt.Name = "amt"
        Me.amt.Size = New System.Drawing.Size(90, 22)
        Me.amt.TabIndex = 305
        Me.amt.Text = "0"
        Me.amt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'net
        '
        Me.net.BackColor = System.Drawing.Color.White
        Me.net.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.net.Location = New System.Drawing.Point(1106, 35)
        Me.net.Name = "net"
        Me.net.Size = New System.Drawing.Size(88, 22)
        Me.net.TabIndex = 312
        Me.net.Text = "0"
        Me.net.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rat
        '
        Me.rat.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rat.Location = New System.Drawing.Point(582, 36)
        Me.rat.Name = "rat"
        Me.rat.Size = New System.Drawing.Size(65, 22)
        Me.rat.TabIndex = 304
        Me.rat.Text = "0"
        Me.rat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(1109, 15)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(82, 16)
        Me.Label23.TabIndex = 1427
        Me.Label23.Text = "Net Amount"
        '
        'less
        '
        Me.less.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.less.Location = New System.Drawing.Point(1015, 36)
        Me.less.Name = "less"
        Me.less.Size = New System.Drawing.Size(70, 22)
        Me.less.TabIndex = 311
        Me.less.Text = "0"
        Me.less.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(583, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(67, 16)
        Me.Label14.TabIndex = 1421
        Me.Label14.Text = "Rate/ Qtl."
        '
        'comm
        '
        Me.comm.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comm.FormatString = "N0"
        Me.comm.FormattingEnabled = True
        Me.comm.Location = New System.Drawing.Point(10, 33)
        Me.comm.Name = "comm"
        Me.comm.Size = New System.Drawing.Size(185, 20)
        Me.comm.TabIndex = 299
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(45, 13)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(78, 16)
        Me.Label38.TabIndex = 231
        Me.Label38.Text = "Commodity : "
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(1008, 17)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(89, 16)
        Me.Label19.TabIndex = 1425
        Me.Label19.Text = "Less Amount"
        '
        'qt
        '
        Me.qt.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qt.Location = New System.Drawing.Point(499, 36)
        Me.qt.Name = "qt"
        Me.qt.Size = New System.Drawing.Size(76, 22)
        Me.qt.TabIndex = 303
        Me.qt.Text = "0"
        Me.qt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'bag
        '
        Me.bag.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bag.Location = New System.Drawing.Point(345, 35)
        Me.bag.Name = "bag"
        Me.bag.Size = New System.Drawing.Size(71, 22)
        Me.bag.TabIndex = 301
        Me.bag.Text = "1"
        Me.bag.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(342, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 16)
        Me.Label5.TabIndex = 1417
        Me.Label5.Text = "No.of Bags"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(514, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 16)
        Me.Label6.TabIndex = 1418
        Me.Label6.Text = "Quintal"
        '
        'delete_item
        '
        Me.delete_item.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.delete_item.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.delete_item.Location = New System.Drawing.Point(1105, 67)
        Me.delete_item.Name = "delete_item"
        Me.delete_item.Size = New System.Drawing.Size(100, 30)
        Me.delete_item.TabIndex = 56
        Me.delete_item.Text = " Delete Item"
        Me.delete_item.UseVisualStyleBackColor = False
        '
        'bsave_1
        '
        Me.bsave_1.BackColor = System.Drawing.Color.Lime
        Me.bsave_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bsave_1.Location = New System.Drawing.Point(994, 67)
        Me.bsave_1.Name = "bsave_1"
        Me.bsave_1.Size = New System.Drawing.Size(102, 30)
        Me.bsave_1.TabIndex = 313
        Me.bsave_1.Text = "Save Item"
        Me.bsave_1.UseVisualStyleBackColor = False
        '
        'fAmt
        '
        Me.fAmt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fAmt.Location = New System.Drawing.Point(514, 256)
        Me.fAmt.Name = "fAmt"
        Me.fAmt.Size = New System.Drawing.Size(110, 22)
        Me.fAmt.TabIndex = 320
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(439, 14)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(69, 15)
        Me.Label15.TabIndex = 1453
        Me.Label15.Text = "Vehicle No."
        '
        'cAdd
        '
        Me.cAdd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cAdd.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cAdd.Location = New System.Drawing.Point(199, 102)
        Me.cAdd.Multiline = True
        Me.cAdd.Name = "cAdd"
        Me.cAdd.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.cAdd.Size = New System.Drawing.Size(196, 24)
        Me.cAdd.TabIndex = 108
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(455, 45)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(52, 15)
        Me.Label10.TabIndex = 1421
        Me.Label10.Text = "Remark"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(130, 105)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(66, 16)
        Me.Label8.TabIndex = 1441
        Me.Label8.Text = "Address :"
        '
        'cBuy
        '
        Me.cBuy.Font = New System.Drawing.Font("Cambria", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cBuy.FormatString = "N0"
        Me.cBuy.FormattingEnabled = True
        Me.cBuy.Location = New System.Drawing.Point(199, 72)
        Me.cBuy.Name = "cBuy"
        Me.cBuy.Size = New System.Drawing.Size(198, 20)
        Me.cBuy.TabIndex = 103
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(103, 75)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(92, 20)
        Me.Label9.TabIndex = 1440
        Me.Label9.Text = "Buyer Name :"
        '
        'vno
        '
        Me.vno.Enabled = False
        Me.vno.FormattingEnabled = True
        Me.vno.Location = New System.Drawing.Point(498, 101)
        Me.vno.Name = "vno"
        Me.vno.Size = New System.Drawing.Size(61, 21)
        Me.vno.TabIndex = 1773
        Me.vno.Text = "0"
        '
        'upMemo
        '
        Me.upMemo.Location = New System.Drawing.Point(293, 11)
        Me.upMemo.Name = "upMemo"
        Me.upMemo.Size = New System.Drawing.Size(21, 23)
        Me.upMemo.TabIndex = 1412
        Me.upMemo.Text = ">"
        Me.upMemo.UseVisualStyleBackColor = True
        '
        'downMemo
        '
        Me.downMemo.Location = New System.Drawing.Point(266, 11)
        Me.downMemo.Name = "downMemo"
        Me.downMemo.Size = New System.Drawing.Size(21, 23)
        Me.downMemo.TabIndex = 1411
        Me.downMemo.Text = "<"
        Me.downMemo.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(150, 44)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(45, 16)
        Me.Label21.TabIndex = 29
        Me.Label21.Text = "Date :"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(402, 104)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(85, 16)
        Me.Label25.TabIndex = 1774
        Me.Label25.Text = "Voucher No."
        '
        'tno
        '
        Me.tno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tno.FormatString = "N0"
        Me.tno.FormattingEnabled = True
        Me.tno.Location = New System.Drawing.Point(510, 10)
        Me.tno.Name = "tno"
        Me.tno.Size = New System.Drawing.Size(124, 23)
        Me.tno.TabIndex = 106
        '
        'cNo
        '
        Me.cNo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cNo.FormatString = "N0"
        Me.cNo.FormattingEnabled = True
        Me.cNo.Location = New System.Drawing.Point(197, 10)
        Me.cNo.Name = "cNo"
        Me.cNo.Size = New System.Drawing.Size(61, 24)
        Me.cNo.TabIndex = 100
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(122, 14)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(72, 16)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "Memo No:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(13, 168)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(91, 15)
        Me.Label29.TabIndex = 2375
        Me.Label29.Text = "To  Ledgers :"
        '
        'lna
        '
        Me.lna.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lna.FormatString = "N0"
        Me.lna.FormattingEnabled = True
        Me.lna.Location = New System.Drawing.Point(16, 186)
        Me.lna.Name = "lna"
        Me.lna.Size = New System.Drawing.Size(153, 23)
        Me.lna.TabIndex = 2376
        Me.lna.Text = "Cash"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(396, 258)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(112, 16)
        Me.Label45.TabIndex = 3016
        Me.Label45.Text = "Grand Amount ::"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Cyan
        Me.Button1.Font = New System.Drawing.Font("Cambria", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(764, 438)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(79, 43)
        Me.Button1.TabIndex = 2355
        Me.Button1.Text = "Commodity Credit Sale"
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Visible = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Cyan
        Me.Button3.Font = New System.Drawing.Font("Cambria", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(685, 437)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(73, 43)
        Me.Button3.TabIndex = 2354
        Me.Button3.Text = "Commodity Cash Sale"
        Me.Button3.UseVisualStyleBackColor = False
        Me.Button3.Visible = False
        '
        'Button14
        '
        Me.Button14.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button14.Font = New System.Drawing.Font("Cambria", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button14.Location = New System.Drawing.Point(847, 379)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(68, 44)
        Me.Button14.TabIndex = 1428
        Me.Button14.Text = "Periodic Due Sale"
        Me.Button14.UseVisualStyleBackColor = False
        Me.Button14.Visible = False
        '
        'PanelBankto
        '
        Me.PanelBankto.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PanelBankto.Controls.Add(Me.Label46)
        Me.PanelBankto.Controls.Add(Me.toBan)
        Me.PanelBankto.Controls.Add(Me.idno)
        Me.PanelBankto.Controls.Add(Me.ComboBox1)
        Me.PanelBankto.Controls.Add(Me.Label48)
        Me.PanelBankto.Controls.Add(Me.Label50)
        Me.PanelBankto.Controls.Add(Me.toAcno)
        Me.PanelBankto.Controls.Add(Me.rd2)
        Me.PanelBankto.Controls.Add(Me.Label51)
        Me.PanelBankto.Controls.Add(Me.Label52)
        Me.PanelBankto.Controls.Add(Me.rd1)
        Me.PanelBankto.Controls.Add(Me.bal)
        Me.PanelBankto.Controls.Add(Me.Label53)
        Me.PanelBankto.Controls.Add(Me.Label55)
        Me.PanelBankto.Controls.Add(Me.toBal)
        Me.PanelBankto.Location = New System.Drawing.Point(93, 391)
        Me.PanelBankto.Name = "PanelBankto"
        Me.PanelBankto.Size = New System.Drawing.Size(68, 45)
        Me.PanelBankto.TabIndex = 3015
        Me.PanelBankto.Visible = False
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(45, 66)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(61, 16)
        Me.Label46.TabIndex = 1473
        Me.Label46.Text = "Bank ID."
        '
        'toBan
        '
        Me.toBan.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toBan.FormatString = "N0"
        Me.toBan.FormattingEnabled = True
        Me.toBan.Location = New System.Drawing.Point(17, 31)
        Me.toBan.Name = "toBan"
        Me.toBan.Size = New System.Drawing.Size(190, 20)
        Me.toBan.TabIndex = 1428
        '
        'idno
        '
        Me.idno.Enabled = False
        Me.idno.FormattingEnabled = True
        Me.idno.Location = New System.Drawing.Point(119, 62)
        Me.idno.Name = "idno"
        Me.idno.Size = New System.Drawing.Size(87, 21)
        Me.idno.TabIndex = 1472
        Me.idno.Text = "0"
        '
        'ComboBox1
        '
        Me.ComboBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.FormatString = "N0"
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(794, 51)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(128, 23)
        Me.ComboBox1.TabIndex = 1780
        Me.ComboBox1.Visible = False
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(793, 29)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(103, 15)
        Me.Label48.TabIndex = 1779
        Me.Label48.Text = "Ledger Group :"
        Me.Label48.Visible = False
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(225, 66)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(97, 16)
        Me.Label50.TabIndex = 1465
        Me.Label50.Text = "Account Type:"
        '
        'toAcno
        '
        Me.toAcno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toAcno.FormatString = "N0"
        Me.toAcno.FormattingEnabled = True
        Me.toAcno.Location = New System.Drawing.Point(220, 31)
        Me.toAcno.Name = "toAcno"
        Me.toAcno.Size = New System.Drawing.Size(200, 21)
        Me.toAcno.TabIndex = 1430
        '
        'rd2
        '
        Me.rd2.AutoSize = True
        Me.rd2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rd2.Location = New System.Drawing.Point(392, 65)
        Me.rd2.Name = "rd2"
        Me.rd2.Size = New System.Drawing.Size(51, 20)
        Me.rd2.TabIndex = 1464
        Me.rd2.TabStop = True
        Me.rd2.Text = "C/A"
        Me.rd2.UseVisualStyleBackColor = True
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(15, 10)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(155, 16)
        Me.Label51.TabIndex = 1429
        Me.Label51.Text = "Deposit To Bank Name:"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(225, 11)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(53, 16)
        Me.Label52.TabIndex = 1431
        Me.Label52.Text = "A/c No."
        '
        'rd1
        '
        Me.rd1.AutoSize = True
        Me.rd1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rd1.Location = New System.Drawing.Point(338, 64)
        Me.rd1.Name = "rd1"
        Me.rd1.Size = New System.Drawing.Size(48, 20)
        Me.rd1.TabIndex = 1463
        Me.rd1.TabStop = True
        Me.rd1.Text = "OD"
        Me.rd1.UseVisualStyleBackColor = True
        '
        'bal
        '
        Me.bal.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bal.Location = New System.Drawing.Point(575, 64)
        Me.bal.Name = "bal"
        Me.bal.Size = New System.Drawing.Size(119, 22)
        Me.bal.TabIndex = 1435
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(447, 11)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(115, 16)
        Me.Label53.TabIndex = 1432
        Me.Label53.Text = "Current Balance:"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(447, 44)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(218, 16)
        Me.Label55.TabIndex = 1434
        Me.Label55.Text = "After Clearance, Balance will be:"
        '
        'toBal
        '
        Me.toBal.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toBal.Location = New System.Drawing.Point(573, 10)
        Me.toBal.Name = "toBal"
        Me.toBal.Size = New System.Drawing.Size(121, 22)
        Me.toBal.TabIndex = 1433
        '
        'PanBran
        '
        Me.PanBran.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.PanBran.Controls.Add(Me.UpdateBran)
        Me.PanBran.Controls.Add(Me.foil)
        Me.PanBran.Controls.Add(Me.Label18)
        Me.PanBran.Controls.Add(Me.net1)
        Me.PanBran.Controls.Add(Me.Label43)
        Me.PanBran.Controls.Add(Me.ffaR)
        Me.PanBran.Controls.Add(Me.Label42)
        Me.PanBran.Controls.Add(Me.oilR)
        Me.PanBran.Controls.Add(Me.Label40)
        Me.PanBran.Controls.Add(Me.oilP)
        Me.PanBran.Controls.Add(Me.Label37)
        Me.PanBran.Controls.Add(Me.ffa)
        Me.PanBran.Controls.Add(Me.oil)
        Me.PanBran.Controls.Add(Me.Label35)
        Me.PanBran.Controls.Add(Me.Label34)
        Me.PanBran.Controls.Add(Me.brQ)
        Me.PanBran.Controls.Add(Me.Label30)
        Me.PanBran.Location = New System.Drawing.Point(212, 401)
        Me.PanBran.Name = "PanBran"
        Me.PanBran.Size = New System.Drawing.Size(43, 43)
        Me.PanBran.TabIndex = 2364
        Me.PanBran.Visible = False
        '
        'UpdateBran
        '
        Me.UpdateBran.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.UpdateBran.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateBran.Location = New System.Drawing.Point(371, 9)
        Me.UpdateBran.Name = "UpdateBran"
        Me.UpdateBran.Size = New System.Drawing.Size(61, 65)
        Me.UpdateBran.TabIndex = 3019
        Me.UpdateBran.Text = "Update Bran"
        Me.UpdateBran.UseVisualStyleBackColor = False
        '
        'foil
        '
        Me.foil.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.foil.Location = New System.Drawing.Point(99, 35)
        Me.foil.Name = "foil"
        Me.foil.Size = New System.Drawing.Size(56, 22)
        Me.foil.TabIndex = 3018
        Me.foil.Text = "0"
        Me.foil.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(8, 64)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(84, 16)
        Me.Label18.TabIndex = 3017
        Me.Label18.Text = "Final Oil % :"
        '
        'net1
        '
        Me.net1.BackColor = System.Drawing.Color.White
        Me.net1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.net1.Location = New System.Drawing.Point(251, 87)
        Me.net1.Name = "net1"
        Me.net1.Size = New System.Drawing.Size(79, 22)
        Me.net1.TabIndex = 3016
        Me.net1.Text = "0"
        Me.net1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(188, 92)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(57, 16)
        Me.Label43.TabIndex = 1434
        Me.Label43.Text = "Amount"
        '
        'ffaR
        '
        Me.ffaR.AutoSize = True
        Me.ffaR.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ffaR.Location = New System.Drawing.Point(288, 63)
        Me.ffaR.Name = "ffaR"
        Me.ffaR.Size = New System.Drawing.Size(15, 16)
        Me.ffaR.TabIndex = 1433
        Me.ffaR.Text = "0"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(188, 63)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(97, 16)
        Me.Label42.TabIndex = 1432
        Me.Label42.Text = "FFA Rebate(-):"
        '
        'oilR
        '
        Me.oilR.AutoSize = True
        Me.oilR.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.oilR.Location = New System.Drawing.Point(288, 37)
        Me.oilR.Name = "oilR"
        Me.oilR.Size = New System.Drawing.Size(15, 16)
        Me.oilR.TabIndex = 1431
        Me.oilR.Text = "0"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(194, 37)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(91, 16)
        Me.Label40.TabIndex = 1430
        Me.Label40.Text = "Oil Rebate(-):"
        '
        'oilP
        '
        Me.oilP.AutoSize = True
        Me.oilP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.oilP.Location = New System.Drawing.Point(287, 10)
        Me.oilP.Name = "oilP"
        Me.oilP.Size = New System.Drawing.Size(15, 16)
        Me.oilP.TabIndex = 1429
        Me.oilP.Text = "0"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(177, 11)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(108, 16)
        Me.Label37.TabIndex = 1428
        Me.Label37.Text = "Oil Premium(+):"
        '
        'ffa
        '
        Me.ffa.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ffa.Location = New System.Drawing.Point(100, 89)
        Me.ffa.Name = "ffa"
        Me.ffa.Size = New System.Drawing.Size(56, 22)
        Me.ffa.TabIndex = 1427
        Me.ffa.Text = "0"
        Me.ffa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'oil
        '
        Me.oil.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.oil.Location = New System.Drawing.Point(99, 61)
        Me.oil.Name = "oil"
        Me.oil.Size = New System.Drawing.Size(56, 22)
        Me.oil.TabIndex = 1426
        Me.oil.Text = "0"
        Me.oil.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(7, 91)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(54, 16)
        Me.Label35.TabIndex = 1425
        Me.Label35.Text = "FFA % :"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(8, 37)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(48, 16)
        Me.Label34.TabIndex = 1424
        Me.Label34.Text = "Oil % :"
        '
        'brQ
        '
        Me.brQ.AutoSize = True
        Me.brQ.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.brQ.Location = New System.Drawing.Point(142, 9)
        Me.brQ.Name = "brQ"
        Me.brQ.Size = New System.Drawing.Size(15, 16)
        Me.brQ.TabIndex = 1423
        Me.brQ.Text = "0"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(5, 9)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(134, 16)
        Me.Label30.TabIndex = 1422
        Me.Label30.Text = "Bran TR  Wt. in MT.:"
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button12.Font = New System.Drawing.Font("Cambria", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button12.Location = New System.Drawing.Point(686, 381)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(122, 43)
        Me.Button12.TabIndex = 1427
        Me.Button12.Text = "Paddy && Others Periodic Dues"
        Me.Button12.UseVisualStyleBackColor = False
        Me.Button12.Visible = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Yellow
        Me.Button2.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(1139, 557)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(101, 29)
        Me.Button2.TabIndex = 1393
        Me.Button2.Text = "Show All Memo"
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button2.Visible = False
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(576, 616)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(64, 15)
        Me.Label44.TabIndex = 5119
        Me.Label44.Text = "Total Tax="
        Me.Label44.Visible = False
        '
        'ttax
        '
        Me.ttax.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ttax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ttax.Location = New System.Drawing.Point(646, 612)
        Me.ttax.Name = "ttax"
        Me.ttax.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ttax.Size = New System.Drawing.Size(66, 20)
        Me.ttax.TabIndex = 5120
        Me.ttax.Text = "0"
        Me.ttax.Visible = False
        '
        'lnagrp
        '
        Me.lnagrp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnagrp.FormatString = "N0"
        Me.lnagrp.FormattingEnabled = True
        Me.lnagrp.Location = New System.Drawing.Point(26, 603)
        Me.lnagrp.Name = "lnagrp"
        Me.lnagrp.Size = New System.Drawing.Size(152, 23)
        Me.lnagrp.TabIndex = 2378
        Me.lnagrp.Text = "Cash & Bank Balances"
        Me.lnagrp.Visible = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(25, 585)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(103, 15)
        Me.Label27.TabIndex = 2377
        Me.Label27.Text = "Ledger Group :"
        Me.Label27.Visible = False
        '
        'showAll
        '
        Me.showAll.BackColor = System.Drawing.Color.Cyan
        Me.showAll.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.showAll.Location = New System.Drawing.Point(983, 593)
        Me.showAll.Name = "showAll"
        Me.showAll.Size = New System.Drawing.Size(131, 26)
        Me.showAll.TabIndex = 2374
        Me.showAll.Text = "Show ALL Ledgers"
        Me.showAll.UseVisualStyleBackColor = False
        Me.showAll.[Visible] = False
        '
        'rd44
        '
        Me.rd44.AutoSize = True
        Me.rd44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rd44.Location = New System.Drawing.Point(414, 630)
        Me.rd44.Name = "rd44"
        Me.rd44.Size = New System.Drawing.Size(84, 20)
        Me.rd44.TabIndex = 2372
        Me.rd44.Text = "Transfer"
        Me.rd44.UseVisualStyleBackColor = True
        Me.rd44.Visible = False
        '
        'tTy
        '
        Me.tTy.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tTy.FormatString = "N0"
        Me.tTy.FormattingEnabled = True
        Me.tTy.Items.AddRange(New Object() {"Cash", "Cheque"})
        Me.tTy.Location = New System.Drawing.Point(307, 625)
        Me.tTy.Name = "tTy"
        Me.tTy.Size = New System.Drawing.Size(88, 23)
        Me.tTy.TabIndex = 2357
        Me.tTy.Text = "Cash"
        Me.tTy.Visible = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(190, 630)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(123, 16)
        Me.Label26.TabIndex = 2358
        Me.Label26.Text = "Transaction Type :"
        Me.Label26.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Location = New System.Drawing.Point(119, 583)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(408, 36)
        Me.Panel2.TabIndex = 2349
        Me.Panel2.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(11, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 16)
        Me.Label3.TabIndex = 1778
        Me.Label3.Text = "Debit / Credit :"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(205, 10)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(98, 16)
        Me.Label24.TabIndex = 1776
        Me.Label24.Text = "Voucher Type:"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel6.Controls.Add(Me.SAVE)
        Me.Panel6.Location = New System.Drawing.Point(779, 557)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(183, 89)
        Me.Panel6.TabIndex = 1431
        Me.Panel6.Visible = False
        '
        'SAVE
        '
        Me.SAVE.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SAVE.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SAVE.Location = New System.Drawing.Point(12, 20)
        Me.SAVE.Name = "SAVE"
        Me.SAVE.Size = New System.Drawing.Size(88, 59)
        Me.SAVE.TabIndex = 109
        Me.SAVE.Text = "Save Memo"
        Me.SAVE.UseVisualStyleBackColor = False
        '
        'exp_excel
        '
        Me.exp_excel.BackColor = System.Drawing.Color.Yellow
        Me.exp_excel.ForeColor = System.Drawing.Color.Red
        Me.exp_excel.Location = New System.Drawing.Point(862, 319)
        Me.exp_excel.Margin = New System.Windows.Forms.Padding(4)
        Me.exp_excel.Name = "exp_excel"
        Me.exp_excel.Size = New System.Drawing.Size(131, 23)
        Me.exp_excel.TabIndex = 1436
        Me.exp_excel.Text = "Export to Excel"
        Me.exp_excel.UseVisualStyleBackColor = False
        Me.exp_excel.UseWaitCursor = True
        '
        'dg1
        '
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Location = New System.Drawing.Point(10, 348)
        Me.dg1.Name = "dg1"
        Me.dg1.RowHeadersWidth = 31
        Me.dg1.Size = New System.Drawing.Size(1258, 332)
        Me.dg1.TabIndex = 1432
        '
        'totQ
        '
        Me.totQ.Enabled = False
        Me.totQ.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.totQ.Location = New System.Drawing.Point(788, 683)
        Me.totQ.Name = "totQ"
        Me.totQ.Size = New System.Drawing.Size(89, 21)
        Me.totQ.TabIndex = 1442
        Me.totQ.Text = "0"
        Me.totQ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 324)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 16)
        Me.Label4.TabIndex = 1433
        Me.Label4.Text = "Item List"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(530, 328)
        Me.Label54.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(118, 13)
        Me.Label54.TabIndex = 1434
        Me.Label54.Text = "No. of  Items listed:"
        '
        'co
        '
        Me.co.AutoSize = True
        Me.co.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.co.ForeColor = System.Drawing.Color.Red
        Me.co.Location = New System.Drawing.Point(648, 327)
        Me.co.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.co.Name = "co"
        Me.co.Size = New System.Drawing.Size(42, 15)
        Me.co.TabIndex = 1435
        Me.co.Text = "count"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(714, 686)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(61, 15)
        Me.Label11.TabIndex = 1440
        Me.Label11.Text = "Quantity="
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(911, 686)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(58, 15)
        Me.Label12.TabIndex = 1439
        Me.Label12.Text = "Amount="
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(634, 686)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(50, 15)
        Me.Label13.TabIndex = 1438
        Me.Label13.Text = "TOTAL :"
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label31)
        Me.Panel1.Controls.Add(Me.Button9)
        Me.Panel1.Controls.Add(Me.new_inv)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1280, 34)
        Me.Panel1.TabIndex = 1429
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Red
        Me.Label31.Location = New System.Drawing.Point(29, 4)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(136, 24)
        Me.Label31.TabIndex = 223
        Me.Label31.Text = "SALE  Report"
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(816, 1)
        Me.Button9.Margin = New System.Windows.Forms.Padding(4)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(64, 27)
        Me.Button9.TabIndex = 1311
        Me.Button9.Text = "Close"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'new_inv
        '
        Me.new_inv.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.new_inv.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.new_inv.Location = New System.Drawing.Point(331, 3)
        Me.new_inv.Name = "new_inv"
        Me.new_inv.Size = New System.Drawing.Size(103, 23)
        Me.new_inv.TabIndex = 37
        Me.new_inv.Text = "Refresh"
        Me.new_inv.UseVisualStyleBackColor = False
        Me.new_inv.Visible = False
        '
        'totB
        '
        Me.totB.Enabled = False
        Me.totB.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.totB.Location = New System.Drawing.Point(982, 683)
        Me.totB.Name = "totB"
        Me.totB.Size = New System.Drawing.Size(110, 21)
        Me.totB.TabIndex = 1437
        Me.totB.Text = "0"
        Me.totB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(225, 326)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(271, 15)
        Me.Label7.TabIndex = 1445
        Me.Label7.Text = "To Delete Entry Double Click on Any Cell of Row"
        Me.Label7.UseWaitCursor = True
        '
        'dgSum
        '
        Me.dgSum.BackColor = System.Drawing.Color.Yellow
        Me.dgSum.Location = New System.Drawing.Point(1004, 318)
        Me.dgSum.Name = "dgSum"
        Me.dgSum.Size = New System.Drawing.Size(137, 24)
        Me.dgSum.TabIndex = 1446
        Me.dgSum.Text = "Sum of Selected Trans."
        Me.dgSum.UseVisualStyleBackColor = False
        '
        'PrintDocument1
        '
        '
        'Button22
        '
        Me.Button22.BackColor = System.Drawing.Color.Yellow
        Me.Button22.Font = New System.Drawing.Font("Cambria", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button22.Location = New System.Drawing.Point(166, 70)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(49, 30)
        Me.Button22.TabIndex = 5040
        Me.Button22.Text = "RICE"
        Me.Button22.UseVisualStyleBackColor = False
        '
        'Button23
        '
        Me.Button23.BackColor = System.Drawing.Color.Yellow
        Me.Button23.Font = New System.Drawing.Font("Cambria", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button23.Location = New System.Drawing.Point(167, 106)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(49, 30)
        Me.Button23.TabIndex = 5041
        Me.Button23.Text = "BRAN"
        Me.Button23.UseVisualStyleBackColor = False
        '
        'Button24
        '
        Me.Button24.BackColor = System.Drawing.Color.Yellow
        Me.Button24.Font = New System.Drawing.Font("Cambria", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button24.Location = New System.Drawing.Point(166, 144)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(49, 30)
        Me.Button24.TabIndex = 5042
        Me.Button24.Text = "Other"
        Me.Button24.UseVisualStyleBackColor = False
        '
        'Button25
        '
        Me.Button25.BackColor = System.Drawing.Color.Yellow
        Me.Button25.Font = New System.Drawing.Font("Cambria", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button25.Location = New System.Drawing.Point(166, 180)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(49, 30)
        Me.Button25.TabIndex = 5043
        Me.Button25.Text = "ALL"
        Me.Button25.UseVisualStyleBackColor = False
        '
        'SaleOthersReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1280, 709)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.rd44)
        Me.Controls.Add(Me.tTy)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.ttax)
        Me.Controls.Add(Me.dgSum)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Panel11)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.PanBran)
        Me.Controls.Add(Me.PanelBankto)
        Me.Controls.Add(Me.exp_excel)
        Me.Controls.Add(Me.Button14)
        Me.Controls.Add(Me.totQ)
        Me.Controls.Add(Me.lnagrp)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label54)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.co)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.showAll)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.totB)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.dg1)
        Me.Name = "SaleOthersReport"
        Me.Text = "SALE  Report"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.PanelBnk.ResumeLayout(False)
        Me.PanelBnk.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.pur_gb1.ResumeLayout(False)
        Me.pur_gb1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.PanelBankto.ResumeLayout(False)
        Me.PanelBankto.PerformLayout()
        Me.PanBran.ResumeLayout(False)
        Me.PanBran.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
