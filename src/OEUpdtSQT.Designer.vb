Partial Class OEUpdtSQT
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OEUpdtSQT))
        Me.lblLine = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.txtMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.gnetamnt = New System.Windows.Forms.TextBox()
        Me.tstaxamnt = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.pkngunit = New System.Windows.Forms.TextBox()
        Me.txtwtpunit = New System.Windows.Forms.Label()
        Me.measunit = New System.Windows.Forms.TextBox()
        Me.txtpkngunit = New System.Windows.Forms.Label()
        Me.txtpacksize = New System.Windows.Forms.Label()
        Me.packsize = New System.Windows.Forms.TextBox()
        Me.invdiscp = New System.Windows.Forms.TextBox()
        Me.invdisca = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nnetamnt = New System.Windows.Forms.TextBox()
        Me.cartamnt = New System.Windows.Forms.TextBox()
        Me.txtcartcode = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tqty = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tnetamnt = New System.Windows.Forms.TextBox()
        Me.tdiscamnt = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tamount = New System.Windows.Forms.TextBox()
        Me.GridStock = New System.Windows.Forms.DataGridView()
        Me.itemcode = New System.Windows.Forms.TextBox()
        Me.itemdesc = New System.Windows.Forms.TextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.BAdd1 = New System.Windows.Forms.Button()
        Me.BDel1 = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.termsncond = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.sunitprefix = New System.Windows.Forms.TextBox()
        Me.sunitcode = New System.Windows.Forms.TextBox()
        Me.txtsunitdesc = New System.Windows.Forms.Label()
        Me.sunitdesc = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.refno = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.remarks = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.brancode = New System.Windows.Forms.TextBox()
        Me.vochdate = New System.Windows.Forms.DateTimePicker()
        Me.vochtype = New System.Windows.Forms.TextBox()
        Me.vochno = New System.Windows.Forms.TextBox()
        Me.invcno = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.linkvochno = New System.Windows.Forms.TextBox()
        Me.prtyname = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.telno = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.spercode = New System.Windows.Forms.TextBox()
        Me.sperdesc = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.isCancel = New System.Windows.Forms.Label()
        Me.h_corrcode = New System.Windows.Forms.Button()
        Me.corrcode = New System.Windows.Forms.TextBox()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdSwBranch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdNew = New System.Windows.Forms.ToolStripButton()
        Me.cmdEdt = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdSav = New System.Windows.Forms.ToolStripButton()
        Me.cmdRev = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdDel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdFind = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdViewUnInvoiced = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdPrev = New System.Windows.Forms.ToolStripButton()
        Me.cmdNext = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdPrnt = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdExt = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.GeneralLedgerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompanyProfileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tnetamnt1 = New System.Windows.Forms.TextBox()
        Me.advtaxp = New System.Windows.Forms.TextBox()
        Me.advtaxa = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        CType(Me.GridStock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.MenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblLine
        '
        Me.lblLine.BackColor = System.Drawing.Color.Navy
        Me.lblLine.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblLine.Location = New System.Drawing.Point(0, 0)
        Me.lblLine.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLine.Name = "lblLine"
        Me.lblLine.Size = New System.Drawing.Size(1357, 4)
        Me.lblLine.TabIndex = 1
        Me.lblLine.Text = "Label1"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtMessage})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 811)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 19, 0)
        Me.StatusStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.StatusStrip1.Size = New System.Drawing.Size(1357, 25)
        Me.StatusStrip1.TabIndex = 5
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'txtMessage
        '
        Me.txtMessage.ForeColor = System.Drawing.Color.Red
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.Size = New System.Drawing.Size(67, 20)
        Me.txtMessage.Text = "Message"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TabControl1)
        Me.Panel2.Controls.Add(Me.ToolStrip)
        Me.Panel2.Controls.Add(Me.MenuStrip)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 4)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1357, 807)
        Me.Panel2.TabIndex = 6
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 71)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1357, 736)
        Me.TabControl1.TabIndex = 10
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TabControl2)
        Me.TabPage1.Controls.Add(Me.Panel3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Size = New System.Drawing.Size(1349, 707)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Transaction"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage2)
        Me.TabControl2.Controls.Add(Me.TabPage3)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Location = New System.Drawing.Point(4, 174)
        Me.TabControl2.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(1341, 529)
        Me.TabControl2.TabIndex = 9
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.DataGridView1)
        Me.TabPage2.Controls.Add(Me.Panel5)
        Me.TabPage2.Controls.Add(Me.Panel4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Size = New System.Drawing.Size(1333, 500)
        Me.TabPage2.TabIndex = 0
        Me.TabPage2.Text = "Items"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(4, 38)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(4)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(1325, 234)
        Me.DataGridView1.TabIndex = 278
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Lavender
        Me.Panel5.Controls.Add(Me.advtaxp)
        Me.Panel5.Controls.Add(Me.advtaxa)
        Me.Panel5.Controls.Add(Me.Label11)
        Me.Panel5.Controls.Add(Me.tnetamnt1)
        Me.Panel5.Controls.Add(Me.Label15)
        Me.Panel5.Controls.Add(Me.gnetamnt)
        Me.Panel5.Controls.Add(Me.tstaxamnt)
        Me.Panel5.Controls.Add(Me.Label12)
        Me.Panel5.Controls.Add(Me.pkngunit)
        Me.Panel5.Controls.Add(Me.txtwtpunit)
        Me.Panel5.Controls.Add(Me.measunit)
        Me.Panel5.Controls.Add(Me.txtpkngunit)
        Me.Panel5.Controls.Add(Me.txtpacksize)
        Me.Panel5.Controls.Add(Me.packsize)
        Me.Panel5.Controls.Add(Me.invdiscp)
        Me.Panel5.Controls.Add(Me.invdisca)
        Me.Panel5.Controls.Add(Me.Label3)
        Me.Panel5.Controls.Add(Me.nnetamnt)
        Me.Panel5.Controls.Add(Me.cartamnt)
        Me.Panel5.Controls.Add(Me.txtcartcode)
        Me.Panel5.Controls.Add(Me.Label5)
        Me.Panel5.Controls.Add(Me.tqty)
        Me.Panel5.Controls.Add(Me.Label10)
        Me.Panel5.Controls.Add(Me.tnetamnt)
        Me.Panel5.Controls.Add(Me.tdiscamnt)
        Me.Panel5.Controls.Add(Me.Label2)
        Me.Panel5.Controls.Add(Me.tamount)
        Me.Panel5.Controls.Add(Me.GridStock)
        Me.Panel5.Controls.Add(Me.itemcode)
        Me.Panel5.Controls.Add(Me.itemdesc)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel5.Location = New System.Drawing.Point(4, 272)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1325, 224)
        Me.Panel5.TabIndex = 277
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(1186, 11)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(100, 17)
        Me.Label15.TabIndex = 395
        Me.Label15.Text = "Net Amount"
        '
        'gnetamnt
        '
        Me.gnetamnt.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.gnetamnt.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.gnetamnt.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gnetamnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gnetamnt.Location = New System.Drawing.Point(1161, 36)
        Me.gnetamnt.Margin = New System.Windows.Forms.Padding(4)
        Me.gnetamnt.MaxLength = 15
        Me.gnetamnt.Name = "gnetamnt"
        Me.gnetamnt.ReadOnly = True
        Me.gnetamnt.Size = New System.Drawing.Size(147, 26)
        Me.gnetamnt.TabIndex = 394
        Me.gnetamnt.TabStop = False
        Me.gnetamnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tstaxamnt
        '
        Me.tstaxamnt.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.tstaxamnt.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.tstaxamnt.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tstaxamnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tstaxamnt.Location = New System.Drawing.Point(998, 36)
        Me.tstaxamnt.Margin = New System.Windows.Forms.Padding(4)
        Me.tstaxamnt.MaxLength = 15
        Me.tstaxamnt.Name = "tstaxamnt"
        Me.tstaxamnt.ReadOnly = True
        Me.tstaxamnt.Size = New System.Drawing.Size(147, 26)
        Me.tstaxamnt.TabIndex = 392
        Me.tstaxamnt.TabStop = False
        Me.tstaxamnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(1027, 11)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(118, 17)
        Me.Label12.TabIndex = 393
        Me.Label12.Text = "Add: SalesTax"
        '
        'pkngunit
        '
        Me.pkngunit.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.pkngunit.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.pkngunit.BackColor = System.Drawing.Color.Lavender
        Me.pkngunit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pkngunit.Location = New System.Drawing.Point(513, 101)
        Me.pkngunit.Margin = New System.Windows.Forms.Padding(4)
        Me.pkngunit.MaxLength = 15
        Me.pkngunit.Name = "pkngunit"
        Me.pkngunit.ReadOnly = True
        Me.pkngunit.Size = New System.Drawing.Size(92, 26)
        Me.pkngunit.TabIndex = 391
        Me.pkngunit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.pkngunit.Visible = False
        '
        'txtwtpunit
        '
        Me.txtwtpunit.AutoSize = True
        Me.txtwtpunit.Location = New System.Drawing.Point(405, 176)
        Me.txtwtpunit.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtwtpunit.Name = "txtwtpunit"
        Me.txtwtpunit.Size = New System.Drawing.Size(80, 17)
        Me.txtwtpunit.TabIndex = 390
        Me.txtwtpunit.Text = "Loose Unit:"
        Me.txtwtpunit.Visible = False
        '
        'measunit
        '
        Me.measunit.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.measunit.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.measunit.BackColor = System.Drawing.Color.Lavender
        Me.measunit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.measunit.Location = New System.Drawing.Point(513, 170)
        Me.measunit.Margin = New System.Windows.Forms.Padding(4)
        Me.measunit.MaxLength = 15
        Me.measunit.Name = "measunit"
        Me.measunit.ReadOnly = True
        Me.measunit.Size = New System.Drawing.Size(92, 26)
        Me.measunit.TabIndex = 387
        Me.measunit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.measunit.Visible = False
        '
        'txtpkngunit
        '
        Me.txtpkngunit.AutoSize = True
        Me.txtpkngunit.Location = New System.Drawing.Point(405, 107)
        Me.txtpkngunit.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtpkngunit.Name = "txtpkngunit"
        Me.txtpkngunit.Size = New System.Drawing.Size(91, 17)
        Me.txtpkngunit.TabIndex = 389
        Me.txtpkngunit.Text = "Packing Unit:"
        Me.txtpkngunit.Visible = False
        '
        'txtpacksize
        '
        Me.txtpacksize.AutoSize = True
        Me.txtpacksize.Location = New System.Drawing.Point(405, 142)
        Me.txtpacksize.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtpacksize.Name = "txtpacksize"
        Me.txtpacksize.Size = New System.Drawing.Size(94, 17)
        Me.txtpacksize.TabIndex = 388
        Me.txtpacksize.Text = "Units/Packing"
        Me.txtpacksize.Visible = False
        '
        'packsize
        '
        Me.packsize.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.packsize.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.packsize.BackColor = System.Drawing.Color.Lavender
        Me.packsize.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.packsize.Location = New System.Drawing.Point(513, 135)
        Me.packsize.Margin = New System.Windows.Forms.Padding(4)
        Me.packsize.MaxLength = 15
        Me.packsize.Name = "packsize"
        Me.packsize.ReadOnly = True
        Me.packsize.Size = New System.Drawing.Size(92, 26)
        Me.packsize.TabIndex = 386
        Me.packsize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.packsize.Visible = False
        '
        'invdiscp
        '
        Me.invdiscp.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.invdiscp.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.invdiscp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.invdiscp.Location = New System.Drawing.Point(907, 69)
        Me.invdiscp.Margin = New System.Windows.Forms.Padding(4)
        Me.invdiscp.MaxLength = 15
        Me.invdiscp.Name = "invdiscp"
        Me.invdiscp.Size = New System.Drawing.Size(83, 26)
        Me.invdiscp.TabIndex = 385
        Me.invdiscp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'invdisca
        '
        Me.invdisca.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.invdisca.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.invdisca.BackColor = System.Drawing.Color.White
        Me.invdisca.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.invdisca.Location = New System.Drawing.Point(998, 69)
        Me.invdisca.Margin = New System.Windows.Forms.Padding(4)
        Me.invdisca.MaxLength = 15
        Me.invdisca.Name = "invdisca"
        Me.invdisca.ReadOnly = True
        Me.invdisca.Size = New System.Drawing.Size(147, 26)
        Me.invdisca.TabIndex = 383
        Me.invdisca.TabStop = False
        Me.invdisca.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(729, 74)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(170, 17)
        Me.Label3.TabIndex = 384
        Me.Label3.Text = "Less : Invoice Disc%"
        '
        'nnetamnt
        '
        Me.nnetamnt.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.nnetamnt.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.nnetamnt.BackColor = System.Drawing.Color.WhiteSmoke
        Me.nnetamnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nnetamnt.ForeColor = System.Drawing.Color.Black
        Me.nnetamnt.Location = New System.Drawing.Point(1161, 141)
        Me.nnetamnt.Margin = New System.Windows.Forms.Padding(4)
        Me.nnetamnt.MaxLength = 15
        Me.nnetamnt.Name = "nnetamnt"
        Me.nnetamnt.ReadOnly = True
        Me.nnetamnt.Size = New System.Drawing.Size(147, 26)
        Me.nnetamnt.TabIndex = 381
        Me.nnetamnt.TabStop = False
        Me.nnetamnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cartamnt
        '
        Me.cartamnt.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cartamnt.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cartamnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cartamnt.Location = New System.Drawing.Point(998, 103)
        Me.cartamnt.Margin = New System.Windows.Forms.Padding(4)
        Me.cartamnt.MaxLength = 15
        Me.cartamnt.Name = "cartamnt"
        Me.cartamnt.Size = New System.Drawing.Size(147, 26)
        Me.cartamnt.TabIndex = 379
        Me.cartamnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtcartcode
        '
        Me.txtcartcode.AutoSize = True
        Me.txtcartcode.BackColor = System.Drawing.Color.Transparent
        Me.txtcartcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcartcode.Location = New System.Drawing.Point(925, 108)
        Me.txtcartcode.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtcartcode.Name = "txtcartcode"
        Me.txtcartcode.Size = New System.Drawing.Size(65, 17)
        Me.txtcartcode.TabIndex = 380
        Me.txtcartcode.Text = "Cartage"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(546, 11)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(129, 17)
        Me.Label5.TabIndex = 378
        Me.Label5.Text = "Total Quantity :"
        '
        'tqty
        '
        Me.tqty.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.tqty.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.tqty.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tqty.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tqty.ForeColor = System.Drawing.Color.Black
        Me.tqty.Location = New System.Drawing.Point(534, 36)
        Me.tqty.Margin = New System.Windows.Forms.Padding(4)
        Me.tqty.MaxLength = 20
        Me.tqty.Name = "tqty"
        Me.tqty.ReadOnly = True
        Me.tqty.Size = New System.Drawing.Size(147, 26)
        Me.tqty.TabIndex = 369
        Me.tqty.TabStop = False
        Me.tqty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(727, 11)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(58, 17)
        Me.Label10.TabIndex = 375
        Me.Label10.Text = "Total :"
        '
        'tnetamnt
        '
        Me.tnetamnt.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.tnetamnt.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.tnetamnt.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tnetamnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tnetamnt.ForeColor = System.Drawing.Color.Black
        Me.tnetamnt.Location = New System.Drawing.Point(1161, 69)
        Me.tnetamnt.Margin = New System.Windows.Forms.Padding(4)
        Me.tnetamnt.MaxLength = 15
        Me.tnetamnt.Name = "tnetamnt"
        Me.tnetamnt.ReadOnly = True
        Me.tnetamnt.Size = New System.Drawing.Size(147, 26)
        Me.tnetamnt.TabIndex = 372
        Me.tnetamnt.TabStop = False
        Me.tnetamnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tdiscamnt
        '
        Me.tdiscamnt.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.tdiscamnt.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.tdiscamnt.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tdiscamnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tdiscamnt.Location = New System.Drawing.Point(843, 36)
        Me.tdiscamnt.Margin = New System.Windows.Forms.Padding(4)
        Me.tdiscamnt.MaxLength = 15
        Me.tdiscamnt.Name = "tdiscamnt"
        Me.tdiscamnt.ReadOnly = True
        Me.tdiscamnt.Size = New System.Drawing.Size(147, 26)
        Me.tdiscamnt.TabIndex = 371
        Me.tdiscamnt.TabStop = False
        Me.tdiscamnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(865, 11)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(125, 17)
        Me.Label2.TabIndex = 373
        Me.Label2.Text = "Less : Discount"
        '
        'tamount
        '
        Me.tamount.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.tamount.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.tamount.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tamount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tamount.ForeColor = System.Drawing.Color.Black
        Me.tamount.Location = New System.Drawing.Point(688, 36)
        Me.tamount.Margin = New System.Windows.Forms.Padding(4)
        Me.tamount.MaxLength = 50
        Me.tamount.Name = "tamount"
        Me.tamount.ReadOnly = True
        Me.tamount.Size = New System.Drawing.Size(147, 26)
        Me.tamount.TabIndex = 370
        Me.tamount.TabStop = False
        Me.tamount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GridStock
        '
        Me.GridStock.BackgroundColor = System.Drawing.Color.Lavender
        Me.GridStock.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridStock.Location = New System.Drawing.Point(13, 70)
        Me.GridStock.Margin = New System.Windows.Forms.Padding(4)
        Me.GridStock.Name = "GridStock"
        Me.GridStock.ReadOnly = True
        Me.GridStock.Size = New System.Drawing.Size(376, 134)
        Me.GridStock.TabIndex = 354
        Me.GridStock.Visible = False
        '
        'itemcode
        '
        Me.itemcode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.itemcode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.itemcode.BackColor = System.Drawing.Color.Lavender
        Me.itemcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.itemcode.ForeColor = System.Drawing.Color.Black
        Me.itemcode.Location = New System.Drawing.Point(13, 5)
        Me.itemcode.Margin = New System.Windows.Forms.Padding(4)
        Me.itemcode.MaxLength = 0
        Me.itemcode.Multiline = True
        Me.itemcode.Name = "itemcode"
        Me.itemcode.Size = New System.Drawing.Size(127, 24)
        Me.itemcode.TabIndex = 348
        Me.itemcode.TabStop = False
        Me.itemcode.Visible = False
        '
        'itemdesc
        '
        Me.itemdesc.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.itemdesc.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.itemdesc.BackColor = System.Drawing.Color.Lavender
        Me.itemdesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.itemdesc.ForeColor = System.Drawing.Color.Black
        Me.itemdesc.Location = New System.Drawing.Point(13, 38)
        Me.itemdesc.Margin = New System.Windows.Forms.Padding(4)
        Me.itemdesc.MaxLength = 0
        Me.itemdesc.Multiline = True
        Me.itemdesc.Name = "itemdesc"
        Me.itemdesc.Size = New System.Drawing.Size(375, 24)
        Me.itemdesc.TabIndex = 346
        Me.itemdesc.TabStop = False
        Me.itemdesc.Visible = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Lavender
        Me.Panel4.Controls.Add(Me.BAdd1)
        Me.Panel4.Controls.Add(Me.BDel1)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(4, 4)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1325, 34)
        Me.Panel4.TabIndex = 11
        '
        'BAdd1
        '
        Me.BAdd1.BackColor = System.Drawing.Color.Gold
        Me.BAdd1.Location = New System.Drawing.Point(1, 4)
        Me.BAdd1.Margin = New System.Windows.Forms.Padding(4)
        Me.BAdd1.Name = "BAdd1"
        Me.BAdd1.Size = New System.Drawing.Size(84, 28)
        Me.BAdd1.TabIndex = 22
        Me.BAdd1.TabStop = False
        Me.BAdd1.Text = "&Add-Row"
        Me.BAdd1.UseVisualStyleBackColor = False
        '
        'BDel1
        '
        Me.BDel1.BackColor = System.Drawing.Color.Gold
        Me.BDel1.Location = New System.Drawing.Point(87, 4)
        Me.BDel1.Margin = New System.Windows.Forms.Padding(4)
        Me.BDel1.Name = "BDel1"
        Me.BDel1.Size = New System.Drawing.Size(84, 28)
        Me.BDel1.TabIndex = 23
        Me.BDel1.TabStop = False
        Me.BDel1.Text = "De&l-Row"
        Me.BDel1.UseVisualStyleBackColor = False
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label16)
        Me.TabPage3.Controls.Add(Me.termsncond)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage3.Size = New System.Drawing.Size(1333, 500)
        Me.TabPage3.TabIndex = 1
        Me.TabPage3.Text = "Terms and Conditions"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Maroon
        Me.Label16.Location = New System.Drawing.Point(57, 50)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(193, 20)
        Me.Label16.TabIndex = 406
        Me.Label16.Text = "Terms and Conditions"
        '
        'termsncond
        '
        Me.termsncond.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.termsncond.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.termsncond.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.termsncond.Location = New System.Drawing.Point(61, 75)
        Me.termsncond.Margin = New System.Windows.Forms.Padding(4)
        Me.termsncond.MaxLength = 200
        Me.termsncond.Multiline = True
        Me.termsncond.Name = "termsncond"
        Me.termsncond.Size = New System.Drawing.Size(615, 160)
        Me.termsncond.TabIndex = 402
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Lavender
        Me.Panel3.Controls.Add(Me.sunitprefix)
        Me.Panel3.Controls.Add(Me.sunitcode)
        Me.Panel3.Controls.Add(Me.txtsunitdesc)
        Me.Panel3.Controls.Add(Me.sunitdesc)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.refno)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.remarks)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.Label13)
        Me.Panel3.Controls.Add(Me.brancode)
        Me.Panel3.Controls.Add(Me.vochdate)
        Me.Panel3.Controls.Add(Me.vochtype)
        Me.Panel3.Controls.Add(Me.vochno)
        Me.Panel3.Controls.Add(Me.invcno)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.linkvochno)
        Me.Panel3.Controls.Add(Me.prtyname)
        Me.Panel3.Controls.Add(Me.Label32)
        Me.Panel3.Controls.Add(Me.telno)
        Me.Panel3.Controls.Add(Me.Label33)
        Me.Panel3.Controls.Add(Me.spercode)
        Me.Panel3.Controls.Add(Me.sperdesc)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.isCancel)
        Me.Panel3.Controls.Add(Me.h_corrcode)
        Me.Panel3.Controls.Add(Me.corrcode)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(4, 4)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1341, 170)
        Me.Panel3.TabIndex = 3
        '
        'sunitprefix
        '
        Me.sunitprefix.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sunitprefix.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.sunitprefix.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sunitprefix.Location = New System.Drawing.Point(1075, 10)
        Me.sunitprefix.Margin = New System.Windows.Forms.Padding(4)
        Me.sunitprefix.MaxLength = 2
        Me.sunitprefix.Name = "sunitprefix"
        Me.sunitprefix.ReadOnly = True
        Me.sunitprefix.Size = New System.Drawing.Size(69, 23)
        Me.sunitprefix.TabIndex = 408
        Me.sunitprefix.TabStop = False
        '
        'sunitcode
        '
        Me.sunitcode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.sunitcode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.sunitcode.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sunitcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sunitcode.ForeColor = System.Drawing.Color.Black
        Me.sunitcode.Location = New System.Drawing.Point(492, 9)
        Me.sunitcode.Margin = New System.Windows.Forms.Padding(4)
        Me.sunitcode.MaxLength = 0
        Me.sunitcode.Name = "sunitcode"
        Me.sunitcode.ReadOnly = True
        Me.sunitcode.Size = New System.Drawing.Size(65, 26)
        Me.sunitcode.TabIndex = 406
        Me.sunitcode.TabStop = False
        Me.sunitcode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtsunitdesc
        '
        Me.txtsunitdesc.AutoSize = True
        Me.txtsunitdesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsunitdesc.ForeColor = System.Drawing.Color.Maroon
        Me.txtsunitdesc.Location = New System.Drawing.Point(20, 12)
        Me.txtsunitdesc.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtsunitdesc.Name = "txtsunitdesc"
        Me.txtsunitdesc.Size = New System.Drawing.Size(96, 20)
        Me.txtsunitdesc.TabIndex = 405
        Me.txtsunitdesc.Text = "Sales Unit"
        '
        'sunitdesc
        '
        Me.sunitdesc.BackColor = System.Drawing.SystemColors.Info
        Me.sunitdesc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.sunitdesc.FormattingEnabled = True
        Me.sunitdesc.Location = New System.Drawing.Point(139, 10)
        Me.sunitdesc.Margin = New System.Windows.Forms.Padding(4)
        Me.sunitdesc.Name = "sunitdesc"
        Me.sunitdesc.Size = New System.Drawing.Size(344, 24)
        Me.sunitdesc.TabIndex = 404
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(855, 79)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(74, 17)
        Me.Label7.TabIndex = 403
        Me.Label7.Text = "Reference"
        '
        'refno
        '
        Me.refno.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.refno.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.refno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.refno.Location = New System.Drawing.Point(969, 73)
        Me.refno.Margin = New System.Windows.Forms.Padding(4)
        Me.refno.MaxLength = 25
        Me.refno.Name = "refno"
        Me.refno.Size = New System.Drawing.Size(291, 26)
        Me.refno.TabIndex = 400
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(855, 114)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 17)
        Me.Label9.TabIndex = 402
        Me.Label9.Text = "Remarks"
        '
        'remarks
        '
        Me.remarks.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.remarks.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.remarks.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.remarks.Location = New System.Drawing.Point(969, 108)
        Me.remarks.Margin = New System.Windows.Forms.Padding(4)
        Me.remarks.MaxLength = 100
        Me.remarks.Multiline = True
        Me.remarks.Name = "remarks"
        Me.remarks.Size = New System.Drawing.Size(347, 41)
        Me.remarks.TabIndex = 401
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(855, 48)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(106, 17)
        Me.Label8.TabIndex = 399
        Me.Label8.Text = "Document Date"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(855, 15)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(98, 17)
        Me.Label13.TabIndex = 398
        Me.Label13.Text = "Document No."
        '
        'brancode
        '
        Me.brancode.BackColor = System.Drawing.Color.WhiteSmoke
        Me.brancode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.brancode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.brancode.Location = New System.Drawing.Point(969, 10)
        Me.brancode.Margin = New System.Windows.Forms.Padding(4)
        Me.brancode.MaxLength = 0
        Me.brancode.Name = "brancode"
        Me.brancode.ReadOnly = True
        Me.brancode.Size = New System.Drawing.Size(37, 23)
        Me.brancode.TabIndex = 397
        Me.brancode.TabStop = False
        '
        'vochdate
        '
        Me.vochdate.CustomFormat = "dd/MMM/yyyy"
        Me.vochdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.vochdate.Location = New System.Drawing.Point(969, 43)
        Me.vochdate.Margin = New System.Windows.Forms.Padding(4)
        Me.vochdate.Name = "vochdate"
        Me.vochdate.Size = New System.Drawing.Size(147, 22)
        Me.vochdate.TabIndex = 394
        '
        'vochtype
        '
        Me.vochtype.BackColor = System.Drawing.Color.WhiteSmoke
        Me.vochtype.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.vochtype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vochtype.Location = New System.Drawing.Point(1013, 10)
        Me.vochtype.Margin = New System.Windows.Forms.Padding(4)
        Me.vochtype.MaxLength = 0
        Me.vochtype.Name = "vochtype"
        Me.vochtype.ReadOnly = True
        Me.vochtype.Size = New System.Drawing.Size(55, 23)
        Me.vochtype.TabIndex = 395
        Me.vochtype.TabStop = False
        '
        'vochno
        '
        Me.vochno.BackColor = System.Drawing.Color.WhiteSmoke
        Me.vochno.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.vochno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vochno.Location = New System.Drawing.Point(1152, 10)
        Me.vochno.Margin = New System.Windows.Forms.Padding(4)
        Me.vochno.MaxLength = 0
        Me.vochno.Name = "vochno"
        Me.vochno.ReadOnly = True
        Me.vochno.Size = New System.Drawing.Size(164, 23)
        Me.vochno.TabIndex = 396
        Me.vochno.TabStop = False
        '
        'invcno
        '
        Me.invcno.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.invcno.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.invcno.BackColor = System.Drawing.Color.WhiteSmoke
        Me.invcno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.invcno.ForeColor = System.Drawing.Color.Black
        Me.invcno.Location = New System.Drawing.Point(575, 69)
        Me.invcno.Margin = New System.Windows.Forms.Padding(4)
        Me.invcno.MaxLength = 0
        Me.invcno.Name = "invcno"
        Me.invcno.ReadOnly = True
        Me.invcno.Size = New System.Drawing.Size(259, 26)
        Me.invcno.TabIndex = 393
        Me.invcno.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(653, 50)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 17)
        Me.Label6.TabIndex = 392
        Me.Label6.Text = "Invoice #"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(88, 79)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 17)
        Me.Label1.TabIndex = 391
        Me.Label1.Text = "Name"
        '
        'linkvochno
        '
        Me.linkvochno.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.linkvochno.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.linkvochno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.linkvochno.Location = New System.Drawing.Point(1277, 41)
        Me.linkvochno.Margin = New System.Windows.Forms.Padding(4)
        Me.linkvochno.MaxLength = 0
        Me.linkvochno.Name = "linkvochno"
        Me.linkvochno.ReadOnly = True
        Me.linkvochno.Size = New System.Drawing.Size(39, 23)
        Me.linkvochno.TabIndex = 385
        Me.linkvochno.TabStop = False
        Me.linkvochno.Visible = False
        '
        'prtyname
        '
        Me.prtyname.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.prtyname.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.prtyname.BackColor = System.Drawing.Color.WhiteSmoke
        Me.prtyname.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.prtyname.Location = New System.Drawing.Point(139, 74)
        Me.prtyname.Margin = New System.Windows.Forms.Padding(4)
        Me.prtyname.MaxLength = 50
        Me.prtyname.Multiline = True
        Me.prtyname.Name = "prtyname"
        Me.prtyname.ReadOnly = True
        Me.prtyname.Size = New System.Drawing.Size(419, 24)
        Me.prtyname.TabIndex = 373
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(49, 107)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(82, 17)
        Me.Label32.TabIndex = 377
        Me.Label32.Text = "Contact No."
        '
        'telno
        '
        Me.telno.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.telno.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.telno.BackColor = System.Drawing.Color.WhiteSmoke
        Me.telno.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.telno.ForeColor = System.Drawing.Color.Black
        Me.telno.Location = New System.Drawing.Point(139, 102)
        Me.telno.Margin = New System.Windows.Forms.Padding(4)
        Me.telno.MaxLength = 50
        Me.telno.Name = "telno"
        Me.telno.ReadOnly = True
        Me.telno.Size = New System.Drawing.Size(419, 25)
        Me.telno.TabIndex = 374
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(63, 48)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(68, 17)
        Me.Label33.TabIndex = 376
        Me.Label33.Text = "Customer"
        '
        'spercode
        '
        Me.spercode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.spercode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.spercode.BackColor = System.Drawing.Color.WhiteSmoke
        Me.spercode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spercode.ForeColor = System.Drawing.Color.Black
        Me.spercode.Location = New System.Drawing.Point(732, 102)
        Me.spercode.Margin = New System.Windows.Forms.Padding(4)
        Me.spercode.MaxLength = 0
        Me.spercode.Name = "spercode"
        Me.spercode.ReadOnly = True
        Me.spercode.Size = New System.Drawing.Size(91, 26)
        Me.spercode.TabIndex = 18
        Me.spercode.TabStop = False
        Me.spercode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.spercode.Visible = False
        '
        'sperdesc
        '
        Me.sperdesc.BackColor = System.Drawing.SystemColors.Info
        Me.sperdesc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.sperdesc.FormattingEnabled = True
        Me.sperdesc.Location = New System.Drawing.Point(575, 135)
        Me.sperdesc.Margin = New System.Windows.Forms.Padding(4)
        Me.sperdesc.Name = "sperdesc"
        Me.sperdesc.Size = New System.Drawing.Size(248, 24)
        Me.sperdesc.TabIndex = 17
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(577, 108)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 17)
        Me.Label4.TabIndex = 360
        Me.Label4.Text = "Representative"
        '
        'isCancel
        '
        Me.isCancel.AutoSize = True
        Me.isCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.isCancel.ForeColor = System.Drawing.Color.Red
        Me.isCancel.Location = New System.Drawing.Point(692, 11)
        Me.isCancel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.isCancel.Name = "isCancel"
        Me.isCancel.Size = New System.Drawing.Size(98, 17)
        Me.isCancel.TabIndex = 359
        Me.isCancel.Text = "CANCELLED"
        Me.isCancel.Visible = False
        '
        'h_corrcode
        '
        Me.h_corrcode.BackColor = System.Drawing.Color.DarkGray
        Me.h_corrcode.Location = New System.Drawing.Point(276, 41)
        Me.h_corrcode.Margin = New System.Windows.Forms.Padding(4)
        Me.h_corrcode.Name = "h_corrcode"
        Me.h_corrcode.Size = New System.Drawing.Size(28, 31)
        Me.h_corrcode.TabIndex = 12
        Me.h_corrcode.TabStop = False
        Me.h_corrcode.Text = ">"
        Me.h_corrcode.UseVisualStyleBackColor = False
        '
        'corrcode
        '
        Me.corrcode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.corrcode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.corrcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.corrcode.Location = New System.Drawing.Point(139, 42)
        Me.corrcode.Margin = New System.Windows.Forms.Padding(4)
        Me.corrcode.MaxLength = 15
        Me.corrcode.Name = "corrcode"
        Me.corrcode.Size = New System.Drawing.Size(139, 26)
        Me.corrcode.TabIndex = 11
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSwBranch, Me.ToolStripSeparator7, Me.cmdNew, Me.cmdEdt, Me.ToolStripSeparator1, Me.cmdSav, Me.cmdRev, Me.ToolStripSeparator2, Me.cmdDel, Me.ToolStripSeparator3, Me.cmdFind, Me.ToolStripSeparator5, Me.cmdViewUnInvoiced, Me.ToolStripSeparator9, Me.cmdPrev, Me.cmdNext, Me.ToolStripSeparator4, Me.cmdPrnt, Me.ToolStripSeparator8, Me.cmdExt})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 28)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1357, 43)
        Me.ToolStrip.TabIndex = 9
        Me.ToolStrip.TabStop = True
        Me.ToolStrip.Text = "ToolStrip"
        '
        'cmdSwBranch
        '
        Me.cmdSwBranch.Image = CType(resources.GetObject("cmdSwBranch.Image"), System.Drawing.Image)
        Me.cmdSwBranch.ImageTransparentColor = System.Drawing.Color.Black
        Me.cmdSwBranch.Name = "cmdSwBranch"
        Me.cmdSwBranch.Size = New System.Drawing.Size(105, 40)
        Me.cmdSwBranch.Tag = "F01-03"
        Me.cmdSwBranch.Text = "S&witch Branch"
        Me.cmdSwBranch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 43)
        '
        'cmdNew
        '
        Me.cmdNew.Image = CType(resources.GetObject("cmdNew.Image"), System.Drawing.Image)
        Me.cmdNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.Size = New System.Drawing.Size(43, 40)
        Me.cmdNew.Tag = "F01-08"
        Me.cmdNew.Text = "&New"
        Me.cmdNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdEdt
        '
        Me.cmdEdt.Image = CType(resources.GetObject("cmdEdt.Image"), System.Drawing.Image)
        Me.cmdEdt.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdEdt.Name = "cmdEdt"
        Me.cmdEdt.Size = New System.Drawing.Size(39, 40)
        Me.cmdEdt.Text = "&Edit"
        Me.cmdEdt.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 43)
        '
        'cmdSav
        '
        Me.cmdSav.Image = CType(resources.GetObject("cmdSav.Image"), System.Drawing.Image)
        Me.cmdSav.ImageTransparentColor = System.Drawing.Color.Black
        Me.cmdSav.Name = "cmdSav"
        Me.cmdSav.Size = New System.Drawing.Size(44, 40)
        Me.cmdSav.Tag = "F01-04"
        Me.cmdSav.Text = "&Save"
        Me.cmdSav.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdRev
        '
        Me.cmdRev.Image = CType(resources.GetObject("cmdRev.Image"), System.Drawing.Image)
        Me.cmdRev.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdRev.Name = "cmdRev"
        Me.cmdRev.Size = New System.Drawing.Size(49, 40)
        Me.cmdRev.Tag = "F01-06"
        Me.cmdRev.Text = "&Undo"
        Me.cmdRev.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 43)
        '
        'cmdDel
        '
        Me.cmdDel.Image = CType(resources.GetObject("cmdDel.Image"), System.Drawing.Image)
        Me.cmdDel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDel.Name = "cmdDel"
        Me.cmdDel.Size = New System.Drawing.Size(57, 40)
        Me.cmdDel.Tag = "E01-02"
        Me.cmdDel.Text = "&Delete"
        Me.cmdDel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 43)
        '
        'cmdFind
        '
        Me.cmdFind.Image = CType(resources.GetObject("cmdFind.Image"), System.Drawing.Image)
        Me.cmdFind.ImageTransparentColor = System.Drawing.Color.Black
        Me.cmdFind.Name = "cmdFind"
        Me.cmdFind.Size = New System.Drawing.Size(41, 40)
        Me.cmdFind.Tag = "F01-02"
        Me.cmdFind.Text = "&Find"
        Me.cmdFind.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 43)
        '
        'cmdViewUnInvoiced
        '
        Me.cmdViewUnInvoiced.Image = CType(resources.GetObject("cmdViewUnInvoiced.Image"), System.Drawing.Image)
        Me.cmdViewUnInvoiced.ImageTransparentColor = System.Drawing.Color.Black
        Me.cmdViewUnInvoiced.Name = "cmdViewUnInvoiced"
        Me.cmdViewUnInvoiced.Size = New System.Drawing.Size(119, 40)
        Me.cmdViewUnInvoiced.Tag = "F01-02"
        Me.cmdViewUnInvoiced.Text = "Find Uninvoiced"
        Me.cmdViewUnInvoiced.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 43)
        '
        'cmdPrev
        '
        Me.cmdPrev.Image = CType(resources.GetObject("cmdPrev.Image"), System.Drawing.Image)
        Me.cmdPrev.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrev.Name = "cmdPrev"
        Me.cmdPrev.Size = New System.Drawing.Size(68, 40)
        Me.cmdPrev.Text = "P&revious"
        Me.cmdPrev.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdNext
        '
        Me.cmdNext.Image = CType(resources.GetObject("cmdNext.Image"), System.Drawing.Image)
        Me.cmdNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(44, 40)
        Me.cmdNext.Text = "Nex&t"
        Me.cmdNext.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 43)
        '
        'cmdPrnt
        '
        Me.cmdPrnt.Image = CType(resources.GetObject("cmdPrnt.Image"), System.Drawing.Image)
        Me.cmdPrnt.ImageTransparentColor = System.Drawing.Color.Black
        Me.cmdPrnt.Name = "cmdPrnt"
        Me.cmdPrnt.Size = New System.Drawing.Size(43, 40)
        Me.cmdPrnt.Tag = "F01-07"
        Me.cmdPrnt.Text = "Print"
        Me.cmdPrnt.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 43)
        '
        'cmdExt
        '
        Me.cmdExt.Image = CType(resources.GetObject("cmdExt.Image"), System.Drawing.Image)
        Me.cmdExt.ImageTransparentColor = System.Drawing.Color.Black
        Me.cmdExt.Name = "cmdExt"
        Me.cmdExt.Size = New System.Drawing.Size(49, 40)
        Me.cmdExt.Tag = "F01-03"
        Me.cmdExt.Text = "&Close"
        Me.cmdExt.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'MenuStrip
        '
        Me.MenuStrip.BackColor = System.Drawing.Color.Lavender
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GeneralLedgerToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.MenuStrip.Size = New System.Drawing.Size(1357, 28)
        Me.MenuStrip.TabIndex = 8
        Me.MenuStrip.Text = "MenuStrip"
        '
        'GeneralLedgerToolStripMenuItem
        '
        Me.GeneralLedgerToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CompanyProfileToolStripMenuItem, Me.ToolStripSeparator10, Me.ExitToolStripMenuItem2})
        Me.GeneralLedgerToolStripMenuItem.Name = "GeneralLedgerToolStripMenuItem"
        Me.GeneralLedgerToolStripMenuItem.Size = New System.Drawing.Size(44, 24)
        Me.GeneralLedgerToolStripMenuItem.Text = "&File"
        '
        'CompanyProfileToolStripMenuItem
        '
        Me.CompanyProfileToolStripMenuItem.Name = "CompanyProfileToolStripMenuItem"
        Me.CompanyProfileToolStripMenuItem.Size = New System.Drawing.Size(177, 24)
        Me.CompanyProfileToolStripMenuItem.Text = "Export to Excel"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(174, 6)
        '
        'ExitToolStripMenuItem2
        '
        Me.ExitToolStripMenuItem2.Name = "ExitToolStripMenuItem2"
        Me.ExitToolStripMenuItem2.Size = New System.Drawing.Size(177, 24)
        Me.ExitToolStripMenuItem2.Text = "E&xit"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(45, 24)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'tnetamnt1
        '
        Me.tnetamnt1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.tnetamnt1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.tnetamnt1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tnetamnt1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tnetamnt1.ForeColor = System.Drawing.Color.Black
        Me.tnetamnt1.Location = New System.Drawing.Point(1161, 103)
        Me.tnetamnt1.Margin = New System.Windows.Forms.Padding(4)
        Me.tnetamnt1.MaxLength = 15
        Me.tnetamnt1.Name = "tnetamnt1"
        Me.tnetamnt1.ReadOnly = True
        Me.tnetamnt1.Size = New System.Drawing.Size(147, 26)
        Me.tnetamnt1.TabIndex = 396
        Me.tnetamnt1.TabStop = False
        Me.tnetamnt1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'advtaxp
        '
        Me.advtaxp.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.advtaxp.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.advtaxp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.advtaxp.Location = New System.Drawing.Point(907, 141)
        Me.advtaxp.Margin = New System.Windows.Forms.Padding(4)
        Me.advtaxp.MaxLength = 15
        Me.advtaxp.Name = "advtaxp"
        Me.advtaxp.Size = New System.Drawing.Size(83, 26)
        Me.advtaxp.TabIndex = 399
        Me.advtaxp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'advtaxa
        '
        Me.advtaxa.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.advtaxa.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.advtaxa.BackColor = System.Drawing.Color.White
        Me.advtaxa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.advtaxa.Location = New System.Drawing.Point(998, 141)
        Me.advtaxa.Margin = New System.Windows.Forms.Padding(4)
        Me.advtaxa.MaxLength = 15
        Me.advtaxa.Name = "advtaxa"
        Me.advtaxa.ReadOnly = True
        Me.advtaxa.Size = New System.Drawing.Size(147, 26)
        Me.advtaxa.TabIndex = 397
        Me.advtaxa.TabStop = False
        Me.advtaxa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(732, 146)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(167, 17)
        Me.Label11.TabIndex = 398
        Me.Label11.Text = "Add: Advance Tax%"
        '
        'OEUpdtSQT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1357, 836)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.lblLine)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "OEUpdtSQT"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.GridStock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
