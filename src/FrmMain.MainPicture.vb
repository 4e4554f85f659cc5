' Handles the form's main picture area. Dropping an image file empties the preview boxes and
' copies or resizes every image in that file's folder into the bmpimage work folder under a date
' prefix. It then fills ComboBox1 with the distinct dates and shows the first copy, scaled into
' PictureBox1 by way of PictureBox2. DispPic2toPic1 stores the fit scale in gsngRatioP1, which the
' mouse handlers divide by to turn screen points into image points. A left-button drag on
' PictureBox1 either calls DispPic2toPic9 with a mode or draws a dashed selection whose corners go
' to DrawSquerePrintImage. FrmMain_Load sets the defaults the other handlers rely on.
Imports System.Drawing.Printing
Imports System.IO
Imports Microsoft.VisualBasic.FileIO.FileSystem


Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Compared with "00" in FrmMain_Load and DispPic2toPic1; that value selects the evaluation
    ''' title and the overlay text on the displayed image.
    ''' </summary>
    Public gstrLicense As String

    ''' <summary>
    ''' Screen coordinates of the left-button press on PictureBox1, kept unscaled so MouseMove can
    ''' draw the rubber-band rectangle from the press point.
    ''' </summary>
    Dim gintDspXposStart As Integer
    Dim gintDspYposStart As Integer
    ''' <summary>
    ''' Press and release points converted to image coordinates by dividing by gsngRatioP1, read
    ''' later by DrawSquerePrintImage.
    ''' </summary>
    Dim gintXposStart As Integer
    Dim gintYposStart As Integer
    Dim gintXposEnd As Integer
    Dim gintYposEnd As Integer
    Dim gintSaveNo As Integer
    ''' <summary>
    ''' Scale from image pixels to PictureBox1 pixels, set by DispPic2toPic1; FrmMain_Load starts it
    ''' and the P3 to P5 ratios at 1.
    ''' </summary>
    Dim gsngRatioP1 As Single
    Dim gsngRatioP3 As Single
    Dim gsngRatioP4 As Single
    Dim gsngRatioP5 As Single

    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents RadioButton14 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton15 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton17 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton16 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox

    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub


    'ドラッグドロップ＝－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    'ドラッグドロップ＝－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    Private Sub PictureBox1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox1.DragDrop

        ' Only the first dropped file decides the folder; any other dropped files are ignored.
        Dim files() As String
        Dim i As Integer
        Dim strExeKey As String, strDirName As String
        files = e.Data.GetData(DataFormats.FileDrop)
        ' The extension test uses the last four characters and matches only the all-lower or
        ' all-upper spellings listed below, so a mixed-case or four-letter extension falls through
        ' to Case Else and nothing happens.
        strExeKey = files(0).Substring(files(0).Length - 4)  '右から４文字、小文字'
        strDirName = ""

        Select Case strExeKey
            Case ".jpg", ".JPG", ".bmp", ".BMP", ".png", ".PNG", ".dcm", ".DCM"

                Dim strSplit As String()

                ' The folder is rebuilt from every part but the last, keeping a trailing
                ' separator; for example, C:\a\b.jpg gives C:\a\. A name with no separator leaves
                ' strDirName empty, and the handler leaves early.
                strSplit = files(0).Split(IO.Path.DirectorySeparatorChar)
                If LBound(strSplit) < UBound(strSplit) Then
                    For i = LBound(strSplit) To UBound(strSplit) - 1
                        strDirName = strDirName & strSplit(i) & IO.Path.DirectorySeparatorChar
                    Next
                End If

                If Len(strDirName) = 0 Then Exit Sub

                ' Every preview box's image is disposed before it is cleared, so the files behind
                ' the old images are released before the work folder is emptied below.
                PictureBox1.Image?.Dispose()
                PictureBox1.Image = Nothing
                PictureBox2.Image?.Dispose()
                PictureBox2.Image = Nothing
                PictureBox3.Image?.Dispose()
                PictureBox3.Image = Nothing
                PictureBox6.Image?.Dispose()
                PictureBox6.Image = Nothing

                PictureBox4.Image?.Dispose()
                PictureBox4.Image = Nothing
                PictureBox7.Image?.Dispose()
                PictureBox7.Image = Nothing

                PictureBox5.Image?.Dispose()
                PictureBox5.Image = Nothing
                PictureBox8.Image?.Dispose()
                PictureBox8.Image = Nothing
                Button14.PerformClick()

                ' PictureBox1 is resized to the form before DispPic2toPic1 runs, because that
                ' method derives gsngRatioP1 from PictureBox1's current size.
                PictureBox1.Width = Me.Width - 160
                PictureBox1.Height = Me.Height - 30
                TextBox1.Text = "0"
                TextBox2.Text = "0"

                ' The drop handler always starts in one-image mode, so only the "11" branch of the
                ' display loop below applies unless gstrMode changes in between.
                gstrMode = "11"

                '①選択された「写真」のフォルダから
                '　画像ファイル「JPG,BMP,PNG」をコピーする'
                Dim pstrFolder As String
                pstrFolder = ToaFolder("bmpimage")
                ' The work folder must exist before DeleteFiles and the DirectoryInfo listing
                ' below enumerate it, since listing a missing directory throws.
                Directory.CreateDirectory(pstrFolder)
                Dim strPrnPath As String
                strPrnPath = ""
                strPrnPath = strDirName
                gstrOrigPath = strDirName

                ' When the dropped file already lives in the work folder, that folder is not
                ' emptied, since that would delete the source images; the copy loop then only
                ' counts them (see TAGMAKE1).
                If strDirName = ToaFolder("bmpimage") Then

                Else
                    DeleteFiles(ToaFolder("bmpimage"))               ' 空フォルダ作成 '    '
                End If

                If Len(strPrnPath) < 2 Then Exit Sub

                Dim pstrData(10) As String
                Dim pstrDateArray(100) As String
                Dim pred As Integer, pwid As Integer
                Dim rec1 As Integer
                Dim rec2 As Integer
                Dim PageNo As Integer
                Dim strvalue1 As String

                PageNo = 1
                rec1 = 0
                rec2 = 0

                ' The checked size option sets the target size of PictureBox26. RadioButton11
                ' gives 0 by 0, so images are copied unchanged; RadioButton12 gives 1600 by 1200
                ' and RadioButton13 gives 1024 by 768, and both take the resize path below because
                ' their widths are at least 1000.
                If RadioButton11.Checked = True Then
                    pwid = 0
                    pred = 0
                End If
                If RadioButton12.Checked = True Then
                    pwid = 1600
                    pred = 1200
                End If
                If RadioButton13.Checked = True Then
                    pwid = 1024
                    pred = 768
                End If

                PictureBox26.Width = pwid          '表示写真を指定する'
                PictureBox26.Height = pred          '表示写真を指定する'

                ' With AutoSize, PictureBox2 takes the exact size of each loaded image, and
                ' DispPic2toPic1 uses that size as the image size.
                PictureBox2.SizeMode = PictureBoxSizeMode.AutoSize

                Dim myIndex As Integer
                ' Slots 1 to 100 hold the distinct modification dates in first-seen order; slot 0
                ' is not used. Dates beyond the hundredth distinct one are not recorded.
                For myIndex = 1 To 100
                    pstrDateArray(myIndex) = ""
                Next

                '　総写真点数'
                Dim ri2 As Integer
                ' This first figure counts every file directly in the folder, images or not; it is
                ' replaced at the end by the number of images actually handled.
                ri2 = System.IO.Directory.GetFiles(strPrnPath).Length  'SUBﾌｫﾙﾀﾞを含んでいない。'
                TextBox2.Text = ri2

                Label2.Text = "読込中"
                '　複数の処理'
                i = 0   '　累積件数'

                Dim myDirInfo1 As New IO.DirectoryInfo(strPrnPath)
                Dim myFileInfo1 As IO.FileInfo

                For Each myFileInfo1 In myDirInfo1.GetFiles()

                    strvalue1 = myFileInfo1.Extension
                    'gif, dicomは、忘れる'
                    Select Case strvalue1
                        Case ".bmp", ".jpg", ".png", ".BMP", ".JPG", ".PNG"
                            If strDirName = ToaFolder("bmpimage") Then
                                GoTo TAGMAKE1
                            End If

                            ' The file's last-write time, formatted as an eight-digit yyyyMMdd
                            ' string, becomes both the grouping key for ComboBox1 and the name
                            ' prefix of the copy, so copies sort by date in the work folder.
                            Dim strDate As Date
                            strDate = IO.File.GetLastWriteTime(myFileInfo1.FullName)

                            pstrData(2) = Format(strDate, "yyyyMMdd")
                            ' The date is stored in the first empty slot unless an earlier slot
                            ' already holds it, which keeps the list free of duplicates.
                            For myIndex = 1 To 100
                                If Len(pstrDateArray(myIndex)) = 0 Then
                                    pstrDateArray(myIndex) = pstrData(2)
                                    Exit For
                                Else
                                    If pstrDateArray(myIndex) = pstrData(2) Then
                                        Exit For
                                    End If
                                End If
                            Next
                            ' For the sized options, each image is loaded from a memory copy of
                            ' its bytes, so the source file is not held open. DispPic2toPic26 is
                            ' then given the target path, which is the work folder plus the date
                            ' prefix, an underscore and the original name.
                            If pwid >= 1000 Then
                                PictureBox2.Image?.Dispose()
                                PictureBox2.Image = Nothing
                                Dim fst As New System.IO.MemoryStream(System.IO.File.ReadAllBytes(myFileInfo1.FullName))
                                PictureBox2.Image = System.Drawing.Image.FromStream(fst)
                                DispPic2toPic26(pstrFolder & pstrData(2) & "_" & myFileInfo1.Name)

                            Else
                                ' An existing copy with the same prefixed name is overwritten.
                                System.IO.File.Copy(myFileInfo1.FullName, ToaFolder("bmpimage") & pstrData(2) & "_" & myFileInfo1.Name, True)
                            End If

                            '　ファイル明細エリア'          ' 選択された写真のコピー数
