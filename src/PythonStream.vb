' Routes bytes written to this memory stream into a text box as UTF-8 text.
Imports System.IO
Class PythonStream
    Inherits MemoryStream

    Dim _output As TextBox

    Sub New(ByVal textbox As TextBox)
        _output = textbox
    End Sub

    Public Overrides Sub Write(ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer)
        ' Only the text box gets the bytes; the memory buffer stays empty.
        _output.AppendText(System.Text.Encoding.UTF8.GetString(buffer, offset, count))
    End Sub

End Class
