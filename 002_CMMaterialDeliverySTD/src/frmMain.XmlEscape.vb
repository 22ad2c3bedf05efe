Imports System.Drawing.Printing
Imports Musashi.RprtNET

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "#01_Setting 個別同期メソッド"

    '文字列エンコード(半角「&」「<」「>」「'」「"」を変換)。
    Function funcReserveEncode(strgetReserve As String) As String

        ' The input is preset as the result, so if an exception is caught the caller gets the text
        ' back unchanged. A Nothing input makes Replace throw, which is caught here, so the
        ' function returns Nothing.
        funcReserveEncode = strgetReserve

        Try
            Dim strSetReserve As String = strgetReserve
            ' & must be replaced first. If it came later, the & inside each entity already written
            ' would be escaped again, so "<" would become "&amp;lt;" instead of "&lt;".
            strSetReserve = strSetReserve.Replace("&", "&amp;")
            strSetReserve = strSetReserve.Replace("<", "&lt;")
            strSetReserve = strSetReserve.Replace(">", "&gt;")
            strSetReserve = strSetReserve.Replace("'", "&apos;")
            strSetReserve = strSetReserve.Replace("""", "&quot;")
            funcReserveEncode = strSetReserve
        Catch ex As Exception
            ' The failure is only written to the debug output, so the caller cannot tell that the
            ' text was not escaped.
            System.Diagnostics.Debug.WriteLine("========▼▼▼▼========")
            System.Diagnostics.Debug.WriteLine("ex-|" & ex.ToString & "|-")
            System.Diagnostics.Debug.WriteLine("========▲▲▲▲========")
        End Try

    End Function

    '文字列デコード。
    Function funcReserveDecode(strgetReserve As String) As String

        ' The input is preset as the result, so a failure returns the text unchanged and a Nothing
        ' input comes back as Nothing. Only the five named entities are turned back; any other &
        ' sequence is left as it is.
        funcReserveDecode = strgetReserve

        Try
            Dim strSetReserve As String = strgetReserve
            ' &amp; must be decoded last. If it went first, the stored text "&amp;lt;" (a literal
            ' "&lt;" typed by the user) would become "&lt;" and then "<", so a round trip would
            ' change the text. Decoding it last turns it back into "&lt;".
            strSetReserve = strSetReserve.Replace("&lt;", "<")
            strSetReserve = strSetReserve.Replace("&gt;", ">")
            strSetReserve = strSetReserve.Replace("&apos;", "'")
            strSetReserve = strSetReserve.Replace("&quot;", """")
            strSetReserve = strSetReserve.Replace("&amp;", "&")
            funcReserveDecode = strSetReserve
        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine("========▼▼▼▼========")
            System.Diagnostics.Debug.WriteLine("ex-|" & ex.ToString & "|-")
            System.Diagnostics.Debug.WriteLine("========▲▲▲▲========")
        End Try

    End Function

#End Region

End Class
