Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.sbarStatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.tabTabControlMain = New System.Windows.Forms.TabControl
        Me.tabpgMain = New System.Windows.Forms.TabPage
        Me.btnOrderManagement = New System.Windows.Forms.Button
        Me.btnLicenseKey = New System.Windows.Forms.Button
        Me.txtrMainInfo = New System.Windows.Forms.RichTextBox
        Me.txtMainInfo = New System.Windows.Forms.TextBox
        Me.panelMain = New System.Windows.Forms.Panel
        Me.txtbMain04 = New System.Windows.Forms.TextBox
        Me.txtbMain02 = New System.Windows.Forms.TextBox
        Me.txtbMain01 = New System.Windows.Forms.TextBox
        Me.picbMainIcon = New System.Windows.Forms.PictureBox
        Me.txtbMain03 = New System.Windows.Forms.TextBox
        Me.tabpgMetaData = New System.Windows.Forms.TabPage
        Me.spltcTabpgMetaData = New System.Windows.Forms.SplitContainer
        Me.btnMetaDataSerchDelRow = New System.Windows.Forms.Button
        Me.cmbbxMetaDataSerchFieldSub = New System.Windows.Forms.ComboBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.btnMetaDataSerchUndo = New System.Windows.Forms.Button
        Me.btnMetaDataCsvToDb = New System.Windows.Forms.Button
        Me.btnMetaDataDbToCsv = New System.Windows.Forms.Button
        Me.btnMetaDataSerchDo = New System.Windows.Forms.Button
        Me.textbMetaDataSerchStr = New System.Windows.Forms.TextBox
        Me.cmbbxMetaDataSerchFieldMain = New System.Windows.Forms.ComboBox
        Me.grddatMetaData = New System.Windows.Forms.DataGridView
        Me.spltcTabpgMetaDataSub01 = New System.Windows.Forms.SplitContainer
        Me.txtbMetaData_Line04Flag = New System.Windows.Forms.TextBox
        Me.lblMetaData_Line01 = New System.Windows.Forms.Label
        Me.lblMetaData_Line02 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtbMetaData_Line01 = New System.Windows.Forms.TextBox
        Me.txtbMetaData_DbUpdate = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtbMetaData_Line03 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtbMetaData_Line04 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtbMetaData_Line05 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtbMetaData_Line06 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtbMetaData_Line07 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtbMetaData_Line08 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtbMetaData_Line09 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtbMetaData_Line10 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtbMetaData_Line11 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtbMetaData_Line12 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtbMetaData_Line13 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtbMetaData_Line14 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtbMetaData_Line15 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtbMetaData_Line16 = New System.Windows.Forms.TextBox
        Me.txtbMetaData_Line02 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtbMetaData_Line17 = New System.Windows.Forms.TextBox
        Me.txtbMetaData_Line20 = New System.Windows.Forms.TextBox
        Me.txtbMetaData_Line18 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtbMetaData_Line19 = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.numupdnMetaData_PrnLbl_Left = New System.Windows.Forms.NumericUpDown
        Me.numupdnMetaData_PrnLbl_Top = New System.Windows.Forms.NumericUpDown
        Me.btnHelpCall = New System.Windows.Forms.Button
        Me.txtbMetadataSaveChk01 = New System.Windows.Forms.TextBox
        Me.txtbMetaData_DbKey = New System.Windows.Forms.TextBox
        Me.txtbMetaData_Line31Flag = New System.Windows.Forms.TextBox
        Me.txtbMetaData_Line30Flag = New System.Windows.Forms.TextBox
        Me.txtbMetaData_Line29Flag = New System.Windows.Forms.TextBox
        Me.txtbMetaData_Line28Flag = New System.Windows.Forms.TextBox
        Me.btnMetaData_SaveDBXML = New System.Windows.Forms.Button
        Me.btnMetaData_ExportCSV = New System.Windows.Forms.Button
        Me.btnMetaData_PrnLbl = New System.Windows.Forms.Button
        Me.btnMetaData_ImportXML = New System.Windows.Forms.Button
        Me.txtbMetaData_Line27 = New System.Windows.Forms.TextBox
        Me.btnMetaData_ExportXML = New System.Windows.Forms.Button
        Me.txtbMetaData_Line21 = New System.Windows.Forms.TextBox
        Me.txtbMetaData_Line29 = New System.Windows.Forms.TextBox
        Me.txtbMetaData_Line23 = New System.Windows.Forms.TextBox
        Me.txtbMetaData_Line30 = New System.Windows.Forms.TextBox
        Me.txtbMetaData_Line24 = New System.Windows.Forms.TextBox
        Me.txtbMetaData_Line28 = New System.Windows.Forms.TextBox
        Me.txtbMetaData_Line22 = New System.Windows.Forms.TextBox
        Me.txtbMetaData_Line31 = New System.Windows.Forms.TextBox
        Me.txtbMetaData_Line25 = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtbMetaData_Line32 = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.txtbMetaData_Line26 = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.tabpgCode = New System.Windows.Forms.TabPage
        Me.btnCode_RowAdd = New System.Windows.Forms.Button
        Me.btnCode_RowDel = New System.Windows.Forms.Button
        Me.txtbCode_DbKey = New System.Windows.Forms.TextBox
        Me.btnCodeReload = New System.Windows.Forms.Button
        Me.txtbCode_ChkAddRow = New System.Windows.Forms.TextBox
        Me.txtbCode_ChkChengeRow = New System.Windows.Forms.TextBox
        Me.cmbbxCodeSelectTableSub = New System.Windows.Forms.ComboBox
        Me.cmbbxCodeSelectTableMain = New System.Windows.Forms.ComboBox
        Me.grddatCode = New System.Windows.Forms.DataGridView
        Me.tabpgSetting = New System.Windows.Forms.TabPage
        Me.btnSettingSave = New System.Windows.Forms.Button
        Me.txtbSettingSaveChk01 = New System.Windows.Forms.TextBox
        Me.grpbxSetting_MySQL = New System.Windows.Forms.GroupBox
        Me.textbSettingPort = New System.Windows.Forms.TextBox
        Me.textbSettingHostName = New System.Windows.Forms.TextBox
        Me.textbSettingSchema = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.textbSettingPrefix = New System.Windows.Forms.TextBox
        Me.textbSettingID = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.textbSettingPW = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.dlgSaveFile01 = New System.Windows.Forms.SaveFileDialog
        Me.dlgOpenFile01 = New System.Windows.Forms.OpenFileDialog
        Me.prncPrintControl01 = New Musashi.RprtNET.PrintControl
        Me.prndPrintDocument01 = New System.Drawing.Printing.PrintDocument
        Me.hlpHelpProvider = New System.Windows.Forms.HelpProvider
        Me.bindsCode = New System.Windows.Forms.BindingSource(Me.components)
        Me.bindsMetadata = New System.Windows.Forms.BindingSource(Me.components)
        Me.prndPrintPreviewDialog01 = New System.Windows.Forms.PrintPreviewDialog
        Me.tabTabControlMain.SuspendLayout()
        Me.tabpgMain.SuspendLayout()
        Me.panelMain.SuspendLayout()
        CType(Me.picbMainIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpgMetaData.SuspendLayout()
        Me.spltcTabpgMetaData.Panel1.SuspendLayout()
        Me.spltcTabpgMetaData.Panel2.SuspendLayout()
        Me.spltcTabpgMetaData.SuspendLayout()
        CType(Me.grddatMetaData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spltcTabpgMetaDataSub01.Panel1.SuspendLayout()
        Me.spltcTabpgMetaDataSub01.Panel2.SuspendLayout()
        Me.spltcTabpgMetaDataSub01.SuspendLayout()
        CType(Me.numupdnMetaData_PrnLbl_Left, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numupdnMetaData_PrnLbl_Top, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpgCode.SuspendLayout()
        CType(Me.grddatCode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpgSetting.SuspendLayout()
        Me.grpbxSetting_MySQL.SuspendLayout()
        CType(Me.bindsCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bindsMetadata, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'sbarStatusStrip1
        '
        Me.sbarStatusStrip1.Location = New System.Drawing.Point(0, 525)
        Me.sbarStatusStrip1.Name = "sbarStatusStrip1"
        Me.sbarStatusStrip1.Size = New System.Drawing.Size(764, 22)
        Me.sbarStatusStrip1.TabIndex = 1
        Me.sbarStatusStrip1.Text = "StatusStrip1"
        '
        'tabTabControlMain
        '
        Me.tabTabControlMain.Controls.Add(Me.tabpgMain)
        Me.tabTabControlMain.Controls.Add(Me.tabpgMetaData)
        Me.tabTabControlMain.Controls.Add(Me.tabpgCode)
        Me.tabTabControlMain.Controls.Add(Me.tabpgSetting)
        Me.tabTabControlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabTabControlMain.Location = New System.Drawing.Point(0, 0)
        Me.tabTabControlMain.Name = "tabTabControlMain"
        Me.tabTabControlMain.SelectedIndex = 0
        Me.tabTabControlMain.Size = New System.Drawing.Size(764, 525)
        Me.tabTabControlMain.TabIndex = 3
        '
        'tabpgMain
        '
        Me.tabpgMain.BackColor = System.Drawing.Color.White
        Me.tabpgMain.Controls.Add(Me.btnOrderManagement)
        Me.tabpgMain.Controls.Add(Me.btnLicenseKey)
        Me.tabpgMain.Controls.Add(Me.txtrMainInfo)
        Me.tabpgMain.Controls.Add(Me.txtMainInfo)
        Me.tabpgMain.Controls.Add(Me.panelMain)
        Me.tabpgMain.Location = New System.Drawing.Point(4, 22)
        Me.tabpgMain.Name = "tabpgMain"
        Me.tabpgMain.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpgMain.Size = New System.Drawing.Size(756, 499)
        Me.tabpgMain.TabIndex = 0
        Me.tabpgMain.Text = "Main"
        '
        'btnOrderManagement
        '
        Me.btnOrderManagement.Location = New System.Drawing.Point(169, 31)
        Me.btnOrderManagement.Name = "btnOrderManagement"
        Me.btnOrderManagement.Size = New System.Drawing.Size(75, 23)
        Me.btnOrderManagement.TabIndex = 4
        Me.btnOrderManagement.Text = "受発注管理"
        Me.btnOrderManagement.UseVisualStyleBackColor = True
        Me.btnOrderManagement.Visible = False
        '
        'btnLicenseKey
        '
        Me.btnLicenseKey.Location = New System.Drawing.Point(505, 31)
        Me.btnLicenseKey.Name = "btnLicenseKey"
        Me.btnLicenseKey.Size = New System.Drawing.Size(75, 23)
        Me.btnLicenseKey.TabIndex = 3
        Me.btnLicenseKey.Text = "Key登録"
        Me.btnLicenseKey.UseVisualStyleBackColor = True
        '
        'txtrMainInfo
        '
        Me.txtrMainInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtrMainInfo.Location = New System.Drawing.Point(169, 246)
        Me.txtrMainInfo.Name = "txtrMainInfo"
        Me.txtrMainInfo.ReadOnly = True
        Me.txtrMainInfo.Size = New System.Drawing.Size(411, 236)
        Me.txtrMainInfo.TabIndex = 2
        Me.txtrMainInfo.Text = ""
        Me.txtrMainInfo.Visible = False
        '
        'txtMainInfo
        '
        Me.txtMainInfo.BackColor = System.Drawing.SystemColors.Window
        Me.txtMainInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMainInfo.Location = New System.Drawing.Point(169, 221)
        Me.txtMainInfo.Name = "txtMainInfo"
        Me.txtMainInfo.ReadOnly = True
        Me.txtMainInfo.Size = New System.Drawing.Size(411, 19)
        Me.txtMainInfo.TabIndex = 1
        Me.txtMainInfo.Visible = False
        '
        'panelMain
        '
        Me.panelMain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelMain.Controls.Add(Me.txtbMain04)
        Me.panelMain.Controls.Add(Me.txtbMain02)
        Me.panelMain.Controls.Add(Me.txtbMain01)
        Me.panelMain.Controls.Add(Me.picbMainIcon)
        Me.panelMain.Controls.Add(Me.txtbMain03)
        Me.panelMain.Location = New System.Drawing.Point(169, 60)
        Me.panelMain.Name = "panelMain"
        Me.panelMain.Size = New System.Drawing.Size(411, 155)
        Me.panelMain.TabIndex = 0
        '
        'txtbMain04
        '
        Me.txtbMain04.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtbMain04.Location = New System.Drawing.Point(22, 131)
        Me.txtbMain04.Name = "txtbMain04"
        Me.txtbMain04.Size = New System.Drawing.Size(332, 12)
        Me.txtbMain04.TabIndex = 2
        Me.txtbMain04.Text = "AAああAA"
        Me.txtbMain04.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtbMain02
        '
        Me.txtbMain02.BackColor = System.Drawing.Color.White
        Me.txtbMain02.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtbMain02.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtbMain02.Location = New System.Drawing.Point(55, 70)
        Me.txtbMain02.Name = "txtbMain02"
        Me.txtbMain02.ReadOnly = True
        Me.txtbMain02.Size = New System.Drawing.Size(299, 16)
        Me.txtbMain02.TabIndex = 0
        Me.txtbMain02.Text = "AAああAA"
        Me.txtbMain02.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtbMain01
        '
        Me.txtbMain01.BackColor = System.Drawing.Color.White
        Me.txtbMain01.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtbMain01.Font = New System.Drawing.Font("MS UI Gothic", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtbMain01.Location = New System.Drawing.Point(55, 33)
        Me.txtbMain01.Name = "txtbMain01"
        Me.txtbMain01.ReadOnly = True
        Me.txtbMain01.Size = New System.Drawing.Size(299, 22)
        Me.txtbMain01.TabIndex = 0
        Me.txtbMain01.Text = "AAああAA"
        Me.txtbMain01.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'picbMainIcon
        '
        Me.picbMainIcon.Location = New System.Drawing.Point(22, 33)
        Me.picbMainIcon.Name = "picbMainIcon"
        Me.picbMainIcon.Size = New System.Drawing.Size(80, 80)
        Me.picbMainIcon.TabIndex = 1
        Me.picbMainIcon.TabStop = False
        '
        'txtbMain03
        '
        Me.txtbMain03.BackColor = System.Drawing.Color.White
        Me.txtbMain03.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtbMain03.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtbMain03.Location = New System.Drawing.Point(55, 99)
        Me.txtbMain03.Name = "txtbMain03"
        Me.txtbMain03.ReadOnly = True
        Me.txtbMain03.Size = New System.Drawing.Size(299, 16)
        Me.txtbMain03.TabIndex = 0
        Me.txtbMain03.Text = "AAああAA"
        Me.txtbMain03.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tabpgMetaData
        '
        Me.tabpgMetaData.BackColor = System.Drawing.Color.White
        Me.tabpgMetaData.Controls.Add(Me.spltcTabpgMetaData)
        Me.tabpgMetaData.Location = New System.Drawing.Point(4, 22)
        Me.tabpgMetaData.Name = "tabpgMetaData"
        Me.tabpgMetaData.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpgMetaData.Size = New System.Drawing.Size(756, 499)
        Me.tabpgMetaData.TabIndex = 1
        Me.tabpgMetaData.Text = "Meta data"
        '
        'spltcTabpgMetaData
        '
        Me.spltcTabpgMetaData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spltcTabpgMetaData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltcTabpgMetaData.Location = New System.Drawing.Point(3, 3)
        Me.spltcTabpgMetaData.Name = "spltcTabpgMetaData"
        Me.spltcTabpgMetaData.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spltcTabpgMetaData.Panel1
        '
        Me.spltcTabpgMetaData.Panel1.AutoScroll = True
        Me.spltcTabpgMetaData.Panel1.Controls.Add(Me.btnMetaDataSerchDelRow)
        Me.spltcTabpgMetaData.Panel1.Controls.Add(Me.cmbbxMetaDataSerchFieldSub)
        Me.spltcTabpgMetaData.Panel1.Controls.Add(Me.Button1)
        Me.spltcTabpgMetaData.Panel1.Controls.Add(Me.btnMetaDataSerchUndo)
        Me.spltcTabpgMetaData.Panel1.Controls.Add(Me.btnMetaDataCsvToDb)
        Me.spltcTabpgMetaData.Panel1.Controls.Add(Me.btnMetaDataDbToCsv)
        Me.spltcTabpgMetaData.Panel1.Controls.Add(Me.btnMetaDataSerchDo)
        Me.spltcTabpgMetaData.Panel1.Controls.Add(Me.textbMetaDataSerchStr)
        Me.spltcTabpgMetaData.Panel1.Controls.Add(Me.cmbbxMetaDataSerchFieldMain)
        Me.spltcTabpgMetaData.Panel1.Controls.Add(Me.grddatMetaData)
        '
        'spltcTabpgMetaData.Panel2
        '
        Me.spltcTabpgMetaData.Panel2.Controls.Add(Me.spltcTabpgMetaDataSub01)
        Me.spltcTabpgMetaData.Size = New System.Drawing.Size(750, 493)
        Me.spltcTabpgMetaData.SplitterDistance = 95
        Me.spltcTabpgMetaData.TabIndex = 0
        '
        'btnMetaDataSerchDelRow
        '
        Me.btnMetaDataSerchDelRow.Location = New System.Drawing.Point(512, 3)
        Me.btnMetaDataSerchDelRow.Name = "btnMetaDataSerchDelRow"
        Me.btnMetaDataSerchDelRow.Size = New System.Drawing.Size(67, 23)
        Me.btnMetaDataSerchDelRow.TabIndex = 10
        Me.btnMetaDataSerchDelRow.Text = "行削除"
        Me.btnMetaDataSerchDelRow.UseVisualStyleBackColor = True
        '
        'cmbbxMetaDataSerchFieldSub
        '
        Me.cmbbxMetaDataSerchFieldSub.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbbxMetaDataSerchFieldSub.FormattingEnabled = True
        Me.cmbbxMetaDataSerchFieldSub.Location = New System.Drawing.Point(374, 31)
        Me.cmbbxMetaDataSerchFieldSub.Name = "cmbbxMetaDataSerchFieldSub"
        Me.cmbbxMetaDataSerchFieldSub.Size = New System.Drawing.Size(110, 20)
        Me.cmbbxMetaDataSerchFieldSub.TabIndex = 9
        Me.cmbbxMetaDataSerchFieldSub.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(490, 32)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "Test"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'btnMetaDataSerchUndo
        '
        Me.btnMetaDataSerchUndo.Location = New System.Drawing.Point(439, 3)
        Me.btnMetaDataSerchUndo.Name = "btnMetaDataSerchUndo"
        Me.btnMetaDataSerchUndo.Size = New System.Drawing.Size(67, 23)
        Me.btnMetaDataSerchUndo.TabIndex = 7
        Me.btnMetaDataSerchUndo.Text = "絞込解除"
        Me.btnMetaDataSerchUndo.UseVisualStyleBackColor = True
        '
        'btnMetaDataCsvToDb
        '
        Me.btnMetaDataCsvToDb.Location = New System.Drawing.Point(658, 32)
        Me.btnMetaDataCsvToDb.Name = "btnMetaDataCsvToDb"
        Me.btnMetaDataCsvToDb.Size = New System.Drawing.Size(67, 23)
        Me.btnMetaDataCsvToDb.TabIndex = 6
        Me.btnMetaDataCsvToDb.Text = "CSV 読込"
        Me.btnMetaDataCsvToDb.UseVisualStyleBackColor = True
        Me.btnMetaDataCsvToDb.Visible = False
        '
        'btnMetaDataDbToCsv
        '
        Me.btnMetaDataDbToCsv.Location = New System.Drawing.Point(658, 3)
        Me.btnMetaDataDbToCsv.Name = "btnMetaDataDbToCsv"
        Me.btnMetaDataDbToCsv.Size = New System.Drawing.Size(67, 23)
        Me.btnMetaDataDbToCsv.TabIndex = 5
        Me.btnMetaDataDbToCsv.Text = "CSV 書出"
        Me.btnMetaDataDbToCsv.UseVisualStyleBackColor = True
        '
        'btnMetaDataSerchDo
        '
        Me.btnMetaDataSerchDo.Location = New System.Drawing.Point(366, 3)
        Me.btnMetaDataSerchDo.Name = "btnMetaDataSerchDo"
        Me.btnMetaDataSerchDo.Size = New System.Drawing.Size(67, 23)
        Me.btnMetaDataSerchDo.TabIndex = 4
        Me.btnMetaDataSerchDo.Text = "絞込"
        Me.btnMetaDataSerchDo.UseVisualStyleBackColor = True
        '
        'textbMetaDataSerchStr
        '
        Me.textbMetaDataSerchStr.Location = New System.Drawing.Point(216, 5)
        Me.textbMetaDataSerchStr.Name = "textbMetaDataSerchStr"
        Me.textbMetaDataSerchStr.Size = New System.Drawing.Size(152, 19)
        Me.textbMetaDataSerchStr.TabIndex = 3
        '
        'cmbbxMetaDataSerchFieldMain
        '
        Me.cmbbxMetaDataSerchFieldMain.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbbxMetaDataSerchFieldMain.FormattingEnabled = True
        Me.cmbbxMetaDataSerchFieldMain.Location = New System.Drawing.Point(3, 5)
        Me.cmbbxMetaDataSerchFieldMain.Name = "cmbbxMetaDataSerchFieldMain"
        Me.cmbbxMetaDataSerchFieldMain.Size = New System.Drawing.Size(207, 20)
        Me.cmbbxMetaDataSerchFieldMain.TabIndex = 2
        '
        'grddatMetaData
        '
        Me.grddatMetaData.AllowUserToAddRows = False
        Me.grddatMetaData.AllowUserToDeleteRows = False
        Me.grddatMetaData.AllowUserToOrderColumns = True
        Me.grddatMetaData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grddatMetaData.Location = New System.Drawing.Point(4, 31)
        Me.grddatMetaData.Name = "grddatMetaData"
        Me.grddatMetaData.ReadOnly = True
        Me.grddatMetaData.RowTemplate.Height = 21
        Me.grddatMetaData.Size = New System.Drawing.Size(364, 32)
        Me.grddatMetaData.TabIndex = 0
        '
        'spltcTabpgMetaDataSub01
        '
        Me.spltcTabpgMetaDataSub01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltcTabpgMetaDataSub01.Location = New System.Drawing.Point(0, 0)
        Me.spltcTabpgMetaDataSub01.Name = "spltcTabpgMetaDataSub01"
        '
        'spltcTabpgMetaDataSub01.Panel1
        '
        Me.spltcTabpgMetaDataSub01.Panel1.Controls.Add(Me.txtbMetaData_Line04Flag)
        Me.spltcTabpgMetaDataSub01.Panel1.Controls.Add(Me.lblMetaData_Line01)
        Me.spltcTabpgMetaDataSub01.Panel1.Controls.Add(Me.lblMetaData_Line02)
        Me.spltcTabpgMetaDataSub01.Panel1.Controls.Add(Me.Label8)
        Me.spltcTabpgMetaDataSub01.Panel1.Controls.Add(Me.txtbMetaData_Line01)
        Me.spltcTabpgMetaDataSub01.Panel1.Controls.Add(Me.txtbMetaData_DbUpdate)
        Me.spltcTabpgMetaDataSub01.Panel1.Controls.Add(Me.Label7)
        Me.spltcTabpgMetaDataSub01.Panel1.Controls.Add(Me.txtbMetaData_Line03)
        Me.spltcTabpgMetaDataSub01.Panel1.Controls.Add(Me.Label9)
        Me.spltcTabpgMetaDataSub01.Panel1.Controls.Add(Me.txtbMetaData_Line04)
        Me.spltcTabpgMetaDataSub01.Panel1.Controls.Add(Me.Label6)
        Me.spltcTabpgMetaDataSub01.Panel1.Controls.Add(Me.txtbMetaData_Line05)
        Me.spltcTabpgMetaDataSub01.Panel1.Controls.Add(Me.Label10)
        Me.spltcTabpgMetaDataSub01.Panel1.Controls.Add(Me.txtbMetaData_Line06)
        Me.spltcTabpgMetaDataSub01.Panel1.Controls.Add(Me.Label5)
        Me.spltcTabpgMetaDataSub01.Panel1.Controls.Add(Me.txtbMetaData_Line07)
        Me.spltcTabpgMetaDataSub01.Panel1.Controls.Add(Me.Label11)
        Me.spltcTabpgMetaDataSub01.Panel1.Controls.Add(Me.txtbMetaData_Line08)
        Me.spltcTabpgMetaDataSub01.Panel1.Controls.Add(Me.Label4)
        Me.spltcTabpgMetaDataSub01.Panel1.Controls.Add(Me.txtbMetaData_Line09)
        Me.spltcTabpgMetaDataSub01.Panel1.Controls.Add(Me.Label12)
        Me.spltcTabpgMetaDataSub01.Panel1.Controls.Add(Me.txtbMetaData_Line10)
        Me.spltcTabpgMetaDataSub01.Panel1.Controls.Add(Me.Label3)
        Me.spltcTabpgMetaDataSub01.Panel1.Controls.Add(Me.txtbMetaData_Line11)
        Me.spltcTabpgMetaDataSub01.Panel1.Controls.Add(Me.Label13)
        Me.spltcTabpgMetaDataSub01.Panel1.Controls.Add(Me.txtbMetaData_Line12)
        Me.spltcTabpgMetaDataSub01.Panel1.Controls.Add(Me.Label2)
        Me.spltcTabpgMetaDataSub01.Panel1.Controls.Add(Me.txtbMetaData_Line13)
        Me.spltcTabpgMetaDataSub01.Panel1.Controls.Add(Me.Label14)
        Me.spltcTabpgMetaDataSub01.Panel1.Controls.Add(Me.txtbMetaData_Line14)
        Me.spltcTabpgMetaDataSub01.Panel1.Controls.Add(Me.Label1)
        Me.spltcTabpgMetaDataSub01.Panel1.Controls.Add(Me.txtbMetaData_Line15)
        Me.spltcTabpgMetaDataSub01.Panel1.Controls.Add(Me.Label15)
        Me.spltcTabpgMetaDataSub01.Panel1.Controls.Add(Me.txtbMetaData_Line16)
        Me.spltcTabpgMetaDataSub01.Panel1.Controls.Add(Me.txtbMetaData_Line02)
        Me.spltcTabpgMetaDataSub01.Panel1.Controls.Add(Me.Label18)
        Me.spltcTabpgMetaDataSub01.Panel1.Controls.Add(Me.Label16)
        Me.spltcTabpgMetaDataSub01.Panel1.Controls.Add(Me.txtbMetaData_Line17)
        Me.spltcTabpgMetaDataSub01.Panel1.Controls.Add(Me.txtbMetaData_Line20)
        Me.spltcTabpgMetaDataSub01.Panel1.Controls.Add(Me.txtbMetaData_Line18)
        Me.spltcTabpgMetaDataSub01.Panel1.Controls.Add(Me.Label17)
        Me.spltcTabpgMetaDataSub01.Panel1.Controls.Add(Me.txtbMetaData_Line19)
        '
        'spltcTabpgMetaDataSub01.Panel2
        '
        Me.spltcTabpgMetaDataSub01.Panel2.Controls.Add(Me.Label38)
        Me.spltcTabpgMetaDataSub01.Panel2.Controls.Add(Me.Label37)
        Me.spltcTabpgMetaDataSub01.Panel2.Controls.Add(Me.numupdnMetaData_PrnLbl_Left)
        Me.spltcTabpgMetaDataSub01.Panel2.Controls.Add(Me.numupdnMetaData_PrnLbl_Top)
        Me.spltcTabpgMetaDataSub01.Panel2.Controls.Add(Me.btnHelpCall)
        Me.spltcTabpgMetaDataSub01.Panel2.Controls.Add(Me.txtbMetadataSaveChk01)
        Me.spltcTabpgMetaDataSub01.Panel2.Controls.Add(Me.txtbMetaData_DbKey)
        Me.spltcTabpgMetaDataSub01.Panel2.Controls.Add(Me.txtbMetaData_Line31Flag)
        Me.spltcTabpgMetaDataSub01.Panel2.Controls.Add(Me.txtbMetaData_Line30Flag)
        Me.spltcTabpgMetaDataSub01.Panel2.Controls.Add(Me.txtbMetaData_Line29Flag)
        Me.spltcTabpgMetaDataSub01.Panel2.Controls.Add(Me.txtbMetaData_Line28Flag)
        Me.spltcTabpgMetaDataSub01.Panel2.Controls.Add(Me.btnMetaData_SaveDBXML)
        Me.spltcTabpgMetaDataSub01.Panel2.Controls.Add(Me.btnMetaData_ExportCSV)
        Me.spltcTabpgMetaDataSub01.Panel2.Controls.Add(Me.btnMetaData_PrnLbl)
        Me.spltcTabpgMetaDataSub01.Panel2.Controls.Add(Me.btnMetaData_ImportXML)
        Me.spltcTabpgMetaDataSub01.Panel2.Controls.Add(Me.txtbMetaData_Line27)
        Me.spltcTabpgMetaDataSub01.Panel2.Controls.Add(Me.btnMetaData_ExportXML)
        Me.spltcTabpgMetaDataSub01.Panel2.Controls.Add(Me.txtbMetaData_Line21)
        Me.spltcTabpgMetaDataSub01.Panel2.Controls.Add(Me.txtbMetaData_Line29)
        Me.spltcTabpgMetaDataSub01.Panel2.Controls.Add(Me.txtbMetaData_Line23)
        Me.spltcTabpgMetaDataSub01.Panel2.Controls.Add(Me.txtbMetaData_Line30)
        Me.spltcTabpgMetaDataSub01.Panel2.Controls.Add(Me.txtbMetaData_Line24)
        Me.spltcTabpgMetaDataSub01.Panel2.Controls.Add(Me.txtbMetaData_Line28)
        Me.spltcTabpgMetaDataSub01.Panel2.Controls.Add(Me.txtbMetaData_Line22)
        Me.spltcTabpgMetaDataSub01.Panel2.Controls.Add(Me.txtbMetaData_Line31)
        Me.spltcTabpgMetaDataSub01.Panel2.Controls.Add(Me.txtbMetaData_Line25)
        Me.spltcTabpgMetaDataSub01.Panel2.Controls.Add(Me.Label30)
        Me.spltcTabpgMetaDataSub01.Panel2.Controls.Add(Me.Label24)
        Me.spltcTabpgMetaDataSub01.Panel2.Controls.Add(Me.txtbMetaData_Line32)
        Me.spltcTabpgMetaDataSub01.Panel2.Controls.Add(Me.Label29)
        Me.spltcTabpgMetaDataSub01.Panel2.Controls.Add(Me.txtbMetaData_Line26)
        Me.spltcTabpgMetaDataSub01.Panel2.Controls.Add(Me.Label28)
        Me.spltcTabpgMetaDataSub01.Panel2.Controls.Add(Me.Label21)
        Me.spltcTabpgMetaDataSub01.Panel2.Controls.Add(Me.Label27)
        Me.spltcTabpgMetaDataSub01.Panel2.Controls.Add(Me.Label20)
        Me.spltcTabpgMetaDataSub01.Panel2.Controls.Add(Me.Label26)
        Me.spltcTabpgMetaDataSub01.Panel2.Controls.Add(Me.Label22)
        Me.spltcTabpgMetaDataSub01.Panel2.Controls.Add(Me.Label25)
        Me.spltcTabpgMetaDataSub01.Panel2.Controls.Add(Me.Label19)
        Me.spltcTabpgMetaDataSub01.Panel2.Controls.Add(Me.Label23)
        Me.spltcTabpgMetaDataSub01.Size = New System.Drawing.Size(748, 392)
        Me.spltcTabpgMetaDataSub01.SplitterDistance = 385
        Me.spltcTabpgMetaDataSub01.TabIndex = 0
        '
        'txtbMetaData_Line04Flag
        '
        Me.txtbMetaData_Line04Flag.Location = New System.Drawing.Point(97, 77)
        Me.txtbMetaData_Line04Flag.Name = "txtbMetaData_Line04Flag"
        Me.txtbMetaData_Line04Flag.Size = New System.Drawing.Size(38, 19)
        Me.txtbMetaData_Line04Flag.TabIndex = 21
        Me.txtbMetaData_Line04Flag.Text = "0"
        Me.txtbMetaData_Line04Flag.Visible = False
        '
        'lblMetaData_Line01
        '
        Me.lblMetaData_Line01.AutoSize = True
        Me.lblMetaData_Line01.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMetaData_Line01.Location = New System.Drawing.Point(13, 7)
        Me.lblMetaData_Line01.Name = "lblMetaData_Line01"
        Me.lblMetaData_Line01.Size = New System.Drawing.Size(122, 12)
        Me.lblMetaData_Line01.TabIndex = 3
        Me.lblMetaData_Line01.Text = "広告事業者コード (4)"
        '
        'lblMetaData_Line02
        '
        Me.lblMetaData_Line02.AutoSize = True
        Me.lblMetaData_Line02.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMetaData_Line02.Location = New System.Drawing.Point(13, 24)
        Me.lblMetaData_Line02.Name = "lblMetaData_Line02"
        Me.lblMetaData_Line02.Size = New System.Drawing.Size(74, 12)
        Me.lblMetaData_Line02.TabIndex = 3
        Me.lblMetaData_Line02.Text = "素材コード (6)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(13, 205)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(99, 12)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "制作会社名 (40)"
        '
        'txtbMetaData_Line01
        '
        Me.txtbMetaData_Line01.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtbMetaData_Line01.Location = New System.Drawing.Point(150, 4)
        Me.txtbMetaData_Line01.MaxLength = 4
        Me.txtbMetaData_Line01.Name = "txtbMetaData_Line01"
        Me.txtbMetaData_Line01.Size = New System.Drawing.Size(157, 19)
        Me.txtbMetaData_Line01.TabIndex = 0
        '
        'txtbMetaData_DbUpdate
        '
        Me.txtbMetaData_DbUpdate.Location = New System.Drawing.Point(15, 370)
        Me.txtbMetaData_DbUpdate.Name = "txtbMetaData_DbUpdate"
        Me.txtbMetaData_DbUpdate.Size = New System.Drawing.Size(134, 19)
        Me.txtbMetaData_DbUpdate.TabIndex = 41
        Me.txtbMetaData_DbUpdate.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(13, 154)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(130, 12)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "制作広告会社コード(4)"
        '
        'txtbMetaData_Line03
        '
        Me.txtbMetaData_Line03.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtbMetaData_Line03.Location = New System.Drawing.Point(150, 38)
        Me.txtbMetaData_Line03.MaxLength = 60
        Me.txtbMetaData_Line03.Name = "txtbMetaData_Line03"
        Me.txtbMetaData_Line03.Size = New System.Drawing.Size(157, 19)
        Me.txtbMetaData_Line03.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(13, 188)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(109, 12)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "制作会社コード (4)"
        '
        'txtbMetaData_Line04
        '
        Me.txtbMetaData_Line04.BackColor = System.Drawing.Color.White
        Me.txtbMetaData_Line04.Location = New System.Drawing.Point(150, 57)
        Me.txtbMetaData_Line04.MaxLength = 200
        Me.txtbMetaData_Line04.Multiline = True
        Me.txtbMetaData_Line04.Name = "txtbMetaData_Line04"
        Me.txtbMetaData_Line04.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtbMetaData_Line04.Size = New System.Drawing.Size(157, 43)
        Me.txtbMetaData_Line04.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(13, 171)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(125, 12)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "制作広告会社名 (40)"
        '
        'txtbMetaData_Line05
        '
        Me.txtbMetaData_Line05.BackColor = System.Drawing.Color.White
        Me.txtbMetaData_Line05.Location = New System.Drawing.Point(150, 100)
        Me.txtbMetaData_Line05.MaxLength = 40
        Me.txtbMetaData_Line05.Name = "txtbMetaData_Line05"
        Me.txtbMetaData_Line05.Size = New System.Drawing.Size(157, 19)
        Me.txtbMetaData_Line05.TabIndex = 4
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(13, 222)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(71, 12)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "素材秒数 (4)"
        '
        'txtbMetaData_Line06
        '
        Me.txtbMetaData_Line06.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtbMetaData_Line06.Location = New System.Drawing.Point(150, 134)
        Me.txtbMetaData_Line06.MaxLength = 40
        Me.txtbMetaData_Line06.Name = "txtbMetaData_Line06"
        Me.txtbMetaData_Line06.Size = New System.Drawing.Size(157, 19)
        Me.txtbMetaData_Line06.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(13, 120)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(122, 12)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "素材広告主コード (4)"
        '
        'txtbMetaData_Line07
        '
        Me.txtbMetaData_Line07.BackColor = System.Drawing.Color.White
        Me.txtbMetaData_Line07.Location = New System.Drawing.Point(150, 117)
        Me.txtbMetaData_Line07.MaxLength = 4
        Me.txtbMetaData_Line07.Name = "txtbMetaData_Line07"
        Me.txtbMetaData_Line07.Size = New System.Drawing.Size(157, 19)
        Me.txtbMetaData_Line07.TabIndex = 5
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(13, 256)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(112, 12)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "素材種類区分 (16)"
        '
        'txtbMetaData_Line08
        '
        Me.txtbMetaData_Line08.BackColor = System.Drawing.Color.White
        Me.txtbMetaData_Line08.Location = New System.Drawing.Point(150, 168)
        Me.txtbMetaData_Line08.MaxLength = 40
        Me.txtbMetaData_Line08.Name = "txtbMetaData_Line08"
        Me.txtbMetaData_Line08.Size = New System.Drawing.Size(157, 19)
        Me.txtbMetaData_Line08.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(13, 137)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 12)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "素材広告主名 (40)"
        '
        'txtbMetaData_Line09
        '
        Me.txtbMetaData_Line09.BackColor = System.Drawing.Color.White
        Me.txtbMetaData_Line09.Location = New System.Drawing.Point(150, 151)
        Me.txtbMetaData_Line09.MaxLength = 4
        Me.txtbMetaData_Line09.Name = "txtbMetaData_Line09"
        Me.txtbMetaData_Line09.Size = New System.Drawing.Size(157, 19)
        Me.txtbMetaData_Line09.TabIndex = 7
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(13, 239)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(130, 12)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "素材種類区分コード(2)"
        '
        'txtbMetaData_Line10
        '
        Me.txtbMetaData_Line10.BackColor = System.Drawing.Color.White
        Me.txtbMetaData_Line10.Location = New System.Drawing.Point(150, 202)
        Me.txtbMetaData_Line10.MaxLength = 40
        Me.txtbMetaData_Line10.Name = "txtbMetaData_Line10"
        Me.txtbMetaData_Line10.Size = New System.Drawing.Size(157, 19)
        Me.txtbMetaData_Line10.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(13, 103)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "商品名 (40)"
        '
        'txtbMetaData_Line11
        '
        Me.txtbMetaData_Line11.BackColor = System.Drawing.Color.White
        Me.txtbMetaData_Line11.Location = New System.Drawing.Point(150, 185)
        Me.txtbMetaData_Line11.MaxLength = 4
        Me.txtbMetaData_Line11.Name = "txtbMetaData_Line11"
        Me.txtbMetaData_Line11.Size = New System.Drawing.Size(157, 19)
        Me.txtbMetaData_Line11.TabIndex = 9
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(13, 290)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(106, 12)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "ドロップフレーム (3)"
        '
        'txtbMetaData_Line12
        '
        Me.txtbMetaData_Line12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtbMetaData_Line12.Location = New System.Drawing.Point(150, 219)
        Me.txtbMetaData_Line12.MaxLength = 4
        Me.txtbMetaData_Line12.Name = "txtbMetaData_Line12"
        Me.txtbMetaData_Line12.Size = New System.Drawing.Size(157, 19)
        Me.txtbMetaData_Line12.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "ＣＭ作品名 (200)"
        '
        'txtbMetaData_Line13
        '
        Me.txtbMetaData_Line13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtbMetaData_Line13.Location = New System.Drawing.Point(150, 253)
        Me.txtbMetaData_Line13.MaxLength = 16
        Me.txtbMetaData_Line13.Name = "txtbMetaData_Line13"
        Me.txtbMetaData_Line13.Size = New System.Drawing.Size(157, 19)
        Me.txtbMetaData_Line13.TabIndex = 13
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(13, 273)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(136, 12)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "ドロップフレームコード (1)"
        '
        'txtbMetaData_Line14
        '
        Me.txtbMetaData_Line14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtbMetaData_Line14.Location = New System.Drawing.Point(150, 236)
        Me.txtbMetaData_Line14.MaxLength = 2
        Me.txtbMetaData_Line14.Name = "txtbMetaData_Line14"
        Me.txtbMetaData_Line14.Size = New System.Drawing.Size(157, 19)
        Me.txtbMetaData_Line14.TabIndex = 12
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "ＣＭ素材名 (60)"
        '
        'txtbMetaData_Line15
        '
        Me.txtbMetaData_Line15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtbMetaData_Line15.Location = New System.Drawing.Point(150, 287)
        Me.txtbMetaData_Line15.MaxLength = 3
        Me.txtbMetaData_Line15.Name = "txtbMetaData_Line15"
        Me.txtbMetaData_Line15.Size = New System.Drawing.Size(157, 19)
        Me.txtbMetaData_Line15.TabIndex = 15
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.Location = New System.Drawing.Point(13, 324)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(106, 12)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "ＨＤ／ＳＤ区分 (2)"
        '
        'txtbMetaData_Line16
        '
        Me.txtbMetaData_Line16.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtbMetaData_Line16.Location = New System.Drawing.Point(150, 270)
        Me.txtbMetaData_Line16.MaxLength = 1
        Me.txtbMetaData_Line16.Name = "txtbMetaData_Line16"
        Me.txtbMetaData_Line16.Size = New System.Drawing.Size(157, 19)
        Me.txtbMetaData_Line16.TabIndex = 14
        '
        'txtbMetaData_Line02
        '
        Me.txtbMetaData_Line02.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtbMetaData_Line02.Location = New System.Drawing.Point(150, 21)
        Me.txtbMetaData_Line02.MaxLength = 6
        Me.txtbMetaData_Line02.Name = "txtbMetaData_Line02"
        Me.txtbMetaData_Line02.Size = New System.Drawing.Size(157, 19)
        Me.txtbMetaData_Line02.TabIndex = 1
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.Location = New System.Drawing.Point(13, 341)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(131, 12)
        Me.Label18.TabIndex = 3
        Me.Label18.Text = "アスペクトレートコード(1)"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.Location = New System.Drawing.Point(13, 305)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(131, 12)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "ＨＤ／ＳＤ区分コード(1)"
        '
        'txtbMetaData_Line17
        '
        Me.txtbMetaData_Line17.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtbMetaData_Line17.Location = New System.Drawing.Point(150, 321)
        Me.txtbMetaData_Line17.MaxLength = 2
        Me.txtbMetaData_Line17.Name = "txtbMetaData_Line17"
        Me.txtbMetaData_Line17.Size = New System.Drawing.Size(157, 19)
        Me.txtbMetaData_Line17.TabIndex = 17
        '
        'txtbMetaData_Line20
        '
        Me.txtbMetaData_Line20.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtbMetaData_Line20.Location = New System.Drawing.Point(150, 338)
        Me.txtbMetaData_Line20.MaxLength = 1
        Me.txtbMetaData_Line20.Name = "txtbMetaData_Line20"
        Me.txtbMetaData_Line20.Size = New System.Drawing.Size(157, 19)
        Me.txtbMetaData_Line20.TabIndex = 18
        '
        'txtbMetaData_Line18
        '
        Me.txtbMetaData_Line18.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtbMetaData_Line18.Location = New System.Drawing.Point(150, 302)
        Me.txtbMetaData_Line18.MaxLength = 1
        Me.txtbMetaData_Line18.Name = "txtbMetaData_Line18"
        Me.txtbMetaData_Line18.Size = New System.Drawing.Size(157, 19)
        Me.txtbMetaData_Line18.TabIndex = 16
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.Location = New System.Drawing.Point(13, 358)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(106, 12)
        Me.Label17.TabIndex = 3
        Me.Label17.Text = "アスペクトレート (8)"
        '
        'txtbMetaData_Line19
        '
        Me.txtbMetaData_Line19.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtbMetaData_Line19.Location = New System.Drawing.Point(150, 355)
        Me.txtbMetaData_Line19.MaxLength = 8
        Me.txtbMetaData_Line19.Name = "txtbMetaData_Line19"
        Me.txtbMetaData_Line19.Size = New System.Drawing.Size(157, 19)
        Me.txtbMetaData_Line19.TabIndex = 19
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(183, 369)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(17, 12)
        Me.Label38.TabIndex = 45
        Me.Label38.Text = "左"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(183, 343)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(17, 12)
        Me.Label37.TabIndex = 44
        Me.Label37.Text = "上"
        '
        'numupdnMetaData_PrnLbl_Left
        '
        Me.numupdnMetaData_PrnLbl_Left.Location = New System.Drawing.Point(206, 367)
        Me.numupdnMetaData_PrnLbl_Left.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numupdnMetaData_PrnLbl_Left.Minimum = New Decimal(New Integer() {999, 0, 0, -2147483648})
        Me.numupdnMetaData_PrnLbl_Left.Name = "numupdnMetaData_PrnLbl_Left"
        Me.numupdnMetaData_PrnLbl_Left.Size = New System.Drawing.Size(46, 19)
        Me.numupdnMetaData_PrnLbl_Left.TabIndex = 43
        Me.numupdnMetaData_PrnLbl_Left.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'numupdnMetaData_PrnLbl_Top
        '
        Me.numupdnMetaData_PrnLbl_Top.Location = New System.Drawing.Point(206, 342)
        Me.numupdnMetaData_PrnLbl_Top.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numupdnMetaData_PrnLbl_Top.Minimum = New Decimal(New Integer() {999, 0, 0, -2147483648})
        Me.numupdnMetaData_PrnLbl_Top.Name = "numupdnMetaData_PrnLbl_Top"
        Me.numupdnMetaData_PrnLbl_Top.Size = New System.Drawing.Size(46, 19)
        Me.numupdnMetaData_PrnLbl_Top.TabIndex = 42
        Me.numupdnMetaData_PrnLbl_Top.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnHelpCall
        '
        Me.btnHelpCall.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnHelpCall.Location = New System.Drawing.Point(10, 338)
        Me.btnHelpCall.Name = "btnHelpCall"
        Me.btnHelpCall.Size = New System.Drawing.Size(23, 23)
        Me.btnHelpCall.TabIndex = 11
        Me.btnHelpCall.Text = "？"
        Me.btnHelpCall.UseVisualStyleBackColor = True
        '
        'txtbMetadataSaveChk01
        '
        Me.txtbMetadataSaveChk01.Location = New System.Drawing.Point(10, 227)
        Me.txtbMetadataSaveChk01.Name = "txtbMetadataSaveChk01"
        Me.txtbMetadataSaveChk01.Size = New System.Drawing.Size(38, 19)
        Me.txtbMetadataSaveChk01.TabIndex = 20
        Me.txtbMetadataSaveChk01.Text = "0"
        Me.txtbMetadataSaveChk01.Visible = False
        '
        'txtbMetaData_DbKey
        '
        Me.txtbMetaData_DbKey.Location = New System.Drawing.Point(10, 268)
        Me.txtbMetaData_DbKey.Name = "txtbMetaData_DbKey"
        Me.txtbMetaData_DbKey.Size = New System.Drawing.Size(38, 19)
        Me.txtbMetaData_DbKey.TabIndex = 40
        Me.txtbMetaData_DbKey.Visible = False
        '
        'txtbMetaData_Line31Flag
        '
        Me.txtbMetaData_Line31Flag.Location = New System.Drawing.Point(96, 268)
        Me.txtbMetaData_Line31Flag.Name = "txtbMetaData_Line31Flag"
        Me.txtbMetaData_Line31Flag.Size = New System.Drawing.Size(38, 19)
        Me.txtbMetaData_Line31Flag.TabIndex = 21
        Me.txtbMetaData_Line31Flag.Text = "0"
        Me.txtbMetaData_Line31Flag.Visible = False
        '
        'txtbMetaData_Line30Flag
        '
        Me.txtbMetaData_Line30Flag.Location = New System.Drawing.Point(96, 227)
        Me.txtbMetaData_Line30Flag.Name = "txtbMetaData_Line30Flag"
        Me.txtbMetaData_Line30Flag.Size = New System.Drawing.Size(38, 19)
        Me.txtbMetaData_Line30Flag.TabIndex = 21
        Me.txtbMetaData_Line30Flag.Text = "0"
        Me.txtbMetaData_Line30Flag.Visible = False
        '
        'txtbMetaData_Line29Flag
        '
        Me.txtbMetaData_Line29Flag.Location = New System.Drawing.Point(96, 186)
        Me.txtbMetaData_Line29Flag.Name = "txtbMetaData_Line29Flag"
        Me.txtbMetaData_Line29Flag.Size = New System.Drawing.Size(38, 19)
        Me.txtbMetaData_Line29Flag.TabIndex = 21
        Me.txtbMetaData_Line29Flag.Text = "0"
        Me.txtbMetaData_Line29Flag.Visible = False
        '
        'txtbMetaData_Line28Flag
        '
        Me.txtbMetaData_Line28Flag.Location = New System.Drawing.Point(96, 128)
        Me.txtbMetaData_Line28Flag.Name = "txtbMetaData_Line28Flag"
        Me.txtbMetaData_Line28Flag.Size = New System.Drawing.Size(38, 19)
        Me.txtbMetaData_Line28Flag.TabIndex = 21
        Me.txtbMetaData_Line28Flag.Text = "0"
        Me.txtbMetaData_Line28Flag.Visible = False
        '
        'btnMetaData_SaveDBXML
        '
        Me.btnMetaData_SaveDBXML.Location = New System.Drawing.Point(39, 338)
        Me.btnMetaData_SaveDBXML.Name = "btnMetaData_SaveDBXML"
        Me.btnMetaData_SaveDBXML.Size = New System.Drawing.Size(67, 23)
        Me.btnMetaData_SaveDBXML.TabIndex = 13
        Me.btnMetaData_SaveDBXML.Text = "DB保存"
        Me.btnMetaData_SaveDBXML.UseVisualStyleBackColor = True
        '
        'btnMetaData_ExportCSV
        '
        Me.btnMetaData_ExportCSV.Location = New System.Drawing.Point(10, 364)
        Me.btnMetaData_ExportCSV.Name = "btnMetaData_ExportCSV"
        Me.btnMetaData_ExportCSV.Size = New System.Drawing.Size(67, 23)
        Me.btnMetaData_ExportCSV.TabIndex = 39
        Me.btnMetaData_ExportCSV.Text = "CSV 書出"
        Me.btnMetaData_ExportCSV.UseVisualStyleBackColor = True
        Me.btnMetaData_ExportCSV.Visible = False
        '
        'btnMetaData_PrnLbl
        '
        Me.btnMetaData_PrnLbl.Location = New System.Drawing.Point(185, 313)
        Me.btnMetaData_PrnLbl.Name = "btnMetaData_PrnLbl"
        Me.btnMetaData_PrnLbl.Size = New System.Drawing.Size(67, 23)
        Me.btnMetaData_PrnLbl.TabIndex = 38
        Me.btnMetaData_PrnLbl.Text = "ラベル印刷"
        Me.btnMetaData_PrnLbl.UseVisualStyleBackColor = True
        '
        'btnMetaData_ImportXML
        '
        Me.btnMetaData_ImportXML.Location = New System.Drawing.Point(317, 230)
        Me.btnMetaData_ImportXML.Name = "btnMetaData_ImportXML"
        Me.btnMetaData_ImportXML.Size = New System.Drawing.Size(67, 23)
        Me.btnMetaData_ImportXML.TabIndex = 37
        Me.btnMetaData_ImportXML.Text = "XML 読込"
        Me.btnMetaData_ImportXML.UseVisualStyleBackColor = True
        Me.btnMetaData_ImportXML.Visible = False
        '
        'txtbMetaData_Line27
        '
        Me.txtbMetaData_Line27.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtbMetaData_Line27.Location = New System.Drawing.Point(145, 108)
        Me.txtbMetaData_Line27.MaxLength = 14
        Me.txtbMetaData_Line27.Name = "txtbMetaData_Line27"
        Me.txtbMetaData_Line27.Size = New System.Drawing.Size(157, 19)
        Me.txtbMetaData_Line27.TabIndex = 6
        '
        'btnMetaData_ExportXML
        '
        Me.btnMetaData_ExportXML.Location = New System.Drawing.Point(39, 313)
        Me.btnMetaData_ExportXML.Name = "btnMetaData_ExportXML"
        Me.btnMetaData_ExportXML.Size = New System.Drawing.Size(67, 23)
        Me.btnMetaData_ExportXML.TabIndex = 12
        Me.btnMetaData_ExportXML.Text = "XML 書出"
        Me.btnMetaData_ExportXML.UseVisualStyleBackColor = True
        '
        'txtbMetaData_Line21
        '
        Me.txtbMetaData_Line21.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtbMetaData_Line21.Location = New System.Drawing.Point(145, 21)
        Me.txtbMetaData_Line21.MaxLength = 10
        Me.txtbMetaData_Line21.Name = "txtbMetaData_Line21"
        Me.txtbMetaData_Line21.Size = New System.Drawing.Size(157, 19)
        Me.txtbMetaData_Line21.TabIndex = 1
        '
        'txtbMetaData_Line29
        '
        Me.txtbMetaData_Line29.BackColor = System.Drawing.Color.White
        Me.txtbMetaData_Line29.Location = New System.Drawing.Point(145, 168)
        Me.txtbMetaData_Line29.MaxLength = 200
        Me.txtbMetaData_Line29.Multiline = True
        Me.txtbMetaData_Line29.Name = "txtbMetaData_Line29"
        Me.txtbMetaData_Line29.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtbMetaData_Line29.Size = New System.Drawing.Size(157, 43)
        Me.txtbMetaData_Line29.TabIndex = 8
        '
        'txtbMetaData_Line23
        '
        Me.txtbMetaData_Line23.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtbMetaData_Line23.Location = New System.Drawing.Point(145, 40)
        Me.txtbMetaData_Line23.MaxLength = 8
        Me.txtbMetaData_Line23.Name = "txtbMetaData_Line23"
        Me.txtbMetaData_Line23.Size = New System.Drawing.Size(157, 19)
        Me.txtbMetaData_Line23.TabIndex = 2
        '
        'txtbMetaData_Line30
        '
        Me.txtbMetaData_Line30.BackColor = System.Drawing.Color.White
        Me.txtbMetaData_Line30.Location = New System.Drawing.Point(145, 210)
        Me.txtbMetaData_Line30.MaxLength = 200
        Me.txtbMetaData_Line30.Multiline = True
        Me.txtbMetaData_Line30.Name = "txtbMetaData_Line30"
        Me.txtbMetaData_Line30.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtbMetaData_Line30.Size = New System.Drawing.Size(157, 43)
        Me.txtbMetaData_Line30.TabIndex = 9
        '
        'txtbMetaData_Line24
        '
        Me.txtbMetaData_Line24.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtbMetaData_Line24.Location = New System.Drawing.Point(145, 74)
        Me.txtbMetaData_Line24.MaxLength = 4
        Me.txtbMetaData_Line24.Name = "txtbMetaData_Line24"
        Me.txtbMetaData_Line24.Size = New System.Drawing.Size(157, 19)
        Me.txtbMetaData_Line24.TabIndex = 4
        '
        'txtbMetaData_Line28
        '
        Me.txtbMetaData_Line28.BackColor = System.Drawing.Color.White
        Me.txtbMetaData_Line28.Location = New System.Drawing.Point(145, 128)
        Me.txtbMetaData_Line28.MaxLength = 200
        Me.txtbMetaData_Line28.Multiline = True
        Me.txtbMetaData_Line28.Name = "txtbMetaData_Line28"
        Me.txtbMetaData_Line28.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtbMetaData_Line28.Size = New System.Drawing.Size(157, 43)
        Me.txtbMetaData_Line28.TabIndex = 7
        '
        'txtbMetaData_Line22
        '
        Me.txtbMetaData_Line22.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtbMetaData_Line22.Location = New System.Drawing.Point(145, 4)
        Me.txtbMetaData_Line22.MaxLength = 1
        Me.txtbMetaData_Line22.Name = "txtbMetaData_Line22"
        Me.txtbMetaData_Line22.Size = New System.Drawing.Size(157, 19)
        Me.txtbMetaData_Line22.TabIndex = 0
        '
        'txtbMetaData_Line31
        '
        Me.txtbMetaData_Line31.BackColor = System.Drawing.Color.White
        Me.txtbMetaData_Line31.Location = New System.Drawing.Point(145, 250)
        Me.txtbMetaData_Line31.MaxLength = 200
        Me.txtbMetaData_Line31.Multiline = True
        Me.txtbMetaData_Line31.Name = "txtbMetaData_Line31"
        Me.txtbMetaData_Line31.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtbMetaData_Line31.Size = New System.Drawing.Size(157, 43)
        Me.txtbMetaData_Line31.TabIndex = 10
        '
        'txtbMetaData_Line25
        '
        Me.txtbMetaData_Line25.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtbMetaData_Line25.Location = New System.Drawing.Point(145, 57)
        Me.txtbMetaData_Line25.MaxLength = 1
        Me.txtbMetaData_Line25.Name = "txtbMetaData_Line25"
        Me.txtbMetaData_Line25.Size = New System.Drawing.Size(157, 19)
        Me.txtbMetaData_Line25.TabIndex = 3
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label30.Location = New System.Drawing.Point(8, 294)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(126, 12)
        Me.Label30.TabIndex = 24
        Me.Label30.Text = "メタデータバージョン (3)"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.Location = New System.Drawing.Point(8, 94)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(86, 12)
        Me.Label24.TabIndex = 23
        Me.Label24.Text = "登録日時 (14)"
        '
        'txtbMetaData_Line32
        '
        Me.txtbMetaData_Line32.Location = New System.Drawing.Point(145, 291)
        Me.txtbMetaData_Line32.MaxLength = 3
        Me.txtbMetaData_Line32.Name = "txtbMetaData_Line32"
        Me.txtbMetaData_Line32.Size = New System.Drawing.Size(157, 19)
        Me.txtbMetaData_Line32.TabIndex = 11
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label29.Location = New System.Drawing.Point(8, 171)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(108, 12)
        Me.Label29.TabIndex = 22
        Me.Label29.Text = "ユーザーエリア１ (200)"
        '
        'txtbMetaData_Line26
        '
        Me.txtbMetaData_Line26.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtbMetaData_Line26.Location = New System.Drawing.Point(145, 91)
        Me.txtbMetaData_Line26.MaxLength = 14
        Me.txtbMetaData_Line26.Name = "txtbMetaData_Line26"
        Me.txtbMetaData_Line26.Size = New System.Drawing.Size(157, 19)
        Me.txtbMetaData_Line26.TabIndex = 5
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label28.Location = New System.Drawing.Point(8, 128)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(59, 12)
        Me.Label28.TabIndex = 27
        Me.Label28.Text = "備考 (200)"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.Location = New System.Drawing.Point(8, 43)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(108, 12)
        Me.Label21.TabIndex = 26
        Me.Label21.Text = "スタートタイムコード(8)"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label27.Location = New System.Drawing.Point(8, 213)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(108, 12)
        Me.Label27.TabIndex = 25
        Me.Label27.Text = "ユーザーエリア２ (200)"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.Location = New System.Drawing.Point(8, 7)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(109, 12)
        Me.Label20.TabIndex = 16
        Me.Label20.Text = "音声区分コード (1)"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label26.Location = New System.Drawing.Point(8, 111)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(86, 12)
        Me.Label26.TabIndex = 18
        Me.Label26.Text = "更新日時 (14)"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.Location = New System.Drawing.Point(8, 77)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(79, 12)
        Me.Label22.TabIndex = 17
        Me.Label22.Text = "字幕有無 (4)"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.Location = New System.Drawing.Point(8, 253)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(108, 12)
        Me.Label25.TabIndex = 21
        Me.Label25.Text = "ユーザーエリア３ (200)"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.Location = New System.Drawing.Point(8, 24)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(86, 12)
        Me.Label19.TabIndex = 20
        Me.Label19.Text = "音声区分 (10)"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label23.Location = New System.Drawing.Point(8, 60)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(109, 12)
        Me.Label23.TabIndex = 19
        Me.Label23.Text = "字幕有無コード (1)"
        '
        'tabpgCode
        '
        Me.tabpgCode.Controls.Add(Me.btnCode_RowAdd)
        Me.tabpgCode.Controls.Add(Me.btnCode_RowDel)
        Me.tabpgCode.Controls.Add(Me.txtbCode_DbKey)
        Me.tabpgCode.Controls.Add(Me.btnCodeReload)
        Me.tabpgCode.Controls.Add(Me.txtbCode_ChkAddRow)
        Me.tabpgCode.Controls.Add(Me.txtbCode_ChkChengeRow)
        Me.tabpgCode.Controls.Add(Me.cmbbxCodeSelectTableSub)
        Me.tabpgCode.Controls.Add(Me.cmbbxCodeSelectTableMain)
        Me.tabpgCode.Controls.Add(Me.grddatCode)
        Me.tabpgCode.Location = New System.Drawing.Point(4, 22)
        Me.tabpgCode.Name = "tabpgCode"
        Me.tabpgCode.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpgCode.Size = New System.Drawing.Size(756, 499)
        Me.tabpgCode.TabIndex = 2
        Me.tabpgCode.Text = "Code"
        Me.tabpgCode.UseVisualStyleBackColor = True
        '
        'btnCode_RowAdd
        '
        Me.btnCode_RowAdd.Location = New System.Drawing.Point(362, 3)
        Me.btnCode_RowAdd.Name = "btnCode_RowAdd"
        Me.btnCode_RowAdd.Size = New System.Drawing.Size(75, 23)
        Me.btnCode_RowAdd.TabIndex = 10
        Me.btnCode_RowAdd.Text = "行追加"
        Me.btnCode_RowAdd.UseVisualStyleBackColor = True
        '
        'btnCode_RowDel
        '
        Me.btnCode_RowDel.Location = New System.Drawing.Point(443, 4)
        Me.btnCode_RowDel.Name = "btnCode_RowDel"
        Me.btnCode_RowDel.Size = New System.Drawing.Size(75, 23)
        Me.btnCode_RowDel.TabIndex = 9
        Me.btnCode_RowDel.Text = "行削除"
        Me.btnCode_RowDel.UseVisualStyleBackColor = True
        '
        'txtbCode_DbKey
        '
        Me.txtbCode_DbKey.Location = New System.Drawing.Point(616, 32)
        Me.txtbCode_DbKey.Name = "txtbCode_DbKey"
        Me.txtbCode_DbKey.Size = New System.Drawing.Size(40, 19)
        Me.txtbCode_DbKey.TabIndex = 7
        Me.txtbCode_DbKey.Visible = False
        '
        'btnCodeReload
        '
        Me.btnCodeReload.Location = New System.Drawing.Point(281, 4)
        Me.btnCodeReload.Name = "btnCodeReload"
        Me.btnCodeReload.Size = New System.Drawing.Size(75, 23)
        Me.btnCodeReload.TabIndex = 6
        Me.btnCodeReload.Text = "再読込"
        Me.btnCodeReload.UseVisualStyleBackColor = True
        '
        'txtbCode_ChkAddRow
        '
        Me.txtbCode_ChkAddRow.Location = New System.Drawing.Point(708, 32)
        Me.txtbCode_ChkAddRow.Name = "txtbCode_ChkAddRow"
        Me.txtbCode_ChkAddRow.Size = New System.Drawing.Size(40, 19)
        Me.txtbCode_ChkAddRow.TabIndex = 5
        Me.txtbCode_ChkAddRow.Text = "-1"
        Me.txtbCode_ChkAddRow.Visible = False
        '
        'txtbCode_ChkChengeRow
        '
        Me.txtbCode_ChkChengeRow.Location = New System.Drawing.Point(662, 32)
        Me.txtbCode_ChkChengeRow.Name = "txtbCode_ChkChengeRow"
        Me.txtbCode_ChkChengeRow.Size = New System.Drawing.Size(40, 19)
        Me.txtbCode_ChkChengeRow.TabIndex = 4
        Me.txtbCode_ChkChengeRow.Text = "-1"
        Me.txtbCode_ChkChengeRow.Visible = False
        '
        'cmbbxCodeSelectTableSub
        '
        Me.cmbbxCodeSelectTableSub.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbbxCodeSelectTableSub.FormattingEnabled = True
        Me.cmbbxCodeSelectTableSub.Location = New System.Drawing.Point(562, 6)
        Me.cmbbxCodeSelectTableSub.Name = "cmbbxCodeSelectTableSub"
        Me.cmbbxCodeSelectTableSub.Size = New System.Drawing.Size(186, 20)
        Me.cmbbxCodeSelectTableSub.TabIndex = 3
        Me.cmbbxCodeSelectTableSub.Visible = False
        '
        'cmbbxCodeSelectTableMain
        '
        Me.cmbbxCodeSelectTableMain.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbbxCodeSelectTableMain.FormattingEnabled = True
        Me.cmbbxCodeSelectTableMain.Location = New System.Drawing.Point(8, 6)
        Me.cmbbxCodeSelectTableMain.Name = "cmbbxCodeSelectTableMain"
        Me.cmbbxCodeSelectTableMain.Size = New System.Drawing.Size(267, 20)
        Me.cmbbxCodeSelectTableMain.TabIndex = 2
        '
        'grddatCode
        '
        Me.grddatCode.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grddatCode.Location = New System.Drawing.Point(8, 33)
        Me.grddatCode.Name = "grddatCode"
        Me.grddatCode.RowTemplate.Height = 21
        Me.grddatCode.Size = New System.Drawing.Size(574, 312)
        Me.grddatCode.TabIndex = 0
        '
        'tabpgSetting
        '
        Me.tabpgSetting.Controls.Add(Me.btnSettingSave)
        Me.tabpgSetting.Controls.Add(Me.txtbSettingSaveChk01)
        Me.tabpgSetting.Controls.Add(Me.grpbxSetting_MySQL)
        Me.tabpgSetting.Location = New System.Drawing.Point(4, 22)
        Me.tabpgSetting.Name = "tabpgSetting"
        Me.tabpgSetting.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpgSetting.Size = New System.Drawing.Size(756, 499)
        Me.tabpgSetting.TabIndex = 3
        Me.tabpgSetting.Text = "Setting"
        Me.tabpgSetting.UseVisualStyleBackColor = True
        '
        'btnSettingSave
        '
        Me.btnSettingSave.Location = New System.Drawing.Point(8, 8)
        Me.btnSettingSave.Name = "btnSettingSave"
        Me.btnSettingSave.Size = New System.Drawing.Size(67, 23)
        Me.btnSettingSave.TabIndex = 0
        Me.btnSettingSave.Text = "設定保存"
        Me.btnSettingSave.UseVisualStyleBackColor = True
        '
        'txtbSettingSaveChk01
        '
        Me.txtbSettingSaveChk01.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtbSettingSaveChk01.Location = New System.Drawing.Point(456, 8)
        Me.txtbSettingSaveChk01.Name = "txtbSettingSaveChk01"
        Me.txtbSettingSaveChk01.Size = New System.Drawing.Size(100, 19)
        Me.txtbSettingSaveChk01.TabIndex = 7
        Me.txtbSettingSaveChk01.Text = "0"
        Me.txtbSettingSaveChk01.Visible = False
        '
        'grpbxSetting_MySQL
        '
        Me.grpbxSetting_MySQL.Controls.Add(Me.textbSettingPort)
        Me.grpbxSetting_MySQL.Controls.Add(Me.textbSettingHostName)
        Me.grpbxSetting_MySQL.Controls.Add(Me.textbSettingSchema)
        Me.grpbxSetting_MySQL.Controls.Add(Me.Label34)
        Me.grpbxSetting_MySQL.Controls.Add(Me.textbSettingPrefix)
        Me.grpbxSetting_MySQL.Controls.Add(Me.textbSettingID)
        Me.grpbxSetting_MySQL.Controls.Add(Me.Label32)
        Me.grpbxSetting_MySQL.Controls.Add(Me.textbSettingPW)
        Me.grpbxSetting_MySQL.Controls.Add(Me.Label33)
        Me.grpbxSetting_MySQL.Controls.Add(Me.Label35)
        Me.grpbxSetting_MySQL.Controls.Add(Me.Label36)
        Me.grpbxSetting_MySQL.Controls.Add(Me.Label31)
        Me.grpbxSetting_MySQL.Location = New System.Drawing.Point(8, 35)
        Me.grpbxSetting_MySQL.Name = "grpbxSetting_MySQL"
        Me.grpbxSetting_MySQL.Size = New System.Drawing.Size(422, 194)
        Me.grpbxSetting_MySQL.TabIndex = 5
        Me.grpbxSetting_MySQL.TabStop = False
        Me.grpbxSetting_MySQL.Text = "MySQL"
        '
        'textbSettingPort
        '
        Me.textbSettingPort.Location = New System.Drawing.Point(135, 53)
        Me.textbSettingPort.Name = "textbSettingPort"
        Me.textbSettingPort.Size = New System.Drawing.Size(271, 19)
        Me.textbSettingPort.TabIndex = 1
        '
        'textbSettingHostName
        '
        Me.textbSettingHostName.Location = New System.Drawing.Point(135, 28)
        Me.textbSettingHostName.Name = "textbSettingHostName"
        Me.textbSettingHostName.Size = New System.Drawing.Size(271, 19)
        Me.textbSettingHostName.TabIndex = 0
        '
        'textbSettingSchema
        '
        Me.textbSettingSchema.Location = New System.Drawing.Point(135, 78)
        Me.textbSettingSchema.Name = "textbSettingSchema"
        Me.textbSettingSchema.Size = New System.Drawing.Size(271, 19)
        Me.textbSettingSchema.TabIndex = 2
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(23, 131)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(92, 12)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "ユーザーパスワード"
        '
        'textbSettingPrefix
        '
        Me.textbSettingPrefix.Location = New System.Drawing.Point(135, 153)
        Me.textbSettingPrefix.Name = "textbSettingPrefix"
        Me.textbSettingPrefix.Size = New System.Drawing.Size(271, 19)
        Me.textbSettingPrefix.TabIndex = 5
        '
        'textbSettingID
        '
        Me.textbSettingID.Location = New System.Drawing.Point(135, 103)
        Me.textbSettingID.Name = "textbSettingID"
        Me.textbSettingID.Size = New System.Drawing.Size(271, 19)
        Me.textbSettingID.TabIndex = 3
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(23, 81)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(67, 12)
        Me.Label32.TabIndex = 0
        Me.Label32.Text = "スキーマ名称"
        '
        'textbSettingPW
        '
        Me.textbSettingPW.Location = New System.Drawing.Point(135, 128)
        Me.textbSettingPW.Name = "textbSettingPW"
        Me.textbSettingPW.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.textbSettingPW.Size = New System.Drawing.Size(271, 19)
        Me.textbSettingPW.TabIndex = 4
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(23, 106)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(60, 12)
        Me.Label33.TabIndex = 0
        Me.Label33.Text = "ユーザー ID"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(23, 156)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(79, 12)
        Me.Label35.TabIndex = 0
        Me.Label35.Text = "テーブル接頭語"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(23, 56)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(57, 12)
        Me.Label36.TabIndex = 0
        Me.Label36.Text = "ポート番号"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(23, 31)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(56, 12)
        Me.Label31.TabIndex = 0
        Me.Label31.Text = "ホスト名称"
        '
        'dlgOpenFile01
        '
        Me.dlgOpenFile01.FileName = "OpenFileDialog1"
        '
        'hlpHelpProvider
        '
        Me.hlpHelpProvider.HelpNamespace = ""
        '
        'prndPrintPreviewDialog01
        '
        Me.prndPrintPreviewDialog01.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.prndPrintPreviewDialog01.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.prndPrintPreviewDialog01.ClientSize = New System.Drawing.Size(400, 300)
        Me.prndPrintPreviewDialog01.Enabled = True
        Me.prndPrintPreviewDialog01.Icon = CType(resources.GetObject("prndPrintPreviewDialog01.Icon"), System.Drawing.Icon)
        Me.prndPrintPreviewDialog01.Name = "prndPrintPreviewDialog01"
        Me.prndPrintPreviewDialog01.Visible = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(764, 547)
        Me.Controls.Add(Me.tabTabControlMain)
        Me.Controls.Add(Me.sbarStatusStrip1)
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.hlpHelpProvider.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.tabTabControlMain.ResumeLayout(False)
        Me.tabpgMain.ResumeLayout(False)
        Me.tabpgMain.PerformLayout()
        Me.panelMain.ResumeLayout(False)
        Me.panelMain.PerformLayout()
        CType(Me.picbMainIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpgMetaData.ResumeLayout(False)
        Me.spltcTabpgMetaData.Panel1.ResumeLayout(False)
        Me.spltcTabpgMetaData.Panel1.PerformLayout()
        Me.spltcTabpgMetaData.Panel2.ResumeLayout(False)
        Me.spltcTabpgMetaData.ResumeLayout(False)
        CType(Me.grddatMetaData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spltcTabpgMetaDataSub01.Panel1.ResumeLayout(False)
        Me.spltcTabpgMetaDataSub01.Panel1.PerformLayout()
        Me.spltcTabpgMetaDataSub01.Panel2.ResumeLayout(False)
        Me.spltcTabpgMetaDataSub01.Panel2.PerformLayout()
        Me.spltcTabpgMetaDataSub01.ResumeLayout(False)
        CType(Me.numupdnMetaData_PrnLbl_Left, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numupdnMetaData_PrnLbl_Top, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpgCode.ResumeLayout(False)
        Me.tabpgCode.PerformLayout()
        CType(Me.grddatCode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpgSetting.ResumeLayout(False)
        Me.tabpgSetting.PerformLayout()
        Me.grpbxSetting_MySQL.ResumeLayout(False)
        Me.grpbxSetting_MySQL.PerformLayout()
        CType(Me.bindsCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bindsMetadata, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents sbarStatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tabTabControlMain As System.Windows.Forms.TabControl
    Friend WithEvents tabpgMain As System.Windows.Forms.TabPage
    Friend WithEvents tabpgMetaData As System.Windows.Forms.TabPage
    Friend WithEvents spltcTabpgMetaData As System.Windows.Forms.SplitContainer
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents txtbMetaData_Line01 As System.Windows.Forms.TextBox
    Friend WithEvents txtbMetaData_Line02 As System.Windows.Forms.TextBox
    Friend WithEvents lblMetaData_Line01 As System.Windows.Forms.Label
    Friend WithEvents btnMetaData_ExportXML As System.Windows.Forms.Button
    Friend WithEvents lblMetaData_Line02 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtbMetaData_Line15 As System.Windows.Forms.TextBox
    Friend WithEvents txtbMetaData_Line14 As System.Windows.Forms.TextBox
    Friend WithEvents txtbMetaData_Line13 As System.Windows.Forms.TextBox
    Friend WithEvents txtbMetaData_Line12 As System.Windows.Forms.TextBox
    Friend WithEvents txtbMetaData_Line11 As System.Windows.Forms.TextBox
    Friend WithEvents txtbMetaData_Line10 As System.Windows.Forms.TextBox
    Friend WithEvents txtbMetaData_Line09 As System.Windows.Forms.TextBox
    Friend WithEvents txtbMetaData_Line08 As System.Windows.Forms.TextBox
    Friend WithEvents txtbMetaData_Line07 As System.Windows.Forms.TextBox
    Friend WithEvents txtbMetaData_Line06 As System.Windows.Forms.TextBox
    Friend WithEvents txtbMetaData_Line05 As System.Windows.Forms.TextBox
    Friend WithEvents txtbMetaData_Line04 As System.Windows.Forms.TextBox
    Friend WithEvents txtbMetaData_Line03 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtbMetaData_Line20 As System.Windows.Forms.TextBox
    Friend WithEvents txtbMetaData_Line19 As System.Windows.Forms.TextBox
    Friend WithEvents txtbMetaData_Line18 As System.Windows.Forms.TextBox
    Friend WithEvents txtbMetaData_Line17 As System.Windows.Forms.TextBox
    Friend WithEvents txtbMetaData_Line16 As System.Windows.Forms.TextBox
    Friend WithEvents spltcTabpgMetaDataSub01 As System.Windows.Forms.SplitContainer
    Friend WithEvents txtbMetaData_Line27 As System.Windows.Forms.TextBox
    Friend WithEvents txtbMetaData_Line21 As System.Windows.Forms.TextBox
    Friend WithEvents txtbMetaData_Line29 As System.Windows.Forms.TextBox
    Friend WithEvents txtbMetaData_Line23 As System.Windows.Forms.TextBox
    Friend WithEvents txtbMetaData_Line30 As System.Windows.Forms.TextBox
    Friend WithEvents txtbMetaData_Line24 As System.Windows.Forms.TextBox
    Friend WithEvents txtbMetaData_Line28 As System.Windows.Forms.TextBox
    Friend WithEvents txtbMetaData_Line22 As System.Windows.Forms.TextBox
    Friend WithEvents txtbMetaData_Line31 As System.Windows.Forms.TextBox
    Friend WithEvents txtbMetaData_Line25 As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtbMetaData_Line32 As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtbMetaData_Line26 As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents dlgSaveFile01 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents grddatMetaData As System.Windows.Forms.DataGridView
    Friend WithEvents btnMetaData_ImportXML As System.Windows.Forms.Button
    Friend WithEvents btnMetaData_SaveDBXML As System.Windows.Forms.Button
    Friend WithEvents btnMetaData_ExportCSV As System.Windows.Forms.Button
    Friend WithEvents btnMetaData_PrnLbl As System.Windows.Forms.Button
    Friend WithEvents btnMetaDataSerchUndo As System.Windows.Forms.Button
    Friend WithEvents btnMetaDataCsvToDb As System.Windows.Forms.Button
    Friend WithEvents btnMetaDataDbToCsv As System.Windows.Forms.Button
    Friend WithEvents btnMetaDataSerchDo As System.Windows.Forms.Button
    Friend WithEvents textbMetaDataSerchStr As System.Windows.Forms.TextBox
    Friend WithEvents cmbbxMetaDataSerchFieldMain As System.Windows.Forms.ComboBox
    Friend WithEvents tabpgCode As System.Windows.Forms.TabPage
    Friend WithEvents cmbbxCodeSelectTableMain As System.Windows.Forms.ComboBox
    Friend WithEvents grddatCode As System.Windows.Forms.DataGridView
End Class
