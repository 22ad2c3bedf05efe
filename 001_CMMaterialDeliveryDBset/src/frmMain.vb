' Creates a MySQL schema with nine tables and loads seven of them from CSV files, driven by a
' Windows form that holds the host, port, ID, password, schema and table-prefix text boxes.
' fncDbSetup runs the steps in a fixed order. It first sends CREATE DATABASE over a connection
' that names no database. Then, for each table, it sends CREATE TABLE and, where a CSV exists,
' passes the output of funcCsvRead to fncDbSetData, which sends one INSERT per data row. Every
' statement after CREATE DATABASE goes through fncDbMySqlCommand, which connects with the schema
' as its database, appends server messages and hints to txtbrLogView, and rethrows. A failed step
' does not stop the run: it adds one Japanese line to the error text, which btnDBset_Click shows
' at the end, while btnDBTestCon_Click only checks whether the schema already holds tables.
Imports MySql.Data
Public Class frmMain


    ''' <summary>
    ''' Reads a whole comma-separated file into an array with one element per record, each element
    ''' being the String() of that record's fields. Commas inside quoted fields stay part of the
    ''' field, and spaces around fields are trimmed. When opening or parsing throws, the result is
    ''' Nothing, which fncDbSetData turns into a False result and fncDbSetup into an import-failure
    ''' line.
    ''' </summary>
    Public Function funcCsvRead(ByVal strgetFileFullPath As String) As System.Array

        ' return_value is assigned only after the whole file has been read, so an exception
        ' part-way through returns Nothing rather than a partial array.
        Dim return_value As System.Array

        Try
            ' The file is decoded with code page 932, so CSV files must be saved in that encoding
            ' for non-ASCII text to arrive intact; the resulting strings are what later get
            ' escaped into the SQL.
            Dim parser As New FileIO.TextFieldParser(strgetFileFullPath, System.Text.Encoding.GetEncoding(932))
            parser.TextFieldType = FileIO.FieldType.Delimited
            parser.Delimiters = New String() {","}
            parser.HasFieldsEnclosedInQuotes = True
            parser.TrimWhiteSpace = True

            ' ary starts with one empty slot. Each pass of the loop fills the last slot and then
            ' grows the array by one, so until the trim after the loop the array is always one
            ' slot longer than the number of records read.
            Dim ary(0) As Array 'データを格納する配列
            Dim line As String()  '１行を格納する配列

            While parser.EndOfData = False
                '１行読み込む
                line = parser.ReadFields()
                '１行ずつ追加する
                ary(ary.Count - 1) = line
                ' ReDim Preserve keeps the records already stored and adds one new empty slot at
                ' the end for the next record.
                ReDim Preserve ary(ary.Count)
            End While
            ' Drops the unused trailing slot. After three records ary.Count is 4, and an upper
            ' bound of 4 - 1 - 1 = 2 keeps indexes 0 to 2. An empty file leaves Count at 1 and
            ' gives an upper bound of -1, which is a zero-length array, not Nothing, so
            ' fncDbSetData then sends nothing and returns True.
            ReDim Preserve ary(ary.Count - 1 - 1)
            ' Closing before returning releases the file handle on the path where every record was
            ' read.
            parser.Close()
            return_value = ary
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
        Return return_value

    End Function


    ''' <summary>
    ''' Sends each data row of a CSV array as one INSERT ... SET into schema.prefix plus the table
    ''' name. Row 0 must be the header naming the table's columns. Returns True once the loop ends,
    ''' including for an empty or header-only array. Returns False when anything throws, such as a
    ''' Nothing array from funcCsvRead or a failed INSERT.
    ''' </summary>
    Private Function fncDbSetData(ByVal arygetCsvReadData As Array(), ByVal strgetTblNameNoprefix As String) As Boolean


        ' return_value stays False until the loop has sent every row, so an exception on any row
        ' reports the whole import as failed even though earlier rows were inserted.
        Dim return_value As Boolean = False

        Try
            ' dbCsvColoum is filled from row 0 before any data row is handled; each later field
            ' looks up its column name here by the same index, so matching is by position, not by
            ' name.
            Dim dbCsvColoum As Object()
            ' Row indexes start at 0. For a header-only array the Else branch never runs and no
            ' statement is sent.
            For intRecordCntLoop As Long = 0 To arygetCsvReadData.Count - 1
                If intRecordCntLoop = 0 Then
                    ' The header fields are used as column identifiers exactly as read, unquoted
                    ' and unescaped, so they must spell the table's column names.
                    dbCsvColoum = arygetCsvReadData(intRecordCntLoop)
                Else
                    ' A data row with more fields than the header makes dbCsvColoum(index) throw,
                    ' which ends the import with False; a shorter row simply sets fewer columns.
                    Dim dbcsvData As Object() = arygetCsvReadData(intRecordCntLoop)
                    Dim strSql As String = ""
                    strSql &= "  " & vbCrLf
                    strSql &= "     INSERT  " & vbCrLf
                    ' The table is qualified with the schema name, and the prefix and table name
                    ' are joined with no separator; for example, schema s1, prefix t_ and
                    ' media_type give s1.t_media_type, the same name that CREATE TABLE built from
                    ' the same text boxes.
                    strSql &= "     " & Trim(textbSettingSchema.Text) & "." & Trim(textbSettingPrefix.Text) & strgetTblNameNoprefix & " " & vbCrLf
                    strSql &= "     SET " & vbCrLf
                    ' The loop covers field indexes 1 to Count - 4, skipping field 0 and the last
                    ' three fields. A seven-field row (indexes 0 to 6) writes fields 1, 2 and 3
                    ' only. If the header lists the table's columns in order, the skipped
                    ' positions are cKey and the three columns written by hand below. A row of
                    ' four fields or fewer writes no CSV field at all.
                    For intCsvColoumLoop As Long = 1 To dbcsvData.Count - 1 - 3
                        strSql &= " " & dbCsvColoum(intCsvColoumLoop)
                        ' MySqlHelper.EscapeString escapes quotes and backslashes in the value, so
                        ' text such as O'Brien stays inside the single-quoted literal instead of
                        ' ending it.
                        strSql &= "='" & MySqlClient.MySqlHelper.EscapeString(CStr(dbcsvData(intCsvColoumLoop)))
                        strSql &= "'  "
                        ' Every field ends with a comma because the fixed columns below always
                        ' follow, so the SET list never ends on a trailing comma.
                        strSql &= " , "
                        strSql &= vbCrLf
                        ' DoEvents lets the form repaint while statements are built.
                        ' btnDBset_Click disables both buttons before the run, so a click during
                        ' these pauses cannot start a second run.
                        My.Application.DoEvents()
                    Next
                    ' Now is read separately for each timestamp in the client's local time and
                    ' formatted as a MySQL datetime literal. The explicit value replaces
                    ' cDateUpdate's CURRENT_TIMESTAMP default, and cDateMake, whose default is
                    ' NULL, gets the same time.
                    strSql &= " cDateUpdate =   '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "' ,  " & vbCrLf
                    strSql &= " cDateMake =     '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "' ,  " & vbCrLf
                    ' True is sent as a bare keyword, which MySQL stores as 1 in the tinyint(1)
                    ' column, so every imported row gets cUse = 1 instead of the column default 0.
                    strSql &= " cUse = True                                                     " & vbCrLf
                    ' cKey never appears in the SET list, so MySQL assigns it from the table's
                    ' AUTO_INCREMENT counter.
                    strSql &= " ; " & vbCrLf

                    ' The returned count is not checked. A failed INSERT is logged to txtbrLogView
                    ' by fncDbMySqlCommand and thrown, which ends the import with False; rows
                    ' already sent stay inserted.
                    Dim intCnt As Long = fncDbMySqlCommand("dsSetup" _
                                                         , Trim(textbSettingHostName.Text) _
                                                         , Trim(textbSettingPort.Text) _
                                                         , Trim(textbSettingID.Text) _
                                                         , Trim(textbSettingPW.Text) _
                                                         , Trim(textbSettingSchema.Text) _
                                                         , strSql)

                End If
                ' Messages are pumped once per record, the header included.
                My.Application.DoEvents()

            Next
            return_value = True
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
        Return return_value

    End Function


    ''' <summary>
    ''' Runs the whole setup and returns the collected error lines, or an empty string when every
    ''' step succeeded. Each step has its own Try, so one failure adds a line and the next step
    ''' still runs. A table whose CREATE failed, for instance because it already exists, still has
    ''' its CSV import attempted, and that import appends rows to the existing table.
    ''' </summary>
    Private Function fncDbSetup() As String


        ' Each failed step adds exactly one Japanese line ending in vbCrLf; btnDBset_Click treats
        ' any non-empty value as a failed run and shows the text as it is.
        Dim AggregatError As String = ""

        ' The bar runs from 0 to 20. Steps set fixed values from 2 to 18 and the end sets Maximum,
        ' so the bar shows the position in the sequence, not how many steps succeeded.
        barpProgressBar.Minimum = 0
        barpProgressBar.Maximum = 20
        barpProgressBar.Value = 0

        Try
            Dim strCsvFolder As String
            ' Under the debugger the CSV files come from a fixed development folder; otherwise
            ' they come from the dbdata folder under the executable's base directory. Both paths
            ' end in a separator, so the file names below are appended directly.
            If Debugger.IsAttached = True Then
                strCsvFolder = "D:\Data\0_Program\CM Material Delivery DBset\0_SQL\"
            Else
                strCsvFolder = System.AppDomain.CurrentDomain.BaseDirectory & "\dbdata\"
            End If

            Dim strgetCsvPath As String
            Dim blnSetDataResult As Boolean
            Dim intRetCount As Long


            ' aryCsvData is shared by all import steps, and each step overwrites it before use, so
            ' no step sees another step's data.
            Dim aryCsvData() As Array = Nothing

            Dim strSql As String
            ' This connection string names no database because the schema does not exist yet.
            ' Every later step goes through fncDbMySqlCommand, whose connection names the schema
            ' as its database, so CREATE DATABASE has to run first or all later steps fail with an
            ' unknown-database error.
            Dim strConnection As String = "server=" & Trim(textbSettingHostName.Text) & _
                                          ";port=" & Trim(textbSettingPort.Text) & _
                                          ";user id=" & Trim(textbSettingID.Text) & _
                                          ";password=" & Trim(textbSettingPW.Text)
            Dim sqlConnection As MySqlClient.MySqlConnection
            Dim sqlCommand As MySqlClient.MySqlCommand


            '---create
            Try
                strSql = ""
                strSql &= "  " & vbCrLf
                ' The schema name goes into the statement as typed, without backquotes, and utf8
                ' becomes its default character set. If the schema already exists, MySQL rejects
                ' the statement, this step adds its line, and the later steps carry on inside the
                ' existing schema.
                strSql &= "     CREATE DATABASE " & Trim(textbSettingSchema.Text) & "     DEFAULT CHARACTER SET utf8  " & vbCrLf
                strSql &= "  " & vbCrLf

                sqlConnection = New MySqlClient.MySqlConnection(strConnection)
                sqlCommand = New MySqlClient.MySqlCommand()
                sqlCommand.CommandText = strSql
                sqlCommand.CommandType = CommandType.Text
                sqlCommand.Connection = sqlConnection

                ' This step opens its connection explicitly because ExecuteNonQuery needs an open
                ' connection; the data adapter in fncDbMySqlCommand opens and closes its own.
                sqlConnection.Open()
                sqlCommand.ExecuteNonQuery()

                My.Application.DoEvents()
            Catch ex As Exception
                Debug.WriteLine("========▼▼▼▼========")
                Debug.WriteLine("ex-|" & ex.ToString & "|-")
                Debug.WriteLine("========▲▲▲▲========")
                ' Only this summary line is recorded. Because this step does not use
                ' fncDbMySqlCommand, the server message reaches the debug output but not
                ' txtbrLogView.
                AggregatError &= "スキーマーの作成に失敗しました" & vbCrLf
            Finally
                ' The connection is closed whether or not CREATE DATABASE succeeded.
                If sqlConnection IsNot Nothing Then sqlConnection.Close()
            End Try
            My.Application.DoEvents()
            barpProgressBar.Value = 2

            '---audio_format
            Try


                strSql = ""
                strSql &= "  " & vbCrLf
                ' The table name is the prefix text plus a fixed name, in backquotes and with no
                ' schema, so the table is created in the database named by fncDbMySqlCommand's
                ' connection. The fixed part must equal the name later passed to fncDbSetData, or
                ' the INSERTs target a table that does not exist.
                strSql &= " 	CREATE TABLE `" & Trim(textbSettingPrefix.Text) & "audio_format` (	                                                " & vbCrLf
                ' Every table starts with an auto-numbered cKey and ends with cMemo, cDateUpdate,
                ' cDateMake and cUse. fncDbSetData relies on this shape: it leaves cKey to MySQL
                ' and writes the last three itself.
                strSql &= " 		`cKey` bigint(20) NOT NULL AUTO_INCREMENT,				                " & vbCrLf
                strSql &= " 		`cAudio_formatCode` char(10) DEFAULT '',				                " & vbCrLf
                strSql &= " 		`cAudio_formatStr` char(18) DEFAULT '' COMMENT '音声区分',			    " & vbCrLf
                strSql &= " 		`cMemo` varchar(255) DEFAULT '',				                        " & vbCrLf
                strSql &= " 		`cDateUpdate` timestamp NULL DEFAULT CURRENT_TIMESTAMP,				    " & vbCrLf
                strSql &= " 		`cDateMake` datetime DEFAULT NULL,				                        " & vbCrLf
                strSql &= " 		`cUse` tinyint(1) DEFAULT '0',				                            " & vbCrLf
                strSql &= " 		PRIMARY KEY (`cKey`),				                                    " & vbCrLf
                strSql &= " 		KEY `cAudio_formatCode` (`cAudio_formatCode`)				            " & vbCrLf
                ' The AUTO_INCREMENT table option sets the first cKey value MySQL assigns, so rows
                ' imported right after creation are numbered from that value rather than from 1.
                strSql &= " 	) ENGINE=InnoDB AUTO_INCREMENT=4 DEFAULT CHARSET=utf8 COMMENT='音声区分'    " & vbCrLf
                strSql &= "  " & vbCrLf

                ' fncDbMySqlCommand shows a failing statement in the log box and throws it, so a
                ' failing CREATE TABLE, for example when the table already exists, adds its line
                ' to AggregatError here, as every table step below does.
                intRetCount = fncDbMySqlCommand("dsSetup" _
                                                      , Trim(textbSettingHostName.Text) _
                                                      , Trim(textbSettingPort.Text) _
                                                      , Trim(textbSettingID.Text) _
                                                      , Trim(textbSettingPW.Text) _
                                                      , Trim(textbSettingSchema.Text) _
                                                      , strSql)
            Catch ex As Exception
                AggregatError &= "テーブル audio_format の作成に失敗しました" & vbCrLf
            End Try
            My.Application.DoEvents()
            barpProgressBar.Value = 3

            '--audio_format.csv
            Try
                ' The file must exist in strCsvFolder under exactly this name. If it is missing,
                ' funcCsvRead returns Nothing, fncDbSetData returns False, and this step reports
                ' an import failure.
                strgetCsvPath = strCsvFolder & "01-10-audio_format.csv"
                aryCsvData = funcCsvRead(strgetCsvPath)
                ' The table name is passed without the prefix; fncDbSetData adds the prefix and
                ' schema from the text boxes itself.
                blnSetDataResult = fncDbSetData(aryCsvData, "audio_format")
                If blnSetDataResult = False Then
                    AggregatError &= "テーブル audio_format のデータ取り込みに失敗しました" & vbCrLf
                End If
            Catch ex As Exception
                ' funcCsvRead and fncDbSetData catch their own exceptions and report through their
                ' return values, so a failed read or INSERT normally shows up as False above
                ' rather than here.
                Debug.WriteLine("========▼▼▼▼========")
                Debug.WriteLine("ex-|" & ex.ToString & "|-")
                Debug.WriteLine("========▲▲▲▲========")
                AggregatError &= "テーブル audio_format のデータ取り込みに失敗しました" & vbCrLf
            End Try
            My.Application.DoEvents()
            barpProgressBar.Value = 4

            '---ccc4
            Try

                ' No CSV import follows this table, so the setup leaves ccc4 empty.
                strSql = ""
                strSql &= "  " & vbCrLf
                ' ccc4 has no Str/Code pair like the other lookup tables, and it is the only table
                ' built here with two secondary indexes besides cmmetadata_main.
                strSql &= " 	CREATE TABLE `" & Trim(textbSettingPrefix.Text) & "ccc4` (							                                    " & vbCrLf
                strSql &= " 	  `cKey` bigint(20) NOT NULL AUTO_INCREMENT,							        " & vbCrLf
                strSql &= " 	  `cCcc4` char(10) DEFAULT '' COMMENT '広告事業者コード　前半４桁',				" & vbCrLf
                strSql &= " 	  `cCorporation` varchar(255) DEFAULT '' COMMENT '広告事業者名称',				" & vbCrLf
                strSql &= " 	  `cCorporationKana` varchar(255) DEFAULT '' COMMENT '広告事業者フリガナ',		" & vbCrLf
                strSql &= " 	  `cMemo` varchar(255) DEFAULT '',							                    " & vbCrLf
                strSql &= " 	  `cDateUpdate` timestamp NULL DEFAULT CURRENT_TIMESTAMP,						" & vbCrLf
                strSql &= " 	  `cDateMake` datetime DEFAULT NULL,							                " & vbCrLf
                strSql &= " 	  `cUse` tinyint(1) DEFAULT '0',							                    " & vbCrLf
                strSql &= " 	  PRIMARY KEY (`cKey`),							                                " & vbCrLf
                strSql &= " 	  KEY `cCcc4` (`cCcc4`),							                            " & vbCrLf
                strSql &= " 	  KEY `cCorporationKana` (`cCorporationKana`)							        " & vbCrLf
                strSql &= " 	) ENGINE=InnoDB AUTO_INCREMENT=10 DEFAULT CHARSET=utf8 COMMENT='事業者コード'   " & vbCrLf
                strSql &= "  " & vbCrLf

                ' A failing statement here, as in the other table steps, adds a log line and, for
                ' the three recognised message starts, a hint from fncDbMySqlCommand before this
                ' step's own summary line.
                intRetCount = fncDbMySqlCommand("dsSetup" _
                                                      , Trim(textbSettingHostName.Text) _
                                                      , Trim(textbSettingPort.Text) _
                                                      , Trim(textbSettingID.Text) _
                                                      , Trim(textbSettingPW.Text) _
                                                      , Trim(textbSettingSchema.Text) _
                                                      , strSql)
            Catch ex As Exception
                AggregatError &= "テーブル ccc4 の作成に失敗しました" & vbCrLf
            End Try
            My.Application.DoEvents()
            barpProgressBar.Value = 6

            '---cm_caption_existence
            Try


                strSql = ""
                strSql &= "  " & vbCrLf
                ' Same shape as audio_format: a code column with an index and a text column, plus
                ' the shared trailing columns.
                strSql &= " 	CREATE TABLE `" & Trim(textbSettingPrefix.Text) & "cm_caption_existence` (												" & vbCrLf
                strSql &= " 	  `cKey` bigint(20) NOT NULL AUTO_INCREMENT,									" & vbCrLf
                strSql &= " 	  `cCm_caption_existenceCode` char(10) DEFAULT '',								" & vbCrLf
                strSql &= " 	  `cCm_caption_existenceStr` char(10) DEFAULT '' COMMENT 'ＣＭ字幕有無',		" & vbCrLf
                strSql &= " 	  `cMemo` varchar(255) DEFAULT '',												" & vbCrLf
                strSql &= " 	  `cDateUpdate` timestamp NULL DEFAULT CURRENT_TIMESTAMP,						" & vbCrLf
                strSql &= " 	  `cDateMake` datetime DEFAULT NULL,											" & vbCrLf
                strSql &= " 	  `cUse` tinyint(1) DEFAULT '0',												" & vbCrLf
                strSql &= " 	  PRIMARY KEY (`cKey`),															" & vbCrLf
                strSql &= " 	  KEY `cCm_caption_existenceCode` (`cCm_caption_existenceCode`)					" & vbCrLf
                strSql &= " 	) ENGINE=InnoDB AUTO_INCREMENT=3 DEFAULT CHARSET=utf8 COMMENT='ＣＭ字幕有無'	" & vbCrLf
                strSql &= "  " & vbCrLf

                intRetCount = fncDbMySqlCommand("dsSetup" _
                                                      , Trim(textbSettingHostName.Text) _
                                                      , Trim(textbSettingPort.Text) _
                                                      , Trim(textbSettingID.Text) _
                                                      , Trim(textbSettingPW.Text) _
                                                      , Trim(textbSettingSchema.Text) _
                                                      , strSql)
            Catch ex As Exception
                AggregatError &= "テーブル cm_caption_existence の作成に失敗しました" & vbCrLf
            End Try
            My.Application.DoEvents()
            barpProgressBar.Value = 7

            '--cm_caption_existence.csv
            Try
                ' File names carry a numeric prefix, and no 02 file is read.
                strgetCsvPath = strCsvFolder & "03-10-cm_caption_existence.csv"
                aryCsvData = funcCsvRead(strgetCsvPath)
                blnSetDataResult = fncDbSetData(aryCsvData, "cm_caption_existence")
                If blnSetDataResult = False Then
                    AggregatError &= "テーブル cm_caption_existence のデータ取り込みに失敗しました" & vbCrLf
                End If
            Catch ex As Exception
                Debug.WriteLine("========▼▼▼▼========")
                Debug.WriteLine("ex-|" & ex.ToString & "|-")
                Debug.WriteLine("========▲▲▲▲========")
                AggregatError &= "テーブル cm_caption_existence のデータ取り込みに失敗しました" & vbCrLf
            End Try
            My.Application.DoEvents()
            barpProgressBar.Value = 8

            '---cm_meta_version_number
            Try

                strSql = ""
                strSql &= "  " & vbCrLf
                ' Unlike the Str/Code tables, this one has a single value column, so its CSV needs
                ' one field between cKey and the three trailing positions that fncDbSetData skips.
                strSql &= " 	CREATE TABLE `" & Trim(textbSettingPrefix.Text) & "cm_meta_version_number` (														" & vbCrLf
                strSql &= " 	  `cKey` bigint(20) NOT NULL AUTO_INCREMENT,												" & vbCrLf
                strSql &= " 	  `cCm_meta_version_number` char(10) DEFAULT '' COMMENT 'ＣＭメタデータバージョン',			" & vbCrLf
                strSql &= " 	  `cMemo` varchar(255) DEFAULT '',															" & vbCrLf
                strSql &= " 	  `cDateUpdate` timestamp NULL DEFAULT CURRENT_TIMESTAMP,									" & vbCrLf
                strSql &= " 	  `cDateMake` datetime DEFAULT NULL,														" & vbCrLf
                strSql &= " 	  `cUse` tinyint(1) DEFAULT '0',															" & vbCrLf
                strSql &= " 	  PRIMARY KEY (`cKey`),															            " & vbCrLf
                strSql &= " 	  KEY `cCm_meta_version_number` (`cCm_meta_version_number`)									" & vbCrLf
                strSql &= " 	) ENGINE=InnoDB AUTO_INCREMENT=2 DEFAULT CHARSET=utf8 COMMENT='ＣＭメタデータバージョン'	" & vbCrLf
                strSql &= "  " & vbCrLf

                intRetCount = fncDbMySqlCommand("dsSetup" _
                                                      , Trim(textbSettingHostName.Text) _
                                                      , Trim(textbSettingPort.Text) _
                                                      , Trim(textbSettingID.Text) _
                                                      , Trim(textbSettingPW.Text) _
                                                      , Trim(textbSettingSchema.Text) _
                                                      , strSql)
            Catch ex As Exception
                AggregatError &= "テーブル cm_meta_version_number の作成に失敗しました" & vbCrLf
            End Try
            My.Application.DoEvents()
            barpProgressBar.Value = 9

            '--cm_meta_version_number.csv
            Try
                ' An import with a header but no data rows sends nothing and counts as success.
                strgetCsvPath = strCsvFolder & "04-10-cm_meta_version_number.csv"
                aryCsvData = funcCsvRead(strgetCsvPath)
                blnSetDataResult = fncDbSetData(aryCsvData, "cm_meta_version_number")
                If blnSetDataResult = False Then
                    AggregatError &= "テーブル cm_meta_version_number のデータ取り込みに失敗しました" & vbCrLf
                End If
            Catch ex As Exception
                Debug.WriteLine("========▼▼▼▼========")
                Debug.WriteLine("ex-|" & ex.ToString & "|-")
                Debug.WriteLine("========▲▲▲▲========")
                AggregatError &= "テーブル cm_meta_version_number のデータ取り込みに失敗しました" & vbCrLf
            End Try

            My.Application.DoEvents()
            barpProgressBar.Value = 10

            '---media_type
            Try


                strSql = ""
                strSql &= "  " & vbCrLf
                ' The Str column is char(24) here and in cmmetadata_main, so a value that fits one
                ' fits the other.
                strSql &= " 	CREATE TABLE `" & Trim(textbSettingPrefix.Text) & "media_type` (														" & vbCrLf
                strSql &= " 	  `cKey` bigint(20) NOT NULL AUTO_INCREMENT,									" & vbCrLf
                strSql &= " 	  `cMedia_typeCode` char(10) DEFAULT '',										" & vbCrLf
                strSql &= " 	  `cMedia_typeStr` char(24) DEFAULT '' COMMENT '素材種類区分',					" & vbCrLf
                strSql &= " 	  `cMemo` varchar(255) DEFAULT '',												" & vbCrLf
                strSql &= " 	  `cDateUpdate` timestamp NULL DEFAULT CURRENT_TIMESTAMP,						" & vbCrLf
                strSql &= " 	  `cDateMake` datetime DEFAULT NULL,											" & vbCrLf
                strSql &= " 	  `cUse` tinyint(1) DEFAULT '0',												" & vbCrLf
                strSql &= " 	  PRIMARY KEY (`cKey`),															" & vbCrLf
                strSql &= " 	  KEY `cMedia_typeCode` (`cMedia_typeCode`)										" & vbCrLf
                strSql &= " 	) ENGINE=InnoDB AUTO_INCREMENT=7 DEFAULT CHARSET=utf8 COMMENT='素材種類区分'	" & vbCrLf
                strSql &= "  " & vbCrLf

                intRetCount = fncDbMySqlCommand("dsSetup" _
                                                      , Trim(textbSettingHostName.Text) _
                                                      , Trim(textbSettingPort.Text) _
                                                      , Trim(textbSettingID.Text) _
                                                      , Trim(textbSettingPW.Text) _
                                                      , Trim(textbSettingSchema.Text) _
                                                      , strSql)
            Catch ex As Exception
                AggregatError &= "テーブル media_type の作成に失敗しました" & vbCrLf
            End Try

            My.Application.DoEvents()
            barpProgressBar.Value = 11

            '--media_type.csv
            Try
                ' Each import runs right after its own table's CREATE, so a failed CREATE usually
                ' makes this import fail too, adding a second line for the same table.
                strgetCsvPath = strCsvFolder & "05-10-media_type.csv"
                aryCsvData = funcCsvRead(strgetCsvPath)
                blnSetDataResult = fncDbSetData(aryCsvData, "media_type")
                If blnSetDataResult = False Then
                    AggregatError &= "テーブル media_type のデータ取り込みに失敗しました" & vbCrLf
                End If
            Catch ex As Exception
                Debug.WriteLine("========▼▼▼▼========")
                Debug.WriteLine("ex-|" & ex.ToString & "|-")
                Debug.WriteLine("========▲▲▲▲========")
                AggregatError &= "テーブル media_type のデータ取り込みに失敗しました" & vbCrLf
            End Try

            My.Application.DoEvents()
            barpProgressBar.Value = 12

            '---tc_count_mode
            Try

                strSql = ""
                strSql &= "  " & vbCrLf
                ' The remaining lookup tables follow the same Str/Code pattern; only the names,
                ' column lengths, comments and AUTO_INCREMENT start differ.
                strSql &= " 	CREATE TABLE `" & Trim(textbSettingPrefix.Text) & "tc_count_mode` (															" & vbCrLf
                strSql &= " 	  `cKey` bigint(20) NOT NULL AUTO_INCREMENT,										" & vbCrLf
                strSql &= " 	  `cTc_count_modeCode` char(10) DEFAULT '',											" & vbCrLf
                strSql &= " 	  `cTc_count_modeStr` char(10) DEFAULT '' COMMENT 'ＤＦ／ＮＤＦ区分',				" & vbCrLf
                strSql &= " 	  `cMemo` varchar(255) DEFAULT '',													" & vbCrLf
                strSql &= " 	  `cDateUpdate` timestamp NULL DEFAULT CURRENT_TIMESTAMP,							" & vbCrLf
                strSql &= " 	  `cDateMake` datetime DEFAULT NULL,												" & vbCrLf
                strSql &= " 	  `cUse` tinyint(1) DEFAULT '0',													" & vbCrLf
                strSql &= " 	  PRIMARY KEY (`cKey`),															    " & vbCrLf
                strSql &= " 	  KEY `cTc_count_modeCode` (`cTc_count_modeCode`)									" & vbCrLf
                strSql &= " 	) ENGINE=InnoDB AUTO_INCREMENT=5 DEFAULT CHARSET=utf8 COMMENT='ＤＦ／ＮＤＦ区分'	" & vbCrLf
                strSql &= "  " & vbCrLf


                intRetCount = fncDbMySqlCommand("dsSetup" _
                                                      , Trim(textbSettingHostName.Text) _
                                                      , Trim(textbSettingPort.Text) _
                                                      , Trim(textbSettingID.Text) _
                                                      , Trim(textbSettingPW.Text) _
                                                      , Trim(textbSettingSchema.Text) _
                                                      , strSql)
            Catch ex As Exception
                AggregatError &= "テーブル tc_count_mode の作成に失敗しました" & vbCrLf
            End Try
            My.Application.DoEvents()
            barpProgressBar.Value = 13

            '--tc_count_mode.csv
            Try
                ' The CSV path is set before the read.
                strgetCsvPath = strCsvFolder & "06-10-tc_count_mode.csv"

                aryCsvData = funcCsvRead(strgetCsvPath)
                blnSetDataResult = fncDbSetData(aryCsvData, "tc_count_mode")
                If blnSetDataResult = False Then
                    AggregatError &= "テーブル tc_count_mode のデータ取り込みに失敗しました" & vbCrLf
                End If
            Catch ex As Exception
                Debug.WriteLine("========▼▼▼▼========")
                Debug.WriteLine("ex-|" & ex.ToString & "|-")
                Debug.WriteLine("========▲▲▲▲========")
                AggregatError &= "テーブル tc_count_mode のデータ取り込みに失敗しました" & vbCrLf
            End Try
            My.Application.DoEvents()
            barpProgressBar.Value = 14

            '---video_aspect_retio
            Try

                strSql = ""
                strSql &= "  " & vbCrLf
                ' The misspelled table name is used consistently in the CREATE, the CSV file name
                ' and the fncDbSetData call; changing one without the others breaks the import.
                strSql &= " 	CREATE TABLE `" & Trim(textbSettingPrefix.Text) & "video_aspect_retio` (												" & vbCrLf
                strSql &= " 	  `cKey` bigint(20) NOT NULL AUTO_INCREMENT,									" & vbCrLf
                strSql &= " 	  `cVideo_aspect_retioCode` char(10) DEFAULT '',								" & vbCrLf
                strSql &= " 	  `cVideo_aspect_retioStr` char(16) DEFAULT '' COMMENT '画角',					" & vbCrLf
                strSql &= " 	  `cMemo` varchar(255) DEFAULT '',												" & vbCrLf
                strSql &= " 	  `cDateUpdate` timestamp NULL DEFAULT CURRENT_TIMESTAMP,						" & vbCrLf
                strSql &= " 	  `cDateMake` datetime DEFAULT NULL,											" & vbCrLf
                strSql &= " 	  `cUse` tinyint(1) DEFAULT '0',												" & vbCrLf
                strSql &= " 	  PRIMARY KEY (`cKey`),															" & vbCrLf
                strSql &= " 	  KEY `cVideo_aspect_retioCode` (`cVideo_aspect_retioCode`)						" & vbCrLf
                strSql &= " 	) ENGINE=InnoDB AUTO_INCREMENT=3 DEFAULT CHARSET=utf8 COMMENT='画角'			" & vbCrLf
                strSql &= "  " & vbCrLf


                intRetCount = fncDbMySqlCommand("dsSetup" _
                                                      , Trim(textbSettingHostName.Text) _
                                                      , Trim(textbSettingPort.Text) _
                                                      , Trim(textbSettingID.Text) _
                                                      , Trim(textbSettingPW.Text) _
                                                      , Trim(textbSettingSchema.Text) _
                                                      , strSql)
            Catch ex As Exception
                AggregatError &= "テーブル video_aspect_retio の作成に失敗しました" & vbCrLf
            End Try
            My.Application.DoEvents()
            barpProgressBar.Value = 15

            '--video_aspect_retio.csv
            Try
                strgetCsvPath = strCsvFolder & "07-10-video_aspect_retio.csv"
                aryCsvData = funcCsvRead(strgetCsvPath)
                blnSetDataResult = fncDbSetData(aryCsvData, "video_aspect_retio")
                If blnSetDataResult = False Then
                    AggregatError &= "テーブル video_aspect_retio のデータ取り込みに失敗しました" & vbCrLf
                End If
            Catch ex As Exception
                Debug.WriteLine("========▼▼▼▼========")
                Debug.WriteLine("ex-|" & ex.ToString & "|-")
                Debug.WriteLine("========▲▲▲▲========")
                AggregatError &= "テーブル video_aspect_retio のデータ取り込みに失敗しました" & vbCrLf
            End Try

            My.Application.DoEvents()
            barpProgressBar.Value = 16

            '---video_definitio_mode
            Try

                strSql = ""
                strSql &= "  " & vbCrLf
                ' Like video_aspect_retio, the name is spelled the same way here, in the CSV file
                ' name and in cmmetadata_main's columns.
                strSql &= " 	CREATE TABLE `" & Trim(textbSettingPrefix.Text) & "video_definitio_mode` (													" & vbCrLf
                strSql &= " 	  `cKey` bigint(20) NOT NULL AUTO_INCREMENT,										" & vbCrLf
                strSql &= " 	  `cVideo_definitio_modeCode` char(10) DEFAULT '',									" & vbCrLf
                strSql &= " 	  `cVideo_definitio_modeStr` char(10) DEFAULT '' COMMENT 'ＨＤ／ＳＤ区分',			" & vbCrLf
                strSql &= " 	  `cMemo` varchar(255) DEFAULT '',													" & vbCrLf
                strSql &= " 	  `cDateUpdate` timestamp NULL DEFAULT CURRENT_TIMESTAMP,							" & vbCrLf
                strSql &= " 	  `cDateMake` datetime DEFAULT NULL,												" & vbCrLf
                strSql &= " 	  `cUse` tinyint(1) DEFAULT '0',													" & vbCrLf
                strSql &= " 	  PRIMARY KEY (`cKey`),															    " & vbCrLf
                strSql &= " 	  KEY `cVideo_definitio_modeCode` (`cVideo_definitio_modeCode`)						" & vbCrLf
                strSql &= " 	) ENGINE=InnoDB AUTO_INCREMENT=3 DEFAULT CHARSET=utf8 COMMENT='ＨＤ／ＳＤ区分'		" & vbCrLf
                strSql &= "  " & vbCrLf

                intRetCount = fncDbMySqlCommand("dsSetup" _
                                                      , Trim(textbSettingHostName.Text) _
                                                      , Trim(textbSettingPort.Text) _
                                                      , Trim(textbSettingID.Text) _
                                                      , Trim(textbSettingPW.Text) _
                                                      , Trim(textbSettingSchema.Text) _
                                                      , strSql)
            Catch ex As Exception
                AggregatError &= "テーブル video_definitio_mode の作成に失敗しました" & vbCrLf
            End Try
            My.Application.DoEvents()
            barpProgressBar.Value = 17

            '--video_definitio_mode.csv
            Try
                ' The import for the last lookup table runs before cmmetadata_main is created.
                strgetCsvPath = strCsvFolder & "08-10-video_definitio_mode.csv"
                aryCsvData = funcCsvRead(strgetCsvPath)
                blnSetDataResult = fncDbSetData(aryCsvData, "video_definitio_mode")
                If blnSetDataResult = False Then
                    AggregatError &= "テーブル video_definitio_mode のデータ取り込みに失敗しました" & vbCrLf
                End If
            Catch ex As Exception
                Debug.WriteLine("========▼▼▼▼========")
                Debug.WriteLine("ex-|" & ex.ToString & "|-")
                Debug.WriteLine("========▲▲▲▲========")
                AggregatError &= "テーブル video_definitio_mode のデータ取り込みに失敗しました" & vbCrLf
            End Try

            My.Application.DoEvents()
            barpProgressBar.Value = 18

            '---cmmetadata_main
            Try

                ' cmmetadata_main is the widest table and is created last with no CSV import, so
                ' it starts empty.
                strSql = ""
                strSql &= "  " & vbCrLf
                ' Its Str/Code column pairs repeat the names and lengths of the lookup tables'
                ' columns, for example cMedia_typeStr char(24) in both places. No foreign keys tie
                ' them together; the KEY lines below are plain indexes on the code columns.
                strSql &= " 	CREATE TABLE `" & Trim(textbSettingPrefix.Text) & "cmmetadata_main` (															            " & vbCrLf
                strSql &= " 	  `cKey` bigint(20) NOT NULL AUTO_INCREMENT,														" & vbCrLf
                ' All data columns are char or varchar with DEFAULT '', so a row inserted without
                ' a column stores an empty string rather than NULL.
                strSql &= " 	  `cCm_code_advertiser_id` char(10) DEFAULT '' 				COMMENT '広告事業者コード',				" & vbCrLf
                strSql &= " 	  `cCm_code_material_id` char(10) DEFAULT '' 				COMMENT '素材コード',					" & vbCrLf
                strSql &= " 	  `cCm_name` char(68) DEFAULT '' 							COMMENT 'ＣＭ素材名',					" & vbCrLf
                strSql &= " 	  `cCm_original_name` varchar(255) DEFAULT '' 				COMMENT 'ＣＭ作品名',					" & vbCrLf
                strSql &= " 	  `cProduct_name` char(48) DEFAULT '' 						COMMENT '商品名',						" & vbCrLf
                strSql &= " 	  `cCm_sponsor_nameStr` char(48) DEFAULT '' 				COMMENT '素材広告主名',					" & vbCrLf
                strSql &= " 	  `cCm_sponsor_nameCode` char(10) DEFAULT '' 				COMMENT '素材広告主名code',				" & vbCrLf
                strSql &= " 	  `cProduction_adcompany_nameStr` char(48) DEFAULT '' 		COMMENT '制作広告会社名',				" & vbCrLf
                strSql &= " 	  `cProduction_adcompany_nameCode` char(10) DEFAULT '' 		COMMENT '制作広告会社名code',			" & vbCrLf
                strSql &= " 	  `cProduction_company_nameStr` char(48) DEFAULT '' 		COMMENT '制作会社名',					" & vbCrLf
                strSql &= " 	  `cProduction_company_nameCode` char(10) DEFAULT '' 		COMMENT '制作会社名code',				" & vbCrLf
                strSql &= " 	  `cCm_duration` char(10) DEFAULT '' 						COMMENT '素材秒数',						" & vbCrLf
                strSql &= " 	  `cMedia_typeStr` char(24) DEFAULT '' 						COMMENT '素材種類区分',					" & vbCrLf
                strSql &= " 	  `cMedia_typeCode` char(10) DEFAULT '' 					COMMENT '素材種類区分code',				" & vbCrLf
                strSql &= " 	  `cTc_count_modeStr` char(10) DEFAULT '' 					COMMENT 'ＤＦ／ＮＤＦ区分',				" & vbCrLf
                strSql &= " 	  `cTc_count_modeCode` char(10) DEFAULT '' 					COMMENT 'ＤＦ／ＮＤＦ区分code',			" & vbCrLf
                strSql &= " 	  `cVideo_definitio_modeStr` char(10) DEFAULT '' 			COMMENT 'ＨＤ／ＳＤ区分',				" & vbCrLf
                strSql &= " 	  `cVideo_definitio_modeCode` char(10) DEFAULT '' 			COMMENT 'ＨＤ／ＳＤ区分code',			" & vbCrLf
                strSql &= " 	  `cVideo_aspect_retioStr` char(16) DEFAULT '' 				COMMENT '画角',							" & vbCrLf
                strSql &= " 	  `cVideo_aspect_retioCode` char(10) DEFAULT '' 			COMMENT '画角code',						" & vbCrLf
                strSql &= " 	  `cAudio_formatStr` char(18) DEFAULT '' 					COMMENT '音声区分',						" & vbCrLf
                strSql &= " 	  `cAudio_formatCode` char(10) DEFAULT '' 					COMMENT '音声区分code',					" & vbCrLf
                strSql &= " 	  `cStart_timecode` char(16) DEFAULT '' 					COMMENT 'スタートタイムコード',			" & vbCrLf
                strSql &= " 	  `cCm_caption_existenceStr` char(10) DEFAULT '' 			COMMENT 'ＣＭ字幕有無',					" & vbCrLf
                strSql &= " 	  `cCm_caption_existenceCode` char(10) DEFAULT '' 			COMMENT 'ＣＭ字幕有無code',				" & vbCrLf
                ' The registration and update times are stored as char(22) text, separate from the
                ' cDateUpdate and cDateMake datetime columns shared with the other tables.
                strSql &= " 	  `cRegistered_time` char(22) DEFAULT '' 					COMMENT '登録日時',						" & vbCrLf
                strSql &= " 	  `cUpdate_time` char(22) DEFAULT '' 						COMMENT '更新日時',						" & vbCrLf
                strSql &= " 	  `cRemarks_column` varchar(255) DEFAULT '' 				COMMENT '備考',							" & vbCrLf
                strSql &= " 	  `cUser_area_1` varchar(255) DEFAULT '' 					COMMENT 'ユーザーエリアその１',			" & vbCrLf
                strSql &= " 	  `cUser_area_2` varchar(255) DEFAULT '' 					COMMENT 'ユーザーエリアその２',			" & vbCrLf
                strSql &= " 	  `cUser_area_3` varchar(255) DEFAULT '' 					COMMENT 'ユーザーエリアその３',			" & vbCrLf
                strSql &= " 	  `cCm_meta_version_number` char(10) DEFAULT '' 			COMMENT 'ＣＭメタデータバージョン',		" & vbCrLf
                strSql &= " 	  `cDateUpdate` timestamp NULL DEFAULT CURRENT_TIMESTAMP,											" & vbCrLf
                strSql &= " 	  `cDateMake` datetime DEFAULT NULL,															    " & vbCrLf
                strSql &= " 	  `cUse` tinyint(1) DEFAULT '0',															        " & vbCrLf
                ' One index per code column plus the advertiser and material IDs; cKey is the only
                ' unique key, so duplicate codes are allowed.
                strSql &= " 	  PRIMARY KEY (`cKey`),															                    " & vbCrLf
                strSql &= " 	  KEY `cCm_code_advertiser_id` (`cCm_code_advertiser_id`),											" & vbCrLf
                strSql &= " 	  KEY `cCm_code_material_id` (`cCm_code_material_id`),												" & vbCrLf
                strSql &= " 	  KEY `cCm_sponsor_nameCode` (`cCm_sponsor_nameCode`),												" & vbCrLf
                strSql &= " 	  KEY `cProduction_adcompany_nameCode` (`cProduction_adcompany_nameCode`),							" & vbCrLf
                strSql &= " 	  KEY `cProduction_company_nameCode` (`cProduction_company_nameCode`),								" & vbCrLf
                strSql &= " 	  KEY `cMedia_typeCode` (`cMedia_typeCode`),														" & vbCrLf
                strSql &= " 	  KEY `cTc_count_modeCode` (`cTc_count_modeCode`),													" & vbCrLf
                strSql &= " 	  KEY `cVideo_definitio_modeCode` (`cVideo_definitio_modeCode`),									" & vbCrLf
                strSql &= " 	  KEY `cVideo_aspect_retioCode` (`cVideo_aspect_retioCode`),										" & vbCrLf
                strSql &= " 	  KEY `cAudio_formatCode` (`cAudio_formatCode`),													" & vbCrLf
                strSql &= " 	  KEY `cCm_caption_existenceCode` (`cCm_caption_existenceCode`),									" & vbCrLf
                strSql &= " 	  KEY `cCm_meta_version_number` (`cCm_meta_version_number`)											" & vbCrLf
                strSql &= " 	) ENGINE=InnoDB AUTO_INCREMENT=29 DEFAULT CHARSET=utf8 COMMENT='ＣＭ素材交換メタデータ'				" & vbCrLf
                strSql &= "  " & vbCrLf


                ' After this call only the final progress update remains.
                intRetCount = fncDbMySqlCommand("dsSetup" _
                                                      , Trim(textbSettingHostName.Text) _
                                                      , Trim(textbSettingPort.Text) _
                                                      , Trim(textbSettingID.Text) _
                                                      , Trim(textbSettingPW.Text) _
                                                      , Trim(textbSettingSchema.Text) _
                                                      , strSql)
            Catch ex As Exception
                AggregatError &= "テーブル cmmetadata_main の作成に失敗しました" & vbCrLf
            End Try
            My.Application.DoEvents()
            ' The bar ends full whether or not any step failed.
            barpProgressBar.Value = barpProgressBar.Maximum
            My.Application.DoEvents()

        Catch ex As Exception
            ' An exception that reaches here adds no line to AggregatError, so the caller sees
            ' only the lines collected before it.
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try

        ' An empty string tells btnDBset_Click that every step succeeded.
        Return AggregatError
    End Function

    Private Sub btnClose_Click(sender As System.Object, _
                               e As System.EventArgs) _
                               Handles btnClose.Click
        '====================================================================================================
        '       過程      : ボタンクリック処理、フォーム: 閉じる
        '       関数名    : 
        '       機能      : ボタンクリック処理
        '       返り値    : 
        '       機能説明  : 
        '       備考      : 
        '----------------------------------------------------------------------------------------------------
        '       改訂履歴  :  2012/01/01     初版
        '----------------------------------------------------------------------------------------------------
        Try
            ' Closing goes through the normal form close; anything thrown during it is only
            ' written to the debug output.
            Me.Close()

        Catch ex As Exception

            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")

        End Try

    End Sub

    Private Sub btnDBTestCon_Click(sender As System.Object, _
                                   e As System.EventArgs) _
                                   Handles btnDBTestCon.Click
        '====================================================================================================
        '       過程      : ボタンクリック処理、フォーム: テスト接続
        '       関数名    : 
        '       機能      : ボタンクリック処理
        '       返り値    : 
        '       機能説明  : 
        '       備考      : 
        '----------------------------------------------------------------------------------------------------
        '       改訂履歴  :  2012/01/01     初版
        '----------------------------------------------------------------------------------------------------

        Try
            ' Both buttons stay disabled while the check runs, so a click while a message box from
            ' fncDbMySqlCommand is open cannot start another database call. Finally re-enables
            ' them however the check ends.
            btnDBTestCon.Enabled = False
            btnDBset.Enabled = False

            ' Any failure is already shown by subDbConChk and fncDbMySqlCommand, so this Catch
            ' only receives errors that escape them.
            subDbConChk()


        Catch ex As Exception

            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")

        Finally
            btnDBTestCon.Enabled = True
            btnDBset.Enabled = True
        End Try
    End Sub

    Public Sub subDbConChk()
        '====================================================================================================
        '       過程      : ボタンクリック処理、フォーム: テスト接続時に存在チェック処理
        '       関数名    : 
        '       機能      : ボタンクリック処理
        '       返り値    : 
        '       機能説明  : 
        '       備考      : 
        '----------------------------------------------------------------------------------------------------
        '       改訂履歴  :  2012/01/01     初版
        '----------------------------------------------------------------------------------------------------
        Try
            Dim intRetcode As Long
            ' The log is cleared first, so it then shows only this check's server message and hint
            ' from fncDbMySqlCommand.
            txtbrLogView.Text = ""
            Dim msgRet As MsgBoxResult 'MsgBoxの戻り値

            ' SHOW TABLE STATUS returns one row per table in the connection's database, so the row
            ' count from fncDbMySqlCommand is the table count.
            Dim strSql As String = " SHOW TABLE STATUS  ; "
            intRetcode = fncDbMySqlCommand("dsTest" _
                    , Trim(textbSettingHostName.Text) _
                    , Trim(textbSettingPort.Text) _
                    , Trim(textbSettingID.Text) _
                    , Trim(textbSettingPW.Text) _
                    , Trim(textbSettingSchema.Text) _
                    , strSql)

            ' The count is the number of tables in the schema. An empty schema gives 0, and a
            ' missing schema or a failed connection throws into the Catch below. The notice
            ' therefore appears only when the schema holds at least one table.
            If intRetcode > 0 Then
                'すでに存在している
                txtbrLogView.Text &= "すでにスキーマが存在しています" & vbCrLf
                ' The same notice goes to the log and to an information box; nothing is blocked,
                ' and setup can still be run afterwards.
                msgRet = MsgBox(vbCrLf & _
                                      "　すでにスキーマが存在しています　" & vbCrLf, _
                                      vbInformation, _
                                      My.Application.Info.Title & " スキーマー")

            End If
        Catch ex As Exception

            ' Connection failures and the unknown-database case end up here after
            ' fncDbMySqlCommand has written their log lines and hints, so only the debug output
            ' gets the exception.
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")

        End Try
    End Sub

    Private Sub btnDBset_Click(sender As System.Object, _
                               e As System.EventArgs) _
                               Handles btnDBset.Click
        '====================================================================================================
        '       過程      : ボタンクリック処理、フォーム: ＤＢ設定
        '       関数名    : 
        '       機能      : ボタンクリック処理
        '       返り値    : 
        '       機能説明  : 
        '       備考      : 
        '----------------------------------------------------------------------------------------------------
        '       改訂履歴  :  2012/01/01     初版
        '----------------------------------------------------------------------------------------------------
        Try
            ' Both buttons are disabled for the whole setup, because fncDbSetup and fncDbSetData
            ' call DoEvents, which would otherwise let a second click start an overlapping run.
            btnDBTestCon.Enabled = False
            btnDBset.Enabled = False

            ' Clearing first lets the log collect, in order, each server message and hint from
            ' fncDbMySqlCommand during setup, followed by the summary appended below.
            txtbrLogView.Text = ""

            Dim AggregatError As String

            ' The handler waits here until every step has run; the DoEvents calls inside keep the
            ' form and progress bar painted meanwhile.
            AggregatError = fncDbSetup()

            ' Any non-empty text means at least one step failed. The same lines go to the log and
            ' into the warning box.
            If AggregatError.Length > 0 Then
                txtbrLogView.Text &= AggregatError
                MsgBox(vbCrLf & _
                       "　データベースの作成にエラーがあります　" & vbCrLf & _
                        vbCrLf & vbCrLf & AggregatError & vbCrLf, _
                        vbExclamation, _
                        My.Application.Info.Title & " データベース作成結果")
            Else
                MsgBox(vbCrLf & _
                       "　データベースの作成に成功しました　" & vbCrLf, _
                        vbInformation, _
                        My.Application.Info.Title & " データベース作成結果")


            End If
            ' Lets the form repaint after the message box closes and before the buttons are
            ' re-enabled.
            My.Application.DoEvents()

        Catch ex As Exception

            ' fncDbSetup catches its own exceptions, so this handler sees only errors from the
            ' surrounding UI calls.
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")

        Finally
            btnDBTestCon.Enabled = True
            btnDBset.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Runs any SQL through a MySqlDataAdapter and returns the row count of the first result table.
    ''' It returns -1 when the statement returns no result set, as CREATE and INSERT do. Errors go to
    ''' the debug output and to txtbrLogView, and are then thrown to the caller.
    ''' </summary>
    Public Function fncDbMySqlCommand(Optional strDatasetName As String = "DatasetName", _
                                      Optional ByVal strgetHost As String = "localhost", _
                                      Optional ByVal strgetPort As String = "3306", _
                                      Optional ByVal strgetID As String = "root", _
                                      Optional ByVal strgetPW As String = "pass", _
                                      Optional ByVal strgetSchema As String = "db", _
                                      Optional ByVal strgetSql As String = "select * form table") As Long
        '====================================================================================================
        '       過程      : SQLを受け取りDBを実行する
        '       関数名    : fncDbMySqlCommand(ByVal strDatasetName As String, _
        '                                     ByVal strgetHost As String, _
        '                                     ByVal strgetPort As String, _
        '                                     ByVal strgetID As String, _
        '                                     ByVal strgetPW As String, _
        '                                     ByVal strgetSchema As String, _
        '                                     ByVal strgetSql As String) As Long
        '       機能      : 
        '       返り値    : 
        '       機能説明  : 
        '       備考      : 
        '----------------------------------------------------------------------------------------------------
        '       改訂履歴  :  2012/01/01     初版
        '----------------------------------------------------------------------------------------------------
        Dim return_value As Long = -1 'Selectしたレコード件数

        ' Every caller in this file passes all seven arguments, so the Optional defaults are not
        ' used here.
        Try
            ' The DataSet exists only for this call; only the row count leaves it.
            Dim dsSetup As New DataSet(strDatasetName)

            ' Setting DataSetName repeats the constructor's name. Neither it nor Namespace affects
            ' the returned count.
            dsSetup.DataSetName = strDatasetName
            dsSetup.Namespace = strDatasetName

            ' Unlike the CREATE DATABASE connection in fncDbSetup, this one names the schema as
            ' its database. It therefore fails with an unknown-database error until the schema
            ' exists, and unqualified table names in strgetSql, as in the CREATE TABLE statements,
            ' resolve to that schema.
            Dim strConnection As String = "server=" & strgetHost & _
                                          ";port=" & strgetPort & _
                                          ";database=" & strgetSchema & _
                                          ";user id=" & strgetID & _
                                          ";password=" & strgetPW

            ' Each call builds a new adapter and connection. Fill opens the connection itself and
            ' closes it again, so no connection stays open between calls.
            Dim da As New MySqlClient.MySqlDataAdapter(strgetSql, strConnection)

            Try
                ' Fill runs any statement. A CREATE or INSERT returns no result set and adds no
                ' table, so the count below is skipped and -1 is returned. For SHOW TABLE STATUS
                ' the first result set lands in a table named strDatasetName.
                da.Fill(dsSetup, strDatasetName)
            Catch exm As Exception
                Debug.WriteLine("========▼▼▼▼========")
                Debug.WriteLine("ex-|" & exm.ToString & "|-")
                Debug.WriteLine("ex.Data-|" & exm.Data.ToString & "|-")
                Debug.WriteLine("ex.Message-|" & exm.Message & "|-")
                Debug.WriteLine("ex.Source-|" & exm.Source.ToString & "|-")
                Debug.WriteLine("ex.StackTrace-|" & exm.StackTrace.ToString & "|-")
                Debug.WriteLine("ex.TargetSite-|" & exm.TargetSite.ToString & "|-")
                Debug.WriteLine("========▲▲▲▲========")
                ' The raw server message is always logged. The checks below only add a hint for
                ' three known message starts; the driver wraps a server message that comes during
                ' the login after "failed with message: ".
                txtbrLogView.Text &= exm.Message & vbCrLf
                ' The first alternative matches a plain server message, such as one starting with
                ' Access denied for user, and the second matches the same text after the driver's
                ' login prefix.
                If System.Text.RegularExpressions.Regex.IsMatch(exm.Message, "(^|message: )Access denied") = True Then
                    txtbrLogView.Text &= "ＩＤ、パスワードが間違っているようです" & vbCrLf
                    ' Each failing call shows its own box. During setup with a wrong password, one
                    ' box appears for every table step and for every import that reaches a data
                    ' row.
                    MsgBox(vbCrLf & _
                           "　データベースに接続できません　" & vbCrLf & _
                            "　ＩＤ、パスワードが間違っているようです　" & vbCrLf, _
                            vbInformation, _
                            My.Application.Info.Title & " データベース接続")

                End If
                ' A host or port that cannot be reached produces this text from the driver before
                ' any server is involved, so it is matched only at the start of the message.
                If System.Text.RegularExpressions.Regex.IsMatch(exm.Message, "^Unable to connect") = True Then
                    txtbrLogView.Text &= "ホスト名称、ポート番号が間違っているようです" & vbCrLf
                    MsgBox(vbCrLf & _
                           "　データベースに接続できません　" & vbCrLf & _
                            "　ホスト名称、ポート番号が間違っているようです　" & vbCrLf, _
                            vbInformation, _
                            My.Application.Info.Title & " データベース接続")
                End If
                ' A missing schema is logged as good news because the test button runs before
                ' setup, when the schema should not exist yet. The exception is still rethrown, so
                ' subDbConChk stops without its existing-schema notice.
                If System.Text.RegularExpressions.Regex.IsMatch(exm.Message, "(^|message: )Unknown database") = True Then
                    txtbrLogView.Text &= "新しいスキーマーです Good!!" & vbCrLf

                End If
                ' Throw without an argument rethrows the same exception with its stack trace. The
                ' outer Catch then logs it a second time and throws it again to the caller.
                Throw

            End Try
            ' Tables.Count is 0 when the statement returned no result set, which leaves
            ' return_value at -1.
            If dsSetup.Tables.Count > 0 Then
                return_value = dsSetup.Tables(0).Rows.Count
            End If

        Catch ex As Exception

            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
            Throw

        End Try

        ' The value is the row count of the first result set, or -1 when there is none; errors
        ' never reach this line because both Catch blocks rethrow.
        Return return_value

    End Function


    ''' <summary>
    ''' Picks the help file path once at load; btnHelp_Click reads it back from hlpHelpProvider.
    ''' </summary>
    Private Sub frmMain_Load(sender As System.Object,
                                  e As System.EventArgs) _
                                                    Handles MyBase.Load
        '====================================================================================================
        '       過程      : フォームロード処理、フォーム: 
        '       関数名    : 
        '       機能      : フォームロード処理
        '       返り値    : 
        '       機能説明  : 
        '       備考      : 
        '----------------------------------------------------------------------------------------------------
        '       改訂履歴  :  2012/01/01     初版
        '----------------------------------------------------------------------------------------------------

        Try
            ' Under the debugger the compiled help file comes from a fixed development folder;
            ' otherwise it is expected next to the executable.
            If Debugger.IsAttached = True Then
                hlpHelpProvider.HelpNamespace = "D:\Data\0_Program\CM Material Delivery DBset\0_Help\0_Soc_Html\CM_Material_Delivery_DBset.chm"
            Else
                hlpHelpProvider.HelpNamespace = System.AppDomain.CurrentDomain.BaseDirectory & _
                                                "\CM_Material_Delivery_DBset.chm"
            End If
        Catch ex As Exception

            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")

        End Try

    End Sub

    Private Sub btnHelp_Click(sender As System.Object, _
                              e As System.EventArgs) _
                              Handles btnHelp.Click

        '====================================================================================================
        '       過程      : ボタンクリック処理、フォーム: HELP
        '       関数名    : 
        '       機能      : HELP処理
        '       返り値    : 
        '       機能説明  : 
        '       備考      : 
        '----------------------------------------------------------------------------------------------------
        '       改訂履歴  :  2012/01/01     初版
        '----------------------------------------------------------------------------------------------------
        Try
            ' Opens the file chosen in frmMain_Load with the Topic navigator and no topic name;
            ' anything thrown is only written to the debug output.
            System.Windows.Forms.Help.ShowHelp(Me, _
                                               hlpHelpProvider.HelpNamespace, _
                                               HelpNavigator.Topic)

        Catch ex As Exception

            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")

        End Try

    End Sub

End Class
