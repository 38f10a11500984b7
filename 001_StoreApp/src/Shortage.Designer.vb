<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Shortage
    Inherits System.Windows.Forms.Form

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
        Me.save1 = New System.Windows.Forms.Button()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.new_inv = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.upMemo = New System.Windows.Forms.Button()
        Me.downMemo = New System.Windows.Forms.Button()
        Me.cNo = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.cdat = New System.Windows.Forms.DateTimePicker()
        Me.lift = New System.Windows.Forms.Panel()
        Me.iBy = New System.Windows.Forms.ComboBox()
        Me.tranRem = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.graU = New System.Windows.Forms.TextBox()
        Me.loc1 = New System.Windows.Forms.ComboBox()
        Me.delete1 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tBag1 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.co1 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.exp_excel = New System.Windows.Forms.Button()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.staNo1 = New System.Windows.Forms.ComboBox()
        Me.printItem = New System.Windows.Forms.Button()
        Me.saveDocu = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.poItem = New System.Windows.Forms.ComboBox()
        Me.allM = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.itemBase = New System.Windows.Forms.Button()
        Me.loc3 = New System.Windows.Forms.ComboBox()
        Me.dat1 = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.sitebase = New System.Windows.Forms.Button()
        Me.dat2 = New System.Windows.Forms.DateTimePicker()
        Me.Period = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.woQty = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.dgSum = New System.Windows.Forms.Button()
        Me.tab1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.uni1 = New System.Windows.Forms.TextBox()
        Me.qty1 = New System.Windows.Forms.TextBox()
        Me.cnam1 = New System.Windows.Forms.ComboBox()
        Me.Rem1 = New System.Windows.Forms.TextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.btnsave = New System.Windows.Forms.Button()
        Me.dele_item = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.lift.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.tab1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'save1
        '
        Me.save1.BackColor = System.Drawing.Color.Lime
        Me.save1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.save1.Location = New System.Drawing.Point(28, 8)
        Me.save1.Name = "save1"
        Me.save1.Size = New System.Drawing.Size(117, 43)
        Me.save1.TabIndex = 3012
        Me.save1.Text = "Save New"
        Me.save1.UseVisualStyleBackColor = False
        '
        'dg1
        '
        Me.dg1.BackgroundColor = System.Drawing.Color.Silver
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Location = New System.Drawing.Point(12, 412)
        Me.dg1.Name = "dg1"
        Me.dg1.Size = New System.Drawing.Size(1171, 269)
        Me.dg1.TabIndex = 3022
        '
        'new_inv
        '
        Me.new_inv.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.new_inv.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.new_inv.Location = New System.Drawing.Point(867, 5)
        Me.new_inv.Name = "new_inv"
        Me.new_inv.Size = New System.Drawing.Size(80, 28)
        Me.new_inv.TabIndex = 37
        Me.new_inv.Text = "Refresh"
        Me.new_inv.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(28, 57)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(117, 43)
        Me.Button7.TabIndex = 1847
        Me.Button7.Text = "Update"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'upMemo
        '
        Me.upMemo.Location = New System.Drawing.Point(269, 4)
        Me.upMemo.Name = "upMemo"
        Me.upMemo.Size = New System.Drawing.Size(21, 23)
        Me.upMemo.TabIndex = 1841
        Me.upMemo.Text = ">"
        Me.upMemo.UseVisualStyleBackColor = True
        '
        'downMemo
        '
        Me.downMemo.Location = New System.Drawing.Point(242, 4)
        Me.downMemo.Name = "downMemo"
        Me.downMemo.Size = New System.Drawing.Size(21, 23)
        Me.downMemo.TabIndex = 1840
        Me.downMemo.Text = "<"
        Me.downMemo.UseVisualStyleBackColor = True
        '
        'cNo
        '
        Me.cNo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cNo.FormatString = "N0"
        Me.cNo.FormattingEnabled = True
        Me.cNo.Location = New System.Drawing.Point(157, 3)
        Me.cNo.Name = "cNo"
        Me.cNo.Size = New System.Drawing.Size(77, 24)
        Me.cNo.TabIndex = 1839
        '
        'Panel2
        '
        Me.Panel2.AutoSize = True
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Button5)
        Me.Panel2.Controls.Add(Me.Button9)
        Me.Panel2.Controls.Add(Me.new_inv)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1192, 38)
        Me.Panel2.TabIndex = 3026
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Yellow
        Me.Button5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(145, 7)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(100, 23)
        Me.Button5.TabIndex = 1619
        Me.Button5.Text = "New Shortage"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(954, 4)
        Me.Button9.Margin = New System.Windows.Forms.Padding(4)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(70, 28)
        Me.Button9.TabIndex = 1311
        Me.Button9.Text = "Close"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(327, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(202, 22)
        Me.Label1.TabIndex = 1618
        Me.Label1.Text = "Shotage/Scrap Entry"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(62, 7)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(91, 16)
        Me.Label20.TabIndex = 1838
        Me.Label20.Text = "Shortage No:"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(49, 38)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(103, 16)
        Me.Label32.TabIndex = 1836
        Me.Label32.Text = "Shortage Date:"
        '
        'cdat
        '
        Me.cdat.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cdat.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.cdat.Location = New System.Drawing.Point(157, 35)
        Me.cdat.Name = "cdat"
        Me.cdat.Size = New System.Drawing.Size(103, 22)
        Me.cdat.TabIndex = 1837
        '
        'lift
        '
        Me.lift.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lift.Controls.Add(Me.iBy)
        Me.lift.Controls.Add(Me.tranRem)
        Me.lift.Controls.Add(Me.Label13)
        Me.lift.Controls.Add(Me.Label32)
        Me.lift.Controls.Add(Me.upMemo)
        Me.lift.Controls.Add(Me.cdat)
        Me.lift.Controls.Add(Me.Label19)
        Me.lift.Controls.Add(Me.downMemo)
        Me.lift.Controls.Add(Me.cNo)
        Me.lift.Controls.Add(Me.Label20)
        Me.lift.Controls.Add(Me.Label29)
        Me.lift.Controls.Add(Me.graU)
        Me.lift.Location = New System.Drawing.Point(12, 49)
        Me.lift.Name = "lift"
        Me.lift.Size = New System.Drawing.Size(610, 165)
        Me.lift.TabIndex = 3021
        '
        'iBy
        '
        Me.iBy.FormattingEnabled = True
        Me.iBy.Location = New System.Drawing.Point(157, 102)
        Me.iBy.Name = "iBy"
        Me.iBy.Size = New System.Drawing.Size(192, 21)
        Me.iBy.TabIndex = 6033
        '
        'tranRem
        '
        Me.tranRem.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tranRem.Location = New System.Drawing.Point(392, 66)
        Me.tranRem.Multiline = True
        Me.tranRem.Name = "tranRem"
        Me.tranRem.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tranRem.Size = New System.Drawing.Size(206, 57)
        Me.tranRem.TabIndex = 6032
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(389, 47)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(123, 16)
        Me.Label13.TabIndex = 6031
        Me.Label13.Text = "Shortage Remark:"
        Me.Label13.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(4, 107)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(146, 16)
        Me.Label19.TabIndex = 6030
        Me.Label19.Text = "Shortage Initiated By:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(83, 394)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(101, 16)
        Me.Label29.TabIndex = 3015
        Me.Label29.Text = "Other Charge :"
        Me.Label29.Visible = False
        '
        'graU
        '
        Me.graU.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.graU.Location = New System.Drawing.Point(190, 391)
        Me.graU.Name = "graU"
        Me.graU.Size = New System.Drawing.Size(86, 22)
        Me.graU.TabIndex = 3009
        Me.graU.Text = "0"
        Me.graU.Visible = False
        '
        'loc1
        '
        Me.loc1.Enabled = False
        Me.loc1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.loc1.FormatString = "N0"
        Me.loc1.FormattingEnabled = True
        Me.loc1.Location = New System.Drawing.Point(4, 37)
        Me.loc1.Name = "loc1"
        Me.loc1.Size = New System.Drawing.Size(112, 23)
        Me.loc1.TabIndex = 3001
        Me.loc1.Text = "1"
        '
        'delete1
        '
        Me.delete1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.delete1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.delete1.Location = New System.Drawing.Point(28, 109)
        Me.delete1.Name = "delete1"
        Me.delete1.Size = New System.Drawing.Size(117, 45)
        Me.delete1.TabIndex = 3020
        Me.delete1.Text = "Remove"
        Me.delete1.UseVisualStyleBackColor = False
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.Yellow
        Me.Button10.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.Location = New System.Drawing.Point(535, 486)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(75, 59)
        Me.Button10.TabIndex = 3019
        Me.Button10.Text = "Detail Stock Check"
        Me.Button10.UseVisualStyleBackColor = False
        Me.Button10.Visible = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Gold
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(315, 514)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(91, 32)
        Me.Button2.TabIndex = 3018
        Me.Button2.Text = "Check Stock"
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button2.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(135, 470)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 16)
        Me.Label3.TabIndex = 1836
        Me.Label3.Text = "Remark:"
        Me.Label3.Visible = False
        '
        'tBag1
        '
        Me.tBag1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tBag1.Location = New System.Drawing.Point(182, 517)
        Me.tBag1.Name = "tBag1"
        Me.tBag1.Size = New System.Drawing.Size(114, 22)
        Me.tBag1.TabIndex = 3003
        Me.tBag1.Text = "0"
        Me.tBag1.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(86, 520)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(89, 16)
        Me.Label9.TabIndex = 1830
        Me.Label9.Text = "No of Bags:"
        Me.Label9.Visible = False
        '
        'co1
        '
        Me.co1.AutoSize = True
        Me.co1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.co1.ForeColor = System.Drawing.Color.Red
        Me.co1.Location = New System.Drawing.Point(663, 390)
        Me.co1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.co1.Name = "co1"
        Me.co1.Size = New System.Drawing.Size(39, 13)
        Me.co1.TabIndex = 3019
        Me.co1.Text = "count"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(578, 390)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(80, 13)
        Me.Label40.TabIndex = 3018
        Me.Label40.Text = "No. of Items:"
        '
        'exp_excel
        '
        Me.exp_excel.BackColor = System.Drawing.Color.Yellow
        Me.exp_excel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.exp_excel.ForeColor = System.Drawing.Color.Red
        Me.exp_excel.Location = New System.Drawing.Point(1065, 378)
        Me.exp_excel.Margin = New System.Windows.Forms.Padding(4)
        Me.exp_excel.Name = "exp_excel"
        Me.exp_excel.Size = New System.Drawing.Size(118, 27)
        Me.exp_excel.TabIndex = 3027
        Me.exp_excel.Text = "Export to Excel"
        Me.exp_excel.UseVisualStyleBackColor = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(233, 486)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(68, 16)
        Me.Label27.TabIndex = 1842
        Me.Label27.Text = "Stack No:"
        Me.Label27.Visible = False
        '
        'staNo1
        '
        Me.staNo1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.staNo1.FormatString = "N0"
        Me.staNo1.FormattingEnabled = True
        Me.staNo1.Location = New System.Drawing.Point(304, 482)
        Me.staNo1.Name = "staNo1"
        Me.staNo1.Size = New System.Drawing.Size(202, 23)
        Me.staNo1.TabIndex = 3002
        Me.staNo1.Visible = False
        '
        'printItem
        '
        Me.printItem.BackColor = System.Drawing.Color.Cyan
        Me.printItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.printItem.Location = New System.Drawing.Point(1065, 330)
        Me.printItem.Name = "printItem"
        Me.printItem.Size = New System.Drawing.Size(118, 31)
        Me.printItem.TabIndex = 3028
        Me.printItem.Text = "Print"
        Me.printItem.UseVisualStyleBackColor = False
        Me.printItem.Visible = False
        '
        'saveDocu
        '
        Me.saveDocu.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.saveDocu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.saveDocu.Location = New System.Drawing.Point(868, 48)
        Me.saveDocu.Name = "saveDocu"
        Me.saveDocu.Size = New System.Drawing.Size(315, 34)
        Me.saveDocu.TabIndex = 6032
        Me.saveDocu.Text = "Display/Save Scan Shortage" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "JPG fi" & _
            "les (*.jpg)|*.jpg"
        Me.saveDocu.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.poItem)
        Me.Panel3.Controls.Add(Me.allM)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.itemBase)
        Me.Panel3.Controls.Add(Me.loc3)
        Me.Panel3.Controls.Add(Me.dat1)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.sitebase)
        Me.Panel3.Controls.Add(Me.dat2)
        Me.Panel3.Controls.Add(Me.Period)
        Me.Panel3.Location = New System.Drawing.Point(868, 87)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(315, 237)
        Me.Panel3.TabIndex = 6031
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(15, 122)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 15)
        Me.Label4.TabIndex = 226
        Me.Label4.Text = "Item Name"
        '
        'poItem
        '
        Me.poItem.FormattingEnabled = True
        Me.poItem.Location = New System.Drawing.Point(18, 140)
        Me.poItem.Name = "poItem"
        Me.poItem.Size = New System.Drawing.Size(126, 21)
        Me.poItem.TabIndex = 227
        '
        'allM
        '
        Me.allM.BackColor = System.Drawing.Color.Yellow
        Me.allM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.allM.Location = New System.Drawing.Point(13, 8)
        Me.allM.Name = "allM"
        Me.allM.Size = New System.Drawing.Size(137, 28)
        Me.allM.TabIndex = 222
        Me.allM.Text = "All  Shortage"
        Me.allM.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(166, 120)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(74, 15)
        Me.Label6.TabIndex = 224
        Me.Label6.Text = "Site Name"
        Me.Label6.Visible = False
        '
        'itemBase
        '
        Me.itemBase.BackColor = System.Drawing.Color.Yellow
        Me.itemBase.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.itemBase.Location = New System.Drawing.Point(13, 171)
        Me.itemBase.Name = "itemBase"
        Me.itemBase.Size = New System.Drawing.Size(137, 29)
        Me.itemBase.TabIndex = 56
        Me.itemBase.Text = "Shortage of Item"
        Me.itemBase.UseVisualStyleBackColor = False
        '
        'loc3
        '
        Me.loc3.FormattingEnabled = True
        Me.loc3.Location = New System.Drawing.Point(167, 140)
        Me.loc3.Name = "loc3"
        Me.loc3.Size = New System.Drawing.Size(113, 21)
        Me.loc3.TabIndex = 225
        Me.loc3.Visible = False
        '
        'dat1
        '
        Me.dat1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dat1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dat1.Location = New System.Drawing.Point(17, 49)
        Me.dat1.Name = "dat1"
        Me.dat1.Size = New System.Drawing.Size(99, 21)
        Me.dat1.TabIndex = 220
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(126, 51)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 16)
        Me.Label5.TabIndex = 219
        Me.Label5.Text = "To"
        '
        'sitebase
        '
        Me.sitebase.BackColor = System.Drawing.Color.Yellow
        Me.sitebase.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sitebase.Location = New System.Drawing.Point(162, 173)
        Me.sitebase.Name = "sitebase"
        Me.sitebase.Size = New System.Drawing.Size(137, 27)
        Me.sitebase.TabIndex = 223
        Me.sitebase.Text = "Shortage for Site"
        Me.sitebase.UseVisualStyleBackColor = False
        Me.sitebase.Visible = False
        '
        'dat2
        '
        Me.dat2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dat2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dat2.Location = New System.Drawing.Point(159, 48)
        Me.dat2.Name = "dat2"
        Me.dat2.Size = New System.Drawing.Size(99, 21)
        Me.dat2.TabIndex = 221
        '
        'Period
        '
        Me.Period.BackColor = System.Drawing.Color.Yellow
        Me.Period.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Period.Location = New System.Drawing.Point(13, 82)
        Me.Period.Name = "Period"
        Me.Period.Size = New System.Drawing.Size(137, 29)
        Me.Period.TabIndex = 57
        Me.Period.Text = "Periodic Shortage"
        Me.Period.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(730, 390)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(79, 13)
        Me.Label7.TabIndex = 6033
        Me.Label7.Text = "Total Quantity.:"
        '
        'woQty
        '
        Me.woQty.AutoSize = True
        Me.woQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.woQty.ForeColor = System.Drawing.Color.Red
        Me.woQty.Location = New System.Drawing.Point(815, 390)
        Me.woQty.Name = "woQty"
        Me.woQty.Size = New System.Drawing.Size(42, 13)
        Me.woQty.TabIndex = 6034
        Me.woQty.Text = "woQty"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Location = New System.Drawing.Point(271, 390)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(271, 15)
        Me.Label8.TabIndex = 6035
        Me.Label8.Text = "To Delete Entry Double Click on Any Cell of Row"
        Me.Label8.UseWaitCursor = True
        '
        'dgSum
        '
        Me.dgSum.BackColor = System.Drawing.Color.Yellow
        Me.dgSum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgSum.Location = New System.Drawing.Point(917, 379)
        Me.dgSum.Name = "dgSum"
        Me.dgSum.Size = New System.Drawing.Size(141, 24)
        Me.dgSum.TabIndex = 6036
        Me.dgSum.Text = "Sum of Selected Item"
        Me.dgSum.UseVisualStyleBackColor = False
        '
        'tab1
        '
        Me.tab1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tab1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.tab1.ColumnCount = 6
        Me.tab1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 38.12709!))
        Me.tab1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 61.87291!))
        Me.tab1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 62.0!))
        Me.tab1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 83.0!))
        Me.tab1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 173.0!))
        Me.tab1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 213.0!))
        Me.tab1.Controls.Add(Me.Label21, 4, 0)
        Me.tab1.Controls.Add(Me.Label2, 3, 0)
        Me.tab1.Controls.Add(Me.Label10, 2, 0)
        Me.tab1.Controls.Add(Me.uni1, 2, 1)
        Me.tab1.Controls.Add(Me.qty1, 3, 1)
        Me.tab1.Controls.Add(Me.cnam1, 1, 1)
        Me.tab1.Controls.Add(Me.Rem1, 4, 1)
        Me.tab1.Controls.Add(Me.Panel4, 5, 1)
        Me.tab1.Controls.Add(Me.Label12, 1, 0)
        Me.tab1.Controls.Add(Me.GroupBox4, 5, 0)
        Me.tab1.Controls.Add(Me.Label18, 0, 0)
        Me.tab1.Controls.Add(Me.loc1, 0, 1)
        Me.tab1.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.FixedSize
        Me.tab1.Location = New System.Drawing.Point(12, 220)
        Me.tab1.Name = "tab1"
        Me.tab1.RowCount = 2
        Me.tab1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 32.29814!))
        Me.tab1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 69.0!))
        Me.tab1.Size = New System.Drawing.Size(850, 104)
        Me.tab1.TabIndex = 6037
        Me.tab1.Visible = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(464, 1)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(95, 16)
        Me.Label21.TabIndex = 15
        Me.Label21.Text = "Item Remarks"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(380, 1)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 16)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Quantity"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(317, 1)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(33, 16)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "Unit"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'uni1
        '
        Me.uni1.Enabled = False
        Me.uni1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uni1.Location = New System.Drawing.Point(317, 37)
        Me.uni1.Name = "uni1"
        Me.uni1.Size = New System.Drawing.Size(56, 21)
        Me.uni1.TabIndex = 45
        '
        'qty1
        '
        Me.qty1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qty1.Location = New System.Drawing.Point(380, 37)
        Me.qty1.Name = "qty1"
        Me.qty1.Size = New System.Drawing.Size(77, 21)
        Me.qty1.TabIndex = 25
        Me.qty1.Text = "0"
        '
        'cnam1
        '
        Me.cnam1.FormattingEnabled = True
        Me.cnam1.Location = New System.Drawing.Point(123, 37)
        Me.cnam1.Name = "cnam1"
        Me.cnam1.Size = New System.Drawing.Size(187, 21)
        Me.cnam1.TabIndex = 43
        '
        'Rem1
        '
        Me.Rem1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rem1.Location = New System.Drawing.Point(464, 37)
        Me.Rem1.Multiline = True
        Me.Rem1.Name = "Rem1"
        Me.Rem1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.Rem1.Size = New System.Drawing.Size(167, 57)
        Me.Rem1.TabIndex = 25
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.btnsave)
        Me.Panel4.Controls.Add(Me.dele_item)
        Me.Panel4.Location = New System.Drawing.Point(638, 37)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(180, 63)
        Me.Panel4.TabIndex = 47
        '
        'btnsave
        '
        Me.btnsave.BackColor = System.Drawing.Color.Lime
        Me.btnsave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsave.ForeColor = System.Drawing.Color.Black
        Me.btnsave.Location = New System.Drawing.Point(9, 5)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(73, 52)
        Me.btnsave.TabIndex = 132
        Me.btnsave.Text = "Save Item"
        Me.btnsave.UseVisualStyleBackColor = False
        '
        'dele_item
        '
        Me.dele_item.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dele_item.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dele_item.ForeColor = System.Drawing.Color.Black
        Me.dele_item.Location = New System.Drawing.Point(106, 5)
        Me.dele_item.Name = "dele_item"
        Me.dele_item.Size = New System.Drawing.Size(65, 52)
        Me.dele_item.TabIndex = 132
        Me.dele_item.Text = "Delete Item"
        Me.dele_item.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(123, 1)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(77, 16)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "Item Name"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Location = New System.Drawing.Point(638, 4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1, 23)
        Me.GroupBox4.TabIndex = 22
        Me.GroupBox4.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(12, 5)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(39, 15)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Sl No."
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(4, 1)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(112, 16)
        Me.Label18.TabIndex = 6034
        Me.Label18.Text = "Rack/Location:"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Controls.Add(Me.TextBox2)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.TextBox4)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.TextBox7)
        Me.Panel1.Controls.Add(Me.save1)
        Me.Panel1.Controls.Add(Me.delete1)
        Me.Panel1.Controls.Add(Me.Button7)
        Me.Panel1.Location = New System.Drawing.Point(632, 48)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(225, 166)
        Me.Panel1.TabIndex = 6038
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(83, 340)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(101, 16)
        Me.Label14.TabIndex = 3015
        Me.Label14.Text = "Other Charge :"
        Me.Label14.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(95, 308)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(89, 16)
        Me.Label15.TabIndex = 3014
        Me.Label15.Text = "Toll Charge :"
        Me.Label15.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(190, 337)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(86, 22)
        Me.TextBox1.TabIndex = 3009
        Me.TextBox1.Text = "0"
        Me.TextBox1.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(190, 305)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(86, 22)
        Me.TextBox2.TabIndex = 3008
        Me.TextBox2.Text = "0"
        Me.TextBox2.Visible = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(21, 305)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(98, 47)
        Me.Button3.TabIndex = 1846
        Me.Button3.Text = "Load Rate, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "if present."
        Me.Button3.UseVisualStyleBackColor = False
        Me.Button3.Visible = False
        '
        'TextBox4
        '
        Me.TextBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.Location = New System.Drawing.Point(190, 369)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(86, 22)
        Me.TextBox4.TabIndex = 3010
        Me.TextBox4.Text = "0"
        Me.TextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBox4.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(68, 372)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(116, 16)
        Me.Label16.TabIndex = 1844
        Me.Label16.Text = "Total Trans. Cost:"
        Me.Label16.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(305, 323)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(61, 16)
        Me.Label17.TabIndex = 1836
        Me.Label17.Text = "Remark:"
        Me.Label17.Visible = False
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(308, 352)
        Me.TextBox7.Multiline = True
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox7.Size = New System.Drawing.Size(141, 36)
        Me.TextBox7.TabIndex = 3011
        Me.TextBox7.Visible = False
        '
        'Shortage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1192, 687)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.tab1)
        Me.Controls.Add(Me.dgSum)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.woQty)
        Me.Controls.Add(Me.saveDocu)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.printItem)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.tBag1)
        Me.Controls.Add(Me.staNo1)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.exp_excel)
        Me.Controls.Add(Me.lift)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.co1)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.dg1)
        Me.Name = "Shortage"
        Me.Text = "Shotage/Scrap Entry"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.lift.ResumeLayout(False)
        Me.lift.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.tab1.ResumeLayout(False)
        Me.tab1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents save1 As System.Windows.Forms.Button
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents new_inv As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents upMemo As System.Windows.Forms.Button
    Friend WithEvents downMemo As System.Windows.Forms.Button
    Friend WithEvents cNo As System.Windows.Forms.ComboBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents cdat As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents lift As System.Windows.Forms.Panel
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents graU As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tBag1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents loc1 As System.Windows.Forms.ComboBox
    Friend WithEvents delete1 As System.Windows.Forms.Button
    Friend WithEvents co1 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents exp_excel As System.Windows.Forms.Button
    Friend WithEvents staNo1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents printItem As System.Windows.Forms.Button
    Friend WithEvents saveDocu As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents poItem As System.Windows.Forms.ComboBox
    Friend WithEvents allM As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents itemBase As System.Windows.Forms.Button
    Friend WithEvents loc3 As System.Windows.Forms.ComboBox
    Friend WithEvents dat1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents sitebase As System.Windows.Forms.Button
    Friend WithEvents dat2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Period As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents woQty As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dgSum As System.Windows.Forms.Button
    Friend WithEvents tab1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents uni1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents qty1 As System.Windows.Forms.TextBox
    Friend WithEvents cnam1 As System.Windows.Forms.ComboBox
    Friend WithEvents Rem1 As System.Windows.Forms.TextBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents dele_item As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents tranRem As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Public WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents iBy As System.Windows.Forms.ComboBox
End Class
