Imports System.IO
Imports System.Text

''' <summary>
''' The jobs a user reaches in the main window and its menus, with the startup dictionary
''' (F040–F045 → MJ028902, MJ030196, MJ032129, MJ022335, MJ025760, MJ999999).
''' </summary>
Public Class MainWindowTests

    ''' <summary>
    ''' Sample holds A, the six private-use gaiji U+E000 to U+E005 in order, and 漢. The detail
    ''' expectations below pair these with the codes 41, F040–F045 and 8ABF, and pair the six gaiji
    ''' with MJ028902 through MJ999999 in the order the class summary gives.
    ''' </summary>
    Private Shared ReadOnly Sample As String = "A" & ChrW(&HE000) & ChrW(&HE001) & ChrW(&HE002) & ChrW(&HE003) & ChrW(&HE004) & ChrW(&HE005) & "漢"
    ''' <summary>
    ''' Tsuji is 辻 followed by variation selector U+E0102. It is the form the conversion gives for
    ''' U+E004 (MJ025760), just as Kuzu is the form for U+E003.
    ''' </summary>
    Private Shared ReadOnly Tsuji As String = "辻" & Char.ConvertFromUtf32(&HE0102)

    <Fact>
    Public Sub ShiftJISCodeInsertsItsCharacterAtTheCaret()
        Program.Run(Sub(f)
                        ' Each click inserts at the caret, and the caret ends after the inserted
                        ' character, so the three codes give their characters in entry order. The
                        ' list also shows that a 0x prefix is accepted and that a one-byte code
                        ' such as 41 works.
                        For Each code In {"F040", "0x82A0", "41"}
                            f.tbShiftJISCode.Text = code
                            f.btShiftJISCharacter.PerformClick()
                        Next
                        Assert.Equal(ChrW(&HE000) & "あA", f.tb1.Text)
                    End Sub)
        ' Program.Messages collects the caption and text of every modal message box, so an empty
        ' list means none of the three codes raised a warning.
        Assert.Empty(Program.Messages)
    End Sub

    <Fact>
    Public Sub ShiftJISCodeThatIsNoCharacterInsertsNothingAndNoCodeThePlaceholder()
        Program.Run(Sub(f)
                        f.tbShiftJISCode.Text = "8145"
                        f.btShiftJISCharacter.PerformClick()
                        f.tbShiftJISCode.Text = ""
                        f.btShiftJISCharacter.PerformClick()
                        ' Across both clicks only ■ reaches the text box, and Messages, checked
                        ' after Run, holds exactly one entry, with its caption and text joined by
                        ' |.
                        Assert.Equal("■", f.tb1.Text)
                    End Sub)
        Assert.Equal({"Shift_JISコード|文字コード(Shift_JIS)を確認してください。"}, Program.Messages)
    End Sub

    <Fact>
    Public Sub ShiftJISToMJConvertsEachGaijiThroughTheDictionary()
        Program.Run(Sub(f)
                        ' U+E010 is appended as a gaiji the dictionary has no entry for. Its code
                        ' F050 is listed in tb2, yet it yields nothing in tb5, tb3 or tb6.
                        f.tb1.Text = Sample & ChrW(&HE010)
                        f.btShiftJIS.PerformClick()
                        ' U+E005 has MJ number MJ999999 and comes out as 〓 (U+3013), while A and 漢
                        ' pass through unchanged.
                        Assert.Equal("A髙﨑𠮷" & Kuzu & Tsuji & "〓漢", f.tb5.Text)
                        Dim detail = Gaiji.Forms.frmShiftJISGaiji
                        Assert.True(detail.Visible)
                        Assert.Equal("41 F040 F041 F042 F043 F044 F045 8ABF F050 ", detail.tb2.Text)
                        Assert.Equal("AMJ028902MJ030196MJ032129MJ022335MJ025760MJ999999漢", detail.tb3.Text)
                        ' tb6 lists the output's code points in hex, each followed by a space. A
                        ' variation selector is joined to its base with an underscore, as in
                        ' 845B_E0102.
                        Assert.Equal("0041 9AD9 FA11 20BB7 845B_E0102 8FBB_E0102 3013 6F22 ", detail.tb6.Text)
                    End Sub)
    End Sub

    <Fact>
    Public Sub ShiftJISToMJKeepsTheGaijiThatTheMJTableLacksWhenChecked()
        Program.Run(Sub(f)
                        f.tb1.Text = Sample
                        ' With this box checked, U+E005 (MJ999999) stays as itself instead of
                        ' becoming 〓; every other character converts as in the unchecked test.
                        f.cbShiftJISGaiji.Checked = True
                        f.btShiftJIS.PerformClick()
                        Assert.Equal("A髙﨑𠮷" & Kuzu & Tsuji & ChrW(&HE005) & "漢", f.tb5.Text)
                    End Sub)
    End Sub

    <Fact>
    Public Sub FileOpenReadsShiftJIS()
        Dim path = Program.NewFile("open.txt")
        ' These bytes are expected to read back as U+E000, 漢 and A, so opening a file maps code
        ' F040 to the same private-use character that the code box gives for F040.
        File.WriteAllBytes(path, {&HF0, &H40, &H8A, &HBF, &H41})
        Program.Run(Sub(f)
                        f.tsmFileOpen_Shift_JIS.PerformClick()
                        Assert.Equal(ChrW(&HE000) & "漢A", f.tb1.Text)
                    End Sub, Program.Choose(path))
    End Sub

    <Fact>
    Public Sub FileSaveWritesTheTextInShiftJIS()
        Dim path = Program.NewFile("sjis.txt")
        Program.Run(Sub(f)
                        f.tb1.Text = ChrW(&HE000) & "漢"
                        f.tsmSave_ShiftJIS.PerformClick()
                    End Sub, Program.Choose(path))
        ' Only the first four bytes are compared, so anything the save writes after the text is
        ' left unchecked. The four bytes match the F040 and 8ABF codes that the detail window
        ' lists.
        Assert.Equal(New Byte() {&HF0, &H40, &H8A, &HBF}, File.ReadAllBytes(path).Take(4).ToArray())
    End Sub

    <Fact>
    Public Sub FileSaveWritesTheResultAndTheMJNumbersInUTF16LE()
        Dim result = Program.NewFile("result.txt")
        Dim numbers = Program.NewFile("numbers.txt")
        Program.Run(Sub(f)
                        f.tb1.Text = Sample
                        f.btShiftJIS.PerformClick()
                        f.tsmResultSave_UTF16LE.PerformClick()
                    End Sub, Program.Choose(result))
        Program.Run(Sub(f)
                        f.tb1.Text = Sample
                        f.btShiftJIS.PerformClick()
                        f.tsmCharacterMJNumberSave_UTF16LE.PerformClick()
                    End Sub, Program.Choose(numbers))
        ' Worked bytes: FF FE is the UTF-16LE byte order mark, 41 00 is A, and D9 9A is U+9AD9 (髙)
        ' stored low byte first.
        Assert.Equal({&HFF, &HFE, &H41, 0, &HD9, &H9A}, File.ReadAllBytes(result).Take(6).Select(Function(b) CInt(b)))
        Assert.StartsWith("A髙﨑𠮷" & Kuzu, File.ReadAllText(result, Encoding.Unicode))
        ' Each save gets its own Run because Choose binds one path to the dialog answer of a run.
        ' The MJ-number file keeps A and lists each gaiji by its MJ number.
        Assert.StartsWith("AMJ028902MJ030196", File.ReadAllText(numbers, Encoding.Unicode))
    End Sub

    <Fact>
    Public Sub ExitEndsTheProgram()
        Program.Run(Sub(f)
                        f.tsmExit.PerformClick()
                        ' Exit has to close every form, the main window included, before Run's own
                        ' closing loop would.
                        Assert.Empty(Application.OpenForms)
                    End Sub)
    End Sub

    <Fact>
    Public Sub FontDialogSetsTheTextBoxFonts()
        Program.Run(Sub(f)
                        f.tsmMeinTextBoxFont.PerformClick()
                        ' ChooseSize answers the font dialog by selecting 16 in its size list.
                        ' That one choice sets both the input box tb1 and the result box tb5.
                        Assert.Equal(16, f.tb1.Font.Size)
                        Assert.Equal(16, f.tb5.Font.Size)
                        ' The label joins the font name and the chosen size as a whole number, 16.
                        Assert.Equal("[フォント名] " & f.tb1.Font.Name & " 16", f.lbFont.Text)
                    End Sub, Program.ChooseSize("16"))
    End Sub

    <Fact>
    Public Sub AboutBoxShowsItsPictureAndCloses()
        Program.Run(Sub(f)
                        f.tsmVersionInfornation.PerformClick()
                        Dim about = Gaiji.Forms.frmVersion
                        Assert.True(about.Visible)
                        ' The About window has to show an image and the title with version 1.10.
                        ' Its close button disposes the window rather than only hiding it.
                        Assert.NotNull(about.PictureBox1.Image)
                        Assert.Equal("Shift_JIS外字 to MJ文字情報基盤 1.10", about.lbAppName.Text)
                        about.btClose.PerformClick()
                        Assert.True(about.IsDisposed)
                    End Sub)
    End Sub

End Class
