''' <summary>Program 2's Code tab against the schema program 1 made.</summary>
<Collection("schema")>
Public Class CodeTabTests

    Private ReadOnly db As SchemaFixture

    Public Sub New(fixture As SchemaFixture)
        db = fixture
    End Sub

    Private Function Rows() As String
        Return String.Join("|", Query("SELECT cTc_count_modeCode, cTc_count_modeStr, cUse FROM cm_tc_count_mode ORDER BY cKey", db.Schema).Rows.Cast(Of DataRow)().
                                Select(Function(r) r(0) & "," & r(1) & "," & If(CBool(r(2)), 1, 0)))
    End Function

    <Fact>
    Public Sub S16_TableListsActiveRows_EditedAndAddedRowsAreWritten_DeleteMarksUnused()
        ' The state of cm_tc_count_mode before the form opens.
        Dim before = Rows()
        ' A table made here without a comment, so the table list can be checked to leave it out;
        ' the Finally block drops it again.
        Query("CREATE TABLE cm_plain (cKey int)", db.Schema)
        Try
            Using form As New CM_Material_Delivery_STD.frmMain()
                form.Show()
                Dim grid = Field(Of DataGridView)(form, "grddatCode")
                Dim tables = Field(Of ComboBox)(form, "cmbbxCodeSelectTableMain")
                ' A table without a comment is not offered.
                Assert.DoesNotContain("", tables.Items.Cast(Of Object)().Select(Function(t) CStr(t)))
                ' Choosing a table by its comment text loads that table's active rows into the
                ' grid: two rows, the second of them NDF.
                tables.SelectedIndex = tables.Items.IndexOf("ＤＦ／ＮＤＦ区分")
                Assert.Equal(2, grid.Rows.Count)
                Assert.Equal("NDF", grid("cTc_count_modeStr", 1).Value)

                ' An edited cell is written when the cursor leaves its row.
                grid.CurrentCell = grid("cTc_count_modeStr", 1)
                grid.CurrentCell.Value = "NDX"
                ' Moving the current cell to row 0 leaves row 1, and leaving the row is what
                ' writes it; Pump lets the queued grid events run before the table is read back.
                grid.CurrentCell = grid("cTc_count_modeStr", 0)
                Pump()
                Assert.Equal("1,DF,1|2,NDX,1", Rows())

                ' 行追加, then the new row's cells, written when the cursor leaves it.
                CallPrivate(form, "btnCode_RowAdd_Click", form, EventArgs.Empty)
                grid.CurrentCell = grid("cTc_count_modeCode", 2)
                grid.CurrentCell.Value = "3"
                grid.CurrentCell = grid("cTc_count_modeStr", 2)
                grid.CurrentCell.Value = "XX"
                ' The new row is left only after both its code and its text are set, so it is
                ' written once, as an active row with code 3.
                grid.CurrentCell = grid("cTc_count_modeStr", 0)
                Pump()
                Assert.Equal("1,DF,1|2,NDX,1|3,XX,1", Rows())
                Assert.Equal(3, grid.Rows.Count)

                ' A row taken out of the bound list is no new row and writes nothing.
                Field(Of BindingSource)(form, "bindsCode").RemoveAt(1)
                ' Pumped anyway, so that any write the removal could queue would show in the check
                ' below.
                Pump()
                Assert.Equal("1,DF,1|2,NDX,1|3,XX,1", Rows())

                grid.CurrentCell = grid("cTc_count_modeStr", 0)
                ' Row 0 is current, so the delete applies to code 1: its cUse goes to 0 and the
                ' row leaves the grid, which lists active rows only.
                CallPrivate(form, "btnCode_RowDel_Click", form, EventArgs.Empty)
                Assert.Equal("1,DF,0|2,NDX,1|3,XX,1", Rows())
                Assert.Equal(2, grid.Rows.Count)
            End Using
        Finally
            Query("DROP TABLE cm_plain", db.Schema)
            ' Restores the two seed rows, with both active and their texts chosen by code, so the
            ' other tests in the collection see the table as setup made it.
            Query("DELETE FROM cm_tc_count_mode WHERE cTc_count_modeCode = '3'", db.Schema)
            Query("UPDATE cm_tc_count_mode SET cUse = 1, cTc_count_modeStr = IF(cTc_count_modeCode = '2', 'NDF', 'DF')", db.Schema)
        End Try
    End Sub

    <Fact>
    Public Sub S16_AWriteThatFailsIsReported()
        Using form As New CM_Material_Delivery_STD.frmMain()
            form.Show()
            Dim grid = Field(Of DataGridView)(form, "grddatCode")
            Dim tables = Field(Of ComboBox)(form, "cmbbxCodeSelectTableMain")
            tables.SelectedIndex = tables.Items.IndexOf("ＤＦ／ＮＤＦ区分")
            ' The server can no longer be reached.
            Settings()("DbConnect_Port") = "1"
            Try
                ' Armed before the edit: the error box is modal, so a timer has to answer it while
                ' the write is in progress, and the list records its caption.
                Dim seen = OkOnNextMessage()
                grid.CurrentCell = grid("cTc_count_modeStr", 1)
                grid.CurrentCell.Value = "NDX"
                grid.CurrentCell = grid("cTc_count_modeStr", 0)
                Assert.Equal({"CM Material Delivery Error"}, seen)
            Finally
                ' Restored in Finally because My.Settings is shared with every later test in the
                ' same process.
                Settings()("DbConnect_Port") = "3306"
            End Try
        End Using
        ' Read through the test's own connection after the form is gone: the failed write left NDF
        ' in place.
        Assert.Equal("1,DF,1|2,NDF,1", Rows())
    End Sub

End Class
