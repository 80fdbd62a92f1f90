<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.statuslab = New System.Windows.Forms.ToolStripLabel()
        Me.TUCLAb = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ResetBut = New System.Windows.Forms.Button()
        Me.AutoCB1 = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.IntOnlyBut = New System.Windows.Forms.Button()
        Me.UniqueLab = New System.Windows.Forms.Label()
        Me.sendMailBut = New System.Windows.Forms.Button()
        Me.FullLogBut = New System.Windows.Forms.Button()
        Me.GetLogBut = New System.Windows.Forms.Button()
        Me.DBPathBox = New System.Windows.Forms.TextBox()
        Me.CountLab = New System.Windows.Forms.Label()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.HexCode = New DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn()
        Me.Callsign = New DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn()
        Me.Reg = New DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn()
        Me.Type = New DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn()
        Me.Op = New DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn()
        Me.Int = New DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn()
        Me.Route = New DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn()
        Me.FirstAlt = New DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn()
        Me.LastAlt = New DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn()
        Me.FirstSquawk = New DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn()
        Me.LastSquawk = New DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn()
        Me.FirstTime = New DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn()
        Me.LastTime = New DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn()
        Me.Commands = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.GetDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyToClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ClearFilter = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NoReglab = New System.Windows.Forms.Label()
        Me.IncRoutes = New System.Windows.Forms.CheckBox()
        Me.IncOps = New System.Windows.Forms.CheckBox()
        Me.ShowAlert = New System.Windows.Forms.CheckBox()
        Me.HighLightInt = New System.Windows.Forms.CheckBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.SetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ResetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetToDefaultsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.HelpDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.HelpFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WebsiteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RepCountBut = New System.Windows.Forms.ToolStripButton()
        Me.FilterBut = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExportBut = New System.Windows.Forms.Button()
        Me.DonateBut = New System.Windows.Forms.Button()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.MainGB = New System.Windows.Forms.GroupBox()
        Me.FilterBox = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Filter1 = New System.Windows.Forms.TextBox()
        Me.EmerCB = New System.Windows.Forms.CheckBox()
        Me.NORegCB = New System.Windows.Forms.CheckBox()
        Me.IntCB = New System.Windows.Forms.CheckBox()
        Me.AutoMailBG = New System.ComponentModel.BackgroundWorker()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Commands.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.MainGB.SuspendLayout()
        Me.FilterBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "Select a pp_report file"
        Me.OpenFileDialog1.Filter = "pp_report* (*.sqb)|*.sqb"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'statuslab
        '
        Me.statuslab.Name = "statuslab"
        Me.statuslab.Size = New System.Drawing.Size(167, 22)
        Me.statuslab.Text = "Please select a report database"
        '
        'TUCLAb
        '
        Me.TUCLAb.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TUCLAb.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.TUCLAb.Name = "TUCLAb"
        Me.TUCLAb.Size = New System.Drawing.Size(123, 22)
        Me.TUCLAb.Text = "Report Times Are UTC"
        Me.TUCLAb.ToolTipText = "All Times Are In UTC Format"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'ResetBut
        '
        Me.ResetBut.Location = New System.Drawing.Point(647, 43)
        Me.ResetBut.Name = "ResetBut"
        Me.ResetBut.Size = New System.Drawing.Size(45, 23)
        Me.ResetBut.TabIndex = 90
        Me.ResetBut.Text = "Reset"
        Me.ResetBut.UseVisualStyleBackColor = True
        '
        'AutoCB1
        '
        Me.AutoCB1.AutoSize = True
        Me.AutoCB1.Location = New System.Drawing.Point(830, 42)
        Me.AutoCB1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.AutoCB1.MinimumSize = New System.Drawing.Size(60, 23)
        Me.AutoCB1.Name = "AutoCB1"
        Me.AutoCB1.Size = New System.Drawing.Size(67, 23)
        Me.AutoCB1.TabIndex = 85
        Me.AutoCB1.Text = "AutoMail"
        Me.AutoCB1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.AutoCB1.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(245, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 13)
        Me.Label4.TabIndex = 87
        Me.Label4.Text = "Current Time:"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 99)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(899, 10)
        Me.ProgressBar1.TabIndex = 89
        '
        'IntOnlyBut
        '
        Me.IntOnlyBut.Location = New System.Drawing.Point(383, 43)
        Me.IntOnlyBut.Name = "IntOnlyBut"
        Me.IntOnlyBut.Size = New System.Drawing.Size(62, 23)
        Me.IntOnlyBut.TabIndex = 81
        Me.IntOnlyBut.Text = "Int Only"
        Me.IntOnlyBut.UseVisualStyleBackColor = True
        Me.IntOnlyBut.Visible = False
        '
        'UniqueLab
        '
        Me.UniqueLab.AutoSize = True
        Me.UniqueLab.Location = New System.Drawing.Point(155, 11)
        Me.UniqueLab.Name = "UniqueLab"
        Me.UniqueLab.Size = New System.Drawing.Size(75, 13)
        Me.UniqueLab.TabIndex = 86
        Me.UniqueLab.Text = "Unique Hex: 0"
        '
        'sendMailBut
        '
        Me.sendMailBut.Location = New System.Drawing.Point(754, 42)
        Me.sendMailBut.Name = "sendMailBut"
        Me.sendMailBut.Size = New System.Drawing.Size(70, 23)
        Me.sendMailBut.TabIndex = 84
        Me.sendMailBut.Text = "Send Mail"
        Me.sendMailBut.UseVisualStyleBackColor = True
        '
        'FullLogBut
        '
        Me.FullLogBut.Location = New System.Drawing.Point(314, 43)
        Me.FullLogBut.Name = "FullLogBut"
        Me.FullLogBut.Size = New System.Drawing.Size(63, 23)
        Me.FullLogBut.TabIndex = 80
        Me.FullLogBut.Text = "Full Log"
        Me.FullLogBut.UseVisualStyleBackColor = True
        '
        'GetLogBut
        '
        Me.GetLogBut.Location = New System.Drawing.Point(8, 14)
        Me.GetLogBut.Name = "GetLogBut"
        Me.GetLogBut.Size = New System.Drawing.Size(82, 23)
        Me.GetLogBut.TabIndex = 78
        Me.GetLogBut.Text = "Select Report"
        Me.GetLogBut.UseVisualStyleBackColor = True
        '
        'DBPathBox
        '
        Me.DBPathBox.AllowDrop = True
        Me.DBPathBox.Location = New System.Drawing.Point(94, 15)
        Me.DBPathBox.Name = "DBPathBox"
        Me.DBPathBox.Size = New System.Drawing.Size(325, 20)
        Me.DBPathBox.TabIndex = 79
        '
        'CountLab
        '
        Me.CountLab.AutoSize = True
        Me.CountLab.Location = New System.Drawing.Point(83, 11)
        Me.CountLab.Name = "CountLab"
        Me.CountLab.Size = New System.Drawing.Size(43, 13)
        Me.CountLab.TabIndex = 88
        Me.CountLab.Text = "Total: 0"
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.HexCode, Me.Callsign, Me.Reg, Me.Type, Me.Op, Me.Int, Me.Route, Me.FirstAlt, Me.LastAlt, Me.FirstSquawk, Me.LastSquawk, Me.FirstTime, Me.LastTime})
        Me.DataGridView1.ContextMenuStrip = Me.Commands
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.Location = New System.Drawing.Point(12, 115)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(900, 369)
        Me.DataGridView1.TabIndex = 77
        '
        'HexCode
        '
        Me.HexCode.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.HexCode.DataPropertyName = "HexCode"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.HexCode.DefaultCellStyle = DataGridViewCellStyle4
        Me.HexCode.DropDownListBoxMaxLines = 40
        Me.HexCode.HeaderText = "HexCode"
        Me.HexCode.Name = "HexCode"
        Me.HexCode.ReadOnly = True
        Me.HexCode.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.HexCode.Width = 92
        '
        'Callsign
        '
        Me.Callsign.DataPropertyName = "Callsign"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Callsign.DefaultCellStyle = DataGridViewCellStyle5
        Me.Callsign.DropDownListBoxMaxLines = 40
        Me.Callsign.HeaderText = "Callsign"
        Me.Callsign.Name = "Callsign"
        Me.Callsign.ReadOnly = True
        Me.Callsign.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'Reg
        '
        Me.Reg.DataPropertyName = "Reg"
        Me.Reg.DropDownListBoxMaxLines = 40
        Me.Reg.HeaderText = "Registration"
        Me.Reg.Name = "Reg"
        Me.Reg.ReadOnly = True
        Me.Reg.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'Type
        '
        Me.Type.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Type.DataPropertyName = "Type"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Type.DefaultCellStyle = DataGridViewCellStyle6
        Me.Type.DropDownListBoxMaxLines = 40
        Me.Type.HeaderText = "Type"
        Me.Type.Name = "Type"
        Me.Type.ReadOnly = True
        Me.Type.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Type.Width = 72
        '
        'Op
        '
        Me.Op.DataPropertyName = "Op"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Op.DefaultCellStyle = DataGridViewCellStyle7
        Me.Op.DropDownListBoxMaxLines = 40
        Me.Op.HeaderText = "Operator"
        Me.Op.Name = "Op"
        Me.Op.ReadOnly = True
        Me.Op.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Op.Visible = False
        '
        'Int
        '
        Me.Int.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Int.DataPropertyName = "Int"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Int.DefaultCellStyle = DataGridViewCellStyle8
        Me.Int.DropDownListBoxMaxLines = 5
        Me.Int.HeaderText = "Int"
        Me.Int.Name = "Int"
        Me.Int.ReadOnly = True
        Me.Int.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Int.Width = 60
        '
        'Route
        '
        Me.Route.DataPropertyName = "Route"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Route.DefaultCellStyle = DataGridViewCellStyle9
        Me.Route.DropDownListBoxMaxLines = 40
        Me.Route.HeaderText = "Route"
        Me.Route.Name = "Route"
        Me.Route.ReadOnly = True
        Me.Route.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Route.Visible = False
        '
        'FirstAlt
        '
        Me.FirstAlt.DataPropertyName = "FirstAlt"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.FirstAlt.DefaultCellStyle = DataGridViewCellStyle10
        Me.FirstAlt.HeaderText = "First Alt"
        Me.FirstAlt.Name = "FirstAlt"
        Me.FirstAlt.ReadOnly = True
        Me.FirstAlt.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'LastAlt
        '
        Me.LastAlt.DataPropertyName = "LastAlt"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.NullValue = Nothing
        Me.LastAlt.DefaultCellStyle = DataGridViewCellStyle11
        Me.LastAlt.HeaderText = "Last Alt"
        Me.LastAlt.Name = "LastAlt"
        Me.LastAlt.ReadOnly = True
        Me.LastAlt.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'FirstSquawk
        '
        Me.FirstSquawk.DataPropertyName = "FirstSquawk"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.FirstSquawk.DefaultCellStyle = DataGridViewCellStyle12
        Me.FirstSquawk.DropDownListBoxMaxLines = 40
        Me.FirstSquawk.HeaderText = "First Squawk"
        Me.FirstSquawk.Name = "FirstSquawk"
        Me.FirstSquawk.ReadOnly = True
        Me.FirstSquawk.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'LastSquawk
        '
        Me.LastSquawk.DataPropertyName = "LastSquawk"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.LastSquawk.DefaultCellStyle = DataGridViewCellStyle13
        Me.LastSquawk.DropDownListBoxMaxLines = 40
        Me.LastSquawk.HeaderText = "Last Squawk"
        Me.LastSquawk.Name = "LastSquawk"
        Me.LastSquawk.ReadOnly = True
        Me.LastSquawk.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'FirstTime
        '
        Me.FirstTime.DataPropertyName = "FirstTime"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.FirstTime.DefaultCellStyle = DataGridViewCellStyle14
        Me.FirstTime.DropDownListBoxMaxLines = 40
        Me.FirstTime.HeaderText = "First Time"
        Me.FirstTime.Name = "FirstTime"
        Me.FirstTime.ReadOnly = True
        Me.FirstTime.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'LastTime
        '
        Me.LastTime.DataPropertyName = "LastTime"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.LastTime.DefaultCellStyle = DataGridViewCellStyle15
        Me.LastTime.DropDownListBoxMaxLines = 40
        Me.LastTime.HeaderText = "Last Time"
        Me.LastTime.Name = "LastTime"
        Me.LastTime.ReadOnly = True
        Me.LastTime.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'Commands
        '
        Me.Commands.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetDataToolStripMenuItem, Me.ToolStripSeparator9, Me.CopyToClipboardToolStripMenuItem, Me.ToolStripSeparator10, Me.ClearFilter, Me.ToolStripSeparator11})
        Me.Commands.Name = "Commands"
        Me.Commands.Size = New System.Drawing.Size(174, 88)
        '
        'GetDataToolStripMenuItem
        '
        Me.GetDataToolStripMenuItem.Name = "GetDataToolStripMenuItem"
        Me.GetDataToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.GetDataToolStripMenuItem.Text = "Get Data"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(170, 6)
        '
        'CopyToClipboardToolStripMenuItem
        '
        Me.CopyToClipboardToolStripMenuItem.Name = "CopyToClipboardToolStripMenuItem"
        Me.CopyToClipboardToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.CopyToClipboardToolStripMenuItem.Text = "Copy To Clipboard"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(170, 6)
        '
        'ClearFilter
        '
        Me.ClearFilter.Name = "ClearFilter"
        Me.ClearFilter.Size = New System.Drawing.Size(173, 22)
        Me.ClearFilter.Text = "Clear Filter"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(170, 6)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 99
        Me.Label1.Text = "Size: 0"
        '
        'NoReglab
        '
        Me.NoReglab.AutoSize = True
        Me.NoReglab.Location = New System.Drawing.Point(262, 11)
        Me.NoReglab.Name = "NoReglab"
        Me.NoReglab.Size = New System.Drawing.Size(61, 13)
        Me.NoReglab.TabIndex = 98
        Me.NoReglab.Text = "NO-REG: 0"
        '
        'IncRoutes
        '
        Me.IncRoutes.AutoSize = True
        Me.IncRoutes.Location = New System.Drawing.Point(248, 46)
        Me.IncRoutes.Name = "IncRoutes"
        Me.IncRoutes.Size = New System.Drawing.Size(60, 17)
        Me.IncRoutes.TabIndex = 97
        Me.IncRoutes.Text = "Routes"
        Me.IncRoutes.UseVisualStyleBackColor = True
        '
        'IncOps
        '
        Me.IncOps.AutoSize = True
        Me.IncOps.Location = New System.Drawing.Point(179, 46)
        Me.IncOps.Name = "IncOps"
        Me.IncOps.Size = New System.Drawing.Size(63, 17)
        Me.IncOps.TabIndex = 96
        Me.IncOps.Text = "Inc Ops"
        Me.IncOps.UseVisualStyleBackColor = True
        '
        'ShowAlert
        '
        Me.ShowAlert.AutoSize = True
        Me.ShowAlert.Location = New System.Drawing.Point(96, 46)
        Me.ShowAlert.Name = "ShowAlert"
        Me.ShowAlert.Size = New System.Drawing.Size(77, 17)
        Me.ShowAlert.TabIndex = 95
        Me.ShowAlert.Text = "Show Alert"
        Me.ShowAlert.UseVisualStyleBackColor = True
        '
        'HighLightInt
        '
        Me.HighLightInt.AutoSize = True
        Me.HighLightInt.Location = New System.Drawing.Point(8, 46)
        Me.HighLightInt.Name = "HighLightInt"
        Me.HighLightInt.Size = New System.Drawing.Size(82, 17)
        Me.HighLightInt.TabIndex = 82
        Me.HighLightInt.Text = "Highlight Int"
        Me.HighLightInt.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton1, Me.ToolStripSeparator1, Me.ToolStripButton3, Me.ToolStripSeparator3, Me.HelpDropDownButton2, Me.ToolStripSeparator2, Me.statuslab, Me.TUCLAb, Me.ToolStripSeparator5, Me.RepCountBut, Me.ToolStripSeparator7, Me.FilterBut, Me.ToolStripSeparator8})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(924, 25)
        Me.ToolStrip1.TabIndex = 92
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetupToolStripMenuItem, Me.ToolStripSeparator4, Me.ResetToolStripMenuItem, Me.ToolStripSeparator6, Me.ExitToolStripMenuItem})
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(38, 22)
        Me.ToolStripDropDownButton1.Text = "File"
        '
        'SetupToolStripMenuItem
        '
        Me.SetupToolStripMenuItem.Name = "SetupToolStripMenuItem"
        Me.SetupToolStripMenuItem.Size = New System.Drawing.Size(104, 22)
        Me.SetupToolStripMenuItem.Text = "Setup"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(101, 6)
        '
        'ResetToolStripMenuItem
        '
        Me.ResetToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ResetToDefaultsToolStripMenuItem})
        Me.ResetToolStripMenuItem.Name = "ResetToolStripMenuItem"
        Me.ResetToolStripMenuItem.Size = New System.Drawing.Size(104, 22)
        Me.ResetToolStripMenuItem.Text = "Reset"
        '
        'ResetToDefaultsToolStripMenuItem
        '
        Me.ResetToDefaultsToolStripMenuItem.Name = "ResetToDefaultsToolStripMenuItem"
        Me.ResetToDefaultsToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.ResetToDefaultsToolStripMenuItem.Text = "Reset To Defaults"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(101, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(104, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(44, 22)
        Me.ToolStripButton3.Text = "About"
        '
        'HelpDropDownButton2
        '
        Me.HelpDropDownButton2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.HelpDropDownButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.HelpDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpFileToolStripMenuItem, Me.WebsiteToolStripMenuItem})
        Me.HelpDropDownButton2.Image = CType(resources.GetObject("HelpDropDownButton2.Image"), System.Drawing.Image)
        Me.HelpDropDownButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HelpDropDownButton2.Name = "HelpDropDownButton2"
        Me.HelpDropDownButton2.Size = New System.Drawing.Size(45, 22)
        Me.HelpDropDownButton2.Text = "Help"
        '
        'HelpFileToolStripMenuItem
        '
        Me.HelpFileToolStripMenuItem.Name = "HelpFileToolStripMenuItem"
        Me.HelpFileToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.HelpFileToolStripMenuItem.Text = "Help File"
        '
        'WebsiteToolStripMenuItem
        '
        Me.WebsiteToolStripMenuItem.Name = "WebsiteToolStripMenuItem"
        Me.WebsiteToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.WebsiteToolStripMenuItem.Text = "Website"
        '
        'RepCountBut
        '
        Me.RepCountBut.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.RepCountBut.BackColor = System.Drawing.SystemColors.Control
        Me.RepCountBut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.RepCountBut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RepCountBut.Name = "RepCountBut"
        Me.RepCountBut.Size = New System.Drawing.Size(146, 22)
        Me.RepCountBut.Text = "File counts: Sqb: 0 Logs: 0"
        Me.RepCountBut.ToolTipText = "Shows how many reports are in your logs folder."
        '
        'FilterBut
        '
        Me.FilterBut.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.FilterBut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.FilterBut.Image = CType(resources.GetObject("FilterBut.Image"), System.Drawing.Image)
        Me.FilterBut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FilterBut.Name = "FilterBut"
        Me.FilterBut.Size = New System.Drawing.Size(37, 22)
        Me.FilterBut.Text = "Filter"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'ExportBut
        '
        Me.ExportBut.Location = New System.Drawing.Point(698, 42)
        Me.ExportBut.Name = "ExportBut"
        Me.ExportBut.Size = New System.Drawing.Size(50, 23)
        Me.ExportBut.TabIndex = 83
        Me.ExportBut.Text = "Export"
        Me.ExportBut.UseVisualStyleBackColor = True
        '
        'DonateBut
        '
        Me.DonateBut.BackColor = System.Drawing.Color.Transparent
        Me.DonateBut.Image = My.Resources.Resources.small_donate
        Me.DonateBut.Location = New System.Drawing.Point(782, 14)
        Me.DonateBut.Name = "DonateBut"
        Me.DonateBut.Size = New System.Drawing.Size(112, 22)
        Me.DonateBut.TabIndex = 94
        Me.DonateBut.UseVisualStyleBackColor = False
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "PlanePlotter Report Viewer"
        Me.NotifyIcon1.Visible = True
        '
        'Timer1
        '
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.UniqueLab)
        Me.GroupBox1.Controls.Add(Me.NoReglab)
        Me.GroupBox1.Controls.Add(Me.CountLab)
        Me.GroupBox1.Location = New System.Drawing.Point(425, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(351, 29)
        Me.GroupBox1.TabIndex = 100
        Me.GroupBox1.TabStop = False
        '
        'MainGB
        '
        Me.MainGB.Controls.Add(Me.FilterBox)
        Me.MainGB.Controls.Add(Me.EmerCB)
        Me.MainGB.Controls.Add(Me.GetLogBut)
        Me.MainGB.Controls.Add(Me.NORegCB)
        Me.MainGB.Controls.Add(Me.GroupBox1)
        Me.MainGB.Controls.Add(Me.IntCB)
        Me.MainGB.Controls.Add(Me.ResetBut)
        Me.MainGB.Controls.Add(Me.DonateBut)
        Me.MainGB.Controls.Add(Me.AutoCB1)
        Me.MainGB.Controls.Add(Me.HighLightInt)
        Me.MainGB.Controls.Add(Me.ShowAlert)
        Me.MainGB.Controls.Add(Me.IntOnlyBut)
        Me.MainGB.Controls.Add(Me.IncOps)
        Me.MainGB.Controls.Add(Me.sendMailBut)
        Me.MainGB.Controls.Add(Me.IncRoutes)
        Me.MainGB.Controls.Add(Me.ExportBut)
        Me.MainGB.Controls.Add(Me.DBPathBox)
        Me.MainGB.Controls.Add(Me.FullLogBut)
        Me.MainGB.Controls.Add(Me.Label4)
        Me.MainGB.Location = New System.Drawing.Point(12, 28)
        Me.MainGB.Name = "MainGB"
        Me.MainGB.Size = New System.Drawing.Size(900, 70)
        Me.MainGB.TabIndex = 101
        Me.MainGB.TabStop = False
        '
        'FilterBox
        '
        Me.FilterBox.Controls.Add(Me.Button1)
        Me.FilterBox.Controls.Add(Me.ComboBox1)
        Me.FilterBox.Controls.Add(Me.Label2)
        Me.FilterBox.Controls.Add(Me.Filter1)
        Me.FilterBox.Location = New System.Drawing.Point(425, 0)
        Me.FilterBox.Name = "FilterBox"
        Me.FilterBox.Size = New System.Drawing.Size(351, 40)
        Me.FilterBox.TabIndex = 103
        Me.FilterBox.TabStop = False
        Me.FilterBox.Text = "Filter Data"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(296, 13)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(49, 23)
        Me.Button1.TabIndex = 126
        Me.Button1.Text = "Clear"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"HexCode", "Callsign", "Registration", "Type", "Operator", "Route", "First Alt", "Last Alt", "First Squawk", "Last Squawk", "First Time", "Last Time"})
        Me.ComboBox1.Location = New System.Drawing.Point(11, 14)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(92, 21)
        Me.ComboBox1.TabIndex = 124
        Me.ComboBox1.Text = "Select"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(109, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 13)
        Me.Label2.TabIndex = 103
        Me.Label2.Text = "Like"
        '
        'Filter1
        '
        Me.Filter1.Location = New System.Drawing.Point(142, 15)
        Me.Filter1.Name = "Filter1"
        Me.Filter1.Size = New System.Drawing.Size(148, 20)
        Me.Filter1.TabIndex = 125
        '
        'EmerCB
        '
        Me.EmerCB.Appearance = System.Windows.Forms.Appearance.Button
        Me.EmerCB.AutoSize = True
        Me.EmerCB.Location = New System.Drawing.Point(537, 43)
        Me.EmerCB.Name = "EmerCB"
        Me.EmerCB.Size = New System.Drawing.Size(70, 23)
        Me.EmerCB.TabIndex = 104
        Me.EmerCB.Text = "Emergency"
        Me.EmerCB.UseVisualStyleBackColor = True
        '
        'NORegCB
        '
        Me.NORegCB.Appearance = System.Windows.Forms.Appearance.Button
        Me.NORegCB.AutoSize = True
        Me.NORegCB.Location = New System.Drawing.Point(451, 43)
        Me.NORegCB.Name = "NORegCB"
        Me.NORegCB.Size = New System.Drawing.Size(54, 23)
        Me.NORegCB.TabIndex = 103
        Me.NORegCB.Text = "No-Reg"
        Me.NORegCB.UseVisualStyleBackColor = True
        '
        'IntCB
        '
        Me.IntCB.Appearance = System.Windows.Forms.Appearance.Button
        Me.IntCB.AutoSize = True
        Me.IntCB.Location = New System.Drawing.Point(383, 43)
        Me.IntCB.Name = "IntCB"
        Me.IntCB.Size = New System.Drawing.Size(64, 23)
        Me.IntCB.TabIndex = 102
        Me.IntCB.Text = "Interested"
        Me.IntCB.UseVisualStyleBackColor = True
        '
        'AutoMailBG
        '
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(924, 496)
        Me.Controls.Add(Me.MainGB)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(940, 535)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Commands.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.MainGB.ResumeLayout(False)
        Me.MainGB.PerformLayout()
        Me.FilterBox.ResumeLayout(False)
        Me.FilterBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripButton3 As ToolStripButton
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents HelpDropDownButton2 As ToolStripDropDownButton
    Friend WithEvents HelpFileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents WebsiteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents statuslab As ToolStripLabel
    Friend WithEvents TUCLAb As ToolStripLabel
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents RepCountBut As ToolStripButton
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents ResetBut As Button
    Friend WithEvents AutoCB1 As CheckBox
    Friend WithEvents Label4 As Label
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents IntOnlyBut As Button
    Friend WithEvents UniqueLab As Label
    Friend WithEvents sendMailBut As Button
    Friend WithEvents ExportBut As Button
    Friend WithEvents FullLogBut As Button
    Friend WithEvents GetLogBut As Button
    Friend WithEvents DBPathBox As TextBox
    Friend WithEvents CountLab As Label
    Friend WithEvents ExitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents Label1 As Label
    Friend WithEvents NoReglab As Label
    Friend WithEvents IncRoutes As CheckBox
    Friend WithEvents IncOps As CheckBox
    Friend WithEvents ShowAlert As CheckBox
    Friend WithEvents HighLightInt As CheckBox
    Friend WithEvents DonateBut As Button
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripDropDownButton1 As ToolStripDropDownButton
    Friend WithEvents SetupToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents ResetToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ResetToDefaultsToolStripMenuItem As ToolStripMenuItem
    Public WithEvents NotifyIcon1 As NotifyIcon
    Friend WithEvents Timer1 As Timer
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents MainGB As GroupBox
    Friend WithEvents Filter1 As TextBox
    Friend WithEvents FilterBox As GroupBox
    Friend WithEvents Label2 As Label
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents FilterBut As ToolStripButton
    Friend WithEvents Button1 As Button
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents Commands As ContextMenuStrip
    Friend WithEvents ClearFilter As ToolStripMenuItem
    Friend WithEvents CopyToClipboardToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AutoMailBG As System.ComponentModel.BackgroundWorker
    Friend WithEvents IntCB As CheckBox
    Friend WithEvents NORegCB As CheckBox
    Friend WithEvents EmerCB As CheckBox
    Friend WithEvents GetDataToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator10 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator11 As ToolStripSeparator
    Friend WithEvents HexCode As DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn
    Friend WithEvents Callsign As DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn
    Friend WithEvents Reg As DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn
    Friend WithEvents Type As DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn
    Friend WithEvents Op As DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn
    Friend WithEvents Int As DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn
    Friend WithEvents Route As DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn
    Friend WithEvents FirstAlt As DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn
    Friend WithEvents LastAlt As DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn
    Friend WithEvents FirstSquawk As DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn
    Friend WithEvents LastSquawk As DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn
    Friend WithEvents FirstTime As DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn
    Friend WithEvents LastTime As DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn
End Class
