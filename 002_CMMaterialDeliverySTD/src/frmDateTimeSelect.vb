''' <summary>
''' The date and time picker opened with Ctrl+Enter on Line26 and Line27. OK writes the chosen
''' moment into objReturnObj.Text as yyyyMMddHHmmss, the 14 digits funcXMLStrMake checks.
''' </summary>
Public Class frmDateTimeSelect

    '戻り値をセットするオブジェクトを受け取る変数
    Public objReturnObj As Object

    ''' <summary>
    ''' Load runs before the form is shown, so the picker opens at the current moment. It does not
    ''' start from any value the caller's field already holds.
    ''' </summary>
    Private Sub frmDateTimeSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'フォームのタイトル文字列を取得する
            Me.Icon = frmMain.Icon
            ' The title follows the same pattern as frmMain_Load: the product title plus all four
            ' version parts joined by dots.
            Me.Text = My.Application.Info.Title & " - " & CStr(My.Application.Info.Version.Major) & "." & CStr(My.Application.Info.Version.Minor) & "." & CStr(My.Application.Info.Version.Build) & "." & CStr(My.Application.Info.Version.Revision)
            dtpDateTime.Value = Now
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            ' objReturnObj is late-bound. If it is Nothing or has no Text member, the call throws,
            ' Close is skipped and the picker stays open. HH is the 24-hour clock, so 3 PM is
            ' written as 15.
            Me.objReturnObj.Text = Format(dtpDateTime.Value, "yyyyMMddHHmmss")
            Me.Close()
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            ' Closing without touching objReturnObj leaves the caller's field as it was.
            Me.Close()
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        End Try
    End Sub

End Class
