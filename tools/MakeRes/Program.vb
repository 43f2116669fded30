' Turns the pages' string resource text (src/StringResource.txt) into the Win32 .res file that
' App.vbproj embeds: one resource, type 0xEBB, id 101, holding the UTF-8 bytes of every range.
' A line "#@range OFFSET LENGTH ..." starts a range; its text runs to the next such line (the
' newline before that line is not part of it) and is padded with spaces to LENGTH bytes.
Imports System.IO
Imports System.Text

Public Module Program
    Function Main(args As String()) As Integer
        If args.Length <> 2 Then
            Console.Error.WriteLine("usage: MakeRes <StringResource.txt> <out.res>")
            Return 2
        End If
        Try
            Dim data = BuildData(File.ReadAllText(args(0), Encoding.UTF8))
            File.WriteAllBytes(args(1), BuildRes(data))
            Return 0
        Catch ex As InvalidDataException
            Console.Error.WriteLine(args(0) & ": error: " & ex.Message)
            Return 1
        End Try
    End Function

    Private Class Range
        Public Offset As Integer
        Public Length As Integer
        Public Bytes As Byte()
    End Class

    Function BuildData(text As String) As Byte()
        Dim ranges As New List(Of Range)
        Dim current As Range = Nothing
        Dim body As New StringBuilder()
        text = text.Replace(vbCrLf, vbLf)
        ' The file's last newline ends its last line, as the newline before a marker does.
        If text.EndsWith(vbLf) Then text = text.Substring(0, text.Length - 1)
        Dim lines = text.Split(ChrW(10))
        For i = 0 To lines.Length
            Dim isMarker = i < lines.Length AndAlso lines(i).StartsWith("#@range ")
            If i = lines.Length OrElse isMarker Then
                If current IsNot Nothing Then
                    Dim s = body.ToString()
                    If s.EndsWith(vbLf) Then s = s.Substring(0, s.Length - 1)
                    current.Bytes = Encoding.UTF8.GetBytes(s)
                    If current.Bytes.Length > current.Length Then
                        Throw New InvalidDataException($"range {current.Offset} holds {current.Bytes.Length} bytes, more than its length {current.Length}")
                    End If
                    ranges.Add(current)
                End If
                If i = lines.Length Then Exit For
                Dim parts = lines(i).Split(" "c, StringSplitOptions.RemoveEmptyEntries)
                current = New Range With {.Offset = Integer.Parse(parts(1)), .Length = Integer.Parse(parts(2))}
                body.Clear()
            ElseIf current IsNot Nothing Then
                body.Append(lines(i)).Append(vbLf)
            End If
        Next
        ranges.Sort(Function(a, b) a.Offset.CompareTo(b.Offset))
        Dim size = 0
        For i = 0 To ranges.Count - 1
            If i > 0 AndAlso ranges(i).Offset < ranges(i - 1).Offset + ranges(i - 1).Length Then
                Throw New InvalidDataException($"range {ranges(i).Offset} overlaps range {ranges(i - 1).Offset}")
            End If
            size = Math.Max(size, ranges(i).Offset + ranges(i).Length)
        Next
        Dim data(size - 1) As Byte
        Array.Fill(data, CByte(32))
        For Each r In ranges
            Array.Copy(r.Bytes, 0, data, r.Offset, r.Bytes.Length)
        Next
        Return data
    End Function

    Function BuildRes(data As Byte()) As Byte()
        Using ms As New MemoryStream(), w As New BinaryWriter(ms)
            WriteEntry(w, 0, 0, New Byte() {})
            WriteEntry(w, &HEBB, 101, data)
            w.Flush()
            Return ms.ToArray()
        End Using
    End Function

    Private Sub WriteEntry(w As BinaryWriter, type As UShort, id As UShort, data As Byte())
        w.Write(data.Length)
        w.Write(32)
        w.Write(&HFFFFUS) : w.Write(type)
        w.Write(&HFFFFUS) : w.Write(id)
        w.Write(0)
        w.Write(If(type = 0, 0US, &H30US))
        w.Write(0US)
        w.Write(0)
        w.Write(0)
        w.Write(data)
        While w.BaseStream.Position Mod 4 <> 0
            w.Write(CByte(0))
        End While
    End Sub
End Module
