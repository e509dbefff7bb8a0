Imports System.IO

''' <summary>The 571-byte entry records of MdIO keep Japanese text (through the record file stand-in).</summary>
Public Class RecordFileTests

    <Fact>
    Public Sub JapaneseAtFullFieldWidthComesBackAfterTheScreenIsReopened()
        RunOnUiThread(Sub()
                          Dim f = EntryTests.OpenEntry()
                          Dim summary As New String("摘"c, 30), person As New String("担"c, 20), shop As New String("店"c, 20), detail As New String("詳"c, 100)
                          EntryTests.Add(f, New Date(Today.Year, 5, 1), summary, "食費", "", "99999999", person, shop, detail)
                          ' One byte too many for the summary: the last whole character is cut and the record keeps its length.
                          EntryTests.Add(f, New Date(Today.Year, 5, 2), "a" & summary, "給料", "12345678", "", "ｱｲｳ", "", "")
                          Assert.Equal(571, Len(ABFileRec))
                          Assert.Equal(2 * 571, New FileInfo(ABDataPath).Length)
                          Dim rows = EntryTests.Rows(EntryTests.Reopen())
                          Assert.Equal(Today.Year & "/05/01|" & summary & "|食費||99,999,999|-99,999,999|" & person & "|" & shop & "|" & detail, rows(0))
                          Assert.Equal(Today.Year & "/05/02|a" & summary.Substring(1) & "|給料|12,345,678||-87,654,321|ｱｲｳ||", rows(1))
                      End Sub)
    End Sub

End Class
