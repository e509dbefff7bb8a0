' Stand-in for the record file functions of Visual Basic's run-time (FreeFile, FileOpen, FilePut,
' FileGet, Seek, LOF, FileClose), only as MdIO calls them. Under Mono the run-time writes every
' non-ASCII character of a fixed-length string field as "?", so the entry records would lose their
' Japanese text. This module sits in the program's root namespace, where VB finds it before the
' imported Microsoft.VisualBasic, and stores each VBFixedString field as Shift_JIS bytes, padded
' with spaces or cut to the field's byte length, in field order, as Japanese Windows does.
' Positions are 1-based byte offsets, as in VB's Binary mode.

Imports System.IO
Imports System.Reflection
Imports System.Text

Module RecordFileSystem

    Private ReadOnly openFiles As New Dictionary(Of Integer, FileStream)
    Private ReadOnly ShiftJis As Encoding = Encoding.GetEncoding("shift_jis")

    Public Function FreeFile() As Integer
        Dim number As Integer = 1
        While openFiles.ContainsKey(number)
            number += 1
        End While
        Return number
    End Function

    Public Sub FileOpen(FileNumber As Integer, FileName As String, Mode As OpenMode, Optional Access As OpenAccess = OpenAccess.Default)
        openFiles.Add(FileNumber, New FileStream(FileName, FileMode.OpenOrCreate,
                      If(Access = OpenAccess.Read, FileAccess.Read, FileAccess.ReadWrite), FileShare.ReadWrite))
    End Sub

    Public Sub FileClose(FileNumber As Integer)
        openFiles(FileNumber).Close()
        openFiles.Remove(FileNumber)
    End Sub

    Public Function LOF(FileNumber As Integer) As Long
        Return openFiles(FileNumber).Length
    End Function

    Public Sub Seek(FileNumber As Integer, Position As Long)
        openFiles(FileNumber).Position = Position - 1
    End Sub

    Public Sub FilePut(FileNumber As Integer, Value As Byte(), Optional RecordNumber As Long = -1)
        WriteAt(FileNumber, Value, RecordNumber)
    End Sub

    Public Sub FileGet(FileNumber As Integer, ByRef Value As Byte(), Optional RecordNumber As Long = -1)
        ReadAt(FileNumber, Value, RecordNumber)
    End Sub

    Public Sub FilePut(Of T As Structure)(FileNumber As Integer, Value As T, Optional RecordNumber As Long = -1)
        Dim record As New List(Of Byte)
        For Each field As FieldInfo In RecordFields(GetType(T))
            Dim size As Integer = field.GetCustomAttribute(Of VBFixedStringAttribute)().Length
            Dim text As String = If(CStr(field.GetValue(Value)), "")
            ' Characters that do not fit whole are cut, and the rest of the field is spaces.
            While ShiftJis.GetByteCount(text) > size
                text = text.Substring(0, text.Length - 1)
            End While
            Dim bytes As Byte() = ShiftJis.GetBytes(text)
            record.AddRange(bytes)
            record.AddRange(Enumerable.Repeat(CByte(32), size - bytes.Length))
        Next
        WriteAt(FileNumber, record.ToArray(), RecordNumber)
    End Sub

    Public Sub FileGet(Of T As Structure)(FileNumber As Integer, ByRef Value As T, Optional RecordNumber As Long = -1)
        Dim boxed As ValueType = Value
        For Each field As FieldInfo In RecordFields(GetType(T))
            Dim bytes(field.GetCustomAttribute(Of VBFixedStringAttribute)().Length - 1) As Byte
            ReadAt(FileNumber, bytes, RecordNumber)
            RecordNumber = -1
            field.SetValue(boxed, ShiftJis.GetString(bytes))
        Next
        Value = DirectCast(boxed, T)
    End Sub

    ''' <summary>The structure's fields in declaration order.</summary>
    Private Function RecordFields(recordType As Type) As IEnumerable(Of FieldInfo)
        Return recordType.GetFields(BindingFlags.Public Or BindingFlags.Instance).OrderBy(Function(f) f.MetadataToken)
    End Function

    Private Sub WriteAt(FileNumber As Integer, bytes As Byte(), RecordNumber As Long)
        Dim stream As FileStream = openFiles(FileNumber)
        If RecordNumber > 0 Then stream.Position = RecordNumber - 1
        stream.Write(bytes, 0, bytes.Length)
    End Sub

    Private Sub ReadAt(FileNumber As Integer, bytes As Byte(), RecordNumber As Long)
        Dim stream As FileStream = openFiles(FileNumber)
        If RecordNumber > 0 Then stream.Position = RecordNumber - 1
        stream.Read(bytes, 0, bytes.Length)
    End Sub

End Module
