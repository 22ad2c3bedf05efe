' Turns edits in the code-table grid into MySQL statements and prints a label report. A change on
' bindsCode becomes an UPDATE or INSERT against the table chosen in cmbbxCodeSelectTableSub. The
' delete button marks a row as unused rather than removing it. Both paths reload the grid through
' subReloadGridCode, put the cursor back, and reset txtbCode_ChkAddRow and txtbCode_ChkChengeRow
' to -1. The table name always passes through fncQuoteTableIdentifier, and cell values through
' MySqlHelper.EscapeString, before being joined into the SQL text. The print handler fills a
' report template from funcTxtbMetadataToArray on each page.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient

Imports System.ComponentModel

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes an edited or added grid row back to the table named in cmbbxCodeSelectTableSub, then
    ''' reloads the grid and puts the cursor back. A failed write is shown to the user, and the row
    ''' stays marked as changed.
    ''' </summary>
    Private Sub bindsCode_ListChanged(sender As Object, e As ListChangedEventArgs) Handles bindsCode.ListChanged
        Try

            ' Stops on an empty list, on events that carry no row index (NewIndex below zero), and
            ' before the grid has any columns.
            If bindsCode.Count <= 0 Or e.NewIndex < 0 Or grddatCode.Columns.Count <= 0 Then
                Exit Sub
            End If

            ' An added item is written only when it sits on the row the grid cursor is on.
            ' Additions at any other index are passed over.
            If e.ListChangedType = ListChangedType.ItemAdded And e.NewIndex <> grddatCode.CurrentRow.Index Then
                Exit Sub
            End If

            ' Trace output for the debugger only. It shows how the event's indexes relate to the
            ' grid cursor and the binding position.
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("e.ListChangedType-|" & e.ListChangedType & "|-")
            Debug.WriteLine("e.NewIndex-|" & e.NewIndex & "|-")
            Debug.WriteLine("e.OldIndex-|" & e.OldIndex & "|-")
            Debug.WriteLine("========-|========|-")
            Debug.WriteLine("grddatCode.CurrentRow.Index-|" & grddatCode.CurrentRow.Index & "|-")
            Debug.WriteLine("grddatCode..RowIndex-|" & grddatCode.CurrentCell.RowIndex.ToString & "|-")
            Debug.WriteLine("========-|========|-")
            Debug.WriteLine("bindsCode.IsBindingSuspended-|" & bindsCode.IsBindingSuspended & "|-")
            Debug.WriteLine("bindsCode.IsSynchronized-|" & bindsCode.IsSynchronized & "|-")
            Debug.WriteLine("bindsCode.Position-|" & bindsCode.Position & "|-")
            Debug.WriteLine("========▲▲▲▲========")
            My.Application.DoEvents()


            ' The cursor is saved before the write so the deferred reload below can restore it.
            Dim intPositionBeforeRow As Integer = grddatCode.CurrentCell.RowIndex
            Dim intPositionBeforeColumn As Integer = grddatCode.CurrentCell.ColumnIndex


            ' Both arrays have one slot per grid column, in column order. Slot 0 holds the value
            ' used as cKey in the WHERE clause.
            Dim arrstrFieldName(grddatCode.ColumnCount - 1) As String
            Dim arystrFieldValue(grddatCode.ColumnCount - 1) As Object


            Dim intGridDataRowIndex As Integer = e.NewIndex
            Dim intGridDataColumnIndex_Cnt As Integer
            For intGridDataColumnIndex_Cnt = 0 To grddatCode.ColumnCount - 1
                arrstrFieldName(intGridDataColumnIndex_Cnt) = grddatCode.Columns(intGridDataColumnIndex_Cnt).Name
                ' Values are read from the row named by the event's NewIndex, not from the grid's
                ' current row.
                arystrFieldValue(intGridDataColumnIndex_Cnt) = grddatCode.Item(intGridDataColumnIndex_Cnt, intGridDataRowIndex).Value

                My.Application.DoEvents()
            Next


            ' An event whose NewIndex equals OldIndex is treated as an edit of an existing row.
            ' Only an added row reaches the INSERT branch; a row deleted or moved in the list
            ' writes nothing.
            If e.NewIndex >= 0 And e.OldIndex >= 0 And e.NewIndex = e.OldIndex Then

                ' The last three grid columns are left out of the SET list, and so is column 0,
                ' the key. With seven columns the loop runs over indexes 1 to 3, so columns 4 to 6
                ' are never written.
                Const csConstMeisai As Integer = 3

                Dim strSQL As String
                strSQL = ""
                strSQL += "  " & vbNewLine
                strSQL += " UPDATE                   " & vbNewLine
                strSQL += "         " & My.Settings.DbConnect_Schema & "." & fncQuoteTableIdentifier(cmbbxCodeSelectTableSub.Text) & "                 " & vbNewLine
                strSQL += " SET                                             " & vbNewLine
                For intGridDataColumnIndex_Cnt = 1 To arrstrFieldName.Count - 1 - csConstMeisai
                    ' Appending "" turns a Nothing cell into an empty string, so an empty cell is
                    ' written as '' rather than NULL. Each pair ends with a comma, which the
                    ' cDateUpdate line that follows closes off.
                    strSQL += "     " & arrstrFieldName(intGridDataColumnIndex_Cnt) & " = '" & MySqlHelper.EscapeString(arystrFieldValue(intGridDataColumnIndex_Cnt) & "") & "'  , " & vbNewLine
                    My.Application.DoEvents()
                Next
                ' The update time comes from the client clock in MySQL's datetime text form, for
                ' example 2024-01-31 09:05:00.
                strSQL += "           cDateUpdate   =   '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "' " & vbNewLine
                strSQL += " WHERE                                           " & vbNewLine
                ' The row is matched on the value in the grid's first column. If no row matches,
                ' nothing changes and no message is shown.
                strSQL += "         cKey            =   '" & MySqlHelper.EscapeString(arystrFieldValue(0) & "") & "'     " & vbNewLine
                strSQL += "     " & vbNewLine

                Dim lngDbRecordsAffected As Long = 0

                ' Connection details come from My.Settings. Any exception from the command lands
                ' in the Catch below, which skips the reload.
                lngDbRecordsAffected = fncDbMySqlCommand("DatasetName",
                                                         My.Settings.DbConnect_HostName,
                                                         My.Settings.DbConnect_Port,
                                                         My.Settings.DbConnect_ID,
                                                         My.Settings.DbConnect_PW,
                                                         My.Settings.DbConnect_Schema,
                                                         strSQL)

                My.Application.DoEvents()

            Else

                ' MySQL's INSERT ... SET form reuses the same column loop as the UPDATE. Column 0
                ' is not written, so the new row's cKey is not taken from the grid.
                If e.ListChangedType = ListChangedType.ItemAdded Then

                    Const csConstMeisai As Integer = 3

                    Dim strSQL As String
                    strSQL = ""
                    strSQL += "  " & vbNewLine
                    strSQL += " INSERT                   " & vbNewLine
                    strSQL += "         " & My.Settings.DbConnect_Schema & "." & fncQuoteTableIdentifier(cmbbxCodeSelectTableSub.Text) & "                 " & vbNewLine
                    strSQL += " SET                                             " & vbNewLine
                    For intGridDataColumnIndex_Cnt = 1 To arrstrFieldName.Count - 1 - csConstMeisai
                        strSQL += "     " & arrstrFieldName(intGridDataColumnIndex_Cnt) & " = '" & MySqlHelper.EscapeString(arystrFieldValue(intGridDataColumnIndex_Cnt) & "") & "'  , " & vbNewLine
                        My.Application.DoEvents()
                    Next
                    ' New rows get the same timestamp for creation and update, and start with cUse
                    ' TRUE. The delete button later flips that flag.
                    strSQL += "         cDateUpdate     =   '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "' " & vbNewLine
                    strSQL += "     ,   cDateMake       =   '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "' " & vbNewLine
                    strSQL += "     ,   cUse            =   TRUE                " & vbNewLine
                    strSQL += "     " & vbNewLine

                    Dim lngDbRecordsAffected As Long = 0

                    lngDbRecordsAffected = fncDbMySqlCommand("DatasetName",
                                                             My.Settings.DbConnect_HostName,
                                                             My.Settings.DbConnect_Port,
                                                             My.Settings.DbConnect_ID,
                                                             My.Settings.DbConnect_PW,
                                                             My.Settings.DbConnect_Schema,
                                                             strSQL)

                    My.Application.DoEvents()

                End If
            End If

            My.Application.DoEvents()

            ' Both flag boxes are reset after every write, here and in btnCode_RowDel_Click. The
            ' integer is turned into the text "-1".
            txtbCode_ChkAddRow.Text = -1
            txtbCode_ChkChengeRow.Text = -1

            My.Application.DoEvents()

            ' The reload rebuilds the grid from the table, so the values shown afterwards are what
            ' the database holds. The grid is still inside its own cell change here, and DoEvents
            ' calls run posted messages at once, so the reload waits for the application to be idle
            ' rather than pulling the columns away underneath the grid.
            Dim reload As EventHandler = Nothing
            ' The lambda captures the saved row and column, so the cursor can be restored after
            ' the grid has been rebuilt.
            reload = Sub()
                         ' Application.Idle fires again whenever the message queue empties.
                         ' Removing the handler first makes the reload run exactly once per write.
                         RemoveHandler Application.Idle, reload
                         subReloadGridCode()
                         ' If the reload returns fewer rows, the old index is out of range and the
                         ' cursor stays where the reload left it.
                         If intPositionBeforeRow < grddatCode.RowCount Then
                             grddatCode.CurrentCell = grddatCode.Item(intPositionBeforeColumn, intPositionBeforeRow)
                         End If
                     End Sub
            ' The handler is attached only after a successful write. An exception above leaves the
            ' grid as the user edited it.
            AddHandler Application.Idle, reload

        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
            ' The message text is fixed in Japanese; ex.Message supplies the detail.
            MsgBox("保存に失敗しました" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, My.Application.Info.Title & " Error")
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' The handler does nothing; an exception cannot arise, so the Catch only logs.
    ''' </summary>
    Private Sub bindsCode_PositionChanged(sender As Object, e As EventArgs) Handles bindsCode.PositionChanged
        Try

        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        Finally

        End Try
    End Sub

    Private Sub btnCode_RowAdd_Click(sender As Object, e As EventArgs) Handles btnCode_RowAdd.Click
        Try
            ' AddNew raises ListChanged with ItemAdded. bindsCode_ListChanged turns that into an
            ' INSERT when the new index matches the grid's current row.
            bindsCode.AddNew()

            My.Application.DoEvents()

        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        Finally

        End Try
    End Sub

    Private Sub grddatCode_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grddatCode.CellContentClick

    End Sub

    Private Sub btnCode_RowDel_Click(sender As Object, e As EventArgs) Handles btnCode_RowDel.Click
        Try


            ' The cursor is saved so it can be placed one row up once the grid is rebuilt.
            Dim intPositionBeforeRow As Integer = grddatCode.CurrentCell.RowIndex
            Dim intPositionBeforeColumn As Integer = grddatCode.CurrentCell.ColumnIndex


            Dim arrstrFieldName(grddatCode.ColumnCount - 1) As String
            Dim arystrFieldValue(grddatCode.ColumnCount - 1) As Object


            ' Unlike the ListChanged handler, the row here is the grid's current row; only its
            ' first column is used, as cKey.
            Dim intGridDataRowIndex As Integer = grddatCode.CurrentRow.Index
            Dim intGridDataColumnIndex_Cnt As Integer
            For intGridDataColumnIndex_Cnt = 0 To grddatCode.ColumnCount - 1
                arrstrFieldName(intGridDataColumnIndex_Cnt) = grddatCode.Columns(intGridDataColumnIndex_Cnt).Name
                arystrFieldValue(intGridDataColumnIndex_Cnt) = grddatCode.Item(intGridDataColumnIndex_Cnt, intGridDataRowIndex).Value

                My.Application.DoEvents()
            Next


            Dim strSQL As String
            strSQL = ""
            strSQL += "  " & vbNewLine
            strSQL += " UPDATE                   " & vbNewLine
            strSQL += "         " & My.Settings.DbConnect_Schema & "." & fncQuoteTableIdentifier(cmbbxCodeSelectTableSub.Text) & "                 " & vbNewLine
            strSQL += " SET                                             " & vbNewLine
            strSQL += "           cDateUpdate   =   '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "' " & vbNewLine
            ' The row stays in the table with cUse set to FALSE, together with a new update time.
            strSQL += "     ,   cUse            =   FALSE       " & vbNewLine
            strSQL += " WHERE                                           " & vbNewLine
            strSQL += "         cKey            =   '" & MySqlHelper.EscapeString(arystrFieldValue(0) & "") & "'     " & vbNewLine
            strSQL += "     " & vbNewLine

            Dim lngDbRecordsAffected As Long = 0

            lngDbRecordsAffected = fncDbMySqlCommand("DatasetName",
                                                     My.Settings.DbConnect_HostName,
                                                     My.Settings.DbConnect_Port,
                                                     My.Settings.DbConnect_ID,
                                                     My.Settings.DbConnect_PW,
                                                     My.Settings.DbConnect_Schema,
                                                     strSQL)

            My.Application.DoEvents()


            ' Here the reload runs at once rather than on Application.Idle.
            subReloadGridCode()


            ' The cursor moves up one row. For example, a delete at row 5 leaves the cursor on row
            ' 4. At row 0 the cursor stays where the reload put it.
            If intPositionBeforeRow > 0 Then
                grddatCode.CurrentCell = grddatCode.Item(intPositionBeforeColumn, (intPositionBeforeRow - 1))
            End If

            txtbCode_ChkAddRow.Text = -1
            txtbCode_ChkChengeRow.Text = -1

            My.Application.DoEvents()

        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
            MsgBox("削除に失敗しました" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, My.Application.Info.Title & " Error")
        Finally

        End Try
    End Sub

    Private Sub prndPrintDocument01_PrintPage(sender As Object, e As Drawing.Printing.PrintPageEventArgs) Handles prndPrintDocument01.PrintPage
        Try

            ' The array must hold at least 28 entries, since indexes up to 27 are read below. A
            ' shorter array or a missing template throws, is reported and cancels the job.
            Dim arrstrMetaData As String() = funcTxtbMetadataToArray()

            ' A Nothing result fails IsArray. The job is then cancelled with a message, and
            ' nothing is drawn.
            If Not IsArray(arrstrMetaData) Then

                Dim MsgBoxPrintMessage As MsgBoxResult = MsgBox("System Error" & vbNewLine & vbNewLine &
                                                                "入力内容を変数に取得できません" & vbNewLine,
                                                                MsgBoxStyle.Critical,
                                                                My.Application.Info.Title & " System Error" _
                                                                )
                e.Cancel = True

                Exit Sub
            End If


            ' With a debugger attached, the template is read from a fixed development path.
            ' Otherwise it comes from the application's base directory.
            Dim strFilePath As String
            'Visual Studio上から実行しているとき
            If Debugger.IsAttached Then
                '確認用
                strFilePath = "D:\Data\0_Program\CM Material Delivery\0_Report\repLabelSeal-All.rpr"
            Else
                strFilePath = AppDomain.CurrentDomain.BaseDirectory() & "\repLabelSeal-All.rpr"
            End If


            ' The template is reopened on every page, so the texts set below always start from the
            ' file's contents.
            prncPrintControl01.OpenFile(strFilePath)

            Dim strTmp As String

            ' The printed time carries the weekday name from the current culture, for example
            ' 2024-01-31(水) 09:05:00.
            strTmp = Format(Now, "yyyy-MM-dd(ddd) HH:mm:ss")
            prncPrintControl01.SetText("TextDateTime", strTmp)


            ' Most fields are printed as "value (value)", pairing two adjacent array entries.
            strTmp = arrstrMetaData(12) & " " & "(" & arrstrMetaData(13) & ")"
            prncPrintControl01.SetText("Text1-1", strTmp)
            prncPrintControl01.SetText("Text2-1", strTmp)

            strTmp = arrstrMetaData(05) & " " & "(" & arrstrMetaData(06) & ")"
            prncPrintControl01.SetText("Text1-2", strTmp)
            prncPrintControl01.SetText("Text2-2", strTmp)
            ' Rows 0 to 4 of Table3 to Table6 get the same values. Rows 5 to 8 are filled only in
            ' Table3 and Table4.
            prncPrintControl01.SetTableCellText("Table3", 0, 1, strTmp)
            prncPrintControl01.SetTableCellText("Table4", 0, 1, strTmp)
            prncPrintControl01.SetTableCellText("Table5", 0, 1, strTmp)
            prncPrintControl01.SetTableCellText("Table6", 0, 1, strTmp)

            strTmp = arrstrMetaData(02)
            prncPrintControl01.SetText("Text1-3", strTmp)
            prncPrintControl01.SetText("Text2-3", strTmp)
            prncPrintControl01.SetTableCellText("Table3", 1, 1, strTmp)
            prncPrintControl01.SetTableCellText("Table4", 1, 1, strTmp)
            prncPrintControl01.SetTableCellText("Table5", 1, 1, strTmp)
            prncPrintControl01.SetTableCellText("Table6", 1, 1, strTmp)

            strTmp = arrstrMetaData(00) & " = " & arrstrMetaData(01)
            prncPrintControl01.SetText("Text1-4", strTmp)
            prncPrintControl01.SetText("Text2-4", strTmp)
            prncPrintControl01.SetTableCellText("Table3", 2, 1, strTmp)
            prncPrintControl01.SetTableCellText("Table4", 2, 1, strTmp)
            prncPrintControl01.SetTableCellText("Table5", 2, 1, strTmp)
            prncPrintControl01.SetTableCellText("Table6", 2, 1, strTmp)

            '集計出力
            strTmp = arrstrMetaData(11) & " 秒"
            ' The entry at index 11 is printed with the suffix 秒 appended.
            prncPrintControl01.SetTableCellText("Table3", 3, 1, strTmp)
            prncPrintControl01.SetTableCellText("Table4", 3, 1, strTmp)
            prncPrintControl01.SetTableCellText("Table5", 3, 1, strTmp)
            prncPrintControl01.SetTableCellText("Table6", 3, 1, strTmp)

            strTmp = arrstrMetaData(20) & " " & "(" & arrstrMetaData(21) & ")"
            prncPrintControl01.SetTableCellText("Table3", 4, 1, strTmp)
            prncPrintControl01.SetTableCellText("Table4", 4, 1, strTmp)
            prncPrintControl01.SetTableCellText("Table5", 4, 1, strTmp)
            prncPrintControl01.SetTableCellText("Table6", 4, 1, strTmp)

            strTmp = arrstrMetaData(04)
            prncPrintControl01.SetTableCellText("Table3", 5, 1, strTmp)
            prncPrintControl01.SetTableCellText("Table4", 5, 1, strTmp)

            strTmp = arrstrMetaData(07) & " " & "(" & arrstrMetaData(08) & ")"
            prncPrintControl01.SetTableCellText("Table3", 6, 1, strTmp)
            prncPrintControl01.SetTableCellText("Table4", 6, 1, strTmp)

            strTmp = arrstrMetaData(09) & " " & "(" & arrstrMetaData(10) & ")"
            prncPrintControl01.SetTableCellText("Table3", 7, 1, strTmp)
            prncPrintControl01.SetTableCellText("Table4", 7, 1, strTmp)

            ' Index 27 is the highest entry read, which sets the minimum array length of 28.
            strTmp = arrstrMetaData(27)
            prncPrintControl01.SetTableCellText("Table3", 8, 1, strTmp)
            prncPrintControl01.SetTableCellText("Table4", 8, 1, strTmp)

            ' HasMorePages is never set, so each print job produces a single page.
            prncPrintControl01.PrintPage(e.Graphics)

        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
            MsgBox("System Error" & vbNewLine & vbNewLine & ex.Message & vbNewLine, MsgBoxStyle.Critical, My.Application.Info.Title & " System Error")
            ' Cancelling stops the whole print job after the error message has been shown.
            e.Cancel = True
        Finally

        End Try
    End Sub

    Private Sub btnHelpCall_Click(sender As Object, e As EventArgs) Handles btnHelpCall.Click
        Try
            ' Opens the help file named in the HelpProvider's HelpNamespace, with this form as
            ' parent.
            Help.ShowHelp(Me, hlpHelpProvider.HelpNamespace, HelpNavigator.Topic)

        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        Finally

        End Try
    End Sub

    Private Sub btnLicenseKey_Click(sender As Object, e As EventArgs) Handles btnLicenseKey.Click
        Try
            ' The license dialog is shown modally over this form through its default instance.
            frmLicenseKey.ShowDialog(Me)

        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        Finally

        End Try
    End Sub

    Private Shared Function fncQuoteTableIdentifier(strName As String) As String
        ' Backticks inside the name are doubled, and the result is wrapped in backticks. For
        ' example, a`b becomes `a``b`, and Nothing becomes an empty quoted name.
        Return "`" & (strName & "").Replace("`", "``") & "`"
    End Function

End Class
