''' <summary>
''' Stand-in for read.exe, the separate mark reader that SaitenSkn starts with Shell; the real
''' program is not in this repository. Written from its callers in Form1.vb (Ymbtn_Click,
''' SaitenBtn_Click, Mcread).
''' The request is the number on the clipboard: "0" reads mdata/cdata.png into mdata/rdata.csv,
''' N reads mdata/cdata1.png … cdataN.png into mdata/rdata1.csv … rdataN.csv. Each answer file
''' holds "count,width,height,0" and then one "x,y,width,height" line per mark, at most 1000.
''' When all are written it puts "dan" on the clipboard, and keeps handling window messages
''' (on X11 the clipboard text lives only while its owner does) until the clipboard holds
''' something else or 20 seconds have passed.
''' A mark is a solid dark blot, found as an 8-connected set of dark pixels:
''' - dark: red, green and blue all below 128 (pure red guide lines are not dark);
''' - at least 4 pixels wide and 4 high (drops dots and thin lines);
''' - at most an eighth of the picture's shorter side wide and high (drops large shapes);
''' - at least 60% of its bounding box filled (drops empty bubble outlines and most text).
''' </summary>
Module Yomitori

    Const Kurai As Integer = 128
    Const Saisho As Integer = 4
    Const Mitsudo As Double = 0.6
    Const Saidai As Integer = 1000

    <STAThread()>
    Sub Main()
        Dim n As Integer
        If Not Integer.TryParse(Clipboard.GetText().Trim(), n) Then
            Exit Sub
        End If
        If n = 0 Then
            Kakidasi(Path.Combine("mdata", "cdata.png"), Path.Combine("mdata", "rdata.csv"))
        Else
            For i As Integer = 1 To n
                Kakidasi(Path.Combine("mdata", "cdata" & i.ToString & ".png"), Path.Combine("mdata", "rdata" & i.ToString & ".csv"))
            Next
        End If
        Clipboard.SetText("dan")
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Do While sw.ElapsedMilliseconds < 20000
            Application.DoEvents()
            Threading.Thread.Sleep(50)
            If Clipboard.GetText() <> "dan" Then
                Exit Do
            End If
        Loop
    End Sub

    ''' <summary>Writes the marks of one picture as the answer file Mcread reads.</summary>
    Sub Kakidasi(gazo As String, csv As String)
        Dim marks As List(Of Rectangle)
        Dim w As Integer, h As Integer
        Using bmp As New Bitmap(gazo)
            w = bmp.Width
            h = bmp.Height
            marks = Sagasu(bmp)
        End Using
        Using sw As New StreamWriter(csv, False)
            sw.WriteLine(marks.Count.ToString & "," & w.ToString & "," & h.ToString & ",0")
            For Each r As Rectangle In marks
                sw.WriteLine(r.X.ToString & "," & r.Y.ToString & "," & r.Width.ToString & "," & r.Height.ToString)
            Next
        End Using
    End Sub

    ''' <summary>Finds the bounding boxes of the solid dark blots, top to bottom.</summary>
    Function Sagasu(bmp As Bitmap) As List(Of Rectangle)
        Dim w As Integer = bmp.Width
        Dim h As Integer = bmp.Height
        Dim px(w * h - 1) As Integer
        Dim bd As Imaging.BitmapData = bmp.LockBits(New Rectangle(0, 0, w, h), Imaging.ImageLockMode.ReadOnly, Imaging.PixelFormat.Format32bppArgb)
        For y As Integer = 0 To h - 1
            Runtime.InteropServices.Marshal.Copy(bd.Scan0 + y * bd.Stride, px, y * w, w)
        Next
        bmp.UnlockBits(bd)

        Dim dark(w * h - 1) As Boolean
        For i As Integer = 0 To w * h - 1
            Dim c As Integer = px(i)
            dark(i) = ((c >> 16) And 255) < Kurai AndAlso ((c >> 8) And 255) < Kurai AndAlso (c And 255) < Kurai
        Next

        Dim cap As Integer = Math.Min(w, h) \ 8
        Dim marks As New List(Of Rectangle)
        Dim stack As New Stack(Of Integer)
        For start As Integer = 0 To w * h - 1
            If Not dark(start) Then
                Continue For
            End If
            dark(start) = False
            stack.Push(start)
            Dim x0 As Integer = w, y0 As Integer = h, x1 As Integer = -1, y1 As Integer = -1
            Dim count As Integer = 0
            Do While stack.Count > 0
                Dim p As Integer = stack.Pop()
                Dim x As Integer = p Mod w
                Dim y As Integer = p \ w
                count += 1
                x0 = Math.Min(x0, x) : x1 = Math.Max(x1, x)
                y0 = Math.Min(y0, y) : y1 = Math.Max(y1, y)
                For dy As Integer = -1 To 1
                    For dx As Integer = -1 To 1
                        Dim nx As Integer = x + dx
                        Dim ny As Integer = y + dy
                        If nx >= 0 AndAlso nx < w AndAlso ny >= 0 AndAlso ny < h AndAlso dark(ny * w + nx) Then
                            dark(ny * w + nx) = False
                            stack.Push(ny * w + nx)
                        End If
                    Next
                Next
            Loop
            Dim bw As Integer = x1 - x0 + 1
            Dim bh As Integer = y1 - y0 + 1
            If bw >= Saisho AndAlso bh >= Saisho AndAlso bw <= cap AndAlso bh <= cap _
                AndAlso count >= Mitsudo * bw * bh AndAlso marks.Count < Saidai Then
                marks.Add(New Rectangle(x0, y0, bw, bh))
            End If
        Next
        Return marks
    End Function
End Module
