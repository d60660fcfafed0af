''' <summary>The start, the program's folders, and a class folder's sheets.</summary>
Public Class StartTests

    <Fact>
    Sub TheTitleClickShowsTheStepsAndInstructions()
        Dim f As Form1 = Hiraku()
        Assert.True(f.Maingazo.Visible)
        Assert.False(f.Panel2.Visible)
        Osu(f.Maingazo)
        Assert.True(f.Panel2.Visible)
        Assert.True(f.Cmnt.Visible)
        Assert.StartsWith("左の「正解読込」ボタン", f.Cmnt.Text)
        Assert.False(f.Maingazo.Visible)
        f.Close()
    End Sub

    <Fact>
    Sub LoadMakesTheFoldersInsideTheProgramFolder()
        ' mdata is deleted first, so finding it afterwards shows the start made it.
        Dim m As String = Path.Combine(Bin, "mdata")
        If Directory.Exists(m) Then
            Directory.Delete(m, True)
        End If
        Dim f As Form1 = Hiraku()
        Assert.True(Directory.Exists(m))
        Assert.True(Directory.Exists(Path.Combine(Bin, "解答")))
        Assert.Equal(Path.Combine(Bin, "解答"), f.bkpath)
        f.Close()
    End Sub

    <Fact>
    Sub AClassFolderListsItsSheetsAndShowsTheClickedOne()
        Dim d As String = Kumi("kumi2", Kotae("01", Key), Kotae("02", ""))
        ' A non-image file in the folder must not be listed among the sheets.
        File.WriteAllText(Path.Combine(d, "memo.txt"), "")
        Dim f As Form1 = Hiraku()
        ' The class name is added straight to the list, without going through 解答フォルダ.
        f.ListBox1.Items.Add("kumi2")
        f.ListBox1.SelectedIndex = 0
        Osu(f.ListBox1, "MouseClick")
        ' Sorted before comparing, since only which sheets are listed is checked, not their order.
        Assert.Equal({"s1.png", "s2.png"}, f.Kaito.Items.Cast(Of String)().OrderBy(Function(s) s))
        Assert.True(f.SaitenBtn.Visible)
        f.Kaito.SelectedIndex = f.Kaito.Items.IndexOf("s2.png")
        Osu(f.Kaito)
        Assert.Equal(New Size(680, 959), f.Skgazo.Image.Size)
        ' The pixel falls inside a filled left row mark, proving the drawn sheet itself is shown.
        Assert.Equal(Color.FromArgb(255, 0, 0, 0), CType(f.Skgazo.Image, Bitmap).GetPixel(50, 220))
        f.Close()
    End Sub
End Class
