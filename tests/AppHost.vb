Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program as the application framework starts it, on a thread of its own with its message
''' loop, shared by all tests. Tests act on the form through Ui, as the user's clicks would.
''' </summary>
Public Module AppHost
    Private mfrm As Global.EnjoyAlbum.FrmMain
    Public CellsShownAtStart As Integer

    Public Function Frm() As Global.EnjoyAlbum.FrmMain
        If mfrm Is Nothing Then
            Dim t As New Thread(Sub() Call New Global.EnjoyAlbum.My.MyApplication().Run(New String() {}))
            t.SetApartmentState(ApartmentState.STA)
            t.IsBackground = True
            t.Start()
            Do Until mfrm IsNot Nothing AndAlso mfrm.IsHandleCreated AndAlso mfrm.Visible
                Thread.Sleep(100)
                If Application.OpenForms.Count > 0 Then mfrm = TryCast(Application.OpenForms(0), Global.EnjoyAlbum.FrmMain)
            Loop
            ' The start test reads this; later tests lay out grids.
            CellsShownAtStart = Ui(Function() mfrm.Controls.OfType(Of PictureBox).Count(Function(p) p.Visible AndAlso p.Left < mfrm.Width AndAlso p IsNot mfrm.PictureBox1))
        End If
        Return mfrm
    End Function

    Public Sub Ui(ByVal action As Action)
        Frm.Invoke(action)
    End Sub

    Public Function Ui(Of T)(ByVal f As Func(Of T)) As T
        Return CType(Frm.Invoke(f), T)
    End Function

    Public Function Ctl(Of T As Control)(ByVal strName As String) As T
        Return CType(Ui(Function() Frm.Controls.Find(strName, True)(0)), T)
    End Function

    ''' <summary>Raises a control's protected On… event method, as Windows would on input.</summary>
    Public Sub Raise(ByVal ctl As Control, ByVal strMethod As String, ByVal e As EventArgs)
        Ui(Sub() ctl.GetType().GetMethod(strMethod, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(ctl, New Object() {e}))
    End Sub

    ''' <summary>
    ''' Starts an action that opens modal windows, waits for each in turn and hands it to the test,
    ''' which closes it; then waits for the action to end.
    ''' </summary>
    Public Sub UiModal(ByVal action As Action, ByVal ParamArray onDialogs() As Action(Of Form))
        Dim ar As IAsyncResult = Frm.BeginInvoke(action)
        Dim dlg As Form = Nothing
        For Each onDialog As Action(Of Form) In onDialogs
            Dim last As Form = dlg
            dlg = Nothing
            For i As Integer = 1 To 100
                dlg = Ui(Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f IsNot mfrm AndAlso f IsNot last AndAlso f.Visible))
                If dlg IsNot Nothing Then Exit For
                Thread.Sleep(100)
            Next
            Assert.NotNull(dlg)
            Ui(Sub() onDialog(dlg))
        Next
        Frm.EndInvoke(ar)
    End Sub

    ''' <summary>Closes a message box, handing back all the text it held, its message among it.</summary>
    Public Function CloseMessage(ByVal dlg As Form) As String
        Dim strText As String = dlg.Text
        Dim t As Type = dlg.GetType()
        Do While t IsNot Nothing
            For Each f As FieldInfo In t.GetFields(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
                If f.FieldType Is GetType(String) Then strText &= "|" & CStr(f.GetValue(dlg))
            Next
            t = t.BaseType
        Loop
        dlg.Close()
        Return strText
    End Function

    ''' <summary>
    ''' Makes a folder of six small pictures, p1 to p6 in colours of their own, p1-p3 last written
    ''' on one day and p4-p6 on the next, and drops p1 on PictureBox1 as the user would; with
    ''' blnOpenElsewhere, while they are open for reading elsewhere.
    ''' </summary>
    Public Function LoadAlbum(Optional ByVal blnOpenElsewhere As Boolean = False) As String
        Dim strDir As String = IO.Path.Combine(IO.Path.GetTempPath(), "album" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(strDir)
        For i As Integer = 1 To 6
            Dim strFile As String = IO.Path.Combine(strDir, "p" & i & ".png")
            Using bmp As New Bitmap(160, 120)
                Using g As Graphics = Graphics.FromImage(bmp)
                    g.Clear(PictureColor(i))
                End Using
                bmp.Save(strFile, Imaging.ImageFormat.Png)
            End Using
            IO.File.SetLastWriteTime(strFile, New DateTime(2026, 12, If(i <= 3, 1, 2), 10, 0, 0))
        Next
        Dim data As New DataObject(DataFormats.FileDrop, New String() {IO.Path.Combine(strDir, "p1.png")})
        Dim drop As Action = Sub() Raise(Frm.PictureBox1, "OnDragDrop", New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        If blnOpenElsewhere Then WhileOpenElsewhere(strDir, drop) Else drop()
        Return strDir
    End Function

    ''' <summary>Runs an action while every file of a folder is open for reading elsewhere, as a viewer holds it.</summary>
    Public Sub WhileOpenElsewhere(ByVal strDir As String, ByVal action As Action)
        Dim held = IO.Directory.GetFiles(strDir).Select(AddressOf IO.File.OpenRead).ToArray()
        Try
            action()
        Finally
            Array.ForEach(held, Sub(s) s.Dispose())
        End Try
    End Sub

    Public Function PictureColor(ByVal i As Integer) As Color
        Return {Color.Red, Color.Lime, Color.Blue, Color.Yellow, Color.Magenta, Color.Cyan}(i - 1)
    End Function

    ''' <summary>Which of p1-p6 a picture box shows (its top-left pixel), 0 when it has no picture.</summary>
    Public Function PictureNo(ByVal pic As PictureBox) As Integer
        Dim c As Color = Ui(Function() If(pic.Image Is Nothing, Color.Empty, CType(pic.Image, Bitmap).GetPixel(2, 2)))
        If c.IsEmpty Then Return 0
        ' The nearest colour: pictures re-encoded as JPEG shift a little.
        Return Enumerable.Range(1, 6).OrderBy(Function(i) Math.Abs(CInt(c.R) - PictureColor(i).R) + Math.Abs(CInt(c.G) - PictureColor(i).G) + Math.Abs(CInt(c.B) - PictureColor(i).B)).First()
    End Function

    ''' <summary>The pictures of the work folder in the order the program numbers them, as p1-p6.</summary>
    Public Function AlbumOrder(Optional ByVal strDay As String = "") As Integer()
        Return New IO.DirectoryInfo(Global.EnjoyAlbum.ToaFolder("bmpimage")).GetFiles().
            Where(Function(fi) fi.Name.StartsWith(strDay)).
            Select(Function(fi) CInt(fi.Name.Substring(10, 1))).ToArray()
    End Function
End Module
