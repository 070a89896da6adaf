' Turns a picture into a one-bit pixel grid and writes it out as an array literal for C or VB
' source. Each source fills arry, sets BMPwidth and BMPheight, then calls display for a scaled
' preview and G_TXT for the text. The sources are a BMP file, text drawn from glyph tables or font
' files, and text captured from the screen. G_TXT packs arry into arryByte with BitArryToByteArry,
' flattens that into mem with ByteArryToTxtArry, and copies the result to the clipboard and
' TextBox1. MainForm_Load has to run first, since it creates the Graphics g that every preview
' draws on.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO.FileStream
Imports System.IO.SeekOrigin
Imports System.IO.IOException
Imports System.IO.File
Imports System.IO
Imports System
Imports System.IO.Ports

Partial Class MainForm

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' HH and WW fix the size of arry at 240 rows by 320 columns, and every source must keep its
    ''' image inside that. Both are multiples of 8, so rounding a dimension up to whole bytes never
    ''' reads past the array.
    ''' </summary>
    Private Const HH As Long = 240
    Private Const WW As Long = 320
    ''' <summary>
    ''' FontSize_Max sizes every glyph scratch grid to 49 by 49 cells (indices 0 to 48). It is also
    ''' passed as the 48-pixel size for the largest font files.
    ''' </summary>
    Private Const FontSize_Max As Integer = 48
    ''' <summary>
    ''' img only lives while a BMP file is being read, and CmdOpenFile_Click disposes it on each of
    ''' its exits. g is created once in MainForm_Load from PictureBox1, and all previews draw
    ''' through it.
    ''' </summary>
    Private img As System.Drawing.Image
    Private g As System.Drawing.Graphics

    ''' <summary>
    ''' arry is the working pixel grid, indexed (row, column): 1 marks a dark pixel and 0 a clear
    ''' one. Packing and saving test for exactly 1, so any other value counts as clear.
    ''' </summary>
    Private arry(HH - 1, WW - 1) As Short
    ''' <summary>
    ''' arryByte holds the packed bytes as (byte row, byte column). It has the full grid's size
    ''' because packing only ever shrinks one of the two dimensions by a factor of 8.
    ''' </summary>
    Private arryByte(HH - 1, WW - 1) As Short
    ''' <summary>
    ''' mem is the flat byte sequence that G_TXT prints, and memLength is the number of its entries
    ''' that are valid. Both are rewritten by whichever routine packs last.
    ''' </summary>
    Private mem(WW * HH - 1) As Short
    Private memLength As Short
    ''' <summary>
    ''' bitmap is an identity table, bitmap(k) = k, filled in MainForm_Load. The arrytomem routines
    ''' pass each bit position through it before choosing the mask.
    ''' </summary>
    Private bitmap(7) As Short
    ''' <summary>
    ''' BMPwidth and BMPheight give the part of arry that is previewed, exported and saved, always
    ''' measured from the top-left cell. A value of 0 means there is nothing to output.
    ''' </summary>
    Private BMPwidth As Integer = WW
    Private BMPheight As Integer = HH
    ''' <summary>
    ''' ByteArryCols and ByteArryRows are the packed grid's size. BitArryToByteArry sets them and
    ''' ByteArryToTxtArry reads them, so the two must run in that order.
    ''' </summary>
    Private ByteArryCols As Integer
    Private ByteArryRows As Integer
    ''' <summary>
    ''' DataSource names the kind of source and is printed in the output header.
    ''' </summary>
    Private DataSource As String
    ''' <summary>
    ''' me_load turns true only at the end of MainForm_Load, and the offset handlers do nothing
    ''' before then.
    ''' </summary>
    Private me_load As Boolean = False

    ''' <summary>
    ''' Clearing first matters because a smaller image or zoom would otherwise leave parts of the
    ''' last preview on screen.
    ''' </summary>
    Public Sub LCD_CLEAR()
        g.Clear(Color.Black)
    End Sub

    ''' <summary>
    ''' display draws each cell of the BMPwidth by BMPheight area as a square, yellow for set cells
    ''' and black otherwise. The zoom i from NumericUpDown1 is the step between squares, and BiLi,
    ''' one less than i, is their side, which leaves a one-pixel black gap like a grid. At zoom 4
    ''' the cell at column 2, row 5 is filled at (8, 20) with size 3 by 3. At zoom 1 the side is
    ''' also 1, so the cells touch.
    ''' </summary>
    Public Sub display()
        LCD_CLEAR()

        Dim ForeBrush As Brush = System.Drawing.Brushes.Black  '颜色 前景
        Dim BackBrush As Brush = System.Drawing.Brushes.Yellow '背景
        Dim x As Integer
        Dim y As Integer
        Dim BiLi As UInt16
        Dim i As UInt16
        Dim rect As RectangleF
        i = Convert.ToUInt16(Me.NumericUpDown1.Value)
        If i > 1 Then
            BiLi = i - 1
        Else
            BiLi = 1
        End If

        For x = 0 To BMPwidth - 1
            For y = 0 To BMPheight - 1
                rect.X = x * i
                rect.Y = y * i
                rect.Width = BiLi
                rect.Height = BiLi
                If arry(y, x) <> 0 Then
                    g.FillRectangle(BackBrush, rect)
                Else
                    g.FillRectangle(ForeBrush, rect)
                End If
            Next
        Next

        ' The red frame marks the exported area at the current zoom, e.g. 320 by 64 pixels for an
        ' 80 by 16 image at zoom 4.
        g.DrawRectangle(Pens.Red, New Rectangle(0, 0, BMPwidth * i, BMPheight * i))
        Me.LabelMsg.Text = BMPwidth.ToString & "X" & BMPheight.ToString

    End Sub

    ''' <summary>
    ''' FindXY shrinks BMPwidth and BMPheight to the smallest area, anchored at the top-left cell,
    ''' that holds every set pixel. It first scans columns from the right for the last one with a
    ''' set pixel. Then, within that width, it scans rows from the bottom for the last row with one.
    ''' Blank rows and columns at the top and left are kept. With a single set pixel at row 10,
    ''' column 30 the result is 31 wide and 11 high.
    ''' </summary>
    Private Sub FindXY()
        Dim x As Short
        Dim y As Short
        For x = WW - 1 To 0 Step -1
            For y = 0 To HH - 1
                ' GoTo leaves both loops at once, so x still holds the column found. If no pixel
                ' is set the loops run out with x at -1, giving a width of 0. The height scan then
                ' has no columns to test and ends with y at -1, so the height is 0 too, which the
                ' callers check.
                If arry(y, x) <> 0 Then GoTo Continue1
            Next
        Next
Continue1:
        BMPwidth = x + 1
        For y = HH - 1 To 0 Step -1
            For x = 0 To BMPwidth - 1
                If arry(y, x) <> 0 Then GoTo Continue2
            Next
        Next
Continue2:
        BMPheight = y + 1

    End Sub

    ''' <summary>
    ''' BitArryToByteArry packs the used area of arry into arryByte, eight pixels per byte, with
    ''' mode equal to ComboBox1's index. Modes 0 and 1 stack eight rows of one column into a byte,
    ''' with the top pixel in bit 0 for mode 0 and in bit 7 for mode 1. Modes 2 and 3 pack eight
    ''' columns of one row, with the leftmost pixel in bit 0 for mode 2 and in bit 7 for mode 3.
    ''' </summary>
    Public Sub BitArryToByteArry(ByVal mode As Integer)
        '将arry二值数组转换为byte数组
        If mode = 0 Then  '垂直
            ByteArryCols = BMPwidth
            ByteArryRows = (BMPheight + 7) \ 8
        ElseIf mode = 1 Then
            ByteArryCols = BMPwidth
            ByteArryRows = (BMPheight + 7) \ 8
        ElseIf mode = 2 Then
            ByteArryCols = (BMPwidth + 7) \ 8
            ByteArryRows = BMPheight
        ElseIf mode = 3 Then
            ByteArryCols = (BMPwidth + 7) \ 8
            ByteArryRows = BMPheight
        Else
            ByteArryCols = BMPwidth
            ByteArryRows = BMPheight
        End If

        Dim x As Integer
        Dim y As Integer
        Select Case mode
            ' Example for this mode: a column with rows 0 and 2 set in its first group gives &H1
            ' Or &H4 = 5. Mode 1 gives &H80 Or &H20 = 160 for the same pixels.
            Case 0  '垂直运行模式
                For x = 0 To ByteArryCols - 1
                    For y = 0 To ByteArryRows - 1
                        ' Each byte is zeroed before its bits are ORed in, so nothing from an
                        ' earlier run survives in the packed area.
                        arryByte(y, x) = 0
                        '一个字节，保存到字节的第一行
                        If arry(y * 8 + 0, x) = 1 Then
                            arryByte(y, x) = arryByte(y, x) Or &H1
                        End If
                        '一个字节，保存到字节的第二行
                        If arry(y * 8 + 1, x) = 1 Then
                            arryByte(y, x) = arryByte(y, x) Or &H2
                        End If
                        '一个字节，保存到字节的第三行
                        If arry(y * 8 + 2, x) = 1 Then
                            arryByte(y, x) = arryByte(y, x) Or &H4
                        End If
                        '一个字节，保存到字节的第四行
                        If arry(y * 8 + 3, x) = 1 Then
                            arryByte(y, x) = arryByte(y, x) Or &H8
                        End If
                        '一个字节，保存到字节的第五行
                        If arry(y * 8 + 4, x) = 1 Then
                            arryByte(y, x) = arryByte(y, x) Or &H10
                        End If
                        '一个字节，保存到字节的第六行
                        If arry(y * 8 + 5, x) = 1 Then
                            arryByte(y, x) = arryByte(y, x) Or &H20
                        End If
                        '一个字节，保存到字节的第七行
                        If arry(y * 8 + 6, x) = 1 Then
                            arryByte(y, x) = arryByte(y, x) Or &H40
                        End If
                        '一个字节，保存到字节的第八行
                        If arry(y * 8 + 7, x) = 1 Then
                            arryByte(y, x) = arryByte(y, x) Or &H80
                        End If
                    Next
                Next
            Case 1  '垂直运行模式
                For x = 0 To ByteArryCols - 1
                    For y = 0 To ByteArryRows - 1
                        arryByte(y, x) = 0
                        '一个字节，保存到字节的第一行
                        If arry(y * 8 + 0, x) = 1 Then
                            arryByte(y, x) = arryByte(y, x) Or &H80
                        End If
                        '一个字节，保存到字节的第二行
                        If arry(y * 8 + 1, x) = 1 Then
                            arryByte(y, x) = arryByte(y, x) Or &H40
                        End If
                        '一个字节，保存到字节的第三行
                        If arry(y * 8 + 2, x) = 1 Then
                            arryByte(y, x) = arryByte(y, x) Or &H20
                        End If
                        '一个字节，保存到字节的第四行
                        If arry(y * 8 + 3, x) = 1 Then
                            arryByte(y, x) = arryByte(y, x) Or &H10
                        End If
                        '一个字节，保存到字节的第五行
                        If arry(y * 8 + 4, x) = 1 Then
                            arryByte(y, x) = arryByte(y, x) Or &H8
                        End If
                        '一个字节，保存到字节的第六行
                        If arry(y * 8 + 5, x) = 1 Then
                            arryByte(y, x) = arryByte(y, x) Or &H4
                        End If
                        '一个字节，保存到字节的第七行
                        If arry(y * 8 + 6, x) = 1 Then
                            arryByte(y, x) = arryByte(y, x) Or &H2
                        End If
                        '一个字节，保存到字节的第八行
                        If arry(y * 8 + 7, x) = 1 Then
                            arryByte(y, x) = arryByte(y, x) Or &H1
                        End If
                    Next
                Next
            ' Rows are the outer loop here, but each byte is built on its own, so the loop order
            ' does not change the result. Example: only column 9 set in a row gives byte column 1
            ' with &H2 = 2 in this mode and &H40 = 64 in mode 3.
            Case 2
                For y = 0 To ByteArryRows - 1
                    For x = 0 To ByteArryCols - 1
                        arryByte(y, x) = 0
                        '一个字节，保存到字节的第一行
                        If arry(y, x * 8 + 0) = 1 Then
                            arryByte(y, x) = arryByte(y, x) Or &H1
                        End If
                        '一个字节，保存到字节的第二行
                        If arry(y, x * 8 + 1) = 1 Then
                            arryByte(y, x) = arryByte(y, x) Or &H2
                        End If
                        '一个字节，保存到字节的第三行
                        If arry(y, x * 8 + 2) = 1 Then
                            arryByte(y, x) = arryByte(y, x) Or &H4
                        End If
                        '一个字节，保存到字节的第四行
                        If arry(y, x * 8 + 3) = 1 Then
                            arryByte(y, x) = arryByte(y, x) Or &H8
                        End If
                        '一个字节，保存到字节的第五行
                        If arry(y, x * 8 + 4) = 1 Then
                            arryByte(y, x) = arryByte(y, x) Or &H10
                        End If
                        '一个字节，保存到字节的第六行
                        If arry(y, x * 8 + 5) = 1 Then
                            arryByte(y, x) = arryByte(y, x) Or &H20
                        End If
                        '一个字节，保存到字节的第七行
                        If arry(y, x * 8 + 6) = 1 Then
                            arryByte(y, x) = arryByte(y, x) Or &H40
                        End If
                        '一个字节，保存到字节的第八行
                        If arry(y, x * 8 + 7) = 1 Then
                            arryByte(y, x) = arryByte(y, x) Or &H80
                        End If
                    Next
                Next
            Case 3
                For y = 0 To ByteArryRows - 1
                    For x = 0 To ByteArryCols - 1
                        arryByte(y, x) = 0
                        '一个字节，保存到字节的第一行
                        If arry(y, x * 8 + 0) = 1 Then
                            arryByte(y, x) = arryByte(y, x) Or &H80
                        End If
                        '一个字节，保存到字节的第二行
                        If arry(y, x * 8 + 1) = 1 Then
                            arryByte(y, x) = arryByte(y, x) Or &H40
                        End If
                        '一个字节，保存到字节的第三行
                        If arry(y, x * 8 + 2) = 1 Then
                            arryByte(y, x) = arryByte(y, x) Or &H20
                        End If
                        '一个字节，保存到字节的第四行
                        If arry(y, x * 8 + 3) = 1 Then
                            arryByte(y, x) = arryByte(y, x) Or &H10
                        End If
                        '一个字节，保存到字节的第五行
                        If arry(y, x * 8 + 4) = 1 Then
                            arryByte(y, x) = arryByte(y, x) Or &H8
                        End If
                        '一个字节，保存到字节的第六行
                        If arry(y, x * 8 + 5) = 1 Then
                            arryByte(y, x) = arryByte(y, x) Or &H4
                        End If
                        '一个字节，保存到字节的第七行
                        If arry(y, x * 8 + 6) = 1 Then
                            arryByte(y, x) = arryByte(y, x) Or &H2
                        End If
                        '一个字节，保存到字节的第八行
                        If arry(y, x * 8 + 7) = 1 Then
                            arryByte(y, x) = arryByte(y, x) Or &H1
                        End If
                    Next
                Next
        End Select
    End Sub

    ''' <summary>
    ''' ByteArryToTxtArry flattens arryByte into mem in the order chosen by ComboBox2's index. Mode
    ''' 0 goes row by row from the top, each row left to right. Mode 1 goes column by column from
    ''' the left, each column top to bottom. Mode 2 is like 1 but each column runs bottom to top,
    ''' and mode 3 is like 0 but starts at the bottom row. For a packed grid of 2 rows by 3 columns,
    ''' mode 1 gives (0,0), (1,0), (0,1), (1,1), (0,2), (1,2).
    ''' </summary>
    Public Sub ByteArryToTxtArry(ByVal mode As Integer)
        'byte数组转换到txt数组
        Dim k As Integer
        Dim x As Integer
        Dim y As Integer
        ' memLength is set before the Select, so it always equals rows times columns; 3 by 20
        ' gives 60. For a mode outside 0 to 3, mem is left unchanged while the length still
        ' follows the new grid.
        memLength = ByteArryRows * ByteArryCols
        Select Case mode
            Case 0 '横排上行开始
                k = 0
                For y = 0 To ByteArryRows - 1
                    For x = 0 To ByteArryCols - 1
                        mem(k) = arryByte(y, x)
                        k = k + 1
                    Next
                Next
            Case 1 '竖排，左行开始
                k = 0
                For x = 0 To ByteArryCols - 1
                    For y = 0 To ByteArryRows - 1
                        mem(k) = arryByte(y, x)
                        k = k + 1
                    Next
                Next
            Case 2
                k = 0
                For x = 0 To ByteArryCols - 1
                    For y = ByteArryRows - 1 To 0 Step -1
                        mem(k) = arryByte(y, x)
                        k = k + 1
                    Next
                Next
            Case 3 '横排下行开始
                k = 0
                For y = ByteArryRows - 1 To 0 Step -1
                    For x = 0 To ByteArryCols - 1
                        mem(k) = arryByte(y, x)
                        k = k + 1
                    Next
                Next
        End Select

    End Sub

    ''' <summary>
    ''' arrytomem3 packs arry straight into mem, row after row from the top, with loadDep =
    ''' (BMPwidth + 7) \ 8 bytes per row and the leftmost pixel of each byte in bit 0. For width 20,
    ''' loadDep is 3, so the pixel at row 2, column 9 goes to byte 2 * 3 + 9 \ 8 = 7 with mask
    ''' &amp;H2.
    ''' </summary>
    Public Sub arrytomem3()
        'Hz8s.pas wen_display函数中的顺序
        'VB、C同的顺序，行优先，上到下
        Dim load As Short
        Dim surplus As Short
        Dim deep As Long
        ' All of mem is cleared first because bits are only ever ORed in.
        For deep = 0 To WW * HH - 1
            mem(deep) = 0
        Next deep
        Dim mid As Long
        Dim loadDep As Short
        loadDep = (BMPwidth + 7) \ 8

        For deep = 0 To BMPheight - 1
            For mid = 0 To BMPwidth - 1  '对同一列数组
                surplus = bitmap(mid Mod 8)
                load = deep * loadDep + mid \ 8
                If arry(deep, mid) = 1 Then
                    'Select Case Low bit
                    Select Case surplus
                        Case 0
                            mem(load) = mem(load) Or &H1
                        Case 1
                            mem(load) = mem(load) Or &H2
                        Case 2
                            mem(load) = mem(load) Or &H4
                        Case 3
                            mem(load) = mem(load) Or &H8
                        Case 4
                            mem(load) = mem(load) Or &H10
                        Case 5
                            mem(load) = mem(load) Or &H20
                        Case 6
                            mem(load) = mem(load) Or &H40
                        Case 7
                            mem(load) = mem(load) Or &H80
                    End Select
                End If
            Next
        Next
        ' memLength is one past the index of the last byte visited, which is the last byte of the
        ' bottom row. A 20 by 4 image ends at 3 * 3 + 2 = 11, giving 12.
        memLength = load + 1
    End Sub

    ''' <summary>
    ''' arrytomem4 uses the same byte layout as arrytomem3, but the leftmost pixel of each byte
    ''' lands in bit 7, so the pixel at column 9 gives mask &amp;H40.
    ''' </summary>
    Public Sub arrytomem4()
        'Hz8s.pas wen_display函数中的顺序
        'VB、C同的顺序，行优先，上到下
        Dim load As Short
        Dim surplus As Short
        Dim deep As Long
        For deep = 0 To WW * HH - 1
            mem(deep) = 0
        Next deep
        Dim mid As Long
        Dim loadDep As Short
        loadDep = (BMPwidth + 7) \ 8

        For deep = 0 To BMPheight - 1
            For mid = 0 To BMPwidth - 1  '对同一列数组
                surplus = bitmap(mid Mod 8)
                load = deep * loadDep + mid \ 8
                If arry(deep, mid) = 1 Then
                    'Select Case Low bit
                    Select Case surplus
                        Case 0
                            mem(load) = mem(load) Or &H80
                        Case 1
                            mem(load) = mem(load) Or &H40
                        Case 2
                            mem(load) = mem(load) Or &H20
                        Case 3
                            mem(load) = mem(load) Or &H10
                        Case 4
                            mem(load) = mem(load) Or &H8
                        Case 5
                            mem(load) = mem(load) Or &H4
                        Case 6
                            mem(load) = mem(load) Or &H2
                        Case 7
                            mem(load) = mem(load) Or &H1
                    End Select
                End If
            Next
        Next
        memLength = load + 1
    End Sub

    ''' <summary>
    ''' arrytomem1 packs arry into mem in bands of eight rows. Each band holds one byte per column,
    ''' left to right, at index (deep \ 8) * BMPwidth + mid, with the band's top row in bit 0. For
    ''' width 20 the pixel at row 10, column 5 lies in the band starting at row 8 and goes to byte
    ''' 25 with mask &amp;H4.
    ''' </summary>
    Public Sub arrytomem1()
        '检查后OK
        '1216_vert.pas htzk2.pas  原创QZ程序的写法
        '横排，上到下，每行8个点组成一个字节。
        Dim load As Short
        Dim surplus As Short
        Dim deep, mid As Long
        For deep = 0 To WW * HH - 1
            mem(deep) = 0
        Next deep
        Dim loweDep As Short
        ' Each band always reads eight rows, so a height that is not a multiple of 8 also reads
        ' rows below the image. These stay inside arry because HH is a multiple of 8.
        For deep = 0 To BMPheight - 1 Step 8
            For mid = 0 To BMPwidth - 1  '对同一列数组
                load = (deep \ 8) * BMPwidth + mid
                For loweDep = 0 To 7
                    surplus = bitmap(loweDep Mod 8)
                    If arry(deep + loweDep, mid) = 1 Then
                        'Select Case Low bit
                        Select Case surplus
                            Case 0
                                mem(load) = mem(load) Or &H1
                            Case 1
                                mem(load) = mem(load) Or &H2
                            Case 2
                                mem(load) = mem(load) Or &H4
                            Case 3
                                mem(load) = mem(load) Or &H8
                            Case 4
                                mem(load) = mem(load) Or &H10
                            Case 5
                                mem(load) = mem(load) Or &H20
                            Case 6
                                mem(load) = mem(load) Or &H40
                            Case 7
                                mem(load) = mem(load) Or &H80
                        End Select
                    End If
                Next
            Next
        Next
        ' For a 20 by 12 image the last band starts at row 8, so the last byte is 1 * 20 + 19 = 39
        ' and memLength is 40.
        memLength = load + 1
    End Sub

    ''' <summary>
    ''' arrytomem2 uses the same bands as arrytomem1 with the band's top row in bit 7, so row 10 in
    ''' the band from row 8 sets &amp;H20.
    ''' </summary>
    Public Sub arrytomem2()
        '检查后OK
        '1216_vert.pas htzk2.pas  原创QZ程序的写法
        '高位在前，横排上到下
        Dim load As Short
        Dim surplus As Short
        Dim deep As Long
        For deep = 0 To WW * HH - 1
            mem(deep) = 0
        Next deep

        Dim mid As Short
        Dim loweDep As Short
        For deep = 0 To BMPheight - 1 Step 8
            For mid = 0 To BMPwidth - 1  '对同一列数组
                load = (deep \ 8) * BMPwidth + mid
                For loweDep = 0 To 7
                    surplus = bitmap(loweDep Mod 8)
                    If arry(deep + loweDep, mid) = 1 Then
                        'Select Case Low bit
                        Select Case surplus
                            Case 0
                                mem(load) = mem(load) Or &H80
                            Case 1
                                mem(load) = mem(load) Or &H40
                            Case 2
                                mem(load) = mem(load) Or &H20
                            Case 3
                                mem(load) = mem(load) Or &H10
                            Case 4
                                mem(load) = mem(load) Or &H8
                            Case 5
                                mem(load) = mem(load) Or &H4
                            Case 6
                                mem(load) = mem(load) Or &H2
                            Case 7
                                mem(load) = mem(load) Or &H1
                        End Select
                    End If
                Next
            Next
        Next
        memLength = load + 1
    End Sub

    ''' <summary>
    ''' CmdOpenFile_Click loads a BMP chosen by the user, turns each pixel into set or clear by its
    ''' brightness, then previews and exports it. Cancelling the dialog leaves everything as it was.
    ''' </summary>
    Private Sub CmdOpenFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOpenFile.Click
        OpenFileDialog1.Filter = "BMP Files (*.BMP)|*.bmp"   '设置过滤器类型
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then
            Exit Sub
        End If

        Dim m As Short
        Dim n As Short
        ' arry is cleared first so that pixels from a larger earlier image cannot show up in
        ' padded bytes or later trims.
        For m = 0 To HH - 1
            For n = 0 To WW - 1
                arry(m, n) = 0
            Next
        Next
        DataSource = "文件生成"
        ' Zeroes the width and height offsets that the adjustment handlers add to the trimmed
        ' size.
        Me.NumericUpDownWidth.Value = 0
        Me.NumericUpDownHigh.Value = 0
        LabFileName.Text = OpenFileDialog1.FileName
        ' Image.FromFile keeps the file open until the image is disposed, hence the Dispose calls
        ' below.
        img = System.Drawing.Image.FromFile(LabFileName.Text)
        BMPwidth = img.Width
        BMPheight = img.Height
        ' The size is checked before any pixel is read, because arry has only HH rows and WW
        ' columns. The image is disposed on both reject paths, and the size is set to 0, so a later
        ' zoom or save finds nothing to draw.
        If BMPheight > HH Then
            MsgBox("图像不能高于240")
            img.Dispose()
            BMPwidth = 0 : BMPheight = 0
            Exit Sub
        ElseIf BMPwidth > WW Then
            MsgBox("图像不能宽于320")
            img.Dispose()
            BMPwidth = 0 : BMPheight = 0
            Exit Sub
        End If

        Dim orgColor As Color
        Dim ByteGray As Integer
        ' The clone is converted to Bitmap so GetPixel can be used, and the Using block disposes
        ' it.
        Using bmp As Bitmap = CType(img.Clone(), Bitmap)
            For i As Integer = 0 To BMPwidth - 1
                For j As Integer = 0 To BMPheight - 1
                    orgColor = bmp.GetPixel(i, j)
                    ' The weights 0.3, 0.59 and 0.11 add up to 1, so the gray value stays within 0
                    ' to 255 and the clamps only guard against rounding. Values above 128 are
                    ' clear and anything darker is set. (200, 200, 200) gives 200 and stays clear,
                    ' while (100, 150, 50) gives 30 + 88.5 + 5.5 = 124 and is set.
                    ByteGray = CInt(orgColor.R * 0.3 + orgColor.G * 0.59 + orgColor.B * 0.11)
                    If ByteGray < 0 Then
                        ByteGray = 0
                    End If
                    If ByteGray > 255 Then
                        ByteGray = 255
                    End If
                    If ByteGray > 128 Then
                        arry(j, i) = 0
                    Else
                        arry(j, i) = 1
                    End If
                Next
            Next
        End Using

        img.Dispose()
        ' Preview and text are both refreshed right after every load.
        display()
        G_TXT()
    End Sub


    ''' <summary>
    ''' End stops the whole program as soon as the main form is closed.
    ''' </summary>
    Private Sub MainForm_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        End
    End Sub

    ''' <summary>
    ''' MainForm_Load prepares the shared drawing surface and tables and fills the option lists.
    ''' Nothing can be previewed before it runs, since display draws through g.
    ''' </summary>
    Private Sub MainForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim port_list() As String
        port_list = SerialPort.GetPortNames()
        g = PictureBox1.CreateGraphics
        bitmap(0) = 0 : bitmap(1) = 1 : bitmap(2) = 2 : bitmap(3) = 3
        bitmap(4) = 4 : bitmap(5) = 5 : bitmap(6) = 6 : bitmap(7) = 7

        ' Str puts a leading space before each positive number, and the label text keeps it.
        Label4.Text = "必须是" & VB.Str(WW) & "点(高) × " & VB.Str(HH) & "点(宽)内的单色位图文件"

        ' The four entries follow BitArryToByteArry's modes 0 to 3 in order, because G_TXT passes
        ' SelectedIndex straight through. Reordering them changes the output.
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("垂直D0-D7")
        ComboBox1.Items.Add("垂直D7-D0")
        ComboBox1.Items.Add("水平D0-D7")
        ComboBox1.Items.Add("水平D7-D0")
        ComboBox1.SelectedIndex = 0
        ' These entries likewise follow ByteArryToTxtArry's modes 0 to 3 in order.
        ComboBox2.Items.Clear()
        ComboBox2.Items.Add("逐行，上行开始")
        ComboBox2.Items.Add("逐列，上开始")
        ComboBox2.Items.Add("逐列，下开始")
        ComboBox2.Items.Add("逐行，下行开始")
        ComboBox2.SelectedIndex = 0
        ' These eight entries match cases 0 to 7 of Button1_Click, which render text from the
        ' tables in HL69E_Font.
        ComboBoxFont.Items.Clear()
        ComboBoxFont.Items.Add("LetterGothis_1608")
        ComboBoxFont.Items.Add("Terminal_1608")
        ComboBoxFont.Items.Add("LucidaConsole_1608")
        ComboBoxFont.Items.Add("System_1608")
        ComboBoxFont.Items.Add("LetterGothis_2412")
        ComboBoxFont.Items.Add("Consolas_2412")
        ComboBoxFont.Items.Add("LucidaConsole_2412")
        ComboBoxFont.Items.Add("CPMONOV07P_2412")
        ComboBoxFont.SelectedIndex = 0
        ' LabHzkName shows the text box's font, and CaptureScreenText copies it into the header.
        LabHzkName.Text = TextBox2.Font.ToString
        me_load = True
    End Sub

    ''' <summary>
    ''' G_TXT builds the array text from the current area of arry. It packs and flattens the pixels,
    ''' then writes a comment header, a declaration, a size prefix and the values 32 per line. The
    ''' result goes on the clipboard and into TextBox1. With Check_VBString set it writes a VB
    ''' UShort array, otherwise a C unsigned char array.
    ''' </summary>
    Private Sub G_TXT()
        Dim Number As Integer
        Dim ArrayName As String
        Dim LineEnd As String
        Dim ArrayText As String = ""
        LineEnd = vbCrLf
        ' For VB output every line break inside the literal is preceded by a space and an
        ' underscore, the VB line continuation.
        If Check_VBString.Checked = True Then
            LineEnd = " _" & vbCrLf
        End If
        ' Packing must run before flattening, because ByteArryToTxtArry reads arryByte and the
        ' byte-grid size that BitArryToByteArry has just set.
        BitArryToByteArry(ComboBox1.SelectedIndex)
        ByteArryToTxtArry(ComboBox2.SelectedIndex)

        ' The header lines begin with "//", which is not a comment in VB. For VB output each line
        ' is prefixed with a quote, and LineEnd adds " _" so that the array literal can span
        ' several lines.
        If Check_VBString.Checked = True Then ArrayText = "'"
        ArrayText = ArrayText _
             & "//----------------------------------------------------------------------------" & vbCrLf
        If Check_VBString.Checked = True Then ArrayText = ArrayText & "'"
        ArrayText = ArrayText & "// " & DataSource & "   = " & LabFileName.Text & vbCrLf
        If Check_VBString.Checked = True Then ArrayText = ArrayText & "'"
        ' Str gives the height a leading space while Trim removes the one from the width, so a 16
        ' by 40 image prints "= 16X40".
        ArrayText = ArrayText & "// 高X宽(点)  =" & Str(BMPheight) & "X" & Trim(Str(BMPwidth)) & vbCrLf
        If Check_VBString.Checked = True Then ArrayText = ArrayText & "'"
        ' The header also carries the current date and time.
        ArrayText = ArrayText _
            & "// " & DateTime.Now.ToString & vbCrLf
        If Check_VBString.Checked = True Then ArrayText = ArrayText & "'"
        ArrayText = ArrayText _
            & "//----------------------------------------------------------------------------" & vbCrLf


        ' FindOutFileName gives the array name. For text sources LabFileName holds the typed text,
        ' which usually has no dot, so the name becomes XXXX unless the text itself contains a
        ' dot.
        ArrayName = FindOutFileName(LabFileName.Text)
        If Check_VBString.Checked = True Then
            ArrayText = ArrayText & "Public " & ArrayName & "() As UShort = { " & LineEnd
        Else
            ArrayText = ArrayText & "unsigned char const " & ArrayName & "[] = { " & LineEnd
        End If

        ' Sizes under 256 are written as two values, height then width, such as 16, 40. Otherwise
        ' a 0 comes first, then height and width each as low byte and high byte, so 16 high by 320
        ' wide gives 0, 16, 0, 64, 1.
        If BMPwidth < 256 And BMPheight < 256 Then
            '对于小于256*256的位图，就输出高度和宽度
            ArrayText = ArrayText & VbTab & VB.Right("  " & Str(BMPheight), 3) & "," & VB.Right("  " & Str(BMPwidth), 3) & "," & LineEnd & VbTab
        Else
            '否则就输出四个字节的高度和四个字节的宽度
            ArrayText = ArrayText & VbTab & "  0," & VB.Right("  " & Str(BMPheight Mod 256), 3) & "," & VB.Right("  " & Str(BMPheight \ 256), 3) & "," _
            & VB.Right("  " & Str(BMPwidth Mod 256), 3) & "," & VB.Right("  " & Str(BMPwidth \ 256), 3) & "," & LineEnd & VbTab
        End If

        ' Every value but the last is followed by a comma, and each is right-aligned in three
        ' characters, so 5 prints as two spaces and 5. A line break follows each 32nd value, so 60
        ' values fill one line of 32 and a second of 28, the last value closing it.
        For Number = 0 To memLength - 2
            ArrayText = ArrayText + VB.Right("  " + Str$(mem(Number)), 3) & ","
            If ((Number + 1) Mod 32) = 0 Then
                ArrayText = ArrayText & LineEnd & VbTab
            End If
        Next
        ArrayText = ArrayText + VB.Right("  " + Str$(mem(memLength - 1)), 3) & LineEnd
        ArrayText = ArrayText + "}"
        ' Only C output ends with a semicolon, since the VB initializer needs none.
        If Check_VBString.Checked = False Then
            ArrayText = ArrayText + ";"
        End If
        ' The text replaces whatever is on the clipboard and is also shown under a notice line in
        ' TextBox1.
        Clipboard.SetText(ArrayText)
        TextBox1.Text = "--- 以下数据已经复制到剪贴板 ---" + vbCrLf + vbCrLf + ArrayText
    End Sub

    ''' <summary>
    ''' FindOutFileName keeps the text after the last directory separator and before the first dot,
    ''' so img\logo.v2.bmp gives logo. Without a dot, InStr returns 0 and Left is asked for -1
    ''' characters and throws, so the name falls back to XXXX. An empty path ends the same way.
    ''' </summary>
    Private Function FindOutFileName(ByVal p As String) As String
        Dim a As String
        Try
            Dim weizhi As UInt16
            weizhi = InStrRev(p, Path.DirectorySeparatorChar)    '计算出目录分隔符的位置
            a = VB.Right(p, Len(p) - weizhi)
            weizhi = InStr(a, ".")        '计算.的位置
            a = VB.Left(a, weizhi - 1)
        Catch ex As Exception
            a = "XXXX"
        End Try

        Return a
    End Function

    ''' <summary>
    ''' ShowChar_2412 draws one 12 by 24 glyph from FontArry into arry with its left edge at column
    ''' col, and returns the next free column. The glyph's 36 bytes come in three bands of eight
    ''' rows. Each band has 12 bytes, one per column from the left, with the band's top row in bit
    ''' 0, so byte 13 fills column 1 of rows 8 to 15.
    ''' </summary>
    Private Function ShowChar_2412(ByVal col As UInt16, ByVal s As String, ByRef FontArry As UInt16()()) As UInt16
        Dim CharBitMap(FontSize_Max, FontSize_Max) As UInt16
        Dim offset As Short
        Dim ch1 As UInt16
        Dim i As UInt16
        Dim j As UInt16
        Dim char_byte_len As UInt16
        Dim XX As UInt16
        Dim YY As UInt16
        Dim x0 As UInt16 = 0
        Dim y0 As UInt16 = 0
        Dim n As UInt16
        ' The built-in tables start at code &H1B, so only codes 27 to 127 (offset 0 to 100) are
        ' drawn. Any other code, and a glyph that would run past column WW, is skipped and col
        ' returned unchanged.
        offset = Asc(s) - &H1B
        ' "A", code 65, picks entry 65 - 27 = 38 of FontArry.
        If offset < 0 Or offset > 100 Then
            Return col
        End If

        j = 24
        i = 12
        ' A glyph must end at or before column 320. At col 308 it fits exactly, and at col 312 it
        ' is skipped.
        If col + i > WW Then Return col
        char_byte_len = j * i \ 8
        For ch1 = 0 To char_byte_len - 1
            n = FontArry(offset)(ch1)
            If (n And &H1) = 0 Then
                CharBitMap(y0, x0) = 0
            Else
                CharBitMap(y0, x0) = 1
            End If
            If (n And &H2) = 0 Then
                CharBitMap(y0 + 1, x0) = 0
            Else
                CharBitMap(y0 + 1, x0) = 1
            End If
            If (n And &H4) = 0 Then
                CharBitMap(y0 + 2, x0) = 0
            Else
                CharBitMap(y0 + 2, x0) = 1
            End If
            If (n And &H8) = 0 Then
                CharBitMap(y0 + 3, x0) = 0
            Else
                CharBitMap(y0 + 3, x0) = 1
            End If
            If (n And &H10) = 0 Then
                CharBitMap(y0 + 4, x0) = 0
            Else
                CharBitMap(y0 + 4, x0) = 1
            End If
            If (n And &H20) = 0 Then
                CharBitMap(y0 + 5, x0) = 0
            Else
                CharBitMap(y0 + 5, x0) = 1
            End If
            If (n And &H40) = 0 Then
                CharBitMap(y0 + 6, x0) = 0
            Else
                CharBitMap(y0 + 6, x0) = 1
            End If
            If (n And &H80) = 0 Then
                CharBitMap(y0 + 7, x0) = 0
            Else
                CharBitMap(y0 + 7, x0) = 1
            End If
            ' x0 walks the columns of a band. After the twelfth byte it wraps to 0, and y0 moves
            ' down eight rows to the next band.
            x0 = x0 + 1
            If (x0 >= i) Then
                x0 = 0
                y0 = y0 + 8
            End If
        Next

        '每个字节8个象素，另外一个方向排列8个点
        For XX = 0 To i - 1
            For YY = 0 To j - 1
                arry(YY, XX + col) = CharBitMap(YY, XX)
            Next
        Next
        ' Glyphs are placed edge to edge, with no gap other than any blank columns inside the
        ' glyph itself.
        ShowChar_2412 = col + i
    End Function
    ''' <summary>
    ''' ShowChar_1608 is the 8 by 16 form of ShowChar_2412. It reads 16 bytes in two bands of eight
    ''' column bytes each, with the top row of a band in bit 0, and applies the same code range and
    ''' column check.
    ''' </summary>
    Private Function ShowChar_1608(ByVal col As UInt16, ByVal s As String, ByRef FontArry As UInt16()()) As UInt16
        Dim CharBitMap(FontSize_Max, FontSize_Max) As UInt16
        Dim offset As Short
        Dim ch1 As UInt16
        Dim i As UInt16
        Dim j As UInt16
        Dim char_byte_len As UInt16
        Dim XX As UInt16
        Dim YY As UInt16
        Dim x0 As UInt16 = 0
        Dim y0 As UInt16 = 0
        Dim n As UInt16
        offset = Asc(s) - &H1B
        If offset < 0 Or offset > 100 Then
            Return col
        End If

        j = 16
        i = 8
        ' Here a glyph fits up to col 312, where it ends exactly at column 320.
        If col + i > WW Then Return col
        char_byte_len = j * i \ 8
        For ch1 = 0 To char_byte_len - 1
            n = FontArry(offset)(ch1)
            If (n And &H1) = 0 Then
                CharBitMap(y0, x0) = 0
            Else
                CharBitMap(y0, x0) = 1
            End If
            If (n And &H2) = 0 Then
                CharBitMap(y0 + 1, x0) = 0
            Else
                CharBitMap(y0 + 1, x0) = 1
            End If
            If (n And &H4) = 0 Then
                CharBitMap(y0 + 2, x0) = 0
            Else
                CharBitMap(y0 + 2, x0) = 1
            End If
            If (n And &H8) = 0 Then
                CharBitMap(y0 + 3, x0) = 0
            Else
                CharBitMap(y0 + 3, x0) = 1
            End If
            If (n And &H10) = 0 Then
                CharBitMap(y0 + 4, x0) = 0
            Else
                CharBitMap(y0 + 4, x0) = 1
            End If
            If (n And &H20) = 0 Then
                CharBitMap(y0 + 5, x0) = 0
            Else
                CharBitMap(y0 + 5, x0) = 1
            End If
            If (n And &H40) = 0 Then
                CharBitMap(y0 + 6, x0) = 0
            Else
                CharBitMap(y0 + 6, x0) = 1
            End If
            If (n And &H80) = 0 Then
                CharBitMap(y0 + 7, x0) = 0
            Else
                CharBitMap(y0 + 7, x0) = 1
            End If
            x0 = x0 + 1
            If (x0 >= i) Then
                x0 = 0
                y0 = y0 + 8
            End If
        Next

        '每个字节8个象素，另外一个方向排列8个点
        For XX = 0 To i - 1
            For YY = 0 To j - 1
                arry(YY, XX + col) = CharBitMap(YY, XX)
            Next
        Next
        ShowChar_1608 = col + i
    End Function
    ''' <summary>
    ''' ShowString_1608 draws the string's characters left to right with ShowChar_1608, skipping
    ''' codes outside 0 to 127. It sets the output area to the columns used by 16 rows. If nothing
    ''' was drawn the width becomes 0, so display and G_TXT are skipped: the last preview and text
    ''' stay, and saving is refused.
    ''' </summary>
    Private Sub ShowString_1608(ByVal t As String, ByRef FontArry As UInt16()())
        Dim col As UInt16
        Dim i As UInt16
        Dim k As Integer

        col = 0
        For i = 1 To Len(t)
            k = Asc(Mid(t, i, 1))
            If k < 0 Or k > 127 Then
                Continue For
            End If
            col = ShowChar_1608(col, Mid(t, i, 1), FontArry)
        Next
        BMPwidth = col
        BMPheight = 16
        If col = 0 Then Exit Sub

        display()
        ' LabFileName takes the typed text, which the header prints and FindOutFileName turns into
        ' the array name.
        LabFileName.Text = TextBox2.Text
        G_TXT()
    End Sub
    ''' <summary>
    ''' ShowString_2412 is the same loop as ShowString_1608, using ShowChar_2412 and a height of 24.
    ''' </summary>
    Private Sub ShowString_2412(ByVal t As String, ByRef FontArry As UInt16()())
        Dim col As UInt16
        Dim i As UInt16
        Dim k As Integer
        col = 0
        For i = 1 To Len(t)
            k = Asc(Mid(t, i, 1))
            If k < 0 Or k > 127 Then
                Continue For
            End If
            col = ShowChar_2412(col, Mid(t, i, 1), FontArry)
        Next
        BMPwidth = col
        BMPheight = 24
        If col = 0 Then Exit Sub

        display()
        LabFileName.Text = TextBox2.Text
        G_TXT()
    End Sub
    ''' <summary>
    ''' ShowChar_ASC16 reads an 8 by 16 glyph from the open font file and draws it at column col.
    ''' Each glyph is 16 bytes at offset code * 16, one byte per row, with bit 7 the leftmost pixel,
    ''' so "A", code 65, starts at byte 1040. CharBitMap is filled as (column, row) and transposed
    ''' when copied into arry.
    ''' </summary>
    Private Function ShowChar_ASC16(ByVal col As UInt16, ByVal t As String, ByVal ZK_FileStream As FileStream) As UInt16
        Dim FontBitMap(288) As UInt16
        Dim CharBitMap(FontSize_Max, FontSize_Max) As UInt16
        Dim zkposition As UInt64
        Dim w As UInt16
        Dim h As UInt16
        Dim i As Integer
        Dim XX As UInt16
        Dim YY As UInt16
        Dim x0 As UInt16
        Dim y0 As UInt16
        Dim t1 As UInt16

        w = 8
        h = 16

        t1 = (w * h) \ 8
        zkposition = Asc(t) * t1
        ' At the end of the file ReadByte returns -1, which CUShort rejects with an exception.
        ' ShowString_ASC16 catches it and reports an error.
        ZK_FileStream.Seek(zkposition, Begin)
        For i = 0 To t1 - 1
            FontBitMap(i) = CUShort(ZK_FileStream.ReadByte)
        Next

        i = 0
        For y0 = 0 To h - 1
            ' With w = 8 this inner loop runs once, so each row's single byte fills columns 0 to
            ' 7.
            For x0 = 0 To w - 1 Step 8
                t1 = FontBitMap(i)
                If (t1 And &H80) = 0 Then
                    CharBitMap(x0, y0) = 0
                Else
                    CharBitMap(x0, y0) = 1
                End If
                If (t1 And &H40) = 0 Then
                    CharBitMap(x0 + 1, y0) = 0
                Else
                    CharBitMap(x0 + 1, y0) = 1
                End If
                If (t1 And &H20) = 0 Then
                    CharBitMap(x0 + 2, y0) = 0
                Else
                    CharBitMap(x0 + 2, y0) = 1
                End If
                If (t1 And &H10) = 0 Then
                    CharBitMap(x0 + 3, y0) = 0
                Else
                    CharBitMap(x0 + 3, y0) = 1
                End If
                If (t1 And &H8) = 0 Then
                    CharBitMap(x0 + 4, y0) = 0
                Else
                    CharBitMap(x0 + 4, y0) = 1
                End If
                If (t1 And &H4) = 0 Then
                    CharBitMap(x0 + 5, y0) = 0
                Else
                    CharBitMap(x0 + 5, y0) = 1
                End If
                If (t1 And &H2) = 0 Then
                    CharBitMap(x0 + 6, y0) = 0
                Else
                    CharBitMap(x0 + 6, y0) = 1
                End If
                If (t1 And &H1) = 0 Then
                    CharBitMap(x0 + 7, y0) = 0
                Else
                    CharBitMap(x0 + 7, y0) = 1
                End If
                i = i + 1
            Next
        Next
        For XX = 0 To w
            For YY = 0 To h
                arry(YY, XX + col) = CharBitMap(XX, YY)
            Next
        Next
        ' The next glyph starts eight columns further on.
        ShowChar_ASC16 = col + w

    End Function
    ''' <summary>
    ''' ShowChar_ASC32 reads a 16 by 32 glyph of 64 bytes, and the file starts at code 32, so "A"
    ''' begins at (65 - 32) * 64 = 2112. The bytes go column by column, four per column, each
    ''' covering eight rows with bit 7 the top one. So byte i fills column i \ 4, from row (i Mod 4)
    ''' * 8 down.
    ''' </summary>
    Private Function ShowChar_ASC32(ByVal col As UInt16, ByVal t As String, ByVal ZK_FileStream As FileStream) As UInt16
        Dim FontBitMap(288) As UInt16
        Dim CharBitMap(FontSize_Max, FontSize_Max) As UInt16
        Dim zkposition As UInt64
        Dim w As UInt16
        Dim h As UInt16
        Dim i As Integer
        Dim XX As UInt16
        Dim YY As UInt16
        Dim x0 As UInt16
        Dim y0 As UInt16
        Dim t1 As UInt16

        w = 16
        h = 32

        t1 = (w * h) \ 8
        ' A code below 32 makes this product negative, and assigning it to the unsigned zkposition
        ' throws, which ShowString_ASC32 reports as an error.
        zkposition = (Asc(t) - 32) * t1
        ZK_FileStream.Seek(zkposition, Begin)
        For i = 0 To t1 - 1
            FontBitMap(i) = CUShort(ZK_FileStream.ReadByte)
        Next

        i = 0
        For x0 = 0 To w - 1
            For y0 = 0 To h - 1 Step 8
                t1 = FontBitMap(i)
                If (t1 And &H80) = 0 Then
                    CharBitMap(x0, y0) = 0
                Else
                    CharBitMap(x0, y0) = 1
                End If
                If (t1 And &H40) = 0 Then
                    CharBitMap(x0, y0 + 1) = 0
                Else
                    CharBitMap(x0, y0 + 1) = 1
                End If
                If (t1 And &H20) = 0 Then
                    CharBitMap(x0, y0 + 2) = 0
                Else
                    CharBitMap(x0, y0 + 2) = 1
                End If
                If (t1 And &H10) = 0 Then
                    CharBitMap(x0, y0 + 3) = 0
                Else
                    CharBitMap(x0, y0 + 3) = 1
                End If
                If (t1 And &H8) = 0 Then
                    CharBitMap(x0, y0 + 4) = 0
                Else
                    CharBitMap(x0, y0 + 4) = 1
                End If
                If (t1 And &H4) = 0 Then
                    CharBitMap(x0, y0 + 5) = 0
                Else
                    CharBitMap(x0, y0 + 5) = 1
                End If
                If (t1 And &H2) = 0 Then
                    CharBitMap(x0, y0 + 6) = 0
                Else
                    CharBitMap(x0, y0 + 6) = 1
                End If
                If (t1 And &H1) = 0 Then
                    CharBitMap(x0, y0 + 7) = 0
                Else
                    CharBitMap(x0, y0 + 7) = 1
                End If
                i = i + 1
            Next
        Next
        For XX = 0 To w
            For YY = 0 To h
                arry(YY, XX + col) = CharBitMap(XX, YY)
            Next
        Next
        ShowChar_ASC32 = col + w

    End Function
    ''' <summary>
    ''' ShowChar_ASC48 handles a glyph FontSize high and half as wide, stored row by row like ASC16
    ''' but with w \ 8 bytes per row. For FontSize 48 that is 24 by 48: 144 bytes per glyph, three
    ''' bytes per row. The file again starts at code 32, so "A" starts at (65 - 32) * 144 = 4752.
    ''' </summary>
    Private Function ShowChar_ASC48(ByVal col As UInt16, ByVal t As String, ByVal ZK_FileStream As FileStream, ByVal FontSize As UInt16) As UInt16
        Dim FontBitMap(288) As UInt16
        Dim CharBitMap(FontSize_Max, FontSize_Max) As UInt16
        Dim zkposition As UInt64
        Dim w As UInt16
        Dim h As UInt16
        Dim i As Integer
        Dim XX As UInt16
        Dim YY As UInt16
        Dim x0 As UInt16
        Dim y0 As UInt16
        Dim t1 As UInt16

        w = FontSize \ 2
        h = FontSize

        t1 = (w * h) \ 8
        zkposition = (Asc(t) - 32) * t1
        ZK_FileStream.Seek(zkposition, Begin)
        For i = 0 To t1 - 1
            FontBitMap(i) = CUShort(ZK_FileStream.ReadByte)
        Next

        i = 0
        For y0 = 0 To h - 1
            For x0 = 0 To w - 1 Step 8
                t1 = FontBitMap(i)
                If (t1 And &H80) = 0 Then
                    CharBitMap(x0, y0) = 0
                Else
                    CharBitMap(x0, y0) = 1
                End If
                If (t1 And &H40) = 0 Then
                    CharBitMap(x0 + 1, y0) = 0
                Else
                    CharBitMap(x0 + 1, y0) = 1
                End If
                If (t1 And &H20) = 0 Then
                    CharBitMap(x0 + 2, y0) = 0
                Else
                    CharBitMap(x0 + 2, y0) = 1
                End If
                If (t1 And &H10) = 0 Then
                    CharBitMap(x0 + 3, y0) = 0
                Else
                    CharBitMap(x0 + 3, y0) = 1
                End If
                If (t1 And &H8) = 0 Then
                    CharBitMap(x0 + 4, y0) = 0
                Else
                    CharBitMap(x0 + 4, y0) = 1
                End If
                If (t1 And &H4) = 0 Then
                    CharBitMap(x0 + 5, y0) = 0
                Else
                    CharBitMap(x0 + 5, y0) = 1
                End If
                If (t1 And &H2) = 0 Then
                    CharBitMap(x0 + 6, y0) = 0
                Else
                    CharBitMap(x0 + 6, y0) = 1
                End If
                If (t1 And &H1) = 0 Then
                    CharBitMap(x0 + 7, y0) = 0
                Else
                    CharBitMap(x0 + 7, y0) = 1
                End If
                i = i + 1
            Next
        Next
        For XX = 0 To w
            For YY = 0 To h
                arry(YY, XX + col) = CharBitMap(XX, YY)
            Next
        Next
        ShowChar_ASC48 = col + w

    End Function

    ''' <summary>
    ''' ShowString_ASC16 opens the font file, draws each character with a code from 0 to 127 using
    ''' ShowChar_ASC16, and sets the area to the columns used by 16 rows. Any exception, whether
    ''' from opening or reading, closes the stream and shows a message instead of output.
    ''' </summary>
    Private Sub ShowString_ASC16(ByVal t As String, ByVal Filename As String)

        Dim col As UInt16
        Dim i As UInt16
        Dim k As Integer
        Dim ZK_FileStream As FileStream = Nothing

        Try
            ZK_FileStream = New FileStream(Filename, FileMode.Open)
            col = 0
            For i = 1 To Len(t)
                k = Asc(Mid(t, i, 1)) : If k < 0 Or k > 127 Then Continue For
                col = ShowChar_ASC16(col, Mid(t, i, 1), ZK_FileStream)
            Next
            BMPwidth = col
            BMPheight = 16
            ' The stream is closed before the empty-result exit, so that path does not leave the
            ' file open.
            ZK_FileStream.Close()
            If col = 0 Then Exit Sub
            display()
            LabFileName.Text = TextBox2.Text
            G_TXT()

        Catch ex As Exception
            If ZK_FileStream IsNot Nothing Then ZK_FileStream.Close()
            MsgBox("字库文件打开错误:" & ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub
    ''' <summary>
    ''' Same flow as ShowString_ASC16, using ShowChar_ASC32 and a height of 32.
    ''' </summary>
    Private Sub ShowString_ASC32(ByVal t As String, ByVal Filename As String)

        Dim col As UInt16
        Dim i As UInt16
        Dim k As Integer
        Dim ZK_FileStream As FileStream = Nothing

        Try
            ZK_FileStream = New FileStream(Filename, FileMode.Open)
            col = 0
            For i = 1 To Len(t)
                k = Asc(Mid(t, i, 1)) : If k < 0 Or k > 127 Then Continue For
                col = ShowChar_ASC32(col, Mid(t, i, 1), ZK_FileStream)
            Next
            BMPwidth = col
            BMPheight = 32
            ZK_FileStream.Close()
            If col = 0 Then Exit Sub
            display()
            LabFileName.Text = TextBox2.Text
            G_TXT()

        Catch ex As Exception
            If ZK_FileStream IsNot Nothing Then ZK_FileStream.Close()
            MsgBox("字库文件打开错误:" & ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub
    ''' <summary>
    ''' Same flow again, with the glyph height taken from FontSize; Button1_Click passes 48.
    ''' </summary>
    Private Sub ShowString_ASC48(ByVal t As String, ByVal Filename As String, ByVal FontSize As UInt16)

        Dim col As UInt16
        Dim i As UInt16
        Dim k As Integer
        Dim ZK_FileStream As FileStream = Nothing

        Try
            ZK_FileStream = New FileStream(Filename, FileMode.Open)
            col = 0
            For i = 1 To Len(t)
                k = Asc(Mid(t, i, 1)) : If k < 0 Or k > 127 Then Continue For
                col = ShowChar_ASC48(col, Mid(t, i, 1), ZK_FileStream, FontSize)
            Next
            BMPwidth = col
            BMPheight = FontSize
            ZK_FileStream.Close()
            If col = 0 Then Exit Sub
            display()
            LabFileName.Text = TextBox2.Text
            G_TXT()

        Catch ex As Exception
            If ZK_FileStream IsNot Nothing Then ZK_FileStream.Close()
            MsgBox("字库文件打开错误:" & ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub
    ''' <summary>
    ''' ShowChar_HZ draws a square FontSize glyph for a two-byte code QM, WM. When both bytes exceed
    ''' &amp;HA0 they become 1-based row and column numbers. The glyph index is then (row - 1) * 94
    ''' + (column - 1), counted from row 16 instead of row 1 for sizes 24, 40 and 48. Otherwise
    ''' zkposition keeps its initial 0, and the file's first glyph is drawn. Example at size 16:
    ''' &amp;HB0, &amp;HA1 gives row 16 and column 1, index 15 * 94 + 0 = 1410, and at 32 bytes per
    ''' glyph offset 45120.
    ''' </summary>
    Private Function ShowChar_HZ(ByVal col As UInt16, ByVal QM As UInt32, ByVal WM As UInt32, _
                            ByVal ZK_FileStream As FileStream, ByVal FontSize As UInt16, ByVal Rotation As Boolean) As UInt16
        ' FontBitMap's 289 entries can hold the largest glyph, 48 by 48 pixels = 288 bytes.
        Dim FontBitMap(288) As UInt16
        Dim CharBitMap(FontSize_Max, FontSize_Max) As UInt16
        Dim zkposition As UInt64
        Dim w As UInt16
        Dim h As UInt16
        Dim i As Integer
        Dim XX As UInt16
        Dim YY As UInt16
        Dim x1 As UInt16
        Dim y1 As UInt16

        w = FontSize : h = FontSize
        If QM > &HA0 And WM > &HA0 Then
            QM = QM - &HA0 : WM = WM - &HA0
            Select Case w
                Case 24
                    '在24*24的字库中处理
                    zkposition = (QM - 16) * 94 + (WM - 1)
                Case 40
                    '在40*40的字库中处理
                    zkposition = (QM - 16) * 94 + (WM - 1)
                Case FontSize_Max
                    zkposition = (QM - 16) * 94 + (WM - 1)
                Case 16
                    '在二级汉字的区域中的，全部都是无效数据
                    zkposition = (QM - 1) * 94 + (WM - 1)
                Case Else
                    zkposition = (QM - 1) * 94 + (WM - 1)
            End Select
        Else
            QM = 0 : WM = 0
        End If

        ' Each glyph takes h \ 8 * w bytes: 32 at size 16, 72 at 24, 200 at 40 and 288 at 48.
        zkposition = zkposition * (h \ 8 * w)
        ZK_FileStream.Seek(zkposition, Begin)
        For i = 0 To (h \ 8 * w) - 1
            FontBitMap(i) = CUShort(ZK_FileStream.ReadByte)
        Next

        For i = 0 To (h \ 8 * w) - 1
            YY = FontBitMap(i)
            y1 = i \ (h \ 8)
            x1 = (i Mod (h \ 8)) * 8

            If (YY And &H80) = 0 Then
                CharBitMap(y1, x1) = 0
            Else
                CharBitMap(y1, x1) = 1
            End If
            If (YY And &H40) = 0 Then
                CharBitMap(y1, x1 + 1) = 0
            Else
                CharBitMap(y1, x1 + 1) = 1
            End If
            If (YY And &H20) = 0 Then
                CharBitMap(y1, x1 + 2) = 0
            Else
                CharBitMap(y1, x1 + 2) = 1
            End If
            If (YY And &H10) = 0 Then
                CharBitMap(y1, x1 + 3) = 0
            Else
                CharBitMap(y1, x1 + 3) = 1
            End If
            If (YY And &H8) = 0 Then
                CharBitMap(y1, x1 + 4) = 0
            Else
                CharBitMap(y1, x1 + 4) = 1
            End If
            If (YY And &H4) = 0 Then
                CharBitMap(y1, x1 + 5) = 0
            Else
                CharBitMap(y1, x1 + 5) = 1
            End If
            If (YY And &H2) = 0 Then
                CharBitMap(y1, x1 + 6) = 0
            Else
                CharBitMap(y1, x1 + 6) = 1
            End If
            If (YY And &H1) = 0 Then
                CharBitMap(y1, x1 + 7) = 0
            Else
                CharBitMap(y1, x1 + 7) = 1
            End If
        Next

        ' With Rotation each line of CharBitMap becomes a row of arry; without it each line
        ' becomes a column, top to bottom. Button1_Click uses the column form only for the
        ' 24-pixel files.
        If Rotation Then
            For XX = 0 To h
                For YY = 0 To w
                    arry(YY, XX + col) = CharBitMap(YY, XX)
                Next
            Next
        Else
            For XX = 0 To w
                For YY = 0 To h
                    arry(YY, XX + col) = CharBitMap(XX, YY)
                Next
            Next
        End If

        ' The next glyph starts w columns further on.
        ShowChar_HZ = col + w

    End Function
    ''' <summary>
    ''' ShowString_HZ draws every character whose code is not 1 to 126 with ShowChar_HZ, splitting
    ''' the code into two bytes. The last four hex digits are kept because Hex of a negative code
    ''' gives eight: -20319 becomes FFFFB0A1, then B0A1, so QM is &amp;HB0 = 176 and WM is &amp;HA1
    ''' = 161. A code of 0 or 127 is not skipped, and since its bytes are not both above &amp;HA0 it
    ''' draws the file's first glyph.
    ''' </summary>
    Private Sub ShowString_HZ(ByVal t As String, ByVal Filename As String, ByVal FontSize As UInt16, ByVal Rotation As Boolean)

        Dim col As UInt16
        Dim i As UInt16
        Dim s As String
        Dim k As Integer
        Dim QM As UInt32
        Dim WM As UInt32
        Dim ZK_FileStream As FileStream = Nothing

        Try
            ZK_FileStream = New FileStream(Filename, FileMode.Open)
            col = 0
            For i = 1 To Len(t)
                k = Asc(Mid(t, i, 1)) : If k > 0 And k < 127 Then Continue For
                s = VB.Right("0000" + Hex(k), 4)
                QM = Val("&h" + Mid(s, 1, 2)) : WM = Val("&h" + Mid(s, 3, 2))
                col = ShowChar_HZ(col, QM, WM, ZK_FileStream, FontSize, Rotation)
            Next
            ' The stream is closed before the empty-result exit, as in the other file-based
            ' routines.
            ZK_FileStream.Close()
            BMPwidth = col
            ' The area is FontSize rows high, whatever the Rotation setting.
            BMPheight = FontSize
            If col = 0 Then Exit Sub
            display()
            LabFileName.Text = TextBox2.Text
            G_TXT()

        Catch ex As Exception
            If ZK_FileStream IsNot Nothing Then ZK_FileStream.Close()
            MsgBox("字库文件打开错误:" & ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub
    ''' <summary>
    ''' Button1_Click renders TextBox2's text with the font chosen in ComboBoxFont. Indices 0 to 7
    ''' use the HL69E_Font tables, 8 to 10 the ASC files and 11 to 18 the HZK files, which are read
    ''' from a folder next to the program. arry is cleared first because each glyph only writes its
    ''' own cells.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim path As String
        Dim m As UInt16
        Dim n As UInt16

        DataSource = ComboBoxFont.Text & "生成"
        For m = 0 To HH - 1
            For n = 0 To WW - 1
                arry(m, n) = 0
            Next
        Next

        ' My.Application.Info.DirectoryPath is the program's folder, so the font files must sit in
        ' this subfolder beside it.
        path = My.Application.Info.DirectoryPath + "\中文字库\"
        Select Case ComboBoxFont.SelectedIndex
            Case 0
                ShowString_1608(TextBox2.Text, HL69E_Font.LetterGothis_1608)
            Case 1
                ShowString_1608(TextBox2.Text, HL69E_Font.Terminal_1608)
            Case 2
                ShowString_1608(TextBox2.Text, HL69E_Font.LucidaConsole_1608)
            Case 3
                ShowString_1608(TextBox2.Text, HL69E_Font.System_1608)
            Case 4
                ShowString_2412(TextBox2.Text, HL69E_Font.LetterGothis_2412)
            Case 5
                ShowString_2412(TextBox2.Text, HL69E_Font.Consolas_2412)
            Case 6
                ShowString_2412(TextBox2.Text, HL69E_Font.LucidaConsole_2412)
            Case 7
                ShowString_2412(TextBox2.Text, HL69E_Font.CPMONOV07P_2412)
            Case 8
                ShowString_ASC16(TextBox2.Text, path & "ASC16")
            Case 9
                ShowString_ASC32(TextBox2.Text, path & "ASC32")
            Case 10
                ShowString_ASC48(TextBox2.Text, path & "ASC48", FontSize_Max)
            Case 11
                ' The 16-pixel HZK files are drawn with Rotation, so each group of two bytes
                ' becomes one pixel row.
                ShowString_HZ(TextBox2.Text, path & "HZK16", 16, True)
            Case 12
                ShowString_HZ(TextBox2.Text, path & "HZK16F", 16, True)
            Case 13
                ' The 24-pixel files are drawn without Rotation, so each group of three bytes
                ' becomes one pixel column.
                ShowString_HZ(TextBox2.Text, path & "HZK24F", 24, False)
            Case 14
                ShowString_HZ(TextBox2.Text, path & "HZK24H", 24, False)
            Case 15
                ShowString_HZ(TextBox2.Text, path & "HZK24K", 24, False)
            Case 16
                ShowString_HZ(TextBox2.Text, path & "HZK24S", 24, False)
            Case 17
                ShowString_HZ(TextBox2.Text, path & "HZK40S", 40, True)
            Case 18
                ShowString_HZ(TextBox2.Text, path & "HZK48S", FontSize_Max, True)
            Case 19
                path = path & "HZK24T"
            Case 20
                path = path & "HZK40T"
            Case 21
                path = path & "HZK48T"
        End Select

    End Sub

    ''' <summary>
    ''' Redraws the preview at the new zoom. The exported text does not depend on zoom, so G_TXT is
    ''' not called.
    ''' </summary>
    Private Sub NumericUpDown1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown1.Click
        display()
    End Sub

    ''' <summary>
    ''' CaptureScreenText reads the text as shown in TextBox2 from a screenshot of the primary
    ''' screen. The top-left corner is the form's position plus the GroupBox2 and TextBox2 offsets,
    ''' fixed offsets of 4 and 27, and the nudges from NumericUpDownLR and NumericUpDownUD. A WW by
    ''' HH block from there is thresholded into arry and trimmed with FindXY. It is then widened or
    ''' narrowed by the offsets, previewed and exported.
    ''' </summary>
    Private Sub CaptureScreenText()
        Dim orgColor As Color '每个点的颜色
        Dim ByteGray As Integer   '每个点的灰度
        Dim x As UInt16
        Dim y As UInt16
        Dim x1 As Integer
        Dim y1 As Integer

        x1 = Location.X + GroupBox2.Location.X + TextBox2.Location.X + 4 + NumericUpDownLR.Value
        y1 = Location.Y + GroupBox2.Location.Y + TextBox2.Location.Y + 27 + NumericUpDownUD.Value
        ' The whole primary screen is copied once into bmp and then read pixel by pixel, and bmp
        ' is disposed once the grid is filled.
        Dim bmp As Bitmap = New Bitmap(Screen.PrimaryScreen.Bounds.Width, Screen.PrimaryScreen.Bounds.Height)
        Using gScreen As Graphics = Graphics.FromImage(bmp)
            gScreen.CopyFromScreen(Point.Empty, Point.Empty, Screen.PrimaryScreen.Bounds.Size)
        End Using
        Dim screenArea As Rectangle = New Rectangle(Point.Empty, bmp.Size)
        DataSource = Me.LabHzkName.Text & "生成"
        For x = 0 To WW - 1
            For y = 0 To HH - 1
                ' Any part of the window that lies off the screen counts as clear.
                orgColor = Color.White
                If screenArea.Contains(x1 + x, y1 + y) Then orgColor = bmp.GetPixel(x1 + x, y1 + y)
                ByteGray = CInt(orgColor.R * 0.3 + orgColor.G * 0.59 + orgColor.B * 0.11)
                ' The threshold here is 200, with anything darker set, so anti-aliased edges count
                ' as ink more readily than with the BMP loader's 128: gray 199 is set and 200 is
                ' clear.
                If ByteGray < 200 Then
                    arry(y, x) = 1
                Else
                    arry(y, x) = 0
                End If
            Next
        Next
        bmp.Dispose()
        FindXY()
        ' The offsets apply to the trimmed size, and the result is held within 0 to WW and 0 to
        ' HH. Width 40 with offset -50 gives 0, which stops here, and 40 with offset 300 is cut to
        ' 320.
        BMPwidth = Math.Min(Math.Max(BMPwidth + NumericUpDownWidth.Value, 0), WW)
        BMPheight = Math.Min(Math.Max(BMPheight + NumericUpDownHigh.Value, 0), HH)
        If BMPwidth = 0 Or BMPheight = 0 Then Exit Sub
        display()
        LabFileName.Text = TextBox2.Text
        G_TXT()
    End Sub
    ''' <summary>
    ''' Button3_Click lets the user pick TextBox2's font. The font's description goes into
    ''' LabHzkName, which CaptureScreenText writes to the header. Cancelling changes nothing, and
    ''' any error from the dialog is shown as a message.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        FontDialog1.ShowColor = False
        FontDialog1.AllowVectorFonts = True
        FontDialog1.Font = TextBox2.Font
        Try
            If FontDialog1.ShowDialog() = DialogResult.Cancel Then Exit Sub
            TextBox2.Font = FontDialog1.Font '在TextBox中显示设置的字体
            '在label标签中显示字体
            LabHzkName.Text = TextBox2.Font.ToString
        Catch MyEx As Exception
            MsgBox(MyEx.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each nudge of the capture position takes a fresh capture, and me_load blocks this until the
    ''' form is set up.
    ''' </summary>
    Private Sub NumericUpDownUD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownUD.Click
        If me_load = False Then Exit Sub
        CaptureScreenText()
    End Sub

    Private Sub NumericUpDownLR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownLR.Click
        If me_load = False Then Exit Sub
        CaptureScreenText()
    End Sub

    ''' <summary>
    ''' Captures TextBox2's text with the current offsets.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        CaptureScreenText()
    End Sub

    Private Sub NumericUpDownWidth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDownWidth.Click
        If me_load = False Then Exit Sub
        ' FindXY runs first every time, so the width and height adjustments apply to the trimmed
        ' size rather than adding up over repeated clicks. The result stays within arry, and a
        ' size of 0 gives nothing, as text with nothing to draw does.
        FindXY()
        BMPwidth = Math.Min(Math.Max(BMPwidth + NumericUpDownWidth.Value, 0), WW)
        BMPheight = Math.Min(Math.Max(BMPheight + NumericUpDownHigh.Value, 0), HH)
        If BMPwidth = 0 Or BMPheight = 0 Then Exit Sub
        display()
        LabFileName.Text = TextBox2.Text
        G_TXT()
    End Sub

    ''' <summary>
    ''' Both offsets are read together here, so changing the height keeps the current width offset
    ''' in effect.
    ''' </summary>
    Private Sub NumericUpDownHigh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDownHigh.Click
        If me_load = False Then Exit Sub
        FindXY()
        BMPwidth = Math.Min(Math.Max(BMPwidth + NumericUpDownWidth.Value, 0), WW)
        BMPheight = Math.Min(Math.Max(BMPheight + NumericUpDownHigh.Value, 0), HH)
        If BMPwidth = 0 Or BMPheight = 0 Then Exit Sub
        display()
        LabFileName.Text = TextBox2.Text
        G_TXT()
    End Sub

    ''' <summary>
    ''' Button2_Click saves the current area of arry as a 24-bit BMP, with set cells black and all
    ''' others white. It does nothing when the area is empty, as after a rejected file or text with
    ''' nothing drawn.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If BMPwidth = 0 Or BMPheight = 0 Then Return
        SaveFileDialog1.Filter = "BMP Files (*.BMP)|*.bmp"   '设置过滤器类型
        SaveFileDialog1.FileName = ""
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then
            Return
        End If
        Dim a As String
        a = SaveFileDialog1.FileName
        Dim bmp As Bitmap = New Bitmap(BMPwidth, BMPheight, Imaging.PixelFormat.Format24bppRgb)
        Dim x As UInt16
        Dim y As UInt16
        For x = 0 To BMPwidth - 1
            For y = 0 To BMPheight - 1
                If arry(y, x) = 1 Then
                    bmp.SetPixel(x, y, Color.Black)
                Else
                    bmp.SetPixel(x, y, Color.White)
                End If
            Next
        Next
        bmp.Save(a, Imaging.ImageFormat.Bmp)
        bmp.Dispose()
    End Sub

    ''' <summary>
    ''' Shows FormMsg as a modal dialog.
    ''' </summary>
    Private Sub zalbemexToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zalbemexToolStripMenuItem.Click
        FormMsg.ShowDialog()
    End Sub

End Class
