<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSerchBox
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
        Me.components = New System.ComponentModel.Container
        Me.grddatSerchBox = New System.Windows.Forms.DataGridView
        Me.bindsSerchBox = New System.Windows.Forms.BindingSource(Me.components)
        Me.txtbGetStr = New System.Windows.Forms.TextBox
        Me.btnClose = New System.Windows.Forms.Button
        CType(Me.grddatSerchBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bindsSerchBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grddatSerchBox
        '
        Me.grddatSerchBox.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grddatSerchBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grddatSerchBox.Location = New System.Drawing.Point(0, 0)
        Me.grddatSerchBox.Name = "grddatSerchBox"
        Me.grddatSerchBox.RowTemplate.Height = 21
        Me.grddatSerchBox.Size = New System.Drawing.Size(584, 464)
        Me.grddatSerchBox.TabIndex = 0
        '
        'txtbGetStr
        '
        Me.txtbGetStr.Location = New System.Drawing.Point(37, 12)
        Me.txtbGetStr.Name = "txtbGetStr"
        Me.txtbGetStr.Size = New System.Drawing.Size(366, 19)
        Me.txtbGetStr.TabIndex = 1
        Me.txtbGetStr.Visible = False
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(463, 12)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "btnClose"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmSerchBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 464)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.txtbGetStr)
        Me.Controls.Add(Me.grddatSerchBox)
        Me.Name = "frmSerchBox"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmSerchBox"
        CType(Me.grddatSerchBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bindsSerchBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grddatSerchBox As System.Windows.Forms.DataGridView
    Friend WithEvents bindsSerchBox As System.Windows.Forms.BindingSource
    Friend WithEvents txtbGetStr As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
