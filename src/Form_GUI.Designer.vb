Partial Class Form_GUI
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_GUI))
        Me.Button_Pickpre = New System.Windows.Forms.Button
        Me.ListBox_Joblist = New System.Windows.Forms.ListBox
        Me.Button_Up = New System.Windows.Forms.Button
        Me.Button_Down = New System.Windows.Forms.Button
        Me.Button_Delete = New System.Windows.Forms.Button
        Me.RadioButton_unten = New System.Windows.Forms.RadioButton
        Me.RadioButton_oben = New System.Windows.Forms.RadioButton
        Me.Button_Queuestart = New System.Windows.Forms.Button
        Me.Button_Queuestop = New System.Windows.Forms.Button
        Me.Label_Job = New System.Windows.Forms.Label
        Me.Label_Stage = New System.Windows.Forms.Label
        Me.Label_Type = New System.Windows.Forms.Label
        Me.Label_SPDP = New System.Windows.Forms.Label
        Me.Label_CPUs = New System.Windows.Forms.Label
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.MenuItem_Queue = New System.Windows.Forms.MenuItem
        Me.MenuItem_Close = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem_Mail = New System.Windows.Forms.MenuItem
        Me.MenuItem_Hilfe = New System.Windows.Forms.MenuItem
        Me.MenuItem_Doku = New System.Windows.Forms.MenuItem
        Me.MenuItem_Version = New System.Windows.Forms.MenuItem
        Me.Label_Job1 = New System.Windows.Forms.Label
        Me.Label_Res1 = New System.Windows.Forms.Label
        Me.ProgressBar_Job1 = New System.Windows.Forms.ProgressBar
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.ProgressBar_Job2 = New System.Windows.Forms.ProgressBar
        Me.Label_Res2 = New System.Windows.Forms.Label
        Me.Label_Job2 = New System.Windows.Forms.Label
        Me.ProgressBar_Job3 = New System.Windows.Forms.ProgressBar
        Me.Label_Res3 = New System.Windows.Forms.Label
        Me.Label_Job3 = New System.Windows.Forms.Label
        Me.ProgressBar_Job4 = New System.Windows.Forms.ProgressBar
        Me.Label_Res4 = New System.Windows.Forms.Label
        Me.Label_Job4 = New System.Windows.Forms.Label
        Me.ListBox_Job = New System.Windows.Forms.ListBox
        Me.Button_Apply = New System.Windows.Forms.Button
        Me.Button_SMP = New System.Windows.Forms.Button
        Me.Button_DMP = New System.Windows.Forms.Button
        Me.Button_SP = New System.Windows.Forms.Button
        Me.Button_DP = New System.Windows.Forms.Button
        Me.Button_Plus = New System.Windows.Forms.Button
        Me.Button_Minus = New System.Windows.Forms.Button
        Me.Button_LOG = New System.Windows.Forms.Button
        Me.Label_Log = New System.Windows.Forms.Label
        Me.Label_Status = New System.Windows.Forms.Label
        Me.StatusBar = New System.Windows.Forms.StatusBar
        Me.Button_Out1 = New System.Windows.Forms.Button
        Me.Button_Job1 = New System.Windows.Forms.Button
        Me.Button_Job2 = New System.Windows.Forms.Button
        Me.Button_Out2 = New System.Windows.Forms.Button
        Me.Button_Job3 = New System.Windows.Forms.Button
        Me.Button_Out3 = New System.Windows.Forms.Button
        Me.Button_Job4 = New System.Windows.Forms.Button
        Me.Button_Out4 = New System.Windows.Forms.Button
        Me.Button_Job16 = New System.Windows.Forms.Button
        Me.Button_Out16 = New System.Windows.Forms.Button
        Me.ProgressBar_Job16 = New System.Windows.Forms.ProgressBar
        Me.Label_Res16 = New System.Windows.Forms.Label
        Me.Label_Job16 = New System.Windows.Forms.Label
        Me.Button_Job15 = New System.Windows.Forms.Button
        Me.Button_Out15 = New System.Windows.Forms.Button
        Me.ProgressBar_Job15 = New System.Windows.Forms.ProgressBar
        Me.Label_Res15 = New System.Windows.Forms.Label
        Me.Label_Job15 = New System.Windows.Forms.Label
        Me.Button_Job14 = New System.Windows.Forms.Button
        Me.Button_Out14 = New System.Windows.Forms.Button
        Me.ProgressBar_Job14 = New System.Windows.Forms.ProgressBar
        Me.Label_Res14 = New System.Windows.Forms.Label
        Me.Label_Job14 = New System.Windows.Forms.Label
        Me.Button_Job13 = New System.Windows.Forms.Button
        Me.Button_Out13 = New System.Windows.Forms.Button
        Me.ProgressBar_Job13 = New System.Windows.Forms.ProgressBar
        Me.Label_Res13 = New System.Windows.Forms.Label
        Me.Label_Job13 = New System.Windows.Forms.Label
        Me.Button_Job12 = New System.Windows.Forms.Button
        Me.Button_Out12 = New System.Windows.Forms.Button
        Me.ProgressBar_Job12 = New System.Windows.Forms.ProgressBar
        Me.Label_Res12 = New System.Windows.Forms.Label
        Me.Label_Job12 = New System.Windows.Forms.Label
        Me.Button_Job11 = New System.Windows.Forms.Button
        Me.Button_Out11 = New System.Windows.Forms.Button
        Me.ProgressBar_Job11 = New System.Windows.Forms.ProgressBar
        Me.Label_Res11 = New System.Windows.Forms.Label
        Me.Label_Job11 = New System.Windows.Forms.Label
        Me.Button_Job10 = New System.Windows.Forms.Button
        Me.Button_Job9 = New System.Windows.Forms.Button
        Me.Button_Out10 = New System.Windows.Forms.Button
        Me.ProgressBar_Job10 = New System.Windows.Forms.ProgressBar
        Me.Button_Out9 = New System.Windows.Forms.Button
        Me.Label_Res10 = New System.Windows.Forms.Label
        Me.Label_Job10 = New System.Windows.Forms.Label
        Me.Button_Job8 = New System.Windows.Forms.Button
        Me.ProgressBar_Job9 = New System.Windows.Forms.ProgressBar
        Me.Button_Job7 = New System.Windows.Forms.Button
        Me.Label_Res9 = New System.Windows.Forms.Label
        Me.Label_Job9 = New System.Windows.Forms.Label
        Me.Button_Job6 = New System.Windows.Forms.Button
        Me.Button_Job5 = New System.Windows.Forms.Button
        Me.Button_Out8 = New System.Windows.Forms.Button
        Me.ProgressBar_Job8 = New System.Windows.Forms.ProgressBar
        Me.Label_Res8 = New System.Windows.Forms.Label
        Me.Label_Job8 = New System.Windows.Forms.Label
        Me.Button_Out7 = New System.Windows.Forms.Button
        Me.ProgressBar_Job7 = New System.Windows.Forms.ProgressBar
        Me.Label_Res7 = New System.Windows.Forms.Label
        Me.Label_Job7 = New System.Windows.Forms.Label
        Me.Button_Out6 = New System.Windows.Forms.Button
        Me.ProgressBar_Job6 = New System.Windows.Forms.ProgressBar
        Me.Label_Res6 = New System.Windows.Forms.Label
        Me.Label_Job6 = New System.Windows.Forms.Label
        Me.ProgressBar_Job5 = New System.Windows.Forms.ProgressBar
        Me.Button_Out5 = New System.Windows.Forms.Button
        Me.Label_Res5 = New System.Windows.Forms.Label
        Me.Label_Job5 = New System.Windows.Forms.Label
        Me.Button_Skript = New System.Windows.Forms.Button
        Me.RadioButton_Windows = New System.Windows.Forms.RadioButton
        Me.RadioButton_Linux = New System.Windows.Forms.RadioButton
        Me.GroupBox_Status = New System.Windows.Forms.GroupBox
        Me.Label_used_CPUs = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblPrefile = New System.Windows.Forms.Label
        Me.Label_Solver = New System.Windows.Forms.Label
        Me.Button_opt_args = New System.Windows.Forms.Button
        Me.Label_opt_arg = New System.Windows.Forms.Label
        Me.Button_RemPre = New System.Windows.Forms.Button
        Me.GroupBox_Status.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button_Pickpre
        '
        Me.Button_Pickpre.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Pickpre.Font = New System.Drawing.Font("Arial", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Pickpre.Location = New System.Drawing.Point(16, 24)
        Me.Button_Pickpre.Name = "Button_Pickpre"
        Me.Button_Pickpre.Size = New System.Drawing.Size(40, 40)
        Me.Button_Pickpre.TabIndex = 0
        Me.Button_Pickpre.Text = "+"
        Me.Button_Pickpre.UseVisualStyleBackColor = False
        '
        'ListBox_Joblist
        '
        Me.ListBox_Joblist.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.ListBox_Joblist.IntegralHeight = False
        Me.ListBox_Joblist.ItemHeight = 30
        Me.ListBox_Joblist.Location = New System.Drawing.Point(68, 179)
        Me.ListBox_Joblist.Name = "ListBox_Joblist"
        Me.ListBox_Joblist.ScrollAlwaysVisible = True
        Me.ListBox_Joblist.Size = New System.Drawing.Size(1278, 184)
        Me.ListBox_Joblist.TabIndex = 3
        Me.ListBox_Joblist.TabStop = False
        Me.ListBox_Joblist.UseTabStops = False
        '
        'Button_Up
        '
        Me.Button_Up.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Up.Image = CType(resources.GetObject("Button_Up.Image"), System.Drawing.Image)
        Me.Button_Up.Location = New System.Drawing.Point(16, 200)
        Me.Button_Up.Name = "Button_Up"
        Me.Button_Up.Size = New System.Drawing.Size(40, 40)
        Me.Button_Up.TabIndex = 10
        Me.Button_Up.UseVisualStyleBackColor = False
        '
        'Button_Down
        '
        Me.Button_Down.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Down.Image = CType(resources.GetObject("Button_Down.Image"), System.Drawing.Image)
        Me.Button_Down.Location = New System.Drawing.Point(16, 248)
        Me.Button_Down.Name = "Button_Down"
        Me.Button_Down.Size = New System.Drawing.Size(40, 40)
        Me.Button_Down.TabIndex = 11
        Me.Button_Down.UseVisualStyleBackColor = False
        '
        'Button_Delete
        '
        Me.Button_Delete.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Delete.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Delete.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Delete.Location = New System.Drawing.Point(16, 296)
        Me.Button_Delete.Name = "Button_Delete"
        Me.Button_Delete.Size = New System.Drawing.Size(40, 40)
        Me.Button_Delete.TabIndex = 12
        Me.Button_Delete.Text = "-"
        Me.Button_Delete.UseVisualStyleBackColor = False
        '
        'RadioButton_unten
        '
        Me.RadioButton_unten.Location = New System.Drawing.Point(240, 144)
        Me.RadioButton_unten.Name = "RadioButton_unten"
        Me.RadioButton_unten.Size = New System.Drawing.Size(96, 20)
        Me.RadioButton_unten.TabIndex = 3
        Me.RadioButton_unten.Text = "List below"
        '
        'RadioButton_oben
        '
        Me.RadioButton_oben.Checked = True
        Me.RadioButton_oben.Location = New System.Drawing.Point(144, 144)
        Me.RadioButton_oben.Name = "RadioButton_oben"
        Me.RadioButton_oben.Size = New System.Drawing.Size(96, 20)
        Me.RadioButton_oben.TabIndex = 2
        Me.RadioButton_oben.TabStop = True
        Me.RadioButton_oben.Text = "List above"
        '
        'Button_Queuestart
        '
        Me.Button_Queuestart.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Queuestart.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Queuestart.Location = New System.Drawing.Point(64, 368)
        Me.Button_Queuestart.Name = "Button_Queuestart"
        Me.Button_Queuestart.Size = New System.Drawing.Size(104, 32)
        Me.Button_Queuestart.TabIndex = 13
        Me.Button_Queuestart.Text = "Start Queue"
        Me.Button_Queuestart.UseVisualStyleBackColor = False
        '
        'Button_Queuestop
        '
        Me.Button_Queuestop.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Queuestop.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Queuestop.Location = New System.Drawing.Point(168, 368)
        Me.Button_Queuestop.Name = "Button_Queuestop"
        Me.Button_Queuestop.Size = New System.Drawing.Size(104, 32)
        Me.Button_Queuestop.TabIndex = 14
        Me.Button_Queuestop.Text = "Stop Queue"
        Me.Button_Queuestop.UseVisualStyleBackColor = False
        '
        'Label_Job
        '
        Me.Label_Job.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Job.Location = New System.Drawing.Point(64, 7)
        Me.Label_Job.Name = "Label_Job"
        Me.Label_Job.Size = New System.Drawing.Size(542, 17)
        Me.Label_Job.TabIndex = 19
        Me.Label_Job.Text = "Project file"
        '
        'Label_Stage
        '
        Me.Label_Stage.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Stage.Location = New System.Drawing.Point(456, 7)
        Me.Label_Stage.Name = "Label_Stage"
        Me.Label_Stage.Size = New System.Drawing.Size(150, 17)
        Me.Label_Stage.TabIndex = 20
        Me.Label_Stage.Text = "Process stage"
        '
        'Label_Type
        '
        Me.Label_Type.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Type.Location = New System.Drawing.Point(756, 7)
        Me.Label_Type.Name = "Label_Type"
        Me.Label_Type.Size = New System.Drawing.Size(40, 17)
        Me.Label_Type.TabIndex = 21
        Me.Label_Type.Text = "Typ"
        '
        'Label_SPDP
        '
        Me.Label_SPDP.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_SPDP.Location = New System.Drawing.Point(796, 7)
        Me.Label_SPDP.Name = "Label_SPDP"
        Me.Label_SPDP.Size = New System.Drawing.Size(40, 17)
        Me.Label_SPDP.TabIndex = 22
        Me.Label_SPDP.Text = "SP/DP"
        '
        'Label_CPUs
        '
        Me.Label_CPUs.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_CPUs.Location = New System.Drawing.Point(836, 7)
        Me.Label_CPUs.Name = "Label_CPUs"
        Me.Label_CPUs.Size = New System.Drawing.Size(40, 17)
        Me.Label_CPUs.TabIndex = 23
        Me.Label_CPUs.Text = "#CPU"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem_Queue, Me.MenuItem2, Me.MenuItem_Hilfe})
        '
        'MenuItem_Queue
        '
        Me.MenuItem_Queue.Index = 0
        Me.MenuItem_Queue.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem_Close})
        Me.MenuItem_Queue.Text = "Queue"
        '
        'MenuItem_Close
        '
        Me.MenuItem_Close.Index = 0
        Me.MenuItem_Close.Text = "Exit"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem_Mail})
        Me.MenuItem2.Text = "Options"
        '
        'MenuItem_Mail
        '
        Me.MenuItem_Mail.Enabled = False
        Me.MenuItem_Mail.Index = 0
        Me.MenuItem_Mail.Text = "Send E-Mail"
        '
        'MenuItem_Hilfe
        '
        Me.MenuItem_Hilfe.Index = 2
        Me.MenuItem_Hilfe.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem_Doku, Me.MenuItem_Version})
        Me.MenuItem_Hilfe.Text = "Help"
        '
        'MenuItem_Doku
        '
        Me.MenuItem_Doku.Index = 0
        Me.MenuItem_Doku.Text = "Documentation"
        '
        'MenuItem_Version
        '
        Me.MenuItem_Version.Index = 1
        Me.MenuItem_Version.Text = "About"
        '
        'Label_Job1
        '
        Me.Label_Job1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Job1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Job1.Location = New System.Drawing.Point(68, 464)
        Me.Label_Job1.Name = "Label_Job1"
        Me.Label_Job1.Size = New System.Drawing.Size(261, 24)
        Me.Label_Job1.TabIndex = 51
        Me.Label_Job1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Res1
        '
        Me.Label_Res1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Res1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Res1.Location = New System.Drawing.Point(329, 464)
        Me.Label_Res1.Name = "Label_Res1"
        Me.Label_Res1.Size = New System.Drawing.Size(298, 24)
        Me.Label_Res1.TabIndex = 52
        Me.Label_Res1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ProgressBar_Job1
        '
        Me.ProgressBar_Job1.Location = New System.Drawing.Point(68, 488)
        Me.ProgressBar_Job1.Name = "ProgressBar_Job1"
        Me.ProgressBar_Job1.Size = New System.Drawing.Size(560, 16)
        Me.ProgressBar_Job1.TabIndex = 53
        '
        'ProgressBar_Job2
        '
        Me.ProgressBar_Job2.Location = New System.Drawing.Point(68, 528)
        Me.ProgressBar_Job2.Name = "ProgressBar_Job2"
        Me.ProgressBar_Job2.Size = New System.Drawing.Size(560, 16)
        Me.ProgressBar_Job2.TabIndex = 58
        '
        'Label_Res2
        '
        Me.Label_Res2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Res2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Res2.Location = New System.Drawing.Point(329, 504)
        Me.Label_Res2.Name = "Label_Res2"
        Me.Label_Res2.Size = New System.Drawing.Size(298, 24)
        Me.Label_Res2.TabIndex = 57
        Me.Label_Res2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Job2
        '
        Me.Label_Job2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Job2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Job2.Location = New System.Drawing.Point(68, 504)
        Me.Label_Job2.Name = "Label_Job2"
        Me.Label_Job2.Size = New System.Drawing.Size(261, 24)
        Me.Label_Job2.TabIndex = 56
        Me.Label_Job2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ProgressBar_Job3
        '
        Me.ProgressBar_Job3.Location = New System.Drawing.Point(68, 568)
        Me.ProgressBar_Job3.Name = "ProgressBar_Job3"
        Me.ProgressBar_Job3.Size = New System.Drawing.Size(560, 16)
        Me.ProgressBar_Job3.TabIndex = 63
        '
        'Label_Res3
        '
        Me.Label_Res3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Res3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Res3.Location = New System.Drawing.Point(329, 544)
        Me.Label_Res3.Name = "Label_Res3"
        Me.Label_Res3.Size = New System.Drawing.Size(298, 24)
        Me.Label_Res3.TabIndex = 62
        Me.Label_Res3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Job3
        '
        Me.Label_Job3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Job3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Job3.Location = New System.Drawing.Point(68, 544)
        Me.Label_Job3.Name = "Label_Job3"
        Me.Label_Job3.Size = New System.Drawing.Size(261, 24)
        Me.Label_Job3.TabIndex = 61
        Me.Label_Job3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ProgressBar_Job4
        '
        Me.ProgressBar_Job4.Location = New System.Drawing.Point(68, 608)
        Me.ProgressBar_Job4.Name = "ProgressBar_Job4"
        Me.ProgressBar_Job4.Size = New System.Drawing.Size(560, 16)
        Me.ProgressBar_Job4.TabIndex = 68
        '
        'Label_Res4
        '
        Me.Label_Res4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Res4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Res4.Location = New System.Drawing.Point(329, 584)
        Me.Label_Res4.Name = "Label_Res4"
        Me.Label_Res4.Size = New System.Drawing.Size(298, 24)
        Me.Label_Res4.TabIndex = 67
        Me.Label_Res4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Job4
        '
        Me.Label_Job4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Job4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Job4.Location = New System.Drawing.Point(68, 584)
        Me.Label_Job4.Name = "Label_Job4"
        Me.Label_Job4.Size = New System.Drawing.Size(261, 24)
        Me.Label_Job4.TabIndex = 66
        Me.Label_Job4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ListBox_Job
        '
        Me.ListBox_Job.AllowDrop = True
        Me.ListBox_Job.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.ListBox_Job.IntegralHeight = False
        Me.ListBox_Job.ItemHeight = 30
        Me.ListBox_Job.Location = New System.Drawing.Point(64, 24)
        Me.ListBox_Job.Name = "ListBox_Job"
        Me.ListBox_Job.ScrollAlwaysVisible = True
        Me.ListBox_Job.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ListBox_Job.Size = New System.Drawing.Size(1282, 108)
        Me.ListBox_Job.TabIndex = 31
        Me.ListBox_Job.TabStop = False
        Me.ListBox_Job.UseTabStops = False
        '
        'Button_Apply
        '
        Me.Button_Apply.Image = CType(resources.GetObject("Button_Apply.Image"), System.Drawing.Image)
        Me.Button_Apply.Location = New System.Drawing.Point(64, 138)
        Me.Button_Apply.Name = "Button_Apply"
        Me.Button_Apply.Size = New System.Drawing.Size(56, 32)
        Me.Button_Apply.TabIndex = 1
        '
        'Button_SMP
        '
        Me.Button_SMP.Location = New System.Drawing.Point(344, 138)
        Me.Button_SMP.Name = "Button_SMP"
        Me.Button_SMP.Size = New System.Drawing.Size(56, 32)
        Me.Button_SMP.TabIndex = 4
        Me.Button_SMP.Text = "SMP"
        '
        'Button_DMP
        '
        Me.Button_DMP.Location = New System.Drawing.Point(400, 138)
        Me.Button_DMP.Name = "Button_DMP"
        Me.Button_DMP.Size = New System.Drawing.Size(56, 32)
        Me.Button_DMP.TabIndex = 5
        Me.Button_DMP.Text = "DMP"
        '
        'Button_SP
        '
        Me.Button_SP.Location = New System.Drawing.Point(456, 138)
        Me.Button_SP.Name = "Button_SP"
        Me.Button_SP.Size = New System.Drawing.Size(56, 32)
        Me.Button_SP.TabIndex = 6
        Me.Button_SP.Text = "SP"
        '
        'Button_DP
        '
        Me.Button_DP.Location = New System.Drawing.Point(512, 138)
        Me.Button_DP.Name = "Button_DP"
        Me.Button_DP.Size = New System.Drawing.Size(56, 32)
        Me.Button_DP.TabIndex = 7
        Me.Button_DP.Text = "DP"
        '
        'Button_Plus
        '
        Me.Button_Plus.Location = New System.Drawing.Point(568, 138)
        Me.Button_Plus.Name = "Button_Plus"
        Me.Button_Plus.Size = New System.Drawing.Size(56, 32)
        Me.Button_Plus.TabIndex = 8
        Me.Button_Plus.Text = "CPU+"
        '
        'Button_Minus
        '
        Me.Button_Minus.Location = New System.Drawing.Point(624, 138)
        Me.Button_Minus.Name = "Button_Minus"
        Me.Button_Minus.Size = New System.Drawing.Size(56, 32)
        Me.Button_Minus.TabIndex = 9
        Me.Button_Minus.Text = "CPU-"
        '
        'Button_LOG
        '
        Me.Button_LOG.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_LOG.Location = New System.Drawing.Point(683, 430)
        Me.Button_LOG.Name = "Button_LOG"
        Me.Button_LOG.Size = New System.Drawing.Size(48, 25)
        Me.Button_LOG.TabIndex = 15
        Me.Button_LOG.Text = "LOG"
        '
        'Label_Log
        '
        Me.Label_Log.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Log.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Log.Location = New System.Drawing.Point(120, 430)
        Me.Label_Log.Name = "Label_Log"
        Me.Label_Log.Size = New System.Drawing.Size(560, 24)
        Me.Label_Log.TabIndex = 26
        Me.Label_Log.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Status
        '
        Me.Label_Status.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Status.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Status.Location = New System.Drawing.Point(16, 430)
        Me.Label_Status.Name = "Label_Status"
        Me.Label_Status.Size = New System.Drawing.Size(104, 24)
        Me.Label_Status.TabIndex = 25
        Me.Label_Status.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StatusBar
        '
        Me.StatusBar.Location = New System.Drawing.Point(0, 800)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Size = New System.Drawing.Size(1362, 16)
        Me.StatusBar.SizingGrip = False
        Me.StatusBar.TabIndex = 28
        '
        'Button_Out1
        '
        Me.Button_Out1.Enabled = False
        Me.Button_Out1.Location = New System.Drawing.Point(631, 464)
        Me.Button_Out1.Name = "Button_Out1"
        Me.Button_Out1.Size = New System.Drawing.Size(48, 40)
        Me.Button_Out1.TabIndex = 54
        Me.Button_Out1.Text = "OUT"
        '
        'Button_Job1
        '
        Me.Button_Job1.Enabled = False
        Me.Button_Job1.Location = New System.Drawing.Point(16, 464)
        Me.Button_Job1.Name = "Button_Job1"
        Me.Button_Job1.Size = New System.Drawing.Size(48, 40)
        Me.Button_Job1.TabIndex = 50
        Me.Button_Job1.Text = "STOP"
        '
        'Button_Job2
        '
        Me.Button_Job2.Enabled = False
        Me.Button_Job2.Location = New System.Drawing.Point(16, 504)
        Me.Button_Job2.Name = "Button_Job2"
        Me.Button_Job2.Size = New System.Drawing.Size(48, 40)
        Me.Button_Job2.TabIndex = 55
        Me.Button_Job2.Text = "STOP"
        '
        'Button_Out2
        '
        Me.Button_Out2.Enabled = False
        Me.Button_Out2.Location = New System.Drawing.Point(631, 504)
        Me.Button_Out2.Name = "Button_Out2"
        Me.Button_Out2.Size = New System.Drawing.Size(48, 40)
        Me.Button_Out2.TabIndex = 59
        Me.Button_Out2.Text = "OUT"
        '
        'Button_Job3
        '
        Me.Button_Job3.Enabled = False
        Me.Button_Job3.Location = New System.Drawing.Point(16, 544)
        Me.Button_Job3.Name = "Button_Job3"
        Me.Button_Job3.Size = New System.Drawing.Size(48, 40)
        Me.Button_Job3.TabIndex = 60
        Me.Button_Job3.Text = "STOP"
        '
        'Button_Out3
        '
        Me.Button_Out3.Enabled = False
        Me.Button_Out3.Location = New System.Drawing.Point(631, 544)
        Me.Button_Out3.Name = "Button_Out3"
        Me.Button_Out3.Size = New System.Drawing.Size(48, 40)
        Me.Button_Out3.TabIndex = 64
        Me.Button_Out3.Text = "OUT"
        '
        'Button_Job4
        '
        Me.Button_Job4.Enabled = False
        Me.Button_Job4.Location = New System.Drawing.Point(16, 584)
        Me.Button_Job4.Name = "Button_Job4"
        Me.Button_Job4.Size = New System.Drawing.Size(48, 40)
        Me.Button_Job4.TabIndex = 65
        Me.Button_Job4.Text = "STOP"
        '
        'Button_Out4
        '
        Me.Button_Out4.Enabled = False
        Me.Button_Out4.Location = New System.Drawing.Point(631, 584)
        Me.Button_Out4.Name = "Button_Out4"
        Me.Button_Out4.Size = New System.Drawing.Size(48, 40)
        Me.Button_Out4.TabIndex = 69
        Me.Button_Out4.Text = "OUT"
        '
        'Button_Job16
        '
        Me.Button_Job16.Enabled = False
        Me.Button_Job16.Location = New System.Drawing.Point(683, 744)
        Me.Button_Job16.Name = "Button_Job16"
        Me.Button_Job16.Size = New System.Drawing.Size(48, 40)
        Me.Button_Job16.TabIndex = 125
        Me.Button_Job16.Text = "STOP"
        '
        'Button_Out16
        '
        Me.Button_Out16.Enabled = False
        Me.Button_Out16.Location = New System.Drawing.Point(1298, 744)
        Me.Button_Out16.Name = "Button_Out16"
        Me.Button_Out16.Size = New System.Drawing.Size(48, 40)
        Me.Button_Out16.TabIndex = 129
        Me.Button_Out16.Text = "OUT"
        '
        'ProgressBar_Job16
        '
        Me.ProgressBar_Job16.Location = New System.Drawing.Point(735, 768)
        Me.ProgressBar_Job16.Name = "ProgressBar_Job16"
        Me.ProgressBar_Job16.Size = New System.Drawing.Size(560, 16)
        Me.ProgressBar_Job16.TabIndex = 128
        '
        'Label_Res16
        '
        Me.Label_Res16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Res16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Res16.Location = New System.Drawing.Point(996, 744)
        Me.Label_Res16.Name = "Label_Res16"
        Me.Label_Res16.Size = New System.Drawing.Size(298, 24)
        Me.Label_Res16.TabIndex = 127
        Me.Label_Res16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Job16
        '
        Me.Label_Job16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Job16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Job16.Location = New System.Drawing.Point(735, 744)
        Me.Label_Job16.Name = "Label_Job16"
        Me.Label_Job16.Size = New System.Drawing.Size(261, 24)
        Me.Label_Job16.TabIndex = 126
        Me.Label_Job16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button_Job15
        '
        Me.Button_Job15.Enabled = False
        Me.Button_Job15.Location = New System.Drawing.Point(683, 704)
        Me.Button_Job15.Name = "Button_Job15"
        Me.Button_Job15.Size = New System.Drawing.Size(48, 40)
        Me.Button_Job15.TabIndex = 120
        Me.Button_Job15.Text = "STOP"
        '
        'Button_Out15
        '
        Me.Button_Out15.Enabled = False
        Me.Button_Out15.Location = New System.Drawing.Point(1298, 704)
        Me.Button_Out15.Name = "Button_Out15"
        Me.Button_Out15.Size = New System.Drawing.Size(48, 40)
        Me.Button_Out15.TabIndex = 124
        Me.Button_Out15.Text = "OUT"
        '
        'ProgressBar_Job15
        '
        Me.ProgressBar_Job15.Location = New System.Drawing.Point(735, 728)
        Me.ProgressBar_Job15.Name = "ProgressBar_Job15"
        Me.ProgressBar_Job15.Size = New System.Drawing.Size(560, 16)
        Me.ProgressBar_Job15.TabIndex = 123
        '
        'Label_Res15
        '
        Me.Label_Res15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Res15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Res15.Location = New System.Drawing.Point(996, 704)
        Me.Label_Res15.Name = "Label_Res15"
        Me.Label_Res15.Size = New System.Drawing.Size(298, 24)
        Me.Label_Res15.TabIndex = 122
        Me.Label_Res15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Job15
        '
        Me.Label_Job15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Job15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Job15.Location = New System.Drawing.Point(735, 704)
        Me.Label_Job15.Name = "Label_Job15"
        Me.Label_Job15.Size = New System.Drawing.Size(261, 24)
        Me.Label_Job15.TabIndex = 121
        Me.Label_Job15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button_Job14
        '
        Me.Button_Job14.Enabled = False
        Me.Button_Job14.Location = New System.Drawing.Point(683, 664)
        Me.Button_Job14.Name = "Button_Job14"
        Me.Button_Job14.Size = New System.Drawing.Size(48, 40)
        Me.Button_Job14.TabIndex = 115
        Me.Button_Job14.Text = "STOP"
        '
        'Button_Out14
        '
        Me.Button_Out14.Enabled = False
        Me.Button_Out14.Location = New System.Drawing.Point(1298, 664)
        Me.Button_Out14.Name = "Button_Out14"
        Me.Button_Out14.Size = New System.Drawing.Size(48, 40)
        Me.Button_Out14.TabIndex = 119
        Me.Button_Out14.Text = "OUT"
        '
        'ProgressBar_Job14
        '
        Me.ProgressBar_Job14.Location = New System.Drawing.Point(735, 688)
        Me.ProgressBar_Job14.Name = "ProgressBar_Job14"
        Me.ProgressBar_Job14.Size = New System.Drawing.Size(560, 16)
        Me.ProgressBar_Job14.TabIndex = 118
        '
        'Label_Res14
        '
        Me.Label_Res14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Res14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Res14.Location = New System.Drawing.Point(996, 664)
        Me.Label_Res14.Name = "Label_Res14"
        Me.Label_Res14.Size = New System.Drawing.Size(298, 24)
        Me.Label_Res14.TabIndex = 117
        Me.Label_Res14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Job14
        '
        Me.Label_Job14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Job14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Job14.Location = New System.Drawing.Point(735, 664)
        Me.Label_Job14.Name = "Label_Job14"
        Me.Label_Job14.Size = New System.Drawing.Size(261, 24)
        Me.Label_Job14.TabIndex = 116
        Me.Label_Job14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button_Job13
        '
        Me.Button_Job13.Enabled = False
        Me.Button_Job13.Location = New System.Drawing.Point(683, 624)
        Me.Button_Job13.Name = "Button_Job13"
        Me.Button_Job13.Size = New System.Drawing.Size(48, 40)
        Me.Button_Job13.TabIndex = 110
        Me.Button_Job13.Text = "STOP"
        '
        'Button_Out13
        '
        Me.Button_Out13.Enabled = False
        Me.Button_Out13.Location = New System.Drawing.Point(1298, 624)
        Me.Button_Out13.Name = "Button_Out13"
        Me.Button_Out13.Size = New System.Drawing.Size(48, 40)
        Me.Button_Out13.TabIndex = 114
        Me.Button_Out13.Text = "OUT"
        '
        'ProgressBar_Job13
        '
        Me.ProgressBar_Job13.Location = New System.Drawing.Point(735, 648)
        Me.ProgressBar_Job13.Name = "ProgressBar_Job13"
        Me.ProgressBar_Job13.Size = New System.Drawing.Size(560, 16)
        Me.ProgressBar_Job13.TabIndex = 113
        '
        'Label_Res13
        '
        Me.Label_Res13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Res13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Res13.Location = New System.Drawing.Point(996, 624)
        Me.Label_Res13.Name = "Label_Res13"
        Me.Label_Res13.Size = New System.Drawing.Size(298, 24)
        Me.Label_Res13.TabIndex = 112
        Me.Label_Res13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Job13
        '
        Me.Label_Job13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Job13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Job13.Location = New System.Drawing.Point(735, 624)
        Me.Label_Job13.Name = "Label_Job13"
        Me.Label_Job13.Size = New System.Drawing.Size(261, 24)
        Me.Label_Job13.TabIndex = 111
        Me.Label_Job13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button_Job12
        '
        Me.Button_Job12.Enabled = False
        Me.Button_Job12.Location = New System.Drawing.Point(683, 584)
        Me.Button_Job12.Name = "Button_Job12"
        Me.Button_Job12.Size = New System.Drawing.Size(48, 40)
        Me.Button_Job12.TabIndex = 105
        Me.Button_Job12.Text = "STOP"
        '
        'Button_Out12
        '
        Me.Button_Out12.Enabled = False
        Me.Button_Out12.Location = New System.Drawing.Point(1298, 584)
        Me.Button_Out12.Name = "Button_Out12"
        Me.Button_Out12.Size = New System.Drawing.Size(48, 40)
        Me.Button_Out12.TabIndex = 109
        Me.Button_Out12.Text = "OUT"
        '
        'ProgressBar_Job12
        '
        Me.ProgressBar_Job12.Location = New System.Drawing.Point(735, 608)
        Me.ProgressBar_Job12.Name = "ProgressBar_Job12"
        Me.ProgressBar_Job12.Size = New System.Drawing.Size(560, 16)
        Me.ProgressBar_Job12.TabIndex = 108
        '
        'Label_Res12
        '
        Me.Label_Res12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Res12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Res12.Location = New System.Drawing.Point(996, 584)
        Me.Label_Res12.Name = "Label_Res12"
        Me.Label_Res12.Size = New System.Drawing.Size(298, 24)
        Me.Label_Res12.TabIndex = 107
        Me.Label_Res12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Job12
        '
        Me.Label_Job12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Job12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Job12.Location = New System.Drawing.Point(735, 584)
        Me.Label_Job12.Name = "Label_Job12"
        Me.Label_Job12.Size = New System.Drawing.Size(261, 24)
        Me.Label_Job12.TabIndex = 106
        Me.Label_Job12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button_Job11
        '
        Me.Button_Job11.Enabled = False
        Me.Button_Job11.Location = New System.Drawing.Point(683, 544)
        Me.Button_Job11.Name = "Button_Job11"
        Me.Button_Job11.Size = New System.Drawing.Size(48, 40)
        Me.Button_Job11.TabIndex = 100
        Me.Button_Job11.Text = "STOP"
        '
        'Button_Out11
        '
        Me.Button_Out11.Enabled = False
        Me.Button_Out11.Location = New System.Drawing.Point(1298, 544)
        Me.Button_Out11.Name = "Button_Out11"
        Me.Button_Out11.Size = New System.Drawing.Size(48, 40)
        Me.Button_Out11.TabIndex = 104
        Me.Button_Out11.Text = "OUT"
        '
        'ProgressBar_Job11
        '
        Me.ProgressBar_Job11.Location = New System.Drawing.Point(735, 568)
        Me.ProgressBar_Job11.Name = "ProgressBar_Job11"
        Me.ProgressBar_Job11.Size = New System.Drawing.Size(560, 16)
        Me.ProgressBar_Job11.TabIndex = 103
        '
        'Label_Res11
        '
        Me.Label_Res11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Res11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Res11.Location = New System.Drawing.Point(996, 544)
        Me.Label_Res11.Name = "Label_Res11"
        Me.Label_Res11.Size = New System.Drawing.Size(298, 24)
        Me.Label_Res11.TabIndex = 102
        Me.Label_Res11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Job11
        '
        Me.Label_Job11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Job11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Job11.Location = New System.Drawing.Point(735, 544)
        Me.Label_Job11.Name = "Label_Job11"
        Me.Label_Job11.Size = New System.Drawing.Size(261, 24)
        Me.Label_Job11.TabIndex = 101
        Me.Label_Job11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button_Job10
        '
        Me.Button_Job10.Enabled = False
        Me.Button_Job10.Location = New System.Drawing.Point(683, 504)
        Me.Button_Job10.Name = "Button_Job10"
        Me.Button_Job10.Size = New System.Drawing.Size(48, 40)
        Me.Button_Job10.TabIndex = 95
        Me.Button_Job10.Text = "STOP"
        '
        'Button_Job9
        '
        Me.Button_Job9.Enabled = False
        Me.Button_Job9.Location = New System.Drawing.Point(683, 464)
        Me.Button_Job9.Name = "Button_Job9"
        Me.Button_Job9.Size = New System.Drawing.Size(48, 40)
        Me.Button_Job9.TabIndex = 90
        Me.Button_Job9.Text = "STOP"
        '
        'Button_Out10
        '
        Me.Button_Out10.Enabled = False
        Me.Button_Out10.Location = New System.Drawing.Point(1298, 504)
        Me.Button_Out10.Name = "Button_Out10"
        Me.Button_Out10.Size = New System.Drawing.Size(48, 40)
        Me.Button_Out10.TabIndex = 99
        Me.Button_Out10.Text = "OUT"
        '
        'ProgressBar_Job10
        '
        Me.ProgressBar_Job10.Location = New System.Drawing.Point(735, 528)
        Me.ProgressBar_Job10.Name = "ProgressBar_Job10"
        Me.ProgressBar_Job10.Size = New System.Drawing.Size(560, 16)
        Me.ProgressBar_Job10.TabIndex = 98
        '
        'Button_Out9
        '
        Me.Button_Out9.Enabled = False
        Me.Button_Out9.Location = New System.Drawing.Point(1298, 464)
        Me.Button_Out9.Name = "Button_Out9"
        Me.Button_Out9.Size = New System.Drawing.Size(48, 40)
        Me.Button_Out9.TabIndex = 94
        Me.Button_Out9.Text = "OUT"
        '
        'Label_Res10
        '
        Me.Label_Res10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Res10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Res10.Location = New System.Drawing.Point(996, 504)
        Me.Label_Res10.Name = "Label_Res10"
        Me.Label_Res10.Size = New System.Drawing.Size(298, 24)
        Me.Label_Res10.TabIndex = 97
        Me.Label_Res10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Job10
        '
        Me.Label_Job10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Job10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Job10.Location = New System.Drawing.Point(735, 504)
        Me.Label_Job10.Name = "Label_Job10"
        Me.Label_Job10.Size = New System.Drawing.Size(261, 24)
        Me.Label_Job10.TabIndex = 96
        Me.Label_Job10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button_Job8
        '
        Me.Button_Job8.Enabled = False
        Me.Button_Job8.Location = New System.Drawing.Point(16, 744)
        Me.Button_Job8.Name = "Button_Job8"
        Me.Button_Job8.Size = New System.Drawing.Size(48, 40)
        Me.Button_Job8.TabIndex = 85
        Me.Button_Job8.Text = "STOP"
        '
        'ProgressBar_Job9
        '
        Me.ProgressBar_Job9.Location = New System.Drawing.Point(735, 488)
        Me.ProgressBar_Job9.Name = "ProgressBar_Job9"
        Me.ProgressBar_Job9.Size = New System.Drawing.Size(560, 16)
        Me.ProgressBar_Job9.TabIndex = 93
        '
        'Button_Job7
        '
        Me.Button_Job7.Enabled = False
        Me.Button_Job7.Location = New System.Drawing.Point(16, 704)
        Me.Button_Job7.Name = "Button_Job7"
        Me.Button_Job7.Size = New System.Drawing.Size(48, 40)
        Me.Button_Job7.TabIndex = 80
        Me.Button_Job7.Text = "STOP"
        '
        'Label_Res9
        '
        Me.Label_Res9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Res9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Res9.Location = New System.Drawing.Point(996, 464)
        Me.Label_Res9.Name = "Label_Res9"
        Me.Label_Res9.Size = New System.Drawing.Size(298, 24)
        Me.Label_Res9.TabIndex = 92
        Me.Label_Res9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Job9
        '
        Me.Label_Job9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Job9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Job9.Location = New System.Drawing.Point(735, 464)
        Me.Label_Job9.Name = "Label_Job9"
        Me.Label_Job9.Size = New System.Drawing.Size(261, 24)
        Me.Label_Job9.TabIndex = 91
        Me.Label_Job9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button_Job6
        '
        Me.Button_Job6.Enabled = False
        Me.Button_Job6.Location = New System.Drawing.Point(16, 664)
        Me.Button_Job6.Name = "Button_Job6"
        Me.Button_Job6.Size = New System.Drawing.Size(48, 40)
        Me.Button_Job6.TabIndex = 75
        Me.Button_Job6.Text = "STOP"
        '
        'Button_Job5
        '
        Me.Button_Job5.Enabled = False
        Me.Button_Job5.Location = New System.Drawing.Point(16, 624)
        Me.Button_Job5.Name = "Button_Job5"
        Me.Button_Job5.Size = New System.Drawing.Size(48, 40)
        Me.Button_Job5.TabIndex = 70
        Me.Button_Job5.Text = "STOP"
        '
        'Button_Out8
        '
        Me.Button_Out8.Enabled = False
        Me.Button_Out8.Location = New System.Drawing.Point(631, 744)
        Me.Button_Out8.Name = "Button_Out8"
        Me.Button_Out8.Size = New System.Drawing.Size(48, 40)
        Me.Button_Out8.TabIndex = 89
        Me.Button_Out8.Text = "OUT"
        '
        'ProgressBar_Job8
        '
        Me.ProgressBar_Job8.Location = New System.Drawing.Point(68, 768)
        Me.ProgressBar_Job8.Name = "ProgressBar_Job8"
        Me.ProgressBar_Job8.Size = New System.Drawing.Size(560, 16)
        Me.ProgressBar_Job8.TabIndex = 88
        '
        'Label_Res8
        '
        Me.Label_Res8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Res8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Res8.Location = New System.Drawing.Point(329, 744)
        Me.Label_Res8.Name = "Label_Res8"
        Me.Label_Res8.Size = New System.Drawing.Size(298, 24)
        Me.Label_Res8.TabIndex = 87
        Me.Label_Res8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Job8
        '
        Me.Label_Job8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Job8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Job8.Location = New System.Drawing.Point(68, 744)
        Me.Label_Job8.Name = "Label_Job8"
        Me.Label_Job8.Size = New System.Drawing.Size(261, 24)
        Me.Label_Job8.TabIndex = 86
        Me.Label_Job8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button_Out7
        '
        Me.Button_Out7.Enabled = False
        Me.Button_Out7.Location = New System.Drawing.Point(631, 704)
        Me.Button_Out7.Name = "Button_Out7"
        Me.Button_Out7.Size = New System.Drawing.Size(48, 40)
        Me.Button_Out7.TabIndex = 84
        Me.Button_Out7.Text = "OUT"
        '
        'ProgressBar_Job7
        '
        Me.ProgressBar_Job7.Location = New System.Drawing.Point(68, 728)
        Me.ProgressBar_Job7.Name = "ProgressBar_Job7"
        Me.ProgressBar_Job7.Size = New System.Drawing.Size(560, 16)
        Me.ProgressBar_Job7.TabIndex = 83
        '
        'Label_Res7
        '
        Me.Label_Res7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Res7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Res7.Location = New System.Drawing.Point(329, 704)
        Me.Label_Res7.Name = "Label_Res7"
        Me.Label_Res7.Size = New System.Drawing.Size(298, 24)
        Me.Label_Res7.TabIndex = 82
        Me.Label_Res7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Job7
        '
        Me.Label_Job7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Job7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Job7.Location = New System.Drawing.Point(68, 704)
        Me.Label_Job7.Name = "Label_Job7"
        Me.Label_Job7.Size = New System.Drawing.Size(261, 24)
        Me.Label_Job7.TabIndex = 81
        Me.Label_Job7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button_Out6
        '
        Me.Button_Out6.Enabled = False
        Me.Button_Out6.Location = New System.Drawing.Point(631, 664)
        Me.Button_Out6.Name = "Button_Out6"
        Me.Button_Out6.Size = New System.Drawing.Size(48, 40)
        Me.Button_Out6.TabIndex = 79
        Me.Button_Out6.Text = "OUT"
        '
        'ProgressBar_Job6
        '
        Me.ProgressBar_Job6.Location = New System.Drawing.Point(68, 688)
        Me.ProgressBar_Job6.Name = "ProgressBar_Job6"
        Me.ProgressBar_Job6.Size = New System.Drawing.Size(560, 16)
        Me.ProgressBar_Job6.TabIndex = 78
        '
        'Label_Res6
        '
        Me.Label_Res6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Res6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Res6.Location = New System.Drawing.Point(329, 664)
        Me.Label_Res6.Name = "Label_Res6"
        Me.Label_Res6.Size = New System.Drawing.Size(298, 24)
        Me.Label_Res6.TabIndex = 77
        Me.Label_Res6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Job6
        '
        Me.Label_Job6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Job6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Job6.Location = New System.Drawing.Point(68, 664)
        Me.Label_Job6.Name = "Label_Job6"
        Me.Label_Job6.Size = New System.Drawing.Size(261, 24)
        Me.Label_Job6.TabIndex = 76
        Me.Label_Job6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ProgressBar_Job5
        '
        Me.ProgressBar_Job5.Location = New System.Drawing.Point(68, 648)
        Me.ProgressBar_Job5.Name = "ProgressBar_Job5"
        Me.ProgressBar_Job5.Size = New System.Drawing.Size(560, 16)
        Me.ProgressBar_Job5.TabIndex = 73
        '
        'Button_Out5
        '
        Me.Button_Out5.Enabled = False
        Me.Button_Out5.Location = New System.Drawing.Point(631, 624)
        Me.Button_Out5.Name = "Button_Out5"
        Me.Button_Out5.Size = New System.Drawing.Size(48, 40)
        Me.Button_Out5.TabIndex = 74
        Me.Button_Out5.Text = "OUT"
        '
        'Label_Res5
        '
        Me.Label_Res5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Res5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Res5.Location = New System.Drawing.Point(329, 624)
        Me.Label_Res5.Name = "Label_Res5"
        Me.Label_Res5.Size = New System.Drawing.Size(298, 24)
        Me.Label_Res5.TabIndex = 72
        Me.Label_Res5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Job5
        '
        Me.Label_Job5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Job5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Job5.Location = New System.Drawing.Point(68, 624)
        Me.Label_Job5.Name = "Label_Job5"
        Me.Label_Job5.Size = New System.Drawing.Size(261, 24)
        Me.Label_Job5.TabIndex = 71
        Me.Label_Job5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button_Skript
        '
        Me.Button_Skript.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Skript.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Skript.Location = New System.Drawing.Point(754, 368)
        Me.Button_Skript.Name = "Button_Skript"
        Me.Button_Skript.Size = New System.Drawing.Size(120, 32)
        Me.Button_Skript.TabIndex = 16
        Me.Button_Skript.Text = "Create Script"
        Me.Button_Skript.UseVisualStyleBackColor = False
        '
        'RadioButton_Windows
        '
        Me.RadioButton_Windows.Checked = True
        Me.RadioButton_Windows.Location = New System.Drawing.Point(8, 1)
        Me.RadioButton_Windows.Name = "RadioButton_Windows"
        Me.RadioButton_Windows.Size = New System.Drawing.Size(80, 16)
        Me.RadioButton_Windows.TabIndex = 17
        Me.RadioButton_Windows.TabStop = True
        Me.RadioButton_Windows.Text = "Windows"
        '
        'RadioButton_Linux
        '
        Me.RadioButton_Linux.Location = New System.Drawing.Point(8, 17)
        Me.RadioButton_Linux.Name = "RadioButton_Linux"
        Me.RadioButton_Linux.Size = New System.Drawing.Size(80, 16)
        Me.RadioButton_Linux.TabIndex = 18
        Me.RadioButton_Linux.Text = "Linux"
        '
        'GroupBox_Status
        '
        Me.GroupBox_Status.Controls.Add(Me.Label_used_CPUs)
        Me.GroupBox_Status.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_Status.Location = New System.Drawing.Point(8, 414)
        Me.GroupBox_Status.Name = "GroupBox_Status"
        Me.GroupBox_Status.Size = New System.Drawing.Size(1344, 380)
        Me.GroupBox_Status.TabIndex = 27
        Me.GroupBox_Status.TabStop = False
        Me.GroupBox_Status.Text = "Status"
        '
        'Label_used_CPUs
        '
        Me.Label_used_CPUs.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_used_CPUs.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_used_CPUs.Location = New System.Drawing.Point(729, 16)
        Me.Label_used_CPUs.Name = "Label_used_CPUs"
        Me.Label_used_CPUs.Size = New System.Drawing.Size(259, 24)
        Me.Label_used_CPUs.TabIndex = 132
        Me.Label_used_CPUs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.RadioButton_Linux)
        Me.Panel1.Controls.Add(Me.RadioButton_Windows)
        Me.Panel1.Location = New System.Drawing.Point(876, 368)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(96, 32)
        Me.Panel1.TabIndex = 29
        '
        'lblPrefile
        '
        Me.lblPrefile.Location = New System.Drawing.Point(168, 7)
        Me.lblPrefile.Name = "lblPrefile"
        Me.lblPrefile.Size = New System.Drawing.Size(104, 15)
        Me.lblPrefile.TabIndex = 30
        Me.lblPrefile.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label_Solver
        '
        Me.Label_Solver.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Solver.Location = New System.Drawing.Point(876, 7)
        Me.Label_Solver.Name = "Label_Solver"
        Me.Label_Solver.Size = New System.Drawing.Size(76, 17)
        Me.Label_Solver.TabIndex = 24
        Me.Label_Solver.Text = "Solver"
        '
        'Button_opt_args
        '
        Me.Button_opt_args.Location = New System.Drawing.Point(700, 140)
        Me.Button_opt_args.Name = "Button_opt_args"
        Me.Button_opt_args.Size = New System.Drawing.Size(80, 29)
        Me.Button_opt_args.TabIndex = 130
        Me.Button_opt_args.Text = "Opt. args"
        Me.Button_opt_args.UseVisualStyleBackColor = True
        '
        'Label_opt_arg
        '
        Me.Label_opt_arg.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_opt_arg.Location = New System.Drawing.Point(979, 6)
        Me.Label_opt_arg.Name = "Label_opt_arg"
        Me.Label_opt_arg.Size = New System.Drawing.Size(128, 17)
        Me.Label_opt_arg.TabIndex = 131
        Me.Label_opt_arg.Text = "Optional arguments"
        '
        'Button_RemPre
        '
        Me.Button_RemPre.BackColor = System.Drawing.SystemColors.Control
        Me.Button_RemPre.Font = New System.Drawing.Font("Arial", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_RemPre.Location = New System.Drawing.Point(16, 70)
        Me.Button_RemPre.Name = "Button_RemPre"
        Me.Button_RemPre.Size = New System.Drawing.Size(40, 40)
        Me.Button_RemPre.TabIndex = 132
        Me.Button_RemPre.Text = "-"
        Me.Button_RemPre.UseMnemonic = False
        Me.Button_RemPre.UseVisualStyleBackColor = False
        '
        'Form_GUI
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1362, 816)
        Me.Controls.Add(Me.Button_RemPre)
        Me.Controls.Add(Me.Label_opt_arg)
        Me.Controls.Add(Me.Button_opt_args)
        Me.Controls.Add(Me.Label_Solver)
        Me.Controls.Add(Me.lblPrefile)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button_Skript)
        Me.Controls.Add(Me.Button_Out8)
        Me.Controls.Add(Me.Button_Out7)
        Me.Controls.Add(Me.Button_Out6)
        Me.Controls.Add(Me.Button_Out5)
        Me.Controls.Add(Me.Button_Out4)
        Me.Controls.Add(Me.Button_Out3)
        Me.Controls.Add(Me.Button_Out2)
        Me.Controls.Add(Me.Button_Job1)
        Me.Controls.Add(Me.Button_Out1)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.Button_Minus)
        Me.Controls.Add(Me.Button_Plus)
        Me.Controls.Add(Me.Button_DP)
        Me.Controls.Add(Me.Button_SP)
        Me.Controls.Add(Me.Button_DMP)
        Me.Controls.Add(Me.Button_SMP)
        Me.Controls.Add(Me.Button_Apply)
        Me.Controls.Add(Me.ListBox_Job)
        Me.Controls.Add(Me.ProgressBar_Job8)
        Me.Controls.Add(Me.Label_Res8)
        Me.Controls.Add(Me.Label_Job8)
        Me.Controls.Add(Me.ProgressBar_Job7)
        Me.Controls.Add(Me.Label_Res7)
        Me.Controls.Add(Me.Label_Job7)
        Me.Controls.Add(Me.ProgressBar_Job6)
        Me.Controls.Add(Me.Label_Res6)
        Me.Controls.Add(Me.Label_Job6)
        Me.Controls.Add(Me.ProgressBar_Job5)
        Me.Controls.Add(Me.Label_Res5)
        Me.Controls.Add(Me.Label_Job5)
        Me.Controls.Add(Me.ProgressBar_Job4)
        Me.Controls.Add(Me.Label_Res4)
        Me.Controls.Add(Me.Label_Job4)
        Me.Controls.Add(Me.ProgressBar_Job3)
        Me.Controls.Add(Me.Label_Res3)
        Me.Controls.Add(Me.Label_Job3)
        Me.Controls.Add(Me.ProgressBar_Job2)
        Me.Controls.Add(Me.Label_Res2)
        Me.Controls.Add(Me.Label_Job2)
        Me.Controls.Add(Me.ProgressBar_Job1)
        Me.Controls.Add(Me.Label_Res1)
        Me.Controls.Add(Me.Label_Job1)
        Me.Controls.Add(Me.Button_Job16)
        Me.Controls.Add(Me.Button_Out16)
        Me.Controls.Add(Me.ProgressBar_Job16)
        Me.Controls.Add(Me.Label_Res16)
        Me.Controls.Add(Me.Label_Job16)
        Me.Controls.Add(Me.Button_Job15)
        Me.Controls.Add(Me.Button_Out15)
        Me.Controls.Add(Me.ProgressBar_Job15)
        Me.Controls.Add(Me.Label_Res15)
        Me.Controls.Add(Me.Label_Job15)
        Me.Controls.Add(Me.Button_Job14)
        Me.Controls.Add(Me.Button_Out14)
        Me.Controls.Add(Me.ProgressBar_Job14)
        Me.Controls.Add(Me.Label_Res14)
        Me.Controls.Add(Me.Label_Job14)
        Me.Controls.Add(Me.Button_Job13)
        Me.Controls.Add(Me.Button_Out13)
        Me.Controls.Add(Me.ProgressBar_Job13)
        Me.Controls.Add(Me.Label_Res13)
        Me.Controls.Add(Me.Label_Job13)
        Me.Controls.Add(Me.Button_Job12)
        Me.Controls.Add(Me.Button_Out12)
        Me.Controls.Add(Me.ProgressBar_Job12)
        Me.Controls.Add(Me.Label_Res12)
        Me.Controls.Add(Me.Label_Job12)
        Me.Controls.Add(Me.Button_Job11)
        Me.Controls.Add(Me.Button_Out11)
        Me.Controls.Add(Me.ProgressBar_Job11)
        Me.Controls.Add(Me.Label_Res11)
        Me.Controls.Add(Me.Label_Job11)
        Me.Controls.Add(Me.Button_Job10)
        Me.Controls.Add(Me.Button_Job9)
        Me.Controls.Add(Me.Button_Out10)
        Me.Controls.Add(Me.Label_Status)
        Me.Controls.Add(Me.ProgressBar_Job10)
        Me.Controls.Add(Me.Button_Out9)
        Me.Controls.Add(Me.Label_Res10)
        Me.Controls.Add(Me.Label_Job10)
        Me.Controls.Add(Me.Label_Log)
        Me.Controls.Add(Me.Button_Job8)
        Me.Controls.Add(Me.ProgressBar_Job9)
        Me.Controls.Add(Me.Button_LOG)
        Me.Controls.Add(Me.Button_Job7)
        Me.Controls.Add(Me.Label_Res9)
        Me.Controls.Add(Me.Label_Job9)
        Me.Controls.Add(Me.Button_Job6)
        Me.Controls.Add(Me.Button_Job2)
        Me.Controls.Add(Me.Button_Job3)
        Me.Controls.Add(Me.Button_Job5)
        Me.Controls.Add(Me.Button_Job4)
        Me.Controls.Add(Me.Label_CPUs)
        Me.Controls.Add(Me.Label_SPDP)
        Me.Controls.Add(Me.Label_Type)
        Me.Controls.Add(Me.Label_Stage)
        Me.Controls.Add(Me.Label_Job)
        Me.Controls.Add(Me.Button_Queuestop)
        Me.Controls.Add(Me.Button_Queuestart)
        Me.Controls.Add(Me.Button_Delete)
        Me.Controls.Add(Me.Button_Down)
        Me.Controls.Add(Me.Button_Up)
        Me.Controls.Add(Me.ListBox_Joblist)
        Me.Controls.Add(Me.Button_Pickpre)
        Me.Controls.Add(Me.RadioButton_oben)
        Me.Controls.Add(Me.RadioButton_unten)
        Me.Controls.Add(Me.GroupBox_Status)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.Name = "Form_GUI"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LORRITOR Queuing-System 2.6"
        Me.GroupBox_Status.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
