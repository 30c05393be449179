Imports System.IO
Imports System.Text

''' <summary>
''' The controls that the author placed outside the main window (x ≥ 1059), clicked from code.
''' </summary>
Public Class OutsideControlsTests

    ''' <summary>
    ''' U+1B002 is a hentaigana code point. The tests show it passes every conversion unchanged, and
    ''' it is what both MJ090001 and the code 1B002 insert.
    ''' </summary>
    Private Shared ReadOnly HentaiganaA1 As String = Char.ConvertFromUtf32(&H1B002)
    ''' <summary>U+2C000, an extension E ideograph that the MJ table here lacks, with no variation selector after it.</summary>
    Private Shared ReadOnly ExtensionE As String = Char.ConvertFromUtf32(&H2C000)
    ''' <summary>
    ''' Mixed puts a gaiji that is found (U+E000) and one marked MJ999999 (U+E005) beside plain
    ''' characters. The trailing ExtensionE checks that the last character is converted too.
    ''' </summary>
    Private Shared ReadOnly Mixed As String = "A" & ChrW(&HE000) & ChrW(&HE005) & "漢" & ExtensionE & "鬱あ" & Kuzu & HentaiganaA1 & ExtensionE

    <Fact>
    Public Sub UnicodeTextConvertsToMJ()
        Program.Run(Sub(f)
                        f.tb1.Text = Mixed
                        f.btUTF16LE.PerformClick()
                        ' The Unicode pass turns U+E000 into 髙 and MJ999999 into 〓, and turns
                        ' characters it cannot place, here U+2C000 and 鬱, into ❌. It leaves あ,
                        ' Kuzu with its selector, and the hentaigana as they are.
                        Assert.Equal("A髙〓漢❌❌あ" & Kuzu & HentaiganaA1 & "❌", f.tb5.Text)
                        Dim detail = Gaiji.Forms.frmUnicodeGaiji
                        Assert.True(detail.Visible)
                        ' tb2 lists the input's code points, so U+E000 and U+E005 appear as
                        ' themselves, and a surrogate pair counts as one entry, 2C000.
                        Assert.Equal("0041 E000 E005 6F22 2C000 9B31 3042 845B_E0102 1B002 2C000 ", detail.tb2.Text)
                        Assert.Equal("AMJ028902MJ999999漢❌❌あ" & Kuzu & HentaiganaA1 & "❌", detail.tb3.Text)
                        ' tb4 gives U+ codes only for converted gaiji; characters that pass
                        ' through or become ❌ are copied as they appear in tb5.
                        Assert.Equal("AU+9AD9U+3013漢❌❌あ" & Kuzu & HentaiganaA1 & "❌", detail.tb4.Text)
                        ' tb6 describes the output rather than the input, so each ❌ shows as 274C.
                        Assert.Equal("0041 9AD9 3013 6F22 274C 274C 3042 845B_E0102 1B002 274C ", detail.tb6.Text)
                    End Sub)
    End Sub

    <Fact>
    Public Sub UnicodeTextKeepsTheGaijiThatTheMJTableLacks()
        Program.Run(Sub(f)
                        f.tb1.Text = Mixed
                        ' btUTF16LEGaiji keeps U+E005 as it is. btUTF16 follows cbMJGaiji: it
                        ' gives 〓 while the box is clear and keeps U+E005 once the box is checked,
                        ' with all other characters the same in both runs.
                        f.btUTF16LEGaiji.PerformClick()
                        Assert.Equal("A髙" & ChrW(&HE005) & "漢❌❌あ" & Kuzu & HentaiganaA1 & "❌", f.tb5.Text)
                        f.btUTF16.PerformClick()
                        Assert.Equal("A髙〓漢❌❌あ" & Kuzu & HentaiganaA1 & "❌", f.tb5.Text)
                        f.cbMJGaiji.Checked = True
                        f.btUTF16.PerformClick()
                        Assert.Equal("A髙" & ChrW(&HE005) & "漢❌❌あ" & Kuzu & HentaiganaA1 & "❌", f.tb5.Text)
                    End Sub)
    End Sub

    <Fact>
    Public Sub CodeInputInsertsTheCharacterOfAUnicodeCodeOrMJNumber()
        Program.Run(Sub(f)
                        ' The box takes a hex code with or without U+, an MJ number with or
                        ' without the MJ prefix, or a kana. Here 1B002 and MJ090001 insert the
                        ' hentaigana; U+9AD9, MJ028902 and 028902 each insert 髙; MJ022335 inserts
                        ' Kuzu; MJ000001 inserts 〓; and お inserts its three hentaigana.
                        For Each code In {"1B002", "U+9AD9", "MJ028902", "028902", "MJ022335", "MJ090001", "MJ000001", "お"}
                            f.tbUnicodeCode.Text = code
                            f.btUnicodeCharacter.PerformClick()
                        Next
                        Dim o = Char.ConvertFromUtf32(&H1B014) & Char.ConvertFromUtf32(&H1B015) & Char.ConvertFromUtf32(&H1B016)
                        Assert.Equal(HentaiganaA1 & "髙髙髙" & Kuzu & HentaiganaA1 & "〓" & o, f.tb1.Text)
                    End Sub)
        ' None of the eight inputs, MJ000001 included, raises a message box.
        Assert.Empty(Program.Messages)
    End Sub

    <Fact>
    Public Sub OnkaInputInsertsEachHentaiganaOfThatSoundInTableOrder()
        Program.Run(Sub(f)
                        f.tbOnka.Text = "を"
                        ' One click inserts every hentaigana listed for を, the eight code points
                        ' below, in that order.
                        f.btOnkaInput.PerformClick()
                        Dim expected = String.Concat(From c In {&H1B005, &H1B116, &H1B117, &H1B118, &H1B119, &H1B11A, &H1B11B, &H1B11C} Select Char.ConvertFromUtf32(c))
                        Assert.Equal(expected, f.tb1.Text)
                    End Sub)
    End Sub

    <Fact>
    Public Sub UnicodeToMJShowsTheMJNumber()
        Program.Run(Sub(f)
                        For Each code In {"9AD9", "U+3042", "9B31"}
                            f.tbUnicodeCode.Text = code
                            ' Each click shows a message box with an empty caption, whose text
                            ' pairs the code, without its U+ prefix, with its MJ number.
                            f.btMJ999999Judge.PerformClick()
                        Next
                    End Sub)
        ' あ maps to MJ222222 and 鬱 to MJ999999. Compare the conversion test, where あ passes
        ' through and 鬱 becomes ❌.
        Assert.Equal({"|9AD9 : MJ028902", "|3042 : MJ222222", "|9B31 : MJ999999"}, Program.Messages)
    End Sub

    <Fact>
    Public Sub DictionaryButtonsLoadTheirFileIntoTheLookups()
        Program.Run(Sub(f)
                        f.tb1.Text = ChrW(&HE006)
                        ' Before either dictionary button is clicked, U+E006 has no entry and
                        ' converts to nothing.
                        f.btShiftJIS.PerformClick()
                        Assert.Equal("", f.tb5.Text)
                        ' After btCSVTXTRead, U+E006 gives 德. btShiftJISGaijiDictionalyOpen then
                        ' changes it to 濵, so the later load wins.
                        f.btCSVTXTRead.PerformClick()
                        f.btShiftJIS.PerformClick()
                        Assert.Equal("德", f.tb5.Text)
                        f.btShiftJISGaijiDictionalyOpen.PerformClick()
                        f.btShiftJIS.PerformClick()
                        Assert.Equal("濵", f.tb5.Text)
                    End Sub)
        ' Between them, the two loads raise exactly two message boxes.
        Assert.Equal(2, Program.Messages.Count)
    End Sub

    <Fact>
    Public Sub ShiftJISRunsThenTheUnicodePass()
        Program.Run(Sub(f)
                        f.tb1.Text = "A" & ChrW(&HE000) & ChrW(&HE005) & "漢"
                        ' This button runs the Shift_JIS pass and then the Unicode pass over its
                        ' result. The Shift_JIS window lists the input's MJ numbers, while the
                        ' Unicode window lists the code points of the converted text, with 髙 as
                        ' 9AD9 and 〓 as 3013.
                        f.btASCIIHankakuKana.PerformClick()
                        Assert.Equal("A髙〓漢", f.tb5.Text)
                        Assert.Equal("AMJ028902MJ999999漢", Gaiji.Forms.frmShiftJISGaiji.tb3.Text)
                        Assert.Equal("0041 9AD9 3013 6F22 ", Gaiji.Forms.frmUnicodeGaiji.tb2.Text)
                        ' The Gaiji variant keeps U+E005 instead of turning it into 〓.
                        f.btASCIIHankakuKanaGaiji.PerformClick()
                        Assert.Equal("A髙" & ChrW(&HE005) & "漢", f.tb5.Text)
                    End Sub)
    End Sub

    <Fact>
    Public Sub StepButtonsFillTheDetailWindow()
        Program.Run(Sub(f)
                        Dim detail = Gaiji.Forms.frmShiftJISGaiji
                        f.tb1.Text = "A" & ChrW(&HE000) & "漢"
                        ' btShiftJISCode4 fills only the code and MJ lists. These step strings end
                        ' with two spaces, not the single trailing space of a full conversion.
                        f.btShiftJISCode4.PerformClick()
                        Assert.Equal("41 F040 8ABF  ", detail.tb2.Text)
                        Assert.Equal("AMJ028902漢", detail.tb3.Text)
                        f.tb1.Text = "A" & ChrW(&HE003) & "ｱ漢"
                        ' btShiftJISGaiji2MJUCSChar runs the whole chain. Half-width ｱ is listed
                        ' by its one-byte code B1 and copied unchanged into tb3, tb4 and tb5.
                        f.btShiftJISGaiji2MJUCSChar.PerformClick()
                        Assert.Equal("41 F043 B1 8ABF  ", detail.tb2.Text)
                        Assert.Equal("AMJ022335ｱ漢", detail.tb3.Text)
                        Assert.Equal("AU+845B_E0102ｱ漢", detail.tb4.Text)
                        Assert.Equal("A" & Kuzu & "ｱ漢", f.tb5.Text)
                        ' btMatch rebuilds tb4 and tb5 from tb3 alone, so whatever tb3 holds
                        ' replaces the earlier result. Here MJ030196 becomes U+FA11 (﨑) and
                        ' MJ999999 becomes U+3013 (〓).
                        detail.tb3.Text = "MJ030196MJ999999"
                        f.btMatch.PerformClick()
                        Assert.Equal("U+FA11U+3013", detail.tb4.Text)
                        Assert.Equal("﨑〓", f.tb5.Text)
                        f.tb5.Text = "A" & Kuzu
                        ' btCharacter2Unicode reads tb5, not tb1, and writes its code points into
                        ' tb6.
                        f.btCharacter2Unicode.PerformClick()
                        Assert.Equal("0041 845B_E0102 ", detail.tb6.Text)
                    End Sub)
    End Sub

    <Fact>
    Public Sub OpenButtonReadsShiftJISAndWarnsOfUnreadCharacters()
        Dim good = Program.NewFile("good.txt")
        File.WriteAllBytes(good, {&HF0, &H40, &H8A, &HBF})
        Program.Run(Sub(f)
                        f.btShiftJIS_Open.PerformClick()
                        Assert.Equal(ChrW(&HE000) & "漢", f.tb1.Text)
                        ' lbFileName takes only the name part of the chosen path.
                        Assert.Equal(Path.GetFileName(good), f.lbFileName.Text)
                    End Sub, Program.Choose(good))
        Assert.Empty(Program.Messages)
        Dim bad = Program.NewFile("bad.txt")
        ' This file reads back as ?漢. Unlike the first file, it raises one warning with the
        ' caption ファイルを開く, and its text is still loaded.
        File.WriteAllBytes(bad, {&H3F, &H8A, &HBF})
        Program.Run(Sub(f)
                        f.btShiftJIS_Open.PerformClick()
                        Assert.Equal("?漢", f.tb1.Text)
                    End Sub, Program.Choose(bad))
        Assert.StartsWith("ファイルを開く|", Program.Messages.Single())
    End Sub

    <Fact>
    Public Sub OpenFileDialogShowsThePathAndName()
        Dim chosen = Program.NewFile("chosen.csv")
        ' The file is given content so that it exists when the dialog accepts the path.
        File.WriteAllText(chosen, "x")
        Program.Run(Sub(f)
                        f.btFileOpenDialog.PerformClick()
                        ' lbFullPath shows the whole path the dialog returns, and lbFileName shows
                        ' just its name.
                        Assert.Equal(chosen, f.lbFullPath.Text)
                        Assert.Equal(Path.GetFileName(chosen), f.lbFileName.Text)
                    End Sub, Program.Choose(chosen))
    End Sub

    <Fact>
    Public Sub SaveButtonsWriteUTF16LE()
        Dim result = Program.NewFile("result.txt")
        Dim numbers = Program.NewFile("numbers.txt")
        Program.Run(Sub(f)
                        f.tb1.Text = "A" & ChrW(&HE000)
                        f.btShiftJIS.PerformClick()
                        f.btUTF16_Save.PerformClick()
                    End Sub, Program.Choose(result))
        Program.Run(Sub(f)
                        f.tb1.Text = "A" & ChrW(&HE000)
                        f.btShiftJIS.PerformClick()
                        f.btCharacterMJNumberUTF16_Save.PerformClick()
                    End Sub, Program.Choose(numbers))
        ' Each save ends the text with Environment.NewLine. Reading with Encoding.Unicode lets the
        ' whole content be compared, not only its start.
        Assert.Equal("A髙" & Environment.NewLine, File.ReadAllText(result, Encoding.Unicode))
        Assert.Equal("AMJ028902" & Environment.NewLine, File.ReadAllText(numbers, Encoding.Unicode))
    End Sub

    <Fact>
    Public Sub FontDialogButtonSetsTheInputFont()
        Program.Run(Sub(f)
                        f.btFont.PerformClick()
                        ' This test checks only the input box's size, and the button reports the
                        ' change in a message box with an empty caption.
                        Assert.Equal(16, f.tb1.Font.Size)
                    End Sub, Program.ChooseSize("16"))
        Assert.Equal({"|フォントを変更しました。"}, Program.Messages)
    End Sub

    <Fact>
    Public Sub DecimalToHexShowsTheGaijiRange()
        ' The button changes no text; it reports the gaiji code range F040 to F9FC in one message
        ' box.
        Program.Run(Sub(f) f.bt10To16.PerformClick())
        Assert.Equal({"|F040 : F9FC"}, Program.Messages)
    End Sub

End Class
