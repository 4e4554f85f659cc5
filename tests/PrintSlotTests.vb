''' <summary>Cropping into the print slots, removing from them, and the crop's own messages.</summary>
Public Class PrintSlotTests
    Private ReadOnly f As Global.EnjoyAlbum.FrmMain = Frm()

    Private Function Slot(ByVal n As Integer) As PictureBox
        Return Ctl(Of PictureBox)("PictureBox" & n)
    End Function

    ''' <summary>The thumbnails 10-17 and the print slots 18-25, as they hold their pictures now.</summary>
    Private Function SlotImages() As Image()
        ' Range(10, 16) yields 10 through 25, so index 0 is PictureBox10 and index 8 is
        ' PictureBox18.
        Return Ui(Function() Enumerable.Range(10, 16).Select(Function(n) Slot(n).Image).ToArray())
    End Function

    ''' <summary>
    ''' A press at the first point, one move and a release at the second point, all with the left
    ''' button; the move carries a click count of 0.
    ''' </summary>
    Private Sub Drag(ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer)
        Raise(f.PictureBox1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, x1, y1, 0))
        Raise(f.PictureBox1, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, x2, y2, 0))
        Raise(f.PictureBox1, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, x2, y2, 0))
    End Sub

    <Fact>
    Public Sub DraggingCropsThePhotoIntoTheNextEmptySlot()
        LoadAlbum()
        ' The ratio scales the view coordinates of the drag into image pixels, and each corner is
        ' rounded on its own, so for r = 2 the width is CInt(150) - CInt(50) = 100, not CInt(200 /
        ' r).
        Dim sngRatio As Single = Ui(Function() CSng(f.PictureBox1.Width / f.PictureBox2.Width))
        Dim intWidth As Integer = CInt(300 / sngRatio) - CInt(100 / sngRatio)
        Dim intFree As Integer = CInt(400 / sngRatio) - CInt(100 / sngRatio)
        ' Each mode is paired with the slot it should fill and the expected height: RadioButton2
        ' keeps the dragged rows 100 to 400, RadioButton16 a square of the dragged width,
        ' RadioButton17 three quarters of the width; slots 18, 19 and 20 fill in turn because
        ' every crop takes the next empty one.
        For Each mode In {Tuple.Create(f.RadioButton2, 18, intFree), Tuple.Create(f.RadioButton16, 19, intWidth), Tuple.Create(f.RadioButton17, 20, CInt(intWidth * 3.0F / 4.0F))}
            Ui(Sub() mode.Item1.Checked = True)
            Drag(100, 100, 300, 400)
            Assert.Equal(New Size(intWidth, mode.Item3), Ui(Function() Slot(mode.Item2).Image.Size))
            ' The print slot and the thumbnail eight numbers below it must both refer to the first
            ' photo in album order.
            Assert.Equal(AlbumOrder()(0), PictureNo(Slot(mode.Item2)))
            Assert.Equal(AlbumOrder()(0), PictureNo(Slot(mode.Item2 - 8)))
        Next
        Ui(Sub() f.RadioButton1.Checked = True)
    End Sub

    <Fact>
    Public Sub ASmallOrReversedDragIsRefusedWithTheCodesMessage()
        LoadAlbum()
        Ui(Sub() f.RadioButton2.Checked = True)
        ' The 5-pixel-wide rectangle must be refused as too small; the negative size makes Drag
        ' run from (300, 200) up and left to (100, 100), which must draw the direction message.
        For Each d In {Tuple.Create(New Rectangle(100, 100, 5, 100), "範囲指定が小さいです。"), Tuple.Create(New Rectangle(300, 200, -200, -100), "左上から右下に範囲指定して下さい")}
            Dim strMessage As String = ""
            UiModal(Sub() Drag(d.Item1.Left, d.Item1.Top, d.Item1.Right, d.Item1.Bottom), Sub(dlg) strMessage = CloseMessage(dlg))
            Assert.Contains(d.Item2, strMessage)
        Next
        ' No refused drag may fill the first print slot.
        Assert.Null(Ui(Function() f.PictureBox18.Image))
        Ui(Sub() f.RadioButton1.Checked = True)
    End Sub

    <Fact>
    Public Sub ThumbnailClickEmptiesItsSlotButton14AllAndANinthPickChangesNone()
        LoadAlbum()
        Ui(Sub() f.RadioButton2.Checked = True)
        For i As Integer = 1 To 8
            Drag(100, 100, 300, 200)
        Next
        Dim filled = SlotImages()
        Assert.DoesNotContain(Nothing, filled)
        ' With all eight slots full, a ninth crop must leave every image reference in the sixteen
        ' boxes unchanged.
        Drag(100, 100, 300, 200)
        Assert.Equal(filled, SlotImages())
        Raise(f.PictureBox12, "OnClick", EventArgs.Empty)
        ' Clicking thumbnail 12 must empty it and its print slot 20 while the neighbours 11, 13,
        ' 19 and 21 keep their pictures; Button14 then clears all sixteen.
        Assert.Equal({True, False, True, True, False, True}, Ui(Function() {11, 12, 13, 19, 20, 21}.Select(Function(n) Slot(n).Image IsNot Nothing).ToArray()))
        Raise(f.Button14, "OnClick", EventArgs.Empty)
        Assert.All(SlotImages(), Sub(img) Assert.Null(img))
        Ui(Sub() f.RadioButton1.Checked = True)
    End Sub
End Class
