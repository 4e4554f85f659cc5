Imports System.Drawing.Printing

''' <summary>Printing 2, 3 and 8 frames through Form2, onto a preview of the page.</summary>
Public Class PrintTests
    Private ReadOnly f As Global.EnjoyAlbum.FrmMain = Frm()
    ''' <summary>
    ''' One colour per print slot 18 to 25 lets the preview page show, by colour alone, which slots
    ''' were drawn.
    ''' </summary>
    Private ReadOnly SlotColors() As Color = {Color.Red, Color.Lime, Color.Blue, Color.Yellow, Color.Cyan, Color.Orange, Color.Purple, Color.Brown}

    ''' <summary>Presses a print button with a preview in place of the printer; the page, if any.</summary>
    Private Function PrintPreview(ByVal intButton As Integer, ByVal ParamArray onDialogs() As Action(Of Form)) As Bitmap
        Dim preview As New PreviewPrintController()
        ' With the preview controller on PrintDocument1, the printed page is rendered into
        ' preview.GetPreviewPageInfo() instead of going to a printer.
        Ui(Sub() f.PrintDocument1.PrintController = preview)
        UiModal(Sub() Raise(Ctl(Of Button)("Button" & intButton), "OnClick", EventArgs.Empty), onDialogs)
        Dim pages = preview.GetPreviewPageInfo()
        ' An empty page list means nothing was printed, as after a cancel; otherwise only the
        ' first page is returned.
        Return If(pages.Length = 0, Nothing, CType(pages(0).Image, Bitmap))
    End Function

    Private Shared Sub ChoosePrinter(ByVal dlg As Form, ByVal strPrinter As String, ByVal strButton As String)
        ' The printer must be offered in the dialog's first ListBox; it is then selected and the
        ' button with the given caption is clicked.
        Assert.Contains(strPrinter, dlg.Controls.OfType(Of ListBox).First().Items.Cast(Of String))
        dlg.Controls.OfType(Of ListBox).First().SelectedItem = strPrinter
        dlg.Controls.OfType(Of Button).First(Function(b) b.Text = strButton).PerformClick()
    End Sub

    <Theory>
    <InlineData(10, 2)>
    <InlineData(12, 3)>
    <InlineData(13, 8)>
    Public Sub EachLayoutPrintsItsFirstSlotsOnOnePage(ByVal intButton As Integer, ByVal intFrames As Integer)
        ' Every print slot gets a 400 by 300 bitmap of its own colour, so each frame fills a
        ' large, plain area of the page.
        For i As Integer = 0 To 7
            Dim bmp As New Bitmap(400, 300)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(SlotColors(i))
            End Using
            Dim pic = Ctl(Of PictureBox)("PictureBox" & (18 + i))
            Ui(Sub()
                   pic.SizeMode = PictureBoxSizeMode.AutoSize
                   pic.Image = bmp
               End Sub)
        Next
        Dim page = PrintPreview(intButton, Sub(dlg) ChoosePrinter(dlg, "PDF", "OK"))
        Dim printed As New HashSet(Of Integer)
        ' Sampling every fourth pixel both ways keeps the scan short, and a solid frame still
        ' covers many samples.
        For x As Integer = 0 To page.Width - 1 Step 4
            For y As Integer = 0 To page.Height - 1 Step 4
                printed.Add(page.GetPixel(x, y).ToArgb())
            Next
        Next
        ' Where keeps the order of SlotColors, so only the first intFrames colours may appear:
        ' button 12 must print red, lime and blue but no yellow.
        Assert.Equal(SlotColors.Take(intFrames).ToArray(), SlotColors.Where(Function(c) printed.Contains(c.ToArgb())).ToArray())
        ' Magenta must appear somewhere on the page, though no slot holds it.
        Assert.Contains(Color.Magenta.ToArgb(), printed)
    End Sub

    <Fact>
    Public Sub PrintingToThePdfPrinterWritesOnePage()
        Dim strPdfDir As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        ' Files already in the PDF folder are noted so that only a file written by this print
        ' counts.
        Dim before = If(IO.Directory.Exists(strPdfDir), IO.Directory.GetFiles(strPdfDir), New String() {})
        ' StandardPrintController sends the job through the real printing path instead of a
        ' preview.
        Ui(Sub() f.PrintDocument1.PrintController = New StandardPrintController())
        UiModal(Sub() Raise(f.Button13, "OnClick", EventArgs.Empty), Sub(dlg) ChoosePrinter(dlg, "PDF", "OK"))
        Dim pdf() As String = {}
        ' Polls up to 300 times at 100 ms for a new, non-empty file, then waits another 500 ms so
        ' its writer can finish.
        For i As Integer = 1 To 300
            If IO.Directory.Exists(strPdfDir) Then pdf = IO.Directory.GetFiles(strPdfDir).Except(before).ToArray()
            If pdf.Length > 0 AndAlso New IO.FileInfo(pdf(0)).Length > 0 Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Threading.Thread.Sleep(500)
        ' ISO-8859-1 maps each byte to one character, so the binary PDF can be searched as text;
        ' Single fails on zero or several new files.
        Dim strPdf As String = Text.Encoding.GetEncoding("ISO-8859-1").GetString(IO.File.ReadAllBytes(pdf.Single()))
        ' The \b stops /Pages from matching, so exactly one page object must be present.
        Assert.Single(Text.RegularExpressions.Regex.Matches(strPdf, "/Type\s*/Page\b"))
    End Sub

    <Fact>
    Public Sub CancelOrNoPrinterPrintsNothing()
        ' Cancel in the printer dialog must print nothing; pressing OK with no printer chosen must
        ' also print nothing and raise a message, which the second callback captures and closes.
        Assert.Null(PrintPreview(10, Sub(dlg) ChoosePrinter(dlg, "PDF", "キャンセル")))
        Dim strMessage As String = ""
        Assert.Null(PrintPreview(13, Sub(dlg) dlg.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick(),
                                 Sub(dlg) strMessage = CloseMessage(dlg)))
        Assert.Contains("プリンターを選択して下さい。", strMessage)
    End Sub
End Class
