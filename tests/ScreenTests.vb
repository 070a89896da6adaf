''' <summary>
''' Captures TextBox2's text from the screen with Button4 and checks the array size after it is
''' trimmed to the ink, how the UD, LR, Width and High spinners change that capture, and how capture
''' past the screen edges behaves. It also checks the zoomed preview, the font dialog, and that a
''' saved picture reopens to the same array.
''' </summary>
Public Class ScreenTests
    ''' <summary>The form with "Ab" in TextBox2, lined up for a capture without a title bar.</summary>
    Private Shared Function ShowText() As WelneBex.MainForm
        Dim f = ShowMainForm()
        f.TextBox2.Text = "Ab"
        f.NumericUpDownUD.Value = -27
        Application.DoEvents()
        Return f
    End Function

    Private Shared Function ArraySize(ByVal f As WelneBex.MainForm) As Size
        Dim v = Values(f)
        Return New Size(v(1), v(0))
    End Function

    <Fact>
    Public Sub ScreenTextGivesTheSizeOfItsInk()
        Using f = ShowText()
            f.Button4.PerformClick()
            Dim s = ArraySize(f)
            ' Both bounds stay below 320 × 240, so the capture is trimmed to the text's ink rather
            ' than kept whole.
            Assert.InRange(s.Width, 10, 319)
            Assert.InRange(s.Height, 10, 239)
            Assert.Equal(s.Width & "X" & s.Height, f.LabelMsg.Text)
            Assert.Equal("Ab", f.LabFileName.Text)
        End Using
    End Sub

    <Fact>
    Public Sub NudgeCapturesAgainOnlyOnceLoadHasRun()
        Using f = ShowText()
            f.Button4.PerformClick()
            Dim s = ArraySize(f)
            ' Lowering UD by 5 adds exactly 5 rows, and setting LR to -5 adds 5 columns; each
            ' click captures again.
            f.NumericUpDownUD.Value = -32
            RaiseClick(f.NumericUpDownUD)
            Assert.Equal(New Size(s.Width, s.Height + 5), ArraySize(f))
            f.NumericUpDownLR.Value = -5
            RaiseClick(f.NumericUpDownLR)
            Assert.Equal(New Size(s.Width + 5, s.Height + 5), ArraySize(f))
        End Using
        ' This form was never shown, so its Load has not run, and the clicks must produce no
        ' array.
        Using unloaded As New WelneBex.MainForm()
            RaiseClick(unloaded.NumericUpDownUD)
            RaiseClick(unloaded.NumericUpDownLR)
            Assert.Equal("", unloaded.TextBox1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub WidthAndHighAddToTheTrimmedSizeOnce()
        Using f = ShowText()
            f.Button4.PerformClick()
            Dim s = ArraySize(f)
            f.NumericUpDownWidth.Value = 3
            RaiseClick(f.NumericUpDownWidth)
            ' The second click must not add the 3 columns again, because Width is added to the
            ' trimmed size and not to the last result.
            RaiseClick(f.NumericUpDownWidth)
            Assert.Equal(New Size(s.Width + 3, s.Height), ArraySize(f))
            f.NumericUpDownHigh.Value = -2
            RaiseClick(f.NumericUpDownHigh)
            Assert.Equal(New Size(s.Width + 3, s.Height - 2), ArraySize(f))
        End Using
    End Sub

    <Fact>
    Public Sub WidthAndHighStayWithinNothingAndTheWholeArray()
        Using f = ShowMainForm()
            f.TextBox2.Text = vbTab
            f.Button1.PerformClick()
            ' With no text to draw, widening still gives no array.
            f.NumericUpDownWidth.Value = -3
            RaiseClick(f.NumericUpDownWidth)
            Assert.Equal("", f.TextBox1.Text)
            OpenBmp(f, WriteBmp("corner.bmp", 320, 240, {New Point(319, 239)}))
            ' A Width and High of 8 would go past 320 × 240, so the size stays at the whole array.
            f.NumericUpDownWidth.Value = 8
            f.NumericUpDownHigh.Value = 8
            RaiseClick(f.NumericUpDownHigh)
            Assert.Equal("320X240", f.LabelMsg.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CaptureOffTheScreenEdgesCountsAsClear()
        Dim bounds = Screen.PrimaryScreen.Bounds
        Using f = ShowText()
            ' Offset from the form's corner to TextBox2's text, so that the form positions below
            ' place that text on the screen.
            Dim window = New Size(f.GroupBox2.Left + f.TextBox2.Left + 4, f.GroupBox2.Top + f.TextBox2.Top)
            ' The text now starts 38 pixels left of the right edge and 100 above the bottom, so
            ' the bounds below show that pixels past the edges add no columns or rows.
            f.Location = New Point(bounds.Right - 38, bounds.Bottom - 100) - window
            Application.DoEvents()
            f.Button4.PerformClick()
            Dim s = ArraySize(f)
            Assert.InRange(s.Width, 10, 38)
            Assert.InRange(s.Height, 10, 100)
            f.NumericUpDownLR.Value = -50
            f.NumericUpDownUD.Value = -50
            ' The text now sits near the top-left corner with LR and UD at -50, and the width must
            ' still reach at least 60.
            f.Location = New Point(22, 10) - window
            Application.DoEvents()
            RaiseClick(f.NumericUpDownUD)
            s = ArraySize(f)
            Assert.InRange(s.Width, 60, 319)
            Assert.Equal(s.Width & "X" & s.Height, f.LabelMsg.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ZoomDrawsThePreviewAgainAtTheNewPitch()
        Using f = ShowMainForm()
            OpenBmp(f, WriteBmp("zoom.bmp", 6, 4, {New Point(2, 1), New Point(5, 3)}))
            Assert.True(Lit(Preview(f), 2, 1))
            f.NumericUpDown1.Value = 3
            RaiseClick(f.NumericUpDown1)
            Dim shown = Preview(f)
            ' At pitch 3 the dot at (2,1) lights (6,3) and (7,4), yet (8,3) is not lit, and the
            ' pitch-1 spot (2,1) is no longer lit.
            Assert.True(Lit(shown, 6, 3) And Lit(shown, 7, 4))
            Assert.False(Lit(shown, 8, 3) Or Lit(shown, 9, 3) Or Lit(shown, 2, 1))
            ' Column 18 is the first past the six cells of 3 pixels, and there the preview is red.
            Assert.Equal(Color.Red.ToArgb(), shown.GetPixel(18, 5).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub FontDialogSetsTheScreenFontAndCancelKeepsIt()
        Using f = ShowMainForm()
            Answer(AddressOf f.Button3.PerformClick,
                   Sub(d)
                       Dim sizes = d.Controls.OfType(Of ListBox)().First(Function(l) l.FindStringExact("28") >= 0)
                       sizes.SelectedIndex = sizes.FindStringExact("28")
                       PressOK(d)
                   End Sub)
            Assert.Equal(28, f.TextBox2.Font.Size)
            Assert.Equal(f.TextBox2.Font.ToString(), f.LabHzkName.Text)
            Dim chosen = f.TextBox2.Font
            Answer(AddressOf f.Button3.PerformClick,
                   Sub(d)
                       Dim sizes = d.Controls.OfType(Of ListBox)().First(Function(l) l.FindStringExact("12") >= 0)
                       sizes.SelectedIndex = sizes.FindStringExact("12")
                       PressCancel(d)
                   End Sub)
            ' Cancel keeps the very same Font object, not just an equal one.
            Assert.Same(chosen, f.TextBox2.Font)
            Assert.Equal(chosen.ToString(), f.LabHzkName.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SaveWritesThePictureBlackOnWhiteAndItOpensToTheSameArray()
        Dim saved = IO.Path.Combine(IO.Path.GetTempPath(), "welnebex-tests", Guid.NewGuid().ToString("N") & ".bmp")
        Using f = ShowMainForm()
            OpenBmp(f, WriteBmp("save.bmp", 7, 9, {New Point(1, 2), New Point(6, 8)}))
            Dim before = Values(f)
            Answer(AddressOf f.Button2.PerformClick, ChooseFile(saved))
            Using b As New Bitmap(saved)
                Assert.Equal(New Size(7, 9), b.Size)
                For y = 0 To 8
                    For x = 0 To 6
                        ' Only the two dots are black, and every other pixel is pure white.
                        Dim dot = (x = 1 And y = 2) Or (x = 6 And y = 8)
                        Assert.Equal(If(dot, Color.Black, Color.White).ToArgb(), b.GetPixel(x, y).ToArgb())
                    Next
                Next
            End Using
            OpenBmp(f, saved)
            Assert.Equal(before, Values(f))
            f.TextBox2.Text = vbTab
            f.Button1.PerformClick()
            ' With nothing drawn, Save must open no dialog.
            Answer(AddressOf f.Button2.PerformClick)
        End Using
    End Sub
End Class
