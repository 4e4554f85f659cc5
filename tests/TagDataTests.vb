''' <summary>The tag records that Module1 builds from a value's text.</summary>
Public Class TagDataTests
    <Fact>
    Public Sub TheValueIsStoredAsItsShiftJisBytesPaddedToAnEvenLength()
        ' The little-endian record must pad the odd-length value with 0x20, while MakeTagDataBig
        ' reverses the byte order of the leading fields and pads with 0.
        Global.EnjoyAlbum.MakeTagData("0010", "0010", "あA")
        Assert.Equal(New Byte() {&H10, 0, &H10, 0, 4, 0, 0, 0, &H82, &HA0, &H41, &H20}, Global.EnjoyAlbum.gbiData)
        Global.EnjoyAlbum.MakeTagDataBig("0010", "0010", "あA")
        Assert.Equal(New Byte() {0, &H10, 0, &H10, 0, 0, 0, 4, &H82, &HA0, &H41, 0}, Global.EnjoyAlbum.gbiData)
    End Sub
End Class
