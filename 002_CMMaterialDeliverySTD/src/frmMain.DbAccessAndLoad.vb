Imports MySql.Data.MySqlClient


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    '-------------------------------------------------------------------------------
    '　機能：数字・記号文字チェック
    '　引数：strgetString    : チェック文字列
    '　戻値：文字数    : 数字・記号文字数
    '-------------------------------------------------------------------------------
    Public Function funcNouseStr(ByVal strgetString As String) As Long

        ' The result starts at 0. If the match throws, the Catch returns that 0. For example,
        ' Regex.IsMatch raises ArgumentNullException for a Nothing input.
        funcNouseStr = 0

        Try
            Dim lngCnt As Long = 0

            '記号
            Dim func_str_sign As String

            '機種依存文字
            ' 　23点×56行の区点コードにまとめられた文字セット「JIS漢字コード」(JIS X0208-1990)に含まれない文字の事
            ' まる付き数字・ローマ数字・省略文字（株）（代）、元号文字、ダイヤル文字
            Dim func_str_alphaNum_limited As String

            ' The set becomes the body of one regex character class. In the pairs Α-Ω, А-Я, а-я
            ' and ─-╂ the hyphen makes a range inside that class, so every code point between the
            ' two ends matches, not only the ends themselves.
            func_str_sign = ""
            func_str_sign += "゛゜´｀¨＾￣＿仝〇―‐＼∥｜…‥〔〕［］｛｝〈〉《》±÷≠≦≧∞∴♂♀′″＄￠￡§〓∈∋⊆⊇⊂⊃∪∩∧∨￢⇒⇔∀∃∇≡≒≪≫√∽∝∵∫∬Å‰♯♭♪†‡¶◯" '記号
            func_str_sign += "Α-Ω" 'ギリシャ文字（大文字）
            func_str_sign += "А-Я" 'キリル文字（大文字）
            func_str_sign += "а-я" 'キリル文字（小文字）
            func_str_sign += "─-╂" '罫線素片

            ' lngCnt rises at most once, so the result is 1 when any character of the input falls
            ' in the class and 0 otherwise, not a count of such characters. For example, "A±B÷C"
            ' gives 1 and "ABC" gives 0.
            If (System.Text.RegularExpressions.Regex.IsMatch(strgetString, "[" & func_str_sign & "]")) Then lngCnt += 1

            funcNouseStr = lngCnt
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try

    End Function


    '-------------------------------------------------------------------------------
    '　機能：Mysqlデータベーステーブル DataGridView アタッチ処理
    '　引数：objgetGrid      : DataGridView 
    '　戻値：データ個数      : エラーは(-1)
    '-------------------------------------------------------------------------------
    Private Function fncDbMySqlLoad(ByVal objgetGrid As Object _
                                 , ByVal objBindingSource As Object _
                                 , Optional ByVal strDatasetName As String = "DatasetName" _
                                 , Optional ByVal strgetHost As String = "localhost" _
                                 , Optional ByVal strgetPort As String = "3306" _
                                 , Optional ByVal strgetID As String = "root" _
                                 , Optional ByVal strgetPW As String = "pass" _
                                 , Optional ByVal strgetSchema As String = "db" _
                                 , Optional ByVal strgetSql As String = "select * form table" _
                                 ) As Long

        ' -1 stays the result whenever anything in the Try throws. Callers can therefore tell a
        ' failure from a successful load of zero rows.
        fncDbMySqlLoad = -1

        Try
            Dim datsetSet As DataSet
            Dim mysqldaMySqlDA As MySqlDataAdapter
            Dim mysqlconMySqlCon As String

            ' The checks compare only the runtime type's short name. A mismatch shows a message
            ' but does not stop the method. The late-bound member calls below then throw into the
            ' Catch if the object lacks those members, and -1 is returned.
            If objgetGrid.GetType.Name <> "DataGridView" Then
                MsgBox("System Error" & vbCrLf & vbCrLf & "オブジェクトに DataGridView が指定されていません" & vbCrLf, MsgBoxStyle.Critical, My.Application.Info.Title & " System Error")
            End If

            If objBindingSource.GetType.Name <> "BindingSource" Then
                MsgBox("System Error" & vbCrLf & vbCrLf & "オブジェクトに BindingSource が指定されていません" & vbCrLf, MsgBoxStyle.Critical, My.Application.Info.Title & " System Error")
            End If

            ' A new DataSet is built on every call, so each load replaces the earlier data instead
            ' of merging with it. The table is filled under the same name that the DataSet
            ' carries.
            datsetSet = New DataSet(strDatasetName)
            datsetSet.DataSetName = strDatasetName
            datsetSet.Namespace = strDatasetName

            'mysql Con 作成
            mysqlconMySqlCon = "server=" & strgetHost & ";" & "port=" & strgetPort & ";" & "database=" & strgetSchema & ";" & "user id=" & strgetID & ";" & "password=" & strgetPW

            'mysql Dataset データ作成
            mysqldaMySqlDA = New MySqlDataAdapter(strgetSql, mysqlconMySqlCon)
            ' Fill opens and closes the connection itself from the connection string, so no
            ' connection object outlives this call.
            mysqldaMySqlDA.Fill(datsetSet, strDatasetName)

            'Grid 設定
            With objgetGrid
                'DataGridView のコントロールをクリア
                If .Rows.Count > 0 Then
                    ' The reset runs only when the grid already shows rows. Clearing the old
                    ' columns before the new binding means the grid's columns afterwards come from
                    ' the new table rather than piling up on the previous ones.
                    .Columns.Clear()
                    .DataSource = Nothing               ' カラムを初期化
                    ' The cell styles are left as they are: Mono's DataGridView does not fall back
                    ' to its default styles when one is set to Nothing, and then fails to paint.
                    .RowHeadersVisible = True           '行ヘッダー セルの表示状態を取得または設定します。
                    .RowTemplate.Height = 21
                    .ColumnHeadersVisible = True        '列ヘッダーの表示状態を取得または設定します。
                    .ColumnHeadersHeight = 23
                    .TopLeftHeaderCell = Nothing
                    .AdvancedCellBorderStyle.All = DataGridViewAdvancedCellBorderStyle.Single
                    .GridColor = SystemColors.ControlDark
                    .Refresh()
                End If
            End With

            'DataGridView オブジェクトの DataSource プロパティ設定
            objBindingSource.DataSource = datsetSet.Tables(0)
            ' The grid is bound through the BindingSource, not straight to the DataTable. Edits
            ' made in the grid therefore raise the BindingSource's ListChanged and PositionChanged
            ' events, which the row-saving handlers listen to.
            objgetGrid.DataSource = objBindingSource

            ' Columns are sized to their current content once, after the data is bound.
            objgetGrid.AutoResizeColumns()
            objgetGrid.Refresh()


            '【デバック用】
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("datsetSet.Tables(0)-|" & datsetSet.Tables(0).ToString & "|-")
            Debug.WriteLine("datsetSet.Tables(0).TableName-|" & datsetSet.Tables(0).TableName & "|-")

            Debug.WriteLine("mysqldaMySqlDA-|" & mysqldaMySqlDA.ToString & "|-")
            Debug.WriteLine("objgetGrid.DataSource-|" & objgetGrid.DataSource.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")

            ' The count is the grid's RowCount. When the grid allows adding rows, this includes
            ' its blank new-row placeholder, so it can be one more than the table's row count.
            fncDbMySqlLoad = objgetGrid.RowCount
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try

    End Function


    '-------------------------------------------------------------------------------
    '　機能：Mysqlデータベーステーブル　コマンド処理
    '　引数：strgetSql      : SQL文
    '　戻値：データ個数      : 結果表のない文は(-1)、エラーは呼出し元へ送出
    '-------------------------------------------------------------------------------
    Private Function fncDbMySqlCommand(Optional ByVal strDatasetName As String = "DatasetName" _
                                 , Optional ByVal strgetHost As String = "localhost" _
                                 , Optional ByVal strgetPort As String = "3306" _
                                 , Optional ByVal strgetID As String = "root" _
                                 , Optional ByVal strgetPW As String = "pass" _
                                 , Optional ByVal strgetSchema As String = "db" _
                                 , Optional ByVal strgetSql As String = "select * form table" _
                                 ) As Long

        ' -1 is kept when the statement returns no result set. An UPDATE or INSERT run through
        ' Fill adds no table, so for those statements the number of affected rows is never
        ' reported.
        fncDbMySqlCommand = -1

        Try
            Dim datsetSet As DataSet
            Dim mysqldaMySqlDA As MySqlDataAdapter
            Dim mysqlconMySqlCon As String

            datsetSet = New DataSet(strDatasetName)
            datsetSet.DataSetName = strDatasetName
            datsetSet.Namespace = strDatasetName

            'mysql Con 作成
            mysqlconMySqlCon = "server=" & strgetHost & ";" & "port=" & strgetPort & ";" & "database=" & strgetSchema & ";" & "user id=" & strgetID & ";" & "password=" & strgetPW

            'mysql Dataset データ作成
            mysqldaMySqlDA = New MySqlDataAdapter(strgetSql, mysqlconMySqlCon)
            ' Fill executes whatever statement it is given, including the UPDATE and INSERT texts
            ' built by the grid handlers. For a SELECT, the row count of the first table becomes
            ' the result.
            mysqldaMySqlDA.Fill(datsetSet, strDatasetName)

            If (datsetSet.Tables.Count > 0) Then fncDbMySqlCommand = datsetSet.Tables(0).Rows.Count

        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
            ' The exception is rethrown after logging. This lets bindsCode_ListChanged and
            ' btnCode_RowDel_Click reach their own Catch and show the save or delete failure
            ' message.
            Throw
        End Try

    End Function

    '-------------------------------------------------------------------------------
    '　機能：Mysqlデータベーステーブルアレイ取得
    '　引数：strgetSql      : SQL文
    '  戻り値：データ配列
    '-------------------------------------------------------------------------------
    Private Function fncDbMySqlComArray(Optional ByVal strDatasetName As String = "DatasetName" _
                                 , Optional ByVal strgetHost As String = "localhost" _
                                 , Optional ByVal strgetPort As String = "3306" _
                                 , Optional ByVal strgetID As String = "root" _
                                 , Optional ByVal strgetPW As String = "pass" _
                                 , Optional ByVal strgetSchema As String = "db" _
                                 , Optional ByVal strgetSql As String = "select * form table" _
                                 ) As Array

        ' arrBox is only sized after a successful Fill. If the query fails before the ReDim, the
        ' function returns Nothing.
        Dim arrBox() As Object

        Try
            Dim rowSheet As DataRow
            Dim datsetSet As DataSet
            Dim mysqldaMySqlDA As MySqlDataAdapter
            Dim mysqlconMySqlCon As String

            Dim lngRow As Long
            Dim lngCol As Long

            datsetSet = New DataSet(strDatasetName)
            datsetSet.DataSetName = strDatasetName
            datsetSet.Namespace = strDatasetName

            'mysql Con 作成
            mysqlconMySqlCon = "server=" & strgetHost & ";" & "port=" & strgetPort & ";" & "database=" & strgetSchema & ";" & "user id=" & strgetID & ";" & "password=" & strgetPW

            'mysql Dataset データ作成
            mysqldaMySqlDA = New MySqlDataAdapter(strgetSql, mysqlconMySqlCon)
            mysqldaMySqlDA.Fill(datsetSet, strDatasetName)

            ' There is one slot per row. A query with zero rows gives an empty array with upper
            ' bound -1, not Nothing.
            ReDim arrBox(datsetSet.Tables(0).Rows.Count - 1)

            For lngRow = 0 To datsetSet.Tables(0).Rows.Count - 1
                rowSheet = datsetSet.Tables(0).Rows(lngRow)

                ' Each element is that row's ItemArray, an Object array of its column values. The
                ' result is therefore jagged: the first index picks the row and the second the
                ' column.
                arrBox(lngRow) = rowSheet.ItemArray

                ' This loop reads nothing. It only lets pending window messages run once per
                ' column, so the form keeps responding while a large result is copied.
                For lngCol = 0 To rowSheet.ItemArray.Count - 1
                    Application.DoEvents()
                Next lngCol

                Application.DoEvents()
            Next lngRow

            fncDbMySqlComArray = arrBox

        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try

        ' This line is reached both after success and after a logged error. On a failure after the
        ' ReDim, the caller gets the array with the rows copied so far, and the later slots are
        ' Nothing.
        fncDbMySqlComArray = arrBox

    End Function


    '-------------------------------------------------------------------------------
    '　機能：半角英数文字チェック（I / O 文字チェック）
    '　引数：strGet    : チェック文字列
    '　戻値：True      : "I"/"O"なし
    '         False    : "I"/"O"あり
    '-------------------------------------------------------------------------------
    Function funcInStr_NotIorO(ByVal strGet As String) As Boolean

        ' There is no rethrow and no assignment in the Catch. If anything threw before the return
        ' value was set, the function would return its default value, False.
        Try
            Dim blnGet As Boolean

            ' InStr returns 0 for a Nothing or empty string, so both give True. For example,
            ' "AB12" returns True and "AB1O" returns False.
            blnGet = True

            '半角英数文字チェック（I / O 文字チェック）
            If (InStr(strGet, "I") > 0 Or InStr(strGet, "O") > 0) Then blnGet = False
            ' The result is True only when neither letter was found by either InStr call.
            funcInStr_NotIorO = blnGet
        Catch ex As Exception
        Finally

        End Try

    End Function


    Private Sub frmMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated


    End Sub

    ''' <summary>
    ''' システム試用チェック
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subShareCheck()

        ' A 30-day trial is counted from a start moment kept in the registry. The result is
        ' written to publngShareDateCnt and pubblnSharePayment, which are first set to defaults in
        ' frmMain_Load.
        Try

            '試用期限
            Dim startDate As Date
            Dim sDate As String

            'レジストリのデータ取得
            'REGフォルダ作成していない時にエラーになるながたtry

            '無ければ新規登録
            If My.Computer.Registry.GetValue(pubstrRegKeyName, pubstrRegValueName_StartDate, Nothing) Is Nothing Then

                '今日を初日で登録
                My.Computer.Registry.SetValue(pubstrRegKeyName, pubstrRegValueName_StartDate, Format(Now, "yyyy-MM-dd HH:mm:ss"))

            End If
            My.Application.DoEvents()
            '試用開始日
            sDate = My.Computer.Registry.GetValue(pubstrRegKeyName, pubstrRegValueName_StartDate, Nothing)
            '残日数
            publngShareDateCnt = 0
            ' IsDate accepts the "yyyy-MM-dd HH:mm:ss" text written above. Any other registry
            ' content goes to the Else branch, which writes a fresh start but leaves the count at
            ' 0. On this run an unpaid user therefore sees "あと 0 日".
            If (IsDate(sDate) = True) Then
                ' startDate minus Now is negative once the start has passed, and TimeSpan.Days
                ' truncates toward zero. For example, a start 10.5 days ago gives -10 plus 30, so
                ' 20 days remain. A start 45 days ago gives -15.
                startDate = sDate
                '30日間
                publngShareDateCnt = CType((startDate.Subtract(Now).Days + 30), Long)
            Else
                '問題が起きた場合もリセット
                Call My.Computer.Registry.SetValue(pubstrRegKeyName, pubstrRegValueName_StartDate, Format(Now, "yyyy-MM-dd HH:mm:ss"))
            End If

            My.Application.DoEvents()

            '課金者チェック
            pubblnSharePayment = False
            ' A missing UserId value makes GetValue return Nothing, and ToString on Nothing
            ' throws. This inner Catch keeps pubblnSharePayment False and lets the outer check
            ' carry on to the display steps.
            Try
                If (My.Computer.Registry.GetValue(pubstrRegKeyName, pubstrRegValueName_UserId, Nothing).ToString.Length > 0) Then pubblnSharePayment = True
            Catch ex As Exception
                Debug.WriteLine("========▼▼▼▼========")
                Debug.WriteLine("ex-|" & ex.ToString & "|-")
                Debug.WriteLine("========▲▲▲▲========")
            End Try
            My.Application.DoEvents()
            '試用期間が過ぎた場合
            If publngShareDateCnt < 0 And pubblnSharePayment = False Then
                '★表示メッセージ
                txtMainInfo.Visible = True
                ' The message is appended, not replaced, so it follows whatever txtMainInfo
                ' already holds. This branch needs a negative count and no UserId. With -15 the
                ' same user also loses the order-management button below.
                txtMainInfo.Text = txtMainInfo.Text & "試用期限が過ぎました"

                '背景色の変更は有料登録時は無効にする
                tabpgMetaData.BackColor = Color.Magenta
                ' The warning colours are applied only in this expired, unpaid branch. Nothing in
                ' this method sets them back, so they stay for the life of the form.
                grddatMetaData.BackgroundColor = Color.BlueViolet
                grddatMetaData.GridColor = Color.Cyan
                grddatMetaData.DefaultCellStyle.BackColor = Color.Magenta

                '設定画面背景色
                txtbMetaData_Line01.BackColor = Color.Yellow
                txtbMetaData_Line02.BackColor = Color.Gold
                txtbMetaData_Line03.BackColor = Color.Yellow
                txtbMetaData_Line04.BackColor = Color.DimGray
                txtbMetaData_Line05.BackColor = Color.Magenta
                txtbMetaData_Line07.BackColor = Color.Magenta
                txtbMetaData_Line06.BackColor = Color.Gold
                txtbMetaData_Line09.BackColor = Color.Magenta
                txtbMetaData_Line08.BackColor = Color.Magenta
                txtbMetaData_Line11.BackColor = Color.Magenta
                txtbMetaData_Line10.BackColor = Color.Magenta
                txtbMetaData_Line12.BackColor = Color.Yellow
                txtbMetaData_Line14.BackColor = Color.Gold
                txtbMetaData_Line13.BackColor = Color.Yellow
                txtbMetaData_Line16.BackColor = Color.Gold
                txtbMetaData_Line15.BackColor = Color.Yellow
                txtbMetaData_Line18.BackColor = Color.Gold
                txtbMetaData_Line17.BackColor = Color.Yellow
                txtbMetaData_Line20.BackColor = Color.Gold
                txtbMetaData_Line19.BackColor = Color.Yellow
                txtbMetaData_Line22.BackColor = Color.Gold
                txtbMetaData_Line21.BackColor = Color.Yellow
                txtbMetaData_Line23.BackColor = Color.Gold
                txtbMetaData_Line25.BackColor = Color.Yellow
                txtbMetaData_Line24.BackColor = Color.Gold
                txtbMetaData_Line26.BackColor = Color.Yellow
                txtbMetaData_Line27.BackColor = Color.Gold
                txtbMetaData_Line28.BackColor = Color.DimGray
                txtbMetaData_Line29.BackColor = Color.DimGray
                txtbMetaData_Line30.BackColor = Color.DimGray
                txtbMetaData_Line31.BackColor = Color.DimGray
                txtbMetaData_Line32.BackColor = Color.Magenta


                '操作用タブ背景色
                tabpgCode.BackColor = Color.BlueViolet
                grddatCode.BackgroundColor = Color.BlueViolet
                grddatCode.GridColor = Color.Cyan
                grddatCode.DefaultCellStyle.BackColor = Color.BlueViolet

            ElseIf publngShareDateCnt <= 28 And pubblnSharePayment = False Then
                '★表示メッセージ
                txtMainInfo.Visible = True
                ' This branch is reached for counts 0 to 28 while unpaid. Counts of 29 and 30, in
                ' the first two days, show nothing. CType writes the Long as plain digits, for
                ' example "あと 5 日".
                txtMainInfo.Text = txtMainInfo.Text & "試用期限はあと " & CType(publngShareDateCnt, String) & " 日です"
            End If

            '試用期間が過ぎた場合
            If publngShareDateCnt < (-10) And pubblnSharePayment = False Then
                'ボタン表示を消す
                btnOrderManagement.Visible = False
            End If
        Catch ex As Exception
            ' Any failure here, such as a registry write that throws, leaves the two public values
            ' as they were set before the failing step.
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try

    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Dim strUserID As String
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("Settings.DbConnect_HostName-|" & My.Settings.DbConnect_HostName & "|-")
            Debug.WriteLine("Settings.DbConnect_Schema-|" & My.Settings.DbConnect_Schema & "|-")
            Debug.WriteLine("Settings.DbConnect_Port-|" & My.Settings.DbConnect_Port & "|-")
            Debug.WriteLine("Settings.DbConnect_ID-|" & My.Settings.DbConnect_ID & "|-")
            ' Only whether a password is set is logged, never its text.
            Debug.WriteLine("Settings.DbConnect_PW-|" & If(String.IsNullOrEmpty(My.Settings.DbConnect_PW), "", "********") & "|-")
            Debug.WriteLine("Settings.DbConnect_Prefix-|" & My.Settings.DbConnect_Prefix & "|-")
            Debug.WriteLine("========▲▲▲▲========")

            ' These defaults are what the form keeps when subShareCheck is skipped under the
            ' debugger. Unpaid with 30 days triggers neither the expiry branch nor the warning
            ' branch.
            pubblnSharePayment = False
            publngShareDateCnt = 30

            ' The trial check and its registry writes run only outside the debugger.
            If (Debugger.IsAttached = False) Then
                Call subShareCheck()
            End If

            picbMainIcon.Image = Icon.ToBitmap

            'アプリケーションのいたのディレクトリのヘルプファイルを指定
            If System.Diagnostics.Debugger.IsAttached = True Then
                ' btnHelpCall_Click passes this HelpNamespace to Help.ShowHelp, so this choice
                ' decides which help file the Help button opens.
                hlpHelpProvider.HelpNamespace = "D:\Data\0_Program\CM Material Delivery\0_Help\0_Soc_Html\CM_Material_Delivery.chm"
            Else
                hlpHelpProvider.HelpNamespace = System.AppDomain.CurrentDomain.BaseDirectory & "\CM_Material_Delivery.chm"
            End If

            Me.Text = My.Application.Info.Title & " - " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision

            txtbMain01.Text = My.Application.Info.Title
            txtbMain02.Text = "Version " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision
            txtbMain03.Text = My.Application.Info.Copyright & "  " & My.Application.Info.CompanyName

            'レジストリから会員IDを取得
            strUserID = ""
            Try
                ' GetValue returns an Object. A missing value yields Nothing, which IsNullOrEmpty
                ' below treats the same as an empty string. If the call throws, strUserID keeps
                ' "".
                strUserID = My.Computer.Registry.GetValue(pubstrRegKeyName, pubstrRegValueName_UserId, Nothing)
            Catch ex As Exception
                Debug.WriteLine("========▼▼▼▼========")
                Debug.WriteLine("ex-|" & ex.ToString & "|-")
                Debug.WriteLine("========▲▲▲▲========")
            End Try
            'メイン情報表示
            txtbMain04.Text = ""
            ' txtbMain04 stays empty unless a non-empty user ID was read.
            If (Not String.IsNullOrEmpty(strUserID)) Then txtbMain04.Text = "登録ユーザー: " & strUserID

            'SettingsDGVGridLocationList から設定データ取得
            subSetReloadSetting()
            ' These run last, so a throw anywhere above skips them. The outer Catch only logs, and
            ' the form still opens.
            funcSettingGet("")

        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        Finally

        End Try

    End Sub

End Class