TAGMAKE1:                   i = i + 1
                        Case Else
                            GoTo TAGMAKE2
                    End Select
' Non-image files jump here without being counted, so i counts only image files; DoEvents lets
' TextBox1 repaint as a progress figure during a long copy.
TAGMAKE2:
                    TextBox1.Text = i
                    Application.DoEvents()
                Next myFileInfo1

                'ComboBox1にすべてのフォルダー名を表示する'
                With ComboBox1
                    .Items.Clear()
                    .Items.Add("全ての写真")
                    For myIndex = 1 To 100
                        ' Only filled slots have eight characters. Each is reshaped from yyyyMMdd
                        ' to yyyy/MM/dd before it is added, so the combo entries follow the first
                        ' entry, which selects all photos.
                        If Len(pstrDateArray(myIndex)) = 8 Then
                            pstrDateArray(myIndex) = GetLeftString(pstrDateArray(myIndex), 4) & "/" & Mid(pstrDateArray(myIndex), 5, 2) & "/" & GetRightString(pstrDateArray(myIndex), 2)
                            .Items.Add(pstrDateArray(myIndex))
                        End If
                    Next
                    .Text = "全ての写真"
                End With

                Label2.Text = "表示No"

                ' PageNo becomes 1 when any image was handled and 0 otherwise. Since rec2 starts
                ' at 1, a PageNo of 0 means the loop below displays nothing.
                If i >= 1 Then
                    TextBox1.Text = "1"
                Else
                    TextBox1.Text = "0"
                End If
                TextBox2.Text = i
                rec2 = 1
                PageNo = Val(TextBox1.Text & "")

                Dim myDirInfo As New IO.DirectoryInfo(ToaFolder("bmpimage"))
                Dim myFileInfo As IO.FileInfo

                ' rec2 numbers the image files of the work folder in listing order, starting at 1.
                ' In mode "11", only the file whose number equals PageNo is shown.
                For Each myFileInfo In myDirInfo.GetFiles()

                    strvalue1 = myFileInfo.Extension
                    Select Case strvalue1
                        Case ".bmp", ".jpg", ".png", ".BMP", ".JPG", ".PNG"
                            '     ＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝
                            Select Case gstrMode
                                Case "11"                                   '１枚表示の場合、1,5,9...枚目の作成
                                    If rec2 = PageNo Then                   '1枚目'
                                        DispOneImagePic2(myFileInfo.FullName)            '１枚目'
                                        DispPic2toPic1(myFileInfo.FullName)
                                    End If
                                    rec2 = rec2 + 1
                                ' Modes "21" and "12" also show the next file in PictureBox6 and
                                ' PictureBox3; mode "22" fills four positions, PageNo to PageNo+3,
                                ' through the Pic2, Pic6, Pic7 and Pic8 routines.
                                Case "21"
                                    If rec2 = PageNo Then                   '1枚目'
                                        DispOneImagePic2(myFileInfo.FullName)                                '１枚目'
                                        DispPic2toPic1(myFileInfo.FullName)
                                    End If
                                    If rec2 = PageNo + 1 Then                                               '2枚目
                                        DispOneImagePic6(myFileInfo.FullName)
                                        DispPic6toPic3(myFileInfo.FullName)
                                    End If
                                    rec2 = rec2 + 1
                                Case "12"
                                    If rec2 = PageNo Then                   '1枚目'
                                        DispOneImagePic2(myFileInfo.FullName)                                '１枚目'
                                        DispPic2toPic1(myFileInfo.FullName)
                                    End If
                                    If rec2 = PageNo + 1 Then                                               '2枚目
                                        DispOneImagePic6(myFileInfo.FullName)
                                        DispPic6toPic3(myFileInfo.FullName)
                                    End If
                                    rec2 = rec2 + 1
                                Case "22"
                                    If rec2 = PageNo Then                   '1枚目'
                                        DispOneImagePic2(myFileInfo.FullName)                                '１枚目'
                                        DispPic2toPic1(myFileInfo.FullName)
                                    End If
                                    If rec2 = PageNo + 1 Then                                               '2枚目
                                        DispOneImagePic6(myFileInfo.FullName)
                                        DispPic6toPic3(myFileInfo.FullName)
                                    End If
                                    If rec2 = PageNo + 2 Then                                               '3枚目
                                        DispOneImagePic7(myFileInfo.FullName)
                                        DispPic7toPic4(myFileInfo.FullName)
                                    End If
                                    If rec2 = PageNo + 3 Then                                               '4枚目
                                        DispOneImagePic8(myFileInfo.FullName)
                                        DispPic8toPic5(myFileInfo.FullName)
                                    End If
                                    rec2 = rec2 + 1
                            End Select

                        Case Else

                    End Select
                Next myFileInfo
