''' <summary>
''' The text editor opened with Ctrl+Enter on the long text boxes. The caller sets objReturnObj,
''' lngStrMaxLength and the starting text, then shows it modally. OK hands the text back only while
''' it fits lngStrMaxLength, counted in Shift_JIS bytes as frmMain.funcLenB counts them.
''' </summary>
Public Class frmTextEdit

    '戻り値をセットするオブジェクトを受け取る変数
    Public objReturnObj As Object
    '最大バイト数
    Public lngStrMaxLength As Long

    Private Sub frmTextEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'フォームのタイトル文字列を取得する
            Me.Icon = frmMain.Icon
            Me.Text = My.Application.Info.Title & " - " & CStr(My.Application.Info.Version.Major) & "." & CStr(My.Application.Info.Version.Minor) & "." & CStr(My.Application.Info.Version.Build) & "." & CStr(My.Application.Info.Version.Revision)
            subShowLength()
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    'バイト数表示、最大を超えたら赤
    Private Sub subShowLength()
        Dim lngLength As Long = frmMain.funcLenB(txtrbRichTextBox.Text)
        lblLength.Text = lngLength & " / " & lngStrMaxLength & " Byte"
        lblLength.ForeColor = If(lngLength > lngStrMaxLength, Color.Red, SystemColors.ControlText)
    End Sub

    Private Sub txtrbRichTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtrbRichTextBox.TextChanged
        Try
            subShowLength()
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            ' Over the limit the text is not handed back and the editor stays open.
            If frmMain.funcLenB(txtrbRichTextBox.Text) > lngStrMaxLength Then
                subShowLength()
                Exit Sub
            End If
            Me.objReturnObj.Text = txtrbRichTextBox.Text
            Me.Close()
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            Me.Close()
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

End Class
