' Converts text between Shift_JIS codes, UTF-16 code points and MJ numbers held in three in-memory
' tables, and shows each stage in text boxes on this form and on the frmShiftJISGaiji and
' frmUnicodeGaiji forms. Form load fills the tables, and every later lookup is a LINQ scan over
' those arrays in which the last matching row wins. The Shift_JIS path encodes input with code
' page 932 and swaps codes in F040–F9FC for MJ numbers. The Unicode path splits text into elements
' and classifies each hex code. Both then expand "MJ" plus six digits back into characters, and
' two check boxes choose the plain or "Gaiji" variant.
Imports System.IO
Imports System.Text.RegularExpressions

Public Class Form1

    ''' <summary>
    ''' One row of the MJ table built by MJ601Split. dicUnicode joins the UCS and IVS source fields
    ''' with "_:U+", and the two map fields are always stored empty. Lookups compare dicMJ exactly,
    ''' compare dicUCS against "U+" plus an uppercase hex code, and compare dicIVS exactly.
    ''' </summary>
    Private Class MJDataMap
        Public dicID As String
        Public dicUnicode As String
        Public dicMJ As String
        Public dicKoseki As String
        Public dicJuuki As String
        Public dicUCS As String
        Public dicIVS As String
        Public dicMapUCS As String
        Public dicMapPUP As String

        Public Sub New(ByVal id As String, ByVal unicode As String, ByVal mj As String, ByVal koseki As String, ByVal juuki As String, ByVal ucs As String, ByVal ivs As String, ByVal m_ucs As String, ByVal m_pup As String)
            Me.dicID = id
            Me.dicUnicode = unicode
            Me.dicMJ = mj
            Me.dicKoseki = koseki
            Me.dicJuuki = juuki
            Me.dicUCS = ucs
            Me.dicIVS = ivs
            Me.dicMapUCS = m_ucs
            Me.dicMapPUP = m_pup
        End Sub

    End Class

    ''' <summary>
    ''' One row of the hentaigana table built by HentaiganaSplit, stored in source field order.
    ''' dicMJ is matched exactly. dicUnicode is matched by substring and has its first two
    ''' characters dropped when used as a code. dicOnka is matched by substring against a single
    ''' kana.
    ''' </summary>
    Private Class Hentaigana
        Public dicID As String
        Public dicMJ As String
        Public dicCharName As String
        Public dicUnicode As String
        Public dicMoji As String
        Public dicMojiUnicode As String
        Public dicOnka As String
        Public dicKoseki As String
        Public dicGaku As String

        Public Sub New(ByVal id As String, ByVal mj As String, ByVal charname As String, ByVal unicode As String, ByVal moji As String, ByVal mojiunicode As String, ByVal onka As String, ByVal koseki As String, ByVal gaku As String)
            Me.dicID = id
            Me.dicMJ = mj
            Me.dicCharName = charname
            Me.dicUnicode = unicode
            Me.dicMoji = moji
            Me.dicMojiUnicode = mojiunicode
            Me.dicOnka = onka
            Me.dicKoseki = koseki
            Me.dicGaku = gaku
        End Sub

    End Class

    ''' <summary>
    ''' One row of the Shift_JIS gaiji table. dicS932 holds the Shift_JIS code as hex text and keys
    ''' the Shift_JIS lookups. dicUnicode keys the private-use lookups, and dicMJ is the value most
    ''' of them return.
    ''' </summary>
    Private Class Shift932Gaiji
        Public dicID As String
        Public dicS932 As String
        Public dicUnicode As String
        Public dicMJ As String

        Public Sub New(ByVal id As String, ByVal s932 As String, ByVal unicode As String, ByVal mj As String)
            Me.dicID = id
            Me.dicS932 = s932
            Me.dicUnicode = unicode
            Me.dicMJ = mj
        End Sub

    End Class

    ''' <summary>
    ''' Filled once by MJ601Split and only read afterwards. While it is Nothing, building a List
    ''' from it throws, and each lookup over it catches that and returns "".
    ''' </summary>
    Dim arrayMJMap As MJDataMap()
    ''' <summary>
    ''' Filled by HentaiganaSplit. It is read by the MJ-to-Unicode search for numbers 90001–90299,
    ''' by the supplementary kana lookup in MJNumberCheck and by the on'ka search behind the kana
    ''' input buttons.
    ''' </summary>
    Dim arrayHentaigana As Hentaigana()
    ''' <summary>
    ''' Replaced wholesale by each of the three CSV loaders, so every Shift_JIS and private-use
    ''' lookup uses whichever file was read most recently.
    ''' </summary>
    Dim arrayShift932Gaiji As Shift932Gaiji()
    ''' <summary>
    ''' Mirrors cbMJGaiji; btUTF16_Click reads it to choose UnicodeGaiji2MJGaiji instead of
    ''' UnicodeGaiji2MJ.
    ''' </summary>
    Dim blMJGaiji As Boolean = False
    ''' <summary>
    ''' Mirrors cbShiftJISGaiji; btShiftJIS_Click reads it to choose ASCIIHankakuKanaGaiji instead
    ''' of ASCIIHankakuKana.
    ''' </summary>
    Dim blShiftJISGaiji As Boolean = False

    '///////////////////////////////////////////////////////////////////////////////////
    '           　　　　　　　起動
    '///////////////////////////////////////////////////////////////////////////////////
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The three loaders must run before any conversion because every lookup reads the arrays
        ' they fill. Each loader catches its own errors, so a failed load shows a message and the
        ' form still opens with that table empty or partly filled.
        Try
            MJ601Split()
            HentaiganaSplit()
            CSVTXTReadSplit()
            ' The paired Select calls focus each box and then put its caret after its existing
            ' text. Focus ends on tbUnicodeCode because that is the last control selected.
            tb1.Select()
            tbShiftJISCode.Select()
            tb1.Select(tb1.Text.Length, 0)
            tbShiftJISCode.Select(tbShiftJISCode.Text.Length, 0)
            lbFont.Text = "[フォント名] IPAmj明朝 24"
            btShiftJISCharacter.Select()
            tbUnicodeCode.Select()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub MJ601Split()
        Try
            Dim buffer As String = ""
            Dim totalCount As Integer = 0
            Dim count As Integer = 0

            ' Each pass reads TextData from one of three data holders and appends its records. The
            ' finished array therefore holds the three sources back to back, in this order.
            For i = 0 To 2
                '変換する元の文字列 
                Select Case i
                    Case 0
                        Dim MJ601 = New MJ601_01()
                        buffer = MJ601.TextData
                    Case 1
                        Dim MJ601 = New MJ601_02()
                        buffer = MJ601.TextData
                    Case 2
                        Dim MJ601 = New MJ601_03()
                        buffer = MJ601.TextData
                End Select

                ' Carriage returns are removed so line breaks in the data do not end up inside
                ' field values. Records are then separated by "/" and fields by ",".
                buffer = buffer.Replace(vbCr, "")
                '分割する
                Dim stRecord As String() = buffer.Split("/"c)
                ' totalCount is the running total of records, and ReDim Preserve grows the array
                ' to that size while keeping earlier rows. For example, 3 records then 5 give
                ' bounds 0 to 7, and the second source is written at 3 to 7 through count, which
                ' carries across passes.
                totalCount += stRecord.Length
                ReDim Preserve arrayMJMap(totalCount - 1)

                For cnt As Integer = 0 To stRecord.Length - 1
                    Dim stFields As String() = stRecord(cnt).Split(","c)

                    ' Source fields are id, MJ, koseki, juuki, UCS and IVS; the constructor takes
                    ' the composite Unicode text second. A record with fewer than six fields, such
                    ' as an empty one after a trailing "/", throws here. The catch then shows the
                    ' message, and the rows already stored stay while later slots remain Nothing.
                    arrayMJMap(count) = New MJDataMap(stFields(0), stFields(4) & "_:U+" & stFields(5),
                            stFields(1), stFields(2), stFields(3),
                            stFields(4), stFields(5), "", "")
                    count += 1
                Next
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub HentaiganaSplit()
        Try

            Dim MJIH = New MJIH00201()

            ' There is a single source here. Carriage returns are dropped, records are split on
            ' "/" and fields on ",", as in MJ601Split.
            Dim stHentaigana As String = MJIH.TextData.Replace(vbCr, "")
            Dim stRecord As String() = stHentaigana.Split("/"c)
            ' The array is sized to the record count without Preserve, so any earlier hentaigana
            ' content is discarded.
            ReDim arrayHentaigana(stRecord.Length - 1)

            For cnt As Integer = 0 To stRecord.Length - 1
                Dim stFields As String() = stRecord(cnt).Split(","c)
                ' Nine fields are taken in source order. A record with fewer fields throws and
                ' ends the load at that point through the catch.
                arrayHentaigana(cnt) = New Hentaigana(stFields(0), stFields(1), stFields(2), stFields(3),
                            stFields(4), stFields(5), stFields(6), stFields(7), stFields(8))
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub CSVTXTReadSplit()
        Try

            ' The relative path is resolved against the process's current directory, and the file
            ' is read as UTF-8.
            Dim filePath As String = ".\data\ShiftJIS_Unicode_Gaiji.csv"
            Dim fileEncoding As System.Text.Encoding = System.Text.Encoding.UTF8
            Dim stString As String = System.IO.File.ReadAllText(filePath, fileEncoding)

            Dim buffer As String = stString.Replace(vbCr, "")
            Dim stRecord As String() = buffer.Split(vbLf)
            ' Splitting on LF leaves an empty element after a final newline, and the upper bound
            ' of Length minus 2 drops the last element. For example, "a\nb\n" splits into three
            ' pieces and gives two rows, but a file without a trailing newline loses its last real
            ' row.
            ReDim arrayShift932Gaiji(stRecord.Length - 1 - 1)

            For cnt = 0 To stRecord.Length - 1 - 1
                '分割する
                Dim stFields As String() = stRecord(cnt).Split(","c)

                ' Fields are id, Shift_JIS hex, Unicode and MJ. A line with fewer than four
                ' fields, such as a blank line in the middle, throws and ends the load.
                arrayShift932Gaiji(cnt) = New Shift932Gaiji(stFields(0),
                            stFields(1), stFields(2), stFields(3))

            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Replaces the gaiji table from a different CSV read as code page 932, with the same record
    ''' and field rules as CSVTXTReadSplit, then confirms with a message.
    ''' </summary>
    Private Sub btCSVTXTRead_Click(sender As Object, e As EventArgs) Handles btCSVTXTRead.Click
        Try
            'CSVのデータを開く
            Dim filePath As String = ".\data\ShiftJISGaiji2MJCharacter.csv"
            Dim fileEncoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            Dim stString As String = System.IO.File.ReadAllText(filePath, fileEncoding)
            '改行とカンマで分割して、配列に格納する
            Dim buffer As String = stString.Replace(vbCr, "")
            Dim stRecord As String() = buffer.Split(vbLf)
            ReDim arrayShift932Gaiji(stRecord.Length - 1 - 1)

            For cnt = 0 To stRecord.Length - 1 - 1
                '分割する
                Dim stFields As String() = stRecord(cnt).Split(","c)

                arrayShift932Gaiji(cnt) = New Shift932Gaiji(stFields(0),
                            stFields(1), stFields(2), stFields(3))

            Next

            MessageBox.Show("Shift_JIS外字領域のデータを読み込みました。", "Shift_JIS外字 to MJ文字情報基盤")

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Returns True when re-encoding the text with code page 932 gives any 0x3F byte, which is the
    ''' byte for "?", so a literal question mark counts as well. Bytes are read two at a time with
    ''' both checked, so every byte except the last one of an odd-length result is examined. Any
    ''' exception returns False.
    ''' </summary>
    Private Function ShiftJIS_Check(ByVal strS As String) As Boolean
        Dim blExit As Boolean
        Try
            Dim encoding932 As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            Dim data932 As Byte() = encoding932.GetBytes(strS)

            Dim strHex1 As String = ""
            Dim strHex2 As String = ""

            Dim blECheck As Boolean = False

            ' Stepping by 2 without lead-byte parsing is enough here because only the presence of
            ' a 3F byte matters, not where the character boundaries fall.
            For i = 0 To data932.Length - 2 Step 2
                strHex1 = "00" & Convert.ToString(data932(i), 16).ToUpper
                strHex2 = "00" & Convert.ToString(data932(i + 1), 16).ToUpper
                strHex1 = strHex1.Substring(strHex1.Length - 2, 2)
                strHex2 = strHex2.Substring(strHex2.Length - 2, 2)
                If strHex1 = "3F" Or strHex2 = "3F" Then
                    blECheck = True
                    Exit For
                End If
            Next
            blExit = blECheck
        Catch ex As Exception
            Return False
        End Try
        Return blExit
    End Function

    ''' <summary>
    ''' Splits tb1 into Shift_JIS codes and writes the hex codes to frmShiftJISGaiji.tb2. It writes
    ''' the text to tb3, where codes in F040–F9FC become MJ numbers from the gaiji table and other
    ''' codes become their decoded character.
    ''' </summary>
    Private Sub btShiftJISCode4_Click(sender As Object, e As EventArgs) Handles btShiftJISCode4.Click
        Try
            Dim strText As String = tb1.Text
            Dim encoding932 As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            Dim data932 As Byte() = encoding932.GetBytes(strText)

            Dim strHex1 As String = ""
            Dim strHex2 As String = ""

            Dim ShiftJISLength As Integer = strText.Length
            ' The arrays are sized one above the character count, because a VB bound is the last
            ' index. Slots past ShiftJISCount stay Nothing.
            Dim ShiftJISCode(ShiftJISLength) As String
            Dim ShiftJISGaiji(ShiftJISLength) As String
            Dim ShiftJISMJ(ShiftJISLength) As String

            Dim ShiftJISCount As Integer = 0

            ' For single-byte codes the loop variable is moved back one so that Step 2 advances
            ' only one byte. For example, bytes 41 82 A0 give codes "41" and then "82A0".
            For i = 0 To data932.Length - 1 Step 2
                strHex1 = "00" & Convert.ToString(data932(i), 16).ToUpper
                strHex2 = ""
                strHex1 = strHex1.Substring(strHex1.Length - 2, 2)
                ' Lead bytes are 81–9F and E0–FC, and every other value, including A0–DF, is taken
                ' as a one-byte code. If a lead byte is the last byte, reading data932(i + 1)
                ' throws, and the catch shows the message.
                If data932(i) < &H81 Or (data932(i) > &H9F And data932(i) < &HE0) Or data932(i) > &HFC Then
                    '1バイト文字(ASCII、半角カナ)は1バイトだけ進める
                    i -= 1
                Else
                    strHex2 = "00" & Convert.ToString(data932(i + 1), 16).ToUpper
                    strHex2 = strHex2.Substring(strHex2.Length - 2, 2)
                End If

                ShiftJISCode(ShiftJISCount) = strHex1 & strHex2
                ' Both candidate outputs are computed for every code, and the later loop picks one
                ' by range. The lookup key is two hex digits for one-byte codes and four for
                ' two-byte codes.
                ShiftJISGaiji(ShiftJISCount) =
                    ShiftJISToString(strHex1 & strHex2)
                ShiftJISMJ(ShiftJISCount) =
                    ShiftJIS2MJNumber(strHex1 & strHex2)

                ShiftJISCount += 1
            Next

            Dim stStrShift_JIS = ""
            ' The loop covers the whole array, so unfilled Nothing slots add only trailing spaces.
            For i = 0 To ShiftJISCode.Length - 1
                stStrShift_JIS &= ShiftJISCode(i) & " "
            Next
            frmShiftJISGaiji.tb2.Text = stStrShift_JIS

            Dim strTempGaiji(ShiftJISLength) As String
            Dim stTempViewGaiji = ""
            For i = 0 To ShiftJISCode.Length - 1
                ' Convert.ToInt32 returns 0 for a Nothing slot, which sends it to the else branch
                ' where it adds nothing. The strict bounds cover F040–F9FC inclusive: "F040"
                ' yields its MJ number, or "" when the table lacks it, and "82A0" yields its
                ' decoded character.
                Dim nShiftJISHex = Convert.ToInt32(ShiftJISCode(i), 16)
                If nShiftJISHex > &HF03F And nShiftJISHex < &HF9FD Then
                    strTempGaiji(i) = ShiftJISMJ(i)
                Else
                    strTempGaiji(i) = ShiftJISGaiji(i)
                End If
                stTempViewGaiji &= strTempGaiji(i)
            Next
            frmShiftJISGaiji.tb3.Text = stTempViewGaiji

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Runs the same splitting and F040–F9FC substitution as btShiftJISCode4_Click on the given
    ''' string, filling frmShiftJISGaiji.tb2 and tb3. btShiftJISGaiji2MJUCSChar_Click then expands
    ''' the MJ numbers it leaves in tb3.
    ''' </summary>
    Private Sub ShiftJISGaiji2MJUCSCharacter(ByVal strText As String)
        Try
            Dim encoding932 As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            Dim data932 As Byte() = encoding932.GetBytes(strText)

            Dim strHex1 As String = ""
            Dim strHex2 As String = ""

            Dim ShiftJISLength As Integer = strText.Length
            Dim arrShiftJISCode(ShiftJISLength) As String
            Dim ShiftJISGaiji(ShiftJISLength) As String
            Dim ShiftJISMJ(ShiftJISLength) As String

            Dim ShiftJISCount As Integer = 0

            For i = 0 To data932.Length - 1 Step 2
                strHex1 = "00" & Convert.ToString(data932(i), 16).ToUpper
                strHex2 = ""
                strHex1 = strHex1.Substring(strHex1.Length - 2, 2)
                If data932(i) < &H81 Or (data932(i) > &H9F And data932(i) < &HE0) Or data932(i) > &HFC Then
                    '1バイト文字(ASCII、半角カナ)は1バイトだけ進める
                    i -= 1
                Else
                    strHex2 = "00" & Convert.ToString(data932(i + 1), 16).ToUpper
                    strHex2 = strHex2.Substring(strHex2.Length - 2, 2)
                End If

                arrShiftJISCode(ShiftJISCount) = strHex1 & strHex2
                ShiftJISGaiji(ShiftJISCount) =
                    ShiftJISToString(strHex1 & strHex2)
                ShiftJISMJ(ShiftJISCount) =
                    ShiftJIS2MJNumber(strHex1 & strHex2)

                ShiftJISCount += 1
            Next

            Dim stStrShift_JIS = ""
            For i = 0 To arrShiftJISCode.Length - 1
                stStrShift_JIS &= arrShiftJISCode(i) & " "
            Next
            frmShiftJISGaiji.tb2.Text = stStrShift_JIS

            Dim strTempGaiji(ShiftJISLength) As String
            Dim stTempViewGaiji = ""
            For i = 0 To arrShiftJISCode.Length - 1
                Dim nShiftJISHex = Convert.ToInt32(arrShiftJISCode(i), 16)
                If nShiftJISHex > &HF03F And nShiftJISHex < &HF9FD Then
                    strTempGaiji(i) = ShiftJISMJ(i)
                Else
                    strTempGaiji(i) = ShiftJISGaiji(i)
                End If
                stTempViewGaiji &= strTempGaiji(i)
            Next
            frmShiftJISGaiji.tb3.Text = stTempViewGaiji

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Decodes the first four hex digits as two code page 932 bytes, high byte first. Input shorter
    ''' than four digits or with non-hex text throws and returns "".
    ''' </summary>
    Private Function ShiftJISCode2Char(ByVal str932 As String) As String

        Try
            Dim sData As String = str932
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            'テキストをバイト配列に変換する
            Dim bytes As Byte() = New Byte() {}
            Dim nValue As Integer = Convert.ToInt32(sData, 16)
            Dim n As Integer = Convert.ToInt32(sData.Substring(0, 2), 16)
            Dim m As Integer = Convert.ToInt32(sData.Substring(2, 2), 16)
            bytes = New Byte() {Convert.ToByte(n), Convert.ToByte(m)}
            '文字列に戻す
            Dim str As String = enc.GetString(bytes)

            Return str

        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Compares dicS932 with the code exactly and case-sensitively. The loop keeps the MJ of the
    ''' last matching row, so duplicate keys resolve to the later row. No match, or a table that is
    ''' still Nothing, gives "".
    ''' </summary>
    Private Function ShiftJIS2MJNumber(ByVal strShiftJIS As String) As String

        '外字の場合に該当するコードを探す
        Try
            'コレクションは要素の追加や削除を行うことができる配列である
            Dim tgt_value As IEnumerable(Of Shift932Gaiji) =
                New List(Of Shift932Gaiji)(arrayShift932Gaiji)
            'Whereで抽出して、Selectで投影する
            Dim sel = From n In tgt_value
                    Where n.dicS932 = strShiftJIS
                    Select n

            Dim strMJ As String = ""
            For Each n In sel
                strMJ = n.dicMJ
            Next
            Return strMJ

        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Uses Like with "*" on both sides, so this is a substring match and a two-digit code such as
    ''' "F0" would also hit "F040". It returns the last match's MJ and Unicode joined by "$", or "".
    ''' ASCIIHankakuKanaGaiji splits "" into a single empty element.
    ''' </summary>
    Private Function ShiftJIS2MJNumberUCS(ByVal strShiftJIS As String) As String

        '外字の場合に該当するコードを探す
        Try
            'コレクションは要素の追加や削除を行うことができる配列である
            Dim tgt_value As IEnumerable(Of Shift932Gaiji) =
                New List(Of Shift932Gaiji)(arrayShift932Gaiji)
            'Whereで抽出して、Selectで投影する
            Dim sel = From n In tgt_value
                    Where n.dicS932 Like "*" & strShiftJIS & "*"
                    Select n

            Dim strMJ As String = ""
            For Each n In sel
                strMJ = n.dicMJ & "$" & n.dicUnicode
            Next
            Return strMJ

        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Matches any row whose dicUnicode contains the code and returns that row's MJ, the last one
    ''' on several hits. It returns "" when none match, and the callers put that text straight into
    ''' the output.
    ''' </summary>
    Private Function UCS2MJNumber(ByVal strUCS As String) As String

        Try
            'コレクションは要素の追加や削除を行うことができる配列である
            Dim tgt_value As IEnumerable(Of Shift932Gaiji) =
                New List(Of Shift932Gaiji)(arrayShift932Gaiji)
            'Whereで抽出して、Selectで投影する
            Dim sel = From n In tgt_value
                    Where n.dicUnicode Like "*" & strUCS & "*"
                    Select n

            Dim strMJ As String = ""
            For Each n In sel
                strMJ = n.dicMJ

            Next
            Return strMJ

        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Expands every "MJ" plus six digits in frmShiftJISGaiji.tb3 two ways: tb4 gets the "U+" code
    ''' and this form's tb5 gets the character itself.
    ''' </summary>
    Private Sub btMatch_Click(sender As Object, e As EventArgs) Handles btMatch.Click
        Try
            '正規表現用のオブジェクト：開始MJ + 6桁数字
            Dim regex As New Regex("MJ[0-9]{6}", RegexOptions.IgnoreCase)
            '検索文字列と正規表現を引数に指定して実行。
            Dim matches As MatchCollection = regex.Matches(frmShiftJISGaiji.tb3.Text)
            Dim match As Match = regex.Match(frmShiftJISGaiji.tb3.Text)

            Dim strOriginal As String() = {}
            ' The array is sized to the match count, and the While loop walks the same matches
            ' again through NextMatch, so intcnt ends equal to matches.Count.
            ReDim strOriginal(matches.Count - 1)

            Dim intcnt = 0
            While match.Success()
                '検索にマッチした文字列をコレクションへ追加
                strOriginal(intcnt) = match.Value
                match = match.NextMatch()
                intcnt += 1
            End While

            Dim strUCSTextBuffer As String = frmShiftJISGaiji.tb3.Text
            Dim strCharacterBuffer As String = frmShiftJISGaiji.tb3.Text

            ' Replace changes every occurrence, so a repeated number is handled on its first pass
            ' and later passes find nothing left. Substring(2) strips "U+". A lookup miss leaves
            ' just "U+", which gives "", and UCSToString6 turns that into U+3013.
            For i = 0 To intcnt - 1
                Dim strUCSBuffer As String = MJNumberToUCS(strOriginal(i))
                Dim strUCSCharacter As String = UCSToString6(strUCSBuffer.Substring(2))
                strUCSTextBuffer = strUCSTextBuffer.Replace(strOriginal(i), strUCSBuffer)
                strCharacterBuffer = strCharacterBuffer.Replace(strOriginal(i), strUCSCharacter)
            Next

            frmShiftJISGaiji.tb4.Text = strUCSTextBuffer
            tb5.Text = strCharacterBuffer

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Does the same expansion on the given string and returns the character form, or "" on any
    ''' exception. The "U+" form always goes to frmUnicodeGaiji.tb4, even when a Shift_JIS
    ''' conversion is the caller.
    ''' </summary>
    Private Function MJMatchToUCSCharacter(ByVal strCharacterMJNumber As String) As String

        Try
            '正規表現用のオブジェクト：開始MJ + 6桁数字
            Dim regex As New Regex("MJ[0-9]{6}", RegexOptions.IgnoreCase)
            '検索文字列と正規表現を引数に指定して実行。
            Dim matches As MatchCollection = regex.Matches(strCharacterMJNumber)
            Dim match As Match = regex.Match(strCharacterMJNumber)

            Dim strOriginal As String() = {}
            ReDim strOriginal(matches.Count - 1)

            Dim intcnt = 0
            While match.Success()
                '検索にマッチした文字列をコレクションへ追加
                strOriginal(intcnt) = match.Value
                match = match.NextMatch()
                intcnt += 1
            End While

            Dim strUCSTextBuffer As String = strCharacterMJNumber
            Dim strCharacterBuffer As String = strCharacterMJNumber

            For i = 0 To intcnt - 1
                Dim strUCSBuffer As String = MJNumberToUCS(strOriginal(i))
                Dim strUCSCharacter As String = UCSToString6(strUCSBuffer.Substring(2))
                strUCSTextBuffer = strUCSTextBuffer.Replace(strOriginal(i), strUCSBuffer)
                strCharacterBuffer = strCharacterBuffer.Replace(strOriginal(i), strUCSCharacter)
            Next

            frmUnicodeGaiji.tb4.Text = strUCSTextBuffer
            Return strCharacterBuffer

        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Collects matches from the argument but applies the replacements to
    ''' frmShiftJISGaiji.tb3.Text; its one caller passes that same text. It writes the code form to
    ''' frmShiftJISGaiji.tb4 and the characters to tb5.
    ''' </summary>
    Private Sub MJMatchToUCSMJCharacter(ByVal strCharacterMJNumber As String)

        Try
            '正規表現用のオブジェクト：開始MJ + 6桁数字
            Dim regex As New Regex("MJ[0-9]{6}", RegexOptions.IgnoreCase)
            '検索文字列と正規表現を引数に指定して実行。
            Dim matches As MatchCollection = regex.Matches(strCharacterMJNumber)
            Dim match As Match = regex.Match(strCharacterMJNumber)

            Dim strOriginal As String() = {}
            ReDim strOriginal(matches.Count - 1)

            Dim intcnt = 0
            While match.Success()
                '検索にマッチした文字列をコレクションへ追加
                strOriginal(intcnt) = match.Value
                match = match.NextMatch()
                intcnt += 1
            End While

            Dim strUCSTextBuffer As String = frmShiftJISGaiji.tb3.Text
            Dim strCharacterBuffer As String = frmShiftJISGaiji.tb3.Text

            For i = 0 To intcnt - 1
                Dim strUCSBuffer As String = MJNumberToUCS(strOriginal(i))
                Dim strUCSCharacter As String = UCSToString6(strUCSBuffer.Substring(2))
                strUCSTextBuffer = strUCSTextBuffer.Replace(strOriginal(i), strUCSBuffer)
                strCharacterBuffer = strCharacterBuffer.Replace(strOriginal(i), strUCSCharacter)
            Next

            frmShiftJISGaiji.tb4.Text = strUCSTextBuffer
            tb5.Text = strCharacterBuffer
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The digits after the first two characters choose the source. 1–68101 uses the MJ table,
    ''' 90001–90299 the hentaigana table, 999999 the fixed U+3013, and anything else the MJ table
    ''' with "????" on a miss. For example, "MJ000123" gives 123 and goes to the MJ table. A miss in
    ''' the first two ranges returns only "U+". Non-digit text throws and returns "".
    ''' </summary>
    Private Function MJNumberToUCS(ByVal strMJNumber As String) As String

        Try
            Dim MJNumber As Integer = Convert.ToInt32(strMJNumber.Substring(2))
            Dim stMJUnicode As String = ""
            Dim strwork1 As String = ""
            Select Case MJNumber
                Case 1 To 68101
                    stMJUnicode = MJ6ToUnicodeSearch(strMJNumber)
                    strwork1 &= "U+" & stMJUnicode
                Case 90001 To 90299
                    stMJUnicode = HentaiganaMJToUnicodeSearch(strMJNumber)
                    strwork1 &= "U+" & stMJUnicode
                Case 999999
                    strwork1 &= "U+3013"
                Case Else
                    stMJUnicode = MJ6ToUnicodeSearch(strMJNumber)
                    If stMJUnicode = "" Then
                        ' "????" is not hex, so UCSToString6 later turns this result into an empty
                        ' string rather than a character.
                        stMJUnicode = "????"
                    End If
                    strwork1 &= "U+" & stMJUnicode
            End Select
            Return strwork1
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Matches dicMJ exactly and returns the last matching row's dicUnicode without its first two
    ''' characters. A matched row whose dicUnicode is shorter than two characters throws and yields
    ''' "".
    ''' </summary>
    Private Function HentaiganaMJToUnicodeSearch(ByVal strMJ As String) As String

        Try
            Dim tgt_value As IEnumerable(Of Hentaigana) =
                New List(Of Hentaigana)(arrayHentaigana)

            Dim sel = From n In tgt_value
                    Where n.dicMJ = strMJ
                    Select n

            Dim strUnicode As String = ""
            For Each n In sel
                strUnicode = n.dicUnicode.Substring(2)
            Next
            Return strUnicode

        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' The last matching row decides the result. Its dicUCS without the first two characters is
    ''' preferred, then dicIVS unchanged, which UCSToString6 later splits on underscores, and
    ''' otherwise "". A later matching row with both fields empty resets a found value to "".
    ''' </summary>
    Private Function MJ6ToUnicodeSearch(ByVal strMJ As String) As String

        Try
            Dim tgt_value As IEnumerable(Of MJDataMap) =
                New List(Of MJDataMap)(arrayMJMap)

            Dim sel = From n In tgt_value
                    Where n.dicMJ = strMJ
                    Select n

            Dim strUnicode As String = ""
            For Each n In sel
                If n.dicUCS <> "" Then
                    strUnicode = n.dicUCS.Substring(2)
                ElseIf n.dicIVS <> "" Then
                    strUnicode = n.dicIVS
                Else
                    strUnicode = ""
                End If
            Next
            Return strUnicode

        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Splits on "_" and appends each code's UTF-16 text, so "845B_E0100" becomes a base character
    ''' followed by its variation selector. A non-hex code adds nothing. An empty argument is
    ''' replaced by U+3013, which is how lookup misses become a visible mark.
    ''' </summary>
    Private Function UCSToString6(ByVal teUCS As String) As String
        '文字列に戻す
        Try
            Dim enc As System.Text.Encoding = System.Text.Encoding.Unicode
            Dim stUCS As String = ""
            Dim strUnicodeRecord As String() = teUCS.Split("_"c)
            For cnt As Integer = 0 To strUnicodeRecord.Length - 1
                Dim strUCS As String = enc.GetString(UnicodeByteData(strUnicodeRecord(cnt)))
                stUCS &= strUCS
            Next

            If teUCS = "" Then
                Dim strUCS As String = enc.GetString(UnicodeByteData("3013"))
                stUCS = strUCS
            End If

            Return stUCS
        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' The number of hex digits picks the layout. Four digits give two bytes with the low byte
    ''' first, as Encoding.Unicode expects. Five or six digits give a surrogate pair, each half low
    ''' byte first. Any other length returns the one-element array it started with, and non-hex text
    ''' returns an empty array.
    ''' </summary>
    Private Function UnicodeByteData(ByVal strUnicode As String) As Byte()

        Try
            Dim BytesUnicode() As Byte = New Byte(0) {}
            '16進数をint32に変換
            Dim nUnicodeValue As Integer = Convert.ToInt32(strUnicode, 16)

            Select Case strUnicode.Length
                Case 4 'BMP
                    Dim n As Integer = Convert.ToInt32(strUnicode.Substring(0, 2), 16)
                    Dim m As Integer = Convert.ToInt32(strUnicode.Substring(2, 2), 16)
                    BytesUnicode = New Byte() {Convert.ToByte(m), Convert.ToByte(n)}
                Case 5
                    Dim nBaseP1 As Integer = &H10000
                    Dim nBaseP2 As Integer = &H400

                    ' Worked example for 20B9F: subtracting 10000 gives 10B9F. Dividing by 400
                    ' gives 42 and the remainder is 39F, so the halves are D842 and DF9F and the
                    ' bytes are 42 D8 9F DF.
                    Dim nSegmentHS As Integer = Convert.ToInt32(Math.Floor((nUnicodeValue - nBaseP1) / nBaseP2)) '上位サロゲート
                    Dim nSegmentLS As Integer = (nUnicodeValue - nBaseP1) Mod nBaseP2 '下位サロゲート

                    Dim m1 As Integer = (nSegmentHS + &HD800) \ 256
                    Dim n1 As Integer = (nSegmentHS + &HD800) Mod 256

                    Dim m2 As Integer = (nSegmentLS + &HDC00) \ 256
                    Dim n2 As Integer = (nSegmentLS + &HDC00) Mod 256

                    BytesUnicode = New Byte() {Convert.ToByte(n1), Convert.ToByte(m1), Convert.ToByte(n2), Convert.ToByte(m2)}

                ' The six-digit case repeats the five-digit arithmetic; it is needed because codes
                ' from 100000 up have six hex digits.
                Case 6
                    Dim nBaseP1 As Integer = &H10000
                    Dim nBaseP2 As Integer = &H400

                    Dim nSegmentHS As Integer = Convert.ToInt32(Math.Floor((nUnicodeValue - nBaseP1) / nBaseP2)) '上位サロゲート
                    Dim nSegmentLS As Integer = (nUnicodeValue - nBaseP1) Mod nBaseP2 '下位サロゲート

                    Dim m1 As Integer = (nSegmentHS + &HD800) \ 256
                    Dim n1 As Integer = (nSegmentHS + &HD800) Mod 256

                    Dim m2 As Integer = (nSegmentLS + &HDC00) \ 256
                    Dim n2 As Integer = (nSegmentLS + &HDC00) Mod 256

                    BytesUnicode = New Byte() {Convert.ToByte(n1), Convert.ToByte(m1), Convert.ToByte(n2), Convert.ToByte(m2)}

            End Select

            Return BytesUnicode

        Catch ex As Exception
            Return New Byte() {}
        End Try

    End Function

    ''' <summary>
    ''' Lists the code of each text element of tb5, space-separated, after showing frmShiftJISGaiji,
    ''' and writes the list to its tb6. Elements with several code units appear joined by "_".
    ''' </summary>
    Private Sub btCharacter2Unicode_Click(sender As Object, e As EventArgs) Handles btCharacter2Unicode.Click
        Try
            Dim stBuffer As String = tb5.Text
            Dim strUCS As String = ""

            Dim TextElementEnumerator = System.Globalization.StringInfo.GetTextElementEnumerator(stBuffer)
            TextElementEnumerator.Reset()
            Dim strS = ""
            Dim st = ""
            While TextElementEnumerator.MoveNext()
                st = TextElementEnumerator.GetTextElement()
                strS = TextElementToUCS(st)
                strUCS = strUCS & strS & " "
            End While

            frmShiftJISGaiji.Show()
            frmShiftJISGaiji.tb6.Text = strUCS
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The first enumeration only counts elements. The second stores each element's hex form, and
    ''' the loop then merges certain pairs, returning all entries space-separated with a trailing
    ''' space. Empty input returns "".
    ''' </summary>
    Private Function Character2UCS(ByVal strS As String) As String

        Try
            Dim TextElementEnumerator = System.Globalization.StringInfo.GetTextElementEnumerator(strS)
            TextElementEnumerator.Reset()
            Dim c As Integer = 0
            While TextElementEnumerator.MoveNext()
                c = c + 1
            End While

            Dim stUnicode As String() = {}
            ' The arrays are sized one above the element count, which leaves a Nothing slot after
            ' the last entry. The loop bound of Length minus 2 visits exactly the counted
            ' elements.
            ReDim stUnicode(c)
            Dim stBufferUnicode As String() = {}
            ReDim stBufferUnicode(c)
            Dim strBufferUnicode As String = ""
            Dim intcnt As Integer = 0
            TextElementEnumerator.Reset()
            While TextElementEnumerator.MoveNext()
                Dim st = TextElementEnumerator.GetTextElement()
                stUnicode(intcnt) = TextElementToUCS(st)
                intcnt += 1
            End While

            Dim count As Integer = 0
            For cnt As Integer = 0 To stUnicode.Length - 1 - 1
                ' The loop runs only when there is at least one element, making the length at
                ' least 2, so this first branch is taken on every pass.
                If stUnicode.Length > 1 Then
                    Dim StrH As String = stUnicode(cnt).Substring(0, 2)
                    ' A five-digit code starting 2C, 2D or 2E followed by a five-digit code
                    ' starting E01 is merged with "_", for example "2C000" and "E0100" give
                    ' "2C000_E0100". At the last element the next slot is Nothing. Strings.Left
                    ' returns "" for it, and AndAlso skips the Length call, so no exception is
                    ' raised.
                    If (StrH = "2C" Or StrH = "2D" Or StrH = "2E") And stUnicode(cnt).Length = 5 Then
                        Dim StrL As String = Strings.Left(stUnicode(cnt + 1), 3)
                        If StrL = "E01" AndAlso stUnicode(cnt + 1).Length = 5 Then
                            stBufferUnicode(count) = stUnicode(cnt) & "_" & stUnicode(cnt + 1)
                            ' Advancing the loop variable skips the element that was just merged,
                            ' so it is not emitted a second time.
                            cnt += 1
                        Else
                            stBufferUnicode(count) = stUnicode(cnt)
                        End If
                    Else
                        stBufferUnicode(count) = stUnicode(cnt)
                    End If
                Else
                    stBufferUnicode(count) = stUnicode(cnt)
                End If
                strBufferUnicode &= stBufferUnicode(count) & " "
                count += 1
            Next

            Return strBufferUnicode

        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' The body matches Character2UCS step for step, so the same merging rules and output format
    ''' apply.
    ''' </summary>
    Private Function Character2UCS_OLD(ByVal strS As String) As String

        Try
            Dim TextElementEnumerator = System.Globalization.StringInfo.GetTextElementEnumerator(strS)
            TextElementEnumerator.Reset()
            Dim c As Integer = 0
            While TextElementEnumerator.MoveNext()
                c = c + 1
            End While

            Dim stUnicode As String() = {}
            ReDim stUnicode(c)
            Dim stBufferUnicode As String() = {}
            ReDim stBufferUnicode(c)
            Dim strBufferUnicode As String = ""
            Dim intcnt As Integer = 0
            TextElementEnumerator.Reset()
            While TextElementEnumerator.MoveNext()
                Dim st = TextElementEnumerator.GetTextElement()
                stUnicode(intcnt) = TextElementToUCS(st)
                intcnt += 1
            End While

            Dim count As Integer = 0
            For cnt As Integer = 0 To stUnicode.Length - 1 - 1
                If stUnicode.Length > 1 Then
                    Dim StrH As String = stUnicode(cnt).Substring(0, 2)
                    If (StrH = "2C" Or StrH = "2D" Or StrH = "2E") And stUnicode(cnt).Length = 5 Then
                        Dim StrL As String = Strings.Left(stUnicode(cnt + 1), 3)
                        If StrL = "E01" AndAlso stUnicode(cnt + 1).Length = 5 Then
                            stBufferUnicode(count) = stUnicode(cnt) & "_" & stUnicode(cnt + 1)
                            cnt += 1
                        Else
                            stBufferUnicode(count) = stUnicode(cnt)
                        End If
                    Else
                        stBufferUnicode(count) = stUnicode(cnt)
                    End If
                Else
                    stBufferUnicode(count) = stUnicode(cnt)
                End If
                strBufferUnicode &= stBufferUnicode(count) & " "
                count += 1
            Next

            Return strBufferUnicode

        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Rebuilds the per-element code list of tb5 into frmShiftJISGaiji.tb6, puts its caret at the
    ''' end and returns focus to tb1.
    ''' </summary>
    Private Sub Character2Unicode()
        Try
            Dim stBuffer As String = tb5.Text

            Dim TextElementEnumerator = System.Globalization.StringInfo.GetTextElementEnumerator(stBuffer)
            TextElementEnumerator.Reset()
            Dim strS = ""
            Dim strST = ""
            While TextElementEnumerator.MoveNext()
                Dim strT = TextElementEnumerator.GetTextElement()
                strS = TextElementToUCS(strT)
                strST = strST & strS & " "
            End While

            frmShiftJISGaiji.tb6.Text = strST
            frmShiftJISGaiji.tb6.Select(tb6.Text.Length, 0)
            tb1.Select()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the element as UTF-16LE bytes and swaps each byte pair into a four-digit big-endian
    ''' code unit, so "A" with bytes 41 00 becomes "0041". The results are joined with "_", so base
    ''' 845B followed by U+E0100 becomes "845B_E0100".
    ''' </summary>
    Private Function TextElementToUCS(ByVal te As String) As String

        Try
            Dim bytesUnicode As Byte() = System.Text.Encoding.Unicode.GetBytes(te)
            Dim strSurrogateH As String = ""
            Dim strSurrogateL As String = ""
            '変換元の文字列に格納されている文字数分から、
            Dim strSurrogate As String() = {}
            ' The bound equals the byte count, about twice the number of code units, so at least
            ' one Nothing slot follows the last code. The While stops there because VB compares
            ' Nothing as equal to "".
            ReDim strSurrogate(bytesUnicode.Length)

            Dim c As Integer = 0
            For cnt = 0 To bytesUnicode.Length - 2 Step 2
                strSurrogateH = "00" & Convert.ToString(bytesUnicode(cnt), 16).ToUpper
                strSurrogateL = "00" & Convert.ToString(bytesUnicode(cnt + 1), 16).ToUpper
                strSurrogateH = strSurrogateH.Substring(strSurrogateH.Length - 2, 2)
                strSurrogateL = strSurrogateL.Substring(strSurrogateL.Length - 2, 2)
                strSurrogate(c) = strSurrogateL & strSurrogateH
                c = c + 1
            Next
            Dim strString As String = ""
            Dim strTempString As String = ""
            Dim i As Integer
            i = 0
            While strSurrogate(i) <> ""
                Dim nValue As Integer = Convert.ToInt32(strSurrogate(i), 16)
                ' A code unit in D800–DBFF is a high surrogate. It is combined with the following
                ' unit through SPToUnicode, and the extra increment consumes both units.
                If nValue > &HD7FF And nValue < &HDC00 Then
                    strString = SPToUnicode(strSurrogate(i), strSurrogate(i + 1))
                    strTempString = strTempString & strString & " "
                    i = i + 1
                Else
                    strString = strSurrogate(i)
                    strTempString = strTempString & strString & " "
                End If
                i = i + 1
            End While
            ' Codes are gathered space-separated and the spaces are then turned into "_", which
            ' gives the joined form that UCSToString6 and UCSToMJNumber split on. On an exception
            ' a message is shown and "" is returned.
            Return strTempString.Trim.Replace(" ", "_")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Applies 10000 + (H − D800) × 400 + (L − DC00). For example, D842 and DF9F give 10000 + 10800
    ''' + 39F = 20B9F. The result is uppercase hex without padding, so supplementary codes have five
    ''' or six digits.
    ''' </summary>
    Private Function SPToUnicode(ByVal HS As String, ByVal LS As String) As String
        Try
            Dim nHS As Integer = Convert.ToInt32(HS, 16)
            Dim nLS As Integer = Convert.ToInt32(LS, 16)

            Dim nBaseP1 As Integer = &H10000
            Dim nBaseP2 As Integer = &H400
            Dim nUnicode As Integer = nBaseP1 + (nHS - &HD800) * nBaseP2 + (nLS - &HDC00)
            Dim strUnicode As String = Convert.ToString(nUnicode, 16).ToUpper
            Return strUnicode
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Lets the user choose the font and color of tb1, starting from its current settings.
    ''' </summary>
    Private Sub btFont_Click(sender As Object, e As EventArgs) Handles btFont.Click
        Try
            Using f As New FontDialog()
                '色も選択可にする
                f.ShowColor = True
                '現在のテキストボックスの設定
                f.Font = tb1.Font
                f.Color = tb1.ForeColor
                '存在しないフォント名が指定されたとき、エラーメッセージを表示する
                f.FontMustExist = True
                'ダイアログを表示する
                If f.ShowDialog() = DialogResult.OK Then
                    'TextBox1に設定を反映させる
                    tb1.Font = f.Font
                    tb1.ForeColor = f.Color
                    MessageBox.Show("フォントを変更しました。")
                End If
            End Using
        Catch
            MessageBox.Show(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Only records the chosen file's full path and name in the labels; no file is read. The labels
    ''' are cleared first, so a cancelled dialog leaves them empty.
    ''' </summary>
    Private Sub btFileOpenDialog_Click(sender As Object, e As EventArgs) Handles btFileOpenDialog.Click
        Try
            Me.lbFullPath.Text = String.Empty
            Me.lbFileName.Text = String.Empty

            'OpenFileDialogクラスのインスタンスを作成
            'ダイアログボックスの実行
            Using openFileDialog1 As New OpenFileDialog()
                openFileDialog1.Title = "ダイアログボックスのサンプル"
                'まず、ファイルが存在することを確認する
                openFileDialog1.CheckFileExists = True

                'フィルタを設定
                openFileDialog1.Filter = "テキストファイル|*.txt;*.csv|すべてのファイル|*.*"
                If openFileDialog1.ShowDialog() = DialogResult.OK Then
                    Me.lbFullPath.Text = openFileDialog1.FileName
                    Me.lbFileName.Text = openFileDialog1.SafeFileName
                    MessageBox.Show("ファイルが選択されました。")
                End If
            End Using

        Catch
            MessageBox.Show(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the chosen .txt file as code page 932 into tb1. Path932 stays empty on cancel, so
    ''' nothing is read and the labels remain cleared.
    ''' </summary>
    Private Sub btShiftJIS_Open_Click(sender As Object, e As EventArgs) Handles btShiftJIS_Open.Click
        Try
            Me.lbFullPath.Text = String.Empty
            Me.lbFileName.Text = String.Empty

            'OpenFileDialogクラスのインスタンスを作成
            Dim Path932 As String = String.Empty
            'ダイアログボックスの実行
            Using openFileDialog1 As New OpenFileDialog()
                openFileDialog1.Title = "ファイルを開く"
                'まず、ファイルが存在することを確認する
                openFileDialog1.CheckFileExists = True

                'フィルタを設定
                openFileDialog1.Filter = "テキストファイル|*.txt"
                If openFileDialog1.ShowDialog() = DialogResult.OK Then
                    Path932 = openFileDialog1.FileName
                    Me.lbFullPath.Text = openFileDialog1.FileName
                    Me.lbFileName.Text = openFileDialog1.SafeFileName
                End If
            End Using
            '===========================================
            If Path932 <> "" Then
                Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
                Dim nowText As String = System.IO.File.ReadAllText(Path932, enc)

                ' The check re-encodes the decoded text. A 3F byte, from an undecodable sequence
                ' or a literal question mark, triggers the warning, but the text is loaded anyway.
                If ShiftJIS_Check(nowText) = True Then
                    MessageBox.Show("ファイルの文字コードが、Shift_JIS(ANSI)で保存されているか、" & vbCrLf & _
                                     "確認してください。", "ファイルを開く")
                End If

                tb1.Text = nowText
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Writes tb5 as UTF-16 LE. StreamWriter with Encoding.Unicode writes a byte order mark first,
    ''' WriteLine adds a final line break, and False overwrites an existing file.
    ''' </summary>
    Private Sub btUTF16_Save_Click(sender As Object, e As EventArgs) Handles btUTF16_Save.Click
        Dim PathUTF16 As String = String.Empty
        Dim SaveData As String = tb5.Text
        Try
            Using saveFileDialog1 As New SaveFileDialog()
                saveFileDialog1.Title = "名前を付けて保存 (UTF-16 LE)"
                'フィルタを設定
                saveFileDialog1.Filter = "テキストファイル|*.txt"
                'ダイアログボックスの実行
                If saveFileDialog1.ShowDialog() = DialogResult.OK Then
                    'Windowsの文字コードで取得された文字データを文字コードUTF-16で保存する
                    PathUTF16 = saveFileDialog1.FileName
                    Dim encUnicode As System.Text.Encoding =
                        System.Text.Encoding.Unicode
                    'StreamWriterを作成する
                    Using sw As New StreamWriter(
                        PathUTF16, False, encUnicode) 'If False "Append or not"(追記するか)

                        'StreamWriterにTextの文字を書き込む
                        sw.WriteLine(SaveData)
                        'StreamWriterを閉じる
                        'オブジェクトを破棄する
                    End Using
                    lbFullPath.Text = PathUTF16
                    MessageBox.Show("ファイルを保存しました。", "実行結果の保存(UTF-16 LE)")
                End If
            End Using
        Catch
            MessageBox.Show(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts at tb1's caret the character for the first hex code found in tbShiftJISCode,
    ''' replacing any selection.
    ''' </summary>
    Private Sub btShiftJISCharacter_Click(sender As Object, e As EventArgs) Handles btShiftJISCharacter.Click

        Try
            Dim strHex As String = tbShiftJISCode.Text
            strHex = strHex.ToUpper
            Dim str16 = ShiftJISMatchCheck(strHex)
            Dim strx As String = ""
            ' The input was uppercased, so a typed "0x" prefix is now "0X". For example, "0X82A0"
            ' is reduced to "82A0".
            If str16.StartsWith("0X") Then
                str16 = str16.Substring(2)
                strx = ShiftJISToString(str16)
            ElseIf str16.Length = 4 Or str16.Length = 2 Then
                strx = ShiftJISToString(str16)
            Else
                strx = "■"
            End If

            'Byte配列に変換(内部的にUTF-16に変換された後、バイト配列が取得されます)
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            Dim data As Byte() = enc.GetBytes(strx)
            Dim strChar As String = ""
            For i = 0 To data.Length - 1
                Dim strHexBuffer As String = "00" & Convert.ToString(data(i), 16).ToUpper
                strHexBuffer = strHexBuffer.Substring(strHexBuffer.Length - 2, 2)
                strChar = strChar & strHexBuffer
            Next

            ' The decoded character is re-encoded and its bytes compared. A result whose code page
            ' 932 bytes are 81 45 is treated as a bad code: a message is shown and nothing is
            ' inserted.
            If strChar = "8145" Then
                MessageBox.Show("文字コード(Shift_JIS)を確認してください。", "Shift_JISコード")
                strx = ""
            End If

            tb1.SelectedText = strx

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the first hex code in the text. The alternatives are tried in order: prefixed four
    ''' digits, prefixed two, bare four, then bare two, so "82A" yields "82". With no hex pair at
    ''' all it returns "■".
    ''' </summary>
    Private Function ShiftJISMatchCheck(ByVal str16 As String) As String

        Try
            Dim regex As New Regex("0x[0-9A-F]{4}|0x[0-9A-F]{2}|[0-9A-F]{4}|[0-9A-F]{2}", RegexOptions.IgnoreCase)
            Dim matches As MatchCollection = regex.Matches(str16)
            Dim match As Match = regex.Match(str16)
            Dim strOriginal As String() = {}
            ReDim strOriginal(matches.Count - 1)
            Dim intcnt As Integer = 0
            While match.Success()
                strOriginal(intcnt) = match.Value
                match = match.NextMatch()
                intcnt += 1
            End While
            Dim strResult As String = ""
            If intcnt > 0 Then
                strResult = strOriginal(0)
            Else
                strResult = "■"
            End If
            Return strResult
        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' More than two digits uses the first four as two bytes, and exactly two digits is decoded as
    ''' one byte. Three digits fail at Substring(2, 2), and non-hex fails at Convert.ToInt32; both
    ''' return "".
    ''' </summary>
    Private Function ShiftJISToString(ByVal str16 As String) As String

        Try
            Dim data As Byte() = New Byte() {}
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

            Dim nValue As Integer = Convert.ToInt32(str16, 16)
            If str16.Length > 2 Then

                Dim n As Integer = Convert.ToInt32(str16.Substring(0, 2), 16)
                Dim m As Integer = Convert.ToInt32(str16.Substring(2, 2), 16)
                data = New Byte() {Convert.ToByte(n), Convert.ToByte(m)}
            Else
                Dim n As Integer = Convert.ToInt32(str16.Substring(0, 2), 16)
                data = New Byte() {Convert.ToByte(n)}
            End If

            Dim str As String = enc.GetString(data)

            Return str
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Reads tbUnicodeCode as a kana, an MJ number or a Unicode code and inserts the result at
    ''' tb1's caret. An empty box makes Substring throw, and the catch shows a message.
    ''' </summary>
    Private Sub btUnicodeCharacter_Click(sender As Object, e As EventArgs) Handles btUnicodeCharacter.Click

        Try
            Dim strUnicode As String = ""
            strUnicode = tbUnicodeCode.Text
            strUnicode = strUnicode.ToUpper

            '-----------------------------------------
            Dim strU1 = strUnicode.Substring(0, 1)
            Dim strUCS1 = TextElementToUCS(strU1)
            Dim UCS = Convert.ToInt32(strUCS1, 16)
            ' If the first character is in 3042–3093, every hentaigana whose on'ka contains it is
            ' inserted in table order and the handler ends. Pieces are taken up to Length minus 2
            ' to skip the empty one after the final "/".
            If UCS >= Convert.ToInt32("3042", 16) AndAlso UCS <= Convert.ToInt32("3093", 16) Then
                Dim stKana = strU1
                Dim str As String() = HentaiganaOnkaToUCS(stKana).Split("/")
                For i = 0 To str.Length - 2
                    Dim strOnkaChar = UCSToString6(str(i).Substring(2))
                    tb1.SelectedText = strOnkaChar
                Next
                Exit Sub
            End If
            '-----------------------------------------

            Dim MJCode As String = strUnicode.Substring(0, 2)
            Dim strUCS As String = ""
            Dim strMJ As String = ""
            Dim strChar As String = ""
            ' Text starting "MJ", or any six characters not starting "U+", is read as an MJ
            ' number. For example, "012345" becomes "MJ012345".
            If MJCode = "MJ" Or (MJCode <> "U+" And strUnicode.Length = 6) Then
                If strUnicode.Length = 6 Then
                    strMJ = "MJ" & strUnicode
                Else
                    strMJ = strUnicode
                End If
                ' Text starting "MJ09" is passed on as typed. A six-character entry such as
                ' "MJ0901" would otherwise have become "MJMJ0901".
                If strUnicode.Substring(0, 4) = "MJ09" Then
                    strUCS = MJNumberToUCS(strUnicode)
                    strChar = UCSToString6(strUCS.Substring(2))
                Else
                    strUCS = MJNumberToUCS(strMJ)
                    strChar = UCSToString6(strUCS.Substring(2))
                End If
            Else
                ' After the optional "U+" is stripped, the rest may hold several codes joined by
                ' "_", which UCSToString6 converts in turn.
                If MJCode = "U+" Then
                    strUnicode = strUnicode.Substring(2)
                End If
                strChar = UCSToString6(strUnicode)
            End If
            tb1.SelectedText = strChar

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The order matters: the first call fills frmShiftJISGaiji.tb3, and the second call reads and
    ''' expands it.
    ''' </summary>
    Private Sub btShiftJISGaiji2MJUCSChar_Click(sender As Object, e As EventArgs) Handles btShiftJISGaiji2MJUCSChar.Click

        Try
            ShiftJISGaiji2MJUCSCharacter(tb1.Text)
            MJMatchToUCSMJCharacter(frmShiftJISGaiji.tb3.Text)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' A third loader that replaces the gaiji table from another CSV read as code page 932, with
    ''' the same rule that the last split element is dropped.
    ''' </summary>
    Private Sub btShiftJISGaijiDictionalyOpen_Click(sender As Object, e As EventArgs) Handles btShiftJISGaijiDictionalyOpen.Click
        Try
            'ShiftJISCodeを開く
            '----------------------------------------------------
            Dim filePath As String = ".\data\ShiftJISGaiji2MJCharacter_01.csv"
            Dim fileEncoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            Dim stString As String = System.IO.File.ReadAllText(filePath, fileEncoding)

            Dim buffer As String = stString.Replace(vbCr, "")
            Dim stRecord As String() = buffer.Split(vbLf)
            ReDim arrayShift932Gaiji(stRecord.Length - 1 - 1)

            For cnt = 0 To stRecord.Length - 1 - 1
                '分割する
                Dim stFields As String() = stRecord(cnt).Split(","c)

                arrayShift932Gaiji(cnt) = New Shift932Gaiji(stFields(0),
                            stFields(1), stFields(2), stFields(3))

            Next

            '----------------------------------------------------
            MessageBox.Show("Shift_JIS外字領域のデータを読み込みました。", "Shift_JIS外字 to MJ文字情報基盤")

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Matches dicS932 exactly and returns the Unicode field of the last matching row, or "".
    ''' </summary>
    Private Function ShiftJIS2UCS(ByVal strShiftJIS As String) As String

        '外字の場合に該当するコードを探す
        Try
            'コレクションは要素の追加や削除を行うことができる配列である
            Dim tgt_value As IEnumerable(Of Shift932Gaiji) =
                New List(Of Shift932Gaiji)(arrayShift932Gaiji)
            'Whereで抽出して、Selectで投影する
            Dim sel = From n In tgt_value
                    Where n.dicS932 = strShiftJIS
                    Select n

            Dim strMJ As String = ""
            For Each n In sel
                strMJ = n.dicUnicode
            Next
            Return strMJ

        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Converts the text character by character to Shift_JIS hex and writes the codes to
    ''' frmShiftJISGaiji.tb2 and the MJ-substituted text to tb3. It then fills this form's tb5 with
    ''' the expanded characters and frmShiftJISGaiji.tb6 with their codes.
    ''' </summary>
    Private Sub ASCIIHankakuKana(ByVal strS As String)
        Try
            Dim strBuffer As String = strS
            Dim stBufferLen = strBuffer.Length
            '文字（ハンカクカナ）をバイト配列に変換する(.NETではUTF-16で表現)
            Dim encShiftJIS As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            Dim strCharacter As String = ""
            Dim bytesShiftJIS As Byte() = New Byte() {}
            Dim strUnicodeText As String() = {}
            ReDim strUnicodeText(stBufferLen)
            Dim strShiftJISHex As String() = {}
            ReDim strShiftJISHex(stBufferLen)
            Dim strMJNumberText As String() = {}
            ReDim strMJNumberText(stBufferLen)
            Dim stBuffer As String = ""

            For i = 0 To stBufferLen - 1
                ' Each UTF-16 unit is encoded on its own, so the two halves of a surrogate pair
                ' are encoded separately and give two codes.
                strCharacter = strBuffer.Substring(i, 1)
                bytesShiftJIS = encShiftJIS.GetBytes(strCharacter)
                Dim stBufferBytes As String = ""
                For j = 0 To bytesShiftJIS.Length - 1
                    Dim strHex As String = "00" & Convert.ToString(bytesShiftJIS(j), 16).ToUpper
                    strHex = strHex.Substring(strHex.Length - 2, 2)
                    stBufferBytes = stBufferBytes & strHex
                Next
                strUnicodeText(i) = strCharacter
                strShiftJISHex(i) = stBufferBytes
                stBuffer = stBuffer & strShiftJISHex(i) & " "
            Next
            frmShiftJISGaiji.tb2.Text = stBuffer

            Dim nShiftJISGaijiStart As Integer = Convert.ToInt32("F040", 16)
            Dim nShiftJISGaijiEnd As Integer = Convert.ToInt32("F9FC", 16)

            Dim strTempGaiji As String = ""
            Dim count As Integer = 0
            For i = 0 To stBufferLen - 1
                ' "3F" goes back to "?". Codes in F040–F9FC become MJ numbers, or "" when the
                ' table lacks them. Everything else keeps its original character; two-digit codes
                ' such as "41" give 65, below the range.
                If strShiftJISHex(i) = "3F" Then
                    strMJNumberText(count) = ShiftJISToString(strShiftJISHex(i))
                ElseIf Convert.ToInt32(strShiftJISHex(i), 16) >= nShiftJISGaijiStart And
                    Convert.ToInt32(strShiftJISHex(i), 16) <= nShiftJISGaijiEnd Then
                    strMJNumberText(count) = ShiftJIS2MJNumber(strShiftJISHex(i))
                Else
                    strMJNumberText(count) = strUnicodeText(i)
                End If
                strTempGaiji = strTempGaiji & strMJNumberText(count)
                count += 1
            Next

            frmShiftJISGaiji.tb3.Text = strTempGaiji

            ' Expanding MJ numbers here also writes frmUnicodeGaiji.tb4 through
            ' MJMatchToUCSCharacter. tb6 is then built from the expanded tb5 text.
            tb5.Text = MJMatchToUCSCharacter(strTempGaiji)
            frmShiftJISGaiji.tb6.Text = Character2UCS(tb5.Text)
            frmShiftJISGaiji.tb2.Focus()
            frmShiftJISGaiji.tb2.Select(0, 0)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Runs the Shift_JIS pass and then the Unicode pass on its tb5 result. The second pass fills
    ''' frmUnicodeGaiji and overwrites tb5 with its own output.
    ''' </summary>
    Private Sub btASCIIHankakuKana_Click(sender As Object, e As EventArgs) Handles btASCIIHankakuKana.Click
        Try
            Dim strAll = tb1.Text
            frmShiftJISGaiji.Show()
            ASCIIHankakuKana(strAll)
            Dim strAll1 = tb5.Text
            UnicodeGaiji2MJ(strAll1)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Works like ASCIIHankakuKana except for codes in F040–F9FC. There the table's MJ number is
    ''' used unless it is MJ999999, in which case the character from the table's Unicode field is
    ''' used.
    ''' </summary>
    Private Sub ASCIIHankakuKanaGaiji(ByVal strS As String)
        Try
            frmShiftJISGaiji.Show()

            Dim strBuffer As String = strS
            Dim stBufferLen = strBuffer.Length
            '文字（ハンカクカナ）をバイト配列に変換する(.NETではUTF-16で表現)
            Dim encShiftJIS As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            Dim strCharacter As String = ""
            Dim bytesShiftJIS As Byte() = New Byte() {}
            Dim strUnicodeText As String() = {}
            ReDim strUnicodeText(stBufferLen)
            Dim strShiftJISHex As String() = {}
            ReDim strShiftJISHex(stBufferLen)
            Dim strMJNumberText As String() = {}
            ReDim strMJNumberText(stBufferLen)
            Dim stBuffer As String = ""

            For i = 0 To stBufferLen - 1
                strCharacter = strBuffer.Substring(i, 1)
                bytesShiftJIS = encShiftJIS.GetBytes(strCharacter)
                Dim stBufferBytes As String = ""
                For j = 0 To bytesShiftJIS.Length - 1
                    Dim strHex As String = "00" & Convert.ToString(bytesShiftJIS(j), 16).ToUpper
                    strHex = strHex.Substring(strHex.Length - 2, 2)
                    stBufferBytes = stBufferBytes & strHex
                Next
                strUnicodeText(i) = strCharacter
                strShiftJISHex(i) = stBufferBytes
                stBuffer = stBuffer & strShiftJISHex(i) & " "
            Next
            frmShiftJISGaiji.tb2.Text = stBuffer

            Dim nShiftJISGaijiStart As Integer = Convert.ToInt32("F040", 16)
            Dim nShiftJISGaijiEnd As Integer = Convert.ToInt32("F9FC", 16)

            Dim strTempGaiji As String = ""
            For i = 0 To stBufferLen - 1
                If strShiftJISHex(i) = "3F" Then
                    strMJNumberText(i) = ShiftJISToString(strShiftJISHex(i))
                ElseIf Convert.ToInt32(strShiftJISHex(i), 16) >= nShiftJISGaijiStart And
                    Convert.ToInt32(strShiftJISHex(i), 16) <= nShiftJISGaijiEnd Then
                    Dim str() As String = ShiftJIS2MJNumberUCS(strShiftJISHex(i)).Split("$"c)
                    Dim stCharacter As String = ""
                    ' When nothing matched, the lookup gave "", so str(0) is "" and nothing is
                    ' inserted. str(1) is read only after a MJ999999 match.
                    If str(0) = "MJ999999" Then
                        stCharacter = UCSToString6(str(1))
                    Else
                        stCharacter = str(0)
                    End If
                    strMJNumberText(i) = stCharacter
                Else
                    strMJNumberText(i) = strUnicodeText(i)
                End If
                strTempGaiji = strTempGaiji & strMJNumberText(i)
            Next

            frmShiftJISGaiji.tb3.Text = strTempGaiji

            tb5.Text = MJMatchToUCSCharacter(strTempGaiji)
            frmShiftJISGaiji.tb6.Text = Character2UCS(tb5.Text)
            frmShiftJISGaiji.tb2.Focus()
            frmShiftJISGaiji.tb2.Select(0, 0)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the Gaiji variants of both passes in sequence. The Unicode pass reads the tb5 text that
    ''' the Shift_JIS pass has just produced.
    ''' </summary>
    Private Sub btASCIIHankakuKanaGaiji_Click(sender As Object, e As EventArgs) Handles btASCIIHankakuKanaGaiji.Click

        Try
            Dim strAll As String = tb1.Text
            frmShiftJISGaiji.Show()
            ASCIIHankakuKanaGaiji(strAll)
            Dim strAll1 = tb5.Text
            UnicodeGaiji2MJGaiji(strAll1)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Loads a .txt file read as code page 932 into tb1 with no "?" check and puts the caret at the
    ''' start.
    ''' </summary>
    Private Sub tsmFileOpen_Shift_JIS_Click(sender As Object, e As EventArgs) Handles tsmFileOpen_Shift_JIS.Click
        Try
            Me.lbFullPath.Text = String.Empty
            Me.lbFileName.Text = String.Empty

            'OpenFileDialogクラスのインスタンスを作成
            Dim Path932 As String = String.Empty
            'ダイアログボックスの実行
            Using openFileDialog1 As New OpenFileDialog()
                openFileDialog1.Title = "ファイルを開く"
                'まず、ファイルが存在することを確認する
                openFileDialog1.CheckFileExists = True

                'フィルタを設定
                openFileDialog1.Filter = "テキストファイル|*.txt"
                If openFileDialog1.ShowDialog() = DialogResult.OK Then
                    Path932 = openFileDialog1.FileName
                    Me.lbFullPath.Text = openFileDialog1.FileName
                    Me.lbFileName.Text = openFileDialog1.SafeFileName
                End If
            End Using
            '===========================================
            If Path932 <> "" Then
                Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
                Dim nowText As String = System.IO.File.ReadAllText(Path932, enc)
                tb1.Text = nowText
                tb1.Select(0, 0)

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Loads a .txt file read as UTF-16 LE into tb1 and puts the caret at the start. Cancelling
    ''' leaves the path empty and the labels cleared.
    ''' </summary>
    Private Sub tsmFileOpen_Unicode_Click(sender As Object, e As EventArgs)
        Try
            Me.lbFullPath.Text = String.Empty
            Me.lbFileName.Text = String.Empty

            'OpenFileDialogクラスのインスタンスを作成
            Dim PathUTF16 As String = String.Empty
            'ダイアログボックスの実行
            Using openFileDialog1 As New OpenFileDialog()
                openFileDialog1.Title = "ファイルを開く"
                'まず、ファイルが存在することを確認する
                openFileDialog1.CheckFileExists = True

                'フィルタを設定
                openFileDialog1.Filter = "テキストファイル|*.txt"
                If openFileDialog1.ShowDialog() = DialogResult.OK Then
                    PathUTF16 = openFileDialog1.FileName
                    Me.lbFullPath.Text = openFileDialog1.FileName
                    Me.lbFileName.Text = openFileDialog1.SafeFileName
                End If
            End Using
            '===========================================
            If PathUTF16 <> "" Then
                Dim enc As System.Text.Encoding = System.Text.Encoding.Unicode
                Dim nowText As String = System.IO.File.ReadAllText(PathUTF16, enc)
                tb1.Text = nowText
                tb1.Select(0, 0)

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes tb1 with the Shift_JIS encoding, overwriting any existing file. The encoder's
    ''' fallback handles characters that have no Shift_JIS code.
    ''' </summary>
    Private Sub tsmSave_ShiftJIS_Click(sender As Object, e As EventArgs) Handles tsmSave_ShiftJIS.Click
        Dim PathS932 As String = String.Empty
        Dim SaveData As String = tb1.Text
        Try
            Using saveFileDialog1 As New SaveFileDialog()
                saveFileDialog1.Title = "名前を付けて保存 (Shift_JIS)"
                saveFileDialog1.Filter = "テキストファイル|*.txt"
                'ダイアログボックスの実行
                If saveFileDialog1.ShowDialog() = DialogResult.OK Then
                    PathS932 = saveFileDialog1.FileName
                    Dim encShiftJIS As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
                    'StreamWriterを作成する
                    Using sw As New StreamWriter(PathS932, False, encShiftJIS) 'If False "Append or not"(追記するか)
                        'StreamWriterにTextの文字を書き込む
                        sw.WriteLine(SaveData)
                        'StreamWriterを閉じる
                        'オブジェクトを破棄する
                    End Using
                    lbFullPath.Text = PathS932
                End If
            End Using
        Catch
            MessageBox.Show(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Writes tb1, rather than the result box, as UTF-16 LE with a byte order mark and a trailing
    ''' line break.
    ''' </summary>
    Private Sub tsmSave_UTF16LE_Click(sender As Object, e As EventArgs)
        Dim PathUTF16LE As String = String.Empty
        Dim SaveData As String = tb1.Text
        Try
            Using saveFileDialog1 As New SaveFileDialog()
                saveFileDialog1.Title = "名前を付けて保存 (UTF-16 LE)"
                'フィルタを設定
                saveFileDialog1.Filter = "テキストファイル|*.txt"
                'ダイアログボックスの実行
                If saveFileDialog1.ShowDialog() = DialogResult.OK Then
                    'Windowsの文字コードで取得された文字データを文字コードUTF-16で保存する
                    PathUTF16LE = saveFileDialog1.FileName
                    Dim encUnicode As System.Text.Encoding = System.Text.Encoding.Unicode
                    'StreamWriterを作成する
                    Using sw As New StreamWriter(PathUTF16LE, False, encUnicode)
                        'StreamWriterにTextの文字を書き込む
                        sw.WriteLine(SaveData)
                        'StreamWriterを閉じる
                        'オブジェクトを破棄する
                    End Using
                    lbFullPath.Text = PathUTF16LE
                End If
            End Using
        Catch
            MessageBox.Show(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the converted characters in tb5 as UTF-16 LE without a confirmation message.
    ''' </summary>
    Private Sub tsmResultSave_UTF16LE_Click(sender As Object, e As EventArgs) Handles tsmResultSave_UTF16LE.Click
        Dim ResultSavePath As String = String.Empty
        Dim SaveData As String = tb5.Text
        Try
            Using saveFileDialog1 As New SaveFileDialog()
                saveFileDialog1.Title = "名前を付けて保存 (UTF-16 LE)"
                'フィルタを設定
                saveFileDialog1.Filter = "テキストファイル|*.txt"
                'ダイアログボックスの実行
                If saveFileDialog1.ShowDialog() = DialogResult.OK Then
                    'Windowsの文字コードで取得された文字データを文字コードUTF-16で保存する
                    ResultSavePath = saveFileDialog1.FileName
                    Dim encUnicode As System.Text.Encoding =
                        System.Text.Encoding.Unicode
                    'StreamWriterを作成する
                    Using sw As New StreamWriter(
                        ResultSavePath, False, encUnicode) 'If False "Append or not"(追記するか)

                        'StreamWriterにTextの文字を書き込む
                        sw.WriteLine(SaveData)
                        'StreamWriterを閉じる
                        'オブジェクトを破棄する
                    End Using
                    lbFullPath.Text = ResultSavePath
                End If
            End Using
        Catch
            MessageBox.Show(Err.Description)
        End Try
    End Sub

    Private Sub tsmExit_Click(sender As Object, e As EventArgs) Handles tsmExit.Click
        Try
            Application.Exit()
        Catch
            MessageBox.Show(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the chosen font to tb1, but tb5 keeps its fixed font family and takes only the
    ''' chosen size. Convert.ToUInt32 rounds the size for the label to the nearest even value on
    ''' ties, so 10.5 shows as 10 and 11.5 as 12.
    ''' </summary>
    Private Sub tsmMeinTextBoxFont_Click(sender As Object, e As EventArgs) Handles tsmMeinTextBoxFont.Click
        Try
            Using fd As New FontDialog
                '色も選択可にする
                fd.ShowColor = True
                '現在のテキストボックスの設定
                fd.Font = tb1.Font
                fd.Color = tb1.ForeColor
                '存在しないフォント名が指定されたとき、エラーメッセージを表示する
                fd.FontMustExist = True

                'ダイアログを表示する
                If fd.ShowDialog() = DialogResult.OK Then
                    'TextBox1に設定を反映させる
                    tb1.Font = fd.Font
                    Dim fontsize As Single = fd.Font.Size
                    tb5.Font = New Font("IPAmj明朝", fontsize, FontStyle.Regular)
                    tb1.ForeColor = fd.Color
                    ' ラベルにフォントの情報を表示
                    lbFont.Text = "[フォント名] " & fd.Font.Name & " " &
                                 Convert.ToUInt32(fd.Font.Size).ToString
                End If
            End Using
        Catch
            MessageBox.Show(Err.Description)
        End Try
    End Sub

    Private Sub tsmVersionInfornation_Click(sender As Object, e As EventArgs) Handles tsmVersionInfornation.Click
        Try
            frmVersion.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btASCIIHankakuKana_MouseHover(sender As Object, e As EventArgs) Handles btASCIIHankakuKana.MouseHover
        Try
            btASCIIHankakuKana.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub tb1_MouseHover(sender As Object, e As EventArgs) Handles tb1.MouseHover
    End Sub

    ''' <summary>
    ''' Saves frmShiftJISGaiji.tb3, the text mixed with MJ numbers, as UTF-16 LE and confirms with a
    ''' message.
    ''' </summary>
    Private Sub btCharacterMJNumberUTF16_Save_Click(sender As Object, e As EventArgs) Handles btCharacterMJNumberUTF16_Save.Click
        Dim PathUTF16 As String = String.Empty
        Dim SaveData As String = frmShiftJISGaiji.tb3.Text
        Try
            Using saveFileDialog1 As New SaveFileDialog()
                saveFileDialog1.Title = "名前を付けて保存 (UTF-16 LE)"
                'フィルタを設定
                saveFileDialog1.Filter = "テキストファイル|*.txt"
                'ダイアログボックスの実行
                If saveFileDialog1.ShowDialog() = DialogResult.OK Then
                    'Windowsの文字コードで取得された文字データを文字コードUTF-16で保存する
                    PathUTF16 = saveFileDialog1.FileName
                    Dim encUnicode As System.Text.Encoding =
                        System.Text.Encoding.Unicode
                    'StreamWriterを作成する
                    Using sw As New StreamWriter(
                        PathUTF16, False, encUnicode) 'If False "Append or not"(追記するか)

                        'StreamWriterにTextの文字を書き込む
                        sw.WriteLine(SaveData)
                        'StreamWriterを閉じる
                        'オブジェクトを破棄する
                    End Using
                    lbFullPath.Text = PathUTF16
                    MessageBox.Show("ファイルを保存しました。", "文字 + MJ文字図形名の保存(UTF-16 LE)")
                End If
            End Using
        Catch
            MessageBox.Show(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Same save of frmShiftJISGaiji.tb3 as the button, without the confirmation message.
    ''' </summary>
    Private Sub tsmCharacterMJNumberSave_UTF16LE_Click(sender As Object, e As EventArgs) Handles tsmCharacterMJNumberSave_UTF16LE.Click
        Dim UTF16LEPath As String = String.Empty
        Dim SaveData As String = frmShiftJISGaiji.tb3.Text
        Try
            Using saveFileDialog1 As New SaveFileDialog()
                saveFileDialog1.Title = "名前を付けて保存 (UTF-16 LE)"
                'フィルタを設定
                saveFileDialog1.Filter = "テキストファイル|*.txt"
                'ダイアログボックスの実行
                If saveFileDialog1.ShowDialog() = DialogResult.OK Then
                    'Windowsの文字コードで取得された文字データを文字コードUTF-16で保存する
                    UTF16LEPath = saveFileDialog1.FileName
                    Dim encUnicode As System.Text.Encoding =
                        System.Text.Encoding.Unicode
                    'StreamWriterを作成する
                    Using sw As New StreamWriter(
                        UTF16LEPath, False, encUnicode) 'If False "Append or not"(追記するか)

                        'StreamWriterにTextの文字を書き込む
                        sw.WriteLine(SaveData)
                        'StreamWriterを閉じる
                        'オブジェクトを破棄する
                    End Using
                    lbFullPath.Text = UTF16LEPath
                End If
            End Using
        Catch
            MessageBox.Show(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the bounds of the gaiji range as hex, giving "F040 : F9FC".
    ''' </summary>
    Private Sub bt10To16_Click(sender As Object, e As EventArgs) Handles bt10To16.Click
        Try
            Dim a As Integer = &HF040
            Dim b As Integer = &HF9FC
            Dim a16 = Convert.ToString(a, 16).ToUpper
            Dim b16 = Convert.ToString(b, 16).ToUpper
            MessageBox.Show(a16 & " : " & b16)
        Catch ex As Exception
            MessageBox.Show(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Shows frmUnicodeGaiji first, since the conversion writes its text boxes.
    ''' </summary>
    Private Sub btUTF16LE_Click(sender As Object, e As EventArgs) Handles btUTF16LE.Click
        Try
            Dim tempGaiji = tb1.Text
            frmUnicodeGaiji.Show()
            UnicodeGaiji2MJ(tempGaiji)
        Catch ex As Exception
            MessageBox.Show(Err.Description)
        End Try

    End Sub

    Private Sub btUTF16LEGaiji_Click(sender As Object, e As EventArgs) Handles btUTF16LEGaiji.Click
        Try
            Dim tempGaiji = tb1.Text
            frmUnicodeGaiji.Show()
            UnicodeGaiji2MJGaiji(tempGaiji)

        Catch ex As Exception
            MessageBox.Show(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Turns each text element into hex codes, merges the paired codes and classifies each entry
    ''' with MJNumberCheck. It builds frmUnicodeGaiji.tb3 from the characters, MJ numbers for
    ''' private-use codes and "❌" for codes MJNumberCheck marks MJ999999. tb5 receives the expanded
    ''' characters.
    ''' </summary>
    Private Sub UnicodeGaiji2MJ(ByVal strS As String)
        Try
            Dim UnicodeEnumerator = System.Globalization.StringInfo.GetTextElementEnumerator(strS)
            Dim c As Integer = 0
            UnicodeEnumerator.Reset()
            While UnicodeEnumerator.MoveNext()
                c = c + 1
            End While
            Dim stUnicode As String() = {}
            ' As in Character2UCS, the arrays are one larger than the element count, and the merge
            ' loop visits exactly the counted elements.
            ReDim stUnicode(c)
            Dim stBufferUnicode As String() = {}
            ReDim stBufferUnicode(c)
            Dim stUCS As String() = {}
            ReDim stUCS(c)
            Dim stMJNumber As String() = {}
            ReDim stMJNumber(c)
            Dim stGaiji As String() = {}
            ReDim stGaiji(c)
            Dim strBufferUnicode As String = ""

            UnicodeEnumerator.Reset()
            Dim intcnt As Integer = 0
            While UnicodeEnumerator.MoveNext()
                Dim st = UnicodeEnumerator.GetTextElement()
                stUnicode(intcnt) = TextElementToUCS(st)
                intcnt = intcnt + 1
            End While

            Dim count As Integer = 0
            ' The merge rules match Character2UCS, so count can end up below the element count
            ' when pairs are joined.
            For cnt As Integer = 0 To stUnicode.Length - 1 - 1
                If stUnicode.Length > 1 Then
                    Dim StrH As String = stUnicode(cnt).Substring(0, 2)
                    If (StrH = "2C" Or StrH = "2D" Or StrH = "2E") And stUnicode(cnt).Length = 5 Then
                        Dim StrL As String = Strings.Left(stUnicode(cnt + 1), 3)
                        If StrL = "E01" AndAlso stUnicode(cnt + 1).Length = 5 Then
                            stBufferUnicode(count) = stUnicode(cnt) & "_" & stUnicode(cnt + 1)
                            cnt += 1
                        Else
                            stBufferUnicode(count) = stUnicode(cnt)
                        End If
                    Else
                        stBufferUnicode(count) = stUnicode(cnt)
                    End If
                Else
                    stBufferUnicode(count) = stUnicode(cnt)
                End If
                count += 1
            Next

            ' For each merged entry this keeps its code text, its MJ classification and its
            ' character, and the three are chosen from below.
            For u As Integer = 0 To count - 1
                strBufferUnicode = strBufferUnicode & stBufferUnicode(u) & " "
                stMJNumber(u) = MJNumberCheck(stBufferUnicode(u))
                stUCS(u) = UCSToString6(stBufferUnicode(u))
            Next
            frmUnicodeGaiji.tb2.Text = strBufferUnicode
            Dim nUserGaijiSpaceStart As Integer = Convert.ToInt32("E000", 16)
            Dim nUserGaijiSpaceEnd As Integer = Convert.ToInt32("F8FF", 16)
            '------------------------
            Dim tempGaijiString As String = ""

            For j = 0 To count - 1
                ' Entries longer than four digits are supplementary or joined codes. They show "❌"
                ' when MJNumberCheck could not find them and the character otherwise.
                If stBufferUnicode(j).Length > 4 Then
                    If stMJNumber(j) = "MJ999999" Then
                        stGaiji(j) = "❌"
                    Else
                        stGaiji(j) = stUCS(j)
                    End If

                Else
                    Dim nValue As Integer = Convert.ToInt32(stBufferUnicode(j), 16)
                    ' A private-use code in E000–F8FF is replaced by the MJ number the gaiji table
                    ' gives for it, or by "" when there is none.
                    If (nValue >= nUserGaijiSpaceStart And nValue <= nUserGaijiSpaceEnd) Then
                        stGaiji(j) = UCS2MJNumber(stBufferUnicode(j))
                    Else
                        If stMJNumber(j) = "MJ999999" Then
                            stGaiji(j) = "❌"
                        Else
                            stGaiji(j) = stUCS(j)
                        End If
                    End If
                End If
                tempGaijiString = tempGaijiString & stGaiji(j)

            Next

            frmUnicodeGaiji.tb3.Text = tempGaijiString

            ' MJ numbers placed in tb3 are expanded to characters here. frmUnicodeGaiji.tb6 then
            ' lists the codes of that result.
            tb5.Text = MJMatchToUCSCharacter(tempGaijiString)
            frmUnicodeGaiji.tb6.Text = Character2UCS(tb5.Text)

        Catch ex As Exception
            MessageBox.Show(Err.Description)

        End Try

    End Sub

    ''' <summary>
    ''' Same as UnicodeGaiji2MJ except for private-use codes. A code the gaiji table marks MJ999999
    ''' keeps its own character, and other codes become their MJ number or "".
    ''' </summary>
    Private Sub UnicodeGaiji2MJGaiji(ByVal strS As String)
        Try
            Dim UnicodeEnumerator = System.Globalization.StringInfo.GetTextElementEnumerator(strS)
            Dim c As Integer = 0
            UnicodeEnumerator.Reset()
            While UnicodeEnumerator.MoveNext()
                c = c + 1
            End While
            Dim stUnicode As String() = {}
            ReDim stUnicode(c)
            Dim stBufferUnicode As String() = {}
            ReDim stBufferUnicode(c)
            Dim stUCS As String() = {}
            ReDim stUCS(c)
            Dim stMJNumber As String() = {}
            ReDim stMJNumber(c)
            Dim stGaiji As String() = {}
            ReDim stGaiji(c)
            Dim strBufferUnicode As String = ""

            UnicodeEnumerator.Reset()
            Dim intcnt As Integer = 0
            While UnicodeEnumerator.MoveNext()
                Dim st = UnicodeEnumerator.GetTextElement()
                stUnicode(intcnt) = TextElementToUCS(st)
                intcnt = intcnt + 1
            End While

            Dim count As Integer = 0
            For cnt As Integer = 0 To stUnicode.Length - 1 - 1
                If stUnicode.Length > 1 Then
                    Dim StrH As String = stUnicode(cnt).Substring(0, 2)
                    If (StrH = "2C" Or StrH = "2D" Or StrH = "2E") And stUnicode(cnt).Length = 5 Then
                        Dim StrL As String = Strings.Left(stUnicode(cnt + 1), 3)
                        If StrL = "E01" AndAlso stUnicode(cnt + 1).Length = 5 Then
                            stBufferUnicode(count) = stUnicode(cnt) & "_" & stUnicode(cnt + 1)
                            cnt += 1
                        Else
                            stBufferUnicode(count) = stUnicode(cnt)
                        End If
                    Else
                        stBufferUnicode(count) = stUnicode(cnt)
                    End If
                Else
                    stBufferUnicode(count) = stUnicode(cnt)
                End If
                count += 1
            Next

            For u As Integer = 0 To count - 1
                strBufferUnicode = strBufferUnicode & stBufferUnicode(u) & " "
                stMJNumber(u) = MJNumberCheck(stBufferUnicode(u))
                stUCS(u) = UCSToString6(stBufferUnicode(u))
            Next
            frmUnicodeGaiji.tb2.Text = strBufferUnicode
            Dim nUserGaijiSpaceStart As Integer = Convert.ToInt32("E000", 16)
            Dim nUserGaijiSpaceEnd As Integer = Convert.ToInt32("F8FF", 16)
            '------------------------
            Dim tempGaijiString As String = ""

            For j = 0 To count - 1
                If stBufferUnicode(j).Length > 4 Then
                    If stMJNumber(j) = "MJ999999" Then
                        stGaiji(j) = "❌"
                    Else
                        stGaiji(j) = stUCS(j)
                    End If

                Else
                    Dim nValue As Integer = Convert.ToInt32(stBufferUnicode(j), 16)
                    ' MJNumberCheck returns the gaiji table's MJ for private-use codes. MJ999999
                    ' therefore appears here only when the table row itself holds it, and an
                    ' unlisted code gives "" and so an empty string.
                    If (nValue >= nUserGaijiSpaceStart And nValue <= nUserGaijiSpaceEnd) Then
                        If stMJNumber(j) = "MJ999999" Then
                            stGaiji(j) = UCSToString6(stBufferUnicode(j))
                        Else
                            stGaiji(j) = UCS2MJNumber(stBufferUnicode(j))
                        End If
                    Else
                        If stMJNumber(j) = "MJ999999" Then
                            stGaiji(j) = "❌"
                        Else
                            stGaiji(j) = stUCS(j)
                        End If
                    End If
                End If
                tempGaijiString = tempGaijiString & stGaiji(j)

            Next

            frmUnicodeGaiji.tb3.Text = tempGaijiString

            tb5.Text = MJMatchToUCSCharacter(tempGaijiString)
            frmUnicodeGaiji.tb6.Text = Character2UCS(tb5.Text)
        Catch ex As Exception
            MessageBox.Show(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the check box state into blMJGaiji for btUTF16_Click.
    ''' </summary>
    Private Sub cbMJGaiji_CheckedChanged(sender As Object, e As EventArgs) Handles cbMJGaiji.CheckedChanged

        Try
            If cbMJGaiji.Checked Then
                blMJGaiji = True
            Else
                blMJGaiji = False
            End If
        Catch ex As Exception
            MessageBox.Show(Err.Description)
        End Try

    End Sub

    ''' <summary>
    ''' Dispatches to the plain or Gaiji Unicode pass according to blMJGaiji.
    ''' </summary>
    Private Sub btUTF16_Click(sender As Object, e As EventArgs) Handles btUTF16.Click
        Try
            Dim tempGaiji = tb1.Text
            frmUnicodeGaiji.Show()
            If blMJGaiji = False Then
                UnicodeGaiji2MJ(tempGaiji)
            Else
                UnicodeGaiji2MJGaiji(tempGaiji)
            End If
        Catch ex As Exception
            MessageBox.Show(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Dispatches to the plain or Gaiji Shift_JIS pass according to blShiftJISGaiji.
    ''' </summary>
    Private Sub btShiftJIS_Click(sender As Object, e As EventArgs) Handles btShiftJIS.Click
        Try
            Dim tempGaiji = tb1.Text
            frmShiftJISGaiji.Show()
            If blShiftJISGaiji = False Then
                ASCIIHankakuKana(tempGaiji)
            Else
                ASCIIHankakuKanaGaiji(tempGaiji)
            End If


        Catch ex As Exception
            MessageBox.Show(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the check box state into blShiftJISGaiji for btShiftJIS_Click.
    ''' </summary>
    Private Sub cbShiftJISGaiji_CheckedChanged(sender As Object, e As EventArgs) Handles cbShiftJISGaiji.CheckedChanged
        Try
            If cbShiftJISGaiji.Checked Then
                blShiftJISGaiji = True
            Else
                blShiftJISGaiji = False
            End If
        Catch ex As Exception
            MessageBox.Show(Err.Description)
        End Try
    End Sub

    Private Sub btUTF16_MouseHover(sender As Object, e As EventArgs) Handles btUTF16.MouseHover
        Try
            btUTF16.Focus()
        Catch ex As Exception
            MessageBox.Show(Err.Description)
        End Try
    End Sub

    Private Sub btShiftJIS_MouseHover(sender As Object, e As EventArgs) Handles btShiftJIS.MouseHover
        Try
            btShiftJIS.Focus()
        Catch ex As Exception
            MessageBox.Show(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the MJ classification of the code typed in tbUnicodeCode after removing an optional
    ''' "U+". Input shorter than two characters makes Substring throw, and the catch shows the
    ''' error.
    ''' </summary>
    Private Sub btMJ999999Judge_Click(sender As Object, e As EventArgs) Handles btMJ999999Judge.Click
        Try
            Dim myStringMJ As String = tbUnicodeCode.Text
            myStringMJ = myStringMJ.ToUpper
            If myStringMJ.Substring(0, 2) = "U+" Then
                myStringMJ = myStringMJ.Substring(2)
            End If
            Dim strMJ = MJNumberCheck(myStringMJ)
            MessageBox.Show(myStringMJ & " : " & strMJ)
        Catch ex As Exception
            MessageBox.Show(Err.Description)
        End Try

    End Sub

    ''' <summary>
    ''' Classifies a hex code, or several joined by "_", as an MJ number or a marker. It returns ""
    ''' for empty input and "Err" on exceptions such as non-hex text.
    ''' </summary>
    Private Function MJNumberCheck(ByVal strUCS As String) As String

        Try
            Dim MJ As String = ""
            Dim lengthUCS As Integer = strUCS.Length
            ' More than five characters means joined codes or a six-digit code, and either is
            ' looked up in the MJ table. A miss becomes MJ999999.
            If lengthUCS > 5 Then  'U+*****_の時
                MJ = UCSToMJNumber(strUCS)
                If MJ = "" Then
                    MJ = "MJ999999"
                End If

            ElseIf strUCS <> "" Then
                ' The marker values are set by range. 000A and 000D give MJ000000, 0020–303F gives
                ' MJ111111 and 3040–30FF gives MJ222222, so "3042" gives MJ222222. Codes such as
                ' 0009 fall through to the table lookup.
                Select Case Convert.ToInt32(strUCS, 16)
                    Case Convert.ToInt32("000A", 16), Convert.ToInt32("000D", 16)
                        MJ = "MJ000000"
                    Case Convert.ToInt32("0020", 16) To Convert.ToInt32("303F", 16)
                        MJ = "MJ111111"
                    Case Convert.ToInt32("3040", 16) To Convert.ToInt32("30FF", 16)
                        MJ = "MJ222222"
                    ' Private-use codes take the gaiji table's MJ number and may come back "",
                    ' never MJ999999 unless the table holds that value.
                    Case Convert.ToInt32("E000", 16) To Convert.ToInt32("F8FF", 16)
                        MJ = UCS2MJNumber(strUCS)
                    ' Codes 1B001–1B11F use the hentaigana table and return "" on a miss, not
                    ' MJ999999.
                    Case Convert.ToInt32("1B001", 16) To Convert.ToInt32("1B11F", 16)
                        MJ = HentaiKanaToMJNumber(strUCS)

                    ' All other codes, including five-digit ones like "20B9F", are looked up in
                    ' the MJ table, and a miss becomes MJ999999.
                    Case Else
                        MJ = UCSToMJNumber(strUCS)
                        If MJ = "" Then
                            MJ = "MJ999999"
                        End If
                End Select
            End If
            Return MJ

        Catch ex As Exception
            Return "Err"
        End Try

    End Function

    ''' <summary>
    ''' An underscore means a joined sequence, which is matched against the IVS field. Otherwise the
    ''' single code is matched against the UCS field.
    ''' </summary>
    Private Function UCSToMJNumber(ByVal strUCS As String) As String

        Try
            Dim iStrFindVS As Integer = strUCS.IndexOf("_")
            Dim strMJ As String = ""
            If iStrFindVS < 0 Then
                strMJ = strUnicodeToMJ6Search_UCS(strUCS)
            Else
                strMJ = strUnicodeToMJ6Search_IVS(strUCS)
            End If
            Return strMJ

        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Compares dicUCS with "U+" plus the code exactly and case-sensitively, so the code must be
    ''' uppercase hex as TextElementToUCS produces. The last match's MJ is returned, or "".
    ''' </summary>
    Private Function strUnicodeToMJ6Search_UCS(ByVal strUnicode As String) As String

        Try
            Dim tgt_value As IEnumerable(Of MJDataMap) =
                New List(Of MJDataMap)(arrayMJMap)

            Dim sel = From n In tgt_value
                    Where n.dicUCS = "U+" & strUnicode
                    Select n

            Dim strMJ As String = ""
            For Each n In sel
                strMJ = n.dicMJ
            Next
            Return strMJ

        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Compares the whole joined sequence with dicIVS exactly and returns the last match's MJ, or
    ''' "".
    ''' </summary>
    Private Function strUnicodeToMJ6Search_IVS(ByVal strUnicode As String) As String

        Try
            Dim tgt_value As IEnumerable(Of MJDataMap) =
                New List(Of MJDataMap)(arrayMJMap)

            Dim sel = From n In tgt_value
                    Where n.dicIVS = strUnicode
                    Select n

            Dim strMJ As String = ""
            For Each n In sel
                strMJ = n.dicMJ
            Next
            Return strMJ

        Catch ex As Exception
            Return ""
        End Try

    End Function

    '///////////////////////////////////////////////////////////////////////////////////
    '           　　　　　　　外字の変体仮名を探す
    '///////////////////////////////////////////////////////////////////////////////////
    Private Function HentaiKanaToMJNumber(ByVal strUnicode As String) As String

        Try

            '変体仮名のMJを取得する
            Dim tgt_value As IEnumerable(Of Hentaigana) =
                New List(Of Hentaigana)(arrayHentaigana)

            ' Matches any row whose dicUnicode contains "U+" and the code, and returns the MJ of
            ' the last matching row, or "".
            Dim stUnicode = "U+" & strUnicode
            Dim sel = From n In tgt_value
            Where n.dicUnicode Like "*" & stUnicode & "*"
                     Select n

            Dim strMJ As String = ""
            For Each n In sel
                strMJ = n.dicMJ
            Next
            Return strMJ

        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Collects the Unicode field of every row whose on'ka contains the kana, each followed by "/".
    ''' It returns "" when none match, and the callers' loops then insert nothing.
    ''' </summary>
    Private Function HentaiganaOnkaToUCS(ByVal strOnka As String) As String

        Try

            Dim tgt_value As IEnumerable(Of Hentaigana) =
                New List(Of Hentaigana)(arrayHentaigana)

            Dim sel = From n In tgt_value
            Where n.dicOnka Like "*" & strOnka & "*"
                      Select n

            Dim strUCS As String = ""
            For Each n In sel
                strUCS = strUCS & n.dicUnicode & "/"
            Next
            Return strUCS

        Catch ex As Exception
            Return ""
        End Try

    End Function

    Private Sub OnkaInput_Click(sender As Object, e As EventArgs) Handles btOnkaInput.Click
        Try

            ' Only the first character of tbOnka is used, and an empty box throws into the catch.
            ' Each matched code has its first two characters removed before conversion.
            Dim stKana = tbOnka.Text.Substring(0, 1)
            Dim str As String() = HentaiganaOnkaToUCS(stKana).Split("/")
            For i = 0 To str.Length - 2
                Dim strChar = UCSToString6(str(i).Substring(2))
                tb1.SelectedText = strChar
            Next
        Catch ex As Exception
            MessageBox.Show(Err.Description)
        End Try

    End Sub

    ''' <summary>
    ''' Moves focus to the button as soon as the pointer rests on it.
    ''' </summary>
    Private Sub btOnkaInput_MouseHover(sender As Object, e As EventArgs) Handles btOnkaInput.MouseHover
        Try
            btOnkaInput.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btUnicodeCharacter_MouseHover(sender As Object, e As EventArgs) Handles btUnicodeCharacter.MouseHover
        Try
            btUnicodeCharacter.Focus()
        Catch ex As Exception
            MessageBox.Show(Err.Description)
        End Try
    End Sub
End Class
