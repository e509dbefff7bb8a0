' Replacement for CompactPath of the maker's class library TALNOREL_ClassLibrary, which no
' registry serves. It shortens a path with an ellipsis so that it fits a text box's width in
' that box's font; a path that fits is left as it is.

Imports System.Drawing
Imports System.Windows.Forms

Namespace TALNOREL_ClassLibrary

    Public Class CompactPath
        Private ReadOnly compacted As String

        Public Sub New(path As String, box As TextBox, owner As Form)
            Dim room As Integer = box.ClientSize.Width
            Dim text As String = path
            Dim cut As Integer = 0
            While TextRenderer.MeasureText(text, box.Font).Width > room AndAlso cut < path.Length - 1
                cut += 1
                ' The drive or first folder stays in front and the file or last folder at the end.
                Dim head As Integer = (path.Length - cut) \ 3
                text = path.Substring(0, head) & "..." & path.Substring(head + cut)
            End While
            compacted = text
        End Sub

        Public ReadOnly Property CompactPathStringPro As String
            Get
                Return compacted
            End Get
        End Property
    End Class

End Namespace
