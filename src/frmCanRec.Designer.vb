<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCanRec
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCanRec))
        Me.groupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnChkNo = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnChkAll = New System.Windows.Forms.Button()
        Me.lvDirect = New System.Windows.Forms.ListView()
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnOpenFile = New System.Windows.Forms.Button()
        Me.txtPath = New System.Windows.Forms.TextBox()
        Me.label1 = New System.Windows.Forms.Label()
        Me.btnImport = New System.Windows.Forms.Button()
        Me.listView1 = New System.Windows.Forms.ListView()
        Me.columnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.columnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.columnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.columnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rdbTXT_2 = New System.Windows.Forms.RadioButton()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbFileMax = New System.Windows.Forms.ComboBox()
        Me.rdbFileNum2 = New System.Windows.Forms.RadioButton()
        Me.rdbFileNum1 = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtView = New System.Windows.Forms.TextBox()
        Me.rdbACS = New System.Windows.Forms.RadioButton()
        Me.rdbCSV = New System.Windows.Forms.RadioButton()
        Me.rdbTXT = New System.Windows.Forms.RadioButton()
        Me.labTotal = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.labProTime = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.dtpEndTime = New System.Windows.Forms.DateTimePicker()
        Me.dtpEndDate = New System.Windows.Forms.DateTimePicker()
        Me.dtpStartTime = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.rdbOutput2 = New System.Windows.Forms.RadioButton()
        Me.rdbOutput1 = New System.Windows.Forms.RadioButton()
        Me.dtpStartDate = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.btnSaveAs = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.groupBox1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'groupBox1
        '
        Me.groupBox1.Controls.Add(Me.btnChkNo)
        Me.groupBox1.Controls.Add(Me.Label2)
        Me.groupBox1.Controls.Add(Me.btnChkAll)
        Me.groupBox1.Controls.Add(Me.lvDirect)
        Me.groupBox1.Controls.Add(Me.btnOpenFile)
        Me.groupBox1.Controls.Add(Me.txtPath)
        Me.groupBox1.Controls.Add(Me.label1)
        Me.groupBox1.ForeColor = System.Drawing.Color.Black
        Me.groupBox1.Location = New System.Drawing.Point(29, 21)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Size = New System.Drawing.Size(329, 411)
        Me.groupBox1.TabIndex = 6
        Me.groupBox1.TabStop = False
        Me.groupBox1.Text = "选择"
        '
        'btnChkNo
        '
        Me.btnChkNo.Location = New System.Drawing.Point(98, 352)
        Me.btnChkNo.Name = "btnChkNo"
        Me.btnChkNo.Size = New System.Drawing.Size(102, 23)
        Me.btnChkNo.TabIndex = 6
        Me.btnChkNo.Text = "全不选"
        Me.btnChkNo.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 383)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(173, 12)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "请先选择要导入时间，可以多选"
        '
        'btnChkAll
        '
        Me.btnChkAll.Location = New System.Drawing.Point(8, 352)
        Me.btnChkAll.Name = "btnChkAll"
        Me.btnChkAll.Size = New System.Drawing.Size(84, 23)
        Me.btnChkAll.TabIndex = 5
        Me.btnChkAll.Text = "全选"
        Me.btnChkAll.UseVisualStyleBackColor = True
        '
        'lvDirect
        '
        Me.lvDirect.CheckBoxes = True
        Me.lvDirect.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader9})
        Me.lvDirect.FullRowSelect = True
        Me.lvDirect.GridLines = True
        Me.lvDirect.Location = New System.Drawing.Point(8, 71)
        Me.lvDirect.Name = "lvDirect"
        Me.lvDirect.Size = New System.Drawing.Size(315, 275)
        Me.lvDirect.TabIndex = 4
        Me.lvDirect.UseCompatibleStateImageBehavior = False
        Me.lvDirect.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "文件"
        Me.ColumnHeader5.Width = 150
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "大小"
        Me.ColumnHeader6.Width = 150
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "全路径"
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader7.Width = 1
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Num"
        Me.ColumnHeader9.Width = 1
        '
        'btnOpenFile
        '
        Me.btnOpenFile.Location = New System.Drawing.Point(9, 42)
        Me.btnOpenFile.Name = "btnOpenFile"
        Me.btnOpenFile.Size = New System.Drawing.Size(83, 23)
        Me.btnOpenFile.TabIndex = 2
        Me.btnOpenFile.Text = "浏览..."
        Me.btnOpenFile.UseVisualStyleBackColor = True
        '
        'txtPath
        '
        Me.txtPath.BackColor = System.Drawing.Color.White
        Me.txtPath.Location = New System.Drawing.Point(98, 43)
        Me.txtPath.Name = "txtPath"
        Me.txtPath.ReadOnly = True
        Me.txtPath.Size = New System.Drawing.Size(204, 21)
        Me.txtPath.TabIndex = 1
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(11, 21)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(305, 12)
        Me.label1.TabIndex = 0
        Me.label1.Text = "打开存储设备存储文件根目录，或者拷贝出来的根目录："
        '
        'btnImport
        '
        Me.btnImport.Location = New System.Drawing.Point(32, 186)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(100, 39)
        Me.btnImport.TabIndex = 12
        Me.btnImport.Text = "导出数据"
        Me.btnImport.UseVisualStyleBackColor = True
        '
        'listView1
        '
        Me.listView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.columnHeader1, Me.columnHeader2, Me.columnHeader3, Me.columnHeader4})
        Me.listView1.FullRowSelect = True
        Me.listView1.GridLines = True
        Me.listView1.Location = New System.Drawing.Point(834, 239)
        Me.listView1.Name = "listView1"
        Me.listView1.Size = New System.Drawing.Size(226, 194)
        Me.listView1.TabIndex = 3
        Me.listView1.UseCompatibleStateImageBehavior = False
        Me.listView1.View = System.Windows.Forms.View.Details
        Me.listView1.Visible = False
        '
        'columnHeader1
        '
        Me.columnHeader1.Text = "文件名"
        Me.columnHeader1.Width = 135
        '
        'columnHeader2
        '
        Me.columnHeader2.Text = "文件路径"
        Me.columnHeader2.Width = 300
        '
        'columnHeader3
        '
        Me.columnHeader3.Text = "文件大小"
        Me.columnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.columnHeader3.Width = 1
        '
        'columnHeader4
        '
        Me.columnHeader4.Text = "CAN帧数"
        Me.columnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.columnHeader4.Width = 1
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripLabel1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1137, 25)
        Me.ToolStrip1.TabIndex = 12
        Me.ToolStrip1.Text = "ToolStrip1"
        Me.ToolStrip1.Visible = False
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton2.Text = "ToolStripButton2"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(99, 22)
        Me.ToolStripLabel1.Text = "ToolStripLabel1"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(720, 464)
        Me.TabControl1.TabIndex = 13
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.groupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(712, 438)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "CANRec数据转换"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rdbTXT_2)
        Me.GroupBox2.Controls.Add(Me.GroupBox5)
        Me.GroupBox2.Controls.Add(Me.btnImport)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.txtView)
        Me.GroupBox2.Controls.Add(Me.rdbACS)
        Me.GroupBox2.Controls.Add(Me.rdbCSV)
        Me.GroupBox2.Controls.Add(Me.rdbTXT)
        Me.GroupBox2.Location = New System.Drawing.Point(364, 21)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(329, 411)
        Me.GroupBox2.TabIndex = 18
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "导出数据"
        '
        'rdbTXT_2
        '
        Me.rdbTXT_2.AutoSize = True
        Me.rdbTXT_2.Location = New System.Drawing.Point(156, 39)
        Me.rdbTXT_2.Name = "rdbTXT_2"
        Me.rdbTXT_2.Size = New System.Drawing.Size(143, 16)
        Me.rdbTXT_2.TabIndex = 19
        Me.rdbTXT_2.Text = "文本格式(TXT)-可回放"
        Me.rdbTXT_2.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.cmbFileMax)
        Me.GroupBox5.Controls.Add(Me.rdbFileNum2)
        Me.GroupBox5.Controls.Add(Me.rdbFileNum1)
        Me.GroupBox5.Location = New System.Drawing.Point(31, 100)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(281, 68)
        Me.GroupBox5.TabIndex = 18
        Me.GroupBox5.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(253, 44)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(11, 12)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "M"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(137, 44)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "文件小于"
        '
        'cmbFileMax
        '
        Me.cmbFileMax.FormattingEnabled = True
        Me.cmbFileMax.Items.AddRange(New Object() {"5", "10", "50", "100"})
        Me.cmbFileMax.Location = New System.Drawing.Point(194, 41)
        Me.cmbFileMax.Name = "cmbFileMax"
        Me.cmbFileMax.Size = New System.Drawing.Size(53, 20)
        Me.cmbFileMax.TabIndex = 18
        '
        'rdbFileNum2
        '
        Me.rdbFileNum2.AutoSize = True
        Me.rdbFileNum2.Location = New System.Drawing.Point(20, 42)
        Me.rdbFileNum2.Name = "rdbFileNum2"
        Me.rdbFileNum2.Size = New System.Drawing.Size(95, 16)
        Me.rdbFileNum2.TabIndex = 17
        Me.rdbFileNum2.Text = "生成多个文件"
        Me.rdbFileNum2.UseVisualStyleBackColor = True
        '
        'rdbFileNum1
        '
        Me.rdbFileNum1.AutoSize = True
        Me.rdbFileNum1.Checked = True
        Me.rdbFileNum1.Location = New System.Drawing.Point(20, 19)
        Me.rdbFileNum1.Name = "rdbFileNum1"
        Me.rdbFileNum1.Size = New System.Drawing.Size(95, 16)
        Me.rdbFileNum1.TabIndex = 16
        Me.rdbFileNum1.TabStop = True
        Me.rdbFileNum1.Text = "生成单个文件"
        Me.rdbFileNum1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 241)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(113, 12)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "数据记录情况统计："
        '
        'txtView
        '
        Me.txtView.Location = New System.Drawing.Point(6, 265)
        Me.txtView.Multiline = True
        Me.txtView.Name = "txtView"
        Me.txtView.Size = New System.Drawing.Size(317, 81)
        Me.txtView.TabIndex = 14
        '
        'rdbACS
        '
        Me.rdbACS.AutoSize = True
        Me.rdbACS.Enabled = False
        Me.rdbACS.Location = New System.Drawing.Point(33, 83)
        Me.rdbACS.Name = "rdbACS"
        Me.rdbACS.Size = New System.Drawing.Size(107, 16)
        Me.rdbACS.TabIndex = 16
        Me.rdbACS.Text = "CANoe格式(ACS)"
        Me.rdbACS.UseVisualStyleBackColor = True
        '
        'rdbCSV
        '
        Me.rdbCSV.AutoSize = True
        Me.rdbCSV.Location = New System.Drawing.Point(33, 61)
        Me.rdbCSV.Name = "rdbCSV"
        Me.rdbCSV.Size = New System.Drawing.Size(107, 16)
        Me.rdbCSV.TabIndex = 15
        Me.rdbCSV.Text = "Excel表格(CSV)"
        Me.rdbCSV.UseVisualStyleBackColor = True
        '
        'rdbTXT
        '
        Me.rdbTXT.AutoSize = True
        Me.rdbTXT.Checked = True
        Me.rdbTXT.Location = New System.Drawing.Point(32, 39)
        Me.rdbTXT.Name = "rdbTXT"
        Me.rdbTXT.Size = New System.Drawing.Size(101, 16)
        Me.rdbTXT.TabIndex = 14
        Me.rdbTXT.TabStop = True
        Me.rdbTXT.Text = "文本格式(TXT)"
        Me.rdbTXT.UseVisualStyleBackColor = True
        '
        'labTotal
        '
        Me.labTotal.AutoSize = True
        Me.labTotal.Location = New System.Drawing.Point(79, 34)
        Me.labTotal.Name = "labTotal"
        Me.labTotal.Size = New System.Drawing.Size(11, 12)
        Me.labTotal.TabIndex = 30
        Me.labTotal.Text = "0"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 34)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 12)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "数据条数:"
        '
        'labProTime
        '
        Me.labProTime.AutoSize = True
        Me.labProTime.Location = New System.Drawing.Point(287, 12)
        Me.labProTime.Name = "labProTime"
        Me.labProTime.Size = New System.Drawing.Size(17, 12)
        Me.labProTime.TabIndex = 28
        Me.labProTime.Text = "0%"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.dtpEndTime)
        Me.GroupBox3.Controls.Add(Me.dtpEndDate)
        Me.GroupBox3.Controls.Add(Me.dtpStartTime)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.rdbOutput2)
        Me.GroupBox3.Controls.Add(Me.rdbOutput1)
        Me.GroupBox3.Controls.Add(Me.dtpStartDate)
        Me.GroupBox3.Location = New System.Drawing.Point(769, 106)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(317, 127)
        Me.GroupBox3.TabIndex = 19
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Visible = False
        '
        'dtpEndTime
        '
        Me.dtpEndTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpEndTime.Location = New System.Drawing.Point(228, 96)
        Me.dtpEndTime.Name = "dtpEndTime"
        Me.dtpEndTime.ShowUpDown = True
        Me.dtpEndTime.Size = New System.Drawing.Size(83, 21)
        Me.dtpEndTime.TabIndex = 25
        '
        'dtpEndDate
        '
        Me.dtpEndDate.Location = New System.Drawing.Point(100, 96)
        Me.dtpEndDate.Name = "dtpEndDate"
        Me.dtpEndDate.Size = New System.Drawing.Size(122, 21)
        Me.dtpEndDate.TabIndex = 24
        '
        'dtpStartTime
        '
        Me.dtpStartTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpStartTime.Location = New System.Drawing.Point(228, 69)
        Me.dtpStartTime.Name = "dtpStartTime"
        Me.dtpStartTime.ShowUpDown = True
        Me.dtpStartTime.Size = New System.Drawing.Size(83, 21)
        Me.dtpStartTime.TabIndex = 23
        Me.dtpStartTime.Value = New Date(2018, 12, 4, 0, 0, 0, 0)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(27, 100)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "结束时间"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(27, 75)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "开始时间"
        '
        'rdbOutput2
        '
        Me.rdbOutput2.AutoSize = True
        Me.rdbOutput2.Location = New System.Drawing.Point(20, 42)
        Me.rdbOutput2.Name = "rdbOutput2"
        Me.rdbOutput2.Size = New System.Drawing.Size(83, 16)
        Me.rdbOutput2.TabIndex = 20
        Me.rdbOutput2.Text = "按时间导出"
        Me.rdbOutput2.UseVisualStyleBackColor = True
        '
        'rdbOutput1
        '
        Me.rdbOutput1.AutoSize = True
        Me.rdbOutput1.Checked = True
        Me.rdbOutput1.Location = New System.Drawing.Point(20, 20)
        Me.rdbOutput1.Name = "rdbOutput1"
        Me.rdbOutput1.Size = New System.Drawing.Size(71, 16)
        Me.rdbOutput1.TabIndex = 19
        Me.rdbOutput1.TabStop = True
        Me.rdbOutput1.Text = "全部导出"
        Me.rdbOutput1.UseVisualStyleBackColor = True
        '
        'dtpStartDate
        '
        Me.dtpStartDate.Location = New System.Drawing.Point(100, 69)
        Me.dtpStartDate.Name = "dtpStartDate"
        Me.dtpStartDate.Size = New System.Drawing.Size(122, 21)
        Me.dtpStartDate.TabIndex = 18
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 12)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "按时间提取"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(80, 7)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(201, 19)
        Me.ProgressBar1.TabIndex = 26
        '
        'btnSaveAs
        '
        Me.btnSaveAs.Location = New System.Drawing.Point(11, 60)
        Me.btnSaveAs.Name = "btnSaveAs"
        Me.btnSaveAs.Size = New System.Drawing.Size(90, 39)
        Me.btnSaveAs.TabIndex = 13
        Me.btnSaveAs.Text = "Save AS"
        Me.btnSaveAs.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.labTotal)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.labProTime)
        Me.GroupBox4.Controls.Add(Me.btnSaveAs)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.ProgressBar1)
        Me.GroupBox4.Location = New System.Drawing.Point(789, 448)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(315, 116)
        Me.GroupBox4.TabIndex = 31
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "GroupBox4"
        Me.GroupBox4.Visible = False
        '
        'frmCanRec
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(745, 484)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.listView1)
        Me.Name = "frmCanRec"
        Me.Text = "CANRec Tools V1.5"
        Me.groupBox1.ResumeLayout(False)
        Me.groupBox1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents groupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents listView1 As System.Windows.Forms.ListView
    Private WithEvents columnHeader1 As System.Windows.Forms.ColumnHeader
    Private WithEvents columnHeader2 As System.Windows.Forms.ColumnHeader
    Private WithEvents columnHeader3 As System.Windows.Forms.ColumnHeader
    Private WithEvents columnHeader4 As System.Windows.Forms.ColumnHeader
    Private WithEvents btnOpenFile As System.Windows.Forms.Button
    Private WithEvents txtPath As System.Windows.Forms.TextBox
    Private WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Private WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Private WithEvents btnSaveAs As System.Windows.Forms.Button
    Friend WithEvents txtView As System.Windows.Forms.TextBox
    Friend WithEvents rdbACS As System.Windows.Forms.RadioButton
    Friend WithEvents rdbCSV As System.Windows.Forms.RadioButton
    Friend WithEvents rdbTXT As System.Windows.Forms.RadioButton
    Private WithEvents lvDirect As System.Windows.Forms.ListView
    Private WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Private WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Private WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnChkAll As System.Windows.Forms.Button
    Friend WithEvents btnChkNo As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rdbOutput2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbOutput1 As System.Windows.Forms.RadioButton
    Friend WithEvents dtpStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtpEndTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpStartTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents labProTime As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents labTotal As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents rdbFileNum1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbFileNum2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbFileMax As System.Windows.Forms.ComboBox
    Friend WithEvents rdbTXT_2 As System.Windows.Forms.RadioButton
End Class
