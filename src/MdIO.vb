''' <summary>
''' Stores account-book entries as fixed-width records in the binary file at ABDataPath.
''' ABDataMoveSub copies the input form's fields into the shared ABFileRec. ABenCryptSub then turns
''' that record into raw bytes in fileBuf by writing it to the work file ABWorkFile and reading it
''' back. The write, update and delete routines put those bytes at the end of the data file or at a
''' given position. ABReadFunction runs the same round trip in reverse to fill ABFileRec from a
''' stream, and because ABFileRec, fileBuf and ABFileNo are module-wide, each routine overwrites
''' what the previous one left there.
''' </summary>
Module MdIO

    ''' <summary>
    ''' Shared record, filled from the form before each write and by ABReadFunction after each read.
    ''' </summary>
    Public ABFileRec As ABRecTemplate
    ''' <summary>
    ''' Set by ABWriteSub to the record number of the entry it just appended.
    ''' </summary>
    Public ABNewRecNo As Integer
    Private ABFileNo As Integer
    '■端末用暗号化用バッファー
    Private fileBuf() As Byte

    Public Sub ABFileOpenSub()
        ABFileNo = FreeFile()
        FileOpen(ABFileNo, ABDataPath, OpenMode.Binary, OpenAccess.ReadWrite)
    End Sub

    Public Sub ABWriteSub()
        ReDim fileBuf(Len(ABFileRec) - 1)
        ABFileOpenSub()
        ABDataMoveSub()
        ABenCryptSub(fileBuf)
        ' Seeking one past the last byte makes the record an append rather than an overwrite.
        Seek(ABFileNo, LOF(ABFileNo) + 1)
        FilePut(ABFileNo, fileBuf)
        Dim fileLen As Integer = LOF(ABFileNo)
        FileClose(ABFileNo)
        ' Whole records in the file after the append give the 1-based number of the new one; a
        ' file now holding 1142 bytes with 571-byte records yields 2.
        ABNewRecNo = fileLen / Len(ABFileRec)
    End Sub
    '
    Public Sub ABUpdateSub(ByVal pos As Integer)
        ReDim fileBuf(Len(ABFileRec) - 1)
        ABFileOpenSub()
        ABDataMoveSub()
        ABenCryptSub(fileBuf)
        ' In Binary mode the position is a 1-based byte offset, so pos must point at the record's
        ' first byte.
        FilePut(ABFileNo, fileBuf, pos)
        FileClose(ABFileNo)
    End Sub
    ''' <summary>
    ''' 論理削除SUB
    ''' </summary>
    Public Sub ABDeleteSub(ByVal pos As Integer)
        ABFileOpenSub()
        ABDataMoveSub()
        ' Marks the entry as deleted instead of removing it; this has to follow ABDataMoveSub,
        ' which resets the flag to "0".
        ABFileRec.ABFlag = "1"
        ABenCryptSub(fileBuf)
        FilePut(ABFileNo, fileBuf, pos)
        FileClose(ABFileNo)
    End Sub

    ''' <summary>
    ''' Widths add up to 571 characters, and the fixed lengths give every record the same size so a
    ''' record can be found by offset.
    ''' </summary>
    Public Structure ABRecTemplate
        <VBFixedString(1)> Public ABFlag As String 'X(1)フラグ
        <VBFixedString(10)> Public ABYMD As String '10年月日
        <VBFixedString(60)> Public ABTekiyo As String '60摘要
        <VBFixedString(4)> Public ABKamoku As String '4科目
        <VBFixedString(40)> Public ABTanto As String '40担当者
        <VBFixedString(8)> Public ABInput As String '8入金額
        <VBFixedString(8)> Public ABOutput As String '8出金額
        <VBFixedString(40)> Public ABShop As String '40店舗
        <VBFixedString(200)> Public ABDetail As String '200詳細
        <VBFixedString(200)> Public ABFiller As String '200
    End Structure

    '========================================================================================
    '■ファクタリング
    '========================================================================================

    '■帳簿レコードへの移送Sub
    Public Sub ABDataMoveSub()
        ABFileRec.ABFlag = "0"
        ABFileRec.ABYMD = frmABInput.DateTimePicker1.Text
        ABFileRec.ABTekiyo = frmABInput.ComboBox1.Text
        ABFileRec.ABKamoku = KamokuCGetFunction(frmABInput.ComboBox2.Text)
        ' Commas are stripped, the value is left-padded with zeros and the last eight characters
        ' kept: "1,234" becomes "00001234", while more than eight digits lose the leading ones.
        ABFileRec.ABInput = Right("00000000" & Replace(frmABInput.TextBox1.Text, ",", ""), 8)
        ABFileRec.ABOutput = Right("00000000" & Replace(frmABInput.TextBox2.Text, ",", ""), 8)
        ' An empty choice is stored as blanks of the field's full width.
        ABFileRec.ABTanto = IIf(frmABInput.ComboBox3.Text <> "", frmABInput.ComboBox3.Text, Space(Len(ABFileRec.ABTanto)))
        ABFileRec.ABShop = IIf(frmABInput.ComboBox4.Text <> "", frmABInput.ComboBox4.Text, Space(Len(ABFileRec.ABShop)))
        ABFileRec.ABDetail = IIf(frmABInput.ComboBox5.Text <> "", frmABInput.ComboBox5.Text, Space(Len(ABFileRec.ABDetail)))
        ABFileRec.ABFiller = Space(Len(ABFileRec.ABFiller))
    End Sub
    '■帳簿レコードの暗号化Sub
    Public Sub ABenCryptSub(ByRef fileBuf() As Byte)
        Dim fileNo As Integer = FreeFile()
        FileOpen(fileNo, ABWorkFile, OpenMode.Binary)
        ' Writing the record at byte 1 and reading it back fills fileBuf with its byte layout; the
        ' caller must size fileBuf to the record length beforehand.
        FilePut(fileNo, ABFileRec, 1)
        FileGet(fileNo, fileBuf, 1)
        FileClose(fileNo)
        System.IO.File.Delete(ABWorkFile)
    End Sub
    '●レコード読込み
    Public Function ABReadFunction(ByRef ABfStream As System.IO.FileStream) As Boolean
        Try
            ReDim fileBuf(Len(ABFileRec) - 1)
            ' Read advances the stream by one record, so repeated calls walk the file in order.
            ABfStream.Read(fileBuf, 0, fileBuf.Length)
            System.IO.File.WriteAllBytes(ABWorkFile, fileBuf)
            Dim fileNo As Integer = FreeFile()
            FileOpen(fileNo, ABWorkFile, OpenMode.Binary)
            FileGet(fileNo, ABFileRec, 1)
            FileClose(fileNo)
            ABReadFunction = True
        Catch ex As Exception
            MsgBox("ファイルの読み込み中に異常が発生しました。" & vbNewLine & vbNewLine & ex.ToString, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "徒然AccountBook.NX")
            ABReadFunction = False
        Finally
            ' The work file is removed whether the read succeeded or failed.
            System.IO.File.Delete(ABWorkFile)
        End Try
    End Function

End Module
