Partial Class fMat_purchase
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.rd = New System.Windows.Forms.TextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.po_ty = New System.Windows.Forms.Label()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.bYear = New System.Windows.Forms.ComboBox()
        Me.po_no = New System.Windows.Forms.ComboBox()
        Me.po_dat = New System.Windows.Forms.DateTimePicker()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.challan_new = New System.Windows.Forms.Button()
        Me.ei = New System.Windows.Forms.TextBox()
        Me.cno = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.fi = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.enabl = New System.Windows.Forms.Button()
        Me.inw_no = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.sp = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.sa = New System.Windows.Forms.TextBox()
        Me.sn = New System.Windows.Forms.ComboBox()
        Me.inn = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ra = New System.Windows.Forms.TextBox()
        Me.rf = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.challan_save = New System.Windows.Forms.Button()
        Me.challan_del = New System.Windows.Forms.Button()
        Me.challan_upda = New System.Windows.Forms.Button()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.dat2 = New System.Windows.Forms.DateTimePicker()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.dat1 = New System.Windows.Forms.DateTimePicker()
        Me.Period = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.load = New System.Windows.Forms.Button()
        Me.inw_dat = New System.Windows.Forms.DateTimePicker()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.clos = New System.Windows.Forms.Button()
        Me.cancel_mat = New System.Windows.Forms.Button()
        Me.ss1 = New System.Windows.Forms.StatusStrip()
        Me.ssl1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ofd1 = New System.Windows.Forms.OpenFileDialog()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.pur_gb1 = New System.Windows.Forms.GroupBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.remK = New System.Windows.Forms.TextBox()
        Me.updatQC = New System.Windows.Forms.Button()
        Me.qna = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.qid = New System.Windows.Forms.ComboBox()
        Me.tcrem = New System.Windows.Forms.ComboBox()
        Me.tcno = New System.Windows.Forms.ComboBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pauni = New System.Windows.Forms.TextBox()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.qdate = New System.Windows.Forms.DateTimePicker()
        Me.tcdat = New System.Windows.Forms.DateTimePicker()
        Me.qph = New System.Windows.Forms.TextBox()
        Me.wei_1 = New System.Windows.Forms.TextBox()
        Me.chw_1 = New System.Windows.Forms.TextBox()
        Me.wid_1 = New System.Windows.Forms.TextBox()
        Me.qnt_1 = New System.Windows.Forms.TextBox()
        Me.len_1 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.bsave_1 = New System.Windows.Forms.Button()
        Me.delete_item = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.sec_1 = New System.Windows.Forms.ComboBox()
        Me.spe_1 = New System.Windows.Forms.ComboBox()
        Me.jid_1 = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.post_bt = New System.Windows.Forms.Button()
        Me.post_gb = New System.Windows.Forms.GroupBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.spe = New System.Windows.Forms.ComboBox()
        Me.sec = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.wsh_1 = New System.Windows.Forms.ComboBox()
        Me.post_end = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.save = New System.Windows.Forms.Button()
        Me.lid_1 = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.wei = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.lmk_1 = New System.Windows.Forms.ComboBox()
        Me.dir_1 = New System.Windows.Forms.ComboBox()
        Me.post_dg = New System.Windows.Forms.DataGridView()
        Me.r = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.challan_tit = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.twei = New System.Windows.Forms.Label()
        Me.save_wei = New System.Windows.Forms.Button()
        Me.excelCon = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.updaInwBYear = New System.Windows.Forms.Button()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.twei_1 = New System.Windows.Forms.Label()
        Me.l1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.tchWt = New System.Windows.Forms.Label()
        Me.co = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.showSec = New System.Windows.Forms.Button()
        Me.repo_supl = New System.Windows.Forms.Button()
        Me.m = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.wsh = New System.Windows.Forms.ComboBox()
        Me.showWsh = New System.Windows.Forms.Button()
        Me.all_Inw = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.billDate = New System.Windows.Forms.DateTimePicker()
        Me.billAmt = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.ss1.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pur_gb1.SuspendLayout()
        Me.post_gb.SuspendLayout()
        CType(Me.post_dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox1.Controls.Add(Me.Button25)
        Me.GroupBox1.Controls.Add(Me.rd)
        Me.GroupBox1.Controls.Add(Me.Panel4)
        Me.GroupBox1.Controls.Add(Me.challan_new)
        Me.GroupBox1.Controls.Add(Me.ei)
        Me.GroupBox1.Controls.Add(Me.cno)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.fi)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Controls.Add(Me.sp)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.challan_save)
        Me.GroupBox1.Controls.Add(Me.challan_del)
        Me.GroupBox1.Controls.Add(Me.challan_upda)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 35)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1013, 138)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(187, 27)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(17, 20)
        Me.DateTimePicker1.TabIndex = 242
        '
        'Button25
        '
        Me.Button25.BackColor = System.Drawing.Color.Lime
        Me.Button25.Location = New System.Drawing.Point(643, 108)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(128, 24)
        Me.Button25.TabIndex = 209
        Me.Button25.Text = "New Section Entry"
        Me.Button25.UseVisualStyleBackColor = False
        '
        'rd
        '
        Me.rd.Location = New System.Drawing.Point(102, 26)
        Me.rd.Name = "rd"
        Me.rd.Size = New System.Drawing.Size(86, 20)
        Me.rd.TabIndex = 241
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.po_ty)
        Me.Panel4.Controls.Add(Me.Button8)
        Me.Panel4.Controls.Add(Me.Label41)
        Me.Panel4.Controls.Add(Me.bYear)
        Me.Panel4.Controls.Add(Me.po_no)
        Me.Panel4.Controls.Add(Me.po_dat)
        Me.Panel4.Controls.Add(Me.Label42)
        Me.Panel4.Controls.Add(Me.Label43)
        Me.Panel4.Location = New System.Drawing.Point(105, 74)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(411, 61)
        Me.Panel4.TabIndex = 240
        '
        'po_ty
        '
        Me.po_ty.AutoSize = True
        Me.po_ty.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.po_ty.ForeColor = System.Drawing.Color.Red
        Me.po_ty.Location = New System.Drawing.Point(173, 8)
        Me.po_ty.Name = "po_ty"
        Me.po_ty.Size = New System.Drawing.Size(23, 14)
        Me.po_ty.TabIndex = 35
        Me.po_ty.Text = "NA"
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Location = New System.Drawing.Point(312, 5)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(92, 46)
        Me.Button8.TabIndex = 236
        Me.Button8.Text = "Load Material PO No"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(88, 32)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(112, 14)
        Me.Label41.TabIndex = 31
        Me.Label41.Text = "Purchase Order Date:"
        '
        'bYear
        '
        Me.bYear.DisplayMember = "0"
        Me.bYear.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bYear.FormattingEnabled = True
        Me.bYear.Items.AddRange(New Object() {"1314", "1415", "1516"})
        Me.bYear.Location = New System.Drawing.Point(2, 35)
        Me.bYear.Name = "bYear"
        Me.bYear.Size = New System.Drawing.Size(80, 20)
        Me.bYear.TabIndex = 22
        Me.bYear.Text = "0"
        Me.bYear.ValueMember = "1"
        Me.bYear.Visible = False
        '
        'po_no
        '
        Me.po_no.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.po_no.FormattingEnabled = True
        Me.po_no.Location = New System.Drawing.Point(212, 5)
        Me.po_no.Name = "po_no"
        Me.po_no.Size = New System.Drawing.Size(75, 20)
        Me.po_no.TabIndex = 22
        Me.po_no.Text = "0"
        '
        'po_dat
        '
        Me.po_dat.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.po_dat.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.po_dat.Location = New System.Drawing.Point(204, 30)
        Me.po_dat.Name = "po_dat"
        Me.po_dat.Size = New System.Drawing.Size(83, 18)
        Me.po_dat.TabIndex = 30
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(3, 18)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(83, 13)
        Me.Label42.TabIndex = 29
        Me.Label42.Text = "Business Year :-"
        Me.Label42.Visible = False
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(84, 5)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(81, 13)
        Me.Label43.TabIndex = 80
        Me.Label43.Text = "Mat.P.O.No.:"
        '
        'challan_new
        '
        Me.challan_new.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.challan_new.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.challan_new.ForeColor = System.Drawing.Color.Black
        Me.challan_new.Location = New System.Drawing.Point(950, 66)
        Me.challan_new.Name = "challan_new"
        Me.challan_new.Size = New System.Drawing.Size(56, 24)
        Me.challan_new.TabIndex = 0
        Me.challan_new.Text = "New"
        Me.challan_new.UseVisualStyleBackColor = False
        '
        'ei
        '
        Me.ei.Location = New System.Drawing.Point(102, 47)
        Me.ei.Name = "ei"
        Me.ei.Size = New System.Drawing.Size(173, 20)
        Me.ei.TabIndex = 3
        '
        'cno
        '
        Me.cno.FormattingEnabled = True
        Me.cno.Location = New System.Drawing.Point(103, 6)
        Me.cno.Name = "cno"
        Me.cno.Size = New System.Drawing.Size(168, 21)
        Me.cno.TabIndex = 1
        Me.cno.Text = "0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(14, 49)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(85, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Ex.Info./Remark"
        '
        'fi
        '
        Me.fi.AutoSize = True
        Me.fi.Location = New System.Drawing.Point(8, 102)
        Me.fi.Name = "fi"
        Me.fi.Size = New System.Drawing.Size(74, 17)
        Me.fi.TabIndex = 5
        Me.fi.TabStop = True
        Me.fi.Text = "Free Issue"
        Me.fi.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(31, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Challan Date"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.enabl)
        Me.Panel2.Controls.Add(Me.inw_no)
        Me.Panel2.Controls.Add(Me.Label28)
        Me.Panel2.Location = New System.Drawing.Point(278, 6)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(239, 62)
        Me.Panel2.TabIndex = 50
        '
        'enabl
        '
        Me.enabl.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.enabl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.enabl.Location = New System.Drawing.Point(141, 2)
        Me.enabl.Name = "enabl"
        Me.enabl.Size = New System.Drawing.Size(90, 52)
        Me.enabl.TabIndex = 5
        Me.enabl.Text = "Enable Inward No."
        Me.enabl.UseVisualStyleBackColor = False
        '
        'inw_no
        '
        Me.inw_no.Enabled = False
        Me.inw_no.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inw_no.FormattingEnabled = True
        Me.inw_no.Location = New System.Drawing.Point(13, 22)
        Me.inw_no.Name = "inw_no"
        Me.inw_no.Size = New System.Drawing.Size(113, 28)
        Me.inw_no.TabIndex = 1
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(10, 1)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(85, 20)
        Me.Label28.TabIndex = 2
        Me.Label28.Text = "Inward No."
        '
        'sp
        '
        Me.sp.AutoSize = True
        Me.sp.Location = New System.Drawing.Point(8, 80)
        Me.sp.Name = "sp"
        Me.sp.Size = New System.Drawing.Size(91, 17)
        Me.sp.TabIndex = 4
        Me.sp.TabStop = True
        Me.sp.Text = "Self Purchase"
        Me.sp.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(38, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Challan No."
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.sa)
        Me.GroupBox2.Controls.Add(Me.sn)
        Me.GroupBox2.Controls.Add(Me.inn)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Location = New System.Drawing.Point(523, 10)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(417, 87)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Self Purchase"
        '
        'sa
        '
        Me.sa.Location = New System.Drawing.Point(82, 59)
        Me.sa.Name = "sa"
        Me.sa.Size = New System.Drawing.Size(332, 20)
        Me.sa.TabIndex = 8
        '
        'sn
        '
        Me.sn.FormattingEnabled = True
        Me.sn.Location = New System.Drawing.Point(82, 38)
        Me.sn.Name = "sn"
        Me.sn.Size = New System.Drawing.Size(332, 21)
        Me.sn.TabIndex = 7
        '
        'inn
        '
        Me.inn.FormattingEnabled = True
        Me.inn.Location = New System.Drawing.Point(82, 17)
        Me.inn.Name = "inn"
        Me.inn.Size = New System.Drawing.Size(332, 21)
        Me.inn.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(33, 62)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Address"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 41)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(76, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Suppiler Name"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(62, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Invoice No."
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ra)
        Me.GroupBox3.Controls.Add(Me.rf)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Location = New System.Drawing.Point(524, 14)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(416, 87)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Free Issue"
        '
        'ra
        '
        Me.ra.Location = New System.Drawing.Point(82, 51)
        Me.ra.Name = "ra"
        Me.ra.Size = New System.Drawing.Size(331, 20)
        Me.ra.TabIndex = 7
        '
        'rf
        '
        Me.rf.FormattingEnabled = True
        Me.rf.Location = New System.Drawing.Point(82, 20)
        Me.rf.Name = "rf"
        Me.rf.Size = New System.Drawing.Size(331, 21)
        Me.rf.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 49)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(45, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Address"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(73, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Receive From"
        '
        'challan_save
        '
        Me.challan_save.BackColor = System.Drawing.Color.Lime
        Me.challan_save.Location = New System.Drawing.Point(950, 6)
        Me.challan_save.Name = "challan_save"
        Me.challan_save.Size = New System.Drawing.Size(56, 51)
        Me.challan_save.TabIndex = 9
        Me.challan_save.Text = "Save Master Data"
        Me.challan_save.UseVisualStyleBackColor = False
        '
        'challan_del
        '
        Me.challan_del.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.challan_del.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.challan_del.ForeColor = System.Drawing.Color.Black
        Me.challan_del.Location = New System.Drawing.Point(871, 110)
        Me.challan_del.Name = "challan_del"
        Me.challan_del.Size = New System.Drawing.Size(56, 23)
        Me.challan_del.TabIndex = 0
        Me.challan_del.Text = "Delete"
        Me.challan_del.UseVisualStyleBackColor = False
        '
        'challan_upda
        '
        Me.challan_upda.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.challan_upda.Location = New System.Drawing.Point(951, 98)
        Me.challan_upda.Name = "challan_upda"
        Me.challan_upda.Size = New System.Drawing.Size(56, 23)
        Me.challan_upda.TabIndex = 9
        Me.challan_upda.Text = "Update"
        Me.challan_upda.UseVisualStyleBackColor = False
        '
        'ComboBox4
        '
        Me.ComboBox4.DisplayMember = "0"
        Me.ComboBox4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(353, 376)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(101, 20)
        Me.ComboBox4.TabIndex = 30
        Me.ComboBox4.Text = "1718"
        Me.ComboBox4.ValueMember = "1"
        Me.ComboBox4.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(300, 374)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(49, 26)
        Me.Label18.TabIndex = 31
        Me.Label18.Text = "Business" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Year :-"
        Me.Label18.Visible = False
        '
        'dat2
        '
        Me.dat2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dat2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dat2.Location = New System.Drawing.Point(153, 87)
        Me.dat2.Name = "dat2"
        Me.dat2.Size = New System.Drawing.Size(84, 20)
        Me.dat2.TabIndex = 221
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(180, 77)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(18, 14)
        Me.Label39.TabIndex = 219
        Me.Label39.Text = "To"
        '
        'dat1
        '
        Me.dat1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dat1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dat1.Location = New System.Drawing.Point(153, 54)
        Me.dat1.Name = "dat1"
        Me.dat1.Size = New System.Drawing.Size(84, 20)
        Me.dat1.TabIndex = 220
        '
        'Period
        '
        Me.Period.BackColor = System.Drawing.Color.Yellow
        Me.Period.Location = New System.Drawing.Point(138, 110)
        Me.Period.Name = "Period"
        Me.Period.Size = New System.Drawing.Size(117, 22)
        Me.Period.TabIndex = 57
        Me.Period.Text = "Period Challan"
        Me.Period.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Yellow
        Me.Button7.Location = New System.Drawing.Point(138, 26)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(117, 22)
        Me.Button7.TabIndex = 56
        Me.Button7.Text = "All Challan"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'load
        '
        Me.load.Location = New System.Drawing.Point(878, 382)
        Me.load.Name = "load"
        Me.load.Size = New System.Drawing.Size(91, 23)
        Me.load.TabIndex = 6
        Me.load.Text = "Load"
        Me.load.UseVisualStyleBackColor = True
        Me.load.Visible = False
        '
        'inw_dat
        '
        Me.inw_dat.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.inw_dat.Location = New System.Drawing.Point(748, 4)
        Me.inw_dat.Name = "inw_dat"
        Me.inw_dat.Size = New System.Drawing.Size(41, 20)
        Me.inw_dat.TabIndex = 2
        Me.inw_dat.Visible = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(722, 8)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(65, 13)
        Me.Label29.TabIndex = 4
        Me.Label29.Text = "Inward Date"
        Me.Label29.Visible = False
        '
        'clos
        '
        Me.clos.BackColor = System.Drawing.Color.Fuchsia
        Me.clos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clos.ForeColor = System.Drawing.Color.Black
        Me.clos.Location = New System.Drawing.Point(950, 3)
        Me.clos.Name = "clos"
        Me.clos.Size = New System.Drawing.Size(56, 23)
        Me.clos.TabIndex = 7
        Me.clos.Text = "Close"
        Me.clos.UseVisualStyleBackColor = False
        '
        'cancel_mat
        '
        Me.cancel_mat.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cancel_mat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cancel_mat.ForeColor = System.Drawing.Color.Black
        Me.cancel_mat.Location = New System.Drawing.Point(689, 285)
        Me.cancel_mat.Name = "cancel_mat"
        Me.cancel_mat.Size = New System.Drawing.Size(64, 41)
        Me.cancel_mat.TabIndex = 4
        Me.cancel_mat.Text = "Reset Item"
        Me.cancel_mat.UseVisualStyleBackColor = False
        '
        'ss1
        '
        Me.ss1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ssl1})
        Me.ss1.Location = New System.Drawing.Point(0, 701)
        Me.ss1.Name = "ss1"
        Me.ss1.Size = New System.Drawing.Size(1150, 22)
        Me.ss1.TabIndex = 14
        Me.ss1.Text = "StatusStrip1"
        '
        'ssl1
        '
        Me.ssl1.Name = "ssl1"
        Me.ssl1.Size = New System.Drawing.Size(0, 17)
        '
        'dg1
        '
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Location = New System.Drawing.Point(8, 340)
        Me.dg1.Name = "dg1"
        Me.dg1.Size = New System.Drawing.Size(1123, 164)
        Me.dg1.TabIndex = 28
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Red
        Me.Label19.Location = New System.Drawing.Point(12, 323)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(349, 13)
        Me.Label19.TabIndex = 1
        Me.Label19.Text = "Materials Purchased:         (Double Click on Cell to  Delete.)"
        '
        'pur_gb1
        '
        Me.pur_gb1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pur_gb1.Controls.Add(Me.Label47)
        Me.pur_gb1.Controls.Add(Me.remK)
        Me.pur_gb1.Controls.Add(Me.updatQC)
        Me.pur_gb1.Controls.Add(Me.qna)
        Me.pur_gb1.Controls.Add(Me.Label44)
        Me.pur_gb1.Controls.Add(Me.Label45)
        Me.pur_gb1.Controls.Add(Me.Label30)
        Me.pur_gb1.Controls.Add(Me.Label22)
        Me.pur_gb1.Controls.Add(Me.qid)
        Me.pur_gb1.Controls.Add(Me.tcrem)
        Me.pur_gb1.Controls.Add(Me.tcno)
        Me.pur_gb1.Controls.Add(Me.Label46)
        Me.pur_gb1.Controls.Add(Me.Label23)
        Me.pur_gb1.Controls.Add(Me.Label21)
        Me.pur_gb1.Controls.Add(Me.Label2)
        Me.pur_gb1.Controls.Add(Me.pauni)
        Me.pur_gb1.Controls.Add(Me.Button9)
        Me.pur_gb1.Controls.Add(Me.qdate)
        Me.pur_gb1.Controls.Add(Me.tcdat)
        Me.pur_gb1.Controls.Add(Me.qph)
        Me.pur_gb1.Controls.Add(Me.wei_1)
        Me.pur_gb1.Controls.Add(Me.chw_1)
        Me.pur_gb1.Controls.Add(Me.wid_1)
        Me.pur_gb1.Controls.Add(Me.qnt_1)
        Me.pur_gb1.Controls.Add(Me.len_1)
        Me.pur_gb1.Controls.Add(Me.Label20)
        Me.pur_gb1.Controls.Add(Me.Label17)
        Me.pur_gb1.Controls.Add(Me.bsave_1)
        Me.pur_gb1.Controls.Add(Me.delete_item)
        Me.pur_gb1.Controls.Add(Me.Label15)
        Me.pur_gb1.Controls.Add(Me.Label13)
        Me.pur_gb1.Controls.Add(Me.Label9)
        Me.pur_gb1.Controls.Add(Me.Label14)
        Me.pur_gb1.Controls.Add(Me.sec_1)
        Me.pur_gb1.Controls.Add(Me.spe_1)
        Me.pur_gb1.Controls.Add(Me.jid_1)
        Me.pur_gb1.Controls.Add(Me.Label16)
        Me.pur_gb1.Enabled = False
        Me.pur_gb1.Location = New System.Drawing.Point(8, 171)
        Me.pur_gb1.Name = "pur_gb1"
        Me.pur_gb1.Size = New System.Drawing.Size(675, 149)
        Me.pur_gb1.TabIndex = 29
        Me.pur_gb1.TabStop = False
        Me.pur_gb1.Text = "Purchase"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(321, 99)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(32, 13)
        Me.Label47.TabIndex = 70
        Me.Label47.Text = "Rem."
        '
        'remK
        '
        Me.remK.Enabled = False
        Me.remK.Location = New System.Drawing.Point(354, 95)
        Me.remK.Name = "remK"
        Me.remK.Size = New System.Drawing.Size(172, 20)
        Me.remK.TabIndex = 69
        '
        'updatQC
        '
        Me.updatQC.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.updatQC.Location = New System.Drawing.Point(492, 117)
        Me.updatQC.Name = "updatQC"
        Me.updatQC.Size = New System.Drawing.Size(176, 26)
        Me.updatQC.TabIndex = 68
        Me.updatQC.Text = "Update TC && QC"
        Me.updatQC.UseVisualStyleBackColor = False
        '
        'qna
        '
        Me.qna.Enabled = False
        Me.qna.Location = New System.Drawing.Point(104, 121)
        Me.qna.Name = "qna"
        Me.qna.Size = New System.Drawing.Size(211, 20)
        Me.qna.TabIndex = 67
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(329, 124)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(61, 13)
        Me.Label44.TabIndex = 66
        Me.Label44.Text = "Phone No.:"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(7, 125)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(95, 13)
        Me.Label45.TabIndex = 65
        Me.Label45.Text = "Q. Checker Name:"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(171, 99)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(54, 13)
        Me.Label30.TabIndex = 62
        Me.Label30.Text = "QC Date: "
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(327, 53)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(53, 13)
        Me.Label22.TabIndex = 62
        Me.Label22.Text = "TC Date: "
        '
        'qid
        '
        Me.qid.DisplayMember = "0"
        Me.qid.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qid.FormattingEnabled = True
        Me.qid.Location = New System.Drawing.Point(104, 95)
        Me.qid.Name = "qid"
        Me.qid.Size = New System.Drawing.Size(57, 20)
        Me.qid.TabIndex = 60
        Me.qid.Text = "0"
        Me.qid.ValueMember = "1"
        '
        'tcrem
        '
        Me.tcrem.DisplayMember = "0"
        Me.tcrem.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcrem.FormattingEnabled = True
        Me.tcrem.Items.AddRange(New Object() {"1415", "1516"})
        Me.tcrem.Location = New System.Drawing.Point(413, 69)
        Me.tcrem.Name = "tcrem"
        Me.tcrem.Size = New System.Drawing.Size(242, 20)
        Me.tcrem.TabIndex = 60
        Me.tcrem.ValueMember = "1"
        '
        'tcno
        '
        Me.tcno.DisplayMember = "0"
        Me.tcno.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcno.FormattingEnabled = True
        Me.tcno.Location = New System.Drawing.Point(258, 69)
        Me.tcno.Name = "tcno"
        Me.tcno.Size = New System.Drawing.Size(57, 20)
        Me.tcno.TabIndex = 60
        Me.tcno.Text = "0"
        Me.tcno.ValueMember = "1"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(419, 53)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(64, 13)
        Me.Label46.TabIndex = 61
        Me.Label46.Text = "TC Remark "
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(7, 99)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(86, 13)
        Me.Label23.TabIndex = 61
        Me.Label23.Text = "QC  By ( ID No.) "
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(264, 53)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(44, 13)
        Me.Label21.TabIndex = 61
        Me.Label21.Text = "TC No: "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(608, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 58
        Me.Label2.Text = "Unit wt."
        '
        'pauni
        '
        Me.pauni.Location = New System.Drawing.Point(597, 28)
        Me.pauni.Name = "pauni"
        Me.pauni.Size = New System.Drawing.Size(58, 20)
        Me.pauni.TabIndex = 59
        Me.pauni.Text = "0"
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button9.Location = New System.Drawing.Point(9, 67)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(55, 24)
        Me.Button9.TabIndex = 53
        Me.Button9.Text = "Find Wt."
        Me.Button9.UseVisualStyleBackColor = False
        '
        'qdate
        '
        Me.qdate.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qdate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.qdate.Location = New System.Drawing.Point(231, 97)
        Me.qdate.Name = "qdate"
        Me.qdate.Size = New System.Drawing.Size(84, 18)
        Me.qdate.TabIndex = 30
        '
        'tcdat
        '
        Me.tcdat.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcdat.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.tcdat.Location = New System.Drawing.Point(320, 70)
        Me.tcdat.Name = "tcdat"
        Me.tcdat.Size = New System.Drawing.Size(87, 18)
        Me.tcdat.TabIndex = 30
        '
        'qph
        '
        Me.qph.Enabled = False
        Me.qph.Location = New System.Drawing.Point(394, 121)
        Me.qph.Name = "qph"
        Me.qph.Size = New System.Drawing.Size(87, 20)
        Me.qph.TabIndex = 55
        '
        'wei_1
        '
        Me.wei_1.Location = New System.Drawing.Point(161, 70)
        Me.wei_1.Name = "wei_1"
        Me.wei_1.Size = New System.Drawing.Size(84, 20)
        Me.wei_1.TabIndex = 55
        '
        'chw_1
        '
        Me.chw_1.Location = New System.Drawing.Point(69, 70)
        Me.chw_1.Name = "chw_1"
        Me.chw_1.Size = New System.Drawing.Size(87, 20)
        Me.chw_1.TabIndex = 54
        '
        'wid_1
        '
        Me.wid_1.Location = New System.Drawing.Point(475, 28)
        Me.wid_1.Name = "wid_1"
        Me.wid_1.Size = New System.Drawing.Size(62, 20)
        Me.wid_1.TabIndex = 51
        '
        'qnt_1
        '
        Me.qnt_1.Location = New System.Drawing.Point(543, 28)
        Me.qnt_1.Name = "qnt_1"
        Me.qnt_1.Size = New System.Drawing.Size(48, 20)
        Me.qnt_1.TabIndex = 52
        '
        'len_1
        '
        Me.len_1.Location = New System.Drawing.Point(397, 28)
        Me.len_1.Name = "len_1"
        Me.len_1.Size = New System.Drawing.Size(72, 20)
        Me.len_1.TabIndex = 50
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(228, 13)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(68, 13)
        Me.Label20.TabIndex = 29
        Me.Label20.Text = "Specification"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(113, 13)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(43, 13)
        Me.Label17.TabIndex = 33
        Me.Label17.Text = "Section"
        '
        'bsave_1
        '
        Me.bsave_1.BackColor = System.Drawing.Color.Lime
        Me.bsave_1.Location = New System.Drawing.Point(529, 92)
        Me.bsave_1.Name = "bsave_1"
        Me.bsave_1.Size = New System.Drawing.Size(88, 26)
        Me.bsave_1.TabIndex = 56
        Me.bsave_1.Text = "Save Material"
        Me.bsave_1.UseVisualStyleBackColor = False
        '
        'delete_item
        '
        Me.delete_item.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.delete_item.Location = New System.Drawing.Point(619, 92)
        Me.delete_item.Name = "delete_item"
        Me.delete_item.Size = New System.Drawing.Size(49, 26)
        Me.delete_item.TabIndex = 56
        Me.delete_item.Text = "Delete"
        Me.delete_item.UseVisualStyleBackColor = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(472, 13)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(70, 13)
        Me.Label15.TabIndex = 44
        Me.Label15.Text = "Width(in MM)"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(394, 13)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(75, 13)
        Me.Label13.TabIndex = 45
        Me.Label13.Text = "Length(in MM)"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(545, 13)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(46, 13)
        Me.Label9.TabIndex = 43
        Me.Label9.Text = "Quantity"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Red
        Me.Label14.Location = New System.Drawing.Point(156, 55)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(91, 13)
        Me.Label14.TabIndex = 46
        Me.Label14.Text = "Weighment(in Tn)"
        '
        'sec_1
        '
        Me.sec_1.FormattingEnabled = True
        Me.sec_1.Location = New System.Drawing.Point(7, 27)
        Me.sec_1.Name = "sec_1"
        Me.sec_1.Size = New System.Drawing.Size(209, 21)
        Me.sec_1.TabIndex = 40
        '
        'spe_1
        '
        Me.spe_1.FormattingEnabled = True
        Me.spe_1.Location = New System.Drawing.Point(220, 27)
        Me.spe_1.Name = "spe_1"
        Me.spe_1.Size = New System.Drawing.Size(175, 21)
        Me.spe_1.TabIndex = 39
        '
        'jid_1
        '
        Me.jid_1.FormattingEnabled = True
        Me.jid_1.Location = New System.Drawing.Point(4, 15)
        Me.jid_1.Name = "jid_1"
        Me.jid_1.Size = New System.Drawing.Size(10, 21)
        Me.jid_1.TabIndex = 36
        Me.jid_1.Text = "0"
        Me.jid_1.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(66, 55)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(89, 13)
        Me.Label16.TabIndex = 34
        Me.Label16.Text = "Challan Wt(in Tn)"
        '
        'post_bt
        '
        Me.post_bt.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.post_bt.Location = New System.Drawing.Point(689, 177)
        Me.post_bt.Name = "post_bt"
        Me.post_bt.Size = New System.Drawing.Size(64, 62)
        Me.post_bt.TabIndex = 56
        Me.post_bt.Text = "Enable Posting Section"
        Me.post_bt.UseVisualStyleBackColor = False
        '
        'post_gb
        '
        Me.post_gb.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.post_gb.Controls.Add(Me.Label36)
        Me.post_gb.Controls.Add(Me.Label35)
        Me.post_gb.Controls.Add(Me.spe)
        Me.post_gb.Controls.Add(Me.sec)
        Me.post_gb.Controls.Add(Me.Label7)
        Me.post_gb.Controls.Add(Me.wsh_1)
        Me.post_gb.Controls.Add(Me.post_end)
        Me.post_gb.Controls.Add(Me.Button4)
        Me.post_gb.Controls.Add(Me.save)
        Me.post_gb.Controls.Add(Me.lid_1)
        Me.post_gb.Controls.Add(Me.Label25)
        Me.post_gb.Controls.Add(Me.wei)
        Me.post_gb.Controls.Add(Me.Label24)
        Me.post_gb.Controls.Add(Me.Label26)
        Me.post_gb.Controls.Add(Me.Label27)
        Me.post_gb.Controls.Add(Me.lmk_1)
        Me.post_gb.Controls.Add(Me.dir_1)
        Me.post_gb.Enabled = False
        Me.post_gb.Location = New System.Drawing.Point(766, 179)
        Me.post_gb.Name = "post_gb"
        Me.post_gb.Size = New System.Drawing.Size(365, 152)
        Me.post_gb.TabIndex = 30
        Me.post_gb.TabStop = False
        Me.post_gb.Text = "Posting"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(10, 39)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(68, 13)
        Me.Label36.TabIndex = 72
        Me.Label36.Text = "Specification"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(28, 15)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(43, 13)
        Me.Label35.TabIndex = 70
        Me.Label35.Text = "Section"
        '
        'spe
        '
        Me.spe.FormattingEnabled = True
        Me.spe.Location = New System.Drawing.Point(83, 36)
        Me.spe.Name = "spe"
        Me.spe.Size = New System.Drawing.Size(165, 21)
        Me.spe.TabIndex = 73
        '
        'sec
        '
        Me.sec.FormattingEnabled = True
        Me.sec.Location = New System.Drawing.Point(83, 12)
        Me.sec.Name = "sec"
        Me.sec.Size = New System.Drawing.Size(165, 21)
        Me.sec.TabIndex = 71
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 62)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(71, 13)
        Me.Label7.TabIndex = 67
        Me.Label7.Text = "Weight(in Tn)"
        '
        'wsh_1
        '
        Me.wsh_1.FormattingEnabled = True
        Me.wsh_1.Location = New System.Drawing.Point(83, 81)
        Me.wsh_1.Name = "wsh_1"
        Me.wsh_1.Size = New System.Drawing.Size(165, 21)
        Me.wsh_1.TabIndex = 65
        '
        'post_end
        '
        Me.post_end.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.post_end.ForeColor = System.Drawing.Color.Black
        Me.post_end.Location = New System.Drawing.Point(264, 48)
        Me.post_end.Name = "post_end"
        Me.post_end.Size = New System.Drawing.Size(64, 39)
        Me.post_end.TabIndex = 59
        Me.post_end.Text = "Update Stock"
        Me.post_end.UseVisualStyleBackColor = False
        Me.post_end.Visible = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button4.Location = New System.Drawing.Point(264, 91)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(95, 29)
        Me.Button4.TabIndex = 59
        Me.Button4.Text = "Cancel Posting"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'save
        '
        Me.save.BackColor = System.Drawing.Color.Lime
        Me.save.Location = New System.Drawing.Point(264, 11)
        Me.save.Name = "save"
        Me.save.Size = New System.Drawing.Size(95, 34)
        Me.save.TabIndex = 59
        Me.save.Text = "Save Posting"
        Me.save.UseVisualStyleBackColor = False
        '
        'lid_1
        '
        Me.lid_1.FormattingEnabled = True
        Me.lid_1.Location = New System.Drawing.Point(83, 102)
        Me.lid_1.Name = "lid_1"
        Me.lid_1.Size = New System.Drawing.Size(165, 21)
        Me.lid_1.TabIndex = 56
        Me.lid_1.Visible = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(15, 106)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(62, 13)
        Me.Label25.TabIndex = 62
        Me.Label25.Text = "Location ID"
        Me.Label25.Visible = False
        '
        'wei
        '
        Me.wei.FormattingEnabled = True
        Me.wei.Location = New System.Drawing.Point(83, 59)
        Me.wei.Name = "wei"
        Me.wei.Size = New System.Drawing.Size(165, 21)
        Me.wei.TabIndex = 64
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(16, 84)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(61, 13)
        Me.Label24.TabIndex = 66
        Me.Label24.Text = "Work Shop"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(29, 129)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(49, 13)
        Me.Label26.TabIndex = 63
        Me.Label26.Text = "Direction"
        Me.Label26.Visible = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(177, 131)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(58, 13)
        Me.Label27.TabIndex = 60
        Me.Label27.Text = "Land Mark"
        Me.Label27.Visible = False
        '
        'lmk_1
        '
        Me.lmk_1.FormattingEnabled = True
        Me.lmk_1.Location = New System.Drawing.Point(241, 126)
        Me.lmk_1.Name = "lmk_1"
        Me.lmk_1.Size = New System.Drawing.Size(104, 21)
        Me.lmk_1.TabIndex = 58
        Me.lmk_1.Visible = False
        '
        'dir_1
        '
        Me.dir_1.FormattingEnabled = True
        Me.dir_1.Location = New System.Drawing.Point(83, 126)
        Me.dir_1.Name = "dir_1"
        Me.dir_1.Size = New System.Drawing.Size(88, 21)
        Me.dir_1.TabIndex = 55
        Me.dir_1.Visible = False
        '
        'post_dg
        '
        Me.post_dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.post_dg.Location = New System.Drawing.Point(122, 531)
        Me.post_dg.Name = "post_dg"
        Me.post_dg.Size = New System.Drawing.Size(738, 144)
        Me.post_dg.TabIndex = 69
        '
        'r
        '
        Me.r.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.r.Location = New System.Drawing.Point(14, 550)
        Me.r.Name = "r"
        Me.r.Size = New System.Drawing.Size(102, 23)
        Me.r.TabIndex = 35
        Me.r.Text = "Refresh"
        Me.r.UseVisualStyleBackColor = False
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(70, 12)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(67, 21)
        Me.ComboBox1.TabIndex = 36
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(70, 39)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(67, 21)
        Me.ComboBox2.TabIndex = 48
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button5)
        Me.Panel1.Controls.Add(Me.ComboBox1)
        Me.Panel1.Controls.Add(Me.ComboBox3)
        Me.Panel1.Controls.Add(Me.ComboBox2)
        Me.Panel1.Controls.Add(Me.Label31)
        Me.Panel1.Controls.Add(Me.Label32)
        Me.Panel1.Controls.Add(Me.Label33)
        Me.Panel1.Location = New System.Drawing.Point(1030, 35)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(24, 141)
        Me.Panel1.TabIndex = 49
        Me.Panel1.Visible = False
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(13, 93)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(67, 46)
        Me.Button5.TabIndex = 67
        Me.Button5.Text = "Draw in" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " AutoCad"
        Me.Button5.UseVisualStyleBackColor = True
        Me.Button5.Visible = False
        '
        'ComboBox3
        '
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(70, 65)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(67, 21)
        Me.ComboBox3.TabIndex = 48
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(10, 15)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(56, 13)
        Me.Label31.TabIndex = 30
        Me.Label31.Text = "Material Id"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(15, 42)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(36, 13)
        Me.Label32.TabIndex = 32
        Me.Label32.Text = "Job Id"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(4, 68)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(61, 13)
        Me.Label33.TabIndex = 66
        Me.Label33.Text = "Work Shop"
        '
        'challan_tit
        '
        Me.challan_tit.AutoSize = True
        Me.challan_tit.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.challan_tit.ForeColor = System.Drawing.Color.Red
        Me.challan_tit.Location = New System.Drawing.Point(370, 2)
        Me.challan_tit.Name = "challan_tit"
        Me.challan_tit.Size = New System.Drawing.Size(177, 24)
        Me.challan_tit.TabIndex = 51
        Me.challan_tit.Text = "Material Purchase"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(679, 509)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(71, 13)
        Me.Label34.TabIndex = 52
        Me.Label34.Text = "Total Weight:"
        '
        'twei
        '
        Me.twei.AutoSize = True
        Me.twei.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.twei.Location = New System.Drawing.Point(756, 509)
        Me.twei.Name = "twei"
        Me.twei.Size = New System.Drawing.Size(14, 13)
        Me.twei.TabIndex = 53
        Me.twei.Text = "0"
        '
        'save_wei
        '
        Me.save_wei.BackColor = System.Drawing.Color.Yellow
        Me.save_wei.Location = New System.Drawing.Point(784, 411)
        Me.save_wei.Name = "save_wei"
        Me.save_wei.Size = New System.Drawing.Size(93, 20)
        Me.save_wei.TabIndex = 54
        Me.save_wei.Text = "Save Purchase"
        Me.save_wei.UseVisualStyleBackColor = False
        Me.save_wei.Visible = False
        '
        'excelCon
        '
        Me.excelCon.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.excelCon.Location = New System.Drawing.Point(10, 579)
        Me.excelCon.Name = "excelCon"
        Me.excelCon.Size = New System.Drawing.Size(102, 23)
        Me.excelCon.TabIndex = 55
        Me.excelCon.Text = "Export to Excel"
        Me.excelCon.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.AutoSize = True
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.inw_dat)
        Me.Panel3.Controls.Add(Me.challan_tit)
        Me.Panel3.Controls.Add(Me.clos)
        Me.Panel3.Controls.Add(Me.Label29)
        Me.Panel3.Location = New System.Drawing.Point(10, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1013, 31)
        Me.Panel3.TabIndex = 202
        '
        'updaInwBYear
        '
        Me.updaInwBYear.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.updaInwBYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updaInwBYear.ForeColor = System.Drawing.Color.Black
        Me.updaInwBYear.Location = New System.Drawing.Point(711, 369)
        Me.updaInwBYear.Name = "updaInwBYear"
        Me.updaInwBYear.Size = New System.Drawing.Size(100, 23)
        Me.updaInwBYear.TabIndex = 52
        Me.updaInwBYear.Text = "Update Inward"
        Me.updaInwBYear.UseVisualStyleBackColor = False
        Me.updaInwBYear.Visible = False
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(655, 681)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(74, 13)
        Me.Label37.TabIndex = 52
        Me.Label37.Text = "Total  Weight:"
        '
        'twei_1
        '
        Me.twei_1.AutoSize = True
        Me.twei_1.Location = New System.Drawing.Point(743, 681)
        Me.twei_1.Name = "twei_1"
        Me.twei_1.Size = New System.Drawing.Size(38, 13)
        Me.twei_1.TabIndex = 53
        Me.twei_1.Text = "twei_1"
        '
        'l1
        '
        Me.l1.AutoSize = True
        Me.l1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l1.ForeColor = System.Drawing.Color.Red
        Me.l1.Location = New System.Drawing.Point(119, 513)
        Me.l1.Name = "l1"
        Me.l1.Size = New System.Drawing.Size(105, 13)
        Me.l1.TabIndex = 203
        Me.l1.Text = "Materials Posted:"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Yellow
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(689, 242)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(63, 41)
        Me.Button1.TabIndex = 204
        Me.Button1.Text = "Show" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " Posting"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Yellow
        Me.Button3.Location = New System.Drawing.Point(10, 607)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(102, 23)
        Me.Button3.TabIndex = 205
        Me.Button3.Text = "Show Stock"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button6.Location = New System.Drawing.Point(12, 633)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(100, 42)
        Me.Button6.TabIndex = 72
        Me.Button6.Text = "Delete All Posted Sections"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(452, 509)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(82, 13)
        Me.Label38.TabIndex = 52
        Me.Label38.Text = "Challan Weight:"
        '
        'tchWt
        '
        Me.tchWt.AutoSize = True
        Me.tchWt.Location = New System.Drawing.Point(536, 509)
        Me.tchWt.Name = "tchWt"
        Me.tchWt.Size = New System.Drawing.Size(36, 13)
        Me.tchWt.TabIndex = 53
        Me.tchWt.Text = "tchWt"
        '
        'co
        '
        Me.co.AutoSize = True
        Me.co.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.co.ForeColor = System.Drawing.Color.Red
        Me.co.Location = New System.Drawing.Point(376, 509)
        Me.co.Name = "co"
        Me.co.Size = New System.Drawing.Size(39, 13)
        Me.co.TabIndex = 207
        Me.co.Text = "count"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(282, 509)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(80, 13)
        Me.Label40.TabIndex = 206
        Me.Label40.Text = "No. of Items:"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox4.Controls.Add(Me.Button2)
        Me.GroupBox4.Controls.Add(Me.showSec)
        Me.GroupBox4.Controls.Add(Me.repo_supl)
        Me.GroupBox4.Controls.Add(Me.m)
        Me.GroupBox4.Controls.Add(Me.Period)
        Me.GroupBox4.Controls.Add(Me.dat2)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.Label39)
        Me.GroupBox4.Controls.Add(Me.wsh)
        Me.GroupBox4.Controls.Add(Me.dat1)
        Me.GroupBox4.Controls.Add(Me.showWsh)
        Me.GroupBox4.Controls.Add(Me.Button7)
        Me.GroupBox4.Location = New System.Drawing.Point(866, 516)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(265, 182)
        Me.GroupBox4.TabIndex = 208
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Report"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Yellow
        Me.Button2.Location = New System.Drawing.Point(138, 138)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(117, 36)
        Me.Button2.TabIndex = 222
        Me.Button2.Text = "All Sec. of  All Challan"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'showSec
        '
        Me.showSec.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.showSec.Location = New System.Drawing.Point(22, 18)
        Me.showSec.Name = "showSec"
        Me.showSec.Size = New System.Drawing.Size(97, 21)
        Me.showSec.TabIndex = 24
        Me.showSec.Text = "All Challs. of Sec. "
        Me.showSec.UseVisualStyleBackColor = False
        '
        'repo_supl
        '
        Me.repo_supl.Location = New System.Drawing.Point(12, 147)
        Me.repo_supl.Name = "repo_supl"
        Me.repo_supl.Size = New System.Drawing.Size(120, 27)
        Me.repo_supl.TabIndex = 211
        Me.repo_supl.Text = "All Sec. of a Supplier"
        Me.repo_supl.UseVisualStyleBackColor = True
        '
        'm
        '
        Me.m.AutoSize = True
        Me.m.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.m.ForeColor = System.Drawing.Color.Red
        Me.m.Location = New System.Drawing.Point(13, 45)
        Me.m.Name = "m"
        Me.m.Size = New System.Drawing.Size(115, 17)
        Me.m.TabIndex = 75
        Me.m.Text = "Include Section"
        Me.m.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(31, 67)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(61, 13)
        Me.Label11.TabIndex = 81
        Me.Label11.Text = "Work Shop"
        '
        'wsh
        '
        Me.wsh.FormattingEnabled = True
        Me.wsh.Location = New System.Drawing.Point(13, 83)
        Me.wsh.Name = "wsh"
        Me.wsh.Size = New System.Drawing.Size(117, 21)
        Me.wsh.TabIndex = 88
        '
        'showWsh
        '
        Me.showWsh.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.showWsh.Location = New System.Drawing.Point(13, 110)
        Me.showWsh.Name = "showWsh"
        Me.showWsh.Size = New System.Drawing.Size(119, 37)
        Me.showWsh.TabIndex = 74
        Me.showWsh.Text = "All Challs of Wrk Shop"
        Me.showWsh.UseVisualStyleBackColor = False
        '
        'all_Inw
        '
        Me.all_Inw.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.all_Inw.Location = New System.Drawing.Point(6, 78)
        Me.all_Inw.Name = "all_Inw"
        Me.all_Inw.Size = New System.Drawing.Size(85, 35)
        Me.all_Inw.TabIndex = 210
        Me.all_Inw.Text = "Update Amount"
        Me.all_Inw.UseVisualStyleBackColor = False
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox5.Controls.Add(Me.billDate)
        Me.GroupBox5.Controls.Add(Me.billAmt)
        Me.GroupBox5.Controls.Add(Me.all_Inw)
        Me.GroupBox5.Location = New System.Drawing.Point(1030, 31)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(101, 142)
        Me.GroupBox5.TabIndex = 213
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Bill Amount"
        '
        'billDate
        '
        Me.billDate.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.billDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.billDate.Location = New System.Drawing.Point(7, 55)
        Me.billDate.Name = "billDate"
        Me.billDate.Size = New System.Drawing.Size(87, 18)
        Me.billDate.TabIndex = 71
        '
        'billAmt
        '
        Me.billAmt.Location = New System.Drawing.Point(8, 23)
        Me.billAmt.Name = "billAmt"
        Me.billAmt.Size = New System.Drawing.Size(87, 20)
        Me.billAmt.TabIndex = 71
        Me.billAmt.Text = "0"
        '
        'fMat_purchase
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1150, 723)
        Me.Controls.Add(Me.updaInwBYear)
        Me.Controls.Add(Me.ComboBox4)
        Me.Controls.Add(Me.load)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.co)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.l1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.excelCon)
        Me.Controls.Add(Me.cancel_mat)
        Me.Controls.Add(Me.post_dg)
        Me.Controls.Add(Me.save_wei)
        Me.Controls.Add(Me.twei_1)
        Me.Controls.Add(Me.tchWt)
        Me.Controls.Add(Me.twei)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.r)
        Me.Controls.Add(Me.post_gb)
        Me.Controls.Add(Me.pur_gb1)
        Me.Controls.Add(Me.dg1)
        Me.Controls.Add(Me.ss1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.post_bt)
        Me.MaximizeBox = False
        Me.Name = "fMat_purchase"
        Me.Text = "Material Purchase"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ss1.ResumeLayout(False)
        Me.ss1.PerformLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pur_gb1.ResumeLayout(False)
        Me.pur_gb1.PerformLayout()
        Me.post_gb.ResumeLayout(False)
        Me.post_gb.PerformLayout()
        CType(Me.post_dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
