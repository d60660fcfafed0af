''' <summary>Reading the key (マーク読取) and scoring a class (採点), with read.exe beside the program.</summary>
Public Class YomitoriTests

    <Fact>
    Sub ReadingTheKeyListsItsAnswersAtTwoPointsEach()
        ' 読取 runs read.exe from the program's folder, so the reader beside the tests answers.
        Dim f As Form1 = Seikai(Kotae("  ", Key))
        Assert.Equal(30, f.ListBox2.Items.Count)
        Assert.Equal(" 1: 1          2", f.ListBox2.Items(0))
        ' Key's 30th digit is 0, and each question starts at 2 points, so 30 × 2 = 60.
        Assert.Equal("30: 0          2", f.ListBox2.Items(29))
        Assert.Equal("60点満点", f.Htgokei.Text)
        f.Close()
    End Sub

    <Fact>
    Sub AKeyWithNoAnswerMarkedIsRefused()
        Dim f As Form1 = Seikai(Kotae("  ", ""))
        Assert.StartsWith("どこにもマークされていません。", f.Cmnt.Text)
        Assert.False(f.ListBox1.Visible)
        f.Close()
    End Sub

    <Fact>
    Sub ScoringListsEachNumberAndSavesSaitendata()
        ' The fourth sheet, number 06, marks both 1 and 2 on question 1, where the key marks only
        ' 1.
        Dim d As String = Kumi("kumi1", Kotae("01", Key), Kotae("02", Key.Substring(0, 10)), Kotae("04", ""),
                               Kotae("06", "x" & Key.Substring(1)).Select(Function(c) If(c = "x", "12", c)).ToArray())
        Dim f As Form1 = Seikai(Kotae("  ", Key))
        Saiten(f, "kumi1")
        ' Rows run from 1 to the highest number, 6, with "-" where there is no sheet; the average
        ' is (60 + 20 + 0 + 58) / 4 = 34.5.
        Assert.Equal({" 1: 60", " 2: 20", " 3: -", " 4: 0", " 5: -", " 6: 58"}, f.KekkaBox.Items.Cast(Of String)())
        Assert.Equal("平均 34.5", f.Avebox.Text)
        Dim rows() As String = File.ReadAllLines(Path.Combine(d, "saitendata.csv"), Text.Encoding.GetEncoding("Shift_JIS"))
        ' One header row, six number rows, the average, the 30 key rows and a closing total row.
        Assert.Equal(6 + 1 + 1 + 30 + 1, rows.Length)
        ' The header row holds the highest number, the column count and the key's path.
        Assert.Equal("6,32," & Path.Combine(Bin, "正解", "key.png"), rows(0))
        Assert.Equal("1, 1: 60 OOOOO OOOOO OOOOO OOOOO OOOOO OOOOO ," & Path.Combine(d, "s1.png"), rows(1))
        Assert.Equal("3, 3:  -,-", rows(3))
        ' Number 6's sheet is s4.png, because sheets are named by their place in the folder.
        Assert.Equal("6, 6: 58 xOOOO OOOOO OOOOO OOOOO OOOOO OOOOO ," & Path.Combine(d, "s4.png"), rows(6))
        Assert.Equal("ave,平均 34.5,-", rows(7))
        Assert.Equal("1, 1: 1          2,-", rows(8))
        Assert.Equal("kumi1,60点満点,-", rows(38))
        Assert.True(f.Hyobtn.Visible)
        f.Close()
    End Sub

    <Fact>
    Sub ANumberMarkedTwiceOrTakenTwiceStopsTheRun()
        ' The second sheet marks 1 and 7 in the ones column of its number.
        Kumi("nibai", Kotae("01", Key), {"3", "17"}.Concat(Kotae("  ", Key).Skip(2)).ToArray())
        Kumi("onaji", Kotae("05", Key), Kotae("05", ""))
        Dim f As Form1 = Seikai(Kotae("  ", Key))
        Saiten(f, "nibai")
        Assert.StartsWith("マークミス!!" & vbNewLine & "番号の１の位を２カ所以上マークしている。", f.Cmnt.Text)
        Assert.True(f.Paintpic.Visible)
        ' sspic names the sheet at fault, so it can be shown with the mistake.
        Assert.Equal(Path.Combine(Bin, "解答", "nibai", "s2.png"), f.sspic)
        Saiten(f, "onaji")
        Assert.StartsWith("マークミス!! 5番　同じ番号が２つ!!", f.Cmnt.Text)
        Assert.True(f.Paintpic.Visible)
        Assert.False(f.KekkaBox.Visible)
        f.Close()
    End Sub

    <Fact>
    Sub ASaitendataThatCannotBeWrittenIsReportedAndScoringCanRunAgain()
        Dim d As String = Kumi("kakenai", Kotae("01", Key))
        ' A folder in place of saitendata.csv makes saving fail; deleting it lets the second run
        ' finish.
        Directory.CreateDirectory(Path.Combine(d, "saitendata.csv"))
        Dim f As Form1 = Seikai(Kotae("  ", Key))
        Saiten(f, "kakenai")
        Assert.Equal("エラー!!　保存できません!!", f.Cmnt.Text)
        Directory.Delete(Path.Combine(d, "saitendata.csv"))
        Saiten(f, "kakenai")
        Assert.StartsWith("採点終了。", f.Cmnt.Text)
        f.Close()
    End Sub

    <Fact>
    Sub WhenReadExeDoesNotAnswerScoringCanRunAgain()
        Kumi("kotaenai", Kotae("01", Key))
        Dim f As Form1 = Seikai(Kotae("  ", Key))
        Dim exe As String = Path.Combine(Bin, "read.exe")
        File.Move(exe, exe & ".bak")
        Try
            ' /bin/true exits at once without putting "dan" on the clipboard; Finally puts the
            ' real reader back for the later tests.
            File.Copy("/bin/true", exe)
            Saiten(f, "kotaenai")
            Assert.Equal("読取できません。", f.Cmnt.Text)
        Finally
            File.Delete(exe)
            File.Move(exe & ".bak", exe)
        End Try
        Saiten(f, "kotaenai")
        Assert.Equal({" 1: 60"}, f.KekkaBox.Items.Cast(Of String)())
        f.Close()
    End Sub

    ''' <summary>Writes an answer file: 32 column marks on top, ten row marks on the left, then the bubbles.</summary>
    Shared Function Rdata(cols As Integer, ParamArray bubbles() As Point) As String
        Dim lines As New List(Of String)
        For j As Integer = 0 To cols - 1
            ' Column marks sit along the top at x = 30 + 20j.
            lines.Add((30 + 20 * j).ToString & ",0,10,10")
        Next
        For k As Integer = 0 To 9
            lines.Add("0," & (30 + 20 * k).ToString & ",10,10")
        Next
        For Each b As Point In bubbles
            ' A bubble Point(col, row) lands under column mark col and beside row mark row;
            ' Point(3, 7) gives x 70, y 170.
            lines.Add((30 + 20 * (b.X - 1)).ToString & "," & (30 + 20 * b.Y).ToString & ",10,10")
        Next
        ' The count goes first and covers every mark line; width and height are 0.
        lines.Insert(0, lines.Count.ToString & ",0,0,0")
        Dim p As String = Path.Combine(Bin, "mdata", "rtest.csv")
        File.WriteAllLines(p, lines)
        Return p
    End Function

    <Fact>
    Sub McreadPlacesMarksAndGivesUpOnBadFiles()
        Dim f As Form1 = Hiraku()
        f.rdbg = 1
        f.filePath = Rdata(32, New Point(1, 2), New Point(3, 3), New Point(3, 7))
        Yobu(f, "Mcread")
        Assert.Equal(32, f.mondaisu)
        Assert.Equal("2", f.KG(1, 1))
        Assert.Equal("", f.KG(1, 2))
        ' Column 3 holds both row 3 and row 7, so its digits join as "37"; column 2 has no bubble.
        Assert.Equal("37", f.KG(1, 3))

        f.filePath = Rdata(31, New Point(3, 5))
        Yobu(f, "Mcread")
        Assert.Equal(31, f.mondaisu)
        ' A 31-column file still sets mondaisu to 31, but KG(1, 3) is expected to keep "37".
        Assert.Equal("37", f.KG(1, 3))

        ' A trailing line with only two fields spoils the file, so Mcread must leave the 32 set
        ' just before.
        File.AppendAllText(f.filePath, "1,2" & vbNewLine)
        f.mondaisu = 32
        Yobu(f, "Mcread")
        Assert.Equal(32, f.mondaisu)
        f.Close()
    End Sub
End Class
