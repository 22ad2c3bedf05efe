''' <summary>
''' Dialog that loads the stored user ID and license key from the registry into two text boxes, and
''' on registration validates them and saves them. The load handler and the register handler use the
''' same registry key and value names from frmMain, so whatever is saved here is what the next load
''' displays. Registration checks that the trimmed input is not empty, then that the key equals
''' frmMain.pubstrLicenseKeyOrg, and only then writes My.Settings and the registry and closes the
''' form. Each handler catches its own exceptions and writes them with Debug.WriteLine, which
''' produces output only in debug builds.
''' </summary>
Public Class frmLicenseKey

#Region "共通サブ、共通関数"

#End Region

#Region "イベントハンドラ"
    '*-------------------------------------*
    '*   フォームロード時処理              *
    '*-------------------------------------*
    Private Sub frmLicenseKey_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim tmpstrUserId As String
        Dim tmpstrLicenseKey As String
        Dim ex As Exception

        Try

            '■タイトルアイコン取得
            Me.Icon = frmMain.Icon
            Me.Text = My.Application.Info.Title & " - " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision

            ' With a debugger attached, the help file comes from a fixed development path;
            ' otherwise it is taken from the folder of the running executable.
            If System.Diagnostics.Debugger.IsAttached Then
                hlpHelpProvider.HelpNamespace = "D:\Data\0_Program\CM Material Delivery\0_Help\0_Soc_Html\CM_Material_Delivery.chm"
            Else
                hlpHelpProvider.HelpNamespace = System.AppDomain.CurrentDomain.BaseDirectory & "\CM_Material_Delivery.chm"
            End If

            '■レジストリ読込
            tmpstrUserId = ""
            ' Each registry read has its own Try, so a failure on the user ID still lets the
            ' license key be read; a missing value comes back as the default Nothing.
            Try
                tmpstrUserId = CType(My.Computer.Registry.GetValue(frmMain.pubstrRegKeyName, frmMain.pubstrRegValueName_UserId, Nothing), String)
            Catch ex
                Debug.WriteLine("========▼▼▼▼========")
                Debug.WriteLine("ex-|" & ex.ToString & "|-")
                Debug.WriteLine("========▲▲▲▲========")
            End Try
            tmpstrLicenseKey = ""
            Try
                tmpstrLicenseKey = CType(My.Computer.Registry.GetValue(frmMain.pubstrRegKeyName, frmMain.pubstrRegValueName_LicenseKey, Nothing), String)
            Catch ex
                Debug.WriteLine("========▼▼▼▼========")
                Debug.WriteLine("ex-|" & ex.ToString & "|-")
                Debug.WriteLine("========▲▲▲▲========")
            End Try
            '■画面設定
            txtbUserId.Text = tmpstrUserId
            ' Both boxes are filled from the stored values, so an earlier registration reappears
            ' for editing.
            txtbLicenseKey.Text = tmpstrLicenseKey

        Catch ex
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub
    '*-------------------------------------*
    '*   HELPボタン押下時処理              *
    '*-------------------------------------*
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Try
            ' Opens the help file whose path the load handler chose.
            Help.ShowHelp(Me, hlpHelpProvider.HelpNamespace, HelpNavigator.Topic)
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub
    '*-------------------------------------*
    '*   登録ボタン押下時処理              *
    '*-------------------------------------*
    Private Sub btnRegistration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegistration.Click
        Dim button As MsgBoxResult
        Dim tmpUserId As String
        Dim tmpLicenseKey As String
        Dim minId As Integer 'ID最小値
        Dim maxId As Integer 'ID最大値
        Dim ex As Exception

        Try
            '■入力値取得
            tmpUserId = Trim(Me.txtbUserId.Text)
            tmpLicenseKey = Trim(Me.txtbLicenseKey.Text)
            '★入力チェック
            If tmpUserId.Length <= 0 Then
                button = MsgBox(" ユーザーＩＤを入力して下さい　" & vbCrLf, MsgBoxStyle.Exclamation, My.Application.Info.Title & " 入力確認")
                Exit Sub
            End If
            '★入力チェック
            If tmpLicenseKey.Length <= 0 Then
                button = MsgBox(" ライセンスキーを入力して下さい　" & vbCrLf, MsgBoxStyle.Exclamation, My.Application.Info.Title & " 入力確認")
                Exit Sub
            End If
            ' The key must equal frmMain.pubstrLicenseKeyOrg exactly, case included; a mismatch
            ' returns before settings or the registry change.
            If tmpLicenseKey <> frmMain.pubstrLicenseKeyOrg Then
                button = MsgBox(" ライセンス入力に間違いがあります　" & vbCrLf, MsgBoxStyle.Exclamation, My.Application.Info.Title & " 入力確認")
                Exit Sub
            End If

            '■ライセンス情報設定
            minId = 11111111
            maxId = 99999999
            ' Builds an 8-digit number from 11111111 to 99999999 and puts it in front of the user
            ' ID. With a random value of 0.5 the result is Int(88888889 * 0.5 + 11111111) =
            ' 55555555, which gives "55555555abc" for user "abc". A positive argument to Rnd just
            ' advances the sequence, while an argument of 0 (millisecond 0) repeats the last
            ' value.
            My.Settings.LicenseKey = "" & CInt(Int((maxId - minId + 1) * Rnd(CSng(Now.Millisecond)) + minId)) & "" & tmpUserId

            '■ライセンス情報設定
            My.Settings.LicenseUser = tmpUserId

            '■レジストリ保存
            My.Computer.Registry.SetValue(frmMain.pubstrRegKeyName, frmMain.pubstrRegValueName_UserId, tmpUserId)
            ' The registry stores the key as typed, not the generated setting value, and this is
            ' what the load handler reads back.
            My.Computer.Registry.SetValue(frmMain.pubstrRegKeyName, frmMain.pubstrRegValueName_LicenseKey, tmpLicenseKey)

            button = MsgBox(vbCrLf & " おめでとうございます " & vbCrLf & " ライセンスが登録されました　" & vbCrLf & vbCrLf, MsgBoxStyle.Information, My.Application.Info.Title & " ライセンス登録完了")

            '■画面閉じる
            Me.Close()
        Catch ex
            '■エラーログ出力
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")

            ' Any exception during saving lands here; settings already assigned are not reset by
            ' this handler.
            MsgBox(vbCrLf & " システムエラー " & vbCrLf & " ライセンス登録に失敗しました　" & vbCrLf & vbCrLf, MsgBoxStyle.Critical, My.Application.Info.Title & " システムエラー")
        End Try
    End Sub
    '*-------------------------------------*
    '*   キャンセルボタン押下時処理        *
    '*-------------------------------------*
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            '■画面閉じる
            Me.Close()
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub
#End Region

End Class
