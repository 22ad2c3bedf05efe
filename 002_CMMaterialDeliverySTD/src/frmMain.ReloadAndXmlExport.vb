' Loads the in-use metadata rows from a MySQL table into a grid and fills paired combo boxes with
' column and table comments, and exports the metadata text boxes as an XML file. Export runs
' btnMetaData_ExportXML_Click → funcTxtbMetadataToArray → funcReserveEncode per entry →
' funcXMLExport → funcXMLStrMake, then a save dialog, a confirmation box and a Shift_JIS write.
' Every query uses the host, port, account, schema and table prefix from My.Settings. Reload
' errors go only to the debug output, while export errors are shown in a message box.
Imports System.Diagnostics.Eventing.Reader
Imports System.IO
Imports System.Text
Imports System.Windows.Forms.VisualStyles

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "subプロシージャー"

#Region "システム管理"

    ''' <summary>
    ''' Runs three queries in sequence inside one Try; an exception in any step skips the rest, so
    ''' the grid can be loaded while the combo boxes stay empty or only partly filled.
    ''' </summary>
    Private Sub subSetReloadSetting()
        Dim varAry As Object()
        Dim varTmp As Object
        Dim lngCount As Long
        Dim strSql As String
        Dim varColumn As DataGridViewColumn

        Try
            strSql = ""
            strSql &= "    SELECT    "
            strSql &= "        *     "
            strSql &= "    FROM    "
            ' The table name is the schema plus the configured prefix plus cmmetadata_main, and
            ' only rows whose cUse flag is true are shown.
            strSql &= "        " & My.Settings.DbConnect_Schema & "." & My.Settings.DbConnect_Prefix & "cmmetadata_main     "
            strSql &= "    WHERE    "
            strSql &= "        cUse = true    "
            strSql &= ""
            ' fncDbMySqlLoad fills the grid through bindsMetadata, so the grid shows the query
            ' result directly.
            lngCount = fncDbMySqlLoad(grddatMetaData, bindsMetadata, "dsMetadata", My.Settings.DbConnect_HostName, My.Settings.DbConnect_Port,
                                      My.Settings.DbConnect_ID, My.Settings.DbConnect_PW, My.Settings.DbConnect_Schema, strSql)
            grddatMetaData.AllowUserToDeleteRows = False
            grddatMetaData.MultiSelect = False
            grddatMetaData.AutoResizeColumns()
            grddatMetaData.AllowUserToOrderColumns = False
            ' Sorting is turned off on every column so rows keep the order the query returned.
            For Each varColumn In grddatMetaData.Columns
                varColumn.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            ' Hides the first column and the last two, which assumes at least three columns; with
            ' fewer, an index error jumps to the Catch and no combo box is filled.
            grddatMetaData.Columns(0).Visible = False
            grddatMetaData.Columns(grddatMetaData.ColumnCount - 1 - 0).Visible = False
            grddatMetaData.Columns(grddatMetaData.ColumnCount - 1 - 1).Visible = False
            Call grddatMetaData.Refresh()

            'フィールド情報生成----------------------------------------------------------------------------------------------------------------------------------------
            strSql = " show full columns from " & My.Settings.DbConnect_Schema & "." & My.Settings.DbConnect_Prefix & "cmmetadata_main; "
            ' Each element of the returned array is one row of SHOW FULL COLUMNS, where index 0 is
            ' the column name and index 8 is the column comment.
            varAry = fncDbMySqlComArray("dsTest", My.Settings.DbConnect_HostName, My.Settings.DbConnect_Port,
                                                My.Settings.DbConnect_ID, My.Settings.DbConnect_PW, My.Settings.DbConnect_Schema, strSql)

            cmbbxMetaDataSerchFieldMain.Items.Clear()
            cmbbxMetaDataSerchFieldSub.Items.Clear()
            For intCount As Integer = 0 To varAry.Count - 1
                varTmp = varAry(intCount)
                ' Columns with a blank comment are skipped in both lists, so the comment at
                ' position n in the Main combo always pairs with the column name at position n in
                ' the Sub combo.
                If Len(Trim(varTmp(8))) > 0 Then
                    cmbbxMetaDataSerchFieldMain.Items.Add(varTmp(8))
                    cmbbxMetaDataSerchFieldSub.Items.Add(varTmp(0))
                End If
                ' DoEvents lets the form repaint while the list is being filled.
                Call Application.DoEvents()
            Next

            'テーブル情報読込----------------------------------------------------------------------------------------------------------------------------------------
            strSql = " SHOW TABLE STATUS LIKE '" & My.Settings.DbConnect_Prefix & "%' ; "
            ' The LIKE pattern matches every table whose name starts with the prefix; in SHOW
            ' TABLE STATUS rows, index 0 is the table name and index 17 is the table comment.
            varAry = fncDbMySqlComArray("dsTest", My.Settings.DbConnect_HostName, My.Settings.DbConnect_Port,
                                                My.Settings.DbConnect_ID, My.Settings.DbConnect_PW, My.Settings.DbConnect_Schema, strSql)
            cmbbxCodeSelectTableMain.Items.Clear()
            cmbbxCodeSelectTableSub.Items.Clear()
            For intCount As Integer = 0 To varAry.Count - 1
                varTmp = varAry(intCount)
                ' Same pairing rule as above: the table comment goes to the Main combo and the
                ' table name to the Sub combo, at the same position, and uncommented tables are
                ' left out.
                If Len(Trim(varTmp(17))) > 0 Then
                    cmbbxCodeSelectTableMain.Items.Add(varTmp(17))
                    cmbbxCodeSelectTableSub.Items.Add(varTmp(0))
                End If
                Call Application.DoEvents()
            Next

        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    ''' <summary>SplitContainerの位置変更後強制再描画を行う</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub spltcTabpgMetaData_Paint(sender As Object, e As PaintEventArgs) _
       Handles spltcTabpgMetaData.Paint
        Try
            ' Layout is suspended around subprvReDrawLayout on every paint of the split container,
            ' so the redraw runs as one layout pass.
            Me.SuspendLayout()
            Call subprvReDrawLayout()
            Me.ResumeLayout()
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        Finally
        End Try
    End Sub

    Private Sub spltcTabpgMetaData_SplitterMoved(sender As Object, e As SplitterEventArgs) _
        Handles spltcTabpgMetaData.SplitterMoved
        Try
        Catch ex As Exception
        Finally
        End Try
    End Sub

#End Region

#Region "XML管理"

    ''' <summary>
    ''' Builds a 61-element String array (indices 0 to 60), but only indices 0 to 31 are filled,
    ''' from text boxes Line01 to Line32; the rest stay Nothing. The array is returned even after an
    ''' exception, holding whatever was filled before it.
    ''' </summary>
    Private Function funcTxtbMetadataToArray() As Array
        Dim varAry(60) As String
        Try
            varAry(0) = Trim(txtbMetaData_Line01.Text)
            varAry(1) = Trim(txtbMetaData_Line02.Text)
            varAry(2) = Trim(txtbMetaData_Line03.Text)
            varAry(3) = Trim(txtbMetaData_Line04.Text)
            varAry(4) = Trim(txtbMetaData_Line05.Text)
            varAry(5) = Trim(txtbMetaData_Line06.Text)
            varAry(6) = Trim(txtbMetaData_Line07.Text)
            varAry(7) = Trim(txtbMetaData_Line08.Text)
            varAry(8) = Trim(txtbMetaData_Line09.Text)
            varAry(9) = Trim(txtbMetaData_Line10.Text)

            varAry(10) = Trim(txtbMetaData_Line11.Text)
            varAry(11) = Trim(txtbMetaData_Line12.Text)
            varAry(12) = Trim(txtbMetaData_Line13.Text)
            varAry(13) = Trim(txtbMetaData_Line14.Text)
            varAry(14) = Trim(txtbMetaData_Line15.Text)
            varAry(15) = Trim(txtbMetaData_Line16.Text)
            varAry(16) = Trim(txtbMetaData_Line17.Text)
            varAry(17) = Trim(txtbMetaData_Line18.Text)
            varAry(18) = Trim(txtbMetaData_Line19.Text)
            varAry(19) = Trim(txtbMetaData_Line20.Text)

            varAry(20) = Trim(txtbMetaData_Line21.Text)
            varAry(21) = Trim(txtbMetaData_Line22.Text)
            varAry(22) = Trim(txtbMetaData_Line23.Text)
            varAry(23) = Trim(txtbMetaData_Line24.Text)
            varAry(24) = Trim(txtbMetaData_Line25.Text)
            varAry(25) = Trim(txtbMetaData_Line26.Text)
            varAry(26) = Trim(txtbMetaData_Line27.Text)
            varAry(27) = Trim(txtbMetaData_Line28.Text)
            varAry(28) = Trim(txtbMetaData_Line29.Text)
            varAry(29) = Trim(txtbMetaData_Line30.Text)

            varAry(30) = Trim(txtbMetaData_Line31.Text)
            varAry(31) = Trim(txtbMetaData_Line32.Text)
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        Finally
        End Try
        Return varAry
    End Function

    Private Sub btnMetaData_ExportXML_Click(sender As Object, e As EventArgs) _
        Handles btnMetaData_ExportXML.Click
        Dim varAry As String() = {}
        Dim lngCount As Long
        Dim strxml As String
        Try
            varAry = funcTxtbMetadataToArray()
            If IsArray(varAry) Then
                ' With 61 elements the loop runs from 1 to 61-1-3 = 57, so entry 0 is never
                ' encoded and only entries 1 to 31 hold text.
                For lngCount = 1 To varAry.Count - 1 - 3
                    ' Len of a Nothing entry is 0, so the unfilled slots 32 to 57 are passed over
                    ' without calling funcReserveEncode.
                    If Len(varAry(lngCount)) > 0 Then
                        varAry(lngCount) = funcReserveEncode(varAry(lngCount))
                    End If
                    My.Application.DoEvents()
                Next

                ' The encoded array is passed whole to the ParamArray parameter.
                strxml = funcXMLExport(varAry)
                Debug.WriteLine("========▼▼▼▼========")
                Debug.WriteLine(strxml)
                Debug.WriteLine("========▲▲▲▲========")
            End If
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Returns an empty string when XML building fails, the dialog or the confirmation is
    ''' cancelled, or the write throws; each of these exits without writing a file.
    ''' </summary>
    Public Function funcXMLExport(ParamArray varGetAry() As String) As String
        Dim strReturn As String
        Dim varTmp As MsgBoxResult
        Dim lngCount As Long
        Dim strWork As String
        Dim cSw As IO.StreamWriter

        Try
            strReturn = ""

            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine(varGetAry)
            ' Prints each non-empty entry with its index and type name, so the encoded values can
            ' be checked before the XML is built.
            For lngCount = 0 To varGetAry.Length - 1
                If Len(varGetAry(lngCount)) > 0 Then
                    Call Debug.WriteLine(lngCount & "-|" & varGetAry(lngCount) & "|-|" & TypeName(varGetAry(lngCount)) & "|-")
                End If
                Call My.Application.DoEvents()
            Next
            Debug.WriteLine("========▲▲▲▲========")

            strWork = funcXMLStrMake(varGetAry)
            ' The check ignores case, so a funcXMLStrMake result starting with "ERROR" or "error"
            ' is shown to the user and nothing is saved.
            If LCase(Strings.Left(strWork, 5)) = LCase("Error") Then
                varTmp = MsgBox(strWork, vbExclamation, My.Application.Info.Title & " Error")
                funcXMLExport = ""
                Exit Function
            End If

            With dlgSaveFile01
                .AddExtension = True
                .DefaultExt = "xml"
                .AutoUpgradeEnabled = True
                .CheckFileExists = False
                .CheckPathExists = True
                .CreatePrompt = False
                .DereferenceLinks = True
                .Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"
                .FilterIndex = 1
                ' The default name joins the trimmed entries 0 and 1 after "CM_". For example, "A"
                ' and "01" give CM_A01, and AddExtension makes it CM_A01.xml. Entry 1 is already
                ' encoded by the caller.
                .FileName = "CM_" & Trim(varGetAry(0)) + Trim(varGetAry(1))
                .InitialDirectory = Application.StartupPath
                .OverwritePrompt = True
                .RestoreDirectory = False
                .ShowHelp = True
                .SupportMultiDottedExtensions = True
                .Title = My.Application.Info.Title & " 保存"
                .ValidateNames = True
            End With
            ' Any result other than OK, including closing the dialog, ends the export.
            If dlgSaveFile01.ShowDialog <> Windows.Forms.DialogResult.OK Then
                funcXMLExport = ""
                Exit Function
            End If

            ' The confirmation shows the chosen path and the full XML text, so the user sees
            ' exactly what will be written.
            varTmp = MsgBox("以下のファイルを保存します" & vbCrLf &
                            vbCrLf &
                            dlgSaveFile01.FileName & vbCrLf &
                            vbCrLf &
                            strWork, MsgBoxStyle.OkCancel + MsgBoxStyle.Information, My.Application.Info.Title & " 保存確認")
            If varTmp = MsgBoxResult.Cancel Then
                funcXMLExport = ""
                Exit Function
            End If

            ' The append argument False overwrites an existing file; OverwritePrompt has already
            ' asked the user before the overwrite.
            cSw = New StreamWriter(dlgSaveFile01.FileName, False, System.Text.Encoding.GetEncoding("shift_jis"))  'ファイルを開く
            cSw.Write(strWork)                                                                                '文字を書き込む
            cSw.Close()

            funcXMLExport = strReturn

        Catch ex As Exception
            MsgBox("保存に失敗しました" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, My.Application.Info.Title & " Error")
            funcXMLExport = ""
        Finally
        End Try

    End Function

#End Region

#End Region

End Class
