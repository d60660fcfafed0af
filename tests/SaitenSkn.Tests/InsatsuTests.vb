Imports System.Drawing.Printing

''' <summary>印刷: Pd_PrintPage's paging.</summary>
Public Class InsatsuTests

    <Fact>
    Sub ALongTextGoesOnToTheNextPageAndEndsBackAtTheTop()
        Dim f As New Form1()
        Dim t As FieldInfo = GetType(Form1).GetField("printingText", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim pos As FieldInfo = GetType(Form1).GetField("printingPosition", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' Forty lines joined with CRLF, so every line break ends in ChrW(10); a page that stops
        ' cleanly must leave printingPosition just past one of those characters.
        t.SetValue(f, String.Join(vbCrLf, Enumerable.Range(1, 40).Select(Function(i) "line" & i.ToString)))
        Using bmp As New Bitmap(400, 400), g As Graphics = Graphics.FromImage(bmp)
            Dim page As New Rectangle(0, 0, 400, 400)
            Dim e As New PrintPageEventArgs(g, New Rectangle(10, 10, 380, 300), page, New PageSettings())
            ' Pd_PrintPage is private, so it is called through Yobu with the form itself as
            ' sender.
            Yobu(f, "Pd_PrintPage", f, e)
            Assert.True(e.HasMorePages)
            Dim first As Integer = CInt(pos.GetValue(f))
            Assert.Equal(ChrW(10), CStr(t.GetValue(f))(first - 1))

            ' Each page gets new event args, as the print loop supplies them, with the same
            ' 300-high margins, which still cannot hold the rest.
            e = New PrintPageEventArgs(g, New Rectangle(10, 10, 380, 300), page, New PageSettings())
            Yobu(f, "Pd_PrintPage", f, e)
            Assert.True(e.HasMorePages)
            Assert.True(CInt(pos.GetValue(f)) > first)

            ' A 1000-high margin holds what is left, so this is the last page and printingPosition
            ' must return to 0, letting the next print start at the top.
            e = New PrintPageEventArgs(g, New Rectangle(10, 10, 380, 1000), page, New PageSettings())
            Yobu(f, "Pd_PrintPage", f, e)
            Assert.False(e.HasMorePages)
            Assert.Equal(0, CInt(pos.GetValue(f)))
        End Using
        f.Dispose()
    End Sub
End Class
