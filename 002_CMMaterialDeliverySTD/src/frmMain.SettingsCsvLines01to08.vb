' Keeps the database connection settings in My.Settings and offers a metadata editor that reads
' from that database. The settings tab copies six textboxes to and from My.Settings. The textbox
' txtbSettingSaveChk01 holds "1" after an unsaved edit and "0" once values are saved or reloaded,
' and leaving the tab checks it. Every query here reads host, port, ID, password and schema from
' My.Settings, not from the textboxes, so an edit takes effect only after funcSettingSave. The
' metadata tab filters bindsMetadata, exports a table to CSV, and sets txtbMetadataSaveChk01 to
' "1" on any line edit.
#Region "'t201201 Imports"
Imports MySql.Data
Imports MySql.Data.MySqlClient
#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when focus leaves the settings tab page. Only a flag other than "0" or "-1" prompts.
    ''' Yes saves and reloads; No reloads the stored values over the edits. e.Cancel is never set,
    ''' so the user always leaves the page whichever answer they give.
    ''' </summary>
    Private Sub tabpgSetting_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tabpgSetting.Validating
        Try
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("tabTabControlMain.SelectedTab .ToString-|" & tabTabControlMain.SelectedTab.ToString & "|-")
            Debug.WriteLine("tabTabControlMain.SelectedIndex .ToString-|" & tabTabControlMain.SelectedIndex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")

            '設定保存ボタンに触れていない&&軽不足フラグが立っていない場合
            If txtbSettingSaveChk01.Text <> "0" And txtbSettingSaveChk01.Text <> "-1" Then
                Dim existChk As MsgBoxResult

                ' MsgBox returns a MsgBoxResult, and Yes has the same numeric value in
                ' MsgBoxResult and DialogResult, so the comparison below matches a Yes click.
                existChk = MsgBox("設定を保存していません" & vbCrLf & "設定を保存しますか？", MsgBoxStyle.YesNo + MsgBoxStyle.Information, My.Application.Info.Title & " 保存確認")
                If existChk = Windows.Forms.DialogResult.Yes Then
                    Dim rtn As Boolean : rtn = funcSettingSave("")

                    ' The reload runs whether or not the save succeeded, so the rest of the form
                    ' picks up whatever My.Settings now holds.
                    subSetReloadSetting()   '設定の再読み込み

                    If rtn = True Then
                        existChk = MsgBox("保存に成功しました", MsgBoxStyle.Information, My.Application.Info.Title & " 保存確認")
                    Else
                        existChk = MsgBox("保存に失敗しました", MsgBoxStyle.Exclamation, My.Application.Info.Title & " 保存確認")
                    End If
                Else
                    existChk = MsgBox("変更内容を破棄します", MsgBoxStyle.Information, My.Application.Info.Title & " 保存確認")
                    ' Reads My.Settings back into the textboxes. This fires the port box's
                    ' TextChanged handler, which sets the flag to "1" again before it is cleared.
                    funcSettingGet()
                    ' Clears the flag even when funcSettingGet caught an error and returned False,
                    ' so the prompt does not repeat on the next exit.
                    txtbSettingSaveChk01.Text = "0"
                End If
            End If
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    Private Sub btnSettingSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSettingSave.Click
        Try
            ' This path saves and reloads with a message only when the save fails.
            Dim rtn As Boolean : rtn = funcSettingSave("")
            ' On success funcSettingSave has already set the flag to "0", so leaving the tab
            ' afterwards shows no prompt.
            subSetReloadSetting()   '設定の再読み込み
            If rtn = False Then MsgBox("保存に失敗しました", MsgBoxStyle.Exclamation, My.Application.Info.Title & " 保存確認")
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        Finally
        End Try
    End Sub

    'tabpgSetting
    Private Function funcSettingSave(Optional ByVal str As String = "") As Boolean
        ' If any assignment below throws, the assignments before it stay in memory but are not
        ' persisted, the flag keeps its old value and the caller gets False.
        Try
            '接続設定読み込み
            My.Settings.DbConnect_HostName = textbSettingHostName.Text
            My.Settings.DbConnect_Schema = textbSettingSchema.Text
            My.Settings.DbConnect_Port = textbSettingPort.Text
            My.Settings.DbConnect_ID = textbSettingID.Text
            My.Settings.DbConnect_PW = textbSettingPW.Text
            My.Settings.DbConnect_Prefix = textbSettingPrefix.Text

            ' Save writes the in-memory values to the user settings store, and Reload then reads
            ' them back, so memory matches what was stored.
            My.Settings.Save()             ' 保存
            ' DoEvents processes pending window messages, such as repaints, between the save and
            ' the reload.
            My.Application.DoEvents()      ' 他に処理をゆずる
            My.Settings.Reload()           ' 再読み込み
            My.Application.DoEvents()      ' 他に処理をゆずる
            ' The flag is cleared only on this success path, so after a failure the Validating
            ' handler prompts again.
            txtbSettingSaveChk01.Text = "0"

            Return True
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
            Return False
        Finally
        End Try
    End Function

    'tabpgSetting
    Private Function funcSettingGet(Optional ByVal str As String = "") As Boolean
        ' The reverse of funcSettingSave: it copies the stored settings into the six textboxes and
        ' returns False only if an exception was caught.
        Try
            '接続設定読み込み
            textbSettingHostName.Text = My.Settings.DbConnect_HostName
            textbSettingSchema.Text = My.Settings.DbConnect_Schema
            textbSettingPort.Text = My.Settings.DbConnect_Port
            textbSettingID.Text = My.Settings.DbConnect_ID
            textbSettingPW.Text = My.Settings.DbConnect_PW
            textbSettingPrefix.Text = My.Settings.DbConnect_Prefix

            ' Must come after the assignments, because setting textbSettingPort.Text fires its
            ' TextChanged handler, which sets the flag to "1". Doing this first would leave the
            ' form marked as unsaved.
            txtbSettingSaveChk01.Text = "0"

            Return True
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
            Return False
        Finally
        End Try
    End Function

    Private Sub tabpgCode_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles tabpgCode.Paint
        Try
            ' Paint fires on every repaint of the page, so subprvReDrawLayout runs each time. Any
            ' exception is only logged, which keeps painting going.
            subprvReDrawLayout()
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    ''' <summary>
    ''' Only the port textbox has a flag-setting handler in this file. An edit here makes the
    ''' settings tab's Validating handler offer to save.
    ''' </summary>
    Private Sub textbSettingPort_TextChanged(sender As Object, e As System.EventArgs) Handles textbSettingPort.TextChanged
        Try
            '保存チェックフラグ立て
            txtbSettingSaveChk01.Text = "1"
        Catch ex As Exception
            '何もしない
        End Try
    End Sub

    'クエリの実行(通常DS版)
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim rtnMetaData As Object()
            Dim Sql As String

            '-sql生成
            Sql = ""
            ' In MySQL LIKE the "_" matches any single character. For example, '%cm_%' matches any
            ' table name that has "cm" followed by at least one more character, such as "xcmA",
            ' not only names containing "cm_".
            Sql &= " show tables like '%cm_%'; "

            ' The connection values come from My.Settings, so unsaved edits on the settings tab
            ' are not used here.
            rtnMetaData = fncDbMySqlComArray("dsTest", My.Settings.DbConnect_HostName, My.Settings.DbConnect_Port, My.Settings.DbConnect_ID, My.Settings.DbConnect_PW, My.Settings.DbConnect_Schema, Sql)

            '-データ表示
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("arystrRC()-|" & rtnMetaData.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    Private Sub cmbbxMetaDataSerchFieldMain_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbbxMetaDataSerchFieldMain.SelectedIndexChanged
        Try
            ' Keeps the two combo boxes on the same index. The search handler reads the column
            ' name from the sub combo's Text, so picking an entry in the main combo chooses the
            ' column to filter.
            cmbbxMetaDataSerchFieldSub.SelectedIndex = cmbbxMetaDataSerchFieldMain.SelectedIndex
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    ''' <summary>
    ''' Builds a prefix match on the chosen column. Single quotes are doubled for the filter
    ''' expression, so input O'Ne on column cName gives " cName LIKE 'O''Ne%'  ".
    ''' </summary>
    Private Sub btnMetaDataSerchDo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMetaDataSerchDo.Click
        Try
            Dim strtrimStr As String

            ' Trim removes leading and trailing spaces. When the text is empty or no column is
            ' chosen, the filter is not touched and the previous filter stays in effect.
            strtrimStr = Trim(textbMetaDataSerchStr.Text)

            'バッファが無だった場合は題除外して通り抜け
            If strtrimStr.Length > 0 And cmbbxMetaDataSerchFieldSub.Text.Length > 0 Then
                'フィルターの設定
                bindsMetadata.Filter = " " & cmbbxMetaDataSerchFieldSub.Text & " LIKE '" + strtrimStr.Replace("'", "''") + "%'  "
            End If
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    Private Sub btnMetaDataSerchUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMetaDataSerchUndo.Click
        Try
            'フィルターの設定
            bindsMetadata.Filter = ""
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    Private Sub btnMetaDataDbToCsv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMetaDataDbToCsv.Click
        Try
            Dim CsvFileName As String
            ' The table name is schema, a dot, the prefix and "cmmetadata_main". For example,
            ' schema "cm" with prefix "t_" gives "cm.t_cmmetadata_main". The returned string is
            ' not used.
            CsvFileName = funcSaveDbToCsv(My.Settings.DbConnect_Schema & "." & My.Settings.DbConnect_Prefix & "cmmetadata_main")

            Application.DoEvents()
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    ''' <summary>
    ''' Exports a whole table to a CSV file on this machine. Cancelling the file dialog or the
    ''' confirmation leaves without running any query.
    ''' </summary>
    Private Function funcSaveDbToCsv(ByVal strgetTblname As String) As String
        ' No path assigns strRtn, so the function returns an empty string whether it exports,
        ' cancels or fails.
        Dim strRtn As String = ""

        Dim rcdCount As Long

        Try
            ' With AddExtension and DefaultExt set, a name typed without an extension gets ".csv".
            ' CheckPathExists rejects a folder that does not exist, while the file itself may be
            ' new.
            With dlgSaveFile01
                .AddExtension = True
                .DefaultExt = "csv"
                .AutoUpgradeEnabled = True
                .CheckFileExists = False
                .CheckPathExists = True
                .CreatePrompt = False
                .DereferenceLinks = True
                .Filter = "CSV files (*.csv)|*.csv|All files (*.*)|*.*"
                .FilterIndex = 1
                ' The suggested name is "CM_" followed by the current time in yyyyMMdd-HHmmss
                ' form, so each export suggests a different name down to the second.
                .FileName = "CM_" & Format(Now, "yyyyMMdd-HHmmss")
                .InitialDirectory = Application.StartupPath
                ' OverwritePrompt makes the dialog ask before an existing file is chosen. The
                ' writer below then replaces that file rather than appending to it.
                .OverwritePrompt = True
                .RestoreDirectory = False
                .ShowHelp = True
                .SupportMultiDottedExtensions = True
                .Title = My.Application.Info.Title & " 保存"
                .ValidateNames = True
            End With

            If dlgSaveFile01.ShowDialog() <> DialogResult.OK Then
                Exit Function
            End If

            Dim existChk As MsgBoxResult

            ' This second confirmation shows the full chosen path. Only Cancel stops here, and OK
            ' goes on to the query.
            existChk = MsgBox("以下のファイルを保存します" + vbCrLf + vbCrLf + dlgSaveFile01.FileName + vbCrLf + vbCrLf, MsgBoxStyle.OkCancel + MsgBoxStyle.Information, My.Application.Info.Title & " 保存確認")
            Select Case existChk
                Case Windows.Forms.DialogResult.Cancel
                    Exit Function
            End Select

            Dim strSql As String = ""

            ' strgetTblname is joined into the SQL as given, so the caller must pass a
            ' schema-qualified name such as the one built in btnMetaDataDbToCsv.
            strSql &= " SELECT * FROM " & strgetTblname & " "
            ' The rows are read here and written on this machine to the chosen file, replacing an
            ' existing one, in the layout of the server's FIELDS TERMINATED BY ',' OPTIONALLY
            ' ENCLOSED BY '"': numbers bare, other values in double quotes with \, " and line
            ' breaks escaped by \, NULL as \N, one line per row, UTF-8.
            Dim objRows As Object() = fncDbMySqlComArray("dsCsv", My.Settings.DbConnect_HostName, My.Settings.DbConnect_Port, My.Settings.DbConnect_ID, My.Settings.DbConnect_PW, My.Settings.DbConnect_Schema, strSql)
            rcdCount = objRows.Length
            ' The False argument truncates any existing file. This StreamWriter constructor writes
            ' UTF-8 without a byte order mark.
            Using cSw As New IO.StreamWriter(dlgSaveFile01.FileName, False)
                For Each objRow As Object() In objRows
                    Dim strFields As New List(Of String)
                    For Each objValue As Object In objRow
                        ' Database NULL values arrive as DBNull and are written as \N without
                        ' quotes, so they stay distinct from an empty quoted string "".
                        If IsDBNull(objValue) Then
                            strFields.Add("\N")
                        ElseIf TypeOf objValue Is Boolean Then
                            ' Booleans are written as bare 1 or 0, not True or False.
                            strFields.Add(If(objValue, "1", "0"))
                        ElseIf TypeOf objValue Is Date Then
                            ' Dates are written quoted with a 24-hour clock and no fractional
                            ' seconds, so sub-second parts are dropped.
                            strFields.Add("""" & Format(objValue, "yyyy-MM-dd HH:mm:ss") & """")
                        ElseIf TypeOf objValue Is String Then
                            ' Backslashes are doubled before quotes are escaped, so the backslash
                            ' added for a quote is not doubled again. For example, x\y"z becomes
                            ' "x\\y\"z". Only LF is escaped, so a CR before it stays as it is.
                            strFields.Add("""" & CStr(objValue).Replace("\", "\\").Replace("""", "\""").Replace(vbLf, "\" & vbLf) & """")
                        Else
                            ' Every other type, numbers included, goes through CStr without
                            ' quotes.
                            strFields.Add(CStr(objValue))
                        End If
                    Next
                    ' Fields are joined with commas and each row ends with a single LF, not CRLF.
                    cSw.Write(String.Join(",", strFields) & vbLf)
                Next
            End Using
            Application.DoEvents()      ' 他に処理をゆずる

        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
            ' Unlike the other handlers in this file, this one shows the user a message with the
            ' exception text as well as logging it.
            MsgBox("保存に失敗しました" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, My.Application.Info.Title & " Error")
        End Try

        Return strRtn
    End Function

    Private Sub txtbMetaData_Line01_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtbMetaData_Line01.KeyDown
        Try
            'devcheck
            If e.KeyData = (Keys.Control Or Keys.Enter) Then
                '単体答え表示
                funcSerchColumn(txtbMetaData_Line01, My.Settings.DbConnect_Prefix & "ccc4", "cCorporationKana , cCorporation , cCcc4")
            End If
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    Private Sub txtbMetaData_Line01_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtbMetaData_Line01.TextChanged
        Try
            '保存チェックフラグ立て
            txtbMetadataSaveChk01.Text = "1"
            'グリッド&アップデートクリア
            grddatMetaData.Text = ""
            txtbMetaData_DbUpdate.Text = ""
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    Private Sub txtbMetaData_Line02_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtbMetaData_Line02.KeyDown
        Try
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    Private Sub txtbMetaData_Line02_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtbMetaData_Line02.TextChanged
        Try
            '保存チェックフラグ立て
            txtbMetadataSaveChk01.Text = "1"
            'グリッド&アップデートクリア
            grddatMetaData.Text = ""
            txtbMetaData_DbUpdate.Text = ""
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    Private Sub txtbMetaData_Line03_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtbMetaData_Line03.TextChanged
        Try
            '保存チェックフラグ立て
            txtbMetadataSaveChk01.Text = "1"
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    Private Sub txtbMetaData_Line04_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtbMetaData_Line04.KeyDown
        Try
            If e.KeyData = (Keys.Control Or Keys.Enter) Then
                ' The flag tells the KeyPress handler to swallow the character this Ctrl+Enter
                ' produces, so it is not typed into the textbox.
                txtbMetaData_Line04Flag.Text = "1"

                '戻り値オブジェクト複製
                frmTextEdit.objReturnObj = txtbMetaData_Line04
                frmTextEdit.lngStrMaxLength = 200
                frmTextEdit.txtrbRichTextBox.Text = txtbMetaData_Line04.Text

                ' ShowDialog is modal and blocks until the editor closes. The KeyPress for this
                ' key event is handled after that, with the flag already set.
                frmTextEdit.ShowDialog()
            End If
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    Private Sub txtbMetaData_Line04_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbMetaData_Line04.KeyPress
        Try
            If txtbMetaData_Line04Flag.Text = "1" Then
                ' Swallows exactly one keypress after a Ctrl+Enter and then resets the flag, so
                ' normal typing is not affected.
                e.Handled = True '禁止理由作成中も設定が必要
                txtbMetaData_Line04Flag.Text = "0"
            End If
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    Private Sub txtbMetaData_Line04_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtbMetaData_Line04.TextChanged
        Try
            '保存チェックフラグ立て
            txtbMetadataSaveChk01.Text = "1"
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    Private Sub txtbMetaData_Line05_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtbMetaData_Line05.TextChanged
        Try
            '保存チェックフラグ立て
            txtbMetadataSaveChk01.Text = "1"
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    Private Sub txtbMetaData_Line06_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtbMetaData_Line06.KeyDown
        Try
            If e.KeyData = (Keys.Control Or Keys.Enter) Then
                '単体答え表示
                funcSerchColumn(txtbMetaData_Line06, My.Settings.DbConnect_Prefix & "ccc4", "cCorporationKana , cCorporation , cCcc4")
            End If
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    Private Sub txtbMetaData_Line06_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtbMetaData_Line06.TextChanged
        Try
            '保存チェックフラグ立て
            txtbMetadataSaveChk01.Text = "1"
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    Private Sub txtbMetaData_Line07_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtbMetaData_Line07.KeyDown
        Try
            If e.KeyData = (Keys.Control Or Keys.Enter) Then
                '単体答え表示
                funcSerchColumn(txtbMetaData_Line07, My.Settings.DbConnect_Prefix & "ccc4", "cCorporationKana , cCorporation , cCcc4")
            End If
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    Private Sub txtbMetaData_Line07_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtbMetaData_Line07.TextChanged
        Try
            '保存チェックフラグ立て
            txtbMetadataSaveChk01.Text = "1"

            Dim str_ccc4 As String = txtbMetaData_Line07.Text

            ' The lookup runs only when the text is exactly 4 characters and funcLenB also returns
            ' 4. A 3- or 5-character entry stops here without a query.
            If funcLenB(str_ccc4) = 4 And str_ccc4.Length = 4 Then

                Dim sqlSearchAns As String = ""
                sqlSearchAns &= "     SELECT                                          " & vbCrLf
                sqlSearchAns &= "         cCorporation                                " & vbCrLf
                sqlSearchAns &= "     FROM                                            " & vbCrLf
                sqlSearchAns &= "         " & My.Settings.DbConnect_Schema & "." & My.Settings.DbConnect_Prefix & "ccc4    " & vbCrLf
                sqlSearchAns &= "     WHERE                                           " & vbCrLf
                sqlSearchAns &= "         cUse    = '1'                               " & vbCrLf
                ' The code is escaped with MySqlHelper.EscapeString before it goes into the quoted
                ' literal. Only rows with cUse = '1' qualify.
                sqlSearchAns &= "     AND cCcc4   = '" & MySqlHelper.EscapeString(str_ccc4) & "'                 " & vbCrLf
                Dim obj As Object() : obj = fncDbMySqlComArray("dsSerch", My.Settings.DbConnect_HostName, My.Settings.DbConnect_Port, My.Settings.DbConnect_ID, My.Settings.DbConnect_PW, My.Settings.DbConnect_Schema, sqlSearchAns)
                If obj.Length > 0 Then
                    ' As used here, each element of the result is a row array. Appending "" turns
                    ' the value into a String before it is assigned.
                    txtbMetaData_Line06.Text = obj(0)(0) & ""
                End If
            End If
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    Private Sub txtbMetaData_Line08_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtbMetaData_Line08.KeyDown
        Try
            If e.KeyData = (Keys.Control Or Keys.Enter) Then
                '単体答え表示
                funcSerchColumn(txtbMetaData_Line08, My.Settings.DbConnect_Prefix & "ccc4", "cCorporationKana , cCorporation , cCcc4")
            End If
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    Private Sub txtbMetaData_Line08_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtbMetaData_Line08.TextChanged
        Try
            '保存チェックフラグ立て
            txtbMetadataSaveChk01.Text = "1"
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

End Class
