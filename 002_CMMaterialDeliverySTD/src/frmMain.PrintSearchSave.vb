' Handles three form actions that use printing and a MySQL database. The first shows a label print
' preview whose offsets come from two up-down controls. The second fills a pick-list dialog's grid
' from a query and shows it modally. The third saves metadata fields into the cmmetadata_main
' table in a fixed order: read the fields into an array, check them through the XML builder,
' escape them, look for a live row with the same advertiser and material codes, then update,
' filter or insert. Every query takes host, port, credentials, schema and table prefix from
' My.MySettings, and each write is followed by a reload of grddatMetaData and bindsMetadata.
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient
Imports System.Xml.Serialization
Imports System.Drawing.Printing

Imports Musashi.RprtNET

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub btnMetaData_ImportXML_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMetaData_ImportXML.Click

        Try

        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    Function funcXmlReadToMetadata(ByVal ParamArray varGetAry() As String) As String

        Try


        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Function

    Private Sub btnMetaData_PrnLbl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMetaData_PrnLbl.Click


        Try
            ' These two marker lines with nothing between them only write to debug output; they
            ' have no effect on the preview.
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("========▲▲▲▲========")

            ' The preview renders whatever Document holds when it opens, so this assignment has to
            ' come before ShowDialog.
            prndPrintPreviewDialog01.Document = prndPrintDocument01

            ' CSng narrows the up-down control's Decimal value to Single. The values are copied
            ' again on every click, so a change in the controls shows up on the next preview.
            prncPrintControl01.OffsetX = CSng(numupdnMetaData_PrnLbl_Left.Value)

            ' Top maps to OffsetY just as Left maps to OffsetX above; swapping the two controls
            ' would move the label along the wrong axis.
            prncPrintControl01.OffsetY = CSng(numupdnMetaData_PrnLbl_Top.Value)


            ' ShowDialog blocks until the user closes the preview. The offsets stay set on
            ' prncPrintControl01 after the dialog closes.
            prndPrintPreviewDialog01.ShowDialog()
            Exit Sub

        Catch ex As Exception
            ' Debug.WriteLine is conditional on the DEBUG symbol, so in a build without it this
            ' handler drops the exception with no trace. The user sees no message either.
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    ''' <summary>
    ''' Builds a query for a pick list, hands it to fncDbMySqlLoad to load frmSerchBox's grid, and
    ''' shows that form modally. objgetCallfrom reaches frmSerchBox twice: as text through ToString
    ''' in txtbGetStr, and as the object itself in objReturnObj. The table name and sort column are
    ''' put into the SQL text as given.
    ''' </summary>
    Private Function funcSerchColumn(ByVal objgetCallfrom As Object, _
                                     ByVal strgetTableName As String, _
                                     ByVal strgetColumnNameSort As String) As String

        Try
            '============================================================
            Dim strDbConnect_Prefix As String = My.MySettings.Default.DbConnect_Prefix
            ' Prefix is prepended to bare table names, and Schema qualifies them in FROM. The
            ' comparison below is against prefix plus "ccc6", so callers must pass the prefixed
            ' name for the join query to be chosen.
            Dim strDbConnect_Schema As String = My.MySettings.Default.DbConnect_Schema

            '読込SQL文
            Dim strSQL_Serch As String = ""
            '************************************************************
            If strgetTableName = strDbConnect_Prefix & "ccc6" Then
                ' Only the prefixed ccc6 table gets this hand-built query; every other table takes
                ' the SELECT * branch below. Each alias is quoted and carries the unprefixed table
                ' name, such as 'ccc6.cKey'. The result's column names therefore stay the same
                ' whatever DbConnect_Prefix holds, and cMemo from ccc6 and from ccc4 come back as
                ' two distinct columns.
                strSQL_Serch += "     SELECT  " & vbCrLf
                strSQL_Serch += "         " & strDbConnect_Prefix & "ccc6.cKey" & vbTab & vbTab & vbTab & "    AS  'ccc6.cKey'                 " & vbCrLf
                strSQL_Serch += "     ,   " & strDbConnect_Prefix & "ccc6.cCcc4" & vbTab & vbTab & "        AS  'ccc6.cCcc4'                " & vbCrLf
                strSQL_Serch += "     ,   " & strDbConnect_Prefix & "ccc6.cCcc6" & vbTab & vbTab & "        AS" & vbTab & "'ccc6.cCcc6'                " & vbCrLf
                strSQL_Serch += "     ,   " & strDbConnect_Prefix & "ccc6.cMemo" & vbTab & vbTab & "        AS  'ccc6.cMemo'                " & vbCrLf
                strSQL_Serch += "     ,   " & strDbConnect_Prefix & "ccc4.cCorporation      AS  'ccc4.cCorporation'         " & vbCrLf
                strSQL_Serch += "     ,   " & strDbConnect_Prefix & "ccc4.cCorporationKana  AS 'ccc4.cCorporationKana'      " & vbCrLf
                strSQL_Serch += "     ,   " & strDbConnect_Prefix & "ccc4.cMemo" & vbTab & vbTab & "        AS  'ccc4.cMemo'                " & vbCrLf
                strSQL_Serch += "     ,   " & strDbConnect_Prefix & "ccc6.cDateUpdate       AS  'ccc6.cDateUpdate'          " & vbCrLf
                strSQL_Serch += "     ,   " & strDbConnect_Prefix & "ccc6.cDateMake" & vbTab & "        AS  'ccc6.cDateMake'            " & vbCrLf
                strSQL_Serch += "     ,   " & strDbConnect_Prefix & "ccc6.cUse" & vbTab & vbTab & "        AS  'ccc6.cUse'                 " & vbCrLf
                strSQL_Serch += "     FROM " & vbCrLf
                ' LEFT JOIN keeps every ccc6 row even when its cCcc4 has no match in ccc4; the
                ' three ccc4 columns then come back as NULL for that row.
                strSQL_Serch += " " & vbTab & vbTab & strDbConnect_Schema & "." & strDbConnect_Prefix & "ccc6    LEFT JOIN " & vbTab & strDbConnect_Schema & "." & strDbConnect_Prefix & "ccc4 " & vbCrLf
                strSQL_Serch += "     ON  " & vbCrLf
                ' The select list and ON clause name the tables by prefixed name without the
                ' schema. This resolves because FROM names the same tables without aliases; adding
                ' an alias in FROM would break these references.
                strSQL_Serch += " " & vbTab & vbTab & strDbConnect_Prefix & "ccc6.cCcc4   =   " & strDbConnect_Prefix & "ccc4.cCcc4 " & vbCrLf
                strSQL_Serch += "     WHERE " & vbCrLf
                ' Here cUse is compared with the string '1', while the generic branch uses cUse =
                ' true. For a numeric cUse column, MySQL converts both forms to 1.
                strSQL_Serch += " " & vbTab & vbTab & strDbConnect_Prefix & "ccc6.cUse" & vbTab & "=   '1' " & vbCrLf
                strSQL_Serch += "     ORDER BY " & vbCrLf
                ' Sorting by cCcc4 first and cCcc6 second groups the ccc6 rows under their ccc4
                ' code, ordered within each group.
                strSQL_Serch += " " & vbTab & vbTab & strDbConnect_Prefix & "ccc6.cCcc4 " & vbTab & "ASC " & vbCrLf
                strSQL_Serch += " " & vbTab & "," & vbTab & strDbConnect_Prefix & "ccc6.cCcc6" & vbTab & "ASC " & vbCrLf
                strSQL_Serch += "  "
            Else
                ' These fragments have no line breaks, so the padding spaces at their start and
                ' end are what separate SQL tokens. The table-name fragment ends without a space
                ' and relies on the leading spaces of the WHERE fragment; trimming that padding
                ' would fuse the text into something like schema.tableWHERE.
                strSQL_Serch += "    SELECT   "                                                    'SELECT
                strSQL_Serch += "        *    "                                                    '    *
                strSQL_Serch += "    FROM     "                                                    'FROM
                ' strgetTableName is used exactly as passed, so it must already carry the prefix;
                ' only the schema is added here.
                strSQL_Serch += "        " & strDbConnect_Schema & "." & strgetTableName
                strSQL_Serch += "    WHERE    "                                                    'WHERE
                strSQL_Serch += "        cUse = true    "                                          '        cUse = true
                strSQL_Serch += "    ORDER BY "                                                    'ORDER BY
                ' ASC follows the sort text directly. If a caller passes several comma-separated
                ' columns, only the last gets an explicit ASC, and MySQL sorts the others
                ' ascending by default anyway.
                strSQL_Serch += "        " & strgetColumnNameSort & "    ASC "
                strSQL_Serch += "  "
            End If
            '************************************************************
            '============================================================
            Call fncDbMySqlLoad(frmSerchBox.grddatSerchBox, _
                            frmSerchBox.bindsSerchBox, _
                            "dsSerchBox", _
                            My.MySettings.Default.DbConnect_HostName, _
                            My.MySettings.Default.DbConnect_Port, _
                            My.MySettings.Default.DbConnect_ID, _
                            My.MySettings.Default.DbConnect_PW, _
                            My.MySettings.Default.DbConnect_Schema, _
                            strSQL_Serch
                            )
            '============================================================
            frmSerchBox.txtbGetStr.Text = objgetCallfrom.ToString
            '============================================================
            '====================================================================================================
            frmSerchBox.objReturnObj = objgetCallfrom

            ' By this point the query has been passed to fncDbMySqlLoad for frmSerchBox's grid and
            ' binding source under the dataset name dsSerchBox, and the caller fields are set.
            ' DoEvents lets queued window messages run before the modal loop starts.
            My.Application.DoEvents()
            ' ShowDialog(Me) makes this form the owner and blocks until frmSerchBox closes, so the
            ' Exit Function after it runs only once the user is done with the list.
            Call frmSerchBox.ShowDialog(Me)

            '====================================================================================================

            Exit Function

        Catch ex As Exception
            ' A failure while building the query, loading the grid or showing the form ends here.
            ' If it comes before ShowDialog, the pick list is never shown.
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Function


    ''' <summary>
    ''' Saves the metadata fields to cmmetadata_main, keyed by the advertiser and material codes
    ''' typed into txtbMetaData_Line01 and txtbMetaData_Line02. If a row with those codes and cUse
    ''' true exists, the user picks Yes to update it, No to filter the grid to it, or Cancel; none
    ''' of the three inserts anything. Otherwise a new row is inserted. After an update or an insert
    ''' the grid is reloaded and the three code and name pairs go to subCheckCcc4ForSave.
    ''' </summary>
    Private Sub btnMetaData_SaveDBXML_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMetaData_SaveDBXML.Click

        '********************************************************************************************************************************************
        Try
            '############################################################################################################################################
            'Metadata変数取得
            Dim strAryMetadata() As String
            ' The array's order matches the column order used by both the UPDATE and the INSERT
            ' below. Indexes 0 to 31 are read, so it needs at least 32 elements; fewer makes the
            ' indexing throw into the Catch.
            strAryMetadata = funcTxtbMetadataToArray()
            Application.DoEvents()
            '============================================================================================================================================
            Dim strXMLStr As String = funcXMLStrMake(strAryMetadata)

            ' intCount is reused for the return of every query call below, but only the existence
            ' check reads it.
            Dim intCount As Long
            '============================================================================================================================================

            If LCase(Strings.Left(strXMLStr, 5)) = LCase("Error") Then
                ' Execution reaches this point when funcXMLStrMake returned text starting with
                ' "Error" in any letter case, such as "ERROR: ..." or "error". Strings.Left
                ' returns the whole string when it is shorter than five characters, so a short
                ' result does not throw. The text is shown as-is, and the save stops before any
                ' database access.
                Dim dgr As MsgBoxResult
                dgr = MsgBox(strXMLStr, MsgBoxStyle.Exclamation, My.Application.Info.Title & " Error")
                Exit Sub
            End If
            Application.DoEvents()

            Dim strArySql() As String = Nothing
            If strAryMetadata IsNot Nothing Then
                ' Only non-Nothing elements go through MySqlHelper.EscapeString, so Nothing stays
                ' Nothing and concatenates below as an empty string, giving ''. If the whole array
                ' is Nothing, strArySql stays Nothing and the first index into it throws.
                strArySql = Array.ConvertAll(Of String, String)(strAryMetadata, Function(s As String) If(s Is Nothing, s, MySqlHelper.EscapeString(s)))
            End If
            ' The two key values are trimmed before escaping, so stray spaces around the codes in
            ' the boxes do not prevent a match. The array values are not trimmed here.
            Dim strLine01Sql As String = MySqlHelper.EscapeString(Trim(txtbMetaData_Line01.Text))
            Dim strLine02Sql As String = MySqlHelper.EscapeString(Trim(txtbMetaData_Line02.Text))
            '============================================================================================================================================
            '============================================================================================================================================
            ' cmmetadata_mainへの存在確認
            '************************************************************************************************************************
            Dim strSQLcmmetadata_main As String = ""
            ' The existence check counts only rows with cUse true. A row with the same codes but
            ' cUse not true does not count as a duplicate, so the INSERT path is taken.
            strSQLcmmetadata_main += "  "
            strSQLcmmetadata_main += "    SELECT   "                                                                          'SELECT
            strSQLcmmetadata_main += "        *    "                                                                          '    *
            strSQLcmmetadata_main += "    FROM    "                                                                           'FROM
            strSQLcmmetadata_main += "        " & My.MySettings.Default.DbConnect_Schema & "." & My.MySettings.Default.DbConnect_Prefix & "cmmetadata_main     "
            strSQLcmmetadata_main += "    WHERE    "                                                                          'WHERE
            strSQLcmmetadata_main += "        cUse = true    "                                                                '        cUse = true
            ' Each escaped value sits inside single quotes. EscapeString backslash-escapes quote
            ' characters, so a typed code AB'C becomes AB\'C and stays one literal.
            strSQLcmmetadata_main += "    AND cCm_code_advertiser_id   = '" & strLine01Sql & "'  "
            strSQLcmmetadata_main += "    AND cCm_code_material_id     = '" & strLine02Sql & "'  "
            strSQLcmmetadata_main += "    ; "
            strSQLcmmetadata_main += "  "

            intCount = 0
            ' Any positive return from fncDbMySqlCommand is treated as "a matching row exists".
            ' This branch therefore depends on that function returning a row count for a SELECT.
            intCount = fncDbMySqlCommand("DatasetName", _
                                My.MySettings.Default.DbConnect_HostName, _
                                My.MySettings.Default.DbConnect_Port, _
                                My.MySettings.Default.DbConnect_ID, _
                                My.MySettings.Default.DbConnect_PW, _
                                My.MySettings.Default.DbConnect_Schema, _
                                strSQLcmmetadata_main)
            '************************************************************************************************************************

            '============================================================================================================================================
            If 0 < intCount Then

                '===================================================================================================================================
                Dim dgr As MsgBoxResult
                ' Yes overwrites the row and No filters the grid to it. Cancel, or closing the box
                ' with its close button, falls through to Case Else.
                dgr = MsgBox("　重複したデータが登録されています　" & vbCrLf & _
                         "　上書き保存しますか" & vbCrLf & vbCrLf & vbCrLf & _
                         "　　はい　：　上書き保存" & vbCrLf & _
                         "　　いいえ：　絞込表示" & vbCrLf _
                         , MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, My.Application.Info.Title & " 重複データ有り")

                Select Case dgr
                    Case MsgBoxResult.Yes
                        '============================================================================================================================
                        ' cmmetadata_mainへの上書き
                        '************************************************************************************************************************
                        strSQLcmmetadata_main = ""
                        strSQLcmmetadata_main += "  " & vbCrLf

                        strSQLcmmetadata_main += " UPDATE  " & vbCrLf
                        strSQLcmmetadata_main += "         " & My.MySettings.Default.DbConnect_Schema & "." & My.MySettings.Default.DbConnect_Prefix & "cmmetadata_main " & vbCrLf

                        strSQLcmmetadata_main += " SET     " & vbCrLf
                        ' The SET list takes elements 0 and 1 of the array for the two key
                        ' columns, while WHERE uses the text-box codes. When they differ, the
                        ' matched row's codes are rewritten to the array's values.
                        strSQLcmmetadata_main += "           cCm_code_advertiser_id =          '" & strArySql(0) & "' " & vbCrLf
                        strSQLcmmetadata_main += "         , cCm_code_material_id =            '" & strArySql(1) & "' " & vbCrLf
                        strSQLcmmetadata_main += "         , cCm_name =                        '" & strArySql(2) & "' " & vbCrLf
                        strSQLcmmetadata_main += "         , cCm_original_name =               '" & strArySql(3) & "' " & vbCrLf
                        strSQLcmmetadata_main += "         , cProduct_name =                   '" & strArySql(4) & "' " & vbCrLf
                        strSQLcmmetadata_main += "         , cCm_sponsor_nameStr =             '" & strArySql(5) & "' " & vbCrLf
                        strSQLcmmetadata_main += "         , cCm_sponsor_nameCode =            '" & strArySql(6) & "' " & vbCrLf
                        strSQLcmmetadata_main += "         , cProduction_adcompany_nameStr =   '" & strArySql(7) & "' " & vbCrLf
                        strSQLcmmetadata_main += "         , cProduction_adcompany_nameCode =  '" & strArySql(8) & "' " & vbCrLf
                        strSQLcmmetadata_main += "         , cProduction_company_nameStr =     '" & strArySql(9) & "' " & vbCrLf
                        strSQLcmmetadata_main += "         , cProduction_company_nameCode =    '" & strArySql(10) & "' " & vbCrLf
                        strSQLcmmetadata_main += "         , cCm_duration =                    '" & strArySql(11) & "' " & vbCrLf
                        strSQLcmmetadata_main += "         , cMedia_typeStr =                  '" & strArySql(12) & "' " & vbCrLf
                        strSQLcmmetadata_main += "         , cMedia_typeCode =                 '" & strArySql(13) & "' " & vbCrLf
                        strSQLcmmetadata_main += "         , cTc_count_modeStr =               '" & strArySql(14) & "' " & vbCrLf
                        strSQLcmmetadata_main += "         , cTc_count_modeCode =              '" & strArySql(15) & "' " & vbCrLf
                        strSQLcmmetadata_main += "         , cVideo_definitio_modeStr =        '" & strArySql(16) & "' " & vbCrLf
                        strSQLcmmetadata_main += "         , cVideo_definitio_modeCode =       '" & strArySql(17) & "' " & vbCrLf
                        strSQLcmmetadata_main += "         , cVideo_aspect_retioStr =          '" & strArySql(18) & "' " & vbCrLf
                        strSQLcmmetadata_main += "         , cVideo_aspect_retioCode =         '" & strArySql(19) & "' " & vbCrLf
                        strSQLcmmetadata_main += "         , cAudio_formatStr =                '" & strArySql(20) & "' " & vbCrLf
                        strSQLcmmetadata_main += "         , cAudio_formatCode =               '" & strArySql(21) & "' " & vbCrLf
                        strSQLcmmetadata_main += "         , cStart_timecode =                 '" & strArySql(22) & "' " & vbCrLf
                        strSQLcmmetadata_main += "         , cCm_caption_existenceStr =        '" & strArySql(23) & "' " & vbCrLf
                        strSQLcmmetadata_main += "         , cCm_caption_existenceCode =       '" & strArySql(24) & "' " & vbCrLf
                        ' cRegistered_time and cUpdate_time are written from the array like any
                        ' other field, independently of cDateUpdate below.
                        strSQLcmmetadata_main += "         , cRegistered_time =                '" & strArySql(25) & "' " & vbCrLf
                        strSQLcmmetadata_main += "         , cUpdate_time =                    '" & strArySql(26) & "' " & vbCrLf
                        strSQLcmmetadata_main += "         , cRemarks_column =                 '" & strArySql(27) & "' " & vbCrLf
                        strSQLcmmetadata_main += "         , cUser_area_1 =                    '" & strArySql(28) & "' " & vbCrLf
                        strSQLcmmetadata_main += "         , cUser_area_2 =                    '" & strArySql(29) & "' " & vbCrLf
                        strSQLcmmetadata_main += "         , cUser_area_3 =                    '" & strArySql(30) & "' " & vbCrLf
                        strSQLcmmetadata_main += "         , cCm_meta_version_number =         '" & strArySql(31) & "' " & vbCrLf
                        ' cDateUpdate is local time from Now in MySQL's DATETIME literal form,
                        ' 24-hour with zero padding, so ten past three in the afternoon gives
                        ' 15:10:00. cDateMake is not in the SET list, so the row's creation time
                        ' is kept.
                        strSQLcmmetadata_main += "         , cDateUpdate =                     '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "' " & vbCrLf
                        ' VB concatenates True as the text True, which MySQL reads as the keyword
                        ' TRUE with value 1.
                        strSQLcmmetadata_main += "         , cUse =                            " & True & " " & vbCrLf

                        ' The match uses only the two codes and not cUse. The update therefore
                        ' also reaches rows with those codes whose cUse is not true, and sets cUse
                        ' back to true on all of them.
                        strSQLcmmetadata_main += " WHERE " & vbCrLf
                        strSQLcmmetadata_main += "         cCm_code_advertiser_id =            '" & strLine01Sql & "' " & vbCrLf
                        strSQLcmmetadata_main += "     AND cCm_code_material_id =              '" & strLine02Sql & "' " & vbCrLf
                        strSQLcmmetadata_main += "    ; " & vbCrLf
                        strSQLcmmetadata_main += "     " & vbCrLf

                        intCount = 0
                        ' If this call throws, the Catch reports it and the grid reload and
                        ' subCheckCcc4ForSave calls below are skipped.
                        intCount = fncDbMySqlCommand("DatasetName", _
                                            My.MySettings.Default.DbConnect_HostName, _
                                            My.MySettings.Default.DbConnect_Port, _
                                            My.MySettings.Default.DbConnect_ID, _
                                            My.MySettings.Default.DbConnect_PW, _
                                            My.MySettings.Default.DbConnect_Schema, _
                                            strSQLcmmetadata_main)
                        '************************************************************************************************************************

                        My.Application.DoEvents()
                        ' Set to "0" only after the write call returned without throwing; an
                        ' exception leaves the box's text as it was.
                        txtbMetadataSaveChk01.Text = "0"

                        '############################################################################################################################################
                        '表示 grddatMetaData
                        '============================================================================================================================================
                        strSQLcmmetadata_main = ""
                        strSQLcmmetadata_main += "    SELECT    "                                                                           'SELECT
                        strSQLcmmetadata_main += "        *     "                                                                           '    *
                        strSQLcmmetadata_main += "    FROM    "                                                                            'FROM
                        strSQLcmmetadata_main += "        " & My.MySettings.Default.DbConnect_Schema & "." & My.MySettings.Default.DbConnect_Prefix & "cmmetadata_main     "
                        strSQLcmmetadata_main += "    WHERE    "                                                                           'WHERE
                        strSQLcmmetadata_main += "        cUse = true    "                                                                 '        cUse = true
                        strSQLcmmetadata_main += ""
                        ' The reload reads every row with cUse true, not just the saved one. This
                        ' method does not clear any filter an earlier No choice left on
                        ' bindsMetadata.
                        intCount = fncDbMySqlLoad(grddatMetaData, _
                                        bindsMetadata, _
                                        "dsMetadata", _
                                        My.MySettings.Default.DbConnect_HostName, _
                                        My.MySettings.Default.DbConnect_Port, _
                                        My.MySettings.Default.DbConnect_ID, _
                                        My.MySettings.Default.DbConnect_PW, _
                                        My.MySettings.Default.DbConnect_Schema, _
                                        strSQLcmmetadata_main
                                        )

                        ' Columns are hidden by position: with 38 result columns, indexes 0, 37
                        ' and 36 are hidden. SELECT * decides the order, so adding or reordering
                        ' table columns changes which ones disappear. A result with fewer than two
                        ' columns makes these lines throw.
                        grddatMetaData.Columns(0).Visible = False
                        grddatMetaData.Columns(grddatMetaData.ColumnCount - 1 - 0).Visible = False
                        grddatMetaData.Columns(grddatMetaData.ColumnCount - 1 - 1).Visible = False

                        grddatMetaData.Refresh()

                        ' Each call gets a code together with its display string: elements 6 and
                        ' 5, 8 and 7, and 10 and 9. These match the sponsor, production ad-company
                        ' and production company Code and Str columns. The raw values from
                        ' strAryMetadata are passed, not the escaped copies.
                        Call subCheckCcc4ForSave(strAryMetadata(6), strAryMetadata(5))
                        Call subCheckCcc4ForSave(strAryMetadata(8), strAryMetadata(7))
                        Call subCheckCcc4ForSave(strAryMetadata(10), strAryMetadata(9))

                    Case MsgBoxResult.No
                        Dim strFilter As String
                        strFilter = ""
                        strFilter += "        cUse = true    "                                                                 '        cUse = true
                        ' The codes go in as quoted string literals, as in the 絞込 filter, since
                        ' they may hold letters. This is a BindingSource filter in DataColumn
                        ' expression syntax, applied to rows already loaded; nothing is reread
                        ' from the database.
                        strFilter += "    AND cCm_code_advertiser_id   = '" & Trim(txtbMetaData_Line01.Text).Replace("'", "''") & "'  "
                        strFilter += "    AND cCm_code_material_id     = '" & Trim(txtbMetaData_Line02.Text).Replace("'", "''") & "'  "
                        ' Assigning Filter replaces any earlier filter string on bindsMetadata,
                        ' and it stays in effect until something changes it.
                        bindsMetadata.Filter = strFilter

                    ' Cancel leaves both the database and the grid as they were.
                    Case Else
                End Select

                ' This Exit Sub makes the INSERT below reachable only when the existence check
                ' found no matching row.
                Exit Sub
            End If


            '############################################################################################################################################
            'Metadataテーブルへの挿入
            '********************************************************************************************************************************************
            Application.DoEvents()
            '============================================================================================================================================
            ' cmmetadata_mainへの挿入
            '************************************************************************************************************************
            strSQLcmmetadata_main = ""

            ' The INSERT lists 35 columns and 35 values in matching order: the 32 array elements,
            ' then cDateUpdate, cDateMake and cUse. A new column must go into both lists at the
            ' same position; otherwise values shift into the wrong columns, or the counts disagree
            ' and MySQL rejects the statement.
            strSQLcmmetadata_main += "  " & vbCrLf

            ' The tabs and line breaks built into this statement are only whitespace to MySQL.
            strSQLcmmetadata_main += " " & vbTab & "INSERT INTO" & vbTab & vbTab & vbTab & vbTab & vbTab & "            " & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & My.MySettings.Default.DbConnect_Schema & "." & My.MySettings.Default.DbConnect_Prefix & "cmmetadata_main" & vbTab & vbTab & vbTab & "    " & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "(" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & vbTab & "cCm_code_advertiser_id" & vbTab & vbTab & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "cCm_code_material_id" & vbTab & vbTab & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "cCm_name" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "cCm_original_name" & vbTab & vbTab & vbTab & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "cProduct_name" & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "cCm_sponsor_nameStr" & vbTab & vbTab & vbTab & "    " & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "cCm_sponsor_nameCode" & vbTab & vbTab & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "cProduction_adcompany_nameStr" & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "cProduction_adcompany_nameCode" & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "cProduction_company_nameStr" & vbTab & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "cProduction_company_nameCode" & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "cCm_duration" & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "cMedia_typeStr" & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "cMedia_typeCode" & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "cTc_count_modeStr" & vbTab & vbTab & vbTab & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "cTc_count_modeCode" & vbTab & vbTab & vbTab & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "cVideo_definitio_modeStr" & vbTab & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "cVideo_definitio_modeCode" & vbTab & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "cVideo_aspect_retioStr" & vbTab & vbTab & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "cVideo_aspect_retioCode" & vbTab & vbTab & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "cAudio_formatStr" & vbTab & vbTab & vbTab & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "cAudio_formatCode" & vbTab & vbTab & vbTab & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "cStart_timecode" & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "cCm_caption_existenceStr" & vbTab & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "cCm_caption_existenceCode" & vbTab & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "cRegistered_time" & vbTab & vbTab & vbTab & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "cUpdate_time" & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "cRemarks_column" & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "cUser_area_1" & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "cUser_area_2" & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "cUser_area_3" & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "cCm_meta_version_number" & vbTab & vbTab & "    " & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "cDateUpdate" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "cDateMake" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "cUse" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & ")" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & "VALUES" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "(" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & vbTab & "'" & strArySql(0) & "'" & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "'" & strArySql(1) & "'" & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "'" & strArySql(2) & "'" & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "'" & strArySql(3) & "'" & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "'" & strArySql(4) & "'" & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "'" & strArySql(5) & "'" & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "'" & strArySql(6) & "'" & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "'" & strArySql(7) & "'" & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "'" & strArySql(8) & "'" & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "'" & strArySql(9) & "'" & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "'" & strArySql(10) & "'" & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "'" & strArySql(11) & "'" & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "'" & strArySql(12) & "'" & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "'" & strArySql(13) & "'" & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "'" & strArySql(14) & "'" & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "'" & strArySql(15) & "'" & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "'" & strArySql(16) & "'" & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "'" & strArySql(17) & "'" & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "'" & strArySql(18) & "'" & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "'" & strArySql(19) & "'" & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "'" & strArySql(20) & "'" & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "'" & strArySql(21) & "'" & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "'" & strArySql(22) & "'" & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "'" & strArySql(23) & "'" & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "'" & strArySql(24) & "'" & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "'" & strArySql(25) & "'" & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "'" & strArySql(26) & "'" & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "'" & strArySql(27) & "'" & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "'" & strArySql(28) & "'" & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "'" & strArySql(29) & "'" & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "'" & strArySql(30) & "'" & vbTab & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "'" & strArySql(31) & "'" & vbTab & vbCrLf
            ' cDateUpdate and cDateMake each call Now separately, so the two can differ by a
            ' second when the clock crosses a second boundary between the calls.
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "'" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "'    " & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "'" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "'    " & vbCrLf
            ' Here cUse is the bare SQL keyword true rather than VB's True, which gives the same
            ' value of 1.
            strSQLcmmetadata_main += " " & vbTab & vbTab & "," & vbTab & "true" & vbTab & vbTab & vbTab & vbTab & vbTab & "        " & vbCrLf
            strSQLcmmetadata_main += " " & vbTab & vbTab & ")" & vbTab & vbTab & vbTab & vbTab & vbTab & "                " & vbCrLf
            strSQLcmmetadata_main += "     " & vbCrLf

            intCount = 0
            ' Whatever this call returns is overwritten by the reload below. Success is judged
            ' only by the absence of an exception.
            intCount = fncDbMySqlCommand("DatasetName", _
                                My.MySettings.Default.DbConnect_HostName, _
                                My.MySettings.Default.DbConnect_Port, _
                                My.MySettings.Default.DbConnect_ID, _
                                My.MySettings.Default.DbConnect_PW, _
                                My.MySettings.Default.DbConnect_Schema, _
                                strSQLcmmetadata_main)
            '************************************************************************************************************************

            '============================================================================================================================================
            My.Application.DoEvents()
            ' Same reset as in the update path; it is reached only if the INSERT did not throw.
            txtbMetadataSaveChk01.Text = "0"

            '############################################################################################################################################
            '表示 grddatMetaData
            '============================================================================================================================================
            strSQLcmmetadata_main = ""
            strSQLcmmetadata_main += "    SELECT    "                                                                           'SELECT
            strSQLcmmetadata_main += "        *     "                                                                           '    *
            strSQLcmmetadata_main += "    FROM    "                                                                            'FROM
            strSQLcmmetadata_main += "        " & My.MySettings.Default.DbConnect_Schema & "." & My.MySettings.Default.DbConnect_Prefix & "cmmetadata_main     "
            strSQLcmmetadata_main += "    WHERE    "                                                                           'WHERE
            strSQLcmmetadata_main += "        cUse = true    "                                                                 '        cUse = true
            strSQLcmmetadata_main += ""
            ' As after an update, the whole set of live rows is reloaded, so the new row shows up
            ' alongside all others in the grid.
            intCount = fncDbMySqlLoad(grddatMetaData, _
                            bindsMetadata, _
                            "dsMetadata", _
                            My.MySettings.Default.DbConnect_HostName, _
                            My.MySettings.Default.DbConnect_Port, _
                            My.MySettings.Default.DbConnect_ID, _
                            My.MySettings.Default.DbConnect_PW, _
                            My.MySettings.Default.DbConnect_Schema, _
                            strSQLcmmetadata_main
                            )

            ' Same positional hiding as in the update path, with the same dependence on the column
            ' order of SELECT *.
            grddatMetaData.Columns(0).Visible = False
            grddatMetaData.Columns(grddatMetaData.ColumnCount - 1 - 0).Visible = False
            grddatMetaData.Columns(grddatMetaData.ColumnCount - 1 - 1).Visible = False

            grddatMetaData.Refresh()

            '############################################################################################################################################

            Call subCheckCcc4ForSave(strAryMetadata(6), strAryMetadata(5))
            ' As in the update path, the raw code and name pairs are passed. These calls run only
            ' when the insert and reload succeeded, since an exception above skips them.
            Call subCheckCcc4ForSave(strAryMetadata(8), strAryMetadata(7))
            Call subCheckCcc4ForSave(strAryMetadata(10), strAryMetadata(9))
        Catch ex As Exception
            ' Every failure in the save ends here, a failed query included, and is shown to the
            ' user. Writes that ran before it stay in the database.
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
            ' Only ex.Message reaches the user; the full exception text goes to debug output
            ' above.
            MsgBox("保存に失敗しました" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, My.Application.Info.Title & " Error")
        End Try

    End Sub

End Class
