<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class deletereports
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(deletereports))
        Me.Button9 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.filealertdaysbox = New System.Windows.Forms.TextBox()
        Me.fileAlert = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.AIOCB = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.alertCB = New System.Windows.Forms.CheckBox()
        Me.gsCB = New System.Windows.Forms.CheckBox()
        Me.multiCB = New System.Windows.Forms.CheckBox()
        Me.logcb = New System.Windows.Forms.CheckBox()
        Me.repCb = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.OpenLogsBut = New System.Windows.Forms.Button()
        Me.DelAlertBut = New System.Windows.Forms.Button()
        Me.DelSQBBut = New System.Windows.Forms.Button()
        Me.reportcountlab = New System.Windows.Forms.Label()
        Me.AllInOneBut = New System.Windows.Forms.Button()
        Me.DelMultiBut = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DelGSBut = New System.Windows.Forms.Button()
        Me.reportloglab = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.DelLogBut = New System.Windows.Forms.Button()
        Me.AlertTextBox = New System.Windows.Forms.TextBox()
        Me.RepTextBox = New System.Windows.Forms.TextBox()
        Me.GSTextBox = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MultiTextBox = New System.Windows.Forms.TextBox()
        Me.LogTextBox = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.SaveBut = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.pprvreportslab = New System.Windows.Forms.Label()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(471, 227)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(159, 23)
        Me.Button9.TabIndex = 1
        Me.Button9.Text = "Save Settings and Close"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.filealertdaysbox)
        Me.GroupBox2.Controls.Add(Me.fileAlert)
        Me.GroupBox2.Location = New System.Drawing.Point(352, 139)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(298, 82)
        Me.GroupBox2.TabIndex = 40
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Reminder"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(247, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(31, 13)
        Me.Label17.TabIndex = 44
        Me.Label17.Text = "Days"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(2, 48)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(290, 13)
        Me.Label12.TabIndex = 43
        Me.Label12.Text = "The alert will show on report*.sqb and report*.log count only."
        '
        'filealertdaysbox
        '
        Me.filealertdaysbox.Location = New System.Drawing.Point(212, 17)
        Me.filealertdaysbox.Name = "filealertdaysbox"
        Me.filealertdaysbox.Size = New System.Drawing.Size(29, 20)
        Me.filealertdaysbox.TabIndex = 1
        '
        'fileAlert
        '
        Me.fileAlert.AutoSize = True
        Me.fileAlert.Location = New System.Drawing.Point(21, 19)
        Me.fileAlert.Name = "fileAlert"
        Me.fileAlert.Size = New System.Drawing.Size(187, 17)
        Me.fileAlert.TabIndex = 0
        Me.fileAlert.Text = "Remind me if any log files are over"
        Me.fileAlert.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ProgressBar1)
        Me.GroupBox1.Controls.Add(Me.AIOCB)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.alertCB)
        Me.GroupBox1.Controls.Add(Me.gsCB)
        Me.GroupBox1.Controls.Add(Me.multiCB)
        Me.GroupBox1.Controls.Add(Me.logcb)
        Me.GroupBox1.Controls.Add(Me.repCb)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.OpenLogsBut)
        Me.GroupBox1.Controls.Add(Me.DelAlertBut)
        Me.GroupBox1.Controls.Add(Me.DelSQBBut)
        Me.GroupBox1.Controls.Add(Me.reportcountlab)
        Me.GroupBox1.Controls.Add(Me.AllInOneBut)
        Me.GroupBox1.Controls.Add(Me.DelMultiBut)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.DelGSBut)
        Me.GroupBox1.Controls.Add(Me.reportloglab)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.DelLogBut)
        Me.GroupBox1.Controls.Add(Me.AlertTextBox)
        Me.GroupBox1.Controls.Add(Me.RepTextBox)
        Me.GroupBox1.Controls.Add(Me.GSTextBox)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.MultiTextBox)
        Me.GroupBox1.Controls.Add(Me.LogTextBox)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(334, 249)
        Me.GroupBox1.TabIndex = 39
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "PlanePlotter Logs Folder"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(15, 199)
        Me.ProgressBar1.MarqueeAnimationSpeed = 50
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(300, 10)
        Me.ProgressBar1.Step = 100
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgressBar1.TabIndex = 33
        '
        'AIOCB
        '
        Me.AIOCB.AutoSize = True
        Me.AIOCB.Location = New System.Drawing.Point(300, 220)
        Me.AIOCB.Name = "AIOCB"
        Me.AIOCB.Size = New System.Drawing.Size(15, 14)
        Me.AIOCB.TabIndex = 32
        Me.AIOCB.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(297, 19)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(30, 26)
        Me.Label18.TabIndex = 31
        Me.Label18.Text = "All In" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "One"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'alertCB
        '
        Me.alertCB.AutoSize = True
        Me.alertCB.Location = New System.Drawing.Point(300, 169)
        Me.alertCB.Name = "alertCB"
        Me.alertCB.Size = New System.Drawing.Size(15, 14)
        Me.alertCB.TabIndex = 16
        Me.alertCB.UseVisualStyleBackColor = True
        '
        'gsCB
        '
        Me.gsCB.AutoSize = True
        Me.gsCB.Location = New System.Drawing.Point(300, 143)
        Me.gsCB.Name = "gsCB"
        Me.gsCB.Size = New System.Drawing.Size(15, 14)
        Me.gsCB.TabIndex = 15
        Me.gsCB.UseVisualStyleBackColor = True
        '
        'multiCB
        '
        Me.multiCB.AutoSize = True
        Me.multiCB.Location = New System.Drawing.Point(300, 117)
        Me.multiCB.Name = "multiCB"
        Me.multiCB.Size = New System.Drawing.Size(15, 14)
        Me.multiCB.TabIndex = 14
        Me.multiCB.UseVisualStyleBackColor = True
        '
        'logcb
        '
        Me.logcb.AutoSize = True
        Me.logcb.Location = New System.Drawing.Point(300, 92)
        Me.logcb.Name = "logcb"
        Me.logcb.Size = New System.Drawing.Size(15, 14)
        Me.logcb.TabIndex = 13
        Me.logcb.UseVisualStyleBackColor = True
        '
        'repCb
        '
        Me.repCb.AutoSize = True
        Me.repCb.Location = New System.Drawing.Point(300, 67)
        Me.repCb.Name = "repCb"
        Me.repCb.Size = New System.Drawing.Size(15, 14)
        Me.repCb.TabIndex = 12
        Me.repCb.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(5, 45)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(319, 13)
        Me.Label16.TabIndex = 25
        Me.Label16.Text = "--------------------------------------------------------------------------------------------------------"
        '
        'OpenLogsBut
        '
        Me.OpenLogsBut.Location = New System.Drawing.Point(15, 215)
        Me.OpenLogsBut.Name = "OpenLogsBut"
        Me.OpenLogsBut.Size = New System.Drawing.Size(198, 23)
        Me.OpenLogsBut.TabIndex = 10
        Me.OpenLogsBut.Text = "Open PlanePlotter  Logs Folder"
        Me.OpenLogsBut.UseVisualStyleBackColor = True
        '
        'DelAlertBut
        '
        Me.DelAlertBut.Location = New System.Drawing.Point(219, 165)
        Me.DelAlertBut.Name = "DelAlertBut"
        Me.DelAlertBut.Size = New System.Drawing.Size(75, 23)
        Me.DelAlertBut.TabIndex = 9
        Me.DelAlertBut.Text = "Remove"
        Me.DelAlertBut.UseVisualStyleBackColor = True
        '
        'DelSQBBut
        '
        Me.DelSQBBut.Location = New System.Drawing.Point(219, 61)
        Me.DelSQBBut.Name = "DelSQBBut"
        Me.DelSQBBut.Size = New System.Drawing.Size(75, 23)
        Me.DelSQBBut.TabIndex = 1
        Me.DelSQBBut.Text = "Remove"
        Me.DelSQBBut.UseVisualStyleBackColor = True
        '
        'reportcountlab
        '
        Me.reportcountlab.AutoSize = True
        Me.reportcountlab.Location = New System.Drawing.Point(14, 66)
        Me.reportcountlab.Name = "reportcountlab"
        Me.reportcountlab.Size = New System.Drawing.Size(76, 13)
        Me.reportcountlab.TabIndex = 1
        Me.reportcountlab.Text = "pp_report*.sqb"
        '
        'AllInOneBut
        '
        Me.AllInOneBut.Location = New System.Drawing.Point(219, 215)
        Me.AllInOneBut.Name = "AllInOneBut"
        Me.AllInOneBut.Size = New System.Drawing.Size(75, 23)
        Me.AllInOneBut.TabIndex = 11
        Me.AllInOneBut.Text = "All in One"
        Me.AllInOneBut.UseVisualStyleBackColor = True
        '
        'DelMultiBut
        '
        Me.DelMultiBut.Location = New System.Drawing.Point(219, 113)
        Me.DelMultiBut.Name = "DelMultiBut"
        Me.DelMultiBut.Size = New System.Drawing.Size(75, 23)
        Me.DelMultiBut.TabIndex = 5
        Me.DelMultiBut.Text = "Remove"
        Me.DelMultiBut.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(125, 66)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "0"
        '
        'DelGSBut
        '
        Me.DelGSBut.Location = New System.Drawing.Point(219, 139)
        Me.DelGSBut.Name = "DelGSBut"
        Me.DelGSBut.Size = New System.Drawing.Size(75, 23)
        Me.DelGSBut.TabIndex = 7
        Me.DelGSBut.Text = "Remove"
        Me.DelGSBut.UseVisualStyleBackColor = True
        '
        'reportloglab
        '
        Me.reportloglab.AutoSize = True
        Me.reportloglab.Location = New System.Drawing.Point(14, 92)
        Me.reportloglab.Name = "reportloglab"
        Me.reportloglab.Size = New System.Drawing.Size(73, 13)
        Me.reportloglab.TabIndex = 3
        Me.reportloglab.Text = "pp_report*.log"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(125, 92)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(13, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "0"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(153, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(99, 26)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "Remove Files Older" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Than (days)"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DelLogBut
        '
        Me.DelLogBut.Location = New System.Drawing.Point(219, 87)
        Me.DelLogBut.Name = "DelLogBut"
        Me.DelLogBut.Size = New System.Drawing.Size(75, 23)
        Me.DelLogBut.TabIndex = 3
        Me.DelLogBut.Text = "Remove"
        Me.DelLogBut.UseVisualStyleBackColor = True
        '
        'AlertTextBox
        '
        Me.AlertTextBox.Location = New System.Drawing.Point(184, 166)
        Me.AlertTextBox.Name = "AlertTextBox"
        Me.AlertTextBox.Size = New System.Drawing.Size(29, 20)
        Me.AlertTextBox.TabIndex = 8
        '
        'RepTextBox
        '
        Me.RepTextBox.Location = New System.Drawing.Point(184, 63)
        Me.RepTextBox.Name = "RepTextBox"
        Me.RepTextBox.Size = New System.Drawing.Size(29, 20)
        Me.RepTextBox.TabIndex = 0
        '
        'GSTextBox
        '
        Me.GSTextBox.Location = New System.Drawing.Point(184, 140)
        Me.GSTextBox.Name = "GSTextBox"
        Me.GSTextBox.Size = New System.Drawing.Size(29, 20)
        Me.GSTextBox.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "File Name"
        '
        'MultiTextBox
        '
        Me.MultiTextBox.Location = New System.Drawing.Point(184, 114)
        Me.MultiTextBox.Name = "MultiTextBox"
        Me.MultiTextBox.Size = New System.Drawing.Size(29, 20)
        Me.MultiTextBox.TabIndex = 4
        '
        'LogTextBox
        '
        Me.LogTextBox.Location = New System.Drawing.Point(184, 89)
        Me.LogTextBox.Name = "LogTextBox"
        Me.LogTextBox.Size = New System.Drawing.Size(29, 20)
        Me.LogTextBox.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(125, 170)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(13, 13)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(112, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 26)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "File" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Count"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(125, 144)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(13, 13)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "0"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(14, 118)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "multilat*.log"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(125, 118)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(13, 13)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "0"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(14, 144)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "gstest*.txt"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(15, 170)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "pp_alert_*.log"
        '
        'SaveBut
        '
        Me.SaveBut.Location = New System.Drawing.Point(352, 227)
        Me.SaveBut.Name = "SaveBut"
        Me.SaveBut.Size = New System.Drawing.Size(113, 23)
        Me.SaveBut.TabIndex = 0
        Me.SaveBut.Text = "Save Settings"
        Me.SaveBut.UseVisualStyleBackColor = True
        Me.SaveBut.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.Button2)
        Me.GroupBox3.Controls.Add(Me.Button1)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.TextBox6)
        Me.GroupBox3.Controls.Add(Me.pprvreportslab)
        Me.GroupBox3.Location = New System.Drawing.Point(352, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(297, 121)
        Me.GroupBox3.TabIndex = 43
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "PlanePlotter Reports Viewer Logs Folder"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 46)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(280, 13)
        Me.Label14.TabIndex = 35
        Me.Label14.Text = "-------------------------------------------------------------------------------------------"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(135, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(99, 26)
        Me.Label19.TabIndex = 34
        Me.Label19.Text = "Remove Files Older" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Than (days)"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(18, 26)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(54, 13)
        Me.Label20.TabIndex = 32
        Me.Label20.Text = "File Name"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(94, 20)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(35, 26)
        Me.Label21.TabIndex = 33
        Me.Label21.Text = "File" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Count"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(21, 88)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(246, 23)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "PlanePlotter Report Viewer Logs Folder"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(203, 58)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Remove"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(106, 63)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(13, 13)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "0"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(168, 59)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(29, 20)
        Me.TextBox6.TabIndex = 0
        '
        'pprvreportslab
        '
        Me.pprvreportslab.AutoSize = True
        Me.pprvreportslab.Location = New System.Drawing.Point(18, 63)
        Me.pprvreportslab.Name = "pprvreportslab"
        Me.pprvreportslab.Size = New System.Drawing.Size(54, 13)
        Me.pprvreportslab.TabIndex = 0
        Me.pprvreportslab.Text = "PPVR*.txt"
        '
        'BackgroundWorker1
        '
        '
        'deletereports
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(658, 286)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.SaveBut)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(674, 325)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(674, 325)
        Me.Name = "deletereports"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reports Delete"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Button9 As Button
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents filealertdaysbox As TextBox
    Friend WithEvents fileAlert As CheckBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents DelAlertBut As Button
    Friend WithEvents DelSQBBut As Button
    Friend WithEvents reportcountlab As Label
    Friend WithEvents AllInOneBut As Button
    Friend WithEvents SaveBut As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents DelGSBut As Button
    Friend WithEvents reportloglab As Label
    Friend WithEvents DelMultiBut As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents DelLogBut As Button
    Friend WithEvents AlertTextBox As TextBox
    Friend WithEvents RepTextBox As TextBox
    Friend WithEvents GSTextBox As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents MultiTextBox As TextBox
    Friend WithEvents LogTextBox As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents OpenLogsBut As Button
    Friend WithEvents Label12 As Label
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents Label15 As Label
    Friend WithEvents TextBox6 As TextBox
    Friend WithEvents pprvreportslab As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents alertCB As CheckBox
    Friend WithEvents gsCB As CheckBox
    Friend WithEvents multiCB As CheckBox
    Friend WithEvents logcb As CheckBox
    Friend WithEvents repCb As CheckBox
    Friend WithEvents AIOCB As CheckBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
End Class
