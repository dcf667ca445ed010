<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFenroRo
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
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

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFenroRo))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsCurTm = New System.Windows.Forms.ToolStripStatusLabel()
        Me.NotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.보이기ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.종료ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lbStop = New System.Windows.Forms.Label()
        Me.lbStart = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.btnOpen7Z = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTerms = New System.Windows.Forms.TextBox()
        Me.lbBackupTitle = New System.Windows.Forms.Label()
        Me.lbCurTm = New System.Windows.Forms.Label()
        Me.chkStartup = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkZip = New System.Windows.Forms.CheckBox()
        Me.txt7Z = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.tpSetTime3 = New System.Windows.Forms.MaskedTextBox()
        Me.lbCom3 = New System.Windows.Forms.Label()
        Me.chk7 = New System.Windows.Forms.CheckBox()
        Me.chk6 = New System.Windows.Forms.CheckBox()
        Me.chk5 = New System.Windows.Forms.CheckBox()
        Me.chk4 = New System.Windows.Forms.CheckBox()
        Me.chk3 = New System.Windows.Forms.CheckBox()
        Me.chk2 = New System.Windows.Forms.CheckBox()
        Me.chk1 = New System.Windows.Forms.CheckBox()
        Me.tpSetTime2 = New System.Windows.Forms.MaskedTextBox()
        Me.lbCom2 = New System.Windows.Forms.Label()
        Me.tpSetTime1 = New System.Windows.Forms.MaskedTextBox()
        Me.txtInterval = New System.Windows.Forms.TextBox()
        Me.lbCom1 = New System.Windows.Forms.Label()
        Me.radio3 = New System.Windows.Forms.RadioButton()
        Me.radio2 = New System.Windows.Forms.RadioButton()
        Me.radio1 = New System.Windows.Forms.RadioButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbSize = New System.Windows.Forms.Label()
        Me.btnExceptSrc = New System.Windows.Forms.Button()
        Me.ListSrc = New System.Windows.Forms.ListView()
        Me.btnFindTarget = New System.Windows.Forms.Button()
        Me.txtTarget = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnFindSrc = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbBakcupStatus = New System.Windows.Forms.Label()
        Me.PictureBox = New System.Windows.Forms.PictureBox()
        Me.btnBackupStop = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnBackupPlan = New System.Windows.Forms.Button()
        Me.btnBackupNow = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.FolderBrowserDlgSrc = New System.Windows.Forms.FolderBrowserDialog()
        Me.FolderBrowserDlgTarget = New System.Windows.Forms.FolderBrowserDialog()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnLog = New System.Windows.Forms.Button()
        Me.lbVersion = New System.Windows.Forms.Label()
        Me.btnVersion = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnOpenFolder = New System.Windows.Forms.Button()
        Me.OpenFileDlg = New System.Windows.Forms.OpenFileDialog()
        Me.StatusStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.tsCurTm})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 498)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(670, 22)
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(62, 17)
        Me.ToolStripStatusLabel1.Text = "ZENMEREX"
        '
        'tsCurTm
        '
        Me.tsCurTm.Name = "tsCurTm"
        Me.tsCurTm.Size = New System.Drawing.Size(0, 17)
        '
        'NotifyIcon
        '
        Me.NotifyIcon.ContextMenuStrip = Me.ContextMenuStrip1
        Me.NotifyIcon.Icon = CType(resources.GetObject("NotifyIcon.Icon"), System.Drawing.Icon)
        Me.NotifyIcon.Text = "Backup-Zenmerex"
        Me.NotifyIcon.Visible = True
        '
        'ContextMenuStrip
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.보이기ToolStripMenuItem, Me.종료ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(111, 48)
        '
        '보이기ToolStripMenuItem
        '
        Me.보이기ToolStripMenuItem.Name = "보이기ToolStripMenuItem"
        Me.보이기ToolStripMenuItem.Size = New System.Drawing.Size(110, 22)
        Me.보이기ToolStripMenuItem.Text = "보이기"
        '
        '종료ToolStripMenuItem
        '
        Me.종료ToolStripMenuItem.Name = "종료ToolStripMenuItem"
        Me.종료ToolStripMenuItem.Size = New System.Drawing.Size(110, 22)
        Me.종료ToolStripMenuItem.Text = "종료"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lbStop)
        Me.GroupBox1.Controls.Add(Me.lbStart)
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.lbBakcupStatus)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(565, 486)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "환경설정"
        '
        'lbStop
        '
        Me.lbStop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbStop.Font = New System.Drawing.Font("Gulim", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbStop.ForeColor = System.Drawing.Color.Red
        Me.lbStop.Location = New System.Drawing.Point(36, 452)
        Me.lbStop.Name = "lbStop"
        Me.lbStop.Size = New System.Drawing.Size(20, 20)
        Me.lbStop.TabIndex = 30
        Me.lbStop.Text = "●"
        Me.lbStop.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbStart
        '
        Me.lbStart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbStart.Enabled = False
        Me.lbStart.Font = New System.Drawing.Font("Gulim", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbStart.ForeColor = System.Drawing.Color.ForestGreen
        Me.lbStart.Location = New System.Drawing.Point(13, 452)
        Me.lbStart.Name = "lbStart"
        Me.lbStart.Size = New System.Drawing.Size(20, 20)
        Me.lbStart.TabIndex = 29
        Me.lbStart.Text = "▶"
        Me.lbStart.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.btnOpen7Z)
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Controls.Add(Me.txtTerms)
        Me.GroupBox5.Controls.Add(Me.lbBackupTitle)
        Me.GroupBox5.Controls.Add(Me.lbCurTm)
        Me.GroupBox5.Controls.Add(Me.chkStartup)
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Controls.Add(Me.chkZip)
        Me.GroupBox5.Controls.Add(Me.txt7Z)
        Me.GroupBox5.Location = New System.Drawing.Point(12, 367)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(536, 73)
        Me.GroupBox5.TabIndex = 28
        Me.GroupBox5.TabStop = False
        '
        'btnOpen7Z
        '
        Me.btnOpen7Z.Location = New System.Drawing.Point(351, 17)
        Me.btnOpen7Z.Name = "btnOpen7Z"
        Me.btnOpen7Z.Size = New System.Drawing.Size(26, 20)
        Me.btnOpen7Z.TabIndex = 22
        Me.btnOpen7Z.Text = "..."
        Me.btnOpen7Z.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Gulim", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label4.Location = New System.Drawing.Point(22, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 12)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "백업본 보관"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTerms
        '
        Me.txtTerms.Location = New System.Drawing.Point(101, 17)
        Me.txtTerms.MaxLength = 3
        Me.txtTerms.Name = "txtTerms"
        Me.txtTerms.Size = New System.Drawing.Size(37, 21)
        Me.txtTerms.TabIndex = 9
        Me.txtTerms.Text = "7"
        Me.txtTerms.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbBackupTitle
        '
        Me.lbBackupTitle.Font = New System.Drawing.Font("Gulim", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbBackupTitle.Location = New System.Drawing.Point(22, 44)
        Me.lbBackupTitle.Name = "lbBackupTitle"
        Me.lbBackupTitle.Size = New System.Drawing.Size(60, 14)
        Me.lbBackupTitle.TabIndex = 16
        Me.lbBackupTitle.Text = "현재시간"
        Me.lbBackupTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbCurTm
        '
        Me.lbCurTm.Location = New System.Drawing.Point(82, 44)
        Me.lbCurTm.Name = "lbCurTm"
        Me.lbCurTm.Size = New System.Drawing.Size(167, 14)
        Me.lbCurTm.TabIndex = 17
        Me.lbCurTm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkStartup
        '
        Me.chkStartup.AutoSize = True
        Me.chkStartup.Location = New System.Drawing.Point(267, 44)
        Me.chkStartup.Name = "chkStartup"
        Me.chkStartup.Size = New System.Drawing.Size(171, 16)
        Me.chkStartup.TabIndex = 23
        Me.chkStartup.Text = "Windows 시작시 자동 실행"
        Me.chkStartup.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(139, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 14)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "일"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkZip
        '
        Me.chkZip.AutoSize = True
        Me.chkZip.Location = New System.Drawing.Point(267, 20)
        Me.chkZip.Name = "chkZip"
        Me.chkZip.Size = New System.Drawing.Size(89, 16)
        Me.chkZip.TabIndex = 19
        Me.chkZip.Text = "7z으로 압축"
        Me.chkZip.UseVisualStyleBackColor = True
        '
        'txt7Z
        '
        Me.txt7Z.Location = New System.Drawing.Point(383, 17)
        Me.txt7Z.MaxLength = 200
        Me.txt7Z.Name = "txt7Z"
        Me.txt7Z.Size = New System.Drawing.Size(192, 21)
        Me.txt7Z.TabIndex = 20
        Me.txt7Z.Text = "C:\Program Files\7-Zip\7z.exe"
        Me.txt7Z.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.tpSetTime3)
        Me.GroupBox4.Controls.Add(Me.lbCom3)
        Me.GroupBox4.Controls.Add(Me.chk7)
        Me.GroupBox4.Controls.Add(Me.chk6)
        Me.GroupBox4.Controls.Add(Me.chk5)
        Me.GroupBox4.Controls.Add(Me.chk4)
        Me.GroupBox4.Controls.Add(Me.chk3)
        Me.GroupBox4.Controls.Add(Me.chk2)
        Me.GroupBox4.Controls.Add(Me.chk1)
        Me.GroupBox4.Controls.Add(Me.tpSetTime2)
        Me.GroupBox4.Controls.Add(Me.lbCom2)
        Me.GroupBox4.Controls.Add(Me.tpSetTime1)
        Me.GroupBox4.Controls.Add(Me.txtInterval)
        Me.GroupBox4.Controls.Add(Me.lbCom1)
        Me.GroupBox4.Controls.Add(Me.radio3)
        Me.GroupBox4.Controls.Add(Me.radio2)
        Me.GroupBox4.Controls.Add(Me.radio1)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Location = New System.Drawing.Point(13, 189)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(536, 174)
        Me.GroupBox4.TabIndex = 27
        Me.GroupBox4.TabStop = False
        '
        'tpSetTime3
        '
        Me.tpSetTime3.Enabled = False
        Me.tpSetTime3.Location = New System.Drawing.Point(373, 137)
        Me.tpSetTime3.Mask = "90:00"
        Me.tpSetTime3.Name = "tpSetTime3"
        Me.tpSetTime3.Size = New System.Drawing.Size(35, 21)
        Me.tpSetTime3.TabIndex = 23
        Me.tpSetTime3.Text = "1700"
        Me.tpSetTime3.ValidatingType = GetType(Date)
        '
        'lbCom3
        '
        Me.lbCom3.AutoSize = True
        Me.lbCom3.Enabled = False
        Me.lbCom3.Location = New System.Drawing.Point(342, 141)
        Me.lbCom3.Name = "lbCom3"
        Me.lbCom3.Size = New System.Drawing.Size(153, 12)
        Me.lbCom3.TabIndex = 22
        Me.lbCom3.Text = "요일          에 백업 합니다."
        Me.lbCom3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chk7
        '
        Me.chk7.AutoSize = True
        Me.chk7.Enabled = False
        Me.chk7.Location = New System.Drawing.Point(306, 140)
        Me.chk7.Name = "chk7"
        Me.chk7.Size = New System.Drawing.Size(36, 16)
        Me.chk7.TabIndex = 21
        Me.chk7.Text = "토"
        Me.chk7.UseVisualStyleBackColor = True
        '
        'chk6
        '
        Me.chk6.AutoSize = True
        Me.chk6.Enabled = False
        Me.chk6.Location = New System.Drawing.Point(266, 140)
        Me.chk6.Name = "chk6"
        Me.chk6.Size = New System.Drawing.Size(36, 16)
        Me.chk6.TabIndex = 20
        Me.chk6.Text = "금"
        Me.chk6.UseVisualStyleBackColor = True
        '
        'chk5
        '
        Me.chk5.AutoSize = True
        Me.chk5.Enabled = False
        Me.chk5.Location = New System.Drawing.Point(226, 140)
        Me.chk5.Name = "chk5"
        Me.chk5.Size = New System.Drawing.Size(36, 16)
        Me.chk5.TabIndex = 19
        Me.chk5.Text = "목"
        Me.chk5.UseVisualStyleBackColor = True
        '
        'chk4
        '
        Me.chk4.AutoSize = True
        Me.chk4.Enabled = False
        Me.chk4.Location = New System.Drawing.Point(186, 140)
        Me.chk4.Name = "chk4"
        Me.chk4.Size = New System.Drawing.Size(36, 16)
        Me.chk4.TabIndex = 18
        Me.chk4.Text = "수"
        Me.chk4.UseVisualStyleBackColor = True
        '
        'chk3
        '
        Me.chk3.AutoSize = True
        Me.chk3.Enabled = False
        Me.chk3.Location = New System.Drawing.Point(146, 140)
        Me.chk3.Name = "chk3"
        Me.chk3.Size = New System.Drawing.Size(36, 16)
        Me.chk3.TabIndex = 17
        Me.chk3.Text = "화"
        Me.chk3.UseVisualStyleBackColor = True
        '
        'chk2
        '
        Me.chk2.AutoSize = True
        Me.chk2.Enabled = False
        Me.chk2.Location = New System.Drawing.Point(106, 140)
        Me.chk2.Name = "chk2"
        Me.chk2.Size = New System.Drawing.Size(36, 16)
        Me.chk2.TabIndex = 16
        Me.chk2.Text = "월"
        Me.chk2.UseVisualStyleBackColor = True
        '
        'chk1
        '
        Me.chk1.AutoSize = True
        Me.chk1.Enabled = False
        Me.chk1.Location = New System.Drawing.Point(66, 140)
        Me.chk1.Name = "chk1"
        Me.chk1.Size = New System.Drawing.Size(36, 16)
        Me.chk1.TabIndex = 15
        Me.chk1.Text = "일"
        Me.chk1.UseVisualStyleBackColor = True
        '
        'tpSetTime2
        '
        Me.tpSetTime2.Enabled = False
        Me.tpSetTime2.Location = New System.Drawing.Point(104, 88)
        Me.tpSetTime2.Mask = "90:00"
        Me.tpSetTime2.Name = "tpSetTime2"
        Me.tpSetTime2.Size = New System.Drawing.Size(35, 21)
        Me.tpSetTime2.TabIndex = 14
        Me.tpSetTime2.Text = "1700"
        Me.tpSetTime2.ValidatingType = GetType(Date)
        '
        'lbCom2
        '
        Me.lbCom2.AutoSize = True
        Me.lbCom2.Enabled = False
        Me.lbCom2.Location = New System.Drawing.Point(61, 92)
        Me.lbCom2.Name = "lbCom2"
        Me.lbCom2.Size = New System.Drawing.Size(167, 12)
        Me.lbCom2.TabIndex = 12
        Me.lbCom2.Text = "- 매일           에 백업 합니다."
        Me.lbCom2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tpSetTime1
        '
        Me.tpSetTime1.Enabled = False
        Me.tpSetTime1.Location = New System.Drawing.Point(176, 41)
        Me.tpSetTime1.Mask = "90:00"
        Me.tpSetTime1.Name = "tpSetTime1"
        Me.tpSetTime1.Size = New System.Drawing.Size(35, 21)
        Me.tpSetTime1.TabIndex = 11
        Me.tpSetTime1.Text = "1700"
        Me.tpSetTime1.ValidatingType = GetType(Date)
        '
        'txtInterval
        '
        Me.txtInterval.Enabled = False
        Me.txtInterval.Location = New System.Drawing.Point(74, 41)
        Me.txtInterval.MaxLength = 3
        Me.txtInterval.Name = "txtInterval"
        Me.txtInterval.Size = New System.Drawing.Size(28, 21)
        Me.txtInterval.TabIndex = 10
        Me.txtInterval.Text = "30"
        Me.txtInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbCom1
        '
        Me.lbCom1.AutoSize = True
        Me.lbCom1.Enabled = False
        Me.lbCom1.Location = New System.Drawing.Point(61, 45)
        Me.lbCom1.Name = "lbCom1"
        Me.lbCom1.Size = New System.Drawing.Size(251, 12)
        Me.lbCom1.TabIndex = 7
        Me.lbCom1.Text = "-         분 간격으로           까지 백업 합니다."
        Me.lbCom1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'radio3
        '
        Me.radio3.AutoSize = True
        Me.radio3.Font = New System.Drawing.Font("Gulim", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.radio3.Location = New System.Drawing.Point(23, 118)
        Me.radio3.Name = "radio3"
        Me.radio3.Size = New System.Drawing.Size(75, 16)
        Me.radio3.TabIndex = 2
        Me.radio3.TabStop = True
        Me.radio3.Text = "주간백업"
        Me.radio3.UseVisualStyleBackColor = True
        '
        'radio2
        '
        Me.radio2.AutoSize = True
        Me.radio2.Font = New System.Drawing.Font("Gulim", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.radio2.Location = New System.Drawing.Point(23, 69)
        Me.radio2.Name = "radio2"
        Me.radio2.Size = New System.Drawing.Size(75, 16)
        Me.radio2.TabIndex = 1
        Me.radio2.TabStop = True
        Me.radio2.Text = "일간백업"
        Me.radio2.UseVisualStyleBackColor = True
        '
        'radio1
        '
        Me.radio1.AutoSize = True
        Me.radio1.Font = New System.Drawing.Font("Gulim", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.radio1.Location = New System.Drawing.Point(23, 21)
        Me.radio1.Name = "radio1"
        Me.radio1.Size = New System.Drawing.Size(75, 16)
        Me.radio1.TabIndex = 0
        Me.radio1.TabStop = True
        Me.radio1.Text = "지속백업"
        Me.radio1.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(92, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(293, 12)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = " : 정해진 시간(분)마다 백업(대용량 백업은 권장안함)"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(92, 71)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(149, 12)
        Me.Label9.TabIndex = 25
        Me.Label9.Text = " : 매일 정해진 시간에 백업"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(92, 121)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(121, 12)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = " : 정해진 요일에 백업"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.lbSize)
        Me.GroupBox3.Controls.Add(Me.btnExceptSrc)
        Me.GroupBox3.Controls.Add(Me.ListSrc)
        Me.GroupBox3.Controls.Add(Me.btnFindTarget)
        Me.GroupBox3.Controls.Add(Me.txtTarget)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.btnFindSrc)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Location = New System.Drawing.Point(13, 11)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(537, 174)
        Me.GroupBox3.TabIndex = 26
        Me.GroupBox3.TabStop = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Gulim", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 101)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 14)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "전체크기"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbSize
        '
        Me.lbSize.Font = New System.Drawing.Font("Gulim", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbSize.Location = New System.Drawing.Point(4, 120)
        Me.lbSize.Name = "lbSize"
        Me.lbSize.Size = New System.Drawing.Size(60, 14)
        Me.lbSize.TabIndex = 26
        Me.lbSize.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnExceptSrc
        '
        Me.btnExceptSrc.Location = New System.Drawing.Point(475, 43)
        Me.btnExceptSrc.Name = "btnExceptSrc"
        Me.btnExceptSrc.Size = New System.Drawing.Size(53, 19)
        Me.btnExceptSrc.TabIndex = 25
        Me.btnExceptSrc.Text = "제외"
        Me.btnExceptSrc.UseVisualStyleBackColor = True
        '
        'ListSrc
        '
        Me.ListSrc.Location = New System.Drawing.Point(70, 18)
        Me.ListSrc.Name = "ListSrc"
        Me.ListSrc.ShowItemToolTips = True
        Me.ListSrc.Size = New System.Drawing.Size(399, 116)
        Me.ListSrc.TabIndex = 24
        Me.ListSrc.UseCompatibleStateImageBehavior = False
        '
        'btnFindTarget
        '
        Me.btnFindTarget.Location = New System.Drawing.Point(475, 140)
        Me.btnFindTarget.Name = "btnFindTarget"
        Me.btnFindTarget.Size = New System.Drawing.Size(53, 19)
        Me.btnFindTarget.TabIndex = 5
        Me.btnFindTarget.Text = "찾기"
        Me.btnFindTarget.UseVisualStyleBackColor = True
        '
        'txtTarget
        '
        Me.txtTarget.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTarget.Location = New System.Drawing.Point(70, 140)
        Me.txtTarget.MaxLength = 200
        Me.txtTarget.Name = "txtTarget"
        Me.txtTarget.Size = New System.Drawing.Size(399, 21)
        Me.txtTarget.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Gulim", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 145)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 14)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "백업폴더"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnFindSrc
        '
        Me.btnFindSrc.Location = New System.Drawing.Point(475, 18)
        Me.btnFindSrc.Name = "btnFindSrc"
        Me.btnFindSrc.Size = New System.Drawing.Size(53, 19)
        Me.btnFindSrc.TabIndex = 2
        Me.btnFindSrc.Text = "찾기"
        Me.btnFindSrc.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Gulim", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "원본폴더"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbBakcupStatus
        '
        Me.lbBakcupStatus.BackColor = System.Drawing.SystemColors.Control
        Me.lbBakcupStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbBakcupStatus.ForeColor = System.Drawing.Color.Maroon
        Me.lbBakcupStatus.Location = New System.Drawing.Point(60, 452)
        Me.lbBakcupStatus.Name = "lbBakcupStatus"
        Me.lbBakcupStatus.Size = New System.Drawing.Size(488, 20)
        Me.lbBakcupStatus.TabIndex = 14
        Me.lbBakcupStatus.Text = "* 예약백업이 중지 되었습니다."
        Me.lbBakcupStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox
        '
        Me.PictureBox.BackgroundImage = My.Resources.Resources.help
        Me.PictureBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox.Location = New System.Drawing.Point(48, 294)
        Me.PictureBox.Name = "PictureBox"
        Me.PictureBox.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox.TabIndex = 18
        Me.PictureBox.TabStop = False
        '
        'btnBackupStop
        '
        Me.btnBackupStop.Location = New System.Drawing.Point(6, 95)
        Me.btnBackupStop.Name = "btnBackupStop"
        Me.btnBackupStop.Size = New System.Drawing.Size(93, 25)
        Me.btnBackupStop.TabIndex = 15
        Me.btnBackupStop.Text = "예약백업중지"
        Me.btnBackupStop.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(6, 180)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(93, 25)
        Me.btnClose.TabIndex = 13
        Me.btnClose.Text = "화면 감추기"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnBackupPlan
        '
        Me.btnBackupPlan.Location = New System.Drawing.Point(6, 64)
        Me.btnBackupPlan.Name = "btnBackupPlan"
        Me.btnBackupPlan.Size = New System.Drawing.Size(93, 25)
        Me.btnBackupPlan.TabIndex = 12
        Me.btnBackupPlan.Text = "예약백업실행"
        Me.btnBackupPlan.UseVisualStyleBackColor = True
        '
        'btnBackupNow
        '
        Me.btnBackupNow.Location = New System.Drawing.Point(6, 20)
        Me.btnBackupNow.Name = "btnBackupNow"
        Me.btnBackupNow.Size = New System.Drawing.Size(93, 25)
        Me.btnBackupNow.TabIndex = 11
        Me.btnBackupNow.Text = "지금백업실행"
        Me.btnBackupNow.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(670, 12)
        Me.Panel1.TabIndex = 3
        '
        'BackgroundWorker1
        '
        '
        'BackgroundWorker2
        '
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnLog)
        Me.GroupBox2.Controls.Add(Me.lbVersion)
        Me.GroupBox2.Controls.Add(Me.btnVersion)
        Me.GroupBox2.Controls.Add(Me.btnExit)
        Me.GroupBox2.Controls.Add(Me.btnOpenFolder)
        Me.GroupBox2.Controls.Add(Me.btnBackupNow)
        Me.GroupBox2.Controls.Add(Me.btnBackupPlan)
        Me.GroupBox2.Controls.Add(Me.btnBackupStop)
        Me.GroupBox2.Controls.Add(Me.PictureBox)
        Me.GroupBox2.Controls.Add(Me.btnClose)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupBox2.Location = New System.Drawing.Point(565, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(105, 486)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        '
        'btnLog
        '
        Me.btnLog.Location = New System.Drawing.Point(6, 348)
        Me.btnLog.Name = "btnLog"
        Me.btnLog.Size = New System.Drawing.Size(93, 25)
        Me.btnLog.TabIndex = 30
        Me.btnLog.Text = "로그"
        Me.btnLog.UseVisualStyleBackColor = True
        '
        'lbVersion
        '
        Me.lbVersion.BackColor = System.Drawing.Color.DimGray
        Me.lbVersion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbVersion.ForeColor = System.Drawing.Color.White
        Me.lbVersion.Location = New System.Drawing.Point(6, 452)
        Me.lbVersion.Name = "lbVersion"
        Me.lbVersion.Size = New System.Drawing.Size(93, 20)
        Me.lbVersion.TabIndex = 29
        Me.lbVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnVersion
        '
        Me.btnVersion.Location = New System.Drawing.Point(6, 381)
        Me.btnVersion.Name = "btnVersion"
        Me.btnVersion.Size = New System.Drawing.Size(93, 25)
        Me.btnVersion.TabIndex = 20
        Me.btnVersion.Text = "정보"
        Me.btnVersion.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(6, 414)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(93, 25)
        Me.btnExit.TabIndex = 19
        Me.btnExit.Text = "종료"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnOpenFolder
        '
        Me.btnOpenFolder.Location = New System.Drawing.Point(6, 143)
        Me.btnOpenFolder.Name = "btnOpenFolder"
        Me.btnOpenFolder.Size = New System.Drawing.Size(93, 25)
        Me.btnOpenFolder.TabIndex = 17
        Me.btnOpenFolder.Text = "백업폴더열기"
        Me.btnOpenFolder.UseVisualStyleBackColor = True
        '
        'OpenFileDlg
        '
        Me.OpenFileDlg.FileName = "7z.exe"
        '
        'frmFenroRo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(670, 520)
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFenroRo"
        Me.Text = "FenroRo"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents NotifyIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents 보이기ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 종료ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents FolderBrowserDlgSrc As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents FolderBrowserDlgTarget As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtTerms As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnBackupPlan As System.Windows.Forms.Button
    Friend WithEvents btnBackupNow As System.Windows.Forms.Button
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents tsCurTm As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbBakcupStatus As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents btnBackupStop As System.Windows.Forms.Button
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents lbCurTm As System.Windows.Forms.Label
    Friend WithEvents lbBackupTitle As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnOpenFolder As System.Windows.Forms.Button
    Friend WithEvents PictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents chkZip As System.Windows.Forms.CheckBox
    Friend WithEvents OpenFileDlg As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnOpen7Z As System.Windows.Forms.Button
    Friend WithEvents txt7Z As System.Windows.Forms.TextBox
    Friend WithEvents chkStartup As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tpSetTime3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lbCom3 As System.Windows.Forms.Label
    Friend WithEvents chk7 As System.Windows.Forms.CheckBox
    Friend WithEvents chk6 As System.Windows.Forms.CheckBox
    Friend WithEvents chk5 As System.Windows.Forms.CheckBox
    Friend WithEvents chk4 As System.Windows.Forms.CheckBox
    Friend WithEvents chk3 As System.Windows.Forms.CheckBox
    Friend WithEvents chk2 As System.Windows.Forms.CheckBox
    Friend WithEvents chk1 As System.Windows.Forms.CheckBox
    Friend WithEvents tpSetTime2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lbCom2 As System.Windows.Forms.Label
    Friend WithEvents tpSetTime1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtInterval As System.Windows.Forms.TextBox
    Friend WithEvents lbCom1 As System.Windows.Forms.Label
    Friend WithEvents radio3 As System.Windows.Forms.RadioButton
    Friend WithEvents radio2 As System.Windows.Forms.RadioButton
    Friend WithEvents radio1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnExceptSrc As System.Windows.Forms.Button
    Friend WithEvents ListSrc As System.Windows.Forms.ListView
    Friend WithEvents btnFindTarget As System.Windows.Forms.Button
    Friend WithEvents txtTarget As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnFindSrc As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnVersion As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents lbVersion As System.Windows.Forms.Label
    Friend WithEvents lbStop As System.Windows.Forms.Label
    Friend WithEvents lbStart As System.Windows.Forms.Label
    Friend WithEvents lbSize As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnLog As System.Windows.Forms.Button

End Class
