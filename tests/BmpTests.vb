''' <summary>
''' Opens test bitmaps through CmdOpenFile, with its file dialog answered by Ui, and reads back the
''' array text, the clipboard, the preview and the size label; oversized pictures and a cancelled
''' open must leave TextBox1 as it was.
''' </summary>
Public Class BmpTests
    <Fact>
    Public Sub OpenBmpGivesThePreviewAndTheArrayNamedAfterTheFile()
        ' Grey 128 counts as dark and 129 as light, so (5,9) sets bit 1 of value 20 + 5 = 25,
        ' (6,9) sets nothing, and (19,11) gives 8 at 20 + 19 = 39.
        Dim path = WriteBmp("logo.bmp", 20, 12, {New Point(0, 0), New Point(19, 11), New Point(5, 9), New Point(6, 9)}, {0, 0, 128, 129})
        Using f = ShowMainForm()
            OpenBmp(f, path)
            Dim row = vbCrLf & vbTab
            Assert.Contains("// 高X宽(点)  = 12X20" & vbCrLf, f.TextBox1.Text)
            Assert.EndsWith("unsigned char const logo[] = { " & row & " 12, 20," & row &
                            "  1" & String.Concat(Enumerable.Repeat(",  0", 24)) & ",  2" & String.Concat(Enumerable.Repeat(",  0", 6)) & "," & row &
                            String.Concat(Enumerable.Repeat("  0,", 7)) & "  8" & vbCrLf & "};", f.TextBox1.Text)
            Assert.EndsWith(Clipboard.GetText(), f.TextBox1.Text)
            Dim shown = Preview(f)
            Assert.True(Lit(shown, 19, 11))
            Assert.True(Lit(shown, 5, 9))
            Assert.False(Lit(shown, 6, 9))
            Assert.Equal("20X12", f.LabelMsg.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TooLargeBmpIsRefusedAndCancelDoesNothing()
        Using f = ShowMainForm()
            f.TextBox1.Text = "before"
            ' Each picture is one pixel past 320 wide or 240 tall, and the form that gets answered
            ' is a message box, not MainForm.
            For Each path In {WriteBmp("wide.bmp", 321, 10, {}), WriteBmp("tall.bmp", 10, 241, {})}
                Dim message As Form = Nothing
                Answer(AddressOf f.CmdOpenFile.PerformClick, ChooseFile(path),
                       Sub(m)
                           message = m
                           PressOK(m)
                       End Sub)
                Assert.IsNotType(Of WelneBex.MainForm)(message)
                Assert.Equal("before", f.TextBox1.Text)
            Next
            RaiseClick(f.NumericUpDown1)
            Assert.Equal("0X0", f.LabelMsg.Text)
            ' With nothing loaded, Save must open no dialog, since Answer without replies fails on
            ' any dialog it sees.
            Answer(AddressOf f.Button2.PerformClick)
            Answer(AddressOf f.CmdOpenFile.PerformClick, AddressOf PressCancel)
            Assert.Equal("before", f.TextBox1.Text)
        End Using
    End Sub
End Class
