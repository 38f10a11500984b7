<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Issue
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cno = New System.Windows.Forms.ComboBox()
        Me.cdat = New System.Windows.Forms.DateTimePicker()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.exp_excel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtqty = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtitem = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.totq = New System.Windows.Forms.Label()
        Me.iad = New System.Windows.Forms.ComboBox()
        Me.printItem = New System.Windows.Forms.Button()
        Me.icount = New System.Windows.Forms.Label()
        Me.tab1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.uni1 = New System.Windows.Forms.TextBox()
        Me.qty1 = New System.Windows.Forms.TextBox()
        Me.rem1 = New System.Windows.Forms.TextBox()
        Me.cnam1 = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnsave = New System.Windows.Forms.Button()
        Me.dele_item = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.loc1 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.modify_item = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.sit = New System.Windows.Forms.ComboBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.saveMast = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.clForm = New System.Windows.Forms.Button()
        Me.new_inv = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.upMemo = New System.Windows.Forms.Button()
        Me.downMemo = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.sitebase = New System.Windows.Forms.Button()
        Me.allM = New System.Windows.Forms.Button()
        Me.Period = New System.Windows.Forms.Button()
        Me.dat2 = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.poItem = New System.Windows.Forms.ComboBox()
        Me.dat1 = New System.Windows.Forms.DateTimePicker()
        Me.itemBase = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.saveDocu = New System.Windows.Forms.Button()
        Me.iBy = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.tno = New System.Windows.Forms.ComboBox()
        Me.GroupBox9.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.tab1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cno
        '
        Me.cno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cno.FormattingEnabled = True
        Me.cno.Location = New System.Drawing.Point(125, 40)
        Me.cno.Name = "cno"
        Me.cno.Size = New System.Drawing.Size(107, 24)
        Me.cno.TabIndex = 400
        '
        'cdat
        '
        Me.cdat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cdat.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.cdat.Location = New System.Drawing.Point(125, 74)
        Me.cdat.Name = "cdat"
        Me.cdat.Size = New System.Drawing.Size(107, 22)
        Me.cdat.TabIndex = 402
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label28.Location = New System.Drawing.Point(38, 74)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(82, 16)
        Me.Label28.TabIndex = 104
        Me.Label28.Text = "Issue Date"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(38, 43)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(69, 16)
        Me.Label13.TabIndex = 101
        Me.Label13.Text = "Issue No"
        '
        'GroupBox9
        '
        Me.GroupBox9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox9.Controls.Add(Me.dg1)
        Me.GroupBox9.Controls.Add(Me.Label9)
        Me.GroupBox9.Controls.Add(Me.exp_excel)
        Me.GroupBox9.Controls.Add(Me.GroupBox1)
        Me.GroupBox9.Controls.Add(Me.Button4)
        Me.GroupBox9.Controls.Add(Me.Label5)
        Me.GroupBox9.Controls.Add(Me.totq)
        Me.GroupBox9.Controls.Add(Me.iad)
        Me.GroupBox9.Controls.Add(Me.printItem)
        Me.GroupBox9.Controls.Add(Me.icount)
        Me.GroupBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.Location = New System.Drawing.Point(12, 234)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(1250, 511)
        Me.GroupBox9.TabIndex = 149
        Me.GroupBox9.TabStop = False
        '
        'dg1
        '
        Me.dg1.BackgroundColor = System.Drawing.Color.Cyan
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Location = New System.Drawing.Point(4, 70)
        Me.dg1.Margin = New System.Windows.Forms.Padding(4)
        Me.dg1.Name = "dg1"
        Me.dg1.Size = New System.Drawing.Size(1239, 325)
        Me.dg1.TabIndex = 2387
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(7, 39)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(271, 15)
        Me.Label9.TabIndex = 2386
        Me.Label9.Text = "To Delete Entry Double Click on Any Cell of Row"
        Me.Label9.UseWaitCursor = True
        '
        'exp_excel
        '
        Me.exp_excel.BackColor = System.Drawing.Color.Yellow
        Me.exp_excel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.exp_excel.ForeColor = System.Drawing.Color.Black
        Me.exp_excel.Location = New System.Drawing.Point(1086, 39)
        Me.exp_excel.Margin = New System.Windows.Forms.Padding(4)
        Me.exp_excel.Name = "exp_excel"
        Me.exp_excel.Size = New System.Drawing.Size(135, 23)
        Me.exp_excel.TabIndex = 1437
        Me.exp_excel.Text = "Export to Excel"
        Me.exp_excel.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtqty)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtitem)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(636, 106)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(228, 76)
        Me.GroupBox1.TabIndex = 151
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Quantity On Hand"
        Me.GroupBox1.Visible = False
        '
        'txtqty
        '
        Me.txtqty.BackColor = System.Drawing.Color.White
        Me.txtqty.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtqty.Location = New System.Drawing.Point(70, 46)
        Me.txtqty.Name = "txtqty"
        Me.txtqty.Size = New System.Drawing.Size(117, 21)
        Me.txtqty.TabIndex = 105
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(6, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 16)
        Me.Label2.TabIndex = 104
        Me.Label2.Text = "Quantity"
        '
        'txtitem
        '
        Me.txtitem.BackColor = System.Drawing.Color.White
        Me.txtitem.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtitem.Location = New System.Drawing.Point(47, 19)
        Me.txtitem.Name = "txtitem"
        Me.txtitem.Size = New System.Drawing.Size(175, 20)
        Me.txtitem.TabIndex = 103
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(7, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 16)
        Me.Label3.TabIndex = 101
        Me.Label3.Text = "Item"
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Yellow
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(324, 148)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(124, 26)
        Me.Button4.TabIndex = 2385
        Me.Button4.Text = "New Item && Site"
        Me.Button4.UseVisualStyleBackColor = False
        Me.Button4.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(250, 106)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 16)
        Me.Label5.TabIndex = 101
        Me.Label5.Text = "Address"
        Me.Label5.Visible = False
        '
        'totq
        '
        Me.totq.AutoSize = True
        Me.totq.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.totq.ForeColor = System.Drawing.Color.Black
        Me.totq.Location = New System.Drawing.Point(680, 39)
        Me.totq.Name = "totq"
        Me.totq.Size = New System.Drawing.Size(32, 16)
        Me.totq.TabIndex = 157
        Me.totq.Text = "totq"
        '
        'iad
        '
        Me.iad.FormattingEnabled = True
        Me.iad.Location = New System.Drawing.Point(324, 105)
        Me.iad.Name = "iad"
        Me.iad.Size = New System.Drawing.Size(251, 24)
        Me.iad.TabIndex = 43
        Me.iad.Visible = False
        '
        'printItem
        '
        Me.printItem.BackColor = System.Drawing.Color.Cyan
        Me.printItem.Location = New System.Drawing.Point(1086, 0)
        Me.printItem.Name = "printItem"
        Me.printItem.Size = New System.Drawing.Size(135, 32)
        Me.printItem.TabIndex = 1415
        Me.printItem.Text = "Print"
        Me.printItem.UseVisualStyleBackColor = False
        '
        'icount
        '
        Me.icount.AutoSize = True
        Me.icount.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.icount.ForeColor = System.Drawing.Color.Black
        Me.icount.Location = New System.Drawing.Point(405, 39)
        Me.icount.Name = "icount"
        Me.icount.Size = New System.Drawing.Size(49, 16)
        Me.icount.TabIndex = 156
        Me.icount.Text = "iCount"
        '
        'tab1
        '
        Me.tab1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tab1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.tab1.ColumnCount = 6
        Me.tab1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 71.32353!))
        Me.tab1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 28.67647!))
        Me.tab1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 68.0!))
        Me.tab1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 82.0!))
        Me.tab1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 168.0!))
        Me.tab1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.tab1.Controls.Add(Me.Label21, 4, 0)
        Me.tab1.Controls.Add(Me.Label19, 3, 0)
        Me.tab1.Controls.Add(Me.uni1, 2, 1)
        Me.tab1.Controls.Add(Me.qty1, 3, 1)
        Me.tab1.Controls.Add(Me.rem1, 4, 1)
        Me.tab1.Controls.Add(Me.cnam1, 0, 1)
        Me.tab1.Controls.Add(Me.Panel2, 5, 1)
        Me.tab1.Controls.Add(Me.Label17, 0, 0)
        Me.tab1.Controls.Add(Me.GroupBox4, 5, 0)
        Me.tab1.Controls.Add(Me.loc1, 1, 1)
        Me.tab1.Controls.Add(Me.Label8, 1, 0)
        Me.tab1.Controls.Add(Me.Label27, 2, 0)
        Me.tab1.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.FixedSize
        Me.tab1.Location = New System.Drawing.Point(12, 121)
        Me.tab1.Name = "tab1"
        Me.tab1.RowCount = 2
        Me.tab1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 32.29814!))
        Me.tab1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 69.0!))
        Me.tab1.Size = New System.Drawing.Size(920, 104)
        Me.tab1.TabIndex = 499
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(552, 1)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(70, 16)
        Me.Label21.TabIndex = 15
        Me.Label21.Text = "Remarks"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(469, 1)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(64, 16)
        Me.Label19.TabIndex = 13
        Me.Label19.Text = "Quantity"
        '
        'uni1
        '
        Me.uni1.Enabled = False
        Me.uni1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uni1.Location = New System.Drawing.Point(400, 37)
        Me.uni1.Name = "uni1"
        Me.uni1.Size = New System.Drawing.Size(61, 21)
        Me.uni1.TabIndex = 504
        '
        'qty1
        '
        Me.qty1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qty1.Location = New System.Drawing.Point(469, 37)
        Me.qty1.Name = "qty1"
        Me.qty1.Size = New System.Drawing.Size(76, 21)
        Me.qty1.TabIndex = 506
        Me.qty1.Text = "0"
        '
        'rem1
        '
        Me.rem1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rem1.Location = New System.Drawing.Point(552, 37)
        Me.rem1.Multiline = True
        Me.rem1.Name = "rem1"
        Me.rem1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.rem1.Size = New System.Drawing.Size(162, 57)
        Me.rem1.TabIndex = 508
        '
        'cnam1
        '
        Me.cnam1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cnam1.FormattingEnabled = True
        Me.cnam1.Location = New System.Drawing.Point(4, 37)
        Me.cnam1.Name = "cnam1"
        Me.cnam1.Size = New System.Drawing.Size(275, 24)
        Me.cnam1.TabIndex = 500
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnsave)
        Me.Panel2.Controls.Add(Me.dele_item)
        Me.Panel2.Location = New System.Drawing.Point(721, 37)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(180, 63)
        Me.Panel2.TabIndex = 47
        '
        'btnsave
        '
        Me.btnsave.BackColor = System.Drawing.Color.Lime
        Me.btnsave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsave.ForeColor = System.Drawing.Color.Black
        Me.btnsave.Location = New System.Drawing.Point(9, 5)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(73, 52)
        Me.btnsave.TabIndex = 510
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
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(4, 1)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(82, 16)
        Me.Label17.TabIndex = 11
        Me.Label17.Text = "Item Name"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Location = New System.Drawing.Point(721, 4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1, 23)
        Me.GroupBox4.TabIndex = 22
        Me.GroupBox4.TabStop = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Location = New System.Drawing.Point(12, 5)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(39, 15)
        Me.Label16.TabIndex = 10
        Me.Label16.Text = "Sl No."
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'loc1
        '
        Me.loc1.Enabled = False
        Me.loc1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.loc1.FormatString = "N0"
        Me.loc1.FormattingEnabled = True
        Me.loc1.Location = New System.Drawing.Point(286, 37)
        Me.loc1.Name = "loc1"
        Me.loc1.Size = New System.Drawing.Size(107, 24)
        Me.loc1.TabIndex = 502
        Me.loc1.Text = "1"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(286, 1)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(105, 16)
        Me.Label8.TabIndex = 6004
        Me.Label8.Text = "from Location:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(400, 1)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(35, 16)
        Me.Label27.TabIndex = 11
        Me.Label27.Text = "Unit"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'modify_item
        '
        Me.modify_item.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.modify_item.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.modify_item.ForeColor = System.Drawing.Color.Black
        Me.modify_item.Location = New System.Drawing.Point(812, 43)
        Me.modify_item.Name = "modify_item"
        Me.modify_item.Size = New System.Drawing.Size(120, 29)
        Me.modify_item.TabIndex = 133
        Me.modify_item.Text = "Modify"
        Me.modify_item.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(321, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(125, 16)
        Me.Label4.TabIndex = 101
        Me.Label4.Text = "Issue To Project "
        '
        'sit
        '
        Me.sit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sit.FormattingEnabled = True
        Me.sit.Location = New System.Drawing.Point(446, 39)
        Me.sit.Name = "sit"
        Me.sit.Size = New System.Drawing.Size(245, 24)
        Me.sit.TabIndex = 404
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(812, 78)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(120, 28)
        Me.Button3.TabIndex = 152
        Me.Button3.Text = "Delete"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'saveMast
        '
        Me.saveMast.BackColor = System.Drawing.Color.Lime
        Me.saveMast.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.saveMast.ForeColor = System.Drawing.Color.Black
        Me.saveMast.Location = New System.Drawing.Point(717, 43)
        Me.saveMast.Name = "saveMast"
        Me.saveMast.Size = New System.Drawing.Size(87, 63)
        Me.saveMast.TabIndex = 410
        Me.saveMast.Text = "Save Master"
        Me.saveMast.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Yellow
        Me.Button5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(124, 1)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(100, 23)
        Me.Button5.TabIndex = 154
        Me.Button5.Text = "New Issue"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Cyan
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.clForm)
        Me.Panel1.Controls.Add(Me.new_inv)
        Me.Panel1.Controls.Add(Me.Button5)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1276, 30)
        Me.Panel1.TabIndex = 155
        '
        'clForm
        '
        Me.clForm.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.clForm.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clForm.Location = New System.Drawing.Point(1019, 0)
        Me.clForm.Margin = New System.Windows.Forms.Padding(4)
        Me.clForm.Name = "clForm"
        Me.clForm.Size = New System.Drawing.Size(64, 27)
        Me.clForm.TabIndex = 1313
        Me.clForm.Text = "Close"
        Me.clForm.UseVisualStyleBackColor = False
        '
        'new_inv
        '
        Me.new_inv.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.new_inv.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.new_inv.Location = New System.Drawing.Point(936, 0)
        Me.new_inv.Name = "new_inv"
        Me.new_inv.Size = New System.Drawing.Size(64, 28)
        Me.new_inv.TabIndex = 1312
        Me.new_inv.Text = "Refresh"
        Me.new_inv.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(398, 2)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 22)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Issue Item"
        '
        'upMemo
        '
        Me.upMemo.Location = New System.Drawing.Point(276, 40)
        Me.upMemo.Name = "upMemo"
        Me.upMemo.Size = New System.Drawing.Size(21, 23)
        Me.upMemo.TabIndex = 1414
        Me.upMemo.Text = ">"
        Me.upMemo.UseVisualStyleBackColor = True
        '
        'downMemo
        '
        Me.downMemo.Location = New System.Drawing.Point(245, 40)
        Me.downMemo.Name = "downMemo"
        Me.downMemo.Size = New System.Drawing.Size(21, 23)
        Me.downMemo.TabIndex = 1413
        Me.downMemo.Text = "<"
        Me.downMemo.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox2.Controls.Add(Me.sitebase)
        Me.GroupBox2.Controls.Add(Me.allM)
        Me.GroupBox2.Controls.Add(Me.Period)
        Me.GroupBox2.Controls.Add(Me.dat2)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label39)
        Me.GroupBox2.Controls.Add(Me.poItem)
        Me.GroupBox2.Controls.Add(Me.dat1)
        Me.GroupBox2.Controls.Add(Me.itemBase)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(938, 74)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(342, 154)
        Me.GroupBox2.TabIndex = 1416
        Me.GroupBox2.TabStop = False
        '
        'sitebase
        '
        Me.sitebase.BackColor = System.Drawing.Color.Yellow
        Me.sitebase.Location = New System.Drawing.Point(17, 118)
        Me.sitebase.Name = "sitebase"
        Me.sitebase.Size = New System.Drawing.Size(129, 27)
        Me.sitebase.TabIndex = 223
        Me.sitebase.Text = "Issue for a Project"
        Me.sitebase.UseVisualStyleBackColor = False
        '
        'allM
        '
        Me.allM.BackColor = System.Drawing.Color.Yellow
        Me.allM.Location = New System.Drawing.Point(155, 11)
        Me.allM.Name = "allM"
        Me.allM.Size = New System.Drawing.Size(131, 28)
        Me.allM.TabIndex = 222
        Me.allM.Text = "All  Issue"
        Me.allM.UseVisualStyleBackColor = False
        '
        'Period
        '
        Me.Period.BackColor = System.Drawing.Color.Yellow
        Me.Period.Location = New System.Drawing.Point(15, 83)
        Me.Period.Name = "Period"
        Me.Period.Size = New System.Drawing.Size(131, 29)
        Me.Period.TabIndex = 57
        Me.Period.Text = "Periodic Issue"
        Me.Period.UseVisualStyleBackColor = False
        '
        'dat2
        '
        Me.dat2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dat2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dat2.Location = New System.Drawing.Point(32, 50)
        Me.dat2.Name = "dat2"
        Me.dat2.Size = New System.Drawing.Size(99, 21)
        Me.dat2.TabIndex = 221
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(157, 63)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(77, 15)
        Me.Label6.TabIndex = 81
        Me.Label6.Text = "Item Name"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(68, 35)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(23, 16)
        Me.Label39.TabIndex = 219
        Me.Label39.Text = "To"
        '
        'poItem
        '
        Me.poItem.FormattingEnabled = True
        Me.poItem.Location = New System.Drawing.Point(160, 85)
        Me.poItem.Name = "poItem"
        Me.poItem.Size = New System.Drawing.Size(170, 21)
        Me.poItem.TabIndex = 88
        '
        'dat1
        '
        Me.dat1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dat1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dat1.Location = New System.Drawing.Point(32, 11)
        Me.dat1.Name = "dat1"
        Me.dat1.Size = New System.Drawing.Size(99, 21)
        Me.dat1.TabIndex = 220
        '
        'itemBase
        '
        Me.itemBase.BackColor = System.Drawing.Color.Yellow
        Me.itemBase.Location = New System.Drawing.Point(156, 115)
        Me.itemBase.Name = "itemBase"
        Me.itemBase.Size = New System.Drawing.Size(130, 29)
        Me.itemBase.TabIndex = 56
        Me.itemBase.Text = "Issue of an Item"
        Me.itemBase.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(317, 96)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(126, 16)
        Me.Label1.TabIndex = 2387
        Me.Label1.Text = "Issue Initiated By"
        '
        'saveDocu
        '
        Me.saveDocu.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.saveDocu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.saveDocu.Location = New System.Drawing.Point(938, 33)
        Me.saveDocu.Name = "saveDocu"
        Me.saveDocu.Size = New System.Drawing.Size(312, 36)
        Me.saveDocu.TabIndex = 5041
        Me.saveDocu.Text = "Display/Save Scan Issue" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "JPG files (*.jpg)|*.jpg"
        Me.saveDocu.UseVisualStyleBackColor = False
        '
        'iBy
        '
        Me.iBy.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.iBy.FormattingEnabled = True
        Me.iBy.Location = New System.Drawing.Point(447, 93)
        Me.iBy.Name = "iBy"
        Me.iBy.Size = New System.Drawing.Size(245, 24)
        Me.iBy.TabIndex = 408
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(372, 71)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(69, 15)
        Me.Label15.TabIndex = 5043
        Me.Label15.Text = "Vehicle No."
        '
        'tno
        '
        Me.tno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tno.FormatString = "N0"
        Me.tno.FormattingEnabled = True
        Me.tno.Location = New System.Drawing.Point(447, 64)
        Me.tno.Name = "tno"
        Me.tno.Size = New System.Drawing.Size(245, 24)
        Me.tno.TabIndex = 406
        '
        'Issue
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1276, 747)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.tno)
        Me.Controls.Add(Me.saveDocu)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.modify_item)
        Me.Controls.Add(Me.upMemo)
        Me.Controls.Add(Me.downMemo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cno)
        Me.Controls.Add(Me.iBy)
        Me.Controls.Add(Me.sit)
        Me.Controls.Add(Me.cdat)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.saveMast)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.tab1)
        Me.MaximizeBox = False
        Me.Name = "Issue"
        Me.Text = "Issue Item"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tab1.ResumeLayout(False)
        Me.tab1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cdat As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents tab1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents uni1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents qty1 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cnam1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents rem1 As System.Windows.Forms.TextBox
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtqty As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtitem As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents sit As System.Windows.Forms.ComboBox
    Friend WithEvents iad As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents saveMast As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents cno As System.Windows.Forms.ComboBox
    Friend WithEvents dele_item As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents icount As System.Windows.Forms.Label
    Friend WithEvents totq As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents modify_item As System.Windows.Forms.Button
    Friend WithEvents clForm As System.Windows.Forms.Button
    Friend WithEvents new_inv As System.Windows.Forms.Button
    Friend WithEvents upMemo As System.Windows.Forms.Button
    Friend WithEvents downMemo As System.Windows.Forms.Button
    Friend WithEvents printItem As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents sitebase As System.Windows.Forms.Button
    Friend WithEvents allM As System.Windows.Forms.Button
    Friend WithEvents Period As System.Windows.Forms.Button
    Friend WithEvents dat2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents poItem As System.Windows.Forms.ComboBox
    Friend WithEvents dat1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents itemBase As System.Windows.Forms.Button
    Friend WithEvents exp_excel As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents saveDocu As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents loc1 As System.Windows.Forms.ComboBox
    Friend WithEvents iBy As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents tno As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
End Class
