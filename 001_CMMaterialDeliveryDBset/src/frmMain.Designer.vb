<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.btnDBset = New System.Windows.Forms.Button
        Me.txtbrLogView = New System.Windows.Forms.RichTextBox
        Me.btnDBTestCon = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.barpProgressBar = New System.Windows.Forms.ProgressBar
        Me.btnHelp = New System.Windows.Forms.Button
        Me.hlpHelpProvider = New System.Windows.Forms.HelpProvider
        Me.grpbxSetting_MySQL.SuspendLayout()
        Me.SuspendLayout()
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
        Me.grpbxSetting_MySQL.Location = New System.Drawing.Point(12, 41)
        Me.grpbxSetting_MySQL.Name = "grpbxSetting_MySQL"
        Me.grpbxSetting_MySQL.Size = New System.Drawing.Size(440, 194)
        Me.grpbxSetting_MySQL.TabIndex = 6
        Me.grpbxSetting_MySQL.TabStop = False
        Me.grpbxSetting_MySQL.Text = "MySQL"
        '
        'textbSettingPort
        '
        Me.textbSettingPort.Location = New System.Drawing.Point(135, 53)
        Me.textbSettingPort.Name = "textbSettingPort"
        Me.textbSettingPort.Size = New System.Drawing.Size(271, 19)
        Me.textbSettingPort.TabIndex = 1
        Me.textbSettingPort.Text = "3306"
        '
        'textbSettingHostName
        '
        Me.textbSettingHostName.Location = New System.Drawing.Point(135, 28)
        Me.textbSettingHostName.Name = "textbSettingHostName"
        Me.textbSettingHostName.Size = New System.Drawing.Size(271, 19)
        Me.textbSettingHostName.TabIndex = 0
        Me.textbSettingHostName.Text = "localhost"
        '
        'textbSettingSchema
        '
        Me.textbSettingSchema.Location = New System.Drawing.Point(135, 78)
        Me.textbSettingSchema.Name = "textbSettingSchema"
        Me.textbSettingSchema.Size = New System.Drawing.Size(271, 19)
        Me.textbSettingSchema.TabIndex = 2
        Me.textbSettingSchema.Text = "CMMD"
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
        Me.textbSettingPrefix.Text = "cm_"
        '
        'textbSettingID
        '
        Me.textbSettingID.Location = New System.Drawing.Point(135, 103)
        Me.textbSettingID.Name = "textbSettingID"
        Me.textbSettingID.Size = New System.Drawing.Size(271, 19)
        Me.textbSettingID.TabIndex = 3
        Me.textbSettingID.Text = "root"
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
        Me.textbSettingPW.Text = "pw"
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
        'btnDBset
        '
        Me.btnDBset.Location = New System.Drawing.Point(93, 12)
        Me.btnDBset.Name = "btnDBset"
        Me.btnDBset.Size = New System.Drawing.Size(75, 23)
        Me.btnDBset.TabIndex = 7
        Me.btnDBset.Text = "ＤＢ設定"
        Me.btnDBset.UseVisualStyleBackColor = True
        '
        'txtbrLogView
        '
        Me.txtbrLogView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtbrLogView.Location = New System.Drawing.Point(12, 257)
        Me.txtbrLogView.Name = "txtbrLogView"
        Me.txtbrLogView.ReadOnly = True
        Me.txtbrLogView.Size = New System.Drawing.Size(440, 255)
        Me.txtbrLogView.TabIndex = 8
        Me.txtbrLogView.Text = ""
        '
        'btnDBTestCon
        '
        Me.btnDBTestCon.Location = New System.Drawing.Point(12, 12)
        Me.btnDBTestCon.Name = "btnDBTestCon"
        Me.btnDBTestCon.Size = New System.Drawing.Size(75, 23)
        Me.btnDBTestCon.TabIndex = 9
        Me.btnDBTestCon.Text = "接続テスト"
        Me.btnDBTestCon.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(377, 12)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 10
        Me.btnClose.Text = "閉じる"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'barpProgressBar
        '
        Me.barpProgressBar.Location = New System.Drawing.Point(12, 241)
        Me.barpProgressBar.Name = "barpProgressBar"
        Me.barpProgressBar.Size = New System.Drawing.Size(440, 10)
        Me.barpProgressBar.TabIndex = 11
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(255, 12)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 12
        Me.btnHelp.Text = "HELP"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(464, 524)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.barpProgressBar)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnDBTestCon)
        Me.Controls.Add(Me.txtbrLogView)
        Me.Controls.Add(Me.btnDBset)
        Me.Controls.Add(Me.grpbxSetting_MySQL)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CM Material Delivery DBset"
        Me.grpbxSetting_MySQL.ResumeLayout(False)
        Me.grpbxSetting_MySQL.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpbxSetting_MySQL As System.Windows.Forms.GroupBox
    Friend WithEvents textbSettingPort As System.Windows.Forms.TextBox
    Friend WithEvents textbSettingHostName As System.Windows.Forms.TextBox
    Friend WithEvents textbSettingSchema As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents textbSettingPrefix As System.Windows.Forms.TextBox
    Friend WithEvents textbSettingID As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents textbSettingPW As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents btnDBset As System.Windows.Forms.Button
    Friend WithEvents txtbrLogView As System.Windows.Forms.RichTextBox
    Friend WithEvents btnDBTestCon As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents barpProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents hlpHelpProvider As System.Windows.Forms.HelpProvider

End Class
