''' <summary>Opening and lining up the key, the points per question, and choosing the answers folder.</summary>
Public Class SagyoTests

    <Fact>
    Sub OpeningAKeyShowsItInTheRedFrameAndCancellingStaysAtStepOne()
        Dim f As Form1 = Hiraku()
        Osu(f.Maingazo)
        ' Kotaeru must be armed before the click that opens the dialog, because the dialog blocks
        ' and only the timer, ticking inside its message loop, can answer it.
        Kotaeru(Nothing)
        f.Saitenmenu.PerformClick()
        Assert.Equal(0, f.sagyo)
        Assert.False(f.Ymbtn.Visible)
        Assert.Equal("正解のファイルを「正解」フォルダ等から読込。", f.Cmnt.Text)

        ' A stray point value set before opening; after opening, every one of TEN(1) to TEN(50) is
        ' expected back at 2.
        f.TEN(5) = 7
        Dim kf As String = Yoshi(Path.Combine(Bin, "正解", "key1.png"), Kotae("  ", Key))
        Kotaeru(kf)
        Osu(f.Sagyo1btn)
        Assert.Equal(2, f.sagyo)
        Assert.Equal(kf, f.openflname)
        Assert.Equal(New Point(0, -25), f.Skgazo.Location)
        ' (50, 220) lies inside the first left row mark Yoshi fills (x 45–55, y 215–225), so the
        ' drawn sheet is the one shown.
        Assert.Equal(Color.FromArgb(255, 0, 0, 0), CType(f.Skgazo.Image, Bitmap).GetPixel(50, 220))
        Assert.True(f.yokoue.Visible And f.tatehidari.Visible And f.Ymbtn.Visible)
        Assert.True(f.TEN.Skip(1).Take(50).All(Function(t) t = 2))
        f.Close()
    End Sub

    <Fact>
    Sub TheSheetIsZoomedAndDraggedOnlyWhileLiningUp()
        Dim f As Form1 = Hiraku()
        Osu(f.Maingazo)
        Dim p0 As Point = f.Skgazo.Location
        ' Before any key is open, a drag must leave the picture where it is and show the hint
        ' instead.
        Osu(f.Skgazo, "MouseDown", 10, 10)
        Osu(f.Skgazo, "MouseMove", 30, 40)
        Assert.Equal(p0, f.Skgazo.Location)
        Assert.Equal("移動させたいときは「マーク読取」をクリック。", f.Nagarelbl.Text)

        Kotaeru(Yoshi(Path.Combine(Bin, "正解", "key2.png"), Kotae("  ", Key)))
        Osu(f.Sagyo1btn)
        Osu(f.Kdbtn)
        ' Kdbtn turns 680 x 959 into 685 x 965; two Ssbtn clicks then take it to 675 x 951.
        Assert.Equal(New Size(685, 965), f.Skgazo.Size)
        Osu(f.Ssbtn)
        Osu(f.Ssbtn)
        Assert.Equal(New Size(675, 951), f.Skgazo.Size)
        Osu(f.Skgazo, "MouseDown", 10, 10)
        Osu(f.Skgazo, "MouseMove", 30, 40)
        Osu(f.Skgazo, "MouseUp", 30, 40)
        ' The drag moves by (20, 30), taking the key from (0, -25) to (20, 5).
        Assert.Equal(New Point(20, 5), f.Skgazo.Location)
        Osu(f.Skgazo, "MouseDown", 10, 10)
        Osu(f.Skgazo, "MouseMove", 410, 10)
        Osu(f.Skgazo, "MouseMove", 10, -700)
        Osu(f.Skgazo, "MouseUp", 10, 10)
        ' After the far moves the picture is expected at (0, -25), the place the key opened at.
        Assert.Equal(New Point(0, -25), f.Skgazo.Location)
        f.Close()
    End Sub

    <Fact>
    Sub PointsChangePerQuestionOrAllAtOnceNeverBelowZero()
        Dim f As Form1 = Seikai(Kotae("  ", Key.Substring(0, 29)))
        Assert.Equal("58点満点", f.Htgokei.Text)
        f.ListBox2.SelectedIndex = 2
        Osu(f.ListBox2)
        Assert.True(f.TpBtn.Visible)
        ' The plus and minus buttons follow the chosen row, 16 pixels per row below 45.
        Assert.Equal(45 + 16 * 2, f.TmBtn.Top)
        Osu(f.TpBtn)
        Assert.Equal(" 3: 3          3", f.ListBox2.Items(2))
        Assert.Equal("59点満点", f.Htgokei.Text)
        For i As Integer = 1 To 4
            Osu(f.TmBtn)
        Next
        ' Four presses from 3 go 2, 1, 0, 0: the points stop at zero, and the total falls from 59
        ' to 56.
        Assert.Equal(" 3: 3          0", f.ListBox2.Items(2))
        Assert.Equal("56点満点", f.Htgokei.Text)

        Osu(f.All1)
        Osu(f.TpBtn)
        ' 87 = 29 × 3; question 30 still has no answer and no points.
        Assert.Equal("87点満点", f.Htgokei.Text)
        Assert.Equal("30: ", f.ListBox2.Items(29))

        f.ListBox2.SelectedIndex = 29
        Osu(f.ListBox2)
        ' A question without a key answer hides the point buttons and keeps TEN at 0.
        Assert.False(f.TpBtn.Visible)
        Assert.Equal(0, f.TEN(30))
        f.Close()
    End Sub

    <Fact>
    Sub ChoosingTheAnswersFolder()
        Kurasu("kara")
        Dim ooi As String = Kurasu("ooi")
        ' A hundred empty PNG files are enough to be refused as too many files.
        For i As Integer = 1 To 100
            File.WriteAllBytes(Path.Combine(ooi, i.ToString("000") & ".png"), {})
        Next
        Dim f As Form1 = Seikai(Kotae("  ", Key))
        Osu(f.Sagyo3btn)
        ' ListBox1 holds every subfolder of 解答, the empty one included.
        Assert.Equal(Directory.GetDirectories(Path.Combine(Bin, "解答")).Length, f.ListBox1.Items.Count)
        Assert.Contains("kara", f.ListBox1.Items.Cast(Of String)())
        f.ListBox1.SelectedIndex = f.ListBox1.Items.IndexOf("kara")
        Osu(f.ListBox1, "MouseClick")
        Assert.Equal("解答画像なし。", f.Cmnt.Text)
        f.ListBox1.SelectedIndex = f.ListBox1.Items.IndexOf("ooi")
        Osu(f.ListBox1, "MouseClick")
        Assert.StartsWith("ファイル数超過。", f.Cmnt.Text)
        Assert.False(f.SaitenBtn.Visible)

        Kotaeru(Bin)
        Osu(f.Forudabtn)
        ' BaseDirectory ends in "/", which is trimmed before taking names; Label7 then shows the
        ' parent folder, and Bin's own name appears among that parent's subfolders.
        Assert.Equal("\" & Path.GetFileName(Path.GetDirectoryName(Bin.TrimEnd("/"c))), f.Label7.Text)
        Assert.Contains(Path.GetFileName(Bin.TrimEnd("/"c)), f.ListBox1.Items.Cast(Of String)())
        Assert.Equal("フォルダ変更。", f.Cmnt.Text)
        f.Close()
    End Sub
End Class
