Public Class frmAbout

    Private LocationX As Integer
    Private LocationY As Integer

    ''' <summary>
    ''' Set both properties before showing the form, because Load reads them.
    ''' </summary>
    Public WriteOnly Property LocationXLink() As Integer
        Set(ByVal value As Integer)
            LocationX = value
        End Set
    End Property

    Public WriteOnly Property LocationYLink() As Integer
        Set(ByVal value As Integer)
            LocationY = value
        End Set
    End Property

    Private Sub frmAbout_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.BackColor = BaseMiddleColor2
        Me.Location = New Point(LocationX, LocationY)
        Label1.Text = My.Application.Info.Title
        Label2.Text = "バージョン " & My.Application.Info.Version.ToString
        Label3.Text = My.Application.Info.Copyright
    End Sub

    Private Sub CloseBtn_Click(sender As Object, e As EventArgs) Handles CloseBtn.Click
        Me.Close()
    End Sub

End Class
