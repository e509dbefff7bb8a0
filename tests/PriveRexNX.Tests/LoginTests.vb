''' <summary>The password asked at the start when login is on.</summary>
Public Class LoginTests

    <Fact>
    Public Sub StartWithLoginOnAsksThePasswordAndGoesOnWithTheRightOne()
        RunOnUiThread(Sub()
            NewBook()
            SaveSetting("PriveRex.NX", "Startup", "loginFlag", "True")
            ' Saved as plain text before passwords were hashed, it still lets the start go on.
            SaveSetting("PriveRex.NX", "Startup", "Password1", "himitsu")
            Using d As New Dialogs()
                Dim hidden As Boolean = False
                d.Handle(Of frmLogin)(Sub(f)
                                          hidden = f.TextBox1.PasswordChar <> ChrW(0)
                                          f.TextBox1.Text = "himitsu"
                                          f.OKBtn.PerformClick()
                                      End Sub)
                StartTests.RunStartup()
                Assert.Equal(0, d.Pending)
                Assert.True(hidden)
            End Using
        End Sub)
    End Sub

    ''' <summary>A wrong or an empty password is refused with a message and may be tried again.</summary>
    <Fact>
    Public Sub WrongAndEmptyPasswordsAreRefused()
        RunOnUiThread(Sub()
            NewBook()
            Password1 = PasswordHashFunction("himitsu")
            Using d As New Dialogs()
                Dim stillOpen As New List(Of Boolean)
                Dim messages As New List(Of String)
                d.Handle(Of frmLogin)(Sub(f)
                                          ' Boxes shown while this runs need a second Dialogs (a timer does not tick inside its own tick).
                                          Using inner As New Dialogs()
                                              For Each typed As String In {"himitsu2", "", "himitsu"}
                                                  f.TextBox1.Text = typed
                                                  f.OKBtn.PerformClick()
                                                  stillOpen.Add(f.Visible)
                                              Next
                                              messages.AddRange(inner.Messages)
                                          End Using
                                      End Sub)
                Assert.Equal(DialogResult.OK, Forms.frmLogin.ShowDialog())
                Forms.frmLogin.Dispose()
                Assert.Equal({True, True, False}, stillOpen.ToArray())
                Assert.Equal({"パスワードが違います", "パスワードが違います"}, messages.ToArray())
            End Using
        End Sub)
    End Sub

End Class
