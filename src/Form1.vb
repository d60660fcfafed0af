' Grades scanned mark-sheet images against an answer-key sheet, step by step on one form. The user
' opens a key image and aligns it inside the on-screen frame. Ymbtn_Click then captures the framed
' area, hands it to read.exe through a clipboard handshake and parses the resulting mark CSV with
' Mcread into per-column digit strings in KG row 0. After a folder of sheet images is chosen,
' SaitenBtn_Click repeats the capture and parse for each image, assigns each sheet the number
' marked in its first two columns, scores the remaining columns with the points in TEN, and saves
' a table built by Datasave to saitendata.csv. Kakuninmenu_Click later reloads that CSV for review
' and printing, while the sagyo, stt and tmgo fields decide which buttons respond at each step.
Imports System.IO
Imports System.Drawing.Drawing2D
Public Class Form1

    ''' <summary>
    ''' Points for each question, indexed from 1; question q is column q + 2 of a read sheet.
    ''' Seikaiym sets indexes 1 to 50 to 2, questions with an empty key are forced to 0, and
    ''' TmBtn_Click keeps values from going below 0.
    ''' </summary>
    Public TEN(53) As Integer
    ''' <summary>
    ''' Mark grid for each read. The first index is the sheet (0 for the key, 1 to datasu for answer
    ''' sheets), the second is the column found by Mcread and the third is the row 1 to 10; a cell
    ''' is 1 when a detected mark centre falls on that column and row.
    ''' </summary>
    Public KTE(101, 53, 11) As Integer
    ''' <summary>
    ''' Marked digits per sheet and column as built by Mcread: row k of a column contributes digit k
    ''' - 1, so a column marked in rows 2 and 4 yields "13" and an unmarked one yields "". Row 0
    ''' holds the key; columns 1 and 2 are the tens and ones of the sheet number, and columns from 3
    ''' on are questions.
    ''' </summary>
    Public KG(101, 53) As String
    Public RD(4, 1000) As String
    ''' <summary>
    ''' Rows that Datasave fills and SaitenBtn_Click writes as saitendata.csv, three fields each.
    ''' With at most 99 numbers and 50 questions, the last row lands on index 151, the upper bound
    ''' declared here.
    ''' </summary>
    Public SV(3, 151) As String
    ''' <summary>
    ''' Image path of the sheet that carried each student number; an empty entry tells
    ''' KekkaBox_Click that the number has no sheet.
    ''' </summary>
    Public KGZ(101) As String
    ''' <summary>
    ''' Image path of each sheet by its position in the Kaito list, counted from 1; Datasave and
    ''' Hyobtn_Click reach it through nbg.
    ''' </summary>
    Public RIMG(101) As String
    ''' <summary>
    ''' Centre x of each mark in the top row, sorted ascending by Mcread; column j is the band
    ''' within 4 units either side of KJNX(j).
    ''' </summary>
    Public KJNX(53) As Integer
    ''' <summary>
    ''' Centre y of each mark in the leftmost column, sorted ascending; row k is the band within 10
    ''' units either side of KJNY(k).
    ''' </summary>
    Public KJNY(11) As Integer
    ''' <summary>
    ''' Maps a student number to the index of the sheet that carried it, with 0 meaning no sheet;
    ''' finding a nonzero entry again during grading flags a duplicate number.
    ''' </summary>
    Public nbg(101) As Integer
    ''' <summary>
    ''' Rows read back from a saitendata.csv file by Kakuninmenu_Click, in the same layout Datasave
    ''' gives SV.
    ''' </summary>
    Public DD(3, 151) As String
    ''' <summary>
    ''' Current workflow step. The values set in this form are 0, 2, 3, 4, 5 and 7; dragging the
    ''' image works only at 2 and 7, and the per-question point buttons are refused from 4 on.
    ''' </summary>
    Public sagyo As Integer = 0
    ''' <summary>
    ''' Number of columns found in the top row by the latest Mcread call: two number columns plus
    ''' the questions.
    ''' </summary>
    Public mondaisu As Integer
    ''' <summary>
    ''' Column count of the key sheet; every answer sheet must match it or grading stops.
    ''' </summary>
    Public skmondaisu As Integer
    ''' <summary>
    ''' Count of sheet images in the chosen folder; Kakuninmenu_Click reuses it for the number of
    ''' CSV rows read.
    ''' </summary>
    Public datasu As Integer
    Public mis As Integer
    ''' <summary>
    ''' Path of the key image; Datasave writes it into row 0 so Kakuninmenu_Click can show the key
    ''' again.
    ''' </summary>
    Public openflname As String
    ''' <summary>
    ''' CSV path that Mcread reads; each caller sets it just before the call.
    ''' </summary>
    Public filePath As String
    ''' <summary>
    ''' Image of the last sheet rejected for a number error, opened in Paint by Paintpic_Click.
    ''' </summary>
    Public sspic As String
    ''' <summary>
    ''' Press point inside Skgazo during a drag. Both being 0 means no drag is active, so a press
    ''' exactly on the picture's top-left pixel starts none.
    ''' </summary>
    Public DX As Integer
    Public DY As Integer
    ''' <summary>
    ''' Parent folder whose subfolders are listed in ListBox1 for choosing a class folder.
    ''' </summary>
    Public bkpath As String
    ''' <summary>
    ''' Folder holding the sheet images being graded; saitendata.csv is written there.
    ''' </summary>
    Public bkpath2 As String
    ''' <summary>
    ''' ListBox2 index whose points TmBtn and TpBtn change; -1, set by All1_Click, applies the
    ''' change to every question.
    ''' </summary>
    Public rstbg As Integer
    ''' <summary>
    ''' Sheet index that Mcread writes into KTE and KG; 0 for the key.
    ''' </summary>
    Public rdbg As Integer
    ''' <summary>
    ''' Highest student number found in the current grading run; result tables list 1 up to this
    ''' value.
    ''' </summary>
    Public hjsu As Integer
    Public stp As Integer
    ''' <summary>
    ''' Set to 1 while SaitenBtn_Click runs, so that clicks handled during its Application.DoEvents
    ''' calls are turned away.
    ''' </summary>
    Public tmgo As Integer
    ''' <summary>
    ''' Also 1 during grading; the step buttons and menu handlers refuse to start while it is set.
    ''' </summary>
    Public stt As Integer
    ''' <summary>
    ''' Index of the last SV row, set by Datasave and used as the bound of the CSV write loop.
    ''' </summary>
    Public svsu As Integer
    Public mytsu As Integer = 200
    Private player As System.Media.SoundPlayer = Nothing

    ''' <summary>
    ''' Grades every image listed in Kaito against the key in KG row 0, in three passes. It captures
    ''' and crops each image from the screen, lets read.exe process the crops, then parses each CSV,
    ''' checks its number marks, and finally scores, shows and saves the results. Every error plays
    ''' a sound, explains itself in Cmnt and returns with tmgo and stt cleared.
    ''' </summary>
    Private Sub SaitenBtn_Click(sender As Object, e As EventArgs) Handles SaitenBtn.Click
        ' Guards against re-entry, since the DoEvents call below lets a second click reach this
        ' handler.
        If tmgo = 1 Then
            Exit Sub
        End If
        tmgo = 1
        stt = 1
        Nolook()
        Sagyo4btn.BackColor = Color.FromArgb(128, 255, 255)
        sagyo = 4
        Sagyo4btn.Focus()
        SaitenBtn.Visible = False
        ListBox2.Visible = True
        Htgokei.Visible = True
        Label1.Visible = True
        Kaito.SelectedIndex = -1

        ' Clears the number-to-sheet map and image paths from an earlier run; indexes 1 to 99
        ' cover every number two digit columns can form.
        For n As Integer = 1 To 99
            nbg(n) = 0
        Next
        hjsu = 0
        For kk As Integer = 1 To 99
            KGZ(kk) = ""
        Next

        Dim kygz As Integer
        Dim kyhz As Integer
        Dim kywd As Integer
        Dim kyht As Integer

        ' Crop rectangle taken from the frame controls, identical to the one in Ymbtn_Click, so
        ' answer sheets are cut exactly like the key; changing one without the other breaks the
        ' column match.
        kygz = tatehidari.Right
        kyhz = yokoue.Bottom + 24
        kywd = yokoue.Width + 5
        kyht = tatehidari.Height + 5

        Cmnt.Text = "画像取込中・・・"
        TextBox2.Text = "読取" & vbNewLine
        TextBox2.Visible = True
        For kx As Integer = 1 To datasu
            ' Loading through an in-memory copy of the bytes leaves the file unlocked, so a sheet
            ' can be edited in Paint or moved while its image is still shown.
            Dim FileName As String = Path.Combine(bkpath2, Kaito.Items(kx - 1).ToString)
            Dim bmp As Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(FileName)))
            Skgazo.Image = bmp
            RIMG(kx) = FileName
            ' The sheet is painted on screen before the screen is captured.
            Application.DoEvents()
            ' The whole window is captured from its screen position, and the crop rectangle is
            ' then applied to that capture rather than to the image file.
            Dim pic As New Bitmap(Me.Width, Me.Height)
            Using g As Graphics = Graphics.FromImage(pic)
                g.CopyFromScreen(Me.Location, Point.Empty, Me.Size)
            End Using
            Dim crec As New Rectangle(kygz, kyhz, kywd, kyht)
            Dim cropImage As New Bitmap(crec.Width, crec.Height)
            Using grap As Graphics = Graphics.FromImage(cropImage)
                grap.DrawImage(pic, New Rectangle(0, 0, cropImage.Width, cropImage.Height), crec, GraphicsUnit.Pixel)
            End Using
            ' Each crop is saved as mdata\cdata<n>.png, numbered by the same index as RIMG.
            Dim kgcd As String = Path.Combine("mdata", "cdata" & kx.ToString & ".png")
            cropImage.Save(kgcd)
            pic.Dispose()
            cropImage.Dispose()
            Refresh()
            Threading.Thread.Sleep(50)
        Next

        Cmnt.Text = "採点中・・・"
        Me.Refresh()

        Dim danjump As String = "dan"
        ' Clipboard handshake: the sheet count is left on the clipboard, read.exe is started
        ' without waiting, and the loop polls until the clipboard reads "dan". 300 polls with 50
        ' ms sleeps give up after roughly 15 seconds plus refresh time.
        Clipboard.SetText(datasu.ToString)
        Dim exefile As String = "read.exe"
        Shell("""" & exefile & """", AppWinStyle.NormalFocus, False)
        ' This local counter hides the stp field of the same name, so the field is not touched
        ' here.
        Dim stp As Integer = 0
        Dim ckp As String = Clipboard.GetText
        Do While ckp <> danjump
            ckp = Clipboard.GetText
            stp += 1
            Cmnt.Text = "採点中・・・" & stp.ToString
            If stp > 300 Then
                Exit Do
            End If
            Threading.Thread.Sleep(50)
            Me.Refresh()
        Loop
        If stp > 300 Then
            Cmnt.Text = "読取できません。"
            tmgo = 0
            stt = 0
            Exit Sub
        End If
        ' Error code for the parse pass: 1 means several marks in a number column, 2 a duplicate
        ' number, and 3 a column count that differs from the key's.
        Dim mierr As Integer = 0

        For nk As Integer = 1 To datasu
            rdbg = nk
            ' Each sheet's CSV is mdata\rdata<n>.csv, and rdbg tells Mcread which KG row to fill.
            filePath = Path.Combine("mdata", "rdata" & nk.ToString & ".csv")
            Mcread()
            ' Mcread sets mondaisu even when it finds a count outside 32 to 52, so a sheet of
            ' another layout is caught here.
            If mondaisu <> skmondaisu Then
                mierr = 3
                Cmnt.Text = "正解の用紙(" & (skmondaisu - 2).ToString & "問用)と種類が違います!!"
            End If
            Dim juu As Integer = 0
            Dim tan As Integer = 0
            ' More than one digit in the tens column, such as "13", means two marks and cannot
            ' form a number.
            If Len(KG(nk, 1)) > 1 Then
                Cmnt.Text = "マークミス!!" & vbNewLine
                Cmnt.Text += "10の位を２カ所以上マークしている。"
                mierr = 1
            End If
            ' Digits are parsed only while no error is set, so a rejected sheet keeps bgno at 0.
            ' Example: tens "1" and ones "7" give 10 * 1 + 7 = 17.
            If mierr = 0 And KG(nk, 1) <> "" Then
                juu = 10 * Integer.Parse(KG(nk, 1))
            End If
            If Len(KG(nk, 2)) > 1 Then
                Cmnt.Text = "マークミス!!" & vbNewLine
                Cmnt.Text += "番号の１の位を２カ所以上マークしている。"
                mierr = 1
            End If
            If mierr = 0 And KG(nk, 2) <> "" Then
                tan = Integer.Parse(KG(nk, 2))
            End If
            Dim bgno As Integer = juu + tan
            ' The sheet is shown and logged in TextBox2 with its number, or with a cross when its
            ' number marks failed.
            Dim bgz As Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(RIMG(nk))))
            Skgazo.Image = bgz
            If mierr = 0 Then
                TextBox2.Text += bgno.ToString & ":" & Path.GetFileName(RIMG(nk)) & vbNewLine
            Else
                TextBox2.Text += "×" & Path.GetFileName(RIMG(nk)) & vbNewLine
            End If
            Me.Refresh()
            ' A sheet with both number columns empty gets number 0. That skips the duplicate
            ' check, and the sheet is later left out of scoring because the result loops start at
            ' 1.
            If bgno <> 0 And nbg(bgno) > 0 Then
                mierr = 2
                Cmnt.Text = "マークミス!! " & bgno.ToString & "番　同じ番号が２つ!!"
            End If
            If mierr > 0 Then

                '音を鳴らす
                'リソースのストリームを取得
                Dim myStream As System.IO.Stream = My.Resources.bu
                'SoundPlayerオブジェクトを作成する
                Dim sp As New System.Media.SoundPlayer(myStream)
                '再生する
                sp.PlaySync()
                Cmnt.Text += vbNewLine & vbNewLine
                ' For mark errors the sheet path goes into sspic so Paintpic_Click can open it; a
                ' layout mismatch instead asks for the file to be removed.
                If mierr < 3 Then
                    sspic = RIMG(nk)
                    Cmnt.Text += "番号をペイント等で修正 or 再スキャン →「解答フォルダ選択」"
                Else
                    Cmnt.Text += "画像" & Path.GetFileName(RIMG(nk))
                    Cmnt.Text += " を削除か移動。→「解答フォルダ選択」"
                End If

                sagyo = 3
                Label8.Visible = False
                Sagyo4btn.Focus()
                tmgo = 0
                stt = 0
                Paintpic.Visible = True
                Exit Sub
            End If
            ' Records the sheet for its number, raises hjsu to the highest number seen and keeps
            ' the image path for KekkaBox_Click.
            nbg(bgno) = nk
            If bgno > hjsu Then
                hjsu = bgno
            End If
            KGZ(bgno) = RIMG(nk)
            Threading.Thread.Sleep(50)
        Next
        If mierr > 0 Then
            Exit Sub
        End If
        ' Scores each number that has a sheet by adding TEN(q) for every question column whose
        ' digit string equals the key's exactly. Example: with key "3" worth 2 points, a sheet
        ' marking "3" adds 2, while "" or "34" adds nothing.
        Dim tokuten(101) As Integer
        Dim gukz As Integer = 0
        Dim aveten As Single = 0
        For nn As Integer = 1 To hjsu
            If nbg(nn) > 0 Then
                gukz += 1
                tokuten(nn) = 0
                For ik As Integer = 3 To mondaisu
                    If KG(nbg(nn), ik) = KG(0, ik) Then
                        tokuten(nn) += TEN(ik - 2)
                    End If
                Next
                aveten += tokuten(nn)
            End If
        Next
        ' gukz counts the graded sheets; with zero there is nothing to average, so the run stops
        ' here.
        If gukz = 0 Then
            'リソースのストリームを取得
            Dim myStream As System.IO.Stream = My.Resources.bu
            'SoundPlayerオブジェクトを作成する
            Dim sp As New System.Media.SoundPlayer(myStream)
            '再生する
            sp.PlaySync()
            Cmnt.Text = "すべての番号を読み取れませんでした。" & vbNewLine & vbNewLine
            Cmnt.Text += "「解答フォルダ選択」をクリックして再選択。"
            tmgo = 0
            stt = 0
            Exit Sub
        End If

        aveten /= gukz
        ' Every format keeps one decimal, and the three ranges differ only in the minimum number
        ' of integer digits, so 7.5 shows as 7.5 and 45 as 45.0.
        If aveten < 10 Then
            Avebox.Text = "平均 " + aveten.ToString("0.0")
        End If
        If aveten >= 10 And aveten < 100 Then
            Avebox.Text = "平均 " + aveten.ToString("00.0")
        End If
        If aveten >= 100 Then
            Avebox.Text = "平均" + aveten.ToString("000.0")
        End If
        KekkaBox.Items.Clear()
        ' One line per number from 1 to hjsu: the number right-aligned in two characters, then the
        ' score, or "-" for a number with no sheet; e.g. number 5 scoring 24 gives " 5: 24".
        For tana As Integer = 1 To hjsu
            Dim Bx As String
            If tana < 10 Then
                Bx = " " & tana.ToString & ": "
            Else
                Bx = tana.ToString & ": "
            End If
            If nbg(tana) > 0 Then
                Bx += tokuten(tana).ToString
            Else
                Bx += "-"
            End If
            KekkaBox.Items.Add(Bx)
        Next

        ' Datasave copies the Avebox text set above into its ave row, so it must run after the
        ' average is shown.
        Datasave()
        filePath = Path.Combine(bkpath2, "saitendata.csv")
        Dim ext As String = Path.GetExtension(filePath).ToLower()
        ' Shift_JIS is the same encoding Kakuninmenu_Click reads with.
        Dim sjis As System.Text.Encoding =
            System.Text.Encoding.GetEncoding("Shift_JIS")

        Dim sw As StreamWriter = Nothing

        ' Rows are written as three unquoted, comma-joined fields. Kakuninmenu_Click splits on
        ' commas and reads the first three fields, so any change here must be mirrored there.
        If ext.Contains(".csv") Then
            Try
                ' Open the file to write.
                sw = New StreamWriter(filePath, False, sjis)
                For ii As Integer = 0 To svsu
                    ' Write to the file.
                    For jx As Integer = 0 To 2
                        Dim mspt As String = SV(jx, ii)
                        sw.Write(mspt)
                        If jx < 2 Then
                            sw.Write(","c)
                        End If
                    Next
                    sw.Write(vbNewLine)
                Next

                ' Close the stream.
                sw.Close()

                Cmnt.Text = "保存しました。"
            Catch ex As System.Exception 'エラーの発生した時の処理 
                '音を鳴らす
                'リソースのストリームを取得
                Dim myStream As System.IO.Stream = My.Resources.bu
                'SoundPlayerオブジェクトを作成する
                Dim sp As New System.Media.SoundPlayer(myStream)
                '再生する
                sp.PlaySync()
                mierr = 1
                Cmnt.Text = "エラー!!　保存できません!!"
                If sw IsNot Nothing Then
                    sw.Close()
                End If
                tmgo = 0
                stt = 0
            End Try
        End If

        ' After a failed save the error text stays in Cmnt and the completion display is skipped.
        If mierr > 0 Then
            Exit Sub
        End If
        Cmnt.Text = "採点終了。各番号をクリックすると、正O誤Xを表示。" & vbNewLine & vbNewLine
        Cmnt.Text += "[" & Path.GetFileName(bkpath2) & "]フォルダに得点を保存。" & vbNewLine
        Cmnt.Text += "(saitendata.csv)"
        TextBox2.Visible = False
        Label8.Visible = True
        KekkaBox.Visible = True
        Avebox.Visible = True
        Hyobtn.Visible = True
        Sagyo3btn.Focus()
        tmgo = 0
        stt = 0
    End Sub

    ''' <summary>
    ''' Lowers points by one and never below 0: either for the question chosen in ListBox2 or, when
    ''' rstbg is -1, for question 1 with the result copied to every other question. It then rebuilds
    ''' ListBox2 and the total.
    ''' </summary>
    Private Sub TmBtn_Click(sender As Object, e As EventArgs) Handles TmBtn.Click
        'リソースのストリームを取得
        Dim myStream As System.IO.Stream = My.Resources.poi
        'SoundPlayerオブジェクトを作成する
        Dim sp As New System.Media.SoundPlayer(myStream)
        '再生する
        sp.PlaySync()
        If rstbg < 0 Then
            TEN(1) -= 1
            If TEN(1) < 0 Then
                TEN(1) = 0
            End If
            ' The copy runs to mondaisu - 2, the last question index.
            For i As Integer = 2 To mondaisu - 2
                TEN(i) = TEN(1)
            Next
        Else
            ' ListBox2 index i is question i + 1, hence rstbg + 1.
            TEN(rstbg + 1) -= 1
            If TEN(rstbg + 1) < 0 Then
                TEN(rstbg + 1) = 0
            End If
        End If
        ListBox2.Items.Clear()
        ' Rebuilds the key list, giving 0 points to questions with an empty key. A keyed line pads
        ' the number to two characters and the key to 11 characters, then appends the points; key
        ' "3" on question 4 with 2 points gives " 4: 3", ten spaces, then "2".
        For i As Integer = 3 To mondaisu
            If KG(0, i) = "" Then
                TEN(i - 2) = 0
            End If
            Dim yti As Integer = i - 2
            Dim lx As String = KG(0, i) + "            "
            Dim s As String
            If yti < 10 Then
                If KG(0, i) <> "" Then
                    s = " " & yti.ToString & ": " & lx.Substring(0, 11) & TEN(i - 2).ToString
                Else
                    s = " " & yti.ToString & ": "
                End If
            Else
                If KG(0, i) <> "" Then
                    s = yti.ToString & ": " & lx.Substring(0, 11) & TEN(i - 2).ToString
                Else
                    s = yti.ToString & ": "
                End If
            End If
            ListBox2.Items.Add(s)
        Next
        ' The total sums every question; empty-key questions add 0 after the rebuild above.
        Dim gokeiten As Integer = 0
        For jj As Integer = 1 To mondaisu - 2
            gokeiten += TEN(jj)
        Next
        Htgokei.Text = gokeiten.ToString & "点満点"

    End Sub

    ''' <summary>
    ''' Mirror of TmBtn_Click that raises points by one, with no upper limit, and rebuilds the same
    ''' list and total.
    ''' </summary>
    Private Sub TpBtn_Click(sender As Object, e As EventArgs) Handles TpBtn.Click
        'リソースのストリームを取得
        Dim myStream As System.IO.Stream = My.Resources.poi
        'SoundPlayerオブジェクトを作成する
        Dim sp As New System.Media.SoundPlayer(myStream)
        '再生する
        sp.PlaySync()
        If rstbg < 0 Then
            TEN(1) += 1
            For i As Integer = 2 To mondaisu - 2
                TEN(i) = TEN(1)
            Next
        Else
            TEN(rstbg + 1) += 1
        End If
        ListBox2.Items.Clear()
        For i As Integer = 3 To mondaisu
            If KG(0, i) = "" Then
                TEN(i - 2) = 0
            End If
            Dim yti As Integer = i - 2
            Dim lx As String = KG(0, i) + "            "
            Dim s As String
            If yti < 10 Then
                If KG(0, i) <> "" Then
                    s = " " & yti.ToString & ": " & lx.Substring(0, 11) & TEN(i - 2).ToString
                Else
                    s = " " & yti.ToString & ": "
                End If
            Else
                If KG(0, i) <> "" Then
                    s = yti.ToString & ": " & lx.Substring(0, 11) & TEN(i - 2).ToString
                Else
                    s = yti.ToString & ": "
                End If
            End If
            ListBox2.Items.Add(s)
        Next
        Dim gokeiten As Integer = 0
        For jj As Integer = 1 To mondaisu - 2
            gokeiten += TEN(jj)
        Next
        Htgokei.Text = gokeiten.ToString & "点満点"

    End Sub

    ''' <summary>
    ''' Fills SV with the rows saved to saitendata.csv and sets svsu to the last row. Row 0 holds
    ''' hjsu, mondaisu and the key image path; rows 1 to hjsu hold one number each; then come an ave
    ''' row with the Avebox text, one row per question with its key line, and last the folder name
    ''' with the total text. Kakuninmenu_Click walks DD in exactly this order.
    ''' </summary>
    Public Sub Datasave()
        Dim aveten As Single = 0
        Dim tokuten(100) As Integer
        Dim gukz As Integer = 0
        SV(0, 0) = hjsu.ToString
        SV(1, 0) = mondaisu.ToString
        SV(2, 0) = openflname
        '得点計算
        For pp As Integer = 1 To hjsu
            tokuten(pp) = 0
            If nbg(pp) > 0 Then
                For ikm As Integer = 1 To mondaisu - 2
                    If KG(nbg(pp), ikm + 2) = KG(0, ikm + 2) Then
                        If TEN(ikm) > 0 Then
                            tokuten(pp) += TEN(ikm)
                        End If
                    End If
                Next
                gukz += 1
                aveten += tokuten(pp)
            End If
        Next
        aveten /= gukz
        Dim Bx() As String = New String(100) {}
        Dim sk As Integer = 0
        ' Each number row holds the number, the score right-aligned in three characters, and one
        ' mark per question: O right, x wrong, _ for a question worth 0, with a space after every
        ' fifth. Example: number 3 scoring 8 starts " 3:  8 ", because Right("   8", 3) is "  8".
        For tana As Integer = 1 To hjsu
            sk += 1
            SV(0, sk) = tana.ToString
            If tana < 10 Then
                Bx(tana) = " " & tana.ToString & ":"
            Else
                Bx(tana) = tana.ToString & ":"
            End If

            If nbg(tana) > 0 Then
                '得点記録
                Bx(tana) += Strings.Right("   " & tokuten(tana).ToString, 3)
                Bx(tana) += " "
                For jk As Integer = 1 To mondaisu - 2
                    If TEN(jk) > 0 Then
                        If KG(nbg(tana), jk + 2) = KG(0, jk + 2) Then
                            Bx(tana) += "O"
                        Else
                            Bx(tana) += "x"
                        End If
                    Else
                        Bx(tana) += "_"
                    End If
                    If jk Mod 5 = 0 Then
                        Bx(tana) += " "
                    End If
                Next
                SV(1, sk) = Bx(tana)
                SV(2, sk) = RIMG(nbg(tana))
            Else
                Bx(tana) += "  -"
                SV(1, sk) = Bx(tana)
                SV(2, sk) = "-"
            End If

        Next
        sk += 1
        SV(0, sk) = "ave"
        SV(1, sk) = Avebox.Text
        SV(2, sk) = "-"
        '正解表示
        For i As Integer = 3 To mondaisu
            If KG(0, i) = "" Then
                TEN(i - 2) = 0
            End If

            Dim yti As Integer = i - 2
            Dim lx As String = KG(0, i) + "            "
            Dim s As String
            If yti < 10 Then
                s = " " & yti.ToString & ": " & lx.Substring(0, 11) & TEN(i - 2).ToString
            Else
                s = yti.ToString & ": " & lx.Substring(0, 11) & TEN(i - 2).ToString
            End If
            sk += 1
            SV(0, sk) = yti.ToString
            SV(1, sk) = s
            SV(2, sk) = "-"
        Next
        sk += 1
        SV(0, sk) = Path.GetFileName(bkpath2)
        SV(1, sk) = Htgokei.Text
        SV(2, sk) = "-"
        svsu = sk
    End Sub

    ''' <summary>
    ''' Lets the user pick a folder and lists its siblings: bkpath becomes the chosen folder's
    ''' parent, and ListBox1 shows every subfolder of that parent. For a root folder
    ''' GetDirectoryName returns Nothing, which VB compares equal to "", so nothing changes.
    ''' </summary>
    Private Sub Forudabtn_Click(sender As Object, e As EventArgs) Handles Forudabtn.Click
        Dim fbd As New FolderBrowserDialog()

        fbd.Description = "解答用紙があるフォルダをクリック。"
        fbd.RootFolder = Environment.SpecialFolder.Desktop
        fbd.SelectedPath = Environment.CurrentDirectory

        fbd.ShowNewFolderButton = False

        If fbd.ShowDialog(Me) = DialogResult.OK Then
            bkpath = Path.GetDirectoryName(fbd.SelectedPath)
            If bkpath <> "" Then
                Dim fol() As String
                Label7.Text = "\" & Path.GetFileName(bkpath)
                fbd.ShowNewFolderButton = False
                ListBox1.Items.Clear()
                fol = IO.Directory.GetDirectories(bkpath)
                Dim buf As String
                For Each buf In fol
                    Dim FolName As String = Path.GetFileName(buf)
                    ListBox1.Items.Add(FolName)
                Next
                Kaito.Visible = False
                Label5.Visible = False
                SaitenBtn.Visible = False
                Label9.Visible = True
                Cmnt.Text = "フォルダ変更。"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picks a class folder from ListBox1 and lists its top-level PNG files in Kaito, with datasu
    ''' set to their count. Grading is offered only for 1 to 99 files, matching the 1 to 99 entries
    ''' the grading loops clear and use.
    ''' </summary>
    Private Sub ListBox1_MouseClick(sender As Object, e As MouseEventArgs) Handles ListBox1.MouseClick
        '解答一覧
        If ListBox1.SelectedIndex < 0 Then
            Exit Sub
        End If
        'リソースのストリームを取得
        Dim myStream As System.IO.Stream = My.Resources.poi
        'SoundPlayerオブジェクトを作成する
        Dim sp As New System.Media.SoundPlayer(myStream)
        '再生する
        sp.PlaySync()
        bkpath2 = Path.Combine(bkpath, ListBox1.Text)
        Dim filist() As String
        filist = System.IO.Directory.GetFiles(bkpath2, "*.png", IO.SearchOption.TopDirectoryOnly)
        Kaito.Items.Clear()
        datasu = 0
        For Each fs As String In filist
            Kaito.Items.Add(Path.GetFileName(fs))
            datasu += 1
        Next
        If datasu <= 0 Then
            SaitenBtn.Visible = False
            Cmnt.Text = "解答画像なし。"
            Exit Sub
        End If
        SaitenBtn.Visible = True
        Kaito.Visible = True
        Label5.Visible = True
        TmBtn.Visible = False
        TpBtn.Visible = False
        Label9.Visible = False
        Label11.Visible = False
        ListBox2.SelectedIndex = -1
        If datasu > 99 Then
            'リソースのストリームを取得
            Dim myStream2 As System.IO.Stream = My.Resources.bu
            'SoundPlayerオブジェクトを作成する
            Dim sp2 As New System.Media.SoundPlayer(myStream2)
            '再生する
            sp2.PlaySync()
            SaitenBtn.Visible = False
            Cmnt.Text = "ファイル数超過。解答画像は99枚までしか読めません。"

            Exit Sub
        End If
        Cmnt.Text = "ファイルをクリックして画像を確認可。" & vbNewLine & vbNewLine
        Cmnt.Text += "←クリックして採点スタート。"
    End Sub


    ''' <summary>
    ''' Clicking the form background hides the point buttons.
    ''' </summary>
    Private Sub Form1_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        TpBtn.Visible = False
        TmBtn.Visible = False
    End Sub

    ''' <summary>
    ''' manual.html is named relative to the working directory.
    ''' </summary>
    Private Sub Helpmenu_Click(sender As Object, e As EventArgs) Handles Helpmenu.Click
        System.Diagnostics.Process.Start("manual.html")

    End Sub

    ''' <summary>
    ''' Parses the mark CSV at filePath into KTE and KG row rdbg and sets mondaisu. It computes each
    ''' mark's centre; the topmost row of marks gives the column positions and the leftmost column
    ''' gives the row positions. Each mark is then snapped to the first column and row whose band
    ''' contains its centre.
    ''' </summary>
    Private Sub Mcread()
        ' Open the file to read from.
        Dim sr As New StreamReader(filePath)
        Try
            '一覧読込
            Dim line As String = sr.ReadLine()
            Dim stx As Integer = 0
            Dim ckbuf() As String
            ' The loop stops at end of file or at the first empty line, since VB compares Nothing
            ' equal to "". Each line needs at least four fields; a shorter one throws, and the
            ' method returns with KG and mondaisu left from the previous call.
            Do While line <> ""
                ckbuf = Split(line, ",")
                For jk As Integer = 0 To 3
                    RD(jk, stx) = ckbuf(jk)
                Next
                line = sr.ReadLine()
                stx += 1
            Loop

            ' Close the stream.
            sr.Close()
        Catch ex As System.Exception 'エラーの発生した時の処理 
            sr.Close()
            Exit Sub
        End Try
        ' A centre is left + width \ 2 and top + height \ 2, because \ binds tighter than +; e.g.
        ' left 100 and width 21 give 110. The minima start at 5000, so a centre of 5000 or more is
        ' never taken as a minimum.
        Dim kazu As Integer = Integer.Parse(RD(0, 0))
        Dim ysz As Integer = 5000
        Dim ytyt As Integer = 5000
        For i As Integer = 1 To kazu
            Dim Cx As Integer = Integer.Parse(RD(0, i)) + Integer.Parse(RD(2, i)) \ 2
            Dim Cy As Integer = Integer.Parse(RD(1, i)) + Integer.Parse(RD(3, i)) \ 2
            If Cx < ysz Then
                ysz = Cx
            End If
            If Cy < ytyt Then
                ytyt = Cy
            End If
        Next
        ' Marks whose centre y lies from 10 below to 9 above the topmost centre form the first
        ' row; their x centres become the columns, and their count becomes mondaisu.
        Dim kazx As Integer = 0
        For i As Integer = 1 To kazu
            Dim Cx As Integer = Integer.Parse(RD(0, i)) + Integer.Parse(RD(2, i)) \ 2
            Dim Cy As Integer = Integer.Parse(RD(1, i)) + Integer.Parse(RD(3, i)) \ 2
            If Cy >= ytyt - 10 And Cy < ytyt + 10 Then
                kazx = kazx + 1
                KJNX(kazx) = Cx
            End If
        Next
        mondaisu = kazx
        ' The grid is built only for 32 to 52 columns; otherwise KG row rdbg keeps its old
        ' contents, and the caller sees the unexpected mondaisu.
        If mondaisu >= 32 And mondaisu <= 52 Then
            ' Marks within 4 units of the leftmost centre x form the first column, and their y
            ' centres become the rows.
            Dim kazy As Integer = 0
            For i As Integer = 1 To kazu
                Dim Cx As Integer = Integer.Parse(RD(0, i)) + Integer.Parse(RD(2, i)) \ 2
                Dim Cy As Integer = Integer.Parse(RD(1, i)) + Integer.Parse(RD(3, i)) \ 2
                If Cx >= ysz - 4 And Cx <= ysz + 4 Then
                    kazy = kazy + 1
                    KJNY(kazy) = Cy
                End If
            Next
            ' Exchange sorts put the columns left to right and the rows top to bottom, so index
            ' order matches position.
            For i As Integer = 1 To kazx - 1
                For j As Integer = i + 1 To kazx
                    If KJNX(j) < KJNX(i) Then
                        Dim pz2 As Integer = KJNX(j)
                        KJNX(j) = KJNX(i)
                        KJNX(i) = pz2
                    End If
                Next
            Next
            For i As Integer = 1 To kazy - 1
                For j As Integer = i + 1 To kazy
                    If KJNY(j) < KJNY(i) Then
                        Dim pz2 As Integer = KJNY(j)
                        KJNY(j) = KJNY(i)
                        KJNY(i) = pz2
                    End If
                Next
            Next
            ' Only rows 1 to 10 are cleared and matched, so rows found beyond the tenth are
            ' ignored.
            For k As Integer = 1 To mondaisu
                For l As Integer = 1 To 10
                    KTE(rdbg, k, l) = 0
                Next
            Next
            ' Each mark sets only the first column and row whose bands hold its centre, then the
            ' search for that mark stops.
            For i As Integer = 1 To kazu
                Dim Cx As Integer = Integer.Parse(RD(0, i)) + Integer.Parse(RD(2, i)) \ 2
                Dim Cy As Integer = Integer.Parse(RD(1, i)) + Integer.Parse(RD(3, i)) \ 2
                Dim myaru As Integer = 0
                For j As Integer = 1 To mondaisu
                    For k As Integer = 1 To 10
                        If Cx >= KJNX(j) - 4 And Cx <= KJNX(j) + 4 _
                            And Cy >= KJNY(k) - 10 And Cy <= KJNY(k) + 10 Then
                            myaru = 1
                            KTE(rdbg, j, k) = 1
                            Exit For
                        End If
                    Next
                    If myaru = 1 Then
                        Exit For
                    End If
                Next
            Next
            ' Rows contribute digits in ascending order, so marks in rows 1 and 4 give "03".
            For j As Integer = 1 To mondaisu
                Dim kt As String = ""
                For k As Integer = 0 To 9
                    If KTE(rdbg, j, k + 1) = 1 Then
                        kt = kt + k.ToString
                    End If
                Next
                KG(rdbg, j) = kt
            Next
        End If
    End Sub

    ''' <summary>
    ''' Copies rect from img at 1:1 into a new bitmap the size of rect; the caller owns the returned
    ''' bitmap.
    ''' </summary>
    Private Function CropImage(img As Image, rect As Rectangle) As Image
        Dim bmp As New Bitmap(rect.Width, rect.Height)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.DrawImage(img, New Rectangle(0, 0, bmp.Width, bmp.Height), rect, GraphicsUnit.Pixel)
        End Using
        Return bmp
    End Function

    ''' <summary>
    ''' Resets all five step buttons to white and hides nearly every step-specific control; callers
    ''' run it first and then show what their own step needs.
    ''' </summary>
    Private Sub Nolook()
        Sagyo1btn.BackColor = Color.FromArgb(255, 255, 255)
        Sagyo2btn.BackColor = Color.FromArgb(255, 255, 255)
        Sagyo3btn.BackColor = Color.FromArgb(255, 255, 255)
        Sagyo4btn.BackColor = Color.FromArgb(255, 255, 255)
        Sagyo5btn.BackColor = Color.FromArgb(255, 255, 255)
        Ymbtn.Visible = False
        Forudabtn.Visible = False
        ListBox1.Visible = False
        ListBox3.Visible = False
        Label7.Visible = False
        Label9.Visible = False
        Label11.Visible = False
        Kaito.Visible = False
        Label5.Visible = False
        SaitenBtn.Visible = False
        Label8.Visible = False
        KekkaBox.Visible = False
        Avebox.Visible = False
        TmBtn.Visible = False
        TpBtn.Visible = False
        TextBox1.Visible = False
        TextBox2.Visible = False
        Hyobtn.Visible = False
        Nagarelbl.Visible = False
        Kdbtn.Visible = False
        Ssbtn.Visible = False
        ListBox2.SelectedIndex = -1
        ListBox3.SelectedIndex = -1
        Prnbtn.Visible = False
        Kojin.Visible = False
        All1.Visible = False
        ListBox2.Visible = False
        Htgokei.Visible = False
        Label1.Visible = False
        Label10.Visible = False
        Label11.Visible = False
        Paintpic.Visible = False
    End Sub

    ''' <summary>
    ''' Starts a drag only at step 2 or 7 and shows a hint at any other step. The press position
    ''' inside the picture is kept in DX and DY.
    ''' </summary>
    Private Sub Skgazo_MouseDown(sender As Object, _
                    ByVal eventArgs As System.Windows.Forms.MouseEventArgs) _
                    Handles Skgazo.MouseDown

        If sagyo <> 2 And sagyo <> 7 Then
            Nagarelbl.Left = 281
            Nagarelbl.Top = 455
            Nagarelbl.Text = "移動させたいときは「マーク読取」をクリック。"
            Nagarelbl.Visible = True
            Exit Sub
        End If
        Me.Cursor = Cursors.SizeAll
        Dim nowX As Integer = eventArgs.X
        Dim nowY As Integer = eventArgs.Y
        DX = nowX
        DY = nowY
        If sagyo = 2 Then
            Ymbtn.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' While a drag is active, the picture moves by the pointer's offset from the press point;
    ''' because that offset is measured inside the moved control, the grabbed point stays under the
    ''' pointer.
    ''' </summary>
    Private Sub Skgazo_MouseMove(sender As Object, _
            ByVal EventArgs As System.Windows.Forms.MouseEventArgs) _
            Handles Skgazo.MouseMove

        Dim nowX As Integer = EventArgs.X
        Dim nowY As Integer = EventArgs.Y
        If DX <> 0 Or DY <> 0 Then
            Dim dmX As Integer = nowX - DX
            Dim dmY As Integer = nowY - DY
            Skgazo.Left += dmX
            Skgazo.Top += dmY
        End If
    End Sub

    ''' <summary>
    ''' Ends the drag and snaps the picture back when it is out of range: a left edge outside -400
    ''' to 300 resets to 0, and a top edge outside -600 to 200 resets to -25.
    ''' </summary>
    Private Sub Skgazo_MouseUp(sender As Object, e As MouseEventArgs) Handles Skgazo.MouseUp
        DX = 0
        DY = 0
        If Skgazo.Left > 300 Or Skgazo.Left < -400 Then
            Skgazo.Left = 0
        End If
        If Skgazo.Top > 200 Or Skgazo.Top < -600 Then
            Skgazo.Top = -25
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Clicking the start image reveals the two panels and the first instruction.
    ''' </summary>
    Private Sub Maingazo_Click(sender As Object, e As EventArgs) Handles Maingazo.Click
        Cmnt.Visible = True
        Cmnt.Text = "左の「正解読込」ボタン、または、メニューバーの「採点」をクリックして、正解ファイルを読み込む。"
        Panel1.Visible = True
        Panel2.Visible = True
        Maingazo.Visible = False

    End Sub

    ''' <summary>
    ''' Creates the sheet folder under the working directory and the mdata folder that holds the
    ''' crops and CSVs; creation errors are swallowed.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        bkpath = Path.Combine(Environment.CurrentDirectory, "解答")

        If Not IO.Directory.Exists(bkpath) Then
            Try
                IO.Directory.CreateDirectory(bkpath)
            Catch ex As Exception

            End Try
        End If
        Dim kpath As String
        kpath = Path.Combine(Environment.CurrentDirectory, "mdata")

        If Not IO.Directory.Exists(kpath) Then
            Try
                IO.Directory.CreateDirectory(kpath)
            Catch ex As Exception

            End Try
        End If

    End Sub

    ''' <summary>
    ''' Reads the key. It crops the framed area to mdata\cdata.png, runs read.exe with "0" on the
    ''' clipboard and waits for "dan", then parses mdata\rdata.csv into KG row 0. Only 32, 42 or 52
    ''' columns are accepted (30, 40 or 50 questions after the two number columns). It then lists
    ''' the key with its points, rejects a key with no marked question, and moves to folder choice
    ''' at step 3.
    ''' </summary>
    Private Sub Ymbtn_Click(sender As Object, e As EventArgs) Handles Ymbtn.Click
        Ymbtn.Visible = False
        Dim kygz As Integer
        Dim kyhz As Integer
        Dim kywd As Integer
        Dim kyht As Integer
        kygz = tatehidari.Right
        kyhz = yokoue.Bottom + 24
        kywd = yokoue.Width + 5
        kyht = tatehidari.Height + 5

        Dim pic As New Bitmap(Me.Width, Me.Height)
        Using g As Graphics = Graphics.FromImage(pic)
            g.CopyFromScreen(Me.Location, Point.Empty, Me.Size)
        End Using

        Dim crec As New Rectangle(kygz, kyhz, kywd, kyht)
        Dim cropImage As New Bitmap(crec.Width, crec.Height)
        Using grap As Graphics = Graphics.FromImage(cropImage)
            grap.DrawImage(pic, New Rectangle(0, 0, cropImage.Width, cropImage.Height), crec, GraphicsUnit.Pixel)
        End Using
        cropImage.Save(Path.Combine("mdata", "cdata.png"))
        pic.Dispose()
        cropImage.Dispose()

        Cmnt.Text = "正解読取中・・・"
        Me.Refresh()

        Dim danjump As String = "dan"
        ' Same handshake as in SaitenBtn_Click, with "0" on the clipboard in place of a sheet
        ' count.
        Clipboard.SetText("0")
        Dim exefile As String = "read.exe"
        Shell("""" & exefile & """", AppWinStyle.NormalFocus, False)
        Dim stp As Integer = 0
        Dim ckp As String = "wait"
        Do While ckp <> danjump
            ckp = Clipboard.GetText
            stp += 1
            Cmnt.Text = "正解読取中・・・" & stp.ToString
            If stp > 300 Then
                Exit Do
            End If
            Threading.Thread.Sleep(50)
            Me.Refresh()
        Loop
        If stp > 300 Then
            Cmnt.Text = "読取できません。"
            Exit Sub
        End If
        rdbg = 0
        filePath = Path.Combine("mdata", "rdata.csv")
        Mcread()
        ' The key's column count is kept so that each answer sheet can be checked against it.
        skmondaisu = mondaisu
        Nolook()
        ListBox2.Items.Clear()
        If mondaisu <> 32 And mondaisu <> 42 And mondaisu <> 52 Then
            'リソースのストリームを取得
            Dim myStream As System.IO.Stream = My.Resources.bu
            'SoundPlayerオブジェクトを作成する
            Dim sp As New System.Media.SoundPlayer(myStream)
            '再生する
            sp.PlaySync()
            Cmnt.Text = "マークミス!! うまく読み取れません。" & vbNewLine & vbNewLine
            Cmnt.Text += "画像の位置やマークの状態を確認。"
            Exit Sub
        End If
        Dim kzmai As Integer = 0
        ' Questions whose key column is empty get 0 points; kzmai counts the others.
        For i As Integer = 3 To mondaisu
            If KG(0, i) = "" Then
                TEN(i - 2) = 0
            Else
                kzmai += 1
            End If
            Dim yti As Integer = i - 2
            Dim lx As String = KG(rdbg, i) + "            "
            Dim s As String
            If yti < 10 Then
                If KG(rdbg, i) <> "" Then
                    s = " " & yti.ToString & ": " & lx.Substring(0, 11) & TEN(i - 2).ToString
                Else
                    s = " " & yti.ToString & ": "
                End If
            Else
                If KG(rdbg, i) <> "" Then
                    s = yti.ToString & ": " & lx.Substring(0, 11) & TEN(i - 2).ToString
                Else
                    s = yti.ToString & ": "
                End If
            End If
            ListBox2.Items.Add(s)
        Next
        If kzmai = 0 Then
            'リソースのストリームを取得
            Dim myStream As System.IO.Stream = My.Resources.bu
            'SoundPlayerオブジェクトを作成する
            Dim sp As New System.Media.SoundPlayer(myStream)
            '再生する
            sp.PlaySync()
            Cmnt.Text = "どこにもマークされていません。" & vbNewLine
            Cmnt.Text += "正解をマークし、再読込。" & vbNewLine & vbNewLine
            Cmnt.Text += "「正解読込」をクリック。"
            Exit Sub
        End If

        Dim gokeiten As Integer = 0
        For jj As Integer = 1 To mondaisu - 2
            gokeiten += TEN(jj)
        Next
        Htgokei.Text = gokeiten.ToString & "点満点"
        ListBox2.Visible = True
        Htgokei.Visible = True
        All1.Visible = True
        Label1.Visible = True
        Sagyo3btn.BackColor = Color.FromArgb(128, 255, 255)
        ListBox1.Visible = True
        Label7.Visible = True
        Label9.Visible = True
        Label11.Visible = True
        ListBox1.Items.Clear()
        Dim mytei() As String
        Dim buf3 As String
        mytei = IO.Directory.GetDirectories(bkpath)
        Label7.Text = "\" & Path.GetFileName(bkpath)
        For Each buf3 In mytei
            Dim FolName As String = Path.GetFileName(buf3)
            ListBox1.Items.Add(FolName)
        Next
        sagyo = 3
        Forudabtn.Visible = True
        'リソースのストリームを取得
        Dim myStream2 As System.IO.Stream = My.Resources.prin
        'SoundPlayerオブジェクトを作成する
        Dim sp2 As New System.Media.SoundPlayer(myStream2)
        '再生する
        sp2.PlaySync()
        Cmnt.Text = "解答画像があるフォルダをクリック。" & vbNewLine & vbNewLine
        Cmnt.Text += "解答が他の場所にあるときは[他]ボタンをクリック。"
    End Sub

    ''' <summary>
    ''' Goes back to key alignment from a later step and reloads the key image. It is refused during
    ''' grading and before a key has been read.
    ''' </summary>
    Private Sub Sagyo2btn_Click(sender As Object, e As EventArgs) Handles Sagyo2btn.Click
        If stt = 1 Then
            Exit Sub
        End If
        If sagyo <= 2 Then
            Exit Sub
        End If
        'リソースのストリームを取得
        Dim myStream As System.IO.Stream = My.Resources.prin
        'SoundPlayerオブジェクトを作成する
        Dim sp As New System.Media.SoundPlayer(myStream)
        '再生する
        sp.PlaySync()
        Nolook()

        Sagyo2btn.BackColor = Color.FromArgb(128, 255, 255)
        yokoue.Visible = True
        tatehidari.Visible = True
        tatemigi.Visible = True
        yokosita.Visible = True
        Kdbtn.Visible = True
        Ssbtn.Visible = True
        Ymbtn.Visible = True
        Dim bmp As Image = Image.FromFile(openflname)
        Skgazo.Image = bmp
        sagyo = 2
        Nagarelbl.Left = 281
        Nagarelbl.Top = 455
        Nagarelbl.Text = "↑拡大縮小、ドラッグして移動。"
        Nagarelbl.Visible = True
        Cmnt.Text = "マークが赤枠内に収まるよう、画像を調整。" & vbNewLine & vbNewLine
        Cmnt.Text += "←クリックしてマークを読取。"
    End Sub

    ''' <summary>
    ''' Goes back to folder choice once a key has been read (step 3 or later), listing the
    ''' subfolders of bkpath again and showing the key.
    ''' </summary>
    Private Sub Sagyo3btn_Click(sender As Object, e As EventArgs) Handles Sagyo3btn.Click
        If stt = 1 Then
            Exit Sub
        End If
        If sagyo < 3 Then
            Exit Sub
        End If
        'リソースのストリームを取得
        Dim myStream As System.IO.Stream = My.Resources.prin
        'SoundPlayerオブジェクトを作成する
        Dim sp As New System.Media.SoundPlayer(myStream)
        '再生する
        sp.PlaySync()
        Nolook()

        Sagyo3btn.BackColor = Color.FromArgb(128, 255, 255)
        yokoue.Visible = True
        tatehidari.Visible = True
        tatemigi.Visible = True
        yokosita.Visible = True
        Forudabtn.Visible = True
        Label9.Visible = True
        Label7.Visible = True
        Label11.Visible = True
        ListBox1.Visible = True
        All1.Visible = True
        ListBox2.Visible = True
        Htgokei.Visible = True
        Label1.Visible = True
        ListBox1.Items.Clear()
        Dim bmp As Image = Image.FromFile(openflname)
        Skgazo.Image = bmp
        Dim myts() As String
        Dim buf2 As String
        myts = IO.Directory.GetDirectories(bkpath)
        Label7.Text = "\" & Path.GetFileName(bkpath)
        For Each buf2 In myts
            Dim FolName As String = Path.GetFileName(buf2)
            ListBox1.Items.Add(FolName)
        Next
        sagyo = 3
        Cmnt.Text = "解答画像があるフォルダをクリック。" & vbNewLine & vbNewLine
        Cmnt.Text += "解答が他の場所にあるときは[他]ボタンをクリック。"

    End Sub

    ''' <summary>
    ''' Previews the clicked sheet image, loaded through memory so that the file is not locked.
    ''' </summary>
    Private Sub Kaito_Click(sender As Object, e As EventArgs) Handles Kaito.Click
        Dim k As Integer
        If Kaito.SelectedIndex >= 0 Then
            k = Kaito.SelectedIndex
            Dim bmp As Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(Path.Combine(bkpath2, Kaito.Items(k).ToString))))
            Skgazo.Image = bmp
            TmBtn.Visible = False
            TpBtn.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Shows per-question results for the clicked number, where item index k is number k + 1.
    ''' Outside step 5 it also shows that number's sheet, or only the blank placeholder when the
    ''' number had no sheet.
    ''' </summary>
    Private Sub KekkaBox_Click(sender As Object, e As EventArgs) Handles KekkaBox.Click
        Dim k As Integer
        k = KekkaBox.SelectedIndex
        If k >= 0 Then
            Kojin.Visible = True
            Label10.Visible = True
            TmBtn.Visible = False
            TpBtn.Visible = False
            Nagarelbl.Left = 540
            Nagarelbl.Top = 455

            Kojin.Items.Clear()
            If sagyo <> 5 Then
                If KGZ(k + 1) = "" Then
                    Nagarelbl.Visible = False
                    Skgazo.Image = PictureBox1.Image
                    KekkaBox.SelectedIndex = -1
                    Exit Sub
                End If
                Dim FTnm As String = KGZ(k + 1)
                Dim bmp As Image = Image.FromFile(FTnm)

                Skgazo.Image = bmp
                Nagarelbl.Text = Path.GetFileName(FTnm)
                Nagarelbl.Visible = True
            End If
            'OK NG
            Dim s As String
            For i As Integer = 1 To mondaisu - 2
                If i < 10 Then
                    s = " " & i.ToString & ": "
                Else
                    s = i.ToString & ": "
                End If
                ' A question worth 0 gets no mark, as in the O/x/_ table.
                If TEN(i) > 0 Then
                    If KG(nbg(k + 1), i + 2) = KG(0, i + 2) Then
                        s += "○"
                    Else
                        s += "×"
                    End If
                End If
                Kojin.Items.Add(s)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Places the minus and plus buttons beside the clicked question. Lines shorter than five
    ''' characters belong to questions with no key, which have no points to change, and from step 4
    ''' on the points are fixed. Example: index 3 puts the buttons at 45 + 16 * 3 = 93, and any
    ''' index above 30 is pinned at 508.
    ''' </summary>
    Private Sub ListBox2_Click(sender As Object, e As EventArgs) Handles ListBox2.Click
        If tmgo = 1 Then
            Exit Sub
        End If
        rstbg = ListBox2.SelectedIndex
        Dim a As String = ListBox2.Items(rstbg).ToString
        If sagyo >= 4 Or a.Length < 5 Then
            TmBtn.Visible = False
            TpBtn.Visible = False
            ListBox2.SelectedIndex = -1
            Exit Sub
        End If

        TmBtn.Left = 1011
        TmBtn.Top = 45 + 16 * rstbg
        TpBtn.Left = 1033
        TpBtn.Top = 45 + 16 * rstbg
        If rstbg > 30 Then
            TmBtn.Top = 508
            TpBtn.Top = 508
        End If
        TmBtn.Visible = True
        TpBtn.Visible = True
    End Sub

    ''' <summary>
    ''' Builds the printable results table in TextBox1 at step 5. It uses the same scoring and row
    ''' format as Datasave, adds the sheet file name without its extension, puts a blank line after
    ''' every fifth number and ends with the average. The header for 32 columns shows three
    ''' ten-question groups, and any other count shows five.
    ''' </summary>
    Private Sub Hyobtn_Click(sender As Object, e As EventArgs) Handles Hyobtn.Click
        Skgazo.Image = Nothing
        Nolook()
        Sagyo5btn.BackColor = Color.FromArgb(128, 255, 255)
        tatehidari.Visible = False
        tatemigi.Visible = False
        yokoue.Visible = False
        yokosita.Visible = False
        Ymbtn.Visible = False
        Hyobtn.Visible = False
        Prnbtn.Visible = True
        ListBox2.Visible = True
        Label1.Visible = True
        Htgokei.Visible = True
        Cmnt.Text = "[印刷]  B5またはA4用紙に印刷。" & vbNewLine & vbNewLine
        Cmnt.Text += "別のクラスの採点は「解答フォルダ選択」をクリック。"
        Cmnt.Text += "別の正解の読込は「正解読込」をクリック。"
        TextBox1.Left = 30
        TextBox1.Top = 46
        TextBox1.Height = 482
        TextBox1.BringToFront()
        TextBox1.Visible = True

        sagyo = 5
        Dim aveten As Single = 0
        Dim tokuten(100) As Integer
        Dim gukz As Integer = 0
        For pp As Integer = 1 To hjsu
            tokuten(pp) = 0
            If nbg(pp) > 0 Then
                For ikm As Integer = 1 To mondaisu - 2
                    If KG(nbg(pp), ikm + 2) = KG(0, ikm + 2) Then
                        If TEN(ikm) > 0 Then
                            tokuten(pp) += TEN(ikm)
                        End If
                    End If
                Next
                gukz += 1
                aveten += tokuten(pp)
            End If
        Next
        aveten /= gukz
        TextBox1.Text = "[" & Path.GetFileName(bkpath2) & "]" & vbNewLine & vbNewLine
        If mondaisu = 32 Then
            TextBox1.Text += "NO. 点 1           11          21          ファイル名" & vbNewLine
            TextBox1.Width = 618
        Else
            TextBox1.Text += "NO. 点 1           11          21          31          41          ファイル名" & vbNewLine
            TextBox1.Width = 720
        End If
        Dim Bx() As String = New String(100) {}
        For tana As Integer = 1 To hjsu
            If tana < 10 Then
                Bx(tana) = " " & tana.ToString & ":"
            Else
                Bx(tana) = tana.ToString & ":"
            End If

            If nbg(tana) > 0 Then
                Dim nobg As String
                '得点記録
                Bx(tana) += Strings.Right("   " & tokuten(tana).ToString, 3)
                Bx(tana) += " "

                For jk As Integer = 1 To mondaisu - 2
                    If TEN(jk) > 0 Then
                        If KG(nbg(tana), jk + 2) = KG(0, jk + 2) Then
                            Bx(tana) += "O"
                        Else
                            Bx(tana) += "x"
                        End If
                    Else
                        Bx(tana) += "_"
                    End If
                    If jk Mod 5 = 0 Then
                        Bx(tana) += " "
                    End If
                Next
                ' The extension is removed only when it is exactly .png or .PNG.
                nobg = Path.GetFileName(RIMG(nbg(tana))).Replace(".png", "").Replace(".PNG", "")
                Bx(tana) += "(" & nobg & ")"
            Else
                Bx(tana) += "  -"
            End If
            TextBox1.Text += Bx(tana) & vbNewLine
            ' A blank line after every fifth number groups the table in fives.
            If tana Mod 5 = 0 Then
                TextBox1.Text += vbNewLine
            End If
        Next
        TextBox1.Text += vbNewLine

        If aveten < 10 Then
            TextBox1.Text += "平均 " + aveten.ToString("0.0")
        End If
        If aveten >= 10 And aveten < 100 Then
            TextBox1.Text += "平均 " + aveten.ToString("00.0")
        End If
        If aveten >= 100 Then
            TextBox1.Text += "平均 " + aveten.ToString("000.0")
        End If
        Hyobtn.Visible = False
        Sagyo3btn.Focus()
    End Sub

    ''' <summary>
    ''' Prints printingText one page per call. printingPosition carries over between calls so each
    ''' page continues where the last stopped, and lines are spaced a fixed 15 units apart whatever
    ''' the font height.
    ''' </summary>
    Private Sub Pd_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        '印刷する文字列の先頭からの位置がゼロ(最初の呼び出し)の時
        If Me.printingPosition = 0 Then
            '改行コードをvbLfに統一
            Me.printingText = Me.printingText.Replace(vbCrLf, vbLf)
            Me.printingText = Me.printingText.Replace(vbCr, vbLf)
        End If

        '印刷するフォント
        Me.printFont = New System.Drawing.Font( _
           "ＭＳ ゴシック", 10.5)

        '印刷領域を取得する
        Dim pRect As Rectangle
        pRect = e.MarginBounds

        'printingTextのprintingPositionから1行分をプラスしていく
        Dim strLen As Integer = Me.printingText.Length
        '印刷範囲の原点を取得する
        Dim pOrgX As Integer = e.MarginBounds.Left
        ' Drawing starts at the top-left margin and continues while one more font height fits
        ' above the bottom margin and text remains.
        Dim pOrgY As Integer = e.MarginBounds.Top

        '印刷する
        Do While pRect.Bottom > _
            pOrgY + Me.printFont.Height AndAlso _
             Me.printingPosition < strLen
            'aLine:1行ずつ取り出す
            Dim aLine As String = ""

            ' A line ends at a line feed, which is consumed, or when one more character would make
            ' it wider than the margins. That character is dropped from the line and
            ' printingPosition is not advanced, so it starts the next line.
            Do While True
                If Me.printingPosition >= strLen OrElse _
                    Me.printingText(Me.printingPosition) = vbLf Then
                    Me.printingPosition += 1
                    Exit Do
                Else
                    '1行を作る
                    aLine += Me.printingText(Me.printingPosition)
                End If
                Dim sz As New SizeF
                sz = e.Graphics.MeasureString(aLine, Me.printFont)
                If sz.Width > pRect.Width Then
                    aLine = aLine.Substring(0, aLine.Length - 1)
                    Exit Do
                End If
                Me.printingPosition += 1
            Loop

            '行を描画する
            e.Graphics.DrawString(aLine, Me.printFont, _
                System.Drawing.Brushes.Black, pOrgX, pOrgY)

            '描画する原点:pOrgYを次の行の分だけ増やす
            pOrgY += 15
            '次の行へ
        Loop
        ' Another page is requested only when text remains; otherwise the position goes back to 0
        ' so the next print starts at the top.
        If pRect.Bottom <= pOrgY + Me.printFont.Height _
            AndAlso Me.printingPosition < strLen _
        Then
            '次のページがある時
            e.HasMorePages = True
        Else
            e.HasMorePages = False
            '終わり(次がない時)
            Me.printingPosition = 0
        End If
        ' The page's font is released here, and a new one is made on the next call.
        Me.printFont.Dispose()
    End Sub

    Private printingText As String
    Private printingPosition As Integer
    Dim printFont As System.Drawing.Font

    ''' <summary>
    ''' Prints whatever TextBox1 holds, whether the step-5 table or a reloaded CSV, and only when
    ''' the dialog returns OK.
    ''' </summary>
    Private Sub Prnbtn_Click(sender As Object, e As EventArgs) Handles Prnbtn.Click
        '印刷するテキストをTextBox1.Textから代入
        Me.printingText = Me.TextBox1.Text

        'PrintDocumentオブジェクトの作成
        Dim pd As New System.Drawing.Printing.PrintDocument()

        '印刷ページが必要になった時に発生するイベントハンドラを追加
        AddHandler pd.PrintPage, AddressOf Me.Pd_PrintPage

        'PrintDialogオブジェクトの作成
        Dim dlg As New System.Windows.Forms.PrintDialog()

        'ダイアログに表示
        dlg.Document = pd

        Dim result As DialogResult = dlg.ShowDialog()
        If result = DialogResult.OK Then
            '印刷開始(PrintPageイベントの発生)
            pd.Print()
        End If
        Hyobtn.Visible = False
        Sagyo3btn.Focus()

    End Sub

    ''' <summary>
    ''' Switches the point buttons to all-question mode, where rstbg -1 makes TmBtn and TpBtn change
    ''' question 1 and copy it to every question.
    ''' </summary>
    Private Sub All1_Click(sender As Object, e As EventArgs) Handles All1.Click
        If sagyo >= 4 Then
            Exit Sub
        End If
        TmBtn.Left = 1015
        TmBtn.Top = 28
        TpBtn.Left = 1037
        TpBtn.Top = 28
        TmBtn.BringToFront()
        TpBtn.BringToFront()
        rstbg = -1
        TmBtn.Visible = True
        TpBtn.Visible = True
        ListBox2.SelectedIndex = -1
    End Sub

    Private Sub Kojin_Click(sender As Object, e As EventArgs) Handles Kojin.Click
        Kojin.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Shows the image behind a clicked row of the reloaded table, where ListBox3 item i matches DD
    ''' row i. Item 0, the header, maps to row 0, whose third field is the key image. The rows after
    ''' the numbers carry "-" and show the placeholder.
    ''' </summary>
    Private Sub ListBox3_Click(sender As Object, e As EventArgs) Handles ListBox3.Click
        Dim pc As Integer = ListBox3.SelectedIndex
        If pc < 0 Or pc > datasu Then
            ListBox3.SelectedIndex = -1
            Exit Sub
        End If
        If DD(2, pc) = "-" Then
            Skgazo.Image = PictureBox1.Image
            Cmnt.Text = "データ確認。 " & pc.ToString & "番 データなし。"
            ListBox3.SelectedIndex = -1
            Exit Sub
        End If
        Try
            Dim bmp As Image = Image.FromFile(DD(2, pc))
            Skgazo.Image = bmp
            If pc = 0 Then
                Cmnt.Text = "データ確認。 正解画像"
            Else
                Cmnt.Text = "データ確認。 " & pc.ToString & "番" & vbNewLine & vbNewLine
                Cmnt.Text += "画像 " & DD(2, pc)
            End If
        Catch ex As System.Exception 'エラーの発生した時の処理
            'リソースのストリームを取得
            Dim myStream As System.IO.Stream = My.Resources.bu
            'SoundPlayerオブジェクトを作成する
            Dim sp As New System.Media.SoundPlayer(myStream)
            '再生する
            sp.PlaySync()
        End Try
        ListBox3.SelectedIndex = -1
    End Sub

    Private Sub Endd_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub Sagyo1btn_Click(sender As Object, e As EventArgs) Handles Sagyo1btn.Click
        If stt <> 1 Then
            Seikaiym()
        End If

    End Sub

    Private Sub Saitenmenu_Click(sender As Object, e As EventArgs) Handles Saitenmenu.Click
        If stt = 1 Then
            Exit Sub
        End If
        Seikaiym()
    End Sub

    ''' <summary>
    ''' Starts a new key. It resets the screen, shows the placeholder at 680 by 959 and opens a PNG
    ''' from a fixed subfolder of the working directory. On OK it keeps the path in openflname,
    ''' resets every question's points to 2 and begins step 2, where the frame, zoom and move
    ''' controls are shown.
    ''' </summary>
    Private Sub Seikaiym()
        Panel1.Visible = True
        Panel2.Visible = True
        Maingazo.Visible = False
        Nolook()

        Sagyo1btn.BackColor = Color.FromArgb(128, 255, 255)
        Cmnt.Text = "正解のファイルを「正解」フォルダ等から読込。"
        Cmnt.Visible = True
        Skgazo.Width = 680
        Skgazo.Height = 959
        Skgazo.Image = PictureBox1.Image
        sagyo = 0
        stt = 0
        Dim fileDialog As OpenFileDialog = New OpenFileDialog()
        '「開く」ダイアログの初期設定
        fileDialog.InitialDirectory = Path.Combine(Environment.CurrentDirectory, "正解")
        fileDialog.Filter = "画像ファイル(*.png)|*.png"
        fileDialog.Title = "正解のファイルを選んで下さい。"
        fileDialog.RestoreDirectory = True
        fileDialog.CheckFileExists = True
        fileDialog.CheckPathExists = True
        '「開く」ダイアログを表示し、
        'OKボタンがクリックされたとき、選択されたファイルを読み込む
        If fileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            'OKボタンがクリックされたとき
            openflname = fileDialog.FileName
            Dim bmp As Image = Image.FromFile(fileDialog.FileName)
            Skgazo.Image = bmp
            Skgazo.Left = 0
            Skgazo.Top = -25
            Sagyo1btn.BackColor = Color.FromArgb(255, 255, 255)
            Sagyo2btn.BackColor = Color.FromArgb(128, 255, 255)
            sagyo = 2
            ' The default of 2 points covers indexes 1 to 50, the most questions a 52-column sheet
            ' has.
            For i As Integer = 1 To 50
                TEN(i) = 2
            Next
            yokoue.Visible = True
            tatehidari.Visible = True
            tatemigi.Visible = True
            yokosita.Visible = True
            Ymbtn.Visible = True
            Nagarelbl.Visible = True
            Skgazo.Visible = True
            Kdbtn.Visible = True
            Ssbtn.Visible = True
            Nagarelbl.Left = 281
            Nagarelbl.Top = 455
            Nagarelbl.Text = "↑拡大縮小、ドラッグして移動。"
            Cmnt.Text = "マークが赤枠内に収まるよう、画像を調整。" & vbNewLine & vbNewLine
            Cmnt.Text += "←クリックしてマークを読取。"
        End If
    End Sub

    ''' <summary>
    ''' Reloads a saved saitendata.csv for review at step 7. Rows go into DD until end of file or
    ''' the first empty line. After the key image from row 0 is shown, the rows are walked in
    ''' Datasave's order (numbers, ave row, questions, folder row) to fill ListBox3, ListBox2,
    ''' Htgokei and TextBox1 for printing.
    ''' </summary>
    Private Sub Kakuninmenu_Click(sender As Object, e As EventArgs) Handles Kakuninmenu.Click

        If stt = 1 Then
            Exit Sub
        End If
        sagyo = 7
        Skgazo.Image = PictureBox1.Image
        Panel1.Visible = True
        Maingazo.Visible = False
        Panel2.Visible = False
        yokoue.Visible = False
        tatehidari.Visible = False
        tatemigi.Visible = False
        yokosita.Visible = False
        Nolook()
        Skgazo.Left = 0
        Skgazo.Top = -25
        Cmnt.Text = "解答と同じフォルダにあるsaitendata.csvを選択。"
        Cmnt.Visible = True
        OpenFileDialog1.InitialDirectory = CurDir()
        OpenFileDialog1.Title = "データファイルを選んで下さい。"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.Filter = "csv Files(*.csv)|*.csv"
        'OKボタンがクリックされたとき、選択されたファイルを読み込む
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim filePath As String = OpenFileDialog1.FileName

            Dim s As String
            Dim strCheckList() As String
            ' The reader opens before the name check and is closed after both branches.
            Dim oSr As New StreamReader(filePath, System.Text.Encoding.GetEncoding("Shift_JIS"))
            mis = 0
            ' Only a file whose path contains saitendata.csv is parsed; mis is set to 2 for any
            ' other.
            If filePath.Contains("saitendata.csv") Then
                Try
                    '一覧読込
                    s = oSr.ReadLine()
                    Dim jk As Integer = 0
                    Do While s <> ""
                        strCheckList = Split(s, ",")
                        s = oSr.ReadLine()
                        DD(0, jk) = strCheckList(0)
                        DD(1, jk) = strCheckList(1)
                        DD(2, jk) = strCheckList(2)
                        jk += 1
                    Loop
                    ' datasu now counts CSV rows and replaces the sheet count from folder choice.
                    datasu = jk
                Catch ex As System.Exception 'エラーの発生した時の処理
                    '音を鳴らす
                    'リソースのストリームを取得
                    Dim myStream As System.IO.Stream = My.Resources.bu
                    'SoundPlayerオブジェクトを作成する
                    Dim sp As New System.Media.SoundPlayer(myStream)
                    '再生する
                    sp.PlaySync()
                    Cmnt.Text = "エラー!!　読込できません!!"
                    mis = 1
                End Try
            Else
                mis = 2
            End If
            oSr.Close()
            If mis = 1 Then
                Exit Sub
            End If

            If mis = 2 Then
                Cmnt.Text = "saitendata.csvでないと読めません!!"
                'リソースのストリームを取得
                Dim myStream As System.IO.Stream = My.Resources.bu
                'SoundPlayerオブジェクトを作成する
                Dim sp As New System.Media.SoundPlayer(myStream)
                '再生する
                sp.PlaySync()
                Exit Sub
            End If

            Try
                Dim bmp As Image = Image.FromFile(DD(2, 0))
                Skgazo.Image = bmp
            Catch ex As System.Exception 'エラーの発生した時の処理
                'リソースのストリームを取得
                Dim myStream As System.IO.Stream = My.Resources.bu
                'SoundPlayerオブジェクトを作成する
                Dim sp As New System.Media.SoundPlayer(myStream)
                '再生する
                sp.PlaySync()

            End Try
            ListBox3.Items.Clear()
            Dim kaz As Integer = 0
            ListBox3.Left = 30
            ListBox3.Top = 448
            ListBox3.Height = 125
            ' Row 0's second field is mondaisu; "32" selects the narrower header with three
            ' question groups, and any other value selects the five-group one.
            If DD(1, 0) = "32" Then
                ListBox3.Items.Add("NO. 点 1           11          21          ファイル名")
                ListBox3.Width = 590
                Dim an As String
                an = "NO. 点 1           11          21          ファイル名" & vbNewLine
                ' Number rows that have an image get the file name without its extension appended,
                ' matching the step-5 table.
                For i As Integer = 1 To Integer.Parse(DD(0, 0))
                    kaz += 1
                    If DD(2, kaz) = "-" Then
                        ListBox3.Items.Add(DD(1, kaz))
                        an += DD(1, kaz) & vbNewLine
                    Else
                        Dim nobg As String
                        nobg = Path.GetFileName(DD(2, kaz)).Replace(".png", "").Replace(".PNG", "")
                        ListBox3.Items.Add(DD(1, kaz) + "(" + nobg + ")")
                        an += DD(1, kaz) & "(" & nobg & ")" & vbNewLine
                    End If
                Next
                ListBox3.Items.Add("")
                an += vbNewLine
                kaz += 1
                ListBox3.Items.Add(DD(1, kaz))
                an += DD(1, kaz) & vbNewLine
                ListBox2.Items.Clear()
                For j As Integer = 1 To Integer.Parse(DD(1, 0)) - 2
                    kaz += 1
                    Dim tqt As String
                    ' Character 15 of a question row is the first digit of its points, since the
                    ' number takes 4 characters and the padded key 11. A leading 0 means no
                    ' points, so only the first 6 characters are shown.
                    If DD(1, kaz).Substring(15, 1) = "0" Then
                        tqt = DD(1, kaz).Substring(0, 6)
                        ListBox2.Items.Add(tqt)
                    Else
                        ListBox2.Items.Add(DD(1, kaz))
                    End If
                Next

                kaz += 1
                ' The final row holds the total text, and its first field holds the class folder
                ' name.
                Htgokei.Text = DD(1, kaz)
                TextBox1.Text = "[" & DD(0, kaz) & "]" & vbNewLine & vbNewLine
                TextBox1.Text += an
                Cmnt.Text = "[" & DD(0, kaz) & "]データ確認。 "
                Cmnt.Visible = True
                Nagarelbl.Left = 200
                Nagarelbl.Top = 570
                Nagarelbl.Text = "↑クリックして画像表示可。"
                Nagarelbl.Visible = True
                ListBox3.Visible = True
                Label1.Visible = True
                ListBox2.Visible = True
                Htgokei.Visible = True
                Prnbtn.Visible = True
            Else
                ListBox3.Items.Add("NO. 点 1           11          21          31          41          ファイル名")
                ListBox3.Width = 720
                Dim an As String
                an = "NO. 点 1           11          21          31          41          ファイル名" & vbNewLine

                For i As Integer = 1 To Integer.Parse(DD(0, 0))
                    kaz += 1
                    If DD(2, kaz) = "-" Then
                        ListBox3.Items.Add(DD(1, kaz))
                        an += DD(1, kaz) & vbNewLine
                    Else
                        Dim nobg As String
                        nobg = Path.GetFileName(DD(2, kaz)).Replace(".png", "").Replace(".PNG", "")
                        ListBox3.Items.Add(DD(1, kaz) + "(" + nobg + ")")
                        an += DD(1, kaz) & "(" & nobg & ")" & vbNewLine
                    End If
                Next
                ListBox3.Items.Add("")
                an += vbNewLine
                kaz += 1
                ListBox3.Items.Add(DD(1, kaz))
                an += DD(1, kaz) & vbNewLine
                ListBox2.Items.Clear()
                For j As Integer = 1 To Integer.Parse(DD(1, 0)) - 2
                    kaz += 1
                    If DD(1, kaz).Substring(15, 1) = "0" Then
                        Dim tqt As String
                        tqt = DD(1, kaz).Substring(0, 6)
                        ListBox2.Items.Add(tqt)
                    Else
                        ListBox2.Items.Add(DD(1, kaz))
                    End If
                Next
                kaz += 1
                Htgokei.Text = DD(1, kaz)
                TextBox1.Text = "[" & DD(0, kaz) & "]" & vbNewLine & vbNewLine
                TextBox1.Text += an
                Cmnt.Text = "[" & DD(0, kaz) & "]データ確認。 "
                Cmnt.Visible = True
                Nagarelbl.Left = 200
                Nagarelbl.Top = 570
                Nagarelbl.Text = "↑クリックして画像表示可。"
                Nagarelbl.Visible = True
                ListBox3.Visible = True
                Label1.Visible = True
                ListBox2.Visible = True
                Htgokei.Visible = True
                Prnbtn.Visible = True
            End If

        End If

    End Sub

    Private Sub Filemenu_Click(sender As Object, e As EventArgs) Handles Filemenu.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Zooms in by 5 pixels of width and recomputes the height as width * 141 \ 100; e.g. 680
    ''' becomes 685 wide and 965 high.
    ''' </summary>
    Private Sub Kdbtn_Click(sender As Object, e As EventArgs) Handles Kdbtn.Click
        Skgazo.Width += 5
        Skgazo.Height = Skgazo.Width * 141 \ 100
    End Sub

    ''' <summary>
    ''' Same zoom step in the other direction, keeping the same height rule.
    ''' </summary>
    Private Sub Ssbtn_Click(sender As Object, e As EventArgs) Handles Ssbtn.Click
        Skgazo.Width -= 5
        Skgazo.Height = Skgazo.Width * 141 \ 100
    End Sub

    ''ペイントに送る
    Private Sub Paintpic_Click(sender As Object, e As EventArgs) Handles Paintpic.Click
        ' The path is quoted so that spaces in it survive. Because sheets are loaded from memory
        ' copies, Paint can save over the file while it is still shown.
        System.Diagnostics.Process.Start("mspaint.exe", """" & sspic & """")
    End Sub
End Class
