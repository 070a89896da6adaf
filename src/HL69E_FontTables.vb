Partial Module HL69E_Font
    ''' <summary>
    ''' Fills the eight built-in tables when the module is first used, by drawing each glyph of the
    ''' font a table is named after. Where that font is not installed, System.Drawing's substitute
    ''' stands in.
    ''' </summary>
    Sub New()
        LetterGothis_1608 = DrawFontTable("Letter Gothic", 8, 16)
        Terminal_1608 = DrawFontTable("Terminal", 8, 16)
        LucidaConsole_1608 = DrawFontTable("Lucida Console", 8, 16)
        System_1608 = DrawFontTable("System", 8, 16)
        LetterGothis_2412 = DrawFontTable("Letter Gothic", 12, 24)
        Consolas_2412 = DrawFontTable("Consolas", 12, 24)
        LucidaConsole_2412 = DrawFontTable("Lucida Console", 12, 24)
        CPMONOV07P_2412 = DrawFontTable("CPMono_v07 Plain", 12, 24)
    End Sub

    ''' <summary>
    ''' One glyph per code from &amp;H1B to &amp;H7F, index = code - &amp;H1B, each w * h \ 8 values packed
    ''' as ShowChar_1608 and ShowChar_2412 read them: value k holds column k Mod w of band k \ w, and
    ''' its bit 2^b is row (k \ w) * 8 + b. Dark pixels, by the luminance rule used for files, are set.
    ''' </summary>
    Private Function DrawFontTable(ByVal name As String, ByVal w As Integer, ByVal h As Integer) As UShort()()
        Dim table(&H7F - &H1B)() As UShort
        Dim code As Integer
        Dim k As Integer
        Dim b As Integer
        Dim widest As Single = 0
        Dim size As Single
        Dim orgColor As Color
        Using bmp As New Bitmap(w, h), g As Graphics = Graphics.FromImage(bmp)
            g.TextRenderingHint = Drawing.Text.TextRenderingHint.SingleBitPerPixelGridFit
            ' The em size is chosen so that the line height fits h and the widest printable glyph
            ' fits w.
            Using probe As New Font(name, h, GraphicsUnit.Pixel)
                For code = &H20 To &H7E
                    widest = Math.Max(widest, g.MeasureString(Chr(code), probe, 0, StringFormat.GenericTypographic).Width)
                Next
                size = h * Math.Min(h / probe.GetHeight(g), w / widest)
            End Using
            Using f As New Font(name, size, GraphicsUnit.Pixel)
                For code = &H1B To &H7F
                    g.Clear(Color.White)
                    Dim x As Single = (w - g.MeasureString(Chr(code), f, 0, StringFormat.GenericTypographic).Width) / 2
                    g.DrawString(Chr(code), f, Brushes.Black, x, 0, StringFormat.GenericTypographic)
                    Dim glyph(w * h \ 8 - 1) As UShort
                    For k = 0 To glyph.Length - 1
                        For b = 0 To 7
                            orgColor = bmp.GetPixel(k Mod w, (k \ w) * 8 + b)
                            If CInt(orgColor.R * 0.3 + orgColor.G * 0.59 + orgColor.B * 0.11) <= 128 Then
                                glyph(k) = glyph(k) Or CUShort(1 << b)
                            End If
                        Next
                    Next
                    table(code - &H1B) = glyph
                Next
            End Using
        End Using
        Return table
    End Function
End Module
