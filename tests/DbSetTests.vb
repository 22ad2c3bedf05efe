Imports System.IO

''' <summary>Program 1, the setup tool: D1 and D2 against MariaDB, and the CSV reader's rules.</summary>
Public Class DbSetTests

    <Fact>
    Public Sub D2_DbSetup_CreatesTablesAndImportsCodeLists()
        ' A fresh, uniquely named schema, so setup runs against a schema that does not exist yet;
        ' Finally drops it even when an assertion fails.
        Dim schema = NewSchemaName("t_dbset")
        Try
            ' Setup returns its error text, so an empty string means it succeeded.
            Assert.Equal("", SetupSchema(schema))
            Dim tables = Query("SHOW TABLES", schema).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))).ToList()
            ' Nine tables: the code lists come filled in and cm_ccc4 stays empty, as the checks
            ' below show.
            Assert.Equal(9, tables.Count)
            Assert.Contains("cm_cmmetadata_main", tables)
            Assert.Contains("cm_ccc4", tables)
            Dim audio = Query("SELECT cAudio_formatCode, cAudio_formatStr, cUse FROM cm_audio_format ORDER BY cAudio_formatCode", schema)
            Assert.Equal("1", audio.Rows(0)("cAudio_formatCode"))
            Assert.Equal("ステレオ", audio.Rows(0)("cAudio_formatStr"))
            Assert.Equal(True, audio.Rows(0)("cUse"))
            ' The leading zero of 01 survives the import, so the code columns hold text.
            Assert.Equal("01", Query("SELECT cMedia_typeCode FROM cm_media_type ORDER BY cKey", schema).Rows(0)(0))
            Assert.Equal("100", Query("SELECT cCm_meta_version_number FROM cm_cm_meta_version_number", schema).Rows(0)(0))
            Assert.Equal(0, Query("SELECT * FROM cm_ccc4", schema).Rows.Count)
        Finally
            DropSchema(schema)
        End Try
    End Sub

    <Fact>
    Public Sub D1_ConnectionCheck_ReportsNewSchema()
        Using form As New CM_Material_Delivery_DBset.frmMain()
            ' A name no schema has yet; the connection check logs it as a new schema rather than
            ' as a failure.
            Field(Of TextBox)(form, "textbSettingSchema").Text = NewSchemaName("t_none")
            form.subDbConChk()
            Assert.Contains("新しいスキーマーです Good!!", Field(Of RichTextBox)(form, "txtbrLogView").Text)
        End Using
    End Sub

    <Fact>
    Public Sub CsvRead_KeepsHeader_EmptyFileGivesNoRows_MissingFileGivesNothing()
        Dim dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Try
            Using form As New CM_Material_Delivery_DBset.frmMain()
                Dim csv = Path.Combine(dir, "a.csv")
                ' Written in code page 932 with a header, a padded field and a quoted comma: the
                ' reader keeps the header as row 0, trims " 2 " to 2 and keeps x,y as one field.
                File.WriteAllText(csv, "cKey,cCode,cStr" & vbCrLf & "1, 2 ,""x,y""" & vbCrLf, Text.Encoding.GetEncoding(932))
                Dim rows = form.funcCsvRead(csv)
                Assert.Equal(2, rows.Length)
                Assert.Equal({"cKey", "cCode", "cStr"}, CType(rows(0), String()))
                Assert.Equal({"1", "2", "x,y"}, CType(rows(1), String()))

                Dim empty = Path.Combine(dir, "e.csv")
                File.WriteAllText(empty, "")
                ' An empty file gives an empty array, not Nothing; only a missing file gives
                ' Nothing.
                Assert.Equal(0, form.funcCsvRead(empty).Length)

                Assert.Null(form.funcCsvRead(Path.Combine(dir, "missing.csv")))
            End Using
        Finally
            ' Removes the folder and every file written into it.
            Directory.Delete(dir, True)
        End Try
    End Sub

End Class
