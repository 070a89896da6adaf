''' <summary>
''' Checks what Load puts on the main form (four packing modes, four scan orders, eight fonts, the
''' font name and the 320 limit) and that the menu item shows FormMsg modally until OK is pressed.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub LoadFillsTheListsOfTheMainForm()
        ' Uses the project's default instance, which this test disposes itself.
        Dim f = WelneBex.My.MyProject.Forms.MainForm
        f.Show()
        Application.DoEvents()
        Assert.Equal(4, f.ComboBox1.Items.Count)
        Assert.Equal(4, f.ComboBox2.Items.Count)
        Assert.Equal(8, f.ComboBoxFont.Items.Count)
        Assert.Equal(f.TextBox2.Font.ToString(), f.LabHzkName.Text)
        Assert.Contains("320", f.Label4.Text)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub MenuItemOpensFormMsgAndOkClosesIt()
        Using f = ShowMainForm()
            Dim shown As Form = Nothing
            Dim text As String = Nothing
            Answer(AddressOf f.zalbemexToolStripMenuItem.PerformClick,
                   Sub(d)
                       shown = d
                       text = d.Controls.OfType(Of Label)().Single().Text
                       PressOK(d)
                   End Sub)
            Assert.IsType(Of WelneBex.FormMsg)(shown)
            ' After OK, the dialog is no longer visible.
            Assert.False(shown.Visible)
            Dim info = WelneBex.My.MyProject.Application.Info
            Assert.Equal(info.Title & " " & info.Version.ToString(), text)
        End Using
    End Sub
End Class
