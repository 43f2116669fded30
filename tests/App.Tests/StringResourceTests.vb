Imports System.IO
Imports Xunit

Public Class StringResourceTests
    <Fact>
    Public Sub RangesArePaddedToTheirLengthAndMustNotOverflowOrOverlap()
        ' "ab" is padded to 4 bytes and two-byte "đ" to 3, and the comment line before the first
        ' marker is dropped. Below, "đ" overflows a one-byte range, and offset 0 plus length 4
        ' overlaps offset 2.
        Dim data = MakeRes.Program.BuildData("# comment" & vbLf & "#@range 0 4 a" & vbLf & "ab" & vbLf & "#@range 4 3 b" & vbLf & "đ" & vbLf)
        Assert.Equal(Text.Encoding.UTF8.GetBytes("ab  đ "), data)
        Assert.Throws(Of InvalidDataException)(Function() MakeRes.Program.BuildData("#@range 0 1 a" & vbLf & "đ" & vbLf))
        Assert.Throws(Of InvalidDataException)(Function() MakeRes.Program.BuildData("#@range 0 4 a" & vbLf & "#@range 2 4 b" & vbLf))
    End Sub
End Class