TAGEND1:

            Case Else

        End Select


    End Sub


    '       DragEnterイベントハンドラー'
    'ドラッグドロップ＝－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    'ドラッグドロップ＝－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    Private Sub PictureBox1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox1.DragEnter
        'コントロール内にドラッグされたとき実行される'
        'ドラッグされているデータ形式を調べる'
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            'ドラッグされているデータがファイルならコピーが可能であることを返す'
            e.Effect = DragDropEffects.Copy
        Else
            'ファイル以外ならコピーできないようにする'
            e.Effect = DragDropEffects.None
        End If
    End Sub

    'マウスの左ボタンが押されたとき(MouseMoveイベントのサブルーチンを使って判定させるような)'
    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown

        ' Both the displayed image and its source in PictureBox2 must exist, because the selection
        ' is measured against them.
        If PictureBox1.Image Is Nothing Then Exit Sub
        If PictureBox2.Image Is Nothing Then Exit Sub

        ' A right press does nothing here; the right button's work happens on release in
        ' PictureBox1_MouseUp.
        If e.Button = MouseButtons.Right Then
        Else
            ' RadioButton1, RadioButton14 and RadioButton15 each call DispPic2toPic9 at the press
            ' with "ALL", "R90" or "L90". Otherwise the press starts a selection.
            If RadioButton1.Checked = True Then
                DispPic2toPic9("ALL")
                ''''------------------------------'   
            ElseIf RadioButton14.Checked = True Then
                DispPic2toPic9("R90")
                ''''------------------------------'   
            ElseIf RadioButton15.Checked = True Then
                DispPic2toPic9("L90")
                ''''------------------------------'     
            Else
                'イメージ表示'
                gintXposStart = e.X / gsngRatioP1
                gintYposStart = e.Y / gsngRatioP1
                gintDspXposStart = e.X
                gintDspYposStart = e.Y
            End If

        End If
    End Sub

    'マウスが動いたとき'
    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove

        Dim g As Graphics
        Dim p As Pen
        Dim dspHeight As Integer

        If PictureBox1.Image Is Nothing Then Exit Sub
        If PictureBox2.Image Is Nothing Then Exit Sub

        If e.Button = MouseButtons.Right Then
        Else
            If RadioButton1.Checked = True Then
            ElseIf RadioButton14.Checked = True Then
            ElseIf RadioButton15.Checked = True Then
            Else
                'マウスの左ボタンが押されていれば'
                If e.Button = MouseButtons.Left Then

                    'Graphicsオブジェクトを作成'
                    g = PictureBox1.CreateGraphics()
                    p = New Pen(Color.Magenta, 3)
                    p.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash   '鎖線を指定
                    'まず再描画する'
                    PictureBox1.Refresh()
                    ' The height for the 4:3 shape is three quarters of the dragged width; for
                    ' example, a drag 200 pixels to the right gives 150.
                    dspHeight = (e.X - gintDspXposStart) * 3 / 4
                    '長方形を描く'
                    If RadioButton2.Checked = True Then
                        g.DrawRectangle(p, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.Y - gintDspYposStart)
                    ElseIf RadioButton16.Checked = True Then
                        g.DrawRectangle(p, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.X - gintDspXposStart)
                    ElseIf RadioButton17.Checked = True Then
                        g.DrawRectangle(p, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, dspHeight)
                    End If

                    'リソースを解放する'
                    g.Dispose()
                    p.Dispose()
                End If

            End If
        End If
    End Sub

    'マウスのボタンを放したとき'
    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp

        If PictureBox1.Image Is Nothing Then Exit Sub
        If PictureBox2.Image Is Nothing Then Exit Sub


        ' Releasing the right button passes "Pic01" to DrawPrintImage and then to
        ' CopyFilesTotempimage, in that order.
        If e.Button = MouseButtons.Right Then
            Call DrawPrintImage("Pic01")
            Call CopyFilesTotempimage("Pic01")
        Else
            If RadioButton1.Checked = True Then
                ' In the three DispPic2toPic9 modes, releasing the button hides PictureBox9 only
                ' when CheckBox2 is clear.
                If CheckBox2.Checked = False Then
                    PictureBox9.Visible = False
                End If
            ElseIf RadioButton14.Checked = True Then
                If CheckBox2.Checked = False Then
                    PictureBox9.Visible = False
                End If
            ElseIf RadioButton15.Checked = True Then
                If CheckBox2.Checked = False Then
                    PictureBox9.Visible = False
                End If
            Else

                'Printイメージ表示'
                gintXposEnd = e.X / gsngRatioP1
                gintYposEnd = e.Y / gsngRatioP1
                Call DrawSquerePrintImage("Pic01")
            End If
        End If

    End Sub

    '拡大表示をクリックしたとき'
    Private Sub PictureBox9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        ' While CheckBox2 is checked no release hides the enlarged view, so a click on it closes it.
        PictureBox9.Visible = False
    End Sub

    '       MouseWheelイベントハンドラー'
    Private Sub PictureBox1_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseWheel

        ' Wheel up clicks Button3; any other delta, including zero, clicks Button4.
        If e.Delta > 0 Then
            Button3.PerformClick()
        Else
            Button4.PerformClick()
        End If

    End Sub

    Private Sub FrmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '作業エリアの指定'

        Call PathSet()
        Call TableSet()
        Call OnInisetLV01()

        TextBox1.Text = "0"
        TextBox2.Text = "0"
        CheckBox1.Checked = False
        CheckBox2.Checked = True
        gstrMode = "11"      ' １枚表示と縮小は行わない'
        ' The scale ratios start at 1 so that screen and image coordinates coincide until
        ' DispPic2toPic1 computes a real fit.
        gsngRatioP1 = 1
        gsngRatioP3 = 1
        gsngRatioP4 = 1
        gsngRatioP5 = 1
        gintSaveNo = 1
        gstrSelectedDate = "全ての写真"
        TextBox3.Text = "SMALLIMG"
        TextBox7.Text = "SELECTIMG"

        ' These defaults pick the DispPic2toPic9 "ALL" mode for presses and the 1600 by 1200
        ' target size for dropped images.
        RadioButton1.Checked = True
        RadioButton3.Checked = True
        RadioButton12.Checked = True

        ' Without AllowDrop, PictureBox1 would never receive the DragEnter and DragDrop events
        ' handled above.
        PictureBox1.AllowDrop = True

        ' When the value is "00", the evaluation suffix is added to the title. Otherwise, Label6,
        ' TextBox5 and Button9 are hidden.
        If gstrLicense = "00" Then
            Me.Text = "デジカメ写真の表示・操作" & "　( 評価版；ライセンスを購入して下さい )"
        Else
            Me.Text = "デジカメ写真の表示・操作"
            Label6.Visible = False
            TextBox5.Visible = False
            Button9.Visible = False
        End If

        LinkLabel1.Text = "www.photo-soft.example"
        ' One link is registered over the whole label text, from position 0 for its full length.
        LinkLabel1.Links.Add(0, LinkLabel1.Text.Length, "http://www.photo-soft.example/")

    End Sub

    '       リストビューの初期処理サブ'
    Private Sub OnInisetLV01()

        ' Details view with one wide left-aligned column, so each list item appears as a single
        ' full-width line.
        With ListView1
            .View = View.Details
            .Columns.Add("TagData", 600, HorizontalAlignment.Left)

        End With

    End Sub

    '       ディレクトリ下の全てのファイルを削除'
    Public Sub DeleteFiles(ByVal pstrFolder As String)
        ' Only files directly in the folder are deleted; subfolders and their contents are left
        ' alone.
        Dim myDirInfo1 As New IO.DirectoryInfo(pstrFolder)
        Dim myFileInfo1 As IO.FileInfo
        For Each myFileInfo1 In myDirInfo1.GetFiles()
            IO.File.Delete(myFileInfo1.FullName)
        Next myFileInfo1
    End Sub

    '       SUB処理　PictureBox2　>　Picturebox1　２の写真を１に表示する'
    Public Sub DispPic2toPic1(ByVal pstrPathFile As String)
        Dim g As Graphics
        Dim lngBaseW As Long
        Dim lngBaseH As Long
        Dim lngPW As Long
        Dim lngPH As Long
        Dim sngRatioW As Single
        Dim sngRatioH As Single
        Dim sngRatio As Single
        Dim strMoji(10) As String

        ' PictureBox2 is the source. With no image loaded there, PictureBox1 and gsngRatioP1 stay
        ' as they were.
        If PictureBox2.Image Is Nothing Then Exit Sub

        'PictureBox2を表示すべき枠は adjust size
        'PictureBox2の大きさを保持する
        lngBaseW = PictureBox1.Width    '960他
        lngBaseH = PictureBox1.Height     '720他
        lngPW = PictureBox2.Width     '960他
        lngPH = PictureBox2.Height    '720他
        sngRatioW = lngBaseW / lngPW
        sngRatioH = lngBaseH / lngPH

        sngRatio = sngRatioW

        If sngRatioW >= sngRatioH Then
            sngRatio = sngRatioH
        End If

        gsngRatioP1 = sngRatio


        With PictureBox1
            '表示モードの変更'
            'PictureBox1の大きさを設定できるように、SizeModeChange'
            '----------------------------------------------------------'
            .SizeMode = PictureBoxSizeMode.StretchImage
            '描画先とするImageオブジェクトを作成する'
            .Image = New Bitmap(.Width, .Height)
            'ImageオブジェクトのGraphicsオブジェクトを作成する'
            g = Graphics.FromImage(.Image)

            With g
                .Clear(Me.BackColor)
                'デバイス座標変換をリセットする'
                .ResetTransform()
                'PictureBox2を縮小表示する'
                .ScaleTransform(sngRatio, sngRatio)
            End With

            ' The image is drawn at its own size, and the scale transform shrinks or enlarges it
            ' to fit.
            g.DrawImage(PictureBox2.Image, 0, 0, PictureBox2.Width, PictureBox2.Height)

            '文字を配置
            .Refresh()
            If gstrLicense = "00" Then
                strMoji(1) = "評価版です。"
                strMoji(2) = "評価版です。"
                .Font = New Font("ＭＳ Ｐゴシック", 30)
                ' The transform still applies here, so the two lines are placed in image
                ' coordinates around the image's centre, 50 units above and below it, and scale
                ' along with the image.
                g.DrawString(strMoji(1), .Font, Brushes.GreenYellow, PictureBox2.Width / 2 - 50, PictureBox2.Height / 2 - 50)
                g.DrawString(strMoji(2), .Font, Brushes.GreenYellow, PictureBox2.Width / 2 - 50, PictureBox2.Height / 2 + 50)
                ' Reassigning the image makes the box show the text drawn after the earlier
                ' Refresh.
                .Image = .Image
            End If

            g.Dispose()

        End With

    End Sub
End Class
