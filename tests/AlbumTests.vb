''' <summary>Loading an album, paging, picking into the selection folder, shrinking.</summary>
Public Class AlbumTests
    ''' <summary>
    ''' xUnit builds a new class instance for each test, but Frm hands back the one cached form, so
    ''' every test acts on the same running form and inherits the state earlier tests left in it.
    ''' </summary>
    Private ReadOnly f As Global.EnjoyAlbum.FrmMain = Frm()

    <Fact>
    Public Sub DroppingAPictureLoadsItsFolderAsTheAlbum()
        LoadAlbum(True)
        ' Work-folder names are the write day, an underscore and the original name, so AlbumOrder
        ' can read the picture number at index 10, e.g. "20261201_p3.png" gives 3.
        Dim names = New IO.DirectoryInfo(Global.EnjoyAlbum.ToaFolder("bmpimage")).GetFiles().Select(Function(fi) fi.Name).OrderBy(Function(s) s).ToArray()
        Assert.Equal(New String() {"20261201_p1.png", "20261201_p2.png", "20261201_p3.png", "20261202_p4.png", "20261202_p5.png", "20261202_p6.png"}, names)
        ' False sorts before True, so "全ての写真" (five characters) comes first and the ten-character
        ' dates follow in text order.
        Assert.Equal(New String() {"全ての写真", "2026/12/01", "2026/12/02"}, Ui(Function() f.ComboBox1.Items.Cast(Of String).OrderBy(Function(s) s.Length > 5).ThenBy(Function(s) s).ToArray()))
        Assert.Equal("6", Ui(Function() f.TextBox2.Text))
        ' PictureNo identifies a picture by its colour, so this checks that the first box shows
        ' the first picture of the work folder.
        Assert.Equal(AlbumOrder()(0), PictureNo(f.PictureBox1))
    End Sub

    <Fact>
    Public Sub OpeningAPhotoByTheDialogLoadsItsFolderAsTheAlbum()
        Dim strDir As String = LoadAlbum()
        Dim chooseP3 As Action(Of Form) = Sub(dlg)
                                              ' The drop-down combo box is the dialog's file name
                                              ' field, so it takes a full path.
                                              dlg.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = IO.Path.Combine(strDir, "p3.png")
                                              dlg.Controls.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                                          End Sub
        ' p3 is chosen while every picture is held open elsewhere, yet the whole folder of six
        ' must still load.
        WhileOpenElsewhere(strDir, Sub() UiModal(Sub() Raise(f.Button2, "OnClick", EventArgs.Empty), chooseP3))
        Assert.Equal(6, AlbumOrder().Length)
        Assert.Equal("6", Ui(Function() f.TextBox2.Text))
        Assert.Equal(AlbumOrder()(0), PictureNo(f.PictureBox1))
    End Sub

    <Fact>
    Public Sub PagingForwardAndBackInTheTwoByTwoGrid()
        LoadAlbum()
        Dim order = AlbumOrder()
        Raise(f.Button8, "OnClick", EventArgs.Empty)
        Ui(Sub() f.Button4.PerformClick())
        Assert.Equal("5", Ui(Function() f.TextBox1.Text))
        ' Paging forward from 1 in a grid of four lands on 5, where only pictures 5 and 6 remain,
        ' so the last two boxes are empty and read 0.
        Assert.Equal({order(4), order(5), 0, 0}, {PictureNo(f.PictureBox1), PictureNo(f.PictureBox3), PictureNo(f.PictureBox4), PictureNo(f.PictureBox5)})
        Ui(Sub() f.Button3.PerformClick())
        Assert.Equal("1", Ui(Function() f.TextBox1.Text))
        Assert.Equal(order.Take(4).ToArray(), {PictureNo(f.PictureBox1), PictureNo(f.PictureBox3), PictureNo(f.PictureBox4), PictureNo(f.PictureBox5)})
    End Sub

    <Fact>
    Public Sub RightClickPicksThePictureForPrintAndSelection()
        LoadAlbum()
        Raise(f.Button16, "OnClick", EventArgs.Empty)
        ' A right click at (10,10) inside the first grid cell.
        Raise(f.PictureBox1, "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, 10, 10, 0))
        Assert.Equal(AlbumOrder()(0), PictureNo(f.PictureBox18))
        Assert.NotNull(Ui(Function() f.PictureBox10.Image))
        Dim picked = IO.Directory.GetFiles(Global.EnjoyAlbum.ToaFolder("tempimage"))
        Assert.Single(picked)
        ' The copy keeps the work-folder name, ending in "_p" and the picture number.
        Assert.EndsWith("_p" & AlbumOrder()(0) & ".png", picked(0))
        Assert.Equal("1", Ui(Function() f.TextBox6.Text))
    End Sub

    <Fact>
    Public Sub ShrinkingWritesJpegsOfTheChosenSize()
        ' As at start, before any album is loaded: the shrink does nothing.
        f.GetType().GetField("gstrOrigPath", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(f, Nothing)
        ' Ui uses Invoke, which waits for the handler, so this line would hang if a dialog opened
        ' here.
        Raise(f.Button18, "OnClick", EventArgs.Empty)
        Dim strDir As String = LoadAlbum()
        Raise(f.Button19, "OnClick", EventArgs.Empty)
        Ui(Sub() f.RadioButton9.Checked = True)
        Dim strMessage As String = ""
        ' The shrink opens one message box; CloseMessage gathers its text and closes it so the
        ' click can return.
        WhileOpenElsewhere(strDir, Sub() UiModal(Sub() Raise(f.Button18, "OnClick", EventArgs.Empty), Sub(dlg) strMessage = CloseMessage(dlg)))
        Assert.Contains("縮小変換が完了しました。", strMessage)
        Raise(f.PictureBox1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 50, 50, 0))
        Assert.Equal(AlbumOrder()(0), PictureNo(f.PictureBox9))
        Raise(f.PictureBox9, "OnClick", EventArgs.Empty)
        Dim shrunk = IO.Directory.GetFiles(Global.EnjoyAlbum.ToaFolder("resizeimage"))
        Assert.Equal(6, shrunk.Length)
        Using img As Image = Image.FromFile(shrunk(0))
            ' The size set by RadioButton9, whatever the 160x120 originals were.
            Assert.Equal(New Size(320, 240), img.Size)
            Assert.Equal(Imaging.ImageFormat.Jpeg.Guid, img.RawFormat.Guid)
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingADayPagesThroughThatDayOnly()
        LoadAlbum()
        Raise(f.Button8, "OnClick", EventArgs.Empty)
        Ui(Sub() f.ComboBox1.SelectedItem = "2026/12/02")
        Ui(Sub() f.Button3.PerformClick())
        ' The second day holds only three pictures, so the fourth box is empty and reads 0.
        Assert.Equal(AlbumOrder("20261202").Concat({0}).ToArray(), {PictureNo(f.PictureBox1), PictureNo(f.PictureBox3), PictureNo(f.PictureBox4), PictureNo(f.PictureBox5)})
        Ui(Sub() f.ComboBox1.SelectedItem = "全ての写真")
        Ui(Sub() f.Button3.PerformClick())
        ' Going back to all pictures restores the first four of the full order.
        Assert.Equal(AlbumOrder().Take(4).ToArray(), {PictureNo(f.PictureBox1), PictureNo(f.PictureBox3), PictureNo(f.PictureBox4), PictureNo(f.PictureBox5)})
    End Sub
End Class
