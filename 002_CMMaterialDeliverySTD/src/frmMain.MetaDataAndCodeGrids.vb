' Part of frmMain that handles business-operator codes, the metadata grid and the code grid, all
' against MySQL tables named as schema dot prefix plus a table name from My.Settings. SQL text is
' built by concatenation and run through fncDbMySqlCommand for writes and lookups, or
' fncDbMySqlLoad when the result must refill grddatMetaData through bindsMetadata. Unsaved-edit
' state is kept in hidden-style text boxes, not fields: txtbMetadataSaveChk01 holds "1" or "0",
' and txtbCode_ChkAddRow and txtbCode_ChkChengeRow hold a row index, with "-1" meaning unchanged.
' Double-clicking a metadata row copies it into the edit boxes and clears the flag, deletion
' clears cUse and reloads only active rows, and the reload button checks both code-grid indexes
' before calling subReloadGridCode and then resetting them.
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports MySql.Data.MySqlClient

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up an active ccc4 row whose cCcc4 equals the given code and, when the lookup returns
    ''' 0, offers to register the code with the given name; a positive result does nothing, and a
    ''' negative one matches neither branch, so nothing is asked or written.
    ''' </summary>
    Private Sub subCheckCcc4ForSave(Optional strgetCode As String = "",
                                    Optional strgetName As String = ""
                                    )
        Try
            ' Both values are required, so an empty code or name returns before any database work;
            ' passing Nothing makes .Length throw, which lands in the Catch and shows the
            ' save-failure message.
            If (strgetCode.Length <= 0) Or (strgetName.Length <= 0) Then
                Exit Sub
            End If
            '----------------------------------------------------------
            Dim tmpLong As Long
            Dim selSql As String
            Dim tmpMsg As MsgBoxResult
            '----------------------------------------------------------
            selSql = ""
            ' The lookup matches only rows with cUse true, so a code that exists but was
            ' soft-deleted is treated like a new one and offered for insertion again.
            selSql = selSql & "  "
            selSql = selSql & "    SELECT   "
            selSql = selSql & "        *    "
            selSql = selSql & "    FROM    "
            ' The table name is built from settings, for example schema "db" and prefix "t_" give
            ' db.t_ccc4; the same pattern names cmmetadata_main further down.
            selSql = selSql & "        " & My.Settings.DbConnect_Schema & "." & My.Settings.DbConnect_Prefix & "ccc4     "
            selSql = selSql & "    WHERE    "
            selSql = selSql & "        cUse = true    "
            ' The code goes in as a quoted literal, so EscapeString must stay around it to keep
            ' quotes in the user's text from ending the literal.
            selSql = selSql & "    AND cCcc4   = '" & MySqlHelper.EscapeString(strgetCode) & "'  "
            selSql = selSql & "    ; "
            selSql = selSql & "  "
            '----------------------------------------------------------
            tmpLong = 0
            ' The return value alone decides the next step; whatever fncDbMySqlCommand reports for
            ' a SELECT with no match must be 0 for the registration prompt to appear.
            tmpLong = fncDbMySqlCommand("DatasetName", My.Settings.DbConnect_HostName, My.Settings.DbConnect_Port, My.Settings.DbConnect_ID, My.Settings.DbConnect_PW, My.Settings.DbConnect_Schema, selSql)
            '----------------------------------------------------------
            My.Application.DoEvents()
            '----------------------------------------------------------
            If tmpLong = 0 Then
                '----------------------------------------------------------
                tmpMsg = MsgBox(
                             "　新しい事業者コードを入力しました　" & vbCrLf &
                             "　コード：　" & strgetCode & vbCrLf &
                             "　名称　：　" & strgetName & vbCrLf &
                             vbCrLf & vbCrLf &
                             "　　登録しますか？" & vbCrLf,
                             MsgBoxStyle.Question + MsgBoxStyle.YesNo,
                             My.Application.Info.Title & " 新しい事業者コード"
                             )
                '----------------------------------------------------------
                If tmpMsg = MsgBoxResult.Yes Then
                    '----------------------------------------------------------
                    selSql = ""
                    ' Runs only after the user answers Yes to the prompt announcing a new code
                    ' with its name; the new row is written active so the next lookup finds it.
                    selSql = selSql & "  " & vbCrLf
                    selSql = selSql & " 	INSERT INTO					            " & vbCrLf
                    selSql = selSql & " 	" & My.Settings.DbConnect_Schema & "." & My.Settings.DbConnect_Prefix & "ccc4			                " & vbCrLf
                    selSql = selSql & " 		(									" & vbCrLf
                    selSql = selSql & " 			cCcc4			                " & vbCrLf
                    selSql = selSql & " 		,	cCorporation			        " & vbCrLf
                    selSql = selSql & " 		,	cDateUpdate			            " & vbCrLf
                    selSql = selSql & " 		,	cDateMake			            " & vbCrLf
                    selSql = selSql & " 		,	cUse						" & vbCrLf
                    selSql = selSql & " 		)									" & vbCrLf
                    selSql = selSql & " 	VALUES									" & vbCrLf
                    selSql = selSql & " 		(									" & vbCrLf
                    ' Code and name are escaped the same way as in the lookup; the name is stored
                    ' in cCorporation.
                    selSql = selSql & " 			'" & MySqlHelper.EscapeString(strgetCode) & "'	" & vbCrLf
                    selSql = selSql & " 		,	'" & MySqlHelper.EscapeString(strgetName) & "'	" & vbCrLf
                    ' Both date columns get the local clock formatted as zero-padded 24-hour text,
                    ' the same layout used for cDateUpdate on delete, which MySQL reads as a
                    ' datetime literal.
                    selSql = selSql & " 		,	'" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "'    " & vbCrLf
                    selSql = selSql & " 		,	'" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "'    " & vbCrLf
                    selSql = selSql & " 		,	true					        " & vbCrLf
                    selSql = selSql & " 		)					                " & vbCrLf
                    selSql = selSql & "     " & vbCrLf
                    '----------------------------------------------------------
                    tmpLong = fncDbMySqlCommand("DatasetName", My.Settings.DbConnect_HostName, My.Settings.DbConnect_Port, My.Settings.DbConnect_ID, My.Settings.DbConnect_PW, My.Settings.DbConnect_Schema, selSql)
                    '----------------------------------------------------------
                End If
                '----------------------------------------------------------
                My.Application.DoEvents()
                '----------------------------------------------------------
            ElseIf tmpLong > 0 Then
                '----------------------------------------------------------
                My.Application.DoEvents()
                '----------------------------------------------------------
            End If
            '----------------------------------------------------------
            My.Application.DoEvents()
            '----------------------------------------------------------
        Catch ex As Exception
            ' A failed check or registration is shown to the user.
            System.Diagnostics.Debug.WriteLine("========▼▼▼▼========")
            System.Diagnostics.Debug.WriteLine("ex-|" & ex.ToString & "|-")
            System.Diagnostics.Debug.WriteLine("========▲▲▲▲========")
            MsgBox("保存に失敗しました" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, My.Application.Info.Title & " Error")
        End Try
    End Sub

    ''' <summary>
    ''' Copies the current metadata row into the edit boxes. A NULL cell comes back as DBNull and is
    ''' copied as empty text. With no current row, CurrentRow is Nothing and nothing is copied.
    ''' </summary>
    Private Sub grddatMetaData_DoubleClick(sender As Object, e As EventArgs) Handles grddatMetaData.DoubleClick
        Try
            ' A value of "1" means the edit boxes hold changes not yet saved; loading another row
            ' would overwrite them, so the user must confirm first.
            If txtbMetadataSaveChk01.Text = "1" Then
                '----------------------------------------------------------
                Dim tmpMsg As MsgBoxResult
                '----------------------------------------------------------
                tmpMsg = MsgBox(
                                "詳細入力中のデータが変更されています" & vbCrLf &
                                vbCrLf &
                                "変更したデータを破棄して読み込みますか" & vbCrLf,
                                MsgBoxStyle.Question + MsgBoxStyle.YesNo,
                                My.Application.Info.Title & " 読み込み"
                                )
                ' Answering No keeps the current edits and leaves the flag at "1".
                If tmpMsg <> MsgBoxResult.Yes Then
                    Exit Sub
                End If
                '----------------------------------------------------------
            End If
            '----------------------------------------------------------
            Dim tmpLine As Integer

            '----------------------------------------------------------
            tmpLine = grddatMetaData.CurrentRow.Index
            '----------------------------------------------------------
            txtbMetaData_DbKey.Text = grddatMetaData(0, tmpLine).Value
            ' Grid columns 1 to 32 map one to one onto txtbMetaData_Line01 to Line32, for example
            ' column 17 fills Line17, so the grid's column order must match the table's column
            ' order.
            txtbMetaData_Line01.Text = grddatMetaData(1, tmpLine).Value & ""
            txtbMetaData_Line02.Text = grddatMetaData(2, tmpLine).Value & ""
            txtbMetaData_Line03.Text = grddatMetaData(3, tmpLine).Value & ""
            txtbMetaData_Line04.Text = grddatMetaData(4, tmpLine).Value & ""
            txtbMetaData_Line05.Text = grddatMetaData(5, tmpLine).Value & ""
            txtbMetaData_Line06.Text = grddatMetaData(6, tmpLine).Value & ""
            txtbMetaData_Line07.Text = grddatMetaData(7, tmpLine).Value & ""
            txtbMetaData_Line08.Text = grddatMetaData(8, tmpLine).Value & ""
            txtbMetaData_Line09.Text = grddatMetaData(9, tmpLine).Value & ""
            txtbMetaData_Line10.Text = grddatMetaData(10, tmpLine).Value & ""
            txtbMetaData_Line11.Text = grddatMetaData(11, tmpLine).Value & ""
            txtbMetaData_Line12.Text = grddatMetaData(12, tmpLine).Value & ""
            txtbMetaData_Line13.Text = grddatMetaData(13, tmpLine).Value & ""
            txtbMetaData_Line14.Text = grddatMetaData(14, tmpLine).Value & ""
            txtbMetaData_Line15.Text = grddatMetaData(15, tmpLine).Value & ""
            txtbMetaData_Line16.Text = grddatMetaData(16, tmpLine).Value & ""
            txtbMetaData_Line17.Text = grddatMetaData(17, tmpLine).Value & ""
            txtbMetaData_Line18.Text = grddatMetaData(18, tmpLine).Value & ""
            txtbMetaData_Line19.Text = grddatMetaData(19, tmpLine).Value & ""
            txtbMetaData_Line20.Text = grddatMetaData(20, tmpLine).Value & ""
            txtbMetaData_Line21.Text = grddatMetaData(21, tmpLine).Value & ""
            txtbMetaData_Line22.Text = grddatMetaData(22, tmpLine).Value & ""
            txtbMetaData_Line23.Text = grddatMetaData(23, tmpLine).Value & ""
            txtbMetaData_Line24.Text = grddatMetaData(24, tmpLine).Value & ""
            txtbMetaData_Line25.Text = grddatMetaData(25, tmpLine).Value & ""
            txtbMetaData_Line26.Text = grddatMetaData(26, tmpLine).Value & ""
            txtbMetaData_Line27.Text = grddatMetaData(27, tmpLine).Value & ""
            txtbMetaData_Line28.Text = grddatMetaData(28, tmpLine).Value & ""
            txtbMetaData_Line29.Text = grddatMetaData(29, tmpLine).Value & ""
            txtbMetaData_Line30.Text = grddatMetaData(30, tmpLine).Value & ""
            txtbMetaData_Line31.Text = grddatMetaData(31, tmpLine).Value & ""
            txtbMetaData_Line32.Text = grddatMetaData(32, tmpLine).Value & ""
            ' Column 33 fills the update-stamp box, so the load expects at least 34 columns; a
            ' grid with fewer makes the indexer throw partway, leaving earlier boxes already
            ' overwritten.
            txtbMetaData_DbUpdate.Text = grddatMetaData(33, tmpLine).Value & ""
            ' Resetting to "0" marks the freshly loaded values as clean, so the next double-click
            ' loads without asking until the flag is set to "1" again.
            txtbMetadataSaveChk01.Text = "0"

            '----------------------------------------------------------
        Catch ex As Exception
            ' Failures here are only written to debug output; the user sees no message, and the
            ' boxes keep whatever was copied before the failure.
            System.Diagnostics.Debug.WriteLine("========▼▼▼▼========")
            System.Diagnostics.Debug.WriteLine("ex-|" & ex.ToString & "|-")
            System.Diagnostics.Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the current metadata row softly: after confirmation it sets cUse false and stamps
    ''' cDateUpdate for that row's key, then reloads only active rows so the row drops out of the
    ''' grid. With no current row, CurrentRow is Nothing and the Catch shows the failure message.
    ''' </summary>
    Private Sub btnMetaDataSerchDelRow_Click(sender As Object, e As EventArgs) Handles btnMetaDataSerchDelRow.Click
        Try
            '----------------------------------------------------------
            Dim tmpLine As Integer
            Dim tmpKey As Long
            Dim tmpLong As Long
            Dim tmpMsg As MsgBoxResult
            Dim selSql As String
            '----------------------------------------------------------
            tmpLine = grddatMetaData.CurrentRow.Index
            ' Column 0 holds cKey; an empty (DBNull) cell cannot convert to Long and throws into
            ' the Catch before anything is asked.
            tmpKey = grddatMetaData(0, tmpLine).Value
            '----------------------------------------------------------
            tmpMsg = MsgBox(
                            "　選択されたデータを削除します　" & vbCrLf &
                            vbCrLf &
                            "　　" & grddatMetaData(1, tmpLine).Value & "　" & vbCrLf &
                            "　　" & grddatMetaData(2, tmpLine).Value & "　" & vbCrLf &
                            "　　" & grddatMetaData(3, tmpLine).Value & "　" & vbCrLf &
                            "　　" & grddatMetaData(5, tmpLine).Value & "　" & vbCrLf &
                            "　　" & grddatMetaData(6, tmpLine).Value & "　" & vbCrLf &
                            "",
                            MsgBoxStyle.Information + MsgBoxStyle.YesNo,
                            My.Application.Info.Title & " 行削除"
                            )
            '----------------------------------------------------------
            If tmpMsg = MsgBoxResult.Yes Then
                '----------------------------------------------------------
                selSql = ""
                ' The row is kept in the table; clearing cUse hides it from every query in this
                ' part, since each one filters on cUse true.
                selSql = selSql & "  " & vbCrLf
                selSql = selSql & " UPDATE                   " & vbCrLf
                selSql = selSql & "         " & My.Settings.DbConnect_Schema & "." & My.Settings.DbConnect_Prefix & "cmmetadata_main                 " & vbCrLf
                selSql = selSql & " SET                                             " & vbCrLf
                ' The update time uses the same text layout as the inserts in subCheckCcc4ForSave.
                selSql = selSql & "           cDateUpdate   =   '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "'                    " & vbCrLf
                selSql = selSql & "         , cUse          =   FALSE               " & vbCrLf
                selSql = selSql & " WHERE                                           " & vbCrLf
                ' tmpKey is a Long, so it is written unquoted and can contain only digits and a
                ' sign.
                selSql = selSql & "         cKey            =   " & tmpKey & "     " & vbCrLf
                selSql = selSql & "     " & vbCrLf
                '----------------------------------------------------------
                tmpLong = 0
                ' A failed update throws to the Catch, which reports it and skips the reload.
                tmpLong = fncDbMySqlCommand("DatasetName", My.Settings.DbConnect_HostName, My.Settings.DbConnect_Port, My.Settings.DbConnect_ID, My.Settings.DbConnect_PW, My.Settings.DbConnect_Schema, selSql)
                '----------------------------------------------------------
                My.Application.DoEvents()
                '----------------------------------------------------------
                selSql = ""
                ' Reloads without ORDER BY, so row order after a delete is whatever the server
                ' returns.
                selSql = selSql & "    SELECT    "
                selSql = selSql & "        *     "
                selSql = selSql & "    FROM    "
                selSql = selSql & "        " & My.Settings.DbConnect_Schema & "." & My.Settings.DbConnect_Prefix & "cmmetadata_main     "
                selSql = selSql & "    WHERE    "
                selSql = selSql & "        cUse = true    "
                selSql = selSql & ""
                '----------------------------------------------------------
                tmpLong = fncDbMySqlLoad(grddatMetaData, bindsMetadata, "dsMetadata", My.Settings.DbConnect_HostName, My.Settings.DbConnect_Port, My.Settings.DbConnect_ID, My.Settings.DbConnect_PW, My.Settings.DbConnect_Schema, selSql)
                '----------------------------------------------------------
                grddatMetaData.Columns(0).Visible = False
                ' Hides the last two columns by counting from the end, for example a 35-column
                ' grid hides indexes 34 and 33; this runs after the reload because fncDbMySqlLoad
                ' rebinds the columns.
                grddatMetaData.Columns(grddatMetaData.ColumnCount - 1 - 0).Visible = False
                grddatMetaData.Columns(grddatMetaData.ColumnCount - 1 - 1).Visible = False
                ' Column 0 was hidden just above, so the key stays in the grid for the
                ' double-click and delete handlers to read without being shown.
                grddatMetaData.Refresh()
                '----------------------------------------------------------
                My.Application.DoEvents()
                '----------------------------------------------------------
            End If
            '----------------------------------------------------------
        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine("========▼▼▼▼========")
            System.Diagnostics.Debug.WriteLine("ex-|" & ex.ToString & "|-")
            System.Diagnostics.Debug.WriteLine("========▲▲▲▲========")
            MsgBox("削除に失敗しました" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, My.Application.Info.Title & " Error")
        End Try
    End Sub

    ''' <summary>
    ''' Records which code-grid row changed by storing its index as text; btnCodeReload_Click treats
    ''' any value of 0 or more as unsaved.
    ''' </summary>
    Private Sub grddatCode_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles grddatCode.CellValueChanged
        Try
            '----------------------------------------------------------
            txtbCode_ChkChengeRow.Text = grddatCode.CurrentRow.Index.ToString
            '----------------------------------------------------------
            My.Application.DoEvents()
            '----------------------------------------------------------
        Catch ex As Exception
            ' Only the latest row index is kept, and a failure here leaves the previous value in
            ' place with only a debug message.
            System.Diagnostics.Debug.WriteLine("========▼▼▼▼========")
            System.Diagnostics.Debug.WriteLine("ex-|" & ex.ToString & "|-")
            System.Diagnostics.Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    ''' <summary>
    ''' Leaving a row does nothing here; the change index is cleared only by the reload button.
    ''' </summary>
    Private Sub grddatCode_RowLeave(sender As Object, e As DataGridViewCellEventArgs) Handles grddatCode.RowLeave
        Try
            '----------------------------------------------------------
        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine("========▼▼▼▼========")
            System.Diagnostics.Debug.WriteLine("ex-|" & ex.ToString & "|-")
            System.Diagnostics.Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    ''' <summary>
    ''' Adding a row does not touch txtbCode_ChkAddRow here; within these handlers it is only ever
    ''' reset to "-1".
    ''' </summary>
    Private Sub grddatCode_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles grddatCode.RowsAdded
        Try
            '----------------------------------------------------------
        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine("========▼▼▼▼========")
            System.Diagnostics.Debug.WriteLine("ex-|" & ex.ToString & "|-")
            System.Diagnostics.Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the code grid, asking first when either change index says there are unsaved edits.
    ''' </summary>
    Private Sub btnCodeReload_Click(sender As Object, e As EventArgs) Handles btnCodeReload.Click
        Try
            '----------------------------------------------------------
            If (CDbl(txtbCode_ChkAddRow.Text) >= 0) Or (CDbl(txtbCode_ChkChengeRow.Text) >= 0) Then
                '----------------------------------------------------------
                Dim tmpMsg As MsgBoxResult
                '----------------------------------------------------------
                tmpMsg = MsgBox(
                                "　　" & vbCrLf &
                                "　変更されたデータが保存されていません　" & vbCrLf &
                                "　表示するテーブルを再読込しますか　" & vbCrLf,
                                MsgBoxStyle.Question + MsgBoxStyle.YesNo,
                                My.Application.Info.Title & " テーブル変更の確認"
                                )
                '----------------------------------------------------------
                If tmpMsg <> MsgBoxResult.Yes Then
                    ' Answering No keeps both the grid contents and the change indexes untouched.
                    Exit Sub
                End If
                '----------------------------------------------------------
            End If
            '----------------------------------------------------------
            subReloadGridCode()

            ' The indexes are reset only after subReloadGridCode returns; if it throws, the Catch
            ' skips this and the old values remain.
            txtbCode_ChkAddRow.Text = "-1"
            txtbCode_ChkChengeRow.Text = "-1"

            '----------------------------------------------------------
        Catch ex As Exception
            ' Errors from the reload or the flag parsing are only written to debug output.
            System.Diagnostics.Debug.WriteLine("========▼▼▼▼========")
            System.Diagnostics.Debug.WriteLine("ex-|" & ex.ToString & "|-")
            System.Diagnostics.Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    ''' <summary>
    ''' Removing a code-grid row updates neither change index, so a deletion alone does not trigger
    ''' the reload prompt.
    ''' </summary>
    Private Sub grddatCode_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles grddatCode.RowsRemoved

    End Sub

    Private Sub grddatMetaData_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grddatMetaData.CellContentClick

    End Sub

    Private Sub grddatCode_RowValidated(sender As Object, e As DataGridViewCellEventArgs) Handles grddatCode.RowValidated

    End Sub

    ''' <summary>
    ''' The bindsCode handlers from here to the end run nothing but an empty Try, so binding events
    ''' on the code grid change no state.
    ''' </summary>
    Private Sub bindsCode_AddingNew(sender As Object, e As System.ComponentModel.AddingNewEventArgs) Handles bindsCode.AddingNew
        Try
            '----------------------------------------------------------
        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine("========▼▼▼▼========")
            System.Diagnostics.Debug.WriteLine("ex-|" & ex.ToString & "|-")
            System.Diagnostics.Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    Private Sub bindsCode_BindingComplete(sender As Object, e As BindingCompleteEventArgs) Handles bindsCode.BindingComplete
        Try
            '----------------------------------------------------------
        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine("========▼▼▼▼========")
            System.Diagnostics.Debug.WriteLine("ex-|" & ex.ToString & "|-")
            System.Diagnostics.Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    Private Sub bindsCode_CurrentChanged(sender As Object, e As EventArgs) Handles bindsCode.CurrentChanged

    End Sub

    ''' <summary>
    ''' Changes to the current item of bindsCode are not tracked here; only CellValueChanged on the
    ''' grid updates the change index.
    ''' </summary>
    Private Sub bindsCode_CurrentItemChanged(sender As Object, e As EventArgs) Handles bindsCode.CurrentItemChanged
        Try
            '----------------------------------------------------------
        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine("========▼▼▼▼========")
            System.Diagnostics.Debug.WriteLine("ex-|" & ex.ToString & "|-")
            System.Diagnostics.Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    Private Sub bindsCode_DataMemberChanged(sender As Object, e As EventArgs) Handles bindsCode.DataMemberChanged
        Try
            '----------------------------------------------------------
        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine("========▼▼▼▼========")
            System.Diagnostics.Debug.WriteLine("ex-|" & ex.ToString & "|-")
            System.Diagnostics.Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    Private Sub bindsCode_DataSourceChanged(sender As Object, e As EventArgs) Handles bindsCode.DataSourceChanged
        Try
            '----------------------------------------------------------
        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine("========▼▼▼▼========")
            System.Diagnostics.Debug.WriteLine("ex-|" & ex.ToString & "|-")
            System.Diagnostics.Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    ''' <summary>
    ''' Disposal of bindsCode runs nothing here; no form state is cleared when it is disposed.
    ''' </summary>
    Private Sub bindsCode_Disposed(sender As Object, e As EventArgs) Handles bindsCode.Disposed
        Try
            '----------------------------------------------------------
        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine("========▼▼▼▼========")
            System.Diagnostics.Debug.WriteLine("ex-|" & ex.ToString & "|-")
            System.Diagnostics.Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

End Class
