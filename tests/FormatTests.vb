''' <summary>
''' Opens the ten-by-ten dots picture under each packing mode of ComboBox1 and each scan order of
''' ComboBox2 and pins the data values each one gives, then checks the long size header and the
''' Visual Basic array form.
''' </summary>
Public Class FormatTests
    ' Dots at (0, 0), (2, 1) and (9, 9): both ways 10 pixels leave a partial band or byte.
    Private ReadOnly dots As String = WriteBmp("dots.bmp", 10, 10, {New Point(0, 0), New Point(2, 1), New Point(9, 9)})

    Private Function Generate(ByVal packing As Integer, ByVal order As Integer) As Integer()
        Using f = ShowMainForm()
            f.ComboBox1.SelectedIndex = packing
            f.ComboBox2.SelectedIndex = order
            OpenBmp(f, dots)
            Return Values(f).Skip(2).ToArray()
        End Using
    End Function

    <Fact>
    Public Sub EachPackingModeSetsItsBitOrderAndBands()
        ' Modes 0 and 1 pack 8-row column bands, low bit or high bit first, so (9,9) lands at 10 +
        ' 9 = 19; modes 2 and 3 pack 8-column row bytes, two per row, so (2,1) is bit 2 or bit 5
        ' of value 2.
        Assert.Equal(Data(20, 0, 1, 2, 2, 19, 2), Generate(0, 0))
        Assert.Equal(Data(20, 0, 128, 2, 64, 19, 64), Generate(1, 0))
        Assert.Equal(Data(20, 0, 1, 2, 4, 19, 2), Generate(2, 0))
        Assert.Equal(Data(20, 0, 128, 2, 32, 19, 64), Generate(3, 0))
    End Sub

    <Fact>
    Public Sub EachScanOrderWalksTheBytesItsWay()
        ' Order 1 puts each column's two bands side by side, so (2,1) lands at 2 * 2 = 4; order 2
        ' puts the second band first in each pair; order 3 puts the whole second band first, so
        ' (0,0) lands at 10.
        Assert.Equal(Data(20, 0, 1, 4, 2, 19, 2), Generate(0, 1))
        Assert.Equal(Data(20, 1, 1, 5, 2, 18, 2), Generate(0, 2))
        Assert.Equal(Data(20, 9, 2, 10, 1, 12, 2), Generate(0, 3))
    End Sub

    <Fact>
    Public Sub PictureOf256OrMoreGetsTheLongSizeHeader()
        Using f = ShowMainForm()
            OpenBmp(f, WriteBmp("long.bmp", 300, 2, {New Point(299, 1)}))
            ' 300 is 1 × 256 + 44, and the two values 44, 1 end the five-value header.
            Assert.Equal({0, 2, 0, 44, 1}, Values(f).Take(5))
            Assert.Equal(Data(300, 299, 2), Values(f).Skip(5))
        End Using
    End Sub

    <Fact>
    Public Sub VbStringGivesAVbArray()
        Using f = ShowMainForm()
            f.Check_VBString.Checked = True
            OpenBmp(f, dots)
            Assert.StartsWith("--- 以下数据已经复制到剪贴板 ---" & vbCrLf & vbCrLf & "'//---", f.TextBox1.Text)
            Assert.Contains("'// 高X宽(点)  = 10X10" & vbCrLf, f.TextBox1.Text)
            Assert.Contains("Public dots() As UShort = {  _" & vbCrLf & vbTab & " 10, 10, _" & vbCrLf, f.TextBox1.Text)
            Assert.EndsWith(",  2 _" & vbCrLf & "}", f.TextBox1.Text)
            ' Values strips the line-continuation underscores, so the header 10, 10 is counted,
            ' and each data index shifts by two.
            Assert.Equal(Data(22, 0, 10, 1, 10, 2, 1, 4, 2, 21, 2), Values(f))
        End Using
    End Sub
End Class
