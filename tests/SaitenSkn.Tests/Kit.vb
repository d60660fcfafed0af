<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Helpers shared by the tests: the program's folder, Form1 shown as the program shows it, clicks
''' raised on controls, answers typed into Mono's dialogs, and mark sheets drawn as PNG files.
''' </summary>
Module Kit

    Public ReadOnly Bin As String = AppDomain.CurrentDomain.BaseDirectory
    Public Const Key As String = "123456789012345678901234567890"

    ''' <summary>
    ''' Form1 shown with the program's folder as the current folder, as the start runs it. Each
    ''' window is put at the screen's top left corner, since Mono places every
    ''' further window lower and the screen capture needs the whole window on screen.
    ''' </summary>
    Function Hiraku() As Form1
        Environment.CurrentDirectory = Bin
        Dim f As New Form1 With {.StartPosition = FormStartPosition.Manual, .Location = Point.Empty}
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Raises a control's Click, MouseDown, MouseMove, MouseUp or MouseClick as the user would.</summary>
    Sub Osu(c As Control, Optional kind As String = "Click", Optional x As Integer = 0, Optional y As Integer = 0)
        Dim a As EventArgs = EventArgs.Empty
        If kind <> "Click" Then
            a = New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)
        End If
        GetType(Control).GetMethod("On" & kind, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {a})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Answers the next dialog the way a user does: types the path into its file name box (the
    ''' editable one, when it has one) and presses Enter, or presses Cancel when path is Nothing.
    ''' </summary>
    Sub Kotaeru(path As String)
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick,
            Sub()
                Dim d As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "DialogForm")
                If d Is Nothing Then
                    Exit Sub
                End If
                t.Stop()
                If path Is Nothing Then
                    d.CancelButton.PerformClick()
                    Exit Sub
                End If
                Dim box As ComboBox = d.Controls.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                If box IsNot Nothing Then
                    box.Text = path
                End If
                d.AcceptButton.PerformClick()
            End Sub
        t.Start()
    End Sub

    ''' <summary>A fresh, empty class folder under the program's 解答 folder.</summary>
    Function Kurasu(name As String) As String
        Dim d As String = Path.Combine(Bin, "解答", name)
        If Directory.Exists(d) Then
            Directory.Delete(d, True)
        End If
        Directory.CreateDirectory(d)
        Return d
    End Function

    ''' <summary>
    ''' Draws a mark sheet, 680 x 959 like Skgazo, and saves it as PNG. retsu(j) lists the digits
    ''' marked in column j + 1, one entry per column: the two student-number columns first, then
    ''' one per question. A top row of solid timing marks stands over every column and a left
    ''' column of ten marks beside the digit rows; every other bubble is an empty outline.
    ''' </summary>
    Function Yoshi(file As String, retsu() As String) As String
        Dim sp As Integer = 560 \ (retsu.Length - 1)
        Using bmp As New Bitmap(680, 959), g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            For k As Integer = 0 To 9
                g.FillRectangle(Brushes.Black, 45, 215 + 24 * k, 10, 10)
            Next
            For j As Integer = 0 To retsu.Length - 1
                Dim x As Integer = 75 + sp * j
                g.FillRectangle(Brushes.Black, x, 185, 10, 8)
                For k As Integer = 0 To 9
                    If retsu(j).Contains(k.ToString) Then
                        g.FillEllipse(Brushes.Black, x, 215 + 24 * k, 10, 10)
                    Else
                        g.DrawEllipse(Pens.Black, x, 215 + 24 * k, 10, 10)
                    End If
                Next
            Next
            bmp.Save(file, Imaging.ImageFormat.Png)
        End Using
        Return file
    End Function

    ''' <summary>Columns for a 32-column sheet: number nn (a space for no mark), then answers 1 to 30.</summary>
    Function Kotae(bango As String, answers As String) As String()
        Dim r As New List(Of String) From {bango.Substring(0, 1).Trim(), bango.Substring(1).Trim()}
        For Each c As Char In answers.PadRight(30)
            r.Add(c.ToString.Trim())
        Next
        Return r.ToArray()
    End Function

    ''' <summary>A class folder holding one sheet per entry, named s1.png, s2.png and so on.</summary>
    Function Kumi(name As String, ParamArray sheets()() As String) As String
        Dim d As String = Kurasu(name)
        For i As Integer = 0 To sheets.Length - 1
            Yoshi(Path.Combine(d, "s" & (i + 1).ToString & ".png"), sheets(i))
        Next
        Return d
    End Function

    ''' <summary>Opens a key through 正解読込's dialog and reads it with 読取.</summary>
    Function Seikai(retsu() As String) As Form1
        Dim f As Form1 = Hiraku()
        Directory.CreateDirectory(Path.Combine(Bin, "正解"))
        Dim file As String = Yoshi(Path.Combine(Bin, "正解", "key.png"), retsu)
        Osu(f.Maingazo)
        Kotaeru(file)
        Osu(f.Sagyo1btn)
        Osu(f.Ymbtn)
        Return f
    End Function

    ''' <summary>Picks a class folder in ListBox1 and scores it with 採点.</summary>
    Sub Saiten(f As Form1, name As String)
        f.ListBox1.SelectedIndex = f.ListBox1.Items.IndexOf(name)
        Osu(f.ListBox1, "MouseClick")
        Osu(f.SaitenBtn)
    End Sub

    ''' <summary>Calls one of Form1's private methods.</summary>
    Function Yobu(f As Form1, name As String, ParamArray args() As Object) As Object
        Return GetType(Form1).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, args)
    End Function
End Module
