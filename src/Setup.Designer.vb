<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class setup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(setup))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SMTPBox = New System.Windows.Forms.TextBox()
        Me.PortBox = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.BccBox = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.FromEmailBox = New System.Windows.Forms.TextBox()
        Me.TestMailBut = New System.Windows.Forms.Button()
        Me.FromNameBox = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ToBox = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SaveBut = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TrayBox = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.UNameBox = New System.Windows.Forms.TextBox()
        Me.PassBox = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.EmerBack = New System.Windows.Forms.Panel()
        Me.IntBack = New System.Windows.Forms.Panel()
        Me.AutoCB2 = New System.Windows.Forms.CheckBox()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.EmerText = New System.Windows.Forms.Panel()
        Me.IntText = New System.Windows.Forms.Panel()
        Me.AMRoute = New System.Windows.Forms.CheckBox()
        Me.AMOp = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ARSNRCB = New System.Windows.Forms.CheckBox()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.LDCB = New System.Windows.Forms.CheckBox()
        Me.SDCB = New System.Windows.Forms.CheckBox()
        Me.FirstLastCB = New System.Windows.Forms.CheckBox()
        Me.RSNRCB = New System.Windows.Forms.CheckBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.WinText = New System.Windows.Forms.Panel()
        Me.WinBack = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Mail Server"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Custom", "Outlook", "GMail"})
        Me.ComboBox1.Location = New System.Drawing.Point(9, 42)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox1.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(144, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "SMTP Server"
        '
        'SMTPBox
        '
        Me.SMTPBox.Location = New System.Drawing.Point(143, 42)
        Me.SMTPBox.Name = "SMTPBox"
        Me.SMTPBox.Size = New System.Drawing.Size(172, 20)
        Me.SMTPBox.TabIndex = 2
        '
        'PortBox
        '
        Me.PortBox.Location = New System.Drawing.Point(321, 42)
        Me.PortBox.Name = "PortBox"
        Me.PortBox.Size = New System.Drawing.Size(43, 20)
        Me.PortBox.TabIndex = 3
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.BccBox)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.TextBox9)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.FromEmailBox)
        Me.GroupBox3.Controls.Add(Me.TestMailBut)
        Me.GroupBox3.Controls.Add(Me.FromNameBox)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.ToBox)
        Me.GroupBox3.Controls.Add(Me.TextBox7)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 148)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(458, 201)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Your Details"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(10, 98)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(95, 13)
        Me.Label17.TabIndex = 31
        Me.Label17.Text = "Bcc Email Address"
        '
        'BccBox
        '
        Me.BccBox.Location = New System.Drawing.Point(9, 115)
        Me.BccBox.Name = "BccBox"
        Me.BccBox.Size = New System.Drawing.Size(434, 20)
        Me.BccBox.TabIndex = 30
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(201, 148)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(50, 13)
        Me.Label11.TabIndex = 29
        Me.Label11.Text = "Receiver"
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(204, 165)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(158, 20)
        Me.TextBox9.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(201, 18)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Email From"
        '
        'FromEmailBox
        '
        Me.FromEmailBox.Location = New System.Drawing.Point(204, 35)
        Me.FromEmailBox.Name = "FromEmailBox"
        Me.FromEmailBox.Size = New System.Drawing.Size(239, 20)
        Me.FromEmailBox.TabIndex = 1
        '
        'TestMailBut
        '
        Me.TestMailBut.Location = New System.Drawing.Point(368, 163)
        Me.TestMailBut.Name = "TestMailBut"
        Me.TestMailBut.Size = New System.Drawing.Size(75, 23)
        Me.TestMailBut.TabIndex = 5
        Me.TestMailBut.Text = "Test Email"
        Me.TestMailBut.UseVisualStyleBackColor = True
        '
        'FromNameBox
        '
        Me.FromNameBox.Location = New System.Drawing.Point(9, 35)
        Me.FromNameBox.Name = "FromNameBox"
        Me.FromNameBox.Size = New System.Drawing.Size(189, 20)
        Me.FromNameBox.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 59)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(227, 13)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "To (Multiple Recipients use comma seperation)"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(9, 18)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(61, 13)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "Name From"
        '
        'ToBox
        '
        Me.ToBox.Location = New System.Drawing.Point(9, 75)
        Me.ToBox.Name = "ToBox"
        Me.ToBox.Size = New System.Drawing.Size(434, 20)
        Me.ToBox.TabIndex = 2
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(9, 165)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(189, 20)
        Me.TextBox7.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 148)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 13)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "Location"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(318, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(26, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Port"
        '
        'SaveBut
        '
        Me.SaveBut.Location = New System.Drawing.Point(640, 326)
        Me.SaveBut.Name = "SaveBut"
        Me.SaveBut.Size = New System.Drawing.Size(93, 23)
        Me.SaveBut.TabIndex = 3
        Me.SaveBut.Text = "Save and Close"
        Me.SaveBut.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(370, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "SSL/TLS"
        '
        'TrayBox
        '
        Me.TrayBox.AutoSize = True
        Me.TrayBox.Location = New System.Drawing.Point(132, 43)
        Me.TrayBox.Name = "TrayBox"
        Me.TrayBox.Size = New System.Drawing.Size(98, 17)
        Me.TrayBox.TabIndex = 2
        Me.TrayBox.Text = "Minimise to tray"
        Me.TrayBox.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.ComboBox1)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.SMTPBox)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.PortBox)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.ComboBox2)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.UNameBox)
        Me.GroupBox2.Controls.Add(Me.PassBox)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.CheckBox1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(458, 128)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Mail Server Settings"
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"None", "SSL", "TLS"})
        Me.ComboBox2.Location = New System.Drawing.Point(373, 42)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(70, 21)
        Me.ComboBox2.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 76)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(116, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Mail Server User Name"
        '
        'UNameBox
        '
        Me.UNameBox.Location = New System.Drawing.Point(9, 93)
        Me.UNameBox.Name = "UNameBox"
        Me.UNameBox.Size = New System.Drawing.Size(265, 20)
        Me.UNameBox.TabIndex = 5
        '
        'PassBox
        '
        Me.PassBox.Location = New System.Drawing.Point(294, 93)
        Me.PassBox.Name = "PassBox"
        Me.PassBox.Size = New System.Drawing.Size(149, 20)
        Me.PassBox.TabIndex = 6
        Me.PassBox.UseSystemPasswordChar = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(291, 76)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Password"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox1.Location = New System.Drawing.Point(390, 75)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(53, 17)
        Me.CheckBox1.TabIndex = 6
        Me.CheckBox1.Text = "Show"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'EmerBack
        '
        Me.EmerBack.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.EmerBack.Location = New System.Drawing.Point(195, 16)
        Me.EmerBack.Name = "EmerBack"
        Me.EmerBack.Size = New System.Drawing.Size(28, 15)
        Me.EmerBack.TabIndex = 2
        '
        'IntBack
        '
        Me.IntBack.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.IntBack.Location = New System.Drawing.Point(150, 16)
        Me.IntBack.Name = "IntBack"
        Me.IntBack.Size = New System.Drawing.Size(30, 15)
        Me.IntBack.TabIndex = 0
        '
        'AutoCB2
        '
        Me.AutoCB2.AutoSize = True
        Me.AutoCB2.Location = New System.Drawing.Point(14, 72)
        Me.AutoCB2.Name = "AutoCB2"
        Me.AutoCB2.Size = New System.Drawing.Size(92, 17)
        Me.AutoCB2.TabIndex = 2
        Me.AutoCB2.Text = "Send Email At"
        Me.AutoCB2.UseVisualStyleBackColor = True
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "HH:mm"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(112, 69)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.ShowUpDown = True
        Me.DateTimePicker1.Size = New System.Drawing.Size(52, 20)
        Me.DateTimePicker1.TabIndex = 3
        Me.DateTimePicker1.Value = New Date(2017, 2, 14, 1, 30, 0, 0)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.WinText)
        Me.GroupBox1.Controls.Add(Me.WinBack)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.EmerText)
        Me.GroupBox1.Controls.Add(Me.IntText)
        Me.GroupBox1.Controls.Add(Me.EmerBack)
        Me.GroupBox1.Controls.Add(Me.IntBack)
        Me.GroupBox1.Location = New System.Drawing.Point(477, 115)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(257, 64)
        Me.GroupBox1.TabIndex = 45
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Colours"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(192, 1)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(31, 13)
        Me.Label16.TabIndex = 9
        Me.Label16.Text = "Emer"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(147, 1)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(19, 13)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = "Int"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(58, 33)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(28, 13)
        Me.Label14.TabIndex = 7
        Me.Label14.Text = "Text"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(54, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(32, 13)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "Back"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'EmerText
        '
        Me.EmerText.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.EmerText.Location = New System.Drawing.Point(195, 35)
        Me.EmerText.Name = "EmerText"
        Me.EmerText.Size = New System.Drawing.Size(28, 15)
        Me.EmerText.TabIndex = 5
        '
        'IntText
        '
        Me.IntText.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.IntText.Location = New System.Drawing.Point(150, 34)
        Me.IntText.Name = "IntText"
        Me.IntText.Size = New System.Drawing.Size(30, 15)
        Me.IntText.TabIndex = 4
        '
        'AMRoute
        '
        Me.AMRoute.AutoSize = True
        Me.AMRoute.Location = New System.Drawing.Point(14, 51)
        Me.AMRoute.Name = "AMRoute"
        Me.AMRoute.Size = New System.Drawing.Size(78, 17)
        Me.AMRoute.TabIndex = 1
        Me.AMRoute.Text = "Inc Routes"
        Me.AMRoute.UseVisualStyleBackColor = True
        '
        'AMOp
        '
        Me.AMOp.AutoSize = True
        Me.AMOp.Location = New System.Drawing.Point(14, 32)
        Me.AMOp.Name = "AMOp"
        Me.AMOp.Size = New System.Drawing.Size(85, 17)
        Me.AMOp.TabIndex = 0
        Me.AMOp.Text = "Inc Operator"
        Me.AMOp.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.ARSNRCB)
        Me.GroupBox4.Controls.Add(Me.AMRoute)
        Me.GroupBox4.Controls.Add(Me.AutoCB2)
        Me.GroupBox4.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox4.Controls.Add(Me.AMOp)
        Me.GroupBox4.Location = New System.Drawing.Point(476, 12)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(257, 97)
        Me.GroupBox4.TabIndex = 44
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Auto Mail Settings"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(11, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(170, 13)
        Me.Label12.TabIndex = 5
        Me.Label12.Text = "Uses Long Date Format as Default"
        '
        'ARSNRCB
        '
        Me.ARSNRCB.AutoSize = True
        Me.ARSNRCB.Location = New System.Drawing.Point(111, 32)
        Me.ARSNRCB.Name = "ARSNRCB"
        Me.ARSNRCB.Size = New System.Drawing.Size(113, 17)
        Me.ARSNRCB.TabIndex = 4
        Me.ARSNRCB.Text = "Re-Scan NO-REG"
        Me.ARSNRCB.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.LDCB)
        Me.GroupBox5.Controls.Add(Me.SDCB)
        Me.GroupBox5.Location = New System.Drawing.Point(477, 185)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(257, 63)
        Me.GroupBox5.TabIndex = 46
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Date Format"
        '
        'LDCB
        '
        Me.LDCB.AutoSize = True
        Me.LDCB.Location = New System.Drawing.Point(13, 39)
        Me.LDCB.Name = "LDCB"
        Me.LDCB.Size = New System.Drawing.Size(182, 17)
        Me.LDCB.TabIndex = 1
        Me.LDCB.Text = "Long DD/MM/YYYY HH:MM:SS"
        Me.LDCB.UseVisualStyleBackColor = True
        '
        'SDCB
        '
        Me.SDCB.AutoSize = True
        Me.SDCB.Location = New System.Drawing.Point(13, 19)
        Me.SDCB.Name = "SDCB"
        Me.SDCB.Size = New System.Drawing.Size(108, 17)
        Me.SDCB.TabIndex = 0
        Me.SDCB.Text = "Short HH:MM:SS"
        Me.SDCB.UseVisualStyleBackColor = True
        '
        'FirstLastCB
        '
        Me.FirstLastCB.AutoSize = True
        Me.FirstLastCB.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.FirstLastCB.Location = New System.Drawing.Point(13, 19)
        Me.FirstLastCB.Name = "FirstLastCB"
        Me.FirstLastCB.Size = New System.Drawing.Size(227, 17)
        Me.FirstLastCB.TabIndex = 47
        Me.FirstLastCB.Text = "Exclude Entries with same First\Last Times"
        Me.FirstLastCB.UseVisualStyleBackColor = True
        '
        'RSNRCB
        '
        Me.RSNRCB.AutoSize = True
        Me.RSNRCB.Location = New System.Drawing.Point(13, 43)
        Me.RSNRCB.Name = "RSNRCB"
        Me.RSNRCB.Size = New System.Drawing.Size(113, 17)
        Me.RSNRCB.TabIndex = 48
        Me.RSNRCB.Text = "Re-Scan NO-REG"
        Me.RSNRCB.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.TrayBox)
        Me.GroupBox6.Controls.Add(Me.RSNRCB)
        Me.GroupBox6.Controls.Add(Me.FirstLastCB)
        Me.GroupBox6.Location = New System.Drawing.Point(477, 254)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(257, 66)
        Me.GroupBox6.TabIndex = 49
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Main Window"
        '
        'WinText
        '
        Me.WinText.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.WinText.Location = New System.Drawing.Point(92, 34)
        Me.WinText.Name = "WinText"
        Me.WinText.Size = New System.Drawing.Size(30, 15)
        Me.WinText.TabIndex = 11
        '
        'WinBack
        '
        Me.WinBack.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.WinBack.Location = New System.Drawing.Point(92, 16)
        Me.WinBack.Name = "WinBack"
        Me.WinBack.Size = New System.Drawing.Size(30, 15)
        Me.WinBack.TabIndex = 10
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(89, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(46, 13)
        Me.Label18.TabIndex = 12
        Me.Label18.Text = "Window"
        '
        'setup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(746, 361)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.SaveBut)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(696, 356)
        Me.Name = "setup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents SMTPBox As TextBox
    Friend WithEvents PortBox As TextBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents Label11 As Label
    Friend WithEvents TextBox9 As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents FromEmailBox As TextBox
    Friend WithEvents TestMailBut As Button
    Friend WithEvents FromNameBox As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents ToBox As TextBox
    Friend WithEvents TextBox7 As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents SaveBut As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents TrayBox As CheckBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents UNameBox As TextBox
    Friend WithEvents PassBox As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents EmerBack As Panel
    Friend WithEvents IntBack As Panel
    Friend WithEvents AutoCB2 As CheckBox
    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents AMRoute As CheckBox
    Friend WithEvents AMOp As CheckBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents SDCB As CheckBox
    Friend WithEvents LDCB As CheckBox
    Friend WithEvents IntText As Panel
    Friend WithEvents Label14 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents EmerText As Panel
    Friend WithEvents Label16 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents FirstLastCB As CheckBox
    Friend WithEvents Label17 As Label
    Friend WithEvents BccBox As TextBox
    Friend WithEvents ARSNRCB As CheckBox
    Friend WithEvents RSNRCB As CheckBox
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents WinText As Panel
    Friend WithEvents WinBack As Panel
End Class
