''' <summary>
''' Checks the shared string helpers and PythonStream, each against one fixed input.
''' </summary>
Public Class StringSupportTests
    <Fact>
    Public Sub DropStringReturnsTrimmedTextAfterCaseInsensitiveMatch()
        Assert.Equal("DB01", DropString("Server: DB01", "server:"))
    End Sub

    <Fact>
    Public Sub EnhancedSplitTrimsPiecesAndLeavesOutEmptyOnes()
        ' Empty and blank pieces are dropped, and "b " is trimmed to "b".
        Assert.Equal(New String() {"a", "b"}, EnhancedSplit("a,, ,b ", New Char() {","c}))
    End Sub

    <Fact>
    Public Sub BuildEscapedStringEscapesTheDriveColon()
        Dim strNew As String = ""
        ' strNew is filled through its argument even though the call returns False.
        Assert.False(buildEscapedString("C:\Temp", strNew))
        Assert.Equal("C\:\Temp", strNew)
    End Sub

    <Fact>
    Public Sub PythonStreamWritesUtf8IntoTheTextBox()
        Dim box As New System.Windows.Forms.TextBox()
        Dim stream As New PythonStream(box)
        Dim bytes() As Byte = System.Text.Encoding.UTF8.GetBytes("xxCafé ok")
        ' The input has ten UTF-8 bytes because é takes two. Offset 2 with a count of 5 covers
        ' only "Café".
        stream.Write(bytes, 2, bytes.Length - 5)
        Assert.Equal("Café", box.Text)
        ' Written text goes to the box and not to the stream, so its length stays zero.
        Assert.Equal(0L, stream.Length)
    End Sub
End Class
