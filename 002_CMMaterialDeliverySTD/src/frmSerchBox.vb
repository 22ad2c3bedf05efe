' Shows a read-only, single-selection grid from which the user picks one value to hand back to a
' caller. Before showing the form, the caller puts in objReturnObj the object whose Text should
' receive the choice. Double-clicking or pressing Ctrl+Enter copies the current cell's value into
' that Text and closes the form. The close button or Esc closes it without writing anything. Each
' handler catches its exceptions and only writes them to the debug output.
Option Explicit On
Public Class frmSerchBox

    '----------
    '  変数
    '----------
    '戻り値をセットするオブジェクトを受け取る変数

    Public objReturnObj As Object

    Private Sub frmSerchBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            '*****
            'フォームのタイトル文字列を取得する
            Me.Icon = frmMain.Icon
            Me.Text = My.Application.Info.Title & " - " & CStr(My.Application.Info.Version.Major) & "." & CStr(My.Application.Info.Version.Minor) & "." & CStr(My.Application.Info.Version.Build) & "." & CStr(My.Application.Info.Version.Revision)

            'Esc用
            Me.CancelButton = btnClose

            '追加機能を無効にする
            Me.grddatSerchBox.AllowUserToAddRows = False

            '行の編集を不可にする
            Me.grddatSerchBox.ReadOnly = True

            '複数行の選択を不可にする
            Me.grddatSerchBox.MultiSelect = False

            '列サイズの自動調整
            Me.grddatSerchBox.AutoResizeColumns()

            '列の順番を並び替えられないようにする    
            Me.grddatSerchBox.AllowUserToOrderColumns = False

            Dim dgClmn As DataGridViewColumn

            For Each dgClmn In Me.grddatSerchBox.Columns
                Application.DoEvents()
            Next

            '0、最終行、最終行-1、最終行-2を非表示にする
            Me.grddatSerchBox.Columns(0).Visible = False
            ' These indexes count back from the end, so with six columns, indexes 5, 4 and 3 are
            ' hidden along with 0. With fewer than four columns one index goes negative and
            ' throws, and that exception is only logged.
            Me.grddatSerchBox.Columns(Me.grddatSerchBox.ColumnCount - 1).Visible = False
            Me.grddatSerchBox.Columns(Me.grddatSerchBox.ColumnCount - 1 - 1).Visible = False
            Me.grddatSerchBox.Columns(Me.grddatSerchBox.ColumnCount - 1 - 2).Visible = False

        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    Private Sub grddatSerchBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grddatSerchBox.DoubleClick
        Try
            '選択されたセルの値に置き換える
            Dim tmpStr As String
            ' This reads whichever cell is current, which may not be the one under the pointer.
            ' Text is set late-bound, so the object must have a writable Text property. If it is
            ' Nothing, the error is logged and the form stays open.
            tmpStr = CStr(Me.grddatSerchBox(Me.grddatSerchBox.CurrentCell.ColumnIndex, Me.grddatSerchBox.CurrentCell.RowIndex).Value)
            Me.objReturnObj.Text = tmpStr
            Me.Close()

        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    Private Sub grddatSerchBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grddatSerchBox.KeyDown
        Try
            ' KeyData carries the modifiers, so this matches exactly Ctrl+Enter and no other
            ' modifier mix.
            If e.KeyData = (Keys.Control Or Keys.Enter) Then
                '選択されたセルの値に置き換える
                Dim tmpStr As String
                ' This repeats the double-click path, so any change to what is written back
                ' belongs in both handlers.
                tmpStr = CStr(Me.grddatSerchBox(Me.grddatSerchBox.CurrentCell.ColumnIndex, Me.grddatSerchBox.CurrentCell.RowIndex).Value)
                Me.objReturnObj.Text = tmpStr
                Me.Close()
            End If
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Try
            ' Closing here leaves objReturnObj untouched. Esc also ends up here, because Load made
            ' btnClose the CancelButton.
            Me.Close()
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    '*****
    'フォームのサイズ変更や最大化の際、項目を右寄せするためのイベント
    Private Sub frmSerchBox_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Try
            ' This runs on every resize, including maximize, and takes the button's position from
            ' the form width: a 400-pixel-wide form puts its left edge at 500.
            btnClose.Left = Me.Width + 100

        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

End Class
