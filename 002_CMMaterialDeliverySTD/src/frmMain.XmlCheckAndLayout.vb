' Builds the Shift_JIS metadata XML text for a CM material from 32 positional strings. It checks
' each field's byte length and character set, and it collects every failure before it decides what
' to return. It also keeps the main window's layout and saved size and position, and it marks the
' settings tab as edited. The varpubMeShown flag joins these parts. Until frmMain_Shown restores
' the saved size and runs the first layout, Paint does the layout, while Resize and Move neither
' lay out nor save. Once the flag is set, only Resize lays out, and Resize and Move save the
' bounds of a Normal window.
Imports MySql.Data.MySqlClient
Imports System.Text.RegularExpressions

Partial Public Class frmMain
    Inherits Form

    ''' <summary>
    ''' The caller must pass at least 32 non-Nothing strings in a fixed order. Index 0 is the
    ''' advertiser code, 1 the material code, 2 the CM name, 3 the original name and 4 the product.
    ''' Indices 5 and 6 are the sponsor name and code, 7 and 8 the production AD company name and
    ''' code, and 9 the production company. Index 11 is the duration. The pairs 12/13, 14/15, 16/17,
    ''' 18/19, 20/21 and 23/24 are a name and its code, 22 is the start timecode, 25 and 26 are
    ''' timestamps, 27 is remarks, 28 to 30 are user areas and 31 is the version.
    ''' </summary>
    Private Function funcXMLStrMake(ByVal ParamArray varGetAry() As String) As String
        Try
            ''		//////////////////////////////////////////////////////////////////////////////
            ''		//
            ''		//			"CM素材搬入"　用　"メタデータXML文字列作成" Function
            ''		//
            ''		//////////////////////////////////////////////////////////////////////////////

            Dim varwkRtnErrMsg As String
            ' varwkRtnStr collects the XML and varwkRtnErrMsg collects one CRLF-ended message per
            ' failed rule. The two grow side by side, so a field that fails still leaves its open
            ' and close tags in the XML.
            Dim varwkRtnStr As String
            Dim varwkInStr As String
            Dim varwkOutStr As String
            ' This holds the sum of funcNouseStr's results over all arguments. Only the total
            ' matters, so any count above zero gives a single message, however many fields are
            ' affected.
            Dim varwkNouseCount As Long
            Dim varwkTCnt As Long

            varwkRtnErrMsg = ""
            varwkNouseCount = 0

            '			//	禁止文字チェック
            For varwkTCnt = 0 To varGetAry.Count - 1
                ' Len returns 0 for Nothing, so this loop skips empty and Nothing entries. The
                ' .Length calls later in the function do throw on Nothing.
                If Len(varGetAry(varwkTCnt)) > 0 Then
                    varwkNouseCount = varwkNouseCount + funcNouseStr(varGetAry(varwkTCnt))
                End If
                ' This lets the UI pump messages between arguments while the scan runs on the UI
                ' thread.
                My.Application.DoEvents()
            Next
            If varwkNouseCount > 0 Then
                varwkRtnErrMsg = varwkRtnErrMsg & "禁止文字が使用されています" & vbCrLf
            End If

            varwkRtnStr = ""
            ' The declared encoding matches funcLenB, which counts bytes with code page 932, so
            ' the byte limits checked below are Shift_JIS byte counts.
            varwkRtnStr = varwkRtnStr & "<?xml version=""1.0"" encoding=""Shift_JIS""?>" & vbCrLf
            varwkRtnStr = varwkRtnStr & "<CM_meta_data xsi:schemaLocation=""http://www.nab.or.jp/TVCMMeta/schema/v100 TVCMMeta_v100.xsd"" xmlns=""http://www.nab.or.jp/TVCMMeta/schema/v100"" xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" > " & vbCrLf
            varwkRtnStr = varwkRtnStr & "    <cm_code_advertiser_id>"

            ' Each value is cleaned with funcElementLineSpaceProcessing before its checks, so
            ' stray spaces, tabs or line breaks neither count toward a length nor reach the XML.
            varwkOutStr = funcElementLineSpaceProcessing(varGetAry(0))
            ' Requiring both counts to be 4 means every character is one byte. "AB12" gives 4
            ' bytes and 4 characters and passes. "ＡＢ12" gives 6 bytes and 4 characters and fails.
            If funcLenB(varwkOutStr) = 4 And varwkOutStr.Length = 4 Then
                varwkRtnStr = varwkRtnStr & varwkOutStr
            Else
                varwkRtnErrMsg = varwkRtnErrMsg & "広告事業者コードは 4 Byte 必須です" & vbCrLf
            End If
            ' This runs even when the length check failed, so one bad value can add several
            ' messages.
            If funcInStr_NotIorO(varwkOutStr) = False Then
                varwkRtnErrMsg = varwkRtnErrMsg & "広告事業者コードの文字列に I(アイ)、O(オー)は使えません" & vbCrLf
            End If
            '				//	^ 文字列の先頭の位置を表し、'['の後に置かれる場合否定の意味を持つ
            '				//	$ 文字列の末尾の位置を表す
            If Regex.IsMatch(varwkOutStr, "^[0-9A-Z]*$") = False Then
                varwkRtnErrMsg = varwkRtnErrMsg & "広告事業者コードは 英数大文字半角 のみ使用できます" & vbCrLf
            End If

            ' The closing tag is written whether or not the value was accepted, which keeps the
            ' element structure intact. When an error occurs the XML is thrown away in any case.
            varwkRtnStr = varwkRtnStr & "</cm_code_advertiser_id>" & vbCrLf
            varwkRtnStr = varwkRtnStr & "    <cm_code_material_id>"

            varwkOutStr = funcElementLineSpaceProcessing(varGetAry(1))
            If funcLenB(varwkOutStr) = 6 And varwkOutStr.Length = 6 Then
                varwkRtnStr = varwkRtnStr & varwkOutStr
            Else
                varwkRtnErrMsg = varwkRtnErrMsg & "素材コードは 6 Byte 必須です" & vbCrLf
            End If
            If funcInStr_NotIorO(varwkOutStr) = False Then
                varwkRtnErrMsg = varwkRtnErrMsg & "素材コードの文字列に I(アイ)、O(オー)は使えません" & vbCrLf
            End If
            If Regex.IsMatch(varwkOutStr, "^[0-9A-Z]*$") = False Then
                varwkRtnErrMsg = varwkRtnErrMsg & "素材コードは 英数大文字半角 のみ使用できます" & vbCrLf
            End If
            varwkRtnStr = varwkRtnStr & "</cm_code_material_id>" & vbCrLf
            varwkRtnStr = varwkRtnStr & "    <CM_name>"
            varwkOutStr = funcElementLineSpaceProcessing(varGetAry(2))
            ' The name must have at least one character and at most 60 Shift_JIS bytes. A name
            ' written only in two-byte characters is therefore capped at 30 characters.
            If funcLenB(varwkOutStr) <= 60 And varwkOutStr.Length > 0 Then
                varwkRtnStr = varwkRtnStr & varwkOutStr
            Else
                varwkRtnErrMsg = varwkRtnErrMsg & "ＣＭ素材名は 60 Byte 以下で必須です" & vbCrLf
            End If
            varwkRtnStr = varwkRtnStr & "</CM_name>" & vbCrLf

            ' Optional elements are gated on the raw value, before cleaning. An input of only
            ' spaces has a length above 0, so the element is still written, and its content is
            ' empty after trimming.
            If varGetAry(3).Length > 0 Then
                varwkRtnStr = varwkRtnStr & "    <CM_original_name>"
                varwkOutStr = funcElementLineSpaceProcessing(varGetAry(3))
                If funcLenB(varwkOutStr) <= 200 Then
                    varwkRtnStr = varwkRtnStr & varwkOutStr
                Else
                    varwkRtnErrMsg = varwkRtnErrMsg & "ＣＭ作品名は 200 Byte 以下です" & vbCrLf
                End If
                varwkRtnStr = varwkRtnStr & "</CM_original_name>" & vbCrLf
            End If

            If varGetAry(4).Length > 0 Then

                varwkRtnStr = varwkRtnStr & "    <product_name>"
                varwkOutStr = funcElementLineSpaceProcessing(varGetAry(4))
                If funcLenB(varwkOutStr) <= 40 Then
                    varwkRtnStr = varwkRtnStr & varwkOutStr
                Else
                    varwkRtnErrMsg = varwkRtnErrMsg & "商品名は 40 Byte 以下です" & vbCrLf
                End If
                varwkRtnStr = varwkRtnStr & "</product_name>" & vbCrLf

            End If

            ' The code attribute is written before the element text, so index 6 (the code) is
            ' processed before index 5 (the name), even though the array order is the reverse.
            varwkRtnStr = varwkRtnStr & "    <CM_sponsor_name code="""
            varwkOutStr = funcElementLineSpaceProcessing(varGetAry(6))
            If funcLenB(varwkOutStr) = 4 And varwkOutStr.Length = 4 Then
                varwkRtnStr = varwkRtnStr & varwkOutStr
            Else
                ' An empty code is not an error here. Four spaces are written instead, so the
                ' attribute becomes code="    ", which has the same width as a real four-character
                ' code.
                If varwkOutStr.Length <= 0 Then
                    varwkRtnStr = varwkRtnStr & "    "
                Else
                    varwkRtnErrMsg = varwkRtnErrMsg & "素材広告主名コードは 4 Byte オプションです" & vbCrLf
                End If
            End If
            ' Unlike the advertiser and material codes, this pattern also accepts lowercase
            ' letters.
            If funcInStr_NotIorO(varwkOutStr) = False Then
                varwkRtnErrMsg = varwkRtnErrMsg & "素材広告主名コードの文字列に I(アイ)、O(オー)は使えません" & vbCrLf
            End If
            If Regex.IsMatch(varwkOutStr, "^[0-9A-Za-z]*$") = False Then
                varwkRtnErrMsg = varwkRtnErrMsg & "素材広告主名コードは 英数半角 のみ使用できます" & vbCrLf
            End If
            varwkRtnStr = varwkRtnStr & """>"
            varwkOutStr = funcElementLineSpaceProcessing(varGetAry(5))
            If funcLenB(varwkOutStr) <= 40 And varwkOutStr.Length > 0 Then
                varwkRtnStr = varwkRtnStr & varwkOutStr
            Else
                varwkRtnErrMsg = varwkRtnErrMsg & "素材広告主名は 40 Byte 以下で必須です" & vbCrLf
            End If
            varwkRtnStr = varwkRtnStr & "</CM_sponsor_name>" & vbCrLf

            ' The whole production AD company element depends on the name at index 7. A code at
            ' index 8 with no name is dropped without any message.
            If varGetAry(7).Length > 0 Then

                varwkRtnStr = varwkRtnStr & "    <production_ADcompany_name code="""
                varwkOutStr = funcElementLineSpaceProcessing(varGetAry(8))
                If funcLenB(varwkOutStr) = 4 And varwkOutStr.Length = 4 Then
                    varwkRtnStr = varwkRtnStr & varwkOutStr
                Else
                    If varwkOutStr.Length <= 0 Then
                        varwkRtnStr = varwkRtnStr & "    "
                    Else
                        varwkRtnErrMsg = varwkRtnErrMsg & "制作広告会社名コードは 4 Byte オプションです" & vbCrLf
                    End If
                End If
                If funcInStr_NotIorO(varwkOutStr) = False Then
                    varwkRtnErrMsg = varwkRtnErrMsg & "制作広告会社名コードの文字列に I(アイ)、O(オー)は使えません" & vbCrLf
                End If
                If Regex.IsMatch(varwkOutStr, "^[0-9A-Za-z]*$") = False Then
                    varwkRtnErrMsg = varwkRtnErrMsg & "制作広告会社名コードは 英数半角 のみ使用できます" & vbCrLf
                End If

                varwkRtnStr = varwkRtnStr & """>"
                varwkOutStr = funcElementLineSpaceProcessing(varGetAry(7))
                ' There is no minimum length check here, because the If on index 7 already ensures
                ' the raw name is not empty.
                If funcLenB(varwkOutStr) <= 40 Then
                    varwkRtnStr = varwkRtnStr & varwkOutStr
                Else
                    varwkRtnErrMsg = varwkRtnErrMsg & "制作広告会社名は 40 Byte 以下でオプションです" & vbCrLf
                End If
                varwkRtnStr = varwkRtnStr & "</production_ADcompany_name>" & vbCrLf

            End If

            If varGetAry(9).Length > 0 Then

                varwkRtnStr = varwkRtnStr & "    <production_company_name>"
                varwkOutStr = funcElementLineSpaceProcessing(varGetAry(9))
                If funcLenB(varwkOutStr) <= 40 Then
                    varwkRtnStr = varwkRtnStr & varwkOutStr
                Else
                    varwkRtnErrMsg = varwkRtnErrMsg & "制作会社名は 40 Byte 以下です" & vbCrLf
                End If
                varwkRtnStr = varwkRtnStr & "</production_company_name>" & vbCrLf

            End If

            varwkRtnStr = varwkRtnStr & "    <CM_duration>"
            varwkOutStr = funcElementLineSpaceProcessing(varGetAry(11))
            ' LenB = Length holds only when every character is one byte. "15" gives 2 and 2 and
            ' passes, while "１５" gives 4 bytes for 2 characters and fails. The digit check below
            ' then limits the value to 1 to 4 ASCII digits.
            If funcLenB(varwkOutStr) <= 4 And varwkOutStr.Length <= 4 And funcLenB(varwkOutStr) = varwkOutStr.Length And varwkOutStr.Length > 0 Then
                varwkRtnStr = varwkRtnStr & varwkOutStr
            Else
                varwkRtnErrMsg = varwkRtnErrMsg & "素材秒数は 4 Byte 以下で必須です" & vbCrLf
            End If
            If Regex.IsMatch(varwkOutStr, "^[0-9]*$") = False Then
                varwkRtnErrMsg = varwkRtnErrMsg & "素材秒数は 数字半角 のみ使用できます" & vbCrLf
            End If
            varwkRtnStr = varwkRtnStr & "</CM_duration>" & vbCrLf

            varwkRtnStr = varwkRtnStr & "    <media_type code="""
            varwkOutStr = funcElementLineSpaceProcessing(varGetAry(13))
            ' The media type code must be exactly two one-byte characters, and the next check
            ' limits them to digits. Its text at index 12 may use up to 16 bytes.
            If funcLenB(varwkOutStr) = 2 And varwkOutStr.Length = 2 Then
                varwkRtnStr = varwkRtnStr & varwkOutStr
            Else
                varwkRtnErrMsg = varwkRtnErrMsg & "素材種類区分コードは 2 Byte 必須です" & vbCrLf
            End If
            If Regex.IsMatch(varwkOutStr, "^[0-9]*$") = False Then
                varwkRtnErrMsg = varwkRtnErrMsg & "素材種類区分コードは 数字半角 のみ使用できます" & vbCrLf
            End If
            varwkRtnStr = varwkRtnStr & """>"
            varwkOutStr = funcElementLineSpaceProcessing(varGetAry(12))
            If funcLenB(varwkOutStr) <= 16 And varwkOutStr.Length > 0 Then
                varwkRtnStr = varwkRtnStr & varwkOutStr
            Else
                varwkRtnErrMsg = varwkRtnErrMsg & "素材種類区分は 16 Byte 以下で必須です" & vbCrLf
            End If
            varwkRtnStr = varwkRtnStr & "</media_type>" & vbCrLf

            varwkRtnStr = varwkRtnStr & "    <TC_count_mode code="""
            varwkOutStr = funcElementLineSpaceProcessing(varGetAry(15))
            ' The same pattern repeats for TC count mode, video definition, aspect ratio, audio
            ' and caption. Each has a one-digit code attribute and a required text capped at 3, 2,
            ' 8, 10 or 4 bytes.
            If funcLenB(varwkOutStr) = 1 And varwkOutStr.Length = 1 Then
                varwkRtnStr = varwkRtnStr & varwkOutStr
            Else
                varwkRtnErrMsg = varwkRtnErrMsg & "ドロップフレームコードは 1 Byte 必須です" & vbCrLf
            End If
            If Regex.IsMatch(varwkOutStr, "^[0-9]*$") = False Then
                varwkRtnErrMsg = varwkRtnErrMsg & "ドロップフレームコードは 数字半角 のみ使用できます" & vbCrLf
            End If
            varwkRtnStr = varwkRtnStr & """>"
            varwkOutStr = funcElementLineSpaceProcessing(varGetAry(14))
            If funcLenB(varwkOutStr) <= 3 And varwkOutStr.Length > 0 Then
                varwkRtnStr = varwkRtnStr & varwkOutStr
            Else
                varwkRtnErrMsg = varwkRtnErrMsg & "ドロップフレームは 3 Byte 以下で必須です" & vbCrLf
            End If
            varwkRtnStr = varwkRtnStr & "</TC_count_mode>" & vbCrLf

            varwkRtnStr = varwkRtnStr & "    <video_definition_mode code="""
            varwkOutStr = funcElementLineSpaceProcessing(varGetAry(17))
            If funcLenB(varwkOutStr) = 1 And varwkOutStr.Length = 1 Then
                varwkRtnStr = varwkRtnStr & varwkOutStr
            Else
                varwkRtnErrMsg = varwkRtnErrMsg & "ＨＤ／ＳＤ区分コードは 1 Byte 必須です" & vbCrLf
            End If
            If Regex.IsMatch(varwkOutStr, "^[0-9]*$") = False Then
                varwkRtnErrMsg = varwkRtnErrMsg & "ＨＤ／ＳＤ区分コードは 数字半角 のみ使用できます" & vbCrLf
            End If
            varwkRtnStr = varwkRtnStr & """>"
            varwkOutStr = funcElementLineSpaceProcessing(varGetAry(16))
            If funcLenB(varwkOutStr) <= 2 And varwkOutStr.Length > 0 Then
                varwkRtnStr = varwkRtnStr & varwkOutStr
            Else
                varwkRtnErrMsg = varwkRtnErrMsg & "ＨＤ／ＳＤ区分は 2 Byte 以下で必須です" & vbCrLf
            End If
            varwkRtnStr = varwkRtnStr & "</video_definition_mode>" & vbCrLf

            varwkRtnStr = varwkRtnStr & "    <video_aspect_ratio code="""
            varwkOutStr = funcElementLineSpaceProcessing(varGetAry(19))
            If funcLenB(varwkOutStr) = 1 And varwkOutStr.Length = 1 Then
                varwkRtnStr = varwkRtnStr & varwkOutStr
            Else
                varwkRtnErrMsg = varwkRtnErrMsg & "アスペクトレートコードは 1 Byte 必須です" & vbCrLf
            End If
            If Regex.IsMatch(varwkOutStr, "^[0-9]*$") = False Then
                varwkRtnErrMsg = varwkRtnErrMsg & "アスペクトレートコードは 数字半角 のみ使用できます" & vbCrLf
            End If
            varwkRtnStr = varwkRtnStr & """>"
            varwkOutStr = funcElementLineSpaceProcessing(varGetAry(18))
            If funcLenB(varwkOutStr) <= 8 And varwkOutStr.Length > 0 Then
                varwkRtnStr = varwkRtnStr & varwkOutStr
            Else
                varwkRtnErrMsg = varwkRtnErrMsg & "アスペクトレートは 8 Byte 以下で必須です" & vbCrLf
            End If
            varwkRtnStr = varwkRtnStr & "</video_aspect_ratio>" & vbCrLf

            varwkRtnStr = varwkRtnStr & "    <audio_format code="""
            varwkOutStr = funcElementLineSpaceProcessing(varGetAry(21))
            If funcLenB(varwkOutStr) = 1 And varwkOutStr.Length = 1 Then
                varwkRtnStr = varwkRtnStr & varwkOutStr
            Else
                varwkRtnErrMsg = varwkRtnErrMsg & "音声区分コードは 1 Byte 必須です" & vbCrLf
            End If
            If Regex.IsMatch(varwkOutStr, "^[0-9]*$") = False Then
                varwkRtnErrMsg = varwkRtnErrMsg & "音声区分コードは 数字半角 のみ使用できます" & vbCrLf
            End If
            varwkRtnStr = varwkRtnStr & """>"
            varwkOutStr = funcElementLineSpaceProcessing(varGetAry(20))
            If funcLenB(varwkOutStr) <= 10 And varwkOutStr.Length > 0 Then
                varwkRtnStr = varwkRtnStr & varwkOutStr
            Else
                varwkRtnErrMsg = varwkRtnErrMsg & "音声区分は 10 Byte 以下で必須です" & vbCrLf
            End If
            varwkRtnStr = varwkRtnStr & "</audio_format>" & vbCrLf

            varwkRtnStr = varwkRtnStr & "    <start_timecode>"
            varwkOutStr = funcElementLineSpaceProcessing(varGetAry(22))
            ' The timecode is 8 bare digits with no separators, so a value written with colons
            ' fails both the length check and the digit check.
            If funcLenB(varwkOutStr) = 8 And varwkOutStr.Length = 8 Then
                varwkRtnStr = varwkRtnStr & varwkOutStr
            Else
                varwkRtnErrMsg = varwkRtnErrMsg & "スタートタイムコードは 8 Byte 必須です" & vbCrLf
            End If
            If Regex.IsMatch(varwkOutStr, "^[0-9]*$") = False Then
                varwkRtnErrMsg = varwkRtnErrMsg & "スタートタイムコードは 数字半角 のみ使用できます" & vbCrLf
            End If
            varwkRtnStr = varwkRtnStr & "</start_timecode>" & vbCrLf

            varwkRtnStr = varwkRtnStr & "    <CM_caption_existence code="""
            varwkOutStr = funcElementLineSpaceProcessing(varGetAry(24))
            If funcLenB(varwkOutStr) = 1 And varwkOutStr.Length = 1 Then
                varwkRtnStr = varwkRtnStr & varwkOutStr
            Else
                varwkRtnErrMsg = varwkRtnErrMsg & "字幕有無コードは 1 Byte 必須です" & vbCrLf
            End If
            If Regex.IsMatch(varwkOutStr, "^[0-9]*$") = False Then
                varwkRtnErrMsg = varwkRtnErrMsg & "字幕有無コードは 数字半角 のみ使用できます" & vbCrLf
            End If
            varwkRtnStr = varwkRtnStr & """>"
            varwkOutStr = funcElementLineSpaceProcessing(varGetAry(23))
            If funcLenB(varwkOutStr) <= 4 And varwkOutStr.Length > 0 Then
                varwkRtnStr = varwkRtnStr & varwkOutStr
            Else
                varwkRtnErrMsg = varwkRtnErrMsg & "字幕有無は 4 Byte 以下で必須です" & vbCrLf
            End If
            varwkRtnStr = varwkRtnStr & "</CM_caption_existence>" & vbCrLf

            varwkRtnStr = varwkRtnStr & "    <registered_time>"
            varwkOutStr = funcElementLineSpaceProcessing(varGetAry(25))
            ' Both timestamps must be exactly 14 one-byte digits. A wrong length and a wrong
            ' format can each add a message for the same value.
            If funcLenB(varwkOutStr) = 14 And varwkOutStr.Length = 14 Then
                varwkRtnStr = varwkRtnStr & varwkOutStr
            Else
                varwkRtnErrMsg = varwkRtnErrMsg & "登録日時は 14 Byte 必須です" & vbCrLf
            End If
            If Regex.IsMatch(varwkOutStr, "^[0-9]*$") = False Then
                varwkRtnErrMsg = varwkRtnErrMsg & "登録日時は 数字半角 のみ使用できます" & vbCrLf
            End If
            ' The pattern checks the shape of each digit: the first year digit is 1 or 2, the
            ' second is 9, 0 or 1, then month, day, hour, minute and second each come as two
            ' digits whose first digit is range-limited. The pattern does not check dates against
            ' the calendar.
            If Regex.IsMatch(varwkOutStr, "^[12][901][0-9][0-9][01][0-9][0-3][0-9][0-2][0-9][0-6][0-9][0-6][0-9]$") = False Then
                varwkRtnErrMsg = varwkRtnErrMsg & "登録日時は YYYYMMDDHHMMSS(４桁年 ２桁月 ２桁日 ２桁時 ２桁分 ２桁秒) 形式です" & vbCrLf
            End If
            varwkRtnStr = varwkRtnStr & "</registered_time>" & vbCrLf

            varwkRtnStr = varwkRtnStr & "    <update_time>"
            varwkOutStr = funcElementLineSpaceProcessing(varGetAry(26))
            If funcLenB(varwkOutStr) = 14 And varwkOutStr.Length = 14 Then
                varwkRtnStr = varwkRtnStr & varwkOutStr
            Else
                varwkRtnErrMsg = varwkRtnErrMsg & "更新日時は 14 Byte 必須です" & vbCrLf
            End If
            If Regex.IsMatch(varwkOutStr, "^[0-9]*$") = False Then
                varwkRtnErrMsg = varwkRtnErrMsg & "更新日時は 数字半角 のみ使用できます" & vbCrLf
            End If
            ' This pattern is the same one used for registered_time.
            If Regex.IsMatch(varwkOutStr, "^[12][901][0-9][0-9][01][0-9][0-3][0-9][0-2][0-9][0-6][0-9][0-6][0-9]$") = False Then
                varwkRtnErrMsg = varwkRtnErrMsg & "登更新日時は YYYYMMDDHHMMSS(４桁年 ２桁月 ２桁日 ２桁時 ２桁分 ２桁秒) 形式です" & vbCrLf
            End If
            varwkRtnStr = varwkRtnStr & "</update_time>" & vbCrLf

            ' Remarks are written only when present and have no minimum length, only a cap of 200
            ' bytes.
            If varGetAry(27).Length > 0 Then

                varwkRtnStr = varwkRtnStr & "    <remarks_column>"
                varwkOutStr = funcElementLineSpaceProcessing(varGetAry(27))
                If funcLenB(varwkOutStr) <= 200 Then
                    varwkRtnStr = varwkRtnStr & varwkOutStr
                Else
                    varwkRtnErrMsg = varwkRtnErrMsg & "備考は 200 Byte 以下です" & vbCrLf
                End If
                varwkRtnStr = varwkRtnStr & "</remarks_column>" & vbCrLf

            End If

            ' The memo wrapper is written only if at least one of the three user areas has
            ' content, so an all-empty memo produces no element at all.
            If varGetAry(28).Length > 0 Or varGetAry(29).Length > 0 Or varGetAry(30).Length > 0 Then

                varwkRtnStr = varwkRtnStr & "    <memo>" & vbCrLf

                If varGetAry(28).Length > 0 Then

                    varwkRtnStr = varwkRtnStr & "        <user_area_1>"
                    ' User areas are taken raw, not cleaned, so their tabs, line breaks and
                    ' surrounding spaces go into the XML and count toward the 200-byte limit.
                    varwkOutStr = varGetAry(28)
                    If funcLenB(varwkOutStr) <= 200 Then
                        varwkRtnStr = varwkRtnStr & varwkOutStr
                    Else
                        varwkRtnErrMsg = varwkRtnErrMsg & "ユーザーエリア１は 200 Byte 以下です" & vbCrLf
                    End If
                    varwkRtnStr = varwkRtnStr & "</user_area_1>" & vbCrLf

                End If

                If varGetAry(29).Length > 0 Then

                    varwkRtnStr = varwkRtnStr & "        <user_area_2>"
                    varwkOutStr = varGetAry(29)
                    If funcLenB(varwkOutStr) <= 200 Then
                        varwkRtnStr = varwkRtnStr & varwkOutStr
                    Else
                        varwkRtnErrMsg = varwkRtnErrMsg & "ユーザーエリア２は 200 Byte 以下です" & vbCrLf
                    End If
                    varwkRtnStr = varwkRtnStr & "</user_area_2>" & vbCrLf

                End If

                If varGetAry(30).Length > 0 Then

                    varwkRtnStr = varwkRtnStr & "        <user_area_3>"
                    varwkOutStr = varGetAry(30)
                    If funcLenB(varwkOutStr) <= 200 Then
                        varwkRtnStr = varwkRtnStr & varwkOutStr
                    Else
                        varwkRtnErrMsg = varwkRtnErrMsg & "ユーザーエリア３は 200 Byte 以下です" & vbCrLf
                    End If
                    varwkRtnStr = varwkRtnStr & "</user_area_3>" & vbCrLf

                End If

                varwkRtnStr = varwkRtnStr & "    </memo>" & vbCrLf

            End If

            ' The version block is always written. Its value must be exactly three one-byte
            ' characters, and no character-set check follows.
            varwkRtnStr = varwkRtnStr & "    <version>" & vbCrLf
            varwkRtnStr = varwkRtnStr & "        <cm_meta_version_number>"
            varwkOutStr = funcElementLineSpaceProcessing(varGetAry(31))
            If funcLenB(varwkOutStr) = 3 And varwkOutStr.Length = 3 Then
                varwkRtnStr = varwkRtnStr & varwkOutStr
            Else
                varwkRtnErrMsg = varwkRtnErrMsg & "メタデータバージョンは 3 Byte 必須です" & vbCrLf
            End If
            varwkRtnStr = varwkRtnStr & "</cm_meta_version_number>" & vbCrLf
            varwkRtnStr = varwkRtnStr & "    </version>" & vbCrLf
            varwkRtnStr = varwkRtnStr & "</CM_meta_data>" & vbCrLf

            ' The caller gets one of two results: the full XML, or "Error" plus CRLF followed by
            ' every collected message. The partly built XML is never returned with errors.
            If varwkRtnErrMsg.Length > 0 Then
                varwkInStr = "Error" & vbCrLf & varwkRtnErrMsg
            Else
                varwkInStr = varwkRtnStr
            End If

            '			//	作成した"メタデータXML文字列"を返す
            Return varwkInStr
        Catch ex As Exception
            ' An exception, such as from fewer than 32 arguments or a Nothing entry, is only
            ' written to the debug output. The function then ends without a Return, so the caller
            ' gets Nothing.
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")

        Finally

        End Try
    End Function
    ''' <summary>
    ''' This returns the Shift_JIS byte count, where one-byte characters count 1 and two-byte
    ''' characters count 2. For example, "AB" gives 2 and "ＡＢ" gives 4. On an exception the function
    ''' ends without a Return, so it yields 0.
    ''' </summary>
    Public Shared Function funcLenB(ByVal strGet As String) As Integer
        Try
            'Shift JISのバイト数を返す
            Return System.Text.Encoding.GetEncoding(932).GetByteCount(strGet)
        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")
        Finally

        End Try
    End Function
    ''' <summary>
    ''' The value is trimmed, then every CR, LF and tab is removed, including those in the middle,
    ''' and then it is trimmed again. The second trim removes spaces that the removals exposed. For
    ''' example, " A", tab, "B ", CR, LF becomes "AB".
    ''' </summary>
    Public Function funcElementLineSpaceProcessing(ByVal strGet As String) As String
        Try
            Dim varwkRtnStr As String

            varwkRtnStr = Trim(strGet)
            varwkRtnStr = varwkRtnStr.Replace(vbCr, "") '	CR除去
            varwkRtnStr = varwkRtnStr.Replace(vbLf, "") '	LF除去
            varwkRtnStr = varwkRtnStr.Replace(vbTab, "") '	TAB除去
            varwkRtnStr = Trim(varwkRtnStr)
            Return varwkRtnStr

        Catch ex As Exception

        Finally

        End Try
    End Function

    ''' <summary>
    ''' As in frmMain_Resize, only the Normal state is stored, so a minimized or maximized window
    ''' does not replace the size and position to restore.
    ''' </summary>
    Private Sub frmMain_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
        '-----------------------------------------------------------------------------
        '	フォームMove時
        '
        '	□処理
        '	1.ウィンドウ サイズついて
        '		1-1.初期読み込み済みであれば
        '		　ウィンドウの新しいサイズとポジションを記録

        '-----------------------------------------------------------------------------
        Try
            ' varpubMeShown is False until frmMain_Shown ends, so the moves made while the saved
            ' position is restored are not written back too early.
            If varpubMeShown = True And Me.WindowState = FormWindowState.Normal Then
                '------------------------------------------------------
                '	ウィンドウサイズ・ボジション記録
                '------------------------------------------------------
                My.Settings.frmMain_width = Me.Width
                My.Settings.frmMain_height = Me.Height
                My.Settings.frmMain_top = Me.Top
                My.Settings.frmMain_left = Me.Left
            End If

        Catch ex As Exception

        Finally

        End Try
    End Sub

    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        '-----------------------------------------------------------------------------
        '	フォームResize時
        '
        '	□処理
        '	1.フォーム最小サイズについて
        '		1-1.最小サイズより小さい場合フォーム最小サイズに
        '
        '	2.再描画処理
        '	　コード記述に伴う画面描画部品の再配置
        '
        '	3.ウィンドウ サイズついて
        '		3-1.新しいサイズとポジションを記録	※最小化されていない場合

        '-----------------------------------------------------------------------------
        Try
            With Me
                ' Minimum sizes are not enforced while the window is minimized, since its reported
                ' size is not the restored size.
                If .WindowState <> FormWindowState.Minimized Then
                    '------------------------------------------------------
                    '	最小サイズより小さい場合
                    '	フォーム最小サイズに
                    '------------------------------------------------------
                    If .Width < 780 Then
                        ' Setting Width or Height inside the Resize handler raises Resize again.
                        ' The nested call finds the size already at the minimum and makes no
                        ' change.
                        .Width = 780
                    End If
                    If .Height < 620 Then
                        .Height = 620
                    End If
                End If

                ' Before Shown ends, layout is left to the Paint handler and to the explicit call
                ' in frmMain_Shown.
                If varpubMeShown = True Then
                    ' Suspending layout around the relayout lets the many control moves apply in
                    ' one layout pass.
                    .SuspendLayout()
                    Call subprvReDrawLayout()
                    .ResumeLayout()

                    ' Only Normal bounds are saved, so a maximized size never replaces the size
                    ' the window returns to.
                    If Me.WindowState = FormWindowState.Normal Then
                        '------------------------------------------------------
                        '	ウィンドウサイズ・ボジション記録
                        '------------------------------------------------------
                        My.Settings.frmMain_width = Me.Width
                        My.Settings.frmMain_height = Me.Height
                        My.Settings.frmMain_top = Me.Top
                        My.Settings.frmMain_left = Me.Left
                    End If
                End If
            End With

        Catch ex As Exception

        Finally

        End Try
    End Sub

    ''' <summary>
    ''' The order matters here. The saved size and position are restored while varpubMeShown is
    ''' still False, so the Resize and Move events this causes neither save bounds nor lay out. One
    ''' explicit layout follows, and only then is the flag set.
    ''' </summary>
    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        '-----------------------------------------------------------------------------
        '	FORMの表示された時に1度だけ発生するイベント
        '
        '	□処理
        '	1.コード記述に伴う画面描画部品の画面初期表示設定を行う
        '
        '-----------------------------------------------------------------------------

        Try

            '------------------------------------------------------
            '	画面初期表示設定　部品個別対応
            '------------------------------------------------------
            txtbMetadataSaveChk01.Text = "0"
            txtbSettingSaveChk01.Text = "0"
            txtbCode_ChkAddRow.Text = "-1"
            txtbCode_ChkChengeRow.Text = "-1"

            ' Only positive saved values are applied, so a stored 0 keeps the designer size. For
            ' position, a 0 or negative Top or Left is also ignored.
            If My.Settings.frmMain_width > 0 Then
                '------------------------------------------------------
                '	ウィンドウサイズ変更
                '------------------------------------------------------
                Me.Width = My.Settings.frmMain_width
            End If
            If My.Settings.frmMain_height > 0 Then
                '------------------------------------------------------
                '	ウィンドウサイズ変更
                '------------------------------------------------------
                Me.Height = My.Settings.frmMain_height
            End If
            If My.Settings.frmMain_top > 0 Then
                '------------------------------------------------------
                '	ウィンドウポジション変更
                '------------------------------------------------------
                Me.Top = My.Settings.frmMain_top
            End If
            If My.Settings.frmMain_left > 0 Then
                '------------------------------------------------------
                '	ウィンドウポジション変更
                '------------------------------------------------------
                Me.Left = My.Settings.frmMain_left
            End If

            ' This explicit call is needed because the Resize events raised by the restore above
            ' skipped relayout while the flag was False.
            Call subprvReDrawLayout()

            '------------------------------------------------------
            '	初期読込済み設定
            '------------------------------------------------------
            varpubMeShown = True

        Catch ex As Exception

        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Relayout is skipped while the window is minimized. Otherwise it sizes the metadata grid, the
    ''' two columns of metadata text boxes and the code grid to their containers.
    ''' </summary>
    Private Sub subprvReDrawLayout()
        '-----------------------------------------------------------------------------
        '	画面リサイズ時の再配置
        '-----------------------------------------------------------------------------
        Try
            With Me
                '------------------------------------------------------
                '	ウィンドウが最小化されていない時
                '------------------------------------------------------
                If .WindowState <> FormWindowState.Minimized Then

                    ' Setting the splitter from the container height keeps the lower panel at
                    ' about varpubSpltcTabpgMetaData_Panel2_Height as the window grows, so the
                    ' grid in the upper panel takes the extra space.
                    With .spltcTabpgMetaData
                        '------------------------------------------------------
                        '	スプリッターの位置を変更する
                        '------------------------------------------------------
                        .SplitterDistance = .Height - varpubSpltcTabpgMetaData_Panel2_Height
                    End With

                    With .grddatMetaData
                        '------------------------------------------------------
                        '	メタデータ表示
                        '	Pan1側DataGridViewコントロール
                        '------------------------------------------------------
                        .Top = .Top
                        .Left = varpubSpacer
                        ' The grid keeps a varpubSpacer margin on both sides. For example, with a
                        ' Panel1 width of 700 and a spacer of 8, it sits at Left 8 and is 684
                        ' wide.
                        .Width = spltcTabpgMetaData.Panel1.Width - varpubSpacer * 2
                        .Height = spltcTabpgMetaData.Panel1.Height - .Top - varpubSpacer
                    End With

                    With .spltcTabpgMetaDataSub01
                        '------------------------------------------------------
                        '	メタデータ表示TextBoxコントロール
                        '	Pan1側（左側）パネル幅に合わせる
                        '	Pan2側（右側）パネル幅に合わせる
                        '	スプリッターの位置を変更する
                        '------------------------------------------------------
                        .SplitterDistance = .Width \ 2

                        ' The sub-splitter is first centred with integer division, so a width of
                        ' 901 gives 450. Text box 1 then fills the left panel from its own Left
                        ' minus the spacer, and boxes 2 to 20 copy its width.
                        txtbMetaData_Line01.Width = .Panel1.Width - txtbMetaData_Line01.Left - varpubSpacer
                        txtbMetaData_Line02.Width = txtbMetaData_Line01.Width
                        txtbMetaData_Line03.Width = txtbMetaData_Line01.Width
                        txtbMetaData_Line04.Width = txtbMetaData_Line01.Width
                        txtbMetaData_Line05.Width = txtbMetaData_Line01.Width
                        txtbMetaData_Line06.Width = txtbMetaData_Line01.Width
                        txtbMetaData_Line07.Width = txtbMetaData_Line01.Width
                        txtbMetaData_Line08.Width = txtbMetaData_Line01.Width
                        txtbMetaData_Line09.Width = txtbMetaData_Line01.Width
                        txtbMetaData_Line10.Width = txtbMetaData_Line01.Width
                        txtbMetaData_Line11.Width = txtbMetaData_Line01.Width
                        txtbMetaData_Line12.Width = txtbMetaData_Line01.Width
                        txtbMetaData_Line13.Width = txtbMetaData_Line01.Width
                        txtbMetaData_Line14.Width = txtbMetaData_Line01.Width
                        txtbMetaData_Line15.Width = txtbMetaData_Line01.Width
                        txtbMetaData_Line16.Width = txtbMetaData_Line01.Width
                        txtbMetaData_Line17.Width = txtbMetaData_Line01.Width
                        txtbMetaData_Line18.Width = txtbMetaData_Line01.Width
                        txtbMetaData_Line19.Width = txtbMetaData_Line01.Width
                        txtbMetaData_Line20.Width = txtbMetaData_Line01.Width
                        ' Boxes 21 to 32 make up the right column. They copy box 21's width, which
                        ' is taken from Panel2, so both columns stay equal only if their Left
                        ' offsets match.
                        txtbMetaData_Line21.Width = .Panel2.Width - txtbMetaData_Line21.Left - varpubSpacer
                        txtbMetaData_Line22.Width = txtbMetaData_Line21.Width
                        txtbMetaData_Line23.Width = txtbMetaData_Line21.Width
                        txtbMetaData_Line24.Width = txtbMetaData_Line21.Width
                        txtbMetaData_Line25.Width = txtbMetaData_Line21.Width
                        txtbMetaData_Line26.Width = txtbMetaData_Line21.Width
                        txtbMetaData_Line27.Width = txtbMetaData_Line21.Width
                        txtbMetaData_Line28.Width = txtbMetaData_Line21.Width
                        txtbMetaData_Line29.Width = txtbMetaData_Line21.Width
                        txtbMetaData_Line30.Width = txtbMetaData_Line21.Width
                        txtbMetaData_Line31.Width = txtbMetaData_Line21.Width
                        txtbMetaData_Line32.Width = txtbMetaData_Line21.Width
                    End With

                    With .grddatCode
                        '------------------------------------------------------
                        '	メタデータコード表示
                        '	DataGridViewコントロール
                        '------------------------------------------------------
                        .Top = .Top
                        .Left = .Left
                        ' The code grid keeps its designer Top and Left and stretches to the tab
                        ' page, leaving varpubSpacer at the right and bottom.
                        .Height = tabpgCode.Height - .Top - varpubSpacer
                        .Width = tabpgCode.Width - .Left - varpubSpacer
                    End With


                End If
            End With

        Catch ex As Exception

        Finally

        End Try
    End Sub

    Private Sub frmMain_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Validated
        '-----------------------------------------------------------------------------
        '	フォーム検証後に発生する
        '
        '	□処理
        '	1.コントロール操作は無し
        '
        '-----------------------------------------------------------------------------
    End Sub

    Private Sub spltcTabpgMetaDataSub01_Paint(sender As Object, e As PaintEventArgs) Handles spltcTabpgMetaDataSub01.Paint
        Try

            ' Layout runs here only until varpubMeShown is set, so painting before Shown uses the
            ' sized layout; after that, Resize handles layout.
            If varpubMeShown = False Then
                ' Paint can fire many times before Shown ends. Each time, the layout reruns inside
                ' a single suspended layout pass.
                Me.SuspendLayout()
                Call subprvReDrawLayout()
                Me.ResumeLayout()
            End If

        Catch ex As Exception

        Finally

        End Try
    End Sub

    Private Sub textbSettingHostName_TextChanged(sender As Object, e As EventArgs) Handles textbSettingHostName.TextChanged
        Try
            ' Any change to the host, schema, ID, password or prefix boxes sets the
            ' unsaved-settings marker to "1". TextChanged also fires when code sets the Text, not
            ' only for user typing. frmMain_Shown resets the marker to "0".
            txtbSettingSaveChk01.Text = "1"

        Catch ex As Exception

        End Try
    End Sub

    Private Sub textbSettingSchema_TextChanged(sender As Object, e As EventArgs) Handles textbSettingSchema.TextChanged
        Try
            txtbSettingSaveChk01.Text = "1"

        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")

        End Try
    End Sub

    Private Sub textbSettingID_TextChanged(sender As Object, e As EventArgs) Handles textbSettingID.TextChanged
        Try
            txtbSettingSaveChk01.Text = "1"

        Catch ex As Exception

        End Try
    End Sub

    Private Sub textbSettingPW_TextChanged(sender As Object, e As EventArgs) Handles textbSettingPW.TextChanged
        Try
            txtbSettingSaveChk01.Text = "1"

        Catch ex As Exception

        End Try
    End Sub

    Private Sub textbSettingPrefix_TextChanged(sender As Object, e As EventArgs) Handles textbSettingPrefix.TextChanged
        Try
            txtbSettingSaveChk01.Text = "1"

        Catch ex As Exception

        End Try
    End Sub

    Private Sub tabpgSetting_Paint(sender As Object, e As PaintEventArgs) Handles tabpgSetting.Paint

    End Sub

    ''' <summary>
    ''' Each time the settings tab passes validation, funcSettingGet is called with an empty string
    ''' to refresh the displayed settings. A failure is only written to the debug output.
    ''' </summary>
    Private Sub tabpgSetting_Validated(sender As Object, e As EventArgs) Handles tabpgSetting.Validated
        '-----------------------------------------------------------------------------
        '	□処理
        '	1.設定値読み込み
        '
        '-----------------------------------------------------------------------------
        Try
            '------------------------------------------------------
            '	設定値の表示更新処理
            '------------------------------------------------------
            Call funcSettingGet("")

        Catch ex As Exception
            Debug.WriteLine("========▼▼▼▼========")
            Debug.WriteLine("ex-|" & ex.ToString & "|-")
            Debug.WriteLine("========▲▲▲▲========")

        End Try
    End Sub

End Class
