' Replacement for BaseColorComp of the maker's class library TALNOREL_ClassLibrary, which no
' registry serves. It keeps the base colour and derives three successively lighter shades of it.

Imports System.Drawing

Namespace TALNOREL_ClassLibrary

    Public Class BaseColorComp
        Private ReadOnly baseColor As Color

        Public Sub New(color As Color, mode As String)
            baseColor = color
        End Sub

        Public ReadOnly Property BaseColorPro As Color
            Get
                Return baseColor
            End Get
        End Property

        Public ReadOnly Property BaseMiddleColorPro As Color
            Get
                Return Lighten(0.4)
            End Get
        End Property

        Public ReadOnly Property BaseMiddleColor2Pro As Color
            Get
                Return Lighten(0.65)
            End Get
        End Property

        Public ReadOnly Property BaseLightColorPro As Color
            Get
                Return Lighten(0.85)
            End Get
        End Property

        ''' <summary>Moves each channel the given share of the way toward white.</summary>
        Private Function Lighten(share As Double) As Color
            Return Color.FromArgb(Toward(baseColor.R, share), Toward(baseColor.G, share), Toward(baseColor.B, share))
        End Function

        Private Shared Function Toward(channel As Byte, share As Double) As Integer
            Return CInt(channel + (255 - channel) * share)
        End Function
    End Class

End Namespace
