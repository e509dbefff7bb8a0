' Shows one account code's records for one fiscal year in a grid and totals their input and output
' amounts. The caller sets the three write-only properties before showing the form. Load styles
' the grid and shows a searching message, and Shown then runs searchSub. searchSub reads the data
' file one record at a time through ABReadFunction, which fills the shared ABFileRec, and keeps
' matching rows. After sorting the rows, it adds a total row at the end.
Imports System.IO
Public Class frmPopup

    Private LoadSw As Boolean
    Private KamokuC As String
    Private KamokuN As String
    Private Nendo As String
    Private Gokei1 As Long
    Private Gokei2 As Long

    ''' <summary>
    ''' Set this before the form loads: searchSub filters on it, and Load titles the form from
    ''' KamokuN.
    ''' </summary>
    Public WriteOnly Property KamokuCXLink() As String
        Set(ByVal value As String)
            KamokuC = value
        End Set
    End Property

    Public WriteOnly Property KamokuNXLink() As String
        Set(ByVal value As String)
            KamokuN = value
        End Set
    End Property

    Public WriteOnly Property NendoLink() As String
        Set(ByVal value As String)
            Nendo = value
        End Set
    End Property

    Private Sub frmPopup_Load(sender As Object, e As EventArgs) Handles Me.Load

        LoadSw = False
        Me.BackColor = BaseMiddleColor2
        Me.Text = KamokuN & "の明細"
        Label1.Text = ""
        ' searchSub only adds to these totals, so they must be reset to zero before each search.
        Gokei1 = 0
        Gokei2 = 0

        DataGridViewInitSub(Me.DataGridView1)
        DataGridView1.BackgroundColor = BaseMiddleColor2
        DataGridView1.BorderStyle = BorderStyle.None
        DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = BaseLightColor
        Label1.Text = "検索中です"
        Application.DoEvents()

    End Sub

    Private Sub frmPopup_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Searching in Shown rather than Load lets the form and its searching label appear before
        ' the file scan blocks the UI thread.
        searchSub()
        DataGridView1.Focus()
        DataGridView1.Visible = True
        LoadSw = True
    End Sub

    Private Sub CloseBtn_Click(sender As Object, e As EventArgs) Handles CloseBtn.Click
        Me.Close()
    End Sub

    Private Sub DataGridView1_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridView1.SelectionChanged
        ' Clearing on every selection change means no row stays highlighted.
        DataGridView1.ClearSelection()
    End Sub

#Region " 検索実行 "

    Private Sub searchSub()

        DataGridView1.RowCount = 0
        Dim counter As Integer
        counter = 0
        Dim sYM As String = sYYYYMMDDCompFunc(Nendo)
        Dim eYM As String = eYYYYMMDDCompFunc(Nendo)
        If File.Exists(ABDataPath) Then
            Using fs As New FileStream(ABDataPath, FileMode.Open, FileAccess.Read)
            ' The loop stops on stream position, so each ABReadFunction call must advance fs or
            ' the loop never ends.
            Do While fs.Position < fs.Length
                If ABReadFunction(fs) Then
                    ' These are string comparisons, so the date range is only correct when ABYMD
                    ' and the bounds have the same digit count.
                    If ABFileRec.ABYMD.ToString >= sYM AndAlso ABFileRec.ABYMD.ToString <= eYM AndAlso
                        ABFileRec.ABFlag = "0" AndAlso ABFileRec.ABKamoku = KamokuC Then
                        counter += 1
                        DataGridView1.Rows.Add(1)
                        DataGridView1(0, counter - 1).Value = ABFileRec.ABYMD
                        DataGridView1(1, counter - 1).Value = ABFileRec.ABTekiyo.Trim
                        DataGridView1(2, counter - 1).Value = ABFileRec.ABTanto.Trim
                        ' The "#,#" format turns 1234567 into "1,234,567", and a zero amount into
                        ' an empty cell.
                        DataGridView1(3, counter - 1).Value = CLng(ABFileRec.ABInput).ToString("#,#")
                        DataGridView1(4, counter - 1).Value = CLng(ABFileRec.ABOutput).ToString("#,#")
                        DataGridView1(5, counter - 1).Value = ABFileRec.ABShop.Trim
                        DataGridView1(6, counter - 1).Value = ABFileRec.ABDetail.Trim
                        Gokei1 = Gokei1 + CLng(ABFileRec.ABInput)
                        Gokei2 = Gokei2 + CLng(ABFileRec.ABOutput)
                    End If
                End If
            Loop
            fs.Close()
            End Using
        End If

        Label1.Text = "検索結果：" & counter & "件"
        ' Sorting before the total row is added keeps the total as the last row. Data rows fill
        ' indexes 0 to counter-1, so the new row is at index counter.
        DataGridView1.Sort(DataGridView1.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
        DataGridView1.Rows.Add(1)
        DataGridView1(1, counter).Value = "合計"
        DataGridView1(3, counter).Value = Gokei1.ToString("#,#")
        DataGridView1(4, counter).Value = Gokei2.ToString("#,#")
        DataGridView1.ClearSelection()

    End Sub

#End Region

End Class
