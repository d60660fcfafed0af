''' <summary>After scoring: a student's result, the print view, 確認, and the scoring rules.</summary>
Public Class KekkaTests

    ''' <summary>
    ''' Scores class kumi3 against a key with question 30 unmarked (worth 0): number 1 answers all
    ''' 30 like the key, number 3 the first ten, number 6 nothing; 2, 4 and 5 have no sheet.
    ''' </summary>
    Shared Function Kumi3() As Form1
        ' Sheets are named by position, so number 3 is s2.png; Kotae pads the shorter answers with
        ' blanks, leaving questions 11 to 30 unmarked for number 3 and every question unmarked for
        ' number 6.
        Kumi("kumi3", Kotae("01", Key), Kotae("03", Key.Substring(0, 10)), Kotae("06", ""))
        ' With question 30 unanswered in the key, 29 questions at 2 points give 58 in all.
        Dim f As Form1 = Seikai(Kotae("  ", Key.Substring(0, 29)))
        Saiten(f, "kumi3")
        Return f
    End Function

    <Fact>
    Sub ANumberShowsItsSheetAndRightWrongList()
        Dim f As Form1 = Kumi3()
        ' KekkaBox rows run from number 1, so index 2 is number 3, whose sheet is s2.png.
        f.KekkaBox.SelectedIndex = 2
        Osu(f.KekkaBox)
        Assert.Equal("s2.png", f.Nagarelbl.Text)
        Assert.NotSame(f.PictureBox1.Image, f.Skgazo.Image)
        Assert.Equal(30, f.Kojin.Items.Count)
        ' Answers 1 to 10 match the key (○), question 11 is blank (×), and question 30 has no key
        ' answer, so it shows no sign.
        Assert.Equal({" 1: ○", "10: ○", "11: ×", "30: "}, {f.Kojin.Items(0), f.Kojin.Items(9), f.Kojin.Items(10), f.Kojin.Items(29)})
        ' Number 2 has no sheet, so the view falls back to PictureBox1's own image object.
        f.KekkaBox.SelectedIndex = 1
        Osu(f.KekkaBox)
        Assert.Same(f.PictureBox1.Image, f.Skgazo.Image)
        f.Close()
    End Sub

    <Fact>
    Sub ThePrintViewListsEveryNumberInFives()
        Dim f As Form1 = Kumi3()
        Osu(f.Hyobtn)
        Assert.True(f.Prnbtn.Visible)
        ' CR is dropped before splitting on LF, so the check holds whether the box uses CRLF or
        ' LF.
        Dim lines() As String = f.TextBox1.Text.Replace(vbCr, "").Split(ChrW(10))
        ' Scores are 29 × 2 = 58, 10 × 2 = 20 and 0; the average 26.0 = 78 / 3 leaves out the
        ' numbers marked "-". A blank line follows every fifth number, and question 30 shows "_".
        Assert.Equal({"[kumi3]", "", "NO. 点 1           11          21          ファイル名",
                      " 1: 58 OOOOO OOOOO OOOOO OOOOO OOOOO OOOO_ (s1)", " 2:  -",
                      " 3: 20 OOOOO OOOOO xxxxx xxxxx xxxxx xxxx_ (s2)", " 4:  -", " 5:  -", "",
                      " 6:  0 xxxxx xxxxx xxxxx xxxxx xxxxx xxxx_ (s3)", "", "平均 26.0"}, lines)
        f.Close()
    End Sub

    <Fact>
    Sub KakuninReloadsASavedSaitendata()
        ' Scoring kumi3 leaves its saitendata.csv behind; a fresh form then reads it back through
        ' 確認.
        Kumi3().Close()
        Dim f As Form1 = Hiraku()
        Dim other As String = Path.Combine(Bin, "解答", "kumi3", "other.csv")
        ' The file is refused by its name alone, even though its first line has the header's
        ' shape.
        File.WriteAllText(other, "1,32,x" & vbNewLine)
        Kotaeru(other)
        f.Kakuninmenu.PerformClick()
        Assert.Equal("saitendata.csvでないと読めません!!", f.Cmnt.Text)

        Kotaeru(Path.Combine(Bin, "解答", "kumi3", "saitendata.csv"))
        f.Kakuninmenu.PerformClick()
        ' Number 1's row sits at index 1 and the average at index 8, as in the print view.
        Assert.Equal(9, f.ListBox3.Items.Count)
        Assert.Equal(" 1: 58 OOOOO OOOOO OOOOO OOOOO OOOOO OOOO_ (s1)", f.ListBox3.Items(1))
        Assert.Equal("平均 26.0", f.ListBox3.Items(8))
        ' The key's points come back with the file: question 1 is answer 1 for 2 points, and
        ' question 30 has neither.
        Assert.Equal({" 1: 1          2", "30:   "}, {f.ListBox2.Items(0), f.ListBox2.Items(29)})
        Assert.Equal("58点満点", f.Htgokei.Text)
        Assert.StartsWith("[kumi3]", f.TextBox1.Text)
        f.ListBox3.SelectedIndex = 2
        Osu(f.ListBox3)
        Assert.Equal("データ確認。 2番 データなし。", f.Cmnt.Text)
        f.ListBox3.SelectedIndex = 3
        Osu(f.ListBox3)
        Assert.StartsWith("データ確認。 3番", f.Cmnt.Text)
        ' Number 3's own sheet loads at the size Yoshi draws.
        Assert.Equal(New Size(680, 959), f.Skgazo.Image.Size)
        f.Close()
    End Sub

    <Fact>
    Sub ADoubleMarkScoresOnlyAgainstTheSameDoubleMark()
        ' Number 01 marks both 1 and 2 on question 1, and number 02 marks only 1; the key also
        ' marks 1 and 2 there.
        Kumi("nijuu", {"0", "1", "12"}.Concat(Enumerable.Repeat("", 29)).ToArray(),
                      {"0", "2", "1"}.Concat(Enumerable.Repeat("", 29)).ToArray())
        Dim f As Form1 = Seikai({"", "", "12"}.Concat(Enumerable.Repeat("", 29)).ToArray())
        Saiten(f, "nijuu")
        ' Only the identical double mark scores, so the average is (2 + 0) / 2 = 1.0.
        Assert.Equal({" 1: 2", " 2: 0"}, f.KekkaBox.Items.Cast(Of String)())
        Assert.Equal("平均 1.0", f.Avebox.Text)
        f.Close()
    End Sub

    <Fact>
    Sub ASheetOfAnotherFormOrWithNoNumberStopsTheRun()
        ' betsu's sheet has 42 columns against the key's 32; mumei's sheets mark no student
        ' number.
        Kumi("betsu", {"0", "1"}.Concat(Enumerable.Repeat("", 40)).ToArray())
        Kumi("mumei", Kotae("  ", Key), Kotae("  ", ""))
        Dim f As Form1 = Seikai(Kotae("  ", Key))
        Saiten(f, "betsu")
        Assert.StartsWith("正解の用紙(30問用)と種類が違います!!", f.Cmnt.Text)
        Assert.False(f.KekkaBox.Visible)
        Saiten(f, "mumei")
        Assert.StartsWith("すべての番号を読み取れませんでした。", f.Cmnt.Text)
        Assert.False(f.KekkaBox.Visible)
        f.Close()
    End Sub

    <Fact>
    Sub StepsAndMenusWaitWhileAScoringRunIsOn()
        Dim f As Form1 = Hiraku()
        Osu(f.Maingazo)
        ' stt = 1 stands for a run in progress; none of the clicks below may change the comment or
        ' the step.
        f.stt = 1
        f.sagyo = 3
        Dim before As String = f.Cmnt.Text
        Osu(f.Sagyo1btn)
        f.Saitenmenu.PerformClick()
        f.Kakuninmenu.PerformClick()
        Osu(f.Sagyo2btn)
        Osu(f.Sagyo3btn)
        Assert.Equal(before, f.Cmnt.Text)
        Assert.Equal(3, f.sagyo)
        f.Close()
    End Sub
End Class
