''' <summary>
''' Validates input strings against a DataInfo's requirement flag, character-type bitmask and byte
''' size, and checks fixed-format latitude and longitude strings. CheckValue runs three checks in
''' order and returns the ComData code of the first one that fails: empty-when-required, the
''' character set via IsUsableCharacters, then Shift_JIS byte length via LenB. IsUsableCharacters
''' sorts each character into an ASCII class by code point and tests it against the mode bits. When
''' bit 1 is set, other characters are encoded as ISO-2022-JP and IsUntilJISKanjiLevel2 tests their
''' JIS row and column. All members are Shared and keep no state between calls.
''' </summary>
Public Class Validation


  ''' <summary>
  ''' チェックを行う
  ''' </summary>
  ''' <param name="value">チェック対象の値</param>
  ''' <param name="info">チェック属性</param>
  ''' <returns></returns>
  ''' <remarks>正常=0、文字数サイズエラー=3、未整備文字エラー=2、無入力エラー=1</remarks>
  Public Overloads Shared Function CheckValue(ByVal value As String, ByVal info As DataInfo) As Short

    ' Whitespace-only input counts as empty for a required field. A value that is not required and
    ' empty passes every later check, because it has no characters and zero bytes.
    If info.Require = DataInfo.enmRequirement.reqMust Then
      If value.Trim = "" Then
        Return ComData.VAL_NONWRITE_ERROR
      End If
    End If

    '文字種チェック
    Dim Errlist As New List(Of String)
    ' Only the Boolean result is used here; the list of failing characters is discarded.
    If IsUsableCharacters(value, CShort(info.Type), Errlist) = False Then
      Return ComData.VAL_NOTUSEDCHAR_ERROR
    End If

    '文字数サイズ(バイト数)
    If info.Size < LenB(value) Then
      ' Size is measured in Shift_JIS bytes, so a full-width character counts two: "あa" is 3 bytes
      ' and fails when info.Size is 2.
      Return ComData.VAL_OVERLENGTH_ERROR
    End If

    Return ComData.VAL_NO_ERROR

  End Function

  Public Shared Function LenB(ByVal stTarget As String) As Integer
    Return System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(stTarget)
  End Function

  ''' <summary>
  ''' 指定された文字列の全文字がモードで定められた外字以外の文字コード範囲内にあるかを判定する
  ''' </summary>
  ''' <param name="target"></param>
  ''' <param name="mode">ビット単位で設定
  '''                              1:漢字：JIS第2水準以内(JIS X第0212は含まれません)(JIS X 0208 - 78,83)
  '''                                  :Unicodeコードポイント　U+FF61-U+FF9FまでのJIS X 0201半角カナ記号をエラーとする
  '''                              2:半角大文字英語(0x41-0x5a)
  '''                              4:半角小文字英語(0x61-0x7a)
  '''                              8:半角数字(0x30-0x39)
  '''                            +16:半角記号(0x20-0x2f,0x3a-0x40,0x5b-0x60,0x7b-0x7d)
  '''                            +32:ハイフン,ピリオド(0x2e,0x2d)</param>
  ''' <param name="errlist">エラー文字列</param>
  ''' <returns>true:すべて包含、False:いずれか不適</returns>
  ''' <remarks></remarks>
  Public Shared Function IsUsableCharacters(ByVal target As String, ByVal mode As Short, ByRef errlist As List(Of String)) As Boolean

    ' The list holds only this call's failures, one entry per failing occurrence, so duplicates
    ' are kept.
    errlist.Clear()

    'エンコーディング
    Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("iso-2022-jp")
    Dim num As Integer = target.Length
    For i As Integer = 0 To num - 1
      Dim tgt As String = target.Substring(i, 1)
      ' Each UTF-16 code unit is checked on its own, so a surrogate pair is handled as two halves.
      Dim uni As Integer = AscW(tgt.Chars(0))

      Dim sw As Boolean = False
      Dim tmpbytes As Byte()
      ' Select Case takes the first matching case, so digits never reach the second range even
      ' though &H2F To &H60 would cover them. For example, mode 8 accepts "A" and "-" because 8 is
      ' inside mask 12, while "a" needs bit 4.
      Select Case uni
        Case &H30 To &H39 '0-9
          If (mode And 14) <> 0 Then
            sw = True
          End If
        Case &H20 To &H2D, &H2F To &H60, &H7B To &H7E 'sp!"#$%&'()*+,-/:;<=>?@A-Z[\]^_`{|}~
          If (mode And 12) <> 0 Then
            sw = True
          End If
        Case &H61 To &H7A 'a-z
          If (mode And 4) <> 0 Then
            sw = True
          End If
        ' A period is accepted for every mode, including 0.
        Case &H2E '.
          '.は上記のいずれにもマッチしない
          sw = True
      End Select

      If sw Then
        Continue For
      End If

      '他の文字
      If (mode And 1) = 0 Then
        ' Without bit 1, every character not accepted above fails, including ASCII the mask
        ' rejected, such as "a" under mode 8.
        errlist.Add(tgt)
      Else
        '半角カナ記号
        If IsHalfKatakanaPunctuation(tgt) Then
          ' Half-width katakana and punctuation fail even when kanji are allowed.
          errlist.Add(tgt)
        Else
          ' A JIS X 0208 character encodes as ESC $ B, two data bytes and ESC ( B, which is 8
          ' bytes in all.
          tmpbytes = enc.GetBytes(tgt)

          ' A one-byte result is ASCII that the mask rejected, for example "a" under mode 1.
          If tmpbytes.Length = 1 Then
            errlist.Add(tgt)
          Else
            ' Passing False rejects full-width digits and Latin letters in row 3.
            If IsUntilJISKanjiLevel2(tmpbytes, False) = False Then
              errlist.Add(tgt)
            End If
          End If
        End If
      End If

    Next i

    '戻り値
    If errlist.Count = 0 Then
      ' An empty target has no failures and returns True.
      Return True
    Else
      Return False
    End If

  End Function
  ''' <summary>
  ''' Unicodeコードポイント U+FF61-U+FF9F(JIS X 0201半角カナ記号)を判定する
  ''' </summary>
  ''' <param name="target"></param>
  ''' <returns>true:JIS X 0201半角カナ記号である,false:JIS X 0201半角カナ記号ではない</returns>
  ''' <remarks></remarks>
  Private Shared Function IsHalfKatakanaPunctuation(target As String) As Boolean

    ' The anchors and + require every character to be in range, so an empty string does not match.
    Return New System.Text.RegularExpressions.Regex("^[\uFF61-\uFF9F]+$").IsMatch(target)

  End Function
  ''' <summary>
  ''' JIS第2水準以内(JIS X 0208 - 78,83)に収まる漢字か判定する
  ''' </summary>
  ''' <param name="targetBytes">ISO-2022-JPバイナリ配列</param>
  ''' <param name="allowRow03">true:区点コード03-16～03-25、03-33～03-58、03-65～03-90ならばtrue
  '''                           false:区点コード03-16～03-25、03-33～03-58、03-65～03-90ならばfalse</param>
  ''' <returns>
  ''' true:JIS第2水準以内(JIS X 0208 - 78,83)に収まる漢字です。
  ''' false:JIS第2水準以内でない文字、または対象のバイト数が8ではありません。
  ''' </returns>
  ''' <remarks></remarks>
  Public Shared Function IsUntilJISKanjiLevel2(ByVal targetBytes() As Byte, allowRow03 As Boolean)

    ' Only the 8-byte escape-wrapped form is accepted; bytes 3 and 4 are the row and column each
    ' offset by &H20.
    If targetBytes.Length <> 8 Then Return False

    ' For example, "あ" encodes as &H24 &H22, which gives row 4, column 2, and is accepted as
    ' hiragana.
    Dim row As Integer = targetBytes(3) - &H20
    Dim col As Integer = targetBytes(4) - &H20

    Select Case row
      Case 1
        '記号
        If col >= 1 AndAlso col <= 94 Then
          Return True
        End If
      Case 2
        '記号
        If col >= 1 AndAlso col <= 14 Then
          Return True
        ElseIf col >= 26 AndAlso col <= 33 Then
          Return True
        ElseIf col >= 42 AndAlso col <= 48 Then
          Return True
        ElseIf col >= 60 AndAlso col <= 74 Then
          Return True
        ElseIf col >= 82 AndAlso col <= 89 Then
          Return True
        ElseIf col = 94 Then
          Return True
        End If

      Case 3
        '数字
        If col >= 16 AndAlso col <= 25 Then
          Return allowRow03
        ElseIf col >= 33 AndAlso col <= 58 Then
          Return allowRow03
        ElseIf col >= 65 AndAlso col <= 90 Then
          Return allowRow03
        End If

      Case 4
        'ひらがな
        If col >= 1 AndAlso col <= 83 Then
          Return True
        End If

      Case 5
        'カタカナ
        If col >= 1 AndAlso col <= 86 Then
          Return True
        End If

      Case 6
        'ギリシャ文字
        If col >= 1 AndAlso col <= 24 Then
          Return True
        ElseIf col >= 33 AndAlso col <= 56 Then
          Return True
        End If

      Case 7
        'キリル文字
        If col >= 1 AndAlso col <= 33 Then
          Return True
        ElseIf col >= 49 AndAlso col <= 81 Then
          Return True
        End If

      Case 8
        '罫線
        If col >= 1 AndAlso col <= 32 Then
          Return True
        End If

      ' Rows 9–15 and rows above 84 match no branch and fall through to False. Rows 16–47 are
      ' level-1 kanji and rows 48–84 are level-2 kanji.
      Case Else
        '漢字
        If row >= 16 AndAlso row <= 46 Then
          If col >= 1 And col <= 94 Then
            Return True
          End If
        ElseIf row = 47 Then
          If col >= 1 AndAlso col <= 51 Then
            Return True
          End If
        ElseIf row >= 48 AndAlso row <= 83 Then
          If col >= 1 AndAlso col <= 94 Then
            Return True
          End If
        ElseIf row = 84 Then
          If col >= 1 AndAlso col <= 6 Then
            Return True
          End If
        End If
    End Select

    Return False

  End Function

  ''' <summary>
  ''' Only uppercase letters, digits, underscore and period are allowed. An empty string contains no
  ''' disallowed character and returns True.
  ''' </summary>
  Private Shared Function chkFileName(ByVal value As String) As Boolean

    Dim r As New System.Text.RegularExpressions.Regex("[^A-Z0-9_\.]")

    If r.IsMatch(value) = True Then
      Return False
    Else
      Return True
    End If

  End Function

  ''' <summary>
  ''' The value must be exactly two integer digits, a period and six decimals: "35.681236" passes
  ''' and "5.681236" fails. Any mismatch returns VAL_OVERLENGTH_ERROR.
  ''' </summary>
  Public Overloads Shared Function chkLatitude(ByVal value As String) As Short
    Dim r As New System.Text.RegularExpressions.Regex("^[0-9]{2}\.[0-9]{6}$")
    If r.IsMatch(value) = True Then
      Return ComData.VAL_NO_ERROR
    Else
      Return ComData.VAL_OVERLENGTH_ERROR
    End If
  End Function

  ''' <summary>
  ''' Only the format is checked, three digits, a period and six decimals, so "139.767125" passes
  ''' and "999.000000" also passes.
  ''' </summary>
  Public Overloads Shared Function chkLongitude(ByVal value As String) As Short
    Dim r As New System.Text.RegularExpressions.Regex("^[0-9]{3}\.[0-9]{6}$")
    If r.IsMatch(value) = True Then
      Return ComData.VAL_NO_ERROR
    Else
      Return ComData.VAL_OVERLENGTH_ERROR
    End If
  End Function

End Class
