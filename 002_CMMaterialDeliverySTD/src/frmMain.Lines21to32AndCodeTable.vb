Imports MySql.Data.MySqlClient

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub txtbMetaData_Line21_TextChanged(sender As Object, e As EventArgs) Handles txtbMetaData_Line21.TextChanged
        Try
            txtbMetadataSaveChk01.Text = "1"
        Catch ex As Exception
            ' Every handler ends the same way: the exception is written to the debug output
            ' between marker lines and then swallowed, so the form keeps running and the user is
            ' not told. Debug.WriteLine calls are dropped from builds without the DEBUG constant.
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    Private Sub txtbMetaData_Line22_KeyDown(sender As Object, e As KeyEventArgs) Handles txtbMetaData_Line22.KeyDown
        Try
            ' KeyData must equal Control+Enter exactly, so plain Enter and Ctrl+Shift+Enter fall
            ' through and do nothing.
            If e.KeyData = (Keys.Control Or Keys.Enter) Then
                ' funcSerchColumn receives the box itself, the prefixed table name without the
                ' schema, and the code and label column pair. Those are the same code and label
                ' columns that the TextChanged handler below queries.
                Call funcSerchColumn(txtbMetaData_Line22, My.Settings.DbConnect_Prefix & "audio_format", "cAudio_formatCode , cAudio_formatStr")
            End If
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub
    ''' <summary>
    ''' Marks the metadata unsaved first, so the flag is set even when no lookup runs or the lookup
    ''' throws.
    ''' </summary>
    Private Sub txtbMetaData_Line22_TextChanged(sender As Object, e As EventArgs) Handles txtbMetaData_Line22.TextChanged
        Try
            txtbMetadataSaveChk01.Text = "1"
            Dim strSerchCode As String = txtbMetaData_Line22.Text
            If funcLenB(strSerchCode) = 1 And strSerchCode.Length = 1 Then
                Dim strSelect As String = ""
                strSelect &= "     SELECT                                                  " & vbNewLine
                strSelect &= "         cAudio_formatStr                                    " & vbNewLine
                strSelect &= "     FROM                                                    " & vbNewLine
                ' The table is qualified with the schema from settings, and its name gets the same
                ' prefix that the Ctrl+Enter search uses.
                strSelect &= "         " & My.Settings.DbConnect_Schema & "." & My.Settings.DbConnect_Prefix & "audio_format    " & vbNewLine
                strSelect &= "     WHERE                                                   " & vbNewLine
                strSelect &= "         cUse    = '1'                                       " & vbNewLine
                ' Only rows with cUse = '1' can match. The typed code is escaped before it is
                ' placed inside the quotes, so a quote character cannot end the literal.
                strSelect &= "     AND cAudio_formatCode       = '" & MySqlHelper.EscapeString(strSerchCode) & "'         " & vbNewLine
                Dim objDbMySqlDr As Object() = fncDbMySqlComArray("dsSerch", My.Settings.DbConnect_HostName, My.Settings.DbConnect_Port, My.Settings.DbConnect_ID, My.Settings.DbConnect_PW, My.Settings.DbConnect_Schema, strSelect)
                If objDbMySqlDr.Length > 0 Then
                    txtbMetaData_Line21.Text = objDbMySqlDr(0)(0) & ""
                End If
            End If
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    Private Sub txtbMetaData_Line23_TextChanged(sender As Object, e As EventArgs) Handles txtbMetaData_Line23.TextChanged
        Try
            txtbMetadataSaveChk01.Text = "1"
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    Private Sub txtbMetaData_Line24_KeyDown(sender As Object, e As KeyEventArgs) Handles txtbMetaData_Line24.KeyDown
        Try
            If e.KeyData = (Keys.Control Or Keys.Enter) Then
                Call funcSerchColumn(txtbMetaData_Line24, My.Settings.DbConnect_Prefix & "cm_caption_existence", "cCm_caption_existenceCode , cCm_caption_existenceStr")
            End If
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub
    Private Sub txtbMetaData_Line24_TextChanged(sender As Object, e As EventArgs) Handles txtbMetaData_Line24.TextChanged
        Try
            txtbMetadataSaveChk01.Text = "1"
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    Private Sub txtbMetaData_Line25_KeyDown(sender As Object, e As KeyEventArgs) Handles txtbMetaData_Line25.KeyDown
        Try
            If e.KeyData = (Keys.Control Or Keys.Enter) Then
                Call funcSerchColumn(txtbMetaData_Line25, My.Settings.DbConnect_Prefix & "cm_caption_existence", "cCm_caption_existenceCode , cCm_caption_existenceStr")
            End If
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub
    Private Sub txtbMetaData_Line25_TextChanged(sender As Object, e As EventArgs) Handles txtbMetaData_Line25.TextChanged
        Try
            txtbMetadataSaveChk01.Text = "1"
            Dim strSerchCode As String = txtbMetaData_Line25.Text
            If funcLenB(strSerchCode) = 1 And strSerchCode.Length = 1 Then
                Dim strSelect As String = ""
                strSelect &= "     SELECT                                                  " & vbNewLine
                strSelect &= "         cCm_caption_existenceStr                            " & vbNewLine
                strSelect &= "     FROM                                                    " & vbNewLine
                strSelect &= "         " & My.Settings.DbConnect_Schema & "." & My.Settings.DbConnect_Prefix & "cm_caption_existence " & vbNewLine
                strSelect &= "     WHERE                                                   " & vbNewLine
                strSelect &= "         cUse    = '1'                                       " & vbNewLine
                strSelect &= "     AND cCm_caption_existenceCode   = '" & MySqlHelper.EscapeString(strSerchCode) & "'     " & vbNewLine
                Dim objDbMySqlDr As Object() = fncDbMySqlComArray("dsSerch", My.Settings.DbConnect_HostName, My.Settings.DbConnect_Port, My.Settings.DbConnect_ID, My.Settings.DbConnect_PW, My.Settings.DbConnect_Schema, strSelect)
                If objDbMySqlDr.Length > 0 Then
                    txtbMetaData_Line24.Text = objDbMySqlDr(0)(0) & ""
                End If
            End If
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    Private Sub txtbMetaData_Line26_KeyDown(sender As Object, e As KeyEventArgs) Handles txtbMetaData_Line26.KeyDown
        Try
            If e.KeyData = (Keys.Control Or Keys.Enter) Then
                ' The target box is handed to the dialog before ShowDialog, because the dialog is
                ' modal and nothing more runs here until it closes.
                frmDateTimeSelect.objReturnObj = txtbMetaData_Line26
                frmDateTimeSelect.ShowDialog()
            End If
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub
    Private Sub txtbMetaData_Line26_TextChanged(sender As Object, e As EventArgs) Handles txtbMetaData_Line26.TextChanged
        Try
            txtbMetadataSaveChk01.Text = "1"
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    Private Sub txtbMetaData_Line27_KeyDown(sender As Object, e As KeyEventArgs) Handles txtbMetaData_Line27.KeyDown
        Try
            If e.KeyData = (Keys.Control Or Keys.Enter) Then
                frmDateTimeSelect.objReturnObj = txtbMetaData_Line27
                frmDateTimeSelect.ShowDialog()
            End If
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub
    Private Sub txtbMetaData_Line27_TextChanged(sender As Object, e As EventArgs) Handles txtbMetaData_Line27.TextChanged
        Try
            txtbMetadataSaveChk01.Text = "1"
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    Private Sub txtbMetaData_Line28_KeyDown(sender As Object, e As KeyEventArgs) Handles txtbMetaData_Line28.KeyDown
        Try
            If e.KeyData = (Keys.Control Or Keys.Enter) Then
                ' The flag is raised before ShowDialog so that it is already set when the KeyPress
                ' from this same Ctrl+Enter keystroke reaches the KeyPress handler, whether that
                ' happens during the modal loop or after it.
                txtbMetaData_Line28Flag.Text = "1"
                frmTextEdit.objReturnObj = txtbMetaData_Line28
                frmTextEdit.lngStrMaxLength = 200
                ' The editor is preloaded with the box's current text, so editing starts from what
                ' is already there.
                frmTextEdit.txtrbRichTextBox.Text = txtbMetaData_Line28.Text
                frmTextEdit.ShowDialog()
            End If
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub
    Private Sub txtbMetaData_Line28_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtbMetaData_Line28.KeyPress
        Try
            ' The flag is cleared only here, so each Ctrl+Enter swallows exactly one KeyPress on
            ' this box, whichever key produces it.
            If txtbMetaData_Line28Flag.Text = "1" Then              ' コントロールキーが押されていたら
                e.Handled = True                                    ' 入力を無視する
                txtbMetaData_Line28Flag.Text = "0"
            End If
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub
    Private Sub txtbMetaData_Line28_TextChanged(sender As Object, e As EventArgs) Handles txtbMetaData_Line28.TextChanged
        Try
            txtbMetadataSaveChk01.Text = "1"
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    Private Sub txtbMetaData_Line29_KeyDown(sender As Object, e As KeyEventArgs) Handles txtbMetaData_Line29.KeyDown
        Try
            If e.KeyData = (Keys.Control Or Keys.Enter) Then
                txtbMetaData_Line29Flag.Text = "1"
                frmTextEdit.objReturnObj = txtbMetaData_Line29
                frmTextEdit.lngStrMaxLength = 200
                frmTextEdit.txtrbRichTextBox.Text = txtbMetaData_Line29.Text
                frmTextEdit.ShowDialog()
            End If
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub
    Private Sub txtbMetaData_Line29_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtbMetaData_Line29.KeyPress
        Try
            If txtbMetaData_Line29Flag.Text = "1" Then              ' コントロールキーが押されていたら
                e.Handled = True                                    ' 入力を無視する
                txtbMetaData_Line29Flag.Text = "0"
            End If
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub
    Private Sub txtbMetaData_Line29_TextChanged(sender As Object, e As EventArgs) Handles txtbMetaData_Line29.TextChanged
        Try
            txtbMetadataSaveChk01.Text = "1"
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    Private Sub txtbMetaData_Line30_KeyDown(sender As Object, e As KeyEventArgs) Handles txtbMetaData_Line30.KeyDown
        Try
            If e.KeyData = (Keys.Control Or Keys.Enter) Then
                txtbMetaData_Line30Flag.Text = "1"
                frmTextEdit.objReturnObj = txtbMetaData_Line30
                frmTextEdit.lngStrMaxLength = 200
                frmTextEdit.txtrbRichTextBox.Text = txtbMetaData_Line30.Text
                frmTextEdit.ShowDialog()
            End If
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub
    Private Sub txtbMetaData_Line30_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtbMetaData_Line30.KeyPress
        Try
            If txtbMetaData_Line30Flag.Text = "1" Then              ' コントロールキーが押されていたら
                e.Handled = True                                    ' 入力を無視する
                txtbMetaData_Line30Flag.Text = "0"
            End If
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub
    Private Sub txtbMetaData_Line30_TextChanged(sender As Object, e As EventArgs) Handles txtbMetaData_Line30.TextChanged
        Try
            txtbMetadataSaveChk01.Text = "1"
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    Private Sub txtbMetaData_Line31_KeyDown(sender As Object, e As KeyEventArgs) Handles txtbMetaData_Line31.KeyDown
        Try
            If e.KeyData = (Keys.Control Or Keys.Enter) Then
                txtbMetaData_Line31Flag.Text = "1"
                frmTextEdit.objReturnObj = txtbMetaData_Line31
                frmTextEdit.lngStrMaxLength = 200
                frmTextEdit.txtrbRichTextBox.Text = txtbMetaData_Line31.Text
                frmTextEdit.ShowDialog()
            End If
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub
    Private Sub txtbMetaData_Line31_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtbMetaData_Line31.KeyPress
        Try
            If txtbMetaData_Line31Flag.Text = "1" Then              ' コントロールキーが押されていたら
                e.Handled = True                                    ' 入力を無視する
                txtbMetaData_Line31Flag.Text = "0"
            End If
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub
    Private Sub txtbMetaData_Line31_TextChanged(sender As Object, e As EventArgs) Handles txtbMetaData_Line31.TextChanged
        Try
            txtbMetadataSaveChk01.Text = "1"
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    Private Sub txtbMetaData_Line32_KeyDown(sender As Object, e As KeyEventArgs) Handles txtbMetaData_Line32.KeyDown
        Try
            If e.KeyData = (Keys.Control Or Keys.Enter) Then
                Call funcSerchColumn(txtbMetaData_Line32, My.Settings.DbConnect_Prefix & "cm_meta_version_number", "cCm_meta_version_number , cKey")
            End If
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub
    Private Sub txtbMetaData_Line32_TextChanged(sender As Object, e As EventArgs) Handles txtbMetaData_Line32.TextChanged
        Try
            txtbMetadataSaveChk01.Text = "1"
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub
    ''' <summary>
    ''' Switches the code grid to the table chosen in the main combo box, asking first if grid edits
    ''' are pending.
    ''' </summary>
    Private Sub cmbbxCodeSelectTableMain_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbbxCodeSelectTableMain.SelectedIndexChanged
        Try
            ' Both marker boxes hold "-1" when nothing is pending, and any value of 0 or more
            ' counts as pending. For example, "-1" and "3" give a prompt, while "-1" and "-1" skip
            ' it. Text that CDbl cannot convert throws, and the catch then ends the handler
            ' without switching tables.
            If CDbl(txtbCode_ChkAddRow.Text) >= 0 Or CDbl(txtbCode_ChkChengeRow.Text) >= 0 Then
                Dim intResult As MsgBoxResult = MsgBox("　　" & vbNewLine & _
                                                        "　変更されたデータが保存されていません　" & vbNewLine & _
                                                        "　表示するテーブルを変更しますか　" & vbNewLine, _
                                                        MsgBoxStyle.Question + MsgBoxStyle.YesNo, _
                                                        My.Application.Info.Title & " テーブル変更の確認")
                ' Yes falls through to the reload. No exits, which leaves cmbbxCodeSelectTableSub,
                ' the grid and both markers as they were, even though the main combo box already
                ' shows the new selection.
                If intResult = MsgBoxResult.Yes Then
                Else
                    Exit Sub
                End If
            End If
            ' The sub combo box must be moved before the reload, because subReloadGridCode takes
            ' the table name from cmbbxCodeSelectTableSub.Text at the same index.
            cmbbxCodeSelectTableSub.SelectedIndex = cmbbxCodeSelectTableMain.SelectedIndex
            Call subReloadGridCode()
            ' Both markers go back to "-1" only after the reload, so the freshly loaded table
            ' starts with nothing pending.
            txtbCode_ChkAddRow.Text = "-1"
            txtbCode_ChkChengeRow.Text = "-1"
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub
    ''' <summary>
    ''' Loads every active row of the table named in cmbbxCodeSelectTableSub into grddatCode through
    ''' bindsCode, then locks the grid's layout and hides its bookkeeping columns.
    ''' </summary>
    Private Sub subReloadGridCode()
        Try
            Dim lngReturn As Long
            Dim strSelect As String
            strSelect = ""
            ' The fragments are joined without line breaks, so each one keeps its own leading and
            ' trailing spaces. Trimming them would fuse keywords, for example SELECT with *.
            strSelect &= "    SELECT   "
            strSelect &= "        *    "
            strSelect &= "    FROM     "
            ' The table name is taken as the combo box text and is not escaped, unlike the codes
            ' in the lookups above.
            strSelect &= "        " & My.Settings.DbConnect_Schema & "." & cmbbxCodeSelectTableSub.Text
            strSelect &= "    WHERE    "
            ' Compares with true, which MySQL treats as 1, so this filter matches the cUse = '1'
            ' rows that the lookups accept.
            strSelect &= "        cUse = true    "
            strSelect &= ""
            ' fncDbMySqlLoad fills grddatCode through bindsCode with the dataset named "dsCode".
            ' Everything after this call configures the columns it produced.
            lngReturn = fncDbMySqlLoad(grddatCode, bindsCode, "dsCode", My.Settings.DbConnect_HostName, My.Settings.DbConnect_Port, My.Settings.DbConnect_ID, My.Settings.DbConnect_PW, My.Settings.DbConnect_Schema, strSelect)
            ' Rows cannot be added or deleted in the grid itself, and only one cell or row can be
            ' selected at a time.
            grddatCode.AllowUserToAddRows = False
            grddatCode.AllowUserToDeleteRows = False
            grddatCode.MultiSelect = False
            grddatCode.AutoResizeColumns()
            grddatCode.AllowUserToOrderColumns = False
            Dim clmTargt As DataGridViewColumn
            ' Every column, including the hidden ones, is set to NotSortable, so clicking a header
            ' does not reorder the rows.
            For Each clmTargt In grddatCode.Columns
                clmTargt.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            ' Hides the first column and the last three. For example, with 8 columns, indexes 0,
            ' 7, 6 and 5 are hidden and 1 to 4 stay visible. With 3 columns all three are hidden,
            ' and with fewer than 3 the index goes out of range, so the catch skips the Refresh.
            grddatCode.Columns(0).Visible = False
            grddatCode.Columns(grddatCode.ColumnCount - 1 - 0).Visible = False
            grddatCode.Columns(grddatCode.ColumnCount - 1 - 1).Visible = False
            grddatCode.Columns(grddatCode.ColumnCount - 1 - 2).Visible = False
            grddatCode.Refresh()
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

End Class
