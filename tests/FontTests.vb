''' <summary>
''' Draws TextBox2 in a built-in font with Button1 and compares the array and the on-screen preview,
''' pixel by pixel, with the glyph tables; it also checks band stacking, clipping at 320 columns and
''' empty text.
''' </summary>
Public Class FontTests
    ''' <summary>Whether a glyph of the table has the pixel at column x, row y, as ShowChar reads it.</summary>
    Private Shared Function GlyphDot(ByVal table As UShort()(), ByVal ch As Char, ByVal w As Integer, ByVal x As Integer, ByVal y As Integer) As Boolean
        ' For an 8-wide table, row 10 of column 3 is bit 2 of value (10 \ 8) * 8 + 3 = 11.
        Return (table(AscW(ch) - &H1B)((y \ 8) * w + x) >> (y Mod 8) And 1) = 1
    End Function

    <Theory>
    <InlineData(0, 8, 16)>
    <InlineData(5, 12, 24)>
    Public Sub BuiltInFontDrawsTheTextAndGivesItsArray(ByVal font As Integer, ByVal w As Integer, ByVal h As Integer)
        Dim table = {WelneBex.HL69E_Font.LetterGothis_1608, WelneBex.HL69E_Font.Consolas_2412}(font \ 5)
        Using f = ShowMainForm()
            f.TextBox2.Text = "AB"
            f.ComboBoxFont.SelectedIndex = font
            f.Button1.PerformClick()
            ' Str gives positive numbers a leading space, so for two 8-wide glyphs the header
            ' reads "= 16X16".
            Assert.Contains("// 高X宽(点)  =" & Str(h) & "X" & 2 * w & vbCrLf, f.TextBox1.Text)
            Dim shown = Preview(f)
            Dim bytes = Values(f)
            Assert.Equal({h, 2 * w}, bytes.Take(2))
            Dim inked = 0
            For y = 1 To h - 1
                For x = 1 To 2 * w - 1
                    Dim dot = GlyphDot(table, "AB"(x \ w), w, x Mod w, y)
                    Assert.Equal(dot, Lit(shown, x, y))
                    ' Bands span the whole text, with the glyphs side by side: for w = 8, the
                    ' pixel at y = 10, x = 11 is bit 2 of value 2 + 16 + 11 = 29.
                    Assert.Equal(dot, (bytes(2 + (y \ 8) * 2 * w + x) >> (y Mod 8) And 1) = 1)
                    If dot Then inked += 1
                Next
            Next
            Assert.True(inked > 10)
        End Using
    End Sub

    <Fact>
    Public Sub GlyphBandsStackSoABarRunsUnbrokenAcrossRow8()
        Using f = ShowMainForm()
            f.TextBox2.Text = "|"
            f.Button1.PerformClick()
            Dim bytes = Values(f).Skip(2).ToArray()
            ' Single requires exactly one column that is lit at both row 7 (bit 7 of the first
            ' band) and row 8 (bit 0 of the second).
            Dim column = Enumerable.Range(0, 8).Single(Function(x) (bytes(x) And &H80) <> 0 AndAlso (bytes(8 + x) And 1) <> 0)
            Dim rows = Enumerable.Range(0, 16).Where(Function(y) (bytes((y \ 8) * 8 + column) >> (y Mod 8) And 1) = 1).ToArray()
            Assert.Equal(rows.Length, rows.Last() - rows.First() + 1)
            Assert.True(rows.Length > 4)
        End Using
    End Sub

    <Theory>
    <InlineData(0, 41, 320)>
    <InlineData(5, 27, 312)>
    Public Sub TextPastTheArrayWidthKeepsTheGlyphsThatFit(ByVal font As Integer, ByVal length As Integer, ByVal width As Integer)
        Using f = ShowMainForm()
            ' 41 glyphs of 8 need 328 columns and 27 glyphs of 12 need 324, so 40 × 8 = 320 and 26
            ' × 12 = 312 remain.
            f.TextBox2.Text = New String("A"c, length)
            f.ComboBoxFont.SelectedIndex = font
            f.Button1.PerformClick()
            Assert.Equal(width & "X" & {16, 24}(font \ 5), f.LabelMsg.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TextWithNothingToDrawGivesNothing()
        Using f = ShowMainForm()
            f.TextBox2.Text = vbTab & vbCrLf
            f.Button1.PerformClick()
            Assert.Equal("", f.TextBox1.Text)
            Assert.Equal("320X240", f.LabelMsg.Text)
        End Using
    End Sub
End Class
