Public Class StartTests

    <Fact>
    Public Sub TopWindowShowsTheFiveBookTitles()
        RunOnUiThread(Sub()
                          NewBook()
                          SaveSetting("PriveRex.NX", "Startup", "BookTitle", "家計" & vbTab & "B" & vbTab & "C" & vbTab & "D" & vbTab & "E")
                          registryGetSub()
                          Forms.frmTop.Show()
                          Assert.Equal("家計", Forms.frmTop.KaikeiBtn1.Text)
                          Assert.Equal("E", Forms.frmTop.KaikeiBtn5.Text)
                      End Sub)
    End Sub

End Class
