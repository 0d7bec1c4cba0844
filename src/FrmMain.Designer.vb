<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.btnEnd = New System.Windows.Forms.Button()
        Me.lblWarningMessage = New System.Windows.Forms.Label()
        Me.lblVer = New System.Windows.Forms.Label()
        Me.LinkWebSite = New System.Windows.Forms.LinkLabel()
        Me.picAppIcon = New System.Windows.Forms.PictureBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.NotifyIconMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NotifyIconMenuItemStart = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotifyIconMenuItemStop = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotifyIconMenuItemExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnSetting = New System.Windows.Forms.Button()
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.tabKiller = New System.Windows.Forms.TabPage()
        Me.DgvList = New System.Windows.Forms.DataGridView()
        Me.colTarget = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colInfo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTimer = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colMsg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tabTime = New System.Windows.Forms.TabPage()
        Me.lblSaveTimeWarningMessage = New System.Windows.Forms.Label()
        Me.btnShowTime = New System.Windows.Forms.Button()
        Me.dgvDay = New System.Windows.Forms.DataGridView()
        Me.日付 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBrowser = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblShowSpan = New System.Windows.Forms.Label()
        Me.pnlShowSpan = New System.Windows.Forms.Panel()
        Me.dtpTo = New System.Windows.Forms.DateTimePicker()
        Me.lblShowSpanSplit = New System.Windows.Forms.Label()
        Me.dtpFrom = New System.Windows.Forms.DateTimePicker()
        Me.lblShowBrowser = New System.Windows.Forms.Label()
        Me.pnlShowBrowser = New System.Windows.Forms.Panel()
        Me.chkShowEdge = New System.Windows.Forms.CheckBox()
        Me.chkShowIE = New System.Windows.Forms.CheckBox()
        Me.chkShowChrome = New System.Windows.Forms.CheckBox()
        Me.chkShowOpera = New System.Windows.Forms.CheckBox()
        Me.chkShowFirefox = New System.Windows.Forms.CheckBox()
        Me.chkShowSafari = New System.Windows.Forms.CheckBox()
        Me.lblSumUnit = New System.Windows.Forms.Label()
        Me.pnlSumUnit = New System.Windows.Forms.Panel()
        Me.rdoSumYear = New System.Windows.Forms.RadioButton()
        Me.rdoSumMonth = New System.Windows.Forms.RadioButton()
        Me.rdoSumDay = New System.Windows.Forms.RadioButton()
        Me.dgvMonth = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvYear = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tabSetting = New System.Windows.Forms.TabPage()
        Me.lblTimeSave = New System.Windows.Forms.Label()
        Me.pnlTimeSave = New System.Windows.Forms.Panel()
        Me.lblTimeSaveInfo = New System.Windows.Forms.Label()
        Me.chkSaveTime = New System.Windows.Forms.CheckBox()
        Me.lblRestartLimit = New System.Windows.Forms.Label()
        Me.pnlRestartLimit = New System.Windows.Forms.Panel()
        Me.nmcRestartLimit = New System.Windows.Forms.NumericUpDown()
        Me.lblRestartLimit2 = New System.Windows.Forms.Label()
        Me.chkRestartLimit = New System.Windows.Forms.CheckBox()
        Me.lblOther = New System.Windows.Forms.Label()
        Me.pnlOther = New System.Windows.Forms.Panel()
        Me.chkTaskTray = New System.Windows.Forms.CheckBox()
        Me.chkAutoStart = New System.Windows.Forms.CheckBox()
        Me.lblBalloon = New System.Windows.Forms.Label()
        Me.pnlBalloon = New System.Windows.Forms.Panel()
        Me.nmcEverytime = New System.Windows.Forms.NumericUpDown()
        Me.nmcRegular2 = New System.Windows.Forms.NumericUpDown()
        Me.chkBalloon = New System.Windows.Forms.CheckBox()
        Me.rdoEverytime = New System.Windows.Forms.RadioButton()
        Me.nmcRegular1 = New System.Windows.Forms.NumericUpDown()
        Me.rdoRegular = New System.Windows.Forms.RadioButton()
        Me.lblEndFailure = New System.Windows.Forms.Label()
        Me.pnlEndFailure = New System.Windows.Forms.Panel()
        Me.rdoTryKill = New System.Windows.Forms.RadioButton()
        Me.rdoStopMonitoring = New System.Windows.Forms.RadioButton()
        Me.lblExitMode = New System.Windows.Forms.Label()
        Me.pnlExitMode = New System.Windows.Forms.Panel()
        Me.lblCrashExit = New System.Windows.Forms.Label()
        Me.rdoNormalExit = New System.Windows.Forms.RadioButton()
        Me.rdoCrashExit = New System.Windows.Forms.RadioButton()
        Me.pnlTitle = New System.Windows.Forms.Panel()
        CType(Me.picAppIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NotifyIconMenu.SuspendLayout()
        Me.tabMain.SuspendLayout()
        Me.tabKiller.SuspendLayout()
        CType(Me.DgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabTime.SuspendLayout()
        CType(Me.dgvDay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlShowSpan.SuspendLayout()
        Me.pnlShowBrowser.SuspendLayout()
        Me.pnlSumUnit.SuspendLayout()
        CType(Me.dgvMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvYear, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSetting.SuspendLayout()
        Me.pnlTimeSave.SuspendLayout()
        Me.pnlRestartLimit.SuspendLayout()
        CType(Me.nmcRestartLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlOther.SuspendLayout()
        Me.pnlBalloon.SuspendLayout()
        CType(Me.nmcEverytime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmcRegular2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmcRegular1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlEndFailure.SuspendLayout()
        Me.pnlExitMode.SuspendLayout()
        Me.pnlTitle.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnStart
        '
        Me.btnStart.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnStart.Image = CType(resources.GetObject("btnStart.Image"), System.Drawing.Image)
        Me.btnStart.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnStart.Location = New System.Drawing.Point(229, 14)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(130, 45)
        Me.btnStart.TabIndex = 2
        Me.btnStart.Text = "  監視開始"
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'btnEnd
        '
        Me.btnEnd.Enabled = False
        Me.btnEnd.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnEnd.Location = New System.Drawing.Point(370, 14)
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.Size = New System.Drawing.Size(130, 45)
        Me.btnEnd.TabIndex = 3
        Me.btnEnd.Text = "監視終了"
        Me.btnEnd.UseVisualStyleBackColor = True
        '
        'lblWarningMessage
        '
        Me.lblWarningMessage.AutoSize = True
        Me.lblWarningMessage.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblWarningMessage.ForeColor = System.Drawing.Color.Black
        Me.lblWarningMessage.Location = New System.Drawing.Point(27, 404)
        Me.lblWarningMessage.Name = "lblWarningMessage"
        Me.lblWarningMessage.Size = New System.Drawing.Size(399, 12)
        Me.lblWarningMessage.TabIndex = 2
        Me.lblWarningMessage.Text = "※ブラウザが終了した際には、入力中のデータは消えてしまいますのでご注意ください。"
        '
        'lblVer
        '
        Me.lblVer.AutoSize = True
        Me.lblVer.Location = New System.Drawing.Point(75, 35)
        Me.lblVer.Name = "lblVer"
        Me.lblVer.Size = New System.Drawing.Size(50, 12)
        Me.lblVer.TabIndex = 1
        Me.lblVer.Text = "Ver X.XX"
        '
        'LinkWebSite
        '
        Me.LinkWebSite.AutoSize = True
        Me.LinkWebSite.Location = New System.Drawing.Point(563, 7)
        Me.LinkWebSite.Name = "LinkWebSite"
        Me.LinkWebSite.Size = New System.Drawing.Size(144, 12)
        Me.LinkWebSite.TabIndex = 4
        Me.LinkWebSite.TabStop = True
        Me.LinkWebSite.Text = "https://tools.example"
        '
        'picAppIcon
        '
        Me.picAppIcon.Image = CType(resources.GetObject("picAppIcon.Image"), System.Drawing.Image)
        Me.picAppIcon.Location = New System.Drawing.Point(3, 7)
        Me.picAppIcon.Name = "picAppIcon"
        Me.picAppIcon.Size = New System.Drawing.Size(64, 64)
        Me.picAppIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picAppIcon.TabIndex = 8
        Me.picAppIcon.TabStop = False
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(73, 7)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(111, 19)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "ブラウザキラー"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.NotifyIconMenu
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Tag = ""
        Me.NotifyIcon1.Text = "監視停止中 - ブラウザキラー"
        Me.NotifyIcon1.Visible = True
        '
        'NotifyIconMenu
        '
        Me.NotifyIconMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NotifyIconMenuItemStart, Me.NotifyIconMenuItemStop, Me.NotifyIconMenuItemExit})
        Me.NotifyIconMenu.Name = "NotifyIconMenu"
        Me.NotifyIconMenu.Size = New System.Drawing.Size(123, 70)
        '
        'NotifyIconMenuItemStart
        '
        Me.NotifyIconMenuItemStart.Name = "NotifyIconMenuItemStart"
        Me.NotifyIconMenuItemStart.Size = New System.Drawing.Size(122, 22)
        Me.NotifyIconMenuItemStart.Text = "監視開始"
        '
        'NotifyIconMenuItemStop
        '
        Me.NotifyIconMenuItemStop.Name = "NotifyIconMenuItemStop"
        Me.NotifyIconMenuItemStop.Size = New System.Drawing.Size(122, 22)
        Me.NotifyIconMenuItemStop.Text = "監視終了"
        Me.NotifyIconMenuItemStop.Visible = False
        '
        'NotifyIconMenuItemExit
        '
        Me.NotifyIconMenuItemExit.Name = "NotifyIconMenuItemExit"
        Me.NotifyIconMenuItemExit.Size = New System.Drawing.Size(122, 22)
        Me.NotifyIconMenuItemExit.Text = "終了"
        '
        'btnSetting
        '
        Me.btnSetting.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSetting.Location = New System.Drawing.Point(371, 246)
        Me.btnSetting.Name = "btnSetting"
        Me.btnSetting.Size = New System.Drawing.Size(130, 36)
        Me.btnSetting.TabIndex = 11
        Me.btnSetting.Text = "設定"
        Me.btnSetting.UseVisualStyleBackColor = True
        '
        'tabMain
        '
        Me.tabMain.Alignment = System.Windows.Forms.TabAlignment.Left
        Me.tabMain.Controls.Add(Me.tabKiller)
        Me.tabMain.Controls.Add(Me.tabTime)
        Me.tabMain.Controls.Add(Me.tabSetting)
        Me.tabMain.Location = New System.Drawing.Point(1, 80)
        Me.tabMain.Multiline = True
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(707, 321)
        Me.tabMain.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.tabMain.TabIndex = 1
        '
        'tabKiller
        '
        Me.tabKiller.Controls.Add(Me.DgvList)
        Me.tabKiller.Location = New System.Drawing.Point(22, 4)
        Me.tabKiller.Name = "tabKiller"
        Me.tabKiller.Padding = New System.Windows.Forms.Padding(3)
        Me.tabKiller.Size = New System.Drawing.Size(681, 313)
        Me.tabKiller.TabIndex = 0
        Me.tabKiller.Text = "ブラウザ監視"
        Me.tabKiller.UseVisualStyleBackColor = True
        '
        'DgvList
        '
        Me.DgvList.AllowUserToAddRows = False
        Me.DgvList.AllowUserToDeleteRows = False
        Me.DgvList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colTarget, Me.colInfo, Me.colTimer, Me.colMsg})
        Me.DgvList.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DgvList.Location = New System.Drawing.Point(0, 0)
        Me.DgvList.Name = "DgvList"
        Me.DgvList.RowTemplate.Height = 21
        Me.DgvList.Size = New System.Drawing.Size(679, 313)
        Me.DgvList.TabIndex = 9
        '
        'colTarget
        '
        Me.colTarget.HeaderText = "監視対象"
        Me.colTarget.Name = "colTarget"
        Me.colTarget.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colTarget.Width = 65
        '
        'colInfo
        '
        Me.colInfo.HeaderText = "ブラウザ名"
        Me.colInfo.Name = "colInfo"
        Me.colInfo.ReadOnly = True
        Me.colInfo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colInfo.Width = 140
        '
        'colTimer
        '
        Me.colTimer.HeaderText = "終了タイマー"
        Me.colTimer.Name = "colTimer"
        Me.colTimer.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colTimer.Width = 140
        '
        'colMsg
        '
        Me.colMsg.HeaderText = ""
        Me.colMsg.Name = "colMsg"
        Me.colMsg.ReadOnly = True
        Me.colMsg.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colMsg.Width = 285
        '
        'tabTime
        '
        Me.tabTime.Controls.Add(Me.lblSaveTimeWarningMessage)
        Me.tabTime.Controls.Add(Me.btnShowTime)
        Me.tabTime.Controls.Add(Me.dgvDay)
        Me.tabTime.Controls.Add(Me.lblShowSpan)
        Me.tabTime.Controls.Add(Me.pnlShowSpan)
        Me.tabTime.Controls.Add(Me.lblShowBrowser)
        Me.tabTime.Controls.Add(Me.pnlShowBrowser)
        Me.tabTime.Controls.Add(Me.lblSumUnit)
        Me.tabTime.Controls.Add(Me.pnlSumUnit)
        Me.tabTime.Controls.Add(Me.dgvMonth)
        Me.tabTime.Controls.Add(Me.dgvYear)
        Me.tabTime.Location = New System.Drawing.Point(22, 4)
        Me.tabTime.Name = "tabTime"
        Me.tabTime.Size = New System.Drawing.Size(681, 313)
        Me.tabTime.TabIndex = 2
        Me.tabTime.Text = "使用時間"
        Me.tabTime.UseVisualStyleBackColor = True
        '
        'lblSaveTimeWarningMessage
        '
        Me.lblSaveTimeWarningMessage.AutoSize = True
        Me.lblSaveTimeWarningMessage.Location = New System.Drawing.Point(3, 285)
        Me.lblSaveTimeWarningMessage.Name = "lblSaveTimeWarningMessage"
        Me.lblSaveTimeWarningMessage.Size = New System.Drawing.Size(297, 12)
        Me.lblSaveTimeWarningMessage.TabIndex = 51
        Me.lblSaveTimeWarningMessage.Text = "日単位の場合、記録されている日付のデータのみ表示します。"
        '
        'btnShowTime
        '
        Me.btnShowTime.Location = New System.Drawing.Point(190, 233)
        Me.btnShowTime.Name = "btnShowTime"
        Me.btnShowTime.Size = New System.Drawing.Size(101, 26)
        Me.btnShowTime.TabIndex = 46
        Me.btnShowTime.Text = "表示"
        Me.btnShowTime.UseVisualStyleBackColor = True
        '
        'dgvDay
        '
        Me.dgvDay.AllowUserToAddRows = False
        Me.dgvDay.AllowUserToDeleteRows = False
        Me.dgvDay.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDay.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.日付, Me.colBrowser, Me.colTime})
        Me.dgvDay.Location = New System.Drawing.Point(308, 19)
        Me.dgvDay.Name = "dgvDay"
        Me.dgvDay.RowHeadersWidth = 20
        Me.dgvDay.RowTemplate.Height = 21
        Me.dgvDay.Size = New System.Drawing.Size(353, 278)
        Me.dgvDay.TabIndex = 45
        '
        '日付
        '
        Me.日付.DataPropertyName = "date"
        DataGridViewCellStyle1.Format = "yyyy""年""MM""月""dd""日"""
        DataGridViewCellStyle1.NullValue = Nothing
        Me.日付.DefaultCellStyle = DataGridViewCellStyle1
        Me.日付.HeaderText = "日付"
        Me.日付.Name = "日付"
        '
        'colBrowser
        '
        Me.colBrowser.DataPropertyName = "browser"
        Me.colBrowser.HeaderText = "ブラウザ名"
        Me.colBrowser.Name = "colBrowser"
        Me.colBrowser.Width = 130
        '
        'colTime
        '
        Me.colTime.DataPropertyName = "time"
        DataGridViewCellStyle2.Format = "HH:mm:ss"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.colTime.DefaultCellStyle = DataGridViewCellStyle2
        Me.colTime.HeaderText = "使用時間"
        Me.colTime.Name = "colTime"
        Me.colTime.Width = 80
        '
        'lblShowSpan
        '
        Me.lblShowSpan.BackColor = System.Drawing.Color.GreenYellow
        Me.lblShowSpan.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblShowSpan.Location = New System.Drawing.Point(24, 10)
        Me.lblShowSpan.Name = "lblShowSpan"
        Me.lblShowSpan.Size = New System.Drawing.Size(249, 22)
        Me.lblShowSpan.TabIndex = 44
        Me.lblShowSpan.Text = "表示対象期間"
        Me.lblShowSpan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlShowSpan
        '
        Me.pnlShowSpan.BackColor = System.Drawing.Color.White
        Me.pnlShowSpan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlShowSpan.Controls.Add(Me.dtpTo)
        Me.pnlShowSpan.Controls.Add(Me.lblShowSpanSplit)
        Me.pnlShowSpan.Controls.Add(Me.dtpFrom)
        Me.pnlShowSpan.Location = New System.Drawing.Point(12, 21)
        Me.pnlShowSpan.Name = "pnlShowSpan"
        Me.pnlShowSpan.Size = New System.Drawing.Size(279, 57)
        Me.pnlShowSpan.TabIndex = 43
        '
        'dtpTo
        '
        Me.dtpTo.Location = New System.Drawing.Point(151, 21)
        Me.dtpTo.Name = "dtpTo"
        Me.dtpTo.Size = New System.Drawing.Size(108, 19)
        Me.dtpTo.TabIndex = 2
        Me.dtpTo.Value = New Date(2016, 2, 28, 0, 0, 0, 0)
        '
        'lblShowSpanSplit
        '
        Me.lblShowSpanSplit.AutoSize = True
        Me.lblShowSpanSplit.Location = New System.Drawing.Point(126, 26)
        Me.lblShowSpanSplit.Name = "lblShowSpanSplit"
        Me.lblShowSpanSplit.Size = New System.Drawing.Size(17, 12)
        Me.lblShowSpanSplit.TabIndex = 1
        Me.lblShowSpanSplit.Text = "～"
        '
        'dtpFrom
        '
        Me.dtpFrom.Location = New System.Drawing.Point(9, 21)
        Me.dtpFrom.Name = "dtpFrom"
        Me.dtpFrom.Size = New System.Drawing.Size(108, 19)
        Me.dtpFrom.TabIndex = 0
        Me.dtpFrom.Value = New Date(2016, 2, 1, 0, 0, 0, 0)
        '
        'lblShowBrowser
        '
        Me.lblShowBrowser.BackColor = System.Drawing.Color.GreenYellow
        Me.lblShowBrowser.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblShowBrowser.Location = New System.Drawing.Point(129, 90)
        Me.lblShowBrowser.Name = "lblShowBrowser"
        Me.lblShowBrowser.Size = New System.Drawing.Size(146, 22)
        Me.lblShowBrowser.TabIndex = 42
        Me.lblShowBrowser.Text = "表示対象ブラウザ"
        Me.lblShowBrowser.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlShowBrowser
        '
        Me.pnlShowBrowser.BackColor = System.Drawing.Color.White
        Me.pnlShowBrowser.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlShowBrowser.Controls.Add(Me.chkShowEdge)
        Me.pnlShowBrowser.Controls.Add(Me.chkShowIE)
        Me.pnlShowBrowser.Controls.Add(Me.chkShowChrome)
        Me.pnlShowBrowser.Controls.Add(Me.chkShowOpera)
        Me.pnlShowBrowser.Controls.Add(Me.chkShowFirefox)
        Me.pnlShowBrowser.Controls.Add(Me.chkShowSafari)
        Me.pnlShowBrowser.Location = New System.Drawing.Point(117, 101)
        Me.pnlShowBrowser.Name = "pnlShowBrowser"
        Me.pnlShowBrowser.Size = New System.Drawing.Size(174, 112)
        Me.pnlShowBrowser.TabIndex = 41
        '
        'chkShowEdge
        '
        Me.chkShowEdge.AutoSize = True
        Me.chkShowEdge.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkShowEdge.Location = New System.Drawing.Point(13, 89)
        Me.chkShowEdge.Name = "chkShowEdge"
        Me.chkShowEdge.Size = New System.Drawing.Size(101, 16)
        Me.chkShowEdge.TabIndex = 41
        Me.chkShowEdge.Text = "Microsoft Edge"
        Me.chkShowEdge.UseVisualStyleBackColor = True
        '
        'chkShowIE
        '
        Me.chkShowIE.AutoSize = True
        Me.chkShowIE.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkShowIE.Location = New System.Drawing.Point(13, 12)
        Me.chkShowIE.Name = "chkShowIE"
        Me.chkShowIE.Size = New System.Drawing.Size(109, 16)
        Me.chkShowIE.TabIndex = 36
        Me.chkShowIE.Text = "Internet Explorer"
        Me.chkShowIE.UseVisualStyleBackColor = True
        '
        'chkShowChrome
        '
        Me.chkShowChrome.AutoSize = True
        Me.chkShowChrome.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkShowChrome.Location = New System.Drawing.Point(13, 27)
        Me.chkShowChrome.Name = "chkShowChrome"
        Me.chkShowChrome.Size = New System.Drawing.Size(102, 16)
        Me.chkShowChrome.TabIndex = 37
        Me.chkShowChrome.Text = "Google Chrome"
        Me.chkShowChrome.UseVisualStyleBackColor = True
        '
        'chkShowOpera
        '
        Me.chkShowOpera.AutoSize = True
        Me.chkShowOpera.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkShowOpera.Location = New System.Drawing.Point(13, 73)
        Me.chkShowOpera.Name = "chkShowOpera"
        Me.chkShowOpera.Size = New System.Drawing.Size(143, 16)
        Me.chkShowOpera.TabIndex = 40
        Me.chkShowOpera.Text = "Opera Internet Browser"
        Me.chkShowOpera.UseVisualStyleBackColor = True
        '
        'chkShowFirefox
        '
        Me.chkShowFirefox.AutoSize = True
        Me.chkShowFirefox.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkShowFirefox.Location = New System.Drawing.Point(13, 42)
        Me.chkShowFirefox.Name = "chkShowFirefox"
        Me.chkShowFirefox.Size = New System.Drawing.Size(60, 16)
        Me.chkShowFirefox.TabIndex = 38
        Me.chkShowFirefox.Text = "Firefox"
        Me.chkShowFirefox.UseVisualStyleBackColor = True
        '
        'chkShowSafari
        '
        Me.chkShowSafari.AutoSize = True
        Me.chkShowSafari.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkShowSafari.Location = New System.Drawing.Point(13, 58)
        Me.chkShowSafari.Name = "chkShowSafari"
        Me.chkShowSafari.Size = New System.Drawing.Size(54, 16)
        Me.chkShowSafari.TabIndex = 39
        Me.chkShowSafari.Text = "Safari"
        Me.chkShowSafari.UseVisualStyleBackColor = True
        '
        'lblSumUnit
        '
        Me.lblSumUnit.BackColor = System.Drawing.Color.GreenYellow
        Me.lblSumUnit.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSumUnit.Location = New System.Drawing.Point(20, 90)
        Me.lblSumUnit.Name = "lblSumUnit"
        Me.lblSumUnit.Size = New System.Drawing.Size(81, 22)
        Me.lblSumUnit.TabIndex = 35
        Me.lblSumUnit.Text = "集計単位"
        Me.lblSumUnit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlSumUnit
        '
        Me.pnlSumUnit.BackColor = System.Drawing.Color.White
        Me.pnlSumUnit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlSumUnit.Controls.Add(Me.rdoSumYear)
        Me.pnlSumUnit.Controls.Add(Me.rdoSumMonth)
        Me.pnlSumUnit.Controls.Add(Me.rdoSumDay)
        Me.pnlSumUnit.Location = New System.Drawing.Point(12, 101)
        Me.pnlSumUnit.Name = "pnlSumUnit"
        Me.pnlSumUnit.Size = New System.Drawing.Size(95, 112)
        Me.pnlSumUnit.TabIndex = 34
        '
        'rdoSumYear
        '
        Me.rdoSumYear.AutoSize = True
        Me.rdoSumYear.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdoSumYear.Location = New System.Drawing.Point(13, 74)
        Me.rdoSumYear.Name = "rdoSumYear"
        Me.rdoSumYear.Size = New System.Drawing.Size(35, 16)
        Me.rdoSumYear.TabIndex = 18
        Me.rdoSumYear.Text = "年"
        Me.rdoSumYear.UseVisualStyleBackColor = True
        '
        'rdoSumMonth
        '
        Me.rdoSumMonth.AutoSize = True
        Me.rdoSumMonth.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdoSumMonth.Location = New System.Drawing.Point(13, 49)
        Me.rdoSumMonth.Name = "rdoSumMonth"
        Me.rdoSumMonth.Size = New System.Drawing.Size(35, 16)
        Me.rdoSumMonth.TabIndex = 17
        Me.rdoSumMonth.Text = "月"
        Me.rdoSumMonth.UseVisualStyleBackColor = True
        '
        'rdoSumDay
        '
        Me.rdoSumDay.AutoSize = True
        Me.rdoSumDay.Checked = True
        Me.rdoSumDay.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdoSumDay.Location = New System.Drawing.Point(13, 24)
        Me.rdoSumDay.Name = "rdoSumDay"
        Me.rdoSumDay.Size = New System.Drawing.Size(35, 16)
        Me.rdoSumDay.TabIndex = 16
        Me.rdoSumDay.TabStop = True
        Me.rdoSumDay.Text = "日"
        Me.rdoSumDay.UseVisualStyleBackColor = True
        '
        'dgvMonth
        '
        Me.dgvMonth.AllowUserToAddRows = False
        Me.dgvMonth.AllowUserToDeleteRows = False
        Me.dgvMonth.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMonth.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3})
        Me.dgvMonth.Location = New System.Drawing.Point(308, 19)
        Me.dgvMonth.Name = "dgvMonth"
        Me.dgvMonth.RowHeadersWidth = 20
        Me.dgvMonth.RowTemplate.Height = 21
        Me.dgvMonth.Size = New System.Drawing.Size(353, 278)
        Me.dgvMonth.TabIndex = 49
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "date"
        DataGridViewCellStyle3.Format = "yyyy""年""MM""月"""
        DataGridViewCellStyle3.NullValue = Nothing
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn1.HeaderText = "日付"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "browser"
        Me.DataGridViewTextBoxColumn2.HeaderText = "ブラウザ名"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 130
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "time"
        DataGridViewCellStyle4.Format = "HH:mm:ss"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn3.HeaderText = "使用時間"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 80
        '
        'dgvYear
        '
        Me.dgvYear.AllowUserToAddRows = False
        Me.dgvYear.AllowUserToDeleteRows = False
        Me.dgvYear.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvYear.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6})
        Me.dgvYear.Location = New System.Drawing.Point(308, 19)
        Me.dgvYear.Name = "dgvYear"
        Me.dgvYear.RowHeadersWidth = 20
        Me.dgvYear.RowTemplate.Height = 21
        Me.dgvYear.Size = New System.Drawing.Size(353, 278)
        Me.dgvYear.TabIndex = 50
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "date"
        DataGridViewCellStyle5.Format = "yyyy""年"""
        DataGridViewCellStyle5.NullValue = Nothing
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn4.HeaderText = "日付"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "browser"
        Me.DataGridViewTextBoxColumn5.HeaderText = "ブラウザ名"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Width = 130
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "time"
        DataGridViewCellStyle6.Format = "HH:mm:ss"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn6.HeaderText = "使用時間"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Width = 80
        '
        'tabSetting
        '
        Me.tabSetting.AutoScroll = True
        Me.tabSetting.Controls.Add(Me.lblTimeSave)
        Me.tabSetting.Controls.Add(Me.pnlTimeSave)
        Me.tabSetting.Controls.Add(Me.lblRestartLimit)
        Me.tabSetting.Controls.Add(Me.pnlRestartLimit)
        Me.tabSetting.Controls.Add(Me.lblOther)
        Me.tabSetting.Controls.Add(Me.pnlOther)
        Me.tabSetting.Controls.Add(Me.lblBalloon)
        Me.tabSetting.Controls.Add(Me.pnlBalloon)
        Me.tabSetting.Controls.Add(Me.lblEndFailure)
        Me.tabSetting.Controls.Add(Me.pnlEndFailure)
        Me.tabSetting.Controls.Add(Me.lblExitMode)
        Me.tabSetting.Controls.Add(Me.pnlExitMode)
        Me.tabSetting.Location = New System.Drawing.Point(22, 4)
        Me.tabSetting.Name = "tabSetting"
        Me.tabSetting.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSetting.Size = New System.Drawing.Size(681, 313)
        Me.tabSetting.TabIndex = 1
        Me.tabSetting.Text = "設定変更"
        Me.tabSetting.UseVisualStyleBackColor = True
        '
        'lblTimeSave
        '
        Me.lblTimeSave.BackColor = System.Drawing.Color.GreenYellow
        Me.lblTimeSave.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTimeSave.Location = New System.Drawing.Point(17, 234)
        Me.lblTimeSave.Name = "lblTimeSave"
        Me.lblTimeSave.Size = New System.Drawing.Size(249, 22)
        Me.lblTimeSave.TabIndex = 43
        Me.lblTimeSave.Text = "使用時間記録"
        Me.lblTimeSave.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlTimeSave
        '
        Me.pnlTimeSave.BackColor = System.Drawing.Color.White
        Me.pnlTimeSave.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlTimeSave.Controls.Add(Me.lblTimeSaveInfo)
        Me.pnlTimeSave.Controls.Add(Me.chkSaveTime)
        Me.pnlTimeSave.Location = New System.Drawing.Point(5, 245)
        Me.pnlTimeSave.Name = "pnlTimeSave"
        Me.pnlTimeSave.Size = New System.Drawing.Size(331, 63)
        Me.pnlTimeSave.TabIndex = 4
        '
        'lblTimeSaveInfo
        '
        Me.lblTimeSaveInfo.AutoSize = True
        Me.lblTimeSaveInfo.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTimeSaveInfo.Location = New System.Drawing.Point(11, 40)
        Me.lblTimeSaveInfo.Name = "lblTimeSaveInfo"
        Me.lblTimeSaveInfo.Size = New System.Drawing.Size(262, 12)
        Me.lblTimeSaveInfo.TabIndex = 9
        Me.lblTimeSaveInfo.Text = "※監視中にブラウザが起動していた時間を記録します。"
        '
        'chkSaveTime
        '
        Me.chkSaveTime.AutoSize = True
        Me.chkSaveTime.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSaveTime.Location = New System.Drawing.Point(9, 17)
        Me.chkSaveTime.Name = "chkSaveTime"
        Me.chkSaveTime.Size = New System.Drawing.Size(124, 16)
        Me.chkSaveTime.TabIndex = 8
        Me.chkSaveTime.Text = "使用時間を記録する"
        Me.chkSaveTime.UseVisualStyleBackColor = True
        '
        'lblRestartLimit
        '
        Me.lblRestartLimit.BackColor = System.Drawing.Color.GreenYellow
        Me.lblRestartLimit.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblRestartLimit.Location = New System.Drawing.Point(353, 118)
        Me.lblRestartLimit.Name = "lblRestartLimit"
        Me.lblRestartLimit.Size = New System.Drawing.Size(249, 22)
        Me.lblRestartLimit.TabIndex = 41
        Me.lblRestartLimit.Text = "ブラウザ終了直後の再起動を制限"
        Me.lblRestartLimit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlRestartLimit
        '
        Me.pnlRestartLimit.BackColor = System.Drawing.Color.White
        Me.pnlRestartLimit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlRestartLimit.Controls.Add(Me.nmcRestartLimit)
        Me.pnlRestartLimit.Controls.Add(Me.lblRestartLimit2)
        Me.pnlRestartLimit.Controls.Add(Me.chkRestartLimit)
        Me.pnlRestartLimit.Location = New System.Drawing.Point(341, 129)
        Me.pnlRestartLimit.Name = "pnlRestartLimit"
        Me.pnlRestartLimit.Size = New System.Drawing.Size(325, 102)
        Me.pnlRestartLimit.TabIndex = 3
        '
        'nmcRestartLimit
        '
        Me.nmcRestartLimit.Enabled = False
        Me.nmcRestartLimit.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.nmcRestartLimit.Location = New System.Drawing.Point(31, 52)
        Me.nmcRestartLimit.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.nmcRestartLimit.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nmcRestartLimit.Name = "nmcRestartLimit"
        Me.nmcRestartLimit.Size = New System.Drawing.Size(40, 19)
        Me.nmcRestartLimit.TabIndex = 24
        Me.nmcRestartLimit.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'lblRestartLimit2
        '
        Me.lblRestartLimit2.AutoSize = True
        Me.lblRestartLimit2.Enabled = False
        Me.lblRestartLimit2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblRestartLimit2.Location = New System.Drawing.Point(72, 56)
        Me.lblRestartLimit2.Name = "lblRestartLimit2"
        Me.lblRestartLimit2.Size = New System.Drawing.Size(160, 12)
        Me.lblRestartLimit2.TabIndex = 23
        Me.lblRestartLimit2.Text = "分後までブラウザ起動を禁止する"
        '
        'chkRestartLimit
        '
        Me.chkRestartLimit.AutoSize = True
        Me.chkRestartLimit.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkRestartLimit.Location = New System.Drawing.Point(13, 22)
        Me.chkRestartLimit.Name = "chkRestartLimit"
        Me.chkRestartLimit.Size = New System.Drawing.Size(112, 16)
        Me.chkRestartLimit.TabIndex = 22
        Me.chkRestartLimit.Text = "再起動を制限する"
        Me.chkRestartLimit.UseVisualStyleBackColor = True
        '
        'lblOther
        '
        Me.lblOther.BackColor = System.Drawing.Color.GreenYellow
        Me.lblOther.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblOther.Location = New System.Drawing.Point(353, 234)
        Me.lblOther.Name = "lblOther"
        Me.lblOther.Size = New System.Drawing.Size(249, 22)
        Me.lblOther.TabIndex = 39
        Me.lblOther.Text = "その他"
        Me.lblOther.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlOther
        '
        Me.pnlOther.BackColor = System.Drawing.Color.White
        Me.pnlOther.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlOther.Controls.Add(Me.chkTaskTray)
        Me.pnlOther.Controls.Add(Me.chkAutoStart)
        Me.pnlOther.Location = New System.Drawing.Point(341, 245)
        Me.pnlOther.Name = "pnlOther"
        Me.pnlOther.Size = New System.Drawing.Size(323, 63)
        Me.pnlOther.TabIndex = 5
        '
        'chkTaskTray
        '
        Me.chkTaskTray.AutoSize = True
        Me.chkTaskTray.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTaskTray.Location = New System.Drawing.Point(9, 17)
        Me.chkTaskTray.Name = "chkTaskTray"
        Me.chkTaskTray.Size = New System.Drawing.Size(204, 16)
        Me.chkTaskTray.TabIndex = 8
        Me.chkTaskTray.Text = "最小化時、タスクトレイにのみ表示する"
        Me.chkTaskTray.UseVisualStyleBackColor = True
        '
        'chkAutoStart
        '
        Me.chkAutoStart.AutoSize = True
        Me.chkAutoStart.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkAutoStart.Location = New System.Drawing.Point(9, 39)
        Me.chkAutoStart.Name = "chkAutoStart"
        Me.chkAutoStart.Size = New System.Drawing.Size(179, 16)
        Me.chkAutoStart.TabIndex = 9
        Me.chkAutoStart.Text = "起動時に自動で監視を開始する"
        Me.chkAutoStart.UseVisualStyleBackColor = True
        '
        'lblBalloon
        '
        Me.lblBalloon.BackColor = System.Drawing.Color.GreenYellow
        Me.lblBalloon.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBalloon.Location = New System.Drawing.Point(18, 118)
        Me.lblBalloon.Name = "lblBalloon"
        Me.lblBalloon.Size = New System.Drawing.Size(249, 22)
        Me.lblBalloon.TabIndex = 37
        Me.lblBalloon.Text = "バルーン表示"
        Me.lblBalloon.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlBalloon
        '
        Me.pnlBalloon.BackColor = System.Drawing.Color.White
        Me.pnlBalloon.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlBalloon.Controls.Add(Me.nmcEverytime)
        Me.pnlBalloon.Controls.Add(Me.nmcRegular2)
        Me.pnlBalloon.Controls.Add(Me.chkBalloon)
        Me.pnlBalloon.Controls.Add(Me.rdoEverytime)
        Me.pnlBalloon.Controls.Add(Me.nmcRegular1)
        Me.pnlBalloon.Controls.Add(Me.rdoRegular)
        Me.pnlBalloon.Location = New System.Drawing.Point(6, 129)
        Me.pnlBalloon.Name = "pnlBalloon"
        Me.pnlBalloon.Size = New System.Drawing.Size(331, 102)
        Me.pnlBalloon.TabIndex = 2
        '
        'nmcEverytime
        '
        Me.nmcEverytime.Enabled = False
        Me.nmcEverytime.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.nmcEverytime.Location = New System.Drawing.Point(50, 32)
        Me.nmcEverytime.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.nmcEverytime.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nmcEverytime.Name = "nmcEverytime"
        Me.nmcEverytime.Size = New System.Drawing.Size(40, 19)
        Me.nmcEverytime.TabIndex = 22
        Me.nmcEverytime.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nmcRegular2
        '
        Me.nmcRegular2.Enabled = False
        Me.nmcRegular2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.nmcRegular2.Location = New System.Drawing.Point(73, 76)
        Me.nmcRegular2.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.nmcRegular2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nmcRegular2.Name = "nmcRegular2"
        Me.nmcRegular2.Size = New System.Drawing.Size(40, 19)
        Me.nmcRegular2.TabIndex = 25
        Me.nmcRegular2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'chkBalloon
        '
        Me.chkBalloon.AutoSize = True
        Me.chkBalloon.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkBalloon.Location = New System.Drawing.Point(9, 12)
        Me.chkBalloon.Name = "chkBalloon"
        Me.chkBalloon.Size = New System.Drawing.Size(115, 16)
        Me.chkBalloon.TabIndex = 11
        Me.chkBalloon.Text = "バルーンを表示する"
        Me.chkBalloon.UseVisualStyleBackColor = True
        '
        'rdoEverytime
        '
        Me.rdoEverytime.AutoSize = True
        Me.rdoEverytime.Enabled = False
        Me.rdoEverytime.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdoEverytime.Location = New System.Drawing.Point(28, 32)
        Me.rdoEverytime.Name = "rdoEverytime"
        Me.rdoEverytime.Size = New System.Drawing.Size(205, 16)
        Me.rdoEverytime.TabIndex = 12
        Me.rdoEverytime.Text = "            分ごとに残り時間を表示する"
        Me.rdoEverytime.UseVisualStyleBackColor = True
        '
        'nmcRegular1
        '
        Me.nmcRegular1.Enabled = False
        Me.nmcRegular1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.nmcRegular1.Location = New System.Drawing.Point(73, 52)
        Me.nmcRegular1.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.nmcRegular1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nmcRegular1.Name = "nmcRegular1"
        Me.nmcRegular1.Size = New System.Drawing.Size(40, 19)
        Me.nmcRegular1.TabIndex = 24
        Me.nmcRegular1.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'rdoRegular
        '
        Me.rdoRegular.AutoSize = True
        Me.rdoRegular.Enabled = False
        Me.rdoRegular.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdoRegular.Location = New System.Drawing.Point(28, 54)
        Me.rdoRegular.Name = "rdoRegular"
        Me.rdoRegular.Size = New System.Drawing.Size(225, 40)
        Me.rdoRegular.TabIndex = 13
        Me.rdoRegular.Text = "残り            分以下になったら" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "            " &
    "     分ごとに残り時間を表示する"
        Me.rdoRegular.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rdoRegular.UseVisualStyleBackColor = True
        '
        'lblEndFailure
        '
        Me.lblEndFailure.BackColor = System.Drawing.Color.GreenYellow
        Me.lblEndFailure.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblEndFailure.Location = New System.Drawing.Point(353, 1)
        Me.lblEndFailure.Name = "lblEndFailure"
        Me.lblEndFailure.Size = New System.Drawing.Size(249, 22)
        Me.lblEndFailure.TabIndex = 33
        Me.lblEndFailure.Text = "ブラウザ終了失敗時の動作"
        Me.lblEndFailure.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlEndFailure
        '
        Me.pnlEndFailure.BackColor = System.Drawing.Color.White
        Me.pnlEndFailure.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlEndFailure.Controls.Add(Me.rdoTryKill)
        Me.pnlEndFailure.Controls.Add(Me.rdoStopMonitoring)
        Me.pnlEndFailure.Location = New System.Drawing.Point(341, 12)
        Me.pnlEndFailure.Name = "pnlEndFailure"
        Me.pnlEndFailure.Size = New System.Drawing.Size(325, 102)
        Me.pnlEndFailure.TabIndex = 1
        '
        'rdoTryKill
        '
        Me.rdoTryKill.AutoSize = True
        Me.rdoTryKill.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdoTryKill.Location = New System.Drawing.Point(13, 47)
        Me.rdoTryKill.Name = "rdoTryKill"
        Me.rdoTryKill.Size = New System.Drawing.Size(102, 16)
        Me.rdoTryKill.TabIndex = 17
        Me.rdoTryKill.Text = "強制終了を試す"
        Me.rdoTryKill.UseVisualStyleBackColor = True
        '
        'rdoStopMonitoring
        '
        Me.rdoStopMonitoring.AutoSize = True
        Me.rdoStopMonitoring.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdoStopMonitoring.Location = New System.Drawing.Point(13, 22)
        Me.rdoStopMonitoring.Name = "rdoStopMonitoring"
        Me.rdoStopMonitoring.Size = New System.Drawing.Size(135, 16)
        Me.rdoStopMonitoring.TabIndex = 16
        Me.rdoStopMonitoring.Text = "監視を中止する（推奨）"
        Me.rdoStopMonitoring.UseVisualStyleBackColor = True
        '
        'lblExitMode
        '
        Me.lblExitMode.BackColor = System.Drawing.Color.GreenYellow
        Me.lblExitMode.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblExitMode.Location = New System.Drawing.Point(17, 1)
        Me.lblExitMode.Name = "lblExitMode"
        Me.lblExitMode.Size = New System.Drawing.Size(249, 22)
        Me.lblExitMode.TabIndex = 31
        Me.lblExitMode.Text = "ブラウザ終了モード"
        Me.lblExitMode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlExitMode
        '
        Me.pnlExitMode.BackColor = System.Drawing.Color.White
        Me.pnlExitMode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlExitMode.Controls.Add(Me.lblCrashExit)
        Me.pnlExitMode.Controls.Add(Me.rdoNormalExit)
        Me.pnlExitMode.Controls.Add(Me.rdoCrashExit)
        Me.pnlExitMode.Location = New System.Drawing.Point(5, 12)
        Me.pnlExitMode.Name = "pnlExitMode"
        Me.pnlExitMode.Size = New System.Drawing.Size(332, 102)
        Me.pnlExitMode.TabIndex = 0
        '
        'lblCrashExit
        '
        Me.lblCrashExit.AutoSize = True
        Me.lblCrashExit.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCrashExit.Location = New System.Drawing.Point(27, 66)
        Me.lblCrashExit.Name = "lblCrashExit"
        Me.lblCrashExit.Size = New System.Drawing.Size(294, 24)
        Me.lblCrashExit.TabIndex = 5
        Me.lblCrashExit.Text = "※通常終了モードで終了できない場合のみ利用してください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　  問題が発生する可" &
    "能性があります。"
        '
        'rdoNormalExit
        '
        Me.rdoNormalExit.AutoSize = True
        Me.rdoNormalExit.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdoNormalExit.Location = New System.Drawing.Point(13, 22)
        Me.rdoNormalExit.Name = "rdoNormalExit"
        Me.rdoNormalExit.Size = New System.Drawing.Size(135, 16)
        Me.rdoNormalExit.TabIndex = 3
        Me.rdoNormalExit.Text = "通常終了モード（推奨）"
        Me.rdoNormalExit.UseVisualStyleBackColor = True
        '
        'rdoCrashExit
        '
        Me.rdoCrashExit.AutoSize = True
        Me.rdoCrashExit.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdoCrashExit.Location = New System.Drawing.Point(13, 47)
        Me.rdoCrashExit.Name = "rdoCrashExit"
        Me.rdoCrashExit.Size = New System.Drawing.Size(99, 16)
        Me.rdoCrashExit.TabIndex = 4
        Me.rdoCrashExit.Text = "強制終了モード"
        Me.rdoCrashExit.UseVisualStyleBackColor = True
        '
        'pnlTitle
        '
        Me.pnlTitle.BackColor = System.Drawing.Color.LightBlue
        Me.pnlTitle.Controls.Add(Me.picAppIcon)
        Me.pnlTitle.Controls.Add(Me.lblVer)
        Me.pnlTitle.Controls.Add(Me.LinkWebSite)
        Me.pnlTitle.Controls.Add(Me.btnStart)
        Me.pnlTitle.Controls.Add(Me.btnEnd)
        Me.pnlTitle.Controls.Add(Me.lblTitle)
        Me.pnlTitle.Location = New System.Drawing.Point(0, 0)
        Me.pnlTitle.Name = "pnlTitle"
        Me.pnlTitle.Size = New System.Drawing.Size(714, 74)
        Me.pnlTitle.TabIndex = 0
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(713, 422)
        Me.Controls.Add(Me.pnlTitle)
        Me.Controls.Add(Me.tabMain)
        Me.Controls.Add(Me.btnSetting)
        Me.Controls.Add(Me.lblWarningMessage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FrmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ブラウザキラー"
        CType(Me.picAppIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NotifyIconMenu.ResumeLayout(False)
        Me.tabMain.ResumeLayout(False)
        Me.tabKiller.ResumeLayout(False)
        CType(Me.DgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabTime.ResumeLayout(False)
        Me.tabTime.PerformLayout()
        CType(Me.dgvDay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlShowSpan.ResumeLayout(False)
        Me.pnlShowSpan.PerformLayout()
        Me.pnlShowBrowser.ResumeLayout(False)
        Me.pnlShowBrowser.PerformLayout()
        Me.pnlSumUnit.ResumeLayout(False)
        Me.pnlSumUnit.PerformLayout()
        CType(Me.dgvMonth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvYear, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSetting.ResumeLayout(False)
        Me.pnlTimeSave.ResumeLayout(False)
        Me.pnlTimeSave.PerformLayout()
        Me.pnlRestartLimit.ResumeLayout(False)
        Me.pnlRestartLimit.PerformLayout()
        CType(Me.nmcRestartLimit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlOther.ResumeLayout(False)
        Me.pnlOther.PerformLayout()
        Me.pnlBalloon.ResumeLayout(False)
        Me.pnlBalloon.PerformLayout()
        CType(Me.nmcEverytime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmcRegular2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmcRegular1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlEndFailure.ResumeLayout(False)
        Me.pnlEndFailure.PerformLayout()
        Me.pnlExitMode.ResumeLayout(False)
        Me.pnlExitMode.PerformLayout()
        Me.pnlTitle.ResumeLayout(False)
        Me.pnlTitle.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents btnEnd As System.Windows.Forms.Button
    Friend WithEvents lblWarningMessage As System.Windows.Forms.Label
    Friend WithEvents lblVer As System.Windows.Forms.Label
    Friend WithEvents LinkWebSite As System.Windows.Forms.LinkLabel
    Friend WithEvents picAppIcon As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents btnSetting As System.Windows.Forms.Button
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents tabKiller As System.Windows.Forms.TabPage
    Friend WithEvents tabSetting As System.Windows.Forms.TabPage
    Friend WithEvents DgvList As System.Windows.Forms.DataGridView
    Friend WithEvents lblExitMode As System.Windows.Forms.Label
    Friend WithEvents pnlExitMode As System.Windows.Forms.Panel
    Friend WithEvents lblCrashExit As System.Windows.Forms.Label
    Friend WithEvents rdoNormalExit As System.Windows.Forms.RadioButton
    Friend WithEvents rdoCrashExit As System.Windows.Forms.RadioButton
    Friend WithEvents lblEndFailure As System.Windows.Forms.Label
    Friend WithEvents pnlEndFailure As System.Windows.Forms.Panel
    Friend WithEvents rdoTryKill As System.Windows.Forms.RadioButton
    Friend WithEvents rdoStopMonitoring As System.Windows.Forms.RadioButton
    Friend WithEvents lblBalloon As System.Windows.Forms.Label
    Friend WithEvents pnlBalloon As System.Windows.Forms.Panel
    Friend WithEvents nmcEverytime As System.Windows.Forms.NumericUpDown
    Friend WithEvents nmcRegular2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkBalloon As System.Windows.Forms.CheckBox
    Friend WithEvents rdoEverytime As System.Windows.Forms.RadioButton
    Friend WithEvents nmcRegular1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents rdoRegular As System.Windows.Forms.RadioButton
    Friend WithEvents lblOther As System.Windows.Forms.Label
    Friend WithEvents pnlOther As System.Windows.Forms.Panel
    Friend WithEvents chkTaskTray As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoStart As System.Windows.Forms.CheckBox
    Friend WithEvents lblRestartLimit As System.Windows.Forms.Label
    Friend WithEvents pnlRestartLimit As System.Windows.Forms.Panel
    Friend WithEvents nmcRestartLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblRestartLimit2 As System.Windows.Forms.Label
    Friend WithEvents chkRestartLimit As System.Windows.Forms.CheckBox
    Friend WithEvents pnlTitle As System.Windows.Forms.Panel
    Friend WithEvents tabTime As System.Windows.Forms.TabPage
    Friend WithEvents lblSumUnit As System.Windows.Forms.Label
    Friend WithEvents pnlSumUnit As System.Windows.Forms.Panel
    Friend WithEvents rdoSumMonth As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSumDay As System.Windows.Forms.RadioButton
    Friend WithEvents chkShowIE As System.Windows.Forms.CheckBox
    Friend WithEvents rdoSumYear As System.Windows.Forms.RadioButton
    Friend WithEvents chkShowOpera As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowSafari As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowFirefox As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowChrome As System.Windows.Forms.CheckBox
    Friend WithEvents lblShowSpan As System.Windows.Forms.Label
    Friend WithEvents pnlShowSpan As System.Windows.Forms.Panel
    Friend WithEvents lblShowBrowser As System.Windows.Forms.Label
    Friend WithEvents pnlShowBrowser As System.Windows.Forms.Panel
    Friend WithEvents dtpFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblShowSpanSplit As System.Windows.Forms.Label
    Friend WithEvents dgvDay As System.Windows.Forms.DataGridView
    Friend WithEvents btnShowTime As System.Windows.Forms.Button
    Friend WithEvents lblTimeSave As System.Windows.Forms.Label
    Friend WithEvents pnlTimeSave As System.Windows.Forms.Panel
    Friend WithEvents lblTimeSaveInfo As System.Windows.Forms.Label
    Friend WithEvents chkSaveTime As System.Windows.Forms.CheckBox
    Friend WithEvents 日付 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBrowser As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvYear As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvMonth As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTarget As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colInfo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTimer As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colMsg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblSaveTimeWarningMessage As System.Windows.Forms.Label
    Friend WithEvents chkShowEdge As System.Windows.Forms.CheckBox
    Friend WithEvents NotifyIconMenu As ContextMenuStrip
    Friend WithEvents NotifyIconMenuItemExit As ToolStripMenuItem
    Friend WithEvents NotifyIconMenuItemStop As ToolStripMenuItem
    Friend WithEvents NotifyIconMenuItemStart As ToolStripMenuItem
End Class
