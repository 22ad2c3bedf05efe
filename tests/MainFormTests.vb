Imports System.Drawing
Imports System.Drawing.Imaging
Imports Microsoft.Win32

''' <summary>Program 2 without the database: start and Main tab, label print, text editor, date picker.</summary>
Public Class MainFormTests

    ''' <summary>
    ''' The registry key holding the start date and user id that the form's load reads; the test
    ''' saves both values and restores them afterwards.
    ''' </summary>
    Private Const RegKey As String = "HKEY_LOCAL_MACHINE\SOFTWARE\C.S.Teltaren\CM_Material_Delivery_STD\0100"

    ''' <summary>
    ''' Calls the box's private KeyDown handler with Ctrl+Enter, the key that opens that box's
    ''' helper dialog, and returns the event arguments to the caller.
    ''' </summary>
    Private Shared Function PressCtrlEnter(form As Object, box As String) As KeyEventArgs
        Dim e As New KeyEventArgs(Keys.Control Or Keys.Enter)
        CallPrivate(form, "txtbMetaData_" & box & "_KeyDown", Field(Of TextBox)(form, "txtbMetaData_" & box), e)
        Return e
    End Function

    <Fact>
    Public Sub S1_Start_ShowsTitleVersionAndTrialDaysLeft()
        ' Registry.GetValue gives Nothing when the value is absent; the saved values let Finally
        ' put the machine back.
        Dim savedStart = Registry.GetValue(RegKey, "StartDate", Nothing)
        Dim savedUser = Registry.GetValue(RegKey, "UserId", Nothing)
        Try
            ' A start date five days back with no user id puts the form in trial mode: 25 days are
            ' left, so the form counts a 30-day trial.
            Registry.SetValue(RegKey, "StartDate", Format(Now.AddDays(-5), "yyyy-MM-dd HH:mm:ss"))
            Registry.SetValue(RegKey, "UserId", "")
            Using form As New CM_Material_Delivery_STD.frmMain()
                ' Load is called directly rather than by showing the form, so only its handler
                ' runs.
                CallPrivate(form, "frmMain_Load", form, EventArgs.Empty)
                Assert.Equal("CM Material Delivery", Field(Of TextBox)(form, "txtbMain01").Text)
                Assert.Equal("Version 1.0.0.0", Field(Of TextBox)(form, "txtbMain02").Text)
                Assert.Contains("C.S.Teltaren", Field(Of TextBox)(form, "txtbMain03").Text)
                Assert.Equal(25L, Field(Of Long)(form, "publngShareDateCnt"))
                Assert.Contains("試用期限はあと 25 日です", Field(Of TextBox)(form, "txtMainInfo").Text)
            End Using
        Finally
            ' If no start date was saved, the current time is written in its place.
            Registry.SetValue(RegKey, "StartDate", If(savedStart, Format(Now, "yyyy-MM-dd HH:mm:ss")))
            Registry.SetValue(RegKey, "UserId", If(savedUser, ""))
        End Try
    End Sub

    ''' <summary>
    ''' Renders one label page onto an 850 by 600 white bitmap by calling the PrintPage handler with
    ''' a Graphics on that bitmap, so no printer is involved.
    ''' </summary>
    Private Shared Function PrintLabel(form As Object) As Bitmap
        Dim page As New Bitmap(850, 600)
        Using g = Graphics.FromImage(page)
            g.Clear(Color.White)
            Dim e As New Printing.PrintPageEventArgs(g, New Rectangle(0, 0, 850, 600), New Rectangle(0, 0, 850, 600), Nothing)
            CallPrivate(form, "prndPrintDocument01_PrintPage", form, e)
        End Using
        Return page
    End Function

    ''' <summary>
    ''' Copies a rectangle of pixels row by row as 32-bit ARGB integers: each row starts at Scan0
    ''' plus row times Stride, and 250 by 20 pixels gives 5000 values.
    ''' </summary>
    Private Shared Function Pixels(image As Bitmap, x As Integer, y As Integer, width As Integer, height As Integer) As Integer()
        Dim data = image.LockBits(New Rectangle(x, y, width, height), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb)
        Dim result(width * height - 1) As Integer
        For row = 0 To height - 1
            Runtime.InteropServices.Marshal.Copy(data.Scan0 + row * data.Stride, result, row * width, width)
        Next
        image.UnlockBits(data)
        Return result
    End Function

    <Fact>
    Public Sub S11_PrintPage_DrawsTheBoxValuesShiftedByTheOffsets()
        Using form As New CM_Material_Delivery_STD.frmMain()
            ' A page with every box empty, the baseline for the comparison below.
            Dim blank = PrintLabel(form)
            Field(Of TextBox)(form, "txtbMetaData_Line03").Text = "LABEL NAME"
            Dim named = PrintLabel(form)
            ' Row 1 of Table3 (CM name) lies at y 167 to 189, its value column from x 150.
            Assert.NotEqual(Pixels(blank, 150, 168, 250, 20), Pixels(named, 150, 168, 250, 20))

            Field(Of NumericUpDown)(form, "numupdnMetaData_PrnLbl_Left").Value = 30
            Field(Of NumericUpDown)(form, "numupdnMetaData_PrnLbl_Top").Value = 20
            ' ラベル印刷 hands the offsets to the print control and opens the preview, closed here.
            OnNextDialog(Sub(d) d.Close())
            CallPrivate(form, "btnMetaData_PrnLbl_Click", form, EventArgs.Empty)
            ' Rendered after the click, so this page uses the offsets the print control now holds.
            Dim shifted = PrintLabel(form)
            ' Below the date line, the shifted page is the plain one moved 30 right and 20 down.
            Assert.Equal(Pixels(named, 0, 55, 800, 500), Pixels(shifted, 30, 75, 800, 500))
            ' The same block at the unshifted place differs, so the match above is not two blank
            ' areas that happen to be equal.
            Assert.NotEqual(Pixels(named, 0, 55, 800, 500), Pixels(shifted, 0, 55, 800, 500))
        End Using
    End Sub

    <Fact>
    Public Sub S14_TextEditor_HandsBackOnlyOkAndWithinTheLimit()
        Using form As New CM_Material_Delivery_STD.frmMain()
            Dim box = Field(Of TextBox)(form, "txtbMetaData_Line04")
            box.Text = "old"
            ' Armed before Ctrl+Enter because the editor is modal; the timer finds the editor
            ' open, sets its text and clicks OK.
            OnNextDialog(Sub(d)
                             Field(Of RichTextBox)(d, "txtrbRichTextBox").Text = "new text"
                             ClickButton(d, "OK")
                         End Sub)
            PressCtrlEnter(form, "Line04")
            Assert.Equal("new text", box.Text)

            ' Cancel leaves the box unchanged even though the editor's text was changed.
            OnNextDialog(Sub(d)
                             Field(Of RichTextBox)(d, "txtrbRichTextBox").Text = "cancelled"
                             ClickButton(d, "キャンセル")
                         End Sub)
            PressCtrlEnter(form, "Line04")
            Assert.Equal("new text", box.Text)

            ' 101 full-width characters are 202 bytes, over the 200 allowed: OK keeps the editor open.
            Dim stayedOpen As Boolean
            ' Visible is read after OK and before Cancel: true means OK refused the text, and
            ' Cancel then closes the editor so the KeyDown call returns.
            OnNextDialog(Sub(d)
                             Field(Of RichTextBox)(d, "txtrbRichTextBox").Text = New String("あ"c, 101)
                             ClickButton(d, "OK")
                             stayedOpen = d.Visible
                             ClickButton(d, "キャンセル")
                         End Sub)
            PressCtrlEnter(form, "Line04")
            Assert.True(stayedOpen)
            Assert.Equal("new text", box.Text)
        End Using
    End Sub

    <Fact>
    Public Sub S15_DateTimePicker_WritesFourteenDigitsOnOkOnly()
        Using form As New CM_Material_Delivery_STD.frmMain()
            Dim box = Field(Of TextBox)(form, "txtbMetaData_Line26")
            ' The picked value comes back as year, month, day, hour, minute and second digits with
            ' no separators, 14 in all.
            OnNextDialog(Sub(d)
                             Field(Of DateTimePicker)(d, "dtpDateTime").Value = New DateTime(2026, 3, 4, 5, 6, 7)
                             ClickButton(d, "OK")
                         End Sub)
            PressCtrlEnter(form, "Line26")
            Assert.Equal("20260304050607", box.Text)

            ' Cancel keeps the earlier value even though the picker was changed.
            OnNextDialog(Sub(d)
                             Field(Of DateTimePicker)(d, "dtpDateTime").Value = New DateTime(2020, 1, 1)
                             ClickButton(d, "キャンセル")
                         End Sub)
            PressCtrlEnter(form, "Line26")
            Assert.Equal("20260304050607", box.Text)
        End Using
    End Sub

End Class
