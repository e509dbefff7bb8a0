' Replacement for ColorDialogClass of the maker's class library TALNOREL_ClassLibrary, which no
' registry serves. It shows a colour dialog that starts at the given colour and reports whether a
' colour was chosen (ResultPro = 1) and which.

Imports System.Drawing
Imports System.Windows.Forms

Namespace TALNOREL_ClassLibrary

    Public Class ColorDialogClass
        Private ReadOnly result As Integer
        Private ReadOnly chosen As Color

        Public Sub New(startColor As Color)
            Using dialog As New ColorDialog()
                dialog.Color = startColor
                dialog.FullOpen = True
                If dialog.ShowDialog() = DialogResult.OK Then
                    result = 1
                    chosen = dialog.Color
                Else
                    chosen = startColor
                End If
            End Using
        End Sub

        Public ReadOnly Property ResultPro As Integer
            Get
                Return result
            End Get
        End Property

        Public ReadOnly Property newColorPro As Color
            Get
                Return chosen
            End Get
        End Property
    End Class

    ''' <summary>Imported by the summary screen, which calls none of its members.</summary>
    Public Class TalnorelIO
    End Class

End Namespace
