Option Strict Off
Option Explicit On
Imports MySql.Data.MySqlClient
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'テキストボックス変更処理(区分）ccc4
    Private Sub txtbMetaData_Line09_KeyDown(ByVal sender As Object, _
                                            ByVal e As System.Windows.Forms.KeyEventArgs) _
                                           Handles txtbMetaData_Line09.KeyDown
        ' Any exception, including one raised inside funcSerchColumn, ends up in the Catch below,
        ' so the key press simply does nothing visible to the user.
        Try
            ' KeyData holds the key plus all held modifiers, so this equality is exact: Ctrl+Enter
            ' matches, while plain Enter or Ctrl+Shift+Enter does not, and those keys pass through
            ' untouched.
            If e.KeyData = (Keys.Control Or Keys.Enter) Then

                '▼▼▼ 検索処理
                '検索処理呼出

                '機関コードを抽出
                funcSerchColumn(txtbMetaData_Line09,
                                My.Settings.DbConnect_Prefix & "ccc4", _
                                "cCorporationKana , cCorporation , cCcc4")

            End If
        Catch ex As Exception
            ' Debug.WriteLine runs only in builds with DEBUG defined, so in a release build a
            ' failure here leaves no trace at all.
            System.Diagnostics.Debug.WriteLine("========▼▼▼▼========")
            System.Diagnostics.Debug.WriteLine("ex-|" & ex.ToString & "|-")
            System.Diagnostics.Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub
    ''' <summary>
    ''' Looks up the name for a code typed into Line09 and copies it into Line08, after first
    ''' marking the form as changed; nothing is cleared when the code is incomplete or unknown.
    ''' </summary>
    Private Sub txtbMetaData_Line09_TextChanged(ByVal sender As Object, _
                                                ByVal e As System.EventArgs) _
                                               Handles txtbMetaData_Line09.TextChanged
        Try
            ' The flag is set before any validation, so even a partial or rejected code counts as
            ' an edit.
            txtbMetadataSaveChk01.Text = "1"

            'テキストボックス変更処理(区分）ccc4の正規化処理
            Dim str_ccc4 As String = txtbMetaData_Line09.Text

            ' Both measures must equal 4: funcLenB's count and the character count. For example,
            ' "1234" goes on to the query, while "123" or "12345" returns without touching Line08.
            ' Because And (not AndAlso) is used, funcLenB is called even when the character count
            ' already fails.
            If funcLenB(str_ccc4) = 4 And str_ccc4.Length = 4 Then 'バイトでも４なら処理続行

                ' The query text is rebuilt on every qualifying keystroke; the padding spaces and
                ' vbCrLf only lay the text out and do not change what MySQL reads.
                Dim strSql As String = ""
                strSql = ""
                strSql &= "     SELECT                                          " & vbCrLf
                strSql &= "         cCorporation                                " & vbCrLf ' 名称         ccc4
                strSql &= "     FROM                                            " & vbCrLf
                ' Unlike the KeyDown search, which passes only prefix and table, the table here is
                ' qualified with the schema from settings, giving schema.prefixccc4.
                strSql &= "         " _
                        & My.Settings.DbConnect_Schema & "." _
                        & My.Settings.DbConnect_Prefix & "ccc4    " & vbCrLf
                strSql &= "     WHERE                                           " & vbCrLf
                ' Rows whose cUse is anything other than '1' are ignored, so a code that exists
                ' but is switched off behaves like an unknown code.
                strSql &= "         cUse    = '1'                               " & vbCrLf '使用
                ' EscapeString keeps a quote or backslash typed in the box from ending the string
                ' literal. The padding after the closing quote lies outside the literal, so the
                ' compared value is exactly the four typed characters.
                strSql &= "     AND cCcc4   = '" & MySqlHelper.EscapeString(str_ccc4) & "'                 " & vbCrLf


                Dim serchData() As Object
                ' Host, port, user, password and schema are read from My.Settings on every call,
                ' so changing those settings takes effect on the next lookup; the result is an
                ' array with one element per returned row.
                serchData = fncDbMySqlComArray("dsSerch", _
                                                  My.Settings.DbConnect_HostName, _
                                               My.Settings.DbConnect_Port, _
                                               My.Settings.DbConnect_ID, _
                                               My.Settings.DbConnect_PW, _
                                               My.Settings.DbConnect_Schema, _
                                                  strSql)
                ' With no matching row, Line08 keeps whatever it held before, so a name from an
                ' earlier code can stay beside a code that no longer matches.
                If 0 < serchData.Length Then

                    ' The first element is the first row, and its index 0 is the single selected
                    ' column, cCorporation. Only the first row is used if several match. The
                    ' double index works through late binding under Option Strict Off, and
                    ' appending "" forces a String.
                    txtbMetaData_Line08.Text = serchData(0)(0) & ""

                End If

            End If
        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine("========▼▼▼▼========")
            System.Diagnostics.Debug.WriteLine("ex-|" & ex.ToString & "|-")
            System.Diagnostics.Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub
    ''' <summary>
    ''' Line10 is the name box beside Line11, yet it searches the same ccc4 table and columns as the
    ''' code boxes 09 and 11.
    ''' </summary>
    Private Sub txtbMetaData_Line10_KeyDown(ByVal sender As Object, _
                                            ByVal e As System.Windows.Forms.KeyEventArgs) _
                                           Handles txtbMetaData_Line10.KeyDown
        Try
            If e.KeyData = (Keys.Control Or Keys.Enter) Then

                '▼▼▼ 検索処理
                '検索処理呼出
                '機関コードを抽出
                funcSerchColumn(txtbMetaData_Line10,
                                My.Settings.DbConnect_Prefix & "ccc4", _
                                "cCorporationKana , cCorporation , cCcc4")

            End If
        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine("========▼▼▼▼========")
            System.Diagnostics.Debug.WriteLine("ex-|" & ex.ToString & "|-")
            System.Diagnostics.Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub
    ''' <summary>
    ''' Line10 only sets the change flag and runs no lookup. It also fires when the Line11 handler
    ''' writes a looked-up name into it.
    ''' </summary>
    Private Sub txtbMetaData_Line10_TextChanged(ByVal sender As Object, _
                                                ByVal e As System.EventArgs) _
                                               Handles txtbMetaData_Line10.TextChanged
        Try
            txtbMetadataSaveChk01.Text = "1"


        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine("========▼▼▼▼========")
            System.Diagnostics.Debug.WriteLine("ex-|" & ex.ToString & "|-")
            System.Diagnostics.Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    'テキストボックス変更処理(続柄区分)
    Private Sub txtbMetaData_Line11_KeyDown(ByVal sender As Object, _
                                            ByVal e As System.Windows.Forms.KeyEventArgs) _
                                           Handles txtbMetaData_Line11.KeyDown
        ' Ctrl+Enter in the Line11 code box starts the same ccc4 search as Line09 and Line10; only
        ' the box passed to funcSerchColumn differs.
        Try
            If e.KeyData = (Keys.Control Or Keys.Enter) Then

                '▼▼▼ 検索処理
                '検索処理呼出
                '機関コードを抽出
                funcSerchColumn(txtbMetaData_Line11,
                                My.Settings.DbConnect_Prefix & "ccc4", _
                                "cCorporationKana , cCorporation , cCcc4")

            End If
        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine("========▼▼▼▼========")
            System.Diagnostics.Debug.WriteLine("ex-|" & ex.ToString & "|-")
            System.Diagnostics.Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors the Line09 handler, but reads the code from Line11 and writes the found name into
    ''' Line10 instead of Line08.
    ''' </summary>
    Private Sub txtbMetaData_Line11_TextChanged(ByVal sender As Object, _
                                                ByVal e As System.EventArgs) _
                                               Handles txtbMetaData_Line11.TextChanged
        Try
            txtbMetadataSaveChk01.Text = "1"

            'テキストボックス変更処理(続柄区分）ccc4の正規化処理
            Dim str_ccc4 As String = txtbMetaData_Line11.Text

            ' The same 4-by-4 gate as Line09: a three-character entry such as "123" skips the
            ' query, and Line10 keeps its old name.
            If funcLenB(str_ccc4) = 4 And str_ccc4.Length = 4 Then 'バイトでも４なら処理続行

                Dim strSql As String = ""
                strSql = ""
                strSql &= "     SELECT                                          " & vbCrLf
                strSql &= "         cCorporation                                " & vbCrLf ' 名称         ccc4
                strSql &= "     FROM                                            " & vbCrLf
                strSql &= "         " _
                        & My.Settings.DbConnect_Schema & "." _
                        & My.Settings.DbConnect_Prefix & "ccc4    " & vbCrLf
                strSql &= "     WHERE                                           " & vbCrLf
                strSql &= "         cUse    = '1'                               " & vbCrLf '使用
                ' Escaped exactly as in the Line09 query, against the same table and the same cUse
                ' filter.
                strSql &= "     AND cCcc4   = '" & MySqlHelper.EscapeString(str_ccc4) & "'                 " & vbCrLf


                Dim serchData() As Object
                serchData = fncDbMySqlComArray("dsSerch", _
                                                  My.Settings.DbConnect_HostName, _
                                               My.Settings.DbConnect_Port, _
                                               My.Settings.DbConnect_ID, _
                                               My.Settings.DbConnect_PW, _
                                               My.Settings.DbConnect_Schema, _
                                                  strSql)
                ' An empty result leaves Line10 unchanged; nothing resets it to blank.
                If 0 < serchData.Length Then

                    ' Assigning a different value here raises Line10's TextChanged, which sets the
                    ' flag again; setting the same text raises no event.
                    txtbMetaData_Line10.Text = serchData(0)(0) & ""

                End If

            End If
        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine("========▼▼▼▼========")
            System.Diagnostics.Debug.WriteLine("ex-|" & ex.ToString & "|-")
            System.Diagnostics.Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    ''' <summary>
    ''' Line12 has no search key in this class; editing it only marks the metadata as changed.
    ''' </summary>
    Private Sub txtbMetaData_Line12_TextChanged(ByVal sender As Object, _
                                                ByVal e As System.EventArgs) _
                                               Handles txtbMetaData_Line12.TextChanged
        Try
            txtbMetadataSaveChk01.Text = "1"

        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine("========▼▼▼▼========")
            System.Diagnostics.Debug.WriteLine("ex-|" & ex.ToString & "|-")
            System.Diagnostics.Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub
    ''' <summary>
    ''' Line13 is the media type name box, but Ctrl+Enter searches media_type by both code and name
    ''' columns, as the Line14 code box does.
    ''' </summary>
    Private Sub txtbMetaData_Line13_KeyDown(ByVal sender As Object, _
                                            ByVal e As System.Windows.Forms.KeyEventArgs) _
                                           Handles txtbMetaData_Line13.KeyDown

        Try
            If e.KeyData = (Keys.Control Or Keys.Enter) Then

                '▼▼▼ 検索処理
                '検索処理呼出
                funcSerchColumn(txtbMetaData_Line13,
                                My.Settings.DbConnect_Prefix & "media_type", _
                                "cMedia_typeCode , cMedia_typeStr")

            End If
        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine("========▼▼▼▼========")
            System.Diagnostics.Debug.WriteLine("ex-|" & ex.ToString & "|-")
            System.Diagnostics.Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    ''' <summary>
    ''' Only sets the flag. This also fires when the Line14 lookup fills the name in.
    ''' </summary>
    Private Sub txtbMetaData_Line13_TextChanged(ByVal sender As Object, _
                                                ByVal e As System.EventArgs) _
                                               Handles txtbMetaData_Line13.TextChanged
        Try
            txtbMetadataSaveChk01.Text = "1"

        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine("========▼▼▼▼========")
            System.Diagnostics.Debug.WriteLine("ex-|" & ex.ToString & "|-")
            System.Diagnostics.Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    'テキストボックス変更処理(メディア区分)Media_TypeCode
    Private Sub txtbMetaData_Line14_KeyDown(ByVal sender As Object, _
                                            ByVal e As System.Windows.Forms.KeyEventArgs) _
                                           Handles txtbMetaData_Line14.KeyDown
        ' The same media_type search as Line13, started from the code box.
        Try
            If e.KeyData = (Keys.Control Or Keys.Enter) Then


                '▼▼▼ 検索処理
                '検索処理呼出
                funcSerchColumn(txtbMetaData_Line14,
                                My.Settings.DbConnect_Prefix & "media_type", _
                                "cMedia_typeCode , cMedia_typeStr")

            End If
        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine("========▼▼▼▼========")
            System.Diagnostics.Debug.WriteLine("ex-|" & ex.ToString & "|-")
            System.Diagnostics.Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    'テキストボックス変更処理(メディア区分)Media_TypeCodeのテキストボックスの正規化
    Private Sub txtbMetaData_Line14_TextChanged(ByVal sender As Object, _
                                                ByVal e As System.EventArgs) _
                                               Handles txtbMetaData_Line14.TextChanged
        Try
            ' The flag is raised before the length test, so every keystroke marks a change, even
            ' while the code is incomplete.
            txtbMetadataSaveChk01.Text = "1"

            'テキストボックス変更処理(メディア区分)Media_TypeCode
            Dim str_Media_TypeCode As String = txtbMetaData_Line14.Text

            ' Media type codes are two long: "01" passes if funcLenB also reports 2, while "1" or
            ' "012" skips the query and leaves Line13 as it was.
            If funcLenB(str_Media_TypeCode) = 2 And str_Media_TypeCode.Length = 2 Then 'バイトでも2なら処理続行

                Dim strSql As String = ""
                strSql = ""
                strSql &= "     SELECT                                              " & vbCrLf
                strSql &= "         cMedia_typeStr                                  " & vbCrLf 'メディア区分名称
                strSql &= "     FROM                                                " & vbCrLf
                strSql &= "         " _
                        & My.Settings.DbConnect_Schema & "." _
                        & My.Settings.DbConnect_Prefix & "media_type  " & vbCrLf
                strSql &= "     WHERE                                               " & vbCrLf
                strSql &= "         cUse    = '1'                                   " & vbCrLf '使用
                ' Only the cMedia_typeStr of an active row whose code equals the escaped two
                ' characters is returned.
                strSql &= "     AND cMedia_typeCode     = '" & MySqlHelper.EscapeString(str_Media_TypeCode) & "'         " & vbCrLf


                Dim serchData() As Object
                serchData = fncDbMySqlComArray("dsSerch", _
                                                  My.Settings.DbConnect_HostName, _
                                               My.Settings.DbConnect_Port, _
                                               My.Settings.DbConnect_ID, _
                                               My.Settings.DbConnect_PW, _
                                               My.Settings.DbConnect_Schema, _
                                                  strSql)
                ' No active match means Line13 is left alone.
                If 0 < serchData.Length Then

                    ' Row 0, column 0 is cMedia_typeStr, the only column selected above.
                    txtbMetaData_Line13.Text = serchData(0)(0) & ""

                End If

            End If

        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine("========▼▼▼▼========")
            System.Diagnostics.Debug.WriteLine("ex-|" & ex.ToString & "|-")
            System.Diagnostics.Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    'テキストボックス変更処理(Tc 計数モード)  tc_count_mode
    Private Sub txtbMetaData_Line15_KeyDown(ByVal sender As Object, _
                                            ByVal e As System.Windows.Forms.KeyEventArgs) _
                                           Handles txtbMetaData_Line15.KeyDown
        ' Searches tc_count_mode by code and name; the Line16 code box uses the identical call.
        Try
            If e.KeyData = (Keys.Control Or Keys.Enter) Then

                '▼▼▼ 検索処理
                '検索処理呼出
                funcSerchColumn(txtbMetaData_Line15,
                                My.Settings.DbConnect_Prefix & "tc_count_mode", _
                                "cTc_count_modeCode , cTc_count_modeStr")

            End If
        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine("========▼▼▼▼========")
            System.Diagnostics.Debug.WriteLine("ex-|" & ex.ToString & "|-")
            System.Diagnostics.Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    ''' <summary>
    ''' Flag only; it also fires when Line16's lookup writes the name here.
    ''' </summary>
    Private Sub txtbMetaData_Line15_TextChanged(ByVal sender As Object, _
                                                ByVal e As System.EventArgs) _
                                               Handles txtbMetaData_Line15.TextChanged
        Try
            txtbMetadataSaveChk01.Text = "1"

        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine("========▼▼▼▼========")
            System.Diagnostics.Debug.WriteLine("ex-|" & ex.ToString & "|-")
            System.Diagnostics.Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    'テキストボックス変更処理(Tc 計数モード)  tc_count_mode
    Private Sub txtbMetaData_Line16_KeyDown(ByVal sender As Object, _
                                            ByVal e As System.Windows.Forms.KeyEventArgs) _
                                           Handles txtbMetaData_Line16.KeyDown
        ' Same tc_count_mode search as Line15, started from the code box.
        Try
            If e.KeyData = (Keys.Control Or Keys.Enter) Then

                '▼▼▼ 検索処理
                '検索処理呼出
                funcSerchColumn(txtbMetaData_Line16,
                                My.Settings.DbConnect_Prefix & "tc_count_mode", _
                                "cTc_count_modeCode , cTc_count_modeStr")

            End If
        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine("========▼▼▼▼========")
            System.Diagnostics.Debug.WriteLine("ex-|" & ex.ToString & "|-")
            System.Diagnostics.Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    ''' <summary>
    ''' Looks up a one-character count-mode code from Line16 and writes its name into Line15.
    ''' </summary>
    Private Sub txtbMetaData_Line16_TextChanged(ByVal sender As Object, _
                                                ByVal e As System.EventArgs) _
                                               Handles txtbMetaData_Line16.TextChanged
        Try
            txtbMetadataSaveChk01.Text = "1"

            'テキストボックス変更処理(tc 計数モードコード)   tc_count_mode
            Dim str_tc_count_modeCode As String = txtbMetaData_Line16.Text

            ' Exactly one character is needed: "1" queries, while an empty box (length 0) or "12"
            ' (length 2) does not. Clearing the code therefore leaves the old name in Line15.
            If funcLenB(str_tc_count_modeCode) = 1 And str_tc_count_modeCode.Length = 1 Then 'バイトでも1なら処理続行

                Dim strSql As String = ""
                strSql = ""
                strSql &= "     SELECT                                                  " & vbCrLf
                strSql &= "         cTc_count_modeStr                                   " & vbCrLf 'tc 計数モード
                strSql &= "     FROM                                                    " & vbCrLf
                strSql &= "         " _
                        & My.Settings.DbConnect_Schema & "." _
                        & My.Settings.DbConnect_Prefix & "tc_count_mode   " & vbCrLf
                strSql &= "     WHERE                                                   " & vbCrLf
                strSql &= "         cUse    = '1'                                       " & vbCrLf '使用
                ' Matches cTc_count_modeCode against the escaped single character among rows with
                ' cUse = '1'.
                strSql &= "     AND cTc_count_modeCode  = '" & MySqlHelper.EscapeString(str_tc_count_modeCode) & "'             " & vbCrLf


                Dim serchData() As Object
                serchData = fncDbMySqlComArray("dsSerch", _
                                                  My.Settings.DbConnect_HostName, _
                                               My.Settings.DbConnect_Port, _
                                               My.Settings.DbConnect_ID, _
                                               My.Settings.DbConnect_PW, _
                                               My.Settings.DbConnect_Schema, _
                                                  strSql)
                ' Without a matching row, Line15 is not touched.
                If 0 < serchData.Length Then

                    ' Only the first returned row's cTc_count_modeStr is used.
                    txtbMetaData_Line15.Text = serchData(0)(0) & ""

                End If

            End If

        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine("========▼▼▼▼========")
            System.Diagnostics.Debug.WriteLine("ex-|" & ex.ToString & "|-")
            System.Diagnostics.Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub


    'テキストボックス変更処理(映像 解像度モード) video_definitio_mode
    Private Sub txtbMetaData_Line17_KeyDown(ByVal sender As Object, _
                                            ByVal e As System.Windows.Forms.KeyEventArgs) _
                                           Handles txtbMetaData_Line17.KeyDown
        ' Searches the video_definitio_mode table; the name box and the code box (Line18) pass the
        ' same table and columns.
        Try
            If e.KeyData = (Keys.Control Or Keys.Enter) Then

                '▼▼▼ 検索処理
                '検索処理呼出
                funcSerchColumn(txtbMetaData_Line17,
                                My.Settings.DbConnect_Prefix & "video_definitio_mode", _
                                "cVideo_definitio_modeCode , cVideo_definitio_modeStr")

            End If
        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine("========▼▼▼▼========")
            System.Diagnostics.Debug.WriteLine("ex-|" & ex.ToString & "|-")
            System.Diagnostics.Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    ''' <summary>
    ''' Flag only; it runs both for typing and for the name written by the Line18 handler.
    ''' </summary>
    Private Sub txtbMetaData_Line17_TextChanged(ByVal sender As Object, _
                                                ByVal e As System.EventArgs) _
                                               Handles txtbMetaData_Line17.TextChanged
        Try
            txtbMetadataSaveChk01.Text = "1"

        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine("========▼▼▼▼========")
            System.Diagnostics.Debug.WriteLine("ex-|" & ex.ToString & "|-")
            System.Diagnostics.Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    'テキストボックス変更処理(映像 解像度モード) video_definitio_mode
    Private Sub txtbMetaData_Line18_KeyDown(ByVal sender As Object, _
                                            ByVal e As System.Windows.Forms.KeyEventArgs) _
                                           Handles txtbMetaData_Line18.KeyDown

        ' Same search as Line17, started from the code box.
        Try
            If e.KeyData = (Keys.Control Or Keys.Enter) Then

                '▼▼▼ 検索処理
                '検索処理呼出
                funcSerchColumn(txtbMetaData_Line18,
                                My.Settings.DbConnect_Prefix & "video_definitio_mode", _
                                "cVideo_definitio_modeCode , cVideo_definitio_modeStr")

            End If
        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine("========▼▼▼▼========")
            System.Diagnostics.Debug.WriteLine("ex-|" & ex.ToString & "|-")
            System.Diagnostics.Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    ''' <summary>
    ''' Resolves a one-character resolution-mode code from Line18 into its name in Line17.
    ''' </summary>
    Private Sub txtbMetaData_Line18_TextChanged(ByVal sender As Object, _
                                                ByVal e As System.EventArgs) _
                                               Handles txtbMetaData_Line18.TextChanged
        Try
            txtbMetadataSaveChk01.Text = "1"

            'テキストボックス変更処理(映像 解像度モードコード)   video_definitio_mode
            Dim str_video_definitio_modeCode As String = txtbMetaData_Line18.Text

            ' One-character gate, as for Line16: "2" queries, while "" or "23" returns without a
            ' lookup.
            If funcLenB(str_video_definitio_modeCode) = 1 And str_video_definitio_modeCode.Length = 1 Then 'バイトでも1なら処理続行

                Dim strSql As String = ""
                strSql = ""
                strSql &= "     SELECT                                                  " & vbCrLf
                strSql &= "         cVideo_definitio_modeStr                            " & vbCrLf '映像 解像度モード
                strSql &= "     FROM                                                    " & vbCrLf
                strSql &= "         " _
                        & My.Settings.DbConnect_Schema & "." _
                        & My.Settings.DbConnect_Prefix & "video_definitio_mode " & vbCrLf
                strSql &= "     WHERE                                                   " & vbCrLf
                strSql &= "         cUse    = '1'                                       " & vbCrLf '使用
                ' Compares the escaped code with cVideo_definitio_modeCode; the table name comes
                ' from the prefix setting plus video_definitio_mode.
                strSql &= "     AND cVideo_definitio_modeCode   = '" & MySqlHelper.EscapeString(str_video_definitio_modeCode) & "'             " & vbCrLf


                Dim serchData() As Object
                serchData = fncDbMySqlComArray("dsSerch", _
                                                  My.Settings.DbConnect_HostName, _
                                               My.Settings.DbConnect_Port, _
                                               My.Settings.DbConnect_ID, _
                                               My.Settings.DbConnect_PW, _
                                               My.Settings.DbConnect_Schema, _
                                                  strSql)
                ' An unknown or inactive code leaves Line17 as it was.
                If 0 < serchData.Length Then

                    ' Copies the first row's cVideo_definitio_modeStr. The assignment re-raises
                    ' Line17's TextChanged whenever the text actually changes.
                    txtbMetaData_Line17.Text = serchData(0)(0) & ""

                End If

            End If
        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine("========▼▼▼▼========")
            System.Diagnostics.Debug.WriteLine("ex-|" & ex.ToString & "|-")
            System.Diagnostics.Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    'テキストボックス変更処理(映像 アスペクト比) video_aspect_retio
    Private Sub txtbMetaData_Line19_KeyDown(ByVal sender As Object, _
                                            ByVal e As System.Windows.Forms.KeyEventArgs) _
                                           Handles txtbMetaData_Line19.KeyDown
        ' Searches video_aspect_retio by code and name; Line20 makes the same call.
        Try
            If e.KeyData = (Keys.Control Or Keys.Enter) Then

                '▼▼▼ 検索処理
                '検索処理呼出
                funcSerchColumn(txtbMetaData_Line19,
                                My.Settings.DbConnect_Prefix & "video_aspect_retio", _
                                "cVideo_aspect_retioCode , cVideo_aspect_retioStr")

            End If
        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine("========▼▼▼▼========")
            System.Diagnostics.Debug.WriteLine("ex-|" & ex.ToString & "|-")
            System.Diagnostics.Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    ''' <summary>
    ''' Flag only; it also fires when Line20 fills in the aspect name.
    ''' </summary>
    Private Sub txtbMetaData_Line19_TextChanged(ByVal sender As Object, _
                                                ByVal e As System.EventArgs) _
                                               Handles txtbMetaData_Line19.TextChanged
        Try
            txtbMetadataSaveChk01.Text = "1"

        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine("========▼▼▼▼========")
            System.Diagnostics.Debug.WriteLine("ex-|" & ex.ToString & "|-")
            System.Diagnostics.Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub


    'テキストボックス変更処理(映像 アスペクト比) video_aspect_retio
    Private Sub txtbMetaData_Line20_KeyDown(ByVal sender As Object, _
                                            ByVal e As System.Windows.Forms.KeyEventArgs) _
                                           Handles txtbMetaData_Line20.KeyDown
        ' Same video_aspect_retio search as Line19, started from the code box.
        Try
            If e.KeyData = (Keys.Control Or Keys.Enter) Then

                '▼▼▼ 検索処理
                '検索処理呼出
                funcSerchColumn(txtbMetaData_Line20,
                                My.Settings.DbConnect_Prefix & "video_aspect_retio", _
                                "cVideo_aspect_retioCode , cVideo_aspect_retioStr")

            End If
        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine("========▼▼▼▼========")
            System.Diagnostics.Debug.WriteLine("ex-|" & ex.ToString & "|-")
            System.Diagnostics.Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    ''' <summary>
    ''' Resolves a one-character aspect-ratio code typed into Line20 into its name in Line19.
    ''' </summary>
    Private Sub txtbMetaData_Line20_TextChanged(ByVal sender As Object, _
                                                ByVal e As System.EventArgs) _
                                               Handles txtbMetaData_Line20.TextChanged
        Try
            txtbMetadataSaveChk01.Text = "1"

            'テキストボックス変更処理(映像 アスペクト比コード)   video_aspect_retio
            Dim str_video_aspect_retioCode As String = txtbMetaData_Line20.Text

            ' The same one-character gate as the other mode codes; any other length skips the
            ' query and leaves Line19 unchanged.
            If funcLenB(str_video_aspect_retioCode) = 1 And str_video_aspect_retioCode.Length = 1 Then 'バイトでも1なら処理続行

                Dim strSql As String = ""
                strSql = ""
                strSql &= "     SELECT                                                  " & vbCrLf
                strSql &= "         cVideo_aspect_retioStr                              " & vbCrLf '映像 アスペクト比
                strSql &= "     FROM                                                    " & vbCrLf
                strSql &= "         " _
                        & My.Settings.DbConnect_Schema & "." _
                        & My.Settings.DbConnect_Prefix & "video_aspect_retio " & vbCrLf
                strSql &= "     WHERE                                                   " & vbCrLf
                strSql &= "         cUse    = '1'                                       " & vbCrLf '使用
                ' The escaped single character is compared with cVideo_aspect_retioCode, and only
                ' active rows qualify.
                strSql &= "     AND cVideo_aspect_retioCode = '" & MySqlHelper.EscapeString(str_video_aspect_retioCode) & "'         " & vbCrLf


                Dim serchData() As Object
                serchData = fncDbMySqlComArray("dsSerch", _
                                                  My.Settings.DbConnect_HostName, _
                                               My.Settings.DbConnect_Port, _
                                               My.Settings.DbConnect_ID, _
                                               My.Settings.DbConnect_PW, _
                                               My.Settings.DbConnect_Schema, _
                                                  strSql)
                ' An empty result array means no active match, so Line19 stays as it was.
                If 0 < serchData.Length Then

                    ' The first row's cVideo_aspect_retioStr is written into Line19, which raises
                    ' that box's TextChanged when the text changes.
                    txtbMetaData_Line19.Text = serchData(0)(0) & ""

                End If

            End If
        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine("========▼▼▼▼========")
            System.Diagnostics.Debug.WriteLine("ex-|" & ex.ToString & "|-")
            System.Diagnostics.Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    'テキストボックス変更処理(音声）
    '(音声フォーマット）
    'Audio_format
    Private Sub txtbMetaData_Line21_KeyDown(ByVal sender As Object, _
                                            ByVal e As System.Windows.Forms.KeyEventArgs) _
                                           Handles txtbMetaData_Line21.KeyDown
        ' Ctrl+Enter in Line21 searches audio_format by code and name through funcSerchColumn.
        Try
            If e.KeyData = (Keys.Control Or Keys.Enter) Then

                '▼▼▼ 検索処理
                '検索処理呼出
                funcSerchColumn(txtbMetaData_Line21,
                                My.Settings.DbConnect_Prefix & "audio_format", _
                                "cAudio_formatCode , cAudio_formatStr")

            End If
        Catch ex As Exception
            ' As in every handler here, a failed search is only reported to the debug listener.
            System.Diagnostics.Debug.WriteLine("========▼▼▼▼========")
            System.Diagnostics.Debug.WriteLine("ex-|" & ex.ToString & "|-")
            System.Diagnostics.Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

End Class
