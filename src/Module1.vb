' Holds the application-wide state that the other modules share, plus helpers around it: registry
' settings, data file paths, the autocomplete tables, the account table and fiscal-year date
' helpers. The code depends on this order: registryGetSub fetches AccountBookPath and the
' fiscal-year start, then fPathCreateSub derives every file path, then KamokuToTableSub loads the
' account table that the lookup functions and KamokuComboSetSub read.
Imports System.IO

Module Module1
    '------------------------------------------------------------------------------以後設定値-----------------------------------------------------------------------------------

    Public AccountBookPath As String
    Public ABSubFolder As String
    Public ABDataPath As String
    Public ABKamokuPath As String
    Public ABYosanPath As String
    Public ABTempPath As String

    Public ABSimulationFolder As String
    Public ABSiOrderFile As String          'シミュレーション設定の順序を保持するＴＸＴ
    Public ABSUndoFolder As String          'シミュレーションＵＮＤＯを行い際のフォルダ
    Public loginFlag As Boolean
    Public Password1 As String

    Public CurrentView As Integer   'カレントビュー　仮数値　1:通常表示　2:フィールド選択表示　3:シミュレーション表示（条件入力表示）　4:統計表示

    ''' <summary>
    ''' ルートフォルダ変更時のフラグ
    ''' </summary>
    ''' <remarks></remarks>
    Public pathChangeSw As Boolean
    Public rowSave As Integer

    ''' <summary>
    ''' 作業用ファイルパス
    ''' </summary>
    ''' <remarks></remarks>
    Public ABWorkFile As String

    ''' <summary>
    ''' Each table maps an entered text to the yyyy/MM/dd date it was first added; ComboBoxSetSub
    ''' lists the ones under a year old.
    ''' </summary>
    Public ABTekiyoHt As New Hashtable '適用、摘要
    Public ABTantoHt As New Hashtable '担当者
    Public ABShopHt As New Hashtable
    Public ABDetailHt As New Hashtable
    Public dCurNendo As String
    Public yCurNendo As String
    Public sCurNendo As String

    ''' <summary>
    ''' Display scale factors for pixel sizes: DataGridViewInitSub multiplies the 22-pixel header
    ''' height by perDpiY, giving 33 at a factor of 1.5.
    ''' </summary>
    Public perDpiX As Single, perDpiY As Single

    Public BaseColor As Color, BaseMiddleColor As Color, BaseMiddleColor2 As Color, BaseLightColor As Color

    ''' <summary>
    ''' Parallel arrays that share one index per account: code, name and category. They stay Nothing
    ''' until KamokuToTableSub finds a matching row.
    ''' </summary>
    Public tKamokuC() As String, tKamokuN() As String, tKubun() As String

    Public ABInputAcDataFile As String       '旧ＣＳＶファイル

    Public xmlDoc As Xml.XmlDocument
    Public xmlRoot As Xml.XmlElement

    ''' <summary>
    ''' KisyuType 0 makes a fiscal year labelled Y start in the previous calendar year, and any
    ''' other value starts it in Y itself; KisyuMMDD is the start day as MM/dd.
    ''' </summary>
    Public KisyuType As Integer
    Public KisyuMMDD As String
    Public UndoCtr As Integer   'UNDOC用カウンタ
    Public UndoMaxCtr As Integer

    Public BookTitle() As String

    Public curTitle As String
    Public curKaikeiNo As Integer

    Public XlBordersIndex_xlEdgeLeft As Integer = 7
    Public XlBordersIndex_xlEdgeTop As Integer = 8
    Public XlBordersIndex_xlEdgeBottom As Integer = 9
    Public XlBordersIndex_xlEdgeRight As Integer = 10
    Public XlBordersIndex_xlInsideVertical As Integer = 11
    Public XlBordersIndex_xlInsideHorizontal As Integer = 12

    Public XlBorderWeight_xlThin As Integer = 2
    Public XlBorderWeight_xlMedium As Integer = -4138

    Public Constants_xlCenter As Integer = -4108
    Public Constants_xlRight As Integer = -4152

    Public XlLineStyle_xlDot As Integer = -4118
    Public XlLineStyle_xlDouble As Integer = -4119

    Public Sub registryGetSub()

        AccountBookPath = GetSetting("PriveRex.NX", "Startup", "PATH", "")

        ' GetSetting returns the given default when a value is absent; results assigned to Color,
        ' Integer and Boolean are converted implicitly from the stored string.
        BaseColor = ColorTranslator.FromWin32(GetSetting("PriveRex.NX", "Startup", "BaseColor", 6710886))
        KisyuType = GetSetting("PriveRex.NX", "Startup", "KisyuType", 1)
        KisyuMMDD = GetSetting("PriveRex.NX", "Startup", "KisyuMMDD", "01/01")
        loginFlag = GetSetting("PriveRex.NX", "Startup", "loginFlag", CStr(False))
        Password1 = GetSetting("PriveRex.NX", "Startup", "Password1", "")
        dCurNendo = GetSetting("PriveRex.NX", "Startup", "dCurNendo", "")

        BookTitle = GetSetting("PriveRex.NX", "Startup", "BookTitle", "会計1" & vbTab & "会計2" & vbTab & "会計3" & vbTab & "会計4" & vbTab & "会計5").Split(ControlChars.Tab)
        ' Forces exactly five titles: a stored list with fewer tab-separated entries is padded
        ' with Nothing, and a longer one is cut.
        ReDim Preserve BookTitle(4)

        ' DeleteSetting raises an error when the value is absent, so each removal has its own Try,
        ' and one missing value does not skip the other.
        Try
            DeleteSetting("PriveRex.NX", "Startup", "KisyuKbn")   'レジストリ消去
        Catch ex As Exception
        End Try

        Try
            DeleteSetting("PriveRex.NX", "Startup", "KisyuMM")   'レジストリ消去
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' The form in which a login password is saved: "salt:hash", a random salt and the PBKDF2 hash
    ''' of the password, both in Base64. Given a saved value, its salt is used again, so the same
    ''' password gives that value back.
    ''' </summary>
    Public Function PasswordHashFunction(ByVal pw As String, Optional ByVal saved As String = "") As String
        ' Only a saved value that splits into exactly two parts reuses its salt; the empty default
        ' or any other shape gets a fresh random 16-byte salt. To check a login, hash the typed
        ' password with the stored value and compare the result to it.
        Dim sp() As String = saved.Split(":"c)
        Dim kdf As Security.Cryptography.Rfc2898DeriveBytes
        If sp.Length = 2 Then
            kdf = New Security.Cryptography.Rfc2898DeriveBytes(pw, Convert.FromBase64String(sp(0)), 10000)
        Else
            kdf = New Security.Cryptography.Rfc2898DeriveBytes(pw, 16, 10000)
        End If
        ' Uses 10,000 iterations and a 32-byte output; the salt and hash come out as 24 and 44
        ' Base64 characters.
        Return Convert.ToBase64String(kdf.Salt) & ":" & Convert.ToBase64String(kdf.GetBytes(32))
    End Function
  
    Public Sub fPathCreateSub()
        If ABSubFolder <> "" Then
            If Directory.Exists(AccountBookPath & ABSubFolder) = False Then Directory.CreateDirectory(AccountBookPath & ABSubFolder)
        End If

        ' Names are joined with no separator added, so AccountBookPath and a non-empty ABSubFolder
        ' must each end in one for the files to land inside the folder.
        ABDataPath = AccountBookPath & ABSubFolder + "AccountData.dat"
        ABWorkFile = AccountBookPath & ABSubFolder + "ABWorkFile.wrk"
        ABInputAcDataFile = AccountBookPath & ABSubFolder + "ABInputAcData.ac"

        ABKamokuPath = AccountBookPath & ABSubFolder + "ABKamokuFile.dat"
        ABYosanPath = AccountBookPath & ABSubFolder + "ABYosanFile.dat"
        ABTempPath = AccountBookPath & ABSubFolder + "ABTempFile.dat"

        ABSimulationFolder = AccountBookPath & ABSubFolder & "ABSimulationFolder\"
        ABSiOrderFile = ABSimulationFolder & "ABSiOrderFile.txt"

        ABSUndoFolder = ABSimulationFolder & "ABSUndoFolder"

    End Sub
  
    Public Sub WinChangeEnabledSub(TrueFalse As Boolean)

        ' Passing False disables the main form's menu and toolbar and removes its control box;
        ' True restores all three.
        frmMDIForm.MenuStrip1.Enabled = TrueFalse
        frmMDIForm.ToolStrip1.Enabled = TrueFalse
        frmMDIForm.ControlBox = TrueFalse

    End Sub
  
    Public Sub ComboBoxSetSub(ByRef cBox As ComboBox, ByRef hTable As Hashtable)
        'コンボボックスセットサブ
        cBox.Sorted = True
        cBox.Items.Clear()

        cBox.Items.Add("")

        For Each str As String In hTable.Keys
            ' Lists only texts dated within the last year; every value must parse as a date, as
            ' the stored yyyy/MM/dd values do.
            If CDate(hTable(str)) > Today.AddYears(-1) Then cBox.Items.Add(str)
        Next
    End Sub
  
    Public Sub DataGridViewInitSub(ByRef DGView As DataGridView)

        DGView.AllowUserToResizeRows = False
        DGView.AllowUserToAddRows = False
        DGView.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        DGView.BackgroundColor = Color.White
        DGView.BorderStyle = BorderStyle.Fixed3D
        DGView.CellBorderStyle = DataGridViewCellBorderStyle.Single
        DGView.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DGView.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
        DGView.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DGView.ColumnHeadersHeight = 22 * perDpiY
        DGView.ColumnHeadersDefaultCellStyle.ForeColor = Color.Black
        DGView.ColumnHeadersDefaultCellStyle.Font = New System.Drawing.Font("メイリオ", 9, FontStyle.Regular)
        DGView.EnableHeadersVisualStyles = False
        DGView.ImeMode = Windows.Forms.ImeMode.On
        DGView.MultiSelect = False
        DGView.ReadOnly = True
        DGView.RowHeadersVisible = False
        DGView.RowsDefaultCellStyle.Font = New System.Drawing.Font("メイリオ", 9, FontStyle.Regular)
        DGView.ScrollBars = ScrollBars.Vertical
        DGView.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DGView.ShowCellToolTips = True

        DGView.Rows.Clear()

    End Sub

    Public Function sYYYYMMDDCompFunc(YYYY As String)
        ' Gives the start date of the fiscal year labelled YYYY: with KisyuMMDD 04/01 and YYYY =
        ' Y, type 0 gives (Y-1)/04/01 and any other type gives Y/04/01.
        Dim sYYYYMMDD As String = IIf(KisyuType = 0, CInt(YYYY) - 1, YYYY) & "/" & KisyuMMDD
        ' A 02/29 start in a non-leap year is not a valid date and falls back to 02/28 of the same
        ' year.
        If KisyuMMDD = "02/29" And IsDate(sYYYYMMDD) = False Then sYYYYMMDD = IIf(KisyuType = 0, CInt(YYYY) - 1, YYYY) & "/02/28"
        Return sYYYYMMDD
    End Function
    Public Function eYYYYMMDDCompFunc(YYYY As String)
        Dim eYYYYMMDD As String = IIf(KisyuType = 0, YYYY, CInt(YYYY) + 1) & "/" & KisyuMMDD
        If KisyuMMDD = "02/29" And IsDate(eYYYYMMDD) = False Then eYYYYMMDD = IIf(KisyuType = 0, YYYY, CInt(YYYY) + 1) & "/02/28"

        Dim eDate As Date = eYYYYMMDD
        ' The end is the day before the next start: with 04/01 and type 1, Y gives (Y+1)/03/31;
        ' with 01/01 and type 1, Y gives Y/12/31.
        eDate = eDate.AddDays(-1)
        Return eDate.ToString("yyyy/MM/dd")
    End Function
    
    Public Function KamokuNGetFunction(kamokuc As String) As String       '科目Ｎ名称を取得
        ' Array.IndexOf returns the first match, so a duplicate code resolves to its first entry;
        ' an unknown code gives an empty string.
        Dim Kno As Integer = Array.IndexOf(tKamokuC, kamokuc)

        If Kno = -1 Then
            Return ""
        Else
            Return tKamokuN(Kno)
        End If
    End Function
  
    Public Function KamokuCGetFunction(kamokun As String) As String       '科目Ｃを取得
        Dim Kno As Integer = Array.IndexOf(tKamokuN, kamokun)

        If Kno = -1 Then
            Return ""
        Else
            Return tKamokuC(Kno)
        End If
    End Function
  
    Public Function KubunGetFunction(kamokun As String) As String       '科目の区分を取得貸借(0)　損益(1)
        Dim Kno As Integer = Array.IndexOf(tKamokuN, kamokun)

        If Kno = -1 Then
            Return ""
        Else
            Return tKubun(Kno)
        End If

    End Function
  
    Public Sub KamokuToTableSub()

        Dim Inum As Integer = -1

        If System.IO.File.Exists(ABKamokuPath) Then
            ' Each line holds tab-separated code, name and category plus a fourth field; only rows
            ' whose fourth field is "0" are kept, so each line needs at least four fields.
            Dim s1R As New StreamReader(ABKamokuPath, System.Text.Encoding.GetEncoding("shift_jis"))

            While s1R.Peek() > -1

                Dim sItems() As String = s1R.ReadLine().Split(ControlChars.Tab)

                If sItems(3) = "0" Then
                    ' Inum starts at -1, so the first kept row lands at index 0, and all three
                    ' arrays grow together by one per row.
                    Inum += 1
                    ReDim Preserve tKamokuC(Inum), tKamokuN(Inum), tKubun(Inum)

                    tKamokuC(Inum) = sItems(0)
                    tKamokuN(Inum) = sItems(1)
                    tKubun(Inum) = sItems(2)
                End If

            End While
            s1R.Close()
        End If

    End Sub
  
    Public Sub KamokuComboSetSub(ByRef combo As ComboBox)
        combo.Items.Clear()
        combo.Items.Add("")

        If tKamokuC Is Nothing = False Then
            For sr As Integer = 0 To tKamokuC.GetUpperBound(0)
                combo.Items.Add(tKamokuN(sr))
            Next
        End If

    End Sub
  
    Public Function convFunction1(txt As String, comma As Boolean, Optional pos As Boolean = False) As String

        ' Formats one quoted CSV field: line breaks are removed and double quotes become single
        ' quotes, so the field needs no escaping. For a"b,c with comma True and pos False, the
        ' result is "a'bc", including the trailing comma.
        txt = Replace(txt, vbCr, "")
        txt = Replace(txt, vbLf, "")
        txt = Replace(txt, vbCrLf, "")
        txt = Replace(txt, ControlChars.Quote, "'")

        If comma = True Then    'カンマを除外する場合
            txt = Replace(txt, ",", "")
        End If

        Return ControlChars.Quote & txt & ControlChars.Quote & IIf(pos = False, ",", "")  'pos = false の場合、末尾に , を付加

    End Function
  
    Public Enum mBoxStyle

        ''' <summary>配列外なのにアクセス、フォルダが存在しない、その他サーバー内部で発生しうる異常・エラー。OKのみ。</summary>
        Critical = vbMsgBoxSetForeground Or vbCritical

        '以下のその他は、徒然製品ではすべて下記vbを使用すること
        ''' <summary>作業完了・起動直後の次のステップの通知。ユーザーのアクションを誘発しないもの。OKのみ。</summary>
        Information = vbOKOnly Or vbInformation Or vbMsgBoxSetForeground

        ''' <summary>作業の失敗・ユーザにリカバリアクションの必要があるとき。</summary>
        Exclamation = vbMsgBoxSetForeground Or vbExclamation

        ''' <summary>追加処理作業の要求。</summary>
        Question = vbMsgBoxSetForeground Or vbQuestion

    End Enum
  
    Public Sub ExcelSaveSub(ByRef xlBook As Microsoft.Office.Interop.Excel.Workbook)

        Try

            ' Saves to a fixed name in the temp folder, deleting an earlier copy first so SaveAs
            ' meets no existing file. Any failure is caught and ignored, so the caller gets no
            ' sign whether the file was written.
            Dim saveFileName As String = System.IO.Path.GetTempPath() & "徒然AccountBook.NX.xls"

            If System.IO.File.Exists(saveFileName) Then System.IO.File.Delete(saveFileName)

            xlBook.SaveAs(saveFileName)

        Catch ex As Exception

        End Try
    End Sub
   
    Public Sub ExcelExceptionMsgSub(ByRef ex As Exception)
        MsgBox("何らかの原因により、Excelへの出力を行えませんでした" & vbCrLf & vbCrLf & ex.Message & vbCrLf & vbCrLf & ex.ToString,
                       vbCritical Or vbQuestion Or vbMsgBoxSetForeground, "徒然AccountBook.NX")
    End Sub
 
End Module
