Imports System.Collections.Generic
Imports System.IO
Imports System.Text

''' <summary>
''' Lays the page's literal text into a .res file (type 101, name 101, language 0): each "@@ offset" piece of the text
''' source at its offset, blanks between them; the last marker gives the full length. Run by the page's build.
''' </summary>
Module Program
    Sub Main(ByVal args() As String)
        Dim text As New List(Of Byte)
        Dim offset As Integer = -1
        For Each line As String In File.ReadAllLines(args(0))
            If line.StartsWith("@@ ") Then
                offset = Integer.Parse(line.Substring(3))
                Do While text.Count < offset
                    text.Add(32)
                Loop
            ElseIf offset >= 0 Then
                text.AddRange(Encoding.UTF8.GetBytes(line & vbCrLf))
            End If
        Next
        Using w As New BinaryWriter(File.Create(args(1)))
            ' The empty entry that opens every .res file, then the text.
            w.Write(0) : w.Write(32) : w.Write(&HFFFF) : w.Write(&HFFFF) : w.Write(New Byte(15) {})
            w.Write(text.Count) : w.Write(32)
            w.Write(CUShort(&HFFFF)) : w.Write(CUShort(101)) : w.Write(CUShort(&HFFFF)) : w.Write(CUShort(101))
            w.Write(0) : w.Write(CUShort(&H30)) : w.Write(CUShort(0)) : w.Write(0) : w.Write(0)
            w.Write(text.ToArray())
            w.Write(New Byte((4 - text.Count Mod 4) Mod 4 - 1) {})
        End Using
    End Sub
End Module
