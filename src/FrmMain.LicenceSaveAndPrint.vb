' Handles the form's photo-saving, licence and print buttons. Two handlers copy every file from an
' image folder into a subfolder the user picks. PathSet sets the shared gstrLicense from the first
' line of a parameter file next to the executable, and another handler frees the images of sixteen
' picture boxes. The three print handlers share one path: a modal Form2 dialog, checks of
' gstrPrintMode and gstrPriterName, a layout code stored in gstrPrintKomaCnt, an A4 portrait page
' on the chosen printer, then PrintDocument1.Print. Button17 creates the tempimage folder that
' Button15 later copies from.
Imports System.Environment
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.IO


Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Holds the layout code of the last print request: 02, 03 or 08, set by Button10, Button12 and
    ''' Button13; nothing else in this file sets it.
    ''' </summary>
    Private gstrPrintKomaCnt As String

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents PictureBox17 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox16 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox24 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox23 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox22 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox21 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox20 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox19 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox18 As System.Windows.Forms.PictureBox
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PictureBox25 As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' Copies every file of c:\toa\bmpimage\ into a BMP subfolder of the folder the user picks,
    ''' overwriting files of the same name; cancelling the dialog copies nothing.
    ''' </summary>
    Private Sub Button11_Click(sender As System.Object, e As System.EventArgs)
        Dim strFolderPath As String = ""
        Dim Dlg As New FolderBrowserDialog
        Dlg.SelectedPath = "c:\"
        Dlg.ShowNewFolderButton = False
        Dlg.Description = "下記から写真の保存先フォルダを選択して下さい。" & vbCrLf _
                        & "" & vbCrLf _
                        & "選択したフォルダーの下に\BMPフォルダーが作成されます。"

        If (Dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            strFolderPath = Dlg.SelectedPath & "\BMP\"
            ' CreateDirectory does nothing if the folder already exists, so a second save into the
            ' same folder goes on and overwrites.
            System.IO.Directory.CreateDirectory(strFolderPath)

            Dim dInfo As New System.IO.DirectoryInfo("c:\toa\bmpimage\")
            Dim fi As System.IO.FileInfo

            ' Only files directly in the source folder are copied, not its subfolders; if the
            ' source folder is missing, GetFiles throws.
            For Each fi In dInfo.GetFiles()
                fi.CopyTo(strFolderPath & fi.Name, True)
            Next
            MsgBox(strFolderPath & "にBMP写真を保存しました。")
        End If

    End Sub

    ''' <summary>
    ''' Sets gstrLicense to "01" or "00" from the first field of the first line of ParamRoot.dat in
    ''' the startup folder; when the file is missing it stays "00".
    ''' </summary>
    Sub PathSet()
        ' Set first so that the early exit for a missing file leaves the trial value.
        gstrLicense = "00"        'Trial
        Dim strRootFileName As String = "ParamRoot.dat"
        Dim strRootFullPath = System.Windows.Forms.Application.StartupPath & IO.Path.DirectorySeparatorChar & strRootFileName

        If IO.File.Exists(strRootFullPath) = False Then
            Exit Sub
        End If

        Dim Sr As New IO.StreamReader(strRootFullPath, System.Text.Encoding.Default)
        Dim Fi As New System.IO.FileInfo(strRootFullPath)
        Dim InputString As New System.Text.StringBuilder(CType(Fi.Length, Integer))
        Dim Cnt As Integer = 1
        Do While Sr.Peek <> -1
            Dim strLine As String = Sr.ReadLine
            ' Only the first line is kept, with a CRLF appended; later lines are read and dropped.
            If Cnt = 1 Then : InputString.Append(strLine & vbCrLf) : End If
            Cnt = Cnt + 1
        Loop

        Sr.Close()
        Dim strWk As String = InputString.ToString
        ' The ten extra commas make Split return at least eleven elements, so strParam(0) and
        ' later indexes stay in range. Because the kept line ends with CRLF, field 0 is clean only
        ' when the line has a comma: "lanvilor,x" gives "lanvilor" and licence "01", while a line
        ' of just "lanvilor" gives "lanvilor" plus CRLF and licence "00".
        Dim strParam As String() = Split(strWk & ",,,,,,,,,,", ",")

        If strParam(0) = "lanvilor" Then
            gstrLicense = "01"
        Else
            gstrLicense = "00"
        End If


    End Sub
    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' The first link's data is opened with the shell's default handler.
        ' Mono's shell cannot open an address itself, so elsewhere than Windows it goes to xdg-open.
        If IO.Path.DirectorySeparatorChar = "\"c Then
            System.Diagnostics.Process.Start(LinkLabel1.Links.Item(0).LinkData.ToString)
        Else
            System.Diagnostics.Process.Start("xdg-open", LinkLabel1.Links.Item(0).LinkData.ToString)
        End If

    End Sub
    ''' <summary>
    ''' Copies every file of the tempimage folder into a subfolder of the picked folder, named by
    ''' TextBox7 or, when it is empty, SELECTIMG.
    ''' </summary>
    Private Sub Button15_Click(sender As System.Object, e As System.EventArgs) Handles Button15.Click
        Dim FileDir As String = "SELECTIMG"
        ' Appending "" turns a Nothing Text into an empty string, so Len is 0 and the default name
        ' stays.
        If Len(TextBox7.Text & "") >= 1 Then
            FileDir = TextBox7.Text & ""
        End If
        Dim strFolderPath As String = ""
        Dim Dlg As New FolderBrowserDialog
        Dlg.SelectedPath = "c:\"
        Dlg.ShowNewFolderButton = False
        Dlg.Description = "下記から写真の保存先フォルダを選択して下さい。" & vbCrLf _
                        & "" & vbCrLf _
                        & "保存先の下に" & FileDir & "のフォルダーを作成して保存します。"

        If (Dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then

            ' Uses the platform separator so the path forms on any system; e.g. picking D:\Photos
            ' with TextBox7 set to Trip gives D:\Photos\Trip\.
            strFolderPath = Dlg.SelectedPath & IO.Path.DirectorySeparatorChar & FileDir & IO.Path.DirectorySeparatorChar
            System.IO.Directory.CreateDirectory(strFolderPath)

            Dim dInfo As New System.IO.DirectoryInfo(ToaFolder("tempimage"))
            Dim fi As System.IO.FileInfo

            For Each fi In dInfo.GetFiles()
                ' The trailing separator on strFolderPath lets the file name be joined directly;
                ' True overwrites same-named files.
                fi.CopyTo(strFolderPath & fi.Name, True)
            Next
            MsgBox(strFolderPath & "に選択した写真を保存しました。")
        End If

    End Sub

    ''' <summary>
    ''' Makes sure the tempimage and resizeimage folders exist, then toggles TabControl1, so each
    ''' click flips it between shown and hidden.
    ''' </summary>
    Private Sub Button17_Click(sender As System.Object, e As System.EventArgs) Handles Button17.Click

        Dim dir1 As String = ToaFolder("tempimage")

        ' CreateDirectory does nothing for an existing folder, so repeated clicks don't fail here.
        Directory.CreateDirectory(dir1)

        dir1 = ToaFolder("resizeimage")
        Directory.CreateDirectory(dir1)


        If Me.TabControl1.Visible = False Then
            Me.TabControl1.Visible = True
        Else
            Me.TabControl1.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Frees and clears the image of each of PictureBox10 to PictureBox25, sixteen boxes; boxes
    ''' with no image are skipped.
    ''' </summary>
    Sub Button14_Click(sender As System.Object, e As System.EventArgs) Handles Button14.Click

        With PictureBox10
            If .Image IsNot Nothing Then
                ' Dispose releases the image's resources at once; the box is then set to Nothing
                ' so it never paints a disposed image.
                .Image.Dispose()
                .Image = Nothing
            End If
        End With

        With PictureBox11
            If .Image IsNot Nothing Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With

        With PictureBox12
            If .Image IsNot Nothing Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox13
            If .Image IsNot Nothing Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox14
            If .Image IsNot Nothing Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox15
            If .Image IsNot Nothing Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox16
            If .Image IsNot Nothing Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox17
            If .Image IsNot Nothing Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox18
            If .Image IsNot Nothing Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox19
            If .Image IsNot Nothing Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox20
            If .Image IsNot Nothing Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox21
            If .Image IsNot Nothing Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox22
            If .Image IsNot Nothing Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox23
            If .Image IsNot Nothing Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox24
            If .Image IsNot Nothing Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox25
            If .Image IsNot Nothing Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With


    End Sub

    ''' <summary>
    ''' Prints with layout code 02 on A4 portrait paper, on the printer chosen in Form2.
    ''' </summary>
    Private Sub Button10_Click(sender As System.Object, e As System.EventArgs) Handles Button10.Click
        Dim MyPrinterForm As New Form2
        Call MyPrinterForm.ShowDialog(Me)
        ' The dialog is disposed as soon as it closes; its outcome is read afterwards only through
        ' gstrPrintMode and gstrPriterName.
        MyPrinterForm.Dispose()
        ' "NG" from the dialog cancels the print before any printer setting changes.
        If gstrPrintMode = "NG" Then Exit Sub

        Dim pkSize As PaperKind

        ' Len of Nothing is 0, so an unset printer name is caught here along with any name of two
        ' characters or fewer.
        If Len(gstrPriterName) <= 2 Then
            MsgBox("プリンターを選択して下さい。")
            Exit Sub
        End If
        gstrPrintKomaCnt = "02"
        PrintDocument1.PrinterSettings.PrinterName = gstrPriterName
        pkSize = PaperKind.A4
        ' Mono lists the printer's papers by name with the kind Custom, so the name is matched too.
        For Each ps As PaperSize In PrintDocument1.PrinterSettings.PaperSizes
            ' Each matching entry replaces the previous one, so the last A4 entry in the list
            ' wins; if none matches, the page keeps the printer's default size.
            If ps.Kind = pkSize OrElse ps.PaperName = pkSize.ToString() Then PrintDocument1.DefaultPageSettings.PaperSize = ps
        Next
        PrintDocument1.DefaultPageSettings.Landscape = False

        PrintDocument1.Print()


    End Sub

    ''' <summary>
    ''' Same path as Button10, but stores layout code 03.
    ''' </summary>
    Private Sub Button12_Click(sender As System.Object, e As System.EventArgs) Handles Button12.Click
        Dim MyPrinterForm As New Form2
        Call MyPrinterForm.ShowDialog(Me)
        MyPrinterForm.Dispose()
        If gstrPrintMode = "NG" Then Exit Sub

        Dim pkSize As PaperKind

        If Len(gstrPriterName) <= 2 Then
            MsgBox("プリンターを選択して下さい。")
            Exit Sub
        End If
        gstrPrintKomaCnt = "03"
        PrintDocument1.PrinterSettings.PrinterName = gstrPriterName
        pkSize = PaperKind.A4
        ' As in Button10, an entry whose kind or name is A4 is taken, the last match winning.
        For Each ps As PaperSize In PrintDocument1.PrinterSettings.PaperSizes
            If ps.Kind = pkSize OrElse ps.PaperName = pkSize.ToString() Then PrintDocument1.DefaultPageSettings.PaperSize = ps
        Next
        PrintDocument1.DefaultPageSettings.Landscape = False

        PrintDocument1.Print()

    End Sub

    ''' <summary>
    ''' Same path as Button10, but stores layout code 08.
    ''' </summary>
    Private Sub Button13_Click(sender As System.Object, e As System.EventArgs) Handles Button13.Click
        Dim MyPrinterForm As New Form2
        Call MyPrinterForm.ShowDialog(Me)
        MyPrinterForm.Dispose()
        If gstrPrintMode = "NG" Then Exit Sub

        Dim pkSize As PaperKind

        If Len(gstrPriterName) <= 2 Then
            MsgBox("プリンターを選択して下さい。")
            Exit Sub
        End If
        gstrPrintKomaCnt = "08"               'Panorama
        PrintDocument1.PrinterSettings.PrinterName = gstrPriterName
        pkSize = PaperKind.A4
        For Each ps As PaperSize In PrintDocument1.PrinterSettings.PaperSizes
            If ps.Kind = pkSize OrElse ps.PaperName = pkSize.ToString() Then PrintDocument1.DefaultPageSettings.PaperSize = ps
        Next
        ' Portrait is set on every run because PrintDocument1 is shared by all three print buttons
        ' and keeps its settings between prints.
        PrintDocument1.DefaultPageSettings.Landscape = False

        PrintDocument1.Print()

    End Sub



End Class
