' Loads a photo album from the folder of an image file the user picks and shows its first picture.
' Button2_Click gathers that folder's image files into the work folder returned by
' ToaFolder("bmpimage"), under names prefixed with each file's last-write date. At the 1600x1200
' or 1024x768 setting each image is first loaded into PictureBox2 and passed to DispPic2toPic26;
' otherwise it is copied directly. The distinct dates fill ComboBox1 as filters. The work folder
' is then scanned again, and the image at the position in TextBox1 is shown through
' DispOneImagePic2. TextBox2 holds the image total, and gstrMode picks the layout.
Option Explicit On
Option Strict On
Imports System.IO

Imports System.Runtime.InteropServices

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the album folder chosen in Button2_Click, with its trailing separator.
    ''' </summary>
    Dim gstrOrigPath As String
    ''' <summary>
    ''' Layout code checked at the end of Button2_Click: "11" shows one image, "21" and "12" also
    ''' show the next one, and "22" shows four consecutive images.
    ''' </summary>
    Dim gstrMode As String

    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents PictureBox26 As System.Windows.Forms.PictureBox
    Friend WithEvents RadioButton12 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton11 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton13 As System.Windows.Forms.RadioButton
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click


        Dim strWork As String
        Dim strWork2 As String
        Dim intI As Integer
        Dim intJ As Integer
        Dim intPic26Width As Integer
        Dim intPic26Height As Integer
        strWork = ""
        Dim Dialog1 As New OpenFileDialog()

        With Dialog1
            .InitialDirectory = "c:\"
            .Filter =
                "Image files (*.BMP;*.JPG;*.PNG)|*.bmp;*.jpg;*.png|All files (*.*)|*.*"
            .FilterIndex = 1
            .RestoreDirectory = True

            If .ShowDialog() = DialogResult.OK Then

                Dim strFileName As String = .FileName
                ' The path is split on the separator and every token except the file name is
                ' rejoined, so "D:\Album\a.jpg" gives strWork "D:\Album\". A name with no
                ' separator leaves strWork empty.
                Dim strToken() As String = strFileName.Split(IO.Path.DirectorySeparatorChar)

                Dim intToken As Integer
                If strToken.GetLowerBound(0) < strToken.GetUpperBound(0) Then
                    For intToken = strToken.GetLowerBound(0) To strToken.GetUpperBound(0) - 1
                        strWork = strWork & strToken(intToken) & IO.Path.DirectorySeparatorChar
                    Next
                End If
            End If
        End With

        ' A cancelled dialog leaves strWork empty, so the method returns before any picture box is
        ' cleared or any file is touched.
        If Len(strWork) < 2 Then Exit Sub

        With PictureBox1
            If .Image IsNot Nothing Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With

        With PictureBox2
            If .Image IsNot Nothing Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With

        With PictureBox3
            If .Image IsNot Nothing Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With

        With PictureBox6
            If .Image IsNot Nothing Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox4
            If .Image IsNot Nothing Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With

        With PictureBox7
            If .Image IsNot Nothing Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With

        With PictureBox5
            If .Image IsNot Nothing Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With


        With PictureBox8
            If .Image IsNot Nothing Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With

        ' Clearing happens before any new image is loaded, so no picture box is left holding an
        ' image from the previous album.
        Button14.PerformClick()

        ' PictureBox1 is sized 160 pixels narrower and 30 pixels shorter than the form.
        PictureBox1.Width = Me.Width - 160
        PictureBox1.Height = Me.Height - 30

        TextBox1.Text = "0"
        TextBox2.Text = "0"

        gstrMode = "11"

        'フォルダー生成
        strWork2 = ToaFolder("bmpimage")
        System.IO.Directory.CreateDirectory(strWork2)

        Dim strGetDir As String
        strGetDir = ""
        ' When the user picks a file inside the work folder itself, its contents are kept. The
        ' copy and resize steps below are also skipped, so the existing images are counted and
        ' shown as they are.
        If strWork <> ToaFolder("bmpimage") Then
            DeleteFiles(ToaFolder("bmpimage"))
        End If

        'アルバムフォルダー名 選択
        strGetDir = strWork
        gstrOrigPath = strWork


        Dim strDate(10) As String
        Dim strDateList(100) As String


        ' RadioButton11, or no checked option, leaves the size at 0x0, and those images are then
        ' copied instead of being resized.
        If RadioButton11.Checked Then
            intPic26Width = 0
            intPic26Height = 0
        End If
        If RadioButton12.Checked Then
            intPic26Width = 1600
            intPic26Height = 1200
        End If
        If RadioButton13.Checked Then
            intPic26Width = 1024
            intPic26Height = 768
        End If

        PictureBox26.Width = intPic26Width
        PictureBox26.Height = intPic26Height
        PictureBox2.SizeMode = PictureBoxSizeMode.AutoSize

        ' Slots 1 to 100 are cleared; slot 0 is never used.
        For intI = 1 To 100
            strDateList(intI) = ""
        Next
        Dim intMAX As Integer
        ' This counts every file, images or not, and is shown only as a provisional total until
        ' TextBox2 is overwritten with the image count.
        intMAX = Directory.GetFiles(strGetDir).Length()

        TextBox2.Text = CStr(intMAX)

        Label2.Text = "読込中"
        Dim intCount As Integer = 0
        Dim diW As DirectoryInfo
        diW = New DirectoryInfo(strGetDir)
        Dim fi As FileInfo
        For Each fi In diW.GetFiles()
            Select Case fi.Extension
                ' The match is case sensitive, so only all-lowercase or all-uppercase extensions
                ' count; a mixed-case name such as ".Jpg" is skipped.
                Case ".bmp", ".jpg", ".png", ".BMP", ".JPG", ".PNG"
                    If strWork <> ToaFolder("bmpimage") Then

                        'アルバムの日付を取得する
                        Dim s As DateTime = File.GetLastWriteTime(fi.FullName)

                        strDate(2) = Format(s, "yyyyMMdd")

                        ' The first empty slot takes a new date, and a slot that already holds
                        ' that date stops the search. For dates A, B, A the slots become A, B, and
                        ' the third file matches slot 1. After 100 distinct dates, further dates
                        ' are not listed, but their files are still processed.
                        For intJ = 1 To 100
                            If Len(strDateList(intJ)) = 0 Then
                                strDateList(intJ) = strDate(2)
                                Exit For
                            End If
                            If strDateList(intJ) = strDate(2) Then
                                Exit For
                            End If
                        Next

                        ' Only the 1600 and 1024 widths reach this branch.
                        If intPic26Width >= 1000 Then
                            With PictureBox2
                                If .Image IsNot Nothing Then
                                    .Image.Dispose()
                                    .Image = Nothing
                                End If
                            End With

                            ' The bytes are read into memory so the source file is not held open
                            ' while the image exists.
                            Dim fs2 As New System.IO.MemoryStream(File.ReadAllBytes(fi.FullName))

                            PictureBox2.Image = Image.FromStream(fs2)

                            ' The target name is built exactly as in the copy branch below, so
                            ' both branches refer to the same date-prefixed name.
                            DispPic2toPic26(strWork2 & strDate(2) & "_" & fi.Name)

                        Else
                            File.Copy(fi.FullName, ToaFolder("bmpimage") & strDate(2) & "_" & fi.Name, True)

                        End If

                    End If

                    ' The counter rises for every image-extension file, including when the source
                    ' is the work folder.
                    intCount = intCount + 1
            End Select
            TextBox1.Text = CStr(intCount)
            ' Letting pending events run on each pass lets TextBox1 repaint as a running progress
            ' count.
            Application.DoEvents()
        Next

        With ComboBox1

            .Items.Clear()
            .Items.Add("全ての写真")
            For intI = 1 To 100
                ' Only filled slots, which hold eight-character yyyyMMdd keys, are added; each key
                ' is rebuilt with slashes between its year, month and day parts.
                If Len(strDateList(intI)) = 8 Then
                    strDateList(intI) = GetLeftString(strDateList(intI), 4) _
                                        & "/" & Mid(strDateList(intI), 5, 2) _
                                        & "/" & GetRightString(strDateList(intI), 2)
                    .Items.Add(strDateList(intI))
                End If
            Next

            .Text = "全ての写真"

        End With

        Label2.Text = "表示No"


        ' With no images, the position becomes 0. Since intJ starts at 1 it never matches, and
        ' nothing is displayed.
        If intCount >= 1 Then
            TextBox1.Text = "1"
        Else
            TextBox1.Text = "0"
        End If

        TextBox2.Text = CStr(intCount)


        intJ = 1
        intI = CInt(Val(TextBox1.Text & ""))

        Dim dibmp As DirectoryInfo
        dibmp = New DirectoryInfo(ToaFolder("bmpimage"))
        Dim fibmp As FileInfo
        ' The work folder is scanned, not the source folder, so intJ numbers its image files in
        ' the order GetFiles returns them. The image whose number equals intI is the one
        ' displayed.
        For Each fibmp In dibmp.GetFiles()
            Select Case fibmp.Extension
                Case ".bmp", ".jpg", ".png", ".BMP", ".JPG", ".PNG"
                Case Else
                    Continue For
            End Select
            Select Case gstrMode
                Case "11"
                    ' Each image is loaded into PictureBox2 first and then passed to
                    ' DispPic2toPic1, which is the same order the other layouts use with their own
                    ' box pairs.
                    If intJ = intI Then
                        DispOneImagePic2(fibmp.FullName)
                        DispPic2toPic1(fibmp.FullName)
                    End If
                    intJ = intJ + 1
                Case "21"
                    If intJ = intI Then
                        DispOneImagePic2(fibmp.FullName)
                        DispPic2toPic1(fibmp.FullName)
                    End If
                    ' The next image, at intI + 1, goes to the second box pair.
                    If intJ = intI + 1 Then
                        DispOneImagePic6(fibmp.FullName)
                        DispPic6toPic3(fibmp.FullName)
                    End If
                    intJ = intJ + 1
                Case "12"
                    If intJ = intI Then
                        DispOneImagePic2(fibmp.FullName)
                        DispPic2toPic1(fibmp.FullName)
                    End If
                    If intJ = intI + 1 Then
                        DispOneImagePic6(fibmp.FullName)
                        DispPic6toPic3(fibmp.FullName)
                    End If
                    intJ = intJ + 1
                Case "22"
                    If intJ = intI Then
                        DispOneImagePic2(fibmp.FullName)
                        DispPic2toPic1(fibmp.FullName)
                    End If
                    If intJ = intI + 1 Then
                        DispOneImagePic6(fibmp.FullName)
                        DispPic6toPic3(fibmp.FullName)
                    End If
                    ' In layout "22", images three and four of the run go to the third and fourth
                    ' box pairs.
                    If intJ = intI + 2 Then
                        DispOneImagePic7(fibmp.FullName)
                        DispPic7toPic4(fibmp.FullName)
                    End If
                    If intJ = intI + 3 Then
                        DispOneImagePic8(fibmp.FullName)
                        DispPic8toPic5(fibmp.FullName)
                    End If
                    intJ = intJ + 1
            End Select
        Next

    End Sub

    Public Sub ListUpBmp()

    End Sub
    Public Sub DispOneImagePic2(ByVal pfileName As String)
        Dim strWork As String
        strWork = pfileName
        ' An empty name returns without changing PictureBox2.
        If Len(strWork) = 0 Then Exit Sub

        PictureBox2.SizeMode = PictureBoxSizeMode.AutoSize

        ' Reading all bytes first means the file handle is closed after the read. The stream is
        ' left open because the Image keeps reading from it while it exists.
        Dim fs As New System.IO.MemoryStream( _
File.ReadAllBytes(strWork))

        PictureBox2.Image = Image.FromStream(fs)

    End Sub


End Class
