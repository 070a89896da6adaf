Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives MainForm on the Xvfb screen as a person would: dialogs are answered from a timer while
''' their own loop runs, and the preview is read back from the screen.
''' </summary>
Module Ui
    Function ShowMainForm() As WelneBex.MainForm
        Dim f As New WelneBex.MainForm()
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' Runs click, answering the modal dialogs that it opens with replies, in turn. A dialog beyond
    ''' them is closed, and the test fails unless each reply had its dialog.
    ''' </summary>
    Sub Answer(ByVal click As Action, ByVal ParamArray replies() As Action(Of Form))
        Dim answered As New List(Of Form)
        Using t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   Dim d = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(o) o.Modal AndAlso o.Visible AndAlso Not answered.Contains(o))
                                   If d Is Nothing Then Return
                                   answered.Add(d)
                                   If answered.Count > replies.Length Then d.Close() Else replies(answered.Count - 1)(d)
                               End Sub
            t.Start()
            click()
        End Using
        Assert.Equal(replies.Length, answered.Count)
    End Sub

    Sub PressOK(ByVal d As Form)
        CType(d.AcceptButton, Button).PerformClick()
    End Sub

    Sub PressCancel(ByVal d As Form)
        CType(d.CancelButton, Button).PerformClick()
    End Sub

    ''' <summary>Types a path into a file dialog's file name box and presses its OK button.</summary>
    Function ChooseFile(ByVal path As String) As Action(Of Form)
        Return Sub(d)
                   d.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                   PressOK(d)
               End Sub
    End Function

    Sub OpenBmp(ByVal f As WelneBex.MainForm, ByVal path As String)
        Answer(AddressOf f.CmdOpenFile.PerformClick, ChooseFile(path))
    End Sub

    ''' <summary>A white picture with black dots, or the grey levels given for them.</summary>
    Function WriteBmp(ByVal name As String, ByVal w As Integer, ByVal h As Integer, ByVal dots As Point(), Optional ByVal greys As Integer() = Nothing) As String
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "welnebex-tests", name)
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(path))
        Using b As New Bitmap(w, h)
            Using g = Graphics.FromImage(b)
                g.Clear(Color.White)
            End Using
            For i = 0 To dots.Length - 1
                Dim grey = If(greys Is Nothing, 0, greys(i))
                b.SetPixel(dots(i).X, dots(i).Y, Color.FromArgb(grey, grey, grey))
            Next
            b.Save(path, Imaging.ImageFormat.Bmp)
        End Using
        Return path
    End Function

    ''' <summary>The numbers of the array in TextBox1: the size header first, then the data.</summary>
    Function Values(ByVal f As WelneBex.MainForm) As Integer()
        Dim t = f.TextBox1.Text
        Dim body = t.Substring(t.IndexOf("{") + 1, t.IndexOf("}") - t.IndexOf("{") - 1)
        Return body.Replace("_", "").Split(","c).Select(Function(v) CInt(v.Trim())).ToArray()
    End Function

    ''' <summary>length zeros, with at() read as pairs of index and value.</summary>
    Function Data(ByVal length As Integer, ByVal ParamArray at() As Integer) As Integer()
        Dim d(length - 1) As Integer
        For i = 0 To at.Length - 1 Step 2
            d(at(i)) = at(i + 1)
        Next
        Return d
    End Function

    ''' <summary>What PictureBox1 shows on the screen now.</summary>
    Function Preview(ByVal f As WelneBex.MainForm) As Bitmap
        Application.DoEvents()
        Dim r = f.PictureBox1.RectangleToScreen(f.PictureBox1.ClientRectangle)
        Dim b As New Bitmap(r.Width, r.Height)
        Using g = Graphics.FromImage(b)
            g.CopyFromScreen(r.Location, Point.Empty, r.Size)
        End Using
        Return b
    End Function

    Function Lit(ByVal preview As Bitmap, ByVal x As Integer, ByVal y As Integer) As Boolean
        Return preview.GetPixel(x, y).ToArgb() = Color.Yellow.ToArgb()
    End Function

    ''' <summary>Raises Click as the spinner does on Windows; Mono's NumericUpDown raises none.</summary>
    Sub RaiseClick(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub
End Module
