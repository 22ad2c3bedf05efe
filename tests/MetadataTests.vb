''' <summary>
''' One schema made by program 1's own setup for all of program 2's database tests; program 2's
''' settings point at it.
''' </summary>
Public Class SchemaFixture
    Implements IDisposable

    ''' <summary>
    ''' A fresh name for each fixture, made from the t_std prefix and eight hex digits of a GUID.
    ''' </summary>
    Public ReadOnly Schema As String = NewSchemaName("t_std")

    Public Sub New()
        ' Setup returns empty text on success; if this fails, the fixture is not built and every
        ' test of the collection fails.
        Assert.Equal("", SetupSchema(Schema))
        ' Program 2 takes its schema from its settings, so every form the tests open uses this
        ' schema.
        Settings()("DbConnect_Schema") = Schema
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Runs once, after the last test of the collection.
        DropSchema(Schema)
    End Sub

End Class

''' <summary>
''' Ties the collection name schema to the fixture: xUnit builds one SchemaFixture for all classes
''' marked Collection("schema") and passes it to their constructors.
''' </summary>
<CollectionDefinition("schema")>
Public Class SchemaCollection
    Implements ICollectionFixture(Of SchemaFixture)
End Class

''' <summary>Program 2's metadata jobs against the schema program 1 made.</summary>
<Collection("schema")>
Public Class MetadataTests

    Private ReadOnly db As SchemaFixture

    Public Sub New(fixture As SchemaFixture)
        db = fixture
        ' xUnit makes a new instance for each test, so each test starts with no metadata records;
        ' the code lists stay as setup left them.
        Query("DELETE FROM cm_cmmetadata_main", db.Schema)
    End Sub

    ''' <summary>A valid record, without the optional company codes whose save asks about ccc4.</summary>
    Public Shared Sub FillRecord(form As Object, advertiser As String, material As String)
        ' Thirty-two values in box order, Line01 to Line32: empty strings for the optional boxes,
        ' codes paired with their names (01 with 完パケ, 1 with ステレオ), two 14-digit timestamps and a
        ' three-digit version.
        Dim values() As String = {advertiser, material, "CM NAME", "", "", "SPONSOR", "", "", "", "", "",
                                  "15", "完パケ", "01", "DF", "1", "HD", "1", "16:9", "1", "ステレオ", "1",
                                  "01000000", "なし", "0", "20260101120000", "20260102120000", "", "", "", "", "100"}
        ' Box names take the index plus one as two digits, so i = 0 fills txtbMetaData_Line01 and
        ' i = 31 fills Line32.
        For i = 0 To 31
            Field(Of TextBox)(form, "txtbMetaData_Line" & (i + 1).ToString("00")).Text = values(i)
        Next
    End Sub

    Private Shared Function Grid(form As Object) As DataGridView
        Return Field(Of DataGridView)(form, "grddatMetaData")
    End Function

    <Fact>
    Public Sub S6_SaveInsertsAValidRecordAndShowsItInTheGrid()
        Using form As New CM_Material_Delivery_STD.frmMain()
            form.Show()
            FillRecord(form, "AB12", "CD3456")
            ' The DB保存 handler validates the boxes and inserts the record, and after it the grid
            ' already holds the new row.
            CallPrivate(form, "btnMetaData_SaveDBXML_Click", form, EventArgs.Empty)
            Dim rows = Query("SELECT cCm_code_advertiser_id, cCm_name, cMedia_typeStr, cUse FROM cm_cmmetadata_main", db.Schema)
            Assert.Equal(1, rows.Rows.Count)
            Assert.Equal("AB12", rows.Rows(0)(0))
            Assert.Equal("完パケ", rows.Rows(0)(2))
            Assert.Equal(1, Grid(form).Rows.Count)
            ' Column 2 of the grid holds the material code and column 1 the advertiser code.
            Assert.Equal("CD3456", Grid(form)(2, 0).Value)
        End Using
    End Sub

    Private Shared Function Binding(form As Object) As BindingSource
        Return Field(Of BindingSource)(form, "bindsMetadata")
    End Function

    Private Shared Sub Save(form As Object)
        CallPrivate(form, "btnMetaData_SaveDBXML_Click", form, EventArgs.Empty)
    End Sub

    ''' <summary>Shows the form and saves AB12/CD3456 and 1234/567890 ("SECOND") through DB保存.</summary>
    Private Shared Sub ShowWithTwoRecords(form As Object)
        form.Show()
        FillRecord(form, "AB12", "CD3456")
        Save(form)
        FillRecord(form, "1234", "567890")
        Field(Of TextBox)(form, "txtbMetaData_Line03").Text = "SECOND"
        Save(form)
    End Sub

    <Fact>
    Public Sub S6_SaveOfADuplicate_YesOverwrites_NoNarrowsTheGridToIt()
        Using form As New CM_Material_Delivery_STD.frmMain()
            ShowWithTwoRecords(form)
            FillRecord(form, "AB12", "CD3456")
            Field(Of TextBox)(form, "txtbMetaData_Line03").Text = "NEW NAME"

            ' Armed first because the duplicate question is modal; No leaves the stored name CM
            ' NAME and narrows the binding to the one matching record.
            OnNextDialog(Sub(d) ClickButton(d, "No"))
            Save(form)
            Assert.Equal(1, Binding(form).Count)
            Assert.Equal("AB12", Grid(form)(1, 0).Value)
            Assert.Equal("CM NAME", Query("SELECT cCm_name FROM cm_cmmetadata_main WHERE cCm_code_advertiser_id = 'AB12'", db.Schema).Rows(0)(0))

            ' Yes updates the existing row in place, so there is still one AB12 row, now with the
            ' new name.
            OnNextDialog(Sub(d) ClickButton(d, "Yes"))
            Save(form)
            Dim rows = Query("SELECT cCm_name FROM cm_cmmetadata_main WHERE cCm_code_advertiser_id = 'AB12'", db.Schema)
            Assert.Equal(1, rows.Rows.Count)
            Assert.Equal("NEW NAME", rows.Rows(0)(0))
        End Using
    End Sub

    <Fact>
    Public Sub S6_ASaveThatFailsIsReportedAndStaysUnsaved()
        Using form As New CM_Material_Delivery_STD.frmMain()
            form.Show()
            FillRecord(form, "AB12", "CD3456")
            ' The server can no longer be reached.
            Settings()("DbConnect_Port") = "1"
            Try
                ' Records the error box's caption and clicks OK on it, so Save can return.
                Dim seen = OkOnNextMessage()
                Save(form)
                Assert.Equal({"CM Material Delivery Error"}, seen)
                ' A 1 in txtbMetadataSaveChk01 marks the record as not stored; a row loaded from
                ' the grid sets it to 0.
                Assert.Equal("1", Field(Of TextBox)(form, "txtbMetadataSaveChk01").Text)
            Finally
                Settings()("DbConnect_Port") = "3306"
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Fills a valid record, then applies pairs of box number and text; for example (1, "", 14,
    ''' "1") empties Line01 and sets Line14 to 1. It then runs the form's own conversion to an array
    ''' and its XML builder, which returns either the XML or an Error text.
    ''' </summary>
    Private Shared Function Validate(ParamArray changes() As Object) As String
        Using form As New CM_Material_Delivery_STD.frmMain()
            FillRecord(form, "AB12", "CD3456")
            For i = 0 To changes.Length - 1 Step 2
                Field(Of TextBox)(form, "txtbMetaData_Line" & CInt(changes(i)).ToString("00")).Text = CStr(changes(i + 1))
            Next
            Dim values = CallPrivate(form, "funcTxtbMetadataToArray")
            Return CStr(CallPrivate(form, "funcXMLStrMake", values))
        End Using
    End Function

    <Fact>
    Public Sub XmlStrMake_AValidRecordGivesTheXml()
        Dim xml = Validate()
        Assert.StartsWith("<?xml version=""1.0"" encoding=""Shift_JIS""?>", xml)
        Assert.Contains("<cm_code_advertiser_id>AB12</cm_code_advertiser_id>", xml)
        Assert.Contains("<media_type code=""01"">完パケ</media_type>", xml)
        ' The empty four-character sponsor code is written as four spaces, and the record gives no
        ' memo element.
        Assert.Contains("<CM_sponsor_name code=""    "">SPONSOR</CM_sponsor_name>", xml)
        Assert.DoesNotContain("<memo>", xml)
    End Sub

    <Theory>
    <InlineData(1, "ＡＢ", "広告事業者コードは 4 Byte 必須です")>
    <InlineData(2, "CD345", "素材コードは 6 Byte 必須です")>
    <InlineData(3, "", "ＣＭ素材名は 60 Byte 以下で必須です")>
    <InlineData(6, "あいうえおかきくけこさしすせそたちつてとな", "素材広告主名は 40 Byte 以下で必須です")>
    <InlineData(1, "AB1O", "広告事業者コードの文字列に I(アイ)、O(オー)は使えません")>
    <InlineData(2, "CD345I", "素材コードの文字列に I(アイ)、O(オー)は使えません")>
    <InlineData(1, "ab12", "広告事業者コードは 英数大文字半角 のみ使用できます")>
    <InlineData(7, "ab-1", "素材広告主名コードは 英数半角 のみ使用できます")>
    <InlineData(12, "1a", "素材秒数は 数字半角 のみ使用できます")>
    <InlineData(26, "20262301120000", "登録日時は YYYYMMDDHHMMSS(４桁年 ２桁月 ２桁日 ２桁時 ２桁分 ２桁秒) 形式です")>
    <InlineData(27, "2026010212000", "更新日時は 14 Byte 必須です")>
    <InlineData(3, "CM ♪ NAME", "禁止文字が使用されています")>
    <InlineData(32, "10", "メタデータバージョンは 3 Byte 必須です")>
    Public Sub XmlStrMake_EachRuleReportsItsMessage(line As Integer, value As String, message As String)
        ' Each case breaks one box. The result begins with Error and a line break, and the rule's
        ' message follows on a line of its own.
        Dim result = Validate(line, value)
        Assert.StartsWith("Error" & vbCrLf, result)
        Assert.Contains(message & vbCrLf, result)
    End Sub

    <Fact>
    Public Sub XmlStrMake_ListsAllMessagesAtOnce()
        ' Three broken boxes give the header and exactly three messages, in box order: Line01,
        ' then Line14 (one character where two are needed), then Line25 (empty).
        Dim result = Validate(1, "", 14, "1", 25, "")
        Assert.Equal("Error" & vbCrLf &
                     "広告事業者コードは 4 Byte 必須です" & vbCrLf &
                     "素材種類区分コードは 2 Byte 必須です" & vbCrLf &
                     "字幕有無コードは 1 Byte 必須です" & vbCrLf, result)
    End Sub

    <Fact>
    Public Sub S5_FilterNarrowsTheGridAndClearRestoresIt()
        Using form As New CM_Material_Delivery_STD.frmMain()
            ShowWithTwoRecords(form)
            Dim picker = Field(Of ComboBox)(form, "cmbbxMetaDataSerchFieldMain")
            ' The text 56 keeps only 567890, even though CD3456 also contains 56.
            picker.SelectedIndex = picker.Items.IndexOf("素材コード")
            Field(Of TextBox)(form, "textbMetaDataSerchStr").Text = "56"
            CallPrivate(form, "btnMetaDataSerchDo_Click", form, EventArgs.Empty)
            Assert.Equal(1, Binding(form).Count)
            Assert.Equal("567890", Grid(form)(2, 0).Value)
            ' Clearing the filter brings both records back into the binding.
            CallPrivate(form, "btnMetaDataSerchUndo_Click", form, EventArgs.Empty)
            Assert.Equal(2, Binding(form).Count)
        End Using
    End Sub

    <Fact>
    Public Sub S7_DoubleClickedRowFillsTheBoxes()
        Using form As New CM_Material_Delivery_STD.frmMain()
            ShowWithTwoRecords(form)
            ' Any cell selects its row; column 3 of row 0 selects the first record saved.
            Grid(form).CurrentCell = Grid(form)(3, 0)
            CallPrivate(form, "grddatMetaData_DoubleClick", form, EventArgs.Empty)
            Assert.Equal("AB12", Field(Of TextBox)(form, "txtbMetaData_Line01").Text)
            Assert.Equal("CM NAME", Field(Of TextBox)(form, "txtbMetaData_Line03").Text)
            Assert.Equal("20260101120000", Field(Of TextBox)(form, "txtbMetaData_Line26").Text)

            ' A NULL cell loads as an empty box, and the whole row is loaded.
            Query("UPDATE cm_cmmetadata_main SET cCm_original_name = NULL WHERE cCm_code_advertiser_id = '1234'", db.Schema)
            ' Rereads the table, so the grid sees the NULL that was written directly to the
            ' database.
            CallPrivate(form, "subSetReloadSetting")
            Grid(form).CurrentCell = Grid(form)(3, 1)
            CallPrivate(form, "grddatMetaData_DoubleClick", form, EventArgs.Empty)
            Assert.Equal("1234", Field(Of TextBox)(form, "txtbMetaData_Line01").Text)
            Assert.Equal("", Field(Of TextBox)(form, "txtbMetaData_Line04").Text)
            Assert.Equal("0", Field(Of TextBox)(form, "txtbMetadataSaveChk01").Text)
        End Using
    End Sub

    <Fact>
    Public Sub S8_DeleteRowMarksItUnused()
        Using form As New CM_Material_Delivery_STD.frmMain()
            ShowWithTwoRecords(form)
            Grid(form).CurrentCell = Grid(form)(3, 1)
            ' Yes confirms the delete: the record stays in the table with cUse false and leaves
            ' the grid, which shows active records only.
            OnNextDialog(Sub(d) ClickButton(d, "Yes"))
            CallPrivate(form, "btnMetaDataSerchDelRow_Click", form, EventArgs.Empty)
            Assert.Equal(False, Query("SELECT cUse FROM cm_cmmetadata_main WHERE cCm_code_advertiser_id = '1234'", db.Schema).Rows(0)(0))
            Assert.Equal(1, Grid(form).Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub S12_TypedCodesFillTheirNames()
        ' Inserted directly, so that typing S001 into Line07 has a company name to find.
        Query("INSERT INTO cm_ccc4 (cCcc4, cCorporation, cUse) VALUES ('S001', 'SPONSOR CO', 1)", db.Schema)
        Using form As New CM_Material_Delivery_STD.frmMain()
            ' Setting Text alone fills the name boxes, so each lookup runs on a change of the
            ' box's text rather than on a key or a button.
            Field(Of TextBox)(form, "txtbMetaData_Line07").Text = "S001"
            Field(Of TextBox)(form, "txtbMetaData_Line14").Text = "02"
            Field(Of TextBox)(form, "txtbMetaData_Line22").Text = "2"
            Assert.Equal("SPONSOR CO", Field(Of TextBox)(form, "txtbMetaData_Line06").Text)
            Assert.Equal("ファイル素材", Field(Of TextBox)(form, "txtbMetaData_Line13").Text)
            Assert.Equal("モノラル", Field(Of TextBox)(form, "txtbMetaData_Line21").Text)
        End Using
    End Sub

    <Fact>
    Public Sub S13_SearchBoxListsTheMasterAndHandsTheCellBack()
        Using form As New CM_Material_Delivery_STD.frmMain()
            form.Show()
            Dim listed As Integer
            ' The search box lists the three rows of the audio list; selecting cell 1 of row 1 and
            ' double-clicking hands 2 back, which fills both the code box and its name box.
            OnNextDialog(Sub(d)
                             Dim grid = Field(Of DataGridView)(d, "grddatSerchBox")
                             listed = grid.Rows.Count
                             grid.CurrentCell = grid(1, 1)
                             CallPrivate(d, "grddatSerchBox_DoubleClick", grid, EventArgs.Empty)
                         End Sub)
            Dim e As New KeyEventArgs(Keys.Control Or Keys.Enter)
            CallPrivate(form, "txtbMetaData_Line22_KeyDown", form, e)
            Assert.Equal(3, listed)
            Assert.Equal("2", Field(Of TextBox)(form, "txtbMetaData_Line22").Text)
            Assert.Equal("モノラル", Field(Of TextBox)(form, "txtbMetaData_Line21").Text)
        End Using
    End Sub

    <Fact>
    Public Sub S9_XmlExportWritesTheRecordAsShiftJis()
        ' A temporary file name of its own, deleted in Finally once it has been read.
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xml")
        Using form As New CM_Material_Delivery_STD.frmMain()
            FillRecord(form, "AB12", "CD3456")
            ' Remarks holding &, < and >, to check that the export writes them as entities.
            Field(Of TextBox)(form, "txtbMetaData_Line28").Text = "A&B <C>"
            ' Armed before the click: SaveAs types the path into the save dialog, saves, and then
            ' answers the confirmation with OK.
            SaveAs(file)
            CallPrivate(form, "btnMetaData_ExportXML_Click", form, EventArgs.Empty)
        End Using
        Try
            ' Read back in code page 932, the encoding the XML declaration names as Shift_JIS.
            Dim xml = IO.File.ReadAllText(file, Text.Encoding.GetEncoding(932))
            Assert.StartsWith("<?xml version=""1.0"" encoding=""Shift_JIS""?>", xml)
            Assert.Contains("<media_type code=""01"">完パケ</media_type>", xml)
            Assert.Contains("<remarks_column>A&amp;B &lt;C&gt;</remarks_column>", xml)
        Finally
            IO.File.Delete(file)
        End Try

        ' A file that cannot be written is reported.
        Dim seen As List(Of String) = Nothing
        Using form As New CM_Material_Delivery_STD.frmMain()
            FillRecord(form, "AB12", "CD3456")
            ' No new file can be made under /proc, so the export fails. The error box is armed
            ' from inside the confirmation's handler and passes that box as after, so it cannot
            ' catch the confirmation again.
            SaveAs("/proc/cm.xml", Sub(m) seen = OkOnNextMessage(m))
            CallPrivate(form, "btnMetaData_ExportXML_Click", form, EventArgs.Empty)
        End Using
        ' seen is only set once the confirmation appears, so the equality also fails when no box
        ' came up.
        Assert.Equal({"CM Material Delivery Error"}, seen)
    End Sub

    <Fact>
    Public Sub ReserveEncodeAndDecode_RoundTrip()
        Using form As New CM_Material_Delivery_STD.frmMain()
            ' Covers the five reserved characters and an already escaped &lt;, whose & becomes
            ' &amp; and gives &amp;lt;; decoding returns the original input.
            Dim text = "a&b<c>'d""e &lt;"
            Dim encoded = form.funcReserveEncode(text)
            Assert.Equal("a&amp;b&lt;c&gt;&apos;d&quot;e &amp;lt;", encoded)
            Assert.Equal(text, form.funcReserveDecode(encoded))
        End Using
    End Sub

    <Fact>
    Public Sub S10_CsvExportWritesTheTableToTheChosenFile()
        ' A folder of the user's own, which the database server may not write to.
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        Dim file = IO.Path.Combine(dir, "out.csv")
        Try
            Using form As New CM_Material_Delivery_STD.frmMain()
                form.Show()
                FillRecord(form, "AB12", "CD3456")
                ' Saved first, so the table has one record to export.
                Save(form)
                SaveAs(file)
                CallPrivate(form, "btnMetaDataDbToCsv_Click", form, EventArgs.Empty)
            End Using
            ' Single requires exactly one line: one record gives one line with no header, its
            ' values quoted and separated by commas.
            Dim line = IO.File.ReadAllLines(file).Single()
            Assert.Contains(",""AB12"",""CD3456"",""CM NAME"",", line)
        Finally
            ' Removes the folder together with the exported file.
            IO.Directory.Delete(dir, True)
        End Try
    End Sub

End Class
