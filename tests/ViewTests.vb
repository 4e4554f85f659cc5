''' <summary>The grids and the enlarged, turned view.</summary>
Public Class ViewTests
    Private ReadOnly f As Global.EnjoyAlbum.FrmMain = Frm()

    Private Function Cells() As PictureBox()
        ' PictureBox 1, 3, 4 and 5 plus 27 through 58 make 36 cells, enough for the 6 by 6 grid.
        Return New Integer() {1, 3, 4, 5}.Concat(Enumerable.Range(27, 32)).Select(Function(n) Ctl(Of PictureBox)("PictureBox" & n)).ToArray()
    End Function

    <Theory>
    <InlineData(8, 2)>
    <InlineData(6, 3)>
    <InlineData(7, 4)>
    <InlineData(21, 5)>
    <InlineData(22, 6)>
    Public Sub EachGridButtonLaysOutItsCellsAndTheNextPageFillsThem(ByVal intButton As Integer, ByVal intSide As Integer)
        LoadAlbum()
        Raise(Ctl(Of Button)("Button" & intButton), "OnClick", EventArgs.Empty)
        Dim shown = Ui(Function() Cells().Where(Function(p) p.Visible).ToArray())
        ' Exactly side² visible cells with side distinct lefts and side distinct tops form a full
        ' square grid, whose top-left corner must sit where PictureBox1 starts.
        Assert.Equal(intSide * intSide, shown.Length)
        Assert.Equal(intSide, Ui(Function() shown.Select(Function(p) p.Left).Distinct().Count()))
        Assert.Equal(intSide, Ui(Function() shown.Select(Function(p) p.Top).Distinct().Count()))
        Assert.Equal(New Point(146, 3), Ui(Function() New Point(shown.Min(Function(p) p.Left), shown.Min(Function(p) p.Top))))
        WhileOpenElsewhere(Global.EnjoyAlbum.ToaFolder("bmpimage"), Sub() Ui(Sub() f.Button3.PerformClick()))
        Dim inReadingOrder = Ui(Function() shown.OrderBy(Function(p) p.Top).ThenBy(Function(p) p.Left).ToArray())
        ' Read top to bottom and then left to right, the cells must follow album order, with 0
        ' expected for cells past the last photo.
        Assert.Equal(AlbumOrder().Concat(Enumerable.Repeat(0, 30)).Take(intSide * intSide).ToArray(), inReadingOrder.Select(Function(p) PictureNo(p)).ToArray())
    End Sub

    ''' <summary>Which corners of the enlarged view hold the photo, clockwise from the top left.</summary>
    Private Function PhotoCorners() As String
        Return Ui(Function()
                      ' Five pixels in from each corner, a pixel matching the form's BackColor
                      ' counts as empty ("-") and any other as photo ("P"); "PP--" means the photo
                      ' covers the top two corners only.
                      Dim bmp = CType(f.PictureBox9.Image, Bitmap)
                      Dim corners = {New Point(5, 5), New Point(bmp.Width - 6, 5), New Point(bmp.Width - 6, bmp.Height - 6), New Point(5, bmp.Height - 6)}
                      Return String.Concat(corners.Select(Function(c) If(bmp.GetPixel(c.X, c.Y).ToArgb() = f.BackColor.ToArgb(), "-", "P")))
                  End Function)
    End Function

    <Fact>
    Public Sub PressingShowsThePhotoEnlargedOrTurnedAndReleasingHidesIt()
        LoadAlbum()
        ' With CheckBox2 off, releasing the button must hide the view; it is turned back on
        ' afterwards because the next test expects it checked.
        Ui(Sub() f.CheckBox2.Checked = False)
        ' RadioButton1 must put the photo over the top corners, RadioButton14 over the right pair
        ' and RadioButton15 over the left pair.
        For Each mode In {Tuple.Create(f.RadioButton1, "PP--"), Tuple.Create(f.RadioButton14, "-PP-"), Tuple.Create(f.RadioButton15, "P--P")}
            Ui(Sub() mode.Item1.Checked = True)
            Raise(f.PictureBox1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 50, 50, 0))
            Assert.True(Ui(Function() f.PictureBox9.Visible))
            Assert.Equal(mode.Item2, PhotoCorners())
            Raise(f.PictureBox1, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 50, 50, 0))
            Assert.False(Ui(Function() f.PictureBox9.Visible))
        Next
        Ui(Sub() f.CheckBox2.Checked = True)
        Ui(Sub() f.RadioButton1.Checked = True)
    End Sub

    <Fact>
    Public Sub AKeptEnlargedViewStaysAfterTheReleaseAndAClickOnItClosesIt()
        LoadAlbum()
        ' The test starts from CheckBox2 checked, under which the view must stay after the release
        ' until a click on PictureBox9 hides it.
        Assert.True(Ui(Function() f.CheckBox2.Checked))
        Raise(f.PictureBox1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 50, 50, 0))
        Assert.True(Ui(Function() f.PictureBox9.Visible))
        Raise(f.PictureBox1, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 50, 50, 0))
        Assert.True(Ui(Function() f.PictureBox9.Visible))
        Raise(f.PictureBox9, "OnClick", EventArgs.Empty)
        Assert.False(Ui(Function() f.PictureBox9.Visible))
    End Sub
End Class
