Imports Microsoft.Win32

''' <summary>Program 2's settings, licence and window jobs.</summary>
<Collection("schema")>
Public Class SettingsTests

    ''' <summary>
    ''' Registry path under the local machine hive where the licence dialog stores UserId and
    ''' LicenseKey; the licence test reads both values first and puts them back afterwards.
    ''' </summary>
    Private Const RegKey As String = "SOFTWARE\C.S.Teltaren\CM_Material_Delivery_STD\0100"

    ''' <summary>
    ''' Shared fixture of the "schema" collection; its Schema must appear in the schema box of a
    ''' newly opened form.
    ''' </summary>
    Private ReadOnly db As SchemaFixture

    Public Sub New(fixture As SchemaFixture)
        db = fixture
    End Sub

    <Fact>
    Public Sub S4_SettingSaveKeepsTheValuesAcrossAReload_UnsavedEditsCanBeDiscarded()
        Try
            Using form As New CM_Material_Delivery_STD.frmMain()
                form.Show()
                Dim port = Field(Of TextBox)(form, "textbSettingPort")
                Assert.Equal("3306", port.Text)
                port.Text = "3307"
                CallPrivate(form, "btnSettingSave_Click", form, EventArgs.Empty)
                ' Reload rereads stored values, so the 3307 check proves the save handler
                ' persisted the edit.
                Settings().Reload()
                Assert.Equal("3307", Settings()("DbConnect_Port"))

                ' Leaving the tab with an unsaved edit asks; No puts the stored value back.
                port.Text = "9999"
                ' The handler is set up before the call that opens the dialog: the question gets
                ' "No", then a nested handler, given d, answers the following message with OK.
                OnNextDialog(Sub(d)
                                 ClickButton(d, "No")
                                 OnNextDialog(Sub(m) ClickButton(m, "OK"), d)
                             End Sub)
                ' A fresh CancelEventArgs imitates leaving the settings tab.
                CallPrivate(form, "tabpgSetting_Validating", form, New ComponentModel.CancelEventArgs())
                Assert.Equal("3307", port.Text)
            End Using
            ' A second form, built only from stored settings, must show the saved port and the
            ' fixture's schema.
            Using restarted As New CM_Material_Delivery_STD.frmMain()
                restarted.Show()
                Assert.Equal("3307", Field(Of TextBox)(restarted, "textbSettingPort").Text)
                Assert.Equal(db.Schema, Field(Of TextBox)(restarted, "textbSettingSchema").Text)
            End Using
        Finally
            ' Runs even when an assertion fails, so later tests start from port 3306.
            Settings()("DbConnect_Port") = "3306"
            Settings().Save()
        End Try
    End Sub

    <Fact>
    Public Sub S2_LicenceKeyRefusesEmptyFieldsAndAWrongKey_StoresARightOne()
        ' GetValue returns Nothing for an absent value, which the restore loop below relies on.
        Dim key = Registry.LocalMachine.CreateSubKey(RegKey)
        Dim savedUser = key.GetValue("UserId")
        Dim savedKey = key.GetValue("LicenseKey")
        Try
            Using dialog As New CM_Material_Delivery_STD.frmLicenseKey()
                Dim user = Field(Of TextBox)(dialog, "txtbUserId")
                Dim licence = Field(Of TextBox)(dialog, "txtbLicenseKey")
                ' Three refused inputs: empty user, empty key, and a key one digit off the
                ' accepted CMMD0035; each message is answered OK and UserId must stay unchanged,
                ' with Nothing compared as "".
                For Each entry In {({"", "CMMD0035"}), ({"user1", ""}), ({"user1", "CMMD0036"})}
                    user.Text = entry(0)
                    licence.Text = entry(1)
                    OnNextDialog(Sub(m) ClickButton(m, "OK"))
                    CallPrivate(dialog, "btnRegistration_Click", dialog, EventArgs.Empty)
                    Assert.Equal(If(savedUser, ""), If(key.GetValue("UserId"), ""))
                Next

                user.Text = "user1"
                licence.Text = "CMMD0035"
                OnNextDialog(Sub(m) ClickButton(m, "OK"))
                CallPrivate(dialog, "btnRegistration_Click", dialog, EventArgs.Empty)
                Assert.Equal("user1", key.GetValue("UserId"))
                Assert.Equal("CMMD0035", key.GetValue("LicenseKey"))
                Assert.Equal("user1", Settings()("LicenseUser"))
                ' The stored setting only has to end with the user id, not equal the typed key.
                Assert.EndsWith("user1", CStr(Settings()("LicenseKey")))
            End Using
        Finally
            For Each pair In {({"UserId", savedUser}), ({"LicenseKey", savedKey})}
                ' A value that was absent before is deleted, with False suppressing an error if it
                ' is missing; otherwise the old value is written back.
                If pair(1) Is Nothing Then key.DeleteValue(CStr(pair(0)), False) Else key.SetValue(CStr(pair(0)), pair(1))
            Next
            Settings()("LicenseUser") = ""
            Settings()("LicenseKey") = ""
        End Try
    End Sub

    <Fact>
    Public Sub S17_WindowSizeAndPositionAreKeptAndRestored()
        Try
            Using form As New CM_Material_Delivery_STD.frmMain()
                form.Show()
                ' Pending window messages run first, so the form finishes opening before Bounds is
                ' set.
                Pump()
                ' Setting Bounds must update all four frmMain_ settings at once, without any save
                ' call.
                form.Bounds = New Drawing.Rectangle(40, 30, 900, 700)
                Assert.Equal(900, Settings()("frmMain_width"))
                Assert.Equal(700, Settings()("frmMain_height"))
                Assert.Equal(30, Settings()("frmMain_top"))
                Assert.Equal(40, Settings()("frmMain_left"))
            End Using
            Using restarted As New CM_Material_Delivery_STD.frmMain()
                restarted.Show()
                Pump()
                ' The reopened form must return to left 40, top 30, 900 by 700 exactly.
                Assert.Equal(New Drawing.Rectangle(40, 30, 900, 700), restarted.Bounds)
            End Using
        Finally
            For Each name In {"frmMain_width", "frmMain_height", "frmMain_top", "frmMain_left"}
                ' Zero is written to all four position and size settings.
                Settings()(name) = 0
            Next
        End Try
    End Sub

End Class
